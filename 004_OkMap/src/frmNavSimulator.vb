Imports WinForm
Imports System.ComponentModel

''' <summary>
''' Dockable simulator: a start position, a course in degrees and a speed in the distance unit per
''' hour. It only reports the user's commands; frmMdi joins its events (gFrmNavSimulator_SimStart,
''' _SimStop, _CourseChanged, _SpeedChanged) to GPSComm's simulated NMEA source. Course and speed
''' are whole numbers; a change is reported once the box is left with a valid value.
''' </summary>
Friend Class frmNavSimulator

    Friend Event SimStart(sender As Object, e As EventArgs)
    Friend Event SimStop(sender As Object, e As EventArgs)
    Friend Event CourseChanged(sender As Object, e As EventArgs)
    Friend Event SpeedChanged(sender As Object, e As EventArgs)

    Public Sub New()
        InitializeComponent()
        FunctionsResolution.ResizeFormResolution(Me, 100)
        FunctionsTheme.LoadTheme(Me, App.gPreferences.general.theme)
    End Sub

    Private Sub frmNavSimulator_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Try
            FunctionsFrm.LoadLayout(Me, "")
            lblSpeedUM.Text = App.gDistanceNick & "/h"
            ' The position is read in the datum of the NMEA sentences the simulator writes.
            With cntCoordinate
                .TabSelected = App.gPreferences.general.defBoxCoordTab
                .DefNorthSouth = App.gPreferences.general.defNorthSouth
                .DefEastWest = App.gPreferences.general.defEastWest
                .OnlyRead = False
                .Theme = App.gPreferences.general.theme
                .DatumRif = App.gNmeDatum
                .DatumMet = App.gNmeDatum
                .ProjectionMet = App.gDefProjection
                .DatumStd = App.gStdDatum
                .DecimalDeg = App.gPreferences.general.viewDecimalDeg
                .DecimalMin = App.gPreferences.general.viewDecimalMin
                .DecimalSec = App.gPreferences.general.viewDecimalSec
                .DecimalMet = App.gPreferences.general.viewDecimalMet
                .DecimalRad = App.gPreferences.general.viewDecimalRad
            End With
        Catch ex As Exception
            App.FatalError(New ErrorMessage(ex))
            End
        End Try
    End Sub

    Private Sub frmNavSimulator_Closing(sender As Object, e As CancelEventArgs) Handles MyBase.Closing
        Try
            ' A running simulation ends with its window.
            If cmdStop.Enabled Then RaiseEvent SimStop(Me, EventArgs.Empty)
            FunctionsFrm.SaveLayout(Me, "")
        Catch ex As Exception
            App.FatalError(New ErrorMessage(ex))
            End
        End Try
    End Sub

    Private Sub cmdStart_Click(sender As Object, e As EventArgs) Handles cmdStart.Click
        If cntCoordinate.ValidateFields(cntCoordinate.TabSelected) = False Then
            cntCoordinate.Focus()
            Exit Sub
        End If
        If cntCoordinate.LongitudeRad = Double.MinValue Or cntCoordinate.LatitudeRad = Double.MinValue Then
            cntCoordinate.Focus()
            MessageBox.Show(My.Resources.Messages.Required, Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Hand)
            Exit Sub
        End If
        RaiseEvent SimStart(Me, EventArgs.Empty)
    End Sub

    Private Sub cmdStop_Click(sender As Object, e As EventArgs) Handles cmdStop.Click
        RaiseEvent SimStop(Me, EventArgs.Empty)
    End Sub

    Private Sub txtCourseSpeed_Validating(sender As Object, e As CancelEventArgs) Handles txtCourse.Validating, txtSpeed.Validating
        Dim lValue As Integer
        If Not Integer.TryParse(CType(sender, TextBox).Text, lValue) OrElse lValue < 0 Then e.Cancel = True
    End Sub

    Private Sub txtCourse_Validated(sender As Object, e As EventArgs) Handles txtCourse.Validated
        If cmdStop.Enabled Then RaiseEvent CourseChanged(Me, EventArgs.Empty)
    End Sub

    Private Sub txtSpeed_Validated(sender As Object, e As EventArgs) Handles txtSpeed.Validated
        If cmdStop.Enabled Then RaiseEvent SpeedChanged(Me, EventArgs.Empty)
    End Sub

End Class
