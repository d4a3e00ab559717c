' Event handlers for a dockable waypoint list that works in one of two modes chosen by mChoose: a
' read-only picker whose OK button returns the chosen row's IndexFil and IndexWpt, or an editor
' whose OK and Apply buttons validate and call SalvaDati. Form_Load sets the layouts, the sort,
' the unit-aware headers and number formats, and then calls CaricaDati. Only after that does it
' attach the grid handlers and fill the column combo boxes, so their order matters. The cell and
' row validators keep typed values inside fixed ranges and require coordinates. New rows get their
' keys from DataGridViewUserAddedRow. Deleting the waypoint used as the distance and azimuth
' reference clears that reference. Every handler sends any exception to FatalError and then ends
' the program with End.
Imports Cartography
Imports WeifenLuo.WinFormsUI.Docking
Imports WinForm

Partial Friend Class frmListWaypoints
    Inherits DockContent

    Private Sub Form_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Try

            FunctionsFrm.LoadLayout(Me, "")

            WaypointsBindingSource.Sort = cSortWaypoints

            ' Stores the grid's layout as built in the designer under the name "Factory". The next
            ' line then applies the layout saved under the empty name, the same name that
            ' Form_Closing writes to, so swapping these two lines would store the user's layout as
            ' "Factory".
            grdWaypoints.SaveLayout("Factory")
            grdWaypoints.LoadLayout("")

            ' The form keeps its own copy of the scale, and DataGridViewCellValidating uses it to
            ' compute the upper limit for the proximity circle width.
            mShortDistanceScale = gShortDistanceScale

            wptNameDataGridViewTextBoxColumn.MaxInputLength = gPreferences.waypoint.nameMaxLen


            ' Each designer header holds a "{0}" placeholder that is filled with the unit
            ' nickname. For example, "Elevation ({0})" with a nickname of "m" becomes "Elevation
            ' (m)".
            wptElevationDataGridViewTextBoxColumn.HeaderText = wptElevationDataGridViewTextBoxColumn.HeaderText.Replace("{0}", gElevationNick)
            wptDistSelDataGridViewTextBoxColumn.HeaderText = wptDistSelDataGridViewTextBoxColumn.HeaderText.Replace("{0}", gDistanceNick)
            wptAziSelDataGridViewTextBoxColumn.HeaderText = wptAziSelDataGridViewTextBoxColumn.HeaderText.Replace("{0}", gCourseNick)
            wptProxCircleWidthDataGridViewTextBoxColumn.HeaderText = wptProxCircleWidthDataGridViewTextBoxColumn.HeaderText.Replace("{0}", gShortDistanceNick)
            wptDirectionDataGridViewTextBoxColumn.HeaderText = wptDirectionDataGridViewTextBoxColumn.HeaderText.Replace("{0}", gCourseNick)

            ' Builds a .NET numeric format from the preferred number of decimals. For example, a
            ' value of 2 gives "N2", which shows 1234.567 as 1,234.57.
            wptElevationDataGridViewTextBoxColumn.DefaultCellStyle.Format = "N" & gPreferences.elevation.[decimal].ToString
            wptDistSelDataGridViewTextBoxColumn.DefaultCellStyle.Format = "N" & gPreferences.distance.[decimal].ToString
            wptAziSelDataGridViewTextBoxColumn.DefaultCellStyle.Format = "N" & gPreferences.course.[decimal].ToString
            wptProxCircleWidthDataGridViewTextBoxColumn.DefaultCellStyle.Format = "N" & gPreferences.shortDistance.[decimal].ToString
            wptDirectionDataGridViewTextBoxColumn.DefaultCellStyle.Format = "N" & gPreferences.course.[decimal].ToString
            wptTextRotationDataGridViewTextBoxColumn.DefaultCellStyle.Format = "N1"

            ' Makes an empty image cell draw nothing instead of the image column's default
            ' placeholder image.
            grdWaypoints.Columns(wptImageDataGridViewImageColumn.Name).DefaultCellStyle.NullValue = Nothing

            CaricaDati()

            ' The handlers are attached only after CaricaDati has filled the grid, so loading the
            ' data does not fire the validation or row-added code.
            AddHandlersDataGridView(grdWaypoints)
            ' Mono's grid started adding the new row of an empty list as the load made it current,
            ' before the handlers were attached: the row takes its keys now.
            If WaypointsBindingSource.Count = 1 AndAlso CType(WaypointsBindingSource.Current, DataRowView).IsNew Then DataGridViewUserAddedRow(grdWaypoints, New DataGridViewRowEventArgs(grdWaypoints.Rows(0)))

            ' This runs after the headers are rewritten, so the combo boxes list the headers with
            ' their unit nicknames already filled in.
            CaricaColumns()

            ' Picker mode makes the grid read-only with no new-row line, and it shows the
            ' double-click hint instead of Apply, the context-menu hint and auto-locate.
            If mChoose Then
                grdWaypoints.ReadOnly = True
                grdWaypoints.AllowUserToAddRows = False

                cmdApply.Visible = False
                lblDoubleClick.Visible = True
                lblContextMenu.Visible = False
                chkAutoLocate.Visible = False
            Else
                grdWaypoints.ReadOnly = False
                grdWaypoints.AllowUserToAddRows = True

                cmdApply.Visible = True
                lblDoubleClick.Visible = False
                lblContextMenu.Visible = True
                chkAutoLocate.Visible = True
            End If

        Catch ex As Exception
            FatalError(New WinForm.ErrorMessage(ex))
            End
        End Try
    End Sub

    Private Sub CaricaColumns()
        Try
            For Each oColumn As DataGridViewColumn In grdWaypoints.Columns
                ' Only visible, data-bound text columns are offered, so the image column and
                ' unbound columns never appear in either combo.
                If oColumn.DataPropertyName <> "" And oColumn.Visible AndAlso TypeOf oColumn Is DataGridViewTextBoxColumn Then
                    cboColumn1.Items.Add(oColumn.HeaderText)
                    cboColumn2.Items.Add(oColumn.HeaderText)
                End If
            Next
            ' The two combos start on the name and comment columns. They are selected by header
            ' text, which matches the text that was just added to the lists.
            cboColumn1.Text = grdWaypoints.Columns(wptNameDataGridViewTextBoxColumn.Name).HeaderText
            cboColumn2.Text = grdWaypoints.Columns(wptCommentDataGridViewTextBoxColumn.Name).HeaderText

        Catch ex As Exception
            FatalError(New WinForm.ErrorMessage(ex))
            End
        End Try
    End Sub

    Private Sub Form_Closing(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles Me.Closing
        Try
            ' Saves the form and grid layouts under the same empty name that Form_Load reads, so
            ' the next open restores them.
            FunctionsFrm.SaveLayout(Me, "")
            grdWaypoints.SaveLayout("")
        Catch ex As Exception
            FatalError(New WinForm.ErrorMessage(ex))
            End
        End Try
    End Sub

    Private Sub cmdOk_Click(sender As Object, e As System.EventArgs) Handles cmdOk.Click
        Try

            If mChoose Then

                ' In picker mode the form stays open, with nothing picked, when the grid is empty,
                ' has no current row, or sits on the placeholder row for a new entry.
                If grdWaypoints.RowCount <= 0 Then Exit Sub
                If IsNothing(grdWaypoints.CurrentRow) Then Exit Sub
                If grdWaypoints.CurrentRow.Index = grdWaypoints.NewRowIndex Then Exit Sub
                ' The keys are read through the CurrencyManager's current DataRowView rather than
                ' the grid cells. This takes the values from the underlying data row, whatever the
                ' grid's own sort.
                With CType(CType(Me.BindingContext(grdWaypoints.DataSource, ""), CurrencyManager).Current, DataRowView).Row

                    mIndexFil = .Item("IndexFil")
                    mIndexWpt = .Item("IndexWpt")
                End With
            Else

                ' Validate runs validation for the control that has focus. If it fails, for
                ' example because a cell is outside its range, nothing is saved and the form stays
                ' open.
                If Not Me.Validate Then Exit Sub

                SalvaDati()
            End If
            Me.Close()

        Catch ex As Exception
            FatalError(New WinForm.ErrorMessage(ex))
            End
        End Try
    End Sub

    Private Sub cmdCancel_Click(sender As Object, e As System.EventArgs) Handles cmdCancel.Click
        Try
            If Dataset11.HasChanges Then
                ' Button2 (No) is the default, so pressing Enter keeps the form open with its
                ' unsaved changes.
                If MessageBox.Show(My.Resources.Messages.DataModifiedContinue, Me.Text, MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = DialogResult.No Then Exit Sub
            End If
            Me.Close()

        Catch exc As Exception
            FatalError(New WinForm.ErrorMessage(exc))
            End
        End Try
    End Sub

    Private Sub cmdApply_Click(sender As Object, e As System.EventArgs) Handles cmdApply.Click
        Try
            If Not Me.Validate Then Exit Sub
            SalvaDati()

        Catch ex As Exception
            FatalError(New WinForm.ErrorMessage(ex))
            End
        End Try
    End Sub

    Private Sub cmdRefresh_Click(sender As Object, e As EventArgs) Handles cmdRefresh.Click
        Try
            If Dataset11.HasChanges Then
                ' Reloading with CaricaDati would replace pending edits, so the user must confirm
                ' first, the same way as with Cancel.
                If MessageBox.Show(My.Resources.Messages.DataModifiedContinue, Me.Text, MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = DialogResult.No Then Exit Sub
            End If
            CaricaDati()

        Catch ex As Exception
            FatalError(New WinForm.ErrorMessage(ex))
            End
        End Try
    End Sub

    Private Sub DataGridViewCellValidating(sender As Object, e As DataGridViewCellValidatingEventArgs)
        Try
            Dim sName As String
            Dim vDec As Decimal
            Dim vInt As Integer
            Dim grd As DataGridViewPlus = sender

            ' The row error is cleared first, so a message from an earlier rejected value
            ' disappears once a valid value is entered.
            grd.Rows(e.RowIndex).ErrorText = String.Empty

            ' Range checks run only for a cell being edited (Mono does not mark the row dirty), an
            ' editable cell and a value that differs from the stored one.
            If Not grd.IsCurrentCellInEditMode Then Exit Sub
            If grd.Rows(e.RowIndex).Cells(e.ColumnIndex).ReadOnly Then Exit Sub

            If Not IsNothing(grd.Rows(e.RowIndex).Cells(e.ColumnIndex).Value) Then
                ' An unchanged value is accepted without checks. For example, a stored 0.5 with
                ' the text "0.5" exits here.
                If e.FormattedValue.ToString = grd.Rows(e.RowIndex).Cells(e.ColumnIndex).Value.ToString Then Exit Sub

            End If
            ' An empty entry is accepted without any range check.
            If String.IsNullOrEmpty(e.FormattedValue.ToString) Then Exit Sub

            If grd.Name = grdWaypoints.Name Then
                sName = grd.Columns(e.ColumnIndex).Name
                If sName = wptProxCircleOpacityDataGridViewTextBoxColumn.Name Then
                    If Decimal.TryParse(e.FormattedValue.ToString, vDec) = False Then
                        grd.Rows(e.RowIndex).ErrorText = My.Resources.Messages.MustNumeric
                        e.Cancel = True
                        Exit Sub
                    End If
                    ' Opacity must lie in 0..1 inclusive. A value of 1.2 is rejected and e.Cancel
                    ' keeps the cell in edit mode until it is corrected.
                    If (CDec(e.FormattedValue.ToString) < 0) Or (CDec(e.FormattedValue.ToString) > 1) Then
                        grd.Rows(e.RowIndex).ErrorText = My.Resources.Messages.RanValid.Replace("{0}", "0").Replace("{1}", "1")
                        e.Cancel = True
                        Exit Sub
                    End If
                ElseIf sName = wptProxCircleWidthDataGridViewTextBoxColumn.Name Then
                    If Decimal.TryParse(e.FormattedValue.ToString, vDec) = False Then
                        grd.Rows(e.RowIndex).ErrorText = My.Resources.Messages.MustNumeric
                        e.Cancel = True
                        Exit Sub
                    End If
                    ' The width limit scales inversely with mShortDistanceScale. For example, a
                    ' scale of 1000 allows values above 0 up to 10, so 0 and 12 are both rejected.
                    If (CDec(e.FormattedValue.ToString) <= 0) Or (CDec(e.FormattedValue.ToString) > 10000 / mShortDistanceScale) Then
                        grd.Rows(e.RowIndex).ErrorText = My.Resources.Messages.RanValid.Replace("{0}", ">0").Replace("{1}", CDec(10000 / mShortDistanceScale).ToString)
                        e.Cancel = True
                        Exit Sub
                    End If
                ElseIf sName = wptTextShiftXDataGridViewTextBoxColumn.Name OrElse sName = wptTextShiftYDataGridViewTextBoxColumn.Name Then
                    If Double.TryParse(e.FormattedValue.ToString, vInt) = False Then
                        grd.Rows(e.RowIndex).ErrorText = My.Resources.Messages.MustNumeric
                        e.Cancel = True
                        Exit Sub
                    End If
                    ' Text shifts on either axis are limited to -100..100 inclusive.
                    If CDbl(e.FormattedValue.ToString) < -100 Or CDbl(e.FormattedValue.ToString) > 100 Then
                        grd.Rows(e.RowIndex).ErrorText = My.Resources.Messages.RanValid.Replace("{0}", -100).Replace("{1}", 100)
                        e.Cancel = True
                        Exit Sub
                    End If
                ElseIf sName = wptTextRotationDataGridViewTextBoxColumn.Name Then
                    If Double.TryParse(e.FormattedValue.ToString, vDec) = False Then
                        grd.Rows(e.RowIndex).ErrorText = My.Resources.Messages.MustNumeric
                        e.Cancel = True
                        Exit Sub
                    End If
                    ' Text rotation is limited to -180..180 degrees inclusive. For example, 190 is
                    ' rejected.
                    If CDbl(e.FormattedValue.ToString) < -180 Or CDbl(e.FormattedValue.ToString) > 180 Then
                        grd.Rows(e.RowIndex).ErrorText = My.Resources.Messages.RanValid.Replace("{0}", "-180").Replace("{1}", "180")
                        e.Cancel = True
                        Exit Sub
                    End If
                End If
            End If

        Catch ex As Exception
            FatalError(New WinForm.ErrorMessage(ex))
            End
        End Try
    End Sub

    Private Sub DataGridViewCellValidated(sender As Object, e As DataGridViewCellEventArgs)
        Try
            Dim sName As String
            Dim grd As DataGridViewPlus = sender

            If grd.Name = grdWaypoints.Name Then

                sName = grd.Columns(e.ColumnIndex).Name

            End If

        Catch ex As Exception
            FatalError(New WinForm.ErrorMessage(ex))
            End
        End Try
    End Sub

    Private Sub DataGridViewRowEnter(sender As Object, e As DataGridViewCellEventArgs)
        Try
            Dim grd As DataGridViewPlus = sender
            If grd.Name = grdWaypoints.Name Then
            End If

        Catch ex As Exception
            FatalError(New WinForm.ErrorMessage(ex))
            End
        End Try
    End Sub

    Private Sub DataGridViewRowValidating(sender As Object, e As DataGridViewCellCancelEventArgs)
        Try
            Dim grd As DataGridViewPlus = sender

            grd.Rows(e.RowIndex).ErrorText = String.Empty
            ' Every cell's error text is cleared as well as the row's, so old markers do not
            ' remain after the row passes.
            For i = 0 To grd.Rows(e.RowIndex).Cells.Count - 1
                grd.Rows(e.RowIndex).Cells(i).ErrorText = String.Empty
            Next

            ' A row being added is checked too (Mono's grid has ended its cell edits and marks it
            ' clean by then).
            If Not grd.IsCurrentRowDirty AndAlso Not CType(grd.BindingContext(grd.DataSource, grd.DataMember).Current, DataRowView).IsNew Then Exit Sub
            ' A row whose first cell is still Nothing is not checked, so leaving an untouched row
            ' is not blocked.
            If IsNothing(grd.CurrentRow.Cells(0).Value) Then Exit Sub

            If grd.Name = grdWaypoints.Name Then
                ' Both longitude and latitude must hold a value before the row can be committed.
                ' Cancelling keeps the focus on that row.
                If String.IsNullOrEmpty(grd.Rows(e.RowIndex).Cells(wptLongitudeRadDataGridViewTextBoxColumn.Name).Value.ToString) Then
                    grd.Rows(e.RowIndex).ErrorText = My.Resources.Messages.FieldCoordRequired
                    e.Cancel = True
                    Exit Sub
                End If
                If String.IsNullOrEmpty(grd.Rows(e.RowIndex).Cells(wptLatitudeRadDataGridViewTextBoxColumn.Name).Value.ToString) Then
                    grd.Rows(e.RowIndex).ErrorText = My.Resources.Messages.FieldCoordRequired
                    e.Cancel = True
                    Exit Sub
                End If
            End If

            ' Once a check above has cancelled the row, the later steps are skipped.
            If e.Cancel Then Exit Sub

            If CType(grd.BindingContext(grd.DataSource, grd.DataMember).Current, DataRowView).IsNew Then
                If grd.Name = grdWaypoints.Name Then
                End If
            End If

            If e.Cancel Then Exit Sub

            If grd.Name = grdWaypoints.Name Then

            End If

        Catch ex As Exception
            FatalError(New WinForm.ErrorMessage(ex))
            End
        End Try
    End Sub

    Private Sub DataGridViewUserAddedRow(sender As Object, e As DataGridViewRowEventArgs)
        Try
            Dim grd As DataGridViewPlus = sender

            ' Mono's grid hands the row just added as e.Row: it adds it on entering the empty last row
            ' and appends no new empty row yet, so it is not always second from the end.
            Dim oRow As DataGridViewRow = e.Row

            If grd.Name = grdWaypoints.Name Then
                Dim nIndexWpt As Integer

                ' The new IndexWpt comes from GetPrimarykey, called on the Waypoints table of
                ' Dataset11.
                nIndexWpt = GetPrimarykey(Dataset11.Waypoints, "IndexWpt")

                ' IndexFil is set to -1 for rows the user adds in this grid.
                oRow.Cells(wptIndexFilDataGridViewTextBoxColumn.Name).Value = -1
                oRow.Cells(wptIndexWptDataGridViewTextBoxColumn.Name).Value = nIndexWpt
            End If

        Catch ex As Exception
            FatalError(New WinForm.ErrorMessage(ex))
            End
        End Try
    End Sub

    Private Sub DataGridViewUserDeletingRow(sender As Object, e As DataGridViewRowCancelEventArgs)
        Try
            Dim grd As DataGridViewPlus = sender

            If grd.Name = grdWaypoints.Name Then
            Else

            End If

            If e.Cancel Then Exit Sub

            'Test if delete waypoint used by Distance and Azimuth
            If mDistIndexWpt <> -1 Then
                ' The deleted row is matched to the distance and azimuth reference by IndexWpt
                ' alone. A value of -1 in mDistIndexWpt means there is no reference, and in that
                ' case the check is skipped.
                If CInt(e.Row.Cells(wptIndexWptDataGridViewTextBoxColumn.Name).Value) = mDistIndexWpt Then
                    mDistIndexFil = -1
                    mDistIndexWpt = -1
                    ' CalcDistAzi is called with the cleared -1 pair once the reference waypoint
                    ' is being deleted.
                    CalcDistAzi(mDistIndexFil, mDistIndexWpt)
                End If
            End If

        Catch ex As Exception
            FatalError(New WinForm.ErrorMessage(ex))
            End
        End Try
    End Sub

    Private Sub DataGridViewUserDeletedRow(sender As Object, e As DataGridViewRowEventArgs)
        Try
            Dim grd As DataGridViewPlus = sender

            If grd.Name = grdWaypoints.Name Then
            Else
            End If

        Catch ex As Exception
            FatalError(New WinForm.ErrorMessage(ex))
            End
        End Try
    End Sub

End Class
