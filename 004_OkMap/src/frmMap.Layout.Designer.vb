Imports System.Globalization
Imports Cartography
Imports System.Data.SQLite

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class frmMap
    Inherits WeifenLuo.WinFormsUI.Docking.DockContent

    Private components As System.ComponentModel.IContainer

    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmMap))
        Me.picImage = New WinForm.PictureBoxPlus()
        Me.ContextMenu1 = New WinForm.ContextMenuStripPlus(Me.components)
        Me.cmnObjSelect = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmnObjInfo = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmnObjModify = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmnObjDelete = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmnSep0 = New System.Windows.Forms.ToolStripSeparator()
        Me.cmnGpxFunctions = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmnObjStatistics = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmnObjGraphs = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmnObjExportData = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmnObjSep0 = New System.Windows.Forms.ToolStripSeparator()
        Me.cmnObjFindBegin = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmnObjFindEnd = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmnObjSep1 = New System.Windows.Forms.ToolStripSeparator()
        Me.cmnObjAltitudesTimes = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmnObjOptimize = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmnObjSep2 = New System.Windows.Forms.ToolStripSeparator()
        Me.cmnObjDuplicate = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmnObjInvert = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmnObjMergeSegments = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmnObjAddToJoin = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmnObjSep3 = New System.Windows.Forms.ToolStripSeparator()
        Me.cmnObjNewSegment = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmnObjDivideTrack = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmnOtherFunctions = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmnObjSetDescription = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmnObjSetDemAltitude = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmnObjOpenFileOrLink = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator5 = New System.Windows.Forms.ToolStripSeparator()
        Me.cmnObjMove = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmnObjMoveLab = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmnObjHide = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator()
        Me.cmnObjGenerateWpt = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmnObjGenerateTrk = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmnObjDownload = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator4 = New System.Windows.Forms.ToolStripSeparator()
        Me.cmnObjNavigate = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmnObjSendPositionOkMap = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmnObjSendPositionWeb = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmnSep1 = New System.Windows.Forms.ToolStripSeparator()
        Me.cmnMouseCoordinates = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmnCooCopy = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmnCooView = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmnCooClear = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmnCoordinatesSep1 = New System.Windows.Forms.ToolStripSeparator()
        Me.cmnCooSet = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmnCooSaveWaypoint = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmnCooSaveToponym = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmnCooGenWaypoint = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmnCoordinatesSep2 = New System.Windows.Forms.ToolStripSeparator()
        Me.cmnCooMapsFind = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmnCooGpxsFind = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmnCoordinatesSep3 = New System.Windows.Forms.ToolStripSeparator()
        Me.cmnCooDownloadDem = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmnCooShowCompass = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmnCooAlmanac = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmnCooGeotagPhotos = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmnCooRouting = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmnCooRoutingFromHere = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmnCooRoutingToHere = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmnCooRoutingCalculate = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmnCooRoutingReset = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmnCooExternalServices = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmnCooExtGoogleEarth = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmnCooExtGoogleMaps = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmnCooExtGoogleMapsPlace = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmnCooExtGoogleStreetView = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmnCooExtOpenStreetMap = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmnCooExtWikiloc = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmnCooExtGeocachingCom = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmnCooExtPeakfinderCom = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmnCooExtMeteogram = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmnCooExtZoomEarth = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmnCooExtEarthNullSchool = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmnCooExtNoaaDeclination = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmnCooExtNoaaMagneticField = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmnCooExtSkyChart = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmnSep2 = New System.Windows.Forms.ToolStripSeparator()
        Me.cmnSelection = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmnAllSelect = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmnAllSelectWpt = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmnAllSelectRte = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmnAllSelectTrk = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmnAllSelectGpx = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmnAllSelectSep0 = New System.Windows.Forms.ToolStripSeparator()
        Me.cmnAllSelectTop = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmnAllSelectPho = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmnAllSelectMapIco = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmnAllSelectMapCom = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmnAllSelectSep1 = New System.Windows.Forms.ToolStripSeparator()
        Me.cmnAllSelectPnt = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmnAllSelectMpnt = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmnAllSelectPli = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmnAllSelectPgo = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmnAllSelectPie = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmnAllSelectVct = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmnAllSelectSep2 = New System.Windows.Forms.ToolStripSeparator()
        Me.cmnAllSelectAll = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmnAllInvert = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmnSelObjects = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmnSelModify = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmnSelModifyWpt = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmnSelModifyRte = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmnSelModifyRteWpt = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmnSelModifyTrk = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmnSelModifySep0 = New System.Windows.Forms.ToolStripSeparator()
        Me.cmnSelModifyTop = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmnSelModifyPho = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmnSelModifySep1 = New System.Windows.Forms.ToolStripSeparator()
        Me.cmnSelModifyPnt = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmnSelModifyMpnt = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmnSelModifyPli = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmnSelModifyPgo = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmnSelModifyPie = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmnSelModifyVct = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmnSelMove = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmnSelMoveWpt = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmnSelMoveRte = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmnSelMoveRteWpt = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmnSelMoveTrk = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmnSelMoveTrkPnt = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmnSelMoveGpx = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmnSelMoveSep0 = New System.Windows.Forms.ToolStripSeparator()
        Me.cmnSelMoveTop = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmnSelMoveMapIco = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmnSelMoveMapCom = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmnSelMoveSep1 = New System.Windows.Forms.ToolStripSeparator()
        Me.cmnSelMovePnt = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmnSelMoveMpnt = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmnSelMoveMpntPnt = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmnSelMovePli = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmnSelMovePliPnt = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmnSelMovePgo = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmnSelMovePgoPnt = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmnSelMovePie = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmnSelMoveVct = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmnSelMoveLab = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmnSelMoveLabWpt = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmnSelMoveLabRte = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmnSelMoveLabRteWpt = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmnSelMoveLabTrk = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmnSelMoveLabGpx = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.cmnSelMoveLabTop = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmnSelHide = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmnSelHideWpt = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmnSelHideRte = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmnSelHideTrk = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmnSelHideGpx = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmnSelHideSep0 = New System.Windows.Forms.ToolStripSeparator()
        Me.cmnSelHideTop = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmnSelHidePho = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmnSelHideMapIco = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmnSelHideMapCom = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmnSelHideSep1 = New System.Windows.Forms.ToolStripSeparator()
        Me.cmnSelHidePnt = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmnSelHideMpnt = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmnSelHidePli = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmnSelHidePgo = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmnSelHidePie = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmnSelHideVct = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmnSelHideSep2 = New System.Windows.Forms.ToolStripSeparator()
        Me.cmnSelHideAll = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmnSelDelete = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmnSelDeleteWpt = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmnSelDeleteRte = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmnSelDeleteRteWpt = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmnSelDeleteTrk = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmnSelDeleteTrkPnt = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmnSelDeleteGpx = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmnSelDeleteSep0 = New System.Windows.Forms.ToolStripSeparator()
        Me.cmnSelDeleteTop = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmnSelDeletePho = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmnSelDeleteMapIco = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmnSelDeleteMapCom = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmnSelDeleteSep1 = New System.Windows.Forms.ToolStripSeparator()
        Me.cmnSelDeletePnt = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmnSelDeleteMpnt = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmnSelDeleteMpntPnt = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmnSelDeletePli = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmnSelDeletePliPnt = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmnSelDeletePgo = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmnSelDeletePgoPnt = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmnSelDeletePie = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmnSelDeleteVct = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmnSelDeleteSep2 = New System.Windows.Forms.ToolStripSeparator()
        Me.cmnSelDeleteAll = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmnAllObjects = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmnAllMove = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmnAllMoveWpt = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmnAllMoveRte = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmnAllMoveTrk = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmnAllMoveGpx = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmnAllMoveSep0 = New System.Windows.Forms.ToolStripSeparator()
        Me.cmnAllMoveTop = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmnAllMoveMapIco = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmnAllMoveMapCom = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmnAllMoveSep1 = New System.Windows.Forms.ToolStripSeparator()
        Me.cmnAllMovePnt = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmnAllMoveMpnt = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmnAllMovePli = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmnAllMovePgo = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmnAllMovePie = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmnAllMoveVct = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmnAllMoveLab = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmnAllMoveLabWpt = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmnAllMoveLabRte = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmnAllMoveLabRteWpt = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmnAllMoveLabTrk = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmnAllMoveLabGpx = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.cmnAllMoveLabTop = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmnAllUnhide = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmnAllUnhideWpt = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmnAllUnhideRte = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmnAllUnhideTrk = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmnAllUnhideGpx = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmnAllUnhideSep0 = New System.Windows.Forms.ToolStripSeparator()
        Me.cmnAllUnhideTop = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmnAllUnhidePho = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmnAllUnhideMapIco = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmnAllUnhideMapCom = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmnAllUnhideSep1 = New System.Windows.Forms.ToolStripSeparator()
        Me.cmnAllUnhidePnt = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmnAllUnhideMpnt = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmnAllUnhidePli = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmnAllUnhidePgo = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmnAllUnhidePie = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmnAllUnhideVct = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmnAllUnhideSep2 = New System.Windows.Forms.ToolStripSeparator()
        Me.cmnAllUnhideAll = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmnAllDelete = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmnAllDeleteWpt = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmnAllDeleteRte = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmnAllDeleteTrk = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmnAllDeleteGpx = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmnAllDeleteSep0 = New System.Windows.Forms.ToolStripSeparator()
        Me.cmnAllDeleteTop = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmnAllDeletePho = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmnAllDeleteMapIco = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmnAllDeleteMapCom = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmnAllDeleteSep1 = New System.Windows.Forms.ToolStripSeparator()
        Me.cmnAllDeletePnt = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmnAllDeleteMpnt = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmnAllDeletePli = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmnAllDeletePgo = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmnAllDeletePie = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmnAllDeleteVct = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmnAllDeleteSep2 = New System.Windows.Forms.ToolStripSeparator()
        Me.cmnAllDeleteAll = New System.Windows.Forms.ToolStripMenuItem()
        Me.OpenFileDialog1 = New System.Windows.Forms.OpenFileDialog()
        Me.SaveFileDialog1 = New System.Windows.Forms.SaveFileDialog()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.cmdPointCenter = New System.Windows.Forms.Button()
        Me.cmdPointBottomRight = New System.Windows.Forms.Button()
        Me.cmPointBottomLeft = New System.Windows.Forms.Button()
        Me.cmdPointTopRight = New System.Windows.Forms.Button()
        Me.cmdPointTopLeft = New System.Windows.Forms.Button()
        Me.cmdPointDown = New System.Windows.Forms.Button()
        Me.cmdPointRight = New System.Windows.Forms.Button()
        Me.cmdPointLeft = New System.Windows.Forms.Button()
        Me.cmdPointUp = New System.Windows.Forms.Button()
        Me.pagTiling = New System.Windows.Forms.TabPage()
        Me.Label57 = New System.Windows.Forms.Label()
        Me.Label56 = New System.Windows.Forms.Label()
        Me.Label55 = New System.Windows.Forms.Label()
        Me.picTilTiles = New System.Windows.Forms.PictureBox()
        Me.picTilMap = New System.Windows.Forms.PictureBox()
        Me.picTilResizing = New System.Windows.Forms.PictureBox()
        Me.picTilOutput = New System.Windows.Forms.PictureBox()
        Me.pnlTilDiv3 = New System.Windows.Forms.Panel()
        Me.pnlTilDiv2 = New System.Windows.Forms.Panel()
        Me.pnlTilDiv1 = New System.Windows.Forms.Panel()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label44 = New System.Windows.Forms.Label()
        Me.Label43 = New System.Windows.Forms.Label()
        Me.Label42 = New System.Windows.Forms.Label()
        Me.lblTilAdvise = New System.Windows.Forms.Label()
        Me.cmdTilOptimize = New System.Windows.Forms.Button()
        Me.cmdTilUnSelectAll = New System.Windows.Forms.Button()
        Me.cmdTilSelectAll = New System.Windows.Forms.Button()
        Me.chkTilViewTiles = New System.Windows.Forms.CheckBox()
        Me.cmdTilSave = New System.Windows.Forms.Button()
        Me.cmdTilCancel = New System.Windows.Forms.Button()
        Me.numTilZoomMax = New System.Windows.Forms.NumericUpDown()
        Me.Label29 = New System.Windows.Forms.Label()
        Me.numTilZoomMin = New System.Windows.Forms.NumericUpDown()
        Me.Label28 = New System.Windows.Forms.Label()
        Me.numTilID = New System.Windows.Forms.NumericUpDown()
        Me.lblTilesNumWidth = New System.Windows.Forms.Label()
        Me.lblTilesNumHeight = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.txtTilTitle = New System.Windows.Forms.TextBox()
        Me.cboTilScaleJnx = New System.Windows.Forms.ComboBox()
        Me.Label25 = New System.Windows.Forms.Label()
        Me.Label24 = New System.Windows.Forms.Label()
        Me.trkTilHeight = New System.Windows.Forms.TrackBar()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.cboTilOutput = New System.Windows.Forms.ComboBox()
        Me.trkTilWidth = New System.Windows.Forms.TrackBar()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.cboTilResizeFilter = New System.Windows.Forms.ComboBox()
        Me.lblTilImgScale = New System.Windows.Forms.Label()
        Me.txtTilWidth = New System.Windows.Forms.TextBox()
        Me.numTilJpegQuality = New System.Windows.Forms.NumericUpDown()
        Me.txtTilHeight = New System.Windows.Forms.TextBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.cboTilImageFormat = New System.Windows.Forms.ComboBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.numTilDrawOrder = New System.Windows.Forms.NumericUpDown()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.numTilTransparency = New System.Windows.Forms.NumericUpDown()
        Me.trkTilImgScale = New System.Windows.Forms.TrackBar()
        Me.pagRotate = New System.Windows.Forms.TabPage()
        Me.Label46 = New System.Windows.Forms.Label()
        Me.picNorOrientate = New System.Windows.Forms.PictureBox()
        Me.pnlNorDiv1 = New System.Windows.Forms.Panel()
        Me.picNorOutput = New System.Windows.Forms.PictureBox()
        Me.Label45 = New System.Windows.Forms.Label()
        Me.cmdNorSave = New System.Windows.Forms.Button()
        Me.cmdNorCancel = New System.Windows.Forms.Button()
        Me.Label40 = New System.Windows.Forms.Label()
        Me.numNorDestinationAngleDeg = New System.Windows.Forms.NumericUpDown()
        Me.numNorJpegQuality = New System.Windows.Forms.NumericUpDown()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.cboNorImageFormat = New System.Windows.Forms.ComboBox()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.pagResize = New System.Windows.Forms.TabPage()
        Me.pnlResDiv1 = New System.Windows.Forms.Panel()
        Me.picResResizing = New System.Windows.Forms.PictureBox()
        Me.Label50 = New System.Windows.Forms.Label()
        Me.picResOutput = New System.Windows.Forms.PictureBox()
        Me.Label49 = New System.Windows.Forms.Label()
        Me.cmdResSave = New System.Windows.Forms.Button()
        Me.cmdResCancel = New System.Windows.Forms.Button()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.cboResResizeFilter = New System.Windows.Forms.ComboBox()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.lblResImgWidth = New System.Windows.Forms.Label()
        Me.lblResImgHeight = New System.Windows.Forms.Label()
        Me.Label23 = New System.Windows.Forms.Label()
        Me.lblResImgScale = New System.Windows.Forms.Label()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.numResJpegQuality = New System.Windows.Forms.NumericUpDown()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.cboResImageFormat = New System.Windows.Forms.ComboBox()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.trkResImgScale = New System.Windows.Forms.TrackBar()
        Me.pagWarp = New System.Windows.Forms.TabPage()
        Me.lblDeprecated = New System.Windows.Forms.Label()
        Me.Label58 = New System.Windows.Forms.Label()
        Me.picWarWarping = New System.Windows.Forms.PictureBox()
        Me.Label52 = New System.Windows.Forms.Label()
        Me.pnlWarDiv1 = New System.Windows.Forms.Panel()
        Me.picWarOutput = New System.Windows.Forms.PictureBox()
        Me.Label51 = New System.Windows.Forms.Label()
        Me.cmdWarSave = New System.Windows.Forms.Button()
        Me.cmdWarCancel = New System.Windows.Forms.Button()
        Me.Label35 = New System.Windows.Forms.Label()
        Me.lnkWarGdalWarp = New System.Windows.Forms.LinkLabel()
        Me.txtWarParams = New System.Windows.Forms.TextBox()
        Me.Label36 = New System.Windows.Forms.Label()
        Me.cboWarProjectionPreset = New System.Windows.Forms.ComboBox()
        Me.Label34 = New System.Windows.Forms.Label()
        Me.txtWarFilter = New System.Windows.Forms.TextBox()
        Me.cboWarColumn = New System.Windows.Forms.ComboBox()
        Me.Label33 = New System.Windows.Forms.Label()
        Me.numWarJpegQuality = New System.Windows.Forms.NumericUpDown()
        Me.Label31 = New System.Windows.Forms.Label()
        Me.cboWarImageFormat = New System.Windows.Forms.ComboBox()
        Me.Label32 = New System.Windows.Forms.Label()
        Me.pagMerge = New System.Windows.Forms.TabPage()
        Me.picMerMerge = New System.Windows.Forms.PictureBox()
        Me.Label54 = New System.Windows.Forms.Label()
        Me.pnlMerDiv1 = New System.Windows.Forms.Panel()
        Me.picMerOutput = New System.Windows.Forms.PictureBox()
        Me.Label53 = New System.Windows.Forms.Label()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.txtMerMapFilename = New System.Windows.Forms.TextBox()
        Me.cmdMerMapFilename = New System.Windows.Forms.Button()
        Me.cmdMerSave = New System.Windows.Forms.Button()
        Me.cmdMerCancel = New System.Windows.Forms.Button()
        Me.Label39 = New System.Windows.Forms.Label()
        Me.cboMerResizeFilter = New System.Windows.Forms.ComboBox()
        Me.numMerJpegQuality = New System.Windows.Forms.NumericUpDown()
        Me.Label37 = New System.Windows.Forms.Label()
        Me.cboMerImageFormat = New System.Windows.Forms.ComboBox()
        Me.Label38 = New System.Windows.Forms.Label()
        Me.numCroJpegQuality = New System.Windows.Forms.NumericUpDown()
        Me.pagCrop = New System.Windows.Forms.TabPage()
        Me.cmdCroCoordBR = New System.Windows.Forms.Button()
        Me.cmdCroCoordTL = New System.Windows.Forms.Button()
        Me.Label48 = New System.Windows.Forms.Label()
        Me.picCroArea = New System.Windows.Forms.PictureBox()
        Me.pnlCroDiv1 = New System.Windows.Forms.Panel()
        Me.picCroOutput = New System.Windows.Forms.PictureBox()
        Me.Label47 = New System.Windows.Forms.Label()
        Me.cmdCroSave = New System.Windows.Forms.Button()
        Me.cmdCroCancel = New System.Windows.Forms.Button()
        Me.numCroImgHeight = New System.Windows.Forms.NumericUpDown()
        Me.numCroImgWidth = New System.Windows.Forms.NumericUpDown()
        Me.numCroImgTop = New System.Windows.Forms.NumericUpDown()
        Me.numCroImgLeft = New System.Windows.Forms.NumericUpDown()
        Me.Label27 = New System.Windows.Forms.Label()
        Me.Label30 = New System.Windows.Forms.Label()
        Me.Label22 = New System.Windows.Forms.Label()
        Me.Label26 = New System.Windows.Forms.Label()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.cboCroImageFormat = New System.Windows.Forms.ComboBox()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.pnlCalibrate = New System.Windows.Forms.Panel()
        Me.picGeorefPoints = New System.Windows.Forms.PictureBox()
        Me.picGeorefSetup = New System.Windows.Forms.PictureBox()
        Me.Label41 = New System.Windows.Forms.Label()
        Me.pnlDiv = New System.Windows.Forms.Panel()
        Me.cmdGridSetup = New System.Windows.Forms.Button()
        Me.lblTitleCalibrate = New System.Windows.Forms.Label()
        Me.cntCoordinate = New Cartography.Coordinate()
        Me.cmdAccept = New System.Windows.Forms.Button()
        Me.cmdCancel = New System.Windows.Forms.Button()
        Me.lblXYcoord = New System.Windows.Forms.Label()
        Me.lblXY = New System.Windows.Forms.Label()
        Me.cmdRemovePoint = New System.Windows.Forms.Button()
        Me.lblPoint = New System.Windows.Forms.Label()
        Me.cmdAddPoint = New System.Windows.Forms.Button()
        Me.cboPoint = New System.Windows.Forms.ComboBox()
        Me.lblDatum = New System.Windows.Forms.Label()
        Me.lblProjection = New System.Windows.Forms.Label()
        Me.cmdMapSetup = New System.Windows.Forms.Button()
        Me.lblComment = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.FolderBrowserDialog1 = New System.Windows.Forms.FolderBrowserDialog()
        Me.HelpProvider1 = New System.Windows.Forms.HelpProvider()
        Me.pnlMapTiling = New System.Windows.Forms.Panel()
        Me.tabControls = New WinForm.TabControlPlus()
        Me.SplitContainer1 = New System.Windows.Forms.SplitContainer()
        Me.WebView21 = New Microsoft.Web.WebView2.WinForms.WebView2()
        Me.ContextMenu2 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.cmn00 = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmn01 = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmn02 = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmn03 = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmn04 = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmn05 = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmn06 = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmn07 = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmn08 = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmn09 = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmn10 = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmn11 = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmn12 = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmn13 = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmn14 = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmn15 = New System.Windows.Forms.ToolStripMenuItem()
        Me.PrintDocument1 = New System.Drawing.Printing.PrintDocument()
        Me.Dataset1 = New Dataset1()
        Me.ProjectionPresetsBindingSource = New System.Windows.Forms.BindingSource(Me.components)
        CType(Me.picImage, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ContextMenu1.SuspendLayout()
        Me.pagTiling.SuspendLayout()
        CType(Me.picTilTiles, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picTilMap, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picTilResizing, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picTilOutput, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.numTilZoomMax, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.numTilZoomMin, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.numTilID, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.trkTilHeight, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.trkTilWidth, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.numTilJpegQuality, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.numTilDrawOrder, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.numTilTransparency, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.trkTilImgScale, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pagRotate.SuspendLayout()
        CType(Me.picNorOrientate, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picNorOutput, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.numNorDestinationAngleDeg, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.numNorJpegQuality, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pagResize.SuspendLayout()
        CType(Me.picResResizing, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picResOutput, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.numResJpegQuality, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.trkResImgScale, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pagWarp.SuspendLayout()
        CType(Me.picWarWarping, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picWarOutput, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.numWarJpegQuality, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pagMerge.SuspendLayout()
        CType(Me.picMerMerge, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picMerOutput, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.numMerJpegQuality, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.numCroJpegQuality, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pagCrop.SuspendLayout()
        CType(Me.picCroArea, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picCroOutput, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.numCroImgHeight, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.numCroImgWidth, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.numCroImgTop, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.numCroImgLeft, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlCalibrate.SuspendLayout()
        CType(Me.picGeorefPoints, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picGeorefSetup, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlMapTiling.SuspendLayout()
        Me.tabControls.SuspendLayout()
        CType(Me.SplitContainer1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContainer1.Panel1.SuspendLayout()
        Me.SplitContainer1.Panel2.SuspendLayout()
        Me.SplitContainer1.SuspendLayout()
        CType(Me.WebView21, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ContextMenu2.SuspendLayout()
        CType(Me.Dataset1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ProjectionPresetsBindingSource, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'picImage
        '
        Me.picImage.BackColor = System.Drawing.SystemColors.Control
        Me.picImage.ContextMenuStrip = Me.ContextMenu1
        resources.ApplyResources(Me.picImage, "picImage")
        Me.picImage.Name = "picImage"
        Me.picImage.ScrollPosition = New System.Drawing.Point(0, 0)
        Me.picImage.TabStop = False
        Me.picImage.Theme = Nothing
        Me.picImage.ZoomFactor = 1.0R
        '
        'ContextMenu1
        '
        Me.ContextMenu1.ImageScalingSize = New System.Drawing.Size(cMarginMove, cMarginMove)
        Me.ContextMenu1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.cmnObjSelect, Me.cmnObjInfo, Me.cmnObjModify, Me.cmnObjDelete, Me.cmnSep0, Me.cmnGpxFunctions, Me.cmnOtherFunctions, Me.cmnSep1, Me.cmnMouseCoordinates, Me.cmnSep2, Me.cmnSelection, Me.cmnSelObjects, Me.cmnAllObjects})
        Me.ContextMenu1.Name = "ContextMenuStrip1"
        resources.ApplyResources(Me.ContextMenu1, "ContextMenu1")
        '
        'cmnObjSelect
        '
        Me.cmnObjSelect.Image = CType(My.Resources.imgMap.ContextSelect, System.Drawing.Image)
        resources.ApplyResources(Me.cmnObjSelect, "cmnObjSelect")
        Me.cmnObjSelect.Name = "cmnObjSelect"
        '
        'cmnObjInfo
        '
        Me.cmnObjInfo.Image = CType(My.Resources.imgMap.ContextInfo, System.Drawing.Image)
        resources.ApplyResources(Me.cmnObjInfo, "cmnObjInfo")
        Me.cmnObjInfo.Name = "cmnObjInfo"
        '
        'cmnObjModify
        '
        Me.cmnObjModify.Image = CType(My.Resources.imgMap.ContextModify, System.Drawing.Image)
        resources.ApplyResources(Me.cmnObjModify, "cmnObjModify")
        Me.cmnObjModify.Name = "cmnObjModify"
        '
        'cmnObjDelete
        '
        Me.cmnObjDelete.Image = CType(My.Resources.imgMap.ContextDelete, System.Drawing.Image)
        resources.ApplyResources(Me.cmnObjDelete, "cmnObjDelete")
        Me.cmnObjDelete.Name = "cmnObjDelete"
        '
        'cmnSep0
        '
        Me.cmnSep0.Name = "cmnSep0"
        resources.ApplyResources(Me.cmnSep0, "cmnSep0")
        '
        'cmnGpxFunctions
        '
        Me.cmnGpxFunctions.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.cmnObjStatistics, Me.cmnObjGraphs, Me.cmnObjExportData, Me.cmnObjSep0, Me.cmnObjFindBegin, Me.cmnObjFindEnd, Me.cmnObjSep1, Me.cmnObjAltitudesTimes, Me.cmnObjOptimize, Me.cmnObjSep2, Me.cmnObjDuplicate, Me.cmnObjInvert, Me.cmnObjMergeSegments, Me.cmnObjAddToJoin, Me.cmnObjSep3, Me.cmnObjNewSegment, Me.cmnObjDivideTrack})
        Me.cmnGpxFunctions.Image = CType(My.Resources.imgMap.ContextGpxFunctions, System.Drawing.Image)
        resources.ApplyResources(Me.cmnGpxFunctions, "cmnGpxFunctions")
        Me.cmnGpxFunctions.Name = "cmnGpxFunctions"
        '
        'cmnObjStatistics
        '
        Me.cmnObjStatistics.Image = CType(My.Resources.imgMap.ContextStat, System.Drawing.Image)
        resources.ApplyResources(Me.cmnObjStatistics, "cmnObjStatistics")
        Me.cmnObjStatistics.Name = "cmnObjStatistics"
        '
        'cmnObjGraphs
        '
        Me.cmnObjGraphs.Image = CType(My.Resources.imgMap.ContextGraph, System.Drawing.Image)
        resources.ApplyResources(Me.cmnObjGraphs, "cmnObjGraphs")
        Me.cmnObjGraphs.Name = "cmnObjGraphs"
        '
        'cmnObjExportData
        '
        Me.cmnObjExportData.Image = CType(My.Resources.imgMap.ContextExportData, System.Drawing.Image)
        resources.ApplyResources(Me.cmnObjExportData, "cmnObjExportData")
        Me.cmnObjExportData.Name = "cmnObjExportData"
        '
        'cmnObjSep0
        '
        Me.cmnObjSep0.Name = "cmnObjSep0"
        resources.ApplyResources(Me.cmnObjSep0, "cmnObjSep0")
        '
        'cmnObjFindBegin
        '
        Me.cmnObjFindBegin.Image = CType(My.Resources.imgMap.ContextFindBegin, System.Drawing.Image)
        resources.ApplyResources(Me.cmnObjFindBegin, "cmnObjFindBegin")
        Me.cmnObjFindBegin.Name = "cmnObjFindBegin"
        '
        'cmnObjFindEnd
        '
        Me.cmnObjFindEnd.Image = CType(My.Resources.imgMap.ContextFindEnd, System.Drawing.Image)
        resources.ApplyResources(Me.cmnObjFindEnd, "cmnObjFindEnd")
        Me.cmnObjFindEnd.Name = "cmnObjFindEnd"
        '
        'cmnObjSep1
        '
        Me.cmnObjSep1.Name = "cmnObjSep1"
        resources.ApplyResources(Me.cmnObjSep1, "cmnObjSep1")
        '
        'cmnObjAltitudesTimes
        '
        Me.cmnObjAltitudesTimes.Image = CType(My.Resources.imgMap.ContextSetTime, System.Drawing.Image)
        resources.ApplyResources(Me.cmnObjAltitudesTimes, "cmnObjAltitudesTimes")
        Me.cmnObjAltitudesTimes.Name = "cmnObjAltitudesTimes"
        '
        'cmnObjOptimize
        '
        Me.cmnObjOptimize.Image = CType(My.Resources.imgMap.ContextOptimize, System.Drawing.Image)
        resources.ApplyResources(Me.cmnObjOptimize, "cmnObjOptimize")
        Me.cmnObjOptimize.Name = "cmnObjOptimize"
        '
        'cmnObjSep2
        '
        Me.cmnObjSep2.Name = "cmnObjSep2"
        resources.ApplyResources(Me.cmnObjSep2, "cmnObjSep2")
        '
        'cmnObjDuplicate
        '
        Me.cmnObjDuplicate.Image = CType(My.Resources.imgMap.ContextDuplicate, System.Drawing.Image)
        resources.ApplyResources(Me.cmnObjDuplicate, "cmnObjDuplicate")
        Me.cmnObjDuplicate.Name = "cmnObjDuplicate"
        '
        'cmnObjInvert
        '
        Me.cmnObjInvert.Image = CType(My.Resources.imgMap.ContextInvert, System.Drawing.Image)
        resources.ApplyResources(Me.cmnObjInvert, "cmnObjInvert")
        Me.cmnObjInvert.Name = "cmnObjInvert"
        '
        'cmnObjMergeSegments
        '
        Me.cmnObjMergeSegments.Image = CType(My.Resources.imgMap.ContextMergeSegments, System.Drawing.Image)
        resources.ApplyResources(Me.cmnObjMergeSegments, "cmnObjMergeSegments")
        Me.cmnObjMergeSegments.Name = "cmnObjMergeSegments"
        '
        'cmnObjAddToJoin
        '
        Me.cmnObjAddToJoin.Image = CType(My.Resources.imgMap.ContextAddJoin, System.Drawing.Image)
        resources.ApplyResources(Me.cmnObjAddToJoin, "cmnObjAddToJoin")
        Me.cmnObjAddToJoin.Name = "cmnObjAddToJoin"
        '
        'cmnObjSep3
        '
        Me.cmnObjSep3.Name = "cmnObjSep3"
        resources.ApplyResources(Me.cmnObjSep3, "cmnObjSep3")
        '
        'cmnObjNewSegment
        '
        Me.cmnObjNewSegment.Image = CType(My.Resources.imgMap.ContextNewSegment, System.Drawing.Image)
        resources.ApplyResources(Me.cmnObjNewSegment, "cmnObjNewSegment")
        Me.cmnObjNewSegment.Name = "cmnObjNewSegment"
        '
        'cmnObjDivideTrack
        '
        Me.cmnObjDivideTrack.Image = CType(My.Resources.imgMap.ContextDivideTrack, System.Drawing.Image)
        resources.ApplyResources(Me.cmnObjDivideTrack, "cmnObjDivideTrack")
        Me.cmnObjDivideTrack.Name = "cmnObjDivideTrack"
        '
        'cmnOtherFunctions
        '
        Me.cmnOtherFunctions.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.cmnObjSetDescription, Me.cmnObjSetDemAltitude, Me.cmnObjOpenFileOrLink, Me.ToolStripSeparator5, Me.cmnObjMove, Me.cmnObjMoveLab, Me.cmnObjHide, Me.ToolStripSeparator3, Me.cmnObjGenerateWpt, Me.cmnObjGenerateTrk, Me.cmnObjDownload, Me.ToolStripSeparator4, Me.cmnObjNavigate, Me.cmnObjSendPositionOkMap, Me.cmnObjSendPositionWeb})
        Me.cmnOtherFunctions.Image = CType(My.Resources.imgMap.ContextOtherFunctions, System.Drawing.Image)
        resources.ApplyResources(Me.cmnOtherFunctions, "cmnOtherFunctions")
        Me.cmnOtherFunctions.Name = "cmnOtherFunctions"
        '
        'cmnObjSetDescription
        '
        Me.cmnObjSetDescription.Image = CType(My.Resources.imgMap.ContextInfoLoc, System.Drawing.Image)
        resources.ApplyResources(Me.cmnObjSetDescription, "cmnObjSetDescription")
        Me.cmnObjSetDescription.Name = "cmnObjSetDescription"
        '
        'cmnObjSetDemAltitude
        '
        Me.cmnObjSetDemAltitude.Image = CType(My.Resources.imgMap.ContextSetDem, System.Drawing.Image)
        resources.ApplyResources(Me.cmnObjSetDemAltitude, "cmnObjSetDemAltitude")
        Me.cmnObjSetDemAltitude.Name = "cmnObjSetDemAltitude"
        '
        'cmnObjOpenFileOrLink
        '
        Me.cmnObjOpenFileOrLink.Image = CType(My.Resources.imgMap.ContextOpen, System.Drawing.Image)
        resources.ApplyResources(Me.cmnObjOpenFileOrLink, "cmnObjOpenFileOrLink")
        Me.cmnObjOpenFileOrLink.Name = "cmnObjOpenFileOrLink"
        '
        'ToolStripSeparator5
        '
        Me.ToolStripSeparator5.Name = "ToolStripSeparator5"
        resources.ApplyResources(Me.ToolStripSeparator5, "ToolStripSeparator5")
        '
        'cmnObjMove
        '
        Me.cmnObjMove.Image = CType(My.Resources.imgMap.ContextMove, System.Drawing.Image)
        resources.ApplyResources(Me.cmnObjMove, "cmnObjMove")
        Me.cmnObjMove.Name = "cmnObjMove"
        '
        'cmnObjMoveLab
        '
        Me.cmnObjMoveLab.Image = CType(My.Resources.imgMap.ContextMoveLab, System.Drawing.Image)
        resources.ApplyResources(Me.cmnObjMoveLab, "cmnObjMoveLab")
        Me.cmnObjMoveLab.Name = "cmnObjMoveLab"
        '
        'cmnObjHide
        '
        Me.cmnObjHide.Image = CType(My.Resources.imgMap.ContextHide, System.Drawing.Image)
        resources.ApplyResources(Me.cmnObjHide, "cmnObjHide")
        Me.cmnObjHide.Name = "cmnObjHide"
        '
        'ToolStripSeparator3
        '
        Me.ToolStripSeparator3.Name = "ToolStripSeparator3"
        resources.ApplyResources(Me.ToolStripSeparator3, "ToolStripSeparator3")
        '
        'cmnObjGenerateWpt
        '
        Me.cmnObjGenerateWpt.Image = CType(My.Resources.imgMap.ContextGenerateWpt, System.Drawing.Image)
        resources.ApplyResources(Me.cmnObjGenerateWpt, "cmnObjGenerateWpt")
        Me.cmnObjGenerateWpt.Name = "cmnObjGenerateWpt"
        '
        'cmnObjGenerateTrk
        '
        Me.cmnObjGenerateTrk.Image = CType(My.Resources.imgMap.ContextGenerateTrk, System.Drawing.Image)
        resources.ApplyResources(Me.cmnObjGenerateTrk, "cmnObjGenerateTrk")
        Me.cmnObjGenerateTrk.Name = "cmnObjGenerateTrk"
        '
        'cmnObjDownload
        '
        Me.cmnObjDownload.Image = CType(My.Resources.imgMap.ContextDownload, System.Drawing.Image)
        resources.ApplyResources(Me.cmnObjDownload, "cmnObjDownload")
        Me.cmnObjDownload.Name = "cmnObjDownload"
        '
        'ToolStripSeparator4
        '
        Me.ToolStripSeparator4.Name = "ToolStripSeparator4"
        resources.ApplyResources(Me.ToolStripSeparator4, "ToolStripSeparator4")
        '
        'cmnObjNavigate
        '
        Me.cmnObjNavigate.Image = CType(My.Resources.imgMap.ContextNavigate, System.Drawing.Image)
        resources.ApplyResources(Me.cmnObjNavigate, "cmnObjNavigate")
        Me.cmnObjNavigate.Name = "cmnObjNavigate"
        '
        'cmnObjSendPositionOkMap
        '
        Me.cmnObjSendPositionOkMap.Image = CType(My.Resources.imgMap.ContextSendToServer, System.Drawing.Image)
        resources.ApplyResources(Me.cmnObjSendPositionOkMap, "cmnObjSendPositionOkMap")
        Me.cmnObjSendPositionOkMap.Name = "cmnObjSendPositionOkMap"
        '
        'cmnObjSendPositionWeb
        '
        Me.cmnObjSendPositionWeb.Image = CType(My.Resources.imgMap.ContextSendToWeb, System.Drawing.Image)
        resources.ApplyResources(Me.cmnObjSendPositionWeb, "cmnObjSendPositionWeb")
        Me.cmnObjSendPositionWeb.Name = "cmnObjSendPositionWeb"
        '
        'cmnSep1
        '
        Me.cmnSep1.Name = "cmnSep1"
        resources.ApplyResources(Me.cmnSep1, "cmnSep1")
        '
        'cmnMouseCoordinates
        '
        Me.cmnMouseCoordinates.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.cmnCooCopy, Me.cmnCooView, Me.cmnCooClear, Me.cmnCoordinatesSep1, Me.cmnCooSet, Me.cmnCooSaveWaypoint, Me.cmnCooSaveToponym, Me.cmnCooGenWaypoint, Me.cmnCoordinatesSep2, Me.cmnCooMapsFind, Me.cmnCooGpxsFind, Me.cmnCoordinatesSep3, Me.cmnCooDownloadDem, Me.cmnCooShowCompass, Me.cmnCooAlmanac, Me.cmnCooGeotagPhotos, Me.cmnCooRouting, Me.cmnCooExternalServices})
        Me.cmnMouseCoordinates.Image = CType(My.Resources.imgMap.ContextMouseCoord, System.Drawing.Image)
        resources.ApplyResources(Me.cmnMouseCoordinates, "cmnMouseCoordinates")
        Me.cmnMouseCoordinates.Name = "cmnMouseCoordinates"
        '
        'cmnCooCopy
        '
        Me.cmnCooCopy.Image = CType(My.Resources.imgMap.ContextCopy, System.Drawing.Image)
        resources.ApplyResources(Me.cmnCooCopy, "cmnCooCopy")
        Me.cmnCooCopy.Name = "cmnCooCopy"
        '
        'cmnCooView
        '
        Me.cmnCooView.Image = CType(My.Resources.imgMap.ContextViewCoord, System.Drawing.Image)
        resources.ApplyResources(Me.cmnCooView, "cmnCooView")
        Me.cmnCooView.Name = "cmnCooView"
        '
        'cmnCooClear
        '
        Me.cmnCooClear.Image = CType(My.Resources.imgMap.ContextClearCoord, System.Drawing.Image)
        resources.ApplyResources(Me.cmnCooClear, "cmnCooClear")
        Me.cmnCooClear.Name = "cmnCooClear"
        '
        'cmnCoordinatesSep1
        '
        Me.cmnCoordinatesSep1.Name = "cmnCoordinatesSep1"
        resources.ApplyResources(Me.cmnCoordinatesSep1, "cmnCoordinatesSep1")
        '
        'cmnCooSet
        '
        Me.cmnCooSet.Image = CType(My.Resources.imgMap.ContextSetCoord, System.Drawing.Image)
        resources.ApplyResources(Me.cmnCooSet, "cmnCooSet")
        Me.cmnCooSet.Name = "cmnCooSet"
        '
        'cmnCooSaveWaypoint
        '
        Me.cmnCooSaveWaypoint.Image = CType(My.Resources.imgMap.ContextSaveWpt, System.Drawing.Image)
        resources.ApplyResources(Me.cmnCooSaveWaypoint, "cmnCooSaveWaypoint")
        Me.cmnCooSaveWaypoint.Name = "cmnCooSaveWaypoint"
        '
        'cmnCooSaveToponym
        '
        Me.cmnCooSaveToponym.Image = CType(My.Resources.imgMap.ContextSaveTop, System.Drawing.Image)
        resources.ApplyResources(Me.cmnCooSaveToponym, "cmnCooSaveToponym")
        Me.cmnCooSaveToponym.Name = "cmnCooSaveToponym"
        '
        'cmnCooGenWaypoint
        '
        Me.cmnCooGenWaypoint.Image = CType(My.Resources.imgMap.ContextGenerateWpt, System.Drawing.Image)
        resources.ApplyResources(Me.cmnCooGenWaypoint, "cmnCooGenWaypoint")
        Me.cmnCooGenWaypoint.Name = "cmnCooGenWaypoint"
        '
        'cmnCoordinatesSep2
        '
        Me.cmnCoordinatesSep2.Name = "cmnCoordinatesSep2"
        resources.ApplyResources(Me.cmnCoordinatesSep2, "cmnCoordinatesSep2")
        '
        'cmnCooMapsFind
        '
        Me.cmnCooMapsFind.Image = CType(My.Resources.imgMap.ContextMapsFind, System.Drawing.Image)
        resources.ApplyResources(Me.cmnCooMapsFind, "cmnCooMapsFind")
        Me.cmnCooMapsFind.Name = "cmnCooMapsFind"
        '
        'cmnCooGpxsFind
        '
        Me.cmnCooGpxsFind.Image = CType(My.Resources.imgMap.ContextGpxsFind, System.Drawing.Image)
        resources.ApplyResources(Me.cmnCooGpxsFind, "cmnCooGpxsFind")
        Me.cmnCooGpxsFind.Name = "cmnCooGpxsFind"
        '
        'cmnCoordinatesSep3
        '
        Me.cmnCoordinatesSep3.Name = "cmnCoordinatesSep3"
        resources.ApplyResources(Me.cmnCoordinatesSep3, "cmnCoordinatesSep3")
        '
        'cmnCooDownloadDem
        '
        Me.cmnCooDownloadDem.Image = CType(My.Resources.imgMap.ContextDownloadDem, System.Drawing.Image)
        resources.ApplyResources(Me.cmnCooDownloadDem, "cmnCooDownloadDem")
        Me.cmnCooDownloadDem.Name = "cmnCooDownloadDem"
        '
        'cmnCooShowCompass
        '
        Me.cmnCooShowCompass.Image = CType(My.Resources.imgMap.ContextCompass, System.Drawing.Image)
        resources.ApplyResources(Me.cmnCooShowCompass, "cmnCooShowCompass")
        Me.cmnCooShowCompass.Name = "cmnCooShowCompass"
        '
        'cmnCooAlmanac
        '
        Me.cmnCooAlmanac.Image = CType(My.Resources.imgMap.ContextAlmanac, System.Drawing.Image)
        resources.ApplyResources(Me.cmnCooAlmanac, "cmnCooAlmanac")
        Me.cmnCooAlmanac.Name = "cmnCooAlmanac"
        '
        'cmnCooGeotagPhotos
        '
        Me.cmnCooGeotagPhotos.Image = CType(My.Resources.imgMap.ContextGeotagPho, System.Drawing.Image)
        resources.ApplyResources(Me.cmnCooGeotagPhotos, "cmnCooGeotagPhotos")
        Me.cmnCooGeotagPhotos.Name = "cmnCooGeotagPhotos"
        '
        'cmnCooRouting
        '
        Me.cmnCooRouting.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.cmnCooRoutingFromHere, Me.cmnCooRoutingToHere, Me.cmnCooRoutingCalculate, Me.cmnCooRoutingReset})
        resources.ApplyResources(Me.cmnCooRouting, "cmnCooRouting")
        Me.cmnCooRouting.Name = "cmnCooRouting"
        '
        'cmnCooRoutingFromHere
        '
        resources.ApplyResources(Me.cmnCooRoutingFromHere, "cmnCooRoutingFromHere")
        Me.cmnCooRoutingFromHere.Name = "cmnCooRoutingFromHere"
        '
        'cmnCooRoutingToHere
        '
        resources.ApplyResources(Me.cmnCooRoutingToHere, "cmnCooRoutingToHere")
        Me.cmnCooRoutingToHere.Name = "cmnCooRoutingToHere"
        '
        'cmnCooRoutingCalculate
        '
        resources.ApplyResources(Me.cmnCooRoutingCalculate, "cmnCooRoutingCalculate")
        Me.cmnCooRoutingCalculate.Name = "cmnCooRoutingCalculate"
        '
        'cmnCooRoutingReset
        '
        resources.ApplyResources(Me.cmnCooRoutingReset, "cmnCooRoutingReset")
        Me.cmnCooRoutingReset.Name = "cmnCooRoutingReset"
        '
        'cmnCooExternalServices
        '
        Me.cmnCooExternalServices.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.cmnCooExtGoogleEarth, Me.cmnCooExtGoogleMaps, Me.cmnCooExtGoogleMapsPlace, Me.cmnCooExtGoogleStreetView, Me.cmnCooExtOpenStreetMap, Me.cmnCooExtWikiloc, Me.cmnCooExtGeocachingCom, Me.cmnCooExtPeakfinderCom, Me.cmnCooExtMeteogram, Me.cmnCooExtZoomEarth, Me.cmnCooExtEarthNullSchool, Me.cmnCooExtNoaaDeclination, Me.cmnCooExtNoaaMagneticField, Me.cmnCooExtSkyChart})
        Me.cmnCooExternalServices.Image = CType(My.Resources.imgMap.ContextExternalServices, System.Drawing.Image)
        resources.ApplyResources(Me.cmnCooExternalServices, "cmnCooExternalServices")
        Me.cmnCooExternalServices.Name = "cmnCooExternalServices"
        '
        'cmnCooExtGoogleEarth
        '
        resources.ApplyResources(Me.cmnCooExtGoogleEarth, "cmnCooExtGoogleEarth")
        Me.cmnCooExtGoogleEarth.Name = "cmnCooExtGoogleEarth"
        '
        'cmnCooExtGoogleMaps
        '
        resources.ApplyResources(Me.cmnCooExtGoogleMaps, "cmnCooExtGoogleMaps")
        Me.cmnCooExtGoogleMaps.Name = "cmnCooExtGoogleMaps"
        '
        'cmnCooExtGoogleMapsPlace
        '
        resources.ApplyResources(Me.cmnCooExtGoogleMapsPlace, "cmnCooExtGoogleMapsPlace")
        Me.cmnCooExtGoogleMapsPlace.Name = "cmnCooExtGoogleMapsPlace"
        '
        'cmnCooExtGoogleStreetView
        '
        resources.ApplyResources(Me.cmnCooExtGoogleStreetView, "cmnCooExtGoogleStreetView")
        Me.cmnCooExtGoogleStreetView.Name = "cmnCooExtGoogleStreetView"
        '
        'cmnCooExtOpenStreetMap
        '
        resources.ApplyResources(Me.cmnCooExtOpenStreetMap, "cmnCooExtOpenStreetMap")
        Me.cmnCooExtOpenStreetMap.Name = "cmnCooExtOpenStreetMap"
        '
        'cmnCooExtWikiloc
        '
        resources.ApplyResources(Me.cmnCooExtWikiloc, "cmnCooExtWikiloc")
        Me.cmnCooExtWikiloc.Name = "cmnCooExtWikiloc"
        '
        'cmnCooExtGeocachingCom
        '
        resources.ApplyResources(Me.cmnCooExtGeocachingCom, "cmnCooExtGeocachingCom")
        Me.cmnCooExtGeocachingCom.Name = "cmnCooExtGeocachingCom"
        '
        'cmnCooExtPeakfinderCom
        '
        resources.ApplyResources(Me.cmnCooExtPeakfinderCom, "cmnCooExtPeakfinderCom")
        Me.cmnCooExtPeakfinderCom.Name = "cmnCooExtPeakfinderCom"
        '
        'cmnCooExtMeteogram
        '
        resources.ApplyResources(Me.cmnCooExtMeteogram, "cmnCooExtMeteogram")
        Me.cmnCooExtMeteogram.Name = "cmnCooExtMeteogram"
        '
        'cmnCooExtZoomEarth
        '
        resources.ApplyResources(Me.cmnCooExtZoomEarth, "cmnCooExtZoomEarth")
        Me.cmnCooExtZoomEarth.Name = "cmnCooExtZoomEarth"
        '
        'cmnCooExtEarthNullSchool
        '
        resources.ApplyResources(Me.cmnCooExtEarthNullSchool, "cmnCooExtEarthNullSchool")
        Me.cmnCooExtEarthNullSchool.Name = "cmnCooExtEarthNullSchool"
        '
        'cmnCooExtNoaaDeclination
        '
        resources.ApplyResources(Me.cmnCooExtNoaaDeclination, "cmnCooExtNoaaDeclination")
        Me.cmnCooExtNoaaDeclination.Name = "cmnCooExtNoaaDeclination"
        '
        'cmnCooExtNoaaMagneticField
        '
        resources.ApplyResources(Me.cmnCooExtNoaaMagneticField, "cmnCooExtNoaaMagneticField")
        Me.cmnCooExtNoaaMagneticField.Name = "cmnCooExtNoaaMagneticField"
        '
        'cmnCooExtSkyChart
        '
        resources.ApplyResources(Me.cmnCooExtSkyChart, "cmnCooExtSkyChart")
        Me.cmnCooExtSkyChart.Name = "cmnCooExtSkyChart"
        '
        'cmnSep2
        '
        Me.cmnSep2.Name = "cmnSep2"
        resources.ApplyResources(Me.cmnSep2, "cmnSep2")
        '
        'cmnSelection
        '
        Me.cmnSelection.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.cmnAllSelect, Me.cmnAllInvert})
        Me.cmnSelection.Image = CType(My.Resources.imgMap.ContextSelectObj, System.Drawing.Image)
        resources.ApplyResources(Me.cmnSelection, "cmnSelection")
        Me.cmnSelection.Name = "cmnSelection"
        '
        'cmnAllSelect
        '
        Me.cmnAllSelect.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.cmnAllSelectWpt, Me.cmnAllSelectRte, Me.cmnAllSelectTrk, Me.cmnAllSelectGpx, Me.cmnAllSelectSep0, Me.cmnAllSelectTop, Me.cmnAllSelectPho, Me.cmnAllSelectMapIco, Me.cmnAllSelectMapCom, Me.cmnAllSelectSep1, Me.cmnAllSelectPnt, Me.cmnAllSelectMpnt, Me.cmnAllSelectPli, Me.cmnAllSelectPgo, Me.cmnAllSelectPie, Me.cmnAllSelectVct, Me.cmnAllSelectSep2, Me.cmnAllSelectAll})
        Me.cmnAllSelect.Image = CType(My.Resources.imgMap.ContextSelect, System.Drawing.Image)
        resources.ApplyResources(Me.cmnAllSelect, "cmnAllSelect")
        Me.cmnAllSelect.Name = "cmnAllSelect"
        '
        'cmnAllSelectWpt
        '
        Me.cmnAllSelectWpt.Name = "cmnAllSelectWpt"
        resources.ApplyResources(Me.cmnAllSelectWpt, "cmnAllSelectWpt")
        '
        'cmnAllSelectRte
        '
        Me.cmnAllSelectRte.Name = "cmnAllSelectRte"
        resources.ApplyResources(Me.cmnAllSelectRte, "cmnAllSelectRte")
        '
        'cmnAllSelectTrk
        '
        Me.cmnAllSelectTrk.Name = "cmnAllSelectTrk"
        resources.ApplyResources(Me.cmnAllSelectTrk, "cmnAllSelectTrk")
        '
        'cmnAllSelectGpx
        '
        Me.cmnAllSelectGpx.Name = "cmnAllSelectGpx"
        resources.ApplyResources(Me.cmnAllSelectGpx, "cmnAllSelectGpx")
        '
        'cmnAllSelectSep0
        '
        Me.cmnAllSelectSep0.Name = "cmnAllSelectSep0"
        resources.ApplyResources(Me.cmnAllSelectSep0, "cmnAllSelectSep0")
        '
        'cmnAllSelectTop
        '
        Me.cmnAllSelectTop.Name = "cmnAllSelectTop"
        resources.ApplyResources(Me.cmnAllSelectTop, "cmnAllSelectTop")
        '
        'cmnAllSelectPho
        '
        Me.cmnAllSelectPho.Name = "cmnAllSelectPho"
        resources.ApplyResources(Me.cmnAllSelectPho, "cmnAllSelectPho")
        '
        'cmnAllSelectMapIco
        '
        Me.cmnAllSelectMapIco.Name = "cmnAllSelectMapIco"
        resources.ApplyResources(Me.cmnAllSelectMapIco, "cmnAllSelectMapIco")
        '
        'cmnAllSelectMapCom
        '
        Me.cmnAllSelectMapCom.Name = "cmnAllSelectMapCom"
        resources.ApplyResources(Me.cmnAllSelectMapCom, "cmnAllSelectMapCom")
        '
        'cmnAllSelectSep1
        '
        Me.cmnAllSelectSep1.Name = "cmnAllSelectSep1"
        resources.ApplyResources(Me.cmnAllSelectSep1, "cmnAllSelectSep1")
        '
        'cmnAllSelectPnt
        '
        Me.cmnAllSelectPnt.Name = "cmnAllSelectPnt"
        resources.ApplyResources(Me.cmnAllSelectPnt, "cmnAllSelectPnt")
        '
        'cmnAllSelectMpnt
        '
        Me.cmnAllSelectMpnt.Name = "cmnAllSelectMpnt"
        resources.ApplyResources(Me.cmnAllSelectMpnt, "cmnAllSelectMpnt")
        '
        'cmnAllSelectPli
        '
        Me.cmnAllSelectPli.Name = "cmnAllSelectPli"
        resources.ApplyResources(Me.cmnAllSelectPli, "cmnAllSelectPli")
        '
        'cmnAllSelectPgo
        '
        Me.cmnAllSelectPgo.Name = "cmnAllSelectPgo"
        resources.ApplyResources(Me.cmnAllSelectPgo, "cmnAllSelectPgo")
        '
        'cmnAllSelectPie
        '
        Me.cmnAllSelectPie.Name = "cmnAllSelectPie"
        resources.ApplyResources(Me.cmnAllSelectPie, "cmnAllSelectPie")
        '
        'cmnAllSelectVct
        '
        Me.cmnAllSelectVct.Name = "cmnAllSelectVct"
        resources.ApplyResources(Me.cmnAllSelectVct, "cmnAllSelectVct")
        '
        'cmnAllSelectSep2
        '
        Me.cmnAllSelectSep2.Name = "cmnAllSelectSep2"
        resources.ApplyResources(Me.cmnAllSelectSep2, "cmnAllSelectSep2")
        '
        'cmnAllSelectAll
        '
        Me.cmnAllSelectAll.Name = "cmnAllSelectAll"
        resources.ApplyResources(Me.cmnAllSelectAll, "cmnAllSelectAll")
        '
        'cmnAllInvert
        '
        Me.cmnAllInvert.Image = CType(My.Resources.imgMap.ContextInvertSel, System.Drawing.Image)
        resources.ApplyResources(Me.cmnAllInvert, "cmnAllInvert")
        Me.cmnAllInvert.Name = "cmnAllInvert"
        '
        'cmnSelObjects
        '
        Me.cmnSelObjects.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.cmnSelModify, Me.cmnSelMove, Me.cmnSelMoveLab, Me.cmnSelHide, Me.cmnSelDelete})
        Me.cmnSelObjects.Image = CType(My.Resources.imgMap.ContextSelectedObj, System.Drawing.Image)
        resources.ApplyResources(Me.cmnSelObjects, "cmnSelObjects")
        Me.cmnSelObjects.Name = "cmnSelObjects"
        '
        'cmnSelModify
        '
        Me.cmnSelModify.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.cmnSelModifyWpt, Me.cmnSelModifyRte, Me.cmnSelModifyRteWpt, Me.cmnSelModifyTrk, Me.cmnSelModifySep0, Me.cmnSelModifyTop, Me.cmnSelModifyPho, Me.cmnSelModifySep1, Me.cmnSelModifyPnt, Me.cmnSelModifyMpnt, Me.cmnSelModifyPli, Me.cmnSelModifyPgo, Me.cmnSelModifyPie, Me.cmnSelModifyVct})
        Me.cmnSelModify.Image = CType(My.Resources.imgMap.ContextModifySel, System.Drawing.Image)
        resources.ApplyResources(Me.cmnSelModify, "cmnSelModify")
        Me.cmnSelModify.Name = "cmnSelModify"
        '
        'cmnSelModifyWpt
        '
        Me.cmnSelModifyWpt.Name = "cmnSelModifyWpt"
        resources.ApplyResources(Me.cmnSelModifyWpt, "cmnSelModifyWpt")
        '
        'cmnSelModifyRte
        '
        Me.cmnSelModifyRte.Name = "cmnSelModifyRte"
        resources.ApplyResources(Me.cmnSelModifyRte, "cmnSelModifyRte")
        '
        'cmnSelModifyRteWpt
        '
        Me.cmnSelModifyRteWpt.Name = "cmnSelModifyRteWpt"
        resources.ApplyResources(Me.cmnSelModifyRteWpt, "cmnSelModifyRteWpt")
        '
        'cmnSelModifyTrk
        '
        Me.cmnSelModifyTrk.Name = "cmnSelModifyTrk"
        resources.ApplyResources(Me.cmnSelModifyTrk, "cmnSelModifyTrk")
        '
        'cmnSelModifySep0
        '
        Me.cmnSelModifySep0.Name = "cmnSelModifySep0"
        resources.ApplyResources(Me.cmnSelModifySep0, "cmnSelModifySep0")
        '
        'cmnSelModifyTop
        '
        Me.cmnSelModifyTop.Name = "cmnSelModifyTop"
        resources.ApplyResources(Me.cmnSelModifyTop, "cmnSelModifyTop")
        '
        'cmnSelModifyPho
        '
        Me.cmnSelModifyPho.Name = "cmnSelModifyPho"
        resources.ApplyResources(Me.cmnSelModifyPho, "cmnSelModifyPho")
        '
        'cmnSelModifySep1
        '
        Me.cmnSelModifySep1.Name = "cmnSelModifySep1"
        resources.ApplyResources(Me.cmnSelModifySep1, "cmnSelModifySep1")
        '
        'cmnSelModifyPnt
        '
        Me.cmnSelModifyPnt.Name = "cmnSelModifyPnt"
        resources.ApplyResources(Me.cmnSelModifyPnt, "cmnSelModifyPnt")
        '
        'cmnSelModifyMpnt
        '
        Me.cmnSelModifyMpnt.Name = "cmnSelModifyMpnt"
        resources.ApplyResources(Me.cmnSelModifyMpnt, "cmnSelModifyMpnt")
        '
        'cmnSelModifyPli
        '
        Me.cmnSelModifyPli.Name = "cmnSelModifyPli"
        resources.ApplyResources(Me.cmnSelModifyPli, "cmnSelModifyPli")
        '
        'cmnSelModifyPgo
        '
        Me.cmnSelModifyPgo.Name = "cmnSelModifyPgo"
        resources.ApplyResources(Me.cmnSelModifyPgo, "cmnSelModifyPgo")
        '
        'cmnSelModifyPie
        '
        Me.cmnSelModifyPie.Name = "cmnSelModifyPie"
        resources.ApplyResources(Me.cmnSelModifyPie, "cmnSelModifyPie")
        '
        'cmnSelModifyVct
        '
        Me.cmnSelModifyVct.Name = "cmnSelModifyVct"
        resources.ApplyResources(Me.cmnSelModifyVct, "cmnSelModifyVct")
        '
        'cmnSelMove
        '
        Me.cmnSelMove.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.cmnSelMoveWpt, Me.cmnSelMoveRte, Me.cmnSelMoveRteWpt, Me.cmnSelMoveTrk, Me.cmnSelMoveTrkPnt, Me.cmnSelMoveGpx, Me.cmnSelMoveSep0, Me.cmnSelMoveTop, Me.cmnSelMoveMapIco, Me.cmnSelMoveMapCom, Me.cmnSelMoveSep1, Me.cmnSelMovePnt, Me.cmnSelMoveMpnt, Me.cmnSelMoveMpntPnt, Me.cmnSelMovePli, Me.cmnSelMovePliPnt, Me.cmnSelMovePgo, Me.cmnSelMovePgoPnt, Me.cmnSelMovePie, Me.cmnSelMoveVct})
        Me.cmnSelMove.Image = CType(My.Resources.imgMap.ContextMoveSel, System.Drawing.Image)
        resources.ApplyResources(Me.cmnSelMove, "cmnSelMove")
        Me.cmnSelMove.Name = "cmnSelMove"
        '
        'cmnSelMoveWpt
        '
        Me.cmnSelMoveWpt.Name = "cmnSelMoveWpt"
        resources.ApplyResources(Me.cmnSelMoveWpt, "cmnSelMoveWpt")
        '
        'cmnSelMoveRte
        '
        Me.cmnSelMoveRte.Name = "cmnSelMoveRte"
        resources.ApplyResources(Me.cmnSelMoveRte, "cmnSelMoveRte")
        '
        'cmnSelMoveRteWpt
        '
        Me.cmnSelMoveRteWpt.Name = "cmnSelMoveRteWpt"
        resources.ApplyResources(Me.cmnSelMoveRteWpt, "cmnSelMoveRteWpt")
        '
        'cmnSelMoveTrk
        '
        Me.cmnSelMoveTrk.Name = "cmnSelMoveTrk"
        resources.ApplyResources(Me.cmnSelMoveTrk, "cmnSelMoveTrk")
        '
        'cmnSelMoveTrkPnt
        '
        Me.cmnSelMoveTrkPnt.Name = "cmnSelMoveTrkPnt"
        resources.ApplyResources(Me.cmnSelMoveTrkPnt, "cmnSelMoveTrkPnt")
        '
        'cmnSelMoveGpx
        '
        Me.cmnSelMoveGpx.Name = "cmnSelMoveGpx"
        resources.ApplyResources(Me.cmnSelMoveGpx, "cmnSelMoveGpx")
        '
        'cmnSelMoveSep0
        '
        Me.cmnSelMoveSep0.Name = "cmnSelMoveSep0"
        resources.ApplyResources(Me.cmnSelMoveSep0, "cmnSelMoveSep0")
        '
        'cmnSelMoveTop
        '
        Me.cmnSelMoveTop.Name = "cmnSelMoveTop"
        resources.ApplyResources(Me.cmnSelMoveTop, "cmnSelMoveTop")
        '
        'cmnSelMoveMapIco
        '
        Me.cmnSelMoveMapIco.Name = "cmnSelMoveMapIco"
        resources.ApplyResources(Me.cmnSelMoveMapIco, "cmnSelMoveMapIco")
        '
        'cmnSelMoveMapCom
        '
        Me.cmnSelMoveMapCom.Name = "cmnSelMoveMapCom"
        resources.ApplyResources(Me.cmnSelMoveMapCom, "cmnSelMoveMapCom")
        '
        'cmnSelMoveSep1
        '
        Me.cmnSelMoveSep1.Name = "cmnSelMoveSep1"
        resources.ApplyResources(Me.cmnSelMoveSep1, "cmnSelMoveSep1")
        '
        'cmnSelMovePnt
        '
        Me.cmnSelMovePnt.Name = "cmnSelMovePnt"
        resources.ApplyResources(Me.cmnSelMovePnt, "cmnSelMovePnt")
        '
        'cmnSelMoveMpnt
        '
        Me.cmnSelMoveMpnt.Name = "cmnSelMoveMpnt"
        resources.ApplyResources(Me.cmnSelMoveMpnt, "cmnSelMoveMpnt")
        '
        'cmnSelMoveMpntPnt
        '
        Me.cmnSelMoveMpntPnt.Name = "cmnSelMoveMpntPnt"
        resources.ApplyResources(Me.cmnSelMoveMpntPnt, "cmnSelMoveMpntPnt")
        '
        'cmnSelMovePli
        '
        Me.cmnSelMovePli.Name = "cmnSelMovePli"
        resources.ApplyResources(Me.cmnSelMovePli, "cmnSelMovePli")
        '
        'cmnSelMovePliPnt
        '
        Me.cmnSelMovePliPnt.Name = "cmnSelMovePliPnt"
        resources.ApplyResources(Me.cmnSelMovePliPnt, "cmnSelMovePliPnt")
        '
        'cmnSelMovePgo
        '
        Me.cmnSelMovePgo.Name = "cmnSelMovePgo"
        resources.ApplyResources(Me.cmnSelMovePgo, "cmnSelMovePgo")
        '
        'cmnSelMovePgoPnt
        '
        Me.cmnSelMovePgoPnt.Name = "cmnSelMovePgoPnt"
        resources.ApplyResources(Me.cmnSelMovePgoPnt, "cmnSelMovePgoPnt")
        '
        'cmnSelMovePie
        '
        Me.cmnSelMovePie.Name = "cmnSelMovePie"
        resources.ApplyResources(Me.cmnSelMovePie, "cmnSelMovePie")
        '
        'cmnSelMoveVct
        '
        Me.cmnSelMoveVct.Name = "cmnSelMoveVct"
        resources.ApplyResources(Me.cmnSelMoveVct, "cmnSelMoveVct")
        '
        'cmnSelMoveLab
        '
        Me.cmnSelMoveLab.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.cmnSelMoveLabWpt, Me.cmnSelMoveLabRte, Me.cmnSelMoveLabRteWpt, Me.cmnSelMoveLabTrk, Me.cmnSelMoveLabGpx, Me.ToolStripSeparator1, Me.cmnSelMoveLabTop})
        Me.cmnSelMoveLab.Image = CType(My.Resources.imgMap.ContextMoveLabSel, System.Drawing.Image)
        resources.ApplyResources(Me.cmnSelMoveLab, "cmnSelMoveLab")
        Me.cmnSelMoveLab.Name = "cmnSelMoveLab"
        '
        'cmnSelMoveLabWpt
        '
        Me.cmnSelMoveLabWpt.Name = "cmnSelMoveLabWpt"
        resources.ApplyResources(Me.cmnSelMoveLabWpt, "cmnSelMoveLabWpt")
        '
        'cmnSelMoveLabRte
        '
        Me.cmnSelMoveLabRte.Name = "cmnSelMoveLabRte"
        resources.ApplyResources(Me.cmnSelMoveLabRte, "cmnSelMoveLabRte")
        '
        'cmnSelMoveLabRteWpt
        '
        Me.cmnSelMoveLabRteWpt.Name = "cmnSelMoveLabRteWpt"
        resources.ApplyResources(Me.cmnSelMoveLabRteWpt, "cmnSelMoveLabRteWpt")
        '
        'cmnSelMoveLabTrk
        '
        Me.cmnSelMoveLabTrk.Name = "cmnSelMoveLabTrk"
        resources.ApplyResources(Me.cmnSelMoveLabTrk, "cmnSelMoveLabTrk")
        '
        'cmnSelMoveLabGpx
        '
        Me.cmnSelMoveLabGpx.Name = "cmnSelMoveLabGpx"
        resources.ApplyResources(Me.cmnSelMoveLabGpx, "cmnSelMoveLabGpx")
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        resources.ApplyResources(Me.ToolStripSeparator1, "ToolStripSeparator1")
        '
        'cmnSelMoveLabTop
        '
        Me.cmnSelMoveLabTop.Name = "cmnSelMoveLabTop"
        resources.ApplyResources(Me.cmnSelMoveLabTop, "cmnSelMoveLabTop")
        '
        'cmnSelHide
        '
        Me.cmnSelHide.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.cmnSelHideWpt, Me.cmnSelHideRte, Me.cmnSelHideTrk, Me.cmnSelHideGpx, Me.cmnSelHideSep0, Me.cmnSelHideTop, Me.cmnSelHidePho, Me.cmnSelHideMapIco, Me.cmnSelHideMapCom, Me.cmnSelHideSep1, Me.cmnSelHidePnt, Me.cmnSelHideMpnt, Me.cmnSelHidePli, Me.cmnSelHidePgo, Me.cmnSelHidePie, Me.cmnSelHideVct, Me.cmnSelHideSep2, Me.cmnSelHideAll})
        Me.cmnSelHide.Image = CType(My.Resources.imgMap.ContextHideSel, System.Drawing.Image)
        resources.ApplyResources(Me.cmnSelHide, "cmnSelHide")
        Me.cmnSelHide.Name = "cmnSelHide"
        '
        'cmnSelHideWpt
        '
        Me.cmnSelHideWpt.Name = "cmnSelHideWpt"
        resources.ApplyResources(Me.cmnSelHideWpt, "cmnSelHideWpt")
        '
        'cmnSelHideRte
        '
        Me.cmnSelHideRte.Name = "cmnSelHideRte"
        resources.ApplyResources(Me.cmnSelHideRte, "cmnSelHideRte")
        '
        'cmnSelHideTrk
        '
        Me.cmnSelHideTrk.Name = "cmnSelHideTrk"
        resources.ApplyResources(Me.cmnSelHideTrk, "cmnSelHideTrk")
        '
        'cmnSelHideGpx
        '
        Me.cmnSelHideGpx.Name = "cmnSelHideGpx"
        resources.ApplyResources(Me.cmnSelHideGpx, "cmnSelHideGpx")
        '
        'cmnSelHideSep0
        '
        Me.cmnSelHideSep0.Name = "cmnSelHideSep0"
        resources.ApplyResources(Me.cmnSelHideSep0, "cmnSelHideSep0")
        '
        'cmnSelHideTop
        '
        Me.cmnSelHideTop.Name = "cmnSelHideTop"
        resources.ApplyResources(Me.cmnSelHideTop, "cmnSelHideTop")
        '
        'cmnSelHidePho
        '
        Me.cmnSelHidePho.Name = "cmnSelHidePho"
        resources.ApplyResources(Me.cmnSelHidePho, "cmnSelHidePho")
        '
        'cmnSelHideMapIco
        '
        Me.cmnSelHideMapIco.Name = "cmnSelHideMapIco"
        resources.ApplyResources(Me.cmnSelHideMapIco, "cmnSelHideMapIco")
        '
        'cmnSelHideMapCom
        '
        Me.cmnSelHideMapCom.Name = "cmnSelHideMapCom"
        resources.ApplyResources(Me.cmnSelHideMapCom, "cmnSelHideMapCom")
        '
        'cmnSelHideSep1
        '
        Me.cmnSelHideSep1.Name = "cmnSelHideSep1"
        resources.ApplyResources(Me.cmnSelHideSep1, "cmnSelHideSep1")
        '
        'cmnSelHidePnt
        '
        Me.cmnSelHidePnt.Name = "cmnSelHidePnt"
        resources.ApplyResources(Me.cmnSelHidePnt, "cmnSelHidePnt")
        '
        'cmnSelHideMpnt
        '
        Me.cmnSelHideMpnt.Name = "cmnSelHideMpnt"
        resources.ApplyResources(Me.cmnSelHideMpnt, "cmnSelHideMpnt")
        '
        'cmnSelHidePli
        '
        Me.cmnSelHidePli.Name = "cmnSelHidePli"
        resources.ApplyResources(Me.cmnSelHidePli, "cmnSelHidePli")
        '
        'cmnSelHidePgo
        '
        Me.cmnSelHidePgo.Name = "cmnSelHidePgo"
        resources.ApplyResources(Me.cmnSelHidePgo, "cmnSelHidePgo")
        '
        'cmnSelHidePie
        '
        Me.cmnSelHidePie.Name = "cmnSelHidePie"
        resources.ApplyResources(Me.cmnSelHidePie, "cmnSelHidePie")
        '
        'cmnSelHideVct
        '
        Me.cmnSelHideVct.Name = "cmnSelHideVct"
        resources.ApplyResources(Me.cmnSelHideVct, "cmnSelHideVct")
        '
        'cmnSelHideSep2
        '
        Me.cmnSelHideSep2.Name = "cmnSelHideSep2"
        resources.ApplyResources(Me.cmnSelHideSep2, "cmnSelHideSep2")
        '
        'cmnSelHideAll
        '
        Me.cmnSelHideAll.Name = "cmnSelHideAll"
        resources.ApplyResources(Me.cmnSelHideAll, "cmnSelHideAll")
        '
        'cmnSelDelete
        '
        Me.cmnSelDelete.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.cmnSelDeleteWpt, Me.cmnSelDeleteRte, Me.cmnSelDeleteRteWpt, Me.cmnSelDeleteTrk, Me.cmnSelDeleteTrkPnt, Me.cmnSelDeleteGpx, Me.cmnSelDeleteSep0, Me.cmnSelDeleteTop, Me.cmnSelDeletePho, Me.cmnSelDeleteMapIco, Me.cmnSelDeleteMapCom, Me.cmnSelDeleteSep1, Me.cmnSelDeletePnt, Me.cmnSelDeleteMpnt, Me.cmnSelDeleteMpntPnt, Me.cmnSelDeletePli, Me.cmnSelDeletePliPnt, Me.cmnSelDeletePgo, Me.cmnSelDeletePgoPnt, Me.cmnSelDeletePie, Me.cmnSelDeleteVct, Me.cmnSelDeleteSep2, Me.cmnSelDeleteAll})
        Me.cmnSelDelete.Image = CType(My.Resources.imgMap.ContextDeleteSel, System.Drawing.Image)
        resources.ApplyResources(Me.cmnSelDelete, "cmnSelDelete")
        Me.cmnSelDelete.Name = "cmnSelDelete"
        '
        'cmnSelDeleteWpt
        '
        Me.cmnSelDeleteWpt.Name = "cmnSelDeleteWpt"
        resources.ApplyResources(Me.cmnSelDeleteWpt, "cmnSelDeleteWpt")
        '
        'cmnSelDeleteRte
        '
        Me.cmnSelDeleteRte.Name = "cmnSelDeleteRte"
        resources.ApplyResources(Me.cmnSelDeleteRte, "cmnSelDeleteRte")
        '
        'cmnSelDeleteRteWpt
        '
        Me.cmnSelDeleteRteWpt.Name = "cmnSelDeleteRteWpt"
        resources.ApplyResources(Me.cmnSelDeleteRteWpt, "cmnSelDeleteRteWpt")
        '
        'cmnSelDeleteTrk
        '
        Me.cmnSelDeleteTrk.Name = "cmnSelDeleteTrk"
        resources.ApplyResources(Me.cmnSelDeleteTrk, "cmnSelDeleteTrk")
        '
        'cmnSelDeleteTrkPnt
        '
        Me.cmnSelDeleteTrkPnt.Name = "cmnSelDeleteTrkPnt"
        resources.ApplyResources(Me.cmnSelDeleteTrkPnt, "cmnSelDeleteTrkPnt")
        '
        'cmnSelDeleteGpx
        '
        Me.cmnSelDeleteGpx.Name = "cmnSelDeleteGpx"
        resources.ApplyResources(Me.cmnSelDeleteGpx, "cmnSelDeleteGpx")
        '
        'cmnSelDeleteSep0
        '
        Me.cmnSelDeleteSep0.Name = "cmnSelDeleteSep0"
        resources.ApplyResources(Me.cmnSelDeleteSep0, "cmnSelDeleteSep0")
        '
        'cmnSelDeleteTop
        '
        Me.cmnSelDeleteTop.Name = "cmnSelDeleteTop"
        resources.ApplyResources(Me.cmnSelDeleteTop, "cmnSelDeleteTop")
        '
        'cmnSelDeletePho
        '
        Me.cmnSelDeletePho.Name = "cmnSelDeletePho"
        resources.ApplyResources(Me.cmnSelDeletePho, "cmnSelDeletePho")
        '
        'cmnSelDeleteMapIco
        '
        Me.cmnSelDeleteMapIco.Name = "cmnSelDeleteMapIco"
        resources.ApplyResources(Me.cmnSelDeleteMapIco, "cmnSelDeleteMapIco")
        '
        'cmnSelDeleteMapCom
        '
        Me.cmnSelDeleteMapCom.Name = "cmnSelDeleteMapCom"
        resources.ApplyResources(Me.cmnSelDeleteMapCom, "cmnSelDeleteMapCom")
        '
        'cmnSelDeleteSep1
        '
        Me.cmnSelDeleteSep1.Name = "cmnSelDeleteSep1"
        resources.ApplyResources(Me.cmnSelDeleteSep1, "cmnSelDeleteSep1")
        '
        'cmnSelDeletePnt
        '
        Me.cmnSelDeletePnt.Name = "cmnSelDeletePnt"
        resources.ApplyResources(Me.cmnSelDeletePnt, "cmnSelDeletePnt")
        '
        'cmnSelDeleteMpnt
        '
        Me.cmnSelDeleteMpnt.Name = "cmnSelDeleteMpnt"
        resources.ApplyResources(Me.cmnSelDeleteMpnt, "cmnSelDeleteMpnt")
        '
        'cmnSelDeleteMpntPnt
        '
        Me.cmnSelDeleteMpntPnt.Name = "cmnSelDeleteMpntPnt"
        resources.ApplyResources(Me.cmnSelDeleteMpntPnt, "cmnSelDeleteMpntPnt")
        '
        'cmnSelDeletePli
        '
        Me.cmnSelDeletePli.Name = "cmnSelDeletePli"
        resources.ApplyResources(Me.cmnSelDeletePli, "cmnSelDeletePli")
        '
        'cmnSelDeletePliPnt
        '
        Me.cmnSelDeletePliPnt.Name = "cmnSelDeletePliPnt"
        resources.ApplyResources(Me.cmnSelDeletePliPnt, "cmnSelDeletePliPnt")
        '
        'cmnSelDeletePgo
        '
        Me.cmnSelDeletePgo.Name = "cmnSelDeletePgo"
        resources.ApplyResources(Me.cmnSelDeletePgo, "cmnSelDeletePgo")
        '
        'cmnSelDeletePgoPnt
        '
        Me.cmnSelDeletePgoPnt.Name = "cmnSelDeletePgoPnt"
        resources.ApplyResources(Me.cmnSelDeletePgoPnt, "cmnSelDeletePgoPnt")
        '
        'cmnSelDeletePie
        '
        Me.cmnSelDeletePie.Name = "cmnSelDeletePie"
        resources.ApplyResources(Me.cmnSelDeletePie, "cmnSelDeletePie")
        '
        'cmnSelDeleteVct
        '
        Me.cmnSelDeleteVct.Name = "cmnSelDeleteVct"
        resources.ApplyResources(Me.cmnSelDeleteVct, "cmnSelDeleteVct")
        '
        'cmnSelDeleteSep2
        '
        Me.cmnSelDeleteSep2.Name = "cmnSelDeleteSep2"
        resources.ApplyResources(Me.cmnSelDeleteSep2, "cmnSelDeleteSep2")
        '
        'cmnSelDeleteAll
        '
        Me.cmnSelDeleteAll.Name = "cmnSelDeleteAll"
        resources.ApplyResources(Me.cmnSelDeleteAll, "cmnSelDeleteAll")
        '
        'cmnAllObjects
        '
        Me.cmnAllObjects.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.cmnAllMove, Me.cmnAllMoveLab, Me.cmnAllUnhide, Me.cmnAllDelete})
        Me.cmnAllObjects.Image = CType(My.Resources.imgMap.ContextAllObj, System.Drawing.Image)
        resources.ApplyResources(Me.cmnAllObjects, "cmnAllObjects")
        Me.cmnAllObjects.Name = "cmnAllObjects"
        '
        'cmnAllMove
        '
        Me.cmnAllMove.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.cmnAllMoveWpt, Me.cmnAllMoveRte, Me.cmnAllMoveTrk, Me.cmnAllMoveGpx, Me.cmnAllMoveSep0, Me.cmnAllMoveTop, Me.cmnAllMoveMapIco, Me.cmnAllMoveMapCom, Me.cmnAllMoveSep1, Me.cmnAllMovePnt, Me.cmnAllMoveMpnt, Me.cmnAllMovePli, Me.cmnAllMovePgo, Me.cmnAllMovePie, Me.cmnAllMoveVct})
        Me.cmnAllMove.Image = CType(My.Resources.imgMap.ContextMoveAll, System.Drawing.Image)
        resources.ApplyResources(Me.cmnAllMove, "cmnAllMove")
        Me.cmnAllMove.Name = "cmnAllMove"
        '
        'cmnAllMoveWpt
        '
        Me.cmnAllMoveWpt.Name = "cmnAllMoveWpt"
        resources.ApplyResources(Me.cmnAllMoveWpt, "cmnAllMoveWpt")
        '
        'cmnAllMoveRte
        '
        Me.cmnAllMoveRte.Name = "cmnAllMoveRte"
        resources.ApplyResources(Me.cmnAllMoveRte, "cmnAllMoveRte")
        '
        'cmnAllMoveTrk
        '
        Me.cmnAllMoveTrk.Name = "cmnAllMoveTrk"
        resources.ApplyResources(Me.cmnAllMoveTrk, "cmnAllMoveTrk")
        '
        'cmnAllMoveGpx
        '
        Me.cmnAllMoveGpx.Name = "cmnAllMoveGpx"
        resources.ApplyResources(Me.cmnAllMoveGpx, "cmnAllMoveGpx")
        '
        'cmnAllMoveSep0
        '
        Me.cmnAllMoveSep0.Name = "cmnAllMoveSep0"
        resources.ApplyResources(Me.cmnAllMoveSep0, "cmnAllMoveSep0")
        '
        'cmnAllMoveTop
        '
        Me.cmnAllMoveTop.Name = "cmnAllMoveTop"
        resources.ApplyResources(Me.cmnAllMoveTop, "cmnAllMoveTop")
        '
        'cmnAllMoveMapIco
        '
        Me.cmnAllMoveMapIco.Name = "cmnAllMoveMapIco"
        resources.ApplyResources(Me.cmnAllMoveMapIco, "cmnAllMoveMapIco")
        '
        'cmnAllMoveMapCom
        '
        Me.cmnAllMoveMapCom.Name = "cmnAllMoveMapCom"
        resources.ApplyResources(Me.cmnAllMoveMapCom, "cmnAllMoveMapCom")
        '
        'cmnAllMoveSep1
        '
        Me.cmnAllMoveSep1.Name = "cmnAllMoveSep1"
        resources.ApplyResources(Me.cmnAllMoveSep1, "cmnAllMoveSep1")
        '
        'cmnAllMovePnt
        '
        Me.cmnAllMovePnt.Name = "cmnAllMovePnt"
        resources.ApplyResources(Me.cmnAllMovePnt, "cmnAllMovePnt")
        '
        'cmnAllMoveMpnt
        '
        Me.cmnAllMoveMpnt.Name = "cmnAllMoveMpnt"
        resources.ApplyResources(Me.cmnAllMoveMpnt, "cmnAllMoveMpnt")
        '
        'cmnAllMovePli
        '
        Me.cmnAllMovePli.Name = "cmnAllMovePli"
        resources.ApplyResources(Me.cmnAllMovePli, "cmnAllMovePli")
        '
        'cmnAllMovePgo
        '
        Me.cmnAllMovePgo.Name = "cmnAllMovePgo"
        resources.ApplyResources(Me.cmnAllMovePgo, "cmnAllMovePgo")
        '
        'cmnAllMovePie
        '
        Me.cmnAllMovePie.Name = "cmnAllMovePie"
        resources.ApplyResources(Me.cmnAllMovePie, "cmnAllMovePie")
        '
        'cmnAllMoveVct
        '
        Me.cmnAllMoveVct.Name = "cmnAllMoveVct"
        resources.ApplyResources(Me.cmnAllMoveVct, "cmnAllMoveVct")
        '
        'cmnAllMoveLab
        '
        Me.cmnAllMoveLab.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.cmnAllMoveLabWpt, Me.cmnAllMoveLabRte, Me.cmnAllMoveLabRteWpt, Me.cmnAllMoveLabTrk, Me.cmnAllMoveLabGpx, Me.ToolStripSeparator2, Me.cmnAllMoveLabTop})
        Me.cmnAllMoveLab.Image = CType(My.Resources.imgMap.ContextMoveLabAll, System.Drawing.Image)
        resources.ApplyResources(Me.cmnAllMoveLab, "cmnAllMoveLab")
        Me.cmnAllMoveLab.Name = "cmnAllMoveLab"
        '
        'cmnAllMoveLabWpt
        '
        Me.cmnAllMoveLabWpt.Name = "cmnAllMoveLabWpt"
        resources.ApplyResources(Me.cmnAllMoveLabWpt, "cmnAllMoveLabWpt")
        '
        'cmnAllMoveLabRte
        '
        Me.cmnAllMoveLabRte.Name = "cmnAllMoveLabRte"
        resources.ApplyResources(Me.cmnAllMoveLabRte, "cmnAllMoveLabRte")
        '
        'cmnAllMoveLabRteWpt
        '
        Me.cmnAllMoveLabRteWpt.Name = "cmnAllMoveLabRteWpt"
        resources.ApplyResources(Me.cmnAllMoveLabRteWpt, "cmnAllMoveLabRteWpt")
        '
        'cmnAllMoveLabTrk
        '
        Me.cmnAllMoveLabTrk.Name = "cmnAllMoveLabTrk"
        resources.ApplyResources(Me.cmnAllMoveLabTrk, "cmnAllMoveLabTrk")
        '
        'cmnAllMoveLabGpx
        '
        Me.cmnAllMoveLabGpx.Name = "cmnAllMoveLabGpx"
        resources.ApplyResources(Me.cmnAllMoveLabGpx, "cmnAllMoveLabGpx")
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        resources.ApplyResources(Me.ToolStripSeparator2, "ToolStripSeparator2")
        '
        'cmnAllMoveLabTop
        '
        Me.cmnAllMoveLabTop.Name = "cmnAllMoveLabTop"
        resources.ApplyResources(Me.cmnAllMoveLabTop, "cmnAllMoveLabTop")
        '
        'cmnAllUnhide
        '
        Me.cmnAllUnhide.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.cmnAllUnhideWpt, Me.cmnAllUnhideRte, Me.cmnAllUnhideTrk, Me.cmnAllUnhideGpx, Me.cmnAllUnhideSep0, Me.cmnAllUnhideTop, Me.cmnAllUnhidePho, Me.cmnAllUnhideMapIco, Me.cmnAllUnhideMapCom, Me.cmnAllUnhideSep1, Me.cmnAllUnhidePnt, Me.cmnAllUnhideMpnt, Me.cmnAllUnhidePli, Me.cmnAllUnhidePgo, Me.cmnAllUnhidePie, Me.cmnAllUnhideVct, Me.cmnAllUnhideSep2, Me.cmnAllUnhideAll})
        Me.cmnAllUnhide.Image = CType(My.Resources.imgMap.ContextUnhideAll, System.Drawing.Image)
        resources.ApplyResources(Me.cmnAllUnhide, "cmnAllUnhide")
        Me.cmnAllUnhide.Name = "cmnAllUnhide"
        '
        'cmnAllUnhideWpt
        '
        Me.cmnAllUnhideWpt.Name = "cmnAllUnhideWpt"
        resources.ApplyResources(Me.cmnAllUnhideWpt, "cmnAllUnhideWpt")
        '
        'cmnAllUnhideRte
        '
        Me.cmnAllUnhideRte.Name = "cmnAllUnhideRte"
        resources.ApplyResources(Me.cmnAllUnhideRte, "cmnAllUnhideRte")
        '
        'cmnAllUnhideTrk
        '
        Me.cmnAllUnhideTrk.Name = "cmnAllUnhideTrk"
        resources.ApplyResources(Me.cmnAllUnhideTrk, "cmnAllUnhideTrk")
        '
        'cmnAllUnhideGpx
        '
        Me.cmnAllUnhideGpx.Name = "cmnAllUnhideGpx"
        resources.ApplyResources(Me.cmnAllUnhideGpx, "cmnAllUnhideGpx")
        '
        'cmnAllUnhideSep0
        '
        Me.cmnAllUnhideSep0.Name = "cmnAllUnhideSep0"
        resources.ApplyResources(Me.cmnAllUnhideSep0, "cmnAllUnhideSep0")
        '
        'cmnAllUnhideTop
        '
        Me.cmnAllUnhideTop.Name = "cmnAllUnhideTop"
        resources.ApplyResources(Me.cmnAllUnhideTop, "cmnAllUnhideTop")
        '
        'cmnAllUnhidePho
        '
        Me.cmnAllUnhidePho.Name = "cmnAllUnhidePho"
        resources.ApplyResources(Me.cmnAllUnhidePho, "cmnAllUnhidePho")
        '
        'cmnAllUnhideMapIco
        '
        Me.cmnAllUnhideMapIco.Name = "cmnAllUnhideMapIco"
        resources.ApplyResources(Me.cmnAllUnhideMapIco, "cmnAllUnhideMapIco")
        '
        'cmnAllUnhideMapCom
        '
        Me.cmnAllUnhideMapCom.Name = "cmnAllUnhideMapCom"
        resources.ApplyResources(Me.cmnAllUnhideMapCom, "cmnAllUnhideMapCom")
        '
        'cmnAllUnhideSep1
        '
        Me.cmnAllUnhideSep1.Name = "cmnAllUnhideSep1"
        resources.ApplyResources(Me.cmnAllUnhideSep1, "cmnAllUnhideSep1")
        '
        'cmnAllUnhidePnt
        '
        Me.cmnAllUnhidePnt.Name = "cmnAllUnhidePnt"
        resources.ApplyResources(Me.cmnAllUnhidePnt, "cmnAllUnhidePnt")
        '
        'cmnAllUnhideMpnt
        '
        Me.cmnAllUnhideMpnt.Name = "cmnAllUnhideMpnt"
        resources.ApplyResources(Me.cmnAllUnhideMpnt, "cmnAllUnhideMpnt")
        '
        'cmnAllUnhidePli
        '
        Me.cmnAllUnhidePli.Name = "cmnAllUnhidePli"
        resources.ApplyResources(Me.cmnAllUnhidePli, "cmnAllUnhidePli")
        '
        'cmnAllUnhidePgo
        '
        Me.cmnAllUnhidePgo.Name = "cmnAllUnhidePgo"
        resources.ApplyResources(Me.cmnAllUnhidePgo, "cmnAllUnhidePgo")
        '
        'cmnAllUnhidePie
        '
        Me.cmnAllUnhidePie.Name = "cmnAllUnhidePie"
        resources.ApplyResources(Me.cmnAllUnhidePie, "cmnAllUnhidePie")
        '
        'cmnAllUnhideVct
        '
        Me.cmnAllUnhideVct.Name = "cmnAllUnhideVct"
        resources.ApplyResources(Me.cmnAllUnhideVct, "cmnAllUnhideVct")
        '
        'cmnAllUnhideSep2
        '
        Me.cmnAllUnhideSep2.Name = "cmnAllUnhideSep2"
        resources.ApplyResources(Me.cmnAllUnhideSep2, "cmnAllUnhideSep2")
        '
        'cmnAllUnhideAll
        '
        Me.cmnAllUnhideAll.Name = "cmnAllUnhideAll"
        resources.ApplyResources(Me.cmnAllUnhideAll, "cmnAllUnhideAll")
        '
        'cmnAllDelete
        '
        Me.cmnAllDelete.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.cmnAllDeleteWpt, Me.cmnAllDeleteRte, Me.cmnAllDeleteTrk, Me.cmnAllDeleteGpx, Me.cmnAllDeleteSep0, Me.cmnAllDeleteTop, Me.cmnAllDeletePho, Me.cmnAllDeleteMapIco, Me.cmnAllDeleteMapCom, Me.cmnAllDeleteSep1, Me.cmnAllDeletePnt, Me.cmnAllDeleteMpnt, Me.cmnAllDeletePli, Me.cmnAllDeletePgo, Me.cmnAllDeletePie, Me.cmnAllDeleteVct, Me.cmnAllDeleteSep2, Me.cmnAllDeleteAll})
        Me.cmnAllDelete.Image = CType(My.Resources.imgMap.ContextDeleteAll, System.Drawing.Image)
        resources.ApplyResources(Me.cmnAllDelete, "cmnAllDelete")
        Me.cmnAllDelete.Name = "cmnAllDelete"
        '
        'cmnAllDeleteWpt
        '
        Me.cmnAllDeleteWpt.Name = "cmnAllDeleteWpt"
        resources.ApplyResources(Me.cmnAllDeleteWpt, "cmnAllDeleteWpt")
        '
        'cmnAllDeleteRte
        '
        Me.cmnAllDeleteRte.Name = "cmnAllDeleteRte"
        resources.ApplyResources(Me.cmnAllDeleteRte, "cmnAllDeleteRte")
        '
        'cmnAllDeleteTrk
        '
        Me.cmnAllDeleteTrk.Name = "cmnAllDeleteTrk"
        resources.ApplyResources(Me.cmnAllDeleteTrk, "cmnAllDeleteTrk")
        '
        'cmnAllDeleteGpx
        '
        Me.cmnAllDeleteGpx.Name = "cmnAllDeleteGpx"
        resources.ApplyResources(Me.cmnAllDeleteGpx, "cmnAllDeleteGpx")
        '
        'cmnAllDeleteSep0
        '
        Me.cmnAllDeleteSep0.Name = "cmnAllDeleteSep0"
        resources.ApplyResources(Me.cmnAllDeleteSep0, "cmnAllDeleteSep0")
        '
        'cmnAllDeleteTop
        '
        Me.cmnAllDeleteTop.Name = "cmnAllDeleteTop"
        resources.ApplyResources(Me.cmnAllDeleteTop, "cmnAllDeleteTop")
        '
        'cmnAllDeletePho
        '
        Me.cmnAllDeletePho.Name = "cmnAllDeletePho"
        resources.ApplyResources(Me.cmnAllDeletePho, "cmnAllDeletePho")
        '
        'cmnAllDeleteMapIco
        '
        Me.cmnAllDeleteMapIco.Name = "cmnAllDeleteMapIco"
        resources.ApplyResources(Me.cmnAllDeleteMapIco, "cmnAllDeleteMapIco")
        '
        'cmnAllDeleteMapCom
        '
        Me.cmnAllDeleteMapCom.Name = "cmnAllDeleteMapCom"
        resources.ApplyResources(Me.cmnAllDeleteMapCom, "cmnAllDeleteMapCom")
        '
        'cmnAllDeleteSep1
        '
        Me.cmnAllDeleteSep1.Name = "cmnAllDeleteSep1"
        resources.ApplyResources(Me.cmnAllDeleteSep1, "cmnAllDeleteSep1")
        '
        'cmnAllDeletePnt
        '
        Me.cmnAllDeletePnt.Name = "cmnAllDeletePnt"
        resources.ApplyResources(Me.cmnAllDeletePnt, "cmnAllDeletePnt")
        '
        'cmnAllDeleteMpnt
        '
        Me.cmnAllDeleteMpnt.Name = "cmnAllDeleteMpnt"
        resources.ApplyResources(Me.cmnAllDeleteMpnt, "cmnAllDeleteMpnt")
        '
        'cmnAllDeletePli
        '
        Me.cmnAllDeletePli.Name = "cmnAllDeletePli"
        resources.ApplyResources(Me.cmnAllDeletePli, "cmnAllDeletePli")
        '
        'cmnAllDeletePgo
        '
        Me.cmnAllDeletePgo.Name = "cmnAllDeletePgo"
        resources.ApplyResources(Me.cmnAllDeletePgo, "cmnAllDeletePgo")
        '
        'cmnAllDeletePie
        '
        Me.cmnAllDeletePie.Name = "cmnAllDeletePie"
        resources.ApplyResources(Me.cmnAllDeletePie, "cmnAllDeletePie")
        '
        'cmnAllDeleteVct
        '
        Me.cmnAllDeleteVct.Name = "cmnAllDeleteVct"
        resources.ApplyResources(Me.cmnAllDeleteVct, "cmnAllDeleteVct")
        '
        'cmnAllDeleteSep2
        '
        Me.cmnAllDeleteSep2.Name = "cmnAllDeleteSep2"
        resources.ApplyResources(Me.cmnAllDeleteSep2, "cmnAllDeleteSep2")
        '
        'cmnAllDeleteAll
        '
        Me.cmnAllDeleteAll.Name = "cmnAllDeleteAll"
        resources.ApplyResources(Me.cmnAllDeleteAll, "cmnAllDeleteAll")
        '
        'ToolTip1
        '
        Me.ToolTip1.AutoPopDelay = 30000
        Me.ToolTip1.BackColor = System.Drawing.SystemColors.Control
        Me.ToolTip1.InitialDelay = cStepMapMoveShift
        Me.ToolTip1.OwnerDraw = True
        Me.ToolTip1.ReshowDelay = cStepMapMove
        Me.ToolTip1.ShowAlways = True
        '
        'cmdPointCenter
        '
        Me.cmdPointCenter.BackgroundImage = CType(My.Resources.imgVarie.point, System.Drawing.Image)
        resources.ApplyResources(Me.cmdPointCenter, "cmdPointCenter")
        Me.cmdPointCenter.FlatAppearance.BorderSize = 0
        Me.cmdPointCenter.Name = "cmdPointCenter"
        Me.ToolTip1.SetToolTip(Me.cmdPointCenter, resources.GetString("cmdPointCenter.ToolTip"))
        '
        'cmdPointBottomRight
        '
        Me.cmdPointBottomRight.BackgroundImage = CType(My.Resources.imgVarie.arrowrightdown, System.Drawing.Image)
        resources.ApplyResources(Me.cmdPointBottomRight, "cmdPointBottomRight")
        Me.cmdPointBottomRight.FlatAppearance.BorderSize = 0
        Me.cmdPointBottomRight.Name = "cmdPointBottomRight"
        Me.ToolTip1.SetToolTip(Me.cmdPointBottomRight, resources.GetString("cmdPointBottomRight.ToolTip"))
        '
        'cmPointBottomLeft
        '
        Me.cmPointBottomLeft.BackgroundImage = CType(My.Resources.imgVarie.arrowleftdown, System.Drawing.Image)
        resources.ApplyResources(Me.cmPointBottomLeft, "cmPointBottomLeft")
        Me.cmPointBottomLeft.FlatAppearance.BorderSize = 0
        Me.cmPointBottomLeft.Name = "cmPointBottomLeft"
        Me.ToolTip1.SetToolTip(Me.cmPointBottomLeft, resources.GetString("cmPointBottomLeft.ToolTip"))
        '
        'cmdPointTopRight
        '
        Me.cmdPointTopRight.BackgroundImage = CType(My.Resources.imgVarie.arrowrightup, System.Drawing.Image)
        resources.ApplyResources(Me.cmdPointTopRight, "cmdPointTopRight")
        Me.cmdPointTopRight.FlatAppearance.BorderSize = 0
        Me.cmdPointTopRight.Name = "cmdPointTopRight"
        Me.ToolTip1.SetToolTip(Me.cmdPointTopRight, resources.GetString("cmdPointTopRight.ToolTip"))
        '
        'cmdPointTopLeft
        '
        Me.cmdPointTopLeft.BackgroundImage = CType(My.Resources.imgVarie.arrowleftup, System.Drawing.Image)
        resources.ApplyResources(Me.cmdPointTopLeft, "cmdPointTopLeft")
        Me.cmdPointTopLeft.FlatAppearance.BorderSize = 0
        Me.cmdPointTopLeft.Name = "cmdPointTopLeft"
        Me.ToolTip1.SetToolTip(Me.cmdPointTopLeft, resources.GetString("cmdPointTopLeft.ToolTip"))
        '
        'cmdPointDown
        '
        Me.cmdPointDown.BackgroundImage = CType(My.Resources.imgVarie.arrowdown, System.Drawing.Image)
        resources.ApplyResources(Me.cmdPointDown, "cmdPointDown")
        Me.cmdPointDown.FlatAppearance.BorderSize = 0
        Me.cmdPointDown.Name = "cmdPointDown"
        Me.ToolTip1.SetToolTip(Me.cmdPointDown, resources.GetString("cmdPointDown.ToolTip"))
        '
        'cmdPointRight
        '
        Me.cmdPointRight.BackgroundImage = CType(My.Resources.imgVarie.arrowright, System.Drawing.Image)
        resources.ApplyResources(Me.cmdPointRight, "cmdPointRight")
        Me.cmdPointRight.FlatAppearance.BorderSize = 0
        Me.cmdPointRight.Name = "cmdPointRight"
        Me.ToolTip1.SetToolTip(Me.cmdPointRight, resources.GetString("cmdPointRight.ToolTip"))
        '
        'cmdPointLeft
        '
        Me.cmdPointLeft.BackgroundImage = CType(My.Resources.imgVarie.arrowleft, System.Drawing.Image)
        resources.ApplyResources(Me.cmdPointLeft, "cmdPointLeft")
        Me.cmdPointLeft.FlatAppearance.BorderSize = 0
        Me.cmdPointLeft.Name = "cmdPointLeft"
        Me.ToolTip1.SetToolTip(Me.cmdPointLeft, resources.GetString("cmdPointLeft.ToolTip"))
        '
        'cmdPointUp
        '
        Me.cmdPointUp.BackgroundImage = CType(My.Resources.imgVarie.arrowup, System.Drawing.Image)
        resources.ApplyResources(Me.cmdPointUp, "cmdPointUp")
        Me.cmdPointUp.FlatAppearance.BorderSize = 0
        Me.cmdPointUp.Name = "cmdPointUp"
        Me.ToolTip1.SetToolTip(Me.cmdPointUp, resources.GetString("cmdPointUp.ToolTip"))
        '
        'pagTiling
        '
        resources.ApplyResources(Me.pagTiling, "pagTiling")
        Me.pagTiling.BackColor = System.Drawing.SystemColors.Control
        Me.pagTiling.Controls.Add(Me.Label57)
        Me.pagTiling.Controls.Add(Me.Label56)
        Me.pagTiling.Controls.Add(Me.Label55)
        Me.pagTiling.Controls.Add(Me.picTilTiles)
        Me.pagTiling.Controls.Add(Me.picTilMap)
        Me.pagTiling.Controls.Add(Me.picTilResizing)
        Me.pagTiling.Controls.Add(Me.picTilOutput)
        Me.pagTiling.Controls.Add(Me.pnlTilDiv3)
        Me.pagTiling.Controls.Add(Me.pnlTilDiv2)
        Me.pagTiling.Controls.Add(Me.pnlTilDiv1)
        Me.pagTiling.Controls.Add(Me.Label7)
        Me.pagTiling.Controls.Add(Me.Label44)
        Me.pagTiling.Controls.Add(Me.Label43)
        Me.pagTiling.Controls.Add(Me.Label42)
        Me.pagTiling.Controls.Add(Me.lblTilAdvise)
        Me.pagTiling.Controls.Add(Me.cmdTilOptimize)
        Me.pagTiling.Controls.Add(Me.cmdTilUnSelectAll)
        Me.pagTiling.Controls.Add(Me.cmdTilSelectAll)
        Me.pagTiling.Controls.Add(Me.chkTilViewTiles)
        Me.pagTiling.Controls.Add(Me.cmdTilSave)
        Me.pagTiling.Controls.Add(Me.cmdTilCancel)
        Me.pagTiling.Controls.Add(Me.numTilZoomMax)
        Me.pagTiling.Controls.Add(Me.Label29)
        Me.pagTiling.Controls.Add(Me.numTilZoomMin)
        Me.pagTiling.Controls.Add(Me.Label28)
        Me.pagTiling.Controls.Add(Me.numTilID)
        Me.pagTiling.Controls.Add(Me.lblTilesNumWidth)
        Me.pagTiling.Controls.Add(Me.lblTilesNumHeight)
        Me.pagTiling.Controls.Add(Me.Label2)
        Me.pagTiling.Controls.Add(Me.txtTilTitle)
        Me.pagTiling.Controls.Add(Me.cboTilScaleJnx)
        Me.pagTiling.Controls.Add(Me.Label25)
        Me.pagTiling.Controls.Add(Me.Label24)
        Me.pagTiling.Controls.Add(Me.trkTilHeight)
        Me.pagTiling.Controls.Add(Me.Label8)
        Me.pagTiling.Controls.Add(Me.cboTilOutput)
        Me.pagTiling.Controls.Add(Me.trkTilWidth)
        Me.pagTiling.Controls.Add(Me.Label9)
        Me.pagTiling.Controls.Add(Me.Label3)
        Me.pagTiling.Controls.Add(Me.cboTilResizeFilter)
        Me.pagTiling.Controls.Add(Me.lblTilImgScale)
        Me.pagTiling.Controls.Add(Me.txtTilWidth)
        Me.pagTiling.Controls.Add(Me.numTilJpegQuality)
        Me.pagTiling.Controls.Add(Me.txtTilHeight)
        Me.pagTiling.Controls.Add(Me.Label6)
        Me.pagTiling.Controls.Add(Me.cboTilImageFormat)
        Me.pagTiling.Controls.Add(Me.Label5)
        Me.pagTiling.Controls.Add(Me.numTilDrawOrder)
        Me.pagTiling.Controls.Add(Me.Label4)
        Me.pagTiling.Controls.Add(Me.Label10)
        Me.pagTiling.Controls.Add(Me.numTilTransparency)
        Me.pagTiling.Controls.Add(Me.trkTilImgScale)
        Me.pagTiling.Name = "pagTiling"
        Me.ToolTip1.SetToolTip(Me.pagTiling, resources.GetString("pagTiling.ToolTip"))
        '
        'Label57
        '
        resources.ApplyResources(Me.Label57, "Label57")
        Me.Label57.Name = "Label57"
        '
        'Label56
        '
        resources.ApplyResources(Me.Label56, "Label56")
        Me.Label56.Name = "Label56"
        '
        'Label55
        '
        resources.ApplyResources(Me.Label55, "Label55")
        Me.Label55.Name = "Label55"
        '
        'picTilTiles
        '
        Me.picTilTiles.BackgroundImage = CType(My.Resources.imgMapTiling.Tiles, System.Drawing.Image)
        resources.ApplyResources(Me.picTilTiles, "picTilTiles")
        Me.picTilTiles.Name = "picTilTiles"
        Me.picTilTiles.TabStop = False
        '
        'picTilMap
        '
        Me.picTilMap.BackgroundImage = CType(My.Resources.imgMapTiling.Map, System.Drawing.Image)
        resources.ApplyResources(Me.picTilMap, "picTilMap")
        Me.picTilMap.Name = "picTilMap"
        Me.picTilMap.TabStop = False
        '
        'picTilResizing
        '
        Me.picTilResizing.BackgroundImage = CType(My.Resources.imgMapTiling.Resize, System.Drawing.Image)
        resources.ApplyResources(Me.picTilResizing, "picTilResizing")
        Me.picTilResizing.Name = "picTilResizing"
        Me.picTilResizing.TabStop = False
        '
        'picTilOutput
        '
        Me.picTilOutput.BackgroundImage = CType(My.Resources.imgMapTiling.Output, System.Drawing.Image)
        resources.ApplyResources(Me.picTilOutput, "picTilOutput")
        Me.picTilOutput.Name = "picTilOutput"
        Me.picTilOutput.TabStop = False
        '
        'pnlTilDiv3
        '
        Me.pnlTilDiv3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        resources.ApplyResources(Me.pnlTilDiv3, "pnlTilDiv3")
        Me.pnlTilDiv3.Name = "pnlTilDiv3"
        '
        'pnlTilDiv2
        '
        Me.pnlTilDiv2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        resources.ApplyResources(Me.pnlTilDiv2, "pnlTilDiv2")
        Me.pnlTilDiv2.Name = "pnlTilDiv2"
        '
        'pnlTilDiv1
        '
        Me.pnlTilDiv1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        resources.ApplyResources(Me.pnlTilDiv1, "pnlTilDiv1")
        Me.pnlTilDiv1.Name = "pnlTilDiv1"
        '
        'Label7
        '
        resources.ApplyResources(Me.Label7, "Label7")
        Me.Label7.Name = "Label7"
        '
        'Label44
        '
        resources.ApplyResources(Me.Label44, "Label44")
        Me.Label44.Name = "Label44"
        '
        'Label43
        '
        resources.ApplyResources(Me.Label43, "Label43")
        Me.Label43.Name = "Label43"
        '
        'Label42
        '
        resources.ApplyResources(Me.Label42, "Label42")
        Me.Label42.Name = "Label42"
        '
        'lblTilAdvise
        '
        resources.ApplyResources(Me.lblTilAdvise, "lblTilAdvise")
        Me.lblTilAdvise.Name = "lblTilAdvise"
        '
        'cmdTilOptimize
        '
        resources.ApplyResources(Me.cmdTilOptimize, "cmdTilOptimize")
        Me.cmdTilOptimize.Name = "cmdTilOptimize"
        '
        'cmdTilUnSelectAll
        '
        resources.ApplyResources(Me.cmdTilUnSelectAll, "cmdTilUnSelectAll")
        Me.cmdTilUnSelectAll.Name = "cmdTilUnSelectAll"
        '
        'cmdTilSelectAll
        '
        resources.ApplyResources(Me.cmdTilSelectAll, "cmdTilSelectAll")
        Me.cmdTilSelectAll.Name = "cmdTilSelectAll"
        '
        'chkTilViewTiles
        '
        resources.ApplyResources(Me.chkTilViewTiles, "chkTilViewTiles")
        Me.chkTilViewTiles.Checked = True
        Me.chkTilViewTiles.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkTilViewTiles.Name = "chkTilViewTiles"
        Me.chkTilViewTiles.UseVisualStyleBackColor = True
        '
        'cmdTilSave
        '
        resources.ApplyResources(Me.cmdTilSave, "cmdTilSave")
        Me.cmdTilSave.Name = "cmdTilSave"
        '
        'cmdTilCancel
        '
        resources.ApplyResources(Me.cmdTilCancel, "cmdTilCancel")
        Me.cmdTilCancel.Name = "cmdTilCancel"
        '
        'numTilZoomMax
        '
        Me.numTilZoomMax.Increment = New Decimal(New Integer() {10, 0, 0, 0})
        resources.ApplyResources(Me.numTilZoomMax, "numTilZoomMax")
        Me.numTilZoomMax.Maximum = New Decimal(New Integer() {65535, 0, 0, 0})
        Me.numTilZoomMax.Name = "numTilZoomMax"
        Me.ToolTip1.SetToolTip(Me.numTilZoomMax, resources.GetString("numTilZoomMax.ToolTip"))
        '
        'Label29
        '
        resources.ApplyResources(Me.Label29, "Label29")
        Me.Label29.Name = "Label29"
        '
        'numTilZoomMin
        '
        Me.numTilZoomMin.Increment = New Decimal(New Integer() {10, 0, 0, 0})
        resources.ApplyResources(Me.numTilZoomMin, "numTilZoomMin")
        Me.numTilZoomMin.Maximum = New Decimal(New Integer() {65535, 0, 0, 0})
        Me.numTilZoomMin.Name = "numTilZoomMin"
        Me.ToolTip1.SetToolTip(Me.numTilZoomMin, resources.GetString("numTilZoomMin.ToolTip"))
        '
        'Label28
        '
        resources.ApplyResources(Me.Label28, "Label28")
        Me.Label28.Name = "Label28"
        '
        'numTilID
        '
        resources.ApplyResources(Me.numTilID, "numTilID")
        Me.numTilID.Maximum = New Decimal(New Integer() {99, 0, 0, 0})
        Me.numTilID.Name = "numTilID"
        '
        'lblTilesNumWidth
        '
        resources.ApplyResources(Me.lblTilesNumWidth, "lblTilesNumWidth")
        Me.lblTilesNumWidth.Name = "lblTilesNumWidth"
        '
        'lblTilesNumHeight
        '
        resources.ApplyResources(Me.lblTilesNumHeight, "lblTilesNumHeight")
        Me.lblTilesNumHeight.Name = "lblTilesNumHeight"
        '
        'Label2
        '
        resources.ApplyResources(Me.Label2, "Label2")
        Me.Label2.Name = "Label2"
        '
        'txtTilTitle
        '
        resources.ApplyResources(Me.txtTilTitle, "txtTilTitle")
        Me.txtTilTitle.Name = "txtTilTitle"
        '
        'cboTilScaleJnx
        '
        Me.cboTilScaleJnx.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboTilScaleJnx.FormattingEnabled = True
        Me.cboTilScaleJnx.Items.AddRange(New Object() {resources.GetString("cboTilScaleJnx.Items"), resources.GetString("cboTilScaleJnx.Items1"), resources.GetString("cboTilScaleJnx.Items2"), resources.GetString("cboTilScaleJnx.Items3"), resources.GetString("cboTilScaleJnx.Items4"), resources.GetString("cboTilScaleJnx.Items5"), resources.GetString("cboTilScaleJnx.Items6"), resources.GetString("cboTilScaleJnx.Items7"), resources.GetString("cboTilScaleJnx.Items8"), resources.GetString("cboTilScaleJnx.Items9"), resources.GetString("cboTilScaleJnx.Items10"), resources.GetString("cboTilScaleJnx.Items11"), resources.GetString("cboTilScaleJnx.Items12"), resources.GetString("cboTilScaleJnx.Items13"), resources.GetString("cboTilScaleJnx.Items14"), resources.GetString("cboTilScaleJnx.Items15"), resources.GetString("cboTilScaleJnx.Items16"), resources.GetString("cboTilScaleJnx.Items17"), resources.GetString("cboTilScaleJnx.Items18"), resources.GetString("cboTilScaleJnx.Items19"), resources.GetString("cboTilScaleJnx.Items20"), resources.GetString("cboTilScaleJnx.Items21"), resources.GetString("cboTilScaleJnx.Items22"), resources.GetString("cboTilScaleJnx.Items23"), resources.GetString("cboTilScaleJnx.Items24"), resources.GetString("cboTilScaleJnx.Items25"), resources.GetString("cboTilScaleJnx.Items26")})
        resources.ApplyResources(Me.cboTilScaleJnx, "cboTilScaleJnx")
        Me.cboTilScaleJnx.Name = "cboTilScaleJnx"
        '
        'Label25
        '
        resources.ApplyResources(Me.Label25, "Label25")
        Me.Label25.Name = "Label25"
        '
        'Label24
        '
        resources.ApplyResources(Me.Label24, "Label24")
        Me.Label24.Name = "Label24"
        '
        'trkTilHeight
        '
        resources.ApplyResources(Me.trkTilHeight, "trkTilHeight")
        Me.trkTilHeight.Maximum = 32
        Me.trkTilHeight.Minimum = 1
        Me.trkTilHeight.Name = "trkTilHeight"
        Me.trkTilHeight.TickFrequency = 2
        Me.ToolTip1.SetToolTip(Me.trkTilHeight, resources.GetString("trkTilHeight.ToolTip"))
        Me.trkTilHeight.Value = 1
        '
        'Label8
        '
        resources.ApplyResources(Me.Label8, "Label8")
        Me.Label8.Name = "Label8"
        '
        'cboTilOutput
        '
        Me.cboTilOutput.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboTilOutput.FormattingEnabled = True
        Me.cboTilOutput.Items.AddRange(New Object() {resources.GetString("cboTilOutput.Items"), resources.GetString("cboTilOutput.Items1"), resources.GetString("cboTilOutput.Items2"), resources.GetString("cboTilOutput.Items3"), resources.GetString("cboTilOutput.Items4"), resources.GetString("cboTilOutput.Items5"), resources.GetString("cboTilOutput.Items6"), resources.GetString("cboTilOutput.Items7"), resources.GetString("cboTilOutput.Items8"), resources.GetString("cboTilOutput.Items9"), resources.GetString("cboTilOutput.Items10")})
        resources.ApplyResources(Me.cboTilOutput, "cboTilOutput")
        Me.cboTilOutput.Name = "cboTilOutput"
        '
        'trkTilWidth
        '
        resources.ApplyResources(Me.trkTilWidth, "trkTilWidth")
        Me.trkTilWidth.Maximum = 32
        Me.trkTilWidth.Minimum = 1
        Me.trkTilWidth.Name = "trkTilWidth"
        Me.trkTilWidth.TickFrequency = 2
        Me.ToolTip1.SetToolTip(Me.trkTilWidth, resources.GetString("trkTilWidth.ToolTip"))
        Me.trkTilWidth.Value = 1
        '
        'Label9
        '
        resources.ApplyResources(Me.Label9, "Label9")
        Me.Label9.Name = "Label9"
        '
        'Label3
        '
        resources.ApplyResources(Me.Label3, "Label3")
        Me.Label3.Name = "Label3"
        '
        'cboTilResizeFilter
        '
        Me.cboTilResizeFilter.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboTilResizeFilter.FormattingEnabled = True
        Me.cboTilResizeFilter.Items.AddRange(New Object() {resources.GetString("cboTilResizeFilter.Items"), resources.GetString("cboTilResizeFilter.Items1"), resources.GetString("cboTilResizeFilter.Items2"), resources.GetString("cboTilResizeFilter.Items3"), resources.GetString("cboTilResizeFilter.Items4"), resources.GetString("cboTilResizeFilter.Items5")})
        resources.ApplyResources(Me.cboTilResizeFilter, "cboTilResizeFilter")
        Me.cboTilResizeFilter.Name = "cboTilResizeFilter"
        Me.ToolTip1.SetToolTip(Me.cboTilResizeFilter, resources.GetString("cboTilResizeFilter.ToolTip"))
        '
        'lblTilImgScale
        '
        resources.ApplyResources(Me.lblTilImgScale, "lblTilImgScale")
        Me.lblTilImgScale.Name = "lblTilImgScale"
        '
        'txtTilWidth
        '
        resources.ApplyResources(Me.txtTilWidth, "txtTilWidth")
        Me.txtTilWidth.Name = "txtTilWidth"
        Me.ToolTip1.SetToolTip(Me.txtTilWidth, resources.GetString("txtTilWidth.ToolTip"))
        '
        'numTilJpegQuality
        '
        resources.ApplyResources(Me.numTilJpegQuality, "numTilJpegQuality")
        Me.numTilJpegQuality.Name = "numTilJpegQuality"
        Me.ToolTip1.SetToolTip(Me.numTilJpegQuality, resources.GetString("numTilJpegQuality.ToolTip"))
        '
        'txtTilHeight
        '
        resources.ApplyResources(Me.txtTilHeight, "txtTilHeight")
        Me.txtTilHeight.Name = "txtTilHeight"
        Me.ToolTip1.SetToolTip(Me.txtTilHeight, resources.GetString("txtTilHeight.ToolTip"))
        '
        'Label6
        '
        resources.ApplyResources(Me.Label6, "Label6")
        Me.Label6.Name = "Label6"
        '
        'cboTilImageFormat
        '
        Me.cboTilImageFormat.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboTilImageFormat.FormattingEnabled = True
        Me.cboTilImageFormat.Items.AddRange(New Object() {resources.GetString("cboTilImageFormat.Items"), resources.GetString("cboTilImageFormat.Items1"), resources.GetString("cboTilImageFormat.Items2"), resources.GetString("cboTilImageFormat.Items3"), resources.GetString("cboTilImageFormat.Items4")})
        resources.ApplyResources(Me.cboTilImageFormat, "cboTilImageFormat")
        Me.cboTilImageFormat.Name = "cboTilImageFormat"
        '
        'Label5
        '
        resources.ApplyResources(Me.Label5, "Label5")
        Me.Label5.Name = "Label5"
        '
        'numTilDrawOrder
        '
        resources.ApplyResources(Me.numTilDrawOrder, "numTilDrawOrder")
        Me.numTilDrawOrder.Name = "numTilDrawOrder"
        Me.ToolTip1.SetToolTip(Me.numTilDrawOrder, resources.GetString("numTilDrawOrder.ToolTip"))
        '
        'Label4
        '
        resources.ApplyResources(Me.Label4, "Label4")
        Me.Label4.Name = "Label4"
        '
        'Label10
        '
        resources.ApplyResources(Me.Label10, "Label10")
        Me.Label10.Name = "Label10"
        '
        'numTilTransparency
        '
        resources.ApplyResources(Me.numTilTransparency, "numTilTransparency")
        Me.numTilTransparency.Maximum = New Decimal(New Integer() {255, 0, 0, 0})
        Me.numTilTransparency.Name = "numTilTransparency"
        Me.ToolTip1.SetToolTip(Me.numTilTransparency, resources.GetString("numTilTransparency.ToolTip"))
        '
        'trkTilImgScale
        '
        resources.ApplyResources(Me.trkTilImgScale, "trkTilImgScale")
        Me.trkTilImgScale.Maximum = cStepMapMove
        Me.trkTilImgScale.Minimum = 1
        Me.trkTilImgScale.Name = "trkTilImgScale"
        Me.trkTilImgScale.TickFrequency = 5
        Me.ToolTip1.SetToolTip(Me.trkTilImgScale, resources.GetString("trkTilImgScale.ToolTip"))
        Me.trkTilImgScale.Value = cStepMapMove
        '
        'pagRotate
        '
        resources.ApplyResources(Me.pagRotate, "pagRotate")
        Me.pagRotate.BackColor = System.Drawing.SystemColors.Control
        Me.pagRotate.Controls.Add(Me.Label46)
        Me.pagRotate.Controls.Add(Me.picNorOrientate)
        Me.pagRotate.Controls.Add(Me.pnlNorDiv1)
        Me.pagRotate.Controls.Add(Me.picNorOutput)
        Me.pagRotate.Controls.Add(Me.Label45)
        Me.pagRotate.Controls.Add(Me.cmdNorSave)
        Me.pagRotate.Controls.Add(Me.cmdNorCancel)
        Me.pagRotate.Controls.Add(Me.Label40)
        Me.pagRotate.Controls.Add(Me.numNorDestinationAngleDeg)
        Me.pagRotate.Controls.Add(Me.numNorJpegQuality)
        Me.pagRotate.Controls.Add(Me.Label11)
        Me.pagRotate.Controls.Add(Me.cboNorImageFormat)
        Me.pagRotate.Controls.Add(Me.Label12)
        Me.pagRotate.Name = "pagRotate"
        Me.ToolTip1.SetToolTip(Me.pagRotate, resources.GetString("pagRotate.ToolTip"))
        '
        'Label46
        '
        resources.ApplyResources(Me.Label46, "Label46")
        Me.Label46.Name = "Label46"
        '
        'picNorOrientate
        '
        Me.picNorOrientate.BackgroundImage = CType(My.Resources.imgMapTiling.Orientate, System.Drawing.Image)
        resources.ApplyResources(Me.picNorOrientate, "picNorOrientate")
        Me.picNorOrientate.Name = "picNorOrientate"
        Me.picNorOrientate.TabStop = False
        '
        'pnlNorDiv1
        '
        Me.pnlNorDiv1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        resources.ApplyResources(Me.pnlNorDiv1, "pnlNorDiv1")
        Me.pnlNorDiv1.Name = "pnlNorDiv1"
        '
        'picNorOutput
        '
        Me.picNorOutput.BackgroundImage = CType(My.Resources.imgMapTiling.Output, System.Drawing.Image)
        resources.ApplyResources(Me.picNorOutput, "picNorOutput")
        Me.picNorOutput.Name = "picNorOutput"
        Me.picNorOutput.TabStop = False
        '
        'Label45
        '
        resources.ApplyResources(Me.Label45, "Label45")
        Me.Label45.Name = "Label45"
        '
        'cmdNorSave
        '
        resources.ApplyResources(Me.cmdNorSave, "cmdNorSave")
        Me.cmdNorSave.Name = "cmdNorSave"
        '
        'cmdNorCancel
        '
        resources.ApplyResources(Me.cmdNorCancel, "cmdNorCancel")
        Me.cmdNorCancel.Name = "cmdNorCancel"
        '
        'Label40
        '
        resources.ApplyResources(Me.Label40, "Label40")
        Me.Label40.Name = "Label40"
        '
        'numNorDestinationAngleDeg
        '
        Me.numNorDestinationAngleDeg.DecimalPlaces = 3
        resources.ApplyResources(Me.numNorDestinationAngleDeg, "numNorDestinationAngleDeg")
        Me.numNorDestinationAngleDeg.Maximum = New Decimal(New Integer() {45, 0, 0, 0})
        Me.numNorDestinationAngleDeg.Minimum = New Decimal(New Integer() {45, 0, 0, Integer.MinValue})
        Me.numNorDestinationAngleDeg.Name = "numNorDestinationAngleDeg"
        Me.ToolTip1.SetToolTip(Me.numNorDestinationAngleDeg, resources.GetString("numNorDestinationAngleDeg.ToolTip"))
        '
        'numNorJpegQuality
        '
        resources.ApplyResources(Me.numNorJpegQuality, "numNorJpegQuality")
        Me.numNorJpegQuality.Name = "numNorJpegQuality"
        Me.ToolTip1.SetToolTip(Me.numNorJpegQuality, resources.GetString("numNorJpegQuality.ToolTip"))
        Me.numNorJpegQuality.Value = New Decimal(New Integer() {80, 0, 0, 0})
        '
        'Label11
        '
        resources.ApplyResources(Me.Label11, "Label11")
        Me.Label11.Name = "Label11"
        '
        'cboNorImageFormat
        '
        Me.cboNorImageFormat.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboNorImageFormat.FormattingEnabled = True
        Me.cboNorImageFormat.Items.AddRange(New Object() {resources.GetString("cboNorImageFormat.Items"), resources.GetString("cboNorImageFormat.Items1"), resources.GetString("cboNorImageFormat.Items2"), resources.GetString("cboNorImageFormat.Items3"), resources.GetString("cboNorImageFormat.Items4")})
        resources.ApplyResources(Me.cboNorImageFormat, "cboNorImageFormat")
        Me.cboNorImageFormat.Name = "cboNorImageFormat"
        '
        'Label12
        '
        resources.ApplyResources(Me.Label12, "Label12")
        Me.Label12.Name = "Label12"
        '
        'pagResize
        '
        resources.ApplyResources(Me.pagResize, "pagResize")
        Me.pagResize.BackColor = System.Drawing.SystemColors.Control
        Me.pagResize.Controls.Add(Me.pnlResDiv1)
        Me.pagResize.Controls.Add(Me.picResResizing)
        Me.pagResize.Controls.Add(Me.Label50)
        Me.pagResize.Controls.Add(Me.picResOutput)
        Me.pagResize.Controls.Add(Me.Label49)
        Me.pagResize.Controls.Add(Me.cmdResSave)
        Me.pagResize.Controls.Add(Me.cmdResCancel)
        Me.pagResize.Controls.Add(Me.Label21)
        Me.pagResize.Controls.Add(Me.cboResResizeFilter)
        Me.pagResize.Controls.Add(Me.Label20)
        Me.pagResize.Controls.Add(Me.lblResImgWidth)
        Me.pagResize.Controls.Add(Me.lblResImgHeight)
        Me.pagResize.Controls.Add(Me.Label23)
        Me.pagResize.Controls.Add(Me.lblResImgScale)
        Me.pagResize.Controls.Add(Me.Label19)
        Me.pagResize.Controls.Add(Me.numResJpegQuality)
        Me.pagResize.Controls.Add(Me.Label15)
        Me.pagResize.Controls.Add(Me.cboResImageFormat)
        Me.pagResize.Controls.Add(Me.Label16)
        Me.pagResize.Controls.Add(Me.trkResImgScale)
        Me.pagResize.Name = "pagResize"
        Me.ToolTip1.SetToolTip(Me.pagResize, resources.GetString("pagResize.ToolTip"))
        '
        'pnlResDiv1
        '
        Me.pnlResDiv1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        resources.ApplyResources(Me.pnlResDiv1, "pnlResDiv1")
        Me.pnlResDiv1.Name = "pnlResDiv1"
        '
        'picResResizing
        '
        Me.picResResizing.BackgroundImage = CType(My.Resources.imgMapTiling.Resize, System.Drawing.Image)
        resources.ApplyResources(Me.picResResizing, "picResResizing")
        Me.picResResizing.Name = "picResResizing"
        Me.picResResizing.TabStop = False
        '
        'Label50
        '
        resources.ApplyResources(Me.Label50, "Label50")
        Me.Label50.Name = "Label50"
        '
        'picResOutput
        '
        Me.picResOutput.BackgroundImage = CType(My.Resources.imgMapTiling.Output, System.Drawing.Image)
        resources.ApplyResources(Me.picResOutput, "picResOutput")
        Me.picResOutput.Name = "picResOutput"
        Me.picResOutput.TabStop = False
        '
        'Label49
        '
        resources.ApplyResources(Me.Label49, "Label49")
        Me.Label49.Name = "Label49"
        '
        'cmdResSave
        '
        resources.ApplyResources(Me.cmdResSave, "cmdResSave")
        Me.cmdResSave.Name = "cmdResSave"
        '
        'cmdResCancel
        '
        resources.ApplyResources(Me.cmdResCancel, "cmdResCancel")
        Me.cmdResCancel.Name = "cmdResCancel"
        '
        'Label21
        '
        resources.ApplyResources(Me.Label21, "Label21")
        Me.Label21.Name = "Label21"
        '
        'cboResResizeFilter
        '
        Me.cboResResizeFilter.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboResResizeFilter.FormattingEnabled = True
        Me.cboResResizeFilter.Items.AddRange(New Object() {resources.GetString("cboResResizeFilter.Items"), resources.GetString("cboResResizeFilter.Items1"), resources.GetString("cboResResizeFilter.Items2"), resources.GetString("cboResResizeFilter.Items3"), resources.GetString("cboResResizeFilter.Items4"), resources.GetString("cboResResizeFilter.Items5")})
        resources.ApplyResources(Me.cboResResizeFilter, "cboResResizeFilter")
        Me.cboResResizeFilter.Name = "cboResResizeFilter"
        Me.ToolTip1.SetToolTip(Me.cboResResizeFilter, resources.GetString("cboResResizeFilter.ToolTip"))
        '
        'Label20
        '
        resources.ApplyResources(Me.Label20, "Label20")
        Me.Label20.Name = "Label20"
        '
        'lblResImgWidth
        '
        resources.ApplyResources(Me.lblResImgWidth, "lblResImgWidth")
        Me.lblResImgWidth.Name = "lblResImgWidth"
        '
        'lblResImgHeight
        '
        resources.ApplyResources(Me.lblResImgHeight, "lblResImgHeight")
        Me.lblResImgHeight.Name = "lblResImgHeight"
        '
        'Label23
        '
        resources.ApplyResources(Me.Label23, "Label23")
        Me.Label23.Name = "Label23"
        '
        'lblResImgScale
        '
        resources.ApplyResources(Me.lblResImgScale, "lblResImgScale")
        Me.lblResImgScale.Name = "lblResImgScale"
        '
        'Label19
        '
        resources.ApplyResources(Me.Label19, "Label19")
        Me.Label19.Name = "Label19"
        '
        'numResJpegQuality
        '
        resources.ApplyResources(Me.numResJpegQuality, "numResJpegQuality")
        Me.numResJpegQuality.Name = "numResJpegQuality"
        Me.ToolTip1.SetToolTip(Me.numResJpegQuality, resources.GetString("numResJpegQuality.ToolTip"))
        Me.numResJpegQuality.Value = New Decimal(New Integer() {80, 0, 0, 0})
        '
        'Label15
        '
        resources.ApplyResources(Me.Label15, "Label15")
        Me.Label15.Name = "Label15"
        '
        'cboResImageFormat
        '
        Me.cboResImageFormat.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboResImageFormat.FormattingEnabled = True
        Me.cboResImageFormat.Items.AddRange(New Object() {resources.GetString("cboResImageFormat.Items"), resources.GetString("cboResImageFormat.Items1"), resources.GetString("cboResImageFormat.Items2"), resources.GetString("cboResImageFormat.Items3"), resources.GetString("cboResImageFormat.Items4")})
        resources.ApplyResources(Me.cboResImageFormat, "cboResImageFormat")
        Me.cboResImageFormat.Name = "cboResImageFormat"
        '
        'Label16
        '
        resources.ApplyResources(Me.Label16, "Label16")
        Me.Label16.Name = "Label16"
        '
        'trkResImgScale
        '
        resources.ApplyResources(Me.trkResImgScale, "trkResImgScale")
        Me.trkResImgScale.Maximum = cStepMapMove
        Me.trkResImgScale.Minimum = 1
        Me.trkResImgScale.Name = "trkResImgScale"
        Me.trkResImgScale.TickFrequency = 5
        Me.ToolTip1.SetToolTip(Me.trkResImgScale, resources.GetString("trkResImgScale.ToolTip"))
        Me.trkResImgScale.Value = cStepMapMove
        '
        'pagWarp
        '
        resources.ApplyResources(Me.pagWarp, "pagWarp")
        Me.pagWarp.BackColor = System.Drawing.SystemColors.Control
        Me.pagWarp.Controls.Add(Me.lblDeprecated)
        Me.pagWarp.Controls.Add(Me.Label58)
        Me.pagWarp.Controls.Add(Me.picWarWarping)
        Me.pagWarp.Controls.Add(Me.Label52)
        Me.pagWarp.Controls.Add(Me.pnlWarDiv1)
        Me.pagWarp.Controls.Add(Me.picWarOutput)
        Me.pagWarp.Controls.Add(Me.Label51)
        Me.pagWarp.Controls.Add(Me.cmdWarSave)
        Me.pagWarp.Controls.Add(Me.cmdWarCancel)
        Me.pagWarp.Controls.Add(Me.Label35)
        Me.pagWarp.Controls.Add(Me.lnkWarGdalWarp)
        Me.pagWarp.Controls.Add(Me.txtWarParams)
        Me.pagWarp.Controls.Add(Me.Label36)
        Me.pagWarp.Controls.Add(Me.cboWarProjectionPreset)
        Me.pagWarp.Controls.Add(Me.Label34)
        Me.pagWarp.Controls.Add(Me.txtWarFilter)
        Me.pagWarp.Controls.Add(Me.cboWarColumn)
        Me.pagWarp.Controls.Add(Me.Label33)
        Me.pagWarp.Controls.Add(Me.numWarJpegQuality)
        Me.pagWarp.Controls.Add(Me.Label31)
        Me.pagWarp.Controls.Add(Me.cboWarImageFormat)
        Me.pagWarp.Controls.Add(Me.Label32)
        Me.pagWarp.Name = "pagWarp"
        Me.ToolTip1.SetToolTip(Me.pagWarp, resources.GetString("pagWarp.ToolTip"))
        '
        'lblDeprecated
        '
        resources.ApplyResources(Me.lblDeprecated, "lblDeprecated")
        Me.lblDeprecated.ForeColor = System.Drawing.Color.Red
        Me.lblDeprecated.Name = "lblDeprecated"
        '
        'Label58
        '
        resources.ApplyResources(Me.Label58, "Label58")
        Me.Label58.Name = "Label58"
        '
        'picWarWarping
        '
        Me.picWarWarping.BackgroundImage = CType(My.Resources.imgMapTiling.Warping, System.Drawing.Image)
        resources.ApplyResources(Me.picWarWarping, "picWarWarping")
        Me.picWarWarping.Name = "picWarWarping"
        Me.picWarWarping.TabStop = False
        '
        'Label52
        '
        resources.ApplyResources(Me.Label52, "Label52")
        Me.Label52.Name = "Label52"
        '
        'pnlWarDiv1
        '
        Me.pnlWarDiv1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        resources.ApplyResources(Me.pnlWarDiv1, "pnlWarDiv1")
        Me.pnlWarDiv1.Name = "pnlWarDiv1"
        '
        'picWarOutput
        '
        Me.picWarOutput.BackgroundImage = CType(My.Resources.imgMapTiling.Output, System.Drawing.Image)
        resources.ApplyResources(Me.picWarOutput, "picWarOutput")
        Me.picWarOutput.Name = "picWarOutput"
        Me.picWarOutput.TabStop = False
        '
        'Label51
        '
        resources.ApplyResources(Me.Label51, "Label51")
        Me.Label51.Name = "Label51"
        '
        'cmdWarSave
        '
        resources.ApplyResources(Me.cmdWarSave, "cmdWarSave")
        Me.cmdWarSave.Name = "cmdWarSave"
        '
        'cmdWarCancel
        '
        resources.ApplyResources(Me.cmdWarCancel, "cmdWarCancel")
        Me.cmdWarCancel.Name = "cmdWarCancel"
        '
        'Label35
        '
        resources.ApplyResources(Me.Label35, "Label35")
        Me.Label35.Name = "Label35"
        '
        'lnkWarGdalWarp
        '
        resources.ApplyResources(Me.lnkWarGdalWarp, "lnkWarGdalWarp")
        Me.lnkWarGdalWarp.Name = "lnkWarGdalWarp"
        Me.lnkWarGdalWarp.TabStop = True
        '
        'txtWarParams
        '
        resources.ApplyResources(Me.txtWarParams, "txtWarParams")
        Me.txtWarParams.Name = "txtWarParams"
        '
        'Label36
        '
        resources.ApplyResources(Me.Label36, "Label36")
        Me.Label36.Name = "Label36"
        '
        'cboWarProjectionPreset
        '
        Me.cboWarProjectionPreset.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        resources.ApplyResources(Me.cboWarProjectionPreset, "cboWarProjectionPreset")
        Me.cboWarProjectionPreset.Name = "cboWarProjectionPreset"
        Me.cboWarProjectionPreset.Sorted = True
        '
        'Label34
        '
        resources.ApplyResources(Me.Label34, "Label34")
        Me.Label34.Name = "Label34"
        '
        'txtWarFilter
        '
        resources.ApplyResources(Me.txtWarFilter, "txtWarFilter")
        Me.txtWarFilter.Name = "txtWarFilter"
        '
        'cboWarColumn
        '
        Me.cboWarColumn.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboWarColumn.FormattingEnabled = True
        resources.ApplyResources(Me.cboWarColumn, "cboWarColumn")
        Me.cboWarColumn.Name = "cboWarColumn"
        '
        'Label33
        '
        resources.ApplyResources(Me.Label33, "Label33")
        Me.Label33.Name = "Label33"
        '
        'numWarJpegQuality
        '
        resources.ApplyResources(Me.numWarJpegQuality, "numWarJpegQuality")
        Me.numWarJpegQuality.Name = "numWarJpegQuality"
        Me.ToolTip1.SetToolTip(Me.numWarJpegQuality, resources.GetString("numWarJpegQuality.ToolTip"))
        Me.numWarJpegQuality.Value = New Decimal(New Integer() {80, 0, 0, 0})
        '
        'Label31
        '
        resources.ApplyResources(Me.Label31, "Label31")
        Me.Label31.Name = "Label31"
        '
        'cboWarImageFormat
        '
        Me.cboWarImageFormat.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboWarImageFormat.FormattingEnabled = True
        Me.cboWarImageFormat.Items.AddRange(New Object() {resources.GetString("cboWarImageFormat.Items"), resources.GetString("cboWarImageFormat.Items1"), resources.GetString("cboWarImageFormat.Items2"), resources.GetString("cboWarImageFormat.Items3"), resources.GetString("cboWarImageFormat.Items4")})
        resources.ApplyResources(Me.cboWarImageFormat, "cboWarImageFormat")
        Me.cboWarImageFormat.Name = "cboWarImageFormat"
        '
        'Label32
        '
        resources.ApplyResources(Me.Label32, "Label32")
        Me.Label32.Name = "Label32"
        '
        'pagMerge
        '
        resources.ApplyResources(Me.pagMerge, "pagMerge")
        Me.pagMerge.BackColor = System.Drawing.SystemColors.Control
        Me.pagMerge.Controls.Add(Me.picMerMerge)
        Me.pagMerge.Controls.Add(Me.Label54)
        Me.pagMerge.Controls.Add(Me.pnlMerDiv1)
        Me.pagMerge.Controls.Add(Me.picMerOutput)
        Me.pagMerge.Controls.Add(Me.Label53)
        Me.pagMerge.Controls.Add(Me.Label17)
        Me.pagMerge.Controls.Add(Me.txtMerMapFilename)
        Me.pagMerge.Controls.Add(Me.cmdMerMapFilename)
        Me.pagMerge.Controls.Add(Me.cmdMerSave)
        Me.pagMerge.Controls.Add(Me.cmdMerCancel)
        Me.pagMerge.Controls.Add(Me.Label39)
        Me.pagMerge.Controls.Add(Me.cboMerResizeFilter)
        Me.pagMerge.Controls.Add(Me.numMerJpegQuality)
        Me.pagMerge.Controls.Add(Me.Label37)
        Me.pagMerge.Controls.Add(Me.cboMerImageFormat)
        Me.pagMerge.Controls.Add(Me.Label38)
        Me.pagMerge.Name = "pagMerge"
        Me.ToolTip1.SetToolTip(Me.pagMerge, resources.GetString("pagMerge.ToolTip"))
        '
        'picMerMerge
        '
        Me.picMerMerge.BackgroundImage = CType(My.Resources.imgMapTiling.Merge, System.Drawing.Image)
        resources.ApplyResources(Me.picMerMerge, "picMerMerge")
        Me.picMerMerge.Name = "picMerMerge"
        Me.picMerMerge.TabStop = False
        '
        'Label54
        '
        resources.ApplyResources(Me.Label54, "Label54")
        Me.Label54.Name = "Label54"
        '
        'pnlMerDiv1
        '
        Me.pnlMerDiv1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        resources.ApplyResources(Me.pnlMerDiv1, "pnlMerDiv1")
        Me.pnlMerDiv1.Name = "pnlMerDiv1"
        '
        'picMerOutput
        '
        Me.picMerOutput.BackgroundImage = CType(My.Resources.imgMapTiling.Output, System.Drawing.Image)
        resources.ApplyResources(Me.picMerOutput, "picMerOutput")
        Me.picMerOutput.Name = "picMerOutput"
        Me.picMerOutput.TabStop = False
        '
        'Label53
        '
        resources.ApplyResources(Me.Label53, "Label53")
        Me.Label53.Name = "Label53"
        '
        'Label17
        '
        resources.ApplyResources(Me.Label17, "Label17")
        Me.Label17.Name = "Label17"
        '
        'txtMerMapFilename
        '
        resources.ApplyResources(Me.txtMerMapFilename, "txtMerMapFilename")
        Me.txtMerMapFilename.Name = "txtMerMapFilename"
        '
        'cmdMerMapFilename
        '
        resources.ApplyResources(Me.cmdMerMapFilename, "cmdMerMapFilename")
        Me.cmdMerMapFilename.Name = "cmdMerMapFilename"
        '
        'cmdMerSave
        '
        resources.ApplyResources(Me.cmdMerSave, "cmdMerSave")
        Me.cmdMerSave.Name = "cmdMerSave"
        '
        'cmdMerCancel
        '
        resources.ApplyResources(Me.cmdMerCancel, "cmdMerCancel")
        Me.cmdMerCancel.Name = "cmdMerCancel"
        '
        'Label39
        '
        resources.ApplyResources(Me.Label39, "Label39")
        Me.Label39.Name = "Label39"
        '
        'cboMerResizeFilter
        '
        Me.cboMerResizeFilter.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboMerResizeFilter.FormattingEnabled = True
        Me.cboMerResizeFilter.Items.AddRange(New Object() {resources.GetString("cboMerResizeFilter.Items"), resources.GetString("cboMerResizeFilter.Items1"), resources.GetString("cboMerResizeFilter.Items2"), resources.GetString("cboMerResizeFilter.Items3"), resources.GetString("cboMerResizeFilter.Items4"), resources.GetString("cboMerResizeFilter.Items5")})
        resources.ApplyResources(Me.cboMerResizeFilter, "cboMerResizeFilter")
        Me.cboMerResizeFilter.Name = "cboMerResizeFilter"
        Me.ToolTip1.SetToolTip(Me.cboMerResizeFilter, resources.GetString("cboMerResizeFilter.ToolTip"))
        '
        'numMerJpegQuality
        '
        resources.ApplyResources(Me.numMerJpegQuality, "numMerJpegQuality")
        Me.numMerJpegQuality.Name = "numMerJpegQuality"
        Me.ToolTip1.SetToolTip(Me.numMerJpegQuality, resources.GetString("numMerJpegQuality.ToolTip"))
        Me.numMerJpegQuality.Value = New Decimal(New Integer() {80, 0, 0, 0})
        '
        'Label37
        '
        resources.ApplyResources(Me.Label37, "Label37")
        Me.Label37.Name = "Label37"
        '
        'cboMerImageFormat
        '
        Me.cboMerImageFormat.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboMerImageFormat.FormattingEnabled = True
        Me.cboMerImageFormat.Items.AddRange(New Object() {resources.GetString("cboMerImageFormat.Items"), resources.GetString("cboMerImageFormat.Items1"), resources.GetString("cboMerImageFormat.Items2"), resources.GetString("cboMerImageFormat.Items3"), resources.GetString("cboMerImageFormat.Items4")})
        resources.ApplyResources(Me.cboMerImageFormat, "cboMerImageFormat")
        Me.cboMerImageFormat.Name = "cboMerImageFormat"
        '
        'Label38
        '
        resources.ApplyResources(Me.Label38, "Label38")
        Me.Label38.Name = "Label38"
        '
        'numCroJpegQuality
        '
        resources.ApplyResources(Me.numCroJpegQuality, "numCroJpegQuality")
        Me.numCroJpegQuality.Name = "numCroJpegQuality"
        Me.ToolTip1.SetToolTip(Me.numCroJpegQuality, resources.GetString("numCroJpegQuality.ToolTip"))
        Me.numCroJpegQuality.Value = New Decimal(New Integer() {80, 0, 0, 0})
        '
        'pagCrop
        '
        resources.ApplyResources(Me.pagCrop, "pagCrop")
        Me.pagCrop.BackColor = System.Drawing.SystemColors.Control
        Me.pagCrop.Controls.Add(Me.cmdCroCoordBR)
        Me.pagCrop.Controls.Add(Me.cmdCroCoordTL)
        Me.pagCrop.Controls.Add(Me.Label48)
        Me.pagCrop.Controls.Add(Me.picCroArea)
        Me.pagCrop.Controls.Add(Me.pnlCroDiv1)
        Me.pagCrop.Controls.Add(Me.picCroOutput)
        Me.pagCrop.Controls.Add(Me.Label47)
        Me.pagCrop.Controls.Add(Me.cmdCroSave)
        Me.pagCrop.Controls.Add(Me.cmdCroCancel)
        Me.pagCrop.Controls.Add(Me.numCroImgHeight)
        Me.pagCrop.Controls.Add(Me.numCroImgWidth)
        Me.pagCrop.Controls.Add(Me.numCroImgTop)
        Me.pagCrop.Controls.Add(Me.numCroImgLeft)
        Me.pagCrop.Controls.Add(Me.Label27)
        Me.pagCrop.Controls.Add(Me.Label30)
        Me.pagCrop.Controls.Add(Me.Label22)
        Me.pagCrop.Controls.Add(Me.Label26)
        Me.pagCrop.Controls.Add(Me.Label18)
        Me.pagCrop.Controls.Add(Me.numCroJpegQuality)
        Me.pagCrop.Controls.Add(Me.Label13)
        Me.pagCrop.Controls.Add(Me.cboCroImageFormat)
        Me.pagCrop.Controls.Add(Me.Label14)
        Me.pagCrop.Controls.Add(Me.Panel1)
        Me.pagCrop.Name = "pagCrop"
        Me.ToolTip1.SetToolTip(Me.pagCrop, resources.GetString("pagCrop.ToolTip"))
        '
        'cmdCroCoordBR
        '
        resources.ApplyResources(Me.cmdCroCoordBR, "cmdCroCoordBR")
        Me.cmdCroCoordBR.Name = "cmdCroCoordBR"
        Me.cmdCroCoordBR.UseVisualStyleBackColor = True
        '
        'cmdCroCoordTL
        '
        resources.ApplyResources(Me.cmdCroCoordTL, "cmdCroCoordTL")
        Me.cmdCroCoordTL.Name = "cmdCroCoordTL"
        Me.cmdCroCoordTL.UseVisualStyleBackColor = True
        '
        'Label48
        '
        resources.ApplyResources(Me.Label48, "Label48")
        Me.Label48.Name = "Label48"
        '
        'picCroArea
        '
        Me.picCroArea.BackgroundImage = CType(My.Resources.imgMapTiling.Area, System.Drawing.Image)
        resources.ApplyResources(Me.picCroArea, "picCroArea")
        Me.picCroArea.Name = "picCroArea"
        Me.picCroArea.TabStop = False
        '
        'pnlCroDiv1
        '
        Me.pnlCroDiv1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        resources.ApplyResources(Me.pnlCroDiv1, "pnlCroDiv1")
        Me.pnlCroDiv1.Name = "pnlCroDiv1"
        '
        'picCroOutput
        '
        Me.picCroOutput.BackgroundImage = CType(My.Resources.imgMapTiling.Output, System.Drawing.Image)
        resources.ApplyResources(Me.picCroOutput, "picCroOutput")
        Me.picCroOutput.Name = "picCroOutput"
        Me.picCroOutput.TabStop = False
        '
        'Label47
        '
        resources.ApplyResources(Me.Label47, "Label47")
        Me.Label47.Name = "Label47"
        '
        'cmdCroSave
        '
        resources.ApplyResources(Me.cmdCroSave, "cmdCroSave")
        Me.cmdCroSave.Name = "cmdCroSave"
        '
        'cmdCroCancel
        '
        resources.ApplyResources(Me.cmdCroCancel, "cmdCroCancel")
        Me.cmdCroCancel.Name = "cmdCroCancel"
        '
        'numCroImgHeight
        '
        Me.numCroImgHeight.Increment = New Decimal(New Integer() {10, 0, 0, 0})
        resources.ApplyResources(Me.numCroImgHeight, "numCroImgHeight")
        Me.numCroImgHeight.Maximum = New Decimal(New Integer() {0, 0, 0, 0})
        Me.numCroImgHeight.Name = "numCroImgHeight"
        '
        'numCroImgWidth
        '
        Me.numCroImgWidth.Increment = New Decimal(New Integer() {10, 0, 0, 0})
        resources.ApplyResources(Me.numCroImgWidth, "numCroImgWidth")
        Me.numCroImgWidth.Maximum = New Decimal(New Integer() {0, 0, 0, 0})
        Me.numCroImgWidth.Name = "numCroImgWidth"
        '
        'numCroImgTop
        '
        Me.numCroImgTop.Increment = New Decimal(New Integer() {10, 0, 0, 0})
        resources.ApplyResources(Me.numCroImgTop, "numCroImgTop")
        Me.numCroImgTop.Maximum = New Decimal(New Integer() {0, 0, 0, 0})
        Me.numCroImgTop.Name = "numCroImgTop"
        '
        'numCroImgLeft
        '
        Me.numCroImgLeft.Increment = New Decimal(New Integer() {10, 0, 0, 0})
        resources.ApplyResources(Me.numCroImgLeft, "numCroImgLeft")
        Me.numCroImgLeft.Maximum = New Decimal(New Integer() {0, 0, 0, 0})
        Me.numCroImgLeft.Name = "numCroImgLeft"
        '
        'Label27
        '
        resources.ApplyResources(Me.Label27, "Label27")
        Me.Label27.Name = "Label27"
        '
        'Label30
        '
        resources.ApplyResources(Me.Label30, "Label30")
        Me.Label30.Name = "Label30"
        '
        'Label22
        '
        resources.ApplyResources(Me.Label22, "Label22")
        Me.Label22.Name = "Label22"
        '
        'Label26
        '
        resources.ApplyResources(Me.Label26, "Label26")
        Me.Label26.Name = "Label26"
        '
        'Label18
        '
        resources.ApplyResources(Me.Label18, "Label18")
        Me.Label18.Name = "Label18"
        '
        'Label13
        '
        resources.ApplyResources(Me.Label13, "Label13")
        Me.Label13.Name = "Label13"
        '
        'cboCroImageFormat
        '
        Me.cboCroImageFormat.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboCroImageFormat.FormattingEnabled = True
        Me.cboCroImageFormat.Items.AddRange(New Object() {resources.GetString("cboCroImageFormat.Items"), resources.GetString("cboCroImageFormat.Items1"), resources.GetString("cboCroImageFormat.Items2"), resources.GetString("cboCroImageFormat.Items3"), resources.GetString("cboCroImageFormat.Items4")})
        resources.ApplyResources(Me.cboCroImageFormat, "cboCroImageFormat")
        Me.cboCroImageFormat.Name = "cboCroImageFormat"
        '
        'Label14
        '
        resources.ApplyResources(Me.Label14, "Label14")
        Me.Label14.Name = "Label14"
        '
        'Panel1
        '
        Me.Panel1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        resources.ApplyResources(Me.Panel1, "Panel1")
        Me.Panel1.Name = "Panel1"
        '
        'pnlCalibrate
        '
        resources.ApplyResources(Me.pnlCalibrate, "pnlCalibrate")
        Me.pnlCalibrate.Controls.Add(Me.picGeorefPoints)
        Me.pnlCalibrate.Controls.Add(Me.picGeorefSetup)
        Me.pnlCalibrate.Controls.Add(Me.Label41)
        Me.pnlCalibrate.Controls.Add(Me.pnlDiv)
        Me.pnlCalibrate.Controls.Add(Me.cmdPointCenter)
        Me.pnlCalibrate.Controls.Add(Me.cmdPointBottomRight)
        Me.pnlCalibrate.Controls.Add(Me.cmPointBottomLeft)
        Me.pnlCalibrate.Controls.Add(Me.cmdPointTopRight)
        Me.pnlCalibrate.Controls.Add(Me.cmdPointTopLeft)
        Me.pnlCalibrate.Controls.Add(Me.cmdGridSetup)
        Me.pnlCalibrate.Controls.Add(Me.lblTitleCalibrate)
        Me.pnlCalibrate.Controls.Add(Me.cntCoordinate)
        Me.pnlCalibrate.Controls.Add(Me.cmdPointDown)
        Me.pnlCalibrate.Controls.Add(Me.cmdPointRight)
        Me.pnlCalibrate.Controls.Add(Me.cmdPointLeft)
        Me.pnlCalibrate.Controls.Add(Me.cmdPointUp)
        Me.pnlCalibrate.Controls.Add(Me.cmdAccept)
        Me.pnlCalibrate.Controls.Add(Me.cmdCancel)
        Me.pnlCalibrate.Controls.Add(Me.lblXYcoord)
        Me.pnlCalibrate.Controls.Add(Me.lblXY)
        Me.pnlCalibrate.Controls.Add(Me.cmdRemovePoint)
        Me.pnlCalibrate.Controls.Add(Me.lblPoint)
        Me.pnlCalibrate.Controls.Add(Me.cmdAddPoint)
        Me.pnlCalibrate.Controls.Add(Me.cboPoint)
        Me.pnlCalibrate.Controls.Add(Me.lblDatum)
        Me.pnlCalibrate.Controls.Add(Me.lblProjection)
        Me.pnlCalibrate.Controls.Add(Me.cmdMapSetup)
        Me.pnlCalibrate.Controls.Add(Me.lblComment)
        Me.pnlCalibrate.Controls.Add(Me.Label1)
        Me.pnlCalibrate.Name = "pnlCalibrate"
        '
        'picGeorefPoints
        '
        Me.picGeorefPoints.BackgroundImage = CType(My.Resources.imgMapTiling.GeorefPoints, System.Drawing.Image)
        resources.ApplyResources(Me.picGeorefPoints, "picGeorefPoints")
        Me.picGeorefPoints.Name = "picGeorefPoints"
        Me.picGeorefPoints.TabStop = False
        '
        'picGeorefSetup
        '
        Me.picGeorefSetup.BackgroundImage = CType(My.Resources.imgMapTiling.GeorefSetup, System.Drawing.Image)
        resources.ApplyResources(Me.picGeorefSetup, "picGeorefSetup")
        Me.picGeorefSetup.Name = "picGeorefSetup"
        Me.picGeorefSetup.TabStop = False
        '
        'Label41
        '
        resources.ApplyResources(Me.Label41, "Label41")
        Me.Label41.BackColor = System.Drawing.SystemColors.Control
        Me.Label41.Name = "Label41"
        '
        'pnlDiv
        '
        Me.pnlDiv.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        resources.ApplyResources(Me.pnlDiv, "pnlDiv")
        Me.pnlDiv.Name = "pnlDiv"
        '
        'cmdGridSetup
        '
        resources.ApplyResources(Me.cmdGridSetup, "cmdGridSetup")
        Me.cmdGridSetup.Name = "cmdGridSetup"
        '
        'lblTitleCalibrate
        '
        resources.ApplyResources(Me.lblTitleCalibrate, "lblTitleCalibrate")
        Me.lblTitleCalibrate.BackColor = System.Drawing.SystemColors.Control
        Me.lblTitleCalibrate.Name = "lblTitleCalibrate"
        '
        'cntCoordinate
        '
        Me.cntCoordinate.CodeOLC = ""
        Me.cntCoordinate.CoordFound = Nothing
        Me.cntCoordinate.CoordGps = Nothing
        Me.cntCoordinate.CoordHome = Nothing
        Me.cntCoordinate.DatumFound = Nothing
        Me.cntCoordinate.DatumGps = Nothing
        Me.cntCoordinate.DatumHome = Nothing
        Me.cntCoordinate.DatumMet = Nothing
        Me.cntCoordinate.DatumRif = CType(resources.GetObject("cntCoordinate.DatumRif"), Cartography.XsdDatums.datumType)
        Me.cntCoordinate.DatumStd = Nothing
        Me.cntCoordinate.DecimalDeg = 6
        Me.cntCoordinate.DecimalMet = 1
        Me.cntCoordinate.DecimalMin = 3
        Me.cntCoordinate.DecimalRad = cMaxLenComment
        Me.cntCoordinate.DecimalSec = 1
        Me.cntCoordinate.DefEastWest = "E"
        Me.cntCoordinate.DefNorthSouth = "N"
        Me.cntCoordinate.LatitudeDeg = Double.MinValue
        Me.cntCoordinate.LatitudeDMMDeg = Integer.MinValue
        Me.cntCoordinate.LatitudeDMMMin = Double.MinValue
        Me.cntCoordinate.LatitudeDMSDeg = Integer.MinValue
        Me.cntCoordinate.LatitudeDMSMin = Integer.MinValue
        Me.cntCoordinate.LatitudeDMSSec = Double.MinValue
        Me.cntCoordinate.LatitudeGeoRef = CType(-32768, Short)
        Me.cntCoordinate.LatitudeRad = Double.MinValue
        Me.cntCoordinate.LatitudeUTM = Double.MinValue
        resources.ApplyResources(Me.cntCoordinate, "cntCoordinate")
        Me.cntCoordinate.LongitudeDeg = Double.MinValue
        Me.cntCoordinate.LongitudeDMMDeg = Integer.MinValue
        Me.cntCoordinate.LongitudeDMMMin = Double.MinValue
        Me.cntCoordinate.LongitudeDMSDeg = Integer.MinValue
        Me.cntCoordinate.LongitudeDMSMin = Integer.MinValue
        Me.cntCoordinate.LongitudeDMSSec = Double.MinValue
        Me.cntCoordinate.LongitudeGeoRef = CType(-32768, Short)
        Me.cntCoordinate.LongitudeRad = Double.MinValue
        Me.cntCoordinate.LongitudeUTM = Double.MinValue
        Me.cntCoordinate.MetricAdvise = Nothing
        Me.cntCoordinate.MetX = Double.MinValue
        Me.cntCoordinate.MetY = Double.MinValue
        Me.cntCoordinate.Name = "cntCoordinate"
        Me.cntCoordinate.OnlyRead = False
        Me.cntCoordinate.PlaceOLC = ""
        Me.cntCoordinate.ProjectionMet = Nothing
        Me.cntCoordinate.ProxyHost = ""
        Me.cntCoordinate.ProxyPassword = ""
        Me.cntCoordinate.ProxyPort = 0
        Me.cntCoordinate.ProxyUserName = ""
        Me.cntCoordinate.Q15DegGeoRef = ""
        Me.cntCoordinate.Q1DegGeoRef = ""
        Me.cntCoordinate.SQ100000MGRS = ""
        Me.cntCoordinate.SQ100000USNG = ""
        Me.cntCoordinate.TabSelected = 0
        Me.cntCoordinate.Theme = "light"
        Me.cntCoordinate.XBNG = Integer.MinValue
        Me.cntCoordinate.XECEF = Double.MinValue
        Me.cntCoordinate.XIG = Integer.MinValue
        Me.cntCoordinate.XMGRS = Integer.MinValue
        Me.cntCoordinate.XUSNG = Integer.MinValue
        Me.cntCoordinate.YBNG = Integer.MinValue
        Me.cntCoordinate.YECEF = Double.MinValue
        Me.cntCoordinate.YIG = Integer.MinValue
        Me.cntCoordinate.YMGRS = Integer.MinValue
        Me.cntCoordinate.YUSNG = Integer.MinValue
        Me.cntCoordinate.ZECEF = Double.MinValue
        Me.cntCoordinate.ZoneBNG = ""
        Me.cntCoordinate.ZoneIG = ""
        Me.cntCoordinate.ZoneMGRS = ""
        Me.cntCoordinate.ZoneNSUTM = "N"c
        Me.cntCoordinate.ZoneUSNG = ""
        Me.cntCoordinate.ZoneUTM = ""
        '
        'cmdAccept
        '
        resources.ApplyResources(Me.cmdAccept, "cmdAccept")
        Me.cmdAccept.Name = "cmdAccept"
        '
        'cmdCancel
        '
        resources.ApplyResources(Me.cmdCancel, "cmdCancel")
        Me.cmdCancel.Name = "cmdCancel"
        '
        'lblXYcoord
        '
        resources.ApplyResources(Me.lblXYcoord, "lblXYcoord")
        Me.lblXYcoord.Name = "lblXYcoord"
        '
        'lblXY
        '
        resources.ApplyResources(Me.lblXY, "lblXY")
        Me.lblXY.Name = "lblXY"
        '
        'cmdRemovePoint
        '
        resources.ApplyResources(Me.cmdRemovePoint, "cmdRemovePoint")
        Me.cmdRemovePoint.Name = "cmdRemovePoint"
        '
        'lblPoint
        '
        resources.ApplyResources(Me.lblPoint, "lblPoint")
        Me.lblPoint.Name = "lblPoint"
        '
        'cmdAddPoint
        '
        resources.ApplyResources(Me.cmdAddPoint, "cmdAddPoint")
        Me.cmdAddPoint.Name = "cmdAddPoint"
        '
        'cboPoint
        '
        Me.cboPoint.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        resources.ApplyResources(Me.cboPoint, "cboPoint")
        Me.cboPoint.Name = "cboPoint"
        '
        'lblDatum
        '
        resources.ApplyResources(Me.lblDatum, "lblDatum")
        Me.lblDatum.Name = "lblDatum"
        '
        'lblProjection
        '
        resources.ApplyResources(Me.lblProjection, "lblProjection")
        Me.lblProjection.Name = "lblProjection"
        '
        'cmdMapSetup
        '
        resources.ApplyResources(Me.cmdMapSetup, "cmdMapSetup")
        Me.cmdMapSetup.Name = "cmdMapSetup"
        '
        'lblComment
        '
        resources.ApplyResources(Me.lblComment, "lblComment")
        Me.lblComment.Name = "lblComment"
        '
        'Label1
        '
        resources.ApplyResources(Me.Label1, "Label1")
        Me.Label1.Name = "Label1"
        '
        'pnlMapTiling
        '
        Me.pnlMapTiling.Controls.Add(Me.tabControls)
        resources.ApplyResources(Me.pnlMapTiling, "pnlMapTiling")
        Me.pnlMapTiling.Name = "pnlMapTiling"
        Me.HelpProvider1.SetShowHelp(Me.pnlMapTiling, CType(resources.GetObject("pnlMapTiling.ShowHelp"), Boolean))
        '
        'tabControls
        '
        Me.tabControls.Controls.Add(Me.pagTiling)
        Me.tabControls.Controls.Add(Me.pagRotate)
        Me.tabControls.Controls.Add(Me.pagCrop)
        Me.tabControls.Controls.Add(Me.pagResize)
        Me.tabControls.Controls.Add(Me.pagWarp)
        Me.tabControls.Controls.Add(Me.pagMerge)
        resources.ApplyResources(Me.tabControls, "tabControls")
        Me.tabControls.HotTrack = True
        Me.tabControls.Multiline = True
        Me.tabControls.Name = "tabControls"
        Me.tabControls.SelectedIndex = 0
        Me.HelpProvider1.SetShowHelp(Me.tabControls, CType(resources.GetObject("tabControls.ShowHelp"), Boolean))
        Me.tabControls.TabBackColor = System.Drawing.Color.Empty
        Me.tabControls.TabForeColor = System.Drawing.Color.Empty
        Me.tabControls.TabHotBackColor = System.Drawing.Color.Empty
        Me.tabControls.TabPageBorderColor = System.Drawing.Color.Empty
        Me.tabControls.TabSelectedBackColor = System.Drawing.Color.Empty
        '
        'SplitContainer1
        '
        Me.SplitContainer1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        resources.ApplyResources(Me.SplitContainer1, "SplitContainer1")
        Me.SplitContainer1.Name = "SplitContainer1"
        '
        'SplitContainer1.Panel1
        '
        Me.SplitContainer1.Panel1.Controls.Add(Me.WebView21)
        Me.SplitContainer1.Panel1.Controls.Add(Me.picImage)
        Me.HelpProvider1.SetShowHelp(Me.SplitContainer1.Panel1, CType(resources.GetObject("SplitContainer1.Panel1.ShowHelp"), Boolean))
        '
        'SplitContainer1.Panel2
        '
        Me.SplitContainer1.Panel2.Controls.Add(Me.pnlCalibrate)
        Me.SplitContainer1.Panel2.Controls.Add(Me.pnlMapTiling)
        Me.HelpProvider1.SetShowHelp(Me.SplitContainer1.Panel2, CType(resources.GetObject("SplitContainer1.Panel2.ShowHelp"), Boolean))
        Me.HelpProvider1.SetShowHelp(Me.SplitContainer1, CType(resources.GetObject("SplitContainer1.ShowHelp"), Boolean))
        '
        'WebView21
        '
        Me.WebView21.AllowExternalDrop = True
        Me.WebView21.BackColor = System.Drawing.SystemColors.Control
        Me.WebView21.CreationProperties = Nothing
        Me.WebView21.DefaultBackgroundColor = System.Drawing.SystemColors.Control
        resources.ApplyResources(Me.WebView21, "WebView21")
        Me.WebView21.Name = "WebView21"
        Me.HelpProvider1.SetShowHelp(Me.WebView21, CType(resources.GetObject("WebView21.ShowHelp"), Boolean))
        Me.WebView21.ZoomFactor = 1.0R
        '
        'ContextMenu2
        '
        Me.ContextMenu2.ImageScalingSize = New System.Drawing.Size(cMarginMove, cMarginMove)
        Me.ContextMenu2.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.cmn00, Me.cmn01, Me.cmn02, Me.cmn03, Me.cmn04, Me.cmn05, Me.cmn06, Me.cmn07, Me.cmn08, Me.cmn09, Me.cmn10, Me.cmn11, Me.cmn12, Me.cmn13, Me.cmn14, Me.cmn15})
        Me.ContextMenu2.Name = "ContextMenu2"
        Me.HelpProvider1.SetShowHelp(Me.ContextMenu2, CType(resources.GetObject("ContextMenu2.ShowHelp"), Boolean))
        resources.ApplyResources(Me.ContextMenu2, "ContextMenu2")
        '
        'cmn00
        '
        resources.ApplyResources(Me.cmn00, "cmn00")
        Me.cmn00.Name = "cmn00"
        '
        'cmn01
        '
        resources.ApplyResources(Me.cmn01, "cmn01")
        Me.cmn01.Name = "cmn01"
        '
        'cmn02
        '
        resources.ApplyResources(Me.cmn02, "cmn02")
        Me.cmn02.Name = "cmn02"
        '
        'cmn03
        '
        resources.ApplyResources(Me.cmn03, "cmn03")
        Me.cmn03.Name = "cmn03"
        '
        'cmn04
        '
        resources.ApplyResources(Me.cmn04, "cmn04")
        Me.cmn04.Name = "cmn04"
        '
        'cmn05
        '
        resources.ApplyResources(Me.cmn05, "cmn05")
        Me.cmn05.Name = "cmn05"
        '
        'cmn06
        '
        resources.ApplyResources(Me.cmn06, "cmn06")
        Me.cmn06.Name = "cmn06"
        '
        'cmn07
        '
        resources.ApplyResources(Me.cmn07, "cmn07")
        Me.cmn07.Name = "cmn07"
        '
        'cmn08
        '
        resources.ApplyResources(Me.cmn08, "cmn08")
        Me.cmn08.Name = "cmn08"
        '
        'cmn09
        '
        resources.ApplyResources(Me.cmn09, "cmn09")
        Me.cmn09.Name = "cmn09"
        '
        'cmn10
        '
        resources.ApplyResources(Me.cmn10, "cmn10")
        Me.cmn10.Name = "cmn10"
        '
        'cmn11
        '
        resources.ApplyResources(Me.cmn11, "cmn11")
        Me.cmn11.Name = "cmn11"
        '
        'cmn12
        '
        resources.ApplyResources(Me.cmn12, "cmn12")
        Me.cmn12.Name = "cmn12"
        '
        'cmn13
        '
        resources.ApplyResources(Me.cmn13, "cmn13")
        Me.cmn13.Name = "cmn13"
        '
        'cmn14
        '
        resources.ApplyResources(Me.cmn14, "cmn14")
        Me.cmn14.Name = "cmn14"
        '
        'cmn15
        '
        resources.ApplyResources(Me.cmn15, "cmn15")
        Me.cmn15.Name = "cmn15"
        '
        'Dataset1
        '
        Me.Dataset1.DataSetName = "Dataset1"
        Me.Dataset1.Locale = New CultureInfo("en-US")
        Me.Dataset1.SchemaSerializationMode = System.Data.SchemaSerializationMode.IncludeSchema
        '
        'ProjectionPresetsBindingSource
        '
        Me.ProjectionPresetsBindingSource.DataMember = "ProjectionPresets"
        Me.ProjectionPresetsBindingSource.DataSource = Me.Dataset1
        '
        'frmMap
        '
        resources.ApplyResources(Me, "$this")
        Me.Controls.Add(Me.SplitContainer1)
        Me.DockAreas = CType((WeifenLuo.WinFormsUI.Docking.DockAreas.Float Or WeifenLuo.WinFormsUI.Docking.DockAreas.Document), WeifenLuo.WinFormsUI.Docking.DockAreas)
        Me.Name = "frmMap"
        Me.TransparencyKey = System.Drawing.Color.FromArgb(128, 255, 0)
        CType(Me.picImage, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ContextMenu1.ResumeLayout(False)
        Me.pagTiling.ResumeLayout(False)
        Me.pagTiling.PerformLayout()
        CType(Me.picTilTiles, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picTilMap, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picTilResizing, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picTilOutput, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.numTilZoomMax, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.numTilZoomMin, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.numTilID, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.trkTilHeight, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.trkTilWidth, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.numTilJpegQuality, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.numTilDrawOrder, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.numTilTransparency, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.trkTilImgScale, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pagRotate.ResumeLayout(False)
        Me.pagRotate.PerformLayout()
        CType(Me.picNorOrientate, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picNorOutput, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.numNorDestinationAngleDeg, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.numNorJpegQuality, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pagResize.ResumeLayout(False)
        Me.pagResize.PerformLayout()
        CType(Me.picResResizing, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picResOutput, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.numResJpegQuality, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.trkResImgScale, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pagWarp.ResumeLayout(False)
        Me.pagWarp.PerformLayout()
        CType(Me.picWarWarping, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picWarOutput, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.numWarJpegQuality, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pagMerge.ResumeLayout(False)
        Me.pagMerge.PerformLayout()
        CType(Me.picMerMerge, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picMerOutput, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.numMerJpegQuality, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.numCroJpegQuality, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pagCrop.ResumeLayout(False)
        Me.pagCrop.PerformLayout()
        CType(Me.picCroArea, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picCroOutput, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.numCroImgHeight, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.numCroImgWidth, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.numCroImgTop, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.numCroImgLeft, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlCalibrate.ResumeLayout(False)
        Me.pnlCalibrate.PerformLayout()
        CType(Me.picGeorefPoints, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picGeorefSetup, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlMapTiling.ResumeLayout(False)
        Me.tabControls.ResumeLayout(False)
        Me.SplitContainer1.Panel1.ResumeLayout(False)
        Me.SplitContainer1.Panel2.ResumeLayout(False)
        CType(Me.SplitContainer1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainer1.ResumeLayout(False)
        CType(Me.WebView21, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ContextMenu2.ResumeLayout(False)
        CType(Me.Dataset1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ProjectionPresetsBindingSource, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

    Private WithEvents ContextMenu1 As WinForm.ContextMenuStripPlus
    Private WithEvents cmnObjSelect As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents cmnObjInfo As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents cmnObjModify As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents cmnObjDelete As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents picImage As WinForm.PictureBoxPlus
    Private WithEvents cmnObjGenerateWpt As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents cmnObjGenerateTrk As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents cmnObjMove As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents cmnObjHide As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents cmnCooCopy As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents cmnCooView As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents cmnCooSet As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents cmnCooSaveWaypoint As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents cmnCooSaveToponym As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents cmnCooGenWaypoint As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents cmnCooMapsFind As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents cmnCooGpxsFind As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents cmnCooDownloadDem As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents cmnCooShowCompass As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents cmnCooAlmanac As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents cmnObjSetDemAltitude As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents cmnSelection As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents cmnAllSelect As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents cmnAllSelectWpt As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents cmnAllSelectRte As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents cmnAllSelectTrk As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents cmnAllSelectGpx As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents cmnAllSelectTop As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents cmnAllSelectPho As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents cmnAllSelectPnt As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents cmnAllSelectMpnt As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents cmnAllSelectPli As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents cmnAllSelectPgo As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents cmnAllSelectPie As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents cmnAllSelectVct As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents cmnAllSelectAll As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents cmnAllInvert As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents cmnSelObjects As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents cmnSelModify As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents cmnSelModifyWpt As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents cmnSelModifyRte As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents cmnSelModifyRteWpt As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents cmnSelModifyTrk As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents cmnSelModifyTop As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents cmnSelModifyPho As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents cmnSelModifyPnt As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents cmnSelModifyMpnt As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents cmnSelModifyPli As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents cmnSelModifyPgo As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents cmnSelModifyPie As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents cmnSelModifyVct As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents cmnSelMove As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents cmnSelMoveWpt As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents cmnSelMoveRte As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents cmnSelMoveRteWpt As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents cmnSelMoveTrk As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents cmnSelMoveGpx As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents cmnSelMoveTop As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents cmnSelMovePnt As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents cmnSelMoveMpnt As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents cmnSelMovePli As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents cmnSelMovePgo As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents cmnSelMovePie As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents cmnSelMoveVct As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents cmnSelMoveLab As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents cmnSelMoveLabWpt As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents cmnSelMoveLabRte As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents cmnSelMoveLabRteWpt As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents cmnSelMoveLabTrk As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents cmnSelMoveLabGpx As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents cmnSelMoveLabTop As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents cmnSelHide As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents cmnSelHideWpt As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents cmnSelHideRte As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents cmnSelHideTrk As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents cmnSelHideGpx As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents cmnSelHideTop As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents cmnSelHidePho As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents cmnSelHidePnt As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents cmnSelHideMpnt As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents cmnSelHidePli As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents cmnSelHidePgo As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents cmnSelHidePie As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents cmnSelHideVct As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents cmnSelHideAll As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents cmnSelDelete As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents cmnSelDeleteWpt As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents cmnSelDeleteRte As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents cmnSelDeleteRteWpt As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents cmnSelDeleteTrk As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents cmnSelDeleteGpx As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents cmnSelDeleteTop As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents cmnSelDeletePho As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents cmnSelDeletePnt As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents cmnSelDeleteMpnt As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents cmnSelDeletePli As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents cmnSelDeletePgo As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents cmnSelDeletePie As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents cmnSelDeleteVct As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents cmnSelDeleteAll As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents cmnAllObjects As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents cmnAllMove As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents cmnAllMoveWpt As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents cmnAllMoveRte As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents cmnAllMoveTrk As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents cmnAllMoveGpx As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents cmnAllMoveTop As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents cmnAllMovePnt As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents cmnAllMoveMpnt As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents cmnAllMovePli As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents cmnAllMovePgo As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents cmnAllMovePie As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents cmnAllMoveVct As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents cmnAllMoveLab As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents cmnAllMoveLabWpt As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents cmnAllMoveLabRte As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents cmnAllMoveLabRteWpt As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents cmnAllMoveLabTrk As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents cmnAllMoveLabGpx As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents cmnAllMoveLabTop As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents cmnAllUnhide As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents cmnAllUnhideWpt As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents cmnAllUnhideRte As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents cmnAllUnhideTrk As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents cmnAllUnhideGpx As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents cmnAllUnhideTop As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents cmnAllUnhidePho As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents cmnAllUnhidePnt As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents cmnAllUnhideMpnt As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents cmnAllUnhidePli As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents cmnAllUnhidePgo As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents cmnAllUnhidePie As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents cmnAllUnhideVct As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents cmnAllUnhideAll As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents cmnAllDelete As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents cmnAllDeleteWpt As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents cmnAllDeleteRte As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents cmnAllDeleteTrk As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents cmnAllDeleteGpx As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents cmnAllDeleteTop As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents cmnAllDeletePho As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents cmnAllDeletePnt As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents cmnAllDeleteMpnt As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents cmnAllDeletePli As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents cmnAllDeletePgo As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents cmnAllDeletePie As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents cmnAllDeleteVct As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents cmnAllDeleteAll As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents OpenFileDialog1 As System.Windows.Forms.OpenFileDialog
    Private WithEvents SaveFileDialog1 As System.Windows.Forms.SaveFileDialog
    Private WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Private WithEvents cmdPointCenter As System.Windows.Forms.Button
    Private WithEvents cmdPointBottomRight As System.Windows.Forms.Button
    Private WithEvents cmPointBottomLeft As System.Windows.Forms.Button
    Private WithEvents cmdPointTopRight As System.Windows.Forms.Button
    Private WithEvents cmdPointTopLeft As System.Windows.Forms.Button
    Private WithEvents cmdPointDown As System.Windows.Forms.Button
    Private WithEvents cmdPointRight As System.Windows.Forms.Button
    Private WithEvents cmdPointLeft As System.Windows.Forms.Button
    Private WithEvents cmdPointUp As System.Windows.Forms.Button
    Private WithEvents lblTilesNumHeight As System.Windows.Forms.Label
    Private WithEvents lblTilesNumWidth As System.Windows.Forms.Label
    Private WithEvents lblTilImgScale As System.Windows.Forms.Label
    Private WithEvents lblResImgScale As System.Windows.Forms.Label
    Private WithEvents pagTiling As System.Windows.Forms.TabPage
    Private WithEvents Label57 As System.Windows.Forms.Label
    Private WithEvents Label56 As System.Windows.Forms.Label
    Private WithEvents Label55 As System.Windows.Forms.Label
    Private WithEvents picTilTiles As System.Windows.Forms.PictureBox
    Private WithEvents picTilMap As System.Windows.Forms.PictureBox
    Private WithEvents picTilResizing As System.Windows.Forms.PictureBox
    Private WithEvents picTilOutput As System.Windows.Forms.PictureBox
    Private WithEvents pnlTilDiv3 As System.Windows.Forms.Panel
    Private WithEvents pnlTilDiv2 As System.Windows.Forms.Panel
    Private WithEvents pnlTilDiv1 As System.Windows.Forms.Panel
    Private WithEvents Label7 As System.Windows.Forms.Label
    Private WithEvents Label44 As System.Windows.Forms.Label
    Private WithEvents Label43 As System.Windows.Forms.Label
    Private WithEvents Label42 As System.Windows.Forms.Label
    Private WithEvents lblTilAdvise As System.Windows.Forms.Label
    Private WithEvents cmdTilOptimize As System.Windows.Forms.Button
    Private WithEvents cmdTilUnSelectAll As System.Windows.Forms.Button
    Private WithEvents cmdTilSelectAll As System.Windows.Forms.Button
    Private WithEvents chkTilViewTiles As System.Windows.Forms.CheckBox
    Private WithEvents cmdTilSave As System.Windows.Forms.Button
    Private WithEvents cmdTilCancel As System.Windows.Forms.Button
    Private WithEvents numTilZoomMax As System.Windows.Forms.NumericUpDown
    Private WithEvents Label29 As System.Windows.Forms.Label
    Private WithEvents numTilZoomMin As System.Windows.Forms.NumericUpDown
    Private WithEvents Label28 As System.Windows.Forms.Label
    Private WithEvents numTilID As System.Windows.Forms.NumericUpDown
    Private WithEvents Label2 As System.Windows.Forms.Label
    Private WithEvents txtTilTitle As System.Windows.Forms.TextBox
    Private WithEvents cboTilScaleJnx As System.Windows.Forms.ComboBox
    Private WithEvents Label25 As System.Windows.Forms.Label
    Private WithEvents Label24 As System.Windows.Forms.Label
    Private WithEvents trkTilHeight As System.Windows.Forms.TrackBar
    Private WithEvents Label8 As System.Windows.Forms.Label
    Private WithEvents cboTilOutput As System.Windows.Forms.ComboBox
    Private WithEvents trkTilWidth As System.Windows.Forms.TrackBar
    Private WithEvents Label9 As System.Windows.Forms.Label
    Private WithEvents Label3 As System.Windows.Forms.Label
    Private WithEvents cboTilResizeFilter As System.Windows.Forms.ComboBox
    Private WithEvents txtTilWidth As System.Windows.Forms.TextBox
    Private WithEvents numTilJpegQuality As System.Windows.Forms.NumericUpDown
    Private WithEvents txtTilHeight As System.Windows.Forms.TextBox
    Private WithEvents Label6 As System.Windows.Forms.Label
    Private WithEvents cboTilImageFormat As System.Windows.Forms.ComboBox
    Private WithEvents Label5 As System.Windows.Forms.Label
    Private WithEvents numTilDrawOrder As System.Windows.Forms.NumericUpDown
    Private WithEvents Label4 As System.Windows.Forms.Label
    Private WithEvents Label10 As System.Windows.Forms.Label
    Private WithEvents numTilTransparency As System.Windows.Forms.NumericUpDown
    Private WithEvents trkTilImgScale As System.Windows.Forms.TrackBar
    Private WithEvents pagRotate As System.Windows.Forms.TabPage
    Private WithEvents Label46 As System.Windows.Forms.Label
    Private WithEvents picNorOrientate As System.Windows.Forms.PictureBox
    Private WithEvents pnlNorDiv1 As System.Windows.Forms.Panel
    Private WithEvents picNorOutput As System.Windows.Forms.PictureBox
    Private WithEvents Label45 As System.Windows.Forms.Label
    Private WithEvents cmdNorSave As System.Windows.Forms.Button
    Private WithEvents cmdNorCancel As System.Windows.Forms.Button
    Private WithEvents Label40 As System.Windows.Forms.Label
    Private WithEvents numNorDestinationAngleDeg As System.Windows.Forms.NumericUpDown
    Private WithEvents numNorJpegQuality As System.Windows.Forms.NumericUpDown
    Private WithEvents Label11 As System.Windows.Forms.Label
    Private WithEvents cboNorImageFormat As System.Windows.Forms.ComboBox
    Private WithEvents Label12 As System.Windows.Forms.Label
    Private WithEvents pagResize As System.Windows.Forms.TabPage
    Private WithEvents pnlResDiv1 As System.Windows.Forms.Panel
    Private WithEvents picResResizing As System.Windows.Forms.PictureBox
    Private WithEvents Label50 As System.Windows.Forms.Label
    Private WithEvents picResOutput As System.Windows.Forms.PictureBox
    Private WithEvents Label49 As System.Windows.Forms.Label
    Private WithEvents cmdResSave As System.Windows.Forms.Button
    Private WithEvents cmdResCancel As System.Windows.Forms.Button
    Private WithEvents Label21 As System.Windows.Forms.Label
    Private WithEvents cboResResizeFilter As System.Windows.Forms.ComboBox
    Private WithEvents Label20 As System.Windows.Forms.Label
    Private WithEvents lblResImgWidth As System.Windows.Forms.Label
    Private WithEvents lblResImgHeight As System.Windows.Forms.Label
    Private WithEvents Label23 As System.Windows.Forms.Label
    Private WithEvents Label19 As System.Windows.Forms.Label
    Private WithEvents numResJpegQuality As System.Windows.Forms.NumericUpDown
    Private WithEvents Label15 As System.Windows.Forms.Label
    Private WithEvents cboResImageFormat As System.Windows.Forms.ComboBox
    Private WithEvents Label16 As System.Windows.Forms.Label
    Private WithEvents trkResImgScale As System.Windows.Forms.TrackBar
    Private WithEvents pagWarp As System.Windows.Forms.TabPage
    Private WithEvents lblDeprecated As System.Windows.Forms.Label
    Private WithEvents Label58 As System.Windows.Forms.Label
    Private WithEvents picWarWarping As System.Windows.Forms.PictureBox
    Private WithEvents Label52 As System.Windows.Forms.Label
    Private WithEvents pnlWarDiv1 As System.Windows.Forms.Panel
    Private WithEvents picWarOutput As System.Windows.Forms.PictureBox
    Private WithEvents Label51 As System.Windows.Forms.Label
    Private WithEvents cmdWarSave As System.Windows.Forms.Button
    Private WithEvents cmdWarCancel As System.Windows.Forms.Button
    Private WithEvents Label35 As System.Windows.Forms.Label
    Private WithEvents lnkWarGdalWarp As System.Windows.Forms.LinkLabel
    Private WithEvents txtWarParams As System.Windows.Forms.TextBox
    Private WithEvents Label36 As System.Windows.Forms.Label
    Private WithEvents cboWarProjectionPreset As System.Windows.Forms.ComboBox
    Private WithEvents Label34 As System.Windows.Forms.Label
    Private WithEvents txtWarFilter As System.Windows.Forms.TextBox
    Private WithEvents cboWarColumn As System.Windows.Forms.ComboBox
    Private WithEvents Label33 As System.Windows.Forms.Label
    Private WithEvents numWarJpegQuality As System.Windows.Forms.NumericUpDown
    Private WithEvents Label31 As System.Windows.Forms.Label
    Private WithEvents cboWarImageFormat As System.Windows.Forms.ComboBox
    Private WithEvents Label32 As System.Windows.Forms.Label
    Private WithEvents pagMerge As System.Windows.Forms.TabPage
    Private WithEvents picMerMerge As System.Windows.Forms.PictureBox
    Private WithEvents Label54 As System.Windows.Forms.Label
    Private WithEvents pnlMerDiv1 As System.Windows.Forms.Panel
    Private WithEvents picMerOutput As System.Windows.Forms.PictureBox
    Private WithEvents Label53 As System.Windows.Forms.Label
    Private WithEvents Label17 As System.Windows.Forms.Label
    Private WithEvents txtMerMapFilename As System.Windows.Forms.TextBox
    Private WithEvents cmdMerMapFilename As System.Windows.Forms.Button
    Private WithEvents cmdMerSave As System.Windows.Forms.Button
    Private WithEvents cmdMerCancel As System.Windows.Forms.Button
    Private WithEvents Label39 As System.Windows.Forms.Label
    Private WithEvents cboMerResizeFilter As System.Windows.Forms.ComboBox
    Private WithEvents numMerJpegQuality As System.Windows.Forms.NumericUpDown
    Private WithEvents Label37 As System.Windows.Forms.Label
    Private WithEvents cboMerImageFormat As System.Windows.Forms.ComboBox
    Private WithEvents Label38 As System.Windows.Forms.Label
    Private WithEvents numCroJpegQuality As System.Windows.Forms.NumericUpDown
    Private WithEvents pagCrop As System.Windows.Forms.TabPage
    Private WithEvents cmdCroCoordBR As System.Windows.Forms.Button
    Private WithEvents cmdCroCoordTL As System.Windows.Forms.Button
    Private WithEvents Label48 As System.Windows.Forms.Label
    Private WithEvents picCroArea As System.Windows.Forms.PictureBox
    Private WithEvents pnlCroDiv1 As System.Windows.Forms.Panel
    Private WithEvents picCroOutput As System.Windows.Forms.PictureBox
    Private WithEvents Label47 As System.Windows.Forms.Label
    Private WithEvents cmdCroSave As System.Windows.Forms.Button
    Private WithEvents cmdCroCancel As System.Windows.Forms.Button
    Private WithEvents numCroImgHeight As System.Windows.Forms.NumericUpDown
    Private WithEvents numCroImgWidth As System.Windows.Forms.NumericUpDown
    Private WithEvents numCroImgTop As System.Windows.Forms.NumericUpDown
    Private WithEvents numCroImgLeft As System.Windows.Forms.NumericUpDown
    Private WithEvents Label27 As System.Windows.Forms.Label
    Private WithEvents Label30 As System.Windows.Forms.Label
    Private WithEvents Label22 As System.Windows.Forms.Label
    Private WithEvents Label26 As System.Windows.Forms.Label
    Private WithEvents Label18 As System.Windows.Forms.Label
    Private WithEvents Label13 As System.Windows.Forms.Label
    Private WithEvents cboCroImageFormat As System.Windows.Forms.ComboBox
    Private WithEvents Label14 As System.Windows.Forms.Label
    Private WithEvents Panel1 As System.Windows.Forms.Panel
    Private WithEvents pnlCalibrate As System.Windows.Forms.Panel
    Private WithEvents picGeorefPoints As System.Windows.Forms.PictureBox
    Private WithEvents picGeorefSetup As System.Windows.Forms.PictureBox
    Private WithEvents Label41 As System.Windows.Forms.Label
    Private WithEvents pnlDiv As System.Windows.Forms.Panel
    Private WithEvents cmdGridSetup As System.Windows.Forms.Button
    Private WithEvents lblTitleCalibrate As System.Windows.Forms.Label
    Private WithEvents cntCoordinate As Coordinate
    Private WithEvents cmdAccept As System.Windows.Forms.Button
    Private WithEvents cmdCancel As System.Windows.Forms.Button
    Private WithEvents lblXYcoord As System.Windows.Forms.Label
    Private WithEvents lblXY As System.Windows.Forms.Label
    Private WithEvents cmdRemovePoint As System.Windows.Forms.Button
    Private WithEvents lblPoint As System.Windows.Forms.Label
    Private WithEvents cmdAddPoint As System.Windows.Forms.Button
    Private WithEvents cboPoint As System.Windows.Forms.ComboBox
    Private WithEvents lblDatum As System.Windows.Forms.Label
    Private WithEvents lblProjection As System.Windows.Forms.Label
    Private WithEvents cmdMapSetup As System.Windows.Forms.Button
    Private WithEvents lblComment As System.Windows.Forms.Label
    Private WithEvents Label1 As System.Windows.Forms.Label
    Private WithEvents cmnCooGeotagPhotos As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cmnCooRouting As ToolStripMenuItem
    Friend WithEvents cmnCooRoutingFromHere As ToolStripMenuItem
    Friend WithEvents cmnCooRoutingToHere As ToolStripMenuItem
    Friend WithEvents cmnCooRoutingCalculate As ToolStripMenuItem
    Friend WithEvents cmnCooRoutingReset As ToolStripMenuItem
    Private WithEvents cmnObjOpenFileOrLink As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents cmnCooExternalServices As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents cmnCooExtGoogleEarth As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents cmnCooExtGoogleMaps As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents cmnCooExtGoogleMapsPlace As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents cmnCooExtOpenStreetMap As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents cmnCooExtWikiloc As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents cmnCooExtGeocachingCom As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents cmnCooExtPeakfinderCom As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents cmnCooExtMeteogram As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents cmnCooExtZoomEarth As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents cmnCooExtEarthNullSchool As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents cmnCooExtNoaaDeclination As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents cmnCooExtNoaaMagneticField As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents cmnCooExtSkyChart As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents cmnCooExtGoogleStreetView As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents FolderBrowserDialog1 As System.Windows.Forms.FolderBrowserDialog
    Private WithEvents HelpProvider1 As System.Windows.Forms.HelpProvider
    Private WithEvents pnlMapTiling As System.Windows.Forms.Panel
    Private WithEvents tabControls As WinForm.TabControlPlus
    Private WithEvents cmnObjSep0 As System.Windows.Forms.ToolStripSeparator
    Private WithEvents cmnObjStatistics As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents cmnObjGraphs As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents cmnObjExportData As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents cmnObjSep2 As System.Windows.Forms.ToolStripSeparator
    Private WithEvents cmnObjDuplicate As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents cmnObjInvert As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents cmnObjMergeSegments As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents cmnObjAddToJoin As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents cmnObjSep3 As System.Windows.Forms.ToolStripSeparator
    Private WithEvents cmnObjNewSegment As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents cmnObjDivideTrack As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents cmnObjFindBegin As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents cmnObjFindEnd As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents cmnObjSep1 As System.Windows.Forms.ToolStripSeparator
    Private WithEvents cmnObjAltitudesTimes As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents cmnObjOptimize As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents cmnSep0 As System.Windows.Forms.ToolStripSeparator
    Private WithEvents cmnSep1 As System.Windows.Forms.ToolStripSeparator
    Private WithEvents cmnSep2 As System.Windows.Forms.ToolStripSeparator
    Private WithEvents cmnCoordinatesSep3 As System.Windows.Forms.ToolStripSeparator
    Private WithEvents cmnCoordinatesSep1 As System.Windows.Forms.ToolStripSeparator
    Private WithEvents cmnCoordinatesSep2 As System.Windows.Forms.ToolStripSeparator
    Private WithEvents cmnObjSetDescription As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents ToolStripSeparator5 As System.Windows.Forms.ToolStripSeparator
    Private WithEvents cmnObjMoveLab As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents ToolStripSeparator3 As System.Windows.Forms.ToolStripSeparator
    Private WithEvents cmnObjDownload As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents ToolStripSeparator4 As System.Windows.Forms.ToolStripSeparator
    Private WithEvents cmnObjNavigate As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents cmnObjSendPositionOkMap As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents cmnObjSendPositionWeb As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents cmnGpxFunctions As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents cmnOtherFunctions As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents cmnMouseCoordinates As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents cmnCooClear As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents SplitContainer1 As System.Windows.Forms.SplitContainer
    Private WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Private WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
    Private WithEvents cmnAllSelectSep0 As System.Windows.Forms.ToolStripSeparator
    Private WithEvents cmnAllSelectMapIco As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents cmnAllSelectMapCom As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents cmnAllSelectSep1 As System.Windows.Forms.ToolStripSeparator
    Private WithEvents cmnAllSelectSep2 As System.Windows.Forms.ToolStripSeparator
    Private WithEvents cmnAllMoveSep0 As System.Windows.Forms.ToolStripSeparator
    Private WithEvents cmnAllMoveMapIco As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents cmnAllMoveMapCom As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents cmnAllMoveSep1 As System.Windows.Forms.ToolStripSeparator
    Private WithEvents cmnAllUnhideSep0 As System.Windows.Forms.ToolStripSeparator
    Private WithEvents cmnAllUnhideMapIco As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents cmnAllUnhideMapCom As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents cmnAllUnhideSep1 As System.Windows.Forms.ToolStripSeparator
    Private WithEvents cmnAllUnhideSep2 As System.Windows.Forms.ToolStripSeparator
    Private WithEvents cmnAllDeleteSep0 As System.Windows.Forms.ToolStripSeparator
    Private WithEvents cmnAllDeleteMapIco As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents cmnAllDeleteMapCom As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents cmnAllDeleteSep1 As System.Windows.Forms.ToolStripSeparator
    Private WithEvents cmnAllDeleteSep2 As System.Windows.Forms.ToolStripSeparator
    Private WithEvents cmnSelModifySep0 As System.Windows.Forms.ToolStripSeparator
    Private WithEvents cmnSelModifySep1 As System.Windows.Forms.ToolStripSeparator
    Private WithEvents cmnSelMoveSep0 As System.Windows.Forms.ToolStripSeparator
    Private WithEvents cmnSelMoveMapIco As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents cmnSelMoveMapCom As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents cmnSelMoveSep1 As System.Windows.Forms.ToolStripSeparator
    Private WithEvents cmnSelHideSep0 As System.Windows.Forms.ToolStripSeparator
    Private WithEvents cmnSelHideMapIco As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents cmnSelHideMapCom As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents cmnSelHideSep1 As System.Windows.Forms.ToolStripSeparator
    Private WithEvents cmnSelHideSep2 As System.Windows.Forms.ToolStripSeparator
    Private WithEvents cmnSelDeleteSep0 As System.Windows.Forms.ToolStripSeparator
    Private WithEvents cmnSelDeleteMapIco As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents cmnSelDeleteMapCom As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents cmnSelDeleteSep1 As System.Windows.Forms.ToolStripSeparator
    Private WithEvents cmnSelDeleteSep2 As System.Windows.Forms.ToolStripSeparator
    Private WithEvents cmnSelMoveTrkPnt As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents cmnSelMoveMpntPnt As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents cmnSelMovePliPnt As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents cmnSelMovePgoPnt As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents cmnSelDeleteTrkPnt As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents cmnSelDeleteMpntPnt As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents cmnSelDeletePliPnt As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents cmnSelDeletePgoPnt As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents WebView21 As Microsoft.Web.WebView2.WinForms.WebView2
    Private WithEvents ContextMenu2 As ContextMenuStrip
    Private WithEvents cmn07 As ToolStripMenuItem
    Private WithEvents cmn06 As ToolStripMenuItem
    Private WithEvents cmn05 As ToolStripMenuItem
    Private WithEvents cmn04 As ToolStripMenuItem
    Private WithEvents cmn03 As ToolStripMenuItem
    Private WithEvents cmn02 As ToolStripMenuItem
    Private WithEvents cmn01 As ToolStripMenuItem
    Private WithEvents cmn00 As ToolStripMenuItem
    Private WithEvents cmn08 As ToolStripMenuItem
    Private WithEvents cmn09 As ToolStripMenuItem
    Private WithEvents cmn10 As ToolStripMenuItem
    Private WithEvents cmn11 As ToolStripMenuItem
    Private WithEvents cmn12 As ToolStripMenuItem
    Private WithEvents cmn13 As ToolStripMenuItem
    Private WithEvents cmn14 As ToolStripMenuItem
    Private WithEvents cmn15 As ToolStripMenuItem
    Private WithEvents PrintDocument1 As Printing.PrintDocument
    Private WithEvents Dataset1 As Dataset1
    Private WithEvents ProjectionPresetsBindingSource As BindingSource
End Class
