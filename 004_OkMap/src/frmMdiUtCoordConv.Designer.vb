Partial Class frmMdiUtCoordConv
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

    Friend WithEvents grpBottom As System.Windows.Forms.GroupBox
    Friend WithEvents cmdClose As System.Windows.Forms.Button
    Friend WithEvents cmdConvertTo As System.Windows.Forms.Button
    Friend WithEvents cmdConvertFrom As System.Windows.Forms.Button
    Friend WithEvents cntCoordinateFrom As Cartography.Coordinate
    Friend WithEvents cntCoordinateTo As Cartography.Coordinate
    Friend WithEvents cmdSelProjectionFrom As System.Windows.Forms.Button
    Friend WithEvents cmdSelProjectionTo As System.Windows.Forms.Button
    Friend WithEvents lblProjectionFrom As System.Windows.Forms.Label
    Friend WithEvents lblDatumTo As System.Windows.Forms.Label
    Friend WithEvents lblProjectionTo As System.Windows.Forms.Label
    Friend WithEvents lblDatumFrom As System.Windows.Forms.Label

    'NOTA: la procedura che segue è richiesta da Progettazione Windows Form
    'Può essere modificata in Progettazione Windows Form.  
    'Non modificarla mediante l'editor del codice.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmMdiUtCoordConv))
        Me.grpBottom = New System.Windows.Forms.GroupBox()
        Me.cmdClose = New System.Windows.Forms.Button()
        Me.cntCoordinateFrom = New Cartography.Coordinate()
        Me.cmdConvertTo = New System.Windows.Forms.Button()
        Me.cmdConvertFrom = New System.Windows.Forms.Button()
        Me.cntCoordinateTo = New Cartography.Coordinate()
        Me.cmdSelProjectionFrom = New System.Windows.Forms.Button()
        Me.cmdSelProjectionTo = New System.Windows.Forms.Button()
        Me.lblProjectionFrom = New System.Windows.Forms.Label()
        Me.lblDatumFrom = New System.Windows.Forms.Label()
        Me.lblDatumTo = New System.Windows.Forms.Label()
        Me.lblProjectionTo = New System.Windows.Forms.Label()
        Me.grpBottom.SuspendLayout()
        Me.SuspendLayout()
        '
        'grpBottom
        '
        resources.ApplyResources(Me.grpBottom, "grpBottom")
        Me.grpBottom.Controls.Add(Me.cmdClose)
        Me.grpBottom.Name = "grpBottom"
        Me.grpBottom.TabStop = False
        '
        'cmdClose
        '
        resources.ApplyResources(Me.cmdClose, "cmdClose")
        Me.cmdClose.Name = "cmdClose"
        '
        'cntCoordinateFrom
        '
        Me.cntCoordinateFrom.CodeOLC = ""
        Me.cntCoordinateFrom.CoordFound = Nothing
        Me.cntCoordinateFrom.CoordGps = Nothing
        Me.cntCoordinateFrom.CoordHome = Nothing
        Me.cntCoordinateFrom.DatumFound = Nothing
        Me.cntCoordinateFrom.DatumGps = Nothing
        Me.cntCoordinateFrom.DatumHome = Nothing
        Me.cntCoordinateFrom.DatumMet = Nothing
        Me.cntCoordinateFrom.DatumRif = CType(resources.GetObject("cntCoordinateFrom.DatumRif"), Cartography.XsdDatums.datumType)
        Me.cntCoordinateFrom.DatumStd = Nothing
        Me.cntCoordinateFrom.DecimalDeg = 6
        Me.cntCoordinateFrom.DecimalMet = 1
        Me.cntCoordinateFrom.DecimalMin = 3
        Me.cntCoordinateFrom.DecimalRad = 15
        Me.cntCoordinateFrom.DecimalSec = 1
        Me.cntCoordinateFrom.DefEastWest = "E"
        Me.cntCoordinateFrom.DefNorthSouth = "N"
        Me.cntCoordinateFrom.LatitudeDeg = Double.MinValue
        Me.cntCoordinateFrom.LatitudeDMMDeg = Integer.MinValue
        Me.cntCoordinateFrom.LatitudeDMMMin = Double.MinValue
        Me.cntCoordinateFrom.LatitudeDMSDeg = Integer.MinValue
        Me.cntCoordinateFrom.LatitudeDMSMin = Integer.MinValue
        Me.cntCoordinateFrom.LatitudeDMSSec = Double.MinValue
        Me.cntCoordinateFrom.LatitudeGeoRef = CType(-32768, Short)
        Me.cntCoordinateFrom.LatitudeRad = Double.MinValue
        Me.cntCoordinateFrom.LatitudeUTM = Double.MinValue
        resources.ApplyResources(Me.cntCoordinateFrom, "cntCoordinateFrom")
        Me.cntCoordinateFrom.LongitudeDeg = Double.MinValue
        Me.cntCoordinateFrom.LongitudeDMMDeg = Integer.MinValue
        Me.cntCoordinateFrom.LongitudeDMMMin = Double.MinValue
        Me.cntCoordinateFrom.LongitudeDMSDeg = Integer.MinValue
        Me.cntCoordinateFrom.LongitudeDMSMin = Integer.MinValue
        Me.cntCoordinateFrom.LongitudeDMSSec = Double.MinValue
        Me.cntCoordinateFrom.LongitudeGeoRef = CType(-32768, Short)
        Me.cntCoordinateFrom.LongitudeRad = Double.MinValue
        Me.cntCoordinateFrom.LongitudeUTM = Double.MinValue
        Me.cntCoordinateFrom.MetX = Double.MinValue
        Me.cntCoordinateFrom.MetY = Double.MinValue
        Me.cntCoordinateFrom.Name = "cntCoordinateFrom"
        Me.cntCoordinateFrom.OnlyRead = False
        Me.cntCoordinateFrom.Theme = "light"
        Me.cntCoordinateFrom.PlaceOLC = ""
        Me.cntCoordinateFrom.ProjectionMet = Nothing
        Me.cntCoordinateFrom.ProxyHost = ""
        Me.cntCoordinateFrom.ProxyPassword = ""
        Me.cntCoordinateFrom.ProxyPort = 0
        Me.cntCoordinateFrom.ProxyUserName = ""
        Me.cntCoordinateFrom.Q15DegGeoRef = ""
        Me.cntCoordinateFrom.Q1DegGeoRef = ""
        Me.cntCoordinateFrom.SQ100000MGRS = ""
        Me.cntCoordinateFrom.SQ100000USNG = ""
        Me.cntCoordinateFrom.TabSelected = 0
        Me.cntCoordinateFrom.XBNG = Integer.MinValue
        Me.cntCoordinateFrom.XECEF = Double.MinValue
        Me.cntCoordinateFrom.XIG = Integer.MinValue
        Me.cntCoordinateFrom.XMGRS = Integer.MinValue
        Me.cntCoordinateFrom.XUSNG = Integer.MinValue
        Me.cntCoordinateFrom.YBNG = Integer.MinValue
        Me.cntCoordinateFrom.YECEF = Double.MinValue
        Me.cntCoordinateFrom.YIG = Integer.MinValue
        Me.cntCoordinateFrom.YMGRS = Integer.MinValue
        Me.cntCoordinateFrom.YUSNG = Integer.MinValue
        Me.cntCoordinateFrom.ZECEF = Double.MinValue
        Me.cntCoordinateFrom.ZoneBNG = ""
        Me.cntCoordinateFrom.ZoneIG = ""
        Me.cntCoordinateFrom.ZoneMGRS = ""
        Me.cntCoordinateFrom.ZoneNSUTM = Global.Microsoft.VisualBasic.ChrW(78)
        Me.cntCoordinateFrom.ZoneUSNG = ""
        Me.cntCoordinateFrom.ZoneUTM = ""
        '
        'cmdConvertTo
        '
        resources.ApplyResources(Me.cmdConvertTo, "cmdConvertTo")
        Me.cmdConvertTo.Name = "cmdConvertTo"
        '
        'cmdConvertFrom
        '
        resources.ApplyResources(Me.cmdConvertFrom, "cmdConvertFrom")
        Me.cmdConvertFrom.Name = "cmdConvertFrom"
        '
        'cntCoordinateTo
        '
        Me.cntCoordinateTo.CodeOLC = ""
        Me.cntCoordinateTo.CoordFound = Nothing
        Me.cntCoordinateTo.CoordGps = Nothing
        Me.cntCoordinateTo.CoordHome = Nothing
        Me.cntCoordinateTo.DatumFound = Nothing
        Me.cntCoordinateTo.DatumGps = Nothing
        Me.cntCoordinateTo.DatumHome = Nothing
        Me.cntCoordinateTo.DatumMet = Nothing
        Me.cntCoordinateTo.DatumRif = CType(resources.GetObject("cntCoordinateTo.DatumRif"), Cartography.XsdDatums.datumType)
        Me.cntCoordinateTo.DatumStd = Nothing
        Me.cntCoordinateTo.DecimalDeg = 6
        Me.cntCoordinateTo.DecimalMet = 1
        Me.cntCoordinateTo.DecimalMin = 3
        Me.cntCoordinateTo.DecimalRad = 15
        Me.cntCoordinateTo.DecimalSec = 1
        Me.cntCoordinateTo.DefEastWest = "E"
        Me.cntCoordinateTo.DefNorthSouth = "N"
        Me.cntCoordinateTo.LatitudeDeg = Double.MinValue
        Me.cntCoordinateTo.LatitudeDMMDeg = Integer.MinValue
        Me.cntCoordinateTo.LatitudeDMMMin = Double.MinValue
        Me.cntCoordinateTo.LatitudeDMSDeg = Integer.MinValue
        Me.cntCoordinateTo.LatitudeDMSMin = Integer.MinValue
        Me.cntCoordinateTo.LatitudeDMSSec = Double.MinValue
        Me.cntCoordinateTo.LatitudeGeoRef = CType(-32768, Short)
        Me.cntCoordinateTo.LatitudeRad = Double.MinValue
        Me.cntCoordinateTo.LatitudeUTM = Double.MinValue
        resources.ApplyResources(Me.cntCoordinateTo, "cntCoordinateTo")
        Me.cntCoordinateTo.LongitudeDeg = Double.MinValue
        Me.cntCoordinateTo.LongitudeDMMDeg = Integer.MinValue
        Me.cntCoordinateTo.LongitudeDMMMin = Double.MinValue
        Me.cntCoordinateTo.LongitudeDMSDeg = Integer.MinValue
        Me.cntCoordinateTo.LongitudeDMSMin = Integer.MinValue
        Me.cntCoordinateTo.LongitudeDMSSec = Double.MinValue
        Me.cntCoordinateTo.LongitudeGeoRef = CType(-32768, Short)
        Me.cntCoordinateTo.LongitudeRad = Double.MinValue
        Me.cntCoordinateTo.LongitudeUTM = Double.MinValue
        Me.cntCoordinateTo.MetX = Double.MinValue
        Me.cntCoordinateTo.MetY = Double.MinValue
        Me.cntCoordinateTo.Name = "cntCoordinateTo"
        Me.cntCoordinateTo.OnlyRead = False
        Me.cntCoordinateTo.Theme = "light"
        Me.cntCoordinateTo.PlaceOLC = ""
        Me.cntCoordinateTo.ProjectionMet = Nothing
        Me.cntCoordinateTo.ProxyHost = ""
        Me.cntCoordinateTo.ProxyPassword = ""
        Me.cntCoordinateTo.ProxyPort = 0
        Me.cntCoordinateTo.ProxyUserName = ""
        Me.cntCoordinateTo.Q15DegGeoRef = ""
        Me.cntCoordinateTo.Q1DegGeoRef = ""
        Me.cntCoordinateTo.SQ100000MGRS = ""
        Me.cntCoordinateTo.SQ100000USNG = ""
        Me.cntCoordinateTo.TabSelected = 0
        Me.cntCoordinateTo.XBNG = Integer.MinValue
        Me.cntCoordinateTo.XECEF = Double.MinValue
        Me.cntCoordinateTo.XIG = Integer.MinValue
        Me.cntCoordinateTo.XMGRS = Integer.MinValue
        Me.cntCoordinateTo.XUSNG = Integer.MinValue
        Me.cntCoordinateTo.YBNG = Integer.MinValue
        Me.cntCoordinateTo.YECEF = Double.MinValue
        Me.cntCoordinateTo.YIG = Integer.MinValue
        Me.cntCoordinateTo.YMGRS = Integer.MinValue
        Me.cntCoordinateTo.YUSNG = Integer.MinValue
        Me.cntCoordinateTo.ZECEF = Double.MinValue
        Me.cntCoordinateTo.ZoneBNG = ""
        Me.cntCoordinateTo.ZoneIG = ""
        Me.cntCoordinateTo.ZoneMGRS = ""
        Me.cntCoordinateTo.ZoneNSUTM = Global.Microsoft.VisualBasic.ChrW(78)
        Me.cntCoordinateTo.ZoneUSNG = ""
        Me.cntCoordinateTo.ZoneUTM = ""
        '
        'cmdSelProjectionFrom
        '
        resources.ApplyResources(Me.cmdSelProjectionFrom, "cmdSelProjectionFrom")
        Me.cmdSelProjectionFrom.Name = "cmdSelProjectionFrom"
        '
        'cmdSelProjectionTo
        '
        resources.ApplyResources(Me.cmdSelProjectionTo, "cmdSelProjectionTo")
        Me.cmdSelProjectionTo.Name = "cmdSelProjectionTo"
        '
        'lblProjectionFrom
        '
        resources.ApplyResources(Me.lblProjectionFrom, "lblProjectionFrom")
        Me.lblProjectionFrom.Name = "lblProjectionFrom"
        '
        'lblDatumFrom
        '
        resources.ApplyResources(Me.lblDatumFrom, "lblDatumFrom")
        Me.lblDatumFrom.Name = "lblDatumFrom"
        '
        'lblDatumTo
        '
        resources.ApplyResources(Me.lblDatumTo, "lblDatumTo")
        Me.lblDatumTo.Name = "lblDatumTo"
        '
        'lblProjectionTo
        '
        resources.ApplyResources(Me.lblProjectionTo, "lblProjectionTo")
        Me.lblProjectionTo.Name = "lblProjectionTo"
        '
        'frmMdiUtCoordConv
        '
        resources.ApplyResources(Me, "$this")
        Me.Controls.Add(Me.lblDatumTo)
        Me.Controls.Add(Me.lblProjectionTo)
        Me.Controls.Add(Me.lblDatumFrom)
        Me.Controls.Add(Me.lblProjectionFrom)
        Me.Controls.Add(Me.cmdSelProjectionTo)
        Me.Controls.Add(Me.cmdSelProjectionFrom)
        Me.Controls.Add(Me.cntCoordinateTo)
        Me.Controls.Add(Me.cmdConvertFrom)
        Me.Controls.Add(Me.cmdConvertTo)
        Me.Controls.Add(Me.cntCoordinateFrom)
        Me.Controls.Add(Me.grpBottom)
        Me.MaximizeBox = False
        Me.Name = "frmMdiUtCoordConv"
        Me.ShowInTaskbar = False
        Me.grpBottom.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
End Class
