<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class frmSelectCoordSystem
    Inherits WeifenLuo.WinFormsUI.Docking.DockContent

    'Form reemplaza a Dispose para limpiar la lista de componentes.
    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Requerido por el Diseñador de Windows Forms
    Private components As System.ComponentModel.IContainer

    'NOTA: el Diseñador de Windows Forms necesita el siguiente procedimiento
    'Se puede modificar usando el Diseñador de Windows Forms.  
    'No lo modifique con el editor de código.
    Friend WithEvents grpBottom As System.Windows.Forms.GroupBox
    Friend WithEvents cmdCancel As System.Windows.Forms.Button
    Friend WithEvents cmdNext As System.Windows.Forms.Button
    Friend WithEvents cmdPrevious As System.Windows.Forms.Button
    Friend WithEvents optGeographic As System.Windows.Forms.RadioButton
    Friend WithEvents optProjected As System.Windows.Forms.RadioButton
    Friend WithEvents cmdEnd As System.Windows.Forms.Button
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmSelectCoordSystem))
        Me.grpBottom = New System.Windows.Forms.GroupBox()
        Me.cmdEnd = New System.Windows.Forms.Button()
        Me.cmdPrevious = New System.Windows.Forms.Button()
        Me.cmdCancel = New System.Windows.Forms.Button()
        Me.cmdNext = New System.Windows.Forms.Button()
        Me.optGeographic = New System.Windows.Forms.RadioButton()
        Me.optProjected = New System.Windows.Forms.RadioButton()
        Me.grpBottom.SuspendLayout()
        Me.SuspendLayout()
        '
        'grpBottom
        '
        resources.ApplyResources(Me.grpBottom, "grpBottom")
        Me.grpBottom.Controls.Add(Me.cmdEnd)
        Me.grpBottom.Controls.Add(Me.cmdPrevious)
        Me.grpBottom.Controls.Add(Me.cmdCancel)
        Me.grpBottom.Controls.Add(Me.cmdNext)
        Me.grpBottom.Name = "grpBottom"
        Me.grpBottom.TabStop = False
        '
        'cmdEnd
        '
        resources.ApplyResources(Me.cmdEnd, "cmdEnd")
        Me.cmdEnd.Name = "cmdEnd"
        '
        'cmdPrevious
        '
        resources.ApplyResources(Me.cmdPrevious, "cmdPrevious")
        Me.cmdPrevious.Name = "cmdPrevious"
        '
        'cmdCancel
        '
        resources.ApplyResources(Me.cmdCancel, "cmdCancel")
        Me.cmdCancel.Name = "cmdCancel"
        '
        'cmdNext
        '
        resources.ApplyResources(Me.cmdNext, "cmdNext")
        Me.cmdNext.Name = "cmdNext"
        '
        'optGeographic
        '
        resources.ApplyResources(Me.optGeographic, "optGeographic")
        Me.optGeographic.Name = "optGeographic"
        Me.optGeographic.UseVisualStyleBackColor = True
        '
        'optProjected
        '
        resources.ApplyResources(Me.optProjected, "optProjected")
        Me.optProjected.Name = "optProjected"
        Me.optProjected.UseVisualStyleBackColor = True
        '
        'frmSelectCoordSystem
        '
        resources.ApplyResources(Me, "$this")
        Me.Controls.Add(Me.optProjected)
        Me.Controls.Add(Me.optGeographic)
        Me.Controls.Add(Me.grpBottom)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.Name = "frmSelectCoordSystem"
        Me.ShowInTaskbar = False
        Me.grpBottom.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
