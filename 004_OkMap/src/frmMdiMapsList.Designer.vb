Partial Class frmMdiMapsList
    Inherits WeifenLuo.WinFormsUI.Docking.DockContent

    'Form esegue l'override del metodo Dispose per pulire l'elenco dei componenti.
    <Diagnostics.DebuggerNonUserCode()> _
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmMdiMapsList))
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.grpBottom = New System.Windows.Forms.GroupBox()
        Me.cmdClose = New System.Windows.Forms.Button()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.grdMaps = New WinForm.DataGridViewPlus()
        Me.MapFilenameOnlyDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.MapFilenameDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.MapFileDate = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.NameDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DescDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.RasterDataGridViewCheckBoxColumn = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.ImgFilenameDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.IdProjectionPresetDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ProjectionPresetDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.IdDatumDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DatumDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.IdProjectionDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ProjDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.WidthDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.HeightDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.AreaDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.MinLatDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.MinLonDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.MaxLatDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.MaxLonDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ContextMenuStrip1 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.DefaultGridLayoutToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.GridPrintToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.GridExportToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.MapsBindingSource = New System.Windows.Forms.BindingSource(Me.components)
        Me.Dataset11 = New Dataset1()
        Me.cboColumn2 = New System.Windows.Forms.ComboBox()
        Me.txtFilter2 = New System.Windows.Forms.TextBox()
        Me.cboColumn1 = New System.Windows.Forms.ComboBox()
        Me.lblFilter1 = New System.Windows.Forms.Label()
        Me.txtFilter1 = New System.Windows.Forms.TextBox()
        Me.grpBottom.SuspendLayout()
        CType(Me.grdMaps, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ContextMenuStrip1.SuspendLayout()
        CType(Me.MapsBindingSource, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Dataset11, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'grpBottom
        '
        resources.ApplyResources(Me.grpBottom, "grpBottom")
        Me.grpBottom.Controls.Add(Me.cmdClose)
        Me.grpBottom.Controls.Add(Me.Label1)
        Me.grpBottom.Name = "grpBottom"
        Me.grpBottom.TabStop = False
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
        'grdMaps
        '
        Me.grdMaps.AllowUserToAddRows = False
        Me.grdMaps.AllowUserToDeleteRows = False
        Me.grdMaps.AllowUserToOrderColumns = True
        resources.ApplyResources(Me.grdMaps, "grdMaps")
        Me.grdMaps.AutoGenerateColumns = False
        Me.grdMaps.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.grdMaps.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.MapFilenameOnlyDataGridViewTextBoxColumn, Me.MapFilenameDataGridViewTextBoxColumn, Me.MapFileDate, Me.NameDataGridViewTextBoxColumn, Me.DescDataGridViewTextBoxColumn, Me.RasterDataGridViewCheckBoxColumn, Me.ImgFilenameDataGridViewTextBoxColumn, Me.IdProjectionPresetDataGridViewTextBoxColumn, Me.ProjectionPresetDataGridViewTextBoxColumn, Me.IdDatumDataGridViewTextBoxColumn, Me.DatumDataGridViewTextBoxColumn, Me.IdProjectionDataGridViewTextBoxColumn, Me.ProjDataGridViewTextBoxColumn, Me.WidthDataGridViewTextBoxColumn, Me.HeightDataGridViewTextBoxColumn, Me.AreaDataGridViewTextBoxColumn, Me.MinLatDataGridViewTextBoxColumn, Me.MinLonDataGridViewTextBoxColumn, Me.MaxLatDataGridViewTextBoxColumn, Me.MaxLonDataGridViewTextBoxColumn})
        Me.grdMaps.ContextMenuStrip = Me.ContextMenuStrip1
        Me.grdMaps.Cursor = System.Windows.Forms.Cursors.Default
        Me.grdMaps.DataSource = Me.MapsBindingSource
        Me.grdMaps.Name = "grdMaps"
        Me.grdMaps.ReadOnly = True
        Me.grdMaps.RowTemplate.Height = 24
        Me.grdMaps.ScalePercent = 100
        Me.grdMaps.Theme = "light"
        '
        'MapFilenameOnlyDataGridViewTextBoxColumn
        '
        Me.MapFilenameOnlyDataGridViewTextBoxColumn.DataPropertyName = "MapFilenameOnly"
        Me.MapFilenameOnlyDataGridViewTextBoxColumn.Frozen = True
        resources.ApplyResources(Me.MapFilenameOnlyDataGridViewTextBoxColumn, "MapFilenameOnlyDataGridViewTextBoxColumn")
        Me.MapFilenameOnlyDataGridViewTextBoxColumn.Name = "MapFilenameOnlyDataGridViewTextBoxColumn"
        Me.MapFilenameOnlyDataGridViewTextBoxColumn.ReadOnly = True
        '
        'MapFilenameDataGridViewTextBoxColumn
        '
        Me.MapFilenameDataGridViewTextBoxColumn.DataPropertyName = "MapFilename"
        Me.MapFilenameDataGridViewTextBoxColumn.Frozen = True
        resources.ApplyResources(Me.MapFilenameDataGridViewTextBoxColumn, "MapFilenameDataGridViewTextBoxColumn")
        Me.MapFilenameDataGridViewTextBoxColumn.Name = "MapFilenameDataGridViewTextBoxColumn"
        Me.MapFilenameDataGridViewTextBoxColumn.ReadOnly = True
        '
        'MapFileDate
        '
        Me.MapFileDate.DataPropertyName = "MapFileDate"
        resources.ApplyResources(Me.MapFileDate, "MapFileDate")
        Me.MapFileDate.Name = "MapFileDate"
        Me.MapFileDate.ReadOnly = True
        '
        'NameDataGridViewTextBoxColumn
        '
        Me.NameDataGridViewTextBoxColumn.DataPropertyName = "Name"
        resources.ApplyResources(Me.NameDataGridViewTextBoxColumn, "NameDataGridViewTextBoxColumn")
        Me.NameDataGridViewTextBoxColumn.Name = "NameDataGridViewTextBoxColumn"
        Me.NameDataGridViewTextBoxColumn.ReadOnly = True
        '
        'DescDataGridViewTextBoxColumn
        '
        Me.DescDataGridViewTextBoxColumn.DataPropertyName = "Desc"
        resources.ApplyResources(Me.DescDataGridViewTextBoxColumn, "DescDataGridViewTextBoxColumn")
        Me.DescDataGridViewTextBoxColumn.Name = "DescDataGridViewTextBoxColumn"
        Me.DescDataGridViewTextBoxColumn.ReadOnly = True
        '
        'RasterDataGridViewCheckBoxColumn
        '
        Me.RasterDataGridViewCheckBoxColumn.DataPropertyName = "Raster"
        resources.ApplyResources(Me.RasterDataGridViewCheckBoxColumn, "RasterDataGridViewCheckBoxColumn")
        Me.RasterDataGridViewCheckBoxColumn.Name = "RasterDataGridViewCheckBoxColumn"
        Me.RasterDataGridViewCheckBoxColumn.ReadOnly = True
        '
        'ImgFilenameDataGridViewTextBoxColumn
        '
        Me.ImgFilenameDataGridViewTextBoxColumn.DataPropertyName = "ImgFilename"
        resources.ApplyResources(Me.ImgFilenameDataGridViewTextBoxColumn, "ImgFilenameDataGridViewTextBoxColumn")
        Me.ImgFilenameDataGridViewTextBoxColumn.Name = "ImgFilenameDataGridViewTextBoxColumn"
        Me.ImgFilenameDataGridViewTextBoxColumn.ReadOnly = True
        '
        'IdProjectionPresetDataGridViewTextBoxColumn
        '
        Me.IdProjectionPresetDataGridViewTextBoxColumn.DataPropertyName = "IdProjectionPreset"
        resources.ApplyResources(Me.IdProjectionPresetDataGridViewTextBoxColumn, "IdProjectionPresetDataGridViewTextBoxColumn")
        Me.IdProjectionPresetDataGridViewTextBoxColumn.Name = "IdProjectionPresetDataGridViewTextBoxColumn"
        Me.IdProjectionPresetDataGridViewTextBoxColumn.ReadOnly = True
        '
        'ProjectionPresetDataGridViewTextBoxColumn
        '
        Me.ProjectionPresetDataGridViewTextBoxColumn.DataPropertyName = "ProjectionPreset"
        resources.ApplyResources(Me.ProjectionPresetDataGridViewTextBoxColumn, "ProjectionPresetDataGridViewTextBoxColumn")
        Me.ProjectionPresetDataGridViewTextBoxColumn.Name = "ProjectionPresetDataGridViewTextBoxColumn"
        Me.ProjectionPresetDataGridViewTextBoxColumn.ReadOnly = True
        '
        'IdDatumDataGridViewTextBoxColumn
        '
        Me.IdDatumDataGridViewTextBoxColumn.DataPropertyName = "IdDatum"
        resources.ApplyResources(Me.IdDatumDataGridViewTextBoxColumn, "IdDatumDataGridViewTextBoxColumn")
        Me.IdDatumDataGridViewTextBoxColumn.Name = "IdDatumDataGridViewTextBoxColumn"
        Me.IdDatumDataGridViewTextBoxColumn.ReadOnly = True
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
        'ProjDataGridViewTextBoxColumn
        '
        Me.ProjDataGridViewTextBoxColumn.DataPropertyName = "Projection"
        resources.ApplyResources(Me.ProjDataGridViewTextBoxColumn, "ProjDataGridViewTextBoxColumn")
        Me.ProjDataGridViewTextBoxColumn.Name = "ProjDataGridViewTextBoxColumn"
        Me.ProjDataGridViewTextBoxColumn.ReadOnly = True
        '
        'WidthDataGridViewTextBoxColumn
        '
        Me.WidthDataGridViewTextBoxColumn.DataPropertyName = "Width"
        DataGridViewCellStyle1.NullValue = Nothing
        Me.WidthDataGridViewTextBoxColumn.DefaultCellStyle = DataGridViewCellStyle1
        resources.ApplyResources(Me.WidthDataGridViewTextBoxColumn, "WidthDataGridViewTextBoxColumn")
        Me.WidthDataGridViewTextBoxColumn.Name = "WidthDataGridViewTextBoxColumn"
        Me.WidthDataGridViewTextBoxColumn.ReadOnly = True
        '
        'HeightDataGridViewTextBoxColumn
        '
        Me.HeightDataGridViewTextBoxColumn.DataPropertyName = "Height"
        DataGridViewCellStyle2.NullValue = Nothing
        Me.HeightDataGridViewTextBoxColumn.DefaultCellStyle = DataGridViewCellStyle2
        resources.ApplyResources(Me.HeightDataGridViewTextBoxColumn, "HeightDataGridViewTextBoxColumn")
        Me.HeightDataGridViewTextBoxColumn.Name = "HeightDataGridViewTextBoxColumn"
        Me.HeightDataGridViewTextBoxColumn.ReadOnly = True
        '
        'AreaDataGridViewTextBoxColumn
        '
        Me.AreaDataGridViewTextBoxColumn.DataPropertyName = "Area"
        DataGridViewCellStyle3.NullValue = Nothing
        Me.AreaDataGridViewTextBoxColumn.DefaultCellStyle = DataGridViewCellStyle3
        resources.ApplyResources(Me.AreaDataGridViewTextBoxColumn, "AreaDataGridViewTextBoxColumn")
        Me.AreaDataGridViewTextBoxColumn.Name = "AreaDataGridViewTextBoxColumn"
        Me.AreaDataGridViewTextBoxColumn.ReadOnly = True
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
        'MapsBindingSource
        '
        Me.MapsBindingSource.DataMember = "Maps"
        Me.MapsBindingSource.DataSource = Me.Dataset11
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
        'frmMdiMapsList
        '
        resources.ApplyResources(Me, "$this")
        Me.Controls.Add(Me.cboColumn2)
        Me.Controls.Add(Me.txtFilter2)
        Me.Controls.Add(Me.cboColumn1)
        Me.Controls.Add(Me.lblFilter1)
        Me.Controls.Add(Me.txtFilter1)
        Me.Controls.Add(Me.grdMaps)
        Me.Controls.Add(Me.grpBottom)
        Me.Name = "frmMdiMapsList"
        Me.ShowInTaskbar = False
        Me.grpBottom.ResumeLayout(False)
        Me.grpBottom.PerformLayout()
        CType(Me.grdMaps, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ContextMenuStrip1.ResumeLayout(False)
        CType(Me.MapsBindingSource, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Dataset11, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents grpBottom As System.Windows.Forms.GroupBox
    Friend WithEvents Dataset11 As Dataset1
    Friend WithEvents MapsBindingSource As System.Windows.Forms.BindingSource
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents NumDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents cmdClose As System.Windows.Forms.Button
    Friend WithEvents ContextMenuStrip1 As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents DefaultGridLayoutToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents GridExportToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents GridPrintToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cboColumn2 As ComboBox
    Friend WithEvents txtFilter2 As TextBox
    Friend WithEvents cboColumn1 As ComboBox
    Friend WithEvents lblFilter1 As Label
    Friend WithEvents txtFilter1 As TextBox
    Friend WithEvents MapFilenameOnlyDataGridViewTextBoxColumn As DataGridViewTextBoxColumn
    Friend WithEvents MapFilenameDataGridViewTextBoxColumn As DataGridViewTextBoxColumn
    Friend WithEvents MapFileDate As DataGridViewTextBoxColumn
    Friend WithEvents NameDataGridViewTextBoxColumn As DataGridViewTextBoxColumn
    Friend WithEvents DescDataGridViewTextBoxColumn As DataGridViewTextBoxColumn
    Friend WithEvents RasterDataGridViewCheckBoxColumn As DataGridViewCheckBoxColumn
    Friend WithEvents ImgFilenameDataGridViewTextBoxColumn As DataGridViewTextBoxColumn
    Friend WithEvents IdProjectionPresetDataGridViewTextBoxColumn As DataGridViewTextBoxColumn
    Friend WithEvents ProjectionPresetDataGridViewTextBoxColumn As DataGridViewTextBoxColumn
    Friend WithEvents IdDatumDataGridViewTextBoxColumn As DataGridViewTextBoxColumn
    Friend WithEvents DatumDataGridViewTextBoxColumn As DataGridViewTextBoxColumn
    Friend WithEvents IdProjectionDataGridViewTextBoxColumn As DataGridViewTextBoxColumn
    Friend WithEvents ProjDataGridViewTextBoxColumn As DataGridViewTextBoxColumn
    Friend WithEvents WidthDataGridViewTextBoxColumn As DataGridViewTextBoxColumn
    Friend WithEvents HeightDataGridViewTextBoxColumn As DataGridViewTextBoxColumn
    Friend WithEvents AreaDataGridViewTextBoxColumn As DataGridViewTextBoxColumn
    Friend WithEvents MinLatDataGridViewTextBoxColumn As DataGridViewTextBoxColumn
    Friend WithEvents MinLonDataGridViewTextBoxColumn As DataGridViewTextBoxColumn
    Friend WithEvents MaxLatDataGridViewTextBoxColumn As DataGridViewTextBoxColumn
    Friend WithEvents MaxLonDataGridViewTextBoxColumn As DataGridViewTextBoxColumn
    Friend WithEvents grdMaps As WinForm.DataGridViewPlus
End Class
