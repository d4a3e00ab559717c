' Context-menu and grid-toolbar handlers for the tracks list grid. Each of the three track
' commands reads the row under the grid's CurrencyManager and copies it and its "Track Points"
' child rows into Dataset11. The copies are then renumbered: reversed, flattened into one segment,
' or appended to a shared track named "JOIN". A new track row gets its IndexTrk and is added to
' Tracks before any child point is added, so the points can carry its key. The toolbar handlers
' hand layout reset, printing and export to grdTracks, then optionally open the exported file.
#Region " Imports "

Imports System.Drawing.Drawing2D
Imports System.ComponentModel
Imports Cartography.Functions
Imports Cartography.ShapeFile
Imports WeifenLuo.WinFormsUI.Docking
Imports WinForm

#End Region

Partial Friend Class frmListTracks
    Inherits WeifenLuo.WinFormsUI.Docking.DockContent

#Region "Designer"

#End Region

#Region "Context menu"


    Private Sub InvertTrackToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles InvertTrackToolStripMenuItem.Click
        Try

            Dim drTarget As DataRow
            Dim ClickedRow As DataRow
            ' The selected track is the current item of the CurrencyManager bound to the grid's
            ' data source; its DataRowView gives the underlying Tracks row.
            ClickedRow = CType(CType(BindingContext(grdTracks.DataSource, ""), CurrencyManager).Current, DataRowView).Row
            Dim strName As String

            If IsDBNull(ClickedRow("Name")) Then
                strName = "I."
            Else
                ' The "I." prefix marks the inverted copy, and TruncateTrim applies the
                ' preferences' maximum track name length to the combined name.
                strName = TruncateTrim("I." & CStr(ClickedRow("Name")), App.gPreferences.track.nameMaxLen)
            End If

            ' A track without points produces no copy; returning here happens before any new row
            ' exists.
            If ClickedRow.GetChildRows("Track Points").Length = 0 Then Return
            drTarget = Dataset11.Tracks.NewRow

            Dim NumCols As Integer
            ' on crée un clone du DataRow (plus simple que de tout ajouter colonne par colonne)
            NumCols = drTarget.ItemArray.GetLength(0) - 1
            ' Columns are copied by position, which relies on drTarget coming from the same Tracks
            ' table as ClickedRow.
            For i As Integer = 0 To NumCols
                drTarget(i) = ClickedRow(i)
            Next
            ' on efface les champs spécifiques à la table qui ne doivent pas conserver leurs valeurs du DataRow parent.
            ' Appel à GetPrimarykey (Incrémenter la valeur maximale de l'IndexTrk de la table cible)
            Dim indexTrk As Integer = 0
            ' When Tracks is empty the new key stays 0; otherwise GetPrimarykey supplies it.
            If Dataset11.Tracks.Rows.Count > 0 Then indexTrk = GetPrimarykey(Dataset11.Tracks, "IndexTrk")
            drTarget("IndexTrk") = indexTrk

            If strName <> "" Then drTarget("Name") = strName

            Try
                ' If adding fails, the message reports an existing track and the handler stops
                ' before creating any points.
                Dataset11.Tracks.Rows.Add(drTarget)
            Catch ex As Exception
                MessageBox.Show(My.Resources.Messages.TrkExists, Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Hand)
                Return
            End Try
            Dim PtNum, SegNum As Integer
            ' SegNum starts at -1 so that the first point always triggers the per-segment scan
            ' below.
            SegNum = -1
            PtNum = 0
            ' On boucle sur tous les points du track à inverser
            For Each ChildRow As DataRow In ClickedRow.GetChildRows("Track Points", DataRowVersion.Current)
                Dim drNewChild As DataRow = Dataset11.TracksPoints.NewRow
                For i As Integer = 0 To drNewChild.ItemArray.GetLength(0) - 1
                    drNewChild(i) = ChildRow(i)
                Next
                drNewChild("IndexTrk") = drTarget("IndexTrk")
                ' On each change of segment, the inner loop scans every point to find the highest
                ' PointNumber in that segment, which the mirroring below needs; points 1..5 give
                ' PtNum 5.
                If SegNum <> CInt(ChildRow("SegmentNumber")) Then
                    SegNum = CInt(ChildRow("SegmentNumber"))
                    PtNum = 0
                    For Each ChildRow2 As DataRow In ClickedRow.GetChildRows("Track Points", DataRowVersion.Current)
                        If CInt(ChildRow2("SegmentNumber")) = SegNum AndAlso CInt(ChildRow2("PointNumber")) > PtNum Then PtNum = CInt(ChildRow2("PointNumber"))
                    Next
                End If

                ' Segments are mirrored against the SegmentNumber of the last child row returned.
                ' With a last segment of 3, segment 1 becomes 3, 2 stays 2 and 3 becomes 1.
                drNewChild("SegmentNumber") = CInt(ClickedRow.GetChildRows("Track Points")(ClickedRow.GetChildRows("Track Points").Length - 1)("SegmentNumber")) + 1 - CInt(ChildRow("SegmentNumber"))
                ' Points are mirrored within their segment: with PtNum 5, point 1 becomes 5 and
                ' point 5 becomes 1.
                drNewChild("PointNumber") = PtNum + 1 - CInt(ChildRow("PointNumber"))
                ' Timestamps are cleared because, after reversal, they would no longer follow the
                ' new point order.
                drNewChild("Datetime") = DBNull.Value
                Dataset11.TracksPoints.Rows.Add(drNewChild)
            Next
        Catch ex As Exception
            ' Any error is fatal: after it is reported, End terminates the whole application.
            App.FatalError(New ErrorMessage(ex))
            End
        End Try
    End Sub

    Private Sub MergeSegmentsToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles MergeSegmentsToolStripMenuItem.Click
        Try

            Dim drTarget As DataRow
            Dim ClickedRow As DataRow
            ClickedRow = CType(CType(BindingContext(grdTracks.DataSource, ""), CurrencyManager).Current, DataRowView).Row
            Dim strName As String

            If IsDBNull(ClickedRow("Name")) Then
                strName = "U."
            Else
                ' The "U." prefix marks the merged copy and gets the same length limit as the
                ' inverted one.
                strName = TruncateTrim("U." & CStr(ClickedRow("Name")), App.gPreferences.track.nameMaxLen)
            End If

            If ClickedRow.GetChildRows("Track Points").Length = 0 Then Return
            drTarget = Dataset11.Tracks.NewRow

            Dim NumCols As Integer
            ' on crée un clone du DataRow (plus simple que de tout ajouter colonne par colonne)
            NumCols = drTarget.ItemArray.GetLength(0) - 1
            For i As Integer = 0 To NumCols
                drTarget(i) = ClickedRow(i)
            Next
            ' on efface les champs spécifiques à la table qui ne doivent pas conserver leurs valeurs du DataRow parent.
            ' Appel à GetPrimarykey (Incrémenter la valeur maximale de l'IndexTrk de la table cible)
            Dim indexTrk As Integer = 0
            If Dataset11.Tracks.Rows.Count > 0 Then indexTrk = GetPrimarykey(Dataset11.Tracks, "IndexTrk")
            drTarget("IndexTrk") = indexTrk

            If strName <> "" Then drTarget("Name") = strName

            ' The copy always has exactly one segment, whatever the source's NumSegs.
            drTarget("NumSegs") = 1

            Try
                Dataset11.Tracks.Rows.Add(drTarget)
            Catch ex As Exception
                MessageBox.Show(My.Resources.Messages.TrkExists, Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Hand)
                Return
            End Try
            ' PtNum starts at -1 and is incremented before use, so the n-th point enumerated gets
            ' PointNumber n.
            Dim PtNum As Integer = -1
            For Each ChildRow As DataRow In ClickedRow.GetChildRows("Track Points", DataRowVersion.Current)
                PtNum += 1
                Dim drNewChild As DataRow = Dataset11.TracksPoints.NewRow
                For i As Integer = 0 To drNewChild.ItemArray.GetLength(0) - 1
                    drNewChild(i) = ChildRow(i)
                Next
                drNewChild("IndexTrk") = drTarget("IndexTrk")
                ' Every point goes to segment 1 in enumeration order. Segments 1 (3 points) and 2
                ' (2 points) become points 1..5 of segment 1. The result follows the order
                ' GetChildRows returns, not the old numbers.
                drNewChild("SegmentNumber") = 1
                drNewChild("PointNumber") = PtNum + 1
                Dataset11.TracksPoints.Rows.Add(drNewChild)
            Next
        Catch ex As Exception
            App.FatalError(New ErrorMessage(ex))
            End
        End Try
    End Sub

    Private Sub AddToJoinTrackToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles AddToJoinTrackToolStripMenuItem.Click
        Try

            Dim ClickedRow As DataRow
            ClickedRow = CType(CType(BindingContext(grdTracks.DataSource, ""), CurrencyManager).Current, DataRowView).Row

            If ClickedRow.GetChildRows("Track Points").Length = 0 Then Return

            ' The JOIN track cannot be appended to itself; a warning is shown instead.
            If Not IsDBNull(ClickedRow("Name")) AndAlso ClickedRow("Name").ToString = "JOIN" Then
                MessageBox.Show(My.Resources.Messages.CannotAddToItself, Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Hand)
                Return
            End If

            ' Select is followed by an exact, case-sensitive comparison, so only a track named
            ' exactly "JOIN" qualifies. If several match, the first is used.
            Dim drA As DataRow() = Array.FindAll(Dataset11.Tracks.Select("Name = 'JOIN'"), Function(r) r("Name").ToString = "JOIN")
            Dim drTarget As DataRow = Nothing
            If drA.Length <= 0 Then
                ' With no JOIN track yet, one is created as a copy of the clicked track. It gets
                ' its own key and zero segment and point counts, which the loop below accumulates.
                drTarget = Dataset11.Tracks.NewRow()
                ' on crée un clone du DataRow (plus simple que de tout ajouter colonne par colonne)
                For i As Integer = 0 To drTarget.ItemArray.GetLength(0) - 1
                    drTarget(i) = ClickedRow(i)
                Next
                ' on efface les champs spécifiques à la table qui ne doivent pas conserver leurs valeurs du DataRow parent.
                ' Appel à GetPrimarykey (Incrémenter la valeur maximale de l'IndexTrk de la table cible)
                Dim indexTrk As Integer = 0
                If Dataset11.Tracks.Rows.Count > 0 Then indexTrk = GetPrimarykey(Dataset11.Tracks, "IndexTrk")
                drTarget("IndexTrk") = indexTrk
                drTarget("Name") = "JOIN"
                drTarget("NumSegs") = 0
                drTarget("NumPoints") = 0
                Dataset11.Tracks.Rows.Add(drTarget)
            Else
                drTarget = drA(0)
            End If


            ' On boucle sur tous les points du track à ajouter
            For Each ChildRow As DataRow In ClickedRow.GetChildRows("Track Points", DataRowVersion.Current)
                ' NumPoints grows by one for each appended point.
                drTarget("NumPoints") = CInt(drTarget("NumPoints")) + 1
                Dim drNewChild As DataRow = Dataset11.TracksPoints.NewRow
                For i As Integer = 0 To drNewChild.ItemArray.GetLength(0) - 1
                    drNewChild(i) = ChildRow(i)
                Next
                drNewChild("IndexTrk") = drTarget("IndexTrk")
                ' Segment numbers are shifted past those already in JOIN: with NumSegs 2, source
                ' segments 1..3 become 3..5. PointNumber is kept unchanged.
                drNewChild("SegmentNumber") = CInt(drTarget("NumSegs")) + CInt(ChildRow("SegmentNumber"))
                Dataset11.TracksPoints.Rows.Add(drNewChild)
            Next
            ' NumSegs is updated only after the loop, so every point of this track uses the same
            ' offset. The count grows by the source's NumSegs (2 + 3 = 5 in the example).
            drTarget("NumSegs") = CInt(drTarget("NumSegs")) + CInt(ClickedRow("NumSegs"))
        Catch ex As Exception
            App.FatalError(New ErrorMessage(ex))
            End
        End Try
    End Sub


#End Region

#Region "Datagrid toolstrip"

    Private Sub DefaultGridLayoutToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles DefaultGridLayoutToolStripMenuItem.Click
        Try
            ' Restores the grid layout stored under the name "Factory".
            grdTracks.LoadLayout("Factory")
        Catch ex As Exception
            App.FatalError(New ErrorMessage(ex))
            End
        End Try
    End Sub

    Private Sub GridPrintToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles GridPrintToolStripMenuItem.Click
        Try
            grdTracks.Print()
        Catch ex As Exception
            App.FatalError(New ErrorMessage(ex))
            End
        End Try
    End Sub

    Private Sub GridExportToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles GridExportToolStripMenuItem.Click
        Try
            ' An empty path means nothing was exported, so there is no file to offer to open.
            Dim strFileFullPath As String = grdTracks.Export()
            If strFileFullPath = "" Then Return
            If MessageBox.Show(My.Resources.Messages.OpenFile, Me.Text, MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button1) = Windows.Forms.DialogResult.Yes Then
                Using p As New Process()
                    p.StartInfo.FileName = strFileFullPath
                    ' With UseShellExecute, the file is opened through the shell with the
                    ' application associated to its type.
                    p.StartInfo.UseShellExecute = True
                    p.StartInfo.CreateNoWindow = False
                    Try
                        p.Start()
                    Catch ex As Exception
                        ' Failing to open the file is not fatal. The message names the file by
                        ' replacing {0} with its path, and the handler returns.
                        MessageBox.Show(My.Resources.Messages.ErrorOpeningFile.Replace("{0}", p.StartInfo.FileName), Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
                        Return
                    End Try
                End Using
            End If

        Catch ex As Exception
            App.FatalError(New ErrorMessage(ex))
            End
        End Try

    End Sub


#End Region

End Class
