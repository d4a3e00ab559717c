Partial Friend Class frmMdiUtDistConv
    Inherits WeifenLuo.WinFormsUI.Docking.DockContent

    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    Private components As System.ComponentModel.IContainer

    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmMdiUtDistConv))
        Me.cboUnitFrom = New System.Windows.Forms.ComboBox()
        Me.lblCommentFrom = New System.Windows.Forms.Label()
        Me.grpBottom = New System.Windows.Forms.GroupBox()
        Me.cmdClose = New System.Windows.Forms.Button()
        Me.cmdConvertTo = New System.Windows.Forms.Button()
        Me.cmdConvertFrom = New System.Windows.Forms.Button()
        Me.lblCommentTo = New System.Windows.Forms.Label()
        Me.cboUnitTo = New System.Windows.Forms.ComboBox()
        Me.txtDistanceFrom = New System.Windows.Forms.TextBox()
        Me.txtDistanceTo = New System.Windows.Forms.TextBox()
        Me.grpBottom.SuspendLayout()
        Me.SuspendLayout()
        '
        'cboUnitFrom
        '
        Me.cboUnitFrom.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        resources.ApplyResources(Me.cboUnitFrom, "cboUnitFrom")
        Me.cboUnitFrom.Name = "cboUnitFrom"
        Me.cboUnitFrom.Sorted = True
        '
        'lblCommentFrom
        '
        resources.ApplyResources(Me.lblCommentFrom, "lblCommentFrom")
        Me.lblCommentFrom.Name = "lblCommentFrom"
        '
        'grpBottom
        '
        resources.ApplyResources(Me.grpBottom, "grpBottom")
        Me.grpBottom.Controls.Add(Me.cmdClose)
        Me.grpBottom.Name = "grpBottom"
        Me.grpBottom.TabStop = False
        '
        'cmdClose
        '
        resources.ApplyResources(Me.cmdClose, "cmdClose")
        Me.cmdClose.Name = "cmdClose"
        '
        'cmdConvertTo
        '
        resources.ApplyResources(Me.cmdConvertTo, "cmdConvertTo")
        Me.cmdConvertTo.Name = "cmdConvertTo"
        '
        'cmdConvertFrom
        '
        resources.ApplyResources(Me.cmdConvertFrom, "cmdConvertFrom")
        Me.cmdConvertFrom.Name = "cmdConvertFrom"
        '
        'lblCommentTo
        '
        resources.ApplyResources(Me.lblCommentTo, "lblCommentTo")
        Me.lblCommentTo.Name = "lblCommentTo"
        '
        'cboUnitTo
        '
        Me.cboUnitTo.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        resources.ApplyResources(Me.cboUnitTo, "cboUnitTo")
        Me.cboUnitTo.Name = "cboUnitTo"
        Me.cboUnitTo.Sorted = True
        '
        'txtDistanceFrom
        '
        resources.ApplyResources(Me.txtDistanceFrom, "txtDistanceFrom")
        Me.txtDistanceFrom.Name = "txtDistanceFrom"
        '
        'txtDistanceTo
        '
        resources.ApplyResources(Me.txtDistanceTo, "txtDistanceTo")
        Me.txtDistanceTo.Name = "txtDistanceTo"
        '
        'frmMdiUtDistConv
        '
        resources.ApplyResources(Me, "$this")
        Me.Controls.Add(Me.txtDistanceTo)
        Me.Controls.Add(Me.txtDistanceFrom)
        Me.Controls.Add(Me.lblCommentTo)
        Me.Controls.Add(Me.cboUnitTo)
        Me.Controls.Add(Me.cmdConvertFrom)
        Me.Controls.Add(Me.cmdConvertTo)
        Me.Controls.Add(Me.grpBottom)
        Me.Controls.Add(Me.lblCommentFrom)
        Me.Controls.Add(Me.cboUnitFrom)
        Me.MaximizeBox = False
        Me.Name = "frmMdiUtDistConv"
        Me.ShowInTaskbar = False
        Me.grpBottom.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents cboUnitFrom As System.Windows.Forms.ComboBox
    Friend WithEvents lblCommentFrom As System.Windows.Forms.Label
    Friend WithEvents grpBottom As System.Windows.Forms.GroupBox
    Friend WithEvents cmdClose As System.Windows.Forms.Button
    Friend WithEvents cmdConvertTo As System.Windows.Forms.Button
    Friend WithEvents cmdConvertFrom As System.Windows.Forms.Button
    Friend WithEvents lblCommentTo As System.Windows.Forms.Label
    Friend WithEvents txtDistanceFrom As System.Windows.Forms.TextBox
    Friend WithEvents txtDistanceTo As System.Windows.Forms.TextBox
    Friend WithEvents cboUnitTo As System.Windows.Forms.ComboBox
End Class
