Imports System.ComponentModel
Imports System.Drawing.Printing
Imports System.IO

''' <summary>
''' DataGridView that keeps its column layout in a per-user XML file, prints and exports its rows
''' (CSV or HTML) after asking for the columns, rows and title in frmGridExportOptions, shades
''' read-only columns and raises CustomComboClick when the drop-down icon of a custom combo cell is
''' clicked.
''' </summary>
Public Class DataGridViewPlus
    Inherits DataGridView

#Region "Properties and Events"

    Public Enum ExportFormatType
        Csv = 0
        Html = 1
    End Enum

    Public Delegate Sub CustomComboClickEventHandler(sender As Object, e As DataGridViewCellEventArgs)

    <Description("Scatta quando l'utente clicca l'icona a discesa di una cella DataGridViewCustomCombo")>
    Public Event CustomComboClick As CustomComboClickEventHandler

    Private mTheme As String = "light"
    Private mScalePercent As Integer = 100
    Private mColumnReadOnlyColor As Color = Color.Empty
    Private mSortMaxFields As Integer = 1

    <Description("Tema UI")>
    <Browsable(True)>
    <Category("Layout")>
    Public Property Theme As String
        Get
            Return mTheme
        End Get
        Set
            mTheme = Value
        End Set
    End Property

    <Description("Scala in % dei controlli")>
    <Browsable(True)>
    <Category("Layout")>
    Public Property ScalePercent As Integer
        Get
            Return mScalePercent
        End Get
        Set
            mScalePercent = Value
        End Set
    End Property

    ''' <summary>
    ''' Color.Empty leaves read-only columns in the normal cell colour.
    ''' </summary>
    <Description("Colore di sfondo delle colonne in sola lettura")>
    <Category("Appearance")>
    Public Property ColumnReadOnlyColor As Color
        Get
            Return mColumnReadOnlyColor
        End Get
        Set
            mColumnReadOnlyColor = Value
        End Set
    End Property

    ''' <summary>
    ''' Sorting is the grid's own, one column at a time, which is the only value the forms set.
    ''' </summary>
    <Description("Numero massimo di colonne di ordinamento")>
    <Category("Behavior")>
    <DefaultValue(1)>
    Public Property SortMaxFields As Integer
        Get
            Return mSortMaxFields
        End Get
        Set
            mSortMaxFields = Value
        End Set
    End Property

#End Region

#Region "Cells"

    ''' <summary>
    ''' The colour is set before the form's own handlers run, so their colours still win.
    ''' </summary>
    Protected Overrides Sub OnCellFormatting(e As DataGridViewCellFormattingEventArgs)
        If Not mColumnReadOnlyColor.IsEmpty AndAlso e.ColumnIndex >= 0 AndAlso Columns(e.ColumnIndex).ReadOnly Then
            e.CellStyle.BackColor = mColumnReadOnlyColor
        End If
        MyBase.OnCellFormatting(e)
    End Sub

    ''' <summary>
    ''' Only a left click on the icon counts: the custom combo cells draw it 3 pixels from the right
    ''' edge of the cell, and e.X is measured from the cell's left edge.
    ''' </summary>
    Protected Overrides Sub OnCellMouseClick(e As DataGridViewCellMouseEventArgs)
        MyBase.OnCellMouseClick(e)
        If e.Button <> MouseButtons.Left OrElse e.RowIndex < 0 OrElse e.ColumnIndex < 0 Then Return
        Dim lCell As DataGridViewCell = Rows(e.RowIndex).Cells(e.ColumnIndex)
        If Not (TypeOf lCell Is DataGridViewCustomComboCell OrElse TypeOf lCell Is DataGridViewCustomImageComboCell) Then Return
        Dim lCellWidth As Integer = GetCellDisplayRectangle(e.ColumnIndex, e.RowIndex, False).Width
        If e.X >= lCellWidth - My.Resources.Immagini.combo.Width - 3 Then
            RaiseEvent CustomComboClick(Me, New DataGridViewCellEventArgs(e.ColumnIndex, e.RowIndex))
        End If
    End Sub

    Private mNewRowEdited As Boolean
    Private mNewRowKept As Boolean
    Private mMoves As Integer
    Private mNewRowRefused As Boolean

    ''' <summary>
    ''' Mono's grid keeps the row being added as its last row: once an edit ends there it adds an
    ''' empty row below, moves to it and raises UserAddedRow again, which would cancel the row typed
    ''' and add a second. The row typed is kept and stays current instead.
    ''' </summary>
    Protected Overrides Sub OnCellEndEdit(e As DataGridViewCellEventArgs)
        mNewRowEdited = DataSource IsNot Nothing AndAlso e.RowIndex = NewRowIndex
        MyBase.OnCellEndEdit(e)
    End Sub

    Protected Overrides Sub OnUserAddedRow(e As DataGridViewRowEventArgs)
        If mNewRowEdited Then
            CurrentCell = Rows(e.Row.Index - 1).Cells(CurrentCell.ColumnIndex)
            mNewRowEdited = False
            mNewRowKept = True
            Return
        End If
        ' Moving off or within an untouched new row, Mono's grid cancels it and enters its empty row
        ' again amid the move, or adds a row while one is being added, or enters its empty row when the
        ' list, filled again (a filter removed), moves on before the grid has rebuilt its rows, or as a
        ' row removed from the list (Delete of the last rows) is still shown.
        If mMoves > 1 OrElse (DataSource IsNot Nothing AndAlso (BindingContext(DataSource, DataMember).Count <> NewRowIndex OrElse BindingContext(DataSource, DataMember).Position >= 0 AndAlso TypeOf BindingContext(DataSource, DataMember).Current Is DataRowView AndAlso CType(BindingContext(DataSource, DataMember).Current, DataRowView).IsNew)) Then Return
        mNewRowKept = False
        Dim lColumn As Integer = CurrentCellAddress.X
        MyBase.OnUserAddedRow(e)
        ' The first row of an empty list: Mono's grid, left with no row as it swaps its empty row for
        ' the bound one, enters the new row in its first column; it goes back to the column entered.
        If CurrentCellAddress.X <> lColumn AndAlso CurrentCellAddress.Y = NewRowIndex Then CurrentCell = Rows(NewRowIndex).Cells(lColumn)
    End Sub

    ' Return in the row being typed, the grid's last, only ends Mono's edit there (the row is kept
    ' current above): it then moves on to the empty row below, as on .NET. Mono's grid cancels on
    ' Escape only a cell being edited; .NET's grid then drops a row being added, but not the untouched
    ' empty row (Mono's grid, whose list row that is, would drop its row above). Delete of the last
    ' rows, or the row being added dropped, leaves Mono's grid on its empty row, entered amid the
    ' removal (no row added, see OnUserAddedRow): it is entered again now, by its place (leaving an
    ' untouched new row, as on Delete of it, Mono's grid makes its rows anew). Return in another row
    ' ends its edit held first: on the last row of a list with no new row Mono's grid ends it unheld;
    ' in the row being added, its cell is committed first (a value refused keeps the row, see
    ' EndEditHeld). Escape that cancelled a cell's edit left the focus on Mono's editing control, now
    ' removed: no more keys came to the grid, nor was it validated as it was left; it takes it back.
    Protected Overrides Function ProcessDataGridViewKey(e As KeyEventArgs) As Boolean
        Dim lBs As BindingSource = TryCast(DataSource, BindingSource)
        Dim lDropped As Boolean = e.KeyData = Keys.Escape AndAlso Not IsCurrentCellInEditMode AndAlso CurrentCellAddress.Y <> NewRowIndex AndAlso lBs IsNot Nothing AndAlso TypeOf lBs.Current Is DataRowView AndAlso CType(lBs.Current, DataRowView).IsNew
        If lDropped Then
            mMoves += 1
            lBs.CancelEdit()
            mMoves -= 1
            mNewRowKept = False
        End If
        ' Delete of rows above the current one: Mono's list moves to the row removed, the grid to the row
        ' after it, whose cell stays current at the old place. The current row (a row typed, committed
        ' below) stays current, as on .NET, and its list (which a child list follows) goes back to it:
        ' Mono's grid, whose current cell is still the row's own, moves the list to it no more.
        Dim lCurrent As Object = If(e.KeyData = Keys.Delete AndAlso lBs IsNot Nothing AndAlso CurrentRow IsNot Nothing AndAlso Not CurrentRow.Selected AndAlso Not CurrentRow.IsNewRow, CurrentRow.DataBoundItem, Nothing)
        ' Delete of other rows while a row typed is still current (kept, see OnUserAddedRow): Mono's grid
        ' moves its list off that row amid the removal and nothing commits it later. It is committed
        ' first; the selection follows the rows its list (sorted) placed anew meanwhile.
        If e.KeyData = Keys.Delete AndAlso mNewRowKept AndAlso lBs IsNot Nothing AndAlso SelectedRows.Count > 0 AndAlso Not SelectedRows.Contains(CurrentRow) Then
            Dim lItems As Object() = SelectedRows.Cast(Of DataGridViewRow).Select(Function(r) r.DataBoundItem).ToArray
            If Not EndNewRow() Then Return True
            ClearSelection()
            For Each lItem As Object In lItems : Rows(lBs.IndexOf(lItem)).Selected = True : Next
        End If
        Dim lTyped As Boolean = e.KeyData = Keys.Enter AndAlso CurrentCellAddress.Y = NewRowIndex
        If e.KeyData = Keys.Enter AndAlso Not lTyped AndAlso Not EndEditHeld() Then Return True
        If lTyped AndAlso IsCurrentCellInEditMode AndAlso Not CommitEdit(DataGridViewDataErrorContexts.Commit) Then Return True
        Dim lDone As Boolean = lDropped OrElse MyBase.ProcessDataGridViewKey(e)
        If lCurrent IsNot Nothing AndAlso lBs.IndexOf(lCurrent) >= 0 Then CurrentCell = Rows(lBs.IndexOf(lCurrent)).Cells(CurrentCellAddress.X) : lBs.Position = lBs.IndexOf(lCurrent)
        ' Tab that followed a row placed anew (see SetCurrentCellAddressCore): Mono's grid selected and showed the row's old place.
        If e.KeyCode = Keys.Tab AndAlso CurrentCell IsNot Nothing AndAlso Not CurrentCell.Selected Then CurrentCell = CurrentCell
        If lTyped AndAlso mNewRowKept Then CurrentCell = Rows(NewRowIndex).Cells(CurrentCellAddress.X)
        If (lDropped OrElse e.KeyData = Keys.Delete) AndAlso CurrentCell IsNot Nothing AndAlso CurrentCell.RowIndex = NewRowIndex Then
            Dim lColumn As Integer = CurrentCellAddress.X
            CurrentCell = Nothing
            CurrentCell = Rows(NewRowIndex).Cells(lColumn)
        End If
        If e.KeyData = Keys.Escape AndAlso lDone AndAlso Not lDropped Then Focus()
        Return lDone
    End Function

    ''' <summary>
    ''' Mono's grid ends a row being added only as its list moves on, and then adds it twice and
    ''' rebuilds its rows midway: the row is ended here as it or the grid is left, with the list's
    ''' notices held back. Moving within an untouched new row below others (Tab), Mono's grid cancels
    ''' it and then enters a cell of the rows rebuilt meanwhile (a child list's): it is cancelled first.
    ''' Mono's grid begins no edit of the bound row, so a cell ended within it (Tab) places the row of
    ''' a sorted list at once: the current cell follows it there.
    ''' </summary>
    Protected Overrides Function SetCurrentCellAddressCore(columnIndex As Integer, rowIndex As Integer, setAnchorCellAddress As Boolean, validateCurrentCell As Boolean, throughMouseClick As Boolean) As Boolean
        Dim lCm As CurrencyManager = If(DataSource IsNot Nothing AndAlso IsCurrentCellInEditMode AndAlso rowIndex = CurrentCellAddress.Y, TryCast(BindingContext(DataSource, DataMember), CurrencyManager), Nothing)
        Dim lItem As Object = If(lCm IsNot Nothing AndAlso rowIndex < lCm.Count, lCm.List(rowIndex), Nothing)
        If Not mNewRowEdited AndAlso rowIndex >= 0 AndAlso Not If(rowIndex <> CurrentCellAddress.Y OrElse (rowIndex = NewRowIndex AndAlso rowIndex > 0 AndAlso columnIndex <> CurrentCellAddress.X AndAlso Not IsCurrentCellInEditMode), EndNewRow(), EndEditHeld()) Then Return False
        If lItem IsNot Nothing AndAlso lCm.List.IndexOf(lItem) >= 0 Then rowIndex = lCm.List.IndexOf(lItem)
        mMoves += 1
        Try
            Return MyBase.SetCurrentCellAddressCore(columnIndex, rowIndex, setAnchorCellAddress, validateCurrentCell, throughMouseClick)
        Finally
            mMoves -= 1
        End Try
    End Function

    ' Mono's grid sorts its list with the row being added still in it, sorted among the others, and
    ' the next row entered commits it (empty, it ends the program): it is ended here first.
    Public Overrides Sub Sort(dataGridViewColumn As DataGridViewColumn, direction As ListSortDirection)
        If EndNewRow() Then MyBase.Sort(dataGridViewColumn, direction)
    End Sub

    ' Mono's grid ends the edit as a click in it begins and as it is left: it is ended here first
    ' (a value the row being added refused, see EndEditHeld, is not ended again).
    Protected Overrides Sub OnMouseDown(e As MouseEventArgs)
        If EndEditHeld() OrElse Not mNewRowRefused Then MyBase.OnMouseDown(e)
    End Sub

    Protected Overrides Sub OnLeave(e As EventArgs)
        If EndEditHeld(DataGridViewDataErrorContexts.LeaveControl) OrElse Not mNewRowRefused Then MyBase.OnLeave(e)
    End Sub

    Protected Overrides Sub OnValidating(e As CancelEventArgs)
        e.Cancel = Not EndNewRow()
        ' An untouched new row cancelled as the grid is left: Mono's grid stays on its empty row, its
        ' list on the row before; the grid's current row follows the list (a child list's parent).
        If Not e.Cancel AndAlso CurrentRow IsNot Nothing AndAlso CurrentRow.IsNewRow AndAlso DataSource IsNot Nothing AndAlso BindingContext(DataSource, DataMember).Position >= 0 Then CurrentCell = Rows(BindingContext(DataSource, DataMember).Position).Cells(CurrentCellAddress.X)
        MyBase.OnValidating(e)
    End Sub

    ''' <summary>
    ''' The cell being edited is ended first, so its value goes into the row; the row's own check
    ''' (RowValidating, which Mono's grid never raises) may keep a new row, as .NET's grid does.
    ''' A row edited is committed here too: Mono's grid commits it only as its list moves on, when a
    ''' sorted list moves the row and the grid rebuilds its rows amid entering the next one, or it
    ''' sorts with the row still in edit, placed by its old values (and the edit is lost).
    ''' </summary>
    Private Function EndNewRow() As Boolean
        Dim lBs As BindingSource = TryCast(DataSource, BindingSource)
        If Not EndEditHeld() Then Return False
        If lBs Is Nothing OrElse Not TypeOf lBs.Current Is DataRowView Then Return True
        Dim lEdited As Boolean = Not CType(lBs.Current, DataRowView).IsNew
        If Not lEdited AndAlso Not mNewRowKept Then
            ' Mono's grid forgets an untouched new row as it enters it (swapping its empty row for the
            ' bound one cancels its own new-row edit) and would commit it later: it is cancelled (the
            ' grid's own cancel fails once no row is left, so the list is then cancelled and shown again).
            If CurrentCellAddress.Y <> NewRowIndex Then Return True
            mMoves += 1
            If lBs.Count > 1 Then CancelEdit() Else lBs.CancelEdit() : lBs.ResetBindings(False)
            mMoves -= 1
            Return True
        End If
        Dim lArgs As New DataGridViewCellCancelEventArgs(CurrentCellAddress.X, lBs.Position)
        If Not lEdited Then OnRowValidating(lArgs)
        If lArgs.Cancel Then Return False
        lBs.RaiseListChangedEvents = False
        Try
            lBs.EndEdit()
        Catch ex As Exception
            ' .NET's grid reports a failed commit through DataError (with no box here, as Mono's grid its own) and keeps the row.
            OnDataError(False, New DataGridViewDataErrorEventArgs(ex, CurrentCellAddress.X, CurrentCellAddress.Y, DataGridViewDataErrorContexts.Commit))
            Return False
        Finally
            lBs.RaiseListChangedEvents = True
        End Try
        mNewRowKept = False
        Invalidate()
        Return True
    End Function

    ''' <summary>
    ''' Mono's grid writes a cell into its bound row at once: a sorted list moves the row and the
    ''' grid rebuilds its rows amid the edit's end, then writes the value again into the row now in
    ''' its place. The list's notices are held back meanwhile; the grid shows the new order.
    ''' A value Mono's grid refuses (DataError, CellValidating) still ends its list's current edit,
    ''' which commits the row being added without it: a cell of that row is committed first, and a
    ''' value refused keeps the row and the cell in its edit, as on .NET.
    ''' </summary>
    Public Function EndEditHeld(Optional context As DataGridViewDataErrorContexts = DataGridViewDataErrorContexts.Commit) As Boolean
        Dim lBs As BindingSource = TryCast(DataSource, BindingSource)
        If lBs Is Nothing OrElse Not IsCurrentCellInEditMode Then Return EndEdit(context)
        lBs.RaiseListChangedEvents = False
        Try
            mNewRowRefused = TypeOf lBs.Current Is DataRowView AndAlso CType(lBs.Current, DataRowView).IsNew AndAlso Not CommitEdit(context)
            Return Not mNewRowRefused AndAlso EndEdit(context)
        Finally
            lBs.RaiseListChangedEvents = True
            Invalidate()
        End Try
    End Function

    ''' <summary>
    ''' Mono's BindingSource makes a new, unsorted child list each time another parent row becomes
    ''' current, and has the grid rebuild its rows while the list's position is still the old child
    ''' row, past the end of a shorter list. Called on the child CurrencyManager's MetaDataChanged, it
    ''' sorts the new list unnoticed (the grid reads it next) and brings a position past its end
    ''' within it. The list of no parent row can't be sorted.
    ''' </summary>
    Public Shared Sub SortChildList(ByVal bs As BindingSource, ByVal sort As String)
        If bs.SupportsSorting Then
            bs.RaiseListChangedEvents = False
            bs.Sort = sort
            bs.RaiseListChangedEvents = True
        End If
        If bs.Position >= bs.Count Then bs.CurrencyManager.Refresh()
    End Sub

#End Region

#Region "Layout"

    ''' <summary>
    ''' For grid "grdMaps" on form "frmMaps" with key "Factory" the file is
    ''' frmMaps_grdMaps_Factory.xml; the form name keeps apart grids of the same name on different
    ''' forms.
    ''' </summary>
    Private Function LayoutFile(key As String) As String
        Dim lForm As Form = FindForm()
        Return Application.LocalUserAppDataPath & "\" & If(lForm Is Nothing, "", lForm.Name & "_") & Me.Name & IIf(key = "", "", "_" + key).ToString & cExtXml
    End Function

    <Description("Ripristina il layout delle colonne")>
    Public Function LoadLayout(Optional ByVal key As String = "") As Boolean
        Dim lFile As String = LayoutFile(key)
        If Not File.Exists(lFile) Then Return False

        ' Columns are placed in the saved order. Saved columns the grid no longer has are skipped,
        ' and grid columns the file does not name end up after the saved ones.
        Dim lColumns = XElement.Load(lFile).Elements("Column").OrderBy(Function(c) CInt(c.@DisplayIndex))
        Dim lPosition As Integer = 0
        For Each lSetting As XElement In lColumns
            Dim lColumn As DataGridViewColumn = Columns(lSetting.@Name)
            If lColumn Is Nothing Then Continue For
            lColumn.Width = CInt(lSetting.@Width)
            lColumn.Visible = CBool(lSetting.@Visible)
            lColumn.DisplayIndex = lPosition
            ' Under Mono the value only sorts the columns, and on a tie the lower Index comes first;
            ' the column left in the place is then moved two places on, which frees it.
            If lColumn.DisplayIndex <> lPosition Then
                Dim lPos As Integer = lPosition
                Columns.Cast(Of DataGridViewColumn)().First(Function(c) c.DisplayIndex = lPos).DisplayIndex = lPosition + 2
            End If
            lPosition += 1
        Next
        Return True
    End Function

    <Description("Salva il layout delle colonne")>
    Public Sub SaveLayout(Optional ByVal key As String = "")
        Dim lLayout As New XElement("Columns")
        For Each lColumn As DataGridViewColumn In Columns
            lLayout.Add(New XElement("Column",
                                     New XAttribute("Name", lColumn.Name),
                                     New XAttribute("DisplayIndex", lColumn.DisplayIndex),
                                     New XAttribute("Width", lColumn.Width),
                                     New XAttribute("Visible", lColumn.Visible)))
        Next
        lLayout.Save(LayoutFile(key))
    End Sub

#End Region

#Region "Export and Print"

    Private mPrintColumns As List(Of DataGridViewColumn)
    Private mPrintRows As List(Of DataGridViewRow)
    Private mPrintTitle As String
    Private mPrintRow As Integer

    ''' <summary>
    ''' Asks for the options and then for the file. Returns the file written, or "" when either
    ''' dialog is cancelled.
    ''' </summary>
    <Description("Esporta le righe della griglia in un file CSV o HTML")>
    Public Function Export() As String
        Using lOptions As frmGridExportOptions = NewExportOptions(True)
            If lOptions.ShowDialog(FindForm()) <> DialogResult.OK Then Return ""
            Using lDialog As New SaveFileDialog
                If lOptions.ExportFormat = ExportFormatType.Html Then
                    lDialog.Filter = "HTML (*" & cExtHtm1 & ";*" & cExtHtm2 & ")|*" & cExtHtm1 & ";*" & cExtHtm2
                    lDialog.DefaultExt = cExtHtm1.Substring(1)
                Else
                    lDialog.Filter = "CSV (*" & cExtCsv & ")|*" & cExtCsv
                    lDialog.DefaultExt = cExtCsv.Substring(1)
                End If
                lDialog.FileName = Me.Name
                If lDialog.ShowDialog(FindForm()) <> DialogResult.OK Then Return ""

                Dim lColumns As List(Of DataGridViewColumn) = GetExportColumns(lOptions.AvailableFields)
                Dim lRows As List(Of DataGridViewRow) = GetExportRows(lOptions.AllRows)
                If lOptions.ExportFormat = ExportFormatType.Html Then
                    WriteHtml(lDialog.FileName, lOptions.GridTitle, lColumns, lRows)
                Else
                    WriteCsv(lDialog.FileName, lColumns, lRows)
                End If
                Return lDialog.FileName
            End Using
        End Using
    End Function

    ''' <summary>
    ''' Asks for the options, then shows the pages in a print preview, from which they are printed.
    ''' </summary>
    <Description("Stampa le righe della griglia")>
    Public Sub Print()
        Using lOptions As frmGridExportOptions = NewExportOptions(False)
            If lOptions.ShowDialog(FindForm()) <> DialogResult.OK Then Return
            mPrintColumns = GetExportColumns(lOptions.AvailableFields)
            mPrintRows = GetExportRows(lOptions.AllRows)
            mPrintTitle = lOptions.GridTitle
        End Using
        Using lDocument As New PrintDocument, lPreview As New PrintPreviewDialog
            lDocument.DocumentName = mPrintTitle
            AddHandler lDocument.BeginPrint, Sub() mPrintRow = 0
            AddHandler lDocument.PrintPage, AddressOf PrintPage
            lPreview.Document = lDocument
            lPreview.ShowDialog(FindForm())
        End Using
    End Sub

    ''' <summary>
    ''' The dialog lists the visible columns by header text, in display order, all checked. The title
    ''' starts as the caption of the form holding the grid.
    ''' </summary>
    Private Function NewExportOptions(withFormat As Boolean) As frmGridExportOptions
        Dim lOptions As New frmGridExportOptions(mScalePercent, mTheme)
        lOptions.AvailableFields = GetVisibleColumns().Select(Function(c) c.HeaderText).ToList()
        lOptions.ExportFormat = ExportFormatType.Csv
        lOptions.AllRows = True
        If FindForm() IsNot Nothing Then lOptions.GridTitle = FindForm().Text
        lOptions.pnlTipoExport.Visible = withFormat
        Return lOptions
    End Function

    Private Function GetVisibleColumns() As List(Of DataGridViewColumn)
        Return Columns.Cast(Of DataGridViewColumn)().Where(Function(c) c.Visible).OrderBy(Function(c) c.DisplayIndex).ToList()
    End Function

    ''' <summary>
    ''' The dialog gives back header texts, so columns are matched on them.
    ''' </summary>
    Private Function GetExportColumns(fields As List(Of String)) As List(Of DataGridViewColumn)
        Return GetVisibleColumns().Where(Function(c) fields.Contains(c.HeaderText)).ToList()
    End Function

    ''' <summary>
    ''' Selected rows are those holding at least one selected cell. The new-row placeholder and
    ''' hidden rows are never exported.
    ''' </summary>
    Private Function GetExportRows(allRows As Boolean) As List(Of DataGridViewRow)
        Dim lRows As New List(Of DataGridViewRow)
        For Each lRow As DataGridViewRow In Rows
            If lRow.IsNewRow OrElse Not lRow.Visible Then Continue For
            If allRows OrElse lRow.Cells.Cast(Of DataGridViewCell)().Any(Function(c) c.Selected) Then lRows.Add(lRow)
        Next
        Return lRows
    End Function

    ''' <summary>
    ''' The text is what the cell shows. Images have no text.
    ''' </summary>
    Private Function CellText(row As DataGridViewRow, column As DataGridViewColumn) As String
        Dim lValue As Object = row.Cells(column.Index).FormattedValue
        If lValue Is Nothing OrElse TypeOf lValue Is Image Then Return ""
        Return lValue.ToString()
    End Function

    ''' <summary>
    ''' Fields are separated by the list separator of the current culture (";" where the decimal
    ''' separator is ","), and quoted when they hold it, a quote or a line break.
    ''' </summary>
    Private Sub WriteCsv(fileName As String, columns As List(Of DataGridViewColumn), rows As List(Of DataGridViewRow))
        Dim lSeparator As String = Globalization.CultureInfo.CurrentCulture.TextInfo.ListSeparator
        Dim lQuote = Function(s As String) If(s.Contains(lSeparator) OrElse s.Contains("""") OrElse s.Contains(vbCr) OrElse s.Contains(vbLf),
                                              """" & s.Replace("""", """""") & """", s)
        Using lWriter As New StreamWriter(fileName, False, System.Text.Encoding.UTF8)
            lWriter.WriteLine(String.Join(lSeparator, columns.Select(Function(c) lQuote(c.HeaderText))))
            For Each lRow As DataGridViewRow In rows
                lWriter.WriteLine(String.Join(lSeparator, columns.Select(Function(c) lQuote(CellText(lRow, c)))))
            Next
        End Using
    End Sub

    Private Sub WriteHtml(fileName As String, title As String, columns As List(Of DataGridViewColumn), rows As List(Of DataGridViewRow))
        Dim lEncode = Function(s As String) Net.WebUtility.HtmlEncode(s)
        Using lWriter As New StreamWriter(fileName, False, System.Text.Encoding.UTF8)
            lWriter.WriteLine("<!DOCTYPE html>")
            lWriter.WriteLine("<html><head><meta charset=""utf-8""><title>" & lEncode(title) & "</title></head><body>")
            lWriter.WriteLine("<h1>" & lEncode(title) & "</h1>")
            lWriter.WriteLine("<table border=""1"" cellspacing=""0"" cellpadding=""3"">")
            lWriter.WriteLine("<tr>" & String.Concat(columns.Select(Function(c) "<th>" & lEncode(c.HeaderText) & "</th>")) & "</tr>")
            For Each lRow As DataGridViewRow In rows
                lWriter.WriteLine("<tr>" & String.Concat(columns.Select(Function(c) "<td>" & lEncode(CellText(lRow, c)) & "</td>")) & "</tr>")
            Next
            lWriter.WriteLine("</table></body></html>")
        End Using
    End Sub

    ''' <summary>
    ''' Column widths follow the grid's, shrunk together when they do not fit the page. The header
    ''' row is repeated on every page, and the title is printed on the first one.
    ''' </summary>
    Private Sub PrintPage(sender As Object, e As PrintPageEventArgs)
        Dim lBounds As Rectangle = e.MarginBounds
        Dim lY As Single = lBounds.Top
        Using lFont As New Font(Me.Font.FontFamily, 9), lTitleFont As New Font(Me.Font.FontFamily, 14, FontStyle.Bold), lHeaderFont As New Font(Me.Font.FontFamily, 9, FontStyle.Bold)
            If mPrintRow = 0 AndAlso mPrintTitle <> "" Then
                e.Graphics.DrawString(mPrintTitle, lTitleFont, Brushes.Black, lBounds.Left, lY)
                lY += lTitleFont.GetHeight(e.Graphics) * 1.5F
            End If

            Dim lTotalWidth As Integer = Math.Max(1, mPrintColumns.Sum(Function(c) c.Width))
            Dim lScale As Single = Math.Min(1.0F, CSng(lBounds.Width / lTotalWidth))
            Dim lRowHeight As Single = lFont.GetHeight(e.Graphics) + 4
            Dim lFormat As New StringFormat With {.Trimming = StringTrimming.EllipsisCharacter, .FormatFlags = StringFormatFlags.NoWrap}

            Dim lPrintLine = Sub(texts As IEnumerable(Of String), font As Font, back As Brush)
                                 Dim lX As Single = lBounds.Left
                                 Dim i As Integer = 0
                                 For Each lText As String In texts
                                     Dim lCell As New RectangleF(lX, lY, mPrintColumns(i).Width * lScale, lRowHeight)
                                     If back IsNot Nothing Then e.Graphics.FillRectangle(back, lCell)
                                     e.Graphics.DrawRectangle(Pens.Gray, lCell.X, lCell.Y, lCell.Width, lCell.Height)
                                     e.Graphics.DrawString(lText, font, Brushes.Black, New RectangleF(lCell.X + 2, lCell.Y + 2, lCell.Width - 4, lCell.Height - 2), lFormat)
                                     lX += lCell.Width
                                     i += 1
                                 Next
                                 lY += lRowHeight
                             End Sub

            lPrintLine(mPrintColumns.Select(Function(c) c.HeaderText), lHeaderFont, Brushes.LightGray)
            While mPrintRow < mPrintRows.Count AndAlso lY + lRowHeight <= lBounds.Bottom
                Dim lRow As DataGridViewRow = mPrintRows(mPrintRow)
                lPrintLine(mPrintColumns.Select(Function(c) CellText(lRow, c)), lFont, Nothing)
                mPrintRow += 1
            End While
        End Using
        e.HasMorePages = mPrintRow < mPrintRows.Count
    End Sub

#End Region

End Class
