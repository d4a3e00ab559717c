' Shared event handlers for the route grid and the route-waypoint grid, each one choosing its
' behaviour by comparing the sender grid's Name. Cell formatting paints colour cells with their
' own ARGB value, shows font columns as a sample drawn with the row's font settings, and turns a
' hidden icon-path column into images held in posBitmapCache. With auto-locate checked, a cell
' click reads radian longitude and latitude from the waypoint grid into App.gGeoCoordFind and
' redraws the map forms. In every handler, an exception not caught locally is passed to FatalError
' and then ends the application.
Imports System.Collections.Generic

Partial Friend Class frmListRoutes
    Inherits WeifenLuo.WinFormsUI.Docking.DockContent

    ''' <summary>
    ''' Icon bitmaps keyed by file path, kept for the form's lifetime. A path that failed to load is
    ''' stored with the fallback image, so it is not read again even if the file appears later.
    ''' </summary>
    Private ReadOnly posBitmapCache As New Dictionary(Of String, Bitmap)

    ''' <summary>
    ''' Tells the waypoint grid apart from other senders by Name; neither branch does any work.
    ''' </summary>
    Private Sub DataGridViewUserDeletedRow(sender As System.Object, e As System.Windows.Forms.DataGridViewRowEventArgs)

        Try
            If (CType(sender, WinForm.DataGridViewPlus).Name = grdRouteWaypoints.Name) Then
            Else
            End If

        Catch ex As Exception
            ' End stops the whole process right after the error is reported, so nothing after this
            ' point runs.
            FatalError(New WinForm.ErrorMessage(ex))
            End
        End Try

    End Sub

    Private Sub DataGridViewCellFormatting(sender As System.Object, e As System.Windows.Forms.DataGridViewCellFormattingEventArgs)

        Try

            Dim grd As WinForm.DataGridViewPlus = CType(sender, WinForm.DataGridViewPlus)
            ' The binding's CurrencyManager is Nothing when the grid is not bound to a list; an
            ' empty list leaves nothing to format.
            Dim currencyManager1 As CurrencyManager = TryCast(grd.BindingContext(grd.DataSource, grd.DataMember), CurrencyManager)
            If (currencyManager1 Is Nothing OrElse currencyManager1.Count <= 0) Then Exit Sub

            ' Negative indexes mean header cells, which have no bound value.
            If (e.RowIndex < 0 Or e.ColumnIndex < 0) Then Exit Sub
            If (e.RowIndex > grd.Rows.Count - 1) Then Exit Sub
            If (e.ColumnIndex > grd.Columns.Count - 1) Then Exit Sub
            ' ii marks the first trailing row that is not a committed record. Example: with adding
            ' allowed and 5 rows, ii is 4, the new-row placeholder. If the current row is dirty
            ' and is a new DataRowView, ii drops to 3 so the row being typed counts too. Without
            ' adding, ii stays at MaxValue and no row qualifies.
            Dim ii As Integer = Integer.MaxValue
            If (grd.AllowUserToAddRows) Then
                ii = grd.Rows.Count - 1
                If (grd.IsCurrentRowDirty AndAlso currencyManager1.Count > 0) Then
                    Dim currentRow As DataRowView = TryCast(currencyManager1.Current, DataRowView)
                    If (Not currentRow Is Nothing AndAlso currentRow.IsNew) Then ii -= 1
                End If
            End If
            If (e.RowIndex >= ii) Then
                If (grd.Name = grdRoutes.Name) Then
                Else
                End If
            Else
                If (grd.Name = grdRoutes.Name) Then
                Else
                End If
            End If

            Select Case (grd.Name)

                Case (grdRoutes.Name)

                    ' The placeholder row has no bound data to format.
                    If (e.RowIndex = grd.NewRowIndex) Then Exit Sub

                    Select Case (grd.Columns(e.ColumnIndex).Name)

                        ' The colour is stored as an ARGB integer. Setting back, fore and both
                        ' selection colours to it shows a solid swatch with its text hidden, even
                        ' on a selected row. A DBNull value keeps the default style.
                        Case (rteColorDataGridViewTextBoxColumn.Name)
                            If (Not IsDBNull(e.Value)) Then
                                e.CellStyle.BackColor = Color.FromArgb(CType(e.Value, Integer))
                                e.CellStyle.ForeColor = Color.FromArgb(CType(e.Value, Integer))
                                e.CellStyle.SelectionBackColor = Color.FromArgb(CType(e.Value, Integer))
                                e.CellStyle.SelectionForeColor = Color.FromArgb(CType(e.Value, Integer))
                            Else
                            End If
                        Case (rteFontDataGridViewTextBoxColumn.Name)
                            ' A sample is drawn only when the family and size are present and the
                            ' size is positive, because Font rejects a size of zero or less.
                            ' Example: bold and italic both true give Bold (1) Or Italic (2) = 3,
                            ' a bold italic font.
                            If (Not IsDBNull(grd.Rows(e.RowIndex).Cells(rteFontFamilyDataGridViewTextBoxColumn.Name).Value)) AndAlso (Not IsDBNull(grd.Rows(e.RowIndex).Cells(rteFontSizeDataGridViewTextBoxColumn.Name).Value)) AndAlso (CDec(grd.Rows(e.RowIndex).Cells(rteFontSizeDataGridViewTextBoxColumn.Name).Value) > 0) Then
                                e.Value = "Abc123"
                                e.CellStyle.Font = New Font(CStr(grd.Rows(e.RowIndex).Cells(rteFontFamilyDataGridViewTextBoxColumn.Name).Value),
                                                            CSng(grd.Rows(e.RowIndex).Cells(rteFontSizeDataGridViewTextBoxColumn.Name).Value),
                                                            CType(CInt(IIf(CBool(grd.Rows(e.RowIndex).Cells(rteFontBoldDataGridViewCheckBoxColumn.Name).Value),
                                                                     FontStyle.Bold, FontStyle.Regular)) Or CInt(IIf(CBool(grd.Rows(e.RowIndex).Cells(rteFontItalicDataGridViewCheckBoxColumn.Name).Value), FontStyle.Italic, FontStyle.Regular)), FontStyle))
                                ' The font colour is also an ARGB integer, read from its own
                                ' column.
                                e.CellStyle.ForeColor = Color.FromArgb(CType(grd.Rows(e.RowIndex).Cells(rteFontColorDataGridViewTextBoxColumn.Name).Value, Integer))
                            Else
                                ' Without usable font settings, the cell shows nothing.
                                e.Value = ""
                            End If
                    End Select

                Case (grdRouteWaypoints.Name)
                    If (e.RowIndex = grd.NewRowIndex) Then Exit Sub

                    Select Case (grd.Columns(e.ColumnIndex).Name)

                        ' Same swatch rule as the route colour column: the stored ARGB integer
                        ' fills the whole cell.
                        Case (rtewptProxCircleColorDataGridViewTextBoxColumn.Name)
                            If (Not IsDBNull(e.Value)) Then
                                e.CellStyle.BackColor = Color.FromArgb(CType(e.Value, Integer))
                                e.CellStyle.ForeColor = Color.FromArgb(CType(e.Value, Integer))
                                e.CellStyle.SelectionBackColor = Color.FromArgb(CType(e.Value, Integer))
                                e.CellStyle.SelectionForeColor = Color.FromArgb(CType(e.Value, Integer))
                            Else
                            End If
                        Case (rtewptPosBitmapDataGridViewImageColumn.Name)

                            ' The hidden text column holds the icon file path. The image column is
                            ' filled from it, each path being loaded only once.
                            If (Not IsDBNull(grd.Rows(e.RowIndex).Cells(rtewptPosBitmapDataGridViewTextBoxColumn.Name).Value)) AndAlso (CStr(grd.Rows(e.RowIndex).Cells(rtewptPosBitmapDataGridViewTextBoxColumn.Name).Value) <> "") Then
                                Dim img As Bitmap = Nothing
                                Dim imgPath As String = grd.Rows(e.RowIndex).Cells(rtewptPosBitmapDataGridViewTextBoxColumn.Name).Value.ToString
                                ' Only a cache miss touches the disk.
                                If (Not posBitmapCache.TryGetValue(imgPath, img)) Then
                                    Try
                                        ' Copying into a new Bitmap and disposing the one built
                                        ' from the file releases the file lock that Bitmap(path)
                                        ' holds.
                                        Using src As New Bitmap(imgPath)
                                            img = New Bitmap(src)
                                        End Using
                                    Catch ex As Exception
                                        ' Any load failure, such as a missing or unreadable file,
                                        ' falls back to the built-in no-image picture.
                                        img = My.Resources.imgVarie.noimg
                                    End Try
                                    ' Transparency is applied once, before caching, so cached
                                    ' images are never processed again on later repaints.
                                    img.MakeTransparent()
                                    posBitmapCache(imgPath) = img
                                End If
                                e.Value = img
                            Else
                                ' An empty path or DBNull shows no image.
                                e.Value = Nothing
                            End If

                        Case (rtewptFontDataGridViewTextBoxColumn.Name)
                            ' Same sample rule as the route font column, using the waypoint font
                            ' columns.
                            If (Not IsDBNull(grd.Rows(e.RowIndex).Cells(rtewptFontFamilyDataGridViewTextBoxColumn.Name).Value)) AndAlso (CDec(grd.Rows(e.RowIndex).Cells(rtewptFontSizeDataGridViewTextBoxColumn.Name).Value) > 0) Then
                                e.Value = "Abc123"
                                e.CellStyle.Font = New Font(CStr(grd.Rows(e.RowIndex).Cells(rtewptFontFamilyDataGridViewTextBoxColumn.Name).Value), CSng(grd.Rows(e.RowIndex).Cells(rtewptFontSizeDataGridViewTextBoxColumn.Name).Value),
                                                            CType(CInt(IIf(CBool(grd.Rows(e.RowIndex).Cells(rtewptFontBoldDataGridViewCheckBoxColumn.Name).Value), FontStyle.Bold, FontStyle.Regular)) Or CInt(IIf(CBool(grd.Rows(e.RowIndex).Cells(rtewptFontItalicDataGridViewCheckBoxColumn.Name).Value), FontStyle.Italic, FontStyle.Regular)), FontStyle))
                                e.CellStyle.ForeColor = Color.FromArgb(CType(grd.Rows(e.RowIndex).Cells(rtewptFontColorDataGridViewTextBoxColumn.Name).Value, Integer))
                            Else
                                e.Value = ""
                            End If
                    End Select

            End Select

        Catch ex As Exception
            FatalError(New WinForm.ErrorMessage(ex))
            End
        End Try

    End Sub

    ''' <summary>
    ''' Selects handling per grid and then per column name; no column has a case, so editing
    ''' proceeds unchanged.
    ''' </summary>
    Private Sub DataGridViewCellBeginEdit(sender As System.Object, e As System.Windows.Forms.DataGridViewCellCancelEventArgs)

        Try
            Dim grd As WinForm.DataGridViewPlus = CType(sender, WinForm.DataGridViewPlus)

            Select Case (grd.Name)
                Case (grdRoutes.Name)

                    Select Case (grd.Columns(e.ColumnIndex).Name)

                    End Select

                Case (grdRouteWaypoints.Name)

                    Select Case (grd.Columns(e.ColumnIndex).Name)

                    End Select

            End Select

        Catch ex As Exception
            FatalError(New WinForm.ErrorMessage(ex))
            End
        End Try

    End Sub
    Private Sub DataGridViewCellEndEdit(sender As System.Object, e As System.Windows.Forms.DataGridViewCellEventArgs)

        Try
            Dim grd As WinForm.DataGridViewPlus = CType(sender, WinForm.DataGridViewPlus)

            ' Clears any error marker left on the cell once editing finishes.
            grd.Rows(e.RowIndex).Cells(e.ColumnIndex).ErrorText = String.Empty

            If (grd.Name = grdRoutes.Name) Then

                Select Case (grd.Columns(e.ColumnIndex).Name)

                End Select
            End If

            If (grd.Name = grdRoutes.Name) Then

                Select Case (grd.Columns(e.ColumnIndex).Name)

                End Select
            End If
        Catch ex As Exception
            FatalError(New WinForm.ErrorMessage(ex))
            End
        End Try

    End Sub
    Private Sub DataGridViewCellClick(sender As System.Object, e As System.Windows.Forms.DataGridViewCellEventArgs)

        Try
            Dim grd As WinForm.DataGridViewPlus = CType(sender, WinForm.DataGridViewPlus)

            Select Case (grd.Name)

                Case (grdRoutes.Name)

                    ' (Not Checked) = False is True exactly when auto-locate is checked.
                    If (Not chkAutoLocate.Checked) = False Then
                        Try
                            ' A click on a route always locates the waypoint grid's first row,
                            ' whatever route row was clicked, so it depends on what that grid
                            ' shows at that moment. Arguments are longitude, latitude, then 0.0.
                            App.gGeoCoordFind = New Cartography.FunctionsCoord.GeoCoordRad(CDbl(grdRouteWaypoints.Item(rtewptLongitudeRadDataGridViewTextBoxColumn.Name, 0).Value),
                                                                              CDbl(grdRouteWaypoints.Item(rtewptLatitudeRadDataGridViewTextBoxColumn.Name, 0).Value), 0.0)
                        Catch ex As Exception
                            ' If the waypoint grid has no row or the value is not numeric, the
                            ' click quietly skips the redraw instead of raising a fatal error.
                            Exit Select
                        End Try
                        ' The menu is refreshed before the map forms are redrawn with the new
                        ' coordinate.
                        frmMdi.SetMenuMdi(True)
                        frmMdi.DrawMapForms(True, True, True, True, True, True, True, App.gGeoCoordFind)
                    End If

                Case (grdRouteWaypoints.Name)

                    If (Not chkAutoLocate.Checked) = False Then
                        Try
                            ' Here the clicked waypoint row supplies the coordinate.
                            App.gGeoCoordFind = New Cartography.FunctionsCoord.GeoCoordRad(CDbl(grd.Item(rtewptLongitudeRadDataGridViewTextBoxColumn.Name, e.RowIndex).Value),
                                                                              CDbl(grd.Item(rtewptLatitudeRadDataGridViewTextBoxColumn.Name, e.RowIndex).Value), 0.0)
                        Catch ex As Exception
                            ' A bad or missing value skips the redraw, as in the route case.
                            Exit Select
                        End Try
                        frmMdi.SetMenuMdi(True)
                        frmMdi.DrawMapForms(True, True, True, True, True, True, True, App.gGeoCoordFind)
                    End If
            End Select
        Catch ex As Exception
            FatalError(New WinForm.ErrorMessage(ex))
            End
        End Try

    End Sub

End Class
