' Shows every datum held in gDatums in a read-only, sortable and filterable grid inside a dockable
' window. Form_Load restores the saved form and grid layouts, keeps the designer grid layout under
' "Factory" so the context menu can bring it back, fills the Datums table of Dataset11 through
' CaricaDati, attaches the grid event handlers and lists the filterable columns in two combo
' boxes. Any change to a combo box or filter text runs Filter, which rebuilds the binding source
' filter from scratch. Closing saves both layouts again. Apart from the constructor and
' EscapeLikeValue, each routine sends any exception to App.FatalError and then stops the program
' with End.
Imports System.ComponentModel
Imports WeifenLuo.WinFormsUI.Docking
Imports WinForm
Imports Cartography
Imports Cartography.XsdDatums

Friend Class frmListDatums
    Inherits DockContent

    ''' <summary>
    ''' Sort expression given to DatumsBindingSource at load, so rows are shown in ascending order
    ''' of the Name column of the bound table.
    ''' </summary>
    Private cSortDatums As String = "Name"

    Sub New()

        ' Chiamata richiesta da Progettazione Windows Form.
        InitializeComponent()
        ' Scaling and theme run right after InitializeComponent, so they act on the controls the
        ' designer has just created.
        Call FunctionsResolution.ResizeFormResolution(Me, 100)
        Call FunctionsTheme.LoadTheme(Me, gPreferences.general.theme)
    End Sub

    Private Sub Form_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        Try
            ' The form layout saved under the "" key by Form_Closing is restored here.
            Call LoadLayout(Me, "")
            Me.DatumsBindingSource.Sort = cSortDatums

            ' The grid layout is saved under "Factory" before the user's layout is loaded, so the
            ' snapshot holds the designer arrangement. Swapping these two lines would make
            ' "Factory" store the user's layout, and the default layout menu item could no longer
            ' restore the original.
            Call Me.grdDatums.SaveLayout("Factory")
            Call Me.grdDatums.LoadLayout("")

            ' The label uses the same alert colour that DataGridViewCellFormatting gives
            ' deprecated rows, so it matches the highlighted rows.
            Me.lblDeprecated.ForeColor = FunctionsTheme.GetAlertColor(gPreferences.general.theme)
            ' Data is loaded before the handlers are attached, so the bulk load does not pass
            ' through them.
            Call CaricaDati()

            'datagrid
            Call AddHandlersDataGridView(Me.grdDatums)

            ' Runs after the grid layout is loaded because it reads each column's Visible flag,
            ' which that layout can change.
            Call CaricaColumns()

        Catch ex As Exception
            ' End stops the whole application after the error is reported; the same pattern
            ' follows every App.FatalError call below.
            App.FatalError(New ErrorMessage(ex))
            End
        End Try
    End Sub

    Private Sub CaricaColumns()

        Try
            ' Only bound, visible text box columns are offered for filtering. Check box columns
            ' such as Deprecated and columns with no DataPropertyName are skipped. Both combos get
            ' the same list.
            For Each objColumn As System.Windows.Forms.DataGridViewColumn In Me.grdDatums.Columns
                If Not objColumn.DataPropertyName = "" And objColumn.Visible = True Then
                    If TypeOf objColumn Is System.Windows.Forms.DataGridViewTextBoxColumn Then
                        Me.cboColumn1.Items.Add(objColumn.HeaderText)
                        Me.cboColumn2.Items.Add(objColumn.HeaderText)
                    End If
                End If
            Next

            ' The default filter columns are Name and Ellipsoid. While the filter text boxes are
            ' empty, Filter adds no condition, so choosing these defaults hides no rows.
            Me.cboColumn1.Text = Me.grdDatums.Columns(NameDataGridViewTextBoxColumn.Name).HeaderText
            Me.cboColumn2.Text = Me.grdDatums.Columns(EllipsoidDataGridViewTextBoxColumn.Name).HeaderText

        Catch ex As Exception
            App.FatalError(New ErrorMessage(ex))
            End
        End Try
    End Sub

    Private Sub Form_Closing(ByVal sender As System.Object, ByVal e As CancelEventArgs) Handles MyBase.Closing

        Try
            ' Saves under the "" key that Form_Load reads back; the "Factory" snapshot is not
            ' overwritten.
            Call SaveLayout(Me, "")

            Call Me.grdDatums.SaveLayout("")

        Catch ex As Exception
            App.FatalError(New ErrorMessage(ex))
            End
        End Try
    End Sub

    Private Sub cmdClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdClose.Click

        Try
            Me.Close()

        Catch ex As Exception
            App.FatalError(New ErrorMessage(ex))
            End
        End Try
    End Sub

#Region "DataGridView"

    Private Sub DataGridViewCellValidating(sender As Object, e As System.Windows.Forms.DataGridViewCellValidatingEventArgs)

        Try
            ' Confirm change only if the new value is different and the row is in edit mode.
            Dim dgvNew As DataGridViewPlus = CType(sender, DataGridViewPlus)
            ' The row error is cleared first so a message from an earlier validation does not stay
            ' after the value changes.
            dgvNew.Rows(e.RowIndex).ErrorText = String.Empty

            ' Cells in rows the user has not changed are not checked.
            If Not dgvNew.IsCurrentRowDirty Then Exit Sub
            ' OrElse makes sure ToString is never called on a cell that holds Nothing; such a cell
            ' always counts as changed.
            If IsNothing(dgvNew.Rows(e.RowIndex).Cells(e.ColumnIndex).Value) OrElse e.FormattedValue.ToString() <> dgvNew.Rows(e.RowIndex).Cells(e.ColumnIndex).Value.ToString() Then
                ' Empty input is accepted without any column-specific check.
                If String.IsNullOrEmpty(e.FormattedValue.ToString()) Then
                    Exit Sub
                Else
                    ' The handler can be attached to any DataGridViewPlus, so the grid name and
                    ' then the column name decide which checks apply.
                    If dgvNew.Name = Me.grdDatums.Name Then
                        Dim strColumnName As String = dgvNew.Columns(e.ColumnIndex).Name
                        Select Case strColumnName
                        End Select
                    End If

                End If
            End If

        Catch ex As Exception
            App.FatalError(New ErrorMessage(ex))
            End
        End Try
    End Sub

    Private Sub DataGridViewCellValidated(sender As Object, e As System.Windows.Forms.DataGridViewCellEventArgs)

        Try
            Dim dgvEvent As DataGridViewPlus = CType(sender, DataGridViewPlus)

            If dgvEvent.Name = Me.grdDatums.Name Then

                Dim strColumnName As String = dgvEvent.Columns(e.ColumnIndex).Name
                Select Case strColumnName

                End Select
            End If

        Catch ex As Exception
            App.FatalError(New ErrorMessage(ex))
            End
        End Try
    End Sub

    Private Sub DataGridViewRowValidating(sender As Object, e As System.Windows.Forms.DataGridViewCellCancelEventArgs)

        Try
            Dim dgvEvent As DataGridViewPlus = CType(sender, DataGridViewPlus)
            ' All row and cell error texts are cleared so the checks below start from a clean row.
            Dim objCurrentRow As System.Windows.Forms.DataGridViewRow = dgvEvent.Rows(e.RowIndex)
            objCurrentRow.ErrorText = String.Empty
            For i = 0 To dgvEvent.Rows(e.RowIndex).Cells.Count - 1
                dgvEvent.Rows(e.RowIndex).Cells(i).ErrorText = String.Empty
            Next

            If Not dgvEvent.IsCurrentRowDirty Then Exit Sub

            ' This test looks at CurrentRow, not at the row in e.RowIndex. Rows whose first cell
            ' holds Nothing are not validated.
            If IsNothing(dgvEvent.CurrentRow.Cells(0).Value) Then Exit Sub

            If dgvEvent.Name = Me.grdDatums.Name Then

            End If

            ' Any earlier step that sets e.Cancel stops the remaining checks and keeps the focus
            ' on the row.
            If e.Cancel Then Exit Sub

            ' IsNew separates a row that is being added from an existing row that was edited. The
            ' cast expects the grid's data source to produce DataRowView items.
            If CType(dgvEvent.BindingContext(dgvEvent.DataSource, dgvEvent.DataMember).Current, DataRowView).IsNew Then
                If dgvEvent.Name = Me.grdDatums.Name Then

                End If
            End If

            If e.Cancel Then Exit Sub

            If dgvEvent.Name = Me.grdDatums.Name Then

            End If

        Catch ex As Exception
            App.FatalError(New ErrorMessage(ex))
            End
        End Try
    End Sub

    Private Sub DataGridViewUserAddedRow(sender As Object, e As System.Windows.Forms.DataGridViewRowEventArgs)

        Try
            Dim dgvEvent As DataGridViewPlus = CType(sender, DataGridViewPlus)
            ' The grid appends a fresh placeholder row after a user-added row, so the added row is
            ' second from the end. For example, with 10 committed rows the count becomes 12 and
            ' the added row is at index 10.
            Dim objNewRow As System.Windows.Forms.DataGridViewRow = dgvEvent.Rows(dgvEvent.Rows.Count - 2)

            If dgvEvent.Name = Me.grdDatums.Name Then

            End If

        Catch ex As Exception
            App.FatalError(New ErrorMessage(ex))
            End
        End Try
    End Sub

    Private Sub DataGridViewUserDeletingRow(sender As Object, e As System.Windows.Forms.DataGridViewRowCancelEventArgs)

        Try
            Dim dgvEvent As DataGridViewPlus = CType(sender, DataGridViewPlus)

            If dgvEvent.Name = Me.grdDatums.Name Then

            End If

            ' Lets a check above cancel the deletion before anything else runs.
            If e.Cancel Then Exit Sub

        Catch ex As Exception
            App.FatalError(New ErrorMessage(ex))
            End
        End Try
    End Sub

    Private Sub DataGridViewUserDeletedRow(sender As Object, e As System.Windows.Forms.DataGridViewRowEventArgs)

        Try
            Dim dgvEvent As DataGridViewPlus = CType(sender, DataGridViewPlus)

            If dgvEvent.Name = Me.grdDatums.Name Then

            End If

        Catch ex As Exception
            App.FatalError(New ErrorMessage(ex))
            End
        End Try
    End Sub

    Private Sub DataGridViewCellFormatting(ByVal sender As Object, _
        ByVal e As System.Windows.Forms.DataGridViewCellFormattingEventArgs)

        Try
            Dim dgvEvent As DataGridViewPlus = CType(sender, DataGridViewPlus)

            ' The CurrencyManager for the grid's binding gives access to the item count and the
            ' current DataRowView.
            Dim bm As CurrencyManager = TryCast(dgvEvent.BindingContext(dgvEvent.DataSource, _
                    dgvEvent.DataMember), CurrencyManager)

            ' No formatting is applied while the bound list is empty.
            If bm Is Nothing OrElse bm.Count <= 0 Then
                Exit Sub
            End If

            ' Header cells arrive with an index of -1, and indices can run past the grid during
            ' repaints; both cases are skipped.
            If e.RowIndex < 0 Or e.ColumnIndex < 0 Then Exit Sub
            If e.RowIndex > dgvEvent.Rows.Count - 1 Then Exit Sub
            If e.ColumnIndex > dgvEvent.Columns.Count - 1 Then Exit Sub

            ' last is the first row index treated as not yet committed. Integer.MaxValue means no
            ' row qualifies when the grid cannot add rows.
            Dim last As Integer = Integer.MaxValue
            If dgvEvent.AllowUserToAddRows Then
                last = dgvEvent.Rows.Count - 1
                ' For example, with AllowUserToAddRows set and seven grid rows, last starts at 6.
                ' If the current row is dirty and its DataRowView is new, last drops to 5, so rows
                ' 5 and 6 take the first branch and get no deprecated colouring.
                If dgvEvent.IsCurrentRowDirty AndAlso bm.Count > 0 Then
                    Dim drv As DataRowView = TryCast(bm.Current, DataRowView)
                    If drv IsNot Nothing AndAlso drv.IsNew Then
                        last -= 1
                    End If
                End If
            End If

            If e.RowIndex >= last Then

                If dgvEvent.Name = Me.grdDatums.Name Then

                End If
            Else
                If dgvEvent.Name = Me.grdDatums.Name Then

                End If

                ' Rows flagged as deprecated are drawn in the alert colour. CaricaDati fills
                ' Deprecated for every row it adds.
                If CType(dgvEvent.Rows(e.RowIndex).Cells(DeprecatedDataGridViewCheckBoxColumn.Name).Value, Boolean) Then
                    e.CellStyle.ForeColor = FunctionsTheme.GetAlertColor(gPreferences.general.theme)
                End If
            End If

        Catch ex As Exception
            App.FatalError(New ErrorMessage(ex))
            End
        End Try
    End Sub

    Private Sub DataGridViewCellBeginEdit(sender As Object, e As System.Windows.Forms.DataGridViewCellCancelEventArgs)

        Try
            Dim dgvEvent As DataGridViewPlus = CType(sender, DataGridViewPlus)

            If dgvEvent.Name = Me.grdDatums.Name Then

                ' The column name chooses the per-column behaviour when editing starts in
                ' grdDatums.
                Dim strColumnName As String = dgvEvent.Columns(e.ColumnIndex).Name

                Select Case strColumnName

                    Case Else
                End Select
            End If

        Catch ex As Exception
            App.FatalError(New ErrorMessage(ex))
            End
        End Try
    End Sub

    Private Sub DataGridViewCellEndEdit(sender As Object, e As System.Windows.Forms.DataGridViewCellEventArgs)

        Try
            Dim dgvEvent As DataGridViewPlus = CType(sender, DataGridViewPlus)
            ' Clears any error left on the cell once editing ends.
            dgvEvent.Rows(e.RowIndex).Cells(e.ColumnIndex).ErrorText = String.Empty

            If dgvEvent.Name = Me.grdDatums.Name Then
                Dim colName As String = dgvEvent.Columns(e.ColumnIndex).Name
            End If

            If dgvEvent.Name = Me.grdDatums.Name Then
                Dim colName As String = dgvEvent.Columns(e.ColumnIndex).Name
            End If

        Catch ex As Exception
            App.FatalError(New ErrorMessage(ex))
            End
        End Try
    End Sub

    Private Sub DataGridViewCellPainting(sender As Object, e As System.Windows.Forms.DataGridViewCellPaintingEventArgs)

        Try
            Dim dgvEvent As DataGridViewPlus = CType(sender, DataGridViewPlus)
            ' The same bounds guards as in formatting keep header cells and out-of-range indices
            ' away from the column lookup.
            If e.RowIndex < 0 Or e.ColumnIndex < 0 Then Exit Sub
            If e.RowIndex > dgvEvent.Rows.Count - 1 Then Exit Sub
            If e.ColumnIndex > dgvEvent.Columns.Count - 1 Then Exit Sub

            If dgvEvent.Name = Me.grdDatums.Name Then
                Dim colName As String = dgvEvent.Columns(e.ColumnIndex).Name
                Select Case colName

                    Case Else
                End Select
            End If

        Catch ex As Exception
            App.FatalError(New ErrorMessage(ex))
            End
        End Try
    End Sub

    Private Sub DataGridViewCellMouseClick(sender As Object, e As System.Windows.Forms.DataGridViewCellMouseEventArgs)

        Try
            Dim dgvEvent As DataGridViewPlus = CType(sender, DataGridViewPlus)

            If e.RowIndex < 0 Or e.ColumnIndex < 0 Then Exit Sub
            If e.RowIndex > dgvEvent.Rows.Count - 1 Then Exit Sub
            If e.ColumnIndex > dgvEvent.Columns.Count - 1 Then Exit Sub

            ' Clicks are ignored when the grid, the column or the cell is read-only. Or evaluates
            ' all three, which is harmless because the indices were checked above.
            If dgvEvent.ReadOnly Or dgvEvent.Columns(e.ColumnIndex).ReadOnly _
                Or dgvEvent.Rows(e.RowIndex).Cells(e.ColumnIndex).ReadOnly Then Exit Sub

            If dgvEvent.Name = Me.grdDatums.Name Then

                Dim strColumnName As String = dgvEvent.Columns(e.ColumnIndex).Name
                Select Case strColumnName

                    Case Else
                End Select
            End If

        Catch ex As Exception
            App.FatalError(New ErrorMessage(ex))
            End
        End Try
    End Sub

    ''' <summary>
    ''' Attaching with AddHandler gives any DataGridViewPlus passed here the same handler set.
    ''' Calling this twice for one grid would attach each handler twice and run it twice per event,
    ''' so Form_Load calls it once.
    ''' </summary>
    Private Sub AddHandlersDataGridView(grd As DataGridViewPlus)

        Try
            AddHandler grd.CellValidating, AddressOf DataGridViewCellValidating
            AddHandler grd.CellValidated, AddressOf DataGridViewCellValidated

            AddHandler grd.RowValidating, AddressOf DataGridViewRowValidating
            AddHandler grd.UserAddedRow, AddressOf DataGridViewUserAddedRow
            AddHandler grd.UserDeletingRow, AddressOf DataGridViewUserDeletingRow
            AddHandler grd.UserDeletedRow, AddressOf DataGridViewUserDeletedRow

            AddHandler grd.CellFormatting, AddressOf DataGridViewCellFormatting
            AddHandler grd.CellBeginEdit, AddressOf DataGridViewCellBeginEdit
            AddHandler grd.CellEndEdit, AddressOf DataGridViewCellEndEdit
            AddHandler grd.CellPainting, AddressOf DataGridViewCellPainting
            AddHandler grd.CellMouseClick, AddressOf DataGridViewCellMouseClick

        Catch ex As Exception
            App.FatalError(New ErrorMessage(ex))
            End
        End Try
    End Sub

    Public Sub CaricaDati()

        Try
            'Sub-routine to populate the DataGrid control with data from
            Me.Cursor = Cursors.WaitCursor

            ' The grid is detached before the dataset is cleared, so it does not react to each row
            ' being removed and added.
            Me.grdDatums.DataSource = Nothing
            Me.Dataset11.Clear()
            ' With constraints off and BeginLoadData active, rows are added without per-row
            ' constraint checks. Turning constraints back on later checks them all at once and
            ' throws if any fails, which ends in App.FatalError.
            Me.Dataset11.EnforceConstraints = False

            'Name in datums
            Me.Dataset11.Datums.BeginLoadData()

            'Load the datums
            If Not IsNothing(gDatums) Then

                Dim drEdit As DataRow
                Dim i As Integer

                ' When gDatums is Nothing the loop is skipped and the grid is bound to an empty
                ' table.
                For i = 0 To gDatums.datumCollection.Count - 1

                    drEdit = Me.Dataset11.Datums.NewRow


                    ' Id values are written only when their Specified flag is set; otherwise the
                    ' column keeps its default value.
                    If gDatums.datumCollection(i).pidDatumSpecified Then drEdit("IdDatum") = gDatums.datumCollection(i).idDatum
                    drEdit("Name") = gDatums.datumCollection(i).name
                    If gDatums.datumCollection(i).pidCRSSpecified Then drEdit("IdCRS") = gDatums.datumCollection(i).idCRS
                    drEdit("CRS") = gDatums.datumCollection(i).CRS
                    If gDatums.datumCollection(i).pidAreaSpecified Then drEdit("IdArea") = gDatums.datumCollection(i).idArea
                    drEdit("Area") = gDatums.datumCollection(i).area
                    If gDatums.datumCollection(i).pidPrimeMeridianSpecified Then drEdit("IdPrimemeridian") = gDatums.datumCollection(i).idPrimeMeridian
                    drEdit("Primemeridian") = gDatums.datumCollection(i).primeMeridian
                    drEdit("GreenwichLon") = gDatums.datumCollection(i).greenwichLon
                    If gDatums.datumCollection(i).pidEllipsoidSpecified Then drEdit("IdEllipsoid") = gDatums.datumCollection(i).idEllipsoid
                    drEdit("Ellipsoid") = gDatums.datumCollection(i).ellipsoid
                    drEdit("RMajor") = gDatums.datumCollection(i).rMajor
                    drEdit("RMinor") = gDatums.datumCollection(i).rMinor
                    drEdit("IdUnit") = gDatums.datumCollection(i).idUnit
                    drEdit("Unit") = gDatums.datumCollection(i).unit
                    drEdit("InvFlattening") = gDatums.datumCollection(i).invFlattening
                    drEdit("Flattening") = gDatums.datumCollection(i).flattening
                    drEdit("Eccentricity") = gDatums.datumCollection(i).eccentricity
                    drEdit("EccentricitySec") = gDatums.datumCollection(i).eccentricitySec
                    drEdit("CenterX") = gDatums.datumCollection(i).centerX
                    drEdit("CenterY") = gDatums.datumCollection(i).centerY
                    drEdit("CenterZ") = gDatums.datumCollection(i).centerZ
                    drEdit("RotationX") = gDatums.datumCollection(i).rotationX
                    drEdit("RotationY") = gDatums.datumCollection(i).rotationY
                    drEdit("RotationZ") = gDatums.datumCollection(i).rotationZ
                    drEdit("Scaling") = gDatums.datumCollection(i).scaling
                    drEdit("Deprecated") = gDatums.datumCollection(i).deprecated
                    drEdit("NameECW") = gDatums.datumCollection(i).nameECW
                    drEdit("NameOzi") = gDatums.datumCollection(i).nameOzi
                    drEdit("NameCompeGPS") = gDatums.datumCollection(i).nameCompeGPS
                    drEdit("NameTrackMaker") = gDatums.datumCollection(i).nameTrackMaker
                    Me.Dataset11.Datums.Rows.Add(drEdit)

                Next

            End If

            Me.Dataset11.Datums.EndLoadData()

            Me.Dataset11.EnforceConstraints = True
            ' AcceptChanges marks every loaded row as unchanged, so the rows do not count as
            ' pending additions.
            Me.Dataset11.AcceptChanges()

            ' Binding through DatumsBindingSource keeps the sort set in Form_Load and any filter
            ' set by Filter.
            Me.grdDatums.DataSource = Me.DatumsBindingSource

            'Set the current record
            If Me.grdDatums.RowCount > 0 Then
                ' The first row's Name cell is selected whenever the grid has any row.
                Me.grdDatums.CurrentCell = Me.grdDatums.Rows(0).Cells(NameDataGridViewTextBoxColumn.Name)
            End If
            Me.grdDatums.Focus()

        Catch ex As Exception
            App.FatalError(New ErrorMessage(ex))
            End

        Finally
            ' The wait cursor set at the start of the load is reset here.
            Me.Cursor = Cursors.Default

        End Try
    End Sub


    ''' <summary>
    ''' The menu opens only for a selected row that is not the new-row placeholder and has no
    ''' uncommitted edits.
    ''' </summary>
    Private Sub ContextMenuStrip1_Opening(sender As Object, e As CancelEventArgs) Handles ContextMenuStrip1.Opening

        Try
            If IsNothing(Me.grdDatums.CurrentRow) Then
                '"No item selected"
                e.Cancel = True
                Exit Sub
            ElseIf Me.grdDatums.CurrentRow.Index = Me.grdDatums.NewRowIndex Then
                '"No item selected"
                e.Cancel = True
                Exit Sub
            End If

            If Me.grdDatums.IsCurrentRowDirty Then
                e.Cancel = True
            End If

        Catch ex As Exception
            App.FatalError(New ErrorMessage(ex))
            End
        End Try
    End Sub

    Private Sub DefaultGridLayoutToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles DefaultGridLayoutToolStripMenuItem.Click

        Try
            ' Restores the snapshot taken in Form_Load before the user's layout was applied.
            Call Me.grdDatums.LoadLayout("Factory")

        Catch ex As Exception
            App.FatalError(New ErrorMessage(ex))
            End
        End Try
    End Sub

    Private Sub GridPrintToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles GridPrintToolStripMenuItem.Click

        Try
            Call Me.grdDatums.Print()

        Catch ex As Exception
            App.FatalError(New ErrorMessage(ex))
            End
        End Try
    End Sub

    Private Sub GridExportToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles GridExportToolStripMenuItem.Click

        Try
            ' Export returns the chosen file name, or an empty string when the user picks none.
            Dim strFileName As String = Me.grdDatums.Export
            If strFileName = "" Then Exit Sub '"No file name selected"

            If MessageBox.Show(My.Resources.Messages.OpenFile, Me.Text, MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button1) = System.Windows.Forms.DialogResult.Yes Then

                Using objProcess As New Process()
                    objProcess.StartInfo.FileName = strFileName
                    ' With UseShellExecute the file opens in the program the system associates
                    ' with its type. Disposing the Process object at the end of Using releases
                    ' only the handle, not the opened program.
                    objProcess.StartInfo.UseShellExecute = True
                    objProcess.StartInfo.CreateNoWindow = False
                    Try
                        objProcess.Start()
                    Catch ex As Exception
                        ' A file that cannot be opened is reported with its name in place of {0},
                        ' and the application keeps running.
                        MessageBox.Show(My.Resources.Messages.ErrorOpeningFile.Replace("{0}", objProcess.StartInfo.FileName), Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
                        Exit Sub
                    End Try
                End Using
            End If

        Catch ex As Exception
            App.FatalError(New ErrorMessage(ex))
            End
        End Try
    End Sub

    ''' <summary>
    ''' Four controls share this handler, so changing either column choice or either text reapplies
    ''' both conditions.
    ''' </summary>
    Private Sub cboColumn1_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cboColumn1.SelectedIndexChanged, _
        txtFilter1.TextChanged, cboColumn2.SelectedIndexChanged, txtFilter2.TextChanged

        Try
            Call Filter()

        Catch ex As Exception
            App.FatalError(New ErrorMessage(ex))
            End
        End Try
    End Sub

    Private Sub Filter()

        Try
            Dim Col1 As String = "", Col2 As String = ""

            'Choose the column to use as filter
            For Each objColumn As System.Windows.Forms.DataGridViewColumn In Me.grdDatums.Columns
                ' The combo boxes hold header texts, so each one is matched back to its column's
                ' DataPropertyName. If no header matches, the name stays empty and that condition
                ' is skipped.
                If objColumn.HeaderText = Me.cboColumn1.Text Then Col1 = objColumn.DataPropertyName
                If objColumn.HeaderText = Me.cboColumn2.Text Then Col2 = objColumn.DataPropertyName
            Next

            'Apply filters
            Me.DatumsBindingSource.RemoveFilter()
            ' convert to System.String lets LIKE work on numeric columns as well as text, and the
            ' surrounding asterisks match text anywhere in the value. For example, column Name
            ' with text WGS gives convert([Name], 'System.String') like '*WGS*'.
            If Col1 <> "" And Me.txtFilter1.Text <> "" Then Me.DatumsBindingSource.Filter = "convert([" & Col1 & "], 'System.String') like '*" & EscapeLikeValue(Me.txtFilter1.Text) & "*'"
            If Col2 <> "" And Me.txtFilter2.Text <> "" Then
                ' If the first condition was set, the second is joined to it with AND; if not, the
                ' second condition is the whole filter.
                If Not IsNothing(Me.DatumsBindingSource.Filter) AndAlso Me.DatumsBindingSource.Filter <> "" Then
                    Me.DatumsBindingSource.Filter &= " AND convert([" & Col2 & "], 'System.String') like '*" & EscapeLikeValue(Me.txtFilter2.Text) & "*'"
                Else
                    Me.DatumsBindingSource.Filter = "convert([" & Col2 & "], 'System.String') like '*" & EscapeLikeValue(Me.txtFilter2.Text) & "*'"
                End If
            End If

        Catch ex As Exception
            App.FatalError(New ErrorMessage(ex))
            End
        End Try
    End Sub

    ''' <summary>
    ''' Makes user text literal inside a LIKE pattern: wildcard and bracket characters are wrapped
    ''' in brackets and single quotes are doubled.
    ''' </summary>
    Private Function EscapeLikeValue(ByVal strValue As String) As String
        ' Builds the escaped text one character at a time. For example, 50% becomes 50[%], a'b
        ' becomes a''b, and [x] becomes [[]x[]].
        Dim sb As New System.Text.StringBuilder()
        For Each c As Char In strValue
            Select Case c
                Case "*"c, "%"c, "["c, "]"c
                    sb.Append("[").Append(c).Append("]")
                Case "'"c
                    sb.Append("''")
                Case Else
                    sb.Append(c)
            End Select
        Next
        Return sb.ToString()
    End Function

#End Region 'DataGridView


End Class
