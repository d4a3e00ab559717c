Partial Class frmListVectThemes
	    Inherits WeifenLuo.WinFormsUI.Docking.DockContent

	    'Form esegue l'override del metodo Dispose per pulire l'elenco dei componenti.
        <System.Diagnostics.DebuggerNonUserCode()> _
		Protected Overrides Sub Dispose(ByVal disposing As Boolean)
			If disposing AndAlso components IsNot Nothing Then
				components.Dispose()
			End If
			MyBase.Dispose(disposing)
		End Sub

		Friend WithEvents grpBottom As System.Windows.Forms.GroupBox
		Friend WithEvents Dataset11 As Dataset1
		Friend WithEvents cmdApply As System.Windows.Forms.Button
		Friend WithEvents cmdCancel As System.Windows.Forms.Button
		Friend WithEvents ColorDialog1 As System.Windows.Forms.ColorDialog
            'Richiesto da Progettazione Windows Form
            Private components As System.ComponentModel.IContainer

            'NOTA: la procedura che segue è richiesta da Progettazione Windows Form
            'Può essere modificata in Progettazione Windows Form.  
            'Non modificarla mediante l'editor del codice.
	        <System.Diagnostics.DebuggerStepThrough()> _
	        Private Sub InitializeComponent()
            Me.components = New System.ComponentModel.Container()
            Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmListVectThemes))
            Me.ContextMenuStrip1 = New System.Windows.Forms.ContextMenuStrip(Me.components)
            Me.DefaultGridLayoutToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
            Me.GridPrintToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
            Me.GridExportToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
            Me.grpBottom = New System.Windows.Forms.GroupBox()
            Me.cmdRefresh = New System.Windows.Forms.Button()
            Me.Label1 = New System.Windows.Forms.Label()
            Me.cmdOk = New System.Windows.Forms.Button()
            Me.cmdCancel = New System.Windows.Forms.Button()
            Me.cmdApply = New System.Windows.Forms.Button()
            Me.ColorDialog1 = New System.Windows.Forms.ColorDialog()
            Me.grdThemes = New WinForm.DataGridViewPlus()
            Me.thmDescDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
            Me.thmSelectedDataGridViewCheckBoxColumn = New System.Windows.Forms.DataGridViewCheckBoxColumn()
            Me.thmOrderKeyDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
            Me.thmNumPointsDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
            Me.thmNumMultipointsDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
            Me.thmNumPolylinesDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
            Me.thmNumPolygonsDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
            Me.thmNumPiesDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
            Me.thmMtPixDrawDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
            Me.thmMtPixDrawLabelsDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
            Me.thmShapeVisDataGridViewCheckBoxColumn = New System.Windows.Forms.DataGridViewCheckBoxColumn()
            Me.thmLabelVisDataGridViewCheckBoxColumn = New System.Windows.Forms.DataGridViewCheckBoxColumn()
            Me.thmColorDataGridViewTextBoxColumn = New WinForm.DataGridViewCustomComboColumn()
            Me.thmLWidthDataGridViewComboBoxColumn = New System.Windows.Forms.DataGridViewComboBoxColumn()
            Me.LineWidthBindingSource = New System.Windows.Forms.BindingSource(Me.components)
            Me.Dataset11 = New Dataset1()
            Me.thmLPatternDataGridViewComboBoxColumn = New System.Windows.Forms.DataGridViewComboBoxColumn()
            Me.LinePatternBindingSource = New System.Windows.Forms.BindingSource(Me.components)
            Me.thmFColorDataGridViewTextBoxColumn = New WinForm.DataGridViewCustomComboColumn()
            Me.thmFOpacityDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
            Me.thmFontFamilyDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
            Me.thmFontSizeDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
            Me.thmFontBoldDataGridViewCheckBoxColumn = New System.Windows.Forms.DataGridViewCheckBoxColumn()
            Me.thmFontItalicDataGridViewCheckBoxColumn = New System.Windows.Forms.DataGridViewCheckBoxColumn()
            Me.thmFontColorDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
            Me.thmTextShiftXDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
            Me.thmTextShiftYDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
            Me.thmTextRotationDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
            Me.thmFontDataGridViewTextBoxColumn = New WinForm.DataGridViewCustomComboColumn()
            Me.ThemesBindingSource = New System.Windows.Forms.BindingSource(Me.components)
            Me.FontDialog1 = New System.Windows.Forms.FontDialog()
            Me.cboColumn1 = New System.Windows.Forms.ComboBox()
            Me.lblFilter1 = New System.Windows.Forms.Label()
            Me.txtFilter1 = New System.Windows.Forms.TextBox()
            Me.cmdMapBackColorReset = New System.Windows.Forms.Button()
            Me.cmdMapBackColor = New System.Windows.Forms.Button()
            Me.lblMapBackColor = New System.Windows.Forms.Label()
            Me.Label197 = New System.Windows.Forms.Label()
            Me.StatusStrip1 = New System.Windows.Forms.StatusStrip()
            Me.stsLblNumPoints = New System.Windows.Forms.ToolStripStatusLabel()
            Me.stsLblNumMultipoints = New System.Windows.Forms.ToolStripStatusLabel()
            Me.stsLblNumPolylines = New System.Windows.Forms.ToolStripStatusLabel()
            Me.stsLblNumPolygons = New System.Windows.Forms.ToolStripStatusLabel()
            Me.stsLblNumPies = New System.Windows.Forms.ToolStripStatusLabel()
            Me.ContextMenuStrip1.SuspendLayout()
            Me.grpBottom.SuspendLayout()
            CType(Me.grdThemes, System.ComponentModel.ISupportInitialize).BeginInit()
            CType(Me.LineWidthBindingSource, System.ComponentModel.ISupportInitialize).BeginInit()
            CType(Me.Dataset11, System.ComponentModel.ISupportInitialize).BeginInit()
            CType(Me.LinePatternBindingSource, System.ComponentModel.ISupportInitialize).BeginInit()
            CType(Me.ThemesBindingSource, System.ComponentModel.ISupportInitialize).BeginInit()
            Me.StatusStrip1.SuspendLayout()
            Me.SuspendLayout()
            '
            'ContextMenuStrip1
            '
            Me.ContextMenuStrip1.ImageScalingSize = New System.Drawing.Size(20, 20)
            Me.ContextMenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.DefaultGridLayoutToolStripMenuItem, Me.GridPrintToolStripMenuItem, Me.GridExportToolStripMenuItem})
            Me.ContextMenuStrip1.Name = "ContextMenuStrip1"
            resources.ApplyResources(Me.ContextMenuStrip1, "ContextMenuStrip1")
            '
            'DefaultGridLayoutToolStripMenuItem
            '
            Me.DefaultGridLayoutToolStripMenuItem.Image = Global.My.Resources.imgMap.ContextDefaultGridLayout
            resources.ApplyResources(Me.DefaultGridLayoutToolStripMenuItem, "DefaultGridLayoutToolStripMenuItem")
            Me.DefaultGridLayoutToolStripMenuItem.Name = "DefaultGridLayoutToolStripMenuItem"
            '
            'GridPrintToolStripMenuItem
            '
            Me.GridPrintToolStripMenuItem.Image = Global.My.Resources.imgMap.ContextPrint
            resources.ApplyResources(Me.GridPrintToolStripMenuItem, "GridPrintToolStripMenuItem")
            Me.GridPrintToolStripMenuItem.Name = "GridPrintToolStripMenuItem"
            '
            'GridExportToolStripMenuItem
            '
            Me.GridExportToolStripMenuItem.Image = Global.My.Resources.imgMap.ContextExportGrid
            resources.ApplyResources(Me.GridExportToolStripMenuItem, "GridExportToolStripMenuItem")
            Me.GridExportToolStripMenuItem.Name = "GridExportToolStripMenuItem"
            '
            'grpBottom
            '
            resources.ApplyResources(Me.grpBottom, "grpBottom")
            Me.grpBottom.Controls.Add(Me.cmdRefresh)
            Me.grpBottom.Controls.Add(Me.Label1)
            Me.grpBottom.Controls.Add(Me.cmdOk)
            Me.grpBottom.Controls.Add(Me.cmdCancel)
            Me.grpBottom.Controls.Add(Me.cmdApply)
            Me.grpBottom.Name = "grpBottom"
            Me.grpBottom.TabStop = False
            '
            'cmdRefresh
            '
            resources.ApplyResources(Me.cmdRefresh, "cmdRefresh")
            Me.cmdRefresh.Name = "cmdRefresh"
            '
            'Label1
            '
            resources.ApplyResources(Me.Label1, "Label1")
            Me.Label1.Name = "Label1"
            '
            'cmdOk
            '
            resources.ApplyResources(Me.cmdOk, "cmdOk")
            Me.cmdOk.Name = "cmdOk"
            '
            'cmdCancel
            '
            resources.ApplyResources(Me.cmdCancel, "cmdCancel")
            Me.cmdCancel.Name = "cmdCancel"
            '
            'cmdApply
            '
            resources.ApplyResources(Me.cmdApply, "cmdApply")
            Me.cmdApply.Name = "cmdApply"
            '
            'grdThemes
            '
            Me.grdThemes.AllowUserToOrderColumns = True
            resources.ApplyResources(Me.grdThemes, "grdThemes")
            Me.grdThemes.AutoGenerateColumns = False
            Me.grdThemes.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
            Me.grdThemes.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.thmDescDataGridViewTextBoxColumn, Me.thmSelectedDataGridViewCheckBoxColumn, Me.thmOrderKeyDataGridViewTextBoxColumn, Me.thmNumPointsDataGridViewTextBoxColumn, Me.thmNumMultipointsDataGridViewTextBoxColumn, Me.thmNumPolylinesDataGridViewTextBoxColumn, Me.thmNumPolygonsDataGridViewTextBoxColumn, Me.thmNumPiesDataGridViewTextBoxColumn, Me.thmMtPixDrawDataGridViewTextBoxColumn, Me.thmMtPixDrawLabelsDataGridViewTextBoxColumn, Me.thmShapeVisDataGridViewCheckBoxColumn, Me.thmLabelVisDataGridViewCheckBoxColumn, Me.thmColorDataGridViewTextBoxColumn, Me.thmLWidthDataGridViewComboBoxColumn, Me.thmLPatternDataGridViewComboBoxColumn, Me.thmFColorDataGridViewTextBoxColumn, Me.thmFOpacityDataGridViewTextBoxColumn, Me.thmFontFamilyDataGridViewTextBoxColumn, Me.thmFontSizeDataGridViewTextBoxColumn, Me.thmFontBoldDataGridViewCheckBoxColumn, Me.thmFontItalicDataGridViewCheckBoxColumn, Me.thmFontColorDataGridViewTextBoxColumn, Me.thmTextShiftXDataGridViewTextBoxColumn, Me.thmTextShiftYDataGridViewTextBoxColumn, Me.thmTextRotationDataGridViewTextBoxColumn, Me.thmFontDataGridViewTextBoxColumn})
            Me.grdThemes.ContextMenuStrip = Me.ContextMenuStrip1
            Me.grdThemes.Cursor = System.Windows.Forms.Cursors.Default
            Me.grdThemes.DataSource = Me.ThemesBindingSource
            Me.grdThemes.Name = "grdThemes"
            Me.grdThemes.RowTemplate.Height = 24
            Me.grdThemes.ScalePercent = 100
            Me.grdThemes.Theme = "light"
            '
            'thmDescDataGridViewTextBoxColumn
            '
            Me.thmDescDataGridViewTextBoxColumn.DataPropertyName = "Desc"
            Me.thmDescDataGridViewTextBoxColumn.Frozen = True
            resources.ApplyResources(Me.thmDescDataGridViewTextBoxColumn, "thmDescDataGridViewTextBoxColumn")
            Me.thmDescDataGridViewTextBoxColumn.Name = "thmDescDataGridViewTextBoxColumn"
            '
            'thmSelectedDataGridViewCheckBoxColumn
            '
            Me.thmSelectedDataGridViewCheckBoxColumn.DataPropertyName = "Selected"
            resources.ApplyResources(Me.thmSelectedDataGridViewCheckBoxColumn, "thmSelectedDataGridViewCheckBoxColumn")
            Me.thmSelectedDataGridViewCheckBoxColumn.Name = "thmSelectedDataGridViewCheckBoxColumn"
            '
            'thmOrderKeyDataGridViewTextBoxColumn
            '
            Me.thmOrderKeyDataGridViewTextBoxColumn.DataPropertyName = "OrderKey"
            resources.ApplyResources(Me.thmOrderKeyDataGridViewTextBoxColumn, "thmOrderKeyDataGridViewTextBoxColumn")
            Me.thmOrderKeyDataGridViewTextBoxColumn.Name = "thmOrderKeyDataGridViewTextBoxColumn"
            '
            'thmNumPointsDataGridViewTextBoxColumn
            '
            Me.thmNumPointsDataGridViewTextBoxColumn.DataPropertyName = "NumPoints"
            resources.ApplyResources(Me.thmNumPointsDataGridViewTextBoxColumn, "thmNumPointsDataGridViewTextBoxColumn")
            Me.thmNumPointsDataGridViewTextBoxColumn.Name = "thmNumPointsDataGridViewTextBoxColumn"
            Me.thmNumPointsDataGridViewTextBoxColumn.ReadOnly = True
            '
            'thmNumMultipointsDataGridViewTextBoxColumn
            '
            Me.thmNumMultipointsDataGridViewTextBoxColumn.DataPropertyName = "NumMultipoints"
            resources.ApplyResources(Me.thmNumMultipointsDataGridViewTextBoxColumn, "thmNumMultipointsDataGridViewTextBoxColumn")
            Me.thmNumMultipointsDataGridViewTextBoxColumn.Name = "thmNumMultipointsDataGridViewTextBoxColumn"
            Me.thmNumMultipointsDataGridViewTextBoxColumn.ReadOnly = True
            '
            'thmNumPolylinesDataGridViewTextBoxColumn
            '
            Me.thmNumPolylinesDataGridViewTextBoxColumn.DataPropertyName = "NumPolylines"
            resources.ApplyResources(Me.thmNumPolylinesDataGridViewTextBoxColumn, "thmNumPolylinesDataGridViewTextBoxColumn")
            Me.thmNumPolylinesDataGridViewTextBoxColumn.Name = "thmNumPolylinesDataGridViewTextBoxColumn"
            Me.thmNumPolylinesDataGridViewTextBoxColumn.ReadOnly = True
            '
            'thmNumPolygonsDataGridViewTextBoxColumn
            '
            Me.thmNumPolygonsDataGridViewTextBoxColumn.DataPropertyName = "NumPolygons"
            resources.ApplyResources(Me.thmNumPolygonsDataGridViewTextBoxColumn, "thmNumPolygonsDataGridViewTextBoxColumn")
            Me.thmNumPolygonsDataGridViewTextBoxColumn.Name = "thmNumPolygonsDataGridViewTextBoxColumn"
            Me.thmNumPolygonsDataGridViewTextBoxColumn.ReadOnly = True
            '
            'thmNumPiesDataGridViewTextBoxColumn
            '
            Me.thmNumPiesDataGridViewTextBoxColumn.DataPropertyName = "NumPies"
            resources.ApplyResources(Me.thmNumPiesDataGridViewTextBoxColumn, "thmNumPiesDataGridViewTextBoxColumn")
            Me.thmNumPiesDataGridViewTextBoxColumn.Name = "thmNumPiesDataGridViewTextBoxColumn"
            Me.thmNumPiesDataGridViewTextBoxColumn.ReadOnly = True
            '
            'thmMtPixDrawDataGridViewTextBoxColumn
            '
            Me.thmMtPixDrawDataGridViewTextBoxColumn.DataPropertyName = "MtPixDraw"
            resources.ApplyResources(Me.thmMtPixDrawDataGridViewTextBoxColumn, "thmMtPixDrawDataGridViewTextBoxColumn")
            Me.thmMtPixDrawDataGridViewTextBoxColumn.Name = "thmMtPixDrawDataGridViewTextBoxColumn"
            '
            'thmMtPixDrawLabelsDataGridViewTextBoxColumn
            '
            Me.thmMtPixDrawLabelsDataGridViewTextBoxColumn.DataPropertyName = "MtPixDrawLabel"
            resources.ApplyResources(Me.thmMtPixDrawLabelsDataGridViewTextBoxColumn, "thmMtPixDrawLabelsDataGridViewTextBoxColumn")
            Me.thmMtPixDrawLabelsDataGridViewTextBoxColumn.Name = "thmMtPixDrawLabelsDataGridViewTextBoxColumn"
            '
            'thmShapeVisDataGridViewCheckBoxColumn
            '
            Me.thmShapeVisDataGridViewCheckBoxColumn.DataPropertyName = "ShapeVis"
            Me.thmShapeVisDataGridViewCheckBoxColumn.FalseValue = "false"
            resources.ApplyResources(Me.thmShapeVisDataGridViewCheckBoxColumn, "thmShapeVisDataGridViewCheckBoxColumn")
            Me.thmShapeVisDataGridViewCheckBoxColumn.Name = "thmShapeVisDataGridViewCheckBoxColumn"
            Me.thmShapeVisDataGridViewCheckBoxColumn.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
            Me.thmShapeVisDataGridViewCheckBoxColumn.ThreeState = True
            Me.thmShapeVisDataGridViewCheckBoxColumn.TrueValue = "true"
            '
            'thmLabelVisDataGridViewCheckBoxColumn
            '
            Me.thmLabelVisDataGridViewCheckBoxColumn.DataPropertyName = "LabelVis"
            Me.thmLabelVisDataGridViewCheckBoxColumn.FalseValue = "false"
            resources.ApplyResources(Me.thmLabelVisDataGridViewCheckBoxColumn, "thmLabelVisDataGridViewCheckBoxColumn")
            Me.thmLabelVisDataGridViewCheckBoxColumn.Name = "thmLabelVisDataGridViewCheckBoxColumn"
            Me.thmLabelVisDataGridViewCheckBoxColumn.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
            Me.thmLabelVisDataGridViewCheckBoxColumn.ThreeState = True
            Me.thmLabelVisDataGridViewCheckBoxColumn.TrueValue = "true"
            '
            'thmColorDataGridViewTextBoxColumn
            '
            Me.thmColorDataGridViewTextBoxColumn.DataPropertyName = "Color"
            resources.ApplyResources(Me.thmColorDataGridViewTextBoxColumn, "thmColorDataGridViewTextBoxColumn")
            Me.thmColorDataGridViewTextBoxColumn.Name = "thmColorDataGridViewTextBoxColumn"
            Me.thmColorDataGridViewTextBoxColumn.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
            Me.thmColorDataGridViewTextBoxColumn.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
            '
            'thmLWidthDataGridViewComboBoxColumn
            '
            Me.thmLWidthDataGridViewComboBoxColumn.DataPropertyName = "LWidth"
            Me.thmLWidthDataGridViewComboBoxColumn.DataSource = Me.LineWidthBindingSource
            Me.thmLWidthDataGridViewComboBoxColumn.DisplayMember = "Num"
            Me.thmLWidthDataGridViewComboBoxColumn.DisplayStyleForCurrentCellOnly = True
            Me.thmLWidthDataGridViewComboBoxColumn.DropDownWidth = 80
            resources.ApplyResources(Me.thmLWidthDataGridViewComboBoxColumn, "thmLWidthDataGridViewComboBoxColumn")
            Me.thmLWidthDataGridViewComboBoxColumn.Name = "thmLWidthDataGridViewComboBoxColumn"
            Me.thmLWidthDataGridViewComboBoxColumn.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
            Me.thmLWidthDataGridViewComboBoxColumn.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
            Me.thmLWidthDataGridViewComboBoxColumn.ValueMember = "Num"
            '
            'LineWidthBindingSource
            '
            Me.LineWidthBindingSource.AllowNew = True
            Me.LineWidthBindingSource.DataMember = "LineWidth"
            Me.LineWidthBindingSource.DataSource = Me.Dataset11
            '
            'Dataset11
            '
            Me.Dataset11.DataSetName = "Dataset1"
            Me.Dataset11.Locale = New System.Globalization.CultureInfo("en-US")
            Me.Dataset11.SchemaSerializationMode = System.Data.SchemaSerializationMode.IncludeSchema
            '
            'thmLPatternDataGridViewComboBoxColumn
            '
            Me.thmLPatternDataGridViewComboBoxColumn.DataPropertyName = "LPattern"
            Me.thmLPatternDataGridViewComboBoxColumn.DataSource = Me.LinePatternBindingSource
            Me.thmLPatternDataGridViewComboBoxColumn.DisplayMember = "Pattern"
            Me.thmLPatternDataGridViewComboBoxColumn.DisplayStyleForCurrentCellOnly = True
            Me.thmLPatternDataGridViewComboBoxColumn.DropDownWidth = 150
            resources.ApplyResources(Me.thmLPatternDataGridViewComboBoxColumn, "thmLPatternDataGridViewComboBoxColumn")
            Me.thmLPatternDataGridViewComboBoxColumn.Name = "thmLPatternDataGridViewComboBoxColumn"
            Me.thmLPatternDataGridViewComboBoxColumn.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
            Me.thmLPatternDataGridViewComboBoxColumn.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
            Me.thmLPatternDataGridViewComboBoxColumn.ValueMember = "Pattern"
            '
            'LinePatternBindingSource
            '
            Me.LinePatternBindingSource.AllowNew = True
            Me.LinePatternBindingSource.DataMember = "LinePattern"
            Me.LinePatternBindingSource.DataSource = Me.Dataset11
            '
            'thmFColorDataGridViewTextBoxColumn
            '
            Me.thmFColorDataGridViewTextBoxColumn.DataPropertyName = "FColor"
            resources.ApplyResources(Me.thmFColorDataGridViewTextBoxColumn, "thmFColorDataGridViewTextBoxColumn")
            Me.thmFColorDataGridViewTextBoxColumn.Name = "thmFColorDataGridViewTextBoxColumn"
            Me.thmFColorDataGridViewTextBoxColumn.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
            Me.thmFColorDataGridViewTextBoxColumn.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
            '
            'thmFOpacityDataGridViewTextBoxColumn
            '
            Me.thmFOpacityDataGridViewTextBoxColumn.DataPropertyName = "FOpacity"
            resources.ApplyResources(Me.thmFOpacityDataGridViewTextBoxColumn, "thmFOpacityDataGridViewTextBoxColumn")
            Me.thmFOpacityDataGridViewTextBoxColumn.Name = "thmFOpacityDataGridViewTextBoxColumn"
            '
            'thmFontFamilyDataGridViewTextBoxColumn
            '
            Me.thmFontFamilyDataGridViewTextBoxColumn.DataPropertyName = "FontFamily"
            resources.ApplyResources(Me.thmFontFamilyDataGridViewTextBoxColumn, "thmFontFamilyDataGridViewTextBoxColumn")
            Me.thmFontFamilyDataGridViewTextBoxColumn.Name = "thmFontFamilyDataGridViewTextBoxColumn"
            Me.thmFontFamilyDataGridViewTextBoxColumn.ReadOnly = True
            Me.thmFontFamilyDataGridViewTextBoxColumn.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
            '
            'thmFontSizeDataGridViewTextBoxColumn
            '
            Me.thmFontSizeDataGridViewTextBoxColumn.DataPropertyName = "FontSize"
            resources.ApplyResources(Me.thmFontSizeDataGridViewTextBoxColumn, "thmFontSizeDataGridViewTextBoxColumn")
            Me.thmFontSizeDataGridViewTextBoxColumn.Name = "thmFontSizeDataGridViewTextBoxColumn"
            Me.thmFontSizeDataGridViewTextBoxColumn.ReadOnly = True
            '
            'thmFontBoldDataGridViewCheckBoxColumn
            '
            Me.thmFontBoldDataGridViewCheckBoxColumn.DataPropertyName = "FontBold"
            resources.ApplyResources(Me.thmFontBoldDataGridViewCheckBoxColumn, "thmFontBoldDataGridViewCheckBoxColumn")
            Me.thmFontBoldDataGridViewCheckBoxColumn.Name = "thmFontBoldDataGridViewCheckBoxColumn"
            Me.thmFontBoldDataGridViewCheckBoxColumn.ReadOnly = True
            Me.thmFontBoldDataGridViewCheckBoxColumn.ThreeState = True
            '
            'thmFontItalicDataGridViewCheckBoxColumn
            '
            Me.thmFontItalicDataGridViewCheckBoxColumn.DataPropertyName = "FontItalic"
            resources.ApplyResources(Me.thmFontItalicDataGridViewCheckBoxColumn, "thmFontItalicDataGridViewCheckBoxColumn")
            Me.thmFontItalicDataGridViewCheckBoxColumn.Name = "thmFontItalicDataGridViewCheckBoxColumn"
            Me.thmFontItalicDataGridViewCheckBoxColumn.ReadOnly = True
            Me.thmFontItalicDataGridViewCheckBoxColumn.ThreeState = True
            '
            'thmFontColorDataGridViewTextBoxColumn
            '
            Me.thmFontColorDataGridViewTextBoxColumn.DataPropertyName = "FontColor"
            resources.ApplyResources(Me.thmFontColorDataGridViewTextBoxColumn, "thmFontColorDataGridViewTextBoxColumn")
            Me.thmFontColorDataGridViewTextBoxColumn.Name = "thmFontColorDataGridViewTextBoxColumn"
            Me.thmFontColorDataGridViewTextBoxColumn.ReadOnly = True
            '
            'thmTextShiftXDataGridViewTextBoxColumn
            '
            Me.thmTextShiftXDataGridViewTextBoxColumn.DataPropertyName = "TextShiftX"
            resources.ApplyResources(Me.thmTextShiftXDataGridViewTextBoxColumn, "thmTextShiftXDataGridViewTextBoxColumn")
            Me.thmTextShiftXDataGridViewTextBoxColumn.Name = "thmTextShiftXDataGridViewTextBoxColumn"
            '
            'thmTextShiftYDataGridViewTextBoxColumn
            '
            Me.thmTextShiftYDataGridViewTextBoxColumn.DataPropertyName = "TextShiftY"
            resources.ApplyResources(Me.thmTextShiftYDataGridViewTextBoxColumn, "thmTextShiftYDataGridViewTextBoxColumn")
            Me.thmTextShiftYDataGridViewTextBoxColumn.Name = "thmTextShiftYDataGridViewTextBoxColumn"
            '
            'thmTextRotationDataGridViewTextBoxColumn
            '
            Me.thmTextRotationDataGridViewTextBoxColumn.DataPropertyName = "TextRotation"
            resources.ApplyResources(Me.thmTextRotationDataGridViewTextBoxColumn, "thmTextRotationDataGridViewTextBoxColumn")
            Me.thmTextRotationDataGridViewTextBoxColumn.Name = "thmTextRotationDataGridViewTextBoxColumn"
            '
            'thmFontDataGridViewTextBoxColumn
            '
            resources.ApplyResources(Me.thmFontDataGridViewTextBoxColumn, "thmFontDataGridViewTextBoxColumn")
            Me.thmFontDataGridViewTextBoxColumn.Name = "thmFontDataGridViewTextBoxColumn"
            Me.thmFontDataGridViewTextBoxColumn.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
            Me.thmFontDataGridViewTextBoxColumn.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
            '
            'ThemesBindingSource
            '
            Me.ThemesBindingSource.DataMember = "Themes"
            Me.ThemesBindingSource.DataSource = Me.Dataset11
            '
            'cboColumn1
            '
            Me.cboColumn1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
            Me.cboColumn1.FormattingEnabled = True
            resources.ApplyResources(Me.cboColumn1, "cboColumn1")
            Me.cboColumn1.Name = "cboColumn1"
            '
            'lblFilter1
            '
            resources.ApplyResources(Me.lblFilter1, "lblFilter1")
            Me.lblFilter1.Name = "lblFilter1"
            '
            'txtFilter1
            '
            resources.ApplyResources(Me.txtFilter1, "txtFilter1")
            Me.txtFilter1.Name = "txtFilter1"
            '
            'cmdMapBackColorReset
            '
            Me.cmdMapBackColorReset.BackgroundImage = Global.My.Resources.imgVarie.clear
            resources.ApplyResources(Me.cmdMapBackColorReset, "cmdMapBackColorReset")
            Me.cmdMapBackColorReset.Name = "cmdMapBackColorReset"
            '
            'cmdMapBackColor
            '
            Me.cmdMapBackColor.BackgroundImage = Global.My.Resources.imgVarie.combo
            resources.ApplyResources(Me.cmdMapBackColor, "cmdMapBackColor")
            Me.cmdMapBackColor.Name = "cmdMapBackColor"
            '
            'lblMapBackColor
            '
            Me.lblMapBackColor.BackColor = System.Drawing.SystemColors.Control
            Me.lblMapBackColor.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
            resources.ApplyResources(Me.lblMapBackColor, "lblMapBackColor")
            Me.lblMapBackColor.Name = "lblMapBackColor"
            '
            'Label197
            '
            resources.ApplyResources(Me.Label197, "Label197")
            Me.Label197.Name = "Label197"
            '
            'StatusStrip1
            '
            Me.StatusStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.stsLblNumPoints, Me.stsLblNumMultipoints, Me.stsLblNumPolylines, Me.stsLblNumPolygons, Me.stsLblNumPies})
            resources.ApplyResources(Me.StatusStrip1, "StatusStrip1")
            Me.StatusStrip1.Name = "StatusStrip1"
            '
            'stsLblNumPoints
            '
            resources.ApplyResources(Me.stsLblNumPoints, "stsLblNumPoints")
            Me.stsLblNumPoints.Name = "stsLblNumPoints"
            '
            'stsLblNumMultipoints
            '
            resources.ApplyResources(Me.stsLblNumMultipoints, "stsLblNumMultipoints")
            Me.stsLblNumMultipoints.Name = "stsLblNumMultipoints"
            '
            'stsLblNumPolylines
            '
            resources.ApplyResources(Me.stsLblNumPolylines, "stsLblNumPolylines")
            Me.stsLblNumPolylines.Name = "stsLblNumPolylines"
            '
            'stsLblNumPolygons
            '
            resources.ApplyResources(Me.stsLblNumPolygons, "stsLblNumPolygons")
            Me.stsLblNumPolygons.Name = "stsLblNumPolygons"
            '
            'stsLblNumPies
            '
            resources.ApplyResources(Me.stsLblNumPies, "stsLblNumPies")
            Me.stsLblNumPies.Name = "stsLblNumPies"
            '
            'frmListVectThemes
            '
            resources.ApplyResources(Me, "$this")
            Me.Controls.Add(Me.StatusStrip1)
            Me.Controls.Add(Me.cmdMapBackColorReset)
            Me.Controls.Add(Me.cmdMapBackColor)
            Me.Controls.Add(Me.lblMapBackColor)
            Me.Controls.Add(Me.Label197)
            Me.Controls.Add(Me.cboColumn1)
            Me.Controls.Add(Me.lblFilter1)
            Me.Controls.Add(Me.txtFilter1)
            Me.Controls.Add(Me.grdThemes)
            Me.Controls.Add(Me.grpBottom)
            Me.Name = "frmListVectThemes"
            Me.ShowInTaskbar = False
            Me.ContextMenuStrip1.ResumeLayout(False)
            Me.grpBottom.ResumeLayout(False)
            Me.grpBottom.PerformLayout()
            CType(Me.grdThemes, System.ComponentModel.ISupportInitialize).EndInit()
            CType(Me.LineWidthBindingSource, System.ComponentModel.ISupportInitialize).EndInit()
            CType(Me.Dataset11, System.ComponentModel.ISupportInitialize).EndInit()
            CType(Me.LinePatternBindingSource, System.ComponentModel.ISupportInitialize).EndInit()
            CType(Me.ThemesBindingSource, System.ComponentModel.ISupportInitialize).EndInit()
            Me.StatusStrip1.ResumeLayout(False)
            Me.StatusStrip1.PerformLayout()
            Me.ResumeLayout(False)
            Me.PerformLayout()

        End Sub

    Friend WithEvents grdThemes As WinForm.DataGridViewPlus
    Friend WithEvents thmCommentDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents thmDescriptionDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents thmSourceDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents thmLinkDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents thmSymbolDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents thmSymbolDataGridViewComboBoxColumn As System.Windows.Forms.DataGridViewComboBoxColumn
    Friend WithEvents thmTypeDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents thmLongitudeRadDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents thmLatitudeRadDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents thmLongitudeDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents thmLatitudeDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents thmUTMZoneDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents thmUTMEastingDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents thmUTMNorthingDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents thmElevationDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents thmDistSelDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents thmAziSelDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents FontDialog1 As System.Windows.Forms.FontDialog
    Friend WithEvents cmdOk As System.Windows.Forms.Button
    Friend WithEvents DefaultGridLayoutToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents GridPrintToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents GridExportToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cboColumn1 As System.Windows.Forms.ComboBox
    Friend WithEvents lblFilter1 As System.Windows.Forms.Label
    Friend WithEvents txtFilter1 As System.Windows.Forms.TextBox
    Friend WithEvents cmdMapBackColorReset As System.Windows.Forms.Button
    Friend WithEvents cmdMapBackColor As System.Windows.Forms.Button
    Friend WithEvents lblMapBackColor As System.Windows.Forms.Label
    Friend WithEvents Label197 As System.Windows.Forms.Label
    Friend WithEvents StatusStrip1 As System.Windows.Forms.StatusStrip
    Friend WithEvents stsLblNumPoints As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents stsLblNumMultipoints As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents stsLblNumPolylines As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents stsLblNumPolygons As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents stsLblNumPies As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents cmdRefresh As System.Windows.Forms.Button
    Friend WithEvents LinePatternBindingSource As System.Windows.Forms.BindingSource
    Friend WithEvents ThemesBindingSource As System.Windows.Forms.BindingSource
    Friend WithEvents LineWidthBindingSource As System.Windows.Forms.BindingSource
    Friend WithEvents ContextMenuStrip1 As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents thmDescDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents thmSelectedDataGridViewCheckBoxColumn As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents thmOrderKeyDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents thmNumPointsDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents thmNumMultipointsDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents thmNumPolylinesDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents thmNumPolygonsDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents thmNumPiesDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents thmMtPixDrawDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents thmMtPixDrawLabelsDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents thmShapeVisDataGridViewCheckBoxColumn As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents thmLabelVisDataGridViewCheckBoxColumn As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents thmColorDataGridViewTextBoxColumn As WinForm.DataGridViewCustomComboColumn
    Friend WithEvents thmLWidthDataGridViewComboBoxColumn As System.Windows.Forms.DataGridViewComboBoxColumn
    Friend WithEvents thmLPatternDataGridViewComboBoxColumn As System.Windows.Forms.DataGridViewComboBoxColumn
    Friend WithEvents thmFColorDataGridViewTextBoxColumn As WinForm.DataGridViewCustomComboColumn
    Friend WithEvents thmFOpacityDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents thmFontFamilyDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents thmFontSizeDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents thmFontBoldDataGridViewCheckBoxColumn As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents thmFontItalicDataGridViewCheckBoxColumn As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents thmFontColorDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents thmFontDataGridViewTextBoxColumn As WinForm.DataGridViewCustomComboColumn
    Friend WithEvents thmTextShiftXDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents thmTextShiftYDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents thmTextRotationDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents thmNumThemesDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
End Class
