Partial Class Satellites
    Inherits System.Windows.Forms.UserControl

    'UserControl esegue l'override del metodo Dispose per pulire l'elenco dei componenti.
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    Friend WithEvents lblTip As System.Windows.Forms.Label

    'Richiesto da Progettazione Windows Form
    Private components As System.ComponentModel.IContainer

    'NOTA: la procedura che segue è richiesta da Progettazione Windows Form
    'Può essere modificata in Progettazione Windows Form.  
    'Non modificarla nell'editor del codice.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.lblTip = New System.Windows.Forms.Label()
        Me.SuspendLayout()
        '
        'lblTip
        '
        Me.lblTip.AutoSize = True
        Me.lblTip.BackColor = System.Drawing.Color.Yellow
        Me.lblTip.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblTip.Location = New System.Drawing.Point(30, 80)
        Me.lblTip.Name = "lblTip"
        Me.lblTip.Size = New System.Drawing.Size(72, 15)
        Me.lblTip.TabIndex = 0
        Me.lblTip.Text = "                     "
        Me.lblTip.Visible = False
        '
        'Satellites
        '
        Me.Controls.Add(Me.lblTip)
        Me.Name = "Satellites"
        Me.Size = New System.Drawing.Size(150, 173)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
