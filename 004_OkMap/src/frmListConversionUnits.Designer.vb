Partial Friend Class frmListConversionUnits
    Inherits WeifenLuo.WinFormsUI.Docking.DockContent

    'Form esegue l'override del metodo Dispose per pulire l'elenco dei componenti.
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    Friend WithEvents grpBottom As GroupBox
    Friend WithEvents Dataset11 As Dataset1
    Friend WithEvents ConversionUnitsBindingSource As BindingSource
    Friend WithEvents cmdClose As Button
    Friend WithEvents NumDataGridViewTextBoxColumn As DataGridViewTextBoxColumn
    Friend WithEvents cboColumn1 As ComboBox
    Friend WithEvents lblFilter1 As Label
    Friend WithEvents txtFilter1 As TextBox
    Friend WithEvents ContextMenuStrip1 As ContextMenuStrip
    Friend WithEvents DefaultGridLayoutToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents GridPrintToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents GridExportToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents cboColumn2 As ComboBox
    Friend WithEvents txtFilter2 As TextBox
    Friend WithEvents IdUnitDataGridViewTextBoxColumn As DataGridViewTextBoxColumn
    Friend WithEvents NameDataGridViewTextBoxColumn As DataGridViewTextBoxColumn
    Friend WithEvents TypeDataGridViewTextBoxColumn As DataGridViewTextBoxColumn
    Friend WithEvents NickDataGridViewTextBoxColumn As DataGridViewTextBoxColumn
    Friend WithEvents NickAreaDataGridViewTextBoxColumn As DataGridViewTextBoxColumn
    Friend WithEvents ScaleDataGridViewTextBoxColumn As DataGridViewTextBoxColumn
    Friend WithEvents OffsetDataGridViewTextBoxColumn As DataGridViewTextBoxColumn
    Friend WithEvents grdConversionUnits As WinForm.DataGridViewPlus

    'Richiesto da Progettazione Windows Form
    Private components As System.ComponentModel.IContainer

    'NOTA: la procedura che segue è richiesta da Progettazione Windows Form
    'Può essere modificata in Progettazione Windows Form.  
    'Non modificarla nell'editor del codice.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmListConversionUnits))
        Me.grpBottom = New System.Windows.Forms.GroupBox()
        Me.cmdClose = New System.Windows.Forms.Button()
        Me.grdConversionUnits = New WinForm.DataGridViewPlus()
        Me.ContextMenuStrip1 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.DefaultGridLayoutToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.GridPrintToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.GridExportToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ConversionUnitsBindingSource = New System.Windows.Forms.BindingSource(Me.components)
        Me.Dataset11 = New Dataset1()
        Me.cboColumn1 = New System.Windows.Forms.ComboBox()
        Me.lblFilter1 = New System.Windows.Forms.Label()
        Me.txtFilter1 = New System.Windows.Forms.TextBox()
        Me.cboColumn2 = New System.Windows.Forms.ComboBox()
        Me.txtFilter2 = New System.Windows.Forms.TextBox()
        Me.IdUnitDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.NameDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.TypeDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.NickDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.NickAreaDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ScaleDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.OffsetDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.grpBottom.SuspendLayout()
        CType(Me.grdConversionUnits, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ContextMenuStrip1.SuspendLayout()
        CType(Me.ConversionUnitsBindingSource, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Dataset11, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'grpBottom
        '
        resources.ApplyResources(Me.grpBottom, "grpBottom")
        Me.grpBottom.Controls.Add(Me.cmdClose)
        Me.grpBottom.Name = "grpBottom"
        Me.grpBottom.TabStop = False
        '
        'cmdClose
        '
        resources.ApplyResources(Me.cmdClose, "cmdClose")
        Me.cmdClose.Name = "cmdClose"
        '
        'grdConversionUnits
        '
        Me.grdConversionUnits.AllowUserToAddRows = False
        Me.grdConversionUnits.AllowUserToDeleteRows = False
        Me.grdConversionUnits.AllowUserToOrderColumns = True
        resources.ApplyResources(Me.grdConversionUnits, "grdConversionUnits")
        Me.grdConversionUnits.AutoGenerateColumns = False
        Me.grdConversionUnits.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.grdConversionUnits.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.IdUnitDataGridViewTextBoxColumn, Me.NameDataGridViewTextBoxColumn, Me.TypeDataGridViewTextBoxColumn, Me.NickDataGridViewTextBoxColumn, Me.NickAreaDataGridViewTextBoxColumn, Me.ScaleDataGridViewTextBoxColumn, Me.OffsetDataGridViewTextBoxColumn})
        Me.grdConversionUnits.ContextMenuStrip = Me.ContextMenuStrip1
        Me.grdConversionUnits.DataSource = Me.ConversionUnitsBindingSource
        Me.grdConversionUnits.Name = "grdConversionUnits"
        Me.grdConversionUnits.ReadOnly = True
        Me.grdConversionUnits.RowTemplate.Height = 24
        Me.grdConversionUnits.ScalePercent = 100
        Me.grdConversionUnits.Theme = "light"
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
        'ConversionUnitsBindingSource
        '
        Me.ConversionUnitsBindingSource.DataMember = "ConversionUnits"
        Me.ConversionUnitsBindingSource.DataSource = Me.Dataset11
        '
        'Dataset11
        '
        Me.Dataset11.DataSetName = "Dataset1"
        Me.Dataset11.Locale = New System.Globalization.CultureInfo("en-US")
        Me.Dataset11.SchemaSerializationMode = System.Data.SchemaSerializationMode.IncludeSchema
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
        'IdUnitDataGridViewTextBoxColumn
        '
        Me.IdUnitDataGridViewTextBoxColumn.DataPropertyName = "IdUnit"
        resources.ApplyResources(Me.IdUnitDataGridViewTextBoxColumn, "IdUnitDataGridViewTextBoxColumn")
        Me.IdUnitDataGridViewTextBoxColumn.Name = "IdUnitDataGridViewTextBoxColumn"
        Me.IdUnitDataGridViewTextBoxColumn.ReadOnly = True
        '
        'NameDataGridViewTextBoxColumn
        '
        Me.NameDataGridViewTextBoxColumn.DataPropertyName = "Name"
        resources.ApplyResources(Me.NameDataGridViewTextBoxColumn, "NameDataGridViewTextBoxColumn")
        Me.NameDataGridViewTextBoxColumn.Name = "NameDataGridViewTextBoxColumn"
        Me.NameDataGridViewTextBoxColumn.ReadOnly = True
        '
        'TypeDataGridViewTextBoxColumn
        '
        Me.TypeDataGridViewTextBoxColumn.DataPropertyName = "Type"
        resources.ApplyResources(Me.TypeDataGridViewTextBoxColumn, "TypeDataGridViewTextBoxColumn")
        Me.TypeDataGridViewTextBoxColumn.Name = "TypeDataGridViewTextBoxColumn"
        Me.TypeDataGridViewTextBoxColumn.ReadOnly = True
        '
        'NickDataGridViewTextBoxColumn
        '
        Me.NickDataGridViewTextBoxColumn.DataPropertyName = "Nick"
        resources.ApplyResources(Me.NickDataGridViewTextBoxColumn, "NickDataGridViewTextBoxColumn")
        Me.NickDataGridViewTextBoxColumn.Name = "NickDataGridViewTextBoxColumn"
        Me.NickDataGridViewTextBoxColumn.ReadOnly = True
        '
        'NickAreaDataGridViewTextBoxColumn
        '
        Me.NickAreaDataGridViewTextBoxColumn.DataPropertyName = "NickArea"
        resources.ApplyResources(Me.NickAreaDataGridViewTextBoxColumn, "NickAreaDataGridViewTextBoxColumn")
        Me.NickAreaDataGridViewTextBoxColumn.Name = "NickAreaDataGridViewTextBoxColumn"
        Me.NickAreaDataGridViewTextBoxColumn.ReadOnly = True
        '
        'ScaleDataGridViewTextBoxColumn
        '
        Me.ScaleDataGridViewTextBoxColumn.DataPropertyName = "Scale"
        resources.ApplyResources(Me.ScaleDataGridViewTextBoxColumn, "ScaleDataGridViewTextBoxColumn")
        Me.ScaleDataGridViewTextBoxColumn.Name = "ScaleDataGridViewTextBoxColumn"
        Me.ScaleDataGridViewTextBoxColumn.ReadOnly = True
        '
        'OffsetDataGridViewTextBoxColumn
        '
        Me.OffsetDataGridViewTextBoxColumn.DataPropertyName = "Offset"
        resources.ApplyResources(Me.OffsetDataGridViewTextBoxColumn, "OffsetDataGridViewTextBoxColumn")
        Me.OffsetDataGridViewTextBoxColumn.Name = "OffsetDataGridViewTextBoxColumn"
        Me.OffsetDataGridViewTextBoxColumn.ReadOnly = True
        '
        'frmListConversionUnits
        '
        resources.ApplyResources(Me, "$this")
        Me.Controls.Add(Me.cboColumn2)
        Me.Controls.Add(Me.txtFilter2)
        Me.Controls.Add(Me.cboColumn1)
        Me.Controls.Add(Me.lblFilter1)
        Me.Controls.Add(Me.txtFilter1)
        Me.Controls.Add(Me.grdConversionUnits)
        Me.Controls.Add(Me.grpBottom)
        Me.Name = "frmListConversionUnits"
        Me.ShowInTaskbar = False
        Me.grpBottom.ResumeLayout(False)
        CType(Me.grdConversionUnits, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ContextMenuStrip1.ResumeLayout(False)
        CType(Me.ConversionUnitsBindingSource, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Dataset11, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
