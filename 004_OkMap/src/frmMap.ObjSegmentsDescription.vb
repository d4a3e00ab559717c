' Handles menu commands on the map form that act on the annotation whose position in
' mAnnotationsCurrent is carried in the clicked item's Tag. Two commands split a trackpoint's
' segment or whole track in two, and one fills a waypoint, toponym or photo text from reverse
' geocoding of its coordinates. Each handler reads indexF and index1 to index3 from the annotation
' and edits the shared App.gGpxs, App.gToponyms or App.gPhotos collections in place. It then sets
' that file's modified flag and redraws the map. The split commands also recompute GPX bounds and
' record an undo step through UndoRedoMemoAction, and any exception goes to App.FatalError
' followed by End.
Imports WeifenLuo.WinFormsUI.Docking
Imports Cartography
Imports WinForm

Partial Public Class frmMap
    Inherits DockContent

    ''' <summary>
    ''' Splits segment index2 of track index1 at trackpoint index3. The earlier points become a new
    ''' segment just before the original, which keeps the point at index3 and all later points.
    ''' Example: a 10-point segment split at index3 = 4 gives a new segment with points 0-3 and an
    ''' original with points 4-9.
    ''' </summary>
    Private Sub cmnObjNewSegmentSubItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

        Try

            ' The Tag holds the annotation's position in mAnnotationsCurrent, and mIndAnnCur is a
            ' form field, so the current annotation changes for the whole form.
            mIndAnnCur = CType(CType(sender, ToolStripItem).Tag, Integer)

            ' Only trackpoint annotations are handled; other types change nothing, though the
            ' Finally block still refreshes the status bar, menu and map.
            Select Case mAnnotationsCurrent(mIndAnnCur).type

                Case AnnotationType.trackpoint

                    ' Both indexes at zero means the first point of the track's first segment, so
                    ' there is nothing before it to split off.
                    If mAnnotationsCurrent(mIndAnnCur).index2 = 0 And mAnnotationsCurrent(mIndAnnCur).index3 = 0 Then

                        MessageBox.Show(My.Resources.Messages.BeginTrack, Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
                        Exit Sub

                    End If

                    ' A point at index3 = 0 starts a later segment, and splitting there would
                    ' leave the new segment with no points.
                    If mAnnotationsCurrent(mIndAnnCur).index3 = 0 Then

                        MessageBox.Show(My.Resources.Messages.BeginTrackSeg, Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
                        Exit Sub

                    End If

                    ' FARE UN NUOVO SEGMENTO CON IL SEGMENTO INTERO

                    Dim segmento As XsdGpx.trksegType = ObjectCopy(App.gGpxs.gpxFileCollection(mAnnotationsCurrent(mIndAnnCur).indexF).gpxs.trkCollection(mAnnotationsCurrent(mIndAnnCur).index1).trksegCollection(mAnnotationsCurrent(mIndAnnCur).index2))
                    ' Inserting the ObjectCopy result at index2 pushes the original segment to
                    ' index2 + 1, so the loops below trim the copy at index2 and the original at
                    ' index2 + 1.
                    App.gGpxs.gpxFileCollection(mAnnotationsCurrent(mIndAnnCur).indexF).gpxs.trkCollection(mAnnotationsCurrent(mIndAnnCur).index1).trksegCollection.Insert(mAnnotationsCurrent(mIndAnnCur).index2, segmento)

                    ' CANCELLARE TUTTI I TRACKPOINT DA INDEX3 ALLA FINE

                    For n As Integer = mAnnotationsCurrent(mIndAnnCur).index3 To App.gGpxs.gpxFileCollection(mAnnotationsCurrent(mIndAnnCur).indexF).gpxs.trkCollection(mAnnotationsCurrent(mIndAnnCur).index1).trksegCollection(mAnnotationsCurrent(mIndAnnCur).index2).trkptCollection.Count - 1

                        ' The For bound is evaluated once, so this removes Count - index3 points,
                        ' each time at index3. Points 0 to index3 - 1 remain in the segment at
                        ' index2.
                        App.gGpxs.gpxFileCollection(mAnnotationsCurrent(mIndAnnCur).indexF).gpxs.trkCollection(mAnnotationsCurrent(mIndAnnCur).index1).trksegCollection(mAnnotationsCurrent(mIndAnnCur).index2).trkptCollection.RemoveAt(mAnnotationsCurrent(mIndAnnCur).index3)

                    Next

                    ' CANCELLARE TUTTI I TRACKPOINT DALL'INIZIO FINO A INDEX3

                    For n As Integer = 0 To mAnnotationsCurrent(mIndAnnCur).index3 - 1

                        ' Removing at position 0 index3 times strips from the segment now at
                        ' index2 + 1 the points the new segment already holds.
                        App.gGpxs.gpxFileCollection(mAnnotationsCurrent(mIndAnnCur).indexF).gpxs.trkCollection(mAnnotationsCurrent(mIndAnnCur).index1).trksegCollection(mAnnotationsCurrent(mIndAnnCur).index2 + 1).trkptCollection.RemoveAt(0)

                    Next

                    ' Bounds are recomputed only after both segments are final. The file is then
                    ' flagged modified and the new state is recorded for undo.
                    Cartography.FunctionsGpx.SetGpxBounds(App.gGpxs.gpxFileCollection(mAnnotationsCurrent(mIndAnnCur).indexF).gpxs)
                    App.gGpxs.gpxFileCollection(mAnnotationsCurrent(mIndAnnCur).indexF).flModGpx = True

                    UndoRedoMemoAction()

            End Select

        Catch ex As Exception

            ' End stops the application after the error is reported.
            App.FatalError(New ErrorMessage(ex))
            End

        Finally


            ' The refresh runs on the early Exit Sub paths too, so the status bar, MDI menu, map
            ' layers and file manager are refreshed even when nothing changed.
            frmMdi.StatusBarGpx()
            frmMdi.SetMenuMdi(True)
            DrawLayers(picImage, False, False, False, False, True, False, False)
            frmMdi.RefreshFileManager()

        End Try

    End Sub
    ''' <summary>
    ''' Splits track index1 into two tracks at point index3 of segment index2. A copy placed after
    ''' the original keeps everything up to and including that point, and the original keeps that
    ''' point and everything after it, so the split point is in both. Example: with segments of 5
    ''' and 8 points, indexSeg = 1 and indexPnt = 3, the copy keeps all 5 points plus points 0-3 of
    ''' the second segment, and the original keeps points 3-7.
    ''' </summary>
    Private Sub cmnObjDivideTrackSubItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

        Try

            mIndAnnCur = CType(CType(sender, ToolStripItem).Tag, Integer)

            Select Case mAnnotationsCurrent(mIndAnnCur).type

                Case AnnotationType.trackpoint

                    Dim indexF As Integer = mAnnotationsCurrent(mIndAnnCur).indexF
                    Dim indexTrk As Integer = mAnnotationsCurrent(mIndAnnCur).index1
                    Dim indexSeg As Integer = mAnnotationsCurrent(mIndAnnCur).index2
                    Dim indexPnt As Integer = mAnnotationsCurrent(mIndAnnCur).index3

                    ' FARE UNA NUOVA TRACCIA CON IL SEGMENTO INTERO
                    Dim track As XsdGpx.trkType = ObjectCopy(App.gGpxs.gpxFileCollection(indexF).gpxs.trkCollection(indexTrk))
                    ' The new track's name gets an "N." prefix and is passed through TruncateTrim
                    ' with the preferred maximum track name length.
                    track.name = TruncateTrim("N." & track.name, App.gPreferences.track.nameMaxLen)
                    ' From here the original stays at indexTrk and the copy sits at indexTrk + 1,
                    ' which is how every following line addresses them.
                    App.gGpxs.gpxFileCollection(indexF).gpxs.trkCollection.Insert(indexTrk + 1, track)

                    ' CANCELLARE TUTTI I SEGMENTI TRACCIA CHE SEGUONO SegIndex 

                    For s As Integer = indexSeg + 1 To App.gGpxs.gpxFileCollection(indexF).gpxs.trkCollection(indexTrk + 1).trksegCollection.Count - 1
                        ' Trimming the copy: segments after indexSeg are removed one by one at
                        ' indexSeg + 1, and then the points after indexPnt are removed from
                        ' segment indexSeg.
                        App.gGpxs.gpxFileCollection(indexF).gpxs.trkCollection(indexTrk + 1).trksegCollection.RemoveAt(indexSeg + 1)
                    Next

                    ' CANCELLARE TUTTI I PUNTI TRACCIA CHE SEGUONO PntIndex
                    For s As Integer = indexPnt + 1 To App.gGpxs.gpxFileCollection(indexF).gpxs.trkCollection(indexTrk + 1).trksegCollection(indexSeg).trkptCollection.Count - 1
                        App.gGpxs.gpxFileCollection(indexF).gpxs.trkCollection(indexTrk + 1).trksegCollection(indexSeg).trkptCollection.RemoveAt(indexPnt + 1)
                    Next

                    ' CANCELLARE TUTTI I SEGMENTI TRACCIA CHE PRECEDONO SegIndex 
                    For s As Integer = 0 To indexSeg - 1
                        ' Trimming the original: removing at 0 indexSeg times makes the split
                        ' segment its first. This is why the point loop below addresses segment 0
                        ' rather than indexSeg.
                        App.gGpxs.gpxFileCollection(indexF).gpxs.trkCollection(indexTrk).trksegCollection.RemoveAt(0)
                    Next

                    ' CANCELLARE TUTTI I PUNTI TRACCIA CHE PRECEDONO PntIndex
                    For s As Integer = 0 To indexPnt - 1
                        App.gGpxs.gpxFileCollection(indexF).gpxs.trkCollection(indexTrk).trksegCollection(0).trkptCollection.RemoveAt(0)
                    Next

                    ' If the copy's split segment has no points left, it is dropped rather than
                    ' kept empty.
                    If App.gGpxs.gpxFileCollection(indexF).gpxs.trkCollection(indexTrk + 1).trksegCollection(indexSeg).trkptCollection.Count = 0 Then
                        App.gGpxs.gpxFileCollection(indexF).gpxs.trkCollection(indexTrk + 1).trksegCollection.RemoveAt(indexSeg)
                    End If

                    Cartography.FunctionsGpx.SetGpxBounds(App.gGpxs.gpxFileCollection(indexF).gpxs)
                    App.gGpxs.gpxFileCollection(indexF).flModGpx = True

                    UndoRedoMemoAction()

            End Select

        Catch ex As Exception

            App.FatalError(New ErrorMessage(ex))
            End

        Finally


            frmMdi.StatusBarGpx()
            frmMdi.SetMenuMdi(True)
            DrawLayers(picImage, False, False, False, False, True, False, False)
            frmMdi.RefreshFileManager()

        End Try

    End Sub
    ''' <summary>
    ''' Fills a text field from reverse geocoding the item's longitude and latitude: desc for
    ''' waypoints, type1 for toponyms, title for photos. Unlike the split commands, it records no
    ''' undo step and has no Finally block, so the map is redrawn only after a successful update.
    ''' </summary>
    Private Sub cmnObjSetDescriptionSubItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

        Try

            mIndAnnCur = CType(CType(sender, ToolStripItem).Tag, Integer)

            Select Case mAnnotationsCurrent(mIndAnnCur).type

                Case AnnotationType.waypoint

                    Dim ptLon As Double = Convert.ToDouble(App.gGpxs.gpxFileCollection(mAnnotationsCurrent(mIndAnnCur).indexF).gpxs.wptCollection(mAnnotationsCurrent(mIndAnnCur).index1).lon)
                    Dim ptLat As Double = Convert.ToDouble(App.gGpxs.gpxFileCollection(mAnnotationsCurrent(mIndAnnCur).indexF).gpxs.wptCollection(mAnnotationsCurrent(mIndAnnCur).index1).lat)
                    Dim resultIG As FunctionsGeo.InverseGeocodingOutput = FunctionsGeo.InverseGeocoding(ptLon, ptLat, App.gPreferences.proxy.host, App.gPreferences.proxy.port, App.gPreferences.proxy.userName, App.gPreferences.proxy.password)

                    If Not String.IsNullOrEmpty(resultIG.ErrorText) Then

                        Cursor = Cursors.Default

                        MessageBox.Show(resultIG.ErrorText, Text, MessageBoxButtons.OK, MessageBoxIcon.Information)

                        Exit Sub

                    End If

                    ' An existing description is overwritten only after the user confirms, and the
                    ' dialog defaults to No, so pressing Enter keeps it.
                    If App.gGpxs.gpxFileCollection(mAnnotationsCurrent(mIndAnnCur).indexF).gpxs.wptCollection(mAnnotationsCurrent(mIndAnnCur).index1).desc <> "" Then

                        If MessageBox.Show(My.Resources.Messages.ReplaceExistingDescription, Text, MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) <> DialogResult.Yes Then

                            Exit Sub

                        End If

                    End If

                    App.gGpxs.gpxFileCollection(mAnnotationsCurrent(mIndAnnCur).indexF).gpxs.wptCollection(mAnnotationsCurrent(mIndAnnCur).index1).desc = resultIG.PlaceText
                    App.gGpxs.gpxFileCollection(mAnnotationsCurrent(mIndAnnCur).indexF).flModGpx = True

                    ' Only the fifth layer flag is set, the same one the track split commands
                    ' redraw with.
                    DrawLayers(picImage, False, False, False, False, True, False, False)

                Case AnnotationType.toponym

                    Dim ptLon As Double = Convert.ToDouble(App.gToponyms.toponymFileCollection(mAnnotationsCurrent(mIndAnnCur).indexF).toponyms.toponymCollection(mAnnotationsCurrent(mIndAnnCur).index1).lon)
                    Dim ptLat As Double = Convert.ToDouble(App.gToponyms.toponymFileCollection(mAnnotationsCurrent(mIndAnnCur).indexF).toponyms.toponymCollection(mAnnotationsCurrent(mIndAnnCur).index1).lat)
                    Dim resultIG As FunctionsGeo.InverseGeocodingOutput = FunctionsGeo.InverseGeocoding(ptLon, ptLat, App.gPreferences.proxy.host, App.gPreferences.proxy.port, App.gPreferences.proxy.userName, App.gPreferences.proxy.password)

                    If Not String.IsNullOrEmpty(resultIG.ErrorText) Then

                        Cursor = Cursors.Default

                        MessageBox.Show(resultIG.ErrorText, Text, MessageBoxButtons.OK, MessageBoxIcon.Information)

                        Exit Sub

                    End If

                    ' For toponyms the place text goes into type1, and the same confirmation
                    ' guards a value that is not empty.
                    If App.gToponyms.toponymFileCollection(mAnnotationsCurrent(mIndAnnCur).indexF).toponyms.toponymCollection(mAnnotationsCurrent(mIndAnnCur).index1).type1 <> "" Then

                        If MessageBox.Show(My.Resources.Messages.ReplaceExistingDescription, Text, MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) <> DialogResult.Yes Then

                            Exit Sub

                        End If

                    End If

                    App.gToponyms.toponymFileCollection(mAnnotationsCurrent(mIndAnnCur).indexF).toponyms.toponymCollection(mAnnotationsCurrent(mIndAnnCur).index1).type1 = resultIG.PlaceText
                    App.gToponyms.toponymFileCollection(mAnnotationsCurrent(mIndAnnCur).indexF).flModTop = True

                    ' The toponym change is flagged through flModTop and redrawn with the third
                    ' layer flag instead of the fifth.
                    DrawLayers(picImage, False, False, True, False, False, False, False)

                Case AnnotationType.photo

                    Dim ptLon As Double = Convert.ToDouble(App.gPhotos.photoFileCollection(mAnnotationsCurrent(mIndAnnCur).indexF).photos.photoCollection(mAnnotationsCurrent(mIndAnnCur).index1).lon)
                    Dim ptLat As Double = Convert.ToDouble(App.gPhotos.photoFileCollection(mAnnotationsCurrent(mIndAnnCur).indexF).photos.photoCollection(mAnnotationsCurrent(mIndAnnCur).index1).lat)
                    Dim resultIG As FunctionsGeo.InverseGeocodingOutput = FunctionsGeo.InverseGeocoding(ptLon, ptLat, App.gPreferences.proxy.host, App.gPreferences.proxy.port, App.gPreferences.proxy.userName, App.gPreferences.proxy.password)

                    If Not String.IsNullOrEmpty(resultIG.ErrorText) Then

                        Cursor = Cursors.Default

                        MessageBox.Show(resultIG.ErrorText, Text, MessageBoxButtons.OK, MessageBoxIcon.Information)

                        Exit Sub

                    End If

                    ' Photos take the place text as their title, guarded by the same confirmation.
                    If App.gPhotos.photoFileCollection(mAnnotationsCurrent(mIndAnnCur).indexF).photos.photoCollection(mAnnotationsCurrent(mIndAnnCur).index1).title <> "" Then

                        If MessageBox.Show(My.Resources.Messages.ReplaceExistingDescription, Text, MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) <> DialogResult.Yes Then

                            Exit Sub

                        End If

                    End If

                    App.gPhotos.photoFileCollection(mAnnotationsCurrent(mIndAnnCur).indexF).photos.photoCollection(mAnnotationsCurrent(mIndAnnCur).index1).title = resultIG.PlaceText
                    ' flModPho marks the photo file modified, and the redraw below sets the fourth
                    ' layer flag.
                    App.gPhotos.photoFileCollection(mAnnotationsCurrent(mIndAnnCur).indexF).flModPho = True

                    DrawLayers(picImage, False, False, False, True, False, False, False)

            End Select

        Catch ex As Exception

            ' Any failure in this handler, such as a bad index or a coordinate that cannot be
            ' converted, is reported and then the program ends.
            App.FatalError(New ErrorMessage(ex))
            End

        End Try

    End Sub

End Class
