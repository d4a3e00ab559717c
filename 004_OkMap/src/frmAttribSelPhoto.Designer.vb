Partial Public Class frmAttribSelPhoto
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
        Me.lblTitle = New System.Windows.Forms.Label()
        Me.txtTitle = New System.Windows.Forms.TextBox()
        Me.lblComment = New System.Windows.Forms.Label()
        Me.txtComment = New System.Windows.Forms.TextBox()
        Me.lblAuthor = New System.Windows.Forms.Label()
        Me.txtAuthor = New System.Windows.Forms.TextBox()
        Me.lblKeywords = New System.Windows.Forms.Label()
        Me.txtKeywords = New System.Windows.Forms.TextBox()
        Me.lblSubject = New System.Windows.Forms.Label()
        Me.txtSubject = New System.Windows.Forms.TextBox()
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
        Me.picImage.Size = New System.Drawing.Size(420, 278)
        Me.picImage.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.picImage.TabStop = False
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(20, 14)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(380, 20)
        Me.Label1.Text = "Selected photos"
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
        'lblTitle
        '
        Me.lblTitle.Location = New System.Drawing.Point(20, 75)
        Me.lblTitle.Name = "lblTitle"
        Me.lblTitle.Size = New System.Drawing.Size(110, 20)
        Me.lblTitle.Text = "Title"
        '
        'txtTitle
        '
        Me.txtTitle.Size = New System.Drawing.Size(260, 22)
        Me.txtTitle.Location = New System.Drawing.Point(140, 72)
        Me.txtTitle.Name = "txtTitle"
        '
        'lblComment
        '
        Me.lblComment.Location = New System.Drawing.Point(20, 103)
        Me.lblComment.Name = "lblComment"
        Me.lblComment.Size = New System.Drawing.Size(110, 20)
        Me.lblComment.Text = "Comment"
        '
        'txtComment
        '
        Me.txtComment.Size = New System.Drawing.Size(260, 22)
        Me.txtComment.Location = New System.Drawing.Point(140, 100)
        Me.txtComment.Name = "txtComment"
        '
        'lblAuthor
        '
        Me.lblAuthor.Location = New System.Drawing.Point(20, 131)
        Me.lblAuthor.Name = "lblAuthor"
        Me.lblAuthor.Size = New System.Drawing.Size(110, 20)
        Me.lblAuthor.Text = "Author"
        '
        'txtAuthor
        '
        Me.txtAuthor.Size = New System.Drawing.Size(260, 22)
        Me.txtAuthor.Location = New System.Drawing.Point(140, 128)
        Me.txtAuthor.Name = "txtAuthor"
        '
        'lblKeywords
        '
        Me.lblKeywords.Location = New System.Drawing.Point(20, 159)
        Me.lblKeywords.Name = "lblKeywords"
        Me.lblKeywords.Size = New System.Drawing.Size(110, 20)
        Me.lblKeywords.Text = "Keywords"
        '
        'txtKeywords
        '
        Me.txtKeywords.Size = New System.Drawing.Size(260, 22)
        Me.txtKeywords.Location = New System.Drawing.Point(140, 156)
        Me.txtKeywords.Name = "txtKeywords"
        '
        'lblSubject
        '
        Me.lblSubject.Location = New System.Drawing.Point(20, 187)
        Me.lblSubject.Name = "lblSubject"
        Me.lblSubject.Size = New System.Drawing.Size(110, 20)
        Me.lblSubject.Text = "Subject"
        '
        'txtSubject
        '
        Me.txtSubject.Size = New System.Drawing.Size(260, 22)
        Me.txtSubject.Location = New System.Drawing.Point(140, 184)
        Me.txtSubject.Name = "txtSubject"
        '
        'cmdOk
        '
        Me.cmdOk.Location = New System.Drawing.Point(140, 222)
        Me.cmdOk.Name = "cmdOk"
        Me.cmdOk.Size = New System.Drawing.Size(80, 26)
        Me.cmdOk.Text = "OK"
        '
        'cmdCancel
        '
        Me.cmdCancel.Location = New System.Drawing.Point(228, 222)
        Me.cmdCancel.Name = "cmdCancel"
        Me.cmdCancel.Size = New System.Drawing.Size(80, 26)
        Me.cmdCancel.Text = "Cancel"
        '
        'cmdApply
        '
        Me.cmdApply.Location = New System.Drawing.Point(316, 222)
        Me.cmdApply.Name = "cmdApply"
        Me.cmdApply.Size = New System.Drawing.Size(80, 26)
        Me.cmdApply.Text = "Apply"
        '
        'frmAttribSelPhoto
        '
        Me.ClientSize = New System.Drawing.Size(420, 278)
        Me.Controls.Add(Me.cmdApply)
        Me.Controls.Add(Me.cmdCancel)
        Me.Controls.Add(Me.cmdOk)
        Me.Controls.Add(Me.chkVisible)
        Me.Controls.Add(Me.txtTitle)
        Me.Controls.Add(Me.txtComment)
        Me.Controls.Add(Me.txtAuthor)
        Me.Controls.Add(Me.txtKeywords)
        Me.Controls.Add(Me.txtSubject)
        Me.Controls.Add(Me.lblVisible)
        Me.Controls.Add(Me.lblTitle)
        Me.Controls.Add(Me.lblComment)
        Me.Controls.Add(Me.lblAuthor)
        Me.Controls.Add(Me.lblKeywords)
        Me.Controls.Add(Me.lblSubject)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.picImage)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.KeyPreview = True
        Me.Name = "frmAttribSelPhoto"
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
    Friend WithEvents lblTitle As System.Windows.Forms.Label
    Friend WithEvents txtTitle As System.Windows.Forms.TextBox
    Friend WithEvents lblComment As System.Windows.Forms.Label
    Friend WithEvents txtComment As System.Windows.Forms.TextBox
    Friend WithEvents lblAuthor As System.Windows.Forms.Label
    Friend WithEvents txtAuthor As System.Windows.Forms.TextBox
    Friend WithEvents lblKeywords As System.Windows.Forms.Label
    Friend WithEvents txtKeywords As System.Windows.Forms.TextBox
    Friend WithEvents lblSubject As System.Windows.Forms.Label
    Friend WithEvents txtSubject As System.Windows.Forms.TextBox
    Friend WithEvents cmdOk As System.Windows.Forms.Button
    Friend WithEvents cmdCancel As System.Windows.Forms.Button
    Friend WithEvents cmdApply As System.Windows.Forms.Button
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
End Class
