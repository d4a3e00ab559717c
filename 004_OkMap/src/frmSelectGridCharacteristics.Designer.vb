Partial Class frmSelectGridCharacteristics
    Inherits WeifenLuo.WinFormsUI.Docking.DockContent

    'Form overrides dispose to clean up the component list.
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmSelectGridCharacteristics))
        Me.grpBottom = New System.Windows.Forms.GroupBox()
        Me.cmdEnd = New System.Windows.Forms.Button()
        Me.cmdPrevious = New System.Windows.Forms.Button()
        Me.cmdCancel = New System.Windows.Forms.Button()
        Me.cmdNext = New System.Windows.Forms.Button()
        Me.lblGridLonIncrement = New System.Windows.Forms.Label()
        Me.cboGridLonIncrement = New System.Windows.Forms.ComboBox()
        Me.cboGridLatIncrement = New System.Windows.Forms.ComboBox()
        Me.lblGridLatIncrement = New System.Windows.Forms.Label()
        Me.cboGridEastIncrement = New System.Windows.Forms.ComboBox()
        Me.lblGridEastIncrement = New System.Windows.Forms.Label()
        Me.cboGridNorthIncrement = New System.Windows.Forms.ComboBox()
        Me.lblGridNorthIncrement = New System.Windows.Forms.Label()
        Me.lblGridEastUnit = New System.Windows.Forms.Label()
        Me.lblGridNorthUnit = New System.Windows.Forms.Label()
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
        'lblGridLonIncrement
        '
        resources.ApplyResources(Me.lblGridLonIncrement, "lblGridLonIncrement")
        Me.lblGridLonIncrement.Name = "lblGridLonIncrement"
        '
        'cboGridLonIncrement
        '
        Me.cboGridLonIncrement.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        resources.ApplyResources(Me.cboGridLonIncrement, "cboGridLonIncrement")
        Me.cboGridLonIncrement.Name = "cboGridLonIncrement"
        '
        'cboGridLatIncrement
        '
        Me.cboGridLatIncrement.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        resources.ApplyResources(Me.cboGridLatIncrement, "cboGridLatIncrement")
        Me.cboGridLatIncrement.Name = "cboGridLatIncrement"
        '
        'lblGridLatIncrement
        '
        resources.ApplyResources(Me.lblGridLatIncrement, "lblGridLatIncrement")
        Me.lblGridLatIncrement.Name = "lblGridLatIncrement"
        '
        'cboGridEastIncrement
        '
        Me.cboGridEastIncrement.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        resources.ApplyResources(Me.cboGridEastIncrement, "cboGridEastIncrement")
        Me.cboGridEastIncrement.Name = "cboGridEastIncrement"
        '
        'lblGridEastIncrement
        '
        resources.ApplyResources(Me.lblGridEastIncrement, "lblGridEastIncrement")
        Me.lblGridEastIncrement.Name = "lblGridEastIncrement"
        '
        'cboGridNorthIncrement
        '
        Me.cboGridNorthIncrement.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        resources.ApplyResources(Me.cboGridNorthIncrement, "cboGridNorthIncrement")
        Me.cboGridNorthIncrement.Name = "cboGridNorthIncrement"
        '
        'lblGridNorthIncrement
        '
        resources.ApplyResources(Me.lblGridNorthIncrement, "lblGridNorthIncrement")
        Me.lblGridNorthIncrement.Name = "lblGridNorthIncrement"
        '
        'lblGridEastUnit
        '
        resources.ApplyResources(Me.lblGridEastUnit, "lblGridEastUnit")
        Me.lblGridEastUnit.Name = "lblGridEastUnit"
        '
        'lblGridNorthUnit
        '
        resources.ApplyResources(Me.lblGridNorthUnit, "lblGridNorthUnit")
        Me.lblGridNorthUnit.Name = "lblGridNorthUnit"
        '
        'frmSelectGridCharacteristics
        '
        resources.ApplyResources(Me, "$this")
        Me.Controls.Add(Me.lblGridNorthUnit)
        Me.Controls.Add(Me.lblGridEastUnit)
        Me.Controls.Add(Me.cboGridEastIncrement)
        Me.Controls.Add(Me.lblGridEastIncrement)
        Me.Controls.Add(Me.cboGridNorthIncrement)
        Me.Controls.Add(Me.lblGridNorthIncrement)
        Me.Controls.Add(Me.cboGridLatIncrement)
        Me.Controls.Add(Me.lblGridLatIncrement)
        Me.Controls.Add(Me.cboGridLonIncrement)
        Me.Controls.Add(Me.lblGridLonIncrement)
        Me.Controls.Add(Me.grpBottom)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.Name = "frmSelectGridCharacteristics"
        Me.ShowInTaskbar = False
        Me.grpBottom.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()
    End Sub

    Friend WithEvents grpBottom As GroupBox
    Friend WithEvents cmdCancel As Button
    Friend WithEvents cmdNext As Button
    Friend WithEvents cmdPrevious As Button
    Friend WithEvents cmdEnd As Button
    Friend WithEvents lblGridLonIncrement As Label
    Friend WithEvents cboGridLonIncrement As ComboBox
    Friend WithEvents cboGridLatIncrement As ComboBox
    Friend WithEvents cboGridEastIncrement As ComboBox
    Friend WithEvents lblGridEastIncrement As Label
    Friend WithEvents cboGridNorthIncrement As ComboBox
    Friend WithEvents lblGridNorthIncrement As Label
    Friend WithEvents lblGridEastUnit As Label
    Friend WithEvents lblGridNorthUnit As Label
    Friend WithEvents lblGridLatIncrement As Label
End Class
