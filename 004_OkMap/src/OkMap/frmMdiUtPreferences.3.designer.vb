Namespace OkMap
Partial Class frmMdiUtPreferences
    Inherits WeifenLuo.WinFormsUI.Docking.DockContent

    'NOTA: la procedura che segue è richiesta da Progettazione Windows Form
    'Può essere modificato in Progettazione Windows Form.  
    'Non modificarlo mediante l'editor del codice.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentPart2()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmMdiUtPreferences))
        Me.cboViewDegree.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        resources.ApplyResources(Me.cboViewDegree, "cboViewDegree")
        Me.cboViewDegree.Name = "cboViewDegree"
        resources.ApplyResources(Me.Label2, "Label2")
        Me.Label2.Name = "Label2"
        Me.view.BackColor = System.Drawing.Color.White
        Me.view.Controls.Add(Me.chkViewRoutesWptProxCircle)
        Me.view.Controls.Add(Me.chkViewWaypointsProxCircle)
        Me.view.Controls.Add(Me.Label225)
        Me.view.Controls.Add(Me.cboViewNightVision)
        Me.view.Controls.Add(Me.chkViewNavBearing)
        Me.view.Controls.Add(Me.chkViewNavProxCircle)
        Me.view.Controls.Add(Me.chkViewTracksProxCircle)
        Me.view.Controls.Add(Me.chkViewTracksBand)
        Me.view.Controls.Add(Me.chkViewTracksBearing)
        Me.view.Controls.Add(Me.chkViewCenterMapOnNav)
        Me.view.Controls.Add(Me.chkViewLockObjOnMap)
        Me.view.Controls.Add(Me.chkViewAutoInfo)
        Me.view.Controls.Add(Me.chkViewGeoRef)
        Me.view.Controls.Add(Me.chkViewGridAltLab)
        Me.view.Controls.Add(Me.chkViewGridAlt)
        Me.view.Controls.Add(Me.chkViewGridLatLonLab)
        Me.view.Controls.Add(Me.chkViewGridLatLon)
        Me.view.Controls.Add(Me.chkViewVectLab)
        Me.view.Controls.Add(Me.chkViewVectData)
        Me.view.Controls.Add(Me.chkViewMapComments)
        Me.view.Controls.Add(Me.chkViewMapIcons)
        Me.view.Controls.Add(Me.chkViewPhotos)
        Me.view.Controls.Add(Me.chkViewToponyms)
        Me.view.Controls.Add(Me.chkViewTracksLab)
        Me.view.Controls.Add(Me.chkViewRoutesLab)
        Me.view.Controls.Add(Me.chkViewWaypointsLab)
        Me.view.Controls.Add(Me.chkViewTracksPos)
        Me.view.Controls.Add(Me.chkViewTracks)
        Me.view.Controls.Add(Me.chkViewRoutes)
        Me.view.Controls.Add(Me.chkViewWaypoints)
        Me.view.Controls.Add(Me.chkViewScale)
        Me.view.Controls.Add(Me.chkViewNorth)
        Me.view.Controls.Add(Me.chkViewDemLab)
        Me.view.Controls.Add(Me.chkViewDemBounds)
        Me.view.Controls.Add(Me.chkViewMapsLab)
        Me.view.Controls.Add(Me.chkViewMapsBounds)
        resources.ApplyResources(Me.view, "view")
        Me.view.Name = "view"
        resources.ApplyResources(Me.chkViewRoutesWptProxCircle, "chkViewRoutesWptProxCircle")
        Me.chkViewRoutesWptProxCircle.Name = "chkViewRoutesWptProxCircle"
        Me.chkViewRoutesWptProxCircle.UseVisualStyleBackColor = True
        resources.ApplyResources(Me.chkViewWaypointsProxCircle, "chkViewWaypointsProxCircle")
        Me.chkViewWaypointsProxCircle.Name = "chkViewWaypointsProxCircle"
        Me.chkViewWaypointsProxCircle.UseVisualStyleBackColor = True
        resources.ApplyResources(Me.Label225, "Label225")
        Me.Label225.Name = "Label225"
        Me.cboViewNightVision.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboViewNightVision.FormattingEnabled = True
        resources.ApplyResources(Me.cboViewNightVision, "cboViewNightVision")
        Me.cboViewNightVision.Name = "cboViewNightVision"
        resources.ApplyResources(Me.chkViewNavBearing, "chkViewNavBearing")
        Me.chkViewNavBearing.Name = "chkViewNavBearing"
        Me.chkViewNavBearing.UseVisualStyleBackColor = True
        resources.ApplyResources(Me.chkViewNavProxCircle, "chkViewNavProxCircle")
        Me.chkViewNavProxCircle.Name = "chkViewNavProxCircle"
        Me.chkViewNavProxCircle.UseVisualStyleBackColor = True
        resources.ApplyResources(Me.chkViewTracksProxCircle, "chkViewTracksProxCircle")
        Me.chkViewTracksProxCircle.Name = "chkViewTracksProxCircle"
        Me.chkViewTracksProxCircle.UseVisualStyleBackColor = True
        resources.ApplyResources(Me.chkViewTracksBand, "chkViewTracksBand")
        Me.chkViewTracksBand.Name = "chkViewTracksBand"
        Me.chkViewTracksBand.UseVisualStyleBackColor = True
        resources.ApplyResources(Me.chkViewTracksBearing, "chkViewTracksBearing")
        Me.chkViewTracksBearing.Name = "chkViewTracksBearing"
        Me.chkViewTracksBearing.UseVisualStyleBackColor = True
        resources.ApplyResources(Me.chkViewCenterMapOnNav, "chkViewCenterMapOnNav")
        Me.chkViewCenterMapOnNav.Name = "chkViewCenterMapOnNav"
        Me.chkViewCenterMapOnNav.UseVisualStyleBackColor = True
        resources.ApplyResources(Me.chkViewLockObjOnMap, "chkViewLockObjOnMap")
        Me.chkViewLockObjOnMap.Name = "chkViewLockObjOnMap"
        Me.chkViewLockObjOnMap.UseVisualStyleBackColor = True
        resources.ApplyResources(Me.chkViewAutoInfo, "chkViewAutoInfo")
        Me.chkViewAutoInfo.Name = "chkViewAutoInfo"
        Me.chkViewAutoInfo.UseVisualStyleBackColor = True
        resources.ApplyResources(Me.chkViewGeoRef, "chkViewGeoRef")
        Me.chkViewGeoRef.Name = "chkViewGeoRef"
        Me.chkViewGeoRef.UseVisualStyleBackColor = True
        resources.ApplyResources(Me.chkViewGridAltLab, "chkViewGridAltLab")
        Me.chkViewGridAltLab.Name = "chkViewGridAltLab"
        Me.chkViewGridAltLab.UseVisualStyleBackColor = True
        resources.ApplyResources(Me.chkViewGridAlt, "chkViewGridAlt")
        Me.chkViewGridAlt.Name = "chkViewGridAlt"
        Me.chkViewGridAlt.UseVisualStyleBackColor = True
        resources.ApplyResources(Me.chkViewGridLatLonLab, "chkViewGridLatLonLab")
        Me.chkViewGridLatLonLab.Name = "chkViewGridLatLonLab"
        Me.chkViewGridLatLonLab.UseVisualStyleBackColor = True
        resources.ApplyResources(Me.chkViewGridLatLon, "chkViewGridLatLon")
        Me.chkViewGridLatLon.Name = "chkViewGridLatLon"
        Me.chkViewGridLatLon.UseVisualStyleBackColor = True
        resources.ApplyResources(Me.chkViewVectLab, "chkViewVectLab")
        Me.chkViewVectLab.Name = "chkViewVectLab"
        Me.chkViewVectLab.UseVisualStyleBackColor = True
        resources.ApplyResources(Me.chkViewVectData, "chkViewVectData")
        Me.chkViewVectData.Name = "chkViewVectData"
        Me.chkViewVectData.UseVisualStyleBackColor = True
        resources.ApplyResources(Me.chkViewMapComments, "chkViewMapComments")
        Me.chkViewMapComments.Name = "chkViewMapComments"
        Me.chkViewMapComments.UseVisualStyleBackColor = True
        resources.ApplyResources(Me.chkViewMapIcons, "chkViewMapIcons")
        Me.chkViewMapIcons.Name = "chkViewMapIcons"
        Me.chkViewMapIcons.UseVisualStyleBackColor = True
        resources.ApplyResources(Me.chkViewPhotos, "chkViewPhotos")
        Me.chkViewPhotos.Name = "chkViewPhotos"
        Me.chkViewPhotos.UseVisualStyleBackColor = True
        resources.ApplyResources(Me.chkViewToponyms, "chkViewToponyms")
        Me.chkViewToponyms.Name = "chkViewToponyms"
        Me.chkViewToponyms.UseVisualStyleBackColor = True
        resources.ApplyResources(Me.chkViewTracksLab, "chkViewTracksLab")
        Me.chkViewTracksLab.Name = "chkViewTracksLab"
        Me.chkViewTracksLab.UseVisualStyleBackColor = True
        resources.ApplyResources(Me.chkViewRoutesLab, "chkViewRoutesLab")
        Me.chkViewRoutesLab.Name = "chkViewRoutesLab"
        Me.chkViewRoutesLab.UseVisualStyleBackColor = True
        resources.ApplyResources(Me.chkViewWaypointsLab, "chkViewWaypointsLab")
        Me.chkViewWaypointsLab.Name = "chkViewWaypointsLab"
        Me.chkViewWaypointsLab.UseVisualStyleBackColor = True
        resources.ApplyResources(Me.chkViewTracksPos, "chkViewTracksPos")
        Me.chkViewTracksPos.Name = "chkViewTracksPos"
        Me.chkViewTracksPos.UseVisualStyleBackColor = True
        resources.ApplyResources(Me.chkViewTracks, "chkViewTracks")
        Me.chkViewTracks.Name = "chkViewTracks"
        Me.chkViewTracks.UseVisualStyleBackColor = True
        resources.ApplyResources(Me.chkViewRoutes, "chkViewRoutes")
        Me.chkViewRoutes.Name = "chkViewRoutes"
        Me.chkViewRoutes.UseVisualStyleBackColor = True
        resources.ApplyResources(Me.chkViewWaypoints, "chkViewWaypoints")
        Me.chkViewWaypoints.Name = "chkViewWaypoints"
        Me.chkViewWaypoints.UseVisualStyleBackColor = True
        resources.ApplyResources(Me.chkViewScale, "chkViewScale")
        Me.chkViewScale.Name = "chkViewScale"
        Me.chkViewScale.UseVisualStyleBackColor = True
        resources.ApplyResources(Me.chkViewNorth, "chkViewNorth")
        Me.chkViewNorth.Name = "chkViewNorth"
        Me.chkViewNorth.UseVisualStyleBackColor = True
        resources.ApplyResources(Me.chkViewDemLab, "chkViewDemLab")
        Me.chkViewDemLab.Name = "chkViewDemLab"
        Me.chkViewDemLab.UseVisualStyleBackColor = True
        resources.ApplyResources(Me.chkViewDemBounds, "chkViewDemBounds")
        Me.chkViewDemBounds.Name = "chkViewDemBounds"
        Me.chkViewDemBounds.UseVisualStyleBackColor = True
        resources.ApplyResources(Me.chkViewMapsLab, "chkViewMapsLab")
        Me.chkViewMapsLab.Name = "chkViewMapsLab"
        Me.chkViewMapsLab.UseVisualStyleBackColor = True
        resources.ApplyResources(Me.chkViewMapsBounds, "chkViewMapsBounds")
        Me.chkViewMapsBounds.Name = "chkViewMapsBounds"
        Me.chkViewMapsBounds.UseVisualStyleBackColor = True
        Me.proxy.BackColor = System.Drawing.Color.White
        Me.proxy.Controls.Add(Me.txtProxyPort)
        Me.proxy.Controls.Add(Me.Label136)
        Me.proxy.Controls.Add(Me.txtProxyPassword)
        Me.proxy.Controls.Add(Me.txtProxyUserName)
        Me.proxy.Controls.Add(Me.txtProxyHost)
        Me.proxy.Controls.Add(Me.Label128)
        Me.proxy.Controls.Add(Me.Label129)
        Me.proxy.Controls.Add(Me.Label135)
        resources.ApplyResources(Me.proxy, "proxy")
        Me.proxy.Name = "proxy"
        resources.ApplyResources(Me.txtProxyPort, "txtProxyPort")
        Me.txtProxyPort.Name = "txtProxyPort"
        resources.ApplyResources(Me.Label136, "Label136")
        Me.Label136.Name = "Label136"
        resources.ApplyResources(Me.txtProxyPassword, "txtProxyPassword")
        Me.txtProxyPassword.Name = "txtProxyPassword"
        Me.txtProxyPassword.UseSystemPasswordChar = True
        resources.ApplyResources(Me.txtProxyUserName, "txtProxyUserName")
        Me.txtProxyUserName.Name = "txtProxyUserName"
        resources.ApplyResources(Me.txtProxyHost, "txtProxyHost")
        Me.txtProxyHost.Name = "txtProxyHost"
        resources.ApplyResources(Me.Label128, "Label128")
        Me.Label128.Name = "Label128"
        resources.ApplyResources(Me.Label129, "Label129")
        Me.Label129.Name = "Label129"
        resources.ApplyResources(Me.Label135, "Label135")
        Me.Label135.Name = "Label135"
        Me.maps.BackColor = System.Drawing.Color.White
        Me.maps.Controls.Add(Me.lisIndexMaps)
        Me.maps.Controls.Add(Me.lblMapScaleText)
        Me.maps.Controls.Add(Me.cmdMapScale)
        Me.maps.Controls.Add(Me.Label162)
        Me.maps.Controls.Add(Me.txtNorthBitmap)
        Me.maps.Controls.Add(Me.Label137)
        Me.maps.Controls.Add(Me.cmdNorthBitmap)
        Me.maps.Controls.Add(Me.picNorthBitmap)
        Me.maps.Controls.Add(Me.cmdMapsBoundsLineColor)
        Me.maps.Controls.Add(Me.cboMapsBoundsLineWidth)
        Me.maps.Controls.Add(Me.Label218)
        Me.maps.Controls.Add(Me.Label95)
        Me.maps.Controls.Add(Me.txtAltMapImageDir)
        Me.maps.Controls.Add(Me.Label79)
        Me.maps.Controls.Add(Me.lblMapsText)
        Me.maps.Controls.Add(Me.Label71)
        Me.maps.Controls.Add(Me.chkMapIncludeSubDirectories3)
        Me.maps.Controls.Add(Me.chkMapIncludeSubDirectories2)
        Me.maps.Controls.Add(Me.chkMapIncludeSubDirectories1)
        Me.maps.Controls.Add(Me.chkMapIncludeSubDirectories0)
        Me.maps.Controls.Add(Me.txtMapDir3)
        Me.maps.Controls.Add(Me.Label70)
        Me.maps.Controls.Add(Me.txtMapDir2)
        Me.maps.Controls.Add(Me.Label69)
        Me.maps.Controls.Add(Me.txtMapDir1)
        Me.maps.Controls.Add(Me.Label67)
        Me.maps.Controls.Add(Me.txtMapDir0)
        Me.maps.Controls.Add(Me.Label65)
        Me.maps.Controls.Add(Me.lblMapsBoundsLineColor)
        Me.maps.Controls.Add(Me.Label68)
        Me.maps.Controls.Add(Me.cmdAltMapImageDir)
        Me.maps.Controls.Add(Me.cmdMapsText)
        Me.maps.Controls.Add(Me.cmdMapDir3)
        Me.maps.Controls.Add(Me.cmdMapDir2)
        Me.maps.Controls.Add(Me.cmdMapDir1)
        Me.maps.Controls.Add(Me.cmdMapDir0)
        resources.ApplyResources(Me.maps, "maps")
        Me.maps.Name = "maps"
        Me.maps.UseVisualStyleBackColor = True
        Me.lisIndexMaps.FormattingEnabled = True
        Me.lisIndexMaps.Items.AddRange(New Object() {resources.GetString("lisIndexMaps.Items"), resources.GetString("lisIndexMaps.Items1"), resources.GetString("lisIndexMaps.Items2"), resources.GetString("lisIndexMaps.Items3"), resources.GetString("lisIndexMaps.Items4"), resources.GetString("lisIndexMaps.Items5"), resources.GetString("lisIndexMaps.Items6"), resources.GetString("lisIndexMaps.Items7"), resources.GetString("lisIndexMaps.Items8"), resources.GetString("lisIndexMaps.Items9"), resources.GetString("lisIndexMaps.Items10"), resources.GetString("lisIndexMaps.Items11")})
        resources.ApplyResources(Me.lisIndexMaps, "lisIndexMaps")
        Me.lisIndexMaps.Name = "lisIndexMaps"
        resources.ApplyResources(Me.lblMapScaleText, "lblMapScaleText")
        Me.lblMapScaleText.Name = "lblMapScaleText"
        resources.ApplyResources(Me.cmdMapScale, "cmdMapScale")
        Me.cmdMapScale.Name = "cmdMapScale"
        Me.ToolTip1.SetToolTip(Me.cmdMapScale, resources.GetString("cmdMapScale.ToolTip"))
        resources.ApplyResources(Me.Label162, "Label162")
        Me.Label162.Name = "Label162"
        resources.ApplyResources(Me.txtNorthBitmap, "txtNorthBitmap")
        Me.txtNorthBitmap.Name = "txtNorthBitmap"
        resources.ApplyResources(Me.Label137, "Label137")
        Me.Label137.Name = "Label137"
        resources.ApplyResources(Me.cmdNorthBitmap, "cmdNorthBitmap")
        Me.cmdNorthBitmap.Image = My.Resources.Immagini.combo
        Me.cmdNorthBitmap.Name = "cmdNorthBitmap"
        resources.ApplyResources(Me.picNorthBitmap, "picNorthBitmap")
        Me.picNorthBitmap.Name = "picNorthBitmap"
        Me.picNorthBitmap.TabStop = False
        resources.ApplyResources(Me.cmdMapsBoundsLineColor, "cmdMapsBoundsLineColor")
        Me.cmdMapsBoundsLineColor.Name = "cmdMapsBoundsLineColor"
        Me.ToolTip1.SetToolTip(Me.cmdMapsBoundsLineColor, resources.GetString("cmdMapsBoundsLineColor.ToolTip"))
        Me.cboMapsBoundsLineWidth.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        resources.ApplyResources(Me.cboMapsBoundsLineWidth, "cboMapsBoundsLineWidth")
        Me.cboMapsBoundsLineWidth.Name = "cboMapsBoundsLineWidth"
        Me.cboMapsBoundsLineWidth.Sorted = True
        resources.ApplyResources(Me.Label218, "Label218")
        Me.Label218.Name = "Label218"
        resources.ApplyResources(Me.Label95, "Label95")
        Me.Label95.Name = "Label95"
        resources.ApplyResources(Me.txtAltMapImageDir, "txtAltMapImageDir")
        Me.txtAltMapImageDir.Name = "txtAltMapImageDir"
        resources.ApplyResources(Me.Label79, "Label79")
        Me.Label79.Name = "Label79"
        resources.ApplyResources(Me.lblMapsText, "lblMapsText")
        Me.lblMapsText.Name = "lblMapsText"
        resources.ApplyResources(Me.Label71, "Label71")
        Me.Label71.Name = "Label71"
        resources.ApplyResources(Me.chkMapIncludeSubDirectories3, "chkMapIncludeSubDirectories3")
        Me.chkMapIncludeSubDirectories3.Name = "chkMapIncludeSubDirectories3"
        Me.chkMapIncludeSubDirectories3.UseVisualStyleBackColor = True
        resources.ApplyResources(Me.chkMapIncludeSubDirectories2, "chkMapIncludeSubDirectories2")
        Me.chkMapIncludeSubDirectories2.Name = "chkMapIncludeSubDirectories2"
        Me.chkMapIncludeSubDirectories2.UseVisualStyleBackColor = True
        resources.ApplyResources(Me.chkMapIncludeSubDirectories1, "chkMapIncludeSubDirectories1")
        Me.chkMapIncludeSubDirectories1.Name = "chkMapIncludeSubDirectories1"
        Me.chkMapIncludeSubDirectories1.UseVisualStyleBackColor = True
        resources.ApplyResources(Me.chkMapIncludeSubDirectories0, "chkMapIncludeSubDirectories0")
        Me.chkMapIncludeSubDirectories0.Name = "chkMapIncludeSubDirectories0"
        Me.chkMapIncludeSubDirectories0.UseVisualStyleBackColor = True
        resources.ApplyResources(Me.txtMapDir3, "txtMapDir3")
        Me.txtMapDir3.Name = "txtMapDir3"
        resources.ApplyResources(Me.Label70, "Label70")
        Me.Label70.Name = "Label70"
        resources.ApplyResources(Me.txtMapDir2, "txtMapDir2")
        Me.txtMapDir2.Name = "txtMapDir2"
        resources.ApplyResources(Me.Label69, "Label69")
        Me.Label69.Name = "Label69"
        resources.ApplyResources(Me.txtMapDir1, "txtMapDir1")
        Me.txtMapDir1.Name = "txtMapDir1"
        resources.ApplyResources(Me.Label67, "Label67")
        Me.Label67.Name = "Label67"
        resources.ApplyResources(Me.txtMapDir0, "txtMapDir0")
        Me.txtMapDir0.Name = "txtMapDir0"
        resources.ApplyResources(Me.Label65, "Label65")
        Me.Label65.Name = "Label65"
        resources.ApplyResources(Me.lblMapsBoundsLineColor, "lblMapsBoundsLineColor")
        Me.lblMapsBoundsLineColor.Name = "lblMapsBoundsLineColor"
        resources.ApplyResources(Me.Label68, "Label68")
        Me.Label68.Name = "Label68"
        resources.ApplyResources(Me.cmdAltMapImageDir, "cmdAltMapImageDir")
        Me.cmdAltMapImageDir.Image = My.Resources.Immagini.combo
        Me.cmdAltMapImageDir.Name = "cmdAltMapImageDir"
        resources.ApplyResources(Me.cmdMapsText, "cmdMapsText")
        Me.cmdMapsText.Name = "cmdMapsText"
        Me.ToolTip1.SetToolTip(Me.cmdMapsText, resources.GetString("cmdMapsText.ToolTip"))
        resources.ApplyResources(Me.cmdMapDir3, "cmdMapDir3")
        Me.cmdMapDir3.Name = "cmdMapDir3"
        resources.ApplyResources(Me.cmdMapDir2, "cmdMapDir2")
        Me.cmdMapDir2.Name = "cmdMapDir2"
        resources.ApplyResources(Me.cmdMapDir1, "cmdMapDir1")
        Me.cmdMapDir1.Name = "cmdMapDir1"
        resources.ApplyResources(Me.cmdMapDir0, "cmdMapDir0")
        Me.cmdMapDir0.Name = "cmdMapDir0"
        Me.tiling.BackColor = System.Drawing.Color.White
        Me.tiling.Controls.Add(Me.numTilGarminMaxTiles)
        Me.tiling.Controls.Add(Me.Label166)
        Me.tiling.Controls.Add(Me.numTilZoomMax)
        Me.tiling.Controls.Add(Me.Label229)
        Me.tiling.Controls.Add(Me.numTilZoomMin)
        Me.tiling.Controls.Add(Me.Label230)
        Me.tiling.Controls.Add(Me.cboTilScaleJnx)
        Me.tiling.Controls.Add(Me.Label231)
        Me.tiling.Controls.Add(Me.Label232)
        Me.tiling.Controls.Add(Me.cboTilResizeFilter)
        Me.tiling.Controls.Add(Me.numTilJpegQuality)
        Me.tiling.Controls.Add(Me.Label233)
        Me.tiling.Controls.Add(Me.Label234)
        Me.tiling.Controls.Add(Me.numTilDrawOrder)
        Me.tiling.Controls.Add(Me.Label235)
        Me.tiling.Controls.Add(Me.numTilTransparency)
        resources.ApplyResources(Me.tiling, "tiling")
        Me.tiling.Name = "tiling"
        Me.numTilGarminMaxTiles.Increment = New Decimal(New Integer() {100, 0, 0, 0})
        resources.ApplyResources(Me.numTilGarminMaxTiles, "numTilGarminMaxTiles")
        Me.numTilGarminMaxTiles.Maximum = New Decimal(New Integer() {1000, 0, 0, 0})
        Me.numTilGarminMaxTiles.Minimum = New Decimal(New Integer() {100, 0, 0, 0})
        Me.numTilGarminMaxTiles.Name = "numTilGarminMaxTiles"
        Me.numTilGarminMaxTiles.Value = New Decimal(New Integer() {100, 0, 0, 0})
        resources.ApplyResources(Me.Label166, "Label166")
        Me.Label166.Name = "Label166"
        Me.numTilZoomMax.Increment = New Decimal(New Integer() {10, 0, 0, 0})
        resources.ApplyResources(Me.numTilZoomMax, "numTilZoomMax")
        Me.numTilZoomMax.Maximum = New Decimal(New Integer() {65535, 0, 0, 0})
        Me.numTilZoomMax.Name = "numTilZoomMax"
        Me.ToolTip1.SetToolTip(Me.numTilZoomMax, resources.GetString("numTilZoomMax.ToolTip"))
        resources.ApplyResources(Me.Label229, "Label229")
        Me.Label229.Name = "Label229"
        Me.numTilZoomMin.Increment = New Decimal(New Integer() {10, 0, 0, 0})
        resources.ApplyResources(Me.numTilZoomMin, "numTilZoomMin")
        Me.numTilZoomMin.Maximum = New Decimal(New Integer() {65535, 0, 0, 0})
        Me.numTilZoomMin.Name = "numTilZoomMin"
        Me.ToolTip1.SetToolTip(Me.numTilZoomMin, resources.GetString("numTilZoomMin.ToolTip"))
        resources.ApplyResources(Me.Label230, "Label230")
        Me.Label230.Name = "Label230"
        Me.cboTilScaleJnx.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboTilScaleJnx.FormattingEnabled = True
        Me.cboTilScaleJnx.Items.AddRange(New Object() {resources.GetString("cboTilScaleJnx.Items"), resources.GetString("cboTilScaleJnx.Items1"), resources.GetString("cboTilScaleJnx.Items2"), resources.GetString("cboTilScaleJnx.Items3"), resources.GetString("cboTilScaleJnx.Items4"), resources.GetString("cboTilScaleJnx.Items5"), resources.GetString("cboTilScaleJnx.Items6"), resources.GetString("cboTilScaleJnx.Items7"), resources.GetString("cboTilScaleJnx.Items8"), resources.GetString("cboTilScaleJnx.Items9"), resources.GetString("cboTilScaleJnx.Items10"), resources.GetString("cboTilScaleJnx.Items11"), resources.GetString("cboTilScaleJnx.Items12"), resources.GetString("cboTilScaleJnx.Items13"), resources.GetString("cboTilScaleJnx.Items14"), resources.GetString("cboTilScaleJnx.Items15"), resources.GetString("cboTilScaleJnx.Items16"), resources.GetString("cboTilScaleJnx.Items17"), resources.GetString("cboTilScaleJnx.Items18"), resources.GetString("cboTilScaleJnx.Items19"), resources.GetString("cboTilScaleJnx.Items20"), resources.GetString("cboTilScaleJnx.Items21"), resources.GetString("cboTilScaleJnx.Items22"), resources.GetString("cboTilScaleJnx.Items23"), resources.GetString("cboTilScaleJnx.Items24"), resources.GetString("cboTilScaleJnx.Items25"), resources.GetString("cboTilScaleJnx.Items26")})
        resources.ApplyResources(Me.cboTilScaleJnx, "cboTilScaleJnx")
        Me.cboTilScaleJnx.Name = "cboTilScaleJnx"
        resources.ApplyResources(Me.Label231, "Label231")
        Me.Label231.Name = "Label231"
        resources.ApplyResources(Me.Label232, "Label232")
        Me.Label232.Name = "Label232"
        Me.cboTilResizeFilter.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboTilResizeFilter.FormattingEnabled = True
        Me.cboTilResizeFilter.Items.AddRange(New Object() {resources.GetString("cboTilResizeFilter.Items"), resources.GetString("cboTilResizeFilter.Items1"), resources.GetString("cboTilResizeFilter.Items2"), resources.GetString("cboTilResizeFilter.Items3"), resources.GetString("cboTilResizeFilter.Items4"), resources.GetString("cboTilResizeFilter.Items5")})
        resources.ApplyResources(Me.cboTilResizeFilter, "cboTilResizeFilter")
        Me.cboTilResizeFilter.Name = "cboTilResizeFilter"
        Me.ToolTip1.SetToolTip(Me.cboTilResizeFilter, resources.GetString("cboTilResizeFilter.ToolTip"))
        resources.ApplyResources(Me.numTilJpegQuality, "numTilJpegQuality")
        Me.numTilJpegQuality.Name = "numTilJpegQuality"
        Me.ToolTip1.SetToolTip(Me.numTilJpegQuality, resources.GetString("numTilJpegQuality.ToolTip"))
        resources.ApplyResources(Me.Label233, "Label233")
        Me.Label233.Name = "Label233"
        resources.ApplyResources(Me.Label234, "Label234")
        Me.Label234.Name = "Label234"
        resources.ApplyResources(Me.numTilDrawOrder, "numTilDrawOrder")
        Me.numTilDrawOrder.Name = "numTilDrawOrder"
        Me.ToolTip1.SetToolTip(Me.numTilDrawOrder, resources.GetString("numTilDrawOrder.ToolTip"))
        resources.ApplyResources(Me.Label235, "Label235")
        Me.Label235.Name = "Label235"
        resources.ApplyResources(Me.numTilTransparency, "numTilTransparency")
        Me.numTilTransparency.Maximum = New Decimal(New Integer() {255, 0, 0, 0})
        Me.numTilTransparency.Name = "numTilTransparency"
        Me.ToolTip1.SetToolTip(Me.numTilTransparency, resources.GetString("numTilTransparency.ToolTip"))
        Me.dem.BackColor = System.Drawing.Color.White
        Me.dem.Controls.Add(Me.cboDemInterpolation)
        Me.dem.Controls.Add(Me.Label177)
        Me.dem.Controls.Add(Me.cmdDemNaBoundsLineColor)
        Me.dem.Controls.Add(Me.cmdDemAvBoundsLineColor)
        Me.dem.Controls.Add(Me.cmdDemDirectory)
        Me.dem.Controls.Add(Me.txtDemDirectory)
        Me.dem.Controls.Add(Me.Label107)
        Me.dem.Controls.Add(Me.cboDemNaBoundsLineWidth)
        Me.dem.Controls.Add(Me.Label98)
        Me.dem.Controls.Add(Me.cboDemAvBoundsLineWidth)
        Me.dem.Controls.Add(Me.Label97)
        Me.dem.Controls.Add(Me.lblDemNaText)
        Me.dem.Controls.Add(Me.Label94)
        Me.dem.Controls.Add(Me.lblDemNaBoundsLineColor)
        Me.dem.Controls.Add(Me.Label96)
        Me.dem.Controls.Add(Me.Label92)
        Me.dem.Controls.Add(Me.Label91)
        Me.dem.Controls.Add(Me.lblDemAvText)
        Me.dem.Controls.Add(Me.Label84)
        Me.dem.Controls.Add(Me.lblDemAvBoundsLineColor)
        Me.dem.Controls.Add(Me.Label86)
        Me.dem.Controls.Add(Me.cmdDemNaText)
        Me.dem.Controls.Add(Me.cmdDemAvText)
        resources.ApplyResources(Me.dem, "dem")
        Me.dem.Name = "dem"
        Me.dem.UseVisualStyleBackColor = True
        Me.cboDemInterpolation.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        resources.ApplyResources(Me.cboDemInterpolation, "cboDemInterpolation")
        Me.cboDemInterpolation.Name = "cboDemInterpolation"
        Me.cboDemInterpolation.Sorted = True
        resources.ApplyResources(Me.Label177, "Label177")
        Me.Label177.Name = "Label177"
        resources.ApplyResources(Me.cmdDemNaBoundsLineColor, "cmdDemNaBoundsLineColor")
        Me.cmdDemNaBoundsLineColor.Name = "cmdDemNaBoundsLineColor"
        Me.ToolTip1.SetToolTip(Me.cmdDemNaBoundsLineColor, resources.GetString("cmdDemNaBoundsLineColor.ToolTip"))
        resources.ApplyResources(Me.cmdDemAvBoundsLineColor, "cmdDemAvBoundsLineColor")
        Me.cmdDemAvBoundsLineColor.Name = "cmdDemAvBoundsLineColor"
        Me.ToolTip1.SetToolTip(Me.cmdDemAvBoundsLineColor, resources.GetString("cmdDemAvBoundsLineColor.ToolTip"))
        resources.ApplyResources(Me.cmdDemDirectory, "cmdDemDirectory")
        Me.cmdDemDirectory.Name = "cmdDemDirectory"
        resources.ApplyResources(Me.txtDemDirectory, "txtDemDirectory")
        Me.txtDemDirectory.Name = "txtDemDirectory"
        resources.ApplyResources(Me.Label107, "Label107")
        Me.Label107.Name = "Label107"
        Me.cboDemNaBoundsLineWidth.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        resources.ApplyResources(Me.cboDemNaBoundsLineWidth, "cboDemNaBoundsLineWidth")
        Me.cboDemNaBoundsLineWidth.Name = "cboDemNaBoundsLineWidth"
        Me.cboDemNaBoundsLineWidth.Sorted = True
        resources.ApplyResources(Me.Label98, "Label98")
        Me.Label98.Name = "Label98"
        Me.cboDemAvBoundsLineWidth.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        resources.ApplyResources(Me.cboDemAvBoundsLineWidth, "cboDemAvBoundsLineWidth")
        Me.cboDemAvBoundsLineWidth.Name = "cboDemAvBoundsLineWidth"
        Me.cboDemAvBoundsLineWidth.Sorted = True
        resources.ApplyResources(Me.Label97, "Label97")
        Me.Label97.Name = "Label97"
        resources.ApplyResources(Me.lblDemNaText, "lblDemNaText")
        Me.lblDemNaText.Name = "lblDemNaText"
        resources.ApplyResources(Me.Label94, "Label94")
        Me.Label94.Name = "Label94"
        resources.ApplyResources(Me.lblDemNaBoundsLineColor, "lblDemNaBoundsLineColor")
        Me.lblDemNaBoundsLineColor.Name = "lblDemNaBoundsLineColor"
        resources.ApplyResources(Me.Label96, "Label96")
        Me.Label96.Name = "Label96"
        resources.ApplyResources(Me.Label92, "Label92")
        Me.Label92.Name = "Label92"
        resources.ApplyResources(Me.Label91, "Label91")
        Me.Label91.Name = "Label91"
        resources.ApplyResources(Me.lblDemAvText, "lblDemAvText")
        Me.lblDemAvText.Name = "lblDemAvText"
        resources.ApplyResources(Me.Label84, "Label84")
        Me.Label84.Name = "Label84"
        resources.ApplyResources(Me.lblDemAvBoundsLineColor, "lblDemAvBoundsLineColor")
        Me.lblDemAvBoundsLineColor.Name = "lblDemAvBoundsLineColor"
        resources.ApplyResources(Me.Label86, "Label86")
        Me.Label86.Name = "Label86"
        resources.ApplyResources(Me.cmdDemNaText, "cmdDemNaText")
        Me.cmdDemNaText.Name = "cmdDemNaText"
        Me.ToolTip1.SetToolTip(Me.cmdDemNaText, resources.GetString("cmdDemNaText.ToolTip"))
        resources.ApplyResources(Me.cmdDemAvText, "cmdDemAvText")
        Me.cmdDemAvText.Name = "cmdDemAvText"
        Me.ToolTip1.SetToolTip(Me.cmdDemAvText, resources.GetString("cmdDemAvText.ToolTip"))
        Me.gpx.BackColor = System.Drawing.Color.White
        Me.gpx.Controls.Add(Me.lisIndexGpx)
        Me.gpx.Controls.Add(Me.Label203)
        Me.gpx.Controls.Add(Me.chkGpxIncludeSubDirectories3)
        Me.gpx.Controls.Add(Me.chkGpxIncludeSubDirectories2)
        Me.gpx.Controls.Add(Me.chkGpxIncludeSubDirectories1)
        Me.gpx.Controls.Add(Me.chkGpxIncludeSubDirectories0)
        Me.gpx.Controls.Add(Me.txtGpxDir3)
        Me.gpx.Controls.Add(Me.Label210)
        Me.gpx.Controls.Add(Me.txtGpxDir2)
        Me.gpx.Controls.Add(Me.Label216)
        Me.gpx.Controls.Add(Me.txtGpxDir1)
        Me.gpx.Controls.Add(Me.Label238)
        Me.gpx.Controls.Add(Me.txtGpxDir0)
        Me.gpx.Controls.Add(Me.Label242)
        Me.gpx.Controls.Add(Me.cmdGpxDir3)
        Me.gpx.Controls.Add(Me.cmdGpxDir2)
        Me.gpx.Controls.Add(Me.cmdGpxDir1)
        Me.gpx.Controls.Add(Me.cmdGpxDir0)
        Me.gpx.Controls.Add(Me.Label127)
        Me.gpx.Controls.Add(Me.cboActionGpx)
        Me.gpx.Controls.Add(Me.Label38)
        resources.ApplyResources(Me.gpx, "gpx")
        Me.gpx.Name = "gpx"
        Me.gpx.UseVisualStyleBackColor = True
        Me.lisIndexGpx.FormattingEnabled = True
        resources.ApplyResources(Me.lisIndexGpx, "lisIndexGpx")
        Me.lisIndexGpx.Name = "lisIndexGpx"
        resources.ApplyResources(Me.Label203, "Label203")
        Me.Label203.Name = "Label203"
        resources.ApplyResources(Me.chkGpxIncludeSubDirectories3, "chkGpxIncludeSubDirectories3")
        Me.chkGpxIncludeSubDirectories3.Name = "chkGpxIncludeSubDirectories3"
        Me.chkGpxIncludeSubDirectories3.UseVisualStyleBackColor = True
        resources.ApplyResources(Me.chkGpxIncludeSubDirectories2, "chkGpxIncludeSubDirectories2")
        Me.chkGpxIncludeSubDirectories2.Name = "chkGpxIncludeSubDirectories2"
        Me.chkGpxIncludeSubDirectories2.UseVisualStyleBackColor = True
        resources.ApplyResources(Me.chkGpxIncludeSubDirectories1, "chkGpxIncludeSubDirectories1")
        Me.chkGpxIncludeSubDirectories1.Name = "chkGpxIncludeSubDirectories1"
        Me.chkGpxIncludeSubDirectories1.UseVisualStyleBackColor = True
        resources.ApplyResources(Me.chkGpxIncludeSubDirectories0, "chkGpxIncludeSubDirectories0")
        Me.chkGpxIncludeSubDirectories0.Name = "chkGpxIncludeSubDirectories0"
        Me.chkGpxIncludeSubDirectories0.UseVisualStyleBackColor = True
        resources.ApplyResources(Me.txtGpxDir3, "txtGpxDir3")
        Me.txtGpxDir3.Name = "txtGpxDir3"
        resources.ApplyResources(Me.Label210, "Label210")
        Me.Label210.Name = "Label210"
        resources.ApplyResources(Me.txtGpxDir2, "txtGpxDir2")
        Me.txtGpxDir2.Name = "txtGpxDir2"
        resources.ApplyResources(Me.Label216, "Label216")
        Me.Label216.Name = "Label216"
        resources.ApplyResources(Me.txtGpxDir1, "txtGpxDir1")
        Me.txtGpxDir1.Name = "txtGpxDir1"
        resources.ApplyResources(Me.Label238, "Label238")
        Me.Label238.Name = "Label238"
        resources.ApplyResources(Me.txtGpxDir0, "txtGpxDir0")
        Me.txtGpxDir0.Name = "txtGpxDir0"
        resources.ApplyResources(Me.Label242, "Label242")
        Me.Label242.Name = "Label242"
        resources.ApplyResources(Me.cmdGpxDir3, "cmdGpxDir3")
        Me.cmdGpxDir3.Name = "cmdGpxDir3"
        resources.ApplyResources(Me.cmdGpxDir2, "cmdGpxDir2")
        Me.cmdGpxDir2.Name = "cmdGpxDir2"
        resources.ApplyResources(Me.cmdGpxDir1, "cmdGpxDir1")
        Me.cmdGpxDir1.Name = "cmdGpxDir1"
        resources.ApplyResources(Me.cmdGpxDir0, "cmdGpxDir0")
        Me.cmdGpxDir0.Name = "cmdGpxDir0"
        resources.ApplyResources(Me.Label127, "Label127")
        Me.Label127.Name = "Label127"
        Me.cboActionGpx.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        resources.ApplyResources(Me.cboActionGpx, "cboActionGpx")
        Me.cboActionGpx.Name = "cboActionGpx"
        Me.cboActionGpx.Sorted = True
        resources.ApplyResources(Me.Label38, "Label38")
        Me.Label38.Name = "Label38"
        Me.waypoints.BackColor = System.Drawing.Color.White
        Me.waypoints.Controls.Add(Me.lblWaypointProxCircleWidthUM)
        Me.waypoints.Controls.Add(Me.numSoundDistance)
        Me.waypoints.Controls.Add(Me.Label239)
        Me.waypoints.Controls.Add(Me.numWaypointProxCircleFillOpacity)
        Me.waypoints.Controls.Add(Me.Label240)
        Me.waypoints.Controls.Add(Me.numWaypointProxCircleWidth)
        Me.waypoints.Controls.Add(Me.Label241)
        Me.waypoints.Controls.Add(Me.lblWaypointProxCircleColor)
        Me.waypoints.Controls.Add(Me.Label243)
        Me.waypoints.Controls.Add(Me.cmdWaypointProxCircleColor)
        Me.waypoints.Controls.Add(Me.numWaypointNameMaxLen)
        Me.waypoints.Controls.Add(Me.lblSoundDistanceUM)
        Me.waypoints.Controls.Add(Me.Label85)
        Me.waypoints.Controls.Add(Me.Label72)
        Me.waypoints.Controls.Add(Me.Label66)
        Me.waypoints.Controls.Add(Me.txtWaypointPosBitmap)
        Me.waypoints.Controls.Add(Me.Label12)
        Me.waypoints.Controls.Add(Me.lblWaypointText)
        Me.waypoints.Controls.Add(Me.Label13)
        Me.waypoints.Controls.Add(Me.cmdWaypointText)
        Me.waypoints.Controls.Add(Me.cmdWaypointPosBitmap)
        Me.waypoints.Controls.Add(Me.picWaypointPosBitmap)
        resources.ApplyResources(Me.waypoints, "waypoints")
        Me.waypoints.Name = "waypoints"
        Me.waypoints.UseVisualStyleBackColor = True
        resources.ApplyResources(Me.lblWaypointProxCircleWidthUM, "lblWaypointProxCircleWidthUM")
        Me.lblWaypointProxCircleWidthUM.Name = "lblWaypointProxCircleWidthUM"
        Me.numSoundDistance.DecimalPlaces = 1
        Me.numSoundDistance.Increment = New Decimal(New Integer() {10, 0, 0, 0})
        resources.ApplyResources(Me.numSoundDistance, "numSoundDistance")
        Me.numSoundDistance.Maximum = New Decimal(New Integer() {10000, 0, 0, 0})
        Me.numSoundDistance.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.numSoundDistance.Name = "numSoundDistance"
        Me.numSoundDistance.Value = New Decimal(New Integer() {100, 0, 0, 0})
        resources.ApplyResources(Me.Label239, "Label239")
        Me.Label239.Name = "Label239"
        Me.numWaypointProxCircleFillOpacity.DecimalPlaces = 2
        Me.numWaypointProxCircleFillOpacity.Increment = New Decimal(New Integer() {1, 0, 0, 65536})
        resources.ApplyResources(Me.numWaypointProxCircleFillOpacity, "numWaypointProxCircleFillOpacity")
        Me.numWaypointProxCircleFillOpacity.Maximum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.numWaypointProxCircleFillOpacity.Name = "numWaypointProxCircleFillOpacity"
        Me.numWaypointProxCircleFillOpacity.Value = New Decimal(New Integer() {25, 0, 0, 131072})
        resources.ApplyResources(Me.Label240, "Label240")
        Me.Label240.Name = "Label240"
        Me.numWaypointProxCircleWidth.DecimalPlaces = 1
        Me.numWaypointProxCircleWidth.Increment = New Decimal(New Integer() {10, 0, 0, 0})
        resources.ApplyResources(Me.numWaypointProxCircleWidth, "numWaypointProxCircleWidth")
        Me.numWaypointProxCircleWidth.Maximum = New Decimal(New Integer() {10000, 0, 0, 0})
        Me.numWaypointProxCircleWidth.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.numWaypointProxCircleWidth.Name = "numWaypointProxCircleWidth"
        Me.numWaypointProxCircleWidth.Value = New Decimal(New Integer() {20, 0, 0, 0})
        resources.ApplyResources(Me.Label241, "Label241")
        Me.Label241.Name = "Label241"
        resources.ApplyResources(Me.lblWaypointProxCircleColor, "lblWaypointProxCircleColor")
        Me.lblWaypointProxCircleColor.Name = "lblWaypointProxCircleColor"
        resources.ApplyResources(Me.Label243, "Label243")
        Me.Label243.Name = "Label243"
        resources.ApplyResources(Me.cmdWaypointProxCircleColor, "cmdWaypointProxCircleColor")
        Me.cmdWaypointProxCircleColor.Name = "cmdWaypointProxCircleColor"
        Me.ToolTip1.SetToolTip(Me.cmdWaypointProxCircleColor, resources.GetString("cmdWaypointProxCircleColor.ToolTip"))
        resources.ApplyResources(Me.numWaypointNameMaxLen, "numWaypointNameMaxLen")
        Me.numWaypointNameMaxLen.Maximum = New Decimal(New Integer() {30, 0, 0, 0})
        Me.numWaypointNameMaxLen.Minimum = New Decimal(New Integer() {6, 0, 0, 0})
        Me.numWaypointNameMaxLen.Name = "numWaypointNameMaxLen"
        Me.numWaypointNameMaxLen.Value = New Decimal(New Integer() {20, 0, 0, 0})
        resources.ApplyResources(Me.lblSoundDistanceUM, "lblSoundDistanceUM")
        Me.lblSoundDistanceUM.Name = "lblSoundDistanceUM"
        resources.ApplyResources(Me.Label85, "Label85")
        Me.Label85.Name = "Label85"
        resources.ApplyResources(Me.Label72, "Label72")
        Me.Label72.Name = "Label72"
        resources.ApplyResources(Me.Label66, "Label66")
        Me.Label66.Name = "Label66"
        resources.ApplyResources(Me.txtWaypointPosBitmap, "txtWaypointPosBitmap")
        Me.txtWaypointPosBitmap.Name = "txtWaypointPosBitmap"
        resources.ApplyResources(Me.Label12, "Label12")
        Me.Label12.Name = "Label12"
        resources.ApplyResources(Me.lblWaypointText, "lblWaypointText")
        Me.lblWaypointText.Name = "lblWaypointText"
        resources.ApplyResources(Me.Label13, "Label13")
        Me.Label13.Name = "Label13"
        resources.ApplyResources(Me.cmdWaypointText, "cmdWaypointText")
        Me.cmdWaypointText.Image = My.Resources.Immagini.combo
        Me.cmdWaypointText.Name = "cmdWaypointText"
        Me.ToolTip1.SetToolTip(Me.cmdWaypointText, resources.GetString("cmdWaypointText.ToolTip"))
        resources.ApplyResources(Me.cmdWaypointPosBitmap, "cmdWaypointPosBitmap")
        Me.cmdWaypointPosBitmap.Image = My.Resources.Immagini.combo
        Me.cmdWaypointPosBitmap.Name = "cmdWaypointPosBitmap"
        resources.ApplyResources(Me.picWaypointPosBitmap, "picWaypointPosBitmap")
        Me.picWaypointPosBitmap.Name = "picWaypointPosBitmap"
        Me.picWaypointPosBitmap.TabStop = False
        Me.routes.BackColor = System.Drawing.Color.White
        Me.routes.Controls.Add(Me.lblRouteProxCircleWidthUM)
        Me.routes.Controls.Add(Me.Label245)
        Me.routes.Controls.Add(Me.numRouteProxCircleFillOpacity)
        Me.routes.Controls.Add(Me.Label246)
        Me.routes.Controls.Add(Me.numRouteProxCircleWidth)
        Me.routes.Controls.Add(Me.Label247)
        Me.routes.Controls.Add(Me.lblRouteProxCircleColor)
        Me.routes.Controls.Add(Me.Label249)
        Me.routes.Controls.Add(Me.cmdRouteProxCircleColor)
        Me.routes.Controls.Add(Me.numRouteNameMaxLen)
        Me.routes.Controls.Add(Me.txtRouteWaypointPosBitmap)
        Me.routes.Controls.Add(Me.Label168)
        Me.routes.Controls.Add(Me.cmdRouteWaypointPosBitmap)
        Me.routes.Controls.Add(Me.picRouteWaypointPosBitmap)
        Me.routes.Controls.Add(Me.cmdRouteLineColor)
        Me.routes.Controls.Add(Me.Label73)
        Me.routes.Controls.Add(Me.Label74)
        Me.routes.Controls.Add(Me.cboRouteLineWidth)
        Me.routes.Controls.Add(Me.Label57)
        Me.routes.Controls.Add(Me.lblRouteLineColor)
        Me.routes.Controls.Add(Me.lblRouteText)
        Me.routes.Controls.Add(Me.Label21)
        Me.routes.Controls.Add(Me.Label16)
        Me.routes.Controls.Add(Me.cmdRouteText)
        resources.ApplyResources(Me.routes, "routes")
        Me.routes.Name = "routes"
        Me.routes.UseVisualStyleBackColor = True
        resources.ApplyResources(Me.lblRouteProxCircleWidthUM, "lblRouteProxCircleWidthUM")
        Me.lblRouteProxCircleWidthUM.Name = "lblRouteProxCircleWidthUM"
        resources.ApplyResources(Me.Label245, "Label245")
        Me.Label245.Name = "Label245"
        Me.numRouteProxCircleFillOpacity.DecimalPlaces = 2
        Me.numRouteProxCircleFillOpacity.Increment = New Decimal(New Integer() {1, 0, 0, 65536})
        resources.ApplyResources(Me.numRouteProxCircleFillOpacity, "numRouteProxCircleFillOpacity")
        Me.numRouteProxCircleFillOpacity.Maximum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.numRouteProxCircleFillOpacity.Name = "numRouteProxCircleFillOpacity"
        Me.numRouteProxCircleFillOpacity.Value = New Decimal(New Integer() {25, 0, 0, 131072})
        resources.ApplyResources(Me.Label246, "Label246")
        Me.Label246.Name = "Label246"
        Me.numRouteProxCircleWidth.DecimalPlaces = 1
        Me.numRouteProxCircleWidth.Increment = New Decimal(New Integer() {10, 0, 0, 0})
        resources.ApplyResources(Me.numRouteProxCircleWidth, "numRouteProxCircleWidth")
        Me.numRouteProxCircleWidth.Maximum = New Decimal(New Integer() {10000, 0, 0, 0})
        Me.numRouteProxCircleWidth.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.numRouteProxCircleWidth.Name = "numRouteProxCircleWidth"
        Me.numRouteProxCircleWidth.Value = New Decimal(New Integer() {20, 0, 0, 0})
        resources.ApplyResources(Me.Label247, "Label247")
        Me.Label247.Name = "Label247"
        resources.ApplyResources(Me.lblRouteProxCircleColor, "lblRouteProxCircleColor")
        Me.lblRouteProxCircleColor.Name = "lblRouteProxCircleColor"
        resources.ApplyResources(Me.Label249, "Label249")
        Me.Label249.Name = "Label249"
        resources.ApplyResources(Me.cmdRouteProxCircleColor, "cmdRouteProxCircleColor")
        Me.cmdRouteProxCircleColor.Name = "cmdRouteProxCircleColor"
        Me.ToolTip1.SetToolTip(Me.cmdRouteProxCircleColor, resources.GetString("cmdRouteProxCircleColor.ToolTip"))
        resources.ApplyResources(Me.numRouteNameMaxLen, "numRouteNameMaxLen")
        Me.numRouteNameMaxLen.Maximum = New Decimal(New Integer() {30, 0, 0, 0})
        Me.numRouteNameMaxLen.Minimum = New Decimal(New Integer() {6, 0, 0, 0})
        Me.numRouteNameMaxLen.Name = "numRouteNameMaxLen"
        Me.numRouteNameMaxLen.Value = New Decimal(New Integer() {20, 0, 0, 0})
        resources.ApplyResources(Me.txtRouteWaypointPosBitmap, "txtRouteWaypointPosBitmap")
        Me.txtRouteWaypointPosBitmap.Name = "txtRouteWaypointPosBitmap"
        resources.ApplyResources(Me.Label168, "Label168")
        Me.Label168.Name = "Label168"
        resources.ApplyResources(Me.cmdRouteWaypointPosBitmap, "cmdRouteWaypointPosBitmap")
        Me.cmdRouteWaypointPosBitmap.Image = My.Resources.Immagini.combo
        Me.cmdRouteWaypointPosBitmap.Name = "cmdRouteWaypointPosBitmap"
        resources.ApplyResources(Me.picRouteWaypointPosBitmap, "picRouteWaypointPosBitmap")
        Me.picRouteWaypointPosBitmap.Name = "picRouteWaypointPosBitmap"
        Me.picRouteWaypointPosBitmap.TabStop = False
        resources.ApplyResources(Me.cmdRouteLineColor, "cmdRouteLineColor")
        Me.cmdRouteLineColor.Name = "cmdRouteLineColor"
        Me.ToolTip1.SetToolTip(Me.cmdRouteLineColor, resources.GetString("cmdRouteLineColor.ToolTip"))
        resources.ApplyResources(Me.Label73, "Label73")
        Me.Label73.Name = "Label73"
        resources.ApplyResources(Me.Label74, "Label74")
        Me.Label74.Name = "Label74"
        Me.cboRouteLineWidth.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        resources.ApplyResources(Me.cboRouteLineWidth, "cboRouteLineWidth")
        Me.cboRouteLineWidth.Name = "cboRouteLineWidth"
        Me.cboRouteLineWidth.Sorted = True
        resources.ApplyResources(Me.Label57, "Label57")
        Me.Label57.Name = "Label57"
        resources.ApplyResources(Me.lblRouteLineColor, "lblRouteLineColor")
        Me.lblRouteLineColor.Name = "lblRouteLineColor"
        resources.ApplyResources(Me.lblRouteText, "lblRouteText")
        Me.lblRouteText.Name = "lblRouteText"
        resources.ApplyResources(Me.Label21, "Label21")
        Me.Label21.Name = "Label21"
        resources.ApplyResources(Me.Label16, "Label16")
        Me.Label16.Name = "Label16"
        resources.ApplyResources(Me.cmdRouteText, "cmdRouteText")
        Me.cmdRouteText.Name = "cmdRouteText"
        Me.ToolTip1.SetToolTip(Me.cmdRouteText, resources.GetString("cmdRouteText.ToolTip"))
        Me.tracks.BackColor = System.Drawing.Color.White
        Me.tracks.Controls.Add(Me.cboTrackSmoothingPoints)
        Me.tracks.Controls.Add(Me.lblFreeHandUM)
        Me.tracks.Controls.Add(Me.lblTrackBandWidthUM)
        Me.tracks.Controls.Add(Me.lblTrackProxCircleWidthUM)
        Me.tracks.Controls.Add(Me.Label223)
        Me.tracks.Controls.Add(Me.numFreeHand)
        Me.tracks.Controls.Add(Me.Label217)
        Me.tracks.Controls.Add(Me.Label211)
        Me.tracks.Controls.Add(Me.numTrackProxCircleFillOpacity)
        Me.tracks.Controls.Add(Me.Label212)
        Me.tracks.Controls.Add(Me.numTrackProxCircleWidth)
        Me.tracks.Controls.Add(Me.Label213)
        Me.tracks.Controls.Add(Me.lblTrackProxCircleColor)
        Me.tracks.Controls.Add(Me.Label215)
        Me.tracks.Controls.Add(Me.cmdTrackProxCircleColor)
        Me.tracks.Controls.Add(Me.numTrackSimplifyMaxPoints)
        Me.tracks.Controls.Add(Me.numTrackNameMaxLen)
        Me.tracks.Controls.Add(Me.Label199)
        Me.tracks.Controls.Add(Me.numTrackBandFillOpacity)
        Me.tracks.Controls.Add(Me.Label200)
        Me.tracks.Controls.Add(Me.numTrackBandWidth)
        Me.tracks.Controls.Add(Me.Label182)
        Me.tracks.Controls.Add(Me.lblTrackBandColor)
        Me.tracks.Controls.Add(Me.Label181)
        Me.tracks.Controls.Add(Me.cmdTrackBandColor)
        Me.tracks.Controls.Add(Me.cboTrackBearingWidth)
        Me.tracks.Controls.Add(Me.Label178)
        Me.tracks.Controls.Add(Me.lblTrackBearingColor)
        Me.tracks.Controls.Add(Me.Label180)
        Me.tracks.Controls.Add(Me.cmdTrackBearingColor)
        Me.tracks.Controls.Add(Me.lblFlatWalkSpeedUM)
        Me.tracks.Controls.Add(Me.Label154)
        Me.tracks.Controls.Add(Me.numFlatWalkSpeed)
        Me.tracks.Controls.Add(Me.Label106)
        Me.tracks.Controls.Add(Me.Label75)
        Me.tracks.Controls.Add(Me.Label76)
        Me.tracks.Controls.Add(Me.txtTrackEndPosBitmap)
        Me.tracks.Controls.Add(Me.Label46)
        Me.tracks.Controls.Add(Me.cboTrackLineWidth)
        Me.tracks.Controls.Add(Me.Label58)
        Me.tracks.Controls.Add(Me.lblTrackLineColor)
        Me.tracks.Controls.Add(Me.lblTrackText)
        Me.tracks.Controls.Add(Me.Label24)
        Me.tracks.Controls.Add(Me.Label17)
        Me.tracks.Controls.Add(Me.cmdTrackText)
        Me.tracks.Controls.Add(Me.cmdTrackLineColor)
        Me.tracks.Controls.Add(Me.cmdTrackEndPosBitmap)
        Me.tracks.Controls.Add(Me.picTrackEndPosBitmap)
        resources.ApplyResources(Me.tracks, "tracks")
        Me.tracks.Name = "tracks"
        Me.tracks.UseVisualStyleBackColor = True
        Me.cboTrackSmoothingPoints.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        resources.ApplyResources(Me.cboTrackSmoothingPoints, "cboTrackSmoothingPoints")
        Me.cboTrackSmoothingPoints.Name = "cboTrackSmoothingPoints"
        resources.ApplyResources(Me.lblFreeHandUM, "lblFreeHandUM")
        Me.lblFreeHandUM.Name = "lblFreeHandUM"
        resources.ApplyResources(Me.lblTrackBandWidthUM, "lblTrackBandWidthUM")
        Me.lblTrackBandWidthUM.Name = "lblTrackBandWidthUM"
        resources.ApplyResources(Me.lblTrackProxCircleWidthUM, "lblTrackProxCircleWidthUM")
        Me.lblTrackProxCircleWidthUM.Name = "lblTrackProxCircleWidthUM"
        resources.ApplyResources(Me.Label223, "Label223")
        Me.Label223.Name = "Label223"
        Me.numFreeHand.DecimalPlaces = 1
        Me.numFreeHand.Increment = New Decimal(New Integer() {5, 0, 0, 0})
        resources.ApplyResources(Me.numFreeHand, "numFreeHand")
        Me.numFreeHand.Minimum = New Decimal(New Integer() {5, 0, 0, 0})
        Me.numFreeHand.Name = "numFreeHand"
        Me.numFreeHand.Value = New Decimal(New Integer() {5, 0, 0, 0})
        resources.ApplyResources(Me.Label217, "Label217")
        Me.Label217.Name = "Label217"
        resources.ApplyResources(Me.Label211, "Label211")
        Me.Label211.Name = "Label211"
        Me.numTrackProxCircleFillOpacity.DecimalPlaces = 2
        Me.numTrackProxCircleFillOpacity.Increment = New Decimal(New Integer() {1, 0, 0, 65536})
        resources.ApplyResources(Me.numTrackProxCircleFillOpacity, "numTrackProxCircleFillOpacity")
        Me.numTrackProxCircleFillOpacity.Maximum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.numTrackProxCircleFillOpacity.Name = "numTrackProxCircleFillOpacity"
        Me.numTrackProxCircleFillOpacity.Value = New Decimal(New Integer() {25, 0, 0, 131072})
        resources.ApplyResources(Me.Label212, "Label212")
        Me.Label212.Name = "Label212"
        Me.numTrackProxCircleWidth.DecimalPlaces = 1
        Me.numTrackProxCircleWidth.Increment = New Decimal(New Integer() {10, 0, 0, 0})
        resources.ApplyResources(Me.numTrackProxCircleWidth, "numTrackProxCircleWidth")
        Me.numTrackProxCircleWidth.Maximum = New Decimal(New Integer() {10000, 0, 0, 0})
        Me.numTrackProxCircleWidth.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.numTrackProxCircleWidth.Name = "numTrackProxCircleWidth"
        Me.numTrackProxCircleWidth.Value = New Decimal(New Integer() {20, 0, 0, 0})
        resources.ApplyResources(Me.Label213, "Label213")
        Me.Label213.Name = "Label213"
        resources.ApplyResources(Me.lblTrackProxCircleColor, "lblTrackProxCircleColor")
        Me.lblTrackProxCircleColor.Name = "lblTrackProxCircleColor"
        resources.ApplyResources(Me.Label215, "Label215")
        Me.Label215.Name = "Label215"
        resources.ApplyResources(Me.cmdTrackProxCircleColor, "cmdTrackProxCircleColor")
        Me.cmdTrackProxCircleColor.Name = "cmdTrackProxCircleColor"
        Me.ToolTip1.SetToolTip(Me.cmdTrackProxCircleColor, resources.GetString("cmdTrackProxCircleColor.ToolTip"))
        Me.numTrackSimplifyMaxPoints.Increment = New Decimal(New Integer() {10, 0, 0, 0})
        resources.ApplyResources(Me.numTrackSimplifyMaxPoints, "numTrackSimplifyMaxPoints")
        Me.numTrackSimplifyMaxPoints.Maximum = New Decimal(New Integer() {100000, 0, 0, 0})
        Me.numTrackSimplifyMaxPoints.Minimum = New Decimal(New Integer() {10, 0, 0, 0})
        Me.numTrackSimplifyMaxPoints.Name = "numTrackSimplifyMaxPoints"
        Me.numTrackSimplifyMaxPoints.Value = New Decimal(New Integer() {250, 0, 0, 0})
        resources.ApplyResources(Me.numTrackNameMaxLen, "numTrackNameMaxLen")
        Me.numTrackNameMaxLen.Maximum = New Decimal(New Integer() {30, 0, 0, 0})
        Me.numTrackNameMaxLen.Minimum = New Decimal(New Integer() {6, 0, 0, 0})
        Me.numTrackNameMaxLen.Name = "numTrackNameMaxLen"
        Me.numTrackNameMaxLen.Value = New Decimal(New Integer() {20, 0, 0, 0})
        resources.ApplyResources(Me.Label199, "Label199")
        Me.Label199.Name = "Label199"
        Me.numTrackBandFillOpacity.DecimalPlaces = 2
        Me.numTrackBandFillOpacity.Increment = New Decimal(New Integer() {1, 0, 0, 65536})
        resources.ApplyResources(Me.numTrackBandFillOpacity, "numTrackBandFillOpacity")
        Me.numTrackBandFillOpacity.Maximum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.numTrackBandFillOpacity.Name = "numTrackBandFillOpacity"
        Me.numTrackBandFillOpacity.Value = New Decimal(New Integer() {25, 0, 0, 131072})
        resources.ApplyResources(Me.Label200, "Label200")
        Me.Label200.Name = "Label200"
        Me.numTrackBandWidth.DecimalPlaces = 1
        Me.numTrackBandWidth.Increment = New Decimal(New Integer() {10, 0, 0, 0})
        resources.ApplyResources(Me.numTrackBandWidth, "numTrackBandWidth")
        Me.numTrackBandWidth.Maximum = New Decimal(New Integer() {1000, 0, 0, 0})
        Me.numTrackBandWidth.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.numTrackBandWidth.Name = "numTrackBandWidth"
        Me.numTrackBandWidth.Value = New Decimal(New Integer() {20, 0, 0, 0})
        resources.ApplyResources(Me.Label182, "Label182")
        Me.Label182.Name = "Label182"
        resources.ApplyResources(Me.lblTrackBandColor, "lblTrackBandColor")
        Me.lblTrackBandColor.Name = "lblTrackBandColor"
        resources.ApplyResources(Me.Label181, "Label181")
        Me.Label181.Name = "Label181"
        resources.ApplyResources(Me.cmdTrackBandColor, "cmdTrackBandColor")
        Me.cmdTrackBandColor.Name = "cmdTrackBandColor"
        Me.ToolTip1.SetToolTip(Me.cmdTrackBandColor, resources.GetString("cmdTrackBandColor.ToolTip"))
        Me.cboTrackBearingWidth.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        resources.ApplyResources(Me.cboTrackBearingWidth, "cboTrackBearingWidth")
        Me.cboTrackBearingWidth.Name = "cboTrackBearingWidth"
        Me.cboTrackBearingWidth.Sorted = True
        resources.ApplyResources(Me.Label178, "Label178")
        Me.Label178.Name = "Label178"
        resources.ApplyResources(Me.lblTrackBearingColor, "lblTrackBearingColor")
        Me.lblTrackBearingColor.Name = "lblTrackBearingColor"
        resources.ApplyResources(Me.Label180, "Label180")
        Me.Label180.Name = "Label180"
        resources.ApplyResources(Me.cmdTrackBearingColor, "cmdTrackBearingColor")
        Me.cmdTrackBearingColor.Name = "cmdTrackBearingColor"
        Me.ToolTip1.SetToolTip(Me.cmdTrackBearingColor, resources.GetString("cmdTrackBearingColor.ToolTip"))
        resources.ApplyResources(Me.lblFlatWalkSpeedUM, "lblFlatWalkSpeedUM")
        Me.lblFlatWalkSpeedUM.Name = "lblFlatWalkSpeedUM"
        resources.ApplyResources(Me.Label154, "Label154")
        Me.Label154.Name = "Label154"
        Me.numFlatWalkSpeed.DecimalPlaces = 1
        Me.numFlatWalkSpeed.Increment = New Decimal(New Integer() {1, 0, 0, 65536})
        resources.ApplyResources(Me.numFlatWalkSpeed, "numFlatWalkSpeed")
        Me.numFlatWalkSpeed.Maximum = New Decimal(New Integer() {10, 0, 0, 0})
        Me.numFlatWalkSpeed.Minimum = New Decimal(New Integer() {2, 0, 0, 0})
        Me.numFlatWalkSpeed.Name = "numFlatWalkSpeed"
        Me.numFlatWalkSpeed.Value = New Decimal(New Integer() {42, 0, 0, 65536})
        resources.ApplyResources(Me.Label106, "Label106")
        Me.Label106.Name = "Label106"
        resources.ApplyResources(Me.Label75, "Label75")
        Me.Label75.Name = "Label75"
        resources.ApplyResources(Me.Label76, "Label76")
        Me.Label76.Name = "Label76"
        resources.ApplyResources(Me.txtTrackEndPosBitmap, "txtTrackEndPosBitmap")
        Me.txtTrackEndPosBitmap.Name = "txtTrackEndPosBitmap"
        resources.ApplyResources(Me.Label46, "Label46")
        Me.Label46.Name = "Label46"
        Me.cboTrackLineWidth.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        resources.ApplyResources(Me.cboTrackLineWidth, "cboTrackLineWidth")
        Me.cboTrackLineWidth.Name = "cboTrackLineWidth"
        Me.cboTrackLineWidth.Sorted = True
        resources.ApplyResources(Me.Label58, "Label58")
        Me.Label58.Name = "Label58"
        resources.ApplyResources(Me.lblTrackLineColor, "lblTrackLineColor")
        Me.lblTrackLineColor.Name = "lblTrackLineColor"
    End Sub

End Class
End Namespace
