' Recomputes the enabled and visible state of the main window's menus, quick buttons and GPS tab
' from global state: the loaded GPX, toponym and photo collections, the recent-file lists,
' preferences, the configured GPS and the map form. One pass over all GPX files first reduces them
' to content and selection flags. Leaf items are then set from those flags and collection counts,
' and the map-menu helpers are called. Last, each parent menu is enabled as the OR of its
' children. The method stores nothing of its own, so it has to be called again whenever that state
' changes.
Imports Cartography.XsdPhotos.photoType
Imports Cartography.XsdGpx.gpxType
Imports Cartography.XsdToponyms.toponymsType
Imports Newtonsoft
Imports System.Deployment.Application
Imports System.ServiceModel
Imports System.Windows.Forms.VisualStyles.VisualStyleElement
Imports WeifenLuo.WinFormsUI.Docking
Imports Cartography
Imports Cartography.XsdGpx
Imports System.Net.WebRequestMethods
Imports WinForm
Imports wf = System.Windows.Forms
Imports System.Runtime.InteropServices
Imports System.Drawing.Printing
Imports System.Reflection.Emit
Imports Cartography.XsdPhotos
Imports Cartography.XsdToponyms
Imports Cartography.XsdProjectTypes
Imports System.Management
Imports System.Threading.Thread
Imports System.Security.Cryptography
Imports Microsoft.Web.WebView2.WinForms
Imports Microsoft.Web.WebView2.Core
Imports System.ServiceModel.Channels
Imports OzfDecodedImage


Partial Friend Class frmMdi
    Inherits FormPlus

    ''' <summary>
    ''' Rebuilds every menu state in one go from current global state, so it can be called after any
    ''' load, close, selection or preference change. Each assignment overwrites the previous value
    ''' rather than depending on it.
    ''' </summary>
    Friend Sub SetMenuMdi(Optional ByVal formActive As Boolean = True)

        Try

            ' Layout stays suspended while dozens of items change, and the matching ResumeLayout
            ' sits in the Finally block.
            SuspendLayout()

            ' get selections
            Dim hasWpts As Boolean = False
            ' The flags start False and are only ever ORed to True, so they stay False when no GPX
            ' collection exists or it is empty.
            Dim hasRtes As Boolean = False
            Dim hasTrks As Boolean = False
            Dim hasGpxs As Boolean = False
            Dim hasSelRte As Boolean = False
            Dim hasSelWptInRte As Boolean = False
            Dim hasSelWptInTrk As Boolean = False
            Dim hasSelTrkPoint As Boolean = False
            ' Each flag is true if at least one loaded file, not just the current one, has that
            ' content or selection. For example, with file 0 holding only waypoints and file 1
            ' only tracks, hasWpts and hasTrks end True and hasRtes stays False.
            If Not IsNothing(gGpxs.gpxFileCollection) Then
                For ig = 0 To gGpxs.gpxFileCollection.Count - 1
                    hasWpts = hasWpts Or gGpxs.gpxFileCollection(ig).gpxs.wptCollection.Count > 0
                    hasRtes = hasRtes Or gGpxs.gpxFileCollection(ig).gpxs.rteCollection.Count > 0
                    hasTrks = hasTrks Or gGpxs.gpxFileCollection(ig).gpxs.trkCollection.Count > 0
                    ' Despite its name, hasGpxs becomes true when some file has a selected
                    ' waypoint, meaning GetSelectedWaypointNum returns an iWpt other than -1.
                    hasGpxs = hasGpxs Or Not Cartography.FunctionsGpx.GetSelectedWaypointNum(gGpxs.gpxFileCollection(ig).gpxs).iWpt = -1
                    hasSelRte = hasSelRte Or Not Cartography.FunctionsGpx.GetSelectedRouteNum(gGpxs.gpxFileCollection(ig).gpxs).iRte = -1
                    ' Route selection is read twice from the same helper: iRte marks a selected
                    ' route, iWpt a selected waypoint inside a route. A value of -1 means no
                    ' selection.
                    hasSelWptInRte = hasSelWptInRte Or Not Cartography.FunctionsGpx.GetSelectedRouteNum(gGpxs.gpxFileCollection(ig).gpxs).iWpt = -1
                    hasSelWptInTrk = hasSelWptInTrk Or Not Cartography.FunctionsGpx.GetSelectedTrackNum(gGpxs.gpxFileCollection(ig).gpxs).iTrk = -1
                    ' Track selection is read the same way: iTrk for a selected track, iPnt for a
                    ' selected track point.
                    hasSelTrkPoint = hasSelTrkPoint Or Not Cartography.FunctionsGpx.GetSelectedTrackNum(gGpxs.gpxFileCollection(ig).gpxs).iPnt = -1
                Next
            End If

            ' show recent files
            SetMenuRecentPrj()
            ' Recent-file submenus are refreshed before their Load and Clear entries are enabled
            ' below from the same recent-file collections.
            SetMenuRecentMap()
            SetMenuRecentGpx()
            SetMenuRecentTop()
            SetMenuRecentPho()

            ' show quick buttons
            mQuickFileManager.Enabled = True
            mQuickNewWebMap.Enabled = True
            mQuickNewRasterMap.Enabled = True
            mQuickNewVectMap.Enabled = True

            ' Quick buttons that create or load something are always enabled, because they need no
            ' existing data.
            mQuickLoadProject.Enabled = True
            mQuickLoadMap.Enabled = True
            mQuickLoadGpxData.Enabled = True
            mQuickLoadToponyms.Enabled = True
            mQuickLoadPhotos.Enabled = True

            ' Saving a project is possible only when GetProjectObjects returns a non-empty string.
            mQuickSaveProject.Enabled = Not Me.GetProjectObjects = ""
            ' This is the pattern used throughout: AndAlso short-circuits, so Count is read only
            ' when the collection exists. A collection that is Nothing or empty disables the item.
            mQuickSaveGpx.Enabled = Not IsNothing(gGpxs.gpxFileCollection) AndAlso gGpxs.gpxFileCollection.Count > 0
            mQuickSaveToponyms.Enabled = Not IsNothing(gToponyms.toponymFileCollection) AndAlso gToponyms.toponymFileCollection.Count > 0
            mQuickSavePhotos.Enabled = Not IsNothing(gPhotos.photoFileCollection) AndAlso gPhotos.photoFileCollection.Count > 0

            mQuickListWaypoints.Enabled = Not IsNothing(gGpxs.gpxFileCollection) AndAlso gGpxs.gpxFileCollection.Count > 0
            mQuickListRoutes.Enabled = Not IsNothing(gGpxs.gpxFileCollection) AndAlso gGpxs.gpxFileCollection.Count > 0
            mQuickListTracks.Enabled = Not IsNothing(gGpxs.gpxFileCollection) AndAlso gGpxs.gpxFileCollection.Count > 0
            mQuickListToponyms.Enabled = Not IsNothing(gToponyms.toponymFileCollection) AndAlso gToponyms.toponymFileCollection.Count > 0
            ' Also requires the current photo file, at index currentPho, to hold at least one
            ' photo. This relies on currentPho pointing at an existing file whenever the
            ' collection is non-empty.
            mQuickListPhotos.Enabled = Not IsNothing(gPhotos.photoFileCollection) AndAlso gPhotos.photoFileCollection.Count > 0 _
                AndAlso gPhotos.photoFileCollection.Item(gPhotos.currentPho).photos.photoCollection.Count > 0
            mQuickUtPreferences.Enabled = True

            ' show Load buttons
            mnuLoadRecentProjects.Enabled = Not IsNothing(gRecentFilesPrj) AndAlso gRecentFilesPrj.recentFileCollection.Count > 0
            ' Each Clear entry shares its Load-recent condition, so both are enabled only when
            ' that recent list has at least one entry.
            mnuLoadClearRecentProjects.Enabled = Not IsNothing(gRecentFilesPrj) AndAlso gRecentFilesPrj.recentFileCollection.Count > 0
            mnuLoadRecentMaps.Enabled = Not IsNothing(gRecentFilesMap) AndAlso gRecentFilesMap.recentFileCollection.Count > 0
            mnuLoadClearRecentMaps.Enabled = Not IsNothing(gRecentFilesMap) AndAlso gRecentFilesMap.recentFileCollection.Count > 0
            mnuLoadRecentGpxData.Enabled = Not IsNothing(gRecentFilesGpx) AndAlso gRecentFilesGpx.recentFileCollection.Count > 0
            mnuLoadClearRecentGpxData.Enabled = Not IsNothing(gRecentFilesGpx) AndAlso gRecentFilesGpx.recentFileCollection.Count > 0
            mnuLoadRecentToponyms.Enabled = Not IsNothing(gRecentFilesTop) AndAlso gRecentFilesTop.recentFileCollection.Count > 0
            mnuLoadClearRecentToponyms.Enabled = Not IsNothing(gRecentFilesTop) AndAlso gRecentFilesTop.recentFileCollection.Count > 0
            mnuLoadRecentPhotos.Enabled = Not IsNothing(gRecentFilesPho) AndAlso gRecentFilesPho.recentFileCollection.Count > 0
            mnuLoadClearRecentPhotos.Enabled = Not IsNothing(gRecentFilesPho) AndAlso gRecentFilesPho.recentFileCollection.Count > 0

            ' show Merge buttons
            mnuMergeGpx.Enabled = Not IsNothing(gGpxs.gpxFileCollection) AndAlso gGpxs.gpxFileCollection.Count > 0
            mnuMergeToponyms.Enabled = Not IsNothing(gToponyms.toponymFileCollection) AndAlso gToponyms.toponymFileCollection.Count > 0
            mnuMergePhotos.Enabled = Not IsNothing(gPhotos.photoFileCollection) AndAlso gPhotos.photoFileCollection.Count > 0

            ' show Split buttons
            mnuSplitGpx.Enabled = Not IsNothing(gGpxs.gpxFileCollection) AndAlso gGpxs.gpxFileCollection.Count > 0 _
                AndAlso ((Not IsNothing(gGpxs.gpxFileCollection.Item(gGpxs.currentGpx).gpxs.rteCollection) _
                        AndAlso gGpxs.gpxFileCollection.Item(gGpxs.currentGpx).gpxs.rteCollection.Count > 0) _
                    OrElse (Not IsNothing(gGpxs.gpxFileCollection.Item(gGpxs.currentGpx).gpxs.trkCollection) _
                        AndAlso gGpxs.gpxFileCollection.Item(gGpxs.currentGpx).gpxs.trkCollection.Count > 0))

            ' show Save buttons
            mnuSaveProject.Enabled = Not Me.GetProjectObjects = ""
            ' The Save and Save All entries share one condition: any loaded file enables both.
            mnuSaveGpx.Enabled = Not IsNothing(gGpxs.gpxFileCollection) AndAlso gGpxs.gpxFileCollection.Count > 0
            mnuSaveAllGpx.Enabled = Not IsNothing(gGpxs.gpxFileCollection) AndAlso gGpxs.gpxFileCollection.Count > 0
            mnuSaveToponyms.Enabled = Not IsNothing(gToponyms.toponymFileCollection) AndAlso gToponyms.toponymFileCollection.Count > 0
            mnuSaveAllToponyms.Enabled = Not IsNothing(gToponyms.toponymFileCollection) AndAlso gToponyms.toponymFileCollection.Count > 0
            mnuSavePhotos.Enabled = Not IsNothing(gPhotos.photoFileCollection) AndAlso gPhotos.photoFileCollection.Count > 0
            mnuSaveAllPhotos.Enabled = Not IsNothing(gPhotos.photoFileCollection) AndAlso gPhotos.photoFileCollection.Count > 0

            ' show Close buttons
            mnuCloseAllGpx.Enabled = Not IsNothing(gGpxs.gpxFileCollection) AndAlso gGpxs.gpxFileCollection.Count > 0
            mnuCloseGpx.Enabled = Not IsNothing(gGpxs.gpxFileCollection) AndAlso gGpxs.gpxFileCollection.Count > 0
            mnuCloseAllToponyms.Enabled = Not IsNothing(gToponyms.toponymFileCollection) AndAlso gToponyms.toponymFileCollection.Count > 0
            mnuCloseToponyms.Enabled = Not IsNothing(gToponyms.toponymFileCollection) AndAlso gToponyms.toponymFileCollection.Count > 0
            mnuCloseAllPhotos.Enabled = Not IsNothing(gPhotos.photoFileCollection) AndAlso gPhotos.photoFileCollection.Count > 0
            mnuClosePhotos.Enabled = Not IsNothing(gPhotos.photoFileCollection) AndAlso gPhotos.photoFileCollection.Count > 0

            ' show List buttons
            mnuListWaypoints.Enabled = Not IsNothing(gGpxs.gpxFileCollection) AndAlso gGpxs.gpxFileCollection.Count > 0
            mnuListRoutes.Enabled = Not IsNothing(gGpxs.gpxFileCollection) AndAlso gGpxs.gpxFileCollection.Count > 0
            mnuListTracks.Enabled = Not IsNothing(gGpxs.gpxFileCollection) AndAlso gGpxs.gpxFileCollection.Count > 0
            mnuListToponyms.Enabled = Not IsNothing(gToponyms.toponymFileCollection) AndAlso gToponyms.toponymFileCollection.Count > 0
            mnuListPhotos.Enabled = Not IsNothing(gPhotos.photoFileCollection) AndAlso gPhotos.photoFileCollection.Count > 0 _
                AndAlso gPhotos.photoFileCollection.Item(gPhotos.currentPho).photos.photoCollection.Count > 0

            ' show gpx menus
            mnuGpxTracksStatistics.Enabled = hasTrks
            mnuGpxTracksPerformance.Enabled = hasTrks

            ' Copy and move need at least two loaded GPX files plus a selection of some kind in
            ' any file. With a single file, or with nothing selected, both stay disabled.
            mnuGpxCopySelectedGpx.Enabled = (Not IsNothing(gGpxs.gpxFileCollection) AndAlso gGpxs.gpxFileCollection.Count > 1) _
                And (hasGpxs Or hasSelRte Or hasSelWptInRte Or hasSelWptInTrk Or hasSelTrkPoint)
            mnuGpxMoveSelectedGpx.Enabled = (Not IsNothing(gGpxs.gpxFileCollection) AndAlso gGpxs.gpxFileCollection.Count > 1) _
                And (hasGpxs Or hasSelRte Or hasSelWptInRte Or hasSelWptInTrk Or hasSelTrkPoint)

            ' Colour-all applies to the current file only, so another file's routes or tracks do
            ' not enable these entries.
            mnuGpxAllColorRte.Enabled = Not IsNothing(gGpxs.gpxFileCollection) AndAlso gGpxs.gpxFileCollection.Count > 0 _
                AndAlso gGpxs.gpxFileCollection.Item(gGpxs.currentGpx).gpxs.rteCollection.Count > 0
            mnuGpxAllColorTrk.Enabled = Not IsNothing(gGpxs.gpxFileCollection) AndAlso gGpxs.gpxFileCollection.Count > 0 _
                AndAlso gGpxs.gpxFileCollection.Item(gGpxs.currentGpx).gpxs.trkCollection.Count > 0

            ' Undo is enabled while the preference is on and gRedoInd has not reached gRedoMin,
            ' and Redo while it has not reached gRedoMax. Turning the preference off disables both
            ' whatever the index.
            mnuGpxUndo.Enabled = gPreferences.general.undoRedoOnGpxChanges And gRedoInd <> gRedoMin
            mnuGpxRedo.Enabled = gPreferences.general.undoRedoOnGpxChanges And gRedoInd <> gRedoMax

            ' Each conversion is enabled by the source item type in the current file: routes for
            ' route-to-track, tracks for track-to-route, and so on.
            mnuGpxConvertRteToTrk.Enabled = Not IsNothing(gGpxs.gpxFileCollection) AndAlso gGpxs.gpxFileCollection.Count > 0 _
                AndAlso gGpxs.gpxFileCollection.Item(gGpxs.currentGpx).gpxs.rteCollection.Count > 0
            mnuGpxConvertTrkToRte.Enabled = Not IsNothing(gGpxs.gpxFileCollection) AndAlso gGpxs.gpxFileCollection.Count > 0 _
                AndAlso gGpxs.gpxFileCollection.Item(gGpxs.currentGpx).gpxs.trkCollection.Count > 0
            ' Toponym-to-waypoint checks the current toponym file at index currentTop, not the GPX
            ' files.
            mnuGpxConvertTopToWpt.Enabled = Not IsNothing(gToponyms.toponymFileCollection) AndAlso gToponyms.toponymFileCollection.Count > 0 _
                AndAlso gToponyms.toponymFileCollection.Item(gToponyms.currentTop).toponyms.toponymCollection.Count > 0
            mnuGpxConvertWptToTop.Enabled = Not IsNothing(gGpxs.gpxFileCollection) AndAlso gGpxs.gpxFileCollection.Count > 0 _
                AndAlso gGpxs.gpxFileCollection.Item(gGpxs.currentGpx).gpxs.wptCollection.Count > 0

            ' show Gps menus
            Dim gps As XsdGpss.gpsType = FunctionsXml.GetGps(gGpss, gPreferences.gpsSerial.maker)
            ' The GPS tab is hidden when the proprietary-protocol preference is off or the
            ' definition has an empty protocol. The items inside are updated only when the tab is
            ' shown.
            If Not gPreferences.general.GPSWithProprietaryProtocol Or gps.protocol = "" Then
                tabNavigationGps.Visible = False
            Else
                tabNavigationGps.Visible = True
                ' Sending needs a device direction of "upload" or "both" and at least one loaded
                ' GPX file. Receiving depends only on the direction being "download" or "both".
                mnuGpsSend.Enabled = (gps.direction = "upload" Or gps.direction = "both") _
                                 And (Not IsNothing(gGpxs.gpxFileCollection) AndAlso gGpxs.gpxFileCollection.Count > 0)
                mnuGpsReceive.Enabled = gps.direction = "download" Or gps.direction = "both"
                mnuGpsTurnOff.Enabled = gps.turnoff
            End If

            ' help && utilities menus
            mnuUtRegister.Enabled = gUok34faq <> jfhfnd78()
            mnuUtRateOnGoogle.Enabled = gUok34faq = jfhfnd78()

            ' map control menus
            If IsNothing(gFrmMap) Then
                SetMenuMap(eVisType.None, Nothing, "", "")
                SetMenuMapChecked(eVisType.None, New ViewType)
            Else
                SetMenuMap(gFrmMap.mVisualization, gFrmMap.mMap, gFrmMap.mFileNameMap, gFrmMap.mFileNameImg)
                SetMenuMapChecked(gFrmMap.mVisualization, gFrmMap.mView)
            End If

            ' second level menus
            mnuMerge.Enabled = mnuMergeGpx.Enabled Or
                mnuMergeToponyms.Enabled Or
                mnuMergePhotos.Enabled
            ' Split has a single child, so it mirrors mnuSplitGpx exactly.
            mnuSplit.Enabled = mnuSplitGpx.Enabled
            ' Save stays enabled if any single save entry is enabled, including the map, image and
            ' screenshot entries, which this method does not set directly.
            mnuSave.Enabled = mnuSaveProject.Enabled Or
                mnuSaveMap.Enabled Or
                mnuSaveMapImage.Enabled Or
                mnuSaveMapScreenshot.Enabled Or
                mnuSaveGpx.Enabled Or
                mnuSaveAllGpx.Enabled Or
                mnuSaveToponyms.Enabled Or
                mnuSaveAllToponyms.Enabled Or
                mnuSavePhotos.Enabled Or
                mnuSaveAllPhotos.Enabled
            mnuClose.Enabled = mnuCloseGpx.Enabled Or
                mnuCloseAllGpx.Enabled Or
                mnuCloseToponyms.Enabled Or
                mnuCloseAllToponyms.Enabled Or
                mnuClosePhotos.Enabled Or
                mnuCloseAllPhotos.Enabled
            mnuCopyToClipboard.Enabled = mnuCopyToClipboardMapImage.Enabled Or
                mnuCopyToClipboardMapScreenshot.Enabled
            ' The zoom, find, view and map-manage sub-items below are not assigned in this method,
            ' so these parents take whatever state those items already hold.
            mnuZoom.Enabled = mnuZoomInc.Enabled Or
                mnuZoomDec.Enabled Or
                mnuZoomFit.Enabled Or
                mnuZoomSel.Enabled
            mnuFindFiles.Enabled = mnuFindMapsNorth.Enabled Or
                mnuFindMapsSouth.Enabled Or
                mnuFindMapsEast.Enabled Or
                mnuFindMapsWest.Enabled Or
                mnuFindMapsOverlapping.Enabled
            mnuViewGpxLabels.Enabled = mnuViewWaypointsLab.Enabled Or
                mnuViewTracksLab.Enabled Or
                mnuViewRoutesLab.Enabled
            mnuViewGpxProx.Enabled = mnuViewWaypointsProxCircle.Enabled Or
                mnuViewTracksProxCircle.Enabled Or
                mnuViewRoutesWptProxCircle.Enabled
            mnuViewTracksFeatures.Enabled = mnuViewTracksPos.Enabled Or
                mnuViewTracksBands.Enabled Or
                mnuViewTracksBearing.Enabled
            mnuViewBounds.Enabled = mnuViewMapsBounds.Enabled Or
                mnuViewMapsLab.Enabled Or
                mnuViewWptTrkRteBounds.Enabled Or
                mnuViewWptTrkRteLab.Enabled Or
                mnuViewDemBounds.Enabled Or
                mnuViewDemLab.Enabled
            mnuViewNav.Enabled = mnuViewNavProxCircle.Enabled Or
                mnuViewNavBearing.Enabled
            mnuMapManage.Enabled = mnuMapTiling.Enabled Or
                mnuMapRotate.Enabled Or
                mnuMapCrop.Enabled Or
                mnuMapResize.Enabled Or
                mnuMapWarp.Enabled Or
                mnuMapMerge.Enabled
            ' Import and Export each combine two children. Both children being disabled greys out
            ' the whole submenu.
            mnuImport.Enabled = mnuImportVect.Enabled Or
                mnuImportDownloadOSMData.Enabled
            mnuExport.Enabled = mnuExportVect.Enabled Or
                mnuExportShp.Enabled
            ' The conversions parent mixes the four entries set above with the two vector
            ' conversion entries, whose state is set elsewhere.
            mnuGpxConversions.Enabled = mnuGpxConvertVectToGpx.Enabled Or
                mnuGpxConvertGpxToVect.Enabled Or
                mnuGpxConvertRteToTrk.Enabled Or
                mnuGpxConvertTrkToRte.Enabled Or
                mnuGpxConvertTopToWpt.Enabled Or
                mnuGpxConvertWptToTop.Enabled

        Catch ex As Exception
            ' Any exception while updating menus is reported through App.FatalError, and End then
            ' terminates the application instead of leaving the menus half updated.
            App.FatalError(New ErrorMessage(ex))
            End
        Finally
            ' Runs when the Try block completes, so layout resumes after every normal update.
            ResumeLayout()
        End Try

    End Sub


End Class
