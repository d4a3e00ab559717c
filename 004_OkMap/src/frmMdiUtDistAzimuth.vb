' Computes the geodesic distance and azimuth between two points entered in two coordinate
' controls, and the reverse case: the destination point from a start point, an azimuth and a
' distance. Load resolves the working datum and projection preset into mDatumFromTo and
' mProjectionPresetFromTo and configures both controls identically, and both compute buttons then
' read those two fields. The projection button runs a three-step wizard that exchanges data
' through the App.gTmp globals, and on confirmation it replaces the working fields and reconverts
' both controls. Any exception in a handler is reported through App.FatalError and then ends the
' whole application.
Imports Cartography

Friend Class frmMdiUtDistAzimuth
    ''' <summary>
    ''' Input values the caller may set before the form loads; Nothing selects the defaults. Load
    ''' reads them and nothing else does.
    ''' </summary>
    Friend mDatum As XsdDatums.datumType
    Friend mProjectionPreset As XsdMap.projectionPresetType
    ''' <summary>
    ''' Working datum and preset used by every computation and by both controls; only Load and a
    ''' confirmed wizard assign them.
    ''' </summary>
    Friend mDatumFromTo As XsdDatums.datumType
    Friend mProjectionPresetFromTo As XsdMap.projectionPresetType

    Sub New()

        ' Chiamata richiesta da Progettazione Windows Form.
        InitializeComponent()

        WinForm.FunctionsResolution.ResizeFormResolution(Me, 100)
        WinForm.FunctionsTheme.LoadTheme(Me, App.gPreferences.general.theme)

        ' Aggiungere le eventuali istruzioni di inizializzazione dopo la chiamata a InitializeComponent().

    End Sub

    Private Sub frmMdiUtDistAzimuth_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        Try
            'carica layout
            FunctionsFrm.LoadLayout(Me, "")

            ' Without a supplied datum, the datum with id 6326 is looked up in the global datum
            ' list; a supplied datum goes through Functions.ObjectCopy rather than being assigned
            ' directly.
            If IsNothing(mDatum) Then
                mDatumFromTo = Cartography.FunctionsXml.GetDatumById(Cartography.App.gDatums, 6326)
            Else
                mDatumFromTo = Functions.ObjectCopy(mDatum)
            End If
            If IsNothing(mProjectionPreset) Then
                mProjectionPresetFromTo = Cartography.FunctionsMap.SetProjectionPresetDefault()
            Else
                mProjectionPresetFromTo = Functions.ObjectCopy(mProjectionPreset)
            End If

            ' The labels are filled only after both working fields have been resolved, because
            ' either branch above may supply the value.
            lblProjection.Text = mProjectionPresetFromTo.name
            lblDatum.Text = mDatumFromTo.name

            ' These unit nicknames describe the same units that App.gDistanceScale and
            ' App.gCourseScale convert to in the compute handlers.
            lblDistanceUM.Text = App.gDistanceNick
            lblAzimuthUM.Text = App.gCourseNick

            ' Both controls use the working datum for their reference and metric datums and share
            ' one projection, so the From and To points are always read in the same system; both
            ' also send their context menu events to the same pair of handlers.
            With Me.cntCoordinateFrom
                .TabSelected = App.gPreferences.general.defBoxCoordTab
                .DefNorthSouth = App.gPreferences.general.defNorthSouth
                .DefEastWest = App.gPreferences.general.defEastWest
                .OnlyRead = False
                .Theme = App.gPreferences.general.theme

                .DatumRif = mDatumFromTo
                .DatumMet = mDatumFromTo
                .ProjectionMet = mProjectionPresetFromTo.projection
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

            ' Same settings as the From control; if only one were changed, the two points would be
            ' interpreted in different systems.
            With Me.cntCoordinateTo
                .TabSelected = App.gPreferences.general.defBoxCoordTab
                .DefNorthSouth = App.gPreferences.general.defNorthSouth
                .DefEastWest = App.gPreferences.general.defEastWest
                .OnlyRead = False
                .Theme = App.gPreferences.general.theme

                .DatumRif = mDatumFromTo
                .DatumMet = mDatumFromTo
                .ProjectionMet = mProjectionPresetFromTo.projection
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
            ' End after reporting terminates the process, not just this form.
            App.FatalError(New WinForm.ErrorMessage(ex))
            End
        End Try

    End Sub

    ''' <summary>
    ''' Uses the same empty key as LoadLayout in Load, so the saved position and size come back on
    ''' the next open.
    ''' </summary>
    Private Sub frmMdiUtDistAzimuth_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles MyBase.Closing
        Try
            'salva posizione e dimensione
            FunctionsFrm.SaveLayout(Me, "")
        Catch ex As Exception
            App.FatalError(New WinForm.ErrorMessage(ex))
            End
        End Try
    End Sub

    Private Sub cmdClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdClose.Click

        Try
            Me.Close()
        Catch ex As Exception
            App.FatalError(New WinForm.ErrorMessage(ex))
            End
        End Try

    End Sub

    Private Sub cmdComputeDA_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdComputeDA.Click

        Try

            ' Field validation uses the tab each control currently shows; the From point is
            ' checked before the To point, so only the first failing control gets focus.
            If cntCoordinateFrom.ValidateFields(cntCoordinateFrom.TabSelected) = False Then
                cntCoordinateFrom.Focus()
                Exit Sub
            End If
            If cntCoordinateTo.ValidateFields(cntCoordinateTo.TabSelected) = False Then
                cntCoordinateTo.Focus()
                Exit Sub
            End If

            ' Double.MinValue means no coordinate has been entered. Or evaluates both sides, which
            ' is harmless for these two property reads.
            If cntCoordinateFrom.LongitudeRad = Double.MinValue Or cntCoordinateFrom.LatitudeRad = Double.MinValue Then
                cntCoordinateFrom.Focus()
                MessageBox.Show(My.Resources.Messages.Required, Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Hand)
                Exit Sub
            End If
            If cntCoordinateTo.LongitudeRad = Double.MinValue Or cntCoordinateTo.LatitudeRad = Double.MinValue Then
                cntCoordinateTo.Focus()
                MessageBox.Show(My.Resources.Messages.Required, Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Hand)
                Exit Sub
            End If

            Dim coordFrom As GeoCoordRad
            Dim coordTo As GeoCoordRad
            ' Height is fixed at 0; only longitude and latitude reach the computation.
            coordFrom = New GeoCoordRad(cntCoordinateFrom.LongitudeRad, cntCoordinateFrom.LatitudeRad, 0)
            coordTo = New GeoCoordRad(cntCoordinateTo.LongitudeRad, cntCoordinateTo.LatitudeRad, 0)

            ' Results are divided by the display scales; for example, an internal distance of
            ' 12345 with a scale of 1000 is shown as 12.345. The Double is converted to text
            ' implicitly, using the current culture.
            txtDistance.Text = Functions.OrthodromicDistance(coordFrom, coordTo, mDatumFromTo) / App.gDistanceScale
            txtAzimuth.Text = Functions.ComputeAzimuth(coordFrom, coordTo, mDatumFromTo) / App.gCourseScale

        Catch ex As Exception
            App.FatalError(New WinForm.ErrorMessage(ex))
            End
        End Try

    End Sub

    Private Sub cmdComputeDest_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdComputeDest.Click

        Try

            ' Only the From point is validated because the To control is the output of this
            ' computation.
            If cntCoordinateFrom.ValidateFields(cntCoordinateFrom.TabSelected) = False Then
                cntCoordinateFrom.Focus()
                Exit Sub
            End If

            If cntCoordinateFrom.LongitudeRad = Double.MinValue Or cntCoordinateFrom.LatitudeRad = Double.MinValue Then
                cntCoordinateFrom.Focus()
                MessageBox.Show(My.Resources.Messages.Required, Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Hand)
                Exit Sub
            End If

            Dim coordFrom As GeoCoordRad
            Dim coordTo As GeoCoordRad
            coordFrom = New GeoCoordRad(cntCoordinateFrom.LongitudeRad, cntCoordinateFrom.LatitudeRad, 0)

            ' IsNumeric is checked before CDbl so that non-numeric text produces a message instead
            ' of a conversion exception; both are culture-dependent.
            If IsNumeric(txtDistance.Text) = False Then
                txtDistance.Focus()
                MessageBox.Show(My.Resources.Messages.MustNumeric, Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Hand)
                Exit Sub
            End If
            If IsNumeric(txtAzimuth.Text) = False Then
                txtAzimuth.Focus()
                MessageBox.Show(My.Resources.Messages.MustNumeric, Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Hand)
                Exit Sub
            End If
            ' Display values are multiplied by the same scales that cmdComputeDA_Click divides by,
            ' so a distance and azimuth computed there feed straight back in. Azimuth is passed
            ' before distance.
            coordTo = Functions.ComputeDestination(coordFrom, CDbl(txtAzimuth.Text) * App.gCourseScale, CDbl(txtDistance.Text) * App.gDistanceScale, mDatumFromTo)
            cntCoordinateTo.LongitudeRad = coordTo.Longitude
            cntCoordinateTo.LatitudeRad = coordTo.Latitude
            ' After the radian values are written, the control is asked to refresh its other
            ' representations, here with a fixed argument rather than its selected tab.
            cntCoordinateTo.PerformConversions(3)

        Catch ex As Exception
            App.FatalError(New WinForm.ErrorMessage(ex))
            End
        End Try

    End Sub

    Private Sub cmdSelProjection_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSelProjection.Click

        Try
            ' Three wizard steps with indices 0 to 2: preset, datum, projection.
            Dim frmWizard(2) As Form
            frmWizard(0) = New frmSelectProjectionPreset
            frmWizard(1) = New frmSelectDatum
            frmWizard(2) = New frmSelectProjection

            'salva valori nelle variabili comuni
            App.gTmpProjectionPreset = mProjectionPresetFromTo
            App.gTmpDatum = mDatumFromTo

            ' Fallbacks if the working fields are Nothing: the default preset and the standard
            ' datum.
            If IsNothing(App.gTmpProjectionPreset) Then
                'valori default della Projection
                App.gTmpProjectionPreset = Cartography.FunctionsMap.SetProjectionPresetDefault()
            End If
            If IsNothing(App.gTmpDatum) Then
                App.gTmpDatum = Functions.ObjectCopy(App.gStdDatum)
            End If

            'istanzia e atcendono i tasti sui Form Wizard
            Dim lngI As Integer = 0
            ' Each pass resets the operation to Cancel, so closing a step without choosing leaves
            ' the loop. gTmpFirst and gTmpLast receive Boolean comparisons; for example, lngI = 1
            ' sets both to False, and lngI = 2 sets only gTmpLast to True. PreviousStep and
            ' NextStep move the index, and any other result, such as Confirm or Cancel, ends the
            ' loop.
            Do
                App.gTmpOperation = App.eOperation.Cancel
                App.gTmpFirst = lngI = LBound(frmWizard)
                App.gTmpLast = lngI = UBound(frmWizard)
                App.gTmpCancel = True
                App.gTmpEnd = True
                frmWizard(lngI).ShowDialog()

                Select Case App.gTmpOperation
                    Case App.eOperation.PreviousStep
                        lngI = lngI - 1
                    Case App.eOperation.NextStep
                        lngI = lngI + 1
                    Case Else
                        Exit Do
                End Select
            Loop

            ' All three forms are disposed, including any step that was never shown.
            For Each frm As Form In frmWizard
                frm.Dispose()
            Next

            ' Only Confirm applies the wizard's result; on Cancel the working fields stay
            ' unchanged even though the App.gTmp globals still hold the wizard's values.
            If App.gTmpOperation = App.eOperation.Confirm Then
                'salva valori nelle variabili standard
                mProjectionPresetFromTo = App.gTmpProjectionPreset
                mDatumFromTo = App.gTmpDatum

                lblProjection.Text = mProjectionPresetFromTo.name
                lblDatum.Text = mDatumFromTo.name

                ' Each control is given the new datum and projection and then reconverted on its
                ' current tab, so the values it shows are recomputed in the new system.
                With Me.cntCoordinateFrom
                    .DatumRif = mDatumFromTo
                    .DatumMet = mDatumFromTo

                    .ProjectionMet = mProjectionPresetFromTo.projection

                    .PerformConversions(.TabSelected)
                End With

                With Me.cntCoordinateTo
                    .DatumRif = mDatumFromTo
                    .DatumMet = mDatumFromTo

                    .ProjectionMet = mProjectionPresetFromTo.projection

                    .PerformConversions(.TabSelected)
                End With
            End If

        Catch ex As Exception
            App.FatalError(New WinForm.ErrorMessage(ex))
            End
        End Try

    End Sub

End Class
