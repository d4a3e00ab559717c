Partial Class frmAttribTrackPoint
    Inherits WeifenLuo.WinFormsUI.Docking.DockContent

    'Il form esegue l'override del metodo Dispose per pulire l'elenco dei componenti.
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
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.components = New ComponentModel.Container()
        Dim resources As ComponentModel.ComponentResourceManager = New ComponentModel.ComponentResourceManager(GetType(frmAttribTrackPoint))
        Me.picImageTopLeft = New PictureBox()
        Me.lblSym = New Label()
        Me.lblSrc = New Label()
        Me.lblDesc = New Label()
        Me.lblCmt = New Label()
        Me.lblName = New Label()
        Me.cmdApply = New Button()
        Me.txtName = New TextBox()
        Me.txtCmt = New TextBox()
        Me.cmdCancel = New Button()
        Me.picImageBottomRight = New PictureBox()
        Me.picImageBottomLeft = New PictureBox()
        Me.picImageTopRight = New PictureBox()
        Me.lblHref = New Label()
        Me.lblType = New Label()
        Me.lblEle = New Label()
        Me.txtDesc = New TextBox()
        Me.txtSrc = New TextBox()
        Me.txtHref = New TextBox()
        Me.txtType = New TextBox()
        Me.txtEle = New TextBox()
        Me.lblTitle = New Label()
        Me.cntCoordinateWpt = New Cartography.Coordinate()
        Me.ToolTip1 = New ToolTip(Me.components)
        Me.cmdSym = New Button()
        Me.cmdOk = New Button()
        Me.txtSym = New TextBox()
        Me.Label1 = New Label()
        Me.txtDateTime = New TextBox()
        Me.picImageCenter = New PictureBox()
        Me.TabControl1 = New WinForm.TabControlPlus()
        Me.tabGeneral = New TabPage()
        Me.lblEleUM = New Label()
        Me.tabExtra = New TabPage()
        Me.lblBearingUM = New Label()
        Me.lblCourseUM = New Label()
        Me.lblGpsSpeedUM = New Label()
        Me.lblCadUM = New Label()
        Me.lblHRUM = New Label()
        Me.lblWTempUM = New Label()
        Me.lblATempUM = New Label()
        Me.lblDepthUM = New Label()
        Me.txtATemp = New TextBox()
        Me.txtGpsSpeed = New TextBox()
        Me.txtWTemp = New TextBox()
        Me.txtBearing = New TextBox()
        Me.txtCourse = New TextBox()
        Me.txtDepth = New TextBox()
        Me.txtCad = New TextBox()
        Me.txtHR = New TextBox()
        Me.lblWTemp = New Label()
        Me.lblDepth = New Label()
        Me.lblHR = New Label()
        Me.lblGpsSpeed = New Label()
        Me.lblCad = New Label()
        Me.lblCourse = New Label()
        Me.lblBearing = New Label()
        Me.lblATemp = New Label()
        Me.chkCenter = New CheckBox()
        CType(Me.picImageTopLeft, ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picImageBottomRight, ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picImageBottomLeft, ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picImageTopRight, ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picImageCenter, ComponentModel.ISupportInitialize).BeginInit()
        Me.TabControl1.SuspendLayout()
        Me.tabGeneral.SuspendLayout()
        Me.tabExtra.SuspendLayout()
        Me.SuspendLayout()
        '
        'picImageTopLeft
        '
        Me.picImageTopLeft.BackColor = Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(0, Byte), Integer))
        resources.ApplyResources(Me.picImageTopLeft, "picImageTopLeft")
        Me.picImageTopLeft.Image = Global.My.Resources.imgVarie.attribImgTopLeft
        Me.picImageTopLeft.Name = "picImageTopLeft"
        Me.picImageTopLeft.TabStop = False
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
        'picImageBottomRight
        '
        Me.picImageBottomRight.BackColor = Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(0, Byte), Integer))
        resources.ApplyResources(Me.picImageBottomRight, "picImageBottomRight")
        Me.picImageBottomRight.Image = Global.My.Resources.imgVarie.attribImgBottomRight
        Me.picImageBottomRight.Name = "picImageBottomRight"
        Me.picImageBottomRight.TabStop = False
        '
        'picImageBottomLeft
        '
        Me.picImageBottomLeft.BackColor = Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(0, Byte), Integer))
        resources.ApplyResources(Me.picImageBottomLeft, "picImageBottomLeft")
        Me.picImageBottomLeft.Image = Global.My.Resources.imgVarie.attribImgBottomLeft
        Me.picImageBottomLeft.Name = "picImageBottomLeft"
        Me.picImageBottomLeft.TabStop = False
        '
        'picImageTopRight
        '
        Me.picImageTopRight.BackColor = Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(0, Byte), Integer))
        resources.ApplyResources(Me.picImageTopRight, "picImageTopRight")
        Me.picImageTopRight.Image = Global.My.Resources.imgVarie.attribImgTopRight
        Me.picImageTopRight.Name = "picImageTopRight"
        Me.picImageTopRight.TabStop = False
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
        'cmdSym
        '
        Me.cmdSym.BackgroundImage = Global.My.Resources.imgVarie.combo
        resources.ApplyResources(Me.cmdSym, "cmdSym")
        Me.cmdSym.Name = "cmdSym"
        Me.ToolTip1.SetToolTip(Me.cmdSym, resources.GetString("cmdSym.ToolTip"))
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
        'Label1
        '
        resources.ApplyResources(Me.Label1, "Label1")
        Me.Label1.Name = "Label1"
        '
        'txtDateTime
        '
        resources.ApplyResources(Me.txtDateTime, "txtDateTime")
        Me.txtDateTime.Name = "txtDateTime"
        '
        'picImageCenter
        '
        Me.picImageCenter.BackColor = Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(0, Byte), Integer))
        resources.ApplyResources(Me.picImageCenter, "picImageCenter")
        Me.picImageCenter.Image = Global.My.Resources.imgVarie.attribImgCenter
        Me.picImageCenter.Name = "picImageCenter"
        Me.picImageCenter.TabStop = False
        '
        'TabControl1
        '
        Me.TabControl1.Controls.Add(Me.tabGeneral)
        Me.TabControl1.Controls.Add(Me.tabExtra)
        Me.TabControl1.HotTrack = True
        resources.ApplyResources(Me.TabControl1, "TabControl1")
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.TabBackColor = Color.Empty
        Me.TabControl1.TabForeColor = Color.Empty
        Me.TabControl1.TabHotBackColor = Color.Empty
        Me.TabControl1.TabPageBorderColor = Color.Empty
        Me.TabControl1.TabSelectedBackColor = Color.Empty
        '
        'tabGeneral
        '
        Me.tabGeneral.Controls.Add(Me.lblEleUM)
        Me.tabGeneral.Controls.Add(Me.txtName)
        Me.tabGeneral.Controls.Add(Me.txtDateTime)
        Me.tabGeneral.Controls.Add(Me.lblName)
        Me.tabGeneral.Controls.Add(Me.Label1)
        Me.tabGeneral.Controls.Add(Me.lblCmt)
        Me.tabGeneral.Controls.Add(Me.lblDesc)
        Me.tabGeneral.Controls.Add(Me.cmdSym)
        Me.tabGeneral.Controls.Add(Me.lblSrc)
        Me.tabGeneral.Controls.Add(Me.txtSym)
        Me.tabGeneral.Controls.Add(Me.lblSym)
        Me.tabGeneral.Controls.Add(Me.txtCmt)
        Me.tabGeneral.Controls.Add(Me.cntCoordinateWpt)
        Me.tabGeneral.Controls.Add(Me.lblHref)
        Me.tabGeneral.Controls.Add(Me.lblType)
        Me.tabGeneral.Controls.Add(Me.txtEle)
        Me.tabGeneral.Controls.Add(Me.lblEle)
        Me.tabGeneral.Controls.Add(Me.txtType)
        Me.tabGeneral.Controls.Add(Me.txtDesc)
        Me.tabGeneral.Controls.Add(Me.txtHref)
        Me.tabGeneral.Controls.Add(Me.txtSrc)
        resources.ApplyResources(Me.tabGeneral, "tabGeneral")
        Me.tabGeneral.Name = "tabGeneral"
        '
        'lblEleUM
        '
        resources.ApplyResources(Me.lblEleUM, "lblEleUM")
        Me.lblEleUM.Name = "lblEleUM"
        '
        'tabExtra
        '
        Me.tabExtra.Controls.Add(Me.lblBearingUM)
        Me.tabExtra.Controls.Add(Me.lblCourseUM)
        Me.tabExtra.Controls.Add(Me.lblGpsSpeedUM)
        Me.tabExtra.Controls.Add(Me.lblCadUM)
        Me.tabExtra.Controls.Add(Me.lblHRUM)
        Me.tabExtra.Controls.Add(Me.lblWTempUM)
        Me.tabExtra.Controls.Add(Me.lblATempUM)
        Me.tabExtra.Controls.Add(Me.lblDepthUM)
        Me.tabExtra.Controls.Add(Me.txtATemp)
        Me.tabExtra.Controls.Add(Me.txtGpsSpeed)
        Me.tabExtra.Controls.Add(Me.txtWTemp)
        Me.tabExtra.Controls.Add(Me.txtBearing)
        Me.tabExtra.Controls.Add(Me.txtCourse)
        Me.tabExtra.Controls.Add(Me.txtDepth)
        Me.tabExtra.Controls.Add(Me.txtCad)
        Me.tabExtra.Controls.Add(Me.txtHR)
        Me.tabExtra.Controls.Add(Me.lblWTemp)
        Me.tabExtra.Controls.Add(Me.lblDepth)
        Me.tabExtra.Controls.Add(Me.lblHR)
        Me.tabExtra.Controls.Add(Me.lblGpsSpeed)
        Me.tabExtra.Controls.Add(Me.lblCad)
        Me.tabExtra.Controls.Add(Me.lblCourse)
        Me.tabExtra.Controls.Add(Me.lblBearing)
        Me.tabExtra.Controls.Add(Me.lblATemp)
        resources.ApplyResources(Me.tabExtra, "tabExtra")
        Me.tabExtra.Name = "tabExtra"
        '
        'lblBearingUM
        '
        resources.ApplyResources(Me.lblBearingUM, "lblBearingUM")
        Me.lblBearingUM.Name = "lblBearingUM"
        '
        'lblCourseUM
        '
        resources.ApplyResources(Me.lblCourseUM, "lblCourseUM")
        Me.lblCourseUM.Name = "lblCourseUM"
        '
        'lblGpsSpeedUM
        '
        resources.ApplyResources(Me.lblGpsSpeedUM, "lblGpsSpeedUM")
        Me.lblGpsSpeedUM.Name = "lblGpsSpeedUM"
        '
        'lblCadUM
        '
        resources.ApplyResources(Me.lblCadUM, "lblCadUM")
        Me.lblCadUM.Name = "lblCadUM"
        '
        'lblHRUM
        '
        resources.ApplyResources(Me.lblHRUM, "lblHRUM")
        Me.lblHRUM.Name = "lblHRUM"
        '
        'lblWTempUM
        '
        resources.ApplyResources(Me.lblWTempUM, "lblWTempUM")
        Me.lblWTempUM.Name = "lblWTempUM"
        '
        'lblATempUM
        '
        resources.ApplyResources(Me.lblATempUM, "lblATempUM")
        Me.lblATempUM.Name = "lblATempUM"
        '
        'lblDepthUM
        '
        resources.ApplyResources(Me.lblDepthUM, "lblDepthUM")
        Me.lblDepthUM.Name = "lblDepthUM"
        '
        'txtATemp
        '
        resources.ApplyResources(Me.txtATemp, "txtATemp")
        Me.txtATemp.Name = "txtATemp"
        Me.txtATemp.ReadOnly = True
        '
        'txtGpsSpeed
        '
        resources.ApplyResources(Me.txtGpsSpeed, "txtGpsSpeed")
        Me.txtGpsSpeed.Name = "txtGpsSpeed"
        Me.txtGpsSpeed.ReadOnly = True
        '
        'txtWTemp
        '
        resources.ApplyResources(Me.txtWTemp, "txtWTemp")
        Me.txtWTemp.Name = "txtWTemp"
        Me.txtWTemp.ReadOnly = True
        '
        'txtBearing
        '
        resources.ApplyResources(Me.txtBearing, "txtBearing")
        Me.txtBearing.Name = "txtBearing"
        Me.txtBearing.ReadOnly = True
        '
        'txtCourse
        '
        resources.ApplyResources(Me.txtCourse, "txtCourse")
        Me.txtCourse.Name = "txtCourse"
        Me.txtCourse.ReadOnly = True
        '
        'txtDepth
        '
        resources.ApplyResources(Me.txtDepth, "txtDepth")
        Me.txtDepth.Name = "txtDepth"
        Me.txtDepth.ReadOnly = True
        '
        'txtCad
        '
        resources.ApplyResources(Me.txtCad, "txtCad")
        Me.txtCad.Name = "txtCad"
        Me.txtCad.ReadOnly = True
        '
        'txtHR
        '
        resources.ApplyResources(Me.txtHR, "txtHR")
        Me.txtHR.Name = "txtHR"
        Me.txtHR.ReadOnly = True
        '
        'lblWTemp
        '
        resources.ApplyResources(Me.lblWTemp, "lblWTemp")
        Me.lblWTemp.Name = "lblWTemp"
        '
        'lblDepth
        '
        resources.ApplyResources(Me.lblDepth, "lblDepth")
        Me.lblDepth.Name = "lblDepth"
        '
        'lblHR
        '
        resources.ApplyResources(Me.lblHR, "lblHR")
        Me.lblHR.Name = "lblHR"
        '
        'lblGpsSpeed
        '
        resources.ApplyResources(Me.lblGpsSpeed, "lblGpsSpeed")
        Me.lblGpsSpeed.Name = "lblGpsSpeed"
        '
        'lblCad
        '
        resources.ApplyResources(Me.lblCad, "lblCad")
        Me.lblCad.Name = "lblCad"
        '
        'lblCourse
        '
        resources.ApplyResources(Me.lblCourse, "lblCourse")
        Me.lblCourse.Name = "lblCourse"
        '
        'lblBearing
        '
        resources.ApplyResources(Me.lblBearing, "lblBearing")
        Me.lblBearing.Name = "lblBearing"
        '
        'lblATemp
        '
        resources.ApplyResources(Me.lblATemp, "lblATemp")
        Me.lblATemp.Name = "lblATemp"
        '
        'chkCenter
        '
        resources.ApplyResources(Me.chkCenter, "chkCenter")
        Me.chkCenter.BackColor = SystemColors.Control
        Me.chkCenter.Name = "chkCenter"
        Me.chkCenter.UseVisualStyleBackColor = False
        '
        'frmAttribTrackPoint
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
        Me.FormBorderStyle = FormBorderStyle.None
        Me.KeyPreview = True
        Me.Name = "frmAttribTrackPoint"
        Me.ShowInTaskbar = False
        Me.TransparencyKey = Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(0, Byte), Integer))
        CType(Me.picImageTopLeft, ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picImageBottomRight, ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picImageBottomLeft, ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picImageTopRight, ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picImageCenter, ComponentModel.ISupportInitialize).EndInit()
        Me.TabControl1.ResumeLayout(False)
        Me.tabGeneral.ResumeLayout(False)
        Me.tabGeneral.PerformLayout()
        Me.tabExtra.ResumeLayout(False)
        Me.tabExtra.PerformLayout()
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
    Friend WithEvents ToolTip1 As ToolTip
    Friend WithEvents cmdOk As Button
    Friend WithEvents txtSym As TextBox
    Friend WithEvents cmdSym As Button
    Friend WithEvents Label1 As Label
    Friend WithEvents txtDateTime As TextBox
    Friend WithEvents picImageCenter As PictureBox
    Friend WithEvents TabControl1 As WinForm.TabControlPlus
    Friend WithEvents tabGeneral As TabPage
    Friend WithEvents tabExtra As TabPage
    Friend WithEvents lblATemp As Label
    Friend WithEvents txtATemp As TextBox
    Friend WithEvents txtGpsSpeed As TextBox
    Friend WithEvents txtWTemp As TextBox
    Friend WithEvents txtBearing As TextBox
    Friend WithEvents txtCourse As TextBox
    Friend WithEvents txtDepth As TextBox
    Friend WithEvents txtCad As TextBox
    Friend WithEvents txtHR As TextBox
    Friend WithEvents lblWTemp As Label
    Friend WithEvents lblDepth As Label
    Friend WithEvents lblHR As Label
    Friend WithEvents lblGpsSpeed As Label
    Friend WithEvents lblCad As Label
    Friend WithEvents lblCourse As Label
    Friend WithEvents lblBearing As Label
    Friend WithEvents lblDepthUM As Label
    Friend WithEvents lblBearingUM As Label
    Friend WithEvents lblCourseUM As Label
    Friend WithEvents lblGpsSpeedUM As Label
    Friend WithEvents lblCadUM As Label
    Friend WithEvents lblHRUM As Label
    Friend WithEvents lblWTempUM As Label
    Friend WithEvents lblATempUM As Label
    Friend WithEvents lblEleUM As Label
    Friend WithEvents chkCenter As CheckBox
    Friend WithEvents cntCoordinateWpt As Cartography.Coordinate
End Class
