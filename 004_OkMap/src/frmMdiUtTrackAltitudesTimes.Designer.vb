<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Friend Class frmMdiUtTrackAltitudesTimes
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmMdiUtTrackAltitudesTimes))
        Me.grpBottom = New System.Windows.Forms.GroupBox()
        Me.cmdOk = New System.Windows.Forms.Button()
        Me.cmdCopyToClipboard = New System.Windows.Forms.Button()
        Me.cmdCompute = New System.Windows.Forms.Button()
        Me.cmdClose = New System.Windows.Forms.Button()
        Me.ColorDialog1 = New System.Windows.Forms.ColorDialog()
        Me.txtInfo = New System.Windows.Forms.TextBox()
        Me.cmdSaveParameters = New System.Windows.Forms.Button()
        Me.cmdRestoreParameters = New System.Windows.Forms.Button()
        Me.cmdDefaultParameters = New System.Windows.Forms.Button()
        Me.cmdTrackLineColorReset = New System.Windows.Forms.Button()
        Me.txtTrackNamePrefix = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.cmdTrackLineColorSelect = New System.Windows.Forms.Button()
        Me.lblTrackLineColor = New System.Windows.Forms.Label()
        Me.gpbMode = New System.Windows.Forms.GroupBox()
        Me.optAdjustTimes = New System.Windows.Forms.RadioButton()
        Me.optAdjustAltitudes = New System.Windows.Forms.RadioButton()
        Me.optComputeTimes = New System.Windows.Forms.RadioButton()
        Me.optComputeAltitudes = New System.Windows.Forms.RadioButton()
        Me.optComputeAltitudesTimes = New System.Windows.Forms.RadioButton()
        Me.gpbActivity = New System.Windows.Forms.GroupBox()
        Me.optCar = New System.Windows.Forms.RadioButton()
        Me.optBike = New System.Windows.Forms.RadioButton()
        Me.optTrekking = New System.Windows.Forms.RadioButton()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.dtpStart = New WinForm.DateTimePickerPlus()
        Me.dtpEnd = New WinForm.DateTimePickerPlus()
        Me.lblFlatWalkSpeedUM = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.numFlatWalkSpeed = New System.Windows.Forms.NumericUpDown()
        Me.lblFlatBikeSpeedUM = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.numFlatBikeSpeed = New System.Windows.Forms.NumericUpDown()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.numAdjustMeters = New System.Windows.Forms.NumericUpDown()
        Me.numAdjustMinutes = New System.Windows.Forms.NumericUpDown()
        Me.chkEnd = New System.Windows.Forms.CheckBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.lblAverageCarSpeedUM = New System.Windows.Forms.Label()
        Me.Label294 = New System.Windows.Forms.Label()
        Me.numAverageCarSpeed = New System.Windows.Forms.NumericUpDown()
        Me.grpBottom.SuspendLayout()
        Me.gpbMode.SuspendLayout()
        Me.gpbActivity.SuspendLayout()
        CType(Me.numFlatWalkSpeed, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.numFlatBikeSpeed, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.numAdjustMeters, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.numAdjustMinutes, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.numAverageCarSpeed, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'grpBottom
        '
        resources.ApplyResources(Me.grpBottom, "grpBottom")
        Me.grpBottom.Controls.Add(Me.cmdOk)
        Me.grpBottom.Controls.Add(Me.cmdCopyToClipboard)
        Me.grpBottom.Controls.Add(Me.cmdCompute)
        Me.grpBottom.Controls.Add(Me.cmdClose)
        Me.grpBottom.Name = "grpBottom"
        Me.grpBottom.TabStop = False
        '
        'cmdOk
        '
        resources.ApplyResources(Me.cmdOk, "cmdOk")
        Me.cmdOk.Name = "cmdOk"
        '
        'cmdCopyToClipboard
        '
        resources.ApplyResources(Me.cmdCopyToClipboard, "cmdCopyToClipboard")
        Me.cmdCopyToClipboard.Name = "cmdCopyToClipboard"
        '
        'cmdCompute
        '
        resources.ApplyResources(Me.cmdCompute, "cmdCompute")
        Me.cmdCompute.Name = "cmdCompute"
        '
        'cmdClose
        '
        resources.ApplyResources(Me.cmdClose, "cmdClose")
        Me.cmdClose.Name = "cmdClose"
        '
        'txtInfo
        '
        resources.ApplyResources(Me.txtInfo, "txtInfo")
        Me.txtInfo.Name = "txtInfo"
        Me.txtInfo.ReadOnly = True
        '
        'cmdSaveParameters
        '
        resources.ApplyResources(Me.cmdSaveParameters, "cmdSaveParameters")
        Me.cmdSaveParameters.Name = "cmdSaveParameters"
        '
        'cmdRestoreParameters
        '
        resources.ApplyResources(Me.cmdRestoreParameters, "cmdRestoreParameters")
        Me.cmdRestoreParameters.Name = "cmdRestoreParameters"
        '
        'cmdDefaultParameters
        '
        resources.ApplyResources(Me.cmdDefaultParameters, "cmdDefaultParameters")
        Me.cmdDefaultParameters.Name = "cmdDefaultParameters"
        '
        'cmdTrackLineColorReset
        '
        resources.ApplyResources(Me.cmdTrackLineColorReset, "cmdTrackLineColorReset")
        Me.cmdTrackLineColorReset.Name = "cmdTrackLineColorReset"
        '
        'txtTrackNamePrefix
        '
        resources.ApplyResources(Me.txtTrackNamePrefix, "txtTrackNamePrefix")
        Me.txtTrackNamePrefix.Name = "txtTrackNamePrefix"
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
        'cmdTrackLineColorSelect
        '
        resources.ApplyResources(Me.cmdTrackLineColorSelect, "cmdTrackLineColorSelect")
        Me.cmdTrackLineColorSelect.Name = "cmdTrackLineColorSelect"
        '
        'lblTrackLineColor
        '
        Me.lblTrackLineColor.BackColor = System.Drawing.SystemColors.Control
        resources.ApplyResources(Me.lblTrackLineColor, "lblTrackLineColor")
        Me.lblTrackLineColor.Name = "lblTrackLineColor"
        '
        'gpbMode
        '
        Me.gpbMode.Controls.Add(Me.optAdjustTimes)
        Me.gpbMode.Controls.Add(Me.optAdjustAltitudes)
        Me.gpbMode.Controls.Add(Me.optComputeTimes)
        Me.gpbMode.Controls.Add(Me.optComputeAltitudes)
        Me.gpbMode.Controls.Add(Me.optComputeAltitudesTimes)
        resources.ApplyResources(Me.gpbMode, "gpbMode")
        Me.gpbMode.Name = "gpbMode"
        Me.gpbMode.TabStop = False
        '
        'optAdjustTimes
        '
        resources.ApplyResources(Me.optAdjustTimes, "optAdjustTimes")
        Me.optAdjustTimes.Name = "optAdjustTimes"
        Me.optAdjustTimes.TabStop = True
        Me.optAdjustTimes.UseVisualStyleBackColor = True
        '
        'optAdjustAltitudes
        '
        resources.ApplyResources(Me.optAdjustAltitudes, "optAdjustAltitudes")
        Me.optAdjustAltitudes.Name = "optAdjustAltitudes"
        Me.optAdjustAltitudes.TabStop = True
        Me.optAdjustAltitudes.UseVisualStyleBackColor = True
        '
        'optComputeTimes
        '
        resources.ApplyResources(Me.optComputeTimes, "optComputeTimes")
        Me.optComputeTimes.Name = "optComputeTimes"
        Me.optComputeTimes.TabStop = True
        Me.optComputeTimes.UseVisualStyleBackColor = True
        '
        'optComputeAltitudes
        '
        resources.ApplyResources(Me.optComputeAltitudes, "optComputeAltitudes")
        Me.optComputeAltitudes.Name = "optComputeAltitudes"
        Me.optComputeAltitudes.TabStop = True
        Me.optComputeAltitudes.UseVisualStyleBackColor = True
        '
        'optComputeAltitudesTimes
        '
        resources.ApplyResources(Me.optComputeAltitudesTimes, "optComputeAltitudesTimes")
        Me.optComputeAltitudesTimes.Name = "optComputeAltitudesTimes"
        Me.optComputeAltitudesTimes.TabStop = True
        Me.optComputeAltitudesTimes.UseVisualStyleBackColor = True
        '
        'gpbActivity
        '
        Me.gpbActivity.Controls.Add(Me.optCar)
        Me.gpbActivity.Controls.Add(Me.optBike)
        Me.gpbActivity.Controls.Add(Me.optTrekking)
        resources.ApplyResources(Me.gpbActivity, "gpbActivity")
        Me.gpbActivity.Name = "gpbActivity"
        Me.gpbActivity.TabStop = False
        '
        'optCar
        '
        resources.ApplyResources(Me.optCar, "optCar")
        Me.optCar.Name = "optCar"
        Me.optCar.TabStop = True
        Me.optCar.UseVisualStyleBackColor = True
        '
        'optBike
        '
        resources.ApplyResources(Me.optBike, "optBike")
        Me.optBike.Name = "optBike"
        Me.optBike.TabStop = True
        Me.optBike.UseVisualStyleBackColor = True
        '
        'optTrekking
        '
        resources.ApplyResources(Me.optTrekking, "optTrekking")
        Me.optTrekking.Name = "optTrekking"
        Me.optTrekking.TabStop = True
        Me.optTrekking.UseVisualStyleBackColor = True
        '
        'Label3
        '
        resources.ApplyResources(Me.Label3, "Label3")
        Me.Label3.Name = "Label3"
        '
        'dtpStart
        '
        Me.dtpStart.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.dtpStart.Format = Global.WinForm.DateTimePickerPlus.DateTimePickerPlusFormat.DateTimeEuro
        resources.ApplyResources(Me.dtpStart, "dtpStart")
        Me.dtpStart.MaxDate = New Date(9998, 12, 31, 0, 0, 0, 0)
        Me.dtpStart.MinDate = New Date(1753, 1, 1, 0, 0, 0, 0)
        Me.dtpStart.Name = "dtpStart"
        Me.dtpStart.Theme = Nothing
        Me.dtpStart.Value = New Date(2025, 2, 15, 19, 55, 0, 0)
        '
        'dtpEnd
        '
        Me.dtpEnd.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.dtpEnd.Format = Global.WinForm.DateTimePickerPlus.DateTimePickerPlusFormat.DateTimeEuro
        resources.ApplyResources(Me.dtpEnd, "dtpEnd")
        Me.dtpEnd.MaxDate = New Date(9998, 12, 31, 0, 0, 0, 0)
        Me.dtpEnd.MinDate = New Date(1753, 1, 1, 0, 0, 0, 0)
        Me.dtpEnd.Name = "dtpEnd"
        Me.dtpEnd.Theme = Nothing
        Me.dtpEnd.Value = New Date(2025, 2, 15, 19, 55, 0, 0)
        '
        'lblFlatWalkSpeedUM
        '
        resources.ApplyResources(Me.lblFlatWalkSpeedUM, "lblFlatWalkSpeedUM")
        Me.lblFlatWalkSpeedUM.Name = "lblFlatWalkSpeedUM"
        '
        'Label9
        '
        resources.ApplyResources(Me.Label9, "Label9")
        Me.Label9.Name = "Label9"
        '
        'numFlatWalkSpeed
        '
        Me.numFlatWalkSpeed.DecimalPlaces = 1
        Me.numFlatWalkSpeed.Increment = New Decimal(New Integer() {1, 0, 0, 65536})
        resources.ApplyResources(Me.numFlatWalkSpeed, "numFlatWalkSpeed")
        Me.numFlatWalkSpeed.Maximum = New Decimal(New Integer() {10, 0, 0, 0})
        Me.numFlatWalkSpeed.Minimum = New Decimal(New Integer() {2, 0, 0, 0})
        Me.numFlatWalkSpeed.Name = "numFlatWalkSpeed"
        Me.numFlatWalkSpeed.Value = New Decimal(New Integer() {42, 0, 0, 65536})
        '
        'lblFlatBikeSpeedUM
        '
        resources.ApplyResources(Me.lblFlatBikeSpeedUM, "lblFlatBikeSpeedUM")
        Me.lblFlatBikeSpeedUM.Name = "lblFlatBikeSpeedUM"
        '
        'Label6
        '
        resources.ApplyResources(Me.Label6, "Label6")
        Me.Label6.Name = "Label6"
        '
        'numFlatBikeSpeed
        '
        Me.numFlatBikeSpeed.DecimalPlaces = 1
        Me.numFlatBikeSpeed.Increment = New Decimal(New Integer() {1, 0, 0, 65536})
        resources.ApplyResources(Me.numFlatBikeSpeed, "numFlatBikeSpeed")
        Me.numFlatBikeSpeed.Maximum = New Decimal(New Integer() {50, 0, 0, 0})
        Me.numFlatBikeSpeed.Minimum = New Decimal(New Integer() {10, 0, 0, 0})
        Me.numFlatBikeSpeed.Name = "numFlatBikeSpeed"
        Me.numFlatBikeSpeed.Value = New Decimal(New Integer() {15, 0, 0, 0})
        '
        'Label7
        '
        resources.ApplyResources(Me.Label7, "Label7")
        Me.Label7.Name = "Label7"
        '
        'Label8
        '
        resources.ApplyResources(Me.Label8, "Label8")
        Me.Label8.Name = "Label8"
        '
        'numAdjustMeters
        '
        Me.numAdjustMeters.Increment = New Decimal(New Integer() {1, 0, 0, 65536})
        resources.ApplyResources(Me.numAdjustMeters, "numAdjustMeters")
        Me.numAdjustMeters.Maximum = New Decimal(New Integer() {1000, 0, 0, 0})
        Me.numAdjustMeters.Minimum = New Decimal(New Integer() {1000, 0, 0, -2147483648})
        Me.numAdjustMeters.Name = "numAdjustMeters"
        Me.numAdjustMeters.Value = New Decimal(New Integer() {100, 0, 0, 0})
        '
        'numAdjustMinutes
        '
        Me.numAdjustMinutes.Increment = New Decimal(New Integer() {1, 0, 0, 65536})
        resources.ApplyResources(Me.numAdjustMinutes, "numAdjustMinutes")
        Me.numAdjustMinutes.Maximum = New Decimal(New Integer() {1440, 0, 0, 0})
        Me.numAdjustMinutes.Minimum = New Decimal(New Integer() {1440, 0, 0, -2147483648})
        Me.numAdjustMinutes.Name = "numAdjustMinutes"
        Me.numAdjustMinutes.Value = New Decimal(New Integer() {60, 0, 0, 0})
        '
        'chkEnd
        '
        resources.ApplyResources(Me.chkEnd, "chkEnd")
        Me.chkEnd.Name = "chkEnd"
        Me.chkEnd.UseVisualStyleBackColor = True
        '
        'Label4
        '
        resources.ApplyResources(Me.Label4, "Label4")
        Me.Label4.Name = "Label4"
        '
        'Label5
        '
        resources.ApplyResources(Me.Label5, "Label5")
        Me.Label5.Name = "Label5"
        '
        'lblAverageCarSpeedUM
        '
        resources.ApplyResources(Me.lblAverageCarSpeedUM, "lblAverageCarSpeedUM")
        Me.lblAverageCarSpeedUM.Name = "lblAverageCarSpeedUM"
        '
        'Label294
        '
        resources.ApplyResources(Me.Label294, "Label294")
        Me.Label294.Name = "Label294"
        '
        'numAverageCarSpeed
        '
        Me.numAverageCarSpeed.DecimalPlaces = 1
        resources.ApplyResources(Me.numAverageCarSpeed, "numAverageCarSpeed")
        Me.numAverageCarSpeed.Minimum = New Decimal(New Integer() {10, 0, 0, 0})
        Me.numAverageCarSpeed.Name = "numAverageCarSpeed"
        Me.numAverageCarSpeed.Value = New Decimal(New Integer() {50, 0, 0, 0})
        '
        'frmMdiUtTrackAltitudesTimes
        '
        resources.ApplyResources(Me, "$this")
        Me.Controls.Add(Me.lblAverageCarSpeedUM)
        Me.Controls.Add(Me.Label294)
        Me.Controls.Add(Me.numAverageCarSpeed)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.chkEnd)
        Me.Controls.Add(Me.numAdjustMinutes)
        Me.Controls.Add(Me.numAdjustMeters)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.lblFlatBikeSpeedUM)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.numFlatBikeSpeed)
        Me.Controls.Add(Me.lblFlatWalkSpeedUM)
        Me.Controls.Add(Me.Label9)
        Me.Controls.Add(Me.numFlatWalkSpeed)
        Me.Controls.Add(Me.dtpEnd)
        Me.Controls.Add(Me.dtpStart)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.gpbActivity)
        Me.Controls.Add(Me.gpbMode)
        Me.Controls.Add(Me.lblTrackLineColor)
        Me.Controls.Add(Me.cmdTrackLineColorReset)
        Me.Controls.Add(Me.cmdDefaultParameters)
        Me.Controls.Add(Me.txtTrackNamePrefix)
        Me.Controls.Add(Me.cmdRestoreParameters)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.cmdSaveParameters)
        Me.Controls.Add(Me.cmdTrackLineColorSelect)
        Me.Controls.Add(Me.txtInfo)
        Me.Controls.Add(Me.grpBottom)
        Me.MaximizeBox = False
        Me.Name = "frmMdiUtTrackAltitudesTimes"
        Me.ShowInTaskbar = False
        Me.grpBottom.ResumeLayout(False)
        Me.gpbMode.ResumeLayout(False)
        Me.gpbMode.PerformLayout()
        Me.gpbActivity.ResumeLayout(False)
        Me.gpbActivity.PerformLayout()
        CType(Me.numFlatWalkSpeed, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.numFlatBikeSpeed, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.numAdjustMeters, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.numAdjustMinutes, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.numAverageCarSpeed, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents grpBottom As System.Windows.Forms.GroupBox
    Friend WithEvents cmdCompute As System.Windows.Forms.Button
    Friend WithEvents ColorDialog1 As System.Windows.Forms.ColorDialog
    Friend WithEvents txtInfo As System.Windows.Forms.TextBox
    Friend WithEvents cmdCopyToClipboard As System.Windows.Forms.Button
    Friend WithEvents cmdOk As System.Windows.Forms.Button
    Friend WithEvents cmdSaveParameters As Button
    Friend WithEvents cmdRestoreParameters As Button
    Friend WithEvents cmdDefaultParameters As Button
    Friend WithEvents cmdTrackLineColorReset As Button
    Friend WithEvents txtTrackNamePrefix As TextBox
    Friend WithEvents Label1 As Label
    Friend WithEvents Label2 As Label
    Friend WithEvents cmdTrackLineColorSelect As Button
    Friend WithEvents lblTrackLineColor As Label
    Friend WithEvents gpbMode As GroupBox
    Friend WithEvents optComputeAltitudesTimes As RadioButton
    Friend WithEvents optAdjustTimes As RadioButton
    Friend WithEvents optAdjustAltitudes As RadioButton
    Friend WithEvents optComputeTimes As RadioButton
    Friend WithEvents optComputeAltitudes As RadioButton
    Friend WithEvents gpbActivity As GroupBox
    Friend WithEvents optBike As RadioButton
    Friend WithEvents optTrekking As RadioButton
    Friend WithEvents Label3 As Label
    Friend WithEvents dtpStart As WinForm.DateTimePickerPlus
    Friend WithEvents dtpEnd As WinForm.DateTimePickerPlus
    Friend WithEvents lblFlatWalkSpeedUM As Label
    Friend WithEvents Label9 As Label
    Friend WithEvents numFlatWalkSpeed As NumericUpDown
    Friend WithEvents lblFlatBikeSpeedUM As Label
    Friend WithEvents Label6 As Label
    Friend WithEvents numFlatBikeSpeed As NumericUpDown
    Friend WithEvents Label7 As Label
    Friend WithEvents Label8 As Label
    Friend WithEvents numAdjustMeters As NumericUpDown
    Friend WithEvents numAdjustMinutes As NumericUpDown
    Friend WithEvents chkEnd As CheckBox
    Friend WithEvents optCar As System.Windows.Forms.RadioButton
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents lblAverageCarSpeedUM As System.Windows.Forms.Label
    Friend WithEvents Label294 As System.Windows.Forms.Label
    Friend WithEvents numAverageCarSpeed As System.Windows.Forms.NumericUpDown
    Friend WithEvents cmdClose As System.Windows.Forms.Button
End Class
