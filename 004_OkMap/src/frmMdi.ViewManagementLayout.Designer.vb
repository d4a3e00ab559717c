Partial Class frmMdi
    Inherits WinForm.FormPlus

    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponentPart4()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmMdi))
        '
        'mnuListConversionUnits
        '
        Me.mnuListConversionUnits.Name = "mnuListConversionUnits"
        Me.mnuListConversionUnits.SmallImage = My.Resources.imgMdiRibbon.ListConversionUnits
        resources.ApplyResources(Me.mnuListConversionUnits, "mnuListConversionUnits")
        '
        'tabView
        '
        Me.tabView.Name = "tabView"
        Me.tabView.Panels.Add(Me.tabViewMap)
        Me.tabView.Panels.Add(Me.tabViewGpx)
        Me.tabView.Panels.Add(Me.tabViewMapFeatures)
        Me.tabView.Panels.Add(Me.tabViewVectorial)
        Me.tabView.Panels.Add(Me.tabViewGrids)
        Me.tabView.Panels.Add(Me.tabViewBounds)
        Me.tabView.Panels.Add(Me.tabViewNavigation)
        resources.ApplyResources(Me.tabView, "tabView")
        '
        'tabViewMap
        '
        Me.tabViewMap.ButtonMoreVisible = False
        Me.tabViewMap.Items.Add(Me.mnuViewNorth)
        Me.tabViewMap.Items.Add(Me.mnuViewScale)
        Me.tabViewMap.Items.Add(Me.mnuViewGeoRef)
        Me.tabViewMap.Name = "tabViewMap"
        resources.ApplyResources(Me.tabViewMap, "tabViewMap")
        '
        'mnuViewNorth
        '
        Me.mnuViewNorth.Name = "mnuViewNorth"
        resources.ApplyResources(Me.mnuViewNorth, "mnuViewNorth")
        '
        'mnuViewScale
        '
        Me.mnuViewScale.Name = "mnuViewScale"
        resources.ApplyResources(Me.mnuViewScale, "mnuViewScale")
        '
        'mnuViewGeoRef
        '
        Me.mnuViewGeoRef.Name = "mnuViewGeoRef"
        resources.ApplyResources(Me.mnuViewGeoRef, "mnuViewGeoRef")
        '
        'tabViewGpx
        '
        Me.tabViewGpx.ButtonMoreVisible = False
        Me.tabViewGpx.Items.Add(Me.mnuViewWaypoints)
        Me.tabViewGpx.Items.Add(Me.mnuViewTracks)
        Me.tabViewGpx.Items.Add(Me.mnuViewRoutes)
        Me.tabViewGpx.Items.Add(Me.mnuViewGpxLabels)
        Me.tabViewGpx.Items.Add(Me.mnuViewGpxProx)
        Me.tabViewGpx.Items.Add(Me.mnuViewTracksFeatures)
        Me.tabViewGpx.Name = "tabViewGpx"
        resources.ApplyResources(Me.tabViewGpx, "tabViewGpx")
        '
        'mnuViewWaypoints
        '
        Me.mnuViewWaypoints.Name = "mnuViewWaypoints"
        resources.ApplyResources(Me.mnuViewWaypoints, "mnuViewWaypoints")
        '
        'mnuViewTracks
        '
        Me.mnuViewTracks.Name = "mnuViewTracks"
        resources.ApplyResources(Me.mnuViewTracks, "mnuViewTracks")
        '
        'mnuViewRoutes
        '
        Me.mnuViewRoutes.Name = "mnuViewRoutes"
        resources.ApplyResources(Me.mnuViewRoutes, "mnuViewRoutes")
        '
        'mnuViewGpxLabels
        '
        Me.mnuViewGpxLabels.DrawDropDownIconsBar = False
        Me.mnuViewGpxLabels.DropDownItems.Add(Me.mnuViewWaypointsLab)
        Me.mnuViewGpxLabels.DropDownItems.Add(Me.mnuViewTracksLab)
        Me.mnuViewGpxLabels.DropDownItems.Add(Me.mnuViewRoutesLab)
        Me.mnuViewGpxLabels.Image = My.Resources.imgMdiRibbon.ViewGpxLabels
        Me.mnuViewGpxLabels.LargeImage = My.Resources.imgMdiRibbon.ViewGpxLabels
        Me.mnuViewGpxLabels.MaxSizeMode = System.Windows.Forms.RibbonElementSizeMode.Large
        Me.mnuViewGpxLabels.MinimumSize = New System.Drawing.Size(50, 0)
        Me.mnuViewGpxLabels.MinSizeMode = System.Windows.Forms.RibbonElementSizeMode.Compact
        Me.mnuViewGpxLabels.Name = "mnuViewGpxLabels"
        Me.mnuViewGpxLabels.SmallImage = My.Resources.imgMdiRibbon.ViewGpxLabels
        Me.mnuViewGpxLabels.Style = System.Windows.Forms.RibbonButtonStyle.DropDown
        resources.ApplyResources(Me.mnuViewGpxLabels, "mnuViewGpxLabels")
        '
        'mnuViewWaypointsLab
        '
        Me.mnuViewWaypointsLab.CheckedGroup = "mnuViewWaypointsLab"
        Me.mnuViewWaypointsLab.Name = "mnuViewWaypointsLab"
        resources.ApplyResources(Me.mnuViewWaypointsLab, "mnuViewWaypointsLab")
        '
        'mnuViewTracksLab
        '
        Me.mnuViewTracksLab.CheckedGroup = "mnuViewTracksLab"
        Me.mnuViewTracksLab.Name = "mnuViewTracksLab"
        resources.ApplyResources(Me.mnuViewTracksLab, "mnuViewTracksLab")
        '
        'mnuViewRoutesLab
        '
        Me.mnuViewRoutesLab.CheckedGroup = "mnuViewRoutesLab"
        Me.mnuViewRoutesLab.Name = "mnuViewRoutesLab"
        resources.ApplyResources(Me.mnuViewRoutesLab, "mnuViewRoutesLab")
        '
        'mnuViewGpxProx
        '
        Me.mnuViewGpxProx.DrawDropDownIconsBar = False
        Me.mnuViewGpxProx.DropDownItems.Add(Me.mnuViewWaypointsProxCircle)
        Me.mnuViewGpxProx.DropDownItems.Add(Me.mnuViewTracksProxCircle)
        Me.mnuViewGpxProx.DropDownItems.Add(Me.mnuViewRoutesWptProxCircle)
        Me.mnuViewGpxProx.Image = My.Resources.imgMdiRibbon.ViewGpxProx
        Me.mnuViewGpxProx.LargeImage = My.Resources.imgMdiRibbon.ViewGpxProx
        Me.mnuViewGpxProx.MaxSizeMode = System.Windows.Forms.RibbonElementSizeMode.Large
        Me.mnuViewGpxProx.MinimumSize = New System.Drawing.Size(50, 0)
        Me.mnuViewGpxProx.MinSizeMode = System.Windows.Forms.RibbonElementSizeMode.Compact
        Me.mnuViewGpxProx.Name = "mnuViewGpxProx"
        Me.mnuViewGpxProx.SmallImage = My.Resources.imgMdiRibbon.ViewGpxProx
        Me.mnuViewGpxProx.Style = System.Windows.Forms.RibbonButtonStyle.DropDown
        resources.ApplyResources(Me.mnuViewGpxProx, "mnuViewGpxProx")
        '
        'mnuViewWaypointsProxCircle
        '
        Me.mnuViewWaypointsProxCircle.CheckedGroup = "mnuViewWaypointsProxCircle"
        Me.mnuViewWaypointsProxCircle.Name = "mnuViewWaypointsProxCircle"
        resources.ApplyResources(Me.mnuViewWaypointsProxCircle, "mnuViewWaypointsProxCircle")
        '
        'mnuViewTracksProxCircle
        '
        Me.mnuViewTracksProxCircle.CheckedGroup = "mnuViewTracksProxCircle"
        Me.mnuViewTracksProxCircle.Name = "mnuViewTracksProxCircle"
        resources.ApplyResources(Me.mnuViewTracksProxCircle, "mnuViewTracksProxCircle")
        '
        'mnuViewRoutesWptProxCircle
        '
        Me.mnuViewRoutesWptProxCircle.CheckedGroup = "mnuViewRoutesWptProxCircle"
        Me.mnuViewRoutesWptProxCircle.Name = "mnuViewRoutesWptProxCircle"
        resources.ApplyResources(Me.mnuViewRoutesWptProxCircle, "mnuViewRoutesWptProxCircle")
        '
        'mnuViewTracksFeatures
        '
        Me.mnuViewTracksFeatures.DrawDropDownIconsBar = False
        Me.mnuViewTracksFeatures.DropDownItems.Add(Me.mnuViewTracksPos)
        Me.mnuViewTracksFeatures.DropDownItems.Add(Me.mnuViewTracksBands)
        Me.mnuViewTracksFeatures.DropDownItems.Add(Me.mnuViewTracksBearing)
        Me.mnuViewTracksFeatures.Image = My.Resources.imgMdiRibbon.ViewTracksFeatures
        Me.mnuViewTracksFeatures.LargeImage = My.Resources.imgMdiRibbon.ViewTracksFeatures
        Me.mnuViewTracksFeatures.MaxSizeMode = System.Windows.Forms.RibbonElementSizeMode.Large
        Me.mnuViewTracksFeatures.MinimumSize = New System.Drawing.Size(50, 0)
        Me.mnuViewTracksFeatures.MinSizeMode = System.Windows.Forms.RibbonElementSizeMode.Compact
        Me.mnuViewTracksFeatures.Name = "mnuViewTracksFeatures"
        Me.mnuViewTracksFeatures.SmallImage = My.Resources.imgMdiRibbon.ViewTracksFeatures
        Me.mnuViewTracksFeatures.Style = System.Windows.Forms.RibbonButtonStyle.DropDown
        resources.ApplyResources(Me.mnuViewTracksFeatures, "mnuViewTracksFeatures")
        '
        'mnuViewTracksPos
        '
        Me.mnuViewTracksPos.CheckedGroup = "mnuViewTracksPos"
        Me.mnuViewTracksPos.Name = "mnuViewTracksPos"
        resources.ApplyResources(Me.mnuViewTracksPos, "mnuViewTracksPos")
        '
        'mnuViewTracksBands
        '
        Me.mnuViewTracksBands.CheckedGroup = "mnuViewTracksBands"
        Me.mnuViewTracksBands.Name = "mnuViewTracksBands"
        resources.ApplyResources(Me.mnuViewTracksBands, "mnuViewTracksBands")
        '
        'mnuViewTracksBearing
        '
        Me.mnuViewTracksBearing.CheckedGroup = "mnuViewTracksBearing"
        Me.mnuViewTracksBearing.Name = "mnuViewTracksBearing"
        resources.ApplyResources(Me.mnuViewTracksBearing, "mnuViewTracksBearing")
        '
        'tabViewMapFeatures
        '
        Me.tabViewMapFeatures.ButtonMoreVisible = False
        Me.tabViewMapFeatures.Items.Add(Me.mnuViewMapIcons)
        Me.tabViewMapFeatures.Items.Add(Me.mnuViewMapComments)
        Me.tabViewMapFeatures.Items.Add(Me.RibbonSeparator22)
        Me.tabViewMapFeatures.Items.Add(Me.mnuViewToponyms)
        Me.tabViewMapFeatures.Items.Add(Me.mnuViewPhotos)
        Me.tabViewMapFeatures.Name = "tabViewMapFeatures"
        resources.ApplyResources(Me.tabViewMapFeatures, "tabViewMapFeatures")
        '
        'mnuViewMapIcons
        '
        Me.mnuViewMapIcons.Name = "mnuViewMapIcons"
        resources.ApplyResources(Me.mnuViewMapIcons, "mnuViewMapIcons")
        '
        'mnuViewMapComments
        '
        Me.mnuViewMapComments.Name = "mnuViewMapComments"
        resources.ApplyResources(Me.mnuViewMapComments, "mnuViewMapComments")
        '
        'RibbonSeparator22
        '
        Me.RibbonSeparator22.Name = "RibbonSeparator22"
        '
        'mnuViewToponyms
        '
        Me.mnuViewToponyms.Name = "mnuViewToponyms"
        resources.ApplyResources(Me.mnuViewToponyms, "mnuViewToponyms")
        '
        'mnuViewPhotos
        '
        Me.mnuViewPhotos.Name = "mnuViewPhotos"
        resources.ApplyResources(Me.mnuViewPhotos, "mnuViewPhotos")
        '
        'tabViewVectorial
        '
        Me.tabViewVectorial.ButtonMoreVisible = False
        Me.tabViewVectorial.Items.Add(Me.mnuViewVectData)
        Me.tabViewVectorial.Items.Add(Me.mnuViewVectLab)
        Me.tabViewVectorial.Name = "tabViewVectorial"
        resources.ApplyResources(Me.tabViewVectorial, "tabViewVectorial")
        '
        'mnuViewVectData
        '
        Me.mnuViewVectData.Name = "mnuViewVectData"
        resources.ApplyResources(Me.mnuViewVectData, "mnuViewVectData")
        '
        'mnuViewVectLab
        '
        Me.mnuViewVectLab.Name = "mnuViewVectLab"
        resources.ApplyResources(Me.mnuViewVectLab, "mnuViewVectLab")
        '
        'tabViewGrids
        '
        Me.tabViewGrids.ButtonMoreVisible = False
        Me.tabViewGrids.Items.Add(Me.mnuViewGridLatLon)
        Me.tabViewGrids.Items.Add(Me.mnuViewGridLatLonSub)
        Me.tabViewGrids.Items.Add(Me.mnuViewGridLatLonLab)
        Me.tabViewGrids.Items.Add(Me.RibbonSeparator23)
        Me.tabViewGrids.Items.Add(Me.mnuViewGridMet)
        Me.tabViewGrids.Items.Add(Me.mnuViewGridMetSub)
        Me.tabViewGrids.Items.Add(Me.mnuViewGridMetLab)
        Me.tabViewGrids.Name = "tabViewGrids"
        resources.ApplyResources(Me.tabViewGrids, "tabViewGrids")
        '
        'mnuViewGridLatLon
        '
        Me.mnuViewGridLatLon.Name = "mnuViewGridLatLon"
        resources.ApplyResources(Me.mnuViewGridLatLon, "mnuViewGridLatLon")
        '
        'mnuViewGridLatLonSub
        '
        Me.mnuViewGridLatLonSub.Name = "mnuViewGridLatLonSub"
        resources.ApplyResources(Me.mnuViewGridLatLonSub, "mnuViewGridLatLonSub")
        '
        'mnuViewGridLatLonLab
        '
        Me.mnuViewGridLatLonLab.Name = "mnuViewGridLatLonLab"
        resources.ApplyResources(Me.mnuViewGridLatLonLab, "mnuViewGridLatLonLab")
        '
        'RibbonSeparator23
        '
        Me.RibbonSeparator23.Name = "RibbonSeparator23"
        '
        'mnuViewGridMet
        '
        Me.mnuViewGridMet.Name = "mnuViewGridMet"
        resources.ApplyResources(Me.mnuViewGridMet, "mnuViewGridMet")
        '
        'mnuViewGridMetSub
        '
        Me.mnuViewGridMetSub.Name = "mnuViewGridMetSub"
        resources.ApplyResources(Me.mnuViewGridMetSub, "mnuViewGridMetSub")
        '
        'mnuViewGridMetLab
        '
        Me.mnuViewGridMetLab.Name = "mnuViewGridMetLab"
        resources.ApplyResources(Me.mnuViewGridMetLab, "mnuViewGridMetLab")
        '
        'tabViewBounds
        '
        Me.tabViewBounds.ButtonMoreVisible = False
        Me.tabViewBounds.Items.Add(Me.mnuViewBounds)
        Me.tabViewBounds.Name = "tabViewBounds"
        resources.ApplyResources(Me.tabViewBounds, "tabViewBounds")
        '
        'mnuViewBounds
        '
        Me.mnuViewBounds.DrawDropDownIconsBar = False
        Me.mnuViewBounds.DropDownItems.Add(Me.mnuViewMapsBounds)
        Me.mnuViewBounds.DropDownItems.Add(Me.mnuViewMapsLab)
        Me.mnuViewBounds.DropDownItems.Add(Me.RibbonSeparator24)
        Me.mnuViewBounds.DropDownItems.Add(Me.mnuViewWptTrkRteBounds)
        Me.mnuViewBounds.DropDownItems.Add(Me.mnuViewWptTrkRteLab)
        Me.mnuViewBounds.DropDownItems.Add(Me.RibbonSeparator59)
        Me.mnuViewBounds.DropDownItems.Add(Me.mnuViewDemBounds)
        Me.mnuViewBounds.DropDownItems.Add(Me.mnuViewDemLab)
        Me.mnuViewBounds.Image = My.Resources.imgMdiRibbon.ViewBounds
        Me.mnuViewBounds.LargeImage = My.Resources.imgMdiRibbon.ViewBounds
        Me.mnuViewBounds.MaxSizeMode = System.Windows.Forms.RibbonElementSizeMode.Large
        Me.mnuViewBounds.MinimumSize = New System.Drawing.Size(50, 0)
        Me.mnuViewBounds.MinSizeMode = System.Windows.Forms.RibbonElementSizeMode.Compact
        Me.mnuViewBounds.Name = "mnuViewBounds"
        Me.mnuViewBounds.SmallImage = My.Resources.imgMdiRibbon.ViewBounds
        Me.mnuViewBounds.Style = System.Windows.Forms.RibbonButtonStyle.DropDown
        resources.ApplyResources(Me.mnuViewBounds, "mnuViewBounds")
        '
        'mnuViewMapsBounds
        '
        Me.mnuViewMapsBounds.CheckedGroup = "mnuViewMapsBounds"
        Me.mnuViewMapsBounds.Name = "mnuViewMapsBounds"
        resources.ApplyResources(Me.mnuViewMapsBounds, "mnuViewMapsBounds")
        '
        'mnuViewMapsLab
        '
        Me.mnuViewMapsLab.CheckedGroup = "mnuViewMapsLab"
        Me.mnuViewMapsLab.Name = "mnuViewMapsLab"
        resources.ApplyResources(Me.mnuViewMapsLab, "mnuViewMapsLab")
        '
        'RibbonSeparator24
        '
        Me.RibbonSeparator24.Name = "RibbonSeparator24"
        '
        'mnuViewWptTrkRteBounds
        '
        Me.mnuViewWptTrkRteBounds.CheckedGroup = "mnuViewWptTrkRteBounds"
        Me.mnuViewWptTrkRteBounds.Name = "mnuViewWptTrkRteBounds"
        resources.ApplyResources(Me.mnuViewWptTrkRteBounds, "mnuViewWptTrkRteBounds")
        '
        'mnuViewWptTrkRteLab
        '
        Me.mnuViewWptTrkRteLab.CheckedGroup = "mnuViewWptTrkRteLab"
        Me.mnuViewWptTrkRteLab.Name = "mnuViewWptTrkRteLab"
        resources.ApplyResources(Me.mnuViewWptTrkRteLab, "mnuViewWptTrkRteLab")
        '
        'RibbonSeparator59
        '
        Me.RibbonSeparator59.Name = "RibbonSeparator59"
        '
        'mnuViewDemBounds
        '
        Me.mnuViewDemBounds.CheckedGroup = "mnuViewDemBounds"
        Me.mnuViewDemBounds.Name = "mnuViewDemBounds"
        resources.ApplyResources(Me.mnuViewDemBounds, "mnuViewDemBounds")
        '
        'mnuViewDemLab
        '
        Me.mnuViewDemLab.CheckedGroup = "mnuViewDemLab"
        Me.mnuViewDemLab.Name = "mnuViewDemLab"
        resources.ApplyResources(Me.mnuViewDemLab, "mnuViewDemLab")
        '
        'tabViewNavigation
        '
        Me.tabViewNavigation.ButtonMoreVisible = False
        Me.tabViewNavigation.Items.Add(Me.mnuViewNav)
        Me.tabViewNavigation.Name = "tabViewNavigation"
        resources.ApplyResources(Me.tabViewNavigation, "tabViewNavigation")
        '
        'mnuViewNav
        '
        Me.mnuViewNav.DrawDropDownIconsBar = False
        Me.mnuViewNav.DropDownItems.Add(Me.mnuViewNavProxCircle)
        Me.mnuViewNav.DropDownItems.Add(Me.mnuViewNavBearing)
        Me.mnuViewNav.Image = My.Resources.imgMdiRibbon.ViewNav
        Me.mnuViewNav.LargeImage = My.Resources.imgMdiRibbon.ViewNav
        Me.mnuViewNav.MaxSizeMode = System.Windows.Forms.RibbonElementSizeMode.Large
        Me.mnuViewNav.MinimumSize = New System.Drawing.Size(50, 0)
        Me.mnuViewNav.MinSizeMode = System.Windows.Forms.RibbonElementSizeMode.Compact
        Me.mnuViewNav.Name = "mnuViewNav"
        Me.mnuViewNav.SmallImage = My.Resources.imgMdiRibbon.ViewNav
        Me.mnuViewNav.Style = System.Windows.Forms.RibbonButtonStyle.DropDown
        resources.ApplyResources(Me.mnuViewNav, "mnuViewNav")
        '
        'mnuViewNavProxCircle
        '
        Me.mnuViewNavProxCircle.CheckedGroup = "mnuViewNavProxCircle"
        Me.mnuViewNavProxCircle.Name = "mnuViewNavProxCircle"
        resources.ApplyResources(Me.mnuViewNavProxCircle, "mnuViewNavProxCircle")
        '
        'mnuViewNavBearing
        '
        Me.mnuViewNavBearing.CheckedGroup = "mnuViewNavBearing"
        Me.mnuViewNavBearing.Name = "mnuViewNavBearing"
        resources.ApplyResources(Me.mnuViewNavBearing, "mnuViewNavBearing")
        '
        'tabManagement
        '
        Me.tabManagement.Name = "tabManagement"
        Me.tabManagement.Panels.Add(Me.tabManagementMap)
        Me.tabManagement.Panels.Add(Me.tabManagementImportExportVect)
        Me.tabManagement.Panels.Add(Me.tabManagementGpx)
        resources.ApplyResources(Me.tabManagement, "tabManagement")
        '
        'tabManagementMap
        '
        Me.tabManagementMap.ButtonMoreVisible = False
        Me.tabManagementMap.Items.Add(Me.mnuMapManage)
        Me.tabManagementMap.Items.Add(Me.mnuMapInfo)
        Me.tabManagementMap.Items.Add(Me.RibbonSeparator25)
        Me.tabManagementMap.Items.Add(Me.mnuMapModify)
        Me.tabManagementMap.Items.Add(Me.mnuMapModifyGridParam)
        Me.tabManagementMap.Items.Add(Me.mnuMapModifyInfoParam)
        Me.tabManagementMap.Items.Add(Me.RibbonSeparator26)
        Me.tabManagementMap.Items.Add(Me.mnuMapDownloadDemFiles)
        Me.tabManagementMap.Items.Add(Me.RibbonSeparator27)
        Me.tabManagementMap.Items.Add(Me.mnuMapListThemes)
        Me.tabManagementMap.Items.Add(Me.mnuMapVectChangeTheme)
        Me.tabManagementMap.Items.Add(Me.mnuMapCreateContourLines)
        Me.tabManagementMap.Name = "tabManagementMap"
        resources.ApplyResources(Me.tabManagementMap, "tabManagementMap")
        '
        'mnuMapManage
        '
        Me.mnuMapManage.DrawDropDownIconsBar = False
        Me.mnuMapManage.DropDownItems.Add(Me.mnuMapTiling)
        Me.mnuMapManage.DropDownItems.Add(Me.mnuMapRotate)
        Me.mnuMapManage.DropDownItems.Add(Me.mnuMapCrop)
        Me.mnuMapManage.DropDownItems.Add(Me.mnuMapResize)
        Me.mnuMapManage.DropDownItems.Add(Me.mnuMapWarp)
        Me.mnuMapManage.DropDownItems.Add(Me.mnuMapMerge)
        Me.mnuMapManage.Image = My.Resources.imgMdiRibbon.MapModify
        Me.mnuMapManage.LargeImage = My.Resources.imgMdiRibbon.MapModify
        Me.mnuMapManage.MaxSizeMode = System.Windows.Forms.RibbonElementSizeMode.Large
        Me.mnuMapManage.MinimumSize = New System.Drawing.Size(50, 0)
        Me.mnuMapManage.MinSizeMode = System.Windows.Forms.RibbonElementSizeMode.Compact
        Me.mnuMapManage.Name = "mnuMapManage"
        Me.mnuMapManage.SmallImage = My.Resources.imgMdiRibbon.MapModify
        Me.mnuMapManage.Style = System.Windows.Forms.RibbonButtonStyle.DropDown
        resources.ApplyResources(Me.mnuMapManage, "mnuMapManage")
        '
        'mnuMapTiling
        '
        Me.mnuMapTiling.DropDownArrowDirection = System.Windows.Forms.RibbonArrowDirection.Left
        Me.mnuMapTiling.Image = My.Resources.imgMdiRibbon.MapTiling
        Me.mnuMapTiling.LargeImage = My.Resources.imgMdiRibbon.MapTiling
        Me.mnuMapTiling.Name = "mnuMapTiling"
        Me.mnuMapTiling.SmallImage = My.Resources.imgMdiRibbon.MapTiling
        resources.ApplyResources(Me.mnuMapTiling, "mnuMapTiling")
        '
        'mnuMapRotate
        '
        Me.mnuMapRotate.DropDownArrowDirection = System.Windows.Forms.RibbonArrowDirection.Left
        Me.mnuMapRotate.Image = My.Resources.imgMdiRibbon.MapOrientate
        Me.mnuMapRotate.LargeImage = My.Resources.imgMdiRibbon.MapOrientate
        Me.mnuMapRotate.Name = "mnuMapRotate"
        Me.mnuMapRotate.SmallImage = My.Resources.imgMdiRibbon.MapOrientate
        resources.ApplyResources(Me.mnuMapRotate, "mnuMapRotate")
        '
        'mnuMapCrop
        '
        Me.mnuMapCrop.DropDownArrowDirection = System.Windows.Forms.RibbonArrowDirection.Left
        Me.mnuMapCrop.Image = My.Resources.imgMdiRibbon.MapCrop
        Me.mnuMapCrop.LargeImage = My.Resources.imgMdiRibbon.MapCrop
        Me.mnuMapCrop.Name = "mnuMapCrop"
        Me.mnuMapCrop.SmallImage = My.Resources.imgMdiRibbon.MapCrop
        resources.ApplyResources(Me.mnuMapCrop, "mnuMapCrop")
        '
        'mnuMapResize
        '
        Me.mnuMapResize.DropDownArrowDirection = System.Windows.Forms.RibbonArrowDirection.Left
        Me.mnuMapResize.Image = My.Resources.imgMdiRibbon.MapResize
        Me.mnuMapResize.LargeImage = My.Resources.imgMdiRibbon.MapResize
        Me.mnuMapResize.Name = "mnuMapResize"
        Me.mnuMapResize.SmallImage = My.Resources.imgMdiRibbon.MapResize
        resources.ApplyResources(Me.mnuMapResize, "mnuMapResize")
        '
        'mnuMapWarp
        '
        Me.mnuMapWarp.DropDownArrowDirection = System.Windows.Forms.RibbonArrowDirection.Left
        Me.mnuMapWarp.Image = My.Resources.imgMdiRibbon.MapWarp
        Me.mnuMapWarp.LargeImage = My.Resources.imgMdiRibbon.MapWarp
        Me.mnuMapWarp.Name = "mnuMapWarp"
        Me.mnuMapWarp.SmallImage = My.Resources.imgMdiRibbon.MapWarp
        resources.ApplyResources(Me.mnuMapWarp, "mnuMapWarp")
        '
        'mnuMapMerge
        '
        Me.mnuMapMerge.DropDownArrowDirection = System.Windows.Forms.RibbonArrowDirection.Left
        Me.mnuMapMerge.Image = My.Resources.imgMdiRibbon.MapMerge
        Me.mnuMapMerge.LargeImage = My.Resources.imgMdiRibbon.MapMerge
        Me.mnuMapMerge.Name = "mnuMapMerge"
        Me.mnuMapMerge.SmallImage = My.Resources.imgMdiRibbon.MapMerge
        resources.ApplyResources(Me.mnuMapMerge, "mnuMapMerge")
        '
        'mnuMapInfo
        '
        Me.mnuMapInfo.Image = My.Resources.imgMdiRibbon.MapInfo
        Me.mnuMapInfo.LargeImage = My.Resources.imgMdiRibbon.MapInfo
        Me.mnuMapInfo.MaxSizeMode = System.Windows.Forms.RibbonElementSizeMode.Large
        Me.mnuMapInfo.MinimumSize = New System.Drawing.Size(50, 0)
        Me.mnuMapInfo.MinSizeMode = System.Windows.Forms.RibbonElementSizeMode.Compact
        Me.mnuMapInfo.Name = "mnuMapInfo"
        Me.mnuMapInfo.SmallImage = My.Resources.imgMdiRibbon.MapInfo
        resources.ApplyResources(Me.mnuMapInfo, "mnuMapInfo")
        '
        'RibbonSeparator25
        '
        Me.RibbonSeparator25.Name = "RibbonSeparator25"
        '
        'mnuMapModify
        '
        Me.mnuMapModify.Image = My.Resources.imgMdiRibbon.ModifyMap
        Me.mnuMapModify.LargeImage = My.Resources.imgMdiRibbon.ModifyMap
        Me.mnuMapModify.MaxSizeMode = System.Windows.Forms.RibbonElementSizeMode.Large
        Me.mnuMapModify.MinimumSize = New System.Drawing.Size(50, 0)
        Me.mnuMapModify.MinSizeMode = System.Windows.Forms.RibbonElementSizeMode.Compact
        Me.mnuMapModify.Name = "mnuMapModify"
        Me.mnuMapModify.SmallImage = My.Resources.imgMdiRibbon.ModifyMap
        resources.ApplyResources(Me.mnuMapModify, "mnuMapModify")
        '
        'mnuMapModifyGridParam
        '
        Me.mnuMapModifyGridParam.Image = My.Resources.imgMdiRibbon.ModifyGrid
        Me.mnuMapModifyGridParam.LargeImage = My.Resources.imgMdiRibbon.ModifyGrid
        Me.mnuMapModifyGridParam.MaxSizeMode = System.Windows.Forms.RibbonElementSizeMode.Medium
        Me.mnuMapModifyGridParam.MinSizeMode = System.Windows.Forms.RibbonElementSizeMode.Compact
        Me.mnuMapModifyGridParam.Name = "mnuMapModifyGridParam"
        Me.mnuMapModifyGridParam.SmallImage = My.Resources.imgMdiRibbon.ModifyGrid
        resources.ApplyResources(Me.mnuMapModifyGridParam, "mnuMapModifyGridParam")
        '
        'mnuMapModifyInfoParam
        '
        Me.mnuMapModifyInfoParam.Image = My.Resources.imgMdiRibbon.ModifyInfo
        Me.mnuMapModifyInfoParam.LargeImage = My.Resources.imgMdiRibbon.ModifyInfo
        Me.mnuMapModifyInfoParam.MaxSizeMode = System.Windows.Forms.RibbonElementSizeMode.Medium
        Me.mnuMapModifyInfoParam.MinSizeMode = System.Windows.Forms.RibbonElementSizeMode.Compact
        Me.mnuMapModifyInfoParam.Name = "mnuMapModifyInfoParam"
        Me.mnuMapModifyInfoParam.SmallImage = My.Resources.imgMdiRibbon.ModifyInfo
        resources.ApplyResources(Me.mnuMapModifyInfoParam, "mnuMapModifyInfoParam")
        '
        'RibbonSeparator26
        '
        Me.RibbonSeparator26.Name = "RibbonSeparator26"
        '
        'mnuMapDownloadDemFiles
        '
        Me.mnuMapDownloadDemFiles.Image = My.Resources.imgMdiRibbon.MapDownloadDem
        Me.mnuMapDownloadDemFiles.LargeImage = My.Resources.imgMdiRibbon.MapDownloadDem
        Me.mnuMapDownloadDemFiles.MaxSizeMode = System.Windows.Forms.RibbonElementSizeMode.Large
        Me.mnuMapDownloadDemFiles.MinimumSize = New System.Drawing.Size(50, 0)
        Me.mnuMapDownloadDemFiles.MinSizeMode = System.Windows.Forms.RibbonElementSizeMode.Compact
        Me.mnuMapDownloadDemFiles.Name = "mnuMapDownloadDemFiles"
        Me.mnuMapDownloadDemFiles.SmallImage = My.Resources.imgMdiRibbon.MapDownloadDem
        resources.ApplyResources(Me.mnuMapDownloadDemFiles, "mnuMapDownloadDemFiles")
        '
        'RibbonSeparator27
        '
        Me.RibbonSeparator27.Name = "RibbonSeparator27"
        '
        'mnuMapListThemes
        '
        Me.mnuMapListThemes.Image = My.Resources.imgMdiRibbon.MapListThemes
        Me.mnuMapListThemes.LargeImage = My.Resources.imgMdiRibbon.MapListThemes
        Me.mnuMapListThemes.MaxSizeMode = System.Windows.Forms.RibbonElementSizeMode.Large
        Me.mnuMapListThemes.MinimumSize = New System.Drawing.Size(50, 0)
        Me.mnuMapListThemes.MinSizeMode = System.Windows.Forms.RibbonElementSizeMode.Compact
        Me.mnuMapListThemes.Name = "mnuMapListThemes"
        Me.mnuMapListThemes.SmallImage = My.Resources.imgMdiRibbon.MapListThemes
        resources.ApplyResources(Me.mnuMapListThemes, "mnuMapListThemes")
        '
        'mnuMapVectChangeTheme
        '
        Me.mnuMapVectChangeTheme.Image = My.Resources.imgMdiRibbon.MapChangeTheme
        Me.mnuMapVectChangeTheme.LargeImage = My.Resources.imgMdiRibbon.MapChangeTheme
        Me.mnuMapVectChangeTheme.MaxSizeMode = System.Windows.Forms.RibbonElementSizeMode.Medium
        Me.mnuMapVectChangeTheme.MinSizeMode = System.Windows.Forms.RibbonElementSizeMode.Compact
        Me.mnuMapVectChangeTheme.Name = "mnuMapVectChangeTheme"
        Me.mnuMapVectChangeTheme.SmallImage = My.Resources.imgMdiRibbon.MapChangeTheme
        resources.ApplyResources(Me.mnuMapVectChangeTheme, "mnuMapVectChangeTheme")
        '
        'mnuMapCreateContourLines
        '
        Me.mnuMapCreateContourLines.Image = My.Resources.imgMdiRibbon.MapContourLines
        Me.mnuMapCreateContourLines.LargeImage = My.Resources.imgMdiRibbon.MapContourLines
        Me.mnuMapCreateContourLines.MaxSizeMode = System.Windows.Forms.RibbonElementSizeMode.Medium
        Me.mnuMapCreateContourLines.MinSizeMode = System.Windows.Forms.RibbonElementSizeMode.Compact
        Me.mnuMapCreateContourLines.Name = "mnuMapCreateContourLines"
        Me.mnuMapCreateContourLines.SmallImage = My.Resources.imgMdiRibbon.MapContourLines
        resources.ApplyResources(Me.mnuMapCreateContourLines, "mnuMapCreateContourLines")
        '
        'tabManagementImportExportVect
        '
        Me.tabManagementImportExportVect.ButtonMoreVisible = False
        Me.tabManagementImportExportVect.Items.Add(Me.mnuImport)
        Me.tabManagementImportExportVect.Items.Add(Me.mnuExport)
        Me.tabManagementImportExportVect.Name = "tabManagementImportExportVect"
        resources.ApplyResources(Me.tabManagementImportExportVect, "tabManagementImportExportVect")
        '
        'mnuImport
        '
        Me.mnuImport.DrawDropDownIconsBar = False
        Me.mnuImport.DropDownItems.Add(Me.mnuImportVect)
        Me.mnuImport.DropDownItems.Add(Me.mnuImportDownloadOSMData)
        Me.mnuImport.Image = My.Resources.imgMdiRibbon.Import
        Me.mnuImport.LargeImage = My.Resources.imgMdiRibbon.Import
        Me.mnuImport.MaxSizeMode = System.Windows.Forms.RibbonElementSizeMode.Large
        Me.mnuImport.MinimumSize = New System.Drawing.Size(50, 0)
        Me.mnuImport.MinSizeMode = System.Windows.Forms.RibbonElementSizeMode.Compact
        Me.mnuImport.Name = "mnuImport"
        Me.mnuImport.SmallImage = My.Resources.imgMdiRibbon.Import
        Me.mnuImport.Style = System.Windows.Forms.RibbonButtonStyle.DropDown
        resources.ApplyResources(Me.mnuImport, "mnuImport")
        '
        'mnuImportVect
        '
        Me.mnuImportVect.DropDownArrowDirection = System.Windows.Forms.RibbonArrowDirection.Left
        Me.mnuImportVect.Image = My.Resources.imgMdiRibbon.ImportVect
        Me.mnuImportVect.LargeImage = My.Resources.imgMdiRibbon.ImportVect
        Me.mnuImportVect.MaxSizeMode = System.Windows.Forms.RibbonElementSizeMode.Medium
        Me.mnuImportVect.MinSizeMode = System.Windows.Forms.RibbonElementSizeMode.Compact
        Me.mnuImportVect.Name = "mnuImportVect"
        Me.mnuImportVect.SmallImage = My.Resources.imgMdiRibbon.ImportVect
        resources.ApplyResources(Me.mnuImportVect, "mnuImportVect")
        '
        'mnuImportDownloadOSMData
        '
        Me.mnuImportDownloadOSMData.DropDownArrowDirection = System.Windows.Forms.RibbonArrowDirection.Left
        Me.mnuImportDownloadOSMData.Image = My.Resources.imgMdiRibbon.ImportDownloadOSM
        Me.mnuImportDownloadOSMData.LargeImage = My.Resources.imgMdiRibbon.ImportDownloadOSM
        Me.mnuImportDownloadOSMData.MaxSizeMode = System.Windows.Forms.RibbonElementSizeMode.Medium
        Me.mnuImportDownloadOSMData.MinSizeMode = System.Windows.Forms.RibbonElementSizeMode.Compact
        Me.mnuImportDownloadOSMData.Name = "mnuImportDownloadOSMData"
        Me.mnuImportDownloadOSMData.SmallImage = My.Resources.imgMdiRibbon.ImportDownloadOSM
        resources.ApplyResources(Me.mnuImportDownloadOSMData, "mnuImportDownloadOSMData")
        '
        'mnuExport
        '
        Me.mnuExport.DrawDropDownIconsBar = False
        Me.mnuExport.DropDownItems.Add(Me.mnuExportVect)
        Me.mnuExport.DropDownItems.Add(Me.mnuExportShp)
        Me.mnuExport.Image = My.Resources.imgMdiRibbon.Export
        Me.mnuExport.LargeImage = My.Resources.imgMdiRibbon.Export
        Me.mnuExport.MaxSizeMode = System.Windows.Forms.RibbonElementSizeMode.Large
        Me.mnuExport.MinimumSize = New System.Drawing.Size(50, 0)
        Me.mnuExport.MinSizeMode = System.Windows.Forms.RibbonElementSizeMode.Compact
        Me.mnuExport.Name = "mnuExport"
        Me.mnuExport.SmallImage = My.Resources.imgMdiRibbon.Export
        Me.mnuExport.Style = System.Windows.Forms.RibbonButtonStyle.DropDown
        resources.ApplyResources(Me.mnuExport, "mnuExport")
        '
        'mnuExportVect
        '
        Me.mnuExportVect.DropDownArrowDirection = System.Windows.Forms.RibbonArrowDirection.Left
        Me.mnuExportVect.Image = My.Resources.imgMdiRibbon.ExportVect
        Me.mnuExportVect.LargeImage = My.Resources.imgMdiRibbon.ExportVect
        Me.mnuExportVect.MaxSizeMode = System.Windows.Forms.RibbonElementSizeMode.Medium
        Me.mnuExportVect.MinSizeMode = System.Windows.Forms.RibbonElementSizeMode.Compact
        Me.mnuExportVect.Name = "mnuExportVect"
        Me.mnuExportVect.SmallImage = My.Resources.imgMdiRibbon.ExportVect
        resources.ApplyResources(Me.mnuExportVect, "mnuExportVect")
        '
        'mnuExportShp
        '
        Me.mnuExportShp.DropDownArrowDirection = System.Windows.Forms.RibbonArrowDirection.Left
        Me.mnuExportShp.Image = My.Resources.imgMdiRibbon.ExportShp
        Me.mnuExportShp.LargeImage = My.Resources.imgMdiRibbon.ExportShp
        Me.mnuExportShp.MaxSizeMode = System.Windows.Forms.RibbonElementSizeMode.Medium
        Me.mnuExportShp.MinSizeMode = System.Windows.Forms.RibbonElementSizeMode.Compact
        Me.mnuExportShp.Name = "mnuExportShp"
        Me.mnuExportShp.SmallImage = My.Resources.imgMdiRibbon.ExportShp
        resources.ApplyResources(Me.mnuExportShp, "mnuExportShp")
        '
        'tabManagementGpx
        '
        Me.tabManagementGpx.ButtonMoreVisible = False
        Me.tabManagementGpx.Items.Add(Me.mnuGpxTracksStatistics)
        Me.tabManagementGpx.Items.Add(Me.mnuGpxTracksPerformance)
        Me.tabManagementGpx.Items.Add(Me.RibbonSeparator28)
        Me.tabManagementGpx.Items.Add(Me.mnuGpxDownloadOSMWpt)
        Me.tabManagementGpx.Items.Add(Me.mnuGpxTrackGen)
        Me.tabManagementGpx.Items.Add(Me.RibbonSeparator60)
        Me.tabManagementGpx.Items.Add(Me.mnuGpxCopySelectedGpx)
        Me.tabManagementGpx.Items.Add(Me.mnuGpxMoveSelectedGpx)
        Me.tabManagementGpx.Items.Add(Me.RibbonSeparator29)
        Me.tabManagementGpx.Items.Add(Me.mnuGpxAllColorTrk)
        Me.tabManagementGpx.Items.Add(Me.mnuGpxAllColorRte)
        Me.tabManagementGpx.Items.Add(Me.RibbonSeparator30)
        Me.tabManagementGpx.Items.Add(Me.mnuGpxUndo)
        Me.tabManagementGpx.Items.Add(Me.mnuGpxRedo)
        Me.tabManagementGpx.Items.Add(Me.RibbonSeparator31)
        Me.tabManagementGpx.Items.Add(Me.mnuGpxConversions)
        Me.tabManagementGpx.Name = "tabManagementGpx"
        resources.ApplyResources(Me.tabManagementGpx, "tabManagementGpx")
        '
        'mnuGpxTracksStatistics
        '
        Me.mnuGpxTracksStatistics.Image = My.Resources.imgMdiRibbon.GpxTracksStatistics
        Me.mnuGpxTracksStatistics.LargeImage = My.Resources.imgMdiRibbon.GpxTracksStatistics
        Me.mnuGpxTracksStatistics.MaxSizeMode = System.Windows.Forms.RibbonElementSizeMode.Large
        Me.mnuGpxTracksStatistics.MinimumSize = New System.Drawing.Size(50, 0)
        Me.mnuGpxTracksStatistics.MinSizeMode = System.Windows.Forms.RibbonElementSizeMode.Compact
        Me.mnuGpxTracksStatistics.Name = "mnuGpxTracksStatistics"
        Me.mnuGpxTracksStatistics.SmallImage = My.Resources.imgMdiRibbon.GpxTracksStatistics
        resources.ApplyResources(Me.mnuGpxTracksStatistics, "mnuGpxTracksStatistics")
        '
        'mnuGpxTracksPerformance
        '
        Me.mnuGpxTracksPerformance.Image = My.Resources.imgMdiRibbon.GpxTracksPerformance
        Me.mnuGpxTracksPerformance.LargeImage = My.Resources.imgMdiRibbon.GpxTracksPerformance
        Me.mnuGpxTracksPerformance.MaxSizeMode = System.Windows.Forms.RibbonElementSizeMode.Large
        Me.mnuGpxTracksPerformance.MinimumSize = New System.Drawing.Size(50, 0)
        Me.mnuGpxTracksPerformance.MinSizeMode = System.Windows.Forms.RibbonElementSizeMode.Compact
        Me.mnuGpxTracksPerformance.Name = "mnuGpxTracksPerformance"
        Me.mnuGpxTracksPerformance.SmallImage = My.Resources.imgMdiRibbon.GpxTracksPerformance
        resources.ApplyResources(Me.mnuGpxTracksPerformance, "mnuGpxTracksPerformance")
        '
        'RibbonSeparator28
        '
        Me.RibbonSeparator28.Name = "RibbonSeparator28"
        '
        'mnuGpxDownloadOSMWpt
        '
        Me.mnuGpxDownloadOSMWpt.Image = My.Resources.imgMdiRibbon.GpxDownloadOSMWpt
        Me.mnuGpxDownloadOSMWpt.LargeImage = My.Resources.imgMdiRibbon.GpxDownloadOSMWpt
        Me.mnuGpxDownloadOSMWpt.MaxSizeMode = System.Windows.Forms.RibbonElementSizeMode.Medium
        Me.mnuGpxDownloadOSMWpt.MinSizeMode = System.Windows.Forms.RibbonElementSizeMode.Compact
        Me.mnuGpxDownloadOSMWpt.Name = "mnuGpxDownloadOSMWpt"
        Me.mnuGpxDownloadOSMWpt.SmallImage = My.Resources.imgMdiRibbon.GpxDownloadOSMWpt
        resources.ApplyResources(Me.mnuGpxDownloadOSMWpt, "mnuGpxDownloadOSMWpt")
        '
        'mnuGpxTrackGen
        '
        Me.mnuGpxTrackGen.Image = My.Resources.imgMdiRibbon.GpxTrackGen
        Me.mnuGpxTrackGen.LargeImage = My.Resources.imgMdiRibbon.GpxTrackGen
        Me.mnuGpxTrackGen.MaxSizeMode = System.Windows.Forms.RibbonElementSizeMode.Medium
        Me.mnuGpxTrackGen.MinSizeMode = System.Windows.Forms.RibbonElementSizeMode.Compact
        Me.mnuGpxTrackGen.Name = "mnuGpxTrackGen"
        Me.mnuGpxTrackGen.SmallImage = My.Resources.imgMdiRibbon.GpxTrackGen
        resources.ApplyResources(Me.mnuGpxTrackGen, "mnuGpxTrackGen")
        '
        'RibbonSeparator60
        '
        Me.RibbonSeparator60.Name = "RibbonSeparator60"
        '
        'mnuGpxCopySelectedGpx
        '
        Me.mnuGpxCopySelectedGpx.Image = My.Resources.imgMdiRibbon.GpxCopySelGpx
        Me.mnuGpxCopySelectedGpx.LargeImage = My.Resources.imgMdiRibbon.GpxCopySelGpx
        Me.mnuGpxCopySelectedGpx.MaxSizeMode = System.Windows.Forms.RibbonElementSizeMode.Medium
        Me.mnuGpxCopySelectedGpx.MinSizeMode = System.Windows.Forms.RibbonElementSizeMode.Compact
        Me.mnuGpxCopySelectedGpx.Name = "mnuGpxCopySelectedGpx"
        Me.mnuGpxCopySelectedGpx.SmallImage = My.Resources.imgMdiRibbon.GpxCopySelGpx
        resources.ApplyResources(Me.mnuGpxCopySelectedGpx, "mnuGpxCopySelectedGpx")
        '
        'mnuGpxMoveSelectedGpx
        '
        Me.mnuGpxMoveSelectedGpx.Image = My.Resources.imgMdiRibbon.GpxMoveSelGpx
        Me.mnuGpxMoveSelectedGpx.LargeImage = My.Resources.imgMdiRibbon.GpxMoveSelGpx
        Me.mnuGpxMoveSelectedGpx.MaxSizeMode = System.Windows.Forms.RibbonElementSizeMode.Medium
        Me.mnuGpxMoveSelectedGpx.MinSizeMode = System.Windows.Forms.RibbonElementSizeMode.Compact
        Me.mnuGpxMoveSelectedGpx.Name = "mnuGpxMoveSelectedGpx"
        Me.mnuGpxMoveSelectedGpx.SmallImage = My.Resources.imgMdiRibbon.GpxMoveSelGpx
        resources.ApplyResources(Me.mnuGpxMoveSelectedGpx, "mnuGpxMoveSelectedGpx")
        '
        'RibbonSeparator29
        '
        Me.RibbonSeparator29.Name = "RibbonSeparator29"
        '
        'mnuGpxAllColorTrk
        '
        Me.mnuGpxAllColorTrk.Image = My.Resources.imgMdiRibbon.GpxColorTrk
        Me.mnuGpxAllColorTrk.LargeImage = My.Resources.imgMdiRibbon.GpxColorTrk
        Me.mnuGpxAllColorTrk.MaxSizeMode = System.Windows.Forms.RibbonElementSizeMode.Medium
        Me.mnuGpxAllColorTrk.MinSizeMode = System.Windows.Forms.RibbonElementSizeMode.Compact
        Me.mnuGpxAllColorTrk.Name = "mnuGpxAllColorTrk"
        Me.mnuGpxAllColorTrk.SmallImage = My.Resources.imgMdiRibbon.GpxColorTrk
        resources.ApplyResources(Me.mnuGpxAllColorTrk, "mnuGpxAllColorTrk")
        '
        'mnuGpxAllColorRte
        '
        Me.mnuGpxAllColorRte.Image = My.Resources.imgMdiRibbon.GpxColorRou
        Me.mnuGpxAllColorRte.LargeImage = My.Resources.imgMdiRibbon.GpxColorRou
        Me.mnuGpxAllColorRte.MaxSizeMode = System.Windows.Forms.RibbonElementSizeMode.Medium
        Me.mnuGpxAllColorRte.MinSizeMode = System.Windows.Forms.RibbonElementSizeMode.Compact
        Me.mnuGpxAllColorRte.Name = "mnuGpxAllColorRte"
        Me.mnuGpxAllColorRte.SmallImage = My.Resources.imgMdiRibbon.GpxColorRou
        resources.ApplyResources(Me.mnuGpxAllColorRte, "mnuGpxAllColorRte")
        '
        'RibbonSeparator30
        '
        Me.RibbonSeparator30.Name = "RibbonSeparator30"
        '
        'mnuGpxUndo
        '
        Me.mnuGpxUndo.AltKey = "Z"
        Me.mnuGpxUndo.Image = My.Resources.imgMdiRibbon.GpxUndo
        Me.mnuGpxUndo.LargeImage = My.Resources.imgMdiRibbon.GpxUndo
        Me.mnuGpxUndo.MaxSizeMode = System.Windows.Forms.RibbonElementSizeMode.Medium
        Me.mnuGpxUndo.MinSizeMode = System.Windows.Forms.RibbonElementSizeMode.Compact
        Me.mnuGpxUndo.Name = "mnuGpxUndo"
        Me.mnuGpxUndo.SmallImage = My.Resources.imgMdiRibbon.GpxUndo
        resources.ApplyResources(Me.mnuGpxUndo, "mnuGpxUndo")
        '
        'mnuGpxRedo
        '
        Me.mnuGpxRedo.AltKey = "Y"
        Me.mnuGpxRedo.Image = My.Resources.imgMdiRibbon.GpxRedo
        Me.mnuGpxRedo.LargeImage = My.Resources.imgMdiRibbon.GpxRedo
        Me.mnuGpxRedo.MaxSizeMode = System.Windows.Forms.RibbonElementSizeMode.Medium
        Me.mnuGpxRedo.MinSizeMode = System.Windows.Forms.RibbonElementSizeMode.Compact
        Me.mnuGpxRedo.Name = "mnuGpxRedo"
        Me.mnuGpxRedo.SmallImage = My.Resources.imgMdiRibbon.GpxRedo
        resources.ApplyResources(Me.mnuGpxRedo, "mnuGpxRedo")
        '
        'RibbonSeparator31
        '
        Me.RibbonSeparator31.Name = "RibbonSeparator31"
        '
        'mnuGpxConversions
        '
        Me.mnuGpxConversions.DrawDropDownIconsBar = False
        Me.mnuGpxConversions.DropDownItems.Add(Me.mnuGpxConvertVectToGpx)
        Me.mnuGpxConversions.DropDownItems.Add(Me.mnuGpxConvertGpxToVect)
        Me.mnuGpxConversions.DropDownItems.Add(Me.RibbonSeparator32)
        Me.mnuGpxConversions.DropDownItems.Add(Me.mnuGpxConvertRteToTrk)
        Me.mnuGpxConversions.DropDownItems.Add(Me.mnuGpxConvertTrkToRte)
        Me.mnuGpxConversions.DropDownItems.Add(Me.RibbonSeparator33)
        Me.mnuGpxConversions.DropDownItems.Add(Me.mnuGpxConvertTopToWpt)
        Me.mnuGpxConversions.DropDownItems.Add(Me.mnuGpxConvertWptToTop)
        Me.mnuGpxConversions.Image = My.Resources.imgMdiRibbon.GpxConversion
        Me.mnuGpxConversions.LargeImage = My.Resources.imgMdiRibbon.GpxConversion
        Me.mnuGpxConversions.MaxSizeMode = System.Windows.Forms.RibbonElementSizeMode.Large
        Me.mnuGpxConversions.MinimumSize = New System.Drawing.Size(50, 0)
        Me.mnuGpxConversions.MinSizeMode = System.Windows.Forms.RibbonElementSizeMode.Compact
        Me.mnuGpxConversions.Name = "mnuGpxConversions"
        Me.mnuGpxConversions.SmallImage = My.Resources.imgMdiRibbon.GpxConversion
        Me.mnuGpxConversions.Style = System.Windows.Forms.RibbonButtonStyle.DropDown
        resources.ApplyResources(Me.mnuGpxConversions, "mnuGpxConversions")
        '
        'mnuGpxConvertVectToGpx
        '
        Me.mnuGpxConvertVectToGpx.DropDownArrowDirection = System.Windows.Forms.RibbonArrowDirection.Left
        Me.mnuGpxConvertVectToGpx.Image = My.Resources.imgMdiRibbon.GpxVectToGpx
        Me.mnuGpxConvertVectToGpx.LargeImage = My.Resources.imgMdiRibbon.GpxVectToGpx
        Me.mnuGpxConvertVectToGpx.Name = "mnuGpxConvertVectToGpx"
        Me.mnuGpxConvertVectToGpx.SmallImage = My.Resources.imgMdiRibbon.GpxVectToGpx
        resources.ApplyResources(Me.mnuGpxConvertVectToGpx, "mnuGpxConvertVectToGpx")
        '
        'mnuGpxConvertGpxToVect
        '
        Me.mnuGpxConvertGpxToVect.DropDownArrowDirection = System.Windows.Forms.RibbonArrowDirection.Left
        Me.mnuGpxConvertGpxToVect.Image = My.Resources.imgMdiRibbon.GpxGpxToVect
        Me.mnuGpxConvertGpxToVect.LargeImage = My.Resources.imgMdiRibbon.GpxGpxToVect
        Me.mnuGpxConvertGpxToVect.Name = "mnuGpxConvertGpxToVect"
        Me.mnuGpxConvertGpxToVect.SmallImage = My.Resources.imgMdiRibbon.GpxGpxToVect
        resources.ApplyResources(Me.mnuGpxConvertGpxToVect, "mnuGpxConvertGpxToVect")
        '
        'RibbonSeparator32
        '
        Me.RibbonSeparator32.Name = "RibbonSeparator32"
        '
        'mnuGpxConvertRteToTrk
        '
        Me.mnuGpxConvertRteToTrk.DropDownArrowDirection = System.Windows.Forms.RibbonArrowDirection.Left
        Me.mnuGpxConvertRteToTrk.Image = My.Resources.imgMdiRibbon.GpxRteToTrk
        Me.mnuGpxConvertRteToTrk.LargeImage = My.Resources.imgMdiRibbon.GpxRteToTrk
        Me.mnuGpxConvertRteToTrk.Name = "mnuGpxConvertRteToTrk"
        Me.mnuGpxConvertRteToTrk.SmallImage = My.Resources.imgMdiRibbon.GpxRteToTrk
        resources.ApplyResources(Me.mnuGpxConvertRteToTrk, "mnuGpxConvertRteToTrk")
        '
        'mnuGpxConvertTrkToRte
        '
        Me.mnuGpxConvertTrkToRte.DropDownArrowDirection = System.Windows.Forms.RibbonArrowDirection.Left
        Me.mnuGpxConvertTrkToRte.Image = My.Resources.imgMdiRibbon.GpxTrkToRte
        Me.mnuGpxConvertTrkToRte.LargeImage = My.Resources.imgMdiRibbon.GpxTrkToRte
        Me.mnuGpxConvertTrkToRte.Name = "mnuGpxConvertTrkToRte"
        Me.mnuGpxConvertTrkToRte.SmallImage = My.Resources.imgMdiRibbon.GpxTrkToRte
        resources.ApplyResources(Me.mnuGpxConvertTrkToRte, "mnuGpxConvertTrkToRte")
        '
        'RibbonSeparator33
        '
        Me.RibbonSeparator33.Name = "RibbonSeparator33"
        '
        'mnuGpxConvertTopToWpt
        '
        Me.mnuGpxConvertTopToWpt.DropDownArrowDirection = System.Windows.Forms.RibbonArrowDirection.Left
        Me.mnuGpxConvertTopToWpt.Image = My.Resources.imgMdiRibbon.GpxTopToWpt
        Me.mnuGpxConvertTopToWpt.LargeImage = My.Resources.imgMdiRibbon.GpxTopToWpt
        Me.mnuGpxConvertTopToWpt.Name = "mnuGpxConvertTopToWpt"
        Me.mnuGpxConvertTopToWpt.SmallImage = My.Resources.imgMdiRibbon.GpxTopToWpt
        resources.ApplyResources(Me.mnuGpxConvertTopToWpt, "mnuGpxConvertTopToWpt")
        '
        'mnuGpxConvertWptToTop
        '
        Me.mnuGpxConvertWptToTop.DropDownArrowDirection = System.Windows.Forms.RibbonArrowDirection.Left
        Me.mnuGpxConvertWptToTop.Image = My.Resources.imgMdiRibbon.GpxWptToTop
        Me.mnuGpxConvertWptToTop.LargeImage = My.Resources.imgMdiRibbon.GpxWptToTop
        Me.mnuGpxConvertWptToTop.Name = "mnuGpxConvertWptToTop"
        Me.mnuGpxConvertWptToTop.SmallImage = My.Resources.imgMdiRibbon.GpxWptToTop
        resources.ApplyResources(Me.mnuGpxConvertWptToTop, "mnuGpxConvertWptToTop")
        '
        'tabNavigation
        '
        Me.tabNavigation.Name = "tabNavigation"
        Me.tabNavigation.Panels.Add(Me.tabNavigationGps)
        Me.tabNavigation.Panels.Add(Me.tabNavigationNavigate)
        Me.tabNavigation.Panels.Add(Me.tabNavigationRecording)
        Me.tabNavigation.Panels.Add(Me.tabNavigationRemoteData)
        resources.ApplyResources(Me.tabNavigation, "tabNavigation")
        '
        'tabNavigationGps
        '
        Me.tabNavigationGps.ButtonMoreVisible = False
        Me.tabNavigationGps.Items.Add(Me.mnuGpsSend)
        Me.tabNavigationGps.Items.Add(Me.mnuGpsReceive)
        Me.tabNavigationGps.Items.Add(Me.mnuGpsTurnOff)
        Me.tabNavigationGps.Name = "tabNavigationGps"
        resources.ApplyResources(Me.tabNavigationGps, "tabNavigationGps")
        '
        'mnuGpsSend
        '
        Me.mnuGpsSend.Image = My.Resources.imgMdiRibbon.GpsSend
        Me.mnuGpsSend.LargeImage = My.Resources.imgMdiRibbon.GpsSend
        Me.mnuGpsSend.MaxSizeMode = System.Windows.Forms.RibbonElementSizeMode.Medium
        Me.mnuGpsSend.MinSizeMode = System.Windows.Forms.RibbonElementSizeMode.Compact
        Me.mnuGpsSend.Name = "mnuGpsSend"
        Me.mnuGpsSend.SmallImage = My.Resources.imgMdiRibbon.GpsSend
        resources.ApplyResources(Me.mnuGpsSend, "mnuGpsSend")
        '
        'mnuGpsReceive
        '
        Me.mnuGpsReceive.Image = My.Resources.imgMdiRibbon.GpsReceive
        Me.mnuGpsReceive.LargeImage = My.Resources.imgMdiRibbon.GpsReceive
    End Sub

End Class
