Namespace OkMap
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmAttribWaypoint
    Inherits WeifenLuo.WinFormsUI.Docking.DockContent

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmAttribWaypoint))
        Me.picImageTopLeft = New System.Windows.Forms.PictureBox()
        Me.lblSym = New System.Windows.Forms.Label()
        Me.lblSrc = New System.Windows.Forms.Label()
        Me.lblDesc = New System.Windows.Forms.Label()
        Me.lblCmt = New System.Windows.Forms.Label()
        Me.lblName = New System.Windows.Forms.Label()
        Me.cmdApply = New System.Windows.Forms.Button()
        Me.txtName = New System.Windows.Forms.TextBox()
        Me.txtCmt = New System.Windows.Forms.TextBox()
        Me.cmdCancel = New System.Windows.Forms.Button()
        Me.picImageBottomRight = New System.Windows.Forms.PictureBox()
        Me.picImageBottomLeft = New System.Windows.Forms.PictureBox()
        Me.picImageTopRight = New System.Windows.Forms.PictureBox()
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
        Me.CntCoordinateWpt = New Cartography.Coordinate()
        Me.lblFont = New System.Windows.Forms.Label()
        Me.lblFont1 = New System.Windows.Forms.Label()
        Me.FontDialog1 = New System.Windows.Forms.FontDialog()
        Me.cmdResetFont = New System.Windows.Forms.Button()
        Me.picPosBitmap = New System.Windows.Forms.PictureBox()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.cmdResetPosBitmap = New System.Windows.Forms.Button()
        Me.cmdSym = New System.Windows.Forms.Button()
        Me.cmdSelectPosBitmap = New System.Windows.Forms.Button()
        Me.cmdSelectFont = New System.Windows.Forms.Button()
        Me.cmdSelectProxCircleColor = New System.Windows.Forms.Button()
        Me.cmdResetProxCircleColor = New System.Windows.Forms.Button()
        Me.cmdOk = New System.Windows.Forms.Button()
        Me.txtSym = New System.Windows.Forms.TextBox()
        Me.cmdSelLocation = New System.Windows.Forms.Button()
        Me.lblScale = New System.Windows.Forms.Label()
        Me.OpenFileDialog1 = New System.Windows.Forms.OpenFileDialog()
        Me.txtDateTime = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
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
        CType(Me.picImageTopLeft, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picImageBottomRight, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picImageBottomLeft, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picImageTopRight, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picPosBitmap, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.numProxCircleFillOpacity, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.numProxCircleWidthMeters, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'picImageTopLeft
        '
        resources.ApplyResources(Me.picImageTopLeft, "picImageTopLeft")
        Me.picImageTopLeft.Image = My.Resources.Immagini.attribImgTopLeft
        Me.picImageTopLeft.Name = "picImageTopLeft"
        Me.picImageTopLeft.TabStop = False
        '
        'lblSym
        '
        resources.ApplyResources(Me.lblSym, "lblSym")
        Me.lblSym.BackColor = System.Drawing.Color.Yellow
        Me.lblSym.Name = "lblSym"
        '
        'lblSrc
        '
        resources.ApplyResources(Me.lblSrc, "lblSrc")
        Me.lblSrc.BackColor = System.Drawing.Color.Yellow
        Me.lblSrc.Name = "lblSrc"
        '
        'lblDesc
        '
        resources.ApplyResources(Me.lblDesc, "lblDesc")
        Me.lblDesc.BackColor = System.Drawing.Color.Yellow
        Me.lblDesc.Name = "lblDesc"
        '
        'lblCmt
        '
        resources.ApplyResources(Me.lblCmt, "lblCmt")
        Me.lblCmt.BackColor = System.Drawing.Color.Yellow
        Me.lblCmt.Name = "lblCmt"
        '
        'lblName
        '
        resources.ApplyResources(Me.lblName, "lblName")
        Me.lblName.BackColor = System.Drawing.Color.Yellow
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
        'picImageBottomRight
        '
        resources.ApplyResources(Me.picImageBottomRight, "picImageBottomRight")
        Me.picImageBottomRight.Image = My.Resources.Immagini.attribImgBottomRight
        Me.picImageBottomRight.Name = "picImageBottomRight"
        Me.picImageBottomRight.TabStop = False
        '
        'picImageBottomLeft
        '
        resources.ApplyResources(Me.picImageBottomLeft, "picImageBottomLeft")
        Me.picImageBottomLeft.Image = My.Resources.Immagini.attribImgBottomLeft
        Me.picImageBottomLeft.Name = "picImageBottomLeft"
        Me.picImageBottomLeft.TabStop = False
        '
        'picImageTopRight
        '
        resources.ApplyResources(Me.picImageTopRight, "picImageTopRight")
        Me.picImageTopRight.Image = My.Resources.Immagini.attribImgTopRight
        Me.picImageTopRight.Name = "picImageTopRight"
        Me.picImageTopRight.TabStop = False
        '
        'lblHref
        '
        resources.ApplyResources(Me.lblHref, "lblHref")
        Me.lblHref.BackColor = System.Drawing.Color.Yellow
        Me.lblHref.Name = "lblHref"
        '
        'lblType
        '
        resources.ApplyResources(Me.lblType, "lblType")
        Me.lblType.BackColor = System.Drawing.Color.Yellow
        Me.lblType.Name = "lblType"
        '
        'lblEle
        '
        resources.ApplyResources(Me.lblEle, "lblEle")
        Me.lblEle.BackColor = System.Drawing.Color.Yellow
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
        Me.lblTitle.BackColor = System.Drawing.Color.Yellow
        Me.lblTitle.Name = "lblTitle"
        '
        'lblPosBitmap
        '
        resources.ApplyResources(Me.lblPosBitmap, "lblPosBitmap")
        Me.lblPosBitmap.BackColor = System.Drawing.Color.Yellow
        Me.lblPosBitmap.Name = "lblPosBitmap"
        '
        'lblShapeVis
        '
        resources.ApplyResources(Me.lblShapeVis, "lblShapeVis")
        Me.lblShapeVis.BackColor = System.Drawing.Color.Yellow
        Me.lblShapeVis.Name = "lblShapeVis"
        '
        'lblLabelVis
        '
        resources.ApplyResources(Me.lblLabelVis, "lblLabelVis")
        Me.lblLabelVis.BackColor = System.Drawing.Color.Yellow
        Me.lblLabelVis.Name = "lblLabelVis"
        '
        'chkShapeVis
        '
        Me.chkShapeVis.BackColor = System.Drawing.Color.Yellow
        Me.chkShapeVis.Checked = True
        Me.chkShapeVis.CheckState = System.Windows.Forms.CheckState.Indeterminate
        resources.ApplyResources(Me.chkShapeVis, "chkShapeVis")
        Me.chkShapeVis.Name = "chkShapeVis"
        Me.chkShapeVis.ThreeState = True
        Me.chkShapeVis.UseVisualStyleBackColor = True
        '
        'chkLabelVis
        '
        Me.chkLabelVis.BackColor = System.Drawing.Color.Yellow
        Me.chkLabelVis.Checked = True
        Me.chkLabelVis.CheckState = System.Windows.Forms.CheckState.Indeterminate
        resources.ApplyResources(Me.chkLabelVis, "chkLabelVis")
        Me.chkLabelVis.Name = "chkLabelVis"
        Me.chkLabelVis.ThreeState = True
        Me.chkLabelVis.UseVisualStyleBackColor = True
        '
        'CntCoordinateWpt
        '
        Me.CntCoordinateWpt.BackColor = System.Drawing.Color.Yellow
        Me.CntCoordinateWpt.DatumAlt = CType(resources.GetObject("CntCoordinateWpt.DatumAlt"), Cartography.XsdDatums.datumType)
        Me.CntCoordinateWpt.DatumRif = CType(resources.GetObject("CntCoordinateWpt.DatumRif"), Cartography.XsdDatums.datumType)
        Me.CntCoordinateWpt.DecimalAlt = 1
        Me.CntCoordinateWpt.DecimalDeg = 6
        Me.CntCoordinateWpt.DecimalMin = 3
        Me.CntCoordinateWpt.DecimalRad = 15
        Me.CntCoordinateWpt.DecimalSec = 1
        Me.CntCoordinateWpt.LatitudeAlt = Double.MinValue
        Me.CntCoordinateWpt.LatitudeDeg = Double.MinValue
        Me.CntCoordinateWpt.LatitudeDMMDeg = Integer.MinValue
        Me.CntCoordinateWpt.LatitudeDMMMin = Double.MinValue
        Me.CntCoordinateWpt.LatitudeDMSDeg = Integer.MinValue
        Me.CntCoordinateWpt.LatitudeDMSMin = Integer.MinValue
        Me.CntCoordinateWpt.LatitudeDMSSec = Double.MinValue
        Me.CntCoordinateWpt.LatitudeGeoRef = Short.MinValue
        Me.CntCoordinateWpt.LatitudeRad = Double.MinValue
        Me.CntCoordinateWpt.LatitudeUTM = Double.MinValue
        resources.ApplyResources(Me.CntCoordinateWpt, "CntCoordinateWpt")
        Me.CntCoordinateWpt.LongitudeAlt = Double.MinValue
        Me.CntCoordinateWpt.LongitudeDeg = Double.MinValue
        Me.CntCoordinateWpt.LongitudeDMMDeg = Integer.MinValue
        Me.CntCoordinateWpt.LongitudeDMMMin = Double.MinValue
        Me.CntCoordinateWpt.LongitudeDMSDeg = Integer.MinValue
        Me.CntCoordinateWpt.LongitudeDMSMin = Integer.MinValue
        Me.CntCoordinateWpt.LongitudeDMSSec = Double.MinValue
        Me.CntCoordinateWpt.LongitudeGeoRef = Short.MinValue
        Me.CntCoordinateWpt.LongitudeRad = Double.MinValue
        Me.CntCoordinateWpt.LongitudeUTM = Double.MinValue
        Me.CntCoordinateWpt.Name = "CntCoordinateWpt"
        Me.CntCoordinateWpt.OnlyRead = False
        Me.CntCoordinateWpt.ProjectionAlt = Nothing
        Me.CntCoordinateWpt.Q15DegGeoRef = ""
        Me.CntCoordinateWpt.Q1DegGeoRef = ""
        Me.CntCoordinateWpt.SQ100000USNG = ""
        Me.CntCoordinateWpt.TabSelected = 0
        Me.CntCoordinateWpt.XBNG = Integer.MinValue
        Me.CntCoordinateWpt.XECEF = Double.MinValue
        Me.CntCoordinateWpt.XIG = Integer.MinValue
        Me.CntCoordinateWpt.XUSNG = Integer.MinValue
        Me.CntCoordinateWpt.YBNG = Integer.MinValue
        Me.CntCoordinateWpt.YECEF = Double.MinValue
        Me.CntCoordinateWpt.YIG = Integer.MinValue
        Me.CntCoordinateWpt.YUSNG = Integer.MinValue
        Me.CntCoordinateWpt.ZECEF = Double.MinValue
        Me.CntCoordinateWpt.ZoneBNG = ""
        Me.CntCoordinateWpt.ZoneIG = ""
        Me.CntCoordinateWpt.ZoneNSUTM = "N"c
        Me.CntCoordinateWpt.ZoneUSNG = ""
        Me.CntCoordinateWpt.ZoneUTM = ""
        '
        'lblFont
        '
        resources.ApplyResources(Me.lblFont, "lblFont")
        Me.lblFont.BackColor = System.Drawing.Color.White
        Me.lblFont.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblFont.Name = "lblFont"
        '
        'lblFont1
        '
        resources.ApplyResources(Me.lblFont1, "lblFont1")
        Me.lblFont1.BackColor = System.Drawing.Color.Yellow
        Me.lblFont1.Name = "lblFont1"
        '
        'cmdResetFont
        '
        resources.ApplyResources(Me.cmdResetFont, "cmdResetFont")
        Me.cmdResetFont.Name = "cmdResetFont"
        Me.ToolTip1.SetToolTip(Me.cmdResetFont, resources.GetString("cmdResetFont.ToolTip"))
        '
        'picPosBitmap
        '
        Me.picPosBitmap.BackColor = System.Drawing.Color.Yellow
        Me.picPosBitmap.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        resources.ApplyResources(Me.picPosBitmap, "picPosBitmap")
        Me.picPosBitmap.Name = "picPosBitmap"
        Me.picPosBitmap.TabStop = False
        '
        'cmdResetPosBitmap
        '
        resources.ApplyResources(Me.cmdResetPosBitmap, "cmdResetPosBitmap")
        Me.cmdResetPosBitmap.Name = "cmdResetPosBitmap"
        Me.ToolTip1.SetToolTip(Me.cmdResetPosBitmap, resources.GetString("cmdResetPosBitmap.ToolTip"))
        '
        'cmdSym
        '
        resources.ApplyResources(Me.cmdSym, "cmdSym")
        Me.cmdSym.Name = "cmdSym"
        Me.ToolTip1.SetToolTip(Me.cmdSym, resources.GetString("cmdSym.ToolTip"))
        '
        'cmdSelectPosBitmap
        '
        resources.ApplyResources(Me.cmdSelectPosBitmap, "cmdSelectPosBitmap")
        Me.cmdSelectPosBitmap.Name = "cmdSelectPosBitmap"
        Me.ToolTip1.SetToolTip(Me.cmdSelectPosBitmap, resources.GetString("cmdSelectPosBitmap.ToolTip"))
        '
        'cmdSelectFont
        '
        resources.ApplyResources(Me.cmdSelectFont, "cmdSelectFont")
        Me.cmdSelectFont.Name = "cmdSelectFont"
        Me.ToolTip1.SetToolTip(Me.cmdSelectFont, resources.GetString("cmdSelectFont.ToolTip"))
        '
        'cmdSelectProxCircleColor
        '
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
        'cmdSelLocation
        '
        resources.ApplyResources(Me.cmdSelLocation, "cmdSelLocation")
        Me.cmdSelLocation.Name = "cmdSelLocation"
        Me.cmdSelLocation.UseVisualStyleBackColor = True
        '
        'lblScale
        '
        Me.lblScale.BackColor = System.Drawing.Color.Yellow
        resources.ApplyResources(Me.lblScale, "lblScale")
        Me.lblScale.Name = "lblScale"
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
        'Label1
        '
        resources.ApplyResources(Me.Label1, "Label1")
        Me.Label1.BackColor = System.Drawing.Color.Yellow
        Me.Label1.Name = "Label1"
        '
        'chkProxCircleVis
        '
        Me.chkProxCircleVis.BackColor = System.Drawing.Color.Yellow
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
        Me.lblProxCircleVis.BackColor = System.Drawing.Color.Yellow
        Me.lblProxCircleVis.Name = "lblProxCircleVis"
        '
        'lblProxCircleWidthMetersUM
        '
        resources.ApplyResources(Me.lblProxCircleWidthMetersUM, "lblProxCircleWidthMetersUM")
        Me.lblProxCircleWidthMetersUM.BackColor = System.Drawing.Color.Yellow
        Me.lblProxCircleWidthMetersUM.Name = "lblProxCircleWidthMetersUM"
        '
        'lblProxCircleFillOpacity1
        '
        resources.ApplyResources(Me.lblProxCircleFillOpacity1, "lblProxCircleFillOpacity1")
        Me.lblProxCircleFillOpacity1.BackColor = System.Drawing.Color.Yellow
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
        Me.lblProxCircleFillOpacity.BackColor = System.Drawing.Color.Yellow
        Me.lblProxCircleFillOpacity.Name = "lblProxCircleFillOpacity"
        '
        'lblProxCircleWidthMeters
        '
        resources.ApplyResources(Me.lblProxCircleWidthMeters, "lblProxCircleWidthMeters")
        Me.lblProxCircleWidthMeters.BackColor = System.Drawing.Color.Yellow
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
        Me.lblProxCircleColor.BackColor = System.Drawing.Color.White
        Me.lblProxCircleColor.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        resources.ApplyResources(Me.lblProxCircleColor, "lblProxCircleColor")
        Me.lblProxCircleColor.Name = "lblProxCircleColor"
        '
        'lblProxCircleColor1
        '
        resources.ApplyResources(Me.lblProxCircleColor1, "lblProxCircleColor1")
        Me.lblProxCircleColor1.BackColor = System.Drawing.Color.Yellow
        Me.lblProxCircleColor1.Name = "lblProxCircleColor1"
        '
        'frmAttribWaypoint
        '
        resources.ApplyResources(Me, "$this")
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.Controls.Add(Me.lblProxCircleWidthMetersUM)
        Me.Controls.Add(Me.lblProxCircleFillOpacity1)
        Me.Controls.Add(Me.numProxCircleFillOpacity)
        Me.Controls.Add(Me.lblProxCircleFillOpacity)
        Me.Controls.Add(Me.lblProxCircleWidthMeters)
        Me.Controls.Add(Me.numProxCircleWidthMeters)
        Me.Controls.Add(Me.cmdSelectProxCircleColor)
        Me.Controls.Add(Me.cmdResetProxCircleColor)
        Me.Controls.Add(Me.lblProxCircleColor)
        Me.Controls.Add(Me.lblProxCircleColor1)
        Me.Controls.Add(Me.chkProxCircleVis)
        Me.Controls.Add(Me.lblProxCircleVis)
        Me.Controls.Add(Me.txtDateTime)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.lblScale)
        Me.Controls.Add(Me.cmdSelLocation)
        Me.Controls.Add(Me.cmdSelectFont)
        Me.Controls.Add(Me.cmdSelectPosBitmap)
        Me.Controls.Add(Me.cmdSym)
        Me.Controls.Add(Me.txtSym)
        Me.Controls.Add(Me.cmdOk)
        Me.Controls.Add(Me.cmdResetPosBitmap)
        Me.Controls.Add(Me.picPosBitmap)
        Me.Controls.Add(Me.cmdResetFont)
        Me.Controls.Add(Me.lblFont)
        Me.Controls.Add(Me.lblFont1)
        Me.Controls.Add(Me.CntCoordinateWpt)
        Me.Controls.Add(Me.chkLabelVis)
        Me.Controls.Add(Me.chkShapeVis)
        Me.Controls.Add(Me.lblLabelVis)
        Me.Controls.Add(Me.lblShapeVis)
        Me.Controls.Add(Me.lblPosBitmap)
        Me.Controls.Add(Me.lblTitle)
        Me.Controls.Add(Me.txtEle)
        Me.Controls.Add(Me.txtType)
        Me.Controls.Add(Me.txtHref)
        Me.Controls.Add(Me.txtSrc)
        Me.Controls.Add(Me.txtDesc)
        Me.Controls.Add(Me.lblEle)
        Me.Controls.Add(Me.lblType)
        Me.Controls.Add(Me.lblHref)
        Me.Controls.Add(Me.cmdCancel)
        Me.Controls.Add(Me.txtCmt)
        Me.Controls.Add(Me.txtName)
        Me.Controls.Add(Me.cmdApply)
        Me.Controls.Add(Me.lblSym)
        Me.Controls.Add(Me.lblSrc)
        Me.Controls.Add(Me.lblDesc)
        Me.Controls.Add(Me.lblCmt)
        Me.Controls.Add(Me.lblName)
        Me.Controls.Add(Me.picImageTopLeft)
        Me.Controls.Add(Me.picImageTopRight)
        Me.Controls.Add(Me.picImageBottomLeft)
        Me.Controls.Add(Me.picImageBottomRight)
        Me.ForeColor = System.Drawing.Color.Black
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.KeyPreview = True
        Me.Name = "frmAttribWaypoint"
        Me.ShowInTaskbar = False
        Me.TransparencyKey = System.Drawing.Color.FromArgb(128, 255, 0)
        CType(Me.picImageTopLeft, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picImageBottomRight, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picImageBottomLeft, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picImageTopRight, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picPosBitmap, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.numProxCircleFillOpacity, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.numProxCircleWidthMeters, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents cmdApply As System.Windows.Forms.Button
    Friend WithEvents cmdCancel As System.Windows.Forms.Button
    Friend WithEvents picImageTopLeft As System.Windows.Forms.PictureBox
    Friend WithEvents picImageBottomRight As System.Windows.Forms.PictureBox
    Friend WithEvents picImageBottomLeft As System.Windows.Forms.PictureBox
    Friend WithEvents picImageTopRight As System.Windows.Forms.PictureBox
    Friend WithEvents lblName As System.Windows.Forms.Label
    Friend WithEvents lblType As System.Windows.Forms.Label
    Friend WithEvents lblDesc As System.Windows.Forms.Label
    Friend WithEvents lblCmt As System.Windows.Forms.Label
    Friend WithEvents lblSym As System.Windows.Forms.Label
    Friend WithEvents lblSrc As System.Windows.Forms.Label
    Friend WithEvents lblHref As System.Windows.Forms.Label
    Friend WithEvents lblEle As System.Windows.Forms.Label
    Friend WithEvents txtName As System.Windows.Forms.TextBox
    Friend WithEvents txtCmt As System.Windows.Forms.TextBox
    Friend WithEvents txtDesc As System.Windows.Forms.TextBox
    Friend WithEvents txtSrc As System.Windows.Forms.TextBox
    Friend WithEvents txtHref As System.Windows.Forms.TextBox
    Friend WithEvents txtType As System.Windows.Forms.TextBox
    Friend WithEvents txtEle As System.Windows.Forms.TextBox
    Friend WithEvents lblTitle As System.Windows.Forms.Label
    Friend WithEvents lblShapeVis As System.Windows.Forms.Label
    Friend WithEvents lblLabelVis As System.Windows.Forms.Label
    Friend WithEvents lblPosBitmap As System.Windows.Forms.Label
    Friend WithEvents chkShapeVis As System.Windows.Forms.CheckBox
    Friend WithEvents chkLabelVis As System.Windows.Forms.CheckBox
    Friend WithEvents ColorDialog1 As System.Windows.Forms.ColorDialog
    Friend WithEvents lblFont As System.Windows.Forms.Label
    Friend WithEvents lblFont1 As System.Windows.Forms.Label
    Friend WithEvents FontDialog1 As System.Windows.Forms.FontDialog
    Friend WithEvents cmdResetFont As System.Windows.Forms.Button
    Friend WithEvents picPosBitmap As System.Windows.Forms.PictureBox
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents cmdResetPosBitmap As System.Windows.Forms.Button
    Friend WithEvents cmdOk As System.Windows.Forms.Button
    Friend WithEvents txtSym As System.Windows.Forms.TextBox
    Friend WithEvents cmdSym As System.Windows.Forms.Button
    Friend WithEvents cmdSelectPosBitmap As System.Windows.Forms.Button
    Friend WithEvents cmdSelectFont As System.Windows.Forms.Button
    Friend WithEvents cmdSelLocation As System.Windows.Forms.Button
    Friend WithEvents lblScale As System.Windows.Forms.Label
    Friend WithEvents OpenFileDialog1 As System.Windows.Forms.OpenFileDialog
    Friend WithEvents txtDateTime As TextBox
    Friend WithEvents Label1 As Label
    Friend WithEvents chkProxCircleVis As System.Windows.Forms.CheckBox
    Friend WithEvents lblProxCircleVis As System.Windows.Forms.Label
    Friend WithEvents lblProxCircleWidthMetersUM As Label
    Friend WithEvents lblProxCircleFillOpacity1 As Label
    Friend WithEvents numProxCircleFillOpacity As NumericUpDown
    Friend WithEvents lblProxCircleFillOpacity As Label
    Friend WithEvents lblProxCircleWidthMeters As Label
    Friend WithEvents numProxCircleWidthMeters As NumericUpDown
    Friend WithEvents cmdSelectProxCircleColor As Button
    Friend WithEvents cmdResetProxCircleColor As Button
    Friend WithEvents lblProxCircleColor As Label
    Friend WithEvents lblProxCircleColor1 As Label
    Friend WithEvents CntCoordinateWpt As Cartography.Coordinate
End Class
End Namespace
