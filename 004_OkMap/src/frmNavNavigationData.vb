' A dockable window shows the current GPS navigation state as text labels: receiver status,
' positioning mode, coordinates with horizontal accuracy, course, true and magnetic heading,
' magnetic variation, speed, local time and sea altitude. RefreshData reads the shared
' App.gNavigation state and the user's display preferences, formats each value into a local
' string, and writes it to its label only when the text differs. It runs after the layout loads
' and again whenever the form gains focus or is entered. The mRefreshActive flag blocks nested
' refreshes, and closing is cancelled while a refresh is running.
Imports Cartography
Imports WinForm
Imports Functions = Cartography.Functions
Imports WeifenLuo.WinFormsUI.Docking
Imports System.ComponentModel

Friend Class frmNavNavigationData
#Region "Declaration"
    Inherits DockContent


    Private Const cWaitRefreshNum As Integer = 20
    ''' <summary>
    ''' Passed as the second argument to ResizeFormResolution in the constructor.
    ''' </summary>
    Private Const cWaitRefreshTime As Integer = 100

    ''' <summary>
    ''' These are not assigned in this form; they go straight into GetCoordString, so the coordinate
    ''' text depends on whatever they hold when RefreshData runs.
    ''' </summary>
    Friend mDatumMet As XsdDatums.datumType
    Friend mProjectionMet As XsdMap.projectionType

    ''' <summary>
    ''' Set at the start of RefreshData and cleared in its Finally block; WaitDrawing reads it to
    ''' decide whether the form may close.
    ''' </summary>
    Private mRefreshActive As Boolean = False

#End Region

#Region "Initialization & Finalization"
    Public Sub New()
        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        FunctionsResolution.ResizeFormResolution(Me, cWaitRefreshTime)

        ' Called after InitializeComponent because the theme is applied to controls that must
        ' already exist.
        FunctionsTheme.LoadTheme(Me, App.gPreferences.general.theme)

    End Sub

#End Region

#Region "Form_Handles"

    Private Sub frmNavNavigationData_Load(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Load
        Try

            ' The saved layout is restored before the first refresh fills the labels.
            FunctionsFrm.LoadLayout(Me, "")

            RefreshData()
        Catch ex As Exception
            ' Any error here is treated as fatal, and End then terminates the whole application.
            App.FatalError(New ErrorMessage(ex))
            End
        End Try
    End Sub

    Private Sub frmNavNavigationData_Closing(ByVal sender As Object, ByVal e As CancelEventArgs) Handles MyBase.Closing
        Try
            ' Cancelling the close while a refresh is running keeps the layout save and disposal
            ' from happening in the middle of a label update.
            If WaitDrawing() Then
                e.Cancel = True
                Exit Sub
            End If

            FunctionsFrm.SaveLayout(Me, "")

        Catch ex As Exception
            App.FatalError(New ErrorMessage(ex))
            End
        End Try

    End Sub

    ''' <summary>
    ''' Refreshing on each focus or enter means the labels are current whenever the user returns to
    ''' this window.
    ''' </summary>
    Private Sub frmNavNavigationData_GotFocus_Enter(ByVal sender As Object, ByVal e As EventArgs) Handles Me.GotFocus, Me.Enter
        Try

            RefreshData()
        Catch ex As Exception
            App.FatalError(New ErrorMessage(ex))
            End
        End Try
    End Sub

#End Region

#Region "Functions"
    Friend Sub RefreshData()
        ' A hidden form is not refreshed, and a nested call returns at once instead of waiting.
        ' The flag is set before the Try block so that Finally always clears it.
        If Not Visible Then Exit Sub
        If mRefreshActive Then Exit Sub
        mRefreshActive = True
        Try

            ' Layout is suspended while up to nine labels change, and ResumeLayout in Finally
            ' balances it even on error.
            SuspendLayout()

            Dim MyGPSStatus As String = ""
            Dim MyPositioningSystemMode As String = ""
            Dim MyNavCoordinates As String = ""
            Dim MyNavCourse As String = ""
            Dim MyNavHeadingT As String = ""
            Dim MyNavHeadingM As String = ""
            Dim MyNavMagneticVariation As String = ""
            Dim MyNavSpeed As String = ""
            Dim MyNavTime As String = ""
            Dim MyNavAltitudeSea As String = ""

            ' An inactive receiver overrides gpsStatus, and any status not listed below leaves the
            ' label empty.
            If App.gNavigation.active = GPSComm.ActiveType.NoActive Then
                MyGPSStatus = My.Resources.Messages.GPSStopped
            Else
                Select Case App.gNavigation.gpsStatus
                    Case App.GPSStatusType.gpsCommFailed : MyGPSStatus = My.Resources.Messages.GpsCommFailed
                    Case App.GPSStatusType.initializing : MyGPSStatus = My.Resources.Messages.GpsInitializing
                    Case App.GPSStatusType.noFix : MyGPSStatus = My.Resources.Messages.GpsNoFix
                    Case App.GPSStatusType.FixObtained : MyGPSStatus = My.Resources.Messages.GpsSatellitesFix
                    Case App.GPSStatusType.disabled : MyGPSStatus = My.Resources.Messages.GpsDisabled
                End Select
            End If

            Select Case App.gNavigation.positioningSystemMode
                Case App.PositioningSystemModeType.none : MyPositioningSystemMode = ""
                Case App.PositioningSystemModeType.autonomousPSM : MyPositioningSystemMode = My.Resources.Messages.AutonomousPSM
                Case App.PositioningSystemModeType.differentialPSM : MyPositioningSystemMode = My.Resources.Messages.DifferentialPSM
            End Select


            ' With no coordinate, the coordinate label is cleared. Longitude and latitude are held
            ' in radians and converted to degrees before formatting, with vbNewLine as the line
            ' separator.
            If Not IsNothing(App.gNavigation.coordinate) Then
                MyNavCoordinates = FunctionsCoord.GetCoordString(App.gPreferences.general.viewDegree,
                                                            Functions.RadToDeg(App.gNavigation.coordinate.Longitude),
                                                            Functions.RadToDeg(App.gNavigation.coordinate.Latitude),
                                                            App.gNmeDatum, mDatumMet, mProjectionMet,
                                                            App.gPreferences.general.viewDecimalDeg,
                                                            App.gPreferences.general.viewDecimalMin,
                                                            App.gPreferences.general.viewDecimalSec,
                                                            App.gPreferences.general.viewDecimalRad,
                                                            App.gPreferences.general.viewDecimalMet,
                                                            vbNewLine)

                ' Double.MinValue marks a value as unavailable throughout this method. The
                ' accuracy is rounded to a whole number; for example, 12.4 with a scale of 1 gives
                ' "(+- 12 …)".
                If App.gNavigation.horizontalAccuracy <> Double.MinValue Then
                    MyNavCoordinates &= vbNewLine & "(+- " & Math.Round(App.gNavigation.horizontalAccuracy / App.gShortDistanceScale, 0).ToString & " " & App.gShortDistanceNick & ")"
                End If
            End If

            If App.gNavigation.course <> Double.MinValue Then
                ' Course is held in degrees and converted to radians, so gCourseScale is expressed
                ' in radians per display unit; for example, 90° becomes 1.5708, and dividing by
                ' π/180 gives 90.
                MyNavCourse = Math.Round(Functions.DegToRad(App.gNavigation.course) / App.gCourseScale, App.gPreferences.course.decimal).ToString & " " & App.gCourseNick
            End If

            If App.gNavigation.headingT <> Double.MinValue Then
                MyNavHeadingT = Math.Round(Functions.DegToRad(App.gNavigation.headingT) / App.gCourseScale, App.gPreferences.course.decimal).ToString & " " & App.gCourseNick
            End If

            If App.gNavigation.headingM <> Double.MinValue Then
                MyNavHeadingM = Math.Round(Functions.DegToRad(App.gNavigation.headingM) / App.gCourseScale, App.gPreferences.course.decimal).ToString & " " & App.gCourseNick
            End If

            If App.gNavigation.magneticVariation <> Double.MinValue Then
                ' Magnetic variation is shown as the raw number, with no rounding or unit.
                MyNavMagneticVariation = App.gNavigation.magneticVariation.ToString
            End If

            If App.gNavigation.speed <> Double.MinValue Then
                ' Speed is multiplied by 1000 before scaling; for example, 5 × 1000 / 1000 gives 5
                ' with the configured number of decimals.
                MyNavSpeed = Math.Round(App.gNavigation.speed * 1000 / App.gSpeedScale, App.gPreferences.speed.decimal).ToString & " " & App.gSpeedNick
            End If

            If App.gNavigation.dateTime <> Date.MinValue Then
                ' The time is shown in local time using the "G" (general date, long time) format
                ' of the current culture.
                MyNavTime = Format(App.gNavigation.dateTime.ToLocalTime, "G")
            End If

            If App.gNavigation.altSea <> Double.MinValue Then
                MyNavAltitudeSea = Math.Round(App.gNavigation.altSea / App.gElevationScale, App.gPreferences.elevation.decimal).ToString & " " & App.gElevationNick
                ' Vertical accuracy is only appended when an altitude is shown.
                If App.gNavigation.verticalAccuracy <> Double.MinValue Then
                    MyNavAltitudeSea &= " (+- " & Math.Round(App.gNavigation.verticalAccuracy / App.gElevationScale, App.gPreferences.elevation.decimal).ToString & " " & App.gElevationNick & ")"
                End If
            End If

            ' Each label is assigned only when its text changed, which avoids needless repaints on
            ' frequent refreshes.
            If lblGPSStatus.Text <> MyGPSStatus Then
                lblGPSStatus.Text = MyGPSStatus
            End If
            If lblPositioningSystemMode.Text <> MyPositioningSystemMode Then
                lblPositioningSystemMode.Text = MyPositioningSystemMode
            End If
            If lblNavCoordinates.Text <> MyNavCoordinates Then
                lblNavCoordinates.Text = MyNavCoordinates
            End If

            If lblNavCourse.Text <> MyNavCourse Then
                lblNavCourse.Text = MyNavCourse
            End If
            If lblNavHeadingT.Text <> MyNavHeadingT Then
                lblNavHeadingT.Text = MyNavHeadingT
            End If
            If lblNavHeadingM.Text <> MyNavHeadingM Then
                lblNavHeadingM.Text = MyNavHeadingM
            End If
            If lblNavMagneticVariation.Text <> MyNavMagneticVariation Then
                lblNavMagneticVariation.Text = MyNavMagneticVariation
            End If

            If lblNavSpeed.Text <> MyNavSpeed Then
                lblNavSpeed.Text = MyNavSpeed
            End If
            If lblNavTime.Text <> MyNavTime Then
                lblNavTime.Text = MyNavTime
            End If

            If lblNavAltitudeSea.Text <> MyNavAltitudeSea Then
                lblNavAltitudeSea.Text = MyNavAltitudeSea
            End If

            ' The coordinate tooltip is set on every refresh to the name of gNmeDatum.
            ToolTip1.SetToolTip(lblNavCoordinates, App.gNmeDatum.name)

        Catch ex As ObjectDisposedException
            'Do Nothing
        Catch ex As Exception
            ' An ObjectDisposedException, for example from controls torn down during the refresh,
            ' is ignored, while any other exception ends the application.
            App.FatalError(New ErrorMessage(ex))
            End
        Finally
            ResumeLayout()
            ' Cleared here so that a failed refresh neither blocks later refreshes nor prevents
            ' the form from closing.
            mRefreshActive = False
        End Try

    End Sub


    Private Function WaitDrawing() As Boolean
        Try

            ' True while RefreshData is running; the Closing handler uses it to cancel the close.
            WaitDrawing = mRefreshActive

        Catch ex As Exception
            App.FatalError(New ErrorMessage(ex))
            End
        End Try
    End Function

#End Region

End Class
