Partial Class Compass
    Inherits System.Windows.Forms.UserControl

    Friend WithEvents lblTip As System.Windows.Forms.Label

    Private components As System.ComponentModel.IContainer

    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (Me.components Is Nothing) Then
                Me.components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

    <DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.lblTip = New System.Windows.Forms.Label()
        Me.SuspendLayout()
        '
        'lblTip
        '
        Me.lblTip.AutoSize = True
        Me.lblTip.BackColor = System.Drawing.Color.Yellow
        Me.lblTip.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblTip.Location = New System.Drawing.Point(39, 79)
        Me.lblTip.Name = "lblTip"
        Me.lblTip.Size = New System.Drawing.Size(72, 15)
        Me.lblTip.TabIndex = 4
        Me.lblTip.Text = "                     "
        Me.lblTip.Visible = False
        '
        'Compass
        '
        Me.Controls.Add(Me.lblTip)
        Me.Name = "Compass"
        Me.Size = New System.Drawing.Size(150, 173)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
