' Handles the map form's object context-menu items: deleting an annotated object, opening
' statistics or graphs for a track, exporting a route or track to CSV, and centering the map on
' where a route or track begins. Every handler reads the clicked menu item's Tag as an index into
' mAnnotationsCurrent and keeps it in mIndAnnCur. That entry supplies the object type, the source
' file index (indexF) and up to four nested indices (index1 to index4). Those indices lead into
' the GPX, toponym or photo file collections held by App, into the map's vector data in mMap, or
' into the routing list on frmMdi. Any unexpected exception goes to App.FatalError and the
' application ends.
Imports Cartography
Imports WinForm

Partial Public Class frmMap
    Inherits WeifenLuo.WinFormsUI.Docking.DockContent

#Region "Fields Map"
#End Region

#Region "Private fields"
    'da cmnObj
#End Region


    ''' <summary>
    ''' Deletes the object that an annotation points to. A deleted sub-element can leave its
    ''' container empty or too small, and the code then removes that container level by level. The
    ''' code then recomputes bounds where the data kind has them, sets the owning file's or the
    ''' map's modified flag, and redraws only the affected layer.
    ''' </summary>
    Private Sub cmnObjDeleteSubItem_Click(
        ByVal sender As Object, ByVal e As EventArgs
        )
        ' The Tag of the clicked ToolStripItem must hold the Integer position of the annotation in
        ' mAnnotationsCurrent. The value stays in the form field mIndAnnCur, so every lookup below
        ' and any later code reading that field use the same entry.
        Try
            ' elimina oggetto
            mIndAnnCur = CType(
                CType(sender, ToolStripItem).Tag, Integer
                )
            ' The GPX, toponym and photo branches use indexF to pick a file from App's collections
            ' and index1 onward to walk inside it. The map branches ignore indexF and start from
            ' mMap.vect, where index1 is the theme for themed geometry and the collection position
            ' for icons and comments.
            Select Case mAnnotationsCurrent.Item(mIndAnnCur).type
                Case AnnotationType.waypoint
                    ' ArrayList.RemoveAt shifts later items down by one. Example: removing
                    ' waypoint 2 of 5 leaves the former waypoints 3 and 4 at positions 2 and 3.
                    DirectCast(
                        DirectCast(
                            App.gGpxs.gpxFileCollection.Item(
                                mAnnotationsCurrent(mIndAnnCur).indexF
                                ).gpxs, XsdGpx.gpxType
                            ).wptCollection, ArrayList
                        ).RemoveAt(mAnnotationsCurrent(mIndAnnCur).index1)
                    ' Bounds are recomputed after the removal so they describe only the content
                    ' that is still in the file.
                    Cartography.FunctionsGpx.SetGpxBounds(
                        App.gGpxs.gpxFileCollection.Item(
                            mAnnotationsCurrent(mIndAnnCur).indexF
                            ).gpxs
                        )
                    ' Marks this particular GPX file as changed. Other loaded files keep their own
                    ' flags.
                    App.gGpxs.gpxFileCollection.Item(
                        mAnnotationsCurrent(mIndAnnCur).indexF
                        ).flModGpx = True
                    ' An undo/redo step is recorded after the GPX edit. The GPX, toponym and photo
                    ' branches call this, but the map-vector and routing branches do not.
                    FunctionsGpx.UndoRedoMemoAction()
                    ' Every GPX branch redraws with only the fifth flag set. The toponym, photo,
                    ' map and routing branches each set a different single flag.
                    DrawLayers(Me.picImage, False, False, False, False, True, False, False)
                ' Removes a whole route (index1) and then follows the same sequence as a waypoint:
                ' bounds, modified flag, undo step and redraw.
                Case AnnotationType.route
                    DirectCast(
                        DirectCast(
                            App.gGpxs.gpxFileCollection.Item(
                                mAnnotationsCurrent(mIndAnnCur).indexF
                                ).gpxs, XsdGpx.gpxType
                            ).rteCollection, ArrayList
                        ).RemoveAt(mAnnotationsCurrent(mIndAnnCur).index1)
                    Cartography.FunctionsGpx.SetGpxBounds(
                        App.gGpxs.gpxFileCollection.Item(
                            mAnnotationsCurrent(mIndAnnCur).indexF
                            ).gpxs
                        )
                    App.gGpxs.gpxFileCollection.Item(
                        mAnnotationsCurrent(mIndAnnCur).indexF
                        ).flModGpx = True
                    FunctionsGpx.UndoRedoMemoAction()
                    DrawLayers(Me.picImage, False, False, False, False, True, False, False)
                ' Removes point index2 from route index1. The route itself is then deleted when
                ' its prteptCollection has no items left. Example: deleting the only point of a
                ' route removes the route.
                Case AnnotationType.routewaypoint
                    DirectCast(
                        DirectCast(
                            DirectCast(
                                App.gGpxs.gpxFileCollection.Item(
                                    mAnnotationsCurrent(mIndAnnCur).indexF
                                    ).gpxs, XsdGpx.gpxType
                                ).rteCollection.Item(mAnnotationsCurrent(mIndAnnCur).index1), XsdGpx.rteType
                            ).rteptCollection, ArrayList
                        ).RemoveAt(mAnnotationsCurrent(mIndAnnCur).index2)
                    ' se la relativa lista delle waypoint/punti extra è vuota viene eliminato l'oggetto intero
                    If DirectCast(
                        DirectCast(
                            DirectCast(
                                App.gGpxs.gpxFileCollection.Item(
                                    mAnnotationsCurrent(mIndAnnCur).indexF
                                    ).gpxs, XsdGpx.gpxType
                                ).rteCollection.Item(mAnnotationsCurrent(mIndAnnCur).index1), XsdGpx.rteType
                            ).prteptCollection, ArrayList
                        ).Count = 0 Then
                        ' index1 still addresses the same route here, because the route collection
                        ' has not changed since the point was removed.
                        DirectCast(
                            DirectCast(
                                App.gGpxs.gpxFileCollection.Item(
                                    mAnnotationsCurrent(mIndAnnCur).indexF
                                    ).gpxs, XsdGpx.gpxType
                                ).rteCollection, ArrayList
                            ).RemoveAt(mAnnotationsCurrent(mIndAnnCur).index1)
                    End If
                    ' Bounds come after both possible removals, so an emptied route no longer
                    ' counts.
                    Cartography.FunctionsGpx.SetGpxBounds(
                        App.gGpxs.gpxFileCollection.Item(
                            mAnnotationsCurrent(mIndAnnCur).indexF
                            ).gpxs
                        )
                    App.gGpxs.gpxFileCollection.Item(
                        mAnnotationsCurrent(mIndAnnCur).indexF
                        ).flModGpx = True
                    FunctionsGpx.UndoRedoMemoAction()
                    DrawLayers(Me.picImage, False, False, False, False, True, False, False)
                ' Removes track index1 with all of its segments.
                Case AnnotationType.track
                    DirectCast(
                        DirectCast(
                            App.gGpxs.gpxFileCollection.Item(
                                mAnnotationsCurrent(mIndAnnCur).indexF
                                ).gpxs, XsdGpx.gpxType
                            ).trkCollection, ArrayList
                        ).RemoveAt(mAnnotationsCurrent(mIndAnnCur).index1)
                    Cartography.FunctionsGpx.SetGpxBounds(
                        App.gGpxs.gpxFileCollection.Item(
                            mAnnotationsCurrent(mIndAnnCur).indexF
                            ).gpxs
                        )
                    App.gGpxs.gpxFileCollection.Item(
                        mAnnotationsCurrent(mIndAnnCur).indexF
                        ).flModGpx = True
                    FunctionsGpx.UndoRedoMemoAction()
                    DrawLayers(Me.picImage, False, False, False, False, True, False, False)
                ' Uses a three-level path: track index1, segment index2, point index3. After the
                ' point is removed, an empty segment is dropped, and then the track is dropped if
                ' it has no segments left.
                Case AnnotationType.trackpoint
                    DirectCast(
                        DirectCast(
                            DirectCast(
                                App.gGpxs.gpxFileCollection.Item(
                                    mAnnotationsCurrent(mIndAnnCur).indexF
                                    ).gpxs, XsdGpx.gpxType
                                ).trkCollection.Item(mAnnotationsCurrent(mIndAnnCur).index1), XsdGpx.trkType
                            ).trksegCollection.Item(mAnnotationsCurrent(mIndAnnCur).index2).trkptCollection, ArrayList
                        ).RemoveAt(mAnnotationsCurrent(mIndAnnCur).index3)
                    ' se la relativa lista delle waypoint/punti extra è vuota viene eliminato l'oggetto intero
                    If DirectCast(
                        DirectCast(
                            DirectCast(
                                App.gGpxs.gpxFileCollection.Item(
                                    mAnnotationsCurrent(mIndAnnCur).indexF
                                    ).gpxs, XsdGpx.gpxType
                                ).trkCollection.Item(mAnnotationsCurrent(mIndAnnCur).index1), XsdGpx.trkType
                            ).trksegCollection.Item(mAnnotationsCurrent(mIndAnnCur).index2).trkptCollection, ArrayList
                        ).Count = 0 Then
                        ' Removes segment index2 from the track. This is still the segment whose
                        ' point was just deleted.
                        DirectCast(
                            DirectCast(
                                DirectCast(
                                    App.gGpxs.gpxFileCollection.Item(
                                        mAnnotationsCurrent(mIndAnnCur).indexF
                                        ).gpxs, XsdGpx.gpxType
                                    ).trkCollection.Item(mAnnotationsCurrent(mIndAnnCur).index1), XsdGpx.trkType
                                ).trksegCollection, ArrayList
                            ).RemoveAt(mAnnotationsCurrent(mIndAnnCur).index2)
                    End If
                    ' This check runs whether or not a segment was removed. Example: a track with
                    ' one segment holding one point loses the point, then the segment (its count
                    ' is 0), then the track itself.
                    If DirectCast(
                        DirectCast(
                            DirectCast(
                                App.gGpxs.gpxFileCollection.Item(
                                    mAnnotationsCurrent(mIndAnnCur).indexF
                                    ).gpxs, XsdGpx.gpxType
                                ).trkCollection.Item(mAnnotationsCurrent(mIndAnnCur).index1), XsdGpx.trkType
                            ).ptrksegCollection, ArrayList
                        ).Count = 0 Then
                        DirectCast(
                            DirectCast(
                                App.gGpxs.gpxFileCollection.Item(
                                    mAnnotationsCurrent(mIndAnnCur).indexF
                                    ).gpxs, XsdGpx.gpxType
                                ).trkCollection, ArrayList
                            ).RemoveAt(mAnnotationsCurrent(mIndAnnCur).index1)
                    End If
                    ' Recomputed once, after every removal in the cascade has been done.
                    Cartography.FunctionsGpx.SetGpxBounds(
                        App.gGpxs.gpxFileCollection.Item(
                            mAnnotationsCurrent(mIndAnnCur).indexF
                            ).gpxs
                        )
                    App.gGpxs.gpxFileCollection.Item(
                        mAnnotationsCurrent(mIndAnnCur).indexF
                        ).flModGpx = True
                    FunctionsGpx.UndoRedoMemoAction()
                    DrawLayers(Me.picImage, False, False, False, False, True, False, False)
                ' Toponyms live in App.gToponyms and are addressed by file indexF and position
                ' index1. No bounds recomputation follows, and the toponym file gets its own
                ' flModTop flag.
                Case AnnotationType.toponym
                    DirectCast(
                        DirectCast(
                            App.gToponyms.toponymFileCollection.Item(
                                mAnnotationsCurrent(mIndAnnCur).indexF
                                ).toponyms, XsdToponyms.toponymsType
                            ).toponymCollection, ArrayList
                        ).RemoveAt(mAnnotationsCurrent(mIndAnnCur).index1)
                    ' Marks the toponym file as modified.
                    App.gToponyms.toponymFileCollection.Item(
                        mAnnotationsCurrent(mIndAnnCur).indexF
                        ).flModTop = True
                    FunctionsGpx.UndoRedoMemoAction()
                    DrawLayers(Me.picImage, False, False, True, False, False, False, False)
                ' Photos follow the same pattern as toponyms: remove from file indexF at index1,
                ' set flModPho, record undo, then redraw with the fourth flag.
                Case AnnotationType.photo
                    DirectCast(
                        DirectCast(
                            App.gPhotos.photoFileCollection.Item(
                                mAnnotationsCurrent(mIndAnnCur).indexF
                                ).photos, XsdPhotos.photosType
                            ).photoCollection, ArrayList
                        ).RemoveAt(mAnnotationsCurrent(mIndAnnCur).index1)
                    App.gPhotos.photoFileCollection.Item(
                        mAnnotationsCurrent(mIndAnnCur).indexF
                        ).flModPho = True
                    FunctionsGpx.UndoRedoMemoAction()
                    DrawLayers(Me.picImage, False, False, False, True, False, False, False)
                ' Icons belong to the map (mMap.vect) rather than to a loaded file. After the
                ' removal, the map's vector bounds are recomputed and mFlModMap is set instead of
                ' a per-file flag.
                Case AnnotationType.icon
                    DirectCast(
                        DirectCast(
                            mMap, XsdMap.mapType
                            ).vect.iconCollection, ArrayList
                        ).RemoveAt(mAnnotationsCurrent(mIndAnnCur).index1)
                    ' Runs after the removal so the vector bounds no longer include the deleted
                    ' icon.
                    Cartography.FunctionsVect.SetVectBounds(mMap)
                    ' Marks the map document as changed.
                    mFlModMap = True
                    ' Every map-vector branch redraws with only the second flag set.
                    DrawLayers(Me.picImage, False, True, False, False, False, False, False)
                ' Comments are removed from mMap.vect at index1, just like icons.
                Case AnnotationType.comment
                    DirectCast(
                        DirectCast(
                            mMap, XsdMap.mapType
                            ).vect.commentCollection, ArrayList
                        ).RemoveAt(mAnnotationsCurrent(mIndAnnCur).index1)
                    Cartography.FunctionsVect.SetVectBounds(mMap)
                    mFlModMap = True
                    DrawLayers(Me.picImage, False, True, False, False, False, False, False)
                ' Removes point index2 from theme index1. Its container is the theme itself, so no
                ' cascade follows.
                Case AnnotationType.point
                    DirectCast(
                        DirectCast(
                            mMap, XsdMap.mapType
                            ).vect.themeCollection(mAnnotationsCurrent(mIndAnnCur).index1).pointsCollection, ArrayList
                        ).RemoveAt(mAnnotationsCurrent(mIndAnnCur).index2)
                    Cartography.FunctionsVect.SetVectBounds(mMap)
                    mFlModMap = True
                    DrawLayers(Me.picImage, False, True, False, False, False, False, False)
                ' Removes the whole multipoint index2 of theme index1.
                Case AnnotationType.multipoint
                    DirectCast(
                        DirectCast(
                            mMap, XsdMap.mapType
                            ).vect.themeCollection(mAnnotationsCurrent(mIndAnnCur).index1).multiPointsCollection, ArrayList
                        ).RemoveAt(mAnnotationsCurrent(mIndAnnCur).index2)
                    Cartography.FunctionsVect.SetVectBounds(mMap)
                    mFlModMap = True
                    DrawLayers(Me.picImage, False, True, False, False, False, False, False)
                ' Removes point index3 of multipoint index2 in theme index1. The multipoint is
                ' dropped once it has no points.
                Case AnnotationType.multipointpoint
                    DirectCast(
                        DirectCast(
                            mMap, XsdMap.mapType
                            ).vect.themeCollection(mAnnotationsCurrent(mIndAnnCur).index1).multiPointsCollection.Item(mAnnotationsCurrent(mIndAnnCur).index2).pointsCollection, ArrayList
                        ).RemoveAt(mAnnotationsCurrent(mIndAnnCur).index3)
                    If DirectCast(
                        DirectCast(
                            mMap, XsdMap.mapType
                            ).vect.themeCollection(mAnnotationsCurrent(mIndAnnCur).index1).multiPointsCollection.Item(mAnnotationsCurrent(mIndAnnCur).index2).pointsCollection, ArrayList
                        ).Count = 0 Then
                        ' index2 is still valid, because only the inner points list has changed.
                        DirectCast(
                            DirectCast(
                                mMap, XsdMap.mapType
                                ).vect.themeCollection(mAnnotationsCurrent(mIndAnnCur).index1).multiPointsCollection, ArrayList
                            ).RemoveAt(mAnnotationsCurrent(mIndAnnCur).index2)
                    End If
                    Cartography.FunctionsVect.SetVectBounds(mMap)
                    mFlModMap = True
                    DrawLayers(Me.picImage, False, True, False, False, False, False, False)
                ' Removes the whole polyline index2 of theme index1, including all its parts.
                Case AnnotationType.polyline
                    DirectCast(
                        DirectCast(
                            mMap, XsdMap.mapType
                            ).vect.themeCollection(mAnnotationsCurrent(mIndAnnCur).index1).polyLinesCollection, ArrayList
                        ).RemoveAt(mAnnotationsCurrent(mIndAnnCur).index2)
                    Cartography.FunctionsVect.SetVectBounds(mMap)
                    mFlModMap = True
                    DrawLayers(Me.picImage, False, True, False, False, False, False, False)
                ' Uses a four-level path: theme index1, polyline index2, part index3, point
                ' index4. The cascade goes point, then part, then polyline.
                Case AnnotationType.polylinepoint
                    DirectCast(
                        DirectCast(
                            mMap, XsdMap.mapType
                            ).vect.themeCollection(mAnnotationsCurrent(mIndAnnCur).index1).polyLinesCollection.Item(mAnnotationsCurrent(mIndAnnCur).index2).partsCollection.Item(mAnnotationsCurrent(mIndAnnCur).index3).pointsCollection, ArrayList
                        ).RemoveAt(mAnnotationsCurrent(mIndAnnCur).index4)
                    ' A part with one point or none can no longer form a line, so it is removed.
                    ' Example: a part with 2 points loses one, leaving 1, and the part is dropped.
                    If DirectCast(
                        DirectCast(
                            mMap, XsdMap.mapType
                            ).vect.themeCollection(mAnnotationsCurrent(mIndAnnCur).index1).polyLinesCollection.Item(mAnnotationsCurrent(mIndAnnCur).index2).partsCollection.Item(mAnnotationsCurrent(mIndAnnCur).index3).pointsCollection, ArrayList
                        ).Count <= 1 Then
                        DirectCast(
                            DirectCast(
                                mMap, XsdMap.mapType
                                ).vect.themeCollection(mAnnotationsCurrent(mIndAnnCur).index1).polyLinesCollection.Item(mAnnotationsCurrent(mIndAnnCur).index2).partsCollection, ArrayList
                            ).RemoveAt(mAnnotationsCurrent(mIndAnnCur).index3)
                    End If
                    ' A polyline whose last part was just dropped is removed from the theme.
                    If DirectCast(
                        DirectCast(
                            mMap, XsdMap.mapType
                            ).vect.themeCollection(mAnnotationsCurrent(mIndAnnCur).index1).polyLinesCollection.Item(mAnnotationsCurrent(mIndAnnCur).index2).partsCollection, ArrayList
                        ).Count = 0 Then
                        DirectCast(
                            DirectCast(
                                mMap, XsdMap.mapType
                                ).vect.themeCollection(mAnnotationsCurrent(mIndAnnCur).index1).polyLinesCollection, ArrayList
                            ).RemoveAt(mAnnotationsCurrent(mIndAnnCur).index2)
                    End If
                    Cartography.FunctionsVect.SetVectBounds(mMap)
                    mFlModMap = True
                    DrawLayers(Me.picImage, False, True, False, False, False, False, False)
                ' Removes the whole polygon index2 of theme index1.
                Case AnnotationType.polygon
                    DirectCast(
                        DirectCast(
                            mMap, XsdMap.mapType
                            ).vect.themeCollection(mAnnotationsCurrent(mIndAnnCur).index1).polygonsCollection, ArrayList
                        ).RemoveAt(mAnnotationsCurrent(mIndAnnCur).index2)
                    Cartography.FunctionsVect.SetVectBounds(mMap)
                    mFlModMap = True
                    DrawLayers(Me.picImage, False, True, False, False, False, False, False)
                ' Uses the same four-level path as polyline points. Unlike polylines, it keeps the
                ' ring's closing vertex equal to its first vertex.
                Case AnnotationType.polygonpoint
                    DirectCast(
                        DirectCast(
                            mMap, XsdMap.mapType
                            ).vect.themeCollection(mAnnotationsCurrent(mIndAnnCur).index1).polygonsCollection.Item(mAnnotationsCurrent(mIndAnnCur).index2).partsCollection.Item(mAnnotationsCurrent(mIndAnnCur).index3).pointsCollection, ArrayList
                        ).RemoveAt(mAnnotationsCurrent(mIndAnnCur).index4)
                    'in questo caso se si cancella il primo vertice la fine del poligono diventa quest'ultimo
                    If mAnnotationsCurrent(mIndAnnCur).index4 = 0 Then
                        ' Taken after the removal, so this is the index of the current last point.
                        ' Example: A,B,C,D,A becomes B,C,D,A, and vIndLast = 3.
                        Dim vIndLast As Integer =
                            DirectCast(
                                DirectCast(
                                    mMap, XsdMap.mapType
                                    ).vect.themeCollection(mAnnotationsCurrent(mIndAnnCur).index1).polygonsCollection.Item(mAnnotationsCurrent(mIndAnnCur).index2).partsCollection.Item(mAnnotationsCurrent(mIndAnnCur).index3).pointsCollection, ArrayList
                                ).Count - 1
                        ' Copies the new first point's x into the closing point. Continuing the
                        ' example, B,C,D,A becomes B,C,D,B in x.
                        DirectCast(
                            mMap, XsdMap.mapType
                            ).vect.themeCollection(mAnnotationsCurrent(mIndAnnCur).index1).polygonsCollection.Item(mAnnotationsCurrent(mIndAnnCur).index2).partsCollection.Item(mAnnotationsCurrent(mIndAnnCur).index3).pointsCollection.Item(vIndLast).x =
                            DirectCast(
                                mMap, XsdMap.mapType
                                ).vect.themeCollection(mAnnotationsCurrent(mIndAnnCur).index1).polygonsCollection.Item(mAnnotationsCurrent(mIndAnnCur).index2).partsCollection.Item(mAnnotationsCurrent(mIndAnnCur).index3).pointsCollection.Item(0).x
                        ' The same copy for y. Both coordinates are needed for the closing point
                        ' to match the first point.
                        DirectCast(
                            mMap, XsdMap.mapType
                            ).vect.themeCollection(mAnnotationsCurrent(mIndAnnCur).index1).polygonsCollection.Item(mAnnotationsCurrent(mIndAnnCur).index2).partsCollection.Item(mAnnotationsCurrent(mIndAnnCur).index3).pointsCollection.Item(vIndLast).y =
                            DirectCast(
                                mMap, XsdMap.mapType
                                ).vect.themeCollection(mAnnotationsCurrent(mIndAnnCur).index1).polygonsCollection.Item(mAnnotationsCurrent(mIndAnnCur).index2).partsCollection.Item(mAnnotationsCurrent(mIndAnnCur).index3).pointsCollection.Item(0).y
                    End If
                    ' A part with two points or fewer is dropped. Example: A,B,A loses B, leaving
                    ' A,A with count 2, so the part is removed.
                    If DirectCast(
                        DirectCast(
                            mMap, XsdMap.mapType
                            ).vect.themeCollection(mAnnotationsCurrent(mIndAnnCur).index1).polygonsCollection.Item(mAnnotationsCurrent(mIndAnnCur).index2).partsCollection.Item(mAnnotationsCurrent(mIndAnnCur).index3).pointsCollection, ArrayList
                        ).Count <= 2 Then
                        DirectCast(
                            DirectCast(
                                mMap, XsdMap.mapType
                                ).vect.themeCollection(mAnnotationsCurrent(mIndAnnCur).index1).polygonsCollection.Item(mAnnotationsCurrent(mIndAnnCur).index2).partsCollection, ArrayList
                            ).RemoveAt(mAnnotationsCurrent(mIndAnnCur).index3)
                    End If
                    ' A polygon with no parts left is removed from the theme.
                    If DirectCast(
                        DirectCast(
                            mMap, XsdMap.mapType
                            ).vect.themeCollection(mAnnotationsCurrent(mIndAnnCur).index1).polygonsCollection.Item(mAnnotationsCurrent(mIndAnnCur).index2).partsCollection, ArrayList
                        ).Count = 0 Then
                        DirectCast(
                            DirectCast(
                                mMap, XsdMap.mapType
                                ).vect.themeCollection(mAnnotationsCurrent(mIndAnnCur).index1).polygonsCollection, ArrayList
                            ).RemoveAt(mAnnotationsCurrent(mIndAnnCur).index2)
                    End If
                    Cartography.FunctionsVect.SetVectBounds(mMap)
                    mFlModMap = True
                    DrawLayers(Me.picImage, False, True, False, False, False, False, False)
                ' Removes the whole pie index2 of theme index1.
                Case AnnotationType.pie
                    DirectCast(
                        DirectCast(
                            mMap, XsdMap.mapType
                            ).vect.themeCollection(mAnnotationsCurrent(mIndAnnCur).index1).piesCollection, ArrayList
                        ).RemoveAt(mAnnotationsCurrent(mIndAnnCur).index2)
                    Cartography.FunctionsVect.SetVectBounds(mMap)
                    mFlModMap = True
                    DrawLayers(Me.picImage, False, True, False, False, False, False, False)
                ' The three routing kinds share one list on frmMdi, indexed by index1. The branch
                ' sets no modified flag, records no undo step and recomputes no bounds. It redraws
                ' with only the sixth flag.
                Case AnnotationType.routingstart, AnnotationType.routinginter, AnnotationType.routingend
                    frmMdi.mCooRouting.RemoveAt(mAnnotationsCurrent(mIndAnnCur).index1)
                    DrawLayers(Me.picImage, False, False, False, False, False, True, False)
            End Select
        Catch ex As Exception
            ' Any failure in any branch is treated as fatal. The error is reported through
            ' App.FatalError and End then terminates the application.
            App.FatalError(New ErrorMessage(ex))
            End
        Finally
            ' Refreshes all three status bars (GPX, toponyms, photos) whichever branch ran, so the
            ' code needs no per-branch bookkeeping here.
            frmMdi.StatusBarGpx()
            frmMdi.StatusBarTop()
            frmMdi.StatusBarPho()
            ' Menus and the file manager are refreshed after every deletion, including map-vector
            ' and routing deletions.
            frmMdi.SetMenuMdi(True)
            frmMdi.RefreshFileManager()
        End Try
    End Sub

    ''' <summary>
    ''' Opens a floating statistics window for track index1 of file indexF. The window receives the
    ''' track as a one-element array.
    ''' </summary>
    Private Sub cmnObjStatisticsSubItem_Click(
        ByVal sender As Object, ByVal e As EventArgs
        )
        Try
            ' visualizza statistiche
            mIndAnnCur = CType(
                CType(sender, ToolStripItem).Tag, Integer
                )
            ' A new statistics form is created on each click.
            Dim vFrmStatistics As New frmAttribTrackStats
            ' In VB, ReDim with upper bound 0 gives an array holding exactly one element, at index
            ' 0.
            ReDim vFrmStatistics.mTrks(0)
            ' Hands over the track object taken straight from the loaded GPX file.
            vFrmStatistics.mTrks(0) =
                DirectCast(
                     DirectCast(
                     App.gGpxs.gpxFileCollection.Item(mAnnotationsCurrent(mIndAnnCur).indexF).gpxs, XsdGpx.gpxType
                ).trkCollection.Item(mAnnotationsCurrent(mIndAnnCur).index1), XsdGpx.trkType
                )
            ' The form is shown floating inside frmMdi.DockPanel1, with frmMdi as its owner
            ' argument.
            FunctionsFrm.VisualizzaForm(
                vFrmStatistics,
                frmMdi.DockPanel1,
                WeifenLuo.WinFormsUI.Docking.DockState.Float,
                frmMdi,
                False
                )
        Catch ex As Exception
            ' Failures are fatal here, just as in the delete handler.
            App.FatalError(New ErrorMessage(ex))
            End
        End Try
    End Sub

    ''' <summary>
    ''' Opens a floating graphs window for track index1 of file indexF. Unlike the statistics form,
    ''' it receives a single track through mTrk.
    ''' </summary>
    Private Sub cmnObjGraphsSubItem_Click(
        ByVal sender As Object, ByVal e As EventArgs
        )
        Try
            ' visualizza grafici
            mIndAnnCur = CType(
                CType(sender, ToolStripItem).Tag, Integer
                )
            ' A new graphs form is created on each click.
            Dim vFrmGraphs As New frmAttribTrackGraphs
            vFrmGraphs.mTrk =
                DirectCast(
                     DirectCast(
                     App.gGpxs.gpxFileCollection.Item(mAnnotationsCurrent(mIndAnnCur).indexF).gpxs, XsdGpx.gpxType
                ).trkCollection.Item(mAnnotationsCurrent(mIndAnnCur).index1), XsdGpx.trkType
                )
            ' Shown floating in the main dock panel, with the same arguments as the statistics
            ' window.
            FunctionsFrm.VisualizzaForm(
                vFrmGraphs,
                frmMdi.DockPanel1,
                WeifenLuo.WinFormsUI.Docking.DockState.Float,
                frmMdi,
                False
                )
        Catch ex As Exception
            ' Any exception ends the application after it is reported.
            App.FatalError(New ErrorMessage(ex))
            End
        End Try
    End Sub

    ''' <summary>
    ''' Exports a route or track to a CSV file chosen by the user, then offers to open that file.
    ''' </summary>
    Private Sub cmnObjExportDataSubItem_Click(
       ByVal sender As Object, ByVal e As EventArgs
       )
        ' Created outside the Try so the Finally block can dispose of it on every exit, including
        ' the early Returns.
        Dim vSaveFileDialog As New SaveFileDialog
        Try
            'salvataggio su file metadati
            mIndAnnCur = CType(
                CType(sender, ToolStripItem).Tag, Integer
                )
            ' Route and track each get their own dialog setup, data computation and export call.
            Select Case mAnnotationsCurrent(mIndAnnCur).type
                Case AnnotationType.route
                    ' The route at index1 of file indexF is the source for both the suggested file
                    ' name and the exported data.
                    Dim vrte As XsdGpx.rteType =
                        DirectCast(
                         DirectCast(
                         App.gGpxs.gpxFileCollection.Item(mAnnotationsCurrent(mIndAnnCur).indexF).gpxs, XsdGpx.gpxType
                    ).rteCollection.Item(mAnnotationsCurrent(mIndAnnCur).index1), XsdGpx.rteType
                    )
                    ' The dialog starts in My Documents, proposes the route's name as the file
                    ' name, warns before overwriting and offers a CSV filter.
                    With vSaveFileDialog
                        .Title = Text
                        .CheckFileExists = False
                        .CheckPathExists = True
                        .OverwritePrompt = True
                        .ValidateNames = True
                        .InitialDirectory = Environment.GetFolderPath(Environment.SpecialFolder.MyDocuments)
                        .FileName = vrte.name
                        .Filter = "CSV file (*.csv)|*.csv|All Files|*.*"
                    End With
                    ' If the user cancels, the handler returns before the open-file prompt. The
                    ' Finally block still runs.
                    If vSaveFileDialog.ShowDialog = DialogResult.OK Then
                        ' The wait cursor covers the computation and the export. Finally resets it
                        ' on every path.
                        Cursor = Cursors.WaitCursor
                        ' Derived route data is computed first and then passed to the exporter
                        ' alongside the route itself.
                        Dim vRteComputeData As FunctionsGpx.RteComputeDataType =
                            FunctionsGpx.RteComputeData(
                            vrte
                            )
                        ' Write errors are shown to the user and end only this handler, not the
                        ' application. Return skips the open-file prompt.
                        Try
                            FunctionsGpx.RteExportCsv(
                                vSaveFileDialog.FileName,
                                vrte,
                                vRteComputeData
                                )
                        Catch ex As Exception
                            MessageBox.Show(
                                ex.Message, Text, MessageBoxButtons.OK, MessageBoxIcon.Error
                                )
                            Return
                        End Try
                    Else
                        Return
                    End If
                ' Same flow as the route branch, using track index1 of file indexF.
                Case AnnotationType.track
                    Dim vTrk As XsdGpx.trkType =
                        DirectCast(
                         DirectCast(
                             App.gGpxs.gpxFileCollection.Item(mAnnotationsCurrent(mIndAnnCur).indexF).gpxs, XsdGpx.gpxType
                    ).trkCollection.Item(mAnnotationsCurrent(mIndAnnCur).index1), XsdGpx.trkType
                    )
                    ' Dialog settings match the route branch, with the track's name as the
                    ' proposed file name.
                    With vSaveFileDialog
                        .Title = Text
                        .CheckFileExists = False
                        .CheckPathExists = True
                        .OverwritePrompt = True
                        .ValidateNames = True
                        .InitialDirectory = Environment.GetFolderPath(Environment.SpecialFolder.MyDocuments)
                        .FileName = vTrk.name
                        .Filter = "CSV file (*.csv)|*.csv|All Files|*.*"
                    End With
                    ' Cancelling returns without the open prompt.
                    If vSaveFileDialog.ShowDialog = DialogResult.OK Then
                        Cursor = Cursors.WaitCursor
                        ' Track data is computed with both flags set to True before the export.
                        Dim vTrkComputeData As FunctionsGpx.TrkComputeDataType =
                            FunctionsGpx.TrkComputeData(
                            vTrk,
                            True,
                            True
                            )
                        ' Export errors are handled locally with a message box and a Return.
                        Try
                            FunctionsGpx.TrkExportCsv(
                                vSaveFileDialog.FileName,
                                vTrk,
                                vTrkComputeData
                                )
                        Catch ex As Exception
                            MessageBox.Show(
                                ex.Message, Text, MessageBoxButtons.OK, MessageBoxIcon.Error
                                )
                            Return
                        End Try
                    Else
                        Return
                    End If
            End Select
            'apre il file con il programma associato
            If MessageBox.Show(
                My.Resources.Messages.OpenFile, Text, MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button1
                ) = DialogResult.Yes Then
                ' With UseShellExecute set to True, the operating system opens the saved file with
                ' the program associated with its extension. Using disposes of the Process object
                ' afterwards.
                Using vProcess As New Process
                    With vProcess
                        .StartInfo.FileName = vSaveFileDialog.FileName
                        .StartInfo.UseShellExecute = True
                        .StartInfo.CreateNoWindow = False
                        Try
                            .Start()
                        Catch ex As Exception
                            ' The "{0}" placeholder in the message is replaced with the path that
                            ' failed to open. The handler then returns, and Finally still runs.
                            MessageBox.Show(
                                My.Resources.Messages.ErrorOpeningFile.Replace("{0}", .StartInfo.FileName),
                                Text,
                                MessageBoxButtons.OK,
                                MessageBoxIcon.Error
                                )
                            Return
                        End Try
                    End With
                End Using
            End If
        Catch ex As Exception
            ' Any other exception is fatal.
            App.FatalError(New ErrorMessage(ex))
            End
        Finally
            ' Runs after normal completion and after every Return above, so the wait cursor never
            ' stays on.
            Cursor = Cursors.Default
            ' Disposes of the dialog created before the Try.
            vSaveFileDialog.Dispose()
        End Try
    End Sub

    ''' <summary>
    ''' Records the first point of a route or track as the searched position, then centers the map
    ''' on it and redraws.
    ''' </summary>
    Private Sub cmnObjFindBeginSubItem_Click(
        ByVal sender As Object, ByVal e As EventArgs
        )
        Try
            ' setta posizione cercata
            mIndAnnCur = CType(
                CType(sender, ToolStripItem).Tag, Integer
                )
            ' Only routes and tracks set a new position. For any other type, App.gGeoCoordFind
            ' keeps its previous value and the Finally block centers on that value.
            Select Case mAnnotationsCurrent(mIndAnnCur).type
                Case AnnotationType.route
                    Dim vTrk As XsdGpx.rteType =
                        DirectCast(
                         DirectCast(
                         App.gGpxs.gpxFileCollection.Item(mAnnotationsCurrent(mIndAnnCur).indexF).gpxs, XsdGpx.gpxType
                    ).rteCollection.Item(mAnnotationsCurrent(mIndAnnCur).index1), XsdGpx.rteType
                    )
                    ' Uses the route's first point. GeoCoordRad receives longitude first and
                    ' latitude second, both converted from degrees to radians, with 0 as the third
                    ' argument.
                    App.gGeoCoordFind = New Cartography.FunctionsCoord.GeoCoordRad(
                        Cartography.Functions.DegToRad(CType(vTrk.prteptCollection(0).lon, Double)),
                        Cartography.Functions.DegToRad(CType(vTrk.prteptCollection(0).lat, Double)),
                        0
                        )
                Case AnnotationType.track
                    Dim vTrk As XsdGpx.trkType =
                        DirectCast(
                         DirectCast(
                         App.gGpxs.gpxFileCollection.Item(mAnnotationsCurrent(mIndAnnCur).indexF).gpxs, XsdGpx.gpxType
                    ).trkCollection.Item(mAnnotationsCurrent(mIndAnnCur).index1), XsdGpx.trkType
                    )
                    ' For a track, the start is the first point of the first segment, converted in
                    ' the same order and units as for a route.
                    App.gGeoCoordFind = New Cartography.FunctionsCoord.GeoCoordRad(
                        Cartography.Functions.DegToRad(CType(vTrk.ptrksegCollection(0).ptrkptCollection(0).lon, Double)),
                        Cartography.Functions.DegToRad(CType(vTrk.ptrksegCollection(0).ptrkptCollection(0).lat, Double)),
                        0
                        )
            End Select
        Catch ex As Exception
            ' Reported as fatal, as in the other handlers.
            App.FatalError(New ErrorMessage(ex))
            End
        Finally
            ' This block runs after either branch and also when neither branch matches.
            frmMdi.SetMenuMdi(True)
            ' Centers the view on App.gGeoCoordFind, the same shared value the branches above
            ' assign.
            CenterMap(
                App.gGeoCoordFind,
                True
                )
            ' Unlike the delete handler, all seven flags are True, because the view has moved and
            ' every layer needs redrawing.
            DrawLayers(Me.picImage, True, True, True, True, True, True, True)
        End Try
    End Sub

End Class
