' A two-pane coordinate converter: one Coordinate box holds a point in a "From" datum and
' projection preset, the other holds the result in a "To" datum and preset. Load seeds both sides
' from mDatum and mProjectionPreset, or from defaults, and sets up both boxes from the user
' preferences. Each convert button reads radians from one box, runs ConvDatum between the two
' datums and writes the result's radians into the other box. The selection buttons run a
' three-dialog wizard that passes values through the App.gTmp globals, and only a Confirm result
' changes that side. In batch mode the forward button sends a chosen input and output file to
' ConvertFile, which drives the same two boxes once per line.
Imports Cartography

Imports Cartography.FunctionsCoord

Imports WinForm

Imports System.ComponentModel

Friend Class frmMdiUtCoordConv

#Region "Dichiarazioni"

    ''' <summary>
    ''' The caller sets these before the form loads; Load reads them only to seed both sides, so
    ''' changing them later has no effect on the form.
    ''' </summary>
    Friend mDatum As XsdDatums.datumType
    Friend mProjectionPreset As XsdMap.projectionPresetType

    ''' <summary>
    ''' Current From side: the source datum of forward conversions and the target of backward ones,
    ''' replaced only by a confirmed wizard run.
    ''' </summary>
    Friend mDatumFrom As XsdDatums.datumType
    Friend mProjectionPresetFrom As XsdMap.projectionPresetType

    ''' <summary>
    ''' Current To side, used the same way as the From pair with the roles swapped.
    ''' </summary>
    Friend mDatumTo As XsdDatums.datumType
    Friend mProjectionPresetTo As XsdMap.projectionPresetType

    ''' <summary>Batch conversions (ribbon): Convert to converts a text file of points instead of the From box.</summary>
    Friend mBatch As Boolean

#End Region

    ''' <summary>
    ''' The resize and theme calls come after InitializeComponent so that the controls they act on
    ''' already exist.
    ''' </summary>
    Public Sub New()

        ' Chiamata richiesta da Progettazione Windows Form.
        InitializeComponent()

        WinForm.FunctionsResolution.ResizeFormResolution(Me, 100)
        WinForm.FunctionsTheme.LoadTheme(Me, App.gPreferences.general.theme)

        ' Aggiungere le eventuali istruzioni di inizializzazione dopo la chiamata a InitializeComponent().

    End Sub

    Private Sub frmMdiUtCoordConv_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        Try

            LoadLayout(Me, "")

            'Projection and datum
            If IsNothing(mDatum) Then
                ' With no caller datum, both sides start from the datum with id 6326 in the loaded
                ' datum list.
                mDatumFrom = Cartography.FunctionsXml.GetDatumById(Cartography.App.gDatums, 6326)
                mDatumTo = Cartography.FunctionsXml.GetDatumById(Cartography.App.gDatums, 6326)
            Else
                ' With a caller datum, each side is set from its own ObjectCopy call on it.
                mDatumFrom = Cartography.Functions.ObjectCopy(mDatum)
                mDatumTo = Cartography.Functions.ObjectCopy(mDatum)
            End If

            ' The preset follows the same rule: the default preset when the caller gave none,
            ' otherwise an ObjectCopy of the caller's preset for each side.
            If IsNothing(mProjectionPreset) Then
                mProjectionPresetFrom = Cartography.FunctionsMap.SetProjectionPresetDefault
                mProjectionPresetTo = Cartography.FunctionsMap.SetProjectionPresetDefault
            Else
                mProjectionPresetFrom = Cartography.Functions.ObjectCopy(mProjectionPreset)
                mProjectionPresetTo = Cartography.Functions.ObjectCopy(mProjectionPreset)
            End If

            ' The labels show the side settings by name; the wizard handlers refresh them after a
            ' confirmed change.
            lblProjectionFrom.Text = mProjectionPresetFrom.name
            lblDatumFrom.Text = mDatumFrom.name

            lblProjectionTo.Text = mProjectionPresetTo.name
            lblDatumTo.Text = mDatumTo.name

            'Coordinate From
            With cntCoordinateFrom

                ' The starting tab, hemisphere defaults, decimal counts and proxy settings come
                ' from the global preferences, the same for both boxes.
                .TabSelected = App.gPreferences.general.defBoxCoordTab
                .DefNorthSouth = App.gPreferences.general.defNorthSouth
                .DefEastWest = App.gPreferences.general.defEastWest

                .OnlyRead = False
                .Theme = App.gPreferences.general.theme

                ' The box gets the side's datum as both DatumRif and DatumMet, and the preset's
                ' projection; the wizard handler reassigns the same three so the box and the
                ' form's fields stay in step.
                .DatumRif = mDatumFrom
                .DatumMet = mDatumFrom
                .ProjectionMet = mProjectionPresetFrom.projection

                .MetricAdvise = My.Resources.Messages.MetricCoordNotAvailable

                .DecimalDeg = App.gPreferences.general.viewDecimalDeg
                .DecimalMin = App.gPreferences.general.viewDecimalMin
                .DecimalSec = App.gPreferences.general.viewDecimalSec
                .DecimalMet = App.gPreferences.general.viewDecimalMet
                .DecimalRad = App.gPreferences.general.viewDecimalRad
                .ProxyHost = App.gPreferences.proxy.host
                .ProxyPort = App.gPreferences.proxy.port
                .ProxyUserName = App.gPreferences.proxy.userName
                .ProxyPassword = App.gPreferences.proxy.password

                .DatumStd = App.gStdDatum

                ' Both boxes are wired to the same two context-menu handlers, once for each load
                ' of the form.
                AddHandler .ContextMenuStripOpening, AddressOf cntCoordinate_ContextMenuStripOpening
                AddHandler .ContextMenuStripItemClicked, AddressOf cntCoordinate_ContextMenuStripItemClicked

            End With

            'Coordinate To
            With cntCoordinateTo

                ' The To box gets the same setup as the From box, except that its datum and
                ' projection come from the To side.
                .TabSelected = App.gPreferences.general.defBoxCoordTab
                .DefNorthSouth = App.gPreferences.general.defNorthSouth
                .DefEastWest = App.gPreferences.general.defEastWest

                .OnlyRead = False
                .Theme = App.gPreferences.general.theme

                .DatumRif = mDatumTo
                .DatumMet = mDatumTo
                .ProjectionMet = mProjectionPresetTo.projection

                .MetricAdvise = My.Resources.Messages.MetricCoordNotAvailable

                .DecimalDeg = App.gPreferences.general.viewDecimalDeg
                .DecimalMin = App.gPreferences.general.viewDecimalMin
                .DecimalSec = App.gPreferences.general.viewDecimalSec
                .DecimalMet = App.gPreferences.general.viewDecimalMet
                .DecimalRad = App.gPreferences.general.viewDecimalRad
                .ProxyHost = App.gPreferences.proxy.host
                .ProxyPort = App.gPreferences.proxy.port
                .ProxyUserName = App.gPreferences.proxy.userName
                .ProxyPassword = App.gPreferences.proxy.password

                .DatumStd = App.gStdDatum

                AddHandler .ContextMenuStripOpening, AddressOf cntCoordinate_ContextMenuStripOpening
                AddHandler .ContextMenuStripItemClicked, AddressOf cntCoordinate_ContextMenuStripItemClicked

            End With

        Catch ex As Exception
            ' A failure is reported through FatalError and the End statement then stops the whole
            ' application; every handler in the class follows this pattern.
            App.FatalError(New ErrorMessage(ex))
            End
        End Try

    End Sub

    Private Sub frmMdiUtCoordConv_Closing(sender As Object, e As CancelEventArgs) Handles MyBase.Closing

        Try

            ' Uses the same empty key as LoadLayout in Load, so the layout saved here is the one
            ' restored the next time the form opens.
            SaveLayout(Me, "")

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

    Private Sub cmdConvertTo_Click(sender As Object, e As EventArgs) Handles cmdConvertTo.Click

        Try

            ' In batch mode the From box is not validated. The open dialog comes first, and
            ' AndAlso keeps the save dialog from showing if it is cancelled; cancelling either
            ' dialog skips the conversion.
            If mBatch Then
                Using lOpen As New OpenFileDialog, lSave As New SaveFileDialog
                    If lOpen.ShowDialog() = DialogResult.OK AndAlso lSave.ShowDialog() = DialogResult.OK Then ConvertFile(lOpen.FileName, lSave.FileName)
                End Using
                Exit Sub
            End If

            'Validate Values
            If Not cntCoordinateFrom.ValidateFields(cntCoordinateFrom.TabSelected) Then
                ' ValidateFields checks only the fields of the selected tab; on failure the box
                ' takes focus and no message is shown here.
                cntCoordinateFrom.Focus()
                Exit Sub
            End If

            ' Double.MinValue in either radian value counts as an empty coordinate and brings up
            ' the Required message.
            If cntCoordinateFrom.LongitudeRad = Double.MinValue Or cntCoordinateFrom.LatitudeRad = Double.MinValue Then
                cntCoordinateFrom.Focus()
                MessageBox.Show(My.Resources.Messages.Required, Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
                Exit Sub
            End If

            'Calcola datum
            Dim newPoint As Cartography.FunctionsCoord.GeoCoordRad = Cartography.Functions.ConvDatum(New GeoCoordRad(cntCoordinateFrom.LongitudeRad, cntCoordinateFrom.LatitudeRad, 0), mDatumFrom, mDatumTo)

            ' The datum shift works on geographic radians with a height of 0. Only longitude and
            ' latitude go into the To box, and then PerformConversions(3) is called, the same
            ' literal used on every path that writes radians into a box.
            cntCoordinateTo.LongitudeRad = newPoint.Longitude
            cntCoordinateTo.LatitudeRad = newPoint.Latitude
            cntCoordinateTo.PerformConversions(3)

        Catch ex As Exception
            App.FatalError(New ErrorMessage(ex))
            End
        End Try

    End Sub

    ''' <summary>
    ''' Converts a text file of points, one a line, from the From box's system to the To box's: the
    ''' line's fields (separated by spaces or tabs) fill the fields of the From box's tab in reading
    ''' order, and the fields of the To box's tab, joined by a tab, make the output line. A line that
    ''' can't be converted is written empty.
    ''' </summary>
    Friend Sub ConvertFile(ByVal inputFile As String, ByVal outputFile As String)
        ' Finds the first control named TabControl1 anywhere in the box, takes the TextBox and
        ' ComboBox controls placed directly on its selected tab, and sorts them top to bottom and
        ' then left to right. If no such control exists, the index (0) throws; on the From box
        ' that call is outside the inner Try, so the error reaches the caller's handler.
        Dim lFields = Function(box As Coordinate) CType(box.Controls.Find("TabControl1", True)(0), TabControl).SelectedTab.Controls.Cast(Of Control)().Where(Function(c) TypeOf c Is TextBox OrElse TypeOf c Is ComboBox).OrderBy(Function(c) c.Top).ThenBy(Function(c) c.Left).ToList()
        Dim lLines As New List(Of String)
        ' The input is read whole and the output lines are collected in the same order, so output
        ' line n always belongs to input line n, blank lines included.
        For Each lLine As String In IO.File.ReadAllLines(inputFile)
            ' Runs of spaces and tabs count as one separator; for example "45.5   9.2" gives the
            ' values 45.5 and 9.2.
            Dim lValues() As String = lLine.Split({" "c, ControlChars.Tab}, StringSplitOptions.RemoveEmptyEntries)
            Dim lFrom = lFields(cntCoordinateFrom)
            For i As Integer = 0 To lFrom.Count - 1
                ' With the two values above and three fields on the tab, the first two fields get
                ' them and the third is cleared. Values beyond the last field are dropped.
                lFrom(i).Text = If(i < lValues.Length, lValues(i), "")
            Next
            Try
                ' Any exception from the text parsing through to the To box's output turns only
                ' this line into an empty output line; the rest of the file is still converted.
                cntCoordinateFrom.PerformConversions(cntCoordinateFrom.TabSelected)
                Dim newPoint As GeoCoordRad = Cartography.Functions.ConvDatum(New GeoCoordRad(cntCoordinateFrom.LongitudeRad, cntCoordinateFrom.LatitudeRad, 0), mDatumFrom, mDatumTo)
                cntCoordinateTo.LongitudeRad = newPoint.Longitude
                cntCoordinateTo.LatitudeRad = newPoint.Latitude
                cntCoordinateTo.PerformConversions(3)
                ' The output takes the fields of whatever tab is selected on the To box, joined by
                ' tabs, so that tab's choice sets the output format.
                lLines.Add(String.Join(ControlChars.Tab, lFields(cntCoordinateTo).Select(Function(c) c.Text)))
            Catch ex As Exception
                lLines.Add("")
            End Try
        Next
        ' The whole output is written at the end, replacing any existing file of that name.
        IO.File.WriteAllLines(outputFile, lLines)
    End Sub

    ''' <summary>
    ''' Backward conversion: the same checks and steps as the forward button, run from the To box
    ''' into the From box with the datums swapped. It has no batch branch.
    ''' </summary>
    Private Sub cmdConvertFrom_Click(sender As Object, e As EventArgs) Handles cmdConvertFrom.Click

        Try

            'Validate Values
            If Not cntCoordinateTo.ValidateFields(cntCoordinateTo.TabSelected) Then
                cntCoordinateTo.Focus()
                Exit Sub
            End If

            If cntCoordinateTo.LongitudeRad = Double.MinValue Or cntCoordinateTo.LatitudeRad = Double.MinValue Then
                cntCoordinateTo.Focus()
                MessageBox.Show(My.Resources.Messages.Required, Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
                Exit Sub
            End If

            'Calcola datum
            Dim newPoint As Cartography.FunctionsCoord.GeoCoordRad = Cartography.Functions.ConvDatum(New GeoCoordRad(cntCoordinateTo.LongitudeRad, cntCoordinateTo.LatitudeRad, 0), mDatumTo, mDatumFrom)

            ' As in the forward button, only the radians are set before PerformConversions(3)
            ' fills in the From box's other fields.
            cntCoordinateFrom.LongitudeRad = newPoint.Longitude
            cntCoordinateFrom.LatitudeRad = newPoint.Latitude
            cntCoordinateFrom.PerformConversions(3)

        Catch ex As Exception
            App.FatalError(New ErrorMessage(ex))
            End
        End Try

    End Sub

    ''' <summary>
    ''' A three-step wizard (preset, datum, projection) for the From side; the dialogs read and
    ''' write their values through the App.gTmp globals.
    ''' </summary>
    Private Sub cmdSelProjectionFrom_Click(sender As Object, e As EventArgs) Handles cmdSelProjectionFrom.Click

        Try

            Dim winFrm(2) As Form

            winFrm(0) = New frmSelectProjectionPreset
            winFrm(1) = New frmSelectDatum
            winFrm(2) = New frmSelectProjection
            ' The globals start from the current From values, or from the default preset and the
            ' standard datum when those are Nothing.
            App.gTmpProjectionPreset = mProjectionPresetFrom
            App.gTmpDatum = mDatumFrom

            If IsNothing(App.gTmpProjectionPreset) Then App.gTmpProjectionPreset = Cartography.FunctionsMap.SetProjectionPresetDefault
            If IsNothing(App.gTmpDatum) Then App.gTmpDatum = Cartography.Functions.ObjectCopy(App.gStdDatum)

            ' Before each dialog the operation is reset to Cancel and the First and Last flags are
            ' set from the index. PreviousStep and NextStep move the index; anything else ends the
            ' loop. For example, Next, Next and then Confirm visits 0, 1 and 2 and leaves with
            ' Confirm.
            Dim i As Integer = 0
            Do
                App.gTmpOperation = App.eOperation.Cancel
                App.gTmpFirst = (i = LBound(winFrm))
                App.gTmpLast = (i = UBound(winFrm))
                App.gTmpCancel = True
                App.gTmpEnd = True
                winFrm(i).ShowDialog()
                Select Case App.gTmpOperation
                    Case App.eOperation.PreviousStep
                        i = i - 1
                    Case App.eOperation.NextStep
                        i = i + 1
                    Case Else
                        Exit Do
                End Select
            Loop
            ' All three dialogs are disposed, including any the user never reached.
            For Each frm As Form In winFrm
                frm.Dispose()
            Next


            ' Only Confirm applies the result; the side takes the objects the dialogs left in the
            ' globals.
            If App.gTmpOperation = App.eOperation.Confirm Then

                mProjectionPresetFrom = App.gTmpProjectionPreset
                mDatumFrom = App.gTmpDatum

                lblProjectionFrom.Text = mProjectionPresetFrom.name
                lblDatumFrom.Text = mDatumFrom.name

                cntCoordinateFrom.DatumRif = mDatumFrom
                cntCoordinateFrom.DatumMet = mDatumFrom
                cntCoordinateFrom.ProjectionMet = mProjectionPresetFrom.projection

                ' Runs the conversions again on the selected tab so the shown values follow the
                ' new datum and projection.
                cntCoordinateFrom.PerformConversions(cntCoordinateFrom.TabSelected)

            End If

        Catch ex As Exception
            App.FatalError(New ErrorMessage(ex))
            End
        End Try

    End Sub

    ''' <summary>
    ''' The same wizard for the To side, writing its result only into the To fields, labels and box.
    ''' </summary>
    Private Sub cmdSelProjectionTo_Click(sender As Object, e As EventArgs) Handles cmdSelProjectionTo.Click

        Try

            Dim winFrm(2) As Form

            winFrm(0) = New frmSelectProjectionPreset
            winFrm(1) = New frmSelectDatum
            winFrm(2) = New frmSelectProjection
            App.gTmpProjectionPreset = mProjectionPresetTo
            App.gTmpDatum = mDatumTo

            If IsNothing(App.gTmpProjectionPreset) Then App.gTmpProjectionPreset = Cartography.FunctionsMap.SetProjectionPresetDefault
            If IsNothing(App.gTmpDatum) Then App.gTmpDatum = Cartography.Functions.ObjectCopy(App.gStdDatum)

            Dim i As Integer = 0
            Do
                App.gTmpOperation = App.eOperation.Cancel
                App.gTmpFirst = (i = LBound(winFrm))
                App.gTmpLast = (i = UBound(winFrm))
                App.gTmpCancel = True
                App.gTmpEnd = True
                winFrm(i).ShowDialog()
                Select Case App.gTmpOperation
                    Case App.eOperation.PreviousStep
                        i = i - 1
                    Case App.eOperation.NextStep
                        i = i + 1
                    Case Else
                        Exit Do
                End Select
            Loop
            For Each frm As Form In winFrm
                frm.Dispose()
            Next


            ' As on the From side, a result other than Confirm leaves the To side unchanged.
            If App.gTmpOperation = App.eOperation.Confirm Then

                mProjectionPresetTo = App.gTmpProjectionPreset
                mDatumTo = App.gTmpDatum

                lblProjectionTo.Text = mProjectionPresetTo.name
                lblDatumTo.Text = mDatumTo.name

                cntCoordinateTo.DatumRif = mDatumTo
                cntCoordinateTo.DatumMet = mDatumTo
                cntCoordinateTo.ProjectionMet = mProjectionPresetTo.projection

                cntCoordinateTo.PerformConversions(cntCoordinateTo.TabSelected)

            End If

        Catch ex As Exception
            App.FatalError(New ErrorMessage(ex))
            End
        End Try

    End Sub

End Class
