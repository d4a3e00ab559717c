Partial Friend Class frmMdiGpxsList
    Inherits WeifenLuo.WinFormsUI.Docking.DockContent

    'Form esegue l'override del metodo Dispose per pulire l'elenco dei componenti.
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Richiesto da Progettazione Windows Form
    Private components As System.ComponentModel.IContainer

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmMdiGpxsList))
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.grpBottom = New System.Windows.Forms.GroupBox()
        Me.cmdOpenVisibleData = New System.Windows.Forms.Button()
        Me.cmdClose = New System.Windows.Forms.Button()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.grdGpxs = New WinForm.DataGridViewPlus()
        Me.GpxFilenameOnlyDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.GpxFilenameDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.GpxFileFormatDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.GpxFileDateDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.VisibleDataGridViewCheckBoxColumn = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.NumWptDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.NumRteDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.NumTrkDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.MinLatDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.MinLonDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.MaxLatDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.MaxLonDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ContextMenuStrip1 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.DefaultGridLayoutToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.GridPrintToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.GridExportToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.GpxsBindingSource = New System.Windows.Forms.BindingSource(Me.components)
        Me.Dataset11 = New Dataset1()
        Me.cboColumn2 = New System.Windows.Forms.ComboBox()
        Me.txtFilter2 = New System.Windows.Forms.TextBox()
        Me.cboColumn1 = New System.Windows.Forms.ComboBox()
        Me.lblFilter1 = New System.Windows.Forms.Label()
        Me.txtFilter1 = New System.Windows.Forms.TextBox()
        Me.grpBottom.SuspendLayout()
        CType(Me.grdGpxs, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ContextMenuStrip1.SuspendLayout()
        CType(Me.GpxsBindingSource, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Dataset11, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'grpBottom
        '
        resources.ApplyResources(Me.grpBottom, "grpBottom")
        Me.grpBottom.Controls.Add(Me.cmdOpenVisibleData)
        Me.grpBottom.Controls.Add(Me.cmdClose)
        Me.grpBottom.Controls.Add(Me.Label1)
        Me.grpBottom.Name = "grpBottom"
        Me.grpBottom.TabStop = False
        '
        'cmdOpenVisibleData
        '
        resources.ApplyResources(Me.cmdOpenVisibleData, "cmdOpenVisibleData")
        Me.cmdOpenVisibleData.Name = "cmdOpenVisibleData"
        '
        'cmdClose
        '
        resources.ApplyResources(Me.cmdClose, "cmdClose")
        Me.cmdClose.Name = "cmdClose"
        '
        'Label1
        '
        resources.ApplyResources(Me.Label1, "Label1")
        Me.Label1.Name = "Label1"
        '
        'grdGpxs
        '
        Me.grdGpxs.AllowUserToAddRows = False
        Me.grdGpxs.AllowUserToDeleteRows = False
        Me.grdGpxs.AllowUserToOrderColumns = True
        resources.ApplyResources(Me.grdGpxs, "grdGpxs")
        Me.grdGpxs.AutoGenerateColumns = False
        Me.grdGpxs.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.grdGpxs.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.GpxFilenameOnlyDataGridViewTextBoxColumn, Me.GpxFilenameDataGridViewTextBoxColumn, Me.GpxFileFormatDataGridViewTextBoxColumn, Me.GpxFileDateDataGridViewTextBoxColumn, Me.VisibleDataGridViewCheckBoxColumn, Me.NumWptDataGridViewTextBoxColumn, Me.NumRteDataGridViewTextBoxColumn, Me.NumTrkDataGridViewTextBoxColumn, Me.MinLatDataGridViewTextBoxColumn, Me.MinLonDataGridViewTextBoxColumn, Me.MaxLatDataGridViewTextBoxColumn, Me.MaxLonDataGridViewTextBoxColumn})
        Me.grdGpxs.ContextMenuStrip = Me.ContextMenuStrip1
        Me.grdGpxs.Cursor = System.Windows.Forms.Cursors.Default
        Me.grdGpxs.DataSource = Me.GpxsBindingSource
        Me.grdGpxs.Name = "grdGpxs"
        Me.grdGpxs.ReadOnly = True
        Me.grdGpxs.RowTemplate.Height = 24
        Me.grdGpxs.ScalePercent = 100
        Me.grdGpxs.Theme = "light"
        '
        'GpxFilenameOnlyDataGridViewTextBoxColumn
        '
        Me.GpxFilenameOnlyDataGridViewTextBoxColumn.DataPropertyName = "GpxFilenameOnly"
        Me.GpxFilenameOnlyDataGridViewTextBoxColumn.Frozen = True
        resources.ApplyResources(Me.GpxFilenameOnlyDataGridViewTextBoxColumn, "GpxFilenameOnlyDataGridViewTextBoxColumn")
        Me.GpxFilenameOnlyDataGridViewTextBoxColumn.Name = "GpxFilenameOnlyDataGridViewTextBoxColumn"
        Me.GpxFilenameOnlyDataGridViewTextBoxColumn.ReadOnly = True
        '
        'GpxFilenameDataGridViewTextBoxColumn
        '
        Me.GpxFilenameDataGridViewTextBoxColumn.DataPropertyName = "GpxFilename"
        Me.GpxFilenameDataGridViewTextBoxColumn.Frozen = True
        resources.ApplyResources(Me.GpxFilenameDataGridViewTextBoxColumn, "GpxFilenameDataGridViewTextBoxColumn")
        Me.GpxFilenameDataGridViewTextBoxColumn.Name = "GpxFilenameDataGridViewTextBoxColumn"
        Me.GpxFilenameDataGridViewTextBoxColumn.ReadOnly = True
        '
        'GpxFileFormatDataGridViewTextBoxColumn
        '
        Me.GpxFileFormatDataGridViewTextBoxColumn.DataPropertyName = "GpxFileFormat"
        resources.ApplyResources(Me.GpxFileFormatDataGridViewTextBoxColumn, "GpxFileFormatDataGridViewTextBoxColumn")
        Me.GpxFileFormatDataGridViewTextBoxColumn.Name = "GpxFileFormatDataGridViewTextBoxColumn"
        Me.GpxFileFormatDataGridViewTextBoxColumn.ReadOnly = True
        '
        'GpxFileDateDataGridViewTextBoxColumn
        '
        Me.GpxFileDateDataGridViewTextBoxColumn.DataPropertyName = "GpxFileDate"
        resources.ApplyResources(Me.GpxFileDateDataGridViewTextBoxColumn, "GpxFileDateDataGridViewTextBoxColumn")
        Me.GpxFileDateDataGridViewTextBoxColumn.Name = "GpxFileDateDataGridViewTextBoxColumn"
        Me.GpxFileDateDataGridViewTextBoxColumn.ReadOnly = True
        '
        'VisibleDataGridViewCheckBoxColumn
        '
        Me.VisibleDataGridViewCheckBoxColumn.DataPropertyName = "Visible"
        resources.ApplyResources(Me.VisibleDataGridViewCheckBoxColumn, "VisibleDataGridViewCheckBoxColumn")
        Me.VisibleDataGridViewCheckBoxColumn.Name = "VisibleDataGridViewCheckBoxColumn"
        Me.VisibleDataGridViewCheckBoxColumn.ReadOnly = True
        Me.VisibleDataGridViewCheckBoxColumn.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        '
        'NumWptDataGridViewTextBoxColumn
        '
        Me.NumWptDataGridViewTextBoxColumn.DataPropertyName = "NumWpt"
        resources.ApplyResources(Me.NumWptDataGridViewTextBoxColumn, "NumWptDataGridViewTextBoxColumn")
        Me.NumWptDataGridViewTextBoxColumn.Name = "NumWptDataGridViewTextBoxColumn"
        Me.NumWptDataGridViewTextBoxColumn.ReadOnly = True
        '
        'NumRteDataGridViewTextBoxColumn
        '
        Me.NumRteDataGridViewTextBoxColumn.DataPropertyName = "NumRte"
        resources.ApplyResources(Me.NumRteDataGridViewTextBoxColumn, "NumRteDataGridViewTextBoxColumn")
        Me.NumRteDataGridViewTextBoxColumn.Name = "NumRteDataGridViewTextBoxColumn"
        Me.NumRteDataGridViewTextBoxColumn.ReadOnly = True
        '
        'NumTrkDataGridViewTextBoxColumn
        '
        Me.NumTrkDataGridViewTextBoxColumn.DataPropertyName = "NumTrk"
        DataGridViewCellStyle1.NullValue = Nothing
        Me.NumTrkDataGridViewTextBoxColumn.DefaultCellStyle = DataGridViewCellStyle1
        resources.ApplyResources(Me.NumTrkDataGridViewTextBoxColumn, "NumTrkDataGridViewTextBoxColumn")
        Me.NumTrkDataGridViewTextBoxColumn.Name = "NumTrkDataGridViewTextBoxColumn"
        Me.NumTrkDataGridViewTextBoxColumn.ReadOnly = True
        '
        'MinLatDataGridViewTextBoxColumn
        '
        Me.MinLatDataGridViewTextBoxColumn.DataPropertyName = "MinLat"
        resources.ApplyResources(Me.MinLatDataGridViewTextBoxColumn, "MinLatDataGridViewTextBoxColumn")
        Me.MinLatDataGridViewTextBoxColumn.Name = "MinLatDataGridViewTextBoxColumn"
        Me.MinLatDataGridViewTextBoxColumn.ReadOnly = True
        '
        'MinLonDataGridViewTextBoxColumn
        '
        Me.MinLonDataGridViewTextBoxColumn.DataPropertyName = "MinLon"
        resources.ApplyResources(Me.MinLonDataGridViewTextBoxColumn, "MinLonDataGridViewTextBoxColumn")
        Me.MinLonDataGridViewTextBoxColumn.Name = "MinLonDataGridViewTextBoxColumn"
        Me.MinLonDataGridViewTextBoxColumn.ReadOnly = True
        '
        'MaxLatDataGridViewTextBoxColumn
        '
        Me.MaxLatDataGridViewTextBoxColumn.DataPropertyName = "MaxLat"
        resources.ApplyResources(Me.MaxLatDataGridViewTextBoxColumn, "MaxLatDataGridViewTextBoxColumn")
        Me.MaxLatDataGridViewTextBoxColumn.Name = "MaxLatDataGridViewTextBoxColumn"
        Me.MaxLatDataGridViewTextBoxColumn.ReadOnly = True
        '
        'MaxLonDataGridViewTextBoxColumn
        '
        Me.MaxLonDataGridViewTextBoxColumn.DataPropertyName = "MaxLon"
        resources.ApplyResources(Me.MaxLonDataGridViewTextBoxColumn, "MaxLonDataGridViewTextBoxColumn")
        Me.MaxLonDataGridViewTextBoxColumn.Name = "MaxLonDataGridViewTextBoxColumn"
        Me.MaxLonDataGridViewTextBoxColumn.ReadOnly = True
        '
        'ContextMenuStrip1
        '
        Me.ContextMenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.DefaultGridLayoutToolStripMenuItem, Me.GridPrintToolStripMenuItem, Me.GridExportToolStripMenuItem})
        Me.ContextMenuStrip1.Name = "ContextMenuStrip1"
        resources.ApplyResources(Me.ContextMenuStrip1, "ContextMenuStrip1")
        '
        'DefaultGridLayoutToolStripMenuItem
        '
        Me.DefaultGridLayoutToolStripMenuItem.Name = "DefaultGridLayoutToolStripMenuItem"
        resources.ApplyResources(Me.DefaultGridLayoutToolStripMenuItem, "DefaultGridLayoutToolStripMenuItem")
        '
        'GridPrintToolStripMenuItem
        '
        Me.GridPrintToolStripMenuItem.Name = "GridPrintToolStripMenuItem"
        resources.ApplyResources(Me.GridPrintToolStripMenuItem, "GridPrintToolStripMenuItem")
        '
        'GridExportToolStripMenuItem
        '
        Me.GridExportToolStripMenuItem.Name = "GridExportToolStripMenuItem"
        resources.ApplyResources(Me.GridExportToolStripMenuItem, "GridExportToolStripMenuItem")
        '
        'GpxsBindingSource
        '
        Me.GpxsBindingSource.DataMember = "Gpxs"
        Me.GpxsBindingSource.DataSource = Me.Dataset11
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
        'frmMdiGpxsList
        '
        resources.ApplyResources(Me, "$this")
        Me.Controls.Add(Me.cboColumn2)
        Me.Controls.Add(Me.txtFilter2)
        Me.Controls.Add(Me.cboColumn1)
        Me.Controls.Add(Me.lblFilter1)
        Me.Controls.Add(Me.txtFilter1)
        Me.Controls.Add(Me.grdGpxs)
        Me.Controls.Add(Me.grpBottom)
        Me.Name = "frmMdiGpxsList"
        Me.ShowInTaskbar = False
        Me.grpBottom.ResumeLayout(False)
        Me.grpBottom.PerformLayout()
        CType(Me.grdGpxs, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ContextMenuStrip1.ResumeLayout(False)
        CType(Me.GpxsBindingSource, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Dataset11, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents grpBottom As System.Windows.Forms.GroupBox
    Friend WithEvents Dataset11 As Dataset1
    Friend WithEvents GpxsBindingSource As System.Windows.Forms.BindingSource
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents NumDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents cmdClose As System.Windows.Forms.Button
    Friend WithEvents ContextMenuStrip1 As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents DefaultGridLayoutToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents GridExportToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents GridPrintToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cboColumn2 As System.Windows.Forms.ComboBox
    Friend WithEvents txtFilter2 As System.Windows.Forms.TextBox
    Friend WithEvents cboColumn1 As System.Windows.Forms.ComboBox
    Friend WithEvents lblFilter1 As System.Windows.Forms.Label
    Friend WithEvents txtFilter1 As System.Windows.Forms.TextBox
    Friend WithEvents cmdOpenVisibleData As System.Windows.Forms.Button
    Friend WithEvents GpxFilenameOnlyDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents GpxFilenameDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents GpxFileFormatDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents GpxFileDateDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents VisibleDataGridViewCheckBoxColumn As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents NumWptDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents NumRteDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents NumTrkDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents MinLatDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents MinLonDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents MaxLatDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents MaxLonDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents grdGpxs As WinForm.DataGridViewPlus
End Class
