Namespace OkMap
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmAttribSelTrack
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
    'Non modificarla nell'editor del codice.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmAttribSelTrack))
        Me.picImage = New System.Windows.Forms.PictureBox
        Me.cmdApply = New System.Windows.Forms.Button
        Me.cmdCancel = New System.Windows.Forms.Button
        Me.chkLabelVis = New System.Windows.Forms.CheckBox
        Me.chkShapeVis = New System.Windows.Forms.CheckBox
        Me.lblLabelVis = New System.Windows.Forms.Label
        Me.lblShapeVis = New System.Windows.Forms.Label
        Me.lblShapeColor = New System.Windows.Forms.Label
        Me.cboLineWidth = New System.Windows.Forms.ComboBox
        Me.lblLineWidth = New System.Windows.Forms.Label
        Me.lblShapeCol = New System.Windows.Forms.Label
        Me.chkPositionVis = New System.Windows.Forms.CheckBox
        Me.lblPositionVis = New System.Windows.Forms.Label
        Me.ColorDialog1 = New System.Windows.Forms.ColorDialog
        Me.cmdResetColor = New System.Windows.Forms.Button
        Me.cmdResetFont = New System.Windows.Forms.Button
        Me.lblFont = New System.Windows.Forms.Label
        Me.lblFont1 = New System.Windows.Forms.Label
        Me.FontDialog1 = New System.Windows.Forms.FontDialog
        Me.cmdOk = New System.Windows.Forms.Button
        Me.cmdSelectColor = New System.Windows.Forms.Button
        Me.cmdSelectFont = New System.Windows.Forms.Button
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.cmdSelectEndPosBitmap = New System.Windows.Forms.Button
        Me.cmdResetEndPosBitmap = New System.Windows.Forms.Button
        Me.cmdSelectBearingColor = New System.Windows.Forms.Button
        Me.cmdResetBearingColor = New System.Windows.Forms.Button
        Me.cmdSelectBandColor = New System.Windows.Forms.Button
        Me.cmdResetBandColor = New System.Windows.Forms.Button
        Me.cmdSelectProxCircleColor = New System.Windows.Forms.Button
        Me.cmdResetProxCircleColor = New System.Windows.Forms.Button
        Me.Label1 = New System.Windows.Forms.Label
        Me.OpenFileDialog1 = New System.Windows.Forms.OpenFileDialog
        Me.picEndPosBitmap = New System.Windows.Forms.PictureBox
        Me.lblEndPosBitmap = New System.Windows.Forms.Label
        Me.cboBearingLineWidth = New System.Windows.Forms.ComboBox
        Me.Label6 = New System.Windows.Forms.Label
        Me.lblBearingColor = New System.Windows.Forms.Label
        Me.Label8 = New System.Windows.Forms.Label
        Me.Label5 = New System.Windows.Forms.Label
        Me.numBandWidthMeters = New System.Windows.Forms.NumericUpDown
        Me.lblBandColor = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me.chkBearingVis = New System.Windows.Forms.CheckBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.chkBandVis = New System.Windows.Forms.CheckBox
        Me.Label3 = New System.Windows.Forms.Label
        Me.Label200 = New System.Windows.Forms.Label
        Me.Label199 = New System.Windows.Forms.Label
        Me.numBandFillOpacity = New System.Windows.Forms.NumericUpDown
        Me.chkProxCircleVis = New System.Windows.Forms.CheckBox
        Me.lblProxCircleVis = New System.Windows.Forms.Label
        Me.lblProxCircleFillOpacity1 = New System.Windows.Forms.Label
        Me.numProxCircleFillOpacity = New System.Windows.Forms.NumericUpDown
        Me.lblProxCircleFillOpacity = New System.Windows.Forms.Label
        Me.lblProxCircleWidthMeters = New System.Windows.Forms.Label
        Me.numProxCircleWidthMeters = New System.Windows.Forms.NumericUpDown
        Me.lblProxCircleColor = New System.Windows.Forms.Label
        Me.lblProxCircleColor1 = New System.Windows.Forms.Label
        Me.lblProxCircleWidthMetersUM = New System.Windows.Forms.Label
        Me.lblBandWidthMetersUM = New System.Windows.Forms.Label
        CType(Me.picImage, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picEndPosBitmap, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.numBandWidthMeters, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.numBandFillOpacity, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.numProxCircleFillOpacity, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.numProxCircleWidthMeters, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'picImage
        '
        resources.ApplyResources(Me.picImage, "picImage")
        Me.picImage.Image = My.Resources.Immagini.attribImg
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
        Me.Label1.BackColor = System.Drawing.Color.Yellow
        Me.Label1.Name = "Label1"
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
        'cboBearingLineWidth
        '
        Me.cboBearingLineWidth.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        resources.ApplyResources(Me.cboBearingLineWidth, "cboBearingLineWidth")
        Me.cboBearingLineWidth.Name = "cboBearingLineWidth"
        Me.cboBearingLineWidth.Sorted = True
        '
        'Label6
        '
        resources.ApplyResources(Me.Label6, "Label6")
        Me.Label6.BackColor = System.Drawing.Color.Yellow
        Me.Label6.Name = "Label6"
        '
        'lblBearingColor
        '
        Me.lblBearingColor.BackColor = System.Drawing.Color.White
        Me.lblBearingColor.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        resources.ApplyResources(Me.lblBearingColor, "lblBearingColor")
        Me.lblBearingColor.Name = "lblBearingColor"
        '
        'Label8
        '
        resources.ApplyResources(Me.Label8, "Label8")
        Me.Label8.BackColor = System.Drawing.Color.Yellow
        Me.Label8.Name = "Label8"
        '
        'Label5
        '
        resources.ApplyResources(Me.Label5, "Label5")
        Me.Label5.BackColor = System.Drawing.Color.Yellow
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
        Me.lblBandColor.BackColor = System.Drawing.Color.White
        Me.lblBandColor.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        resources.ApplyResources(Me.lblBandColor, "lblBandColor")
        Me.lblBandColor.Name = "lblBandColor"
        '
        'Label4
        '
        resources.ApplyResources(Me.Label4, "Label4")
        Me.Label4.BackColor = System.Drawing.Color.Yellow
        Me.Label4.Name = "Label4"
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
        'Label2
        '
        resources.ApplyResources(Me.Label2, "Label2")
        Me.Label2.BackColor = System.Drawing.Color.Yellow
        Me.Label2.Name = "Label2"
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
        'Label3
        '
        resources.ApplyResources(Me.Label3, "Label3")
        Me.Label3.BackColor = System.Drawing.Color.Yellow
        Me.Label3.Name = "Label3"
        '
        'Label200
        '
        resources.ApplyResources(Me.Label200, "Label200")
        Me.Label200.BackColor = System.Drawing.Color.Yellow
        Me.Label200.Name = "Label200"
        '
        'Label199
        '
        resources.ApplyResources(Me.Label199, "Label199")
        Me.Label199.BackColor = System.Drawing.Color.Yellow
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
        'lblProxCircleWidthMetersUM
        '
        resources.ApplyResources(Me.lblProxCircleWidthMetersUM, "lblProxCircleWidthMetersUM")
        Me.lblProxCircleWidthMetersUM.BackColor = System.Drawing.Color.Yellow
        Me.lblProxCircleWidthMetersUM.Name = "lblProxCircleWidthMetersUM"
        '
        'lblBandWidthMetersUM
        '
        resources.ApplyResources(Me.lblBandWidthMetersUM, "lblBandWidthMetersUM")
        Me.lblBandWidthMetersUM.BackColor = System.Drawing.Color.Yellow
        Me.lblBandWidthMetersUM.Name = "lblBandWidthMetersUM"
        '
        'frmAttribSelTrack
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
        Me.Controls.Add(Me.Label199)
        Me.Controls.Add(Me.numBandFillOpacity)
        Me.Controls.Add(Me.Label200)
        Me.Controls.Add(Me.chkBearingVis)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.chkBandVis)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.cboBearingLineWidth)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.cmdSelectBearingColor)
        Me.Controls.Add(Me.cmdResetBearingColor)
        Me.Controls.Add(Me.lblBearingColor)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.numBandWidthMeters)
        Me.Controls.Add(Me.cmdSelectBandColor)
        Me.Controls.Add(Me.cmdResetBandColor)
        Me.Controls.Add(Me.lblBandColor)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.cmdSelectEndPosBitmap)
        Me.Controls.Add(Me.cmdResetEndPosBitmap)
        Me.Controls.Add(Me.picEndPosBitmap)
        Me.Controls.Add(Me.lblEndPosBitmap)
        Me.Controls.Add(Me.Label1)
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
        Me.Controls.Add(Me.cmdCancel)
        Me.Controls.Add(Me.cmdApply)
        Me.Controls.Add(Me.picImage)
        Me.ForeColor = System.Drawing.Color.Black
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
    Friend WithEvents ColorDialog1 As System.Windows.Forms.ColorDialog
End Class
End Namespace
