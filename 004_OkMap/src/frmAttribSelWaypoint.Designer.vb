Partial Public Class frmAttribSelWaypoint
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
    'Non modificarla mai nell'editor del codice.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmAttribSelWaypoint))
        Me.picImage = New System.Windows.Forms.PictureBox()
        Me.cmdApply = New System.Windows.Forms.Button()
        Me.cmdCancel = New System.Windows.Forms.Button()
        Me.lblPosBitmap = New System.Windows.Forms.Label()
        Me.lblShapeVis = New System.Windows.Forms.Label()
        Me.lblLabelVis = New System.Windows.Forms.Label()
        Me.chkShapeVis = New System.Windows.Forms.CheckBox()
        Me.chkLabelVis = New System.Windows.Forms.CheckBox()
        Me.ColorDialog1 = New System.Windows.Forms.ColorDialog()
        Me.lblFont = New System.Windows.Forms.Label()
        Me.lblFont1 = New System.Windows.Forms.Label()
        Me.FontDialog1 = New System.Windows.Forms.FontDialog()
        Me.cmdResetFont = New System.Windows.Forms.Button()
        Me.picPosBitmap = New System.Windows.Forms.PictureBox()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.cmdResetPosBitmap = New System.Windows.Forms.Button()
        Me.cmdSelectPosBitmap = New System.Windows.Forms.Button()
        Me.cmdSelectFont = New System.Windows.Forms.Button()
        Me.cmdSym = New System.Windows.Forms.Button()
        Me.cmdSelectProxCircleColor = New System.Windows.Forms.Button()
        Me.cmdResetProxCircleColor = New System.Windows.Forms.Button()
        Me.cmdOk = New System.Windows.Forms.Button()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.txtSym = New System.Windows.Forms.TextBox()
        Me.lblSym = New System.Windows.Forms.Label()
        Me.OpenFileDialog1 = New System.Windows.Forms.OpenFileDialog()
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
        Me.TabControl1 = New WinForm.TabControlPlus()
        Me.tabGeneral = New System.Windows.Forms.TabPage()
        Me.tabBitmap = New System.Windows.Forms.TabPage()
        Me.tabLabel = New System.Windows.Forms.TabPage()
        Me.numRotation = New System.Windows.Forms.NumericUpDown()
        Me.numShiftY = New System.Windows.Forms.NumericUpDown()
        Me.numShiftX = New System.Windows.Forms.NumericUpDown()
        Me.lblRotation = New System.Windows.Forms.Label()
        Me.lblShiftY = New System.Windows.Forms.Label()
        Me.lblShiftX = New System.Windows.Forms.Label()
        Me.tabProximity = New System.Windows.Forms.TabPage()
        CType(Me.picImage, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picPosBitmap, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.numProxCircleFillOpacity, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.numProxCircleWidthMeters, System.ComponentModel.ISupportInitialize).BeginInit()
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
        'picImage
        '
        Me.picImage.BackColor = System.Drawing.Color.FromArgb(128, 255, 0)
        resources.ApplyResources(Me.picImage, "picImage")
        Me.picImage.Image = My.Resources.imgVarie.attribImg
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
        'cmdResetFont
        '
        resources.ApplyResources(Me.cmdResetFont, "cmdResetFont")
        Me.cmdResetFont.Name = "cmdResetFont"
        Me.ToolTip1.SetToolTip(Me.cmdResetFont, resources.GetString("cmdResetFont.ToolTip"))
        '
        'picPosBitmap
        '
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
        'cmdSym
        '
        resources.ApplyResources(Me.cmdSym, "cmdSym")
        Me.cmdSym.Name = "cmdSym"
        Me.ToolTip1.SetToolTip(Me.cmdSym, resources.GetString("cmdSym.ToolTip"))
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
        'Label1
        '
        resources.ApplyResources(Me.Label1, "Label1")
        Me.Label1.Name = "Label1"
        '
        'txtSym
        '
        resources.ApplyResources(Me.txtSym, "txtSym")
        Me.txtSym.Name = "txtSym"
        '
        'lblSym
        '
        resources.ApplyResources(Me.lblSym, "lblSym")
        Me.lblSym.Name = "lblSym"
        '
        'OpenFileDialog1
        '
        Me.OpenFileDialog1.FileName = "OpenFileDialog1"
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
        Me.tabGeneral.Controls.Add(Me.lblShapeVis)
        Me.tabGeneral.Controls.Add(Me.chkShapeVis)
        Me.tabGeneral.Controls.Add(Me.lblSym)
        Me.tabGeneral.Controls.Add(Me.txtSym)
        Me.tabGeneral.Controls.Add(Me.cmdSym)
        resources.ApplyResources(Me.tabGeneral, "tabGeneral")
        Me.tabGeneral.Name = "tabGeneral"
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
        'tabProximity
        '
        Me.tabProximity.Controls.Add(Me.lblProxCircleVis)
        Me.tabProximity.Controls.Add(Me.lblProxCircleWidthMetersUM)
        Me.tabProximity.Controls.Add(Me.chkProxCircleVis)
        Me.tabProximity.Controls.Add(Me.lblProxCircleFillOpacity1)
        Me.tabProximity.Controls.Add(Me.lblProxCircleColor1)
        Me.tabProximity.Controls.Add(Me.numProxCircleFillOpacity)
        Me.tabProximity.Controls.Add(Me.lblProxCircleColor)
        Me.tabProximity.Controls.Add(Me.lblProxCircleFillOpacity)
        Me.tabProximity.Controls.Add(Me.cmdResetProxCircleColor)
        Me.tabProximity.Controls.Add(Me.lblProxCircleWidthMeters)
        Me.tabProximity.Controls.Add(Me.cmdSelectProxCircleColor)
        Me.tabProximity.Controls.Add(Me.numProxCircleWidthMeters)
        resources.ApplyResources(Me.tabProximity, "tabProximity")
        Me.tabProximity.Name = "tabProximity"
        '
        'frmAttribSelWaypoint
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
        Me.Name = "frmAttribSelWaypoint"
        Me.ShowInTaskbar = False
        Me.TransparencyKey = System.Drawing.Color.FromArgb(128, 255, 0)
        CType(Me.picImage, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picPosBitmap, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.numProxCircleFillOpacity, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.numProxCircleWidthMeters, System.ComponentModel.ISupportInitialize).EndInit()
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
    Friend WithEvents cmdApply As System.Windows.Forms.Button
    Friend WithEvents cmdCancel As System.Windows.Forms.Button
    Friend WithEvents picImage As System.Windows.Forms.PictureBox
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
    Friend WithEvents cmdOk As System.Windows.Forms.Button
    Friend WithEvents cmdSelectPosBitmap As System.Windows.Forms.Button
    Friend WithEvents cmdSelectFont As System.Windows.Forms.Button
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents OpenFileDialog1 As System.Windows.Forms.OpenFileDialog
    Friend WithEvents cmdSym As System.Windows.Forms.Button
    Friend WithEvents txtSym As System.Windows.Forms.TextBox
    Friend WithEvents lblSym As System.Windows.Forms.Label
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
    Friend WithEvents TabControl1 As WinForm.TabControlPlus
    Friend WithEvents tabGeneral As System.Windows.Forms.TabPage
    Friend WithEvents tabBitmap As System.Windows.Forms.TabPage
    Friend WithEvents tabLabel As System.Windows.Forms.TabPage
    Friend WithEvents tabProximity As System.Windows.Forms.TabPage
    Friend WithEvents numRotation As System.Windows.Forms.NumericUpDown
    Friend WithEvents numShiftY As System.Windows.Forms.NumericUpDown
    Friend WithEvents numShiftX As System.Windows.Forms.NumericUpDown
    Friend WithEvents lblRotation As System.Windows.Forms.Label
    Friend WithEvents lblShiftY As System.Windows.Forms.Label
    Friend WithEvents lblShiftX As System.Windows.Forms.Label
    Friend WithEvents cmdResetPosBitmap As System.Windows.Forms.Button
End Class
