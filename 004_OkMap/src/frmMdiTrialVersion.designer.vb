Partial Class frmMdiTrialVersion
    Inherits WeifenLuo.WinFormsUI.Docking.DockContent

    'UserForm overrides Dispose to clean up the component list.
    '------------------------------------------------------------------------------  
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    '------------------------------------------------------------------------------  
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    '------------------------------------------------------------------------------  
    Friend WithEvents grpBottom As System.Windows.Forms.GroupBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents txtLimitations As System.Windows.Forms.TextBox
    Friend WithEvents cmdBuyNow As System.Windows.Forms.Button
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents lblBelriFen As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents PictureBox3 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox2 As System.Windows.Forms.PictureBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents lblMail As System.Windows.Forms.LinkLabel
    Friend WithEvents lblWeb As System.Windows.Forms.LinkLabel
    Friend WithEvents pnlDiv As System.Windows.Forms.Panel
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents cmdClose As System.Windows.Forms.Button
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmMdiTrialVersion))
        Me.grpBottom = New System.Windows.Forms.GroupBox()
        Me.cmdBuyNow = New System.Windows.Forms.Button()
        Me.cmdClose = New System.Windows.Forms.Button()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.txtLimitations = New System.Windows.Forms.TextBox()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.lblBelriFen = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.PictureBox3 = New System.Windows.Forms.PictureBox()
        Me.PictureBox2 = New System.Windows.Forms.PictureBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.lblMail = New System.Windows.Forms.LinkLabel()
        Me.lblWeb = New System.Windows.Forms.LinkLabel()
        Me.pnlDiv = New System.Windows.Forms.Panel()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.grpBottom.SuspendLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'grpBottom
        '
        resources.ApplyResources(Me.grpBottom, "grpBottom")
        Me.grpBottom.Controls.Add(Me.cmdBuyNow)
        Me.grpBottom.Controls.Add(Me.cmdClose)
        Me.grpBottom.Name = "grpBottom"
        Me.grpBottom.TabStop = False
        '
        'cmdBuyNow
        '
        resources.ApplyResources(Me.cmdBuyNow, "cmdBuyNow")
        Me.cmdBuyNow.BackColor = System.Drawing.Color.DodgerBlue
        Me.cmdBuyNow.FlatAppearance.BorderSize = 0
        Me.cmdBuyNow.ForeColor = System.Drawing.Color.White
        Me.cmdBuyNow.Name = "cmdBuyNow"
        Me.cmdBuyNow.UseVisualStyleBackColor = False
        '
        'cmdClose
        '
        resources.ApplyResources(Me.cmdClose, "cmdClose")
        Me.cmdClose.Name = "cmdClose"
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.Label1, "Label1")
        Me.Label1.ForeColor = System.Drawing.Color.SkyBlue
        Me.Label1.Name = "Label1"
        '
        'txtLimitations
        '
        resources.ApplyResources(Me.txtLimitations, "txtLimitations")
        Me.txtLimitations.BackColor = System.Drawing.SystemColors.Control
        Me.txtLimitations.ForeColor = System.Drawing.SystemColors.ControlText
        Me.txtLimitations.Name = "txtLimitations"
        Me.txtLimitations.ReadOnly = True
        '
        'PictureBox1
        '
        resources.ApplyResources(Me.PictureBox1, "PictureBox1")
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.TabStop = False
        '
        'Label4
        '
        resources.ApplyResources(Me.Label4, "Label4")
        Me.Label4.BackColor = System.Drawing.Color.Transparent
        Me.Label4.ForeColor = System.Drawing.Color.Gray
        Me.Label4.Name = "Label4"
        '
        'lblBelriFen
        '
        resources.ApplyResources(Me.lblBelriFen, "lblBelriFen")
        Me.lblBelriFen.BackColor = System.Drawing.Color.Transparent
        Me.lblBelriFen.ForeColor = System.Drawing.Color.SkyBlue
        Me.lblBelriFen.Name = "lblBelriFen"
        '
        'Label5
        '
        resources.ApplyResources(Me.Label5, "Label5")
        Me.Label5.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label5.Name = "Label5"
        '
        'PictureBox3
        '
        Me.PictureBox3.Image = Global.My.Resources.imgVarie.aboutSite
        resources.ApplyResources(Me.PictureBox3, "PictureBox3")
        Me.PictureBox3.Name = "PictureBox3"
        Me.PictureBox3.TabStop = False
        '
        'PictureBox2
        '
        Me.PictureBox2.Image = Global.My.Resources.imgVarie.aboutEmail
        resources.ApplyResources(Me.PictureBox2, "PictureBox2")
        Me.PictureBox2.Name = "PictureBox2"
        Me.PictureBox2.TabStop = False
        '
        'Label2
        '
        resources.ApplyResources(Me.Label2, "Label2")
        Me.Label2.ForeColor = System.Drawing.SystemColors.ControlDarkDark
        Me.Label2.Name = "Label2"
        '
        'Label3
        '
        resources.ApplyResources(Me.Label3, "Label3")
        Me.Label3.ForeColor = System.Drawing.SystemColors.ControlDarkDark
        Me.Label3.Name = "Label3"
        '
        'lblMail
        '
        resources.ApplyResources(Me.lblMail, "lblMail")
        Me.lblMail.BackColor = System.Drawing.Color.Transparent
        Me.lblMail.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblMail.Name = "lblMail"
        Me.lblMail.TabStop = True
        Me.lblMail.UseCompatibleTextRendering = True
        '
        'lblWeb
        '
        resources.ApplyResources(Me.lblWeb, "lblWeb")
        Me.lblWeb.BackColor = System.Drawing.Color.Transparent
        Me.lblWeb.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblWeb.Name = "lblWeb"
        Me.lblWeb.TabStop = True
        Me.lblWeb.UseCompatibleTextRendering = True
        '
        'pnlDiv
        '
        resources.ApplyResources(Me.pnlDiv, "pnlDiv")
        Me.pnlDiv.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnlDiv.Name = "pnlDiv"
        '
        'Label6
        '
        resources.ApplyResources(Me.Label6, "Label6")
        Me.Label6.Name = "Label6"
        '
        'Label7
        '
        Me.Label7.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.Label7, "Label7")
        Me.Label7.ForeColor = System.Drawing.Color.SkyBlue
        Me.Label7.Name = "Label7"
        '
        'frmMdiTrialVersion
        '
        resources.ApplyResources(Me, "$this")
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.pnlDiv)
        Me.Controls.Add(Me.PictureBox3)
        Me.Controls.Add(Me.PictureBox2)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.lblMail)
        Me.Controls.Add(Me.lblWeb)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.lblBelriFen)
        Me.Controls.Add(Me.PictureBox1)
        Me.Controls.Add(Me.txtLimitations)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.grpBottom)
        Me.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Name = "frmMdiTrialVersion"
        Me.ShowInTaskbar = False
        Me.grpBottom.ResumeLayout(False)
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
