Imports System.ComponentModel
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmMapAlmanac
    Inherits WeifenLuo.WinFormsUI.Docking.DockContent

    'Form overrides dispose to clean up the component list.
    <DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmMapAlmanac))
        Me.cntCoordinate = New Cartography.Coordinate()
        Me.cmdCalculate = New System.Windows.Forms.Button()
        Me.txtInfo = New System.Windows.Forms.TextBox()
        Me.cmdCopyToClipboard = New System.Windows.Forms.Button()
        Me.cmdClose = New System.Windows.Forms.Button()
        Me.dtpDateTime = New WinForm.DateTimePickerPlus()
        Me.SuspendLayout()
        '
        'cntCoordinate
        '
        Me.cntCoordinate.CodeOLC = ""
        Me.cntCoordinate.CoordFound = Nothing
        Me.cntCoordinate.CoordGps = Nothing
        Me.cntCoordinate.CoordHome = Nothing
        Me.cntCoordinate.DatumFound = Nothing
        Me.cntCoordinate.DatumGps = Nothing
        Me.cntCoordinate.DatumHome = Nothing
        Me.cntCoordinate.DatumMet = Nothing
        Me.cntCoordinate.DatumRif = DirectCast(resources.GetObject("cntCoordinate.DatumRif"), Global.Cartography.XsdDatums.datumType)
        Me.cntCoordinate.DatumStd = Nothing
        Me.cntCoordinate.DecimalDeg = 6
        Me.cntCoordinate.DecimalMet = 1
        Me.cntCoordinate.DecimalMin = 3
        Me.cntCoordinate.DecimalRad = 15
        Me.cntCoordinate.DecimalSec = 1
        Me.cntCoordinate.DefEastWest = "E"
        Me.cntCoordinate.DefNorthSouth = "N"
        Me.cntCoordinate.LatitudeDeg = CType(-1.7976931348623157E+308R, Double)
        Me.cntCoordinate.LatitudeDMMDeg = -2147483648
        Me.cntCoordinate.LatitudeDMMMin = CType(-1.7976931348623157E+308R, Double)
        Me.cntCoordinate.LatitudeDMSDeg = -2147483648
        Me.cntCoordinate.LatitudeDMSMin = -2147483648
        Me.cntCoordinate.LatitudeDMSSec = CType(-1.7976931348623157E+308R, Double)
        Me.cntCoordinate.LatitudeGeoRef = CType(-32768, Short)
        Me.cntCoordinate.LatitudeRad = CType(-1.7976931348623157E+308R, Double)
        Me.cntCoordinate.LatitudeUTM = CType(-1.7976931348623157E+308R, Double)
        resources.ApplyResources(Me.cntCoordinate, "cntCoordinate")
        Me.cntCoordinate.LongitudeDeg = CType(-1.7976931348623157E+308R, Double)
        Me.cntCoordinate.LongitudeDMMDeg = -2147483648
        Me.cntCoordinate.LongitudeDMMMin = CType(-1.7976931348623157E+308R, Double)
        Me.cntCoordinate.LongitudeDMSDeg = -2147483648
        Me.cntCoordinate.LongitudeDMSMin = -2147483648
        Me.cntCoordinate.LongitudeDMSSec = CType(-1.7976931348623157E+308R, Double)
        Me.cntCoordinate.LongitudeGeoRef = CType(-32768, Short)
        Me.cntCoordinate.LongitudeRad = CType(-1.7976931348623157E+308R, Double)
        Me.cntCoordinate.LongitudeUTM = CType(-1.7976931348623157E+308R, Double)
        Me.cntCoordinate.MetricAdvise = Nothing
        Me.cntCoordinate.MetX = CType(-1.7976931348623157E+308R, Double)
        Me.cntCoordinate.MetY = CType(-1.7976931348623157E+308R, Double)
        Me.cntCoordinate.Name = "cntCoordinate"
        Me.cntCoordinate.OnlyRead = False
        Me.cntCoordinate.PlaceOLC = ""
        Me.cntCoordinate.ProjectionMet = Nothing
        Me.cntCoordinate.ProxyHost = ""
        Me.cntCoordinate.ProxyPassword = ""
        Me.cntCoordinate.ProxyPort = 0
        Me.cntCoordinate.ProxyUserName = ""
        Me.cntCoordinate.Q15DegGeoRef = ""
        Me.cntCoordinate.Q1DegGeoRef = ""
        Me.cntCoordinate.SQ100000MGRS = ""
        Me.cntCoordinate.SQ100000USNG = ""
        Me.cntCoordinate.TabSelected = 0
        Me.cntCoordinate.Theme = "light"
        Me.cntCoordinate.XBNG = -2147483648
        Me.cntCoordinate.XECEF = CType(-1.7976931348623157E+308R, Double)
        Me.cntCoordinate.XIG = -2147483648
        Me.cntCoordinate.XMGRS = -2147483648
        Me.cntCoordinate.XUSNG = -2147483648
        Me.cntCoordinate.YBNG = -2147483648
        Me.cntCoordinate.YECEF = CType(-1.7976931348623157E+308R, Double)
        Me.cntCoordinate.YIG = -2147483648
        Me.cntCoordinate.YMGRS = -2147483648
        Me.cntCoordinate.YUSNG = -2147483648
        Me.cntCoordinate.ZECEF = CType(-1.7976931348623157E+308R, Double)
        Me.cntCoordinate.ZoneBNG = ""
        Me.cntCoordinate.ZoneIG = ""
        Me.cntCoordinate.ZoneMGRS = ""
        Me.cntCoordinate.ZoneNSUTM = Global.Microsoft.VisualBasic.ChrW(78)
        Me.cntCoordinate.ZoneUSNG = ""
        Me.cntCoordinate.ZoneUTM = ""
        '
        'cmdCalculate
        '
        resources.ApplyResources(Me.cmdCalculate, "cmdCalculate")
        Me.cmdCalculate.Name = "cmdCalculate"
        '
        'txtInfo
        '
        resources.ApplyResources(Me.txtInfo, "txtInfo")
        Me.txtInfo.Name = "txtInfo"
        Me.txtInfo.ReadOnly = True
        '
        'cmdCopyToClipboard
        '
        resources.ApplyResources(Me.cmdCopyToClipboard, "cmdCopyToClipboard")
        Me.cmdCopyToClipboard.Name = "cmdCopyToClipboard"
        '
        'cmdClose
        '
        resources.ApplyResources(Me.cmdClose, "cmdClose")
        Me.cmdClose.Name = "cmdClose"
        '
        'dtpDateTime
        '
        Me.dtpDateTime.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.dtpDateTime.Format = WinForm.DateTimePickerPlus.DateTimePickerPlusFormat.WithMiliSeconds
        resources.ApplyResources(Me.dtpDateTime, "dtpDateTime")
        Me.dtpDateTime.MaxDate = New Date(9998, 12, 31, 0, 0, 0, 0)
        Me.dtpDateTime.MinDate = New Date(1753, 1, 1, 0, 0, 0, 0)
        Me.dtpDateTime.Name = "dtpDateTime"
        Me.dtpDateTime.Theme = Nothing
        Me.dtpDateTime.Value = New Date(0L)
        '
        'frmMapAlmanac
        '
        resources.ApplyResources(Me, "$this")
        Me.Controls.Add(Me.dtpDateTime)
        Me.Controls.Add(Me.cmdCopyToClipboard)
        Me.Controls.Add(Me.cmdClose)
        Me.Controls.Add(Me.txtInfo)
        Me.Controls.Add(Me.cmdCalculate)
        Me.Controls.Add(Me.cntCoordinate)
        Me.MaximizeBox = False
        Me.Name = "frmMapAlmanac"
        Me.ShowInTaskbar = False
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents cntCoordinate As Cartography.Coordinate
    Friend WithEvents cmdCalculate As Button
    Friend WithEvents txtInfo As TextBox
    Friend WithEvents cmdCopyToClipboard As Button
    Friend WithEvents cmdClose As Button
    Friend WithEvents dtpDateTime As WinForm.DateTimePickerPlus
End Class
