' Lists the indexed GPX files in a grid and lets the user open one or several of them in the main
' window. Form_Load restores the saved layouts, then CaricaDati fills Dataset11.Gpxs from
' App.gIndexedGpxs, keeping only files that overlap the open map or contain a given coordinate. It
' then attaches the grid event handlers and fills two column pickers, which drive a text filter on
' GpxsBindingSource. The fields mMap and mGeoCoordRad must be set before the form loads, because
' Form_Load and CaricaDati read them to choose the filter and the controls to show. Opening always
' passes file paths to frmMdi.LoadGpxData and then frmMdi.OpenMapOnLoad, and each Sub sends
' exceptions to FatalError and then ends the program.
Imports WeifenLuo.WinFormsUI.Docking
Imports Cartography
Imports WinForm
Imports Functions = Cartography.Functions
Imports System.ComponentModel
Imports astronomy

Friend Class frmMdiGpxsList

#Region "Dichiarazioni"

    'mMap contiene i dati della mappa aperta, viene passato in caso di apertura 
    'contestuale di mappa e gpx
    Friend mMap As Cartography.XsdMap.map
    ''' <summary>
    ''' Coordinate in radians. It is used only when mMap is Nothing: CaricaDati then keeps only
    ''' files whose bounding box contains it. When both fields are Nothing, every indexed file is
    ''' listed.
    ''' </summary>
    Friend mGeoCoordRad As FunctionsCoord.GeoCoordRad

#End Region

#Region "New"
    Public Sub New()
        InitializeComponent()
        ' Scaling and theming run after InitializeComponent, so the controls they adjust already
        ' exist.
        FunctionsResolution.ResizeFormResolution(Me, 100)
        FunctionsTheme.LoadTheme(Me, App.gPreferences.general.theme)
    End Sub
#End Region

#Region "Form1_Load"
    Private Sub Form_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) _
        Handles MyBase.Load
        Try
            FunctionsFrm.LoadLayout(Me, "")
            ' The sort is set before CaricaDati binds the grid, so rows appear ordered by full
            ' path as soon as the binding source is attached.
            GpxsBindingSource.Sort = "GpxFilename"

            ' The "Factory" layout is saved before the user layout ("") is loaded, so what is
            ' stored under "Factory" is the designer arrangement, which the context menu item
            ' reloads later.
            grdGpxs.SaveLayout("Factory")
            grdGpxs.LoadLayout("")

            ' The Visible checkbox column and the open-visible button are only shown when a map
            ' was passed in, because only then does CaricaDati filter by map overlap.
            If IsNothing(mMap) Then
                grdGpxs.Columns(VisibleDataGridViewCheckBoxColumn.Name).Visible = False
                cmdOpenVisibleData.Visible = False
            Else
                grdGpxs.Columns(VisibleDataGridViewCheckBoxColumn.Name).Visible = True
                cmdOpenVisibleData.Visible = True
            End If

            ' Order matters: data is loaded before handlers are attached, so filling the table
            ' does not run the grid handlers. CaricaColumns comes last because it skips columns
            ' hidden by the branch above.
            CaricaDati()
            AddHandlersDataGridView(grdGpxs)
            CaricaColumns()

        Catch ex As Exception
            FatalError(New ErrorMessage(ex))
            End
        End Try
    End Sub

    ''' <summary>
    ''' Both pickers list only data-bound text columns that are visible, so the Visible checkbox
    ''' column and hidden columns can never be chosen as filter targets. Filename and file format
    ''' are then chosen as defaults by their header text.
    ''' </summary>
    Private Sub CaricaColumns()
        Try

            For Each dgc As DataGridViewColumn In grdGpxs.Columns
                If dgc.DataPropertyName <> "" And dgc.Visible Then
                    If TypeOf dgc Is DataGridViewTextBoxColumn Then
                        cboColumn1.Items.Add(dgc.HeaderText)
                        cboColumn2.Items.Add(dgc.HeaderText)
                    End If
                End If
            Next

            cboColumn1.Text = grdGpxs.Columns(GpxFilenameDataGridViewTextBoxColumn.Name).HeaderText
            cboColumn2.Text = grdGpxs.Columns(GpxFileFormatDataGridViewTextBoxColumn.Name).HeaderText

        Catch ex As Exception
            FatalError(New ErrorMessage(ex))
            End
        End Try
    End Sub
#End Region

#Region "Close"
    Private Sub Form_Closing(ByVal sender As Object, ByVal e As CancelEventArgs) _
        Handles MyBase.Closing
        Try
            ' Layouts are saved under the same empty key that Form_Load reads, so the next opening
            ' restores the size, position and columns from this session.
            FunctionsFrm.SaveLayout(Me, "")
            grdGpxs.SaveLayout("")
        Catch ex As Exception
            FatalError(New ErrorMessage(ex))
            End
        End Try
    End Sub

    Private Sub cmdClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdClose.Click
        Try
            ' Closing raises Form_Closing, which saves the layouts.
            Me.Close()
        Catch ex As Exception
            FatalError(New ErrorMessage(ex))
            End
        End Try
    End Sub
#End Region

#Region "Apri"
    ' ******************************************************************
    ' Apri Dati
    ' ******************************************************************
    Private Sub cmdOpenVisibleData_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdOpenVisibleData.Click
        Try
            ' Collects GpxFilename from every table row whose Visible flag is true, growing the
            ' array by one each time. It reads Dataset11.Gpxs directly, not the grid, so rows
            ' hidden by the text filter are still opened. For example, flags true, false, true
            ' give two paths and UBound 1. With no checked row the array stays Nothing, which
            ' selects the warning below.
            Dim mFile As String() = Nothing

            For Each dr As DataRow In Dataset11.Gpxs.Rows
                If CBool(dr("Visible")) Then
                    If IsNothing(mFile) Then
                        ReDim mFile(0)
                        mFile(0) = dr("GpxFilename").ToString
                    Else
                        Dim x As Integer = UBound(mFile) + 1
                        ReDim Preserve mFile(x)
                        mFile(x) = dr("GpxFilename").ToString
                    End If
                End If
            Next

            If IsNothing(mFile) Then
                MessageBox.Show(My.Resources.Messages.NoVisibleFile, Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Else
                ' Same sequence as the double-click handler: load the paths first, then ask the
                ' main form to open the map for GPX data.
                frmMdi.LoadGpxData(mFile, -1)

                frmMdi.OpenMapOnLoad(App.OperazioneType.OpenMapOnLoadGpx)
            End If
        Catch ex As Exception
            FatalError(New ErrorMessage(ex))
            End
        End Try
    End Sub
#End Region

#Region "GridValidate"
    Private Sub DataGridViewCellValidating(ByVal sender As Object, ByVal e As DataGridViewCellValidatingEventArgs)
        ' Error text is cleared first so a stale marker disappears even when one of the early
        ' exits below is taken. Validation stops for clean rows, for values equal to the stored
        ' one and for empty input. The IsNothing guard keeps ToString from being called on a
        ' missing cell value.
        Try
            Dim grd As DataGridViewPlus = CType(sender, DataGridViewPlus)
            grd.Rows(e.RowIndex).ErrorText = String.Empty
            If Not grd.IsCurrentRowDirty Then Exit Sub

            If Not IsNothing(grd.Rows(e.RowIndex).Cells(e.ColumnIndex).Value) AndAlso e.FormattedValue.ToString = grd.Rows(e.RowIndex).Cells(e.ColumnIndex).Value.ToString Then Exit Sub
            If String.IsNullOrEmpty(e.FormattedValue.ToString) Then Exit Sub

            If grd.Name = grdGpxs.Name Then
                Dim mColumnName As String = grd.Columns(e.ColumnIndex).Name
            End If

        Catch ex As Exception
            FatalError(New ErrorMessage(ex))
            End
        End Try
    End Sub

    Private Sub DataGridViewCellValidated(ByVal sender As Object, ByVal e As DataGridViewCellEventArgs)
        Try
            Dim grd As DataGridViewPlus = CType(sender, DataGridViewPlus)

            If grd.Name = grdGpxs.Name Then
                Dim mColumnName As String = grd.Columns(e.ColumnIndex).Name

            End If

        Catch ex As Exception
            FatalError(New ErrorMessage(ex))
            End
        End Try
    End Sub

    Private Sub DataGridViewRowValidating(ByVal sender As Object, ByVal e As DataGridViewCellCancelEventArgs)
        Try
            ' Row and cell error texts are all reset before any test, so markers from a previous
            ' attempt never survive a new validation. Rows that are unchanged, or whose first cell
            ' is empty, are left without further checks.
            Dim grd As DataGridViewPlus = CType(sender, DataGridViewPlus)
            grd.Rows(e.RowIndex).ErrorText = String.Empty
            Dim i As Integer
            For i = 0 To grd.Rows(e.RowIndex).Cells.Count - 1
                grd.Rows(e.RowIndex).Cells(i).ErrorText = String.Empty
            Next
            If Not grd.IsCurrentRowDirty Then Exit Sub
            If IsNothing(grd.CurrentRow.Cells(0).Value) Then Exit Sub


            If grd.Name = grdGpxs.Name Then

            End If

            If e.Cancel Then Exit Sub

            ' The current DataRowView comes from the grid's binding context. Its IsNew is true for
            ' a row the user has started but not yet committed to the table.
            Dim drv As DataRowView = CType(grd.BindingContext.Item(grd.DataSource, grd.DataMember).Current, DataRowView)
            If drv.IsNew Then
                If grd.Name = grdGpxs.Name Then

                End If
            End If

            If e.Cancel Then Exit Sub

            If grd.Name = grdGpxs.Name Then


            End If
        Catch ex As Exception
            FatalError(New ErrorMessage(ex))
            End
        End Try
    End Sub

    Private Sub DataGridViewUserAddedRow(ByVal sender As Object, ByVal e As DataGridViewRowEventArgs)
        Try
            Dim grd As DataGridViewPlus = CType(sender, DataGridViewPlus)

            ' When the user types into the placeholder row, a new placeholder is appended at the
            ' end, so the added row is second last. For example, 5 data rows plus the placeholder
            ' become 7 rows, and the added row sits at index 5.
            Dim row As DataGridViewRow = grd.Rows(grd.Rows.Count - 2)

            If grd.Name = grdGpxs.Name Then

            End If
        Catch ex As Exception
            FatalError(New ErrorMessage(ex))
            End
        End Try
    End Sub

    Private Sub DataGridViewUserDeletingRow(ByVal sender As Object, ByVal e As DataGridViewRowCancelEventArgs)
        Try
            Dim grd As DataGridViewPlus = CType(sender, DataGridViewPlus)
            If grd.Name = grdGpxs.Name Then

            End If
            If e.Cancel Then Exit Sub

        Catch ex As Exception
            FatalError(New ErrorMessage(ex))
            End
        End Try
    End Sub

    Private Sub DataGridViewUserDeletedRow(ByVal sender As Object, ByVal e As DataGridViewRowEventArgs)
        Try
            Dim grd As DataGridViewPlus = CType(sender, DataGridViewPlus)

            If grd.Name = grdGpxs.Name Then

            End If
        Catch ex As Exception
            FatalError(New ErrorMessage(ex))
            End
        End Try
    End Sub
#End Region

#Region "DataGrivView Edit"

    Private Sub DataGridViewCellBeginEdit(ByVal sender As Object, ByVal e As DataGridViewCellCancelEventArgs)
        Try

            Dim grd As DataGridViewPlus = CType(sender, DataGridViewPlus)
            If grd.Name = grdGpxs.Name Then
                Dim mColumnName As String = grd.Columns(e.ColumnIndex).Name

            End If
        Catch ex As Exception
            FatalError(New ErrorMessage(ex))
            End
        End Try
    End Sub

    Private Sub DataGridViewCellEndEdit(ByVal sender As Object, ByVal e As DataGridViewCellEventArgs)
        Try
            Dim grd As DataGridViewPlus = CType(sender, DataGridViewPlus)
            ' Any error mark on the edited cell is removed once editing ends.
            grd.Rows(e.RowIndex).Cells(e.ColumnIndex).ErrorText = String.Empty
            If grd.Name = grdGpxs.Name Then
                Dim mColumnName As String = grd.Columns(e.ColumnIndex).Name
            End If

            If grd.Name = grdGpxs.Name Then
                Dim mColumnName As String = grd.Columns(e.ColumnIndex).Name

            End If


        Catch ex As Exception
            FatalError(New ErrorMessage(ex))
            End
        End Try
    End Sub

    Private Sub DataGridViewCellPainting(ByVal sender As Object, ByVal e As DataGridViewCellPaintingEventArgs)
        Try
            Dim grd As DataGridViewPlus = CType(sender, DataGridViewPlus)
            ' CellPainting also fires for header cells, with index -1, so these bounds checks must
            ' come before any Columns or Rows lookup.
            If e.RowIndex < 0 Or e.ColumnIndex < 0 Then Exit Sub
            If e.RowIndex > grd.Rows.Count - 1 Then Exit Sub
            If e.ColumnIndex > grd.Columns.Count - 1 Then Exit Sub

            If grd.Name = grdGpxs.Name Then
                Dim mColumnName As String = grd.Columns(e.ColumnIndex).Name

            End If
        Catch ex As Exception
            FatalError(New ErrorMessage(ex))
            End
        End Try
    End Sub

    Private Sub DataGridViewCellMouseClick(ByVal sender As Object, ByVal e As DataGridViewCellMouseEventArgs)
        Try
            Dim grd As DataGridViewPlus = CType(sender, DataGridViewPlus)
            If e.RowIndex < 0 Or e.ColumnIndex < 0 Then Exit Sub
            If e.RowIndex > grd.Rows.Count - 1 Then Exit Sub
            If e.ColumnIndex > grd.Columns.Count - 1 Then Exit Sub
            ' Clicks on a read-only grid, column or cell are ignored. Because Or evaluates all
            ' three operands, the row and cell lookup always runs, and it relies on the range
            ' checks above.
            If grd.ReadOnly Or grd.Columns(e.ColumnIndex).ReadOnly Or grd.Rows(e.RowIndex).Cells(e.ColumnIndex).ReadOnly Then Exit Sub

            If grd.Name = grdGpxs.Name Then
                Dim mColumnName As String = grd.Columns(e.ColumnIndex).Name

            End If

        Catch ex As Exception
            FatalError(New ErrorMessage(ex))
            End
        End Try
    End Sub

    Private Sub DataGridViewCellMouseDoubleClick(ByVal sender As Object, ByVal e As DataGridViewCellMouseEventArgs)
        Try
            Dim grd As DataGridViewPlus = CType(sender, DataGridViewPlus)
            ' An Exit Sub inside Try still runs the Finally block, so a double-click on a header
            ' refreshes the main form and resets the cursor without opening anything.
            If e.RowIndex < 0 Or e.ColumnIndex < 0 Then Exit Sub
            If e.RowIndex > grd.Rows.Count - 1 Then Exit Sub
            If e.ColumnIndex > grd.Columns.Count - 1 Then Exit Sub

            Cursor = Cursors.WaitCursor

            ' A one-element array is built because LoadGpxData takes an array of paths; only the
            ' double-clicked row's file is opened.
            Dim mFile(0) As String
            mFile(0) = CStr(grd.Item(GpxFilenameDataGridViewTextBoxColumn.Name, e.RowIndex).Value)

            Call frmMdi.LoadGpxData(mFile, -1)

            Call frmMdi.OpenMapOnLoad(App.OperazioneType.OpenMapOnLoadGpx)

        Catch ex As Exception
            FatalError(New ErrorMessage(ex))
            End
        Finally
            ' Runs after every exit from the Try, so the status bar, the menu, the map forms and
            ' the file manager are refreshed and the wait cursor is cleared.
            Call frmMdi.StatusBarGpx()
            Call frmMdi.SetMenuMdi(True)
            Call frmMdi.DrawMapForms(False, False, False, False, True, False, False, Nothing)
            frmMdi.RefreshFileManager()
            Cursor = Cursors.Default
        End Try
    End Sub

#End Region

#Region "Private"

    ''' <summary>
    ''' AddHandler is used because the grid arrives as a parameter. Form_Load calls this once;
    ''' calling it again would attach every handler a second time, and each event would then run
    ''' twice.
    ''' </summary>
    Private Sub AddHandlersDataGridView(ByVal grd As DataGridViewPlus)
        Try
            AddHandler grd.CellValidating, AddressOf DataGridViewCellValidating
            AddHandler grd.CellValidated, AddressOf DataGridViewCellValidated
            AddHandler grd.RowValidating, AddressOf DataGridViewRowValidating
            AddHandler grd.UserAddedRow, AddressOf DataGridViewUserAddedRow
            AddHandler grd.UserDeletingRow, AddressOf DataGridViewUserDeletingRow
            AddHandler grd.UserDeletedRow, AddressOf DataGridViewUserDeletedRow
            AddHandler grd.CellBeginEdit, AddressOf DataGridViewCellBeginEdit
            AddHandler grd.CellEndEdit, AddressOf DataGridViewCellEndEdit
            AddHandler grd.CellPainting, AddressOf DataGridViewCellPainting
            AddHandler grd.CellMouseClick, AddressOf DataGridViewCellMouseClick
            AddHandler grd.CellMouseDoubleClick, AddressOf DataGridViewCellMouseDoubleClick
        Catch ex As Exception
            FatalError(New ErrorMessage(ex))
            End
        End Try
    End Sub

#End Region

#Region "Dati"

    ' ******************************************************************
    ' Carica Dati object nel datagridview
    ' ******************************************************************
    Sub CaricaDati()
        ' Rebuilds the table in one of three modes. With a map, files are kept when their bounding
        ' box overlaps the map box, in degrees. Without a map but with mGeoCoordRad, files are
        ' kept when their box contains that point, in radians. With neither, every indexed file is
        ' kept. The grid is then rebound and its first cell selected.
        Try
            Cursor = Cursors.WaitCursor

            ' The grid is detached while the table is rebuilt, so it does not react to each added
            ' row; it is reattached once loading ends.
            grdGpxs.DataSource = Nothing

            Dataset11.Clear()
            ' Constraints are off and BeginLoadData is active during the fill. Turning constraints
            ' back on afterwards throws if a loaded row breaks one, and that exception reaches
            ' FatalError.
            Dataset11.EnforceConstraints = False

            'Gpxs
            Dim drgpx As DataRow

            With Dataset11.Gpxs
                .BeginLoadData()

                ' With no index loaded, the table stays empty, but the grid is still rebound and
                ' focused.
                If Not IsNothing(App.gIndexedGpxs) Then

                    Dim i As Integer

                    For i = 0 To App.gIndexedGpxs.indexedGpxCollection.Count - 1
                        ' Each file starts hidden, so in map mode a file that fails every overlap
                        ' test gets no row.
                        Dim visible As Boolean = False

                        If IsNothing(mMap) Then
                            visible = True
                            If Not IsNothing(mGeoCoordRad) Then

                                ' Bounds are stored in degrees and converted with DegToRad before
                                ' comparing to the radian coordinate. A point on an edge is kept,
                                ' since only strictly outside values clear the flag. For example,
                                ' a point at 45° with bounds 44°..46° is kept, and a point at 47°
                                ' is dropped.
                                If mGeoCoordRad.Latitude < Functions.DegToRad(CDbl(App.gIndexedGpxs.indexedGpxCollection(i).metadata.bounds.minlat)) Then visible = False
                                If mGeoCoordRad.Latitude > Functions.DegToRad(CDbl(App.gIndexedGpxs.indexedGpxCollection(i).metadata.bounds.maxlat)) Then visible = False

                                If mGeoCoordRad.Longitude < Functions.DegToRad(CDbl(App.gIndexedGpxs.indexedGpxCollection(i).metadata.bounds.minlon)) Then visible = False
                                If mGeoCoordRad.Longitude > Functions.DegToRad(CDbl(App.gIndexedGpxs.indexedGpxCollection(i).metadata.bounds.maxlon)) Then visible = False
                            End If
                        Else
                            ' Both boxes are in degrees here. The first four tests keep the file
                            ' when a corner of its box lies inside the map box. The last four keep
                            ' it when a corner of the map box lies inside the file box. The final
                            ' test keeps it when the two boxes overlap in both longitude and latitude.
                            If App.gIndexedGpxs.indexedGpxCollection(i).metadata.bounds.minlon >= mMap.metadata.bounds.minlon And App.gIndexedGpxs.indexedGpxCollection(i).metadata.bounds.minlon <= mMap.metadata.bounds.maxlon And
                               App.gIndexedGpxs.indexedGpxCollection(i).metadata.bounds.minlat >= mMap.metadata.bounds.minlat And App.gIndexedGpxs.indexedGpxCollection(i).metadata.bounds.minlat <= mMap.metadata.bounds.maxlat Then
                                visible = True
                            ElseIf App.gIndexedGpxs.indexedGpxCollection(i).metadata.bounds.maxlon >= mMap.metadata.bounds.minlon And App.gIndexedGpxs.indexedGpxCollection(i).metadata.bounds.maxlon <= mMap.metadata.bounds.maxlon And
                               App.gIndexedGpxs.indexedGpxCollection(i).metadata.bounds.minlat >= mMap.metadata.bounds.minlat And App.gIndexedGpxs.indexedGpxCollection(i).metadata.bounds.minlat <= mMap.metadata.bounds.maxlat Then
                                visible = True
                            ElseIf App.gIndexedGpxs.indexedGpxCollection(i).metadata.bounds.maxlon >= mMap.metadata.bounds.minlon And App.gIndexedGpxs.indexedGpxCollection(i).metadata.bounds.maxlon <= mMap.metadata.bounds.maxlon And
                               App.gIndexedGpxs.indexedGpxCollection(i).metadata.bounds.maxlat >= mMap.metadata.bounds.minlat And App.gIndexedGpxs.indexedGpxCollection(i).metadata.bounds.maxlat <= mMap.metadata.bounds.maxlat Then
                                visible = True
                            ElseIf App.gIndexedGpxs.indexedGpxCollection(i).metadata.bounds.minlon >= mMap.metadata.bounds.minlon And App.gIndexedGpxs.indexedGpxCollection(i).metadata.bounds.minlon <= mMap.metadata.bounds.maxlon And
                               App.gIndexedGpxs.indexedGpxCollection(i).metadata.bounds.maxlat >= mMap.metadata.bounds.minlat And App.gIndexedGpxs.indexedGpxCollection(i).metadata.bounds.maxlat <= mMap.metadata.bounds.maxlat Then
                                visible = True


                            ElseIf mMap.metadata.bounds.minlon >= App.gIndexedGpxs.indexedGpxCollection(i).metadata.bounds.minlon And mMap.metadata.bounds.minlon <= App.gIndexedGpxs.indexedGpxCollection(i).metadata.bounds.maxlon And
                               mMap.metadata.bounds.minlat >= App.gIndexedGpxs.indexedGpxCollection(i).metadata.bounds.minlat And mMap.metadata.bounds.minlat <= App.gIndexedGpxs.indexedGpxCollection(i).metadata.bounds.maxlat Then
                                visible = True
                            ElseIf mMap.metadata.bounds.maxlon >= App.gIndexedGpxs.indexedGpxCollection(i).metadata.bounds.minlon And mMap.metadata.bounds.maxlon <= App.gIndexedGpxs.indexedGpxCollection(i).metadata.bounds.maxlon And
                               mMap.metadata.bounds.minlat >= App.gIndexedGpxs.indexedGpxCollection(i).metadata.bounds.minlat And mMap.metadata.bounds.minlat <= App.gIndexedGpxs.indexedGpxCollection(i).metadata.bounds.maxlat Then
                                visible = True
                            ElseIf mMap.metadata.bounds.maxlon >= App.gIndexedGpxs.indexedGpxCollection(i).metadata.bounds.minlon And mMap.metadata.bounds.maxlon <= App.gIndexedGpxs.indexedGpxCollection(i).metadata.bounds.maxlon And
                               mMap.metadata.bounds.maxlat >= App.gIndexedGpxs.indexedGpxCollection(i).metadata.bounds.minlat And mMap.metadata.bounds.maxlat <= App.gIndexedGpxs.indexedGpxCollection(i).metadata.bounds.maxlat Then
                                visible = True
                            ElseIf mMap.metadata.bounds.minlon >= App.gIndexedGpxs.indexedGpxCollection(i).metadata.bounds.minlon And mMap.metadata.bounds.minlon <= App.gIndexedGpxs.indexedGpxCollection(i).metadata.bounds.maxlon And
                               mMap.metadata.bounds.maxlat >= App.gIndexedGpxs.indexedGpxCollection(i).metadata.bounds.minlat And mMap.metadata.bounds.maxlat <= App.gIndexedGpxs.indexedGpxCollection(i).metadata.bounds.maxlat Then
                                visible = True
                            ElseIf App.gIndexedGpxs.indexedGpxCollection(i).metadata.bounds.minlon <= mMap.metadata.bounds.maxlon And App.gIndexedGpxs.indexedGpxCollection(i).metadata.bounds.maxlon >= mMap.metadata.bounds.minlon And
                               App.gIndexedGpxs.indexedGpxCollection(i).metadata.bounds.minlat <= mMap.metadata.bounds.maxlat And App.gIndexedGpxs.indexedGpxCollection(i).metadata.bounds.maxlat >= mMap.metadata.bounds.minlat Then
                                ' Catches a crossing overlap where no corner lies inside the other
                                ' box. For example, file longitude 10..12 and latitude 45..46,
                                ' with map longitude 11..11.5 and latitude 40..50: all four
                                ' comparisons hold, so the file is kept.
                                visible = True

                            End If
                        End If

                        ' Only files that pass get a row, so every row starts with Visible
                        ' checked; the user can clear the box before using the open-visible
                        ' button.
                        If visible Then

                            drgpx = Dataset11.Gpxs.NewRow
                            ' FileInfo.Name strips the directory, turning folder\trip.gpx into
                            ' trip.gpx. A path FileInfo rejects throws and ends in FatalError.
                            drgpx("GpxFilenameOnly") = New System.IO.FileInfo(App.gIndexedGpxs.indexedGpxCollection(i).gpxFilename).Name
                            drgpx("GpxFilename") = App.gIndexedGpxs.indexedGpxCollection(i).gpxFilename
                            drgpx("GpxFileFormat") = App.gIndexedGpxs.indexedGpxCollection(i).gpxFileFormat
                            drgpx("GpxFileDate") = App.gIndexedGpxs.indexedGpxCollection(i).gpxFileDate


                            drgpx("Visible") = visible
                            drgpx("NumWpt") = App.gIndexedGpxs.indexedGpxCollection(i).numWpt
                            drgpx("NumRte") = App.gIndexedGpxs.indexedGpxCollection(i).numRte
                            drgpx("NumTrk") = App.gIndexedGpxs.indexedGpxCollection(i).numTrk

                            ' Rounding to the preferred number of decimals only affects the
                            ' displayed values; the filter tests above use the unrounded bounds.
                            ' Math.Round rounds midpoints to even by default, so 45.1234567 with 3
                            ' decimals shows 45.123.
                            drgpx("MinLat") = Math.Round(App.gIndexedGpxs.indexedGpxCollection(i).metadata.bounds.minlat, App.gPreferences.general.viewDecimalDeg)
                            drgpx("MinLon") = Math.Round(App.gIndexedGpxs.indexedGpxCollection(i).metadata.bounds.minlon, App.gPreferences.general.viewDecimalDeg)
                            drgpx("MaxLat") = Math.Round(App.gIndexedGpxs.indexedGpxCollection(i).metadata.bounds.maxlat, App.gPreferences.general.viewDecimalDeg)
                            drgpx("MaxLon") = Math.Round(App.gIndexedGpxs.indexedGpxCollection(i).metadata.bounds.maxlon, App.gPreferences.general.viewDecimalDeg)

                            Dataset11.Gpxs.Rows.Add(drgpx)
                        End If
                    Next

                End If

                .EndLoadData()
            End With

            Dataset11.EnforceConstraints = True

            ' AcceptChanges turns the freshly added rows from Added to Unchanged, so the loaded
            ' data does not count as pending edits.
            Dataset11.Gpxs.AcceptChanges()

            grdGpxs.DataSource = GpxsBindingSource

            ' CurrentCell is only set when rows exist, because Item(0, 0) would throw on an empty
            ' grid.
            If grdGpxs.RowCount > 0 Then
                grdGpxs.CurrentCell = grdGpxs.Item(0, 0)
            End If

            grdGpxs.Focus()

        Catch ex As Exception
            FatalError(New ErrorMessage(ex))
            End
        Finally
            Cursor = Cursors.Default
        End Try
    End Sub
#End Region

#Region "ContextMenu"
    Private Sub DefaultGridLayoutToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DefaultGridLayoutToolStripMenuItem.Click
        Try
            ' Restores the designer layout captured under "Factory" in Form_Load.
            grdGpxs.LoadLayout("Factory")

        Catch ex As Exception
            FatalError(New ErrorMessage(ex))
            End
        End Try
    End Sub

    Private Sub GridPrintToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles GridPrintToolStripMenuItem.Click
        Try

            grdGpxs.Print()

        Catch ex As Exception
            FatalError(New ErrorMessage(ex))
            End
        End Try
    End Sub

    Private Sub GridExportToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles GridExportToolStripMenuItem.Click
        Try

            Dim mFileName As String = grdGpxs.Export()

            ' An empty name ends the handler without asking whether to open the file.
            If mFileName = "" Then Exit Sub

            If MessageBox.Show(My.Resources.Messages.OpenFile,
                            Me.Text,
                            MessageBoxButtons.YesNo,
                            MessageBoxIcon.Question,
                            MessageBoxDefaultButton.Button1) = Windows.Forms.DialogResult.Yes Then

                Using newProcess As New Process()
                    newProcess.StartInfo.FileName = mFileName
                    ' Shell execution opens the exported file with the program associated with its
                    ' type. A start failure is caught here and shown with {0} replaced by the
                    ' path, so it does not reach FatalError and end the program.
                    newProcess.StartInfo.UseShellExecute = True
                    newProcess.StartInfo.CreateNoWindow = False
                    Try
                        newProcess.Start()
                    Catch ex As Exception
                        MessageBox.Show(My.Resources.Messages.ErrorOpeningFile.Replace("{0}", newProcess.StartInfo.FileName),
                                       Me.Text,
                                       MessageBoxButtons.OK,
                                       MessageBoxIcon.Error)
                        Exit Sub
                    End Try
                End Using
            End If

        Catch ex As Exception
            FatalError(New ErrorMessage(ex))
            End
        End Try
    End Sub
#End Region

#Region "Filter"
    ''' <summary>
    ''' One handler serves both pickers and both text boxes, so any change to column or text
    ''' rebuilds the whole filter.
    ''' </summary>
    Private Sub cboColumn1_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cboColumn1.SelectedIndexChanged, txtFilter1.TextChanged, cboColumn2.SelectedIndexChanged, txtFilter2.TextChanged
        Try
            Call Filter()
        Catch ex As Exception
            FatalError(New ErrorMessage(ex))
            End
        End Try
    End Sub

    ''' <summary>
    ''' Selected header texts are mapped back to their DataPropertyName. With repeated header text,
    ''' the last matching column wins. An unmatched header or an empty text box drops that
    ''' condition. Values are converted to strings, so numeric and date columns match as text. For
    ''' example, the filename column with text trip gives convert([GpxFilename], 'System.String')
    ''' like '*trip*'.
    ''' </summary>
    Private Sub Filter()
        Try
            Dim mColumnName1 As String = ""
            Dim mColumnName2 As String = ""

            For Each dc As DataGridViewColumn In grdGpxs.Columns
                If dc.HeaderText = cboColumn1.Text Then mColumnName1 = dc.DataPropertyName
                If dc.HeaderText = cboColumn2.Text Then mColumnName2 = dc.DataPropertyName
            Next

            ' The old filter is removed first, so clearing both text boxes shows every row again.
            GpxsBindingSource.RemoveFilter()

            If mColumnName1 <> "" And txtFilter1.Text <> "" Then
                GpxsBindingSource.Filter = "convert([" & mColumnName1 & "], 'System.String') like '*" & EscapeLikeValue(txtFilter1.Text) & "*'"
            End If

            If mColumnName2 <> "" And txtFilter2.Text <> "" Then
                ' The second condition is joined with AND only when the first produced a filter;
                ' otherwise it becomes the whole filter.
                If Not IsNothing(GpxsBindingSource.Filter) AndAlso GpxsBindingSource.Filter <> "" Then
                    GpxsBindingSource.Filter = GpxsBindingSource.Filter & " AND convert([" & mColumnName2 & "], 'System.String') like '*" & EscapeLikeValue(txtFilter2.Text) & "*'"
                Else
                    GpxsBindingSource.Filter = "convert([" & mColumnName2 & "], 'System.String') like '*" & EscapeLikeValue(txtFilter2.Text) & "*'"
                End If
            End If
        Catch ex As Exception
            FatalError(New ErrorMessage(ex))
            End
        End Try
    End Sub

    ''' <summary>
    ''' Makes user text literal inside a LIKE pattern. The wildcards * and %, and both brackets, are
    ''' wrapped in brackets. A single quote is doubled so it cannot end the quoted literal. For
    ''' example, 50%a'b becomes 50[%]a''b.
    ''' </summary>
    Private Function EscapeLikeValue(ByVal value As String) As String
        Dim sb As New System.Text.StringBuilder()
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
        Return sb.ToString()
    End Function
#End Region

End Class
