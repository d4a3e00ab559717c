' Presents tracks in one grid and the points of the current track in a second grid, which follows
' the track list through a data relation; the same form either edits the data or lets the user
' choose one track. Loading restores saved layouts, puts unit names and decimal formats into the
' columns, fills the data through CaricaDati and only then attaches the grid handlers. Cell
' validation holds track styling values in range, row validation requires coordinates on points,
' and the added-row handler gives each new row its keys. Ok, Apply, Cancel and Refresh go through
' Validate, SalvaDati and CaricaDati, and ask first when the data set holds unsaved changes. Any
' exception goes to App.FatalError and ends the program.
Imports WinForm.DataGridViewPlus
Imports astrogliese.MathFunction
Imports Microsoft
Imports System.ComponentModel
Imports System.Data.SQLite
Imports WinForm
Imports WinForm.CGlobals
Imports WinForm.CGlobals.BSMsgBox
Imports WeifenLuo.WinFormsUI.Docking
Imports Microsoft.VisualBasic.FileIO
Partial Class frmListTracks
    Inherits DockContent
    Private Sub Form_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            ' Form and splitter layouts are restored under the empty name, the same name
            ' Form_Closing saves them under.
            Call FunctionsFrm.LoadLayout(Me, "")
            SplitContainer1.LoadLayout("")
            ' The points follow the current track through the relation; Mono's BindingSource drops a
            ' relation member it met before the data set was ready, so it is named again here.
            Me.TrackPointsBindingSource.DataMember = "Track Points"
            ' The track list is sorted by cSortTracks; the point list gets its own order through
            ' SortTrackPoints whenever the child list's metadata changes.
            Me.TracksBindingSource.Sort = cSortTracks
            AddHandler Me.TrackPointsBindingSource.CurrencyManager.MetaDataChanged, AddressOf SortTrackPoints
            ' The designer layout of each grid is saved as "Factory" before the user's saved
            ' layout is loaded over it, so the original column setup stays stored under that name.
            grdTracks.SaveLayout("Factory")
            grdTrackPoints.SaveLayout("Factory")
            grdTracks.LoadLayout("")
            grdTrackPoints.LoadLayout("")
            ' The scale is copied once, at load; the width limits in DataGridViewCellValidating
            ' divide by this copy.
            mShortDistanceScale = gShortDistanceScale
            trkNameDataGridViewTextBoxColumn.MaxInputLength = gPreferences.track.nameMaxLen
            ' Each header holds a "{0}" placeholder that becomes the unit nick from the globals;
            ' depth takes the elevation unit and bearing takes the course unit.
            trkProxCircleWidthDataGridViewTextBoxColumn.HeaderText = trkProxCircleWidthDataGridViewTextBoxColumn.HeaderText.Replace("{0}", gShortDistanceNick)
            trkBandWidthDataGridViewTextBoxColumn.HeaderText = trkBandWidthDataGridViewTextBoxColumn.HeaderText.Replace("{0}", gShortDistanceNick)
            trkpntElevationDataGridViewTextBoxColumn.HeaderText = trkpntElevationDataGridViewTextBoxColumn.HeaderText.Replace("{0}", gElevationNick)
            trkpntATempDataGridViewTextBoxColumn.HeaderText = trkpntATempDataGridViewTextBoxColumn.HeaderText.Replace("{0}", gTemperatureNick)
            trkpntWTempDataGridViewTextBoxColumn.HeaderText = trkpntWTempDataGridViewTextBoxColumn.HeaderText.Replace("{0}", gTemperatureNick)
            trkpntDepthDataGridViewTextBoxColumn.HeaderText = trkpntDepthDataGridViewTextBoxColumn.HeaderText.Replace("{0}", gElevationNick)
            trkpntHRDataGridViewTextBoxColumn.HeaderText = trkpntHRDataGridViewTextBoxColumn.HeaderText.Replace("{0}", "bpm")
            trkpntCadDataGridViewTextBoxColumn.HeaderText = trkpntCadDataGridViewTextBoxColumn.HeaderText.Replace("{0}", "rpm")
            trkpntSpeedDataGridViewTextBoxColumn.HeaderText = trkpntSpeedDataGridViewTextBoxColumn.HeaderText.Replace("{0}", gSpeedNick)
            trkpntCourseDataGridViewTextBoxColumn.HeaderText = trkpntCourseDataGridViewTextBoxColumn.HeaderText.Replace("{0}", gCourseNick)
            trkpntBearingDataGridViewTextBoxColumn.HeaderText = trkpntBearingDataGridViewTextBoxColumn.HeaderText.Replace("{0}", gCourseNick)
            ' The format is "N" followed by the preferred number of decimals; for example, 2
            ' decimals gives "N2", so 1234.5 shows as 1,234.50 in a culture that uses those
            ' separators.
            trkpntElevationDataGridViewTextBoxColumn.DefaultCellStyle.Format = "N" & gPreferences.elevation.decimal.ToString
            trkpntSpeedDataGridViewTextBoxColumn.DefaultCellStyle.Format = "N" & gPreferences.speed.decimal.ToString
            trkpntCourseDataGridViewTextBoxColumn.DefaultCellStyle.Format = "N" & gPreferences.course.decimal.ToString
            trkpntBearingDataGridViewTextBoxColumn.DefaultCellStyle.Format = "N" & gPreferences.course.decimal.ToString
            ' Rotation always shows one decimal, whatever the preferences say.
            trkTextRotationDataGridViewTextBoxColumn.DefaultCellStyle.Format = "N1"
            ' The data is filled before any grid handler is attached, so whatever the grids do
            ' during the load runs without the handlers below.
            Call CaricaDati()

            Call AddHandlersDataGridView(grdTracks)
            Call AddHandlersDataGridView(grdTrackPoints)
            ' Mono's grid started adding the new row of an empty list as the load made it current,
            ' before the handlers were attached: the row takes its keys now.
            If TracksBindingSource.Count = 1 AndAlso CType(TracksBindingSource.Current, DataRowView).IsNew Then DataGridViewUserAddedRow(grdTracks, New DataGridViewRowEventArgs(grdTracks.Rows(0)))

            ' Runs after the headers got their units, so the combo lists show the final header
            ' texts.
            Call CaricaColumns()

            ' In choose mode both grids are read-only, take no new rows and Apply is hidden; the
            ' label that explains double-clicking shows in place of the context-menu hint and
            ' auto-locate box.
            If mChoose Then
                grdTracks.ReadOnly = True
                grdTracks.AllowUserToAddRows = False
                grdTrackPoints.ReadOnly = True
                grdTrackPoints.AllowUserToAddRows = False
                cmdApply.Visible = False
                lblDoubleClick.Visible = True
                lblContextMenu.Visible = False
                chkAutoLocate.Visible = False
            Else
                ' In edit mode every control reverses the choose-mode setting, so both grids
                ' accept edits and new rows.
                grdTracks.ReadOnly = False
                grdTracks.AllowUserToAddRows = True
                grdTrackPoints.ReadOnly = False
                grdTrackPoints.AllowUserToAddRows = True
                cmdApply.Visible = True
                lblDoubleClick.Visible = False
                lblContextMenu.Visible = True
                chkAutoLocate.Visible = True

            End If

        Catch ex As Exception
            Call App.FatalError(New ErrorMessage(ex))
            End
        End Try
    End Sub
    ''' <summary>The points list kept in its order as another track becomes current (DataGridViewPlus.SortChildList).</summary>
    Private Sub SortTrackPoints(ByVal sender As Object, ByVal e As EventArgs)
        DataGridViewPlus.SortChildList(TrackPointsBindingSource, cSortTrackPoints)
    End Sub
    ''' <summary>
    ''' Fills both column combos with the same header list and sets their starting choices to the
    ''' name and comment columns.
    ''' </summary>
    Private Sub CaricaColumns()
        Try
            For Each col As DataGridViewColumn In grdTracks.Columns
                ' Only bound, visible text-box columns are offered; unbound columns and other
                ' column types (checkbox, combo) are left out.
                If (col.DataPropertyName <> "") And col.Visible AndAlso TypeOf col Is DataGridViewTextBoxColumn Then
                    cboColumn1.Items.Add(col.HeaderText)
                    cboColumn2.Items.Add(col.HeaderText)
                End If
            Next
            ' The defaults are looked up by column name, so the combos hold the header text with
            ' its unit already in place.
            cboColumn1.Text = grdTracks.Columns(trkNameDataGridViewTextBoxColumn.Name).HeaderText
            cboColumn2.Text = grdTracks.Columns(trkCommentDataGridViewTextBoxColumn.Name).HeaderText
        Catch ex As Exception
            Call App.FatalError(New ErrorMessage(ex))
            End
        End Try
    End Sub
    Private Sub Form_Closing(ByVal sender As Object, ByVal e As CancelEventArgs) Handles Me.Closing
        Try
            ' The points are put back in cSortTrackPoints order before the layouts are written.
            Call SortTrackPoints(Nothing, Nothing)
            Call FunctionsFrm.SaveLayout(Me, "")
            SplitContainer1.SaveLayout("")
            ' Saved under the empty name, so the "Factory" layout taken at load stays as it was.
            grdTracks.SaveLayout("")
            grdTrackPoints.SaveLayout("")
        Catch ex As Exception
            Call App.FatalError(New ErrorMessage(ex))
            End
        End Try
    End Sub
    ''' <summary>
    ''' In choose mode Ok hands back the chosen track's keys through mIndexFil and mIndexTrk; in
    ''' edit mode it saves. In both cases the form closes only when no check stops it.
    ''' </summary>
    Private Sub cmdOk_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmdOk.Click
        Try
            If mChoose Then

                ' An empty grid, no current row, or the new-row placeholder as current row means
                ' nothing is chosen; the form just stays open with no message.
                If grdTracks.RowCount <= 0 Then
                    Exit Sub
                End If
                If IsNothing(grdTracks.CurrentRow) Then
                    Exit Sub
                End If
                If grdTracks.CurrentRow.Index = grdTracks.NewRowIndex Then
                    Exit Sub
                End If
                ' The keys come from the row behind the currency manager's current position, not
                ' from the grid cells.
                With CType(CType(Me.BindingContext(grdTracks.DataSource, ""), CurrencyManager).Current, DataRowView).Row
                    mIndexFil = .Item("IndexFil")
                    mIndexTrk = .Item("IndexTrk")
                End With
            Else
                ' Validate ends the pending cell edit and runs the validation handlers; if it
                ' fails, nothing is saved and the form stays open.
                If Not Me.Validate() Then
                    Exit Sub
                End If
                Call SalvaDati()
            End If
            Me.Close()
        Catch ex As Exception
            Call App.FatalError(New ErrorMessage(ex))
            End
        End Try
    End Sub
    Private Sub cmdCancel_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmdCancel.Click
        Try
            ' The question is asked only when there are unsaved changes; the default button is the
            ' second one (No), so pressing Enter keeps the form open.
            If Dataset11.HasChanges Then
                If MessageBox.Show(My.Resources.Messages.DataModifiedContinue, Me.Text, MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = DialogResult.No Then
                    Exit Sub
                End If
            End If
            Me.Close()
        Catch ex As Exception
            Call App.FatalError(New ErrorMessage(ex))
            End
        End Try
    End Sub
    ''' <summary>
    ''' Same check and save as Ok's edit path, but the form stays open afterwards.
    ''' </summary>
    Private Sub cmdApply_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmdApply.Click
        Try
            If Not Me.Validate() Then
                Exit Sub
            End If
            Call SalvaDati()
        Catch ex As Exception
            Call App.FatalError(New ErrorMessage(ex))
            End
        End Try
    End Sub

    Private Sub cmdRefresh_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmdRefresh.Click
        Try
            ' Reloading through CaricaDati replaces the current data, so unsaved changes are
            ' confirmed first in the same way as in Cancel.
            If Dataset11.HasChanges Then
                If MessageBox.Show(My.Resources.Messages.DataModifiedContinue, Me.Text, MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = DialogResult.No Then
                    Exit Sub
                End If
            End If
            Call CaricaDati()
        Catch ex As Exception
            Call App.FatalError(New ErrorMessage(ex))
            End
        End Try
    End Sub
    ''' <summary>
    ''' Checks a single cell value before it is committed. An error sets the row's ErrorText and
    ''' cancels, so the user cannot leave the cell until the value is fixed.
    ''' </summary>
    Private Sub DataGridViewCellValidating(ByVal sender As Object, ByVal e As DataGridViewCellValidatingEventArgs)

        Try
            Dim dgv As DataGridViewPlus = sender
            ' The row error is cleared on every pass, so a message from an earlier failed value
            ' disappears once a valid one is entered.
            dgv.Rows(e.RowIndex).ErrorText = String.Empty
            If dgv.IsCurrentRowDirty Then
                If Not IsNothing(dgv.Rows(e.RowIndex).Cells(e.ColumnIndex).Value) Then
                    ' A value whose text equals the stored value's text is left unchecked; for
                    ' example, leaving a cell that still reads 0.5 runs no range test.
                    If e.FormattedValue.ToString = dgv.Rows(e.RowIndex).Cells(e.ColumnIndex).Value.ToString Then
                        Exit Sub
                    End If
                End If

                '' Nuovo valore
                If String.IsNullOrEmpty(e.FormattedValue.ToString) Then
                    Exit Sub
                End If

                'errori Bloccanti
                '  <--- controlli formali
                Select Case dgv.Name
                    Case grdTracks.Name
                        Select Case dgv.Columns(e.ColumnIndex).Name
                            ' Opacities are fractions: 0 and 1 both pass, while 1.01 or -0.1 are
                            ' refused.
                            Case trkProxCircleOpacityDataGridViewTextBoxColumn.Name, trkBandOpacityDataGridViewTextBoxColumn.Name
                                Dim NewValue As String = e.FormattedValue.ToString
                                Dim v As Decimal = 0
                                If Not Decimal.TryParse(NewValue, v) Then
                                    dgv.Rows(e.RowIndex).ErrorText = My.Resources.Messages.MustNumeric
                                    e.Cancel = True
                                    Exit Sub
                                End If
                                If CDec(e.FormattedValue.ToString) < 0 Or CDec(e.FormattedValue.ToString) > 1 Then
                                    dgv.Rows(e.RowIndex).ErrorText = My.Resources.Messages.RanValid.Replace("{0}", "0").Replace("{1}", "1")
                                    e.Cancel = True
                                    Exit Sub
                                End If

                            Case trkProxCircleWidthDataGridViewTextBoxColumn.Name
                                Dim NewValue As String = e.FormattedValue.ToString
                                Dim v As Decimal = 0
                                If Not Decimal.TryParse(NewValue, v) Then
                                    dgv.Rows(e.RowIndex).ErrorText = My.Resources.Messages.MustNumeric
                                    e.Cancel = True
                                    Exit Sub
                                End If
                                ' The circle width must be above zero and at most 10000 divided by
                                ' the scale; for example, with a scale of 2 the top is 5000, and
                                ' that top value also appears in the error text.
                                If CDec(e.FormattedValue.ToString) <= 0 Or Convert.ToDouble(CDec(e.FormattedValue.ToString)) > 10000 / mShortDistanceScale Then
                                    dgv.Rows(e.RowIndex).ErrorText = My.Resources.Messages.RanValid.Replace("{0}", ">0").Replace("{1}", CDec(10000 / mShortDistanceScale).ToString)
                                    e.Cancel = True
                                    Exit Sub
                                End If
                            Case trkBandWidthDataGridViewTextBoxColumn.Name
                                Dim NewValue As String = e.FormattedValue.ToString
                                Dim v As Decimal = 0
                                If Not Decimal.TryParse(NewValue, v) Then
                                    dgv.Rows(e.RowIndex).ErrorText = My.Resources.Messages.MustNumeric
                                    e.Cancel = True
                                    Exit Sub
                                End If
                                ' The band width has the same form with 1000 in place of 10000, so
                                ' its upper limit is a tenth of the circle's; with a scale of 2 it
                                ' is 500.
                                If CDec(e.FormattedValue.ToString) <= 0 Or Convert.ToDouble(CDec(e.FormattedValue.ToString)) > 1000 / mShortDistanceScale Then
                                    dgv.Rows(e.RowIndex).ErrorText = My.Resources.Messages.RanValid.Replace("{0}", ">0").Replace("{1}", CDec(1000 / mShortDistanceScale).ToString)
                                    e.Cancel = True
                                    Exit Sub
                                End If
                            ' Text shifts are held between -100 and 100, both ends included.
                            Case trkTextShiftXDataGridViewTextBoxColumn.Name, trkTextShiftYDataGridViewTextBoxColumn.Name
                                Dim NewValue As String = e.FormattedValue.ToString
                                Dim v As Integer = 0
                                If Not Double.TryParse(NewValue, v) Then
                                    dgv.Rows(e.RowIndex).ErrorText = My.Resources.Messages.MustNumeric
                                    e.Cancel = True
                                    Exit Sub
                                End If
                                If CDbl(e.FormattedValue.ToString) < -100 Or CDbl(e.FormattedValue.ToString) > 100 Then
                                    dgv.Rows(e.RowIndex).ErrorText = My.Resources.Messages.RanValid.Replace("{0}", -100).Replace("{1}", 100)
                                    e.Cancel = True
                                    Exit Sub
                                End If
                            ' Rotation is held between -180 and 180 degrees, both ends included.
                            Case trkTextRotationDataGridViewTextBoxColumn.Name
                                Dim NewValue As String = e.FormattedValue.ToString
                                Dim v As Decimal = 0
                                If Not Double.TryParse(NewValue, v) Then
                                    dgv.Rows(e.RowIndex).ErrorText = My.Resources.Messages.MustNumeric
                                    e.Cancel = True
                                    Exit Sub
                                End If
                                If CDbl(e.FormattedValue.ToString) < -180 Or CDbl(e.FormattedValue.ToString) > 180 Then
                                    dgv.Rows(e.RowIndex).ErrorText = My.Resources.Messages.RanValid.Replace("{0}", "-180").Replace("{1}", "180")
                                    e.Cancel = True
                                    Exit Sub
                                End If

                        End Select
                    ' Point columns get no cell-level checks; a point's coordinates are checked
                    ' per row in DataGridViewRowValidating.
                    Case grdTrackPoints.Name
                        Select Case dgv.Columns(e.ColumnIndex).Name

                        End Select

                End Select
            End If
        Catch ex As Exception
            Call App.FatalError(New ErrorMessage(ex))
            End
        End Try
    End Sub
    Private Sub DataGridViewCellValidated(ByVal sender As Object, ByVal e As DataGridViewCellEventArgs)

        Try
            Dim dgv As DataGridViewPlus = sender
            Select Case dgv.Name
                Case grdTracks.Name
                    Select Case dgv.Columns(e.ColumnIndex).Name

                    End Select

            End Select

        Catch ex As Exception
            Call App.FatalError(New ErrorMessage(ex))
            End
        End Try

    End Sub
    Private Sub DataGridViewRowEnter(ByVal sender As Object, ByVal e As DataGridViewCellEventArgs)
        Try
            Dim dgv As DataGridViewPlus = sender
            Select Case dgv.Name
                Case grdTracks.Name
                Case grdTrackPoints.Name
            End Select
        Catch ex As Exception
            Call App.FatalError(New ErrorMessage(ex))
            End
        End Try


    End Sub
    ''' <summary>
    ''' Checks a row before the grid leaves it; cancelling keeps the current row in place until the
    ''' row error is fixed.
    ''' </summary>
    Private Sub DataGridViewRowValidating(ByVal sender As Object, ByVal e As DataGridViewCellCancelEventArgs)

        Try
            Dim dgv As DataGridViewPlus = sender
            ' Both row and cell errors are cleared first, so only the messages from this pass
            ' remain.
            dgv.Rows(e.RowIndex).ErrorText = String.Empty
            For i = 0 To dgv.Rows(e.RowIndex).Cells.Count - 1
                dgv.Rows(e.RowIndex).Cells(i).ErrorText = String.Empty
            Next
            ' A row being added is checked too (Mono's grid has ended its cell edits and marks it
            ' clean by then).
            If dgv.IsCurrentRowDirty OrElse CType(dgv.BindingContext(dgv.DataSource, dgv.DataMember).Current, DataRowView).IsNew Then
                ' Rows whose first cell holds Nothing are not checked.
                If Not IsNothing(dgv.CurrentRow.Cells(0).Value) Then  ' Comment first cell IsNewRow
                    Select Case dgv.Name
                        Case grdTracks.Name
                        Case grdTrackPoints.Name
                            ' A DBNull or empty cell gives an empty string from ToString. Because of this,
                            ' a point row with no longitude or latitude is held back with
                            ' FieldCoordRequired.
                            If String.IsNullOrEmpty(Convert.ToString(dgv.Rows(e.RowIndex).Cells(trkpntLongitudeRadDataGridViewTextBoxColumn.Name).Value)) Then
                                dgv.Rows(e.RowIndex).ErrorText = My.Resources.Messages.FieldCoordRequired
                                e.Cancel = True
                                Exit Sub
                            End If
                            If String.IsNullOrEmpty(Convert.ToString(dgv.Rows(e.RowIndex).Cells(trkpntLatitudeRadDataGridViewTextBoxColumn.Name).Value)) Then
                                dgv.Rows(e.RowIndex).ErrorText = My.Resources.Messages.FieldCoordRequired
                                e.Cancel = True
                                Exit Sub
                            End If
                    End Select

                    ' Once a check has cancelled, no later step runs for the row.
                    If e.Cancel Then
                        Exit Sub
                    End If

                    If CType(dgv.BindingContext(dgv.DataSource, dgv.DataMember).Current, DataRowView).IsNew Then
                        Select Case dgv.Name
                            Case grdTracks.Name
                        End Select
                    End If
                    If e.Cancel Then
                        Exit Sub
                    End If
                    Select Case dgv.Name
                        Case grdTracks.Name
                    End Select
                End If
            End If

        Catch ex As Exception
            Call App.FatalError(New ErrorMessage(ex))
            End
        End Try

    End Sub
    ''' <summary>
    ''' Gives a row the user has just started its key values, so it can join the tables and the
    ''' relation before any cell is typed in.
    ''' </summary>
    Private Sub DataGridViewUserAddedRow(ByVal sender As Object, ByVal e As DataGridViewRowEventArgs)
        Try
            Dim dgv As DataGridViewPlus = sender
            ' Mono's grid hands the row the user just started as e.Row (the row second to last is
            ' the last track or point before it).
            Dim r As DataGridViewRow = e.Row
            Select Case dgv.Name
                Case grdTracks.Name
                    ' The first track in an empty table takes key 0; otherwise GetPrimarykey
                    ' supplies the key from the Tracks table.
                    Dim IndexTrk = 0
                    If Dataset11.Tracks.Rows.Count > 0 Then
                        IndexTrk = GetPrimarykey(Dataset11.Tracks, "IndexTrk")
                    End If
                    ' A new track always starts with file key -1.
                    r.Cells(trkIndexFilDataGridViewTextBoxColumn.Name).Value = -1
                    r.Cells(trkIndexTrkDataGridViewTextBoxColumn.Name).Value = IndexTrk

                Case grdTrackPoints.Name
                    ' A new point with no row above it starts as segment 1, point 1.
                    Dim segmentNumber = 1
                    Dim pointNumber = 1
                    ' A row above the new one is the track's last point. The new point joins that
                    ' point's segment and takes the next number. For example, after segment 2,
                    ' point 7, the new point becomes segment 2, point 8.
                    If r.Index > 0 Then
                        segmentNumber = dgv.Rows(r.Index - 1).Cells(trkpntSegmentNumberDataGridViewTextBoxColumn.Name).Value
                        pointNumber = CInt(dgv.Rows(r.Index - 1).Cells(trkpntPointNumberDataGridViewTextBoxColumn.Name).Value) + 1
                    End If
                    ' The point takes its file and track keys from the current track row, so it
                    ' follows the relation to that track; a DBNull file key gives mGpxs.currentGpx
                    ' and a DBNull track key gives 0.
                    r.Cells(trkpntIndexFilDataGridViewTextBoxColumn.Name).Value = IIf(IsDBNull(grdTracks.CurrentRow.Cells(trkIndexFilDataGridViewTextBoxColumn.Name).Value), mGpxs.currentGpx, grdTracks.CurrentRow.Cells(trkIndexFilDataGridViewTextBoxColumn.Name).Value)
                    r.Cells(trkpntIndexTrkDataGridViewTextBoxColumn.Name).Value = IIf(IsDBNull(grdTracks.CurrentRow.Cells(trkIndexTrkDataGridViewTextBoxColumn.Name).Value), 0, grdTracks.CurrentRow.Cells(trkIndexTrkDataGridViewTextBoxColumn.Name).Value)
                    r.Cells(trkpntSegmentNumberDataGridViewTextBoxColumn.Name).Value = segmentNumber
                    r.Cells(trkpntPointNumberDataGridViewTextBoxColumn.Name).Value = pointNumber
            End Select

        Catch ex As Exception
            Call App.FatalError(New ErrorMessage(ex))
            End
        End Try
    End Sub

End Class
