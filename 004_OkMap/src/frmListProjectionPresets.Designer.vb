Partial Class frmListProjectionPresets
    Inherits WeifenLuo.WinFormsUI.Docking.DockContent

    'UserControl esegue l'override del metodo Dispose.
    'Pulire l'elenco dei componenti.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Richiesto da Progettazione Windows Form
    Private components As System.ComponentModel.IContainer

    'NOTA: la procedura che segue è richiesta da Progettazione Windows Form
    'Può essere modificata in Progettazione Windows Form.  
    'Non modificarla nell'editor del codice.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmListProjectionPresets))
        Me.grpBottom = New System.Windows.Forms.GroupBox()
        Me.cmdClose = New System.Windows.Forms.Button()
        Me.grdProjectionPresets = New WinForm.DataGridViewPlus()
        Me.IdProjectionPresetDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.NameDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.IdProjectionConvDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ProjectionConvDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.IdAreaDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.AreaDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.IdDatumDataGridTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DatumDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.IdProjectionDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ProjectionNameDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.FalseEastingDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.FalseNorthingDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.IdUnitDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.UnitDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.CenterLonDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.CenterLatDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ScaleXDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ScaleYDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.CenterLineAzimuthDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.CenterLineBearingDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.FirstStdLatDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.SecondStdLatDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DeprecatedDataViewGridCheckBoxColumn = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.NameECWDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.NameOziDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.NameCompeGPSDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.NameTrackMakerDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.NameOruxMapDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ContextMenuStrip1 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.DefaultGridLayoutToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.GridPrintToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.GridExportToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ProjectionPresetsBindingSource = New System.Windows.Forms.BindingSource(Me.components)
        Me.Dataset11 = New Dataset1()
        Me.cboColumn2 = New System.Windows.Forms.ComboBox()
        Me.txtFilter2 = New System.Windows.Forms.TextBox()
        Me.cboColumn1 = New System.Windows.Forms.ComboBox()
        Me.lblFilter1 = New System.Windows.Forms.Label()
        Me.txtFilter1 = New System.Windows.Forms.TextBox()
        Me.lblDeprecated = New System.Windows.Forms.Label()
        Me.grpBottom.SuspendLayout()
        CType(Me.grdProjectionPresets, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ContextMenuStrip1.SuspendLayout()
        CType(Me.ProjectionPresetsBindingSource, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Dataset11, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'grpBottom
        '
        resources.ApplyResources(Me.grpBottom, "grpBottom")
        Me.grpBottom.Controls.Add(Me.lblDeprecated)
        Me.grpBottom.Controls.Add(Me.cmdClose)
        Me.grpBottom.Name = "grpBottom"
        Me.grpBottom.TabStop = False
        '
        'cmdClose
        '
        resources.ApplyResources(Me.cmdClose, "cmdClose")
        Me.cmdClose.Name = "cmdClose"
        '
        'grdProjectionPresets
        '
        Me.grdProjectionPresets.AllowUserToAddRows = False
        Me.grdProjectionPresets.AllowUserToDeleteRows = False
        Me.grdProjectionPresets.AllowUserToOrderColumns = True
        resources.ApplyResources(Me.grdProjectionPresets, "grdProjectionPresets")
        Me.grdProjectionPresets.AutoGenerateColumns = False
        Me.grdProjectionPresets.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.grdProjectionPresets.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.IdProjectionPresetDataGridViewTextBoxColumn, Me.NameDataGridViewTextBoxColumn, Me.IdProjectionConvDataGridViewTextBoxColumn, Me.ProjectionConvDataGridViewTextBoxColumn, Me.IdAreaDataGridViewTextBoxColumn, Me.AreaDataGridViewTextBoxColumn, Me.IdDatumDataGridTextBoxColumn, Me.DatumDataGridViewTextBoxColumn, Me.IdProjectionDataGridViewTextBoxColumn, Me.ProjectionNameDataGridViewTextBoxColumn, Me.FalseEastingDataGridViewTextBoxColumn, Me.FalseNorthingDataGridViewTextBoxColumn, Me.IdUnitDataGridViewTextBoxColumn, Me.UnitDataGridViewTextBoxColumn, Me.CenterLonDataGridViewTextBoxColumn, Me.CenterLatDataGridViewTextBoxColumn, Me.ScaleXDataGridViewTextBoxColumn, Me.ScaleYDataGridViewTextBoxColumn, Me.CenterLineAzimuthDataGridViewTextBoxColumn, Me.CenterLineBearingDataGridViewTextBoxColumn, Me.FirstStdLatDataGridViewTextBoxColumn, Me.SecondStdLatDataGridViewTextBoxColumn, Me.DeprecatedDataViewGridCheckBoxColumn, Me.NameECWDataGridViewTextBoxColumn, Me.NameOziDataGridViewTextBoxColumn, Me.NameCompeGPSDataGridViewTextBoxColumn, Me.NameTrackMakerDataGridViewTextBoxColumn, Me.NameOruxMapDataGridViewTextBoxColumn})
        Me.grdProjectionPresets.ContextMenuStrip = Me.ContextMenuStrip1
        Me.grdProjectionPresets.Cursor = System.Windows.Forms.Cursors.Default
        Me.grdProjectionPresets.DataSource = Me.ProjectionPresetsBindingSource
        Me.grdProjectionPresets.Name = "grdProjectionPresets"
        Me.grdProjectionPresets.RowTemplate.Height = 24
        Me.grdProjectionPresets.ScalePercent = 100
        Me.grdProjectionPresets.Theme = "light"
        '
        'IdProjectionPresetDataGridViewTextBoxColumn
        '
        Me.IdProjectionPresetDataGridViewTextBoxColumn.DataPropertyName = "IdProjectionPreset"
        Me.IdProjectionPresetDataGridViewTextBoxColumn.Frozen = True
        resources.ApplyResources(Me.IdProjectionPresetDataGridViewTextBoxColumn, "IdProjectionPresetDataGridViewTextBoxColumn")
        Me.IdProjectionPresetDataGridViewTextBoxColumn.Name = "IdProjectionPresetDataGridViewTextBoxColumn"
        Me.IdProjectionPresetDataGridViewTextBoxColumn.ReadOnly = True
        '
        'NameDataGridViewTextBoxColumn
        '
        Me.NameDataGridViewTextBoxColumn.DataPropertyName = "Name"
        Me.NameDataGridViewTextBoxColumn.Frozen = True
        resources.ApplyResources(Me.NameDataGridViewTextBoxColumn, "NameDataGridViewTextBoxColumn")
        Me.NameDataGridViewTextBoxColumn.Name = "NameDataGridViewTextBoxColumn"
        Me.NameDataGridViewTextBoxColumn.ReadOnly = True
        '
        'IdProjectionConvDataGridViewTextBoxColumn
        '
        Me.IdProjectionConvDataGridViewTextBoxColumn.DataPropertyName = "IdProjectionConv"
        resources.ApplyResources(Me.IdProjectionConvDataGridViewTextBoxColumn, "IdProjectionConvDataGridViewTextBoxColumn")
        Me.IdProjectionConvDataGridViewTextBoxColumn.Name = "IdProjectionConvDataGridViewTextBoxColumn"
        Me.IdProjectionConvDataGridViewTextBoxColumn.ReadOnly = True
        '
        'ProjectionConvDataGridViewTextBoxColumn
        '
        Me.ProjectionConvDataGridViewTextBoxColumn.DataPropertyName = "ProjectionConv"
        resources.ApplyResources(Me.ProjectionConvDataGridViewTextBoxColumn, "ProjectionConvDataGridViewTextBoxColumn")
        Me.ProjectionConvDataGridViewTextBoxColumn.Name = "ProjectionConvDataGridViewTextBoxColumn"
        Me.ProjectionConvDataGridViewTextBoxColumn.ReadOnly = True
        '
        'IdAreaDataGridViewTextBoxColumn
        '
        Me.IdAreaDataGridViewTextBoxColumn.DataPropertyName = "IdArea"
        resources.ApplyResources(Me.IdAreaDataGridViewTextBoxColumn, "IdAreaDataGridViewTextBoxColumn")
        Me.IdAreaDataGridViewTextBoxColumn.Name = "IdAreaDataGridViewTextBoxColumn"
        Me.IdAreaDataGridViewTextBoxColumn.ReadOnly = True
        '
        'AreaDataGridViewTextBoxColumn
        '
        Me.AreaDataGridViewTextBoxColumn.DataPropertyName = "Area"
        resources.ApplyResources(Me.AreaDataGridViewTextBoxColumn, "AreaDataGridViewTextBoxColumn")
        Me.AreaDataGridViewTextBoxColumn.Name = "AreaDataGridViewTextBoxColumn"
        Me.AreaDataGridViewTextBoxColumn.ReadOnly = True
        '
        'IdDatumDataGridTextBoxColumn
        '
        Me.IdDatumDataGridTextBoxColumn.DataPropertyName = "IdDatum"
        resources.ApplyResources(Me.IdDatumDataGridTextBoxColumn, "IdDatumDataGridTextBoxColumn")
        Me.IdDatumDataGridTextBoxColumn.Name = "IdDatumDataGridTextBoxColumn"
        Me.IdDatumDataGridTextBoxColumn.ReadOnly = True
        '
        'DatumDataGridViewTextBoxColumn
        '
        Me.DatumDataGridViewTextBoxColumn.DataPropertyName = "Datum"
        resources.ApplyResources(Me.DatumDataGridViewTextBoxColumn, "DatumDataGridViewTextBoxColumn")
        Me.DatumDataGridViewTextBoxColumn.Name = "DatumDataGridViewTextBoxColumn"
        Me.DatumDataGridViewTextBoxColumn.ReadOnly = True
        '
        'IdProjectionDataGridViewTextBoxColumn
        '
        Me.IdProjectionDataGridViewTextBoxColumn.DataPropertyName = "IdProjection"
        resources.ApplyResources(Me.IdProjectionDataGridViewTextBoxColumn, "IdProjectionDataGridViewTextBoxColumn")
        Me.IdProjectionDataGridViewTextBoxColumn.Name = "IdProjectionDataGridViewTextBoxColumn"
        Me.IdProjectionDataGridViewTextBoxColumn.ReadOnly = True
        '
        'ProjectionNameDataGridViewTextBoxColumn
        '
        Me.ProjectionNameDataGridViewTextBoxColumn.DataPropertyName = "ProjectionName"
        resources.ApplyResources(Me.ProjectionNameDataGridViewTextBoxColumn, "ProjectionNameDataGridViewTextBoxColumn")
        Me.ProjectionNameDataGridViewTextBoxColumn.Name = "ProjectionNameDataGridViewTextBoxColumn"
        Me.ProjectionNameDataGridViewTextBoxColumn.ReadOnly = True
        '
        'FalseEastingDataGridViewTextBoxColumn
        '
        Me.FalseEastingDataGridViewTextBoxColumn.DataPropertyName = "FalseEasting"
        resources.ApplyResources(Me.FalseEastingDataGridViewTextBoxColumn, "FalseEastingDataGridViewTextBoxColumn")
        Me.FalseEastingDataGridViewTextBoxColumn.Name = "FalseEastingDataGridViewTextBoxColumn"
        Me.FalseEastingDataGridViewTextBoxColumn.ReadOnly = True
        '
        'FalseNorthingDataGridViewTextBoxColumn
        '
        Me.FalseNorthingDataGridViewTextBoxColumn.DataPropertyName = "FalseNorthing"
        resources.ApplyResources(Me.FalseNorthingDataGridViewTextBoxColumn, "FalseNorthingDataGridViewTextBoxColumn")
        Me.FalseNorthingDataGridViewTextBoxColumn.Name = "FalseNorthingDataGridViewTextBoxColumn"
        Me.FalseNorthingDataGridViewTextBoxColumn.ReadOnly = True
        '
        'IdUnitDataGridViewTextBoxColumn
        '
        Me.IdUnitDataGridViewTextBoxColumn.DataPropertyName = "IdUnit"
        resources.ApplyResources(Me.IdUnitDataGridViewTextBoxColumn, "IdUnitDataGridViewTextBoxColumn")
        Me.IdUnitDataGridViewTextBoxColumn.Name = "IdUnitDataGridViewTextBoxColumn"
        Me.IdUnitDataGridViewTextBoxColumn.ReadOnly = True
        '
        'UnitDataGridViewTextBoxColumn
        '
        Me.UnitDataGridViewTextBoxColumn.DataPropertyName = "Unit"
        resources.ApplyResources(Me.UnitDataGridViewTextBoxColumn, "UnitDataGridViewTextBoxColumn")
        Me.UnitDataGridViewTextBoxColumn.Name = "UnitDataGridViewTextBoxColumn"
        Me.UnitDataGridViewTextBoxColumn.ReadOnly = True
        '
        'CenterLonDataGridViewTextBoxColumn
        '
        Me.CenterLonDataGridViewTextBoxColumn.DataPropertyName = "CenterLon"
        resources.ApplyResources(Me.CenterLonDataGridViewTextBoxColumn, "CenterLonDataGridViewTextBoxColumn")
        Me.CenterLonDataGridViewTextBoxColumn.Name = "CenterLonDataGridViewTextBoxColumn"
        Me.CenterLonDataGridViewTextBoxColumn.ReadOnly = True
        '
        'CenterLatDataGridViewTextBoxColumn
        '
        Me.CenterLatDataGridViewTextBoxColumn.DataPropertyName = "CenterLat"
        resources.ApplyResources(Me.CenterLatDataGridViewTextBoxColumn, "CenterLatDataGridViewTextBoxColumn")
        Me.CenterLatDataGridViewTextBoxColumn.Name = "CenterLatDataGridViewTextBoxColumn"
        Me.CenterLatDataGridViewTextBoxColumn.ReadOnly = True
        '
        'ScaleXDataGridViewTextBoxColumn
        '
        Me.ScaleXDataGridViewTextBoxColumn.DataPropertyName = "ScaleX"
        resources.ApplyResources(Me.ScaleXDataGridViewTextBoxColumn, "ScaleXDataGridViewTextBoxColumn")
        Me.ScaleXDataGridViewTextBoxColumn.Name = "ScaleXDataGridViewTextBoxColumn"
        Me.ScaleXDataGridViewTextBoxColumn.ReadOnly = True
        '
        'ScaleYDataGridViewTextBoxColumn
        '
        Me.ScaleYDataGridViewTextBoxColumn.DataPropertyName = "ScaleY"
        resources.ApplyResources(Me.ScaleYDataGridViewTextBoxColumn, "ScaleYDataGridViewTextBoxColumn")
        Me.ScaleYDataGridViewTextBoxColumn.Name = "ScaleYDataGridViewTextBoxColumn"
        Me.ScaleYDataGridViewTextBoxColumn.ReadOnly = True
        '
        'CenterLineAzimuthDataGridViewTextBoxColumn
        '
        Me.CenterLineAzimuthDataGridViewTextBoxColumn.DataPropertyName = "CenterLineAzimuth"
        resources.ApplyResources(Me.CenterLineAzimuthDataGridViewTextBoxColumn, "CenterLineAzimuthDataGridViewTextBoxColumn")
        Me.CenterLineAzimuthDataGridViewTextBoxColumn.Name = "CenterLineAzimuthDataGridViewTextBoxColumn"
        Me.CenterLineAzimuthDataGridViewTextBoxColumn.ReadOnly = True
        '
        'CenterLineBearingDataGridViewTextBoxColumn
        '
        Me.CenterLineBearingDataGridViewTextBoxColumn.DataPropertyName = "CenterLineBearing"
        resources.ApplyResources(Me.CenterLineBearingDataGridViewTextBoxColumn, "CenterLineBearingDataGridViewTextBoxColumn")
        Me.CenterLineBearingDataGridViewTextBoxColumn.Name = "CenterLineBearingDataGridViewTextBoxColumn"
        Me.CenterLineBearingDataGridViewTextBoxColumn.ReadOnly = True
        '
        'FirstStdLatDataGridViewTextBoxColumn
        '
        Me.FirstStdLatDataGridViewTextBoxColumn.DataPropertyName = "FirstStdLat"
        resources.ApplyResources(Me.FirstStdLatDataGridViewTextBoxColumn, "FirstStdLatDataGridViewTextBoxColumn")
        Me.FirstStdLatDataGridViewTextBoxColumn.Name = "FirstStdLatDataGridViewTextBoxColumn"
        Me.FirstStdLatDataGridViewTextBoxColumn.ReadOnly = True
        '
        'SecondStdLatDataGridViewTextBoxColumn
        '
        Me.SecondStdLatDataGridViewTextBoxColumn.DataPropertyName = "SecondStdLat"
        resources.ApplyResources(Me.SecondStdLatDataGridViewTextBoxColumn, "SecondStdLatDataGridViewTextBoxColumn")
        Me.SecondStdLatDataGridViewTextBoxColumn.Name = "SecondStdLatDataGridViewTextBoxColumn"
        Me.SecondStdLatDataGridViewTextBoxColumn.ReadOnly = True
        '
        'DeprecatedDataViewGridCheckBoxColumn
        '
        Me.DeprecatedDataViewGridCheckBoxColumn.DataPropertyName = "Deprecated"
        resources.ApplyResources(Me.DeprecatedDataViewGridCheckBoxColumn, "DeprecatedDataViewGridCheckBoxColumn")
        Me.DeprecatedDataViewGridCheckBoxColumn.Name = "DeprecatedDataViewGridCheckBoxColumn"
        Me.DeprecatedDataViewGridCheckBoxColumn.ReadOnly = True
        Me.DeprecatedDataViewGridCheckBoxColumn.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        '
        'NameECWDataGridViewTextBoxColumn
        '
        Me.NameECWDataGridViewTextBoxColumn.DataPropertyName = "NameECW"
        resources.ApplyResources(Me.NameECWDataGridViewTextBoxColumn, "NameECWDataGridViewTextBoxColumn")
        Me.NameECWDataGridViewTextBoxColumn.Name = "NameECWDataGridViewTextBoxColumn"
        Me.NameECWDataGridViewTextBoxColumn.ReadOnly = True
        '
        'NameOziDataGridViewTextBoxColumn
        '
        Me.NameOziDataGridViewTextBoxColumn.DataPropertyName = "NameOzi"
        resources.ApplyResources(Me.NameOziDataGridViewTextBoxColumn, "NameOziDataGridViewTextBoxColumn")
        Me.NameOziDataGridViewTextBoxColumn.Name = "NameOziDataGridViewTextBoxColumn"
        Me.NameOziDataGridViewTextBoxColumn.ReadOnly = True
        '
        'NameCompeGPSDataGridViewTextBoxColumn
        '
        Me.NameCompeGPSDataGridViewTextBoxColumn.DataPropertyName = "NameCompeGPS"
        resources.ApplyResources(Me.NameCompeGPSDataGridViewTextBoxColumn, "NameCompeGPSDataGridViewTextBoxColumn")
        Me.NameCompeGPSDataGridViewTextBoxColumn.Name = "NameCompeGPSDataGridViewTextBoxColumn"
        Me.NameCompeGPSDataGridViewTextBoxColumn.ReadOnly = True
        '
        'NameTrackMakerDataGridViewTextBoxColumn
        '
        Me.NameTrackMakerDataGridViewTextBoxColumn.DataPropertyName = "NameTrackMaker"
        resources.ApplyResources(Me.NameTrackMakerDataGridViewTextBoxColumn, "NameTrackMakerDataGridViewTextBoxColumn")
        Me.NameTrackMakerDataGridViewTextBoxColumn.Name = "NameTrackMakerDataGridViewTextBoxColumn"
        Me.NameTrackMakerDataGridViewTextBoxColumn.ReadOnly = True
        '
        'NameOruxMapDataGridViewTextBoxColumn
        '
        Me.NameOruxMapDataGridViewTextBoxColumn.DataPropertyName = "NameOruxMap"
        resources.ApplyResources(Me.NameOruxMapDataGridViewTextBoxColumn, "NameOruxMapDataGridViewTextBoxColumn")
        Me.NameOruxMapDataGridViewTextBoxColumn.Name = "NameOruxMapDataGridViewTextBoxColumn"
        Me.NameOruxMapDataGridViewTextBoxColumn.ReadOnly = True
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
        Me.DefaultGridLayoutToolStripMenuItem.Image = CType(My.Resources.imgMap.ContextDefaultGridLayout, System.Drawing.Image)
        resources.ApplyResources(Me.DefaultGridLayoutToolStripMenuItem, "DefaultGridLayoutToolStripMenuItem")
        Me.DefaultGridLayoutToolStripMenuItem.Name = "DefaultGridLayoutToolStripMenuItem"
        '
        'GridPrintToolStripMenuItem
        '
        Me.GridPrintToolStripMenuItem.Image = CType(My.Resources.imgMap.ContextPrint, System.Drawing.Image)
        resources.ApplyResources(Me.GridPrintToolStripMenuItem, "GridPrintToolStripMenuItem")
        Me.GridPrintToolStripMenuItem.Name = "GridPrintToolStripMenuItem"
        '
        'GridExportToolStripMenuItem
        '
        Me.GridExportToolStripMenuItem.Image = CType(My.Resources.imgMap.ContextExportGrid, System.Drawing.Image)
        resources.ApplyResources(Me.GridExportToolStripMenuItem, "GridExportToolStripMenuItem")
        Me.GridExportToolStripMenuItem.Name = "GridExportToolStripMenuItem"
        '
        'ProjectionPresetsBindingSource
        '
        Me.ProjectionPresetsBindingSource.DataMember = "ProjectionPresets"
        Me.ProjectionPresetsBindingSource.DataSource = Me.Dataset11
        '
        'Dataset11
        '
        Me.Dataset11.DataSetName = "Dataset1"
        Me.Dataset11.Locale = New System.Globalization.CultureInfo("en-US")
        Me.Dataset11.SchemaSerializationMode = System.Data.SchemaSerializationMode.IncludeSchema
        '
        'cboColumn2
        '
        Me.cboColumn2.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboColumn2.FormattingEnabled = True
        resources.ApplyResources(Me.cboColumn2, "cboColumn2")
        Me.cboColumn2.Name = "cboColumn2"
        '
        'txtFilter2
        '
        resources.ApplyResources(Me.txtFilter2, "txtFilter2")
        Me.txtFilter2.Name = "txtFilter2"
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
        'lblDeprecated
        '
        resources.ApplyResources(Me.lblDeprecated, "lblDeprecated")
        Me.lblDeprecated.ForeColor = System.Drawing.Color.Red
        Me.lblDeprecated.Name = "lblDeprecated"
        '
        'frmListProjectionPresets
        '
        resources.ApplyResources(Me, "$this")
        Me.Controls.Add(Me.cboColumn2)
        Me.Controls.Add(Me.txtFilter2)
        Me.Controls.Add(Me.cboColumn1)
        Me.Controls.Add(Me.lblFilter1)
        Me.Controls.Add(Me.txtFilter1)
        Me.Controls.Add(Me.grdProjectionPresets)
        Me.Controls.Add(Me.grpBottom)
        Me.Name = "frmListProjectionPresets"
        Me.ShowInTaskbar = False
        Me.grpBottom.ResumeLayout(False)
        Me.grpBottom.PerformLayout()
        CType(Me.grdProjectionPresets, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ContextMenuStrip1.ResumeLayout(False)
        CType(Me.ProjectionPresetsBindingSource, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Dataset11, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents grpBottom As System.Windows.Forms.GroupBox
    Friend WithEvents Dataset11 As Dataset1
    Friend WithEvents ProjectionPresetsBindingSource As System.Windows.Forms.BindingSource
    Friend WithEvents cmdClose As System.Windows.Forms.Button
    Friend WithEvents ContextMenuStrip1 As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents DefaultGridLayoutToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CategoryDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents GridPrintToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents GridExportToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cboColumn2 As System.Windows.Forms.ComboBox
    Friend WithEvents txtFilter2 As System.Windows.Forms.TextBox
    Friend WithEvents cboColumn1 As System.Windows.Forms.ComboBox
    Friend WithEvents lblFilter1 As System.Windows.Forms.Label
    Friend WithEvents txtFilter1 As System.Windows.Forms.TextBox
    Friend WithEvents IdProjectionPresetDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents NameDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents IdProjectionConvDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ProjectionConvDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents IdAreaDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents AreaDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents IdDatumDataGridTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DatumDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents IdProjectionDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ProjectionNameDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents FalseEastingDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents FalseNorthingDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents IdUnitDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents UnitDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents CenterLonDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents CenterLatDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ScaleXDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ScaleYDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents CenterLineAzimuthDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents CenterLineBearingDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents FirstStdLatDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents SecondStdLatDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DeprecatedDataViewGridCheckBoxColumn As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents NameECWDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents NameOziDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents NameCompeGPSDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents NameTrackMakerDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents NameOruxMapDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents lblDeprecated As Label
    Friend WithEvents grdProjectionPresets As WinForm.DataGridViewPlus
End Class
