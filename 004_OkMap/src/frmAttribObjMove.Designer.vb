<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class frmAttribObjMove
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmAttribObjMove))
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.cboPixel = New System.Windows.Forms.ComboBox()
        Me.lblPixel = New System.Windows.Forms.Label()
        Me.cmdPointDown = New System.Windows.Forms.Button()
        Me.cmdPointRight = New System.Windows.Forms.Button()
        Me.cmdPointLeft = New System.Windows.Forms.Button()
        Me.cmdPointUp = New System.Windows.Forms.Button()
        Me.cmdPointRightUp = New System.Windows.Forms.Button()
        Me.cmdPointRightDown = New System.Windows.Forms.Button()
        Me.cmdPointLeftDown = New System.Windows.Forms.Button()
        Me.cmdPointLeftUp = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'cboPixel
        '
        Me.cboPixel.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboPixel.FormattingEnabled = True
        Me.cboPixel.Items.AddRange(New Object() {resources.GetString("cboPixel.Items"), resources.GetString("cboPixel.Items1"), resources.GetString("cboPixel.Items2"), resources.GetString("cboPixel.Items3"), resources.GetString("cboPixel.Items4"), resources.GetString("cboPixel.Items5"), resources.GetString("cboPixel.Items6"), resources.GetString("cboPixel.Items7")})
        resources.ApplyResources(Me.cboPixel, "cboPixel")
        Me.cboPixel.Name = "cboPixel"
        '
        'lblPixel
        '
        resources.ApplyResources(Me.lblPixel, "lblPixel")
        Me.lblPixel.Name = "lblPixel"
        '
        'cmdPointDown
        '
        Me.cmdPointDown.BackgroundImage = My.Resources.imgVarie.arrowdown
        resources.ApplyResources(Me.cmdPointDown, "cmdPointDown")
        Me.cmdPointDown.FlatAppearance.BorderSize = 0
        Me.cmdPointDown.Name = "cmdPointDown"
        Me.cmdPointDown.UseVisualStyleBackColor = False
        '
        'cmdPointRight
        '
        Me.cmdPointRight.BackgroundImage = My.Resources.imgVarie.arrowright
        resources.ApplyResources(Me.cmdPointRight, "cmdPointRight")
        Me.cmdPointRight.FlatAppearance.BorderSize = 0
        Me.cmdPointRight.Name = "cmdPointRight"
        Me.cmdPointRight.UseVisualStyleBackColor = False
        '
        'cmdPointLeft
        '
        Me.cmdPointLeft.BackgroundImage = My.Resources.imgVarie.arrowleft
        resources.ApplyResources(Me.cmdPointLeft, "cmdPointLeft")
        Me.cmdPointLeft.FlatAppearance.BorderSize = 0
        Me.cmdPointLeft.Name = "cmdPointLeft"
        Me.cmdPointLeft.UseVisualStyleBackColor = False
        '
        'cmdPointUp
        '
        Me.cmdPointUp.BackgroundImage = My.Resources.imgVarie.arrowup
        resources.ApplyResources(Me.cmdPointUp, "cmdPointUp")
        Me.cmdPointUp.FlatAppearance.BorderSize = 0
        Me.cmdPointUp.Name = "cmdPointUp"
        Me.cmdPointUp.UseVisualStyleBackColor = False
        '
        'cmdPointRightUp
        '
        Me.cmdPointRightUp.BackgroundImage = My.Resources.imgVarie.arrowrightup
        resources.ApplyResources(Me.cmdPointRightUp, "cmdPointRightUp")
        Me.cmdPointRightUp.FlatAppearance.BorderSize = 0
        Me.cmdPointRightUp.Name = "cmdPointRightUp"
        Me.cmdPointRightUp.UseVisualStyleBackColor = False
        '
        'cmdPointRightDown
        '
        Me.cmdPointRightDown.BackgroundImage = My.Resources.imgVarie.arrowrightdown
        resources.ApplyResources(Me.cmdPointRightDown, "cmdPointRightDown")
        Me.cmdPointRightDown.FlatAppearance.BorderSize = 0
        Me.cmdPointRightDown.Name = "cmdPointRightDown"
        Me.cmdPointRightDown.UseVisualStyleBackColor = False
        '
        'cmdPointLeftDown
        '
        Me.cmdPointLeftDown.BackgroundImage = My.Resources.imgVarie.arrowleftdown
        resources.ApplyResources(Me.cmdPointLeftDown, "cmdPointLeftDown")
        Me.cmdPointLeftDown.FlatAppearance.BorderSize = 0
        Me.cmdPointLeftDown.Name = "cmdPointLeftDown"
        Me.cmdPointLeftDown.UseVisualStyleBackColor = False
        '
        'cmdPointLeftUp
        '
        Me.cmdPointLeftUp.BackgroundImage = My.Resources.imgVarie.arrowleftup
        resources.ApplyResources(Me.cmdPointLeftUp, "cmdPointLeftUp")
        Me.cmdPointLeftUp.FlatAppearance.BorderSize = 0
        Me.cmdPointLeftUp.Name = "cmdPointLeftUp"
        Me.cmdPointLeftUp.UseVisualStyleBackColor = False
        '
        'frmAttribObjMove
        '
        resources.ApplyResources(Me, "$this")
        Me.Controls.Add(Me.cmdPointLeftUp)
        Me.Controls.Add(Me.cmdPointLeftDown)
        Me.Controls.Add(Me.cmdPointRightDown)
        Me.Controls.Add(Me.cmdPointRightUp)
        Me.Controls.Add(Me.lblPixel)
        Me.Controls.Add(Me.cboPixel)
        Me.Controls.Add(Me.cmdPointDown)
        Me.Controls.Add(Me.cmdPointRight)
        Me.Controls.Add(Me.cmdPointLeft)
        Me.Controls.Add(Me.cmdPointUp)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.KeyPreview = True
        Me.Name = "frmAttribObjMove"
        Me.ShowInTaskbar = False
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents cmdPointDown As System.Windows.Forms.Button
    Friend WithEvents cmdPointRight As System.Windows.Forms.Button
    Friend WithEvents cmdPointLeft As System.Windows.Forms.Button
    Friend WithEvents cmdPointUp As System.Windows.Forms.Button
    Friend WithEvents cboPixel As System.Windows.Forms.ComboBox
    Friend WithEvents lblPixel As System.Windows.Forms.Label
    Friend WithEvents cmdPointRightUp As System.Windows.Forms.Button
    Friend WithEvents cmdPointRightDown As System.Windows.Forms.Button
    Friend WithEvents cmdPointLeftDown As System.Windows.Forms.Button
    Friend WithEvents cmdPointLeftUp As Button
End Class
