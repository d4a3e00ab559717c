' Shows the application's projection presets in a sortable grid and lets the user filter it on up
' to two columns, restore the grid's factory layout, print it or export it. On load the form
' restores its saved layouts and sets the sort. It then copies every preset from
' App.gProjectionPresets into the Dataset11.ProjectionPresets table that
' ProjectionPresetsBindingSource feeds to the grid, attaches the grid event handlers and fills the
' two column combo boxes. Filtering maps the header text chosen in each combo box back to a data
' column and builds a LIKE filter on the binding source. Nothing in this file copies grid rows
' back to App.gProjectionPresets. Any unexpected exception goes to App.FatalError, and End then
' halts the application.
Imports System.ComponentModel
Imports Cartography
Imports WinForm

''' <summary>
''' Dockable window; every event handler reports unexpected exceptions through App.FatalError and
''' ends the program instead of letting the exception reach WinForms.
''' </summary>
Friend Class frmListProjectionPresets
    Inherits WeifenLuo.WinFormsUI.Docking.DockContent

    ''' <summary>
    ''' Sort expression given to ProjectionPresetsBindingSource in Form_Load; the binding source
    ''' keeps it when CaricaDati detaches and reattaches the data, so rows stay ordered by the Name
    ''' column after each reload.
    ''' </summary>
    Private cSortProjectionPresets As String = "Name"

    ''' <summary>
    ''' Scaling and theming run in the constructor, right after InitializeComponent, so that
    ''' Form_Load works on controls that are already resized and colored.
    ''' </summary>
    Public Sub New()

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        Call FunctionsResolution.ResizeFormResolution(Me, 100)
        Call FunctionsTheme.LoadTheme(Me, App.gPreferences.general.theme)

    End Sub
    ''' <summary>
    ''' The order of the steps matters: the grid's "Factory" layout is saved before the user layout
    ''' is loaded, so it captures the designer layout that DefaultGridLayoutToolStripMenuItem_Click
    ''' later restores. The sort is set before CaricaDati binds the data. The handlers are attached
    ''' after the first load, so events raised while that load binds the rows do not reach them.
    ''' </summary>
    Private Sub Form_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try

            'carica il layout della form
            FunctionsFrm.LoadLayout(Me, "")

            'sort della griglia via datasource
            ProjectionPresetsBindingSource.Sort = cSortProjectionPresets

            'salva il layout standard
            grdProjectionPresets.SaveLayout("Factory")

            'carica il layout utente corrente
            grdProjectionPresets.LoadLayout("")

            'colore del testo della griglia
            lblDeprecated.ForeColor = FunctionsTheme.GetAlertColor(App.gPreferences.general.theme)

            'carica projectionPresets dal file xml
            Call Me.CaricaDati()

            'carica gli handler di datagridview
            Call AddHandlersDataGridView(grdProjectionPresets)

            'carica gli items delle combobox
            Call CaricaColumns()
        Catch ex As Exception
            ' After the error is reported, the End statement stops the application at once, so the
            ' form's closing code does not get to save layouts.
            App.FatalError(New ErrorMessage(ex))
            End
        End Try
    End Sub
    ''' <summary>
    ''' Fills both filter combo boxes with the same header texts and picks default columns for them.
    ''' Filter later uses these header texts as keys to find each column's DataPropertyName.
    ''' </summary>
    Private Sub CaricaColumns()
        Try

            For Each col As DataGridViewColumn In grdProjectionPresets.Columns
                ' Columns with no DataPropertyName and hidden columns are skipped. The TypeOf test
                ' then keeps only text columns, so check box columns such as Deprecated never
                ' appear as filter choices.
                If col.DataPropertyName <> "" And col.Visible = True Then     'esclude le colonne fittizie, le colonne "" e quelle invisibili
                    If TypeOf col Is DataGridViewTextBoxColumn Then
                        cboColumn1.Items.Add(col.HeaderText)
                        cboColumn2.Items.Add(col.HeaderText)
                    End If
                End If
            Next
            ' Defaults are looked up by the column's Name and shown by its HeaderText. Filter
            ' scans every column, visible or not, so the default still filters even when a user
            ' layout has hidden that column and its text is missing from the list.
            cboColumn1.Text = grdProjectionPresets.Columns(NameDataGridViewTextBoxColumn.Name).HeaderText
            cboColumn2.Text = grdProjectionPresets.Columns(AreaDataGridViewTextBoxColumn.Name).HeaderText

        Catch ex As Exception
            App.FatalError(New ErrorMessage(ex))
            End
        End Try

    End Sub
    ''' <summary>
    ''' Saves the form and grid layouts under the "" key, the same key Form_Load loads from, so the
    ''' user's column order and widths come back the next time the form opens.
    ''' </summary>
    Private Sub Form_Closing(ByVal sender As Object, ByVal e As CancelEventArgs) Handles MyBase.Closing
        Try

            'salva il layout della form
            FunctionsFrm.SaveLayout(Me, "")

            'salva il layout del grid
            grdProjectionPresets.SaveLayout("")

        Catch ex As Exception
            App.FatalError(New ErrorMessage(ex))
            End
        End Try
    End Sub
    Private Sub cmdClose_Click(sender As Object, e As EventArgs) Handles cmdClose.Click
        Try

            Me.Close()

        Catch ex As Exception
            App.FatalError(New ErrorMessage(ex))
            End
        End Try
    End Sub
    ''' <summary>
    ''' Clears the row's previous error. It leaves at once when the row is not dirty, when the new
    ''' text equals the stored value, or when the new text is empty. For this grid it then only
    ''' reads the column name. e.Cancel is never set here, so no edit is rejected at the cell level.
    ''' </summary>
    Private Sub DataGridViewCellValidating(sender As Object, e As System.Windows.Forms.DataGridViewCellValidatingEventArgs)
        Try

            ' The handler is attached only through AddHandlersDataGridView, so sender is always
            ' the DataGridViewPlus passed there.
            Dim oGrd As DataGridViewPlus = sender
            Dim nameColumn As String

            'cancella la notifica di errore precedente per questa riga
            oGrd.Rows(e.RowIndex).ErrorText = String.Empty

            ' A row that is not dirty has nothing new to validate; by then the row error text has
            ' already been cleared.
            If oGrd.IsCurrentRowDirty = False Then Return

            'esce subito se il valore non è variato
            'nota: se la cella aveva errore e il nuovo valore è uguale al valore originario
            '      devo arrivare fino in fondo per pulire l'errore nella cella
            If IsNothing(oGrd.Rows(e.RowIndex).Cells(e.ColumnIndex).Value) = False Then
                ' The comparison is done on text. For example, a cell holding "WGS84" that is
                ' retyped as "WGS84" matches and returns early. A stored value of Nothing skips
                ' this test and goes on to the empty-text check.
                If e.FormattedValue.ToString() = oGrd.Rows(e.RowIndex).Cells(e.ColumnIndex).Value.ToString() Then
                    Return
                End If
            End If

            'esce subito se la cella è vuota e sta variando da vuota a vuota
            'nota: se in una cella previamente null si inserisce uno spazio verrà emessa la notifica di errore
            '      e non apparirà il triangolino rosso (a destra nella cella) che notifica il motivo dell'errore
            '      altro problema:in certe initComboBox non è possibile mettere spazi
            If e.FormattedValue.ToString() = String.Empty Then
                ' An empty entry leaves without any check, so blanking a cell is always accepted
                ' here.
                Return
            End If

            'gestione dei tipi speciali di controllo
            If oGrd.Name = grdProjectionPresets.Name Then
                nameColumn = oGrd.Columns(e.ColumnIndex).Name
            End If

        Catch ex As Exception
            App.FatalError(New ErrorMessage(ex))
            End
        End Try
    End Sub
    ''' <summary>
    ''' Runs after a cell passes validation; for this grid it only looks up the name of the edited
    ''' column.
    ''' </summary>
    Private Sub DataGridViewCellValidated(sender As Object, e As System.Windows.Forms.DataGridViewCellEventArgs)
        Try

            Dim oGrd As DataGridViewPlus = sender
            Dim nameColumn As String

            'ggestione dei tipi speciali di controllo
            If oGrd.Name = grdProjectionPresets.Name Then
                nameColumn = oGrd.Columns(e.ColumnIndex).Name
            End If

        Catch ex As Exception
            App.FatalError(New ErrorMessage(ex))
            End
        End Try

    End Sub
    ''' <summary>
    ''' Clears the error text on the row and on each of its cells before any early exit, so error
    ''' marks left by an earlier pass never survive into the next validation.
    ''' </summary>
    Private Sub DataGridViewRowValidating(sender As Object, e As System.Windows.Forms.DataGridViewCellCancelEventArgs)
        Try

            Dim oGrd As DataGridViewPlus = sender

            'cancella la notifica di errore
            oGrd.Rows(e.RowIndex).ErrorText = String.Empty

            'cancella la notifica di errore per le celle della riga corrente
            For index = 0 To oGrd.Rows(e.RowIndex).Cells.Count - 1
                oGrd.Rows(e.RowIndex).Cells(index).ErrorText = String.Empty
            Next

            ' An unchanged row needs no row-level checks.
            If oGrd.IsCurrentRowDirty = False Then Return

            'chiude la editazione se non ci sono colonne obbligatorie
            If IsNothing(oGrd.CurrentRow.Cells(0).Value) Then
                ' When the row's first cell, by column index rather than display order, holds
                ' Nothing, the row is let through without further checks.
                Return
            End If

            'senza gestione delle colonne obbligatorie (sono valide anche quelli vuote)
            If oGrd.Name = grdProjectionPresets.Name Then
            End If


            'presa visione dell'annullamento della editazione
            'se la editazone della riga è stata annullata (e.cancel = true) esce subito
            'altrimimti al successivo ciclo della maschera (DataGridViewCellFormatting)
            'che verifica il contenuto delle colonne obbligatorie (e nel caso che sia vuoto mette in rosso l'intera riga)
            'sente dopo avere fermato la validazione delle righe appena fatto confuzione con la validazione delle celle
            'l'errore 'sitratta di cella e non di riga'
            'NOTE: nel ciclo successivo se la riga mostra errore e la si corregge la la successiva validazione
            'rimetterà la riga in errore, se la si annulla la successiva validazione toglierà l'err
            If e.Cancel = True Then Return

            'se la spunta non è mai stata messa (proviene da annullamento della editazione della riga)
            'la editazione della riga è stata cancellata
            'se il datagrid è al bordo inferiore la successiva validazione causa un refresh che causa l'err "si tratta di cella e non di riga"
            If CType(oGrd.BindingContext(oGrd.DataSource, oGrd.DataMember).Current, DataRowView).IsNew Then

                If oGrd.Name = grdProjectionPresets.Name Then
                End If

            End If

            ' Checked again after the new-row branch, so a cancel set by the checks above stops
            ' the remaining steps.
            If e.Cancel = True Then Return

            If oGrd.Name = grdProjectionPresets.Name Then 'natural datagridview
            End If

        Catch ex As Exception
            App.FatalError(New ErrorMessage(ex))
            End
        End Try

    End Sub
    ''' <summary>
    ''' UserAddedRow fires once the grid has already appended a fresh placeholder row. The row the
    ''' user is typing in is therefore second from last: with 6 rows including the placeholder
    ''' before typing, Rows.Count becomes 7 and index 5 is read.
    ''' </summary>
    Private Sub DataGridViewUserAddedRow(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewRowEventArgs)
        Try

            Dim oGrd As DataGridViewPlus = sender

            Dim dataGridViewRow As DataGridViewRow = oGrd.Rows(oGrd.Rows.Count - 2)

            If oGrd.Name = grdProjectionPresets.Name Then      'natural datagridview
            End If

        Catch ex As Exception
            App.FatalError(New ErrorMessage(ex))
            End
        End Try

    End Sub
    ''' <summary>
    ''' The deletion is not cancelled here. When e.Cancel is not already set, the row is removed
    ''' from the bound table, and that change stays in Dataset11.
    ''' </summary>
    Private Sub DataGridViewUserDeletingRow(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewRowCancelEventArgs)
        Try

            Dim oGrd As DataGridViewPlus = sender
            If oGrd.Name = grdProjectionPresets.Name Then

                If e.Cancel = True Then Return

            End If

        Catch ex As Exception
            App.FatalError(New ErrorMessage(ex))
            End
        End Try

    End Sub
    ''' <summary>
    ''' Runs after the row is gone from the grid; for this grid no further work is done.
    ''' </summary>
    Private Sub DataGridViewUserDeletedRow(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewRowEventArgs)
        Try

            Dim oGrd As DataGridViewPlus = sender

            If oGrd.Name = grdProjectionPresets.Name Then
            End If

        Catch ex As Exception
            App.FatalError(New ErrorMessage(ex))
            End
        End Try

    End Sub
    ''' <summary>
    ''' Colors the text of existing rows whose Deprecated cell is true, and skips the add-new rows
    ''' at the bottom of the grid. rowAddNewIndex marks the first of these rows. Example: with 9
    ''' data rows, Rows.Count is 10 and rowAddNewIndex is 9. When the user starts typing a new row,
    ''' the grid holds 11 rows, the current DataRowView IsNew is true, and rowAddNewIndex becomes 10
    ''' - 1 = 9. Row 9, being typed, and row 10, the placeholder, both stay uncolored.
    ''' </summary>
    Private Sub DataGridViewCellFormatting(sender As Object, e As System.Windows.Forms.DataGridViewCellFormattingEventArgs)
        Try

            Dim oGrd As DataGridViewPlus = sender
            Dim oCurrencyManager As CurrencyManager

            ' TryCast yields Nothing when the binding manager is not a CurrencyManager. In that
            ' case, and when the bound list is empty, no formatting is applied.
            oCurrencyManager = TryCast(oGrd.BindingContext(oGrd.DataSource, oGrd.DataMember), CurrencyManager)
            If IsNothing(oCurrencyManager) = True Then Return
            If oCurrencyManager.Count <= 0 Then Return

            ' Header cells arrive with index -1, and the upper checks keep later Rows and Columns
            ' lookups inside range.
            If e.RowIndex < 0 Or e.ColumnIndex < 0 Then Return
            If e.RowIndex > oGrd.Rows.Count - 1 Then Return
            If e.ColumnIndex > oGrd.Columns.Count - 1 Then Return

            ' Integer.MaxValue makes every row count as an existing row when the grid does not
            ' allow adding rows.
            Dim rowAddNewIndex As Integer = Integer.MaxValue
            If oGrd.AllowUserToAddRows = True Then
                rowAddNewIndex = oGrd.Rows.Count - 1

                'verifica se l'utente sta inserendo una nuova riga
                If oGrd.IsCurrentRowDirty = True Then
                    If oCurrencyManager.Count > 0 Then
                        Dim drv As DataRowView = TryCast(oCurrencyManager.Current, DataRowView)
                        If drv IsNot Nothing Then
                            If drv.IsNew Then
                                rowAddNewIndex = rowAddNewIndex - 1
                            End If
                        End If
                    End If
                End If
            End If

            If e.RowIndex >= rowAddNewIndex Then
                'assegna la riga vuota per l'aggiunta di una nuova riga

                If oGrd.Name = grdProjectionPresets.Name Then
                End If
            Else
                'assegna le righe già presenti
                If oGrd.Name = grdProjectionPresets.Name Then
                End If

                'scrittura in testo rosso
                If CBool(oGrd.Rows(e.RowIndex).Cells(DeprecatedDataViewGridCheckBoxColumn.Name).Value) Then
                    ' This is the same alert color that Form_Load gives lblDeprecated, so the
                    ' label serves as the legend for deprecated rows.
                    e.CellStyle.ForeColor = FunctionsTheme.GetAlertColor(App.gPreferences.general.theme)
                End If

            End If

        Catch ex As Exception
            App.FatalError(New ErrorMessage(ex))
            End
        End Try
    End Sub
    ''' <summary>
    ''' e.Cancel is never set here, so any cell that is not read-only can enter edit mode.
    ''' </summary>
    Private Sub DataGridViewCellBeginEdit(sender As Object, e As System.Windows.Forms.DataGridViewCellCancelEventArgs)
        Try

            Dim oGrd As DataGridViewPlus = sender
            Dim nameColumn As String

            If oGrd.Name = grdProjectionPresets.Name Then
                nameColumn = oGrd.Columns(e.ColumnIndex).Name
            End If

        Catch ex As Exception
            App.FatalError(New ErrorMessage(ex))
            End
        End Try

    End Sub
    ''' <summary>
    ''' Clears the cell's error mark when editing ends. CellValidating runs again on the next commit
    ''' and can mark the cell again.
    ''' </summary>
    Private Sub DataGridViewCellEndEdit(sender As Object, e As System.Windows.Forms.DataGridViewCellEventArgs)
        Try

            Dim oGrd As DataGridViewPlus = sender
            Dim nameColumn As String

            oGrd.Rows(e.RowIndex).Cells(e.ColumnIndex).ErrorText = String.Empty

            If oGrd.Name = grdProjectionPresets.Name Then
                nameColumn = oGrd.Columns(e.ColumnIndex).Name
            End If

            If oGrd.Name = grdProjectionPresets.Name Then
                nameColumn = oGrd.Columns(e.ColumnIndex).Name
            End If


        Catch ex As Exception
            App.FatalError(New ErrorMessage(ex))
            End
        End Try

    End Sub
    ''' <summary>
    ''' e.Handled is never set, so the grid always paints each cell its default way after this
    ''' handler runs.
    ''' </summary>
    Private Sub DataGridViewCellPainting(sender As Object, e As System.Windows.Forms.DataGridViewCellPaintingEventArgs)
        Try

            Dim oGrd As DataGridViewPlus = sender

            If e.RowIndex < 0 Or e.ColumnIndex < 0 Then Return
            If e.RowIndex > oGrd.Rows.Count - 1 Then Return
            If e.ColumnIndex > oGrd.Columns.Count - 1 Then Return

            If oGrd.Name = grdProjectionPresets.Name Then
                Dim columnName As String = oGrd.Columns(e.ColumnIndex).Name
            End If

        Catch ex As Exception
            App.FatalError(New ErrorMessage(ex))
            End
        End Try
    End Sub
    ''' <summary>
    ''' individua il click sul pulsante nella colonna pulsante
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    Private Sub DataGridViewCellMouseClick(sender As Object, e As DataGridViewCellMouseEventArgs)
        ' Header clicks, and clicks on a grid, column or cell that is read-only, end the handler
        ' before the column name is read.
        Try

            Dim oGrd As DataGridViewPlus = sender

            'guard clause
            If e.RowIndex < 0 Or e.ColumnIndex < 0 Then Return
            If e.RowIndex > oGrd.Rows.Count - 1 Then Return
            If e.ColumnIndex > oGrd.Columns.Count - 1 Then Return

            If oGrd.ReadOnly = True Then Return
            If oGrd.Columns(e.ColumnIndex).ReadOnly = True Then Return
            If oGrd.Rows(e.RowIndex).Cells(e.ColumnIndex).ReadOnly = True Then Return


            'gestione degli eventi
            If oGrd.Name = grdProjectionPresets.Name Then
                Dim columnName As String = oGrd.Columns(e.ColumnIndex).Name
            End If

        Catch ex As Exception
            App.FatalError(New ErrorMessage(ex))
            End
        End Try

    End Sub
    ''' <summary>
    ''' Attaches 11 grid event handlers. Form_Load calls it once; a second call on the same grid
    ''' would make every handler run twice for each event.
    ''' </summary>
    Private Sub AddHandlersDataGridView(ByVal grd As DataGridViewPlus)

        Try

            'aggiunge i gandlers sul datagridview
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
    ''' <summary>
    ''' Public so that it can rebuild the grid from App.gProjectionPresets at any time. It detaches
    ''' the grid and empties the dataset, then bulk-loads the rows with constraints off and
    ''' BeginLoadData on. After that it turns constraints back on, which checks every row at once; a
    ''' violation throws and ends in App.FatalError. AcceptChanges marks all loaded rows Unchanged,
    ''' so any later RowState change comes from the user alone.
    ''' </summary>
    Public Sub CaricaDati()

        Try

            ' The Finally block puts back the default cursor after both success and handled paths.
            Me.Cursor = Cursors.WaitCursor

            'sgancia la sorgente dati
            grdProjectionPresets.DataSource = Nothing

            'svuota il dataset
            Dataset11.Clear()

            'annulla la validazione dei constraint
            Dataset11.EnforceConstraints = False

            'inizia il caricamento del dataset
            Dataset11.ProjectionPresets.BeginLoadData()

            'carica projectionPresets dal file xml
            If IsNothing(App.gProjectionPresets) = False Then

                'carica il dataset contenente i dati della griglia
                Dim oDataRow As DataRow
                ' When the collection is empty the loop does not run, and the grid ends up bound
                ' to an empty table, as it also does when App.gProjectionPresets is Nothing.
                For index = 0 To App.gProjectionPresets.projectionPresetCollection.Count - 1
                    'aggiunge una nuova riga
                    oDataRow = Dataset11.ProjectionPresets.NewRow

                    'assegna al datarow i valori dei campi
                    If App.gProjectionPresets.projectionPresetCollection.Item(index).pidProjectionPresetSpecified Then oDataRow.Item("IdProjectionPreset") = App.gProjectionPresets.projectionPresetCollection(index).idProjectionPreset
                    oDataRow.Item("Name") = App.gProjectionPresets.projectionPresetCollection(index).name
                    ' Each id field is copied only when its matching Specified flag is true.
                    ' Otherwise the column keeps the value that NewRow gave it.
                    If App.gProjectionPresets.projectionPresetCollection.Item(index).pidProjectionConvSpecified Then oDataRow.Item("IdProjectionConv") = App.gProjectionPresets.projectionPresetCollection(index).idProjectionConv
                    oDataRow.Item("ProjectionConv") = App.gProjectionPresets.projectionPresetCollection(index).projectionConv
                    If App.gProjectionPresets.projectionPresetCollection.Item(index).pidAreaSpecified Then oDataRow.Item("IdArea") = App.gProjectionPresets.projectionPresetCollection(index).idArea
                    oDataRow.Item("Area") = App.gProjectionPresets.projectionPresetCollection(index).area
                    If App.gProjectionPresets.projectionPresetCollection.Item(index).pidDatumSpecified Then oDataRow.Item("IdDatum") = App.gProjectionPresets.projectionPresetCollection(index).idDatum
                    oDataRow.Item("Datum") = App.gProjectionPresets.projectionPresetCollection(index).datum
                    If App.gProjectionPresets.projectionPresetCollection.Item(index).projection.pidProjectionSpecified Then oDataRow.Item("IdProjection") = App.gProjectionPresets.projectionPresetCollection(index).projection.idProjection
                    oDataRow.Item("ProjectionName") = App.gProjectionPresets.projectionPresetCollection(index).projection.name
                    oDataRow.Item("FalseEasting") = App.gProjectionPresets.projectionPresetCollection(index).projection.falseEasting
                    oDataRow.Item("FalseNorthing") = App.gProjectionPresets.projectionPresetCollection(index).projection.falseNorthing
                    oDataRow.Item("IdUnit") = App.gProjectionPresets.projectionPresetCollection(index).projection.idUnit
                    oDataRow.Item("Unit") = App.gProjectionPresets.projectionPresetCollection(index).projection.unit
                    ' Angles are stored as the text that GetCoordString1 returns under the current
                    ' degree and decimal view preferences. The grid and its filter therefore work
                    ' on this formatted text, and changing those preferences shows up only after
                    ' CaricaDati runs again.
                    oDataRow.Item("CenterLon") = FunctionsCoord.GetCoordString1(App.gPreferences.general.viewDegree, CDbl(App.gProjectionPresets.projectionPresetCollection(index).projection.centerLon), App.gPreferences.general.viewDecimalDeg, App.gPreferences.general.viewDecimalMin, App.gPreferences.general.viewDecimalSec, App.gPreferences.general.viewDecimalRad)
                    oDataRow.Item("CenterLat") = FunctionsCoord.GetCoordString1(App.gPreferences.general.viewDegree, CDbl(App.gProjectionPresets.projectionPresetCollection(index).projection.centerLat), App.gPreferences.general.viewDecimalDeg, App.gPreferences.general.viewDecimalMin, App.gPreferences.general.viewDecimalSec, App.gPreferences.general.viewDecimalRad)
                    oDataRow.Item("ScaleX") = App.gProjectionPresets.projectionPresetCollection(index).projection.scaleX
                    oDataRow.Item("ScaleY") = App.gProjectionPresets.projectionPresetCollection(index).projection.scaleY
                    ' The optional angles (azimuth, bearing and both standard latitudes) are
                    ' formatted and stored only when their Specified flag is set.
                    If App.gProjectionPresets.projectionPresetCollection.Item(index).projection.pcenterLineAzimuthSpecified Then oDataRow.Item("CenterLineAzimuth") = FunctionsCoord.GetCoordString1(App.gPreferences.general.viewDegree, CDbl(App.gProjectionPresets.projectionPresetCollection(index).projection.centerLineAzimuth), App.gPreferences.general.viewDecimalDeg, App.gPreferences.general.viewDecimalMin, App.gPreferences.general.viewDecimalSec, App.gPreferences.general.viewDecimalRad)
                    If App.gProjectionPresets.projectionPresetCollection.Item(index).projection.pcenterLineBearingSpecified Then oDataRow.Item("CenterLineBearing") = FunctionsCoord.GetCoordString1(App.gPreferences.general.viewDegree, CDbl(App.gProjectionPresets.projectionPresetCollection(index).projection.centerLineBearing), App.gPreferences.general.viewDecimalDeg, App.gPreferences.general.viewDecimalMin, App.gPreferences.general.viewDecimalSec, App.gPreferences.general.viewDecimalRad)
                    If App.gProjectionPresets.projectionPresetCollection.Item(index).projection.pfirstStdLatSpecified Then oDataRow.Item("FirstStdLat") = FunctionsCoord.GetCoordString1(App.gPreferences.general.viewDegree, CDbl(App.gProjectionPresets.projectionPresetCollection(index).projection.firstStdLat), App.gPreferences.general.viewDecimalDeg, App.gPreferences.general.viewDecimalMin, App.gPreferences.general.viewDecimalSec, App.gPreferences.general.viewDecimalRad)
                    If App.gProjectionPresets.projectionPresetCollection.Item(index).projection.psecondStdLatSpecified Then oDataRow.Item("SecondStdLat") = FunctionsCoord.GetCoordString1(App.gPreferences.general.viewDegree, CDbl(App.gProjectionPresets.projectionPresetCollection(index).projection.secondStdLat), App.gPreferences.general.viewDecimalDeg, App.gPreferences.general.viewDecimalMin, App.gPreferences.general.viewDecimalSec, App.gPreferences.general.viewDecimalRad)
                    ' This value drives the alert-colored text in DataGridViewCellFormatting.
                    oDataRow.Item("Deprecated") = App.gProjectionPresets.projectionPresetCollection(index).deprecated
                    oDataRow.Item("NameECW") = App.gProjectionPresets.projectionPresetCollection(index).nameECW
                    oDataRow.Item("NameOzi") = App.gProjectionPresets.projectionPresetCollection(index).nameOzi
                    oDataRow.Item("NameCompeGPS") = App.gProjectionPresets.projectionPresetCollection(index).nameCompeGPS
                    oDataRow.Item("NameTrackMaker") = App.gProjectionPresets.projectionPresetCollection(index).nameTrackMaker
                    oDataRow.Item("NameOruxMap") = App.gProjectionPresets.projectionPresetCollection(index).nameOruxMap

                    'aggiunge la nuova riga in collezione
                    Dataset11.ProjectionPresets.Rows.Add(oDataRow)
                Next
            End If

            'complete loading the data into the <Dataset1.ProjectionPresets> datatable.
            Dataset11.ProjectionPresets.EndLoadData()

            'validazione dei constraint
            Dataset11.EnforceConstraints = True

            'accetta le modifiche
            Dataset11.AcceptChanges()

            'aggancia la sorgente dati
            grdProjectionPresets.DataSource = ProjectionPresetsBindingSource

            'si posiziona sulla prima riga
            If grdProjectionPresets.RowCount > 0 Then
                ' Row 0 is the first row of the sorted view, so the Name column of the
                ' alphabetically first preset gets the focus. RowCount also counts the add-new
                ' placeholder row, when the grid has one.
                grdProjectionPresets.CurrentCell = grdProjectionPresets.Rows(0).Cells(NameDataGridViewTextBoxColumn.Name)
            End If

            'assegna il fuoco al grid
            grdProjectionPresets.Focus()

        Catch ex As Exception
            App.FatalError(New ErrorMessage(ex))
            End
        Finally
            Me.Cursor = Cursors.Default
        End Try
    End Sub
    ''' <summary>
    ''' Blocks the context menu when there is no current row, when the current row is the add-new
    ''' placeholder, or when the current row has uncommitted edits. Layout, print and export then
    ''' always act on a settled grid.
    ''' </summary>
    Private Sub ContextMenuStrip1_Opening(sender As Object, e As CancelEventArgs) Handles ContextMenuStrip1.Opening
        Try

            If IsNothing(grdProjectionPresets.CurrentRow) Then
                e.Cancel = True
            ElseIf grdProjectionPresets.CurrentRow.Index = grdProjectionPresets.NewRowIndex Then
                e.Cancel = True
            ElseIf grdProjectionPresets.IsCurrentRowDirty = True Then
                e.Cancel = True
            End If

        Catch ex As Exception
            App.FatalError(New ErrorMessage(ex))
            End
        End Try
    End Sub
    Private Sub DefaultGridLayoutToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles DefaultGridLayoutToolStripMenuItem.Click
        Try

            ' Restores the "Factory" layout captured in Form_Load, which is the designer layout
            ' before any user layout was applied.
            grdProjectionPresets.LoadLayout("Factory")

        Catch ex As Exception
            App.FatalError(New ErrorMessage(ex))
            End
        End Try
    End Sub
    Private Sub GridPrintToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles GridPrintToolStripMenuItem.Click
        Try

            grdProjectionPresets.Print()

        Catch ex As Exception
            App.FatalError(New ErrorMessage(ex))
            End
        End Try
    End Sub
    Private Sub GridExportToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles GridExportToolStripMenuItem.Click
        Try

            ' An empty path from Export ends the handler without asking to open anything.
            Dim file As String = grdProjectionPresets.Export()
            If file = "" Then Return

            If MessageBox.Show(My.Resources.Messages.OpenFile, Me.Text, MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button1) = DialogResult.Yes Then
                ' With UseShellExecute set to True, the exported file opens in the program
                ' registered for its extension. A failure to start shows a message with the path
                ' put in place of {0} and is not treated as fatal. Disposing the Process object
                ' does not close the program it started.
                Using prc As New Process
                    prc.StartInfo.FileName = file
                    prc.StartInfo.UseShellExecute = True
                    prc.StartInfo.CreateNoWindow = False
                    Try
                        prc.Start()              'apre il file con il programma di default
                    Catch ex As Exception
                        MessageBox.Show(My.Resources.Messages.ErrorOpeningFile.Replace("{0}", prc.StartInfo.FileName), Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
                        Return
                    End Try
                End Using
            End If

        Catch ex As Exception
            App.FatalError(New ErrorMessage(ex))
            End
        End Try
    End Sub
    ''' <summary>
    ''' One handler serves four events, so any change of either column choice or either filter text
    ''' rebuilds the whole filter.
    ''' </summary>
    Private Sub cboColumn1_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cboColumn1.SelectedIndexChanged,
                                                                                          txtFilter2.TextChanged,
                                                                                          cboColumn2.SelectedIndexChanged, txtFilter1.TextChanged
        Try

            Filter()

        Catch ex As Exception
            App.FatalError(New ErrorMessage(ex))
            End
        End Try
    End Sub
    ''' <summary>
    ''' Finds the DataPropertyName of each chosen header. If two columns share a header text, the
    ''' last one in the loop wins. The old filter is removed first, so when both text boxes are
    ''' empty every row shows. Example: column Name with text UTM and column Area with text Ita
    ''' gives convert([Name], 'System.String') like '*UTM*' AND convert([Area], 'System.String')
    ''' like '*Ita*'. The convert call lets numeric and boolean columns match on their text as well.
    ''' </summary>
    Private Sub Filter()

        Try

            Dim colnameSource1 As String = ""
            Dim colnameSource2 As String = ""

            For Each col As DataGridViewColumn In grdProjectionPresets.Columns
                If col.HeaderText = cboColumn1.Text Then colnameSource1 = col.DataPropertyName
                If col.HeaderText = cboColumn2.Text Then colnameSource2 = col.DataPropertyName
            Next

            'rimuove il filter
            ProjectionPresetsBindingSource.RemoveFilter()

            If colnameSource1 <> "" And txtFilter1.Text <> "" Then ProjectionPresetsBindingSource.Filter = "convert([" + colnameSource1 + "], 'System.String') like '*" & EscapeLikeValue(txtFilter1.Text) & "*'"

            If colnameSource2 <> "" And txtFilter2.Text <> "" Then
                ' The AND is added only when the first clause was set; otherwise the second clause
                ' becomes the whole filter.
                If Not IsNothing(ProjectionPresetsBindingSource.Filter) AndAlso ProjectionPresetsBindingSource.Filter <> "" Then
                    ProjectionPresetsBindingSource.Filter += " AND convert([" + colnameSource2 + "], 'System.String') like '*" & EscapeLikeValue(txtFilter2.Text) & "*'"
                Else
                    ProjectionPresetsBindingSource.Filter = "convert([" + colnameSource2 + "], 'System.String') like '*" & EscapeLikeValue(txtFilter2.Text) & "*'"
                End If
            End If

        Catch ex As Exception
            App.FatalError(New ErrorMessage(ex))
            End
        End Try
    End Sub
    ''' <summary>
    ''' Makes user text literal inside a DataColumn expression LIKE pattern. *, %, [ and ] are each
    ''' wrapped in brackets so they match as ordinary characters, and a single quote is doubled so
    ''' it cannot end the quoted pattern. For example, 50%'s becomes 50[%]''s.
    ''' </summary>
    Private Function EscapeLikeValue(ByVal text As String) As String
        Dim sb As New System.Text.StringBuilder()
        For Each c As Char In text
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

End Class
