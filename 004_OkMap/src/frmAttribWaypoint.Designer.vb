Partial Class frmAttribWaypoint
    Inherits WeifenLuo.WinFormsUI.Docking.DockContent

    'Form esegue l'override del metodo Dispose per pulire l'elenco dei componenti.
    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Richiesto da Progettazione Windows Form
    Private components As System.ComponentModel.IContainer

    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmAttribWaypoint))
        Me.lblSym = New System.Windows.Forms.Label()
        Me.lblSrc = New System.Windows.Forms.Label()
        Me.lblDesc = New System.Windows.Forms.Label()
        Me.lblCmt = New System.Windows.Forms.Label()
        Me.lblName = New System.Windows.Forms.Label()
        Me.cmdApply = New System.Windows.Forms.Button()
        Me.txtName = New System.Windows.Forms.TextBox()
        Me.txtCmt = New System.Windows.Forms.TextBox()
        Me.cmdCancel = New System.Windows.Forms.Button()
        Me.lblHref = New System.Windows.Forms.Label()
        Me.lblType = New System.Windows.Forms.Label()
        Me.lblEle = New System.Windows.Forms.Label()
        Me.txtDesc = New System.Windows.Forms.TextBox()
        Me.txtSrc = New System.Windows.Forms.TextBox()
        Me.txtHref = New System.Windows.Forms.TextBox()
        Me.txtType = New System.Windows.Forms.TextBox()
        Me.txtEle = New System.Windows.Forms.TextBox()
        Me.lblTitle = New System.Windows.Forms.Label()
        Me.lblPosBitmap = New System.Windows.Forms.Label()
        Me.lblShapeVis = New System.Windows.Forms.Label()
        Me.lblLabelVis = New System.Windows.Forms.Label()
        Me.chkShapeVis = New System.Windows.Forms.CheckBox()
        Me.chkLabelVis = New System.Windows.Forms.CheckBox()
        Me.ColorDialog1 = New System.Windows.Forms.ColorDialog()
        Me.cntCoordinateWpt = New Cartography.Coordinate()
        Me.lblFont = New System.Windows.Forms.Label()
        Me.lblFont1 = New System.Windows.Forms.Label()
        Me.FontDialog1 = New System.Windows.Forms.FontDialog()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.cmdSelectProxCircleColor = New System.Windows.Forms.Button()
        Me.cmdResetProxCircleColor = New System.Windows.Forms.Button()
        Me.cmdSelectFont = New System.Windows.Forms.Button()
        Me.cmdSelectPosBitmap = New System.Windows.Forms.Button()
        Me.cmdSym = New System.Windows.Forms.Button()
        Me.cmdResetPosBitmap = New System.Windows.Forms.Button()
        Me.cmdResetFont = New System.Windows.Forms.Button()
        Me.cmdOk = New System.Windows.Forms.Button()
        Me.txtSym = New System.Windows.Forms.TextBox()
        Me.OpenFileDialog1 = New System.Windows.Forms.OpenFileDialog()
        Me.txtDateTime = New System.Windows.Forms.TextBox()
        Me.lblDateTime = New System.Windows.Forms.Label()
        Me.chkProxCircleVis = New System.Windows.Forms.CheckBox()
        Me.lblProxCircleVis = New System.Windows.Forms.Label()
        Me.lblProxCircleWidthMetersUM = New System.Windows.Forms.Label()
        Me.lblProxCircleFillOpacity1 = New System.Windows.Forms.Label()
        Me.numProxCircleFillOpacity = New System.Windows.Forms.NumericUpDown()
        Me.lblProxCircleFillOpacity = New System.Windows.Forms.Label()
        Me.lblProxCircleWidthMeters = New System.Windows.Forms.Label()
        Me.numProxCircleWidthMeters = New System.Windows.Forms.NumericUpDown()
        Me.lblProxCircleColor = New System.Windows.Forms.Label()
        Me.lblProxCircleColor1 = New System.Windows.Forms.Label()
        Me.picPosBitmap = New System.Windows.Forms.PictureBox()
        Me.picImageTopLeft = New System.Windows.Forms.PictureBox()
        Me.picImageBottomRight = New System.Windows.Forms.PictureBox()
        Me.picImageBottomLeft = New System.Windows.Forms.PictureBox()
        Me.picImageTopRight = New System.Windows.Forms.PictureBox()
        Me.picImageCenter = New System.Windows.Forms.PictureBox()
        Me.TabControl1 = New WinForm.TabControlPlus()
        Me.tabGeneral = New System.Windows.Forms.TabPage()
        Me.lblEleUM = New System.Windows.Forms.Label()
        Me.tabBitmap = New System.Windows.Forms.TabPage()
        Me.tabLabel = New System.Windows.Forms.TabPage()
        Me.numRotation = New System.Windows.Forms.NumericUpDown()
        Me.numShiftY = New System.Windows.Forms.NumericUpDown()
        Me.numShiftX = New System.Windows.Forms.NumericUpDown()
        Me.lblRotation = New System.Windows.Forms.Label()
        Me.lblShiftY = New System.Windows.Forms.Label()
        Me.lblShiftX = New System.Windows.Forms.Label()
        Me.tabProximity = New System.Windows.Forms.TabPage()
        Me.chkCenter = New System.Windows.Forms.CheckBox()
        CType(Me.numProxCircleFillOpacity, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.numProxCircleWidthMeters, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picPosBitmap, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picImageTopLeft, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picImageBottomRight, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picImageBottomLeft, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picImageTopRight, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picImageCenter, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabControl1.SuspendLayout()
        Me.tabGeneral.SuspendLayout()
        Me.tabBitmap.SuspendLayout()
        Me.tabLabel.SuspendLayout()
        CType(Me.numRotation, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.numShiftY, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.numShiftX, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tabProximity.SuspendLayout()
        Me.SuspendLayout()
        '
        'lblSym
        '
        resources.ApplyResources(Me.lblSym, "lblSym")
        Me.lblSym.Name = "lblSym"
        '
        'lblSrc
        '
        resources.ApplyResources(Me.lblSrc, "lblSrc")
        Me.lblSrc.Name = "lblSrc"
        '
        'lblDesc
        '
        resources.ApplyResources(Me.lblDesc, "lblDesc")
        Me.lblDesc.Name = "lblDesc"
        '
        'lblCmt
        '
        resources.ApplyResources(Me.lblCmt, "lblCmt")
        Me.lblCmt.Name = "lblCmt"
        '
        'lblName
        '
        resources.ApplyResources(Me.lblName, "lblName")
        Me.lblName.Name = "lblName"
        '
        'cmdApply
        '
        resources.ApplyResources(Me.cmdApply, "cmdApply")
        Me.cmdApply.Name = "cmdApply"
        '
        'txtName
        '
        resources.ApplyResources(Me.txtName, "txtName")
        Me.txtName.Name = "txtName"
        '
        'txtCmt
        '
        resources.ApplyResources(Me.txtCmt, "txtCmt")
        Me.txtCmt.Name = "txtCmt"
        '
        'cmdCancel
        '
        resources.ApplyResources(Me.cmdCancel, "cmdCancel")
        Me.cmdCancel.Name = "cmdCancel"
        '
        'lblHref
        '
        resources.ApplyResources(Me.lblHref, "lblHref")
        Me.lblHref.Name = "lblHref"
        '
        'lblType
        '
        resources.ApplyResources(Me.lblType, "lblType")
        Me.lblType.Name = "lblType"
        '
        'lblEle
        '
        resources.ApplyResources(Me.lblEle, "lblEle")
        Me.lblEle.Name = "lblEle"
        '
        'txtDesc
        '
        resources.ApplyResources(Me.txtDesc, "txtDesc")
        Me.txtDesc.Name = "txtDesc"
        '
        'txtSrc
        '
        resources.ApplyResources(Me.txtSrc, "txtSrc")
        Me.txtSrc.Name = "txtSrc"
        '
        'txtHref
        '
        resources.ApplyResources(Me.txtHref, "txtHref")
        Me.txtHref.Name = "txtHref"
        '
        'txtType
        '
        resources.ApplyResources(Me.txtType, "txtType")
        Me.txtType.Name = "txtType"
        '
        'txtEle
        '
        resources.ApplyResources(Me.txtEle, "txtEle")
        Me.txtEle.Name = "txtEle"
        '
        'lblTitle
        '
        resources.ApplyResources(Me.lblTitle, "lblTitle")
        Me.lblTitle.Name = "lblTitle"
        '
        'lblPosBitmap
        '
        resources.ApplyResources(Me.lblPosBitmap, "lblPosBitmap")
        Me.lblPosBitmap.Name = "lblPosBitmap"
        '
        'lblShapeVis
        '
        resources.ApplyResources(Me.lblShapeVis, "lblShapeVis")
        Me.lblShapeVis.Name = "lblShapeVis"
        '
        'lblLabelVis
        '
        resources.ApplyResources(Me.lblLabelVis, "lblLabelVis")
        Me.lblLabelVis.Name = "lblLabelVis"
        '
        'chkShapeVis
        '
        Me.chkShapeVis.Checked = True
        Me.chkShapeVis.CheckState = System.Windows.Forms.CheckState.Indeterminate
        resources.ApplyResources(Me.chkShapeVis, "chkShapeVis")
        Me.chkShapeVis.Name = "chkShapeVis"
        Me.chkShapeVis.ThreeState = True
        Me.chkShapeVis.UseVisualStyleBackColor = True
        '
        'chkLabelVis
        '
        Me.chkLabelVis.Checked = True
        Me.chkLabelVis.CheckState = System.Windows.Forms.CheckState.Indeterminate
        resources.ApplyResources(Me.chkLabelVis, "chkLabelVis")
        Me.chkLabelVis.Name = "chkLabelVis"
        Me.chkLabelVis.ThreeState = True
        Me.chkLabelVis.UseVisualStyleBackColor = True
        '
        'cntCoordinateWpt
        '
        Me.cntCoordinateWpt.CodeOLC = ""
        Me.cntCoordinateWpt.CoordFound = Nothing
        Me.cntCoordinateWpt.CoordGps = Nothing
        Me.cntCoordinateWpt.CoordHome = Nothing
        Me.cntCoordinateWpt.DatumFound = Nothing
        Me.cntCoordinateWpt.DatumGps = Nothing
        Me.cntCoordinateWpt.DatumHome = Nothing
        Me.cntCoordinateWpt.DatumMet = Nothing
        Me.cntCoordinateWpt.DatumRif = CType(resources.GetObject("cntCoordinateWpt.DatumRif"), Cartography.XsdDatums.datumType)
        Me.cntCoordinateWpt.DatumStd = Nothing
        Me.cntCoordinateWpt.DecimalDeg = 6
        Me.cntCoordinateWpt.DecimalMet = 1
        Me.cntCoordinateWpt.DecimalMin = 3
        Me.cntCoordinateWpt.DecimalRad = 15
        Me.cntCoordinateWpt.DecimalSec = 1
        Me.cntCoordinateWpt.DefEastWest = "E"
        Me.cntCoordinateWpt.DefNorthSouth = "N"
        Me.cntCoordinateWpt.LatitudeDeg = Double.MinValue
        Me.cntCoordinateWpt.LatitudeDMMDeg = Integer.MinValue
        Me.cntCoordinateWpt.LatitudeDMMMin = Double.MinValue
        Me.cntCoordinateWpt.LatitudeDMSDeg = Integer.MinValue
        Me.cntCoordinateWpt.LatitudeDMSMin = Integer.MinValue
        Me.cntCoordinateWpt.LatitudeDMSSec = Double.MinValue
        Me.cntCoordinateWpt.LatitudeGeoRef = CType(-32768, Short)
        Me.cntCoordinateWpt.LatitudeRad = Double.MinValue
        Me.cntCoordinateWpt.LatitudeUTM = Double.MinValue
        resources.ApplyResources(Me.cntCoordinateWpt, "cntCoordinateWpt")
        Me.cntCoordinateWpt.LongitudeDeg = Double.MinValue
        Me.cntCoordinateWpt.LongitudeDMMDeg = Integer.MinValue
        Me.cntCoordinateWpt.LongitudeDMMMin = Double.MinValue
        Me.cntCoordinateWpt.LongitudeDMSDeg = Integer.MinValue
        Me.cntCoordinateWpt.LongitudeDMSMin = Integer.MinValue
        Me.cntCoordinateWpt.LongitudeDMSSec = Double.MinValue
        Me.cntCoordinateWpt.LongitudeGeoRef = CType(-32768, Short)
        Me.cntCoordinateWpt.LongitudeRad = Double.MinValue
        Me.cntCoordinateWpt.LongitudeUTM = Double.MinValue
        Me.cntCoordinateWpt.MetricAdvise = Nothing
        Me.cntCoordinateWpt.MetX = Double.MinValue
        Me.cntCoordinateWpt.MetY = Double.MinValue
        Me.cntCoordinateWpt.Name = "cntCoordinateWpt"
        Me.cntCoordinateWpt.OnlyRead = False
        Me.cntCoordinateWpt.PlaceOLC = ""
        Me.cntCoordinateWpt.ProjectionMet = Nothing
        Me.cntCoordinateWpt.ProxyHost = ""
        Me.cntCoordinateWpt.ProxyPassword = ""
        Me.cntCoordinateWpt.ProxyPort = 0
        Me.cntCoordinateWpt.ProxyUserName = ""
        Me.cntCoordinateWpt.Q15DegGeoRef = ""
        Me.cntCoordinateWpt.Q1DegGeoRef = ""
        Me.cntCoordinateWpt.SQ100000MGRS = ""
        Me.cntCoordinateWpt.SQ100000USNG = ""
        Me.cntCoordinateWpt.TabSelected = 0
        Me.cntCoordinateWpt.Theme = "light"
        Me.cntCoordinateWpt.XBNG = Integer.MinValue
        Me.cntCoordinateWpt.XECEF = Double.MinValue
        Me.cntCoordinateWpt.XIG = Integer.MinValue
        Me.cntCoordinateWpt.XMGRS = Integer.MinValue
        Me.cntCoordinateWpt.XUSNG = Integer.MinValue
        Me.cntCoordinateWpt.YBNG = Integer.MinValue
        Me.cntCoordinateWpt.YECEF = Double.MinValue
        Me.cntCoordinateWpt.YIG = Integer.MinValue
        Me.cntCoordinateWpt.YMGRS = Integer.MinValue
        Me.cntCoordinateWpt.YUSNG = Integer.MinValue
        Me.cntCoordinateWpt.ZECEF = Double.MinValue
        Me.cntCoordinateWpt.ZoneBNG = ""
        Me.cntCoordinateWpt.ZoneIG = ""
        Me.cntCoordinateWpt.ZoneMGRS = ""
        Me.cntCoordinateWpt.ZoneNSUTM = "N"c
        Me.cntCoordinateWpt.ZoneUSNG = ""
        Me.cntCoordinateWpt.ZoneUTM = ""
        '
        'lblFont
        '
        resources.ApplyResources(Me.lblFont, "lblFont")
        Me.lblFont.BackColor = System.Drawing.Color.FromArgb(160, 160, 160)
        Me.lblFont.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblFont.ForeColor = System.Drawing.SystemColors.WindowText
        Me.lblFont.Name = "lblFont"
        '
        'lblFont1
        '
        resources.ApplyResources(Me.lblFont1, "lblFont1")
        Me.lblFont1.Name = "lblFont1"
        '
        'cmdSelectProxCircleColor
        '
        Me.cmdSelectProxCircleColor.BackgroundImage = My.Resources.imgVarie.combo
        resources.ApplyResources(Me.cmdSelectProxCircleColor, "cmdSelectProxCircleColor")
        Me.cmdSelectProxCircleColor.Name = "cmdSelectProxCircleColor"
        Me.ToolTip1.SetToolTip(Me.cmdSelectProxCircleColor, resources.GetString("cmdSelectProxCircleColor.ToolTip"))
        '
        'cmdResetProxCircleColor
        '
        resources.ApplyResources(Me.cmdResetProxCircleColor, "cmdResetProxCircleColor")
        Me.cmdResetProxCircleColor.Name = "cmdResetProxCircleColor"
        Me.ToolTip1.SetToolTip(Me.cmdResetProxCircleColor, resources.GetString("cmdResetProxCircleColor.ToolTip"))
        '
        'cmdSelectFont
        '
        Me.cmdSelectFont.BackgroundImage = My.Resources.imgVarie.combo
        resources.ApplyResources(Me.cmdSelectFont, "cmdSelectFont")
        Me.cmdSelectFont.Name = "cmdSelectFont"
        Me.ToolTip1.SetToolTip(Me.cmdSelectFont, resources.GetString("cmdSelectFont.ToolTip"))
        '
        'cmdSelectPosBitmap
        '
        Me.cmdSelectPosBitmap.BackgroundImage = My.Resources.imgVarie.combo
        resources.ApplyResources(Me.cmdSelectPosBitmap, "cmdSelectPosBitmap")
        Me.cmdSelectPosBitmap.Name = "cmdSelectPosBitmap"
        Me.ToolTip1.SetToolTip(Me.cmdSelectPosBitmap, resources.GetString("cmdSelectPosBitmap.ToolTip"))
        '
        'cmdSym
        '
        Me.cmdSym.BackgroundImage = My.Resources.imgVarie.combo
        resources.ApplyResources(Me.cmdSym, "cmdSym")
        Me.cmdSym.Name = "cmdSym"
        Me.ToolTip1.SetToolTip(Me.cmdSym, resources.GetString("cmdSym.ToolTip"))
        '
        'cmdResetPosBitmap
        '
        Me.cmdResetPosBitmap.BackgroundImage = My.Resources.imgVarie.clear
        resources.ApplyResources(Me.cmdResetPosBitmap, "cmdResetPosBitmap")
        Me.cmdResetPosBitmap.Name = "cmdResetPosBitmap"
        Me.ToolTip1.SetToolTip(Me.cmdResetPosBitmap, resources.GetString("cmdResetPosBitmap.ToolTip"))
        '
        'cmdResetFont
        '
        resources.ApplyResources(Me.cmdResetFont, "cmdResetFont")
        Me.cmdResetFont.Name = "cmdResetFont"
        Me.ToolTip1.SetToolTip(Me.cmdResetFont, resources.GetString("cmdResetFont.ToolTip"))
        '
        'cmdOk
        '
        resources.ApplyResources(Me.cmdOk, "cmdOk")
        Me.cmdOk.Name = "cmdOk"
        '
        'txtSym
        '
        resources.ApplyResources(Me.txtSym, "txtSym")
        Me.txtSym.Name = "txtSym"
        '
        'OpenFileDialog1
        '
        Me.OpenFileDialog1.FileName = "OpenFileDialog1"
        '
        'txtDateTime
        '
        resources.ApplyResources(Me.txtDateTime, "txtDateTime")
        Me.txtDateTime.Name = "txtDateTime"
        '
        'lblDateTime
        '
        resources.ApplyResources(Me.lblDateTime, "lblDateTime")
        Me.lblDateTime.Name = "lblDateTime"
        '
        'chkProxCircleVis
        '
        Me.chkProxCircleVis.Checked = True
        Me.chkProxCircleVis.CheckState = System.Windows.Forms.CheckState.Indeterminate
        resources.ApplyResources(Me.chkProxCircleVis, "chkProxCircleVis")
        Me.chkProxCircleVis.Name = "chkProxCircleVis"
        Me.chkProxCircleVis.ThreeState = True
        Me.chkProxCircleVis.UseVisualStyleBackColor = True
        '
        'lblProxCircleVis
        '
        resources.ApplyResources(Me.lblProxCircleVis, "lblProxCircleVis")
        Me.lblProxCircleVis.Name = "lblProxCircleVis"
        '
        'lblProxCircleWidthMetersUM
        '
        resources.ApplyResources(Me.lblProxCircleWidthMetersUM, "lblProxCircleWidthMetersUM")
        Me.lblProxCircleWidthMetersUM.Name = "lblProxCircleWidthMetersUM"
        '
        'lblProxCircleFillOpacity1
        '
        resources.ApplyResources(Me.lblProxCircleFillOpacity1, "lblProxCircleFillOpacity1")
        Me.lblProxCircleFillOpacity1.Name = "lblProxCircleFillOpacity1"
        '
        'numProxCircleFillOpacity
        '
        Me.numProxCircleFillOpacity.DecimalPlaces = 2
        Me.numProxCircleFillOpacity.Increment = New Decimal(New Integer() {1, 0, 0, 65536})
        resources.ApplyResources(Me.numProxCircleFillOpacity, "numProxCircleFillOpacity")
        Me.numProxCircleFillOpacity.Maximum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.numProxCircleFillOpacity.Name = "numProxCircleFillOpacity"
        Me.numProxCircleFillOpacity.Value = New Decimal(New Integer() {25, 0, 0, 131072})
        '
        'lblProxCircleFillOpacity
        '
        resources.ApplyResources(Me.lblProxCircleFillOpacity, "lblProxCircleFillOpacity")
        Me.lblProxCircleFillOpacity.Name = "lblProxCircleFillOpacity"
        '
        'lblProxCircleWidthMeters
        '
        resources.ApplyResources(Me.lblProxCircleWidthMeters, "lblProxCircleWidthMeters")
        Me.lblProxCircleWidthMeters.Name = "lblProxCircleWidthMeters"
        '
        'numProxCircleWidthMeters
        '
        Me.numProxCircleWidthMeters.DecimalPlaces = 1
        resources.ApplyResources(Me.numProxCircleWidthMeters, "numProxCircleWidthMeters")
        Me.numProxCircleWidthMeters.Maximum = New Decimal(New Integer() {500, 0, 0, 0})
        Me.numProxCircleWidthMeters.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.numProxCircleWidthMeters.Name = "numProxCircleWidthMeters"
        Me.numProxCircleWidthMeters.Value = New Decimal(New Integer() {20, 0, 0, 0})
        '
        'lblProxCircleColor
        '
        Me.lblProxCircleColor.BackColor = System.Drawing.SystemColors.Window
        Me.lblProxCircleColor.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblProxCircleColor.ForeColor = System.Drawing.SystemColors.WindowText
        resources.ApplyResources(Me.lblProxCircleColor, "lblProxCircleColor")
        Me.lblProxCircleColor.Name = "lblProxCircleColor"
        '
        'lblProxCircleColor1
        '
        resources.ApplyResources(Me.lblProxCircleColor1, "lblProxCircleColor1")
        Me.lblProxCircleColor1.Name = "lblProxCircleColor1"
        '
        'picPosBitmap
        '
        resources.ApplyResources(Me.picPosBitmap, "picPosBitmap")
        Me.picPosBitmap.Name = "picPosBitmap"
        Me.picPosBitmap.TabStop = False
        '
        'picImageTopLeft
        '
        Me.picImageTopLeft.BackColor = System.Drawing.Color.FromArgb(128, 255, 0)
        resources.ApplyResources(Me.picImageTopLeft, "picImageTopLeft")
        Me.picImageTopLeft.Image = My.Resources.imgVarie.attribImgTopLeft
        Me.picImageTopLeft.Name = "picImageTopLeft"
        Me.picImageTopLeft.TabStop = False
        '
        'picImageBottomRight
        '
        Me.picImageBottomRight.BackColor = System.Drawing.Color.FromArgb(128, 255, 0)
        resources.ApplyResources(Me.picImageBottomRight, "picImageBottomRight")
        Me.picImageBottomRight.Image = My.Resources.imgVarie.attribImgBottomRight
        Me.picImageBottomRight.Name = "picImageBottomRight"
        Me.picImageBottomRight.TabStop = False
        '
        'picImageBottomLeft
        '
        Me.picImageBottomLeft.BackColor = System.Drawing.Color.FromArgb(128, 255, 0)
        resources.ApplyResources(Me.picImageBottomLeft, "picImageBottomLeft")
        Me.picImageBottomLeft.Image = My.Resources.imgVarie.attribImgBottomLeft
        Me.picImageBottomLeft.Name = "picImageBottomLeft"
        Me.picImageBottomLeft.TabStop = False
        '
        'picImageTopRight
        '
        Me.picImageTopRight.BackColor = System.Drawing.Color.FromArgb(128, 255, 0)
        resources.ApplyResources(Me.picImageTopRight, "picImageTopRight")
        Me.picImageTopRight.Image = My.Resources.imgVarie.attribImgTopRight
        Me.picImageTopRight.Name = "picImageTopRight"
        Me.picImageTopRight.TabStop = False
        '
        'picImageCenter
        '
        Me.picImageCenter.BackColor = System.Drawing.Color.FromArgb(128, 255, 0)
        resources.ApplyResources(Me.picImageCenter, "picImageCenter")
        Me.picImageCenter.Image = My.Resources.imgVarie.attribImgCenter
        Me.picImageCenter.Name = "picImageCenter"
        Me.picImageCenter.TabStop = False
        '
        'TabControl1
        '
        Me.TabControl1.Controls.Add(Me.tabGeneral)
        Me.TabControl1.Controls.Add(Me.tabBitmap)
        Me.TabControl1.Controls.Add(Me.tabLabel)
        Me.TabControl1.Controls.Add(Me.tabProximity)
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
        'tabGeneral
        '
        Me.tabGeneral.Controls.Add(Me.lblEleUM)
        Me.tabGeneral.Controls.Add(Me.txtName)
        Me.tabGeneral.Controls.Add(Me.lblName)
        Me.tabGeneral.Controls.Add(Me.lblCmt)
        Me.tabGeneral.Controls.Add(Me.lblDesc)
        Me.tabGeneral.Controls.Add(Me.lblSrc)
        Me.tabGeneral.Controls.Add(Me.lblSym)
        Me.tabGeneral.Controls.Add(Me.txtCmt)
        Me.tabGeneral.Controls.Add(Me.lblHref)
        Me.tabGeneral.Controls.Add(Me.lblType)
        Me.tabGeneral.Controls.Add(Me.lblEle)
        Me.tabGeneral.Controls.Add(Me.txtDesc)
        Me.tabGeneral.Controls.Add(Me.txtSrc)
        Me.tabGeneral.Controls.Add(Me.txtHref)
        Me.tabGeneral.Controls.Add(Me.txtType)
        Me.tabGeneral.Controls.Add(Me.txtDateTime)
        Me.tabGeneral.Controls.Add(Me.txtEle)
        Me.tabGeneral.Controls.Add(Me.lblDateTime)
        Me.tabGeneral.Controls.Add(Me.txtSym)
        Me.tabGeneral.Controls.Add(Me.cmdSym)
        Me.tabGeneral.Controls.Add(Me.cntCoordinateWpt)
        Me.tabGeneral.Controls.Add(Me.lblShapeVis)
        Me.tabGeneral.Controls.Add(Me.chkShapeVis)
        resources.ApplyResources(Me.tabGeneral, "tabGeneral")
        Me.tabGeneral.Name = "tabGeneral"
        '
        'lblEleUM
        '
        resources.ApplyResources(Me.lblEleUM, "lblEleUM")
        Me.lblEleUM.Name = "lblEleUM"
        '
        'tabBitmap
        '
        Me.tabBitmap.Controls.Add(Me.lblPosBitmap)
        Me.tabBitmap.Controls.Add(Me.picPosBitmap)
        Me.tabBitmap.Controls.Add(Me.cmdResetPosBitmap)
        Me.tabBitmap.Controls.Add(Me.cmdSelectPosBitmap)
        resources.ApplyResources(Me.tabBitmap, "tabBitmap")
        Me.tabBitmap.Name = "tabBitmap"
        '
        'tabLabel
        '
        Me.tabLabel.Controls.Add(Me.numRotation)
        Me.tabLabel.Controls.Add(Me.numShiftY)
        Me.tabLabel.Controls.Add(Me.numShiftX)
        Me.tabLabel.Controls.Add(Me.lblRotation)
        Me.tabLabel.Controls.Add(Me.lblShiftY)
        Me.tabLabel.Controls.Add(Me.lblShiftX)
        Me.tabLabel.Controls.Add(Me.lblLabelVis)
        Me.tabLabel.Controls.Add(Me.chkLabelVis)
        Me.tabLabel.Controls.Add(Me.lblFont1)
        Me.tabLabel.Controls.Add(Me.lblFont)
        Me.tabLabel.Controls.Add(Me.cmdResetFont)
        Me.tabLabel.Controls.Add(Me.cmdSelectFont)
        resources.ApplyResources(Me.tabLabel, "tabLabel")
        Me.tabLabel.Name = "tabLabel"
        '
        'numRotation
        '
        Me.numRotation.DecimalPlaces = 1
        resources.ApplyResources(Me.numRotation, "numRotation")
        Me.numRotation.Maximum = New Decimal(New Integer() {180, 0, 0, 0})
        Me.numRotation.Minimum = New Decimal(New Integer() {180, 0, 0, Integer.MinValue})
        Me.numRotation.Name = "numRotation"
        '
        'numShiftY
        '
        resources.ApplyResources(Me.numShiftY, "numShiftY")
        Me.numShiftY.Minimum = New Decimal(New Integer() {100, 0, 0, Integer.MinValue})
        Me.numShiftY.Name = "numShiftY"
        '
        'numShiftX
        '
        resources.ApplyResources(Me.numShiftX, "numShiftX")
        Me.numShiftX.Minimum = New Decimal(New Integer() {100, 0, 0, Integer.MinValue})
        Me.numShiftX.Name = "numShiftX"
        '
        'lblRotation
        '
        resources.ApplyResources(Me.lblRotation, "lblRotation")
        Me.lblRotation.Name = "lblRotation"
        '
        'lblShiftY
        '
        resources.ApplyResources(Me.lblShiftY, "lblShiftY")
        Me.lblShiftY.Name = "lblShiftY"
        '
        'lblShiftX
        '
        resources.ApplyResources(Me.lblShiftX, "lblShiftX")
        Me.lblShiftX.Name = "lblShiftX"
        '
        'tabProximity
        '
        Me.tabProximity.Controls.Add(Me.lblProxCircleVis)
        Me.tabProximity.Controls.Add(Me.chkProxCircleVis)
        Me.tabProximity.Controls.Add(Me.lblProxCircleWidthMetersUM)
        Me.tabProximity.Controls.Add(Me.lblProxCircleColor1)
        Me.tabProximity.Controls.Add(Me.lblProxCircleFillOpacity1)
        Me.tabProximity.Controls.Add(Me.lblProxCircleColor)
        Me.tabProximity.Controls.Add(Me.numProxCircleFillOpacity)
        Me.tabProximity.Controls.Add(Me.cmdResetProxCircleColor)
        Me.tabProximity.Controls.Add(Me.lblProxCircleFillOpacity)
        Me.tabProximity.Controls.Add(Me.cmdSelectProxCircleColor)
        Me.tabProximity.Controls.Add(Me.lblProxCircleWidthMeters)
        Me.tabProximity.Controls.Add(Me.numProxCircleWidthMeters)
        resources.ApplyResources(Me.tabProximity, "tabProximity")
        Me.tabProximity.Name = "tabProximity"
        '
        'chkCenter
        '
        resources.ApplyResources(Me.chkCenter, "chkCenter")
        Me.chkCenter.BackColor = System.Drawing.SystemColors.Control
        Me.chkCenter.Name = "chkCenter"
        Me.chkCenter.UseVisualStyleBackColor = False
        '
        'frmAttribWaypoint
        '
        resources.ApplyResources(Me, "$this")
        Me.Controls.Add(Me.chkCenter)
        Me.Controls.Add(Me.TabControl1)
        Me.Controls.Add(Me.cmdOk)
        Me.Controls.Add(Me.lblTitle)
        Me.Controls.Add(Me.cmdCancel)
        Me.Controls.Add(Me.cmdApply)
        Me.Controls.Add(Me.picImageTopLeft)
        Me.Controls.Add(Me.picImageTopRight)
        Me.Controls.Add(Me.picImageBottomLeft)
        Me.Controls.Add(Me.picImageBottomRight)
        Me.Controls.Add(Me.picImageCenter)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.KeyPreview = True
        Me.Name = "frmAttribWaypoint"
        Me.ShowInTaskbar = False
        Me.TransparencyKey = System.Drawing.Color.FromArgb(128, 255, 0)
        CType(Me.numProxCircleFillOpacity, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.numProxCircleWidthMeters, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picPosBitmap, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picImageTopLeft, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picImageBottomRight, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picImageBottomLeft, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picImageTopRight, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picImageCenter, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabControl1.ResumeLayout(False)
        Me.tabGeneral.ResumeLayout(False)
        Me.tabGeneral.PerformLayout()
        Me.tabBitmap.ResumeLayout(False)
        Me.tabBitmap.PerformLayout()
        Me.tabLabel.ResumeLayout(False)
        Me.tabLabel.PerformLayout()
        CType(Me.numRotation, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.numShiftY, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.numShiftX, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tabProximity.ResumeLayout(False)
        Me.tabProximity.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents cmdApply As Button
    Friend WithEvents cmdCancel As Button
    Friend WithEvents picImageTopLeft As PictureBox
    Friend WithEvents picImageBottomRight As PictureBox
    Friend WithEvents picImageBottomLeft As PictureBox
    Friend WithEvents picImageTopRight As PictureBox
    Friend WithEvents lblName As Label
    Friend WithEvents lblType As Label
    Friend WithEvents lblDesc As Label
    Friend WithEvents lblCmt As Label
    Friend WithEvents lblSym As Label
    Friend WithEvents lblSrc As Label
    Friend WithEvents lblHref As Label
    Friend WithEvents lblEle As Label
    Friend WithEvents txtName As TextBox
    Friend WithEvents txtCmt As TextBox
    Friend WithEvents txtDesc As TextBox
    Friend WithEvents txtSrc As TextBox
    Friend WithEvents txtHref As TextBox
    Friend WithEvents txtType As TextBox
    Friend WithEvents txtEle As TextBox
    Friend WithEvents lblTitle As Label
    Friend WithEvents lblShapeVis As Label
    Friend WithEvents lblLabelVis As Label
    Friend WithEvents lblPosBitmap As Label
    Friend WithEvents chkShapeVis As CheckBox
    Friend WithEvents chkLabelVis As CheckBox
    Friend WithEvents ColorDialog1 As ColorDialog
    Friend WithEvents lblFont As Label
    Friend WithEvents lblFont1 As Label
    Friend WithEvents FontDialog1 As FontDialog
    Friend WithEvents cmdResetFont As Button
    Friend WithEvents picPosBitmap As System.Windows.Forms.PictureBox
    Friend WithEvents ToolTip1 As ToolTip
    Friend WithEvents cmdResetPosBitmap As Button
    Friend WithEvents cmdOk As Button
    Friend WithEvents txtSym As TextBox
    Friend WithEvents cmdSym As Button
    Friend WithEvents cmdSelectPosBitmap As Button
    Friend WithEvents cmdSelectFont As Button
    Friend WithEvents OpenFileDialog1 As OpenFileDialog
    Friend WithEvents txtDateTime As TextBox
    Friend WithEvents lblDateTime As Label
    Friend WithEvents chkProxCircleVis As System.Windows.Forms.CheckBox
    Friend WithEvents lblProxCircleVis As System.Windows.Forms.Label
    Friend WithEvents lblProxCircleWidthMetersUM As System.Windows.Forms.Label
    Friend WithEvents lblProxCircleFillOpacity1 As System.Windows.Forms.Label
    Friend WithEvents numProxCircleFillOpacity As System.Windows.Forms.NumericUpDown
    Friend WithEvents lblProxCircleFillOpacity As System.Windows.Forms.Label
    Friend WithEvents lblProxCircleWidthMeters As System.Windows.Forms.Label
    Friend WithEvents numProxCircleWidthMeters As System.Windows.Forms.NumericUpDown
    Friend WithEvents cmdSelectProxCircleColor As System.Windows.Forms.Button
    Friend WithEvents cmdResetProxCircleColor As System.Windows.Forms.Button
    Friend WithEvents lblProxCircleColor As System.Windows.Forms.Label
    Friend WithEvents lblProxCircleColor1 As System.Windows.Forms.Label
    Friend WithEvents picImageCenter As System.Windows.Forms.PictureBox
    Friend WithEvents TabControl1 As WinForm.TabControlPlus
    Friend WithEvents tabGeneral As System.Windows.Forms.TabPage
    Friend WithEvents tabBitmap As System.Windows.Forms.TabPage
    Friend WithEvents tabLabel As System.Windows.Forms.TabPage
    Friend WithEvents tabProximity As System.Windows.Forms.TabPage
    Friend WithEvents lblEleUM As System.Windows.Forms.Label
    Friend WithEvents lblRotation As System.Windows.Forms.Label
    Friend WithEvents lblShiftY As System.Windows.Forms.Label
    Friend WithEvents lblShiftX As System.Windows.Forms.Label
    Friend WithEvents numShiftX As System.Windows.Forms.NumericUpDown
    Friend WithEvents numRotation As System.Windows.Forms.NumericUpDown
    Friend WithEvents numShiftY As System.Windows.Forms.NumericUpDown
    Friend WithEvents chkCenter As CheckBox
    Friend WithEvents cntCoordinateWpt As Cartography.Coordinate
End Class
