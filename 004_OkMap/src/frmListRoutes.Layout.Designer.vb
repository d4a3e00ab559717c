Partial Class frmListRoutes
    Inherits WeifenLuo.WinFormsUI.Docking.DockContent

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmListRoutes))
        Dim DataGridViewCellStyle8 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle9 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.SplitContainer1 = New WinForm.SplitContainerPlus(Me.components)
        Me.grdRoutes = New WinForm.DataGridViewPlus()
        Me.LineWidthBindingSource = New System.Windows.Forms.BindingSource(Me.components)
        Me.Dataset11 = New Dataset1()
        Me.LinePatternBindingSource = New System.Windows.Forms.BindingSource(Me.components)
        Me.ContextMenuStrip1 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.SelectAllToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.UnselectAllToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SelectHighlightedToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.UnselectHighlightedToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator9 = New System.Windows.Forms.ToolStripSeparator()
        Me.OpenLinkToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ShowPropertiesToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator6 = New System.Windows.Forms.ToolStripSeparator()
        Me.ExportDataToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator0 = New System.Windows.Forms.ToolStripSeparator()
        Me.SetDemAltitudeToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SetDemAltitudeForSelectedToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.AdjustAltitudeToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.CopyRouteToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.InvertRouteToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.AddToJoinRouteToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.DefaultGridLayoutToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.GridPrintToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.GridExportToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.RoutesBindingSource = New System.Windows.Forms.BindingSource(Me.components)
        Me.grdRouteWaypoints = New WinForm.DataGridViewPlus()
        Me.ContextMenuStrip2 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.SelectAllToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.UnselectAllToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.SelectHighlightedToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.UnselectHighlightedToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator10 = New System.Windows.Forms.ToolStripSeparator()
        Me.OpenLinkToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ShowPropertiesToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator()
        Me.CopyCoordinatesToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.FindOnMapsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator8 = New System.Windows.Forms.ToolStripSeparator()
        Me.SetDemAltitudeToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.SetDemAltitudeForSelectedToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator4 = New System.Windows.Forms.ToolStripSeparator()
        Me.MoveDownToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.MoveUpToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator5 = New System.Windows.Forms.ToolStripSeparator()
        Me.DefaultGridLayoutToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.GridPrintToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.GridExportToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.RouteWaypointsBindingSource = New System.Windows.Forms.BindingSource(Me.components)
        Me.grpBottom = New System.Windows.Forms.GroupBox()
        Me.cmdRefresh = New System.Windows.Forms.Button()
        Me.chkAutoLocate = New System.Windows.Forms.CheckBox()
        Me.lblDoubleClick = New System.Windows.Forms.Label()
        Me.lblContextMenu = New System.Windows.Forms.Label()
        Me.cmdOk = New System.Windows.Forms.Button()
        Me.cmdCancel = New System.Windows.Forms.Button()
        Me.cmdApply = New System.Windows.Forms.Button()
        Me.ColorDialog1 = New System.Windows.Forms.ColorDialog()
        Me.OpenFileDialog1 = New System.Windows.Forms.OpenFileDialog()
        Me.FontDialog1 = New System.Windows.Forms.FontDialog()
        Me.cboColumn2 = New System.Windows.Forms.ComboBox()
        Me.txtFilter2 = New System.Windows.Forms.TextBox()
        Me.cboColumn1 = New System.Windows.Forms.ComboBox()
        Me.lblFilter1 = New System.Windows.Forms.Label()
        Me.txtFilter1 = New System.Windows.Forms.TextBox()
        Me.rteIndexFilDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.rteIndexRteDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.rteNameDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.rteSelectedDataGridViewCheckBoxColumn = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.rteDescriptionDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.rteCommentDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.rteSourceDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.rteLinkDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.rteTypeDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.rteNumberDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.rteShapeVisDataGridViewCheckBoxColumn = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.rteLabelVisDataGridViewCheckBoxColumn = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.rteColorDataGridViewTextBoxColumn = New WinForm.DataGridViewCustomComboColumn()
        Me.rteLWidthDataGridViewComboBoxColumn = New System.Windows.Forms.DataGridViewComboBoxColumn()
        Me.rteLPatternDataGridViewComboBoxColumn = New System.Windows.Forms.DataGridViewComboBoxColumn()
        Me.rteFontFamilyDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.rteFontSizeDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.rteFontBoldDataGridViewCheckBoxColumn = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.rteFontItalicDataGridViewCheckBoxColumn = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.rteFontColorDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.rteFontDataGridViewTextBoxColumn = New WinForm.DataGridViewCustomComboColumn()
        Me.rteTextShiftXDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.rteTextShiftYDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.rteTextRotationDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.rteNumWaypointsDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.rtewptIndexFilDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.rtewptIndexRteDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.rtewptIndexWptDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.rtewptWaypointNameDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.rtewptSelectedDataGridViewCheckBoxColumn = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.rtewptDescriptionDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.rtewptCommentDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.rtewptSourceDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.rtewptLinkDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.rtewptSymbolDataGridViewTextBoxColumn = New WinForm.DataGridViewCustomComboColumn()
        Me.rtewptTypeDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.rtewptLongitudeRadDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.rtewptLatitudeRadDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.rtewptCoordinatesDataGridViewCustomComboColumn = New WinForm.DataGridViewCustomComboColumn()
        Me.rtewptElevationDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.rtewptDatetimeDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.rtewptMagVarDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.rtewptGeoidHeightDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.rtewptFixDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.rtewptSatDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.rtewptHDopDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.rtewptVDopDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.rtewptPDopDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.rtewptAgeofDgpsDataDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.rtewptDgpsIdDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.rtewptShapeVisDataGridViewCheckBoxColumn = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.rtewptLabelVisDataGridViewCheckBoxColumn = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.rtewptProxCircleVisDataGridViewCheckBoxColumn = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.rtewptPosBitmapDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.rtewptPosBitmapDataGridViewImageColumn = New WinForm.DataGridViewCustomImageComboColumn()
        Me.rtewptFontFamilyDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.rtewptFontSizeDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.rtewptFontBoldDataGridViewCheckBoxColumn = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.rtewptFontItalicDataGridViewCheckBoxColumn = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.rtewptFontColorDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.rtewptFontDataGridViewTextBoxColumn = New WinForm.DataGridViewCustomComboColumn()
        Me.rtewptProxCircleColorDataGridViewTextBoxColumn = New WinForm.DataGridViewCustomComboColumn()
        Me.rtewptProxCircleOpacityDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.rtewptProxCircleWidthDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.rtewptTextShiftXDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.rtewptTextShiftYDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.rtewptTextRotationDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        CType(Me.SplitContainer1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContainer1.Panel1.SuspendLayout()
        Me.SplitContainer1.Panel2.SuspendLayout()
        Me.SplitContainer1.SuspendLayout()
        CType(Me.grdRoutes, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LineWidthBindingSource, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Dataset11, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LinePatternBindingSource, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ContextMenuStrip1.SuspendLayout()
        CType(Me.RoutesBindingSource, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grdRouteWaypoints, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ContextMenuStrip2.SuspendLayout()
        CType(Me.RouteWaypointsBindingSource, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grpBottom.SuspendLayout()
        Me.SuspendLayout()
        '
        'SplitContainer1
        '
        resources.ApplyResources(Me.SplitContainer1, "SplitContainer1")
        Me.SplitContainer1.Name = "SplitContainer1"
        '
        'SplitContainer1.Panel1
        '
        Me.SplitContainer1.Panel1.Controls.Add(Me.grdRoutes)
        '
        'SplitContainer1.Panel2
        '
        Me.SplitContainer1.Panel2.Controls.Add(Me.grdRouteWaypoints)
        '
        'grdRoutes
        '
        Me.grdRoutes.AllowUserToOrderColumns = True
        Me.grdRoutes.AutoGenerateColumns = False
        resources.ApplyResources(Me.grdRoutes, "grdRoutes")
        Me.grdRoutes.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.grdRoutes.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.rteIndexFilDataGridViewTextBoxColumn, Me.rteIndexRteDataGridViewTextBoxColumn, Me.rteNameDataGridViewTextBoxColumn, Me.rteSelectedDataGridViewCheckBoxColumn, Me.rteDescriptionDataGridViewTextBoxColumn, Me.rteCommentDataGridViewTextBoxColumn, Me.rteSourceDataGridViewTextBoxColumn, Me.rteLinkDataGridViewTextBoxColumn, Me.rteTypeDataGridViewTextBoxColumn, Me.rteNumberDataGridViewTextBoxColumn, Me.rteShapeVisDataGridViewCheckBoxColumn, Me.rteLabelVisDataGridViewCheckBoxColumn, Me.rteColorDataGridViewTextBoxColumn, Me.rteLWidthDataGridViewComboBoxColumn, Me.rteLPatternDataGridViewComboBoxColumn, Me.rteFontFamilyDataGridViewTextBoxColumn, Me.rteFontSizeDataGridViewTextBoxColumn, Me.rteFontBoldDataGridViewCheckBoxColumn, Me.rteFontItalicDataGridViewCheckBoxColumn, Me.rteFontColorDataGridViewTextBoxColumn, Me.rteFontDataGridViewTextBoxColumn, Me.rteTextShiftXDataGridViewTextBoxColumn, Me.rteTextShiftYDataGridViewTextBoxColumn, Me.rteTextRotationDataGridViewTextBoxColumn, Me.rteNumWaypointsDataGridViewTextBoxColumn})
        Me.grdRoutes.ContextMenuStrip = Me.ContextMenuStrip1
        Me.grdRoutes.DataSource = Me.RoutesBindingSource
        Me.grdRoutes.Name = "grdRoutes"
        Me.grdRoutes.RowTemplate.Height = 24
        Me.grdRoutes.ScalePercent = 100
        Me.grdRoutes.Theme = "light"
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
        'LinePatternBindingSource
        '
        Me.LinePatternBindingSource.AllowNew = True
        Me.LinePatternBindingSource.DataMember = "LinePattern"
        Me.LinePatternBindingSource.DataSource = Me.Dataset11
        '
        'ContextMenuStrip1
        '
        Me.ContextMenuStrip1.ImageScalingSize = New System.Drawing.Size(20, 20)
        Me.ContextMenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.SelectAllToolStripMenuItem, Me.UnselectAllToolStripMenuItem, Me.SelectHighlightedToolStripMenuItem, Me.UnselectHighlightedToolStripMenuItem, Me.ToolStripSeparator9, Me.OpenLinkToolStripMenuItem, Me.ShowPropertiesToolStripMenuItem, Me.ToolStripSeparator6, Me.ExportDataToolStripMenuItem, Me.ToolStripSeparator0, Me.SetDemAltitudeToolStripMenuItem, Me.SetDemAltitudeForSelectedToolStripMenuItem, Me.AdjustAltitudeToolStripMenuItem, Me.ToolStripSeparator1, Me.CopyRouteToolStripMenuItem, Me.InvertRouteToolStripMenuItem, Me.AddToJoinRouteToolStripMenuItem, Me.ToolStripSeparator2, Me.DefaultGridLayoutToolStripMenuItem, Me.GridPrintToolStripMenuItem, Me.GridExportToolStripMenuItem})
        Me.ContextMenuStrip1.Name = "ContextMenuStrip1"
        resources.ApplyResources(Me.ContextMenuStrip1, "ContextMenuStrip1")
        '
        'SelectAllToolStripMenuItem
        '
        Me.SelectAllToolStripMenuItem.Image = My.Resources.imgMap.ContextSelectAllRows
        resources.ApplyResources(Me.SelectAllToolStripMenuItem, "SelectAllToolStripMenuItem")
        Me.SelectAllToolStripMenuItem.Name = "SelectAllToolStripMenuItem"
        '
        'UnselectAllToolStripMenuItem
        '
        Me.UnselectAllToolStripMenuItem.Image = My.Resources.imgMap.ContextDeselectAllRows
        resources.ApplyResources(Me.UnselectAllToolStripMenuItem, "UnselectAllToolStripMenuItem")
        Me.UnselectAllToolStripMenuItem.Name = "UnselectAllToolStripMenuItem"
        '
        'SelectHighlightedToolStripMenuItem
        '
        Me.SelectHighlightedToolStripMenuItem.Image = My.Resources.imgMap.ContextSelectHighRows
        resources.ApplyResources(Me.SelectHighlightedToolStripMenuItem, "SelectHighlightedToolStripMenuItem")
        Me.SelectHighlightedToolStripMenuItem.Name = "SelectHighlightedToolStripMenuItem"
        '
        'UnselectHighlightedToolStripMenuItem
        '
        Me.UnselectHighlightedToolStripMenuItem.Image = My.Resources.imgMap.ContextDeselectHighRows
        resources.ApplyResources(Me.UnselectHighlightedToolStripMenuItem, "UnselectHighlightedToolStripMenuItem")
        Me.UnselectHighlightedToolStripMenuItem.Name = "UnselectHighlightedToolStripMenuItem"
        '
        'ToolStripSeparator9
        '
        Me.ToolStripSeparator9.Name = "ToolStripSeparator9"
        resources.ApplyResources(Me.ToolStripSeparator9, "ToolStripSeparator9")
        '
        'OpenLinkToolStripMenuItem
        '
        resources.ApplyResources(Me.OpenLinkToolStripMenuItem, "OpenLinkToolStripMenuItem")
        Me.OpenLinkToolStripMenuItem.Image = My.Resources.imgMap.ContextOpen
        Me.OpenLinkToolStripMenuItem.Name = "OpenLinkToolStripMenuItem"
        '
        'ShowPropertiesToolStripMenuItem
        '
        Me.ShowPropertiesToolStripMenuItem.Image = My.Resources.imgMap.ContextProperties
        resources.ApplyResources(Me.ShowPropertiesToolStripMenuItem, "ShowPropertiesToolStripMenuItem")
        Me.ShowPropertiesToolStripMenuItem.Name = "ShowPropertiesToolStripMenuItem"
        '
        'ToolStripSeparator6
        '
        Me.ToolStripSeparator6.Name = "ToolStripSeparator6"
        resources.ApplyResources(Me.ToolStripSeparator6, "ToolStripSeparator6")
        '
        'ExportDataToolStripMenuItem
        '
        Me.ExportDataToolStripMenuItem.Image = My.Resources.imgMap.ContextExportData
        resources.ApplyResources(Me.ExportDataToolStripMenuItem, "ExportDataToolStripMenuItem")
        Me.ExportDataToolStripMenuItem.Name = "ExportDataToolStripMenuItem"
        '
        'ToolStripSeparator0
        '
        Me.ToolStripSeparator0.Name = "ToolStripSeparator0"
        resources.ApplyResources(Me.ToolStripSeparator0, "ToolStripSeparator0")
        '
        'SetDemAltitudeToolStripMenuItem
        '
        Me.SetDemAltitudeToolStripMenuItem.Image = My.Resources.imgMap.ContextSetDem
        resources.ApplyResources(Me.SetDemAltitudeToolStripMenuItem, "SetDemAltitudeToolStripMenuItem")
        Me.SetDemAltitudeToolStripMenuItem.Name = "SetDemAltitudeToolStripMenuItem"
        '
        'SetDemAltitudeForSelectedToolStripMenuItem
        '
        Me.SetDemAltitudeForSelectedToolStripMenuItem.Image = My.Resources.imgMap.ContextSetDemSelected
        resources.ApplyResources(Me.SetDemAltitudeForSelectedToolStripMenuItem, "SetDemAltitudeForSelectedToolStripMenuItem")
        Me.SetDemAltitudeForSelectedToolStripMenuItem.Name = "SetDemAltitudeForSelectedToolStripMenuItem"
        '
        'AdjustAltitudeToolStripMenuItem
        '
        Me.AdjustAltitudeToolStripMenuItem.Image = My.Resources.imgMap.ContextAdjustAltitude
        resources.ApplyResources(Me.AdjustAltitudeToolStripMenuItem, "AdjustAltitudeToolStripMenuItem")
        Me.AdjustAltitudeToolStripMenuItem.Name = "AdjustAltitudeToolStripMenuItem"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        resources.ApplyResources(Me.ToolStripSeparator1, "ToolStripSeparator1")
        '
        'CopyRouteToolStripMenuItem
        '
        Me.CopyRouteToolStripMenuItem.Image = My.Resources.imgMap.ContextDuplicate
        resources.ApplyResources(Me.CopyRouteToolStripMenuItem, "CopyRouteToolStripMenuItem")
        Me.CopyRouteToolStripMenuItem.Name = "CopyRouteToolStripMenuItem"
        '
        'InvertRouteToolStripMenuItem
        '
        Me.InvertRouteToolStripMenuItem.Image = My.Resources.imgMap.ContextInvert
        resources.ApplyResources(Me.InvertRouteToolStripMenuItem, "InvertRouteToolStripMenuItem")
        Me.InvertRouteToolStripMenuItem.Name = "InvertRouteToolStripMenuItem"
        '
        'AddToJoinRouteToolStripMenuItem
        '
        Me.AddToJoinRouteToolStripMenuItem.Image = My.Resources.imgMap.ContextAddJoin
        resources.ApplyResources(Me.AddToJoinRouteToolStripMenuItem, "AddToJoinRouteToolStripMenuItem")
        Me.AddToJoinRouteToolStripMenuItem.Name = "AddToJoinRouteToolStripMenuItem"
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        resources.ApplyResources(Me.ToolStripSeparator2, "ToolStripSeparator2")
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
        'RoutesBindingSource
        '
        Me.RoutesBindingSource.DataMember = "Routes"
        Me.RoutesBindingSource.DataSource = Me.Dataset11
        '
        'grdRouteWaypoints
        '
        Me.grdRouteWaypoints.AllowUserToAddRows = False
        Me.grdRouteWaypoints.AllowUserToOrderColumns = True
        Me.grdRouteWaypoints.AutoGenerateColumns = False
        resources.ApplyResources(Me.grdRouteWaypoints, "grdRouteWaypoints")
        Me.grdRouteWaypoints.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.grdRouteWaypoints.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.rtewptIndexFilDataGridViewTextBoxColumn, Me.rtewptIndexRteDataGridViewTextBoxColumn, Me.rtewptIndexWptDataGridViewTextBoxColumn, Me.rtewptWaypointNameDataGridViewTextBoxColumn, Me.rtewptSelectedDataGridViewCheckBoxColumn, Me.rtewptDescriptionDataGridViewTextBoxColumn, Me.rtewptCommentDataGridViewTextBoxColumn, Me.rtewptSourceDataGridViewTextBoxColumn, Me.rtewptLinkDataGridViewTextBoxColumn, Me.rtewptSymbolDataGridViewTextBoxColumn, Me.rtewptTypeDataGridViewTextBoxColumn, Me.rtewptLongitudeRadDataGridViewTextBoxColumn, Me.rtewptLatitudeRadDataGridViewTextBoxColumn, Me.rtewptCoordinatesDataGridViewCustomComboColumn, Me.rtewptElevationDataGridViewTextBoxColumn, Me.rtewptDatetimeDataGridViewTextBoxColumn, Me.rtewptMagVarDataGridViewTextBoxColumn, Me.rtewptGeoidHeightDataGridViewTextBoxColumn, Me.rtewptFixDataGridViewTextBoxColumn, Me.rtewptSatDataGridViewTextBoxColumn, Me.rtewptHDopDataGridViewTextBoxColumn, Me.rtewptVDopDataGridViewTextBoxColumn, Me.rtewptPDopDataGridViewTextBoxColumn, Me.rtewptAgeofDgpsDataDataGridViewTextBoxColumn, Me.rtewptDgpsIdDataGridViewTextBoxColumn, Me.rtewptShapeVisDataGridViewCheckBoxColumn, Me.rtewptLabelVisDataGridViewCheckBoxColumn, Me.rtewptProxCircleVisDataGridViewCheckBoxColumn, Me.rtewptPosBitmapDataGridViewTextBoxColumn, Me.rtewptPosBitmapDataGridViewImageColumn, Me.rtewptFontFamilyDataGridViewTextBoxColumn, Me.rtewptFontSizeDataGridViewTextBoxColumn, Me.rtewptFontBoldDataGridViewCheckBoxColumn, Me.rtewptFontItalicDataGridViewCheckBoxColumn, Me.rtewptFontColorDataGridViewTextBoxColumn, Me.rtewptFontDataGridViewTextBoxColumn, Me.rtewptProxCircleColorDataGridViewTextBoxColumn, Me.rtewptProxCircleOpacityDataGridViewTextBoxColumn, Me.rtewptProxCircleWidthDataGridViewTextBoxColumn, Me.rtewptTextShiftXDataGridViewTextBoxColumn, Me.rtewptTextShiftYDataGridViewTextBoxColumn, Me.rtewptTextRotationDataGridViewTextBoxColumn})
        Me.grdRouteWaypoints.ContextMenuStrip = Me.ContextMenuStrip2
        Me.grdRouteWaypoints.Cursor = System.Windows.Forms.Cursors.Default
        Me.grdRouteWaypoints.DataSource = Me.RouteWaypointsBindingSource
        Me.grdRouteWaypoints.Name = "grdRouteWaypoints"
        Me.grdRouteWaypoints.RowTemplate.Height = 24
        Me.grdRouteWaypoints.ScalePercent = 100
        Me.grdRouteWaypoints.Theme = "light"
        '
        'ContextMenuStrip2
        '
        Me.ContextMenuStrip2.ImageScalingSize = New System.Drawing.Size(20, 20)
        Me.ContextMenuStrip2.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.SelectAllToolStripMenuItem1, Me.UnselectAllToolStripMenuItem1, Me.SelectHighlightedToolStripMenuItem1, Me.UnselectHighlightedToolStripMenuItem1, Me.ToolStripSeparator10, Me.OpenLinkToolStripMenuItem1, Me.ShowPropertiesToolStripMenuItem1, Me.ToolStripSeparator3, Me.CopyCoordinatesToolStripMenuItem, Me.FindOnMapsToolStripMenuItem, Me.ToolStripSeparator8, Me.SetDemAltitudeToolStripMenuItem1, Me.SetDemAltitudeForSelectedToolStripMenuItem1, Me.ToolStripSeparator4, Me.MoveDownToolStripMenuItem, Me.MoveUpToolStripMenuItem, Me.ToolStripSeparator5, Me.DefaultGridLayoutToolStripMenuItem1, Me.GridPrintToolStripMenuItem1, Me.GridExportToolStripMenuItem1})
        Me.ContextMenuStrip2.Name = "ContextMenuStrip2"
        resources.ApplyResources(Me.ContextMenuStrip2, "ContextMenuStrip2")
        '
        'SelectAllToolStripMenuItem1
        '
        Me.SelectAllToolStripMenuItem1.Image = My.Resources.imgMap.ContextSelectAllRows
        resources.ApplyResources(Me.SelectAllToolStripMenuItem1, "SelectAllToolStripMenuItem1")
        Me.SelectAllToolStripMenuItem1.Name = "SelectAllToolStripMenuItem1"
        '
        'UnselectAllToolStripMenuItem1
        '
        Me.UnselectAllToolStripMenuItem1.Image = My.Resources.imgMap.ContextDeselectAllRows
        resources.ApplyResources(Me.UnselectAllToolStripMenuItem1, "UnselectAllToolStripMenuItem1")
        Me.UnselectAllToolStripMenuItem1.Name = "UnselectAllToolStripMenuItem1"
        '
        'SelectHighlightedToolStripMenuItem1
        '
        Me.SelectHighlightedToolStripMenuItem1.Image = My.Resources.imgMap.ContextSelectHighRows
        resources.ApplyResources(Me.SelectHighlightedToolStripMenuItem1, "SelectHighlightedToolStripMenuItem1")
        Me.SelectHighlightedToolStripMenuItem1.Name = "SelectHighlightedToolStripMenuItem1"
        '
        'UnselectHighlightedToolStripMenuItem1
        '
        Me.UnselectHighlightedToolStripMenuItem1.Image = My.Resources.imgMap.ContextDeselectHighRows
        resources.ApplyResources(Me.UnselectHighlightedToolStripMenuItem1, "UnselectHighlightedToolStripMenuItem1")
        Me.UnselectHighlightedToolStripMenuItem1.Name = "UnselectHighlightedToolStripMenuItem1"
        '
        'ToolStripSeparator10
        '
        Me.ToolStripSeparator10.Name = "ToolStripSeparator10"
        resources.ApplyResources(Me.ToolStripSeparator10, "ToolStripSeparator10")
        '
        'OpenLinkToolStripMenuItem1
        '
        resources.ApplyResources(Me.OpenLinkToolStripMenuItem1, "OpenLinkToolStripMenuItem1")
        Me.OpenLinkToolStripMenuItem1.Image = My.Resources.imgMap.ContextOpen
        Me.OpenLinkToolStripMenuItem1.Name = "OpenLinkToolStripMenuItem1"
        '
        'ShowPropertiesToolStripMenuItem1
        '
        Me.ShowPropertiesToolStripMenuItem1.Image = My.Resources.imgMap.ContextProperties
        resources.ApplyResources(Me.ShowPropertiesToolStripMenuItem1, "ShowPropertiesToolStripMenuItem1")
        Me.ShowPropertiesToolStripMenuItem1.Name = "ShowPropertiesToolStripMenuItem1"
        '
        'ToolStripSeparator3
        '
        Me.ToolStripSeparator3.Name = "ToolStripSeparator3"
        resources.ApplyResources(Me.ToolStripSeparator3, "ToolStripSeparator3")
        '
        'CopyCoordinatesToolStripMenuItem
        '
        Me.CopyCoordinatesToolStripMenuItem.Image = My.Resources.imgMap.ContextCopy
        resources.ApplyResources(Me.CopyCoordinatesToolStripMenuItem, "CopyCoordinatesToolStripMenuItem")
        Me.CopyCoordinatesToolStripMenuItem.Name = "CopyCoordinatesToolStripMenuItem"
        '
        'FindOnMapsToolStripMenuItem
        '
        Me.FindOnMapsToolStripMenuItem.Image = My.Resources.imgMap.ContextFindCoord
        resources.ApplyResources(Me.FindOnMapsToolStripMenuItem, "FindOnMapsToolStripMenuItem")
        Me.FindOnMapsToolStripMenuItem.Name = "FindOnMapsToolStripMenuItem"
        '
        'ToolStripSeparator8
        '
        Me.ToolStripSeparator8.Name = "ToolStripSeparator8"
        resources.ApplyResources(Me.ToolStripSeparator8, "ToolStripSeparator8")
        '
        'SetDemAltitudeToolStripMenuItem1
        '
        Me.SetDemAltitudeToolStripMenuItem1.Image = My.Resources.imgMap.ContextSetDem
        resources.ApplyResources(Me.SetDemAltitudeToolStripMenuItem1, "SetDemAltitudeToolStripMenuItem1")
        Me.SetDemAltitudeToolStripMenuItem1.Name = "SetDemAltitudeToolStripMenuItem1"
        '
        'SetDemAltitudeForSelectedToolStripMenuItem1
        '
        Me.SetDemAltitudeForSelectedToolStripMenuItem1.Image = My.Resources.imgMap.ContextSetDemSelected
        resources.ApplyResources(Me.SetDemAltitudeForSelectedToolStripMenuItem1, "SetDemAltitudeForSelectedToolStripMenuItem1")
        Me.SetDemAltitudeForSelectedToolStripMenuItem1.Name = "SetDemAltitudeForSelectedToolStripMenuItem1"
        '
        'ToolStripSeparator4
        '
        Me.ToolStripSeparator4.Name = "ToolStripSeparator4"
        resources.ApplyResources(Me.ToolStripSeparator4, "ToolStripSeparator4")
        '
        'MoveDownToolStripMenuItem
        '
        Me.MoveDownToolStripMenuItem.Image = My.Resources.imgMap.ContextMoveDown
        resources.ApplyResources(Me.MoveDownToolStripMenuItem, "MoveDownToolStripMenuItem")
        Me.MoveDownToolStripMenuItem.Name = "MoveDownToolStripMenuItem"
        '
        'MoveUpToolStripMenuItem
        '
        Me.MoveUpToolStripMenuItem.Image = My.Resources.imgMap.ContextMoveUp
        resources.ApplyResources(Me.MoveUpToolStripMenuItem, "MoveUpToolStripMenuItem")
        Me.MoveUpToolStripMenuItem.Name = "MoveUpToolStripMenuItem"
        '
        'ToolStripSeparator5
        '
        Me.ToolStripSeparator5.Name = "ToolStripSeparator5"
        resources.ApplyResources(Me.ToolStripSeparator5, "ToolStripSeparator5")
        '
        'DefaultGridLayoutToolStripMenuItem1
        '
        Me.DefaultGridLayoutToolStripMenuItem1.Image = My.Resources.imgMap.ContextDefaultGridLayout
        resources.ApplyResources(Me.DefaultGridLayoutToolStripMenuItem1, "DefaultGridLayoutToolStripMenuItem1")
        Me.DefaultGridLayoutToolStripMenuItem1.Name = "DefaultGridLayoutToolStripMenuItem1"
        '
        'GridPrintToolStripMenuItem1
        '
        Me.GridPrintToolStripMenuItem1.Image = My.Resources.imgMap.ContextPrint
        resources.ApplyResources(Me.GridPrintToolStripMenuItem1, "GridPrintToolStripMenuItem1")
        Me.GridPrintToolStripMenuItem1.Name = "GridPrintToolStripMenuItem1"
        '
        'GridExportToolStripMenuItem1
        '
        Me.GridExportToolStripMenuItem1.Image = My.Resources.imgMap.ContextExportGrid
        resources.ApplyResources(Me.GridExportToolStripMenuItem1, "GridExportToolStripMenuItem1")
        Me.GridExportToolStripMenuItem1.Name = "GridExportToolStripMenuItem1"
        '
        'RouteWaypointsBindingSource
        '
        Me.RouteWaypointsBindingSource.DataMember = "Route Waypoints"
        Me.RouteWaypointsBindingSource.DataSource = Me.RoutesBindingSource
        '
        'grpBottom
        '
        resources.ApplyResources(Me.grpBottom, "grpBottom")
        Me.grpBottom.Controls.Add(Me.cmdRefresh)
        Me.grpBottom.Controls.Add(Me.chkAutoLocate)
        Me.grpBottom.Controls.Add(Me.lblDoubleClick)
        Me.grpBottom.Controls.Add(Me.lblContextMenu)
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
        'chkAutoLocate
        '
        resources.ApplyResources(Me.chkAutoLocate, "chkAutoLocate")
        Me.chkAutoLocate.Name = "chkAutoLocate"
        Me.chkAutoLocate.UseVisualStyleBackColor = True
        '
        'lblDoubleClick
        '
        resources.ApplyResources(Me.lblDoubleClick, "lblDoubleClick")
        Me.lblDoubleClick.Name = "lblDoubleClick"
        '
        'lblContextMenu
        '
        resources.ApplyResources(Me.lblContextMenu, "lblContextMenu")
        Me.lblContextMenu.Name = "lblContextMenu"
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
        'OpenFileDialog1
        '
        Me.OpenFileDialog1.FileName = "OpenFileDialog1"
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
        'rteIndexFilDataGridViewTextBoxColumn
        '
        Me.rteIndexFilDataGridViewTextBoxColumn.DataPropertyName = "IndexFil"
        Me.rteIndexFilDataGridViewTextBoxColumn.Frozen = True
        resources.ApplyResources(Me.rteIndexFilDataGridViewTextBoxColumn, "rteIndexFilDataGridViewTextBoxColumn")
        Me.rteIndexFilDataGridViewTextBoxColumn.Name = "rteIndexFilDataGridViewTextBoxColumn"
        Me.rteIndexFilDataGridViewTextBoxColumn.ReadOnly = True
        '
        'rteIndexRteDataGridViewTextBoxColumn
        '
        Me.rteIndexRteDataGridViewTextBoxColumn.DataPropertyName = "IndexRte"
        Me.rteIndexRteDataGridViewTextBoxColumn.Frozen = True
        resources.ApplyResources(Me.rteIndexRteDataGridViewTextBoxColumn, "rteIndexRteDataGridViewTextBoxColumn")
        Me.rteIndexRteDataGridViewTextBoxColumn.Name = "rteIndexRteDataGridViewTextBoxColumn"
        Me.rteIndexRteDataGridViewTextBoxColumn.ReadOnly = True
        '
        'rteNameDataGridViewTextBoxColumn
        '
        Me.rteNameDataGridViewTextBoxColumn.DataPropertyName = "Name"
        Me.rteNameDataGridViewTextBoxColumn.Frozen = True
        resources.ApplyResources(Me.rteNameDataGridViewTextBoxColumn, "rteNameDataGridViewTextBoxColumn")
        Me.rteNameDataGridViewTextBoxColumn.Name = "rteNameDataGridViewTextBoxColumn"
        Me.rteNameDataGridViewTextBoxColumn.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'rteSelectedDataGridViewCheckBoxColumn
        '
        Me.rteSelectedDataGridViewCheckBoxColumn.DataPropertyName = "Selected"
        resources.ApplyResources(Me.rteSelectedDataGridViewCheckBoxColumn, "rteSelectedDataGridViewCheckBoxColumn")
        Me.rteSelectedDataGridViewCheckBoxColumn.Name = "rteSelectedDataGridViewCheckBoxColumn"
        '
        'rteDescriptionDataGridViewTextBoxColumn
        '
        Me.rteDescriptionDataGridViewTextBoxColumn.DataPropertyName = "Description"
        resources.ApplyResources(Me.rteDescriptionDataGridViewTextBoxColumn, "rteDescriptionDataGridViewTextBoxColumn")
        Me.rteDescriptionDataGridViewTextBoxColumn.Name = "rteDescriptionDataGridViewTextBoxColumn"
        Me.rteDescriptionDataGridViewTextBoxColumn.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'rteCommentDataGridViewTextBoxColumn
        '
        Me.rteCommentDataGridViewTextBoxColumn.DataPropertyName = "Comment"
        resources.ApplyResources(Me.rteCommentDataGridViewTextBoxColumn, "rteCommentDataGridViewTextBoxColumn")
        Me.rteCommentDataGridViewTextBoxColumn.Name = "rteCommentDataGridViewTextBoxColumn"
        Me.rteCommentDataGridViewTextBoxColumn.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'rteSourceDataGridViewTextBoxColumn
        '
        Me.rteSourceDataGridViewTextBoxColumn.DataPropertyName = "Source"
        resources.ApplyResources(Me.rteSourceDataGridViewTextBoxColumn, "rteSourceDataGridViewTextBoxColumn")
        Me.rteSourceDataGridViewTextBoxColumn.Name = "rteSourceDataGridViewTextBoxColumn"
        Me.rteSourceDataGridViewTextBoxColumn.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'rteLinkDataGridViewTextBoxColumn
        '
        Me.rteLinkDataGridViewTextBoxColumn.DataPropertyName = "Link"
        resources.ApplyResources(Me.rteLinkDataGridViewTextBoxColumn, "rteLinkDataGridViewTextBoxColumn")
        Me.rteLinkDataGridViewTextBoxColumn.Name = "rteLinkDataGridViewTextBoxColumn"
        Me.rteLinkDataGridViewTextBoxColumn.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'rteTypeDataGridViewTextBoxColumn
        '
        Me.rteTypeDataGridViewTextBoxColumn.DataPropertyName = "Type"
        resources.ApplyResources(Me.rteTypeDataGridViewTextBoxColumn, "rteTypeDataGridViewTextBoxColumn")
        Me.rteTypeDataGridViewTextBoxColumn.Name = "rteTypeDataGridViewTextBoxColumn"
        Me.rteTypeDataGridViewTextBoxColumn.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'rteNumberDataGridViewTextBoxColumn
        '
        Me.rteNumberDataGridViewTextBoxColumn.DataPropertyName = "Number"
        resources.ApplyResources(Me.rteNumberDataGridViewTextBoxColumn, "rteNumberDataGridViewTextBoxColumn")
        Me.rteNumberDataGridViewTextBoxColumn.Name = "rteNumberDataGridViewTextBoxColumn"
        Me.rteNumberDataGridViewTextBoxColumn.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'rteShapeVisDataGridViewCheckBoxColumn
        '
        Me.rteShapeVisDataGridViewCheckBoxColumn.DataPropertyName = "ShapeVis"
        Me.rteShapeVisDataGridViewCheckBoxColumn.FalseValue = "false"
        resources.ApplyResources(Me.rteShapeVisDataGridViewCheckBoxColumn, "rteShapeVisDataGridViewCheckBoxColumn")
        Me.rteShapeVisDataGridViewCheckBoxColumn.Name = "rteShapeVisDataGridViewCheckBoxColumn"
        Me.rteShapeVisDataGridViewCheckBoxColumn.ThreeState = True
        Me.rteShapeVisDataGridViewCheckBoxColumn.TrueValue = "true"
        '
        'rteLabelVisDataGridViewCheckBoxColumn
        '
        Me.rteLabelVisDataGridViewCheckBoxColumn.DataPropertyName = "LabelVis"
        Me.rteLabelVisDataGridViewCheckBoxColumn.FalseValue = "false"
        resources.ApplyResources(Me.rteLabelVisDataGridViewCheckBoxColumn, "rteLabelVisDataGridViewCheckBoxColumn")
        Me.rteLabelVisDataGridViewCheckBoxColumn.Name = "rteLabelVisDataGridViewCheckBoxColumn"
        Me.rteLabelVisDataGridViewCheckBoxColumn.ThreeState = True
        Me.rteLabelVisDataGridViewCheckBoxColumn.TrueValue = "true"
        '
        'rteColorDataGridViewTextBoxColumn
        '
        Me.rteColorDataGridViewTextBoxColumn.DataPropertyName = "Color"
        resources.ApplyResources(Me.rteColorDataGridViewTextBoxColumn, "rteColorDataGridViewTextBoxColumn")
        Me.rteColorDataGridViewTextBoxColumn.Name = "rteColorDataGridViewTextBoxColumn"
        Me.rteColorDataGridViewTextBoxColumn.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        '
        'rteLWidthDataGridViewComboBoxColumn
        '
        Me.rteLWidthDataGridViewComboBoxColumn.DataPropertyName = "LWidth"
        Me.rteLWidthDataGridViewComboBoxColumn.DataSource = Me.LineWidthBindingSource
        Me.rteLWidthDataGridViewComboBoxColumn.DisplayMember = "Num"
        Me.rteLWidthDataGridViewComboBoxColumn.DisplayStyleForCurrentCellOnly = True
        Me.rteLWidthDataGridViewComboBoxColumn.DropDownWidth = 80
        resources.ApplyResources(Me.rteLWidthDataGridViewComboBoxColumn, "rteLWidthDataGridViewComboBoxColumn")
        Me.rteLWidthDataGridViewComboBoxColumn.Name = "rteLWidthDataGridViewComboBoxColumn"
        Me.rteLWidthDataGridViewComboBoxColumn.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.rteLWidthDataGridViewComboBoxColumn.ValueMember = "Num"
        '
        'rteLPatternDataGridViewComboBoxColumn
        '
        Me.rteLPatternDataGridViewComboBoxColumn.DataPropertyName = "LPattern"
        Me.rteLPatternDataGridViewComboBoxColumn.DataSource = Me.LinePatternBindingSource
        Me.rteLPatternDataGridViewComboBoxColumn.DisplayMember = "Pattern"
        Me.rteLPatternDataGridViewComboBoxColumn.DisplayStyleForCurrentCellOnly = True
        Me.rteLPatternDataGridViewComboBoxColumn.DropDownWidth = 150
        resources.ApplyResources(Me.rteLPatternDataGridViewComboBoxColumn, "rteLPatternDataGridViewComboBoxColumn")
        Me.rteLPatternDataGridViewComboBoxColumn.Name = "rteLPatternDataGridViewComboBoxColumn"
        Me.rteLPatternDataGridViewComboBoxColumn.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.rteLPatternDataGridViewComboBoxColumn.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        Me.rteLPatternDataGridViewComboBoxColumn.ValueMember = "Pattern"
        '
        'rteFontFamilyDataGridViewTextBoxColumn
        '
        Me.rteFontFamilyDataGridViewTextBoxColumn.DataPropertyName = "FontFamily"
        resources.ApplyResources(Me.rteFontFamilyDataGridViewTextBoxColumn, "rteFontFamilyDataGridViewTextBoxColumn")
        Me.rteFontFamilyDataGridViewTextBoxColumn.Name = "rteFontFamilyDataGridViewTextBoxColumn"
        Me.rteFontFamilyDataGridViewTextBoxColumn.ReadOnly = True
        Me.rteFontFamilyDataGridViewTextBoxColumn.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'rteFontSizeDataGridViewTextBoxColumn
        '
        Me.rteFontSizeDataGridViewTextBoxColumn.DataPropertyName = "FontSize"
        resources.ApplyResources(Me.rteFontSizeDataGridViewTextBoxColumn, "rteFontSizeDataGridViewTextBoxColumn")
        Me.rteFontSizeDataGridViewTextBoxColumn.Name = "rteFontSizeDataGridViewTextBoxColumn"
        Me.rteFontSizeDataGridViewTextBoxColumn.ReadOnly = True
        Me.rteFontSizeDataGridViewTextBoxColumn.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'rteFontBoldDataGridViewCheckBoxColumn
        '
        Me.rteFontBoldDataGridViewCheckBoxColumn.DataPropertyName = "FontBold"
        resources.ApplyResources(Me.rteFontBoldDataGridViewCheckBoxColumn, "rteFontBoldDataGridViewCheckBoxColumn")
        Me.rteFontBoldDataGridViewCheckBoxColumn.Name = "rteFontBoldDataGridViewCheckBoxColumn"
        Me.rteFontBoldDataGridViewCheckBoxColumn.ReadOnly = True
        Me.rteFontBoldDataGridViewCheckBoxColumn.ThreeState = True
        '
        'rteFontItalicDataGridViewCheckBoxColumn
        '
        Me.rteFontItalicDataGridViewCheckBoxColumn.DataPropertyName = "FontItalic"
        resources.ApplyResources(Me.rteFontItalicDataGridViewCheckBoxColumn, "rteFontItalicDataGridViewCheckBoxColumn")
        Me.rteFontItalicDataGridViewCheckBoxColumn.Name = "rteFontItalicDataGridViewCheckBoxColumn"
        Me.rteFontItalicDataGridViewCheckBoxColumn.ReadOnly = True
        Me.rteFontItalicDataGridViewCheckBoxColumn.ThreeState = True
        '
        'rteFontColorDataGridViewTextBoxColumn
        '
        Me.rteFontColorDataGridViewTextBoxColumn.DataPropertyName = "FontColor"
        resources.ApplyResources(Me.rteFontColorDataGridViewTextBoxColumn, "rteFontColorDataGridViewTextBoxColumn")
        Me.rteFontColorDataGridViewTextBoxColumn.Name = "rteFontColorDataGridViewTextBoxColumn"
        Me.rteFontColorDataGridViewTextBoxColumn.ReadOnly = True
        Me.rteFontColorDataGridViewTextBoxColumn.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'rteFontDataGridViewTextBoxColumn
        '
        resources.ApplyResources(Me.rteFontDataGridViewTextBoxColumn, "rteFontDataGridViewTextBoxColumn")
        Me.rteFontDataGridViewTextBoxColumn.Name = "rteFontDataGridViewTextBoxColumn"
        Me.rteFontDataGridViewTextBoxColumn.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        '
        'rteTextShiftXDataGridViewTextBoxColumn
        '
        Me.rteTextShiftXDataGridViewTextBoxColumn.DataPropertyName = "TextShiftX"
        resources.ApplyResources(Me.rteTextShiftXDataGridViewTextBoxColumn, "rteTextShiftXDataGridViewTextBoxColumn")
        Me.rteTextShiftXDataGridViewTextBoxColumn.Name = "rteTextShiftXDataGridViewTextBoxColumn"
        '
        'rteTextShiftYDataGridViewTextBoxColumn
        '
        Me.rteTextShiftYDataGridViewTextBoxColumn.DataPropertyName = "TextShiftY"
        resources.ApplyResources(Me.rteTextShiftYDataGridViewTextBoxColumn, "rteTextShiftYDataGridViewTextBoxColumn")
        Me.rteTextShiftYDataGridViewTextBoxColumn.Name = "rteTextShiftYDataGridViewTextBoxColumn"
        '
        'rteTextRotationDataGridViewTextBoxColumn
        '
        Me.rteTextRotationDataGridViewTextBoxColumn.DataPropertyName = "TextRotation"
        resources.ApplyResources(Me.rteTextRotationDataGridViewTextBoxColumn, "rteTextRotationDataGridViewTextBoxColumn")
        Me.rteTextRotationDataGridViewTextBoxColumn.Name = "rteTextRotationDataGridViewTextBoxColumn"
        '
        'rteNumWaypointsDataGridViewTextBoxColumn
        '
        Me.rteNumWaypointsDataGridViewTextBoxColumn.DataPropertyName = "NumWaypoints"
        resources.ApplyResources(Me.rteNumWaypointsDataGridViewTextBoxColumn, "rteNumWaypointsDataGridViewTextBoxColumn")
        Me.rteNumWaypointsDataGridViewTextBoxColumn.Name = "rteNumWaypointsDataGridViewTextBoxColumn"
        Me.rteNumWaypointsDataGridViewTextBoxColumn.ReadOnly = True
        Me.rteNumWaypointsDataGridViewTextBoxColumn.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'rtewptIndexFilDataGridViewTextBoxColumn
        '
        Me.rtewptIndexFilDataGridViewTextBoxColumn.DataPropertyName = "IndexFil"
        Me.rtewptIndexFilDataGridViewTextBoxColumn.Frozen = True
        resources.ApplyResources(Me.rtewptIndexFilDataGridViewTextBoxColumn, "rtewptIndexFilDataGridViewTextBoxColumn")
        Me.rtewptIndexFilDataGridViewTextBoxColumn.Name = "rtewptIndexFilDataGridViewTextBoxColumn"
        Me.rtewptIndexFilDataGridViewTextBoxColumn.ReadOnly = True
        '
        'rtewptIndexRteDataGridViewTextBoxColumn
        '
        Me.rtewptIndexRteDataGridViewTextBoxColumn.DataPropertyName = "IndexRte"
        Me.rtewptIndexRteDataGridViewTextBoxColumn.Frozen = True
        resources.ApplyResources(Me.rtewptIndexRteDataGridViewTextBoxColumn, "rtewptIndexRteDataGridViewTextBoxColumn")
        Me.rtewptIndexRteDataGridViewTextBoxColumn.Name = "rtewptIndexRteDataGridViewTextBoxColumn"
        Me.rtewptIndexRteDataGridViewTextBoxColumn.ReadOnly = True
        '
        'rtewptIndexWptDataGridViewTextBoxColumn
        '
        Me.rtewptIndexWptDataGridViewTextBoxColumn.DataPropertyName = "IndexWpt"
        Me.rtewptIndexWptDataGridViewTextBoxColumn.Frozen = True
        resources.ApplyResources(Me.rtewptIndexWptDataGridViewTextBoxColumn, "rtewptIndexWptDataGridViewTextBoxColumn")
        Me.rtewptIndexWptDataGridViewTextBoxColumn.Name = "rtewptIndexWptDataGridViewTextBoxColumn"
        Me.rtewptIndexWptDataGridViewTextBoxColumn.ReadOnly = True
        '
        'rtewptWaypointNameDataGridViewTextBoxColumn
        '
        Me.rtewptWaypointNameDataGridViewTextBoxColumn.DataPropertyName = "WaypointName"
        Me.rtewptWaypointNameDataGridViewTextBoxColumn.Frozen = True
        resources.ApplyResources(Me.rtewptWaypointNameDataGridViewTextBoxColumn, "rtewptWaypointNameDataGridViewTextBoxColumn")
        Me.rtewptWaypointNameDataGridViewTextBoxColumn.Name = "rtewptWaypointNameDataGridViewTextBoxColumn"
        '
        'rtewptSelectedDataGridViewCheckBoxColumn
        '
        Me.rtewptSelectedDataGridViewCheckBoxColumn.DataPropertyName = "Selected"
        resources.ApplyResources(Me.rtewptSelectedDataGridViewCheckBoxColumn, "rtewptSelectedDataGridViewCheckBoxColumn")
        Me.rtewptSelectedDataGridViewCheckBoxColumn.Name = "rtewptSelectedDataGridViewCheckBoxColumn"
        Me.rtewptSelectedDataGridViewCheckBoxColumn.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        '
        'rtewptDescriptionDataGridViewTextBoxColumn
        '
        Me.rtewptDescriptionDataGridViewTextBoxColumn.DataPropertyName = "Description"
        resources.ApplyResources(Me.rtewptDescriptionDataGridViewTextBoxColumn, "rtewptDescriptionDataGridViewTextBoxColumn")
        Me.rtewptDescriptionDataGridViewTextBoxColumn.Name = "rtewptDescriptionDataGridViewTextBoxColumn"
        '
        'rtewptCommentDataGridViewTextBoxColumn
        '
        Me.rtewptCommentDataGridViewTextBoxColumn.DataPropertyName = "Comment"
        resources.ApplyResources(Me.rtewptCommentDataGridViewTextBoxColumn, "rtewptCommentDataGridViewTextBoxColumn")
        Me.rtewptCommentDataGridViewTextBoxColumn.Name = "rtewptCommentDataGridViewTextBoxColumn"
        '
        'rtewptSourceDataGridViewTextBoxColumn
        '
        Me.rtewptSourceDataGridViewTextBoxColumn.DataPropertyName = "Source"
        resources.ApplyResources(Me.rtewptSourceDataGridViewTextBoxColumn, "rtewptSourceDataGridViewTextBoxColumn")
        Me.rtewptSourceDataGridViewTextBoxColumn.Name = "rtewptSourceDataGridViewTextBoxColumn"
        '
        'rtewptLinkDataGridViewTextBoxColumn
        '
        Me.rtewptLinkDataGridViewTextBoxColumn.DataPropertyName = "Link"
        resources.ApplyResources(Me.rtewptLinkDataGridViewTextBoxColumn, "rtewptLinkDataGridViewTextBoxColumn")
        Me.rtewptLinkDataGridViewTextBoxColumn.Name = "rtewptLinkDataGridViewTextBoxColumn"
        '
        'rtewptSymbolDataGridViewTextBoxColumn
        '
        Me.rtewptSymbolDataGridViewTextBoxColumn.DataPropertyName = "Symbol"
        resources.ApplyResources(Me.rtewptSymbolDataGridViewTextBoxColumn, "rtewptSymbolDataGridViewTextBoxColumn")
        Me.rtewptSymbolDataGridViewTextBoxColumn.Name = "rtewptSymbolDataGridViewTextBoxColumn"
        Me.rtewptSymbolDataGridViewTextBoxColumn.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.rtewptSymbolDataGridViewTextBoxColumn.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        '
        'rtewptTypeDataGridViewTextBoxColumn
        '
        Me.rtewptTypeDataGridViewTextBoxColumn.DataPropertyName = "Type"
        resources.ApplyResources(Me.rtewptTypeDataGridViewTextBoxColumn, "rtewptTypeDataGridViewTextBoxColumn")
        Me.rtewptTypeDataGridViewTextBoxColumn.Name = "rtewptTypeDataGridViewTextBoxColumn"
        '
        'rtewptLongitudeRadDataGridViewTextBoxColumn
        '
        Me.rtewptLongitudeRadDataGridViewTextBoxColumn.DataPropertyName = "LongitudeRad"
        resources.ApplyResources(Me.rtewptLongitudeRadDataGridViewTextBoxColumn, "rtewptLongitudeRadDataGridViewTextBoxColumn")
        Me.rtewptLongitudeRadDataGridViewTextBoxColumn.Name = "rtewptLongitudeRadDataGridViewTextBoxColumn"
        Me.rtewptLongitudeRadDataGridViewTextBoxColumn.ReadOnly = True
        '
        'rtewptLatitudeRadDataGridViewTextBoxColumn
        '
        Me.rtewptLatitudeRadDataGridViewTextBoxColumn.DataPropertyName = "LatitudeRad"
        resources.ApplyResources(Me.rtewptLatitudeRadDataGridViewTextBoxColumn, "rtewptLatitudeRadDataGridViewTextBoxColumn")
        Me.rtewptLatitudeRadDataGridViewTextBoxColumn.Name = "rtewptLatitudeRadDataGridViewTextBoxColumn"
        Me.rtewptLatitudeRadDataGridViewTextBoxColumn.ReadOnly = True
        '
        'rtewptCoordinatesDataGridViewCustomComboColumn
        '
        Me.rtewptCoordinatesDataGridViewCustomComboColumn.DataPropertyName = "Coordinates"
        resources.ApplyResources(Me.rtewptCoordinatesDataGridViewCustomComboColumn, "rtewptCoordinatesDataGridViewCustomComboColumn")
        Me.rtewptCoordinatesDataGridViewCustomComboColumn.Name = "rtewptCoordinatesDataGridViewCustomComboColumn"
        Me.rtewptCoordinatesDataGridViewCustomComboColumn.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        '
        'rtewptElevationDataGridViewTextBoxColumn
        '
        Me.rtewptElevationDataGridViewTextBoxColumn.DataPropertyName = "Elevation"
        DataGridViewCellStyle8.Format = "N1"
        Me.rtewptElevationDataGridViewTextBoxColumn.DefaultCellStyle = DataGridViewCellStyle8
        resources.ApplyResources(Me.rtewptElevationDataGridViewTextBoxColumn, "rtewptElevationDataGridViewTextBoxColumn")
        Me.rtewptElevationDataGridViewTextBoxColumn.Name = "rtewptElevationDataGridViewTextBoxColumn"
        '
        'rtewptDatetimeDataGridViewTextBoxColumn
        '
        Me.rtewptDatetimeDataGridViewTextBoxColumn.DataPropertyName = "Datetime"
        DataGridViewCellStyle9.Format = "G"
        Me.rtewptDatetimeDataGridViewTextBoxColumn.DefaultCellStyle = DataGridViewCellStyle9
        resources.ApplyResources(Me.rtewptDatetimeDataGridViewTextBoxColumn, "rtewptDatetimeDataGridViewTextBoxColumn")
        Me.rtewptDatetimeDataGridViewTextBoxColumn.Name = "rtewptDatetimeDataGridViewTextBoxColumn"
        '
        'rtewptMagVarDataGridViewTextBoxColumn
        '
        Me.rtewptMagVarDataGridViewTextBoxColumn.DataPropertyName = "MagVar"
        resources.ApplyResources(Me.rtewptMagVarDataGridViewTextBoxColumn, "rtewptMagVarDataGridViewTextBoxColumn")
        Me.rtewptMagVarDataGridViewTextBoxColumn.Name = "rtewptMagVarDataGridViewTextBoxColumn"
        Me.rtewptMagVarDataGridViewTextBoxColumn.ReadOnly = True
        '
        'rtewptGeoidHeightDataGridViewTextBoxColumn
        '
        Me.rtewptGeoidHeightDataGridViewTextBoxColumn.DataPropertyName = "GeoidHeight"
        resources.ApplyResources(Me.rtewptGeoidHeightDataGridViewTextBoxColumn, "rtewptGeoidHeightDataGridViewTextBoxColumn")
        Me.rtewptGeoidHeightDataGridViewTextBoxColumn.Name = "rtewptGeoidHeightDataGridViewTextBoxColumn"
        Me.rtewptGeoidHeightDataGridViewTextBoxColumn.ReadOnly = True
        '
        'rtewptFixDataGridViewTextBoxColumn
        '
        Me.rtewptFixDataGridViewTextBoxColumn.DataPropertyName = "Fix"
        resources.ApplyResources(Me.rtewptFixDataGridViewTextBoxColumn, "rtewptFixDataGridViewTextBoxColumn")
        Me.rtewptFixDataGridViewTextBoxColumn.Name = "rtewptFixDataGridViewTextBoxColumn"
        Me.rtewptFixDataGridViewTextBoxColumn.ReadOnly = True
        '
        'rtewptSatDataGridViewTextBoxColumn
        '
        Me.rtewptSatDataGridViewTextBoxColumn.DataPropertyName = "Sat"
        resources.ApplyResources(Me.rtewptSatDataGridViewTextBoxColumn, "rtewptSatDataGridViewTextBoxColumn")
        Me.rtewptSatDataGridViewTextBoxColumn.Name = "rtewptSatDataGridViewTextBoxColumn"
        Me.rtewptSatDataGridViewTextBoxColumn.ReadOnly = True
        '
        'rtewptHDopDataGridViewTextBoxColumn
        '
        Me.rtewptHDopDataGridViewTextBoxColumn.DataPropertyName = "HDop"
        resources.ApplyResources(Me.rtewptHDopDataGridViewTextBoxColumn, "rtewptHDopDataGridViewTextBoxColumn")
        Me.rtewptHDopDataGridViewTextBoxColumn.Name = "rtewptHDopDataGridViewTextBoxColumn"
        Me.rtewptHDopDataGridViewTextBoxColumn.ReadOnly = True
        '
        'rtewptVDopDataGridViewTextBoxColumn
        '
        Me.rtewptVDopDataGridViewTextBoxColumn.DataPropertyName = "VDop"
        resources.ApplyResources(Me.rtewptVDopDataGridViewTextBoxColumn, "rtewptVDopDataGridViewTextBoxColumn")
        Me.rtewptVDopDataGridViewTextBoxColumn.Name = "rtewptVDopDataGridViewTextBoxColumn"
        Me.rtewptVDopDataGridViewTextBoxColumn.ReadOnly = True
        '
        'rtewptPDopDataGridViewTextBoxColumn
        '
        Me.rtewptPDopDataGridViewTextBoxColumn.DataPropertyName = "PDop"
        resources.ApplyResources(Me.rtewptPDopDataGridViewTextBoxColumn, "rtewptPDopDataGridViewTextBoxColumn")
        Me.rtewptPDopDataGridViewTextBoxColumn.Name = "rtewptPDopDataGridViewTextBoxColumn"
        Me.rtewptPDopDataGridViewTextBoxColumn.ReadOnly = True
        '
        'rtewptAgeofDgpsDataDataGridViewTextBoxColumn
        '
        Me.rtewptAgeofDgpsDataDataGridViewTextBoxColumn.DataPropertyName = "AgeofDgpsData"
        resources.ApplyResources(Me.rtewptAgeofDgpsDataDataGridViewTextBoxColumn, "rtewptAgeofDgpsDataDataGridViewTextBoxColumn")
        Me.rtewptAgeofDgpsDataDataGridViewTextBoxColumn.Name = "rtewptAgeofDgpsDataDataGridViewTextBoxColumn"
        Me.rtewptAgeofDgpsDataDataGridViewTextBoxColumn.ReadOnly = True
        '
        'rtewptDgpsIdDataGridViewTextBoxColumn
        '
        Me.rtewptDgpsIdDataGridViewTextBoxColumn.DataPropertyName = "DgpsId"
        resources.ApplyResources(Me.rtewptDgpsIdDataGridViewTextBoxColumn, "rtewptDgpsIdDataGridViewTextBoxColumn")
        Me.rtewptDgpsIdDataGridViewTextBoxColumn.Name = "rtewptDgpsIdDataGridViewTextBoxColumn"
        Me.rtewptDgpsIdDataGridViewTextBoxColumn.ReadOnly = True
        '
        'rtewptShapeVisDataGridViewCheckBoxColumn
        '
        Me.rtewptShapeVisDataGridViewCheckBoxColumn.DataPropertyName = "ShapeVis"
        Me.rtewptShapeVisDataGridViewCheckBoxColumn.FalseValue = "false"
        resources.ApplyResources(Me.rtewptShapeVisDataGridViewCheckBoxColumn, "rtewptShapeVisDataGridViewCheckBoxColumn")
        Me.rtewptShapeVisDataGridViewCheckBoxColumn.Name = "rtewptShapeVisDataGridViewCheckBoxColumn"
        Me.rtewptShapeVisDataGridViewCheckBoxColumn.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        Me.rtewptShapeVisDataGridViewCheckBoxColumn.ThreeState = True
        Me.rtewptShapeVisDataGridViewCheckBoxColumn.TrueValue = "true"
        '
        'rtewptLabelVisDataGridViewCheckBoxColumn
        '
        Me.rtewptLabelVisDataGridViewCheckBoxColumn.DataPropertyName = "LabelVis"
        Me.rtewptLabelVisDataGridViewCheckBoxColumn.FalseValue = "false"
        resources.ApplyResources(Me.rtewptLabelVisDataGridViewCheckBoxColumn, "rtewptLabelVisDataGridViewCheckBoxColumn")
        Me.rtewptLabelVisDataGridViewCheckBoxColumn.Name = "rtewptLabelVisDataGridViewCheckBoxColumn"
        Me.rtewptLabelVisDataGridViewCheckBoxColumn.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        Me.rtewptLabelVisDataGridViewCheckBoxColumn.ThreeState = True
        Me.rtewptLabelVisDataGridViewCheckBoxColumn.TrueValue = "true"
        '
        'rtewptProxCircleVisDataGridViewCheckBoxColumn
        '
        Me.rtewptProxCircleVisDataGridViewCheckBoxColumn.DataPropertyName = "ProxCircleVis"
        resources.ApplyResources(Me.rtewptProxCircleVisDataGridViewCheckBoxColumn, "rtewptProxCircleVisDataGridViewCheckBoxColumn")
        Me.rtewptProxCircleVisDataGridViewCheckBoxColumn.Name = "rtewptProxCircleVisDataGridViewCheckBoxColumn"
        Me.rtewptProxCircleVisDataGridViewCheckBoxColumn.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        Me.rtewptProxCircleVisDataGridViewCheckBoxColumn.ThreeState = True
        '
        'rtewptPosBitmapDataGridViewTextBoxColumn
        '
        Me.rtewptPosBitmapDataGridViewTextBoxColumn.DataPropertyName = "PosBitmap"
        resources.ApplyResources(Me.rtewptPosBitmapDataGridViewTextBoxColumn, "rtewptPosBitmapDataGridViewTextBoxColumn")
        Me.rtewptPosBitmapDataGridViewTextBoxColumn.Name = "rtewptPosBitmapDataGridViewTextBoxColumn"
        Me.rtewptPosBitmapDataGridViewTextBoxColumn.ReadOnly = True
        '
        'rtewptPosBitmapDataGridViewImageColumn
        '
        resources.ApplyResources(Me.rtewptPosBitmapDataGridViewImageColumn, "rtewptPosBitmapDataGridViewImageColumn")
        Me.rtewptPosBitmapDataGridViewImageColumn.Name = "rtewptPosBitmapDataGridViewImageColumn"
        Me.rtewptPosBitmapDataGridViewImageColumn.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.rtewptPosBitmapDataGridViewImageColumn.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        '
        'rtewptFontFamilyDataGridViewTextBoxColumn
        '
        Me.rtewptFontFamilyDataGridViewTextBoxColumn.DataPropertyName = "FontFamily"
        resources.ApplyResources(Me.rtewptFontFamilyDataGridViewTextBoxColumn, "rtewptFontFamilyDataGridViewTextBoxColumn")
        Me.rtewptFontFamilyDataGridViewTextBoxColumn.Name = "rtewptFontFamilyDataGridViewTextBoxColumn"
        Me.rtewptFontFamilyDataGridViewTextBoxColumn.ReadOnly = True
        '
        'rtewptFontSizeDataGridViewTextBoxColumn
        '
        Me.rtewptFontSizeDataGridViewTextBoxColumn.DataPropertyName = "FontSize"
        resources.ApplyResources(Me.rtewptFontSizeDataGridViewTextBoxColumn, "rtewptFontSizeDataGridViewTextBoxColumn")
        Me.rtewptFontSizeDataGridViewTextBoxColumn.Name = "rtewptFontSizeDataGridViewTextBoxColumn"
        Me.rtewptFontSizeDataGridViewTextBoxColumn.ReadOnly = True
        '
        'rtewptFontBoldDataGridViewCheckBoxColumn
        '
        Me.rtewptFontBoldDataGridViewCheckBoxColumn.DataPropertyName = "FontBold"
        resources.ApplyResources(Me.rtewptFontBoldDataGridViewCheckBoxColumn, "rtewptFontBoldDataGridViewCheckBoxColumn")
        Me.rtewptFontBoldDataGridViewCheckBoxColumn.Name = "rtewptFontBoldDataGridViewCheckBoxColumn"
        Me.rtewptFontBoldDataGridViewCheckBoxColumn.ReadOnly = True
        Me.rtewptFontBoldDataGridViewCheckBoxColumn.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        Me.rtewptFontBoldDataGridViewCheckBoxColumn.ThreeState = True
        '
        'rtewptFontItalicDataGridViewCheckBoxColumn
        '
        Me.rtewptFontItalicDataGridViewCheckBoxColumn.DataPropertyName = "FontItalic"
        resources.ApplyResources(Me.rtewptFontItalicDataGridViewCheckBoxColumn, "rtewptFontItalicDataGridViewCheckBoxColumn")
        Me.rtewptFontItalicDataGridViewCheckBoxColumn.Name = "rtewptFontItalicDataGridViewCheckBoxColumn"
        Me.rtewptFontItalicDataGridViewCheckBoxColumn.ReadOnly = True
        Me.rtewptFontItalicDataGridViewCheckBoxColumn.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        Me.rtewptFontItalicDataGridViewCheckBoxColumn.ThreeState = True
        '
        'rtewptFontColorDataGridViewTextBoxColumn
        '
        Me.rtewptFontColorDataGridViewTextBoxColumn.DataPropertyName = "FontColor"
        resources.ApplyResources(Me.rtewptFontColorDataGridViewTextBoxColumn, "rtewptFontColorDataGridViewTextBoxColumn")
        Me.rtewptFontColorDataGridViewTextBoxColumn.Name = "rtewptFontColorDataGridViewTextBoxColumn"
        Me.rtewptFontColorDataGridViewTextBoxColumn.ReadOnly = True
        '
        'rtewptFontDataGridViewTextBoxColumn
        '
        resources.ApplyResources(Me.rtewptFontDataGridViewTextBoxColumn, "rtewptFontDataGridViewTextBoxColumn")
        Me.rtewptFontDataGridViewTextBoxColumn.Name = "rtewptFontDataGridViewTextBoxColumn"
        Me.rtewptFontDataGridViewTextBoxColumn.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.rtewptFontDataGridViewTextBoxColumn.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        '
        'rtewptProxCircleColorDataGridViewTextBoxColumn
        '
        Me.rtewptProxCircleColorDataGridViewTextBoxColumn.DataPropertyName = "ProxCircleColor"
        resources.ApplyResources(Me.rtewptProxCircleColorDataGridViewTextBoxColumn, "rtewptProxCircleColorDataGridViewTextBoxColumn")
        Me.rtewptProxCircleColorDataGridViewTextBoxColumn.Name = "rtewptProxCircleColorDataGridViewTextBoxColumn"
        Me.rtewptProxCircleColorDataGridViewTextBoxColumn.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.rtewptProxCircleColorDataGridViewTextBoxColumn.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        '
        'rtewptProxCircleOpacityDataGridViewTextBoxColumn
        '
        Me.rtewptProxCircleOpacityDataGridViewTextBoxColumn.DataPropertyName = "ProxCircleOpacity"
        resources.ApplyResources(Me.rtewptProxCircleOpacityDataGridViewTextBoxColumn, "rtewptProxCircleOpacityDataGridViewTextBoxColumn")
        Me.rtewptProxCircleOpacityDataGridViewTextBoxColumn.Name = "rtewptProxCircleOpacityDataGridViewTextBoxColumn"
        '
        'rtewptProxCircleWidthDataGridViewTextBoxColumn
        '
        Me.rtewptProxCircleWidthDataGridViewTextBoxColumn.DataPropertyName = "ProxCircleWidthMeters"
        resources.ApplyResources(Me.rtewptProxCircleWidthDataGridViewTextBoxColumn, "rtewptProxCircleWidthDataGridViewTextBoxColumn")
        Me.rtewptProxCircleWidthDataGridViewTextBoxColumn.Name = "rtewptProxCircleWidthDataGridViewTextBoxColumn"
        '
        'rtewptTextShiftXDataGridViewTextBoxColumn
        '
        Me.rtewptTextShiftXDataGridViewTextBoxColumn.DataPropertyName = "TextShiftX"
        resources.ApplyResources(Me.rtewptTextShiftXDataGridViewTextBoxColumn, "rtewptTextShiftXDataGridViewTextBoxColumn")
        Me.rtewptTextShiftXDataGridViewTextBoxColumn.Name = "rtewptTextShiftXDataGridViewTextBoxColumn"
        '
        'rtewptTextShiftYDataGridViewTextBoxColumn
        '
        Me.rtewptTextShiftYDataGridViewTextBoxColumn.DataPropertyName = "TextShiftY"
        resources.ApplyResources(Me.rtewptTextShiftYDataGridViewTextBoxColumn, "rtewptTextShiftYDataGridViewTextBoxColumn")
        Me.rtewptTextShiftYDataGridViewTextBoxColumn.Name = "rtewptTextShiftYDataGridViewTextBoxColumn"
        '
        'rtewptTextRotationDataGridViewTextBoxColumn
        '
        Me.rtewptTextRotationDataGridViewTextBoxColumn.DataPropertyName = "TextRotation"
        resources.ApplyResources(Me.rtewptTextRotationDataGridViewTextBoxColumn, "rtewptTextRotationDataGridViewTextBoxColumn")
        Me.rtewptTextRotationDataGridViewTextBoxColumn.Name = "rtewptTextRotationDataGridViewTextBoxColumn"
        '
        'frmListRoutes
        '
        resources.ApplyResources(Me, "$this")
        Me.Controls.Add(Me.cboColumn2)
        Me.Controls.Add(Me.txtFilter2)
        Me.Controls.Add(Me.cboColumn1)
        Me.Controls.Add(Me.lblFilter1)
        Me.Controls.Add(Me.txtFilter1)
        Me.Controls.Add(Me.SplitContainer1)
        Me.Controls.Add(Me.grpBottom)
        Me.Name = "frmListRoutes"
        Me.ShowInTaskbar = False
        Me.SplitContainer1.Panel1.ResumeLayout(False)
        Me.SplitContainer1.Panel2.ResumeLayout(False)
        CType(Me.SplitContainer1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainer1.ResumeLayout(False)
        CType(Me.grdRoutes, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LineWidthBindingSource, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Dataset11, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LinePatternBindingSource, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ContextMenuStrip1.ResumeLayout(False)
        CType(Me.RoutesBindingSource, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grdRouteWaypoints, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ContextMenuStrip2.ResumeLayout(False)
        CType(Me.RouteWaypointsBindingSource, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grpBottom.ResumeLayout(False)
        Me.grpBottom.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
