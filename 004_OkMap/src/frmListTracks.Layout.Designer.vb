Partial Class frmListTracks
    Inherits WeifenLuo.WinFormsUI.Docking.DockContent

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmListTracks))
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle5 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.SplitContainer1 = New WinForm.SplitContainerPlus(Me.components)
        Me.grdTracks = New WinForm.DataGridViewPlus()
        Me.trkIndexFilDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.trkIndexTrkDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.trkNameDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.trkSelectedDataGridViewCheckBoxColumn = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.trkDescriptionDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.trkCommentDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.trkSourceDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.trkLinkDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.trkTypeDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.trkNumberDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.trkShapeVisDataGridViewCheckBoxColumn = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.trkLabelVisDataGridViewCheckBoxColumn = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.trkPositionVisDataGridViewCheckBoxColumn = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.trkProxCircleVisDataGridViewCheckBoxColumn = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.trkBandVisDataGridViewCheckBoxColumn = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.trkBearingLineVisDataGridViewCheckBoxColumn = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.trkActivityDataGridViewComboBoxColumn = New System.Windows.Forms.DataGridViewComboBoxColumn()
        Me.ActivityBindingSource = New System.Windows.Forms.BindingSource(Me.components)
        Me.Dataset11 = New Dataset1()
        Me.trkColoringAccordingToDataGridViewComboBoxColumn = New System.Windows.Forms.DataGridViewComboBoxColumn()
        Me.ColoringAccordingToBindingSource = New System.Windows.Forms.BindingSource(Me.components)
        Me.trkColorDataGridViewTextBoxColumn = New WinForm.DataGridViewCustomComboColumn()
        Me.trkLWidthDataGridViewComboBoxColumn = New System.Windows.Forms.DataGridViewComboBoxColumn()
        Me.LineWidthBindingSource = New System.Windows.Forms.BindingSource(Me.components)
        Me.LPattern = New System.Windows.Forms.DataGridViewComboBoxColumn()
        Me.LinePatternBindingSource = New System.Windows.Forms.BindingSource(Me.components)
        Me.trkEndPosBitmapDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.trkEndPosBitmapDataGridViewImageColumn = New WinForm.DataGridViewCustomImageComboColumn()
        Me.trkFontFamilyDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.trkFontSizeDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.trkFontBoldDataGridViewCheckBoxColumn = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.trkFontItalicDataGridViewCheckBoxColumn = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.trkFontColorDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.trkFontDataGridViewTextBoxColumn = New WinForm.DataGridViewCustomComboColumn()
        Me.trkProxCircleColorDataGridViewTextBoxColumn = New WinForm.DataGridViewCustomComboColumn()
        Me.trkProxCircleOpacityDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.trkProxCircleWidthDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.trkBandColorDataGridViewTextBoxColumn = New WinForm.DataGridViewCustomComboColumn()
        Me.trkBandOpacityDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.trkBandWidthDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.trkBearingLineColorDataGridViewTextBoxColumn = New WinForm.DataGridViewCustomComboColumn()
        Me.trkBearingLineWidthDataGridViewComboBoxColumn = New System.Windows.Forms.DataGridViewComboBoxColumn()
        Me.BearingLineWidthBindingSource = New System.Windows.Forms.BindingSource(Me.components)
        Me.trkTextShiftXDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.trkTextShiftYDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.trkTextRotationDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.trkNumSegsDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.trkNumPointsDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ContextMenuStrip1 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.SelectAllToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.UnselectAllToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SelectHighlightedToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.UnselectHighlightedToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator9 = New System.Windows.Forms.ToolStripSeparator()
        Me.OpenLinkToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ShowPropertiesToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator0 = New System.Windows.Forms.ToolStripSeparator()
        Me.StatisticsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.GraphsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ExportDataToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator7 = New System.Windows.Forms.ToolStripSeparator()
        Me.AltitudesTimesToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.AltitudesTimesForSelectedToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.OptimizeTrackToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.OptimizeTrackForSelectedToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.DuplicateTrackToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.InvertTrackToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.MergeSegmentsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.AddToJoinTrackToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator4 = New System.Windows.Forms.ToolStripSeparator()
        Me.DefaultGridLayoutToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.GridPrintToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.GridExportToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.TracksBindingSource = New System.Windows.Forms.BindingSource(Me.components)
        Me.grdTrackPoints = New WinForm.DataGridViewPlus()
        Me.trkpntIndexFilDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.trkpntIndexTrkDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.trkpntSegmentNumberDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.trkpntPointNumberDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.trkpntNameDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.trkpntSelectedDataGridViewCheckBoxColumn = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.trkpntDescriptionDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.trkpntCommentDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.trkpntSourceDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.trkpntLinkDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.trkpntSymbolDataGridViewTextBoxColumn = New WinForm.DataGridViewCustomComboColumn()
        Me.trkpntTypeDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.trkpntLongitudeRadDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.trkpntLatitudeRadDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.trkpntCoordinatesDataGridViewCustomComboColumn = New WinForm.DataGridViewCustomComboColumn()
        Me.trkpntElevationDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.trkpntDatetimeDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.trkpntMagVarDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.trkpntGeoidHeightDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.trkpntFixDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.trkpntSatDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.trkpntHDopDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.trkpntVDopDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.trkpntPDopDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.trkpntAgeofDgpsDataDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.trkpntDgpsIdDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.trkpntATempDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.trkpntWTempDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.trkpntDepthDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.trkpntHRDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.trkpntCadDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.trkpntSpeedDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.trkpntCourseDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.trkpntBearingDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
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
        Me.ToolStripSeparator6 = New System.Windows.Forms.ToolStripSeparator()
        Me.NewSegmentToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.DivideTrackToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator5 = New System.Windows.Forms.ToolStripSeparator()
        Me.DefaultGridLayoutToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.GridPrintToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.GridExportToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.TrackPointsBindingSource = New System.Windows.Forms.BindingSource(Me.components)
        Me.grpBottom = New System.Windows.Forms.GroupBox()
        Me.cmdRefresh = New System.Windows.Forms.Button()
        Me.chkAutoLocate = New System.Windows.Forms.CheckBox()
        Me.lblDoubleClick = New System.Windows.Forms.Label()
        Me.lblContextMenu = New System.Windows.Forms.Label()
        Me.cmdOk = New System.Windows.Forms.Button()
        Me.cmdCancel = New System.Windows.Forms.Button()
        Me.cmdApply = New System.Windows.Forms.Button()
        Me.ColorDialog1 = New System.Windows.Forms.ColorDialog()
        Me.FontDialog1 = New System.Windows.Forms.FontDialog()
        Me.cboColumn2 = New System.Windows.Forms.ComboBox()
        Me.txtFilter2 = New System.Windows.Forms.TextBox()
        Me.cboColumn1 = New System.Windows.Forms.ComboBox()
        Me.lblFilter1 = New System.Windows.Forms.Label()
        Me.txtFilter1 = New System.Windows.Forms.TextBox()
        Me.OpenFileDialog1 = New System.Windows.Forms.OpenFileDialog()
        Me.SymbolsBindingSource = New System.Windows.Forms.BindingSource(Me.components)
        CType(Me.SplitContainer1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContainer1.Panel1.SuspendLayout()
        Me.SplitContainer1.Panel2.SuspendLayout()
        Me.SplitContainer1.SuspendLayout()
        CType(Me.grdTracks, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ActivityBindingSource, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Dataset11, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ColoringAccordingToBindingSource, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LineWidthBindingSource, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LinePatternBindingSource, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.BearingLineWidthBindingSource, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ContextMenuStrip1.SuspendLayout()
        CType(Me.TracksBindingSource, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grdTrackPoints, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ContextMenuStrip2.SuspendLayout()
        CType(Me.TrackPointsBindingSource, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grpBottom.SuspendLayout()
        CType(Me.SymbolsBindingSource, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'SplitContainer1
        '
        resources.ApplyResources(Me.SplitContainer1, "SplitContainer1")
        Me.SplitContainer1.Name = "SplitContainer1"
        '
        'SplitContainer1.Panel1
        '
        Me.SplitContainer1.Panel1.Controls.Add(Me.grdTracks)
        '
        'SplitContainer1.Panel2
        '
        Me.SplitContainer1.Panel2.Controls.Add(Me.grdTrackPoints)
        '
        'grdTracks
        '
        Me.grdTracks.AllowUserToOrderColumns = True
        Me.grdTracks.AutoGenerateColumns = False
        resources.ApplyResources(Me.grdTracks, "grdTracks")
        Me.grdTracks.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.grdTracks.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.trkIndexFilDataGridViewTextBoxColumn, Me.trkIndexTrkDataGridViewTextBoxColumn, Me.trkNameDataGridViewTextBoxColumn, Me.trkSelectedDataGridViewCheckBoxColumn, Me.trkDescriptionDataGridViewTextBoxColumn, Me.trkCommentDataGridViewTextBoxColumn, Me.trkSourceDataGridViewTextBoxColumn, Me.trkLinkDataGridViewTextBoxColumn, Me.trkTypeDataGridViewTextBoxColumn, Me.trkNumberDataGridViewTextBoxColumn, Me.trkShapeVisDataGridViewCheckBoxColumn, Me.trkLabelVisDataGridViewCheckBoxColumn, Me.trkPositionVisDataGridViewCheckBoxColumn, Me.trkProxCircleVisDataGridViewCheckBoxColumn, Me.trkBandVisDataGridViewCheckBoxColumn, Me.trkBearingLineVisDataGridViewCheckBoxColumn, Me.trkActivityDataGridViewComboBoxColumn, Me.trkColoringAccordingToDataGridViewComboBoxColumn, Me.trkColorDataGridViewTextBoxColumn, Me.trkLWidthDataGridViewComboBoxColumn, Me.LPattern, Me.trkEndPosBitmapDataGridViewTextBoxColumn, Me.trkEndPosBitmapDataGridViewImageColumn, Me.trkFontFamilyDataGridViewTextBoxColumn, Me.trkFontSizeDataGridViewTextBoxColumn, Me.trkFontBoldDataGridViewCheckBoxColumn, Me.trkFontItalicDataGridViewCheckBoxColumn, Me.trkFontColorDataGridViewTextBoxColumn, Me.trkFontDataGridViewTextBoxColumn, Me.trkProxCircleColorDataGridViewTextBoxColumn, Me.trkProxCircleOpacityDataGridViewTextBoxColumn, Me.trkProxCircleWidthDataGridViewTextBoxColumn, Me.trkBandColorDataGridViewTextBoxColumn, Me.trkBandOpacityDataGridViewTextBoxColumn, Me.trkBandWidthDataGridViewTextBoxColumn, Me.trkBearingLineColorDataGridViewTextBoxColumn, Me.trkBearingLineWidthDataGridViewComboBoxColumn, Me.trkTextShiftXDataGridViewTextBoxColumn, Me.trkTextShiftYDataGridViewTextBoxColumn, Me.trkTextRotationDataGridViewTextBoxColumn, Me.trkNumSegsDataGridViewTextBoxColumn, Me.trkNumPointsDataGridViewTextBoxColumn})
        Me.grdTracks.ContextMenuStrip = Me.ContextMenuStrip1
        Me.grdTracks.DataSource = Me.TracksBindingSource
        Me.grdTracks.Name = "grdTracks"
        Me.grdTracks.RowTemplate.Height = 24
        Me.grdTracks.ScalePercent = 100
        Me.grdTracks.Theme = "light"
        '
        'trkIndexFilDataGridViewTextBoxColumn
        '
        Me.trkIndexFilDataGridViewTextBoxColumn.DataPropertyName = "IndexFil"
        Me.trkIndexFilDataGridViewTextBoxColumn.Frozen = True
        resources.ApplyResources(Me.trkIndexFilDataGridViewTextBoxColumn, "trkIndexFilDataGridViewTextBoxColumn")
        Me.trkIndexFilDataGridViewTextBoxColumn.Name = "trkIndexFilDataGridViewTextBoxColumn"
        Me.trkIndexFilDataGridViewTextBoxColumn.ReadOnly = True
        '
        'trkIndexTrkDataGridViewTextBoxColumn
        '
        Me.trkIndexTrkDataGridViewTextBoxColumn.DataPropertyName = "IndexTrk"
        Me.trkIndexTrkDataGridViewTextBoxColumn.Frozen = True
        resources.ApplyResources(Me.trkIndexTrkDataGridViewTextBoxColumn, "trkIndexTrkDataGridViewTextBoxColumn")
        Me.trkIndexTrkDataGridViewTextBoxColumn.Name = "trkIndexTrkDataGridViewTextBoxColumn"
        Me.trkIndexTrkDataGridViewTextBoxColumn.ReadOnly = True
        '
        'trkNameDataGridViewTextBoxColumn
        '
        Me.trkNameDataGridViewTextBoxColumn.DataPropertyName = "Name"
        Me.trkNameDataGridViewTextBoxColumn.Frozen = True
        resources.ApplyResources(Me.trkNameDataGridViewTextBoxColumn, "trkNameDataGridViewTextBoxColumn")
        Me.trkNameDataGridViewTextBoxColumn.Name = "trkNameDataGridViewTextBoxColumn"
        '
        'trkSelectedDataGridViewCheckBoxColumn
        '
        Me.trkSelectedDataGridViewCheckBoxColumn.DataPropertyName = "Selected"
        Me.trkSelectedDataGridViewCheckBoxColumn.Frozen = True
        resources.ApplyResources(Me.trkSelectedDataGridViewCheckBoxColumn, "trkSelectedDataGridViewCheckBoxColumn")
        Me.trkSelectedDataGridViewCheckBoxColumn.Name = "trkSelectedDataGridViewCheckBoxColumn"
        '
        'trkDescriptionDataGridViewTextBoxColumn
        '
        Me.trkDescriptionDataGridViewTextBoxColumn.DataPropertyName = "Description"
        resources.ApplyResources(Me.trkDescriptionDataGridViewTextBoxColumn, "trkDescriptionDataGridViewTextBoxColumn")
        Me.trkDescriptionDataGridViewTextBoxColumn.Name = "trkDescriptionDataGridViewTextBoxColumn"
        '
        'trkCommentDataGridViewTextBoxColumn
        '
        Me.trkCommentDataGridViewTextBoxColumn.DataPropertyName = "Comment"
        resources.ApplyResources(Me.trkCommentDataGridViewTextBoxColumn, "trkCommentDataGridViewTextBoxColumn")
        Me.trkCommentDataGridViewTextBoxColumn.Name = "trkCommentDataGridViewTextBoxColumn"
        '
        'trkSourceDataGridViewTextBoxColumn
        '
        Me.trkSourceDataGridViewTextBoxColumn.DataPropertyName = "Source"
        resources.ApplyResources(Me.trkSourceDataGridViewTextBoxColumn, "trkSourceDataGridViewTextBoxColumn")
        Me.trkSourceDataGridViewTextBoxColumn.Name = "trkSourceDataGridViewTextBoxColumn"
        '
        'trkLinkDataGridViewTextBoxColumn
        '
        Me.trkLinkDataGridViewTextBoxColumn.DataPropertyName = "Link"
        resources.ApplyResources(Me.trkLinkDataGridViewTextBoxColumn, "trkLinkDataGridViewTextBoxColumn")
        Me.trkLinkDataGridViewTextBoxColumn.Name = "trkLinkDataGridViewTextBoxColumn"
        '
        'trkTypeDataGridViewTextBoxColumn
        '
        Me.trkTypeDataGridViewTextBoxColumn.DataPropertyName = "Type"
        resources.ApplyResources(Me.trkTypeDataGridViewTextBoxColumn, "trkTypeDataGridViewTextBoxColumn")
        Me.trkTypeDataGridViewTextBoxColumn.Name = "trkTypeDataGridViewTextBoxColumn"
        '
        'trkNumberDataGridViewTextBoxColumn
        '
        Me.trkNumberDataGridViewTextBoxColumn.DataPropertyName = "Number"
        resources.ApplyResources(Me.trkNumberDataGridViewTextBoxColumn, "trkNumberDataGridViewTextBoxColumn")
        Me.trkNumberDataGridViewTextBoxColumn.Name = "trkNumberDataGridViewTextBoxColumn"
        '
        'trkShapeVisDataGridViewCheckBoxColumn
        '
        Me.trkShapeVisDataGridViewCheckBoxColumn.DataPropertyName = "ShapeVis"
        Me.trkShapeVisDataGridViewCheckBoxColumn.FalseValue = "false"
        resources.ApplyResources(Me.trkShapeVisDataGridViewCheckBoxColumn, "trkShapeVisDataGridViewCheckBoxColumn")
        Me.trkShapeVisDataGridViewCheckBoxColumn.Name = "trkShapeVisDataGridViewCheckBoxColumn"
        Me.trkShapeVisDataGridViewCheckBoxColumn.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        Me.trkShapeVisDataGridViewCheckBoxColumn.ThreeState = True
        Me.trkShapeVisDataGridViewCheckBoxColumn.TrueValue = "true"
        '
        'trkLabelVisDataGridViewCheckBoxColumn
        '
        Me.trkLabelVisDataGridViewCheckBoxColumn.DataPropertyName = "LabelVis"
        Me.trkLabelVisDataGridViewCheckBoxColumn.FalseValue = "false"
        resources.ApplyResources(Me.trkLabelVisDataGridViewCheckBoxColumn, "trkLabelVisDataGridViewCheckBoxColumn")
        Me.trkLabelVisDataGridViewCheckBoxColumn.Name = "trkLabelVisDataGridViewCheckBoxColumn"
        Me.trkLabelVisDataGridViewCheckBoxColumn.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        Me.trkLabelVisDataGridViewCheckBoxColumn.ThreeState = True
        Me.trkLabelVisDataGridViewCheckBoxColumn.TrueValue = "true"
        '
        'trkPositionVisDataGridViewCheckBoxColumn
        '
        Me.trkPositionVisDataGridViewCheckBoxColumn.DataPropertyName = "PositionVis"
        resources.ApplyResources(Me.trkPositionVisDataGridViewCheckBoxColumn, "trkPositionVisDataGridViewCheckBoxColumn")
        Me.trkPositionVisDataGridViewCheckBoxColumn.Name = "trkPositionVisDataGridViewCheckBoxColumn"
        Me.trkPositionVisDataGridViewCheckBoxColumn.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        Me.trkPositionVisDataGridViewCheckBoxColumn.ThreeState = True
        '
        'trkProxCircleVisDataGridViewCheckBoxColumn
        '
        Me.trkProxCircleVisDataGridViewCheckBoxColumn.DataPropertyName = "ProxCircleVis"
        resources.ApplyResources(Me.trkProxCircleVisDataGridViewCheckBoxColumn, "trkProxCircleVisDataGridViewCheckBoxColumn")
        Me.trkProxCircleVisDataGridViewCheckBoxColumn.Name = "trkProxCircleVisDataGridViewCheckBoxColumn"
        Me.trkProxCircleVisDataGridViewCheckBoxColumn.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        Me.trkProxCircleVisDataGridViewCheckBoxColumn.ThreeState = True
        '
        'trkBandVisDataGridViewCheckBoxColumn
        '
        Me.trkBandVisDataGridViewCheckBoxColumn.DataPropertyName = "BandVis"
        resources.ApplyResources(Me.trkBandVisDataGridViewCheckBoxColumn, "trkBandVisDataGridViewCheckBoxColumn")
        Me.trkBandVisDataGridViewCheckBoxColumn.Name = "trkBandVisDataGridViewCheckBoxColumn"
        Me.trkBandVisDataGridViewCheckBoxColumn.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        Me.trkBandVisDataGridViewCheckBoxColumn.ThreeState = True
        '
        'trkBearingLineVisDataGridViewCheckBoxColumn
        '
        Me.trkBearingLineVisDataGridViewCheckBoxColumn.DataPropertyName = "BearingLineVis"
        resources.ApplyResources(Me.trkBearingLineVisDataGridViewCheckBoxColumn, "trkBearingLineVisDataGridViewCheckBoxColumn")
        Me.trkBearingLineVisDataGridViewCheckBoxColumn.Name = "trkBearingLineVisDataGridViewCheckBoxColumn"
        Me.trkBearingLineVisDataGridViewCheckBoxColumn.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        Me.trkBearingLineVisDataGridViewCheckBoxColumn.ThreeState = True
        '
        'trkActivityDataGridViewComboBoxColumn
        '
        Me.trkActivityDataGridViewComboBoxColumn.DataPropertyName = "Activity"
        Me.trkActivityDataGridViewComboBoxColumn.DataSource = Me.ActivityBindingSource
        Me.trkActivityDataGridViewComboBoxColumn.DisplayMember = "Activity"
        Me.trkActivityDataGridViewComboBoxColumn.DisplayStyleForCurrentCellOnly = True
        Me.trkActivityDataGridViewComboBoxColumn.DropDownWidth = 80
        resources.ApplyResources(Me.trkActivityDataGridViewComboBoxColumn, "trkActivityDataGridViewComboBoxColumn")
        Me.trkActivityDataGridViewComboBoxColumn.Name = "trkActivityDataGridViewComboBoxColumn"
        Me.trkActivityDataGridViewComboBoxColumn.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        Me.trkActivityDataGridViewComboBoxColumn.ValueMember = "Activity"
        '
        'ActivityBindingSource
        '
        Me.ActivityBindingSource.AllowNew = True
        Me.ActivityBindingSource.DataMember = "Activity"
        Me.ActivityBindingSource.DataSource = Me.Dataset11
        '
        'Dataset11
        '
        Me.Dataset11.DataSetName = "Dataset1"
        Me.Dataset11.Locale = New System.Globalization.CultureInfo("en-US")
        Me.Dataset11.SchemaSerializationMode = System.Data.SchemaSerializationMode.IncludeSchema
        '
        'trkColoringAccordingToDataGridViewComboBoxColumn
        '
        Me.trkColoringAccordingToDataGridViewComboBoxColumn.DataPropertyName = "ColoringAccordingTo"
        Me.trkColoringAccordingToDataGridViewComboBoxColumn.DataSource = Me.ColoringAccordingToBindingSource
        Me.trkColoringAccordingToDataGridViewComboBoxColumn.DisplayMember = "ColoringAccordingTo"
        Me.trkColoringAccordingToDataGridViewComboBoxColumn.DisplayStyleForCurrentCellOnly = True
        Me.trkColoringAccordingToDataGridViewComboBoxColumn.DropDownWidth = 80
        resources.ApplyResources(Me.trkColoringAccordingToDataGridViewComboBoxColumn, "trkColoringAccordingToDataGridViewComboBoxColumn")
        Me.trkColoringAccordingToDataGridViewComboBoxColumn.Name = "trkColoringAccordingToDataGridViewComboBoxColumn"
        Me.trkColoringAccordingToDataGridViewComboBoxColumn.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.trkColoringAccordingToDataGridViewComboBoxColumn.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        Me.trkColoringAccordingToDataGridViewComboBoxColumn.ValueMember = "ColoringAccordingTo"
        '
        'ColoringAccordingToBindingSource
        '
        Me.ColoringAccordingToBindingSource.AllowNew = True
        Me.ColoringAccordingToBindingSource.DataMember = "ColoringAccordingTo"
        Me.ColoringAccordingToBindingSource.DataSource = Me.Dataset11
        '
        'trkColorDataGridViewTextBoxColumn
        '
        Me.trkColorDataGridViewTextBoxColumn.DataPropertyName = "Color"
        resources.ApplyResources(Me.trkColorDataGridViewTextBoxColumn, "trkColorDataGridViewTextBoxColumn")
        Me.trkColorDataGridViewTextBoxColumn.Name = "trkColorDataGridViewTextBoxColumn"
        Me.trkColorDataGridViewTextBoxColumn.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.trkColorDataGridViewTextBoxColumn.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        '
        'trkLWidthDataGridViewComboBoxColumn
        '
        Me.trkLWidthDataGridViewComboBoxColumn.DataPropertyName = "LWidth"
        Me.trkLWidthDataGridViewComboBoxColumn.DataSource = Me.LineWidthBindingSource
        Me.trkLWidthDataGridViewComboBoxColumn.DisplayMember = "Num"
        Me.trkLWidthDataGridViewComboBoxColumn.DisplayStyleForCurrentCellOnly = True
        Me.trkLWidthDataGridViewComboBoxColumn.DropDownWidth = 80
        resources.ApplyResources(Me.trkLWidthDataGridViewComboBoxColumn, "trkLWidthDataGridViewComboBoxColumn")
        Me.trkLWidthDataGridViewComboBoxColumn.Name = "trkLWidthDataGridViewComboBoxColumn"
        Me.trkLWidthDataGridViewComboBoxColumn.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.trkLWidthDataGridViewComboBoxColumn.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        Me.trkLWidthDataGridViewComboBoxColumn.ValueMember = "Num"
        '
        'LineWidthBindingSource
        '
        Me.LineWidthBindingSource.AllowNew = True
        Me.LineWidthBindingSource.DataMember = "LineWidth"
        Me.LineWidthBindingSource.DataSource = Me.Dataset11
        '
        'LPattern
        '
        Me.LPattern.DataPropertyName = "LPattern"
        Me.LPattern.DataSource = Me.LinePatternBindingSource
        Me.LPattern.DisplayMember = "Pattern"
        Me.LPattern.DisplayStyleForCurrentCellOnly = True
        Me.LPattern.DropDownWidth = 150
        resources.ApplyResources(Me.LPattern, "LPattern")
        Me.LPattern.Name = "LPattern"
        Me.LPattern.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        Me.LPattern.ValueMember = "Pattern"
        '
        'LinePatternBindingSource
        '
        Me.LinePatternBindingSource.AllowNew = True
        Me.LinePatternBindingSource.DataMember = "LinePattern"
        Me.LinePatternBindingSource.DataSource = Me.Dataset11
        '
        'trkEndPosBitmapDataGridViewTextBoxColumn
        '
        Me.trkEndPosBitmapDataGridViewTextBoxColumn.DataPropertyName = "EndPosBitmap"
        resources.ApplyResources(Me.trkEndPosBitmapDataGridViewTextBoxColumn, "trkEndPosBitmapDataGridViewTextBoxColumn")
        Me.trkEndPosBitmapDataGridViewTextBoxColumn.Name = "trkEndPosBitmapDataGridViewTextBoxColumn"
        Me.trkEndPosBitmapDataGridViewTextBoxColumn.ReadOnly = True
        '
        'trkEndPosBitmapDataGridViewImageColumn
        '
        resources.ApplyResources(Me.trkEndPosBitmapDataGridViewImageColumn, "trkEndPosBitmapDataGridViewImageColumn")
        Me.trkEndPosBitmapDataGridViewImageColumn.Name = "trkEndPosBitmapDataGridViewImageColumn"
        Me.trkEndPosBitmapDataGridViewImageColumn.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        '
        'trkFontFamilyDataGridViewTextBoxColumn
        '
        Me.trkFontFamilyDataGridViewTextBoxColumn.DataPropertyName = "FontFamily"
        resources.ApplyResources(Me.trkFontFamilyDataGridViewTextBoxColumn, "trkFontFamilyDataGridViewTextBoxColumn")
        Me.trkFontFamilyDataGridViewTextBoxColumn.Name = "trkFontFamilyDataGridViewTextBoxColumn"
        Me.trkFontFamilyDataGridViewTextBoxColumn.ReadOnly = True
        '
        'trkFontSizeDataGridViewTextBoxColumn
        '
        Me.trkFontSizeDataGridViewTextBoxColumn.DataPropertyName = "FontSize"
        resources.ApplyResources(Me.trkFontSizeDataGridViewTextBoxColumn, "trkFontSizeDataGridViewTextBoxColumn")
        Me.trkFontSizeDataGridViewTextBoxColumn.Name = "trkFontSizeDataGridViewTextBoxColumn"
        Me.trkFontSizeDataGridViewTextBoxColumn.ReadOnly = True
        '
        'trkFontBoldDataGridViewCheckBoxColumn
        '
        Me.trkFontBoldDataGridViewCheckBoxColumn.DataPropertyName = "FontBold"
        resources.ApplyResources(Me.trkFontBoldDataGridViewCheckBoxColumn, "trkFontBoldDataGridViewCheckBoxColumn")
        Me.trkFontBoldDataGridViewCheckBoxColumn.Name = "trkFontBoldDataGridViewCheckBoxColumn"
        Me.trkFontBoldDataGridViewCheckBoxColumn.ReadOnly = True
        Me.trkFontBoldDataGridViewCheckBoxColumn.ThreeState = True
        '
        'trkFontItalicDataGridViewCheckBoxColumn
        '
        Me.trkFontItalicDataGridViewCheckBoxColumn.DataPropertyName = "FontItalic"
        resources.ApplyResources(Me.trkFontItalicDataGridViewCheckBoxColumn, "trkFontItalicDataGridViewCheckBoxColumn")
        Me.trkFontItalicDataGridViewCheckBoxColumn.Name = "trkFontItalicDataGridViewCheckBoxColumn"
        Me.trkFontItalicDataGridViewCheckBoxColumn.ReadOnly = True
        Me.trkFontItalicDataGridViewCheckBoxColumn.ThreeState = True
        '
        'trkFontColorDataGridViewTextBoxColumn
        '
        Me.trkFontColorDataGridViewTextBoxColumn.DataPropertyName = "FontColor"
        resources.ApplyResources(Me.trkFontColorDataGridViewTextBoxColumn, "trkFontColorDataGridViewTextBoxColumn")
        Me.trkFontColorDataGridViewTextBoxColumn.Name = "trkFontColorDataGridViewTextBoxColumn"
        Me.trkFontColorDataGridViewTextBoxColumn.ReadOnly = True
        '
        'trkFontDataGridViewTextBoxColumn
        '
        resources.ApplyResources(Me.trkFontDataGridViewTextBoxColumn, "trkFontDataGridViewTextBoxColumn")
        Me.trkFontDataGridViewTextBoxColumn.Name = "trkFontDataGridViewTextBoxColumn"
        Me.trkFontDataGridViewTextBoxColumn.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.trkFontDataGridViewTextBoxColumn.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        '
        'trkProxCircleColorDataGridViewTextBoxColumn
        '
        Me.trkProxCircleColorDataGridViewTextBoxColumn.DataPropertyName = "ProxCircleColor"
        resources.ApplyResources(Me.trkProxCircleColorDataGridViewTextBoxColumn, "trkProxCircleColorDataGridViewTextBoxColumn")
        Me.trkProxCircleColorDataGridViewTextBoxColumn.Name = "trkProxCircleColorDataGridViewTextBoxColumn"
        Me.trkProxCircleColorDataGridViewTextBoxColumn.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.trkProxCircleColorDataGridViewTextBoxColumn.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        '
        'trkProxCircleOpacityDataGridViewTextBoxColumn
        '
        Me.trkProxCircleOpacityDataGridViewTextBoxColumn.DataPropertyName = "ProxCircleOpacity"
        resources.ApplyResources(Me.trkProxCircleOpacityDataGridViewTextBoxColumn, "trkProxCircleOpacityDataGridViewTextBoxColumn")
        Me.trkProxCircleOpacityDataGridViewTextBoxColumn.Name = "trkProxCircleOpacityDataGridViewTextBoxColumn"
        '
        'trkProxCircleWidthDataGridViewTextBoxColumn
        '
        Me.trkProxCircleWidthDataGridViewTextBoxColumn.DataPropertyName = "ProxCircleWidthMeters"
        resources.ApplyResources(Me.trkProxCircleWidthDataGridViewTextBoxColumn, "trkProxCircleWidthDataGridViewTextBoxColumn")
        Me.trkProxCircleWidthDataGridViewTextBoxColumn.Name = "trkProxCircleWidthDataGridViewTextBoxColumn"
        '
        'trkBandColorDataGridViewTextBoxColumn
        '
        Me.trkBandColorDataGridViewTextBoxColumn.DataPropertyName = "BandColor"
        resources.ApplyResources(Me.trkBandColorDataGridViewTextBoxColumn, "trkBandColorDataGridViewTextBoxColumn")
        Me.trkBandColorDataGridViewTextBoxColumn.Name = "trkBandColorDataGridViewTextBoxColumn"
        Me.trkBandColorDataGridViewTextBoxColumn.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.trkBandColorDataGridViewTextBoxColumn.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        '
        'trkBandOpacityDataGridViewTextBoxColumn
        '
        Me.trkBandOpacityDataGridViewTextBoxColumn.DataPropertyName = "BandOpacity"
        resources.ApplyResources(Me.trkBandOpacityDataGridViewTextBoxColumn, "trkBandOpacityDataGridViewTextBoxColumn")
        Me.trkBandOpacityDataGridViewTextBoxColumn.Name = "trkBandOpacityDataGridViewTextBoxColumn"
        '
        'trkBandWidthDataGridViewTextBoxColumn
        '
        Me.trkBandWidthDataGridViewTextBoxColumn.DataPropertyName = "BandWidthMeters"
        resources.ApplyResources(Me.trkBandWidthDataGridViewTextBoxColumn, "trkBandWidthDataGridViewTextBoxColumn")
        Me.trkBandWidthDataGridViewTextBoxColumn.Name = "trkBandWidthDataGridViewTextBoxColumn"
        Me.trkBandWidthDataGridViewTextBoxColumn.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        '
        'trkBearingLineColorDataGridViewTextBoxColumn
        '
        Me.trkBearingLineColorDataGridViewTextBoxColumn.DataPropertyName = "BearingLineColor"
        resources.ApplyResources(Me.trkBearingLineColorDataGridViewTextBoxColumn, "trkBearingLineColorDataGridViewTextBoxColumn")
        Me.trkBearingLineColorDataGridViewTextBoxColumn.Name = "trkBearingLineColorDataGridViewTextBoxColumn"
        Me.trkBearingLineColorDataGridViewTextBoxColumn.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        '
        'trkBearingLineWidthDataGridViewComboBoxColumn
        '
        Me.trkBearingLineWidthDataGridViewComboBoxColumn.DataPropertyName = "BearingLineWidth"
        Me.trkBearingLineWidthDataGridViewComboBoxColumn.DataSource = Me.BearingLineWidthBindingSource
        Me.trkBearingLineWidthDataGridViewComboBoxColumn.DisplayMember = "Num"
        Me.trkBearingLineWidthDataGridViewComboBoxColumn.DisplayStyleForCurrentCellOnly = True
        Me.trkBearingLineWidthDataGridViewComboBoxColumn.DropDownWidth = 80
        resources.ApplyResources(Me.trkBearingLineWidthDataGridViewComboBoxColumn, "trkBearingLineWidthDataGridViewComboBoxColumn")
        Me.trkBearingLineWidthDataGridViewComboBoxColumn.Name = "trkBearingLineWidthDataGridViewComboBoxColumn"
        Me.trkBearingLineWidthDataGridViewComboBoxColumn.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        Me.trkBearingLineWidthDataGridViewComboBoxColumn.ValueMember = "Num"
        '
        'BearingLineWidthBindingSource
        '
        Me.BearingLineWidthBindingSource.AllowNew = True
        Me.BearingLineWidthBindingSource.DataMember = "LineWidth"
        Me.BearingLineWidthBindingSource.DataSource = Me.Dataset11
        '
        'trkTextShiftXDataGridViewTextBoxColumn
        '
        Me.trkTextShiftXDataGridViewTextBoxColumn.DataPropertyName = "TextShiftX"
        resources.ApplyResources(Me.trkTextShiftXDataGridViewTextBoxColumn, "trkTextShiftXDataGridViewTextBoxColumn")
        Me.trkTextShiftXDataGridViewTextBoxColumn.Name = "trkTextShiftXDataGridViewTextBoxColumn"
        '
        'trkTextShiftYDataGridViewTextBoxColumn
        '
        Me.trkTextShiftYDataGridViewTextBoxColumn.DataPropertyName = "TextShiftY"
        resources.ApplyResources(Me.trkTextShiftYDataGridViewTextBoxColumn, "trkTextShiftYDataGridViewTextBoxColumn")
        Me.trkTextShiftYDataGridViewTextBoxColumn.Name = "trkTextShiftYDataGridViewTextBoxColumn"
        '
        'trkTextRotationDataGridViewTextBoxColumn
        '
        Me.trkTextRotationDataGridViewTextBoxColumn.DataPropertyName = "TextRotation"
        resources.ApplyResources(Me.trkTextRotationDataGridViewTextBoxColumn, "trkTextRotationDataGridViewTextBoxColumn")
        Me.trkTextRotationDataGridViewTextBoxColumn.Name = "trkTextRotationDataGridViewTextBoxColumn"
        '
        'trkNumSegsDataGridViewTextBoxColumn
        '
        Me.trkNumSegsDataGridViewTextBoxColumn.DataPropertyName = "NumSegs"
        resources.ApplyResources(Me.trkNumSegsDataGridViewTextBoxColumn, "trkNumSegsDataGridViewTextBoxColumn")
        Me.trkNumSegsDataGridViewTextBoxColumn.Name = "trkNumSegsDataGridViewTextBoxColumn"
        Me.trkNumSegsDataGridViewTextBoxColumn.ReadOnly = True
        '
        'trkNumPointsDataGridViewTextBoxColumn
        '
        Me.trkNumPointsDataGridViewTextBoxColumn.DataPropertyName = "NumPoints"
        resources.ApplyResources(Me.trkNumPointsDataGridViewTextBoxColumn, "trkNumPointsDataGridViewTextBoxColumn")
        Me.trkNumPointsDataGridViewTextBoxColumn.Name = "trkNumPointsDataGridViewTextBoxColumn"
        Me.trkNumPointsDataGridViewTextBoxColumn.ReadOnly = True
        '
        'ContextMenuStrip1
        '
        Me.ContextMenuStrip1.ImageScalingSize = New System.Drawing.Size(20, 20)
        Me.ContextMenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.SelectAllToolStripMenuItem, Me.UnselectAllToolStripMenuItem, Me.SelectHighlightedToolStripMenuItem, Me.UnselectHighlightedToolStripMenuItem, Me.ToolStripSeparator9, Me.OpenLinkToolStripMenuItem, Me.ShowPropertiesToolStripMenuItem, Me.ToolStripSeparator0, Me.StatisticsToolStripMenuItem, Me.GraphsToolStripMenuItem, Me.ExportDataToolStripMenuItem, Me.ToolStripSeparator7, Me.AltitudesTimesToolStripMenuItem, Me.AltitudesTimesForSelectedToolStripMenuItem, Me.OptimizeTrackToolStripMenuItem, Me.OptimizeTrackForSelectedToolStripMenuItem, Me.ToolStripSeparator1, Me.DuplicateTrackToolStripMenuItem, Me.InvertTrackToolStripMenuItem, Me.MergeSegmentsToolStripMenuItem, Me.AddToJoinTrackToolStripMenuItem, Me.ToolStripSeparator4, Me.DefaultGridLayoutToolStripMenuItem, Me.GridPrintToolStripMenuItem, Me.GridExportToolStripMenuItem})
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
        'ToolStripSeparator0
        '
        Me.ToolStripSeparator0.Name = "ToolStripSeparator0"
        resources.ApplyResources(Me.ToolStripSeparator0, "ToolStripSeparator0")
        '
        'StatisticsToolStripMenuItem
        '
        Me.StatisticsToolStripMenuItem.Image = My.Resources.imgMap.ContextStat
        resources.ApplyResources(Me.StatisticsToolStripMenuItem, "StatisticsToolStripMenuItem")
        Me.StatisticsToolStripMenuItem.Name = "StatisticsToolStripMenuItem"
        '
        'GraphsToolStripMenuItem
        '
        Me.GraphsToolStripMenuItem.Image = My.Resources.imgMap.ContextGraph
        resources.ApplyResources(Me.GraphsToolStripMenuItem, "GraphsToolStripMenuItem")
        Me.GraphsToolStripMenuItem.Name = "GraphsToolStripMenuItem"
        '
        'ExportDataToolStripMenuItem
        '
        Me.ExportDataToolStripMenuItem.Image = My.Resources.imgMap.ContextExportData
        resources.ApplyResources(Me.ExportDataToolStripMenuItem, "ExportDataToolStripMenuItem")
        Me.ExportDataToolStripMenuItem.Name = "ExportDataToolStripMenuItem"
        '
        'ToolStripSeparator7
        '
        Me.ToolStripSeparator7.Name = "ToolStripSeparator7"
        resources.ApplyResources(Me.ToolStripSeparator7, "ToolStripSeparator7")
        '
        'AltitudesTimesToolStripMenuItem
        '
        Me.AltitudesTimesToolStripMenuItem.Image = My.Resources.imgMap.ContextSetTime
        resources.ApplyResources(Me.AltitudesTimesToolStripMenuItem, "AltitudesTimesToolStripMenuItem")
        Me.AltitudesTimesToolStripMenuItem.Name = "AltitudesTimesToolStripMenuItem"
        '
        'AltitudesTimesForSelectedToolStripMenuItem
        '
        Me.AltitudesTimesForSelectedToolStripMenuItem.Image = My.Resources.imgMap.ContextSetTimeSelected
        resources.ApplyResources(Me.AltitudesTimesForSelectedToolStripMenuItem, "AltitudesTimesForSelectedToolStripMenuItem")
        Me.AltitudesTimesForSelectedToolStripMenuItem.Name = "AltitudesTimesForSelectedToolStripMenuItem"
        '
        'OptimizeTrackToolStripMenuItem
        '
        Me.OptimizeTrackToolStripMenuItem.Image = My.Resources.imgMap.ContextOptimize
        resources.ApplyResources(Me.OptimizeTrackToolStripMenuItem, "OptimizeTrackToolStripMenuItem")
        Me.OptimizeTrackToolStripMenuItem.Name = "OptimizeTrackToolStripMenuItem"
        '
        'OptimizeTrackForSelectedToolStripMenuItem
        '
        Me.OptimizeTrackForSelectedToolStripMenuItem.Image = My.Resources.imgMap.ContextOptimizeSelected
        resources.ApplyResources(Me.OptimizeTrackForSelectedToolStripMenuItem, "OptimizeTrackForSelectedToolStripMenuItem")
        Me.OptimizeTrackForSelectedToolStripMenuItem.Name = "OptimizeTrackForSelectedToolStripMenuItem"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        resources.ApplyResources(Me.ToolStripSeparator1, "ToolStripSeparator1")
        '
        'DuplicateTrackToolStripMenuItem
        '
        Me.DuplicateTrackToolStripMenuItem.Image = My.Resources.imgMap.ContextCopy
        resources.ApplyResources(Me.DuplicateTrackToolStripMenuItem, "DuplicateTrackToolStripMenuItem")
        Me.DuplicateTrackToolStripMenuItem.Name = "DuplicateTrackToolStripMenuItem"
        '
        'InvertTrackToolStripMenuItem
        '
        Me.InvertTrackToolStripMenuItem.Image = My.Resources.imgMap.ContextInvert
        resources.ApplyResources(Me.InvertTrackToolStripMenuItem, "InvertTrackToolStripMenuItem")
        Me.InvertTrackToolStripMenuItem.Name = "InvertTrackToolStripMenuItem"
        '
        'MergeSegmentsToolStripMenuItem
        '
        Me.MergeSegmentsToolStripMenuItem.Image = My.Resources.imgMap.ContextMergeSegments
        resources.ApplyResources(Me.MergeSegmentsToolStripMenuItem, "MergeSegmentsToolStripMenuItem")
        Me.MergeSegmentsToolStripMenuItem.Name = "MergeSegmentsToolStripMenuItem"
        '
        'AddToJoinTrackToolStripMenuItem
        '
        Me.AddToJoinTrackToolStripMenuItem.Image = My.Resources.imgMap.ContextAddJoin
        resources.ApplyResources(Me.AddToJoinTrackToolStripMenuItem, "AddToJoinTrackToolStripMenuItem")
        Me.AddToJoinTrackToolStripMenuItem.Name = "AddToJoinTrackToolStripMenuItem"
        '
        'ToolStripSeparator4
        '
        Me.ToolStripSeparator4.Name = "ToolStripSeparator4"
        resources.ApplyResources(Me.ToolStripSeparator4, "ToolStripSeparator4")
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
        'TracksBindingSource
        '
        Me.TracksBindingSource.DataMember = "Tracks"
        Me.TracksBindingSource.DataSource = Me.Dataset11
        '
        'grdTrackPoints
        '
        Me.grdTrackPoints.AllowUserToAddRows = False
        Me.grdTrackPoints.AllowUserToOrderColumns = True
        Me.grdTrackPoints.AutoGenerateColumns = False
        resources.ApplyResources(Me.grdTrackPoints, "grdTrackPoints")
        Me.grdTrackPoints.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.grdTrackPoints.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.trkpntIndexFilDataGridViewTextBoxColumn, Me.trkpntIndexTrkDataGridViewTextBoxColumn, Me.trkpntSegmentNumberDataGridViewTextBoxColumn, Me.trkpntPointNumberDataGridViewTextBoxColumn, Me.trkpntNameDataGridViewTextBoxColumn, Me.trkpntSelectedDataGridViewCheckBoxColumn, Me.trkpntDescriptionDataGridViewTextBoxColumn, Me.trkpntCommentDataGridViewTextBoxColumn, Me.trkpntSourceDataGridViewTextBoxColumn, Me.trkpntLinkDataGridViewTextBoxColumn, Me.trkpntSymbolDataGridViewTextBoxColumn, Me.trkpntTypeDataGridViewTextBoxColumn, Me.trkpntLongitudeRadDataGridViewTextBoxColumn, Me.trkpntLatitudeRadDataGridViewTextBoxColumn, Me.trkpntCoordinatesDataGridViewCustomComboColumn, Me.trkpntElevationDataGridViewTextBoxColumn, Me.trkpntDatetimeDataGridViewTextBoxColumn, Me.trkpntMagVarDataGridViewTextBoxColumn, Me.trkpntGeoidHeightDataGridViewTextBoxColumn, Me.trkpntFixDataGridViewTextBoxColumn, Me.trkpntSatDataGridViewTextBoxColumn, Me.trkpntHDopDataGridViewTextBoxColumn, Me.trkpntVDopDataGridViewTextBoxColumn, Me.trkpntPDopDataGridViewTextBoxColumn, Me.trkpntAgeofDgpsDataDataGridViewTextBoxColumn, Me.trkpntDgpsIdDataGridViewTextBoxColumn, Me.trkpntATempDataGridViewTextBoxColumn, Me.trkpntWTempDataGridViewTextBoxColumn, Me.trkpntDepthDataGridViewTextBoxColumn, Me.trkpntHRDataGridViewTextBoxColumn, Me.trkpntCadDataGridViewTextBoxColumn, Me.trkpntSpeedDataGridViewTextBoxColumn, Me.trkpntCourseDataGridViewTextBoxColumn, Me.trkpntBearingDataGridViewTextBoxColumn})
        Me.grdTrackPoints.ContextMenuStrip = Me.ContextMenuStrip2
        Me.grdTrackPoints.Cursor = System.Windows.Forms.Cursors.Default
        Me.grdTrackPoints.DataSource = Me.TrackPointsBindingSource
        Me.grdTrackPoints.Name = "grdTrackPoints"
        Me.grdTrackPoints.RowTemplate.Height = 24
        Me.grdTrackPoints.ScalePercent = 100
        Me.grdTrackPoints.Theme = "light"
        '
        'trkpntIndexFilDataGridViewTextBoxColumn
        '
        Me.trkpntIndexFilDataGridViewTextBoxColumn.DataPropertyName = "IndexFil"
        Me.trkpntIndexFilDataGridViewTextBoxColumn.Frozen = True
        resources.ApplyResources(Me.trkpntIndexFilDataGridViewTextBoxColumn, "trkpntIndexFilDataGridViewTextBoxColumn")
        Me.trkpntIndexFilDataGridViewTextBoxColumn.Name = "trkpntIndexFilDataGridViewTextBoxColumn"
        Me.trkpntIndexFilDataGridViewTextBoxColumn.ReadOnly = True
        '
        'trkpntIndexTrkDataGridViewTextBoxColumn
        '
        Me.trkpntIndexTrkDataGridViewTextBoxColumn.DataPropertyName = "IndexTrk"
        Me.trkpntIndexTrkDataGridViewTextBoxColumn.Frozen = True
        resources.ApplyResources(Me.trkpntIndexTrkDataGridViewTextBoxColumn, "trkpntIndexTrkDataGridViewTextBoxColumn")
        Me.trkpntIndexTrkDataGridViewTextBoxColumn.Name = "trkpntIndexTrkDataGridViewTextBoxColumn"
        Me.trkpntIndexTrkDataGridViewTextBoxColumn.ReadOnly = True
        '
        'trkpntSegmentNumberDataGridViewTextBoxColumn
        '
        Me.trkpntSegmentNumberDataGridViewTextBoxColumn.DataPropertyName = "SegmentNumber"
        Me.trkpntSegmentNumberDataGridViewTextBoxColumn.Frozen = True
        resources.ApplyResources(Me.trkpntSegmentNumberDataGridViewTextBoxColumn, "trkpntSegmentNumberDataGridViewTextBoxColumn")
        Me.trkpntSegmentNumberDataGridViewTextBoxColumn.Name = "trkpntSegmentNumberDataGridViewTextBoxColumn"
        Me.trkpntSegmentNumberDataGridViewTextBoxColumn.ReadOnly = True
        '
        'trkpntPointNumberDataGridViewTextBoxColumn
        '
        Me.trkpntPointNumberDataGridViewTextBoxColumn.DataPropertyName = "PointNumber"
        Me.trkpntPointNumberDataGridViewTextBoxColumn.Frozen = True
        resources.ApplyResources(Me.trkpntPointNumberDataGridViewTextBoxColumn, "trkpntPointNumberDataGridViewTextBoxColumn")
        Me.trkpntPointNumberDataGridViewTextBoxColumn.Name = "trkpntPointNumberDataGridViewTextBoxColumn"
        Me.trkpntPointNumberDataGridViewTextBoxColumn.ReadOnly = True
        '
        'trkpntNameDataGridViewTextBoxColumn
        '
        Me.trkpntNameDataGridViewTextBoxColumn.DataPropertyName = "Name"
        resources.ApplyResources(Me.trkpntNameDataGridViewTextBoxColumn, "trkpntNameDataGridViewTextBoxColumn")
        Me.trkpntNameDataGridViewTextBoxColumn.Name = "trkpntNameDataGridViewTextBoxColumn"
        '
        'trkpntSelectedDataGridViewCheckBoxColumn
        '
        Me.trkpntSelectedDataGridViewCheckBoxColumn.DataPropertyName = "Selected"
        resources.ApplyResources(Me.trkpntSelectedDataGridViewCheckBoxColumn, "trkpntSelectedDataGridViewCheckBoxColumn")
        Me.trkpntSelectedDataGridViewCheckBoxColumn.Name = "trkpntSelectedDataGridViewCheckBoxColumn"
        Me.trkpntSelectedDataGridViewCheckBoxColumn.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        '
        'trkpntDescriptionDataGridViewTextBoxColumn
        '
        Me.trkpntDescriptionDataGridViewTextBoxColumn.DataPropertyName = "Description"
        resources.ApplyResources(Me.trkpntDescriptionDataGridViewTextBoxColumn, "trkpntDescriptionDataGridViewTextBoxColumn")
        Me.trkpntDescriptionDataGridViewTextBoxColumn.Name = "trkpntDescriptionDataGridViewTextBoxColumn"
        '
        'trkpntCommentDataGridViewTextBoxColumn
        '
        Me.trkpntCommentDataGridViewTextBoxColumn.DataPropertyName = "Comment"
        resources.ApplyResources(Me.trkpntCommentDataGridViewTextBoxColumn, "trkpntCommentDataGridViewTextBoxColumn")
        Me.trkpntCommentDataGridViewTextBoxColumn.Name = "trkpntCommentDataGridViewTextBoxColumn"
        '
        'trkpntSourceDataGridViewTextBoxColumn
        '
        Me.trkpntSourceDataGridViewTextBoxColumn.DataPropertyName = "Source"
        resources.ApplyResources(Me.trkpntSourceDataGridViewTextBoxColumn, "trkpntSourceDataGridViewTextBoxColumn")
        Me.trkpntSourceDataGridViewTextBoxColumn.Name = "trkpntSourceDataGridViewTextBoxColumn"
        '
        'trkpntLinkDataGridViewTextBoxColumn
        '
        Me.trkpntLinkDataGridViewTextBoxColumn.DataPropertyName = "Link"
        resources.ApplyResources(Me.trkpntLinkDataGridViewTextBoxColumn, "trkpntLinkDataGridViewTextBoxColumn")
        Me.trkpntLinkDataGridViewTextBoxColumn.Name = "trkpntLinkDataGridViewTextBoxColumn"
        '
        'trkpntSymbolDataGridViewTextBoxColumn
        '
        Me.trkpntSymbolDataGridViewTextBoxColumn.DataPropertyName = "Symbol"
        resources.ApplyResources(Me.trkpntSymbolDataGridViewTextBoxColumn, "trkpntSymbolDataGridViewTextBoxColumn")
        Me.trkpntSymbolDataGridViewTextBoxColumn.Name = "trkpntSymbolDataGridViewTextBoxColumn"
        Me.trkpntSymbolDataGridViewTextBoxColumn.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.trkpntSymbolDataGridViewTextBoxColumn.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        '
        'trkpntTypeDataGridViewTextBoxColumn
        '
        Me.trkpntTypeDataGridViewTextBoxColumn.DataPropertyName = "Type"
        resources.ApplyResources(Me.trkpntTypeDataGridViewTextBoxColumn, "trkpntTypeDataGridViewTextBoxColumn")
        Me.trkpntTypeDataGridViewTextBoxColumn.Name = "trkpntTypeDataGridViewTextBoxColumn"
        '
        'trkpntLongitudeRadDataGridViewTextBoxColumn
        '
        Me.trkpntLongitudeRadDataGridViewTextBoxColumn.DataPropertyName = "LongitudeRad"
        resources.ApplyResources(Me.trkpntLongitudeRadDataGridViewTextBoxColumn, "trkpntLongitudeRadDataGridViewTextBoxColumn")
        Me.trkpntLongitudeRadDataGridViewTextBoxColumn.Name = "trkpntLongitudeRadDataGridViewTextBoxColumn"
        Me.trkpntLongitudeRadDataGridViewTextBoxColumn.ReadOnly = True
        '
        'trkpntLatitudeRadDataGridViewTextBoxColumn
        '
        Me.trkpntLatitudeRadDataGridViewTextBoxColumn.DataPropertyName = "LatitudeRad"
        resources.ApplyResources(Me.trkpntLatitudeRadDataGridViewTextBoxColumn, "trkpntLatitudeRadDataGridViewTextBoxColumn")
        Me.trkpntLatitudeRadDataGridViewTextBoxColumn.Name = "trkpntLatitudeRadDataGridViewTextBoxColumn"
        Me.trkpntLatitudeRadDataGridViewTextBoxColumn.ReadOnly = True
        '
        'trkpntCoordinatesDataGridViewCustomComboColumn
        '
        Me.trkpntCoordinatesDataGridViewCustomComboColumn.DataPropertyName = "Coordinates"
        resources.ApplyResources(Me.trkpntCoordinatesDataGridViewCustomComboColumn, "trkpntCoordinatesDataGridViewCustomComboColumn")
        Me.trkpntCoordinatesDataGridViewCustomComboColumn.Name = "trkpntCoordinatesDataGridViewCustomComboColumn"
        '
        'trkpntElevationDataGridViewTextBoxColumn
        '
        Me.trkpntElevationDataGridViewTextBoxColumn.DataPropertyName = "Elevation"
        DataGridViewCellStyle1.Format = "N1"
        Me.trkpntElevationDataGridViewTextBoxColumn.DefaultCellStyle = DataGridViewCellStyle1
        resources.ApplyResources(Me.trkpntElevationDataGridViewTextBoxColumn, "trkpntElevationDataGridViewTextBoxColumn")
        Me.trkpntElevationDataGridViewTextBoxColumn.Name = "trkpntElevationDataGridViewTextBoxColumn"
        '
        'trkpntDatetimeDataGridViewTextBoxColumn
        '
        Me.trkpntDatetimeDataGridViewTextBoxColumn.DataPropertyName = "Datetime"
        DataGridViewCellStyle2.Format = "G"
        DataGridViewCellStyle2.NullValue = Nothing
        Me.trkpntDatetimeDataGridViewTextBoxColumn.DefaultCellStyle = DataGridViewCellStyle2
        resources.ApplyResources(Me.trkpntDatetimeDataGridViewTextBoxColumn, "trkpntDatetimeDataGridViewTextBoxColumn")
        Me.trkpntDatetimeDataGridViewTextBoxColumn.Name = "trkpntDatetimeDataGridViewTextBoxColumn"
        '
        'trkpntMagVarDataGridViewTextBoxColumn
        '
        Me.trkpntMagVarDataGridViewTextBoxColumn.DataPropertyName = "MagVar"
        resources.ApplyResources(Me.trkpntMagVarDataGridViewTextBoxColumn, "trkpntMagVarDataGridViewTextBoxColumn")
        Me.trkpntMagVarDataGridViewTextBoxColumn.Name = "trkpntMagVarDataGridViewTextBoxColumn"
        Me.trkpntMagVarDataGridViewTextBoxColumn.ReadOnly = True
        '
        'trkpntGeoidHeightDataGridViewTextBoxColumn
        '
        Me.trkpntGeoidHeightDataGridViewTextBoxColumn.DataPropertyName = "GeoidHeight"
        resources.ApplyResources(Me.trkpntGeoidHeightDataGridViewTextBoxColumn, "trkpntGeoidHeightDataGridViewTextBoxColumn")
        Me.trkpntGeoidHeightDataGridViewTextBoxColumn.Name = "trkpntGeoidHeightDataGridViewTextBoxColumn"
        Me.trkpntGeoidHeightDataGridViewTextBoxColumn.ReadOnly = True
        '
        'trkpntFixDataGridViewTextBoxColumn
        '
        Me.trkpntFixDataGridViewTextBoxColumn.DataPropertyName = "Fix"
        resources.ApplyResources(Me.trkpntFixDataGridViewTextBoxColumn, "trkpntFixDataGridViewTextBoxColumn")
        Me.trkpntFixDataGridViewTextBoxColumn.Name = "trkpntFixDataGridViewTextBoxColumn"
        Me.trkpntFixDataGridViewTextBoxColumn.ReadOnly = True
        '
        'trkpntSatDataGridViewTextBoxColumn
        '
        Me.trkpntSatDataGridViewTextBoxColumn.DataPropertyName = "Sat"
        resources.ApplyResources(Me.trkpntSatDataGridViewTextBoxColumn, "trkpntSatDataGridViewTextBoxColumn")
        Me.trkpntSatDataGridViewTextBoxColumn.Name = "trkpntSatDataGridViewTextBoxColumn"
        Me.trkpntSatDataGridViewTextBoxColumn.ReadOnly = True
        '
        'trkpntHDopDataGridViewTextBoxColumn
        '
        Me.trkpntHDopDataGridViewTextBoxColumn.DataPropertyName = "HDop"
        resources.ApplyResources(Me.trkpntHDopDataGridViewTextBoxColumn, "trkpntHDopDataGridViewTextBoxColumn")
        Me.trkpntHDopDataGridViewTextBoxColumn.Name = "trkpntHDopDataGridViewTextBoxColumn"
        Me.trkpntHDopDataGridViewTextBoxColumn.ReadOnly = True
        '
        'trkpntVDopDataGridViewTextBoxColumn
        '
        Me.trkpntVDopDataGridViewTextBoxColumn.DataPropertyName = "VDop"
        resources.ApplyResources(Me.trkpntVDopDataGridViewTextBoxColumn, "trkpntVDopDataGridViewTextBoxColumn")
        Me.trkpntVDopDataGridViewTextBoxColumn.Name = "trkpntVDopDataGridViewTextBoxColumn"
        Me.trkpntVDopDataGridViewTextBoxColumn.ReadOnly = True
        '
        'trkpntPDopDataGridViewTextBoxColumn
        '
        Me.trkpntPDopDataGridViewTextBoxColumn.DataPropertyName = "PDop"
        resources.ApplyResources(Me.trkpntPDopDataGridViewTextBoxColumn, "trkpntPDopDataGridViewTextBoxColumn")
        Me.trkpntPDopDataGridViewTextBoxColumn.Name = "trkpntPDopDataGridViewTextBoxColumn"
        Me.trkpntPDopDataGridViewTextBoxColumn.ReadOnly = True
        '
        'trkpntAgeofDgpsDataDataGridViewTextBoxColumn
        '
        Me.trkpntAgeofDgpsDataDataGridViewTextBoxColumn.DataPropertyName = "AgeofDgpsData"
        resources.ApplyResources(Me.trkpntAgeofDgpsDataDataGridViewTextBoxColumn, "trkpntAgeofDgpsDataDataGridViewTextBoxColumn")
        Me.trkpntAgeofDgpsDataDataGridViewTextBoxColumn.Name = "trkpntAgeofDgpsDataDataGridViewTextBoxColumn"
        Me.trkpntAgeofDgpsDataDataGridViewTextBoxColumn.ReadOnly = True
        '
        'trkpntDgpsIdDataGridViewTextBoxColumn
        '
        Me.trkpntDgpsIdDataGridViewTextBoxColumn.DataPropertyName = "DgpsId"
        resources.ApplyResources(Me.trkpntDgpsIdDataGridViewTextBoxColumn, "trkpntDgpsIdDataGridViewTextBoxColumn")
        Me.trkpntDgpsIdDataGridViewTextBoxColumn.Name = "trkpntDgpsIdDataGridViewTextBoxColumn"
        Me.trkpntDgpsIdDataGridViewTextBoxColumn.ReadOnly = True
        '
        'trkpntATempDataGridViewTextBoxColumn
        '
        Me.trkpntATempDataGridViewTextBoxColumn.DataPropertyName = "ATemp"
        resources.ApplyResources(Me.trkpntATempDataGridViewTextBoxColumn, "trkpntATempDataGridViewTextBoxColumn")
        Me.trkpntATempDataGridViewTextBoxColumn.Name = "trkpntATempDataGridViewTextBoxColumn"
        Me.trkpntATempDataGridViewTextBoxColumn.ReadOnly = True
        '
        'trkpntWTempDataGridViewTextBoxColumn
        '
        Me.trkpntWTempDataGridViewTextBoxColumn.DataPropertyName = "WTemp"
        resources.ApplyResources(Me.trkpntWTempDataGridViewTextBoxColumn, "trkpntWTempDataGridViewTextBoxColumn")
        Me.trkpntWTempDataGridViewTextBoxColumn.Name = "trkpntWTempDataGridViewTextBoxColumn"
        Me.trkpntWTempDataGridViewTextBoxColumn.ReadOnly = True
        '
        'trkpntDepthDataGridViewTextBoxColumn
        '
        Me.trkpntDepthDataGridViewTextBoxColumn.DataPropertyName = "Depth"
        resources.ApplyResources(Me.trkpntDepthDataGridViewTextBoxColumn, "trkpntDepthDataGridViewTextBoxColumn")
        Me.trkpntDepthDataGridViewTextBoxColumn.Name = "trkpntDepthDataGridViewTextBoxColumn"
        Me.trkpntDepthDataGridViewTextBoxColumn.ReadOnly = True
        '
        'trkpntHRDataGridViewTextBoxColumn
        '
        Me.trkpntHRDataGridViewTextBoxColumn.DataPropertyName = "HR"
        resources.ApplyResources(Me.trkpntHRDataGridViewTextBoxColumn, "trkpntHRDataGridViewTextBoxColumn")
        Me.trkpntHRDataGridViewTextBoxColumn.Name = "trkpntHRDataGridViewTextBoxColumn"
        Me.trkpntHRDataGridViewTextBoxColumn.ReadOnly = True
        '
        'trkpntCadDataGridViewTextBoxColumn
        '
        Me.trkpntCadDataGridViewTextBoxColumn.DataPropertyName = "Cad"
        resources.ApplyResources(Me.trkpntCadDataGridViewTextBoxColumn, "trkpntCadDataGridViewTextBoxColumn")
        Me.trkpntCadDataGridViewTextBoxColumn.Name = "trkpntCadDataGridViewTextBoxColumn"
        Me.trkpntCadDataGridViewTextBoxColumn.ReadOnly = True
        '
        'trkpntSpeedDataGridViewTextBoxColumn
        '
        Me.trkpntSpeedDataGridViewTextBoxColumn.DataPropertyName = "Speed"
        DataGridViewCellStyle3.Format = "N1"
        Me.trkpntSpeedDataGridViewTextBoxColumn.DefaultCellStyle = DataGridViewCellStyle3
        resources.ApplyResources(Me.trkpntSpeedDataGridViewTextBoxColumn, "trkpntSpeedDataGridViewTextBoxColumn")
        Me.trkpntSpeedDataGridViewTextBoxColumn.Name = "trkpntSpeedDataGridViewTextBoxColumn"
        Me.trkpntSpeedDataGridViewTextBoxColumn.ReadOnly = True
        '
        'trkpntCourseDataGridViewTextBoxColumn
        '
        Me.trkpntCourseDataGridViewTextBoxColumn.DataPropertyName = "Course"
        DataGridViewCellStyle4.Format = "N1"
        Me.trkpntCourseDataGridViewTextBoxColumn.DefaultCellStyle = DataGridViewCellStyle4
        resources.ApplyResources(Me.trkpntCourseDataGridViewTextBoxColumn, "trkpntCourseDataGridViewTextBoxColumn")
        Me.trkpntCourseDataGridViewTextBoxColumn.Name = "trkpntCourseDataGridViewTextBoxColumn"
        Me.trkpntCourseDataGridViewTextBoxColumn.ReadOnly = True
        '
        'trkpntBearingDataGridViewTextBoxColumn
        '
        Me.trkpntBearingDataGridViewTextBoxColumn.DataPropertyName = "Bearing"
        DataGridViewCellStyle5.Format = "N1"
        Me.trkpntBearingDataGridViewTextBoxColumn.DefaultCellStyle = DataGridViewCellStyle5
        resources.ApplyResources(Me.trkpntBearingDataGridViewTextBoxColumn, "trkpntBearingDataGridViewTextBoxColumn")
        Me.trkpntBearingDataGridViewTextBoxColumn.Name = "trkpntBearingDataGridViewTextBoxColumn"
        Me.trkpntBearingDataGridViewTextBoxColumn.ReadOnly = True
        '
        'ContextMenuStrip2
        '
        Me.ContextMenuStrip2.ImageScalingSize = New System.Drawing.Size(20, 20)
        Me.ContextMenuStrip2.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.SelectAllToolStripMenuItem1, Me.UnselectAllToolStripMenuItem1, Me.SelectHighlightedToolStripMenuItem1, Me.UnselectHighlightedToolStripMenuItem1, Me.ToolStripSeparator10, Me.OpenLinkToolStripMenuItem1, Me.ShowPropertiesToolStripMenuItem1, Me.ToolStripSeparator3, Me.CopyCoordinatesToolStripMenuItem, Me.FindOnMapsToolStripMenuItem, Me.ToolStripSeparator8, Me.SetDemAltitudeToolStripMenuItem1, Me.SetDemAltitudeForSelectedToolStripMenuItem1, Me.ToolStripSeparator6, Me.NewSegmentToolStripMenuItem, Me.DivideTrackToolStripMenuItem, Me.ToolStripSeparator5, Me.DefaultGridLayoutToolStripMenuItem1, Me.GridPrintToolStripMenuItem1, Me.GridExportToolStripMenuItem1})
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
        'ToolStripSeparator6
        '
        Me.ToolStripSeparator6.Name = "ToolStripSeparator6"
        resources.ApplyResources(Me.ToolStripSeparator6, "ToolStripSeparator6")
        '
        'NewSegmentToolStripMenuItem
        '
        Me.NewSegmentToolStripMenuItem.Image = My.Resources.imgMap.ContextNewSegment
        resources.ApplyResources(Me.NewSegmentToolStripMenuItem, "NewSegmentToolStripMenuItem")
        Me.NewSegmentToolStripMenuItem.Name = "NewSegmentToolStripMenuItem"
        '
        'DivideTrackToolStripMenuItem
        '
        Me.DivideTrackToolStripMenuItem.Image = My.Resources.imgMap.ContextDivideTrack
        resources.ApplyResources(Me.DivideTrackToolStripMenuItem, "DivideTrackToolStripMenuItem")
        Me.DivideTrackToolStripMenuItem.Name = "DivideTrackToolStripMenuItem"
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
        'TrackPointsBindingSource
        '
        Me.TrackPointsBindingSource.DataMember = "Track Points"
        Me.TrackPointsBindingSource.DataSource = Me.TracksBindingSource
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
        'OpenFileDialog1
        '
        Me.OpenFileDialog1.FileName = "OpenFileDialog1"
        '
        'SymbolsBindingSource
        '
        Me.SymbolsBindingSource.AllowNew = True
        Me.SymbolsBindingSource.DataMember = "Symbols"
        Me.SymbolsBindingSource.DataSource = Me.Dataset11
        '
        'frmListTracks
        '
        resources.ApplyResources(Me, "$this")
        Me.Controls.Add(Me.cboColumn2)
        Me.Controls.Add(Me.txtFilter2)
        Me.Controls.Add(Me.cboColumn1)
        Me.Controls.Add(Me.lblFilter1)
        Me.Controls.Add(Me.txtFilter1)
        Me.Controls.Add(Me.SplitContainer1)
        Me.Controls.Add(Me.grpBottom)
        Me.Name = "frmListTracks"
        Me.ShowInTaskbar = False
        Me.SplitContainer1.Panel1.ResumeLayout(False)
        Me.SplitContainer1.Panel2.ResumeLayout(False)
        CType(Me.SplitContainer1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainer1.ResumeLayout(False)
        CType(Me.grdTracks, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ActivityBindingSource, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Dataset11, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ColoringAccordingToBindingSource, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LineWidthBindingSource, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LinePatternBindingSource, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.BearingLineWidthBindingSource, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ContextMenuStrip1.ResumeLayout(False)
        CType(Me.TracksBindingSource, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grdTrackPoints, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ContextMenuStrip2.ResumeLayout(False)
        CType(Me.TrackPointsBindingSource, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grpBottom.ResumeLayout(False)
        Me.grpBottom.PerformLayout()
        CType(Me.SymbolsBindingSource, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
