Imports Cartography
Imports WinForm

Friend Class frmListSymbol
    ''' <summary>
    ''' Sort expression for SymbolsBindingSource. It sorts ascending by the Desc column and is set
    ''' again before each layout snapshot.
    ''' </summary>
    Private cSortSymbols As String = "Desc"
    ''' <summary>
    ''' Holds the description both ways. Set it before the form loads to preselect that row; read it
    ''' after close for the picked symbol. Cancel leaves it unchanged, and "" means nothing
    ''' preselected.
    ''' </summary>
    Friend mSymbolDesc As String = ""
    ''' <summary>
    ''' Initializes form, resolution and theme
    ''' </summary>
    ''' <created>20/12/2006</created>
    Public Sub New()
        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        ' form resolution
        WinForm.FunctionsResolution.ResizeFormResolution(Me, 100)
        ' carica impostazioni tema
        WinForm.FunctionsTheme.LoadTheme(Me, App.gPreferences.general.theme)
    End Sub

#Region "Event Form"
    ''' <summary>
    ''' Form load, Takes data, and initializes setting on the data grid
    ''' </summary>
    ''' <created>20/12/2006</created>
    Private Sub Form_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            ' The order matters. The sort and the "Factory" snapshot are taken before the user's
            ' saved layout is loaded, so the reset menu returns to the designer layout. Row
            ' selection runs last because it scans rows that CaricaDati has just loaded.
            LoadLayout(Me, "")
            ' order data in grid
            SymbolsBindingSource.Sort = cSortSymbols
            ' salva impostazione griglia
            grdSymbols.SaveLayout("Factory")
            ' carica impostazione griglia
            grdSymbols.LoadLayout("")
            ' Carica dati
            CaricaDati()
            ' carica eventi
            AddHandlersDataGridView(grdSymbols)
            ' carica nomi delle colonne nella combo
            CaricaColumns()
            ' seleziona riga corrente su cui lavorare o quella che carica in automatico
            SelezionaRigaCorrente()
        Catch ex As Exception
            ' Every handler in this form ends the whole application after reporting an exception,
            ' not just this window.
            FatalError(New ErrorMessage(ex))
            End
        End Try
    End Sub

    ''' <summary>
    ''' Takes the names of the columns entered into the grid, and load combobox to search for columns
    ''' </summary>
    ''' <created>18/08/2007</created>
    Private Sub CaricaColumns()
        Try
            ' estrae titoli dalle colonne
            For Each d As DataGridViewColumn In grdSymbols.Columns
                ' Only visible, data-bound text columns can be filtered on.
                If d.DataPropertyName <> "" And d.Visible Then
                    ' legge solo colonne di testo
                    If TypeOf d Is DataGridViewTextBoxColumn Then
                        ' The combo holds header texts, not property names; Filter maps the chosen
                        ' header back to its DataPropertyName.
                        cboColumn1.Items.Add(d.HeaderText)
                    End If
                End If
            Next
            ' seleziona prima riga
            cboColumn1.Text = grdSymbols.Columns(DescDataGridViewTextBoxColumn.Name).HeaderText
        Catch ex As Exception
            FatalError(New ErrorMessage(ex))
            End
        End Try
    End Sub

    ''' <summary>
    ''' Selects the symbol named passed by updates with the current one.
    ''' </summary>
    ''' <created>20/11/2007</created>
    Private Sub SelezionaRigaCorrente()
        Try
            ' With no preselected description, the current cell stays on the first row as set by
            ' CaricaDati.
            If mSymbolDesc <> "" Then
                Me.grdSymbols.ClearSelection()
                For Each r As DataGridViewRow In grdSymbols.Rows
                    ' The comparison is exact and case-sensitive, and only the first matching row
                    ' is selected.
                    If r.Cells(DescDataGridViewTextBoxColumn.Name).Value.ToString = mSymbolDesc Then
                        grdSymbols.CurrentCell = r.Cells(DescDataGridViewTextBoxColumn.Name)
                        ' Scrolls so the matched row is the top visible row.
                        grdSymbols.FirstDisplayedScrollingRowIndex = r.Index
                        r.Selected = True
                        Exit For
                    End If
                Next
            End If
        Catch ex As Exception
            FatalError(New ErrorMessage(ex))
            End
        End Try
    End Sub

    ''' <summary>
    ''' Save the form
    ''' </summary>
    ''' <created>20/12/2006</created>
    Private Sub Form_Closing(ByVal sender As System.Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles MyBase.Closing
        Try
            ' salva impostazioni
            SaveLayout(Me, "")
            ' The "" key is the user layout that Form_Load reads back, so it is written on every
            ' close, accepted or cancelled.
            grdSymbols.SaveLayout("")
        Catch ex As Exception
            FatalError(New ErrorMessage(ex))
            End
        End Try
    End Sub
#End Region

#Region "Toolbar"
    ''' <summary>
    ''' close the window
    ''' </summary>
    ''' <created>20/12/2006</created>
    Private Sub cmdCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCancel.Click
        ' No is the default button, so pressing Enter keeps the form open and the data untouched.
        Try
            ' verifica se sono stati apportati cambiamenti
            If Dataset11.HasChanges Then
                ' sono stati apportati cambiamenti, vuole annullarli?
                If MessageBox.Show(My.Resources.Messages.DataModifiedContinue, Me.Text, MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = Windows.Forms.DialogResult.No Then
                    Exit Sub
                End If
            End If
            Me.Close()
        Catch ex As Exception
            FatalError(New ErrorMessage(ex))
            End
        End Try
    End Sub

    ''' <summary>
    ''' Takes the selected symbol name and close the form
    ''' </summary>
    ''' <created>20/11/2007</created>
    Private Sub cmdAccept_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdAccept.Click
        Try
            ' With an empty list, or a filter that matches nothing, the form stays open and
            ' mSymbolDesc keeps its previous value.
            If grdSymbols.RowCount <= 0 Then Exit Sub
            ' Reads the current row through the sorted and filtered view. The DataRowView's Row is
            ' the underlying table row, whatever its position in the view.
            Dim rCurrent As DataRow = CType(CType(MyBase.BindingContext(grdSymbols.DataSource, ""), System.Windows.Forms.CurrencyManager).Current, System.Data.DataRowView).Row
            ' legge descrizione del simbolo selezionato
            mSymbolDesc = CStr(rCurrent.Item("Desc"))
            Me.Close()
        Catch ex As Exception
            FatalError(New ErrorMessage(ex))
            End
        End Try
    End Sub

    ''' <summary>
    ''' Reloads data in the grid
    ''' </summary>
    ''' <created>20/12/2006</created>
    Private Sub cmdRefresh_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdRefresh.Click
        ' Reloads from gSymbols. The BindingSource keeps its Sort and Filter, so the new rows come
        ' back sorted and filtered as before.
        Try
            ' verifica se sono stati apportati cambiamenti
            If Dataset11.HasChanges Then
                ' sono stati apportati cambiamenti, vuole continuare?
                If MessageBox.Show(My.Resources.Messages.DataModifiedContinue, Me.Text, MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = Windows.Forms.DialogResult.No Then
                    Exit Sub
                End If
            End If
            CaricaDati()
        Catch ex As Exception
            FatalError(New ErrorMessage(ex))
            End
        End Try
    End Sub
#End Region

#Region "Grid"

    Private Sub DataGridViewCellValidating(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellValidatingEventArgs)
        Try
            Dim grd As DataGridViewPlus = CType(sender, DataGridViewPlus)
            ' Clears the row error before rechecking, so an old message does not outlive the edit.
            grd.Rows(e.RowIndex).ErrorText = String.Empty
            ' A cell whose stored value is Nothing counts as modified. Unchanged or empty input is
            ' accepted without further checks.
            If grd.IsCurrentRowDirty Then
                ' verifica se cella modificata
                If IsNothing(grd.Rows(e.RowIndex).Cells(e.ColumnIndex).Value) Then
                ElseIf e.FormattedValue.ToString = grd.Rows(e.RowIndex).Cells(e.ColumnIndex).Value.ToString Then
                    ' cella non modificata
                    Exit Sub
                End If
                ' verifica contenuto cella
                If String.IsNullOrEmpty(e.FormattedValue.ToString) Then
                    Exit Sub
                End If
                If grd.Name = grdSymbols.Name Then
                    Select Case grd.Columns(e.ColumnIndex).Name
                    End Select
                End If
            End If
        Catch ex As Exception
            FatalError(New ErrorMessage(ex))
            End
        End Try
    End Sub

    Private Sub DataGridViewCellValidated(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs)
        Try
            Dim grd As DataGridViewPlus = CType(sender, DataGridViewPlus)
            If grd.Name = grdSymbols.Name Then
                Select Case grd.Columns(e.ColumnIndex).Name
                End Select
            End If
        Catch ex As Exception
            FatalError(New ErrorMessage(ex))
            End
        End Try
    End Sub

    Private Sub DataGridViewRowValidating(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellCancelEventArgs)
        Try
            Dim grd As DataGridViewPlus = CType(sender, DataGridViewPlus)
            ' Row and cell error texts are cleared first, so only errors raised in this pass
            ' remain.
            grd.Rows(e.RowIndex).ErrorText = String.Empty
            ' imposta a true
            For i As Integer = 0 To grd.Rows(e.RowIndex).Cells.Count - 1
                grd.Rows(e.RowIndex).Cells(i).ErrorText = String.Empty
            Next
            If grd.IsCurrentRowDirty Then
                ' verifica se riga modificata
                If IsNothing(grd.CurrentRow.Cells(0).Value) Then
                    Exit Sub
                End If
                ' verifica validità
                If grd.Name = grdSymbols.Name Then
                End If
                ' Once e.Cancel is set, later checks are skipped and the user stays on the row.
                If e.Cancel Then
                    ' correggere errore prima utilizzare riga
                    Exit Sub
                End If
                ' verifica duplicati su DB
                If DirectCast(grd.BindingContext(grd.DataSource, grd.DataMember).Current, System.Data.DataRowView).IsNew Then
                    If grd.Name = grdSymbols.Name Then

                    End If
                End If
                If e.Cancel Then
                    ' correggere errore prima utilizzare riga
                    Exit Sub
                End If
                ' esecuzione preliminare a update query
                If grd.Name = grdSymbols.Name Then
                End If
            End If
        Catch ex As Exception
            FatalError(New ErrorMessage(ex))
            End
        End Try
    End Sub

    Private Sub DataGridViewUserAddedRow(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewRowEventArgs)
        Try
            Dim grd As DataGridViewPlus = CType(sender, DataGridViewPlus)
            ' The last row is the new-row placeholder, so the row the user just added sits one
            ' above it.
            Dim newRow As DataGridViewRow = grd.Rows(grd.Rows.Count - 2)
            If grd.Name = grdSymbols.Name Then
                ' Imposta valori predefiniti
            End If
        Catch ex As Exception
            FatalError(New ErrorMessage(ex))
            End
        End Try
    End Sub

    Private Sub DataGridViewUserDeletingRow(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewRowCancelEventArgs)
        Try
            ' verifica se occorre fare qualcosa prima della cancellazione
            Dim grd As DataGridViewPlus = CType(sender, DataGridViewPlus)
            If grd.Name = grdSymbols.Name Then
            End If
            If e.Cancel Then
                ' non rimuovere
                Exit Sub
            End If
        Catch ex As Exception
            FatalError(New ErrorMessage(ex))
            End
        End Try
    End Sub

    Private Sub DataGridViewUserDeletedRow(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewRowEventArgs)
        Try
            ' verifica se occorre fare qualcosa dopo la cancellazione
            Dim grd As DataGridViewPlus = CType(sender, DataGridViewPlus)
            If grd.Name = grdSymbols.Name Then
            End If
        Catch ex As Exception
            FatalError(New ErrorMessage(ex))
            End
        End Try
    End Sub

#Region "Cell Events"

    Private Sub DataGridViewCellBeginEdit(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellCancelEventArgs)
        Try
            Dim grd As DataGridViewPlus = CType(sender, DataGridViewPlus)
            If grd.Name = grdSymbols.Name Then
                Select Case grd.Columns(e.ColumnIndex).Name
                End Select
            End If
        Catch ex As Exception
            FatalError(New ErrorMessage(ex))
            End
        End Try
    End Sub

    Private Sub DataGridViewCellEndEdit(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs)
        Try
            Dim grd As DataGridViewPlus = CType(sender, DataGridViewPlus)
            grd.Rows(e.RowIndex).Cells(e.ColumnIndex).ErrorText = String.Empty
            ' inserire istruzioni che riguardano tutte le griglie
            ' INIZIO ISTRUZIONI
            If grd.Name = grdSymbols.Name Then
                Select Case grd.Columns(e.ColumnIndex).Name
                End Select
            End If
            ' FINE ISTRUZIONI
            If grd.Name = grdSymbols.Name Then
                Select Case grd.Columns(e.ColumnIndex).Name
                    ' inserire istruzioni che riguardano solo questa griglia
                End Select
            End If
        Catch ex As Exception
            FatalError(New ErrorMessage(ex))
            End
        End Try
    End Sub

    Private Sub DataGridViewCellPainting(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellPaintingEventArgs)
        Try
            Dim grd As DataGridViewPlus = CType(sender, DataGridViewPlus)
            ' verifica se la cella è un intestazione, se la colonna o la riga è valida
            If e.RowIndex < 0 Or e.ColumnIndex < 0 Then
                Exit Sub
            ElseIf e.RowIndex > grd.Rows.Count - 1 Then
                Exit Sub
            ElseIf e.ColumnIndex > grd.Columns.Count - 1 Then
                Exit Sub
            End If
            ' inserire istruzioni che riguardano tutte le griglie
            ' INIZIO ISTRUZIONI
            If grd.Name = grdSymbols.Name Then
                Select Case grd.Columns(e.ColumnIndex).Name
                End Select
            End If
            ' FINE ISTRUZIONI
        Catch ex As Exception
            FatalError(New ErrorMessage(ex))
            End
        End Try
    End Sub

    Private Sub DataGridViewCellMouseClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellMouseEventArgs)
        Try
            Dim grd As DataGridViewPlus = CType(sender, DataGridViewPlus)
            ' verifica se la cella è un intestazione, se la colonna o la riga è valida
            If e.RowIndex < 0 Or e.ColumnIndex < 0 Then
                Exit Sub
            ElseIf e.RowIndex > grd.Rows.Count - 1 Then
                Exit Sub
            ElseIf e.ColumnIndex > grd.Columns.Count - 1 Then
                Exit Sub
            End If
            ' verifica se è possibile selezionare/modificare la cella
            If grd.ReadOnly Or grd.Columns(e.ColumnIndex).ReadOnly Or grd.Rows(e.RowIndex).Cells(e.ColumnIndex).ReadOnly Then
                Exit Sub
            End If
            ' inserire istruzioni che riguardano tutte le griglie
            ' INIZIO ISTRUZIONI
            If grd.Name = grdSymbols.Name Then
                Select Case grd.Columns(e.ColumnIndex).Name
                End Select
            End If
            ' FINE ISTRUZIONI
        Catch ex As Exception
            FatalError(New ErrorMessage(ex))
            End
        End Try
    End Sub

    Private Sub DataGridViewCellMouseDoubleClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellMouseEventArgs)
        Try
            Dim grd As DataGridViewPlus = CType(sender, DataGridViewPlus)
            ' verifica se la cella è un intestazione, se la colonna o la riga è valida
            If e.RowIndex < 0 Or e.ColumnIndex < 0 Then
                Exit Sub
            ElseIf e.RowIndex > grd.Rows.Count - 1 Then
                Exit Sub
            ElseIf e.ColumnIndex > grd.Columns.Count - 1 Then
                Exit Sub
            End If
            ' Double-clicking any data cell returns that row's Desc, whichever column was clicked.
            mSymbolDesc = CStr(grd.Item(DescDataGridViewTextBoxColumn.Name, e.RowIndex).Value)
            ' uscita da modulo
            Me.Close()
        Catch ex As Exception
            FatalError(New ErrorMessage(ex))
            End
        End Try
    End Sub
#End Region

    Private Sub AddHandlersDataGridView(ByVal grd As DataGridViewPlus)
        Try
            AddHandler grd.CellValidating, AddressOf DataGridViewCellValidating
            AddHandler grd.CellValidated, AddressOf DataGridViewCellValidated
            AddHandler grd.RowValidating, AddressOf DataGridViewRowValidating
            AddHandler grd.UserAddedRow, AddressOf DataGridViewUserAddedRow
            AddHandler grd.UserDeletingRow, AddressOf DataGridViewUserDeletingRow
            AddHandler grd.UserDeletedRow, AddressOf DataGridViewUserDeletedRow
#Region "Cell Events"
            AddHandler grd.CellBeginEdit, AddressOf DataGridViewCellBeginEdit
            AddHandler grd.CellEndEdit, AddressOf DataGridViewCellEndEdit
            AddHandler grd.CellPainting, AddressOf DataGridViewCellPainting
            AddHandler grd.CellMouseClick, AddressOf DataGridViewCellMouseClick
            AddHandler grd.CellMouseDoubleClick, AddressOf DataGridViewCellMouseDoubleClick
#End Region
        Catch ex As Exception
            FatalError(New ErrorMessage(ex))
            End
        End Try
    End Sub
#End Region

#Region "Data"
    ''' <summary>
    ''' Takes data and loads a row for each symbol
    ''' </summary>
    ''' <created>20/12/2006</created>
    Public Sub CaricaDati()
        Try
            ' The data source is detached before clearing, so the grid does not react to each
            ' removed or added row.
            Cursor = Cursors.WaitCursor
            ' disimposta sorgente dati
            grdSymbols.DataSource = Nothing
            ' EnforceConstraints off and BeginLoadData suspend constraint checks and index upkeep
            ' during the bulk add; both are restored after the loop.
            Dataset11.Clear()
            ' Imposta valori  columns senza error provider
            Dataset11.EnforceConstraints = False
            ' inizia caricamento dati
            Dataset11.Symbols.BeginLoadData()
            ' When gSymbols is Nothing, the table stays empty and the grid shows no rows.
            If IsNothing(gSymbols) = False Then
                ' aggiorna lista simboli
                For i As Integer = 0 To gSymbols.symbolCollection.Count - 1
                    ' imposta riga nella tabella
                    Dim nrow As DataRow = Dataset11.Symbols.NewRow
                    ' Only the description is copied into each row, one row per symbol in
                    ' collection order; the view then sorts them.
                    nrow.Item("Desc") = gSymbols.symbolCollection(i).desc
                    ' AcceptChanges below marks these rows Unchanged, so HasChanges is False
                    ' straight after a load and Cancel or Refresh do not prompt.
                    Dataset11.Symbols.Rows.Add(nrow)
                Next
            End If
            ' finisce caricamento dati
            Dataset11.Symbols.EndLoadData()
            ' Riabilita valori columns senza error provider
            Dataset11.EnforceConstraints = True
            ' rimuove modifiche 
            Dataset11.AcceptChanges()
            ' carica dati nella griglia
            grdSymbols.DataSource = SymbolsBindingSource
            ' posiziona su prima riga
            If grdSymbols.RowCount > 0 Then
                ' Gives the currency manager a current row, so Accept works without a click.
                grdSymbols.CurrentCell = grdSymbols.Rows(0).Cells(DescDataGridViewTextBoxColumn.Name)
            End If
            ' imposta focus su griglia
            grdSymbols.Focus()
        Catch ex As Exception
            FatalError(New ErrorMessage(ex))
            End
        Finally
            ' Restores the cursor on the success path.
            Cursor = Cursors.Default
        End Try
    End Sub
#End Region

#Region "Popup"

    ''' <summary>
    ''' Cancels the popup when there is no valid current row
    ''' </summary>
    ''' <created>26/06/2017</created>
    Private Sub ContextMenuStrip1_Opening(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles ContextMenuStrip1.Opening
        Try
            ' The menu is refused with no current row (empty grid), on the new-row placeholder, or
            ' while the current row has uncommitted edits.
            If IsNothing(grdSymbols.CurrentRow) Then
                e.Cancel = True
                Exit Sub
            End If
            If grdSymbols.CurrentRow.Index = grdSymbols.NewRowIndex Then
                e.Cancel = True
                Exit Sub
            End If
            If grdSymbols.IsCurrentRowDirty Then
                e.Cancel = True
            End If
        Catch ex As Exception
            FatalError(New ErrorMessage(ex))
            End
        End Try
    End Sub

    ''' <summary>
    ''' Restores the default, original layout
    ''' </summary>
    ''' <created>02/04/2012</created>
    Private Sub DefaultGridLayoutToolStripMenuItem_Click(sender As Object, e As System.EventArgs) Handles DefaultGridLayoutToolStripMenuItem.Click
        Try
            ' Restores the snapshot taken in Form_Load before the user layout was applied.
            grdSymbols.LoadLayout("Factory")
        Catch ex As Exception
            FatalError(New ErrorMessage(ex))
            End
        End Try
    End Sub

    ''' <summary>
    ''' Send to print
    ''' </summary>
    ''' <created>02/04/2012</created>
    Private Sub GridPrintToolStripMenuItem_Click(sender As Object, e As System.EventArgs) Handles GridPrintToolStripMenuItem.Click
        Try
            grdSymbols.Print()
        Catch ex As Exception
            FatalError(New ErrorMessage(ex))
            End
        End Try
    End Sub

    ''' <summary>
    ''' Export to an external program
    ''' </summary>
    ''' <created>02/04/2012</created>
    Private Sub GridExportToolStripMenuItem_Click(sender As Object, e As System.EventArgs) Handles GridExportToolStripMenuItem.Click
        Try
            Dim fileName As String = grdSymbols.Export()
            ' An empty name means no file was written, so there is nothing to open.
            If fileName = "" Then Exit Sub
            If MessageBox.Show(My.Resources.Messages.OpenFile, Me.Text, MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button1) = DialogResult.Yes Then
                ' apre il file esportato
                Using myProcess As Process = New Process
                    myProcess.StartInfo.FileName = fileName
                    ' Shell execute opens the file with the program associated with its extension,
                    ' rather than running it as an executable.
                    myProcess.StartInfo.UseShellExecute = True
                    myProcess.StartInfo.CreateNoWindow = False
                    Try
                        myProcess.Start()
                    Catch ex As Exception
                        ' A failure to open the file is reported and not fatal, unlike every other
                        ' error in this form. "{0}" in the message is replaced by the file name.
                        MessageBox.Show(My.Resources.Messages.ErrorOpeningFile.Replace("{0}", myProcess.StartInfo.FileName), Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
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
    ''' Handles both the combo and the text box, so the filter is rebuilt on every keystroke and
    ''' every column change.
    ''' </summary>
    Private Sub cboColumn1_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboColumn1.SelectedIndexChanged, txtFilter1.TextChanged
        Try
            ' filtra righe
            Filter()
        Catch ex As Exception
            FatalError(New ErrorMessage(ex))
            End
        End Try
    End Sub

    Private Sub Filter()
        Try
            ' individua campo selezionato
            Dim fldName As String = ""
            ' There is no Exit For, so if two columns share a header text, the last one's property
            ' is used.
            For Each d As DataGridViewColumn In grdSymbols.Columns
                If d.HeaderText = cboColumn1.Text Then
                    fldName = d.DataPropertyName
                End If
            Next
            ' filtra
            SymbolsBindingSource.RemoveFilter()
            ' Filtering needs both a mapped column and some text; otherwise RemoveFilter above
            ' leaves all rows visible.
            If Not fldName = "" And txtFilter1.Text <> "" Then
                ' protegge caratteri speciali del filtro
                Dim filterText As String = ""
                For Each c As Char In txtFilter1.Text
                    ' In a DataView LIKE, * and % are wildcards, and a character in brackets is
                    ' taken literally. For example, "50%" becomes "50[%]". Quotes are doubled for
                    ' the string literal, so "O'Hara" becomes "O''Hara". Typing "ab" on Desc gives
                    ' convert([Desc], 'System.String') like '*ab*', a substring match; convert
                    ' also lets non-text columns be searched.
                    If c = "["c Or c = "]"c Or c = "*"c Or c = "%"c Then
                        filterText &= "[" & c & "]"
                    ElseIf c = "'"c Then
                        filterText &= "''"
                    Else
                        filterText &= c
                    End If
                Next
                ' filtro elimina tutto a parte voci contenute in lista
                SymbolsBindingSource.Filter = "convert([" & fldName & "], 'System.String') like '*" & filterText & "*'"
            End If
        Catch ex As Exception
            FatalError(New ErrorMessage(ex))
            End
        End Try
    End Sub
#End Region

End Class
