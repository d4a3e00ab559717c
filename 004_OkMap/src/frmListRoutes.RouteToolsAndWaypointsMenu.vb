' Context-menu handlers for the routes list form, working on a dataset whose Routes and
' RoutesWaypoints tables are joined by the "Route Waypoints" relation. Route commands read the
' current route row through the BindingContext of grdRoutes. They either edit that route's
' waypoint child rows in place, or build a new route row copied column by column and then
' re-parent the copied waypoints by setting their IndexRte to the new route's key, which comes
' from GetPrimarykey. Waypoint commands act on grdRouteWaypoints, and its Opening handler decides
' which items are shown and enabled before any of them can be clicked. Unexpected exceptions in
' every handler go to FatalError, after which End stops the program.
Imports WinForm
Imports System.IO
Imports Cartography

Partial Friend Class frmListRoutes
    Inherits WeifenLuo.WinFormsUI.Docking.DockContent

#Region "Routes"

    ''' <summary>
    ''' Shifts the Elevation of every live waypoint of the current route by a whole number of meters
    ''' entered by the user; for example, an elevation of 120 with input -15 becomes 105.
    ''' </summary>
    Private Sub AdjustAltitudeToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles AdjustAltitudeToolStripMenuItem.Click

        Try
            Me.Cursor = Cursors.WaitCursor

            Dim drv As DataRowView = CType(Me.BindingContext(grdRoutes.DataSource, grdRoutes.DataMember).Current, DataRowView)
            Dim dr As DataRow = drv.Row

            Dim drsWpt = dr.GetChildRows("Route Waypoints")
            ' A route with no waypoints leaves at once; Exit Try still runs the Finally block, so
            ' the wait cursor is reset.
            If drsWpt.Length = 0 Then
                Exit Try
            End If

            Dim mAdjust As String
            Dim mAdjustInteger As Integer

            ' Re-prompts until the text parses as an Integer, so "12.5" asks again while "-20" is
            ' accepted. An empty reply, which InputBox also returns on Cancel, leaves without
            ' changing anything.
            Do
                mAdjust = InputBox(My.Resources.Messages.AdjustMeters)
                If mAdjust = "" Then Exit Try
            Loop While Not Integer.TryParse(mAdjust, Nothing)
            mAdjustInteger = Integer.Parse(mAdjust)

            Dim mNoDemFound As Boolean = False

            Dim drs = dr.GetChildRows("Route Waypoints", DataRowVersion.Current)
            For Each drWp In drs
                ' Deleted and detached rows are skipped because their current values cannot be
                ' read or written.
                If drWp.RowState = DataRowState.Deleted Or drWp.RowState = DataRowState.Detached Then Continue For
                If Not IsDBNull(drWp("Elevation")) Then
                    drWp("Elevation") = CInt(drWp("Elevation")) + mAdjustInteger
                Else
                    ' Waypoints with no elevation are left as they are; the flag only triggers the
                    ' information message after the loop.
                    mNoDemFound = True
                End If

            Next

            ' Forces the waypoint grid to repaint with the new elevations.
            grdRouteWaypoints.Invalidate()

            Me.Cursor = Cursors.Default

            If mNoDemFound Then
                MessageBox.Show(My.Resources.Messages.AltitudeNotAllSpecified, Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Information)
            End If

        Catch ex As Exception
            FatalError(New ErrorMessage(ex))
            End
        Finally
            Me.Cursor = Cursors.Default
        End Try
    End Sub

    ''' <summary>
    ''' Duplicates the current route under the name "C." plus the old name, giving it a new IndexRte
    ''' key and copies of all its waypoints. A route without waypoints is not copied.
    ''' </summary>
    Private Sub CopyRouteToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles CopyRouteToolStripMenuItem.Click
        Try

            Dim drvParent As DataRowView = CType(Me.BindingContext(grdRoutes.DataSource, "").Current, DataRowView)
            Dim drParent As DataRow = drvParent.Row

            Dim mNewName As String
            If IsDBNull(drParent("Name")) Then
                mNewName = "C."
            Else
                ' For example, "Alpine" becomes "C.Alpine"; the prefixed text is passed through
                ' TruncateTrim with the route name length from the preferences.
                mNewName = TruncateTrim("C." & CStr(drParent("Name")), gPreferences.route.nameMaxLen)
            End If

            If drParent.GetChildRows("Route Waypoints").Length = 0 Then
                Exit Try
            End If

            ' Copying by ordinal works because the new row comes from the same Routes table as the
            ' source, so the columns line up.
            Dim drRte As DataRow = Dataset11.Routes.NewRow
            For i As Integer = 0 To drRte.ItemArray.GetLength(0) - 1
                drRte(i) = drParent(i)
            Next

            ' An empty table starts keys at 0; otherwise GetPrimarykey returns one more than the
            ' largest key in the table.
            Dim nextPrimaryKey As Integer = 0
            If Dataset11.Routes.Rows.Count > 0 Then
                nextPrimaryKey = GetPrimarykey(Dataset11.Routes, "IndexRte")
            End If
            drRte("IndexRte") = nextPrimaryKey

            If mNewName <> "" Then
                drRte("Name") = mNewName
            End If

            ' Any exception from Add is reported with the RouExists message, and the handler
            ' returns before any waypoints are copied.
            Try
                Dataset11.Routes.Rows.Add(drRte)
            Catch ex As Exception
                MessageBox.Show(My.Resources.Messages.RouExists, Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
                Exit Sub
            End Try

            Dim drs = drParent.GetChildRows("Route Waypoints", DataRowVersion.Current)
            For Each dr In drs
                Dim WptNew As DataRow = Dataset11.RoutesWaypoints.NewRow
                For i As Integer = 0 To WptNew.ItemArray.GetLength(0) - 1
                    WptNew(i) = dr(i)
                Next
                ' Pointing IndexRte at the new key makes each copied waypoint a child of the copy
                ' rather than of the source route.
                WptNew("IndexRte") = drRte("IndexRte")
                Dataset11.RoutesWaypoints.Rows.Add(WptNew)
            Next

        Catch ex As Exception
            FatalError(New ErrorMessage(ex))
            End
        End Try
    End Sub

    ''' <summary>
    ''' Same as the copy command, with the prefix "I.", but the waypoint order is reversed and each
    ''' copied waypoint has its Datetime cleared.
    ''' </summary>
    Private Sub InvertRouteToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles InvertRouteToolStripMenuItem.Click
        Try

            Dim drvParent As DataRowView = CType(Me.BindingContext(grdRoutes.DataSource, "").Current, DataRowView)
            Dim drParent As DataRow = drvParent.Row

            Dim mNewName As String
            If IsDBNull(drParent("Name")) Then
                mNewName = "I."
            Else
                mNewName = TruncateTrim("I." & CStr(drParent("Name")), gPreferences.route.nameMaxLen)
            End If

            If drParent.GetChildRows("Route Waypoints").Length = 0 Then
                Exit Try
            End If

            Dim drRte As DataRow = Dataset11.Routes.NewRow
            For i As Integer = 0 To drRte.ItemArray.GetLength(0) - 1
                drRte(i) = drParent(i)
            Next

            Dim nextPrimaryKey As Integer = 0
            If Dataset11.Routes.Rows.Count > 0 Then
                nextPrimaryKey = GetPrimarykey(Dataset11.Routes, "IndexRte")
            End If
            drRte("IndexRte") = nextPrimaryKey

            If mNewName <> "" Then
                drRte("Name") = mNewName
            End If

            Try
                Dataset11.Routes.Rows.Add(drRte)
            Catch ex As Exception
                MessageBox.Show(My.Resources.Messages.RouExists, Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
                Exit Sub
            End Try

            Dim drs = drParent.GetChildRows("Route Waypoints", DataRowVersion.Current)
            For Each dr In drs
                Dim WptNew As DataRow = Dataset11.RoutesWaypoints.NewRow
                For i As Integer = 0 To WptNew.ItemArray.GetLength(0) - 1
                    WptNew(i) = dr(i)
                Next
                WptNew("IndexRte") = drRte("IndexRte")
                ' Mirrors the position: with n waypoints, the new index is n + 1 - old. For
                ' example, with n = 4, index 1 becomes 4 and index 4 becomes 1, assuming the
                ' indexes run 1 to n.
                WptNew("IndexWpt") = drParent.GetChildRows("Route Waypoints", DataRowVersion.Current).Length + 1 - CInt(dr("IndexWpt"))
                ' Timestamps are not carried into the reversed route.
                WptNew("Datetime") = DBNull.Value
                Dataset11.RoutesWaypoints.Rows.Add(WptNew)
            Next

        Catch ex As Exception
            FatalError(New ErrorMessage(ex))
            End
        End Try
    End Sub

    ''' <summary>
    ''' Appends the current route's waypoints to a route named "JOIN", creating that route first if
    ''' none exists.
    ''' </summary>
    Private Sub AddToJoinRouteToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles AddToJoinRouteToolStripMenuItem.Click
        Try
            Dim drvParent As DataRowView = CType(Me.BindingContext(grdRoutes.DataSource, "").Current, DataRowView)
            Dim drParent As DataRow = drvParent.Row
            If drParent.GetChildRows("Route Waypoints").Length = 0 Then
                Exit Try
            End If

            ' Adding JOIN to itself is refused, since it would append to the same route whose
            ' children are being read.
            If Not IsDBNull(drParent("Name")) Then
                If (drParent("Name").ToString = "JOIN") Then
                    MessageBox.Show(My.Resources.Messages.CannotAddToItself, Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
                    Exit Try
                End If
            End If

            Dim DrJoin As DataRow = Nothing
            ' If several routes are named JOIN, the first row returned by Select is used.
            Dim drsJoin As DataRow() = Dataset11.Routes.Select("Name = 'JOIN'")
            If drsJoin.Length <= 0 Then
                ' A new JOIN route takes the current route's column values, then gets its own key,
                ' the name JOIN and a waypoint count of 0.
                DrJoin = Dataset11.Routes.NewRow
                For i As Integer = 0 To DrJoin.ItemArray.GetLength(0) - 1
                    DrJoin(i) = drParent(i)
                Next
                Dim nextPrimaryKey As Integer = 0
                If Dataset11.Routes.Rows.Count > 0 Then
                    nextPrimaryKey = GetPrimarykey(Dataset11.Routes, "IndexRte")
                End If

                DrJoin("IndexRte") = nextPrimaryKey
                DrJoin("Name") = "JOIN"
                DrJoin("NumWaypoints") = 0
                Dataset11.Routes.Rows.Add(DrJoin)
            Else
                DrJoin = drsJoin(0)
            End If


            ' The offset is read once before the loop, so it stays fixed while NumWaypoints grows.
            ' For example, if JOIN holds 3 waypoints and the route adds indexes 1 and 2, they
            ' become 4 and 5, and NumWaypoints ends at 5.
            Dim mWptIndex As Integer = CInt(DrJoin("NumWaypoints"))
            Dim drs = drParent.GetChildRows("Route Waypoints", DataRowVersion.Current)
            For Each dr In drs
                DrJoin("NumWaypoints") = CInt(DrJoin("NumWaypoints")) + 1
                Dim WptNew As DataRow = Dataset11.RoutesWaypoints.NewRow
                For i As Integer = 0 To WptNew.ItemArray.GetLength(0) - 1
                    WptNew(i) = dr(i)
                Next
                WptNew("IndexRte") = DrJoin("IndexRte")
                WptNew("IndexWpt") = CInt(dr("IndexWpt")) + mWptIndex
                Dataset11.RoutesWaypoints.Rows.Add(WptNew)
            Next

        Catch ex As Exception
            FatalError(New ErrorMessage(ex))
            End
        End Try
    End Sub

    ''' <summary>
    ''' Restores the routes grid to its layout named "Factory".
    ''' </summary>
    Private Sub DefaultGridLayoutToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles DefaultGridLayoutToolStripMenuItem.Click
        Try
            grdRoutes.LoadLayout("Factory")
        Catch ex As Exception
            FatalError(New ErrorMessage(ex))
            End
        End Try
    End Sub

    Private Sub GridPrintToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles GridPrintToolStripMenuItem.Click
        Try
            grdRoutes.Print()

        Catch ex As Exception
            FatalError(New ErrorMessage(ex))
            End
        End Try
    End Sub

    Private Sub GridExportToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles GridExportToolStripMenuItem.Click
        Try

            ' An empty path from Export means nothing was written, and the handler stops without
            ' asking to open a file.
            Dim mFile As String = grdRoutes.Export()
            If mFile = "" Then
                Exit Try
            End If

            If MessageBox.Show(My.Resources.Messages.OpenFile, Me.Text, MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button1) = DialogResult.Yes Then
                Using myProcess As New Process
                    myProcess.StartInfo.FileName = mFile
                    ' Shell execution lets a document path open in its associated program rather
                    ' than requiring an executable.
                    myProcess.StartInfo.UseShellExecute = True
                    myProcess.StartInfo.CreateNoWindow = False
                    Try
                        myProcess.Start()
                    Catch ex As Exception
                        ' A failed start reports the file path inside the ErrorOpeningFile message
                        ' instead of ending the program.
                        MessageBox.Show(My.Resources.Messages.ErrorOpeningFile.Replace("{0}", myProcess.StartInfo.FileName), Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
                        Exit Sub
                    End Try
                End Using
            End If

        Catch ex As Exception
            FatalError(New ErrorMessage(ex))
            End
        End Try
    End Sub

    ''' <summary>
    ''' Returns one more than the largest integer in the given column, or 0 for an empty table. For
    ''' example, keys 0, 2 and a deleted 5 give 6.
    ''' </summary>
    Private Function GetPrimarykey(ByVal dataView As DataTable, ByVal [field] As String) As Integer
        Try

            If dataView.Rows.Count = 0 Then
                Return 0
            End If

            Dim maxKey As Integer = 0
            For Each row As DataRow In dataView.Rows
                If row.RowState <> DataRowState.Deleted Then
                    maxKey = Math.Max(maxKey, Convert.ToInt32(row([field])))
                Else
                    ' A deleted row has no current version, so its original value is read; this
                    ' also keeps its key from being reused while the deletion is pending.
                    maxKey = Math.Max(maxKey, Convert.ToInt32(row([field], DataRowVersion.Original)))
                End If
            Next
            Return maxKey + 1
        Catch ex As Exception
            FatalError(New ErrorMessage(ex))
            End
        End Try
    End Function
#End Region

#Region "Route Waypoints"

    Private Sub ContextMenuStrip2_Opening(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles ContextMenuStrip2.Opening

        Try

            ' The menu is cancelled when there is no current row, when the current row is the
            ' grid's new-row placeholder, or when the row has uncommitted edits, so no item acts
            ' on a row that is not yet in the table.
            If IsNothing(grdRouteWaypoints.CurrentRow) Then
                e.Cancel = True
                Exit Try
            End If
            If grdRouteWaypoints.CurrentRow.Index = grdRouteWaypoints.NewRowIndex Then
                e.Cancel = True
                Exit Try
            End If
            If grdRouteWaypoints.IsCurrentRowDirty Then
                e.Cancel = True
                Exit Try
            End If

            ' When mChoose is set, the selection, DEM altitude and move items are hidden together
            ' with their separators; otherwise they are all shown again.
            If mChoose Then
                SelectAllToolStripMenuItem1.Visible = False
                UnselectAllToolStripMenuItem1.Visible = False
                ToolStripSeparator3.Visible = False
                SetDemAltitudeToolStripMenuItem1.Visible = False
                SetDemAltitudeForSelectedToolStripMenuItem1.Visible = False
                ToolStripSeparator4.Visible = False
                MoveDownToolStripMenuItem.Visible = False
                MoveUpToolStripMenuItem.Visible = False
                ToolStripSeparator5.Visible = False
            Else
                SelectAllToolStripMenuItem1.Visible = True
                UnselectAllToolStripMenuItem1.Visible = True
                ToolStripSeparator3.Visible = True
                SetDemAltitudeToolStripMenuItem1.Visible = True
                SetDemAltitudeForSelectedToolStripMenuItem1.Visible = True
                ToolStripSeparator4.Visible = True
                MoveDownToolStripMenuItem.Visible = True
                MoveUpToolStripMenuItem.Visible = True
                ToolStripSeparator5.Visible = True
            End If

            Dim drv As DataRowView = CType(Me.BindingContext(grdRouteWaypoints.DataSource, grdRouteWaypoints.DataMember).Current, DataRowView)
            Dim dr As DataRow = drv.Row

            ' Both link items start disabled on each opening. Open link is enabled whenever Link
            ' is non-empty, while Show properties needs the first decoded href to be an existing
            ' file.
            OpenLinkToolStripMenuItem1.Enabled = False
            ShowPropertiesToolStripMenuItem1.Enabled = False
            If dr("Link").ToString <> "" Then
                OpenLinkToolStripMenuItem1.Enabled = True
                Dim mURL = DecodeGpxLinks(dr("Link").ToString)(0).href
                Dim mFile As FileInfo = Nothing
                ' If the href is not a path FileInfo accepts, the constructor throws, mFile stays
                ' Nothing and Show properties remains disabled.
                Try
                    mFile = New FileInfo(mURL)
                Catch ex As Exception

                End Try
                If Not IsNothing(mFile) Then
                    If mFile.Exists Then
                        ShowPropertiesToolStripMenuItem1.Enabled = True
                    End If
                End If
            End If

            Try
                ' The coordinate object is built only as a test: if either radian value is null or
                ' the conversion fails, Copy coordinates is disabled.
                Dim Wpt As New FunctionsCoord.GeoCoordRad(CDbl(dr("LongitudeRad")), CDbl(dr("LatitudeRad")), 0.0)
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
    ''' Marks the Selected column of every live waypoint of the route that is current in grdRoutes,
    ''' not only the rows visible in the waypoint grid.
    ''' </summary>
    Private Sub SelectAllToolStripMenuItem1_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles SelectAllToolStripMenuItem1.Click

        Try


            Dim drv As DataRowView = CType(Me.BindingContext(grdRoutes.DataSource, grdRoutes.DataMember).Current, DataRowView)
            Dim dr As DataRow = drv.Row

            Dim drs = dr.GetChildRows("Route Waypoints", DataRowVersion.Current)
            For Each drWpt In drs
                If drWpt.RowState = DataRowState.Deleted Or drWpt.RowState = DataRowState.Detached Then Continue For
                drWpt("Selected") = True
            Next

        Catch ex As Exception
            FatalError(New ErrorMessage(ex))
            End
        End Try
    End Sub

    Private Sub UnselectAllToolStripMenuItem1_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles UnselectAllToolStripMenuItem1.Click

        Try

            Dim drv As DataRowView = CType(Me.BindingContext(grdRoutes.DataSource, grdRoutes.DataMember).Current, DataRowView)
            Dim dr As DataRow = drv.Row

            Dim drs = dr.GetChildRows("Route Waypoints", DataRowVersion.Current)
            For Each drWpt In drs
                If drWpt.RowState = DataRowState.Deleted Or drWpt.RowState = DataRowState.Detached Then Continue For
                drWpt("Selected") = False
            Next

        Catch ex As Exception
            FatalError(New ErrorMessage(ex))
            End
        End Try
    End Sub

    ''' <summary>
    ''' Sets the Selected check box only on rows highlighted in the waypoint grid, writing through
    ''' the cell value rather than through the data row.
    ''' </summary>
    Private Sub SelectHighlightedToolStripMenuItem1_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles SelectHighlightedToolStripMenuItem1.Click
        Try
            For a = 0 To grdRouteWaypoints.RowCount - 1
                If grdRouteWaypoints.Rows(a).Selected = True Then
                    grdRouteWaypoints.Rows(a).Cells(rtewptSelectedDataGridViewCheckBoxColumn.Name).Value = True
                End If
            Next


        Catch ex As Exception
            FatalError(New ErrorMessage(ex))
            End
        End Try
    End Sub

    ''' <summary>
    ''' The inverse of the highlighted selection: clears the Selected check box on each highlighted
    ''' grid row.
    ''' </summary>
    Private Sub UnselectHighlightedToolStripMenuItem1_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles UnselectHighlightedToolStripMenuItem1.Click
        Try
            For a = 0 To grdRouteWaypoints.RowCount - 1
                If grdRouteWaypoints.Rows(a).Selected = True Then
                    grdRouteWaypoints.Rows(a).Cells(rtewptSelectedDataGridViewCheckBoxColumn.Name).Value = False
                End If
            Next

        Catch ex As Exception
            FatalError(New ErrorMessage(ex))
            End
        End Try
    End Sub

    Private Sub OpenLinkToolStripMenuItem1_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles OpenLinkToolStripMenuItem1.Click
        Try

            Dim drv As DataRowView = CType(Me.BindingContext(grdRouteWaypoints.DataSource, grdRouteWaypoints.DataMember).Current, DataRowView)
            Dim dr As DataRow = drv.Row

            If dr("Link").ToString = "" Then
                Exit Try
            End If

            ' Only the first decoded link is opened, with the program set in the photo
            ' preferences. A non-empty return from OpenLinkFile is error text and is shown to the
            ' user.
            Dim mMsg As String = OpenLinkFile(DecodeGpxLinks(dr("Link").ToString)(0).href, gPreferences.photo.openWith)
            If mMsg <> "" Then
                MessageBox.Show(mMsg, Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
            End If

        Catch ex As Exception
            FatalError(New ErrorMessage(ex))
            End
        End Try
    End Sub


#End Region

End Class
