Partial Class frmMapTrackGen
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmMapTrackGen))
        Me.grpBottom = New System.Windows.Forms.GroupBox()
        Me.cmdComputeTrack = New System.Windows.Forms.Button()
        Me.cmdClose = New System.Windows.Forms.Button()
        Me.txtTrackName = New System.Windows.Forms.TextBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.chkWaypoints = New System.Windows.Forms.CheckBox()
        Me.gpbTrackType = New System.Windows.Forms.GroupBox()
        Me.optGrid = New System.Windows.Forms.RadioButton()
        Me.optLawnMower = New System.Windows.Forms.RadioButton()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.numResolution = New System.Windows.Forms.NumericUpDown()
        Me.numPassSpacing = New System.Windows.Forms.NumericUpDown()
        Me.numAltitudeOffset = New System.Windows.Forms.NumericUpDown()
        Me.chkReturnToStart = New System.Windows.Forms.CheckBox()
        Me.gpbLawnMower = New System.Windows.Forms.GroupBox()
        Me.lblResolutionUM = New System.Windows.Forms.Label()
        Me.lblPassSpacingUM = New System.Windows.Forms.Label()
        Me.gpbGrid = New System.Windows.Forms.GroupBox()
        Me.lblCellHeightUM = New System.Windows.Forms.Label()
        Me.lblCellWidthUM = New System.Windows.Forms.Label()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.numMinimumCellCoveragePercent = New System.Windows.Forms.NumericUpDown()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.numCellHeight = New System.Windows.Forms.NumericUpDown()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.numGridOrientation = New System.Windows.Forms.NumericUpDown()
        Me.numCellWidth = New System.Windows.Forms.NumericUpDown()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.gpbCommon = New System.Windows.Forms.GroupBox()
        Me.txtTrackDesc = New System.Windows.Forms.TextBox()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.lblAltitudeOffsetUM = New System.Windows.Forms.Label()
        Me.grpBottom.SuspendLayout()
        Me.gpbTrackType.SuspendLayout()
        CType(Me.numResolution, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.numPassSpacing, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.numAltitudeOffset, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.gpbLawnMower.SuspendLayout()
        Me.gpbGrid.SuspendLayout()
        CType(Me.numMinimumCellCoveragePercent, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.numCellHeight, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.numGridOrientation, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.numCellWidth, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.gpbCommon.SuspendLayout()
        Me.SuspendLayout()
        '
        'grpBottom
        '
        resources.ApplyResources(Me.grpBottom, "grpBottom")
        Me.grpBottom.Controls.Add(Me.cmdComputeTrack)
        Me.grpBottom.Controls.Add(Me.cmdClose)
        Me.grpBottom.Name = "grpBottom"
        Me.grpBottom.TabStop = False
        '
        'cmdComputeTrack
        '
        resources.ApplyResources(Me.cmdComputeTrack, "cmdComputeTrack")
        Me.cmdComputeTrack.Name = "cmdComputeTrack"
        '
        'cmdClose
        '
        resources.ApplyResources(Me.cmdClose, "cmdClose")
        Me.cmdClose.Name = "cmdClose"
        '
        'txtTrackName
        '
        resources.ApplyResources(Me.txtTrackName, "txtTrackName")
        Me.txtTrackName.Name = "txtTrackName"
        '
        'Label5
        '
        resources.ApplyResources(Me.Label5, "Label5")
        Me.Label5.Name = "Label5"
        '
        'chkWaypoints
        '
        resources.ApplyResources(Me.chkWaypoints, "chkWaypoints")
        Me.chkWaypoints.Checked = True
        Me.chkWaypoints.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkWaypoints.Name = "chkWaypoints"
        '
        'gpbTrackType
        '
        Me.gpbTrackType.Controls.Add(Me.optGrid)
        Me.gpbTrackType.Controls.Add(Me.optLawnMower)
        resources.ApplyResources(Me.gpbTrackType, "gpbTrackType")
        Me.gpbTrackType.Name = "gpbTrackType"
        Me.gpbTrackType.TabStop = False
        '
        'optGrid
        '
        resources.ApplyResources(Me.optGrid, "optGrid")
        Me.optGrid.Name = "optGrid"
        Me.optGrid.UseVisualStyleBackColor = True
        '
        'optLawnMower
        '
        resources.ApplyResources(Me.optLawnMower, "optLawnMower")
        Me.optLawnMower.Checked = True
        Me.optLawnMower.Name = "optLawnMower"
        Me.optLawnMower.TabStop = True
        Me.optLawnMower.UseVisualStyleBackColor = True
        '
        'Label6
        '
        resources.ApplyResources(Me.Label6, "Label6")
        Me.Label6.Name = "Label6"
        '
        'Label1
        '
        resources.ApplyResources(Me.Label1, "Label1")
        Me.Label1.Name = "Label1"
        '
        'Label2
        '
        resources.ApplyResources(Me.Label2, "Label2")
        Me.Label2.Name = "Label2"
        '
        'numResolution
        '
        Me.numResolution.DecimalPlaces = 1
        Me.numResolution.Increment = New Decimal(New Integer() {10, 0, 0, 0})
        resources.ApplyResources(Me.numResolution, "numResolution")
        Me.numResolution.Maximum = New Decimal(New Integer() {10000, 0, 0, 0})
        Me.numResolution.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.numResolution.Name = "numResolution"
        Me.numResolution.Value = New Decimal(New Integer() {10, 0, 0, 0})
        '
        'numPassSpacing
        '
        Me.numPassSpacing.DecimalPlaces = 1
        Me.numPassSpacing.Increment = New Decimal(New Integer() {10, 0, 0, 0})
        resources.ApplyResources(Me.numPassSpacing, "numPassSpacing")
        Me.numPassSpacing.Maximum = New Decimal(New Integer() {10000, 0, 0, 0})
        Me.numPassSpacing.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.numPassSpacing.Name = "numPassSpacing"
        Me.numPassSpacing.Value = New Decimal(New Integer() {20, 0, 0, 0})
        '
        'numAltitudeOffset
        '
        Me.numAltitudeOffset.DecimalPlaces = 1
        Me.numAltitudeOffset.Increment = New Decimal(New Integer() {10, 0, 0, 0})
        resources.ApplyResources(Me.numAltitudeOffset, "numAltitudeOffset")
        Me.numAltitudeOffset.Maximum = New Decimal(New Integer() {10000, 0, 0, 0})
        Me.numAltitudeOffset.Name = "numAltitudeOffset"
        '
        'chkReturnToStart
        '
        resources.ApplyResources(Me.chkReturnToStart, "chkReturnToStart")
        Me.chkReturnToStart.Name = "chkReturnToStart"
        Me.chkReturnToStart.UseVisualStyleBackColor = True
        '
        'gpbLawnMower
        '
        Me.gpbLawnMower.Controls.Add(Me.lblResolutionUM)
        Me.gpbLawnMower.Controls.Add(Me.lblPassSpacingUM)
        Me.gpbLawnMower.Controls.Add(Me.Label1)
        Me.gpbLawnMower.Controls.Add(Me.chkReturnToStart)
        Me.gpbLawnMower.Controls.Add(Me.Label6)
        Me.gpbLawnMower.Controls.Add(Me.numResolution)
        Me.gpbLawnMower.Controls.Add(Me.numPassSpacing)
        resources.ApplyResources(Me.gpbLawnMower, "gpbLawnMower")
        Me.gpbLawnMower.Name = "gpbLawnMower"
        Me.gpbLawnMower.TabStop = False
        '
        'lblResolutionUM
        '
        resources.ApplyResources(Me.lblResolutionUM, "lblResolutionUM")
        Me.lblResolutionUM.Name = "lblResolutionUM"
        '
        'lblPassSpacingUM
        '
        resources.ApplyResources(Me.lblPassSpacingUM, "lblPassSpacingUM")
        Me.lblPassSpacingUM.Name = "lblPassSpacingUM"
        '
        'gpbGrid
        '
        Me.gpbGrid.Controls.Add(Me.lblCellHeightUM)
        Me.gpbGrid.Controls.Add(Me.lblCellWidthUM)
        Me.gpbGrid.Controls.Add(Me.Label12)
        Me.gpbGrid.Controls.Add(Me.numMinimumCellCoveragePercent)
        Me.gpbGrid.Controls.Add(Me.Label11)
        Me.gpbGrid.Controls.Add(Me.numCellHeight)
        Me.gpbGrid.Controls.Add(Me.Label4)
        Me.gpbGrid.Controls.Add(Me.Label8)
        Me.gpbGrid.Controls.Add(Me.Label9)
        Me.gpbGrid.Controls.Add(Me.numGridOrientation)
        Me.gpbGrid.Controls.Add(Me.numCellWidth)
        Me.gpbGrid.Controls.Add(Me.Label10)
        Me.gpbGrid.Controls.Add(Me.chkWaypoints)
        resources.ApplyResources(Me.gpbGrid, "gpbGrid")
        Me.gpbGrid.Name = "gpbGrid"
        Me.gpbGrid.TabStop = False
        '
        'lblCellHeightUM
        '
        resources.ApplyResources(Me.lblCellHeightUM, "lblCellHeightUM")
        Me.lblCellHeightUM.Name = "lblCellHeightUM"
        '
        'lblCellWidthUM
        '
        resources.ApplyResources(Me.lblCellWidthUM, "lblCellWidthUM")
        Me.lblCellWidthUM.Name = "lblCellWidthUM"
        '
        'Label12
        '
        resources.ApplyResources(Me.Label12, "Label12")
        Me.Label12.Name = "Label12"
        '
        'numMinimumCellCoveragePercent
        '
        Me.numMinimumCellCoveragePercent.DecimalPlaces = 1
        Me.numMinimumCellCoveragePercent.Increment = New Decimal(New Integer() {5, 0, 0, 0})
        resources.ApplyResources(Me.numMinimumCellCoveragePercent, "numMinimumCellCoveragePercent")
        Me.numMinimumCellCoveragePercent.Name = "numMinimumCellCoveragePercent"
        '
        'Label11
        '
        resources.ApplyResources(Me.Label11, "Label11")
        Me.Label11.Name = "Label11"
        '
        'numCellHeight
        '
        Me.numCellHeight.DecimalPlaces = 1
        Me.numCellHeight.Increment = New Decimal(New Integer() {10, 0, 0, 0})
        resources.ApplyResources(Me.numCellHeight, "numCellHeight")
        Me.numCellHeight.Maximum = New Decimal(New Integer() {10000, 0, 0, 0})
        Me.numCellHeight.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.numCellHeight.Name = "numCellHeight"
        Me.numCellHeight.Value = New Decimal(New Integer() {100, 0, 0, 0})
        '
        'Label4
        '
        resources.ApplyResources(Me.Label4, "Label4")
        Me.Label4.Name = "Label4"
        '
        'Label8
        '
        resources.ApplyResources(Me.Label8, "Label8")
        Me.Label8.Name = "Label8"
        '
        'Label9
        '
        resources.ApplyResources(Me.Label9, "Label9")
        Me.Label9.Name = "Label9"
        '
        'numGridOrientation
        '
        Me.numGridOrientation.DecimalPlaces = 1
        resources.ApplyResources(Me.numGridOrientation, "numGridOrientation")
        Me.numGridOrientation.Maximum = New Decimal(New Integer() {180, 0, 0, 0})
        Me.numGridOrientation.Minimum = New Decimal(New Integer() {180, 0, 0, -2147483648})
        Me.numGridOrientation.Name = "numGridOrientation"
        '
        'numCellWidth
        '
        Me.numCellWidth.DecimalPlaces = 1
        Me.numCellWidth.Increment = New Decimal(New Integer() {10, 0, 0, 0})
        resources.ApplyResources(Me.numCellWidth, "numCellWidth")
        Me.numCellWidth.Maximum = New Decimal(New Integer() {10000, 0, 0, 0})
        Me.numCellWidth.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.numCellWidth.Name = "numCellWidth"
        Me.numCellWidth.Value = New Decimal(New Integer() {100, 0, 0, 0})
        '
        'Label10
        '
        resources.ApplyResources(Me.Label10, "Label10")
        Me.Label10.Name = "Label10"
        '
        'gpbCommon
        '
        resources.ApplyResources(Me.gpbCommon, "gpbCommon")
        Me.gpbCommon.Controls.Add(Me.txtTrackDesc)
        Me.gpbCommon.Controls.Add(Me.Label13)
        Me.gpbCommon.Controls.Add(Me.lblAltitudeOffsetUM)
        Me.gpbCommon.Controls.Add(Me.Label5)
        Me.gpbCommon.Controls.Add(Me.numAltitudeOffset)
        Me.gpbCommon.Controls.Add(Me.Label2)
        Me.gpbCommon.Controls.Add(Me.txtTrackName)
        Me.gpbCommon.Name = "gpbCommon"
        Me.gpbCommon.TabStop = False
        '
        'txtTrackDesc
        '
        resources.ApplyResources(Me.txtTrackDesc, "txtTrackDesc")
        Me.txtTrackDesc.Name = "txtTrackDesc"
        '
        'Label13
        '
        resources.ApplyResources(Me.Label13, "Label13")
        Me.Label13.Name = "Label13"
        '
        'lblAltitudeOffsetUM
        '
        resources.ApplyResources(Me.lblAltitudeOffsetUM, "lblAltitudeOffsetUM")
        Me.lblAltitudeOffsetUM.Name = "lblAltitudeOffsetUM"
        '
        'frmMapTrackGen
        '
        resources.ApplyResources(Me, "$this")
        Me.Controls.Add(Me.gpbCommon)
        Me.Controls.Add(Me.gpbGrid)
        Me.Controls.Add(Me.gpbLawnMower)
        Me.Controls.Add(Me.gpbTrackType)
        Me.Controls.Add(Me.grpBottom)
        Me.MaximizeBox = False
        Me.Name = "frmMapTrackGen"
        Me.ShowInTaskbar = False
        Me.grpBottom.ResumeLayout(False)
        Me.gpbTrackType.ResumeLayout(False)
        Me.gpbTrackType.PerformLayout()
        CType(Me.numResolution, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.numPassSpacing, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.numAltitudeOffset, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gpbLawnMower.ResumeLayout(False)
        Me.gpbLawnMower.PerformLayout()
        Me.gpbGrid.ResumeLayout(False)
        Me.gpbGrid.PerformLayout()
        CType(Me.numMinimumCellCoveragePercent, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.numCellHeight, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.numGridOrientation, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.numCellWidth, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gpbCommon.ResumeLayout(False)
        Me.gpbCommon.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents grpBottom As System.Windows.Forms.GroupBox
    Friend WithEvents cmdClose As System.Windows.Forms.Button
    Friend WithEvents cmdComputeTrack As System.Windows.Forms.Button
    Friend WithEvents txtTrackName As System.Windows.Forms.TextBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents chkWaypoints As System.Windows.Forms.CheckBox
    Friend WithEvents gpbTrackType As System.Windows.Forms.GroupBox
    Friend WithEvents optGrid As System.Windows.Forms.RadioButton
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents numResolution As System.Windows.Forms.NumericUpDown
    Friend WithEvents numPassSpacing As System.Windows.Forms.NumericUpDown
    Friend WithEvents numAltitudeOffset As System.Windows.Forms.NumericUpDown
    Friend WithEvents chkReturnToStart As System.Windows.Forms.CheckBox
    Friend WithEvents gpbLawnMower As System.Windows.Forms.GroupBox
    Friend WithEvents gpbGrid As System.Windows.Forms.GroupBox
    Friend WithEvents gpbCommon As System.Windows.Forms.GroupBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents numGridOrientation As System.Windows.Forms.NumericUpDown
    Friend WithEvents numCellWidth As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents numCellHeight As System.Windows.Forms.NumericUpDown
    Friend WithEvents numMinimumCellCoveragePercent As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents lblResolutionUM As System.Windows.Forms.Label
    Friend WithEvents lblPassSpacingUM As System.Windows.Forms.Label
    Friend WithEvents lblCellHeightUM As System.Windows.Forms.Label
    Friend WithEvents lblCellWidthUM As System.Windows.Forms.Label
    Friend WithEvents lblAltitudeOffsetUM As System.Windows.Forms.Label
    Friend WithEvents txtTrackDesc As System.Windows.Forms.TextBox
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents optLawnMower As System.Windows.Forms.RadioButton
End Class
