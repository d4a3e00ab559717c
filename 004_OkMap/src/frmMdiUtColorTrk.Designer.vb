Partial Class frmMdiUtColorTrk
    Inherits WeifenLuo.WinFormsUI.Docking.DockContent

    'Form remplace la méthode Dispose pour nettoyer la liste des composants.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Requise par le Concepteur Windows Form
    Private components As System.ComponentModel.IContainer

    'REMARQUE : la procédure suivante est requise par le Concepteur Windows Form
    'Elle peut être modifiée à l'aide du Concepteur Windows Form.  
    'Ne la modifiez pas à l'aide de l'éditeur de code.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmMdiUtColorTrk))
        Me.grpBottom = New System.Windows.Forms.GroupBox()
        Me.cmdCancel = New System.Windows.Forms.Button()
        Me.proStatus = New System.Windows.Forms.ProgressBar()
        Me.cmdClose = New System.Windows.Forms.Button()
        Me.cmdColor = New System.Windows.Forms.Button()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.optFileSelected = New System.Windows.Forms.RadioButton()
        Me.optFileAll = New System.Windows.Forms.RadioButton()
        Me.lblFileAction = New System.Windows.Forms.Label()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.optSelected = New System.Windows.Forms.RadioButton()
        Me.optAll = New System.Windows.Forms.RadioButton()
        Me.lblAction = New System.Windows.Forms.Label()
        Me.grpBottom.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'grpBottom
        '
        resources.ApplyResources(Me.grpBottom, "grpBottom")
        Me.grpBottom.Controls.Add(Me.cmdCancel)
        Me.grpBottom.Controls.Add(Me.proStatus)
        Me.grpBottom.Controls.Add(Me.cmdClose)
        Me.grpBottom.Controls.Add(Me.cmdColor)
        Me.grpBottom.Name = "grpBottom"
        Me.grpBottom.TabStop = False
        '
        'cmdCancel
        '
        resources.ApplyResources(Me.cmdCancel, "cmdCancel")
        Me.cmdCancel.ForeColor = System.Drawing.Color.Red
        Me.cmdCancel.Name = "cmdCancel"
        '
        'proStatus
        '
        resources.ApplyResources(Me.proStatus, "proStatus")
        Me.proStatus.Name = "proStatus"
        '
        'cmdClose
        '
        resources.ApplyResources(Me.cmdClose, "cmdClose")
        Me.cmdClose.Name = "cmdClose"
        '
        'cmdColor
        '
        resources.ApplyResources(Me.cmdColor, "cmdColor")
        Me.cmdColor.Name = "cmdColor"
        '
        'Panel2
        '
        Me.Panel2.Controls.Add(Me.optFileSelected)
        Me.Panel2.Controls.Add(Me.optFileAll)
        Me.Panel2.Controls.Add(Me.lblFileAction)
        resources.ApplyResources(Me.Panel2, "Panel2")
        Me.Panel2.Name = "Panel2"
        '
        'optFileSelected
        '
        resources.ApplyResources(Me.optFileSelected, "optFileSelected")
        Me.optFileSelected.Name = "optFileSelected"
        '
        'optFileAll
        '
        resources.ApplyResources(Me.optFileAll, "optFileAll")
        Me.optFileAll.Checked = True
        Me.optFileAll.Name = "optFileAll"
        Me.optFileAll.TabStop = True
        '
        'lblFileAction
        '
        resources.ApplyResources(Me.lblFileAction, "lblFileAction")
        Me.lblFileAction.Name = "lblFileAction"
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.optSelected)
        Me.Panel1.Controls.Add(Me.optAll)
        Me.Panel1.Controls.Add(Me.lblAction)
        resources.ApplyResources(Me.Panel1, "Panel1")
        Me.Panel1.Name = "Panel1"
        '
        'optSelected
        '
        resources.ApplyResources(Me.optSelected, "optSelected")
        Me.optSelected.Name = "optSelected"
        '
        'optAll
        '
        resources.ApplyResources(Me.optAll, "optAll")
        Me.optAll.Checked = True
        Me.optAll.Name = "optAll"
        Me.optAll.TabStop = True
        '
        'lblAction
        '
        resources.ApplyResources(Me.lblAction, "lblAction")
        Me.lblAction.Name = "lblAction"
        '
        'frmMdiUtColorTrk
        '
        resources.ApplyResources(Me, "$this")
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.Panel2)
        Me.Controls.Add(Me.grpBottom)
        Me.MaximizeBox = False
        Me.Name = "frmMdiUtColorTrk"
        Me.ShowInTaskbar = False
        Me.grpBottom.ResumeLayout(False)
        Me.Panel2.ResumeLayout(False)
        Me.Panel2.PerformLayout()
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents grpBottom As System.Windows.Forms.GroupBox
    Friend WithEvents cmdColor As System.Windows.Forms.Button
    Friend WithEvents cmdClose As System.Windows.Forms.Button
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents optFileSelected As System.Windows.Forms.RadioButton
    Friend WithEvents optFileAll As System.Windows.Forms.RadioButton
    Friend WithEvents lblFileAction As System.Windows.Forms.Label
    Friend WithEvents proStatus As System.Windows.Forms.ProgressBar
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents optSelected As System.Windows.Forms.RadioButton
    Friend WithEvents optAll As System.Windows.Forms.RadioButton
    Friend WithEvents lblAction As System.Windows.Forms.Label
    Friend WithEvents cmdCancel As System.Windows.Forms.Button
End Class
