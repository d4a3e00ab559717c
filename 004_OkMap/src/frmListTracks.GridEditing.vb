' Handles grid events for the track list form, telling the tracks grid and the track points grid
' apart by the sender's Name. Deleting a track row also deletes its rows in
' Dataset11.TracksPoints. Cell formatting draws colour swatches, end-position images from a
' per-path Bitmap cache (mEndPosBitmaps, disposed on FormClosed) and a font preview. With
' auto-locate checked, clicking a grid stores a coordinate in App.gGeoCoordFind and redraws the
' map windows. In every handler, an unexpected exception goes to App.FatalError and then End stops
' the application.
Partial Friend Class frmListTracks
    Inherits WeifenLuo.WinFormsUI.Docking.DockContent

#Region "Handler Grid"

    Private Sub DataGridViewUserDeletingRow(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewRowCancelEventArgs)
        Try
            Select Case CType(sender, WinForm.DataGridViewPlus).Name
                Case grdTracks.Name
                    With CType(e.Row.DataBoundItem, DataRowView)
                        ' Finds the points of the track being deleted by its IndexFil and IndexTrk
                        ' pair, e.g. IndexFil 3 and IndexTrk 7 build the filter "IndexFil = 3 and
                        ' IndexTrk = 7"; this runs before the track row itself is removed.
                        Dim rows() As DataRow = Dataset11.TracksPoints.Select("IndexFil = " & CStr(.Item("IndexFil")) & " and IndexTrk = " & CStr(.Item("IndexTrk")))
                        ' Loops over the array returned by Select rather than over the table's
                        ' rows, so deleting rows does not disturb the loop.
                        For i As Integer = 0 To rows.Length - 1
                            rows(i).Delete()
                        Next
                    End With
                Case grdTrackPoints.Name
            End Select
        Catch ex As Exception
            ' The End statement closes the whole application right after the error is reported, so
            ' no handler here ever recovers from an exception.
            Call App.FatalError(New WinForm.ErrorMessage(ex))
            End
        Finally
        End Try
    End Sub

    Private Sub DataGridViewUserDeletedRow(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewRowEventArgs)
        Try
            Select Case CType(sender, WinForm.DataGridViewPlus).Name
                Case grdTracks.Name
                Case grdTrackPoints.Name
            End Select
        Catch ex As Exception
            Call App.FatalError(New WinForm.ErrorMessage(ex))
            End
        Finally
        End Try
    End Sub

    Private Sub DataGridViewCellFormatting(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellFormattingEventArgs)
        Try
            With CType(sender, WinForm.DataGridViewPlus)
                Dim currManager As CurrencyManager = TryCast(.BindingContext(.DataSource, .DataMember), CurrencyManager)
                ' There is nothing to format when the grid has no bound rows; an index of -1 means
                ' a header cell.
                If currManager Is Nothing OrElse Not currManager.Count > 0 Then Return
                If (e.RowIndex < 0) Or (e.ColumnIndex < 0) Then Return
                If e.RowIndex > .Rows.Count - 1 Then Return
                If e.ColumnIndex > .Columns.Count - 1 Then Return

                ' Get the actual number of rows and, if the grid has a new row for
                ' new records, exclude it
                Dim nRowCount As Integer = Integer.MaxValue
                ' Works out how many rows hold data, e.g. 5 grid rows including the new-record row
                ' give nRowCount 4, and 3 if the current new record is being edited; without a
                ' new-record row the limit stays Integer.MaxValue, so every row counts.
                If .AllowUserToAddRows Then
                    nRowCount = .Rows.Count - 1
                    ' If the grid has a new row (necessary next condition), check if
                    ' it's dirty i.e. we're modifying
                    If .IsCurrentRowDirty AndAlso currManager.Count > 0 Then
                        Dim drLastRowData As DataRowView = TryCast(currManager.Current, DataRowView)
                        If drLastRowData IsNot Nothing AndAlso drLastRowData.IsNew Then
                            ' If we're modifying the new record, exclude new row from
                            ' the row count
                            nRowCount = nRowCount - 1
                        End If
                    End If
                End If

                ' Finally, check if the row passed to the event handler is actually
                ' a data row that we want to format (depends of what you do)
                If e.RowIndex >= nRowCount Then
                    Select Case .Name
                        Case grdTracks.Name
                    End Select
                Else
                    Select Case .Name
                        Case grdTracks.Name
                    End Select
                End If


                ' Custom formatting covers only real rows of the tracks grid and skips the blank
                ' new-record row.
                If .Name = grdTracks.Name AndAlso e.RowIndex <> .NewRowIndex Then
                    Select Case .Columns(e.ColumnIndex).Name
                        Case trkColorDataGridViewTextBoxColumn.Name, _
                             trkProxCircleColorDataGridViewTextBoxColumn.Name, _
                             trkBandColorDataGridViewTextBoxColumn.Name, _
                             trkBearingLineColorDataGridViewTextBoxColumn.Name
                            ' Colours are stored as ARGB integers, e.g. -65536 gives opaque red;
                            ' using the same colour for back and fore, normal and selected, hides
                            ' the number and shows a plain colour swatch.
                            If Not IsDBNull(e.Value) Then
                                e.CellStyle.BackColor = Color.FromArgb(CInt(e.Value))
                                e.CellStyle.ForeColor = Color.FromArgb(CInt(e.Value))
                                e.CellStyle.SelectionBackColor = Color.FromArgb(CInt(e.Value))
                                e.CellStyle.SelectionForeColor = Color.FromArgb(CInt(e.Value))
                            End If
                        Case trkEndPosBitmapDataGridViewImageColumn.Name
                            ' The image column shows the file whose path is stored in the text
                            ' column of the same row; a null or empty path shows no image.
                            If Not IsDBNull(.Rows(e.RowIndex).Cells(trkEndPosBitmapDataGridViewTextBoxColumn.Name).Value) AndAlso CStr(.Rows(e.RowIndex).Cells(trkEndPosBitmapDataGridViewTextBoxColumn.Name).Value) <> "" Then
                                Dim bmp As System.Drawing.Bitmap = Nothing
                                Dim bmpPath As String = .Rows(e.RowIndex).Cells(trkEndPosBitmapDataGridViewTextBoxColumn.Name).Value.ToString
                                ' Each path is loaded only once; later formatting of the same path
                                ' reuses the cached Bitmap.
                                If Not mEndPosBitmaps.TryGetValue(bmpPath, bmp) Then
                                    Try
                                        ' Copying into a new Bitmap and then disposing the loaded
                                        ' one releases the file, which GDI+ keeps open for as long
                                        ' as a Bitmap built from a file exists.
                                        Using src As New System.Drawing.Bitmap(bmpPath)
                                            bmp = New System.Drawing.Bitmap(src)
                                        End Using
                                    Catch ex As Exception
                                        ' A file that cannot be loaded is shown with the noimg
                                        ' resource, and that fallback is cached under the same
                                        ' path, so the load is not tried again.
                                        bmp = My.Resources.imgVarie.noimg
                                    End Try
                                    bmp.MakeTransparent()
                                    mEndPosBitmaps.Add(bmpPath, bmp)
                                End If
                                e.Value = bmp
                            Else
                                e.Value = Nothing
                            End If
                        Case trkFontDataGridViewTextBoxColumn.Name
                            ' The font preview needs a family name and a size above zero; it then
                            ' shows the sample text "Abc123" in that font and colour, otherwise an
                            ' empty cell.
                            If Not IsDBNull(.Rows(e.RowIndex).Cells(trkFontFamilyDataGridViewTextBoxColumn.Name).Value) AndAlso CDec(.Rows(e.RowIndex).Cells(trkFontSizeDataGridViewTextBoxColumn.Name).Value) > 0 Then
                                e.Value = "Abc123"
                                ' The style joins the two flags with Or: Bold (1) plus Italic (2)
                                ' gives 3, and a flag that is not set adds Regular (0).
                                e.CellStyle.Font = New Font(CStr(.Rows(e.RowIndex).Cells(trkFontFamilyDataGridViewTextBoxColumn.Name).Value), _
                                                             CSng(.Rows(e.RowIndex).Cells(trkFontSizeDataGridViewTextBoxColumn.Name).Value), _
                                                             CType(CInt(IIf(CBool(.Rows(e.RowIndex).Cells(trkFontBoldDataGridViewCheckBoxColumn.Name).Value), FontStyle.Bold, FontStyle.Regular)) _
                                                             Or CInt(IIf(CBool(.Rows(e.RowIndex).Cells(trkFontItalicDataGridViewCheckBoxColumn.Name).Value), FontStyle.Italic, FontStyle.Regular)), FontStyle))
                                e.CellStyle.ForeColor = Color.FromArgb(CInt(.Rows(e.RowIndex).Cells(trkFontColorDataGridViewTextBoxColumn.Name).Value))
                            Else
                                e.Value = ""
                            End If
                    End Select

                End If


            End With
            Return
        Catch ex As Exception
            Call App.FatalError(New WinForm.ErrorMessage(ex))
            End
        Finally
        End Try
    End Sub


    ''' <summary>
    ''' Cache of end-position images keyed by file path; it owns the Bitmaps and is the only place
    ''' they are disposed.
    ''' </summary>
    Private mEndPosBitmaps As New System.Collections.Generic.Dictionary(Of String, System.Drawing.Bitmap)

    ''' <summary>
    ''' Disposes every cached Bitmap when the form closes, then empties the cache so it holds no
    ''' disposed images.
    ''' </summary>
    Private Sub DisposeEndPosBitmaps(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        For Each b As System.Drawing.Bitmap In mEndPosBitmaps.Values
            b.Dispose()
        Next
        mEndPosBitmaps.Clear()
    End Sub

    Private Sub DataGridViewCellBeginEdit(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellCancelEventArgs)
        Try
            With CType(sender, WinForm.DataGridViewPlus)
                Select Case .Name
                    Case grdTracks.Name
                        Select Case .Columns(e.ColumnIndex).Name
                        End Select
                    Case grdTrackPoints.Name
                        Select Case .Columns(e.ColumnIndex).Name
                        End Select
                End Select
            End With
        Catch ex As Exception
            Call App.FatalError(New WinForm.ErrorMessage(ex))
            End
        Finally
        End Try
    End Sub

    Private Sub DataGridViewCellEndEdit(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs)
        Try
            With CType(sender, WinForm.DataGridViewPlus)
                ' Clears any error message shown on the cell once its edit has ended.
                .Rows(e.RowIndex).Cells(e.ColumnIndex).ErrorText = String.Empty
                Select Case .Name
                    Case grdTracks.Name
                        Select Case .Columns(e.ColumnIndex).Name
                        End Select
                End Select
                Select Case .Name
                    Case grdTracks.Name
                        Select Case .Columns(e.ColumnIndex).Name
                        End Select
                End Select
            End With
        Catch ex As Exception
            Call App.FatalError(New WinForm.ErrorMessage(ex))
            End
        Finally
        End Try
    End Sub

    Private Sub DataGridViewCellClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs)
        Try
            With CType(sender, WinForm.DataGridViewPlus)
                Select Case .Name
                    Case grdTracks.Name
                        ' Auto-locate builds a coordinate from the radian longitude and latitude
                        ' columns, with 0 as the third argument, and stores it globally before the
                        ' map windows are redrawn with it.
                        If chkAutoLocate.Checked Then
                            Try
                                ' For a click on the tracks grid, the position comes from the
                                ' first row of the track points grid, not from the clicked row.
                                App.gGeoCoordFind = New Cartography.FunctionsCoord.GeoCoordRad(CDbl(grdTrackPoints(trkpntLongitudeRadDataGridViewTextBoxColumn.Name, 0).Value), CDbl(grdTrackPoints(trkpntLatitudeRadDataGridViewTextBoxColumn.Name, 0).Value), 0)
                            Catch ex As Exception
                                ' If the value cannot be read or converted, for example because
                                ' the points grid is empty or the cell is DBNull, the click is
                                ' ignored without redrawing.
                                Return
                            End Try
                            frmMdi.SetMenuMdi(True)
                            frmMdi.DrawMapForms(True, True, True, True, True, True, True, App.gGeoCoordFind)
                        End If
                    Case grdTrackPoints.Name
                        If chkAutoLocate.Checked Then
                            Try
                                ' For a click on the points grid, the clicked row is used; a
                                ' header click has row index -1, which throws and is ignored by
                                ' the catch below.
                                App.gGeoCoordFind = New Cartography.FunctionsCoord.GeoCoordRad(CDbl(.Item(trkpntLongitudeRadDataGridViewTextBoxColumn.Name, e.RowIndex).Value), CDbl(.Item(trkpntLatitudeRadDataGridViewTextBoxColumn.Name, e.RowIndex).Value), 0)
                            Catch ex As Exception
                                Return
                            End Try
                            ' The MDI menu is updated before the redraw, which runs only after a
                            ' coordinate has been stored.
                            frmMdi.SetMenuMdi(True)
                            frmMdi.DrawMapForms(True, True, True, True, True, True, True, App.gGeoCoordFind)
                        End If
                End Select
            End With
        Catch ex As Exception
            Call App.FatalError(New WinForm.ErrorMessage(ex))
            End
        Finally
        End Try
    End Sub


#End Region

End Class
