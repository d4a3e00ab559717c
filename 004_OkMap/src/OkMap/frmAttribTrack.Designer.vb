Namespace OkMap
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmAttribTrack
    Inherits WeifenLuo.WinFormsUI.Docking.DockContent


    'Form esegue l'override del metodo Dispose per pulire l'elenco dei componenti.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Richiesto da Progettazione Windows Form
    Private components As System.ComponentModel.IContainer

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmAttribTrack))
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
        Me.txtDesc = New System.Windows.Forms.TextBox()
        Me.txtSrc = New System.Windows.Forms.TextBox()
        Me.txtHref = New System.Windows.Forms.TextBox()
        Me.txtType = New System.Windows.Forms.TextBox()
        Me.lblTitle = New System.Windows.Forms.Label()
        Me.chkLabelVis = New System.Windows.Forms.CheckBox()
        Me.chkShapeVis = New System.Windows.Forms.CheckBox()
        Me.lblLabelVis = New System.Windows.Forms.Label()
        Me.lblShapeVis = New System.Windows.Forms.Label()
        Me.lblShapeColor = New System.Windows.Forms.Label()
        Me.cboLineWidth = New System.Windows.Forms.ComboBox()
        Me.lblLineWidth = New System.Windows.Forms.Label()
        Me.lblShapeCol = New System.Windows.Forms.Label()
        Me.chkPositionVis = New System.Windows.Forms.CheckBox()
        Me.lblPositionVis = New System.Windows.Forms.Label()
        Me.ColorDialog1 = New System.Windows.Forms.ColorDialog()
        Me.cmdResetColor = New System.Windows.Forms.Button()
        Me.cmdResetFont = New System.Windows.Forms.Button()
        Me.lblFont = New System.Windows.Forms.Label()
        Me.lblFont1 = New System.Windows.Forms.Label()
        Me.FontDialog1 = New System.Windows.Forms.FontDialog()
        Me.cmdOk = New System.Windows.Forms.Button()
        Me.cmdSelectColor = New System.Windows.Forms.Button()
        Me.cmdSelectFont = New System.Windows.Forms.Button()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.cmdSelectEndPosBitmap = New System.Windows.Forms.Button()
        Me.cmdResetEndPosBitmap = New System.Windows.Forms.Button()
        Me.cmdSelectBandColor = New System.Windows.Forms.Button()
        Me.cmdResetBandColor = New System.Windows.Forms.Button()
        Me.cmdSelectBearingColor = New System.Windows.Forms.Button()
        Me.cmdResetBearingColor = New System.Windows.Forms.Button()
        Me.cmdSelectProxCircleColor = New System.Windows.Forms.Button()
        Me.cmdResetProxCircleColor = New System.Windows.Forms.Button()
        Me.OpenFileDialog1 = New System.Windows.Forms.OpenFileDialog()
        Me.picEndPosBitmap = New System.Windows.Forms.PictureBox()
        Me.lblEndPosBitmap = New System.Windows.Forms.Label()
        Me.chkBandVis = New System.Windows.Forms.CheckBox()
        Me.lblBandVis = New System.Windows.Forms.Label()
        Me.chkBearingVis = New System.Windows.Forms.CheckBox()
        Me.lblBearingVis = New System.Windows.Forms.Label()
        Me.lblBandColor = New System.Windows.Forms.Label()
        Me.lblBandColor1 = New System.Windows.Forms.Label()
        Me.picImageTopLeft = New System.Windows.Forms.PictureBox()
        Me.numBandWidthMeters = New System.Windows.Forms.NumericUpDown()
        Me.lblBandWidthMeters = New System.Windows.Forms.Label()
        Me.lblBearingLineWidth = New System.Windows.Forms.Label()
        Me.lblBearingColor = New System.Windows.Forms.Label()
        Me.lblBearingColor1 = New System.Windows.Forms.Label()
        Me.cboBearingLineWidth = New System.Windows.Forms.ComboBox()
        Me.lblBandFillOpacity = New System.Windows.Forms.Label()
        Me.numBandFillOpacity = New System.Windows.Forms.NumericUpDown()
        Me.lblBandFillOpacity1 = New System.Windows.Forms.Label()
        Me.chkProxCircleVis = New System.Windows.Forms.CheckBox()
        Me.lblProxCircleVis = New System.Windows.Forms.Label()
        Me.lblProxCircleFillOpacity1 = New System.Windows.Forms.Label()
        Me.numProxCircleFillOpacity = New System.Windows.Forms.NumericUpDown()
        Me.lblProxCircleFillOpacity = New System.Windows.Forms.Label()
        Me.lblProxCircleWidthMeters = New System.Windows.Forms.Label()
        Me.numProxCircleWidthMeters = New System.Windows.Forms.NumericUpDown()
        Me.lblProxCircleColor = New System.Windows.Forms.Label()
        Me.lblProxCircleColor1 = New System.Windows.Forms.Label()
        Me.lblBandWidthMetersUM = New System.Windows.Forms.Label()
        Me.lblProxCircleWidthMetersUM = New System.Windows.Forms.Label()
        CType(Me.picImageBottomRight, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picImageBottomLeft, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picImageTopRight, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picEndPosBitmap, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picImageTopLeft, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.numBandWidthMeters, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.numBandFillOpacity, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.numProxCircleFillOpacity, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.numProxCircleWidthMeters, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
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
        'lblTitle
        '
        resources.ApplyResources(Me.lblTitle, "lblTitle")
        Me.lblTitle.BackColor = System.Drawing.Color.Yellow
        Me.lblTitle.Name = "lblTitle"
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
        'lblLabelVis
        '
        resources.ApplyResources(Me.lblLabelVis, "lblLabelVis")
        Me.lblLabelVis.BackColor = System.Drawing.Color.Yellow
        Me.lblLabelVis.Name = "lblLabelVis"
        '
        'lblShapeVis
        '
        resources.ApplyResources(Me.lblShapeVis, "lblShapeVis")
        Me.lblShapeVis.BackColor = System.Drawing.Color.Yellow
        Me.lblShapeVis.Name = "lblShapeVis"
        '
        'lblShapeColor
        '
        Me.lblShapeColor.BackColor = System.Drawing.Color.White
        Me.lblShapeColor.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        resources.ApplyResources(Me.lblShapeColor, "lblShapeColor")
        Me.lblShapeColor.Name = "lblShapeColor"
        '
        'cboLineWidth
        '
        Me.cboLineWidth.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        resources.ApplyResources(Me.cboLineWidth, "cboLineWidth")
        Me.cboLineWidth.Name = "cboLineWidth"
        Me.cboLineWidth.Sorted = True
        '
        'lblLineWidth
        '
        resources.ApplyResources(Me.lblLineWidth, "lblLineWidth")
        Me.lblLineWidth.BackColor = System.Drawing.Color.Yellow
        Me.lblLineWidth.Name = "lblLineWidth"
        '
        'lblShapeCol
        '
        resources.ApplyResources(Me.lblShapeCol, "lblShapeCol")
        Me.lblShapeCol.BackColor = System.Drawing.Color.Yellow
        Me.lblShapeCol.Name = "lblShapeCol"
        '
        'chkPositionVis
        '
        Me.chkPositionVis.BackColor = System.Drawing.Color.Yellow
        Me.chkPositionVis.Checked = True
        Me.chkPositionVis.CheckState = System.Windows.Forms.CheckState.Indeterminate
        resources.ApplyResources(Me.chkPositionVis, "chkPositionVis")
        Me.chkPositionVis.Name = "chkPositionVis"
        Me.chkPositionVis.ThreeState = True
        Me.chkPositionVis.UseVisualStyleBackColor = True
        '
        'lblPositionVis
        '
        resources.ApplyResources(Me.lblPositionVis, "lblPositionVis")
        Me.lblPositionVis.BackColor = System.Drawing.Color.Yellow
        Me.lblPositionVis.Name = "lblPositionVis"
        '
        'cmdResetColor
        '
        resources.ApplyResources(Me.cmdResetColor, "cmdResetColor")
        Me.cmdResetColor.Name = "cmdResetColor"
        Me.ToolTip1.SetToolTip(Me.cmdResetColor, resources.GetString("cmdResetColor.ToolTip"))
        '
        'cmdResetFont
        '
        resources.ApplyResources(Me.cmdResetFont, "cmdResetFont")
        Me.cmdResetFont.Name = "cmdResetFont"
        Me.ToolTip1.SetToolTip(Me.cmdResetFont, resources.GetString("cmdResetFont.ToolTip"))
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
        'cmdOk
        '
        resources.ApplyResources(Me.cmdOk, "cmdOk")
        Me.cmdOk.Name = "cmdOk"
        '
        'cmdSelectColor
        '
        resources.ApplyResources(Me.cmdSelectColor, "cmdSelectColor")
        Me.cmdSelectColor.Name = "cmdSelectColor"
        Me.ToolTip1.SetToolTip(Me.cmdSelectColor, resources.GetString("cmdSelectColor.ToolTip"))
        '
        'cmdSelectFont
        '
        resources.ApplyResources(Me.cmdSelectFont, "cmdSelectFont")
        Me.cmdSelectFont.Name = "cmdSelectFont"
        Me.ToolTip1.SetToolTip(Me.cmdSelectFont, resources.GetString("cmdSelectFont.ToolTip"))
        '
        'cmdSelectEndPosBitmap
        '
        resources.ApplyResources(Me.cmdSelectEndPosBitmap, "cmdSelectEndPosBitmap")
        Me.cmdSelectEndPosBitmap.Name = "cmdSelectEndPosBitmap"
        Me.ToolTip1.SetToolTip(Me.cmdSelectEndPosBitmap, resources.GetString("cmdSelectEndPosBitmap.ToolTip"))
        '
        'cmdResetEndPosBitmap
        '
        resources.ApplyResources(Me.cmdResetEndPosBitmap, "cmdResetEndPosBitmap")
        Me.cmdResetEndPosBitmap.Name = "cmdResetEndPosBitmap"
        Me.ToolTip1.SetToolTip(Me.cmdResetEndPosBitmap, resources.GetString("cmdResetEndPosBitmap.ToolTip"))
        '
        'cmdSelectBandColor
        '
        resources.ApplyResources(Me.cmdSelectBandColor, "cmdSelectBandColor")
        Me.cmdSelectBandColor.Name = "cmdSelectBandColor"
        Me.ToolTip1.SetToolTip(Me.cmdSelectBandColor, resources.GetString("cmdSelectBandColor.ToolTip"))
        '
        'cmdResetBandColor
        '
        resources.ApplyResources(Me.cmdResetBandColor, "cmdResetBandColor")
        Me.cmdResetBandColor.Name = "cmdResetBandColor"
        Me.ToolTip1.SetToolTip(Me.cmdResetBandColor, resources.GetString("cmdResetBandColor.ToolTip"))
        '
        'cmdSelectBearingColor
        '
        resources.ApplyResources(Me.cmdSelectBearingColor, "cmdSelectBearingColor")
        Me.cmdSelectBearingColor.Name = "cmdSelectBearingColor"
        Me.ToolTip1.SetToolTip(Me.cmdSelectBearingColor, resources.GetString("cmdSelectBearingColor.ToolTip"))
        '
        'cmdResetBearingColor
        '
        resources.ApplyResources(Me.cmdResetBearingColor, "cmdResetBearingColor")
        Me.cmdResetBearingColor.Name = "cmdResetBearingColor"
        Me.ToolTip1.SetToolTip(Me.cmdResetBearingColor, resources.GetString("cmdResetBearingColor.ToolTip"))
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
        'OpenFileDialog1
        '
        Me.OpenFileDialog1.FileName = "OpenFileDialog1"
        '
        'picEndPosBitmap
        '
        Me.picEndPosBitmap.BackColor = System.Drawing.Color.Yellow
        Me.picEndPosBitmap.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        resources.ApplyResources(Me.picEndPosBitmap, "picEndPosBitmap")
        Me.picEndPosBitmap.Name = "picEndPosBitmap"
        Me.picEndPosBitmap.TabStop = False
        '
        'lblEndPosBitmap
        '
        Me.lblEndPosBitmap.BackColor = System.Drawing.Color.Yellow
        resources.ApplyResources(Me.lblEndPosBitmap, "lblEndPosBitmap")
        Me.lblEndPosBitmap.Name = "lblEndPosBitmap"
        '
        'chkBandVis
        '
        Me.chkBandVis.BackColor = System.Drawing.Color.Yellow
        Me.chkBandVis.Checked = True
        Me.chkBandVis.CheckState = System.Windows.Forms.CheckState.Indeterminate
        resources.ApplyResources(Me.chkBandVis, "chkBandVis")
        Me.chkBandVis.Name = "chkBandVis"
        Me.chkBandVis.ThreeState = True
        Me.chkBandVis.UseVisualStyleBackColor = True
        '
        'lblBandVis
        '
        resources.ApplyResources(Me.lblBandVis, "lblBandVis")
        Me.lblBandVis.BackColor = System.Drawing.Color.Yellow
        Me.lblBandVis.Name = "lblBandVis"
        '
        'chkBearingVis
        '
        Me.chkBearingVis.BackColor = System.Drawing.Color.Yellow
        Me.chkBearingVis.Checked = True
        Me.chkBearingVis.CheckState = System.Windows.Forms.CheckState.Indeterminate
        resources.ApplyResources(Me.chkBearingVis, "chkBearingVis")
        Me.chkBearingVis.Name = "chkBearingVis"
        Me.chkBearingVis.ThreeState = True
        Me.chkBearingVis.UseVisualStyleBackColor = True
        '
        'lblBearingVis
        '
        resources.ApplyResources(Me.lblBearingVis, "lblBearingVis")
        Me.lblBearingVis.BackColor = System.Drawing.Color.Yellow
        Me.lblBearingVis.Name = "lblBearingVis"
        '
        'lblBandColor
        '
        Me.lblBandColor.BackColor = System.Drawing.Color.White
        Me.lblBandColor.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        resources.ApplyResources(Me.lblBandColor, "lblBandColor")
        Me.lblBandColor.Name = "lblBandColor"
        '
        'lblBandColor1
        '
        resources.ApplyResources(Me.lblBandColor1, "lblBandColor1")
        Me.lblBandColor1.BackColor = System.Drawing.Color.Yellow
        Me.lblBandColor1.Name = "lblBandColor1"
        '
        'picImageTopLeft
        '
        resources.ApplyResources(Me.picImageTopLeft, "picImageTopLeft")
        Me.picImageTopLeft.Image = My.Resources.Immagini.attribImgTopLeft
        Me.picImageTopLeft.Name = "picImageTopLeft"
        Me.picImageTopLeft.TabStop = False
        '
        'numBandWidthMeters
        '
        Me.numBandWidthMeters.DecimalPlaces = 1
        resources.ApplyResources(Me.numBandWidthMeters, "numBandWidthMeters")
        Me.numBandWidthMeters.Maximum = New Decimal(New Integer() {500, 0, 0, 0})
        Me.numBandWidthMeters.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.numBandWidthMeters.Name = "numBandWidthMeters"
        Me.numBandWidthMeters.Value = New Decimal(New Integer() {20, 0, 0, 0})
        '
        'lblBandWidthMeters
        '
        resources.ApplyResources(Me.lblBandWidthMeters, "lblBandWidthMeters")
        Me.lblBandWidthMeters.BackColor = System.Drawing.Color.Yellow
        Me.lblBandWidthMeters.Name = "lblBandWidthMeters"
        '
        'lblBearingLineWidth
        '
        resources.ApplyResources(Me.lblBearingLineWidth, "lblBearingLineWidth")
        Me.lblBearingLineWidth.BackColor = System.Drawing.Color.Yellow
        Me.lblBearingLineWidth.Name = "lblBearingLineWidth"
        '
        'lblBearingColor
        '
        Me.lblBearingColor.BackColor = System.Drawing.Color.White
        Me.lblBearingColor.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        resources.ApplyResources(Me.lblBearingColor, "lblBearingColor")
        Me.lblBearingColor.Name = "lblBearingColor"
        '
        'lblBearingColor1
        '
        resources.ApplyResources(Me.lblBearingColor1, "lblBearingColor1")
        Me.lblBearingColor1.BackColor = System.Drawing.Color.Yellow
        Me.lblBearingColor1.Name = "lblBearingColor1"
        '
        'cboBearingLineWidth
        '
        Me.cboBearingLineWidth.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        resources.ApplyResources(Me.cboBearingLineWidth, "cboBearingLineWidth")
        Me.cboBearingLineWidth.Name = "cboBearingLineWidth"
        Me.cboBearingLineWidth.Sorted = True
        '
        'lblBandFillOpacity
        '
        resources.ApplyResources(Me.lblBandFillOpacity, "lblBandFillOpacity")
        Me.lblBandFillOpacity.BackColor = System.Drawing.Color.Yellow
        Me.lblBandFillOpacity.Name = "lblBandFillOpacity"
        '
        'numBandFillOpacity
        '
        Me.numBandFillOpacity.DecimalPlaces = 2
        Me.numBandFillOpacity.Increment = New Decimal(New Integer() {1, 0, 0, 65536})
        resources.ApplyResources(Me.numBandFillOpacity, "numBandFillOpacity")
        Me.numBandFillOpacity.Maximum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.numBandFillOpacity.Name = "numBandFillOpacity"
        Me.numBandFillOpacity.Value = New Decimal(New Integer() {25, 0, 0, 131072})
        '
        'lblBandFillOpacity1
        '
        resources.ApplyResources(Me.lblBandFillOpacity1, "lblBandFillOpacity1")
        Me.lblBandFillOpacity1.BackColor = System.Drawing.Color.Yellow
        Me.lblBandFillOpacity1.Name = "lblBandFillOpacity1"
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
        'lblBandWidthMetersUM
        '
        resources.ApplyResources(Me.lblBandWidthMetersUM, "lblBandWidthMetersUM")
        Me.lblBandWidthMetersUM.BackColor = System.Drawing.Color.Yellow
        Me.lblBandWidthMetersUM.Name = "lblBandWidthMetersUM"
        '
        'lblProxCircleWidthMetersUM
        '
        resources.ApplyResources(Me.lblProxCircleWidthMetersUM, "lblProxCircleWidthMetersUM")
        Me.lblProxCircleWidthMetersUM.BackColor = System.Drawing.Color.Yellow
        Me.lblProxCircleWidthMetersUM.Name = "lblProxCircleWidthMetersUM"
        '
        'frmAttribTrack
        '
        resources.ApplyResources(Me, "$this")
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.Controls.Add(Me.lblProxCircleWidthMetersUM)
        Me.Controls.Add(Me.lblBandWidthMetersUM)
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
        Me.Controls.Add(Me.lblBandFillOpacity1)
        Me.Controls.Add(Me.numBandFillOpacity)
        Me.Controls.Add(Me.lblBandFillOpacity)
        Me.Controls.Add(Me.cboBearingLineWidth)
        Me.Controls.Add(Me.lblBearingLineWidth)
        Me.Controls.Add(Me.cmdSelectBearingColor)
        Me.Controls.Add(Me.cmdResetBearingColor)
        Me.Controls.Add(Me.lblBearingColor)
        Me.Controls.Add(Me.lblBearingColor1)
        Me.Controls.Add(Me.lblBandWidthMeters)
        Me.Controls.Add(Me.numBandWidthMeters)
        Me.Controls.Add(Me.cmdSelectBandColor)
        Me.Controls.Add(Me.cmdResetBandColor)
        Me.Controls.Add(Me.lblBandColor)
        Me.Controls.Add(Me.lblBandColor1)
        Me.Controls.Add(Me.chkBearingVis)
        Me.Controls.Add(Me.lblBearingVis)
        Me.Controls.Add(Me.chkBandVis)
        Me.Controls.Add(Me.lblBandVis)
        Me.Controls.Add(Me.cmdSelectEndPosBitmap)
        Me.Controls.Add(Me.cmdResetEndPosBitmap)
        Me.Controls.Add(Me.picEndPosBitmap)
        Me.Controls.Add(Me.lblEndPosBitmap)
        Me.Controls.Add(Me.cmdSelectFont)
        Me.Controls.Add(Me.cmdSelectColor)
        Me.Controls.Add(Me.cmdOk)
        Me.Controls.Add(Me.cmdResetFont)
        Me.Controls.Add(Me.lblFont)
        Me.Controls.Add(Me.lblFont1)
        Me.Controls.Add(Me.cmdResetColor)
        Me.Controls.Add(Me.chkPositionVis)
        Me.Controls.Add(Me.lblPositionVis)
        Me.Controls.Add(Me.chkLabelVis)
        Me.Controls.Add(Me.chkShapeVis)
        Me.Controls.Add(Me.lblLabelVis)
        Me.Controls.Add(Me.lblShapeVis)
        Me.Controls.Add(Me.lblShapeColor)
        Me.Controls.Add(Me.cboLineWidth)
        Me.Controls.Add(Me.lblLineWidth)
        Me.Controls.Add(Me.lblShapeCol)
        Me.Controls.Add(Me.lblTitle)
        Me.Controls.Add(Me.txtType)
        Me.Controls.Add(Me.txtHref)
        Me.Controls.Add(Me.txtSrc)
        Me.Controls.Add(Me.txtDesc)
        Me.Controls.Add(Me.lblType)
        Me.Controls.Add(Me.lblHref)
        Me.Controls.Add(Me.cmdCancel)
        Me.Controls.Add(Me.txtCmt)
        Me.Controls.Add(Me.txtName)
        Me.Controls.Add(Me.cmdApply)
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
        Me.Name = "frmAttribTrack"
        Me.ShowInTaskbar = False
        Me.TransparencyKey = System.Drawing.Color.FromArgb(128, 255, 0)
        CType(Me.picImageBottomRight, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picImageBottomLeft, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picImageTopRight, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picEndPosBitmap, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picImageTopLeft, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.numBandWidthMeters, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.numBandFillOpacity, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.numProxCircleFillOpacity, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.numProxCircleWidthMeters, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents cmdApply As System.Windows.Forms.Button
    Friend WithEvents cmdCancel As System.Windows.Forms.Button
    Friend WithEvents picImageBottomRight As System.Windows.Forms.PictureBox
    Friend WithEvents picImageBottomLeft As System.Windows.Forms.PictureBox
    Friend WithEvents picImageTopRight As System.Windows.Forms.PictureBox
    Friend WithEvents lblName As System.Windows.Forms.Label
    Friend WithEvents lblType As System.Windows.Forms.Label
    Friend WithEvents lblDesc As System.Windows.Forms.Label
    Friend WithEvents lblCmt As System.Windows.Forms.Label
    Friend WithEvents lblSrc As System.Windows.Forms.Label
    Friend WithEvents lblHref As System.Windows.Forms.Label
    Friend WithEvents txtName As System.Windows.Forms.TextBox
    Friend WithEvents txtCmt As System.Windows.Forms.TextBox
    Friend WithEvents txtDesc As System.Windows.Forms.TextBox
    Friend WithEvents txtSrc As System.Windows.Forms.TextBox
    Friend WithEvents txtHref As System.Windows.Forms.TextBox
    Friend WithEvents txtType As System.Windows.Forms.TextBox
    Friend WithEvents lblTitle As System.Windows.Forms.Label
    Friend WithEvents chkLabelVis As System.Windows.Forms.CheckBox
    Friend WithEvents chkShapeVis As System.Windows.Forms.CheckBox
    Friend WithEvents lblLabelVis As System.Windows.Forms.Label
    Friend WithEvents lblShapeVis As System.Windows.Forms.Label
    Friend WithEvents lblShapeColor As System.Windows.Forms.Label
    Friend WithEvents cboLineWidth As System.Windows.Forms.ComboBox
    Friend WithEvents lblLineWidth As System.Windows.Forms.Label
    Friend WithEvents lblShapeCol As System.Windows.Forms.Label
    Friend WithEvents chkPositionVis As System.Windows.Forms.CheckBox
    Friend WithEvents lblPositionVis As System.Windows.Forms.Label
    Friend WithEvents cmdResetColor As System.Windows.Forms.Button
    Friend WithEvents cmdResetFont As System.Windows.Forms.Button
    Friend WithEvents lblFont As System.Windows.Forms.Label
    Friend WithEvents lblFont1 As System.Windows.Forms.Label
    Friend WithEvents FontDialog1 As System.Windows.Forms.FontDialog
    Friend WithEvents cmdOk As System.Windows.Forms.Button
    Friend WithEvents cmdSelectColor As System.Windows.Forms.Button
    Friend WithEvents cmdSelectFont As System.Windows.Forms.Button
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents OpenFileDialog1 As System.Windows.Forms.OpenFileDialog
    Friend WithEvents cmdSelectEndPosBitmap As System.Windows.Forms.Button
    Friend WithEvents cmdResetEndPosBitmap As System.Windows.Forms.Button
    Friend WithEvents picEndPosBitmap As System.Windows.Forms.PictureBox
    Friend WithEvents lblEndPosBitmap As System.Windows.Forms.Label
    Friend WithEvents chkBandVis As System.Windows.Forms.CheckBox
    Friend WithEvents lblBandVis As System.Windows.Forms.Label
    Friend WithEvents chkBearingVis As System.Windows.Forms.CheckBox
    Friend WithEvents lblBearingVis As System.Windows.Forms.Label
    Friend WithEvents cmdSelectBandColor As System.Windows.Forms.Button
    Friend WithEvents cmdResetBandColor As System.Windows.Forms.Button
    Friend WithEvents lblBandColor As System.Windows.Forms.Label
    Friend WithEvents lblBandColor1 As System.Windows.Forms.Label
    Friend WithEvents picImageTopLeft As System.Windows.Forms.PictureBox
    Friend WithEvents numBandWidthMeters As System.Windows.Forms.NumericUpDown
    Friend WithEvents lblBandWidthMeters As System.Windows.Forms.Label
    Friend WithEvents lblBearingLineWidth As System.Windows.Forms.Label
    Friend WithEvents cmdSelectBearingColor As System.Windows.Forms.Button
    Friend WithEvents cmdResetBearingColor As System.Windows.Forms.Button
    Friend WithEvents lblBearingColor As System.Windows.Forms.Label
    Friend WithEvents lblBearingColor1 As System.Windows.Forms.Label
    Friend WithEvents cboBearingLineWidth As System.Windows.Forms.ComboBox
    Friend WithEvents lblBandFillOpacity As System.Windows.Forms.Label
    Friend WithEvents numBandFillOpacity As System.Windows.Forms.NumericUpDown
    Friend WithEvents lblBandFillOpacity1 As System.Windows.Forms.Label
    Friend WithEvents chkProxCircleVis As System.Windows.Forms.CheckBox
    Friend WithEvents lblProxCircleVis As System.Windows.Forms.Label
    Friend WithEvents lblProxCircleFillOpacity1 As System.Windows.Forms.Label
    Friend WithEvents numProxCircleFillOpacity As System.Windows.Forms.NumericUpDown
    Friend WithEvents lblProxCircleFillOpacity As System.Windows.Forms.Label
    Friend WithEvents lblProxCircleWidthMeters As System.Windows.Forms.Label
    Friend WithEvents numProxCircleWidthMeters As System.Windows.Forms.NumericUpDown
    Friend WithEvents cmdSelectProxCircleColor As System.Windows.Forms.Button
    Friend WithEvents cmdResetProxCircleColor As System.Windows.Forms.Button
    Friend WithEvents lblProxCircleColor As System.Windows.Forms.Label
    Friend WithEvents lblProxCircleColor1 As System.Windows.Forms.Label
    Friend WithEvents lblBandWidthMetersUM As System.Windows.Forms.Label
    Friend WithEvents lblProxCircleWidthMetersUM As System.Windows.Forms.Label
    Friend WithEvents ColorDialog1 As System.Windows.Forms.ColorDialog
End Class
End Namespace
