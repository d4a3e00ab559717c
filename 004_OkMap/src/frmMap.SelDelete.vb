' Deletes every selected item from the loaded GPX files, toponym files, photo files or the current
' map's vector layers, each handler serving one context-menu entry. Each handler walks the shared
' collections (gGpxs, gToponyms, gPhotos or mMap.vect) from the last index down, removes items
' whose selected flag is True, and sets the owning file's or map's modified flag. The GPX handlers
' then recompute bounds per file and, like the toponym and photo handlers, call UndoRedoMemoAction
' once; the map handlers recompute vector bounds instead. Every handler then refreshes the status
' bar, menus, drawn layers and file manager in its Finally block, and treats any exception as
' fatal.
Option Explicit On

Imports Microsoft.Web.WebView2.Core
Imports Cartography
Imports Cartography.Tile
Imports Cartography.Calculation
Imports Cartography.Icon
Imports Cartography.RegionCountry
Imports Cartography.XsdMap
Imports Cartography.XsdGpx
Imports Cartography.XsdCorine
Imports WeifenLuo.WinFormsUI.Docking
Imports WinForm
Imports GeoDatum
Imports System.Math
Imports Cartography.FunctionsPrint
Imports ImgFreeimage
Imports Cartography.XsdGpxOkmap
Imports Cartography.XsdToponyms
Imports Cartography.FunctionsToponyms
Imports Cartography.XsdPhotos
Imports Cartography.FunctionsPhotos
Imports astronomy
Imports Texture
Imports AppConst
Imports Uom

Partial Public Class frmMap

    Inherits DockContent

#Region "ContextMenuStrip"

    ''' <summary>
    ''' Removes whole routes whose route-level selected flag is True; the points of routes that are
    ''' not selected are left untouched even if they are individually selected.
    ''' </summary>
    Private Sub cmnSelDeleteRte_Click(sender As Object, e As EventArgs) Handles cmnSelDeleteRte.Click

        Try

            Me.Cursor = Cursors.WaitCursor

            ' Files are never removed, so the outer loop can run forwards; only the inner
            ' collections shrink.
            For i As Integer = 0 To gGpxs.gpxFileCollection.Count - 1

                ' The loop runs backwards because RemoveAt shifts later items down. With three
                ' routes where indexes 0 and 2 are selected: j=2 removes the last route, j=1 keeps
                ' it, and j=0 removes the first, leaving only the former middle route. A forward
                ' loop would skip the item that moves into the removed slot.
                For j As Integer = gGpxs.gpxFileCollection(i).gpxs.rteCollection.Count - 1 To 0 Step -1

                    ' A selected value of Nothing is treated as not selected, so the item is kept.
                    If Not IsNothing(gGpxs.gpxFileCollection(i).gpxs.rteCollection(j).extensions.rteoptions.selected) Then
                        If gGpxs.gpxFileCollection(i).gpxs.rteCollection(j).extensions.rteoptions.selected Then
                            gGpxs.gpxFileCollection(i).gpxs.rteCollection.RemoveAt(j)
                            ' Marks only the file that actually lost a route, so that file alone
                            ' is flagged as changed.
                            gGpxs.gpxFileCollection(i).flModGpx = True
                        End If
                    End If

                Next

                ' Called for every file, including files that lost nothing, so each file's extent
                ' matches its remaining content.
                SetGpxBounds(gGpxs.gpxFileCollection(i).gpxs)

            Next

            ' Runs once after all files are processed, so a single menu action makes one call
            ' regardless of how many items were removed.
            UndoRedoMemoAction()

        Catch ex As Exception

            ' Any exception during removal is reported through FatalError, and End then stops the
            ' whole application.
            FatalError(New ErrorMessage(ex))
            End

        Finally

            ' Refreshes the GPX status bar and menus. In DrawLayers only the sixth flag is True
            ' here; the toponym, photo and map handlers set the third, fourth and second flags
            ' instead.
            frmMdi.StatusBarGpx()
            frmMdi.SetMenuMdi(True)
            DrawLayers(picImage, False, False, False, False, True, False, False)
            frmMdi.RefreshFileManager()
            Me.Cursor = Cursors.Default

        End Try

    End Sub

    ''' <summary>
    ''' Removes individually selected route points, then drops any route left with no points.
    ''' </summary>
    Private Sub cmnSelDeleteRteWpt_Click(sender As Object, e As EventArgs) Handles cmnSelDeleteRteWpt.Click

        Try

            Me.Cursor = Cursors.WaitCursor

            For i As Integer = 0 To gGpxs.gpxFileCollection.Count - 1

                For j As Integer = gGpxs.gpxFileCollection(i).gpxs.rteCollection.Count - 1 To 0 Step -1

                    ' Points are removed from the end backwards for the same index-shift reason as
                    ' the route loop; removing points does not change route indexes, so j stays
                    ' valid afterwards.
                    For k As Integer = gGpxs.gpxFileCollection(i).gpxs.rteCollection(j).rteptCollection.Count - 1 To 0 Step -1

                        If Not IsNothing(gGpxs.gpxFileCollection(i).gpxs.rteCollection(j).rteptCollection(k).extensions.wptoptions.selected) Then
                            If gGpxs.gpxFileCollection(i).gpxs.rteCollection(j).rteptCollection(k).extensions.wptoptions.selected Then
                                gGpxs.gpxFileCollection(i).gpxs.rteCollection(j).rteptCollection.RemoveAt(k)
                                gGpxs.gpxFileCollection(i).flModGpx = True
                            End If
                        End If

                    Next

                    ' A route that already had zero points before this action is also removed
                    ' here, even though none of its points were selected.
                    If gGpxs.gpxFileCollection(i).gpxs.rteCollection(j).rteptCollection.Count = 0 Then
                        gGpxs.gpxFileCollection(i).gpxs.rteCollection.RemoveAt(j)
                        gGpxs.gpxFileCollection(i).flModGpx = True
                    End If

                Next

                ' Bounds are recomputed after both point and route removal so the file extent
                ' reflects the trimmed geometry.
                SetGpxBounds(gGpxs.gpxFileCollection(i).gpxs)

            Next

            UndoRedoMemoAction()

        Catch ex As Exception

            FatalError(New ErrorMessage(ex))
            End

        Finally

            frmMdi.StatusBarGpx()
            frmMdi.SetMenuMdi(True)
            DrawLayers(picImage, False, False, False, False, True, False, False)
            frmMdi.RefreshFileManager()
            Me.Cursor = Cursors.Default

        End Try

    End Sub

    ''' <summary>
    ''' Removes whole tracks whose track-level selected flag is True, regardless of the selection
    ''' state of their segments or points.
    ''' </summary>
    Private Sub cmnSelDeleteTrk_Click(sender As Object, e As EventArgs) Handles cmnSelDeleteTrk.Click

        Try

            Me.Cursor = Cursors.WaitCursor

            For i As Integer = 0 To gGpxs.gpxFileCollection.Count - 1

                For j As Integer = gGpxs.gpxFileCollection(i).gpxs.trkCollection.Count - 1 To 0 Step -1

                    If Not IsNothing(gGpxs.gpxFileCollection(i).gpxs.trkCollection(j).extensions.trkoptions.selected) Then
                        If gGpxs.gpxFileCollection(i).gpxs.trkCollection(j).extensions.trkoptions.selected Then
                            gGpxs.gpxFileCollection(i).gpxs.trkCollection.RemoveAt(j)
                            ' Setting the flag again for a file that already lost a track has no
                            ' further effect.
                            gGpxs.gpxFileCollection(i).flModGpx = True
                        End If
                    End If

                Next

                SetGpxBounds(gGpxs.gpxFileCollection(i).gpxs)

            Next

            UndoRedoMemoAction()

        Catch ex As Exception

            FatalError(New ErrorMessage(ex))
            End

        Finally

            frmMdi.StatusBarGpx()
            frmMdi.SetMenuMdi(True)
            DrawLayers(picImage, False, False, False, False, True, False, False)
            frmMdi.RefreshFileManager()
            Me.Cursor = Cursors.Default

        End Try

    End Sub

    ''' <summary>
    ''' Removes selected track points and cascades upward: a segment left empty is removed, and a
    ''' track left with no segments is removed. For example, a track with one segment of two points,
    ''' both selected, loses both points, then the segment, then the track itself.
    ''' </summary>
    Private Sub cmnSelDeleteTrkPnt_Click(sender As Object, e As EventArgs) Handles cmnSelDeleteTrkPnt.Click

        Try

            Me.Cursor = Cursors.WaitCursor

            For i As Integer = 0 To gGpxs.gpxFileCollection.Count - 1

                For j As Integer = gGpxs.gpxFileCollection(i).gpxs.trkCollection.Count - 1 To 0 Step -1

                    For k As Integer = gGpxs.gpxFileCollection(i).gpxs.trkCollection(j).ptrksegCollection.Count - 1 To 0 Step -1

                        ' The innermost loop runs backwards, like every loop here that removes
                        ' items, so each RemoveAt leaves the indexes still to be visited
                        ' unchanged.
                        For l As Integer = gGpxs.gpxFileCollection(i).gpxs.trkCollection(j).ptrksegCollection(k).ptrkptCollection.Count - 1 To 0 Step -1

                            If Not IsNothing(gGpxs.gpxFileCollection(i).gpxs.trkCollection(j).ptrksegCollection(k).ptrkptCollection(l).extensions.wptoptions.selected) Then
                                If gGpxs.gpxFileCollection(i).gpxs.trkCollection(j).ptrksegCollection(k).ptrkptCollection(l).extensions.wptoptions.selected Then
                                    gGpxs.gpxFileCollection(i).gpxs.trkCollection(j).ptrksegCollection(k).ptrkptCollection.RemoveAt(l)
                                    gGpxs.gpxFileCollection(i).flModGpx = True
                                End If
                            End If

                        Next

                        ' Segments that were already empty before this action are removed too,
                        ' even with no selected points.
                        If gGpxs.gpxFileCollection(i).gpxs.trkCollection(j).ptrksegCollection(k).ptrkptCollection.Count = 0 Then
                            gGpxs.gpxFileCollection(i).gpxs.trkCollection(j).ptrksegCollection.RemoveAt(k)
                            gGpxs.gpxFileCollection(i).flModGpx = True
                        End If

                    Next

                    ' Checked only after all of the track's segments have been processed, so the
                    ' track goes only when every segment was removed or was already empty.
                    If gGpxs.gpxFileCollection(i).gpxs.trkCollection(j).ptrksegCollection.Count = 0 Then
                        gGpxs.gpxFileCollection(i).gpxs.trkCollection.RemoveAt(j)
                        gGpxs.gpxFileCollection(i).flModGpx = True
                    End If

                Next

                SetGpxBounds(gGpxs.gpxFileCollection(i).gpxs)

            Next

            UndoRedoMemoAction()

        Catch ex As Exception

            FatalError(New ErrorMessage(ex))
            End

        Finally

            frmMdi.StatusBarGpx()
            frmMdi.SetMenuMdi(True)
            DrawLayers(picImage, False, False, False, False, True, False, False)
            frmMdi.RefreshFileManager()
            Me.Cursor = Cursors.Default

        End Try

    End Sub

    ''' <summary>
    ''' Removes selected waypoints, whole selected routes and whole selected tracks in one pass per
    ''' file. Route points and track points are judged only through their parent's selected flag,
    ''' not their own.
    ''' </summary>
    Private Sub cmnSelDeleteGpx_Click(sender As Object, e As EventArgs) Handles cmnSelDeleteGpx.Click

        Try

            Me.Cursor = Cursors.WaitCursor

            For i As Integer = 0 To gGpxs.gpxFileCollection.Count - 1

                ' Waypoints use wptoptions for their selected flag, while routes and tracks below
                ' use rteoptions and trkoptions.
                For j As Integer = gGpxs.gpxFileCollection(i).gpxs.wptCollection.Count - 1 To 0 Step -1

                    If Not IsNothing(gGpxs.gpxFileCollection(i).gpxs.wptCollection(j).extensions.wptoptions.selected) Then
                        If gGpxs.gpxFileCollection(i).gpxs.wptCollection(j).extensions.wptoptions.selected Then
                            gGpxs.gpxFileCollection(i).gpxs.wptCollection.RemoveAt(j)
                            gGpxs.gpxFileCollection(i).flModGpx = True
                        End If
                    End If

                Next

                For j As Integer = gGpxs.gpxFileCollection(i).gpxs.rteCollection.Count - 1 To 0 Step -1

                    If Not IsNothing(gGpxs.gpxFileCollection(i).gpxs.rteCollection(j).extensions.rteoptions.selected) Then
                        If gGpxs.gpxFileCollection(i).gpxs.rteCollection(j).extensions.rteoptions.selected Then
                            gGpxs.gpxFileCollection(i).gpxs.rteCollection.RemoveAt(j)
                            gGpxs.gpxFileCollection(i).flModGpx = True
                        End If
                    End If

                Next

                For j As Integer = gGpxs.gpxFileCollection(i).gpxs.trkCollection.Count - 1 To 0 Step -1

                    If Not IsNothing(gGpxs.gpxFileCollection(i).gpxs.trkCollection(j).extensions.trkoptions.selected) Then
                        If gGpxs.gpxFileCollection(i).gpxs.trkCollection(j).extensions.trkoptions.selected Then
                            gGpxs.gpxFileCollection(i).gpxs.trkCollection.RemoveAt(j)
                            gGpxs.gpxFileCollection(i).flModGpx = True
                        End If
                    End If

                Next

                ' Bounds are recomputed once per file after all three collections have been
                ' trimmed.
                SetGpxBounds(gGpxs.gpxFileCollection(i).gpxs)

            Next

            UndoRedoMemoAction()

        Catch ex As Exception

            FatalError(New ErrorMessage(ex))
            End

        Finally

            frmMdi.StatusBarGpx()
            frmMdi.SetMenuMdi(True)
            DrawLayers(picImage, False, False, False, False, True, False, False)
            frmMdi.RefreshFileManager()
            Me.Cursor = Cursors.Default

        End Try

    End Sub

    ''' <summary>
    ''' Removes selected toponyms from every loaded toponym file. No bounds are recomputed here,
    ''' unlike the GPX handlers.
    ''' </summary>
    Private Sub cmnSelDeleteTop_Click(sender As Object, e As EventArgs) Handles cmnSelDeleteTop.Click

        Try

            Me.Cursor = Cursors.WaitCursor

            For i As Integer = 0 To gToponyms.toponymFileCollection.Count - 1

                For j As Integer = gToponyms.toponymFileCollection(i).toponyms.toponymCollection.Count - 1 To 0 Step -1

                    ' The selected flag sits directly on the toponym, not under an extensions
                    ' block as in the GPX types.
                    If Not IsNothing(gToponyms.toponymFileCollection(i).toponyms.toponymCollection(j).selected) Then
                        If gToponyms.toponymFileCollection(i).toponyms.toponymCollection(j).selected Then
                            gToponyms.toponymFileCollection(i).toponyms.toponymCollection.RemoveAt(j)
                            ' The toponym file's own modified flag is set, separate from the GPX
                            ' and map flags.
                            gToponyms.toponymFileCollection(i).flModTop = True
                        End If
                    End If

                Next

            Next

            UndoRedoMemoAction()

        Catch ex As Exception

            FatalError(New ErrorMessage(ex))
            End

        Finally

            ' Refreshes the toponym status bar rather than the GPX one, and redraws with the third
            ' DrawLayers flag set.
            frmMdi.StatusBarTop()
            frmMdi.SetMenuMdi(True)
            DrawLayers(picImage, False, False, True, False, False, False, False)
            frmMdi.RefreshFileManager()
            Me.Cursor = Cursors.Default

        End Try

    End Sub

    ''' <summary>
    ''' Removes selected photos from every loaded photo file, using the same backward loop as the
    ''' toponym handler.
    ''' </summary>
    Private Sub cmnSelDeletePho_Click(sender As Object, e As EventArgs) Handles cmnSelDeletePho.Click

        Try

            Me.Cursor = Cursors.WaitCursor

            For i As Integer = 0 To gPhotos.photoFileCollection.Count - 1

                For j As Integer = gPhotos.photoFileCollection(i).photos.photoCollection.Count - 1 To 0 Step -1

                    If Not IsNothing(gPhotos.photoFileCollection(i).photos.photoCollection(j).selected) Then
                        If gPhotos.photoFileCollection(i).photos.photoCollection(j).selected Then
                            gPhotos.photoFileCollection(i).photos.photoCollection.RemoveAt(j)
                            ' Only files that actually lost a photo are marked as modified.
                            gPhotos.photoFileCollection(i).flModPho = True
                        End If
                    End If

                Next

            Next

            UndoRedoMemoAction()

        Catch ex As Exception

            FatalError(New ErrorMessage(ex))
            End

        Finally

            ' Refreshes the photo status bar and redraws with the fourth DrawLayers flag set.
            frmMdi.StatusBarPho()
            frmMdi.SetMenuMdi(True)
            DrawLayers(picImage, False, False, False, True, False, False, False)
            frmMdi.RefreshFileManager()
            Me.Cursor = Cursors.Default

        End Try

    End Sub

    ''' <summary>
    ''' Removes selected icons from the current map's single vector icon collection rather than from
    ''' per-file collections. Unlike the GPX, toponym and photo handlers, it does not call
    ''' UndoRedoMemoAction and does not refresh a status bar.
    ''' </summary>
    Private Sub cmnSelDeleteMapIco_Click(sender As Object, e As EventArgs) Handles cmnSelDeleteMapIco.Click

        Try

            Me.Cursor = Cursors.WaitCursor

            For j As Integer = mMap.vect.iconCollection.Count - 1 To 0 Step -1

                If Not IsNothing(mMap.vect.iconCollection(j).selected) Then
                    If mMap.vect.iconCollection(j).selected Then
                        mMap.vect.iconCollection.RemoveAt(j)
                        ' The form-level map flag marks the whole map as changed; there is no
                        ' per-file flag here.
                        mFlModMap = True
                    End If
                End If

            Next

            ' Vector bounds are recomputed even when nothing was removed.
            SetVectBounds(mMap)

        Catch ex As Exception

            FatalError(New ErrorMessage(ex))
            End

        Finally

            ' Map edits redraw with only the second DrawLayers flag set.
            frmMdi.SetMenuMdi(True)
            DrawLayers(picImage, False, True, False, False, False, False, False)
            frmMdi.RefreshFileManager()
            Me.Cursor = Cursors.Default

        End Try

    End Sub

    ''' <summary>
    ''' Same pattern as the icon handler, applied to the map's comment collection.
    ''' </summary>
    Private Sub cmnSelDeleteMapCom_Click(sender As Object, e As EventArgs) Handles cmnSelDeleteMapCom.Click

        Try

            Me.Cursor = Cursors.WaitCursor

            For j As Integer = mMap.vect.commentCollection.Count - 1 To 0 Step -1

                If Not IsNothing(mMap.vect.commentCollection(j).selected) Then
                    If mMap.vect.commentCollection(j).selected Then
                        mMap.vect.commentCollection.RemoveAt(j)
                        mFlModMap = True
                    End If
                End If

            Next

            SetVectBounds(mMap)

        Catch ex As Exception

            FatalError(New ErrorMessage(ex))
            End

        Finally

            frmMdi.SetMenuMdi(True)
            DrawLayers(picImage, False, True, False, False, False, False, False)
            frmMdi.RefreshFileManager()
            Me.Cursor = Cursors.Default

        End Try

    End Sub

    ''' <summary>
    ''' Removes selected single points from every theme of the map. A theme is kept even if all of
    ''' its points are removed.
    ''' </summary>
    Private Sub cmnSelDeletePnt_Click(sender As Object, e As EventArgs) Handles cmnSelDeletePnt.Click

        Try

            Me.Cursor = Cursors.WaitCursor

            ' Themes are never removed, so the outer loop runs forwards over a fixed count.
            For i As Integer = 0 To mMap.vect.themeCollection.Count - 1

                For j As Integer = mMap.vect.themeCollection(i).pointsCollection.Count - 1 To 0 Step -1

                    If Not IsNothing(mMap.vect.themeCollection(i).pointsCollection(j).selected) Then
                        If mMap.vect.themeCollection(i).pointsCollection(j).selected Then
                            mMap.vect.themeCollection(i).pointsCollection.RemoveAt(j)
                            mFlModMap = True
                        End If
                    End If

                Next

            Next

            SetVectBounds(mMap)

        Catch ex As Exception

            FatalError(New ErrorMessage(ex))
            End

        Finally

            frmMdi.SetMenuMdi(True)
            DrawLayers(picImage, False, True, False, False, False, False, False)
            frmMdi.RefreshFileManager()
            Me.Cursor = Cursors.Default

        End Try

    End Sub

    ''' <summary>
    ''' Removes whole multipoints whose own selected flag is True, regardless of the selection state
    ''' of their member points.
    ''' </summary>
    Private Sub cmnSelDeleteMpnt_Click(sender As Object, e As EventArgs) Handles cmnSelDeleteMpnt.Click

        Try

            Me.Cursor = Cursors.WaitCursor

            For i As Integer = 0 To mMap.vect.themeCollection.Count - 1

                For j As Integer = mMap.vect.themeCollection(i).multiPointsCollection.Count - 1 To 0 Step -1

                    If Not IsNothing(mMap.vect.themeCollection(i).multiPointsCollection(j).selected) Then
                        If mMap.vect.themeCollection(i).multiPointsCollection(j).selected Then
                            mMap.vect.themeCollection(i).multiPointsCollection.RemoveAt(j)
                            mFlModMap = True
                        End If
                    End If

                Next

            Next

            SetVectBounds(mMap)

        Catch ex As Exception

            FatalError(New ErrorMessage(ex))
            End

        Finally

            frmMdi.SetMenuMdi(True)
            DrawLayers(picImage, False, True, False, False, False, False, False)
            frmMdi.RefreshFileManager()
            Me.Cursor = Cursors.Default

        End Try

    End Sub

    ''' <summary>
    ''' Removes selected member points from each multipoint, then drops any multipoint left with no
    ''' points.
    ''' </summary>
    Private Sub cmnSelDeleteMpntPnt_Click(sender As Object, e As EventArgs) Handles cmnSelDeleteMpntPnt.Click

        Try

            Me.Cursor = Cursors.WaitCursor

            For i As Integer = 0 To mMap.vect.themeCollection.Count - 1

                For j As Integer = mMap.vect.themeCollection(i).multiPointsCollection.Count - 1 To 0 Step -1

                    For k As Integer = mMap.vect.themeCollection(i).multiPointsCollection(j).pointsCollection.Count - 1 To 0 Step -1

                        If Not IsNothing(mMap.vect.themeCollection(i).multiPointsCollection(j).pointsCollection(k).selected) Then
                            If mMap.vect.themeCollection(i).multiPointsCollection(j).pointsCollection(k).selected Then
                                mMap.vect.themeCollection(i).multiPointsCollection(j).pointsCollection.RemoveAt(k)
                                mFlModMap = True
                            End If
                        End If

                    Next

                    ' A multipoint that was already empty before this action is also removed here,
                    ' whether or not anything was selected.
                    If mMap.vect.themeCollection(i).multiPointsCollection(j).pointsCollection.Count = 0 Then
                        mMap.vect.themeCollection(i).multiPointsCollection.RemoveAt(j)
                        mFlModMap = True
                    End If

                Next

            Next

            ' Bounds are recomputed after the per-point and per-multipoint removals so the map
            ' extent matches what remains.
            SetVectBounds(mMap)

        Catch ex As Exception

            FatalError(New ErrorMessage(ex))
            End

        Finally

            frmMdi.SetMenuMdi(True)
            DrawLayers(picImage, False, True, False, False, False, False, False)
            frmMdi.RefreshFileManager()
            Me.Cursor = Cursors.Default

        End Try

    End Sub

#End Region ' ContextMenuStrip

End Class
