' Context-menu handlers for the route or track picked on the map. They can recenter the map on its
' end, run the altitude/time or optimizer dialogs on it, or build duplicated, reversed,
' segment-merged or joined copies. Each handler reads the clicked item's Tag into mIndAnnCur, then
' uses that entry of mAnnotationsCurrent for a file index (indexF) and object index (index1) into
' App.gGpxs. Apart from appending to an existing JOIN object, edits add a new object; they then
' recompute the file's bounds, set flModGpx and call UndoRedoMemoAction. Any exception goes to
' App.FatalError and ends the program, and each Finally block redraws and refreshes the interface
' even after an early Exit Sub.
Imports System.Drawing.Drawing2D
Imports System.Math
Imports System.Windows.Forms.VisualStyles.VisualStyleElement
Imports astronomy
Imports Cartography
Imports Cartography.VectorStyle
Imports Microsoft.VisualBasic.CompilerServices
Imports osyLib
Imports WeifenLuo.WinFormsUI.Docking
Imports WinForm

Partial Public Class frmMap
  Inherits DockContent

  ''' <summary>
  ''' Centers the map on the last point of the chosen route or track. For a track this is the last
  ''' point of the last segment that holds points.
  ''' </summary>
  Private Sub cmnObjFindEndSubItem_Click(sender As Object, e As EventArgs)
    Try

      ' The Tag of the clicked menu item holds the position of the chosen object in
      ' mAnnotationsCurrent; every handler below starts the same way.
      mIndAnnCur = CType(CType(sender, ToolStripItem).Tag, Integer)

      Select Case mAnnotationsCurrent(mIndAnnCur).type
        Case AnnotationType.route
          Dim route1 As XsdGpx.rteType = App.gGpxs.gpxFileCollection(mAnnotationsCurrent(mIndAnnCur).indexF).gpxs.rteCollection(mAnnotationsCurrent(mIndAnnCur).index1)
          ' An empty route makes this -1; the map then stays on whatever gGeoCoordFind already
          ' held.
          Dim ptIndEnd As Integer = route1.rteptCollection.Count - 1
          If ptIndEnd < 0 Then Exit Sub

          ' GPX coordinates are held in degrees, so they are converted to radians, longitude
          ' first, with zero as the third component.
          App.gGeoCoordFind = New FunctionsCoord.GeoCoordRad(DegToRad(Convert.ToDouble(route1.prteptCollection(ptIndEnd).lon)), DegToRad(Convert.ToDouble(route1.prteptCollection(ptIndEnd).lat)), 0)
        Case AnnotationType.track
          Dim track1 As XsdGpx.trkType = App.gGpxs.gpxFileCollection(mAnnotationsCurrent(mIndAnnCur).indexF).gpxs.trkCollection(mAnnotationsCurrent(mIndAnnCur).index1)
          Dim trackSegInd As Integer = track1.trksegCollection.Count - 1
          ' Walks back from the last segment while it is empty, stopping at segment 0; with
          ' segments of 5, 3, 0 and 0 points it settles on index 1.
          Do While trackSegInd > 0 AndAlso track1.trksegCollection(trackSegInd).trkptCollection.Count = 0
            trackSegInd -= 1
          Loop
          ' Empty trailing segments are skipped above, so this is the last point that exists.
          Dim trkptInd As Integer = track1.trksegCollection(trackSegInd).trkptCollection.Count - 1

          App.gGeoCoordFind = New FunctionsCoord.GeoCoordRad(DegToRad(Convert.ToDouble(track1.ptrksegCollection(trackSegInd).ptrkptCollection(trkptInd).lon)), DegToRad(Convert.ToDouble(track1.ptrksegCollection(trackSegInd).ptrkptCollection(trkptInd).lat)), 0)
      End Select

    Catch ex As Exception
      App.FatalError(New ErrorMessage(ex))
      End

    Finally
      ' Runs after Exit Sub as well, so the map is recentered and redrawn with every DrawLayers
      ' flag set in each case.
      frmMdi.SetMenuMdi(True)
      CenterMap(App.gGeoCoordFind, True)
      DrawLayers(picImage, True, True, True, True, True, True, True)
    End Try

  End Sub

  ''' <summary>
  ''' Opens the altitude/time dialog modally on the chosen track; a returned track is added as a new
  ''' track, and routes are ignored.
  ''' </summary>
  Private Sub cmnObjAltitudesTimesSubItem_Click(sender As Object, e As EventArgs)
    Try

      mIndAnnCur = CType(CType(sender, ToolStripItem).Tag, Integer)

      Select Case mAnnotationsCurrent(mIndAnnCur).type
        Case AnnotationType.track
          ' The dialog takes a list even though only one track is passed in, and only element 0 of
          ' its output is used.
          Dim mdiUtTrackAltitudesTimes As New frmMdiUtTrackAltitudesTimes With {
            .mTrkInput = New List(Of XsdGpx.trkType)
          }
          mdiUtTrackAltitudesTimes.mTrkInput.Add(App.gGpxs.gpxFileCollection(mAnnotationsCurrent(mIndAnnCur).indexF).gpxs.trkCollection(mAnnotationsCurrent(mIndAnnCur).index1))
          mdiUtTrackAltitudesTimes.ShowDialog()
          ' A Nothing output means the dialog produced no result; Exit Sub still passes through
          ' Finally, so the refresh steps run anyway.
          If IsNothing(mdiUtTrackAltitudesTimes.mTrkOutput) Then Exit Sub

          ' The result goes to the file App.gGpxs.currentGpx, which need not be the file indexF
          ' the source track came from.
          App.gGpxs.gpxFileCollection(App.gGpxs.currentGpx).gpxs.trkCollection.Add(mdiUtTrackAltitudesTimes.mTrkOutput(0))

          ' Bounds are recomputed after the add so they take in the new track's points.
          SetGpxBounds(App.gGpxs.gpxFileCollection(App.gGpxs.currentGpx).gpxs)

          App.gGpxs.gpxFileCollection(App.gGpxs.currentGpx).flModGpx = True
          UndoRedoMemoAction()
      End Select

    Catch ex As Exception
      App.FatalError(New ErrorMessage(ex))
      End

    Finally
      frmMdi.StatusBarGpx()
      frmMdi.SetMenuMdi(True)
      ' Edit handlers redraw with only the fifth DrawLayers flag set, unlike the recentering
      ' handler, which sets them all.
      DrawLayers(picImage, False, False, False, False, True, False, False)
      frmMdi.RefreshFileManager()
    End Try
  End Sub

  ' Optimizes the track
  Private Sub cmnObjOptimizeSubItem_Click(sender As Object, e As EventArgs)
    Try

      mIndAnnCur = CType(CType(sender, ToolStripItem).Tag, Integer)

      Select Case mAnnotationsCurrent(mIndAnnCur).type
        Case AnnotationType.track
          ' Same flow as the altitude/time handler, using the optimizer dialog: one track in, the
          ' first output track appended to the current file.
          Dim mdiUtTrackOptimizer As New frmMdiUtTrackOptimizer With {
            .mTrkInput = New List(Of XsdGpx.trkType)
          }
          mdiUtTrackOptimizer.mTrkInput.Add(App.gGpxs.gpxFileCollection(mAnnotationsCurrent(mIndAnnCur).indexF).gpxs.trkCollection(mAnnotationsCurrent(mIndAnnCur).index1))
          mdiUtTrackOptimizer.ShowDialog()
          If IsNothing(mdiUtTrackOptimizer.mTrkOutput) Then Exit Sub

          App.gGpxs.gpxFileCollection(App.gGpxs.currentGpx).gpxs.trkCollection.Add(mdiUtTrackOptimizer.mTrkOutput(0))

          SetGpxBounds(App.gGpxs.gpxFileCollection(App.gGpxs.currentGpx).gpxs)

          App.gGpxs.gpxFileCollection(App.gGpxs.currentGpx).flModGpx = True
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
  ''' Appends a copy of the chosen route or track to its own file, named with a "C." prefix; "Hike"
  ''' becomes "C.Hike" before TruncateTrim applies the preference's maximum name length.
  ''' </summary>
  Private Sub cmnObjDuplicateSubItem_Click(sender As Object, e As EventArgs)
    Try

      mIndAnnCur = CType(CType(sender, ToolStripItem).Tag, Integer)

      Select Case mAnnotationsCurrent(mIndAnnCur).type
        Case AnnotationType.route
          Dim rte1 As XsdGpx.rteType = ObjectCopy(App.gGpxs.gpxFileCollection(mAnnotationsCurrent(mIndAnnCur).indexF).gpxs.rteCollection(mAnnotationsCurrent(mIndAnnCur).index1))
          rte1.name = TruncateTrim("C." & App.gGpxs.gpxFileCollection(mAnnotationsCurrent(mIndAnnCur).indexF).gpxs.rteCollection(mAnnotationsCurrent(mIndAnnCur).index1).name, App.gPreferences.route.nameMaxLen)
          ' The copy lands in the same file as the source, at the end of the collection, so its
          ' index equals the old count.
          App.gGpxs.gpxFileCollection(mAnnotationsCurrent(mIndAnnCur).indexF).gpxs.rteCollection.Add(rte1)
          SetGpxBounds(App.gGpxs.gpxFileCollection(mAnnotationsCurrent(mIndAnnCur).indexF).gpxs)
          App.gGpxs.gpxFileCollection(mAnnotationsCurrent(mIndAnnCur).indexF).flModGpx = True

          UndoRedoMemoAction()
        Case AnnotationType.track
          Dim trk1 As XsdGpx.trkType = ObjectCopy(App.gGpxs.gpxFileCollection(mAnnotationsCurrent(mIndAnnCur).indexF).gpxs.trkCollection(mAnnotationsCurrent(mIndAnnCur).index1))
          trk1.name = TruncateTrim("C." & App.gGpxs.gpxFileCollection(mAnnotationsCurrent(mIndAnnCur).indexF).gpxs.trkCollection(mAnnotationsCurrent(mIndAnnCur).index1).name, App.gPreferences.track.nameMaxLen)
          App.gGpxs.gpxFileCollection(mAnnotationsCurrent(mIndAnnCur).indexF).gpxs.trkCollection.Add(trk1)
          SetGpxBounds(App.gGpxs.gpxFileCollection(mAnnotationsCurrent(mIndAnnCur).indexF).gpxs)
          App.gGpxs.gpxFileCollection(mAnnotationsCurrent(mIndAnnCur).indexF).flModGpx = True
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
  ''' Adds a reversed copy of the chosen route or track with an "I." prefix on the name, leaving the
  ''' source in place.
  ''' </summary>
  Private Sub cmnObjInvertSubItem_Click(sender As Object, e As EventArgs)
    Try

      mIndAnnCur = CType(CType(sender, ToolStripItem).Tag, Integer)

      Select Case mAnnotationsCurrent(mIndAnnCur).type
        Case AnnotationType.route
          Dim rte1 As XsdGpx.rteType = ObjectCopy(App.gGpxs.gpxFileCollection(mAnnotationsCurrent(mIndAnnCur).indexF).gpxs.rteCollection(mAnnotationsCurrent(mIndAnnCur).index1))
          rte1.name = TruncateTrim("I." & App.gGpxs.gpxFileCollection(mAnnotationsCurrent(mIndAnnCur).indexF).gpxs.rteCollection(mAnnotationsCurrent(mIndAnnCur).index1).name, App.gPreferences.route.nameMaxLen)
          ' The copy's point list is emptied and refilled by reading the source route from its
          ' last point to its first, so index 0 of the result is the source's end point.
          rte1.rteptCollection.Clear()
          For jj As Integer = CType(App.gGpxs.gpxFileCollection(mAnnotationsCurrent(mIndAnnCur).indexF).gpxs,
                XsdGpx.gpxType).rteCollection(mAnnotationsCurrent(mIndAnnCur).index1).rteptCollection.Count - 1 To 0 Step -1

            Dim newWayPoint As XsdGpx.wptType = ObjectCopy(CType(App.gGpxs.gpxFileCollection(mAnnotationsCurrent(mIndAnnCur).indexF).gpxs,
              XsdGpx.gpxType).rteCollection(mAnnotationsCurrent(mIndAnnCur).index1).rteptCollection(jj))
            ' Times are cleared on each copied point, because in reversed order the old times
            ' would decrease along the route.
            newWayPoint.time = DateTime.MinValue
            newWayPoint.ptimeSpecified = False
            rte1.rteptCollection.Add(newWayPoint)
          Next

          App.gGpxs.gpxFileCollection(mAnnotationsCurrent(mIndAnnCur).indexF).gpxs.rteCollection.Add(rte1)
          SetGpxBounds(App.gGpxs.gpxFileCollection(mAnnotationsCurrent(mIndAnnCur).indexF).gpxs)
          App.gGpxs.gpxFileCollection(mAnnotationsCurrent(mIndAnnCur).indexF).flModGpx = True
          UndoRedoMemoAction()
        Case AnnotationType.track
          Dim trk1 As XsdGpx.trkType = ObjectCopy(App.gGpxs.gpxFileCollection(mAnnotationsCurrent(mIndAnnCur).indexF).gpxs.trkCollection(mAnnotationsCurrent(mIndAnnCur).index1))
          trk1.name = TruncateTrim("I." & App.gGpxs.gpxFileCollection(mAnnotationsCurrent(mIndAnnCur).indexF).gpxs.trkCollection(mAnnotationsCurrent(mIndAnnCur).index1).name, App.gPreferences.track.nameMaxLen)
          trk1.trksegCollection.Clear()
          ' Segments are taken last to first and the points of each one last to first, so segments
          ' [p1,p2][p3] become [p3][p2,p1].
          For tt As Integer = CType(App.gGpxs.gpxFileCollection(mAnnotationsCurrent(mIndAnnCur).indexF).gpxs,
              XsdGpx.gpxType).trkCollection(mAnnotationsCurrent(mIndAnnCur).index1).trksegCollection.Count - 1 To 0 Step -1

            Dim trackSeg1 As New XsdGpx.trksegType()
            For jj As Integer = CType(App.gGpxs.gpxFileCollection(mAnnotationsCurrent(mIndAnnCur).indexF).gpxs,
              XsdGpx.gpxType).trkCollection(mAnnotationsCurrent(mIndAnnCur).index1).trksegCollection(tt).trkptCollection.Count - 1 To 0 Step -1

              Dim newTrackPoint As XsdGpx.wptType = ObjectCopy(CType(App.gGpxs.gpxFileCollection(mAnnotationsCurrent(mIndAnnCur).indexF).gpxs,
                XsdGpx.gpxType).trkCollection(mAnnotationsCurrent(mIndAnnCur).index1).trksegCollection(tt).trkptCollection(jj))
              ' As for routes, each point's time is reset and marked unspecified.
              newTrackPoint.time = DateTime.MinValue
              newTrackPoint.ptimeSpecified = False
              trackSeg1.trkptCollection.Add(newTrackPoint)
            Next

            ' Every source segment yields one new segment, even an empty one, so the segment count
            ' is kept.
            trk1.trksegCollection.Add(trackSeg1)
          Next
          App.gGpxs.gpxFileCollection(mAnnotationsCurrent(mIndAnnCur).indexF).gpxs.trkCollection.Add(trk1)
          SetGpxBounds(App.gGpxs.gpxFileCollection(mAnnotationsCurrent(mIndAnnCur).indexF).gpxs)
          App.gGpxs.gpxFileCollection(mAnnotationsCurrent(mIndAnnCur).indexF).flModGpx = True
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
  ''' Adds a copy of the chosen track, prefixed "U.", in which the points of all segments are
  ''' chained in their original order into one segment; times are kept.
  ''' </summary>
  Private Sub cmnObjMergeSegmentsSubItem_Click(sender As Object, e As EventArgs)
    Try

      mIndAnnCur = CType(CType(sender, ToolStripItem).Tag, Integer)

      Select Case mAnnotationsCurrent(mIndAnnCur).type
        Case AnnotationType.track
          Dim trk1 As XsdGpx.trkType = ObjectCopy(App.gGpxs.gpxFileCollection(mAnnotationsCurrent(mIndAnnCur).indexF).gpxs.trkCollection(mAnnotationsCurrent(mIndAnnCur).index1))
          trk1.name = TruncateTrim("U." & App.gGpxs.gpxFileCollection(mAnnotationsCurrent(mIndAnnCur).indexF).gpxs.trkCollection(mAnnotationsCurrent(mIndAnnCur).index1).name, App.gPreferences.track.nameMaxLen)
          trk1.trksegCollection.Clear()

          Dim trackSeg1 As New XsdGpx.trksegType()
          ' Segments of 4, 0 and 2 points give a single segment of 6 points; a track with no
          ' segments gives one empty segment.
          For tt As Integer = 0 To CType(App.gGpxs.gpxFileCollection(mAnnotationsCurrent(mIndAnnCur).indexF).gpxs,
                XsdGpx.gpxType).trkCollection(mAnnotationsCurrent(mIndAnnCur).index1).trksegCollection.Count - 1 Step 1

            For jj As Integer = 0 To CType(App.gGpxs.gpxFileCollection(mAnnotationsCurrent(mIndAnnCur).indexF).gpxs,
              XsdGpx.gpxType).trkCollection(mAnnotationsCurrent(mIndAnnCur).index1).trksegCollection(tt).trkptCollection.Count - 1 Step 1

              Dim trksegpt1 As XsdGpx.wptType = ObjectCopy(CType(App.gGpxs.gpxFileCollection(mAnnotationsCurrent(mIndAnnCur).indexF).gpxs,
                XsdGpx.gpxType).trkCollection(mAnnotationsCurrent(mIndAnnCur).index1).trksegCollection(tt).trkptCollection(jj))
              trackSeg1.trkptCollection.Add(trksegpt1)
            Next
          Next

          ' The single merged segment replaces the segment list that was cleared on the copy.
          trk1.trksegCollection.Add(trackSeg1)
          App.gGpxs.gpxFileCollection(mAnnotationsCurrent(mIndAnnCur).indexF).gpxs.trkCollection.Add(trk1)
          SetGpxBounds(App.gGpxs.gpxFileCollection(mAnnotationsCurrent(mIndAnnCur).indexF).gpxs)
          App.gGpxs.gpxFileCollection(mAnnotationsCurrent(mIndAnnCur).indexF).flModGpx = True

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
  ''' Collects the chosen route or track into an object named "JOIN" in the same file. The first use
  ''' adds a copy under that name, and later uses append to it.
  ''' </summary>
  Private Sub cmnObjAddToJoinSubItem_Click(sender As Object, e As EventArgs)
    Try

      mIndAnnCur = CType(CType(sender, ToolStripItem).Tag, Integer)

      Select Case mAnnotationsCurrent(mIndAnnCur).type
        Case AnnotationType.route
          Dim rteInd As Integer = GetRouteNum(App.gGpxs.gpxFileCollection(mAnnotationsCurrent(mIndAnnCur).indexF).gpxs, "JOIN", App.gPreferences.route.nameMaxLen)

          ' A result of -1 is taken to mean the file has no route named JOIN, so a copy of the
          ' chosen route becomes it; the name is set without TruncateTrim.
          If rteInd = -1 Then
            Dim rte1 As XsdGpx.rteType = ObjectCopy(App.gGpxs.gpxFileCollection(mAnnotationsCurrent(mIndAnnCur).indexF).gpxs.rteCollection(mAnnotationsCurrent(mIndAnnCur).index1))
            rte1.name = "JOIN"
            App.gGpxs.gpxFileCollection(mAnnotationsCurrent(mIndAnnCur).indexF).gpxs.rteCollection.Add(rte1)
          Else
            rteInd = GetRouteNum(App.gGpxs.gpxFileCollection(mAnnotationsCurrent(mIndAnnCur).indexF).gpxs, "JOIN", App.gPreferences.route.nameMaxLen)

            ' Points of the chosen route are appended after the JOIN route's existing points. If
            ' JOIN itself is chosen, its points are doubled; the For limit is evaluated once, so
            ' the loop still ends.
            For jj As Integer = 0 To CType(App.gGpxs.gpxFileCollection(mAnnotationsCurrent(mIndAnnCur).indexF).gpxs,
              XsdGpx.gpxType).rteCollection(mAnnotationsCurrent(mIndAnnCur).index1).rteptCollection.Count - 1 Step 1

              Dim newWayPoint As XsdGpx.wptType = ObjectCopy(CType(App.gGpxs.gpxFileCollection(mAnnotationsCurrent(mIndAnnCur).indexF).gpxs,
                XsdGpx.gpxType).rteCollection(mAnnotationsCurrent(mIndAnnCur).index1).rteptCollection(jj))
              App.gGpxs.gpxFileCollection(mAnnotationsCurrent(mIndAnnCur).indexF).gpxs.rteCollection(rteInd).rteptCollection.Add(newWayPoint)
            Next

          End If

          ' Bounds, the modified flag and the undo step are updated whether JOIN was created or
          ' extended.
          SetGpxBounds(App.gGpxs.gpxFileCollection(mAnnotationsCurrent(mIndAnnCur).indexF).gpxs)
          App.gGpxs.gpxFileCollection(mAnnotationsCurrent(mIndAnnCur).indexF).flModGpx = True
          UndoRedoMemoAction()
        Case AnnotationType.track
          Dim trkInd As Integer = GetTrackNum(App.gGpxs.gpxFileCollection(mAnnotationsCurrent(mIndAnnCur).indexF).gpxs, "JOIN", App.gPreferences.track.nameMaxLen)

          ' As for routes, -1 leads to a copy of the whole chosen track, with all its segments,
          ' being added under the name JOIN.
          If trkInd = -1 Then
            Dim trk1 As XsdGpx.trkType = ObjectCopy(CType(App.gGpxs.gpxFileCollection(mAnnotationsCurrent(mIndAnnCur).indexF).gpxs,
              XsdGpx.gpxType).trkCollection(mAnnotationsCurrent(mIndAnnCur).index1))
            trk1.name = "JOIN"
            App.gGpxs.gpxFileCollection(mAnnotationsCurrent(mIndAnnCur).indexF).gpxs.trkCollection.Add(trk1)
          Else

            trkInd = GetTrackNum(App.gGpxs.gpxFileCollection(mAnnotationsCurrent(mIndAnnCur).indexF).gpxs, "JOIN", App.gPreferences.track.nameMaxLen)

            ' Each segment of the chosen track becomes a new segment at the end of JOIN, so joined
            ' parts stay separate; unlike segment merging, no points are combined across segments.
            For tt As Integer = 0 To CType(App.gGpxs.gpxFileCollection(mAnnotationsCurrent(mIndAnnCur).indexF).gpxs,
              XsdGpx.gpxType).trkCollection(mAnnotationsCurrent(mIndAnnCur).index1).trksegCollection.Count - 1 Step 1

              Dim trackSeg1 As New XsdGpx.trksegType()
              For jj As Integer = 0 To CType(App.gGpxs.gpxFileCollection(mAnnotationsCurrent(mIndAnnCur).indexF).gpxs,
                XsdGpx.gpxType).trkCollection(mAnnotationsCurrent(mIndAnnCur).index1).trksegCollection(tt).trkptCollection.Count - 1 Step 1

                Dim newTrackPoint As XsdGpx.wptType = ObjectCopy(CType(App.gGpxs.gpxFileCollection(mAnnotationsCurrent(mIndAnnCur).indexF).gpxs,
                  XsdGpx.gpxType).trkCollection(mAnnotationsCurrent(mIndAnnCur).index1).trksegCollection(tt).trkptCollection(jj))
                trackSeg1.trkptCollection.Add(newTrackPoint)
              Next

              ' The new segment goes to the JOIN track at trkInd, not to the chosen track, so a
              ' track of 2 segments adds 2 segments to JOIN.
              App.gGpxs.gpxFileCollection(mAnnotationsCurrent(mIndAnnCur).indexF).gpxs.trkCollection(trkInd).trksegCollection.Add(trackSeg1)
            Next

          End If

          SetGpxBounds(App.gGpxs.gpxFileCollection(mAnnotationsCurrent(mIndAnnCur).indexF).gpxs)
          App.gGpxs.gpxFileCollection(mAnnotationsCurrent(mIndAnnCur).indexF).flModGpx = True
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

End Class
