' Manages a docked form with two grids: one lists routes, and the other shows the waypoints of the
' current route through a data relation. On load it restores saved layouts, formats columns from
' preferences and fills the data set through CaricaDati. It then attaches the grid handlers, and
' the mChoose flag makes the grids either read-only for picking a route or editable. Cell and row
' validation handlers check numeric ranges and required coordinates before edits are accepted, and
' the added-row handler gives new routes and waypoints their keys. OK and Apply save through
' SalvaDati, Cancel and Refresh ask before dropping pending changes in Dataset11, and closing
' stores the layouts.
Imports WinForm.Utility, System.Globalization, System.Threading
Imports WinForm

Partial Friend Class frmListRoutes
    Inherits WeifenLuo.WinFormsUI.Docking.DockContent

    Private Sub Form_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        Try
            ' The form and split container layouts are read under the empty key, the same key
            ' Form_Closing writes them under, so each session reopens as the last one was left.
            FunctionsFrm.LoadLayout(Me, "")
            SplitContainer1.LoadLayout("")

            ' The points follow the current route through the relation; Mono's BindingSource drops a
            ' relation member it met before the data set was ready, so it is named again here.
            RouteWaypointsBindingSource.DataMember = "Route Waypoints"
            ' Routes are shown in cSortRoutes order, while the waypoint order is applied by
            ' SortRouteWaypoints each time the child currency manager raises MetaDataChanged.
            RoutesBindingSource.Sort = cSortRoutes
            AddHandler RouteWaypointsBindingSource.CurrencyManager.MetaDataChanged, AddressOf SortRouteWaypoints
            ' The factory snapshot is taken before the saved user layout is applied, so it keeps the
            ' designer columns.
            grdRoutes.SaveLayout("Factory")
            grdRouteWaypoints.SaveLayout("Factory")
            ' The user layouts saved under the empty key are applied over the designer columns
            ' only after the "Factory" snapshot has been stored.
            grdRoutes.LoadLayout("")
            grdRouteWaypoints.LoadLayout("")

            ' The scale is copied into a field here, so the proximity width check in
            ' DataGridViewCellValidating uses the value read when the form loaded.
            mShortDistanceScale = gShortDistanceScale
            rteNameDataGridViewTextBoxColumn.MaxInputLength = gPreferences.route.nameMaxLen
            ' Both header texts carry a "{0}" placeholder that is filled with the unit nickname
            ' for elevation and for short distances.
            rtewptElevationDataGridViewTextBoxColumn.HeaderText = rtewptElevationDataGridViewTextBoxColumn.HeaderText.Replace("{0}", gElevationNick)
            rtewptProxCircleWidthDataGridViewTextBoxColumn.HeaderText = rtewptProxCircleWidthDataGridViewTextBoxColumn.HeaderText.Replace("{0}", gShortDistanceNick)

            rteTextRotationDataGridViewTextBoxColumn.DefaultCellStyle.Format = "N1"
            ' The format strings are built from the preference decimals; for example, 2 decimals
            ' gives "N2", so 1234.5 shows as 1,234.50 under an English culture.
            rtewptElevationDataGridViewTextBoxColumn.DefaultCellStyle.Format = "N" & gPreferences.elevation.decimal.ToString
            rtewptProxCircleWidthDataGridViewTextBoxColumn.DefaultCellStyle.Format = "N" & gPreferences.shortDistance.decimal.ToString
            rtewptTextRotationDataGridViewTextBoxColumn.DefaultCellStyle.Format = "N1"

            ' CaricaDati fills Dataset11 and the grids bound to it; cmdRefresh_Click calls it
            ' again to reload.
            CaricaDati()

            AddHandlersDataGridView(grdRoutes)
            AddHandlersDataGridView(grdRouteWaypoints)
            ' Mono's grid started adding the new row of an empty list as the load made it current,
            ' before the handlers were attached: the row takes its keys now.
            If RoutesBindingSource.Count = 1 AndAlso CType(RoutesBindingSource.Current, DataRowView).IsNew Then DataGridViewUserAddedRow(grdRoutes, New DataGridViewRowEventArgs(grdRoutes.Rows(0)))

            ' The column choosers are filled after the user layout is loaded, so a column hidden
            ' in that layout is not offered.
            CaricaColumns()

            ' In choose mode the form acts as a picker: both grids are read-only without a new
            ' row, Apply and auto-locate are hidden, and a hint asks for a double-click. OK then
            ' records the chosen route's keys instead of saving.
            If mChoose Then
                grdRoutes.ReadOnly = True
                CType(grdRoutes, DataGridView).AllowUserToAddRows = False

                grdRouteWaypoints.ReadOnly = True
                CType(grdRouteWaypoints, DataGridView).AllowUserToAddRows = False

                cmdApply.Visible = False
                lblDoubleClick.Visible = True
                lblContextMenu.Visible = False
                chkAutoLocate.Visible = False
            Else
                grdRoutes.ReadOnly = False
                CType(grdRoutes, DataGridView).AllowUserToAddRows = True

                grdRouteWaypoints.ReadOnly = False
                CType(grdRouteWaypoints, DataGridView).AllowUserToAddRows = True

                cmdApply.Visible = True

                lblDoubleClick.Visible = False
                lblContextMenu.Visible = True
                chkAutoLocate.Visible = True
            End If

        Catch ex As Exception
            ' App.FatalError reports the exception and End then stops the whole application; every
            ' handler in this form ends its Try block this way.
            App.FatalError(New ErrorMessage(ex))
            End
        End Try
    End Sub

    ''' <summary>The points list kept in its order as another route becomes current (DataGridViewPlus.SortChildList).</summary>
    Private Sub SortRouteWaypoints(sender As Object, e As EventArgs)
        DataGridViewPlus.SortChildList(RouteWaypointsBindingSource, cSortRouteWaypoints)
    End Sub

    Private Sub CaricaColumns()
        Try
            For Each column As DataGridViewColumn In CType(grdRoutes, DataGridView).Columns
                ' Only columns that are bound to a data property, visible in the loaded layout and
                ' of text-box type go into both choosers, listed by header text.
                If column.DataPropertyName <> "" And column.Visible AndAlso TypeOf (column) Is DataGridViewTextBoxColumn Then
                    cboColumn1.Items.Add(column.HeaderText)
                    cboColumn2.Items.Add(column.HeaderText)
                End If
            Next
            ' The choosers start on the name and comment columns, matched through their header
            ' texts.
            cboColumn1.Text = CType(grdRoutes, DataGridView).Columns(rteNameDataGridViewTextBoxColumn.Name).HeaderText
            cboColumn2.Text = CType(grdRoutes, DataGridView).Columns(rteCommentDataGridViewTextBoxColumn.Name).HeaderText
        Catch ex As Exception
            App.FatalError(New ErrorMessage(ex))
            End
        End Try
    End Sub

    Private Sub Form_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles Me.Closing
        Try
            ' The waypoint list is put back into cSortRouteWaypoints order before the layouts are
            ' written.
            SortRouteWaypoints(Nothing, Nothing)

            FunctionsFrm.SaveLayout(Me, "")
            SplitContainer1.SaveLayout("")

            ' The grid layouts go under the empty key, which Form_Load reads back, and the
            ' "Factory" snapshot is left as it is.
            grdRoutes.SaveLayout("")
            grdRouteWaypoints.SaveLayout("")
        Catch ex As Exception
            App.FatalError(New ErrorMessage(ex))
            End
        End Try
    End Sub

    Private Sub cmdOk_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmdOk.Click
        Try

            If mChoose Then
                ' These guards return while the grid is empty, has no current row or sits on the
                ' placeholder new row; mIndexFil and mIndexRte stay unchanged and the form stays
                ' open.
                If grdRoutes.RowCount <= 0 Then Exit Sub
                If IsNothing(grdRoutes.CurrentRow) Then Exit Sub
                If grdRoutes.CurrentRow.Index = grdRoutes.NewRowIndex Then Exit Sub
                ' The chosen route is read from the currency manager of the grid's data source,
                ' and its IndexFil and IndexRte become the values the form hands back.
                Dim row As DataRow = CType(CType(Me.BindingContext(grdRoutes.DataSource, ""), CurrencyManager).Current, DataRowView).Row
                mIndexFil = CInt(row("IndexFil"))
                mIndexRte = CInt(row("IndexRte"))
            Else
                ' Validate commits the pending edit and runs the validating handlers; if one
                ' cancels, the form stays open with the error shown and nothing is saved.
                If Not Me.Validate Then Exit Sub
                SalvaDati()
            End If

            Me.Close()
        Catch ex As Exception
            App.FatalError(New ErrorMessage(ex))
            End
        End Try
    End Sub

    Private Sub cmdCancel_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmdCancel.Click
        Try
            ' With pending changes the user is asked to confirm, with No as the default button; No
            ' keeps the form open, and Yes closes it without saving.
            If Dataset11.HasChanges Then
                If MessageBox.Show(My.Resources.Messages.DataModifiedContinue, Me.Text,
                                   MessageBoxButtons.YesNo, MessageBoxIcon.Question,
                                   MessageBoxDefaultButton.Button2) = Windows.Forms.DialogResult.No Then
                    Exit Sub
                End If
            End If
            Me.Close()
        Catch ex As Exception
            App.FatalError(New ErrorMessage(ex))
            End
        End Try
    End Sub

    ''' <summary>
    ''' Apply validates and saves the same way as OK in edit mode but leaves the form open.
    ''' </summary>
    Private Sub cmdApply_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmdApply.Click
        Try
            If Not Me.Validate Then Exit Sub
            SalvaDati()
        Catch ex As Exception
            App.FatalError(New ErrorMessage(ex))
            End
        End Try
    End Sub

    Private Sub cmdRefresh_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmdRefresh.Click
        Try
            ' Reloading through CaricaDati replaces unsaved edits, so the same confirmation as
            ' Cancel comes first.
            If Dataset11.HasChanges Then
                If MessageBox.Show(My.Resources.Messages.DataModifiedContinue, Me.Text,
                                   MessageBoxButtons.YesNo, MessageBoxIcon.Question,
                                   MessageBoxDefaultButton.Button2) = Windows.Forms.DialogResult.No Then
                    Exit Sub
                End If
            End If
            CaricaDati()
        Catch ex As Exception
            App.FatalError(New ErrorMessage(ex))
            End
        End Try
    End Sub

    Private Sub DataGridViewCellValidating(sender As Object, e As System.Windows.Forms.DataGridViewCellValidatingEventArgs)
        Try
            Dim grd As DataGridViewPlus = CType(sender, WinForm.DataGridViewPlus)

            ' The row error is cleared first, so an error left from an earlier attempt disappears
            ' once a value is accepted or left unchanged.
            grd.Rows(e.RowIndex).ErrorText = String.Empty

            ' Only a cell being edited is checked (Mono does not mark the row dirty), so browsing
            ' saved rows never raises range errors.
            If Not grd.IsCurrentCellInEditMode Then Exit Sub

            ' A typed text equal to the cell's stored value as text is accepted without checks;
            ' for example, leaving 12.5 as "12.5" passes straight through.
            If Not IsNothing(CType(grd, DataGridView).Rows(e.RowIndex).Cells.Item(e.ColumnIndex).Value) AndAlso e.FormattedValue.ToString = CType(grd, DataGridView).Rows(e.RowIndex).Cells.Item(e.ColumnIndex).Value.ToString Then Exit Sub
            ' An empty entry is accepted here, and no range check applies to it.
            If String.IsNullOrEmpty(e.FormattedValue.ToString) Then Exit Sub

            Dim nome As String = CType(grd, Control).Name
            Select Case nome
                Case grdRoutes.Name
                    Dim colname As String = grd.Columns(e.ColumnIndex).Name
                    Select Case colname
                        ' Route label shifts must parse as Double and lie between -100 and 100
                        ' inclusive; typing 150 sets the row error and e.Cancel keeps the cell in
                        ' edit mode.
                        Case rteTextShiftXDataGridViewTextBoxColumn.Name, rteTextShiftYDataGridViewTextBoxColumn.Name
                            Dim d As Double
                            If Not Double.TryParse(e.FormattedValue.ToString, d) Then
                                grd.Rows(e.RowIndex).ErrorText = My.Resources.Messages.MustNumeric
                                e.Cancel = True
                            ElseIf CDbl(e.FormattedValue.ToString) < -100 Or CDbl(e.FormattedValue.ToString) > 100 Then
                                ' Replace converts the integer bounds to text, so the message
                                ' shows -100 and 100.
                                grd.Rows(e.RowIndex).ErrorText = My.Resources.Messages.RanValid.Replace("{0}", -100).Replace("{1}", 100)
                                e.Cancel = True
                            End If
                        ' Rotation accepts -180 through 180 inclusive, so 180 passes and 180.5 is
                        ' refused.
                        Case rteTextRotationDataGridViewTextBoxColumn.Name
                            Dim d As Double
                            If Not Double.TryParse(e.FormattedValue.ToString, d) Then
                                grd.Rows(e.RowIndex).ErrorText = My.Resources.Messages.MustNumeric
                                e.Cancel = True
                            ElseIf (CDbl(e.FormattedValue.ToString) < -180 Or CDbl(e.FormattedValue.ToString) > 180) Then
                                grd.Rows(e.RowIndex).ErrorText = My.Resources.Messages.RanValid.Replace("{0}", "-180").Replace("{1}", "180")
                                e.Cancel = True
                            End If
                    End Select

                Case grdRouteWaypoints.Name
                    Dim colname As String = grd.Columns(e.ColumnIndex).Name
                    Select Case colname
                        ' Opacity is parsed as Decimal and must lie between 0 and 1 inclusive; for
                        ' example, 0.5 passes and 1.2 is refused.
                        Case rtewptProxCircleOpacityDataGridViewTextBoxColumn.Name
                            Dim v As Decimal
                            If Not Decimal.TryParse(e.FormattedValue.ToString, v) Then
                                grd.Rows(e.RowIndex).ErrorText = My.Resources.Messages.MustNumeric
                                e.Cancel = True
                            ElseIf CDec(e.FormattedValue.ToString) < 0 Or CDec(e.FormattedValue.ToString) > 1 Then
                                grd.Rows(e.RowIndex).ErrorText = My.Resources.Messages.RanValid.Replace("{0}", "0").Replace("{1}", "1")
                                e.Cancel = True
                            End If
                        Case rtewptProxCircleWidthDataGridViewTextBoxColumn.Name
                            Dim w As Decimal
                            If Not Decimal.TryParse(e.FormattedValue.ToString, w) Then
                                grd.Rows(e.RowIndex).ErrorText = My.Resources.Messages.MustNumeric
                                e.Cancel = True
                            ElseIf CDec(e.FormattedValue.ToString) <= 0 Or CDec(e.FormattedValue.ToString) > 10000 / mShortDistanceScale Then
                                ' The message shows ">0" and the computed limit, so the user sees
                                ' the bound in the displayed unit.
                                grd.Rows(e.RowIndex).ErrorText = My.Resources.Messages.RanValid.Replace("{0}", ">0").Replace("{1}", (10000 / mShortDistanceScale).ToString)
                                e.Cancel = True
                            End If
                        ' Waypoint text shifts use the same -100 to 100 range as route text
                        ' shifts.
                        Case rtewptTextShiftXDataGridViewTextBoxColumn.Name, rtewptTextShiftYDataGridViewTextBoxColumn.Name
                            Dim d As Double
                            If Not Double.TryParse(e.FormattedValue.ToString, d) Then
                                grd.Rows(e.RowIndex).ErrorText = My.Resources.Messages.MustNumeric
                                e.Cancel = True
                            ElseIf CDbl(e.FormattedValue.ToString) < -100 Or CDbl(e.FormattedValue.ToString) > 100 Then
                                grd.Rows(e.RowIndex).ErrorText = My.Resources.Messages.RanValid.Replace("{0}", -100).Replace("{1}", 100)
                                e.Cancel = True
                            End If
                        ' Waypoint rotation uses the same -180 to 180 range as route rotation.
                        Case rtewptTextRotationDataGridViewTextBoxColumn.Name
                            Dim d As Double
                            If Not Double.TryParse(e.FormattedValue.ToString, d) Then
                                grd.Rows(e.RowIndex).ErrorText = My.Resources.Messages.MustNumeric
                                e.Cancel = True
                            ElseIf (CDbl(e.FormattedValue.ToString) < -180 Or CDbl(e.FormattedValue.ToString) > 180) Then
                                grd.Rows(e.RowIndex).ErrorText = My.Resources.Messages.RanValid.Replace("{0}", "-180").Replace("{1}", "180")
                                e.Cancel = True
                            End If
                    End Select
            End Select

        Catch ex As Exception
            App.FatalError(New ErrorMessage(ex))
            End
        End Try
    End Sub

    Private Sub DataGridViewCellValidated(sender As Object, e As System.Windows.Forms.DataGridViewCellEventArgs)
        Try
            Dim grd As DataGridViewPlus = CType(sender, WinForm.DataGridViewPlus)


            If CType(grd, Control).Name = grdRoutes.Name Then
                Dim colname As String = grd.Columns(e.ColumnIndex).Name
            End If

        Catch ex As Exception
            App.FatalError(New ErrorMessage(ex))
            End
        End Try
    End Sub

    Private Sub DataGridViewRowEnter(sender As Object, e As System.Windows.Forms.DataGridViewCellEventArgs)
        Try
            Dim grd As DataGridViewPlus = CType(sender, WinForm.DataGridViewPlus)

            Dim nome As String = CType(grd, Control).Name
            Select Case nome
                Case grdRoutes.Name
                Case grdRouteWaypoints.Name
            End Select

        Catch ex As Exception
            App.FatalError(New ErrorMessage(ex))
            End
        End Try
    End Sub

    Private Sub DataGridViewRowValidating(sender As Object, e As System.Windows.Forms.DataGridViewCellCancelEventArgs)

        Try
            Dim grd As DataGridViewPlus = CType(sender, WinForm.DataGridViewPlus)
            ' The row error and every cell error are cleared before the checks run, so a corrected
            ' row no longer shows an old error.
            grd.Rows(e.RowIndex).ErrorText = String.Empty
            For i As Integer = 0 To grd.Rows(e.RowIndex).Cells.Count - 1
                grd.Rows(e.RowIndex).Cells(i).ErrorText = String.Empty
            Next

            ' A row being added is checked too (Mono's grid has ended its cell edits and marks it
            ' clean by then).
            If Not grd.IsCurrentRowDirty AndAlso Not CType(grd.BindingContext(grd.DataSource, grd.DataMember).Current, DataRowView).IsNew Then Exit Sub

            ' A row whose first cell holds Nothing is left unchecked.
            If IsNothing(grd.CurrentRow.Cells.Item(0).Value) Then Exit Sub

            Dim nome As String = CType(grd, Control).Name
            Select Case nome
                Case grdRoutes.Name
                Case grdRouteWaypoints.Name
                    ' Convert.ToString turns Nothing or DBNull into an empty string, so a missing
                    ' longitude sets FieldCoordRequired and e.Cancel keeps the user on the row.
                    If String.IsNullOrEmpty(Convert.ToString(grd.Rows(e.RowIndex).Cells.Item(rtewptLongitudeRadDataGridViewTextBoxColumn.Name).Value)) Then
                        grd.Rows(e.RowIndex).ErrorText = My.Resources.Messages.FieldCoordRequired
                        e.Cancel = True
                        Exit Sub
                    End If
                    ' Latitude is required in the same way, and it is checked only after longitude
                    ' passes, so just one error shows at a time.
                    If String.IsNullOrEmpty(Convert.ToString(grd.Rows(e.RowIndex).Cells.Item(rtewptLatitudeRadDataGridViewTextBoxColumn.Name).Value)) Then
                        grd.Rows(e.RowIndex).ErrorText = My.Resources.Messages.FieldCoordRequired
                        e.Cancel = True
                        Exit Sub
                    End If
            End Select

            If e.Cancel Then Exit Sub

            Dim riga As DataRowView = CType(CType(grd, Control).BindingContext(CType(grd, DataGridView).DataSource, CType(grd, DataGridView).DataMember).Current, DataRowView)
            If riga.IsNew Then
                Select Case CType(grd, Control).Name
                    Case grdRoutes.Name
                End Select
            End If

            If e.Cancel Then Exit Sub

            Select Case CType(grd, Control).Name
                Case grdRoutes.Name
            End Select

        Catch ex As Exception
            App.FatalError(New ErrorMessage(ex))
            End
        End Try
    End Sub

    Private Sub DataGridViewUserAddedRow(sender As Object, e As System.Windows.Forms.DataGridViewRowEventArgs)
        Try
            Dim grd As DataGridViewPlus = CType(sender, WinForm.DataGridViewPlus)
            ' Mono's grid hands the row the user just added as e.Row (the row second from the end
            ' is the last route or point before it).
            Dim curRow As DataGridViewRow = e.Row

            Select Case CType(grd, Control).Name
                Case grdRoutes.Name
                    Dim newId As Integer = 0
                    ' When Dataset11.Routes already holds rows, the new route key comes from
                    ' GetPrimarykey over IndexRte; with an empty table the key is 0.
                    If Dataset11.Routes.Rows.Count > 0 Then newId = GetPrimarykey(Dataset11.Routes, "IndexRte")
                    ' A route created in this grid gets IndexFil -1.
                    curRow.Cells(rteIndexFilDataGridViewTextBoxColumn.Name).Value = -1
                    curRow.Cells(rteIndexRteDataGridViewTextBoxColumn.Name).Value = newId


                Case grdRouteWaypoints.Name
                    ' Numbering starts at 1 when the added row is the first row of the grid.
                    Dim newId As Integer = 1
                    If curRow.Index > 0 Then
                        ' A row above the added one is the route's last waypoint (the points are
                        ' sorted by IndexWpt). The new number is that row's IndexWpt plus one; for
                        ' example, the row above holding 2 gives 3. With no earlier row the number
                        ' starts at 1.
                        newId = CInt(CType(grd, DataGridView).Rows(curRow.Index - 1).Cells.Item(rtewptIndexWptDataGridViewTextBoxColumn.Name).Value) + 1
                    End If

                    ' The new waypoint takes the current route's IndexFil and IndexRte, which
                    ' places it under that route in the relation. A DBNull IndexFil falls back to
                    ' mGpxs.currentGpx and a DBNull IndexRte to 0; IIf evaluates both of its
                    ' branches every time.
                    curRow.Cells(rtewptIndexFilDataGridViewTextBoxColumn.Name).Value = IIf(IsDBNull(CType(grdRoutes, DataGridView).CurrentRow.Cells.Item(rteIndexFilDataGridViewTextBoxColumn.Name).Value), mGpxs.currentGpx, CType(grdRoutes, DataGridView).CurrentRow.Cells.Item(rteIndexFilDataGridViewTextBoxColumn.Name).Value)
                    curRow.Cells(rtewptIndexRteDataGridViewTextBoxColumn.Name).Value = IIf(IsDBNull(CType(grdRoutes, DataGridView).CurrentRow.Cells.Item(rteIndexRteDataGridViewTextBoxColumn.Name).Value), 0, CType(grdRoutes, DataGridView).CurrentRow.Cells.Item(rteIndexRteDataGridViewTextBoxColumn.Name).Value)
                    ' The IndexWpt found above is written last, after the route keys.
                    curRow.Cells(rtewptIndexWptDataGridViewTextBoxColumn.Name).Value = newId
            End Select

        Catch ex As Exception
            App.FatalError(New ErrorMessage(ex))
            End
        End Try
    End Sub

    Private Sub DataGridViewUserDeletingRow(sender As Object, e As System.Windows.Forms.DataGridViewRowCancelEventArgs)
        Try
            Dim grd As DataGridViewPlus = CType(sender, WinForm.DataGridViewPlus)

            Select Case CType(grd, Control).Name
                Case grdRoutes.Name
                    ' Delete all dependent rows
                    Dim riga As DataRowView = CType(e.Row.DataBoundItem, DataRowView)

                    ' The route's waypoints are found by a filter built from its two keys, for
                    ' example "IndexFil = -1 and IndexRte = 3". Each match is marked deleted
                    ' before the route row itself is removed, so no waypoint is left under a
                    ' missing route.
                    Dim subListRows() As DataRow = Dataset11.RoutesWaypoints.Select("IndexFil = " & CStr(riga.Item("IndexFil")) & " and IndexRte = " & CStr(riga.Item("IndexRte")))
                    For i As Integer = 0 To subListRows.Length - 1
                        subListRows(i).Delete()
                    Next

                Case grdRouteWaypoints.Name
            End Select

            If e.Cancel Then Exit Sub

        Catch ex As Exception
            App.FatalError(New ErrorMessage(ex))
            End
        End Try
    End Sub

End Class
