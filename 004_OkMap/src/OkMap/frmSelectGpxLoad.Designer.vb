Namespace OkMap
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmSelectGpxLoad
    Inherits WeifenLuo.WinFormsUI.Docking.DockContent

    'Form esegue l'override del metodo Dispose per pulire l'elenco dei componenti.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Richiesto da Progettazione Windows Form
    Private components As System.ComponentModel.IContainer

    'NOTA: la procedura che segue è richiesta da Progettazione Windows Form
    'Può essere modificata in Progettazione Windows Form.  
    'Non modificarla mediante l'editor del codice.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmSelectGpxLoad))
        Me.grpBottom = New System.Windows.Forms.GroupBox()
        Me.cmdEnd = New System.Windows.Forms.Button()
        Me.cmdPrevious = New System.Windows.Forms.Button()
        Me.cmdCancel = New System.Windows.Forms.Button()
        Me.cmdNext = New System.Windows.Forms.Button()
        Me.chkTracks = New System.Windows.Forms.CheckBox()
        Me.chkRoutes = New System.Windows.Forms.CheckBox()
        Me.chkWaypoints = New System.Windows.Forms.CheckBox()
        Me.lblComment = New System.Windows.Forms.Label()
        Me.lblAction = New System.Windows.Forms.Label()
        Me.optSkip = New System.Windows.Forms.RadioButton()
        Me.optAdd = New System.Windows.Forms.RadioButton()
        Me.optReplace = New System.Windows.Forms.RadioButton()
        Me.lblNote = New System.Windows.Forms.Label()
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
        'chkTracks
        '
        resources.ApplyResources(Me.chkTracks, "chkTracks")
        Me.chkTracks.Name = "chkTracks"
        '
        'chkRoutes
        '
        resources.ApplyResources(Me.chkRoutes, "chkRoutes")
        Me.chkRoutes.Name = "chkRoutes"
        '
        'chkWaypoints
        '
        resources.ApplyResources(Me.chkWaypoints, "chkWaypoints")
        Me.chkWaypoints.Name = "chkWaypoints"
        '
        'lblComment
        '
        resources.ApplyResources(Me.lblComment, "lblComment")
        Me.lblComment.Name = "lblComment"
        '
        'lblAction
        '
        resources.ApplyResources(Me.lblAction, "lblAction")
        Me.lblAction.Name = "lblAction"
        '
        'optSkip
        '
        resources.ApplyResources(Me.optSkip, "optSkip")
        Me.optSkip.Name = "optSkip"
        '
        'optAdd
        '
        resources.ApplyResources(Me.optAdd, "optAdd")
        Me.optAdd.Checked = True
        Me.optAdd.Name = "optAdd"
        Me.optAdd.TabStop = True
        '
        'optReplace
        '
        resources.ApplyResources(Me.optReplace, "optReplace")
        Me.optReplace.Name = "optReplace"
        '
        'lblNote
        '
        resources.ApplyResources(Me.lblNote, "lblNote")
        Me.lblNote.Name = "lblNote"
        '
        'frmSelectGpxLoad
        '
        resources.ApplyResources(Me, "$this")
        Me.Controls.Add(Me.lblNote)
        Me.Controls.Add(Me.lblAction)
        Me.Controls.Add(Me.optSkip)
        Me.Controls.Add(Me.optAdd)
        Me.Controls.Add(Me.optReplace)
        Me.Controls.Add(Me.lblComment)
        Me.Controls.Add(Me.chkTracks)
        Me.Controls.Add(Me.chkRoutes)
        Me.Controls.Add(Me.chkWaypoints)
        Me.Controls.Add(Me.grpBottom)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.Name = "frmSelectGpxLoad"
        Me.ShowInTaskbar = False
        Me.grpBottom.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents grpBottom As System.Windows.Forms.GroupBox
    Friend WithEvents cmdCancel As System.Windows.Forms.Button
    Friend WithEvents cmdNext As System.Windows.Forms.Button
    Friend WithEvents cmdPrevious As System.Windows.Forms.Button
    Friend WithEvents chkTracks As System.Windows.Forms.CheckBox
    Friend WithEvents chkRoutes As System.Windows.Forms.CheckBox
    Friend WithEvents chkWaypoints As System.Windows.Forms.CheckBox
    Friend WithEvents lblComment As System.Windows.Forms.Label
    Friend WithEvents lblAction As System.Windows.Forms.Label
    Friend WithEvents optSkip As System.Windows.Forms.RadioButton
    Friend WithEvents optAdd As System.Windows.Forms.RadioButton
    Friend WithEvents optReplace As System.Windows.Forms.RadioButton
    Friend WithEvents lblNote As System.Windows.Forms.Label
    Friend WithEvents cmdEnd As System.Windows.Forms.Button
End Class
End Namespace
