<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class frmNavSimulator
    Inherits WeifenLuo.WinFormsUI.Docking.DockContent

    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    Private components As System.ComponentModel.IContainer

    Friend WithEvents cntCoordinate As Cartography.Coordinate
    Friend WithEvents lblCourse As System.Windows.Forms.Label
    Friend WithEvents txtCourse As System.Windows.Forms.TextBox
    Friend WithEvents lblSpeed As System.Windows.Forms.Label
    Friend WithEvents txtSpeed As System.Windows.Forms.TextBox
    Friend WithEvents lblSpeedUM As System.Windows.Forms.Label
    Friend WithEvents cmdStart As System.Windows.Forms.Button
    Friend WithEvents cmdStop As System.Windows.Forms.Button

    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.cntCoordinate = New Cartography.Coordinate()
        Me.lblCourse = New System.Windows.Forms.Label()
        Me.txtCourse = New System.Windows.Forms.TextBox()
        Me.lblSpeed = New System.Windows.Forms.Label()
        Me.txtSpeed = New System.Windows.Forms.TextBox()
        Me.lblSpeedUM = New System.Windows.Forms.Label()
        Me.cmdStart = New System.Windows.Forms.Button()
        Me.cmdStop = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'cntCoordinate
        '
        Me.cntCoordinate.Location = New System.Drawing.Point(8, 8)
        Me.cntCoordinate.Name = "cntCoordinate"
        Me.cntCoordinate.Size = New System.Drawing.Size(420, 190)
        Me.cntCoordinate.TabIndex = 0
        '
        'lblCourse
        '
        Me.lblCourse.Location = New System.Drawing.Point(8, 210)
        Me.lblCourse.Name = "lblCourse"
        Me.lblCourse.Size = New System.Drawing.Size(90, 20)
        Me.lblCourse.Text = "Course (°)"
        '
        'txtCourse
        '
        Me.txtCourse.Location = New System.Drawing.Point(100, 208)
        Me.txtCourse.Name = "txtCourse"
        Me.txtCourse.Size = New System.Drawing.Size(70, 20)
        Me.txtCourse.TabIndex = 1
        Me.txtCourse.Text = "0"
        Me.txtCourse.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblSpeed
        '
        Me.lblSpeed.Location = New System.Drawing.Point(8, 238)
        Me.lblSpeed.Name = "lblSpeed"
        Me.lblSpeed.Size = New System.Drawing.Size(90, 20)
        Me.lblSpeed.Text = "Speed"
        '
        'txtSpeed
        '
        Me.txtSpeed.Location = New System.Drawing.Point(100, 236)
        Me.txtSpeed.Name = "txtSpeed"
        Me.txtSpeed.Size = New System.Drawing.Size(70, 20)
        Me.txtSpeed.TabIndex = 2
        Me.txtSpeed.Text = "0"
        Me.txtSpeed.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblSpeedUM
        '
        Me.lblSpeedUM.Location = New System.Drawing.Point(176, 238)
        Me.lblSpeedUM.Name = "lblSpeedUM"
        Me.lblSpeedUM.Size = New System.Drawing.Size(80, 20)
        '
        'cmdStart
        '
        Me.cmdStart.Location = New System.Drawing.Point(8, 270)
        Me.cmdStart.Name = "cmdStart"
        Me.cmdStart.Size = New System.Drawing.Size(90, 26)
        Me.cmdStart.TabIndex = 3
        Me.cmdStart.Text = "Start"
        '
        'cmdStop
        '
        Me.cmdStop.Enabled = False
        Me.cmdStop.Location = New System.Drawing.Point(104, 270)
        Me.cmdStop.Name = "cmdStop"
        Me.cmdStop.Size = New System.Drawing.Size(90, 26)
        Me.cmdStop.TabIndex = 4
        Me.cmdStop.Text = "Stop"
        '
        'frmNavSimulator
        '
        Me.ClientSize = New System.Drawing.Size(436, 306)
        Me.Controls.Add(Me.cntCoordinate)
        Me.Controls.Add(Me.lblCourse)
        Me.Controls.Add(Me.txtCourse)
        Me.Controls.Add(Me.lblSpeed)
        Me.Controls.Add(Me.txtSpeed)
        Me.Controls.Add(Me.lblSpeedUM)
        Me.Controls.Add(Me.cmdStart)
        Me.Controls.Add(Me.cmdStop)
        Me.MaximizeBox = False
        Me.Name = "frmNavSimulator"
        Me.ShowInTaskbar = False
        Me.Text = "Simulator"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
