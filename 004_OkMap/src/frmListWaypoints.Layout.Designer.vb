Partial Class frmListWaypoints
    Inherits WeifenLuo.WinFormsUI.Docking.DockContent

    'NOTA: la procedura che segue è richiesta da Progettazione Windows Form
    'Può essere modificata usando Progettazione Windows Form.  
    'Non modificarla nell'editor del codice.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmListWaypoints))
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.ContextMenuStrip1 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.SelectAllToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.UnselectAllToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SelectHighlightedToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.UnselectHighlightedToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator0 = New System.Windows.Forms.ToolStripSeparator()
        Me.CopyCoordinatesToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.FindOnMapsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.DistancesToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.SetDemAltitudeToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SetDemAltitudeForSelectedToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.DefaultGridLayoutToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.GridPrintToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.GridExportToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.grpBottom = New System.Windows.Forms.GroupBox()
        Me.cmdRefresh = New System.Windows.Forms.Button()
        Me.chkAutoLocate = New System.Windows.Forms.CheckBox()
        Me.lblDoubleClick = New System.Windows.Forms.Label()
        Me.lblContextMenu = New System.Windows.Forms.Label()
        Me.cmdOk = New System.Windows.Forms.Button()
        Me.cmdCancel = New System.Windows.Forms.Button()
        Me.cmdApply = New System.Windows.Forms.Button()
        Me.grdWaypoints = New WinForm.DataGridViewPlus()
        Me.wptIndexFilDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.wptIndexWptDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.wptNameDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.wptSelectedDataGridViewCheckBoxColumn = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.wptCommentDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.wptDescriptionDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.wptSourceDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.wptLinkDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.wptSymbolDataGridViewTextBoxColumn = New WinForm.DataGridViewCustomComboColumn()
        Me.wptTypeDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.wptLongitudeRadDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.wptLatitudeRadDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.wptCoordinatesDataGridViewCustomComboColumn = New WinForm.DataGridViewCustomComboColumn()
        Me.wptElevationDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.wptDatetimeDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.wptMagVarDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.wptGeoidHeightDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.wptFixDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.wptSatDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.wptHDopDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.wptVDopDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.wptPDopDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.wptAgeofDgpsDataDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.wptDgpsIdDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.wptShapeVisDataGridViewCheckBoxColumn = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.wptLabelVisDataGridViewCheckBoxColumn = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.wptProxCircleVisDataGridViewCheckBoxColumn = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.wptPosBitmapDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.wptFontFamilyDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.wptFontSizeDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.wptFontBoldDataGridViewCheckBoxColumn = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.wptFontItalicDataGridViewCheckBoxColumn = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.wptFontColorDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.wptDistSelDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.wptAziSelDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.wptPosBitmapDataGridViewImageColumn = New WinForm.DataGridViewCustomImageComboColumn()
        Me.wptFontDataGridViewTextBoxColumn = New WinForm.DataGridViewCustomComboColumn()
        Me.wptProxCircleColorDataGridViewTextBoxColumn = New WinForm.DataGridViewCustomComboColumn()
        Me.wptProxCircleOpacityDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.wptProxCircleWidthDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator()
        Me.OpenLinkToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ShowPropertiesToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmnObjSendPositionOkMap = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmnObjSendPositionWeb = New System.Windows.Forms.ToolStripMenuItem()
        Me.wptImageDataGridViewImageColumn = New System.Windows.Forms.DataGridViewImageColumn()
        Me.wptWidthDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.wptHeightDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.wptDirectionDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.wptDirectionRefDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.wptTextShiftXDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.wptTextShiftYDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.wptTextRotationDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.WaypointsBindingSource = New System.Windows.Forms.BindingSource(Me.components)
        Me.Dataset11 = New Dataset1()
        Me.OpenFileDialog1 = New System.Windows.Forms.OpenFileDialog()
        Me.FontDialog1 = New System.Windows.Forms.FontDialog()
        Me.cboColumn2 = New System.Windows.Forms.ComboBox()
        Me.txtFilter2 = New System.Windows.Forms.TextBox()
        Me.cboColumn1 = New System.Windows.Forms.ComboBox()
        Me.lblFilter1 = New System.Windows.Forms.Label()
        Me.txtFilter1 = New System.Windows.Forms.TextBox()
        Me.LineWidthBindingSource = New System.Windows.Forms.BindingSource(Me.components)
        Me.ColorDialog1 = New System.Windows.Forms.ColorDialog()
        Me.ContextMenuStrip1.SuspendLayout()
        Me.grpBottom.SuspendLayout()
        CType(Me.grdWaypoints, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.WaypointsBindingSource, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Dataset11, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LineWidthBindingSource, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'ContextMenuStrip1
        '
        Me.ContextMenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.SelectAllToolStripMenuItem, Me.UnselectAllToolStripMenuItem, Me.SelectHighlightedToolStripMenuItem, Me.UnselectHighlightedToolStripMenuItem, Me.ToolStripSeparator0, Me.CopyCoordinatesToolStripMenuItem, Me.FindOnMapsToolStripMenuItem, Me.DistancesToolStripMenuItem, Me.ToolStripSeparator3, Me.OpenLinkToolStripMenuItem, Me.ShowPropertiesToolStripMenuItem, Me.cmnObjSendPositionOkMap, Me.cmnObjSendPositionWeb, Me.ToolStripSeparator1, Me.SetDemAltitudeToolStripMenuItem, Me.SetDemAltitudeForSelectedToolStripMenuItem, Me.ToolStripSeparator2, Me.DefaultGridLayoutToolStripMenuItem, Me.GridPrintToolStripMenuItem, Me.GridExportToolStripMenuItem})
        Me.ContextMenuStrip1.Name = "ContextMenuStrip1"
        resources.ApplyResources(Me.ContextMenuStrip1, "ContextMenuStrip1")
        '
        'SelectAllToolStripMenuItem
        '
        Me.SelectAllToolStripMenuItem.Name = "SelectAllToolStripMenuItem"
        resources.ApplyResources(Me.SelectAllToolStripMenuItem, "SelectAllToolStripMenuItem")
        '
        'UnselectAllToolStripMenuItem
        '
        Me.UnselectAllToolStripMenuItem.Name = "UnselectAllToolStripMenuItem"
        resources.ApplyResources(Me.UnselectAllToolStripMenuItem, "UnselectAllToolStripMenuItem")
        '
        'SelectHighlightedToolStripMenuItem
        '
        Me.SelectHighlightedToolStripMenuItem.Name = "SelectHighlightedToolStripMenuItem"
        resources.ApplyResources(Me.SelectHighlightedToolStripMenuItem, "SelectHighlightedToolStripMenuItem")
        '
        'UnselectHighlightedToolStripMenuItem
        '
        Me.UnselectHighlightedToolStripMenuItem.Name = "UnselectHighlightedToolStripMenuItem"
        resources.ApplyResources(Me.UnselectHighlightedToolStripMenuItem, "UnselectHighlightedToolStripMenuItem")
        '
        'ToolStripSeparator0
        '
        Me.ToolStripSeparator0.Name = "ToolStripSeparator0"
        resources.ApplyResources(Me.ToolStripSeparator0, "ToolStripSeparator0")
        '
        'CopyCoordinatesToolStripMenuItem
        '
        Me.CopyCoordinatesToolStripMenuItem.Name = "CopyCoordinatesToolStripMenuItem"
        resources.ApplyResources(Me.CopyCoordinatesToolStripMenuItem, "CopyCoordinatesToolStripMenuItem")
        '
        'FindOnMapsToolStripMenuItem
        '
        Me.FindOnMapsToolStripMenuItem.Name = "FindOnMapsToolStripMenuItem"
        resources.ApplyResources(Me.FindOnMapsToolStripMenuItem, "FindOnMapsToolStripMenuItem")
        '
        'DistancesToolStripMenuItem
        '
        Me.DistancesToolStripMenuItem.Name = "DistancesToolStripMenuItem"
        resources.ApplyResources(Me.DistancesToolStripMenuItem, "DistancesToolStripMenuItem")
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        resources.ApplyResources(Me.ToolStripSeparator1, "ToolStripSeparator1")
        '
        'SetDemAltitudeToolStripMenuItem
        '
        Me.SetDemAltitudeToolStripMenuItem.Name = "SetDemAltitudeToolStripMenuItem"
        resources.ApplyResources(Me.SetDemAltitudeToolStripMenuItem, "SetDemAltitudeToolStripMenuItem")
        '
        'SetDemAltitudeForSelectedToolStripMenuItem
        '
        Me.SetDemAltitudeForSelectedToolStripMenuItem.Name = "SetDemAltitudeForSelectedToolStripMenuItem"
        resources.ApplyResources(Me.SetDemAltitudeForSelectedToolStripMenuItem, "SetDemAltitudeForSelectedToolStripMenuItem")
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        resources.ApplyResources(Me.ToolStripSeparator2, "ToolStripSeparator2")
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
        'grdWaypoints
        '
        Me.grdWaypoints.AllowUserToOrderColumns = True
        resources.ApplyResources(Me.grdWaypoints, "grdWaypoints")
        Me.grdWaypoints.AutoGenerateColumns = False
        Me.grdWaypoints.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.grdWaypoints.ColumnReadOnlyColor = System.Drawing.Color.LightGray
        Me.grdWaypoints.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.wptIndexFilDataGridViewTextBoxColumn, Me.wptIndexWptDataGridViewTextBoxColumn, Me.wptNameDataGridViewTextBoxColumn, Me.wptImageDataGridViewImageColumn, Me.wptSelectedDataGridViewCheckBoxColumn, Me.wptCommentDataGridViewTextBoxColumn, Me.wptDescriptionDataGridViewTextBoxColumn, Me.wptSourceDataGridViewTextBoxColumn, Me.wptLinkDataGridViewTextBoxColumn, Me.wptSymbolDataGridViewTextBoxColumn, Me.wptTypeDataGridViewTextBoxColumn, Me.wptLongitudeRadDataGridViewTextBoxColumn, Me.wptLatitudeRadDataGridViewTextBoxColumn, Me.wptCoordinatesDataGridViewCustomComboColumn, Me.wptElevationDataGridViewTextBoxColumn, Me.wptDatetimeDataGridViewTextBoxColumn, Me.wptMagVarDataGridViewTextBoxColumn, Me.wptGeoidHeightDataGridViewTextBoxColumn, Me.wptFixDataGridViewTextBoxColumn, Me.wptSatDataGridViewTextBoxColumn, Me.wptHDopDataGridViewTextBoxColumn, Me.wptVDopDataGridViewTextBoxColumn, Me.wptPDopDataGridViewTextBoxColumn, Me.wptAgeofDgpsDataDataGridViewTextBoxColumn, Me.wptDgpsIdDataGridViewTextBoxColumn, Me.wptShapeVisDataGridViewCheckBoxColumn, Me.wptLabelVisDataGridViewCheckBoxColumn, Me.wptProxCircleVisDataGridViewCheckBoxColumn, Me.wptPosBitmapDataGridViewTextBoxColumn, Me.wptFontFamilyDataGridViewTextBoxColumn, Me.wptFontSizeDataGridViewTextBoxColumn, Me.wptFontBoldDataGridViewCheckBoxColumn, Me.wptFontItalicDataGridViewCheckBoxColumn, Me.wptFontColorDataGridViewTextBoxColumn, Me.wptDistSelDataGridViewTextBoxColumn, Me.wptAziSelDataGridViewTextBoxColumn, Me.wptPosBitmapDataGridViewImageColumn, Me.wptFontDataGridViewTextBoxColumn, Me.wptProxCircleColorDataGridViewTextBoxColumn, Me.wptProxCircleOpacityDataGridViewTextBoxColumn, Me.wptProxCircleWidthDataGridViewTextBoxColumn, Me.wptWidthDataGridViewTextBoxColumn, Me.wptHeightDataGridViewTextBoxColumn, Me.wptDirectionDataGridViewTextBoxColumn, Me.wptDirectionRefDataGridViewTextBoxColumn, Me.wptTextShiftXDataGridViewTextBoxColumn, Me.wptTextShiftYDataGridViewTextBoxColumn, Me.wptTextRotationDataGridViewTextBoxColumn})
        Me.grdWaypoints.ContextMenuStrip = Me.ContextMenuStrip1
        Me.grdWaypoints.Cursor = System.Windows.Forms.Cursors.Default
        Me.grdWaypoints.DataSource = Me.WaypointsBindingSource
        Me.grdWaypoints.Name = "grdWaypoints"
        Me.grdWaypoints.RowTemplate.Height = 24
        '
        'wptIndexFilDataGridViewTextBoxColumn
        '
        Me.wptIndexFilDataGridViewTextBoxColumn.DataPropertyName = "IndexFil"
        Me.wptIndexFilDataGridViewTextBoxColumn.Frozen = True
        resources.ApplyResources(Me.wptIndexFilDataGridViewTextBoxColumn, "wptIndexFilDataGridViewTextBoxColumn")
        Me.wptIndexFilDataGridViewTextBoxColumn.Name = "wptIndexFilDataGridViewTextBoxColumn"
        Me.wptIndexFilDataGridViewTextBoxColumn.ReadOnly = True
        '
        'wptIndexWptDataGridViewTextBoxColumn
        '
        Me.wptIndexWptDataGridViewTextBoxColumn.DataPropertyName = "IndexWpt"
        Me.wptIndexWptDataGridViewTextBoxColumn.Frozen = True
        resources.ApplyResources(Me.wptIndexWptDataGridViewTextBoxColumn, "wptIndexWptDataGridViewTextBoxColumn")
        Me.wptIndexWptDataGridViewTextBoxColumn.Name = "wptIndexWptDataGridViewTextBoxColumn"
        Me.wptIndexWptDataGridViewTextBoxColumn.ReadOnly = True
        '
        'wptNameDataGridViewTextBoxColumn
        '
        Me.wptNameDataGridViewTextBoxColumn.DataPropertyName = "Name"
        Me.wptNameDataGridViewTextBoxColumn.Frozen = True
        resources.ApplyResources(Me.wptNameDataGridViewTextBoxColumn, "wptNameDataGridViewTextBoxColumn")
        Me.wptNameDataGridViewTextBoxColumn.Name = "wptNameDataGridViewTextBoxColumn"
        '
        'wptSelectedDataGridViewCheckBoxColumn
        '
        Me.wptSelectedDataGridViewCheckBoxColumn.DataPropertyName = "Selected"
        resources.ApplyResources(Me.wptSelectedDataGridViewCheckBoxColumn, "wptSelectedDataGridViewCheckBoxColumn")
        Me.wptSelectedDataGridViewCheckBoxColumn.Name = "wptSelectedDataGridViewCheckBoxColumn"
        '
        'wptCommentDataGridViewTextBoxColumn
        '
        Me.wptCommentDataGridViewTextBoxColumn.DataPropertyName = "Comment"
        resources.ApplyResources(Me.wptCommentDataGridViewTextBoxColumn, "wptCommentDataGridViewTextBoxColumn")
        Me.wptCommentDataGridViewTextBoxColumn.Name = "wptCommentDataGridViewTextBoxColumn"
        '
        'wptDescriptionDataGridViewTextBoxColumn
        '
        Me.wptDescriptionDataGridViewTextBoxColumn.DataPropertyName = "Description"
        resources.ApplyResources(Me.wptDescriptionDataGridViewTextBoxColumn, "wptDescriptionDataGridViewTextBoxColumn")
        Me.wptDescriptionDataGridViewTextBoxColumn.Name = "wptDescriptionDataGridViewTextBoxColumn"
        '
        'wptSourceDataGridViewTextBoxColumn
        '
        Me.wptSourceDataGridViewTextBoxColumn.DataPropertyName = "Source"
        resources.ApplyResources(Me.wptSourceDataGridViewTextBoxColumn, "wptSourceDataGridViewTextBoxColumn")
        Me.wptSourceDataGridViewTextBoxColumn.Name = "wptSourceDataGridViewTextBoxColumn"
        '
        'wptLinkDataGridViewTextBoxColumn
        '
        Me.wptLinkDataGridViewTextBoxColumn.DataPropertyName = "Link"
        resources.ApplyResources(Me.wptLinkDataGridViewTextBoxColumn, "wptLinkDataGridViewTextBoxColumn")
        Me.wptLinkDataGridViewTextBoxColumn.Name = "wptLinkDataGridViewTextBoxColumn"
        '
        'wptSymbolDataGridViewTextBoxColumn
        '
        Me.wptSymbolDataGridViewTextBoxColumn.DataPropertyName = "Symbol"
        resources.ApplyResources(Me.wptSymbolDataGridViewTextBoxColumn, "wptSymbolDataGridViewTextBoxColumn")
        Me.wptSymbolDataGridViewTextBoxColumn.Name = "wptSymbolDataGridViewTextBoxColumn"
        Me.wptSymbolDataGridViewTextBoxColumn.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.wptSymbolDataGridViewTextBoxColumn.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        '
        'wptTypeDataGridViewTextBoxColumn
        '
        Me.wptTypeDataGridViewTextBoxColumn.DataPropertyName = "Type"
        resources.ApplyResources(Me.wptTypeDataGridViewTextBoxColumn, "wptTypeDataGridViewTextBoxColumn")
        Me.wptTypeDataGridViewTextBoxColumn.Name = "wptTypeDataGridViewTextBoxColumn"
        '
        'wptLongitudeRadDataGridViewTextBoxColumn
        '
        Me.wptLongitudeRadDataGridViewTextBoxColumn.DataPropertyName = "LongitudeRad"
        resources.ApplyResources(Me.wptLongitudeRadDataGridViewTextBoxColumn, "wptLongitudeRadDataGridViewTextBoxColumn")
        Me.wptLongitudeRadDataGridViewTextBoxColumn.Name = "wptLongitudeRadDataGridViewTextBoxColumn"
        '
        'wptLatitudeRadDataGridViewTextBoxColumn
        '
        Me.wptLatitudeRadDataGridViewTextBoxColumn.DataPropertyName = "LatitudeRad"
        resources.ApplyResources(Me.wptLatitudeRadDataGridViewTextBoxColumn, "wptLatitudeRadDataGridViewTextBoxColumn")
        Me.wptLatitudeRadDataGridViewTextBoxColumn.Name = "wptLatitudeRadDataGridViewTextBoxColumn"
        '
        'wptCoordinatesDataGridViewCustomComboColumn
        '
        Me.wptCoordinatesDataGridViewCustomComboColumn.DataPropertyName = "Coordinates"
        resources.ApplyResources(Me.wptCoordinatesDataGridViewCustomComboColumn, "wptCoordinatesDataGridViewCustomComboColumn")
        Me.wptCoordinatesDataGridViewCustomComboColumn.Name = "wptCoordinatesDataGridViewCustomComboColumn"
        Me.wptCoordinatesDataGridViewCustomComboColumn.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.wptCoordinatesDataGridViewCustomComboColumn.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        '
        'wptElevationDataGridViewTextBoxColumn
        '
        Me.wptElevationDataGridViewTextBoxColumn.DataPropertyName = "Elevation"
        DataGridViewCellStyle1.Format = "N1"
        DataGridViewCellStyle1.NullValue = Nothing
        Me.wptElevationDataGridViewTextBoxColumn.DefaultCellStyle = DataGridViewCellStyle1
        resources.ApplyResources(Me.wptElevationDataGridViewTextBoxColumn, "wptElevationDataGridViewTextBoxColumn")
        Me.wptElevationDataGridViewTextBoxColumn.Name = "wptElevationDataGridViewTextBoxColumn"
        '
        'wptDatetimeDataGridViewTextBoxColumn
        '
        Me.wptDatetimeDataGridViewTextBoxColumn.DataPropertyName = "Datetime"
        DataGridViewCellStyle2.Format = "G"
        Me.wptDatetimeDataGridViewTextBoxColumn.DefaultCellStyle = DataGridViewCellStyle2
        resources.ApplyResources(Me.wptDatetimeDataGridViewTextBoxColumn, "wptDatetimeDataGridViewTextBoxColumn")
        Me.wptDatetimeDataGridViewTextBoxColumn.Name = "wptDatetimeDataGridViewTextBoxColumn"
        '
        'wptMagVarDataGridViewTextBoxColumn
        '
        Me.wptMagVarDataGridViewTextBoxColumn.DataPropertyName = "MagVar"
        resources.ApplyResources(Me.wptMagVarDataGridViewTextBoxColumn, "wptMagVarDataGridViewTextBoxColumn")
        Me.wptMagVarDataGridViewTextBoxColumn.Name = "wptMagVarDataGridViewTextBoxColumn"
        Me.wptMagVarDataGridViewTextBoxColumn.ReadOnly = True
        '
        'wptGeoidHeightDataGridViewTextBoxColumn
        '
        Me.wptGeoidHeightDataGridViewTextBoxColumn.DataPropertyName = "GeoidHeight"
        resources.ApplyResources(Me.wptGeoidHeightDataGridViewTextBoxColumn, "wptGeoidHeightDataGridViewTextBoxColumn")
        Me.wptGeoidHeightDataGridViewTextBoxColumn.Name = "wptGeoidHeightDataGridViewTextBoxColumn"
        Me.wptGeoidHeightDataGridViewTextBoxColumn.ReadOnly = True
        '
        'wptFixDataGridViewTextBoxColumn
        '
        Me.wptFixDataGridViewTextBoxColumn.DataPropertyName = "Fix"
        resources.ApplyResources(Me.wptFixDataGridViewTextBoxColumn, "wptFixDataGridViewTextBoxColumn")
        Me.wptFixDataGridViewTextBoxColumn.Name = "wptFixDataGridViewTextBoxColumn"
        Me.wptFixDataGridViewTextBoxColumn.ReadOnly = True
        '
        'wptSatDataGridViewTextBoxColumn
        '
        Me.wptSatDataGridViewTextBoxColumn.DataPropertyName = "Sat"
        resources.ApplyResources(Me.wptSatDataGridViewTextBoxColumn, "wptSatDataGridViewTextBoxColumn")
        Me.wptSatDataGridViewTextBoxColumn.Name = "wptSatDataGridViewTextBoxColumn"
        Me.wptSatDataGridViewTextBoxColumn.ReadOnly = True
        '
        'wptHDopDataGridViewTextBoxColumn
        '
        Me.wptHDopDataGridViewTextBoxColumn.DataPropertyName = "HDop"
        resources.ApplyResources(Me.wptHDopDataGridViewTextBoxColumn, "wptHDopDataGridViewTextBoxColumn")
        Me.wptHDopDataGridViewTextBoxColumn.Name = "wptHDopDataGridViewTextBoxColumn"
        Me.wptHDopDataGridViewTextBoxColumn.ReadOnly = True
        '
        'wptVDopDataGridViewTextBoxColumn
        '
        Me.wptVDopDataGridViewTextBoxColumn.DataPropertyName = "VDop"
        resources.ApplyResources(Me.wptVDopDataGridViewTextBoxColumn, "wptVDopDataGridViewTextBoxColumn")
        Me.wptVDopDataGridViewTextBoxColumn.Name = "wptVDopDataGridViewTextBoxColumn"
        Me.wptVDopDataGridViewTextBoxColumn.ReadOnly = True
        '
        'wptPDopDataGridViewTextBoxColumn
        '
        Me.wptPDopDataGridViewTextBoxColumn.DataPropertyName = "PDop"
        resources.ApplyResources(Me.wptPDopDataGridViewTextBoxColumn, "wptPDopDataGridViewTextBoxColumn")
        Me.wptPDopDataGridViewTextBoxColumn.Name = "wptPDopDataGridViewTextBoxColumn"
        Me.wptPDopDataGridViewTextBoxColumn.ReadOnly = True
        '
        'wptAgeofDgpsDataDataGridViewTextBoxColumn
        '
        Me.wptAgeofDgpsDataDataGridViewTextBoxColumn.DataPropertyName = "AgeofDgpsData"
        resources.ApplyResources(Me.wptAgeofDgpsDataDataGridViewTextBoxColumn, "wptAgeofDgpsDataDataGridViewTextBoxColumn")
        Me.wptAgeofDgpsDataDataGridViewTextBoxColumn.Name = "wptAgeofDgpsDataDataGridViewTextBoxColumn"
        Me.wptAgeofDgpsDataDataGridViewTextBoxColumn.ReadOnly = True
        '
        'wptDgpsIdDataGridViewTextBoxColumn
        '
        Me.wptDgpsIdDataGridViewTextBoxColumn.DataPropertyName = "DgpsId"
        resources.ApplyResources(Me.wptDgpsIdDataGridViewTextBoxColumn, "wptDgpsIdDataGridViewTextBoxColumn")
        Me.wptDgpsIdDataGridViewTextBoxColumn.Name = "wptDgpsIdDataGridViewTextBoxColumn"
        Me.wptDgpsIdDataGridViewTextBoxColumn.ReadOnly = True
        '
        'wptShapeVisDataGridViewCheckBoxColumn
        '
        Me.wptShapeVisDataGridViewCheckBoxColumn.DataPropertyName = "ShapeVis"
        Me.wptShapeVisDataGridViewCheckBoxColumn.FalseValue = "false"
        resources.ApplyResources(Me.wptShapeVisDataGridViewCheckBoxColumn, "wptShapeVisDataGridViewCheckBoxColumn")
        Me.wptShapeVisDataGridViewCheckBoxColumn.Name = "wptShapeVisDataGridViewCheckBoxColumn"
        Me.wptShapeVisDataGridViewCheckBoxColumn.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        Me.wptShapeVisDataGridViewCheckBoxColumn.ThreeState = True
        Me.wptShapeVisDataGridViewCheckBoxColumn.TrueValue = "true"
        '
        'wptLabelVisDataGridViewCheckBoxColumn
        '
        Me.wptLabelVisDataGridViewCheckBoxColumn.DataPropertyName = "LabelVis"
        Me.wptLabelVisDataGridViewCheckBoxColumn.FalseValue = "false"
        resources.ApplyResources(Me.wptLabelVisDataGridViewCheckBoxColumn, "wptLabelVisDataGridViewCheckBoxColumn")
        Me.wptLabelVisDataGridViewCheckBoxColumn.Name = "wptLabelVisDataGridViewCheckBoxColumn"
        Me.wptLabelVisDataGridViewCheckBoxColumn.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        Me.wptLabelVisDataGridViewCheckBoxColumn.ThreeState = True
        Me.wptLabelVisDataGridViewCheckBoxColumn.TrueValue = "true"
        '
        'wptProxCircleVisDataGridViewCheckBoxColumn
        '
        Me.wptProxCircleVisDataGridViewCheckBoxColumn.DataPropertyName = "ProxCircleVis"
        resources.ApplyResources(Me.wptProxCircleVisDataGridViewCheckBoxColumn, "wptProxCircleVisDataGridViewCheckBoxColumn")
        Me.wptProxCircleVisDataGridViewCheckBoxColumn.Name = "wptProxCircleVisDataGridViewCheckBoxColumn"
        Me.wptProxCircleVisDataGridViewCheckBoxColumn.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        Me.wptProxCircleVisDataGridViewCheckBoxColumn.ThreeState = True
        '
        'wptPosBitmapDataGridViewTextBoxColumn
        '
        Me.wptPosBitmapDataGridViewTextBoxColumn.DataPropertyName = "PosBitmap"
        resources.ApplyResources(Me.wptPosBitmapDataGridViewTextBoxColumn, "wptPosBitmapDataGridViewTextBoxColumn")
        Me.wptPosBitmapDataGridViewTextBoxColumn.Name = "wptPosBitmapDataGridViewTextBoxColumn"
        Me.wptPosBitmapDataGridViewTextBoxColumn.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        '
        'wptFontFamilyDataGridViewTextBoxColumn
        '
        Me.wptFontFamilyDataGridViewTextBoxColumn.DataPropertyName = "FontFamily"
        resources.ApplyResources(Me.wptFontFamilyDataGridViewTextBoxColumn, "wptFontFamilyDataGridViewTextBoxColumn")
        Me.wptFontFamilyDataGridViewTextBoxColumn.Name = "wptFontFamilyDataGridViewTextBoxColumn"
        '
        'wptFontSizeDataGridViewTextBoxColumn
        '
        Me.wptFontSizeDataGridViewTextBoxColumn.DataPropertyName = "FontSize"
        resources.ApplyResources(Me.wptFontSizeDataGridViewTextBoxColumn, "wptFontSizeDataGridViewTextBoxColumn")
        Me.wptFontSizeDataGridViewTextBoxColumn.Name = "wptFontSizeDataGridViewTextBoxColumn"
        '
        'wptFontBoldDataGridViewCheckBoxColumn
        '
        Me.wptFontBoldDataGridViewCheckBoxColumn.DataPropertyName = "FontBold"
        resources.ApplyResources(Me.wptFontBoldDataGridViewCheckBoxColumn, "wptFontBoldDataGridViewCheckBoxColumn")
        Me.wptFontBoldDataGridViewCheckBoxColumn.Name = "wptFontBoldDataGridViewCheckBoxColumn"
        Me.wptFontBoldDataGridViewCheckBoxColumn.ThreeState = True
        '
        'wptFontItalicDataGridViewCheckBoxColumn
        '
        Me.wptFontItalicDataGridViewCheckBoxColumn.DataPropertyName = "FontItalic"
        resources.ApplyResources(Me.wptFontItalicDataGridViewCheckBoxColumn, "wptFontItalicDataGridViewCheckBoxColumn")
        Me.wptFontItalicDataGridViewCheckBoxColumn.Name = "wptFontItalicDataGridViewCheckBoxColumn"
        Me.wptFontItalicDataGridViewCheckBoxColumn.ThreeState = True
        '
        'wptFontColorDataGridViewTextBoxColumn
        '
        Me.wptFontColorDataGridViewTextBoxColumn.DataPropertyName = "FontColor"
        resources.ApplyResources(Me.wptFontColorDataGridViewTextBoxColumn, "wptFontColorDataGridViewTextBoxColumn")
        Me.wptFontColorDataGridViewTextBoxColumn.Name = "wptFontColorDataGridViewTextBoxColumn"
        '
        'wptDistSelDataGridViewTextBoxColumn
        '
        Me.wptDistSelDataGridViewTextBoxColumn.DataPropertyName = "DistSel"
        resources.ApplyResources(Me.wptDistSelDataGridViewTextBoxColumn, "wptDistSelDataGridViewTextBoxColumn")
        Me.wptDistSelDataGridViewTextBoxColumn.Name = "wptDistSelDataGridViewTextBoxColumn"
        Me.wptDistSelDataGridViewTextBoxColumn.ReadOnly = True
        '
        'wptAziSelDataGridViewTextBoxColumn
        '
        Me.wptAziSelDataGridViewTextBoxColumn.DataPropertyName = "AziSel"
        resources.ApplyResources(Me.wptAziSelDataGridViewTextBoxColumn, "wptAziSelDataGridViewTextBoxColumn")
        Me.wptAziSelDataGridViewTextBoxColumn.Name = "wptAziSelDataGridViewTextBoxColumn"
        Me.wptAziSelDataGridViewTextBoxColumn.ReadOnly = True
        '
        'wptPosBitmapDataGridViewImageColumn
        '
        resources.ApplyResources(Me.wptPosBitmapDataGridViewImageColumn, "wptPosBitmapDataGridViewImageColumn")
        Me.wptPosBitmapDataGridViewImageColumn.Name = "wptPosBitmapDataGridViewImageColumn"
        Me.wptPosBitmapDataGridViewImageColumn.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        '
        'wptFontDataGridViewTextBoxColumn
        '
        resources.ApplyResources(Me.wptFontDataGridViewTextBoxColumn, "wptFontDataGridViewTextBoxColumn")
        Me.wptFontDataGridViewTextBoxColumn.Name = "wptFontDataGridViewTextBoxColumn"
        Me.wptFontDataGridViewTextBoxColumn.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.wptFontDataGridViewTextBoxColumn.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        '
        'wptProxCircleColorDataGridViewTextBoxColumn
        '
        Me.wptProxCircleColorDataGridViewTextBoxColumn.DataPropertyName = "ProxCircleColor"
        resources.ApplyResources(Me.wptProxCircleColorDataGridViewTextBoxColumn, "wptProxCircleColorDataGridViewTextBoxColumn")
        Me.wptProxCircleColorDataGridViewTextBoxColumn.Name = "wptProxCircleColorDataGridViewTextBoxColumn"
        Me.wptProxCircleColorDataGridViewTextBoxColumn.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.wptProxCircleColorDataGridViewTextBoxColumn.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        '
        'wptProxCircleOpacityDataGridViewTextBoxColumn
        '
        Me.wptProxCircleOpacityDataGridViewTextBoxColumn.DataPropertyName = "ProxCircleOpacity"
        resources.ApplyResources(Me.wptProxCircleOpacityDataGridViewTextBoxColumn, "wptProxCircleOpacityDataGridViewTextBoxColumn")
        Me.wptProxCircleOpacityDataGridViewTextBoxColumn.Name = "wptProxCircleOpacityDataGridViewTextBoxColumn"
        '
        'wptProxCircleWidthDataGridViewTextBoxColumn
        '
        Me.wptProxCircleWidthDataGridViewTextBoxColumn.DataPropertyName = "ProxCircleWidthMeters"
        resources.ApplyResources(Me.wptProxCircleWidthDataGridViewTextBoxColumn, "wptProxCircleWidthDataGridViewTextBoxColumn")
        Me.wptProxCircleWidthDataGridViewTextBoxColumn.Name = "wptProxCircleWidthDataGridViewTextBoxColumn"
        '
        'ToolStripSeparator3
        '
        Me.ToolStripSeparator3.Name = "ToolStripSeparator3"
        resources.ApplyResources(Me.ToolStripSeparator3, "ToolStripSeparator3")
        '
        'OpenLinkToolStripMenuItem
        '
        Me.OpenLinkToolStripMenuItem.Image = My.Resources.imgMap.ContextOpen
        Me.OpenLinkToolStripMenuItem.Name = "OpenLinkToolStripMenuItem"
        resources.ApplyResources(Me.OpenLinkToolStripMenuItem, "OpenLinkToolStripMenuItem")
        '
        'ShowPropertiesToolStripMenuItem
        '
        Me.ShowPropertiesToolStripMenuItem.Image = My.Resources.imgMap.ContextProperties
        Me.ShowPropertiesToolStripMenuItem.Name = "ShowPropertiesToolStripMenuItem"
        resources.ApplyResources(Me.ShowPropertiesToolStripMenuItem, "ShowPropertiesToolStripMenuItem")
        '
        'cmnObjSendPositionOkMap
        '
        Me.cmnObjSendPositionOkMap.Image = My.Resources.imgMap.ContextSendToServer
        Me.cmnObjSendPositionOkMap.Name = "cmnObjSendPositionOkMap"
        resources.ApplyResources(Me.cmnObjSendPositionOkMap, "cmnObjSendPositionOkMap")
        '
        'cmnObjSendPositionWeb
        '
        Me.cmnObjSendPositionWeb.Image = My.Resources.imgMap.ContextSendToWeb
        Me.cmnObjSendPositionWeb.Name = "cmnObjSendPositionWeb"
        resources.ApplyResources(Me.cmnObjSendPositionWeb, "cmnObjSendPositionWeb")
        '
        'wptImageDataGridViewImageColumn
        '
        Me.wptImageDataGridViewImageColumn.ImageLayout = System.Windows.Forms.DataGridViewImageCellLayout.Zoom
        resources.ApplyResources(Me.wptImageDataGridViewImageColumn, "wptImageDataGridViewImageColumn")
        Me.wptImageDataGridViewImageColumn.Name = "wptImageDataGridViewImageColumn"
        Me.wptImageDataGridViewImageColumn.ReadOnly = True
        '
        'wptWidthDataGridViewTextBoxColumn
        '
        Me.wptWidthDataGridViewTextBoxColumn.DataPropertyName = "Width"
        resources.ApplyResources(Me.wptWidthDataGridViewTextBoxColumn, "wptWidthDataGridViewTextBoxColumn")
        Me.wptWidthDataGridViewTextBoxColumn.Name = "wptWidthDataGridViewTextBoxColumn"
        Me.wptWidthDataGridViewTextBoxColumn.ReadOnly = True
        '
        'wptHeightDataGridViewTextBoxColumn
        '
        Me.wptHeightDataGridViewTextBoxColumn.DataPropertyName = "Height"
        resources.ApplyResources(Me.wptHeightDataGridViewTextBoxColumn, "wptHeightDataGridViewTextBoxColumn")
        Me.wptHeightDataGridViewTextBoxColumn.Name = "wptHeightDataGridViewTextBoxColumn"
        Me.wptHeightDataGridViewTextBoxColumn.ReadOnly = True
        '
        'wptDirectionDataGridViewTextBoxColumn
        '
        Me.wptDirectionDataGridViewTextBoxColumn.DataPropertyName = "Direction"
        resources.ApplyResources(Me.wptDirectionDataGridViewTextBoxColumn, "wptDirectionDataGridViewTextBoxColumn")
        Me.wptDirectionDataGridViewTextBoxColumn.Name = "wptDirectionDataGridViewTextBoxColumn"
        Me.wptDirectionDataGridViewTextBoxColumn.ReadOnly = True
        '
        'wptDirectionRefDataGridViewTextBoxColumn
        '
        Me.wptDirectionRefDataGridViewTextBoxColumn.DataPropertyName = "DirectionRef"
        resources.ApplyResources(Me.wptDirectionRefDataGridViewTextBoxColumn, "wptDirectionRefDataGridViewTextBoxColumn")
        Me.wptDirectionRefDataGridViewTextBoxColumn.Name = "wptDirectionRefDataGridViewTextBoxColumn"
        Me.wptDirectionRefDataGridViewTextBoxColumn.ReadOnly = True
        '
        'wptTextShiftXDataGridViewTextBoxColumn
        '
        Me.wptTextShiftXDataGridViewTextBoxColumn.DataPropertyName = "TextShiftX"
        resources.ApplyResources(Me.wptTextShiftXDataGridViewTextBoxColumn, "wptTextShiftXDataGridViewTextBoxColumn")
        Me.wptTextShiftXDataGridViewTextBoxColumn.Name = "wptTextShiftXDataGridViewTextBoxColumn"
        '
        'wptTextShiftYDataGridViewTextBoxColumn
        '
        Me.wptTextShiftYDataGridViewTextBoxColumn.DataPropertyName = "TextShiftY"
        resources.ApplyResources(Me.wptTextShiftYDataGridViewTextBoxColumn, "wptTextShiftYDataGridViewTextBoxColumn")
        Me.wptTextShiftYDataGridViewTextBoxColumn.Name = "wptTextShiftYDataGridViewTextBoxColumn"
        '
        'wptTextRotationDataGridViewTextBoxColumn
        '
        Me.wptTextRotationDataGridViewTextBoxColumn.DataPropertyName = "TextRotation"
        resources.ApplyResources(Me.wptTextRotationDataGridViewTextBoxColumn, "wptTextRotationDataGridViewTextBoxColumn")
        Me.wptTextRotationDataGridViewTextBoxColumn.Name = "wptTextRotationDataGridViewTextBoxColumn"
        '
        'WaypointsBindingSource
        '
        Me.WaypointsBindingSource.DataMember = "Waypoints"
        Me.WaypointsBindingSource.DataSource = Me.Dataset11
        '
        'Dataset11
        '
        Me.Dataset11.DataSetName = "Dataset1"
        Me.Dataset11.Locale = New System.Globalization.CultureInfo("en-US")
        Me.Dataset11.SchemaSerializationMode = System.Data.SchemaSerializationMode.IncludeSchema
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
        'LineWidthBindingSource
        '
        Me.LineWidthBindingSource.AllowNew = True
        Me.LineWidthBindingSource.DataMember = "LineWidth"
        Me.LineWidthBindingSource.DataSource = Me.Dataset11
        '
        'frmListWaypoints
        '
        resources.ApplyResources(Me, "$this")
        Me.Controls.Add(Me.cboColumn2)
        Me.Controls.Add(Me.txtFilter2)
        Me.Controls.Add(Me.cboColumn1)
        Me.Controls.Add(Me.lblFilter1)
        Me.Controls.Add(Me.txtFilter1)
        Me.Controls.Add(Me.grdWaypoints)
        Me.Controls.Add(Me.grpBottom)
        Me.Name = "frmListWaypoints"
        Me.ShowInTaskbar = False
        Me.ContextMenuStrip1.ResumeLayout(False)
        Me.grpBottom.ResumeLayout(False)
        Me.grpBottom.PerformLayout()
        CType(Me.grdWaypoints, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.WaypointsBindingSource, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Dataset11, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LineWidthBindingSource, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class
