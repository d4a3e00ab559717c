Imports System.IO
Imports Cartography
Imports Cartography.FunctionsCoord
Imports WeifenLuo.WinFormsUI.Docking
Imports WinForm

' The entries of the map's context menus that no file handled, written from the menus that
' ContextMenu1_Opening (frmMap.ContextMenus.vb) and the waypoint menu of picImage_MouseDown (frmMap.MouseDown.vb) build,
' on the pattern of their siblings (select, delete, set description, the selected-objects
' commands) and of the coordinate box menu (FunctionsCoordMenu).
Partial Public Class frmMap
    Inherits WeifenLuo.WinFormsUI.Docking.DockContent

#Region "Object entries"

    ''' <summary>The information of the clicked object, as its tooltip shows it, with its file or link.</summary>
    Private Sub cmnObjInfoSubItem_Click(ByVal sender As Object, ByVal e As EventArgs)
        Try
            mIndAnnCur = CInt(CType(sender, ToolStripItem).Tag)
            frmAttribObj = New frmAttribObj
            frmAttribObj.mGeoCoordRadMap = New CartMeters(LPixToDist(mCurrentMouse).X, LPixToDist(mCurrentMouse).Y, 0).ProjectionInverse(mMapDatum, mMap.projectionPreset.projection)
            frmAttribObj.mObjInfo = If(mAnnotationsCurrent(mIndAnnCur).tooltip, mAnnotationsCurrent(mIndAnnCur).name)
            frmAttribObj.mFileOrLink = If(mAnnotationsCurrent(mIndAnnCur).fileOrLink, "")
            FunctionsFrm.VisualizzaForm(frmAttribObj, Nothing, DockState.Float, Me, False)
        Catch ex As Exception
            App.FatalError(New ErrorMessage(ex))
            End
        Finally
            picImage.Focus()
        End Try
    End Sub

    ''' <summary>Opens the clicked object's file or visits its link.</summary>
    Private Sub cmnObjOpenFileOrLinkSubItem_Click(ByVal sender As Object, ByVal e As EventArgs)
        Try
            mIndAnnCur = CInt(CType(sender, ToolStripItem).Tag)
            Dim lError As String = App.OpenLinkFile(mAnnotationsCurrent(mIndAnnCur).fileOrLink, gPreferences.photo.openWith)
            If lError <> "" Then MessageBox.Show(lError, Text, MessageBoxButtons.OK, MessageBoxIcon.Information)
        Catch ex As Exception
            App.FatalError(New ErrorMessage(ex))
            End
        End Try
    End Sub

    ''' <summary>
    ''' Gives the clicked point, or every point of the clicked route or track, the elevation of
    ''' the DEM at its place; a place where no DEM has one keeps its elevation.
    ''' </summary>
    Private Sub cmnObjSetDemAltitudeSubItem_Click(ByVal sender As Object, ByVal e As EventArgs)
        Try
            Cursor = Cursors.WaitCursor
            mIndAnnCur = CInt(CType(sender, ToolStripItem).Tag)
            Dim a As Annotation = mAnnotationsCurrent(mIndAnnCur)
            Dim lPoints As New List(Of XsdGpx.wptType)
            Select Case a.type
                Case AnnotationType.waypoint
                    lPoints.Add(gGpxs.gpxFileCollection(a.indexF).gpxs.wptCollection(a.index1))
                Case AnnotationType.route
                    lPoints.AddRange(gGpxs.gpxFileCollection(a.indexF).gpxs.rteCollection(a.index1).rteptCollection.Cast(Of XsdGpx.wptType))
                Case AnnotationType.routewaypoint
                    lPoints.Add(gGpxs.gpxFileCollection(a.indexF).gpxs.rteCollection(a.index1).rteptCollection(a.index2))
                Case AnnotationType.track
                    For Each lSeg As XsdGpx.trksegType In gGpxs.gpxFileCollection(a.indexF).gpxs.trkCollection(a.index1).trksegCollection
                        lPoints.AddRange(lSeg.trkptCollection.Cast(Of XsdGpx.wptType))
                    Next
                Case AnnotationType.trackpoint
                    lPoints.Add(gGpxs.gpxFileCollection(a.indexF).gpxs.trkCollection(a.index1).trksegCollection(a.index2).trkptCollection(a.index3))
                Case AnnotationType.toponym
                    Dim lTop As XsdToponyms.toponymType = gToponyms.toponymFileCollection(a.indexF).toponyms.toponymCollection(a.index1)
                    Dim lEle As Short = DemElevation(lTop.lon, lTop.lat)
                    If lEle <> FunctionsEle.NoDataElevInt16 Then
                        lTop.ele = lEle
                        gToponyms.toponymFileCollection(a.indexF).flModTop = True
                    End If
                    DrawLayers(picImage, False, False, True, False, False, False, False)
                    Exit Sub
                Case AnnotationType.photo
                    Dim lPho As XsdPhotos.photoType = gPhotos.photoFileCollection(a.indexF).photos.photoCollection(a.index1)
                    Dim lEle As Short = DemElevation(lPho.lon, lPho.lat)
                    If lEle <> FunctionsEle.NoDataElevInt16 Then
                        lPho.ele = lEle
                        gPhotos.photoFileCollection(a.indexF).flModPho = True
                    End If
                    DrawLayers(picImage, False, False, False, True, False, False, False)
                    Exit Sub
            End Select
            If lPoints.Count = 0 Then Exit Sub
            For Each lPnt As XsdGpx.wptType In lPoints
                Dim lEle As Short = DemElevation(lPnt.lon, lPnt.lat)
                If lEle <> FunctionsEle.NoDataElevInt16 Then lPnt.ele = lEle
            Next
            Cartography.FunctionsGpx.SetGpxBounds(gGpxs.gpxFileCollection(a.indexF).gpxs)
            gGpxs.gpxFileCollection(a.indexF).flModGpx = True
            FunctionsGpx.UndoRedoMemoAction()
            frmMdi.StatusBarGpx()
            DrawLayers(picImage, False, False, False, False, True, False, False)
        Catch ex As Exception
            App.FatalError(New ErrorMessage(ex))
            End
        Finally
            frmMdi.SetMenuMdi(True)
            frmMdi.RefreshFileManager()
            Cursor = Cursors.Default
        End Try
    End Sub

    ''' <summary>The DEM elevation at a place of the GPX datum (NoDataElevInt16 where there is none).</summary>
    Private Shared Function DemElevation(ByVal lon As Decimal, ByVal lat As Decimal) As Short
        Dim lGeo As GeoCoordRad = ConvDatum(New GeoCoordRad(DegToRad(lon), DegToRad(lat), 0), gGpxDatum, gStdDatum)
        Return FunctionsEle.GetElevation(lGeo, gDirDem, gDemManager, gPreferences.demAv.priority, gPreferences.demAv.interpolation)
    End Function

    ''' <summary>Moves the clicked object with the arrows of the move dialog.</summary>
    Private Sub cmnObjMoveSubItem_Click(ByVal sender As Object, ByVal e As EventArgs)
        ShowObjMove(sender, cmnObjMove)
    End Sub

    ''' <summary>Moves the label of the clicked object with the arrows of the move dialog.</summary>
    Private Sub cmnObjMoveLabSubItem_Click(ByVal sender As Object, ByVal e As EventArgs)
        ShowObjMove(sender, cmnObjMoveLab)
    End Sub

    ''' <summary>
    ''' The move dialog for one object: lMenu (cmnObjMove or cmnObjMoveLab) tells it, as in
    ''' cmnSelMove_click, whether the object or its label moves.
    ''' </summary>
    Private Sub ShowObjMove(ByVal sender As Object, ByVal lMenu As ToolStripItem)
        Try
            mIndAnnCur = CInt(CType(sender, ToolStripItem).Tag)
            If Not IsNothing(frmAttribObjMove) Then frmAttribObjMove.Close()
            frmAttribObjMove = New frmAttribObjMove
            frmAttribObjMove.mToolstripItem = lMenu
            frmAttribObjMove.mToolstripMenuItemSub = CType(sender, ToolStripMenuItem)
            AddHandler frmAttribObjMove.cmdPointUp.Click, AddressOf frmAttribObjMoveCmdPointUp
            AddHandler frmAttribObjMove.cmdPointRightUp.Click, AddressOf frmAttribObjMoveCmdPointRightUp
            AddHandler frmAttribObjMove.cmdPointRight.Click, AddressOf frmAttribObjMoveCmdPointRight
            AddHandler frmAttribObjMove.cmdPointRightDown.Click, AddressOf frmAttribObjMoveCmdPointRightDown
            AddHandler frmAttribObjMove.cmdPointDown.Click, AddressOf frmAttribObjMoveCmdPointDown
            AddHandler frmAttribObjMove.cmdPointLeftDown.Click, AddressOf frmAttribObjMoveCmdPointLeftDown
            AddHandler frmAttribObjMove.cmdPointLeft.Click, AddressOf frmAttribObjMoveCmdPointLeft
            AddHandler frmAttribObjMove.cmdPointLeftUp.Click, AddressOf frmAttribObjMoveCmdPointLeftUp
            AddOwnedForm(frmAttribObjMove)
            frmAttribObjMove.ShowDialog()
            picImage.Focus()
        Catch ex As Exception
            App.FatalError(New ErrorMessage(ex))
            End
        End Try
    End Sub

    ''' <summary>Hides the clicked object, as the hide entries of the selection menu hide the selected ones.</summary>
    Private Sub cmnObjHideSubItem_Click(ByVal sender As Object, ByVal e As EventArgs)
        Try
            mIndAnnCur = CInt(CType(sender, ToolStripItem).Tag)
            Dim a As Annotation = mAnnotationsCurrent(mIndAnnCur)
            Select Case a.type
                Case AnnotationType.waypoint, AnnotationType.route, AnnotationType.track
                    With gGpxs.gpxFileCollection(a.indexF).gpxs
                        If a.type = AnnotationType.waypoint Then .wptCollection(a.index1).extensions.wptoptions.shapevis = False
                        If a.type = AnnotationType.route Then .rteCollection(a.index1).extensions.rteoptions.shapevis = False
                        If a.type = AnnotationType.track Then .trkCollection(a.index1).extensions.trkoptions.shapevis = False
                    End With
                    gGpxs.gpxFileCollection(a.indexF).flModGpx = True
                    FunctionsGpx.UndoRedoMemoAction()
                    frmMdi.StatusBarGpx()
                    DrawLayers(picImage, False, False, False, False, True, False, False)
                Case AnnotationType.toponym
                    gToponyms.toponymFileCollection(a.indexF).toponyms.toponymCollection(a.index1).visible = False
                    gToponyms.toponymFileCollection(a.indexF).flModTop = True
                    FunctionsGpx.UndoRedoMemoAction()
                    frmMdi.StatusBarTop()
                    DrawLayers(picImage, False, False, True, False, False, False, False)
                Case AnnotationType.icon, AnnotationType.comment, AnnotationType.point, AnnotationType.multipoint,
                     AnnotationType.polyline, AnnotationType.polygon, AnnotationType.pie
                    Select Case a.type
                        Case AnnotationType.icon : mMap.vect.iconCollection(a.index1).visible = False
                        Case AnnotationType.comment : mMap.vect.commentCollection(a.index1).visible = False
                        Case AnnotationType.point : mMap.vect.themeCollection(a.index1).pointsCollection(a.index2).visible = False
                        Case AnnotationType.multipoint : mMap.vect.themeCollection(a.index1).multiPointsCollection(a.index2).visible = False
                        Case AnnotationType.polyline : mMap.vect.themeCollection(a.index1).polyLinesCollection(a.index2).visible = False
                        Case AnnotationType.polygon : mMap.vect.themeCollection(a.index1).polygonsCollection(a.index2).visible = False
                        Case AnnotationType.pie : mMap.vect.themeCollection(a.index1).piesCollection(a.index2).visible = False
                    End Select
                    mFlModMap = True
                    DrawLayers(picImage, False, True, False, False, False, False, False)
            End Select
        Catch ex As Exception
            App.FatalError(New ErrorMessage(ex))
            End
        Finally
            frmMdi.SetMenuMdi(True)
            frmMdi.RefreshFileManager()
        End Try
    End Sub

    ''' <summary>
    ''' A waypoint at a distance and bearing from the clicked point (AcceptGenerate, frmMap.AttribSelShapeGenerate.vb).
    ''' Other objects are left to the generate-track entry sharing the same menu item.
    ''' </summary>
    Private Sub cmnObjGenerateWptSubItem_Click(ByVal sender As Object, ByVal e As EventArgs)
        Try
            mIndAnnCur = CInt(CType(sender, ToolStripItem).Tag)
            Select Case mAnnotationsCurrent(mIndAnnCur).type
                Case AnnotationType.waypoint, AnnotationType.routewaypoint, AnnotationType.trackpoint
                Case Else
                    Exit Sub
            End Select
            If Not IsNothing(frmAttribGenerate) Then frmAttribGenerate.Close()
            frmAttribGenerate = New frmAttribGenerate
            AddHandler frmAttribGenerate.cmdOk.Click, AddressOf frmAttribGenerateCmdOk
            AddHandler frmAttribGenerate.cmdCancel.Click, AddressOf frmAttribGenerateCmdCancel
            AddHandler frmAttribGenerate.cmdApply.Click, AddressOf frmAttribGenerateCmdApply
            AddOwnedForm(frmAttribGenerate)
            frmAttribGenerate.ShowDialog()
            picImage.Focus()
        Catch ex As Exception
            App.FatalError(New ErrorMessage(ex))
            End
        End Try
    End Sub

    ''' <summary>
    ''' A track of the current GPX file (a new unnamed file when none is loaded) that follows the
    ''' clicked polygon, one segment a part, as the vector-to-GPX conversion makes it.
    ''' </summary>
    Private Sub cmnObjGenerateTrkSubItem_Click(ByVal sender As Object, ByVal e As EventArgs)
        Try
            mIndAnnCur = CInt(CType(sender, ToolStripItem).Tag)
            Dim a As Annotation = mAnnotationsCurrent(mIndAnnCur)
            If a.type <> AnnotationType.polygon Then Exit Sub
            Dim lPolygon = mMap.vect.themeCollection(a.index1).polygonsCollection(a.index2)
            If IsNothing(gGpxs.gpxFileCollection) OrElse gGpxs.gpxFileCollection.Count = 0 Then
                gGpxs.gpxFileCollection.Add()
                gGpxs.gpxFileCollection(0).gpxs = New XsdGpx.gpx
                gGpxs.gpxFileCollection(0).fileNameGpx = ""
                gGpxs.gpxFileCollection(0).flModGpx = True
                gGpxs.currentGpx = 0
            End If
            Dim trk As New XsdGpx.trkType
            If IsNothing(lPolygon.label) OrElse lPolygon.label = "" Then
                trk.name = a.index2.ToString
            Else
                trk.name = TruncateTrim(lPolygon.label, gPreferences.track.nameMaxLen)
                trk.desc = lPolygon.label
            End If
            For p As Integer = 0 To CType(lPolygon.partsCollection, ArrayList).Count - 1
                Dim trkseg As New XsdGpx.trksegType
                For Each lPnt In lPolygon.partsCollection(p).pointsCollection
                    Dim lGeo As GeoCoordRad = ConvDatum(New CartMeters(Convert.ToDouble(lPnt.x), Convert.ToDouble(lPnt.y), 0).ProjectionInverse(mMapDatum, mMap.projectionPreset.projection), mMapDatum, gGpxDatum)
                    If IsNothing(lGeo) Then Continue For
                    trkseg.trkptCollection.Add(New XsdGpx.wptType With {.lon = CDec(RadToDeg(lGeo.Longitude)), .lat = CDec(RadToDeg(lGeo.Latitude))})
                Next
                trk.trksegCollection.Add(trkseg)
            Next
            gGpxs.gpxFileCollection(gGpxs.currentGpx).gpxs.trkCollection.Add(trk)
            Cartography.FunctionsGpx.SetGpxBounds(gGpxs.gpxFileCollection(gGpxs.currentGpx).gpxs)
            gGpxs.gpxFileCollection(gGpxs.currentGpx).flModGpx = True
            FunctionsGpx.UndoRedoMemoAction()
            frmMdi.StatusBarGpx()
        Catch ex As Exception
            App.FatalError(New ErrorMessage(ex))
            End
        Finally
            frmMdi.SetMenuMdi(True)
            DrawLayers(picImage, False, False, False, False, True, False, False)
            frmMdi.RefreshFileManager()
        End Try
    End Sub

    ''' <summary>Downloads the DEM file the entry names (its Tag).</summary>
    Private Sub cmnObjDownloadSubItem_Click(ByVal sender As Object, ByVal e As EventArgs)
        Try
            frmShowProgressDem = New frmShowProgressDem With {.mFileDem = CStr(CType(sender, ToolStripItem).Tag)}
            frmShowProgressDem.Show()
        Catch ex As Exception
            App.FatalError(New ErrorMessage(ex))
            End
        Finally
            DrawLayers(picImage, False, False, False, False, False, True, False)
        End Try
    End Sub

    ''' <summary>
    ''' Navigation to the clicked waypoint, along the clicked route or along the clicked track,
    ''' shown in the navigation window.
    ''' </summary>
    Private Sub cmnObjNavigateSubItem_Click(ByVal sender As Object, ByVal e As EventArgs)
        Try
            mIndAnnCur = CInt(CType(sender, ToolStripItem).Tag)
            Dim a As Annotation = mAnnotationsCurrent(mIndAnnCur)
            Select Case a.type
                Case AnnotationType.waypoint
                    gNavigationObj.navWaypoint = gGpxs.gpxFileCollection(a.indexF).gpxs.wptCollection(a.index1)
                Case AnnotationType.route
                    gNavigationObj.navRoute = gGpxs.gpxFileCollection(a.indexF).gpxs.rteCollection(a.index1)
                    gNavigationObj.navRouteWpt = -1
                Case AnnotationType.track
                    gNavigationObj.navTrack = gGpxs.gpxFileCollection(a.indexF).gpxs.trkCollection(a.index1)
                    gNavigationObj.navTrackSeg = -1
                    gNavigationObj.navTrackPnt = -1
                Case Else
                    Exit Sub
            End Select
            FunctionsFrm.VisualizzaForm(New frmNavNavigateTo With {.mDatumMet = mMapDatum, .mProjectionMet = mMap.projectionPreset.projection},
                                        frmMdi.DockPanel1, DockState.Float, frmMdi, True)
        Catch ex As Exception
            App.FatalError(New ErrorMessage(ex))
            End
        Finally
            frmMdi.SetMenuMdi(True)
            DrawLayers(picImage, False, False, False, False, False, False, True)
        End Try
    End Sub

    ''' <summary>The clicked waypoint as a "W" record of the position sharing.</summary>
    Private Function GetWaypointRecord() As FunctionsServer.RemoteDataType
        Dim a As Annotation = mAnnotationsCurrent(mIndAnnCur)
        Return GetWaypointRecord(gGpxs.gpxFileCollection(a.indexF).gpxs.wptCollection(a.index1))
    End Function

    ''' <summary>
    ''' A waypoint (GPS data datum) as a "W" record of the position sharing (FunctionsServer), in
    ''' the NMEA datum and with this program's talker id; the waypoint list sends it too.
    ''' </summary>
    Friend Shared Function GetWaypointRecord(ByVal lWpt As XsdGpx.wptType) As FunctionsServer.RemoteDataType
        Dim lRecord As New FunctionsServer.RemoteDataType With {
            .RecordType = "W",
            .Id = gPreferences.talker.id,
            .GeoCoordRad = ConvDatum(New GeoCoordRad(DegToRad(lWpt.lon), DegToRad(lWpt.lat), 0), gGpxDatum, gNmeDatum),
            .Name = If(lWpt.name, ""),
            .Comment = If(lWpt.cmt, ""),
            .Description = If(lWpt.desc, ""),
            .Source = If(lWpt.src, ""),
            .Link = EncodeGpxLinks(lWpt.linkCollection),
            .Symbol = If(lWpt.sym, ""),
            .Type = If(lWpt.type, "")}
        If lWpt.peleSpecified Then lRecord.AltSea = lWpt.ele
        If lWpt.ptimeSpecified Then lRecord.Time = lWpt.time
        Return lRecord
    End Function

    ''' <summary>Sends the clicked waypoint to another OkMap over TCP (talker host and port).</summary>
    Private Sub cmnObjSendPositionOkMapSubItem_Click(ByVal sender As Object, ByVal e As EventArgs)
        Try
            mIndAnnCur = CInt(CType(sender, ToolStripItem).Tag)
            If mAnnotationsCurrent(mIndAnnCur).type <> AnnotationType.waypoint Then Exit Sub
            If IsNothing(mTalker) Then mTalker = New Talker
            mTalker.Send(GetWaypointRecord().ToLine & vbCrLf, FunctionsServer.GetEncodingTalker(), gPreferences.talker.host, gPreferences.talker.port)
        Catch ex As Exception
            App.FatalError(New ErrorMessage(ex))
            End
        End Try
    End Sub

    ''' <summary>Posts the clicked waypoint to the position web server for each recipient of the preferences.</summary>
    Private Sub cmnObjSendPositionWebSubItem_Click(ByVal sender As Object, ByVal e As EventArgs)
        Try
            mIndAnnCur = CInt(CType(sender, ToolStripItem).Tag)
            If mAnnotationsCurrent(mIndAnnCur).type <> AnnotationType.waypoint Then Exit Sub
            If IsNothing(mTalkerApi) Then mTalkerApi = New TalkerApi
            Dim lData As String = FunctionsServer.GetWebRemoteData(gPreferences.talker.id, GetWaypointRecord().ToLine)
            For Each lId As String In gPreferences.webserver.idRecipientTxCollection
                Dim lUrl As String = gPreferences.webserver.host.TrimEnd("/"c) & "/api/OkMap/PostRecipient/" & lId
                mTalkerApi.PostData(lUrl, lData, gPreferences.webserver.user, gPreferences.webserver.password)
            Next
        Catch ex As Exception
            App.FatalError(New ErrorMessage(ex))
            End
        End Try
    End Sub

#End Region

#Region "Coordinate entries"

    ''' <summary>The place under the mouse in the map datum, or Nothing outside the map.</summary>
    Private Function MousePointMap() As GeoCoordRad
        Return New CartMeters(LPixToDist(mCurrentMouse).X, LPixToDist(mCurrentMouse).Y, 0).ProjectionInverse(mMapDatum, mMap.projectionPreset.projection)
    End Function

    ''' <summary>Centres the map on a copied coordinate (the entry's Tag, map datum).</summary>
    Private Sub cmnCooViewSubItem(ByVal sender As Object, ByVal e As EventArgs)
        Try
            CenterMap(CType(CType(sender, ToolStripItem).Tag, GeoCoordRad), False)
        Catch ex As Exception
            App.FatalError(New ErrorMessage(ex))
            End
        Finally
            DrawLayers(picImage, True, True, True, True, True, True, True)
        End Try
    End Sub

    ''' <summary>Copies the place under the mouse (standard datum), as the lists copy coordinates.</summary>
    Private Sub cmnCooCopy_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmnCooCopy.Click
        Try
            Dim lGeo As GeoCoordRad = MousePointMap()
            If IsNothing(lGeo) Then Exit Sub
            CoordinateClipboard.SetHistoryCoordinates(ConvDatum(lGeo, mMapDatum, gStdDatum), gPreferences.general.viewDecimalDeg)
        Catch ex As Exception
            App.FatalError(New ErrorMessage(ex))
            End
        End Try
    End Sub

    ''' <summary>The place under the mouse becomes the found position, marked on every map.</summary>
    Private Sub cmnCooSet_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmnCooSet.Click
        Try
            Dim lGeo As GeoCoordRad = MousePointMap()
            If IsNothing(lGeo) Then Exit Sub
            gGeoCoordFind = ConvDatum(lGeo, mMapDatum, gGpxDatum)
            frmMdi.DrawMapForms(True, True, True, True, True, True, True, Nothing)
        Catch ex As Exception
            App.FatalError(New ErrorMessage(ex))
            End
        End Try
    End Sub

    ''' <summary>
    ''' A waypoint at the place under the mouse in the current GPX file (a new unnamed file when
    ''' none is loaded), numbered and with the DEM elevation, as the coordinate box saves one.
    ''' </summary>
    Private Sub cmnCooSaveWaypoint_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmnCooSaveWaypoint.Click
        Try
            Dim lGeo As GeoCoordRad = MousePointMap()
            If IsNothing(lGeo) Then Exit Sub
            Dim wptGeoCoord As GeoCoordRad = ConvDatum(lGeo, mMapDatum, gGpxDatum)
            If IsNothing(gGpxs.gpxFileCollection) OrElse gGpxs.gpxFileCollection.Count = 0 Then
                gGpxs.gpxFileCollection.Add()
                gGpxs.gpxFileCollection(0).gpxs = New XsdGpx.gpx
                gGpxs.gpxFileCollection(0).fileNameGpx = ""
                gGpxs.gpxFileCollection(0).flModGpx = True
                gGpxs.currentGpx = 0
            End If
            Dim wpt As New XsdGpx.wptType
            wpt.lat = CDec(RadToDeg(wptGeoCoord.Latitude))
            wpt.lon = CDec(RadToDeg(wptGeoCoord.Longitude))
            wpt.name = Cartography.FunctionsGpx.GetNewWaypointNum(gGpxs.gpxFileCollection(gGpxs.currentGpx).gpxs).ToString
            Dim eleNum As Short = FunctionsEle.GetElevation(wptGeoCoord, gDirDem, gDemManager, gPreferences.demAv.priority, gPreferences.demAv.interpolation)
            If eleNum <> FunctionsEle.NoDataElevInt16 Then wpt.ele = CDec(eleNum)
            gGpxs.gpxFileCollection(gGpxs.currentGpx).gpxs.wptCollection.Add(wpt)
            Cartography.FunctionsGpx.SetGpxBounds(gGpxs.gpxFileCollection(gGpxs.currentGpx).gpxs)
            gGpxs.gpxFileCollection(gGpxs.currentGpx).flModGpx = True
            FunctionsGpx.UndoRedoMemoAction()
            frmMdi.StatusBarGpx()
            frmMdi.SetMenuMdi(True)
            frmMdi.DrawMapForms(False, False, False, False, True, False, False, Nothing)
            frmMdi.RefreshFileManager()
        Catch ex As Exception
            App.FatalError(New ErrorMessage(ex))
            End
        End Try
    End Sub

    ''' <summary>A place name at the place under the mouse in the current place names file, as the coordinate box saves one.</summary>
    Private Sub cmnCooSaveToponym_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmnCooSaveToponym.Click
        Try
            Dim lGeo As GeoCoordRad = MousePointMap()
            If IsNothing(lGeo) Then Exit Sub
            Dim topGeoCoord As GeoCoordRad = ConvDatum(lGeo, mMapDatum, gGpxDatum)
            If IsNothing(gToponyms.toponymFileCollection) OrElse gToponyms.toponymFileCollection.Count = 0 Then
                gToponyms.toponymFileCollection.Add()
                gToponyms.toponymFileCollection(0).toponyms = New XsdToponyms.toponyms
                gToponyms.toponymFileCollection(0).fileNameTop = ""
                gToponyms.toponymFileCollection(0).flModTop = True
                gToponyms.currentTop = 0
            End If
            Dim top As New XsdToponyms.toponymType
            top.lat = CDec(RadToDeg(topGeoCoord.Latitude))
            top.lon = CDec(RadToDeg(topGeoCoord.Longitude))
            top.name = Cartography.FunctionsTop.GetNewToponymNum(gToponyms.toponymFileCollection(gToponyms.currentTop).toponyms).ToString
            Dim eleNum As Short = FunctionsEle.GetElevation(topGeoCoord, gDirDem, gDemManager, gPreferences.demAv.priority, gPreferences.demAv.interpolation)
            If eleNum <> FunctionsEle.NoDataElevInt16 Then top.ele = CDec(eleNum)
            gToponyms.toponymFileCollection(gToponyms.currentTop).toponyms.toponymCollection.Add(top)
            gToponyms.toponymFileCollection(gToponyms.currentTop).flModTop = True
            FunctionsGpx.UndoRedoMemoAction()
            frmMdi.StatusBarTop()
            frmMdi.SetMenuMdi(True)
            frmMdi.DrawMapForms(False, False, True, False, False, False, False, Nothing)
            frmMdi.RefreshFileManager()
        Catch ex As Exception
            App.FatalError(New ErrorMessage(ex))
            End
        End Try
    End Sub

    ''' <summary>A waypoint at a distance and bearing from the place under the mouse (AcceptCooGenWaypoint, frmMap.AttribObjMove.vb).</summary>
    Private Sub cmnCooGenWaypoint_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmnCooGenWaypoint.Click
        Try
            If Not IsNothing(frmAttribGenerate) Then frmAttribGenerate.Close()
            frmAttribGenerate = New frmAttribGenerate
            AddHandler frmAttribGenerate.cmdOk.Click, AddressOf frmAttribCooGenWaypointCmdOk
            AddHandler frmAttribGenerate.cmdCancel.Click, AddressOf frmAttribCooGenWaypointCmdCancel
            AddHandler frmAttribGenerate.cmdApply.Click, AddressOf frmAttribCooGenWaypointCmdApply
            AddOwnedForm(frmAttribGenerate)
            frmAttribGenerate.ShowDialog()
            picImage.Focus()
        Catch ex As Exception
            App.FatalError(New ErrorMessage(ex))
            End
        End Try
    End Sub

    ''' <summary>The indexed maps that hold the place under the mouse.</summary>
    Private Sub cmnCooMapsFind_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmnCooMapsFind.Click
        Try
            Dim lGeo As GeoCoordRad = MousePointMap()
            If IsNothing(lGeo) Then Exit Sub
            If IsNothing(gIndexedMaps) Then
                MessageBox.Show(My.Resources.Messages.NoMapIndexed, Text, MessageBoxButtons.OK, MessageBoxIcon.Information)
                Exit Sub
            End If
            FunctionsFrm.VisualizzaForm(New frmMdiMapsList With {.mGeoCoordRad = ConvDatum(lGeo, mMapDatum, gGpxDatum)}, frmMdi.DockPanel1, DockState.Float, frmMdi, True)
        Catch ex As Exception
            App.FatalError(New ErrorMessage(ex))
            End
        End Try
    End Sub

    ''' <summary>The indexed GPX files that pass by the place under the mouse.</summary>
    Private Sub cmnCooGpxsFind_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmnCooGpxsFind.Click
        Try
            Dim lGeo As GeoCoordRad = MousePointMap()
            If IsNothing(lGeo) Then Exit Sub
            If IsNothing(gIndexedGpxs) Then
                MessageBox.Show(My.Resources.Messages.NoGpxIndexed, Text, MessageBoxButtons.OK, MessageBoxIcon.Information)
                Exit Sub
            End If
            FunctionsFrm.VisualizzaForm(New frmMdiGpxsList With {.mMap = Nothing, .mGeoCoordRad = ConvDatum(lGeo, mMapDatum, gGpxDatum)}, frmMdi.DockPanel1, DockState.Float, frmMdi, True)
        Catch ex As Exception
            App.FatalError(New ErrorMessage(ex))
            End
        End Try
    End Sub

    ''' <summary>Shows the compass at the place under the mouse, or takes it away when it is shown.</summary>
    Private Sub cmnCooShowCompass_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmnCooShowCompass.Click
        Try
            If IsNothing(gGeoCoordCompass) Then
                Dim lGeo As GeoCoordRad = MousePointMap()
                If IsNothing(lGeo) Then Exit Sub
                gGeoCoordCompass = ConvDatum(lGeo, mMapDatum, gGpxDatum)
            Else
                gGeoCoordCompass = Nothing
            End If
            frmMdi.DrawMapForms(False, False, False, False, False, True, False, Nothing)
        Catch ex As Exception
            App.FatalError(New ErrorMessage(ex))
            End
        End Try
    End Sub

    ' Web services at the place under the mouse (ExternalServices, frmMap.ExternalSelectAll.vb), with the addresses
    ' the track graphs' menu uses.
    Private Sub cmnCooExtGoogleMapsPlace_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmnCooExtGoogleMapsPlace.Click
        ExternalServices("https://www.google.com/maps/place/@LAT@,@LON@")
    End Sub

    Private Sub cmnCooExtGoogleStreetView_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmnCooExtGoogleStreetView.Click
        ExternalServices("https://www.google.com/maps/@?api=1&map_action=pano&viewpoint=@LAT@,@LON@")
    End Sub

    Private Sub cmnCooExtOpenStreetMap_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmnCooExtOpenStreetMap.Click
        ExternalServices("https://www.openstreetmap.org/?mlat=@LAT@&mlon=@LON@#map=@ZOOM@/@LAT@/@LON@")
    End Sub

    Private Sub cmnCooExtGeocachingCom_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmnCooExtGeocachingCom.Click
        ExternalServices("https://www.geocaching.com/play/map?lat=@LAT@&lng=@LON@&zoom=@ZOOM@")
    End Sub

    Private Sub cmnCooExtGoogleEarth_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmnCooExtGoogleEarth.Click
        ExternalServices("https://earth.google.com/web/@@LAT@,@LON@,0a,10000d,35y,0h,60t,0r")
    End Sub

    Private Sub cmnCooExtGoogleMaps_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmnCooExtGoogleMaps.Click
        ExternalServices("https://www.google.com/maps/@@LAT@,@LON@,@ZOOM@z")
    End Sub

    ' The one service that takes the box around the point (@LATSW@ ... @LONNE@ of ExternalServices).
    Private Sub cmnCooExtWikiloc_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmnCooExtWikiloc.Click
        ExternalServices("https://www.wikiloc.com/wikiloc/map.do?sw=@LATSW@%2C@LONSW@&ne=@LATNE@%2C@LONNE@")
    End Sub

    ''' <summary>Sun and moon at the place under the mouse, as the track graphs open the almanac.</summary>
    Private Sub cmnCooAlmanac_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmnCooAlmanac.Click
        Try
            Dim lGeo As GeoCoordRad = MousePointMap()
            If IsNothing(lGeo) Then Exit Sub
            FunctionsFrm.VisualizzaForm(New frmMapAlmanac With {.mCoordObserver = ConvDatum(lGeo, mMapDatum, gGpxDatum), .mDatumMet = gDefDatum, .mProjectionMet = gDefProjection}, frmMdi.DockPanel1, DockState.Float, frmMdi, True)
        Catch ex As Exception
            App.FatalError(New ErrorMessage(ex))
            End
        End Try
    End Sub

    ''' <summary>Writes the place under the mouse as the GPS position of the JPEG files the user chooses.</summary>
    Private Sub cmnCooGeotagPhotos_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmnCooGeotagPhotos.Click
        Try
            Dim lGeo As GeoCoordRad = MousePointMap()
            If IsNothing(lGeo) Then Exit Sub
            frmMdi.GeotagPhotos(ConvDatum(lGeo, mMapDatum, gGpxDatum))
        Catch ex As Exception
            App.FatalError(New ErrorMessage(ex))
            End
        End Try
    End Sub

    ''' <summary>Empties the copied coordinates list, as the coordinate box clears it.</summary>
    Private Sub cmnCooClear_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmnCooClear.Click
        CoordinateClipboard.ClearHistoryCoordinates()
    End Sub

    ''' <summary>
    ''' The place under the mouse as the first (from here) or the last (to here) routing point,
    ''' kept in the standard datum on the main window as the routing tool keeps its points.
    ''' </summary>
    Private Sub cmnCooRoutingHere_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmnCooRoutingFromHere.Click, cmnCooRoutingToHere.Click
        Try
            Dim lGeo As GeoCoordRad = MousePointMap()
            If IsNothing(lGeo) Then Exit Sub
            If IsNothing(frmMdi.mCooRouting) Then frmMdi.mCooRouting = New List(Of GeoCoordRad)
            frmMdi.mCooRouting.Insert(If(sender Is cmnCooRoutingFromHere, 0, frmMdi.mCooRouting.Count), ConvDatum(lGeo, mMapDatum, gStdDatum))
            frmMdi.SetMenuMdi(True)
            frmMdi.DrawMapForms(False, False, False, False, False, True, False, Nothing)
        Catch ex As Exception
            App.FatalError(New ErrorMessage(ex))
            End
        End Try
    End Sub

    ''' <summary>The route through the routing points, with the default profile of the ribbon's routing.</summary>
    Private Sub cmnCooRoutingCalculate_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmnCooRoutingCalculate.Click
        frmMdi.mnuRouting_Click(Nothing, EventArgs.Empty)
    End Sub

    ''' <summary>Clears the routing points, as the ribbon's routing reset does.</summary>
    Private Sub cmnCooRoutingReset_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmnCooRoutingReset.Click
        mnuToolRoutingReset()
        frmMdi.DrawMapForms(False, False, False, False, False, True, False, Nothing)
    End Sub

    ''' <summary>
    ''' Background, border and text are drawn in that order so the text stays on top.
    ''' </summary>
    Private Sub ToolTip1_Draw(ByVal sender As Object, ByVal e As System.Windows.Forms.DrawToolTipEventArgs) Handles ToolTip1.Draw
        Try
            e.DrawBackground()
            e.DrawBorder()
            e.DrawText(TextFormatFlags.Default)
        Catch ex As Exception
            Dim pMess As New ErrorMessage(ex)
            App.FatalError(pMess)
            End
        End Try
    End Sub

    ''' <summary>
    ''' A tip whose text was taken away (no object under the pointer) is not shown.
    ''' </summary>
    Private Sub ToolTip1_Popup(ByVal sender As Object, ByVal e As PopupEventArgs) Handles ToolTip1.Popup
        e.Cancel = (ToolTip1.GetToolTip(e.AssociatedControl) = "")
    End Sub

#End Region

End Class
