<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmSelectMapCharacteristics
    Inherits WeifenLuo.WinFormsUI.Docking.DockContent

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmSelectMapCharacteristics))
        Me.grpBottom = New System.Windows.Forms.GroupBox()
        Me.cmdEnd = New System.Windows.Forms.Button()
        Me.cmdPrevious = New System.Windows.Forms.Button()
        Me.cmdCancel = New System.Windows.Forms.Button()
        Me.cmdNext = New System.Windows.Forms.Button()
        Me.lblMinCoordinates = New System.Windows.Forms.Label()
        Me.lblMaxCoordinates = New System.Windows.Forms.Label()
        Me.MinCoordinate = New Cartography.Coordinate()
        Me.MaxCoordinate = New Cartography.Coordinate()
        Me.cmdCopyVectBounds = New System.Windows.Forms.Button()
        Me.cmdCopyGpxBounds = New System.Windows.Forms.Button()
        Me.chkAddMarginBounds = New System.Windows.Forms.CheckBox()
        Me.grpBottom.SuspendLayout()
        Me.SuspendLayout()
        '
        'grpBottom
        '
        resources.ApplyResources(Me.grpBottom, "grpBottom")
        Me.grpBottom.Controls.Add(Me.cmdEnd)
        Me.grpBottom.Controls.Add(Me.cmdPrevious)
        Me.grpBottom.Controls.Add(Me.cmdCancel)
        Me.grpBottom.Controls.Add(Me.cmdNext)
        Me.grpBottom.Name = "grpBottom"
        Me.grpBottom.TabStop = False
        '
        'cmdEnd
        '
        resources.ApplyResources(Me.cmdEnd, "cmdEnd")
        Me.cmdEnd.Name = "cmdEnd"
        '
        'cmdPrevious
        '
        resources.ApplyResources(Me.cmdPrevious, "cmdPrevious")
        Me.cmdPrevious.Name = "cmdPrevious"
        '
        'cmdCancel
        '
        resources.ApplyResources(Me.cmdCancel, "cmdCancel")
        Me.cmdCancel.Name = "cmdCancel"
        '
        'cmdNext
        '
        resources.ApplyResources(Me.cmdNext, "cmdNext")
        Me.cmdNext.Name = "cmdNext"
        '
        'lblMinCoordinates
        '
        resources.ApplyResources(Me.lblMinCoordinates, "lblMinCoordinates")
        Me.lblMinCoordinates.Name = "lblMinCoordinates"
        '
        'lblMaxCoordinates
        '
        resources.ApplyResources(Me.lblMaxCoordinates, "lblMaxCoordinates")
        Me.lblMaxCoordinates.Name = "lblMaxCoordinates"
        '
        'MinCoordinate
        '
        Me.MinCoordinate.CodeOLC = ""
        Me.MinCoordinate.CoordFound = Nothing
        Me.MinCoordinate.CoordGps = Nothing
        Me.MinCoordinate.CoordHome = Nothing
        Me.MinCoordinate.DatumFound = Nothing
        Me.MinCoordinate.DatumGps = Nothing
        Me.MinCoordinate.DatumHome = Nothing
        Me.MinCoordinate.DatumMet = Nothing
        Me.MinCoordinate.DatumRif = CType(resources.GetObject("MinCoordinate.DatumRif"), Cartography.XsdDatums.datumType)
        Me.MinCoordinate.DatumStd = Nothing
        Me.MinCoordinate.DecimalDeg = 6
        Me.MinCoordinate.DecimalMet = 1
        Me.MinCoordinate.DecimalMin = 3
        Me.MinCoordinate.DecimalRad = 15
        Me.MinCoordinate.DecimalSec = 1
        Me.MinCoordinate.DefEastWest = "E"
        Me.MinCoordinate.DefNorthSouth = "N"
        Me.MinCoordinate.LatitudeDeg = Double.MinValue
        Me.MinCoordinate.LatitudeDMMDeg = Integer.MinValue
        Me.MinCoordinate.LatitudeDMMMin = Double.MinValue
        Me.MinCoordinate.LatitudeDMSDeg = Integer.MinValue
        Me.MinCoordinate.LatitudeDMSMin = Integer.MinValue
        Me.MinCoordinate.LatitudeDMSSec = Double.MinValue
        Me.MinCoordinate.LatitudeGeoRef = CType(-32768, Short)
        Me.MinCoordinate.LatitudeRad = Double.MinValue
        Me.MinCoordinate.LatitudeUTM = Double.MinValue
        resources.ApplyResources(Me.MinCoordinate, "MinCoordinate")
        Me.MinCoordinate.LongitudeDeg = Double.MinValue
        Me.MinCoordinate.LongitudeDMMDeg = Integer.MinValue
        Me.MinCoordinate.LongitudeDMMMin = Double.MinValue
        Me.MinCoordinate.LongitudeDMSDeg = Integer.MinValue
        Me.MinCoordinate.LongitudeDMSMin = Integer.MinValue
        Me.MinCoordinate.LongitudeDMSSec = Double.MinValue
        Me.MinCoordinate.LongitudeGeoRef = CType(-32768, Short)
        Me.MinCoordinate.LongitudeRad = Double.MinValue
        Me.MinCoordinate.LongitudeUTM = Double.MinValue
        Me.MinCoordinate.MetricAdvise = Nothing
        Me.MinCoordinate.MetX = Double.MinValue
        Me.MinCoordinate.MetY = Double.MinValue
        Me.MinCoordinate.Name = "MinCoordinate"
        Me.MinCoordinate.OnlyRead = False
        Me.MinCoordinate.PlaceOLC = ""
        Me.MinCoordinate.ProjectionMet = Nothing
        Me.MinCoordinate.ProxyHost = ""
        Me.MinCoordinate.ProxyPassword = ""
        Me.MinCoordinate.ProxyPort = 0
        Me.MinCoordinate.ProxyUserName = ""
        Me.MinCoordinate.Q15DegGeoRef = ""
        Me.MinCoordinate.Q1DegGeoRef = ""
        Me.MinCoordinate.SQ100000MGRS = ""
        Me.MinCoordinate.SQ100000USNG = ""
        Me.MinCoordinate.TabSelected = 0
        Me.MinCoordinate.Theme = "light"
        Me.MinCoordinate.XBNG = Integer.MinValue
        Me.MinCoordinate.XECEF = Double.MinValue
        Me.MinCoordinate.XIG = Integer.MinValue
        Me.MinCoordinate.XMGRS = Integer.MinValue
        Me.MinCoordinate.XUSNG = Integer.MinValue
        Me.MinCoordinate.YBNG = Integer.MinValue
        Me.MinCoordinate.YECEF = Double.MinValue
        Me.MinCoordinate.YIG = Integer.MinValue
        Me.MinCoordinate.YMGRS = Integer.MinValue
        Me.MinCoordinate.YUSNG = Integer.MinValue
        Me.MinCoordinate.ZECEF = Double.MinValue
        Me.MinCoordinate.ZoneBNG = ""
        Me.MinCoordinate.ZoneIG = ""
        Me.MinCoordinate.ZoneMGRS = ""
        Me.MinCoordinate.ZoneNSUTM = "N"c
        Me.MinCoordinate.ZoneUSNG = ""
        Me.MinCoordinate.ZoneUTM = ""
        '
        'MaxCoordinate
        '
        Me.MaxCoordinate.CodeOLC = ""
        Me.MaxCoordinate.CoordFound = Nothing
        Me.MaxCoordinate.CoordGps = Nothing
        Me.MaxCoordinate.CoordHome = Nothing
        Me.MaxCoordinate.DatumFound = Nothing
        Me.MaxCoordinate.DatumGps = Nothing
        Me.MaxCoordinate.DatumHome = Nothing
        Me.MaxCoordinate.DatumMet = Nothing
        Me.MaxCoordinate.DatumRif = CType(resources.GetObject("MaxCoordinate.DatumRif"), Cartography.XsdDatums.datumType)
        Me.MaxCoordinate.DatumStd = Nothing
        Me.MaxCoordinate.DecimalDeg = 6
        Me.MaxCoordinate.DecimalMet = 1
        Me.MaxCoordinate.DecimalMin = 3
        Me.MaxCoordinate.DecimalRad = 15
        Me.MaxCoordinate.DecimalSec = 1
        Me.MaxCoordinate.DefEastWest = "E"
        Me.MaxCoordinate.DefNorthSouth = "N"
        Me.MaxCoordinate.LatitudeDeg = Double.MinValue
        Me.MaxCoordinate.LatitudeDMMDeg = Integer.MinValue
        Me.MaxCoordinate.LatitudeDMMMin = Double.MinValue
        Me.MaxCoordinate.LatitudeDMSDeg = Integer.MinValue
        Me.MaxCoordinate.LatitudeDMSMin = Integer.MinValue
        Me.MaxCoordinate.LatitudeDMSSec = Double.MinValue
        Me.MaxCoordinate.LatitudeGeoRef = CType(-32768, Short)
        Me.MaxCoordinate.LatitudeRad = Double.MinValue
        Me.MaxCoordinate.LatitudeUTM = Double.MinValue
        resources.ApplyResources(Me.MaxCoordinate, "MaxCoordinate")
        Me.MaxCoordinate.LongitudeDeg = Double.MinValue
        Me.MaxCoordinate.LongitudeDMMDeg = Integer.MinValue
        Me.MaxCoordinate.LongitudeDMMMin = Double.MinValue
        Me.MaxCoordinate.LongitudeDMSDeg = Integer.MinValue
        Me.MaxCoordinate.LongitudeDMSMin = Integer.MinValue
        Me.MaxCoordinate.LongitudeDMSSec = Double.MinValue
        Me.MaxCoordinate.LongitudeGeoRef = CType(-32768, Short)
        Me.MaxCoordinate.LongitudeRad = Double.MinValue
        Me.MaxCoordinate.LongitudeUTM = Double.MinValue
        Me.MaxCoordinate.MetricAdvise = Nothing
        Me.MaxCoordinate.MetX = Double.MinValue
        Me.MaxCoordinate.MetY = Double.MinValue
        Me.MaxCoordinate.Name = "MaxCoordinate"
        Me.MaxCoordinate.OnlyRead = False
        Me.MaxCoordinate.PlaceOLC = ""
        Me.MaxCoordinate.ProjectionMet = Nothing
        Me.MaxCoordinate.ProxyHost = ""
        Me.MaxCoordinate.ProxyPassword = ""
        Me.MaxCoordinate.ProxyPort = 0
        Me.MaxCoordinate.ProxyUserName = ""
        Me.MaxCoordinate.Q15DegGeoRef = ""
        Me.MaxCoordinate.Q1DegGeoRef = ""
        Me.MaxCoordinate.SQ100000MGRS = ""
        Me.MaxCoordinate.SQ100000USNG = ""
        Me.MaxCoordinate.TabSelected = 0
        Me.MaxCoordinate.Theme = "light"
        Me.MaxCoordinate.XBNG = Integer.MinValue
        Me.MaxCoordinate.XECEF = Double.MinValue
        Me.MaxCoordinate.XIG = Integer.MinValue
        Me.MaxCoordinate.XMGRS = Integer.MinValue
        Me.MaxCoordinate.XUSNG = Integer.MinValue
        Me.MaxCoordinate.YBNG = Integer.MinValue
        Me.MaxCoordinate.YECEF = Double.MinValue
        Me.MaxCoordinate.YIG = Integer.MinValue
        Me.MaxCoordinate.YMGRS = Integer.MinValue
        Me.MaxCoordinate.YUSNG = Integer.MinValue
        Me.MaxCoordinate.ZECEF = Double.MinValue
        Me.MaxCoordinate.ZoneBNG = ""
        Me.MaxCoordinate.ZoneIG = ""
        Me.MaxCoordinate.ZoneMGRS = ""
        Me.MaxCoordinate.ZoneNSUTM = "N"c
        Me.MaxCoordinate.ZoneUSNG = ""
        Me.MaxCoordinate.ZoneUTM = ""
        '
        'cmdCopyVectBounds
        '
        resources.ApplyResources(Me.cmdCopyVectBounds, "cmdCopyVectBounds")
        Me.cmdCopyVectBounds.Name = "cmdCopyVectBounds"
        '
        'cmdCopyGpxBounds
        '
        resources.ApplyResources(Me.cmdCopyGpxBounds, "cmdCopyGpxBounds")
        Me.cmdCopyGpxBounds.Name = "cmdCopyGpxBounds"
        '
        'chkAddMarginBounds
        '
        resources.ApplyResources(Me.chkAddMarginBounds, "chkAddMarginBounds")
        Me.chkAddMarginBounds.Checked = True
        Me.chkAddMarginBounds.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkAddMarginBounds.Name = "chkAddMarginBounds"
        Me.chkAddMarginBounds.UseVisualStyleBackColor = True
        '
        'frmSelectMapCharacteristics
        '
        resources.ApplyResources(Me, "$this")
        Me.Controls.Add(Me.chkAddMarginBounds)
        Me.Controls.Add(Me.cmdCopyGpxBounds)
        Me.Controls.Add(Me.cmdCopyVectBounds)
        Me.Controls.Add(Me.MaxCoordinate)
        Me.Controls.Add(Me.MinCoordinate)
        Me.Controls.Add(Me.lblMaxCoordinates)
        Me.Controls.Add(Me.lblMinCoordinates)
        Me.Controls.Add(Me.grpBottom)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.Name = "frmSelectMapCharacteristics"
        Me.ShowInTaskbar = False
        Me.grpBottom.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents grpBottom As System.Windows.Forms.GroupBox
    Friend WithEvents cmdCancel As System.Windows.Forms.Button
    Friend WithEvents cmdNext As System.Windows.Forms.Button
    Friend WithEvents cmdPrevious As System.Windows.Forms.Button
    Friend WithEvents cmdEnd As System.Windows.Forms.Button
    Friend WithEvents lblMinCoordinates As System.Windows.Forms.Label
    Friend WithEvents lblMaxCoordinates As System.Windows.Forms.Label
    Friend WithEvents MinCoordinate As Cartography.Coordinate
    Friend WithEvents MaxCoordinate As Cartography.Coordinate
    Friend WithEvents cmdCopyVectBounds As System.Windows.Forms.Button
    Friend WithEvents chkAddMarginBounds As System.Windows.Forms.CheckBox
    Friend WithEvents cmdCopyGpxBounds As System.Windows.Forms.Button
End Class
