<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class DateTimePickerPlus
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
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(DateTimePickerPlus))
        Me.txtValue = New System.Windows.Forms.TextBox()
        Me.errValue = New System.Windows.Forms.ErrorProvider(Me.components)
        Me.btnCalendar = New System.Windows.Forms.Button()
        CType(Me.errValue, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'txtValue
        '
        Me.txtValue.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtValue.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtValue.Location = New System.Drawing.Point(0, 1)
        Me.txtValue.Multiline = True
        Me.txtValue.Name = "txtValue"
        Me.txtValue.Size = New System.Drawing.Size(159, 20)
        Me.txtValue.TabIndex = 0
        '
        'errValue
        '
        Me.errValue.ContainerControl = Me
        '
        'btnCalendar
        '
        Me.btnCalendar.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnCalendar.BackgroundImage = CType(resources.GetObject("btnCalendar.BackgroundImage"), System.Drawing.Image)
        Me.btnCalendar.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnCalendar.FlatAppearance.BorderSize = 0
        Me.btnCalendar.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnCalendar.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.btnCalendar.Location = New System.Drawing.Point(162, -2)
        Me.btnCalendar.Name = "btnCalendar"
        Me.btnCalendar.Size = New System.Drawing.Size(18, 20)
        Me.btnCalendar.TabIndex = 3
        '
        'DateTimePickerPlus
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.Controls.Add(Me.btnCalendar)
        Me.Controls.Add(Me.txtValue)
        Me.Name = "DateTimePickerPlus"
        Me.Size = New System.Drawing.Size(179, 22)
        CType(Me.errValue, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents txtValue As System.Windows.Forms.TextBox
    Friend WithEvents errValue As System.Windows.Forms.ErrorProvider
    Friend WithEvents btnCalendar As System.Windows.Forms.Button

End Class
