' Decides, cell by cell, whether the two action-button columns of the map server grid show their
' icon or stay blank, based on what the row's other cells hold. The CellPainting handler runs on
' each repaint of a cell. For the show-map column it requires a type and then a per-type set of
' fields to be non-empty. For the capabilities column it requires a type outside the tile-based
' ones plus a URL. When a requirement fails it marks the event handled without drawing; otherwise
' it paints the cell normally and draws a resource icon centred on it.
Imports WinForm

Partial Friend Class frmListMapsServers
    Inherits WeifenLuo.WinFormsUI.Docking.DockContent

    ''' <summary>
    ''' Expects sender to be a DataGridViewPlus; any other sender makes the cast below throw, which
    ''' goes to the Catch. Leaving e.Handled False lets the grid paint the cell its usual way, which
    ''' is what happens for every column other than the two button columns.
    ''' </summary>
    Private Sub DataGridViewCellPainting(sender As Object, e As DataGridViewCellPaintingEventArgs)
        Try
            Dim grid As DataGridViewPlus = CType(sender, DataGridViewPlus)

            ' Row index -1 is the column header row and column index -1 the row header column;
            ' both are left to default painting.
            If e.RowIndex < 0 Or e.ColumnIndex < 0 Then Exit Sub
            ' Guards against a paint call for an index past the current row or column count, which
            ' would make the Rows or Columns lookups below throw.
            If e.RowIndex > grid.Rows.Count - 1 Then Exit Sub
            If e.ColumnIndex > grid.Columns.Count - 1 Then Exit Sub

            ' Compares by Name, so another grid sharing this handler is painted by default unless
            ' its name equals that of grdMapsServers.
            If grid.Name = grdMapsServers.Name Then
                ' Cells are addressed by column Name throughout, so renaming a designer column
                ' changes which cells these checks read.
                Dim sColonne = grid.Columns(e.ColumnIndex).Name
                If sColonne = msvShowMapDataGridViewButtonColumn.Name Then
                    ' A missing type hides the show-map button: Handled is True but nothing is
                    ' painted, so the cell is left undrawn instead of showing the default button.
                    If IsNothing(grid.Rows(e.RowIndex).Cells(msvTypeDataGridViewComboBoxColumn.Name).Value) Then
                        e.Handled = True
                        Exit Sub
                    End If
                    ' An empty type string is treated the same as a missing one here; the
                    ' capabilities column below has no such check.
                    If grid.Rows(e.RowIndex).Cells(msvTypeDataGridViewComboBoxColumn.Name).Value.ToString = "" Then
                        e.Handled = True
                        Exit Sub
                    End If
                    ' Each Case lists the fields a server of that type needs before a map can be
                    ' shown, and the first null or empty one hides the icon. A type value matching
                    ' no Case skips all field checks and still gets the icon.
                    Select Case grid.Rows(e.RowIndex).Cells(msvTypeDataGridViewComboBoxColumn.Name).Value.ToString
                        ' Tile sources need name, URL, coordinates and both zoom bounds, but no
                        ' layer, style or matrix set.
                        Case "XYZ", "PMTilesRaster", "PMTilesVector"
                            If IsNothing(grid.Rows(e.RowIndex).Cells(msvNameDataGridViewTextBoxColumn.Name).Value) Then
                                e.Handled = True
                                Exit Sub
                            End If
                            If grid.Rows(e.RowIndex).Cells(msvNameDataGridViewTextBoxColumn.Name).Value.ToString = "" Then
                                e.Handled = True
                                Exit Sub
                            End If

                            If IsNothing(grid.Rows(e.RowIndex).Cells(msvUrlDataGridViewTextBoxColumn.Name).Value) Then
                                e.Handled = True
                                Exit Sub
                            End If
                            If grid.Rows(e.RowIndex).Cells(msvUrlDataGridViewTextBoxColumn.Name).Value.ToString = "" Then
                                e.Handled = True
                                Exit Sub
                            End If

                            If IsNothing(grid.Rows(e.RowIndex).Cells(msvCoordinatesDataGridViewCustomComboColumn.Name).Value) Then
                                e.Handled = True
                                Exit Sub
                            End If
                            If grid.Rows(e.RowIndex).Cells(msvCoordinatesDataGridViewCustomComboColumn.Name).Value.ToString = "" Then
                                e.Handled = True
                                Exit Sub
                            End If

                            ' Zoom bounds are only tested for presence; their numeric values and
                            ' order are not checked, so a min of 18 with a max of 2 still shows
                            ' the icon.
                            If IsNothing(grid.Rows(e.RowIndex).Cells(msvMinZoomDataGridViewTextBoxColumn.Name).Value) Then
                                e.Handled = True
                                Exit Sub
                            End If
                            If grid.Rows(e.RowIndex).Cells(msvMinZoomDataGridViewTextBoxColumn.Name).Value.ToString = "" Then
                                e.Handled = True
                                Exit Sub
                            End If

                            If IsNothing(grid.Rows(e.RowIndex).Cells(msvMaxZoomDataGridViewTextBoxColumn.Name).Value) Then
                                e.Handled = True
                                Exit Sub
                            End If
                            If grid.Rows(e.RowIndex).Cells(msvMaxZoomDataGridViewTextBoxColumn.Name).Value.ToString = "" Then
                                e.Handled = True
                                Exit Sub
                            End If
                        ' WMS adds the layer cell to the tile-source requirements.
                        Case "WMS"
                            If IsNothing(grid.Rows(e.RowIndex).Cells(msvNameDataGridViewTextBoxColumn.Name).Value) Then
                                e.Handled = True
                                Exit Sub
                            End If
                            If grid.Rows(e.RowIndex).Cells(msvNameDataGridViewTextBoxColumn.Name).Value.ToString = "" Then
                                e.Handled = True
                                Exit Sub
                            End If

                            If IsNothing(grid.Rows(e.RowIndex).Cells(msvUrlDataGridViewTextBoxColumn.Name).Value) Then
                                e.Handled = True
                                Exit Sub
                            End If
                            If grid.Rows(e.RowIndex).Cells(msvUrlDataGridViewTextBoxColumn.Name).Value.ToString = "" Then
                                e.Handled = True
                                Exit Sub
                            End If

                            If IsNothing(grid.Rows(e.RowIndex).Cells(msvCoordinatesDataGridViewCustomComboColumn.Name).Value) Then
                                e.Handled = True
                                Exit Sub
                            End If
                            If grid.Rows(e.RowIndex).Cells(msvCoordinatesDataGridViewCustomComboColumn.Name).Value.ToString = "" Then
                                e.Handled = True
                                Exit Sub
                            End If

                            If IsNothing(grid.Rows(e.RowIndex).Cells(msvLayerDataGridViewCustomComboColumn.Name).Value) Then
                                e.Handled = True
                                Exit Sub
                            End If
                            If grid.Rows(e.RowIndex).Cells(msvLayerDataGridViewCustomComboColumn.Name).Value.ToString = "" Then
                                e.Handled = True
                                Exit Sub
                            End If

                            If IsNothing(grid.Rows(e.RowIndex).Cells(msvMinZoomDataGridViewTextBoxColumn.Name).Value) Then
                                e.Handled = True
                                Exit Sub
                            End If
                            If grid.Rows(e.RowIndex).Cells(msvMinZoomDataGridViewTextBoxColumn.Name).Value.ToString = "" Then
                                e.Handled = True
                                Exit Sub
                            End If

                            If IsNothing(grid.Rows(e.RowIndex).Cells(msvMaxZoomDataGridViewTextBoxColumn.Name).Value) Then
                                e.Handled = True
                                Exit Sub
                            End If
                            If grid.Rows(e.RowIndex).Cells(msvMaxZoomDataGridViewTextBoxColumn.Name).Value.ToString = "" Then
                                e.Handled = True
                                Exit Sub
                            End If
                        ' WMTS needs everything WMS does plus style and matrix set.
                        Case "WMTS"
                            If IsNothing(grid.Rows(e.RowIndex).Cells(msvNameDataGridViewTextBoxColumn.Name).Value) Then
                                e.Handled = True
                                Exit Sub
                            End If
                            If grid.Rows(e.RowIndex).Cells(msvNameDataGridViewTextBoxColumn.Name).Value.ToString = "" Then
                                e.Handled = True
                                Exit Sub
                            End If

                            If IsNothing(grid.Rows(e.RowIndex).Cells(msvUrlDataGridViewTextBoxColumn.Name).Value) Then
                                e.Handled = True
                                Exit Sub
                            End If
                            If grid.Rows(e.RowIndex).Cells(msvUrlDataGridViewTextBoxColumn.Name).Value.ToString = "" Then
                                e.Handled = True
                                Exit Sub
                            End If

                            If IsNothing(grid.Rows(e.RowIndex).Cells(msvCoordinatesDataGridViewCustomComboColumn.Name).Value) Then
                                e.Handled = True
                                Exit Sub
                            End If
                            If grid.Rows(e.RowIndex).Cells(msvCoordinatesDataGridViewCustomComboColumn.Name).Value.ToString = "" Then
                                e.Handled = True
                                Exit Sub
                            End If

                            If IsNothing(grid.Rows(e.RowIndex).Cells(msvLayerDataGridViewCustomComboColumn.Name).Value) Then
                                e.Handled = True
                                Exit Sub
                            End If
                            If grid.Rows(e.RowIndex).Cells(msvLayerDataGridViewCustomComboColumn.Name).Value.ToString = "" Then
                                e.Handled = True
                                Exit Sub
                            End If

                            If IsNothing(grid.Rows(e.RowIndex).Cells(msvStyleDataGridViewTextBoxColumn.Name).Value) Then
                                e.Handled = True
                                Exit Sub
                            End If
                            If grid.Rows(e.RowIndex).Cells(msvStyleDataGridViewTextBoxColumn.Name).Value.ToString = "" Then
                                e.Handled = True
                                Exit Sub
                            End If

                            If IsNothing(grid.Rows(e.RowIndex).Cells(msvMatrixSetDataGridViewTextBoxColumn.Name).Value) Then
                                e.Handled = True
                                Exit Sub
                            End If
                            If grid.Rows(e.RowIndex).Cells(msvMatrixSetDataGridViewTextBoxColumn.Name).Value.ToString = "" Then
                                e.Handled = True
                                Exit Sub
                            End If

                            If IsNothing(grid.Rows(e.RowIndex).Cells(msvMinZoomDataGridViewTextBoxColumn.Name).Value) Then
                                e.Handled = True
                                Exit Sub
                            End If
                            If grid.Rows(e.RowIndex).Cells(msvMinZoomDataGridViewTextBoxColumn.Name).Value.ToString = "" Then
                                e.Handled = True
                                Exit Sub
                            End If

                            If IsNothing(grid.Rows(e.RowIndex).Cells(msvMaxZoomDataGridViewTextBoxColumn.Name).Value) Then
                                e.Handled = True
                                Exit Sub
                            End If
                            If grid.Rows(e.RowIndex).Cells(msvMaxZoomDataGridViewTextBoxColumn.Name).Value.ToString = "" Then
                                e.Handled = True
                                Exit Sub
                            End If
                    End Select
                    ' Painting all parts first draws the background, border and the button the
                    ' column would normally show, so the icon is laid on top of it.
                    e.Paint(e.CellBounds, DataGridViewPaintParts.All)
                    ' Centres the image in the cell: for a cell at X 100, Y 40, 60 by 22 pixels
                    ' and a 16 by 16 image, left is CInt(30 - 8) + 100 = 122 and top is CInt(11 -
                    ' 8) + 40 = 43. With odd sizes CInt rounds half to even, so a 15-pixel image
                    ' in a 22-pixel cell gives CInt(3.5) = 4, but in a 20-pixel cell CInt(2.5) =
                    ' 2.
                    e.Graphics.DrawImage(My.Resources.imgMapServers.showMap, CInt(e.CellBounds.Width / 2 - My.Resources.imgMapServers.showMap.Width / 2) + CInt(e.CellBounds.X), CInt(e.CellBounds.Height / 2 - My.Resources.imgMapServers.showMap.Height / 2) + CInt(e.CellBounds.Y))
                    ' Stops the grid from painting the cell again over the icon.
                    e.Handled = True
                ElseIf sColonne = msvShowCapabilitiesDataGridViewButtonColumn.Name Then
                    ' Only a null type hides it here; an empty type string falls to Case Else and
                    ' shows the icon if a URL is present.
                    If IsNothing(grid.Rows(e.RowIndex).Cells(msvTypeDataGridViewComboBoxColumn.Name).Value) Then
                        e.Handled = True
                        Exit Sub
                    End If
                    Select Case grid.Rows(e.RowIndex).Cells(msvTypeDataGridViewComboBoxColumn.Name).Value.ToString
                        ' Tile-based types never show the capabilities icon, whatever else the row
                        ' holds.
                        Case "XYZ", "PMTilesRaster", "PMTilesVector"
                            e.Handled = True
                            Exit Sub
                        ' Covers WMS, WMTS and any other type text, including an empty one.
                        Case Else
                            If IsNothing(grid.Rows(e.RowIndex).Cells(msvUrlDataGridViewTextBoxColumn.Name).Value) Then
                                e.Handled = True
                                Exit Sub
                            End If
                            If grid.Rows(e.RowIndex).Cells(msvUrlDataGridViewTextBoxColumn.Name).Value.ToString = "" Then
                                e.Handled = True
                                Exit Sub
                            End If
                    End Select
                    ' Same draw sequence as the show-map column, using the capabilities image.
                    e.Paint(e.CellBounds, DataGridViewPaintParts.All)
                    e.Graphics.DrawImage(My.Resources.imgMapServers.showCapabilities, CInt(e.CellBounds.Width / 2 - My.Resources.imgMapServers.showCapabilities.Width / 2) + CInt(e.CellBounds.X), CInt(e.CellBounds.Height / 2 - My.Resources.imgMapServers.showCapabilities.Height / 2) + CInt(e.CellBounds.Y))
                    e.Handled = True
                End If
            End If
        Catch ex As Exception
            ' Any exception raised while painting, including a failed sender cast, is reported,
            ' and then the End statement terminates the whole process, so control never returns to
            ' the grid.
            App.FatalError(New ErrorMessage(ex))
            End
        End Try
    End Sub

End Class
