Partial Class frmSelectVectShapeTop
    Inherits WeifenLuo.WinFormsUI.Docking.DockContent

    'Form overrides dispose to clean up the component list.
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub
    Friend WithEvents grpBottom As System.Windows.Forms.GroupBox
    Friend WithEvents cmdCancel As System.Windows.Forms.Button
    Friend WithEvents cboNameField As System.Windows.Forms.ComboBox
    Friend WithEvents lblName As System.Windows.Forms.Label
    Friend WithEvents cmdCancelAll As System.Windows.Forms.Button
    Friend WithEvents lblType1 As System.Windows.Forms.Label
    Friend WithEvents cboType1Field As System.Windows.Forms.ComboBox
    Friend WithEvents lblType2 As System.Windows.Forms.Label
    Friend WithEvents cboType2Field As System.Windows.Forms.ComboBox
    Friend WithEvents lblType3 As System.Windows.Forms.Label
    Friend WithEvents cboType3Field As System.Windows.Forms.ComboBox
    Friend WithEvents lblEle As System.Windows.Forms.Label
    Friend WithEvents cboEleField As System.Windows.Forms.ComboBox
    Friend WithEvents lblFileName As System.Windows.Forms.Label
    Friend WithEvents cmdAccept As System.Windows.Forms.Button

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmSelectVectShapeTop))
        Me.grpBottom = New System.Windows.Forms.GroupBox()
        Me.cmdCancelAll = New System.Windows.Forms.Button()
        Me.cmdAccept = New System.Windows.Forms.Button()
        Me.cmdCancel = New System.Windows.Forms.Button()
        Me.cboNameField = New System.Windows.Forms.ComboBox()
        Me.lblName = New System.Windows.Forms.Label()
        Me.lblType1 = New System.Windows.Forms.Label()
        Me.cboType1Field = New System.Windows.Forms.ComboBox()
        Me.lblType2 = New System.Windows.Forms.Label()
        Me.cboType2Field = New System.Windows.Forms.ComboBox()
        Me.lblType3 = New System.Windows.Forms.Label()
        Me.cboType3Field = New System.Windows.Forms.ComboBox()
        Me.lblEle = New System.Windows.Forms.Label()
        Me.cboEleField = New System.Windows.Forms.ComboBox()
        Me.lblFileName = New System.Windows.Forms.Label()
        Me.grpBottom.SuspendLayout()
        Me.SuspendLayout()
        '
        'grpBottom
        '
        resources.ApplyResources(Me.grpBottom, "grpBottom")
        Me.grpBottom.Controls.Add(Me.cmdCancelAll)
        Me.grpBottom.Controls.Add(Me.cmdAccept)
        Me.grpBottom.Controls.Add(Me.cmdCancel)
        Me.grpBottom.Name = "grpBottom"
        Me.grpBottom.TabStop = False
        '
        'cmdCancelAll
        '
        resources.ApplyResources(Me.cmdCancelAll, "cmdCancelAll")
        Me.cmdCancelAll.Name = "cmdCancelAll"
        '
        'cmdAccept
        '
        resources.ApplyResources(Me.cmdAccept, "cmdAccept")
        Me.cmdAccept.Name = "cmdAccept"
        '
        'cmdCancel
        '
        resources.ApplyResources(Me.cmdCancel, "cmdCancel")
        Me.cmdCancel.Name = "cmdCancel"
        '
        'cboNameField
        '
        Me.cboNameField.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        resources.ApplyResources(Me.cboNameField, "cboNameField")
        Me.cboNameField.Name = "cboNameField"
        '
        'lblName
        '
        resources.ApplyResources(Me.lblName, "lblName")
        Me.lblName.Name = "lblName"
        '
        'lblType1
        '
        resources.ApplyResources(Me.lblType1, "lblType1")
        Me.lblType1.Name = "lblType1"
        '
        'cboType1Field
        '
        Me.cboType1Field.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        resources.ApplyResources(Me.cboType1Field, "cboType1Field")
        Me.cboType1Field.Name = "cboType1Field"
        '
        'lblType2
        '
        resources.ApplyResources(Me.lblType2, "lblType2")
        Me.lblType2.Name = "lblType2"
        '
        'cboType2Field
        '
        Me.cboType2Field.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        resources.ApplyResources(Me.cboType2Field, "cboType2Field")
        Me.cboType2Field.Name = "cboType2Field"
        '
        'lblType3
        '
        resources.ApplyResources(Me.lblType3, "lblType3")
        Me.lblType3.Name = "lblType3"
        '
        'cboType3Field
        '
        Me.cboType3Field.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        resources.ApplyResources(Me.cboType3Field, "cboType3Field")
        Me.cboType3Field.Name = "cboType3Field"
        '
        'lblEle
        '
        resources.ApplyResources(Me.lblEle, "lblEle")
        Me.lblEle.Name = "lblEle"
        '
        'cboEleField
        '
        Me.cboEleField.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        resources.ApplyResources(Me.cboEleField, "cboEleField")
        Me.cboEleField.Name = "cboEleField"
        '
        'lblFileName
        '
        resources.ApplyResources(Me.lblFileName, "lblFileName")
        Me.lblFileName.BackColor = System.Drawing.SystemColors.Control
        Me.lblFileName.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblFileName.Name = "lblFileName"
        '
        'frmSelectVectShapeTop
        '
        resources.ApplyResources(Me, "$this")
        Me.Controls.Add(Me.lblFileName)
        Me.Controls.Add(Me.lblEle)
        Me.Controls.Add(Me.cboEleField)
        Me.Controls.Add(Me.lblType3)
        Me.Controls.Add(Me.cboType3Field)
        Me.Controls.Add(Me.lblType2)
        Me.Controls.Add(Me.cboType2Field)
        Me.Controls.Add(Me.lblType1)
        Me.Controls.Add(Me.cboType1Field)
        Me.Controls.Add(Me.lblName)
        Me.Controls.Add(Me.grpBottom)
        Me.Controls.Add(Me.cboNameField)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.Name = "frmSelectVectShapeTop"
        Me.ShowInTaskbar = False
        Me.grpBottom.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
