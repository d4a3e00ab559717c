<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmMdiUtDistAzimuth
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

    'NOTA: la procedura che segue è richiesta da Progettazione Windows Form
    'Può essere modificata in Progettazione Windows Form.  
    'Non modificarla mediante l'editor del codice.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        components = New ComponentModel.Container()
        Dim resources As ComponentModel.ComponentResourceManager = New ComponentModel.ComponentResourceManager(GetType(frmMdiUtDistAzimuth))
        Me.grpBottom = New System.Windows.Forms.GroupBox()
        Me.cmdClose = New System.Windows.Forms.Button()
        Me.cntCoordinateFrom = New Cartography.Coordinate()
        Me.cmdComputeDA = New System.Windows.Forms.Button()
        Me.cntCoordinateTo = New Cartography.Coordinate()
        Me.txtDistance = New System.Windows.Forms.TextBox()
        Me.lblDistance = New System.Windows.Forms.Label()
        Me.lblAzimuth = New System.Windows.Forms.Label()
        Me.txtAzimuth = New System.Windows.Forms.TextBox()
        Me.cmdComputeDest = New System.Windows.Forms.Button()
        Me.lblDatum = New System.Windows.Forms.Label()
        Me.lblProjection = New System.Windows.Forms.Label()
        Me.cmdSelProjection = New System.Windows.Forms.Button()
        Me.lblDistanceUM = New System.Windows.Forms.Label()
        Me.lblAzimuthUM = New System.Windows.Forms.Label()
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
        Me.cntCoordinateFrom.LatitudeGeoRef = Short.MinValue
        Me.cntCoordinateFrom.LatitudeRad = Double.MinValue
        Me.cntCoordinateFrom.LatitudeUTM = Double.MinValue
        resources.ApplyResources(Me.cntCoordinateFrom, "cntCoordinateFrom")
        Me.cntCoordinateFrom.LongitudeDeg = Double.MinValue
        Me.cntCoordinateFrom.LongitudeDMMDeg = Integer.MinValue
        Me.cntCoordinateFrom.LongitudeDMMMin = Double.MinValue
        Me.cntCoordinateFrom.LongitudeDMSDeg = Integer.MinValue
        Me.cntCoordinateFrom.LongitudeDMSMin = Integer.MinValue
        Me.cntCoordinateFrom.LongitudeDMSSec = Double.MinValue
        Me.cntCoordinateFrom.LongitudeGeoRef = Short.MinValue
        Me.cntCoordinateFrom.LongitudeRad = Double.MinValue
        Me.cntCoordinateFrom.LongitudeUTM = Double.MinValue
        Me.cntCoordinateFrom.MetricAdvise = Nothing
        Me.cntCoordinateFrom.MetX = Double.MinValue
        Me.cntCoordinateFrom.MetY = Double.MinValue
        Me.cntCoordinateFrom.Name = "cntCoordinateFrom"
        Me.cntCoordinateFrom.OnlyRead = False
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
        Me.cntCoordinateFrom.Theme = "light"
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
        'cmdComputeDA
        '
        resources.ApplyResources(Me.cmdComputeDA, "cmdComputeDA")
        Me.cmdComputeDA.Name = "cmdComputeDA"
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
        Me.cntCoordinateTo.LatitudeGeoRef = Short.MinValue
        Me.cntCoordinateTo.LatitudeRad = Double.MinValue
        Me.cntCoordinateTo.LatitudeUTM = Double.MinValue
        resources.ApplyResources(Me.cntCoordinateTo, "cntCoordinateTo")
        Me.cntCoordinateTo.LongitudeDeg = Double.MinValue
        Me.cntCoordinateTo.LongitudeDMMDeg = Integer.MinValue
        Me.cntCoordinateTo.LongitudeDMMMin = Double.MinValue
        Me.cntCoordinateTo.LongitudeDMSDeg = Integer.MinValue
        Me.cntCoordinateTo.LongitudeDMSMin = Integer.MinValue
        Me.cntCoordinateTo.LongitudeDMSSec = Double.MinValue
        Me.cntCoordinateTo.LongitudeGeoRef = Short.MinValue
        Me.cntCoordinateTo.LongitudeRad = Double.MinValue
        Me.cntCoordinateTo.LongitudeUTM = Double.MinValue
        Me.cntCoordinateTo.MetricAdvise = Nothing
        Me.cntCoordinateTo.MetX = Double.MinValue
        Me.cntCoordinateTo.MetY = Double.MinValue
        Me.cntCoordinateTo.Name = "cntCoordinateTo"
        Me.cntCoordinateTo.OnlyRead = False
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
        Me.cntCoordinateTo.Theme = "light"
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
        'txtDistance
        '
        resources.ApplyResources(Me.txtDistance, "txtDistance")
        Me.txtDistance.Name = "txtDistance"
        '
        'lblDistance
        '
        resources.ApplyResources(Me.lblDistance, "lblDistance")
        Me.lblDistance.Name = "lblDistance"
        '
        'lblAzimuth
        '
        resources.ApplyResources(Me.lblAzimuth, "lblAzimuth")
        Me.lblAzimuth.Name = "lblAzimuth"
        '
        'txtAzimuth
        '
        resources.ApplyResources(Me.txtAzimuth, "txtAzimuth")
        Me.txtAzimuth.Name = "txtAzimuth"
        '
        'cmdComputeDest
        '
        resources.ApplyResources(Me.cmdComputeDest, "cmdComputeDest")
        Me.cmdComputeDest.Name = "cmdComputeDest"
        '
        'lblDatum
        '
        resources.ApplyResources(Me.lblDatum, "lblDatum")
        Me.lblDatum.Name = "lblDatum"
        '
        'lblProjection
        '
        resources.ApplyResources(Me.lblProjection, "lblProjection")
        Me.lblProjection.Name = "lblProjection"
        '
        'cmdSelProjection
        '
        resources.ApplyResources(Me.cmdSelProjection, "cmdSelProjection")
        Me.cmdSelProjection.Name = "cmdSelProjection"
        '
        'lblDistanceUM
        '
        resources.ApplyResources(Me.lblDistanceUM, "lblDistanceUM")
        Me.lblDistanceUM.Name = "lblDistanceUM"
        '
        'lblAzimuthUM
        '
        resources.ApplyResources(Me.lblAzimuthUM, "lblAzimuthUM")
        Me.lblAzimuthUM.Name = "lblAzimuthUM"
        '
        'frmMdiUtDistAzimuth
        '
        resources.ApplyResources(Me, "$this")
        Me.Controls.Add(Me.lblAzimuthUM)
        Me.Controls.Add(Me.lblDistanceUM)
        Me.Controls.Add(Me.lblDatum)
        Me.Controls.Add(Me.lblProjection)
        Me.Controls.Add(Me.cmdSelProjection)
        Me.Controls.Add(Me.cmdComputeDest)
        Me.Controls.Add(Me.lblAzimuth)
        Me.Controls.Add(Me.txtAzimuth)
        Me.Controls.Add(Me.txtDistance)
        Me.Controls.Add(Me.lblDistance)
        Me.Controls.Add(Me.cntCoordinateTo)
        Me.Controls.Add(Me.cmdComputeDA)
        Me.Controls.Add(Me.cntCoordinateFrom)
        Me.Controls.Add(Me.grpBottom)
        Me.MaximizeBox = False
        Me.Name = "frmMdiUtDistAzimuth"
        Me.ShowInTaskbar = False
        Me.grpBottom.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents grpBottom As Windows.Forms.GroupBox
    Friend WithEvents cmdClose As Windows.Forms.Button
    Friend WithEvents cntCoordinateFrom As Cartography.Coordinate
    Friend WithEvents cntCoordinateTo As Cartography.Coordinate
    Friend WithEvents cmdComputeDA As Windows.Forms.Button
    Friend WithEvents txtDistance As Windows.Forms.TextBox
    Friend WithEvents lblDistance As Windows.Forms.Label
    Friend WithEvents lblAzimuth As Windows.Forms.Label
    Friend WithEvents txtAzimuth As Windows.Forms.TextBox
    Friend WithEvents lblDatum As Windows.Forms.Label
    Friend WithEvents lblProjection As Windows.Forms.Label
    Friend WithEvents cmdSelProjection As Windows.Forms.Button
    Friend WithEvents lblDistanceUM As Windows.Forms.Label
    Friend WithEvents lblAzimuthUM As Windows.Forms.Label
    Friend WithEvents cmdComputeDest As Windows.Forms.Button
End Class
