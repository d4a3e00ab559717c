<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmSelectCoord
    Inherits WeifenLuo.WinFormsUI.Docking.DockContent

    'Form esegue l'override del metodo Dispose per pulire l'elenco dei componenti.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Richiesto da Progettazione Windows Form
    Private components As System.ComponentModel.IContainer

    Friend WithEvents grpBottom As GroupBox
    Friend WithEvents cmdCancel As Button
    Friend WithEvents cmdAccept As Button
    Friend WithEvents lnkNominatim As LinkLabel
    Friend WithEvents lblPlace As Label
    Friend WithEvents txtSearch As TextBox
    Friend WithEvents lblResult As Label
    Friend WithEvents cmdReverseGeocoding As Button
    Friend WithEvents cmdClose As Button
    Friend WithEvents Label3 As Label
    Friend WithEvents cntCoordinate As Cartography.Coordinate

    'NOTA: la procedura che segue è richiesta da Progettazione Windows Form
    'Può essere modificata in Progettazione Windows Form.  
    'Non modificarla nell'editor del codice.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmSelectCoord))
        Me.grpBottom = New System.Windows.Forms.GroupBox()
        Me.cmdClose = New System.Windows.Forms.Button()
        Me.cmdCancel = New System.Windows.Forms.Button()
        Me.cmdAccept = New System.Windows.Forms.Button()
        Me.cntCoordinate = New Cartography.Coordinate()
        Me.lnkNominatim = New System.Windows.Forms.LinkLabel()
        Me.lblPlace = New System.Windows.Forms.Label()
        Me.txtSearch = New System.Windows.Forms.TextBox()
        Me.lblResult = New System.Windows.Forms.Label()
        Me.cmdReverseGeocoding = New System.Windows.Forms.Button()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.grpBottom.SuspendLayout()
        Me.SuspendLayout()
        '
        'grpBottom
        '
        resources.ApplyResources(Me.grpBottom, "grpBottom")
        Me.grpBottom.Controls.Add(Me.cmdCancel)
        Me.grpBottom.Controls.Add(Me.cmdClose)
        Me.grpBottom.Controls.Add(Me.cmdAccept)
        Me.grpBottom.Name = "grpBottom"
        Me.grpBottom.TabStop = False
        '
        'cmdClose
        '
        resources.ApplyResources(Me.cmdClose, "cmdClose")
        Me.cmdClose.Name = "cmdClose"
        '
        'cmdCancel
        '
        resources.ApplyResources(Me.cmdCancel, "cmdCancel")
        Me.cmdCancel.Name = "cmdCancel"
        '
        'cmdAccept
        '
        resources.ApplyResources(Me.cmdAccept, "cmdAccept")
        Me.cmdAccept.Name = "cmdAccept"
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
        Me.cntCoordinate.DatumRif = CType(resources.GetObject("cntCoordinate.DatumRif"), Cartography.XsdDatums.datumType)
        Me.cntCoordinate.DatumStd = Nothing
        Me.cntCoordinate.DecimalDeg = 6
        Me.cntCoordinate.DecimalMet = 1
        Me.cntCoordinate.DecimalMin = 3
        Me.cntCoordinate.DecimalRad = 15
        Me.cntCoordinate.DecimalSec = 1
        Me.cntCoordinate.DefEastWest = "E"
        Me.cntCoordinate.DefNorthSouth = "N"
        Me.cntCoordinate.LatitudeDeg = -1.7976931348623157E+308R
        Me.cntCoordinate.LatitudeDMMDeg = -2147483648
        Me.cntCoordinate.LatitudeDMMMin = -1.7976931348623157E+308R
        Me.cntCoordinate.LatitudeDMSDeg = -2147483648
        Me.cntCoordinate.LatitudeDMSMin = -2147483648
        Me.cntCoordinate.LatitudeDMSSec = -1.7976931348623157E+308R
        Me.cntCoordinate.LatitudeGeoRef = CType(-32768, Short)
        Me.cntCoordinate.LatitudeRad = -1.7976931348623157E+308R
        Me.cntCoordinate.LatitudeUTM = -1.7976931348623157E+308R
        resources.ApplyResources(Me.cntCoordinate, "cntCoordinate")
        Me.cntCoordinate.LongitudeDeg = -1.7976931348623157E+308R
        Me.cntCoordinate.LongitudeDMMDeg = -2147483648
        Me.cntCoordinate.LongitudeDMMMin = -1.7976931348623157E+308R
        Me.cntCoordinate.LongitudeDMSDeg = -2147483648
        Me.cntCoordinate.LongitudeDMSMin = -2147483648
        Me.cntCoordinate.LongitudeDMSSec = -1.7976931348623157E+308R
        Me.cntCoordinate.LongitudeGeoRef = CType(-32768, Short)
        Me.cntCoordinate.LongitudeRad = -1.7976931348623157E+308R
        Me.cntCoordinate.LongitudeUTM = -1.7976931348623157E+308R
        Me.cntCoordinate.MetricAdvise = Nothing
        Me.cntCoordinate.MetX = -1.7976931348623157E+308R
        Me.cntCoordinate.MetY = -1.7976931348623157E+308R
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
        Me.cntCoordinate.TabSelected = CType(0, Short)
        Me.cntCoordinate.Theme = "light"
        Me.cntCoordinate.XBNG = -2147483648
        Me.cntCoordinate.XECEF = -1.7976931348623157E+308R
        Me.cntCoordinate.XIG = -2147483648
        Me.cntCoordinate.XMGRS = -2147483648
        Me.cntCoordinate.XUSNG = -2147483648
        Me.cntCoordinate.YBNG = -2147483648
        Me.cntCoordinate.YECEF = -1.7976931348623157E+308R
        Me.cntCoordinate.YIG = -2147483648
        Me.cntCoordinate.YMGRS = -2147483648
        Me.cntCoordinate.YUSNG = -2147483648
        Me.cntCoordinate.ZECEF = -1.7976931348623157E+308R
        Me.cntCoordinate.ZoneBNG = ""
        Me.cntCoordinate.ZoneIG = ""
        Me.cntCoordinate.ZoneMGRS = ""
        Me.cntCoordinate.ZoneNSUTM = Global.Microsoft.VisualBasic.ChrW(78)
        Me.cntCoordinate.ZoneUSNG = ""
        Me.cntCoordinate.ZoneUTM = ""
        '
        'lnkNominatim
        '
        resources.ApplyResources(Me.lnkNominatim, "lnkNominatim")
        Me.lnkNominatim.Name = "lnkNominatim"
        Me.lnkNominatim.TabStop = True
        '
        'lblPlace
        '
        resources.ApplyResources(Me.lblPlace, "lblPlace")
        Me.lblPlace.Name = "lblPlace"
        '
        'txtSearch
        '
        resources.ApplyResources(Me.txtSearch, "txtSearch")
        Me.txtSearch.Name = "txtSearch"
        '
        'lblResult
        '
        resources.ApplyResources(Me.lblResult, "lblResult")
        Me.lblResult.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblResult.Name = "lblResult"
        '
        'cmdReverseGeocoding
        '
        resources.ApplyResources(Me.cmdReverseGeocoding, "cmdReverseGeocoding")
        Me.cmdReverseGeocoding.Name = "cmdReverseGeocoding"
        '
        'Label3
        '
        resources.ApplyResources(Me.Label3, "Label3")
        Me.Label3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label3.Name = "Label3"
        '
        'frmSelectCoord
        '
        resources.ApplyResources(Me, "$this")
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.cmdReverseGeocoding)
        Me.Controls.Add(Me.lblResult)
        Me.Controls.Add(Me.lnkNominatim)
        Me.Controls.Add(Me.lblPlace)
        Me.Controls.Add(Me.txtSearch)
        Me.Controls.Add(Me.cntCoordinate)
        Me.Controls.Add(Me.grpBottom)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.Name = "frmSelectCoord"
        Me.ShowInTaskbar = False
        Me.grpBottom.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
