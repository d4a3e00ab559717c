' Context-menu handlers for the route waypoint grid, plus the text filter on the route grid. Most
' handlers find the waypoint under the cursor through the CurrencyManager that the form's
' BindingContext returns for grdRouteWaypoints, then read or write columns of its DataRow
' directly. The bulk DEM handler starts instead from the current route in grdRoutes and walks its
' "Route Waypoints" child rows. The move handlers reorder by swapping IndexWpt values, so they
' only run under the default ascending sort. Unexpected exceptions go to App.FatalError, and End
' then stops the program.
Option Explicit On
Option Strict On
Imports System.IO
Imports Cartography
Imports WinForm
Imports WeifenLuo.WinFormsUI.Docking

Partial Class frmListRoutes
    Inherits DockContent

    ''' <summary>
    ''' Opens the properties of the file named by the first link of the current waypoint. Nothing
    ''' happens if the Link column is empty or the link is not an existing local file.
    ''' </summary>
    Private Sub ShowPropertiesToolStripMenuItem1_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ShowPropertiesToolStripMenuItem1.Click
        Try
            Dim lDRV As DataRowView = CType(CType(BindingContext(grdRouteWaypoints.DataSource, grdRouteWaypoints.DataMember), CurrencyManager).Current, DataRowView)
            Dim lDataRow As DataRow = lDRV.Row   ' Cast to DataRow
            If lDataRow("Link").ToString = "" Then Exit Sub
            Dim lLink As String = App.DecodeGpxLinks(lDataRow("Link").ToString)(0).href
            Dim lFileInfo As FileInfo = Nothing
            ' A link that is not a valid file path makes the FileInfo constructor throw. The
            ' exception is swallowed, lFileInfo stays Nothing, and the Exists test below then
            ' skips the call.
            Try
                lFileInfo = New FileInfo(lLink)
            Catch ex As Exception
            End Try
            If (Not IsNothing(lFileInfo)) AndAlso lFileInfo.Exists Then
                App.ShowFileProperties(lLink)
            End If
        Catch ex As Exception
            Call App.FatalError(New ErrorMessage(ex))
            End
        End Try
    End Sub

    Private Sub CopyCoordinatesToolStripMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs) Handles CopyCoordinatesToolStripMenuItem.Click
        Try
            Dim lDRV As DataRowView = CType(CType(BindingContext(grdRouteWaypoints.DataSource, grdRouteWaypoints.DataMember), CurrencyManager).Current, DataRowView)
            Dim lDataRow As DataRow = lDRV.Row   ' Cast to DataRow
            ' The row stores angles in radians; elevation is passed as 0 because only the position
            ' is copied.
            Dim lGeoCoord As New FunctionsCoord.GeoCoordRad(CDbl(lDataRow("LongitudeRad")), CDbl(lDataRow("LatitudeRad")), 0)
            ' The row's coordinates are taken to be in the GPX datum and are converted to the
            ' application's standard datum before they reach the clipboard history.
            lGeoCoord = Cartography.Functions.ConvDatum(lGeoCoord, App.gGpxDatum, App.gStdDatum)
            Call CoordinateClipboard.SetHistoryCoordinates(lGeoCoord, App.gPreferences.general.viewDecimalDeg)
        Catch ex As Exception
            Call App.FatalError(New ErrorMessage(ex))
            End
        End Try
    End Sub

    Private Sub FindOnMapsToolStripMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs) Handles FindOnMapsToolStripMenuItem.Click
        Try
            Dim lDRV As DataRowView = CType(CType(BindingContext(grdRouteWaypoints.DataSource, grdRouteWaypoints.DataMember), CurrencyManager).Current, DataRowView)
            Dim lDataRow As DataRow = lDRV.Row   ' Cast to DataRow
            ' The row's radian values are stored as they are, with elevation 0, in the shared find
            ' coordinate that the map redraw below receives.
            App.gGeoCoordFind = New FunctionsCoord.GeoCoordRad(CDbl(lDataRow("LongitudeRad")), CDbl(lDataRow("LatitudeRad")), 0)
        Catch ex As Exception
            Call App.FatalError(New ErrorMessage(ex))
            End
        Finally
            ' Placed in Finally so the menus are refreshed and the maps redrawn around
            ' App.gGeoCoordFind once the coordinate has been set.
            Call frmMdi.SetMenuMdi(True)
            Call frmMdi.DrawMapForms(True, True, True, True, True, True, True, App.gGeoCoordFind)
        End Try
    End Sub

    Private Sub SetDemAltitudeToolStripMenuItem1_Click(ByVal sender As Object, ByVal e As EventArgs) Handles SetDemAltitudeToolStripMenuItem1.Click
        Try
            Cursor = Cursors.WaitCursor
            Dim lDRV As DataRowView = CType(CType(BindingContext(grdRouteWaypoints.DataSource, grdRouteWaypoints.DataMember), CurrencyManager).Current, DataRowView)
            Dim lDataRow As DataRow = lDRV.Row   ' Cast to DataRow
            Dim lLongitudeRad As Double = CDbl(lDataRow("LongitudeRad"))
            Dim lLatitudeRad As Double = CDbl(lDataRow("LatitudeRad"))
            ' GetElevation returns a Short in DEM units. The value -32768 is the code's marker for
            ' "no DEM data at this point".
            Dim lElevation As Short = FunctionsEle.GetElevation(New FunctionsCoord.GeoCoordRad(lLongitudeRad, lLatitudeRad, 0), App.gDirDem, App.gDemManager, App.gPreferences.demAv.priority, App.gPreferences.demAv.interpolation)
            If lElevation = -32768 Then
                Call MessageBox.Show(My.Resources.Messages.DemNotAvailable, Text, MessageBoxButtons.OK, MessageBoxIcon.Information)
            Else
                ' The raw DEM value is divided by App.gElevationScale and rounded to the preferred
                ' number of decimals. For example, a raw value of 1500 with a scale of 2 and 1
                ' decimal gives 750.0.
                lDataRow("Elevation") = Math.Round(lElevation / App.gElevationScale, App.gPreferences.elevation.decimal)
            End If
            ' The cell was changed through the DataRow rather than the grid, so the grid is
            ' repainted to show the new value.
            grdRouteWaypoints.Invalidate()
            Cursor = Cursors.Default
        Catch ex As Exception
            Call App.FatalError(New ErrorMessage(ex))
            End
        Finally
            Cursor = Cursors.Default
        End Try
    End Sub

    ''' <summary>
    ''' Applies DEM elevations to every waypoint flagged Selected in the current route, not only the
    ''' visible current row. Points without DEM data are counted and reported together in a single
    ''' message at the end.
    ''' </summary>
    Private Sub SetDemAltitudeForSelectedToolStripMenuItem1_Click(ByVal sender As Object, ByVal e As EventArgs) Handles SetDemAltitudeForSelectedToolStripMenuItem1.Click
        Try
            Cursor = Cursors.WaitCursor
            Dim lCount As Integer = 0
            Dim lDRV As DataRowView = CType(CType(BindingContext(grdRoutes.DataSource, grdRoutes.DataMember), CurrencyManager).Current, DataRowView)
            Dim lDataRow As DataRow = lDRV.Row   ' Cast to DataRow
            ' The parent is the current row of grdRoutes, and the waypoints are its children
            ' through the "Route Waypoints" relation.
            Dim lRows() As DataRow = lDataRow.GetChildRows("Route Waypoints", DataRowVersion.Current)
            For Each lChildRow As DataRow In lRows
                ' Deleted or detached rows are skipped. Reading their current column values would
                ' throw.
                If Not (lChildRow.RowState = DataRowState.Deleted) And Not (lChildRow.RowState = DataRowState.Detached) Then
                    ' A DBNull Selected value counts as not selected. Without this test, CBool
                    ' would throw.
                    If Not IsDBNull(lChildRow("Selected")) Then
                        If CBool(lChildRow("Selected")) Then
                            Dim lLongitudeRad As Double = CDbl(lChildRow("LongitudeRad"))
                            Dim lLatitudeRad As Double = CDbl(lChildRow("LatitudeRad"))
                            Dim lElevation As Short = FunctionsEle.GetElevation(New FunctionsCoord.GeoCoordRad(lLongitudeRad, lLatitudeRad, 0), App.gDirDem, App.gDemManager, App.gPreferences.demAv.priority, App.gPreferences.demAv.interpolation)
                            If lElevation = -32768 Then
                                lCount += 1
                            Else
                                lChildRow("Elevation") = Math.Round(lElevation / App.gElevationScale, App.gPreferences.elevation.decimal)
                            End If
                        End If
                    End If
                End If
            Next
            grdRouteWaypoints.Invalidate()
            ' The cursor is reset before the message box so the wait cursor is not shown while the
            ' dialog is open.
            Cursor = Cursors.Default
            If lCount > 0 Then
                ' The {0} placeholder in the resource text is replaced by the number of waypoints
                ' that got no elevation.
                Call MessageBox.Show(My.Resources.Messages.DemNotAllAvailable.Replace("{0}", lCount.ToString), Text, MessageBoxButtons.OK, MessageBoxIcon.Information)
            End If
        Catch ex As Exception
            Call App.FatalError(New ErrorMessage(ex))
            End
        Finally
            Cursor = Cursors.Default
        End Try
    End Sub

    Private Sub MoveDownToolStripMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs) Handles MoveDownToolStripMenuItem.Click
        Try
            ' Under any other sort the swapped rows would land at unpredictable positions. The
            ' user is offered the default sort and the move is skipped either way, so it can be
            ' repeated afterwards. The sort in force is read from the list: Mono's grid sorts it
            ' on a header click and leaves the binding's Sort string as it was.
            If RouteWaypointsBindingSource.SortProperty?.Name <> cSortRouteWaypoints OrElse RouteWaypointsBindingSource.SortDirection <> System.ComponentModel.ListSortDirection.Ascending Then
                If MessageBox.Show(My.Resources.Messages.ResetToDefaultSort, Text, MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button1) = DialogResult.Yes Then
                    RouteWaypointsBindingSource.Sort = cSortRouteWaypoints
                End If
                Exit Sub
            End If
            Dim lCurrencyManager As CurrencyManager = CType(BindingContext(grdRouteWaypoints.DataSource, grdRouteWaypoints.DataMember), CurrencyManager)
            Dim lDRV As DataRowView = CType(lCurrencyManager.Current, DataRowView)
            Dim lDataRow As DataRow = lDRV.Row   ' Cast to DataRow
            Dim lParentRow As DataRow = lDataRow.GetParentRow("Route Waypoints")
            Dim lPositionOld As Integer = lCurrencyManager.Position
            ' The last row cannot move down.
            If lPositionOld < grdRouteWaypoints.RowCount - 1 Then
                Dim lPosition1 = lCurrencyManager.Position
                Dim lValue1 As Integer = CInt(lDataRow.Item("IndexWpt"))
                ' The current row (value1) is parked at IndexWpt 0. Under the ascending sort it
                ' jumps to position 0, and the rows above it shift down one place. The steps
                ' assume IndexWpt values are distinct, above 0, and re-sorted after each edit.
                ' Example with A=10, B=20, C=30 and B current at 1: setting B to 0 gives order B,
                ' A, C.
                lDataRow.Item("IndexWpt") = 0

                ' The row below the original one has not shifted, so it is still at position p+1.
                ' In the example this is C, which takes B's old value 20: the order becomes B0,
                ' A10, C20.
                lCurrencyManager.Position = lPosition1 + 1
                lDRV = CType(lCurrencyManager.Current, DataRowView)
                lDataRow = lDRV.Row   ' Cast to DataRow
                Dim lValue2 As Integer = CInt(lDataRow.Item("IndexWpt"))
                lDataRow.Item("IndexWpt") = lValue1

                ' The parked row is now at position 0 and takes the neighbour's old value. In the
                ' example B becomes 30, giving A10, C20, B30.
                lCurrencyManager.Position = 0
                lDRV = CType(lCurrencyManager.Current, DataRowView)
                lDataRow = lDRV.Row   ' Cast to DataRow
                lDataRow.Item("IndexWpt") = lValue2

                ' Moves the selection back onto the moved row, which now sits one place lower.
                lCurrencyManager.Position = lPositionOld + 1
            End If
        Catch ex As Exception
            Call App.FatalError(New ErrorMessage(ex))
            End
        End Try
    End Sub

    Private Sub MoveUpToolStripMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs) Handles MoveUpToolStripMenuItem.Click
        Try
            If RouteWaypointsBindingSource.SortProperty?.Name <> cSortRouteWaypoints OrElse RouteWaypointsBindingSource.SortDirection <> System.ComponentModel.ListSortDirection.Ascending Then
                If MessageBox.Show(My.Resources.Messages.ResetToDefaultSort, Text, MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button1) = DialogResult.Yes Then
                    RouteWaypointsBindingSource.Sort = cSortRouteWaypoints
                End If
                Exit Sub
            End If
            Dim lCurrencyManager As CurrencyManager = CType(BindingContext(grdRouteWaypoints.DataSource, grdRouteWaypoints.DataMember), CurrencyManager)
            Dim lDRV As DataRowView = CType(lCurrencyManager.Current, DataRowView)
            Dim lDataRow As DataRow = lDRV.Row   ' Cast to DataRow
            Dim lParentRow As DataRow = lDataRow.GetParentRow("Route Waypoints")
            Dim lPositionOld As Integer = lCurrencyManager.Position
            ' The first row cannot move up.
            If lPositionOld > 0 Then
                Dim lPosition1 = lCurrencyManager.Position
                Dim lValue1 As Integer = CInt(lDataRow.Item("IndexWpt"))
                ' Same swap as in MoveDown. Parking the current row at 0 moves it to the top and
                ' shifts every row above it down one place. Example with A=10, B=20, C=30 and C
                ' current at 2: the order becomes C0, A10, B20.
                lDataRow.Item("IndexWpt") = 0

                ' Because of that shift, the old position p now holds the row that was just above
                ' the moved one. That is why the index is not decremented here. In the example
                ' this is B, which becomes 30.
                lCurrencyManager.Position = lPosition1
                lDRV = CType(lCurrencyManager.Current, DataRowView)
                lDataRow = lDRV.Row   ' Cast to DataRow
                Dim lValue2 As Integer = CInt(lDataRow.Item("IndexWpt"))
                lDataRow.Item("IndexWpt") = lValue1

                ' The parked row takes the neighbour's old value. In the example C becomes 20,
                ' giving A10, C20, B30.
                lCurrencyManager.Position = 0
                lDRV = CType(lCurrencyManager.Current, DataRowView)
                lDataRow = lDRV.Row   ' Cast to DataRow
                lDataRow.Item("IndexWpt") = lValue2

                ' Moves the selection onto the moved row, which is now one place higher.
                lCurrencyManager.Position = lPositionOld - 1
            End If
        Catch ex As Exception
            Call App.FatalError(New ErrorMessage(ex))
            End
        End Try
    End Sub

    Private Sub DefaultGridLayoutToolStripMenuItem1_Click(ByVal sender As Object, ByVal e As EventArgs) Handles DefaultGridLayoutToolStripMenuItem1.Click
        Try
            grdRouteWaypoints.LoadLayout("Factory")
        Catch ex As Exception
            Call App.FatalError(New ErrorMessage(ex))
            End
        End Try
    End Sub

    Private Sub GridPrintToolStripMenuItem1_Click(ByVal sender As Object, ByVal e As EventArgs) Handles GridPrintToolStripMenuItem1.Click
        Try
            grdRouteWaypoints.Print()
        Catch ex As Exception
            Call App.FatalError(New ErrorMessage(ex))
            End
        End Try
    End Sub

    Private Sub GridExportToolStripMenuItem1_Click(ByVal sender As Object, ByVal e As EventArgs) Handles GridExportToolStripMenuItem1.Click
        Try
            ' An empty file name ends the handler without offering to open anything.
            Dim lFilename As String = grdRouteWaypoints.Export()
            If lFilename = "" Then Exit Sub
            If MessageBox.Show(My.Resources.Messages.OpenFile, Text, MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button1) = DialogResult.Yes Then
                Using lProcess As New Process
                    lProcess.StartInfo.FileName = lFilename
                    ' With shell execution, the exported file opens in the program associated with
                    ' its type.
                    lProcess.StartInfo.UseShellExecute = True
                    lProcess.StartInfo.CreateNoWindow = False
                    Try
                        lProcess.Start()
                    Catch ex As Exception
                        ' A failure to open the file is reported as an ordinary error, not treated
                        ' as fatal. Exit Sub still disposes the Process through the Using block.
                        Call MessageBox.Show(My.Resources.Messages.ErrorOpeningFile.Replace("{0}", lProcess.StartInfo.FileName), Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
                        Exit Sub
                    End Try
                End Using
            End If
        Catch ex As Exception
            Call App.FatalError(New ErrorMessage(ex))
            End
        End Try
    End Sub

    ''' <summary>
    ''' The filter is rebuilt from scratch on each change of any of the three controls listed in
    ''' Handles.
    ''' </summary>
    Private Sub cboColumn1_SelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs) Handles txtFilter2.TextChanged, cboColumn1.SelectedIndexChanged, txtFilter1.TextChanged
        Try
            Call Filter()
        Catch ex As Exception
            Call App.FatalError(New ErrorMessage(ex))
            End
        End Try
    End Sub

    Private Sub Filter()
        Try
            Dim lColumn1 As String = ""
            Dim lColumn2 As String = ""
            ' The combo boxes show column header texts. The filter needs the bound property names,
            ' so both are mapped through the columns of grdRoutes. An unmatched header text leaves
            ' the name empty, and that pair is ignored.
            For Each lColumn As DataGridViewColumn In grdRoutes.Columns
                If lColumn.HeaderText = cboColumn1.Text Then lColumn1 = lColumn.DataPropertyName
                If lColumn.HeaderText = cboColumn2.Text Then lColumn2 = lColumn.DataPropertyName
            Next

            ' The filter is cleared first. If neither pair has both a column and a text, every
            ' route is shown.
            RoutesBindingSource.RemoveFilter()
            If lColumn1 <> "" And txtFilter1.Text <> "" Then
                ' Converting the column to a string lets numeric and date columns match a
                ' substring too. For column Name and text a'b the result is convert([Name],
                ' 'System.String') like '*a''b*'.
                RoutesBindingSource.Filter = "convert([" & lColumn1 & "], 'System.String') like '*" & EscapeLikeValue(txtFilter1.Text) & "*'"
            End If
            If lColumn2 <> "" And txtFilter2.Text <> "" Then
                ' When both pairs are filled, the two conditions are joined with AND, so a route
                ' must match both.
                If (Not IsNothing(RoutesBindingSource.Filter)) AndAlso RoutesBindingSource.Filter <> "" Then
                    RoutesBindingSource.Filter += " AND convert([" & lColumn2 & "], 'System.String') like '*" & EscapeLikeValue(txtFilter2.Text) & "*'"
                Else
                    RoutesBindingSource.Filter = "convert([" & lColumn2 & "], 'System.String') like '*" & EscapeLikeValue(txtFilter2.Text) & "*'"
                End If
            End If
        Catch ex As Exception
            Call App.FatalError(New ErrorMessage(ex))
            End
        End Try
    End Sub

    ''' <summary>
    ''' Escapes user text so it can be placed between the '*' wildcards of a DataColumn LIKE
    ''' literal. For example, 50% becomes 50[%] and it's becomes it''s.
    ''' </summary>
    Private Function EscapeLikeValue(ByVal value As String) As String
        Dim lBuilder As New System.Text.StringBuilder
        For Each lChar As Char In value
            Select Case lChar
                Case "["c, "]"c, "*"c, "%"c
                    ' In a LIKE expression, wrapping a bracket or wildcard character in brackets
                    ' makes it match literally.
                    lBuilder.Append("[").Append(lChar).Append("]")
                Case "'"c
                    ' A doubled quote keeps the quoted literal from ending early.
                    lBuilder.Append("''")
                Case Else
                    lBuilder.Append(lChar)
            End Select
        Next
        Return lBuilder.ToString
    End Function

End Class
