' Shifts the on-map text labels of GPX objects or toponyms by a pixel delta, using the name of the
' submenu item chosen in the attribute-move form to decide which object kinds to touch and whether
' every item or only selected ones move. Each chosen item has its textShiftX and textShiftY
' offsets added to and clamped between -100 and cStepMapMove. The containing file gets its
' flModGpx or flModTop flag set, and one undo/redo snapshot is recorded per call. The returned
' tuple lets the caller know which data sets now need saving or redrawing.
Imports System.Runtime.InteropServices
Imports Cartography
Imports Cartography.ShpSharp
Imports Cartography.Tiles
Imports FreeImageAPI
Imports WeifenLuo.WinFormsUI.Docking
Imports WinForm.frmImage

Partial Public Class frmMap
    Inherits DockContent


#Region "Private Methods"

    '*** Move label on map
    Private Function MoveMultipleLabel(ByVal plngDeltaX As Integer, ByVal plngDeltaY As Integer) _
 As (flNoNeedMove As Boolean, flModTop As Boolean, flModGpx As Boolean)
        Dim ls_pntOutside As Boolean = Nothing
        Dim lsModTop As Boolean = Nothing
        Dim lsModGpx As Boolean = Nothing

        Try
            Me.Cursor = Cursors.WaitCursor

            ' The submenu item's Name is the only input that picks the branch. A "cmnAll" prefix
            ' moves every item of the matching kind, while "cmnSel" moves only items whose
            ' selected flag is True. A name matching no Case leaves all data untouched and returns
            ' three False flags.
            Dim strTxt = Me.frmAttribObjMove.mToolstripMenuItemSub.Name

            Select Case strTxt

                Case "cmnSelMoveLabWpt", "cmnAllMoveLabWpt"

                    ' Waypoint labels only: every file in gGpxs is walked, and each of its
                    ' waypoints is tested.
                    For x = 0 To gGpxs.gpxFileCollection.Count - 1
                        For Wpt = 0 To CType(gGpxs.gpxFileCollection.Item(x).gpxs.wptCollection, System.Collections.ArrayList).Count - 1
                            ' The For upper bound is fixed when the loop starts, so the count is
                            ' read again on each pass to stop cleanly if the collection has shrunk
                            ' meanwhile.
                            If Wpt > CType(gGpxs.gpxFileCollection.Item(x).gpxs.wptCollection, System.Collections.ArrayList).Count - 1 Then Exit For
                            ' Or does not short-circuit, so the selected test and its casts run
                            ' even in "cmnAll" mode. A selected value of Nothing counts as not
                            ' selected.
                            If (strTxt.StartsWith("cmnAll")) Or (Not IsNothing(CType(gGpxs.gpxFileCollection.Item(x).gpxs.wptCollection.Item(Wpt).extensions, XsdGpx.extensionsWptType).wptoptions.selected) AndAlso CType(gGpxs.gpxFileCollection.Item(x).gpxs.wptCollection.Item(Wpt).extensions, XsdGpx.extensionsWptType).wptoptions.selected) Then
                                With gGpxs.gpxFileCollection.Item(x).gpxs.wptCollection.Item(Wpt)
                                    ' Each axis is shifted and then clamped to the range -100 to
                                    ' cStepMapMove. For example, a shift of -95 moved by -10 gives
                                    ' -105, which is set back to -100. A result above cStepMapMove
                                    ' is set to cStepMapMove.
                                    .extensions.wptoptions.textShiftX += plngDeltaX
                                    If .extensions.wptoptions.textShiftX < -100 Then .extensions.wptoptions.textShiftX = -100
                                    If .extensions.wptoptions.textShiftX > cStepMapMove Then .extensions.wptoptions.textShiftX = cStepMapMove
                                    .extensions.wptoptions.textShiftY += plngDeltaY
                                    If .extensions.wptoptions.textShiftY < -100 Then .extensions.wptoptions.textShiftY = -100
                                    If .extensions.wptoptions.textShiftY > cStepMapMove Then .extensions.wptoptions.textShiftY = cStepMapMove
                                End With
                                ' Marks only the file that owns the moved label as modified, and
                                ' raises the GPX flag that is returned to the caller.
                                gGpxs.gpxFileCollection.Item(x).flModGpx = True
                                lsModGpx = True
                            End If
                        Next
                    Next
                    ' One undo snapshot is taken after all labels in this branch have moved, so
                    ' the whole move undoes as one step. It is taken even when no item matched.
                    Call UndoRedoMemoAction()
                ' Route labels only; routes keep their flags and offsets under rteoptions rather
                ' than wptoptions.
                Case "cmnSelMoveLabRte", "cmnAllMoveLabRte"

                    For x = 0 To gGpxs.gpxFileCollection.Count - 1
                        For Rte = 0 To CType(gGpxs.gpxFileCollection.Item(x).gpxs.rteCollection, System.Collections.ArrayList).Count - 1
                            ' Same guard as above: the count is read again because the loop bound
                            ' was fixed at loop entry.
                            If Rte > CType(gGpxs.gpxFileCollection.Item(x).gpxs.rteCollection, System.Collections.ArrayList).Count - 1 Then Exit For
                            If (strTxt.StartsWith("cmnAll")) Or (Not IsNothing(CType(gGpxs.gpxFileCollection.Item(x).gpxs.rteCollection.Item(Rte).extensions, XsdGpx.extensionsRteType).rteoptions.selected) AndAlso CType(gGpxs.gpxFileCollection.Item(x).gpxs.rteCollection.Item(Rte).extensions, XsdGpx.extensionsRteType).rteoptions.selected) Then
                                With gGpxs.gpxFileCollection.Item(x).gpxs.rteCollection.Item(Rte)
                                    ' The same clamp applies here: the shift stays within -100 to
                                    ' cStepMapMove on each axis.
                                    .extensions.rteoptions.textShiftX += plngDeltaX
                                    If .extensions.rteoptions.textShiftX < -100 Then .extensions.rteoptions.textShiftX = -100
                                    If .extensions.rteoptions.textShiftX > cStepMapMove Then .extensions.rteoptions.textShiftX = cStepMapMove
                                    .extensions.rteoptions.textShiftY += plngDeltaY
                                    If .extensions.rteoptions.textShiftY < -100 Then .extensions.rteoptions.textShiftY = -100
                                    If .extensions.rteoptions.textShiftY > cStepMapMove Then .extensions.rteoptions.textShiftY = cStepMapMove
                                End With
                                gGpxs.gpxFileCollection.Item(x).flModGpx = True
                                lsModGpx = True
                            End If
                        Next
                    Next
                    ' Snapshot taken after every route label has moved.
                    Call UndoRedoMemoAction()
                ' Route-point labels: the walk goes file by file, then route by route, then
                ' through each route point. Route points use the waypoint extension type, so their
                ' offsets live in wptoptions.
                Case "cmnSelMoveLabRteWpt", "cmnAllMoveLabRteWpt"

                    For x = 0 To gGpxs.gpxFileCollection.Count - 1
                        For Rte = 0 To CType(gGpxs.gpxFileCollection.Item(x).gpxs.rteCollection, System.Collections.ArrayList).Count - 1
                            If Rte > CType(gGpxs.gpxFileCollection.Item(x).gpxs.rteCollection, System.Collections.ArrayList).Count - 1 Then Exit For
                            For RtePt = 0 To CType(gGpxs.gpxFileCollection.Item(x).gpxs.rteCollection.Item(Rte).rteptCollection, System.Collections.ArrayList).Count - 1
                                ' Checks the route-point count again on each pass, since the loop
                                ' bound was fixed at loop entry.
                                If RtePt > CType(gGpxs.gpxFileCollection.Item(x).gpxs.rteCollection.Item(Rte).rteptCollection, System.Collections.ArrayList).Count - 1 Then Exit For
                                If (strTxt.StartsWith("cmnAll")) Or (Not IsNothing(CType(gGpxs.gpxFileCollection.Item(x).gpxs.rteCollection.Item(Rte).rteptCollection.Item(RtePt).extensions, XsdGpx.extensionsWptType).wptoptions.selected) AndAlso CType(gGpxs.gpxFileCollection.Item(x).gpxs.rteCollection.Item(Rte).rteptCollection.Item(RtePt).extensions, XsdGpx.extensionsWptType).wptoptions.selected) Then
                                    With gGpxs.gpxFileCollection.Item(x).gpxs.rteCollection.Item(Rte).rteptCollection.Item(RtePt)
                                        ' Moves the route point's own label; the route's label is
                                        ' left as it is.
                                        .extensions.wptoptions.textShiftX += plngDeltaX
                                        If .extensions.wptoptions.textShiftX < -100 Then .extensions.wptoptions.textShiftX = -100
                                        If .extensions.wptoptions.textShiftX > cStepMapMove Then .extensions.wptoptions.textShiftX = cStepMapMove
                                        .extensions.wptoptions.textShiftY += plngDeltaY
                                        If .extensions.wptoptions.textShiftY < -100 Then .extensions.wptoptions.textShiftY = -100
                                        If .extensions.wptoptions.textShiftY > cStepMapMove Then .extensions.wptoptions.textShiftY = cStepMapMove
                                    End With
                                    ' A change to any route point marks its owning file as
                                    ' modified.
                                    gGpxs.gpxFileCollection.Item(x).flModGpx = True
                                    lsModGpx = True
                                End If
                            Next
                        Next
                    Next
                    ' Snapshot taken after every route-point label has moved.
                    Call UndoRedoMemoAction()
                ' Track labels only, stored under trkoptions.
                Case "cmnSelMoveLabTrk", "cmnAllMoveLabTrk"

                    For x = 0 To gGpxs.gpxFileCollection.Count - 1
                        For Trk = 0 To CType(gGpxs.gpxFileCollection.Item(x).gpxs.trkCollection, System.Collections.ArrayList).Count - 1
                            ' Guard against the track collection having shrunk since the loop
                            ' started.
                            If Trk > CType(gGpxs.gpxFileCollection.Item(x).gpxs.trkCollection, System.Collections.ArrayList).Count - 1 Then Exit For
                            If (strTxt.StartsWith("cmnAll")) Or (Not IsNothing(CType(gGpxs.gpxFileCollection.Item(x).gpxs.trkCollection.Item(Trk).extensions, XsdGpx.extensionsTrkType).trkoptions.selected) AndAlso CType(gGpxs.gpxFileCollection.Item(x).gpxs.trkCollection.Item(Trk).extensions, XsdGpx.extensionsTrkType).trkoptions.selected) Then
                                With gGpxs.gpxFileCollection.Item(x).gpxs.trkCollection.Item(Trk)
                                    ' Same clamp to -100 to cStepMapMove on each axis.
                                    .extensions.trkoptions.textShiftX += plngDeltaX
                                    If .extensions.trkoptions.textShiftX < -100 Then .extensions.trkoptions.textShiftX = -100
                                    If .extensions.trkoptions.textShiftX > cStepMapMove Then .extensions.trkoptions.textShiftX = cStepMapMove
                                    .extensions.trkoptions.textShiftY += plngDeltaY
                                    If .extensions.trkoptions.textShiftY < -100 Then .extensions.trkoptions.textShiftY = -100
                                    If .extensions.trkoptions.textShiftY > cStepMapMove Then .extensions.trkoptions.textShiftY = cStepMapMove
                                End With
                                gGpxs.gpxFileCollection.Item(x).flModGpx = True
                                lsModGpx = True
                            End If
                        Next
                    Next
                    ' Snapshot taken after every track label has moved.
                    Call UndoRedoMemoAction()
                ' Combined GPX move: within each file, waypoints, routes, the points of every
                ' route, and tracks are all shifted in a single pass. The same rules apply as in
                ' the single-kind branches above.
                Case "cmnSelMoveLabGpx", "cmnAllMoveLabGpx"

                    For x = 0 To gGpxs.gpxFileCollection.Count - 1
                        For Wpt = 0 To CType(gGpxs.gpxFileCollection.Item(x).gpxs.wptCollection, System.Collections.ArrayList).Count - 1
                            If Wpt > CType(gGpxs.gpxFileCollection.Item(x).gpxs.wptCollection, System.Collections.ArrayList).Count - 1 Then Exit For
                            If (strTxt.StartsWith("cmnAll")) Or (Not IsNothing(CType(gGpxs.gpxFileCollection.Item(x).gpxs.wptCollection.Item(Wpt).extensions, XsdGpx.extensionsWptType).wptoptions.selected) AndAlso CType(gGpxs.gpxFileCollection.Item(x).gpxs.wptCollection.Item(Wpt).extensions, XsdGpx.extensionsWptType).wptoptions.selected) Then
                                    With gGpxs.gpxFileCollection.Item(x).gpxs.wptCollection.Item(Wpt)
                                        ' Waypoint label shift, clamped the same way as in the
                                        ' waypoint-only branch.
                                        .extensions.wptoptions.textShiftX += plngDeltaX
                                        If .extensions.wptoptions.textShiftX < -100 Then .extensions.wptoptions.textShiftX = -100
                                        If .extensions.wptoptions.textShiftX > cStepMapMove Then .extensions.wptoptions.textShiftX = cStepMapMove
                                        .extensions.wptoptions.textShiftY += plngDeltaY
                                        If .extensions.wptoptions.textShiftY < -100 Then .extensions.wptoptions.textShiftY = -100
                                        If .extensions.wptoptions.textShiftY > cStepMapMove Then .extensions.wptoptions.textShiftY = cStepMapMove
                                    End With
                                    gGpxs.gpxFileCollection.Item(x).flModGpx = True
                                    lsModGpx = True
                                End If
                        Next
                        ' Routes of the same file are handled next; each route's own label is
                        ' decided apart from its points.
                        For Rte = 0 To CType(gGpxs.gpxFileCollection.Item(x).gpxs.rteCollection, System.Collections.ArrayList).Count - 1
                            If Rte > CType(gGpxs.gpxFileCollection.Item(x).gpxs.rteCollection, System.Collections.ArrayList).Count - 1 Then Exit For
                            If (strTxt.StartsWith("cmnAll")) Or (Not IsNothing(CType(gGpxs.gpxFileCollection.Item(x).gpxs.rteCollection.Item(Rte).extensions, XsdGpx.extensionsRteType).rteoptions.selected) AndAlso CType(gGpxs.gpxFileCollection.Item(x).gpxs.rteCollection.Item(Rte).extensions, XsdGpx.extensionsRteType).rteoptions.selected) Then
                                With gGpxs.gpxFileCollection.Item(x).gpxs.rteCollection.Item(Rte)
                                    ' Route label shift, clamped to -100 to cStepMapMove.
                                    .extensions.rteoptions.textShiftX += plngDeltaX
                                    If .extensions.rteoptions.textShiftX < -100 Then .extensions.rteoptions.textShiftX = -100
                                    If .extensions.rteoptions.textShiftX > cStepMapMove Then .extensions.rteoptions.textShiftX = cStepMapMove
                                    .extensions.rteoptions.textShiftY += plngDeltaY
                                    If .extensions.rteoptions.textShiftY < -100 Then .extensions.rteoptions.textShiftY = -100
                                    If .extensions.rteoptions.textShiftY > cStepMapMove Then .extensions.rteoptions.textShiftY = cStepMapMove
                                End With
                                gGpxs.gpxFileCollection.Item(x).flModGpx = True
                                lsModGpx = True
                            End If
                            ' Points are visited for every route, so a selected point moves even
                            ' when its route is not selected.
                            For RtePt = 0 To CType(gGpxs.gpxFileCollection.Item(x).gpxs.rteCollection.Item(Rte).rteptCollection, System.Collections.ArrayList).Count - 1
                                If RtePt > CType(gGpxs.gpxFileCollection.Item(x).gpxs.rteCollection.Item(Rte).rteptCollection, System.Collections.ArrayList).Count - 1 Then Exit For
                                If (strTxt.StartsWith("cmnAll")) Or (Not IsNothing(CType(gGpxs.gpxFileCollection.Item(x).gpxs.rteCollection.Item(Rte).rteptCollection.Item(RtePt).extensions, XsdGpx.extensionsWptType).wptoptions.selected) AndAlso CType(gGpxs.gpxFileCollection.Item(x).gpxs.rteCollection.Item(Rte).rteptCollection.Item(RtePt).extensions, XsdGpx.extensionsWptType).wptoptions.selected) Then
                                    With gGpxs.gpxFileCollection.Item(x).gpxs.rteCollection.Item(Rte).rteptCollection.Item(RtePt)
                                        ' Route-point shift, stored in wptoptions like a waypoint.
                                        .extensions.wptoptions.textShiftX += plngDeltaX
                                        If .extensions.wptoptions.textShiftX < -100 Then .extensions.wptoptions.textShiftX = -100
                                        If .extensions.wptoptions.textShiftX > cStepMapMove Then .extensions.wptoptions.textShiftX = cStepMapMove
                                        .extensions.wptoptions.textShiftY += plngDeltaY
                                        If .extensions.wptoptions.textShiftY < -100 Then .extensions.wptoptions.textShiftY = -100
                                        If .extensions.wptoptions.textShiftY > cStepMapMove Then .extensions.wptoptions.textShiftY = cStepMapMove
                                    End With
                                    gGpxs.gpxFileCollection.Item(x).flModGpx = True
                                    lsModGpx = True
                                End If
                            Next
                        Next

                        ' Tracks of the same file are handled last.
                        For Trk = 0 To CType(gGpxs.gpxFileCollection.Item(x).gpxs.trkCollection, System.Collections.ArrayList).Count - 1
                            If Trk > CType(gGpxs.gpxFileCollection.Item(x).gpxs.trkCollection, System.Collections.ArrayList).Count - 1 Then Exit For
                            If (strTxt.StartsWith("cmnAll")) Or (Not IsNothing(CType(gGpxs.gpxFileCollection.Item(x).gpxs.trkCollection.Item(Trk).extensions, XsdGpx.extensionsTrkType).trkoptions.selected) AndAlso CType(gGpxs.gpxFileCollection.Item(x).gpxs.trkCollection.Item(Trk).extensions, XsdGpx.extensionsTrkType).trkoptions.selected) Then
                                    With gGpxs.gpxFileCollection.Item(x).gpxs.trkCollection.Item(Trk)
                                        ' Track label shift, clamped to -100 to cStepMapMove.
                                        .extensions.trkoptions.textShiftX += plngDeltaX
                                        If .extensions.trkoptions.textShiftX < -100 Then .extensions.trkoptions.textShiftX = -100
                                        If .extensions.trkoptions.textShiftX > cStepMapMove Then .extensions.trkoptions.textShiftX = cStepMapMove
                                        .extensions.trkoptions.textShiftY += plngDeltaY
                                        If .extensions.trkoptions.textShiftY < -100 Then .extensions.trkoptions.textShiftY = -100
                                        If .extensions.trkoptions.textShiftY > cStepMapMove Then .extensions.trkoptions.textShiftY = cStepMapMove
                                    End With
                                    gGpxs.gpxFileCollection.Item(x).flModGpx = True
                                    lsModGpx = True
                                End If
                        Next
                    Next
                    ' A single snapshot covers all four object kinds moved in this branch.
                    Call UndoRedoMemoAction()
                ' Toponym labels come from gToponyms rather than gGpxs. Their selected flag and
                ' offsets sit directly on the toponym, with no extensions object.
                Case "cmnSelMoveLabTop", "cmnAllMoveLabTop"

                    For x = 0 To gToponyms.toponymFileCollection.Count - 1
                        For Toponym = 0 To CType(gToponyms.toponymFileCollection.Item(x).toponyms.toponymCollection, System.Collections.ArrayList).Count - 1
                            ' Checks the toponym count again on each pass, since the loop bound
                            ' was fixed at loop entry.
                            If Toponym > CType(gToponyms.toponymFileCollection.Item(x).toponyms.toponymCollection, System.Collections.ArrayList).Count - 1 Then Exit For
                            ' A selected value of Nothing counts as not selected. Because of Or,
                            ' the test still runs in "cmnAll" mode.
                            If (strTxt.StartsWith("cmnAll")) Or (Not IsNothing(gToponyms.toponymFileCollection.Item(x).toponyms.toponymCollection.Item(Toponym).selected) AndAlso gToponyms.toponymFileCollection.Item(x).toponyms.toponymCollection.Item(Toponym).selected) Then
                                With gToponyms.toponymFileCollection.Item(x).toponyms.toponymCollection.Item(Toponym)
                                    ' Clamped to the same -100 to cStepMapMove range as the GPX
                                    ' labels.
                                    .textShiftX += plngDeltaX
                                    If .textShiftX < -100 Then .textShiftX = -100
                                    If .textShiftX > cStepMapMove Then .textShiftX = cStepMapMove
                                    .textShiftY += plngDeltaY
                                    If .textShiftY < -100 Then .textShiftY = -100
                                    If .textShiftY > cStepMapMove Then .textShiftY = cStepMapMove
                                End With
                                ' Raises the toponym file's modified flag and the flModTop flag
                                ' returned to the caller, not the GPX flag.
                                gToponyms.toponymFileCollection.Item(x).flModTop = True
                                lsModTop = True
                            End If
                        Next
                    Next
                    ' Snapshot taken after every toponym label has moved.
                    Call UndoRedoMemoAction()
            End Select
        Catch Exc As Exception
            ' Any exception is reported as fatal, and End then stops the whole application, so the
            ' Return below is reached only when no error occurred.
            FatalError(New WinForm.ErrorMessage(Exc))
            End
        End Try
        ' The flags come back in declared order. Only one of lsModTop or lsModGpx can become True
        ' in a call, since each Case touches a single data set.
        Return (ls_pntOutside, lsModTop, lsModGpx)
    End Function

#End Region

End Class
