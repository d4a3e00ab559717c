' Implements the context menu of the track-point grid in the track list form. When the menu opens,
' the code decides which items are shown and enabled; each item then carries out its own action.
' Every handler reads the current point, or the current track through grdTracks, from the form's
' BindingContext and edits the bound DataRows directly. It reaches a point's sibling points
' through the parent track and the "Track Points" relation. The selection handlers set the
' "Selected" column and the DEM handlers fill "Elevation". The new-segment and divide handlers
' renumber SegmentNumber and PointNumber and update the track's NumSegs and NumPoints. Any
' unexpected exception goes to FatalError, and the program then ends.
Imports System.ComponentModel
Imports System.IO
Imports WeifenLuo.WinFormsUI.Docking
Imports Cartography
Imports Cartography.Functions
Imports Cartography.FunctionsGrid
Imports Cartography.FunctionsCoord
Imports Cartography.FunctionsEle
Imports WinForm
Imports WinForm.Import
Imports My.Resources

Partial Friend Class frmListTracks
    Inherits DockContent

    ''' <summary>
    ''' Prepares the point menu just before it appears. The menu is cancelled when there is no
    ''' current row, when the current row is the grid's placeholder for a new row, or when the row
    ''' has uncommitted edits. Because of this, every handler below finds a committed DataRowView as
    ''' the binding's current item.
    ''' </summary>
    Private Sub ContextMenuStrip2_Opening(sender As Object, e As CancelEventArgs) Handles ContextMenuStrip2.Opening
        Try
            If IsNothing(grdTrackPoints.CurrentRow) Then
                e.Cancel = True
                Exit Sub
            End If

            If grdTrackPoints.CurrentRow.Index = grdTrackPoints.NewRowIndex Then
                e.Cancel = True
                Exit Sub
            End If

            If grdTrackPoints.IsCurrentRowDirty Then
                e.Cancel = True
                Exit Sub
            End If

            ' In choose mode, every item that changes points or the track is hidden: select all
            ' and unselect all, both DEM items, new segment and divide track. Only viewing and
            ' copying items stay visible.
            If mChoose Then
                SelectAllToolStripMenuItem1.Visible = False
                UnselectAllToolStripMenuItem1.Visible = False
                ToolStripSeparator3.Visible = False
                SetDemAltitudeToolStripMenuItem1.Visible = False
                SetDemAltitudeForSelectedToolStripMenuItem1.Visible = False
                ToolStripSeparator6.Visible = False
                NewSegmentToolStripMenuItem.Visible = False
                DivideTrackToolStripMenuItem.Visible = False
                ToolStripSeparator5.Visible = False
            Else
                SelectAllToolStripMenuItem1.Visible = True
                UnselectAllToolStripMenuItem1.Visible = True
                ToolStripSeparator3.Visible = True
                SetDemAltitudeToolStripMenuItem1.Visible = True
                SetDemAltitudeForSelectedToolStripMenuItem1.Visible = True
                ToolStripSeparator6.Visible = True
                NewSegmentToolStripMenuItem.Visible = True
                DivideTrackToolStripMenuItem.Visible = True
                ToolStripSeparator5.Visible = True
            End If

            ' The point is read from the binding's current item rather than from grid cells, so
            ' its values come straight from the data source.
            Dim row As DataRow = DirectCast(BindingContext(grdTrackPoints.DataSource, grdTrackPoints.DataMember).Current, DataRowView).Row

            ' Both link items start disabled and are enabled again only when the point has a link,
            ' so a stale state from an earlier opening never carries over.
            OpenLinkToolStripMenuItem1.Enabled = False
            ShowPropertiesToolStripMenuItem1.Enabled = False

            If row("Link").ToString <> "" Then
                OpenLinkToolStripMenuItem1.Enabled = True
                ' Only the first link decoded from the Link column is used, here and in the two
                ' link handlers.
                Dim l = DecodeGpxLinks(row("Link").ToString)(0)

                Dim fi As FileInfo = Nothing
                ' An href that is not a valid file path makes the FileInfo constructor throw. The
                ' exception is swallowed, so fi stays Nothing and Properties stays disabled.
                Try
                    fi = New FileInfo(l.href)
                Catch ex As Exception
                End Try

                ' Properties is offered only for a link that names an existing local file, because
                ' it opens that file's properties.
                If Not IsNothing(fi) AndAlso fi.Exists Then ShowPropertiesToolStripMenuItem1.Enabled = True
            End If

            Try
                ' Building the coordinate works as a test: if either radian column is DBNull or
                ' cannot be converted, CDbl throws and the copy item is disabled. The object
                ' itself is not kept.
                Dim p As New GeoCoordRad(CDbl(row("LongitudeRad")), CDbl(row("LatitudeRad")), 0)
                CopyCoordinatesToolStripMenuItem.Enabled = True
            Catch ex As Exception
                CopyCoordinatesToolStripMenuItem.Enabled = False
            End Try

        Catch ex As Exception
            FatalError(New ErrorMessage(ex))
            End
        End Try
    End Sub

    ''' <summary>
    ''' Marks every point of the current track in grdTracks as selected, not only the highlighted
    ''' grid rows. Points that are Deleted or Detached are skipped, because writing to them would
    ''' throw.
    ''' </summary>
    Private Sub SelectAllToolStripMenuItem1_Click(sender As Object, e As EventArgs) Handles SelectAllToolStripMenuItem1.Click
        Try
            Dim row As DataRow = DirectCast(BindingContext(grdTracks.DataSource, grdTracks.DataMember).Current, DataRowView).Row
            For Each rowchild In row.GetChildRows("Track Points", DataRowVersion.Current)
                If rowchild.RowState <> DataRowState.Deleted And rowchild.RowState <> DataRowState.Detached Then
                    rowchild("Selected") = True
                End If
            Next
        Catch ex As Exception
            FatalError(New ErrorMessage(ex))
            End
        End Try
    End Sub

    ''' <summary>
    ''' Clears the "Selected" flag on every live point of the current track, skipping rows that are
    ''' Deleted or Detached, as in select all.
    ''' </summary>
    Private Sub UnselectAllToolStripMenuItem1_Click(sender As Object, e As EventArgs) Handles UnselectAllToolStripMenuItem1.Click
        Try
            Dim row As DataRow = DirectCast(BindingContext(grdTracks.DataSource, grdTracks.DataMember).Current, DataRowView).Row
            For Each rowchild In row.GetChildRows("Track Points", DataRowVersion.Current)
                If rowchild.RowState <> DataRowState.Deleted And rowchild.RowState <> DataRowState.Detached Then
                    rowchild("Selected") = False
                End If
            Next
        Catch ex As Exception
            FatalError(New ErrorMessage(ex))
            End
        End Try
    End Sub

    ''' <summary>
    ''' Highlighted means the grid's own row selection. Its rows are copied into the "Selected"
    ''' check-box column by writing through the grid cell, so the change passes through the grid's
    ''' binding.
    ''' </summary>
    Private Sub SelectHighlightedToolStripMenuItem1_Click(sender As Object, e As EventArgs) Handles SelectHighlightedToolStripMenuItem1.Click
        Try
            For i = 0 To grdTrackPoints.RowCount - 1
                If grdTrackPoints.Rows(i).Selected Then grdTrackPoints.Rows(i).Cells(Me.trkpntSelectedDataGridViewCheckBoxColumn.Name).Value = True
            Next
        Catch ex As Exception
            FatalError(New ErrorMessage(ex))
            End
        End Try
    End Sub

    ''' <summary>
    ''' Clears the "Selected" check box only on the rows the grid currently highlights and leaves
    ''' the other points as they are.
    ''' </summary>
    Private Sub UnselectHighlightedToolStripMenuItem1_Click(sender As Object, e As EventArgs) Handles UnselectHighlightedToolStripMenuItem1.Click
        Try
            For i = 0 To grdTrackPoints.RowCount - 1
                If grdTrackPoints.Rows(i).Selected Then grdTrackPoints.Rows(i).Cells(Me.trkpntSelectedDataGridViewCheckBoxColumn.Name).Value = False
            Next
        Catch ex As Exception
            FatalError(New ErrorMessage(ex))
            End
        End Try
    End Sub

    Private Sub OpenLinkToolStripMenuItem1_Click(sender As Object, e As EventArgs) Handles OpenLinkToolStripMenuItem1.Click
        Try
            ' The point is fetched from the binding again rather than reused from the opening
            ' handler, so the action uses whatever row is current at click time.
            Dim row As DataRow = DirectCast(BindingContext(grdTrackPoints.DataSource, "").Current, DataRowView).Row

            If row("Link").ToString = "" Then Exit Sub
            Dim l = DecodeGpxLinks(row("Link").ToString)(0)
            ' OpenLinkFile returns an empty string on success and error text otherwise. It
            ' receives the "open with" preference for photos.
            Dim msg As String = OpenLinkFile(l.href, gPreferences.photo.openWith)
            If msg = "" Then Exit Sub

            MessageBox.Show(msg, Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        Catch ex As Exception
            FatalError(New ErrorMessage(ex))
            End
        End Try
    End Sub

    Private Sub ShowPropertiesToolStripMenuItem1_Click(sender As Object, e As EventArgs) Handles ShowPropertiesToolStripMenuItem1.Click
        Try
            ' Repeats the existence test from the opening handler, because the file may have been
            ' moved or deleted since the menu was enabled.
            Dim row As DataRow = DirectCast(BindingContext(grdTrackPoints.DataSource, "").Current, DataRowView).Row

            If row("Link").ToString = "" Then Exit Sub
            Dim l = DecodeGpxLinks(row("Link").ToString)(0)

            Dim fi As FileInfo = Nothing
            Try
                fi = New FileInfo(l.href)
            Catch ex As Exception
            End Try
            If Not IsNothing(fi) AndAlso fi.Exists Then ShowFileProperties(l.href)
        Catch ex As Exception
            FatalError(New ErrorMessage(ex))
            End
        End Try
    End Sub

    ''' <summary>
    ''' Points are stored in radians in the GPX datum (gGpxDatum). ConvDatum converts the point to
    ''' the standard datum before it is added to the coordinate clipboard history, together with the
    ''' decimal-degrees view preference.
    ''' </summary>
    Private Sub CopyCoordinatesToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles CopyCoordinatesToolStripMenuItem.Click
        Try
            Dim row As DataRow = DirectCast(BindingContext(grdTrackPoints.DataSource, grdTrackPoints.DataMember).Current, DataRowView).Row
            Dim p As New GeoCoordRad(CDbl(row("LongitudeRad")), CDbl(row("LatitudeRad")), 0)
            Dim geo = ConvDatum(p, gGpxDatum, gStdDatum)
            CoordinateClipboard.SetHistoryCoordinates(geo, gPreferences.general.viewDecimalDeg)
        Catch ex As Exception
            FatalError(New ErrorMessage(ex))
            End
        End Try
    End Sub

    ''' <summary>
    ''' Stores the current point in the shared gGeoCoordFind and then redraws the map windows. The
    ''' redraw passes that point, and it sits in Finally so it runs after the assignment.
    ''' </summary>
    Private Sub FindOnMapsToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles FindOnMapsToolStripMenuItem.Click
        Try
            Dim row As DataRow = DirectCast(BindingContext(grdTrackPoints.DataSource, grdTrackPoints.DataMember).Current, DataRowView).Row
            gGeoCoordFind = New GeoCoordRad(CDbl(row("LongitudeRad")), CDbl(row("LatitudeRad")), 0)
        Catch ex As Exception
            FatalError(New ErrorMessage(ex))
            End
        Finally
            frmMdi.SetMenuMdi(True)
            frmMdi.DrawMapForms(True, True, True, True, True, True, True, gGeoCoordFind)
        End Try
    End Sub

    ''' <summary>
    ''' Replaces the current point's elevation with the value read from the DEM at its position.
    ''' Priority and interpolation come from the preferences.
    ''' </summary>
    Private Sub SetDemAltitudeToolStripMenuItem1_Click(sender As Object, e As EventArgs) Handles SetDemAltitudeToolStripMenuItem1.Click
        Try
            Me.Cursor = Cursors.WaitCursor

            Dim row As DataRow = DirectCast(BindingContext(grdTrackPoints.DataSource, grdTrackPoints.DataMember).Current, DataRowView).Row
            Dim lng = CDbl(row("LongitudeRad"))
            Dim lat = CDbl(row("LatitudeRad"))
            Dim ele As Short = GetElevation(New GeoCoordRad(lng, lat, 0), gDirDem, gDemManager, gPreferences.demAv.priority, gPreferences.demAv.interpolation)
            ' GetElevation returns a Short, and Short.MinValue marks that no DEM covers the point.
            ' In that case the stored elevation is left unchanged.
            If ele = Short.MinValue Then        ' DEM not available
                MessageBox.Show(My.Resources.Messages.DemNotAvailable, Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Information)
            Else
                ' The raw DEM value is divided by gElevationScale and rounded to the configured
                ' decimals. For example, with a scale of 10 and 1 decimal, a raw value of 1234 is
                ' stored as 123.4.
                row("Elevation") = Math.Round(ele / gElevationScale, gPreferences.elevation.decimal)
            End If
            Me.grdTrackPoints.Invalidate()
            Me.Cursor = Cursors.Default

            ' Leaving here still runs Finally, so the cursor is reset on every path.
            Exit Sub
        Catch ex As Exception
            FatalError(New ErrorMessage(ex))
            End
        Finally
            Me.Cursor = Cursors.Default
        End Try
    End Sub

    ''' <summary>
    ''' Fills the DEM elevation for every point of the current track whose "Selected" flag is true.
    ''' A DBNull flag counts as not selected. Points with no DEM coverage keep their elevation and
    ''' are counted.
    ''' </summary>
    Private Sub SetDemAltitudeForSelectedToolStripMenuItem1_Click(sender As Object, e As EventArgs) Handles SetDemAltitudeForSelectedToolStripMenuItem1.Click
        Try
            Me.Cursor = Cursors.WaitCursor
            Dim count As Integer = 0

            Dim row As DataRow = DirectCast(BindingContext(grdTracks.DataSource, "").Current, DataRowView).Row
            If row.GetChildRows("Track Points", DataRowVersion.Current).Length > 0 Then
                For Each rowchild In row.GetChildRows("Track Points", DataRowVersion.Current)
                    If rowchild.RowState <> DataRowState.Deleted And rowchild.RowState <> DataRowState.Detached Then
                        If Not IsDBNull(rowchild("Selected")) AndAlso CBool(rowchild("Selected")) Then
                            ' processes points with DEM available 
                            Dim lng = CDbl(rowchild("LongitudeRad"))
                            Dim lat = CDbl(rowchild("LatitudeRad"))
                            Dim ele As Short = GetElevation(New GeoCoordRad(lng, lat, 0), gDirDem, gDemManager, gPreferences.demAv.priority, gPreferences.demAv.interpolation)
                            If ele = Short.MinValue Then        ' DEM not available
                                count += 1
                            Else
                                rowchild("Elevation") = Math.Round(ele / gElevationScale, gPreferences.elevation.decimal)
                            End If
                        End If
                    End If
                Next
            End If
            Me.grdTrackPoints.Invalidate()
            Me.Cursor = Cursors.Default
            If count > 0 Then
                ' The count of points left without a DEM value is put into the {0} slot of the
                ' message. Nothing is shown when every selected point was covered.
                MessageBox.Show(Messages.DemNotAllAvailable.Replace("{0}", count.ToString), Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Information)
            End If

            Exit Sub
        Catch ex As Exception
            FatalError(New ErrorMessage(ex))
            End
        Finally
            Me.Cursor = Cursors.Default
        End Try
    End Sub

    ''' <summary>
    ''' Splits the current segment so that the current point becomes the first point of a new
    ''' segment. All later segments move up by one.
    ''' </summary>
    Private Sub NewSegmentToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles NewSegmentToolStripMenuItem.Click
        Try
            Dim cm As CurrencyManager = CType(BindingContext(grdTrackPoints.DataSource, grdTrackPoints.DataMember), CurrencyManager)
            Dim row As DataRow = DirectCast(cm.Current, DataRowView).Row
            ' Position 0 is the first point of the track, which already starts the first segment,
            ' so no split is made there.
            If cm.Position = 0 Then
                MessageBox.Show(Messages.BeginTrack, Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
                Exit Sub
            End If

            Dim startSeg As Integer = CInt(row("SegmentNumber"))
            Dim startPoint As Integer = CInt(row("PointNumber"))

            ' Moves the binding, and with it the grid's current row, to the previous point. If
            ' that point lies in another segment, the current point already begins a segment and
            ' nothing is split.
            cm.Position -= 1
            Dim newSeg As Integer = CInt(DirectCast(cm.Current, DataRowView).Row("SegmentNumber"))
            If startSeg <> newSeg Then
                MessageBox.Show(Messages.BeginTrackSeg, Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
                Exit Sub
            End If

            ' update segment number in track points
            Dim seg = row.GetParentRow("Track Points").GetChildRows("Track Points", DataRowVersion.Current)
            ' Shifts segment numbers on the parent track's points. For example, cutting at point 5
            ' of segment 2 moves points 5 and later of segment 2 into segment 3, and the old
            ' segments 3 and 4 become 4 and 5.
            For i = seg.Length - 1 To 0 Step -1
                If (CInt(seg(i)("SegmentNumber")) = startSeg And CInt(seg(i)("PointNumber")) >= startPoint) Or
                   CInt(seg(i)("SegmentNumber")) > startSeg Then
                    seg(i)("SegmentNumber") = CInt(seg(i)("SegmentNumber")) + 1
                End If
            Next

            ' update point number in track points
            Dim n As Integer = 0
            ' Only the new segment (startSeg + 1) is renumbered from 1, in the order GetChildRows
            ' returns the rows. For example, old points 5, 6 and 7 become 1, 2 and 3. Shifted
            ' later segments keep their point numbers.
            For i = 0 To seg.Length - 1
                If CInt(seg(i)("SegmentNumber")) = startSeg + 1 Then
                    n += 1
                    seg(i)("PointNumber") = n
                End If
            Next

            ' update number of segments
            Dim r As DataRow = row.GetParentRow("Track Points")
            ' One segment was added, so the parent track's NumSegs grows by one.
            r("NumSegs") = CInt(r("NumSegs")) + 1

            Exit Sub
        Catch ex As Exception
            FatalError(New ErrorMessage(ex))
            End
        End Try
    End Sub

    ''' <summary>
    ''' Moves the current point and every point after it into a new track named from the source
    ''' track. Only the earlier points remain in the source track.
    ''' </summary>
    Private Sub DivideTrackToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles DivideTrackToolStripMenuItem.Click
        Try
            Dim row As DataRow = DirectCast(BindingContext(grdTrackPoints.DataSource, grdTrackPoints.DataMember).Current, DataRowView).Row

            Dim startSeg As Integer = row("SegmentNumber")
            Dim startPoint As Integer = row("PointNumber")

            ' set new track name
            Dim r As DataRow = row.GetParentRow("Track Points")
            Dim name As String = Nothing
            If IsDBNull(r("Name")) Then
                name = "N."
            Else
                ' The new name is the source name with an "N." prefix, cut to the preferred
                ' maximum name length. An unnamed track gets just "N.".
                name = TruncateTrim("N." & CStr(r("Name")), gPreferences.track.nameMaxLen)
            End If

            ' create new track
            Dim rTracks As DataRow = Me.Dataset11.Tracks.NewRow()
            ' Copies the parent track's columns by position into the new Tracks row, so both rows
            ' rely on the same column order. The key, name and counters are then overwritten.
            For i = 0 To rTracks.ItemArray.GetLength(0) - 1
                rTracks.Item(i) = r.Item(i)
            Next
            ' With no tracks present the key is 0. Otherwise GetPrimarykey supplies one for the
            ' IndexTrk column.
            Dim key As Integer = 0
            If Me.Dataset11.Tracks.Rows.Count > 0 Then
                key = GetPrimarykey(Me.Dataset11.Tracks, "IndexTrk")
            End If
            rTracks.Item("IndexTrk") = key
            If name <> "" Then rTracks("Name") = name
            rTracks("NumSegs") = 0
            rTracks("NumPoints") = 0
            ' If adding the track breaks a table constraint, the user sees TrkExists and the
            ' source track is left untouched, because no points have been moved yet.
            Try
                Me.Dataset11.Tracks.Rows.Add(rTracks)
            Catch ex As Exception
                MessageBox.Show(Messages.TrkExists, Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
                Exit Sub
            End Try

            ' convert point to new track
            Dim n As Integer = 0
            Dim seg = row.GetParentRow("Track Points").GetChildRows("Track Points", DataRowVersion.Current)
            For i = 0 To seg.Length - 1
                ' Copies the current point, the points after it in its segment, and all points of
                ' later segments.
                If (CInt(seg(i)("SegmentNumber")) = startSeg And CInt(seg(i)("PointNumber")) >= startPoint) Or
                    CInt(seg(i)("SegmentNumber")) > startSeg Then
                    ' Each qualifying point is copied column by column and attached to the new
                    ' track through IndexTrk.
                    Dim rPoints As DataRow = Me.Dataset11.TracksPoints.NewRow()
                    For j = 0 To rPoints.ItemArray.GetLength(0) - 1
                        rPoints.Item(j) = seg(i).Item(j)
                    Next
                    rPoints("IndexTrk") = rTracks("IndexTrk")
                    ' Segments are renumbered so that the cut segment becomes 1. For example,
                    ' cutting at point 4 of segment 2 in a track with segments 2 and 3 turns them
                    ' into segments 1 and 2.
                    rPoints("SegmentNumber") = CInt(seg(i)("SegmentNumber")) - startSeg + 1
                    ' Points of the cut segment are numbered again from 1. Points of later
                    ' segments keep their numbers, because those segments are copied whole.
                    If CInt(seg(i)("SegmentNumber")) = startSeg Then
                        n += 1
                        rPoints("PointNumber") = n
                    Else
                        rPoints("PointNumber") = seg(i)("PointNumber")
                    End If
                    Me.Dataset11.TracksPoints.Rows.Add(rPoints)
                    ' The points are visited in row order, so NumSegs ends as the segment number
                    ' of the last copied point, and NumPoints counts every copied point.
                    rTracks("NumSegs") = rPoints("SegmentNumber")
                    rTracks("NumPoints") = CInt(rTracks("NumPoints")) + 1
                End If
            Next

            ' delete points in source track
            For Each rowchild In r.GetChildRows("Track Points", DataRowVersion.Current)
                ' Removes the points copied to the new track, so only the points before the
                ' current one remain in this track.
                If (CInt(rowchild("SegmentNumber")) > startSeg Or (CInt(rowchild("SegmentNumber")) = startSeg And CInt(rowchild("PointNumber")) >= startPoint)) Then
                    ' Delete only marks the source points for deletion in the DataSet, so they
                    ' drop out of later current-version child queries.
                    rowchild.Delete()
                End If
            Next

        Catch ex As Exception
            FatalError(New ErrorMessage(ex))
            End
        End Try
    End Sub

End Class
