Namespace OkMap
Partial Friend Class frmMdiUtPreferences
    Inherits WeifenLuo.WinFormsUI.Docking.DockContent

    Public Sub New()
        InitializeComponent()
    End Sub

    'Form overrides dispose to clean up the component list.
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub
    Friend WithEvents grpBottom As System.Windows.Forms.GroupBox
    Friend WithEvents cmdCancel As System.Windows.Forms.Button
    Friend WithEvents cmdApply As System.Windows.Forms.Button
    Friend WithEvents TabControl1 As System.Windows.Forms.TabControl
    Friend WithEvents general As System.Windows.Forms.TabPage
    Friend WithEvents grids As System.Windows.Forms.TabPage
    Friend WithEvents waypoints As System.Windows.Forms.TabPage
    Friend WithEvents routes As System.Windows.Forms.TabPage
    Friend WithEvents tracks As System.Windows.Forms.TabPage
    Friend WithEvents vectdata As System.Windows.Forms.TabPage
    Friend WithEvents georef As System.Windows.Forms.TabPage
    Friend WithEvents distance As System.Windows.Forms.TabPage
    Friend WithEvents gps As System.Windows.Forms.TabPage
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents cboViewDegree As System.Windows.Forms.ComboBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents Label21 As System.Windows.Forms.Label
    Friend WithEvents Label24 As System.Windows.Forms.Label
    Friend WithEvents Label27 As System.Windows.Forms.Label
    Friend WithEvents Label28 As System.Windows.Forms.Label
    Friend WithEvents Label29 As System.Windows.Forms.Label
    Friend WithEvents FontDialog1 As System.Windows.Forms.FontDialog
    Friend WithEvents ColorDialog1 As System.Windows.Forms.ColorDialog
    Friend WithEvents lblGridLonColor As System.Windows.Forms.Label
    Friend WithEvents lblGridLatColor As System.Windows.Forms.Label
    Friend WithEvents lblGridStdLatColor As System.Windows.Forms.Label
    Friend WithEvents lblGridStdLonColor As System.Windows.Forms.Label
    Friend WithEvents cboDistanceDecimal As System.Windows.Forms.ComboBox
    Friend WithEvents cboDistanceUnit As System.Windows.Forms.ComboBox
    Friend WithEvents lblWaypointText As System.Windows.Forms.Label
    Friend WithEvents lblRouteLineColor As System.Windows.Forms.Label
    Friend WithEvents lblRouteText As System.Windows.Forms.Label
    Friend WithEvents lblTrackLineColor As System.Windows.Forms.Label
    Friend WithEvents lblTrackText As System.Windows.Forms.Label
    Friend WithEvents lblVectdataColor As System.Windows.Forms.Label
    Friend WithEvents lblDistanceLineColor As System.Windows.Forms.Label
    Friend WithEvents cboViewDecimalAlt As System.Windows.Forms.ComboBox
    Friend WithEvents cboViewDecimalSec As System.Windows.Forms.ComboBox
    Friend WithEvents cboViewDecimalMin As System.Windows.Forms.ComboBox
    Friend WithEvents cboViewDecimalDeg As System.Windows.Forms.ComboBox
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents cboGpsMaker As System.Windows.Forms.ComboBox
    Friend WithEvents cboGpsTransferDatum As System.Windows.Forms.ComboBox
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents txtGpsDebugFile As System.Windows.Forms.TextBox
    Friend WithEvents cmdGpsDebugFile As System.Windows.Forms.Button
    Friend WithEvents SaveFileDialog1 As System.Windows.Forms.SaveFileDialog
    Friend WithEvents Label20 As System.Windows.Forms.Label
    Friend WithEvents Label31 As System.Windows.Forms.Label
    Friend WithEvents Label30 As System.Windows.Forms.Label
    Friend WithEvents Label23 As System.Windows.Forms.Label
    Friend WithEvents Label22 As System.Windows.Forms.Label
    Friend WithEvents Label32 As System.Windows.Forms.Label
    Friend WithEvents Label33 As System.Windows.Forms.Label
    Friend WithEvents Label34 As System.Windows.Forms.Label
    Friend WithEvents Label35 As System.Windows.Forms.Label
    Friend WithEvents Label36 As System.Windows.Forms.Label
    Friend WithEvents nmea As System.Windows.Forms.TabPage
    Friend WithEvents cboNmeaTransferDatum As System.Windows.Forms.ComboBox
    Friend WithEvents cboGpsSerialTransferBaud As System.Windows.Forms.ComboBox
    Friend WithEvents cboGpsSerialStopBits As System.Windows.Forms.ComboBox
    Friend WithEvents cboGpsSerialParity As System.Windows.Forms.ComboBox
    Friend WithEvents cboGpsSerialPort As System.Windows.Forms.ComboBox
    Friend WithEvents cboNmeaSerialTransferBaud As System.Windows.Forms.ComboBox
    Friend WithEvents cboNmeaSerialStopBits As System.Windows.Forms.ComboBox
End Class
End Namespace
