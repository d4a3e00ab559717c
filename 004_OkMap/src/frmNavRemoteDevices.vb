' Lists the remote devices held in the shared gRemoteData array in a data-bound grid, one row per
' device, each with a multi-line text description and its raw radian coordinates. RefreshData
' rebuilds Dataset11 from scratch each time it runs: on load, whenever the form gets focus or is
' entered, and after a reference device is chosen by double-click or the Distances menu. Once a
' reference is chosen, every other row also shows its distance and bearing to that device.
' mRefreshActive keeps rebuilds from overlapping and makes Closing cancel while a rebuild runs.
' The context menu actions read the current row through the form's CurrencyManager and rebuild a
' position from its stored radians to search the maps, copy coordinates, add a waypoint or toponym
' to the shared collections, or run inverse geocoding.
#Region "Imports"

Imports System.IO
Imports System.ComponentModel
Imports Cartography
Imports Cartography.XsdGpx
Imports WinForm
Imports Functions = Cartography.Functions

#End Region

Friend Class frmNavRemoteDevices

#Region "Private declarations"

    ''' <summary>
    ''' Sort key for RemoteDevicesBindingSource, naming the description column. Every description
    ''' starts with "=== " followed by the device Id, so in practice rows are ordered by the Id
    ''' text.
    ''' </summary>
    Private cSortRemoteDevices As String = "RemoteDevice"                  ' Per il comando sort del datagridview
    ''' <summary>
    ''' Id of the reference device for distances; empty means no reference. It is set by a
    ''' double-click on the description column or by the Distances menu. If the Id is no longer in
    ''' gRemoteData, RefreshData finds no index and shows no distance block.
    ''' </summary>
    Private mIdSel As String = ""

    ''' <summary>
    ''' Set when RefreshData starts a rebuild and reset in its Finally. WaitDrawing reads it so the
    ''' form cannot close in the middle of a rebuild.
    ''' </summary>
    Private mRefreshActive As Boolean = False         ' Un ciclo di refresh è già attivo

#End Region

#Region "Init and load form"

    ''' <summary>
    ''' The designer initialisation runs first, so the controls exist when the resolution scaling
    ''' and the theme are applied to the form.
    ''' </summary>
    Sub New()

        ' Chiamata richiesta da Progettazione Windows Form
        InitializeComponent()

        ' Risoluzione
        FunctionsResolution.ResizeFormResolution(Me, 100)

        ' Tema
        FunctionsTheme.LoadTheme(Me, App.gPreferences.general.theme)

    End Sub

    ''' <summary>
    ''' The order matters here. The sort is set before any data arrives. The grid's "Factory" layout
    ''' is saved before the user layout is loaded, so the snapshot keeps the designer columns, and
    ''' DefaultGridLayout can return to it. The custom grid handlers are attached only after the
    ''' first RefreshData, so they do not see the initial fill.
    ''' </summary>
    Private Sub frmNavRemoteDevices_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        Try
            FunctionsFrm.LoadLayout(Me, "")
            RemoteDevicesBindingSource.Sort = cSortRemoteDevices
            grdNavRemoteDevices.SaveLayout("Factory")
            grdNavRemoteDevices.LoadLayout("")
            RefreshData()
            AddHandlersDataGridView(grdNavRemoteDevices)
        Catch ex As Exception
            ' Any exception is reported through FatalError, and End then stops the whole
            ' application. Every handler in this form ends with the same pattern.
            FatalError(New ErrorMessage(ex))
            End
        End Try
    End Sub

    ''' <summary>
    ''' Closing is cancelled while a rebuild is active. Form and grid layouts are saved only when
    ''' the close really goes ahead.
    ''' </summary>
    Private Sub frmNavRemoteDevices_Closing(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles Me.Closing
        Try

            ' Controllo attesa completamento ridisegno form
            If WaitDrawing() Then
                e.Cancel = True
                Exit Sub
            End If

            ' Salva il layout del form
            FunctionsFrm.SaveLayout(Me, "")

            ' Salva il layout del DataGridView
            grdNavRemoteDevices.SaveLayout("")

        Catch ex As Exception
            FatalError(New ErrorMessage(ex))
            End
        End Try
    End Sub

    ''' <summary>
    ''' Both events map here, so every activation of the form rebuilds the grid from whatever
    ''' gRemoteData holds at that moment.
    ''' </summary>
    Private Sub frmNavRemoteDevices_GotFocus_Enter(sender As Object, e As System.EventArgs) Handles Me.GotFocus, Me.Enter
        Try

            ' Aggiorna i dati
            RefreshData()

        Catch ex As Exception
            FatalError(New ErrorMessage(ex))
            End
        End Try

    End Sub

    ''' <summary>
    ''' Rebuilds the grid. It records the current row and scroll position, clears the dataset, and
    ''' adds one row per device in gRemoteData. For a device other than the reference it appends
    ''' distance and bearing. It then restores the position, resizes rows to fit the multi-line text
    ''' and focuses the grid. Callers outside this form can use it to push new device data.
    ''' </summary>
    Friend Sub RefreshData()

        Try

            ' Esce subito se il form non è visibile
            If Me.Visible = False Then Exit Sub

            ' Esce subito se è già attivo un ciclo di refresh
            If mRefreshActive Then Exit Sub
            ' The flag is set only after both early exits have been passed.
            mRefreshActive = True

            ' Salva la riga e la colonna correnti del datagridview
            Dim CurrentRowIndex As Integer = -1
            ' Positions are saved as row indexes, not as Ids. After the rebuild the same position
            ' is selected again, even if sorting has moved a different device into it.
            Dim FirstDisplayedScrollingRowIndex As Integer = -1
            ' CurrentCell is read only when rows exist.
            If grdNavRemoteDevices.RowCount > 0 Then
                CurrentRowIndex = grdNavRemoteDevices.CurrentCell.RowIndex
                FirstDisplayedScrollingRowIndex = grdNavRemoteDevices.FirstDisplayedScrollingRowIndex
            End If

            ' Visualizza il cursore di elaborazione
            Me.SuspendLayout()
            ' The wait cursor and the suspended layout are both reset in the Finally block.
            Me.Cursor = Cursors.WaitCursor

            ' Pulizia vecchi dati
            Dataset11.Clear()

            ' Carica i dati solo se presenti
            If Not IsNothing(gRemoteData) AndAlso gRemoteData.Length > 0 Then

                ' Cerca indice in gRemoteData per calcolo distanze
                Dim IndSel As Integer = -1
                ' The first device whose Id matches mIdSel becomes the reference. IndSel stays -1
                ' when no reference is set or the Id has disappeared.
                If mIdSel <> "" Then
                    For i As Integer = 0 To gRemoteData.Length - 1
                        If gRemoteData(i).Id = mIdSel Then
                            IndSel = i
                            Exit For
                        End If
                    Next
                End If

                ' Ciclo di visualizzazione dati
                For i As Integer = 0 To gRemoteData.Length - 1

                    ' Descrizione dispositivo
                    Dim Descr As String = "=== " & gRemoteData(i).Id & " ===" & ControlChars.CrLf _
                                        & My.Resources.Messages.DescLon & ": " _
                                        & Math.Round(Functions.RadToDeg(gRemoteData(i).GeoCoordRad.Longitude), App.gPreferences.general.viewDecimalDeg).ToString & ControlChars.CrLf _
                                        & My.Resources.Messages.DescLat & ": " _
                                        & Math.Round(Functions.RadToDeg(gRemoteData(i).GeoCoordRad.Latitude), App.gPreferences.general.viewDecimalDeg).ToString & ControlChars.CrLf _
                                        & If(gRemoteData(i).AltSea = Double.MinValue, "", My.Resources.Messages.DescEle & ": " & Math.Round(gRemoteData(i).AltSea / gElevationScale, gPreferences.elevation.decimal).ToString & " " & gElevationNick & ControlChars.CrLf) _
                                        & If(gRemoteData(i).Time = Date.MinValue, "", Format(gRemoteData(i).Time.ToLocalTime, "G") & ControlChars.CrLf) _
                                        & If(gRemoteData(i).Course = Double.MinValue, "", My.Resources.Messages.DescCourse & ": " & Math.Round(Functions.DegToRad(gRemoteData(i).Course) / gCourseScale, gPreferences.course.decimal).ToString & " " & gCourseNick & ControlChars.CrLf) _
                                        & If(gRemoteData(i).HeadingT = Double.MinValue, "", My.Resources.Messages.DescHeadingT & ": " & Math.Round(Functions.DegToRad(gRemoteData(i).HeadingT) / gCourseScale, gPreferences.course.decimal).ToString & " " & gCourseNick & ControlChars.CrLf) _
                                        & If(gRemoteData(i).HeadingM = Double.MinValue, "", My.Resources.Messages.DescHeadingM & ": " & Math.Round(Functions.DegToRad(gRemoteData(i).HeadingM) / gCourseScale, gPreferences.course.decimal).ToString & " " & gCourseNick & ControlChars.CrLf) _
                                        & If(gRemoteData(i).Speed = Double.MinValue, "", My.Resources.Messages.DescInstVel & ": " & Math.Round(gRemoteData(i).Speed * 1000 / gSpeedScale, gPreferences.speed.decimal).ToString & " " & gSpeedNick & ControlChars.CrLf)

                    ' GeoCoord distanze
                    If IndSel <> -1 AndAlso IndSel <> i Then
                        ' Skipped for the reference row itself, so it never shows a distance to
                        ' itself. Distance and azimuth both use gNmeDatum, with this device as the
                        ' first point and the reference as the second.
                        Dim GeoDist As Double = Functions.OrthodromicDistance(gRemoteData(i).GeoCoordRad, gRemoteData(IndSel).GeoCoordRad, gNmeDatum)
                        Dim GeoAz As Double = Functions.ComputeAzimuth(gRemoteData(i).GeoCoordRad, gRemoteData(IndSel).GeoCoordRad, gNmeDatum)
                        ' The block is headed with the reference Id. With devices A, B and C and
                        ' mIdSel = "B", rows A and C each get a "=== B ===" block with distance
                        ' and bearing, and row B does not. Distance is divided by gDistanceScale
                        ' and bearing by gCourseScale, each rounded to the decimals set in the
                        ' preferences.
                        Descr &= "=== " & mIdSel & " ===" & ControlChars.CrLf _
                                 & My.Resources.Messages.DescDist & ": " _
                                 & Math.Round(GeoDist / gDistanceScale, gPreferences.distance.decimal).ToString & " " & gDistanceNick & ControlChars.CrLf _
                                 & My.Resources.Messages.DescBearing & ": " _
                                 & Math.Round(GeoAz / gCourseScale, gPreferences.course.decimal).ToString & " " & gCourseNick & ControlChars.CrLf
                    End If

                    ' Dati
                    Dim Row As DataRow = Dataset11.RemoteDevices.NewRow
                    ' The Id column is what the double-click and Distances actions read back into
                    ' mIdSel.
                    Row("Id") = gRemoteData(i).Id
                    ' Descr holds a header with the Id, then longitude and latitude in degrees,
                    ' rounded to viewDecimalDeg places. For example, 0.2 rad becomes 11.459 with
                    ' three decimals. Optional lines follow for elevation, local time, course,
                    ' true and magnetic heading, and speed. Each is left out when its value equals
                    ' Double.MinValue or Date.MinValue, which marks it as absent. Course and
                    ' headings are converted with DegToRad before being divided by gCourseScale.
                    ' Speed is multiplied by 1000 before being divided by gSpeedScale.
                    Row("RemoteDevice") = Descr
                    ' Radians are stored unrounded, so the menu actions rebuild the exact position
                    ' instead of parsing the rounded text.
                    Row("LongitudeRad") = gRemoteData(i).GeoCoordRad.Longitude
                    Row("LatitudeRad") = gRemoteData(i).GeoCoordRad.Latitude
                    Dataset11.RemoteDevices.Rows.Add(Row)
                Next
                ' Marks the freshly added rows as Unchanged, so the table holds no pending Added
                ' rows after the rebuild.
                Dataset11.RemoteDevices.AcceptChanges()

            End If

            ' Imposta riga e colonna attive
            Try
                ' Restoring the position is best effort, and any exception in this block is
                ' ignored. An example is a saved index past the end after devices have
                ' disappeared. If that happens, the remaining steps of this block, including
                ' AutoResizeRows, are not done on that pass.
                If grdNavRemoteDevices.RowCount > 0 Then

                    ' Riga
                    If CurrentRowIndex > -1 Then
                        ' The selection is placed in the description column at the saved row, or
                        ' on the first row when nothing was selected before.
                        grdNavRemoteDevices.CurrentCell = grdNavRemoteDevices.Rows(CurrentRowIndex).Cells(RemoteDevicesDataGridViewTextBoxColumn.Name)
                    Else
                        grdNavRemoteDevices.CurrentCell = grdNavRemoteDevices.Rows(0).Cells(RemoteDevicesDataGridViewTextBoxColumn.Name)
                    End If

                    ' Scrollbar verticale
                    If FirstDisplayedScrollingRowIndex > -1 Then
                        grdNavRemoteDevices.FirstDisplayedScrollingRowIndex = FirstDisplayedScrollingRowIndex
                    Else
                        grdNavRemoteDevices.FirstDisplayedScrollingRowIndex = 0
                    End If
                End If
                ' AllCells lets each row grow to show all the lines of its description. A device
                ' with time, course and speed is taller than one with coordinates only.
                grdNavRemoteDevices.AutoResizeRows(DataGridViewAutoSizeRowsMode.AllCells)
            Catch ex As Exception
            End Try
            ' Focus goes to the grid after every rebuild, including the one triggered from the
            ' context menu.
            grdNavRemoteDevices.Focus()

        Catch ex As ObjectDisposedException
        Catch ex As Exception
            FatalError(New ErrorMessage(ex))
            End
        Finally
            ' Runs on every exit from the outer Try, including the early Exit Sub lines, and
            ' resets layout, flag and cursor.
            Me.ResumeLayout()
            mRefreshActive = False
            Me.Cursor = Cursors.Default
        End Try
    End Sub

    ''' <summary>
    ''' True while a rebuild is running. Closing uses it to cancel the close.
    ''' </summary>
    Private Function WaitDrawing() As Boolean

        Try

            ' Indica se è attivo un ciclo di refresh
            WaitDrawing = mRefreshActive

        Catch ex As Exception
            FatalError(New ErrorMessage(ex))
            End
        End Try
    End Function

#End Region

#Region "Handlers di validazione datagridview"

    ''' <summary>
    ''' Clears the row's error text first. It then returns when the row has no pending edit, when
    ''' the typed text matches the stored value as strings, or when the typed text is empty.
    ''' </summary>
    Private Sub DataGridViewCellValidating(ByVal sender As Object, ByVal e As DataGridViewCellValidatingEventArgs)

        Try

            ' Dichiarazioni
            Dim grD As DataGridViewPlus = sender

            ' Rimuove indicatori errore nella riga
            grD.Rows(e.RowIndex).ErrorText = String.Empty

            ' Valida solo se la riga è cambiata
            If grD.IsCurrentRowDirty = False Then Exit Sub

            ' .....................................
            ' Valida solo le celle cambiate
            ' Non effettua il check se c'è stato un errantre inserimento del testo (solo maiuscolo/minuscolo)
            If IsNothing(grD.Rows(e.RowIndex).Cells(e.ColumnIndex).Value) = False Then
                ' The comparison uses the ToString forms, so a value whose text is unchanged
                ' counts as unchanged.
                If e.FormattedValue.ToString = grD.Rows(e.RowIndex).Cells(e.ColumnIndex).Value.ToString _
                    Then Exit Sub
            End If
            ' .....................................

            ' Nessuna cella obbligatoria non digitata
            If String.IsNullOrEmpty(e.FormattedValue.ToString) Then Exit Sub
            If grD.Name = grdNavRemoteDevices.Name Then
                Dim fieldName As String = grD.Columns(e.ColumnIndex).Name
            End If

        Catch ex As Exception
            FatalError(New ErrorMessage(ex))
            End
        End Try
    End Sub

    Private Sub DataGridViewCellValidated(ByVal sender As Object, ByVal e As DataGridViewCellEventArgs)
        Try

            ' Dichiarazioni
            Dim grD As DataGridViewPlus = sender

            ' If, metodo
            If grD.Name = grdNavRemoteDevices.Name Then
                Dim fieldName As String = grD.Columns(e.ColumnIndex).Name
            End If

        Catch ex As Exception
            FatalError(New ErrorMessage(ex))
            End
        End Try

    End Sub

    ''' <summary>
    ''' All error marks on the row and its cells are removed before any test, so they go even when
    ''' the row turns out not to be dirty.
    ''' </summary>
    Private Sub DataGridViewRowValidating(ByVal sender As Object, e As DataGridViewCellCancelEventArgs)
        Try

            ' Dichiarazioni
            Dim grd As DataGridViewPlus = sender
            Dim i As Integer

            ' Rimuove indicatori di errore
            grd.Rows(e.RowIndex).ErrorText = String.Empty
            ' Walks every cell of the row being validated, not only the one being edited.
            For i = 0 To grd.Rows(e.RowIndex).Cells.Count - 1
                grd.Rows(e.RowIndex).Cells(i).ErrorText = String.Empty
            Next

            ' // ------------------------------------------------------------------------
            ' Valida solo se la riga è cambiata
            If grd.IsCurrentRowDirty = False Then Exit Sub
            ' A row with no value in its first cell is not taken any further.
            If IsNothing(grd.CurrentRow.Cells(0).Value) Then Exit Sub

            ' Salva la riga nel database
            If grd.Name = grdNavRemoteDevices.Name Then
            End If

            ' La validazione precedente ha dato errore quindi esce
            If e.Cancel Then Exit Sub
            ' // ------------------------------------------------------------------------

            ' Esce se non è in stato di insert o edit da form, sopratutto per le chiavi primarie 
            ' Con (1) la modifica ha effetto nella data row corrente, questo evento (2) scatta anche dal Dataset che in questo caso
            ' non è in stato Edit o Insert. Questa data row sarà inserita poi dal dataset con la AcceptChanges(), ma prima (2) il suo
            ' stato vale Detached
            If CType(grd.BindingContext.Item(grd.DataSource, grd.DataMember).Current, DataRowView).IsNew Then
                If grd.Name = grdNavRemoteDevices.Name Then
                End If
            End If

            ' La validazione precedente ha dato errore quindi esce
            If e.Cancel Then Exit Sub

            ' // ------------------------------------------------------------------------
            ' Aggiorna le eventuali righe del dataset con attivo il primaryKey Solo per riportare lo stato della riga in Edit
            ' // ------------------------------------------------------------------------
            If grd.Name = grdNavRemoteDevices.Name Then
            End If
            ' // ------------------------------------------------------------------------

        Catch ex As Exception
            FatalError(New ErrorMessage(ex))
            End
        End Try
    End Sub

    ''' <summary>
    ''' The grid keeps a placeholder new row at the end. The row the user has just added is
    ''' therefore the one above it. With four rows including the placeholder, that row is index 2.
    ''' </summary>
    Private Sub DataGridViewUserAddedRow(ByVal sender As Object, e As DataGridViewRowEventArgs)
        Try

            ' Dichiarazioni
            Dim grC As DataGridViewPlus = sender
            ' Assigned below, from the grid's row count.
            Dim grR As DataGridViewRow

            ' Riga appena aggiunta
            grR = grC.Rows(grC.Rows.Count - 2)

            ' Riferimento grid
            If grC.Name = grdNavRemoteDevices.Name Then
            End If

        Catch ex As Exception
            FatalError(New ErrorMessage(ex))
            End
        End Try

    End Sub

    Private Sub DataGridViewUserDeletingRow(ByVal sender As Object, e As DataGridViewRowCancelEventArgs)
        Try

            ' Dichiarazioni
            Dim grD As DataGridViewPlus = sender

            ' Riferimento grid
            If grD.Name = grdNavRemoteDevices.Name Then
            End If

        Catch ex As Exception
            FatalError(New ErrorMessage(ex))
            End
        End Try
    End Sub

    Private Sub DataGridViewUserDeletedRow(ByVal sender As Object, e As DataGridViewRowEventArgs)

        Try

            ' Dichiarazioni
            Dim grD As DataGridViewPlus = sender

            ' Riferimento grid
            If grD.Name = grdNavRemoteDevices.Name Then
            End If

        Catch ex As Exception
            FatalError(New ErrorMessage(ex))
            End
        End Try
    End Sub

#End Region

#Region "Handlers di eventi datagridview"

    Private Sub DataGridViewCellBeginEdit(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellCancelEventArgs)

        Try

            ' Dichiarazioni
            Dim grd As DataGridViewPlus = sender

            ' Riferimento grid
            If grd.Name = grdNavRemoteDevices.Name Then
                Dim fieldName As String = grd.Columns(e.ColumnIndex).Name
            End If

        Catch ex As Exception
            FatalError(New ErrorMessage(ex))
            End
        End Try

    End Sub

    Private Sub DataGridViewCellEndEdit(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs)

        Try

            ' Dichiarazioni
            Dim grd As DataGridViewPlus = sender
            ' Clears the error mark of the edited cell once editing ends.
            grd.Rows(e.RowIndex).Cells(e.ColumnIndex).ErrorText = String.Empty

            ' Riferimento grid
            If grd.Name = grdNavRemoteDevices.Name Then
                Dim fieldName As String = grd.Columns(e.ColumnIndex).Name
            End If
            If grd.Name = grdNavRemoteDevices.Name Then
                Dim fieldName As String = grd.Columns(e.ColumnIndex).Name
            End If

        Catch ex As Exception
            FatalError(New ErrorMessage(ex))
            End
        End Try

    End Sub

    Private Sub DataGridViewCellPainting(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellPaintingEventArgs)

        Try

            ' Dichiarazioni
            Dim grd As DataGridViewPlus = sender

            ' Verifiche per sicurezza
            If e.RowIndex < 0 Or e.ColumnIndex < 0 Then Exit Sub
            ' Header cells arrive with index -1, which the line above excludes. These two lines
            ' reject indexes beyond the rows and columns the grid has now.
            If e.RowIndex > grd.Rows.Count - 1 Then Exit Sub
            If e.ColumnIndex > grd.Columns.Count - 1 Then Exit Sub

            ' Riferimento grid
            If grd.Name = grdNavRemoteDevices.Name Then
                Dim fieldName As String = grd.Columns(e.ColumnIndex).Name
            End If

        Catch ex As Exception
            FatalError(New ErrorMessage(ex))
            End
        End Try

    End Sub

    ''' <summary>
    ''' Clicks on the headers or outside the grid's range stop at the first checks. Read-only cells
    ''' stop next, at grid, column or cell level.
    ''' </summary>
    Private Sub DataGridViewCellMouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellMouseEventArgs)

        Try

            ' Dichiarazioni
            Dim grd As DataGridViewPlus = sender

            ' Verifiche per sicurezza
            If e.RowIndex < 0 Or e.ColumnIndex < 0 Then Exit Sub
            If e.RowIndex > grd.Rows.Count - 1 Then Exit Sub
            If e.ColumnIndex > grd.Columns.Count - 1 Then Exit Sub

            ' Cella read only
            If grd.ReadOnly Or
                grd.Columns(e.ColumnIndex).ReadOnly Or
                grd.Rows(e.RowIndex).Cells(e.ColumnIndex).ReadOnly Then Exit Sub

            ' Riferimento grid
            If grd.Name = grdNavRemoteDevices.Name Then
                Dim fieldName As String = grd.Columns(e.ColumnIndex).Name
            End If

        Catch ex As Exception
            FatalError(New ErrorMessage(ex))
            End
        End Try

    End Sub

    Private Sub DataGridViewCellDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs)

        Try

            ' Dichiarazioni
            Dim grd As DataGridViewPlus = sender

            ' Verifiche per sicurezza
            If e.RowIndex < 0 Or e.ColumnIndex < 0 Then Exit Sub
            ' The same range checks as in CellPainting keep header double-clicks from reaching the
            ' row lookup below.
            If e.RowIndex > grd.Rows.Count - 1 Then Exit Sub
            If e.ColumnIndex > grd.Columns.Count - 1 Then Exit Sub

            ' Current from the currency manager is the row the double-click has already made
            ' current. It is read only after the checks, as a header has no row.
            Dim row As DataRow = CType(CType(Me.BindingContext.Item(Me.grdNavRemoteDevices.DataSource, ""), CurrencyManager).Current, DataRowView).Row

            ' Riferimento grid
            If grd.Name = grdNavRemoteDevices.Name Then
                Dim fieldName As String = grd.Columns(e.ColumnIndex).Name
                ' Only a double-click on the description column changes the reference.
                ' Double-clicking a device's description makes it the point that every other row
                ' measures to, and rebuilds the grid at once.
                If fieldName = RemoteDevicesDataGridViewTextBoxColumn.Name Then
                    mIdSel = row("Id").ToString
                    RefreshData()
                End If
            End If

        Catch ex As Exception
            FatalError(New ErrorMessage(ex))
            End
        End Try

    End Sub

#End Region

#Region "Handler personalizzati datagridview"

    ''' <summary>
    ''' Attaches the grid handlers in code, and is called once from Load. A second call would attach
    ''' each handler again, so it would run twice per event.
    ''' </summary>
    Private Sub AddHandlersDataGridView(ByVal grd As DataGridViewPlus)
        Try

            AddHandler grd.CellValidating, AddressOf DataGridViewCellValidating
            AddHandler grd.CellValidated, AddressOf DataGridViewCellValidated
            AddHandler grd.RowValidating, AddressOf DataGridViewRowValidating

            ' The add and delete handlers are attached together with the validation ones, before
            ' the editing and mouse events.
            AddHandler grd.UserAddedRow, AddressOf DataGridViewUserAddedRow
            AddHandler grd.UserDeletingRow, AddressOf DataGridViewUserDeletingRow
            AddHandler grd.UserDeletedRow, AddressOf DataGridViewUserDeletedRow

            AddHandler grd.CellBeginEdit, AddressOf DataGridViewCellBeginEdit
            AddHandler grd.CellEndEdit, AddressOf DataGridViewCellEndEdit
            AddHandler grd.CellPainting, AddressOf DataGridViewCellPainting
            AddHandler grd.CellMouseClick, AddressOf DataGridViewCellMouseClick

            ' Double-click is what sets the reference device for distances.
            AddHandler grd.CellDoubleClick, AddressOf DataGridViewCellDoubleClick

        Catch ex As Exception
            FatalError(New ErrorMessage(ex))
            End
        End Try

    End Sub

#End Region

#Region "Navigation"

    ''' <summary>
    ''' Apre e chiude context menu
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub ContextMenuStrip1_Opening(ByVal sender As System.Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles ContextMenuStrip1.Opening
        ' The menu is refused when there is no current row, or when the current row is the
        ' placeholder new row. Otherwise the coordinate actions are enabled only if the row's
        ' stored radians can be turned into a position.
        Try

            ' Se non c'è il menù le funzioni di editing non sono disponibili
            If IsNothing(grdNavRemoteDevices.CurrentRow) Then e.Cancel = True : Exit Sub

            ' Ultima riga (New) non permette menù a comparsa con il tasto destro
            If grdNavRemoteDevices.CurrentRow.Index = grdNavRemoteDevices.NewRowIndex Then
                e.Cancel = True
                Exit Sub
            End If

            ' Aggiusta le coordinate
            Dim row As DataRow = CType(CType(Me.BindingContext.Item(Me.grdNavRemoteDevices.DataSource, ""), CurrencyManager).Current, DataRowView).Row
            Try
                ' CDbl throws on a missing value, such as DBNull, which lands in the inner Catch
                ' and disables the coordinate items. The Distances and Find-on-maps items are not
                ' changed here.
                Dim GeoCoord As New FunctionsCoord.GeoCoordRad(CDbl(row("LongitudeRad")), CDbl(row("LatitudeRad")), 0)
                CopyCoordinatesToolStripMenuItem.Enabled = True
                CopyCoordinatesToolStripMenuItem.Enabled = True
                SaveWaypointToolStripMenuItem.Enabled = True
                SaveToponymToolStripMenuItem.Enabled = True
                GeocodingInfoToolStripMenuItem.Enabled = True
            Catch ex As Exception
                CopyCoordinatesToolStripMenuItem.Enabled = False
                CopyCoordinatesToolStripMenuItem.Enabled = False
                SaveWaypointToolStripMenuItem.Enabled = False
                SaveToponymToolStripMenuItem.Enabled = False
                GeocodingInfoToolStripMenuItem.Enabled = False
            End Try

        Catch ex As Exception
            FatalError(New ErrorMessage(ex))
            End
        End Try
    End Sub

    ''' <summary>
    ''' Distanze
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub DistancesToolStripMenuItem_Click(sender As Object, e As System.EventArgs) Handles DistancesToolStripMenuItem.Click
        Try

            ' Dichiarazioni
            Dim row As DataRow = CType(CType(Me.BindingContext.Item(Me.grdNavRemoteDevices.DataSource, ""), CurrencyManager).Current, DataRowView).Row
            ' Same effect as a double-click on the description, but it works from whichever row is
            ' current through the menu.
            mIdSel = row("Id").ToString
            RefreshData()

        Catch ex As Exception
            FatalError(New ErrorMessage(ex))
            End
        End Try
    End Sub

    ''' <summary>
    ''' Cerca sulle carte
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub FindOnMapsToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles FindOnMapsToolStripMenuItem.Click
        ' Builds the search position from the current row, with elevation 0, and has all map forms
        ' redrawn with it.
        Try

            ' Dichiarazioni
            Dim row As DataRow = CType(CType(Me.BindingContext.Item(Me.grdNavRemoteDevices.DataSource, ""), CurrencyManager).Current, DataRowView).Row

            ' Posizione da ricercare
            gGeoCoordFind = New FunctionsCoord.GeoCoordRad(CDbl(row("LongitudeRad")), CDbl(row("LatitudeRad")), 0)

        Catch ex As Exception
            FatalError(New ErrorMessage(ex))
            End
        Finally

            ' Disegna le carte
            frmMdi.SetMenuMdi(True)
            ' Receives the same gGeoCoordFind set above.
            frmMdi.DrawMapForms(True, True, True, True, True, True, True, gGeoCoordFind)

        End Try
    End Sub

    ''' <summary>
    ''' Copia coordinate nella clipboard
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub CopyCoordinatesToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CopyCoordinatesToolStripMenuItem.Click
        ' The stored position is converted from gGpxDatum to gStdDatum before it goes to the
        ' clipboard history. It keeps viewDecimalDeg decimal places.
        Try

            ' Dichiarazioni
            Dim row As DataRow = CType(CType(Me.BindingContext.Item(Me.grdNavRemoteDevices.DataSource, ""), CurrencyManager).Current, DataRowView).Row

            ' Copia coordinate
            CoordinateClipboard.SetHistoryCoordinates(Functions.ConvDatum(New FunctionsCoord.GeoCoordRad(CDbl(row("LongitudeRad")), CDbl(row("LatitudeRad")), 0), gGpxDatum, gStdDatum), App.gPreferences.general.viewDecimalDeg)

        Catch ex As Exception
            FatalError(New ErrorMessage(ex))
            End
        End Try
    End Sub

    ''' <summary>
    ''' Salva su waypoint
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub SaveWaypointToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SaveWaypointToolStripMenuItem.Click
        ' Adds the current device's position as a waypoint to the current gpx file, and opens a
        ' new empty one first if none exists. In every case the Finally block then refreshes the
        ' status bar, menus, maps and file manager.
        Try

            ' Dichiarazioni
            Dim row As DataRow = CType(CType(Me.BindingContext.Item(Me.grdNavRemoteDevices.DataSource, ""), CurrencyManager).Current, DataRowView).Row
            Dim GeoCoord As New FunctionsCoord.GeoCoordRad(CDbl(row("LongitudeRad")), CDbl(row("LatitudeRad")), 0)

            ' Istanzia la gpxCollection e aggiunge un nuovo oggetto gpx se non esiste
            If IsNothing(gGpxs.gpxFileCollection) OrElse gGpxs.gpxFileCollection.Count = 0 Then
                ' The new file has no name and is marked modified, and index 0 becomes the current
                ' gpx, so the waypoint below goes into it.
                gGpxs.gpxFileCollection.Add()
                ' Nuovo gpx
                gGpxs.gpxFileCollection.Item(0).gpxs = New XsdGpx.gpx
                gGpxs.gpxFileCollection.Item(0).fileNameGpx = ""
                gGpxs.gpxFileCollection.Item(0).flModGpx = True
                ' File corrente
                gGpxs.currentGpx = 0
            End If

            ' Salva sul waypoint
            Dim wayp As New wptType
            ' Waypoint coordinates are stored in degrees, converted from the row's radians.
            wayp.lat = Functions.RadToDeg(GeoCoord.Latitude)
            wayp.lon = Functions.RadToDeg(GeoCoord.Longitude)
            ' Nome
            wayp.name = Cartography.FunctionsGpx.GetNewWaypointNum(gGpxs.gpxFileCollection.Item(gGpxs.currentGpx).gpxs).ToString
            ' Ele
            Dim ele As Short = FunctionsEle.GetElevation(GeoCoord, gDirDem, gDemManager, App.gPreferences.demAv.priority, App.gPreferences.demAv.interpolation)
            ' Short.MinValue means no elevation was found, and the waypoint then has no ele value.
            If ele <> Short.MinValue Then
                wayp.ele = CType(ele, Int32)
            End If
            ' Aggiunge wpt
            gGpxs.gpxFileCollection.Item(gGpxs.currentGpx).gpxs.wptCollection.Add(wayp)
            ' Aggiorna bound
            With gGpxs.gpxFileCollection.Item(gGpxs.currentGpx)
                ' Bounds are recomputed after the add, so they include the new waypoint.
                Cartography.FunctionsGpx.SetGpxBounds(.gpxs)
            End With
            ' Segnala che il file è cambiato
            gGpxs.gpxFileCollection.Item(gGpxs.currentGpx).flModGpx = True

            ' Salva in undo redo
            FunctionsGpx.UndoRedoMemoAction()

        Catch ex As Exception
            FatalError(New ErrorMessage(ex))
            End
        Finally

            ' Aggiorna status bar
            frmMdi.StatusBarGpx()
            frmMdi.SetMenuMdi(True)

            ' Disegna map form
            frmMdi.DrawMapForms(False, False, False, False, True, False, False, Nothing)

            ' Aggiorna file manager
            frmMdi.RefreshFileManager()

            ' Cursore
            Me.Cursor = Cursors.Default

        End Try

    End Sub

    ''' <summary>
    ''' Salva su toponimo
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub SaveToponymToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SaveToponymToolStripMenuItem.Click
        ' Same pattern as the waypoint action, but the target is the current toponym file. No
        ' bounds are recomputed, and a different map flag is redrawn in Finally.
        Try

            ' Dichiarazioni
            Dim row As DataRow = CType(CType(Me.BindingContext.Item(Me.grdNavRemoteDevices.DataSource, ""), CurrencyManager).Current, DataRowView).Row
            Dim geoCoord As New FunctionsCoord.GeoCoordRad(CDbl(row("LongitudeRad")), CDbl(row("LatitudeRad")), 0)

            ' Istanzia la toponymFileCollection e aggiunge un nuovo oggetto toponyms se non esiste
            If IsNothing(gToponyms.toponymFileCollection) OrElse gToponyms.toponymFileCollection.Count = 0 Then
                ' A new toponym file has no name, is marked modified, and becomes current at index
                ' 0.
                gToponyms.toponymFileCollection.Add()
                ' Nuovo file toponimi
                gToponyms.toponymFileCollection.Item(0).toponyms = New XsdToponyms.toponyms
                gToponyms.toponymFileCollection.Item(0).fileNameTop = ""
                gToponyms.toponymFileCollection.Item(0).flModTop = True
                ' File corrente
                gToponyms.currentTop = 0
            End If

            'Salva sul toponimo
            Dim toponym As New XsdToponyms.toponymType
            toponym.lat = Functions.RadToDeg(geoCoord.Latitude)
            toponym.lon = Functions.RadToDeg(geoCoord.Longitude)
            ' Nome
            toponym.name = Cartography.FunctionsTop.GetNewToponymNum(gToponyms.toponymFileCollection.Item(gToponyms.currentTop).toponyms).ToString
            ' Ele
            Dim ele As Short = FunctionsEle.GetElevation(geoCoord, gDirDem, gDemManager, App.gPreferences.demAv.priority, App.gPreferences.demAv.interpolation)
            ' Short.MinValue again means no elevation, so ele is left unset.
            If ele <> Short.MinValue Then
                toponym.ele = CType(ele, Int32)
            End If
            ' Aggiunge toponimo
            gToponyms.toponymFileCollection.Item(gToponyms.currentTop).toponyms.toponymCollection.Add(toponym)
            ' Segnala che il file è cambiato
            gToponyms.toponymFileCollection.Item(gToponyms.currentTop).flModTop = True

            ' Salva in undo redo
            FunctionsGpx.UndoRedoMemoAction()

        Catch ex As Exception
            FatalError(New ErrorMessage(ex))
            End
        Finally

            ' Aggiorna status bar
            frmMdi.StatusBarTop()
            frmMdi.SetMenuMdi(True)

            ' Disegna map form
            frmMdi.DrawMapForms(False, False, True, False, False, False, False, Nothing)

            ' Aggiorna file manager
            frmMdi.RefreshFileManager()

            ' Cursore
            Me.Cursor = Cursors.Default

        End Try

    End Sub

    ''' <summary>
    ''' Informazioni geocoding inverso
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub GeocodingInfoToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles GeocodingInfoToolStripMenuItem.Click

        ' Looks up the place at the device's position through an online inverse-geocoding call,
        ' using the proxy settings from the preferences. The resulting text is shown in a floating
        ' information window.
        Try

            ' Dichiarazioni
            Dim row As DataRow = CType(CType(Me.BindingContext.Item(Me.grdNavRemoteDevices.DataSource, ""), CurrencyManager).Current, DataRowView).Row
            Dim GeoCoord As New FunctionsCoord.GeoCoordRad(CDbl(row("LongitudeRad")), CDbl(row("LatitudeRad")), 0)

            ' Calcola le coordinate in gradi
            Dim lonDeg As Double = Functions.RadToDeg(GeoCoord.Longitude)
            Dim latDeg As Double = Functions.RadToDeg(GeoCoord.Latitude)

            ' Ricerca le informazioni su internet
            Dim output As FunctionsGeo.InverseGeocodingOutput
            ' Coordinates are passed in degrees, longitude first.
            output = FunctionsGeo.InverseGeocoding(lonDeg, latDeg, App.gPreferences.proxy.host, App.gPreferences.proxy.port, App.gPreferences.proxy.userName, App.gPreferences.proxy.password)

            ' Errore di connessione
            If String.IsNullOrEmpty(output.ErrorText) = False Then
                Me.Cursor = Cursors.Default
                MessageBox.Show(output.ErrorText, Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Information)
                Exit Sub
            End If

            ' Visualizza i dati
            gTmpInformation = output.PlaceText
            gTmpOperation = eOperation.Cancel
            gTmpFirst = True
            gTmpLast = True
            gTmpCancel = False
            gTmpEnd = True
            ' The window is added to the main dock panel as a floating pane.
            FunctionsFrm.VisualizzaForm(New frmShowInformation, frmMdi.DockPanel1, WeifenLuo.WinFormsUI.Docking.DockState.Float, frmMdi, False)


        Catch ex As Exception
            FatalError(New ErrorMessage(ex))
            End
        End Try
    End Sub


#End Region

#Region "Grid functions"

    ''' <summary>
    ''' Disposizione standard delle colonne del datagridview
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub DefaultGridLayoutToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles DefaultGridLayoutToolStripMenuItem.Click
        ' Restores the column layout saved as "Factory" in Load, before the user layout was
        ' applied.
        Try
            grdNavRemoteDevices.LoadLayout("Factory")
        Catch ex As Exception
            FatalError(New ErrorMessage(ex))
            End
        End Try
    End Sub

    ''' <summary>
    ''' Stampa datagridview su stampante
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub GridPrintToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles GridPrintToolStripMenuItem.Click
        Try

            ' Stampa griglia
            grdNavRemoteDevices.Print()

        Catch ex As Exception
            FatalError(New ErrorMessage(ex))
            End
        End Try

    End Sub

    ''' <summary>
    ''' Esporta datagridview complessivo in ambiente html
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub GridExportToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles GridExportToolStripMenuItem.Click
        ' Export returns the path of the file it wrote, or an empty string, in which case nothing
        ' more happens. The user may then open the file with the program the system associates
        ' with it.
        Try

            ' Riferimenti
            Dim ret As String = grdNavRemoteDevices.Export()

            ' Se la stringa è vuota esce
            If ret = "" Then Exit Sub

            ' Visualizza la pagina sul web browser
            If MessageBox.Show(My.Resources.Messages.OpenFile, Me.Text, MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button1) = Windows.Forms.DialogResult.Yes Then
                Using p As New Process()
                    p.StartInfo.FileName = ret
                    ' UseShellExecute lets the system pick the program for the exported file's
                    ' type, rather than running the path as an executable.
                    p.StartInfo.UseShellExecute = True
                    p.StartInfo.CreateNoWindow = False
                    Try
                        ' A failure to open the file is shown as an error naming the file, and is
                        ' not passed on to FatalError. The Using block disposes only the Process
                        ' object, not the program it started.
                        p.Start()
                    Catch ex As Exception
                        MessageBox.Show(My.Resources.Messages.ErrorOpeningFile.Replace("{0}", p.StartInfo.FileName), Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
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

End Class
