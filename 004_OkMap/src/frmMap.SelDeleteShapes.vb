' Context-menu handlers on the map form that delete whatever the user has selected. Most handlers
' work on the vector data of mMap, removing whole features (points, multipoints, polylines,
' polygons, pies) or single vertices. The delete-all handler also clears selected GPX waypoints,
' routes and tracks, toponyms, photos, map icons and map comments. Every handler follows the same
' path: walk the nested collections from the end, remove entries whose selected flag is True, set
' the matching modified flag, recompute bounds, and in Finally restore menus, redraw, refresh the
' file manager and reset the cursor. Shared state is mMap with mFlModMap on the form, and the
' App-level file collections.
Imports WinForm

Partial Public Class frmMap
    Inherits WeifenLuo.WinFormsUI.Docking.DockContent

#Region "Command select handler"

    ''' <summary>
    ''' Removes every selected polyline from every theme of the map. The inner loop runs from the
    ''' last index down to 0 so that RemoveAt(j) only shifts entries already visited. For example,
    ''' with four polylines where 1 and 2 are selected, the loop visits 3, then removes 2, then
    ''' removes 1, and keeps 0; a forward loop would skip the entry that slides into a removed slot.
    ''' </summary>
    Private Sub cmnSelDeletePli_Click _
        (ByVal sender As Object,
         ByVal e As System.EventArgs) _
        Handles cmnSelDeletePli.Click

        Try
            ' Wait cursor for the duration of the scan; the Finally block puts back the default
            ' cursor.
            Cursor = Cursors.WaitCursor

            ' Themes themselves are never removed here, so this outer loop can safely run forward.
            For i As Integer = 0 To mMap.vect.themeCollection.Count - 1
                For j As Integer = mMap.vect.themeCollection(i).polyLinesCollection.Count - 1 To 0 Step -1
                    ' Entries whose selected value is Nothing are skipped; the inner test then
                    ' removes only entries explicitly set to True.
                    If Not IsNothing(mMap.vect.themeCollection(i).polyLinesCollection(j).selected) Then
                        If mMap.vect.themeCollection(i).polyLinesCollection(j).selected = True Then
                            mMap.vect.themeCollection(i).polyLinesCollection.RemoveAt(j)
                            ' The map is marked modified only when at least one polyline was
                            ' actually removed.
                            mFlModMap = True
                        End If
                    End If
                Next j
            Next i

            ' Bounds are recomputed after the removals because the envelope can shrink. This also
            ' runs when nothing was deleted.
            Cartography.FunctionsVect.SetVectBounds(mMap)

        Catch ex As Exception
            ' Any exception during removal is treated as fatal. The error is reported, then End
            ' terminates the application.
            App.FatalError(New ErrorMessage(ex))
            End
        Finally
            ' Cleanup shared by every handler in this region: re-enable the MDI menus, redraw the
            ' map, refresh the file manager view, then restore the cursor.
            My.Forms.frmMdi.SetMenuMdi(True)
            ' Only the second redraw flag is True here, the same pattern used by the other
            ' single-type handlers. The delete-all handler passes True for every flag.
            DrawLayers(Me.picImage, False, True, False, False, False, False, False)
            My.Forms.frmMdi.RefreshFileManager()
            Cursor = Cursors.Default
        End Try

    End Sub

    ''' <summary>
    ''' Deletes selected vertices of polylines, then cleans up what is left. Points are removed
    ''' first. Then any part left with one point or none is dropped, and any polyline left with no
    ''' parts is dropped. For example, if two of a part's three points are selected, one point
    ''' remains, so the part is removed; if that was its only part, the whole polyline goes too.
    ''' </summary>
    Private Sub cmnSelDeletePliPnt_Click _
        (ByVal sender As Object,
         ByVal e As System.EventArgs) _
        Handles cmnSelDeletePliPnt.Click

        Try
            Cursor = Cursors.WaitCursor

            For i As Integer = 0 To mMap.vect.themeCollection.Count - 1
                ' Polylines are walked backwards because the check after the parts loop can remove
                ' polyline j.
                For j As Integer = mMap.vect.themeCollection(i).polyLinesCollection.Count - 1 To 0 Step -1
                    ' Parts are walked backwards because the count check after the points loop can
                    ' remove part k.
                    For k As Integer = mMap.vect.themeCollection(i).polyLinesCollection(j).partsCollection.Count - 1 To 0 Step -1
                        ' Points are walked backwards for the same index-shift reason as in the
                        ' other loops.
                        For l As Integer = mMap.vect.themeCollection(i).polyLinesCollection(j).partsCollection(k).pointsCollection.Count - 1 To 0 Step -1
                            If Not IsNothing(mMap.vect.themeCollection(i).polyLinesCollection(j).partsCollection(k).pointsCollection(l).selected) Then
                                If mMap.vect.themeCollection(i).polyLinesCollection(j).partsCollection(k).pointsCollection(l).selected = True Then
                                    mMap.vect.themeCollection(i).polyLinesCollection(j).partsCollection(k).pointsCollection.RemoveAt(l)
                                    mFlModMap = True
                                End If
                            End If
                        Next l

                        ' A part needs at least two points to stay. This check also drops a part
                        ' that already had one point or none, even if none of its points were
                        ' selected.
                        If mMap.vect.themeCollection(i).polyLinesCollection(j).partsCollection(k).pointsCollection.Count <= 1 Then
                            mMap.vect.themeCollection(i).polyLinesCollection(j).partsCollection.RemoveAt(k)
                            mFlModMap = True
                        End If
                    Next k

                    ' Once all of a polyline's parts are gone, the polyline itself is removed
                    ' instead of being kept as an empty shell.
                    If mMap.vect.themeCollection(i).polyLinesCollection(j).partsCollection.Count = 0 Then
                        mMap.vect.themeCollection(i).polyLinesCollection.RemoveAt(j)
                        mFlModMap = True
                    End If
                Next j
            Next i

            Cartography.FunctionsVect.SetVectBounds(mMap)

        Catch ex As Exception
            App.FatalError(New ErrorMessage(ex))
            End
        Finally
            My.Forms.frmMdi.SetMenuMdi(True)
            DrawLayers(Me.picImage, False, True, False, False, False, False, False)
            My.Forms.frmMdi.RefreshFileManager()
            Cursor = Cursors.Default
        End Try

    End Sub

    ''' <summary>
    ''' Removes every selected polygon from every theme, with the same backward scan and Nothing
    ''' check as the polyline handler.
    ''' </summary>
    Private Sub cmnSelDeletePgo_Click _
        (ByVal sender As Object,
         ByVal e As System.EventArgs) _
        Handles cmnSelDeletePgo.Click

        Try
            Cursor = Cursors.WaitCursor

            For i As Integer = 0 To mMap.vect.themeCollection.Count - 1
                For j As Integer = mMap.vect.themeCollection(i).polygonsCollection.Count - 1 To 0 Step -1
                    If Not IsNothing(mMap.vect.themeCollection(i).polygonsCollection(j).selected) Then
                        If mMap.vect.themeCollection(i).polygonsCollection(j).selected = True Then
                            ' Removing a polygon takes away all of its parts and points with it.
                            mMap.vect.themeCollection(i).polygonsCollection.RemoveAt(j)
                            mFlModMap = True
                        End If
                    End If
                Next j
            Next i

            ' The vector envelope is recomputed so that the deleted polygons no longer widen it.
            Cartography.FunctionsVect.SetVectBounds(mMap)

        Catch ex As Exception
            App.FatalError(New ErrorMessage(ex))
            End
        Finally
            My.Forms.frmMdi.SetMenuMdi(True)
            DrawLayers(Me.picImage, False, True, False, False, False, False, False)
            My.Forms.frmMdi.RefreshFileManager()
            Cursor = Cursors.Default
        End Try

    End Sub

    ''' <summary>
    ''' Deletes selected vertices of polygons. The cleanup is stricter than for polylines: a part
    ''' must keep at least three points. For example, a part with four points of which two are
    ''' selected is left with two and is removed. A polygon whose last part goes is removed as well.
    ''' </summary>
    Private Sub cmnSelDeletePgoPnt_Click _
        (ByVal sender As Object,
         ByVal e As System.EventArgs) _
        Handles cmnSelDeletePgoPnt.Click

        Try
            Cursor = Cursors.WaitCursor

            For i As Integer = 0 To mMap.vect.themeCollection.Count - 1
                For j As Integer = mMap.vect.themeCollection(i).polygonsCollection.Count - 1 To 0 Step -1
                    For k As Integer = mMap.vect.themeCollection(i).polygonsCollection(j).partsCollection.Count - 1 To 0 Step -1
                        For l As Integer = mMap.vect.themeCollection(i).polygonsCollection(j).partsCollection(k).pointsCollection.Count - 1 To 0 Step -1
                            If Not IsNothing(mMap.vect.themeCollection(i).polygonsCollection(j).partsCollection(k).pointsCollection(l).selected) Then
                                If mMap.vect.themeCollection(i).polygonsCollection(j).partsCollection(k).pointsCollection(l).selected = True Then
                                    mMap.vect.themeCollection(i).polygonsCollection(j).partsCollection(k).pointsCollection.RemoveAt(l)
                                    mFlModMap = True
                                End If
                            End If
                        Next l

                        ' With two points or fewer left, the part is dropped. As in the polyline
                        ' case, this also applies to parts that were already this small before any
                        ' selection.
                        If mMap.vect.themeCollection(i).polygonsCollection(j).partsCollection(k).pointsCollection.Count <= 2 Then
                            mMap.vect.themeCollection(i).polygonsCollection(j).partsCollection.RemoveAt(k)
                            mFlModMap = True
                        End If
                    Next k

                    ' A polygon with no remaining parts is removed from its theme.
                    If mMap.vect.themeCollection(i).polygonsCollection(j).partsCollection.Count = 0 Then
                        mMap.vect.themeCollection(i).polygonsCollection.RemoveAt(j)
                        mFlModMap = True
                    End If
                Next j
            Next i

            Cartography.FunctionsVect.SetVectBounds(mMap)

        Catch ex As Exception
            App.FatalError(New ErrorMessage(ex))
            End
        Finally
            My.Forms.frmMdi.SetMenuMdi(True)
            DrawLayers(Me.picImage, False, True, False, False, False, False, False)
            My.Forms.frmMdi.RefreshFileManager()
            Cursor = Cursors.Default
        End Try

    End Sub

    ''' <summary>
    ''' Removes every selected pie from every theme, with the same scan pattern as the other
    ''' whole-feature handlers.
    ''' </summary>
    Private Sub cmnSelDeletePie_Click _
        (ByVal sender As Object,
         ByVal e As System.EventArgs) _
        Handles cmnSelDeletePie.Click

        Try
            Cursor = Cursors.WaitCursor

            For i As Integer = 0 To mMap.vect.themeCollection.Count - 1
                For j As Integer = mMap.vect.themeCollection(i).piesCollection.Count - 1 To 0 Step -1
                    If Not IsNothing(mMap.vect.themeCollection(i).piesCollection(j).selected) Then
                        If mMap.vect.themeCollection(i).piesCollection(j).selected = True Then
                            ' Each removal shifts only higher indices, which the backward loop has
                            ' already visited.
                            mMap.vect.themeCollection(i).piesCollection.RemoveAt(j)
                            mFlModMap = True
                        End If
                    End If
                Next j
            Next i

            ' Bounds are recomputed over the remaining vector content.
            Cartography.FunctionsVect.SetVectBounds(mMap)

        Catch ex As Exception
            App.FatalError(New ErrorMessage(ex))
            End
        Finally
            My.Forms.frmMdi.SetMenuMdi(True)
            DrawLayers(Me.picImage, False, True, False, False, False, False, False)
            My.Forms.frmMdi.RefreshFileManager()
            Cursor = Cursors.Default
        End Try

    End Sub

    ''' <summary>
    ''' Removes selected features of every vector kind: points, multipoints, polylines, polygons and
    ''' pies, in that order. Each pass works on its own collection, so the order of the passes does
    ''' not change the result. Vertices and non-vector items are not touched here.
    ''' </summary>
    Private Sub cmnSelDeleteVct_Click _
        (ByVal sender As Object,
         ByVal e As System.EventArgs) _
        Handles cmnSelDeleteVct.Click

        Try
            Cursor = Cursors.WaitCursor

            For i As Integer = 0 To mMap.vect.themeCollection.Count - 1
                ' First pass: single points in each theme.
                For j As Integer = mMap.vect.themeCollection(i).pointsCollection.Count - 1 To 0 Step -1
                    If Not IsNothing(mMap.vect.themeCollection(i).pointsCollection(j).selected) Then
                        If mMap.vect.themeCollection(i).pointsCollection(j).selected = True Then
                            mMap.vect.themeCollection(i).pointsCollection.RemoveAt(j)
                            mFlModMap = True
                        End If
                    End If
                Next j
            Next i

            For i As Integer = 0 To mMap.vect.themeCollection.Count - 1
                ' Second pass: multipoints. A multipoint is removed as a whole when its own flag
                ' is set.
                For j As Integer = mMap.vect.themeCollection(i).multiPointsCollection.Count - 1 To 0 Step -1
                    If Not IsNothing(mMap.vect.themeCollection(i).multiPointsCollection(j).selected) Then
                        If mMap.vect.themeCollection(i).multiPointsCollection(j).selected = True Then
                            mMap.vect.themeCollection(i).multiPointsCollection.RemoveAt(j)
                            mFlModMap = True
                        End If
                    End If
                Next j
            Next i

            For i As Integer = 0 To mMap.vect.themeCollection.Count - 1
                ' Third pass: polylines, same logic as the polyline handler.
                For j As Integer = mMap.vect.themeCollection(i).polyLinesCollection.Count - 1 To 0 Step -1
                    If Not IsNothing(mMap.vect.themeCollection(i).polyLinesCollection(j).selected) Then
                        If mMap.vect.themeCollection(i).polyLinesCollection(j).selected = True Then
                            mMap.vect.themeCollection(i).polyLinesCollection.RemoveAt(j)
                            mFlModMap = True
                        End If
                    End If
                Next j
            Next i

            For i As Integer = 0 To mMap.vect.themeCollection.Count - 1
                ' Fourth pass: polygons.
                For j As Integer = mMap.vect.themeCollection(i).polygonsCollection.Count - 1 To 0 Step -1
                    If Not IsNothing(mMap.vect.themeCollection(i).polygonsCollection(j).selected) Then
                        If mMap.vect.themeCollection(i).polygonsCollection(j).selected = True Then
                            mMap.vect.themeCollection(i).polygonsCollection.RemoveAt(j)
                            mFlModMap = True
                        End If
                    End If
                Next j
            Next i

            For i As Integer = 0 To mMap.vect.themeCollection.Count - 1
                ' Fifth pass: pies.
                For j As Integer = mMap.vect.themeCollection(i).piesCollection.Count - 1 To 0 Step -1
                    If Not IsNothing(mMap.vect.themeCollection(i).piesCollection(j).selected) Then
                        If mMap.vect.themeCollection(i).piesCollection(j).selected = True Then
                            mMap.vect.themeCollection(i).piesCollection.RemoveAt(j)
                            mFlModMap = True
                        End If
                    End If
                Next j
            Next i

            ' One bounds update after all five passes, instead of one per kind.
            Cartography.FunctionsVect.SetVectBounds(mMap)

        Catch ex As Exception
            App.FatalError(New ErrorMessage(ex))
            End
        Finally
            My.Forms.frmMdi.SetMenuMdi(True)
            DrawLayers(Me.picImage, False, True, False, False, False, False, False)
            My.Forms.frmMdi.RefreshFileManager()
            Cursor = Cursors.Default
        End Try

    End Sub

    ''' <summary>
    ''' Removes every selected item the application holds: GPX waypoints, routes and tracks,
    ''' toponyms and photos across all loaded files, then map icons, map comments and all vector
    ''' feature kinds. Each file gets its own modified flag, so only the files that actually lost an
    ''' entry are marked changed.
    ''' </summary>
    Private Sub cmnSelDeleteAll_Click _
        (ByVal sender As Object,
         ByVal e As System.EventArgs) _
        Handles cmnSelDeleteAll.Click

        Try
            Cursor = Cursors.WaitCursor

            ' Each loaded GPX file is processed in turn: waypoints, routes and tracks, then its
            ' bounds are recomputed.
            For i As Integer = 0 To App.gGpxs.gpxFileCollection.Count - 1
                For j As Integer = App.gGpxs.gpxFileCollection(i).gpxs.wptCollection.Count - 1 To 0 Step -1
                    ' For GPX entries the selection flag sits under extensions in the per-kind
                    ' options object, not directly on the entry.
                    If (IsNothing(App.gGpxs.gpxFileCollection(i).gpxs.wptCollection(j).extensions.wptoptions.selected)) = False Then
                        If App.gGpxs.gpxFileCollection(i).gpxs.wptCollection(j).extensions.wptoptions.selected = True Then
                            App.gGpxs.gpxFileCollection(i).gpxs.wptCollection.RemoveAt(j)
                            ' Only this file's flag is set, so other GPX files stay unmodified.
                            App.gGpxs.gpxFileCollection(i).flModGpx = True
                        End If
                    End If
                Next j

                ' Routes use the same scan, with their flag read from the route options.
                For j As Integer = App.gGpxs.gpxFileCollection(i).gpxs.rteCollection.Count - 1 To 0 Step -1
                    If (IsNothing(App.gGpxs.gpxFileCollection(i).gpxs.rteCollection(j).extensions.rteoptions.selected)) = False Then
                        If App.gGpxs.gpxFileCollection(i).gpxs.rteCollection(j).extensions.rteoptions.selected = True Then
                            App.gGpxs.gpxFileCollection(i).gpxs.rteCollection.RemoveAt(j)
                            App.gGpxs.gpxFileCollection(i).flModGpx = True
                        End If
                    End If
                Next j

                ' Tracks are removed as whole tracks; their segments and points are not scanned
                ' individually.
                For j As Integer = App.gGpxs.gpxFileCollection(i).gpxs.trkCollection.Count - 1 To 0 Step -1
                    If (IsNothing(App.gGpxs.gpxFileCollection(i).gpxs.trkCollection(j).extensions.trkoptions.selected)) = False Then
                        If App.gGpxs.gpxFileCollection(i).gpxs.trkCollection(j).extensions.trkoptions.selected = True Then
                            App.gGpxs.gpxFileCollection(i).gpxs.trkCollection.RemoveAt(j)
                            App.gGpxs.gpxFileCollection(i).flModGpx = True
                        End If
                    End If
                Next j

                ' Set gpx envelope
                Cartography.FunctionsGpx.SetGpxBounds(App.gGpxs.gpxFileCollection(i).gpxs)
            Next i

            ' Toponym files: selected toponyms are removed and only the affected file is marked
            ' modified.
            For i As Integer = 0 To App.gToponyms.toponymFileCollection.Count - 1
                For j As Integer = App.gToponyms.toponymFileCollection(i).toponyms.toponymCollection.Count - 1 To 0 Step -1
                    If (IsNothing(App.gToponyms.toponymFileCollection(i).toponyms.toponymCollection(j).selected)) = False Then
                        If App.gToponyms.toponymFileCollection(i).toponyms.toponymCollection(j).selected = True Then
                            App.gToponyms.toponymFileCollection(i).toponyms.toponymCollection.RemoveAt(j)
                            App.gToponyms.toponymFileCollection(i).flModTop = True
                        End If
                    End If
                Next j
            Next i

            ' Photo files follow the same pattern, with their own per-file flag.
            For i As Integer = 0 To App.gPhotos.photoFileCollection.Count - 1
                For j As Integer = App.gPhotos.photoFileCollection(i).photos.photoCollection.Count - 1 To 0 Step -1
                    If (IsNothing(App.gPhotos.photoFileCollection(i).photos.photoCollection(j).selected)) = False Then
                        If App.gPhotos.photoFileCollection(i).photos.photoCollection(j).selected = True Then
                            App.gPhotos.photoFileCollection(i).photos.photoCollection.RemoveAt(j)
                            App.gPhotos.photoFileCollection(i).flModPho = True
                        End If
                    End If
                Next j
            Next i

            ' Push new memory entry
            FunctionsGpx.UndoRedoMemoAction()

            ' The undo entry is pushed just before this point: after the GPX, toponym and photo
            ' removals and before any map item is removed. Map icons live directly on the vector
            ' object, not inside themes, so one backward loop is enough.
            For i As Integer = mMap.vect.iconCollection.Count - 1 To 0 Step -1
                If Not IsNothing(mMap.vect.iconCollection(i).selected) Then
                    If mMap.vect.iconCollection(i).selected = True Then
                        mMap.vect.iconCollection.RemoveAt(i)
                        mFlModMap = True
                    End If
                End If
            Next i

            ' Map comments are likewise held at the vector level and removed in one backward pass.
            For i As Integer = mMap.vect.commentCollection.Count - 1 To 0 Step -1
                If Not IsNothing(mMap.vect.commentCollection(i).selected) Then
                    If mMap.vect.commentCollection(i).selected = True Then
                        mMap.vect.commentCollection.RemoveAt(i)
                        mFlModMap = True
                    End If
                End If
            Next i

            ' From here on the passes repeat the five vector passes of the vector handler, over
            ' the same theme collections.
            For i As Integer = 0 To mMap.vect.themeCollection.Count - 1
                For j As Integer = mMap.vect.themeCollection(i).pointsCollection.Count - 1 To 0 Step -1
                    If Not IsNothing(mMap.vect.themeCollection(i).pointsCollection(j).selected) Then
                        If mMap.vect.themeCollection(i).pointsCollection(j).selected = True Then
                            mMap.vect.themeCollection(i).pointsCollection.RemoveAt(j)
                            mFlModMap = True
                        End If
                    End If
                Next j
            Next i

            ' Multipoints pass.
            For i As Integer = 0 To mMap.vect.themeCollection.Count - 1
                For j As Integer = mMap.vect.themeCollection(i).multiPointsCollection.Count - 1 To 0 Step -1
                    If Not IsNothing(mMap.vect.themeCollection(i).multiPointsCollection(j).selected) Then
                        If mMap.vect.themeCollection(i).multiPointsCollection(j).selected = True Then
                            mMap.vect.themeCollection(i).multiPointsCollection.RemoveAt(j)
                            mFlModMap = True
                        End If
                    End If
                Next j
            Next i

            ' Polylines pass.
            For i As Integer = 0 To mMap.vect.themeCollection.Count - 1
                For j As Integer = mMap.vect.themeCollection(i).polyLinesCollection.Count - 1 To 0 Step -1
                    If Not IsNothing(mMap.vect.themeCollection(i).polyLinesCollection(j).selected) Then
                        If mMap.vect.themeCollection(i).polyLinesCollection(j).selected = True Then
                            mMap.vect.themeCollection(i).polyLinesCollection.RemoveAt(j)
                            mFlModMap = True
                        End If
                    End If
                Next j
            Next i

            ' Polygons pass.
            For i As Integer = 0 To mMap.vect.themeCollection.Count - 1
                For j As Integer = mMap.vect.themeCollection(i).polygonsCollection.Count - 1 To 0 Step -1
                    If Not IsNothing(mMap.vect.themeCollection(i).polygonsCollection(j).selected) Then
                        If mMap.vect.themeCollection(i).polygonsCollection(j).selected = True Then
                            mMap.vect.themeCollection(i).polygonsCollection.RemoveAt(j)
                            mFlModMap = True
                        End If
                    End If
                Next j
            Next i

            ' Pies pass. It is the last removal before the vector bounds are recomputed.
            For i As Integer = 0 To mMap.vect.themeCollection.Count - 1
                For j As Integer = mMap.vect.themeCollection(i).piesCollection.Count - 1 To 0 Step -1
                    If Not IsNothing(mMap.vect.themeCollection(i).piesCollection(j).selected) Then
                        If mMap.vect.themeCollection(i).piesCollection(j).selected = True Then
                            mMap.vect.themeCollection(i).piesCollection.RemoveAt(j)
                            mFlModMap = True
                        End If
                    End If
                Next j
            Next i

            ' Set vector envelope
            Cartography.FunctionsVect.SetVectBounds(mMap)

        Catch ex As Exception
            ' As in the other handlers, a failure anywhere in the sequence is reported and the
            ' application ends.
            App.FatalError(New ErrorMessage(ex))
            End
        Finally
            ' Only this handler refreshes the GPX, toponym and photo status bars, because only
            ' this one can change those collections.
            My.Forms.frmMdi.StatusBarGpx()
            My.Forms.frmMdi.StatusBarTop()
            My.Forms.frmMdi.StatusBarPho()
            My.Forms.frmMdi.SetMenuMdi(True)
            ' Every redraw flag is True because items from every source may have been removed.
            DrawLayers(Me.picImage, True, True, True, True, True, True, True)
            My.Forms.frmMdi.RefreshFileManager()
            Cursor = Cursors.Default
        End Try

    End Sub

#End Region

End Class
