Partial Class frmSelectProjection
    Inherits WeifenLuo.WinFormsUI.Docking.DockContent

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmSelectProjection))
        Me.cboProjection = New System.Windows.Forms.ComboBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.lblCategory = New System.Windows.Forms.Label()
        Me.cmdParameters = New System.Windows.Forms.Button()
        Me.grpBottom = New System.Windows.Forms.GroupBox()
        Me.cmdNext = New System.Windows.Forms.Button()
        Me.cmdPrevious = New System.Windows.Forms.Button()
        Me.cmdCancel = New System.Windows.Forms.Button()
        Me.cmdEnd = New System.Windows.Forms.Button()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.lblId = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.grpBottom.SuspendLayout()
        Me.SuspendLayout()
        '
        'cboProjection
        '
        resources.ApplyResources(Me.cboProjection, "cboProjection")
        Me.cboProjection.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboProjection.Name = "cboProjection"
        Me.cboProjection.Sorted = True
        '
        'Label2
        '
        resources.ApplyResources(Me.Label2, "Label2")
        Me.Label2.Name = "Label2"
        '
        'lblCategory
        '
        resources.ApplyResources(Me.lblCategory, "lblCategory")
        Me.lblCategory.Name = "lblCategory"
        '
        'cmdParameters
        '
        resources.ApplyResources(Me.cmdParameters, "cmdParameters")
        Me.cmdParameters.Name = "cmdParameters"
        '
        'grpBottom
        '
        resources.ApplyResources(Me.grpBottom, "grpBottom")
        Me.grpBottom.Controls.Add(Me.cmdNext)
        Me.grpBottom.Controls.Add(Me.cmdPrevious)
        Me.grpBottom.Controls.Add(Me.cmdCancel)
        Me.grpBottom.Controls.Add(Me.cmdEnd)
        Me.grpBottom.Name = "grpBottom"
        Me.grpBottom.TabStop = False
        '
        'cmdNext
        '
        resources.ApplyResources(Me.cmdNext, "cmdNext")
        Me.cmdNext.Name = "cmdNext"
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
        'cmdEnd
        '
        resources.ApplyResources(Me.cmdEnd, "cmdEnd")
        Me.cmdEnd.Name = "cmdEnd"
        '
        'Label4
        '
        resources.ApplyResources(Me.Label4, "Label4")
        Me.Label4.Name = "Label4"
        '
        'lblId
        '
        resources.ApplyResources(Me.lblId, "lblId")
        Me.lblId.Name = "lblId"
        '
        'Label8
        '
        resources.ApplyResources(Me.Label8, "Label8")
        Me.Label8.Name = "Label8"
        '
        'frmSelectProjection
        '
        resources.ApplyResources(Me, "$this")
        Me.Controls.Add(Me.lblId)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.grpBottom)
        Me.Controls.Add(Me.cmdParameters)
        Me.Controls.Add(Me.lblCategory)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.cboProjection)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.Name = "frmSelectProjection"
        Me.ShowInTaskbar = False
        Me.grpBottom.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents cboProjection As ComboBox
    Friend WithEvents Label2 As Label
    Friend WithEvents lblCategory As Label
    Friend WithEvents cmdParameters As Button
    Friend WithEvents grpBottom As GroupBox
    Friend WithEvents cmdCancel As Button
    Friend WithEvents cmdEnd As Button
    Friend WithEvents cmdPrevious As Button
    Friend WithEvents Label4 As Label
    Friend WithEvents lblId As Label
    Friend WithEvents Label8 As Label
    Friend WithEvents cmdNext As Button
End Class
