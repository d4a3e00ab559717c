Partial Class frmMapUtConvertGpxToVect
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmMapUtConvertGpxToVect))
        Me.grpBottom = New System.Windows.Forms.GroupBox()
        Me.cmdCancel = New System.Windows.Forms.Button()
        Me.proStatus = New System.Windows.Forms.ProgressBar()
        Me.cmdClose = New System.Windows.Forms.Button()
        Me.cmdConvert = New System.Windows.Forms.Button()
        Me.chkWaypoints = New System.Windows.Forms.CheckBox()
        Me.lblComment = New System.Windows.Forms.Label()
        Me.chkRoutes = New System.Windows.Forms.CheckBox()
        Me.chkTracks = New System.Windows.Forms.CheckBox()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.optName = New System.Windows.Forms.RadioButton()
        Me.optDesc = New System.Windows.Forms.RadioButton()
        Me.optCmt = New System.Windows.Forms.RadioButton()
        Me.lblLabelToUse = New System.Windows.Forms.Label()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.optSelected = New System.Windows.Forms.RadioButton()
        Me.optAll = New System.Windows.Forms.RadioButton()
        Me.lblAction = New System.Windows.Forms.Label()
        Me.lblThemes = New System.Windows.Forms.Label()
        Me.txtThmWpt = New System.Windows.Forms.TextBox()
        Me.txtThmRte = New System.Windows.Forms.TextBox()
        Me.txtThmTrk = New System.Windows.Forms.TextBox()
        Me.Panel3 = New System.Windows.Forms.Panel()
        Me.optFileSelected = New System.Windows.Forms.RadioButton()
        Me.optFileAll = New System.Windows.Forms.RadioButton()
        Me.lblFileAction = New System.Windows.Forms.Label()
        Me.Panel4 = New System.Windows.Forms.Panel()
        Me.optPolygons = New System.Windows.Forms.RadioButton()
        Me.optPolylines = New System.Windows.Forms.RadioButton()
        Me.lblAction2 = New System.Windows.Forms.Label()
        Me.Panel5 = New System.Windows.Forms.Panel()
        Me.optPies = New System.Windows.Forms.RadioButton()
        Me.optPoints = New System.Windows.Forms.RadioButton()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.grpBottom.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.Panel3.SuspendLayout()
        Me.Panel4.SuspendLayout()
        Me.Panel5.SuspendLayout()
        Me.SuspendLayout()
        '
        'grpBottom
        '
        resources.ApplyResources(Me.grpBottom, "grpBottom")
        Me.grpBottom.Controls.Add(Me.cmdCancel)
        Me.grpBottom.Controls.Add(Me.proStatus)
        Me.grpBottom.Controls.Add(Me.cmdClose)
        Me.grpBottom.Controls.Add(Me.cmdConvert)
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
        'cmdConvert
        '
        resources.ApplyResources(Me.cmdConvert, "cmdConvert")
        Me.cmdConvert.Name = "cmdConvert"
        '
        'chkWaypoints
        '
        resources.ApplyResources(Me.chkWaypoints, "chkWaypoints")
        Me.chkWaypoints.Checked = True
        Me.chkWaypoints.CheckState = System.Windows.Forms.CheckState.Checked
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
        Me.chkRoutes.Checked = True
        Me.chkRoutes.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkRoutes.Name = "chkRoutes"
        '
        'chkTracks
        '
        resources.ApplyResources(Me.chkTracks, "chkTracks")
        Me.chkTracks.Checked = True
        Me.chkTracks.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkTracks.Name = "chkTracks"
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.optName)
        Me.Panel1.Controls.Add(Me.optDesc)
        Me.Panel1.Controls.Add(Me.optCmt)
        Me.Panel1.Controls.Add(Me.lblLabelToUse)
        resources.ApplyResources(Me.Panel1, "Panel1")
        Me.Panel1.Name = "Panel1"
        '
        'optName
        '
        resources.ApplyResources(Me.optName, "optName")
        Me.optName.Name = "optName"
        '
        'optDesc
        '
        resources.ApplyResources(Me.optDesc, "optDesc")
        Me.optDesc.Checked = True
        Me.optDesc.Name = "optDesc"
        Me.optDesc.TabStop = True
        '
        'optCmt
        '
        resources.ApplyResources(Me.optCmt, "optCmt")
        Me.optCmt.Name = "optCmt"
        '
        'lblLabelToUse
        '
        resources.ApplyResources(Me.lblLabelToUse, "lblLabelToUse")
        Me.lblLabelToUse.Name = "lblLabelToUse"
        '
        'Panel2
        '
        Me.Panel2.Controls.Add(Me.optSelected)
        Me.Panel2.Controls.Add(Me.optAll)
        Me.Panel2.Controls.Add(Me.lblAction)
        resources.ApplyResources(Me.Panel2, "Panel2")
        Me.Panel2.Name = "Panel2"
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
        'lblThemes
        '
        resources.ApplyResources(Me.lblThemes, "lblThemes")
        Me.lblThemes.Name = "lblThemes"
        '
        'txtThmWpt
        '
        resources.ApplyResources(Me.txtThmWpt, "txtThmWpt")
        Me.txtThmWpt.Name = "txtThmWpt"
        '
        'txtThmRte
        '
        resources.ApplyResources(Me.txtThmRte, "txtThmRte")
        Me.txtThmRte.Name = "txtThmRte"
        '
        'txtThmTrk
        '
        resources.ApplyResources(Me.txtThmTrk, "txtThmTrk")
        Me.txtThmTrk.Name = "txtThmTrk"
        '
        'Panel3
        '
        Me.Panel3.Controls.Add(Me.optFileSelected)
        Me.Panel3.Controls.Add(Me.optFileAll)
        Me.Panel3.Controls.Add(Me.lblFileAction)
        resources.ApplyResources(Me.Panel3, "Panel3")
        Me.Panel3.Name = "Panel3"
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
        'Panel4
        '
        Me.Panel4.Controls.Add(Me.optPolygons)
        Me.Panel4.Controls.Add(Me.optPolylines)
        Me.Panel4.Controls.Add(Me.lblAction2)
        resources.ApplyResources(Me.Panel4, "Panel4")
        Me.Panel4.Name = "Panel4"
        '
        'optPolygons
        '
        resources.ApplyResources(Me.optPolygons, "optPolygons")
        Me.optPolygons.Name = "optPolygons"
        '
        'optPolylines
        '
        resources.ApplyResources(Me.optPolylines, "optPolylines")
        Me.optPolylines.Checked = True
        Me.optPolylines.Name = "optPolylines"
        Me.optPolylines.TabStop = True
        '
        'lblAction2
        '
        resources.ApplyResources(Me.lblAction2, "lblAction2")
        Me.lblAction2.Name = "lblAction2"
        '
        'Panel5
        '
        Me.Panel5.Controls.Add(Me.optPies)
        Me.Panel5.Controls.Add(Me.optPoints)
        Me.Panel5.Controls.Add(Me.Label1)
        resources.ApplyResources(Me.Panel5, "Panel5")
        Me.Panel5.Name = "Panel5"
        '
        'optPies
        '
        resources.ApplyResources(Me.optPies, "optPies")
        Me.optPies.Name = "optPies"
        '
        'optPoints
        '
        resources.ApplyResources(Me.optPoints, "optPoints")
        Me.optPoints.Checked = True
        Me.optPoints.Name = "optPoints"
        Me.optPoints.TabStop = True
        '
        'Label1
        '
        resources.ApplyResources(Me.Label1, "Label1")
        Me.Label1.Name = "Label1"
        '
        'frmMapUtConvertGpxToVect
        '
        resources.ApplyResources(Me, "$this")
        Me.Controls.Add(Me.Panel5)
        Me.Controls.Add(Me.Panel4)
        Me.Controls.Add(Me.Panel3)
        Me.Controls.Add(Me.txtThmTrk)
        Me.Controls.Add(Me.txtThmRte)
        Me.Controls.Add(Me.txtThmWpt)
        Me.Controls.Add(Me.lblThemes)
        Me.Controls.Add(Me.Panel2)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.chkTracks)
        Me.Controls.Add(Me.chkRoutes)
        Me.Controls.Add(Me.lblComment)
        Me.Controls.Add(Me.chkWaypoints)
        Me.Controls.Add(Me.grpBottom)
        Me.MaximizeBox = False
        Me.Name = "frmMapUtConvertGpxToVect"
        Me.ShowInTaskbar = False
        Me.grpBottom.ResumeLayout(False)
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.Panel2.ResumeLayout(False)
        Me.Panel2.PerformLayout()
        Me.Panel3.ResumeLayout(False)
        Me.Panel3.PerformLayout()
        Me.Panel4.ResumeLayout(False)
        Me.Panel4.PerformLayout()
        Me.Panel5.ResumeLayout(False)
        Me.Panel5.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents grpBottom As System.Windows.Forms.GroupBox
    Friend WithEvents lblComment As System.Windows.Forms.Label
    Friend WithEvents chkWaypoints As System.Windows.Forms.CheckBox
    Friend WithEvents chkRoutes As System.Windows.Forms.CheckBox
    Friend WithEvents chkTracks As System.Windows.Forms.CheckBox
    Friend WithEvents cmdConvert As System.Windows.Forms.Button
    Friend WithEvents cmdClose As System.Windows.Forms.Button
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents optName As System.Windows.Forms.RadioButton
    Friend WithEvents optDesc As System.Windows.Forms.RadioButton
    Friend WithEvents optCmt As System.Windows.Forms.RadioButton
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents optSelected As System.Windows.Forms.RadioButton
    Friend WithEvents optAll As System.Windows.Forms.RadioButton
    Friend WithEvents lblAction As System.Windows.Forms.Label
    Friend WithEvents lblThemes As System.Windows.Forms.Label
    Friend WithEvents txtThmWpt As System.Windows.Forms.TextBox
    Friend WithEvents txtThmRte As System.Windows.Forms.TextBox
    Friend WithEvents txtThmTrk As System.Windows.Forms.TextBox
    Friend WithEvents proStatus As System.Windows.Forms.ProgressBar
    Friend WithEvents cmdCancel As System.Windows.Forms.Button
    Friend WithEvents Panel3 As System.Windows.Forms.Panel
    Friend WithEvents optFileSelected As System.Windows.Forms.RadioButton
    Friend WithEvents optFileAll As System.Windows.Forms.RadioButton
    Friend WithEvents lblFileAction As System.Windows.Forms.Label
    Friend WithEvents Panel4 As System.Windows.Forms.Panel
    Friend WithEvents optPolygons As System.Windows.Forms.RadioButton
    Friend WithEvents optPolylines As System.Windows.Forms.RadioButton
    Friend WithEvents lblAction2 As System.Windows.Forms.Label
    Friend WithEvents Panel5 As System.Windows.Forms.Panel
    Friend WithEvents optPies As System.Windows.Forms.RadioButton
    Friend WithEvents optPoints As System.Windows.Forms.RadioButton
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents lblLabelToUse As System.Windows.Forms.Label
End Class
