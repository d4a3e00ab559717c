' Edits the themes of a vector map in a grid. CaricaDati copies each theme of mMap into a row of
' Dataset11.Themes, the user edits the rows, and SalvaDati writes back only the rows whose
' DataRowState changed before marking the dataset unchanged again. mMap is read and written only
' through those two methods; every other handler works on the dataset, the grid or the
' background-colour label, whose visibility stands for whether the map has a background colour.
' The grid event handlers are attached at run time after the first load and check the sender's
' name; they validate number ranges per cell, keep a single selected theme and reject a new theme
' whose name already exists. Each Try block passes an exception to App.FatalError and then ends
' the program.
Imports Cartography
Imports WinForm
Friend Class frmListVectThemes

    Private Structure StyleResult
        Dim lineColor As String
        Dim lineWidth As Decimal
        Dim fillColor As String
        Dim textColor As String
        Dim fontFace As String
        Dim fontSize As Decimal
        Dim mtPixDraw As Integer
        Dim mtPixDrawLabel As Integer
    End Structure
    Dim cSortThemes As String = "Desc"

    ''' <summary>
    ''' The map whose vector themes are edited. It must be set before the form loads, because
    ''' Form_Load reads mMap.filename and CaricaDati reads its themes at once; only SalvaDati writes
    ''' to it.
    ''' </summary>
    Friend mMap As XsdMap.map
    ''' <summary>
    ''' Set to True by SalvaDati after each save and never reset in this form, so the caller can
    ''' tell after the dialog closes whether mMap was changed.
    ''' </summary>
    Friend mFlModMap As Boolean = False

    ''' <summary>
    ''' After the designer builds the controls, the form is scaled with FunctionsResolution and the
    ''' colour theme from App.gPreferences.general.theme is applied.
    ''' </summary>
    Public Sub New()
        ' Chiamata richiesta da Progettazione Windows Form.
        InitializeComponent()
        ' Aggiungere il codice di inizializzazione dopo la chiamata a InitializeComponent
		FunctionsResolution.ResizeFormResolution(Me, 100)
		FunctionsTheme.LoadTheme(Me, App.gPreferences.general.theme)
	End Sub

    ''' <summary>
    ''' The order matters: layouts are restored first, then the data is loaded, and only then are
    ''' the grid handlers attached and the filter columns listed.
    ''' </summary>
    Private Sub Form_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            ' Restores the form's own saved layout, the one Form_Closing stores under the empty
            ' name.
            FunctionsFrm.LoadLayout(Me, "")
            ' The designer layout is saved as "Factory" before the user's saved layout is loaded
            ' over it, so DefaultGridLayoutToolStripMenuItem_Click can restore it later. In the
            ' reverse order, the user's layout would be stored as the factory one.
            grdThemes.SaveLayout("Factory")
            grdThemes.LoadLayout("")
            ' Theme names are capped at the same nameMaxLen that SalvaDati passes to
            ' FunctionsVect.GetThemeNum when it looks a theme up by name.
            thmDescDataGridViewTextBoxColumn.MaxInputLength = App.gPreferences.vectorial.nameMaxLen
            ' "N1" shows the rotation with one decimal, e.g. 12.345 as 12.3, with the culture's
            ' separators.
            thmTextRotationDataGridViewTextBoxColumn.DefaultCellStyle.Format = "N1"
            ' The background colour can be edited only when mMap.filename is empty. Otherwise both
            ' of its buttons are disabled, and SalvaDati writes back exactly what CaricaDati
            ' showed.
            If mMap.filename <> "" Then
                cmdMapBackColor.Enabled = False
                cmdMapBackColorReset.Enabled = False
            End If
            ' The data is loaded before AddHandlersDataGridView, so the validating, formatting and
            ' row handlers do not run during the first load. CaricaColumns comes last and may
            ' change the filter combo, which runs Filter.
            CaricaDati()
            UpdateStatusbar()
            AddHandlersDataGridView(grdThemes)
            CaricaColumns()
        Catch ex As Exception
            App.FatalError(New ErrorMessage(ex))
            End
        End Try
    End Sub

    ''' <summary>
    ''' Recounts the shapes of all themes and shows the totals in the status bar; it is called after
    ''' each load, refresh and row deletion.
    ''' </summary>
    Private Sub UpdateStatusbar()
        Try
            ' Each total sums one count column over the theme rows. DataTable.Compute leaves out
            ' deleted rows, so the totals drop after a delete. With no rows, SUM returns DBNull,
            ' which is replaced by zero below.
            Dim numPoints As Object = Dataset11.Themes.Compute("SUM(NumPoints)", "")
            Dim numMultipoints As Object = Dataset11.Themes.Compute("SUM(NumMultipoints)", "")
            Dim numPolylines As Object = Dataset11.Themes.Compute("SUM(NumPolylines)", "")
            Dim numPolygons As Object = Dataset11.Themes.Compute("SUM(NumPolygons)", "")
            Dim numPies As Object = Dataset11.Themes.Compute("SUM(NumPies)", "")
            If IsDBNull(numPoints) Then numPoints = 0
            If IsDBNull(numMultipoints) Then numMultipoints = 0
            If IsDBNull(numPolylines) Then numPolylines = 0
            If IsDBNull(numPolygons) Then numPolygons = 0
            If IsDBNull(numPies) Then numPies = 0
            ' Each label shows its tooltip text followed by the total with group separators and no
            ' decimals, e.g. 12345 becomes "12,345" in an English culture.
            stsLblNumPoints.Text = stsLblNumPoints.ToolTipText & ": " & Format(numPoints, "n0")
            stsLblNumMultipoints.Text = stsLblNumMultipoints.ToolTipText & ": " & Format(numMultipoints, "n0")
            stsLblNumPolylines.Text = stsLblNumPolylines.ToolTipText & ":   " & Format(numPolylines, "n0")
            stsLblNumPolygons.Text = stsLblNumPolygons.ToolTipText & ": " & Format(numPolygons, "n0")
            stsLblNumPies.Text = stsLblNumPies.ToolTipText & ":   " & Format(numPies, "n0")
        Catch ex As Exception
            App.FatalError(New ErrorMessage(ex))
            End
        End Try
    End Sub

    ''' <summary>
    ''' Only visible text-box columns bound to a data property are offered for filtering, listed by
    ''' header text. Filter later maps the chosen header back to its data property.
    ''' </summary>
    Private Sub CaricaColumns()
        Try
            For Each objDataGridViewColumn As DataGridViewColumn In grdThemes.Columns
                If objDataGridViewColumn.DataPropertyName <> "" And objDataGridViewColumn.Visible Then
                    If TypeOf objDataGridViewColumn Is DataGridViewTextBoxColumn Then
                        cboColumn1.Items.Add(objDataGridViewColumn.HeaderText)
                    End If
                End If
            Next
            ' The name column is preselected, so a filter typed at once applies to theme names.
            cboColumn1.Text = grdThemes.Columns(thmDescDataGridViewTextBoxColumn.Name).HeaderText
        Catch ex As Exception
            App.FatalError(New ErrorMessage(ex))
            End
        End Try
    End Sub

    ''' <summary>
    ''' Saves the form and grid layouts under the empty name, the same ones Form_Load restores. The
    ''' "Factory" snapshot is left untouched.
    ''' </summary>
    Private Sub Form_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles Me.Closing
        Try
            FunctionsFrm.SaveLayout(Me, "")
            grdThemes.SaveLayout("")
        Catch ex As Exception
            App.FatalError(New ErrorMessage(ex))
            End
        End Try
    End Sub

    ''' <summary>
    ''' Enter in the grid ends the edit where it is: Mono's grid, moving down onto its row for new
    ''' entries, adds that row twice and the empty name ends the program. In the row being typed the
    ''' grid takes it and moves on to the empty row below (else the next name typed renamed the theme).
    ''' </summary>
    Protected Overrides Function ProcessCmdKey(ByRef msg As Message, ByVal keyData As Keys) As Boolean
        If keyData = Keys.Enter AndAlso grdThemes.ContainsFocus AndAlso grdThemes.CurrentCellAddress.Y <> grdThemes.NewRowIndex Then grdThemes.EndEditHeld() : Return True
        Return MyBase.ProcessCmdKey(msg, keyData)
    End Function

    Private Sub cmdOk_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdOk.Click
        Try
            ' The cell being edited and its row are committed (Mono's Validate commits nothing). If a
            ' validator cancels, nothing is saved and the window stays open.
            If Not Me.Validate() OrElse Not grdThemes.EndEditHeld() Then Exit Sub
            ' The binding source's pending edit is committed into Dataset11.Themes, so the edited
            ' row carries its Added or Modified state when SalvaDati reads it.
            ThemesBindingSource.EndEdit()
            SalvaDati()
            ' mMap is already updated by this point, so closing keeps the changes.
            Me.Close()
        Catch ex As Exception
            App.FatalError(New ErrorMessage(ex))
            End
        End Try
    End Sub

    ''' <summary>
    ''' Closing without SalvaDati leaves mMap as it was, because only the dataset holds the edits.
    ''' The confirmation defaults to No, so pressing Enter keeps the window open.
    ''' </summary>
    Private Sub cmdCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCancel.Click
        Try
            If Dataset11.HasChanges Then
                If MessageBox.Show(My.Resources.Messages.DataModifiedContinue, Me.Text, MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = Windows.Forms.DialogResult.No Then Exit Sub
            End If
            Me.Close()
        Catch ex As Exception
            App.FatalError(New ErrorMessage(ex))
            End
        End Try
    End Sub

    ''' <summary>
    ''' Does the same as OK without closing. Because SalvaDati ends with AcceptChanges, a later
    ''' Apply or OK writes only the rows edited since, and a renamed theme is then found under its
    ''' new name.
    ''' </summary>
    Private Sub cmdApply_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdApply.Click
        Try
            ' A failed validation, or an edit that cannot be ended, leaves the data unsaved.
            If Not Me.Validate() OrElse Not grdThemes.EndEditHeld() Then Exit Sub
            ThemesBindingSource.EndEdit()
            SalvaDati()
        Catch ex As Exception
            App.FatalError(New ErrorMessage(ex))
            End
        End Try
    End Sub

    ''' <summary>
    ''' Rebuilds the grid from mMap after the same confirmation as Cancel. This throws away unsaved
    ''' grid edits, while edits already applied stay because they are in mMap.
    ''' </summary>
    Private Sub cmdRefresh_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdRefresh.Click
        Try
            If Dataset11.HasChanges Then
                If MessageBox.Show(My.Resources.Messages.DataModifiedContinue, Me.Text, MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = Windows.Forms.DialogResult.No Then Exit Sub
            End If
            CaricaDati()
            UpdateStatusbar()
        Catch ex As Exception
            App.FatalError(New ErrorMessage(ex))
            End
        End Try
    End Sub

    ''' <summary>
    ''' Runs for each cell as it is left. Cancelling keeps the focus in the cell and shows the
    ''' message as the row's error text. Ranges are inclusive and parsed in the current culture.
    ''' </summary>
    Private Sub DataGridViewCellValidating(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellValidatingEventArgs)
        Try
            With CType(sender, DataGridViewPlus)
                ' Clearing first means a message from an earlier failed attempt disappears as soon
                ' as the cell validates again.
                .Rows(e.RowIndex).ErrorText = String.Empty
                ' Only a cell being edited is checked (Mono does not mark the row dirty). An
                ' unchanged value passes, and an empty value passes too, which lets the user clear
                ' an optional field.
                If Not .IsCurrentCellInEditMode Then Exit Sub
                If Not IsNothing(.Rows(e.RowIndex).Cells(e.ColumnIndex).Value) Then
                    If e.FormattedValue.ToString = .Rows(e.RowIndex).Cells(e.ColumnIndex).Value.ToString Then Exit Sub
                End If
                If String.IsNullOrEmpty(e.FormattedValue.ToString) Then Exit Sub
                ' Only these four groups of numeric columns are checked; the text of any other
                ' column is passed on to the data binding unchecked.
                If .Name = grdThemes.Name Then
                    Dim columnName As String = .Columns(e.ColumnIndex).Name
                    ' The two pixel thresholds must lie between 0.5 and 10000: 0.5 and 10000 pass,
                    ' while 0.4 and 10001 are rejected.
                    If columnName = thmMtPixDrawDataGridViewTextBoxColumn.Name Or columnName = thmMtPixDrawLabelsDataGridViewTextBoxColumn.Name Then
                        Dim tempDouble As Double
                        ' TryParse runs first so that the CDbl calls below cannot throw on text
                        ' such as "abc".
                        If Not Double.TryParse(e.FormattedValue.ToString, tempDouble) Then
                            .Rows(e.RowIndex).ErrorText = My.Resources.Messages.MustNumeric
                            e.Cancel = True
                            Exit Sub
                        End If
                        If CDbl(e.FormattedValue.ToString) < 0.5 Or CDbl(e.FormattedValue.ToString) > 10000 Then
                            .Rows(e.RowIndex).ErrorText = My.Resources.Messages.RanValid.Replace("{0}", "0.5").Replace("{1}", "10000")
                            e.Cancel = True
                            Exit Sub
                        End If
                    ElseIf columnName = thmFOpacityDataGridViewTextBoxColumn.Name Then
                        Dim tempDouble As Double
                        If Not Double.TryParse(e.FormattedValue.ToString, tempDouble) Then
                            .Rows(e.RowIndex).ErrorText = My.Resources.Messages.MustNumeric
                            e.Cancel = True
                            Exit Sub
                        End If
                        ' Fill opacity is a fraction: 0.25 passes, while 1.5 is rejected with the
                        ' 0 to 1 message.
                        If CDbl(e.FormattedValue.ToString) < 0 Or CDbl(e.FormattedValue.ToString) > 1 Then
                            .Rows(e.RowIndex).ErrorText = My.Resources.Messages.RanValid.Replace("{0}", "0").Replace("{1}", "1")
                            e.Cancel = True
                            Exit Sub
                        End If
                    ElseIf columnName = thmTextShiftXDataGridViewTextBoxColumn.Name Or columnName = thmTextShiftYDataGridViewTextBoxColumn.Name Then
                        Dim tempDouble As Double
                        If Not Double.TryParse(e.FormattedValue.ToString, tempDouble) Then
                            .Rows(e.RowIndex).ErrorText = My.Resources.Messages.MustNumeric
                            e.Cancel = True
                            Exit Sub
                        End If
                        ' Text shifts accept -100 to 100, so -100 passes and -100.5 is rejected.
                        If CDbl(e.FormattedValue.ToString) < -100 Or CDbl(e.FormattedValue.ToString) > 100 Then
                            .Rows(e.RowIndex).ErrorText = My.Resources.Messages.RanValid.Replace("{0}", -100).Replace("{1}", 100)
                            e.Cancel = True
                            Exit Sub
                        End If
                    ElseIf columnName = thmTextRotationDataGridViewTextBoxColumn.Name Then
                        Dim tempDouble As Double
                        If Not Double.TryParse(e.FormattedValue.ToString, tempDouble) Then
                            .Rows(e.RowIndex).ErrorText = My.Resources.Messages.MustNumeric
                            e.Cancel = True
                            Exit Sub
                        End If
                        ' Rotation accepts -180 to 180 degrees: 180 passes and 190 is rejected.
                        If CDbl(e.FormattedValue.ToString) < -180 Or CDbl(e.FormattedValue.ToString) > 180 Then
                            .Rows(e.RowIndex).ErrorText = My.Resources.Messages.RanValid.Replace("{0}", "-180").Replace("{1}", "180")
                            e.Cancel = True
                            Exit Sub
                        End If
                    End If
                End If
            End With
        Catch ex As Exception
            App.FatalError(New ErrorMessage(ex))
            End
        End Try
    End Sub

    Private Sub DataGridViewCellValidated(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs)
        Try
            With CType(sender, DataGridViewPlus)
                If .Name = grdThemes.Name Then
                    Dim columnName As String = .Columns(e.ColumnIndex).Name
                End If
            End With

        Catch ex As Exception
            App.FatalError(New ErrorMessage(ex))
            End
        End Try
    End Sub

    ''' <summary>
    ''' Runs when the current row is left. It clears every error on the row, then, for an edited
    ''' row, keeps a single selected theme and, for a row still being added, requires a unique name.
    ''' Setting e.Cancel keeps the user on the row.
    ''' </summary>
    Private Sub DataGridViewRowValidating(ByVal sender As Object, ByVal e As DataGridViewCellCancelEventArgs)
        Try
            Dim grd As DataGridViewPlus = CType(sender, DataGridViewPlus)
            grd.Rows(e.RowIndex).ErrorText = String.Empty
            For i As Integer = 0 To grd.Rows(e.RowIndex).Cells.Count - 1
                grd.Rows(e.RowIndex).Cells(i).ErrorText = String.Empty
            Next
            ' An unedited row needs no checks, and neither does a row whose first cell is still
            ' Nothing.
            If Not grd.IsCurrentRowDirty Then Exit Sub
            If IsNothing(grd.CurrentRow.Cells(0).Value) Then Exit Sub

            'propaga flags al dataset
            If grd.Name = grdThemes.Name Then
                ' Checking this row's Selected box clears Selected on every other theme with a
                ' different name. The others are set to DBNull, which also marks those rows
                ' Modified, so SalvaDati saves them as not selected.
                If Not IsDBNull(grd.Rows(e.RowIndex).Cells(thmSelectedDataGridViewCheckBoxColumn.Name).Value) Then
                    If CBool(grd.Rows(e.RowIndex).Cells(thmSelectedDataGridViewCheckBoxColumn.Name).Value) Then 'Unchecks any other selected theme
                        For Each themeRow As DataRow In Dataset11.Themes.Rows
                            ' Deleted rows are skipped because reading a deleted row's current
                            ' values throws, and detached rows are not yet part of the table.
                            If Not themeRow.RowState = DataRowState.Deleted And Not themeRow.RowState = DataRowState.Detached Then
                                If themeRow.Item("desc").ToString <> grd.Rows(e.RowIndex).Cells(thmDescDataGridViewTextBoxColumn.Name).Value.ToString Then
                                    If Not IsDBNull(themeRow.Item("selected")) Then
                                        If CBool(themeRow.Item("selected")) Then themeRow.Item("selected") = System.DBNull.Value
                                    End If
                                End If
                            End If
                        Next
                    End If
                End If
            End If

            If e.Cancel Then Exit Sub
            'controlla l'esistenza dell'elemento
            If CType(grd.BindingContext(grd.DataSource, grd.DataMember).Current, DataRowView).IsNew Then
                ' The duplicate check runs only for a row still being added, whose DataRowView
                ' reports IsNew until the binding source commits it.
                If grd.Name = grdThemes.Name Then
                    Dim tempString As String = grd.Rows(e.RowIndex).Cells(thmDescDataGridViewTextBoxColumn.Name).Value.ToString
                    Dim alreadyExists As Boolean = False
                    ' The new row is still detached, so this loop, which skips detached rows, does
                    ' not find the row itself. The comparison is exact, so "Roads" and "roads" can
                    ' both exist.
                    For Each themeRow As DataRow In Dataset11.Themes.Rows
                        If Not themeRow.RowState = DataRowState.Deleted And Not themeRow.RowState = DataRowState.Detached Then
                            If themeRow.Item("Desc").ToString = tempString Then
                                alreadyExists = True
                                Exit For
                            End If
                        End If
                    Next
                    If alreadyExists Then
                        grd.Rows(e.RowIndex).ErrorText = My.Resources.Messages.ThmDuplicated
                        e.Cancel = True
                    End If
                End If
            End If

            If e.Cancel Then Exit Sub
            If grd.Name = grdThemes.Name Then

            End If

        Catch ex As Exception
            App.FatalError(New ErrorMessage(ex))
            End
        End Try
    End Sub

    Private Sub DataGridViewUserAddedRow(ByVal sender As Object, ByVal e As DataGridViewRowEventArgs)
        Try
            Dim grd As DataGridViewPlus = CType(sender, DataGridViewPlus)
            ' Mono's grid hands the row just added as e.Row: it adds it on entering the empty last row
            ' and appends no new empty row yet, so it is not always second from the end. New
            ' themes start with shapes and labels visible.
            Dim currentRow As DataGridViewRow = e.Row
            If grd.Name = grdThemes.Name Then
                currentRow.Cells(thmShapeVisDataGridViewCheckBoxColumn.Name).Value = True
                currentRow.Cells(thmLabelVisDataGridViewCheckBoxColumn.Name).Value = True
            End If
        Catch ex As Exception
            App.FatalError(New ErrorMessage(ex))
            End
        End Try
    End Sub

    Private Sub DataGridViewUserDeletingRow(ByVal sender As Object, ByVal e As DataGridViewRowCancelEventArgs)
        Try
            Dim grd As DataGridViewPlus = CType(sender, DataGridViewPlus)
            If grd.Name = grdThemes.Name Then
            End If
            If e.Cancel Then Exit Sub
        Catch ex As Exception
            App.FatalError(New ErrorMessage(ex))
            End
        End Try
    End Sub

    ''' <summary>
    ''' After the user deletes a row, the status bar totals are recomputed without the deleted
    ''' theme's shapes.
    ''' </summary>
    Private Sub DataGridViewUserDeletedRow(ByVal sender As Object, ByVal e As DataGridViewRowEventArgs)
        Try
            Dim grd As DataGridViewPlus = CType(sender, DataGridViewPlus)
            If grd.Name = grdThemes.Name Then
            End If
            UpdateStatusbar()
        Catch ex As Exception
            App.FatalError(New ErrorMessage(ex))
            End
        End Try
    End Sub

    ''' <summary>
    ''' Paints colour cells as solid swatches and the font cell as sample text in the row's own font
    ''' and colour, but never on the empty new row.
    ''' </summary>
    Private Sub DataGridViewCellFormatting(ByVal sender As Object, ByVal e As DataGridViewCellFormattingEventArgs)
        Try
            Dim grd As DataGridViewPlus = CType(sender, DataGridViewPlus)
            ' These guards skip formatting while the grid has no binding or no data, or when the
            ' indexes fall outside the grid, as can happen while CaricaDati rebinds it.
            Dim currencyManager As CurrencyManager = TryCast(grd.BindingContext(grd.DataSource, grd.DataMember), CurrencyManager)
            If currencyManager Is Nothing Then Exit Sub
            If currencyManager.Count <= 0 Then Exit Sub
            If e.RowIndex < 0 Or e.ColumnIndex < 0 Then Exit Sub
            If e.RowIndex > grd.Rows.Count - 1 Then Exit Sub
            If e.ColumnIndex > grd.Columns.Count - 1 Then Exit Sub
            ' rowsCount counts the committed rows. With 10 rows and the empty new row, Rows.Count
            ' is 11 and rowsCount is 10; one more is subtracted while the current row is a new row
            ' with edits.
            Dim rowsCount As Integer = Integer.MaxValue
            If grd.AllowUserToAddRows Then
                rowsCount = grd.Rows.Count - 1
                If grd.IsCurrentRowDirty Then
                    If currencyManager.Count > 0 Then
                        Dim drv As DataRowView = TryCast(currencyManager.Current, DataRowView)
                        If Not drv Is Nothing Then
                            If drv.IsNew Then
                                rowsCount -= 1
                            End If
                        End If
                    End If
                End If
            End If
            If e.RowIndex >= rowsCount Then
                If grd.Name = grdThemes.Name Then
                End If
            Else
                If grd.Name = grdThemes.Name Then
                End If
            End If
            If grd.Name = grdThemes.Name Then
                If e.RowIndex <> grd.NewRowIndex Then
                    Dim columnName As String = grd.Columns(e.ColumnIndex).Name
                    ' Colour cells hold an ARGB integer. Using that integer for both text and
                    ' background, selected or not, hides the number and shows only the colour; for
                    ' example, -65536 shows solid red.
                    If columnName = thmColorDataGridViewTextBoxColumn.Name Or columnName = thmFColorDataGridViewTextBoxColumn.Name Then
                        If Not IsDBNull(e.Value) Then
                            e.CellStyle.BackColor = System.Drawing.Color.FromArgb(CInt(e.Value))
                            e.CellStyle.ForeColor = System.Drawing.Color.FromArgb(CInt(e.Value))
                            e.CellStyle.SelectionBackColor = System.Drawing.Color.FromArgb(CInt(e.Value))
                            e.CellStyle.SelectionForeColor = System.Drawing.Color.FromArgb(CInt(e.Value))
                        End If
                    ElseIf columnName = thmFontDataGridViewTextBoxColumn.Name Then
                        ' The sample "Abc123" replaces the shown value only when a family is set
                        ' and the size is above zero. Bold and italic are combined with Or, so
                        ' with both checked the style is Bold Or Italic.
                        If Not IsDBNull(grd.Rows(e.RowIndex).Cells(thmFontFamilyDataGridViewTextBoxColumn.Name).Value) _
                                AndAlso CDec(grd.Rows(e.RowIndex).Cells(thmFontSizeDataGridViewTextBoxColumn.Name).Value) > 0 Then
                            e.Value = "Abc123"
                            e.CellStyle.Font = New Font(CStr(grd.Rows(e.RowIndex).Cells(thmFontFamilyDataGridViewTextBoxColumn.Name).Value), CSng(grd.Rows(e.RowIndex).Cells(thmFontSizeDataGridViewTextBoxColumn.Name).Value), CType(IIf(CBool(grd.Rows(e.RowIndex).Cells(thmFontBoldDataGridViewCheckBoxColumn.Name).Value), FontStyle.Bold, FontStyle.Regular), FontStyle) Or CType(IIf(CBool(grd.Rows(e.RowIndex).Cells(thmFontItalicDataGridViewCheckBoxColumn.Name).Value), FontStyle.Italic, FontStyle.Regular), FontStyle))
                            e.CellStyle.ForeColor = System.Drawing.Color.FromArgb(CInt(grd.Rows(e.RowIndex).Cells(thmFontColorDataGridViewTextBoxColumn.Name).Value))
                        Else
                            ' Without a usable font, the cell shows nothing.
                            e.Value = ""
                        End If
                    End If
                End If
            End If
        Catch ex As Exception
            App.FatalError(New ErrorMessage(ex))
            End
        End Try
    End Sub

    Private Sub DataGridViewCellBeginEdit(ByVal sender As Object, ByVal e As DataGridViewCellCancelEventArgs)
        Try
            Dim grd As DataGridViewPlus = CType(sender, DataGridViewPlus)
            If grd.Name = grdThemes.Name Then
                Dim columnName As String = grd.Columns(e.ColumnIndex).Name
            End If
        Catch ex As Exception
            App.FatalError(New ErrorMessage(ex))
            End
        End Try
    End Sub

    Private Sub DataGridViewCellEndEdit(ByVal sender As Object, ByVal e As DataGridViewCellEventArgs)
        Try
            Dim grd As DataGridViewPlus = CType(sender, DataGridViewPlus)
            grd.Rows(e.RowIndex).Cells(e.ColumnIndex).ErrorText = String.Empty
            If grd.Name = grdThemes.Name Then
                Dim columnName As String = grd.Columns(e.ColumnIndex).Name
            End If
            If grd.Name = grdThemes.Name Then
                Dim columnName As String = grd.Columns(e.ColumnIndex).Name
            End If
        Catch ex As Exception
            App.FatalError(New ErrorMessage(ex))
            End
        End Try
    End Sub

    ''' <summary>
    ''' Colour and font columns are edited through dialogs opened from the grid's custom combo
    ''' button rather than by typing.
    ''' </summary>
    Private Sub DataGridViewCustomComboClick(ByVal sender As Object, ByVal e As DataGridViewCellEventArgs)
        Try
            Dim grd As DataGridViewPlus = CType(sender, DataGridViewPlus)
            If grd.Name = grdThemes.Name Then
                Dim columnName As String = grd.Columns(e.ColumnIndex).Name
                If columnName = thmColorDataGridViewTextBoxColumn.Name Or columnName = thmFColorDataGridViewTextBoxColumn.Name Then
                    ' The colour is reset first, so an empty cell does not open with the colour
                    ' picked for the previous cell.
                    ColorDialog1.Color = Nothing
                    If Not IsDBNull(grd.Item(e.ColumnIndex, e.RowIndex).Value) Then ColorDialog1.Color = System.Drawing.Color.FromArgb(CInt(grd.Item(e.ColumnIndex, e.RowIndex).Value))
                    ColorDialog1.CustomColors = App.GetCustomColors
                    If ColorDialog1.ShowDialog <> Windows.Forms.DialogResult.Cancel Then
                        ' The chosen colour is stored as its ARGB integer, the form in which
                        ' CellFormatting and SalvaDati read it.
                        grd.Item(e.ColumnIndex, e.RowIndex).Value = ColorDialog1.Color.ToArgb
                    End If
                    ' Custom colours are saved whether or not the dialog was cancelled, so colours
                    ' added in it are kept through App for later dialogs.
                    App.SaveCustomColors(ColorDialog1.CustomColors)
                ElseIf columnName = thmFontDataGridViewTextBoxColumn.Name Then
                    FontDialog1.ShowColor = True
                    FontDialog1.FontMustExist = True
                    ' The dialog starts from the row's current font and colour only when a family
                    ' and a positive size are stored.
                    If Not IsDBNull(grd.Rows(e.RowIndex).Cells(thmFontFamilyDataGridViewTextBoxColumn.Name).Value) Then
                        If CSng(grd.Rows(e.RowIndex).Cells(thmFontSizeDataGridViewTextBoxColumn.Name).Value) > 0 Then
                            FontDialog1.Font = New Font(CStr(grd.Rows(e.RowIndex).Cells(thmFontFamilyDataGridViewTextBoxColumn.Name).Value), CSng(grd.Rows(e.RowIndex).Cells(thmFontSizeDataGridViewTextBoxColumn.Name).Value), CType(IIf(CBool(grd.Rows(e.RowIndex).Cells(thmFontBoldDataGridViewCheckBoxColumn.Name).Value), FontStyle.Bold, FontStyle.Regular), FontStyle) Or CType(IIf(CBool(grd.Rows(e.RowIndex).Cells(thmFontItalicDataGridViewCheckBoxColumn.Name).Value), FontStyle.Italic, FontStyle.Regular), FontStyle))
                            FontDialog1.Color = System.Drawing.Color.FromArgb(CInt(grd.Rows(e.RowIndex).Cells(thmFontColorDataGridViewTextBoxColumn.Name).Value))
                        End If
                    End If
                    If FontDialog1.ShowDialog <> Windows.Forms.DialogResult.Cancel Then
                        ' Only family, size, bold, italic and colour are written below, so
                        ' underline and strikeout are not kept. A message is shown, and the rest
                        ' of the font is still taken.
                        If FontDialog1.Font.Underline Or FontDialog1.Font.Strikeout Then
                            MessageBox.Show(My.Resources.Messages.FontNoUnderlineStrikeout, Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Information)
                        End If
                        ' The font cell gets the sample text, and the five parts go into their own
                        ' cells, which CellFormatting and SalvaDati use to rebuild the font.
                        grd.Rows(e.RowIndex).Cells(thmFontDataGridViewTextBoxColumn.Name).Value = "Abc123"
                        grd.Rows(e.RowIndex).Cells(thmFontFamilyDataGridViewTextBoxColumn.Name).Value = FontDialog1.Font.FontFamily.Name
                        grd.Rows(e.RowIndex).Cells(thmFontSizeDataGridViewTextBoxColumn.Name).Value = FontDialog1.Font.Size
                        grd.Rows(e.RowIndex).Cells(thmFontBoldDataGridViewCheckBoxColumn.Name).Value = FontDialog1.Font.Bold
                        grd.Rows(e.RowIndex).Cells(thmFontItalicDataGridViewCheckBoxColumn.Name).Value = FontDialog1.Font.Italic
                        grd.Rows(e.RowIndex).Cells(thmFontColorDataGridViewTextBoxColumn.Name).Value = FontDialog1.Color.ToArgb
                    End If
                End If
            End If
        Catch ex As Exception
            App.FatalError(New ErrorMessage(ex))
            End
        End Try
    End Sub

    ''' <summary>
    ''' Delete on a colour cell clears that colour, and Delete on the font cell clears the whole
    ''' font of the current row. Setting e.Handled stops the grid from also acting on the key; any
    ''' other column keeps the grid's normal Delete behaviour.
    ''' </summary>
    Private Sub DataGridViewKeyDown(ByVal sender As Object, ByVal e As KeyEventArgs)
        Try
            Dim grd As DataGridViewPlus = CType(sender, DataGridViewPlus)
            If e.KeyCode = Keys.Delete Then
                If grd.Name = grdThemes.Name Then
                    Dim columnName As String = grd.Columns(grd.CurrentCell.ColumnIndex).Name
                    If columnName = thmColorDataGridViewTextBoxColumn.Name Then
                        grd.Rows(grd.CurrentRow.Index).Cells(thmColorDataGridViewTextBoxColumn.Name).Value = System.DBNull.Value
                        grd.Refresh()
                        e.Handled = True
                    ElseIf columnName = thmFColorDataGridViewTextBoxColumn.Name Then
                        grd.Rows(grd.CurrentRow.Index).Cells(thmFColorDataGridViewTextBoxColumn.Name).Value = System.DBNull.Value
                        grd.Refresh()
                        e.Handled = True
                    ElseIf columnName = thmFontDataGridViewTextBoxColumn.Name Then
                        ' All five font parts are cleared together, and Refresh repaints the row
                        ' at once, so the swatch or sample disappears.
                        grd.Rows(grd.CurrentRow.Index).Cells(thmFontFamilyDataGridViewTextBoxColumn.Name).Value = Nothing
                        grd.Rows(grd.CurrentRow.Index).Cells(thmFontSizeDataGridViewTextBoxColumn.Name).Value = System.DBNull.Value
                        grd.Rows(grd.CurrentRow.Index).Cells(thmFontBoldDataGridViewCheckBoxColumn.Name).Value = System.DBNull.Value
                        grd.Rows(grd.CurrentRow.Index).Cells(thmFontItalicDataGridViewCheckBoxColumn.Name).Value = System.DBNull.Value
                        grd.Rows(grd.CurrentRow.Index).Cells(thmFontColorDataGridViewTextBoxColumn.Name).Value = System.DBNull.Value
                        grd.Refresh()
                        e.Handled = True
                    End If
                End If
            End If
        Catch ex As Exception
            App.FatalError(New ErrorMessage(ex))
            End
        End Try
    End Sub


    ''' <summary>
    ''' The handlers are added at run time and shared: each one compares the sender's name with
    ''' grdThemes before acting. This is called once from Form_Load, since a second call would
    ''' attach every handler twice.
    ''' </summary>
    Private Sub AddHandlersDataGridView(ByVal grd As DataGridViewPlus)
        Try
            AddHandler grd.CellValidating, New System.Windows.Forms.DataGridViewCellValidatingEventHandler(AddressOf DataGridViewCellValidating)
            AddHandler grd.CellValidated, New System.Windows.Forms.DataGridViewCellEventHandler(AddressOf DataGridViewCellValidated)
            AddHandler grd.RowValidating, New System.Windows.Forms.DataGridViewCellCancelEventHandler(AddressOf DataGridViewRowValidating)
            AddHandler grd.UserAddedRow, New System.Windows.Forms.DataGridViewRowEventHandler(AddressOf DataGridViewUserAddedRow)
            AddHandler grd.UserDeletingRow, New System.Windows.Forms.DataGridViewRowCancelEventHandler(AddressOf DataGridViewUserDeletingRow)
            AddHandler grd.UserDeletedRow, New System.Windows.Forms.DataGridViewRowEventHandler(AddressOf DataGridViewUserDeletedRow)
            AddHandler grd.CellFormatting, New DataGridViewCellFormattingEventHandler(AddressOf DataGridViewCellFormatting)
            AddHandler grd.CellBeginEdit, New DataGridViewCellCancelEventHandler(AddressOf DataGridViewCellBeginEdit)
            AddHandler grd.CellEndEdit, New DataGridViewCellEventHandler(AddressOf DataGridViewCellEndEdit)
            AddHandler grd.CustomComboClick, New DataGridViewPlus.CustomComboClickEventHandler(AddressOf DataGridViewCustomComboClick)
            AddHandler grd.KeyDown, New KeyEventHandler(AddressOf DataGridViewKeyDown)
        Catch ex As Exception
            App.FatalError(New ErrorMessage(ex))
            End
        End Try
    End Sub


    ''' <summary>
    ''' Rebuilds Dataset11 from mMap and discards any grid edits. It is called on load and on
    ''' Refresh.
    ''' </summary>
    Public Sub CaricaDati()
        'carica dati
        Try
            Me.Cursor = Cursors.WaitCursor
            ' The grid is unbound while the tables are cleared and refilled, so it does not react
            ' to each added row; it is bound again at the end.
            grdThemes.DataSource = Nothing

            'cattura i valori della mappa e li carica nel dataset
            If IsNothing(mMap.vect.backColor) Then
                ' The label's visibility records whether the map has a background colour, and
                ' SalvaDati reads it back the same way.
                lblMapBackColor.Visible = False
            Else
                lblMapBackColor.Visible = True
                lblMapBackColor.BackColor = Cartography.Functions.RgbToColor(mMap.vect.backColor)
            End If

            'Carica dati
            Dataset11.Clear()
            ' Constraint checks and load notifications are suspended while rows are added and
            ' restored only after all tables are filled, where any violation surfaces at once.
            Dataset11.EnforceConstraints = False
            Dataset11.Themes.BeginLoadData()
            ' The themes are loaded in name order.
            For Each i As Integer In Enumerable.Range(0, CType(mMap.vect.themeCollection, ArrayList).Count).OrderBy(Function(k) mMap.vect.themeCollection(k).desc)
                ' The indexes 0 to Count-1 are sorted by each theme's desc, so mMap's own
                ' collection keeps its order. With Rivers at 0 and Lakes at 1, the rows are added
                ' for index 1 and then index 0. SalvaDati finds themes by name, never by row
                ' position.
                Dim row As DataRow = Dataset11.Themes.NewRow
                ' Optional values are copied only when set or flagged as specified, so unset
                ' fields stay DBNull and SalvaDati treats them as empty.
                If Not IsNothing(mMap.vect.themeCollection(i).selected) Then row.Item("Selected") = mMap.vect.themeCollection(i).selected
                row.Item("Desc") = mMap.vect.themeCollection(i).desc
                If mMap.vect.themeCollection(i).porderKeySpecified Then row.Item("OrderKey") = mMap.vect.themeCollection(i).orderKey
                ' The five counts feed UpdateStatusbar; SalvaDati never writes them back.
                row.Item("NumPoints") = CType(mMap.vect.themeCollection(i).pointsCollection, ArrayList).Count
                row.Item("NumMultipoints") = CType(mMap.vect.themeCollection(i).multiPointsCollection, ArrayList).Count
                row.Item("NumPolylines") = CType(mMap.vect.themeCollection(i).polyLinesCollection, ArrayList).Count
                row.Item("NumPolygons") = CType(mMap.vect.themeCollection(i).polygonsCollection, ArrayList).Count
                row.Item("NumPies") = CType(mMap.vect.themeCollection(i).piesCollection, ArrayList).Count
                If mMap.vect.themeCollection(i).pmtPixDrawSpecified Then row.Item("MtPixDraw") = mMap.vect.themeCollection(i).mtPixDraw
                If mMap.vect.themeCollection(i).pmtPixDrawLabelSpecified Then row.Item("MtPixDrawLabel") = mMap.vect.themeCollection(i).mtPixDrawLabel
                row.Item("ShapeVis") = mMap.vect.themeCollection(i).shapevis
                row.Item("LabelVis") = mMap.vect.themeCollection(i).labelvis
                ' Map colours become ARGB integers for the grid, and SalvaDati converts them back
                ' with FromArgb and ColorToRgb.
                If Not IsNothing(mMap.vect.themeCollection(i).line.color) Then row.Item("Color") = Cartography.Functions.RgbToColor(mMap.vect.themeCollection(i).line.color).ToArgb()
                If mMap.vect.themeCollection(i).line.pwidthSpecified Then row.Item("LWidth") = mMap.vect.themeCollection(i).line.width
                If Not IsNothing(mMap.vect.themeCollection(i).line.pattern) Then row.Item("LPattern") = mMap.vect.themeCollection(i).line.pattern
                If Not IsNothing(mMap.vect.themeCollection(i).fill.color) Then row.Item("FColor") = Cartography.Functions.RgbToColor(mMap.vect.themeCollection(i).fill.color).ToArgb()
                If mMap.vect.themeCollection(i).fill.popacitySpecified Then row.Item("FOpacity") = mMap.vect.themeCollection(i).fill.opacity
                If Not IsNothing(mMap.vect.themeCollection(i).text.font) Then
                    ' A font is split into family, size, bold and italic only when its size is
                    ' above zero; otherwise the row has no font.
                    If mMap.vect.themeCollection(i).text.font.size > 0 Then
                        Dim tempFont As Font = Cartography.Functions.GpxStyleToFont(mMap.vect.themeCollection(i).text.font)
                        row.Item("FontFamily") = tempFont.FontFamily.Name
                        row.Item("FontSize") = tempFont.Size
                        row.Item("FontBold") = tempFont.Bold
                        row.Item("FontItalic") = tempFont.Italic
                    End If
                End If
                If Not IsNothing(mMap.vect.themeCollection(i).text.color) Then row.Item("FontColor") = Cartography.Functions.RgbToColor(mMap.vect.themeCollection(i).text.color).ToArgb()
                If mMap.vect.themeCollection(i).ptextShiftXSpecified Then row.Item("TextShiftX") = mMap.vect.themeCollection(i).textShiftX
                If mMap.vect.themeCollection(i).ptextShiftYSpecified Then row.Item("TextShiftY") = mMap.vect.themeCollection(i).textShiftY
                If mMap.vect.themeCollection(i).ptextRotationSpecified Then row.Item("TextRotation") = mMap.vect.themeCollection(i).textRotation
                Dataset11.Themes.Rows.Add(row)
            Next
            ' Dataset11.Clear also empties LineWidth and LinePattern, so both lists are refilled
            ' each time: an empty row followed by widths 1 to 25, and an empty row followed by
            ' five pattern names.
            Dim rowEmpty As DataRow = Dataset11.LineWidth.NewRow
            Dataset11.LineWidth.Rows.Add(rowEmpty) 'empty row
            For i As Integer = 1 To 25
                Dim row As DataRow = Dataset11.LineWidth.NewRow
                row.Item("Num") = i
                Dataset11.LineWidth.Rows.Add(row)
            Next
            Dim rowEmpty2 As DataRow = Dataset11.LinePattern.NewRow
            Dataset11.LinePattern.Rows.Add(rowEmpty2) 'empty row
            Dim row2 As DataRow = Dataset11.LinePattern.NewRow
            row2.Item("Pattern") = "Solid"
            Dataset11.LinePattern.Rows.Add(row2)
            row2 = Dataset11.LinePattern.NewRow
            row2.Item("Pattern") = "Dash"
            Dataset11.LinePattern.Rows.Add(row2)
            row2 = Dataset11.LinePattern.NewRow
            row2.Item("Pattern") = "Dot"
            Dataset11.LinePattern.Rows.Add(row2)
            row2 = Dataset11.LinePattern.NewRow
            row2.Item("Pattern") = "DashDot"
            Dataset11.LinePattern.Rows.Add(row2)
            row2 = Dataset11.LinePattern.NewRow
            row2.Item("Pattern") = "DashDotDot"
            Dataset11.LinePattern.Rows.Add(row2)
            Dataset11.Themes.EndLoadData()
            Dataset11.EnforceConstraints = True
            ' AcceptChanges marks every loaded row Unchanged, so HasChanges reports only user
            ' edits and SalvaDati sees only rows edited since the load.
            Dataset11.AcceptChanges()

            grdThemes.DataSource = ThemesBindingSource
            ' When there are rows, the first row's name cell becomes current.
            If grdThemes.RowCount > 0 Then grdThemes.CurrentCell = grdThemes.Rows(0).Cells(thmDescDataGridViewTextBoxColumn.Name)
            grdThemes.Focus()
        Catch ex As Exception
            App.FatalError(New ErrorMessage(ex))
            End
        Finally
            Me.Cursor = Cursors.Default
        End Try
    End Sub


    ''' <summary>
    ''' Writes the edited rows back into mMap according to their row state, then accepts the changes
    ''' so the dataset matches the map again. It returns True, and a failure ends the program
    ''' instead of returning.
    ''' </summary>
    Public Function SalvaDati() As Boolean
        Try

            Me.Cursor = Cursors.WaitCursor

            'Aggiorna  le variabili 
            If lblMapBackColor.Visible = False Then
                ' A hidden label means no background colour, so the map's colour is cleared.
                mMap.vect.backColor = Nothing
            Else
                mMap.vect.backColor = Cartography.Functions.ColorToRgb(lblMapBackColor.BackColor)
            End If
            'Salva modifiche temi
            For Each row As DataRow In Dataset11.Themes.Rows
                Select Case row.RowState
                    Case DataRowState.Deleted
                        ' A deleted row's current values cannot be read, so its original name is
                        ' used to find the theme. The index is looked up again for each row, so
                        ' removals earlier in the loop do not leave a stale index.
                        Dim index As Integer = FunctionsVect.GetThemeNum(mMap, CStr(row.Item("Desc", DataRowVersion.Original)), App.gPreferences.vectorial.nameMaxLen)
                        CType(mMap.vect.themeCollection, ArrayList).RemoveAt(index)
                    Case DataRowState.Added
                        ' A new theme takes only the non-empty values and is appended at the end
                        ' of mMap's collection, not at its sorted place.
                        Dim newTheme As New XsdMap.themeType
                        newTheme.desc = CStr(row.Item("Desc"))
                        If Not IsDBNull(row.Item("OrderKey")) Then newTheme.orderKey = CInt(row.Item("OrderKey"))
                        If Not IsDBNull(row.Item("Selected")) Then newTheme.selected = CBool(row.Item("Selected"))
                        If Not IsDBNull(row.Item("MtPixDraw")) Then newTheme.mtPixDraw = CDec(row.Item("MtPixDraw"))
                        If Not IsDBNull(row.Item("MtPixDrawLabel")) Then newTheme.mtPixDrawLabel = CDec(row.Item("MtPixDrawLabel"))
                        If Not IsDBNull(row.Item("ShapeVis")) Then newTheme.shapevis = CBool(row.Item("ShapeVis"))
                        If Not IsDBNull(row.Item("LabelVis")) Then newTheme.labelvis = CBool(row.Item("LabelVis"))

                        If Not IsDBNull(row.Item("Color")) Then
                            If CStr(row.Item("Color")) <> "" Then
                                newTheme.line.color = Cartography.Functions.ColorToRgb(System.Drawing.Color.FromArgb(CInt(row.Item("Color"))))
                            End If
                        End If
                        If Not IsDBNull(row.Item("LWidth")) Then
                            If CStr(row.Item("LWidth")) <> "" Then
                                newTheme.line.width = CDec(row.Item("LWidth"))
                            End If
                        End If
                        If Not IsDBNull(row.Item("LPattern")) Then
                            If CStr(row.Item("LPattern")) <> "" Then
                                newTheme.line.pattern = CStr(row.Item("LPattern"))
                            End If
                        End If
                        If Not IsDBNull(row.Item("FColor")) Then
                            If CStr(row.Item("FColor")) <> "" Then
                                newTheme.fill.color = Cartography.Functions.ColorToRgb(System.Drawing.Color.FromArgb(CInt(row.Item("FColor"))))
                            End If
                        End If
                        If Not IsDBNull(row.Item("FOpacity")) Then
                            If CStr(row.Item("FOpacity")) <> "" Then
                                newTheme.fill.opacity = CDec(row.Item("FOpacity"))
                            End If
                        End If
                        If Not IsDBNull(row.Item("FontFamily")) Then
                            ' FontSize, FontBold and FontItalic are converted whenever FontFamily
                            ' is set; CaricaDati and DataGridViewCustomComboClick write all of
                            ' them together.
                            Dim newFont As New System.Drawing.Font(CStr(row.Item("FontFamily")), CSng(row.Item("FontSize")), CType(IIf(CBool(row.Item("FontBold")), FontStyle.Bold, FontStyle.Regular), FontStyle) Or CType(IIf(CBool(row.Item("FontItalic")), FontStyle.Italic, FontStyle.Regular), FontStyle))
                            newTheme.text.font = Cartography.Functions.FontToGpxStyle(newFont)
                        End If
                        If Not IsDBNull(row.Item("FontColor")) Then
                            If CStr(row.Item("FontColor")) <> "" Then
                                newTheme.text.color = Cartography.Functions.ColorToRgb(System.Drawing.Color.FromArgb(CInt(row.Item("FontColor"))))
                            End If
                        End If
                        If Not IsDBNull(row.Item("TextShiftX")) Then
                            If CStr(row.Item("TextShiftX")) <> "" Then
                                newTheme.textShiftX = CInt(row.Item("TextShiftX"))
                            End If
                        End If
                        If Not IsDBNull(row.Item("TextShiftY")) Then
                            If CStr(row.Item("TextShiftY")) <> "" Then
                                newTheme.textShiftY = CInt(row.Item("TextShiftY"))
                            End If
                        End If
                        If Not IsDBNull(row.Item("TextRotation")) Then
                            If CStr(row.Item("TextRotation")) <> "" Then
                                newTheme.textRotation = CDec(row.Item("TextRotation"))
                            End If
                        End If
                        'Aggiunge il tema alla collection del mapTable
                        mMap.vect.themeCollection.Add(newTheme)
                    Case DataRowState.Modified
                        ' A modified row is found by its original name, so a rename in the grid
                        ' reaches the theme still stored under its old name. The name and every
                        ' field are then overwritten.
                        Dim index As Integer = FunctionsVect.GetThemeNum(mMap, CStr(row.Item("Desc", DataRowVersion.Original)), App.gPreferences.vectorial.nameMaxLen)
                        mMap.vect.themeCollection(index).desc = CStr(row.Item("Desc"))
                        ' An empty value resets a field to zero and clears its Specified flag. For
                        ' example, an emptied OrderKey becomes 0 with porderKeySpecified False, so
                        ' CaricaDati will load it as unset next time.
                        If IsDBNull(row.Item("OrderKey")) OrElse CStr(row.Item("OrderKey")) = "" Then
                            mMap.vect.themeCollection(index).orderKey = 0
                            mMap.vect.themeCollection(index).porderKeySpecified = False
                        Else
                            mMap.vect.themeCollection(index).orderKey = CInt(row.Item("OrderKey"))
                        End If
                        ' A Selected value of DBNull, which DataGridViewRowValidating leaves on
                        ' the themes it unchecks, is saved as False.
                        If IsDBNull(row.Item("Selected")) Then
                            mMap.vect.themeCollection(index).selected = False
                        Else
                            mMap.vect.themeCollection(index).selected = CBool(row.Item("Selected"))
                        End If
                        If IsDBNull(row.Item("MtPixDraw")) OrElse CStr(row.Item("MtPixDraw")) = "" Then
                            mMap.vect.themeCollection(index).mtPixDraw = 0
                            mMap.vect.themeCollection(index).pmtPixDrawSpecified = False
                        Else
                            mMap.vect.themeCollection(index).mtPixDraw = CDec(row.Item("MtPixDraw"))
                        End If
                        If IsDBNull(row.Item("MtPixDrawLabel")) OrElse CStr(row.Item("MtPixDrawLabel")) = "" Then
                            mMap.vect.themeCollection(index).mtPixDrawLabel = 0
                            mMap.vect.themeCollection(index).pmtPixDrawLabelSpecified = False
                        Else
                            mMap.vect.themeCollection(index).mtPixDrawLabel = CDec(row.Item("MtPixDrawLabel"))
                        End If
                        If IsDBNull(row.Item("ShapeVis")) Then
                            mMap.vect.themeCollection(index).shapevis = False
                        Else
                            mMap.vect.themeCollection(index).shapevis = CBool(row.Item("ShapeVis"))
                        End If
                        If IsDBNull(row.Item("LabelVis")) Then
                            mMap.vect.themeCollection(index).labelvis = False
                        Else
                            mMap.vect.themeCollection(index).labelvis = CBool(row.Item("LabelVis"))
                        End If
                        If IsDBNull(row.Item("Color")) OrElse CStr(row.Item("Color")) = "" Then
                            mMap.vect.themeCollection(index).line.color = Nothing
                        Else
                            mMap.vect.themeCollection(index).line.color = Cartography.Functions.ColorToRgb(System.Drawing.Color.FromArgb(CInt(row.Item("Color"))))
                        End If
                        If IsDBNull(row.Item("LWidth")) OrElse CStr(row.Item("LWidth")) = "" Then
                            mMap.vect.themeCollection(index).line.width = 0
                            mMap.vect.themeCollection(index).line.pwidthSpecified = False
                        Else
                            mMap.vect.themeCollection(index).line.width = CDec(row.Item("LWidth"))
                        End If
                        If IsDBNull(row.Item("LPattern")) Then
                            mMap.vect.themeCollection(index).line.pattern = Nothing
                        Else
                            mMap.vect.themeCollection(index).line.pattern = CStr(row.Item("LPattern"))
                        End If
                        If IsDBNull(row.Item("FColor")) OrElse CStr(row.Item("FColor")) = "" Then
                            mMap.vect.themeCollection(index).fill.color = Nothing
                        Else
                            mMap.vect.themeCollection(index).fill.color = Cartography.Functions.ColorToRgb(System.Drawing.Color.FromArgb(CInt(row.Item("FColor"))))
                        End If
                        If IsDBNull(row.Item("FOpacity")) OrElse CStr(row.Item("FOpacity")) = "" Then
                            mMap.vect.themeCollection(index).fill.opacity = 0
                            mMap.vect.themeCollection(index).fill.popacitySpecified = False
                        Else
                            mMap.vect.themeCollection(index).fill.opacity = CDec(row.Item("FOpacity"))
                        End If
                        If IsDBNull(row.Item("FontFamily")) OrElse CStr(row.Item("FontFamily")) = "" Then
                            mMap.vect.themeCollection(index).text.font = Nothing
                        Else
                            mMap.vect.themeCollection(index).text.font = Cartography.Functions.FontToGpxStyle(New System.Drawing.Font(CStr(row.Item("FontFamily")), CSng(row.Item("FontSize")), CType(IIf(CBool(row.Item("FontBold")), FontStyle.Bold, FontStyle.Regular), FontStyle) Or CType(IIf(CBool(row.Item("FontItalic")), FontStyle.Italic, FontStyle.Regular), FontStyle)))
                        End If
                        If IsDBNull(row.Item("FontColor")) OrElse CStr(row.Item("FontColor")) = "" Then
                            mMap.vect.themeCollection(index).text.color = Nothing
                        Else
                            mMap.vect.themeCollection(index).text.color = Cartography.Functions.ColorToRgb(System.Drawing.Color.FromArgb(CInt(row.Item("FontColor"))))
                        End If
                        If IsDBNull(row.Item("TextShiftX")) OrElse CStr(row.Item("TextShiftX")) = "" Then
                            mMap.vect.themeCollection(index).textShiftX = 0
                            mMap.vect.themeCollection(index).ptextShiftXSpecified = False
                        Else
                            mMap.vect.themeCollection(index).textShiftX = CInt(row.Item("TextShiftX"))
                        End If
                        If IsDBNull(row.Item("textShiftY")) OrElse CStr(row.Item("textShiftY")) = "" Then
                            mMap.vect.themeCollection(index).textShiftY = 0
                            mMap.vect.themeCollection(index).ptextShiftYSpecified = False
                        Else
                            mMap.vect.themeCollection(index).textShiftY = CInt(row.Item("textShiftY"))
                        End If
                        If IsDBNull(row.Item("TextRotation")) OrElse CStr(row.Item("TextRotation")) = "" Then
                            mMap.vect.themeCollection(index).textRotation = 0
                            mMap.vect.themeCollection(index).ptextRotationSpecified = False
                        Else
                            mMap.vect.themeCollection(index).textRotation = CDec(row.Item("TextRotation"))
                        End If
                End Select
            Next
            ' After this, every row is Unchanged and its original values equal its current ones,
            ' which later lookups by original name rely on.
            Dataset11.AcceptChanges()

            ' mFlModMap is set for the caller, and then FunctionsVect.SetVectBounds is given the
            ' updated map.
            mFlModMap = True
            FunctionsVect.SetVectBounds(mMap)
            SalvaDati = True

        Catch ex As Exception
            App.FatalError(New ErrorMessage(ex))
            End
        Finally
            Me.Cursor = Cursors.Default
        End Try
    End Function

    ''' <summary>
    ''' The grid menu opens only on a committed row. It stays closed when there is no current row,
    ''' when the current row is the empty new row, or while the current row has unsaved edits.
    ''' </summary>
    Private Sub ContextMenuStrip1_Opening(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles ContextMenuStrip1.Opening
        Try
            If IsNothing(grdThemes.CurrentRow) Then
                e.Cancel = True
                Exit Sub
            End If
            If grdThemes.CurrentRow.Index = grdThemes.NewRowIndex Then
                e.Cancel = True
                Exit Sub
            End If
            If grdThemes.IsCurrentRowDirty Then
                e.Cancel = True
                Exit Sub
            End If
        Catch ex As Exception
            App.FatalError(New ErrorMessage(ex))
            End
        End Try
    End Sub

    ''' <summary>
    ''' Restores the designer layout saved as "Factory" in Form_Load.
    ''' </summary>
    Private Sub DefaultGridLayoutToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles DefaultGridLayoutToolStripMenuItem.Click
        Try
            grdThemes.LoadLayout("Factory")
        Catch ex As Exception
            App.FatalError(New ErrorMessage(ex))
            End
        End Try
    End Sub

    Private Sub GridPrintToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles GridPrintToolStripMenuItem.Click
        Try
            grdThemes.Print()
        Catch ex As Exception
            App.FatalError(New ErrorMessage(ex))
            End
        End Try
    End Sub

    ''' <summary>
    ''' Export returns the path of the written file, or an empty string when nothing was written.
    ''' The file is opened with the shell's associated program, and a failure there shows a message
    ''' without ending the program.
    ''' </summary>
    Private Sub GridExportToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles GridExportToolStripMenuItem.Click
        Try
            Dim fullName As String = grdThemes.Export()
            If fullName = "" Then Exit Sub
            If MessageBox.Show(My.Resources.Messages.OpenFile, Me.Text, MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button1) = Windows.Forms.DialogResult.Yes Then
                Using proc As New System.Diagnostics.Process
                    proc.StartInfo.FileName = fullName
                    proc.StartInfo.UseShellExecute = True
                    proc.StartInfo.CreateNoWindow = False
                    Try
                        proc.Start()
                    Catch ex As Exception
                        MessageBox.Show(My.Resources.Messages.ErrorOpeningFile.Replace("{0}", proc.StartInfo.FileName), Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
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
    ''' Picking a colour shows the label, which is what makes SalvaDati store it. Custom colours are
    ''' saved even when the dialog is cancelled.
    ''' </summary>
    Private Sub cmdMapBackColor_Click(sender As System.Object, e As System.EventArgs) Handles cmdMapBackColor.Click
        Try
            ColorDialog1.Color = lblMapBackColor.BackColor
            ColorDialog1.CustomColors = App.GetCustomColors
            If ColorDialog1.ShowDialog <> Windows.Forms.DialogResult.Cancel Then
                lblMapBackColor.BackColor = ColorDialog1.Color
                lblMapBackColor.Visible = True
            End If
            App.SaveCustomColors(ColorDialog1.CustomColors)
        Catch ex As Exception
            App.FatalError(New ErrorMessage(ex))
            End
        End Try
    End Sub

    ''' <summary>
    ''' Hiding the label is enough: SalvaDati clears the map's background colour when the label is
    ''' hidden, and nothing changes in mMap before that.
    ''' </summary>
    Private Sub cmdMapBackColorReset_Click(sender As System.Object, e As System.EventArgs) Handles cmdMapBackColorReset.Click
        Try
            lblMapBackColor.Visible = False
        Catch ex As Exception
            App.FatalError(New ErrorMessage(ex))
            End
        End Try
    End Sub


    ''' <summary>
    ''' Both a new column choice and every change to the filter text re-run Filter.
    ''' </summary>
    Private Sub cboColumn1_SelectedIndexChanged(sender As System.Object, e As System.EventArgs) Handles cboColumn1.SelectedIndexChanged, txtFilter1.TextChanged
        Try
            Filter()
        Catch ex As Exception
            App.FatalError(New ErrorMessage(ex))
            End
        End Try
    End Sub

    ''' <summary>
    ''' Filters the visible rows by the text in txtFilter1 within the column chosen in cboColumn1.
    ''' </summary>
    Private Sub Filter()
        Try
            Dim columnName As String = ""
            ' The header chosen in cboColumn1 is mapped back to its bound column name. If two
            ' columns shared a header, the last one would win.
            For Each objDataGridViewColumn As DataGridViewColumn In grdThemes.Columns
                If objDataGridViewColumn.HeaderText = cboColumn1.Text Then
                    columnName = objDataGridViewColumn.DataPropertyName
                End If
            Next
            ' The old filter is always removed, so an empty text or an unmatched column shows all
            ' rows.
            ThemesBindingSource.RemoveFilter()
            If columnName <> "" And txtFilter1.Text <> "" Then
                ' The column is converted to text and matched with LIKE anywhere in its value.
                ' Quotes are doubled, and [, ], * and % are wrapped in brackets so that they match
                ' literally: O'Neil gives '*O''Neil*', and 50% gives '*50[%]*'.
                ThemesBindingSource.Filter = "convert([" & columnName & "], 'System.String') like '*" & System.Text.RegularExpressions.Regex.Replace(txtFilter1.Text.Replace("'", "''"), "[\[\]*%]", "[$0]") & "*'"
            End If
        Catch ex As Exception
            App.FatalError(New ErrorMessage(ex))
            End
        End Try
    End Sub

End Class
