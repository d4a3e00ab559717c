' Lists the maps in the global index App.gIndexedMaps in a grid, one row per map, with its file,
' metadata, datum, projection, rounded bounds and a computed surface area. Form_Load restores the
' saved layouts and calls CaricaDati, which fills the Maps table of Dataset11; the grid shows that
' table through MapsBindingSource. When mGeoCoordRad is set, CaricaDati keeps only the maps whose
' bounds contain that point. Two column combos and two text boxes narrow the rows by setting a row
' filter on MapsBindingSource. Double-clicking a row opens the map as a docked document, and the
' context menu prints, exports or resets the grid layout.
Imports System.Data.OleDb
Imports System.Globalization.CultureInfo
Imports Cartography
Imports System.ComponentModel

Imports WinForm
Imports Functions = Cartography.Functions

Friend Class frmMdiMapsList

    ''' <summary>
    ''' Read by CaricaDati: when set, only maps whose bounding box contains this point are listed.
    ''' When Nothing, every indexed map is listed.
    ''' </summary>
    Friend mGeoCoordRad As FunctionsCoord.GeoCoordRad

    Sub New()
        MyBase.New()

        'Chiamata richiesta da Progettazione Windows Form.
        InitializeComponent()

        WinForm.FunctionsResolution.ResizeFormResolution(Me, 100)

        'Theme
        WinForm.FunctionsTheme.LoadTheme(Me, App.gPreferences.general.theme)
    End Sub

    ''' <summary>
    ''' The order of steps matters: the factory layout is captured before the saved layout replaces
    ''' it, and rows are loaded before the grid handlers are attached, so loading never runs them.
    ''' CaricaColumns comes last because it reads the columns that the layout has just set up.
    ''' </summary>
    Private Sub Form_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            LoadLayout(Me, "")

            ' Rows sort by full path, not by bare file name. The sort takes effect once CaricaDati
            ' binds the grid to MapsBindingSource.
            Me.MapsBindingSource.Sort = "MapFilename"
            'carico layout grid
            Me.grdMaps.SaveLayout("Factory")
            Me.grdMaps.LoadLayout("")

            'traduco nomi colonne
            Me.AreaDataGridViewTextBoxColumn.HeaderText = Me.AreaDataGridViewTextBoxColumn.HeaderText.Replace("{0}", App.gAreaNick)

            CaricaDati()

            'aggiungo gestori per gridview
            AddHandlersDataGridView(Me.grdMaps)

            CaricaColumns()

        Catch ex As Exception
            ' Every handler in this form sends unexpected exceptions to App.FatalError in the same
            ' way.
            App.FatalError(New ErrorMessage(ex))
        End Try
    End Sub

    ''' <summary>
    ''' Both filter combos get the same list: header texts of visible text-box columns bound to a
    ''' data property. Filter later maps the chosen header text back to DataPropertyName, so unbound
    ''' columns have to be left out.
    ''' </summary>
    Private Sub CaricaColumns()
        Try
            For Each col As DataGridViewColumn In grdMaps.Columns
                If col.DataPropertyName <> "" And col.Visible Then
                    If TypeOf col Is DataGridViewTextBoxColumn Then
                        cboColumn1.Items.Add(col.HeaderText)
                        cboColumn2.Items.Add(col.HeaderText)
                    End If
                End If
            Next
            ' Defaults are the file-name column for the first filter and the name column for the
            ' second. Columns are looked up by their Name, so display order does not matter.
            cboColumn1.Text = Me.grdMaps.Columns(MapFilenameDataGridViewTextBoxColumn.Name).HeaderText
            cboColumn2.Text = Me.grdMaps.Columns(NameDataGridViewTextBoxColumn.Name).HeaderText

        Catch ex As Exception
            App.FatalError(New ErrorMessage(ex))
        End Try
    End Sub

    ''' <summary>
    ''' Saves under the "" key, the same key that Form_Load restores, so size and column layout
    ''' persist between sessions.
    ''' </summary>
    Private Sub Form_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles MyBase.Closing
        Try
            SaveLayout(Me, "")
            Me.grdMaps.SaveLayout("")
        Catch ex As Exception
            App.FatalError(New ErrorMessage(ex))
        End Try
    End Sub

    Private Sub cmdClose_Click( _
        ByVal sender As System.Object, _
        ByVal e As System.EventArgs) Handles cmdClose.Click

        Try
            Me.Close()
        Catch ex As Exception
            App.FatalError(New ErrorMessage(ex))
        End Try
    End Sub

    ''' <summary>
    ''' Clears the row's error text and then stops early in three cases: the row is unchanged, the
    ''' new text equals the stored value, or the new text is empty. For example, if a cell holds
    ''' "abc" and the user leaves it as "abc", the check at the second exit returns.
    ''' </summary>
    Private Sub DataGridViewCellValidating( _
        ByVal sender As Object, _
        ByVal e As DataGridViewCellValidatingEventArgs)
        Try
            Dim grd As DataGridViewPlus = sender

            grd.Rows(e.RowIndex).ErrorText = String.Empty
            If grd.IsCurrentRowDirty = False Then Exit Sub


            If Not IsNothing(grd.Rows(e.RowIndex).Cells(e.ColumnIndex).Value) Then
                ' Compares as strings, since FormattedValue is the displayed text while Value
                ' holds the typed cell value.
                If e.FormattedValue.ToString = grd.Rows(e.RowIndex).Cells(e.ColumnIndex).Value.ToString Then Exit Sub
            End If
            If String.IsNullOrEmpty(e.FormattedValue.ToString) Then Exit Sub

            If grd.Name = Me.grdMaps.Name Then

                Dim colName As String = grd.Columns(e.ColumnIndex).Name
                Select Case colName
                End Select

            End If

        Catch ex As Exception
            App.FatalError(New ErrorMessage(ex))
        End Try
    End Sub

    Private Sub DataGridViewCellValidated( _
        ByVal sender As Object, _
        ByVal e As DataGridViewCellEventArgs)
        Try
            Dim grd As DataGridViewPlus = sender

            If grd.Name = Me.grdMaps.Name Then

                Dim colName As String = grd.Columns(e.ColumnIndex).Name
                Select Case colName
                End Select

            End If

        Catch ex As Exception
            App.FatalError(New ErrorMessage(ex))
        End Try
    End Sub

    ''' <summary>
    ''' Before any check, clears the error text of the row and of every cell in it, so no message
    ''' from an earlier validation stays on the row.
    ''' </summary>
    Private Sub DataGridViewRowValidating(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellCancelEventArgs)
        Try
            Dim grd As DataGridViewPlus = sender

            ' Ensures that the row is not deleted or that editing is not canceled.
            grd.Rows(e.RowIndex).ErrorText = String.Empty
            For Each cella As DataGridViewCell In grd.Rows(e.RowIndex).Cells
                cella.ErrorText = String.Empty
            Next

            If grd.IsCurrentRowDirty = False Then Exit Sub

            ' A row whose first cell is still empty is not validated.
            If IsNothing(grd.CurrentRow.Cells(0).Value) Then Exit Sub

            If grd.Name = Me.grdMaps.Name Then
            End If

            If e.Cancel Then Exit Sub

            ' The bound current item is a DataRowView because the grid is bound to a DataTable.
            ' IsNew is True for a row the user added but has not yet committed.
            If CType(grd.BindingContext(grd.DataSource, grd.DataMember).Current, DataRowView).IsNew Then
                If grd.Name = Me.grdMaps.Name Then
                End If
            End If

            If e.Cancel Then Exit Sub

            If grd.Name = Me.grdMaps.Name Then
            End If

        Catch ex As Exception
            App.FatalError(New ErrorMessage(ex))
        End Try
    End Sub

    ''' <summary>
    ''' Handles the UserAddedRow event attached in AddHandlersDataGridView.
    ''' </summary>
    Private Sub DataGridViewUserAddedRow(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewRowEventArgs)
        Try
            Dim grd As DataGridViewPlus = sender
            ' The row the user just started is second to last, because the grid keeps its new-row
            ' placeholder at the end. With 5 rows including the placeholder, the index is 3.
            Dim row As DataGridViewRow = grd.Rows(grd.Rows.Count - 2)

            If grd.Name = Me.grdMaps.Name Then

            End If

        Catch ex As Exception
            App.FatalError(New ErrorMessage(ex))
        End Try
    End Sub

    Private Sub DataGridViewUserDeletingRow(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewRowCancelEventArgs)
        Try
            Dim grd As DataGridViewPlus = sender

            If grd.Name = Me.grdMaps.Name Then

            End If

            If e.Cancel Then Exit Sub

        Catch ex As Exception
            App.FatalError(New ErrorMessage(ex))
        End Try
    End Sub

    Private Sub DataGridViewUserDeletedRow( _
        ByVal sender As Object, _
        ByVal e As System.Windows.Forms.DataGridViewRowEventArgs)

        Try
            Dim grd As DataGridViewPlus = sender

            If grd.Name = Me.grdMaps.Name Then

            End If

        Catch ex As Exception
            App.FatalError(New ErrorMessage(ex))
        End Try
    End Sub

    Private Sub DataGridViewCellBeginEdit(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellCancelEventArgs)
        Try
            Dim grd As DataGridViewPlus = sender

            If grd.Name = Me.grdMaps.Name Then

                Dim colName As String = grd.Columns(e.ColumnIndex).Name
                Select Case colName
                End Select

            End If

        Catch ex As Exception
            App.FatalError(New ErrorMessage(ex))
        End Try
    End Sub

    Private Sub DataGridViewCellEndEdit(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs)
        Try
            Dim grd As DataGridViewPlus = sender
            ' Clears any error left on the cell once its edit ends.
            grd.Rows(e.RowIndex).Cells(e.ColumnIndex).ErrorText = String.Empty

            If grd.Name = Me.grdMaps.Name Then

                Dim colName As String = grd.Columns(e.ColumnIndex).Name
                Select Case colName
                End Select

            End If

            If grd.Name = Me.grdMaps.Name Then

                Dim colName As String = grd.Columns(e.ColumnIndex).Name
                Select Case colName

                End Select

            End If

        Catch ex As Exception
            App.FatalError(New ErrorMessage(ex))
        End Try
    End Sub

    Private Sub DataGridViewCellPainting(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellPaintingEventArgs)
        Try
            Dim grd As DataGridViewPlus = sender

            ' A negative row index is the column header and a negative column index is the row
            ' header. The two checks after this one stop indexes that fall outside the current
            ' collections.
            If e.RowIndex < 0 Or e.ColumnIndex < 0 Then Exit Sub
            If e.RowIndex > grd.Rows.Count - 1 Then Exit Sub
            If e.ColumnIndex > grd.Columns.Count - 1 Then Exit Sub

            If grd.Name = Me.grdMaps.Name Then

                Dim colName As String = grd.Columns(e.ColumnIndex).Name
                Select Case colName
                End Select

            End If

        Catch ex As Exception
            App.FatalError(New ErrorMessage(ex))
        End Try
    End Sub

    Private Sub DataGridViewCellMouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellMouseEventArgs)
        Try
            Dim grd As DataGridViewPlus = sender

            If e.RowIndex < 0 Or e.ColumnIndex < 0 Then Exit Sub
            If e.RowIndex > grd.Rows.Count - 1 Then Exit Sub
            If e.ColumnIndex > grd.Columns.Count - 1 Then Exit Sub
            'rieseguo cercca se la colonna la row è readonly
            If grd.ReadOnly Or grd.Columns(e.ColumnIndex).ReadOnly Or grd.Rows(e.RowIndex).Cells(e.ColumnIndex).ReadOnly Then Exit Sub

            If grd.Name = Me.grdMaps.Name Then

                Dim colName As String = grd.Columns(e.ColumnIndex).Name
                Select Case colName
                End Select

            End If

        Catch ex As Exception
            App.FatalError(New ErrorMessage(ex))
        End Try
    End Sub

    ''' <summary>
    ''' Opens the double-clicked map in frmMap, passing the LoadMap operation and the full path. The
    ''' path is read by column name from the MapFilename column, so it works whatever the column
    ''' order.
    ''' </summary>
    Private Sub DataGridViewCellMouseDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellMouseEventArgs)
        Try
            Dim grd As DataGridViewPlus = sender

            ' Header rows and header columns come with index -1 and do not open anything.
            If e.RowIndex < 0 Or e.ColumnIndex < 0 Then Exit Sub
            If e.RowIndex > grd.Rows.Count - 1 Then Exit Sub
            If e.ColumnIndex > grd.Columns.Count - 1 Then Exit Sub

            Cursor = Cursors.WaitCursor

            Dim f As New frmMap
            f.mOperation = App.OperazioneType.LoadMap
            f.mFileName = CStr(grd.Item(MapFilenameDataGridViewTextBoxColumn.Name, e.RowIndex).Value)

            ' Shows the map as a tabbed document inside the main MDI form's dock panel.
            VisualizzaForm(f, frmMdi.DockPanel1, WeifenLuo.WinFormsUI.Docking.DockState.Document, frmMdi, False)

        Catch ex As Exception
            App.FatalError(New ErrorMessage(ex))
        Finally
            ' The wait cursor is reset here in Finally, so it is also restored when opening fails.
            Cursor = Cursors.Default
        End Try
    End Sub

    ''' <summary>
    ''' Wires the grid events to this form's handlers at run time. Form_Load calls it once; a second
    ''' call would register each handler again, and every event would then run twice.
    ''' </summary>
    Private Sub AddHandlersDataGridView(ByVal grd As DataGridViewPlus)
        Try
            AddHandler grd.CellValidating, New DataGridViewCellValidatingEventHandler(AddressOf DataGridViewCellValidating)
            AddHandler grd.CellValidated, New DataGridViewCellEventHandler(AddressOf DataGridViewCellValidated)
            AddHandler grd.RowValidating, New DataGridViewCellCancelEventHandler(AddressOf DataGridViewRowValidating)
            AddHandler grd.UserAddedRow, New DataGridViewRowEventHandler(AddressOf DataGridViewUserAddedRow)
            AddHandler grd.UserDeletingRow, New DataGridViewRowCancelEventHandler(AddressOf DataGridViewUserDeletingRow)
            AddHandler grd.UserDeletedRow, New DataGridViewRowEventHandler(AddressOf DataGridViewUserDeletedRow)

            AddHandler grd.CellBeginEdit, New DataGridViewCellCancelEventHandler(AddressOf DataGridViewCellBeginEdit)
            AddHandler grd.CellEndEdit, New DataGridViewCellEventHandler(AddressOf DataGridViewCellEndEdit)
            AddHandler grd.CellPainting, New DataGridViewCellPaintingEventHandler(AddressOf DataGridViewCellPainting)

            AddHandler grd.CellMouseClick, New DataGridViewCellMouseEventHandler(AddressOf DataGridViewCellMouseClick)
            AddHandler grd.CellMouseDoubleClick, New DataGridViewCellMouseEventHandler(AddressOf DataGridViewCellMouseDoubleClick)

        Catch ex As Exception
            App.FatalError(New ErrorMessage(ex))
        End Try
    End Sub

    ''' <summary>
    ''' Rebuilds the Maps table from App.gIndexedMaps and rebinds the grid. It is Friend, so callers
    ''' can set mGeoCoordRad and call it again to refresh the list.
    ''' </summary>
    Sub CaricaDati()
        Try
            Me.Cursor = Cursors.WaitCursor

            ' Detaches the grid first, so clearing and reloading the table do not reach the grid
            ' row by row.
            grdMaps.DataSource = Nothing
            Me.Dataset11.Clear()

            ' Constraints are off and BeginLoadData suspends notifications and index upkeep during
            ' the bulk load. EndLoadData and the re-enabled constraints check everything
            ' afterward; a violation throws there and goes to App.FatalError.
            Me.Dataset11.EnforceConstraints = False
            Me.Dataset11.Maps.BeginLoadData()

            ' Without an index, the table stays empty and the grid is rebound with no rows.
            If Not IsNothing(App.gIndexedMaps) Then

                'carico le mappe 
                For i As Integer = 0 To App.gIndexedMaps.indexedMapCollection.Count - 1
                    Dim row As DataRow

                    Dim aggiungiMappa As Boolean = True

                    ' The map's datum is used both to convert the filter point and to measure the
                    ' corners for the area.
                    Dim vDatum As XsdDatums.datumType = Cartography.FunctionsXml.GetDatumById(gDatums, App.gIndexedMaps.indexedMapCollection(i).datum.idDatum)

                    'verifico se dentro il box se richiesto
                    If Not IsNothing(mGeoCoordRad) Then
                        Dim vGeoCoord As FunctionsCoord.GeoCoordRad = Cartography.Functions.ConvDatum(mGeoCoordRad, App.gStdDatum, vDatum)
                        If vGeoCoord.Latitude < Cartography.Functions.DegToRad(CDbl(App.gIndexedMaps.indexedMapCollection(i).metadata.bounds.minlat)) Then aggiungiMappa = False
                        If vGeoCoord.Latitude > Cartography.Functions.DegToRad(CDbl(App.gIndexedMaps.indexedMapCollection(i).metadata.bounds.maxlat)) Then aggiungiMappa = False
                        If vGeoCoord.Longitude < Cartography.Functions.DegToRad(CDbl(App.gIndexedMaps.indexedMapCollection(i).metadata.bounds.minlon)) Then aggiungiMappa = False
                        If vGeoCoord.Longitude > Cartography.Functions.DegToRad(CDbl(App.gIndexedMaps.indexedMapCollection(i).metadata.bounds.maxlon)) Then aggiungiMappa = False
                    End If

                    If aggiungiMappa Then
                        row = Me.Dataset11.Maps.NewRow()

                        ' FileInfo is used only to split off the bare file name, so
                        ' "C:\maps\alps.map" gives "alps.map".
                        Dim fi As New System.IO.FileInfo(App.gIndexedMaps.indexedMapCollection(i).mapFilename)
                        row("MapFilenameOnly") = fi.Name

                        row("MapFilename") = App.gIndexedMaps.indexedMapCollection(i).mapFilename
                        row("MapFileDate") = App.gIndexedMaps.indexedMapCollection(i).mapFileDate
                        row("Name") = App.gIndexedMaps.indexedMapCollection(i).metadata.name
                        row("Desc") = App.gIndexedMaps.indexedMapCollection(i).metadata.desc
                        row("ImgFilename") = App.gIndexedMaps.indexedMapCollection(i).imgFilename
                        row("IdProjectionPreset") = App.gIndexedMaps.indexedMapCollection(i).projectionPreset.idProjectionPreset
                        row("ProjectionPreset") = App.gIndexedMaps.indexedMapCollection(i).projectionPreset.name
                        ' IdDatum is written only when pidDatumSpecified is True; otherwise it
                        ' stays DBNull while the datum name is still shown.
                        If (App.gIndexedMaps.indexedMapCollection(i).datum.pidDatumSpecified) Then row("IdDatum") = App.gIndexedMaps.indexedMapCollection(i).datum.idDatum
                        row("Datum") = App.gIndexedMaps.indexedMapCollection(i).datum.name
                        row("IdProjection") = App.gIndexedMaps.indexedMapCollection(i).projectionPreset.projection.idProjection
                        row("Projection") = App.gIndexedMaps.indexedMapCollection(i).projectionPreset.projection.name

                        ' A map counts as raster when it has an image file name. Width and Height
                        ' are filled only in that case and stay DBNull otherwise.
                        If App.gIndexedMaps.indexedMapCollection(i).imgFilename <> "" Then
                            row("Raster") = True
                            row("Width") = App.gIndexedMaps.indexedMapCollection(i).size.width
                            row("Height") = App.gIndexedMaps.indexedMapCollection(i).size.height
                        Else
                            row("Raster") = False
                        End If

                        ' Rounding to viewDecimalDeg digits affects only the displayed bounds; the
                        ' box test and the area use the unrounded values. With 3 digits, 45.123456
                        ' shows as 45.123.
                        row("MinLat") = Math.Round(CDbl(App.gIndexedMaps.indexedMapCollection(i).metadata.bounds.minlat), App.gPreferences.general.viewDecimalDeg)
                        row("MinLon") = Math.Round(CDbl(App.gIndexedMaps.indexedMapCollection(i).metadata.bounds.minlon), App.gPreferences.general.viewDecimalDeg)
                        row("MaxLat") = Math.Round(CDbl(App.gIndexedMaps.indexedMapCollection(i).metadata.bounds.maxlat), App.gPreferences.general.viewDecimalDeg)
                        row("MaxLon") = Math.Round(CDbl(App.gIndexedMaps.indexedMapCollection(i).metadata.bounds.maxlon), App.gPreferences.general.viewDecimalDeg)

                        ' Upper bound 4 gives five points: a closed ring that starts and ends at
                        ' the north-west corner, placed at the origin (0,0). Each other corner is
                        ' placed by its geodesic distance d and azimuth a from that corner, at
                        ' (d·cos a, d·sin a). A corner 1000 away at azimuth 0 lands at (1000, 0).
                        Dim vCartBox(4) As FunctionsCoord.CartMeters

                        Dim vStartPoint As New FunctionsCoord.GeoCoordRad(Functions.DegToRad(CDbl(App.gIndexedMaps.indexedMapCollection(i).metadata.bounds.minlon)), Functions.DegToRad(CDbl(App.gIndexedMaps.indexedMapCollection(i).metadata.bounds.maxlat)), 0)
                        vCartBox(0) = New FunctionsCoord.CartMeters(0, 0, 0)
                        'Nord-Est
                        Dim vEndPoint As New FunctionsCoord.GeoCoordRad(Functions.DegToRad(CDbl(App.gIndexedMaps.indexedMapCollection(i).metadata.bounds.maxlon)), Functions.DegToRad(CDbl(App.gIndexedMaps.indexedMapCollection(i).metadata.bounds.maxlat)), 0)
                        Dim vMeterDistance As Double = Functions.OrthodromicDistance(vStartPoint, vEndPoint, vDatum)
                        Dim vAzimuth As Double = Functions.ComputeAzimuth(vStartPoint, vEndPoint, vDatum)
                        vCartBox(1) = New FunctionsCoord.CartMeters(vMeterDistance * Math.Cos(vAzimuth), vMeterDistance * Math.Sin(vAzimuth), 0)
                        'Sud-Est
                        vEndPoint = New FunctionsCoord.GeoCoordRad(Functions.DegToRad(CDbl(App.gIndexedMaps.indexedMapCollection(i).metadata.bounds.maxlon)), Functions.DegToRad(CDbl(App.gIndexedMaps.indexedMapCollection(i).metadata.bounds.minlat)), 0)
                        vMeterDistance = Functions.OrthodromicDistance(vStartPoint, vEndPoint, vDatum)
                        vAzimuth = Functions.ComputeAzimuth(vStartPoint, vEndPoint, vDatum)
                        vCartBox(2) = New FunctionsCoord.CartMeters(vMeterDistance * Math.Cos(vAzimuth), vMeterDistance * Math.Sin(vAzimuth), 0)
                        'Sud-Ovest
                        vEndPoint = New FunctionsCoord.GeoCoordRad(Functions.DegToRad(CDbl(App.gIndexedMaps.indexedMapCollection(i).metadata.bounds.minlon)), Functions.DegToRad(CDbl(App.gIndexedMaps.indexedMapCollection(i).metadata.bounds.minlat)), 0)
                        vMeterDistance = Functions.OrthodromicDistance(vStartPoint, vEndPoint, vDatum)
                        vAzimuth = Functions.ComputeAzimuth(vStartPoint, vEndPoint, vDatum)
                        vCartBox(3) = New FunctionsCoord.CartMeters(vMeterDistance * Math.Cos(vAzimuth), vMeterDistance * Math.Sin(vAzimuth), 0)
                        vCartBox(4) = New FunctionsCoord.CartMeters(0, 0, 0)

                        If Not IsNothing(vCartBox(0)) And Not IsNothing(vCartBox(1)) _
                            And Not IsNothing(vCartBox(2)) And Not IsNothing(vCartBox(3)) _
                            And Not IsNothing(vCartBox(4)) Then
                            ' The polygon area is divided by App.gAreaScale and rounded to
                            ' area.decimal digits. An area of 2,500,000 with a scale of 1,000,000
                            ' and 2 decimals gives 2.5. A zero or negative result leaves Area as
                            ' DBNull.
                            Dim vArea As Double = Math.Round(Cartography.Functions2D.ComputePolygonArea(vCartBox) / App.gAreaScale, App.gPreferences.area.decimal)
                            If vArea > 0 Then row("Area") = vArea
                        End If

                        Me.Dataset11.Maps.Rows.Add(row)
                    End If

                Next

            End If

            Me.Dataset11.Maps.EndLoadData()
            Me.Dataset11.EnforceConstraints = True
            ' Marks all loaded rows as Unchanged, so none of them count as pending additions.
            Me.Dataset11.Maps.AcceptChanges()

            'aggiungo nella gridview
            grdMaps.DataSource = MapsBindingSource
            ' Item(0, 0) exists only when there is at least one row, so the first cell is selected
            ' only in that case.
            If grdMaps.RowCount > 0 Then
                grdMaps.CurrentCell = grdMaps.Item(0, 0)
            End If
            grdMaps.Focus()

        Catch ex As Exception
            App.FatalError(New ErrorMessage(ex))
        Finally
            Me.Cursor = Cursors.Default
        End Try
    End Sub

    ''' <summary>
    ''' Restores the designer layout captured under "Factory" in Form_Load. The next Form_Closing
    ''' saves it as the user layout.
    ''' </summary>
    Private Sub DefaultGridLayoutToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles DefaultGridLayoutToolStripMenuItem.Click
        Try
            'carico layout grid
            Me.grdMaps.LoadLayout("Factory")

        Catch ex As Exception
            App.FatalError(New ErrorMessage(ex))
        End Try
    End Sub

    Private Sub GridPrintToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles GridPrintToolStripMenuItem.Click
        Try
            'stampo dati
            Me.grdMaps.Print()
        Catch ex As Exception
            App.FatalError(New ErrorMessage(ex))
        End Try
    End Sub

    Private Sub GridExportToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles GridExportToolStripMenuItem.Click
        Try
            ' Export returns the path it wrote, or an empty string when nothing was written; in
            ' that case the method stops without asking.
            Dim FileName = Me.grdMaps.Export()
            If FileName = "" Then Exit Sub
            If MessageBox.Show(My.Resources.Messages.OpenFile, Me.Text, MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button1) = Windows.Forms.DialogResult.Yes Then

                'lancio il processo
                Using myProcess = New Process()
                    myProcess.StartInfo.FileName = FileName
                    myProcess.StartInfo.UseShellExecute = True
                    myProcess.StartInfo.CreateNoWindow = False
                    Try
                        myProcess.Start()
                    Catch ex As Exception
                        MessageBox.Show(My.Resources.Messages.ErrorOpeningFile.Replace("{0}", myProcess.StartInfo.FileName), Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
                        Exit Sub
                    End Try
                End Using
            End If

        Catch ex As Exception
            App.FatalError(New ErrorMessage(ex))
        End Try
    End Sub

    ''' <summary>
    ''' One handler for both combos and both text boxes, so any change reapplies the filter at once.
    ''' </summary>
    Private Sub cboColumn1_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cboColumn1.SelectedIndexChanged, txtFilter1.TextChanged, cboColumn2.SelectedIndexChanged, txtFilter2.TextChanged
        Try
            Filter()
        Catch ex As Exception
            App.FatalError(New ErrorMessage(ex))
        End Try
    End Sub

    ''' <summary>
    ''' Rebuilds the BindingSource row filter from scratch. Each chosen header text is mapped back
    ''' to its DataPropertyName, and every non-empty text box adds a substring test. Convert to
    ''' System.String lets numeric and date columns be matched as text. Choosing Name and typing
    ''' "alp" gives "convert([Name], 'System.String') like '*alp*'".
    ''' </summary>
    Private Sub Filter()
        Try
            Dim column1PropertyName As String = ""
            Dim column2PropertyName As String = ""

            For Each col As DataGridViewColumn In grdMaps.Columns
                If col.HeaderText = cboColumn1.Text Then column1PropertyName = col.DataPropertyName
                If col.HeaderText = cboColumn2.Text Then column2PropertyName = col.DataPropertyName
            Next

            ' The old filter is removed first, so the conditions below never get appended to a
            ' stale filter.
            MapsBindingSource.RemoveFilter()
            If column1PropertyName <> "" And txtFilter1.Text <> "" Then MapsBindingSource.Filter = "convert([" & column1PropertyName & "], 'System.String') like '*" & EscapeLikeValue(txtFilter1.Text) & "*'"
            If column2PropertyName <> "" And txtFilter2.Text <> "" Then
                ' When the first condition is set, the second is joined to it with AND; otherwise
                ' it becomes the whole filter.
                If Not IsNothing(MapsBindingSource.Filter) AndAlso MapsBindingSource.Filter <> "" Then MapsBindingSource.Filter += " AND convert([" & column2PropertyName & "], 'System.String') like '*" & EscapeLikeValue(txtFilter2.Text) & "*'" _
                    Else MapsBindingSource.Filter = "convert([" & column2PropertyName & "], 'System.String') like '*" & EscapeLikeValue(txtFilter2.Text) & "*'"
            End If

        Catch ex As Exception
            App.FatalError(New ErrorMessage(ex))
        End Try
    End Sub

    ''' <summary>
    ''' Makes user text literal inside the LIKE pattern of a DataColumn expression. The wildcards *
    ''' and %, and the brackets themselves, are wrapped in brackets, and a single quote is doubled
    ''' so it stays inside the quoted literal. So "50%a'b" becomes "50[%]a''b".
    ''' </summary>
    Private Function EscapeLikeValue(ByVal value As String) As String
        Dim sb As New System.Text.StringBuilder
        For Each c As Char In value
            Select Case c
                Case "["c, "]"c, "*"c, "%"c
                    sb.Append("[").Append(c).Append("]")
                Case "'"c
                    sb.Append("''")
                Case Else
                    sb.Append(c)
            End Select
        Next
        Return sb.ToString
    End Function

End Class
