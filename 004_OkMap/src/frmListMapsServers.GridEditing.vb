' Validates, fills in and guards the rows of the map servers grid. Each handler acts only when the
' sending grid's Name equals grdMapsServers.Name. Row validation first clears old error marks and
' skips unchanged existing rows. It then checks the required fields and the per-type rules, and
' for new rows rejects a Name already in Dataset11.MapsServers. The first failure sets the row's
' ErrorText and cancels validation, so focus stays on that row. New rows get default values, and
' only rows whose Custom flag is not False can be deleted. Changing the Type cell blanks the
' fields that type forbids, so the row can then pass the per-type checks.
Imports WeifenLuo.WinFormsUI.Docking

Partial Friend Class frmListMapsServers
    Inherits DockContent

#Region "DataGridView MapsServers"

    Private Sub DataGridViewRowValidating(sender As Object, e As DataGridViewCellCancelEventArgs)
        Try
            Dim myDataGridView As WinForm.DataGridViewPlus = sender

            ' Every mark from an earlier failed attempt is cleared before checking again, so only
            ' the current first failure is shown.
            myDataGridView.Rows(e.RowIndex).ErrorText = String.Empty
            For I = 0 To myDataGridView.Rows(e.RowIndex).Cells.Count - 1
                myDataGridView.Rows(e.RowIndex).Cells(I).ErrorText = String.Empty
            Next
            ' A row the user has not changed is not checked again, so rows already in the list can
            ' be passed through without edits. A row being added is checked (Mono's grid has ended
            ' its cell edits and marks it clean by then).
            If Not myDataGridView.IsCurrentRowDirty AndAlso Not CType(myDataGridView.BindingContext(myDataGridView.DataSource, myDataGridView.DataMember).Current, DataRowView).IsNew Then Return
            ' A Nothing value in the third cell means the row holds no values yet, so it is left
            ' unchecked.
            If myDataGridView.Name = grdMapsServers.Name Then
                If IsNothing(myDataGridView.CurrentRow.Cells(2).Value) Then Return
            End If

            If myDataGridView.Name = grdMapsServers.Name Then
                ' Required fields are checked in a fixed order: Name, Group, Type, Url, Longitude,
                ' Latitude, Covered, MinZoom and MaxZoom. Only the first empty one is reported.
                ' DBNull.Value turns into an empty string through ToString, so a null database
                ' field counts as missing.
                If String.IsNullOrEmpty(myDataGridView.Rows(e.RowIndex).Cells(msvNameDataGridViewTextBoxColumn.Name).Value.ToString) Then
                    myDataGridView.Rows(e.RowIndex).ErrorText = My.Resources.Messages.FieldNameRequired
                    e.Cancel = True
                    Exit Sub
                End If
                If String.IsNullOrEmpty(myDataGridView.Rows(e.RowIndex).Cells(msvGroupDataGridViewTextBoxColumn.Name).Value.ToString) Then
                    myDataGridView.Rows(e.RowIndex).ErrorText = My.Resources.Messages.FieldGroupRequired
                    e.Cancel = True
                    Exit Sub
                End If
                If String.IsNullOrEmpty(myDataGridView.Rows(e.RowIndex).Cells(msvTypeDataGridViewComboBoxColumn.Name).Value.ToString) Then
                    myDataGridView.Rows(e.RowIndex).ErrorText = My.Resources.Messages.FieldTypeRequired
                    e.Cancel = True
                    Exit Sub
                End If
                If String.IsNullOrEmpty(myDataGridView.Rows(e.RowIndex).Cells(msvUrlDataGridViewTextBoxColumn.Name).Value.ToString) Then
                    myDataGridView.Rows(e.RowIndex).ErrorText = My.Resources.Messages.FieldUrlRequired
                    e.Cancel = True
                    Exit Sub
                End If
                ' Longitude and Latitude share one message, so the user is not told which
                ' coordinate is empty.
                If String.IsNullOrEmpty(myDataGridView.Rows(e.RowIndex).Cells(msvLongitudeRadDataGridViewTextBoxColumn.Name).Value.ToString) Then
                    myDataGridView.Rows(e.RowIndex).ErrorText = My.Resources.Messages.FieldCoordRequired
                    e.Cancel = True
                    Exit Sub
                End If
                If String.IsNullOrEmpty(myDataGridView.Rows(e.RowIndex).Cells(msvLatitudeRadDataGridViewTextBoxColumn.Name).Value.ToString) Then
                    myDataGridView.Rows(e.RowIndex).ErrorText = My.Resources.Messages.FieldCoordRequired
                    e.Cancel = True
                    Exit Sub
                End If
                If String.IsNullOrEmpty(myDataGridView.Rows(e.RowIndex).Cells(msvCoveredDataGridViewTextBoxColumn.Name).Value.ToString) Then
                    myDataGridView.Rows(e.RowIndex).ErrorText = My.Resources.Messages.FieldCoverageRequired
                    e.Cancel = True
                    Exit Sub
                End If
                If String.IsNullOrEmpty(myDataGridView.Rows(e.RowIndex).Cells(msvMinZoomDataGridViewTextBoxColumn.Name).Value.ToString) Then
                    myDataGridView.Rows(e.RowIndex).ErrorText = My.Resources.Messages.FieldMinZoomRequired
                    e.Cancel = True
                    Exit Sub
                End If
                If String.IsNullOrEmpty(myDataGridView.Rows(e.RowIndex).Cells(msvMaxZoomDataGridViewTextBoxColumn.Name).Value.ToString) Then
                    myDataGridView.Rows(e.RowIndex).ErrorText = My.Resources.Messages.FieldMaxZoomRequired
                    e.Cancel = True
                    Exit Sub
                End If

                ' The Type value decides which optional fields must be filled and which must stay
                ' empty. A type not listed here passes with only the common required fields. For
                ' example, type XYZ with Version "1.3.0" fails with
                ' FieldVersionMustNotBeSpecified.
                Select Case myDataGridView.Rows(e.RowIndex).Cells(msvTypeDataGridViewComboBoxColumn.Name).Value.ToString
                    ' Tile types (XYZ and both PMTiles kinds) may not carry any of Version, Layer,
                    ' MapFormat, Projection, Style or MatrixSet. These are the same six cells
                    ' DataGridViewCellEndEdit blanks when Type is set to one of them.
                    Case "XYZ", "PMTilesRaster", "PMTilesVector"
                        If Not String.IsNullOrEmpty(myDataGridView.Rows(e.RowIndex).Cells(msvVersionDataGridViewTextBoxColumn.Name).Value.ToString) Then
                            myDataGridView.Rows(e.RowIndex).ErrorText = My.Resources.Messages.FieldVersionMustNotBeSpecified
                            e.Cancel = True
                            Exit Sub
                        End If
                        If Not String.IsNullOrEmpty(myDataGridView.Rows(e.RowIndex).Cells(msvLayerDataGridViewCustomComboColumn.Name).Value.ToString) Then
                            myDataGridView.Rows(e.RowIndex).ErrorText = My.Resources.Messages.FieldLayersMustNotBeSpecified
                            e.Cancel = True
                            Exit Sub
                        End If
                        If Not String.IsNullOrEmpty(myDataGridView.Rows(e.RowIndex).Cells(msvMapFormatDataGridViewTextBoxColumn.Name).Value.ToString) Then
                            myDataGridView.Rows(e.RowIndex).ErrorText = My.Resources.Messages.FieldMapFormatMustNotBeSpecified
                            e.Cancel = True
                            Exit Sub
                        End If
                        If Not String.IsNullOrEmpty(myDataGridView.Rows(e.RowIndex).Cells(msvProjectionDataGridViewTextBoxColumn.Name).Value.ToString) Then
                            myDataGridView.Rows(e.RowIndex).ErrorText = My.Resources.Messages.FieldProjectionMustNotBeSpecified
                            e.Cancel = True
                            Exit Sub
                        End If
                        If Not String.IsNullOrEmpty(myDataGridView.Rows(e.RowIndex).Cells(msvStyleDataGridViewTextBoxColumn.Name).Value.ToString) Then
                            myDataGridView.Rows(e.RowIndex).ErrorText = My.Resources.Messages.FieldStyleMustNotBeSpecified
                            e.Cancel = True
                            Exit Sub
                        End If
                        If Not String.IsNullOrEmpty(myDataGridView.Rows(e.RowIndex).Cells(msvMatrixSetDataGridViewTextBoxColumn.Name).Value.ToString) Then
                            myDataGridView.Rows(e.RowIndex).ErrorText = My.Resources.Messages.FieldMatrixSetMustNotBeSpecified
                            e.Cancel = True
                            Exit Sub
                        End If
                    ' WMS needs Version and Layer and forbids Style and MatrixSet. It places no
                    ' rule on MapFormat or Projection.
                    Case "WMS"
                        If String.IsNullOrEmpty(myDataGridView.Rows(e.RowIndex).Cells(msvVersionDataGridViewTextBoxColumn.Name).Value.ToString) Then
                            myDataGridView.Rows(e.RowIndex).ErrorText = My.Resources.Messages.FieldVersionRequired
                            e.Cancel = True
                            Exit Sub
                        End If
                        If String.IsNullOrEmpty(myDataGridView.Rows(e.RowIndex).Cells(msvLayerDataGridViewCustomComboColumn.Name).Value.ToString) Then
                            myDataGridView.Rows(e.RowIndex).ErrorText = My.Resources.Messages.FieldLayersRequired
                            e.Cancel = True
                            Exit Sub
                        End If
                        If Not String.IsNullOrEmpty(myDataGridView.Rows(e.RowIndex).Cells(msvStyleDataGridViewTextBoxColumn.Name).Value.ToString) Then
                            myDataGridView.Rows(e.RowIndex).ErrorText = My.Resources.Messages.FieldStyleMustNotBeSpecified
                            e.Cancel = True
                            Exit Sub
                        End If
                        If Not String.IsNullOrEmpty(myDataGridView.Rows(e.RowIndex).Cells(msvMatrixSetDataGridViewTextBoxColumn.Name).Value.ToString) Then
                            myDataGridView.Rows(e.RowIndex).ErrorText = My.Resources.Messages.FieldMatrixSetMustNotBeSpecified
                            e.Cancel = True
                            Exit Sub
                        End If
                    ' WMTS needs Version, Layer, Style and MatrixSet and forbids Projection.
                    ' DataGridViewCellEndEdit blanks nothing for this type, so a Projection left
                    ' over from another type must be cleared by hand.
                    Case "WMTS"
                        If String.IsNullOrEmpty(myDataGridView.Rows(e.RowIndex).Cells(msvVersionDataGridViewTextBoxColumn.Name).Value.ToString) Then
                            myDataGridView.Rows(e.RowIndex).ErrorText = My.Resources.Messages.FieldVersionRequired
                            e.Cancel = True
                            Exit Sub
                        End If
                        If String.IsNullOrEmpty(myDataGridView.Rows(e.RowIndex).Cells(msvLayerDataGridViewCustomComboColumn.Name).Value.ToString) Then
                            myDataGridView.Rows(e.RowIndex).ErrorText = My.Resources.Messages.FieldLayersRequired
                            e.Cancel = True
                            Exit Sub
                        End If
                        If Not String.IsNullOrEmpty(myDataGridView.Rows(e.RowIndex).Cells(msvProjectionDataGridViewTextBoxColumn.Name).Value.ToString) Then
                            myDataGridView.Rows(e.RowIndex).ErrorText = My.Resources.Messages.FieldProjectionMustNotBeSpecified
                            e.Cancel = True
                            Exit Sub
                        End If
                        If String.IsNullOrEmpty(myDataGridView.Rows(e.RowIndex).Cells(msvStyleDataGridViewTextBoxColumn.Name).Value.ToString) Then
                            myDataGridView.Rows(e.RowIndex).ErrorText = My.Resources.Messages.FieldStyleRequired
                            e.Cancel = True
                            Exit Sub
                        End If
                        If String.IsNullOrEmpty(myDataGridView.Rows(e.RowIndex).Cells(msvMatrixSetDataGridViewTextBoxColumn.Name).Value.ToString) Then
                            myDataGridView.Rows(e.RowIndex).ErrorText = My.Resources.Messages.FieldMatrixSetRequired
                            e.Cancel = True
                            Exit Sub
                        End If
                End Select
            End If

            If e.Cancel Then Return

            ' The binding context's current item is taken to be the row under validation. Only
            ' rows still being added are checked for duplicate names, so renaming an existing row
            ' to a taken name is not caught here.
            Dim drv As DataRowView = myDataGridView.BindingContext(myDataGridView.DataSource, myDataGridView.DataMember).Current
            If drv.IsNew Then
                If myDataGridView.Name = grdMapsServers.Name Then
                    Dim name As String = myDataGridView.Rows(e.RowIndex).Cells(msvNameDataGridViewTextBoxColumn.Name).Value.ToString
                    Dim found As Boolean = False
                    ' Deleted and Detached rows are skipped: reading Item on a Deleted DataRow
                    ' throws, and a name freed by deletion may be reused. A row added through a
                    ' DataView stays Detached until its edit ends, so the new row is never
                    ' compared with itself.
                    For Each row As DataRow In Dataset11.MapsServers.Rows
                        If Not row.RowState = DataRowState.Deleted And Not row.RowState = DataRowState.Detached Then
                            ' Names are compared as whole strings with the "=" operator. For
                            ' example, "OSM" matches only another name that is exactly "OSM".
                            If row.Item("Name").ToString = name Then
                                found = True
                                Exit For
                            End If
                        End If
                    Next
                    If found Then
                        myDataGridView.Rows(e.RowIndex).ErrorText = My.Resources.Messages.MsvDuplicated
                        e.Cancel = True
                    End If
                End If
            End If

            If e.Cancel Then Return

            If myDataGridView.Name = grdMapsServers.Name Then
                ' After a row passes every check, the grid is repainted.
                myDataGridView.Refresh()
            End If
        Catch ex As Exception
            ' Any exception in a handler is reported through FatalError, and the End statement
            ' that follows stops the whole application.
            FatalError(New WinForm.ErrorMessage(ex))
            End
        End Try
    End Sub
    Private Sub DataGridViewRowValidated(sender As Object, e As DataGridViewCellEventArgs)
        Try
            Dim myDataGridView As WinForm.DataGridViewPlus = sender

            ' The event's row index may lie outside the current rows, so it is bounds-checked
            ' before indexing. The check always uses grdMapsServers, whichever grid sent the
            ' event.
            If e.RowIndex < 0 OrElse e.RowIndex >= grdMapsServers.Rows.Count Then Return
            ' The empty placeholder row for adding is never locked, so the user can still type
            ' into it.
            If grdMapsServers.Rows(e.RowIndex).IsNewRow Then Return

            ' When mChoose is False, each committed row is passed to SetRowReadOnly once it has
            ' passed validation.
            If Not mChoose Then
                SetRowReadOnly(grdMapsServers.Rows(e.RowIndex))
            End If

        Catch ex As Exception
            FatalError(New WinForm.ErrorMessage(ex))
            End
        End Try
    End Sub
    Private Sub DataGridViewUserAddedRow(sender As Object, e As DataGridViewRowEventArgs)
        Try
            Dim myDataGridView As WinForm.DataGridViewPlus = sender
            ' The row just added is the current one: Mono's grid adds it on entering the empty last
            ' row and appends no new empty row yet, so it is not always second from the end.
            Dim myRow As DataGridViewRow = myDataGridView.Rows(myDataGridView.CurrentCellAddress.Y)

            If myDataGridView.Name = grdMapsServers.Name Then
                ' The defaults let MinZoom and MaxZoom pass the required checks in
                ' DataGridViewRowValidating without typing. Custom is True, so a row the user adds
                ' can later be deleted under the rule in DataGridViewUserDeletingRow.
                myRow.Cells(msvMinZoomDataGridViewTextBoxColumn.Name).Value = 4
                myRow.Cells(msvMaxZoomDataGridViewTextBoxColumn.Name).Value = 18
                myRow.Cells(msvActiveDataGridViewCheckBoxColumn.Name).Value = True
                myRow.Cells(msvCanSavedDataGridViewCheckBoxColumn.Name).Value = True
                myRow.Cells(msvCustomDataGridViewCheckBoxColumn.Name).Value = True
            End If
        Catch ex As Exception
            FatalError(New WinForm.ErrorMessage(ex))
            End
        End Try
    End Sub
    Private Sub DataGridViewUserDeletingRow(sender As Object, e As DataGridViewRowCancelEventArgs)
        Try
            Dim myDataGridView As WinForm.DataGridViewPlus = sender
            ' A row can be deleted only if its Custom cell is DBNull or True. An explicit False
            ' cancels the deletion and shows an error box.
            If myDataGridView.Name = grdMapsServers.Name Then
                If Not IsDBNull(e.Row.Cells(msvCustomDataGridViewCheckBoxColumn.Name).Value) Then
                    If Not CBool(e.Row.Cells(msvCustomDataGridViewCheckBoxColumn.Name).Value) Then
                        e.Cancel = True
                        MessageBox.Show(My.Resources.Messages.OnlyCustomCodeCanDelete, Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
                    End If
                End If
            End If
            If e.Cancel Then Return
        Catch ex As Exception
            FatalError(New WinForm.ErrorMessage(ex))
            End
        End Try
    End Sub
    Private Sub DataGridViewUserDeletedRow(sender As Object, e As DataGridViewRowEventArgs)
        Try
            Dim myDataGridView As WinForm.DataGridViewPlus = sender
            If myDataGridView.Name = grdMapsServers.Name Then 'do nothing
            End If
        Catch ex As Exception
            FatalError(New WinForm.ErrorMessage(ex))
            End
        End Try
    End Sub
    Private Sub DataGridViewCellFormatting(sender As Object, e As DataGridViewCellFormattingEventArgs)
        Try
            Dim myDataGridView As WinForm.DataGridViewPlus = sender
            ' The CurrencyManager's count is the number of bound records. It excludes the grid's
            ' placeholder row.
            Dim cm As CurrencyManager = TryCast(myDataGridView.BindingContext(myDataGridView.DataSource, myDataGridView.DataMember), CurrencyManager)

            ' Formatting is skipped when nothing is bound. It is also skipped for header cells,
            ' whose row or column index is -1, and for indexes beyond the grid's rows or columns.
            If cm Is Nothing OrElse cm.Count <= 0 Then Return

            If e.RowIndex < 0 Or e.ColumnIndex < 0 Then Return
            If e.RowIndex > myDataGridView.Rows.Count - 1 Then Return
            If e.ColumnIndex > myDataGridView.Columns.Count - 1 Then Return

            ' The limit marks the first row that is not a committed record. It starts at the
            ' placeholder row, and drops by one more while a new row is being typed into. For
            ' example, 5 records plus the placeholder make 6 rows, giving limit 5. With a dirty
            ' new row in progress, the limit becomes 4.
            Dim limit As Integer = Integer.MaxValue
            If myDataGridView.AllowUserToAddRows Then
                limit = myDataGridView.Rows.Count - 1
                If myDataGridView.IsCurrentRowDirty AndAlso cm.Count > 0 Then
                    Dim drv As DataRowView = TryCast(cm.Current, DataRowView)
                    If drv IsNot Nothing AndAlso drv.IsNew Then
                        limit -= 1
                    End If
                End If
            End If

            If e.RowIndex >= limit Then
                If myDataGridView.Name = grdMapsServers.Name Then
                    'nothing special
                End If
            Else
                If myDataGridView.Name = grdMapsServers.Name Then 'do nothing
                End If
            End If

            If myDataGridView.Name = grdMapsServers.Name Then

                Dim column As String = myDataGridView.Columns(e.ColumnIndex).Name
            End If
        Catch ex As Exception
            FatalError(New WinForm.ErrorMessage(ex))
            End
        End Try
    End Sub
    Private Sub DataGridViewCellBeginEdit(sender As Object, e As DataGridViewCellCancelEventArgs)
        Try
            Dim myDataGridView As WinForm.DataGridViewPlus = sender

            If myDataGridView.Name = grdMapsServers.Name Then
                Dim column As String = myDataGridView.Columns(e.ColumnIndex).Name
                If column = msvNameDataGridViewTextBoxColumn.Name Then
                Else
                End If
            End If
        Catch ex As Exception
            FatalError(New WinForm.ErrorMessage(ex))
            End
        End Try
    End Sub
    Private Sub DataGridViewCellEndEdit(sender As Object, e As DataGridViewCellEventArgs)
        Try
            Dim myDataGridView As WinForm.DataGridViewPlus = sender
            ' Once a cell's edit ends, any error text on that cell is removed.
            myDataGridView.Rows(e.RowIndex).Cells(e.ColumnIndex).ErrorText = String.Empty
            If myDataGridView.Name = grdMapsServers.Name Then
                Dim column As String = myDataGridView.Columns(e.ColumnIndex).Name
                If column = msvNameDataGridViewTextBoxColumn.Name Then
                End If
            End If
            If myDataGridView.Name = grdMapsServers.Name Then
                ' Only an edit of the Type column triggers the clean-up below. Edits to other
                ' columns leave the remaining cells untouched.
                If myDataGridView.Columns(e.ColumnIndex).Name = msvTypeDataGridViewComboBoxColumn.Name Then
                    ' Type is read from the current row through Convert.ToString, which gives an
                    ' empty string for Nothing or DBNull. An empty type matches no Case and clears
                    ' nothing.
                    Dim ty As String = Convert.ToString(grdMapsServers.CurrentRow.Cells(msvTypeDataGridViewComboBoxColumn.Name).Value)
                    Select Case ty
                        ' For tile types, all six service-specific cells are set to empty strings.
                        ' This lets the "must not be specified" checks in
                        ' DataGridViewRowValidating pass, because an empty string fails none of
                        ' them.
                        Case "XYZ", "PMTilesRaster", "PMTilesVector"
                            myDataGridView.Rows(e.RowIndex).Cells(msvVersionDataGridViewTextBoxColumn.Name).Value = ""
                            myDataGridView.Rows(e.RowIndex).Cells(msvLayerDataGridViewCustomComboColumn.Name).Value = ""
                            myDataGridView.Rows(e.RowIndex).Cells(msvMapFormatDataGridViewTextBoxColumn.Name).Value = ""
                            myDataGridView.Rows(e.RowIndex).Cells(msvProjectionDataGridViewTextBoxColumn.Name).Value = ""
                            myDataGridView.Rows(e.RowIndex).Cells(msvStyleDataGridViewTextBoxColumn.Name).Value = ""
                            myDataGridView.Rows(e.RowIndex).Cells(msvMatrixSetDataGridViewTextBoxColumn.Name).Value = ""
                        ' For WMS, only Style and MatrixSet are blanked, matching the two fields
                        ' WMS forbids. Version and Layer are kept, since WMS requires them.
                        Case "WMS"
                            myDataGridView.Rows(e.RowIndex).Cells(msvStyleDataGridViewTextBoxColumn.Name).Value = ""
                            myDataGridView.Rows(e.RowIndex).Cells(msvMatrixSetDataGridViewTextBoxColumn.Name).Value = ""
                        Case "WMTS"
                    End Select
                End If
            End If

        Catch ex As Exception
            FatalError(New WinForm.ErrorMessage(ex))
            End
        End Try
    End Sub

#End Region

End Class
