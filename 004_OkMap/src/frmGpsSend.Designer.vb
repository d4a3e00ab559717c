Partial Class frmGpsSend
    Inherits WeifenLuo.WinFormsUI.Docking.DockContent

    'Form esegue l'override del metodo Dispose per pulire l'elenco dei componenti.
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Richiesto da Progettazione Windows Form
    Private components As System.ComponentModel.IContainer

    Friend WithEvents grpBottom As System.Windows.Forms.GroupBox
    Friend WithEvents lblComment As System.Windows.Forms.Label
    Friend WithEvents chkWaypoints As System.Windows.Forms.CheckBox
    Friend WithEvents chkRoutes As System.Windows.Forms.CheckBox
    Friend WithEvents chkTracks As System.Windows.Forms.CheckBox
    Friend WithEvents cmdSend As System.Windows.Forms.Button
    Friend WithEvents cmdClose As System.Windows.Forms.Button
    Friend WithEvents lblAction As System.Windows.Forms.Label
    Friend WithEvents optSelected As System.Windows.Forms.RadioButton
    Friend WithEvents lblTransf As System.Windows.Forms.Label
    Friend WithEvents lblAdvise As System.Windows.Forms.Label
    Friend WithEvents optAll As System.Windows.Forms.RadioButton
    'NOTA: la procedura che segue è richiesta da Progettazione Windows Form
    'Può essere modificata in Progettazione Windows Form.  
    'Non modificarla nell'editor del codice.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmGpsSend))
        Me.grpBottom = New System.Windows.Forms.GroupBox()
        Me.lblTransf = New System.Windows.Forms.Label()
        Me.cmdClose = New System.Windows.Forms.Button()
        Me.cmdSend = New System.Windows.Forms.Button()
        Me.chkWaypoints = New System.Windows.Forms.CheckBox()
        Me.lblComment = New System.Windows.Forms.Label()
        Me.chkRoutes = New System.Windows.Forms.CheckBox()
        Me.chkTracks = New System.Windows.Forms.CheckBox()
        Me.lblAction = New System.Windows.Forms.Label()
        Me.optSelected = New System.Windows.Forms.RadioButton()
        Me.optAll = New System.Windows.Forms.RadioButton()
        Me.lblAdvise = New System.Windows.Forms.Label()
        Me.grpBottom.SuspendLayout()
        Me.SuspendLayout()
        '
        'grpBottom
        '
        resources.ApplyResources(Me.grpBottom, "grpBottom")
        Me.grpBottom.Controls.Add(Me.lblTransf)
        Me.grpBottom.Controls.Add(Me.cmdClose)
        Me.grpBottom.Controls.Add(Me.cmdSend)
        Me.grpBottom.Name = "grpBottom"
        Me.grpBottom.TabStop = False
        '
        'lblTransf
        '
        resources.ApplyResources(Me.lblTransf, "lblTransf")
        Me.lblTransf.Name = "lblTransf"
        '
        'cmdClose
        '
        resources.ApplyResources(Me.cmdClose, "cmdClose")
        Me.cmdClose.Name = "cmdClose"
        '
        'cmdSend
        '
        resources.ApplyResources(Me.cmdSend, "cmdSend")
        Me.cmdSend.Name = "cmdSend"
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
        'chkRoutes
        '
        resources.ApplyResources(Me.chkRoutes, "chkRoutes")
        Me.chkRoutes.Name = "chkRoutes"
        '
        'chkTracks
        '
        resources.ApplyResources(Me.chkTracks, "chkTracks")
        Me.chkTracks.Name = "chkTracks"
        '
        'lblAction
        '
        resources.ApplyResources(Me.lblAction, "lblAction")
        Me.lblAction.Name = "lblAction"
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
        'lblAdvise
        '
        resources.ApplyResources(Me.lblAdvise, "lblAdvise")
        Me.lblAdvise.ForeColor = System.Drawing.Color.Red
        Me.lblAdvise.Name = "lblAdvise"
        '
        'frmGpsSend
        '
        resources.ApplyResources(Me, "$this")
        Me.Controls.Add(Me.lblAdvise)
        Me.Controls.Add(Me.optSelected)
        Me.Controls.Add(Me.optAll)
        Me.Controls.Add(Me.lblAction)
        Me.Controls.Add(Me.chkTracks)
        Me.Controls.Add(Me.chkRoutes)
        Me.Controls.Add(Me.lblComment)
        Me.Controls.Add(Me.chkWaypoints)
        Me.Controls.Add(Me.grpBottom)
        Me.MaximizeBox = False
        Me.Name = "frmGpsSend"
        Me.ShowInTaskbar = False
        Me.grpBottom.ResumeLayout(False)
        Me.grpBottom.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
