Imports WeifenLuo.WinFormsUI.Docking

Partial Class frmMapDemDownload
    Inherits DockContent

    'Form reimpostata da Windows Form Designer.
    'Dispose esegue la pulitura dell'elenco dei componenti.
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Richiesto da Windows Form Designer
    Private components As System.ComponentModel.IContainer

    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmMapDemDownload))
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.Dataset11 = New Dataset1()
        Me.grpBottom = New System.Windows.Forms.GroupBox()
        Me.cmdClose = New System.Windows.Forms.Button()
        Me.cmdDownload = New System.Windows.Forms.Button()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.cmdCancel = New System.Windows.Forms.Button()
        Me.grdDems = New WinForm.DataGridViewPlus()
        Me.FileNumDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.PathDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.FileNameDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.SizeDataGridViewTextBoxCoumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.CodStatusDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DescStatusDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.BytesReadDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ProgressDataGridiViewTextBoxColumn = New WinForm.DataGridViewProgressColumn()
        Me.ContextMenuStrip1 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.DefaultGridLayoutToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.GridPrintToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.GridExportToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem1 = New System.Windows.Forms.ToolStripSeparator()
        Me.DownloadToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.DemsBindingSource = New System.Windows.Forms.BindingSource(Me.components)
        CType(Me.Dataset11, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grpBottom.SuspendLayout()
        CType(Me.grdDems, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ContextMenuStrip1.SuspendLayout()
        CType(Me.DemsBindingSource, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Dataset11
        '
        Me.Dataset11.DataSetName = "Dataset1"
        Me.Dataset11.Locale = New System.Globalization.CultureInfo("en-US")
        Me.Dataset11.SchemaSerializationMode = System.Data.SchemaSerializationMode.IncludeSchema
        '
        'grpBottom
        '
        resources.ApplyResources(Me.grpBottom, "grpBottom")
        Me.grpBottom.Controls.Add(Me.cmdClose)
        Me.grpBottom.Controls.Add(Me.cmdDownload)
        Me.grpBottom.Controls.Add(Me.Label1)
        Me.grpBottom.Controls.Add(Me.cmdCancel)
        Me.grpBottom.Name = "grpBottom"
        Me.grpBottom.TabStop = False
        '
        'cmdClose
        '
        resources.ApplyResources(Me.cmdClose, "cmdClose")
        Me.cmdClose.Name = "cmdClose"
        '
        'cmdDownload
        '
        resources.ApplyResources(Me.cmdDownload, "cmdDownload")
        Me.cmdDownload.Name = "cmdDownload"
        '
        'Label1
        '
        resources.ApplyResources(Me.Label1, "Label1")
        Me.Label1.Name = "Label1"
        '
        'cmdCancel
        '
        resources.ApplyResources(Me.cmdCancel, "cmdCancel")
        Me.cmdCancel.Name = "cmdCancel"
        '
        'grdDems
        '
        Me.grdDems.AllowUserToAddRows = False
        Me.grdDems.AllowUserToDeleteRows = False
        Me.grdDems.AllowUserToOrderColumns = True
        resources.ApplyResources(Me.grdDems, "grdDems")
        Me.grdDems.AutoGenerateColumns = False
        Me.grdDems.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.grdDems.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.FileNumDataGridViewTextBoxColumn, Me.PathDataGridViewTextBoxColumn, Me.FileNameDataGridViewTextBoxColumn, Me.SizeDataGridViewTextBoxCoumn, Me.CodStatusDataGridViewTextBoxColumn, Me.DescStatusDataGridViewTextBoxColumn, Me.BytesReadDataGridViewTextBoxColumn, Me.ProgressDataGridiViewTextBoxColumn})
        Me.grdDems.ContextMenuStrip = Me.ContextMenuStrip1
        Me.grdDems.DataSource = Me.DemsBindingSource
        Me.grdDems.Name = "grdDems"
        Me.grdDems.ReadOnly = True
        Me.grdDems.RowTemplate.Height = 24
        Me.grdDems.ScalePercent = 100
        Me.grdDems.Theme = "light"
        '
        'FileNumDataGridViewTextBoxColumn
        '
        Me.FileNumDataGridViewTextBoxColumn.DataPropertyName = "FileNum"
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.FileNumDataGridViewTextBoxColumn.DefaultCellStyle = DataGridViewCellStyle1
        resources.ApplyResources(Me.FileNumDataGridViewTextBoxColumn, "FileNumDataGridViewTextBoxColumn")
        Me.FileNumDataGridViewTextBoxColumn.Name = "FileNumDataGridViewTextBoxColumn"
        Me.FileNumDataGridViewTextBoxColumn.ReadOnly = True
        '
        'PathDataGridViewTextBoxColumn
        '
        Me.PathDataGridViewTextBoxColumn.DataPropertyName = "Path"
        resources.ApplyResources(Me.PathDataGridViewTextBoxColumn, "PathDataGridViewTextBoxColumn")
        Me.PathDataGridViewTextBoxColumn.Name = "PathDataGridViewTextBoxColumn"
        Me.PathDataGridViewTextBoxColumn.ReadOnly = True
        '
        'FileNameDataGridViewTextBoxColumn
        '
        Me.FileNameDataGridViewTextBoxColumn.DataPropertyName = "FileName"
        resources.ApplyResources(Me.FileNameDataGridViewTextBoxColumn, "FileNameDataGridViewTextBoxColumn")
        Me.FileNameDataGridViewTextBoxColumn.Name = "FileNameDataGridViewTextBoxColumn"
        Me.FileNameDataGridViewTextBoxColumn.ReadOnly = True
        '
        'SizeDataGridViewTextBoxCoumn
        '
        Me.SizeDataGridViewTextBoxCoumn.DataPropertyName = "Size"
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle2.Format = "N0"
        DataGridViewCellStyle2.NullValue = Nothing
        Me.SizeDataGridViewTextBoxCoumn.DefaultCellStyle = DataGridViewCellStyle2
        resources.ApplyResources(Me.SizeDataGridViewTextBoxCoumn, "SizeDataGridViewTextBoxCoumn")
        Me.SizeDataGridViewTextBoxCoumn.Name = "SizeDataGridViewTextBoxCoumn"
        Me.SizeDataGridViewTextBoxCoumn.ReadOnly = True
        '
        'CodStatusDataGridViewTextBoxColumn
        '
        Me.CodStatusDataGridViewTextBoxColumn.DataPropertyName = "CodStatus"
        resources.ApplyResources(Me.CodStatusDataGridViewTextBoxColumn, "CodStatusDataGridViewTextBoxColumn")
        Me.CodStatusDataGridViewTextBoxColumn.Name = "CodStatusDataGridViewTextBoxColumn"
        Me.CodStatusDataGridViewTextBoxColumn.ReadOnly = True
        '
        'DescStatusDataGridViewTextBoxColumn
        '
        Me.DescStatusDataGridViewTextBoxColumn.DataPropertyName = "DescStatus"
        resources.ApplyResources(Me.DescStatusDataGridViewTextBoxColumn, "DescStatusDataGridViewTextBoxColumn")
        Me.DescStatusDataGridViewTextBoxColumn.Name = "DescStatusDataGridViewTextBoxColumn"
        Me.DescStatusDataGridViewTextBoxColumn.ReadOnly = True
        '
        'BytesReadDataGridViewTextBoxColumn
        '
        Me.BytesReadDataGridViewTextBoxColumn.DataPropertyName = "BytesRead"
        resources.ApplyResources(Me.BytesReadDataGridViewTextBoxColumn, "BytesReadDataGridViewTextBoxColumn")
        Me.BytesReadDataGridViewTextBoxColumn.Name = "BytesReadDataGridViewTextBoxColumn"
        Me.BytesReadDataGridViewTextBoxColumn.ReadOnly = True
        '
        'ProgressDataGridiViewTextBoxColumn
        '
        Me.ProgressDataGridiViewTextBoxColumn.DataPropertyName = "PercentRead"
        resources.ApplyResources(Me.ProgressDataGridiViewTextBoxColumn, "ProgressDataGridiViewTextBoxColumn")
        Me.ProgressDataGridiViewTextBoxColumn.Name = "ProgressDataGridiViewTextBoxColumn"
        Me.ProgressDataGridiViewTextBoxColumn.ReadOnly = True
        Me.ProgressDataGridiViewTextBoxColumn.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.ProgressDataGridiViewTextBoxColumn.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        '
        'ContextMenuStrip1
        '
        Me.ContextMenuStrip1.ImageScalingSize = New System.Drawing.Size(20, 20)
        Me.ContextMenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.DefaultGridLayoutToolStripMenuItem, Me.GridPrintToolStripMenuItem, Me.GridExportToolStripMenuItem, Me.ToolStripMenuItem1, Me.DownloadToolStripMenuItem})
        Me.ContextMenuStrip1.Name = "ContextMenuStrip1"
        resources.ApplyResources(Me.ContextMenuStrip1, "ContextMenuStrip1")
        '
        'DefaultGridLayoutToolStripMenuItem
        '
        Me.DefaultGridLayoutToolStripMenuItem.Image = My.Resources.imgMap.ContextDefaultGridLayout
        resources.ApplyResources(Me.DefaultGridLayoutToolStripMenuItem, "DefaultGridLayoutToolStripMenuItem")
        Me.DefaultGridLayoutToolStripMenuItem.Name = "DefaultGridLayoutToolStripMenuItem"
        '
        'GridPrintToolStripMenuItem
        '
        Me.GridPrintToolStripMenuItem.Image = My.Resources.imgMap.ContextPrint
        resources.ApplyResources(Me.GridPrintToolStripMenuItem, "GridPrintToolStripMenuItem")
        Me.GridPrintToolStripMenuItem.Name = "GridPrintToolStripMenuItem"
        '
        'GridExportToolStripMenuItem
        '
        Me.GridExportToolStripMenuItem.Image = My.Resources.imgMap.ContextExportGrid
        resources.ApplyResources(Me.GridExportToolStripMenuItem, "GridExportToolStripMenuItem")
        Me.GridExportToolStripMenuItem.Name = "GridExportToolStripMenuItem"
        '
        'ToolStripMenuItem1
        '
        Me.ToolStripMenuItem1.Name = "ToolStripMenuItem1"
        resources.ApplyResources(Me.ToolStripMenuItem1, "ToolStripMenuItem1")
        '
        'DownloadToolStripMenuItem
        '
        Me.DownloadToolStripMenuItem.Image = My.Resources.imgMap.ContextDownload
        Me.DownloadToolStripMenuItem.Name = "DownloadToolStripMenuItem"
        resources.ApplyResources(Me.DownloadToolStripMenuItem, "DownloadToolStripMenuItem")
        '
        'DemsBindingSource
        '
        Me.DemsBindingSource.DataMember = "Dems"
        Me.DemsBindingSource.DataSource = Me.Dataset11
        '
        'frmMapDemDownload
        '
        resources.ApplyResources(Me, "$this")
        Me.Controls.Add(Me.grdDems)
        Me.Controls.Add(Me.grpBottom)
        Me.Name = "frmMapDemDownload"
        Me.ShowInTaskbar = False
        CType(Me.Dataset11, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grpBottom.ResumeLayout(False)
        Me.grpBottom.PerformLayout()
        CType(Me.grdDems, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ContextMenuStrip1.ResumeLayout(False)
        CType(Me.DemsBindingSource, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents grpBottom As System.Windows.Forms.GroupBox
    Friend WithEvents Dataset11 As Dataset1
    Friend WithEvents cmdCancel As System.Windows.Forms.Button
    Friend WithEvents ContextMenuStrip1 As ContextMenuStrip
    Friend WithEvents DefaultGridLayoutToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents Label1 As Label
    Friend WithEvents DemsBindingSource As BindingSource
    Friend WithEvents StatusDataGridViewTextBoxColumn As DataGridViewTextBoxColumn
    Friend WithEvents cmdDownload As Button
    Friend WithEvents FileNumDataGridViewTextBoxColumn As DataGridViewTextBoxColumn
    Friend WithEvents PathDataGridViewTextBoxColumn As DataGridViewTextBoxColumn
    Friend WithEvents FileNameDataGridViewTextBoxColumn As DataGridViewTextBoxColumn
    Friend WithEvents SizeDataGridViewTextBoxCoumn As DataGridViewTextBoxColumn
    Friend WithEvents CodStatusDataGridViewTextBoxColumn As DataGridViewTextBoxColumn
    Friend WithEvents DescStatusDataGridViewTextBoxColumn As DataGridViewTextBoxColumn
    Friend WithEvents BytesReadDataGridViewTextBoxColumn As DataGridViewTextBoxColumn
    Friend WithEvents ProgressDataGridiViewTextBoxColumn As WinForm.DataGridViewProgressColumn
    Friend WithEvents cmdClose As Button
    Friend WithEvents GridPrintToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents GridExportToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem1 As ToolStripSeparator
    Friend WithEvents DownloadToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents grdDems As WinForm.DataGridViewPlus
End Class
