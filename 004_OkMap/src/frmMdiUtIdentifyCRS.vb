' Lets the user find which projection presets turn a given geographic coordinate into a given
' easting and northing. The coordinate comes from cntCoordinate, read as radians on gStdDatum.
' cmdFind_Click projects it through every preset in Cartography.App.gProjectionPresets and fills
' Dataset11.ProjectionPresetsFound with the presets whose errors fit within the two tolerances.
' That table reaches grdProjectionPresets through a binding source sorted by
' cSortProjectionPresetsFound. Load configures the controls from gPreferences and attaches the
' grid event handlers, and Closing stores the form and grid layouts. Every handler catches
' exceptions, passes them to FatalError and then runs End, which stops the whole application
' rather than just this form.
Imports System.ComponentModel
Imports Cartography
Imports Cartography.XsdDatums
Imports Cartography.XsdProjectionPresets
Imports WinForm

Friend Class frmMdiUtIdentifyCRS
    ''' <summary>
    ''' Sort expression that Load applies to the binding source. Naming only the ErrorMax column
    ''' gives an ascending sort, so the preset with the smallest of the larger per-axis errors is
    ''' listed first.
    ''' </summary>
    Dim cSortProjectionPresetsFound As String = "ErrorMax"

    ''' <summary>
    ''' Resizing and theming come after InitializeComponent because they act on the controls it
    ''' creates.
    ''' </summary>
    Sub New()

        ' Llamada necesaria para el diseñador.
        InitializeComponent()

        ' Agregue cualquier inicialización después de la llamada a InitializeComponent().
        ResizeFormResolution(Me, 100)
        LoadTheme(Me, gPreferences.general.theme)
    End Sub

    ''' <summary>
    ''' Sets up the coordinate control from the user's general and proxy preferences, then prepares
    ''' the result grid.
    ''' </summary>
    Private Sub frmMdiUtIdentifyCRS_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        Try

            ' Restores the form layout stored under the empty key, which Closing writes back.
            LoadLayout(Me, "")
            cntCoordinate.TabSelected = gPreferences.general.defBoxCoordTab
            cntCoordinate.DefNorthSouth = gPreferences.general.defNorthSouth
            cntCoordinate.DefEastWest = gPreferences.general.defEastWest
            cntCoordinate.OnlyRead = False
            cntCoordinate.Theme = gPreferences.general.theme

            ' The reference datum is gStdDatum because cmdFind_Click treats LongitudeRad and
            ' LatitudeRad as lying on that datum when it calls ConvDatum. No metric datum or
            ' projection is set, so only the geographic input is used.
            cntCoordinate.DatumRif = gStdDatum
            cntCoordinate.DatumMet = Nothing
            cntCoordinate.ProjectionMet = Nothing
            cntCoordinate.MetricAdvise = My.Resources.Messages.MetricCoordNotAvailable

            cntCoordinate.DecimalDeg = gPreferences.general.viewDecimalDeg
            cntCoordinate.DecimalMin = gPreferences.general.viewDecimalMin
            cntCoordinate.DecimalSec = gPreferences.general.viewDecimalSec
            cntCoordinate.DecimalMet = gPreferences.general.viewDecimalMet
            cntCoordinate.DecimalRad = gPreferences.general.viewDecimalRad

            cntCoordinate.ProxyHost = gPreferences.proxy.host
            cntCoordinate.ProxyPort = gPreferences.proxy.port
            cntCoordinate.ProxyUserName = gPreferences.proxy.userName
            cntCoordinate.ProxyPassword = gPreferences.proxy.password
            cntCoordinate.DatumStd = gStdDatum

            ' These events are wired here at run time, after the control's properties are set,
            ' rather than through Handles clauses.
            AddHandler cntCoordinate.ContextMenuStripOpening, AddressOf cntCoordinate_ContextMenuStripOpening
            ' After the sort is set, the grid's layout as it stands at this point is saved under
            ' "Factory" and only then is the user layout loaded.
            ' DefaultGridLayoutToolStripMenuItem_Click relies on this order to reload the designer
            ' layout. AddHandlersDataGridView then attaches the shared cell and row handlers.
            AddHandler cntCoordinate.ContextMenuStripItemClicked, AddressOf cntCoordinate_ContextMenuStripItemClicked

            'Preferencias
            ProjectionPresetsFoundBindingSource.Sort = cSortProjectionPresetsFound
            'Salvar Layout
            grdProjectionPresets.SaveLayout("Factory")
            'Cargar Layout
            grdProjectionPresets.LoadLayout("")
            'Enlazar manejadores de eventos
            AddHandlersDataGridView(grdProjectionPresets)

        Catch tExcept As Exception
            ' Any failure during setup is fatal: FatalError reports it and End terminates the
            ' program.
            FatalError(New ErrorMessage(tExcept))
            End
        End Try

    End Sub

    ''' <summary>
    ''' Saves both layouts under the empty key, the same key Load reads, so a user's column and
    ''' window arrangement survives reopening.
    ''' </summary>
    Private Sub frmMdiUtIdentifyCRS_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles MyBase.Closing

        Try

            SaveLayout(Me, "")
            grdProjectionPresets.SaveLayout("")

        Catch tExcept As Exception
            FatalError(New ErrorMessage(tExcept))
            End
        End Try

    End Sub

    ''' <summary>
    ''' Validates the inputs, projects the coordinate through every preset, and records each match
    ''' with its rounded errors and the preset's parameters as a row of ProjectionPresetsFound.
    ''' </summary>
    Private Sub cmdFind_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdFind.Click

        Dim tProjectionPreset As projectionPresetType
        Dim tGeoCoordRad As Cartography.FunctionsCoord.GeoCoordRad
        Dim tDatumInput As datumType
        Dim tCartMeterTarget As Cartography.FunctionsCoord.CartMeters
        Dim tXError, tYError As Double
        Dim tRowFound As DataRow

        ' The checks run in a fixed order: empty east, then empty north, then non-numeric east,
        ' then non-numeric north, then the coordinate control. The first failure moves focus to
        ' the offending control and leaves the handler, so only one message is shown at a time.
        Try

            'Validaciones
            If txtEast.Text = "" Then
                txtEast.Focus()
                MessageBox.Show(My.Resources.Messages.FieldRequired, Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
                Exit Sub
            ElseIf txtNorth.Text = "" Then
                txtNorth.Focus()
                MessageBox.Show(My.Resources.Messages.FieldRequired, Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
                Exit Sub
            ElseIf Not IsNumeric(txtEast.Text) Then
                txtEast.Focus()
                MessageBox.Show(My.Resources.Messages.MustNumeric, Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
                Exit Sub
            ElseIf Not IsNumeric(txtNorth.Text) Then
                txtNorth.Focus()
                MessageBox.Show(My.Resources.Messages.MustNumeric, Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
                Exit Sub
            ElseIf Not cntCoordinate.ValidateFields(cntCoordinate.TabSelected) Then
                ' ValidateFields checks the tab currently shown. No message box is raised here, so
                ' any feedback comes from the control itself.
                cntCoordinate.Focus()
                Exit Sub
            ElseIf cntCoordinate.LongitudeRad = Double.MinValue Or cntCoordinate.LatitudeRad = Double.MinValue Then
                cntCoordinate.Focus()
                MessageBox.Show(My.Resources.Messages.InvalidCoord, Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
                Exit Sub
            End If

            'Poner el cursor en modo de espera
            Me.Cursor = Cursors.WaitCursor
            ' Inputs and buttons stay disabled while the whole collection is processed. Dataset11
            ' is then cleared, so results from the previous search never mix with the new ones.
            SetControls(False)

            'Vacia la tabla
            Dataset11.Clear()

            ' Every preset is tried. The input coordinate is rebuilt on each pass with a height of
            ' 0, and the preset's datum is looked up by its idDatum.
            For Each tProjectionPreset In Cartography.App.gProjectionPresets.projectionPresetCollection

                'Coordenadas de entrada
                tGeoCoordRad = New Cartography.FunctionsCoord.GeoCoordRad(cntCoordinate.LongitudeRad, cntCoordinate.LatitudeRad, 0)

                'Buscar datum
                tDatumInput = Cartography.FunctionsXml.GetDatumById(Cartography.App.gDatums, tProjectionPreset.idDatum)

                ' Shifts the coordinate from gStdDatum to the preset's datum, then projects it
                ' forward with that datum and the projection returned by CopyProjection for the
                ' preset, giving metres in the preset's system.
                tCartMeterTarget = Cartography.Functions.ConvDatum(tGeoCoordRad, gStdDatum, tDatumInput).ProjectionForward(tDatumInput, FunctionsMap.CopyProjection(tProjectionPreset.projection))
                ' A Nothing result means the preset produced no projected point. That preset is
                ' skipped silently and adds no row.
                If Not IsNothing(tCartMeterTarget) Then
                    'Errores
                    tXError = Math.Abs(tCartMeterTarget.X - txtEast.Text)
                    ' The text boxes are subtracted directly, so VB converts their text to Double
                    ' implicitly. For example, X = 500123.4 with east "500100" gives tXError =
                    ' 23.4.
                    tYError = Math.Abs(tCartMeterTarget.Y - txtNorth.Text)

                    ' Both axes must be within their tolerances, with equality allowed. With
                    ' tolerances of 50 and 50, errors of 23.4 and 7.1 pass, but 23.4 and 60 do
                    ' not.
                    If tXError <= numEastError.Value AndAlso tYError <= numNorthError.Value Then
                        tRowFound = Dataset11.ProjectionPresetsFound.NewRow()
                        ' ErrorMax, the sort column, is the larger of the two errors. With errors
                        ' 23.456 and 7.1 and viewDecimalMet = 2, it stores 23.46. All three error
                        ' columns are rounded to the metric display precision.
                        tRowFound.Item("ErrorMax") = Math.Round(Math.Max(tXError, tYError), gPreferences.general.viewDecimalMet)
                        tRowFound.Item("ErrorX") = Math.Round(tXError, gPreferences.general.viewDecimalMet)
                        tRowFound.Item("ErrorY") = Math.Round(tYError, gPreferences.general.viewDecimalMet)
                        ' Id columns are filled only when the preset's matching Specified flag is
                        ' set; otherwise they are left unset in the new row.
                        If tProjectionPreset.pidProjectionPresetSpecified Then
                            tRowFound.Item("IdProjectionPreset") = tProjectionPreset.idProjectionPreset
                        End If
                        tRowFound.Item("Name") = tProjectionPreset.name
                        If tProjectionPreset.pidProjectionConvSpecified Then
                            tRowFound.Item("IdProjectionConv") = tProjectionPreset.idProjectionConv
                        End If
                        tRowFound.Item("ProjectionConv") = tProjectionPreset.projectionConv
                        If tProjectionPreset.pidAreaSpecified Then
                            tRowFound.Item("IdArea") = tProjectionPreset.idArea
                        End If
                        tRowFound.Item("Area") = tProjectionPreset.area
                        If tProjectionPreset.pidDatumSpecified Then
                            tRowFound.Item("IdDatum") = tProjectionPreset.idDatum
                        End If
                        tRowFound.Item("Datum") = tProjectionPreset.datum
                        If tProjectionPreset.projection.pidProjectionSpecified Then
                            tRowFound.Item("IdProjection") = tProjectionPreset.projection.idProjection
                        End If
                        tRowFound.Item("ProjectionName") = tProjectionPreset.projection.name
                        tRowFound.Item("FalseEasting") = tProjectionPreset.projection.falseEasting
                        tRowFound.Item("FalseNorthing") = tProjectionPreset.projection.falseNorthing
                        tRowFound.Item("IdUnit") = tProjectionPreset.projection.idUnit
                        tRowFound.Item("Unit") = tProjectionPreset.projection.unit
                        ' Angular parameters are stored as text formatted according to viewDegree
                        ' and the decimal preferences, not as numbers, so they display in the
                        ' user's chosen angle style.
                        tRowFound.Item("CenterLon") = Cartography.FunctionsCoord.GetCoordString1(gPreferences.general.viewDegree, tProjectionPreset.projection.centerLon, gPreferences.general.viewDecimalDeg, gPreferences.general.viewDecimalMin, gPreferences.general.viewDecimalSec, gPreferences.general.viewDecimalRad)
                        tRowFound.Item("CenterLat") = Cartography.FunctionsCoord.GetCoordString1(gPreferences.general.viewDegree, tProjectionPreset.projection.centerLat, gPreferences.general.viewDecimalDeg, gPreferences.general.viewDecimalMin, gPreferences.general.viewDecimalSec, gPreferences.general.viewDecimalRad)
                        tRowFound.Item("ScaleX") = tProjectionPreset.projection.scaleX
                        tRowFound.Item("ScaleY") = tProjectionPreset.projection.scaleY
                        ' Centre-line and standard-latitude values are written only when the
                        ' projection specifies them, so each projection type fills just its own
                        ' columns.
                        If tProjectionPreset.projection.pcenterLineAzimuthSpecified Then
                            tRowFound.Item("CenterLineAzimuth") = Cartography.FunctionsCoord.GetCoordString1(gPreferences.general.viewDegree, tProjectionPreset.projection.centerLineAzimuth, gPreferences.general.viewDecimalDeg, gPreferences.general.viewDecimalMin, gPreferences.general.viewDecimalSec, gPreferences.general.viewDecimalRad)
                        End If
                        If tProjectionPreset.projection.pcenterLineBearingSpecified Then
                            tRowFound.Item("CenterLineBearing") = Cartography.FunctionsCoord.GetCoordString1(gPreferences.general.viewDegree, tProjectionPreset.projection.centerLineBearing, gPreferences.general.viewDecimalDeg, gPreferences.general.viewDecimalMin, gPreferences.general.viewDecimalSec, gPreferences.general.viewDecimalRad)
                        End If
                        If tProjectionPreset.projection.pfirstStdLatSpecified Then
                            tRowFound.Item("FirstStdLat") = Cartography.FunctionsCoord.GetCoordString1(gPreferences.general.viewDegree, tProjectionPreset.projection.firstStdLat, gPreferences.general.viewDecimalDeg, gPreferences.general.viewDecimalMin, gPreferences.general.viewDecimalSec, gPreferences.general.viewDecimalRad)
                        End If
                        If tProjectionPreset.projection.psecondStdLatSpecified Then
                            tRowFound.Item("SecondStdLat") = Cartography.FunctionsCoord.GetCoordString1(gPreferences.general.viewDegree, tProjectionPreset.projection.secondStdLat, gPreferences.general.viewDecimalDeg, gPreferences.general.viewDecimalMin, gPreferences.general.viewDecimalSec, gPreferences.general.viewDecimalRad)
                        End If
                        tRowFound.Item("Deprecated") = tProjectionPreset.deprecated

                        ' After adding the row to ProjectionPresetsFound, AcceptChanges runs once
                        ' per match, committing each row immediately so none is left in an added
                        ' state.
                        Dataset11.ProjectionPresetsFound.Rows.Add(tRowFound)
                        Dataset11.AcceptChanges()

                    End If

                End If

            Next

            ' When there are results, the current cell goes to the Name column of row 0, which
            ' after the ErrorMax sort is the closest match.
            If grdProjectionPresets.RowCount > 0 Then
                grdProjectionPresets.CurrentCell = grdProjectionPresets.Rows(0).Cells(NameDataGridViewTextBoxColumn.Name)
            End If
            grdProjectionPresets.Focus()

            ' Re-enabling happens only on the normal path. An exception ends the program through
            ' End, so it never leaves the controls disabled.
            SetControls(True)
            'Restore cursor
            Me.Cursor = Cursors.Default

        Catch tExcept As Exception
            FatalError(New ErrorMessage(tExcept))
            End
        End Try

    End Sub

    ''' <summary>
    ''' Enables or disables every input and both buttons together, so no second search or close can
    ''' start while one is running.
    ''' </summary>
    Private Sub SetControls(ByVal enable As Boolean)

        Try

            txtEast.Enabled = enable
            txtNorth.Enabled = enable
            cntCoordinate.Enabled = enable
            numEastError.Enabled = enable
            numNorthError.Enabled = enable
            cmdFind.Enabled = enable
            cmdClose.Enabled = enable

        Catch tExcept As Exception
            FatalError(New ErrorMessage(tExcept))
            End
        End Try

    End Sub

    ''' <summary>
    ''' Close raises Closing, which saves the layouts.
    ''' </summary>
    Private Sub cmdClose_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdClose.Click

        Try

            Me.Close()

        Catch tExcept As Exception
            FatalError(New ErrorMessage(tExcept))
            End
        End Try

    End Sub

    ''' <summary>
    ''' Clears the row's error text, then stops when the row is not dirty, when the edited text
    ''' matches the stored value, or when it is empty. Past those checks it only dispatches on grid
    ''' and column name, and no column-specific rules are present.
    ''' </summary>
    Private Sub DataGridViewCellValidating(sender As Object, e As DataGridViewCellValidatingEventArgs)


        'Verificar que hay cambio


        'Realizar la validación

        Try

            Dim tGrd As DataGridViewPlus

            tGrd = CType(sender, DataGridViewPlus)

            'Reset Error string
            tGrd.Rows(e.RowIndex).ErrorText = String.Empty

            'Vemos si hay cambios
            If Not tGrd.IsCurrentRowDirty Then Exit Sub
            ' The comparison uses the string forms of both the formatted and stored values. A
            ' stored Nothing skips this check, so any non-empty edit continues.
            If Not IsNothing(tGrd.Rows(e.RowIndex).Cells(e.ColumnIndex).Value) Then
                If e.FormattedValue.ToString = tGrd.Rows(e.RowIndex).Cells(e.ColumnIndex).Value.ToString Then
                    Exit Sub
                End If
            End If

            'Si no pasó validación anterior
            If String.IsNullOrEmpty(e.FormattedValue.ToString) Then

                'No pone mandatario
                Exit Sub

            End If

            ' Dispatching on the sender's name lets this one handler serve any grid passed to
            ' AddHandlersDataGridView; other grids exit here.
            Select Case tGrd.Name
                Case grdProjectionPresets.Name
                    Select Case tGrd.Columns(e.ColumnIndex).Name
                        Case Else

                    End Select
                Case Else
                    Exit Sub
            End Select


        Catch tExcept As Exception
            FatalError(New ErrorMessage(tExcept))
            End
        End Try

    End Sub

    ''' <summary>
    ''' Dispatches the validated cell by grid and column name; every branch reaches an empty Case
    ''' Else, so no action follows validation.
    ''' </summary>
    Private Sub DataGridViewCellValidated(sender As Object, e As DataGridViewCellEventArgs)

        Try


            Dim tGrd As DataGridViewPlus

            tGrd = CType(sender, DataGridViewPlus)

            Select Case tGrd.Name
                Case grdProjectionPresets.Name
                    Select Case tGrd.Columns(e.ColumnIndex).Name

                        Case Else

                    End Select

                Case Else
                    Exit Sub
            End Select

        Catch tExcept As Exception
            FatalError(New ErrorMessage(tExcept))
            End
        End Try

    End Sub

    ''' <summary>
    ''' Clears the error text on the row and on each of its cells before anything else. Rows without
    ''' edits, or whose first cell is still Nothing, then leave early.
    ''' </summary>
    Private Sub DataGridViewRowValidating(sender As Object, e As DataGridViewCellCancelEventArgs)

        Try


            Dim tGrd As DataGridViewPlus

            tGrd = CType(sender, DataGridViewPlus)

            'Reset Error string
            tGrd.Rows(e.RowIndex).ErrorText = String.Empty
            ' Every cell's error text is reset, not just the current one, so an error from an
            ' earlier check never lingers on the row.
            For tIndex As Integer = 0 To tGrd.Rows(e.RowIndex).Cells.Count - 1
                tGrd.Rows(e.RowIndex).Cells(tIndex).ErrorText = String.Empty
            Next

            'Vemos si hay cambios
            If Not tGrd.IsCurrentRowDirty Then Exit Sub
            'Si no se hizo nada en la fila
            If IsNothing(tGrd.CurrentRow.Cells(0).Value) Then Exit Sub

            ' The e.Cancel checks that follow let any branch that cancels the row stop the later
            ' steps.
            Select Case tGrd.Name
                Case grdProjectionPresets.Name

            End Select


            'Si regresó el foco al DataGridView por Cancel
            If e.Cancel Then Exit Sub

            'Si es una fila agregada por el usuario
            If (CType(tGrd.BindingContext(tGrd.DataSource, tGrd.DataMember).Current, DataRowView)).IsNew Then

                ' IsNew on the bound DataRowView separates rows the user just added from existing
                ' rows.
                Select Case tGrd.Name
                    Case grdProjectionPresets.Name

                End Select

            End If

            'Si regresó el foco al DataGridView por Cancel
            If e.Cancel Then Exit Sub

            Select Case tGrd.Name
                Case grdProjectionPresets.Name

                Case Else
                    Exit Sub
            End Select

        Catch tExcept As Exception
            FatalError(New ErrorMessage(tExcept))
            End
        End Try

    End Sub

    ''' <summary>
    ''' Locates the row the user just added, then dispatches by grid name.
    ''' </summary>
    Private Sub DataGridViewUserAddedRow(sender As Object, e As DataGridViewRowEventArgs)

        Try

            Dim tGrd As DataGridViewPlus

            tGrd = CType(sender, DataGridViewPlus)

            Dim tRowNew As DataGridViewRow
            ' The last grid row is the placeholder for new entries, so the row just added is the
            ' one before it. With 5 rows including the placeholder, this picks index 3.
            tRowNew = tGrd.Rows(tGrd.Rows.Count - 2)

            Select Case tGrd.Name
                Case grdProjectionPresets.Name

                Case Else
                    Exit Sub
            End Select

        Catch tExcept As Exception
            FatalError(New ErrorMessage(tExcept))
            End
        End Try

    End Sub

    ''' <summary>
    ''' Dispatches the row being deleted by grid name; the e.Cancel check that follows has an empty
    ''' body.
    ''' </summary>
    Private Sub DataGridViewUserDeletingRow(sender As Object, e As DataGridViewRowCancelEventArgs)

        Try

            Dim tGrd As DataGridViewPlus

            tGrd = CType(sender, DataGridViewPlus)

            Select Case tGrd.Name
                Case grdProjectionPresets.Name

            End Select

            If e.Cancel Then
            End If

        Catch tExcept As Exception
            FatalError(New ErrorMessage(tExcept))
            End
        End Try

    End Sub

    ''' <summary>
    ''' Dispatches the deleted row by grid name; other grids exit.
    ''' </summary>
    Private Sub DataGridViewUserDeletedRow(sender As Object, e As DataGridViewRowEventArgs)

        Try

            Dim tGrd As DataGridViewPlus

            tGrd = CType(sender, DataGridViewPlus)

            Select Case tGrd.Name
                Case grdProjectionPresets.Name

                Case Else
                    Exit Sub
            End Select

        Catch tExcept As Exception
            FatalError(New ErrorMessage(tExcept))
            End
        End Try

    End Sub

    ''' <summary>
    ''' Dispatches the start of a cell edit by grid and column name.
    ''' </summary>
    Private Sub DataGridViewCellBeginEdit(sender As Object, e As DataGridViewCellCancelEventArgs)

        Try

            Dim tGrd As DataGridViewPlus

            tGrd = CType(sender, DataGridViewPlus)

            Select Case tGrd.Name
                Case grdProjectionPresets.Name
                    Select Case tGrd.Columns(e.ColumnIndex).Name

                        Case Else

                    End Select
                Case Else
                    Exit Sub
            End Select

        Catch tExcept As Exception
            FatalError(New ErrorMessage(tExcept))
            End
        End Try

    End Sub

    ''' <summary>
    ''' Clears the edited cell's error text first, then dispatches twice by grid and column name.
    ''' </summary>
    Private Sub DataGridViewCellEndEdit(sender As Object, e As DataGridViewCellEventArgs)

        Try

            Dim tGrd As DataGridViewPlus

            tGrd = CType(sender, DataGridViewPlus)

            tGrd.Rows(e.RowIndex).Cells(e.ColumnIndex).ErrorText = String.Empty

            Select Case tGrd.Name
                Case grdProjectionPresets.Name
                    Select Case tGrd.Columns(e.ColumnIndex).Name

                        Case Else

                    End Select

            End Select

            Select Case tGrd.Name
                Case grdProjectionPresets.Name
                    Select Case tGrd.Columns(e.ColumnIndex).Name

                        Case Else

                    End Select

                Case Else
                    Exit Sub
            End Select

        Catch tExcept As Exception
            FatalError(New ErrorMessage(tExcept))
            End
        End Try

    End Sub

    ''' <summary>
    ''' Dispatches cell painting by grid and column name after the bounds checks.
    ''' </summary>
    Private Sub DataGridViewCellPainting(sender As Object, e As DataGridViewCellPaintingEventArgs)

        Try

            Dim tGrd As DataGridViewPlus

            tGrd = CType(sender, DataGridViewPlus)

            ' Header cells arrive with index -1, and indices past the last row or column are
            ' rejected as well, so the column lookup below never goes out of range.
            If e.RowIndex < 0 Or e.ColumnIndex < 0 Then Exit Sub
            If e.RowIndex > tGrd.Rows.Count - 1 Then Exit Sub
            If e.ColumnIndex > tGrd.Columns.Count - 1 Then Exit Sub

            Select Case tGrd.Name
                Case grdProjectionPresets.Name
                    Select Case tGrd.Columns(e.ColumnIndex).Name

                        Case Else

                    End Select
                Case Else
                    Exit Sub
            End Select

        Catch tExcept As Exception
            FatalError(New ErrorMessage(tExcept))
            End
        End Try

    End Sub

    ''' <summary>
    ''' Dispatches a mouse click on a cell by grid and column name.
    ''' </summary>
    Private Sub DataGridViewCellMouseClick(sender As Object, e As DataGridViewCellMouseEventArgs)

        Try

            Dim tGrd As DataGridViewPlus

            tGrd = CType(sender, DataGridViewPlus)

            'Si está fuera del grid
            If e.RowIndex < 0 Or e.ColumnIndex < 0 Then Exit Sub
            If e.RowIndex > tGrd.Rows.Count - 1 Then Exit Sub
            If e.ColumnIndex > tGrd.Columns.Count - 1 Then Exit Sub

            ' Clicks are ignored when the grid, the column or the cell is read-only.
            If tGrd.ReadOnly Or tGrd.Columns(e.ColumnIndex).ReadOnly Or tGrd.Rows(e.RowIndex).Cells(e.ColumnIndex).ReadOnly Then Exit Sub

            Select Case tGrd.Name
                Case grdProjectionPresets.Name
                    Select Case tGrd.Columns(e.ColumnIndex).Name

                        Case Else

                    End Select
                Case Else
                    Exit Sub
            End Select

        Catch tExcept As Exception
            FatalError(New ErrorMessage(tExcept))
            End
        End Try

    End Sub

    ''' <summary>
    ''' Attaches the whole set of shared cell and row handlers to the given grid. Each handler
    ''' dispatches on the grid's name, so grids other than grdProjectionPresets are left alone.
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

        Catch tExcept As Exception
            FatalError(New ErrorMessage(tExcept))
            End
        End Try

    End Sub

    ''' <summary>
    ''' The grid menu is cancelled when there is no current row, when the current row is the new-row
    ''' placeholder, or when the current row has uncommitted edits.
    ''' </summary>
    Private Sub ContextMenuStrip1_Opening(sender As Object, e As CancelEventArgs) Handles ContextMenuStrip1.Opening

        Try

            'Si está fuera del grid
            If IsNothing(Me.grdProjectionPresets.CurrentRow) Then
                e.Cancel = True
                Exit Sub
            End If

            'Si está en la última fila
            If Me.grdProjectionPresets.CurrentRow.Index = Me.grdProjectionPresets.NewRowIndex Then
                e.Cancel = True
                Exit Sub
            End If

            If Me.grdProjectionPresets.IsCurrentRowDirty Then
                e.Cancel = True
            End If

        Catch tExcept As Exception
            FatalError(New ErrorMessage(tExcept))
            End
        End Try

    End Sub

    ''' <summary>
    ''' Reloads the layout saved as "Factory" in Load, undoing the user's column changes.
    ''' </summary>
    Private Sub DefaultGridLayoutToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles DefaultGridLayoutToolStripMenuItem.Click

        Try

            Me.grdProjectionPresets.LoadLayout("Factory")

        Catch tExcept As Exception
            FatalError(New ErrorMessage(tExcept))
            End
        End Try

    End Sub

    ''' <summary>
    ''' Printing is left entirely to DataGridViewPlus.Print.
    ''' </summary>
    Private Sub GridPrintToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles GridPrintToolStripMenuItem.Click

        Try

            Me.grdProjectionPresets.Print()

        Catch tExcept As Exception
            FatalError(New ErrorMessage(tExcept))
            End
        End Try

    End Sub

    ''' <summary>
    ''' Export returns the written file's path. An empty path ends the handler without asking to
    ''' open anything.
    ''' </summary>
    Private Sub GridExportToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles GridExportToolStripMenuItem.Click

        Dim tPathFileExport As String

        Try

            tPathFileExport = Me.grdProjectionPresets.Export()

            If tPathFileExport = "" Then Exit Sub

            If MessageBox.Show(My.Resources.Messages.OpenFile, Me.Text, MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button1) = DialogResult.Yes Then
                Using fileOpen As New Process
                    fileOpen.StartInfo.FileName = tPathFileExport
                    ' With UseShellExecute, the file opens in whatever application the shell
                    ' associates with its type.
                    fileOpen.StartInfo.UseShellExecute = True
                    fileOpen.StartInfo.CreateNoWindow = False
                    Try
                        fileOpen.Start()
                    Catch tExceptInt As Exception
                        ' A failure to open the exported file shows a message with the path in
                        ' place of {0}, rather than being treated as fatal.
                        MessageBox.Show(My.Resources.Messages.ErrorOpeningFile.Replace("{0}", fileOpen.StartInfo.FileName), Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
                        Exit Sub
                    End Try
                End Using
            End If

        Catch tExcept As Exception
            FatalError(New ErrorMessage(tExcept))
            End
        End Try

    End Sub

End Class
