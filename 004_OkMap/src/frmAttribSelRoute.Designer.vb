Partial Class frmAttribSelRoute
    Inherits WeifenLuo.WinFormsUI.Docking.DockContent

    'Форма переопределяет dispose для очистки списка компонентов.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Является обязательной для конструктора форм Windows Forms
    Private components As System.ComponentModel.IContainer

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
    Friend WithEvents cmdResetColor As System.Windows.Forms.Button
    Friend WithEvents cmdResetFont As System.Windows.Forms.Button
    Friend WithEvents lblFont As System.Windows.Forms.Label
    Friend WithEvents lblFont1 As System.Windows.Forms.Label
    Friend WithEvents FontDialog1 As System.Windows.Forms.FontDialog
    Friend WithEvents cmdOk As Button
    Friend WithEvents ToolTip1 As ToolTip
    Friend WithEvents cmdSelectColor As Button
    Friend WithEvents cmdSelectFont As Button
    Friend WithEvents Label1 As Label
    Friend WithEvents Label2 As Label
    Friend WithEvents cboLinePattern As ComboBox
    Friend WithEvents TabControl1 As WinForm.TabControlPlus
    Friend WithEvents tabGeneral As TabPage
    Friend WithEvents tabLine As TabPage
    Friend WithEvents tabLabel As TabPage
    Friend WithEvents numRotation As NumericUpDown
    Friend WithEvents numShiftY As NumericUpDown
    Friend WithEvents numShiftX As NumericUpDown
    Friend WithEvents lblRotation As Label
    Friend WithEvents lblShiftY As Label
    Friend WithEvents lblShiftX As Label
    Friend WithEvents ColorDialog1 As ColorDialog

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmAttribSelRoute))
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
        Me.ColorDialog1 = New System.Windows.Forms.ColorDialog()
        Me.cmdResetColor = New System.Windows.Forms.Button()
        Me.cmdResetFont = New System.Windows.Forms.Button()
        Me.lblFont = New System.Windows.Forms.Label()
        Me.lblFont1 = New System.Windows.Forms.Label()
        Me.FontDialog1 = New System.Windows.Forms.FontDialog()
        Me.picImage = New System.Windows.Forms.PictureBox()
        Me.cmdOk = New System.Windows.Forms.Button()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.cmdSelectColor = New System.Windows.Forms.Button()
        Me.cmdSelectFont = New System.Windows.Forms.Button()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.cboLinePattern = New System.Windows.Forms.ComboBox()
        Me.TabControl1 = New WinForm.TabControlPlus()
        Me.tabGeneral = New System.Windows.Forms.TabPage()
        Me.tabLine = New System.Windows.Forms.TabPage()
        Me.tabLabel = New System.Windows.Forms.TabPage()
        Me.numRotation = New System.Windows.Forms.NumericUpDown()
        Me.numShiftY = New System.Windows.Forms.NumericUpDown()
        Me.numShiftX = New System.Windows.Forms.NumericUpDown()
        Me.lblRotation = New System.Windows.Forms.Label()
        Me.lblShiftY = New System.Windows.Forms.Label()
        Me.lblShiftX = New System.Windows.Forms.Label()
        CType(Me.picImage, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabControl1.SuspendLayout()
        Me.tabGeneral.SuspendLayout()
        Me.tabLine.SuspendLayout()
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
        'picImage
        '
        Me.picImage.BackColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(0, Byte), Integer))
        resources.ApplyResources(Me.picImage, "picImage")
        Me.picImage.Image = Global.My.Resources.imgVarie.attribImg
        Me.picImage.Name = "picImage"
        Me.picImage.TabStop = False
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
        'Label1
        '
        resources.ApplyResources(Me.Label1, "Label1")
        Me.Label1.Name = "Label1"
        '
        'Label2
        '
        resources.ApplyResources(Me.Label2, "Label2")
        Me.Label2.Name = "Label2"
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
        resources.ApplyResources(Me.tabGeneral, "tabGeneral")
        Me.tabGeneral.Name = "tabGeneral"
        '
        'tabLine
        '
        Me.tabLine.Controls.Add(Me.lblShapeCol)
        Me.tabLine.Controls.Add(Me.cboLinePattern)
        Me.tabLine.Controls.Add(Me.lblLineWidth)
        Me.tabLine.Controls.Add(Me.Label2)
        Me.tabLine.Controls.Add(Me.cboLineWidth)
        Me.tabLine.Controls.Add(Me.lblShapeColor)
        Me.tabLine.Controls.Add(Me.cmdResetColor)
        Me.tabLine.Controls.Add(Me.cmdSelectColor)
        resources.ApplyResources(Me.tabLine, "tabLine")
        Me.tabLine.Name = "tabLine"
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
        Me.tabLabel.Controls.Add(Me.cmdSelectFont)
        Me.tabLabel.Controls.Add(Me.lblFont1)
        Me.tabLabel.Controls.Add(Me.lblFont)
        Me.tabLabel.Controls.Add(Me.cmdResetFont)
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
        'frmAttribSelRoute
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
        Me.Name = "frmAttribSelRoute"
        Me.ShowInTaskbar = False
        Me.TransparencyKey = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(0, Byte), Integer))
        CType(Me.picImage, System.ComponentModel.ISupportInitialize).EndInit()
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
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class
