Namespace OkMap
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmAttribTrackStatsOld
    Inherits WeifenLuo.WinFormsUI.Docking.DockContent

    'Form sovrascrive il metodo Dispose per pulire l'elenco dei componenti.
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmAttribTrackStatsOld))
        Me.lblTotalDescent = New System.Windows.Forms.Label()
        Me.lblMaximumElevation = New System.Windows.Forms.Label()
        Me.lblOdometer = New System.Windows.Forms.Label()
        Me.lblEndTime = New System.Windows.Forms.Label()
        Me.lblTotalAscent = New System.Windows.Forms.Label()
        Me.lblMinimumElevation = New System.Windows.Forms.Label()
        Me.lblAverageSpeed = New System.Windows.Forms.Label()
        Me.lblTripTime = New System.Windows.Forms.Label()
        Me.lblBeginTime = New System.Windows.Forms.Label()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.lblTrackName = New System.Windows.Forms.Label()
        Me.lblTrackDescription = New System.Windows.Forms.Label()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.lblTrackComment = New System.Windows.Forms.Label()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.lblDescentTime = New System.Windows.Forms.Label()
        Me.lblAscentTime = New System.Windows.Forms.Label()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.lblDescentSpeed = New System.Windows.Forms.Label()
        Me.lblAscentSpeed = New System.Windows.Forms.Label()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.lblParts = New System.Windows.Forms.Label()
        Me.lblPoints = New System.Windows.Forms.Label()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.cmdCopyToClipboard = New System.Windows.Forms.Button()
        Me.lblMovementSpeed = New System.Windows.Forms.Label()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.lblStopTime = New System.Windows.Forms.Label()
        Me.lblMovementTime = New System.Windows.Forms.Label()
        Me.Label22 = New System.Windows.Forms.Label()
        Me.Label23 = New System.Windows.Forms.Label()
        Me.grpBottom = New System.Windows.Forms.GroupBox()
        Me.cmdClose = New System.Windows.Forms.Button()
        Me.btnGraphs = New System.Windows.Forms.Button()
        Me.grpBottom.SuspendLayout()
        Me.SuspendLayout()
        '
        'lblTotalDescent
        '
        resources.ApplyResources(Me.lblTotalDescent, "lblTotalDescent")
        Me.lblTotalDescent.Name = "lblTotalDescent"
        '
        'lblMaximumElevation
        '
        resources.ApplyResources(Me.lblMaximumElevation, "lblMaximumElevation")
        Me.lblMaximumElevation.Name = "lblMaximumElevation"
        '
        'lblOdometer
        '
        resources.ApplyResources(Me.lblOdometer, "lblOdometer")
        Me.lblOdometer.Name = "lblOdometer"
        '
        'lblEndTime
        '
        resources.ApplyResources(Me.lblEndTime, "lblEndTime")
        Me.lblEndTime.Name = "lblEndTime"
        '
        'lblTotalAscent
        '
        resources.ApplyResources(Me.lblTotalAscent, "lblTotalAscent")
        Me.lblTotalAscent.Name = "lblTotalAscent"
        '
        'lblMinimumElevation
        '
        resources.ApplyResources(Me.lblMinimumElevation, "lblMinimumElevation")
        Me.lblMinimumElevation.Name = "lblMinimumElevation"
        '
        'lblAverageSpeed
        '
        resources.ApplyResources(Me.lblAverageSpeed, "lblAverageSpeed")
        Me.lblAverageSpeed.Name = "lblAverageSpeed"
        '
        'lblTripTime
        '
        resources.ApplyResources(Me.lblTripTime, "lblTripTime")
        Me.lblTripTime.Name = "lblTripTime"
        '
        'lblBeginTime
        '
        resources.ApplyResources(Me.lblBeginTime, "lblBeginTime")
        Me.lblBeginTime.Name = "lblBeginTime"
        '
        'Label11
        '
        resources.ApplyResources(Me.Label11, "Label11")
        Me.Label11.Name = "Label11"
        '
        'Label8
        '
        resources.ApplyResources(Me.Label8, "Label8")
        Me.Label8.Name = "Label8"
        '
        'Label7
        '
        resources.ApplyResources(Me.Label7, "Label7")
        Me.Label7.Name = "Label7"
        '
        'Label6
        '
        resources.ApplyResources(Me.Label6, "Label6")
        Me.Label6.Name = "Label6"
        '
        'Label5
        '
        resources.ApplyResources(Me.Label5, "Label5")
        Me.Label5.Name = "Label5"
        '
        'Label4
        '
        resources.ApplyResources(Me.Label4, "Label4")
        Me.Label4.Name = "Label4"
        '
        'Label3
        '
        resources.ApplyResources(Me.Label3, "Label3")
        Me.Label3.Name = "Label3"
        '
        'Label2
        '
        resources.ApplyResources(Me.Label2, "Label2")
        Me.Label2.Name = "Label2"
        '
        'Label1
        '
        resources.ApplyResources(Me.Label1, "Label1")
        Me.Label1.Name = "Label1"
        '
        'Label9
        '
        resources.ApplyResources(Me.Label9, "Label9")
        Me.Label9.Name = "Label9"
        '
        'lblTrackName
        '
        resources.ApplyResources(Me.lblTrackName, "lblTrackName")
        Me.lblTrackName.Name = "lblTrackName"
        '
        'lblTrackDescription
        '
        resources.ApplyResources(Me.lblTrackDescription, "lblTrackDescription")
        Me.lblTrackDescription.Name = "lblTrackDescription"
        '
        'Label12
        '
        resources.ApplyResources(Me.Label12, "Label12")
        Me.Label12.Name = "Label12"
        '
        'lblTrackComment
        '
        resources.ApplyResources(Me.lblTrackComment, "lblTrackComment")
        Me.lblTrackComment.Name = "lblTrackComment"
        '
        'Label13
        '
        resources.ApplyResources(Me.Label13, "Label13")
        Me.Label13.Name = "Label13"
        '
        'lblDescentTime
        '
        resources.ApplyResources(Me.lblDescentTime, "lblDescentTime")
        Me.lblDescentTime.Name = "lblDescentTime"
        '
        'lblAscentTime
        '
        resources.ApplyResources(Me.lblAscentTime, "lblAscentTime")
        Me.lblAscentTime.Name = "lblAscentTime"
        '
        'Label15
        '
        resources.ApplyResources(Me.Label15, "Label15")
        Me.Label15.Name = "Label15"
        '
        'Label16
        '
        resources.ApplyResources(Me.Label16, "Label16")
        Me.Label16.Name = "Label16"
        '
        'lblDescentSpeed
        '
        resources.ApplyResources(Me.lblDescentSpeed, "lblDescentSpeed")
        Me.lblDescentSpeed.Name = "lblDescentSpeed"
        '
        'lblAscentSpeed
        '
        resources.ApplyResources(Me.lblAscentSpeed, "lblAscentSpeed")
        Me.lblAscentSpeed.Name = "lblAscentSpeed"
        '
        'Label19
        '
        resources.ApplyResources(Me.Label19, "Label19")
        Me.Label19.Name = "Label19"
        '
        'Label20
        '
        resources.ApplyResources(Me.Label20, "Label20")
        Me.Label20.Name = "Label20"
        '
        'Label10
        '
        resources.ApplyResources(Me.Label10, "Label10")
        Me.Label10.Name = "Label10"
        '
        'lblParts
        '
        resources.ApplyResources(Me.lblParts, "lblParts")
        Me.lblParts.Name = "lblParts"
        '
        'lblPoints
        '
        resources.ApplyResources(Me.lblPoints, "lblPoints")
        Me.lblPoints.Name = "lblPoints"
        '
        'Label18
        '
        resources.ApplyResources(Me.Label18, "Label18")
        Me.Label18.Name = "Label18"
        '
        'cmdCopyToClipboard
        '
        resources.ApplyResources(Me.cmdCopyToClipboard, "cmdCopyToClipboard")
        Me.cmdCopyToClipboard.BackColor = System.Drawing.SystemColors.Control
        Me.cmdCopyToClipboard.Name = "cmdCopyToClipboard"
        Me.cmdCopyToClipboard.UseVisualStyleBackColor = True
        '
        'lblMovementSpeed
        '
        resources.ApplyResources(Me.lblMovementSpeed, "lblMovementSpeed")
        Me.lblMovementSpeed.Name = "lblMovementSpeed"
        '
        'Label17
        '
        resources.ApplyResources(Me.Label17, "Label17")
        Me.Label17.Name = "Label17"
        '
        'lblStopTime
        '
        resources.ApplyResources(Me.lblStopTime, "lblStopTime")
        Me.lblStopTime.Name = "lblStopTime"
        '
        'lblMovementTime
        '
        resources.ApplyResources(Me.lblMovementTime, "lblMovementTime")
        Me.lblMovementTime.Name = "lblMovementTime"
        '
        'Label22
        '
        resources.ApplyResources(Me.Label22, "Label22")
        Me.Label22.Name = "Label22"
        '
        'Label23
        '
        resources.ApplyResources(Me.Label23, "Label23")
        Me.Label23.Name = "Label23"
        '
        'grpBottom
        '
        resources.ApplyResources(Me.grpBottom, "grpBottom")
        Me.grpBottom.Controls.Add(Me.cmdClose)
        Me.grpBottom.Controls.Add(Me.btnGraphs)
        Me.grpBottom.Controls.Add(Me.cmdCopyToClipboard)
        Me.grpBottom.Name = "grpBottom"
        Me.grpBottom.TabStop = False
        '
        'cmdClose
        '
        resources.ApplyResources(Me.cmdClose, "cmdClose")
        Me.cmdClose.Name = "cmdClose"
        '
        'btnGraphs
        '
        resources.ApplyResources(Me.btnGraphs, "btnGraphs")
        Me.btnGraphs.BackColor = System.Drawing.SystemColors.Control
        Me.btnGraphs.Name = "btnGraphs"
        Me.btnGraphs.UseVisualStyleBackColor = True
        '
        'frmAttribTrackStatsOld
        '
        resources.ApplyResources(Me, "$this")
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.Controls.Add(Me.grpBottom)
        Me.Controls.Add(Me.lblStopTime)
        Me.Controls.Add(Me.lblMovementTime)
        Me.Controls.Add(Me.Label22)
        Me.Controls.Add(Me.Label23)
        Me.Controls.Add(Me.lblMovementSpeed)
        Me.Controls.Add(Me.Label17)
        Me.Controls.Add(Me.lblPoints)
        Me.Controls.Add(Me.Label18)
        Me.Controls.Add(Me.lblParts)
        Me.Controls.Add(Me.Label10)
        Me.Controls.Add(Me.lblDescentSpeed)
        Me.Controls.Add(Me.lblAscentSpeed)
        Me.Controls.Add(Me.Label19)
        Me.Controls.Add(Me.Label20)
        Me.Controls.Add(Me.lblDescentTime)
        Me.Controls.Add(Me.lblAscentTime)
        Me.Controls.Add(Me.Label15)
        Me.Controls.Add(Me.Label16)
        Me.Controls.Add(Me.lblTrackComment)
        Me.Controls.Add(Me.Label13)
        Me.Controls.Add(Me.lblTrackDescription)
        Me.Controls.Add(Me.Label12)
        Me.Controls.Add(Me.lblTrackName)
        Me.Controls.Add(Me.Label9)
        Me.Controls.Add(Me.lblTotalDescent)
        Me.Controls.Add(Me.lblMaximumElevation)
        Me.Controls.Add(Me.lblOdometer)
        Me.Controls.Add(Me.lblEndTime)
        Me.Controls.Add(Me.lblTotalAscent)
        Me.Controls.Add(Me.lblMinimumElevation)
        Me.Controls.Add(Me.lblAverageSpeed)
        Me.Controls.Add(Me.lblTripTime)
        Me.Controls.Add(Me.lblBeginTime)
        Me.Controls.Add(Me.Label11)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label1)
        Me.DoubleBuffered = True
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.Name = "frmAttribTrackStatsOld"
        Me.ShowInTaskbar = False
        Me.SizeGripStyle = System.Windows.Forms.SizeGripStyle.Hide
        Me.grpBottom.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents lblTotalDescent As System.Windows.Forms.Label
    Friend WithEvents lblMaximumElevation As System.Windows.Forms.Label
    Friend WithEvents lblOdometer As System.Windows.Forms.Label
    Friend WithEvents lblEndTime As System.Windows.Forms.Label
    Friend WithEvents lblTotalAscent As System.Windows.Forms.Label
    Friend WithEvents lblMinimumElevation As System.Windows.Forms.Label
    Friend WithEvents lblAverageSpeed As System.Windows.Forms.Label
    Friend WithEvents lblTripTime As System.Windows.Forms.Label
    Friend WithEvents lblBeginTime As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents lblTrackName As System.Windows.Forms.Label
    Friend WithEvents lblTrackDescription As System.Windows.Forms.Label
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents lblTrackComment As System.Windows.Forms.Label
    Friend WithEvents lblDescentTime As System.Windows.Forms.Label
    Friend WithEvents lblAscentTime As System.Windows.Forms.Label
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents lblDescentSpeed As System.Windows.Forms.Label
    Friend WithEvents lblAscentSpeed As System.Windows.Forms.Label
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents Label20 As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents lblParts As System.Windows.Forms.Label
    Friend WithEvents lblPoints As System.Windows.Forms.Label
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents cmdCopyToClipboard As System.Windows.Forms.Button
    Friend WithEvents lblMovementSpeed As System.Windows.Forms.Label
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents lblStopTime As System.Windows.Forms.Label
    Friend WithEvents lblMovementTime As System.Windows.Forms.Label
    Friend WithEvents Label22 As System.Windows.Forms.Label
    Friend WithEvents Label23 As System.Windows.Forms.Label
    Friend WithEvents grpBottom As System.Windows.Forms.GroupBox
    Friend WithEvents btnGraphs As System.Windows.Forms.Button
    Friend WithEvents cmdClose As System.Windows.Forms.Button
    Friend WithEvents Label13 As System.Windows.Forms.Label
End Class
End Namespace
