' Sets the enabled and visible state, and the zoom labels, of the main window's menu and toolbar
' items to match the kind of map being shown and what is currently selected. A single method first
' scans the shared GPX, toponym and photo collections for any selected element. When no map is
' shown it disables the map-dependent items; otherwise it reads the map's own selection and
' applies one of four item sets chosen by visualization type. Routing, coordinate-search and
' navigation items also depend on form and global state read at call time, so the menus reflect
' that state only as of the last call. Layout is suspended around the whole update, and any
' exception is treated as fatal.
Option Explicit On
Imports System.Math
Imports System.IO
Imports System.Runtime.Serialization.Formatters.Binary
Imports Microsoft.VisualBasic.ApplicationServices
Imports System.Drawing.Drawing2D
Imports System.Data.SQLite
Imports WeifenLuo.WinFormsUI.Docking
Imports Cartography.PublicDeclaration
Imports WinForm
Imports Cartography.FunctionsGpx
Imports Cartography.FunctionsVect
Imports Cartography.FunctionsTop
Imports Cartography.FunctionsPho

''' <summary>Esta clase declara el formulario principal MDI</summary>
Partial Friend Class frmMdi
   Inherits WinForm.FormPlus

#Region "Procedimientos de MENU que se usa en otros formularios"

   ''' <summary>
   ''' Rebuilds each map-related item's state from scratch, so the result depends on the arguments
   ''' and the shared state read here rather than on what the items showed before. The exception is
   ''' a visualization value that none of the cases handles. lMap supplies the icon, comment and
   ''' vector selections and the vector themes, while lFileNameMap only feeds the extension test
   ''' used in the raster case. Passing Nothing for lMap is accepted and gives the same result as
   ''' eVisType.None.
   ''' </summary>
   Friend Sub SetMenuMap(lVisualization As App.eVisType, lMap As Cartography.XsdMap.map, lFileNameMap As String, lFileNameImg As String)

      ' Nothing raised while reading selections, collections or zoom arrays is recovered here: the
      ' Catch reports it through App.FatalError and ends the application.
      Try

         ' Suspending layout defers the form's layout logic while the long run of Enabled, Visible
         ' and Text changes below is applied, and the Finally block pairs it with ResumeLayout.
         Me.SuspendLayout()

         ' ============================================================================================================
         ' determinar extensión
         Dim lExt As String = "" : If lFileNameMap <> "" Then lExt = (New IO.FileInfo(lFileNameMap)).Extension

         ' CAPA GPX: Determina si hay algún elemento seleccionado
         Dim lSelGpxWpt As Boolean = False : Dim lSelGpxRte As Boolean = False : Dim lSelGpxRteWpt As Boolean = False : Dim lSelGpxTrk As Boolean = False : Dim lSelGpxTrkPt As Boolean = False
         ' The five GPX flags are accumulated over every loaded GPX file with a logical Or, so a
         ' flag turns True as soon as one file has that kind of selection and then stays True.
         ' With no GPX files loaded the loop body never runs and all five stay False. The helpers
         ' report "nothing selected" as an index of -1, which is the value each test compares
         ' against.
         For iMap As Integer = 0 To gGpxs.gpxFileCollection.Count - 1
            ' Or does not short-circuit, so the helper is still called for later files after an
            ' earlier one has set the flag. For example, if file A has no waypoint selected and
            ' file B has its waypoint 3 selected, the flag is False after A and True after B,
            ' because 3 differs from -1.
            lSelGpxWpt = lSelGpxWpt Or (GetSelectedWaypointNum(gGpxs.gpxFileCollection(iMap).gpxs).iWpt <> -1) ' at less a selected waypoint
            ' GetSelectedRouteNum returns both the selected route (iRte) and a selected waypoint
            ' inside a route (iWpt). Each field feeds its own flag, so the helper is called once
            ' for this flag and again on the next line.
            lSelGpxRte = lSelGpxRte Or (GetSelectedRouteNum(gGpxs.gpxFileCollection(iMap).gpxs).iRte <> -1) ' at less a selected route
            lSelGpxRteWpt = lSelGpxRteWpt Or (GetSelectedRouteNum(gGpxs.gpxFileCollection(iMap).gpxs).iWpt <> -1) ' at less a selected route waypoint
            ' Tracks work the same way as routes: iTrk marks a selected track and iPnt a selected
            ' point within a track, and each gets its own flag and its own helper call.
            lSelGpxTrk = lSelGpxTrk Or (GetSelectedTrackNum(gGpxs.gpxFileCollection(iMap).gpxs).iTrk <> -1) ' at less a selected track
            lSelGpxTrkPt = lSelGpxTrkPt Or (GetSelectedTrackNum(gGpxs.gpxFileCollection(iMap).gpxs).iPnt <> -1) ' at less a selected track point
         Next iMap

         Dim lSelTop As Boolean
         ' All toponym files collapse into one flag, tested against -1 through iTop. An empty
         ' toponym collection leaves it False.
         lSelTop = False : For iMap As Integer = 0 To gToponyms.toponymFileCollection.Count - 1 : lSelTop = lSelTop Or (GetSelectedToponymNum(gToponyms.toponymFileCollection(iMap).toponyms).iTop <> -1) : Next iMap ' at less a selected toponym

         Dim lSelPho As Boolean
         ' Photo selection is gathered the same way through iPho across every photo file, giving
         ' one flag for all of them.
         lSelPho = False : For iMap As Integer = 0 To gPhotos.photoFileCollection.Count - 1 : lSelPho = lSelPho Or (GetSelectedPhotoNum(gPhotos.photoFileCollection(iMap).photos).iPho <> -1) : Next iMap ' at less a selected photo

         ' The no-map branch runs when the type is None or when no map object was passed, even if
         ' the type names a real view. This keeps lMap from being dereferenced by the selection
         ' helpers and the vect tests in the Else branch. Both operands are evaluated because Or
         ' does not short-circuit, but IsNothing does not dereference its argument.
         If lVisualization = App.eVisType.None Or IsNothing(lMap) Then
            ' icons
            Me.mQuickSaveMap.Enabled = False
            ' With no map shown, saving, printing and copying are all disabled, whatever the
            ' selection flags computed above say.
            Me.mnuSaveMap.Enabled = False
            Me.mnuSaveMapImage.Enabled = False
            Me.mnuSaveMapScreenshot.Enabled = False
            Me.mnuPrint.Enabled = False
            Me.mnuCopyToClipboardMapImage.Enabled = False
            Me.mnuCopyToClipboardMapScreenshot.Enabled = False
            ' Zoom commands are disabled here, and zoom to selection is off even if a GPX, toponym
            ' or photo element is selected.
            Me.mnuZoomInc.Enabled = False
            Me.mnuZoomDec.Enabled = False
            Me.mnuZoomFit.Enabled = False
            Me.mnuZoomSel.Enabled = False
            ' The zoom separator and all seventeen preset zoom entries are hidden rather than just
            ' disabled. Their Text is not touched in this branch, so it keeps whatever the last
            ' map view set.
            Me.mnuSepZoom.Visible = False
            Me.mnuZoomItem01.Visible = False
            Me.mnuZoomItem02.Visible = False
            Me.mnuZoomItem03.Visible = False
            Me.mnuZoomItem04.Visible = False
            Me.mnuZoomItem05.Visible = False
            Me.mnuZoomItem06.Visible = False
            Me.mnuZoomItem07.Visible = False
            Me.mnuZoomItem08.Visible = False
            Me.mnuZoomItem09.Visible = False
            Me.mnuZoomItem10.Visible = False
            Me.mnuZoomItem11.Visible = False
            Me.mnuZoomItem12.Visible = False
            Me.mnuZoomItem13.Visible = False
            Me.mnuZoomItem14.Visible = False
            Me.mnuZoomItem15.Visible = False
            Me.mnuZoomItem16.Visible = False
            Me.mnuZoomItem17.Visible = False
            Me.mnuShowFullScreen.Enabled = False
            Me.mnuShowThumbnail.Enabled = False
            Me.mnuShowLens.Enabled = False
            Me.mnuShowMap3D.Enabled = False
            Me.mnuToolSelect.Enabled = False
            Me.mnuToolSelectAdd.Enabled = False
            Me.mnuToolSelectRect.Enabled = False
            Me.mnuToolEraser.Enabled = False
            Me.mnuToolNewGeorefPoint.Enabled = False
            Me.mnuToolNewMapIcon.Enabled = False
            Me.mnuToolNewMapComment.Enabled = False
            Me.mnuToolNewPoint.Enabled = False
            Me.mnuToolNewMultipoint.Enabled = False
            Me.mnuToolNewPolyline.Enabled = False
            Me.mnuToolNewPolygon.Enabled = False
            Me.mnuToolNewPie.Enabled = False
            Me.mnuToolNewToponym.Enabled = False
            Me.mnuToolNewWaypoint.Enabled = False
            Me.mnuToolNewRoute.Enabled = False
            Me.mnuToolNewTrack.Enabled = False
            Me.mnuToolDistance.Enabled = False
            Me.mnuToolResetDistance.Enabled = False
            Me.mnuToolArea.Enabled = False
            Me.mnuToolResetArea.Enabled = False
            Me.mnuToolRoutingPoint.Enabled = False
            ' Routing reset depends only on the routing coordinates held by the form in
            ' mCooRouting, not on a map, so it can remain enabled without one. It needs at least
            ' one stored point, and AndAlso keeps Count from being read when mCooRouting is
            ' Nothing.
            Me.mnuToolRoutingReset.Enabled = Not IsNothing(mCooRouting) AndAlso (mCooRouting.Count > 0)
            Me.mnuModeAutoInfo.Enabled = False
            Me.mnuModeLockObjOnMap.Enabled = False
            ' Refresh is set to enabled in every branch of this method that runs, including this
            ' no-map case.
            Me.mnuModeRefresh.Enabled = True
            Me.mnuFindCoordinates.Enabled = False
            Me.mnuFindCoordinatesReset.Enabled = False
            Me.mnuFindMapsNorth.Enabled = False
            Me.mnuFindMapsSouth.Enabled = False
            Me.mnuFindMapsEast.Enabled = False
            Me.mnuFindMapsWest.Enabled = False
            Me.mnuFindMapsOverlapping.Enabled = False
            Me.mnuFindGpxsInsideMap.Enabled = False
            ' Adding a routing point stays enabled even without a map, while invert and calculate
            ' need at least two stored points. For example, with one point in mCooRouting, reset
            ' is enabled but invert and calculate are not; with two points, all three are enabled.
            Me.mnuRoutingPoint.Enabled = True
            Me.mnuRoutingInvert.Enabled = Not IsNothing(mCooRouting) AndAlso (mCooRouting.Count > 1)
            Me.mnuRoutingCalculate.Enabled = Not IsNothing(mCooRouting) AndAlso (mCooRouting.Count > 1)
            Me.mnuViewNorth.Enabled = False
            Me.mnuViewScale.Enabled = False
            Me.mnuViewGeoRef.Enabled = False
            Me.mnuViewWaypoints.Enabled = False
            Me.mnuViewTracks.Enabled = False
            Me.mnuViewRoutes.Enabled = False
            Me.mnuViewWaypointsLab.Enabled = False
            Me.mnuViewTracksLab.Enabled = False
            Me.mnuViewRoutesLab.Enabled = False
            Me.mnuViewWaypointsProxCircle.Enabled = False
            Me.mnuViewTracksProxCircle.Enabled = False
            Me.mnuViewRoutesWptProxCircle.Enabled = False
            Me.mnuViewTracksPos.Enabled = False
            Me.mnuViewTracksBands.Enabled = False
            Me.mnuViewTracksBearing.Enabled = False
            Me.mnuViewMapIcons.Enabled = False
            Me.mnuViewMapComments.Enabled = False
            Me.mnuViewToponyms.Enabled = False
            Me.mnuViewPhotos.Enabled = False
            Me.mnuViewVectData.Enabled = False
            Me.mnuViewVectLab.Enabled = False
            Me.mnuViewGridLatLon.Enabled = False
            Me.mnuViewGridLatLonSub.Enabled = False
            Me.mnuViewGridLatLonLab.Enabled = False
            Me.mnuViewGridMet.Enabled = False
            Me.mnuViewGridMetSub.Enabled = False
            Me.mnuViewGridMetLab.Enabled = False
            Me.mnuViewMapsBounds.Enabled = False
            Me.mnuViewMapsLab.Enabled = False
            Me.mnuViewWptTrkRteBounds.Enabled = False
            Me.mnuViewWptTrkRteLab.Enabled = False
            Me.mnuViewDemBounds.Enabled = False
            Me.mnuViewDemLab.Enabled = False
            Me.mnuViewNavProxCircle.Enabled = False
            Me.mnuViewNavBearing.Enabled = False
            ' None of the map editing, theme, contour, import/export or GPX conversion items can
            ' be used in this branch.
            Me.mnuMapTiling.Enabled = False
            Me.mnuMapRotate.Enabled = False
            Me.mnuMapCrop.Enabled = False
            Me.mnuMapResize.Enabled = False
            Me.mnuMapWarp.Enabled = False
            Me.mnuMapMerge.Enabled = False
            Me.mnuMapInfo.Enabled = False
            Me.mnuMapModify.Enabled = False
            Me.mnuMapModifyInfoParam.Enabled = False
            Me.mnuMapModifyGridParam.Enabled = False
            Me.mnuMapDownloadDemFiles.Enabled = False
            Me.mnuMapListThemes.Enabled = False
            Me.mnuMapVectChangeTheme.Enabled = False
            Me.mnuMapCreateContourLines.Enabled = False
            Me.mnuImportVect.Enabled = False
            Me.mnuImportDownloadOSMData.Enabled = False
            Me.mnuExportVect.Enabled = False
            Me.mnuExportShp.Enabled = False
            Me.mnuGpxDownloadOSMWpt.Enabled = False
            Me.mnuGpxTrackGen.Enabled = False
            Me.mnuGpxConvertVectToGpx.Enabled = False
            Me.mnuGpxConvertGpxToVect.Enabled = False
            ' Navigation centering is disabled here even when a navigation coordinate exists,
            ' unlike the map view cases, where it follows gNavigation.coordinate.
            Me.mnuNavCenter.Enabled = False
            Me.mnuNavCenterMapOnNav.Enabled = False

         Else

            ' CAPA COMMENT: Determina si hay algún elemento seleccionado
            ' CAPA ICON: Determina si hay algún elemento seleccionado
            ' CAPA VECT: Determina si hay algún elemento seleccionado
            Dim lIsSelectedIcon As Boolean : Dim lIsSelectedComment As Boolean : Dim lIsSelectedPoint As Boolean
            ' The map-level selection flags are computed only inside this branch, where lMap is
            ' known to be non-Nothing, since every helper below is handed the map itself.
            Dim lIsSelectedMultipoint As Boolean : Dim lIsSelectedMultipointCoord As Boolean
            Dim lIsSelectedPolyline As Boolean : Dim lIsSelectedPolylineCoord As Boolean
            Dim lIsSelectedPolygon As Boolean : Dim lIsSelectedPolygonCoord As Boolean
            Dim lIsSelectedPie As Boolean
            ' CAPA ICON: Determina si hay algún elemento seleccionado
            lIsSelectedIcon = (GetSelectedIconNum(lMap).iIco <> -1) ' exists an icon selected
            ' CAPA COMMENT: Determina si hay algún elemento seleccionado
            lIsSelectedComment = (GetSelectedCommentNum(lMap).iCom <> -1) ' exists a comment selected
            ' CAPA VECT: Determina si hay algún elemento seleccionado
            lIsSelectedPoint = (GetSelectedPointNum(lMap).iThm <> -1) ' exists a point selected
            ' For multipoints, polylines and polygons the helper returns both a selected element
            ' (iThm) and a selected coordinate within it (iPnt). Each field gets its own flag, so
            ' the helper is called once per flag.
            lIsSelectedMultipoint = (GetSelectedMultipointNum(lMap).iThm <> -1) ' exists a multipoint selected
            lIsSelectedMultipointCoord = (GetSelectedMultipointNum(lMap).iPnt <> -1) ' exists a multipoint coord selected
            lIsSelectedPolyline = (GetSelectedPolylineNum(lMap).iThm <> -1) ' exists a polyline selected
            lIsSelectedPolylineCoord = (GetSelectedPolylineNum(lMap).iPnt <> -1) ' exists a polyline coord selected
            lIsSelectedPolygon = (GetSelectedPolygonNum(lMap).iThm <> -1) ' exists a polygon selected
            lIsSelectedPolygonCoord = (GetSelectedPolygonNum(lMap).iPnt <> -1) ' exists a polygon coord selected
            ' Pies report only an element index, so a single flag covers them.
            lIsSelectedPie = (GetSelectedPieNum(lMap).iThm <> -1) ' exists a pie selected

            ' At most one of the four cases below runs. Any other visualization value matches none
            ' of them, and with no Case Else the menu items then keep whatever state an earlier
            ' call left them in.
            Select Case lVisualization

               ' For a web map, quick save, map save, screenshot save and screenshot copy are
               ' enabled, while saving, printing or copying the map image itself is not. Zoom to
               ' fit, thumbnail, the georeference view, grid parameter modification and every
               ' image operation are disabled, while drawing tools, searches and view toggles are
               ' available.
               Case App.eVisType.WebMap
                  ' icons
                  Me.mQuickSaveMap.Enabled = True
                  Me.mnuSaveMap.Enabled = True
                  Me.mnuSaveMapImage.Enabled = False
                  Me.mnuSaveMapScreenshot.Enabled = True
                  Me.mnuPrint.Enabled = False
                  Me.mnuCopyToClipboardMapImage.Enabled = False
                  Me.mnuCopyToClipboardMapScreenshot.Enabled = True
                  Me.mnuZoomInc.Enabled = True
                  Me.mnuZoomDec.Enabled = True
                  ' Among the map views, zoom to fit is disabled only for web maps; the raster,
                  ' vector and calibration cases enable it.
                  Me.mnuZoomFit.Enabled = False
                  ' Zoom to selection is enabled when any element-level selection exists in any
                  ' layer. That means the seven GPX, toponym and photo flags gathered before the
                  ' branch, plus the seven flags for this map's icons, comments and vector
                  ' elements. For example, one selected toponym in any loaded toponym file is
                  ' enough even if nothing on the map is selected. The same expression is repeated
                  ' in the other three cases.
                  Me.mnuZoomSel.Enabled = (lSelGpxWpt Or lSelGpxRte Or lSelGpxRteWpt Or lSelGpxTrk Or lSelGpxTrkPt Or lSelTop Or lSelPho Or lIsSelectedIcon Or lIsSelectedComment Or lIsSelectedPoint Or lIsSelectedMultipoint Or lIsSelectedPolyline Or lIsSelectedPolygon Or lIsSelectedPie)
                  ' The web case shows all seventeen preset zoom entries, so gMapZoomWeb must hold
                  ' at least seventeen values, indices 0 to 16. A shorter array raises
                  ' IndexOutOfRangeException, which the Catch turns into a fatal error.
                  Me.mnuSepZoom.Visible = True
                  Me.mnuZoomItem01.Visible = True
                  Me.mnuZoomItem02.Visible = True
                  Me.mnuZoomItem03.Visible = True
                  Me.mnuZoomItem04.Visible = True
                  Me.mnuZoomItem05.Visible = True
                  Me.mnuZoomItem06.Visible = True
                  Me.mnuZoomItem07.Visible = True
                  Me.mnuZoomItem08.Visible = True
                  Me.mnuZoomItem09.Visible = True
                  Me.mnuZoomItem10.Visible = True
                  Me.mnuZoomItem11.Visible = True
                  Me.mnuZoomItem12.Visible = True
                  Me.mnuZoomItem13.Visible = True
                  Me.mnuZoomItem14.Visible = True
                  Me.mnuZoomItem15.Visible = True
                  Me.mnuZoomItem16.Visible = True
                  Me.mnuZoomItem17.Visible = True
                  ' Web zoom labels are the bare values with no unit appended, unlike the raster
                  ' and vector labels. ToString formats them with the current culture.
                  Me.mnuZoomItem01.Text = gMapZoomWeb(0).ToString
                  Me.mnuZoomItem02.Text = gMapZoomWeb(1).ToString
                  Me.mnuZoomItem03.Text = gMapZoomWeb(2).ToString
                  Me.mnuZoomItem04.Text = gMapZoomWeb(3).ToString
                  Me.mnuZoomItem05.Text = gMapZoomWeb(4).ToString
                  Me.mnuZoomItem06.Text = gMapZoomWeb(5).ToString
                  Me.mnuZoomItem07.Text = gMapZoomWeb(6).ToString
                  Me.mnuZoomItem08.Text = gMapZoomWeb(7).ToString
                  Me.mnuZoomItem09.Text = gMapZoomWeb(8).ToString
                  Me.mnuZoomItem10.Text = gMapZoomWeb(9).ToString
                  Me.mnuZoomItem11.Text = gMapZoomWeb(10).ToString
                  Me.mnuZoomItem12.Text = gMapZoomWeb(11).ToString
                  Me.mnuZoomItem13.Text = gMapZoomWeb(12).ToString
                  Me.mnuZoomItem14.Text = gMapZoomWeb(13).ToString
                  Me.mnuZoomItem15.Text = gMapZoomWeb(14).ToString
                  Me.mnuZoomItem16.Text = gMapZoomWeb(15).ToString
                  Me.mnuZoomItem17.Text = gMapZoomWeb(16).ToString
                  ' Full screen is enabled in every map and calibration case. The lens is enabled
                  ' for web maps, raster maps and calibration, and 3D view for web and raster maps
                  ' only.
                  Me.mnuShowFullScreen.Enabled = True
                  Me.mnuShowThumbnail.Enabled = False
                  Me.mnuShowLens.Enabled = True
                  Me.mnuShowMap3D.Enabled = True
                  Me.mnuToolSelect.Enabled = True
                  Me.mnuToolSelectAdd.Enabled = True
                  Me.mnuToolSelectRect.Enabled = True
                  Me.mnuToolEraser.Enabled = True
                  Me.mnuToolNewGeorefPoint.Enabled = False
                  Me.mnuToolNewMapIcon.Enabled = True
                  Me.mnuToolNewMapComment.Enabled = True
                  Me.mnuToolNewPoint.Enabled = True
                  Me.mnuToolNewMultipoint.Enabled = True
                  Me.mnuToolNewPolyline.Enabled = True
                  Me.mnuToolNewPolygon.Enabled = True
                  Me.mnuToolNewPie.Enabled = True
                  Me.mnuToolNewToponym.Enabled = True
                  Me.mnuToolNewWaypoint.Enabled = True
                  Me.mnuToolNewRoute.Enabled = True
                  Me.mnuToolNewTrack.Enabled = True
                  Me.mnuToolDistance.Enabled = True
                  Me.mnuToolResetDistance.Enabled = True
                  Me.mnuToolArea.Enabled = True
                  Me.mnuToolResetArea.Enabled = True
                  Me.mnuToolRoutingPoint.Enabled = True
                  ' Routing follows the same rules as the no-map branch: reset needs one stored
                  ' point, and invert and calculate need two.
                  Me.mnuToolRoutingReset.Enabled = Not IsNothing(mCooRouting) AndAlso (mCooRouting.Count > 0)
                  Me.mnuModeLockObjOnMap.Enabled = True
                  Me.mnuModeAutoInfo.Enabled = True
                  Me.mnuModeRefresh.Enabled = True
                  Me.mnuFindCoordinates.Enabled = True
                  ' Resetting a coordinate search is offered only while gGeoCoordFind holds a
                  ' searched coordinate.
                  Me.mnuFindCoordinatesReset.Enabled = Not IsNothing(gGeoCoordFind)
                  Me.mnuFindMapsNorth.Enabled = True
                  Me.mnuFindMapsSouth.Enabled = True
                  Me.mnuFindMapsEast.Enabled = True
                  Me.mnuFindMapsWest.Enabled = True
                  Me.mnuFindMapsOverlapping.Enabled = True
                  Me.mnuFindGpxsInsideMap.Enabled = True
                  Me.mnuRoutingPoint.Enabled = True
                  Me.mnuRoutingInvert.Enabled = Not IsNothing(mCooRouting) AndAlso (mCooRouting.Count > 1)
                  Me.mnuRoutingCalculate.Enabled = Not IsNothing(mCooRouting) AndAlso (mCooRouting.Count > 1)
                  Me.mnuViewNorth.Enabled = True
                  Me.mnuViewScale.Enabled = True
                  Me.mnuViewGeoRef.Enabled = False
                  Me.mnuViewWaypoints.Enabled = True
                  Me.mnuViewTracks.Enabled = True
                  Me.mnuViewRoutes.Enabled = True
                  Me.mnuViewWaypointsLab.Enabled = True
                  Me.mnuViewTracksLab.Enabled = True
                  Me.mnuViewRoutesLab.Enabled = True
                  Me.mnuViewWaypointsProxCircle.Enabled = True
                  Me.mnuViewTracksProxCircle.Enabled = True
                  Me.mnuViewRoutesWptProxCircle.Enabled = True
                  Me.mnuViewTracksPos.Enabled = True
                  Me.mnuViewTracksBands.Enabled = True
                  Me.mnuViewTracksBearing.Enabled = True
                  Me.mnuViewMapIcons.Enabled = True
                  Me.mnuViewMapComments.Enabled = True
                  Me.mnuViewToponyms.Enabled = True
                  Me.mnuViewPhotos.Enabled = True
                  Me.mnuViewVectData.Enabled = True
                  Me.mnuViewVectLab.Enabled = True
                  Me.mnuViewGridLatLon.Enabled = True
                  Me.mnuViewGridLatLonSub.Enabled = True
                  Me.mnuViewGridLatLonLab.Enabled = True
                  Me.mnuViewGridMet.Enabled = True
                  Me.mnuViewGridMetSub.Enabled = True
                  Me.mnuViewGridMetLab.Enabled = True
                  Me.mnuViewMapsBounds.Enabled = True
                  Me.mnuViewMapsLab.Enabled = True
                  Me.mnuViewWptTrkRteBounds.Enabled = True
                  Me.mnuViewWptTrkRteLab.Enabled = True
                  Me.mnuViewDemBounds.Enabled = True
                  Me.mnuViewDemLab.Enabled = True
                  Me.mnuViewNavProxCircle.Enabled = True
                  Me.mnuViewNavBearing.Enabled = True
                  ' Tiling, rotating, cropping, resizing, warping and merging are not offered for
                  ' web maps. Among all branches, only the raster case can enable them.
                  Me.mnuMapTiling.Enabled = False
                  Me.mnuMapRotate.Enabled = False
                  Me.mnuMapCrop.Enabled = False
                  Me.mnuMapResize.Enabled = False
                  Me.mnuMapWarp.Enabled = False
                  Me.mnuMapMerge.Enabled = False
                  Me.mnuMapInfo.Enabled = True
                  Me.mnuMapModify.Enabled = True
                  Me.mnuMapModifyInfoParam.Enabled = True
                  ' Grid parameter modification is off for web maps but on for raster and vector
                  ' maps.
                  Me.mnuMapModifyGridParam.Enabled = False
                  Me.mnuMapDownloadDemFiles.Enabled = True
                  Me.mnuMapListThemes.Enabled = True
                  ' Changing a vector theme, exporting vector data or shapefiles, and converting
                  ' vectors to GPX all need the map to carry vector data with at least one theme.
                  ' AndAlso stops the Count read when lMap.vect is Nothing. For example, a map
                  ' whose vect holds zero themes disables all four items.
                  Me.mnuMapVectChangeTheme.Enabled = Not IsNothing(lMap.vect) AndAlso (lMap.vect.themeCollection.Count > 0)
                  Me.mnuMapCreateContourLines.Enabled = True
                  Me.mnuImportVect.Enabled = True
                  Me.mnuImportDownloadOSMData.Enabled = True
                  Me.mnuExportVect.Enabled = Not IsNothing(lMap.vect) AndAlso (lMap.vect.themeCollection.Count > 0)
                  Me.mnuExportShp.Enabled = Not IsNothing(lMap.vect) AndAlso (lMap.vect.themeCollection.Count > 0)
                  Me.mnuGpxDownloadOSMWpt.Enabled = True
                  Me.mnuGpxTrackGen.Enabled = True
                  Me.mnuGpxConvertVectToGpx.Enabled = Not IsNothing(lMap.vect) AndAlso (lMap.vect.themeCollection.Count > 0)
                  ' GPX-to-vector conversion depends on the shared GPX collection rather than on
                  ' the map: it needs at least one loaded GPX file, and AndAlso skips Count when
                  ' the collection is Nothing.
                  Me.mnuGpxConvertGpxToVect.Enabled = Not IsNothing(gGpxs.gpxFileCollection) AndAlso (gGpxs.gpxFileCollection.Count > 0)
                  ' Centering on the navigation position needs gNavigation to hold a coordinate
                  ' right now. Centering the map on navigation is enabled regardless of that.
                  Me.mnuNavCenter.Enabled = gNavigation.coordinate IsNot Nothing
                  Me.mnuNavCenterMapOnNav.Enabled = True

               ' For a raster map, every item that saves, prints, copies or transforms the map
               ' image, and map modification, depends on the extension taken from lFileNameMap:
               ' all are disabled when it equals App.cExtEkmz and enabled otherwise. Zooming,
               ' drawing tools, view toggles, map info and grid parameter modification stay
               ' enabled either way.
               Case App.eVisType.RasterMap
                  ' icons
                  Me.mQuickSaveMap.Enabled = (lExt <> App.cExtEkmz)
                  ' lExt comes from FileInfo.Extension, which includes the leading dot, so that is
                  ' the form compared with App.cExtEkmz. An empty lFileNameMap leaves lExt empty.
                  ' The test is a plain string inequality, so under binary comparison the letter
                  ' case of the extension as written in the file name matters.
                  Me.mnuSaveMap.Enabled = (lExt <> App.cExtEkmz)
                  Me.mnuSaveMapImage.Enabled = (lExt <> App.cExtEkmz)
                  Me.mnuSaveMapScreenshot.Enabled = (lExt <> App.cExtEkmz)
                  Me.mnuPrint.Enabled = (lExt <> App.cExtEkmz)
                  Me.mnuCopyToClipboardMapImage.Enabled = (lExt <> App.cExtEkmz)
                  Me.mnuCopyToClipboardMapScreenshot.Enabled = (lExt <> App.cExtEkmz)
                  Me.mnuZoomInc.Enabled = True
                  Me.mnuZoomDec.Enabled = True
                  Me.mnuZoomFit.Enabled = True
                  ' Zoom to selection uses the same fourteen flags as the web case; the extension
                  ' test has no effect on it.
                  Me.mnuZoomSel.Enabled = (lSelGpxWpt Or lSelGpxRte Or lSelGpxRteWpt Or lSelGpxTrk Or lSelGpxTrkPt Or lSelTop Or lSelPho Or lIsSelectedIcon Or lIsSelectedComment Or lIsSelectedPoint Or lIsSelectedMultipoint Or lIsSelectedPolyline Or lIsSelectedPolygon Or lIsSelectedPie)
                  Me.mnuSepZoom.Visible = True
                  Me.mnuZoomItem01.Visible = True
                  Me.mnuZoomItem02.Visible = True
                  Me.mnuZoomItem03.Visible = True
                  Me.mnuZoomItem04.Visible = True
                  Me.mnuZoomItem05.Visible = True
                  Me.mnuZoomItem06.Visible = True
                  Me.mnuZoomItem07.Visible = True
                  Me.mnuZoomItem08.Visible = True
                  Me.mnuZoomItem09.Visible = True
                  Me.mnuZoomItem10.Visible = True
                  ' Raster maps use ten preset zoom entries. The last seven are hidden and their
                  ' text cleared below, so only gMapZoomRast(0) to gMapZoomRast(9) are read and
                  ' that array needs at least ten values.
                  Me.mnuZoomItem11.Visible = False
                  Me.mnuZoomItem12.Visible = False
                  Me.mnuZoomItem13.Visible = False
                  Me.mnuZoomItem14.Visible = False
                  Me.mnuZoomItem15.Visible = False
                  Me.mnuZoomItem16.Visible = False
                  Me.mnuZoomItem17.Visible = False
                  ' Raster zoom labels append a percent sign to each value; for example, a value
                  ' of 50 in gMapZoomRast(0) gives "50%".
                  Me.mnuZoomItem01.Text = gMapZoomRast(0).ToString & "%"
                  Me.mnuZoomItem02.Text = gMapZoomRast(1).ToString & "%"
                  Me.mnuZoomItem03.Text = gMapZoomRast(2).ToString & "%"
                  Me.mnuZoomItem04.Text = gMapZoomRast(3).ToString & "%"
                  Me.mnuZoomItem05.Text = gMapZoomRast(4).ToString & "%"
                  Me.mnuZoomItem06.Text = gMapZoomRast(5).ToString & "%"
                  Me.mnuZoomItem07.Text = gMapZoomRast(6).ToString & "%"
                  Me.mnuZoomItem08.Text = gMapZoomRast(7).ToString & "%"
                  Me.mnuZoomItem09.Text = gMapZoomRast(8).ToString & "%"
                  Me.mnuZoomItem10.Text = gMapZoomRast(9).ToString & "%"
                  ' Clearing the text of the hidden entries stops labels left over from an earlier
                  ' web or vector view from staying on them.
                  Me.mnuZoomItem11.Text = ""
                  Me.mnuZoomItem12.Text = ""
                  Me.mnuZoomItem13.Text = ""
                  Me.mnuZoomItem14.Text = ""
                  Me.mnuZoomItem15.Text = ""
                  Me.mnuZoomItem16.Text = ""
                  Me.mnuZoomItem17.Text = ""
                  Me.mnuShowFullScreen.Enabled = True
                  ' Thumbnail is enabled for raster maps and during calibration, and disabled for
                  ' web and vector maps.
                  Me.mnuShowThumbnail.Enabled = True
                  Me.mnuShowLens.Enabled = True
                  Me.mnuShowMap3D.Enabled = True
                  Me.mnuToolSelect.Enabled = True
                  Me.mnuToolSelectAdd.Enabled = True
                  Me.mnuToolSelectRect.Enabled = True
                  Me.mnuToolEraser.Enabled = True
                  Me.mnuToolNewGeorefPoint.Enabled = False
                  Me.mnuToolNewMapIcon.Enabled = True
                  Me.mnuToolNewMapComment.Enabled = True
                  Me.mnuToolNewPoint.Enabled = True
                  Me.mnuToolNewMultipoint.Enabled = True
                  Me.mnuToolNewPolyline.Enabled = True
                  Me.mnuToolNewPolygon.Enabled = True
                  Me.mnuToolNewPie.Enabled = True
                  Me.mnuToolNewToponym.Enabled = True
                  Me.mnuToolNewWaypoint.Enabled = True
                  Me.mnuToolNewRoute.Enabled = True
                  Me.mnuToolNewTrack.Enabled = True
                  Me.mnuToolDistance.Enabled = True
                  Me.mnuToolResetDistance.Enabled = True
                  Me.mnuToolArea.Enabled = True
                  Me.mnuToolResetArea.Enabled = True
                  Me.mnuToolRoutingPoint.Enabled = True
                  Me.mnuToolRoutingReset.Enabled = Not IsNothing(mCooRouting) AndAlso (mCooRouting.Count > 0)
                  Me.mnuModeLockObjOnMap.Enabled = True
                  Me.mnuModeAutoInfo.Enabled = True
                  Me.mnuModeRefresh.Enabled = True
                  Me.mnuFindCoordinates.Enabled = True
                  Me.mnuFindCoordinatesReset.Enabled = Not IsNothing(gGeoCoordFind)
                  Me.mnuFindMapsNorth.Enabled = True
                  Me.mnuFindMapsSouth.Enabled = True
                  Me.mnuFindMapsEast.Enabled = True
                  Me.mnuFindMapsWest.Enabled = True
                  Me.mnuFindMapsOverlapping.Enabled = True
                  Me.mnuFindGpxsInsideMap.Enabled = True
                  Me.mnuRoutingPoint.Enabled = True
                  Me.mnuRoutingInvert.Enabled = Not IsNothing(mCooRouting) AndAlso (mCooRouting.Count > 1)
                  Me.mnuRoutingCalculate.Enabled = Not IsNothing(mCooRouting) AndAlso (mCooRouting.Count > 1)
                  Me.mnuViewNorth.Enabled = True
                  Me.mnuViewScale.Enabled = True
                  ' Among all branches, the georeference view is enabled only in this raster case.
                  Me.mnuViewGeoRef.Enabled = True
                  Me.mnuViewWaypoints.Enabled = True
                  Me.mnuViewTracks.Enabled = True
                  Me.mnuViewRoutes.Enabled = True
                  Me.mnuViewWaypointsLab.Enabled = True
                  Me.mnuViewTracksLab.Enabled = True
                  Me.mnuViewRoutesLab.Enabled = True
                  Me.mnuViewWaypointsProxCircle.Enabled = True
                  Me.mnuViewTracksProxCircle.Enabled = True
                  Me.mnuViewRoutesWptProxCircle.Enabled = True
                  Me.mnuViewTracksPos.Enabled = True
                  Me.mnuViewTracksBands.Enabled = True
                  Me.mnuViewTracksBearing.Enabled = True
                  Me.mnuViewMapIcons.Enabled = True
                  Me.mnuViewMapComments.Enabled = True
                  Me.mnuViewToponyms.Enabled = True
                  Me.mnuViewPhotos.Enabled = True
                  Me.mnuViewVectData.Enabled = True
                  Me.mnuViewVectLab.Enabled = True
                  Me.mnuViewGridLatLon.Enabled = True
                  Me.mnuViewGridLatLonSub.Enabled = True
                  Me.mnuViewGridLatLonLab.Enabled = True
                  Me.mnuViewGridMet.Enabled = True
                  Me.mnuViewGridMetSub.Enabled = True
                  Me.mnuViewGridMetLab.Enabled = True
                  Me.mnuViewMapsBounds.Enabled = True
                  Me.mnuViewMapsLab.Enabled = True
                  Me.mnuViewWptTrkRteBounds.Enabled = True
                  Me.mnuViewWptTrkRteLab.Enabled = True
                  Me.mnuViewDemBounds.Enabled = True
                  Me.mnuViewDemLab.Enabled = True
                  Me.mnuViewNavProxCircle.Enabled = True
                  Me.mnuViewNavBearing.Enabled = True
                  ' The six image operations follow the same extension test as the save, print and
                  ' copy items above. For example, a map file whose extension equals App.cExtEkmz
                  ' disables all six together.
                  Me.mnuMapTiling.Enabled = (lExt <> App.cExtEkmz)
                  Me.mnuMapRotate.Enabled = (lExt <> App.cExtEkmz)
                  Me.mnuMapCrop.Enabled = (lExt <> App.cExtEkmz)
                  Me.mnuMapResize.Enabled = (lExt <> App.cExtEkmz)
                  Me.mnuMapWarp.Enabled = (lExt <> App.cExtEkmz)
                  Me.mnuMapMerge.Enabled = (lExt <> App.cExtEkmz)
                  Me.mnuMapInfo.Enabled = True
                  ' Modifying the map and its info parameters is also subject to the extension
                  ' test, while map info and grid parameter modification are not.
                  Me.mnuMapModify.Enabled = (lExt <> App.cExtEkmz)
                  Me.mnuMapModifyInfoParam.Enabled = (lExt <> App.cExtEkmz)
                  Me.mnuMapModifyGridParam.Enabled = True
                  Me.mnuMapDownloadDemFiles.Enabled = True
                  Me.mnuMapListThemes.Enabled = True
                  ' Theme change, vector and shapefile export, and vector-to-GPX conversion use
                  ' the same rule as for web maps: vect must exist and hold at least one theme.
                  Me.mnuMapVectChangeTheme.Enabled = Not IsNothing(lMap.vect) AndAlso (lMap.vect.themeCollection.Count > 0)
                  Me.mnuMapCreateContourLines.Enabled = True
                  Me.mnuImportVect.Enabled = True
                  Me.mnuImportDownloadOSMData.Enabled = True
                  Me.mnuExportVect.Enabled = Not IsNothing(lMap.vect) AndAlso (lMap.vect.themeCollection.Count > 0)
                  Me.mnuExportShp.Enabled = Not IsNothing(lMap.vect) AndAlso (lMap.vect.themeCollection.Count > 0)
                  Me.mnuGpxDownloadOSMWpt.Enabled = True
                  Me.mnuGpxTrackGen.Enabled = True
                  Me.mnuGpxConvertVectToGpx.Enabled = Not IsNothing(lMap.vect) AndAlso (lMap.vect.themeCollection.Count > 0)
                  Me.mnuGpxConvertGpxToVect.Enabled = Not IsNothing(gGpxs.gpxFileCollection) AndAlso (gGpxs.gpxFileCollection.Count > 0)
                  ' The navigation items use the same rule as the web case: centering needs a
                  ' current coordinate in gNavigation.
                  Me.mnuNavCenter.Enabled = gNavigation.coordinate IsNot Nothing
                  Me.mnuNavCenterMapOnNav.Enabled = True

               ' For a vector map, quick save, map save, image save, screenshot save, printing and
               ' both clipboard copies are enabled without conditions. This is the only case where
               ' image save and print are enabled regardless of the file.
               Case App.eVisType.VectorialMap
                  ' icons
                  Me.mQuickSaveMap.Enabled = True
                  Me.mnuSaveMap.Enabled = True
                  Me.mnuSaveMapImage.Enabled = True
                  Me.mnuSaveMapScreenshot.Enabled = True
                  Me.mnuPrint.Enabled = True
                  Me.mnuCopyToClipboardMapImage.Enabled = True
                  Me.mnuCopyToClipboardMapScreenshot.Enabled = True
                  Me.mnuZoomInc.Enabled = True
                  Me.mnuZoomDec.Enabled = True
                  Me.mnuZoomFit.Enabled = True
                  Me.mnuZoomSel.Enabled = (lSelGpxWpt Or lSelGpxRte Or lSelGpxRteWpt Or lSelGpxTrk Or lSelGpxTrkPt Or lSelTop Or lSelPho Or lIsSelectedIcon Or lIsSelectedComment Or lIsSelectedPoint Or lIsSelectedMultipoint Or lIsSelectedPolyline Or lIsSelectedPolygon Or lIsSelectedPie)
                  Me.mnuSepZoom.Visible = True
                  Me.mnuZoomItem01.Visible = True
                  Me.mnuZoomItem02.Visible = True
                  Me.mnuZoomItem03.Visible = True
                  Me.mnuZoomItem04.Visible = True
                  Me.mnuZoomItem05.Visible = True
                  Me.mnuZoomItem06.Visible = True
                  Me.mnuZoomItem07.Visible = True
                  Me.mnuZoomItem08.Visible = True
                  Me.mnuZoomItem09.Visible = True
                  Me.mnuZoomItem10.Visible = True
                  Me.mnuZoomItem11.Visible = True
                  Me.mnuZoomItem12.Visible = True
                  Me.mnuZoomItem13.Visible = True
                  Me.mnuZoomItem14.Visible = True
                  Me.mnuZoomItem15.Visible = True
                  Me.mnuZoomItem16.Visible = True
                  ' Vector maps use sixteen zoom entries, reading gMapZoomVect(0) to
                  ' gMapZoomVect(15). Only the seventeenth entry is hidden and its text cleared.
                  Me.mnuZoomItem17.Visible = False
                  ' Vector zoom labels give a scale in metres per pixel. For example, a value of
                  ' 2.5 gives "2.5 m / pixel", or "2,5 m / pixel" under a culture with a decimal
                  ' comma, since ToString follows the current culture.
                  Me.mnuZoomItem01.Text = gMapZoomVect(0).ToString & " m / pixel"
                  Me.mnuZoomItem02.Text = gMapZoomVect(1).ToString & " m / pixel"
                  Me.mnuZoomItem03.Text = gMapZoomVect(2).ToString & " m / pixel"
                  Me.mnuZoomItem04.Text = gMapZoomVect(3).ToString & " m / pixel"
                  Me.mnuZoomItem05.Text = gMapZoomVect(4).ToString & " m / pixel"
                  Me.mnuZoomItem06.Text = gMapZoomVect(5).ToString & " m / pixel"
                  Me.mnuZoomItem07.Text = gMapZoomVect(6).ToString & " m / pixel"
                  Me.mnuZoomItem08.Text = gMapZoomVect(7).ToString & " m / pixel"
                  Me.mnuZoomItem09.Text = gMapZoomVect(8).ToString & " m / pixel"
                  Me.mnuZoomItem10.Text = gMapZoomVect(9).ToString & " m / pixel"
                  Me.mnuZoomItem11.Text = gMapZoomVect(10).ToString & " m / pixel"
                  Me.mnuZoomItem12.Text = gMapZoomVect(11).ToString & " m / pixel"
                  Me.mnuZoomItem13.Text = gMapZoomVect(12).ToString & " m / pixel"
                  Me.mnuZoomItem14.Text = gMapZoomVect(13).ToString & " m / pixel"
                  Me.mnuZoomItem15.Text = gMapZoomVect(14).ToString & " m / pixel"
                  Me.mnuZoomItem16.Text = gMapZoomVect(15).ToString & " m / pixel"
                  Me.mnuZoomItem17.Text = ""
                  Me.mnuShowFullScreen.Enabled = True
                  ' Unlike the raster case, thumbnail, lens and 3D view are all disabled for
                  ' vector maps.
                  Me.mnuShowThumbnail.Enabled = False
                  Me.mnuShowLens.Enabled = False
                  Me.mnuShowMap3D.Enabled = False
                  Me.mnuToolSelect.Enabled = True
                  Me.mnuToolSelectAdd.Enabled = True
                  Me.mnuToolSelectRect.Enabled = True
                  Me.mnuToolEraser.Enabled = True
                  Me.mnuToolNewGeorefPoint.Enabled = False
                  Me.mnuToolNewMapIcon.Enabled = True
                  Me.mnuToolNewMapComment.Enabled = True
                  Me.mnuToolNewPoint.Enabled = True
                  Me.mnuToolNewMultipoint.Enabled = True
                  Me.mnuToolNewPolyline.Enabled = True
                  Me.mnuToolNewPolygon.Enabled = True
                  Me.mnuToolNewPie.Enabled = True
                  Me.mnuToolNewToponym.Enabled = True
                  Me.mnuToolNewWaypoint.Enabled = True
                  Me.mnuToolNewRoute.Enabled = True
                  Me.mnuToolNewTrack.Enabled = True
                  Me.mnuToolDistance.Enabled = True
                  Me.mnuToolResetDistance.Enabled = True
                  Me.mnuToolArea.Enabled = True
                  Me.mnuToolResetArea.Enabled = True
                  Me.mnuToolRoutingPoint.Enabled = True
                  Me.mnuToolRoutingReset.Enabled = Not IsNothing(mCooRouting) AndAlso (mCooRouting.Count > 0)
                  Me.mnuModeLockObjOnMap.Enabled = True
                  Me.mnuModeAutoInfo.Enabled = True
                  Me.mnuModeRefresh.Enabled = True
                  Me.mnuFindCoordinates.Enabled = True
                  Me.mnuFindCoordinatesReset.Enabled = Not IsNothing(gGeoCoordFind)
                  Me.mnuFindMapsNorth.Enabled = True
                  Me.mnuFindMapsSouth.Enabled = True
                  Me.mnuFindMapsEast.Enabled = True
                  Me.mnuFindMapsWest.Enabled = True
                  Me.mnuFindMapsOverlapping.Enabled = True
                  Me.mnuFindGpxsInsideMap.Enabled = True
                  Me.mnuRoutingPoint.Enabled = True
                  Me.mnuRoutingInvert.Enabled = Not IsNothing(mCooRouting) AndAlso (mCooRouting.Count > 1)
                  Me.mnuRoutingCalculate.Enabled = Not IsNothing(mCooRouting) AndAlso (mCooRouting.Count > 1)
                  Me.mnuViewNorth.Enabled = True
                  Me.mnuViewScale.Enabled = True
                  Me.mnuViewGeoRef.Enabled = False
                  Me.mnuViewWaypoints.Enabled = True
                  Me.mnuViewTracks.Enabled = True
                  Me.mnuViewRoutes.Enabled = True
                  Me.mnuViewWaypointsLab.Enabled = True
                  Me.mnuViewTracksLab.Enabled = True
                  Me.mnuViewRoutesLab.Enabled = True
                  Me.mnuViewWaypointsProxCircle.Enabled = True
                  Me.mnuViewTracksProxCircle.Enabled = True
                  Me.mnuViewRoutesWptProxCircle.Enabled = True
                  Me.mnuViewTracksPos.Enabled = True
                  Me.mnuViewTracksBands.Enabled = True
                  Me.mnuViewTracksBearing.Enabled = True
                  Me.mnuViewMapIcons.Enabled = True
                  Me.mnuViewMapComments.Enabled = True
                  Me.mnuViewToponyms.Enabled = True
                  Me.mnuViewPhotos.Enabled = True
                  Me.mnuViewVectData.Enabled = True
                  Me.mnuViewVectLab.Enabled = True
                  Me.mnuViewGridLatLon.Enabled = True
                  Me.mnuViewGridLatLonSub.Enabled = True
                  Me.mnuViewGridLatLonLab.Enabled = True
                  Me.mnuViewGridMet.Enabled = True
                  Me.mnuViewGridMetSub.Enabled = True
                  Me.mnuViewGridMetLab.Enabled = True
                  Me.mnuViewMapsBounds.Enabled = True
                  Me.mnuViewMapsLab.Enabled = True
                  Me.mnuViewWptTrkRteBounds.Enabled = True
                  Me.mnuViewWptTrkRteLab.Enabled = True
                  Me.mnuViewDemBounds.Enabled = True
                  Me.mnuViewDemLab.Enabled = True
                  Me.mnuViewNavProxCircle.Enabled = True
                  Me.mnuViewNavBearing.Enabled = True
                  ' Image operations are disabled for vector maps, as they are for web maps.
                  Me.mnuMapTiling.Enabled = False
                  Me.mnuMapRotate.Enabled = False
                  Me.mnuMapCrop.Enabled = False
                  Me.mnuMapResize.Enabled = False
                  Me.mnuMapWarp.Enabled = False
                  Me.mnuMapMerge.Enabled = False
                  Me.mnuMapInfo.Enabled = True
                  Me.mnuMapModify.Enabled = True
                  Me.mnuMapModifyInfoParam.Enabled = True
                  ' Grid parameter modification is enabled here, as in the raster case.
                  Me.mnuMapModifyGridParam.Enabled = True
                  Me.mnuMapDownloadDemFiles.Enabled = True
                  Me.mnuMapListThemes.Enabled = True
                  Me.mnuMapVectChangeTheme.Enabled = Not IsNothing(lMap.vect) AndAlso (lMap.vect.themeCollection.Count > 0)
                  Me.mnuMapCreateContourLines.Enabled = True
                  Me.mnuImportVect.Enabled = True
                  Me.mnuImportDownloadOSMData.Enabled = True
                  Me.mnuExportVect.Enabled = Not IsNothing(lMap.vect) AndAlso (lMap.vect.themeCollection.Count > 0)
                  Me.mnuExportShp.Enabled = Not IsNothing(lMap.vect) AndAlso (lMap.vect.themeCollection.Count > 0)
                  Me.mnuGpxDownloadOSMWpt.Enabled = True
                  Me.mnuGpxTrackGen.Enabled = True
                  Me.mnuGpxConvertVectToGpx.Enabled = Not IsNothing(lMap.vect) AndAlso (lMap.vect.themeCollection.Count > 0)
                  Me.mnuGpxConvertGpxToVect.Enabled = Not IsNothing(gGpxs.gpxFileCollection) AndAlso (gGpxs.gpxFileCollection.Count > 0)
                  Me.mnuNavCenter.Enabled = gNavigation.coordinate IsNot Nothing
                  Me.mnuNavCenterMapOnNav.Enabled = True

               ' Both calibration types share one item set. Saving, printing, copying, every
               ' search, every routing item, every View toggle, and every map, import, export, GPX
               ' and navigation item are disabled. What stays enabled is zooming, full screen,
               ' thumbnail, lens, the three mode items, plain selection and the new georeference
               ' point tool.
               Case App.eVisType.CalibrateNewMap, App.eVisType.CalibrateMap
                  ' icons
                  Me.mQuickSaveMap.Enabled = False
                  Me.mnuSaveMap.Enabled = False
                  Me.mnuSaveMapImage.Enabled = False
                  Me.mnuSaveMapScreenshot.Enabled = False
                  Me.mnuPrint.Enabled = False
                  Me.mnuCopyToClipboardMapImage.Enabled = False
                  Me.mnuCopyToClipboardMapScreenshot.Enabled = False
                  ' Zoom to selection still uses the fourteen selection flags during calibration.
                  Me.mnuZoomInc.Enabled = True
                  Me.mnuZoomDec.Enabled = True
                  Me.mnuZoomFit.Enabled = True
                  Me.mnuZoomSel.Enabled = (lSelGpxWpt Or lSelGpxRte Or lSelGpxRteWpt Or lSelGpxTrk Or lSelGpxTrkPt Or lSelTop Or lSelPho Or lIsSelectedIcon Or lIsSelectedComment Or lIsSelectedPoint Or lIsSelectedMultipoint Or lIsSelectedPolyline Or lIsSelectedPolygon Or lIsSelectedPie)
                  Me.mnuSepZoom.Visible = True
                  Me.mnuZoomItem01.Visible = True
                  Me.mnuZoomItem02.Visible = True
                  Me.mnuZoomItem03.Visible = True
                  Me.mnuZoomItem04.Visible = True
                  Me.mnuZoomItem05.Visible = True
                  Me.mnuZoomItem06.Visible = True
                  Me.mnuZoomItem07.Visible = True
                  Me.mnuZoomItem08.Visible = True
                  Me.mnuZoomItem09.Visible = True
                  Me.mnuZoomItem10.Visible = True
                  Me.mnuZoomItem11.Visible = False
                  Me.mnuZoomItem12.Visible = False
                  Me.mnuZoomItem13.Visible = False
                  Me.mnuZoomItem14.Visible = False
                  Me.mnuZoomItem15.Visible = False
                  Me.mnuZoomItem16.Visible = False
                  Me.mnuZoomItem17.Visible = False
                  ' Calibration zoom labels are fixed literal percentages from 1% to 200% rather
                  ' than values read from a global array, so no zoom array is read in this case.
                  ' The seven unused entries are hidden and cleared as in the raster case.
                  Me.mnuZoomItem01.Text = "1%"
                  Me.mnuZoomItem02.Text = "2%"
                  Me.mnuZoomItem03.Text = "3%"
                  Me.mnuZoomItem04.Text = "10%"
                  Me.mnuZoomItem05.Text = "20%"
                  Me.mnuZoomItem06.Text = "50%"
                  Me.mnuZoomItem07.Text = "100%"
                  Me.mnuZoomItem08.Text = "120%"
                  Me.mnuZoomItem09.Text = "150%"
                  Me.mnuZoomItem10.Text = "200%"
                  Me.mnuZoomItem11.Text = ""
                  Me.mnuZoomItem12.Text = ""
                  Me.mnuZoomItem13.Text = ""
                  Me.mnuZoomItem14.Text = ""
                  Me.mnuZoomItem15.Text = ""
                  Me.mnuZoomItem16.Text = ""
                  Me.mnuZoomItem17.Text = ""
                  Me.mnuShowFullScreen.Enabled = True
                  Me.mnuShowThumbnail.Enabled = True
                  Me.mnuShowLens.Enabled = True
                  ' 3D view is disabled during calibration, even though thumbnail and lens stay
                  ' available.
                  Me.mnuShowMap3D.Enabled = False
                  Me.mnuToolSelect.Enabled = True
                  ' Plain selection stays enabled, while additive selection, rectangle selection
                  ' and the eraser are disabled.
                  Me.mnuToolSelectAdd.Enabled = False
                  Me.mnuToolSelectRect.Enabled = False
                  Me.mnuToolEraser.Enabled = False
                  ' Among all branches, the new georeference point tool is enabled only in this
                  ' calibration case.
                  Me.mnuToolNewGeorefPoint.Enabled = True
                  Me.mnuToolNewMapIcon.Enabled = False
                  Me.mnuToolNewMapComment.Enabled = False
                  Me.mnuToolNewPoint.Enabled = False
                  Me.mnuToolNewMultipoint.Enabled = False
                  Me.mnuToolNewPolyline.Enabled = False
                  Me.mnuToolNewPolygon.Enabled = False
                  Me.mnuToolNewPie.Enabled = False
                  Me.mnuToolNewToponym.Enabled = False
                  Me.mnuToolNewWaypoint.Enabled = False
                  Me.mnuToolNewRoute.Enabled = False
                  Me.mnuToolNewTrack.Enabled = False
                  Me.mnuToolDistance.Enabled = False
                  Me.mnuToolResetDistance.Enabled = False
                  Me.mnuToolArea.Enabled = False
                  Me.mnuToolResetArea.Enabled = False
                  Me.mnuToolRoutingPoint.Enabled = False
                  ' Routing reset is forced off here however many points mCooRouting holds. This
                  ' differs from every other branch, including the no-map one, where it follows
                  ' the point count.
                  Me.mnuToolRoutingReset.Enabled = False
                  ' The lock-objects, auto-info and refresh modes remain enabled during
                  ' calibration.
                  Me.mnuModeLockObjOnMap.Enabled = True
                  Me.mnuModeAutoInfo.Enabled = True
                  Me.mnuModeRefresh.Enabled = True
                  Me.mnuFindCoordinates.Enabled = False
                  Me.mnuFindCoordinatesReset.Enabled = False
                  Me.mnuFindMapsNorth.Enabled = False
                  Me.mnuFindMapsSouth.Enabled = False
                  Me.mnuFindMapsEast.Enabled = False
                  Me.mnuFindMapsWest.Enabled = False
                  Me.mnuFindMapsOverlapping.Enabled = False
                  Me.mnuFindGpxsInsideMap.Enabled = False
                  ' Adding a routing point, inverting and calculating are likewise disabled
                  ' without looking at mCooRouting.
                  Me.mnuRoutingPoint.Enabled = False
                  Me.mnuRoutingInvert.Enabled = False
                  Me.mnuRoutingCalculate.Enabled = False
                  Me.mnuViewNorth.Enabled = False
                  Me.mnuViewScale.Enabled = False
                  Me.mnuViewGeoRef.Enabled = False
                  Me.mnuViewWaypoints.Enabled = False
                  Me.mnuViewTracks.Enabled = False
                  Me.mnuViewRoutes.Enabled = False
                  Me.mnuViewWaypointsLab.Enabled = False
                  Me.mnuViewTracksLab.Enabled = False
                  Me.mnuViewRoutesLab.Enabled = False
                  Me.mnuViewWaypointsProxCircle.Enabled = False
                  Me.mnuViewTracksProxCircle.Enabled = False
                  Me.mnuViewRoutesWptProxCircle.Enabled = False
                  Me.mnuViewTracksPos.Enabled = False
                  Me.mnuViewTracksBands.Enabled = False
                  Me.mnuViewTracksBearing.Enabled = False
                  Me.mnuViewMapIcons.Enabled = False
                  Me.mnuViewMapComments.Enabled = False
                  Me.mnuViewToponyms.Enabled = False
                  Me.mnuViewPhotos.Enabled = False
                  Me.mnuViewVectData.Enabled = False
                  Me.mnuViewVectLab.Enabled = False
                  Me.mnuViewGridLatLon.Enabled = False
                  Me.mnuViewGridLatLonSub.Enabled = False
                  Me.mnuViewGridLatLonLab.Enabled = False
                  Me.mnuViewGridMet.Enabled = False
                  Me.mnuViewGridMetSub.Enabled = False
                  Me.mnuViewGridMetLab.Enabled = False
                  Me.mnuViewMapsBounds.Enabled = False
                  Me.mnuViewMapsLab.Enabled = False
                  Me.mnuViewWptTrkRteBounds.Enabled = False
                  Me.mnuViewWptTrkRteLab.Enabled = False
                  Me.mnuViewDemBounds.Enabled = False
                  Me.mnuViewDemLab.Enabled = False
                  Me.mnuViewNavProxCircle.Enabled = False
                  Me.mnuViewNavBearing.Enabled = False
                  Me.mnuMapTiling.Enabled = False
                  Me.mnuMapRotate.Enabled = False
                  Me.mnuMapCrop.Enabled = False
                  Me.mnuMapResize.Enabled = False
                  Me.mnuMapWarp.Enabled = False
                  Me.mnuMapMerge.Enabled = False
                  ' Map info is disabled during calibration, whereas each map view case enables
                  ' it.
                  Me.mnuMapInfo.Enabled = False
                  Me.mnuMapModify.Enabled = False
                  Me.mnuMapModifyInfoParam.Enabled = False
                  Me.mnuMapModifyGridParam.Enabled = False
                  Me.mnuMapDownloadDemFiles.Enabled = False
                  Me.mnuMapListThemes.Enabled = False
                  Me.mnuMapVectChangeTheme.Enabled = False
                  Me.mnuMapCreateContourLines.Enabled = False
                  Me.mnuImportVect.Enabled = False
                  Me.mnuImportDownloadOSMData.Enabled = False
                  Me.mnuExportVect.Enabled = False
                  Me.mnuExportShp.Enabled = False
                  Me.mnuGpxDownloadOSMWpt.Enabled = False
                  Me.mnuGpxTrackGen.Enabled = False
                  Me.mnuGpxConvertVectToGpx.Enabled = False
                  Me.mnuGpxConvertGpxToVect.Enabled = False
                  Me.mnuNavCenter.Enabled = False
                  ' Both navigation centering items are disabled, as in the no-map branch.
                  Me.mnuNavCenterMapOnNav.Enabled = False

            End Select

         End If

      Catch ex As Exception
         ' The exception is wrapped in an ErrorMessage for App.FatalError, and End then terminates
         ' the application, so a failure in this method does not return to the caller.
         App.FatalError(New ErrorMessage(ex))
         End
      Finally
         ' ResumeLayout carries out the layout deferred since SuspendLayout once either branch has
         ' finished normally.
         Me.ResumeLayout()
      End Try

   End Sub

#End Region

End Class
