' Runs one wizard step in which the user picks a projection preset from the application's preset
' collection, or a "user data" entry that means no preset. On load, CaricaDati copies every preset
' whose projection passes IsValidProjection into a typed table, with the user entry first.
' CaricaColumns builds the list of columns the filter box can search, and the combo is bound
' through ProjectionPresetsBindingSource. Changing the selection fills the detail labels and
' decides whether Next or End is offered. The navigation buttons write the choice back to the
' shared gTmp globals through AcceptData, set gTmpOperation, and close; any exception goes to
' FatalError and ends the program.
Imports Cartography
Imports WinForm

Friend Class frmSelectProjectionPreset
    ''' <summary>
    ''' True while Load binds data: cboProjectionPreset_SelectedValueChanged returns at once while
    ''' it is set, so selection events raised by binding do not fill labels or change buttons early.
    ''' Starting True also covers events raised before Load begins.
    ''' </summary>
    Private mFlLoad As Boolean = True

    Public Sub New()

        ' Chiamata richiesta da Progettazione Windows Form.
        InitializeComponent()

        ' Aggiungere le eventuali istruzioni di inizializzazione dopo la chiamata a InitializeComponent().
        ResizeFormResolution(Me, 100)
        LoadTheme(Me, gPreferences.general.theme)
    End Sub

    ''' <summary>
    ''' Loads rows and columns with the handler muted, then clears mFlLoad and applies the initial
    ''' selection by hand so labels and buttons match it.
    ''' </summary>
    Private Sub frmSelectProjectionPreset_Load(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Load
        Try
            ' Imposta flag di Load
            mFlLoad = True

            ' The same alert color marks deprecated entries in the owner-drawn combo list, so the
            ' label and the list agree.
            lblDeprecated.ForeColor = GetAlertColor(gPreferences.general.theme)

            ' Abilita DrawItem
            cboProjectionPreset.DrawMode = DrawMode.OwnerDrawFixed

            ' Abilita/Disabilita pulsanti bottom
            cmdPrevious.Visible = Not gTmpFirst
            ' These are only the starting states; the selection handler later resets cmdNext and
            ' cmdEnd depending on whether a preset or the user entry is chosen.
            cmdNext.Visible = Not gTmpLast
            cmdCancel.Visible = gTmpCancel
            cmdEnd.Visible = gTmpEnd

            ' Svuota accessori
            lblId.Text = ""
            lblArea.Text = ""
            lblDatum.Text = ""
            lblProjection.Text = ""
            lblUnit.Text = ""
            lblDeprecated.Visible = False

            ' Carica Dati
            CaricaDati()

            ' Carica Columns
            CaricaColumns()

            ' Aggiorna combo e seleziona layer attivo
            cboProjectionPreset.DataSource = ProjectionPresetsBindingSource
            ' The name is the key that GetProjectionPresetByName uses later, so names shown in the
            ' combo must match the preset collection exactly.
            cboProjectionPreset.ValueMember = "Name"
            cboProjectionPreset.DisplayMember = "Name"

            ' Imposta flag di Load
            mFlLoad = False

            ' A missing preset, or one whose pidProjectionPresetSpecified is False, selects the
            ' user-data row, which CaricaDati always adds first.
            If IsNothing(gTmpProjectionPreset) OrElse Not gTmpProjectionPreset.pidProjectionPresetSpecified Then
                cboProjectionPreset.Text = My.Resources.Messages.ComboUserData
            Else
                cboProjectionPreset.Text = gTmpProjectionPreset.name

            End If
            ' Setting the text already selected raises no event, so the details are filled here too.
            cboProjectionPreset_SelectedValueChanged(cboProjectionPreset, EventArgs.Empty)
        Catch ex As Exception
            FatalError(New ErrorMessage(ex))
            End
        End Try
    End Sub

    ''' <summary>
    ''' Serves both the column combo and the filter box, so picking a new column re-applies the
    ''' current filter text to that column.
    ''' </summary>
    Private Sub cboColumn_SelectedValueChanged(sender As Object, e As EventArgs) Handles cboColumn.SelectedValueChanged, txtFilter.TextChanged
        Try
            Dim field As String = ""

            ' Field holds the dataset column name, taken from the table CaricaColumns builds.
            field = CType(cboColumn.SelectedItem, DataRowView).Item("Field").ToString

            ' Applica filtro
            ProjectionPresetsBindingSource.RemoveFilter()

            ' An empty filter box leaves the filter removed, so every loaded row is listed.
            If txtFilter.Text <> "" Then
                ' Converting to string lets LIKE match numeric columns such as IdProjectionPreset.
                ' Quotes are doubled, and brackets, * and % are each wrapped in brackets so they
                ' match literally; typing 50% gives like '*50[%]*'. The OR keeps the user-data row
                ' in every filtered list, so the list is never empty and Current below always has
                ' a row.
                ProjectionPresetsBindingSource.Filter = "convert([" & field & "], 'System.String') like '*" & System.Text.RegularExpressions.Regex.Replace(txtFilter.Text.Replace("'", "''"), "[\[\]*%]", "[$0]") & "*' or Name = '" & My.Resources.Messages.ComboUserData & "'"
            End If
            ' Mono leaves the combo blank when the filter rebuilds its list (.NET shows the current
            ' row), and Next or End then looked up an empty name; the current row is shown again.
            cboProjectionPreset.Text = CType(ProjectionPresetsBindingSource.Current, DataRowView).Item("Name").ToString
        Catch ex As Exception
            FatalError(New ErrorMessage(ex))
            End
        End Try
    End Sub

    ''' <summary>
    ''' Fills the detail labels for the chosen entry and sets the Next and End buttons. Load calls
    ''' it directly once, because the initial text assignment may raise no event.
    ''' </summary>
    Private Sub cboProjectionPreset_SelectedValueChanged(sender As Object, e As EventArgs) Handles cboProjectionPreset.SelectedValueChanged
        Dim lPreset As Cartography.XsdProjectionPresets.projectionPresetType
        Try
            If mFlLoad Then
                Return
            End If

            ' Svuota accessori
            If cboProjectionPreset.Text = My.Resources.Messages.ComboUserData Then
                lblId.Text = ""
                lblArea.Text = ""
                lblDatum.Text = ""
                lblProjection.Text = ""
                lblUnit.Text = ""
                lblDeprecated.Visible = False

                ' Imposta pulsanti
                cmdNext.Visible = Not gTmpLast
                cmdEnd.Visible = False
            Else
                ' The preset is looked up by the combo text, which is the same Name value the
                ' table was loaded with.
                lPreset = GetProjectionPresetByName(Cartography.App.gProjectionPresets, cboProjectionPreset.Text)

                ' Compila accessori
                lblId.Text = lPreset.idProjectionPreset.ToString
                lblArea.Text = lPreset.idArea.ToString & " - " & lPreset.area
                lblDatum.Text = lPreset.idDatum.ToString & " - " & lPreset.datum
                lblProjection.Text = lPreset.projection.idProjection.ToString & " - " & lPreset.projection.name
                lblUnit.Text = lPreset.projection.idUnit.ToString & " - " & lPreset.projection.unit
                lblDeprecated.Visible = lPreset.deprecated

                ' Imposta pulsanti: a preset ends the wizard where it may end, else goes on
                cmdNext.Visible = Not gTmpEnd
                cmdEnd.Visible = gTmpEnd
            End If
        Catch ex As Exception
            FatalError(New ErrorMessage(ex))
            End
        End Try
    End Sub

    ''' <summary>
    ''' Owner drawing, enabled in Load, exists only to draw deprecated entries in the alert color.
    ''' </summary>
    Private Sub cboProjectionPreset_DrawItem(ByVal sender As Object, ByVal e As DrawItemEventArgs) Handles cboProjectionPreset.DrawItem
        Try
            ' Index is -1 when the combo draws with no item, for example while the list is empty.
            If e.Index = -1 Then
                Exit Sub
            End If

            ' Ottieni testo combo
            Dim lCboRv As DataRowView = CType(cboProjectionPreset.Items(e.Index), DataRowView)
            ' GetItemText applies DisplayMember, so the drawn text is the Name column.
            Dim lText As String = cboProjectionPreset.GetItemText(lCboRv)

            e.DrawBackground()

            Dim lDeprecated As Color = GetAlertColor(gPreferences.general.theme)

            ' A new brush is made for each item and disposed by Using. Deprecated rows get the
            ' alert color; all others use the system foreground for the item's state.
            Using brush As New SolidBrush(If(CBool(lCboRv.Item("Deprecated")), lDeprecated, e.ForeColor))
                e.Graphics.DrawString(lText, e.Font, brush, e.Bounds)
            End Using

            ' Chiudi disegno
            e.DrawFocusRectangle()
        Catch ex As Exception
            FatalError(New ErrorMessage(ex))
            End
        End Try
    End Sub

    ''' <summary>
    ''' Cancel skips AcceptData, so the shared preset and datum keep whatever values they had before
    ''' this step.
    ''' </summary>
    Private Sub cmdCancel_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmdCancel.Click
        Try
            gTmpOperation = eOperation.Cancel
            Me.Close()
        Catch ex As Exception
            FatalError(New ErrorMessage(ex))
            End
        End Try
    End Sub

    ''' <summary>
    ''' The choice is saved before going back as well, so returning to this step restores it.
    ''' </summary>
    Private Sub cmdPrevious_Click(sender As Object, e As EventArgs) Handles cmdPrevious.Click
        Try
            AcceptData()
            gTmpOperation = eOperation.PreviousStep
            Me.Close()
        Catch ex As Exception
            FatalError(New ErrorMessage(ex))
            End
        End Try
    End Sub

    Private Sub cmdNext_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmdNext.Click
        Try
            AcceptData()
            gTmpOperation = eOperation.NextStep
            Me.Close()
        Catch ex As Exception
            FatalError(New ErrorMessage(ex))
            End
        End Try
    End Sub

    ''' <summary>
    ''' Confirm is the operation that ends the wizard; the button is shown only when gTmpEnd allows
    ''' it and a preset is selected.
    ''' </summary>
    Private Sub cmdEnd_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmdEnd.Click
        Try
            AcceptData()
            gTmpOperation = eOperation.Confirm
            Me.Close()
        Catch ex As Exception
            FatalError(New ErrorMessage(ex))
            End
        End Try
    End Sub

    ''' <summary>
    ''' Writes the selection into gTmpProjectionPreset and gTmpDatum. The user entry only clears the
    ''' specified flag and the name, leaving the other fields as they were.
    ''' </summary>
    Public Sub AcceptData()
        Dim lPreset As Cartography.XsdProjectionPresets.projectionPresetType
        Try
            If cboProjectionPreset.Text = My.Resources.Messages.ComboUserData Then
                gTmpProjectionPreset.pidProjectionPresetSpecified = False
                gTmpProjectionPreset.name = Nothing
            Else
                lPreset = GetProjectionPresetByName(Cartography.App.gProjectionPresets, cboProjectionPreset.Text)
                gTmpProjectionPreset.idProjectionPreset = lPreset.idProjectionPreset
                gTmpProjectionPreset.name = lPreset.name
                ' The projection goes through CopyProjection instead of being assigned directly.
                gTmpProjectionPreset.projection = CopyProjection(lPreset.projection)
                ' The datum is replaced to match the preset's datum id, so choosing a preset also
                ' sets the datum for later steps.
                gTmpDatum = GetDatumById(Cartography.App.gDatums, lPreset.idDatum)
            End If
        Catch ex As Exception
            FatalError(New ErrorMessage(ex))
            End
        End Try
    End Sub

    ''' <summary>
    ''' Rebuilds the ProjectionPresets table from the application data each time it runs; the wait
    ''' cursor is restored in Finally, even on failure.
    ''' </summary>
    Public Sub CaricaDati()
        Dim lRow As DataRow

        Try
            Me.Cursor = Cursors.WaitCursor

            ' Disabilita combo
            cboProjectionPreset.DataSource = Nothing

            ' Svuota Datatable
            Dataset1.Clear()

            ' Ricarica Datatable
            Dataset1.EnforceConstraints = False
            ' Constraints and load notifications are suspended for the bulk insert and restored,
            ' in reverse order, after the loop.
            Dataset1.ProjectionPresets.BeginLoadData()

            ' Carica primo la voce utente
            lRow = Dataset1.ProjectionPresets.NewRow
            ' The user row gets id 0, empty texts and unit scales; the filter keeps it by Name,
            ' and AcceptData and the selection handler recognise it by that same name.
            lRow.Item("IdProjectionPreset") = 0
            lRow.Item("Name") = My.Resources.Messages.ComboUserData
            lRow.Item("IdProjectionConv") = 0
            lRow.Item("ProjectionConv") = ""
            lRow.Item("IdArea") = 0
            lRow.Item("Area") = ""
            lRow.Item("IdDatum") = 0
            lRow.Item("Datum") = ""
            lRow.Item("IdProjection") = 0
            lRow.Item("ProjectionName") = ""
            lRow.Item("FalseEasting") = 0
            lRow.Item("FalseNorthing") = 0
            lRow.Item("IdUnit") = 0
            lRow.Item("Unit") = ""
            lRow.Item("CenterLon") = 0
            lRow.Item("CenterLat") = 0
            lRow.Item("ScaleX") = 1
            lRow.Item("ScaleY") = 1
            lRow.Item("CenterLineAzimuth") = 0
            lRow.Item("CenterLineBearing") = 0
            lRow.Item("FirstStdLat") = 0
            lRow.Item("SecondStdLat") = 0
            lRow.Item("Deprecated") = False
            lRow.Item("NameECW") = ""
            Dataset1.ProjectionPresets.Rows.Add(lRow)

            ' With no preset collection, the table holds only the user row.
            If Not IsNothing(Cartography.App.gProjectionPresets) Then
                ' Carica dati di App
                For i = 0 To Cartography.App.gProjectionPresets.projectionPresetCollection.Count - 1
                    ' Accetta solo le proiezioni effettivamente supportate
                    If IsValidProjection(Cartography.App.gProjectionPresets.projectionPresetCollection.Item(i).projection.idProjection) Then
                        lRow = Dataset1.ProjectionPresets.NewRow
                        lRow.Item("IdProjectionPreset") = Cartography.App.gProjectionPresets.projectionPresetCollection.Item(i).idProjectionPreset
                        lRow.Item("Name") = Cartography.App.gProjectionPresets.projectionPresetCollection.Item(i).name
                        lRow.Item("IdProjectionConv") = Cartography.App.gProjectionPresets.projectionPresetCollection.Item(i).idProjectionConv
                        lRow.Item("ProjectionConv") = Cartography.App.gProjectionPresets.projectionPresetCollection.Item(i).projectionConv
                        lRow.Item("IdArea") = Cartography.App.gProjectionPresets.projectionPresetCollection.Item(i).idArea
                        lRow.Item("Area") = Cartography.App.gProjectionPresets.projectionPresetCollection.Item(i).area
                        lRow.Item("IdDatum") = Cartography.App.gProjectionPresets.projectionPresetCollection.Item(i).idDatum
                        lRow.Item("Datum") = Cartography.App.gProjectionPresets.projectionPresetCollection.Item(i).datum
                        lRow.Item("IdProjection") = Cartography.App.gProjectionPresets.projectionPresetCollection.Item(i).projection.idProjection
                        lRow.Item("ProjectionName") = Cartography.App.gProjectionPresets.projectionPresetCollection.Item(i).projection.name
                        lRow.Item("FalseEasting") = Cartography.App.gProjectionPresets.projectionPresetCollection.Item(i).projection.falseEasting
                        lRow.Item("FalseNorthing") = Cartography.App.gProjectionPresets.projectionPresetCollection.Item(i).projection.falseNorthing
                        lRow.Item("IdUnit") = Cartography.App.gProjectionPresets.projectionPresetCollection.Item(i).projection.idUnit
                        lRow.Item("Unit") = Cartography.App.gProjectionPresets.projectionPresetCollection.Item(i).projection.unit
                        lRow.Item("CenterLon") = Cartography.App.gProjectionPresets.projectionPresetCollection.Item(i).projection.centerLon
                        lRow.Item("CenterLat") = Cartography.App.gProjectionPresets.projectionPresetCollection.Item(i).projection.centerLat
                        lRow.Item("ScaleX") = Cartography.App.gProjectionPresets.projectionPresetCollection.Item(i).projection.scaleX
                        lRow.Item("ScaleY") = Cartography.App.gProjectionPresets.projectionPresetCollection.Item(i).projection.scaleY
                        lRow.Item("CenterLineAzimuth") = Cartography.App.gProjectionPresets.projectionPresetCollection.Item(i).projection.centerLineAzimuth
                        lRow.Item("CenterLineBearing") = Cartography.App.gProjectionPresets.projectionPresetCollection.Item(i).projection.centerLineBearing
                        lRow.Item("FirstStdLat") = Cartography.App.gProjectionPresets.projectionPresetCollection.Item(i).projection.firstStdLat
                        lRow.Item("SecondStdLat") = Cartography.App.gProjectionPresets.projectionPresetCollection.Item(i).projection.secondStdLat
                        lRow.Item("Deprecated") = Cartography.App.gProjectionPresets.projectionPresetCollection.Item(i).deprecated
                        lRow.Item("NameECW") = Cartography.App.gProjectionPresets.projectionPresetCollection.Item(i).nameECW
                        Dataset1.ProjectionPresets.Rows.Add(lRow)
                    End If
                Next
            End If
            Dataset1.ProjectionPresets.EndLoadData()
            Dataset1.EnforceConstraints = True
            ' AcceptChanges leaves every loaded row Unchanged, since the table is used only for
            ' display.
            Dataset1.ProjectionPresets.AcceptChanges()

            ' Riabilita combo
            cboProjectionPreset.DataSource = ProjectionPresetsBindingSource
        Catch ex As Exception
            FatalError(New ErrorMessage(ex))
            End
        Finally
            Me.Cursor = Cursors.Default
        End Try
    End Sub

    ''' <summary>
    ''' Builds the caption/field pairs for the column combo; each Field value must be an exact
    ''' column name in ProjectionPresets, because the filter expression uses it directly.
    ''' </summary>
    Private Sub CaricaColumns()
        Try
            Dim lTable As New DataTable
            lTable.Columns.Add("Caption", GetType(String))
            lTable.Columns.Add("Field", GetType(String))
            Dim lRow As DataRow = lTable.NewRow
            lRow.Item("Caption") = My.Resources.Messages.ProjPreName
            lRow.Item("Field") = "Name"
            lTable.Rows.Add(lRow)
            lRow = lTable.NewRow
            lRow.Item("Caption") = My.Resources.Messages.ProjPreEPSG
            lRow.Item("Field") = "IdProjectionPreset"
            lTable.Rows.Add(lRow)
            lRow = lTable.NewRow
            lRow.Item("Caption") = My.Resources.Messages.ProjPreArea
            lRow.Item("Field") = "Area"
            lTable.Rows.Add(lRow)
            lRow = lTable.NewRow
            lRow.Item("Caption") = My.Resources.Messages.ProjPreDatum
            lRow.Item("Field") = "Datum"
            lTable.Rows.Add(lRow)
            lRow = lTable.NewRow
            lRow.Item("Caption") = My.Resources.Messages.ProjPreProjection
            lRow.Item("Field") = "ProjectionName"
            lTable.Rows.Add(lRow)
            cboColumn.DataSource = lTable
            cboColumn.DisplayMember = "Caption"
            cboColumn.ValueMember = "Field"
            ' Index 0 is selected first, and then the Area caption is set as the text, so the list
            ' starts on Area. Each change runs cboColumn_SelectedValueChanged, which does nothing
            ' more than clear the filter while the filter box is empty.
            cboColumn.SelectedIndex = 0
            cboColumn.Text = My.Resources.Messages.ProjPreArea
        Catch ex As Exception
            FatalError(New ErrorMessage(ex))
            End
        End Try
    End Sub
End Class
