<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmShowInfo
    Inherits WinForm.FormPlus

    'Form overrides dispose to clean up the component list.
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Friend WithEvents grpBottom As System.Windows.Forms.GroupBox
    Friend WithEvents txtInfo As System.Windows.Forms.TextBox
    Friend WithEvents cmdCopyToClipboard As System.Windows.Forms.Button
    Friend WithEvents cmdClose As System.Windows.Forms.Button

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmShowInfo))
        Me.grpBottom = New System.Windows.Forms.GroupBox()
        Me.cmdCopyToClipboard = New System.Windows.Forms.Button()
        Me.cmdClose = New System.Windows.Forms.Button()
        Me.txtInfo = New System.Windows.Forms.TextBox()
        Me.grpBottom.SuspendLayout()
        Me.SuspendLayout()
        '
        'grpBottom
        '
        resources.ApplyResources(Me.grpBottom, "grpBottom")
        Me.grpBottom.Controls.Add(Me.cmdCopyToClipboard)
        Me.grpBottom.Controls.Add(Me.cmdClose)
        Me.grpBottom.Name = "grpBottom"
        Me.grpBottom.TabStop = False
        '
        'cmdCopyToClipboard
        '
        resources.ApplyResources(Me.cmdCopyToClipboard, "cmdCopyToClipboard")
        Me.cmdCopyToClipboard.Name = "cmdCopyToClipboard"
        '
        'cmdClose
        '
        resources.ApplyResources(Me.cmdClose, "cmdClose")
        Me.cmdClose.Name = "cmdClose"
        '
        'txtInfo
        '
        resources.ApplyResources(Me.txtInfo, "txtInfo")
        Me.txtInfo.Name = "txtInfo"
        Me.txtInfo.ReadOnly = True
        '
        'frmShowInfo
        '
        resources.ApplyResources(Me, "$this")
        Me.Controls.Add(Me.txtInfo)
        Me.Controls.Add(Me.grpBottom)
        Me.MaximizeBox = False
        Me.Name = "frmShowInfo"
        Me.ShowInTaskbar = False
        Me.grpBottom.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout

End Sub

End Class
