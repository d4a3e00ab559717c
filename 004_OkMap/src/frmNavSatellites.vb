' Shows the GPS receiver's state in a dockable window: fix status, positioning mode, HDOP, VDOP
' and PDOP, channel count, and up to twenty rows of satellite number and signal bar. RefreshData
' reads all of this from App.gNavigation. It runs on load and whenever the window gains focus or
' is entered, and, being Friend, it can also be called from elsewhere in the program. The
' mRefreshActive flag is shared between RefreshData, which holds it while updating controls, and
' the Closing handler, which refuses to close while it is set. Any unexpected exception is
' reported through App.FatalError, after which End terminates the application.
Option Explicit On
Option Strict Off

Imports WinForm
Imports System.ComponentModel


Friend Class frmNavSatellites
    Inherits WeifenLuo.WinFormsUI.Docking.DockContent

#Region "Declaraciones"

    ''' <summary>
    ''' Serves as the last row number in the cleanup loop that runs when there is no satellite
    ''' array, so that loop hides rows 13 to 20.
    ''' </summary>
    Private Const cWaitRefreshNum As Integer = 20
    Private Const cWaitRefreshTime As Integer = 100
    ''' <summary>
    ''' Reentrancy guard that is True only while RefreshData is updating controls; a nested call
    ''' returns at once, and a close request is cancelled.
    ''' </summary>
    Private mRefreshActive As Boolean = False

#End Region

#Region "Constructor"
    Public Sub New()
        InitializeComponent()
        FunctionsResolution.ResizeFormResolution(Me, cWaitRefreshTime)
        FunctionsTheme.LoadTheme(Me, App.gPreferences.general.theme)
    End Sub

#End Region

#Region "Funciones y Procedimientos"
    Private Sub frmNavSatellites_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            LoadLayout(Me, "")
            RefreshData()
        Catch ex As Exception
            App.FatalError(New WinForm.ErrorMessage(ex))
            End
        End Try
    End Sub

    Private Sub frmNavSatellites_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles Me.Closing
        Try
            ' While a refresh is in progress the close request is cancelled, so the user has to
            ' close again once the update has finished.
            If WaitDrawing() Then
                e.Cancel = True
                Return
            End If
            SaveLayout(Me, "")
        Catch ex As Exception
            App.FatalError(New WinForm.ErrorMessage(ex))
            End
        End Try
    End Sub

    Private Sub frmNavSatellites_GotFocus_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.GotFocus, Me.Enter
        Try
            RefreshData()
        Catch ex As Exception
            App.FatalError(New WinForm.ErrorMessage(ex))
            End
        End Try
    End Sub

    Friend Sub RefreshData()
        Dim gpsStatusMsg As String = ""
        Dim positioningSystemMode As String = ""
        Dim hDop As String = ""
        Dim vDop As String = ""
        Dim pDop As String = ""
        Dim numberChannels As String = ""
        Dim i As Integer
        Dim satellitesNum() As String
        Dim satellitesSignalToNoiseRatio() As Integer
        Dim indexLabel As Integer

        ' Checked before the Try so that a reentrant call does not run the Finally block, which
        ' would clear the flag and resume layout for the call still running.
        If mRefreshActive Then Return
        Try
            ' Hidden windows skip the update. The Finally block still runs here and resets the
            ' flag.
            If Me.Visible = False Then Return
            mRefreshActive = True
            Me.SuspendLayout()
            'Obtener estado del GPS
            If App.gNavigation.active = Cartography.GPSComm.ActiveType.NoActive Then
                gpsStatusMsg = My.Resources.Messages.GPSStopped
            Else
                Select Case App.gNavigation.gpsStatus
                    Case App.GPSStatusType.gpsCommFailed
                        gpsStatusMsg = My.Resources.Messages.GpsCommFailed
                    Case App.GPSStatusType.initializing
                        gpsStatusMsg = My.Resources.Messages.GpsInitializing
                    Case App.GPSStatusType.noFix
                        gpsStatusMsg = My.Resources.Messages.GpsNoFix
                    Case App.GPSStatusType.FixObtained
                        gpsStatusMsg = My.Resources.Messages.GpsSatellitesFix
                    Case App.GPSStatusType.disabled
                        gpsStatusMsg = My.Resources.Messages.GpsDisabled
                End Select
            End If
            'Positioning system mode
            Select Case App.gNavigation.positioningSystemMode
                Case App.PositioningSystemModeType.none
                    positioningSystemMode = ""
                Case App.PositioningSystemModeType.autonomousPSM
                    positioningSystemMode = My.Resources.Messages.AutonomousPSM
                Case App.PositioningSystemModeType.differentialPSM
                    positioningSystemMode = My.Resources.Messages.DifferentialPSM
            End Select
            'DOP
            If App.gNavigation.hDop <> Double.MinValue Then
                hDop = App.gNavigation.hDop.ToString
            End If
            If App.gNavigation.vDop <> Double.MinValue Then
                vDop = App.gNavigation.vDop.ToString
            End If
            If App.gNavigation.pDop <> Double.MinValue Then
                pDop = App.gNavigation.pDop.ToString
            End If
            numberChannels = App.gNavigation.numChannels.ToString
            'Satélites
            If Not IsNothing(App.gNavigation.satellites) Then
                ReDim satellitesNum(UBound(App.gNavigation.satellites))
                ReDim satellitesSignalToNoiseRatio(UBound(App.gNavigation.satellites))
                For i = 0 To UBound(App.gNavigation.satellites)
                    ' Satellites not used in the fix keep their row but show no number and a zero
                    ' bar. IIf evaluates both arms and returns Object; Option Strict Off lets the
                    ' next line convert that result back to Integer.
                    satellitesNum(i) = IIf(App.gNavigation.satellites(i).used = False, "", App.gNavigation.satellites(i).num).ToString
                    satellitesSignalToNoiseRatio(i) = IIf(App.gNavigation.satellites(i).used = False, 0, App.gNavigation.satellites(i).signalToNoiseRatio)
                Next
            Else
                satellitesNum = Nothing
                satellitesSignalToNoiseRatio = Nothing
            End If
            'PDOP, HDOP, VDOP
            If lblGPSStatus.Text <> gpsStatusMsg Then lblGPSStatus.Text = gpsStatusMsg
            If lblPositioningSystemMode.Text <> positioningSystemMode Then lblPositioningSystemMode.Text = positioningSystemMode
            If lblNavHdop.Text <> hDop Then lblNavHdop.Text = hDop
            If lblNavVdop.Text <> vDop Then lblNavVdop.Text = vDop
            If lblNavPdop.Text <> pDop Then lblNavPdop.Text = pDop
            If lblChannels.Text <> numberChannels Then lblChannels.Text = numberChannels
            'Eliminar etiquetas de GPS
            If IsNothing(satellitesNum) Then
                For i = 13 To cWaitRefreshNum
                    If Not IsNothing(GetControl(Me, "lblChannel" & i.ToString)) Then
                        CType(GetControl(Me, "lblChannel" & i.ToString), Label).Visible = False
                    End If
                    If Not IsNothing(GetControl(Me, "lblSatellite" & i.ToString)) Then
                        CType(GetControl(Me, "lblSatellite" & i.ToString), Label).Visible = False
                    End If
                    If Not IsNothing(GetControl(Me, "barSignal" & i.ToString)) Then
                        CType(GetControl(Me, "barSignal" & i.ToString), ProgressBar).Visible = False
                    End If
                Next
                For indexLabel = 0 To 19
                    CType(GetControl(Me, "lblSatellite" & (indexLabel + 1).ToString), Label).Text = ""
                    CType(GetControl(Me, "barSignal" & (indexLabel + 1).ToString), ProgressBar).Value = 0
                Next
                Return
            End If
            'Mostrar los satélites usados
            For indexLabel = 0 To Math.Min(UBound(satellitesNum), 19)
                Dim lblChannelTemp As Label = CType(GetControl(Me, "lblChannel" & (indexLabel + 1).ToString), Label)
                Dim lblSatelliteTemp As Label = CType(GetControl(Me, "lblSatellite" & (indexLabel + 1).ToString), Label)
                Dim barSignalTemp As ProgressBar = CType(GetControl(Me, "barSignal" & (indexLabel + 1).ToString), ProgressBar)
                lblChannelTemp.Visible = True
                lblSatelliteTemp.Visible = True
                barSignalTemp.Visible = True
                If lblSatelliteTemp.Text <> satellitesNum(indexLabel) Then lblSatelliteTemp.Text = satellitesNum(indexLabel)
                If barSignalTemp.Value <> satellitesSignalToNoiseRatio(indexLabel) Then
                    ' The bar value is capped at its Maximum because a ProgressBar throws
                    ' ArgumentOutOfRangeException when Value is set above Maximum.
                    barSignalTemp.Value = Math.Min(satellitesSignalToNoiseRatio(indexLabel), barSignalTemp.Maximum)
                End If
            Next
            'Eliminar etiquetas de GPS
            For indexLabel = UBound(satellitesNum) + 1 To 19
                CType(GetControl(Me, "lblChannel" & (indexLabel + 1).ToString), Label).Visible = False
                CType(GetControl(Me, "lblSatellite" & (indexLabel + 1).ToString), Label).Visible = False
                CType(GetControl(Me, "barSignal" & (indexLabel + 1).ToString), ProgressBar).Visible = False
            Next
            'Nuevo tamaño de la ventana
            Dim locY As Integer = CType(GetControl(Me, "lblChannel" & (Math.Min(UBound(satellitesNum), 19) + 1).ToString), Label).Location.Y
            Me.Height = locY + lblChannel1.Height + 30
        Catch ex As ObjectDisposedException
            Return
        Catch ex As Exception
            App.FatalError(New ErrorMessage(ex))
            End
        Finally
            ' Runs on every exit from the Try, including the early returns, so the guard is
            ' released and layout resumed each time.
            mRefreshActive = False
            Me.ResumeLayout()
        End Try
    End Sub

    ''' <summary>
    ''' Reports whether RefreshData is in the middle of an update; the Closing handler uses the
    ''' result to cancel the close.
    ''' </summary>
    Private Function WaitDrawing() As Boolean
        Try
            Return mRefreshActive
        Catch ex As Exception
            App.FatalError(New WinForm.ErrorMessage(ex))
            End
        End Try
    End Function

#End Region

End Class
