Imports System.IO
Imports Cartography
Imports Cartography.XsdGpx
Imports WeifenLuo.WinFormsUI.Docking
Imports WinForm

' The pieces of the waypoint list that its other files call or that its designer's controls need:
' grid event wiring, loading of the table, keys, distances and azimuths from a chosen waypoint,
' the double click of the choose mode, the context menu, the filter and the talkers' notifications.
' Written in the way frmListRoutes and frmListTracks do the same things.
Partial Friend Class frmListWaypoints
    Inherits DockContent

    ''' <summary>
    ''' AddHandler adds the handler again on each call, so this runs once per grid.
    ''' </summary>
    Private Sub AddHandlersDataGridView(ByVal grd As DataGridViewPlus)
        ' The formatting, end-edit and click handlers compare the sender's Name with grdWaypoints,
        ' so a grid other than grdWaypoints wired here would get only the parts of their work that
        ' sit outside those checks.
        Try
            AddHandler grd.CellValidating, AddressOf DataGridViewCellValidating
            AddHandler grd.CellValidated, AddressOf DataGridViewCellValidated
            AddHandler grd.RowEnter, AddressOf DataGridViewRowEnter
            AddHandler grd.RowValidating, AddressOf DataGridViewRowValidating
            AddHandler grd.UserAddedRow, AddressOf DataGridViewUserAddedRow
            AddHandler grd.UserDeletingRow, AddressOf DataGridViewUserDeletingRow
            AddHandler grd.UserDeletedRow, AddressOf DataGridViewUserDeletedRow
            ' CellFormatting runs for every painted cell, so its handler decodes the Base64
            ' preview and builds a new font each time a row is drawn; costly work added to it runs
            ' on every repaint.
            AddHandler grd.CellFormatting, AddressOf DataGridViewCellFormatting
            AddHandler grd.CellBeginEdit, AddressOf DataGridViewCellBeginEdit
            ' On the link column, the end-edit handler reads the photo and fills Width, Height,
            ' Direction, DirectionRef and the Base64 Image that the formatting handler later
            ' decodes.
            AddHandler grd.CellEndEdit, AddressOf DataGridViewCellEndEdit
            AddHandler grd.CellClick, AddressOf DataGridViewCellClick
            AddHandler grd.CellMouseDoubleClick, AddressOf DataGridViewCellMouseDoubleClick
        Catch ex As Exception
            FatalError(New WinForm.ErrorMessage(ex))
            End
        End Try
    End Sub

    ''' <summary>
    ''' Rebuilds the table from the GPX data in memory. In choose mode every loaded file is listed
    ''' with its index; otherwise only the current file, with IndexFil -1.
    ''' </summary>
    Public Sub CaricaDati()
        Dim dr As DataRow
        Try
            ' The Finally block puts back the default cursor whether or not loading succeeds.
            Cursor = Cursors.WaitCursor
            ' Detaching the grid first keeps it from formatting and validating rows while the
            ' tables are cleared and refilled; it is reattached only after AcceptChanges.
            grdWaypoints.DataSource = Nothing

            ' Clear empties every table of the dataset, LineWidth included, which is why that list
            ' is rebuilt below on each load.
            Dataset11.Clear()
            ' Constraint checks and index upkeep are suspended for the bulk load. EndLoadData and
            ' EnforceConstraints = True check everything once at the end; a row that breaks a
            ' constraint throws there and goes to FatalError.
            Dataset11.EnforceConstraints = False
            Dataset11.Waypoints.BeginLoadData()

            ' Example: two files with 3 and 2 waypoints pass the pairs (0,0), (0,1), (0,2), (1,0),
            ' (1,1) to CaricaWpt. Outside choose mode, a current file with 3 waypoints gives
            ' (-1,0), (-1,1), (-1,2).
            If mChoose Then
                For iFil As Integer = 0 To mGpxs.gpxFileCollection.Count - 1
                    For iWpt As Integer = 0 To mGpxs.gpxFileCollection.Item(iFil).gpxs.wptCollection.Count - 1
                        CaricaWpt(mGpxs.gpxFileCollection.Item(iFil).gpxs.wptCollection.Item(iWpt), iFil, iWpt)
                    Next
                Next
            ElseIf Not IsNothing(mGpxs.gpxFileCollection) AndAlso mGpxs.gpxFileCollection.Count > 0 Then
                ' currentGpx picks the single file shown outside choose mode.
                For iWpt As Integer = 0 To mGpxs.gpxFileCollection.Item(mGpxs.currentGpx).gpxs.wptCollection.Count - 1
                    CaricaWpt(mGpxs.gpxFileCollection.Item(mGpxs.currentGpx).gpxs.wptCollection.Item(iWpt), -1, iWpt)
                Next
            End If

            'Type line width: an empty entry first, then widths 1 to 25
            dr = Dataset11.LineWidth.NewRow
            Dataset11.LineWidth.Rows.Add(dr)
            For iNum As Integer = 1 To 25
                ' The row added just before this loop gets no Num, so its value stays DBNull and
                ' gives the blank choice.
                dr = Dataset11.LineWidth.NewRow
                dr("Num") = iNum
                Dataset11.LineWidth.Rows.Add(dr)
            Next

            ' EndLoadData comes before constraints are turned back on, so indexes are rebuilt once
            ' for the whole load before the check runs.
            Dataset11.Waypoints.EndLoadData()
            Dataset11.EnforceConstraints = True
            ' AcceptChanges marks every loaded row Unchanged, so only later edits count as
            ' changes. It also makes these values the Original version that GetPrimarykey reads
            ' from rows deleted afterwards.
            Dataset11.AcceptChanges()

            ' From here the grid shows the rows through WaypointsBindingSource, whose Filter the
            ' filter boxes set.
            grdWaypoints.DataSource = WaypointsBindingSource

            ' The distances and azimuths follow the waypoint chosen before a refresh, if any.
            If mDistIndexWpt <> -1 Then CalcDistAzi(mDistIndexFil, mDistIndexWpt)

            ' With no rows, Rows(0) would throw, so the current cell is placed on the name column
            ' only when a row exists.
            If grdWaypoints.RowCount > 0 Then
                grdWaypoints.CurrentCell = grdWaypoints.Rows(0).Cells(wptNameDataGridViewTextBoxColumn.Name)
            End If
            grdWaypoints.Focus()

        Catch ex As Exception
            ' FatalError reports the exception, and End then stops the whole application, the
            ' pattern every handler in this class follows.
            FatalError(New WinForm.ErrorMessage(ex))
            End
        Finally
            Cursor = Cursors.Default
        End Try
    End Sub

    ''' <summary>
    ''' One more than the largest key, deleted rows included, so a freed key is not reused. An
    ''' empty table gives 0.
    ''' </summary>
    Private Function GetPrimarykey(ByVal dataView As DataTable, ByVal [field] As String) As Integer
        Try
            ' Example: keys 0 and 4 plus a deleted row that held 7 give 8.
            If dataView.Rows.Count = 0 Then Return 0
            Dim maxKey As Integer = 0
            For Each row As DataRow In dataView.Rows
                ' Reading the current value of a deleted row throws, so its key is taken from the
                ' Original version instead.
                If row.RowState <> DataRowState.Deleted Then
                    ' A DBNull key makes Convert.ToInt32 throw, and that ends in FatalError.
                    maxKey = Math.Max(maxKey, Convert.ToInt32(row([field])))
                Else
                    maxKey = Math.Max(maxKey, Convert.ToInt32(row([field], DataRowVersion.Original)))
                End If
            Next
            Return maxKey + 1
        Catch ex As Exception
            FatalError(New WinForm.ErrorMessage(ex))
            End
        End Try
    End Function

    ''' <summary>
    ''' Fills DistSel and AziSel of every row with the distance and azimuth from the waypoint with
    ''' the given file and waypoint index. With -1 (no reference waypoint) both columns are
    ''' cleared.
    ''' </summary>
    Private Sub CalcDistAzi(ByVal lIndexFil As Integer, ByVal lIndexWpt As Integer)
        Try
            ' The reference is found by IndexFil and IndexWpt rather than by grid position, so it
            ' survives sorting, filtering and a reload that keeps those indices.
            Dim lFrom As DataRow = Nothing
            If lIndexWpt <> -1 Then
                For Each dRow As DataRow In Dataset11.Waypoints.Rows
                    ' Reading values of a deleted row throws, so such rows are skipped both here
                    ' and in the loop below.
                    If dRow.RowState = DataRowState.Deleted Then Continue For
                    If CInt(dRow("IndexFil")) = lIndexFil AndAlso CInt(dRow("IndexWpt")) = lIndexWpt Then
                        lFrom = dRow
                        Exit For
                    End If
                Next
            End If

            Dim lGeoFrom As FunctionsCoord.GeoCoordRad = Nothing
            ' If no row matches the pair, for example after a reload without that waypoint,
            ' lGeoFrom stays Nothing and the loop below clears every row.
            If Not IsNothing(lFrom) Then lGeoFrom = New FunctionsCoord.GeoCoordRad(CDbl(lFrom("LongitudeRad")), CDbl(lFrom("LatitudeRad")), 0)

            For Each dRow As DataRow In Dataset11.Waypoints.Rows
                If dRow.RowState = DataRowState.Deleted Then Continue For
                ' Rows without a longitude or latitude get DBNull in both columns even when a
                ' reference exists.
                If IsNothing(lGeoFrom) OrElse IsDBNull(dRow("LongitudeRad")) OrElse IsDBNull(dRow("LatitudeRad")) Then
                    dRow("DistSel") = DBNull.Value
                    dRow("AziSel") = DBNull.Value
                Else
                    Dim lGeoTo As New FunctionsCoord.GeoCoordRad(CDbl(dRow("LongitudeRad")), CDbl(dRow("LatitudeRad")), 0)
                    ' Metres and radians are shown in the units of the preferences.
                    dRow("DistSel") = Math.Round(Cartography.Functions.OrthodromicDistance(lGeoFrom, lGeoTo, App.gGpxDatum) / App.gDistanceScale, App.gPreferences.distance.decimal)
                    ' The reference row keeps its computed distance but gets no azimuth, since
                    ' there is no direction from a point to itself.
                    If dRow Is lFrom Then
                        dRow("AziSel") = DBNull.Value
                    Else
                        ' The azimuth is converted and rounded like the distance: divided by
                        ' gCourseScale, then rounded to course.decimal places.
                        dRow("AziSel") = Math.Round(Cartography.Functions.ComputeAzimuth(lGeoFrom, lGeoTo, App.gGpxDatum) / App.gCourseScale, App.gPreferences.course.decimal)
                    End If
                End If
            Next
            ' Invalidate repaints the grid so the new DistSel and AziSel values show at once.
            grdWaypoints.Invalidate()

        Catch ex As Exception
            FatalError(New WinForm.ErrorMessage(ex))
            End
        End Try
    End Sub

    ''' <summary>
    ''' In choose mode a double click on a row picks that waypoint, as the OK button does.
    ''' </summary>
    Private Sub DataGridViewCellMouseDoubleClick(ByVal sender As Object, ByVal e As DataGridViewCellMouseEventArgs)
        Try
            ' Outside choose mode a double click does nothing in this handler.
            If Not mChoose Then Exit Sub
            ' Header cells report an index of -1, so a double click on a header, for example to
            ' resize a column, picks no waypoint.
            If e.RowIndex < 0 Or e.ColumnIndex < 0 Then Exit Sub
            ' PerformClick runs the OK button's own Click handler, so the double click and the
            ' button take the same path.
            cmdOk.PerformClick()
        Catch ex As Exception
            FatalError(New WinForm.ErrorMessage(ex))
            End
        End Try
    End Sub

#Region "Context menu"

    ''' <summary>
    ''' The menu opens only on a saved, committed row. In choose mode the editing items are
    ''' hidden.
    ''' </summary>
    Private Sub ContextMenuStrip1_Opening(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles ContextMenuStrip1.Opening
        Try
            ' The new row and a row with uncommitted edits have no committed DataRow behind the
            ' currency manager's Current, so the menu is cancelled before Current is read. Every
            ' item handler relies on this check.
            If IsNothing(grdWaypoints.CurrentRow) OrElse grdWaypoints.CurrentRow.Index = grdWaypoints.NewRowIndex OrElse grdWaypoints.IsCurrentRowDirty Then
                e.Cancel = True
                Exit Sub
            End If

            ' The selection and DEM items change rows, so they are hidden in choose mode.
            SelectAllToolStripMenuItem.Visible = Not mChoose
            UnselectAllToolStripMenuItem.Visible = Not mChoose
            SelectHighlightedToolStripMenuItem.Visible = Not mChoose
            UnselectHighlightedToolStripMenuItem.Visible = Not mChoose
            ToolStripSeparator0.Visible = Not mChoose
            SetDemAltitudeToolStripMenuItem.Visible = Not mChoose
            SetDemAltitudeForSelectedToolStripMenuItem.Visible = Not mChoose
            ToolStripSeparator1.Visible = Not mChoose

            Dim dr As DataRow = CType(CType(BindingContext(grdWaypoints.DataSource, ""), CurrencyManager).Current, DataRowView).Row
            ' Open link needs only some link text; Properties also needs the first decoded link to
            ' name an existing file.
            OpenLinkToolStripMenuItem.Enabled = dr("Link").ToString <> ""
            ShowPropertiesToolStripMenuItem.Enabled = False
            If dr("Link").ToString <> "" Then
                Dim fi As FileInfo = Nothing
                ' Undecodable link text or an invalid path throws into the empty Catch, leaving
                ' Properties disabled.
                Try : fi = New FileInfo(DecodeGpxLinks(dr("Link").ToString)(0).href) : Catch ex As Exception : End Try
                If Not IsNothing(fi) AndAlso fi.Exists Then ShowPropertiesToolStripMenuItem.Enabled = True
            End If

        Catch ex As Exception
            FatalError(New WinForm.ErrorMessage(ex))
            End
        End Try
    End Sub

    Private Sub SelectAllToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles SelectAllToolStripMenuItem.Click
        ' Select with the binding source's Filter returns only the rows that pass the current
        ' filter, so hidden rows keep their Selected value; with no filter, every row is returned.
        SetSelected(Dataset11.Waypoints.Select(WaypointsBindingSource.Filter), True)
    End Sub

    Private Sub UnselectAllToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles UnselectAllToolStripMenuItem.Click
        SetSelected(Dataset11.Waypoints.Select(WaypointsBindingSource.Filter), False)
    End Sub

    Private Sub SetSelected(ByVal lRows() As DataRow, ByVal lValue As Boolean)
        Try
            For Each dr As DataRow In lRows
                ' Deleted and detached rows are skipped, so only live rows get the new value.
                If Not (dr.RowState = DataRowState.Deleted) And Not (dr.RowState = DataRowState.Detached) Then
                    dr("Selected") = lValue
                End If
            Next
        Catch ex As Exception
            FatalError(New WinForm.ErrorMessage(ex))
            End
        End Try
    End Sub

    Private Sub SelectHighlightedToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles SelectHighlightedToolStripMenuItem.Click
        For intR As Integer = 0 To grdWaypoints.RowCount - 1
            ' Writing through the grid cell lets the grid push the value into the bound Selected
            ' column; only highlighted rows change.
            If grdWaypoints.Rows(intR).Selected Then grdWaypoints.Rows(intR).Cells(wptSelectedDataGridViewCheckBoxColumn.Name).Value = True
        Next
    End Sub

    Private Sub UnselectHighlightedToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles UnselectHighlightedToolStripMenuItem.Click
        For intR As Integer = 0 To grdWaypoints.RowCount - 1
            If grdWaypoints.Rows(intR).Selected Then grdWaypoints.Rows(intR).Cells(wptSelectedDataGridViewCheckBoxColumn.Name).Value = False
        Next
    End Sub

    Private Function CurrentWaypointRow() As DataRow
        ' Callers are menu item handlers, and the menu opens only after the Opening handler has
        ' refused the new row and a dirty row.
        Return CType(CType(BindingContext(grdWaypoints.DataSource, ""), CurrencyManager).Current, DataRowView).Row
    End Function

    Private Sub CopyCoordinatesToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles CopyCoordinatesToolStripMenuItem.Click
        Try
            Dim lDataRow As DataRow = CurrentWaypointRow()
            ' Stored in the GPX datum, copied in the standard datum.
            Dim lGeoCoord As New FunctionsCoord.GeoCoordRad(CDbl(lDataRow("LongitudeRad")), CDbl(lDataRow("LatitudeRad")), 0)
            ' The copy is converted from the GPX datum to the standard datum, so it can differ
            ' from the stored radians.
            lGeoCoord = Cartography.Functions.ConvDatum(lGeoCoord, App.gGpxDatum, App.gStdDatum)
            ' viewDecimalDeg chooses the format the coordinates are written in.
            CoordinateClipboard.SetHistoryCoordinates(lGeoCoord, App.gPreferences.general.viewDecimalDeg)
        Catch ex As Exception
            FatalError(New WinForm.ErrorMessage(ex))
            End
        End Try
    End Sub

    Private Sub FindOnMapsToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles FindOnMapsToolStripMenuItem.Click
        Try
            Dim lDataRow As DataRow = CurrentWaypointRow()
            ' As with the auto-locate click, the shared search point is set first, and the map
            ' forms are then redrawn around it.
            App.gGeoCoordFind = New FunctionsCoord.GeoCoordRad(CDbl(lDataRow("LongitudeRad")), CDbl(lDataRow("LatitudeRad")), 0)
            frmMdi.SetMenuMdi(True)
            frmMdi.DrawMapForms(True, True, True, True, True, True, True, App.gGeoCoordFind)
        Catch ex As Exception
            FatalError(New WinForm.ErrorMessage(ex))
            End
        End Try
    End Sub

    ''' <summary>
    ''' The current waypoint becomes the one distances and azimuths are measured from.
    ''' </summary>
    Private Sub DistancesToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles DistancesToolStripMenuItem.Click
        Try
            Dim lDataRow As DataRow = CurrentWaypointRow()
            ' The indices are kept in fields so that CaricaDati can measure from the same waypoint
            ' again after a reload.
            mDistIndexFil = CInt(lDataRow("IndexFil"))
            mDistIndexWpt = CInt(lDataRow("IndexWpt"))
            CalcDistAzi(mDistIndexFil, mDistIndexWpt)
        Catch ex As Exception
            FatalError(New WinForm.ErrorMessage(ex))
            End
        End Try
    End Sub

    Private Sub SetDemAltitudeToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles SetDemAltitudeToolStripMenuItem.Click
        Try
            Cursor = Cursors.WaitCursor
            ' The cursor is reset before the message box, so the user does not read the message
            ' under a wait cursor.
            If Not SetDemElevation(CurrentWaypointRow()) Then
                Cursor = Cursors.Default
                MessageBox.Show(My.Resources.Messages.DemNotAvailable, Text, MessageBoxButtons.OK, MessageBoxIcon.Information)
            End If
            grdWaypoints.Invalidate()
        Catch ex As Exception
            FatalError(New WinForm.ErrorMessage(ex))
            End
        Finally
            Cursor = Cursors.Default
        End Try
    End Sub

    Private Sub SetDemAltitudeForSelectedToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles SetDemAltitudeForSelectedToolStripMenuItem.Click
        Try
            Cursor = Cursors.WaitCursor
            Dim lCount As Integer = 0
            ' Only rows ticked Selected are looked up; a DBNull tick counts as not ticked.
            For Each dr As DataRow In Dataset11.Waypoints.Rows
                If dr.RowState = DataRowState.Deleted Or dr.RowState = DataRowState.Detached Then Continue For
                If IsDBNull(dr("Selected")) OrElse Not CBool(dr("Selected")) Then Continue For
                ' lCount counts rows the DEM could not answer. For example, 10 ticked rows of
                ' which 3 have no DEM data give a single message with 3.
                If Not SetDemElevation(dr) Then lCount += 1
            Next
            grdWaypoints.Invalidate()
            Cursor = Cursors.Default
            If lCount > 0 Then MessageBox.Show(My.Resources.Messages.DemNotAllAvailable.Replace("{0}", lCount.ToString), Text, MessageBoxButtons.OK, MessageBoxIcon.Information)
        Catch ex As Exception
            FatalError(New WinForm.ErrorMessage(ex))
            End
        Finally
            Cursor = Cursors.Default
        End Try
    End Sub

    ''' <summary>
    ''' Puts the DEM elevation of the row's point in its Elevation column; False when the DEM has
    ''' no value there (Short.MinValue).
    ''' </summary>
    Private Function SetDemElevation(ByVal lDataRow As DataRow) As Boolean
        ' Priority and interpolation come from the preferences. Short.MinValue is the no-data
        ' result tested just below.
        Dim lElevation As Short = FunctionsEle.GetElevation(New FunctionsCoord.GeoCoordRad(CDbl(lDataRow("LongitudeRad")), CDbl(lDataRow("LatitudeRad")), 0), App.gDirDem, App.gDemManager, App.gPreferences.demAv.priority, App.gPreferences.demAv.interpolation)
        If lElevation = Short.MinValue Then Return False
        ' The elevation is divided by gElevationScale and rounded to elevation.decimal places, the
        ' same pattern used for distance and course.
        lDataRow("Elevation") = Math.Round(lElevation / App.gElevationScale, App.gPreferences.elevation.decimal)
        Return True
    End Function

    Private Sub OpenLinkToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles OpenLinkToolStripMenuItem.Click
        Try
            Dim dRow As DataRow = CurrentWaypointRow()
            If dRow.Item("Link").ToString = "" Then Exit Sub
            ' Only the first decoded link is opened. A non-empty string from OpenLinkFile is an
            ' error text and is shown to the user.
            Dim strError As String = OpenLinkFile(DecodeGpxLinks(dRow.Item("Link").ToString)(0).href, gPreferences.photo.openWith)
            If strError <> "" Then MessageBox.Show(strError, Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
        Catch ex As Exception
            FatalError(New WinForm.ErrorMessage(ex))
        End Try
    End Sub

    Private Sub ShowPropertiesToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ShowPropertiesToolStripMenuItem.Click
        Try
            Dim dRow As DataRow = CurrentWaypointRow()
            If dRow.Item("Link").ToString = "" Then Exit Sub
            Dim strPath As String = DecodeGpxLinks(dRow.Item("Link").ToString)(0).href
            Dim fi As FileInfo = Nothing
            ' The file is checked again at click time, because it may have gone since the menu
            ' opened.
            Try : fi = New FileInfo(strPath) : Catch ex As Exception : End Try
            If IsNothing(fi) OrElse Not fi.Exists Then Exit Sub
            ShowFileProperties(strPath)
        Catch ex As Exception
            FatalError(New WinForm.ErrorMessage(ex))
        End Try
    End Sub

    Private Sub DefaultGridLayoutToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles DefaultGridLayoutToolStripMenuItem.Click
        Try
            ' The layout saved under "Factory" replaces the user's column layout.
            grdWaypoints.LoadLayout("Factory")
        Catch ex As Exception
            FatalError(New WinForm.ErrorMessage(ex))
            End
        End Try
    End Sub

    Private Sub GridPrintToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles GridPrintToolStripMenuItem.Click
        Try
            grdWaypoints.Print()
        Catch ex As Exception
            FatalError(New WinForm.ErrorMessage(ex))
            End
        End Try
    End Sub

    Private Sub GridExportToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles GridExportToolStripMenuItem.Click
        Try
            Dim mFile As String = grdWaypoints.Export()
            ' An empty result ends the handler without asking to open anything.
            If mFile = "" Then Exit Sub
            If MessageBox.Show(My.Resources.Messages.OpenFile, Me.Text, MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button1) = DialogResult.Yes Then
                Using myProcess As New Process
                    myProcess.StartInfo.FileName = mFile
                    ' UseShellExecute opens the file in the program its type is linked to. A start
                    ' failure only shows a message and does not end the application.
                    myProcess.StartInfo.UseShellExecute = True
                    Try
                        myProcess.Start()
                    Catch ex As Exception
                        MessageBox.Show(My.Resources.Messages.ErrorOpeningFile.Replace("{0}", mFile), Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
                    End Try
                End Using
            End If
        Catch ex As Exception
            FatalError(New WinForm.ErrorMessage(ex))
            End
        End Try
    End Sub

#End Region

#Region "Filter"

    ''' <summary>
    ''' Any change to the first column choice or to either filter text reapplies the filter.
    ''' </summary>
    Private Sub cboColumn1_SelectedIndexChanged(sender As Object, e As EventArgs) Handles txtFilter2.TextChanged, cboColumn1.SelectedIndexChanged, txtFilter1.TextChanged
        Try
            Dim lColumn1 As String = ""
            Dim lColumn2 As String = ""
            ' The combos hold header texts; the filter needs the bound column names.
            For Each lColumn As DataGridViewColumn In grdWaypoints.Columns
                ' If two columns share a header text, the one further along in the column order
                ' wins.
                If lColumn.HeaderText = cboColumn1.Text Then lColumn1 = lColumn.DataPropertyName
                If lColumn.HeaderText = cboColumn2.Text Then lColumn2 = lColumn.DataPropertyName
            Next
            ' The old filter is removed first, so emptying both boxes shows every row again; a new
            ' filter is set only when some term is present.
            WaypointsBindingSource.RemoveFilter()
            Dim lFilter As String = ""
            ' Converting to System.String lets numeric columns be matched as text. Example: column
            ' Name and text "a*b" give convert([Name], 'System.String') like '*a[*]b*'.
            If lColumn1 <> "" And txtFilter1.Text <> "" Then lFilter = "convert([" & lColumn1 & "], 'System.String') like '*" & EscapeLikeValue(txtFilter1.Text) & "*'"
            If lColumn2 <> "" And txtFilter2.Text <> "" Then
                ' With both terms present, a row must match both.
                If lFilter <> "" Then lFilter &= " AND "
                lFilter &= "convert([" & lColumn2 & "], 'System.String') like '*" & EscapeLikeValue(txtFilter2.Text) & "*'"
            End If
            If lFilter <> "" Then WaypointsBindingSource.Filter = lFilter
        Catch ex As Exception
            FatalError(New WinForm.ErrorMessage(ex))
            End
        End Try
    End Sub

    ''' <summary>
    ''' Escapes text for a LIKE literal: wildcards and brackets go in brackets, a quote is doubled.
    ''' </summary>
    Private Function EscapeLikeValue(ByVal value As String) As String
        Dim lBuilder As New System.Text.StringBuilder
        For Each lChar As Char In value
            Select Case lChar
                ' Example: "50%" becomes "50[%]" and "it's" becomes "it''s", so the typed text is
                ' matched literally inside the quoted pattern.
                Case "["c, "]"c, "*"c, "%"c
                    lBuilder.Append("[").Append(lChar).Append("]")
                Case "'"c
                    lBuilder.Append("''")
                Case Else
                    lBuilder.Append(lChar)
            End Select
        Next
        Return lBuilder.ToString
    End Function

#End Region

#Region "Talkers"

    ''' <summary>Sends the current row's waypoint to another instance over TCP (talker host and port), as the map's menu does.</summary>
    Private Sub cmnObjSendPositionOkMap_Click(sender As Object, e As EventArgs) Handles cmnObjSendPositionOkMap.Click
        Try
            ' The waypoint record line gets a CRLF ending and is sent with the talker encoding to
            ' the host and port in the preferences.
            mTalker.Send(frmMap.GetWaypointRecord(GetWptFromDataRow(CurrentWaypointRow())).ToLine & vbCrLf, FunctionsServer.GetEncodingTalker(), gPreferences.talker.host, gPreferences.talker.port)
        Catch ex As Exception
            FatalError(New WinForm.ErrorMessage(ex))
            End
        End Try
    End Sub

    ''' <summary>Posts the current row's waypoint to the position web server for each recipient of the preferences.</summary>
    Private Sub cmnObjSendPositionWeb_Click(sender As Object, e As EventArgs) Handles cmnObjSendPositionWeb.Click
        Try
            ' The payload is built once and posted to every recipient id. The trailing slash is
            ' trimmed so the path joins with one slash: host "h/" and id 7 give
            ' "h/api/OkMap/PostRecipient/7".
            Dim lData As String = FunctionsServer.GetWebRemoteData(gPreferences.talker.id, frmMap.GetWaypointRecord(GetWptFromDataRow(CurrentWaypointRow())).ToLine)
            For Each lId As String In gPreferences.webserver.idRecipientTxCollection
                mTalkerApi.PostData(gPreferences.webserver.host.TrimEnd("/"c) & "/api/OkMap/PostRecipient/" & lId, lData, gPreferences.webserver.user, gPreferences.webserver.password)
            Next
        Catch ex As Exception
            FatalError(New WinForm.ErrorMessage(ex))
            End
        End Try
    End Sub

    ''' <summary>
    ''' The talkers report from their own thread; only a failure is shown to the user.
    ''' </summary>
    Private Sub mTalker_Notifications(ByVal notify As Talker.Notification, ByVal data As Object) Handles mTalker.Notifications
        ' Notifications other than errors are ignored.
        If notify = Talker.Notification.ErrorNotify Then ShowTalkerError(CStr(data))
    End Sub

    Private Sub mTalkerApi_Notifications(ByVal notify As TalkerApi.Notification, ByVal dataTx As String, ByVal dataRx As String) Handles mTalkerApi.Notifications
        ' For the web talker, the error text arrives in dataRx.
        If notify = TalkerApi.Notification.ErrorNotify Then ShowTalkerError(dataRx)
    End Sub

    Private Sub ShowTalkerError(ByVal lMessage As String)
        ' Notifications can arrive on a talker thread. BeginInvoke calls this method again on the
        ' form's thread and returns at once, so the talker thread does not wait on the message
        ' box.
        If Me.InvokeRequired Then
            Me.BeginInvoke(New Action(Of String)(AddressOf ShowTalkerError), lMessage)
            Exit Sub
        End If
        MessageBox.Show(lMessage, Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
    End Sub

#End Region

End Class
