' Dialog that takes a list of tracks, builds a modified copy of each, and leaves the results in
' mTrkOutput for the caller to read. On Compute, each track gets a name prefix, an optional line
' color and an activity tag. Depending on the selected option button, it then goes in a fixed
' order through DEM altitude lookup, time assignment from a start time (and optionally an end
' time), and fixed altitude or minute offsets. Times come from the great-circle length and slope
' of each leg and a speed from ToblerSpeed for the chosen activity. Every handler reports an
' exception through FatalError and then stops the program with End.
Imports System.ComponentModel
Imports WeifenLuo.WinFormsUI.Docking
Imports WinForm
Imports Cartography
Imports Cartography.Functions
Imports Cartography.XsdGpx
Imports Cartography.XsdGpxOkmap
Imports Cartography.XsdGpxStyle
Imports Cartography.FunctionsCoord
Imports Cartography.FunctionsEle
Imports Cartography.FunctionsStats

Friend Class frmMdiUtTrackAltitudesTimes
    Inherits DockContent

#Region "Fields"

    ''' <summary>
    ''' Tracks to process. The caller must set this before the form loads, because Load reads Count
    ''' and each track's extensions.
    ''' </summary>
    Friend mTrkInput As List(Of trkType)
    ''' <summary>
    ''' Result list, rebuilt from scratch on every Compute. Cancel sets it to Nothing, while OK
    ''' keeps whatever the last Compute produced (still Nothing if Compute was never run).
    ''' </summary>
    Friend mTrkOutput As List(Of trkType)

#End Region

#Region "Form"

    Public Sub New()

        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        FunctionsResolution.ResizeFormResolution(Me, 100)
        FunctionsTheme.LoadTheme(Me, gPreferences.general.theme)

    End Sub

    ''' <summary>
    ''' Sets up units, defaults and the activity choice, then writes one line per input track into
    ''' txtInfo so the user sees the starting state before computing.
    ''' </summary>
    Private Sub frmMdiUtTrackAltitudesTimes_Load(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Load

        Try

            ' Layout
            LoadLayout(Me, "")

            lblFlatWalkSpeedUM.Text = gSpeedNick
            lblFlatBikeSpeedUM.Text = gSpeedNick
            lblAverageCarSpeedUM.Text = gSpeedNick

            txtTrackNamePrefix.Text = "T."

            ' ARGB -1 is opaque white. Compute treats exactly this value as "keep the track's own
            ' line color", so the label starts in that state.
            lblTrackLineColor.BackColor = Drawing.Color.FromArgb(-1)

            dtpStart.Format = Global.WinForm.DateTimePickerPlus.DateTimePickerPlusFormat.DateTimeEuro
            dtpStart.Theme = gPreferences.general.theme

            dtpEnd.Format = Global.WinForm.DateTimePickerPlus.DateTimePickerPlusFormat.DateTimeEuro
            dtpEnd.Theme = gPreferences.general.theme

            numFlatWalkSpeed.DecimalPlaces = gPreferences.speed.decimal
            numFlatBikeSpeed.DecimalPlaces = gPreferences.speed.decimal
            numAverageCarSpeed.DecimalPlaces = gPreferences.speed.decimal

            ' Reuses the restore handler to load the speed boxes from preferences and set their
            ' min/max ranges.
            cmdRestoreParameters_Click(cmdRestoreParameters, New System.EventArgs)

            optComputeAltitudesTimes.Checked = True

            ' The preference activity is the first choice; a single input track that carries
            ' "bike" or "car" overrides it below. Any other value, or more than one track, keeps
            ' the preference.
            Select Case gPreferences.statistic.activity
                Case "trekking"
                    optTrekking.Checked = True
                Case "bike"
                    optBike.Checked = True
                Case "car"
                    optCar.Checked = True
            End Select

            If mTrkInput.Count() = 1 Then
                If Not IsNothing(mTrkInput(0).extensions.trkoptions.activity) Then
                    Select Case mTrkInput(0).extensions.trkoptions.activity
                        Case "bike"
                            optBike.Checked = True
                        Case "car"
                            optCar.Checked = True
                    End Select
                End If
            End If

            chkEnd.Checked = False

            ' Default window of 08:00 to 12:00 today in local time. The time functions convert the
            ' start value to UTC when writing points.
            dtpStart.Value = Date.Today.AddHours(8)
            dtpEnd.Value = Date.Today.AddHours(12)

            numAdjustMeters.Value = 100
            numAdjustMinutes.Value = 60

            EnableDisableParameters()

            For Each track As trkType In mTrkInput

                ' The message puts the first count in {1} and the differences between it and the
                ' second and third counts in {2} and {3}. Compute prints the same message for the
                ' output, so the two can be compared.
                Dim result As (Integer, Integer, Integer, Integer) = GetTrackNumPointsAltitudesTimes(track)

                txtInfo.AppendText(My.Resources.Messages.AltitudesTimesTrack _
                    .Replace("{0}", track.name) _
                    .Replace("{1}", result.Item1.ToString()) _
                    .Replace("{2}", (result.Item1 - result.Item2).ToString()) _
                    .Replace("{3}", (result.Item1 - result.Item3).ToString()) + ControlChars.NewLine)

            Next

        Catch ex As Exception

            ' End terminates the whole application right after the error is reported; every
            ' handler in this form follows the same pattern.
            FatalError(New ErrorMessage(ex))

            End

        End Try

    End Sub

    ''' <summary>
    ''' Persists the dock layout under the same empty key that Load uses to read it.
    ''' </summary>
    Private Sub frmMdiUtTrackAltitudesTimes_Closing(ByVal sender As Object, ByVal e As CancelEventArgs) Handles Me.Closing

        Try

            ' Layout
            SaveLayout(Me, "")

        Catch ex As Exception

            FatalError(New ErrorMessage(ex))

            End

        End Try

    End Sub

#End Region

#Region "Functions"

    ''' <summary>
    ''' Central enable rule, re-run by every option and checkbox handler so the controls always
    ''' match the current mode.
    ''' </summary>
    Private Sub EnableDisableParameters()

        Try

            ' Activity and start time matter only in the two modes that compute times.
            gpbActivity.Enabled = (optComputeAltitudesTimes.Checked Or optComputeTimes.Checked)

            dtpStart.Enabled = (optComputeAltitudesTimes.Checked Or optComputeTimes.Checked)
            ' The end picker needs both a time mode and chkEnd, because only then does Compute
            ' call AssignTimesStartEnd.
            dtpEnd.Enabled = (optComputeAltitudesTimes.Checked Or optComputeTimes.Checked) And chkEnd.Checked

            ' Only the speed box of the selected activity is editable, since AssignTimesStart
            ' reads just that one.
            numFlatWalkSpeed.Enabled = (optComputeAltitudesTimes.Checked Or optComputeTimes.Checked) And optTrekking.Checked
            numFlatBikeSpeed.Enabled = (optComputeAltitudesTimes.Checked Or optComputeTimes.Checked) And optBike.Checked
            numAverageCarSpeed.Enabled = (optComputeAltitudesTimes.Checked Or optComputeTimes.Checked) And optCar.Checked

            numAdjustMeters.Enabled = optAdjustAltitudes.Checked
            numAdjustMinutes.Enabled = optAdjustTimes.Checked

        Catch ex As Exception

            FatalError(New ErrorMessage(ex))

            End

        End Try

    End Sub

#End Region

#Region "Control Events"

    ''' <summary>
    ''' Radio buttons raise CheckedChanged both when they are checked and when they are unchecked,
    ''' so the enable rule runs for every switch in either direction.
    ''' </summary>
    Private Sub optComputeAltitudesTimes_CheckedChanged(sender As Object, e As EventArgs) Handles optComputeAltitudesTimes.CheckedChanged

        Try

            EnableDisableParameters()

        Catch ex As Exception

            FatalError(New ErrorMessage(ex))

            End

        End Try

    End Sub

    Private Sub optComputeAltitudes_CheckedChanged(sender As Object, e As EventArgs) Handles optComputeAltitudes.CheckedChanged

        Try

            EnableDisableParameters()

        Catch ex As Exception

            FatalError(New ErrorMessage(ex))

            End

        End Try

    End Sub

    Private Sub optComputeTimes_CheckedChanged(sender As Object, e As EventArgs) Handles optComputeTimes.CheckedChanged

        Try

            EnableDisableParameters()

        Catch ex As Exception

            FatalError(New ErrorMessage(ex))

            End

        End Try

    End Sub

    Private Sub optAdjustAltitudes_CheckedChanged(sender As Object, e As EventArgs) Handles optAdjustAltitudes.CheckedChanged

        Try

            EnableDisableParameters()

        Catch ex As Exception

            FatalError(New ErrorMessage(ex))

            End

        End Try

    End Sub

    Private Sub optAdjustTimes_CheckedChanged(sender As Object, e As EventArgs) Handles optAdjustTimes.CheckedChanged

        Try

            EnableDisableParameters()

        Catch ex As Exception

            FatalError(New ErrorMessage(ex))

            End

        End Try

    End Sub

    Private Sub optTrekking_CheckedChanged(sender As Object, e As EventArgs) Handles optTrekking.CheckedChanged

        Try

            EnableDisableParameters()

        Catch ex As Exception

            FatalError(New ErrorMessage(ex))

            End

        End Try

    End Sub

    Private Sub optBike_CheckedChanged(sender As Object, e As EventArgs) Handles optBike.CheckedChanged

        Try

            EnableDisableParameters()

        Catch ex As Exception

            FatalError(New ErrorMessage(ex))

            End

        End Try

    End Sub

    Private Sub optCar_CheckedChanged(sender As Object, e As EventArgs) Handles optCar.CheckedChanged

        Try

            EnableDisableParameters()

        Catch ex As Exception

            FatalError(New ErrorMessage(ex))

            End

        End Try

    End Sub

    Private Sub chkEnd_CheckedChanged(sender As Object, e As EventArgs) Handles chkEnd.CheckedChanged

        Try

            EnableDisableParameters()

        Catch ex As Exception

            FatalError(New ErrorMessage(ex))

            End

        End Try


    End Sub

    ''' <summary>
    ''' Processes every input track independently, appends its counts to txtInfo, and collects the
    ''' results in mTrkOutput.
    ''' </summary>
    Private Sub Compute_Click(sender As Object, e As EventArgs) Handles cmdCompute.Click

        Try

            mTrkOutput = New List(Of trkType)

            txtInfo.Text = ""

            For Each track As trkType In mTrkInput

                ' The output track starts from ObjectCopy of the input. The prefix goes before the
                ' old name, and the result is cut to the configured maximum length.
                Dim tt As trkType = ObjectCopy(track)
                tt.name = TruncateTrim(txtTrackNamePrefix.Text & tt.name, gPreferences.track.nameMaxLen)

                ' A color is written only when the label is not the -1 sentinel, so the output
                ' keeps its existing line color otherwise.
                If lblTrackLineColor.BackColor.ToArgb() <> -1 Then
                    tt.extensions.line.color = ColorToRgb(lblTrackLineColor.BackColor)
                End If

                ' The activity is stored on the track only when times are computed, matching the
                ' speed model used below.
                If optComputeAltitudesTimes.Checked = True OrElse optComputeTimes.Checked = True Then
                    If optTrekking.Checked = True Then
                        tt.extensions.trkoptions.activity = "trekking"
                    ElseIf optBike.Checked = True Then
                        tt.extensions.trkoptions.activity = "bike"
                    ElseIf optCar.Checked = True Then
                        tt.extensions.trkoptions.activity = "car"
                    End If
                End If

                ' Altitudes are assigned before times because the time functions derive slope from
                ' each point's ele and peleSpecified.
                If optComputeAltitudesTimes.Checked = True Or optComputeAltitudes.Checked = True Then
                    tt = AssignAltitudes(tt)
                End If

                ' With chkEnd, leg times are stretched or shrunk to fit exactly between start and
                ' end; without it, they accumulate from the start using the typed speeds.
                If optComputeAltitudesTimes.Checked = True Or optComputeTimes.Checked = True Then
                    If chkEnd.Checked Then
                        tt = AssignTimesStartEnd(tt)
                    Else
                        tt = AssignTimesStart(tt)
                    End If
                End If

                ' The offsets run after the assignments, so they shift freshly computed values
                ' rather than being overwritten by them.
                If optAdjustAltitudes.Checked Then
                    tt = AdjustAltitudes(tt)
                End If

                If optAdjustTimes.Checked Then
                    tt = AdjustTimes(tt)
                End If

                Dim result As (Integer, Integer, Integer, Integer) = GetTrackNumPointsAltitudesTimes(tt)

                txtInfo.AppendText(My.Resources.Messages.AltitudesTimesTrack _
                    .Replace("{0}", tt.name) _
                    .Replace("{1}", result.Item1.ToString()) _
                    .Replace("{2}", (result.Item1 - result.Item2).ToString()) _
                    .Replace("{3}", (result.Item1 - result.Item3).ToString()) + ControlChars.NewLine)

                ' Only tracks that got this far are added; an exception ends the program instead
                ' of leaving a partial list.
                mTrkOutput.Add(tt)

            Next

            txtInfo.AppendText(ControlChars.NewLine & My.Resources.Messages.SuccessfullyCompleted)

        Catch ex As Exception

            FatalError(New ErrorMessage(ex))

            End

        End Try

    End Sub

    ''' <summary>
    ''' Closes without touching mTrkOutput, so the caller sees the last computed result.
    ''' </summary>
    Private Sub cmdOk_Click(sender As Object, e As EventArgs) Handles cmdOk.Click

        Try

            Me.Close()

        Catch ex As Exception

            FatalError(New ErrorMessage(ex))

            End

        End Try

    End Sub

    Private Sub cmdCancel_Click(sender As Object, e As EventArgs) Handles cmdClose.Click

        Try

            ' Nothing tells the caller that no output should be applied.
            mTrkOutput = Nothing

            Me.Close()

        Catch ex As Exception

            FatalError(New ErrorMessage(ex))

            End

        End Try

    End Sub

    Private Sub cmdCopyToClipboard_Click(sender As Object, e As EventArgs) Handles cmdCopyToClipboard.Click

        Try

            ' Clearing first leaves the clipboard empty when there is no text. The check is needed
            ' because Clipboard.SetText rejects an empty string.
            Clipboard.Clear()

            If txtInfo.Text <> "" Then
                Clipboard.SetText(txtInfo.Text)
            End If

        Catch ex As Exception

            FatalError(New ErrorMessage(ex))

            End

        End Try

    End Sub

    ''' <summary>
    ''' Sets a four-hour window from now and fixed speeds. The speeds go through the same conversion
    ''' as the preference values: the stored figure is divided by gSpeedScale and multiplied by
    ''' 1000.
    ''' </summary>
    Private Sub cmdDefaultParameters_Click(sender As Object, e As EventArgs) Handles cmdDefaultParameters.Click

        Try

            dtpStart.Value = Now
            dtpEnd.Value = Now.AddHours(4)

            numFlatWalkSpeed.Value = (4.2 / gSpeedScale) * 1000

            numFlatBikeSpeed.Value = (15 / gSpeedScale) * 1000

            numAverageCarSpeed.Value = (50 / gSpeedScale) * 1000

            numAdjustMeters.Value = 100
            numAdjustMinutes.Value = 60

        Catch ex As Exception

            FatalError(New ErrorMessage(ex))

            End

        End Try

    End Sub

    ''' <summary>
    ''' Loads the three speeds from preferences into the boxes and sets ranges that always contain
    ''' the loaded value.
    ''' </summary>
    Private Sub cmdRestoreParameters_Click(sender As Object, e As EventArgs) Handles cmdRestoreParameters.Click

        Try

            ' Opening the ranges fully first stops NumericUpDown from throwing when a stored value
            ' lies outside the previous range.
            numFlatWalkSpeed.Minimum = Decimal.MinValue
            numFlatBikeSpeed.Minimum = Decimal.MinValue
            numAverageCarSpeed.Minimum = Decimal.MinValue
            numFlatWalkSpeed.Maximum = Decimal.MaxValue
            numFlatBikeSpeed.Maximum = Decimal.MaxValue
            numAverageCarSpeed.Maximum = Decimal.MaxValue
            numFlatWalkSpeed.Value = (gPreferences.statistic.flatWalkSpeed / gSpeedScale) * 1000
            numFlatBikeSpeed.Value = (gPreferences.statistic.flatBikeSpeed / gSpeedScale) * 1000
            numAverageCarSpeed.Value = (gPreferences.statistic.averageCarSpeed / gSpeedScale) * 1000
            ' Each bound is the fixed limit widened to include the current value. For example, a
            ' stored walk value below the 1-unit floor becomes the new minimum instead of being
            ' rejected.
            numFlatWalkSpeed.Minimum = Math.Min(CDec(1 / gSpeedScale * 1000), numFlatWalkSpeed.Value)
            numFlatBikeSpeed.Minimum = Math.Min(CDec(10 / gSpeedScale * 1000), numFlatBikeSpeed.Value)
            numAverageCarSpeed.Minimum = Math.Min(CDec(10 / gSpeedScale * 1000), numAverageCarSpeed.Value)
            numFlatWalkSpeed.Maximum = Math.Max(CDec(10 / gSpeedScale * 1000), numFlatWalkSpeed.Value)
            numFlatBikeSpeed.Maximum = Math.Max(CDec(50 / gSpeedScale * 1000), numFlatBikeSpeed.Value)
            numAverageCarSpeed.Maximum = Math.Max(CDec(100 / gSpeedScale * 1000), numAverageCarSpeed.Value)

        Catch ex As Exception

            FatalError(New ErrorMessage(ex))

            End

        End Try

    End Sub

    Private Sub cmdSaveParameters_Click(sender As Object, e As EventArgs) Handles cmdSaveParameters.Click

        Try

            ' Inverse of the display conversion: value times gSpeedScale divided by 1000 gives
            ' back the stored figure. The saved values are what AssignTimesStartEnd reads.
            gPreferences.statistic.flatWalkSpeed = (numFlatWalkSpeed.Value * gSpeedScale) / 1000
            gPreferences.statistic.flatBikeSpeed = (numFlatBikeSpeed.Value * gSpeedScale) / 1000
            gPreferences.statistic.averageCarSpeed = (numAverageCarSpeed.Value * gSpeedScale) / 1000

            ' Writes the whole preferences object to defs\Preferences.xml under the user's
            ' application data folder.
            SavePreferences(gPreferences, My.Computer.FileSystem.SpecialDirectories.CurrentUserApplicationData & "\defs\Preferences.xml")

            MessageBox.Show(My.Resources.Messages.PreferencesSaved, Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Information)

        Catch ex As Exception

            FatalError(New ErrorMessage(ex))

            End

        End Try

    End Sub

    ''' <summary>
    ''' Picks a line color for the output tracks. The chosen color replaces the -1 sentinel, so
    ''' Compute will apply it.
    ''' </summary>
    Private Sub cmdTrackLineColor_Click(sender As Object, e As EventArgs) Handles cmdTrackLineColorSelect.Click

        Try

            ColorDialog1.Color = lblTrackLineColor.BackColor

            ColorDialog1.CustomColors = GetCustomColors()

            If ColorDialog1.ShowDialog() <> System.Windows.Forms.DialogResult.Cancel Then
                lblTrackLineColor.BackColor = ColorDialog1.Color
            End If

            ' Custom colors are saved even when the dialog is cancelled, so edits to the palette
            ' are kept either way.
            SaveCustomColors(ColorDialog1.CustomColors)

        Catch ex As Exception

            FatalError(New ErrorMessage(ex))

            End

        End Try

    End Sub

    ''' <summary>
    ''' Returns the label to the -1 sentinel, meaning the output tracks keep their own colors.
    ''' </summary>
    Private Sub cmdTrackLineColorReset_Click(sender As Object, e As EventArgs) Handles cmdTrackLineColorReset.Click

        Try

            lblTrackLineColor.BackColor = Drawing.Color.FromArgb(-1)

        Catch ex As Exception

            FatalError(New ErrorMessage(ex))

            End

        End Try

    End Sub

    ''' <summary>
    ''' Replaces every point's elevation with a DEM lookup at its longitude and latitude, converted
    ''' to radians with height 0. The DEM directory, manager, priority and interpolation come from
    ''' globals and preferences.
    ''' </summary>
    Private Function AssignAltitudes(ByVal trk As trkType) As trkType

        Try

            For s As Integer = 0 To trk.trksegCollection.Count - 1
                For p As Integer = 0 To trk.trksegCollection(s).trkptCollection.Count - 1

                    Dim altitude As Int16 = GetElevation(New GeoCoordRad(DegToRad(Convert.ToDouble(trk.trksegCollection(s).trkptCollection(p).lon)), DegToRad(Convert.ToDouble(trk.trksegCollection(s).trkptCollection(p).lat)), 0), gDirDem, gDemManager, gPreferences.demAv.priority, gPreferences.demAv.interpolation)

                    ' Int16.MinValue is the no-data result. Such points get ele 0 and are flagged
                    ' as having no elevation, so the slope and adjust steps ignore them.
                    If altitude = Int16.MinValue Then
                        trk.trksegCollection(s).trkptCollection(p).ele = 0
                        trk.trksegCollection(s).trkptCollection(p).peleSpecified = False
                    Else
                        trk.trksegCollection(s).trkptCollection(p).ele = CDec(altitude)
                    End If

                Next
            Next

            Return trk

        Catch ex As Exception

            FatalError(New ErrorMessage(ex))

            End

        End Try

    End Function

    ''' <summary>
    ''' Gives each point a time equal to the start time plus the sum of the leg durations before it.
    ''' Each leg duration is the leg distance divided by the speed ToblerSpeed returns for that
    ''' leg's slope.
    ''' </summary>
    Private Function AssignTimesStart(ByVal trk As trkType) As trkType

        Try

            Dim timeTotal As New TimeSpan

            For s As Integer = 0 To trk.trksegCollection.Count - 1
                For p As Integer = 0 To trk.trksegCollection(s).trkptCollection.Count - 1

                    ' The very first point of the track gets the start time; each later point is
                    ' timed from the point before it.
                    If s = 0 And p = 0 Then

                        trk.trksegCollection(s).trkptCollection(p).time = dtpStart.Value.ToUniversalTime()

                    Else

                        ' At the first point of a later segment, pp becomes 0, so the "previous"
                        ' point is the point itself. The distance is then 0, the leg adds no time,
                        ' and the point inherits the time of the previous segment's last point.
                        Dim sp As Integer = s
                        Dim pp As Integer = p - 1

                        If pp < 0 Then
                            pp -= 1
                            pp = 0
                        End If

                        ' Leg length in meters along the great circle on the GPX datum, ignoring
                        ' height.
                        Dim distance As Double = OrthodromicDistance(New GeoCoordRad(DegToRad(Convert.ToDouble(trk.trksegCollection(sp).trkptCollection(pp).lon)), DegToRad(Convert.ToDouble(trk.trksegCollection(sp).trkptCollection(pp).lat)), 0), New GeoCoordRad(DegToRad(Convert.ToDouble(trk.trksegCollection(s).trkptCollection(p).lon)), DegToRad(Convert.ToDouble(trk.trksegCollection(s).trkptCollection(p).lat)), 0), gGpxDatum)
                        Dim elevationDifference As Double

                        ' If either end lacks an elevation, the leg counts as flat.
                        If Not trk.trksegCollection(sp).trkptCollection(pp).peleSpecified Or Not trk.trksegCollection(s).trkptCollection(p).peleSpecified Then
                            elevationDifference = 0
                        Else
                            elevationDifference = Convert.ToDouble(trk.trksegCollection(s).trkptCollection(p).ele - trk.trksegCollection(sp).trkptCollection(pp).ele)
                        End If

                        ' Slope is rise over run. 0/0 from two identical positions gives NaN,
                        ' which is treated as flat.
                        Dim slope As Double = elevationDifference / distance
                        If Double.IsNaN(slope) Then
                            slope = 0
                        End If
                        Dim speedMeterSecond As Double

                        If optBike.Checked Then
                            ' The typed speed is converted to meters per second. Since the box
                            ' holds the stored figure times 1000 over gSpeedScale, this equals the
                            ' stored figure divided by 3.6; for example, 4.2 gives about 1.17 m/s.
                            speedMeterSecond = ToblerSpeed(Activity.Bike, (numFlatBikeSpeed.Value * gSpeedScale) / 3600, slope)
                        ElseIf optCar.Checked Then
                            speedMeterSecond = ToblerSpeed(Activity.Car, (numAverageCarSpeed.Value * gSpeedScale) / 3600, slope)
                        Else
                            speedMeterSecond = ToblerSpeed(Activity.Trekking, (numFlatWalkSpeed.Value * gSpeedScale) / 3600, slope)
                        End If

                        Dim timeSpan As TimeSpan
                        ' A non-positive speed contributes zero time instead of dividing by zero
                        ' or going negative.
                        If speedMeterSecond > 0 Then
                            timeSpan = TimeSpan.FromSeconds(distance / speedMeterSecond)
                        Else
                            timeSpan = TimeSpan.Zero
                        End If

                        timeTotal = timeTotal + timeSpan

                        ' For example, a 1000 m flat leg at 1.17 m/s adds about 855 s, so the
                        ' point lands about 14 minutes after the previous one.
                        trk.trksegCollection(s).trkptCollection(p).time = dtpStart.Value.ToUniversalTime() + timeTotal

                    End If

                Next
            Next

            Return trk

        Catch ex As Exception

            FatalError(New ErrorMessage(ex))

            End

        End Try

    End Function

    ''' <summary>
    ''' Computes the same per-leg durations as AssignTimesStart, then scales them so the last point
    ''' lands on the end time. Only the ratios between legs affect the result, and the flat speeds
    ''' come from the saved preferences rather than from the boxes.
    ''' </summary>
    Private Function AssignTimesStartEnd(ByVal trk As trkType) As trkType

        Try

            ' The span is taken from the local picker values; only the start is converted to UTC
            ' when times are written.
            Dim timeTotal As TimeSpan = dtpEnd.Value - dtpStart.Value
            Dim timeTotalSecond As Double = 0
            ' Holds one duration per point except the very first, in the same point order as the
            ' second pass.
            Dim timeSpanCollection As New List(Of TimeSpan)

            For s As Integer = 0 To trk.trksegCollection.Count - 1
                For p As Integer = 0 To trk.trksegCollection(s).trkptCollection.Count - 1

                    If Not (s = 0 And p = 0) Then

                        Dim sp As Integer = s
                        Dim pp As Integer = p - 1

                        If pp < 0 Then
                            pp -= 1
                            pp = 0
                        End If

                        Dim distance As Double = OrthodromicDistance(New GeoCoordRad(DegToRad(Convert.ToDouble(trk.trksegCollection(sp).trkptCollection(pp).lon)), DegToRad(Convert.ToDouble(trk.trksegCollection(sp).trkptCollection(pp).lat)), 0), New GeoCoordRad(DegToRad(Convert.ToDouble(trk.trksegCollection(s).trkptCollection(p).lon)), DegToRad(Convert.ToDouble(trk.trksegCollection(s).trkptCollection(p).lat)), 0), gGpxDatum)
                        Dim elevationDifference As Double

                        If Not trk.trksegCollection(sp).trkptCollection(pp).peleSpecified Or Not trk.trksegCollection(s).trkptCollection(p).peleSpecified Then
                            elevationDifference = 0
                        Else
                            elevationDifference = Convert.ToDouble(trk.trksegCollection(s).trkptCollection(p).ele - trk.trksegCollection(sp).trkptCollection(pp).ele)
                        End If

                        Dim slope As Double = elevationDifference / distance
                        If Double.IsNaN(slope) Then
                            slope = 0
                        End If

                        Dim speedMeterSecond As Double

                        If optBike.Checked Then
                            speedMeterSecond = ToblerSpeed(Activity.Bike, (gPreferences.statistic.flatBikeSpeed * gSpeedScale) / 3600, slope)
                        ElseIf optCar.Checked Then
                            speedMeterSecond = ToblerSpeed(Activity.Car, (gPreferences.statistic.averageCarSpeed * gSpeedScale) / 3600, slope)
                        Else
                            speedMeterSecond = ToblerSpeed(Activity.Trekking, (gPreferences.statistic.flatWalkSpeed * gSpeedScale) / 3600, slope)
                        End If

                        Dim timeSpan As TimeSpan
                        If speedMeterSecond > 0 Then
                            timeSpan = TimeSpan.FromSeconds(distance / speedMeterSecond)
                        Else
                            timeSpan = TimeSpan.Zero
                        End If
                        ' Zero-length legs still add an entry, which keeps the list aligned with
                        ' the point order.
                        timeSpanCollection.Add(timeSpan)

                        timeTotalSecond += timeSpan.TotalSeconds

                    End If

                Next
            Next

            ' Second pass: tsci counts every point, including the first, so the entry for point
            ' number tsci is at index tsci - 1.
            Dim timeSpanTotal As TimeSpan = TimeSpan.Zero
            Dim tsci As Integer = -1

            For s As Integer = 0 To trk.trksegCollection.Count - 1
                For p As Integer = 0 To trk.trksegCollection(s).trkptCollection.Count - 1

                    tsci = tsci + 1

                    If s = 0 And p = 0 Then

                        trk.trksegCollection(s).trkptCollection(p).time = dtpStart.Value.ToUniversalTime()

                    Else

                        Dim pp As Integer = p - 1

                        If pp < 0 Then
                            pp -= 1
                            pp = 0
                        End If

                        Dim time As TimeSpan = TimeSpan.Zero
                        If timeTotalSecond > 0 Then
                            ' Each leg gets its share of the window. For example, over a 4-hour
                            ' window with legs of 600 s and 1800 s (sum 2400), the legs become 1 h
                            ' and 3 h. If the sum is 0, every point keeps the start time.
                            time = TimeSpan.FromTicks(timeTotal.Ticks * (timeSpanCollection(tsci - 1).TotalSeconds / timeTotalSecond))
                        End If
                        timeSpanTotal += time

                        trk.trksegCollection(s).trkptCollection(p).time = dtpStart.Value.ToUniversalTime() + timeSpanTotal

                    End If

                Next
            Next

            Return trk

        Catch ex As Exception

            FatalError(New ErrorMessage(ex))

            End

        End Try

    End Function

    ''' <summary>
    ''' Shifts every point that has an elevation by the meter offset; points without elevation stay
    ''' unchanged and keep their unset flag.
    ''' </summary>
    Private Function AdjustAltitudes(ByVal trk As trkType) As trkType

        Try

            For s As Integer = 0 To trk.trksegCollection.Count - 1
                For p As Integer = 0 To trk.trksegCollection(s).trkptCollection.Count - 1

                    If trk.trksegCollection(s).trkptCollection(p).peleSpecified Then
                        trk.trksegCollection(s).trkptCollection(p).ele += numAdjustMeters.Value
                    End If

                Next
            Next

            Return trk

        Catch ex As Exception

            FatalError(New ErrorMessage(ex))

            End

        End Try

    End Function

    ''' <summary>
    ''' Moves every point that has a time by the minute offset, walking ptrkptCollection and
    ''' ptimeSpecified.
    ''' </summary>
    Private Function AdjustTimes(ByVal trk As trkType) As trkType

        Try

            For s As Integer = 0 To trk.trksegCollection.Count - 1
                For p As Integer = 0 To trk.trksegCollection(s).ptrkptCollection.Count - 1

                    If trk.trksegCollection(s).ptrkptCollection(p).ptimeSpecified Then
                        trk.trksegCollection(s).ptrkptCollection(p).time = DateAdd(DateInterval.Minute, numAdjustMinutes.Value, trk.trksegCollection(s).ptrkptCollection(p).time)
                    End If

                Next
            Next

            Return trk

        Catch ex As Exception

            FatalError(New ErrorMessage(ex))

            End

        End Try

    End Function

#End Region

End Class
