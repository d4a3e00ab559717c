Partial Class Coordinate
    Inherits System.Windows.Forms.UserControl

    Public Sub New()
        mSelTab = 0
        mDefNorthSouth = "N"
        mDefEastWest = "E"
        mOnlyRead = False
        mTheme = "light"
        mProxyHost = ""
        mProxyPort = 0
        mProxyUserName = ""
        mProxyPassword = ""
        mDecimalDeg = 6
        mDecimalMin = 3
        mDecimalSec = 1
        mDecimalRad = 15
        mDecimalMet = 1
        InitializeComponent()
        InitializeMyComponent()
    End Sub

    'Control overrides dispose to clean up the component list.
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    Friend WithEvents TabControl1 As WinForm.TabControlPlus
    Friend WithEvents Deg As System.Windows.Forms.TabPage
    Friend WithEvents DMM As System.Windows.Forms.TabPage
    Friend WithEvents DMS As System.Windows.Forms.TabPage
    Friend WithEvents Metric As System.Windows.Forms.TabPage
    Friend WithEvents Rad As System.Windows.Forms.TabPage
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents DegtxtLongitudeDeg As System.Windows.Forms.TextBox
    Friend WithEvents DegcboLongitudeEW As System.Windows.Forms.ComboBox
    Friend WithEvents DegcboLatitudeNS As System.Windows.Forms.ComboBox
    Friend WithEvents DegtxtLatitudeDeg As System.Windows.Forms.TextBox
    Friend WithEvents DMMcboLatitudeNS As System.Windows.Forms.ComboBox
    Friend WithEvents DMMtxtLatitudeDeg As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents DMMcboLongitudeEW As System.Windows.Forms.ComboBox
    Friend WithEvents DMMtxtLongitudeDeg As System.Windows.Forms.TextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents DMMtxtLatitudeMin As System.Windows.Forms.TextBox
    Friend WithEvents DMMtxtLongitudeMin As System.Windows.Forms.TextBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents DMStxtLatitudeMin As System.Windows.Forms.TextBox
    Friend WithEvents DMStxtLongitudeMin As System.Windows.Forms.TextBox
    Friend WithEvents DMScboLatitudeNS As System.Windows.Forms.ComboBox
    Friend WithEvents DMStxtLatitudeDeg As System.Windows.Forms.TextBox
    Friend WithEvents DMScboLongitudeEW As System.Windows.Forms.ComboBox
    Friend WithEvents DMStxtLongitudeDeg As System.Windows.Forms.TextBox
    Friend WithEvents DMStxtLatitudeSec As System.Windows.Forms.TextBox
    Friend WithEvents DMStxtLongitudeSec As System.Windows.Forms.TextBox
    Friend WithEvents RadtxtLatitudeRad As System.Windows.Forms.TextBox
    Friend WithEvents RadtxtLongitudeRad As System.Windows.Forms.TextBox
    Friend WithEvents ContextMenuStrip1 As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents UTM As System.Windows.Forms.TabPage
    Friend WithEvents UTMcboNSZone As System.Windows.Forms.ComboBox
    Friend WithEvents UTMtxtNorthing As System.Windows.Forms.TextBox
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents UTMcboZone As System.Windows.Forms.ComboBox
    Friend WithEvents UTMtxtEasting As System.Windows.Forms.TextBox
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents Label20 As System.Windows.Forms.Label
    Friend WithEvents Label21 As System.Windows.Forms.Label
    Friend WithEvents Label22 As System.Windows.Forms.Label
    Friend WithEvents Label23 As System.Windows.Forms.Label
    Friend WithEvents Label24 As System.Windows.Forms.Label
    Friend WithEvents Label25 As System.Windows.Forms.Label
    Friend WithEvents Label26 As System.Windows.Forms.Label
    Friend WithEvents Label27 As System.Windows.Forms.Label
    Friend WithEvents Label28 As System.Windows.Forms.Label
    Friend WithEvents Label29 As System.Windows.Forms.Label
    Friend WithEvents Label30 As System.Windows.Forms.Label
    Friend WithEvents Label31 As System.Windows.Forms.Label
    Friend WithEvents MetrictxtNorthing As System.Windows.Forms.TextBox
    Friend WithEvents MetriclblNorthing As System.Windows.Forms.Label
    Friend WithEvents MetrictxtEasting As System.Windows.Forms.TextBox
    Friend WithEvents MetriclblEasting As System.Windows.Forms.Label
    Friend WithEvents ECEF As System.Windows.Forms.TabPage
    Friend WithEvents GeoRef As System.Windows.Forms.TabPage
    Friend WithEvents USNG As System.Windows.Forms.TabPage
    Friend WithEvents BNG As System.Windows.Forms.TabPage
    Friend WithEvents IG As System.Windows.Forms.TabPage
    Friend WithEvents ECEFtxtZ As System.Windows.Forms.TextBox
    Friend WithEvents Label37 As System.Windows.Forms.Label
    Friend WithEvents ECEFtxtY As System.Windows.Forms.TextBox

End Class
