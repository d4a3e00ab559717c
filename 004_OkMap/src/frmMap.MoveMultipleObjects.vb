' Moves a group of map objects by one screen offset, choosing which objects from the Name of the
' submenu item kept on the move-attributes form. GPX waypoints, routes, tracks and toponyms hold
' Decimal degrees. Each of their points is turned into radians, shifted by MoveCoordinate in the
' GPX datum, written back as degrees and given a new elevation from the DEM. Map icons, comments
' and theme vectors hold projected meters. They are shifted by MoveCartMeters and kept only if the
' result still inverts through the map projection. Each group ends with a bounds refresh, and the
' GPX and toponym cases also call UndoRedoMemoAction once; the three returned flags report which
' kind of data actually changed.
Option Strict Off
Option Explicit On

Imports WeifenLuo.WinFormsUI.Docking
Imports Cartography
Imports Cartography.FunctionsVect
Imports Cartography.FunctionsGpx
Imports Cartography.FunctionsEle
Imports WinForm
Imports WinForm.FunctionsWinForm
Imports Cartography.FunctionsTurnImage
Imports System.Drawing.Drawing2D
Imports Cartography.FunctionsCoord
Imports Cartography.Functions
Imports Microsoft.Web.WebView2.WinForms
Imports Microsoft.VisualBasic.FileIO

Partial Public Class frmMap
    Inherits DockContent

#Region "Move multiple objects"

    ''' <summary>
    ''' Returns three flags in the order map vectors, toponyms, GPX. A flag is True only when at
    ''' least one point of that kind was written. deltaX, deltaY and atZoomFact are passed unchanged
    ''' to every MoveCoordinate or MoveCartMeters call, so every object in one call is shifted with
    ''' the same arguments. If the menu item name matches no case, nothing is touched and all three
    ''' flags come back False.
    ''' </summary>
    Private Function MoveMultipleObjects(ByVal deltaX As Integer, ByVal deltaY As Integer, ByVal atZoomFact As Boolean) As (NeedInvalMap As Boolean, NeedInvalSect As Boolean, NeedInvalGpx As Boolean)
        ' The flags start False and are only ever set to True, so one moved point anywhere is
        ' enough to raise its flag, and later points cannot lower it.
        Dim needInvalMap As Boolean = False
        Dim needInvalSect As Boolean = False
        Dim needInvalGpx As Boolean = False
        ' i and j are shared by every case below; deeper levels declare their own k, l and L
        ' inside their loops.
        Dim i, j As Integer

        ' Every case runs inside this Try, so an exception from any lookup, projection or
        ' elevation call goes to the fatal handler. The Finally block restores the cursor.
        Try

        ' The wait cursor stays up for the whole pass, which in the GPX cases can visit every
        ' point of every loaded file and make one DEM lookup per moved point.
        Me.Cursor = Cursors.WaitCursor

        Dim objType As String
        ' The submenu item name picks the case. A 'cmnAll' prefix moves every object of that kind;
        ' a 'cmnSel' name moves only objects whose selected flag is True. The same string is
        ' tested again with StartsWith inside each loop.
        objType = Me.frmAttribObjMove.mToolstripMenuItemSub.Name

        ' Cases come in Sel/All pairs, except the single-point cases (route point, track point,
        ' multi-point point, polyline point, polygon point). Those have only a Sel form and test
        ' each vertex's own selection.
        Select Case objType

            ' Waypoints are single points, so each qualifying waypoint needs one coordinate shift
            ' and one elevation lookup.
            Case "cmnSelMoveWpt", "cmnAllMoveWpt"

                'selected waypoint directly or selected from an operation
                For i = 0 To App.gGpxs.gpxFileCollection.Count - 1
                    'manage selected waypoint(s) in GPX's waypoint catalog
                    For j = 0 To App.gGpxs.gpxFileCollection(i).gpxs.wptCollection.Count - 1
                        ' A VB For loop reads its upper bound once on entry, so this check stops
                        ' the loop if the waypoint list has become shorter than it was when the
                        ' loop began.
                        If j > App.gGpxs.gpxFileCollection(i).gpxs.wptCollection.Count - 1 Then
                            Exit For
                        End If
                        ' Or, unlike OrElse, evaluates both operands. The selected flag is
                        ' therefore read even in 'all' mode, and extensions.wptoptions must be
                        ' reachable on every waypoint. The Nothing test comes first, so an unset
                        ' flag counts as not selected.
                        If objType.StartsWith("cmnAll") Or (Not IsNothing(App.gGpxs.gpxFileCollection(i).gpxs.wptCollection(j).extensions.wptoptions.selected) AndAlso App.gGpxs.gpxFileCollection(i).gpxs.wptCollection(j).extensions.wptoptions.selected) Then
                            Dim obj As XsdGpx.wptType = App.gGpxs.gpxFileCollection(i).gpxs.wptCollection(j)
                            ' lon and lat are stored as Decimal degrees. They are widened to
                            ' Double and converted to radians, longitude first, with height 0.0,
                            ' since the elevation is looked up again after the move.
                            Dim pointRad As New FunctionsCoord.GeoCoordRad(DegToRad(CType(obj.lon, Double)), DegToRad(CType(obj.lat, Double)), 0.0)
                            Dim newPointRad As FunctionsCoord.GeoCoordRad
                            ' MoveCoordinate works in App.gGpxDatum and returns Nothing when it
                            ' gives no result. In that case the waypoint keeps its old position,
                            ' its elevation and its file flag stay as they were, and needInvalGpx
                            ' is not raised for it.
                            newPointRad = MoveCoordinate(pointRad, App.gGpxDatum, deltaX, deltaY, atZoomFact)
                            If Not IsNothing(newPointRad) Then
                                ' The result is converted back from radians to degrees and stored
                                ' as Decimal, the same units in which it was read.
                                obj.lon = CType(RadToDeg(newPointRad.Longitude), Decimal)
                                obj.lat = CType(RadToDeg(newPointRad.Latitude), Decimal)
                                'delete elevation of object
                                obj.ele = 0.0
                                obj.peleSpecified = False
                                'get new elevation for the new coordinate
                                Dim ele As Int16 = GetElevation(newPointRad, App.gDirDem, App.gDemManager, App.gPreferences.demAv.priority, App.gPreferences.demAv.interpolation)
                                ' GetElevation returns NoDataElevInt16 when the DEM gives no value
                                ' at the new spot. The reset above makes ele end at 0 in that case
                                ' instead of keeping the height of the old location. Example: a
                                ' waypoint at 850 moved off DEM coverage is stored with ele 0.
                                If ele <> FunctionsEle.NoDataElevInt16 Then
                                    obj.ele = CType(ele, Decimal)
                                End If
                                ' The modified flag is set only on files where a point was
                                ' actually written, so files with no qualifying waypoint are left
                                ' unmarked.
                                App.gGpxs.gpxFileCollection(i).flModGpx = True
                                needInvalGpx = True
                            End If
                        End If
                    Next

                    ' Bounds are recomputed for every GPX file once its waypoints have been
                    ' scanned, whether or not anything in it moved.
                    SetGpxBounds(App.gGpxs.gpxFileCollection(i).gpxs)
                Next

                ' Called once after all files, not once per object, so a move touching many files
                ' makes a single call.
                UndoRedoMemoAction()

            ' Routes move as a whole. Selection is read on the route's rteoptions, and every route
            ' point then gets the same shift arguments.
            Case "cmnSelMoveRte", "cmnAllMoveRte"

                'selected route directly or selected from an operation
                For i = 0 To App.gGpxs.gpxFileCollection.Count - 1
                    'manage selected route(s) in GPX's route catalog
                    For j = 0 To App.gGpxs.gpxFileCollection(i).gpxs.rteCollection.Count - 1
                        ' This guards against a route list that is shorter than its starting
                        ' count, for the same one-time-bound reason as in the waypoint loop.
                        If j > App.gGpxs.gpxFileCollection(i).gpxs.rteCollection.Count - 1 Then
                            Exit For
                        End If
                        ' With 'cmnAll' every route qualifies. Otherwise rteoptions.selected must
                        ' be non-Nothing and True. Per-point selections inside the route are not
                        ' read here.
                        If objType.StartsWith("cmnAll") Or (Not IsNothing(App.gGpxs.gpxFileCollection(i).gpxs.rteCollection(j).extensions.rteoptions.selected) AndAlso App.gGpxs.gpxFileCollection(i).gpxs.rteCollection(j).extensions.rteoptions.selected) Then
                            Dim obj As XsdGpx.rteType = App.gGpxs.gpxFileCollection(i).gpxs.rteCollection(j)
                            ' Each route point is moved and re-elevated on its own. On uneven
                            ' ground the points of one route can get quite different new heights
                            ' even though they were all shifted alike.
                            For k As Integer = 0 To obj.rteptCollection.Count - 1
                                Dim objpt As XsdGpx.wptType = obj.rteptCollection(k)
                                Dim pointRad As New FunctionsCoord.GeoCoordRad(DegToRad(CType(objpt.lon, Double)), DegToRad(CType(objpt.lat, Double)), 0.0)
                                Dim newPointRad As FunctionsCoord.GeoCoordRad
                                newPointRad = MoveCoordinate(pointRad, App.gGpxDatum, deltaX, deltaY, atZoomFact)
                                ' A point whose shift returns Nothing is skipped while the other
                                ' points of the same route still move, so a route can end up only
                                ' partly moved.
                                If Not IsNothing(newPointRad) Then
                                    objpt.lon = CType(RadToDeg(newPointRad.Longitude), Decimal)
                                    objpt.lat = CType(RadToDeg(newPointRad.Latitude), Decimal)
                                    'delete elevation of object
                                    objpt.ele = 0.0
                                    objpt.peleSpecified = False
                                    'get new elevation for the new coordinate
                                    Dim ele As Int16 = GetElevation(newPointRad, App.gDirDem, App.gDemManager, App.gPreferences.demAv.priority, App.gPreferences.demAv.interpolation)
                                    ' A route point with no DEM value keeps the 0 elevation set
                                    ' just above.
                                    If ele <> FunctionsEle.NoDataElevInt16 Then
                                        objpt.ele = CType(ele, Decimal)
                                    End If
                                    ' The flag is set once per moved point, but it only ever
                                    ' becomes True, so setting it repeatedly for the same file has
                                    ' no further effect.
                                    App.gGpxs.gpxFileCollection(i).flModGpx = True
                                    needInvalGpx = True
                                End If
                            Next
                        End If
                    Next

                    ' Called per file after all of its routes are scanned, so the file's bounds
                    ' reflect every route point written in this pass.
                    SetGpxBounds(App.gGpxs.gpxFileCollection(i).gpxs)
                Next

                ' As in the waypoint case, one call follows the whole route pass.
                UndoRedoMemoAction()

            ' For route points, only individual points whose wptoptions.selected is True move. The
            ' parent route's own selection is ignored, and there is no 'all' form.
            Case "cmnSelMoveRteWpt"

                'selected route point directly or selected from an operation
                For i = 0 To App.gGpxs.gpxFileCollection.Count - 1
                    'manage selected route point(s) in GPX's route catalog
                    For j = 0 To App.gGpxs.gpxFileCollection(i).gpxs.rteCollection.Count - 1
                        ' The route index and the route-point index below both have the guard for
                        ' a list that is shorter than its starting count.
                        If j > App.gGpxs.gpxFileCollection(i).gpxs.rteCollection.Count - 1 Then
                            Exit For
                        End If
                        ' k walks the points of route j. Its bound is read once, hence the check
                        ' on the next line.
                        For k As Integer = 0 To App.gGpxs.gpxFileCollection(i).gpxs.rteCollection(j).rteptCollection.Count - 1
                            If k > App.gGpxs.gpxFileCollection(i).gpxs.rteCollection(j).rteptCollection.Count - 1 Then
                                Exit For
                            End If
                            ' Here the selection flag lives on each route point's extensions, so
                            ' extensions.wptoptions is read on every route point of every route,
                            ' and a Nothing flag counts as not selected.
                            If Not IsNothing(App.gGpxs.gpxFileCollection(i).gpxs.rteCollection(j).rteptCollection(k).extensions.wptoptions.selected) AndAlso App.gGpxs.gpxFileCollection(i).gpxs.rteCollection(j).rteptCollection(k).extensions.wptoptions.selected Then
                                Dim obj As XsdGpx.wptType = App.gGpxs.gpxFileCollection(i).gpxs.rteCollection(j).rteptCollection(k)
                                Dim pointRad As New FunctionsCoord.GeoCoordRad(DegToRad(CType(obj.lon, Double)), DegToRad(CType(obj.lat, Double)), 0.0)
                                ' The shift and the elevation handling are the same as for
                                ' waypoints, done in the GPX datum on a radian copy of the point.
                                Dim newPointRad As FunctionsCoord.GeoCoordRad = MoveCoordinate(pointRad, App.gGpxDatum, deltaX, deltaY, atZoomFact)
                                If Not IsNothing(newPointRad) Then
                                    obj.lon = CType(RadToDeg(newPointRad.Longitude), Decimal)
                                    obj.lat = CType(RadToDeg(newPointRad.Latitude), Decimal)
                                    'delete elevation of object
                                    obj.ele = 0.0
                                    obj.peleSpecified = False
                                    'get new elevation for the new coordinate
                                    Dim ele As Int16 = GetElevation(newPointRad, App.gDirDem, App.gDemManager, App.gPreferences.demAv.priority, App.gPreferences.demAv.interpolation)
                                    ' With no DEM value at the new spot, the point keeps elevation
                                    ' 0 from the reset.
                                    If ele <> FunctionsEle.NoDataElevInt16 Then
                                        obj.ele = CType(ele, Decimal)
                                    End If
                                    ' Only files holding at least one moved route point are marked
                                    ' modified.
                                    App.gGpxs.gpxFileCollection(i).flModGpx = True
                                    needInvalGpx = True
                                End If
                            End If
                        Next
                    Next

                    ' The bounds refresh runs for each file after its routes have been scanned.
                    SetGpxBounds(App.gGpxs.gpxFileCollection(i).gpxs)
                Next

                ' One call follows the route-point pass over all files.
                UndoRedoMemoAction()

            ' Tracks move as a whole. A selected track has every point in every segment shifted,
            ' with selection read on trkoptions.
            Case "cmnSelMoveTrk", "cmnAllMoveTrk"

                'selected track directly or selected from an operation
                For i = 0 To App.gGpxs.gpxFileCollection.Count - 1
                    'manage selected track(s) in GPX's track catalog
                    For j = 0 To App.gGpxs.gpxFileCollection(i).gpxs.trkCollection.Count - 1
                        ' This guards the track index against a list that is shorter than its
                        ' starting count.
                        If j > App.gGpxs.gpxFileCollection(i).gpxs.trkCollection.Count - 1 Then
                            Exit For
                        End If
                        ' With 'cmnAll' every track qualifies. Otherwise trkoptions.selected must
                        ' be non-Nothing and True, and per-point selections are not consulted.
                        If objType.StartsWith("cmnAll") Or (Not IsNothing(App.gGpxs.gpxFileCollection(i).gpxs.trkCollection(j).extensions.trkoptions.selected) AndAlso App.gGpxs.gpxFileCollection(i).gpxs.trkCollection(j).extensions.trkoptions.selected) Then
                            Dim obj As XsdGpx.trkType = App.gGpxs.gpxFileCollection(i).gpxs.trkCollection(j)
                            For k As Integer = 0 To obj.trksegCollection.Count - 1
                                ' Every track point gets its own DEM lookup. A track with N points
                                ' across all its segments costs N GetElevation calls.
                                For l As Integer = 0 To obj.trksegCollection(k).trkptCollection.Count - 1
                                    Dim objpt As XsdGpx.wptType = obj.trksegCollection(k).trkptCollection(l)
                                    Dim pointRad As New FunctionsCoord.GeoCoordRad(DegToRad(CType(objpt.lon, Double)), DegToRad(CType(objpt.lat, Double)), 0.0)
                                    Dim newPointRad As FunctionsCoord.GeoCoordRad = MoveCoordinate(pointRad, App.gGpxDatum, deltaX, deltaY, atZoomFact)
                                    ' A point whose shift fails keeps its old coordinates and
                                    ' elevation while the rest of the track moves.
                                    If Not IsNothing(newPointRad) Then
                                        objpt.lon = CType(RadToDeg(newPointRad.Longitude), Decimal)
                                        objpt.lat = CType(RadToDeg(newPointRad.Latitude), Decimal)
                                        'delete elevation of object
                                        objpt.ele = 0.0
                                        objpt.peleSpecified = False
                                        'get new elevation for the new coordinate
                                        Dim ele As Int16 = GetElevation(newPointRad, App.gDirDem, App.gDemManager, App.gPreferences.demAv.priority, App.gPreferences.demAv.interpolation)
                                        If ele <> FunctionsEle.NoDataElevInt16 Then
                                            objpt.ele = CType(ele, Decimal)
                                        End If
                                        ' Any moved track point marks its file modified and raises
                                        ' the GPX redraw flag.
                                        App.gGpxs.gpxFileCollection(i).flModGpx = True
                                        needInvalGpx = True
                                    End If
                                Next
                            Next
                        End If
                    Next

                    ' Bounds are refreshed per file after its tracks are scanned.
                    SetGpxBounds(App.gGpxs.gpxFileCollection(i).gpxs)
                Next

                ' A single call follows the whole track pass.
                UndoRedoMemoAction()

            ' For track points, only single points whose wptoptions.selected is True move. There
            ' is no 'all' form, and the track's own selection is not consulted.
            Case "cmnSelMoveTrkPnt"

                'selected trackpoint directly or selected from an operation
                For i = 0 To App.gGpxs.gpxFileCollection.Count - 1
                    'manage selected trackpoint(s) in GPX's track catalog
                    For j = 0 To App.gGpxs.gpxFileCollection(i).gpxs.trkCollection.Count - 1
                        ' Three index levels (track, segment, point) each exit early if their list
                        ' is shorter than the bound read when that loop started.
                        If j > App.gGpxs.gpxFileCollection(i).gpxs.trkCollection.Count - 1 Then
                            Exit For
                        End If
                        For k As Integer = 0 To App.gGpxs.gpxFileCollection(i).gpxs.trkCollection(j).ptrksegCollection.Count - 1
                            If k > App.gGpxs.gpxFileCollection(i).gpxs.trkCollection(j).trksegCollection.Count - 1 Then
                                Exit For
                            End If
                            For l As Integer = 0 To App.gGpxs.gpxFileCollection(i).gpxs.trkCollection(j).ptrksegCollection(k).ptrkptCollection.Count - 1
                                If l > App.gGpxs.gpxFileCollection(i).gpxs.trkCollection(j).ptrksegCollection(k).ptrkptCollection.Count - 1 Then
                                    Exit For
                                End If
                                ' A point with a Nothing selection flag is treated as unselected
                                ' and left where it is.
                                If Not IsNothing(App.gGpxs.gpxFileCollection(i).gpxs.trkCollection(j).ptrksegCollection(k).ptrkptCollection(l).extensions.wptoptions.selected) AndAlso App.gGpxs.gpxFileCollection(i).gpxs.trkCollection(j).ptrksegCollection(k).ptrkptCollection(l).extensions.wptoptions.selected Then
                                    Dim obj As XsdGpx.wptType = App.gGpxs.gpxFileCollection(i).gpxs.trkCollection(j).trksegCollection(k).trkptCollection(l)
                                    Dim pointRad As New FunctionsCoord.GeoCoordRad(DegToRad(CType(obj.lon, Double)), DegToRad(CType(obj.lat, Double)), 0.0)
                                    ' The move goes through the same degree-to-radian round trip
                                    ' in App.gGpxDatum as the other GPX cases.
                                    Dim newPointRad As FunctionsCoord.GeoCoordRad = MoveCoordinate(pointRad, App.gGpxDatum, deltaX, deltaY, atZoomFact)
                                    If Not IsNothing(newPointRad) Then
                                        obj.lon = CType(RadToDeg(newPointRad.Longitude), Decimal)
                                        obj.lat = CType(RadToDeg(newPointRad.Latitude), Decimal)
                                        'delete elevation of object
                                        obj.ele = 0.0
                                        obj.peleSpecified = False
                                        'get new elevation for the new coordinate
                                        Dim ele As Int16 = GetElevation(newPointRad, App.gDirDem, App.gDemManager, App.gPreferences.demAv.priority, App.gPreferences.demAv.interpolation)
                                        ' Without DEM data at the new position, the track point's
                                        ' elevation stays 0.
                                        If ele <> FunctionsEle.NoDataElevInt16 Then
                                            obj.ele = CType(ele, Decimal)
                                        End If
                                        ' Only files in which at least one track point was written
                                        ' get flModGpx set.
                                        App.gGpxs.gpxFileCollection(i).flModGpx = True
                                        needInvalGpx = True
                                    End If
                                End If
                            Next
                        Next
                    Next

                    ' One bounds refresh runs per file after all of its tracks and segments are
                    ' scanned.
                    SetGpxBounds(App.gGpxs.gpxFileCollection(i).gpxs)

                Next

                ' One call follows the track-point pass.
                UndoRedoMemoAction()

            ' Whole GPX: for each file, this case moves selected waypoints, then selected routes,
            ' then selected tracks, or all of them with 'cmnAll'. Only the parent object's flag is
            ' read for routes and tracks, so individually selected route or track points do not
            ' qualify here.
            Case "cmnSelMoveGpx", "cmnAllMoveGpx"

                'selected points directly or selected from an operation
                For i = 0 To App.gGpxs.gpxFileCollection.Count - 1
                    'manage selected waypoint(s) in GPX's waypoint catalog
                    For j = 0 To App.gGpxs.gpxFileCollection(i).gpxs.wptCollection.Count - 1
                        ' This guards the waypoint index against a list that is shorter than its
                        ' starting count.
                        If j > App.gGpxs.gpxFileCollection(i).gpxs.wptCollection.Count - 1 Then
                            Exit For
                        End If
                        ' With 'cmnAllMoveGpx' this test passes for every waypoint of every loaded
                        ' file.
                        If objType.StartsWith("cmnAll") Or (Not IsNothing(App.gGpxs.gpxFileCollection(i).gpxs.wptCollection(j).extensions.wptoptions.selected) AndAlso App.gGpxs.gpxFileCollection(i).gpxs.wptCollection(j).extensions.wptoptions.selected) Then
                            Dim obj As XsdGpx.wptType = App.gGpxs.gpxFileCollection(i).gpxs.wptCollection(j)
                            Dim pointRad As New FunctionsCoord.GeoCoordRad(DegToRad(CType(obj.lon, Double)), DegToRad(CType(obj.lat, Double)), 0.0)
                            ' If the shift returns Nothing, this waypoint is left unchanged and
                            ' the loop continues with the next one.
                            Dim newPointRad As FunctionsCoord.GeoCoordRad = MoveCoordinate(pointRad, App.gGpxDatum, deltaX, deltaY, atZoomFact)
                            If Not IsNothing(newPointRad) Then
                                obj.lon = CType(RadToDeg(newPointRad.Longitude), Decimal)
                                obj.lat = CType(RadToDeg(newPointRad.Latitude), Decimal)
                                'delete elevation of object
                                obj.ele = 0.0
                                obj.peleSpecified = False
                                'get new elevation for the new coordinate
                                Dim ele As Int16 = GetElevation(newPointRad, App.gDirDem, App.gDemManager, App.gPreferences.demAv.priority, App.gPreferences.demAv.interpolation)
                                ' Without DEM data at the new spot, the waypoint keeps elevation 0
                                ' from the reset.
                                If ele <> FunctionsEle.NoDataElevInt16 Then
                                    obj.ele = CType(ele, Decimal)
                                End If
                                ' Whichever of the three object kinds moved, the same file-level
                                ' flag records it.
                                App.gGpxs.gpxFileCollection(i).flModGpx = True
                                needInvalGpx = True
                            End If
                        End If
                    Next

                    'manage selected route(s) in GPX's route catalog
                    For j = 0 To App.gGpxs.gpxFileCollection(i).gpxs.rteCollection.Count - 1
                        ' This guards the route index, with the same reasoning as for the
                        ' waypoints above.
                        If j > App.gGpxs.gpxFileCollection(i).gpxs.rteCollection.Count - 1 Then
                            Exit For
                        End If
                        ' Route selection is read on rteoptions and covers the whole route.
                        If objType.StartsWith("cmnAll") Or (Not IsNothing(App.gGpxs.gpxFileCollection(i).gpxs.rteCollection(j).extensions.rteoptions.selected) AndAlso App.gGpxs.gpxFileCollection(i).gpxs.rteCollection(j).extensions.rteoptions.selected) Then
                            Dim obj As XsdGpx.rteType = App.gGpxs.gpxFileCollection(i).gpxs.rteCollection(j)
                            ' Every point of a qualifying route is shifted and re-elevated
                            ' independently.
                            For k As Integer = 0 To obj.rteptCollection.Count - 1
                                Dim objpt As XsdGpx.wptType = obj.rteptCollection(k)
                                Dim pointRad As New FunctionsCoord.GeoCoordRad(DegToRad(CType(objpt.lon, Double)), DegToRad(CType(objpt.lat, Double)), 0.0)
                                Dim newPointRad As FunctionsCoord.GeoCoordRad = MoveCoordinate(pointRad, App.gGpxDatum, deltaX, deltaY, atZoomFact)
                                If Not IsNothing(newPointRad) Then
                                    objpt.lon = CType(RadToDeg(newPointRad.Longitude), Decimal)
                                    objpt.lat = CType(RadToDeg(newPointRad.Latitude), Decimal)
                                    'delete elevation of object
                                    objpt.ele = 0.0
                                    objpt.peleSpecified = False
                                    'get new elevation for the new coordinate
                                    Dim ele As Int16 = GetElevation(newPointRad, App.gDirDem, App.gDemManager, App.gPreferences.demAv.priority, App.gPreferences.demAv.interpolation)
                                    ' Without DEM data at the new spot, the route point keeps
                                    ' elevation 0.
                                    If ele <> FunctionsEle.NoDataElevInt16 Then
                                        objpt.ele = CType(ele, Decimal)
                                    End If
                                    App.gGpxs.gpxFileCollection(i).flModGpx = True
                                    needInvalGpx = True
                                End If
                            Next
                        End If
                    Next

                    'manage selected track(s) in GPX's track catalog
                    For j = 0 To App.gGpxs.gpxFileCollection(i).gpxs.trkCollection.Count - 1
                        ' This guards the track index against a list that is shorter than its
                        ' starting count.
                        If j > App.gGpxs.gpxFileCollection(i).gpxs.trkCollection.Count - 1 Then
                            Exit For
                        End If
                        ' Track selection is read on trkoptions and covers every segment of the
                        ' track.
                        If objType.StartsWith("cmnAll") Or (Not IsNothing(App.gGpxs.gpxFileCollection(i).gpxs.trkCollection(j).extensions.trkoptions.selected) AndAlso App.gGpxs.gpxFileCollection(i).gpxs.trkCollection(j).extensions.trkoptions.selected) Then
                            Dim obj As XsdGpx.trkType = App.gGpxs.gpxFileCollection(i).gpxs.trkCollection(j)
                            For k As Integer = 0 To obj.trksegCollection.Count - 1
                                ' Each point in each segment costs one shift and one DEM lookup.
                                For l As Integer = 0 To obj.trksegCollection(k).trkptCollection.Count - 1
                                    Dim objpt As XsdGpx.wptType = obj.trksegCollection(k).trkptCollection(l)
                                    Dim pointRad As New FunctionsCoord.GeoCoordRad(DegToRad(CType(objpt.lon, Double)), DegToRad(CType(objpt.lat, Double)), 0.0)
                                    Dim newPointRad As FunctionsCoord.GeoCoordRad = MoveCoordinate(pointRad, App.gGpxDatum, deltaX, deltaY, atZoomFact)
                                    If Not IsNothing(newPointRad) Then
                                        objpt.lon = CType(RadToDeg(newPointRad.Longitude), Decimal)
                                        objpt.lat = CType(RadToDeg(newPointRad.Latitude), Decimal)
                                        'delete elevation of object
                                        objpt.ele = 0.0
                                        objpt.peleSpecified = False
                                        'get new elevation for the new coordinate
                                        Dim ele As Int16 = GetElevation(newPointRad, App.gDirDem, App.gDemManager, App.gPreferences.demAv.priority, App.gPreferences.demAv.interpolation)
                                        ' Without DEM data at the new spot, the track point keeps
                                        ' elevation 0.
                                        If ele <> FunctionsEle.NoDataElevInt16 Then
                                            objpt.ele = CType(ele, Decimal)
                                        End If
                                        App.gGpxs.gpxFileCollection(i).flModGpx = True
                                        needInvalGpx = True
                                    End If
                                Next
                            Next
                        End If
                    Next

                    ' One bounds refresh per file covers the waypoints, routes and tracks moved
                    ' above it.
                    SetGpxBounds(App.gGpxs.gpxFileCollection(i).gpxs)
                Next

                ' A single call follows the whole combined GPX pass.
                UndoRedoMemoAction()

            ' Toponyms are handled like waypoints but live in App.gToponyms. Their selected flag
            ' sits directly on the toponym rather than under extensions.
            Case "cmnSelMoveTop", "cmnAllMoveTop"

                'selected toponyms directly or selected from an operation
                For i = 0 To App.gToponyms.toponymFileCollection.Count - 1
                    ' The toponym loop has the same early exit for a list that is shorter than its
                    ' starting count.
                    For j = 0 To App.gToponyms.toponymFileCollection(i).toponyms.toponymCollection.Count - 1
                        If j > App.gToponyms.toponymFileCollection(i).toponyms.toponymCollection.Count - 1 Then
                            Exit For
                        End If
                        ' manage selected entities
                        If objType.StartsWith("cmnAll") Or (Not IsNothing(App.gToponyms.toponymFileCollection(i).toponyms.toponymCollection(j).selected) AndAlso App.gToponyms.toponymFileCollection(i).toponyms.toponymCollection(j).selected) Then
                            ' A toponym has lon, lat and ele like a waypoint, so the same degree
                            ' and elevation handling applies.
                            Dim obj As XsdToponyms.toponymType = App.gToponyms.toponymFileCollection(i).toponyms.toponymCollection(j)
                            Dim pointRad As New FunctionsCoord.GeoCoordRad(DegToRad(CType(obj.lon, Double)), DegToRad(CType(obj.lat, Double)), 0.0)
                            ' Toponyms are shifted in App.gGpxDatum, the same datum as the GPX
                            ' cases, not in the map datum.
                            Dim newPointRad As FunctionsCoord.GeoCoordRad = MoveCoordinate(pointRad, App.gGpxDatum, deltaX, deltaY, atZoomFact)
                            If Not IsNothing(newPointRad) Then

                                obj.lon = CType(RadToDeg(newPointRad.Longitude), Decimal)
                                obj.lat = CType(RadToDeg(newPointRad.Latitude), Decimal)
                                'delete elevation of object
                                obj.ele = 0.0
                                obj.peleSpecified = False
                                'get new elevation for the new coordinate
                                Dim ele As Int16 = GetElevation(newPointRad, App.gDirDem, App.gDemManager, App.gPreferences.demAv.priority, App.gPreferences.demAv.interpolation)
                                ' Without DEM data at the new spot, the toponym keeps elevation 0.
                                If ele <> FunctionsEle.NoDataElevInt16 Then
                                    obj.ele = CType(ele, Decimal)
                                End If

                                ' The toponym file gets its own flModTop flag, and the second
                                ' returned flag, needInvalSect, is raised instead of needInvalGpx.
                                ' No bounds refresh is called for toponyms here.
                                App.gToponyms.toponymFileCollection(i).flModTop = True
                                needInvalSect = True
                            End If
                        End If
                    Next
                Next

                ' Toponyms share the single end-of-pass call with the GPX cases.
                UndoRedoMemoAction()

            ' Map icons hold x and y in the map's projected meters. They are shifted by
            ' MoveCartMeters with no degree conversion and no elevation lookup.
            Case "cmnSelMoveMapIco", "cmnAllMoveMapIco"

                'selected icon directly or selected from an operation
                For i = 0 To mMap.vect.iconCollection.Count - 1
                    ' This guards the icon index against a list that is shorter than its starting
                    ' count.
                    If i > mMap.vect.iconCollection.Count - 1 Then Exit For
                    If objType.StartsWith("cmnAll") Or (Not IsNothing(mMap.vect.iconCollection(i).selected) AndAlso mMap.vect.iconCollection(i).selected) Then
                        Dim obj As XsdMap.iconType = mMap.vect.iconCollection(i)
                        ' 0.0 fills the third coordinate; only X and Y of the result are written
                        ' back.
                        Dim pointCart As New FunctionsCoord.CartMeters(obj.x, obj.y, 0.0)
                        Dim newPointCart As FunctionsCoord.CartMeters = MoveCartMeters(pointCart, deltaX, deltaY, atZoomFact)
                        ' The moved position is kept only if ProjectionInverse, using the map
                        ' datum and projection, returns a geographic point. When it returns
                        ' Nothing, the icon stays where it was. The inverse result itself is not
                        ' stored.
                        If Not IsNothing(newPointCart.ProjectionInverse(mMapDatum, mMap.projectionPreset.projection)) Then
                            obj.x = CType(newPointCart.X, Decimal)
                            obj.y = CType(newPointCart.Y, Decimal)
                            ' mFlModMap is a single form-level flag for the whole map. No per-file
                            ' flag exists here, and the map-vector cases make no
                            ' UndoRedoMemoAction call in this method.
                            mFlModMap = True
                            needInvalMap = True
                        End If
                    End If
                Next

                ' The vector bounds are rebuilt once after the icon loop, even when no icon moved.
                FunctionsVect.SetVectBounds(mMap)

            ' Map comments use the same meters-based shift and projection check as icons.
            Case "cmnSelMoveMapCom", "cmnAllMoveMapCom"

                'selected comment directly or selected from an operation
                For i = 0 To mMap.vect.commentCollection.Count - 1
                    ' This guards the comment index against a list that is shorter than its
                    ' starting count.
                    If i > mMap.vect.commentCollection.Count - 1 Then Exit For
                    If objType.StartsWith("cmnAll") Or (Not IsNothing(mMap.vect.commentCollection(i).selected) AndAlso mMap.vect.commentCollection(i).selected) Then
                        Dim obj As XsdMap.commentType = mMap.vect.commentCollection(i)
                        Dim pointCart As New FunctionsCoord.CartMeters(obj.x, obj.y, 0.0)
                        Dim newPointCart As FunctionsCoord.CartMeters = MoveCartMeters(pointCart, deltaX, deltaY, atZoomFact)
                        ' A comment whose shifted position fails the inverse projection keeps its
                        ' old x and y.
                        If Not IsNothing(newPointCart.ProjectionInverse(mMapDatum, mMap.projectionPreset.projection)) Then
                            obj.x = CType(newPointCart.X, Decimal)
                            obj.y = CType(newPointCart.Y, Decimal)
                            mFlModMap = True
                            needInvalMap = True
                        End If
                    End If
                Next

                ' One bounds rebuild runs after all comments have been scanned.
                FunctionsVect.SetVectBounds(mMap)

            ' Theme points: every theme is scanned, and each qualifying point is shifted in
            ' projected meters.
            Case "cmnSelMovePnt", "cmnAllMovePnt"

                'selected point directly or selected from an operation
                For i = 0 To mMap.vect.themeCollection.Count - 1
                    For j = 0 To mMap.vect.themeCollection(i).pointsCollection.Count - 1
                        ' Only the per-theme point index is guarded against a list that is shorter
                        ' than its starting count.
                        If j > mMap.vect.themeCollection(i).pointsCollection.Count - 1 Then
                            Exit For
                        End If
                        If objType.StartsWith("cmnAll") Or (Not IsNothing(mMap.vect.themeCollection(i).pointsCollection(j).selected) AndAlso mMap.vect.themeCollection(i).pointsCollection(j).selected) Then
                            Dim pntThm As XsdMap.pointType = mMap.vect.themeCollection(i).pointsCollection(j)
                            ' x and y are read with CDbl for the shift and written back as
                            ' Decimal, the type held in the map data.
                            Dim pointCart As New FunctionsCoord.CartMeters(CDbl(pntThm.x), CDbl(pntThm.y), 0.0)
                            Dim newPointCart As FunctionsCoord.CartMeters = MoveCartMeters(pointCart, deltaX, deltaY, atZoomFact)
                            ' The new position is kept only when it still inverts to geographic
                            ' coordinates under the map projection.
                            If Not IsNothing(newPointCart.ProjectionInverse(mMapDatum, mMap.projectionPreset.projection)) Then
                                pntThm.x = CType(newPointCart.X, Decimal)
                                pntThm.y = CType(newPointCart.Y, Decimal)
                                mFlModMap = True
                                needInvalMap = True
                            End If
                        End If
                    Next
                Next

                ' The bounds rebuild runs once after every theme has been scanned.
                FunctionsVect.SetVectBounds(mMap)

            ' Multi-points move as a whole. A selected multi-point shifts all of its member
            ' points, and member selections are not read.
            Case "cmnSelMoveMpnt", "cmnAllMoveMpnt"

                'selected multi-point directly or selected from an operation
                For i = 0 To mMap.vect.themeCollection.Count - 1
                    For j = 0 To mMap.vect.themeCollection(i).multiPointsCollection.Count - 1
                        If j > mMap.vect.themeCollection(i).multiPointsCollection.Count - 1 Then
                            Exit For
                        End If
                        If objType.StartsWith("cmnAll") Or (Not IsNothing(mMap.vect.themeCollection(i).multiPointsCollection(j).selected) AndAlso mMap.vect.themeCollection(i).multiPointsCollection(j).selected) Then
                            ' Every member point gets the same shift arguments.
                            For k As Integer = 0 To mMap.vect.themeCollection(i).multiPointsCollection(j).pointsCollection.Count - 1
                                Dim pntThm As XsdMap.pntType = mMap.vect.themeCollection(i).multiPointsCollection(j).pointsCollection(k)
                                Dim pointCart As New FunctionsCoord.CartMeters(CDbl(pntThm.x), CDbl(pntThm.y), 0.0)
                                Dim newPointCart As FunctionsCoord.CartMeters = MoveCartMeters(pointCart, deltaX, deltaY, atZoomFact)
                                ' A member that fails the inverse check stays put while its
                                ' siblings move.
                                If Not IsNothing(newPointCart.ProjectionInverse(mMapDatum, mMap.projectionPreset.projection)) Then
                                    pntThm.x = CType(newPointCart.X, Decimal)
                                    pntThm.y = CType(newPointCart.Y, Decimal)
                                    mFlModMap = True
                                    needInvalMap = True
                                End If
                            Next
                        End If
                    Next
                Next

                ' One bounds rebuild follows the multi-point pass.
                FunctionsVect.SetVectBounds(mMap)

            ' For multi-point members, only members whose own selected flag is True move. There is
            ' no 'all' form.
            Case "cmnSelMoveMpntPnt"

                'selected multi-point point directly or selected from an operation
                For i = 0 To mMap.vect.themeCollection.Count - 1
                    For j = 0 To mMap.vect.themeCollection(i).multiPointsCollection.Count - 1
                        If j > mMap.vect.themeCollection(i).multiPointsCollection.Count - 1 Then
                            Exit For
                        End If
                        ' The member index has its own check for a list that is shorter than its
                        ' starting count.
                        For k As Integer = 0 To mMap.vect.themeCollection(i).multiPointsCollection(j).pointsCollection.Count - 1
                            If k > mMap.vect.themeCollection(i).multiPointsCollection(j).pointsCollection.Count - 1 Then
                                Exit For
                            End If
                            ' A Nothing selection counts as unselected, so only explicitly
                            ' selected members are shifted.
                            If Not IsNothing(mMap.vect.themeCollection(i).multiPointsCollection(j).pointsCollection(k).selected) AndAlso mMap.vect.themeCollection(i).multiPointsCollection(j).pointsCollection(k).selected Then
                                Dim pntThm As XsdMap.pntType = mMap.vect.themeCollection(i).multiPointsCollection(j).pointsCollection(k)
                                Dim pointCart As New FunctionsCoord.CartMeters(CDbl(pntThm.x), CDbl(pntThm.y), 0.0)
                                Dim newPointCart As FunctionsCoord.CartMeters = MoveCartMeters(pointCart, deltaX, deltaY, atZoomFact)
                                ' A member is written only if its moved position still inverts
                                ' through the map projection.
                                If Not IsNothing(newPointCart.ProjectionInverse(mMapDatum, mMap.projectionPreset.projection)) Then
                                    pntThm.x = CType(newPointCart.X, Decimal)
                                    pntThm.y = CType(newPointCart.Y, Decimal)
                                    mFlModMap = True
                                    needInvalMap = True
                                End If
                            End If
                        Next
                    Next
                Next

                ' One bounds rebuild follows the member pass.
                FunctionsVect.SetVectBounds(mMap)

            ' Polylines move as a whole. Every point of every part of a qualifying polyline is
            ' shifted.
            Case "cmnSelMovePli", "cmnAllMovePli"

                'selected polyline directly or selected from an operation
                For i = 0 To mMap.vect.themeCollection.Count - 1
                    For j = 0 To mMap.vect.themeCollection(i).polyLinesCollection.Count - 1
                        If j > mMap.vect.themeCollection(i).polyLinesCollection.Count - 1 Then
                            Exit For
                        End If
                        If objType.StartsWith("cmnAll") Or (Not IsNothing(mMap.vect.themeCollection(i).polyLinesCollection(j).selected) AndAlso mMap.vect.themeCollection(i).polyLinesCollection(j).selected) Then
                            ' Parts and their points are walked in order, each point getting the
                            ' same shift arguments.
                            For k As Integer = 0 To mMap.vect.themeCollection(i).polyLinesCollection(j).partsCollection.Count - 1
                                For L As Integer = 0 To mMap.vect.themeCollection(i).polyLinesCollection(j).partsCollection(k).pointsCollection.Count - 1
                                    Dim pntPli As XsdMap.pntType = mMap.vect.themeCollection(i).polyLinesCollection(j).partsCollection(k).pointsCollection(L)
                                    Dim pointCart As New FunctionsCoord.CartMeters(CDbl(pntPli.x), CDbl(pntPli.y), 0.0)
                                    Dim newPointCart As FunctionsCoord.CartMeters = MoveCartMeters(pointCart, deltaX, deltaY, atZoomFact)
                                    ' A vertex that fails the inverse check keeps its old
                                    ' position, so a polyline can end up partly moved.
                                    If Not IsNothing(newPointCart.ProjectionInverse(mMapDatum, mMap.projectionPreset.projection)) Then
                                        pntPli.x = CType(newPointCart.X, Decimal)
                                        pntPli.y = CType(newPointCart.Y, Decimal)
                                        mFlModMap = True
                                        needInvalMap = True
                                    End If
                                Next
                            Next
                        End If
                    Next
                Next

                ' The bounds rebuild runs once after all themes.
                FunctionsVect.SetVectBounds(mMap)

            ' For polyline vertices, only vertices whose own selected flag is True move. The
            ' polyline's selection is ignored.
            Case "cmnSelMovePliPnt"

                'selected polyline point directly or selected from an operation
                For i = 0 To mMap.vect.themeCollection.Count - 1
                    For j = 0 To mMap.vect.themeCollection(i).polyLinesCollection.Count - 1
                        If j > mMap.vect.themeCollection(i).polyLinesCollection.Count - 1 Then
                            Exit For
                        End If
                        ' Part and vertex indexes each exit early if their list is shorter than
                        ' the bound read at loop entry.
                        For k As Integer = 0 To mMap.vect.themeCollection(i).polyLinesCollection(j).partsCollection.Count - 1
                            If k > mMap.vect.themeCollection(i).polyLinesCollection(j).partsCollection.Count - 1 Then
                                Exit For
                            End If
                            For L As Integer = 0 To mMap.vect.themeCollection(i).polyLinesCollection(j).partsCollection(k).pointsCollection.Count - 1
                                If L > mMap.vect.themeCollection(i).polyLinesCollection(j).partsCollection(k).pointsCollection.Count - 1 Then
                                    Exit For
                                End If
                                ' The flag is read on each vertex; Nothing means unselected.
                                If Not IsNothing(mMap.vect.themeCollection(i).polyLinesCollection(j).partsCollection(k).pointsCollection(L).selected) AndAlso mMap.vect.themeCollection(i).polyLinesCollection(j).partsCollection(k).pointsCollection(L).selected Then
                                    Dim pntPli As XsdMap.pntType = mMap.vect.themeCollection(i).polyLinesCollection(j).partsCollection(k).pointsCollection(L)
                                    Dim pointCart As New FunctionsCoord.CartMeters(CDbl(pntPli.x), CDbl(pntPli.y), 0.0)
                                    Dim newPointCart As FunctionsCoord.CartMeters = MoveCartMeters(pointCart, deltaX, deltaY, atZoomFact)
                                    ' The vertex is written only when the moved position still
                                    ' inverts through the map projection.
                                    If Not IsNothing(newPointCart.ProjectionInverse(mMapDatum, mMap.projectionPreset.projection)) Then
                                        pntPli.x = CType(newPointCart.X, Decimal)
                                        pntPli.y = CType(newPointCart.Y, Decimal)
                                        mFlModMap = True
                                        needInvalMap = True
                                    End If
                                End If
                            Next
                        Next
                    Next
                Next

                ' One bounds rebuild follows the vertex pass.
                FunctionsVect.SetVectBounds(mMap)

            ' Polygons move as a whole. Every vertex of every part, the last one included, is
            ' shifted with the same arguments.
            Case "cmnSelMovePgo", "cmnAllMovePgo"

                'selected polygon directly or selected from an operation
                For i = 0 To mMap.vect.themeCollection.Count - 1
                    For j = 0 To mMap.vect.themeCollection(i).polygonsCollection.Count - 1
                        If j > mMap.vect.themeCollection(i).polygonsCollection.Count - 1 Then
                            Exit For
                        End If
                        If objType.StartsWith("cmnAll") Or (Not IsNothing(mMap.vect.themeCollection(i).polygonsCollection(j).selected) AndAlso mMap.vect.themeCollection(i).polygonsCollection(j).selected) Then
                            ' All parts of a qualifying polygon are moved together, with no
                            ' per-part selection.
                            For k As Integer = 0 To mMap.vect.themeCollection(i).polygonsCollection(j).partsCollection.Count - 1
                                For L As Integer = 0 To mMap.vect.themeCollection(i).polygonsCollection(j).partsCollection(k).pointsCollection.Count - 1
                                    Dim pntPgo As XsdMap.pntType = mMap.vect.themeCollection(i).polygonsCollection(j).partsCollection(k).pointsCollection(L)
                                    Dim pointCart As New FunctionsCoord.CartMeters(CDbl(pntPgo.x), CDbl(pntPgo.y), 0.0)
                                    Dim newPointCart As FunctionsCoord.CartMeters = MoveCartMeters(pointCart, deltaX, deltaY, atZoomFact)
                                    ' A vertex whose shifted position fails the inverse check is
                                    ' left unchanged.
                                    If Not IsNothing(newPointCart.ProjectionInverse(mMapDatum, mMap.projectionPreset.projection)) Then
                                        pntPgo.x = CType(newPointCart.X, Decimal)
                                        pntPgo.y = CType(newPointCart.Y, Decimal)
                                        mFlModMap = True
                                        needInvalMap = True
                                    End If
                                Next
                            Next
                        End If
                    Next
                Next

                ' One bounds rebuild runs after every polygon has been scanned.
                FunctionsVect.SetVectBounds(mMap)

            ' For polygon vertices, only selected vertices move. Extra handling follows whenever
            ' the first vertex of a part is selected.
            Case "cmnSelMovePgoPnt"

                'selected polygon point directly or selected from an operation
                For i = 0 To mMap.vect.themeCollection.Count - 1
                    For j = 0 To mMap.vect.themeCollection(i).polygonsCollection.Count - 1
                        If j > mMap.vect.themeCollection(i).polygonsCollection.Count - 1 Then
                            Exit For
                        End If
                        ' Part and vertex indexes are guarded like the polyline-vertex case.
                        For k As Integer = 0 To mMap.vect.themeCollection(i).polygonsCollection(j).partsCollection.Count - 1
                            If k > mMap.vect.themeCollection(i).polygonsCollection(j).partsCollection.Count - 1 Then
                                Exit For
                            End If
                            For L As Integer = 0 To mMap.vect.themeCollection(i).polygonsCollection(j).partsCollection(k).pointsCollection.Count - 1
                                If L > mMap.vect.themeCollection(i).polygonsCollection(j).partsCollection(k).pointsCollection.Count - 1 Then
                                    Exit For
                                End If
                                If Not IsNothing(mMap.vect.themeCollection(i).polygonsCollection(j).partsCollection(k).pointsCollection(L).selected) AndAlso mMap.vect.themeCollection(i).polygonsCollection(j).partsCollection(k).pointsCollection(L).selected Then
                                    Dim pntPgo As XsdMap.pntType = mMap.vect.themeCollection(i).polygonsCollection(j).partsCollection(k).pointsCollection(L)
                                    Dim pointCart As New FunctionsCoord.CartMeters(CDbl(pntPgo.x), CDbl(pntPgo.y), 0.0)
                                    Dim newPointCart As FunctionsCoord.CartMeters = MoveCartMeters(pointCart, deltaX, deltaY, atZoomFact)
                                    ' The vertex is written only if its moved position passes the
                                    ' inverse projection.
                                    If Not IsNothing(newPointCart.ProjectionInverse(mMapDatum, mMap.projectionPreset.projection)) Then
                                        pntPgo.x = CType(newPointCart.X, Decimal)
                                        pntPgo.y = CType(newPointCart.Y, Decimal)
                                        ' manage the last point of the polygon if it is the first one
                                        If Not IsNothing(mMap.vect.themeCollection(i).polygonsCollection(j).partsCollection(k).pointsCollection(0).selected) AndAlso mMap.vect.themeCollection(i).polygonsCollection(j).partsCollection(k).pointsCollection(0).selected Then
                                            ' m is the index of the part's last vertex. For a
                                            ' one-point part m is 0 and the copy changes nothing.
                                            Dim m As Integer = mMap.vect.themeCollection(i).polygonsCollection(j).partsCollection(k).pointsCollection.Count - 1
                                            mMap.vect.themeCollection(i).polygonsCollection(j).partsCollection(k).pointsCollection(m).x = mMap.vect.themeCollection(i).polygonsCollection(j).partsCollection(k).pointsCollection(0).x
                                            mMap.vect.themeCollection(i).polygonsCollection(j).partsCollection(k).pointsCollection(m).y = mMap.vect.themeCollection(i).polygonsCollection(j).partsCollection(k).pointsCollection(0).y
                                        End If
                                        ' The map flag and the redraw flag are raised for each
                                        ' vertex actually written.
                                        mFlModMap = True
                                        needInvalMap = True
                                    End If
                                End If
                            Next
                        Next
                    Next
                Next

                ' One bounds rebuild follows the polygon-vertex pass.
                FunctionsVect.SetVectBounds(mMap)

            ' For pies, only the pie's point member is shifted; its other members are not changed
            ' here.
            Case "cmnSelMovePie", "cmnAllMovePie"

                'selected pie directly or selected from an operation
                For i = 0 To mMap.vect.themeCollection.Count - 1
                    For j = 0 To mMap.vect.themeCollection(i).piesCollection.Count - 1
                        If j > mMap.vect.themeCollection(i).piesCollection.Count - 1 Then
                            Exit For
                        End If
                        ' With 'cmnAll' every pie qualifies. Otherwise its selected flag must be
                        ' non-Nothing and True.
                        If objType.StartsWith("cmnAll") Or (Not IsNothing(mMap.vect.themeCollection(i).piesCollection(j).selected) AndAlso mMap.vect.themeCollection(i).piesCollection(j).selected) Then
                            Dim objPie As XsdMap.pieType = mMap.vect.themeCollection(i).piesCollection(j)
                            Dim pointCart As New FunctionsCoord.CartMeters(CDbl(objPie.point.x), CDbl(objPie.point.y), 0.0)
                            Dim newPointCart As FunctionsCoord.CartMeters = MoveCartMeters(pointCart, deltaX, deltaY, atZoomFact)
                            ' The pie point is written only when its moved position still inverts
                            ' through the map projection.
                            If Not IsNothing(newPointCart.ProjectionInverse(mMapDatum, mMap.projectionPreset.projection)) Then
                                objPie.point.x = CType(newPointCart.X, Decimal)
                                objPie.point.y = CType(newPointCart.Y, Decimal)
                                mFlModMap = True
                                needInvalMap = True
                            End If
                        End If
                    Next
                Next

                ' One bounds rebuild follows the pie pass.
                FunctionsVect.SetVectBounds(mMap)

            ' Whole vector set in five passes over all themes: points, multi-points, polylines,
            ' polygons, pies. Icons, comments and single-vertex selections are not part of this
            ' case.
            Case "cmnSelMoveVct", "cmnAllMoveVct"

                'selected vector directly or selected from an operation
                For i = 0 To mMap.vect.themeCollection.Count - 1
                    ' manage selected points in a theme
                    For j = 0 To mMap.vect.themeCollection(i).pointsCollection.Count - 1
                        If j > mMap.vect.themeCollection(i).pointsCollection.Count - 1 Then
                            Exit For
                        End If
                        ' A theme point qualifies with 'cmnAll' or with its own selected flag
                        ' True.
                        If objType.StartsWith("cmnAll") Or (Not IsNothing(mMap.vect.themeCollection(i).pointsCollection(j).selected) AndAlso mMap.vect.themeCollection(i).pointsCollection(j).selected) Then
                            Dim obj As XsdMap.pointType = mMap.vect.themeCollection(i).pointsCollection(j)
                            Dim pointCart As New FunctionsCoord.CartMeters(CDbl(obj.x), CDbl(obj.y), 0.0)
                            Dim newPointCart As FunctionsCoord.CartMeters = MoveCartMeters(pointCart, deltaX, deltaY, atZoomFact)
                            If Not IsNothing(newPointCart.ProjectionInverse(mMapDatum, mMap.projectionPreset.projection)) Then
                                obj.x = CType(newPointCart.X, Decimal)
                                obj.y = CType(newPointCart.Y, Decimal)
                                mFlModMap = True
                                needInvalMap = True
                            End If
                        End If
                    Next
                Next

                ' Each kind gets its own full sweep over the themes, so all points in all themes
                ' are moved before any multi-point.
                For i = 0 To mMap.vect.themeCollection.Count - 1
                    ' manage selected multi-points in a theme
                    For j = 0 To mMap.vect.themeCollection(i).multiPointsCollection.Count - 1
                        If j > mMap.vect.themeCollection(i).multiPointsCollection.Count - 1 Then
                            Exit For
                        End If
                        ' A qualifying multi-point moves all of its members without reading their
                        ' own flags.
                        If objType.StartsWith("cmnAll") Or (Not IsNothing(mMap.vect.themeCollection(i).multiPointsCollection(j).selected) AndAlso mMap.vect.themeCollection(i).multiPointsCollection(j).selected) Then
                            For k As Integer = 0 To mMap.vect.themeCollection(i).multiPointsCollection(j).pointsCollection.Count - 1
                                Dim obj As XsdMap.pntType = mMap.vect.themeCollection(i).multiPointsCollection(j).pointsCollection(k)
                                Dim pointCart As New FunctionsCoord.CartMeters(CDbl(obj.x), CDbl(obj.y), 0.0)
                                Dim newPointCart As FunctionsCoord.CartMeters = MoveCartMeters(pointCart, deltaX, deltaY, atZoomFact)
                                If Not IsNothing(newPointCart.ProjectionInverse(mMapDatum, mMap.projectionPreset.projection)) Then
                                    obj.x = CType(newPointCart.X, Decimal)
                                    obj.y = CType(newPointCart.Y, Decimal)
                                    mFlModMap = True
                                    needInvalMap = True
                                End If
                            Next
                        End If
                    Next
                Next

                ' Polylines follow, with every vertex of every part shifted for each qualifying
                ' polyline.
                For i = 0 To mMap.vect.themeCollection.Count - 1
                    ' manage selected polyline in a theme
                    For j = 0 To mMap.vect.themeCollection(i).polyLinesCollection.Count - 1
                        If j > mMap.vect.themeCollection(i).polyLinesCollection.Count - 1 Then
                            Exit For
                        End If
                        If objType.StartsWith("cmnAll") Or (Not IsNothing(mMap.vect.themeCollection(i).polyLinesCollection(j).selected) AndAlso mMap.vect.themeCollection(i).polyLinesCollection(j).selected) Then
                            For k As Integer = 0 To mMap.vect.themeCollection(i).polyLinesCollection(j).partsCollection.Count - 1
                                For L As Integer = 0 To mMap.vect.themeCollection(i).polyLinesCollection(j).partsCollection(k).pointsCollection.Count - 1
                                    Dim obj As XsdMap.pntType = mMap.vect.themeCollection(i).polyLinesCollection(j).partsCollection(k).pointsCollection(L)
                                    Dim pointCart As New FunctionsCoord.CartMeters(CDbl(obj.x), CDbl(obj.y), 0.0)
                                    Dim newPointCart As FunctionsCoord.CartMeters = MoveCartMeters(pointCart, deltaX, deltaY, atZoomFact)
                                    ' A polyline vertex that fails the inverse projection stays
                                    ' where it was.
                                    If Not IsNothing(newPointCart.ProjectionInverse(mMapDatum, mMap.projectionPreset.projection)) Then
                                        obj.x = CType(newPointCart.X, Decimal)
                                        obj.y = CType(newPointCart.Y, Decimal)
                                        mFlModMap = True
                                        needInvalMap = True
                                    End If
                                Next
                            Next
                        End If
                    Next
                Next

                ' Polygons are moved whole here, so closing vertices need no special copy: every
                ' vertex gets the same shift arguments.
                For i = 0 To mMap.vect.themeCollection.Count - 1
                    ' manage selected polygons in a theme
                    For j = 0 To mMap.vect.themeCollection(i).polygonsCollection.Count - 1
                        If j > mMap.vect.themeCollection(i).polygonsCollection.Count - 1 Then
                            Exit For
                        End If
                        If objType.StartsWith("cmnAll") Or (Not IsNothing(mMap.vect.themeCollection(i).polygonsCollection(j).selected) AndAlso mMap.vect.themeCollection(i).polygonsCollection(j).selected) Then
                            For k As Integer = 0 To mMap.vect.themeCollection(i).polygonsCollection(j).partsCollection.Count - 1
                                For L As Integer = 0 To mMap.vect.themeCollection(i).polygonsCollection(j).partsCollection(k).pointsCollection.Count - 1
                                    Dim obj As XsdMap.pntType = mMap.vect.themeCollection(i).polygonsCollection(j).partsCollection(k).pointsCollection(L)
                                    Dim pointCart As New FunctionsCoord.CartMeters(CDbl(obj.x), CDbl(obj.y), 0.0)
                                    Dim newPointCart As FunctionsCoord.CartMeters = MoveCartMeters(pointCart, deltaX, deltaY, atZoomFact)
                                    If Not IsNothing(newPointCart.ProjectionInverse(mMapDatum, mMap.projectionPreset.projection)) Then
                                        obj.x = CType(newPointCart.X, Decimal)
                                        obj.y = CType(newPointCart.Y, Decimal)
                                        mFlModMap = True
                                        needInvalMap = True
                                    End If
                                Next
                            Next
                        End If
                    Next
                Next

                ' Pies come last, and only their point member is shifted.
                For i = 0 To mMap.vect.themeCollection.Count - 1
                    ' manage selected pies in a theme
                    For j = 0 To mMap.vect.themeCollection(i).piesCollection.Count - 1
                        If j > mMap.vect.themeCollection(i).piesCollection.Count - 1 Then
                            Exit For
                        End If
                        If objType.StartsWith("cmnAll") Or (Not IsNothing(mMap.vect.themeCollection(i).piesCollection(j).selected) AndAlso mMap.vect.themeCollection(i).piesCollection(j).selected) Then
                            Dim obj As XsdMap.pieType = mMap.vect.themeCollection(i).piesCollection(j)
                            Dim pointCart As New FunctionsCoord.CartMeters(CDbl(obj.point.x), CDbl(obj.point.y), 0.0)
                            Dim newPointCart As FunctionsCoord.CartMeters = MoveCartMeters(pointCart, deltaX, deltaY, atZoomFact)
                            ' The pie point is kept only if its new position inverts through the
                            ' map projection.
                            If Not IsNothing(newPointCart.ProjectionInverse(mMapDatum, mMap.projectionPreset.projection)) Then
                                obj.point.x = CType(newPointCart.X, Decimal)
                                obj.point.y = CType(newPointCart.Y, Decimal)
                                mFlModMap = True
                                needInvalMap = True
                            End If
                        End If
                    Next
                Next

                ' A single bounds rebuild covers all five passes.
                FunctionsVect.SetVectBounds(mMap)

        End Select

        Catch ex As Exception
            ' The exception is wrapped and passed to App.FatalError, and End then terminates the
            ' application. Callers therefore never receive an exception or a partial flag tuple
            ' from this method.
            App.FatalError(New ErrorMessage(ex))
            End
        Finally
            ' Runs whenever the Try exits, including when no case matched, so the wait cursor
            ' never stays up after the move.
            Me.Cursor = Cursors.Default
        End Try
        ' Reached only after a pass that threw no exception. Element order is map, toponyms, GPX,
        ' matching the declared tuple names.
        Return (needInvalMap, needInvalSect, needInvalGpx)
    End Function

#End Region

End Class
