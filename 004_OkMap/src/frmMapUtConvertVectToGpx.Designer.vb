Partial Friend Class frmMapUtConvertVectToGpx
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

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    Friend WithEvents grpBottom As GroupBox
    Friend WithEvents lblComment As Label
    Friend WithEvents chkPoints As CheckBox
    Friend WithEvents chkMultipoints As CheckBox
    Friend WithEvents chkPolylines As CheckBox
    Friend WithEvents cmdConvert As Button
    Friend WithEvents cmdClose As Button
    Friend WithEvents Panel2 As Panel
    Friend WithEvents optThemesSelected As RadioButton
    Friend WithEvents optAll As RadioButton
    Friend WithEvents lblAction As Label
    Friend WithEvents optObjectsSelected As RadioButton
    Friend WithEvents Panel1 As Panel
    Friend WithEvents optRoutes As RadioButton
    Friend WithEvents optTracks As RadioButton
    Friend WithEvents lblAction2 As Label
    Friend WithEvents cmdCancel As Button
    Friend WithEvents proStatus As ProgressBar
    Friend WithEvents chkPies As CheckBox
    Friend WithEvents chkPolygons As CheckBox
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmMapUtConvertVectToGpx))
        Me.grpBottom = New System.Windows.Forms.GroupBox()
        Me.proStatus = New System.Windows.Forms.ProgressBar()
        Me.cmdCancel = New System.Windows.Forms.Button()
        Me.cmdClose = New System.Windows.Forms.Button()
        Me.cmdConvert = New System.Windows.Forms.Button()
        Me.chkPoints = New System.Windows.Forms.CheckBox()
        Me.lblComment = New System.Windows.Forms.Label()
        Me.chkMultipoints = New System.Windows.Forms.CheckBox()
        Me.chkPolylines = New System.Windows.Forms.CheckBox()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.optObjectsSelected = New System.Windows.Forms.RadioButton()
        Me.optThemesSelected = New System.Windows.Forms.RadioButton()
        Me.optAll = New System.Windows.Forms.RadioButton()
        Me.lblAction = New System.Windows.Forms.Label()
        Me.chkPolygons = New System.Windows.Forms.CheckBox()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.optRoutes = New System.Windows.Forms.RadioButton()
        Me.optTracks = New System.Windows.Forms.RadioButton()
        Me.lblAction2 = New System.Windows.Forms.Label()
        Me.chkPies = New System.Windows.Forms.CheckBox()
        Me.grpBottom.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'grpBottom
        '
        resources.ApplyResources(Me.grpBottom, "grpBottom")
        Me.grpBottom.Controls.Add(Me.proStatus)
        Me.grpBottom.Controls.Add(Me.cmdCancel)
        Me.grpBottom.Controls.Add(Me.cmdClose)
        Me.grpBottom.Controls.Add(Me.cmdConvert)
        Me.grpBottom.Name = "grpBottom"
        Me.grpBottom.TabStop = False
        '
        'proStatus
        '
        resources.ApplyResources(Me.proStatus, "proStatus")
        Me.proStatus.Name = "proStatus"
        '
        'cmdCancel
        '
        resources.ApplyResources(Me.cmdCancel, "cmdCancel")
        Me.cmdCancel.ForeColor = System.Drawing.Color.Red
        Me.cmdCancel.Name = "cmdCancel"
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
        'chkPoints
        '
        resources.ApplyResources(Me.chkPoints, "chkPoints")
        Me.chkPoints.Checked = True
        Me.chkPoints.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkPoints.Name = "chkPoints"
        '
        'lblComment
        '
        resources.ApplyResources(Me.lblComment, "lblComment")
        Me.lblComment.Name = "lblComment"
        '
        'chkMultipoints
        '
        resources.ApplyResources(Me.chkMultipoints, "chkMultipoints")
        Me.chkMultipoints.Checked = True
        Me.chkMultipoints.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkMultipoints.Name = "chkMultipoints"
        '
        'chkPolylines
        '
        resources.ApplyResources(Me.chkPolylines, "chkPolylines")
        Me.chkPolylines.Checked = True
        Me.chkPolylines.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkPolylines.Name = "chkPolylines"
        '
        'Panel2
        '
        Me.Panel2.Controls.Add(Me.optObjectsSelected)
        Me.Panel2.Controls.Add(Me.optThemesSelected)
        Me.Panel2.Controls.Add(Me.optAll)
        Me.Panel2.Controls.Add(Me.lblAction)
        resources.ApplyResources(Me.Panel2, "Panel2")
        Me.Panel2.Name = "Panel2"
        '
        'optObjectsSelected
        '
        resources.ApplyResources(Me.optObjectsSelected, "optObjectsSelected")
        Me.optObjectsSelected.Name = "optObjectsSelected"
        '
        'optThemesSelected
        '
        resources.ApplyResources(Me.optThemesSelected, "optThemesSelected")
        Me.optThemesSelected.Name = "optThemesSelected"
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
        'chkPolygons
        '
        resources.ApplyResources(Me.chkPolygons, "chkPolygons")
        Me.chkPolygons.Checked = True
        Me.chkPolygons.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkPolygons.Name = "chkPolygons"
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.optRoutes)
        Me.Panel1.Controls.Add(Me.optTracks)
        Me.Panel1.Controls.Add(Me.lblAction2)
        resources.ApplyResources(Me.Panel1, "Panel1")
        Me.Panel1.Name = "Panel1"
        '
        'optRoutes
        '
        resources.ApplyResources(Me.optRoutes, "optRoutes")
        Me.optRoutes.Name = "optRoutes"
        '
        'optTracks
        '
        resources.ApplyResources(Me.optTracks, "optTracks")
        Me.optTracks.Checked = True
        Me.optTracks.Name = "optTracks"
        Me.optTracks.TabStop = True
        '
        'lblAction2
        '
        resources.ApplyResources(Me.lblAction2, "lblAction2")
        Me.lblAction2.Name = "lblAction2"
        '
        'chkPies
        '
        resources.ApplyResources(Me.chkPies, "chkPies")
        Me.chkPies.Checked = True
        Me.chkPies.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkPies.Name = "chkPies"
        '
        'frmMapUtConvertVectToGpx
        '
        resources.ApplyResources(Me, "$this")
        Me.Controls.Add(Me.chkPies)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.chkPolygons)
        Me.Controls.Add(Me.Panel2)
        Me.Controls.Add(Me.chkPolylines)
        Me.Controls.Add(Me.chkMultipoints)
        Me.Controls.Add(Me.lblComment)
        Me.Controls.Add(Me.chkPoints)
        Me.Controls.Add(Me.grpBottom)
        Me.MaximizeBox = False
        Me.Name = "frmMapUtConvertVectToGpx"
        Me.ShowInTaskbar = False
        Me.grpBottom.ResumeLayout(False)
        Me.Panel2.ResumeLayout(False)
        Me.Panel2.PerformLayout()
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
