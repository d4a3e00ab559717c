<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class DataGridViewCustomCalendarEditingControl
    Inherits System.Windows.Forms.UserControl

    'UserControl esegue l'override del metodo Dispose per pulire l'elenco dei componenti.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Richiesto da Progettazione Windows Form
    Private components As System.ComponentModel.IContainer

    'NOTA: la procedura che segue è richiesta da Progettazione Windows Form
    'Può essere modificata in Progettazione Windows Form.  
    'Non modificarla mediante l'editor del codice.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(DataGridViewCustomCalendarEditingControl))
        Me.txtCell = New System.Windows.Forms.TextBox()
        Me.picCombo = New System.Windows.Forms.PictureBox()
        CType(Me.picCombo, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'txtCell
        '
        Me.txtCell.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtCell.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtCell.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtCell.Location = New System.Drawing.Point(2, 1)
        Me.txtCell.Name = "txtCell"
        Me.txtCell.Size = New System.Drawing.Size(160, 15)
        Me.txtCell.TabIndex = 2
        '
        'picCombo
        '
        Me.picCombo.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.picCombo.Image = CType(resources.GetObject("picCombo.Image"), System.Drawing.Image)
        Me.picCombo.Location = New System.Drawing.Point(165, 2)
        Me.picCombo.Name = "picCombo"
        Me.picCombo.Size = New System.Drawing.Size(15, 17)
        Me.picCombo.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picCombo.TabIndex = 3
        Me.picCombo.TabStop = False
        '
        'DataGridViewCustomCalendarEditingControl
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.Controls.Add(Me.picCombo)
        Me.Controls.Add(Me.txtCell)
        Me.Name = "DataGridViewCustomCalendarEditingControl"
        Me.Size = New System.Drawing.Size(182, 17)
        CType(Me.picCombo, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents txtCell As System.Windows.Forms.TextBox
    Friend WithEvents picCombo As System.Windows.Forms.PictureBox

End Class
