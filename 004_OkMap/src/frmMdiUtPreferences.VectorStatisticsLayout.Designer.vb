Partial Class frmMdiUtPreferences
	Inherits WeifenLuo.WinFormsUI.Docking.DockContent

	'NOTA: la procedura che segue è richiesta da Progettazione Windows Form
	'Può essere modificata in Progettazione Windows Form.  Non modificarla mediante
	'l'editor del codice.
	<System.Diagnostics.DebuggerStepThrough()> _
	Private Sub InitializeComponentPart4()

		Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmMdiUtPreferences))
		resources.ApplyResources(Me.Label76, "Label76")
		Me.Label76.Name = "Label76"
		resources.ApplyResources(Me.txtTrackEndPosBitmap, "txtTrackEndPosBitmap")
		Me.txtTrackEndPosBitmap.Name = "txtTrackEndPosBitmap"
		resources.ApplyResources(Me.Label46, "Label46")
		Me.Label46.Name = "Label46"
		Me.cboTrackLineWidth.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
		resources.ApplyResources(Me.cboTrackLineWidth, "cboTrackLineWidth")
		Me.cboTrackLineWidth.Name = "cboTrackLineWidth"
		resources.ApplyResources(Me.Label58, "Label58")
		Me.Label58.Name = "Label58"
		resources.ApplyResources(Me.lblTrackLineColor, "lblTrackLineColor")
		Me.lblTrackLineColor.Name = "lblTrackLineColor"
		resources.ApplyResources(Me.lblTrackText, "lblTrackText")
		Me.lblTrackText.BackColor = System.Drawing.Color.FromArgb(CType(CType(160, Byte), Integer), CType(CType(160, Byte), Integer), CType(CType(160, Byte), Integer))
		Me.lblTrackText.Name = "lblTrackText"
		resources.ApplyResources(Me.Label24, "Label24")
		Me.Label24.Name = "Label24"
		resources.ApplyResources(Me.Label17, "Label17")
		Me.Label17.Name = "Label17"
		resources.ApplyResources(Me.cmdTrackProxCircleColor, "cmdTrackProxCircleColor")
		Me.cmdTrackProxCircleColor.Name = "cmdTrackProxCircleColor"
		Me.ToolTip1.SetToolTip(Me.cmdTrackProxCircleColor, resources.GetString("cmdTrackProxCircleColor.ToolTip"))
		resources.ApplyResources(Me.cmdTrackBandColor, "cmdTrackBandColor")
		Me.cmdTrackBandColor.Name = "cmdTrackBandColor"
		Me.ToolTip1.SetToolTip(Me.cmdTrackBandColor, resources.GetString("cmdTrackBandColor.ToolTip"))
		resources.ApplyResources(Me.cmdTrackBearingColor, "cmdTrackBearingColor")
		Me.cmdTrackBearingColor.Name = "cmdTrackBearingColor"
		Me.ToolTip1.SetToolTip(Me.cmdTrackBearingColor, resources.GetString("cmdTrackBearingColor.ToolTip"))
		resources.ApplyResources(Me.cmdTrackText, "cmdTrackText")
		Me.cmdTrackText.Name = "cmdTrackText"
		Me.ToolTip1.SetToolTip(Me.cmdTrackText, resources.GetString("cmdTrackText.ToolTip"))
		resources.ApplyResources(Me.cmdTrackLineColor, "cmdTrackLineColor")
		Me.cmdTrackLineColor.Name = "cmdTrackLineColor"
		Me.ToolTip1.SetToolTip(Me.cmdTrackLineColor, resources.GetString("cmdTrackLineColor.ToolTip"))
		resources.ApplyResources(Me.cmdTrackEndPosBitmap, "cmdTrackEndPosBitmap")
		Me.cmdTrackEndPosBitmap.Name = "cmdTrackEndPosBitmap"
		resources.ApplyResources(Me.picTrackEndPosBitmap, "picTrackEndPosBitmap")
		Me.picTrackEndPosBitmap.Name = "picTrackEndPosBitmap"
		Me.picTrackEndPosBitmap.TabStop = False
		Me.statistics.BackColor = System.Drawing.SystemColors.Control
		Me.statistics.Controls.Add(Me.chkWoodlandPresence)
		Me.statistics.Controls.Add(Me.Label45)
		Me.statistics.Controls.Add(Me.lblStatisticMaxObstacleDistanceUM)
		Me.statistics.Controls.Add(Me.Label298)
		Me.statistics.Controls.Add(Me.numStatisticMaxObstacleDistance)
		Me.statistics.Controls.Add(Me.lblStatisticDistanceForSlopeUM)
		Me.statistics.Controls.Add(Me.numStatisticDistanceForSlope)
		Me.statistics.Controls.Add(Me.Label209)
		Me.statistics.Controls.Add(Me.lblStatisticDemResolutionUM)
		Me.statistics.Controls.Add(Me.Label296)
		Me.statistics.Controls.Add(Me.numStatisticDemResolution)
		Me.statistics.Controls.Add(Me.lblStatisticAverageCarSpeedUM)
		Me.statistics.Controls.Add(Me.Label294)
		Me.statistics.Controls.Add(Me.numStatisticAverageCarSpeed)
		Me.statistics.Controls.Add(Me.lblStatisticBikeWeightUM)
		Me.statistics.Controls.Add(Me.Label293)
		Me.statistics.Controls.Add(Me.numStatisticBikeWeight)
		Me.statistics.Controls.Add(Me.gpbStatisticActivity)
		Me.statistics.Controls.Add(Me.lblStatisticFlatBikeSpeedUM)
		Me.statistics.Controls.Add(Me.Label292)
		Me.statistics.Controls.Add(Me.numStatisticFlatBikeSpeed)
		Me.statistics.Controls.Add(Me.lblStatisticBackpackWeightUM)
		Me.statistics.Controls.Add(Me.Label269)
		Me.statistics.Controls.Add(Me.numStatisticBackpackWeight)
		Me.statistics.Controls.Add(Me.lblStatisticBodyWeightUM)
		Me.statistics.Controls.Add(Me.Label267)
		Me.statistics.Controls.Add(Me.numStatisticBodyWeight)
		Me.statistics.Controls.Add(Me.lblStatisticFlatWalkSpeedUM)
		Me.statistics.Controls.Add(Me.Label154)
		Me.statistics.Controls.Add(Me.numStatisticFlatWalkSpeed)
		resources.ApplyResources(Me.statistics, "statistics")
		Me.statistics.Name = "statistics"
		resources.ApplyResources(Me.chkWoodlandPresence, "chkWoodlandPresence")
		Me.chkWoodlandPresence.Name = "chkWoodlandPresence"
		Me.chkWoodlandPresence.UseVisualStyleBackColor = True
		resources.ApplyResources(Me.Label45, "Label45")
		Me.Label45.Name = "Label45"
		resources.ApplyResources(Me.lblStatisticMaxObstacleDistanceUM, "lblStatisticMaxObstacleDistanceUM")
		Me.lblStatisticMaxObstacleDistanceUM.Name = "lblStatisticMaxObstacleDistanceUM"
		resources.ApplyResources(Me.Label298, "Label298")
		Me.Label298.Name = "Label298"
		Me.numStatisticMaxObstacleDistance.Increment = New Decimal(New Integer() {100, 0, 0, 0})
		resources.ApplyResources(Me.numStatisticMaxObstacleDistance, "numStatisticMaxObstacleDistance")
		Me.numStatisticMaxObstacleDistance.Maximum = New Decimal(New Integer() {5000, 0, 0, 0})
		Me.numStatisticMaxObstacleDistance.Minimum = New Decimal(New Integer() {1000, 0, 0, 0})
		Me.numStatisticMaxObstacleDistance.Name = "numStatisticMaxObstacleDistance"
		Me.numStatisticMaxObstacleDistance.Value = New Decimal(New Integer() {2000, 0, 0, 0})
		resources.ApplyResources(Me.lblStatisticDistanceForSlopeUM, "lblStatisticDistanceForSlopeUM")
		Me.lblStatisticDistanceForSlopeUM.Name = "lblStatisticDistanceForSlopeUM"
		Me.numStatisticDistanceForSlope.DecimalPlaces = 1
		Me.numStatisticDistanceForSlope.Increment = New Decimal(New Integer() {10, 0, 0, 0})
		resources.ApplyResources(Me.numStatisticDistanceForSlope, "numStatisticDistanceForSlope")
		Me.numStatisticDistanceForSlope.Minimum = New Decimal(New Integer() {10, 0, 0, 0})
		Me.numStatisticDistanceForSlope.Name = "numStatisticDistanceForSlope"
		Me.numStatisticDistanceForSlope.Value = New Decimal(New Integer() {30, 0, 0, 0})
		resources.ApplyResources(Me.Label209, "Label209")
		Me.Label209.Name = "Label209"
		resources.ApplyResources(Me.lblStatisticDemResolutionUM, "lblStatisticDemResolutionUM")
		Me.lblStatisticDemResolutionUM.Name = "lblStatisticDemResolutionUM"
		resources.ApplyResources(Me.Label296, "Label296")
		Me.Label296.Name = "Label296"
		Me.numStatisticDemResolution.Increment = New Decimal(New Integer() {10, 0, 0, 0})
		resources.ApplyResources(Me.numStatisticDemResolution, "numStatisticDemResolution")
		Me.numStatisticDemResolution.Minimum = New Decimal(New Integer() {30, 0, 0, 0})
		Me.numStatisticDemResolution.Name = "numStatisticDemResolution"
		Me.numStatisticDemResolution.Value = New Decimal(New Integer() {50, 0, 0, 0})
		resources.ApplyResources(Me.lblStatisticAverageCarSpeedUM, "lblStatisticAverageCarSpeedUM")
		Me.lblStatisticAverageCarSpeedUM.Name = "lblStatisticAverageCarSpeedUM"
		resources.ApplyResources(Me.Label294, "Label294")
		Me.Label294.Name = "Label294"
		Me.numStatisticAverageCarSpeed.DecimalPlaces = 1
		resources.ApplyResources(Me.numStatisticAverageCarSpeed, "numStatisticAverageCarSpeed")
		Me.numStatisticAverageCarSpeed.Minimum = New Decimal(New Integer() {10, 0, 0, 0})
		Me.numStatisticAverageCarSpeed.Name = "numStatisticAverageCarSpeed"
		Me.numStatisticAverageCarSpeed.Value = New Decimal(New Integer() {50, 0, 0, 0})
		resources.ApplyResources(Me.lblStatisticBikeWeightUM, "lblStatisticBikeWeightUM")
		Me.lblStatisticBikeWeightUM.Name = "lblStatisticBikeWeightUM"
		resources.ApplyResources(Me.Label293, "Label293")
		Me.Label293.Name = "Label293"
		Me.numStatisticBikeWeight.DecimalPlaces = 1
		resources.ApplyResources(Me.numStatisticBikeWeight, "numStatisticBikeWeight")
		Me.numStatisticBikeWeight.Maximum = New Decimal(New Integer() {25, 0, 0, 0})
		Me.numStatisticBikeWeight.Minimum = New Decimal(New Integer() {6, 0, 0, 0})
		Me.numStatisticBikeWeight.Name = "numStatisticBikeWeight"
		Me.numStatisticBikeWeight.Value = New Decimal(New Integer() {12, 0, 0, 0})
		Me.gpbStatisticActivity.Controls.Add(Me.optStatisticCar)
		Me.gpbStatisticActivity.Controls.Add(Me.optStatisticBike)
		Me.gpbStatisticActivity.Controls.Add(Me.optStatisticTrekking)
		resources.ApplyResources(Me.gpbStatisticActivity, "gpbStatisticActivity")
		Me.gpbStatisticActivity.Name = "gpbStatisticActivity"
		Me.gpbStatisticActivity.TabStop = False
		resources.ApplyResources(Me.optStatisticCar, "optStatisticCar")
		Me.optStatisticCar.Name = "optStatisticCar"
		Me.optStatisticCar.TabStop = True
		Me.optStatisticCar.UseVisualStyleBackColor = True
		resources.ApplyResources(Me.optStatisticBike, "optStatisticBike")
		Me.optStatisticBike.Name = "optStatisticBike"
		Me.optStatisticBike.TabStop = True
		Me.optStatisticBike.UseVisualStyleBackColor = True
		resources.ApplyResources(Me.optStatisticTrekking, "optStatisticTrekking")
		Me.optStatisticTrekking.Name = "optStatisticTrekking"
		Me.optStatisticTrekking.TabStop = True
		Me.optStatisticTrekking.UseVisualStyleBackColor = True
		resources.ApplyResources(Me.lblStatisticFlatBikeSpeedUM, "lblStatisticFlatBikeSpeedUM")
		Me.lblStatisticFlatBikeSpeedUM.Name = "lblStatisticFlatBikeSpeedUM"
		resources.ApplyResources(Me.Label292, "Label292")
		Me.Label292.Name = "Label292"
		Me.numStatisticFlatBikeSpeed.DecimalPlaces = 1
		Me.numStatisticFlatBikeSpeed.Increment = New Decimal(New Integer() {1, 0, 0, 65536})
		resources.ApplyResources(Me.numStatisticFlatBikeSpeed, "numStatisticFlatBikeSpeed")
		Me.numStatisticFlatBikeSpeed.Maximum = New Decimal(New Integer() {50, 0, 0, 0})
		Me.numStatisticFlatBikeSpeed.Minimum = New Decimal(New Integer() {10, 0, 0, 0})
		Me.numStatisticFlatBikeSpeed.Name = "numStatisticFlatBikeSpeed"
		Me.numStatisticFlatBikeSpeed.Value = New Decimal(New Integer() {15, 0, 0, 0})
		resources.ApplyResources(Me.lblStatisticBackpackWeightUM, "lblStatisticBackpackWeightUM")
		Me.lblStatisticBackpackWeightUM.Name = "lblStatisticBackpackWeightUM"
		resources.ApplyResources(Me.Label269, "Label269")
		Me.Label269.Name = "Label269"
		Me.numStatisticBackpackWeight.DecimalPlaces = 1
		resources.ApplyResources(Me.numStatisticBackpackWeight, "numStatisticBackpackWeight")
		Me.numStatisticBackpackWeight.Maximum = New Decimal(New Integer() {50, 0, 0, 0})
		Me.numStatisticBackpackWeight.Name = "numStatisticBackpackWeight"
		Me.numStatisticBackpackWeight.Value = New Decimal(New Integer() {42, 0, 0, 65536})
		resources.ApplyResources(Me.lblStatisticBodyWeightUM, "lblStatisticBodyWeightUM")
		Me.lblStatisticBodyWeightUM.Name = "lblStatisticBodyWeightUM"
		resources.ApplyResources(Me.Label267, "Label267")
		Me.Label267.Name = "Label267"
		Me.numStatisticBodyWeight.DecimalPlaces = 1
		resources.ApplyResources(Me.numStatisticBodyWeight, "numStatisticBodyWeight")
		Me.numStatisticBodyWeight.Maximum = New Decimal(New Integer() {160, 0, 0, 0})
		Me.numStatisticBodyWeight.Minimum = New Decimal(New Integer() {40, 0, 0, 0})
		Me.numStatisticBodyWeight.Name = "numStatisticBodyWeight"
		Me.numStatisticBodyWeight.Value = New Decimal(New Integer() {80, 0, 0, 0})
		resources.ApplyResources(Me.lblStatisticFlatWalkSpeedUM, "lblStatisticFlatWalkSpeedUM")
		Me.lblStatisticFlatWalkSpeedUM.Name = "lblStatisticFlatWalkSpeedUM"
		resources.ApplyResources(Me.Label154, "Label154")
		Me.Label154.Name = "Label154"
		Me.numStatisticFlatWalkSpeed.DecimalPlaces = 1
		Me.numStatisticFlatWalkSpeed.Increment = New Decimal(New Integer() {1, 0, 0, 65536})
		resources.ApplyResources(Me.numStatisticFlatWalkSpeed, "numStatisticFlatWalkSpeed")
		Me.numStatisticFlatWalkSpeed.Maximum = New Decimal(New Integer() {10, 0, 0, 0})
		Me.numStatisticFlatWalkSpeed.Minimum = New Decimal(New Integer() {2, 0, 0, 0})
		Me.numStatisticFlatWalkSpeed.Name = "numStatisticFlatWalkSpeed"
		Me.numStatisticFlatWalkSpeed.Value = New Decimal(New Integer() {42, 0, 0, 65536})
		Me.altProfile.BackColor = System.Drawing.SystemColors.Control
		Me.altProfile.Controls.Add(Me.Label301)
		Me.altProfile.Controls.Add(Me.numAltProfileCommentsPixels)
		Me.altProfile.Controls.Add(Me.lblAltProfileBarColor)
		Me.altProfile.Controls.Add(Me.Label124)
		Me.altProfile.Controls.Add(Me.cboAltProfileZeroLineWidth)
		Me.altProfile.Controls.Add(Me.Label190)
		Me.altProfile.Controls.Add(Me.lblAltProfileZeroLineColor)
		Me.altProfile.Controls.Add(Me.Label204)
		Me.altProfile.Controls.Add(Me.lblAltProfileProximityTopUM)
		Me.altProfile.Controls.Add(Me.lblAltProfileProximityWptUM)
		Me.altProfile.Controls.Add(Me.numAltProfileProximityTop)
		Me.altProfile.Controls.Add(Me.numAltProfileProximityWpt)
		Me.altProfile.Controls.Add(Me.Label208)
		Me.altProfile.Controls.Add(Me.Label207)
		Me.altProfile.Controls.Add(Me.cboAltProfileCommentsRows)
		Me.altProfile.Controls.Add(Me.Label165)
		Me.altProfile.Controls.Add(Me.cboAltProfileDemLineWidth)
		Me.altProfile.Controls.Add(Me.Label160)
		Me.altProfile.Controls.Add(Me.lblAltProfileDemLineColor)
		Me.altProfile.Controls.Add(Me.Label163)
		Me.altProfile.Controls.Add(Me.lblAltProfileComments)
		Me.altProfile.Controls.Add(Me.Label139)
		Me.altProfile.Controls.Add(Me.cboAltProfileCommentsLineWidth)
		Me.altProfile.Controls.Add(Me.Label151)
		Me.altProfile.Controls.Add(Me.lblAltProfileCommentsLineColor)
		Me.altProfile.Controls.Add(Me.Label159)
		Me.altProfile.Controls.Add(Me.cboAltProfilePointsWidth)
		Me.altProfile.Controls.Add(Me.Label150)
		Me.altProfile.Controls.Add(Me.lblAltProfilePointsColor)
		Me.altProfile.Controls.Add(Me.Label152)
		Me.altProfile.Controls.Add(Me.cboAltProfileLineWidth)
		Me.altProfile.Controls.Add(Me.Label147)
		Me.altProfile.Controls.Add(Me.lblAltProfileLineColor)
		Me.altProfile.Controls.Add(Me.Label149)
		Me.altProfile.Controls.Add(Me.lblAltProfileLabels)
		Me.altProfile.Controls.Add(Me.Label146)
		Me.altProfile.Controls.Add(Me.cboAltProfileGridWidth)
		Me.altProfile.Controls.Add(Me.Label142)
		Me.altProfile.Controls.Add(Me.lblAltProfileGridColor)
		Me.altProfile.Controls.Add(Me.Label144)
		Me.altProfile.Controls.Add(Me.lblAltProfileTitle)
		Me.altProfile.Controls.Add(Me.lblAltProfileGradientBottom)
		Me.altProfile.Controls.Add(Me.Label140)
		Me.altProfile.Controls.Add(Me.lblAltProfileGradientTop)
		Me.altProfile.Controls.Add(Me.Label138)
		Me.altProfile.Controls.Add(Me.cmdAltProfileBarColor)
		Me.altProfile.Controls.Add(Me.cmdAltProfileZeroLineColor)
		Me.altProfile.Controls.Add(Me.cmdAltProfileDemLineColor)
		Me.altProfile.Controls.Add(Me.cmdAltProfileComments)
		Me.altProfile.Controls.Add(Me.cmdAltProfileCommentsLineColor)
		Me.altProfile.Controls.Add(Me.cmdAltProfilePointsColor)
		Me.altProfile.Controls.Add(Me.cmdAltProfileLineColor)
		Me.altProfile.Controls.Add(Me.cmdAltProfileLabels)
		Me.altProfile.Controls.Add(Me.cmdAltProfileGridColor)
		Me.altProfile.Controls.Add(Me.cmdAltProfileTitle)
		Me.altProfile.Controls.Add(Me.cmdAltProfileGradientBottom)
		Me.altProfile.Controls.Add(Me.cmdAltProfileGradientTop)
		resources.ApplyResources(Me.altProfile, "altProfile")
		Me.altProfile.Name = "altProfile"
		resources.ApplyResources(Me.Label301, "Label301")
		Me.Label301.Name = "Label301"
		Me.numAltProfileCommentsPixels.Increment = New Decimal(New Integer() {10, 0, 0, 0})
		resources.ApplyResources(Me.numAltProfileCommentsPixels, "numAltProfileCommentsPixels")
		Me.numAltProfileCommentsPixels.Maximum = New Decimal(New Integer() {300, 0, 0, 0})
		Me.numAltProfileCommentsPixels.Name = "numAltProfileCommentsPixels"
		Me.numAltProfileCommentsPixels.Value = New Decimal(New Integer() {100, 0, 0, 0})
		resources.ApplyResources(Me.lblAltProfileBarColor, "lblAltProfileBarColor")
		Me.lblAltProfileBarColor.Name = "lblAltProfileBarColor"
		resources.ApplyResources(Me.Label124, "Label124")
		Me.Label124.Name = "Label124"
		Me.cboAltProfileZeroLineWidth.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
		resources.ApplyResources(Me.cboAltProfileZeroLineWidth, "cboAltProfileZeroLineWidth")
		Me.cboAltProfileZeroLineWidth.Name = "cboAltProfileZeroLineWidth"
		resources.ApplyResources(Me.Label190, "Label190")
		Me.Label190.Name = "Label190"
		resources.ApplyResources(Me.lblAltProfileZeroLineColor, "lblAltProfileZeroLineColor")
		Me.lblAltProfileZeroLineColor.Name = "lblAltProfileZeroLineColor"
		resources.ApplyResources(Me.Label204, "Label204")
		Me.Label204.Name = "Label204"
		resources.ApplyResources(Me.lblAltProfileProximityTopUM, "lblAltProfileProximityTopUM")
		Me.lblAltProfileProximityTopUM.Name = "lblAltProfileProximityTopUM"
		resources.ApplyResources(Me.lblAltProfileProximityWptUM, "lblAltProfileProximityWptUM")
		Me.lblAltProfileProximityWptUM.Name = "lblAltProfileProximityWptUM"
		Me.numAltProfileProximityTop.DecimalPlaces = 1
		Me.numAltProfileProximityTop.Increment = New Decimal(New Integer() {10, 0, 0, 0})
		resources.ApplyResources(Me.numAltProfileProximityTop, "numAltProfileProximityTop")
		Me.numAltProfileProximityTop.Maximum = New Decimal(New Integer() {500, 0, 0, 0})
		Me.numAltProfileProximityTop.Minimum = New Decimal(New Integer() {5, 0, 0, 0})
		Me.numAltProfileProximityTop.Name = "numAltProfileProximityTop"
		Me.numAltProfileProximityTop.Value = New Decimal(New Integer() {30, 0, 0, 0})
		Me.numAltProfileProximityWpt.DecimalPlaces = 1
		Me.numAltProfileProximityWpt.Increment = New Decimal(New Integer() {10, 0, 0, 0})
		resources.ApplyResources(Me.numAltProfileProximityWpt, "numAltProfileProximityWpt")
		Me.numAltProfileProximityWpt.Maximum = New Decimal(New Integer() {500, 0, 0, 0})
		Me.numAltProfileProximityWpt.Minimum = New Decimal(New Integer() {5, 0, 0, 0})
		Me.numAltProfileProximityWpt.Name = "numAltProfileProximityWpt"
		Me.numAltProfileProximityWpt.Value = New Decimal(New Integer() {30, 0, 0, 0})
		resources.ApplyResources(Me.Label208, "Label208")
		Me.Label208.Name = "Label208"
		resources.ApplyResources(Me.Label207, "Label207")
		Me.Label207.Name = "Label207"
		Me.cboAltProfileCommentsRows.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
		resources.ApplyResources(Me.cboAltProfileCommentsRows, "cboAltProfileCommentsRows")
		Me.cboAltProfileCommentsRows.Name = "cboAltProfileCommentsRows"
		resources.ApplyResources(Me.Label165, "Label165")
		Me.Label165.Name = "Label165"
		Me.cboAltProfileDemLineWidth.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
		resources.ApplyResources(Me.cboAltProfileDemLineWidth, "cboAltProfileDemLineWidth")
		Me.cboAltProfileDemLineWidth.Name = "cboAltProfileDemLineWidth"
		resources.ApplyResources(Me.Label160, "Label160")
		Me.Label160.Name = "Label160"
		resources.ApplyResources(Me.lblAltProfileDemLineColor, "lblAltProfileDemLineColor")
		Me.lblAltProfileDemLineColor.Name = "lblAltProfileDemLineColor"
		resources.ApplyResources(Me.Label163, "Label163")
		Me.Label163.Name = "Label163"
		resources.ApplyResources(Me.lblAltProfileComments, "lblAltProfileComments")
		Me.lblAltProfileComments.Name = "lblAltProfileComments"
		resources.ApplyResources(Me.Label139, "Label139")
		Me.Label139.Name = "Label139"
		Me.cboAltProfileCommentsLineWidth.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
		resources.ApplyResources(Me.cboAltProfileCommentsLineWidth, "cboAltProfileCommentsLineWidth")
		Me.cboAltProfileCommentsLineWidth.Name = "cboAltProfileCommentsLineWidth"
		resources.ApplyResources(Me.Label151, "Label151")
		Me.Label151.Name = "Label151"
		resources.ApplyResources(Me.lblAltProfileCommentsLineColor, "lblAltProfileCommentsLineColor")
		Me.lblAltProfileCommentsLineColor.Name = "lblAltProfileCommentsLineColor"
		resources.ApplyResources(Me.Label159, "Label159")
		Me.Label159.Name = "Label159"
		Me.cboAltProfilePointsWidth.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
		resources.ApplyResources(Me.cboAltProfilePointsWidth, "cboAltProfilePointsWidth")
		Me.cboAltProfilePointsWidth.Name = "cboAltProfilePointsWidth"
		resources.ApplyResources(Me.Label150, "Label150")
		Me.Label150.Name = "Label150"
		resources.ApplyResources(Me.lblAltProfilePointsColor, "lblAltProfilePointsColor")
		Me.lblAltProfilePointsColor.Name = "lblAltProfilePointsColor"
		resources.ApplyResources(Me.Label152, "Label152")
		Me.Label152.Name = "Label152"
		Me.cboAltProfileLineWidth.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
		resources.ApplyResources(Me.cboAltProfileLineWidth, "cboAltProfileLineWidth")
		Me.cboAltProfileLineWidth.Name = "cboAltProfileLineWidth"
		resources.ApplyResources(Me.Label147, "Label147")
		Me.Label147.Name = "Label147"
		resources.ApplyResources(Me.lblAltProfileLineColor, "lblAltProfileLineColor")
		Me.lblAltProfileLineColor.Name = "lblAltProfileLineColor"
		resources.ApplyResources(Me.Label149, "Label149")
		Me.Label149.Name = "Label149"
		resources.ApplyResources(Me.lblAltProfileLabels, "lblAltProfileLabels")
		Me.lblAltProfileLabels.Name = "lblAltProfileLabels"
		resources.ApplyResources(Me.Label146, "Label146")
		Me.Label146.Name = "Label146"
		Me.cboAltProfileGridWidth.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
		resources.ApplyResources(Me.cboAltProfileGridWidth, "cboAltProfileGridWidth")
		Me.cboAltProfileGridWidth.Name = "cboAltProfileGridWidth"
		resources.ApplyResources(Me.Label142, "Label142")
		Me.Label142.Name = "Label142"
		resources.ApplyResources(Me.lblAltProfileGridColor, "lblAltProfileGridColor")
		Me.lblAltProfileGridColor.Name = "lblAltProfileGridColor"
		resources.ApplyResources(Me.Label144, "Label144")
		Me.Label144.Name = "Label144"
		resources.ApplyResources(Me.lblAltProfileTitle, "lblAltProfileTitle")
		Me.lblAltProfileTitle.Name = "lblAltProfileTitle"
		resources.ApplyResources(Me.lblAltProfileGradientBottom, "lblAltProfileGradientBottom")
		Me.lblAltProfileGradientBottom.Name = "lblAltProfileGradientBottom"
		resources.ApplyResources(Me.Label140, "Label140")
		Me.Label140.Name = "Label140"
		resources.ApplyResources(Me.lblAltProfileGradientTop, "lblAltProfileGradientTop")
		Me.lblAltProfileGradientTop.Name = "lblAltProfileGradientTop"
		resources.ApplyResources(Me.Label138, "Label138")
		Me.Label138.Name = "Label138"
		resources.ApplyResources(Me.cmdAltProfileBarColor, "cmdAltProfileBarColor")
		Me.cmdAltProfileBarColor.Name = "cmdAltProfileBarColor"
		Me.ToolTip1.SetToolTip(Me.cmdAltProfileBarColor, resources.GetString("cmdAltProfileBarColor.ToolTip"))
		resources.ApplyResources(Me.cmdAltProfileZeroLineColor, "cmdAltProfileZeroLineColor")
		Me.cmdAltProfileZeroLineColor.Name = "cmdAltProfileZeroLineColor"
		Me.ToolTip1.SetToolTip(Me.cmdAltProfileZeroLineColor, resources.GetString("cmdAltProfileZeroLineColor.ToolTip"))
		resources.ApplyResources(Me.cmdAltProfileDemLineColor, "cmdAltProfileDemLineColor")
		Me.cmdAltProfileDemLineColor.Name = "cmdAltProfileDemLineColor"
		Me.ToolTip1.SetToolTip(Me.cmdAltProfileDemLineColor, resources.GetString("cmdAltProfileDemLineColor.ToolTip"))
		resources.ApplyResources(Me.cmdAltProfileComments, "cmdAltProfileComments")
		Me.cmdAltProfileComments.Name = "cmdAltProfileComments"
		Me.ToolTip1.SetToolTip(Me.cmdAltProfileComments, resources.GetString("cmdAltProfileComments.ToolTip"))
		resources.ApplyResources(Me.cmdAltProfileCommentsLineColor, "cmdAltProfileCommentsLineColor")
		Me.cmdAltProfileCommentsLineColor.Name = "cmdAltProfileCommentsLineColor"
		Me.ToolTip1.SetToolTip(Me.cmdAltProfileCommentsLineColor, resources.GetString("cmdAltProfileCommentsLineColor.ToolTip"))
		resources.ApplyResources(Me.cmdAltProfilePointsColor, "cmdAltProfilePointsColor")
		Me.cmdAltProfilePointsColor.Name = "cmdAltProfilePointsColor"
		Me.ToolTip1.SetToolTip(Me.cmdAltProfilePointsColor, resources.GetString("cmdAltProfilePointsColor.ToolTip"))
		resources.ApplyResources(Me.cmdAltProfileLineColor, "cmdAltProfileLineColor")
		Me.cmdAltProfileLineColor.Name = "cmdAltProfileLineColor"
		Me.ToolTip1.SetToolTip(Me.cmdAltProfileLineColor, resources.GetString("cmdAltProfileLineColor.ToolTip"))
		resources.ApplyResources(Me.cmdAltProfileLabels, "cmdAltProfileLabels")
		Me.cmdAltProfileLabels.Name = "cmdAltProfileLabels"
		Me.ToolTip1.SetToolTip(Me.cmdAltProfileLabels, resources.GetString("cmdAltProfileLabels.ToolTip"))
		resources.ApplyResources(Me.cmdAltProfileGridColor, "cmdAltProfileGridColor")
		Me.cmdAltProfileGridColor.Name = "cmdAltProfileGridColor"
		Me.ToolTip1.SetToolTip(Me.cmdAltProfileGridColor, resources.GetString("cmdAltProfileGridColor.ToolTip"))
		resources.ApplyResources(Me.cmdAltProfileTitle, "cmdAltProfileTitle")
		Me.cmdAltProfileTitle.Name = "cmdAltProfileTitle"
		Me.ToolTip1.SetToolTip(Me.cmdAltProfileTitle, resources.GetString("cmdAltProfileTitle.ToolTip"))
		resources.ApplyResources(Me.cmdAltProfileGradientBottom, "cmdAltProfileGradientBottom")
		Me.cmdAltProfileGradientBottom.Name = "cmdAltProfileGradientBottom"
		Me.ToolTip1.SetToolTip(Me.cmdAltProfileGradientBottom, resources.GetString("cmdAltProfileGradientBottom.ToolTip"))
		resources.ApplyResources(Me.cmdAltProfileGradientTop, "cmdAltProfileGradientTop")
		Me.cmdAltProfileGradientTop.Name = "cmdAltProfileGradientTop"
		Me.ToolTip1.SetToolTip(Me.cmdAltProfileGradientTop, resources.GetString("cmdAltProfileGradientTop.ToolTip"))
		Me.toponyms.BackColor = System.Drawing.SystemColors.Control
		Me.toponyms.Controls.Add(Me.cboToponymLineWidth)
		Me.toponyms.Controls.Add(Me.Label122)
		Me.toponyms.Controls.Add(Me.lblToponymLineColor)
		Me.toponyms.Controls.Add(Me.lblToponymText)
		Me.toponyms.Controls.Add(Me.Label125)
		Me.toponyms.Controls.Add(Me.Label126)
		Me.toponyms.Controls.Add(Me.cmdToponymLineColor)
		Me.toponyms.Controls.Add(Me.cmdToponymText)
		resources.ApplyResources(Me.toponyms, "toponyms")
		Me.toponyms.Name = "toponyms"
		Me.cboToponymLineWidth.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
		resources.ApplyResources(Me.cboToponymLineWidth, "cboToponymLineWidth")
		Me.cboToponymLineWidth.Name = "cboToponymLineWidth"
		resources.ApplyResources(Me.Label122, "Label122")
		Me.Label122.Name = "Label122"
		resources.ApplyResources(Me.lblToponymLineColor, "lblToponymLineColor")
		Me.lblToponymLineColor.Name = "lblToponymLineColor"
		resources.ApplyResources(Me.lblToponymText, "lblToponymText")
		Me.lblToponymText.BackColor = System.Drawing.Color.FromArgb(CType(CType(160, Byte), Integer), CType(CType(160, Byte), Integer), CType(CType(160, Byte), Integer))
		Me.lblToponymText.Name = "lblToponymText"
		resources.ApplyResources(Me.Label125, "Label125")
		Me.Label125.Name = "Label125"
		resources.ApplyResources(Me.Label126, "Label126")
		Me.Label126.Name = "Label126"
		resources.ApplyResources(Me.cmdToponymLineColor, "cmdToponymLineColor")
		Me.cmdToponymLineColor.Name = "cmdToponymLineColor"
		Me.ToolTip1.SetToolTip(Me.cmdToponymLineColor, resources.GetString("cmdToponymLineColor.ToolTip"))
		resources.ApplyResources(Me.cmdToponymText, "cmdToponymText")
		Me.cmdToponymText.Name = "cmdToponymText"
		Me.ToolTip1.SetToolTip(Me.cmdToponymText, resources.GetString("cmdToponymText.ToolTip"))
		Me.photos.BackColor = System.Drawing.SystemColors.Control
		Me.photos.Controls.Add(Me.Label285)
		Me.photos.Controls.Add(Me.numPreviewGEWidth)
		Me.photos.Controls.Add(Me.chkPhotoShowCluster)
		Me.photos.Controls.Add(Me.Label270)
		Me.photos.Controls.Add(Me.numPreviewWidth)
		Me.photos.Controls.Add(Me.txtPhotoDirectory)
		Me.photos.Controls.Add(Me.Label265)
		Me.photos.Controls.Add(Me.lblPhotoFrameColor)
		Me.photos.Controls.Add(Me.Label266)
		Me.photos.Controls.Add(Me.grbOpenPhotoWith)
		Me.photos.Controls.Add(Me.chkPhotoShowPreview)
		Me.photos.Controls.Add(Me.chkPhotoOriented)
		Me.photos.Controls.Add(Me.txtPhotoPosBitmap)
		Me.photos.Controls.Add(Me.Label130)
		Me.photos.Controls.Add(Me.cmdPhotoDirectory)
		Me.photos.Controls.Add(Me.cmdPhotoFrameColor)
		Me.photos.Controls.Add(Me.cmdPhotoPosBitmap)
		Me.photos.Controls.Add(Me.picPhotoPosBitmap)
		resources.ApplyResources(Me.photos, "photos")
		Me.photos.Name = "photos"
		resources.ApplyResources(Me.Label285, "Label285")
		Me.Label285.Name = "Label285"
		resources.ApplyResources(Me.numPreviewGEWidth, "numPreviewGEWidth")
		Me.numPreviewGEWidth.Maximum = New Decimal(New Integer() {500, 0, 0, 0})
		Me.numPreviewGEWidth.Minimum = New Decimal(New Integer() {100, 0, 0, 0})
		Me.numPreviewGEWidth.Name = "numPreviewGEWidth"
		Me.numPreviewGEWidth.Value = New Decimal(New Integer() {300, 0, 0, 0})
		resources.ApplyResources(Me.chkPhotoShowCluster, "chkPhotoShowCluster")
		Me.chkPhotoShowCluster.Name = "chkPhotoShowCluster"
		resources.ApplyResources(Me.Label270, "Label270")
		Me.Label270.Name = "Label270"
		resources.ApplyResources(Me.numPreviewWidth, "numPreviewWidth")
		Me.numPreviewWidth.Maximum = New Decimal(New Integer() {120, 0, 0, 0})
		Me.numPreviewWidth.Minimum = New Decimal(New Integer() {30, 0, 0, 0})
		Me.numPreviewWidth.Name = "numPreviewWidth"
		Me.numPreviewWidth.Value = New Decimal(New Integer() {60, 0, 0, 0})
		resources.ApplyResources(Me.txtPhotoDirectory, "txtPhotoDirectory")
		Me.txtPhotoDirectory.Name = "txtPhotoDirectory"
		resources.ApplyResources(Me.Label265, "Label265")
		Me.Label265.Name = "Label265"
		resources.ApplyResources(Me.lblPhotoFrameColor, "lblPhotoFrameColor")
		Me.lblPhotoFrameColor.Name = "lblPhotoFrameColor"
		resources.ApplyResources(Me.Label266, "Label266")
		Me.Label266.Name = "Label266"
		Me.grbOpenPhotoWith.Controls.Add(Me.optPhotoOpenWithPhotoLegacy)
		Me.grbOpenPhotoWith.Controls.Add(Me.optPhotoOpenWithAssociatedApp)
		Me.grbOpenPhotoWith.Controls.Add(Me.optPhotoOpenWithPhoto)
		resources.ApplyResources(Me.grbOpenPhotoWith, "grbOpenPhotoWith")
		Me.grbOpenPhotoWith.Name = "grbOpenPhotoWith"
		Me.grbOpenPhotoWith.TabStop = False
		resources.ApplyResources(Me.optPhotoOpenWithPhotoLegacy, "optPhotoOpenWithPhotoLegacy")
		Me.optPhotoOpenWithPhotoLegacy.Name = "optPhotoOpenWithPhotoLegacy"
		Me.optPhotoOpenWithPhotoLegacy.TabStop = True
		Me.optPhotoOpenWithPhotoLegacy.UseVisualStyleBackColor = True
		resources.ApplyResources(Me.optPhotoOpenWithAssociatedApp, "optPhotoOpenWithAssociatedApp")
		Me.optPhotoOpenWithAssociatedApp.Name = "optPhotoOpenWithAssociatedApp"
		Me.optPhotoOpenWithAssociatedApp.TabStop = True
		Me.optPhotoOpenWithAssociatedApp.UseVisualStyleBackColor = True
		resources.ApplyResources(Me.optPhotoOpenWithPhoto, "optPhotoOpenWithPhoto")
		Me.optPhotoOpenWithPhoto.Name = "optPhotoOpenWithPhoto"
		Me.optPhotoOpenWithPhoto.TabStop = True
		Me.optPhotoOpenWithPhoto.UseVisualStyleBackColor = True
		resources.ApplyResources(Me.chkPhotoShowPreview, "chkPhotoShowPreview")
		Me.chkPhotoShowPreview.Name = "chkPhotoShowPreview"
		resources.ApplyResources(Me.chkPhotoOriented, "chkPhotoOriented")
		Me.chkPhotoOriented.Name = "chkPhotoOriented"
		resources.ApplyResources(Me.txtPhotoPosBitmap, "txtPhotoPosBitmap")
		Me.txtPhotoPosBitmap.Name = "txtPhotoPosBitmap"
		resources.ApplyResources(Me.Label130, "Label130")
		Me.Label130.Name = "Label130"
		Me.cmdPhotoDirectory.BackgroundImage = Global.My.Resources.imgVarie.combo
		resources.ApplyResources(Me.cmdPhotoDirectory, "cmdPhotoDirectory")
		Me.cmdPhotoDirectory.Name = "cmdPhotoDirectory"
		resources.ApplyResources(Me.cmdPhotoFrameColor, "cmdPhotoFrameColor")
		Me.cmdPhotoFrameColor.Name = "cmdPhotoFrameColor"
		Me.ToolTip1.SetToolTip(Me.cmdPhotoFrameColor, resources.GetString("cmdPhotoFrameColor.ToolTip"))
		resources.ApplyResources(Me.cmdPhotoPosBitmap, "cmdPhotoPosBitmap")
		Me.cmdPhotoPosBitmap.Name = "cmdPhotoPosBitmap"
		resources.ApplyResources(Me.picPhotoPosBitmap, "picPhotoPosBitmap")
		Me.picPhotoPosBitmap.Name = "picPhotoPosBitmap"
		Me.picPhotoPosBitmap.TabStop = False
		Me.mapicons.BackColor = System.Drawing.SystemColors.Control
		Me.mapicons.Controls.Add(Me.cmdMapIconPosBitmap)
		Me.mapicons.Controls.Add(Me.txtMapIconPosBitmap)
		Me.mapicons.Controls.Add(Me.Label63)
		Me.mapicons.Controls.Add(Me.picMapIconPosBitmap)
		resources.ApplyResources(Me.mapicons, "mapicons")
		Me.mapicons.Name = "mapicons"
		Me.cmdMapIconPosBitmap.BackgroundImage = Global.My.Resources.imgVarie.combo
		resources.ApplyResources(Me.cmdMapIconPosBitmap, "cmdMapIconPosBitmap")
		Me.cmdMapIconPosBitmap.Name = "cmdMapIconPosBitmap"
		resources.ApplyResources(Me.txtMapIconPosBitmap, "txtMapIconPosBitmap")
		Me.txtMapIconPosBitmap.Name = "txtMapIconPosBitmap"
		resources.ApplyResources(Me.Label63, "Label63")
		Me.Label63.Name = "Label63"
		resources.ApplyResources(Me.picMapIconPosBitmap, "picMapIconPosBitmap")
		Me.picMapIconPosBitmap.Name = "picMapIconPosBitmap"
		Me.picMapIconPosBitmap.TabStop = False
		Me.mapcomments.BackColor = System.Drawing.SystemColors.Control
		Me.mapcomments.Controls.Add(Me.numMapCommentSizeHeight)
		Me.mapcomments.Controls.Add(Me.numMapCommentSizeWidth)
		Me.mapcomments.Controls.Add(Me.Label202)
		Me.mapcomments.Controls.Add(Me.Label201)
		Me.mapcomments.Controls.Add(Me.numMapCommentOpacity)
		Me.mapcomments.Controls.Add(Me.Label109)
		Me.mapcomments.Controls.Add(Me.Label113)
		Me.mapcomments.Controls.Add(Me.Label111)
		Me.mapcomments.Controls.Add(Me.cboMapCommentLineWidth)
		Me.mapcomments.Controls.Add(Me.Label64)
		Me.mapcomments.Controls.Add(Me.lblMapCommentText)
		Me.mapcomments.Controls.Add(Me.Label108)
		Me.mapcomments.Controls.Add(Me.lblMapCommentBackColor)
		Me.mapcomments.Controls.Add(Me.Label110)
		Me.mapcomments.Controls.Add(Me.lblMapCommentLineColor)
		Me.mapcomments.Controls.Add(Me.Label112)
		Me.mapcomments.Controls.Add(Me.cmdMapCommentBackColor)
		Me.mapcomments.Controls.Add(Me.cmdMapCommentText)
		Me.mapcomments.Controls.Add(Me.cmdMapCommentLineColor)
		resources.ApplyResources(Me.mapcomments, "mapcomments")
		Me.mapcomments.Name = "mapcomments"
		Me.numMapCommentSizeHeight.Increment = New Decimal(New Integer() {10, 0, 0, 0})
		resources.ApplyResources(Me.numMapCommentSizeHeight, "numMapCommentSizeHeight")
		Me.numMapCommentSizeHeight.Maximum = New Decimal(New Integer() {600, 0, 0, 0})
		Me.numMapCommentSizeHeight.Minimum = New Decimal(New Integer() {10, 0, 0, 0})
		Me.numMapCommentSizeHeight.Name = "numMapCommentSizeHeight"
		Me.numMapCommentSizeHeight.Value = New Decimal(New Integer() {20, 0, 0, 0})
		Me.numMapCommentSizeWidth.Increment = New Decimal(New Integer() {10, 0, 0, 0})
		resources.ApplyResources(Me.numMapCommentSizeWidth, "numMapCommentSizeWidth")
		Me.numMapCommentSizeWidth.Maximum = New Decimal(New Integer() {600, 0, 0, 0})
		Me.numMapCommentSizeWidth.Minimum = New Decimal(New Integer() {10, 0, 0, 0})
		Me.numMapCommentSizeWidth.Name = "numMapCommentSizeWidth"
		Me.numMapCommentSizeWidth.Value = New Decimal(New Integer() {130, 0, 0, 0})
		resources.ApplyResources(Me.Label202, "Label202")
		Me.Label202.Name = "Label202"
		resources.ApplyResources(Me.Label201, "Label201")
		Me.Label201.Name = "Label201"
		Me.numMapCommentOpacity.DecimalPlaces = 2
		Me.numMapCommentOpacity.Increment = New Decimal(New Integer() {1, 0, 0, 65536})
		resources.ApplyResources(Me.numMapCommentOpacity, "numMapCommentOpacity")
		Me.numMapCommentOpacity.Maximum = New Decimal(New Integer() {1, 0, 0, 0})
		Me.numMapCommentOpacity.Name = "numMapCommentOpacity"
		Me.numMapCommentOpacity.Value = New Decimal(New Integer() {25, 0, 0, 131072})
		resources.ApplyResources(Me.Label109, "Label109")
		Me.Label109.Name = "Label109"
		resources.ApplyResources(Me.Label113, "Label113")
		Me.Label113.Name = "Label113"
		resources.ApplyResources(Me.Label111, "Label111")
		Me.Label111.Name = "Label111"
		Me.cboMapCommentLineWidth.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
		resources.ApplyResources(Me.cboMapCommentLineWidth, "cboMapCommentLineWidth")
		Me.cboMapCommentLineWidth.Name = "cboMapCommentLineWidth"
		resources.ApplyResources(Me.Label64, "Label64")
		Me.Label64.Name = "Label64"
		resources.ApplyResources(Me.lblMapCommentText, "lblMapCommentText")
		Me.lblMapCommentText.Name = "lblMapCommentText"
		resources.ApplyResources(Me.Label108, "Label108")
		Me.Label108.Name = "Label108"
		resources.ApplyResources(Me.lblMapCommentBackColor, "lblMapCommentBackColor")
		Me.lblMapCommentBackColor.Name = "lblMapCommentBackColor"
		resources.ApplyResources(Me.Label110, "Label110")
		Me.Label110.Name = "Label110"
		resources.ApplyResources(Me.lblMapCommentLineColor, "lblMapCommentLineColor")
		Me.lblMapCommentLineColor.Name = "lblMapCommentLineColor"
		resources.ApplyResources(Me.Label112, "Label112")
		Me.Label112.Name = "Label112"
		resources.ApplyResources(Me.cmdMapCommentBackColor, "cmdMapCommentBackColor")
		Me.cmdMapCommentBackColor.Name = "cmdMapCommentBackColor"
		Me.ToolTip1.SetToolTip(Me.cmdMapCommentBackColor, resources.GetString("cmdMapCommentBackColor.ToolTip"))
		resources.ApplyResources(Me.cmdMapCommentText, "cmdMapCommentText")
		Me.cmdMapCommentText.Name = "cmdMapCommentText"
		Me.ToolTip1.SetToolTip(Me.cmdMapCommentText, resources.GetString("cmdMapCommentText.ToolTip"))
		resources.ApplyResources(Me.cmdMapCommentLineColor, "cmdMapCommentLineColor")
		Me.cmdMapCommentLineColor.Name = "cmdMapCommentLineColor"
		Me.ToolTip1.SetToolTip(Me.cmdMapCommentLineColor, resources.GetString("cmdMapCommentLineColor.ToolTip"))
		Me.georef.BackColor = System.Drawing.SystemColors.Control
		Me.georef.Controls.Add(Me.lblGeoRefGcpWarningThresholdUM)
		Me.georef.Controls.Add(Me.numGeoRefGcpWarningThreshold)
		Me.georef.Controls.Add(Me.Label311)
		Me.georef.Controls.Add(Me.txtGeoRefPosBitmapWarn)
		Me.georef.Controls.Add(Me.Label309)
		Me.georef.Controls.Add(Me.picGeoRefPosBitmapWarn)
		Me.georef.Controls.Add(Me.cmdGeoRefPosBitmapWarn)
		Me.georef.Controls.Add(Me.lblGeoRefTextBackColor)
		Me.georef.Controls.Add(Me.Label170)
		Me.georef.Controls.Add(Me.lblGeoRefText)
		Me.georef.Controls.Add(Me.Label173)
		Me.georef.Controls.Add(Me.txtGeoRefPosBitmap)
		Me.georef.Controls.Add(Me.Label25)
		Me.georef.Controls.Add(Me.cmdGeoRefTextBackColor)
		Me.georef.Controls.Add(Me.cmdGeoRefText)
		Me.georef.Controls.Add(Me.picGeoRefPosBitmap)
		Me.georef.Controls.Add(Me.cmdGeoRefPosBitmap)
		resources.ApplyResources(Me.georef, "georef")
		Me.georef.Name = "georef"
		resources.ApplyResources(Me.lblGeoRefGcpWarningThresholdUM, "lblGeoRefGcpWarningThresholdUM")
		Me.lblGeoRefGcpWarningThresholdUM.Name = "lblGeoRefGcpWarningThresholdUM"
		resources.ApplyResources(Me.numGeoRefGcpWarningThreshold, "numGeoRefGcpWarningThreshold")
		Me.numGeoRefGcpWarningThreshold.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
		Me.numGeoRefGcpWarningThreshold.Name = "numGeoRefGcpWarningThreshold"
		Me.numGeoRefGcpWarningThreshold.Value = New Decimal(New Integer() {10, 0, 0, 0})
		resources.ApplyResources(Me.Label311, "Label311")
		Me.Label311.Name = "Label311"
		resources.ApplyResources(Me.txtGeoRefPosBitmapWarn, "txtGeoRefPosBitmapWarn")
		Me.txtGeoRefPosBitmapWarn.Name = "txtGeoRefPosBitmapWarn"
		resources.ApplyResources(Me.Label309, "Label309")
		Me.Label309.Name = "Label309"
		resources.ApplyResources(Me.picGeoRefPosBitmapWarn, "picGeoRefPosBitmapWarn")
		Me.picGeoRefPosBitmapWarn.Name = "picGeoRefPosBitmapWarn"
		Me.picGeoRefPosBitmapWarn.TabStop = False
		Me.cmdGeoRefPosBitmapWarn.BackgroundImage = Global.My.Resources.imgVarie.combo
		resources.ApplyResources(Me.cmdGeoRefPosBitmapWarn, "cmdGeoRefPosBitmapWarn")
		Me.cmdGeoRefPosBitmapWarn.Name = "cmdGeoRefPosBitmapWarn"
		resources.ApplyResources(Me.lblGeoRefTextBackColor, "lblGeoRefTextBackColor")
		Me.lblGeoRefTextBackColor.Name = "lblGeoRefTextBackColor"
		resources.ApplyResources(Me.Label170, "Label170")
		Me.Label170.Name = "Label170"
		resources.ApplyResources(Me.lblGeoRefText, "lblGeoRefText")
		Me.lblGeoRefText.Name = "lblGeoRefText"
		resources.ApplyResources(Me.Label173, "Label173")
		Me.Label173.Name = "Label173"
		resources.ApplyResources(Me.txtGeoRefPosBitmap, "txtGeoRefPosBitmap")
		Me.txtGeoRefPosBitmap.Name = "txtGeoRefPosBitmap"
		resources.ApplyResources(Me.Label25, "Label25")
		Me.Label25.Name = "Label25"
		resources.ApplyResources(Me.cmdGeoRefTextBackColor, "cmdGeoRefTextBackColor")
		Me.cmdGeoRefTextBackColor.Name = "cmdGeoRefTextBackColor"
		Me.ToolTip1.SetToolTip(Me.cmdGeoRefTextBackColor, resources.GetString("cmdGeoRefTextBackColor.ToolTip"))
		resources.ApplyResources(Me.cmdGeoRefText, "cmdGeoRefText")
		Me.cmdGeoRefText.Name = "cmdGeoRefText"
		Me.ToolTip1.SetToolTip(Me.cmdGeoRefText, resources.GetString("cmdGeoRefText.ToolTip"))
		resources.ApplyResources(Me.picGeoRefPosBitmap, "picGeoRefPosBitmap")
		Me.picGeoRefPosBitmap.Name = "picGeoRefPosBitmap"
		Me.picGeoRefPosBitmap.TabStop = False
		Me.cmdGeoRefPosBitmap.BackgroundImage = Global.My.Resources.imgVarie.combo
		resources.ApplyResources(Me.cmdGeoRefPosBitmap, "cmdGeoRefPosBitmap")
		Me.cmdGeoRefPosBitmap.Name = "cmdGeoRefPosBitmap"
		Me.vectdata.BackColor = System.Drawing.SystemColors.Control
		Me.vectdata.Controls.Add(Me.cboVectLinePattern)
		Me.vectdata.Controls.Add(Me.Label244)
		Me.vectdata.Controls.Add(Me.lblVectPieRayUM)
		Me.vectdata.Controls.Add(Me.Label205)
		Me.vectdata.Controls.Add(Me.numVectdataTextRotation)
		Me.vectdata.Controls.Add(Me.Label206)
		Me.vectdata.Controls.Add(Me.numVectNameMaxLen)
		Me.vectdata.Controls.Add(Me.Label198)
		Me.vectdata.Controls.Add(Me.numVectdataFillOpacity)
		Me.vectdata.Controls.Add(Me.Label196)
		Me.vectdata.Controls.Add(Me.lblVectdataFillColor)
		Me.vectdata.Controls.Add(Me.Label197)
		Me.vectdata.Controls.Add(Me.Label194)
		Me.vectdata.Controls.Add(Me.numVectPieCircles)
		Me.vectdata.Controls.Add(Me.Label195)
		Me.vectdata.Controls.Add(Me.Label193)
		Me.vectdata.Controls.Add(Me.Label192)
		Me.vectdata.Controls.Add(Me.Label191)
		Me.vectdata.Controls.Add(Me.numVectPieParts)
		Me.vectdata.Controls.Add(Me.numVectPieStartAngle)
		Me.vectdata.Controls.Add(Me.numVectPieTotAngle)
		Me.vectdata.Controls.Add(Me.numVectPieRay)
		Me.vectdata.Controls.Add(Me.Label189)
		Me.vectdata.Controls.Add(Me.Label188)
		Me.vectdata.Controls.Add(Me.Label187)
		Me.vectdata.Controls.Add(Me.Label186)
		Me.vectdata.Controls.Add(Me.Label185)
		Me.vectdata.Controls.Add(Me.Label77)
		Me.vectdata.Controls.Add(Me.Label78)
		Me.vectdata.Controls.Add(Me.cboVectLineWidth)
		Me.vectdata.Controls.Add(Me.Label59)
		Me.vectdata.Controls.Add(Me.lblVectLabText)
		Me.vectdata.Controls.Add(Me.Label43)
		Me.vectdata.Controls.Add(Me.lblMapBackColor)
		Me.vectdata.Controls.Add(Me.Label42)
		Me.vectdata.Controls.Add(Me.lblVectdataColor)
		Me.vectdata.Controls.Add(Me.Label18)
		Me.vectdata.Controls.Add(Me.cmdVectdataFillColorReset)
		Me.vectdata.Controls.Add(Me.cmdVectdataFillColor)
		Me.vectdata.Controls.Add(Me.cmdVectdataColor)
		Me.vectdata.Controls.Add(Me.cmdMapBackColor)
		Me.vectdata.Controls.Add(Me.cmdVectLabText)
		resources.ApplyResources(Me.vectdata, "vectdata")
		Me.vectdata.Name = "vectdata"
		Me.cboVectLinePattern.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
		resources.ApplyResources(Me.cboVectLinePattern, "cboVectLinePattern")
		Me.cboVectLinePattern.Items.AddRange(New Object() {resources.GetString("cboVectLinePattern.Items"), resources.GetString("cboVectLinePattern.Items1"), resources.GetString("cboVectLinePattern.Items2"), resources.GetString("cboVectLinePattern.Items3"), resources.GetString("cboVectLinePattern.Items4"), resources.GetString("cboVectLinePattern.Items5")})
		Me.cboVectLinePattern.Name = "cboVectLinePattern"
		Me.cboVectLinePattern.Sorted = True
		resources.ApplyResources(Me.Label244, "Label244")
		Me.Label244.Name = "Label244"
		resources.ApplyResources(Me.lblVectPieRayUM, "lblVectPieRayUM")
		Me.lblVectPieRayUM.Name = "lblVectPieRayUM"
		resources.ApplyResources(Me.Label205, "Label205")
		Me.Label205.Name = "Label205"
		Me.numVectdataTextRotation.DecimalPlaces = 1
		Me.numVectdataTextRotation.Increment = New Decimal(New Integer() {10, 0, 0, 0})
		resources.ApplyResources(Me.numVectdataTextRotation, "numVectdataTextRotation")
		Me.numVectdataTextRotation.Maximum = New Decimal(New Integer() {180, 0, 0, 0})
		Me.numVectdataTextRotation.Minimum = New Decimal(New Integer() {180, 0, 0, -2147483648})
		Me.numVectdataTextRotation.Name = "numVectdataTextRotation"
		resources.ApplyResources(Me.Label206, "Label206")
		Me.Label206.Name = "Label206"
		resources.ApplyResources(Me.numVectNameMaxLen, "numVectNameMaxLen")
		Me.numVectNameMaxLen.Maximum = New Decimal(New Integer() {30, 0, 0, 0})
		Me.numVectNameMaxLen.Minimum = New Decimal(New Integer() {6, 0, 0, 0})
		Me.numVectNameMaxLen.Name = "numVectNameMaxLen"
		Me.numVectNameMaxLen.Value = New Decimal(New Integer() {20, 0, 0, 0})
		resources.ApplyResources(Me.Label198, "Label198")
		Me.Label198.Name = "Label198"
		Me.numVectdataFillOpacity.DecimalPlaces = 2
		Me.numVectdataFillOpacity.Increment = New Decimal(New Integer() {1, 0, 0, 65536})
		resources.ApplyResources(Me.numVectdataFillOpacity, "numVectdataFillOpacity")
		Me.numVectdataFillOpacity.Maximum = New Decimal(New Integer() {1, 0, 0, 0})
		Me.numVectdataFillOpacity.Name = "numVectdataFillOpacity"
		Me.numVectdataFillOpacity.Value = New Decimal(New Integer() {25, 0, 0, 131072})
		resources.ApplyResources(Me.Label196, "Label196")
		Me.Label196.Name = "Label196"
		resources.ApplyResources(Me.lblVectdataFillColor, "lblVectdataFillColor")
		Me.lblVectdataFillColor.Name = "lblVectdataFillColor"
		resources.ApplyResources(Me.Label197, "Label197")
		Me.Label197.Name = "Label197"
		resources.ApplyResources(Me.Label194, "Label194")
		Me.Label194.Name = "Label194"
		resources.ApplyResources(Me.numVectPieCircles, "numVectPieCircles")
		Me.numVectPieCircles.Maximum = New Decimal(New Integer() {25, 0, 0, 0})
		Me.numVectPieCircles.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
		Me.numVectPieCircles.Name = "numVectPieCircles"
		Me.numVectPieCircles.Value = New Decimal(New Integer() {3, 0, 0, 0})
		resources.ApplyResources(Me.Label195, "Label195")
		Me.Label195.Name = "Label195"
		resources.ApplyResources(Me.Label193, "Label193")
		Me.Label193.Name = "Label193"
		resources.ApplyResources(Me.Label192, "Label192")
		Me.Label192.Name = "Label192"
		resources.ApplyResources(Me.Label191, "Label191")
		Me.Label191.Name = "Label191"
		resources.ApplyResources(Me.numVectPieParts, "numVectPieParts")
		Me.numVectPieParts.Maximum = New Decimal(New Integer() {72, 0, 0, 0})
		Me.numVectPieParts.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
		Me.numVectPieParts.Name = "numVectPieParts"
		Me.numVectPieParts.Value = New Decimal(New Integer() {9, 0, 0, 0})
		Me.numVectPieStartAngle.DecimalPlaces = 1
		Me.numVectPieStartAngle.Increment = New Decimal(New Integer() {10, 0, 0, 0})
		resources.ApplyResources(Me.numVectPieStartAngle, "numVectPieStartAngle")
		Me.numVectPieStartAngle.Maximum = New Decimal(New Integer() {360, 0, 0, 0})
		Me.numVectPieStartAngle.Minimum = New Decimal(New Integer() {360, 0, 0, -2147483648})
		Me.numVectPieStartAngle.Name = "numVectPieStartAngle"
		Me.numVectPieStartAngle.Value = New Decimal(New Integer() {45, 0, 0, -2147483648})
		Me.numVectPieTotAngle.DecimalPlaces = 1
		Me.numVectPieTotAngle.Increment = New Decimal(New Integer() {10, 0, 0, 0})
		resources.ApplyResources(Me.numVectPieTotAngle, "numVectPieTotAngle")
		Me.numVectPieTotAngle.Maximum = New Decimal(New Integer() {360, 0, 0, 0})
		Me.numVectPieTotAngle.Minimum = New Decimal(New Integer() {1, 0, 0, 65536})
		Me.numVectPieTotAngle.Name = "numVectPieTotAngle"
		Me.numVectPieTotAngle.Value = New Decimal(New Integer() {90, 0, 0, 0})
		Me.numVectPieRay.DecimalPlaces = 1
		Me.numVectPieRay.Increment = New Decimal(New Integer() {10, 0, 0, 0})
		resources.ApplyResources(Me.numVectPieRay, "numVectPieRay")
		Me.numVectPieRay.Maximum = New Decimal(New Integer() {100000, 0, 0, 0})
		Me.numVectPieRay.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
		Me.numVectPieRay.Name = "numVectPieRay"
		Me.numVectPieRay.Value = New Decimal(New Integer() {100, 0, 0, 0})
		resources.ApplyResources(Me.Label189, "Label189")
		Me.Label189.Name = "Label189"
		resources.ApplyResources(Me.Label188, "Label188")
		Me.Label188.Name = "Label188"
		resources.ApplyResources(Me.Label187, "Label187")
		Me.Label187.Name = "Label187"
		resources.ApplyResources(Me.Label186, "Label186")
		Me.Label186.Name = "Label186"
		resources.ApplyResources(Me.Label185, "Label185")
		Me.Label185.Name = "Label185"
		resources.ApplyResources(Me.Label77, "Label77")
		Me.Label77.Name = "Label77"
		resources.ApplyResources(Me.Label78, "Label78")
		Me.Label78.Name = "Label78"
		Me.cboVectLineWidth.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
		resources.ApplyResources(Me.cboVectLineWidth, "cboVectLineWidth")
		Me.cboVectLineWidth.Name = "cboVectLineWidth"
		resources.ApplyResources(Me.Label59, "Label59")
		Me.Label59.Name = "Label59"
		resources.ApplyResources(Me.lblVectLabText, "lblVectLabText")
		Me.lblVectLabText.BackColor = System.Drawing.Color.FromArgb(CType(CType(160, Byte), Integer), CType(CType(160, Byte), Integer), CType(CType(160, Byte), Integer))
		Me.lblVectLabText.Name = "lblVectLabText"
		resources.ApplyResources(Me.Label43, "Label43")
		Me.Label43.Name = "Label43"
		resources.ApplyResources(Me.lblMapBackColor, "lblMapBackColor")
		Me.lblMapBackColor.Name = "lblMapBackColor"
		resources.ApplyResources(Me.Label42, "Label42")
		Me.Label42.Name = "Label42"
		resources.ApplyResources(Me.lblVectdataColor, "lblVectdataColor")
		Me.lblVectdataColor.Name = "lblVectdataColor"
		resources.ApplyResources(Me.Label18, "Label18")
		Me.Label18.Name = "Label18"
		Me.cmdVectdataFillColorReset.BackgroundImage = Global.My.Resources.imgVarie.clear
		resources.ApplyResources(Me.cmdVectdataFillColorReset, "cmdVectdataFillColorReset")
		Me.cmdVectdataFillColorReset.Name = "cmdVectdataFillColorReset"
		Me.ToolTip1.SetToolTip(Me.cmdVectdataFillColorReset, resources.GetString("cmdVectdataFillColorReset.ToolTip"))
		resources.ApplyResources(Me.cmdVectdataFillColor, "cmdVectdataFillColor")
		Me.cmdVectdataFillColor.Name = "cmdVectdataFillColor"
		Me.ToolTip1.SetToolTip(Me.cmdVectdataFillColor, resources.GetString("cmdVectdataFillColor.ToolTip"))
		resources.ApplyResources(Me.cmdVectdataColor, "cmdVectdataColor")
		Me.cmdVectdataColor.Name = "cmdVectdataColor"
		Me.ToolTip1.SetToolTip(Me.cmdVectdataColor, resources.GetString("cmdVectdataColor.ToolTip"))
		resources.ApplyResources(Me.cmdMapBackColor, "cmdMapBackColor")
		Me.cmdMapBackColor.Name = "cmdMapBackColor"
		Me.ToolTip1.SetToolTip(Me.cmdMapBackColor, resources.GetString("cmdMapBackColor.ToolTip"))
		resources.ApplyResources(Me.cmdVectLabText, "cmdVectLabText")
		Me.cmdVectLabText.Name = "cmdVectLabText"
		Me.ToolTip1.SetToolTip(Me.cmdVectLabText, resources.GetString("cmdVectLabText.ToolTip"))
		Me.distance.BackColor = System.Drawing.SystemColors.Control
		Me.distance.Controls.Add(Me.lblAreaText)
		Me.distance.Controls.Add(Me.Label308)
		Me.distance.Controls.Add(Me.cmdAreaText)
		Me.distance.Controls.Add(Me.lblDistanceText)
		Me.distance.Controls.Add(Me.Label307)
		Me.distance.Controls.Add(Me.cmdDistanceText)
		Me.distance.Controls.Add(Me.chkConsiderRefraction)
		Me.distance.Controls.Add(Me.chkConsiderCurvature)
		Me.distance.Controls.Add(Me.cboDistanceNotVisLineWidth)
		Me.distance.Controls.Add(Me.lblDistanceNotVisLineColor)
		Me.distance.Controls.Add(Me.Label273)
	End Sub

End Class
