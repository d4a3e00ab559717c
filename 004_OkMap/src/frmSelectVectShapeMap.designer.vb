Partial Class frmSelectVectShapeMap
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
    'Non modificarla mediante l'editor del codice.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmSelectVectShapeMap))
        Me.lblFileName = New System.Windows.Forms.Label()
        Me.grpBottom = New System.Windows.Forms.GroupBox()
        Me.cmdResetColor = New System.Windows.Forms.Button()
        Me.cmdCancelAll = New System.Windows.Forms.Button()
        Me.cmdAccept = New System.Windows.Forms.Button()
        Me.cmdCancel = New System.Windows.Forms.Button()
        Me.cboLabelField = New System.Windows.Forms.ComboBox()
        Me.lblLabel = New System.Windows.Forms.Label()
        Me.lblShapeCol = New System.Windows.Forms.Label()
        Me.lblFillCol = New System.Windows.Forms.Label()
        Me.lblLineWidth = New System.Windows.Forms.Label()
        Me.cboLineWidth = New System.Windows.Forms.ComboBox()
        Me.lblShapeColor = New System.Windows.Forms.Label()
        Me.lblFillColor = New System.Windows.Forms.Label()
        Me.ColorDialog1 = New System.Windows.Forms.ColorDialog()
        Me.txtThemeDesc = New System.Windows.Forms.TextBox()
        Me.lblTheme = New System.Windows.Forms.Label()
        Me.cboLinePattern = New System.Windows.Forms.ComboBox()
        Me.lblLinePattern = New System.Windows.Forms.Label()
        Me.Label205 = New System.Windows.Forms.Label()
        Me.numTextRotation = New System.Windows.Forms.NumericUpDown()
        Me.lblTextRotation = New System.Windows.Forms.Label()
        Me.Label198 = New System.Windows.Forms.Label()
        Me.numFillOpacity = New System.Windows.Forms.NumericUpDown()
        Me.lblFillOpacity = New System.Windows.Forms.Label()
        Me.lblLabText = New System.Windows.Forms.Label()
        Me.lblLabTextLab = New System.Windows.Forms.Label()
        Me.cmdLabText = New System.Windows.Forms.Button()
        Me.lblMtPixDraw = New System.Windows.Forms.Label()
        Me.lblMtPixDrawLabels = New System.Windows.Forms.Label()
        Me.numShiftY = New System.Windows.Forms.NumericUpDown()
        Me.numShiftX = New System.Windows.Forms.NumericUpDown()
        Me.lblShiftY = New System.Windows.Forms.Label()
        Me.lblShiftX = New System.Windows.Forms.Label()
        Me.txtMtPixDraw = New System.Windows.Forms.TextBox()
        Me.txtMtPixDrawLabels = New System.Windows.Forms.TextBox()
        Me.grpBottom.SuspendLayout()
        CType(Me.numTextRotation, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.numFillOpacity, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.numShiftY, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.numShiftX, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'lblFileName
        '
        resources.ApplyResources(Me.lblFileName, "lblFileName")
        Me.lblFileName.BackColor = System.Drawing.SystemColors.Control
        Me.lblFileName.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblFileName.Name = "lblFileName"
        '
        'grpBottom
        '
        resources.ApplyResources(Me.grpBottom, "grpBottom")
        Me.grpBottom.Controls.Add(Me.cmdResetColor)
        Me.grpBottom.Controls.Add(Me.cmdCancelAll)
        Me.grpBottom.Controls.Add(Me.cmdAccept)
        Me.grpBottom.Controls.Add(Me.cmdCancel)
        Me.grpBottom.Name = "grpBottom"
        Me.grpBottom.TabStop = False
        '
        'cmdResetColor
        '
        resources.ApplyResources(Me.cmdResetColor, "cmdResetColor")
        Me.cmdResetColor.Name = "cmdResetColor"
        '
        'cmdCancelAll
        '
        resources.ApplyResources(Me.cmdCancelAll, "cmdCancelAll")
        Me.cmdCancelAll.Name = "cmdCancelAll"
        '
        'cmdAccept
        '
        resources.ApplyResources(Me.cmdAccept, "cmdAccept")
        Me.cmdAccept.Name = "cmdAccept"
        '
        'cmdCancel
        '
        resources.ApplyResources(Me.cmdCancel, "cmdCancel")
        Me.cmdCancel.Name = "cmdCancel"
        '
        'cboLabelField
        '
        Me.cboLabelField.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        resources.ApplyResources(Me.cboLabelField, "cboLabelField")
        Me.cboLabelField.Name = "cboLabelField"
        Me.cboLabelField.Sorted = True
        '
        'lblLabel
        '
        resources.ApplyResources(Me.lblLabel, "lblLabel")
        Me.lblLabel.Name = "lblLabel"
        '
        'lblShapeCol
        '
        resources.ApplyResources(Me.lblShapeCol, "lblShapeCol")
        Me.lblShapeCol.Name = "lblShapeCol"
        '
        'lblFillCol
        '
        resources.ApplyResources(Me.lblFillCol, "lblFillCol")
        Me.lblFillCol.Name = "lblFillCol"
        '
        'lblLineWidth
        '
        resources.ApplyResources(Me.lblLineWidth, "lblLineWidth")
        Me.lblLineWidth.Name = "lblLineWidth"
        '
        'cboLineWidth
        '
        Me.cboLineWidth.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        resources.ApplyResources(Me.cboLineWidth, "cboLineWidth")
        Me.cboLineWidth.Name = "cboLineWidth"
        '
        'lblShapeColor
        '
        Me.lblShapeColor.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        resources.ApplyResources(Me.lblShapeColor, "lblShapeColor")
        Me.lblShapeColor.Name = "lblShapeColor"
        '
        'lblFillColor
        '
        Me.lblFillColor.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        resources.ApplyResources(Me.lblFillColor, "lblFillColor")
        Me.lblFillColor.Name = "lblFillColor"
        '
        'txtThemeDesc
        '
        resources.ApplyResources(Me.txtThemeDesc, "txtThemeDesc")
        Me.txtThemeDesc.Name = "txtThemeDesc"
        '
        'lblTheme
        '
        resources.ApplyResources(Me.lblTheme, "lblTheme")
        Me.lblTheme.Name = "lblTheme"
        '
        'cboLinePattern
        '
        Me.cboLinePattern.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        resources.ApplyResources(Me.cboLinePattern, "cboLinePattern")
        Me.cboLinePattern.Items.AddRange(New Object() {resources.GetString("cboLinePattern.Items"), resources.GetString("cboLinePattern.Items1"), resources.GetString("cboLinePattern.Items2"), resources.GetString("cboLinePattern.Items3"), resources.GetString("cboLinePattern.Items4"), resources.GetString("cboLinePattern.Items5")})
        Me.cboLinePattern.Name = "cboLinePattern"
        Me.cboLinePattern.Sorted = True
        '
        'lblLinePattern
        '
        resources.ApplyResources(Me.lblLinePattern, "lblLinePattern")
        Me.lblLinePattern.Name = "lblLinePattern"
        '
        'Label205
        '
        resources.ApplyResources(Me.Label205, "Label205")
        Me.Label205.Name = "Label205"
        '
        'numTextRotation
        '
        Me.numTextRotation.DecimalPlaces = 1
        Me.numTextRotation.Increment = New Decimal(New Integer() {10, 0, 0, 0})
        resources.ApplyResources(Me.numTextRotation, "numTextRotation")
        Me.numTextRotation.Maximum = New Decimal(New Integer() {180, 0, 0, 0})
        Me.numTextRotation.Minimum = New Decimal(New Integer() {180, 0, 0, -2147483648})
        Me.numTextRotation.Name = "numTextRotation"
        '
        'lblTextRotation
        '
        resources.ApplyResources(Me.lblTextRotation, "lblTextRotation")
        Me.lblTextRotation.Name = "lblTextRotation"
        '
        'Label198
        '
        resources.ApplyResources(Me.Label198, "Label198")
        Me.Label198.Name = "Label198"
        '
        'numFillOpacity
        '
        Me.numFillOpacity.DecimalPlaces = 2
        Me.numFillOpacity.Increment = New Decimal(New Integer() {1, 0, 0, 65536})
        resources.ApplyResources(Me.numFillOpacity, "numFillOpacity")
        Me.numFillOpacity.Maximum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.numFillOpacity.Name = "numFillOpacity"
        Me.numFillOpacity.Value = New Decimal(New Integer() {25, 0, 0, 131072})
        '
        'lblFillOpacity
        '
        resources.ApplyResources(Me.lblFillOpacity, "lblFillOpacity")
        Me.lblFillOpacity.Name = "lblFillOpacity"
        '
        'lblLabText
        '
        resources.ApplyResources(Me.lblLabText, "lblLabText")
        Me.lblLabText.Name = "lblLabText"
        '
        'lblLabTextLab
        '
        resources.ApplyResources(Me.lblLabTextLab, "lblLabTextLab")
        Me.lblLabTextLab.Name = "lblLabTextLab"
        '
        'cmdLabText
        '
        Me.cmdLabText.BackgroundImage = Global.My.Resources.imgVarie.combo
        resources.ApplyResources(Me.cmdLabText, "cmdLabText")
        Me.cmdLabText.Name = "cmdLabText"
        '
        'lblMtPixDraw
        '
        resources.ApplyResources(Me.lblMtPixDraw, "lblMtPixDraw")
        Me.lblMtPixDraw.Name = "lblMtPixDraw"
        '
        'lblMtPixDrawLabels
        '
        resources.ApplyResources(Me.lblMtPixDrawLabels, "lblMtPixDrawLabels")
        Me.lblMtPixDrawLabels.Name = "lblMtPixDrawLabels"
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
        'lblShiftY
        '
        resources.ApplyResources(Me.lblShiftY, "lblShiftY")
        Me.lblShiftY.BackColor = System.Drawing.SystemColors.Control
        Me.lblShiftY.Name = "lblShiftY"
        '
        'lblShiftX
        '
        resources.ApplyResources(Me.lblShiftX, "lblShiftX")
        Me.lblShiftX.BackColor = System.Drawing.SystemColors.Control
        Me.lblShiftX.Name = "lblShiftX"
        '
        'txtMtPixDraw
        '
        resources.ApplyResources(Me.txtMtPixDraw, "txtMtPixDraw")
        Me.txtMtPixDraw.Name = "txtMtPixDraw"
        '
        'txtMtPixDrawLabels
        '
        resources.ApplyResources(Me.txtMtPixDrawLabels, "txtMtPixDrawLabels")
        Me.txtMtPixDrawLabels.Name = "txtMtPixDrawLabels"
        '
        'frmSelectVectShapeMap
        '
        resources.ApplyResources(Me, "$this")
        Me.Controls.Add(Me.txtMtPixDrawLabels)
        Me.Controls.Add(Me.txtMtPixDraw)
        Me.Controls.Add(Me.numShiftY)
        Me.Controls.Add(Me.numShiftX)
        Me.Controls.Add(Me.lblShiftY)
        Me.Controls.Add(Me.lblShiftX)
        Me.Controls.Add(Me.lblMtPixDrawLabels)
        Me.Controls.Add(Me.lblMtPixDraw)
        Me.Controls.Add(Me.Label205)
        Me.Controls.Add(Me.numTextRotation)
        Me.Controls.Add(Me.lblTextRotation)
        Me.Controls.Add(Me.Label198)
        Me.Controls.Add(Me.numFillOpacity)
        Me.Controls.Add(Me.lblFillOpacity)
        Me.Controls.Add(Me.lblLabText)
        Me.Controls.Add(Me.lblLabTextLab)
        Me.Controls.Add(Me.cmdLabText)
        Me.Controls.Add(Me.cboLinePattern)
        Me.Controls.Add(Me.lblLinePattern)
        Me.Controls.Add(Me.lblFileName)
        Me.Controls.Add(Me.txtThemeDesc)
        Me.Controls.Add(Me.lblFillColor)
        Me.Controls.Add(Me.lblTheme)
        Me.Controls.Add(Me.lblFillCol)
        Me.Controls.Add(Me.lblShapeColor)
        Me.Controls.Add(Me.cboLineWidth)
        Me.Controls.Add(Me.lblLineWidth)
        Me.Controls.Add(Me.lblShapeCol)
        Me.Controls.Add(Me.lblLabel)
        Me.Controls.Add(Me.grpBottom)
        Me.Controls.Add(Me.cboLabelField)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.Name = "frmSelectVectShapeMap"
        Me.ShowInTaskbar = False
        Me.grpBottom.ResumeLayout(False)
        CType(Me.numTextRotation, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.numFillOpacity, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.numShiftY, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.numShiftX, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents grpBottom As GroupBox
    Friend WithEvents cmdCancel As Button
    Friend WithEvents cboLabelField As ComboBox
    Friend WithEvents lblLabel As Label
    Friend WithEvents lblLineWidth As Label
    Friend WithEvents cboLineWidth As ComboBox
    Friend WithEvents lblShapeCol As Label
    Friend WithEvents lblFillCol As Label
    Friend WithEvents lblShapeColor As Label
    Friend WithEvents lblFillColor As Label
    Friend WithEvents lblFileName As Label
    Friend WithEvents ColorDialog1 As ColorDialog
    Friend WithEvents cmdAccept As Button
    Friend WithEvents cmdCancelAll As Button
    Friend WithEvents lblTheme As Label
    Friend WithEvents txtThemeDesc As TextBox
    Friend WithEvents cboLinePattern As System.Windows.Forms.ComboBox
    Friend WithEvents lblLinePattern As System.Windows.Forms.Label
    Friend WithEvents Label205 As System.Windows.Forms.Label
    Friend WithEvents numTextRotation As System.Windows.Forms.NumericUpDown
    Friend WithEvents lblTextRotation As System.Windows.Forms.Label
    Friend WithEvents Label198 As System.Windows.Forms.Label
    Friend WithEvents numFillOpacity As System.Windows.Forms.NumericUpDown
    Friend WithEvents lblFillOpacity As System.Windows.Forms.Label
    Friend WithEvents lblLabText As System.Windows.Forms.Label
    Friend WithEvents lblLabTextLab As System.Windows.Forms.Label
    Friend WithEvents cmdLabText As System.Windows.Forms.Button
    Friend WithEvents lblMtPixDraw As System.Windows.Forms.Label
    Friend WithEvents lblMtPixDrawLabels As System.Windows.Forms.Label
    Friend WithEvents numShiftY As System.Windows.Forms.NumericUpDown
    Friend WithEvents numShiftX As System.Windows.Forms.NumericUpDown
    Friend WithEvents lblShiftY As System.Windows.Forms.Label
    Friend WithEvents lblShiftX As System.Windows.Forms.Label
    Friend WithEvents txtMtPixDraw As System.Windows.Forms.TextBox
    Friend WithEvents txtMtPixDrawLabels As System.Windows.Forms.TextBox
    Friend WithEvents cmdResetColor As Button
End Class
