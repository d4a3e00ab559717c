Partial Class LineGraph
    Inherits System.Windows.Forms.PictureBox

    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    Private components As System.ComponentModel.IContainer

    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.lblTip = New System.Windows.Forms.Label()
        CType(Me, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'lblTip
        '
        Me.lblTip.AutoSize = True
        Me.lblTip.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblTip.Location = New System.Drawing.Point(52, 65)
        Me.lblTip.Name = "lblTip"
        Me.lblTip.Size = New System.Drawing.Size(72, 15)
        Me.lblTip.TabIndex = 3
        Me.lblTip.Text = "                     "
        Me.lblTip.Visible = False
        '
        'LineGraph
        '
        Me.Controls.Add(Me.lblTip)
        Me.Size = New System.Drawing.Size(176, 144)
        CType(Me, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents lblTip As System.Windows.Forms.Label

End Class
