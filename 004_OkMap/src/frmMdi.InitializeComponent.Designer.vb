Partial Class frmMdi
    Inherits WinForm.FormPlus

    'NOTA: la procedura che segue è richiesta da Progettazione Windows Form
    'Può essere modificata in Progettazione Windows Form.  
    'Non modificarla nell'editor del codice.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmMdi))
        Me.OpenFileDialog1 = New System.Windows.Forms.OpenFileDialog()
        Me.pnlStatusbar = New System.Windows.Forms.Panel()
        Me.tabStatusbar = New WinForm.TabControlPlus()
        Me.tbpGeneral = New System.Windows.Forms.TabPage()
        Me.StatusStripGeneral = New System.Windows.Forms.StatusStrip()
        Me.stsLblNumWaypoints = New System.Windows.Forms.ToolStripStatusLabel()
        Me.stsLblNumRoutes = New System.Windows.Forms.ToolStripStatusLabel()
        Me.stsLblNumTracks = New System.Windows.Forms.ToolStripStatusLabel()
        Me.stsLblNumToponyms = New System.Windows.Forms.ToolStripStatusLabel()
        Me.stsLblNumPhotos = New System.Windows.Forms.ToolStripStatusLabel()
        Me.stsLblReceiveOkMapStatus = New System.Windows.Forms.ToolStripStatusLabel()
        Me.stsLblSendOkMapStatus = New System.Windows.Forms.ToolStripStatusLabel()
        Me.stsLblReceiveWebStatus = New System.Windows.Forms.ToolStripStatusLabel()
        Me.stsLblSendWebStatus = New System.Windows.Forms.ToolStripStatusLabel()
        Me.tbpCursor = New System.Windows.Forms.TabPage()
        Me.StatusStripCursor = New System.Windows.Forms.StatusStrip()
        Me.stsLblDimens = New System.Windows.Forms.ToolStripStatusLabel()
        Me.stsLblMouseX = New System.Windows.Forms.ToolStripStatusLabel()
        Me.stsLblMouseY = New System.Windows.Forms.ToolStripStatusLabel()
        Me.stsLblCoordinates = New System.Windows.Forms.ToolStripStatusLabel()
        Me.stsLblCoordinates2 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.stsLblCoordinates3 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.stsLblElevation = New System.Windows.Forms.ToolStripStatusLabel()
        Me.tbpMap = New System.Windows.Forms.TabPage()
        Me.StatusStripMap = New System.Windows.Forms.StatusStrip()
        Me.stsLblDimens1 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.stsLblDatum = New System.Windows.Forms.ToolStripStatusLabel()
        Me.stsLblProj = New System.Windows.Forms.ToolStripStatusLabel()
        Me.stsLblScale = New System.Windows.Forms.ToolStripStatusLabel()
        Me.stsLblZoom = New System.Windows.Forms.ToolStripStatusLabel()
        Me.stsLblDistance = New System.Windows.Forms.ToolStripStatusLabel()
        Me.stsLblArea = New System.Windows.Forms.ToolStripStatusLabel()
        Me.stsLblAutoInfo = New System.Windows.Forms.ToolStripStatusLabel()
        Me.stsLblObjectsLocked = New System.Windows.Forms.ToolStripStatusLabel()
        Me.tbpClose = New System.Windows.Forms.TabPage()
        Me.DockPanel1 = New WeifenLuo.WinFormsUI.Docking.DockPanel()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.Ribbon1 = New System.Windows.Forms.Ribbon()
        Me.RibbonSeparator5 = New System.Windows.Forms.RibbonSeparator()
        Me.mnuNew = New System.Windows.Forms.RibbonOrbMenuItem()
        Me.RibbonSeparator43 = New System.Windows.Forms.RibbonSeparator()
        Me.mnuNewWebMap = New System.Windows.Forms.RibbonButton()
        Me.mnuNewRasterMap = New System.Windows.Forms.RibbonButton()
        Me.mnuNewVectMap = New System.Windows.Forms.RibbonButton()
        Me.RibbonSeparator42 = New System.Windows.Forms.RibbonSeparator()
        Me.mnuNewFileGpx = New System.Windows.Forms.RibbonButton()
        Me.mnuNewFileToponyms = New System.Windows.Forms.RibbonButton()
        Me.mnuLoad = New System.Windows.Forms.RibbonOrbMenuItem()
        Me.RibbonSeparator44 = New System.Windows.Forms.RibbonSeparator()
        Me.mnuLoadProject = New System.Windows.Forms.RibbonButton()
        Me.mnuLoadRecentProjects = New System.Windows.Forms.RibbonButton()
        Me.mnuLoadClearRecentProjects = New System.Windows.Forms.RibbonButton()
        Me.RibbonSeparator45 = New System.Windows.Forms.RibbonSeparator()
        Me.mnuLoadMap = New System.Windows.Forms.RibbonButton()
        Me.mnuLoadRecentMaps = New System.Windows.Forms.RibbonButton()
        Me.mnuLoadClearRecentMaps = New System.Windows.Forms.RibbonButton()
        Me.RibbonSeparator46 = New System.Windows.Forms.RibbonSeparator()
        Me.mnuLoadGpxData = New System.Windows.Forms.RibbonButton()
        Me.mnuLoadRecentGpxData = New System.Windows.Forms.RibbonButton()
        Me.mnuLoadClearRecentGpxData = New System.Windows.Forms.RibbonButton()
        Me.RibbonSeparator47 = New System.Windows.Forms.RibbonSeparator()
        Me.mnuLoadToponyms = New System.Windows.Forms.RibbonButton()
        Me.mnuLoadRecentToponyms = New System.Windows.Forms.RibbonButton()
        Me.mnuLoadClearRecentToponyms = New System.Windows.Forms.RibbonButton()
        Me.RibbonSeparator48 = New System.Windows.Forms.RibbonSeparator()
        Me.mnuLoadPhotos = New System.Windows.Forms.RibbonButton()
        Me.mnuLoadRecentPhotos = New System.Windows.Forms.RibbonButton()
        Me.mnuLoadClearRecentPhotos = New System.Windows.Forms.RibbonButton()
        Me.mnuMerge = New System.Windows.Forms.RibbonOrbMenuItem()
        Me.mnuMergeGpx = New System.Windows.Forms.RibbonButton()
        Me.mnuMergeToponyms = New System.Windows.Forms.RibbonButton()
        Me.mnuMergePhotos = New System.Windows.Forms.RibbonButton()
        Me.mnuSplit = New System.Windows.Forms.RibbonOrbMenuItem()
        Me.mnuSplitGpx = New System.Windows.Forms.RibbonButton()
        Me.mnuSave = New System.Windows.Forms.RibbonOrbMenuItem()
        Me.RibbonSeparator14 = New System.Windows.Forms.RibbonSeparator()
        Me.mnuSaveProject = New System.Windows.Forms.RibbonButton()
        Me.RibbonSeparator6 = New System.Windows.Forms.RibbonSeparator()
        Me.mnuSaveMap = New System.Windows.Forms.RibbonButton()
        Me.mnuSaveMapImage = New System.Windows.Forms.RibbonButton()
        Me.mnuSaveMapScreenshot = New System.Windows.Forms.RibbonButton()
        Me.RibbonSeparator11 = New System.Windows.Forms.RibbonSeparator()
        Me.mnuSaveGpx = New System.Windows.Forms.RibbonButton()
        Me.mnuSaveAllGpx = New System.Windows.Forms.RibbonButton()
        Me.RibbonSeparator12 = New System.Windows.Forms.RibbonSeparator()
        Me.mnuSaveToponyms = New System.Windows.Forms.RibbonButton()
        Me.mnuSaveAllToponyms = New System.Windows.Forms.RibbonButton()
        Me.RibbonSeparator13 = New System.Windows.Forms.RibbonSeparator()
        Me.mnuSavePhotos = New System.Windows.Forms.RibbonButton()
        Me.mnuSaveAllPhotos = New System.Windows.Forms.RibbonButton()
        Me.mnuClose = New System.Windows.Forms.RibbonOrbMenuItem()
        Me.RibbonSeparator15 = New System.Windows.Forms.RibbonSeparator()
        Me.mnuCloseGpx = New System.Windows.Forms.RibbonButton()
        Me.mnuCloseAllGpx = New System.Windows.Forms.RibbonButton()
        Me.RibbonSeparator16 = New System.Windows.Forms.RibbonSeparator()
        Me.mnuCloseToponyms = New System.Windows.Forms.RibbonButton()
        Me.mnuCloseAllToponyms = New System.Windows.Forms.RibbonButton()
        Me.RibbonSeparator17 = New System.Windows.Forms.RibbonSeparator()
        Me.mnuClosePhotos = New System.Windows.Forms.RibbonButton()
        Me.mnuCloseAllPhotos = New System.Windows.Forms.RibbonButton()
        Me.RibbonSeparator1 = New System.Windows.Forms.RibbonSeparator()
        Me.mnuPrint = New System.Windows.Forms.RibbonOrbMenuItem()
        Me.mnuCopyToClipboard = New System.Windows.Forms.RibbonOrbMenuItem()
        Me.mnuCopyToClipboardMapImage = New System.Windows.Forms.RibbonButton()
        Me.mnuCopyToClipboardMapScreenshot = New System.Windows.Forms.RibbonButton()
        Me.mnuHelp = New System.Windows.Forms.RibbonOrbOptionButton()
        Me.mnuAbout = New System.Windows.Forms.RibbonOrbOptionButton()
        Me.mnuQuickMinimize = New System.Windows.Forms.RibbonCheckBox()
        Me.RibbonSeparator54 = New System.Windows.Forms.RibbonSeparator()
        Me.mnuQuickFileManager = New System.Windows.Forms.RibbonCheckBox()
        Me.RibbonSeparator3 = New System.Windows.Forms.RibbonSeparator()
        Me.mnuQuickNewWebMap = New System.Windows.Forms.RibbonCheckBox()
        Me.mnuQuickNewRasterMap = New System.Windows.Forms.RibbonCheckBox()
        Me.mnuQuickNewVectMap = New System.Windows.Forms.RibbonCheckBox()
        Me.RibbonSeparator40 = New System.Windows.Forms.RibbonSeparator()
        Me.mnuQuickLoadProject = New System.Windows.Forms.RibbonCheckBox()
        Me.mnuQuickLoadMap = New System.Windows.Forms.RibbonCheckBox()
        Me.mnuQuickLoadGpxData = New System.Windows.Forms.RibbonCheckBox()
        Me.mnuQuickLoadToponyms = New System.Windows.Forms.RibbonCheckBox()
        Me.mnuQuickLoadPhotos = New System.Windows.Forms.RibbonCheckBox()
        Me.RibbonSeparator51 = New System.Windows.Forms.RibbonSeparator()
        Me.mnuQuickSaveProject = New System.Windows.Forms.RibbonCheckBox()
        Me.mnuQuickSaveMap = New System.Windows.Forms.RibbonCheckBox()
        Me.mnuQuickSaveGpx = New System.Windows.Forms.RibbonCheckBox()
        Me.mnuQuickSaveToponyms = New System.Windows.Forms.RibbonCheckBox()
        Me.mnuQuickSavePhotos = New System.Windows.Forms.RibbonCheckBox()
        Me.RibbonSeparator52 = New System.Windows.Forms.RibbonSeparator()
        Me.mnuQuickListWaypoints = New System.Windows.Forms.RibbonCheckBox()
        Me.mnuQuickListTracks = New System.Windows.Forms.RibbonCheckBox()
        Me.mnuQuickListRoutes = New System.Windows.Forms.RibbonCheckBox()
        Me.mnuQuickListToponyms = New System.Windows.Forms.RibbonCheckBox()
        Me.mnuQuickListPhotos = New System.Windows.Forms.RibbonCheckBox()
        Me.RibbonSeparator21 = New System.Windows.Forms.RibbonSeparator()
        Me.mnuQuickUtPreferences = New System.Windows.Forms.RibbonCheckBox()
        Me.tabHome = New System.Windows.Forms.RibbonTab()
        Me.tabHomeFileManager = New System.Windows.Forms.RibbonPanel()
        Me.mnuFileManager = New System.Windows.Forms.RibbonButton()
        Me.tabHomeShow = New System.Windows.Forms.RibbonPanel()
        Me.mnuZoom = New System.Windows.Forms.RibbonButton()
        Me.mnuZoomInc = New System.Windows.Forms.RibbonButton()
        Me.mnuZoomDec = New System.Windows.Forms.RibbonButton()
        Me.mnuZoomFit = New System.Windows.Forms.RibbonButton()
        Me.mnuZoomSel = New System.Windows.Forms.RibbonButton()
        Me.mnuSepZoom = New System.Windows.Forms.RibbonSeparator()
        Me.mnuZoomItem01 = New System.Windows.Forms.RibbonCheckBox()
        Me.mnuZoomItem02 = New System.Windows.Forms.RibbonCheckBox()
        Me.mnuZoomItem03 = New System.Windows.Forms.RibbonCheckBox()
        Me.mnuZoomItem04 = New System.Windows.Forms.RibbonCheckBox()
        Me.mnuZoomItem05 = New System.Windows.Forms.RibbonCheckBox()
        Me.mnuZoomItem06 = New System.Windows.Forms.RibbonCheckBox()
        Me.mnuZoomItem07 = New System.Windows.Forms.RibbonCheckBox()
        Me.mnuZoomItem08 = New System.Windows.Forms.RibbonCheckBox()
        Me.mnuZoomItem09 = New System.Windows.Forms.RibbonCheckBox()
        Me.mnuZoomItem10 = New System.Windows.Forms.RibbonCheckBox()
        Me.mnuZoomItem11 = New System.Windows.Forms.RibbonCheckBox()
        Me.mnuZoomItem12 = New System.Windows.Forms.RibbonCheckBox()
        Me.mnuZoomItem13 = New System.Windows.Forms.RibbonCheckBox()
        Me.mnuZoomItem14 = New System.Windows.Forms.RibbonCheckBox()
        Me.mnuZoomItem15 = New System.Windows.Forms.RibbonCheckBox()
        Me.mnuZoomItem16 = New System.Windows.Forms.RibbonCheckBox()
        Me.mnuZoomItem17 = New System.Windows.Forms.RibbonCheckBox()
        Me.mnuShowFullScreen = New System.Windows.Forms.RibbonButton()
        Me.mnuShowThumbnail = New System.Windows.Forms.RibbonButton()
        Me.mnuShowLens = New System.Windows.Forms.RibbonButton()
        Me.mnuShowMap3D = New System.Windows.Forms.RibbonButton()
        Me.tabHomeTools = New System.Windows.Forms.RibbonPanel()
        Me.mnuToolSelect = New System.Windows.Forms.RibbonButton()
        Me.mnuToolSelectAdd = New System.Windows.Forms.RibbonButton()
        Me.mnuToolSelectRect = New System.Windows.Forms.RibbonButton()
        Me.RibbonSeparator50 = New System.Windows.Forms.RibbonSeparator()
        Me.mnuToolEraser = New System.Windows.Forms.RibbonButton()
        Me.mnuToolNewGeorefPoint = New System.Windows.Forms.RibbonButton()
        Me.RibbonSeparator58 = New System.Windows.Forms.RibbonSeparator()
        Me.mnuToolNewWaypoint = New System.Windows.Forms.RibbonButton()
        Me.mnuToolNewTrack = New System.Windows.Forms.RibbonButton()
        Me.mnuToolNewRoute = New System.Windows.Forms.RibbonButton()
        Me.mnuToolNewToponym = New System.Windows.Forms.RibbonButton()
        Me.mnuToolNewMapIcon = New System.Windows.Forms.RibbonButton()
        Me.mnuToolNewMapComment = New System.Windows.Forms.RibbonButton()
        Me.mnuToolNewPoint = New System.Windows.Forms.RibbonButton()
        Me.mnuToolNewMultipoint = New System.Windows.Forms.RibbonButton()
        Me.mnuToolNewPolyline = New System.Windows.Forms.RibbonButton()
        Me.mnuToolNewPolygon = New System.Windows.Forms.RibbonButton()
        Me.mnuToolNewPie = New System.Windows.Forms.RibbonButton()
        Me.RibbonSeparator57 = New System.Windows.Forms.RibbonSeparator()
        Me.mnuToolDistance = New System.Windows.Forms.RibbonButton()
        Me.mnuToolResetDistance = New System.Windows.Forms.RibbonButton()
        Me.mnuToolArea = New System.Windows.Forms.RibbonButton()
        Me.mnuToolResetArea = New System.Windows.Forms.RibbonButton()
        Me.mnuToolRoutingPoint = New System.Windows.Forms.RibbonButton()
        Me.mnuToolRoutingReset = New System.Windows.Forms.RibbonButton()
        Me.tabHomeMode = New System.Windows.Forms.RibbonPanel()
        Me.mnuModeLockObjOnMap = New System.Windows.Forms.RibbonButton()
        Me.mnuModeAutoInfo = New System.Windows.Forms.RibbonButton()
        Me.mnuModeRefresh = New System.Windows.Forms.RibbonButton()
        Me.tabHomeFind = New System.Windows.Forms.RibbonPanel()
        Me.mnuFindCoordinates = New System.Windows.Forms.RibbonButton()
        Me.mnuFindCoordinatesReset = New System.Windows.Forms.RibbonButton()
        Me.mnuFindFiles = New System.Windows.Forms.RibbonButton()
        Me.mnuFindMapsNorth = New System.Windows.Forms.RibbonButton()
        Me.mnuFindMapsSouth = New System.Windows.Forms.RibbonButton()
        Me.mnuFindMapsEast = New System.Windows.Forms.RibbonButton()
        Me.mnuFindMapsWest = New System.Windows.Forms.RibbonButton()
        Me.mnuFindMapsOverlapping = New System.Windows.Forms.RibbonButton()
        Me.RibbonSeparator53 = New System.Windows.Forms.RibbonSeparator()
        Me.mnuFindGpxsInsideMap = New System.Windows.Forms.RibbonButton()
        Me.tabHomeRouting = New System.Windows.Forms.RibbonPanel()
        Me.mnuRoutingPoint = New System.Windows.Forms.RibbonButton()
        Me.mnuRoutingInvert = New System.Windows.Forms.RibbonButton()
        Me.mnuRoutingCalculate = New System.Windows.Forms.RibbonButton()
        Me.mnuRoutingDrivingCar = New System.Windows.Forms.RibbonButton()
        Me.mnuRoutingDrivingHgv = New System.Windows.Forms.RibbonButton()
        Me.mnuRoutingCyclingRegular = New System.Windows.Forms.RibbonButton()
        Me.mnuRoutingCyclingRoad = New System.Windows.Forms.RibbonButton()
        Me.mnuRoutingCyclingMountain = New System.Windows.Forms.RibbonButton()
        Me.mnuRoutingCyclingElectric = New System.Windows.Forms.RibbonButton()
        Me.mnuRoutingFootWalking = New System.Windows.Forms.RibbonButton()
        Me.mnuRoutingFootHiking = New System.Windows.Forms.RibbonButton()
        Me.mnuRoutingWheelchair = New System.Windows.Forms.RibbonButton()
        Me.tabHomeList = New System.Windows.Forms.RibbonPanel()
        Me.mnuListWaypoints = New System.Windows.Forms.RibbonButton()
        Me.mnuListTracks = New System.Windows.Forms.RibbonButton()
        Me.mnuListRoutes = New System.Windows.Forms.RibbonButton()
        Me.mnuListToponyms = New System.Windows.Forms.RibbonButton()
        Me.mnuListPhotos = New System.Windows.Forms.RibbonButton()
        Me.RibbonSeparator19 = New System.Windows.Forms.RibbonSeparator()
        Me.mnuListIndexedFiles = New System.Windows.Forms.RibbonButton()
        Me.mnuMapsIndex = New System.Windows.Forms.RibbonButton()
        Me.mnuListMaps = New System.Windows.Forms.RibbonButton()
        Me.mnuListMapsByPosition = New System.Windows.Forms.RibbonButton()
        Me.RibbonSeparator20 = New System.Windows.Forms.RibbonSeparator()
        Me.mnuGpxsIndex = New System.Windows.Forms.RibbonButton()
        Me.mnuListGpxs = New System.Windows.Forms.RibbonButton()
        Me.mnuListGpxsByPosition = New System.Windows.Forms.RibbonButton()
        Me.mnuListOkMapDatabase = New System.Windows.Forms.RibbonButton()
        Me.mnuListDatum = New System.Windows.Forms.RibbonButton()
        Me.mnuListProjectionsPresets = New System.Windows.Forms.RibbonButton()
        Me.mnuListMapsServers = New System.Windows.Forms.RibbonButton()
        Me.mnuListConversionUnits = New System.Windows.Forms.RibbonButton()
        Me.tabView = New System.Windows.Forms.RibbonTab()
        Me.tabViewMap = New System.Windows.Forms.RibbonPanel()
        Me.mnuViewNorth = New System.Windows.Forms.RibbonCheckBox()
        Me.mnuViewScale = New System.Windows.Forms.RibbonCheckBox()
        Me.mnuViewGeoRef = New System.Windows.Forms.RibbonCheckBox()
        Me.tabViewGpx = New System.Windows.Forms.RibbonPanel()
        Me.mnuViewWaypoints = New System.Windows.Forms.RibbonCheckBox()
        Me.mnuViewTracks = New System.Windows.Forms.RibbonCheckBox()
        Me.mnuViewRoutes = New System.Windows.Forms.RibbonCheckBox()
        Me.mnuViewGpxLabels = New System.Windows.Forms.RibbonButton()
        Me.mnuViewWaypointsLab = New System.Windows.Forms.RibbonCheckBox()
        Me.mnuViewTracksLab = New System.Windows.Forms.RibbonCheckBox()
        Me.mnuViewRoutesLab = New System.Windows.Forms.RibbonCheckBox()
        Me.mnuViewGpxProx = New System.Windows.Forms.RibbonButton()
        Me.mnuViewWaypointsProxCircle = New System.Windows.Forms.RibbonCheckBox()
        Me.mnuViewTracksProxCircle = New System.Windows.Forms.RibbonCheckBox()
        Me.mnuViewRoutesWptProxCircle = New System.Windows.Forms.RibbonCheckBox()
        Me.mnuViewTracksFeatures = New System.Windows.Forms.RibbonButton()
        Me.mnuViewTracksPos = New System.Windows.Forms.RibbonCheckBox()
        Me.mnuViewTracksBands = New System.Windows.Forms.RibbonCheckBox()
        Me.mnuViewTracksBearing = New System.Windows.Forms.RibbonCheckBox()
        Me.tabViewMapFeatures = New System.Windows.Forms.RibbonPanel()
        Me.mnuViewMapIcons = New System.Windows.Forms.RibbonCheckBox()
        Me.mnuViewMapComments = New System.Windows.Forms.RibbonCheckBox()
        Me.RibbonSeparator22 = New System.Windows.Forms.RibbonSeparator()
        Me.mnuViewToponyms = New System.Windows.Forms.RibbonCheckBox()
        Me.mnuViewPhotos = New System.Windows.Forms.RibbonCheckBox()
        Me.tabViewVectorial = New System.Windows.Forms.RibbonPanel()
        Me.mnuViewVectData = New System.Windows.Forms.RibbonCheckBox()
        Me.mnuViewVectLab = New System.Windows.Forms.RibbonCheckBox()
        Me.tabViewGrids = New System.Windows.Forms.RibbonPanel()
        Me.mnuViewGridLatLon = New System.Windows.Forms.RibbonCheckBox()
        Me.mnuViewGridLatLonSub = New System.Windows.Forms.RibbonCheckBox()
        Me.mnuViewGridLatLonLab = New System.Windows.Forms.RibbonCheckBox()
        Me.RibbonSeparator23 = New System.Windows.Forms.RibbonSeparator()
        Me.mnuViewGridMet = New System.Windows.Forms.RibbonCheckBox()
        Me.mnuViewGridMetSub = New System.Windows.Forms.RibbonCheckBox()
        Me.mnuViewGridMetLab = New System.Windows.Forms.RibbonCheckBox()
        Me.tabViewBounds = New System.Windows.Forms.RibbonPanel()
        Me.mnuViewBounds = New System.Windows.Forms.RibbonButton()
        Me.mnuViewMapsBounds = New System.Windows.Forms.RibbonCheckBox()
        Me.mnuViewMapsLab = New System.Windows.Forms.RibbonCheckBox()
        Me.RibbonSeparator24 = New System.Windows.Forms.RibbonSeparator()
        Me.mnuViewWptTrkRteBounds = New System.Windows.Forms.RibbonCheckBox()
        Me.mnuViewWptTrkRteLab = New System.Windows.Forms.RibbonCheckBox()
        Me.RibbonSeparator59 = New System.Windows.Forms.RibbonSeparator()
        Me.mnuViewDemBounds = New System.Windows.Forms.RibbonCheckBox()
        Me.mnuViewDemLab = New System.Windows.Forms.RibbonCheckBox()
        Me.tabViewNavigation = New System.Windows.Forms.RibbonPanel()
        Me.mnuViewNav = New System.Windows.Forms.RibbonButton()
        Me.mnuViewNavProxCircle = New System.Windows.Forms.RibbonCheckBox()
        Me.mnuViewNavBearing = New System.Windows.Forms.RibbonCheckBox()
        Me.tabManagement = New System.Windows.Forms.RibbonTab()
        Me.tabManagementMap = New System.Windows.Forms.RibbonPanel()
        Me.mnuMapManage = New System.Windows.Forms.RibbonButton()
        Me.mnuMapTiling = New System.Windows.Forms.RibbonButton()
        Me.mnuMapRotate = New System.Windows.Forms.RibbonButton()
        Me.mnuMapCrop = New System.Windows.Forms.RibbonButton()
        Me.mnuMapResize = New System.Windows.Forms.RibbonButton()
        Me.mnuMapWarp = New System.Windows.Forms.RibbonButton()
        Me.mnuMapMerge = New System.Windows.Forms.RibbonButton()
        Me.mnuMapInfo = New System.Windows.Forms.RibbonButton()
        Me.RibbonSeparator25 = New System.Windows.Forms.RibbonSeparator()
        Me.mnuMapModify = New System.Windows.Forms.RibbonButton()
        Me.mnuMapModifyGridParam = New System.Windows.Forms.RibbonButton()
        Me.mnuMapModifyInfoParam = New System.Windows.Forms.RibbonButton()
        Me.RibbonSeparator26 = New System.Windows.Forms.RibbonSeparator()
        Me.mnuMapDownloadDemFiles = New System.Windows.Forms.RibbonButton()
        Me.RibbonSeparator27 = New System.Windows.Forms.RibbonSeparator()
        Me.mnuMapListThemes = New System.Windows.Forms.RibbonButton()
        Me.mnuMapVectChangeTheme = New System.Windows.Forms.RibbonButton()
        Me.mnuMapCreateContourLines = New System.Windows.Forms.RibbonButton()
        Me.tabManagementImportExportVect = New System.Windows.Forms.RibbonPanel()
        Me.mnuImport = New System.Windows.Forms.RibbonButton()
        Me.mnuImportVect = New System.Windows.Forms.RibbonButton()
        Me.mnuImportDownloadOSMData = New System.Windows.Forms.RibbonButton()
        Me.mnuExport = New System.Windows.Forms.RibbonButton()
        Me.mnuExportVect = New System.Windows.Forms.RibbonButton()
        Me.mnuExportShp = New System.Windows.Forms.RibbonButton()
        Me.tabManagementGpx = New System.Windows.Forms.RibbonPanel()
        Me.mnuGpxTracksStatistics = New System.Windows.Forms.RibbonButton()
        Me.mnuGpxTracksPerformance = New System.Windows.Forms.RibbonButton()
        Me.RibbonSeparator28 = New System.Windows.Forms.RibbonSeparator()
        Me.mnuGpxDownloadOSMWpt = New System.Windows.Forms.RibbonButton()
        Me.mnuGpxTrackGen = New System.Windows.Forms.RibbonButton()
        Me.RibbonSeparator60 = New System.Windows.Forms.RibbonSeparator()
        Me.mnuGpxCopySelectedGpx = New System.Windows.Forms.RibbonButton()
        Me.mnuGpxMoveSelectedGpx = New System.Windows.Forms.RibbonButton()
        Me.RibbonSeparator29 = New System.Windows.Forms.RibbonSeparator()
        Me.mnuGpxAllColorTrk = New System.Windows.Forms.RibbonButton()
        Me.mnuGpxAllColorRte = New System.Windows.Forms.RibbonButton()
        Me.RibbonSeparator30 = New System.Windows.Forms.RibbonSeparator()
        Me.mnuGpxUndo = New System.Windows.Forms.RibbonButton()
        Me.mnuGpxRedo = New System.Windows.Forms.RibbonButton()
        Me.RibbonSeparator31 = New System.Windows.Forms.RibbonSeparator()
        Me.mnuGpxConversions = New System.Windows.Forms.RibbonButton()
        Me.mnuGpxConvertVectToGpx = New System.Windows.Forms.RibbonButton()
        Me.mnuGpxConvertGpxToVect = New System.Windows.Forms.RibbonButton()
        Me.RibbonSeparator32 = New System.Windows.Forms.RibbonSeparator()
        Me.mnuGpxConvertRteToTrk = New System.Windows.Forms.RibbonButton()
        Me.mnuGpxConvertTrkToRte = New System.Windows.Forms.RibbonButton()
        Me.RibbonSeparator33 = New System.Windows.Forms.RibbonSeparator()
        Me.mnuGpxConvertTopToWpt = New System.Windows.Forms.RibbonButton()
        Me.mnuGpxConvertWptToTop = New System.Windows.Forms.RibbonButton()
        Me.tabNavigation = New System.Windows.Forms.RibbonTab()
        Me.tabNavigationGps = New System.Windows.Forms.RibbonPanel()
        Me.mnuGpsSend = New System.Windows.Forms.RibbonButton()
        Me.mnuGpsReceive = New System.Windows.Forms.RibbonButton()
        Me.mnuGpsTurnOff = New System.Windows.Forms.RibbonButton()
        Me.tabNavigationNavigate = New System.Windows.Forms.RibbonPanel()
        Me.mnuNavGpsActive = New System.Windows.Forms.RibbonButton()
        Me.mnuNavNmeaActive = New System.Windows.Forms.RibbonButton()
        Me.RibbonSeparator34 = New System.Windows.Forms.RibbonSeparator()
        Me.mnuNavSimulator = New System.Windows.Forms.RibbonButton()
        Me.mnuNavSimulatorFile = New System.Windows.Forms.RibbonButton()
        Me.RibbonSeparator35 = New System.Windows.Forms.RibbonSeparator()
        Me.mnuNavCenter = New System.Windows.Forms.RibbonButton()
        Me.mnuNavTools = New System.Windows.Forms.RibbonButton()
        Me.mnuNavNavigationData = New System.Windows.Forms.RibbonButton()
        Me.mnuNavNavigateTo = New System.Windows.Forms.RibbonButton()
        Me.mnuNavCompass = New System.Windows.Forms.RibbonButton()
        Me.mnuNavSatellitesMap = New System.Windows.Forms.RibbonButton()
        Me.mnuNavSatellites = New System.Windows.Forms.RibbonButton()
        Me.tabNavigationRecording = New System.Windows.Forms.RibbonPanel()
        Me.mnuNavRecordGpsTrack = New System.Windows.Forms.RibbonButton()
        Me.RibbonSeparator36 = New System.Windows.Forms.RibbonSeparator()
        Me.mnuNavGpsTrackStatistics = New System.Windows.Forms.RibbonButton()
        Me.mnuNavGpsTrackGraphs = New System.Windows.Forms.RibbonButton()
        Me.RibbonSeparator37 = New System.Windows.Forms.RibbonSeparator()
        Me.mnuNavSaveWaypointPosition = New System.Windows.Forms.RibbonButton()
        Me.mnuNavModes = New System.Windows.Forms.RibbonButton()
        Me.mnuNavProximityWaypoint = New System.Windows.Forms.RibbonCheckBox()
        Me.mnuNavSwitchMapsOnNav = New System.Windows.Forms.RibbonCheckBox()
        Me.mnuNavCenterMapOnNav = New System.Windows.Forms.RibbonCheckBox()
        Me.mnuNavSendPositionOkMap = New System.Windows.Forms.RibbonCheckBox()
        Me.mnuNavSendPositionWeb = New System.Windows.Forms.RibbonCheckBox()
        Me.tabNavigationRemoteData = New System.Windows.Forms.RibbonPanel()
        Me.mnuNavReceiveOkMap = New System.Windows.Forms.RibbonButton()
        Me.mnuNavReceiveWeb = New System.Windows.Forms.RibbonButton()
        Me.RibbonSeparator38 = New System.Windows.Forms.RibbonSeparator()
        Me.mnuNavRemoteListDevices = New System.Windows.Forms.RibbonButton()
        Me.mnuNavRemoteClearDevices = New System.Windows.Forms.RibbonButton()
        Me.tabUtilities = New System.Windows.Forms.RibbonTab()
        Me.tabUtilitiesMaps = New System.Windows.Forms.RibbonPanel()
        Me.mnuUtMapsServer = New System.Windows.Forms.RibbonButton()
        Me.mnuUtMapsConv = New System.Windows.Forms.RibbonButton()
        Me.mnuUtInfo = New System.Windows.Forms.RibbonButton()
        Me.mnuUtProjectInfo = New System.Windows.Forms.RibbonButton()
        Me.mnuUtFileTags = New System.Windows.Forms.RibbonButton()
        Me.mnuUtGeoTiffTags = New System.Windows.Forms.RibbonButton()
        Me.mnuUtEcwInfo = New System.Windows.Forms.RibbonButton()
        Me.mnuUtJnxInfo = New System.Windows.Forms.RibbonButton()
        Me.mnuUtGdalInfo = New System.Windows.Forms.RibbonButton()
        Me.mnuUtGdalSrsInfo = New System.Windows.Forms.RibbonButton()
        Me.mnuUtGoogleEarth = New System.Windows.Forms.RibbonButton()
        Me.tabUtilitiesProcedures = New System.Windows.Forms.RibbonPanel()
        Me.mnuUtConversions = New System.Windows.Forms.RibbonButton()
        Me.mnuUtBatchCoordConversions = New System.Windows.Forms.RibbonButton()
        Me.mnuUtCoordConversions = New System.Windows.Forms.RibbonButton()
        Me.mnuUtDistConversions = New System.Windows.Forms.RibbonButton()
        Me.mnuUtDistAzimuth = New System.Windows.Forms.RibbonButton()
        Me.mnuUtGpsBabel = New System.Windows.Forms.RibbonButton()
        Me.mnuUtXslt = New System.Windows.Forms.RibbonButton()
        Me.mnuUtOSGeo4WConsole = New System.Windows.Forms.RibbonButton()
        Me.RibbonSeparator39 = New System.Windows.Forms.RibbonSeparator()
        Me.mnuUtMapsCreateWkt = New System.Windows.Forms.RibbonButton()
        Me.mnuUtIdentifyCRS = New System.Windows.Forms.RibbonButton()
        Me.mnuUtCreateHillshade = New System.Windows.Forms.RibbonButton()
        Me.mnuUtGeotagPhotos = New System.Windows.Forms.RibbonButton()
        Me.mnuUtCreatePhotos = New System.Windows.Forms.RibbonButton()
        Me.mnuUtCreateToponyms = New System.Windows.Forms.RibbonButton()
        Me.RibbonSeparator41 = New System.Windows.Forms.RibbonSeparator()
        Me.mnuUtAlmanac = New System.Windows.Forms.RibbonButton()
        Me.tabUtilitiesPreferences = New System.Windows.Forms.RibbonPanel()
        Me.mnuUtPreferences = New System.Windows.Forms.RibbonButton()
        Me.mnuUtPreferencesReset = New System.Windows.Forms.RibbonButton()
        Me.tabUtilitiesWindows = New System.Windows.Forms.RibbonPanel()
        Me.mnuUtWindowsLockDocking = New System.Windows.Forms.RibbonCheckBox()
        Me.mnuUtStatusBarShow = New System.Windows.Forms.RibbonCheckBox()
        Me.RibbonSeparator49 = New System.Windows.Forms.RibbonSeparator()
        Me.mnuUtWindowsCloseAll = New System.Windows.Forms.RibbonButton()
        Me.mnuUtWindowsFactoryDefault = New System.Windows.Forms.RibbonButton()
        Me.tabUtilitiesRegister = New System.Windows.Forms.RibbonPanel()
        Me.mnuUtRegister = New System.Windows.Forms.RibbonButton()
        Me.mnuUtHelp = New System.Windows.Forms.RibbonButton()
        Me.mnuUtHelpTopics = New System.Windows.Forms.RibbonButton()
        Me.mnuUtTutorials = New System.Windows.Forms.RibbonButton()
        Me.RibbonSeparator55 = New System.Windows.Forms.RibbonSeparator()
        Me.mnuUtRateOnGoogle = New System.Windows.Forms.RibbonButton()
        Me.RibbonSeparator56 = New System.Windows.Forms.RibbonSeparator()
        Me.mnuUtAbout = New System.Windows.Forms.RibbonButton()
        Me.SaveFileDialog1 = New System.Windows.Forms.SaveFileDialog()
        Me.FolderBrowserDialog1 = New System.Windows.Forms.FolderBrowserDialog()
        Me.RibbonSeparator9 = New System.Windows.Forms.RibbonSeparator()
        Me.RibbonSeparator7 = New System.Windows.Forms.RibbonSeparator()
        Me.RibbonSeperator6 = New System.Windows.Forms.RibbonSeparator()
        Me.RibbonSeparator10 = New System.Windows.Forms.RibbonSeparator()
        Me.RibbonSeparator18 = New System.Windows.Forms.RibbonSeparator()
        Me.RibbonSeparator2 = New System.Windows.Forms.RibbonSeparator()
        Me.RibbonSeparator4 = New System.Windows.Forms.RibbonSeparator()
        Me.RibbonSeparator8 = New System.Windows.Forms.RibbonSeparator()
        Me.RibbonButton1 = New System.Windows.Forms.RibbonButton()
        Me.RibbonButton2 = New System.Windows.Forms.RibbonButton()
        Me.pnlStatusbar.SuspendLayout()
        Me.tabStatusbar.SuspendLayout()
        Me.tbpGeneral.SuspendLayout()
        Me.StatusStripGeneral.SuspendLayout()
        Me.tbpCursor.SuspendLayout()
        Me.StatusStripCursor.SuspendLayout()
        Me.tbpMap.SuspendLayout()
        Me.StatusStripMap.SuspendLayout()
        Me.SuspendLayout()
        '
        'pnlStatusbar
        '
        Me.pnlStatusbar.Controls.Add(Me.tabStatusbar)
        resources.ApplyResources(Me.pnlStatusbar, "pnlStatusbar")
        Me.pnlStatusbar.Name = "pnlStatusbar"
        '
        'tabStatusbar
        '
        resources.ApplyResources(Me.tabStatusbar, "tabStatusbar")
        Me.tabStatusbar.Controls.Add(Me.tbpGeneral)
        Me.tabStatusbar.Controls.Add(Me.tbpCursor)
        Me.tabStatusbar.Controls.Add(Me.tbpMap)
        Me.tabStatusbar.Controls.Add(Me.tbpClose)
        Me.tabStatusbar.HotTrack = True
        Me.tabStatusbar.Name = "tabStatusbar"
        Me.tabStatusbar.SelectedIndex = 0
        Me.tabStatusbar.TabBackColor = System.Drawing.Color.Empty
        Me.tabStatusbar.TabForeColor = System.Drawing.Color.Empty
        Me.tabStatusbar.TabHotBackColor = System.Drawing.Color.Empty
        Me.tabStatusbar.TabPageBorderColor = System.Drawing.Color.Empty
        Me.tabStatusbar.TabSelectedBackColor = System.Drawing.Color.Empty
        '
        'tbpGeneral
        '
        Me.tbpGeneral.BackColor = System.Drawing.SystemColors.Control
        Me.tbpGeneral.Controls.Add(Me.StatusStripGeneral)
        resources.ApplyResources(Me.tbpGeneral, "tbpGeneral")
        Me.tbpGeneral.Name = "tbpGeneral"
        '
        'StatusStripGeneral
        '
        resources.ApplyResources(Me.StatusStripGeneral, "StatusStripGeneral")
        Me.StatusStripGeneral.GripStyle = System.Windows.Forms.ToolStripGripStyle.Visible
        Me.StatusStripGeneral.ImageScalingSize = New System.Drawing.Size(24, 24)
        Me.StatusStripGeneral.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.stsLblNumWaypoints, Me.stsLblNumRoutes, Me.stsLblNumTracks, Me.stsLblNumToponyms, Me.stsLblNumPhotos, Me.stsLblReceiveOkMapStatus, Me.stsLblSendOkMapStatus, Me.stsLblReceiveWebStatus, Me.stsLblSendWebStatus})
        Me.StatusStripGeneral.Name = "StatusStripGeneral"
        Me.StatusStripGeneral.ShowItemToolTips = True
        '
        'stsLblNumWaypoints
        '
        resources.ApplyResources(Me.stsLblNumWaypoints, "stsLblNumWaypoints")
        Me.stsLblNumWaypoints.BorderSides = CType((((System.Windows.Forms.ToolStripStatusLabelBorderSides.Left Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Top) _
            Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Right) _
            Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Bottom), System.Windows.Forms.ToolStripStatusLabelBorderSides)
        Me.stsLblNumWaypoints.BorderStyle = System.Windows.Forms.Border3DStyle.SunkenInner
        Me.stsLblNumWaypoints.Name = "stsLblNumWaypoints"
        '
        'stsLblNumRoutes
        '
        resources.ApplyResources(Me.stsLblNumRoutes, "stsLblNumRoutes")
        Me.stsLblNumRoutes.BorderSides = CType((((System.Windows.Forms.ToolStripStatusLabelBorderSides.Left Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Top) _
            Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Right) _
            Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Bottom), System.Windows.Forms.ToolStripStatusLabelBorderSides)
        Me.stsLblNumRoutes.BorderStyle = System.Windows.Forms.Border3DStyle.SunkenInner
        Me.stsLblNumRoutes.Name = "stsLblNumRoutes"
        '
        'stsLblNumTracks
        '
        resources.ApplyResources(Me.stsLblNumTracks, "stsLblNumTracks")
        Me.stsLblNumTracks.BorderSides = CType((((System.Windows.Forms.ToolStripStatusLabelBorderSides.Left Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Top) _
            Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Right) _
            Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Bottom), System.Windows.Forms.ToolStripStatusLabelBorderSides)
        Me.stsLblNumTracks.BorderStyle = System.Windows.Forms.Border3DStyle.SunkenInner
        Me.stsLblNumTracks.Name = "stsLblNumTracks"
        '
        'stsLblNumToponyms
        '
        resources.ApplyResources(Me.stsLblNumToponyms, "stsLblNumToponyms")
        Me.stsLblNumToponyms.BorderSides = CType((((System.Windows.Forms.ToolStripStatusLabelBorderSides.Left Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Top) _
            Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Right) _
            Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Bottom), System.Windows.Forms.ToolStripStatusLabelBorderSides)
        Me.stsLblNumToponyms.BorderStyle = System.Windows.Forms.Border3DStyle.SunkenInner
        Me.stsLblNumToponyms.Name = "stsLblNumToponyms"
        '
        'stsLblNumPhotos
        '
        resources.ApplyResources(Me.stsLblNumPhotos, "stsLblNumPhotos")
        Me.stsLblNumPhotos.BorderSides = CType((((System.Windows.Forms.ToolStripStatusLabelBorderSides.Left Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Top) _
            Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Right) _
            Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Bottom), System.Windows.Forms.ToolStripStatusLabelBorderSides)
        Me.stsLblNumPhotos.BorderStyle = System.Windows.Forms.Border3DStyle.SunkenInner
        Me.stsLblNumPhotos.Name = "stsLblNumPhotos"
        '
        'stsLblReceiveOkMapStatus
        '
        resources.ApplyResources(Me.stsLblReceiveOkMapStatus, "stsLblReceiveOkMapStatus")
        Me.stsLblReceiveOkMapStatus.BorderSides = CType((((System.Windows.Forms.ToolStripStatusLabelBorderSides.Left Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Top) _
            Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Right) _
            Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Bottom), System.Windows.Forms.ToolStripStatusLabelBorderSides)
        Me.stsLblReceiveOkMapStatus.BorderStyle = System.Windows.Forms.Border3DStyle.SunkenInner
        Me.stsLblReceiveOkMapStatus.Name = "stsLblReceiveOkMapStatus"
        '
        'stsLblSendOkMapStatus
        '
        resources.ApplyResources(Me.stsLblSendOkMapStatus, "stsLblSendOkMapStatus")
        Me.stsLblSendOkMapStatus.BorderSides = CType((((System.Windows.Forms.ToolStripStatusLabelBorderSides.Left Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Top) _
            Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Right) _
            Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Bottom), System.Windows.Forms.ToolStripStatusLabelBorderSides)
        Me.stsLblSendOkMapStatus.BorderStyle = System.Windows.Forms.Border3DStyle.SunkenInner
        Me.stsLblSendOkMapStatus.Name = "stsLblSendOkMapStatus"
        '
        'stsLblReceiveWebStatus
        '
        resources.ApplyResources(Me.stsLblReceiveWebStatus, "stsLblReceiveWebStatus")
        Me.stsLblReceiveWebStatus.BorderSides = CType((((System.Windows.Forms.ToolStripStatusLabelBorderSides.Left Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Top) _
            Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Right) _
            Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Bottom), System.Windows.Forms.ToolStripStatusLabelBorderSides)
        Me.stsLblReceiveWebStatus.BorderStyle = System.Windows.Forms.Border3DStyle.SunkenInner
        Me.stsLblReceiveWebStatus.Name = "stsLblReceiveWebStatus"
        '
        'stsLblSendWebStatus
        '
        resources.ApplyResources(Me.stsLblSendWebStatus, "stsLblSendWebStatus")
        Me.stsLblSendWebStatus.BorderSides = CType((((System.Windows.Forms.ToolStripStatusLabelBorderSides.Left Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Top) _
            Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Right) _
            Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Bottom), System.Windows.Forms.ToolStripStatusLabelBorderSides)
        Me.stsLblSendWebStatus.BorderStyle = System.Windows.Forms.Border3DStyle.SunkenInner
        Me.stsLblSendWebStatus.Name = "stsLblSendWebStatus"
        '
        'tbpCursor
        '
        Me.tbpCursor.BackColor = System.Drawing.Color.Transparent
        Me.tbpCursor.Controls.Add(Me.StatusStripCursor)
        resources.ApplyResources(Me.tbpCursor, "tbpCursor")
        Me.tbpCursor.Name = "tbpCursor"
        Me.tbpCursor.UseVisualStyleBackColor = True
        '
        'StatusStripCursor
        '
        resources.ApplyResources(Me.StatusStripCursor, "StatusStripCursor")
        Me.StatusStripCursor.GripStyle = System.Windows.Forms.ToolStripGripStyle.Visible
        Me.StatusStripCursor.ImageScalingSize = New System.Drawing.Size(24, 24)
        Me.StatusStripCursor.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.stsLblDimens, Me.stsLblMouseX, Me.stsLblMouseY, Me.stsLblCoordinates, Me.stsLblCoordinates2, Me.stsLblCoordinates3, Me.stsLblElevation})
        Me.StatusStripCursor.Name = "StatusStripCursor"
        Me.StatusStripCursor.ShowItemToolTips = True
        '
        'stsLblDimens
        '
        resources.ApplyResources(Me.stsLblDimens, "stsLblDimens")
        Me.stsLblDimens.BorderSides = CType((((System.Windows.Forms.ToolStripStatusLabelBorderSides.Left Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Top) _
            Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Right) _
            Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Bottom), System.Windows.Forms.ToolStripStatusLabelBorderSides)
        Me.stsLblDimens.BorderStyle = System.Windows.Forms.Border3DStyle.SunkenInner
        Me.stsLblDimens.Name = "stsLblDimens"
        '
        'stsLblMouseX
        '
        resources.ApplyResources(Me.stsLblMouseX, "stsLblMouseX")
        Me.stsLblMouseX.BorderSides = CType((((System.Windows.Forms.ToolStripStatusLabelBorderSides.Left Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Top) _
            Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Right) _
            Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Bottom), System.Windows.Forms.ToolStripStatusLabelBorderSides)
        Me.stsLblMouseX.BorderStyle = System.Windows.Forms.Border3DStyle.SunkenInner
        Me.stsLblMouseX.Name = "stsLblMouseX"
        '
        'stsLblMouseY
        '
        resources.ApplyResources(Me.stsLblMouseY, "stsLblMouseY")
        Me.stsLblMouseY.BorderSides = CType((((System.Windows.Forms.ToolStripStatusLabelBorderSides.Left Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Top) _
            Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Right) _
            Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Bottom), System.Windows.Forms.ToolStripStatusLabelBorderSides)
        Me.stsLblMouseY.BorderStyle = System.Windows.Forms.Border3DStyle.SunkenInner
        Me.stsLblMouseY.Name = "stsLblMouseY"
        '
        'stsLblCoordinates
        '
        resources.ApplyResources(Me.stsLblCoordinates, "stsLblCoordinates")
        Me.stsLblCoordinates.BorderSides = CType((((System.Windows.Forms.ToolStripStatusLabelBorderSides.Left Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Top) _
            Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Right) _
            Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Bottom), System.Windows.Forms.ToolStripStatusLabelBorderSides)
        Me.stsLblCoordinates.BorderStyle = System.Windows.Forms.Border3DStyle.SunkenInner
        Me.stsLblCoordinates.Name = "stsLblCoordinates"
        '
        'stsLblCoordinates2
        '
        resources.ApplyResources(Me.stsLblCoordinates2, "stsLblCoordinates2")
        Me.stsLblCoordinates2.BorderSides = CType((((System.Windows.Forms.ToolStripStatusLabelBorderSides.Left Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Top) _
            Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Right) _
            Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Bottom), System.Windows.Forms.ToolStripStatusLabelBorderSides)
        Me.stsLblCoordinates2.BorderStyle = System.Windows.Forms.Border3DStyle.SunkenInner
        Me.stsLblCoordinates2.Name = "stsLblCoordinates2"
        '
        'stsLblCoordinates3
        '
        resources.ApplyResources(Me.stsLblCoordinates3, "stsLblCoordinates3")
        Me.stsLblCoordinates3.BorderSides = CType((((System.Windows.Forms.ToolStripStatusLabelBorderSides.Left Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Top) _
            Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Right) _
            Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Bottom), System.Windows.Forms.ToolStripStatusLabelBorderSides)
        Me.stsLblCoordinates3.BorderStyle = System.Windows.Forms.Border3DStyle.SunkenInner
        Me.stsLblCoordinates3.Name = "stsLblCoordinates3"
        '
        'stsLblElevation
        '
        resources.ApplyResources(Me.stsLblElevation, "stsLblElevation")
        Me.stsLblElevation.BorderSides = CType((((System.Windows.Forms.ToolStripStatusLabelBorderSides.Left Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Top) _
            Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Right) _
            Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Bottom), System.Windows.Forms.ToolStripStatusLabelBorderSides)
        Me.stsLblElevation.BorderStyle = System.Windows.Forms.Border3DStyle.SunkenInner
        Me.stsLblElevation.Name = "stsLblElevation"
        '
        'tbpMap
        '
        Me.tbpMap.BackColor = System.Drawing.Color.Transparent
        Me.tbpMap.Controls.Add(Me.StatusStripMap)
        resources.ApplyResources(Me.tbpMap, "tbpMap")
        Me.tbpMap.Name = "tbpMap"
        Me.tbpMap.UseVisualStyleBackColor = True
        '
        'StatusStripMap
        '
        resources.ApplyResources(Me.StatusStripMap, "StatusStripMap")
        Me.StatusStripMap.GripStyle = System.Windows.Forms.ToolStripGripStyle.Visible
        Me.StatusStripMap.ImageScalingSize = New System.Drawing.Size(24, 24)
        Me.StatusStripMap.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.stsLblDimens1, Me.stsLblDatum, Me.stsLblProj, Me.stsLblScale, Me.stsLblZoom, Me.stsLblDistance, Me.stsLblArea, Me.stsLblAutoInfo, Me.stsLblObjectsLocked})
        Me.StatusStripMap.Name = "StatusStripMap"
        Me.StatusStripMap.ShowItemToolTips = True
        '
        'stsLblDimens1
        '
        resources.ApplyResources(Me.stsLblDimens1, "stsLblDimens1")
        Me.stsLblDimens1.BorderSides = CType((((System.Windows.Forms.ToolStripStatusLabelBorderSides.Left Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Top) _
            Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Right) _
            Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Bottom), System.Windows.Forms.ToolStripStatusLabelBorderSides)
        Me.stsLblDimens1.BorderStyle = System.Windows.Forms.Border3DStyle.SunkenInner
        Me.stsLblDimens1.Name = "stsLblDimens1"
        '
        'stsLblDatum
        '
        resources.ApplyResources(Me.stsLblDatum, "stsLblDatum")
        Me.stsLblDatum.BorderSides = CType((((System.Windows.Forms.ToolStripStatusLabelBorderSides.Left Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Top) _
            Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Right) _
            Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Bottom), System.Windows.Forms.ToolStripStatusLabelBorderSides)
        Me.stsLblDatum.BorderStyle = System.Windows.Forms.Border3DStyle.SunkenInner
        Me.stsLblDatum.Name = "stsLblDatum"
        '
        'stsLblProj
        '
        resources.ApplyResources(Me.stsLblProj, "stsLblProj")
        Me.stsLblProj.BorderSides = CType((((System.Windows.Forms.ToolStripStatusLabelBorderSides.Left Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Top) _
            Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Right) _
            Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Bottom), System.Windows.Forms.ToolStripStatusLabelBorderSides)
        Me.stsLblProj.BorderStyle = System.Windows.Forms.Border3DStyle.SunkenInner
        Me.stsLblProj.Name = "stsLblProj"
        '
        'stsLblScale
        '
        resources.ApplyResources(Me.stsLblScale, "stsLblScale")
        Me.stsLblScale.BorderSides = CType((((System.Windows.Forms.ToolStripStatusLabelBorderSides.Left Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Top) _
            Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Right) _
            Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Bottom), System.Windows.Forms.ToolStripStatusLabelBorderSides)
        Me.stsLblScale.BorderStyle = System.Windows.Forms.Border3DStyle.SunkenInner
        Me.stsLblScale.Name = "stsLblScale"
        '
        'stsLblZoom
        '
        resources.ApplyResources(Me.stsLblZoom, "stsLblZoom")
        Me.stsLblZoom.BorderSides = CType((((System.Windows.Forms.ToolStripStatusLabelBorderSides.Left Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Top) _
            Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Right) _
            Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Bottom), System.Windows.Forms.ToolStripStatusLabelBorderSides)
        Me.stsLblZoom.BorderStyle = System.Windows.Forms.Border3DStyle.SunkenInner
        Me.stsLblZoom.Name = "stsLblZoom"
        '
        'stsLblDistance
        '
        resources.ApplyResources(Me.stsLblDistance, "stsLblDistance")
        Me.stsLblDistance.BorderSides = CType((((System.Windows.Forms.ToolStripStatusLabelBorderSides.Left Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Top) _
            Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Right) _
            Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Bottom), System.Windows.Forms.ToolStripStatusLabelBorderSides)
        Me.stsLblDistance.BorderStyle = System.Windows.Forms.Border3DStyle.SunkenInner
        Me.stsLblDistance.Name = "stsLblDistance"
        '
        'stsLblArea
        '
        resources.ApplyResources(Me.stsLblArea, "stsLblArea")
        Me.stsLblArea.BorderSides = CType((((System.Windows.Forms.ToolStripStatusLabelBorderSides.Left Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Top) _
            Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Right) _
            Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Bottom), System.Windows.Forms.ToolStripStatusLabelBorderSides)
        Me.stsLblArea.BorderStyle = System.Windows.Forms.Border3DStyle.SunkenInner
        Me.stsLblArea.Name = "stsLblArea"
        '
        'stsLblAutoInfo
        '
        resources.ApplyResources(Me.stsLblAutoInfo, "stsLblAutoInfo")
        Me.stsLblAutoInfo.BorderSides = CType((((System.Windows.Forms.ToolStripStatusLabelBorderSides.Left Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Top) _
            Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Right) _
            Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Bottom), System.Windows.Forms.ToolStripStatusLabelBorderSides)
        Me.stsLblAutoInfo.BorderStyle = System.Windows.Forms.Border3DStyle.SunkenInner
        Me.stsLblAutoInfo.Name = "stsLblAutoInfo"
        '
        'stsLblObjectsLocked
        '
        resources.ApplyResources(Me.stsLblObjectsLocked, "stsLblObjectsLocked")
        Me.stsLblObjectsLocked.BorderSides = CType((((System.Windows.Forms.ToolStripStatusLabelBorderSides.Left Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Top) _
            Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Right) _
            Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Bottom), System.Windows.Forms.ToolStripStatusLabelBorderSides)
        Me.stsLblObjectsLocked.BorderStyle = System.Windows.Forms.Border3DStyle.SunkenInner
        Me.stsLblObjectsLocked.Name = "stsLblObjectsLocked"
        '
        'tbpClose
        '
        Me.tbpClose.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.tbpClose, "tbpClose")
        Me.tbpClose.Name = "tbpClose"
        Me.tbpClose.UseVisualStyleBackColor = True
        '
        'DockPanel1
        '
        Me.DockPanel1.DefaultFloatWindowSize = New System.Drawing.Size(600, 400)
        resources.ApplyResources(Me.DockPanel1, "DockPanel1")
        Me.DockPanel1.DockBackColor = System.Drawing.SystemColors.ControlDark
        Me.DockPanel1.DockLeftPortion = 0.23R
        Me.DockPanel1.DockRightPortion = 0.23R
        Me.DockPanel1.Name = "DockPanel1"
        Me.DockPanel1.ShowDocumentIcon = True
        Me.DockPanel1.Theme = New WeifenLuo.WinFormsUI.Docking.VS2015LightTheme()
        '
        'Ribbon1
        '
        resources.ApplyResources(Me.Ribbon1, "Ribbon1")
        Me.Ribbon1.Minimized = False
        Me.Ribbon1.Name = "Ribbon1"
        Me.Ribbon1.OrbDropDown.BorderRoundness = 2
        Me.Ribbon1.OrbDropDown.Location = CType(resources.GetObject("Ribbon1.OrbDropDown.Location"), System.Drawing.Point)
        Me.Ribbon1.OrbDropDown.MenuItems.Add(Me.RibbonSeparator5)
        Me.Ribbon1.OrbDropDown.MenuItems.Add(Me.mnuNew)
        Me.Ribbon1.OrbDropDown.MenuItems.Add(Me.mnuLoad)
        Me.Ribbon1.OrbDropDown.MenuItems.Add(Me.mnuMerge)
        Me.Ribbon1.OrbDropDown.MenuItems.Add(Me.mnuSplit)
        Me.Ribbon1.OrbDropDown.MenuItems.Add(Me.mnuSave)
        Me.Ribbon1.OrbDropDown.MenuItems.Add(Me.mnuClose)
        Me.Ribbon1.OrbDropDown.MenuItems.Add(Me.RibbonSeparator1)
        Me.Ribbon1.OrbDropDown.MenuItems.Add(Me.mnuPrint)
        Me.Ribbon1.OrbDropDown.MenuItems.Add(Me.mnuCopyToClipboard)
        Me.Ribbon1.OrbDropDown.Name = ""
        Me.Ribbon1.OrbDropDown.OptionItems.Add(Me.mnuHelp)
        Me.Ribbon1.OrbDropDown.OptionItems.Add(Me.mnuAbout)
        Me.Ribbon1.OrbDropDown.Size = CType(resources.GetObject("Ribbon1.OrbDropDown.Size"), System.Drawing.Size)
        Me.Ribbon1.OrbDropDown.TabIndex = CType(resources.GetObject("Ribbon1.OrbDropDown.TabIndex"), Integer)
        Me.Ribbon1.OrbStyle = System.Windows.Forms.RibbonOrbStyle.Office_2013
        Me.Ribbon1.OrbText = "File"
        Me.Ribbon1.QuickAccessToolbar.DropDownButtonItems.Add(Me.mnuQuickMinimize)
        Me.Ribbon1.QuickAccessToolbar.DropDownButtonItems.Add(Me.RibbonSeparator54)
        Me.Ribbon1.QuickAccessToolbar.DropDownButtonItems.Add(Me.mnuQuickFileManager)
        Me.Ribbon1.QuickAccessToolbar.DropDownButtonItems.Add(Me.RibbonSeparator3)
        Me.Ribbon1.QuickAccessToolbar.DropDownButtonItems.Add(Me.mnuQuickNewWebMap)
        Me.Ribbon1.QuickAccessToolbar.DropDownButtonItems.Add(Me.mnuQuickNewRasterMap)
        Me.Ribbon1.QuickAccessToolbar.DropDownButtonItems.Add(Me.mnuQuickNewVectMap)
        Me.Ribbon1.QuickAccessToolbar.DropDownButtonItems.Add(Me.RibbonSeparator40)
        Me.Ribbon1.QuickAccessToolbar.DropDownButtonItems.Add(Me.mnuQuickLoadProject)
        Me.Ribbon1.QuickAccessToolbar.DropDownButtonItems.Add(Me.mnuQuickLoadMap)
        Me.Ribbon1.QuickAccessToolbar.DropDownButtonItems.Add(Me.mnuQuickLoadGpxData)
        Me.Ribbon1.QuickAccessToolbar.DropDownButtonItems.Add(Me.mnuQuickLoadToponyms)
        Me.Ribbon1.QuickAccessToolbar.DropDownButtonItems.Add(Me.mnuQuickLoadPhotos)
        Me.Ribbon1.QuickAccessToolbar.DropDownButtonItems.Add(Me.RibbonSeparator51)
        Me.Ribbon1.QuickAccessToolbar.DropDownButtonItems.Add(Me.mnuQuickSaveProject)
        Me.Ribbon1.QuickAccessToolbar.DropDownButtonItems.Add(Me.mnuQuickSaveMap)
        Me.Ribbon1.QuickAccessToolbar.DropDownButtonItems.Add(Me.mnuQuickSaveGpx)
        Me.Ribbon1.QuickAccessToolbar.DropDownButtonItems.Add(Me.mnuQuickSaveToponyms)
        Me.Ribbon1.QuickAccessToolbar.DropDownButtonItems.Add(Me.mnuQuickSavePhotos)
        Me.Ribbon1.QuickAccessToolbar.DropDownButtonItems.Add(Me.RibbonSeparator52)
        Me.Ribbon1.QuickAccessToolbar.DropDownButtonItems.Add(Me.mnuQuickListWaypoints)
        Me.Ribbon1.QuickAccessToolbar.DropDownButtonItems.Add(Me.mnuQuickListTracks)
        Me.Ribbon1.QuickAccessToolbar.DropDownButtonItems.Add(Me.mnuQuickListRoutes)
        Me.Ribbon1.QuickAccessToolbar.DropDownButtonItems.Add(Me.mnuQuickListToponyms)
        Me.Ribbon1.QuickAccessToolbar.DropDownButtonItems.Add(Me.mnuQuickListPhotos)
        Me.Ribbon1.QuickAccessToolbar.DropDownButtonItems.Add(Me.RibbonSeparator21)
        Me.Ribbon1.QuickAccessToolbar.DropDownButtonItems.Add(Me.mnuQuickUtPreferences)
        Me.Ribbon1.RibbonTabFont = New System.Drawing.Font("Trebuchet MS", 8.0!)
        Me.Ribbon1.Tabs.Add(Me.tabHome)
        Me.Ribbon1.Tabs.Add(Me.tabView)
        Me.Ribbon1.Tabs.Add(Me.tabManagement)
        Me.Ribbon1.Tabs.Add(Me.tabNavigation)
        Me.Ribbon1.Tabs.Add(Me.tabUtilities)
        Me.Ribbon1.TabSpacing = 4
        '
        'RibbonSeparator5
        '
        Me.RibbonSeparator5.Name = "RibbonSeparator5"
        resources.ApplyResources(Me.RibbonSeparator5, "RibbonSeparator5")
        '
        'mnuNew
        '
        Me.mnuNew.DrawDropDownIconsBar = False
        Me.mnuNew.DropDownArrowDirection = System.Windows.Forms.RibbonArrowDirection.Left
        Me.mnuNew.DropDownItems.Add(Me.RibbonSeparator43)
        Me.mnuNew.DropDownItems.Add(Me.mnuNewWebMap)
        Me.mnuNew.DropDownItems.Add(Me.mnuNewRasterMap)
        Me.mnuNew.DropDownItems.Add(Me.mnuNewVectMap)
        Me.mnuNew.DropDownItems.Add(Me.RibbonSeparator42)
        Me.mnuNew.DropDownItems.Add(Me.mnuNewFileGpx)
        Me.mnuNew.DropDownItems.Add(Me.mnuNewFileToponyms)
        Me.mnuNew.Image = Global.My.Resources.imgMdiRibbon._New
        Me.mnuNew.LargeImage = Global.My.Resources.imgMdiRibbon._New
        Me.mnuNew.Name = "mnuNew"
        Me.mnuNew.SmallImage = Global.My.Resources.imgMdiRibbon._New
        Me.mnuNew.Style = System.Windows.Forms.RibbonButtonStyle.DropDown
        resources.ApplyResources(Me.mnuNew, "mnuNew")
        '
        'RibbonSeparator43
        '
        Me.RibbonSeparator43.Name = "RibbonSeparator43"
        resources.ApplyResources(Me.RibbonSeparator43, "RibbonSeparator43")
        '
        'mnuNewWebMap
        '
        Me.mnuNewWebMap.DropDownArrowDirection = System.Windows.Forms.RibbonArrowDirection.Left
        Me.mnuNewWebMap.Image = Global.My.Resources.imgMdiRibbon.NewMapWeb
        Me.mnuNewWebMap.LargeImage = Global.My.Resources.imgMdiRibbon.NewMapWeb
        Me.mnuNewWebMap.Name = "mnuNewWebMap"
        Me.mnuNewWebMap.SmallImage = Global.My.Resources.imgMdiRibbon.NewMapWeb
        resources.ApplyResources(Me.mnuNewWebMap, "mnuNewWebMap")
        '
        'mnuNewRasterMap
        '
        Me.mnuNewRasterMap.DropDownArrowDirection = System.Windows.Forms.RibbonArrowDirection.Left
        Me.mnuNewRasterMap.Image = Global.My.Resources.imgMdiRibbon.NewMapRaster
        Me.mnuNewRasterMap.LargeImage = Global.My.Resources.imgMdiRibbon.NewMapRaster
        Me.mnuNewRasterMap.Name = "mnuNewRasterMap"
        Me.mnuNewRasterMap.SmallImage = Global.My.Resources.imgMdiRibbon.NewMapRaster
        resources.ApplyResources(Me.mnuNewRasterMap, "mnuNewRasterMap")
        '
        'mnuNewVectMap
        '
        Me.mnuNewVectMap.DropDownArrowDirection = System.Windows.Forms.RibbonArrowDirection.Left
        Me.mnuNewVectMap.Image = Global.My.Resources.imgMdiRibbon.NewMapVect
        Me.mnuNewVectMap.LargeImage = Global.My.Resources.imgMdiRibbon.NewMapVect
        Me.mnuNewVectMap.Name = "mnuNewVectMap"
        Me.mnuNewVectMap.SmallImage = Global.My.Resources.imgMdiRibbon.NewMapVect
        resources.ApplyResources(Me.mnuNewVectMap, "mnuNewVectMap")
        '
        'RibbonSeparator42
        '
        Me.RibbonSeparator42.Name = "RibbonSeparator42"
        resources.ApplyResources(Me.RibbonSeparator42, "RibbonSeparator42")
        InitializeComponentPart2()
        InitializeComponentPart3()
        InitializeComponentPart4()
        InitializeComponentPart5()
        InitializeComponentPart6()

    End Sub
End Class
