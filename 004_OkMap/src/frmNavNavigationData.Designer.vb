Partial Class frmNavNavigationData
    Inherits WeifenLuo.WinFormsUI.Docking.DockContent

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Friend WithEvents lblNavAltitudeSea As Label
    Friend WithEvents Label7 As Label
    Friend WithEvents Label6 As Label
    Friend WithEvents Label5 As Label
    Friend WithEvents Label4 As Label
    Friend WithEvents Label2 As Label
    Friend WithEvents lblNavMagneticVariation As Label
    Friend WithEvents lblNavTime As Label
    Friend WithEvents lblNavSpeed As Label
    Friend WithEvents lblNavCourse As Label
    Friend WithEvents lblNavCoordinates As Label
    Friend WithEvents lblPositioningSystemMode As Label
    Friend WithEvents lblGPSStatus As Label
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents lblNavHeadingT As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents lblNavHeadingM As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmNavNavigationData))
        Me.lblNavAltitudeSea = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.lblNavMagneticVariation = New System.Windows.Forms.Label()
        Me.lblNavTime = New System.Windows.Forms.Label()
        Me.lblNavSpeed = New System.Windows.Forms.Label()
        Me.lblNavCourse = New System.Windows.Forms.Label()
        Me.lblNavCoordinates = New System.Windows.Forms.Label()
        Me.lblPositioningSystemMode = New System.Windows.Forms.Label()
        Me.lblGPSStatus = New System.Windows.Forms.Label()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.Label1 = New System.Windows.Forms.Label()
        Me.lblNavHeadingT = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.lblNavHeadingM = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.SuspendLayout()
        '
        'lblNavAltitudeSea
        '
        resources.ApplyResources(Me.lblNavAltitudeSea, "lblNavAltitudeSea")
        Me.lblNavAltitudeSea.BackColor = System.Drawing.SystemColors.Control
        Me.lblNavAltitudeSea.Name = "lblNavAltitudeSea"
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
        'Label2
        '
        resources.ApplyResources(Me.Label2, "Label2")
        Me.Label2.Name = "Label2"
        '
        'lblNavMagneticVariation
        '
        Me.lblNavMagneticVariation.BackColor = System.Drawing.SystemColors.Control
        resources.ApplyResources(Me.lblNavMagneticVariation, "lblNavMagneticVariation")
        Me.lblNavMagneticVariation.Name = "lblNavMagneticVariation"
        '
        'lblNavTime
        '
        resources.ApplyResources(Me.lblNavTime, "lblNavTime")
        Me.lblNavTime.BackColor = System.Drawing.SystemColors.Control
        Me.lblNavTime.Name = "lblNavTime"
        '
        'lblNavSpeed
        '
        resources.ApplyResources(Me.lblNavSpeed, "lblNavSpeed")
        Me.lblNavSpeed.BackColor = System.Drawing.SystemColors.Control
        Me.lblNavSpeed.Name = "lblNavSpeed"
        '
        'lblNavCourse
        '
        resources.ApplyResources(Me.lblNavCourse, "lblNavCourse")
        Me.lblNavCourse.BackColor = System.Drawing.SystemColors.Control
        Me.lblNavCourse.Name = "lblNavCourse"
        '
        'lblNavCoordinates
        '
        resources.ApplyResources(Me.lblNavCoordinates, "lblNavCoordinates")
        Me.lblNavCoordinates.BackColor = System.Drawing.SystemColors.Control
        Me.lblNavCoordinates.Name = "lblNavCoordinates"
        '
        'lblPositioningSystemMode
        '
        resources.ApplyResources(Me.lblPositioningSystemMode, "lblPositioningSystemMode")
        Me.lblPositioningSystemMode.Name = "lblPositioningSystemMode"
        '
        'lblGPSStatus
        '
        resources.ApplyResources(Me.lblGPSStatus, "lblGPSStatus")
        Me.lblGPSStatus.Name = "lblGPSStatus"
        '
        'Label1
        '
        resources.ApplyResources(Me.Label1, "Label1")
        Me.Label1.Name = "Label1"
        '
        'lblNavHeadingT
        '
        resources.ApplyResources(Me.lblNavHeadingT, "lblNavHeadingT")
        Me.lblNavHeadingT.BackColor = System.Drawing.SystemColors.Control
        Me.lblNavHeadingT.Name = "lblNavHeadingT"
        '
        'Label8
        '
        resources.ApplyResources(Me.Label8, "Label8")
        Me.Label8.Name = "Label8"
        '
        'lblNavHeadingM
        '
        resources.ApplyResources(Me.lblNavHeadingM, "lblNavHeadingM")
        Me.lblNavHeadingM.BackColor = System.Drawing.SystemColors.Control
        Me.lblNavHeadingM.Name = "lblNavHeadingM"
        '
        'Label10
        '
        resources.ApplyResources(Me.Label10, "Label10")
        Me.Label10.Name = "Label10"
        '
        'frmNavNavigationData
        '
        resources.ApplyResources(Me, "$this")
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.Controls.Add(Me.Label10)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.lblNavHeadingM)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.lblNavHeadingT)
        Me.Controls.Add(Me.lblNavAltitudeSea)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.lblNavMagneticVariation)
        Me.Controls.Add(Me.lblNavTime)
        Me.Controls.Add(Me.lblNavSpeed)
        Me.Controls.Add(Me.lblNavCourse)
        Me.Controls.Add(Me.lblNavCoordinates)
        Me.Controls.Add(Me.lblPositioningSystemMode)
        Me.Controls.Add(Me.lblGPSStatus)
        Me.DoubleBuffered = True
        Me.MaximizeBox = False
        Me.Name = "frmNavNavigationData"
        Me.ShowInTaskbar = False
        Me.SizeGripStyle = System.Windows.Forms.SizeGripStyle.Hide
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
