' Shows the receiver's satellites in a sky-view control, refreshed when the form loads, gets focus
' or is entered, or when RefreshData is called from outside. Each refresh copies colours and fonts
' from the satellite preferences and the current channel data from the navigation state into
' Satellites1, then repaints it. mRefreshActive marks a refresh in progress: it blocks nested
' refreshes, and Closing cancels itself while it is set. Any unexpected exception is reported as
' fatal and ends the application.
Imports System.ComponentModel

Imports Cartography
Imports WinForm
Imports Functions = Cartography.Functions

Friend Class frmNavSatellitesMap

    ' Commands

    ' Constants

    Private Const cWaitRefreshNum As Integer = 20
    Private Const cWaitRefreshTime As Integer = 100

    ' Events

    ' Properties

    ' Members

    Private mRefreshActive As Boolean = False

    ' Builder

    Public Sub New()

        ' This call is required by the designer.
        InitializeComponent()

        FunctionsResolution.ResizeFormResolution(Me, cWaitRefreshTime)

        FunctionsTheme.LoadTheme(Me, App.gPreferences.general.theme)

    End Sub

    ' Overrides

    ' Methods

    Private Sub frmNavSatellitesMap_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        Try

            ' Load form layout
            FunctionsFrm.LoadLayout(Me, "")

            RefreshData()

        Catch ex As Exception

            App.FatalError(New ErrorMessage(ex))
            End

        End Try

    End Sub

    Private Sub frmNavSatellitesMap_Closing(sender As Object, e As CancelEventArgs) Handles MyBase.Closing

        Try

            ' Wait drawing if active
            If WaitDrawing() Then

                ' Cancelling keeps the form open, and exiting here also skips saving the layout
                ' until a later close succeeds.
                e.Cancel = True
                Exit Sub

            End If

            ' Save form layout
            FunctionsFrm.SaveLayout(Me, "")

        Catch ex As Exception

            App.FatalError(New ErrorMessage(ex))
            End

        End Try

    End Sub

    ''' <summary>
    ''' One handler serves both Enter and GotFocus, so the view is rebuilt whenever the user comes
    ''' back to the form.
    ''' </summary>
    Private Sub frmNavSatellitesMap_GotFocus_Enter(sender As Object, e As EventArgs) Handles Me.Enter, Me.GotFocus

        Try

            RefreshData()

        Catch ex As Exception

            App.FatalError(New ErrorMessage(ex))
            End

        End Try

    End Sub

    Friend Sub RefreshData()

        Try

            ' Exit if invisible
            If Not Me.Visible Then Exit Sub

            ' If refresh active --> Exit
            If mRefreshActive Then Exit Sub

            ' The flag is set before any work so that a re-entrant call, or a close attempt, sees
            ' the refresh as busy.
            mRefreshActive = True
            Me.SuspendLayout()

            Satellites1.BackgroundColor1 = Functions.RgbToColor(App.gPreferences.satellites.backgroundColor1)
            Satellites1.BackgroundColor2 = Functions.RgbToColor(App.gPreferences.satellites.backgroundColor2)
            Satellites1.CardinalPointsFont = Functions.GpxStyleToFont(App.gPreferences.satellites.cardinalPoints.text.font)
            Satellites1.CardinalPointsColor = Functions.RgbToColor(App.gPreferences.satellites.cardinalPoints.text.color)
            Satellites1.SatellitesNumFont = Functions.GpxStyleToFont(App.gPreferences.satellites.satellitesNum.text.font)
            Satellites1.SatellitesNumColor = Functions.RgbToColor(App.gPreferences.satellites.satellitesNum.text.color)

            ' With no satellite data, an empty SatellitesType is assigned so the control stops
            ' drawing stale satellites.
            If IsNothing(App.gNavigation.satellites) Then

                Satellites1.Satellites = New Satellites.SatellitesType
                Satellites1.Invalidate()

            Else

                ' A fresh object is filled and then assigned whole, so the control never holds a
                ' half-copied set.
                Dim xSatellites As New Satellites.SatellitesType

                xSatellites.NumChannels = App.gNavigation.numChannels
                ' ReDim takes an upper bound, so numChannels = 12 gives indices 0 to 12; the loop
                ' below fills only 0 to 11.
                ReDim xSatellites.PseudoRandomCode(App.gNavigation.numChannels)
                ReDim xSatellites.Azimuth(App.gNavigation.numChannels)
                ReDim xSatellites.Elevation(App.gNavigation.numChannels)
                ReDim xSatellites.SignalToNoiseRatio(App.gNavigation.numChannels)
                ReDim xSatellites.Used(App.gNavigation.numChannels)

                For i As Integer = 0 To App.gNavigation.numChannels - 1

                    xSatellites.PseudoRandomCode(i) = App.gNavigation.satellites(i).num
                    xSatellites.Azimuth(i) = App.gNavigation.satellites(i).azimuth
                    xSatellites.Elevation(i) = App.gNavigation.satellites(i).elevation
                    xSatellites.SignalToNoiseRatio(i) = App.gNavigation.satellites(i).signalToNoiseRatio
                    xSatellites.Used(i) = App.gNavigation.satellites(i).used

                Next

                Satellites1.Satellites = xSatellites
                Satellites1.Invalidate()

            End If

        Catch ex2 As ObjectDisposedException

            ' Form closed before End Sub

        Catch ex As Exception

            ' ObjectDisposedException is swallowed above because the form may be closed
            ' mid-refresh; anything else ends the program.
            App.FatalError(New ErrorMessage(ex))
            End

        Finally

            ' Runs on every exit path, clearing the busy flag so Closing can proceed, and pairing
            ' ResumeLayout with SuspendLayout.
            mRefreshActive = False
            Me.ResumeLayout()

        End Try

    End Sub

    Private Function WaitDrawing() As Boolean

        Try

            Return mRefreshActive

        Catch ex As Exception

            App.FatalError(New ErrorMessage(ex))
            End

        End Try

    End Function

End Class
