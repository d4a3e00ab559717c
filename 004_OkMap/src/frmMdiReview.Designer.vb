<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmMdiReview
    Inherits System.Windows.Forms.Form

    'Form reemplaza a Dispose para limpiar la lista de componentes.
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

    'Requerido por el Diseñador de Windows Forms
    Private components As System.ComponentModel.IContainer

    'NOTA: el Diseñador de Windows Forms necesita el siguiente procedimiento
    'Se puede modificar usando el Diseñador de Windows Forms.  
    'No lo modifique con el editor de código.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
		Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmMdiReview))
		Me.Label1 = New System.Windows.Forms.Label()
		Me.Label2 = New System.Windows.Forms.Label()
		Me.cmdYes = New System.Windows.Forms.Button()
		Me.cmdRemind = New System.Windows.Forms.Button()
		Me.cmdNo = New System.Windows.Forms.Button()
		Me.SuspendLayout()
		'
		'Label1
		'
		Me.Label1.AutoSize = True
		Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label1.ForeColor = System.Drawing.SystemColors.Highlight
		Me.Label1.Location = New System.Drawing.Point(12, 9)
		Me.Label1.Name = "Label1"
		Me.Label1.Size = New System.Drawing.Size(455, 24)
		Me.Label1.TabIndex = 0
		Me.Label1.Text = "Would you like to leave a review on BelriFen Desktop?"
		'
		'Label2
		'
		Me.Label2.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
		Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label2.Location = New System.Drawing.Point(13, 49)
		Me.Label2.Name = "Label2"
		Me.Label2.Size = New System.Drawing.Size(519, 130)
		Me.Label2.TabIndex = 1
		Me.Label2.Text = resources.GetString("Label2.Text")
		'
		'cmdYes
		'
		Me.cmdYes.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
		Me.cmdYes.ImeMode = System.Windows.Forms.ImeMode.NoControl
		Me.cmdYes.Location = New System.Drawing.Point(16, 195)
		Me.cmdYes.Name = "cmdYes"
		Me.cmdYes.Size = New System.Drawing.Size(140, 24)
		Me.cmdYes.TabIndex = 2
		Me.cmdYes.Text = "Yes, sure"
		'
		'cmdRemind
		'
		Me.cmdRemind.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
		Me.cmdRemind.ImeMode = System.Windows.Forms.ImeMode.NoControl
		Me.cmdRemind.Location = New System.Drawing.Point(162, 195)
		Me.cmdRemind.Name = "cmdRemind"
		Me.cmdRemind.Size = New System.Drawing.Size(140, 24)
		Me.cmdRemind.TabIndex = 3
		Me.cmdRemind.Text = "Remind me later"
		'
		'cmdNo
		'
		Me.cmdNo.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
		Me.cmdNo.ImeMode = System.Windows.Forms.ImeMode.NoControl
		Me.cmdNo.Location = New System.Drawing.Point(308, 195)
		Me.cmdNo.Name = "cmdNo"
		Me.cmdNo.Size = New System.Drawing.Size(140, 24)
		Me.cmdNo.TabIndex = 4
		Me.cmdNo.Text = "No, thanks"
		'
		'frmMdiReview
		'
		Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
		Me.ClientSize = New System.Drawing.Size(544, 231)
		Me.Controls.Add(Me.cmdNo)
		Me.Controls.Add(Me.cmdRemind)
		Me.Controls.Add(Me.cmdYes)
		Me.Controls.Add(Me.Label2)
		Me.Controls.Add(Me.Label1)
		Me.Name = "frmMdiReview"
		Me.Text = "Google Review"
		Me.ResumeLayout(False)
		Me.PerformLayout()

	End Sub

    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents cmdYes As System.Windows.Forms.Button
    Friend WithEvents cmdRemind As System.Windows.Forms.Button
    Friend WithEvents cmdNo As System.Windows.Forms.Button

End Class
