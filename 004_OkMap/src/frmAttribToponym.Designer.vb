Partial Class frmAttribToponym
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmAttribToponym))
        Me.cmdApply = New System.Windows.Forms.Button()
        Me.cmdCancel = New System.Windows.Forms.Button()
        Me.picImageBottomRight = New System.Windows.Forms.PictureBox()
        Me.picImageBottomLeft = New System.Windows.Forms.PictureBox()
        Me.picImageTopRight = New System.Windows.Forms.PictureBox()
        Me.lblTitle = New System.Windows.Forms.Label()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.cmdOk = New System.Windows.Forms.Button()
        Me.picImageTopLeft = New System.Windows.Forms.PictureBox()
        Me.picImageCenter = New System.Windows.Forms.PictureBox()
        Me.TabControl1 = New WinForm.TabControlPlus()
        Me.tabGeneral = New System.Windows.Forms.TabPage()
        Me.txtMtPixDraw = New System.Windows.Forms.TextBox()
        Me.lblMtPixDraw = New System.Windows.Forms.Label()
        Me.lblName = New System.Windows.Forms.Label()
        Me.lblCmt = New System.Windows.Forms.Label()
        Me.lblEleUM = New System.Windows.Forms.Label()
        Me.lblDesc = New System.Windows.Forms.Label()
        Me.lblSrc = New System.Windows.Forms.Label()
        Me.cntCoordinateTop = New Cartography.Coordinate()
        Me.txtName = New System.Windows.Forms.TextBox()
        Me.chkVisible = New System.Windows.Forms.CheckBox()
        Me.txtType1 = New System.Windows.Forms.TextBox()
        Me.lblVisibile = New System.Windows.Forms.Label()
        Me.lblEle = New System.Windows.Forms.Label()
        Me.txtType2 = New System.Windows.Forms.TextBox()
        Me.txtEle = New System.Windows.Forms.TextBox()
        Me.txtType3 = New System.Windows.Forms.TextBox()
        Me.tabLabel = New System.Windows.Forms.TabPage()
        Me.numRotation = New System.Windows.Forms.NumericUpDown()
        Me.numShiftY = New System.Windows.Forms.NumericUpDown()
        Me.numShiftX = New System.Windows.Forms.NumericUpDown()
        Me.lblRotation = New System.Windows.Forms.Label()
        Me.lblShiftY = New System.Windows.Forms.Label()
        Me.lblShiftX = New System.Windows.Forms.Label()
        Me.chkCenter = New System.Windows.Forms.CheckBox()
        CType(Me.picImageBottomRight, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picImageBottomLeft, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picImageTopRight, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picImageTopLeft, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picImageCenter, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabControl1.SuspendLayout()
        Me.tabGeneral.SuspendLayout()
        Me.tabLabel.SuspendLayout()
        CType(Me.numRotation, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.numShiftY, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.numShiftX, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'cmdApply
        '
        resources.ApplyResources(Me.cmdApply, "cmdApply")
        Me.cmdApply.Name = "cmdApply"
        '
        'cmdCancel
        '
        resources.ApplyResources(Me.cmdCancel, "cmdCancel")
        Me.cmdCancel.Name = "cmdCancel"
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
        'lblTitle
        '
        resources.ApplyResources(Me.lblTitle, "lblTitle")
        Me.lblTitle.Name = "lblTitle"
        '
        'cmdOk
        '
        resources.ApplyResources(Me.cmdOk, "cmdOk")
        Me.cmdOk.Name = "cmdOk"
        '
        'picImageTopLeft
        '
        Me.picImageTopLeft.BackColor = System.Drawing.Color.FromArgb(128, 255, 0)
        resources.ApplyResources(Me.picImageTopLeft, "picImageTopLeft")
        Me.picImageTopLeft.Image = My.Resources.imgVarie.attribImgTopLeft
        Me.picImageTopLeft.Name = "picImageTopLeft"
        Me.picImageTopLeft.TabStop = False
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
        Me.TabControl1.Controls.Add(Me.tabLabel)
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
        Me.tabGeneral.Controls.Add(Me.txtMtPixDraw)
        Me.tabGeneral.Controls.Add(Me.lblMtPixDraw)
        Me.tabGeneral.Controls.Add(Me.lblName)
        Me.tabGeneral.Controls.Add(Me.lblCmt)
        Me.tabGeneral.Controls.Add(Me.lblEleUM)
        Me.tabGeneral.Controls.Add(Me.lblDesc)
        Me.tabGeneral.Controls.Add(Me.lblSrc)
        Me.tabGeneral.Controls.Add(Me.cntCoordinateTop)
        Me.tabGeneral.Controls.Add(Me.txtName)
        Me.tabGeneral.Controls.Add(Me.chkVisible)
        Me.tabGeneral.Controls.Add(Me.txtType1)
        Me.tabGeneral.Controls.Add(Me.lblVisibile)
        Me.tabGeneral.Controls.Add(Me.lblEle)
        Me.tabGeneral.Controls.Add(Me.txtType2)
        Me.tabGeneral.Controls.Add(Me.txtEle)
        Me.tabGeneral.Controls.Add(Me.txtType3)
        resources.ApplyResources(Me.tabGeneral, "tabGeneral")
        Me.tabGeneral.Name = "tabGeneral"
        '
        'txtMtPixDraw
        '
        resources.ApplyResources(Me.txtMtPixDraw, "txtMtPixDraw")
        Me.txtMtPixDraw.Name = "txtMtPixDraw"
        '
        'lblMtPixDraw
        '
        resources.ApplyResources(Me.lblMtPixDraw, "lblMtPixDraw")
        Me.lblMtPixDraw.Name = "lblMtPixDraw"
        '
        'lblName
        '
        resources.ApplyResources(Me.lblName, "lblName")
        Me.lblName.Name = "lblName"
        '
        'lblCmt
        '
        resources.ApplyResources(Me.lblCmt, "lblCmt")
        Me.lblCmt.Name = "lblCmt"
        '
        'lblEleUM
        '
        resources.ApplyResources(Me.lblEleUM, "lblEleUM")
        Me.lblEleUM.Name = "lblEleUM"
        '
        'lblDesc
        '
        resources.ApplyResources(Me.lblDesc, "lblDesc")
        Me.lblDesc.Name = "lblDesc"
        '
        'lblSrc
        '
        resources.ApplyResources(Me.lblSrc, "lblSrc")
        Me.lblSrc.Name = "lblSrc"
        '
        'cntCoordinateTop
        '
        Me.cntCoordinateTop.CodeOLC = ""
        Me.cntCoordinateTop.CoordFound = Nothing
        Me.cntCoordinateTop.CoordGps = Nothing
        Me.cntCoordinateTop.CoordHome = Nothing
        Me.cntCoordinateTop.DatumFound = Nothing
        Me.cntCoordinateTop.DatumGps = Nothing
        Me.cntCoordinateTop.DatumHome = Nothing
        Me.cntCoordinateTop.DatumMet = Nothing
        Me.cntCoordinateTop.DatumRif = CType(resources.GetObject("cntCoordinateTop.DatumRif"), Cartography.XsdDatums.datumType)
        Me.cntCoordinateTop.DatumStd = Nothing
        Me.cntCoordinateTop.DecimalDeg = 6
        Me.cntCoordinateTop.DecimalMet = 1
        Me.cntCoordinateTop.DecimalMin = 3
        Me.cntCoordinateTop.DecimalRad = 15
        Me.cntCoordinateTop.DecimalSec = 1
        Me.cntCoordinateTop.DefEastWest = "E"
        Me.cntCoordinateTop.DefNorthSouth = "N"
        Me.cntCoordinateTop.LatitudeDeg = Double.MinValue
        Me.cntCoordinateTop.LatitudeDMMDeg = Integer.MinValue
        Me.cntCoordinateTop.LatitudeDMMMin = Double.MinValue
        Me.cntCoordinateTop.LatitudeDMSDeg = Integer.MinValue
        Me.cntCoordinateTop.LatitudeDMSMin = Integer.MinValue
        Me.cntCoordinateTop.LatitudeDMSSec = Double.MinValue
        Me.cntCoordinateTop.LatitudeGeoRef = CType(-32768, Short)
        Me.cntCoordinateTop.LatitudeRad = Double.MinValue
        Me.cntCoordinateTop.LatitudeUTM = Double.MinValue
        resources.ApplyResources(Me.cntCoordinateTop, "cntCoordinateTop")
        Me.cntCoordinateTop.LongitudeDeg = Double.MinValue
        Me.cntCoordinateTop.LongitudeDMMDeg = Integer.MinValue
        Me.cntCoordinateTop.LongitudeDMMMin = Double.MinValue
        Me.cntCoordinateTop.LongitudeDMSDeg = Integer.MinValue
        Me.cntCoordinateTop.LongitudeDMSMin = Integer.MinValue
        Me.cntCoordinateTop.LongitudeDMSSec = Double.MinValue
        Me.cntCoordinateTop.LongitudeGeoRef = CType(-32768, Short)
        Me.cntCoordinateTop.LongitudeRad = Double.MinValue
        Me.cntCoordinateTop.LongitudeUTM = Double.MinValue
        Me.cntCoordinateTop.MetricAdvise = Nothing
        Me.cntCoordinateTop.MetX = Double.MinValue
        Me.cntCoordinateTop.MetY = Double.MinValue
        Me.cntCoordinateTop.Name = "cntCoordinateTop"
        Me.cntCoordinateTop.OnlyRead = False
        Me.cntCoordinateTop.PlaceOLC = ""
        Me.cntCoordinateTop.ProjectionMet = Nothing
        Me.cntCoordinateTop.ProxyHost = ""
        Me.cntCoordinateTop.ProxyPassword = ""
        Me.cntCoordinateTop.ProxyPort = 0
        Me.cntCoordinateTop.ProxyUserName = ""
        Me.cntCoordinateTop.Q15DegGeoRef = ""
        Me.cntCoordinateTop.Q1DegGeoRef = ""
        Me.cntCoordinateTop.SQ100000MGRS = ""
        Me.cntCoordinateTop.SQ100000USNG = ""
        Me.cntCoordinateTop.TabSelected = 0
        Me.cntCoordinateTop.Theme = "light"
        Me.cntCoordinateTop.XBNG = Integer.MinValue
        Me.cntCoordinateTop.XECEF = Double.MinValue
        Me.cntCoordinateTop.XIG = Integer.MinValue
        Me.cntCoordinateTop.XMGRS = Integer.MinValue
        Me.cntCoordinateTop.XUSNG = Integer.MinValue
        Me.cntCoordinateTop.YBNG = Integer.MinValue
        Me.cntCoordinateTop.YECEF = Double.MinValue
        Me.cntCoordinateTop.YIG = Integer.MinValue
        Me.cntCoordinateTop.YMGRS = Integer.MinValue
        Me.cntCoordinateTop.YUSNG = Integer.MinValue
        Me.cntCoordinateTop.ZECEF = Double.MinValue
        Me.cntCoordinateTop.ZoneBNG = ""
        Me.cntCoordinateTop.ZoneIG = ""
        Me.cntCoordinateTop.ZoneMGRS = ""
        Me.cntCoordinateTop.ZoneNSUTM = "N"c
        Me.cntCoordinateTop.ZoneUSNG = ""
        Me.cntCoordinateTop.ZoneUTM = ""
        '
        'txtName
        '
        resources.ApplyResources(Me.txtName, "txtName")
        Me.txtName.Name = "txtName"
        '
        'chkVisible
        '
        Me.chkVisible.Checked = True
        Me.chkVisible.CheckState = System.Windows.Forms.CheckState.Indeterminate
        resources.ApplyResources(Me.chkVisible, "chkVisible")
        Me.chkVisible.Name = "chkVisible"
        Me.chkVisible.ThreeState = True
        Me.chkVisible.UseVisualStyleBackColor = True
        '
        'txtType1
        '
        resources.ApplyResources(Me.txtType1, "txtType1")
        Me.txtType1.Name = "txtType1"
        '
        'lblVisibile
        '
        resources.ApplyResources(Me.lblVisibile, "lblVisibile")
        Me.lblVisibile.Name = "lblVisibile"
        '
        'lblEle
        '
        resources.ApplyResources(Me.lblEle, "lblEle")
        Me.lblEle.Name = "lblEle"
        '
        'txtType2
        '
        resources.ApplyResources(Me.txtType2, "txtType2")
        Me.txtType2.Name = "txtType2"
        '
        'txtEle
        '
        resources.ApplyResources(Me.txtEle, "txtEle")
        Me.txtEle.Name = "txtEle"
        '
        'txtType3
        '
        resources.ApplyResources(Me.txtType3, "txtType3")
        Me.txtType3.Name = "txtType3"
        '
        'tabLabel
        '
        Me.tabLabel.Controls.Add(Me.numRotation)
        Me.tabLabel.Controls.Add(Me.numShiftY)
        Me.tabLabel.Controls.Add(Me.numShiftX)
        Me.tabLabel.Controls.Add(Me.lblRotation)
        Me.tabLabel.Controls.Add(Me.lblShiftY)
        Me.tabLabel.Controls.Add(Me.lblShiftX)
        resources.ApplyResources(Me.tabLabel, "tabLabel")
        Me.tabLabel.Name = "tabLabel"
        '
        'numRotation
        '
        Me.numRotation.DecimalPlaces = 1
        resources.ApplyResources(Me.numRotation, "numRotation")
        Me.numRotation.Maximum = New Decimal(New Integer() {180, 0, 0, 0})
        Me.numRotation.Minimum = New Decimal(New Integer() {180, 0, 0, -2147483648})
        Me.numRotation.Name = "numRotation"
        '
        'numShiftY
        '
        resources.ApplyResources(Me.numShiftY, "numShiftY")
        Me.numShiftY.Minimum = New Decimal(New Integer() {100, 0, 0, -2147483648})
        Me.numShiftY.Name = "numShiftY"
        '
        'numShiftX
        '
        resources.ApplyResources(Me.numShiftX, "numShiftX")
        Me.numShiftX.Minimum = New Decimal(New Integer() {100, 0, 0, -2147483648})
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
        'chkCenter
        '
        resources.ApplyResources(Me.chkCenter, "chkCenter")
        Me.chkCenter.BackColor = System.Drawing.SystemColors.Control
        Me.chkCenter.Name = "chkCenter"
        Me.chkCenter.UseVisualStyleBackColor = False
        '
        'frmAttribToponym
        '
        resources.ApplyResources(Me, "$this")
        Me.Controls.Add(Me.chkCenter)
        Me.Controls.Add(Me.TabControl1)
        Me.Controls.Add(Me.cmdOk)
        Me.Controls.Add(Me.lblTitle)
        Me.Controls.Add(Me.cmdCancel)
        Me.Controls.Add(Me.cmdApply)
        Me.Controls.Add(Me.picImageTopRight)
        Me.Controls.Add(Me.picImageBottomLeft)
        Me.Controls.Add(Me.picImageBottomRight)
        Me.Controls.Add(Me.picImageTopLeft)
        Me.Controls.Add(Me.picImageCenter)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.KeyPreview = True
        Me.Name = "frmAttribToponym"
        Me.ShowInTaskbar = False
        Me.TransparencyKey = System.Drawing.Color.FromArgb(128, 255, 0)
        CType(Me.picImageBottomRight, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picImageBottomLeft, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picImageTopRight, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picImageTopLeft, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picImageCenter, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabControl1.ResumeLayout(False)
        Me.tabGeneral.ResumeLayout(False)
        Me.tabGeneral.PerformLayout()
        Me.tabLabel.ResumeLayout(False)
        Me.tabLabel.PerformLayout()
        CType(Me.numRotation, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.numShiftY, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.numShiftX, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents cmdApply As Button
    Friend WithEvents cmdCancel As Button
    Friend WithEvents picImageBottomRight As PictureBox
    Friend WithEvents picImageBottomLeft As PictureBox
    Friend WithEvents picImageTopRight As PictureBox
    Friend WithEvents lblTitle As Label
    Friend WithEvents ToolTip1 As ToolTip
    Friend WithEvents cmdOk As Button
    Friend WithEvents picImageTopLeft As PictureBox
    Friend WithEvents picImageCenter As PictureBox
    Friend WithEvents TabControl1 As WinForm.TabControlPlus
    Friend WithEvents tabGeneral As TabPage
    Friend WithEvents lblName As Label
    Friend WithEvents lblCmt As Label
    Friend WithEvents lblEleUM As Label
    Friend WithEvents lblDesc As Label
    Friend WithEvents lblSrc As Label
    Friend WithEvents cntCoordinateTop As Cartography.Coordinate
    Friend WithEvents txtName As TextBox
    Friend WithEvents chkVisible As CheckBox
    Friend WithEvents txtType1 As TextBox
    Friend WithEvents lblVisibile As Label
    Friend WithEvents lblEle As Label
    Friend WithEvents txtType2 As TextBox
    Friend WithEvents txtEle As TextBox
    Friend WithEvents txtType3 As TextBox
    Friend WithEvents numRotation As NumericUpDown
    Friend WithEvents numShiftY As NumericUpDown
    Friend WithEvents numShiftX As NumericUpDown
    Friend WithEvents lblRotation As Label
    Friend WithEvents lblShiftY As Label
    Friend WithEvents lblShiftX As Label
    Friend WithEvents lblMtPixDraw As Label
    Friend WithEvents txtMtPixDraw As TextBox
    Friend WithEvents chkCenter As CheckBox
    Friend WithEvents tabLabel As TabPage
End Class
