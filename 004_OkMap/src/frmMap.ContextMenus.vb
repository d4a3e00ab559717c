Imports Cartography
Imports Cartography.FunctionsCoord
Imports Cartography.FunctionsDem
Imports Cartography.FunctionsFld
Imports Cartography.FunctionsGpx
Imports Cartography.FunctionsGraph
Imports Cartography.FunctionsMap
Imports Cartography.FunctionsPho
Imports Cartography.FunctionsTop
Imports Cartography.FunctionsVect
Imports Cartography.Functions
Imports WeifenLuo.WinFormsUI.Docking
Imports WinForm
Imports System.Device.Location
Imports System.Math

Partial Public Class frmMap
    Inherits DockContent

#Region "Context menus"

    ' Opening map context menu
    Private Sub ContextMenu1_Opening(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles ContextMenu1.Opening

        ' Rebuilds the map context menu every time it opens. It builds per-object submenus from
        ' the annotations under the pointer, sets enable states for the selection and all-object
        ' commands, enables the pointer-coordinate tools, and fills the copied-coordinates
        ' history. Any exception raised here is treated as fatal.
        Try

            ' The map picture takes the focus before any other step. This happens even in the
            ' calibration modes, where the menu is then cancelled, and on openings with no map
            ' loaded.
            picImage.Focus()

            ' Both calibration modes cancel the menu. Setting e.Cancel prevents it from being
            ' shown, and nothing below runs in those modes.
            If mVisualization = App.eVisType.CalibrateNewMap Or mVisualization = App.eVisType.CalibrateMap Then
                e.Cancel = True
                ' Leaving here skips the whole reset below. Every item keeps the state it was
                ' given on the last normal opening, which is never seen because the menu is not
                ' shown.
                Exit Sub
            End If

            ' Reset all context menus
            cmnObjSelect.Enabled = False
            ' Info is enabled again below, where a location-info entry is inserted into it on
            ' every opening that gets past the no-map
            ' exit.
            cmnObjInfo.Enabled = False
            cmnObjModify.Enabled = False
            cmnObjDelete.Enabled = False
            ' cmnOtherFunctions is turned back on below by any entry added to the submenus from
            ' Set description through Send position on web. It stays off only when no annotation
            ' under the pointer fills any of them.
            cmnOtherFunctions.Enabled = False
            cmnObjSetDescription.Enabled = False
            cmnObjSetDemAltitude.Enabled = False
            cmnObjOpenFileOrLink.Enabled = False
            cmnObjMove.Enabled = False
            cmnObjMoveLab.Enabled = False
            cmnObjHide.Enabled = False
            cmnObjGenerateWpt.Enabled = False
            cmnObjGenerateTrk.Enabled = False
            cmnObjDownload.Enabled = False
            cmnObjNavigate.Enabled = False
            cmnObjSendPositionOkMap.Enabled = False
            cmnObjSendPositionWeb.Enabled = False
            ' Only route, track and track-point annotations fill entries of the GPX group. With
            ' just other objects under the pointer, such as waypoints, toponyms or shapes, this
            ' parent stays disabled.
            cmnGpxFunctions.Enabled = False
            cmnObjStatistics.Enabled = False
            cmnObjGraphs.Enabled = False
            cmnObjExportData.Enabled = False
            cmnObjFindBegin.Enabled = False
            cmnObjFindEnd.Enabled = False
            cmnObjAltitudesTimes.Enabled = False
            cmnObjOptimize.Enabled = False
            cmnObjDuplicate.Enabled = False
            cmnObjInvert.Enabled = False
            cmnObjMergeSegments.Enabled = False
            cmnObjAddToJoin.Enabled = False
            cmnObjNewSegment.Enabled = False
            cmnObjDivideTrack.Enabled = False

            ' The coordinate group can be turned back on from two places below. One is a pointer
            ' position that converts to geographic coordinates; the other is a non-empty
            ' copied-coordinates history.
            cmnMouseCoordinates.Enabled = False
            cmnCooCopy.Enabled = False
            cmnCooView.Enabled = False
            cmnCooClear.Enabled = False
            cmnCooSet.Enabled = False
            cmnCooSaveWaypoint.Enabled = False
            cmnCooSaveToponym.Enabled = False
            cmnCooGenWaypoint.Enabled = False
            cmnCooMapsFind.Enabled = False
            cmnCooGpxsFind.Enabled = False
            cmnCooDownloadDem.Enabled = False
            cmnCooShowCompass.Enabled = False
            cmnCooShowCompass.Checked = False
            cmnCooAlmanac.Enabled = False
            cmnCooGeotagPhotos.Enabled = False
            cmnCooRouting.Enabled = False
            cmnCooExternalServices.Enabled = False
            ' The selection and all-object parents are recomputed in full after the no-map exit,
            ' so this reset changes the outcome only when no map is loaded. Their individual
            ' entries, such as cmnAllSelectWpt or cmnSelDeleteTrk, are not reset here and keep the
            ' states from the last opening that had a map.
            cmnSelection.Enabled = False
            cmnAllSelect.Enabled = False
            cmnAllInvert.Enabled = False

            ' This parent and its Modify, Move, Move label, Hide and Delete children are driven by
            ' the selection flags computed below. They do not depend on what lies under the
            ' pointer.
            cmnSelObjects.Enabled = False
            cmnSelModify.Enabled = False
            cmnSelMove.Enabled = False
            cmnSelMoveLab.Enabled = False
            cmnSelHide.Enabled = False
            cmnSelDelete.Enabled = False

            ' The all-objects parents are driven by presence flags. They need something loaded,
            ' but nothing needs to be selected.
            cmnAllObjects.Enabled = False
            cmnAllMove.Enabled = False
            cmnAllMoveLab.Enabled = False
            cmnAllUnhide.Enabled = False
            cmnAllDelete.Enabled = False

            ' Items built on earlier openings are discarded here. Without this the submenus would
            ' keep growing and would keep entries whose Tag indexes refer to an older annotation
            ' list. The clearing happens before the no-map exit, so with no map every object
            ' submenu is both disabled and empty.
            cmnObjSelect.DropDownItems.Clear()
            cmnObjInfo.DropDownItems.Clear()
            cmnObjModify.DropDownItems.Clear()
            cmnObjDelete.DropDownItems.Clear()
            cmnObjSetDescription.DropDownItems.Clear()
            cmnObjSetDemAltitude.DropDownItems.Clear()
            cmnObjOpenFileOrLink.DropDownItems.Clear()
            cmnObjMove.DropDownItems.Clear()
            cmnObjMoveLab.DropDownItems.Clear()
            cmnObjHide.DropDownItems.Clear()
            cmnObjGenerateWpt.DropDownItems.Clear()
            cmnObjGenerateTrk.DropDownItems.Clear()
            cmnObjDownload.DropDownItems.Clear()
            cmnObjNavigate.DropDownItems.Clear()
            cmnObjSendPositionOkMap.DropDownItems.Clear()
            cmnObjSendPositionWeb.DropDownItems.Clear()
            cmnObjStatistics.DropDownItems.Clear()
            cmnObjGraphs.DropDownItems.Clear()
            cmnObjExportData.DropDownItems.Clear()
            cmnObjFindBegin.DropDownItems.Clear()
            cmnObjFindEnd.DropDownItems.Clear()
            cmnObjAltitudesTimes.DropDownItems.Clear()
            cmnObjOptimize.DropDownItems.Clear()
            cmnObjDuplicate.DropDownItems.Clear()
            cmnObjInvert.DropDownItems.Clear()
            cmnObjMergeSegments.DropDownItems.Clear()
            cmnObjAddToJoin.DropDownItems.Clear()
            cmnObjNewSegment.DropDownItems.Clear()
            ' cmnObjInfo is cleared with the rest. That is why the location-info entry inserted
            ' after the loop appears once per opening instead of piling up at the top.
            cmnObjDivideTrack.DropDownItems.Clear()


            ' Exit if no map is currently loaded
            If IsNothing(mMap) Then Exit Sub

            ' Annotations
            Dim lTrkName As String = "@@@###@@@###"
            ' When the annotation list is Nothing or empty, the loop is skipped. Every object
            ' submenu then stays disabled except Info, which still receives the location entry
            ' further down.
            If Not (mAnnotationsCurrent Is Nothing) Then
                ' Annotations are processed in list order, so entries appear in each submenu in
                ' the same order as in mAnnotationsCurrent.
                If mAnnotationsCurrent.Count > 0 Then
                    ' The loop index i is what each entry stores in its Tag. Entries therefore
                    ' refer to annotations by their position in the list as it stood when the menu
                    ' was built.
                    For i As Integer = 0 To mAnnotationsCurrent.Count - 1
                        Dim lAnnotation As Annotation = mAnnotationsCurrent(i)

                        ' Generate menu item
                        Dim tsiAnnotationSelect As New ToolStripMenuItem
                        Dim tsiAnnotationInfo As New ToolStripMenuItem
                        Dim tsiAnnotationModify As New ToolStripMenuItem
                        Dim tsiAnnotationDelete As New ToolStripMenuItem
                        Dim tsiAnnotationSetDescription As New ToolStripMenuItem
                        Dim tsiAnnotationSetDemAltitude As New ToolStripMenuItem
                        Dim tsiAnnotationOpenFileOrLink As New ToolStripMenuItem
                        Dim tsiAnnotationMove As New ToolStripMenuItem
                        Dim tsiAnnotationMoveLab As New ToolStripMenuItem
                        Dim tsiAnnotationHide As New ToolStripMenuItem
                        Dim tsiAnnotationGenerateWpt As New ToolStripMenuItem
                        Dim tsiAnnotationGenerateTrk As New ToolStripMenuItem
                        Dim tsiAnnotationDownload As New ToolStripMenuItem
                        Dim tsiAnnotationNavigate As New ToolStripMenuItem
                        Dim tsiAnnotationSendPositionOkMap As New ToolStripMenuItem
                        Dim tsiAnnotationSendPositionWeb As New ToolStripMenuItem
                        Dim tsiAnnotationStatistics As New ToolStripMenuItem
                        Dim tsiAnnotationGraphs As New ToolStripMenuItem
                        Dim tsiAnnotationExportData As New ToolStripMenuItem
                        Dim tsiAnnotationFindBegin As New ToolStripMenuItem
                        Dim tsiAnnotationFindEnd As New ToolStripMenuItem
                        Dim tsiAnnotationAltitudesTimes As New ToolStripMenuItem
                        Dim tsiAnnotationOptimize As New ToolStripMenuItem
                        Dim tsiAnnotationDuplicate As New ToolStripMenuItem
                        Dim tsiAnnotationInvert As New ToolStripMenuItem
                        Dim tsiAnnotationMergeSegments As New ToolStripMenuItem
                        Dim tsiAnnotationAddToJoin As New ToolStripMenuItem
                        Dim tsiAnnotationNewSegment As New ToolStripMenuItem
                        Dim tsiAnnotationDivideTrack As New ToolStripMenuItem

                        ' An empty Text means the action does not apply to this annotation. The
                        ' Select Case below fills in text only for the actions valid for the
                        ' annotation type, and the blocks after it add an item to the menu only
                        ' when its Text is non-empty. A new action therefore needs its own item
                        ' here, a Text assignment in each Case that offers it, and an add block
                        ' below.
                        tsiAnnotationSelect.Text = ""
                        tsiAnnotationInfo.Text = ""
                        tsiAnnotationModify.Text = ""
                        tsiAnnotationDelete.Text = ""
                        tsiAnnotationSetDescription.Text = ""
                        tsiAnnotationSetDemAltitude.Text = ""
                        tsiAnnotationOpenFileOrLink.Text = ""
                        tsiAnnotationMove.Text = ""
                        tsiAnnotationMoveLab.Text = ""
                        tsiAnnotationHide.Text = ""
                        tsiAnnotationGenerateWpt.Text = ""
                        tsiAnnotationGenerateTrk.Text = ""
                        tsiAnnotationDownload.Text = ""
                        tsiAnnotationNavigate.Text = ""
                        tsiAnnotationSendPositionOkMap.Text = ""
                        tsiAnnotationSendPositionWeb.Text = ""
                        tsiAnnotationStatistics.Text = ""
                        tsiAnnotationGraphs.Text = ""
                        tsiAnnotationExportData.Text = ""
                        tsiAnnotationFindBegin.Text = ""
                        tsiAnnotationFindEnd.Text = ""
                        tsiAnnotationAltitudesTimes.Text = ""
                        tsiAnnotationOptimize.Text = ""
                        tsiAnnotationDuplicate.Text = ""
                        tsiAnnotationInvert.Text = ""
                        tsiAnnotationMergeSegments.Text = ""
                        tsiAnnotationAddToJoin.Text = ""
                        tsiAnnotationNewSegment.Text = ""
                        tsiAnnotationDivideTrack.Text = ""

                        ' Items created at run time do not pick up the menu's styling, so back and
                        ' fore colours are copied from ContextMenu1 to match the fixed entries.
                        tsiAnnotationSelect.BackColor = ContextMenu1.BackColor
                        tsiAnnotationInfo.BackColor = ContextMenu1.BackColor
                        tsiAnnotationModify.BackColor = ContextMenu1.BackColor
                        tsiAnnotationDelete.BackColor = ContextMenu1.BackColor
                        ' NewSegment and DivideTrack sit out of declaration order in these colour
                        ' lists; the order of the assignments has no effect. A new item needs a
                        ' line both here and in the fore-colour list.
                        tsiAnnotationNewSegment.BackColor = ContextMenu1.BackColor
                        tsiAnnotationDivideTrack.BackColor = ContextMenu1.BackColor
                        tsiAnnotationSetDescription.BackColor = ContextMenu1.BackColor
                        tsiAnnotationSetDemAltitude.BackColor = ContextMenu1.BackColor
                        tsiAnnotationOpenFileOrLink.BackColor = ContextMenu1.BackColor
                        tsiAnnotationMove.BackColor = ContextMenu1.BackColor
                        tsiAnnotationMoveLab.BackColor = ContextMenu1.BackColor
                        tsiAnnotationHide.BackColor = ContextMenu1.BackColor
                        tsiAnnotationGenerateWpt.BackColor = ContextMenu1.BackColor
                        tsiAnnotationGenerateTrk.BackColor = ContextMenu1.BackColor
                        tsiAnnotationDownload.BackColor = ContextMenu1.BackColor
                        tsiAnnotationNavigate.BackColor = ContextMenu1.BackColor
                        tsiAnnotationSendPositionOkMap.BackColor = ContextMenu1.BackColor
                        tsiAnnotationSendPositionWeb.BackColor = ContextMenu1.BackColor
                        tsiAnnotationStatistics.BackColor = ContextMenu1.BackColor
                        tsiAnnotationGraphs.BackColor = ContextMenu1.BackColor
                        tsiAnnotationExportData.BackColor = ContextMenu1.BackColor
                        tsiAnnotationFindBegin.BackColor = ContextMenu1.BackColor
                        tsiAnnotationFindEnd.BackColor = ContextMenu1.BackColor
                        tsiAnnotationAltitudesTimes.BackColor = ContextMenu1.BackColor
                        tsiAnnotationOptimize.BackColor = ContextMenu1.BackColor
                        tsiAnnotationDuplicate.BackColor = ContextMenu1.BackColor
                        tsiAnnotationInvert.BackColor = ContextMenu1.BackColor
                        tsiAnnotationMergeSegments.BackColor = ContextMenu1.BackColor
                        tsiAnnotationAddToJoin.BackColor = ContextMenu1.BackColor

                        tsiAnnotationSelect.ForeColor = ContextMenu1.ForeColor
                        tsiAnnotationInfo.ForeColor = ContextMenu1.ForeColor
                        tsiAnnotationModify.ForeColor = ContextMenu1.ForeColor
                        tsiAnnotationDelete.ForeColor = ContextMenu1.ForeColor
                        tsiAnnotationNewSegment.ForeColor = ContextMenu1.ForeColor
                        tsiAnnotationDivideTrack.ForeColor = ContextMenu1.ForeColor
                        tsiAnnotationSetDescription.ForeColor = ContextMenu1.ForeColor
                        tsiAnnotationSetDemAltitude.ForeColor = ContextMenu1.ForeColor
                        tsiAnnotationOpenFileOrLink.ForeColor = ContextMenu1.ForeColor
                        tsiAnnotationMove.ForeColor = ContextMenu1.ForeColor
                        tsiAnnotationMoveLab.ForeColor = ContextMenu1.ForeColor
                        tsiAnnotationHide.ForeColor = ContextMenu1.ForeColor
                        tsiAnnotationGenerateWpt.ForeColor = ContextMenu1.ForeColor
                        tsiAnnotationGenerateTrk.ForeColor = ContextMenu1.ForeColor
                        tsiAnnotationDownload.ForeColor = ContextMenu1.ForeColor
                        tsiAnnotationNavigate.ForeColor = ContextMenu1.ForeColor
                        tsiAnnotationSendPositionOkMap.ForeColor = ContextMenu1.ForeColor
                        tsiAnnotationSendPositionWeb.ForeColor = ContextMenu1.ForeColor
                        tsiAnnotationStatistics.ForeColor = ContextMenu1.ForeColor
                        tsiAnnotationGraphs.ForeColor = ContextMenu1.ForeColor
                        tsiAnnotationExportData.ForeColor = ContextMenu1.ForeColor
                        tsiAnnotationFindBegin.ForeColor = ContextMenu1.ForeColor
                        tsiAnnotationFindEnd.ForeColor = ContextMenu1.ForeColor
                        tsiAnnotationAltitudesTimes.ForeColor = ContextMenu1.ForeColor
                        tsiAnnotationOptimize.ForeColor = ContextMenu1.ForeColor
                        tsiAnnotationDuplicate.ForeColor = ContextMenu1.ForeColor
                        tsiAnnotationInvert.ForeColor = ContextMenu1.ForeColor
                        tsiAnnotationMergeSegments.ForeColor = ContextMenu1.ForeColor
                        tsiAnnotationAddToJoin.ForeColor = ContextMenu1.ForeColor

                        ' Annotation types not listed in any Case leave every Text empty and add
                        ' nothing. Labels are the type description in lower case, a colon and the
                        ' annotation name. For example, a description "Waypoint" and a name
                        ' "Summit" give "waypoint: Summit".
                        Select Case lAnnotation.type

                            ' Map
                            Case AnnotationType.map
                                Dim lText As String
                                lText = My.Resources.Messages.DescMap.ToLower & ": " & lAnnotation.name
                                ' A map annotation offers only Select, Info and Open file or link.
                                ' Nothing in this menu lets a map be modified, moved, hidden or
                                ' deleted.
                                tsiAnnotationSelect.Text = lText
                                tsiAnnotationInfo.Text = lText
                                tsiAnnotationOpenFileOrLink.Text = lText

                                ' Gpx
                            Case AnnotationType.gpx
                                Dim lText As String
                                lText = My.Resources.Messages.DescGpx.ToLower & ": " & lAnnotation.name
                                ' A GPX file annotation gets the same three entries as a map,
                                ' labelled with the GPX description instead.
                                tsiAnnotationSelect.Text = lText
                                tsiAnnotationInfo.Text = lText
                                tsiAnnotationOpenFileOrLink.Text = lText

                                ' DEM file
                            Case AnnotationType.demSrtm
                                Dim lText As String
                                lText = My.Resources.Messages.DescDem.ToLower & ": " & lAnnotation.name
                                tsiAnnotationInfo.Text = lText
                                ' Only SRTM DEM annotations can offer Download. Other DEM files
                                ' get Info only.
                                tsiAnnotationDownload.Text = lText

                            Case AnnotationType.demOthers
                                Dim lText As String
                                lText = My.Resources.Messages.DescDem.ToLower & ": " & lAnnotation.name
                                ' Other DEM files, like georeferenced images below, appear only
                                ' under Info.
                                tsiAnnotationInfo.Text = lText

                                ' Georef image
                            Case AnnotationType.georef
                                Dim lText As String
                                lText = My.Resources.Messages.DescGeoRef.ToLower & ": " & lAnnotation.name
                                tsiAnnotationInfo.Text = lText

                            Case AnnotationType.waypoint
                                Dim lText As String
                                ' Waypoints get the widest set of the single-position objects.
                                ' Besides editing, moving, label moving and hiding, they can
                                ' generate a waypoint, be navigated to and have their position
                                ' sent. Set description is filled only for waypoints, toponyms and
                                ' photos.
                                lText = My.Resources.Messages.DescWpt.ToLower & ": " & lAnnotation.name
                                tsiAnnotationSelect.Text = lText
                                tsiAnnotationInfo.Text = lText
                                tsiAnnotationModify.Text = lText
                                tsiAnnotationDelete.Text = lText
                                tsiAnnotationSetDescription.Text = lText
                                tsiAnnotationSetDemAltitude.Text = lText
                                ' For waypoints, routes, route waypoints, tracks, track points,
                                ' toponyms, photos, icons and comments, Open file or link is
                                ' offered only when fileOrLink is non-empty. Maps and GPX files
                                ' always offer it.
                                If lAnnotation.fileOrLink <> "" Then tsiAnnotationOpenFileOrLink.Text = lText
                                tsiAnnotationMove.Text = lText
                                tsiAnnotationMoveLab.Text = lText
                                tsiAnnotationHide.Text = lText
                                tsiAnnotationGenerateWpt.Text = lText
                                ' Waypoints are the only type offering Navigate together with both
                                ' Send position entries.
                                tsiAnnotationNavigate.Text = lText
                                tsiAnnotationSendPositionOkMap.Text = lText
                                tsiAnnotationSendPositionWeb.Text = lText

                            Case AnnotationType.route
                                Dim lText As String
                                ' Routes get the route-level GPX functions: export, find begin and
                                ' end, duplicate, invert and add to join. They do not get
                                ' Statistics, Graphs, Altitudes and times, Optimize or Merge
                                ' segments, which are filled only for tracks.
                                lText = My.Resources.Messages.DescRte.ToLower & ": " & lAnnotation.name
                                tsiAnnotationSelect.Text = lText
                                tsiAnnotationInfo.Text = lText
                                tsiAnnotationModify.Text = lText
                                tsiAnnotationDelete.Text = lText
                                If lAnnotation.fileOrLink <> "" Then tsiAnnotationOpenFileOrLink.Text = lText
                                tsiAnnotationMove.Text = lText
                                tsiAnnotationMoveLab.Text = lText
                                tsiAnnotationHide.Text = lText
                                tsiAnnotationNavigate.Text = lText
                                tsiAnnotationExportData.Text = lText
                                tsiAnnotationFindBegin.Text = lText
                                tsiAnnotationFindEnd.Text = lText
                                tsiAnnotationDuplicate.Text = lText
                                tsiAnnotationInvert.Text = lText
                                tsiAnnotationAddToJoin.Text = lText
                                tsiAnnotationSetDemAltitude.Text = lText

                            Case AnnotationType.routewaypoint
                                Dim lText As String
                                ' Route waypoints can be edited, moved, have their label moved and
                                ' generate a waypoint. They get no Hide, Navigate or Set
                                ' description entry.
                                lText = My.Resources.Messages.DescRteWpt.ToLower & ": " & lAnnotation.name
                                tsiAnnotationSelect.Text = lText
                                tsiAnnotationInfo.Text = lText
                                tsiAnnotationModify.Text = lText
                                tsiAnnotationDelete.Text = lText
                                If lAnnotation.fileOrLink <> "" Then tsiAnnotationOpenFileOrLink.Text = lText
                                tsiAnnotationMove.Text = lText
                                tsiAnnotationMoveLab.Text = lText
                                tsiAnnotationGenerateWpt.Text = lText
                                tsiAnnotationSetDemAltitude.Text = lText

                            Case AnnotationType.track
                                ' Consecutive track annotations with the same name produce only
                                ' one set of track entries. The comparison is against the last
                                ' track annotation seen, not the previous annotation of any type,
                                ' so other annotations in between do not break the suppression.
                                ' Two different tracks that share a name and follow one another
                                ' are collapsed into the first. lTrkName starts from a value that
                                ' no track name is expected to match, so the first track always
                                ' gets its entries.
                                If lTrkName <> lAnnotation.name Then
                                    ' Example: annotations in the order track "A", waypoint "W",
                                    ' track "A", track "B" give entries for A, W and B. When the
                                    ' second A is reached, lTrkName still holds "A" from the first
                                    ' one, so its items stay empty and are never added.
                                    Dim lText As String
                                    lText = My.Resources.Messages.DescTrk.ToLower & ": " & lAnnotation.name
                                    tsiAnnotationSelect.Text = lText
                                    tsiAnnotationInfo.Text = lText
                                    If lAnnotation.fileOrLink <> "" Then tsiAnnotationOpenFileOrLink.Text = lText
                                    tsiAnnotationModify.Text = lText
                                    tsiAnnotationDelete.Text = lText
                                    tsiAnnotationMove.Text = lText
                                    tsiAnnotationMoveLab.Text = lText
                                    tsiAnnotationHide.Text = lText
                                    tsiAnnotationNavigate.Text = lText
                                    tsiAnnotationStatistics.Text = lText
                                    tsiAnnotationGraphs.Text = lText
                                    tsiAnnotationExportData.Text = lText
                                    tsiAnnotationFindBegin.Text = lText
                                    tsiAnnotationFindEnd.Text = lText
                                    tsiAnnotationAltitudesTimes.Text = lText
                                    tsiAnnotationOptimize.Text = lText
                                    tsiAnnotationDuplicate.Text = lText
                                    tsiAnnotationInvert.Text = lText
                                    tsiAnnotationAddToJoin.Text = lText
                                    tsiAnnotationMergeSegments.Text = lText
                                    tsiAnnotationSetDemAltitude.Text = lText
                                End If
                                ' Updated for every track annotation, including suppressed ones,
                                ' so a run of three or more hits on the same track still yields a
                                ' single entry.
                                lTrkName = lAnnotation.name

                            Case AnnotationType.trackpoint
                                Dim lText As String
                                ' No name check is made for track points. Several points of one
                                ' track under the pointer each get their own entries, unlike the
                                ' track itself.
                                lText = My.Resources.Messages.DescTrkPnt.ToLower & ": " & lAnnotation.name
                                tsiAnnotationSelect.Text = lText
                                tsiAnnotationInfo.Text = lText
                                tsiAnnotationModify.Text = lText
                                tsiAnnotationDelete.Text = lText
                                If lAnnotation.fileOrLink <> "" Then tsiAnnotationOpenFileOrLink.Text = lText
                                tsiAnnotationMove.Text = lText
                                tsiAnnotationGenerateWpt.Text = lText
                                ' Track points are the only annotations offering New segment and
                                ' Divide track. They get no Hide or Move label entry.
                                tsiAnnotationNewSegment.Text = lText
                                tsiAnnotationDivideTrack.Text = lText
                                tsiAnnotationSetDemAltitude.Text = lText

                                ' Toponym
                            Case AnnotationType.toponym
                                Dim lText As String
                                ' Toponyms get the same editing, label, description and DEM
                                ' altitude entries as waypoints. They get none of the Generate
                                ' waypoint, Navigate or Send position entries.
                                lText = My.Resources.Messages.DescTop.ToLower & ": " & lAnnotation.name
                                tsiAnnotationSelect.Text = lText
                                tsiAnnotationInfo.Text = lText
                                tsiAnnotationModify.Text = lText
                                tsiAnnotationDelete.Text = lText
                                If lAnnotation.fileOrLink <> "" Then tsiAnnotationOpenFileOrLink.Text = lText
                                tsiAnnotationMove.Text = lText
                                tsiAnnotationMoveLab.Text = lText
                                tsiAnnotationHide.Text = lText
                                tsiAnnotationSetDescription.Text = lText
                                tsiAnnotationSetDemAltitude.Text = lText

                                ' Photo icon
                            Case AnnotationType.photo
                                Dim lText As String
                                lText = My.Resources.Messages.DescPho.ToLower & ": " & lAnnotation.name
                                tsiAnnotationSelect.Text = lText
                                tsiAnnotationInfo.Text = lText
                                tsiAnnotationModify.Text = lText
                                ' Photos offer no Delete, Move, Move label or Hide entry for a
                                ' single annotation.
                                tsiAnnotationSetDescription.Text = lText
                                tsiAnnotationSetDemAltitude.Text = lText
                                If lAnnotation.fileOrLink <> "" Then tsiAnnotationOpenFileOrLink.Text = lText

                                ' Icon
                            Case AnnotationType.icon
                                Dim lText As String
                                ' Icons and the comments below share one set: Select, Info,
                                ' Modify, Delete, Move and Hide, plus Open file or link when a
                                ' link is set. They have no Move label, Set description or DEM
                                ' altitude entry.
                                lText = My.Resources.Messages.DescIco.ToLower & ": " & lAnnotation.name
                                tsiAnnotationSelect.Text = lText
                                tsiAnnotationInfo.Text = lText
                                tsiAnnotationModify.Text = lText
                                tsiAnnotationDelete.Text = lText
                                If lAnnotation.fileOrLink <> "" Then tsiAnnotationOpenFileOrLink.Text = lText
                                tsiAnnotationMove.Text = lText
                                tsiAnnotationHide.Text = lText

                                ' Comment
                            Case AnnotationType.comment
                                Dim lText As String
                                lText = My.Resources.Messages.DescCom.ToLower & ": " & lAnnotation.name
                                tsiAnnotationSelect.Text = lText
                                tsiAnnotationInfo.Text = lText
                                tsiAnnotationModify.Text = lText
                                tsiAnnotationDelete.Text = lText
                                If lAnnotation.fileOrLink <> "" Then tsiAnnotationOpenFileOrLink.Text = lText
                                tsiAnnotationMove.Text = lText
                                tsiAnnotationHide.Text = lText

                                ' PntType
                            Case AnnotationType.point
                                Dim lText As String
                                ' Vector shapes (points, multipoints, polylines, polygons and
                                ' pies) never fill Open file or link, whatever fileOrLink holds.
                                ' They also get no label-moving or DEM altitude entries.
                                lText = My.Resources.Messages.DescPoint.ToLower & ": " & lAnnotation.name
                                tsiAnnotationSelect.Text = lText
                                tsiAnnotationInfo.Text = lText
                                tsiAnnotationModify.Text = lText
                                tsiAnnotationDelete.Text = lText
                                tsiAnnotationMove.Text = lText
                                tsiAnnotationHide.Text = lText

                                ' MultiPoint
                            Case AnnotationType.multipoint
                                Dim lText As String
                                lText = My.Resources.Messages.DescMPoint.ToLower & ": " & lAnnotation.name
                                tsiAnnotationSelect.Text = lText
                                tsiAnnotationInfo.Text = lText
                                tsiAnnotationModify.Text = lText
                                tsiAnnotationDelete.Text = lText
                                tsiAnnotationMove.Text = lText
                                tsiAnnotationHide.Text = lText

                            ' Points belonging to a multipoint, polyline or polygon get only
                            ' Select, Info, Delete and Move. Modify and Hide apply to the whole
                            ' shape.
                            Case AnnotationType.multipointpoint
                                Dim lText As String
                                ' Shape points use the same DescPoint prefix as a standalone
                                ' point. In a submenu, a shape's point and a point object can be
                                ' told apart only by their names.
                                lText = My.Resources.Messages.DescPoint.ToLower & ": " & lAnnotation.name
                                tsiAnnotationSelect.Text = lText
                                tsiAnnotationInfo.Text = lText
                                tsiAnnotationDelete.Text = lText
                                tsiAnnotationMove.Text = lText

                                ' PolyLine
                            Case AnnotationType.polyline
                                Dim lText As String
                                lText = My.Resources.Messages.DescPolyline.ToLower & ": " & lAnnotation.name
                                tsiAnnotationSelect.Text = lText
                                tsiAnnotationInfo.Text = lText
                                tsiAnnotationModify.Text = lText
                                tsiAnnotationDelete.Text = lText
                                tsiAnnotationMove.Text = lText
                                tsiAnnotationHide.Text = lText

                            Case AnnotationType.polylinepoint
                                Dim lText As String
                                lText = My.Resources.Messages.DescPoint.ToLower & ": " & lAnnotation.name
                                tsiAnnotationSelect.Text = lText
                                tsiAnnotationInfo.Text = lText
                                tsiAnnotationDelete.Text = lText
                                tsiAnnotationMove.Text = lText

                                ' Polygon
                            Case AnnotationType.polygon
                                Dim lText As String
                                lText = My.Resources.Messages.DescPolygon.ToLower & ": " & lAnnotation.name
                                tsiAnnotationSelect.Text = lText
                                tsiAnnotationInfo.Text = lText
                                tsiAnnotationModify.Text = lText
                                tsiAnnotationDelete.Text = lText
                                tsiAnnotationMove.Text = lText
                                tsiAnnotationHide.Text = lText
                                ' Polygons are the only type offering Generate track.
                                tsiAnnotationGenerateTrk.Text = lText

                            Case AnnotationType.polygonpoint
                                Dim lText As String
                                lText = My.Resources.Messages.DescPoint.ToLower & ": " & lAnnotation.name
                                tsiAnnotationSelect.Text = lText
                                tsiAnnotationInfo.Text = lText
                                tsiAnnotationDelete.Text = lText
                                tsiAnnotationMove.Text = lText

                                ' Pie
                            Case AnnotationType.pie
                                Dim lText As String
                                ' Pies get the same six entries as polylines: Select, Info,
                                ' Modify, Delete, Move and Hide.
                                lText = My.Resources.Messages.DescPie.ToLower & ": " & lAnnotation.name
                                tsiAnnotationSelect.Text = lText
                                tsiAnnotationInfo.Text = lText
                                tsiAnnotationModify.Text = lText
                                tsiAnnotationDelete.Text = lText
                                tsiAnnotationMove.Text = lText
                                tsiAnnotationHide.Text = lText

                                ' Routing points
                            Case AnnotationType.routingstart
                                Dim lText As String
                                ' Routing points get only Info, Modify, Delete and Move, with no
                                ' Select or Hide. Their label is a fixed resource text without the
                                ' annotation name.
                                lText = My.Resources.Messages.DescRoutingStart
                                tsiAnnotationInfo.Text = lText
                                tsiAnnotationModify.Text = lText
                                tsiAnnotationDelete.Text = lText
                                tsiAnnotationMove.Text = lText
                            Case AnnotationType.routinginter
                                Dim lText As String
                                ' Every "{0}" in the resource text is replaced with index1 as
                                ' text. For example, index1 = 2 puts "2" where "{0}" was.
                                lText = My.Resources.Messages.DescRoutingInter.Replace("{0}", lAnnotation.index1.ToString)
                                tsiAnnotationInfo.Text = lText
                                tsiAnnotationModify.Text = lText
                                tsiAnnotationDelete.Text = lText
                                tsiAnnotationMove.Text = lText
                            Case AnnotationType.routingend
                                Dim lText As String
                                lText = My.Resources.Messages.DescRoutingEnd
                                tsiAnnotationInfo.Text = lText
                                tsiAnnotationModify.Text = lText
                                tsiAnnotationDelete.Text = lText
                                tsiAnnotationMove.Text = lText

                        End Select

                        ' Add item to menu
                        If tsiAnnotationSelect.Text <> "" Then
                            ' A parent submenu is enabled only when at least one entry is added to
                            ' it, so it is never enabled with an empty drop-down.
                            cmnObjSelect.Enabled = True
                            ' Tag holds the position i in mAnnotationsCurrent, which is how the
                            ' shared click handler finds the annotation. The menu keeps this list
                            ' until an entry is clicked (ContextMenu_Closed).
                            tsiAnnotationSelect.Tag = i
                            ' Each item was created on this opening, so it carries exactly this
                            ' one Click handler. The items of earlier openings were removed from
                            ' the menus by the Clear calls at the top.
                            cmnObjSelect.DropDownItems.Add(tsiAnnotationSelect)
                            AddHandler tsiAnnotationSelect.Click, AddressOf cmnObjSelectSubItem_Click
                        End If

                        ' Every Case above fills Info. Apart from the suppressed repeats of a
                        ' track, each handled annotation therefore gets an Info entry, placed
                        ' after the location entry once that is inserted.
                        If tsiAnnotationInfo.Text <> "" Then
                            cmnObjInfo.Enabled = True
                            tsiAnnotationInfo.Tag = i
                            cmnObjInfo.DropDownItems.Add(tsiAnnotationInfo)
                            AddHandler tsiAnnotationInfo.Click, AddressOf cmnObjInfoSubItem_Click
                        End If

                        ' Modify is left out for maps, GPX files, DEM files, georeferenced images
                        ' and shape points. Routing points do get it.
                        If tsiAnnotationModify.Text <> "" Then
                            cmnObjModify.Enabled = True
                            tsiAnnotationModify.Tag = i
                            cmnObjModify.DropDownItems.Add(tsiAnnotationModify)
                            AddHandler tsiAnnotationModify.Click, AddressOf cmnObjModifySubItem_Click
                        End If

                        ' Delete is never filled for maps, GPX files, DEM files or georeferenced
                        ' images. Those annotations cannot be removed through this submenu.
                        If tsiAnnotationDelete.Text <> "" Then
                            cmnObjDelete.Enabled = True
                            tsiAnnotationDelete.Tag = i
                            cmnObjDelete.DropDownItems.Add(tsiAnnotationDelete)
                            AddHandler tsiAnnotationDelete.Click, AddressOf cmnObjDeleteSubItem_Click
                        End If

                        If tsiAnnotationSetDescription.Text <> "" Then
                            ' Every entry in the other-functions group also enables
                            ' cmnOtherFunctions. The group parent stays disabled only when no
                            ' annotation contributes to any of its children.
                            cmnOtherFunctions.Enabled = True
                            cmnObjSetDescription.Enabled = True
                            tsiAnnotationSetDescription.Tag = i
                            cmnObjSetDescription.DropDownItems.Add(tsiAnnotationSetDescription)
                            AddHandler tsiAnnotationSetDescription.Click, AddressOf cmnObjSetDescriptionSubItem_Click
                        End If

                        ' DEM altitude entries are filled for waypoints, routes, route waypoints,
                        ' tracks, track points, toponyms and photos. No vector shape, icon or
                        ' comment gets one.
                        If tsiAnnotationSetDemAltitude.Text <> "" Then
                            cmnOtherFunctions.Enabled = True
                            cmnObjSetDemAltitude.Enabled = True
                            tsiAnnotationSetDemAltitude.Tag = i
                            cmnObjSetDemAltitude.DropDownItems.Add(tsiAnnotationSetDemAltitude)
                            AddHandler tsiAnnotationSetDemAltitude.Click, AddressOf cmnObjSetDemAltitudeSubItem_Click
                        End If

                        If tsiAnnotationOpenFileOrLink.Text <> "" Then
                            cmnOtherFunctions.Enabled = True
                            cmnObjOpenFileOrLink.Enabled = True
                            tsiAnnotationOpenFileOrLink.Tag = i
                            cmnObjOpenFileOrLink.DropDownItems.Add(tsiAnnotationOpenFileOrLink)
                            AddHandler tsiAnnotationOpenFileOrLink.Click, AddressOf cmnObjOpenFileOrLinkSubItem_Click
                        End If

                        ' Move is the only other-functions entry that routing points fill. A
                        ' routing point alone under the pointer is therefore enough to enable
                        ' cmnOtherFunctions.
                        If tsiAnnotationMove.Text <> "" Then
                            cmnOtherFunctions.Enabled = True
                            cmnObjMove.Enabled = True
                            tsiAnnotationMove.Tag = i
                            cmnObjMove.DropDownItems.Add(tsiAnnotationMove)
                            AddHandler tsiAnnotationMove.Click, AddressOf cmnObjMoveSubItem_Click
                        End If

                        ' Label moving is filled for waypoints, routes, route waypoints, tracks
                        ' and toponyms only.
                        If tsiAnnotationMoveLab.Text <> "" Then
                            cmnOtherFunctions.Enabled = True
                            cmnObjMoveLab.Enabled = True
                            tsiAnnotationMoveLab.Tag = i
                            cmnObjMoveLab.DropDownItems.Add(tsiAnnotationMoveLab)
                            AddHandler tsiAnnotationMoveLab.Click, AddressOf cmnObjMoveLabSubItem_Click
                        End If

                        ' Hide is filled for waypoints, routes, tracks, toponyms, icons, comments
                        ' and whole vector shapes. Route waypoints, track points, photos, shape
                        ' points and routing points never get it.
                        If tsiAnnotationHide.Text <> "" Then
                            cmnOtherFunctions.Enabled = True
                            cmnObjHide.Enabled = True
                            tsiAnnotationHide.Tag = i
                            cmnObjHide.DropDownItems.Add(tsiAnnotationHide)
                            AddHandler tsiAnnotationHide.Click, AddressOf cmnObjHideSubItem_Click
                        End If

                        ' Generate waypoint is filled for waypoints, route waypoints and track
                        ' points. The handler receives the index of that single point annotation.
                        If tsiAnnotationGenerateWpt.Text <> "" Then
                            cmnOtherFunctions.Enabled = True
                            cmnObjGenerateWpt.Enabled = True
                            tsiAnnotationGenerateWpt.Tag = i
                            cmnObjGenerateWpt.DropDownItems.Add(tsiAnnotationGenerateWpt)
                            AddHandler tsiAnnotationGenerateWpt.Click, AddressOf cmnObjGenerateWptSubItem_Click
                        End If

                        If tsiAnnotationGenerateTrk.Text <> "" Then
                            cmnOtherFunctions.Enabled = True
                            cmnObjGenerateTrk.Enabled = True
                            tsiAnnotationGenerateTrk.Tag = i
                            cmnObjGenerateTrk.DropDownItems.Add(tsiAnnotationGenerateTrk)
                            AddHandler tsiAnnotationGenerateTrk.Click, AddressOf cmnObjGenerateTrkSubItem_Click
                        End If

                        If tsiAnnotationDownload.Text <> "" Then
                            ' Verify that file doesn't already exist
                            Dim lName As String = lAnnotation.name
                            ' BinarySearch only gives a meaningful answer when App.gFileDem is
                            ' kept sorted in the order of its default comparer. On an unsorted
                            ' list it can report a file that exists as missing, or the reverse.
                            ' The key is App.gDirDem followed by the annotation name, so the list
                            ' entries must be full paths built the same way, with the same
                            ' separators and letter case. Otherwise every lookup misses and
                            ' Download is offered for files already on disk.
                            Dim iFile As Integer = App.gFileDem.BinarySearch(App.gDirDem & lName)
                            ' A negative result is the complement of the insertion point, so any
                            ' value below zero means no exact match. Zero is a valid hit on the
                            ' first entry and must not be read as missing.
                            If iFile < 0 Then
                                cmnOtherFunctions.Enabled = True
                                ' Because the check runs per annotation, two SRTM tiles under the
                                ' pointer are judged separately. One may add a Download entry
                                ' while the other, already listed, adds nothing.
                                cmnObjDownload.Enabled = True
                                ' Unlike every other sub-item, the Download entry carries the
                                ' annotation name in its Tag instead of the annotation index, so
                                ' its click handler receives a String, not an Integer. When the
                                ' file is already listed nothing is added for this annotation, and
                                ' neither cmnObjDownload nor cmnOtherFunctions is enabled by it.
                                tsiAnnotationDownload.Tag = lAnnotation.name
                                cmnObjDownload.DropDownItems.Add(tsiAnnotationDownload)
                                ' The Download handler receives the name from the Tag. Its entries
                                ' are never resolved through mAnnotationsCurrent.
                                AddHandler tsiAnnotationDownload.Click, AddressOf cmnObjDownloadSubItem_Click
                            End If
                        End If

                        ' Navigate is filled for waypoints, routes and tracks.
                        If tsiAnnotationNavigate.Text <> "" Then
                            cmnOtherFunctions.Enabled = True
                            cmnObjNavigate.Enabled = True
                            tsiAnnotationNavigate.Tag = i
                            cmnObjNavigate.DropDownItems.Add(tsiAnnotationNavigate)
                            AddHandler tsiAnnotationNavigate.Click, AddressOf cmnObjNavigateSubItem_Click
                        End If

                        If tsiAnnotationSendPositionOkMap.Text <> "" Then
                            cmnOtherFunctions.Enabled = True
                            cmnObjSendPositionOkMap.Enabled = True
                            tsiAnnotationSendPositionOkMap.Tag = i
                            cmnObjSendPositionOkMap.DropDownItems.Add(tsiAnnotationSendPositionOkMap)
                            AddHandler tsiAnnotationSendPositionOkMap.Click, AddressOf cmnObjSendPositionOkMapSubItem_Click
                        End If

                        If tsiAnnotationSendPositionWeb.Text <> "" Then
                            cmnOtherFunctions.Enabled = True
                            cmnObjSendPositionWeb.Enabled = True
                            tsiAnnotationSendPositionWeb.Tag = i
                            cmnObjSendPositionWeb.DropDownItems.Add(tsiAnnotationSendPositionWeb)
                            AddHandler tsiAnnotationSendPositionWeb.Click, AddressOf cmnObjSendPositionWebSubItem_Click
                        End If
                        If tsiAnnotationStatistics.Text <> "" Then
                            ' Same rule for the GPX group: any entry from Statistics through
                            ' Divide track also enables cmnGpxFunctions.
                            cmnGpxFunctions.Enabled = True
                            ' For a track, every entry carries the index of the first annotation
                            ' in a run with that name, since the repeats added nothing.
                            cmnObjStatistics.Enabled = True
                            tsiAnnotationStatistics.Tag = i
                            cmnObjStatistics.DropDownItems.Add(tsiAnnotationStatistics)
                            AddHandler tsiAnnotationStatistics.Click, AddressOf cmnObjStatisticsSubItem_Click
                        End If

                        If tsiAnnotationGraphs.Text <> "" Then
                            cmnGpxFunctions.Enabled = True
                            cmnObjGraphs.Enabled = True
                            tsiAnnotationGraphs.Tag = i
                            cmnObjGraphs.DropDownItems.Add(tsiAnnotationGraphs)
                            AddHandler tsiAnnotationGraphs.Click, AddressOf cmnObjGraphsSubItem_Click
                        End If

                        ' Export data is offered for routes and tracks. Find begin and Find end
                        ' below are filled for the same two types.
                        If tsiAnnotationExportData.Text <> "" Then
                            cmnGpxFunctions.Enabled = True
                            cmnObjExportData.Enabled = True
                            tsiAnnotationExportData.Tag = i
                            cmnObjExportData.DropDownItems.Add(tsiAnnotationExportData)
                            AddHandler tsiAnnotationExportData.Click, AddressOf cmnObjExportDataSubItem_Click
                        End If

                        If tsiAnnotationFindBegin.Text <> "" Then
                            cmnGpxFunctions.Enabled = True
                            cmnObjFindBegin.Enabled = True
                            tsiAnnotationFindBegin.Tag = i
                            cmnObjFindBegin.DropDownItems.Add(tsiAnnotationFindBegin)
                            AddHandler tsiAnnotationFindBegin.Click, AddressOf cmnObjFindBeginSubItem_Click
                        End If

                        If tsiAnnotationFindEnd.Text <> "" Then
                            cmnGpxFunctions.Enabled = True
                            cmnObjFindEnd.Enabled = True
                            tsiAnnotationFindEnd.Tag = i
                            cmnObjFindEnd.DropDownItems.Add(tsiAnnotationFindEnd)
                            AddHandler tsiAnnotationFindEnd.Click, AddressOf cmnObjFindEndSubItem_Click
                        End If

                        ' Altitudes and times, and Optimize after it, are filled only for tracks.
                        If tsiAnnotationAltitudesTimes.Text <> "" Then
                            cmnGpxFunctions.Enabled = True
                            cmnObjAltitudesTimes.Enabled = True
                            tsiAnnotationAltitudesTimes.Tag = i
                            cmnObjAltitudesTimes.DropDownItems.Add(tsiAnnotationAltitudesTimes)
                            AddHandler tsiAnnotationAltitudesTimes.Click, AddressOf cmnObjAltitudesTimesSubItem_Click
                        End If

                        If tsiAnnotationOptimize.Text <> "" Then
                            cmnGpxFunctions.Enabled = True
                            cmnObjOptimize.Enabled = True
                            tsiAnnotationOptimize.Tag = i
                            cmnObjOptimize.DropDownItems.Add(tsiAnnotationOptimize)
                            AddHandler tsiAnnotationOptimize.Click, AddressOf cmnObjOptimizeSubItem_Click
                        End If

                        ' Duplicate, Invert and Add to join are filled for routes and tracks.
                        If tsiAnnotationDuplicate.Text <> "" Then
                            cmnGpxFunctions.Enabled = True
                            cmnObjDuplicate.Enabled = True
                            tsiAnnotationDuplicate.Tag = i
                            cmnObjDuplicate.DropDownItems.Add(tsiAnnotationDuplicate)
                            AddHandler tsiAnnotationDuplicate.Click, AddressOf cmnObjDuplicateSubItem_Click
                        End If

                        If tsiAnnotationInvert.Text <> "" Then
                            cmnGpxFunctions.Enabled = True
                            cmnObjInvert.Enabled = True
                            tsiAnnotationInvert.Tag = i
                            cmnObjInvert.DropDownItems.Add(tsiAnnotationInvert)
                            AddHandler tsiAnnotationInvert.Click, AddressOf cmnObjInvertSubItem_Click
                        End If

                        If tsiAnnotationAddToJoin.Text <> "" Then
                            cmnGpxFunctions.Enabled = True
                            cmnObjAddToJoin.Enabled = True
                            tsiAnnotationAddToJoin.Tag = i
                            cmnObjAddToJoin.DropDownItems.Add(tsiAnnotationAddToJoin)
                            AddHandler tsiAnnotationAddToJoin.Click, AddressOf cmnObjAddToJoinSubItem_Click
                        End If

                        ' Merge segments is filled only for tracks. Like the other track entries,
                        ' its Tag points at the first annotation of a same-name run.
                        If tsiAnnotationMergeSegments.Text <> "" Then
                            cmnGpxFunctions.Enabled = True
                            cmnObjMergeSegments.Enabled = True
                            tsiAnnotationMergeSegments.Tag = i
                            cmnObjMergeSegments.DropDownItems.Add(tsiAnnotationMergeSegments)
                            AddHandler tsiAnnotationMergeSegments.Click, AddressOf cmnObjMergeSegmentsSubItem_Click
                        End If

                        ' New segment and Divide track carry the track point's own index, not the
                        ' index of a track annotation.
                        If tsiAnnotationNewSegment.Text <> "" Then
                            cmnGpxFunctions.Enabled = True
                            cmnObjNewSegment.Enabled = True
                            tsiAnnotationNewSegment.Tag = i
                            cmnObjNewSegment.DropDownItems.Add(tsiAnnotationNewSegment)
                            AddHandler tsiAnnotationNewSegment.Click, AddressOf cmnObjNewSegmentSubItem_Click
                        End If

                        If tsiAnnotationDivideTrack.Text <> "" Then
                            cmnGpxFunctions.Enabled = True
                            cmnObjDivideTrack.Enabled = True
                            tsiAnnotationDivideTrack.Tag = i
                            cmnObjDivideTrack.DropDownItems.Add(tsiAnnotationDivideTrack)
                            AddHandler tsiAnnotationDivideTrack.Click, AddressOf cmnObjDivideTrackSubItem_Click
                        End If

                    Next i

                End If
            End If

            ' Add specific info at start
            Dim tsiLocInfo As New ToolStripMenuItem
            ' Inserted at index 0 after the annotation loop, so it stays first even though the
            ' annotation entries were added before it. It has no Tag because it refers to the
            ' pointer location, not to an annotation.
            tsiLocInfo.Text = My.Resources.Messages.ContextLocInfo
            ' The location entry takes the menu's colours in the same way as the annotation
            ' entries.
            tsiLocInfo.BackColor = ContextMenu1.BackColor
            tsiLocInfo.ForeColor = ContextMenu1.ForeColor
            ' Inserting rather than adding puts the location entry above every annotation entry,
            ' whatever the loop added.
            cmnObjInfo.DropDownItems.Insert(0, tsiLocInfo)
            cmnObjInfo.Enabled = True
            AddHandler tsiLocInfo.Click, AddressOf lObjInfoLocSubItem_Click

            ' Check which objects are currently selected
            Dim lWptSelected As Boolean = False
            Dim lRteSelected As Boolean = False
            Dim lRteWptSelected As Boolean = False
            Dim lTrkSelected As Boolean = False
            Dim lTrkPntSelected As Boolean = False
            ' Selection flags are combined with Or across every loaded GPX file, and the same is
            ' done below for toponym and photo files. One selection in any file is enough to
            ' enable the related commands. A value of -1 from the GetSelected functions means
            ' nothing of that kind is selected.
            For i As Integer = 0 To App.gGpxs.gpxFileCollection.Count - 1
                ' Example: with two GPX files where only the second has a selected waypoint,
                ' lWptSelected is False after the first pass and True after the second. Or never
                ' turns a True back to False.
                lWptSelected = lWptSelected Or
                    GetSelectedWaypointNum(App.gGpxs.gpxFileCollection(i).gpxs).iWpt <> -1
                lRteSelected = lRteSelected Or
                    GetSelectedRouteNum(App.gGpxs.gpxFileCollection(i).gpxs).iRte <> -1
                ' Route waypoint selection is read from the iWpt field of the route selection, not
                ' from the standalone waypoint selection above.
                lRteWptSelected = lRteWptSelected Or
                    GetSelectedRouteNum(App.gGpxs.gpxFileCollection(i).gpxs).iWpt <> -1
                ' Track and track-point flags are taken from two separate calls on the same file,
                ' reading iTrk and iPnt respectively.
                lTrkSelected = lTrkSelected Or
                    GetSelectedTrackNum(App.gGpxs.gpxFileCollection(i).gpxs).iTrk <> -1
                lTrkPntSelected = lTrkPntSelected Or
                    GetSelectedTrackNum(App.gGpxs.gpxFileCollection(i).gpxs).iPnt <> -1
            Next

            Dim lTopSelected As Boolean = False
            ' A toponym file with iTop at -1 adds nothing. The flag stays False only if every
            ' loaded file reports -1.
            For i As Integer = 0 To App.gToponyms.toponymFileCollection.Count - 1
                lTopSelected = lTopSelected Or
                    GetSelectedToponymNum(App.gToponyms.toponymFileCollection(i).toponyms).iTop <> -1
            Next
            Dim lPhoSelected As Boolean = False
            For i As Integer = 0 To App.gPhotos.photoFileCollection.Count - 1
                lPhoSelected = lPhoSelected Or
                    GetSelectedPhotoNum(App.gPhotos.photoFileCollection(i).photos).iPho <> -1
            Next
            ' Icons, comments and vector shapes are checked only in the current map mMap. GPX
            ' data, toponyms and photos are checked across all loaded files.
            Dim lMapIcoSelected As Boolean = GetSelectedIconNum(mMap).iIco <> -1
            Dim lMapComSelected As Boolean = GetSelectedCommentNum(mMap).iCom <> -1
            ' For standalone points and pies only the whole-object field iThm is read; no
            ' point-level flag exists for them here.
            Dim lPntSelected As Boolean = GetSelectedPointNum(mMap).iThm <> -1
            Dim lMpntSelected As Boolean = GetSelectedMultipointNum(mMap).iThm <> -1
            ' Selecting a single point of a multipoint, polyline or polygon (iPnt) is tracked
            ' apart from selecting the whole shape (iThm). It drives only the point-specific Move
            ' and Delete entries.
            Dim lMpntPntSelected As Boolean = GetSelectedMultipointNum(mMap).iPnt <> -1
            Dim lPliSelected As Boolean = GetSelectedPolylineNum(mMap).iThm <> -1
            Dim lPliPntSelected As Boolean = GetSelectedPolylineNum(mMap).iPnt <> -1
            Dim lPgoSelected As Boolean = GetSelectedPolygonNum(mMap).iThm <> -1
            Dim lPgoPntSelected As Boolean = GetSelectedPolygonNum(mMap).iPnt <> -1
            Dim lPieSelected As Boolean = GetSelectedPieNum(mMap).iThm <> -1

            Dim lWptPresent As Boolean = False
            Dim lRtePresent As Boolean = False
            Dim lTrkPresent As Boolean = False
            ' The GPX presence flags stay False when the file collection is Nothing or empty.
            If Not IsNothing(App.gGpxs.gpxFileCollection) AndAlso App.gGpxs.gpxFileCollection.Count > 0 Then
                For i As Integer = 0 To App.gGpxs.gpxFileCollection.Count - 1
                    ' GPX presence looks inside each file. A loaded GPX file with no waypoints,
                    ' routes or tracks counts as nothing present.
                    lWptPresent = lWptPresent Or App.gGpxs.gpxFileCollection(i).gpxs.wptCollection.Count > 0
                    lRtePresent = lRtePresent Or App.gGpxs.gpxFileCollection(i).gpxs.rteCollection.Count > 0
                    lTrkPresent = lTrkPresent Or App.gGpxs.gpxFileCollection(i).gpxs.trkCollection.Count > 0
                Next
            End If
            ' Example: files holding only tracks give lTrkPresent and lGpxPresent True, while
            ' lWptPresent and lRtePresent stay False.
            Dim lGpxPresent As Boolean = lWptPresent Or lRtePresent Or lTrkPresent
            ' Unlike GPX data, toponyms and photos count as present as soon as one file is loaded,
            ' even if that file holds no entries.
            Dim lTopPresent As Boolean = Not IsNothing(App.gToponyms.toponymFileCollection) AndAlso App.gToponyms.toponymFileCollection.Count > 0
            Dim lPhoPresent As Boolean = Not IsNothing(App.gPhotos.photoFileCollection) AndAlso App.gPhotos.photoFileCollection.Count > 0
            ' mMap was checked against Nothing before the annotation loop, so its vector data is
            ' read here directly.
            Dim lMapIcoPresent As Boolean = mMap.vect.iconCollection.Count > 0
            Dim lMapComPresent As Boolean = mMap.vect.commentCollection.Count > 0
            ' A vector type counts as present only when the map has at least one theme and that
            ' type's count is above zero.
            Dim lPntPresent As Boolean = mMap.vect.themeCollection.Count > 0 And FunctionsVect.GetPointCount(mMap) > 0
            Dim lMpntPresent As Boolean = mMap.vect.themeCollection.Count > 0 And FunctionsVect.GetMultipointCount(mMap) > 0
            Dim lPliPresent As Boolean = mMap.vect.themeCollection.Count > 0 And FunctionsVect.GetPolylineCount(mMap) > 0
            Dim lPgoPresent As Boolean = mMap.vect.themeCollection.Count > 0 And FunctionsVect.GetPolygonCount(mMap) > 0
            Dim lPiePresent As Boolean = mMap.vect.themeCollection.Count > 0 And FunctionsVect.GetPieCount(mMap) > 0

            ' cmnSelection uses exactly the same presence test as cmnAllSelect. It is available
            ' whenever something exists to select, even with nothing selected yet.
            cmnSelection.Enabled = lWptPresent Or lRtePresent Or lTrkPresent Or lTopPresent Or lPhoPresent Or
                                   lMapIcoPresent Or lMapComPresent Or lPntPresent Or lMpntPresent Or
                                   lPliPresent Or lPgoPresent Or lPiePresent
            cmnAllSelect.Enabled = lWptPresent Or lRtePresent Or lTrkPresent Or lTopPresent Or lPhoPresent Or
                                   lMapIcoPresent Or lMapComPresent Or lPntPresent Or lMpntPresent Or
                                   lPliPresent Or lPgoPresent Or lPiePresent
            ' Invert is enabled only by whole-object selections. A selected route waypoint, track
            ' point or shape point alone does not enable it.
            cmnAllInvert.Enabled = lWptSelected Or lRteSelected Or lTrkSelected Or lTopSelected Or lPhoSelected Or
                                   lMapIcoSelected Or lMapComSelected Or lPntSelected Or lMpntSelected Or
                                   lPliSelected Or lPgoSelected Or lPieSelected

            cmnAllSelectWpt.Enabled = lWptPresent
            cmnAllSelectRte.Enabled = lRtePresent
            cmnAllSelectTrk.Enabled = lTrkPresent
            ' The GPX-wide Select entry needs any of waypoints, routes or tracks. A file holding
            ' only tracks enables it and the track entry, while the waypoint and route entries
            ' stay off.
            cmnAllSelectGpx.Enabled = lGpxPresent
            cmnAllSelectTop.Enabled = lTopPresent
            cmnAllSelectPho.Enabled = lPhoPresent
            cmnAllSelectMapIco.Enabled = lMapIcoPresent
            cmnAllSelectMapCom.Enabled = lMapComPresent
            cmnAllSelectPnt.Enabled = lPntPresent
            cmnAllSelectMpnt.Enabled = lMpntPresent
            cmnAllSelectPli.Enabled = lPliPresent
            cmnAllSelectPgo.Enabled = lPgoPresent
            cmnAllSelectPie.Enabled = lPiePresent
            ' The vector-wide entries here and in the lists below combine the five shape types:
            ' points, multipoints, polylines, polygons and pies.
            cmnAllSelectVct.Enabled = lPntPresent Or lMpntPresent Or lPliPresent Or lPgoPresent Or lPiePresent
            cmnAllSelectAll.Enabled = lWptPresent Or lRtePresent Or lTrkPresent Or lTopPresent Or lPhoPresent Or
                                      lMapIcoPresent Or lMapComPresent Or lPntPresent Or lMpntPresent Or
                                      lPliPresent Or lPgoPresent Or lPiePresent

            ' Sub-part selections of GPX data (route waypoints and track points) count for this
            ' parent. The shape-point flags are not part of this test.
            cmnSelObjects.Enabled = lWptSelected Or lRteSelected Or lRteWptSelected Or lTrkSelected Or lTrkPntSelected Or
                                    lTopSelected Or lPhoSelected Or lMapIcoSelected Or lMapComSelected Or
                                    lPntSelected Or lMpntSelected Or lPliSelected Or lPgoSelected Or lPieSelected

            ' Modify is not offered for selected icons, comments, track points or shape points.
            cmnSelModify.Enabled = lWptSelected Or lRteSelected Or lRteWptSelected Or lTrkSelected Or
                                   lTopSelected Or lPhoSelected Or
                                   lPntSelected Or lMpntSelected Or lPliSelected Or lPgoSelected Or lPieSelected

            ' Photos are not part of this test, so a selection holding only photos leaves Move
            ' disabled. None of the Move entries set below is driven by a photo flag either.
            cmnSelMove.Enabled = lWptSelected Or lRteSelected Or lRteWptSelected Or lTrkSelected Or lTrkPntSelected Or
                                 lTopSelected Or lMapIcoSelected Or lMapComSelected Or
                                 lPntSelected Or lMpntSelected Or lPliSelected Or lPgoSelected Or lPieSelected

            ' Label moving applies only to GPX objects and toponyms. The all-objects counterpart
            ' follows the same rule with lGpxPresent Or lTopPresent.
            cmnSelMoveLab.Enabled = lWptSelected Or lRteSelected Or lRteWptSelected Or lTrkSelected Or lTopSelected

            ' Hide and Delete take the full set of whole-object flags plus route waypoints and
            ' track points, photos included, without the shape-point flags.
            cmnSelHide.Enabled = lWptSelected Or lRteSelected Or lRteWptSelected Or lTrkSelected Or lTrkPntSelected Or
                                 lTopSelected Or lPhoSelected Or lMapIcoSelected Or lMapComSelected Or
                                 lPntSelected Or lMpntSelected Or lPliSelected Or lPgoSelected Or lPieSelected

            cmnSelDelete.Enabled = lWptSelected Or lRteSelected Or lRteWptSelected Or lTrkSelected Or lTrkPntSelected Or
                                 lTopSelected Or lPhoSelected Or lMapIcoSelected Or lMapComSelected Or
                                 lPntSelected Or lMpntSelected Or lPliSelected Or lPgoSelected Or lPieSelected

            cmnSelModifyWpt.Enabled = lWptSelected
            cmnSelModifyRte.Enabled = lRteSelected
            cmnSelModifyRteWpt.Enabled = lRteWptSelected
            cmnSelModifyTrk.Enabled = lTrkSelected
            cmnSelModifyTop.Enabled = lTopSelected
            cmnSelModifyPho.Enabled = lPhoSelected
            cmnSelModifyPnt.Enabled = lPntSelected
            cmnSelModifyMpnt.Enabled = lMpntSelected
            cmnSelModifyPli.Enabled = lPliSelected
            cmnSelModifyPgo.Enabled = lPgoSelected
            cmnSelModifyPie.Enabled = lPieSelected
            ' Example: a selected polygon alone enables cmnSelModifyPgo and cmnSelModifyVct.
            ' Through the parent test above, it also enables cmnSelModify.
            cmnSelModifyVct.Enabled = lPntSelected Or lMpntSelected Or lPliSelected Or lPgoSelected Or lPieSelected

            cmnSelMoveWpt.Enabled = lWptSelected
            cmnSelMoveRte.Enabled = lRteSelected
            cmnSelMoveRteWpt.Enabled = lRteWptSelected
            cmnSelMoveTrk.Enabled = lTrkSelected
            cmnSelMoveTrkPnt.Enabled = lTrkPntSelected
            ' Example: with only a track point selected, cmnSelMoveTrkPnt and cmnSelMoveGpx are
            ' enabled while cmnSelMoveTrk stays off.
            cmnSelMoveGpx.Enabled = lWptSelected Or lRteSelected Or lRteWptSelected Or lTrkSelected Or lTrkPntSelected
            cmnSelMoveTop.Enabled = lTopSelected
            cmnSelMoveMapIco.Enabled = lMapIcoSelected
            cmnSelMoveMapCom.Enabled = lMapComSelected
            cmnSelMovePnt.Enabled = lPntSelected
            cmnSelMoveMpnt.Enabled = lMpntSelected
            cmnSelMoveMpntPnt.Enabled = lMpntPntSelected
            cmnSelMovePli.Enabled = lPliSelected
            cmnSelMovePliPnt.Enabled = lPliPntSelected
            cmnSelMovePgo.Enabled = lPgoSelected
            cmnSelMovePgoPnt.Enabled = lPgoPntSelected
            cmnSelMovePie.Enabled = lPieSelected
            cmnSelMoveVct.Enabled = lPntSelected Or lMpntSelected Or lPliSelected Or lPgoSelected Or lPieSelected

            cmnSelMoveLabWpt.Enabled = lWptSelected
            cmnSelMoveLabRte.Enabled = lRteSelected
            cmnSelMoveLabRteWpt.Enabled = lRteWptSelected
            cmnSelMoveLabTrk.Enabled = lTrkSelected
            ' The GPX-wide label entry also takes the track-point flag, although no track-point
            ' label entry is set in this list.
            cmnSelMoveLabGpx.Enabled = lWptSelected Or lRteSelected Or lRteWptSelected Or lTrkSelected Or lTrkPntSelected
            cmnSelMoveLabTop.Enabled = lTopSelected

            cmnSelHideWpt.Enabled = lWptSelected
            cmnSelHideRte.Enabled = lRteSelected
            cmnSelHideTrk.Enabled = lTrkSelected
            ' Route waypoints and track points have no Hide entry of their own. Selecting one
            ' enables only the GPX-wide Hide and the Hide-all entries.
            cmnSelHideGpx.Enabled = lWptSelected Or lRteSelected Or lRteWptSelected Or lTrkSelected Or lTrkPntSelected
            cmnSelHideTop.Enabled = lTopSelected
            cmnSelHidePho.Enabled = lPhoSelected
            cmnSelHideMapIco.Enabled = lMapIcoSelected
            cmnSelHideMapCom.Enabled = lMapComSelected
            cmnSelHidePnt.Enabled = lPntSelected
            cmnSelHideMpnt.Enabled = lMpntSelected
            cmnSelHidePli.Enabled = lPliSelected
            cmnSelHidePgo.Enabled = lPgoSelected
            cmnSelHidePie.Enabled = lPieSelected
            cmnSelHideVct.Enabled = lPntSelected Or lMpntSelected Or lPliSelected Or lPgoSelected Or lPieSelected
            ' Hide all uses exactly the same test as cmnSelHide.
            cmnSelHideAll.Enabled = lWptSelected Or lRteSelected Or lRteWptSelected Or lTrkSelected Or lTrkPntSelected Or
                                    lTopSelected Or lPhoSelected Or lMapIcoSelected Or lMapComSelected Or
                                    lPntSelected Or lMpntSelected Or lPliSelected Or lPgoSelected Or lPieSelected

            cmnSelDeleteWpt.Enabled = lWptSelected
            cmnSelDeleteRte.Enabled = lRteSelected
            cmnSelDeleteRteWpt.Enabled = lRteWptSelected
            cmnSelDeleteTrk.Enabled = lTrkSelected
            cmnSelDeleteTrkPnt.Enabled = lTrkPntSelected
            ' The GPX-wide Delete is enabled by any GPX selection, sub-parts included. A selected
            ' route waypoint alone is enough.
            cmnSelDeleteGpx.Enabled = lWptSelected Or lRteSelected Or lRteWptSelected Or lTrkSelected Or lTrkPntSelected
            cmnSelDeleteTop.Enabled = lTopSelected
            cmnSelDeletePho.Enabled = lPhoSelected
            cmnSelDeleteMapIco.Enabled = lMapIcoSelected
            cmnSelDeleteMapCom.Enabled = lMapComSelected
            cmnSelDeletePnt.Enabled = lPntSelected
            cmnSelDeleteMpnt.Enabled = lMpntSelected
            cmnSelDeleteMpntPnt.Enabled = lMpntPntSelected
            cmnSelDeletePli.Enabled = lPliSelected
            cmnSelDeletePliPnt.Enabled = lPliPntSelected
            cmnSelDeletePgo.Enabled = lPgoSelected
            cmnSelDeletePgoPnt.Enabled = lPgoPntSelected
            cmnSelDeletePie.Enabled = lPieSelected
            cmnSelDeleteVct.Enabled = lPntSelected Or lMpntSelected Or lPliSelected Or lPgoSelected _
                                     Or lPieSelected
            ' Delete all uses exactly the same test as cmnSelDelete.
            cmnSelDeleteAll.Enabled = lWptSelected Or lRteSelected Or lRteWptSelected Or
                                    lTrkSelected Or lTrkPntSelected Or
                                    lTopSelected Or lPhoSelected Or lMapIcoSelected Or lMapComSelected Or
                                    lPntSelected Or lMpntSelected Or lPliSelected Or lPgoSelected Or lPieSelected

            ' The all-objects tests use lGpxPresent in place of the three GPX presence flags,
            ' which gives the same result as listing them.
            cmnAllObjects.Enabled = lGpxPresent Or lTopPresent Or lPhoPresent Or
                                    lMapIcoPresent Or lMapComPresent Or lPntPresent Or lMpntPresent Or
                                    lPliPresent Or lPgoPresent Or lPiePresent

            ' Photos are left out of the all-objects Move, so loaded photos alone do not enable
            ' it.
            cmnAllMove.Enabled = lGpxPresent Or lTopPresent Or
                                 lMapIcoPresent Or lMapComPresent Or lPntPresent Or lMpntPresent Or
                                 lPliPresent Or lPgoPresent Or lPiePresent

            cmnAllMoveLab.Enabled = lGpxPresent Or lTopPresent

            ' Unhide depends only on what is loaded, not on whether anything is hidden. It is
            ' enabled even when every object is visible.
            cmnAllUnhide.Enabled = lGpxPresent Or lTopPresent Or lPhoPresent Or
                                    lMapIcoPresent Or lMapComPresent Or lPntPresent Or lMpntPresent Or
                                    lPliPresent Or lPgoPresent Or lPiePresent

            cmnAllDelete.Enabled = lGpxPresent Or lTopPresent Or lPhoPresent Or
                                    lMapIcoPresent Or lMapComPresent Or lPntPresent Or lMpntPresent Or
                                    lPliPresent Or lPgoPresent Or lPiePresent

            ' No all-objects Move entry is driven by photos, which matches the cmnAllMove test
            ' above.
            cmnAllMoveWpt.Enabled = lWptPresent
            cmnAllMoveRte.Enabled = lRtePresent
            cmnAllMoveTrk.Enabled = lTrkPresent
            cmnAllMoveGpx.Enabled = lGpxPresent
            cmnAllMoveTop.Enabled = lTopPresent
            cmnAllMoveMapIco.Enabled = lMapIcoPresent
            cmnAllMoveMapCom.Enabled = lMapComPresent
            cmnAllMovePnt.Enabled = lPntPresent
            cmnAllMoveMpnt.Enabled = lMpntPresent
            cmnAllMovePli.Enabled = lPliPresent
            cmnAllMovePgo.Enabled = lPgoPresent
            cmnAllMovePie.Enabled = lPiePresent
            cmnAllMoveVct.Enabled = lPntPresent Or lMpntPresent Or lPliPresent Or lPgoPresent Or lPiePresent

            ' Route waypoints and track points have no label entries in the all-objects list, just
            ' as in the selection list.
            cmnAllMoveLabWpt.Enabled = lWptPresent
            cmnAllMoveLabRte.Enabled = lRtePresent
            cmnAllMoveLabTrk.Enabled = lTrkPresent
            ' The separator's state follows GPX presence, together with the GPX label-moving
            ' entries around it.
            ToolStripSeparator2.Enabled = lGpxPresent
            cmnAllMoveLabTop.Enabled = lTopPresent

            cmnAllUnhideWpt.Enabled = lWptPresent
            cmnAllUnhideRte.Enabled = lRtePresent
            cmnAllUnhideTrk.Enabled = lTrkPresent
            cmnAllUnhideGpx.Enabled = lGpxPresent
            cmnAllUnhideTop.Enabled = lTopPresent
            cmnAllUnhidePho.Enabled = lPhoPresent
            cmnAllUnhideMapIco.Enabled = lMapIcoPresent
            cmnAllUnhideMapCom.Enabled = lMapComPresent
            cmnAllUnhidePnt.Enabled = lPntPresent
            cmnAllUnhideMpnt.Enabled = lMpntPresent
            cmnAllUnhidePli.Enabled = lPliPresent
            cmnAllUnhidePgo.Enabled = lPgoPresent
            cmnAllUnhidePie.Enabled = lPiePresent
            cmnAllUnhideVct.Enabled = lPntPresent Or lMpntPresent Or lPliPresent Or lPgoPresent Or lPiePresent
            ' Unhide all and Delete all below repeat the tests of their parents.
            cmnAllUnhideAll.Enabled = lGpxPresent Or lTopPresent Or lPhoPresent Or
                                      lMapIcoPresent Or lMapComPresent Or lPntPresent Or lMpntPresent Or
                                      lPliPresent Or lPgoPresent Or lPiePresent

            cmnAllDeleteWpt.Enabled = lWptPresent
            cmnAllDeleteRte.Enabled = lRtePresent
            cmnAllDeleteTrk.Enabled = lTrkPresent
            cmnAllDeleteGpx.Enabled = lGpxPresent
            cmnAllDeleteTop.Enabled = lTopPresent
            cmnAllDeletePho.Enabled = lPhoPresent
            cmnAllDeleteMapIco.Enabled = lMapIcoPresent
            cmnAllDeleteMapCom.Enabled = lMapComPresent
            cmnAllDeletePnt.Enabled = lPntPresent
            cmnAllDeleteMpnt.Enabled = lMpntPresent
            cmnAllDeletePli.Enabled = lPliPresent
            cmnAllDeletePgo.Enabled = lPgoPresent
            cmnAllDeletePie.Enabled = lPiePresent
            cmnAllDeleteVct.Enabled = lPntPresent Or lMpntPresent Or lPliPresent Or lPgoPresent Or lPiePresent
            cmnAllDeleteAll.Enabled = lGpxPresent Or lTopPresent Or lPhoPresent Or
                                      lMapIcoPresent Or lMapComPresent Or lPntPresent Or lMpntPresent Or
                                      lPliPresent Or lPgoPresent Or lPiePresent

            ' Add coordinates to menu
            If mVisualization <> App.eVisType.CalibrateMap And
                mVisualization <> App.eVisType.CalibrateNewMap Then
                ' mCurrentMouse is converted from pixels to map distances and then
                ' inverse-projected with the map datum and the map projection to get radians.
                Dim lPosCur As New CartMeters(LPixToDist(mCurrentMouse).X, LPixToDist(mCurrentMouse).Y, 0)
                ' lPosGeoRad is used only to decide whether the pointer tools are enabled. No menu
                ' item keeps it in a Tag.
                Dim lPosGeoRad As GeoCoordRad = lPosCur.ProjectionInverse(mMapDatum, mMap.projectionPreset.projection)
                ' When the inverse projection yields Nothing, the coordinate tools stay disabled.
                ' The copied-coordinates list below is handled separately and can still enable the
                ' parent.
                If Not IsNothing(lPosGeoRad) Then
                    ' Everything set in this block depends on the pointer position being
                    ' convertible. The copied-coordinate entries that follow do not.
                    cmnMouseCoordinates.Enabled = True
                    cmnCooCopy.Enabled = True
                    cmnCooSet.Enabled = True
                    cmnCooSaveWaypoint.Enabled = True
                    cmnCooSaveToponym.Enabled = True
                    cmnCooGenWaypoint.Enabled = True
                    cmnCooMapsFind.Enabled = True
                    cmnCooGpxsFind.Enabled = True
                    cmnCooDownloadDem.Enabled = True
                    cmnCooShowCompass.Enabled = True
                    ' The check mark shows whether App.gGeoCoordCompass currently holds a
                    ' position. It was reset at the top, so it is unchecked whenever the pointer
                    ' position cannot be converted.
                    cmnCooShowCompass.Checked = Not IsNothing(App.gGeoCoordCompass)
                    cmnCooAlmanac.Enabled = True
                    cmnCooGeotagPhotos.Enabled = True
                    cmnCooRouting.Enabled = True
                    ' Example: with one routing point stored, Reset is enabled and Calculate is
                    ' not; two or more points enable both. These two entries are not reset at the
                    ' top, so when the position cannot be converted they keep their last states
                    ' while cmnCooRouting stays disabled.
                    cmnCooRoutingCalculate.Enabled = Not IsNothing(frmMdi.mCooRouting) AndAlso (frmMdi.mCooRouting.Count > 1)
                    cmnCooRoutingReset.Enabled = Not IsNothing(frmMdi.mCooRouting) AndAlso (frmMdi.mCooRouting.Count > 0)
                    ' External services are enabled together with the other pointer tools and need
                    ' nothing beyond a convertible position.
                    cmnCooExternalServices.Enabled = True
                End If
            End If

            ' Add copied coordinates to menu
            For Each tsmi As ToolStripItem In cmnCooView.DropDownItems
                ' The view list is not part of the object-menu clearing at the top. Each
                ' copied-coordinate entry received this handler when it was added, so it is
                ' detached here before Clear removes the items. Removing a handler that was never
                ' attached, as for the datum header, has no effect.
                RemoveHandler tsmi.Click, AddressOf cmnCooViewSubItem
            Next
            cmnCooView.DropDownItems.Clear()
            ' An empty history leaves View and Clear disabled from the reset at the top.
            ' cmnMouseCoordinates then depends only on the pointer conversion above.
            Dim lGeoCoordCollection As List(Of GeoCoordRad) = CoordinateClipboard.GetdHistoryCoordinates
            If lGeoCoordCollection.Count > 0 Then

                ' The coordinates parent is enabled by the history alone, so copied coordinates
                ' stay reachable even when the pointer position cannot be converted.
                cmnMouseCoordinates.Enabled = True
                ' View and Clear follow the history alone and do not depend on the pointer
                ' position.
                cmnCooView.Enabled = True
                cmnCooClear.Enabled = True

                ' Named map datum
                Dim tm As ToolStripItem = cmnCooView.DropDownItems.Add(mMapDatum.name)
                ' The header names the current map's datum and is disabled so it cannot be
                ' clicked. It gets no handler and no Tag.
                tm.Enabled = False
                tm.BackColor = cmnCooView.BackColor
                tm.ForeColor = cmnCooView.ForeColor

                ' Copied coords
                For i As Integer = lGeoCoordCollection.Count - 1 To 0 Step -1
                    ' Get coordinates and string
                    Dim lGeoCoordRad As GeoCoordRad = ConvDatum(lGeoCoordCollection(i), App.gStdDatum, mMapDatum)
                    ' Text format follows the viewDecimalDeg preference.
                    Dim sCoord As String = CoordinateClipboard.GetClipboardCoordinatesString(lGeoCoordRad,
                                                                                             App.gPreferences.general.viewDecimalDeg)
                    ' Add sub-item
                    Dim tmi As ToolStripItem = cmnCooView.DropDownItems.Add(sCoord)
                    ' The Tag holds the converted coordinate in the map's datum, not the history
                    ' entry as stored.
                    tmi.Tag = lGeoCoordRad
                    tmi.BackColor = cmnCooView.BackColor
                    tmi.ForeColor = cmnCooView.ForeColor
                    ' The handler is attached per entry, which is why every entry is detached one
                    ' by one at the start of the next opening.
                    AddHandler tmi.Click, AddressOf cmnCooViewSubItem
                Next
            End If

        Catch ex As Exception
            ' Any exception while building the menu is reported, and End then stops the whole
            ' application, so a partly built menu is never shown.
            App.FatalError(New ErrorMessage(ex))
            End
        End Try

    End Sub

    ''' <summary>
    ''' The sub-items of the object menus keep positions in mAnnotationsCurrent, which every
    ''' mouse-down on the map rebuilds, also while a menu is up (under Mono it stays open). So the
    ''' menu keeps the objects it was built for and gives them back when one of its items is
    ''' picked: the menu closes before the item's Click runs.
    ''' </summary>
    Private Sub ContextMenu_Opened(ByVal sender As Object, ByVal e As System.EventArgs) Handles ContextMenu1.Opened, ContextMenu2.Opened
        ' a copy: a new object drawn on the map clears mAnnotationsCurrent in place
        mAnnotationsMenu = If(mAnnotationsCurrent Is Nothing, Nothing, New List(Of Annotation)(mAnnotationsCurrent))
    End Sub

    ''' <summary>
    ''' Only a close caused by an item click brings back the list captured when the menu opened.
    ''' Closing with Escape or by clicking elsewhere keeps mAnnotationsCurrent as the mouse-downs
    ''' left it. If no list existed at opening, mAnnotationsMenu is Nothing and a click sets
    ''' mAnnotationsCurrent to Nothing as well. The same handler serves ContextMenu1 and
    ''' ContextMenu2.
    ''' </summary>
    Private Sub ContextMenu_Closed(ByVal sender As Object, ByVal e As ToolStripDropDownClosedEventArgs) Handles ContextMenu1.Closed, ContextMenu2.Closed
        ' The snapshot is assigned, not copied again. Until the next Opened replaces it, later
        ' in-place changes to mAnnotationsCurrent also change mAnnotationsMenu.
        If e.CloseReason = ToolStripDropDownCloseReason.ItemClicked Then mAnnotationsCurrent = mAnnotationsMenu
    End Sub

#End Region

End Class
