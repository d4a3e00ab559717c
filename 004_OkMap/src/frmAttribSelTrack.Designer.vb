Partial Public Class frmAttribSelTrack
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
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmAttribSelTrack))
        Me.picImage = New System.Windows.Forms.PictureBox()
        Me.cmdApply = New System.Windows.Forms.Button()
        Me.cmdCancel = New System.Windows.Forms.Button()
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
        Me.cmdSelectBearingColor = New System.Windows.Forms.Button()
        Me.cmdResetBearingColor = New System.Windows.Forms.Button()
        Me.cmdSelectBandColor = New System.Windows.Forms.Button()
        Me.cmdResetBandColor = New System.Windows.Forms.Button()
        Me.cmdSelectProxCircleColor = New System.Windows.Forms.Button()
        Me.cmdResetProxCircleColor = New System.Windows.Forms.Button()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.OpenFileDialog1 = New System.Windows.Forms.OpenFileDialog()
        Me.picEndPosBitmap = New System.Windows.Forms.PictureBox()
        Me.lblEndPosBitmap = New System.Windows.Forms.Label()
        Me.cboBearingLineWidth = New System.Windows.Forms.ComboBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.lblBearingColor = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.numBandWidthMeters = New System.Windows.Forms.NumericUpDown()
        Me.lblBandColor = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.chkBearingVis = New System.Windows.Forms.CheckBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.chkBandVis = New System.Windows.Forms.CheckBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label200 = New System.Windows.Forms.Label()
        Me.Label199 = New System.Windows.Forms.Label()
        Me.numBandFillOpacity = New System.Windows.Forms.NumericUpDown()
        Me.chkProxCircleVis = New System.Windows.Forms.CheckBox()
        Me.lblProxCircleVis = New System.Windows.Forms.Label()
        Me.lblProxCircleFillOpacity1 = New System.Windows.Forms.Label()
        Me.numProxCircleFillOpacity = New System.Windows.Forms.NumericUpDown()
        Me.lblProxCircleFillOpacity = New System.Windows.Forms.Label()
        Me.lblProxCircleWidthMeters = New System.Windows.Forms.Label()
        Me.numProxCircleWidthMeters = New System.Windows.Forms.NumericUpDown()
        Me.lblProxCircleColor = New System.Windows.Forms.Label()
        Me.lblProxCircleColor1 = New System.Windows.Forms.Label()
        Me.lblProxCircleWidthMetersUM = New System.Windows.Forms.Label()
        Me.lblBandWidthMetersUM = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.cboLinePattern = New System.Windows.Forms.ComboBox()
        Me.TabControl1 = New WinForm.TabControlPlus()
        Me.tabGeneral = New System.Windows.Forms.TabPage()
        Me.lblActivity = New System.Windows.Forms.Label()
        Me.cboActivity = New System.Windows.Forms.ComboBox()
        Me.tabLine = New System.Windows.Forms.TabPage()
        Me.cboColoringAccordingTo = New System.Windows.Forms.ComboBox()
        Me.lblColoringAccordingTo = New System.Windows.Forms.Label()
        Me.tabLabel = New System.Windows.Forms.TabPage()
        Me.numRotation = New System.Windows.Forms.NumericUpDown()
        Me.numShiftY = New System.Windows.Forms.NumericUpDown()
        Me.numShiftX = New System.Windows.Forms.NumericUpDown()
        Me.lblRotation = New System.Windows.Forms.Label()
        Me.lblShiftY = New System.Windows.Forms.Label()
        Me.lblShiftX = New System.Windows.Forms.Label()
        Me.tabEndPosition = New System.Windows.Forms.TabPage()
        Me.tabBearing = New System.Windows.Forms.TabPage()
        Me.tabProximity = New System.Windows.Forms.TabPage()
        Me.tabBand = New System.Windows.Forms.TabPage()
        CType(Me.picImage, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picEndPosBitmap, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.numBandWidthMeters, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.numBandFillOpacity, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.numProxCircleFillOpacity, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.numProxCircleWidthMeters, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabControl1.SuspendLayout()
        Me.tabGeneral.SuspendLayout()
        Me.tabLine.SuspendLayout()
        Me.tabLabel.SuspendLayout()
        CType(Me.numRotation, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.numShiftY, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.numShiftX, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tabEndPosition.SuspendLayout()
        Me.tabBearing.SuspendLayout()
        Me.tabProximity.SuspendLayout()
        Me.tabBand.SuspendLayout()
        Me.SuspendLayout()
        '
        'picImage
        '
        Me.picImage.BackColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(0, Byte), Integer))
        resources.ApplyResources(Me.picImage, "picImage")
        Me.picImage.Image = Global.My.Resources.imgVarie.attribImg
        Me.picImage.Name = "picImage"
        Me.picImage.TabStop = False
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
        'chkLabelVis
        '
        Me.chkLabelVis.Checked = True
        Me.chkLabelVis.CheckState = System.Windows.Forms.CheckState.Indeterminate
        resources.ApplyResources(Me.chkLabelVis, "chkLabelVis")
        Me.chkLabelVis.Name = "chkLabelVis"
        Me.chkLabelVis.ThreeState = True
        Me.chkLabelVis.UseVisualStyleBackColor = True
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
        'lblLabelVis
        '
        resources.ApplyResources(Me.lblLabelVis, "lblLabelVis")
        Me.lblLabelVis.Name = "lblLabelVis"
        '
        'lblShapeVis
        '
        resources.ApplyResources(Me.lblShapeVis, "lblShapeVis")
        Me.lblShapeVis.Name = "lblShapeVis"
        '
        'lblShapeColor
        '
        Me.lblShapeColor.BackColor = System.Drawing.SystemColors.Window
        Me.lblShapeColor.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblShapeColor.ForeColor = System.Drawing.SystemColors.WindowText
        resources.ApplyResources(Me.lblShapeColor, "lblShapeColor")
        Me.lblShapeColor.Name = "lblShapeColor"
        '
        'cboLineWidth
        '
        Me.cboLineWidth.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        resources.ApplyResources(Me.cboLineWidth, "cboLineWidth")
        Me.cboLineWidth.Name = "cboLineWidth"
        '
        'lblLineWidth
        '
        resources.ApplyResources(Me.lblLineWidth, "lblLineWidth")
        Me.lblLineWidth.Name = "lblLineWidth"
        '
        'lblShapeCol
        '
        resources.ApplyResources(Me.lblShapeCol, "lblShapeCol")
        Me.lblShapeCol.Name = "lblShapeCol"
        '
        'chkPositionVis
        '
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
        Me.lblFont.BackColor = System.Drawing.Color.FromArgb(CType(CType(160, Byte), Integer), CType(CType(160, Byte), Integer), CType(CType(160, Byte), Integer))
        Me.lblFont.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblFont.ForeColor = System.Drawing.SystemColors.WindowText
        Me.lblFont.Name = "lblFont"
        '
        'lblFont1
        '
        resources.ApplyResources(Me.lblFont1, "lblFont1")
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
        'Label1
        '
        resources.ApplyResources(Me.Label1, "Label1")
        Me.Label1.Name = "Label1"
        '
        'OpenFileDialog1
        '
        Me.OpenFileDialog1.FileName = "OpenFileDialog1"
        '
        'picEndPosBitmap
        '
        resources.ApplyResources(Me.picEndPosBitmap, "picEndPosBitmap")
        Me.picEndPosBitmap.Name = "picEndPosBitmap"
        Me.picEndPosBitmap.TabStop = False
        '
        'lblEndPosBitmap
        '
        resources.ApplyResources(Me.lblEndPosBitmap, "lblEndPosBitmap")
        Me.lblEndPosBitmap.Name = "lblEndPosBitmap"
        '
        'cboBearingLineWidth
        '
        Me.cboBearingLineWidth.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        resources.ApplyResources(Me.cboBearingLineWidth, "cboBearingLineWidth")
        Me.cboBearingLineWidth.Name = "cboBearingLineWidth"
        '
        'Label6
        '
        resources.ApplyResources(Me.Label6, "Label6")
        Me.Label6.Name = "Label6"
        '
        'lblBearingColor
        '
        Me.lblBearingColor.BackColor = System.Drawing.SystemColors.Window
        Me.lblBearingColor.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblBearingColor.ForeColor = System.Drawing.SystemColors.WindowText
        resources.ApplyResources(Me.lblBearingColor, "lblBearingColor")
        Me.lblBearingColor.Name = "lblBearingColor"
        '
        'Label8
        '
        resources.ApplyResources(Me.Label8, "Label8")
        Me.Label8.Name = "Label8"
        '
        'Label5
        '
        resources.ApplyResources(Me.Label5, "Label5")
        Me.Label5.Name = "Label5"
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
        'lblBandColor
        '
        Me.lblBandColor.BackColor = System.Drawing.SystemColors.Window
        Me.lblBandColor.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblBandColor.ForeColor = System.Drawing.SystemColors.WindowText
        resources.ApplyResources(Me.lblBandColor, "lblBandColor")
        Me.lblBandColor.Name = "lblBandColor"
        '
        'Label4
        '
        resources.ApplyResources(Me.Label4, "Label4")
        Me.Label4.Name = "Label4"
        '
        'chkBearingVis
        '
        Me.chkBearingVis.Checked = True
        Me.chkBearingVis.CheckState = System.Windows.Forms.CheckState.Indeterminate
        resources.ApplyResources(Me.chkBearingVis, "chkBearingVis")
        Me.chkBearingVis.Name = "chkBearingVis"
        Me.chkBearingVis.ThreeState = True
        Me.chkBearingVis.UseVisualStyleBackColor = True
        '
        'Label2
        '
        resources.ApplyResources(Me.Label2, "Label2")
        Me.Label2.Name = "Label2"
        '
        'chkBandVis
        '
        Me.chkBandVis.Checked = True
        Me.chkBandVis.CheckState = System.Windows.Forms.CheckState.Indeterminate
        resources.ApplyResources(Me.chkBandVis, "chkBandVis")
        Me.chkBandVis.Name = "chkBandVis"
        Me.chkBandVis.ThreeState = True
        Me.chkBandVis.UseVisualStyleBackColor = True
        '
        'Label3
        '
        resources.ApplyResources(Me.Label3, "Label3")
        Me.Label3.Name = "Label3"
        '
        'Label200
        '
        resources.ApplyResources(Me.Label200, "Label200")
        Me.Label200.Name = "Label200"
        '
        'Label199
        '
        resources.ApplyResources(Me.Label199, "Label199")
        Me.Label199.Name = "Label199"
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
        'lblProxCircleWidthMetersUM
        '
        resources.ApplyResources(Me.lblProxCircleWidthMetersUM, "lblProxCircleWidthMetersUM")
        Me.lblProxCircleWidthMetersUM.Name = "lblProxCircleWidthMetersUM"
        '
        'lblBandWidthMetersUM
        '
        resources.ApplyResources(Me.lblBandWidthMetersUM, "lblBandWidthMetersUM")
        Me.lblBandWidthMetersUM.Name = "lblBandWidthMetersUM"
        '
        'Label7
        '
        resources.ApplyResources(Me.Label7, "Label7")
        Me.Label7.Name = "Label7"
        '
        'cboLinePattern
        '
        Me.cboLinePattern.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        resources.ApplyResources(Me.cboLinePattern, "cboLinePattern")
        Me.cboLinePattern.Items.AddRange(New Object() {resources.GetString("cboLinePattern.Items"), resources.GetString("cboLinePattern.Items1"), resources.GetString("cboLinePattern.Items2"), resources.GetString("cboLinePattern.Items3"), resources.GetString("cboLinePattern.Items4"), resources.GetString("cboLinePattern.Items5")})
        Me.cboLinePattern.Name = "cboLinePattern"
        Me.cboLinePattern.Sorted = True
        '
        'TabControl1
        '
        Me.TabControl1.Controls.Add(Me.tabGeneral)
        Me.TabControl1.Controls.Add(Me.tabLine)
        Me.TabControl1.Controls.Add(Me.tabLabel)
        Me.TabControl1.Controls.Add(Me.tabEndPosition)
        Me.TabControl1.Controls.Add(Me.tabBearing)
        Me.TabControl1.Controls.Add(Me.tabProximity)
        Me.TabControl1.Controls.Add(Me.tabBand)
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
        Me.tabGeneral.Controls.Add(Me.lblActivity)
        Me.tabGeneral.Controls.Add(Me.cboActivity)
        Me.tabGeneral.Controls.Add(Me.lblShapeVis)
        Me.tabGeneral.Controls.Add(Me.chkShapeVis)
        resources.ApplyResources(Me.tabGeneral, "tabGeneral")
        Me.tabGeneral.Name = "tabGeneral"
        '
        'lblActivity
        '
        resources.ApplyResources(Me.lblActivity, "lblActivity")
        Me.lblActivity.Name = "lblActivity"
        '
        'cboActivity
        '
        Me.cboActivity.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        resources.ApplyResources(Me.cboActivity, "cboActivity")
        Me.cboActivity.Name = "cboActivity"
        '
        'tabLine
        '
        Me.tabLine.Controls.Add(Me.cboColoringAccordingTo)
        Me.tabLine.Controls.Add(Me.lblColoringAccordingTo)
        Me.tabLine.Controls.Add(Me.lblShapeCol)
        Me.tabLine.Controls.Add(Me.cboLinePattern)
        Me.tabLine.Controls.Add(Me.lblLineWidth)
        Me.tabLine.Controls.Add(Me.Label7)
        Me.tabLine.Controls.Add(Me.cboLineWidth)
        Me.tabLine.Controls.Add(Me.lblShapeColor)
        Me.tabLine.Controls.Add(Me.cmdResetColor)
        Me.tabLine.Controls.Add(Me.cmdSelectColor)
        resources.ApplyResources(Me.tabLine, "tabLine")
        Me.tabLine.Name = "tabLine"
        '
        'cboColoringAccordingTo
        '
        Me.cboColoringAccordingTo.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        resources.ApplyResources(Me.cboColoringAccordingTo, "cboColoringAccordingTo")
        Me.cboColoringAccordingTo.Name = "cboColoringAccordingTo"
        '
        'lblColoringAccordingTo
        '
        resources.ApplyResources(Me.lblColoringAccordingTo, "lblColoringAccordingTo")
        Me.lblColoringAccordingTo.Name = "lblColoringAccordingTo"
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
        'tabEndPosition
        '
        Me.tabEndPosition.Controls.Add(Me.lblPositionVis)
        Me.tabEndPosition.Controls.Add(Me.chkPositionVis)
        Me.tabEndPosition.Controls.Add(Me.lblEndPosBitmap)
        Me.tabEndPosition.Controls.Add(Me.picEndPosBitmap)
        Me.tabEndPosition.Controls.Add(Me.cmdResetEndPosBitmap)
        Me.tabEndPosition.Controls.Add(Me.cmdSelectEndPosBitmap)
        resources.ApplyResources(Me.tabEndPosition, "tabEndPosition")
        Me.tabEndPosition.Name = "tabEndPosition"
        '
        'tabBearing
        '
        Me.tabBearing.Controls.Add(Me.Label2)
        Me.tabBearing.Controls.Add(Me.chkBearingVis)
        Me.tabBearing.Controls.Add(Me.Label8)
        Me.tabBearing.Controls.Add(Me.lblBearingColor)
        Me.tabBearing.Controls.Add(Me.cmdResetBearingColor)
        Me.tabBearing.Controls.Add(Me.cmdSelectBearingColor)
        Me.tabBearing.Controls.Add(Me.Label6)
        Me.tabBearing.Controls.Add(Me.cboBearingLineWidth)
        resources.ApplyResources(Me.tabBearing, "tabBearing")
        Me.tabBearing.Name = "tabBearing"
        '
        'tabProximity
        '
        Me.tabProximity.Controls.Add(Me.lblProxCircleVis)
        Me.tabProximity.Controls.Add(Me.lblProxCircleWidthMetersUM)
        Me.tabProximity.Controls.Add(Me.chkProxCircleVis)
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
        'tabBand
        '
        Me.tabBand.Controls.Add(Me.Label3)
        Me.tabBand.Controls.Add(Me.lblBandWidthMetersUM)
        Me.tabBand.Controls.Add(Me.chkBandVis)
        Me.tabBand.Controls.Add(Me.Label199)
        Me.tabBand.Controls.Add(Me.Label4)
        Me.tabBand.Controls.Add(Me.numBandFillOpacity)
        Me.tabBand.Controls.Add(Me.lblBandColor)
        Me.tabBand.Controls.Add(Me.Label200)
        Me.tabBand.Controls.Add(Me.cmdResetBandColor)
        Me.tabBand.Controls.Add(Me.Label5)
        Me.tabBand.Controls.Add(Me.cmdSelectBandColor)
        Me.tabBand.Controls.Add(Me.numBandWidthMeters)
        resources.ApplyResources(Me.tabBand, "tabBand")
        Me.tabBand.Name = "tabBand"
        '
        'frmAttribSelTrack
        '
        resources.ApplyResources(Me, "$this")
        Me.Controls.Add(Me.TabControl1)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.cmdOk)
        Me.Controls.Add(Me.cmdCancel)
        Me.Controls.Add(Me.cmdApply)
        Me.Controls.Add(Me.picImage)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.KeyPreview = True
        Me.Name = "frmAttribSelTrack"
        Me.ShowInTaskbar = False
        Me.TransparencyKey = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(0, Byte), Integer))
        CType(Me.picImage, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picEndPosBitmap, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.numBandWidthMeters, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.numBandFillOpacity, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.numProxCircleFillOpacity, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.numProxCircleWidthMeters, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabControl1.ResumeLayout(False)
        Me.tabGeneral.ResumeLayout(False)
        Me.tabGeneral.PerformLayout()
        Me.tabLine.ResumeLayout(False)
        Me.tabLine.PerformLayout()
        Me.tabLabel.ResumeLayout(False)
        Me.tabLabel.PerformLayout()
        CType(Me.numRotation, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.numShiftY, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.numShiftX, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tabEndPosition.ResumeLayout(False)
        Me.tabEndPosition.PerformLayout()
        Me.tabBearing.ResumeLayout(False)
        Me.tabBearing.PerformLayout()
        Me.tabProximity.ResumeLayout(False)
        Me.tabProximity.PerformLayout()
        Me.tabBand.ResumeLayout(False)
        Me.tabBand.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents cmdApply As System.Windows.Forms.Button
    Friend WithEvents cmdCancel As System.Windows.Forms.Button
    Friend WithEvents picImage As System.Windows.Forms.PictureBox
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
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents OpenFileDialog1 As System.Windows.Forms.OpenFileDialog
    Friend WithEvents cmdSelectEndPosBitmap As System.Windows.Forms.Button
    Friend WithEvents cmdResetEndPosBitmap As System.Windows.Forms.Button
    Friend WithEvents picEndPosBitmap As System.Windows.Forms.PictureBox
    Friend WithEvents lblEndPosBitmap As System.Windows.Forms.Label
    Friend WithEvents cboBearingLineWidth As System.Windows.Forms.ComboBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents cmdSelectBearingColor As System.Windows.Forms.Button
    Friend WithEvents cmdResetBearingColor As System.Windows.Forms.Button
    Friend WithEvents lblBearingColor As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents numBandWidthMeters As System.Windows.Forms.NumericUpDown
    Friend WithEvents cmdSelectBandColor As System.Windows.Forms.Button
    Friend WithEvents cmdResetBandColor As System.Windows.Forms.Button
    Friend WithEvents lblBandColor As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents chkBearingVis As System.Windows.Forms.CheckBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents chkBandVis As System.Windows.Forms.CheckBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label200 As System.Windows.Forms.Label
    Friend WithEvents Label199 As System.Windows.Forms.Label
    Friend WithEvents numBandFillOpacity As System.Windows.Forms.NumericUpDown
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
    Friend WithEvents lblProxCircleWidthMetersUM As System.Windows.Forms.Label
    Friend WithEvents lblBandWidthMetersUM As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents cboLinePattern As System.Windows.Forms.ComboBox
    Friend WithEvents TabControl1 As WinForm.TabControlPlus
    Friend WithEvents tabGeneral As System.Windows.Forms.TabPage
    Friend WithEvents tabLine As System.Windows.Forms.TabPage
    Friend WithEvents tabLabel As System.Windows.Forms.TabPage
    Friend WithEvents tabEndPosition As TabPage
    Friend WithEvents tabBearing As TabPage
    Friend WithEvents tabProximity As TabPage
    Friend WithEvents tabBand As TabPage
    Friend WithEvents lblColoringAccordingTo As Label
    Friend WithEvents numRotation As NumericUpDown
    Friend WithEvents numShiftY As NumericUpDown
    Friend WithEvents numShiftX As NumericUpDown
    Friend WithEvents lblRotation As Label
    Friend WithEvents lblShiftY As Label
    Friend WithEvents lblShiftX As Label
    Friend WithEvents lblActivity As Label
    Friend WithEvents cboActivity As ComboBox
    Friend WithEvents cboColoringAccordingTo As ComboBox
    Friend WithEvents ColorDialog1 As ColorDialog
End Class
