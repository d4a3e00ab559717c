' Handles the mouse and keyboard editing of the route list form's two grids, grdRoutes and
' grdRouteWaypoints. Both grids share each handler, which first picks the grid by its control Name
' and then the column by its Name. A click opens the matching color, font, symbol, coordinate or
' image dialog and writes the result back into the row's cells. The Delete key clears the same
' style cells, and a double-click in choose mode records the current route's indexes and closes
' the form. Every handler sends any exception to App.FatalError and then ends the program with
' End.
Imports System.Data
Imports Cartography
Imports WinForm

Partial Friend Class frmListRoutes
    Inherits WeifenLuo.WinFormsUI.Docking.DockContent

    ''' <summary>
    ''' Handles a click on a custom cell of either grid. The sender is cast to DataGridViewPlus, and
    ''' e.RowIndex and e.ColumnIndex address the clicked cell directly. A dialog's result is written
    ''' back only when the user confirms it.
    ''' </summary>
    Private Sub DataGridViewCustomComboClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs)
        Try
            Dim dgv As DataGridViewPlus = CType(sender, DataGridViewPlus)
            ' Grids are told apart by Name, not by reference, so a grid wired to this handler
            ' whose Name matches neither branch is ignored.
            Select Case CType(dgv, Control).Name
                Case grdRoutes.Name
                    Dim columns = CType(dgv, DataGridView).Columns(e.ColumnIndex).Name
                    Select Case columns
                        Case rteColorDataGridViewTextBoxColumn.Name
                            ' Resets to an empty Color so that a color picked for an earlier row
                            ' is not preselected when this cell is DBNull.
                            ColorDialog1.Color = New Drawing.Color
                            If Not IsDBNull(CType(dgv, DataGridView).Item(e.ColumnIndex, e.RowIndex).Value) Then
                                ' The cell stores a packed ARGB integer, and FromArgb unpacks it.
                                ' For example, -65536 (0xFFFF0000) gives opaque red.
                                ColorDialog1.Color = Drawing.Color.FromArgb(CInt(CType(dgv, DataGridView).Item(e.ColumnIndex, e.RowIndex).Value))
                            End If
                            ' The custom palette is loaded before the dialog and saved after it,
                            ' whatever the result, so palette edits are kept even when the user
                            ' cancels.
                            ColorDialog1.CustomColors = App.GetCustomColors()
                            If ColorDialog1.ShowDialog() <> Windows.Forms.DialogResult.Cancel Then
                                CType(dgv, DataGridView).Item(e.ColumnIndex, e.RowIndex).Value = ColorDialog1.Color.ToArgb
                            End If
                            App.SaveCustomColors(ColorDialog1.CustomColors)

                        Case rteFontDataGridViewTextBoxColumn.Name
                            ' ShowColor makes the dialog return a color with the font, and that
                            ' color is stored in its own cell.
                            FontDialog1.ShowColor = True
                            FontDialog1.FontMustExist = True
                            ' The dialog is preset only when a family is stored and the size is
                            ' positive. AndAlso makes sure the size cell is converted only after
                            ' the family test passes.
                            If Not IsDBNull(CType(dgv, DataGridView).Rows(e.RowIndex).Cells(rteFontFamilyDataGridViewTextBoxColumn.Name).Value) AndAlso CSng(CType(dgv, DataGridView).Rows(e.RowIndex).Cells(rteFontSizeDataGridViewTextBoxColumn.Name).Value) > 0 Then
                                ' The style is built by OR-ing one flag per checkbox, with Regular
                                ' (0) standing for "flag off". Bold true and italic false gives 1
                                ' Or 0 = Bold, and both true gives 1 Or 2 = 3 (Bold and Italic).
                                FontDialog1.Font = New Drawing.Font(CStr(CType(dgv, DataGridView).Rows(e.RowIndex).Cells(rteFontFamilyDataGridViewTextBoxColumn.Name).Value), _
                                                                    CSng(CType(dgv, DataGridView).Rows(e.RowIndex).Cells(rteFontSizeDataGridViewTextBoxColumn.Name).Value), _
                                                                    CType(CInt(IIf(CBool(CType(dgv, DataGridView).Rows(e.RowIndex).Cells(rteFontBoldDataGridViewCheckBoxColumn.Name).Value), Drawing.FontStyle.Bold, Drawing.FontStyle.Regular)) Or _
                                                                     CInt(IIf(CBool(CType(dgv, DataGridView).Rows(e.RowIndex).Cells(rteFontItalicDataGridViewCheckBoxColumn.Name).Value), Drawing.FontStyle.Italic, Drawing.FontStyle.Regular)), Drawing.FontStyle))
                                FontDialog1.Color = Drawing.Color.FromArgb(CInt(CType(dgv, DataGridView).Rows(e.RowIndex).Cells(rteFontColorDataGridViewTextBoxColumn.Name).Value))
                            End If
                            If FontDialog1.ShowDialog() <> Windows.Forms.DialogResult.Cancel Then
                                ' Only family, size, bold, italic and color are written back
                                ' below. An underline or strikeout choice is therefore dropped,
                                ' and this message warns the user of that.
                                If FontDialog1.Font.Underline Or FontDialog1.Font.Strikeout Then
                                    MessageBox.Show(My.Resources.Messages.FontNoUnderlineStrikeout, CType(Me, Form).Text, MessageBoxButtons.OK, MessageBoxIcon.Asterisk)
                                End If
                                ' The visible font column only holds the fixed sample text. The
                                ' font itself lives in the five family, size, bold, italic and
                                ' color cells set next.
                                CType(dgv, DataGridView).Rows(e.RowIndex).Cells(rteFontDataGridViewTextBoxColumn.Name).Value = "Abc123"
                                CType(dgv, DataGridView).Rows(e.RowIndex).Cells(rteFontFamilyDataGridViewTextBoxColumn.Name).Value = FontDialog1.Font.FontFamily.Name
                                CType(dgv, DataGridView).Rows(e.RowIndex).Cells(rteFontSizeDataGridViewTextBoxColumn.Name).Value = FontDialog1.Font.Size
                                CType(dgv, DataGridView).Rows(e.RowIndex).Cells(rteFontBoldDataGridViewCheckBoxColumn.Name).Value = FontDialog1.Font.Bold
                                CType(dgv, DataGridView).Rows(e.RowIndex).Cells(rteFontItalicDataGridViewCheckBoxColumn.Name).Value = FontDialog1.Font.Italic
                                ' The font color is stored as a packed ARGB integer, like the
                                ' color column.
                                CType(dgv, DataGridView).Rows(e.RowIndex).Cells(rteFontColorDataGridViewTextBoxColumn.Name).Value = FontDialog1.Color.ToArgb
                            End If
                    End Select

                Case grdRouteWaypoints.Name
                    Dim columns = CType(dgv, DataGridView).Columns(e.ColumnIndex).Name
                    Select Case columns
                        Case rtewptSymbolDataGridViewTextBoxColumn.Name
                            ' frmListSymbol exchanges its value through the public mSymbolDesc
                            ' field. The field is set to the current symbol before the dialog
                            ' opens and is read back after it closes.
                            Dim frm As New frmListSymbol
                            frm.mSymbolDesc = Convert.ToString(CType(dgv, DataGridView).Item(e.ColumnIndex, e.RowIndex).Value)
                            CType(frm, Form).ShowDialog()
                            ' An empty result leaves the cell unchanged, so this dialog cannot
                            ' clear a symbol; the Delete key handler does that. RefreshEdit makes
                            ' a cell that is being edited show the new value.
                            If frm.mSymbolDesc <> "" Then
                                CType(dgv, DataGridView).Item(e.ColumnIndex, e.RowIndex).Value = frm.mSymbolDesc
                                CType(dgv, DataGridView).RefreshEdit()
                            End If
                            ' A form shown with ShowDialog is not disposed when it closes, so it
                            ' is disposed here after its fields have been read.
                            frm.Dispose()

                        Case rtewptCoordinatesDataGridViewCustomComboColumn.Name
                            ' The coordinate dialog gets the datum the coordinates are held in
                            ' (App.gGpxDatum) and the form's own datum and projection for display.
                            Dim frm As New frmSelectCoord
                            frm.mDatumRif = App.gGpxDatum
                            frm.mDatumMet = mDatumMet
                            frm.mProjectionMet = mProjectionMet
                            ' Double.MinValue is the "no position" marker in both directions. It
                            ' is sent when either radian cell is DBNull, and it is checked on
                            ' return.
                            If IsDBNull(CType(dgv, DataGridView).Item(rtewptLongitudeRadDataGridViewTextBoxColumn.Name, e.RowIndex).Value) Or _
                               IsDBNull(CType(dgv, DataGridView).Item(rtewptLatitudeRadDataGridViewTextBoxColumn.Name, e.RowIndex).Value) Then
                                frm.mLongitudeRad = Double.MinValue
                                frm.mLatitudeRad = Double.MinValue
                            Else
                                frm.mLongitudeRad = CDbl(CType(dgv, DataGridView).Item(rtewptLongitudeRadDataGridViewTextBoxColumn.Name, e.RowIndex).Value)
                                frm.mLatitudeRad = CDbl(CType(dgv, DataGridView).Item(rtewptLatitudeRadDataGridViewTextBoxColumn.Name, e.RowIndex).Value)
                            End If
                            CType(frm, Form).ShowDialog()
                            ' Not binds tighter than And here, so the cells are updated only when
                            ' both returned values differ from Double.MinValue.
                            If Not frm.mLongitudeRad = Double.MinValue And Not frm.mLatitudeRad = Double.MinValue Then
                                CType(dgv, DataGridView).Item(rtewptLongitudeRadDataGridViewTextBoxColumn.Name, e.RowIndex).Value = frm.mLongitudeRad
                                CType(dgv, DataGridView).Item(rtewptLatitudeRadDataGridViewTextBoxColumn.Name, e.RowIndex).Value = frm.mLatitudeRad
                                ' The display text is rebuilt from the new radians, converted to
                                ' degrees, using the user's degree-format and decimal-place
                                ' preferences with two spaces between the parts.
                                CType(dgv, DataGridView).Item(rtewptCoordinatesDataGridViewCustomComboColumn.Name, e.RowIndex).Value = FunctionsCoord.GetCoordString(App.gPreferences.general.viewDegree, Cartography.Functions.RadToDeg(frm.mLongitudeRad), Cartography.Functions.RadToDeg(frm.mLatitudeRad), App.gGpxDatum, mDatumMet, mProjectionMet, App.gPreferences.general.viewDecimalDeg, App.gPreferences.general.viewDecimalMin, App.gPreferences.general.viewDecimalSec, App.gPreferences.general.viewDecimalRad, App.gPreferences.general.viewDecimalMet, "  ")
                                ' Looks up the ground elevation at the new point from the DEM
                                ' data, using the preferred priority and interpolation settings.
                                Dim iEle As Short = FunctionsEle.GetElevation(New FunctionsCoord.GeoCoordRad(frm.mLongitudeRad, frm.mLatitudeRad, 0.0), App.gDirDem, App.gDemManager, App.gPreferences.demAv.priority, App.gPreferences.demAv.interpolation)
                                ' Short.MinValue means no elevation was found, so the cell is set
                                ' to DBNull rather than to a number.
                                If iEle = Short.MinValue Then
                                    CType(dgv, DataGridView).Item(rtewptElevationDataGridViewTextBoxColumn.Name, e.RowIndex).Value = DBNull.Value
                                Else
                                    ' The / operator divides in floating point, and the result is
                                    ' rounded to the preferred number of decimals. For example,
                                    ' 1500 with a scale of 2 and 1 decimal gives 750.0.
                                    CType(dgv, DataGridView).Item(rtewptElevationDataGridViewTextBoxColumn.Name, e.RowIndex).Value = Math.Round(iEle / App.gElevationScale, App.gPreferences.elevation.decimal)
                                End If
                                CType(dgv, DataGridView).RefreshEdit()
                            End If
                            frm.Dispose()

                        ' A click on the image column edits the separate text column that holds
                        ' the bitmap's file path.
                        Case rtewptPosBitmapDataGridViewImageColumn.Name
                            OpenFileDialog1.Title = ""
                            ' With a stored path, the dialog opens on that file and its folder.
                            ' Otherwise it starts in data\symbols under the application folder.
                            If Not IsDBNull(CType(dgv, DataGridView).Rows(e.RowIndex).Cells(rtewptPosBitmapDataGridViewTextBoxColumn.Name).Value) AndAlso CStr(CType(dgv, DataGridView).Rows(e.RowIndex).Cells(rtewptPosBitmapDataGridViewTextBoxColumn.Name).Value) <> "" Then
                                OpenFileDialog1.FileName = App.FileName(CStr(CType(dgv, DataGridView).Rows(e.RowIndex).Cells(rtewptPosBitmapDataGridViewTextBoxColumn.Name).Value))
                                OpenFileDialog1.InitialDirectory = App.FileDir(CStr(CType(dgv, DataGridView).Rows(e.RowIndex).Cells(rtewptPosBitmapDataGridViewTextBoxColumn.Name).Value), _
                                                                               App.FileDir(My.Application.Info.DirectoryPath, "") & "\data\symbols\")
                            Else
                                OpenFileDialog1.FileName = ""
                                OpenFileDialog1.InitialDirectory = App.FileDir(My.Application.Info.DirectoryPath, "") & "\data\symbols\"
                            End If
                            OpenFileDialog1.Filter = "Supported Images (*.bmp, *.gif, *.jpg, *.png, *.tif, *.tiff, *.wmf, *.emf)|*.bmp;*.gif;*.jpg;*.png;*.tif;*.tiff;*.wmf;*.emf"
                            ' Substring(1) drops the first character of App.cExtBmp, because
                            ' DefaultExt is set without it.
                            OpenFileDialog1.DefaultExt = App.cExtBmp.Substring(1)
                            OpenFileDialog1.CheckFileExists = True
                            OpenFileDialog1.CheckPathExists = True
                            OpenFileDialog1.Multiselect = False
                            OpenFileDialog1.ValidateNames = True
                            OpenFileDialog1.AddExtension = True
                            ' On cancel the handler returns at once, so the path cell keeps its
                            ' old value.
                            If OpenFileDialog1.ShowDialog = Windows.Forms.DialogResult.Cancel Then Exit Sub
                            CType(dgv, DataGridView).Rows(e.RowIndex).Cells(rtewptPosBitmapDataGridViewTextBoxColumn.Name).Value = OpenFileDialog1.FileName
                            ' Invalidate repaints the grid so the image column reflects the new
                            ' path.
                            CType(dgv, Control).Invalidate()

                        ' Same font editing as the route grid, but on the waypoint's own font
                        ' cells.
                        Case rtewptFontDataGridViewTextBoxColumn.Name
                            FontDialog1.ShowColor = True
                            FontDialog1.FontMustExist = True
                            If Not IsDBNull(CType(dgv, DataGridView).Rows(e.RowIndex).Cells(rtewptFontFamilyDataGridViewTextBoxColumn.Name).Value) AndAlso CSng(CType(dgv, DataGridView).Rows(e.RowIndex).Cells(rtewptFontSizeDataGridViewTextBoxColumn.Name).Value) > 0 Then
                                FontDialog1.Font = New Drawing.Font(CStr(CType(dgv, DataGridView).Rows(e.RowIndex).Cells(rtewptFontFamilyDataGridViewTextBoxColumn.Name).Value), _
                                                                    CSng(CType(dgv, DataGridView).Rows(e.RowIndex).Cells(rtewptFontSizeDataGridViewTextBoxColumn.Name).Value), _
                                                                    CType(CInt(IIf(CBool(CType(dgv, DataGridView).Rows(e.RowIndex).Cells(rtewptFontBoldDataGridViewCheckBoxColumn.Name).Value), Drawing.FontStyle.Bold, Drawing.FontStyle.Regular)) Or _
                                                                     CInt(IIf(CBool(CType(dgv, DataGridView).Rows(e.RowIndex).Cells(rtewptFontItalicDataGridViewCheckBoxColumn.Name).Value), Drawing.FontStyle.Italic, Drawing.FontStyle.Regular)), Drawing.FontStyle))
                                FontDialog1.Color = Drawing.Color.FromArgb(CInt(CType(dgv, DataGridView).Rows(e.RowIndex).Cells(rtewptFontColorDataGridViewTextBoxColumn.Name).Value))
                            End If
                            If FontDialog1.ShowDialog() <> Windows.Forms.DialogResult.Cancel Then
                                If FontDialog1.Font.Underline Or FontDialog1.Font.Strikeout Then
                                    MessageBox.Show(My.Resources.Messages.FontNoUnderlineStrikeout, CType(Me, Form).Text, MessageBoxButtons.OK, MessageBoxIcon.Asterisk)
                                End If
                                CType(dgv, DataGridView).Rows(e.RowIndex).Cells(rtewptFontDataGridViewTextBoxColumn.Name).Value = "Abc123"
                                CType(dgv, DataGridView).Rows(e.RowIndex).Cells(rtewptFontFamilyDataGridViewTextBoxColumn.Name).Value = FontDialog1.Font.FontFamily.Name
                                CType(dgv, DataGridView).Rows(e.RowIndex).Cells(rtewptFontSizeDataGridViewTextBoxColumn.Name).Value = FontDialog1.Font.Size
                                CType(dgv, DataGridView).Rows(e.RowIndex).Cells(rtewptFontBoldDataGridViewCheckBoxColumn.Name).Value = FontDialog1.Font.Bold
                                CType(dgv, DataGridView).Rows(e.RowIndex).Cells(rtewptFontItalicDataGridViewCheckBoxColumn.Name).Value = FontDialog1.Font.Italic
                                CType(dgv, DataGridView).Rows(e.RowIndex).Cells(rtewptFontColorDataGridViewTextBoxColumn.Name).Value = FontDialog1.Color.ToArgb
                            End If

                        ' Same color editing as the route color, applied to the waypoint's
                        ' proximity circle color.
                        Case rtewptProxCircleColorDataGridViewTextBoxColumn.Name
                            ColorDialog1.Color = New Drawing.Color
                            If Not IsDBNull(CType(dgv, DataGridView).Item(e.ColumnIndex, e.RowIndex).Value) Then
                                ColorDialog1.Color = Drawing.Color.FromArgb(CInt(CType(dgv, DataGridView).Item(e.ColumnIndex, e.RowIndex).Value))
                            End If
                            ColorDialog1.CustomColors = App.GetCustomColors()
                            If ColorDialog1.ShowDialog() <> Windows.Forms.DialogResult.Cancel Then
                                CType(dgv, DataGridView).Item(e.ColumnIndex, e.RowIndex).Value = ColorDialog1.Color.ToArgb
                            End If
                            App.SaveCustomColors(ColorDialog1.CustomColors)

                    End Select
            End Select

        Catch ex As Exception
            ' End stops the whole application right after the error is reported, so no handler
            ' continues after an exception.
            App.FatalError(New ErrorMessage(ex))
            End
        End Try
    End Sub

    ''' <summary>
    ''' On Delete, clears the style value under the current cell of either grid. Only the listed
    ''' columns mark the key as handled; in other columns, and for other keys, the grid's normal key
    ''' processing still runs.
    ''' </summary>
    Private Sub DataGridViewKeyDown(ByVal sender As Object, ByVal e As KeyEventArgs)
        Try
            Dim dgv As DataGridViewPlus = CType(sender, DataGridViewPlus)
            If e.KeyCode = Keys.Delete Then

                Select Case CType(dgv, Control).Name
                    Case grdRoutes.Name
                        ' The column is taken from CurrentCell, not from a mouse position, because
                        ' a key event carries no cell coordinates.
                        Dim columns = CType(dgv, DataGridView).Columns(CType(dgv, DataGridView).CurrentCell.ColumnIndex).Name
                        Select Case columns
                            Case rteColorDataGridViewTextBoxColumn.Name
                                ' DBNull marks "no color", which the click handler checks before
                                ' presetting the dialog.
                                CType(dgv, DataGridView).Rows(CType(dgv, DataGridView).CurrentRow.Index).Cells(rteColorDataGridViewTextBoxColumn.Name).Value = DBNull.Value
                                CType(dgv, Control).Refresh()
                                e.Handled = True

                            Case rteFontDataGridViewTextBoxColumn.Name
                                ' All five font cells are cleared so that the click handler's
                                ' family test fails and no font is preset next time. The sample
                                ' text cell is left as it is.
                                CType(dgv, DataGridView).Rows(CType(dgv, DataGridView).CurrentRow.Index).Cells(rteFontFamilyDataGridViewTextBoxColumn.Name).Value = Nothing
                                CType(dgv, DataGridView).Rows(CType(dgv, DataGridView).CurrentRow.Index).Cells(rteFontSizeDataGridViewTextBoxColumn.Name).Value = DBNull.Value
                                CType(dgv, DataGridView).Rows(CType(dgv, DataGridView).CurrentRow.Index).Cells(rteFontBoldDataGridViewCheckBoxColumn.Name).Value = DBNull.Value
                                CType(dgv, DataGridView).Rows(CType(dgv, DataGridView).CurrentRow.Index).Cells(rteFontItalicDataGridViewCheckBoxColumn.Name).Value = DBNull.Value
                                CType(dgv, DataGridView).Rows(CType(dgv, DataGridView).CurrentRow.Index).Cells(rteFontColorDataGridViewTextBoxColumn.Name).Value = DBNull.Value
                                ' Refresh repaints the grid at once so the cleared values show
                                ' before focus moves.
                                CType(dgv, Control).Refresh()
                                e.Handled = True

                        End Select

                    Case grdRouteWaypoints.Name
                        Dim columns = CType(dgv, DataGridView).Columns(CType(dgv, DataGridView).CurrentCell.ColumnIndex).Name
                        Select Case columns
                            Case rtewptSymbolDataGridViewTextBoxColumn.Name
                                ' Clearing the symbol is only possible here, because the symbol
                                ' dialog ignores an empty result.
                                CType(dgv, DataGridView).Rows(CType(dgv, DataGridView).CurrentRow.Index).Cells(rtewptSymbolDataGridViewTextBoxColumn.Name).Value = Nothing
                                CType(dgv, Control).Refresh()
                                e.Handled = True

                            Case rtewptPosBitmapDataGridViewImageColumn.Name
                                ' A Delete on the image column clears the path text column behind
                                ' it.
                                CType(dgv, DataGridView).Rows(CType(dgv, DataGridView).CurrentRow.Index).Cells(rtewptPosBitmapDataGridViewTextBoxColumn.Name).Value = Nothing
                                CType(dgv, Control).Refresh()
                                e.Handled = True

                            Case rtewptFontDataGridViewTextBoxColumn.Name
                                ' Clears the waypoint's five font cells, the same way as the route
                                ' font.
                                CType(dgv, DataGridView).Rows(CType(dgv, DataGridView).CurrentRow.Index).Cells(rtewptFontFamilyDataGridViewTextBoxColumn.Name).Value = Nothing
                                CType(dgv, DataGridView).Rows(CType(dgv, DataGridView).CurrentRow.Index).Cells(rtewptFontSizeDataGridViewTextBoxColumn.Name).Value = DBNull.Value
                                CType(dgv, DataGridView).Rows(CType(dgv, DataGridView).CurrentRow.Index).Cells(rtewptFontBoldDataGridViewCheckBoxColumn.Name).Value = DBNull.Value
                                CType(dgv, DataGridView).Rows(CType(dgv, DataGridView).CurrentRow.Index).Cells(rtewptFontItalicDataGridViewCheckBoxColumn.Name).Value = DBNull.Value
                                CType(dgv, DataGridView).Rows(CType(dgv, DataGridView).CurrentRow.Index).Cells(rtewptFontColorDataGridViewTextBoxColumn.Name).Value = DBNull.Value
                                CType(dgv, Control).Refresh()
                                e.Handled = True

                            Case rtewptProxCircleColorDataGridViewTextBoxColumn.Name
                                ' Clears the proximity circle color to DBNull, its "no color"
                                ' state.
                                CType(dgv, DataGridView).Rows(CType(dgv, DataGridView).CurrentRow.Index).Cells(rtewptProxCircleColorDataGridViewTextBoxColumn.Name).Value = DBNull.Value
                                CType(dgv, Control).Refresh()
                                e.Handled = True

                        End Select
                End Select

            End If
        Catch ex As Exception
            App.FatalError(New ErrorMessage(ex))
            End
        End Try
    End Sub

    ''' <summary>
    ''' Acts only while mChoose is set. A double-click on a valid data cell stores the current
    ''' route's IndexFil and IndexRte and closes the form. The route is always taken from grdRoutes,
    ''' even when the waypoint grid was double-clicked.
    ''' </summary>
    Private Sub DataGridViewCellMouseDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellMouseEventArgs)
        Try
            If mChoose Then
                Dim dgv As DataGridViewPlus = CType(sender, DataGridViewPlus)
                ' Header cells report an index of -1, and out-of-range indexes are rejected as
                ' well, so only real data cells select a route.
                If e.RowIndex < 0 Or e.ColumnIndex < 0 Then Exit Sub
                If e.RowIndex > CType(dgv, DataGridView).Rows.Count - 1 Then Exit Sub
                If e.ColumnIndex > CType(dgv, DataGridView).Columns.Count - 1 Then Exit Sub
                If IsNothing(CType(grdRoutes, DataGridView).CurrentRow) Then Exit Sub
                ' The new-row placeholder has no stored row behind it, so it cannot be chosen.
                If CType(grdRoutes, DataGridView).CurrentRow.Index = CType(grdRoutes, DataGridView).NewRowIndex Then Exit Sub
                ' The record is read through the form's CurrencyManager for grdRoutes' data
                ' source. This gives the DataRow bound to the current position, whatever the
                ' grid's sort order.
                Dim row As DataRow = CType(CType(CType(Me, ContainerControl).BindingContext.Item(CType(grdRoutes, DataGridView).DataSource, ""), CurrencyManager).Current, DataRowView).Row
                mIndexFil = CInt(row.Item("IndexFil"))
                mIndexRte = CInt(row.Item("IndexRte"))
                ' Both index fields are set before Close, so they hold the chosen route once the
                ' form has closed.
                Me.Close()
            End If
        Catch ex As Exception
            App.FatalError(New ErrorMessage(ex))
            End
        End Try
    End Sub

End Class
