' Enables, disables, shows or hides the main window's menu items and toolbar buttons to match the
' kind of map being shown and the current GPX selection. One method does all the work in three
' steps. It first scans every loaded GPX file in the shared gGpxs collection and records whether
' anything is selected. It then sets the state of each menu item, choosing the values by
' visualization type. Last, it copies the menu states onto the matching toolbar buttons, so the
' buttons must be set after the menus. Layout is suspended for the whole pass and resumed at the
' end.
Namespace OkMap
Partial Friend Class frmMdi
    Inherits WinForm.FormPlus

    ''' <summary>
    ''' Recomputes the whole command state from lVisualization, lMap, the global GPX collection,
    ''' gGeoCoordFind and gIsSoftwareRegistered. It keeps no memory of earlier calls, so it can be
    ''' called again after any change to these inputs. The one exception is an unexpected
    ''' lVisualization value, which leaves the menu items as the previous call set them.
    ''' lFileNameImg plays no part in the result.
    ''' </summary>
    Friend Overloads Sub SetMenuMap(ByVal lVisualization As App.eVisType, ByVal lMap As Cartography.XsdMap.map, ByVal lFileNameImg As String)
        Try
            ' Nearly two hundred Enabled and Visible assignments follow. Suspending layout lets
            ' the form lay itself out once, when ResumeLayout runs in the Finally block, instead
            ' of after each change.
            Me.SuspendLayout()
            'Operazioni che pesano troppo per essere fatte ripetutamente quando questa sub è richiamata dall'esterno
            Dim lIsSelWpt As Boolean = False ' è presente almeno un waypoint selezionato?
            Dim lIsSelRte As Boolean = False ' è presente almeno una route selezionata?
            Dim lIsSelRtePt As Boolean = False ' è presente almeno un waypoint di route selezionato?
            Dim lIsSelTrk As Boolean = False ' è presente almeno una track selezionata?
            Dim lIsSelTrkPnt As Boolean = False ' è presente i almeno un trackpoint di track selezionato?
            ' The five flags are OR-accumulated over every loaded GPX file, so each ends True if
            ' at least one file has a selection of that kind. They only feed the zoom-to-selection
            ' items further down. When no files are loaded, the loop runs zero times and every
            ' flag stays False.
            For i As Integer = 0 To gGpxs.gpxFileCollection.Count - 1
                ' A result of -1 means "nothing selected" in that file. Example: file 0 returns
                ' iWpt = -1 and file 1 returns iWpt = 4. The flag goes False, then True, and the
                ' Or keeps it True for any later files. VB's Or does not short-circuit, so every
                ' file is still queried after a flag turns True.
                lIsSelWpt = lIsSelWpt Or (Cartography.FunctionsGpx.GetSelectedWaypointNum(gGpxs.gpxFileCollection(i).gpxs).iWpt <> -1)
                lIsSelRte = lIsSelRte Or (Cartography.FunctionsGpx.GetSelectedRouteNum(gGpxs.gpxFileCollection(i).gpxs).iRte <> -1)
                ' Uses the same route lookup as the line above but reads its iWpt field. A
                ' selected point inside a route therefore counts separately from a selected route
                ' as a whole.
                lIsSelRtePt = lIsSelRtePt Or (Cartography.FunctionsGpx.GetSelectedRouteNum(gGpxs.gpxFileCollection(i).gpxs).iWpt <> -1)
                lIsSelTrk = lIsSelTrk Or (Cartography.FunctionsGpx.GetSelectedTrackNum(gGpxs.gpxFileCollection(i).gpxs).iTrk <> -1)
                ' Reads iPnt from the track lookup, the trackpoint counterpart of the route point
                ' test above.
                lIsSelTrkPnt = lIsSelTrkPnt Or (Cartography.FunctionsGpx.GetSelectedTrackNum(gGpxs.gpxFileCollection(i).gpxs).iPnt <> -1)
            Next
            ' Either no viewer type or no map sends control to the start-up state, whatever type
            ' was passed. This keeps a Nothing map from reaching the DirectCast calls in the Else
            ' branch. Or evaluates both operands here, which is harmless because IsNothing cannot
            ' fail.
            If lVisualization = App.eVisType.None Or IsNothing(lMap) Then
                '=================================================================
                'IL PROGRAMMA SI TROVA ALL'AVVIO: NESSUN VISUALIZZATORE E' APERTO
                '=================================================================
                ' ==> ****   M E N U   F I L E   ****
                mnuModifyMap.Enabled = False
                mnuModifyInfoParam.Enabled = False 'Modify..
                mnuModifyGridParam.Enabled = False 'Modify..
                mnuSaveMap.Enabled = False
                mnuSaveTiledMap.Enabled = False
                mnuSaveMapGdal.Enabled = False 'Save.. Save as...
                mnuSaveMapImage.Enabled = False
                mnuSaveMapScreenshot.Enabled = False 'Save.. Save as...
                mnuPrint.Enabled = False 'Print..
                mnuCopyToClipboardMapImage.Enabled = False
                mnuCopyToClipboardMapScreenshot.Enabled = False
                mnuImportVect.Enabled = False 'Import.. Vectors
                mnuDownloadOSMData.Enabled = False 'Import.. Download OpenStreetMap data
                mnuExportShp.Enabled = False 'Export.. Shp
                ' ==> ****   M E N U   M A P S   ****
                mnuMapsFindNorth.Enabled = False
                mnuMapsFindSouth.Enabled = False
                mnuMapsFindEast.Enabled = False
                mnuMapsFindWest.Enabled = False
                mnuMapsFindCenter.Enabled = False
                mnuViewMapsBounds.Enabled = False
                mnuViewMapsLab.Enabled = False
                ' ==> ****   M E N U   DEM   ****
                mnuDemDownloadDemFiles.Enabled = False 'Dem.. Download Dem files
                mnuViewDemBounds.Enabled = False
                mnuViewDemLab.Enabled = False
                ' ==> *****     M E N U   V I E W    *****
                mnuViewMapInfo.Enabled = False
                mnuViewThumbnail.Enabled = False
                mnuViewLens.Enabled = False
                mnuViewFullScreen.Enabled = False
                mnuViewNorth.Enabled = False
                mnuViewScale.Enabled = False
                mnuViewNavProxCircle.Enabled = False
                mnuViewNavBearing.Enabled = False
                mnuViewWaypoints.Enabled = False
                mnuViewWaypointsProxCircle.Enabled = False
                mnuViewWaypointsLab.Enabled = False
                mnuViewRoutes.Enabled = False
                mnuViewRoutesWptProxCircle.Enabled = False
                mnuViewRoutesLab.Enabled = False
                mnuViewTracks.Enabled = False
                mnuViewTracksPos.Enabled = False
                mnuViewTracksProxCircle.Enabled = False
                mnuViewTracksBands.Enabled = False
                mnuViewTracksBearing.Enabled = False
                mnuViewTracksLab.Enabled = False
                mnuViewToponyms.Enabled = False
                mnuViewPhotos.Enabled = False
                mnuViewMapIcons.Enabled = False
                mnuViewMapComments.Enabled = False
                mnuViewVectData.Enabled = False
                mnuViewVectLab.Enabled = False
                mnuViewGridLatLon.Enabled = False
                mnuViewGridLatLonLab.Enabled = False
                mnuViewGridAlt.Enabled = False
                mnuViewGridAltLab.Enabled = False
                mnuViewGeoRef.Enabled = False
                mnuViewAutoInfo.Enabled = False
                mnuViewLockObjOnMap.Enabled = False
                mnuViewCenterMapOnNav.Enabled = False
                mnuViewRefresh.Enabled = False
                ' ==> ****   M E N U   N A V I G A T E   ****
                mnuZoom.Visible = False
                mnuScale.Visible = False
                mnuZoomWeb.Visible = False
                ' ==> ****   M E N U   F I N D   ****
                mnuGpxsList.Enabled = True
                mnuFindCoordinates.Enabled = False 'Cerca Coordinate. (con timer il pulsante ripristina diventa attivo)
                mnuFindCoordinatesReset.Enabled = False
                ' ==> ****   M E N U   D A T A   ****
                mnuGpxConvertVectToGpx.Enabled = False
                mnuGpxConvertGpxToVect.Enabled = False
                mnuOpenStreetMapWpt.Enabled = False
                ' ==> *****     M E N U   L I S T    *****
                mnuListThemes.Enabled = False
                ' ==> ****   M E N U   T O O L S   ****
                mnuToolSelect.Enabled = False
                mnuNewGeorefPoint.Enabled = False
                mnuNewMapIcon.Enabled = False
                mnuNewMapComment.Enabled = False
                mnuNewPoint.Enabled = False
                mnuNewMultipoint.Enabled = False
                mnuNewPolyline.Enabled = False
                mnuNewPolygon.Enabled = False
                mnuNewPie.Enabled = False
                mnuNewToponym.Enabled = False
                mnuNewWaypoint.Enabled = False
                mnuNewRoute.Enabled = False
                mnuNewTrack.Enabled = False
                mnuDistance.Enabled = False
                mnuArea.Enabled = False
                mnuResetDistance.Enabled = False
                ' ==> ****   M E N U   U T I L I T I E S   ****
                mnuUtGoogleEarthMap.Enabled = False
                mnuUtGoogleMapWeb.Enabled = False
                mnuUtGoogleEarthWeb.Enabled = False
                '=================================================================
            Else
                ' Each case assigns nearly every item again, so the result does not depend on the
                ' order of earlier calls. If the value matches no case, the menu items keep their
                ' previous states. The toolbar buttons are still recomputed from those states
                ' afterwards.
                Select Case lVisualization
                    Case App.eVisType.WebMap
                        ' ==> ****   M E N U   F I L E   ****
                        mnuModifyMap.Enabled = False
                        mnuModifyInfoParam.Enabled = False 'Modify..
                        mnuModifyGridParam.Enabled = False 'Modify..
                        mnuSaveMap.Enabled = False
                        mnuSaveTiledMap.Enabled = False
                        mnuSaveMapGdal.Enabled = False 'Save.. Save as...
                        mnuSaveMapImage.Enabled = False
                        mnuSaveMapScreenshot.Enabled = True 'Save.. Save as...
                        mnuPrint.Enabled = False 'Print..
                        mnuCopyToClipboardMapImage.Enabled = False
                        mnuCopyToClipboardMapScreenshot.Enabled = True
                        mnuImportVect.Enabled = False 'Import.. Vectors
                        mnuDownloadOSMData.Enabled = False 'Import.. Download OpenStreetMap data
                        mnuExportShp.Enabled = False 'Export.. Shp
                        ' ==> ****   M E N U   M A P S   ****
                        mnuMapsFindNorth.Enabled = True
                        mnuMapsFindSouth.Enabled = True
                        mnuMapsFindEast.Enabled = True
                        mnuMapsFindWest.Enabled = True
                        mnuMapsFindCenter.Enabled = True
                        mnuViewMapsBounds.Enabled = True
                        mnuViewMapsLab.Enabled = True
                        ' ==> ****   M E N U   DEM   ****
                        mnuDemDownloadDemFiles.Enabled = True 'Dem.. Download Dem files
                        mnuViewDemBounds.Enabled = True
                        mnuViewDemLab.Enabled = True
                        ' ==> *****     M E N U   V I E W    *****
                        mnuViewMapInfo.Enabled = True
                        ' Thumbnail, map icons, map comments, vector data and georeference views
                        ' are off for web maps. The rest of the View menu, including the GPX
                        ' overlays and the grids, stays on.
                        mnuViewThumbnail.Enabled = False
                        mnuViewLens.Enabled = True
                        mnuViewFullScreen.Enabled = True
                        mnuViewNorth.Enabled = True
                        mnuViewScale.Enabled = True
                        mnuViewNavProxCircle.Enabled = True
                        mnuViewNavBearing.Enabled = True
                        mnuViewWaypoints.Enabled = True
                        mnuViewWaypointsProxCircle.Enabled = True
                        mnuViewWaypointsLab.Enabled = True
                        mnuViewRoutes.Enabled = True
                        mnuViewRoutesWptProxCircle.Enabled = True
                        mnuViewRoutesLab.Enabled = True
                        mnuViewTracksPos.Enabled = True
                        mnuViewTracksProxCircle.Enabled = True
                        mnuViewTracksBands.Enabled = True
                        mnuViewTracksBearing.Enabled = True
                        mnuViewTracks.Enabled = True
                        mnuViewTracksLab.Enabled = True
                        mnuViewToponyms.Enabled = True
                        mnuViewPhotos.Enabled = True
                        mnuViewMapIcons.Enabled = False
                        mnuViewMapComments.Enabled = False
                        mnuViewVectData.Enabled = False
                        mnuViewVectLab.Enabled = False
                        mnuViewGridLatLon.Enabled = True
                        mnuViewGridLatLonLab.Enabled = True
                        mnuViewGridAlt.Enabled = True
                        mnuViewGridAltLab.Enabled = True
                        mnuViewGeoRef.Enabled = False 'disponibile solo per mappe raster
                        mnuViewAutoInfo.Enabled = True
                        mnuViewLockObjOnMap.Enabled = True
                        mnuViewCenterMapOnNav.Enabled = True
                        mnuViewRefresh.Enabled = True
                        ' ==> ****   M E N U   N A V I G A T E   ****
                        mnuZoom.Visible = False
                        mnuScale.Visible = False
                        mnuZoomWeb.Visible = True
                        ' Zooming to the selection needs two conditions: the registration flag is
                        ' set and at least one waypoint, route, route point, track or trackpoint
                        ' is selected in any loaded file. Example: registered with one selected
                        ' trackpoint gives True, and unregistered with the same selection gives
                        ' False. The raster and vector cases do not check registration for this
                        ' item.
                        mnuZoomWebSel.Enabled = gIsSoftwareRegistered And (lIsSelWpt Or lIsSelRte Or lIsSelRtePt Or lIsSelTrk Or lIsSelTrkPnt)
                        ' ==> ****   M E N U   F I N D   ****
                        mnuGpxsList.Enabled = True
                        mnuFindCoordinates.Enabled = True 'Cerca Coordinate. (con timer il pulsante ripristina diventa attivo)
                        ' The reset item is usable only while a coordinate search result is stored
                        ' in gGeoCoordFind.
                        mnuFindCoordinatesReset.Enabled = Not IsNothing(gGeoCoordFind)
                        ' ==> ****   M E N U   D A T A   ****
                        mnuGpxConvertVectToGpx.Enabled = ((Not IsNothing(DirectCast(lMap, Cartography.XsdMap.mapType).vect)) AndAlso (DirectCast(lMap, Cartography.XsdMap.mapType).vect.themeCollection.Count > 0))
                        ' Converting GPX to vectors needs at least one loaded GPX file. The
                        ' Nothing test guards the Count read through AndAlso.
                        mnuGpxConvertGpxToVect.Enabled = (Not IsNothing(gGpxs.gpxFileCollection)) AndAlso (gGpxs.gpxFileCollection.Count > 0)
                        mnuOpenStreetMapWpt.Enabled = True
                        ' ==> *****     M E N U   L I S T    *****
                        mnuListThemes.Enabled = False
                        ' ==> ****   M E N U   T O O L S   ****
                        mnuToolSelect.Enabled = True
                        mnuNewGeorefPoint.Enabled = False
                        mnuNewMapIcon.Enabled = False
                        mnuNewMapComment.Enabled = False
                        mnuNewPoint.Enabled = False
                        mnuNewMultipoint.Enabled = False
                        mnuNewPolyline.Enabled = False
                        mnuNewPolygon.Enabled = False
                        mnuNewPie.Enabled = False
                        mnuNewToponym.Enabled = True
                        mnuNewWaypoint.Enabled = True
                        mnuNewRoute.Enabled = True
                        mnuNewTrack.Enabled = True
                        mnuDistance.Enabled = True
                        mnuArea.Enabled = True
                        mnuResetDistance.Enabled = True
                        ' ==> ****   M E N U   U T I L I T I E S   ****
                        mnuUtGoogleEarthMap.Enabled = False 'disponibile solo per mappe raster
                        mnuUtGoogleMapWeb.Enabled = True
                        mnuUtGoogleEarthWeb.Enabled = True
                        '=================================================================
                    Case App.eVisType.RasterMap
                        ' ==> ****   M E N U   F I L E   ****
                        mnuModifyMap.Enabled = True
                        mnuModifyInfoParam.Enabled = True 'Modify..
                        mnuModifyGridParam.Enabled = True 'Modify..
                        mnuSaveMap.Enabled = True
                        mnuSaveTiledMap.Enabled = True
                        mnuSaveMapGdal.Enabled = True 'Save.. Save as...
                        mnuSaveMapImage.Enabled = True
                        mnuSaveMapScreenshot.Enabled = True 'Save.. Save as...
                        mnuPrint.Enabled = True 'Print..
                        mnuCopyToClipboardMapImage.Enabled = True
                        mnuCopyToClipboardMapScreenshot.Enabled = True
                        mnuImportVect.Enabled = True 'Import.. Vectors
                        mnuDownloadOSMData.Enabled = True 'Import.. Download OpenStreetMap data
                        ' Shapefile export uses the same vector-theme test as the Data menu below.
                        ' The export is offered only when the map's vector data holds at least one
                        ' theme.
                        mnuExportShp.Enabled = ((Not IsNothing(DirectCast(lMap, Cartography.XsdMap.mapType).vect)) AndAlso (DirectCast(lMap, Cartography.XsdMap.mapType).vect.themeCollection.Count > 0))
                        ' ==> ****   M E N U   M A P S   ****
                        mnuMapsFindNorth.Enabled = True
                        mnuMapsFindSouth.Enabled = True
                        mnuMapsFindEast.Enabled = True
                        mnuMapsFindWest.Enabled = True
                        mnuMapsFindCenter.Enabled = True
                        mnuViewMapsBounds.Enabled = True
                        mnuViewMapsLab.Enabled = True
                        ' ==> ****   M E N U   DEM   ****
                        mnuDemDownloadDemFiles.Enabled = True 'Dem.. Download Dem files
                        mnuViewDemBounds.Enabled = True
                        mnuViewDemLab.Enabled = True
                        ' ==> *****     M E N U   V I E W    *****
                        mnuViewMapInfo.Enabled = True
                        ' Thumbnail and georeference views are enabled here. In the vector case
                        ' the thumbnail, lens and georeference views are all off.
                        mnuViewThumbnail.Enabled = True
                        mnuViewLens.Enabled = True
                        mnuViewFullScreen.Enabled = True
                        mnuViewNorth.Enabled = True
                        mnuViewScale.Enabled = True
                        mnuViewNavProxCircle.Enabled = True
                        mnuViewNavBearing.Enabled = True
                        mnuViewWaypoints.Enabled = True
                        mnuViewWaypointsProxCircle.Enabled = True
                        mnuViewWaypointsLab.Enabled = True
                        mnuViewRoutes.Enabled = True
                        mnuViewRoutesWptProxCircle.Enabled = True
                        mnuViewRoutesLab.Enabled = True
                        mnuViewTracksPos.Enabled = True
                        mnuViewTracksProxCircle.Enabled = True
                        mnuViewTracksBands.Enabled = True
                        mnuViewTracksBearing.Enabled = True
                        mnuViewTracks.Enabled = True
                        mnuViewTracksLab.Enabled = True
                        mnuViewToponyms.Enabled = True
                        mnuViewPhotos.Enabled = True
                        mnuViewMapIcons.Enabled = True
                        mnuViewMapComments.Enabled = True
                        mnuViewVectData.Enabled = True
                        mnuViewVectLab.Enabled = True
                        mnuViewGridLatLon.Enabled = True
                        mnuViewGridLatLonLab.Enabled = True
                        mnuViewGridAlt.Enabled = True
                        mnuViewGridAltLab.Enabled = True
                        mnuViewGeoRef.Enabled = True
                        mnuViewAutoInfo.Enabled = True
                        mnuViewLockObjOnMap.Enabled = True
                        mnuViewCenterMapOnNav.Enabled = True
                        mnuViewRefresh.Enabled = True
                        ' ==> ****   M E N U   N A V I G A T E   ****
                        mnuZoom.Visible = True
                        mnuScale.Visible = False
                        mnuZoomWeb.Visible = False
                        mnuZoomSel.Enabled = lIsSelWpt Or lIsSelRte Or lIsSelRtePt Or lIsSelTrk Or lIsSelTrkPnt
                        ' ==> ****   M E N U   F I N D   ****
                        mnuGpxsList.Enabled = True
                        mnuFindCoordinates.Enabled = True 'Cerca Coordinate. (con timer il pulsante ripristina diventa attivo)
                        mnuFindCoordinatesReset.Enabled = Not IsNothing(gGeoCoordFind)
                        ' ==> ****   M E N U   D A T A   ****
                        mnuGpxConvertVectToGpx.Enabled = ((Not IsNothing(DirectCast(lMap, Cartography.XsdMap.mapType).vect)) AndAlso (DirectCast(lMap, Cartography.XsdMap.mapType).vect.themeCollection.Count > 0))
                        mnuGpxConvertGpxToVect.Enabled = (Not IsNothing(gGpxs.gpxFileCollection)) AndAlso (gGpxs.gpxFileCollection.Count > 0)
                        mnuOpenStreetMapWpt.Enabled = True
                        ' ==> *****     M E N U   L I S T    *****
                        mnuListThemes.Enabled = True
                        ' ==> ****   M E N U   T O O L S   ****
                        mnuToolSelect.Enabled = True
                        ' Stays off for every displayed map. Placing georeference points is
                        ' enabled only in the calibration case.
                        mnuNewGeorefPoint.Enabled = False
                        mnuNewMapIcon.Enabled = True
                        mnuNewMapComment.Enabled = True
                        mnuNewPoint.Enabled = True
                        mnuNewMultipoint.Enabled = True
                        mnuNewPolyline.Enabled = True
                        mnuNewPolygon.Enabled = True
                        mnuNewPie.Enabled = True
                        mnuNewToponym.Enabled = True
                        mnuNewWaypoint.Enabled = True
                        mnuNewRoute.Enabled = True
                        mnuNewTrack.Enabled = True
                        mnuDistance.Enabled = True
                        mnuArea.Enabled = True
                        mnuResetDistance.Enabled = True
                        ' ==> ****   M E N U   U T I L I T I E S   ****
                        mnuUtGoogleEarthMap.Enabled = True
                        mnuUtGoogleMapWeb.Enabled = True
                        mnuUtGoogleEarthWeb.Enabled = True
                        '=================================================================
                    Case App.eVisType.VectorialMap
                        ' ==> ****   M E N U   F I L E   ****
                        mnuModifyMap.Enabled = True
                        mnuModifyInfoParam.Enabled = True 'Modify..
                        mnuModifyGridParam.Enabled = True 'Modify..
                        mnuSaveMap.Enabled = True
                        mnuSaveTiledMap.Enabled = False
                        mnuSaveMapGdal.Enabled = False 'Save.. Save as...
                        mnuSaveMapImage.Enabled = True
                        mnuSaveMapScreenshot.Enabled = True 'Save.. Save as...
                        mnuPrint.Enabled = True 'Print..
                        mnuCopyToClipboardMapImage.Enabled = True
                        mnuCopyToClipboardMapScreenshot.Enabled = True
                        mnuImportVect.Enabled = True 'Import.. Vectors
                        mnuDownloadOSMData.Enabled = True 'Import.. Download OpenStreetMap data
                        mnuExportShp.Enabled = ((Not IsNothing(DirectCast(lMap, Cartography.XsdMap.mapType).vect)) AndAlso (DirectCast(lMap, Cartography.XsdMap.mapType).vect.themeCollection.Count > 0))
                        ' ==> ****   M E N U   M A P S   ****
                        mnuMapsFindNorth.Enabled = True
                        mnuMapsFindSouth.Enabled = True
                        mnuMapsFindEast.Enabled = True
                        mnuMapsFindWest.Enabled = True
                        mnuMapsFindCenter.Enabled = True
                        mnuViewMapsBounds.Enabled = True
                        mnuViewMapsLab.Enabled = True
                        ' ==> ****   M E N U   DEM   ****
                        mnuDemDownloadDemFiles.Enabled = True 'Dem.. Download Dem files
                        mnuViewDemBounds.Enabled = True
                        mnuViewDemLab.Enabled = True
                        ' ==> *****     M E N U   V I E W    *****
                        mnuViewMapInfo.Enabled = True
                        mnuViewThumbnail.Enabled = False
                        mnuViewLens.Enabled = False
                        mnuViewFullScreen.Enabled = True
                        mnuViewNorth.Enabled = True
                        mnuViewScale.Enabled = True
                        mnuViewNavProxCircle.Enabled = True
                        mnuViewNavBearing.Enabled = True
                        mnuViewWaypoints.Enabled = True
                        mnuViewWaypointsProxCircle.Enabled = True
                        mnuViewWaypointsLab.Enabled = True
                        mnuViewRoutes.Enabled = True
                        mnuViewRoutesWptProxCircle.Enabled = True
                        mnuViewRoutesLab.Enabled = True
                        mnuViewTracksPos.Enabled = True
                        mnuViewTracksProxCircle.Enabled = True
                        mnuViewTracksBands.Enabled = True
                        mnuViewTracksBearing.Enabled = True
                        mnuViewTracks.Enabled = True
                        mnuViewTracksLab.Enabled = True
                        mnuViewToponyms.Enabled = True
                        mnuViewPhotos.Enabled = True
                        mnuViewMapIcons.Enabled = True
                        mnuViewMapComments.Enabled = True
                        mnuViewVectData.Enabled = True
                        mnuViewVectLab.Enabled = True
                        mnuViewGridLatLon.Enabled = True
                        mnuViewGridLatLonLab.Enabled = True
                        mnuViewGridAlt.Enabled = True
                        mnuViewGridAltLab.Enabled = True
                        mnuViewGeoRef.Enabled = False
                        mnuViewAutoInfo.Enabled = True
                        mnuViewLockObjOnMap.Enabled = True
                        mnuViewCenterMapOnNav.Enabled = True
                        mnuViewRefresh.Enabled = True
                        ' ==> ****   M E N U   N A V I G A T E   ****
                        mnuZoom.Visible = False
                        mnuScale.Visible = True
                        mnuZoomWeb.Visible = False
                        ' Because mnuZoom is hidden in this mode, the toolbar zoom-to-selection
                        ' button follows mnuScaleSel, which this method does not set, rather than
                        ' this item.
                        mnuZoomSel.Enabled = lIsSelWpt Or lIsSelRte Or lIsSelRtePt Or lIsSelTrk Or lIsSelTrkPnt
                        ' ==> ****   M E N U   F I N D   ****
                        mnuGpxsList.Enabled = True
                        mnuFindCoordinates.Enabled = True 'Cerca Coordinate. (con timer il pulsante ripristina diventa attivo)
                        mnuFindCoordinatesReset.Enabled = Not IsNothing(gGeoCoordFind)
                        ' ==> ****   M E N U   D A T A   ****
                        mnuGpxConvertVectToGpx.Enabled = ((Not IsNothing(DirectCast(lMap, Cartography.XsdMap.mapType).vect)) AndAlso (DirectCast(lMap, Cartography.XsdMap.mapType).vect.themeCollection.Count > 0))
                        mnuGpxConvertGpxToVect.Enabled = (Not IsNothing(gGpxs.gpxFileCollection)) AndAlso (gGpxs.gpxFileCollection.Count > 0)
                        mnuOpenStreetMapWpt.Enabled = True
                        ' ==> *****     M E N U   L I S T    *****
                        mnuListThemes.Enabled = True
                        ' ==> ****   M E N U   T O O L S   ****
                        mnuToolSelect.Enabled = True
                        mnuNewGeorefPoint.Enabled = False
                        mnuNewMapIcon.Enabled = True
                        mnuNewMapComment.Enabled = True
                        mnuNewPoint.Enabled = True
                        mnuNewMultipoint.Enabled = True
                        mnuNewPolyline.Enabled = True
                        mnuNewPolygon.Enabled = True
                        mnuNewPie.Enabled = True
                        mnuNewToponym.Enabled = True
                        mnuNewWaypoint.Enabled = True
                        mnuNewRoute.Enabled = True
                        mnuNewTrack.Enabled = True
                        mnuDistance.Enabled = True
                        mnuArea.Enabled = True
                        mnuResetDistance.Enabled = True
                        ' ==> ****   M E N U   U T I L I T I E S   ****
                        mnuUtGoogleEarthMap.Enabled = False  'disponibile solo per mappe raster
                        mnuUtGoogleMapWeb.Enabled = True
                        mnuUtGoogleEarthWeb.Enabled = True
                        '=================================================================
                    Case App.eVisType.CalibrateNewMap, App.eVisType.CalibrateMap
                        '=================================================================
                        ' ==> ****   M E N U   F I L E   ****
                        mnuModifyMap.Enabled = False
                        mnuModifyInfoParam.Enabled = False 'Modify..
                        mnuModifyGridParam.Enabled = False 'Modify..
                        mnuSaveMap.Enabled = False
                        mnuSaveTiledMap.Enabled = False
                        mnuSaveMapGdal.Enabled = False 'Save.. Save as...
                        mnuSaveMapImage.Enabled = False
                        mnuSaveMapScreenshot.Enabled = False 'Save.. Save as...
                        mnuPrint.Enabled = False 'Print..
                        mnuCopyToClipboardMapImage.Enabled = False
                        mnuCopyToClipboardMapScreenshot.Enabled = False
                        mnuImportVect.Enabled = False 'Import.. Vectors
                        mnuDownloadOSMData.Enabled = False 'Import.. Download OpenStreetMap data
                        mnuExportShp.Enabled = False
                        ' ==> ****   M E N U   M A P S   ****
                        mnuMapsFindNorth.Enabled = False
                        mnuMapsFindSouth.Enabled = False
                        mnuMapsFindEast.Enabled = False
                        mnuMapsFindWest.Enabled = False
                        mnuMapsFindCenter.Enabled = False
                        mnuViewMapsBounds.Enabled = False
                        mnuViewMapsLab.Enabled = False
                        ' ==> ****   M E N U   DEM   ****
                        mnuDemDownloadDemFiles.Enabled = False 'Dem.. Download Dem files
                        mnuViewDemBounds.Enabled = False
                        mnuViewDemLab.Enabled = False
                        ' ==> *****     M E N U   V I E W    *****
                        mnuViewMapInfo.Enabled = False
                        ' Only image-inspection views stay on: thumbnail, lens, full screen, auto
                        ' info and object locking. Nothing else in the View menu is available
                        ' during calibration.
                        mnuViewThumbnail.Enabled = True
                        mnuViewLens.Enabled = True
                        mnuViewFullScreen.Enabled = True
                        mnuViewNorth.Enabled = False
                        mnuViewScale.Enabled = False
                        mnuViewNavProxCircle.Enabled = False
                        mnuViewNavBearing.Enabled = False
                        mnuViewWaypoints.Enabled = False
                        mnuViewWaypointsProxCircle.Enabled = False
                        mnuViewWaypointsLab.Enabled = False
                        mnuViewRoutes.Enabled = False
                        mnuViewRoutesWptProxCircle.Enabled = False
                        mnuViewRoutesLab.Enabled = False
                        mnuViewTracksPos.Enabled = False
                        mnuViewTracksProxCircle.Enabled = False
                        mnuViewTracksBands.Enabled = False
                        mnuViewTracksBearing.Enabled = False
                        mnuViewTracks.Enabled = False
                        mnuViewTracksLab.Enabled = False
                        mnuViewToponyms.Enabled = False
                        mnuViewPhotos.Enabled = False
                        mnuViewMapIcons.Enabled = False
                        mnuViewMapComments.Enabled = False
                        mnuViewVectData.Enabled = False
                        mnuViewVectLab.Enabled = False
                        mnuViewGridLatLon.Enabled = False
                        mnuViewGridLatLonLab.Enabled = False
                        mnuViewGridAlt.Enabled = False
                        mnuViewGridAltLab.Enabled = False
                        mnuViewGeoRef.Enabled = False
                        mnuViewAutoInfo.Enabled = True
                        mnuViewLockObjOnMap.Enabled = True
                        mnuViewCenterMapOnNav.Enabled = False
                        mnuViewRefresh.Enabled = False
                        ' ==> ****   M E N U   N A V I G A T E   ****
                        mnuZoom.Visible = True
                        mnuScale.Visible = False
                        mnuZoomWeb.Visible = False
                        mnuZoomSel.Enabled = False
                        ' ==> ****   M E N U   F I N D   ****
                        mnuGpxsList.Enabled = True
                        mnuFindCoordinates.Enabled = False 'Cerca Coordinate. (con timer il pulsante ripristina diventa attivo)
                        mnuFindCoordinatesReset.Enabled = False
                        ' ==> ****   M E N U   D A T A   ****
                        mnuGpxConvertVectToGpx.Enabled = False
                        mnuGpxConvertGpxToVect.Enabled = False
                        mnuOpenStreetMapWpt.Enabled = False
                        ' ==> *****     M E N U   L I S T    *****
                        mnuListThemes.Enabled = False
                        ' ==> ****   M E N U   T O O L S   ****
                        mnuToolSelect.Enabled = True
                        mnuNewGeorefPoint.Enabled = True
                        mnuNewMapIcon.Enabled = False
                        mnuNewMapComment.Enabled = False
                        mnuNewPoint.Enabled = False
                        mnuNewMultipoint.Enabled = False
                        mnuNewPolyline.Enabled = False
                        mnuNewPolygon.Enabled = False
                        mnuNewPie.Enabled = False
                        mnuNewToponym.Enabled = False
                        mnuNewWaypoint.Enabled = False
                        mnuNewRoute.Enabled = False
                        mnuNewTrack.Enabled = False
                        mnuDistance.Enabled = False
                        mnuArea.Enabled = False
                        mnuResetDistance.Enabled = False
                        ' ==> ****   M E N U   U T I L I T I E S   ****
                        mnuUtGoogleEarthMap.Enabled = False
                        mnuUtGoogleMapWeb.Enabled = False
                        mnuUtGoogleEarthWeb.Enabled = False
                End Select
            End If
            ' Each toolbar button copies its menu item's state, gated by the top-level menu and
            ' any submenu on its path. The button is on only if every level is enabled. This
            ' method never sets the top-level or submenu states it reads, so their current values
            ' decide.
            btnModifyMap.Enabled = mnuFile.Enabled And mnuModify.Enabled And mnuModifyMap.Enabled
            btnModifyInfoParam.Enabled = mnuFile.Enabled And mnuModify.Enabled And mnuModifyInfoParam.Enabled
            btnModifyGridParam.Enabled = mnuFile.Enabled And mnuModify.Enabled And mnuModifyGridParam.Enabled
            btnSaveMap.Enabled = mnuFile.Enabled And mnuSave.Enabled And mnuSaveMap.Enabled
            btnSaveTiledMap.Enabled = mnuFile.Enabled And mnuSave.Enabled And mnuSaveTiledMap.Enabled
            btnSaveMapGdal.Enabled = mnuFile.Enabled And mnuSave.Enabled And mnuSaveMapGdal.Enabled
            btnPrint.Enabled = mnuFile.Enabled And mnuPrint.Enabled
            btnImportVect.Enabled = mnuFile.Enabled And mnuImport.Enabled And mnuImportVect.Enabled
            btnDownloadOSMData.Enabled = mnuFile.Enabled And mnuImport.Enabled And mnuDownloadOSMData.Enabled
            btnExportShp.Enabled = mnuFile.Enabled And mnuExport.Enabled And mnuExportShp.Enabled
            btnMapsFindNorth.Enabled = mnuMaps.Enabled And mnuMapsFindNorth.Enabled
            btnMapsFindSouth.Enabled = mnuMaps.Enabled And mnuMapsFindSouth.Enabled
            btnMapsFindEast.Enabled = mnuMaps.Enabled And mnuMapsFindEast.Enabled
            btnMapsFindWest.Enabled = mnuMaps.Enabled And mnuMapsFindWest.Enabled
            btnViewMapsBounds.Enabled = mnuMaps.Enabled And mnuViewMapsBounds.Enabled
            btnViewMapsLab.Enabled = mnuMaps.Enabled And mnuViewMapsLab.Enabled
            btnDemDownloadDemFiles.Enabled = mnuDem.Enabled And mnuDemDownloadDemFiles.Enabled
            btnViewDemBounds.Enabled = mnuDem.Enabled And mnuViewDemBounds.Enabled
            btnViewDemLab.Enabled = mnuDem.Enabled And mnuViewDemLab.Enabled
            btnViewMapInfo.Enabled = mnuView.Enabled And mnuViewMapInfo.Enabled
            btnViewThumbnail.Enabled = mnuView.Enabled And mnuViewThumbnail.Enabled
            btnViewLens.Enabled = mnuView.Enabled And mnuViewLens.Enabled
            btnViewFullScreen.Enabled = mnuView.Enabled And mnuViewFullScreen.Enabled
            ' mnuViewNightVision is never assigned in this method, so this button reflects
            ' whatever state that item already has.
            btnViewNightVision.Enabled = mnuView.Enabled And mnuViewNightVision.Enabled
            btnViewNorth.Enabled = mnuView.Enabled And mnuViewNorth.Enabled
            btnViewScale.Enabled = mnuView.Enabled And mnuViewScale.Enabled
            btnViewNavProxCircle.Enabled = mnuView.Enabled And mnuViewNavProxCircle.Enabled
            btnViewNavBearing.Enabled = mnuView.Enabled And mnuViewNavBearing.Enabled
            btnViewWaypoints.Enabled = mnuView.Enabled And mnuViewWaypoints.Enabled
            btnViewWaypointsProxCircle.Enabled = mnuView.Enabled And mnuViewWaypointsProxCircle.Enabled
            btnViewWaypointsLab.Enabled = mnuView.Enabled And mnuViewWaypointsLab.Enabled
            btnViewRoutes.Enabled = mnuView.Enabled And mnuViewRoutes.Enabled
            btnViewRoutesWptProxCircle.Enabled = mnuView.Enabled And mnuViewRoutesWptProxCircle.Enabled
            btnViewRoutesLab.Enabled = mnuView.Enabled And mnuViewRoutesLab.Enabled
            btnViewTracks.Enabled = mnuView.Enabled And mnuViewTracks.Enabled
            btnViewTracksPos.Enabled = mnuView.Enabled And mnuViewTracksPos.Enabled
            btnViewTracksProxCircle.Enabled = mnuView.Enabled And mnuViewTracksProxCircle.Enabled
            btnViewTracksBands.Enabled = mnuView.Enabled And mnuViewTracksBands.Enabled
            btnViewTracksBearing.Enabled = mnuView.Enabled And mnuViewTracksBearing.Enabled
            btnViewTracksLab.Enabled = mnuView.Enabled And mnuViewTracksLab.Enabled
            btnViewToponyms.Enabled = mnuView.Enabled And mnuViewToponyms.Enabled
            btnViewPhotos.Enabled = mnuView.Enabled And mnuViewPhotos.Enabled
            btnViewMapIcons.Enabled = mnuView.Enabled And mnuViewMapIcons.Enabled
            btnViewMapComments.Enabled = mnuView.Enabled And mnuViewMapComments.Enabled
            btnViewVectData.Enabled = mnuView.Enabled And mnuViewVectData.Enabled
            btnViewVectLab.Enabled = mnuView.Enabled And mnuViewVectLab.Enabled
            btnViewGridLatLon.Enabled = mnuView.Enabled And mnuViewGridLatLon.Enabled
            btnViewGridLatLonLab.Enabled = mnuView.Enabled And mnuViewGridLatLonLab.Enabled
            btnViewGridAlt.Enabled = mnuView.Enabled And mnuViewGridAlt.Enabled
            btnViewGridAltLab.Enabled = mnuView.Enabled And mnuViewGridAltLab.Enabled
            btnViewGeoRef.Enabled = mnuView.Enabled And mnuViewGeoRef.Enabled
            btnViewAutoInfo.Enabled = mnuView.Enabled And mnuViewAutoInfo.Enabled
            btnViewLockObjOnMap.Enabled = mnuView.Enabled And mnuViewLockObjOnMap.Enabled
            ' This button is gated by the Navigate menu's Enabled state, while the other View
            ' buttons use the View menu's state.
            btnViewCenterMapOnNav.Enabled = mnuNavigate.Enabled And mnuViewCenterMapOnNav.Enabled
            btnViewRefresh.Enabled = mnuView.Enabled And mnuViewRefresh.Enabled
            ' Each of the three zoom menus contributes only while visible, and at most one is made
            ' visible above. Example: for a vector map, mnuScale alone is visible, so the button
            ' follows mnuScaleInc. In the start-up state, all three are hidden and the button is
            ' off.
            btnZoomInc.Enabled = (mnuZoom.Visible And mnuZoomInc.Enabled) _
                            Or (mnuScale.Visible And mnuScaleInc.Enabled) _
                            Or (mnuZoomWeb.Visible And mnuZoomWebInc.Enabled)
            btnZoomDec.Enabled = (mnuZoom.Visible And mnuZoomDec.Enabled) _
                            Or (mnuScale.Visible And mnuScaleDec.Enabled) _
                            Or (mnuZoomWeb.Visible And mnuZoomWebDec.Enabled)
            ' Fitting has no web-zoom term, so this button is off for web maps whatever the web
            ' items say.
            btnZoomFit.Enabled = (mnuZoom.Visible And mnuZoomFit.Enabled) _
                            Or (mnuScale.Visible And mnuScaleFit.Enabled)
            ' For a web map, this button follows mnuZoomWebSel, the registration-gated item. For a
            ' raster or calibration view, it follows mnuZoomSel.
            btnZoomSel.Enabled = (mnuZoom.Visible And mnuZoomSel.Enabled) _
                            Or (mnuScale.Visible And mnuScaleSel.Enabled) _
                            Or (mnuZoomWeb.Visible And mnuZoomWebSel.Enabled)
            ' Actual-size zoom exists only in the plain zoom menu, so this button is on only for
            ' raster and calibration views.
            btnZoom100.Enabled = (mnuZoom.Visible And mnuZoom100.Enabled)
            ' The remaining buttons follow the same pattern: the top-level menu's state AND the
            ' item's state.
            btnGpxsList.Enabled = mnuFind.Enabled And mnuGpxsList.Enabled
            btnFindCoordinates.Enabled = mnuFind.Enabled And mnuFindCoordinates.Enabled
            btnFindCoordinatesReset.Enabled = mnuFind.Enabled And mnuFindCoordinatesReset.Enabled
            btnGpxConvertVectToGpx.Enabled = mnuData.Enabled And mnuGpxConvertVectToGpx.Enabled
            btnGpxConvertGpxToVect.Enabled = mnuData.Enabled And mnuGpxConvertGpxToVect.Enabled
            btnOpenStreetMapWpt.Enabled = mnuData.Enabled And mnuOpenStreetMapWpt.Enabled
            btnListThemes.Enabled = mnuList.Enabled And mnuListThemes.Enabled
            btnToolSelect.Enabled = mnuTools.Enabled And mnuToolSelect.Enabled
            btnNewGeorefPoint.Enabled = mnuTools.Enabled And mnuNewGeorefPoint.Enabled
            btnNewMapIcon.Enabled = mnuTools.Enabled And mnuNewMapIcon.Enabled
            btnNewMapComment.Enabled = mnuTools.Enabled And mnuNewMapComment.Enabled
            btnNewPoint.Enabled = mnuTools.Enabled And mnuNewPoint.Enabled
            btnNewMultipoint.Enabled = mnuTools.Enabled And mnuNewMultipoint.Enabled
            btnNewPolyline.Enabled = mnuTools.Enabled And mnuNewPolyline.Enabled
            btnNewPolygon.Enabled = mnuTools.Enabled And mnuNewPolygon.Enabled
            btnNewPie.Enabled = mnuTools.Enabled And mnuNewPie.Enabled
            btnNewToponym.Enabled = mnuTools.Enabled And mnuNewToponym.Enabled
            btnNewWaypoint.Enabled = mnuTools.Enabled And mnuNewWaypoint.Enabled
            btnNewRoute.Enabled = mnuTools.Enabled And mnuNewRoute.Enabled
            btnNewTrack.Enabled = mnuTools.Enabled And mnuNewTrack.Enabled
            btnDistance.Enabled = mnuTools.Enabled And mnuDistance.Enabled
            btnArea.Enabled = mnuTools.Enabled And mnuArea.Enabled
            btnResetDistance.Enabled = mnuTools.Enabled And mnuResetDistance.Enabled
            ' The Google utility buttons mirror their menu items. The map item can only be on for
            ' a raster map.
            btnUtGoogleEarthMap.Enabled = mnuUtilities.Enabled And mnuUtGoogleEarthMap.Enabled
            btnUtGoogleMapWeb.Enabled = mnuUtilities.Enabled And mnuUtGoogleMapWeb.Enabled
            btnUtGoogleEarthWeb.Enabled = mnuUtilities.Enabled And mnuUtGoogleEarthWeb.Enabled
        Catch ex As Exception
            ' Any failure while setting states, such as a failed DirectCast on lMap, is reported
            ' through the application's fatal error routine. End then stops the whole program
            ' instead of leaving the commands half set.
            Dim objErr As New WinForm.ErrorMessage(ex)
            App.FatalError(objErr)
            End
        Finally
            ' Balances the SuspendLayout at the top so the form lays out once with all new states.
            Me.ResumeLayout()
        End Try
    End Sub

End Class
End Namespace
