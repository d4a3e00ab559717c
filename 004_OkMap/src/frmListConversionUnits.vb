' Shows the conversion units held in Cartography.App.gConversionUnits in a grid by copying each
' unit into a row of the ConversionUnits table of Dataset11, which the grid reads through
' ConversionUnitsBindingSource sorted by name. On load the form restores its window layout. It
' then snapshots the grid's layout as "Factory" before applying the user's saved layout, so the
' context menu can return to it. After that it fills the data, attaches the grid event handlers
' and fills two column pickers. Each pair of column picker and text box adds a LIKE condition to
' the binding-source filter. Closing saves both layouts, and any exception in a handler goes to
' App.FatalError followed by End, which stops the program.
Imports System.ComponentModel
Imports WinForm

Friend Class frmListConversionUnits
    ''' <summary>
    ''' Sort expression given to the binding source on load; as a DataView sort string, "Name"
    ''' orders rows by the Name column ascending.
    ''' </summary>
    Private cSortConversionUnits As String = "Name"

    Public Sub New()
        InitializeComponent()
        FunctionsResolution.ResizeFormResolution(Me, 100)
        FunctionsTheme.LoadTheme(Me, gPreferences.general.theme)
    End Sub

    Private Sub Form_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        Try
            ' Restores the form's own saved size and position under the empty key, the same key
            ' Form_Closing saves with.
            FunctionsFrm.LoadLayout(Me, "")
            Me.ConversionUnitsBindingSource.Sort = Me.cSortConversionUnits
            ' The order matters: saving "Factory" before loading "" captures the designer's column
            ' layout, which DefaultGridLayoutToolStripMenuItem_Click reloads later. Swapping the
            ' two lines would store the user's layout as the factory one.
            grdConversionUnits.SaveLayout("Factory")
            grdConversionUnits.LoadLayout("")

            ' Data is bound before AddHandlersDataGridView runs, so the grid events raised while
            ' binding in CaricaDati do not reach the grid handlers.
            CaricaDati()
            AddHandlersDataGridView(Me.grdConversionUnits)
            CaricaColumns()
        Catch ex As Exception
            ' End stops the whole program right after the error is reported, so no handler carries
            ' on with a half-loaded form.
            App.FatalError(New ErrorMessage(ex))
            End
        End Try
    End Sub

    ''' <summary>
    ''' Fills both column pickers with the same header texts in grid column order, then preselects
    ''' the Name and Type columns so the two filters start on those fields.
    ''' </summary>
    Private Sub CaricaColumns()
        Dim col As DataGridViewColumn

        Try
            For Each col In Me.grdConversionUnits.Columns
                ' Only bound, visible text-box columns become filter choices; unbound, hidden or
                ' non-text columns cannot be chosen.
                If col.DataPropertyName <> "" And col.Visible Then
                    If TypeOf col Is DataGridViewTextBoxColumn Then
                        Me.cboColumn1.Items.Add(col.HeaderText)
                        Me.cboColumn2.Items.Add(col.HeaderText)
                    End If
                End If
            Next
            ' Columns are looked up by the designer column names, so a renamed column in the
            ' designer makes this throw and end the program through FatalError.
            Me.cboColumn1.Text = Me.grdConversionUnits.Columns(Me.NameDataGridViewTextBoxColumn.Name).HeaderText
            Me.cboColumn2.Text = Me.grdConversionUnits.Columns(Me.TypeDataGridViewTextBoxColumn.Name).HeaderText
        Catch ex As Exception
            App.FatalError(New ErrorMessage(ex))
            End
        End Try
    End Sub

    Private Sub Form_Closing(sender As Object, e As CancelEventArgs) Handles Me.Closing
        Try
            ' Only the "" key is written here, so the "Factory" snapshot taken on load is never
            ' overwritten by the user's layout.
            FunctionsFrm.SaveLayout(Me, "")
            grdConversionUnits.SaveLayout("")
        Catch ex As Exception
            App.FatalError(New ErrorMessage(ex))
            End
        End Try
    End Sub

    Private Sub cmdClose_Click(sender As Object, e As EventArgs) Handles cmdClose.Click
        Try
            ' Close raises Form_Closing, which saves both layouts.
            Me.Close()
        Catch ex As Exception
            App.FatalError(New ErrorMessage(ex))
            End
        End Try
    End Sub

#Region "Grid"

    ''' <summary>
    ''' Only an edit that changes a dirty row's cell to a different, non-empty text gets past the
    ''' early exits to the per-column switch.
    ''' </summary>
    Private Sub DataGridViewCellValidating(sender As Object, e As DataGridViewCellValidatingEventArgs)

        Try
            Dim grd As DataGridViewPlus = CType(sender, DataGridViewPlus)
            ' The row error is cleared before any early exit, so a message from an earlier attempt
            ' disappears even when this edit needs no check.
            grd.Rows(e.RowIndex).ErrorText = String.Empty

            If Not grd.IsCurrentRowDirty Then
                Exit Sub
            End If
            ' Compares as text: a cell holding 1.5 that is retyped as "1.5" counts as unchanged
            ' and exits here.
            If Not IsNothing(grd.Rows(e.RowIndex).Cells(e.ColumnIndex).Value) AndAlso e.FormattedValue.ToString = grd.Rows(e.RowIndex).Cells(e.ColumnIndex).Value.ToString Then
                Exit Sub
            End If

            If String.IsNullOrEmpty(e.FormattedValue.ToString) Then
                Exit Sub
            End If

            If grd.Name = grdConversionUnits.Name Then
                Select Case grd.Columns(e.ColumnIndex).Name
                End Select
            End If
        Catch ex As Exception
            App.FatalError(New ErrorMessage(ex))
            End
        End Try

    End Sub

    Private Sub DataGridViewCellValidated(ByVal sender As Object, ByVal e As DataGridViewCellEventArgs)
        Try
            Dim grd As DataGridViewPlus = CType(sender, DataGridViewPlus)
            If grd.Name = grdConversionUnits.Name Then
                Select Case grd.Columns(e.ColumnIndex).Name
                End Select
            End If
        Catch ex As Exception
            App.FatalError(New ErrorMessage(ex))
            End
        End Try
    End Sub

    ''' <summary>
    ''' Clears every error mark on the row first, then returns early for rows the user has not
    ''' changed and for rows whose first cell has no value.
    ''' </summary>
    Private Sub DataGridViewRowValidating(ByVal sender As Object, ByVal e As DataGridViewCellCancelEventArgs)
        Try
            Dim grd As DataGridViewPlus = CType(sender, DataGridViewPlus)

            grd.Rows(e.RowIndex).ErrorText = String.Empty
            ' And clear the error text for all the cells as well
            For i As Integer = 0 To grd.Rows(e.RowIndex).Cells.Count - 1
                grd.Rows(e.RowIndex).Cells(i).ErrorText = String.Empty
            Next

            If Not grd.IsCurrentRowDirty Then
                Exit Sub
            End If

            If IsNothing(grd.CurrentRow.Cells(0).Value) Then
                Exit Sub
            Else
                If grd.Name = grdConversionUnits.Name Then
                End If
            End If

            If Not e.Cancel Then
                ' The grid is bound to a binding source over a DataTable, so the current item is a
                ' DataRowView, and IsNew is true only for a row added but not yet committed.
                If CType(grd.BindingContext(grd.DataSource, grd.DataMember).Current, DataRowView).IsNew Then
                    If grd.Name = grdConversionUnits.Name Then
                    End If
                End If
            End If

            If Not e.Cancel Then
                If grd.Name = grdConversionUnits.Name Then
                End If
            End If
        Catch ex As Exception
            App.FatalError(New ErrorMessage(ex))
            End
        End Try
    End Sub

    Private Sub DataGridViewUserAddedRow(ByVal sender As Object, ByVal e As DataGridViewRowEventArgs)
        Try
            Dim grd As DataGridViewPlus = CType(sender, DataGridViewPlus)
            ' After the user adds a row, the grid appends a fresh new-row placeholder, so the
            ' added row is second from the end. For example, with five data rows the count becomes
            ' seven and the added row is index 5.
            Dim r As DataGridViewRow = grd.Rows(grd.Rows.Count - 2)

            If grd.Name = grdConversionUnits.Name Then
            End If
        Catch ex As Exception
            App.FatalError(New ErrorMessage(ex))
            End
        End Try
    End Sub

    Private Sub DataGridViewUserDeletingRow(ByVal sender As Object, ByVal e As DataGridViewRowCancelEventArgs)
        Try
            Dim grd As DataGridViewPlus = CType(sender, DataGridViewPlus)
            If grd.Name = grdConversionUnits.Name Then
            End If
            If e.Cancel Then
            End If
        Catch ex As Exception
            App.FatalError(New ErrorMessage(ex))
            End
        End Try

    End Sub
    Private Sub DataGridViewUserDeletedRow(ByVal sender As Object, ByVal e As DataGridViewRowEventArgs)
        Try
            If CType(sender, DataGridViewPlus).Name = grdConversionUnits.Name Then
            End If
        Catch ex As Exception
            App.FatalError(New ErrorMessage(ex))
            End
        End Try
    End Sub

    Private Sub DataGridViewCellBeginEdit(ByVal sender As Object, ByVal e As DataGridViewCellCancelEventArgs)
        Try
            Dim grd As DataGridViewPlus = CType(sender, DataGridViewPlus)
            If grd.Name = grdConversionUnits.Name Then
                Select Case grd.Columns(e.ColumnIndex).Name
                End Select
            End If
        Catch ex As Exception
            App.FatalError(New ErrorMessage(ex))
            End
        End Try
    End Sub

    Private Sub DataGridViewCellEndEdit(ByVal sender As Object, ByVal e As DataGridViewCellEventArgs)
        Try

            Dim grd As DataGridViewPlus = CType(sender, DataGridViewPlus)

            ' Removes any error mark left on the edited cell once its editing ends.
            grd.Rows(e.RowIndex).Cells(e.ColumnIndex).ErrorText = String.Empty

            If grd.Name = grdConversionUnits.Name Then
                Select Case grd.Columns(e.ColumnIndex).Name
                End Select
            End If
            If grd.Name = grdConversionUnits.Name Then
                Select Case grd.Columns(e.ColumnIndex).Name
                End Select
            End If
        Catch ex As Exception
            App.FatalError(New ErrorMessage(ex))
            End
        End Try
    End Sub

    Private Sub DataGridViewCellPainting(ByVal sender As Object, ByVal e As DataGridViewCellPaintingEventArgs)
        Try
            Dim grd As DataGridViewPlus = CType(sender, DataGridViewPlus)
            ' Header cells arrive with index -1, and these checks keep later indexing inside the
            ' current rows and columns.
            If e.RowIndex < 0 Or e.ColumnIndex < 0 Then
                Exit Sub
            End If
            If e.RowIndex > grd.Rows.Count - 1 Then
                Exit Sub
            End If
            If e.ColumnIndex > grd.Columns.Count - 1 Then
                Exit Sub
            End If
            If grd.Name = grdConversionUnits.Name Then
                Select Case grd.Columns(e.ColumnIndex).Name
                End Select
            End If
        Catch ex As Exception
            App.FatalError(New ErrorMessage(ex))
            End
        End Try
    End Sub

    Private Sub DataGridViewCellMouseClick(ByVal sender As Object, ByVal e As DataGridViewCellMouseEventArgs)
        Try
            Dim grd As DataGridViewPlus = CType(sender, DataGridViewPlus)
            If e.RowIndex < 0 Or e.ColumnIndex < 0 Then
                Exit Sub
            End If
            If e.RowIndex > grd.Rows.Count - 1 Then
                Exit Sub
            End If
            If e.ColumnIndex > grd.Columns.Count - 1 Then
                Exit Sub
            End If
            ' Clicks on a read-only grid, column or cell stop here. All three indexes were
            ' range-checked above, so evaluating every operand with Or cannot fail.
            If grd.ReadOnly Or grd.Columns(e.ColumnIndex).ReadOnly Or grd.Rows(e.RowIndex).Cells(e.ColumnIndex).ReadOnly Then
                Exit Sub
            End If

            If grd.Name = grdConversionUnits.Name Then
                Select Case grd.Columns(e.ColumnIndex).Name
                End Select
            End If
        Catch ex As Exception
            App.FatalError(New ErrorMessage(ex))
            End
        End Try
    End Sub

    ''' <summary>
    ''' Handlers are attached with AddHandler, so this must run once per grid; a second call would
    ''' attach each one again and run it twice per event.
    ''' </summary>
    Private Sub AddHandlersDataGridView(grd As DataGridViewPlus)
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
        Catch ex As Exception
            App.FatalError(New ErrorMessage(ex))
            End
        End Try
    End Sub

#End Region

    ''' <summary>
    ''' Rebuilds the table from the global collection. The grid is unbound first so it does not
    ''' react to each cleared and added row, and it is rebound at the end; when the collection is
    ''' Nothing the table stays empty.
    ''' </summary>
    Public Sub CaricaDati()
        Try
            Me.Cursor = Cursors.WaitCursor
            Me.grdConversionUnits.DataSource = Nothing
            Me.Dataset11.Clear()
            ' Constraints are off while loading so rows can be added without per-row checks.
            ' Turning them back on below re-checks everything, and a violation throws and ends in
            ' FatalError.
            Me.Dataset11.EnforceConstraints = False

            Me.Dataset11.ConversionUnits.BeginLoadData()
            'Load dei dati
            If Not IsNothing(Cartography.App.gConversionUnits) Then
                For i As Integer = 0 To Cartography.App.gConversionUnits.conversionUnitCollection.Count - 1
                    Dim r As DataRow
                    r = Dataset11.ConversionUnits.NewRow
                    r("Name") = Cartography.App.gConversionUnits.conversionUnitCollection(i).name
                    r("IdUnit") = Cartography.App.gConversionUnits.conversionUnitCollection(i).idUnit
                    r("Type") = Cartography.App.gConversionUnits.conversionUnitCollection(i).type
                    r("Nick") = Cartography.App.gConversionUnits.conversionUnitCollection(i).nick
                    r("NickArea") = Cartography.App.gConversionUnits.conversionUnitCollection(i).nickArea
                    r("Scale") = Cartography.App.gConversionUnits.conversionUnitCollection(i).scale
                    ' Offset is written only when the unit marks it as specified; otherwise the
                    ' column keeps its default value.
                    If Cartography.App.gConversionUnits.conversionUnitCollection(i).poffsetSpecified Then
                        r("Offset") = Cartography.App.gConversionUnits.conversionUnitCollection(i).offset
                    End If
                    Dataset11.ConversionUnits.Rows.Add(r)
                Next
            End If
            Me.Dataset11.ConversionUnits.EndLoadData()
            Me.Dataset11.EnforceConstraints = True
            ' Marks every loaded row as unchanged, so row states and IsNew later reflect only the
            ' user's edits.
            Me.Dataset11.AcceptChanges()
            Me.grdConversionUnits.DataSource = Me.ConversionUnitsBindingSource
            ' Selection moves to the first Name cell only when rows exist and the column is
            ' visible, since making a hidden cell current throws.
            If grdConversionUnits.RowCount > 0 AndAlso grdConversionUnits.Columns(NameDataGridViewTextBoxColumn.Name).Visible Then
                Me.grdConversionUnits.CurrentCell = grdConversionUnits.Rows(0).Cells(NameDataGridViewTextBoxColumn.Name)
            End If
            Me.grdConversionUnits.Focus()
        Catch ex As Exception
            App.FatalError(New ErrorMessage(ex))
            End
        Finally
            ' Restores the normal cursor on the normal path.
            Me.Cursor = Cursors.Default
        End Try
    End Sub

#Region "Context Menu"
    ''' <summary>
    ''' The menu stays closed when there is no current row, when the current row is the new-row
    ''' placeholder, or when it holds uncommitted edits.
    ''' </summary>
    Private Sub ContextMenuStrip1_Opening(sender As Object, e As CancelEventArgs) Handles ContextMenuStrip1.Opening
        Try
            If IsNothing(grdConversionUnits.CurrentRow) Then
                e.Cancel = True
                Exit Sub
            End If
            If grdConversionUnits.CurrentRow.Index = grdConversionUnits.NewRowIndex Then
                e.Cancel = True
                Exit Sub
            End If
            If grdConversionUnits.IsCurrentRowDirty Then
                e.Cancel = True
                Exit Sub
            End If
        Catch ex As Exception
            App.FatalError(New ErrorMessage(ex))
            End
        End Try
    End Sub

    Private Sub DefaultGridLayoutToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DefaultGridLayoutToolStripMenuItem.Click
        Try
            ' Reloads the designer layout captured in Form_Load.
            grdConversionUnits.LoadLayout("Factory")
        Catch ex As Exception
            App.FatalError(New ErrorMessage(ex))
            End
        End Try
    End Sub

    Private Sub GridPrintToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles GridPrintToolStripMenuItem.Click
        Try
            grdConversionUnits.Print()
        Catch ex As Exception
            App.FatalError(New ErrorMessage(ex))
            End
        End Try
    End Sub

    Private Sub GridExportToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles GridExportToolStripMenuItem.Click
        Try
            ' Export returns the written file's path; an empty string ends the action without
            ' asking to open anything.
            Dim NewFile As String = grdConversionUnits.Export()
            If NewFile = "" Then Exit Sub
            If MessageBox.Show(My.Resources.Messages.OpenFile, Me.Text, MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button1) = Windows.Forms.DialogResult.Yes Then
                Using proc As New Process
                    proc.StartInfo.FileName = NewFile
                    ' Shell execute opens the file with whatever program is associated with its
                    ' type. A start failure is caught locally and only shown as a message, not
                    ' treated as fatal.
                    proc.StartInfo.UseShellExecute = True
                    proc.StartInfo.CreateNoWindow = False
                    Try
                        proc.Start()
                    Catch ex As Exception
                        ' The {0} placeholder in the resource text is replaced by the exported
                        ' file's path.
                        MessageBox.Show(My.Resources.Messages.ErrorOpeningFile.Replace("{0}", proc.StartInfo.FileName), Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
                    End Try
                End Using
            End If
        Catch ex As Exception
            App.FatalError(New ErrorMessage(ex))
            End
        End Try
    End Sub

#End Region

#Region "Filter"

    ''' <summary>
    ''' One handler serves four events: changing either column picker or either filter text reruns
    ''' Filter.
    ''' </summary>
    Private Sub cboColumn1_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cboColumn1.SelectedIndexChanged, txtFilter1.TextChanged, cboColumn2.SelectedIndexChanged, txtFilter2.TextChanged
        Try
            Filter()
        Catch ex As Exception
            App.FatalError(New ErrorMessage(ex))
            End
        End Try
    End Sub

    ''' <summary>
    ''' Maps each picker's header text back to a DataPropertyName, so if two columns share a header
    ''' the later one wins. It then rebuilds the filter from scratch. For example, Name with "km"
    ''' and Type with "Len" gives convert([Name], 'System.String') like '*km*' AND convert([Type],
    ''' 'System.String') like '*Len*'.
    ''' </summary>
    Private Sub Filter()
        Dim usc As DataGridViewColumn
        Dim ColonnaNome As String
        Dim ColonnaTipo As String
        Try
            ColonnaNome = ""
            ColonnaTipo = ""


            'ricerco i nomi delle colonne da filtrare
            For Each usc In Me.grdConversionUnits.Columns
                If usc.HeaderText = Me.cboColumn1.Text Then
                    ColonnaNome = usc.DataPropertyName
                End If
                If usc.HeaderText = Me.cboColumn2.Text Then
                    ColonnaTipo = usc.DataPropertyName
                End If
            Next

            With Me.ConversionUnitsBindingSource
                ' RemoveFilter leaves Filter empty, so the test below falls to the Else branch
                ' when only the second text is filled.
                .RemoveFilter()
                If ColonnaNome <> "" And Me.txtFilter1.Text <> "" Then
                    'imposto il parametro di filtraggio
                    .Filter = "convert([" & ColonnaNome & "], 'System.String') like '*" & EscapeLikeValue(Me.txtFilter1.Text) & "*'"
                End If
                If ColonnaTipo <> "" And Me.txtFilter2.Text <> "" Then
                    If Not IsNothing(.Filter) AndAlso .Filter <> "" Then
                        .Filter &= " AND convert([" & ColonnaTipo & "], 'System.String') like '*" & EscapeLikeValue(Me.txtFilter2.Text) & "*'"
                    Else
                        .Filter = "convert([" & ColonnaTipo & "], 'System.String') like '*" & EscapeLikeValue(Me.txtFilter2.Text) & "*'"
                    End If
                End If
            End With

        Catch ex As Exception
            App.FatalError(New ErrorMessage(ex))
            End
        End Try
    End Sub

    ''' <summary>
    ''' Makes user text literal inside a quoted LIKE pattern: brackets and wildcards are wrapped in
    ''' brackets and quotes are doubled. For example, 50%'s becomes 50[%]''s.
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
