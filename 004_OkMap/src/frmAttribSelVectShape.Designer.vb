Partial Class frmAttribSelVectShape
    Inherits WeifenLuo.WinFormsUI.Docking.DockContent

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Friend WithEvents lblLabel As System.Windows.Forms.Label
    Friend WithEvents txtLabel As System.Windows.Forms.TextBox
    Friend WithEvents chkVisible As System.Windows.Forms.CheckBox
    Friend WithEvents cmdOk As System.Windows.Forms.Button
    Friend WithEvents cmdCancel As System.Windows.Forms.Button
    Friend WithEvents cmdApply As System.Windows.Forms.Button

    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.lblLabel = New System.Windows.Forms.Label()
        Me.txtLabel = New System.Windows.Forms.TextBox()
        Me.chkVisible = New System.Windows.Forms.CheckBox()
        Me.cmdOk = New System.Windows.Forms.Button()
        Me.cmdCancel = New System.Windows.Forms.Button()
        Me.cmdApply = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        Me.lblLabel.AutoSize = True
        Me.lblLabel.Location = New System.Drawing.Point(12, 15)
        Me.lblLabel.Name = "lblLabel"
        Me.lblLabel.Text = "Label"
        Me.txtLabel.Location = New System.Drawing.Point(110, 12)
        Me.txtLabel.Name = "txtLabel"
        Me.txtLabel.Size = New System.Drawing.Size(250, 20)
        Me.chkVisible.AutoSize = True
        Me.chkVisible.Location = New System.Drawing.Point(110, 40)
        Me.chkVisible.Name = "chkVisible"
        Me.chkVisible.Text = "Visible"
        Me.chkVisible.ThreeState = True
        Me.cmdOk.Location = New System.Drawing.Point(110, 72)
        Me.cmdOk.Name = "cmdOk"
        Me.cmdOk.Size = New System.Drawing.Size(80, 25)
        Me.cmdOk.Text = "OK"
        Me.cmdCancel.Location = New System.Drawing.Point(196, 72)
        Me.cmdCancel.Name = "cmdCancel"
        Me.cmdCancel.Size = New System.Drawing.Size(80, 25)
        Me.cmdCancel.Text = "Cancel"
        Me.cmdApply.Location = New System.Drawing.Point(282, 72)
        Me.cmdApply.Name = "cmdApply"
        Me.cmdApply.Size = New System.Drawing.Size(80, 25)
        Me.cmdApply.Text = "Apply"
        Me.ClientSize = New System.Drawing.Size(380, 109)
        Me.Controls.Add(Me.lblLabel)
        Me.Controls.Add(Me.txtLabel)
        Me.Controls.Add(Me.chkVisible)
        Me.Controls.Add(Me.cmdOk)
        Me.Controls.Add(Me.cmdCancel)
        Me.Controls.Add(Me.cmdApply)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.KeyPreview = True
        Me.Name = "frmAttribSelVectShape"
        Me.ShowInTaskbar = False
        Me.Text = "Selected shapes"
        Me.ResumeLayout(False)
        Me.PerformLayout()
    End Sub

End Class
