Partial Class frmMapUtCreateContourLines
    Inherits WeifenLuo.WinFormsUI.Docking.DockContent

    'Form overrides dispose to clean up the component list.
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmMapUtCreateContourLines))
        Me.grpBottom = New System.Windows.Forms.GroupBox()
        Me.lblStep = New System.Windows.Forms.Label()
        Me.proStatus = New System.Windows.Forms.ProgressBar()
        Me.cmdCancel = New System.Windows.Forms.Button()
        Me.cmdClose = New System.Windows.Forms.Button()
        Me.cmdCreate = New System.Windows.Forms.Button()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.cboContourLines = New System.Windows.Forms.ComboBox()
        Me.cboResolution = New System.Windows.Forms.ComboBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.cboMainContourLines = New System.Windows.Forms.ComboBox()
        Me.cmdContourLinesColorReset = New System.Windows.Forms.Button()
        Me.cmdContourLinesColor = New System.Windows.Forms.Button()
        Me.lblContourLinesColor = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.ColorDialog1 = New System.Windows.Forms.ColorDialog()
        Me.cmdMainContourLinesColorReset = New System.Windows.Forms.Button()
        Me.cmdMainContourLinesColor = New System.Windows.Forms.Button()
        Me.lblMainContourLinesColor = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.cboContourLinesWidth = New System.Windows.Forms.ComboBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.cboMainContourLinesWidth = New System.Windows.Forms.ComboBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.pnlInput = New System.Windows.Forms.Panel()
        Me.lblOutput = New System.Windows.Forms.Label()
        Me.cboElevationUnit = New System.Windows.Forms.ComboBox()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.grpBottom.SuspendLayout()
        Me.pnlInput.SuspendLayout()
        Me.SuspendLayout()
        '
        'grpBottom
        '
        resources.ApplyResources(Me.grpBottom, "grpBottom")
        Me.grpBottom.Controls.Add(Me.lblStep)
        Me.grpBottom.Controls.Add(Me.proStatus)
        Me.grpBottom.Controls.Add(Me.cmdCancel)
        Me.grpBottom.Controls.Add(Me.cmdClose)
        Me.grpBottom.Controls.Add(Me.cmdCreate)
        Me.grpBottom.Name = "grpBottom"
        Me.grpBottom.TabStop = False
        '
        'lblStep
        '
        resources.ApplyResources(Me.lblStep, "lblStep")
        Me.lblStep.Name = "lblStep"
        '
        'proStatus
        '
        resources.ApplyResources(Me.proStatus, "proStatus")
        Me.proStatus.Name = "proStatus"
        '
        'cmdCancel
        '
        resources.ApplyResources(Me.cmdCancel, "cmdCancel")
        Me.cmdCancel.ForeColor = System.Drawing.Color.Red
        Me.cmdCancel.Name = "cmdCancel"
        '
        'cmdClose
        '
        resources.ApplyResources(Me.cmdClose, "cmdClose")
        Me.cmdClose.Name = "cmdClose"
        '
        'cmdCreate
        '
        resources.ApplyResources(Me.cmdCreate, "cmdCreate")
        Me.cmdCreate.Name = "cmdCreate"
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
        'cboContourLines
        '
        Me.cboContourLines.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboContourLines.FormattingEnabled = True
        resources.ApplyResources(Me.cboContourLines, "cboContourLines")
        Me.cboContourLines.Name = "cboContourLines"
        '
        'cboResolution
        '
        Me.cboResolution.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboResolution.FormattingEnabled = True
        resources.ApplyResources(Me.cboResolution, "cboResolution")
        Me.cboResolution.Name = "cboResolution"
        '
        'Label3
        '
        resources.ApplyResources(Me.Label3, "Label3")
        Me.Label3.Name = "Label3"
        '
        'cboMainContourLines
        '
        Me.cboMainContourLines.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboMainContourLines.FormattingEnabled = True
        resources.ApplyResources(Me.cboMainContourLines, "cboMainContourLines")
        Me.cboMainContourLines.Name = "cboMainContourLines"
        '
        'cmdContourLinesColorReset
        '
        Me.cmdContourLinesColorReset.BackgroundImage = My.Resources.imgVarie.clear
        resources.ApplyResources(Me.cmdContourLinesColorReset, "cmdContourLinesColorReset")
        Me.cmdContourLinesColorReset.Name = "cmdContourLinesColorReset"
        '
        'cmdContourLinesColor
        '
        resources.ApplyResources(Me.cmdContourLinesColor, "cmdContourLinesColor")
        Me.cmdContourLinesColor.Name = "cmdContourLinesColor"
        '
        'lblContourLinesColor
        '
        resources.ApplyResources(Me.lblContourLinesColor, "lblContourLinesColor")
        Me.lblContourLinesColor.Name = "lblContourLinesColor"
        '
        'Label4
        '
        resources.ApplyResources(Me.Label4, "Label4")
        Me.Label4.Name = "Label4"
        '
        'cmdMainContourLinesColorReset
        '
        Me.cmdMainContourLinesColorReset.BackgroundImage = My.Resources.imgVarie.clear
        resources.ApplyResources(Me.cmdMainContourLinesColorReset, "cmdMainContourLinesColorReset")
        Me.cmdMainContourLinesColorReset.Name = "cmdMainContourLinesColorReset"
        '
        'cmdMainContourLinesColor
        '
        resources.ApplyResources(Me.cmdMainContourLinesColor, "cmdMainContourLinesColor")
        Me.cmdMainContourLinesColor.Name = "cmdMainContourLinesColor"
        '
        'lblMainContourLinesColor
        '
        resources.ApplyResources(Me.lblMainContourLinesColor, "lblMainContourLinesColor")
        Me.lblMainContourLinesColor.Name = "lblMainContourLinesColor"
        '
        'Label6
        '
        resources.ApplyResources(Me.Label6, "Label6")
        Me.Label6.Name = "Label6"
        '
        'cboContourLinesWidth
        '
        Me.cboContourLinesWidth.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        resources.ApplyResources(Me.cboContourLinesWidth, "cboContourLinesWidth")
        Me.cboContourLinesWidth.Items.AddRange(New Object() {resources.GetString("cboContourLinesWidth.Items"), resources.GetString("cboContourLinesWidth.Items1"), resources.GetString("cboContourLinesWidth.Items2"), resources.GetString("cboContourLinesWidth.Items3"), resources.GetString("cboContourLinesWidth.Items4"), resources.GetString("cboContourLinesWidth.Items5")})
        Me.cboContourLinesWidth.Name = "cboContourLinesWidth"
        '
        'Label7
        '
        resources.ApplyResources(Me.Label7, "Label7")
        Me.Label7.Name = "Label7"
        '
        'cboMainContourLinesWidth
        '
        Me.cboMainContourLinesWidth.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        resources.ApplyResources(Me.cboMainContourLinesWidth, "cboMainContourLinesWidth")
        Me.cboMainContourLinesWidth.Items.AddRange(New Object() {resources.GetString("cboMainContourLinesWidth.Items"), resources.GetString("cboMainContourLinesWidth.Items1"), resources.GetString("cboMainContourLinesWidth.Items2"), resources.GetString("cboMainContourLinesWidth.Items3"), resources.GetString("cboMainContourLinesWidth.Items4"), resources.GetString("cboMainContourLinesWidth.Items5")})
        Me.cboMainContourLinesWidth.Name = "cboMainContourLinesWidth"
        '
        'Label5
        '
        resources.ApplyResources(Me.Label5, "Label5")
        Me.Label5.Name = "Label5"
        '
        'pnlInput
        '
        resources.ApplyResources(Me.pnlInput, "pnlInput")
        Me.pnlInput.Controls.Add(Me.lblOutput)
        Me.pnlInput.Controls.Add(Me.cboElevationUnit)
        Me.pnlInput.Controls.Add(Me.Label11)
        Me.pnlInput.Controls.Add(Me.cboMainContourLinesWidth)
        Me.pnlInput.Controls.Add(Me.cboResolution)
        Me.pnlInput.Controls.Add(Me.Label5)
        Me.pnlInput.Controls.Add(Me.cboContourLinesWidth)
        Me.pnlInput.Controls.Add(Me.Label7)
        Me.pnlInput.Controls.Add(Me.cmdMainContourLinesColorReset)
        Me.pnlInput.Controls.Add(Me.cmdMainContourLinesColor)
        Me.pnlInput.Controls.Add(Me.lblMainContourLinesColor)
        Me.pnlInput.Controls.Add(Me.Label6)
        Me.pnlInput.Controls.Add(Me.cmdContourLinesColorReset)
        Me.pnlInput.Controls.Add(Me.cmdContourLinesColor)
        Me.pnlInput.Controls.Add(Me.lblContourLinesColor)
        Me.pnlInput.Controls.Add(Me.Label4)
        Me.pnlInput.Controls.Add(Me.cboMainContourLines)
        Me.pnlInput.Controls.Add(Me.Label3)
        Me.pnlInput.Controls.Add(Me.cboContourLines)
        Me.pnlInput.Controls.Add(Me.Label2)
        Me.pnlInput.Controls.Add(Me.Label1)
        Me.pnlInput.Name = "pnlInput"
        '
        'lblOutput
        '
        resources.ApplyResources(Me.lblOutput, "lblOutput")
        Me.lblOutput.Name = "lblOutput"
        '
        'cboElevationUnit
        '
        Me.cboElevationUnit.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        resources.ApplyResources(Me.cboElevationUnit, "cboElevationUnit")
        Me.cboElevationUnit.Name = "cboElevationUnit"
        Me.cboElevationUnit.Sorted = True
        '
        'Label11
        '
        resources.ApplyResources(Me.Label11, "Label11")
        Me.Label11.Name = "Label11"
        '
        'frmMapUtCreateContourLines
        '
        resources.ApplyResources(Me, "$this")
        Me.Controls.Add(Me.pnlInput)
        Me.Controls.Add(Me.grpBottom)
        Me.MaximizeBox = False
        Me.Name = "frmMapUtCreateContourLines"
        Me.ShowInTaskbar = False
        Me.grpBottom.ResumeLayout(False)
        Me.grpBottom.PerformLayout()
        Me.pnlInput.ResumeLayout(False)
        Me.pnlInput.PerformLayout()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents grpBottom As System.Windows.Forms.GroupBox
    Friend WithEvents cmdCreate As System.Windows.Forms.Button
    Friend WithEvents cmdClose As System.Windows.Forms.Button
    Friend WithEvents cmdCancel As System.Windows.Forms.Button
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents cboContourLines As System.Windows.Forms.ComboBox
    Friend WithEvents cboResolution As System.Windows.Forms.ComboBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents cboMainContourLines As System.Windows.Forms.ComboBox
    Friend WithEvents cmdContourLinesColorReset As System.Windows.Forms.Button
    Friend WithEvents cmdContourLinesColor As System.Windows.Forms.Button
    Friend WithEvents lblContourLinesColor As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents ColorDialog1 As System.Windows.Forms.ColorDialog
    Friend WithEvents cmdMainContourLinesColorReset As System.Windows.Forms.Button
    Friend WithEvents cmdMainContourLinesColor As System.Windows.Forms.Button
    Friend WithEvents lblMainContourLinesColor As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents cboContourLinesWidth As System.Windows.Forms.ComboBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents cboMainContourLinesWidth As System.Windows.Forms.ComboBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents pnlInput As System.Windows.Forms.Panel
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents cboElevationUnit As System.Windows.Forms.ComboBox
    Friend WithEvents lblOutput As Label
    Friend WithEvents lblStep As Label
    Friend WithEvents proStatus As ProgressBar
End Class
