Partial Class Coordinate
    Inherits System.Windows.Forms.UserControl

    'NOTA: la procedura che segue è richiesta da Progettazione Windows Form
    'Può essere modificata in Progettazione Windows Form.  
    'Non modificarla mediante l'editor del codice.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Coordinate))
        Me.TabControl1 = New WinForm.TabControlPlus()
        Me.Deg = New System.Windows.Forms.TabPage()
        Me.DegcboLatitudeNS = New System.Windows.Forms.ComboBox()
        Me.DegtxtLatitudeDeg = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.DegcboLongitudeEW = New System.Windows.Forms.ComboBox()
        Me.DegtxtLongitudeDeg = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.DMM = New System.Windows.Forms.TabPage()
        Me.DMMtxtLatitudeMin = New System.Windows.Forms.TextBox()
        Me.DMMtxtLongitudeMin = New System.Windows.Forms.TextBox()
        Me.DMMcboLatitudeNS = New System.Windows.Forms.ComboBox()
        Me.DMMtxtLatitudeDeg = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.DMMcboLongitudeEW = New System.Windows.Forms.ComboBox()
        Me.DMMtxtLongitudeDeg = New System.Windows.Forms.TextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.DMS = New System.Windows.Forms.TabPage()
        Me.DMStxtLatitudeSec = New System.Windows.Forms.TextBox()
        Me.DMStxtLongitudeSec = New System.Windows.Forms.TextBox()
        Me.DMStxtLatitudeMin = New System.Windows.Forms.TextBox()
        Me.DMStxtLongitudeMin = New System.Windows.Forms.TextBox()
        Me.DMScboLatitudeNS = New System.Windows.Forms.ComboBox()
        Me.DMStxtLatitudeDeg = New System.Windows.Forms.TextBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.DMScboLongitudeEW = New System.Windows.Forms.ComboBox()
        Me.DMStxtLongitudeDeg = New System.Windows.Forms.TextBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Rad = New System.Windows.Forms.TabPage()
        Me.RadtxtLatitudeRad = New System.Windows.Forms.TextBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.RadtxtLongitudeRad = New System.Windows.Forms.TextBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.UTM = New System.Windows.Forms.TabPage()
        Me.UTMcboNSZone = New System.Windows.Forms.ComboBox()
        Me.UTMtxtNorthing = New System.Windows.Forms.TextBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.UTMcboZone = New System.Windows.Forms.ComboBox()
        Me.UTMtxtEasting = New System.Windows.Forms.TextBox()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.ECEF = New System.Windows.Forms.TabPage()
        Me.Label37 = New System.Windows.Forms.Label()
        Me.ECEFtxtZ = New System.Windows.Forms.TextBox()
        Me.ECEFtxtY = New System.Windows.Forms.TextBox()
        Me.Label36 = New System.Windows.Forms.Label()
        Me.ECEFtxtX = New System.Windows.Forms.TextBox()
        Me.Label35 = New System.Windows.Forms.Label()
        Me.OLC = New System.Windows.Forms.TabPage()
        Me.OLCtxtPlace = New System.Windows.Forms.TextBox()
        Me.Label56 = New System.Windows.Forms.Label()
        Me.OLCtxtCode = New System.Windows.Forms.TextBox()
        Me.Label55 = New System.Windows.Forms.Label()
        Me.GeoRef = New System.Windows.Forms.TabPage()
        Me.Label40 = New System.Windows.Forms.Label()
        Me.Label39 = New System.Windows.Forms.Label()
        Me.Label38 = New System.Windows.Forms.Label()
        Me.GeoReftxtLatitude = New System.Windows.Forms.TextBox()
        Me.GeoReftxtLongitude = New System.Windows.Forms.TextBox()
        Me.GeoReftxtQ1Deg = New System.Windows.Forms.TextBox()
        Me.GeoReftxtQ15Deg = New System.Windows.Forms.TextBox()
        Me.USNG = New System.Windows.Forms.TabPage()
        Me.Label41 = New System.Windows.Forms.Label()
        Me.Label42 = New System.Windows.Forms.Label()
        Me.Label43 = New System.Windows.Forms.Label()
        Me.USNGtxtY = New System.Windows.Forms.TextBox()
        Me.USNGtxtX = New System.Windows.Forms.TextBox()
        Me.USNGtxtSQ100000 = New System.Windows.Forms.TextBox()
        Me.USNGtxtZone = New System.Windows.Forms.TextBox()
        Me.MGRS = New System.Windows.Forms.TabPage()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.MGRStxtY = New System.Windows.Forms.TextBox()
        Me.MGRStxtX = New System.Windows.Forms.TextBox()
        Me.MGRStxtSQ100000 = New System.Windows.Forms.TextBox()
        Me.MGRStxtZone = New System.Windows.Forms.TextBox()
        Me.BNG = New System.Windows.Forms.TabPage()
        Me.Label44 = New System.Windows.Forms.Label()
        Me.Label45 = New System.Windows.Forms.Label()
        Me.Label46 = New System.Windows.Forms.Label()
        Me.BNGtxtY = New System.Windows.Forms.TextBox()
        Me.BNGtxtX = New System.Windows.Forms.TextBox()
        Me.BNGtxtZone = New System.Windows.Forms.TextBox()
        Me.IG = New System.Windows.Forms.TabPage()
        Me.Label47 = New System.Windows.Forms.Label()
        Me.Label48 = New System.Windows.Forms.Label()
        Me.Label49 = New System.Windows.Forms.Label()
        Me.IGtxtY = New System.Windows.Forms.TextBox()
        Me.IGtxtX = New System.Windows.Forms.TextBox()
        Me.IGtxtZone = New System.Windows.Forms.TextBox()
        Me.Metric = New System.Windows.Forms.TabPage()
        Me.MetriclblNorthingUM = New System.Windows.Forms.Label()
        Me.MetriclblEastingUM = New System.Windows.Forms.Label()
        Me.MetrictxtNorthing = New System.Windows.Forms.TextBox()
        Me.MetriclblNorthing = New System.Windows.Forms.Label()
        Me.MetrictxtEasting = New System.Windows.Forms.TextBox()
        Me.MetriclblEasting = New System.Windows.Forms.Label()
        Me.MetriclblAdvise = New System.Windows.Forms.Label()
        Me.ContextMenuStrip1 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.GeocodingToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ClearToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.CopyChronoToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.PasteChronoToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ClearChronoToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.SetCoordinatesToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.PasteHomeToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.PasteFoundToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.PasteGPSToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator()
        Me.SelWaypointToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SelToponymToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator4 = New System.Windows.Forms.ToolStripSeparator()
        Me.SaveWaypointToolstripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SaveToponymToolstripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator5 = New System.Windows.Forms.ToolStripSeparator()
        Me.ExternalServicesToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmnCooExtGoogleEarth = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmnCooExtGoogleMaps = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmnCooExtGoogleMapsPlace = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmnCooExtGoogleStreetView = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmnCooExtOpenStreetMap = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmnCooExtGeocachingCom = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmnCooExtPeakfinderCom = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmnCooExtMeteogram = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmnCooExtZoomEarth = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmnCooExtEarthNullSchool = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmnCooExtNoaaDeclination = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmnCooExtNoaaMagneticField = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmnCooExtSkyChart = New System.Windows.Forms.ToolStripMenuItem()
        Me.InformationToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.Label16 = New System.Windows.Forms.Label()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.Label22 = New System.Windows.Forms.Label()
        Me.Label23 = New System.Windows.Forms.Label()
        Me.Label24 = New System.Windows.Forms.Label()
        Me.Label25 = New System.Windows.Forms.Label()
        Me.Label26 = New System.Windows.Forms.Label()
        Me.Label27 = New System.Windows.Forms.Label()
        Me.Label28 = New System.Windows.Forms.Label()
        Me.Label29 = New System.Windows.Forms.Label()
        Me.Label30 = New System.Windows.Forms.Label()
        Me.Label31 = New System.Windows.Forms.Label()
        Me.ImgInfo = New System.Windows.Forms.PictureBox()
        Me.ImgMouse = New System.Windows.Forms.PictureBox()
        Me.TabControl1.SuspendLayout()
        Me.Deg.SuspendLayout()
        Me.DMM.SuspendLayout()
        Me.DMS.SuspendLayout()
        Me.Rad.SuspendLayout()
        Me.UTM.SuspendLayout()
        Me.ECEF.SuspendLayout()
        Me.OLC.SuspendLayout()
        Me.GeoRef.SuspendLayout()
        Me.USNG.SuspendLayout()
        Me.MGRS.SuspendLayout()
        Me.BNG.SuspendLayout()
        Me.IG.SuspendLayout()
        Me.Metric.SuspendLayout()
        Me.ContextMenuStrip1.SuspendLayout()
        CType(Me.ImgInfo, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ImgMouse, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'TabControl1
        '
        Me.TabControl1.Controls.Add(Me.Deg)
        Me.TabControl1.Controls.Add(Me.DMM)
        Me.TabControl1.Controls.Add(Me.DMS)
        Me.TabControl1.Controls.Add(Me.Rad)
        Me.TabControl1.Controls.Add(Me.UTM)
        Me.TabControl1.Controls.Add(Me.ECEF)
        Me.TabControl1.Controls.Add(Me.OLC)
        Me.TabControl1.Controls.Add(Me.GeoRef)
        Me.TabControl1.Controls.Add(Me.USNG)
        Me.TabControl1.Controls.Add(Me.MGRS)
        Me.TabControl1.Controls.Add(Me.BNG)
        Me.TabControl1.Controls.Add(Me.IG)
        Me.TabControl1.Controls.Add(Me.Metric)
        Me.TabControl1.HotTrack = True
        resources.ApplyResources(Me.TabControl1, "TabControl1")
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.TabBackColor = System.Drawing.Color.Empty
        Me.TabControl1.TabForeColor = System.Drawing.Color.Empty
        Me.TabControl1.TabHotBackColor = System.Drawing.Color.Empty
        Me.TabControl1.TabPageBorderColor = System.Drawing.Color.Empty
        Me.TabControl1.TabSelectedBackColor = System.Drawing.Color.Empty
        '
        'Deg
        '
        Me.Deg.BackColor = System.Drawing.SystemColors.Control
        Me.Deg.Controls.Add(Me.DegcboLatitudeNS)
        Me.Deg.Controls.Add(Me.DegtxtLatitudeDeg)
        Me.Deg.Controls.Add(Me.Label2)
        Me.Deg.Controls.Add(Me.DegcboLongitudeEW)
        Me.Deg.Controls.Add(Me.DegtxtLongitudeDeg)
        Me.Deg.Controls.Add(Me.Label1)
        resources.ApplyResources(Me.Deg, "Deg")
        Me.Deg.Name = "Deg"
        Me.ToolTip1.SetToolTip(Me.Deg, resources.GetString("Deg.ToolTip"))
        '
        'DegcboLatitudeNS
        '
        Me.DegcboLatitudeNS.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        resources.ApplyResources(Me.DegcboLatitudeNS, "DegcboLatitudeNS")
        Me.DegcboLatitudeNS.Name = "DegcboLatitudeNS"
        '
        'DegtxtLatitudeDeg
        '
        resources.ApplyResources(Me.DegtxtLatitudeDeg, "DegtxtLatitudeDeg")
        Me.DegtxtLatitudeDeg.Name = "DegtxtLatitudeDeg"
        '
        'Label2
        '
        resources.ApplyResources(Me.Label2, "Label2")
        Me.Label2.Name = "Label2"
        '
        'DegcboLongitudeEW
        '
        Me.DegcboLongitudeEW.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        resources.ApplyResources(Me.DegcboLongitudeEW, "DegcboLongitudeEW")
        Me.DegcboLongitudeEW.Name = "DegcboLongitudeEW"
        '
        'DegtxtLongitudeDeg
        '
        resources.ApplyResources(Me.DegtxtLongitudeDeg, "DegtxtLongitudeDeg")
        Me.DegtxtLongitudeDeg.Name = "DegtxtLongitudeDeg"
        '
        'Label1
        '
        resources.ApplyResources(Me.Label1, "Label1")
        Me.Label1.Name = "Label1"
        '
        'DMM
        '
        Me.DMM.BackColor = System.Drawing.SystemColors.Control
        Me.DMM.Controls.Add(Me.DMMtxtLatitudeMin)
        Me.DMM.Controls.Add(Me.DMMtxtLongitudeMin)
        Me.DMM.Controls.Add(Me.DMMcboLatitudeNS)
        Me.DMM.Controls.Add(Me.DMMtxtLatitudeDeg)
        Me.DMM.Controls.Add(Me.Label3)
        Me.DMM.Controls.Add(Me.DMMcboLongitudeEW)
        Me.DMM.Controls.Add(Me.DMMtxtLongitudeDeg)
        Me.DMM.Controls.Add(Me.Label4)
        resources.ApplyResources(Me.DMM, "DMM")
        Me.DMM.Name = "DMM"
        Me.ToolTip1.SetToolTip(Me.DMM, resources.GetString("DMM.ToolTip"))
        '
        'DMMtxtLatitudeMin
        '
        resources.ApplyResources(Me.DMMtxtLatitudeMin, "DMMtxtLatitudeMin")
        Me.DMMtxtLatitudeMin.Name = "DMMtxtLatitudeMin"
        '
        'DMMtxtLongitudeMin
        '
        resources.ApplyResources(Me.DMMtxtLongitudeMin, "DMMtxtLongitudeMin")
        Me.DMMtxtLongitudeMin.Name = "DMMtxtLongitudeMin"
        '
        'DMMcboLatitudeNS
        '
        Me.DMMcboLatitudeNS.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        resources.ApplyResources(Me.DMMcboLatitudeNS, "DMMcboLatitudeNS")
        Me.DMMcboLatitudeNS.Name = "DMMcboLatitudeNS"
        '
        'DMMtxtLatitudeDeg
        '
        resources.ApplyResources(Me.DMMtxtLatitudeDeg, "DMMtxtLatitudeDeg")
        Me.DMMtxtLatitudeDeg.Name = "DMMtxtLatitudeDeg"
        '
        'Label3
        '
        resources.ApplyResources(Me.Label3, "Label3")
        Me.Label3.Name = "Label3"
        '
        'DMMcboLongitudeEW
        '
        Me.DMMcboLongitudeEW.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        resources.ApplyResources(Me.DMMcboLongitudeEW, "DMMcboLongitudeEW")
        Me.DMMcboLongitudeEW.Name = "DMMcboLongitudeEW"
        '
        'DMMtxtLongitudeDeg
        '
        resources.ApplyResources(Me.DMMtxtLongitudeDeg, "DMMtxtLongitudeDeg")
        Me.DMMtxtLongitudeDeg.Name = "DMMtxtLongitudeDeg"
        '
        'Label4
        '
        resources.ApplyResources(Me.Label4, "Label4")
        Me.Label4.Name = "Label4"
        '
        'DMS
        '
        Me.DMS.BackColor = System.Drawing.SystemColors.Control
        Me.DMS.Controls.Add(Me.DMStxtLatitudeSec)
        Me.DMS.Controls.Add(Me.DMStxtLongitudeSec)
        Me.DMS.Controls.Add(Me.DMStxtLatitudeMin)
        Me.DMS.Controls.Add(Me.DMStxtLongitudeMin)
        Me.DMS.Controls.Add(Me.DMScboLatitudeNS)
        Me.DMS.Controls.Add(Me.DMStxtLatitudeDeg)
        Me.DMS.Controls.Add(Me.Label5)
        Me.DMS.Controls.Add(Me.DMScboLongitudeEW)
        Me.DMS.Controls.Add(Me.DMStxtLongitudeDeg)
        Me.DMS.Controls.Add(Me.Label6)
        resources.ApplyResources(Me.DMS, "DMS")
        Me.DMS.Name = "DMS"
        Me.ToolTip1.SetToolTip(Me.DMS, resources.GetString("DMS.ToolTip"))
        '
        'DMStxtLatitudeSec
        '
        resources.ApplyResources(Me.DMStxtLatitudeSec, "DMStxtLatitudeSec")
        Me.DMStxtLatitudeSec.Name = "DMStxtLatitudeSec"
        '
        'DMStxtLongitudeSec
        '
        resources.ApplyResources(Me.DMStxtLongitudeSec, "DMStxtLongitudeSec")
        Me.DMStxtLongitudeSec.Name = "DMStxtLongitudeSec"
        '
        'DMStxtLatitudeMin
        '
        resources.ApplyResources(Me.DMStxtLatitudeMin, "DMStxtLatitudeMin")
        Me.DMStxtLatitudeMin.Name = "DMStxtLatitudeMin"
        '
        'DMStxtLongitudeMin
        '
        resources.ApplyResources(Me.DMStxtLongitudeMin, "DMStxtLongitudeMin")
        Me.DMStxtLongitudeMin.Name = "DMStxtLongitudeMin"
        '
        'DMScboLatitudeNS
        '
        Me.DMScboLatitudeNS.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        resources.ApplyResources(Me.DMScboLatitudeNS, "DMScboLatitudeNS")
        Me.DMScboLatitudeNS.Name = "DMScboLatitudeNS"
        '
        'DMStxtLatitudeDeg
        '
        resources.ApplyResources(Me.DMStxtLatitudeDeg, "DMStxtLatitudeDeg")
        Me.DMStxtLatitudeDeg.Name = "DMStxtLatitudeDeg"
        '
        'Label5
        '
        resources.ApplyResources(Me.Label5, "Label5")
        Me.Label5.Name = "Label5"
        '
        'DMScboLongitudeEW
        '
        Me.DMScboLongitudeEW.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        resources.ApplyResources(Me.DMScboLongitudeEW, "DMScboLongitudeEW")
        Me.DMScboLongitudeEW.Name = "DMScboLongitudeEW"
        '
        'DMStxtLongitudeDeg
        '
        resources.ApplyResources(Me.DMStxtLongitudeDeg, "DMStxtLongitudeDeg")
        Me.DMStxtLongitudeDeg.Name = "DMStxtLongitudeDeg"
        '
        'Label6
        '
        resources.ApplyResources(Me.Label6, "Label6")
        Me.Label6.Name = "Label6"
        '
        'Rad
        '
        Me.Rad.BackColor = System.Drawing.SystemColors.Control
        Me.Rad.Controls.Add(Me.RadtxtLatitudeRad)
        Me.Rad.Controls.Add(Me.Label7)
        Me.Rad.Controls.Add(Me.RadtxtLongitudeRad)
        Me.Rad.Controls.Add(Me.Label8)
        resources.ApplyResources(Me.Rad, "Rad")
        Me.Rad.Name = "Rad"
        Me.ToolTip1.SetToolTip(Me.Rad, resources.GetString("Rad.ToolTip"))
        '
        'RadtxtLatitudeRad
        '
        resources.ApplyResources(Me.RadtxtLatitudeRad, "RadtxtLatitudeRad")
        Me.RadtxtLatitudeRad.Name = "RadtxtLatitudeRad"
        '
        'Label7
        '
        resources.ApplyResources(Me.Label7, "Label7")
        Me.Label7.Name = "Label7"
        '
        'RadtxtLongitudeRad
        '
        resources.ApplyResources(Me.RadtxtLongitudeRad, "RadtxtLongitudeRad")
        Me.RadtxtLongitudeRad.Name = "RadtxtLongitudeRad"
        '
        'Label8
        '
        resources.ApplyResources(Me.Label8, "Label8")
        Me.Label8.Name = "Label8"
        '
        'UTM
        '
        Me.UTM.Controls.Add(Me.UTMcboNSZone)
        Me.UTM.Controls.Add(Me.UTMtxtNorthing)
        Me.UTM.Controls.Add(Me.Label9)
        Me.UTM.Controls.Add(Me.UTMcboZone)
        Me.UTM.Controls.Add(Me.UTMtxtEasting)
        Me.UTM.Controls.Add(Me.Label10)
        resources.ApplyResources(Me.UTM, "UTM")
        Me.UTM.Name = "UTM"
        Me.ToolTip1.SetToolTip(Me.UTM, resources.GetString("UTM.ToolTip"))
        '
        'UTMcboNSZone
        '
        Me.UTMcboNSZone.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        resources.ApplyResources(Me.UTMcboNSZone, "UTMcboNSZone")
        Me.UTMcboNSZone.Name = "UTMcboNSZone"
        '
        'UTMtxtNorthing
        '
        resources.ApplyResources(Me.UTMtxtNorthing, "UTMtxtNorthing")
        Me.UTMtxtNorthing.Name = "UTMtxtNorthing"
        '
        'Label9
        '
        resources.ApplyResources(Me.Label9, "Label9")
        Me.Label9.Name = "Label9"
        '
        'UTMcboZone
        '
        Me.UTMcboZone.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        resources.ApplyResources(Me.UTMcboZone, "UTMcboZone")
        Me.UTMcboZone.Name = "UTMcboZone"
        '
        'UTMtxtEasting
        '
        resources.ApplyResources(Me.UTMtxtEasting, "UTMtxtEasting")
        Me.UTMtxtEasting.Name = "UTMtxtEasting"
        '
        'Label10
        '
        resources.ApplyResources(Me.Label10, "Label10")
        Me.Label10.Name = "Label10"
        '
        'ECEF
        '
        Me.ECEF.Controls.Add(Me.Label37)
        Me.ECEF.Controls.Add(Me.ECEFtxtZ)
        Me.ECEF.Controls.Add(Me.ECEFtxtY)
        Me.ECEF.Controls.Add(Me.Label36)
        Me.ECEF.Controls.Add(Me.ECEFtxtX)
        Me.ECEF.Controls.Add(Me.Label35)
        resources.ApplyResources(Me.ECEF, "ECEF")
        Me.ECEF.Name = "ECEF"
        Me.ToolTip1.SetToolTip(Me.ECEF, resources.GetString("ECEF.ToolTip"))
        '
        'Label37
        '
        resources.ApplyResources(Me.Label37, "Label37")
        Me.Label37.Name = "Label37"
        '
        'ECEFtxtZ
        '
        resources.ApplyResources(Me.ECEFtxtZ, "ECEFtxtZ")
        Me.ECEFtxtZ.Name = "ECEFtxtZ"
        '
        'ECEFtxtY
        '
        resources.ApplyResources(Me.ECEFtxtY, "ECEFtxtY")
        Me.ECEFtxtY.Name = "ECEFtxtY"
        '
        'Label36
        '
        resources.ApplyResources(Me.Label36, "Label36")
        Me.Label36.Name = "Label36"
        '
        'ECEFtxtX
        '
        resources.ApplyResources(Me.ECEFtxtX, "ECEFtxtX")
        Me.ECEFtxtX.Name = "ECEFtxtX"
        '
        'Label35
        '
        resources.ApplyResources(Me.Label35, "Label35")
        Me.Label35.Name = "Label35"
        '
        'OLC
        '
        Me.OLC.Controls.Add(Me.OLCtxtPlace)
        Me.OLC.Controls.Add(Me.Label56)
        Me.OLC.Controls.Add(Me.OLCtxtCode)
        Me.OLC.Controls.Add(Me.Label55)
        resources.ApplyResources(Me.OLC, "OLC")
        Me.OLC.Name = "OLC"
        Me.ToolTip1.SetToolTip(Me.OLC, resources.GetString("OLC.ToolTip"))
        '
        'OLCtxtPlace
        '
        resources.ApplyResources(Me.OLCtxtPlace, "OLCtxtPlace")
        Me.OLCtxtPlace.Name = "OLCtxtPlace"
        '
        'Label56
        '
        resources.ApplyResources(Me.Label56, "Label56")
        Me.Label56.Name = "Label56"
        '
        'OLCtxtCode
        '
        resources.ApplyResources(Me.OLCtxtCode, "OLCtxtCode")
        Me.OLCtxtCode.Name = "OLCtxtCode"
        '
        'Label55
        '
        resources.ApplyResources(Me.Label55, "Label55")
        Me.Label55.Name = "Label55"
        '
        'GeoRef
        '
        Me.GeoRef.Controls.Add(Me.Label40)
        Me.GeoRef.Controls.Add(Me.Label39)
        Me.GeoRef.Controls.Add(Me.Label38)
        Me.GeoRef.Controls.Add(Me.GeoReftxtLatitude)
        Me.GeoRef.Controls.Add(Me.GeoReftxtLongitude)
        Me.GeoRef.Controls.Add(Me.GeoReftxtQ1Deg)
        Me.GeoRef.Controls.Add(Me.GeoReftxtQ15Deg)
        resources.ApplyResources(Me.GeoRef, "GeoRef")
        Me.GeoRef.Name = "GeoRef"
        Me.ToolTip1.SetToolTip(Me.GeoRef, resources.GetString("GeoRef.ToolTip"))
        '
        'Label40
        '
        resources.ApplyResources(Me.Label40, "Label40")
        Me.Label40.Name = "Label40"
        '
        'Label39
        '
        resources.ApplyResources(Me.Label39, "Label39")
        Me.Label39.Name = "Label39"
        '
        'Label38
        '
        resources.ApplyResources(Me.Label38, "Label38")
        Me.Label38.Name = "Label38"
        '
        'GeoReftxtLatitude
        '
        resources.ApplyResources(Me.GeoReftxtLatitude, "GeoReftxtLatitude")
        Me.GeoReftxtLatitude.Name = "GeoReftxtLatitude"
        '
        'GeoReftxtLongitude
        '
        resources.ApplyResources(Me.GeoReftxtLongitude, "GeoReftxtLongitude")
        Me.GeoReftxtLongitude.Name = "GeoReftxtLongitude"
        '
        'GeoReftxtQ1Deg
        '
        resources.ApplyResources(Me.GeoReftxtQ1Deg, "GeoReftxtQ1Deg")
        Me.GeoReftxtQ1Deg.Name = "GeoReftxtQ1Deg"
        '
        'GeoReftxtQ15Deg
        '
        resources.ApplyResources(Me.GeoReftxtQ15Deg, "GeoReftxtQ15Deg")
        Me.GeoReftxtQ15Deg.Name = "GeoReftxtQ15Deg"
        '
        'USNG
        '
        Me.USNG.Controls.Add(Me.Label41)
        Me.USNG.Controls.Add(Me.Label42)
        Me.USNG.Controls.Add(Me.Label43)
        Me.USNG.Controls.Add(Me.USNGtxtY)
        Me.USNG.Controls.Add(Me.USNGtxtX)
        Me.USNG.Controls.Add(Me.USNGtxtSQ100000)
        Me.USNG.Controls.Add(Me.USNGtxtZone)
        resources.ApplyResources(Me.USNG, "USNG")
        Me.USNG.Name = "USNG"
        Me.ToolTip1.SetToolTip(Me.USNG, resources.GetString("USNG.ToolTip"))
        '
        'Label41
        '
        resources.ApplyResources(Me.Label41, "Label41")
        Me.Label41.Name = "Label41"
        '
        'Label42
        '
        resources.ApplyResources(Me.Label42, "Label42")
        Me.Label42.Name = "Label42"
        '
        'Label43
        '
        resources.ApplyResources(Me.Label43, "Label43")
        Me.Label43.Name = "Label43"
        '
        'USNGtxtY
        '
        resources.ApplyResources(Me.USNGtxtY, "USNGtxtY")
        Me.USNGtxtY.Name = "USNGtxtY"
        '
        'USNGtxtX
        '
        resources.ApplyResources(Me.USNGtxtX, "USNGtxtX")
        Me.USNGtxtX.Name = "USNGtxtX"
        '
        'USNGtxtSQ100000
        '
        resources.ApplyResources(Me.USNGtxtSQ100000, "USNGtxtSQ100000")
        Me.USNGtxtSQ100000.Name = "USNGtxtSQ100000"
        '
        'USNGtxtZone
        '
        resources.ApplyResources(Me.USNGtxtZone, "USNGtxtZone")
        Me.USNGtxtZone.Name = "USNGtxtZone"
        '
        'MGRS
        '
        Me.MGRS.Controls.Add(Me.Label11)
        Me.MGRS.Controls.Add(Me.Label12)
        Me.MGRS.Controls.Add(Me.Label13)
        Me.MGRS.Controls.Add(Me.MGRStxtY)
        Me.MGRS.Controls.Add(Me.MGRStxtX)
        Me.MGRS.Controls.Add(Me.MGRStxtSQ100000)
        Me.MGRS.Controls.Add(Me.MGRStxtZone)
        resources.ApplyResources(Me.MGRS, "MGRS")
        Me.MGRS.Name = "MGRS"
        Me.ToolTip1.SetToolTip(Me.MGRS, resources.GetString("MGRS.ToolTip"))
        '
        'Label11
        '
        resources.ApplyResources(Me.Label11, "Label11")
        Me.Label11.Name = "Label11"
        '
        'Label12
        '
        resources.ApplyResources(Me.Label12, "Label12")
        Me.Label12.Name = "Label12"
        '
        'Label13
        '
        resources.ApplyResources(Me.Label13, "Label13")
        Me.Label13.Name = "Label13"
        '
        'MGRStxtY
        '
        resources.ApplyResources(Me.MGRStxtY, "MGRStxtY")
        Me.MGRStxtY.Name = "MGRStxtY"
        '
        'MGRStxtX
        '
        resources.ApplyResources(Me.MGRStxtX, "MGRStxtX")
        Me.MGRStxtX.Name = "MGRStxtX"
        '
        'MGRStxtSQ100000
        '
        resources.ApplyResources(Me.MGRStxtSQ100000, "MGRStxtSQ100000")
        Me.MGRStxtSQ100000.Name = "MGRStxtSQ100000"
        '
        'MGRStxtZone
        '
        resources.ApplyResources(Me.MGRStxtZone, "MGRStxtZone")
        Me.MGRStxtZone.Name = "MGRStxtZone"
        '
        'BNG
        '
        Me.BNG.Controls.Add(Me.Label44)
        Me.BNG.Controls.Add(Me.Label45)
        Me.BNG.Controls.Add(Me.Label46)
        Me.BNG.Controls.Add(Me.BNGtxtY)
        Me.BNG.Controls.Add(Me.BNGtxtX)
        Me.BNG.Controls.Add(Me.BNGtxtZone)
        resources.ApplyResources(Me.BNG, "BNG")
        Me.BNG.Name = "BNG"
        Me.ToolTip1.SetToolTip(Me.BNG, resources.GetString("BNG.ToolTip"))
        '
        'Label44
        '
        resources.ApplyResources(Me.Label44, "Label44")
        Me.Label44.Name = "Label44"
        '
        'Label45
        '
        resources.ApplyResources(Me.Label45, "Label45")
        Me.Label45.Name = "Label45"
        '
        'Label46
        '
        resources.ApplyResources(Me.Label46, "Label46")
        Me.Label46.Name = "Label46"
        '
        'BNGtxtY
        '
        resources.ApplyResources(Me.BNGtxtY, "BNGtxtY")
        Me.BNGtxtY.Name = "BNGtxtY"
        '
        'BNGtxtX
        '
        resources.ApplyResources(Me.BNGtxtX, "BNGtxtX")
        Me.BNGtxtX.Name = "BNGtxtX"
        '
        'BNGtxtZone
        '
        resources.ApplyResources(Me.BNGtxtZone, "BNGtxtZone")
        Me.BNGtxtZone.Name = "BNGtxtZone"
        '
        'IG
        '
        Me.IG.Controls.Add(Me.Label47)
        Me.IG.Controls.Add(Me.Label48)
        Me.IG.Controls.Add(Me.Label49)
        Me.IG.Controls.Add(Me.IGtxtY)
        Me.IG.Controls.Add(Me.IGtxtX)
        Me.IG.Controls.Add(Me.IGtxtZone)
        resources.ApplyResources(Me.IG, "IG")
        Me.IG.Name = "IG"
        Me.ToolTip1.SetToolTip(Me.IG, resources.GetString("IG.ToolTip"))
        '
        'Label47
        '
        resources.ApplyResources(Me.Label47, "Label47")
        Me.Label47.Name = "Label47"
        '
        'Label48
        '
        resources.ApplyResources(Me.Label48, "Label48")
        Me.Label48.Name = "Label48"
        '
        'Label49
        '
        resources.ApplyResources(Me.Label49, "Label49")
        Me.Label49.Name = "Label49"
        '
        'IGtxtY
        '
        resources.ApplyResources(Me.IGtxtY, "IGtxtY")
        Me.IGtxtY.Name = "IGtxtY"
        '
        'IGtxtX
        '
        resources.ApplyResources(Me.IGtxtX, "IGtxtX")
        Me.IGtxtX.Name = "IGtxtX"
        '
        'IGtxtZone
        '
        resources.ApplyResources(Me.IGtxtZone, "IGtxtZone")
        Me.IGtxtZone.Name = "IGtxtZone"
        '
        'Metric
        '
        Me.Metric.BackColor = System.Drawing.SystemColors.Control
        Me.Metric.Controls.Add(Me.MetriclblNorthingUM)
        Me.Metric.Controls.Add(Me.MetriclblEastingUM)
        Me.Metric.Controls.Add(Me.MetrictxtNorthing)
        Me.Metric.Controls.Add(Me.MetriclblNorthing)
        Me.Metric.Controls.Add(Me.MetrictxtEasting)
        Me.Metric.Controls.Add(Me.MetriclblEasting)
        Me.Metric.Controls.Add(Me.MetriclblAdvise)
        resources.ApplyResources(Me.Metric, "Metric")
        Me.Metric.Name = "Metric"
        Me.ToolTip1.SetToolTip(Me.Metric, resources.GetString("Metric.ToolTip"))
        '
        'MetriclblNorthingUM
        '
        resources.ApplyResources(Me.MetriclblNorthingUM, "MetriclblNorthingUM")
        Me.MetriclblNorthingUM.Name = "MetriclblNorthingUM"
        '
        'MetriclblEastingUM
        '
        resources.ApplyResources(Me.MetriclblEastingUM, "MetriclblEastingUM")
        Me.MetriclblEastingUM.Name = "MetriclblEastingUM"
        '
        'MetrictxtNorthing
        '
        resources.ApplyResources(Me.MetrictxtNorthing, "MetrictxtNorthing")
        Me.MetrictxtNorthing.Name = "MetrictxtNorthing"
        '
        'MetriclblNorthing
        '
        resources.ApplyResources(Me.MetriclblNorthing, "MetriclblNorthing")
        Me.MetriclblNorthing.Name = "MetriclblNorthing"
        '
        'MetrictxtEasting
        '
        resources.ApplyResources(Me.MetrictxtEasting, "MetrictxtEasting")
        Me.MetrictxtEasting.Name = "MetrictxtEasting"
        '
        'MetriclblEasting
        '
        resources.ApplyResources(Me.MetriclblEasting, "MetriclblEasting")
        Me.MetriclblEasting.Name = "MetriclblEasting"
        '
        'MetriclblAdvise
        '
        resources.ApplyResources(Me.MetriclblAdvise, "MetriclblAdvise")
        Me.MetriclblAdvise.Name = "MetriclblAdvise"
        '
        'ContextMenuStrip1
        '
        Me.ContextMenuStrip1.ImageScalingSize = New System.Drawing.Size(20, 20)
        Me.ContextMenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.GeocodingToolStripMenuItem, Me.ClearToolStripMenuItem, Me.ToolStripSeparator1, Me.CopyChronoToolStripMenuItem, Me.PasteChronoToolStripMenuItem, Me.ClearChronoToolStripMenuItem, Me.ToolStripSeparator2, Me.SetCoordinatesToolStripMenuItem, Me.PasteHomeToolStripMenuItem, Me.PasteFoundToolStripMenuItem, Me.PasteGPSToolStripMenuItem, Me.ToolStripSeparator3, Me.SelWaypointToolStripMenuItem, Me.SelToponymToolStripMenuItem, Me.ToolStripSeparator4, Me.SaveWaypointToolstripMenuItem, Me.SaveToponymToolstripMenuItem, Me.ToolStripSeparator5, Me.ExternalServicesToolStripMenuItem, Me.InformationToolStripMenuItem})
        Me.ContextMenuStrip1.Name = "ContextMenuStrip1"
        resources.ApplyResources(Me.ContextMenuStrip1, "ContextMenuStrip1")
        '
        'GeocodingToolStripMenuItem
        '
        Me.GeocodingToolStripMenuItem.Image = My.Resources.Immagini.ContextGeocoding
        resources.ApplyResources(Me.GeocodingToolStripMenuItem, "GeocodingToolStripMenuItem")
        Me.GeocodingToolStripMenuItem.Name = "GeocodingToolStripMenuItem"
        '
        'ClearToolStripMenuItem
        '
        Me.ClearToolStripMenuItem.Image = My.Resources.Immagini.ContextClear
        Me.ClearToolStripMenuItem.Name = "ClearToolStripMenuItem"
        resources.ApplyResources(Me.ClearToolStripMenuItem, "ClearToolStripMenuItem")
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        resources.ApplyResources(Me.ToolStripSeparator1, "ToolStripSeparator1")
        '
        'CopyChronoToolStripMenuItem
        '
        Me.CopyChronoToolStripMenuItem.Image = My.Resources.Immagini.ContextCopy
        resources.ApplyResources(Me.CopyChronoToolStripMenuItem, "CopyChronoToolStripMenuItem")
        Me.CopyChronoToolStripMenuItem.Name = "CopyChronoToolStripMenuItem"
        '
        'PasteChronoToolStripMenuItem
        '
        Me.PasteChronoToolStripMenuItem.Image = My.Resources.Immagini.ContextPaste
        resources.ApplyResources(Me.PasteChronoToolStripMenuItem, "PasteChronoToolStripMenuItem")
        Me.PasteChronoToolStripMenuItem.Name = "PasteChronoToolStripMenuItem"
        '
        'ClearChronoToolStripMenuItem
        '
        Me.ClearChronoToolStripMenuItem.Image = My.Resources.Immagini.ContextClearChrono
        resources.ApplyResources(Me.ClearChronoToolStripMenuItem, "ClearChronoToolStripMenuItem")
        Me.ClearChronoToolStripMenuItem.Name = "ClearChronoToolStripMenuItem"
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        resources.ApplyResources(Me.ToolStripSeparator2, "ToolStripSeparator2")
        '
        'SetCoordinatesToolStripMenuItem
        '
        Me.SetCoordinatesToolStripMenuItem.Image = My.Resources.Immagini.ContextSetCoord
        resources.ApplyResources(Me.SetCoordinatesToolStripMenuItem, "SetCoordinatesToolStripMenuItem")
        Me.SetCoordinatesToolStripMenuItem.Name = "SetCoordinatesToolStripMenuItem"
        '
        'PasteHomeToolStripMenuItem
        '
        Me.PasteHomeToolStripMenuItem.Image = My.Resources.Immagini.ContextPasteHome
        resources.ApplyResources(Me.PasteHomeToolStripMenuItem, "PasteHomeToolStripMenuItem")
        Me.PasteHomeToolStripMenuItem.Name = "PasteHomeToolStripMenuItem"
        '
        'PasteFoundToolStripMenuItem
        '
        Me.PasteFoundToolStripMenuItem.Image = My.Resources.Immagini.ContextPasteFound
        resources.ApplyResources(Me.PasteFoundToolStripMenuItem, "PasteFoundToolStripMenuItem")
        Me.PasteFoundToolStripMenuItem.Name = "PasteFoundToolStripMenuItem"
        '
        'PasteGPSToolStripMenuItem
        '
        Me.PasteGPSToolStripMenuItem.Image = My.Resources.Immagini.ContextPasteGps
        resources.ApplyResources(Me.PasteGPSToolStripMenuItem, "PasteGPSToolStripMenuItem")
        Me.PasteGPSToolStripMenuItem.Name = "PasteGPSToolStripMenuItem"
        '
        'ToolStripSeparator3
        '
        Me.ToolStripSeparator3.Name = "ToolStripSeparator3"
        resources.ApplyResources(Me.ToolStripSeparator3, "ToolStripSeparator3")
        '
        'SelWaypointToolStripMenuItem
        '
        Me.SelWaypointToolStripMenuItem.Image = My.Resources.Immagini.ContextSelWpt
        resources.ApplyResources(Me.SelWaypointToolStripMenuItem, "SelWaypointToolStripMenuItem")
        Me.SelWaypointToolStripMenuItem.Name = "SelWaypointToolStripMenuItem"
        '
        'SelToponymToolStripMenuItem
        '
        Me.SelToponymToolStripMenuItem.Image = My.Resources.Immagini.ContextSelTop
        resources.ApplyResources(Me.SelToponymToolStripMenuItem, "SelToponymToolStripMenuItem")
        Me.SelToponymToolStripMenuItem.Name = "SelToponymToolStripMenuItem"
        '
        'ToolStripSeparator4
        '
        Me.ToolStripSeparator4.Name = "ToolStripSeparator4"
        resources.ApplyResources(Me.ToolStripSeparator4, "ToolStripSeparator4")
        '
        'SaveWaypointToolstripMenuItem
        '
        Me.SaveWaypointToolstripMenuItem.Image = My.Resources.Immagini.ContextSaveWpt
        resources.ApplyResources(Me.SaveWaypointToolstripMenuItem, "SaveWaypointToolstripMenuItem")
        Me.SaveWaypointToolstripMenuItem.Name = "SaveWaypointToolstripMenuItem"
        '
        'SaveToponymToolstripMenuItem
        '
        Me.SaveToponymToolstripMenuItem.Image = My.Resources.Immagini.ContextSaveTop
        resources.ApplyResources(Me.SaveToponymToolstripMenuItem, "SaveToponymToolstripMenuItem")
        Me.SaveToponymToolstripMenuItem.Name = "SaveToponymToolstripMenuItem"
        '
        'ToolStripSeparator5
        '
        Me.ToolStripSeparator5.Name = "ToolStripSeparator5"
        resources.ApplyResources(Me.ToolStripSeparator5, "ToolStripSeparator5")
        '
        'ExternalServicesToolStripMenuItem
        '
        Me.ExternalServicesToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.cmnCooExtGoogleEarth, Me.cmnCooExtGoogleMaps, Me.cmnCooExtGoogleMapsPlace, Me.cmnCooExtGoogleStreetView, Me.cmnCooExtOpenStreetMap, Me.cmnCooExtGeocachingCom, Me.cmnCooExtPeakfinderCom, Me.cmnCooExtMeteogram, Me.cmnCooExtZoomEarth, Me.cmnCooExtEarthNullSchool, Me.cmnCooExtNoaaDeclination, Me.cmnCooExtNoaaMagneticField, Me.cmnCooExtSkyChart})
        Me.ExternalServicesToolStripMenuItem.Image = My.Resources.Immagini.ContextExternalServices
        Me.ExternalServicesToolStripMenuItem.Name = "ExternalServicesToolStripMenuItem"
        resources.ApplyResources(Me.ExternalServicesToolStripMenuItem, "ExternalServicesToolStripMenuItem")
        '
        'cmnCooExtGoogleEarth
        '
        resources.ApplyResources(Me.cmnCooExtGoogleEarth, "cmnCooExtGoogleEarth")
        Me.cmnCooExtGoogleEarth.Name = "cmnCooExtGoogleEarth"
        '
        'cmnCooExtGoogleMaps
        '
        resources.ApplyResources(Me.cmnCooExtGoogleMaps, "cmnCooExtGoogleMaps")
        Me.cmnCooExtGoogleMaps.Name = "cmnCooExtGoogleMaps"
        '
        'cmnCooExtGoogleMapsPlace
        '
        resources.ApplyResources(Me.cmnCooExtGoogleMapsPlace, "cmnCooExtGoogleMapsPlace")
        Me.cmnCooExtGoogleMapsPlace.Name = "cmnCooExtGoogleMapsPlace"
        '
        'cmnCooExtGoogleStreetView
        '
        resources.ApplyResources(Me.cmnCooExtGoogleStreetView, "cmnCooExtGoogleStreetView")
        Me.cmnCooExtGoogleStreetView.Name = "cmnCooExtGoogleStreetView"
        '
        'cmnCooExtOpenStreetMap
        '
        resources.ApplyResources(Me.cmnCooExtOpenStreetMap, "cmnCooExtOpenStreetMap")
        Me.cmnCooExtOpenStreetMap.Name = "cmnCooExtOpenStreetMap"
        '
        'cmnCooExtGeocachingCom
        '
        resources.ApplyResources(Me.cmnCooExtGeocachingCom, "cmnCooExtGeocachingCom")
        Me.cmnCooExtGeocachingCom.Name = "cmnCooExtGeocachingCom"
        '
        'cmnCooExtPeakfinderCom
        '
        resources.ApplyResources(Me.cmnCooExtPeakfinderCom, "cmnCooExtPeakfinderCom")
        Me.cmnCooExtPeakfinderCom.Name = "cmnCooExtPeakfinderCom"
        '
        'cmnCooExtMeteogram
        '
        resources.ApplyResources(Me.cmnCooExtMeteogram, "cmnCooExtMeteogram")
        Me.cmnCooExtMeteogram.Name = "cmnCooExtMeteogram"
        '
        'cmnCooExtZoomEarth
        '
        resources.ApplyResources(Me.cmnCooExtZoomEarth, "cmnCooExtZoomEarth")
        Me.cmnCooExtZoomEarth.Name = "cmnCooExtZoomEarth"
        '
        'cmnCooExtEarthNullSchool
        '
        resources.ApplyResources(Me.cmnCooExtEarthNullSchool, "cmnCooExtEarthNullSchool")
        Me.cmnCooExtEarthNullSchool.Name = "cmnCooExtEarthNullSchool"
        '
        'cmnCooExtNoaaDeclination
        '
        resources.ApplyResources(Me.cmnCooExtNoaaDeclination, "cmnCooExtNoaaDeclination")
        Me.cmnCooExtNoaaDeclination.Name = "cmnCooExtNoaaDeclination"
        '
        'cmnCooExtNoaaMagneticField
        '
        resources.ApplyResources(Me.cmnCooExtNoaaMagneticField, "cmnCooExtNoaaMagneticField")
        Me.cmnCooExtNoaaMagneticField.Name = "cmnCooExtNoaaMagneticField"
        '
        'cmnCooExtSkyChart
        '
        resources.ApplyResources(Me.cmnCooExtSkyChart, "cmnCooExtSkyChart")
        Me.cmnCooExtSkyChart.Name = "cmnCooExtSkyChart"
        '
        'InformationToolStripMenuItem
        '
        Me.InformationToolStripMenuItem.Image = My.Resources.Immagini.ContextInfo
        resources.ApplyResources(Me.InformationToolStripMenuItem, "InformationToolStripMenuItem")
        Me.InformationToolStripMenuItem.Name = "InformationToolStripMenuItem"
        '
        'Label16
        '
        resources.ApplyResources(Me.Label16, "Label16")
        Me.Label16.Name = "Label16"
        '
        'Label17
        '
        resources.ApplyResources(Me.Label17, "Label17")
        Me.Label17.Name = "Label17"
        '
        'Label18
        '
        resources.ApplyResources(Me.Label18, "Label18")
        Me.Label18.Name = "Label18"
        '
        'Label19
        '
        resources.ApplyResources(Me.Label19, "Label19")
        Me.Label19.Name = "Label19"
        '
        'Label20
        '
        resources.ApplyResources(Me.Label20, "Label20")
        Me.Label20.Name = "Label20"
        '
        'Label21
        '
        resources.ApplyResources(Me.Label21, "Label21")
        Me.Label21.Name = "Label21"
        '
        'Label22
        '
        resources.ApplyResources(Me.Label22, "Label22")
        Me.Label22.Name = "Label22"
        '
        'Label23
        '
        resources.ApplyResources(Me.Label23, "Label23")
        Me.Label23.Name = "Label23"
        '
        'Label24
        '
        resources.ApplyResources(Me.Label24, "Label24")
        Me.Label24.Name = "Label24"
        '
        'Label25
        '
        resources.ApplyResources(Me.Label25, "Label25")
        Me.Label25.Name = "Label25"
        '
        'Label26
        '
        resources.ApplyResources(Me.Label26, "Label26")
        Me.Label26.Name = "Label26"
        '
        'Label27
        '
        resources.ApplyResources(Me.Label27, "Label27")
        Me.Label27.Name = "Label27"
        '
        'Label28
        '
        resources.ApplyResources(Me.Label28, "Label28")
        Me.Label28.Name = "Label28"
        '
        'Label29
        '
        resources.ApplyResources(Me.Label29, "Label29")
        Me.Label29.Name = "Label29"
        '
        'Label30
        '
        resources.ApplyResources(Me.Label30, "Label30")
        Me.Label30.Name = "Label30"
        '
        'Label31
        '
        resources.ApplyResources(Me.Label31, "Label31")
        Me.Label31.Name = "Label31"
        '
        'ImgInfo
        '
        resources.ApplyResources(Me.ImgInfo, "ImgInfo")
        Me.ImgInfo.Name = "ImgInfo"
        Me.ImgInfo.TabStop = False
        '
        'ImgMouse
        '
        resources.ApplyResources(Me.ImgMouse, "ImgMouse")
        Me.ImgMouse.Name = "ImgMouse"
        Me.ImgMouse.TabStop = False
        '
        'Coordinate
        '
        Me.ContextMenuStrip = Me.ContextMenuStrip1
        Me.Controls.Add(Me.ImgInfo)
        Me.Controls.Add(Me.ImgMouse)
        Me.Controls.Add(Me.TabControl1)
        Me.Name = "Coordinate"
        resources.ApplyResources(Me, "$this")
        Me.TabControl1.ResumeLayout(False)
        Me.Deg.ResumeLayout(False)
        Me.Deg.PerformLayout()
        Me.DMM.ResumeLayout(False)
        Me.DMM.PerformLayout()
        Me.DMS.ResumeLayout(False)
        Me.DMS.PerformLayout()
        Me.Rad.ResumeLayout(False)
        Me.Rad.PerformLayout()
        Me.UTM.ResumeLayout(False)
        Me.UTM.PerformLayout()
        Me.ECEF.ResumeLayout(False)
        Me.ECEF.PerformLayout()
        Me.OLC.ResumeLayout(False)
        Me.OLC.PerformLayout()
        Me.GeoRef.ResumeLayout(False)
        Me.GeoRef.PerformLayout()
        Me.USNG.ResumeLayout(False)
        Me.USNG.PerformLayout()
        Me.MGRS.ResumeLayout(False)
        Me.MGRS.PerformLayout()
        Me.BNG.ResumeLayout(False)
        Me.BNG.PerformLayout()
        Me.IG.ResumeLayout(False)
        Me.IG.PerformLayout()
        Me.Metric.ResumeLayout(False)
        Me.Metric.PerformLayout()
        Me.ContextMenuStrip1.ResumeLayout(False)
        CType(Me.ImgInfo, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ImgMouse, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
End Class
