Namespace OkMap
Partial Friend Class frmMdiMessage
   Inherits WeifenLuo.WinFormsUI.Docking.DockContent

   Protected Overrides Sub Dispose(ByVal disposing As Boolean)
      If disposing AndAlso components IsNot Nothing Then
         components.Dispose()
      End If
      MyBase.Dispose(disposing)
   End Sub

   Private components As System.ComponentModel.IContainer

   Friend WithEvents pnlTop As Panel
   Friend WithEvents lblMessage As Label
   Friend WithEvents lblTitle As Label
   Friend WithEvents ProgressBar1 As ProgressBar
   Friend WithEvents pnlLogo As Panel

#Region " Codice generato da Progettazione Windows Form "

   <System.Diagnostics.DebuggerStepThrough()> _
   Private Sub InitializeComponent()
      Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmMdiMessage))
      Me.pnlTop = New System.Windows.Forms.Panel()
      Me.lblTitle = New System.Windows.Forms.Label()
      Me.pnlLogo = New System.Windows.Forms.Panel()
      Me.lblMessage = New System.Windows.Forms.Label()
      Me.ProgressBar1 = New System.Windows.Forms.ProgressBar()
      Me.pnlTop.SuspendLayout()
      Me.SuspendLayout()
      '
      'pnlTop
      '
      resources.ApplyResources(Me.pnlTop, "pnlTop")
      Me.pnlTop.BackColor = System.Drawing.SystemColors.Window
      Me.pnlTop.BackgroundImage = Global.My.Resources.Immagini.sfondo
      Me.pnlTop.Controls.Add(Me.lblTitle)
      Me.pnlTop.Controls.Add(Me.pnlLogo)
      Me.pnlTop.Name = "pnlTop"
      '
      'lblTitle
      '
      Me.lblTitle.BackColor = System.Drawing.Color.Transparent
      resources.ApplyResources(Me.lblTitle, "lblTitle")
      Me.lblTitle.ForeColor = System.Drawing.Color.Blue
      Me.lblTitle.Name = "lblTitle"
      '
      'pnlLogo
      '
      resources.ApplyResources(Me.pnlLogo, "pnlLogo")
      Me.pnlLogo.BackgroundImage = Global.My.Resources.Immagini.logo
      Me.pnlLogo.Name = "pnlLogo"
      '
      'lblMessage
      '
      resources.ApplyResources(Me.lblMessage, "lblMessage")
      Me.lblMessage.BackColor = System.Drawing.Color.Transparent
      Me.lblMessage.ForeColor = System.Drawing.Color.Black
      Me.lblMessage.Name = "lblMessage"
      '
      'ProgressBar1
      '
      resources.ApplyResources(Me.ProgressBar1, "ProgressBar1")
      Me.ProgressBar1.Name = "ProgressBar1"
      '
      'frmMdiMessage
      '
      resources.ApplyResources(Me, "$this")
      Me.BackColor = System.Drawing.SystemColors.Control
      Me.ControlBox = False
      Me.Controls.Add(Me.ProgressBar1)
      Me.Controls.Add(Me.lblMessage)
      Me.Controls.Add(Me.pnlTop)
      Me.ForeColor = System.Drawing.Color.Black
      Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
      Me.Name = "frmMdiMessage"
      Me.ShowInTaskbar = False
      Me.TopMost = True
      Me.pnlTop.ResumeLayout(False)
      Me.ResumeLayout(False)

   End Sub
#End Region

End Class
End Namespace
