' Responds to preference controls for speed, weight, GPS model and object size, and attaches one
' shared set of event handlers to DataGridViewPlus grids. The combo and numeric handlers each
' react at once to a new selection, either by converting a value or by setting dependent controls.
' AddHandlersDataGridView attaches every grid handler, and each handler tells grids apart by
' comparing the sender's control name with grdWmaApiKeys. Row validation requires a Group value
' and rejects a new row whose Group already exists among the live rows of Dataset1.ApiKeys. Every
' method reports any exception through App.FatalError and then stops the application with End.
Imports astGlobals.DBCoreAstro
Imports WinForm
Imports Zuluhub

Partial Class frmMdiUtPreferences
    Inherits WeifenLuo.WinFormsUI.Docking.DockContent

    ''' <summary>
    ''' ConvertValueSpeed runs only when both the distance unit and the time unit have a selection,
    ''' so a change while either combo is still empty converts nothing.
    ''' </summary>
    Private Sub cboSpeedTimeUnit_SelectedIndexChanged(sender As Object, e As System.EventArgs) _
        Handles cboSpeedTimeUnit.SelectedIndexChanged
        Try

            If Not IsNothing(cboSpeedDistanceUnit.SelectedItem) And Not IsNothing(cboSpeedTimeUnit.SelectedItem) Then
                ' Conversione del valore
                ConvertValueSpeed()
            End If
        Catch ex As Exception
            ' End stops the whole application right after the error is reported, so no later event
            ' code runs; the other handlers use the same pattern.
            App.FatalError(New ErrorMessage(ex))
            End
        End Try

    End Sub

    Private Sub cboWeightUnit_SelectedIndexChanged(sender As Object, e As System.EventArgs) _
        Handles cboWeightUnit.SelectedIndexChanged

        Try

            ' No conversion is done while the weight combo has no selection.
            If Not IsNothing(cboWeightUnit.SelectedItem) Then
                ' Conversione del valore
                ConvertValueWeight()
            End If
        Catch ex As Exception
            App.FatalError(New ErrorMessage(ex))
            End
        End Try

    End Sub

    Private Sub cboGpsMaker_SelectedValueChanged(sender As Object, e As System.EventArgs) _
        Handles cboGpsMaker.SelectedValueChanged

        ' The GPS record is looked up from the maker text, and its settings then drive the serial
        ' port list and the capability check boxes.
        Try
            ' change the serial port list
            Dim myGps As XsdGpss.gpsType = GetGps(App.gGpss, Me.cboGpsMaker.Text)

            ' add the USB object
            If cboGpsSerialPort.Items.Count > 0 Then
                ' The USB entry is always kept at index 0, so it is removed before the new model
                ' is checked; this keeps it from being added twice. For example, switching from a
                ' "both" model to a serial-only model leaves only serial ports.
                If cboGpsSerialPort.Items(0).ToString = "USB" Then
                    cboGpsSerialPort.Items.RemoveAt(0)
                End If

            End If

            ' Any device value other than "usb" or "both" adds no USB entry.
            Select Case myGps.device
                Case "usb", "both"
                    cboGpsSerialPort.Items.Insert(0, "USB")
            End Select

            ' A direction of "both" checks download and upload, "download" or "upload" checks only
            ' that box, and any other value clears both.
            chkGPSDownload.Checked = myGps.direction = "download" Or myGps.direction = "both"
            chkGPSUpload.Checked = myGps.direction = "upload" Or myGps.direction = "both"
            chkGPSTurnoff.Checked = myGps.turnoff

            ' The waypoint, route and track check boxes copy the record's flags directly.
            chkGPSWaypoints.Checked = myGps.waypoints
            chkGPSRoutes.Checked = myGps.routes
            chkGPSTracks.Checked = myGps.tracks


        Catch ex As Exception
            App.FatalError(New ErrorMessage(ex))
            End
        End Try
    End Sub


#Region "Object"

    Private Sub numObjScalePercent_ValueChanged(sender As Object, e As System.EventArgs) _
        Handles numObjScalePercent.ValueChanged
        ' Convert.ToInt32 rounds the decimal percent to the nearest integer, with halves going to
        ' even: 12.5 becomes 12.
        Try
            ' imposta le immagini
            ImpostaImmagini(Convert.ToInt32(numObjScalePercent.Value))
        Catch ex As Exception
            App.FatalError(New ErrorMessage(ex))
            End
        End Try

    End Sub

    Private Sub numPreviewZoom_ValueChanged(sender As Object, e As System.EventArgs) _
        Handles numPreviewZoom.ValueChanged

        Try
            ' Writes the rounded value back into the control, so 2.6 becomes 3. That write raises
            ' ValueChanged once more, but the second pass assigns the same value, so no further
            ' event follows.
            numPreviewZoom.Value = Convert.ToInt32(numPreviewZoom.Value)
        Catch ex As Exception
            App.FatalError(New ErrorMessage(ex))
            End
        End Try

    End Sub

#End Region


#Region "Grid"

    ' Handlers grids
    Private Sub DataGridViewCellValidating(ByVal sender As Object, ByVal e As DataGridViewCellValidatingEventArgs)

        ' Exits early for rows that are not dirty, for text that matches the stored value and for
        ' empty input, so only real edits reach the per-grid branch.
        Try
            ' Grids are identified by control name, so every grid given these handlers needs a
            ' distinct Name.
            Dim grd As DataGridViewPlus = CType(sender, DataGridViewPlus)
            ' Clear the row error in case the user presses ESC.   
            grd.Rows(e.RowIndex).ErrorText = String.Empty

            ' not a dirty row
            If grd.IsCurrentRowDirty = False Then Exit Sub

            'If they are not modified, then not necessary validate. 
            If Not IsNothing(grd.Rows(e.RowIndex).Cells(e.ColumnIndex).Value) Then
                ' Compares text forms: a stored 5 and a typed "5" count as unchanged.
                If e.FormattedValue.ToString() = grd.Rows(e.RowIndex).Cells(e.ColumnIndex).Value.ToString() Then Exit Sub
            End If

            ' not null
            If String.IsNullOrEmpty(e.FormattedValue.ToString()) Then Exit Sub

            If CType(sender, Control).Name = grdWmaApiKeys.Name Then
                Dim headerText = grd.Columns(e.ColumnIndex).Name
            End If

        Catch ex As Exception
            App.FatalError(New ErrorMessage(ex))
            End
        End Try
    End Sub

    Private Sub DataGridViewCellValidated(ByVal sender As Object, ByVal e As DataGridViewCellEventArgs)
        Try
            Dim grd As DataGridViewPlus = CType(sender, DataGridViewPlus)
            If CType(sender, Control).Name = grdWmaApiKeys.Name Then
                Dim headerText = grd.Columns(e.ColumnIndex).Name

            End If

        Catch ex As Exception
            App.FatalError(New ErrorMessage(ex))
            End
        End Try
    End Sub

    Private Sub DataGridViewRowEnter(ByVal sender As Object, ByVal e As DataGridViewCellEventArgs)

        Try
            Dim grd As DataGridViewPlus = CType(sender, DataGridViewPlus)
            If CType(sender, Control).Name = grdWmaApiKeys.Name Then
            End If

        Catch ex As Exception
            App.FatalError(New ErrorMessage(ex))
            End
        End Try
    End Sub

    Private Sub DataGridViewRowValidating(ByVal sender As Object, ByVal e As DataGridViewCellCancelEventArgs)


        Try
            Dim grd As DataGridViewPlus = CType(sender, DataGridViewPlus)

            ' Clear the row error in case the user presses ESC.   
            grd.Rows(e.RowIndex).ErrorText = String.Empty
            ' Clears the row error and every cell error before checking, so messages from an
            ' earlier failed attempt do not stay on screen.
            For cont As Integer = 0 To grd.Rows(e.RowIndex).Cells.Count - 1
                grd.Rows(e.RowIndex).Cells(cont).ErrorText = String.Empty
            Next

            ' not a dirty row
            If grd.IsCurrentRowDirty = False Then Exit Sub

            'new row deleted
            If IsNothing(grd.CurrentRow.Cells(0).Value) Then Exit Sub

            ' Mandatory field
            If CType(sender, Control).Name = grdWmaApiKeys.Name Then
                ' The Group cell is required. Setting e.Cancel keeps the user on the row, and the
                ' resource message appears on the row header.
                If String.IsNullOrEmpty(grd.Rows(e.RowIndex).Cells(Me.wmaGroupDataGridViewTextBoxColumn.Name).Value.ToString()) Then
                    grd.Rows(e.RowIndex).ErrorText = My.Resources.Messages.FieldRequired
                    e.Cancel = True
                    Exit Sub
                End If
            End If

            ' Returns as soon as an earlier check has cancelled, so the duplicate check runs only
            ' on rows that passed the required-field check.
            If e.Cancel Then Exit Sub

            ' duplicate key
            ' row inserted?
            If DirectCast(CType(sender, Control).BindingContext(grd.DataSource, grd.DataMember).Current, DataRowView).IsNew Then
                If CType(sender, Control).Name = grdWmaApiKeys.Name Then

                    ' verifica chiave Duplicata
                    Dim group As String = grd.Rows(e.RowIndex).Cells(Me.wmaGroupDataGridViewTextBoxColumn.Name).Value.ToString()
                    Dim existKey As Boolean = False
                    ' Deleted and detached rows are skipped, because a deleted row's current
                    ' values cannot be read and neither kind counts as an existing key.
                    For Each riga As DataRow In Me.Dataset1.ApiKeys.Rows
                        If Not riga.RowState = DataRowState.Deleted And Not riga.RowState = DataRowState.Detached Then
                            ' This is an exact, case-sensitive comparison of text: "North" and
                            ' "north" are different groups.
                            If riga.Item("Group").ToString = group Then
                                existKey = True
                                Exit For
                            End If
                        End If
                    Next
                    ' A duplicate gets its own resource message and cancels the row, just like a
                    ' missing Group.
                    If existKey Then
                        grd.Rows(e.RowIndex).ErrorText = My.Resources.Messages.ApiKeyDuplicated
                        e.Cancel = True
                    End If
                End If
            End If
            If e.Cancel Then Exit Sub

            If CType(sender, Control).Name = grdWmaApiKeys.Name Then

            End If

        Catch ex As Exception
            App.FatalError(New ErrorMessage(ex))
            End
        End Try
    End Sub

    Private Sub DataGridViewUserAddedRow(ByVal sender As Object, ByVal e As DataGridViewRowEventArgs)

        Try
            Dim grd As DataGridViewPlus = CType(sender, DataGridViewPlus)
            ' Mono's grid hands the row just added as e.Row: it adds it on entering the empty last row
            ' and appends no new empty row yet, so it is not always second from the end.
            Dim row As DataGridViewRow = e.Row

            If CType(sender, Control).Name = grdWmaApiKeys.Name Then

            End If

        Catch ex As Exception
            App.FatalError(New ErrorMessage(ex))
            End
        End Try
    End Sub

    Private Sub DataGridViewUserDeletingRow(ByVal sender As Object, ByVal e As DataGridViewRowCancelEventArgs)

        Try
            Dim grd As DataGridViewPlus = CType(sender, DataGridViewPlus)
            If CType(sender, Control).Name = grdWmaApiKeys.Name Then
            End If
            If e.Cancel Then Exit Sub

        Catch ex As Exception
            App.FatalError(New ErrorMessage(ex))
            End
        End Try
    End Sub

    Private Sub DataGridViewUserDeletedRow(ByVal sender As Object, ByVal e As DataGridViewRowEventArgs)

        Try
            Dim grd As DataGridViewPlus = CType(sender, DataGridViewPlus)
            If CType(sender, Control).Name = grdWmaApiKeys.Name Then

            End If
        Catch ex As Exception
            App.FatalError(New ErrorMessage(ex))
            End
        End Try
    End Sub


    Private Sub DataGridViewCellBeginEdit(ByVal sender As Object, ByVal e As DataGridViewCellCancelEventArgs)

        Try
            Dim grd As DataGridViewPlus = CType(sender, DataGridViewPlus)
            If CType(sender, Control).Name = grdWmaApiKeys.Name Then
                Dim c = grd.Columns(e.ColumnIndex).Name

            End If

        Catch ex As Exception
            App.FatalError(New ErrorMessage(ex))
            End
        End Try
    End Sub

    Private Sub DataGridViewCellEndEdit(ByVal sender As Object, ByVal e As DataGridViewCellEventArgs)

        Try
            Dim grd As DataGridViewPlus = CType(sender, DataGridViewPlus)
            Dim row As DataGridViewRow = grd.Rows(e.RowIndex)
            ' Clears any error left on the edited cell once editing ends, so a cell-level message
            ' does not outlast the edit.
            row.Cells(e.ColumnIndex).ErrorText = String.Empty

            If CType(sender, Control).Name = grdWmaApiKeys.Name Then
                Dim branch = grd.Columns(e.ColumnIndex).Name
            End If

            If CType(sender, Control).Name = grdWmaApiKeys.Name Then
                Dim c = grd.Columns(e.ColumnIndex).Name
            End If

        Catch ex As Exception
            App.FatalError(New ErrorMessage(ex))
            End
        End Try
    End Sub


    Private Sub DataGridViewCellClick(ByVal sender As Object, ByVal e As DataGridViewCellEventArgs)
        Try
            Dim grd As DataGridViewPlus = CType(sender, DataGridViewPlus)
            If CType(sender, Control).Name = grdWmaApiKeys.Name Then
            End If
        Catch ex As Exception
            App.FatalError(New ErrorMessage(ex))
            End
        End Try
    End Sub

    Private Sub DataGridViewCustomComboClick(ByVal sender As Object, ByVal e As DataGridViewCellEventArgs)
        Try
            Dim grd As DataGridViewPlus = CType(sender, DataGridViewPlus)
            If CType(sender, Control).Name = grdWmaApiKeys.Name Then
                Dim c = grd.Columns(e.ColumnIndex).Name
            End If
        Catch ex As Exception
            App.FatalError(New ErrorMessage(ex))
            End
        End Try
    End Sub

    Private Sub DataGridViewKeyDown(ByVal sender As Object, ByVal e As KeyEventArgs)
        Try
            Dim grd As DataGridViewPlus = CType(sender, DataGridViewPlus)
            ' Only the Delete key is handled here; all other keys pass through unchanged.
            If e.KeyCode = Keys.Delete Then ' pressione tasto Canc
                If CType(sender, Control).Name = grdWmaApiKeys.Name Then
                    Dim branch = grd.Columns(grd.CurrentCell.ColumnIndex).Name
                End If
            End If
        Catch ex As Exception
            App.FatalError(New ErrorMessage(ex))
            End
        End Try
    End Sub

    ''' <summary>
    ''' grid handler
    ''' </summary>
    Private Sub AddHandlersDataGridView(ByVal grd As DataGridViewPlus)

        Try
            AddHandler grd.CellValidating, AddressOf Me.DataGridViewCellValidating
            AddHandler grd.CellValidated, AddressOf Me.DataGridViewCellValidated
            AddHandler grd.RowEnter, AddressOf Me.DataGridViewRowEnter
            AddHandler grd.RowValidating, AddressOf Me.DataGridViewRowValidating
            AddHandler grd.UserAddedRow, AddressOf Me.DataGridViewUserAddedRow
            AddHandler grd.UserDeletingRow, AddressOf Me.DataGridViewUserDeletingRow
            AddHandler grd.UserDeletedRow, AddressOf Me.DataGridViewUserDeletedRow
            AddHandler grd.CellBeginEdit, AddressOf Me.DataGridViewCellBeginEdit
            AddHandler grd.CellEndEdit, AddressOf Me.DataGridViewCellEndEdit
            AddHandler grd.CellClick, AddressOf Me.DataGridViewCellClick
            ' CustomComboClick is an event of DataGridViewPlus itself, not of the standard
            ' DataGridView.
            AddHandler grd.CustomComboClick, AddressOf Me.DataGridViewCustomComboClick
            AddHandler grd.KeyDown, AddressOf Me.DataGridViewKeyDown

        Catch ex As Exception
            App.FatalError(New ErrorMessage(ex))
            End
        End Try

    End Sub

#End Region

End Class
