Partial Class frmMdiHelpAbout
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

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmMdiHelpAbout))
        Me.cmdBuyNow = New System.Windows.Forms.Button()
        Me.cmdSysInfo = New System.Windows.Forms.Button()
        Me.lblWeb = New System.Windows.Forms.LinkLabel()
        Me.lblMail = New System.Windows.Forms.LinkLabel()
        Me.lblRegistered = New System.Windows.Forms.Label()
        Me.lblDesktop = New System.Windows.Forms.Label()
        Me.lblBelriFen = New System.Windows.Forms.Label()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.PictureBox3 = New System.Windows.Forms.PictureBox()
        Me.PictureBox2 = New System.Windows.Forms.PictureBox()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.lblVersion = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Panel3 = New System.Windows.Forms.Panel()
        Me.Panel1.SuspendLayout()
        CType(Me.PictureBox3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'cmdBuyNow
        '
        resources.ApplyResources(Me.cmdBuyNow, "cmdBuyNow")
        Me.cmdBuyNow.Name = "cmdBuyNow"
        '
        'cmdSysInfo
        '
        resources.ApplyResources(Me.cmdSysInfo, "cmdSysInfo")
        Me.cmdSysInfo.Name = "cmdSysInfo"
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
        'lblMail
        '
        resources.ApplyResources(Me.lblMail, "lblMail")
        Me.lblMail.BackColor = System.Drawing.Color.Transparent
        Me.lblMail.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblMail.Name = "lblMail"
        Me.lblMail.TabStop = True
        Me.lblMail.UseCompatibleTextRendering = True
        '
        'lblRegistered
        '
        resources.ApplyResources(Me.lblRegistered, "lblRegistered")
        Me.lblRegistered.BackColor = System.Drawing.Color.Transparent
        Me.lblRegistered.ForeColor = System.Drawing.Color.Black
        Me.lblRegistered.Name = "lblRegistered"
        '
        'lblDesktop
        '
        resources.ApplyResources(Me.lblDesktop, "lblDesktop")
        Me.lblDesktop.BackColor = System.Drawing.Color.Transparent
        Me.lblDesktop.ForeColor = System.Drawing.Color.White
        Me.lblDesktop.Name = "lblDesktop"
        '
        'lblBelriFen
        '
        resources.ApplyResources(Me.lblBelriFen, "lblBelriFen")
        Me.lblBelriFen.BackColor = System.Drawing.Color.Transparent
        Me.lblBelriFen.ForeColor = System.Drawing.Color.Aqua
        Me.lblBelriFen.Name = "lblBelriFen"
        '
        'Panel1
        '
        resources.ApplyResources(Me.Panel1, "Panel1")
        Me.Panel1.Controls.Add(Me.cmdBuyNow)
        Me.Panel1.Controls.Add(Me.PictureBox3)
        Me.Panel1.Controls.Add(Me.PictureBox2)
        Me.Panel1.Controls.Add(Me.PictureBox1)
        Me.Panel1.Controls.Add(Me.Label3)
        Me.Panel1.Controls.Add(Me.lblVersion)
        Me.Panel1.Controls.Add(Me.Label2)
        Me.Panel1.Controls.Add(Me.Panel2)
        Me.Panel1.Controls.Add(Me.Label1)
        Me.Panel1.Controls.Add(Me.cmdSysInfo)
        Me.Panel1.Controls.Add(Me.lblMail)
        Me.Panel1.Controls.Add(Me.lblWeb)
        Me.Panel1.Name = "Panel1"
        '
        'PictureBox3
        '
        resources.ApplyResources(Me.PictureBox3, "PictureBox3")
        Me.PictureBox3.Image = My.Resources.imgVarie.aboutSite
        Me.PictureBox3.Name = "PictureBox3"
        Me.PictureBox3.TabStop = False
        '
        'PictureBox2
        '
        resources.ApplyResources(Me.PictureBox2, "PictureBox2")
        Me.PictureBox2.Image = My.Resources.imgVarie.aboutEmail
        Me.PictureBox2.Name = "PictureBox2"
        Me.PictureBox2.TabStop = False
        '
        'PictureBox1
        '
        resources.ApplyResources(Me.PictureBox1, "PictureBox1")
        Me.PictureBox1.Image = My.Resources.imgVarie.aboutInfo
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.TabStop = False
        '
        'Label3
        '
        resources.ApplyResources(Me.Label3, "Label3")
        Me.Label3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label3.Name = "Label3"
        '
        'lblVersion
        '
        resources.ApplyResources(Me.lblVersion, "lblVersion")
        Me.lblVersion.BackColor = System.Drawing.Color.Transparent
        Me.lblVersion.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblVersion.Name = "lblVersion"
        '
        'Label2
        '
        resources.ApplyResources(Me.Label2, "Label2")
        Me.Label2.ForeColor = System.Drawing.SystemColors.ControlDarkDark
        Me.Label2.Name = "Label2"
        '
        'Panel2
        '
        resources.ApplyResources(Me.Panel2, "Panel2")
        Me.Panel2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel2.Name = "Panel2"
        '
        'Label1
        '
        resources.ApplyResources(Me.Label1, "Label1")
        Me.Label1.ForeColor = System.Drawing.SystemColors.ControlDarkDark
        Me.Label1.Name = "Label1"
        '
        'Label4
        '
        resources.ApplyResources(Me.Label4, "Label4")
        Me.Label4.BackColor = System.Drawing.Color.Transparent
        Me.Label4.ForeColor = System.Drawing.Color.White
        Me.Label4.Name = "Label4"
        '
        'Panel3
        '
        resources.ApplyResources(Me.Panel3, "Panel3")
        Me.Panel3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel3.Name = "Panel3"
        '
        'frmMdiHelpAbout
        '
        resources.ApplyResources(Me, "$this")
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.Controls.Add(Me.Panel3)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.lblDesktop)
        Me.Controls.Add(Me.lblBelriFen)
        Me.Controls.Add(Me.lblRegistered)
        Me.ForeColor = System.Drawing.SystemColors.ControlText
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmMdiHelpAbout"
        Me.ShowInTaskbar = False
        Me.SizeGripStyle = System.Windows.Forms.SizeGripStyle.Hide
        Me.Tag = ""
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        CType(Me.PictureBox3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents lblRegistered As System.Windows.Forms.Label
    Friend WithEvents cmdSysInfo As System.Windows.Forms.Button
    Friend WithEvents lblWeb As System.Windows.Forms.LinkLabel
    Friend WithEvents cmdBuyNow As System.Windows.Forms.Button
    Friend WithEvents lblDesktop As System.Windows.Forms.Label
    Friend WithEvents lblBelriFen As System.Windows.Forms.Label
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Panel2 As Panel
    Friend WithEvents Label1 As Label
    Friend WithEvents Label3 As Label
    Friend WithEvents lblVersion As Label
    Friend WithEvents PictureBox3 As PictureBox
    Friend WithEvents PictureBox2 As PictureBox
    Friend WithEvents PictureBox1 As PictureBox
    Friend WithEvents Label4 As Label
    Friend WithEvents Panel3 As Panel
    Friend WithEvents lblMail As LinkLabel
End Class
