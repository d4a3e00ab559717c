Partial Class frmSelectWktType
    Inherits WeifenLuo.WinFormsUI.Docking.DockContent

    'Form esegue l'override del metodo Dispose per pulire l'elenco dei componenti.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Richiesto da Progettazione Windows Form
    Private components As System.ComponentModel.IContainer

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmSelectWktType))
        Me.grpBottom = New System.Windows.Forms.GroupBox()
        Me.cmdEnd = New System.Windows.Forms.Button()
        Me.cmdPrevious = New System.Windows.Forms.Button()
        Me.cmdCancel = New System.Windows.Forms.Button()
        Me.cmdNext = New System.Windows.Forms.Button()
        Me.cboWktType = New System.Windows.Forms.ComboBox()
        Me.lblUnitMetric = New System.Windows.Forms.Label()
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
        'cboWktType
        '
        Me.cboWktType.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        resources.ApplyResources(Me.cboWktType, "cboWktType")
        Me.cboWktType.Name = "cboWktType"
        Me.cboWktType.Sorted = True
        '
        'lblUnitMetric
        '
        resources.ApplyResources(Me.lblUnitMetric, "lblUnitMetric")
        Me.lblUnitMetric.Name = "lblUnitMetric"
        '
        'frmSelectWktType
        '
        resources.ApplyResources(Me, "$this")
        Me.Controls.Add(Me.lblUnitMetric)
        Me.Controls.Add(Me.cboWktType)
        Me.Controls.Add(Me.grpBottom)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.Name = "frmSelectWktType"
        Me.ShowInTaskbar = False
        Me.grpBottom.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()
    End Sub

    Friend WithEvents grpBottom As System.Windows.Forms.GroupBox
    Friend WithEvents cmdCancel As System.Windows.Forms.Button
    Friend WithEvents cmdNext As System.Windows.Forms.Button
    Friend WithEvents cmdPrevious As System.Windows.Forms.Button
    Friend WithEvents cmdEnd As System.Windows.Forms.Button
    Friend WithEvents cboWktType As System.Windows.Forms.ComboBox
    Friend WithEvents lblUnitMetric As System.Windows.Forms.Label
End Class
