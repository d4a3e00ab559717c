Partial Class frmMdi
    Inherits WinForm.FormPlus

#Region " Windows Form Designer generated code "

    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponentPart3()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmMdi))
        'mnuShowLens
        '
        Me.mnuShowLens.Name = "mnuShowLens"
        Me.mnuShowLens.SmallImage = Global.My.Resources.imgMdiRibbon.ShowLens
        resources.ApplyResources(Me.mnuShowLens, "mnuShowLens")
        '
        'mnuShowMap3D
        '
        Me.mnuShowMap3D.DrawDropDownIconsBar = False
        Me.mnuShowMap3D.Image = Global.My.Resources.imgMdiRibbon.Map3D
        Me.mnuShowMap3D.LargeImage = Global.My.Resources.imgMdiRibbon.Map3D
        Me.mnuShowMap3D.MaxSizeMode = System.Windows.Forms.RibbonElementSizeMode.Large
        Me.mnuShowMap3D.MinSizeMode = System.Windows.Forms.RibbonElementSizeMode.Compact
        Me.mnuShowMap3D.Name = "mnuShowMap3D"
        Me.mnuShowMap3D.SmallImage = Global.My.Resources.imgMdiRibbon.Map3D
        resources.ApplyResources(Me.mnuShowMap3D, "mnuShowMap3D")
        '
        'tabHomeTools
        '
        Me.tabHomeTools.ButtonMoreVisible = False
        Me.tabHomeTools.Items.Add(Me.mnuToolSelect)
        Me.tabHomeTools.Items.Add(Me.mnuToolSelectAdd)
        Me.tabHomeTools.Items.Add(Me.mnuToolSelectRect)
        Me.tabHomeTools.Items.Add(Me.RibbonSeparator50)
        Me.tabHomeTools.Items.Add(Me.mnuToolEraser)
        Me.tabHomeTools.Items.Add(Me.mnuToolNewGeorefPoint)
        Me.tabHomeTools.Items.Add(Me.RibbonSeparator58)
        Me.tabHomeTools.Items.Add(Me.mnuToolNewWaypoint)
        Me.tabHomeTools.Items.Add(Me.mnuToolNewTrack)
        Me.tabHomeTools.Items.Add(Me.mnuToolNewRoute)
        Me.tabHomeTools.Items.Add(Me.mnuToolNewToponym)
        Me.tabHomeTools.Items.Add(Me.mnuToolNewMapIcon)
        Me.tabHomeTools.Items.Add(Me.mnuToolNewMapComment)
        Me.tabHomeTools.Items.Add(Me.mnuToolNewPoint)
        Me.tabHomeTools.Items.Add(Me.mnuToolNewMultipoint)
        Me.tabHomeTools.Items.Add(Me.mnuToolNewPolyline)
        Me.tabHomeTools.Items.Add(Me.mnuToolNewPolygon)
        Me.tabHomeTools.Items.Add(Me.mnuToolNewPie)
        Me.tabHomeTools.Items.Add(Me.RibbonSeparator57)
        Me.tabHomeTools.Items.Add(Me.mnuToolDistance)
        Me.tabHomeTools.Items.Add(Me.mnuToolResetDistance)
        Me.tabHomeTools.Items.Add(Me.mnuToolArea)
        Me.tabHomeTools.Items.Add(Me.mnuToolResetArea)
        Me.tabHomeTools.Items.Add(Me.mnuToolRoutingPoint)
        Me.tabHomeTools.Items.Add(Me.mnuToolRoutingReset)
        Me.tabHomeTools.Name = "tabHomeTools"
        resources.ApplyResources(Me.tabHomeTools, "tabHomeTools")
        '
        'mnuToolSelect
        '
        Me.mnuToolSelect.AltKey = "S"
        Me.mnuToolSelect.CheckedGroup = "tools"
        Me.mnuToolSelect.CheckOnClick = True
        Me.mnuToolSelect.Image = Global.My.Resources.imgMdiRibbon.ToolSelect
        Me.mnuToolSelect.LargeImage = Global.My.Resources.imgMdiRibbon.ToolSelect
        Me.mnuToolSelect.MaxSizeMode = System.Windows.Forms.RibbonElementSizeMode.Large
        Me.mnuToolSelect.MinimumSize = New System.Drawing.Size(50, 0)
        Me.mnuToolSelect.MinSizeMode = System.Windows.Forms.RibbonElementSizeMode.Compact
        Me.mnuToolSelect.Name = "mnuToolSelect"
        Me.mnuToolSelect.SmallImage = Global.My.Resources.imgMdiRibbon.ToolSelect
        resources.ApplyResources(Me.mnuToolSelect, "mnuToolSelect")
        '
        'mnuToolSelectAdd
        '
        Me.mnuToolSelectAdd.AltKey = "6"
        Me.mnuToolSelectAdd.CheckOnClick = True
        Me.mnuToolSelectAdd.Image = Global.My.Resources.imgMdiRibbon.ToolSelectAdd
        Me.mnuToolSelectAdd.LargeImage = Global.My.Resources.imgMdiRibbon.ToolSelectAdd
        Me.mnuToolSelectAdd.MaxSizeMode = System.Windows.Forms.RibbonElementSizeMode.Compact
        Me.mnuToolSelectAdd.MinSizeMode = System.Windows.Forms.RibbonElementSizeMode.Compact
        Me.mnuToolSelectAdd.Name = "mnuToolSelectAdd"
        Me.mnuToolSelectAdd.SmallImage = Global.My.Resources.imgMdiRibbon.ToolSelectAdd
        resources.ApplyResources(Me.mnuToolSelectAdd, "mnuToolSelectAdd")
        '
        'mnuToolSelectRect
        '
        Me.mnuToolSelectRect.AltKey = "7"
        Me.mnuToolSelectRect.CheckOnClick = True
        Me.mnuToolSelectRect.Image = Global.My.Resources.imgMdiRibbon.ToolSelectRect
        Me.mnuToolSelectRect.LargeImage = Global.My.Resources.imgMdiRibbon.ToolSelectRect
        Me.mnuToolSelectRect.MaxSizeMode = System.Windows.Forms.RibbonElementSizeMode.Compact
        Me.mnuToolSelectRect.MinSizeMode = System.Windows.Forms.RibbonElementSizeMode.Compact
        Me.mnuToolSelectRect.Name = "mnuToolSelectRect"
        Me.mnuToolSelectRect.SmallImage = Global.My.Resources.imgMdiRibbon.ToolSelectRect
        resources.ApplyResources(Me.mnuToolSelectRect, "mnuToolSelectRect")
        '
        'RibbonSeparator50
        '
        Me.RibbonSeparator50.Name = "RibbonSeparator50"
        '
        'mnuToolEraser
        '
        Me.mnuToolEraser.AltKey = ""
        Me.mnuToolEraser.CheckedGroup = "tools"
        Me.mnuToolEraser.CheckOnClick = True
        Me.mnuToolEraser.Image = Global.My.Resources.imgMdiRibbon.ToolEraser
        Me.mnuToolEraser.LargeImage = Global.My.Resources.imgMdiRibbon.ToolEraser
        Me.mnuToolEraser.MaxSizeMode = System.Windows.Forms.RibbonElementSizeMode.Compact
        Me.mnuToolEraser.MinSizeMode = System.Windows.Forms.RibbonElementSizeMode.Compact
        Me.mnuToolEraser.Name = "mnuToolEraser"
        Me.mnuToolEraser.SmallImage = Global.My.Resources.imgMdiRibbon.ToolEraser
        resources.ApplyResources(Me.mnuToolEraser, "mnuToolEraser")
        '
        'mnuToolNewGeorefPoint
        '
        Me.mnuToolNewGeorefPoint.AltKey = ""
        Me.mnuToolNewGeorefPoint.CheckedGroup = "tools"
        Me.mnuToolNewGeorefPoint.CheckOnClick = True
        Me.mnuToolNewGeorefPoint.Image = Global.My.Resources.imgMdiRibbon.ToolGeoRef
        Me.mnuToolNewGeorefPoint.LargeImage = Global.My.Resources.imgMdiRibbon.ToolGeoRef
        Me.mnuToolNewGeorefPoint.MaxSizeMode = System.Windows.Forms.RibbonElementSizeMode.Compact
        Me.mnuToolNewGeorefPoint.MinSizeMode = System.Windows.Forms.RibbonElementSizeMode.Compact
        Me.mnuToolNewGeorefPoint.Name = "mnuToolNewGeorefPoint"
        Me.mnuToolNewGeorefPoint.SmallImage = Global.My.Resources.imgMdiRibbon.ToolGeoRef
        resources.ApplyResources(Me.mnuToolNewGeorefPoint, "mnuToolNewGeorefPoint")
        '
        'RibbonSeparator58
        '
        Me.RibbonSeparator58.Name = "RibbonSeparator58"
        '
        'mnuToolNewWaypoint
        '
        Me.mnuToolNewWaypoint.CheckedGroup = "tools"
        Me.mnuToolNewWaypoint.CheckOnClick = True
        Me.mnuToolNewWaypoint.Image = Global.My.Resources.imgMdiRibbon.ToolWpt
        Me.mnuToolNewWaypoint.LargeImage = Global.My.Resources.imgMdiRibbon.ToolWpt
        Me.mnuToolNewWaypoint.MaxSizeMode = System.Windows.Forms.RibbonElementSizeMode.Compact
        Me.mnuToolNewWaypoint.MinSizeMode = System.Windows.Forms.RibbonElementSizeMode.Compact
        Me.mnuToolNewWaypoint.Name = "mnuToolNewWaypoint"
        Me.mnuToolNewWaypoint.SmallImage = Global.My.Resources.imgMdiRibbon.ToolWpt
        resources.ApplyResources(Me.mnuToolNewWaypoint, "mnuToolNewWaypoint")
        '
        'mnuToolNewTrack
        '
        Me.mnuToolNewTrack.CheckedGroup = "tools"
        Me.mnuToolNewTrack.CheckOnClick = True
        Me.mnuToolNewTrack.Image = Global.My.Resources.imgMdiRibbon.ToolTrk
        Me.mnuToolNewTrack.LargeImage = Global.My.Resources.imgMdiRibbon.ToolTrk
        Me.mnuToolNewTrack.MaxSizeMode = System.Windows.Forms.RibbonElementSizeMode.Compact
        Me.mnuToolNewTrack.MinSizeMode = System.Windows.Forms.RibbonElementSizeMode.Compact
        Me.mnuToolNewTrack.Name = "mnuToolNewTrack"
        Me.mnuToolNewTrack.SmallImage = Global.My.Resources.imgMdiRibbon.ToolTrk
        resources.ApplyResources(Me.mnuToolNewTrack, "mnuToolNewTrack")
        '
        'mnuToolNewRoute
        '
        Me.mnuToolNewRoute.CheckedGroup = "tools"
        Me.mnuToolNewRoute.CheckOnClick = True
        Me.mnuToolNewRoute.Image = Global.My.Resources.imgMdiRibbon.ToolRou
        Me.mnuToolNewRoute.LargeImage = Global.My.Resources.imgMdiRibbon.ToolRou
        Me.mnuToolNewRoute.MaxSizeMode = System.Windows.Forms.RibbonElementSizeMode.Compact
        Me.mnuToolNewRoute.MinSizeMode = System.Windows.Forms.RibbonElementSizeMode.Compact
        Me.mnuToolNewRoute.Name = "mnuToolNewRoute"
        Me.mnuToolNewRoute.SmallImage = Global.My.Resources.imgMdiRibbon.ToolRou
        resources.ApplyResources(Me.mnuToolNewRoute, "mnuToolNewRoute")
        '
        'mnuToolNewToponym
        '
        Me.mnuToolNewToponym.CheckedGroup = "tools"
        Me.mnuToolNewToponym.CheckOnClick = True
        Me.mnuToolNewToponym.Image = Global.My.Resources.imgMdiRibbon.ToolTop
        Me.mnuToolNewToponym.LargeImage = Global.My.Resources.imgMdiRibbon.ToolTop
        Me.mnuToolNewToponym.MaxSizeMode = System.Windows.Forms.RibbonElementSizeMode.Compact
        Me.mnuToolNewToponym.MinSizeMode = System.Windows.Forms.RibbonElementSizeMode.Compact
        Me.mnuToolNewToponym.Name = "mnuToolNewToponym"
        Me.mnuToolNewToponym.SmallImage = Global.My.Resources.imgMdiRibbon.ToolTop
        resources.ApplyResources(Me.mnuToolNewToponym, "mnuToolNewToponym")
        '
        'mnuToolNewMapIcon
        '
        Me.mnuToolNewMapIcon.CheckedGroup = "tools"
        Me.mnuToolNewMapIcon.CheckOnClick = True
        Me.mnuToolNewMapIcon.Image = Global.My.Resources.imgMdiRibbon.ToolMapIcon
        Me.mnuToolNewMapIcon.LargeImage = Global.My.Resources.imgMdiRibbon.ToolMapIcon
        Me.mnuToolNewMapIcon.MaxSizeMode = System.Windows.Forms.RibbonElementSizeMode.Compact
        Me.mnuToolNewMapIcon.MinSizeMode = System.Windows.Forms.RibbonElementSizeMode.Compact
        Me.mnuToolNewMapIcon.Name = "mnuToolNewMapIcon"
        Me.mnuToolNewMapIcon.SmallImage = Global.My.Resources.imgMdiRibbon.ToolMapIcon
        resources.ApplyResources(Me.mnuToolNewMapIcon, "mnuToolNewMapIcon")
        '
        'mnuToolNewMapComment
        '
        Me.mnuToolNewMapComment.CheckedGroup = "tools"
        Me.mnuToolNewMapComment.CheckOnClick = True
        Me.mnuToolNewMapComment.Image = Global.My.Resources.imgMdiRibbon.ToolMapComment
        Me.mnuToolNewMapComment.LargeImage = Global.My.Resources.imgMdiRibbon.ToolMapComment
        Me.mnuToolNewMapComment.MaxSizeMode = System.Windows.Forms.RibbonElementSizeMode.Compact
        Me.mnuToolNewMapComment.MinSizeMode = System.Windows.Forms.RibbonElementSizeMode.Compact
        Me.mnuToolNewMapComment.Name = "mnuToolNewMapComment"
        Me.mnuToolNewMapComment.SmallImage = Global.My.Resources.imgMdiRibbon.ToolMapComment
        resources.ApplyResources(Me.mnuToolNewMapComment, "mnuToolNewMapComment")
        '
        'mnuToolNewPoint
        '
        Me.mnuToolNewPoint.CheckedGroup = "tools"
        Me.mnuToolNewPoint.CheckOnClick = True
        Me.mnuToolNewPoint.Image = Global.My.Resources.imgMdiRibbon.ToolPoint
        Me.mnuToolNewPoint.LargeImage = Global.My.Resources.imgMdiRibbon.ToolPoint
        Me.mnuToolNewPoint.MaxSizeMode = System.Windows.Forms.RibbonElementSizeMode.Compact
        Me.mnuToolNewPoint.MinSizeMode = System.Windows.Forms.RibbonElementSizeMode.Compact
        Me.mnuToolNewPoint.Name = "mnuToolNewPoint"
        Me.mnuToolNewPoint.SmallImage = Global.My.Resources.imgMdiRibbon.ToolPoint
        resources.ApplyResources(Me.mnuToolNewPoint, "mnuToolNewPoint")
        '
        'mnuToolNewMultipoint
        '
        Me.mnuToolNewMultipoint.CheckedGroup = "tools"
        Me.mnuToolNewMultipoint.CheckOnClick = True
        Me.mnuToolNewMultipoint.Image = Global.My.Resources.imgMdiRibbon.ToolMultipoint
        Me.mnuToolNewMultipoint.LargeImage = Global.My.Resources.imgMdiRibbon.ToolMultipoint
        Me.mnuToolNewMultipoint.MaxSizeMode = System.Windows.Forms.RibbonElementSizeMode.Compact
        Me.mnuToolNewMultipoint.MinSizeMode = System.Windows.Forms.RibbonElementSizeMode.Compact
        Me.mnuToolNewMultipoint.Name = "mnuToolNewMultipoint"
        Me.mnuToolNewMultipoint.SmallImage = Global.My.Resources.imgMdiRibbon.ToolMultipoint
        resources.ApplyResources(Me.mnuToolNewMultipoint, "mnuToolNewMultipoint")
        '
        'mnuToolNewPolyline
        '
        Me.mnuToolNewPolyline.CheckedGroup = "tools"
        Me.mnuToolNewPolyline.CheckOnClick = True
        Me.mnuToolNewPolyline.Image = Global.My.Resources.imgMdiRibbon.ToolPolyline
        Me.mnuToolNewPolyline.LargeImage = Global.My.Resources.imgMdiRibbon.ToolPolyline
        Me.mnuToolNewPolyline.MaxSizeMode = System.Windows.Forms.RibbonElementSizeMode.Compact
        Me.mnuToolNewPolyline.MinSizeMode = System.Windows.Forms.RibbonElementSizeMode.Compact
        Me.mnuToolNewPolyline.Name = "mnuToolNewPolyline"
        Me.mnuToolNewPolyline.SmallImage = Global.My.Resources.imgMdiRibbon.ToolPolyline
        resources.ApplyResources(Me.mnuToolNewPolyline, "mnuToolNewPolyline")
        '
        'mnuToolNewPolygon
        '
        Me.mnuToolNewPolygon.CheckedGroup = "tools"
        Me.mnuToolNewPolygon.CheckOnClick = True
        Me.mnuToolNewPolygon.Image = Global.My.Resources.imgMdiRibbon.ToolPolygon
        Me.mnuToolNewPolygon.LargeImage = Global.My.Resources.imgMdiRibbon.ToolPolygon
        Me.mnuToolNewPolygon.MaxSizeMode = System.Windows.Forms.RibbonElementSizeMode.Compact
        Me.mnuToolNewPolygon.MinSizeMode = System.Windows.Forms.RibbonElementSizeMode.Compact
        Me.mnuToolNewPolygon.Name = "mnuToolNewPolygon"
        Me.mnuToolNewPolygon.SmallImage = Global.My.Resources.imgMdiRibbon.ToolPolygon
        resources.ApplyResources(Me.mnuToolNewPolygon, "mnuToolNewPolygon")
        '
        'mnuToolNewPie
        '
        Me.mnuToolNewPie.CheckedGroup = "tools"
        Me.mnuToolNewPie.CheckOnClick = True
        Me.mnuToolNewPie.Image = Global.My.Resources.imgMdiRibbon.ToolPie
        Me.mnuToolNewPie.LargeImage = Global.My.Resources.imgMdiRibbon.ToolPie
        Me.mnuToolNewPie.MaxSizeMode = System.Windows.Forms.RibbonElementSizeMode.Compact
        Me.mnuToolNewPie.MinSizeMode = System.Windows.Forms.RibbonElementSizeMode.Compact
        Me.mnuToolNewPie.Name = "mnuToolNewPie"
        Me.mnuToolNewPie.SmallImage = Global.My.Resources.imgMdiRibbon.ToolPie
        resources.ApplyResources(Me.mnuToolNewPie, "mnuToolNewPie")
        '
        'RibbonSeparator57
        '
        Me.RibbonSeparator57.Name = "RibbonSeparator57"
        '
        'mnuToolDistance
        '
        Me.mnuToolDistance.CheckedGroup = "tools"
        Me.mnuToolDistance.CheckOnClick = True
        Me.mnuToolDistance.Image = Global.My.Resources.imgMdiRibbon.ToolDistance
        Me.mnuToolDistance.LargeImage = Global.My.Resources.imgMdiRibbon.ToolDistance
        Me.mnuToolDistance.MaxSizeMode = System.Windows.Forms.RibbonElementSizeMode.Compact
        Me.mnuToolDistance.MinSizeMode = System.Windows.Forms.RibbonElementSizeMode.Compact
        Me.mnuToolDistance.Name = "mnuToolDistance"
        Me.mnuToolDistance.SmallImage = Global.My.Resources.imgMdiRibbon.ToolDistance
        resources.ApplyResources(Me.mnuToolDistance, "mnuToolDistance")
        '
        'mnuToolResetDistance
        '
        Me.mnuToolResetDistance.CheckedGroup = "tools"
        Me.mnuToolResetDistance.Image = Global.My.Resources.imgMdiRibbon.ToolDistReset
        Me.mnuToolResetDistance.LargeImage = Global.My.Resources.imgMdiRibbon.ToolDistReset
        Me.mnuToolResetDistance.MaxSizeMode = System.Windows.Forms.RibbonElementSizeMode.Compact
        Me.mnuToolResetDistance.MinSizeMode = System.Windows.Forms.RibbonElementSizeMode.Compact
        Me.mnuToolResetDistance.Name = "mnuToolResetDistance"
        Me.mnuToolResetDistance.SmallImage = Global.My.Resources.imgMdiRibbon.ToolDistReset
        resources.ApplyResources(Me.mnuToolResetDistance, "mnuToolResetDistance")
        '
        'mnuToolArea
        '
        Me.mnuToolArea.CheckedGroup = "tools"
        Me.mnuToolArea.CheckOnClick = True
        Me.mnuToolArea.Image = Global.My.Resources.imgMdiRibbon.ToolArea
        Me.mnuToolArea.LargeImage = Global.My.Resources.imgMdiRibbon.ToolArea
        Me.mnuToolArea.MaxSizeMode = System.Windows.Forms.RibbonElementSizeMode.Compact
        Me.mnuToolArea.MinSizeMode = System.Windows.Forms.RibbonElementSizeMode.Compact
        Me.mnuToolArea.Name = "mnuToolArea"
        Me.mnuToolArea.SmallImage = Global.My.Resources.imgMdiRibbon.ToolArea
        resources.ApplyResources(Me.mnuToolArea, "mnuToolArea")
        '
        'mnuToolResetArea
        '
        Me.mnuToolResetArea.CheckedGroup = "tools"
        Me.mnuToolResetArea.Image = Global.My.Resources.imgMdiRibbon.ToolAreaReset
        Me.mnuToolResetArea.LargeImage = Global.My.Resources.imgMdiRibbon.ToolAreaReset
        Me.mnuToolResetArea.MaxSizeMode = System.Windows.Forms.RibbonElementSizeMode.Compact
        Me.mnuToolResetArea.MinSizeMode = System.Windows.Forms.RibbonElementSizeMode.Compact
        Me.mnuToolResetArea.Name = "mnuToolResetArea"
        Me.mnuToolResetArea.SmallImage = Global.My.Resources.imgMdiRibbon.ToolAreaReset
        resources.ApplyResources(Me.mnuToolResetArea, "mnuToolResetArea")
        '
        'mnuToolRoutingPoint
        '
        Me.mnuToolRoutingPoint.CheckedGroup = "tools"
        Me.mnuToolRoutingPoint.CheckOnClick = True
        Me.mnuToolRoutingPoint.Image = Global.My.Resources.imgMdiRibbon.ToolRoutingStart
        Me.mnuToolRoutingPoint.LargeImage = Global.My.Resources.imgMdiRibbon.ToolRoutingStart
        Me.mnuToolRoutingPoint.MaxSizeMode = System.Windows.Forms.RibbonElementSizeMode.Compact
        Me.mnuToolRoutingPoint.MinSizeMode = System.Windows.Forms.RibbonElementSizeMode.Compact
        Me.mnuToolRoutingPoint.Name = "mnuToolRoutingPoint"
        Me.mnuToolRoutingPoint.SmallImage = Global.My.Resources.imgMdiRibbon.ToolRoutingStart
        resources.ApplyResources(Me.mnuToolRoutingPoint, "mnuToolRoutingPoint")
        '
        'mnuToolRoutingReset
        '
        Me.mnuToolRoutingReset.CheckedGroup = "tools"
        Me.mnuToolRoutingReset.Image = Global.My.Resources.imgMdiRibbon.ToolRoutingReset
        Me.mnuToolRoutingReset.LargeImage = Global.My.Resources.imgMdiRibbon.ToolRoutingReset
        Me.mnuToolRoutingReset.MaxSizeMode = System.Windows.Forms.RibbonElementSizeMode.Compact
        Me.mnuToolRoutingReset.MinSizeMode = System.Windows.Forms.RibbonElementSizeMode.Compact
        Me.mnuToolRoutingReset.Name = "mnuToolRoutingReset"
        Me.mnuToolRoutingReset.SmallImage = Global.My.Resources.imgMdiRibbon.ToolRoutingReset
        resources.ApplyResources(Me.mnuToolRoutingReset, "mnuToolRoutingReset")
        '
        'tabHomeMode
        '
        Me.tabHomeMode.ButtonMoreVisible = False
        Me.tabHomeMode.Items.Add(Me.mnuModeLockObjOnMap)
        Me.tabHomeMode.Items.Add(Me.mnuModeAutoInfo)
        Me.tabHomeMode.Items.Add(Me.mnuModeRefresh)
        Me.tabHomeMode.Name = "tabHomeMode"
        resources.ApplyResources(Me.tabHomeMode, "tabHomeMode")
        '
        'mnuModeLockObjOnMap
        '
        Me.mnuModeLockObjOnMap.AltKey = "L"
        Me.mnuModeLockObjOnMap.CheckOnClick = True
        Me.mnuModeLockObjOnMap.Image = Global.My.Resources.imgMdiRibbon.ModeLockObj
        Me.mnuModeLockObjOnMap.LargeImage = Global.My.Resources.imgMdiRibbon.ModeLockObj
        Me.mnuModeLockObjOnMap.MaxSizeMode = System.Windows.Forms.RibbonElementSizeMode.Large
        Me.mnuModeLockObjOnMap.MinimumSize = New System.Drawing.Size(50, 0)
        Me.mnuModeLockObjOnMap.MinSizeMode = System.Windows.Forms.RibbonElementSizeMode.Medium
        Me.mnuModeLockObjOnMap.Name = "mnuModeLockObjOnMap"
        Me.mnuModeLockObjOnMap.SmallImage = Global.My.Resources.imgMdiRibbon.ModeLockObj
        resources.ApplyResources(Me.mnuModeLockObjOnMap, "mnuModeLockObjOnMap")
        '
        'mnuModeAutoInfo
        '
        Me.mnuModeAutoInfo.AltKey = "I"
        Me.mnuModeAutoInfo.CheckOnClick = True
        Me.mnuModeAutoInfo.Image = Global.My.Resources.imgMdiRibbon.ModeAutoInfo
        Me.mnuModeAutoInfo.LargeImage = Global.My.Resources.imgMdiRibbon.ModeAutoInfo
        Me.mnuModeAutoInfo.MaxSizeMode = System.Windows.Forms.RibbonElementSizeMode.Medium
        Me.mnuModeAutoInfo.MinSizeMode = System.Windows.Forms.RibbonElementSizeMode.Compact
        Me.mnuModeAutoInfo.Name = "mnuModeAutoInfo"
        Me.mnuModeAutoInfo.SmallImage = Global.My.Resources.imgMdiRibbon.ModeAutoInfo
        resources.ApplyResources(Me.mnuModeAutoInfo, "mnuModeAutoInfo")
        '
        'mnuModeRefresh
        '
        Me.mnuModeRefresh.AltKey = "5"
        Me.mnuModeRefresh.Image = Global.My.Resources.imgMdiRibbon.ModeRefresh
        Me.mnuModeRefresh.LargeImage = Global.My.Resources.imgMdiRibbon.ModeRefresh
        Me.mnuModeRefresh.MaxSizeMode = System.Windows.Forms.RibbonElementSizeMode.Medium
        Me.mnuModeRefresh.MinSizeMode = System.Windows.Forms.RibbonElementSizeMode.Compact
        Me.mnuModeRefresh.Name = "mnuModeRefresh"
        Me.mnuModeRefresh.SmallImage = Global.My.Resources.imgMdiRibbon.ModeRefresh
        resources.ApplyResources(Me.mnuModeRefresh, "mnuModeRefresh")
        '
        'tabHomeFind
        '
        Me.tabHomeFind.ButtonMoreVisible = False
        Me.tabHomeFind.Items.Add(Me.mnuFindCoordinates)
        Me.tabHomeFind.Items.Add(Me.mnuFindCoordinatesReset)
        Me.tabHomeFind.Items.Add(Me.mnuFindFiles)
        Me.tabHomeFind.Name = "tabHomeFind"
        resources.ApplyResources(Me.tabHomeFind, "tabHomeFind")
        '
        'mnuFindCoordinates
        '
        Me.mnuFindCoordinates.Image = Global.My.Resources.imgMdiRibbon.FindCoord
        Me.mnuFindCoordinates.LargeImage = Global.My.Resources.imgMdiRibbon.FindCoord
        Me.mnuFindCoordinates.MaxSizeMode = System.Windows.Forms.RibbonElementSizeMode.Medium
        Me.mnuFindCoordinates.MinimumSize = New System.Drawing.Size(50, 0)
        Me.mnuFindCoordinates.MinSizeMode = System.Windows.Forms.RibbonElementSizeMode.Compact
        Me.mnuFindCoordinates.Name = "mnuFindCoordinates"
        Me.mnuFindCoordinates.SmallImage = Global.My.Resources.imgMdiRibbon.FindCoord
        resources.ApplyResources(Me.mnuFindCoordinates, "mnuFindCoordinates")
        '
        'mnuFindCoordinatesReset
        '
        Me.mnuFindCoordinatesReset.Image = Global.My.Resources.imgMdiRibbon.FindCoordReset
        Me.mnuFindCoordinatesReset.LargeImage = Global.My.Resources.imgMdiRibbon.FindCoordReset
        Me.mnuFindCoordinatesReset.MaxSizeMode = System.Windows.Forms.RibbonElementSizeMode.Medium
        Me.mnuFindCoordinatesReset.MinimumSize = New System.Drawing.Size(50, 0)
        Me.mnuFindCoordinatesReset.MinSizeMode = System.Windows.Forms.RibbonElementSizeMode.Compact
        Me.mnuFindCoordinatesReset.Name = "mnuFindCoordinatesReset"
        Me.mnuFindCoordinatesReset.SmallImage = Global.My.Resources.imgMdiRibbon.FindCoordReset
        resources.ApplyResources(Me.mnuFindCoordinatesReset, "mnuFindCoordinatesReset")
        '
        'mnuFindFiles
        '
        Me.mnuFindFiles.DrawDropDownIconsBar = False
        Me.mnuFindFiles.DropDownItems.Add(Me.mnuFindMapsNorth)
        Me.mnuFindFiles.DropDownItems.Add(Me.mnuFindMapsSouth)
        Me.mnuFindFiles.DropDownItems.Add(Me.mnuFindMapsEast)
        Me.mnuFindFiles.DropDownItems.Add(Me.mnuFindMapsWest)
        Me.mnuFindFiles.DropDownItems.Add(Me.mnuFindMapsOverlapping)
        Me.mnuFindFiles.DropDownItems.Add(Me.RibbonSeparator53)
        Me.mnuFindFiles.DropDownItems.Add(Me.mnuFindGpxsInsideMap)
        Me.mnuFindFiles.Image = Global.My.Resources.imgMdiRibbon.FindFiles
        Me.mnuFindFiles.LargeImage = Global.My.Resources.imgMdiRibbon.FindFiles
        Me.mnuFindFiles.MaxSizeMode = System.Windows.Forms.RibbonElementSizeMode.Large
        Me.mnuFindFiles.MinimumSize = New System.Drawing.Size(50, 0)
        Me.mnuFindFiles.MinSizeMode = System.Windows.Forms.RibbonElementSizeMode.Medium
        Me.mnuFindFiles.Name = "mnuFindFiles"
        Me.mnuFindFiles.SmallImage = Global.My.Resources.imgMdiRibbon.FindFiles
        Me.mnuFindFiles.Style = System.Windows.Forms.RibbonButtonStyle.DropDown
        resources.ApplyResources(Me.mnuFindFiles, "mnuFindFiles")
        '
        'mnuFindMapsNorth
        '
        Me.mnuFindMapsNorth.DropDownArrowDirection = System.Windows.Forms.RibbonArrowDirection.Left
        Me.mnuFindMapsNorth.Image = Global.My.Resources.imgMdiRibbon.FindMapsNorth
        Me.mnuFindMapsNorth.LargeImage = Global.My.Resources.imgMdiRibbon.FindMapsNorth
        Me.mnuFindMapsNorth.Name = "mnuFindMapsNorth"
        Me.mnuFindMapsNorth.SmallImage = Global.My.Resources.imgMdiRibbon.FindMapsNorth
        resources.ApplyResources(Me.mnuFindMapsNorth, "mnuFindMapsNorth")
        '
        'mnuFindMapsSouth
        '
        Me.mnuFindMapsSouth.DropDownArrowDirection = System.Windows.Forms.RibbonArrowDirection.Left
        Me.mnuFindMapsSouth.Image = Global.My.Resources.imgMdiRibbon.FindMapsSouth
        Me.mnuFindMapsSouth.LargeImage = Global.My.Resources.imgMdiRibbon.FindMapsSouth
        Me.mnuFindMapsSouth.Name = "mnuFindMapsSouth"
        Me.mnuFindMapsSouth.SmallImage = Global.My.Resources.imgMdiRibbon.FindMapsSouth
        resources.ApplyResources(Me.mnuFindMapsSouth, "mnuFindMapsSouth")
        '
        'mnuFindMapsEast
        '
        Me.mnuFindMapsEast.DropDownArrowDirection = System.Windows.Forms.RibbonArrowDirection.Left
        Me.mnuFindMapsEast.Image = Global.My.Resources.imgMdiRibbon.FindMapsEast
        Me.mnuFindMapsEast.LargeImage = Global.My.Resources.imgMdiRibbon.FindMapsEast
        Me.mnuFindMapsEast.Name = "mnuFindMapsEast"
        Me.mnuFindMapsEast.SmallImage = Global.My.Resources.imgMdiRibbon.FindMapsEast
        resources.ApplyResources(Me.mnuFindMapsEast, "mnuFindMapsEast")
        '
        'mnuFindMapsWest
        '
        Me.mnuFindMapsWest.DropDownArrowDirection = System.Windows.Forms.RibbonArrowDirection.Left
        Me.mnuFindMapsWest.Image = Global.My.Resources.imgMdiRibbon.FindMapsWest
        Me.mnuFindMapsWest.LargeImage = Global.My.Resources.imgMdiRibbon.FindMapsWest
        Me.mnuFindMapsWest.Name = "mnuFindMapsWest"
        Me.mnuFindMapsWest.SmallImage = Global.My.Resources.imgMdiRibbon.FindMapsWest
        resources.ApplyResources(Me.mnuFindMapsWest, "mnuFindMapsWest")
        '
        'mnuFindMapsOverlapping
        '
        Me.mnuFindMapsOverlapping.DropDownArrowDirection = System.Windows.Forms.RibbonArrowDirection.Left
        Me.mnuFindMapsOverlapping.Image = Global.My.Resources.imgMdiRibbon.FindMapsOverlapping
        Me.mnuFindMapsOverlapping.LargeImage = Global.My.Resources.imgMdiRibbon.FindMapsOverlapping
        Me.mnuFindMapsOverlapping.Name = "mnuFindMapsOverlapping"
        Me.mnuFindMapsOverlapping.SmallImage = Global.My.Resources.imgMdiRibbon.FindMapsOverlapping
        resources.ApplyResources(Me.mnuFindMapsOverlapping, "mnuFindMapsOverlapping")
        '
        'RibbonSeparator53
        '
        Me.RibbonSeparator53.Name = "RibbonSeparator53"
        '
        'mnuFindGpxsInsideMap
        '
        Me.mnuFindGpxsInsideMap.DropDownArrowDirection = System.Windows.Forms.RibbonArrowDirection.Left
        Me.mnuFindGpxsInsideMap.Image = Global.My.Resources.imgMdiRibbon.FindGpxsMap
        Me.mnuFindGpxsInsideMap.LargeImage = Global.My.Resources.imgMdiRibbon.FindGpxsMap
        Me.mnuFindGpxsInsideMap.Name = "mnuFindGpxsInsideMap"
        Me.mnuFindGpxsInsideMap.SmallImage = Global.My.Resources.imgMdiRibbon.FindGpxsMap
        resources.ApplyResources(Me.mnuFindGpxsInsideMap, "mnuFindGpxsInsideMap")
        '
        'tabHomeRouting
        '
        Me.tabHomeRouting.ButtonMoreVisible = False
        Me.tabHomeRouting.Items.Add(Me.mnuRoutingPoint)
        Me.tabHomeRouting.Items.Add(Me.mnuRoutingInvert)
        Me.tabHomeRouting.Items.Add(Me.mnuRoutingCalculate)
        Me.tabHomeRouting.Name = "tabHomeRouting"
        resources.ApplyResources(Me.tabHomeRouting, "tabHomeRouting")
        '
        'mnuRoutingPoint
        '
        Me.mnuRoutingPoint.Image = Global.My.Resources.imgMdiRibbon.RoutingPoint
        Me.mnuRoutingPoint.LargeImage = Global.My.Resources.imgMdiRibbon.RoutingPoint
        Me.mnuRoutingPoint.MaxSizeMode = System.Windows.Forms.RibbonElementSizeMode.Medium
        Me.mnuRoutingPoint.MinSizeMode = System.Windows.Forms.RibbonElementSizeMode.Compact
        Me.mnuRoutingPoint.Name = "mnuRoutingPoint"
        Me.mnuRoutingPoint.SmallImage = Global.My.Resources.imgMdiRibbon.RoutingPoint
        resources.ApplyResources(Me.mnuRoutingPoint, "mnuRoutingPoint")
        '
        'mnuRoutingInvert
        '
        Me.mnuRoutingInvert.Image = Global.My.Resources.imgMdiRibbon.RoutingInvert
        Me.mnuRoutingInvert.LargeImage = Global.My.Resources.imgMdiRibbon.RoutingInvert
        Me.mnuRoutingInvert.MaxSizeMode = System.Windows.Forms.RibbonElementSizeMode.Medium
        Me.mnuRoutingInvert.MinSizeMode = System.Windows.Forms.RibbonElementSizeMode.Compact
        Me.mnuRoutingInvert.Name = "mnuRoutingInvert"
        Me.mnuRoutingInvert.SmallImage = Global.My.Resources.imgMdiRibbon.RoutingInvert
        resources.ApplyResources(Me.mnuRoutingInvert, "mnuRoutingInvert")
        '
        'mnuRoutingCalculate
        '
        Me.mnuRoutingCalculate.DrawDropDownIconsBar = False
        Me.mnuRoutingCalculate.DropDownItems.Add(Me.mnuRoutingDrivingCar)
        Me.mnuRoutingCalculate.DropDownItems.Add(Me.mnuRoutingDrivingHgv)
        Me.mnuRoutingCalculate.DropDownItems.Add(Me.mnuRoutingCyclingRegular)
        Me.mnuRoutingCalculate.DropDownItems.Add(Me.mnuRoutingCyclingRoad)
        Me.mnuRoutingCalculate.DropDownItems.Add(Me.mnuRoutingCyclingMountain)
        Me.mnuRoutingCalculate.DropDownItems.Add(Me.mnuRoutingCyclingElectric)
        Me.mnuRoutingCalculate.DropDownItems.Add(Me.mnuRoutingFootWalking)
        Me.mnuRoutingCalculate.DropDownItems.Add(Me.mnuRoutingFootHiking)
        Me.mnuRoutingCalculate.DropDownItems.Add(Me.mnuRoutingWheelchair)
        Me.mnuRoutingCalculate.Image = Global.My.Resources.imgMdiRibbon.RoutingCalculate
        Me.mnuRoutingCalculate.LargeImage = Global.My.Resources.imgMdiRibbon.RoutingCalculate
        Me.mnuRoutingCalculate.MaxSizeMode = System.Windows.Forms.RibbonElementSizeMode.Large
        Me.mnuRoutingCalculate.MinimumSize = New System.Drawing.Size(50, 0)
        Me.mnuRoutingCalculate.MinSizeMode = System.Windows.Forms.RibbonElementSizeMode.Medium
        Me.mnuRoutingCalculate.Name = "mnuRoutingCalculate"
        Me.mnuRoutingCalculate.SmallImage = Global.My.Resources.imgMdiRibbon.RoutingCalculate
        Me.mnuRoutingCalculate.Style = System.Windows.Forms.RibbonButtonStyle.DropDown
        resources.ApplyResources(Me.mnuRoutingCalculate, "mnuRoutingCalculate")
        '
        'mnuRoutingDrivingCar
        '
        Me.mnuRoutingDrivingCar.DropDownArrowDirection = System.Windows.Forms.RibbonArrowDirection.Left
        Me.mnuRoutingDrivingCar.Image = CType(resources.GetObject("mnuRoutingDrivingCar.Image"), System.Drawing.Image)
        Me.mnuRoutingDrivingCar.LargeImage = CType(resources.GetObject("mnuRoutingDrivingCar.LargeImage"), System.Drawing.Image)
        Me.mnuRoutingDrivingCar.Name = "mnuRoutingDrivingCar"
        Me.mnuRoutingDrivingCar.SmallImage = CType(resources.GetObject("mnuRoutingDrivingCar.SmallImage"), System.Drawing.Image)
        resources.ApplyResources(Me.mnuRoutingDrivingCar, "mnuRoutingDrivingCar")
        '
        'mnuRoutingDrivingHgv
        '
        Me.mnuRoutingDrivingHgv.DropDownArrowDirection = System.Windows.Forms.RibbonArrowDirection.Left
        Me.mnuRoutingDrivingHgv.Image = CType(resources.GetObject("mnuRoutingDrivingHgv.Image"), System.Drawing.Image)
        Me.mnuRoutingDrivingHgv.LargeImage = CType(resources.GetObject("mnuRoutingDrivingHgv.LargeImage"), System.Drawing.Image)
        Me.mnuRoutingDrivingHgv.Name = "mnuRoutingDrivingHgv"
        Me.mnuRoutingDrivingHgv.SmallImage = CType(resources.GetObject("mnuRoutingDrivingHgv.SmallImage"), System.Drawing.Image)
        resources.ApplyResources(Me.mnuRoutingDrivingHgv, "mnuRoutingDrivingHgv")
        '
        'mnuRoutingCyclingRegular
        '
        Me.mnuRoutingCyclingRegular.DropDownArrowDirection = System.Windows.Forms.RibbonArrowDirection.Left
        Me.mnuRoutingCyclingRegular.Image = CType(resources.GetObject("mnuRoutingCyclingRegular.Image"), System.Drawing.Image)
        Me.mnuRoutingCyclingRegular.LargeImage = CType(resources.GetObject("mnuRoutingCyclingRegular.LargeImage"), System.Drawing.Image)
        Me.mnuRoutingCyclingRegular.Name = "mnuRoutingCyclingRegular"
        Me.mnuRoutingCyclingRegular.SmallImage = CType(resources.GetObject("mnuRoutingCyclingRegular.SmallImage"), System.Drawing.Image)
        resources.ApplyResources(Me.mnuRoutingCyclingRegular, "mnuRoutingCyclingRegular")
        '
        'mnuRoutingCyclingRoad
        '
        Me.mnuRoutingCyclingRoad.DropDownArrowDirection = System.Windows.Forms.RibbonArrowDirection.Left
        Me.mnuRoutingCyclingRoad.Image = CType(resources.GetObject("mnuRoutingCyclingRoad.Image"), System.Drawing.Image)
        Me.mnuRoutingCyclingRoad.LargeImage = CType(resources.GetObject("mnuRoutingCyclingRoad.LargeImage"), System.Drawing.Image)
        Me.mnuRoutingCyclingRoad.Name = "mnuRoutingCyclingRoad"
        Me.mnuRoutingCyclingRoad.SmallImage = CType(resources.GetObject("mnuRoutingCyclingRoad.SmallImage"), System.Drawing.Image)
        resources.ApplyResources(Me.mnuRoutingCyclingRoad, "mnuRoutingCyclingRoad")
        '
        'mnuRoutingCyclingMountain
        '
        Me.mnuRoutingCyclingMountain.DropDownArrowDirection = System.Windows.Forms.RibbonArrowDirection.Left
        Me.mnuRoutingCyclingMountain.Image = CType(resources.GetObject("mnuRoutingCyclingMountain.Image"), System.Drawing.Image)
        Me.mnuRoutingCyclingMountain.LargeImage = CType(resources.GetObject("mnuRoutingCyclingMountain.LargeImage"), System.Drawing.Image)
        Me.mnuRoutingCyclingMountain.Name = "mnuRoutingCyclingMountain"
        Me.mnuRoutingCyclingMountain.SmallImage = CType(resources.GetObject("mnuRoutingCyclingMountain.SmallImage"), System.Drawing.Image)
        resources.ApplyResources(Me.mnuRoutingCyclingMountain, "mnuRoutingCyclingMountain")
        '
        'mnuRoutingCyclingElectric
        '
        Me.mnuRoutingCyclingElectric.DropDownArrowDirection = System.Windows.Forms.RibbonArrowDirection.Left
        Me.mnuRoutingCyclingElectric.Image = CType(resources.GetObject("mnuRoutingCyclingElectric.Image"), System.Drawing.Image)
        Me.mnuRoutingCyclingElectric.LargeImage = CType(resources.GetObject("mnuRoutingCyclingElectric.LargeImage"), System.Drawing.Image)
        Me.mnuRoutingCyclingElectric.Name = "mnuRoutingCyclingElectric"
        Me.mnuRoutingCyclingElectric.SmallImage = CType(resources.GetObject("mnuRoutingCyclingElectric.SmallImage"), System.Drawing.Image)
        resources.ApplyResources(Me.mnuRoutingCyclingElectric, "mnuRoutingCyclingElectric")
        '
        'mnuRoutingFootWalking
        '
        Me.mnuRoutingFootWalking.DropDownArrowDirection = System.Windows.Forms.RibbonArrowDirection.Left
        Me.mnuRoutingFootWalking.Image = CType(resources.GetObject("mnuRoutingFootWalking.Image"), System.Drawing.Image)
        Me.mnuRoutingFootWalking.LargeImage = CType(resources.GetObject("mnuRoutingFootWalking.LargeImage"), System.Drawing.Image)
        Me.mnuRoutingFootWalking.Name = "mnuRoutingFootWalking"
        Me.mnuRoutingFootWalking.SmallImage = CType(resources.GetObject("mnuRoutingFootWalking.SmallImage"), System.Drawing.Image)
        resources.ApplyResources(Me.mnuRoutingFootWalking, "mnuRoutingFootWalking")
        '
        'mnuRoutingFootHiking
        '
        Me.mnuRoutingFootHiking.DropDownArrowDirection = System.Windows.Forms.RibbonArrowDirection.Left
        Me.mnuRoutingFootHiking.Image = CType(resources.GetObject("mnuRoutingFootHiking.Image"), System.Drawing.Image)
        Me.mnuRoutingFootHiking.LargeImage = CType(resources.GetObject("mnuRoutingFootHiking.LargeImage"), System.Drawing.Image)
        Me.mnuRoutingFootHiking.Name = "mnuRoutingFootHiking"
        Me.mnuRoutingFootHiking.SmallImage = CType(resources.GetObject("mnuRoutingFootHiking.SmallImage"), System.Drawing.Image)
        resources.ApplyResources(Me.mnuRoutingFootHiking, "mnuRoutingFootHiking")
        '
        'mnuRoutingWheelchair
        '
        Me.mnuRoutingWheelchair.DropDownArrowDirection = System.Windows.Forms.RibbonArrowDirection.Left
        Me.mnuRoutingWheelchair.Image = CType(resources.GetObject("mnuRoutingWheelchair.Image"), System.Drawing.Image)
        Me.mnuRoutingWheelchair.LargeImage = CType(resources.GetObject("mnuRoutingWheelchair.LargeImage"), System.Drawing.Image)
        Me.mnuRoutingWheelchair.Name = "mnuRoutingWheelchair"
        Me.mnuRoutingWheelchair.SmallImage = CType(resources.GetObject("mnuRoutingWheelchair.SmallImage"), System.Drawing.Image)
        resources.ApplyResources(Me.mnuRoutingWheelchair, "mnuRoutingWheelchair")
        '
        'tabHomeList
        '
        Me.tabHomeList.ButtonMoreVisible = False
        Me.tabHomeList.Items.Add(Me.mnuListWaypoints)
        Me.tabHomeList.Items.Add(Me.mnuListTracks)
        Me.tabHomeList.Items.Add(Me.mnuListRoutes)
        Me.tabHomeList.Items.Add(Me.mnuListToponyms)
        Me.tabHomeList.Items.Add(Me.mnuListPhotos)
        Me.tabHomeList.Items.Add(Me.RibbonSeparator19)
        Me.tabHomeList.Items.Add(Me.mnuListIndexedFiles)
        Me.tabHomeList.Items.Add(Me.mnuListOkMapDatabase)
        Me.tabHomeList.Name = "tabHomeList"
        resources.ApplyResources(Me.tabHomeList, "tabHomeList")
        '
        'mnuListWaypoints
        '
        Me.mnuListWaypoints.Image = Global.My.Resources.imgMdiRibbon.ListWpt
        Me.mnuListWaypoints.LargeImage = Global.My.Resources.imgMdiRibbon.ListWpt
        Me.mnuListWaypoints.MaxSizeMode = System.Windows.Forms.RibbonElementSizeMode.Medium
        Me.mnuListWaypoints.MinSizeMode = System.Windows.Forms.RibbonElementSizeMode.Compact
        Me.mnuListWaypoints.Name = "mnuListWaypoints"
        Me.mnuListWaypoints.SmallImage = Global.My.Resources.imgMdiRibbon.ListWpt
        resources.ApplyResources(Me.mnuListWaypoints, "mnuListWaypoints")
        '
        'mnuListTracks
        '
        Me.mnuListTracks.Image = Global.My.Resources.imgMdiRibbon.ListTrk
        Me.mnuListTracks.LargeImage = Global.My.Resources.imgMdiRibbon.ListTrk
        Me.mnuListTracks.MaxSizeMode = System.Windows.Forms.RibbonElementSizeMode.Medium
        Me.mnuListTracks.MinSizeMode = System.Windows.Forms.RibbonElementSizeMode.Compact
        Me.mnuListTracks.Name = "mnuListTracks"
        Me.mnuListTracks.SmallImage = Global.My.Resources.imgMdiRibbon.ListTrk
        resources.ApplyResources(Me.mnuListTracks, "mnuListTracks")
        '
        'mnuListRoutes
        '
        Me.mnuListRoutes.Image = Global.My.Resources.imgMdiRibbon.ListRou
        Me.mnuListRoutes.LargeImage = Global.My.Resources.imgMdiRibbon.ListRou
        Me.mnuListRoutes.MaxSizeMode = System.Windows.Forms.RibbonElementSizeMode.Medium
        Me.mnuListRoutes.MinSizeMode = System.Windows.Forms.RibbonElementSizeMode.Compact
        Me.mnuListRoutes.Name = "mnuListRoutes"
        Me.mnuListRoutes.SmallImage = Global.My.Resources.imgMdiRibbon.ListRou
        resources.ApplyResources(Me.mnuListRoutes, "mnuListRoutes")
        '
        'mnuListToponyms
        '
        Me.mnuListToponyms.Image = Global.My.Resources.imgMdiRibbon.ListTop
        Me.mnuListToponyms.LargeImage = Global.My.Resources.imgMdiRibbon.ListTop
        Me.mnuListToponyms.MaxSizeMode = System.Windows.Forms.RibbonElementSizeMode.Medium
        Me.mnuListToponyms.MinSizeMode = System.Windows.Forms.RibbonElementSizeMode.Compact
        Me.mnuListToponyms.Name = "mnuListToponyms"
        Me.mnuListToponyms.SmallImage = Global.My.Resources.imgMdiRibbon.ListTop
        resources.ApplyResources(Me.mnuListToponyms, "mnuListToponyms")
        '
        'mnuListPhotos
        '
        Me.mnuListPhotos.Image = Global.My.Resources.imgMdiRibbon.ListPho
        Me.mnuListPhotos.LargeImage = Global.My.Resources.imgMdiRibbon.ListPho
        Me.mnuListPhotos.MaxSizeMode = System.Windows.Forms.RibbonElementSizeMode.Medium
        Me.mnuListPhotos.MinSizeMode = System.Windows.Forms.RibbonElementSizeMode.Compact
        Me.mnuListPhotos.Name = "mnuListPhotos"
        Me.mnuListPhotos.SmallImage = Global.My.Resources.imgMdiRibbon.ListPho
        resources.ApplyResources(Me.mnuListPhotos, "mnuListPhotos")
        '
        'RibbonSeparator19
        '
        Me.RibbonSeparator19.Name = "RibbonSeparator19"
        '
        'mnuListIndexedFiles
        '
        Me.mnuListIndexedFiles.DrawDropDownIconsBar = False
        Me.mnuListIndexedFiles.DropDownItems.Add(Me.mnuMapsIndex)
        Me.mnuListIndexedFiles.DropDownItems.Add(Me.mnuListMaps)
        Me.mnuListIndexedFiles.DropDownItems.Add(Me.mnuListMapsByPosition)
        Me.mnuListIndexedFiles.DropDownItems.Add(Me.RibbonSeparator20)
        Me.mnuListIndexedFiles.DropDownItems.Add(Me.mnuGpxsIndex)
        Me.mnuListIndexedFiles.DropDownItems.Add(Me.mnuListGpxs)
        Me.mnuListIndexedFiles.DropDownItems.Add(Me.mnuListGpxsByPosition)
        Me.mnuListIndexedFiles.Image = Global.My.Resources.imgMdiRibbon.ListIndexedFiles
        Me.mnuListIndexedFiles.LargeImage = Global.My.Resources.imgMdiRibbon.ListIndexedFiles
        Me.mnuListIndexedFiles.MaxSizeMode = System.Windows.Forms.RibbonElementSizeMode.Large
        Me.mnuListIndexedFiles.MinimumSize = New System.Drawing.Size(50, 0)
        Me.mnuListIndexedFiles.MinSizeMode = System.Windows.Forms.RibbonElementSizeMode.Compact
        Me.mnuListIndexedFiles.Name = "mnuListIndexedFiles"
        Me.mnuListIndexedFiles.SmallImage = Global.My.Resources.imgMdiRibbon.ListIndexedFiles
        Me.mnuListIndexedFiles.Style = System.Windows.Forms.RibbonButtonStyle.DropDown
        resources.ApplyResources(Me.mnuListIndexedFiles, "mnuListIndexedFiles")
        '
        'mnuMapsIndex
        '
        Me.mnuMapsIndex.DropDownArrowDirection = System.Windows.Forms.RibbonArrowDirection.Left
        Me.mnuMapsIndex.Image = Global.My.Resources.imgMdiRibbon.MapsIndex
        Me.mnuMapsIndex.LargeImage = Global.My.Resources.imgMdiRibbon.MapsIndex
        Me.mnuMapsIndex.Name = "mnuMapsIndex"
        Me.mnuMapsIndex.SmallImage = Global.My.Resources.imgMdiRibbon.MapsIndex
        resources.ApplyResources(Me.mnuMapsIndex, "mnuMapsIndex")
        '
        'mnuListMaps
        '
        Me.mnuListMaps.DropDownArrowDirection = System.Windows.Forms.RibbonArrowDirection.Left
        Me.mnuListMaps.Image = Global.My.Resources.imgMdiRibbon.ListMaps
        Me.mnuListMaps.LargeImage = Global.My.Resources.imgMdiRibbon.ListMaps
        Me.mnuListMaps.Name = "mnuListMaps"
        Me.mnuListMaps.SmallImage = Global.My.Resources.imgMdiRibbon.ListMaps
        resources.ApplyResources(Me.mnuListMaps, "mnuListMaps")
        '
        'mnuListMapsByPosition
        '
        Me.mnuListMapsByPosition.DropDownArrowDirection = System.Windows.Forms.RibbonArrowDirection.Left
        Me.mnuListMapsByPosition.Image = Global.My.Resources.imgMdiRibbon.ListMapsPos
        Me.mnuListMapsByPosition.LargeImage = Global.My.Resources.imgMdiRibbon.ListMapsPos
        Me.mnuListMapsByPosition.Name = "mnuListMapsByPosition"
        Me.mnuListMapsByPosition.SmallImage = Global.My.Resources.imgMdiRibbon.ListMapsPos
        resources.ApplyResources(Me.mnuListMapsByPosition, "mnuListMapsByPosition")
        '
        'RibbonSeparator20
        '
        Me.RibbonSeparator20.Name = "RibbonSeparator20"
        '
        'mnuGpxsIndex
        '
        Me.mnuGpxsIndex.DropDownArrowDirection = System.Windows.Forms.RibbonArrowDirection.Left
        Me.mnuGpxsIndex.Image = Global.My.Resources.imgMdiRibbon.GpxsIndex
        Me.mnuGpxsIndex.LargeImage = Global.My.Resources.imgMdiRibbon.GpxsIndex
        Me.mnuGpxsIndex.Name = "mnuGpxsIndex"
        Me.mnuGpxsIndex.SmallImage = Global.My.Resources.imgMdiRibbon.GpxsIndex
        resources.ApplyResources(Me.mnuGpxsIndex, "mnuGpxsIndex")
        '
        'mnuListGpxs
        '
        Me.mnuListGpxs.DropDownArrowDirection = System.Windows.Forms.RibbonArrowDirection.Left
        Me.mnuListGpxs.Image = Global.My.Resources.imgMdiRibbon.ListGpxs
        Me.mnuListGpxs.LargeImage = Global.My.Resources.imgMdiRibbon.ListGpxs
        Me.mnuListGpxs.Name = "mnuListGpxs"
        Me.mnuListGpxs.SmallImage = Global.My.Resources.imgMdiRibbon.ListGpxs
        resources.ApplyResources(Me.mnuListGpxs, "mnuListGpxs")
        '
        'mnuListGpxsByPosition
        '
        Me.mnuListGpxsByPosition.DropDownArrowDirection = System.Windows.Forms.RibbonArrowDirection.Left
        Me.mnuListGpxsByPosition.Image = Global.My.Resources.imgMdiRibbon.ListGpxsPos
        Me.mnuListGpxsByPosition.LargeImage = Global.My.Resources.imgMdiRibbon.ListGpxsPos
        Me.mnuListGpxsByPosition.Name = "mnuListGpxsByPosition"
        Me.mnuListGpxsByPosition.SmallImage = Global.My.Resources.imgMdiRibbon.ListGpxsPos
        resources.ApplyResources(Me.mnuListGpxsByPosition, "mnuListGpxsByPosition")
        '
        'mnuListOkMapDatabase
        '
        Me.mnuListOkMapDatabase.DrawDropDownIconsBar = False
        Me.mnuListOkMapDatabase.DropDownItems.Add(Me.mnuListDatum)
        Me.mnuListOkMapDatabase.DropDownItems.Add(Me.mnuListProjectionsPresets)
        Me.mnuListOkMapDatabase.DropDownItems.Add(Me.mnuListMapsServers)
        Me.mnuListOkMapDatabase.DropDownItems.Add(Me.mnuListConversionUnits)
        Me.mnuListOkMapDatabase.Image = Global.My.Resources.imgMdiRibbon.ListOkMapDB
        Me.mnuListOkMapDatabase.LargeImage = Global.My.Resources.imgMdiRibbon.ListOkMapDB
        Me.mnuListOkMapDatabase.MaxSizeMode = System.Windows.Forms.RibbonElementSizeMode.Large
        Me.mnuListOkMapDatabase.MinimumSize = New System.Drawing.Size(50, 0)
        Me.mnuListOkMapDatabase.MinSizeMode = System.Windows.Forms.RibbonElementSizeMode.Compact
        Me.mnuListOkMapDatabase.Name = "mnuListOkMapDatabase"
        Me.mnuListOkMapDatabase.SmallImage = Global.My.Resources.imgMdiRibbon.ListOkMapDB
        Me.mnuListOkMapDatabase.Style = System.Windows.Forms.RibbonButtonStyle.DropDown
        resources.ApplyResources(Me.mnuListOkMapDatabase, "mnuListOkMapDatabase")
        '
        'mnuListDatum
        '
        Me.mnuListDatum.DropDownArrowDirection = System.Windows.Forms.RibbonArrowDirection.Left
        Me.mnuListDatum.Image = Global.My.Resources.imgMdiRibbon.ListDatums
        Me.mnuListDatum.LargeImage = Global.My.Resources.imgMdiRibbon.ListDatums
        Me.mnuListDatum.Name = "mnuListDatum"
        Me.mnuListDatum.SmallImage = Global.My.Resources.imgMdiRibbon.ListDatums
        resources.ApplyResources(Me.mnuListDatum, "mnuListDatum")
        '
        'mnuListProjectionsPresets
        '
        Me.mnuListProjectionsPresets.DropDownArrowDirection = System.Windows.Forms.RibbonArrowDirection.Left
        Me.mnuListProjectionsPresets.Image = Global.My.Resources.imgMdiRibbon.ListProjectionsPresets
        Me.mnuListProjectionsPresets.LargeImage = Global.My.Resources.imgMdiRibbon.ListProjectionsPresets
        Me.mnuListProjectionsPresets.Name = "mnuListProjectionsPresets"
        Me.mnuListProjectionsPresets.SmallImage = Global.My.Resources.imgMdiRibbon.ListProjectionsPresets
        resources.ApplyResources(Me.mnuListProjectionsPresets, "mnuListProjectionsPresets")
        '
        'mnuListMapsServers
        '
        Me.mnuListMapsServers.DropDownArrowDirection = System.Windows.Forms.RibbonArrowDirection.Left
        Me.mnuListMapsServers.Image = Global.My.Resources.imgMdiRibbon.ListMapsServers
        Me.mnuListMapsServers.LargeImage = Global.My.Resources.imgMdiRibbon.ListMapsServers
        Me.mnuListMapsServers.Name = "mnuListMapsServers"
        Me.mnuListMapsServers.SmallImage = Global.My.Resources.imgMdiRibbon.ListMapsServers
        resources.ApplyResources(Me.mnuListMapsServers, "mnuListMapsServers")
        '
        'mnuListConversionUnits
        '
        Me.mnuListConversionUnits.DropDownArrowDirection = System.Windows.Forms.RibbonArrowDirection.Left
        Me.mnuListConversionUnits.Image = Global.My.Resources.imgMdiRibbon.ListConversionUnits
        Me.mnuListConversionUnits.LargeImage = Global.My.Resources.imgMdiRibbon.ListConversionUnits
    End Sub

#End Region

End Class
