Partial Class frmAttribVectPie
    Inherits WeifenLuo.WinFormsUI.Docking.DockContent

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub
    Friend WithEvents lblLabel As System.Windows.Forms.Label
    Friend WithEvents cmdApply As System.Windows.Forms.Button
    Friend WithEvents txtLabel As System.Windows.Forms.TextBox
    Friend WithEvents cmdCancel As System.Windows.Forms.Button
    Friend WithEvents picImageTopLeft As System.Windows.Forms.PictureBox

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    Friend WithEvents picImageBottomRight As PictureBox
    Friend WithEvents picImageBottomLeft As PictureBox
    Friend WithEvents picImageTopRight As PictureBox

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmAttribVectPie))
        Me.picImageTopLeft = New System.Windows.Forms.PictureBox()
        Me.lblLabel = New System.Windows.Forms.Label()
        Me.cmdApply = New System.Windows.Forms.Button()
        Me.txtLabel = New System.Windows.Forms.TextBox()
        Me.cmdCancel = New System.Windows.Forms.Button()
        Me.picImageBottomRight = New System.Windows.Forms.PictureBox()
        Me.picImageBottomLeft = New System.Windows.Forms.PictureBox()
        Me.picImageTopRight = New System.Windows.Forms.PictureBox()
        Me.lblTitle = New System.Windows.Forms.Label()
        Me.cmdOk = New System.Windows.Forms.Button()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.chkVisible = New System.Windows.Forms.CheckBox()
        Me.lblShapeVis = New System.Windows.Forms.Label()
        Me.picImageCenter = New System.Windows.Forms.PictureBox()
        Me.lblVectPieRayUM = New System.Windows.Forms.Label()
        Me.Label194 = New System.Windows.Forms.Label()
        Me.numVectPieCircles = New System.Windows.Forms.NumericUpDown()
        Me.Label195 = New System.Windows.Forms.Label()
        Me.Label193 = New System.Windows.Forms.Label()
        Me.Label192 = New System.Windows.Forms.Label()
        Me.Label191 = New System.Windows.Forms.Label()
        Me.numVectPieParts = New System.Windows.Forms.NumericUpDown()
        Me.numVectPieStartAngle = New System.Windows.Forms.NumericUpDown()
        Me.numVectPieTotAngle = New System.Windows.Forms.NumericUpDown()
        Me.numVectPieRay = New System.Windows.Forms.NumericUpDown()
        Me.Label189 = New System.Windows.Forms.Label()
        Me.Label188 = New System.Windows.Forms.Label()
        Me.Label187 = New System.Windows.Forms.Label()
        Me.Label186 = New System.Windows.Forms.Label()
        Me.chkCenter = New System.Windows.Forms.CheckBox()
        CType(Me.picImageTopLeft, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picImageBottomRight, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picImageBottomLeft, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picImageTopRight, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picImageCenter, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.numVectPieCircles, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.numVectPieParts, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.numVectPieStartAngle, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.numVectPieTotAngle, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.numVectPieRay, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'picImageTopLeft
        '
        Me.picImageTopLeft.BackColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(0, Byte), Integer))
        resources.ApplyResources(Me.picImageTopLeft, "picImageTopLeft")
        Me.picImageTopLeft.Image = Global.My.Resources.imgVarie.attribImgTopLeft
        Me.picImageTopLeft.Name = "picImageTopLeft"
        Me.picImageTopLeft.TabStop = False
        '
        'lblLabel
        '
        resources.ApplyResources(Me.lblLabel, "lblLabel")
        Me.lblLabel.Name = "lblLabel"
        '
        'cmdApply
        '
        resources.ApplyResources(Me.cmdApply, "cmdApply")
        Me.cmdApply.Name = "cmdApply"
        '
        'txtLabel
        '
        resources.ApplyResources(Me.txtLabel, "txtLabel")
        Me.txtLabel.Name = "txtLabel"
        '
        'cmdCancel
        '
        resources.ApplyResources(Me.cmdCancel, "cmdCancel")
        Me.cmdCancel.Name = "cmdCancel"
        '
        'picImageBottomRight
        '
        Me.picImageBottomRight.BackColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(0, Byte), Integer))
        resources.ApplyResources(Me.picImageBottomRight, "picImageBottomRight")
        Me.picImageBottomRight.Image = Global.My.Resources.imgVarie.attribImgBottomRight
        Me.picImageBottomRight.Name = "picImageBottomRight"
        Me.picImageBottomRight.TabStop = False
        '
        'picImageBottomLeft
        '
        Me.picImageBottomLeft.BackColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(0, Byte), Integer))
        resources.ApplyResources(Me.picImageBottomLeft, "picImageBottomLeft")
        Me.picImageBottomLeft.Image = Global.My.Resources.imgVarie.attribImgBottomLeft
        Me.picImageBottomLeft.Name = "picImageBottomLeft"
        Me.picImageBottomLeft.TabStop = False
        '
        'picImageTopRight
        '
        Me.picImageTopRight.BackColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(0, Byte), Integer))
        resources.ApplyResources(Me.picImageTopRight, "picImageTopRight")
        Me.picImageTopRight.Image = Global.My.Resources.imgVarie.attribImgTopRight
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
        'chkVisible
        '
        Me.chkVisible.Checked = True
        Me.chkVisible.CheckState = System.Windows.Forms.CheckState.Indeterminate
        resources.ApplyResources(Me.chkVisible, "chkVisible")
        Me.chkVisible.Name = "chkVisible"
        Me.chkVisible.ThreeState = True
        Me.chkVisible.UseVisualStyleBackColor = True
        '
        'lblShapeVis
        '
        resources.ApplyResources(Me.lblShapeVis, "lblShapeVis")
        Me.lblShapeVis.Name = "lblShapeVis"
        '
        'picImageCenter
        '
        Me.picImageCenter.BackColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(0, Byte), Integer))
        resources.ApplyResources(Me.picImageCenter, "picImageCenter")
        Me.picImageCenter.Image = Global.My.Resources.imgVarie.attribImgCenter
        Me.picImageCenter.Name = "picImageCenter"
        Me.picImageCenter.TabStop = False
        '
        'lblVectPieRayUM
        '
        resources.ApplyResources(Me.lblVectPieRayUM, "lblVectPieRayUM")
        Me.lblVectPieRayUM.Name = "lblVectPieRayUM"
        '
        'Label194
        '
        resources.ApplyResources(Me.Label194, "Label194")
        Me.Label194.Name = "Label194"
        '
        'numVectPieCircles
        '
        resources.ApplyResources(Me.numVectPieCircles, "numVectPieCircles")
        Me.numVectPieCircles.Maximum = New Decimal(New Integer() {25, 0, 0, 0})
        Me.numVectPieCircles.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.numVectPieCircles.Name = "numVectPieCircles"
        Me.numVectPieCircles.Value = New Decimal(New Integer() {3, 0, 0, 0})
        '
        'Label195
        '
        resources.ApplyResources(Me.Label195, "Label195")
        Me.Label195.Name = "Label195"
        '
        'Label193
        '
        resources.ApplyResources(Me.Label193, "Label193")
        Me.Label193.Name = "Label193"
        '
        'Label192
        '
        resources.ApplyResources(Me.Label192, "Label192")
        Me.Label192.Name = "Label192"
        '
        'Label191
        '
        resources.ApplyResources(Me.Label191, "Label191")
        Me.Label191.Name = "Label191"
        '
        'numVectPieParts
        '
        resources.ApplyResources(Me.numVectPieParts, "numVectPieParts")
        Me.numVectPieParts.Maximum = New Decimal(New Integer() {72, 0, 0, 0})
        Me.numVectPieParts.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.numVectPieParts.Name = "numVectPieParts"
        Me.numVectPieParts.Value = New Decimal(New Integer() {9, 0, 0, 0})
        '
        'numVectPieStartAngle
        '
        Me.numVectPieStartAngle.DecimalPlaces = 1
        Me.numVectPieStartAngle.Increment = New Decimal(New Integer() {10, 0, 0, 0})
        resources.ApplyResources(Me.numVectPieStartAngle, "numVectPieStartAngle")
        Me.numVectPieStartAngle.Maximum = New Decimal(New Integer() {360, 0, 0, 0})
        Me.numVectPieStartAngle.Minimum = New Decimal(New Integer() {360, 0, 0, -2147483648})
        Me.numVectPieStartAngle.Name = "numVectPieStartAngle"
        Me.numVectPieStartAngle.Value = New Decimal(New Integer() {45, 0, 0, -2147483648})
        '
        'numVectPieTotAngle
        '
        Me.numVectPieTotAngle.DecimalPlaces = 1
        Me.numVectPieTotAngle.Increment = New Decimal(New Integer() {10, 0, 0, 0})
        resources.ApplyResources(Me.numVectPieTotAngle, "numVectPieTotAngle")
        Me.numVectPieTotAngle.Maximum = New Decimal(New Integer() {360, 0, 0, 0})
        Me.numVectPieTotAngle.Minimum = New Decimal(New Integer() {1, 0, 0, 65536})
        Me.numVectPieTotAngle.Name = "numVectPieTotAngle"
        Me.numVectPieTotAngle.Value = New Decimal(New Integer() {90, 0, 0, 0})
        '
        'numVectPieRay
        '
        Me.numVectPieRay.DecimalPlaces = 1
        Me.numVectPieRay.Increment = New Decimal(New Integer() {10, 0, 0, 0})
        resources.ApplyResources(Me.numVectPieRay, "numVectPieRay")
        Me.numVectPieRay.Maximum = New Decimal(New Integer() {100000, 0, 0, 0})
        Me.numVectPieRay.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.numVectPieRay.Name = "numVectPieRay"
        Me.numVectPieRay.Value = New Decimal(New Integer() {100, 0, 0, 0})
        '
        'Label189
        '
        resources.ApplyResources(Me.Label189, "Label189")
        Me.Label189.Name = "Label189"
        '
        'Label188
        '
        resources.ApplyResources(Me.Label188, "Label188")
        Me.Label188.Name = "Label188"
        '
        'Label187
        '
        resources.ApplyResources(Me.Label187, "Label187")
        Me.Label187.Name = "Label187"
        '
        'Label186
        '
        resources.ApplyResources(Me.Label186, "Label186")
        Me.Label186.Name = "Label186"
        '
        'chkCenter
        '
        resources.ApplyResources(Me.chkCenter, "chkCenter")
        Me.chkCenter.BackColor = System.Drawing.SystemColors.Control
        Me.chkCenter.Name = "chkCenter"
        Me.chkCenter.UseVisualStyleBackColor = False
        '
        'frmAttribVectPie
        '
        resources.ApplyResources(Me, "$this")
        Me.Controls.Add(Me.chkCenter)
        Me.Controls.Add(Me.lblVectPieRayUM)
        Me.Controls.Add(Me.Label194)
        Me.Controls.Add(Me.numVectPieCircles)
        Me.Controls.Add(Me.Label195)
        Me.Controls.Add(Me.Label193)
        Me.Controls.Add(Me.Label192)
        Me.Controls.Add(Me.Label191)
        Me.Controls.Add(Me.numVectPieParts)
        Me.Controls.Add(Me.numVectPieStartAngle)
        Me.Controls.Add(Me.numVectPieTotAngle)
        Me.Controls.Add(Me.numVectPieRay)
        Me.Controls.Add(Me.Label189)
        Me.Controls.Add(Me.Label188)
        Me.Controls.Add(Me.Label187)
        Me.Controls.Add(Me.Label186)
        Me.Controls.Add(Me.chkVisible)
        Me.Controls.Add(Me.lblShapeVis)
        Me.Controls.Add(Me.cmdOk)
        Me.Controls.Add(Me.lblTitle)
        Me.Controls.Add(Me.cmdCancel)
        Me.Controls.Add(Me.txtLabel)
        Me.Controls.Add(Me.cmdApply)
        Me.Controls.Add(Me.lblLabel)
        Me.Controls.Add(Me.picImageTopLeft)
        Me.Controls.Add(Me.picImageTopRight)
        Me.Controls.Add(Me.picImageBottomLeft)
        Me.Controls.Add(Me.picImageBottomRight)
        Me.Controls.Add(Me.picImageCenter)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.KeyPreview = True
        Me.Name = "frmAttribVectPie"
        Me.ShowInTaskbar = False
        Me.TransparencyKey = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(0, Byte), Integer))
        CType(Me.picImageTopLeft, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picImageBottomRight, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picImageBottomLeft, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picImageTopRight, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picImageCenter, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.numVectPieCircles, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.numVectPieParts, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.numVectPieStartAngle, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.numVectPieTotAngle, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.numVectPieRay, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents cmdOk As Button
    Friend WithEvents ToolTip1 As ToolTip
    Friend WithEvents chkVisible As CheckBox
    Friend WithEvents lblShapeVis As Label
    Friend WithEvents picImageCenter As PictureBox
    Friend WithEvents lblVectPieRayUM As Label
    Friend WithEvents Label194 As Label
    Friend WithEvents numVectPieCircles As NumericUpDown
    Friend WithEvents Label195 As Label
    Friend WithEvents Label193 As Label
    Friend WithEvents Label192 As Label
    Friend WithEvents Label191 As Label
    Friend WithEvents numVectPieParts As NumericUpDown
    Friend WithEvents numVectPieStartAngle As NumericUpDown
    Friend WithEvents numVectPieTotAngle As NumericUpDown
    Friend WithEvents numVectPieRay As NumericUpDown
    Friend WithEvents Label189 As Label
    Friend WithEvents Label188 As Label
    Friend WithEvents Label187 As Label
    Friend WithEvents Label186 As Label
    Friend WithEvents chkCenter As CheckBox
    Friend WithEvents lblTitle As Label
End Class
