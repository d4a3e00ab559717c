' Lists the indexed GPX files in a docked grid, marks as visible each file whose bounding box
' overlaps the map held in mMap, and sends either one double-clicked file or every visible file to
' frmMdi.LoadGpxData. On load the form restores its saved layout and snapshots the grid's designer
' layout as "Factory". It then fills Dataset11.Gpxs from gIndexedGpxs in CaricaDati, attaches the
' grid handlers, and fills the two column combos that drive Filter. The two text filters are
' joined with AND into the binding source's filter string after passing through EscapeLikeValue.
' Each handler sends unexpected exceptions to FatalError and then stops the program with End, and
' both layouts are written back when the form closes.
Imports System.ComponentModel
Imports WinForm

Namespace OkMap
Friend Class frmMapGpxsList
    Inherits WeifenLuo.WinFormsUI.Docking.DockContent
    ''' <summary>
    ''' When this is Nothing, CaricaDati marks every file visible and Form_Load hides the Visible
    ''' column and the open-visible button. It has to be assigned before the form loads, because
    ''' Form_Load and CaricaDati read it then.
    ''' </summary>
    Friend mMap As Cartography.XsdMap.map

    ''' <summary>
    ''' The order of the steps matters. The designer layout is saved as "Factory" before the user's
    ''' saved layout is applied, and the Visible column is shown or hidden after that layout so a
    ''' saved setting can't override it. CaricaDati fills the grid before the handlers are attached,
    ''' so none of them run during the first fill. CaricaColumns runs last because it reads which
    ''' columns are visible.
    ''' </summary>
    Private Sub Form_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try

            ' Reads back the form layout that Form_Closing stores under the same empty key.
            LoadLayout(Me, "")

            ' Rows are ordered by file name, whatever the order of gIndexedGpxs.
            GpxsBindingSource.Sort = "GpxFilename"

            ' Taking this snapshot before LoadLayout("") keeps the designer column layout under
            ' "Factory", which DefaultGridLayoutToolStripMenuItem_Click restores later. Taken
            ' after the load, the snapshot would hold the user's layout instead.
            grdGpxs.SaveLayout("Factory")
            grdGpxs.LoadLayout("")

            If IsNothing(mMap) Then
                grdGpxs.Columns(VisibleDataGridViewCheckBoxColumn.Name).Visible = False
                cmdOpenVisibleData.Visible = False
            Else
                grdGpxs.Columns(VisibleDataGridViewCheckBoxColumn.Name).Visible = True
                cmdOpenVisibleData.Visible = True
            End If

            CaricaDati()

            AddHandlersDataGridView(grdGpxs)

            CaricaColumns()

        Catch ex As Exception
            ' FatalError reports the exception, and End then stops the whole program at once.
            ' Every handler in this form uses the same pattern.
            Dim ofErr As New ErrorMessage(ex)
            FatalError(ofErr)
            End
        End Try
    End Sub

    ''' <summary>
    ''' Fills both column combos with the header texts of the columns that can be searched as text.
    ''' Filter later maps the chosen header back to a data property.
    ''' </summary>
    Private Sub CaricaColumns()
        Try
            For Each col As DataGridViewColumn In grdGpxs.Columns
                ' Only bound, visible text-box columns are listed, so the check-box Visible column
                ' never appears, and columns hidden by the saved layout are left out.
                If col.DataPropertyName <> "" And col.Visible Then
                    If TypeOf col Is DataGridViewTextBoxColumn Then
                        cboColumn1.Items.Add(col.HeaderText)
                        cboColumn2.Items.Add(col.HeaderText)
                    End If
                End If
            Next
            ' The combos start on the file name and file format columns. Their header texts are
            ' read from the grid, so a header renamed in the designer is still matched.
            cboColumn1.Text = grdGpxs.Columns.Item(Me.GpxFilenameDataGridViewTextBoxColumn.Name).HeaderText
            cboColumn2.Text = grdGpxs.Columns.Item(Me.GpxFileFormatDataGridViewTextBoxColumn.Name).HeaderText

        Catch ex As Exception
            Dim ofErr As New ErrorMessage(ex)
            FatalError(ofErr)
            End
        End Try
    End Sub
    ''' <summary>
    ''' Saves the form layout and the grid layout under the empty key that Form_Load reads the next
    ''' time the form opens.
    ''' </summary>
    Private Sub Form_Closing(ByVal sender As System.Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles MyBase.Closing
        Try

            SaveLayout(Me, "")

            grdGpxs.SaveLayout("")

        Catch ex As Exception
            Dim ofErr As New ErrorMessage(ex)
            FatalError(ofErr)
            End
        End Try
    End Sub

    Private Sub cmdClose_Click(sender As System.Object, e As System.EventArgs) Handles cmdClose.Click
        Try
            ' Closing the form raises Closing, so the layouts are saved on this path as well.
            Me.Close()

        Catch ex As Exception
            Dim ofErr As New ErrorMessage(ex)
            FatalError(ofErr)
            End
        End Try
    End Sub


    ''' <summary>
    ''' Gathers the file name of every row marked Visible and loads all of them in one call, using
    ''' the import mode taken from the preferences.
    ''' </summary>
    Private Sub cmdOpenVisibleData_Click(sender As System.Object, e As System.EventArgs) Handles cmdOpenVisibleData.Click
        Try

            Dim GpxNames As String() = Nothing
            ' The loop walks the table rows, not the filtered binding source, so visible rows
            ' hidden by the text filters are still included.
            For Each r As DataRow In Me.Dataset11.Gpxs.Rows
                If CBool(r.Item("Visible")) Then
                    If IsNothing(GpxNames) Then
                        ' The array grows by one slot for each match. With visible rows a and b,
                        ' the first match gives {a}; for the second, UBound is 0, so indice is 1
                        ' and the array becomes {a, b}.
                        ReDim GpxNames(0)
                        GpxNames(0) = r.Item("GpxFilename").ToString
                    Else
                        Dim indice As Integer = UBound(GpxNames) + 1
                        ReDim Preserve GpxNames(indice)
                        GpxNames(indice) = r.Item("GpxFilename").ToString
                    End If
                End If
            Next
            ' No row is visible, so the user gets a warning and nothing is loaded.
            If IsNothing(GpxNames) Then
                MessageBox.Show(My.Resources.Messages.NoVisibleFile, Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Exit Sub
            End If
            Dim actionGpx As New ImportGpx
            ' Converts the preference value into the matching import option. For any other
            ' preference value, the ImportGpx keeps its default actionGpx.
            Select Case gPreferences.gpx.actionGpx
                Case PreferencesType.ActionGpx.add
                    actionGpx.actionGpx = ActionGpxType.add
                Case PreferencesType.ActionGpx.replace
                    actionGpx.actionGpx = ActionGpxType.replace
                Case PreferencesType.ActionGpx.skip
                    actionGpx.actionGpx = ActionGpxType.skip
            End Select
            ' Waypoints, routes and tracks are all requested, so each whole file is imported.
            actionGpx.wpt = True
            actionGpx.rte = True
            actionGpx.trk = True
            frmMdi.LoadGpxData(GpxNames, actionGpx, -1)

        Catch ex As Exception
            Dim ofErr As New ErrorMessage(ex)
            FatalError(ofErr)
            End
        End Try
    End Sub

    ''' <summary>
    ''' Clears the row's error text and then returns early when there is nothing to check: the row
    ''' isn't dirty, the typed text equals the stored value, or the new text is empty.
    ''' </summary>
    Private Sub DataGridViewCellValidating(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellValidatingEventArgs)
        Try
            Dim grd As DataGridViewPlus = CType(sender, DataGridViewPlus)
            grd.Rows(e.RowIndex).ErrorText = String.Empty

            If Not grd.IsCurrentRowDirty Then Exit Sub
            If Not IsNothing(grd.Rows(e.RowIndex).Cells(e.ColumnIndex).Value) Then
                ' Compares both values as strings, so a cell whose formatted text matches its
                ' stored value counts as unchanged.
                If e.FormattedValue.ToString = grd.Rows(e.RowIndex).Cells(e.ColumnIndex).Value.ToString Then Exit Sub
            End If
            If String.IsNullOrEmpty(e.FormattedValue.ToString) Then Exit Sub

            ' Branches on the grid name so the same handler could serve more than one grid.
            Select Case grd.Name
                Case grdGpxs.Name
                    Dim colName As String = grd.Columns(e.ColumnIndex).Name
                    Select Case colName
                        Case ""
                    End Select
            End Select

        Catch ex As Exception
            Dim ofErr As New ErrorMessage(ex)
            FatalError(ofErr)
            End
        End Try
    End Sub
    Private Sub DataGridViewCellValidated(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs)
        Try
            Dim grd As DataGridViewPlus = CType(sender, DataGridViewPlus)
            Select Case grd.Name
                Case grdGpxs.Name
                    Dim colName As String = grd.Columns(e.ColumnIndex).Name
                    Select Case colName
                        Case ""
                    End Select
            End Select

        Catch ex As Exception
            Dim ofErr As New ErrorMessage(ex)
            FatalError(ofErr)
            End
        End Try
    End Sub
    ''' <summary>
    ''' Clears the error text of the row and of each of its cells before the row is checked again,
    ''' so messages from an earlier check don't remain.
    ''' </summary>
    Private Sub DataGridViewRowValidating(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellCancelEventArgs)
        Try
            Dim grd As DataGridViewPlus = CType(sender, DataGridViewPlus)
            grd.Rows(e.RowIndex).ErrorText = String.Empty
            For Index As Integer = 0 To grd.Rows(e.RowIndex).Cells.Count - 1
                grd.Rows(e.RowIndex).Cells(Index).ErrorText = String.Empty
            Next
            If Not grd.IsCurrentRowDirty Then Exit Sub
            ' A dirty row with an empty first cell is skipped.
            If IsNothing(grd.CurrentRow.Cells(0).Value) Then Exit Sub

            Select Case grd.Name
                Case grdGpxs.Name
            End Select

            If e.Cancel Then Exit Sub
            ' Reads the current DataRowView through the grid's binding context. IsNew is true
            ' while the row is still being added.
            If CType(grd.BindingContext(grd.DataSource, grd.DataMember).Current, DataRowView).IsNew Then
                Select Case grd.Name
                    Case grdGpxs.Name
                End Select
            End If
            If e.Cancel Then Exit Sub

            Select Case grd.Name
                Case grdGpxs.Name
            End Select

        Catch ex As Exception
            Dim ofErr As New ErrorMessage(ex)
            FatalError(ofErr)
            End
        End Try
    End Sub
    Private Sub DataGridViewUserAddedRow(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewRowEventArgs)
        Try
            Dim grd As DataGridViewPlus = CType(sender, DataGridViewPlus)
            ' The last grid row is the placeholder for new rows, so the row just added sits at
            ' Count - 2. For example, with 5 rows it is index 3.
            Dim row As DataGridViewRow = grd.Rows(grd.Rows.Count - 2)
            Select Case grd.Name
                Case grdGpxs.Name
            End Select

        Catch ex As Exception
            Dim ofErr As New ErrorMessage(ex)
            FatalError(ofErr)
            End
        End Try
    End Sub
    Private Sub DataGridViewUserDeletingRow(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewRowCancelEventArgs)
        Try
            Dim grd As DataGridViewPlus = CType(sender, DataGridViewPlus)
            Select Case grd.Name
                Case grdGpxs.Name
            End Select
            If e.Cancel Then Exit Sub

        Catch ex As Exception
            Dim ofErr As New ErrorMessage(ex)
            FatalError(ofErr)
            End
        End Try
    End Sub
    Private Sub DataGridViewCellFormatting(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellFormattingEventArgs)
        Try
            Dim grd As DataGridViewPlus = CType(sender, DataGridViewPlus)
            ' Returns when the bound list is empty, so the cast of Current in the calculation
            ' below never runs without a current item.
            If Not grd.BindingContext(grd.DataSource, grd.DataMember).Count > 0 Then Exit Sub
            ' A negative index points at a header cell, which isn't formatted here.
            If e.RowIndex < 0 Or e.ColumnIndex < 0 Then Exit Sub
            If e.RowIndex > grd.Rows.Count - 1 Then Exit Sub
            If e.ColumnIndex > grd.Columns.Count - 1 Then Exit Sub

            Dim maxValidRows As Integer = Integer.MaxValue
            ' Finds how many leading rows hold committed data. With AllowUserToAddRows and 6 rows,
            ' the placeholder is excluded and the value is 5 (rows 0 to 4). If the current row is
            ' also a dirty new row, one more is excluded and the value is 4. IIf returns an
            ' Object, so CInt converts the 1 or 0.
            If grd.AllowUserToAddRows Then maxValidRows = grd.Rows.Count - 1 - CInt(IIf(grd.IsCurrentRowDirty And CType(grd.BindingContext(grd.DataSource, grd.DataMember).Current, DataRowView).IsNew, 1, 0))
            If e.RowIndex < maxValidRows Then
                Select Case grd.Name
                    Case grdGpxs.Name
                End Select
            Else
                Select Case grd.Name
                    Case grdGpxs.Name
                End Select
            End If

        Catch ex As Exception
            Dim ofErr As New ErrorMessage(ex)
            FatalError(ofErr)
            End
        End Try
    End Sub
    Private Sub DataGridViewCellBeginEdit(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellCancelEventArgs)
        Try
            Dim grd As DataGridViewPlus = CType(sender, DataGridViewPlus)
            Select Case grd.Name
                Case grdGpxs.Name
                    Select Case grd.Columns(e.ColumnIndex).Name
                        Case ""
                    End Select
            End Select

        Catch ex As Exception
            Dim ofErr As New ErrorMessage(ex)
            FatalError(ofErr)
            End
        End Try
    End Sub
    Private Sub DataGridViewCellEndEdit(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs)
        Try
            Dim grd As DataGridViewPlus = CType(sender, DataGridViewPlus)
            ' Removes any error text the validation step left on the cell once editing ends.
            grd.Rows(e.RowIndex).Cells(e.ColumnIndex).ErrorText = String.Empty
            Select Case grd.Name
                Case grdGpxs.Name
                    Dim colName As String = grd.Columns(e.ColumnIndex).Name
                    Select Case colName
                        Case ""
                    End Select
            End Select
            Select Case grd.Name
                Case grdGpxs.Name
                    Dim colName As String = grd.Columns(e.ColumnIndex).Name
                    Select Case colName
                        Case ""
                    End Select
            End Select

        Catch ex As Exception
            Dim ofErr As New ErrorMessage(ex)
            FatalError(ofErr)
            End
        End Try
    End Sub
    Private Sub DataGridViewLeave(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Try
            Dim grd As DataGridViewPlus = CType(sender, DataGridViewPlus)
            ' Validate checks the form's active control. If the check fails, focus goes back to
            ' the grid so the user stays on the invalid cell.
            If Not Validate() Then grd.Focus()

        Catch ex As Exception
            Dim ofErr As New ErrorMessage(ex)
            FatalError(ofErr)
            End
        End Try
    End Sub
    Private Sub DataGridViewCellPainting(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellPaintingEventArgs)
        Try
            Dim grd As DataGridViewPlus = CType(sender, DataGridViewPlus)
            ' Header cells come with index -1 and indexes beyond the grid's bounds are skipped, so
            ' the lookups below stay in range.
            If e.RowIndex < 0 Or e.ColumnIndex < 0 Then Exit Sub
            If e.RowIndex > grd.Rows.Count - 1 Then Exit Sub
            If e.ColumnIndex > grd.Columns.Count - 1 Then Exit Sub
            Select Case grd.Name
                Case grdGpxs.Name
                    Dim colName As String = grd.Columns(e.ColumnIndex).Name
                    Select Case colName
                        Case ""
                    End Select
            End Select

        Catch ex As Exception
            Dim ofErr As New ErrorMessage(ex)
            FatalError(ofErr)
            End
        End Try
    End Sub
    Private Sub DataGridViewCellMouseClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellMouseEventArgs)
        Try
            Dim grd As DataGridViewPlus = CType(sender, DataGridViewPlus)
            If e.RowIndex < 0 Or e.ColumnIndex < 0 Then Exit Sub
            If e.RowIndex > grd.Rows.Count - 1 Then Exit Sub
            If e.ColumnIndex > grd.Columns.Count - 1 Then Exit Sub
            ' Clicks on the read-only grid, a read-only column or a read-only cell are ignored.
            If grd.ReadOnly Or grd.Columns(e.ColumnIndex).ReadOnly Or grd.Rows(e.RowIndex).Cells(e.ColumnIndex).ReadOnly Then Exit Sub
            Select Case grd.Name
                Case grdGpxs.Name
                    Dim colName As String = grd.Columns(e.ColumnIndex).Name
                    Select Case colName
                        Case ""
                    End Select
            End Select

        Catch ex As Exception
            Dim ofErr As New ErrorMessage(ex)
            FatalError(ofErr)
            End
        End Try
    End Sub
    ''' <summary>
    ''' Loads only the file of the double-clicked row, with the same import options as
    ''' cmdOpenVisibleData_Click. The wait cursor is reset in Finally.
    ''' </summary>
    Private Sub DataGridViewCellMouseDoubleClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellMouseEventArgs)
        Try
            Dim grd As DataGridViewPlus = CType(sender, DataGridViewPlus)
            ' Header double-clicks (index -1) are ignored, so only data rows load a file.
            If e.RowIndex < 0 Or e.ColumnIndex < 0 Then Exit Sub
            If e.RowIndex > grd.Rows.Count - 1 Then Exit Sub
            If e.ColumnIndex > grd.Columns.Count - 1 Then Exit Sub

            Me.Cursor = Cursors.WaitCursor
            Dim actionGpx As New ImportGpx
            Select Case gPreferences.gpx.actionGpx
                Case PreferencesType.ActionGpx.add
                    actionGpx.actionGpx = ActionGpxType.add
                Case PreferencesType.ActionGpx.replace
                    actionGpx.actionGpx = ActionGpxType.replace
                Case PreferencesType.ActionGpx.skip
                    actionGpx.actionGpx = ActionGpxType.skip
            End Select
            actionGpx.wpt = True
            actionGpx.rte = True
            actionGpx.trk = True

            Dim GpxNames(0) As String
            ' The file name is read by column name, so it works whatever column was clicked and
            ' wherever the user has moved the name column.
            GpxNames(0) = CType(grd.Item(GpxFilenameDataGridViewTextBoxColumn.Name, e.RowIndex).Value, String)
            frmMdi.LoadGpxData(GpxNames, actionGpx, -1)

        Catch ex As Exception
            Dim ofErr As New ErrorMessage(ex)
            FatalError(ofErr)
            End
        Finally
            Me.Cursor = Cursors.Default
        End Try
    End Sub
    ''' <summary>
    ''' Attaches the shared handler set to a grid. Form_Load calls it once. A second call on the
    ''' same grid would attach every handler again, and each event would then run twice.
    ''' </summary>
    Private Sub AddHandlersDataGridView(ByVal grd As DataGridViewPlus)
        Try

            AddHandler grd.CellValidating, AddressOf DataGridViewCellValidating
            AddHandler grd.CellValidated, AddressOf DataGridViewCellValidated
            AddHandler grd.RowValidating, AddressOf DataGridViewRowValidating
            AddHandler grd.UserAddedRow, AddressOf DataGridViewUserAddedRow
            AddHandler grd.UserDeletingRow, AddressOf DataGridViewUserDeletingRow
            AddHandler grd.CellFormatting, AddressOf DataGridViewCellFormatting
            AddHandler grd.CellBeginEdit, AddressOf DataGridViewCellBeginEdit
            AddHandler grd.CellEndEdit, AddressOf DataGridViewCellEndEdit
            AddHandler grd.Leave, AddressOf DataGridViewLeave
            AddHandler grd.CellPainting, AddressOf DataGridViewCellPainting
            AddHandler grd.CellMouseClick, AddressOf DataGridViewCellMouseClick
            AddHandler grd.CellMouseDoubleClick, AddressOf DataGridViewCellMouseDoubleClick

        Catch ex As Exception
            Dim ofErr As New ErrorMessage(ex)
            FatalError(ofErr)
            End
        End Try
    End Sub
    ''' <summary>
    ''' Rebuilds Dataset11.Gpxs from gIndexedGpxs, one row per indexed file, and decides each row's
    ''' Visible flag against mMap. It is not private, so it can also be called to refresh the list.
    ''' </summary>
    Sub CaricaDati()
        Try

            Me.Cursor = Cursors.WaitCursor

            ' The dataset is emptied first so a repeat call doesn't duplicate rows. When
            ' gIndexedGpxs is Nothing, the table stays empty.
            Dataset11.Clear()
            If Not IsNothing(gIndexedGpxs) Then
                For indexedGpxIndex As Integer = 0 To gIndexedGpxs.indexedGpxCollection.Count - 1
                    Dim visible As Boolean = False

                    ' A file counts as overlapping the map when any corner of its bounding box
                    ' lies inside the map's box, any corner of the map's box lies inside the
                    ' file's box, or the two boxes cross. Bounds are inclusive, so touching edges count. Example: map lon
                    ' 10..20, lat 40..50 and file lon 5..25, lat 45..55 have no file corner inside
                    ' the map, but the map corner (20, 50) lies inside the file, so the file is
                    ' marked visible. With no map, every file is visible.
                    If IsNothing(mMap) Then
                        visible = True
                    ElseIf (gIndexedGpxs.indexedGpxCollection(indexedGpxIndex).metadata.bounds.minlon >= mMap.metadata.bounds.minlon And
                        gIndexedGpxs.indexedGpxCollection(indexedGpxIndex).metadata.bounds.minlon <= mMap.metadata.bounds.maxlon And
                        gIndexedGpxs.indexedGpxCollection(indexedGpxIndex).metadata.bounds.minlat >= mMap.metadata.bounds.minlat And
                        gIndexedGpxs.indexedGpxCollection(indexedGpxIndex).metadata.bounds.minlat <= mMap.metadata.bounds.maxlat) Then
                        ' The file's (minlon, minlat) corner lies inside the map box.
                        visible = True
                    ElseIf (gIndexedGpxs.indexedGpxCollection(indexedGpxIndex).metadata.bounds.maxlon >= mMap.metadata.bounds.minlon And
                        gIndexedGpxs.indexedGpxCollection(indexedGpxIndex).metadata.bounds.maxlon <= mMap.metadata.bounds.maxlon And
                        gIndexedGpxs.indexedGpxCollection(indexedGpxIndex).metadata.bounds.minlat >= mMap.metadata.bounds.minlat And
                        gIndexedGpxs.indexedGpxCollection(indexedGpxIndex).metadata.bounds.minlat <= mMap.metadata.bounds.maxlat) Then
                        ' The file's (maxlon, minlat) corner lies inside the map box.
                        visible = True
                    ElseIf (gIndexedGpxs.indexedGpxCollection(indexedGpxIndex).metadata.bounds.maxlon >= mMap.metadata.bounds.minlon And
                        gIndexedGpxs.indexedGpxCollection(indexedGpxIndex).metadata.bounds.maxlon <= mMap.metadata.bounds.maxlon And
                        gIndexedGpxs.indexedGpxCollection(indexedGpxIndex).metadata.bounds.maxlat >= mMap.metadata.bounds.minlat And
                        gIndexedGpxs.indexedGpxCollection(indexedGpxIndex).metadata.bounds.maxlat <= mMap.metadata.bounds.maxlat) Then
                        ' The file's (maxlon, maxlat) corner lies inside the map box.
                        visible = True
                    ElseIf (gIndexedGpxs.indexedGpxCollection(indexedGpxIndex).metadata.bounds.minlon >= mMap.metadata.bounds.minlon And
                        gIndexedGpxs.indexedGpxCollection(indexedGpxIndex).metadata.bounds.minlon <= mMap.metadata.bounds.maxlon And
                        gIndexedGpxs.indexedGpxCollection(indexedGpxIndex).metadata.bounds.maxlat >= mMap.metadata.bounds.minlat And
                        gIndexedGpxs.indexedGpxCollection(indexedGpxIndex).metadata.bounds.maxlat <= mMap.metadata.bounds.maxlat) Then
                        ' The file's (minlon, maxlat) corner lies inside the map box.
                        visible = True
                    ElseIf (mMap.metadata.bounds.minlon >= gIndexedGpxs.indexedGpxCollection(indexedGpxIndex).metadata.bounds.minlon And
                        mMap.metadata.bounds.minlon <= gIndexedGpxs.indexedGpxCollection(indexedGpxIndex).metadata.bounds.maxlon And
                        mMap.metadata.bounds.minlat >= gIndexedGpxs.indexedGpxCollection(indexedGpxIndex).metadata.bounds.minlat And
                        mMap.metadata.bounds.minlat <= gIndexedGpxs.indexedGpxCollection(indexedGpxIndex).metadata.bounds.maxlat) Then
                        ' The map's (minlon, minlat) corner lies inside the file box.
                        visible = True
                    ElseIf (mMap.metadata.bounds.maxlon >= gIndexedGpxs.indexedGpxCollection(indexedGpxIndex).metadata.bounds.minlon And
                        mMap.metadata.bounds.maxlon <= gIndexedGpxs.indexedGpxCollection(indexedGpxIndex).metadata.bounds.maxlon And
                        mMap.metadata.bounds.minlat >= gIndexedGpxs.indexedGpxCollection(indexedGpxIndex).metadata.bounds.minlat And
                        mMap.metadata.bounds.minlat <= gIndexedGpxs.indexedGpxCollection(indexedGpxIndex).metadata.bounds.maxlat) Then
                        ' The map's (maxlon, minlat) corner lies inside the file box.
                        visible = True
                    ElseIf (mMap.metadata.bounds.maxlon >= gIndexedGpxs.indexedGpxCollection(indexedGpxIndex).metadata.bounds.minlon And
                        mMap.metadata.bounds.maxlon <= gIndexedGpxs.indexedGpxCollection(indexedGpxIndex).metadata.bounds.maxlon And
                        mMap.metadata.bounds.maxlat >= gIndexedGpxs.indexedGpxCollection(indexedGpxIndex).metadata.bounds.minlat And
                        mMap.metadata.bounds.maxlat <= gIndexedGpxs.indexedGpxCollection(indexedGpxIndex).metadata.bounds.maxlat) Then
                        ' The map's (maxlon, maxlat) corner lies inside the file box.
                        visible = True
                    ElseIf (mMap.metadata.bounds.minlon >= gIndexedGpxs.indexedGpxCollection(indexedGpxIndex).metadata.bounds.minlon And
                        mMap.metadata.bounds.minlon <= gIndexedGpxs.indexedGpxCollection(indexedGpxIndex).metadata.bounds.maxlon And
                        mMap.metadata.bounds.maxlat >= gIndexedGpxs.indexedGpxCollection(indexedGpxIndex).metadata.bounds.minlat And
                        mMap.metadata.bounds.maxlat <= gIndexedGpxs.indexedGpxCollection(indexedGpxIndex).metadata.bounds.maxlat) Then
                        ' The map's (minlon, maxlat) corner lies inside the file box.
                        visible = True
                    ElseIf (gIndexedGpxs.indexedGpxCollection(indexedGpxIndex).metadata.bounds.minlon <= mMap.metadata.bounds.maxlon And
                        gIndexedGpxs.indexedGpxCollection(indexedGpxIndex).metadata.bounds.maxlon >= mMap.metadata.bounds.minlon And
                        gIndexedGpxs.indexedGpxCollection(indexedGpxIndex).metadata.bounds.minlat <= mMap.metadata.bounds.maxlat And
                        gIndexedGpxs.indexedGpxCollection(indexedGpxIndex).metadata.bounds.maxlat >= mMap.metadata.bounds.minlat) Then
                        ' The longitude ranges overlap and the latitude ranges overlap. This
                        ' catches crossing boxes that have no corner inside each other. For
                        ' example, map lon 10..20, lat 40..50 and file lon 12..18, lat 30..60 fail
                        ' every corner test but overlap on both axes.
                        visible = True
                    End If
                    Dim riga As DataRow

                    ' The row comes from the typed table, so it has the table's columns, and it is
                    ' added only after every field has been set.
                    riga = Dataset11.Gpxs.NewRow
                    riga.Item("gpxFilename") = gIndexedGpxs.indexedGpxCollection(indexedGpxIndex).gpxFilename
                    riga.Item("gpxFileFormat") = gIndexedGpxs.indexedGpxCollection(indexedGpxIndex).gpxFileFormat
                    riga.Item("GpxFileDate") = gIndexedGpxs.indexedGpxCollection(indexedGpxIndex).gpxFileDate
                    riga.Item("Visible") = visible
                    riga.Item("NumWpt") = gIndexedGpxs.indexedGpxCollection(indexedGpxIndex).numWpt
                    riga.Item("NumRte") = gIndexedGpxs.indexedGpxCollection(indexedGpxIndex).numRte
                    riga.Item("NumTrk") = gIndexedGpxs.indexedGpxCollection(indexedGpxIndex).numTrk
                    ' Bounds are rounded to the preferred number of decimals before display. With
                    ' 3 decimals, 45.123456 becomes 45.123. Math.Round uses banker's rounding
                    ' here, so an exact midpoint goes to the even digit.
                    riga.Item("MinLat") = Math.Round(gIndexedGpxs.indexedGpxCollection(indexedGpxIndex).metadata.bounds.minlat, gPreferences.general.viewDecimalDeg)
                    riga.Item("MinLon") = Math.Round(gIndexedGpxs.indexedGpxCollection(indexedGpxIndex).metadata.bounds.minlon, gPreferences.general.viewDecimalDeg)
                    riga.Item("MaxLat") = Math.Round(gIndexedGpxs.indexedGpxCollection(indexedGpxIndex).metadata.bounds.maxlat, gPreferences.general.viewDecimalDeg)
                    riga.Item("MaxLon") = Math.Round(gIndexedGpxs.indexedGpxCollection(indexedGpxIndex).metadata.bounds.maxlon, gPreferences.general.viewDecimalDeg)

                    Dataset11.Gpxs.Rows.Add(riga)
                Next
                ' Marks the loaded rows as unchanged, so the table holds no pending changes after
                ' a fill.
                Dataset11.Gpxs.AcceptChanges()
            End If

            Dataset11.Gpxs.AcceptChanges()
            ' Selects the first cell only when there is a row, because indexing an empty grid
            ' would throw.
            If grdGpxs.RowCount > 0 Then grdGpxs.CurrentCell = grdGpxs(0, 0)
            grdGpxs.Focus()

        Catch ex As Exception
            Dim ofErr As New ErrorMessage(ex)
            FatalError(ofErr)
            End
        Finally
            Me.Cursor = Cursors.Default
        End Try
    End Sub

    ''' <summary>
    ''' Restores the column layout saved as "Factory" in Form_Load.
    ''' </summary>
    Private Sub DefaultGridLayoutToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles DefaultGridLayoutToolStripMenuItem.Click
        Try
            grdGpxs.LoadLayout("Factory")

        Catch ex As Exception
            Dim ofErr As New ErrorMessage(ex)
            FatalError(ofErr)
            End
        End Try
    End Sub

    Private Sub GridPrintToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles GridPrintToolStripMenuItem.Click
        Try
            grdGpxs.Print()

        Catch ex As Exception
            Dim ofErr As New ErrorMessage(ex)
            FatalError(ofErr)
            End
        End Try
    End Sub

    ''' <summary>
    ''' Exports the grid and then offers to open the file. An empty returned path means nothing was
    ''' exported, so no prompt is shown.
    ''' </summary>
    Private Sub GridExportToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles GridExportToolStripMenuItem.Click
        Try
            Dim filepath As String = grdGpxs.Export()
            If filepath = "" Then Exit Sub
            Dim Result As DialogResult = MessageBox.Show(My.Resources.Messages.OpenFile, Me.Text, MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button1)
            If Result = System.Windows.Forms.DialogResult.Yes Then
                Dim Process As New System.Diagnostics.Process()
                Process.StartInfo.FileName = filepath
                ' With shell execute, the exported file opens in the program that the system
                ' associates with its extension.
                Process.StartInfo.UseShellExecute = True
                Process.StartInfo.CreateNoWindow = False
                Try
                    ' A failure to open the file is reported with a message and does not end the
                    ' program, unlike the outer catch.
                    Process.Start()
                Catch ex As Exception
                    System.Windows.Forms.MessageBox.Show(My.Resources.Messages.ErrorOpeningFile.Replace("{0}", Process.StartInfo.FileName), Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
                    Exit Sub
                End Try
            End If

        Catch ex As Exception
            Dim ofErr As New ErrorMessage(ex)
            FatalError(ofErr)
            End
        End Try
    End Sub

    ''' <summary>
    ''' Any change of a chosen column or a filter text rebuilds the whole filter, so both conditions
    ''' always reflect the current controls.
    ''' </summary>
    Private Sub cboColumn1_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cboColumn1.SelectedIndexChanged, txtFilter1.TextChanged, cboColumn2.SelectedIndexChanged, txtFilter2.TextChanged
        Try
            Filter()

        Catch ex As Exception
            Dim ofErr As New ErrorMessage(ex)
            FatalError(ofErr)
            End
        End Try
    End Sub

    ''' <summary>
    ''' Turns the two column and text choices into the binding source's filter string. An empty text
    ''' or an unmatched column leaves that condition out.
    ''' </summary>
    Private Sub Filter()
        Try
            Dim Column1 As String = ""
            Dim Column2 As String = ""
            ' Maps each chosen header text back to its data property. If two columns share a
            ' header text, the last match wins.
            For Each col As DataGridViewColumn In grdGpxs.Columns
                If col.HeaderText = Me.cboColumn1.Text Then Column1 = col.DataPropertyName
                If col.HeaderText = Me.cboColumn2.Text Then Column2 = col.DataPropertyName
            Next

            ' The old filter is removed first, so the string is rebuilt from scratch rather than
            ' added to.
            GpxsBindingSource.RemoveFilter()
            ' Both a column and a text are needed for the first condition. The convert to a string
            ' lets number columns such as NumWpt be searched as text.
            If Column1 <> "" And Me.txtFilter1.Text <> "" Then
                ' Single quotes are doubled to stay inside the string literal, so it's becomes
                ' '*it''s*'. Wildcard and bracket characters are wrapped in brackets so they match literally.
                GpxsBindingSource.Filter = "convert([" & Column1 & "], 'System.String') like '*" & EscapeLikeValue(Me.txtFilter1.Text) & "*'"
            End If
            If Column2 <> "" And Me.txtFilter2.Text <> "" Then
                ' When the first condition is present, the second is joined with AND, so a row
                ' must match both texts. Otherwise the second condition stands alone.
                If Not IsNothing(GpxsBindingSource.Filter) AndAlso GpxsBindingSource.Filter <> "" Then
                    GpxsBindingSource.Filter &= " AND convert([" & Column2 & "], 'System.String') like '*" & EscapeLikeValue(Me.txtFilter2.Text) & "*'"
                Else
                    GpxsBindingSource.Filter = "convert([" & Column2 & "], 'System.String') like '*" & EscapeLikeValue(Me.txtFilter2.Text) & "*'"
                End If
            End If

        Catch ex As Exception
            Dim ofErr As New ErrorMessage(ex)
            FatalError(ofErr)
            End
        End Try
    End Sub

    ''' <summary>
    ''' Escapes one character at a time. For example, 50%[a] becomes 50[%][[]a[]], where each
    ''' special character is wrapped so it matches itself.
    ''' </summary>
    Private Function EscapeLikeValue(ByVal value As String) As String
        Dim sb As New System.Text.StringBuilder
        For Each c As Char In value
            Select Case c
                Case "*"c, "%"c, "["c, "]"c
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
End Namespace
