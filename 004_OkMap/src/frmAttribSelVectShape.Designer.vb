Partial Public Class frmAttribSelVectShape
    Inherits WeifenLuo.WinFormsUI.Docking.DockContent

    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    Private components As System.ComponentModel.IContainer

    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.picImage = New System.Windows.Forms.PictureBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.lblVisible = New System.Windows.Forms.Label()
        Me.chkVisible = New System.Windows.Forms.CheckBox()
        Me.lblLabel = New System.Windows.Forms.Label()
        Me.txtLabel = New System.Windows.Forms.TextBox()
        Me.cmdOk = New System.Windows.Forms.Button()
        Me.cmdCancel = New System.Windows.Forms.Button()
        Me.cmdApply = New System.Windows.Forms.Button()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        CType(Me.picImage, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'picImage
        '
        Me.picImage.BackColor = System.Drawing.Color.FromArgb(128, 255, 0)
        Me.picImage.Image = My.Resources.imgVarie.attribImg
        Me.picImage.Location = New System.Drawing.Point(0, 0)
        Me.picImage.Name = "picImage"
        Me.picImage.Size = New System.Drawing.Size(420, 166)
        Me.picImage.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.picImage.TabStop = False
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(20, 14)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(380, 20)
        Me.Label1.Text = "Selected vector shapes"
        '
        'lblVisible
        '
        Me.lblVisible.Location = New System.Drawing.Point(20, 47)
        Me.lblVisible.Name = "lblVisible"
        Me.lblVisible.Size = New System.Drawing.Size(110, 20)
        Me.lblVisible.Text = "Visible"
        '
        'chkVisible
        '
        Me.chkVisible.Checked = True
        Me.chkVisible.CheckState = System.Windows.Forms.CheckState.Indeterminate
        Me.chkVisible.ThreeState = True
        Me.chkVisible.Size = New System.Drawing.Size(24, 24)
        Me.chkVisible.UseVisualStyleBackColor = True
        Me.chkVisible.Location = New System.Drawing.Point(140, 44)
        Me.chkVisible.Name = "chkVisible"
        '
        'lblLabel
        '
        Me.lblLabel.Location = New System.Drawing.Point(20, 75)
        Me.lblLabel.Name = "lblLabel"
        Me.lblLabel.Size = New System.Drawing.Size(110, 20)
        Me.lblLabel.Text = "Label"
        '
        'txtLabel
        '
        Me.txtLabel.Size = New System.Drawing.Size(260, 22)
        Me.txtLabel.Location = New System.Drawing.Point(140, 72)
        Me.txtLabel.Name = "txtLabel"
        '
        'cmdOk
        '
        Me.cmdOk.Location = New System.Drawing.Point(140, 110)
        Me.cmdOk.Name = "cmdOk"
        Me.cmdOk.Size = New System.Drawing.Size(80, 26)
        Me.cmdOk.Text = "OK"
        '
        'cmdCancel
        '
        Me.cmdCancel.Location = New System.Drawing.Point(228, 110)
        Me.cmdCancel.Name = "cmdCancel"
        Me.cmdCancel.Size = New System.Drawing.Size(80, 26)
        Me.cmdCancel.Text = "Cancel"
        '
        'cmdApply
        '
        Me.cmdApply.Location = New System.Drawing.Point(316, 110)
        Me.cmdApply.Name = "cmdApply"
        Me.cmdApply.Size = New System.Drawing.Size(80, 26)
        Me.cmdApply.Text = "Apply"
        '
        'frmAttribSelVectShape
        '
        Me.ClientSize = New System.Drawing.Size(420, 166)
        Me.Controls.Add(Me.cmdApply)
        Me.Controls.Add(Me.cmdCancel)
        Me.Controls.Add(Me.cmdOk)
        Me.Controls.Add(Me.chkVisible)
        Me.Controls.Add(Me.txtLabel)
        Me.Controls.Add(Me.lblVisible)
        Me.Controls.Add(Me.lblLabel)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.picImage)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.KeyPreview = True
        Me.Name = "frmAttribSelVectShape"
        Me.ShowInTaskbar = False
        Me.TransparencyKey = System.Drawing.Color.FromArgb(128, 255, 0)
        CType(Me.picImage, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents picImage As System.Windows.Forms.PictureBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents lblVisible As System.Windows.Forms.Label
    Friend WithEvents chkVisible As System.Windows.Forms.CheckBox
    Friend WithEvents lblLabel As System.Windows.Forms.Label
    Friend WithEvents txtLabel As System.Windows.Forms.TextBox
    Friend WithEvents cmdOk As System.Windows.Forms.Button
    Friend WithEvents cmdCancel As System.Windows.Forms.Button
    Friend WithEvents cmdApply As System.Windows.Forms.Button
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
End Class
