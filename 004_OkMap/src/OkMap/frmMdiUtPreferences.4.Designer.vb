Namespace OkMap
Partial Class frmMdiUtPreferences
    Inherits WeifenLuo.WinFormsUI.Docking.DockContent

    'NOTA: la procedura che segue è richiesta da Progettazione Windows Form
    'Può essere modificata in Progettazione Windows Form.  
    'Non modificarla mediante l'editor del codice.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponentPart3()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmMdiUtPreferences))
        resources.ApplyResources(Me.lblTrackText, "lblTrackText")
        Me.lblTrackText.Name = "lblTrackText"
        '
        'Label24
        '
        resources.ApplyResources(Me.Label24, "Label24")
        Me.Label24.Name = "Label24"
        '
        'Label17
        '
        resources.ApplyResources(Me.Label17, "Label17")
        Me.Label17.Name = "Label17"
        '
        'cmdTrackText
        '
        resources.ApplyResources(Me.cmdTrackText, "cmdTrackText")
        Me.cmdTrackText.Name = "cmdTrackText"
        Me.ToolTip1.SetToolTip(Me.cmdTrackText, resources.GetString("cmdTrackText.ToolTip"))
        '
        'cmdTrackLineColor
        '
        resources.ApplyResources(Me.cmdTrackLineColor, "cmdTrackLineColor")
        Me.cmdTrackLineColor.Name = "cmdTrackLineColor"
        Me.ToolTip1.SetToolTip(Me.cmdTrackLineColor, resources.GetString("cmdTrackLineColor.ToolTip"))
        '
        'cmdTrackEndPosBitmap
        '
        resources.ApplyResources(Me.cmdTrackEndPosBitmap, "cmdTrackEndPosBitmap")
        Me.cmdTrackEndPosBitmap.Name = "cmdTrackEndPosBitmap"
        '
        'picTrackEndPosBitmap
        '
        resources.ApplyResources(Me.picTrackEndPosBitmap, "picTrackEndPosBitmap")
        Me.picTrackEndPosBitmap.Name = "picTrackEndPosBitmap"
        Me.picTrackEndPosBitmap.TabStop = False
        '
        'altProfile
        '
        Me.altProfile.BackColor = System.Drawing.Color.White
        Me.altProfile.Controls.Add(Me.cboAltProfileZeroLineWidth)
        Me.altProfile.Controls.Add(Me.Label190)
        Me.altProfile.Controls.Add(Me.lblAltProfileZeroLineColor)
        Me.altProfile.Controls.Add(Me.Label204)
        Me.altProfile.Controls.Add(Me.cmdAltProfileZeroLineColor)
        Me.altProfile.Controls.Add(Me.lblAltProfileDistanceForSlopeUM)
        Me.altProfile.Controls.Add(Me.lblAltProfileProximityTopUM)
        Me.altProfile.Controls.Add(Me.lblAltProfileProximityWptUM)
        Me.altProfile.Controls.Add(Me.numAltProfileDistanceForSlope)
        Me.altProfile.Controls.Add(Me.numAltProfileProximityTop)
        Me.altProfile.Controls.Add(Me.numAltProfileProximityWpt)
        Me.altProfile.Controls.Add(Me.Label209)
        Me.altProfile.Controls.Add(Me.Label208)
        Me.altProfile.Controls.Add(Me.Label207)
        Me.altProfile.Controls.Add(Me.cboAltProfileCommentsRows)
        Me.altProfile.Controls.Add(Me.Label165)
        Me.altProfile.Controls.Add(Me.cboAltProfileDemLineWidth)
        Me.altProfile.Controls.Add(Me.Label160)
        Me.altProfile.Controls.Add(Me.lblAltProfileDemLineColor)
        Me.altProfile.Controls.Add(Me.Label163)
        Me.altProfile.Controls.Add(Me.cmdAltProfileDemLineColor)
        Me.altProfile.Controls.Add(Me.lblAltProfileComments)
        Me.altProfile.Controls.Add(Me.cmdAltProfileComments)
        Me.altProfile.Controls.Add(Me.Label139)
        Me.altProfile.Controls.Add(Me.cboAltProfileCommentsLineWidth)
        Me.altProfile.Controls.Add(Me.Label151)
        Me.altProfile.Controls.Add(Me.lblAltProfileCommentsLineColor)
        Me.altProfile.Controls.Add(Me.Label159)
        Me.altProfile.Controls.Add(Me.cmdAltProfileCommentsLineColor)
        Me.altProfile.Controls.Add(Me.cboAltProfilePointsWidth)
        Me.altProfile.Controls.Add(Me.Label150)
        Me.altProfile.Controls.Add(Me.lblAltProfilePointsColor)
        Me.altProfile.Controls.Add(Me.Label152)
        Me.altProfile.Controls.Add(Me.cmdAltProfilePointsColor)
        Me.altProfile.Controls.Add(Me.cboAltProfileLineWidth)
        Me.altProfile.Controls.Add(Me.Label147)
        Me.altProfile.Controls.Add(Me.lblAltProfileLineColor)
        Me.altProfile.Controls.Add(Me.Label149)
        Me.altProfile.Controls.Add(Me.cmdAltProfileLineColor)
        Me.altProfile.Controls.Add(Me.lblAltProfileLabels)
        Me.altProfile.Controls.Add(Me.cmdAltProfileLabels)
        Me.altProfile.Controls.Add(Me.Label146)
        Me.altProfile.Controls.Add(Me.cboAltProfileGridWidth)
        Me.altProfile.Controls.Add(Me.Label142)
        Me.altProfile.Controls.Add(Me.lblAltProfileGridColor)
        Me.altProfile.Controls.Add(Me.Label144)
        Me.altProfile.Controls.Add(Me.cmdAltProfileGridColor)
        Me.altProfile.Controls.Add(Me.lblAltProfileTitle)
        Me.altProfile.Controls.Add(Me.cmdAltProfileTitle)
        Me.altProfile.Controls.Add(Me.lblAltProfileGradientBottom)
        Me.altProfile.Controls.Add(Me.Label140)
        Me.altProfile.Controls.Add(Me.cmdAltProfileGradientBottom)
        Me.altProfile.Controls.Add(Me.lblAltProfileGradientTop)
        Me.altProfile.Controls.Add(Me.Label138)
        Me.altProfile.Controls.Add(Me.cmdAltProfileGradientTop)
        resources.ApplyResources(Me.altProfile, "altProfile")
        Me.altProfile.Name = "altProfile"
        '
        'cboAltProfileZeroLineWidth
        '
        Me.cboAltProfileZeroLineWidth.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        resources.ApplyResources(Me.cboAltProfileZeroLineWidth, "cboAltProfileZeroLineWidth")
        Me.cboAltProfileZeroLineWidth.Name = "cboAltProfileZeroLineWidth"
        Me.cboAltProfileZeroLineWidth.Sorted = True
        '
        'Label190
        '
        resources.ApplyResources(Me.Label190, "Label190")
        Me.Label190.Name = "Label190"
        '
        'lblAltProfileZeroLineColor
        '
        resources.ApplyResources(Me.lblAltProfileZeroLineColor, "lblAltProfileZeroLineColor")
        Me.lblAltProfileZeroLineColor.Name = "lblAltProfileZeroLineColor"
        '
        'Label204
        '
        resources.ApplyResources(Me.Label204, "Label204")
        Me.Label204.Name = "Label204"
        '
        'cmdAltProfileZeroLineColor
        '
        resources.ApplyResources(Me.cmdAltProfileZeroLineColor, "cmdAltProfileZeroLineColor")
        Me.cmdAltProfileZeroLineColor.Name = "cmdAltProfileZeroLineColor"
        Me.ToolTip1.SetToolTip(Me.cmdAltProfileZeroLineColor, resources.GetString("cmdAltProfileZeroLineColor.ToolTip"))
        '
        'lblAltProfileDistanceForSlopeUM
        '
        resources.ApplyResources(Me.lblAltProfileDistanceForSlopeUM, "lblAltProfileDistanceForSlopeUM")
        Me.lblAltProfileDistanceForSlopeUM.Name = "lblAltProfileDistanceForSlopeUM"
        '
        'lblAltProfileProximityTopUM
        '
        resources.ApplyResources(Me.lblAltProfileProximityTopUM, "lblAltProfileProximityTopUM")
        Me.lblAltProfileProximityTopUM.Name = "lblAltProfileProximityTopUM"
        '
        'lblAltProfileProximityWptUM
        '
        resources.ApplyResources(Me.lblAltProfileProximityWptUM, "lblAltProfileProximityWptUM")
        Me.lblAltProfileProximityWptUM.Name = "lblAltProfileProximityWptUM"
        '
        'numAltProfileDistanceForSlope
        '
        Me.numAltProfileDistanceForSlope.DecimalPlaces = 1
        Me.numAltProfileDistanceForSlope.Increment = New Decimal(New Integer() {10, 0, 0, 0})
        resources.ApplyResources(Me.numAltProfileDistanceForSlope, "numAltProfileDistanceForSlope")
        Me.numAltProfileDistanceForSlope.Maximum = New Decimal(New Integer() {500, 0, 0, 0})
        Me.numAltProfileDistanceForSlope.Minimum = New Decimal(New Integer() {5, 0, 0, 0})
        Me.numAltProfileDistanceForSlope.Name = "numAltProfileDistanceForSlope"
        Me.numAltProfileDistanceForSlope.Value = New Decimal(New Integer() {30, 0, 0, 0})
        '
        'numAltProfileProximityTop
        '
        Me.numAltProfileProximityTop.DecimalPlaces = 1
        Me.numAltProfileProximityTop.Increment = New Decimal(New Integer() {10, 0, 0, 0})
        resources.ApplyResources(Me.numAltProfileProximityTop, "numAltProfileProximityTop")
        Me.numAltProfileProximityTop.Maximum = New Decimal(New Integer() {500, 0, 0, 0})
        Me.numAltProfileProximityTop.Minimum = New Decimal(New Integer() {5, 0, 0, 0})
        Me.numAltProfileProximityTop.Name = "numAltProfileProximityTop"
        Me.numAltProfileProximityTop.Value = New Decimal(New Integer() {30, 0, 0, 0})
        '
        'numAltProfileProximityWpt
        '
        Me.numAltProfileProximityWpt.DecimalPlaces = 1
        Me.numAltProfileProximityWpt.Increment = New Decimal(New Integer() {10, 0, 0, 0})
        resources.ApplyResources(Me.numAltProfileProximityWpt, "numAltProfileProximityWpt")
        Me.numAltProfileProximityWpt.Maximum = New Decimal(New Integer() {500, 0, 0, 0})
        Me.numAltProfileProximityWpt.Minimum = New Decimal(New Integer() {5, 0, 0, 0})
        Me.numAltProfileProximityWpt.Name = "numAltProfileProximityWpt"
        Me.numAltProfileProximityWpt.Value = New Decimal(New Integer() {30, 0, 0, 0})
        '
        'Label209
        '
        resources.ApplyResources(Me.Label209, "Label209")
        Me.Label209.Name = "Label209"
        '
        'Label208
        '
        resources.ApplyResources(Me.Label208, "Label208")
        Me.Label208.Name = "Label208"
        '
        'Label207
        '
        resources.ApplyResources(Me.Label207, "Label207")
        Me.Label207.Name = "Label207"
        '
        'cboAltProfileCommentsRows
        '
        Me.cboAltProfileCommentsRows.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        resources.ApplyResources(Me.cboAltProfileCommentsRows, "cboAltProfileCommentsRows")
        Me.cboAltProfileCommentsRows.Name = "cboAltProfileCommentsRows"
        Me.cboAltProfileCommentsRows.Sorted = True
        '
        'Label165
        '
        resources.ApplyResources(Me.Label165, "Label165")
        Me.Label165.Name = "Label165"
        '
        'cboAltProfileDemLineWidth
        '
        Me.cboAltProfileDemLineWidth.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        resources.ApplyResources(Me.cboAltProfileDemLineWidth, "cboAltProfileDemLineWidth")
        Me.cboAltProfileDemLineWidth.Name = "cboAltProfileDemLineWidth"
        Me.cboAltProfileDemLineWidth.Sorted = True
        '
        'Label160
        '
        resources.ApplyResources(Me.Label160, "Label160")
        Me.Label160.Name = "Label160"
        '
        'lblAltProfileDemLineColor
        '
        resources.ApplyResources(Me.lblAltProfileDemLineColor, "lblAltProfileDemLineColor")
        Me.lblAltProfileDemLineColor.Name = "lblAltProfileDemLineColor"
        '
        'Label163
        '
        resources.ApplyResources(Me.Label163, "Label163")
        Me.Label163.Name = "Label163"
        '
        'cmdAltProfileDemLineColor
        '
        resources.ApplyResources(Me.cmdAltProfileDemLineColor, "cmdAltProfileDemLineColor")
        Me.cmdAltProfileDemLineColor.Name = "cmdAltProfileDemLineColor"
        Me.ToolTip1.SetToolTip(Me.cmdAltProfileDemLineColor, resources.GetString("cmdAltProfileDemLineColor.ToolTip"))
        '
        'lblAltProfileComments
        '
        resources.ApplyResources(Me.lblAltProfileComments, "lblAltProfileComments")
        Me.lblAltProfileComments.Name = "lblAltProfileComments"
        '
        'cmdAltProfileComments
        '
        resources.ApplyResources(Me.cmdAltProfileComments, "cmdAltProfileComments")
        Me.cmdAltProfileComments.Name = "cmdAltProfileComments"
        Me.ToolTip1.SetToolTip(Me.cmdAltProfileComments, resources.GetString("cmdAltProfileComments.ToolTip"))
        '
        'Label139
        '
        resources.ApplyResources(Me.Label139, "Label139")
        Me.Label139.Name = "Label139"
        '
        'cboAltProfileCommentsLineWidth
        '
        Me.cboAltProfileCommentsLineWidth.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        resources.ApplyResources(Me.cboAltProfileCommentsLineWidth, "cboAltProfileCommentsLineWidth")
        Me.cboAltProfileCommentsLineWidth.Name = "cboAltProfileCommentsLineWidth"
        Me.cboAltProfileCommentsLineWidth.Sorted = True
        '
        'Label151
        '
        resources.ApplyResources(Me.Label151, "Label151")
        Me.Label151.Name = "Label151"
        '
        'lblAltProfileCommentsLineColor
        '
        resources.ApplyResources(Me.lblAltProfileCommentsLineColor, "lblAltProfileCommentsLineColor")
        Me.lblAltProfileCommentsLineColor.Name = "lblAltProfileCommentsLineColor"
        '
        'Label159
        '
        resources.ApplyResources(Me.Label159, "Label159")
        Me.Label159.Name = "Label159"
        '
        'cmdAltProfileCommentsLineColor
        '
        resources.ApplyResources(Me.cmdAltProfileCommentsLineColor, "cmdAltProfileCommentsLineColor")
        Me.cmdAltProfileCommentsLineColor.Name = "cmdAltProfileCommentsLineColor"
        Me.ToolTip1.SetToolTip(Me.cmdAltProfileCommentsLineColor, resources.GetString("cmdAltProfileCommentsLineColor.ToolTip"))
        '
        'cboAltProfilePointsWidth
        '
        Me.cboAltProfilePointsWidth.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        resources.ApplyResources(Me.cboAltProfilePointsWidth, "cboAltProfilePointsWidth")
        Me.cboAltProfilePointsWidth.Name = "cboAltProfilePointsWidth"
        Me.cboAltProfilePointsWidth.Sorted = True
        '
        'Label150
        '
        resources.ApplyResources(Me.Label150, "Label150")
        Me.Label150.Name = "Label150"
        '
        'lblAltProfilePointsColor
        '
        resources.ApplyResources(Me.lblAltProfilePointsColor, "lblAltProfilePointsColor")
        Me.lblAltProfilePointsColor.Name = "lblAltProfilePointsColor"
        '
        'Label152
        '
        resources.ApplyResources(Me.Label152, "Label152")
        Me.Label152.Name = "Label152"
        '
        'cmdAltProfilePointsColor
        '
        resources.ApplyResources(Me.cmdAltProfilePointsColor, "cmdAltProfilePointsColor")
        Me.cmdAltProfilePointsColor.Name = "cmdAltProfilePointsColor"
        Me.ToolTip1.SetToolTip(Me.cmdAltProfilePointsColor, resources.GetString("cmdAltProfilePointsColor.ToolTip"))
        '
        'cboAltProfileLineWidth
        '
        Me.cboAltProfileLineWidth.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        resources.ApplyResources(Me.cboAltProfileLineWidth, "cboAltProfileLineWidth")
        Me.cboAltProfileLineWidth.Name = "cboAltProfileLineWidth"
        Me.cboAltProfileLineWidth.Sorted = True
        '
        'Label147
        '
        resources.ApplyResources(Me.Label147, "Label147")
        Me.Label147.Name = "Label147"
        '
        'lblAltProfileLineColor
        '
        resources.ApplyResources(Me.lblAltProfileLineColor, "lblAltProfileLineColor")
        Me.lblAltProfileLineColor.Name = "lblAltProfileLineColor"
        '
        'Label149
        '
        resources.ApplyResources(Me.Label149, "Label149")
        Me.Label149.Name = "Label149"
        '
        'cmdAltProfileLineColor
        '
        resources.ApplyResources(Me.cmdAltProfileLineColor, "cmdAltProfileLineColor")
        Me.cmdAltProfileLineColor.Name = "cmdAltProfileLineColor"
        Me.ToolTip1.SetToolTip(Me.cmdAltProfileLineColor, resources.GetString("cmdAltProfileLineColor.ToolTip"))
        '
        'lblAltProfileLabels
        '
        resources.ApplyResources(Me.lblAltProfileLabels, "lblAltProfileLabels")
        Me.lblAltProfileLabels.Name = "lblAltProfileLabels"
        '
        'cmdAltProfileLabels
        '
        resources.ApplyResources(Me.cmdAltProfileLabels, "cmdAltProfileLabels")
        Me.cmdAltProfileLabels.Name = "cmdAltProfileLabels"
        Me.ToolTip1.SetToolTip(Me.cmdAltProfileLabels, resources.GetString("cmdAltProfileLabels.ToolTip"))
        '
        'Label146
        '
        resources.ApplyResources(Me.Label146, "Label146")
        Me.Label146.Name = "Label146"
        '
        'cboAltProfileGridWidth
        '
        Me.cboAltProfileGridWidth.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        resources.ApplyResources(Me.cboAltProfileGridWidth, "cboAltProfileGridWidth")
        Me.cboAltProfileGridWidth.Name = "cboAltProfileGridWidth"
        Me.cboAltProfileGridWidth.Sorted = True
        '
        'Label142
        '
        resources.ApplyResources(Me.Label142, "Label142")
        Me.Label142.Name = "Label142"
        '
        'lblAltProfileGridColor
        '
        resources.ApplyResources(Me.lblAltProfileGridColor, "lblAltProfileGridColor")
        Me.lblAltProfileGridColor.Name = "lblAltProfileGridColor"
        '
        'Label144
        '
        resources.ApplyResources(Me.Label144, "Label144")
        Me.Label144.Name = "Label144"
        '
        'cmdAltProfileGridColor
        '
        resources.ApplyResources(Me.cmdAltProfileGridColor, "cmdAltProfileGridColor")
        Me.cmdAltProfileGridColor.Name = "cmdAltProfileGridColor"
        Me.ToolTip1.SetToolTip(Me.cmdAltProfileGridColor, resources.GetString("cmdAltProfileGridColor.ToolTip"))
        '
        'lblAltProfileTitle
        '
        resources.ApplyResources(Me.lblAltProfileTitle, "lblAltProfileTitle")
        Me.lblAltProfileTitle.Name = "lblAltProfileTitle"
        '
        'cmdAltProfileTitle
        '
        resources.ApplyResources(Me.cmdAltProfileTitle, "cmdAltProfileTitle")
        Me.cmdAltProfileTitle.Name = "cmdAltProfileTitle"
        Me.ToolTip1.SetToolTip(Me.cmdAltProfileTitle, resources.GetString("cmdAltProfileTitle.ToolTip"))
        '
        'lblAltProfileGradientBottom
        '
        resources.ApplyResources(Me.lblAltProfileGradientBottom, "lblAltProfileGradientBottom")
        Me.lblAltProfileGradientBottom.Name = "lblAltProfileGradientBottom"
        '
        'Label140
        '
        resources.ApplyResources(Me.Label140, "Label140")
        Me.Label140.Name = "Label140"
        '
        'cmdAltProfileGradientBottom
        '
        resources.ApplyResources(Me.cmdAltProfileGradientBottom, "cmdAltProfileGradientBottom")
        Me.cmdAltProfileGradientBottom.Name = "cmdAltProfileGradientBottom"
        Me.ToolTip1.SetToolTip(Me.cmdAltProfileGradientBottom, resources.GetString("cmdAltProfileGradientBottom.ToolTip"))
        '
        'lblAltProfileGradientTop
        '
        resources.ApplyResources(Me.lblAltProfileGradientTop, "lblAltProfileGradientTop")
        Me.lblAltProfileGradientTop.Name = "lblAltProfileGradientTop"
        '
        'Label138
        '
        resources.ApplyResources(Me.Label138, "Label138")
        Me.Label138.Name = "Label138"
        '
        'cmdAltProfileGradientTop
        '
        resources.ApplyResources(Me.cmdAltProfileGradientTop, "cmdAltProfileGradientTop")
        Me.cmdAltProfileGradientTop.Name = "cmdAltProfileGradientTop"
        Me.ToolTip1.SetToolTip(Me.cmdAltProfileGradientTop, resources.GetString("cmdAltProfileGradientTop.ToolTip"))
        '
        'toponyms
        '
        Me.toponyms.BackColor = System.Drawing.Color.White
        Me.toponyms.Controls.Add(Me.cmdToponymsFile)
        Me.toponyms.Controls.Add(Me.txtToponymsFile)
        Me.toponyms.Controls.Add(Me.Label123)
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
        '
        'cmdToponymsFile
        '
        resources.ApplyResources(Me.cmdToponymsFile, "cmdToponymsFile")
        Me.cmdToponymsFile.Image = My.Resources.Immagini.combo
        Me.cmdToponymsFile.Name = "cmdToponymsFile"
        '
        'txtToponymsFile
        '
        resources.ApplyResources(Me.txtToponymsFile, "txtToponymsFile")
        Me.txtToponymsFile.Name = "txtToponymsFile"
        '
        'Label123
        '
        resources.ApplyResources(Me.Label123, "Label123")
        Me.Label123.Name = "Label123"
        '
        'cboToponymLineWidth
        '
        Me.cboToponymLineWidth.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        resources.ApplyResources(Me.cboToponymLineWidth, "cboToponymLineWidth")
        Me.cboToponymLineWidth.Name = "cboToponymLineWidth"
        Me.cboToponymLineWidth.Sorted = True
        '
        'Label122
        '
        resources.ApplyResources(Me.Label122, "Label122")
        Me.Label122.Name = "Label122"
        '
        'lblToponymLineColor
        '
        resources.ApplyResources(Me.lblToponymLineColor, "lblToponymLineColor")
        Me.lblToponymLineColor.Name = "lblToponymLineColor"
        '
        'lblToponymText
        '
        resources.ApplyResources(Me.lblToponymText, "lblToponymText")
        Me.lblToponymText.Name = "lblToponymText"
        '
        'Label125
        '
        resources.ApplyResources(Me.Label125, "Label125")
        Me.Label125.Name = "Label125"
        '
        'Label126
        '
        resources.ApplyResources(Me.Label126, "Label126")
        Me.Label126.Name = "Label126"
        '
        'cmdToponymLineColor
        '
        resources.ApplyResources(Me.cmdToponymLineColor, "cmdToponymLineColor")
        Me.cmdToponymLineColor.Name = "cmdToponymLineColor"
        Me.ToolTip1.SetToolTip(Me.cmdToponymLineColor, resources.GetString("cmdToponymLineColor.ToolTip"))
        '
        'cmdToponymText
        '
        resources.ApplyResources(Me.cmdToponymText, "cmdToponymText")
        Me.cmdToponymText.Name = "cmdToponymText"
        Me.ToolTip1.SetToolTip(Me.cmdToponymText, resources.GetString("cmdToponymText.ToolTip"))
        '
        'photos
        '
        Me.photos.BackColor = System.Drawing.Color.White
        Me.photos.Controls.Add(Me.cmdPhotoPosBitmap)
        Me.photos.Controls.Add(Me.cmdPhotosFile)
        Me.photos.Controls.Add(Me.txtPhotosFile)
        Me.photos.Controls.Add(Me.Label124)
        Me.photos.Controls.Add(Me.txtPhotoPosBitmap)
        Me.photos.Controls.Add(Me.Label130)
        Me.photos.Controls.Add(Me.picPhotoPosBitmap)
        resources.ApplyResources(Me.photos, "photos")
        Me.photos.Name = "photos"
        '
        'cmdPhotoPosBitmap
        '
        resources.ApplyResources(Me.cmdPhotoPosBitmap, "cmdPhotoPosBitmap")
        Me.cmdPhotoPosBitmap.Image = My.Resources.Immagini.combo
        Me.cmdPhotoPosBitmap.Name = "cmdPhotoPosBitmap"
        '
        'cmdPhotosFile
        '
        resources.ApplyResources(Me.cmdPhotosFile, "cmdPhotosFile")
        Me.cmdPhotosFile.Image = My.Resources.Immagini.combo
        Me.cmdPhotosFile.Name = "cmdPhotosFile"
        '
        'txtPhotosFile
        '
        resources.ApplyResources(Me.txtPhotosFile, "txtPhotosFile")
        Me.txtPhotosFile.Name = "txtPhotosFile"
        '
        'Label124
        '
        resources.ApplyResources(Me.Label124, "Label124")
        Me.Label124.Name = "Label124"
        '
        'txtPhotoPosBitmap
        '
        resources.ApplyResources(Me.txtPhotoPosBitmap, "txtPhotoPosBitmap")
        Me.txtPhotoPosBitmap.Name = "txtPhotoPosBitmap"
        '
        'Label130
        '
        resources.ApplyResources(Me.Label130, "Label130")
        Me.Label130.Name = "Label130"
        '
        'picPhotoPosBitmap
        '
        resources.ApplyResources(Me.picPhotoPosBitmap, "picPhotoPosBitmap")
        Me.picPhotoPosBitmap.Name = "picPhotoPosBitmap"
        Me.picPhotoPosBitmap.TabStop = False
        '
        'mapicons
        '
        Me.mapicons.BackColor = System.Drawing.Color.White
        Me.mapicons.Controls.Add(Me.cmdMapIconPosBitmap)
        Me.mapicons.Controls.Add(Me.txtMapIconPosBitmap)
        Me.mapicons.Controls.Add(Me.Label63)
        Me.mapicons.Controls.Add(Me.picMapIconPosBitmap)
        resources.ApplyResources(Me.mapicons, "mapicons")
        Me.mapicons.Name = "mapicons"
        '
        'cmdMapIconPosBitmap
        '
        resources.ApplyResources(Me.cmdMapIconPosBitmap, "cmdMapIconPosBitmap")
        Me.cmdMapIconPosBitmap.Image = My.Resources.Immagini.combo
        Me.cmdMapIconPosBitmap.Name = "cmdMapIconPosBitmap"
        '
        'txtMapIconPosBitmap
        '
        resources.ApplyResources(Me.txtMapIconPosBitmap, "txtMapIconPosBitmap")
        Me.txtMapIconPosBitmap.Name = "txtMapIconPosBitmap"
        '
        'Label63
        '
        resources.ApplyResources(Me.Label63, "Label63")
        Me.Label63.Name = "Label63"
        '
        'picMapIconPosBitmap
        '
        resources.ApplyResources(Me.picMapIconPosBitmap, "picMapIconPosBitmap")
        Me.picMapIconPosBitmap.Name = "picMapIconPosBitmap"
        Me.picMapIconPosBitmap.TabStop = False
        '
        'mapcomments
        '
        Me.mapcomments.BackColor = System.Drawing.Color.White
        Me.mapcomments.Controls.Add(Me.numMapCommentSizeHeight)
        Me.mapcomments.Controls.Add(Me.numMapCommentSizeWidth)
        Me.mapcomments.Controls.Add(Me.Label202)
        Me.mapcomments.Controls.Add(Me.Label201)
        Me.mapcomments.Controls.Add(Me.numMapCommentOpacity)
        Me.mapcomments.Controls.Add(Me.cmdMapCommentBackColor)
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
        Me.mapcomments.Controls.Add(Me.cmdMapCommentText)
        Me.mapcomments.Controls.Add(Me.cmdMapCommentLineColor)
        resources.ApplyResources(Me.mapcomments, "mapcomments")
        Me.mapcomments.Name = "mapcomments"
        '
        'numMapCommentSizeHeight
        '
        Me.numMapCommentSizeHeight.Increment = New Decimal(New Integer() {10, 0, 0, 0})
        resources.ApplyResources(Me.numMapCommentSizeHeight, "numMapCommentSizeHeight")
        Me.numMapCommentSizeHeight.Maximum = New Decimal(New Integer() {300, 0, 0, 0})
        Me.numMapCommentSizeHeight.Minimum = New Decimal(New Integer() {10, 0, 0, 0})
        Me.numMapCommentSizeHeight.Name = "numMapCommentSizeHeight"
        Me.numMapCommentSizeHeight.Value = New Decimal(New Integer() {20, 0, 0, 0})
        '
        'numMapCommentSizeWidth
        '
        Me.numMapCommentSizeWidth.Increment = New Decimal(New Integer() {10, 0, 0, 0})
        resources.ApplyResources(Me.numMapCommentSizeWidth, "numMapCommentSizeWidth")
        Me.numMapCommentSizeWidth.Maximum = New Decimal(New Integer() {300, 0, 0, 0})
        Me.numMapCommentSizeWidth.Minimum = New Decimal(New Integer() {10, 0, 0, 0})
        Me.numMapCommentSizeWidth.Name = "numMapCommentSizeWidth"
        Me.numMapCommentSizeWidth.Value = New Decimal(New Integer() {130, 0, 0, 0})
        '
        'Label202
        '
        resources.ApplyResources(Me.Label202, "Label202")
        Me.Label202.Name = "Label202"
        '
        'Label201
        '
        resources.ApplyResources(Me.Label201, "Label201")
        Me.Label201.Name = "Label201"
        '
        'numMapCommentOpacity
        '
        Me.numMapCommentOpacity.DecimalPlaces = 2
        Me.numMapCommentOpacity.Increment = New Decimal(New Integer() {1, 0, 0, 65536})
        resources.ApplyResources(Me.numMapCommentOpacity, "numMapCommentOpacity")
        Me.numMapCommentOpacity.Maximum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.numMapCommentOpacity.Name = "numMapCommentOpacity"
        Me.numMapCommentOpacity.Value = New Decimal(New Integer() {25, 0, 0, 131072})
        '
        'cmdMapCommentBackColor
        '
        resources.ApplyResources(Me.cmdMapCommentBackColor, "cmdMapCommentBackColor")
        Me.cmdMapCommentBackColor.Image = My.Resources.Immagini.combo
        Me.cmdMapCommentBackColor.Name = "cmdMapCommentBackColor"
        Me.ToolTip1.SetToolTip(Me.cmdMapCommentBackColor, resources.GetString("cmdMapCommentBackColor.ToolTip"))
        '
        'Label109
        '
        resources.ApplyResources(Me.Label109, "Label109")
        Me.Label109.Name = "Label109"
        '
        'Label113
        '
        resources.ApplyResources(Me.Label113, "Label113")
        Me.Label113.Name = "Label113"
        '
        'Label111
        '
        resources.ApplyResources(Me.Label111, "Label111")
        Me.Label111.Name = "Label111"
        '
        'cboMapCommentLineWidth
        '
        Me.cboMapCommentLineWidth.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        resources.ApplyResources(Me.cboMapCommentLineWidth, "cboMapCommentLineWidth")
        Me.cboMapCommentLineWidth.Name = "cboMapCommentLineWidth"
        Me.cboMapCommentLineWidth.Sorted = True
        '
        'Label64
        '
        resources.ApplyResources(Me.Label64, "Label64")
        Me.Label64.Name = "Label64"
        '
        'lblMapCommentText
        '
        resources.ApplyResources(Me.lblMapCommentText, "lblMapCommentText")
        Me.lblMapCommentText.Name = "lblMapCommentText"
        '
        'Label108
        '
        resources.ApplyResources(Me.Label108, "Label108")
        Me.Label108.Name = "Label108"
        '
        'lblMapCommentBackColor
        '
        resources.ApplyResources(Me.lblMapCommentBackColor, "lblMapCommentBackColor")
        Me.lblMapCommentBackColor.Name = "lblMapCommentBackColor"
        '
        'Label110
        '
        resources.ApplyResources(Me.Label110, "Label110")
        Me.Label110.Name = "Label110"
        '
        'lblMapCommentLineColor
        '
        resources.ApplyResources(Me.lblMapCommentLineColor, "lblMapCommentLineColor")
        Me.lblMapCommentLineColor.Name = "lblMapCommentLineColor"
        '
        'Label112
        '
        resources.ApplyResources(Me.Label112, "Label112")
        Me.Label112.Name = "Label112"
        '
        'cmdMapCommentText
        '
        resources.ApplyResources(Me.cmdMapCommentText, "cmdMapCommentText")
        Me.cmdMapCommentText.Name = "cmdMapCommentText"
        Me.ToolTip1.SetToolTip(Me.cmdMapCommentText, resources.GetString("cmdMapCommentText.ToolTip"))
        '
        'cmdMapCommentLineColor
        '
        resources.ApplyResources(Me.cmdMapCommentLineColor, "cmdMapCommentLineColor")
        Me.cmdMapCommentLineColor.Image = My.Resources.Immagini.combo
        Me.cmdMapCommentLineColor.Name = "cmdMapCommentLineColor"
        Me.ToolTip1.SetToolTip(Me.cmdMapCommentLineColor, resources.GetString("cmdMapCommentLineColor.ToolTip"))
        '
        'vectdata
        '
        Me.vectdata.BackColor = System.Drawing.Color.White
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
        Me.vectdata.Controls.Add(Me.cmdVectdataFillColorReset)
        Me.vectdata.Controls.Add(Me.cmdVectdataFillColor)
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
        Me.vectdata.Controls.Add(Me.cmdVectdataColor)
        Me.vectdata.Controls.Add(Me.cmdMapBackColor)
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
        Me.vectdata.Controls.Add(Me.cmdVectLabText)
        resources.ApplyResources(Me.vectdata, "vectdata")
        Me.vectdata.Name = "vectdata"
        Me.vectdata.UseVisualStyleBackColor = True
        '
        'cboVectLinePattern
        '
        Me.cboVectLinePattern.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        resources.ApplyResources(Me.cboVectLinePattern, "cboVectLinePattern")
        Me.cboVectLinePattern.Items.AddRange(New Object() {resources.GetString("cboVectLinePattern.Items"), resources.GetString("cboVectLinePattern.Items1"), resources.GetString("cboVectLinePattern.Items2"), resources.GetString("cboVectLinePattern.Items3"), resources.GetString("cboVectLinePattern.Items4"), resources.GetString("cboVectLinePattern.Items5")})
        Me.cboVectLinePattern.Name = "cboVectLinePattern"
        Me.cboVectLinePattern.Sorted = True
        '
        'Label244
        '
        resources.ApplyResources(Me.Label244, "Label244")
        Me.Label244.Name = "Label244"
        '
        'lblVectPieRayUM
        '
        resources.ApplyResources(Me.lblVectPieRayUM, "lblVectPieRayUM")
        Me.lblVectPieRayUM.Name = "lblVectPieRayUM"
        '
        'Label205
        '
        resources.ApplyResources(Me.Label205, "Label205")
        Me.Label205.Name = "Label205"
        '
        'numVectdataTextRotation
        '
        Me.numVectdataTextRotation.DecimalPlaces = 1
        Me.numVectdataTextRotation.Increment = New Decimal(New Integer() {10, 0, 0, 0})
        resources.ApplyResources(Me.numVectdataTextRotation, "numVectdataTextRotation")
        Me.numVectdataTextRotation.Maximum = New Decimal(New Integer() {180, 0, 0, 0})
        Me.numVectdataTextRotation.Minimum = New Decimal(New Integer() {180, 0, 0, -2147483648})
        Me.numVectdataTextRotation.Name = "numVectdataTextRotation"
        '
        'Label206
        '
        resources.ApplyResources(Me.Label206, "Label206")
        Me.Label206.Name = "Label206"
        '
        'numVectNameMaxLen
        '
        resources.ApplyResources(Me.numVectNameMaxLen, "numVectNameMaxLen")
        Me.numVectNameMaxLen.Maximum = New Decimal(New Integer() {30, 0, 0, 0})
        Me.numVectNameMaxLen.Minimum = New Decimal(New Integer() {6, 0, 0, 0})
        Me.numVectNameMaxLen.Name = "numVectNameMaxLen"
        Me.numVectNameMaxLen.Value = New Decimal(New Integer() {20, 0, 0, 0})
        '
        'Label198
        '
        resources.ApplyResources(Me.Label198, "Label198")
        Me.Label198.Name = "Label198"
        '
        'numVectdataFillOpacity
        '
        Me.numVectdataFillOpacity.DecimalPlaces = 2
        Me.numVectdataFillOpacity.Increment = New Decimal(New Integer() {1, 0, 0, 65536})
        resources.ApplyResources(Me.numVectdataFillOpacity, "numVectdataFillOpacity")
        Me.numVectdataFillOpacity.Maximum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.numVectdataFillOpacity.Name = "numVectdataFillOpacity"
        Me.numVectdataFillOpacity.Value = New Decimal(New Integer() {25, 0, 0, 131072})
        '
        'Label196
        '
        resources.ApplyResources(Me.Label196, "Label196")
        Me.Label196.Name = "Label196"
        '
        'cmdVectdataFillColorReset
        '
        resources.ApplyResources(Me.cmdVectdataFillColorReset, "cmdVectdataFillColorReset")
        Me.cmdVectdataFillColorReset.Name = "cmdVectdataFillColorReset"
        Me.ToolTip1.SetToolTip(Me.cmdVectdataFillColorReset, resources.GetString("cmdVectdataFillColorReset.ToolTip"))
        '
        'cmdVectdataFillColor
        '
        resources.ApplyResources(Me.cmdVectdataFillColor, "cmdVectdataFillColor")
        Me.cmdVectdataFillColor.Name = "cmdVectdataFillColor"
        Me.ToolTip1.SetToolTip(Me.cmdVectdataFillColor, resources.GetString("cmdVectdataFillColor.ToolTip"))
        '
        'lblVectdataFillColor
        '
        resources.ApplyResources(Me.lblVectdataFillColor, "lblVectdataFillColor")
        Me.lblVectdataFillColor.Name = "lblVectdataFillColor"
        '
        'Label197
        '
        resources.ApplyResources(Me.Label197, "Label197")
        Me.Label197.Name = "Label197"
        '
        'Label194
        '
        resources.ApplyResources(Me.Label194, "Label194")
        Me.Label194.Name = "Label194"
        '
        'numVectPieCircles
        '
        resources.ApplyResources(Me.numVectPieCircles, "numVectPieCircles")
        Me.numVectPieCircles.Maximum = New Decimal(New Integer() {25, 0, 0, 0})
        Me.numVectPieCircles.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.numVectPieCircles.Name = "numVectPieCircles"
        Me.numVectPieCircles.Value = New Decimal(New Integer() {3, 0, 0, 0})
        '
        'Label195
        '
        resources.ApplyResources(Me.Label195, "Label195")
        Me.Label195.Name = "Label195"
        '
        'Label193
        '
        resources.ApplyResources(Me.Label193, "Label193")
        Me.Label193.Name = "Label193"
        '
        'Label192
        '
        resources.ApplyResources(Me.Label192, "Label192")
        Me.Label192.Name = "Label192"
        '
        'Label191
        '
        resources.ApplyResources(Me.Label191, "Label191")
        Me.Label191.Name = "Label191"
        '
        'numVectPieParts
        '
        resources.ApplyResources(Me.numVectPieParts, "numVectPieParts")
        Me.numVectPieParts.Maximum = New Decimal(New Integer() {72, 0, 0, 0})
        Me.numVectPieParts.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.numVectPieParts.Name = "numVectPieParts"
        Me.numVectPieParts.Value = New Decimal(New Integer() {9, 0, 0, 0})
        '
        'numVectPieStartAngle
        '
        Me.numVectPieStartAngle.DecimalPlaces = 1
        Me.numVectPieStartAngle.Increment = New Decimal(New Integer() {10, 0, 0, 0})
        resources.ApplyResources(Me.numVectPieStartAngle, "numVectPieStartAngle")
        Me.numVectPieStartAngle.Maximum = New Decimal(New Integer() {360, 0, 0, 0})
        Me.numVectPieStartAngle.Minimum = New Decimal(New Integer() {360, 0, 0, -2147483648})
        Me.numVectPieStartAngle.Name = "numVectPieStartAngle"
        Me.numVectPieStartAngle.Value = New Decimal(New Integer() {45, 0, 0, -2147483648})
        '
        'numVectPieTotAngle
        '
        Me.numVectPieTotAngle.DecimalPlaces = 1
        Me.numVectPieTotAngle.Increment = New Decimal(New Integer() {10, 0, 0, 0})
        resources.ApplyResources(Me.numVectPieTotAngle, "numVectPieTotAngle")
        Me.numVectPieTotAngle.Maximum = New Decimal(New Integer() {360, 0, 0, 0})
        Me.numVectPieTotAngle.Minimum = New Decimal(New Integer() {1, 0, 0, 65536})
        Me.numVectPieTotAngle.Name = "numVectPieTotAngle"
        Me.numVectPieTotAngle.Value = New Decimal(New Integer() {90, 0, 0, 0})
        '
        'numVectPieRay
        '
        Me.numVectPieRay.DecimalPlaces = 1
        Me.numVectPieRay.Increment = New Decimal(New Integer() {10, 0, 0, 0})
        resources.ApplyResources(Me.numVectPieRay, "numVectPieRay")
        Me.numVectPieRay.Maximum = New Decimal(New Integer() {10000, 0, 0, 0})
        Me.numVectPieRay.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.numVectPieRay.Name = "numVectPieRay"
        Me.numVectPieRay.Value = New Decimal(New Integer() {100, 0, 0, 0})
        '
        'Label189
        '
        resources.ApplyResources(Me.Label189, "Label189")
        Me.Label189.Name = "Label189"
        '
        'Label188
        '
        resources.ApplyResources(Me.Label188, "Label188")
        Me.Label188.Name = "Label188"
        '
        'Label187
        '
        resources.ApplyResources(Me.Label187, "Label187")
        Me.Label187.Name = "Label187"
        '
        'Label186
        '
        resources.ApplyResources(Me.Label186, "Label186")
        Me.Label186.Name = "Label186"
        '
        'Label185
        '
        resources.ApplyResources(Me.Label185, "Label185")
        Me.Label185.Name = "Label185"
        '
        'cmdVectdataColor
        '
        resources.ApplyResources(Me.cmdVectdataColor, "cmdVectdataColor")
        Me.cmdVectdataColor.Name = "cmdVectdataColor"
        Me.ToolTip1.SetToolTip(Me.cmdVectdataColor, resources.GetString("cmdVectdataColor.ToolTip"))
        '
        'cmdMapBackColor
        '
        resources.ApplyResources(Me.cmdMapBackColor, "cmdMapBackColor")
        Me.cmdMapBackColor.Name = "cmdMapBackColor"
        Me.ToolTip1.SetToolTip(Me.cmdMapBackColor, resources.GetString("cmdMapBackColor.ToolTip"))
        '
        'Label77
        '
        resources.ApplyResources(Me.Label77, "Label77")
        Me.Label77.Name = "Label77"
        '
        'Label78
        '
        resources.ApplyResources(Me.Label78, "Label78")
        Me.Label78.Name = "Label78"
        '
        'cboVectLineWidth
        '
        Me.cboVectLineWidth.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        resources.ApplyResources(Me.cboVectLineWidth, "cboVectLineWidth")
        Me.cboVectLineWidth.Name = "cboVectLineWidth"
        Me.cboVectLineWidth.Sorted = True
        '
        'Label59
        '
        resources.ApplyResources(Me.Label59, "Label59")
        Me.Label59.Name = "Label59"
        '
        'lblVectLabText
        '
        resources.ApplyResources(Me.lblVectLabText, "lblVectLabText")
        Me.lblVectLabText.Name = "lblVectLabText"
        '
        'Label43
        '
        resources.ApplyResources(Me.Label43, "Label43")
        Me.Label43.Name = "Label43"
        '
        'lblMapBackColor
        '
        resources.ApplyResources(Me.lblMapBackColor, "lblMapBackColor")
        Me.lblMapBackColor.Name = "lblMapBackColor"
        '
        'Label42
        '
        resources.ApplyResources(Me.Label42, "Label42")
        Me.Label42.Name = "Label42"
        '
        'lblVectdataColor
        '
        resources.ApplyResources(Me.lblVectdataColor, "lblVectdataColor")
        Me.lblVectdataColor.Name = "lblVectdataColor"
        '
        'Label18
        '
        resources.ApplyResources(Me.Label18, "Label18")
        Me.Label18.Name = "Label18"
        '
        'cmdVectLabText
        '
        resources.ApplyResources(Me.cmdVectLabText, "cmdVectLabText")
        Me.cmdVectLabText.Name = "cmdVectLabText"
        Me.ToolTip1.SetToolTip(Me.cmdVectLabText, resources.GetString("cmdVectLabText.ToolTip"))
        '
        'distance
        '
        Me.distance.BackColor = System.Drawing.Color.White
        Me.distance.Controls.Add(Me.cboRateDistanceUnit)
        Me.distance.Controls.Add(Me.cboRateTimeUnit)
        Me.distance.Controls.Add(Me.Label219)
        Me.distance.Controls.Add(Me.Label220)
        Me.distance.Controls.Add(Me.cboRateDecimal)
        Me.distance.Controls.Add(Me.Label221)
        Me.distance.Controls.Add(Me.cboSpeedDistanceUnit)
        Me.distance.Controls.Add(Me.cboSpeedTimeUnit)
        Me.distance.Controls.Add(Me.Label179)
        Me.distance.Controls.Add(Me.Label183)
        Me.distance.Controls.Add(Me.cboCourseDecimal)
        Me.distance.Controls.Add(Me.Label44)
        Me.distance.Controls.Add(Me.Label52)
        Me.distance.Controls.Add(Me.cboSpeedDecimal)
        Me.distance.Controls.Add(Me.cboCourseUnit)
        Me.distance.Controls.Add(Me.cboAreaLineWidth)
        Me.distance.Controls.Add(Me.Label100)
        Me.distance.Controls.Add(Me.cboDistanceLineWidth)
        Me.distance.Controls.Add(Me.Label99)
        Me.distance.Controls.Add(Me.Label80)
        Me.distance.Controls.Add(Me.Label81)
        Me.distance.Controls.Add(Me.cboShortDistanceDecimal)
        Me.distance.Controls.Add(Me.cboShortDistanceUnit)
        Me.distance.Controls.Add(Me.Label45)
        Me.distance.Controls.Add(Me.Label49)
        Me.distance.Controls.Add(Me.cboElevationDecimal)
        Me.distance.Controls.Add(Me.cboElevationUnit)
        Me.distance.Controls.Add(Me.lblAreaLineColor)
        Me.distance.Controls.Add(Me.Label39)
        Me.distance.Controls.Add(Me.Label40)
        Me.distance.Controls.Add(Me.cboAreaDecimal)
        Me.distance.Controls.Add(Me.cboAreaUnit)
        Me.distance.Controls.Add(Me.Label41)
        Me.distance.Controls.Add(Me.lblDistanceLineColor)
        Me.distance.Controls.Add(Me.Label29)
        Me.distance.Controls.Add(Me.Label28)
        Me.distance.Controls.Add(Me.cboDistanceDecimal)
        Me.distance.Controls.Add(Me.cboDistanceUnit)
        Me.distance.Controls.Add(Me.Label27)
        Me.distance.Controls.Add(Me.cmdAreaLineColor)
        Me.distance.Controls.Add(Me.cmdDistanceLineColor)
        Me.distance.Controls.Add(Me.Label184)
        resources.ApplyResources(Me.distance, "distance")
        Me.distance.Name = "distance"
        Me.distance.UseVisualStyleBackColor = True
        '
        'cboRateDistanceUnit
        '
        Me.cboRateDistanceUnit.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        resources.ApplyResources(Me.cboRateDistanceUnit, "cboRateDistanceUnit")
        Me.cboRateDistanceUnit.Name = "cboRateDistanceUnit"
        Me.cboRateDistanceUnit.Sorted = True
        '
        'cboRateTimeUnit
        '
        Me.cboRateTimeUnit.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        resources.ApplyResources(Me.cboRateTimeUnit, "cboRateTimeUnit")
        Me.cboRateTimeUnit.Name = "cboRateTimeUnit"
        Me.cboRateTimeUnit.Sorted = True
        '
        'Label219
        '
        resources.ApplyResources(Me.Label219, "Label219")
        Me.Label219.Name = "Label219"
        '
        'Label220
        '
        resources.ApplyResources(Me.Label220, "Label220")
        Me.Label220.Name = "Label220"
        '
        'cboRateDecimal
        '
        Me.cboRateDecimal.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        resources.ApplyResources(Me.cboRateDecimal, "cboRateDecimal")
        Me.cboRateDecimal.Name = "cboRateDecimal"
        Me.cboRateDecimal.Sorted = True
        '
        'Label221
        '
        resources.ApplyResources(Me.Label221, "Label221")
        Me.Label221.Name = "Label221"
        '
        'cboSpeedDistanceUnit
        '
        Me.cboSpeedDistanceUnit.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        resources.ApplyResources(Me.cboSpeedDistanceUnit, "cboSpeedDistanceUnit")
        Me.cboSpeedDistanceUnit.Name = "cboSpeedDistanceUnit"
        Me.cboSpeedDistanceUnit.Sorted = True
        '
        'cboSpeedTimeUnit
        '
        Me.cboSpeedTimeUnit.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        resources.ApplyResources(Me.cboSpeedTimeUnit, "cboSpeedTimeUnit")
        Me.cboSpeedTimeUnit.Name = "cboSpeedTimeUnit"
        Me.cboSpeedTimeUnit.Sorted = True
        '
        'Label179
        '
        resources.ApplyResources(Me.Label179, "Label179")
        Me.Label179.Name = "Label179"
        '
        'Label183
        '
        resources.ApplyResources(Me.Label183, "Label183")
        Me.Label183.Name = "Label183"
        '
        'cboCourseDecimal
        '
        Me.cboCourseDecimal.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        resources.ApplyResources(Me.cboCourseDecimal, "cboCourseDecimal")
        Me.cboCourseDecimal.Name = "cboCourseDecimal"
        Me.cboCourseDecimal.Sorted = True
        '
        'Label44
        '
        resources.ApplyResources(Me.Label44, "Label44")
        Me.Label44.Name = "Label44"
        '
        'Label52
        '
        resources.ApplyResources(Me.Label52, "Label52")
        Me.Label52.Name = "Label52"
        '
        'cboSpeedDecimal
        '
        Me.cboSpeedDecimal.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        resources.ApplyResources(Me.cboSpeedDecimal, "cboSpeedDecimal")
        Me.cboSpeedDecimal.Name = "cboSpeedDecimal"
        Me.cboSpeedDecimal.Sorted = True
        '
        'cboCourseUnit
        '
        Me.cboCourseUnit.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        resources.ApplyResources(Me.cboCourseUnit, "cboCourseUnit")
        Me.cboCourseUnit.Name = "cboCourseUnit"
        Me.cboCourseUnit.Sorted = True
        '
        'cboAreaLineWidth
        '
        Me.cboAreaLineWidth.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        resources.ApplyResources(Me.cboAreaLineWidth, "cboAreaLineWidth")
        Me.cboAreaLineWidth.Name = "cboAreaLineWidth"
        Me.cboAreaLineWidth.Sorted = True
        '
        'Label100
        '
        resources.ApplyResources(Me.Label100, "Label100")
        Me.Label100.Name = "Label100"
        '
        'cboDistanceLineWidth
        '
        Me.cboDistanceLineWidth.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        resources.ApplyResources(Me.cboDistanceLineWidth, "cboDistanceLineWidth")
        Me.cboDistanceLineWidth.Name = "cboDistanceLineWidth"
        Me.cboDistanceLineWidth.Sorted = True
        '
        'Label99
        '
        resources.ApplyResources(Me.Label99, "Label99")
        Me.Label99.Name = "Label99"
        '
        'Label80
        '
        resources.ApplyResources(Me.Label80, "Label80")
        Me.Label80.Name = "Label80"
        '
        'Label81
        '
        resources.ApplyResources(Me.Label81, "Label81")
        Me.Label81.Name = "Label81"
        '
        'cboShortDistanceDecimal
        '
        Me.cboShortDistanceDecimal.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        resources.ApplyResources(Me.cboShortDistanceDecimal, "cboShortDistanceDecimal")
        Me.cboShortDistanceDecimal.Name = "cboShortDistanceDecimal"
        Me.cboShortDistanceDecimal.Sorted = True
        '
        'cboShortDistanceUnit
        '
        Me.cboShortDistanceUnit.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        resources.ApplyResources(Me.cboShortDistanceUnit, "cboShortDistanceUnit")
        Me.cboShortDistanceUnit.Name = "cboShortDistanceUnit"
        Me.cboShortDistanceUnit.Sorted = True
        '
        'Label45
        '
        resources.ApplyResources(Me.Label45, "Label45")
        Me.Label45.Name = "Label45"
        '
        'Label49
        '
        resources.ApplyResources(Me.Label49, "Label49")
        Me.Label49.Name = "Label49"
        '
        'cboElevationDecimal
        '
        Me.cboElevationDecimal.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        resources.ApplyResources(Me.cboElevationDecimal, "cboElevationDecimal")
        Me.cboElevationDecimal.Name = "cboElevationDecimal"
        Me.cboElevationDecimal.Sorted = True
        '
        'cboElevationUnit
        '
        Me.cboElevationUnit.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        resources.ApplyResources(Me.cboElevationUnit, "cboElevationUnit")
        Me.cboElevationUnit.Name = "cboElevationUnit"
        Me.cboElevationUnit.Sorted = True
        '
        'lblAreaLineColor
        '
        resources.ApplyResources(Me.lblAreaLineColor, "lblAreaLineColor")
        Me.lblAreaLineColor.Name = "lblAreaLineColor"
        '
        'Label39
        '
        resources.ApplyResources(Me.Label39, "Label39")
        Me.Label39.Name = "Label39"
        '
        'Label40
        '
        resources.ApplyResources(Me.Label40, "Label40")
        Me.Label40.Name = "Label40"
        '
        'cboAreaDecimal
        '
        Me.cboAreaDecimal.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        resources.ApplyResources(Me.cboAreaDecimal, "cboAreaDecimal")
        Me.cboAreaDecimal.Name = "cboAreaDecimal"
        Me.cboAreaDecimal.Sorted = True
        '
        'cboAreaUnit
        '
        Me.cboAreaUnit.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        resources.ApplyResources(Me.cboAreaUnit, "cboAreaUnit")
        Me.cboAreaUnit.Name = "cboAreaUnit"
        Me.cboAreaUnit.Sorted = True
        '
        'Label41
        '
        resources.ApplyResources(Me.Label41, "Label41")
        Me.Label41.Name = "Label41"
        '
        'lblDistanceLineColor
        '
        resources.ApplyResources(Me.lblDistanceLineColor, "lblDistanceLineColor")
        Me.lblDistanceLineColor.Name = "lblDistanceLineColor"
        '
        'Label29
        '
        resources.ApplyResources(Me.Label29, "Label29")
        Me.Label29.Name = "Label29"
        '
        'Label28
        '
        resources.ApplyResources(Me.Label28, "Label28")
        Me.Label28.Name = "Label28"
        '
        'cboDistanceDecimal
        '
        Me.cboDistanceDecimal.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        resources.ApplyResources(Me.cboDistanceDecimal, "cboDistanceDecimal")
        Me.cboDistanceDecimal.Name = "cboDistanceDecimal"
        Me.cboDistanceDecimal.Sorted = True
        '
        'cboDistanceUnit
        '
        Me.cboDistanceUnit.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        resources.ApplyResources(Me.cboDistanceUnit, "cboDistanceUnit")
        Me.cboDistanceUnit.Name = "cboDistanceUnit"
        Me.cboDistanceUnit.Sorted = True
        '
        'Label27
        '
        resources.ApplyResources(Me.Label27, "Label27")
        Me.Label27.Name = "Label27"
        '
        'cmdAreaLineColor
        '
        resources.ApplyResources(Me.cmdAreaLineColor, "cmdAreaLineColor")
        Me.cmdAreaLineColor.Name = "cmdAreaLineColor"
        Me.ToolTip1.SetToolTip(Me.cmdAreaLineColor, resources.GetString("cmdAreaLineColor.ToolTip"))
        '
        'cmdDistanceLineColor
        '
        resources.ApplyResources(Me.cmdDistanceLineColor, "cmdDistanceLineColor")
        Me.cmdDistanceLineColor.Image = My.Resources.Immagini.combo
        Me.cmdDistanceLineColor.Name = "cmdDistanceLineColor"
        Me.ToolTip1.SetToolTip(Me.cmdDistanceLineColor, resources.GetString("cmdDistanceLineColor.ToolTip"))
        '
        'Label184
        '
        resources.ApplyResources(Me.Label184, "Label184")
        Me.Label184.Name = "Label184"
        '
        'routing
        '
        Me.routing.BackColor = System.Drawing.Color.White
        Me.routing.Controls.Add(Me.lnkServiceGeocoding)
        Me.routing.Controls.Add(Me.txtServiceKey)
        Me.routing.Controls.Add(Me.Label214)
        Me.routing.Controls.Add(Me.grpTypeTrack)
        Me.routing.Controls.Add(Me.grpTypeTransport)
        resources.ApplyResources(Me.routing, "routing")
        Me.routing.Name = "routing"
        '
        'lnkServiceGeocoding
        '
        resources.ApplyResources(Me.lnkServiceGeocoding, "lnkServiceGeocoding")
        Me.lnkServiceGeocoding.Name = "lnkServiceGeocoding"
        Me.lnkServiceGeocoding.TabStop = True
        '
        'txtServiceKey
        '
        resources.ApplyResources(Me.txtServiceKey, "txtServiceKey")
        Me.txtServiceKey.Name = "txtServiceKey"
        '
        'Label214
        '
        resources.ApplyResources(Me.Label214, "Label214")
        Me.Label214.Name = "Label214"
        '
        'grpTypeTrack
        '
        Me.grpTypeTrack.Controls.Add(Me.optShortest)
        Me.grpTypeTrack.Controls.Add(Me.optFastest)
        resources.ApplyResources(Me.grpTypeTrack, "grpTypeTrack")
        Me.grpTypeTrack.Name = "grpTypeTrack"
        Me.grpTypeTrack.TabStop = False
        '
        'optShortest
        '
        resources.ApplyResources(Me.optShortest, "optShortest")
        Me.optShortest.Name = "optShortest"
        Me.optShortest.UseVisualStyleBackColor = True
        '
        'optFastest
        '
        resources.ApplyResources(Me.optFastest, "optFastest")
        Me.optFastest.Checked = True
        Me.optFastest.Name = "optFastest"
        Me.optFastest.TabStop = True
        Me.optFastest.UseVisualStyleBackColor = True
        '
        'grpTypeTransport
        '
        Me.grpTypeTransport.Controls.Add(Me.optFoot)
        Me.grpTypeTransport.Controls.Add(Me.optBicycle)
        Me.grpTypeTransport.Controls.Add(Me.optMotorcar)
        resources.ApplyResources(Me.grpTypeTransport, "grpTypeTransport")
        Me.grpTypeTransport.Name = "grpTypeTransport"
        Me.grpTypeTransport.TabStop = False
        '
        'optFoot
        '
        resources.ApplyResources(Me.optFoot, "optFoot")
        Me.optFoot.Name = "optFoot"
        Me.optFoot.UseVisualStyleBackColor = True
        '
        'optBicycle
        '
        resources.ApplyResources(Me.optBicycle, "optBicycle")
        Me.optBicycle.Name = "optBicycle"
        Me.optBicycle.UseVisualStyleBackColor = True
        '
        'optMotorcar
        '
        resources.ApplyResources(Me.optMotorcar, "optMotorcar")
        Me.optMotorcar.Checked = True
        Me.optMotorcar.Name = "optMotorcar"
        Me.optMotorcar.TabStop = True
        Me.optMotorcar.UseVisualStyleBackColor = True
        '
        'grids
        '
        Me.grids.BackColor = System.Drawing.Color.White
        Me.grids.Controls.Add(Me.Label226)
        Me.grids.Controls.Add(Me.cmdResetWebGrid)
        Me.grids.Controls.Add(Me.cmdSetWebGrid)
        Me.grids.Controls.Add(Me.cboGridLonLatCoordFormat)
        Me.grids.Controls.Add(Me.Label114)
        Me.grids.Controls.Add(Me.lblGridAltTextBackColor)
        Me.grids.Controls.Add(Me.Label118)
        Me.grids.Controls.Add(Me.lblGridAltText)
        Me.grids.Controls.Add(Me.Label120)
        Me.grids.Controls.Add(Me.lblGridLonLatTextBackColor)
        Me.grids.Controls.Add(Me.Label117)
        Me.grids.Controls.Add(Me.lblGridLonLatText)
        Me.grids.Controls.Add(Me.Label115)
        Me.grids.Controls.Add(Me.cmdResetAltGrid)
        Me.grids.Controls.Add(Me.cmdSetAltGrid)
        Me.grids.Controls.Add(Me.cboGridEastWidth)
        Me.grids.Controls.Add(Me.cboGridNorthWidth)
        Me.grids.Controls.Add(Me.cboGridStdLatWidth)
        Me.grids.Controls.Add(Me.cboGridLatWidth)
        Me.grids.Controls.Add(Me.Label103)
        Me.grids.Controls.Add(Me.cboGridStdLonWidth)
        Me.grids.Controls.Add(Me.Label104)
        Me.grids.Controls.Add(Me.Label102)
        Me.grids.Controls.Add(Me.cboGridLonWidth)
        Me.grids.Controls.Add(Me.Label101)
        Me.grids.Controls.Add(Me.lblGridEastColor)
        Me.grids.Controls.Add(Me.lblGridNorthColor)
        Me.grids.Controls.Add(Me.Label48)
        Me.grids.Controls.Add(Me.Label56)
        Me.grids.Controls.Add(Me.lblGridStdLatColor)
        Me.grids.Controls.Add(Me.lblGridStdLonColor)
        Me.grids.Controls.Add(Me.lblGridLatColor)
        Me.grids.Controls.Add(Me.lblGridLonColor)
        Me.grids.Controls.Add(Me.Label11)
        Me.grids.Controls.Add(Me.Label10)
        Me.grids.Controls.Add(Me.Label9)
        Me.grids.Controls.Add(Me.Label8)
        Me.grids.Controls.Add(Me.cmdGridAltTextBackColor)
        Me.grids.Controls.Add(Me.cmdGridAltText)
        Me.grids.Controls.Add(Me.cmdGridLonLatTextBackColor)
        Me.grids.Controls.Add(Me.cmdGridLonLatText)
        Me.grids.Controls.Add(Me.cmdGridStdLatColor)
        Me.grids.Controls.Add(Me.cmdGridStdLonColor)
        Me.grids.Controls.Add(Me.cmdGridEastColor)
        Me.grids.Controls.Add(Me.cmdGridNorthColor)
        Me.grids.Controls.Add(Me.cmdGridLatColor)
        Me.grids.Controls.Add(Me.cmdGridLonColor)
        resources.ApplyResources(Me.grids, "grids")
        Me.grids.Name = "grids"
        Me.grids.UseVisualStyleBackColor = True
        '
        'Label226
        '
        resources.ApplyResources(Me.Label226, "Label226")
        Me.Label226.Name = "Label226"
        '
        'cmdResetWebGrid
        '
        resources.ApplyResources(Me.cmdResetWebGrid, "cmdResetWebGrid")
        Me.cmdResetWebGrid.Name = "cmdResetWebGrid"
        '
        'cmdSetWebGrid
        '
        resources.ApplyResources(Me.cmdSetWebGrid, "cmdSetWebGrid")
        Me.cmdSetWebGrid.Name = "cmdSetWebGrid"
        '
        'cboGridLonLatCoordFormat
        '
        Me.cboGridLonLatCoordFormat.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        resources.ApplyResources(Me.cboGridLonLatCoordFormat, "cboGridLonLatCoordFormat")
        Me.cboGridLonLatCoordFormat.Name = "cboGridLonLatCoordFormat"
        '
        'Label114
        '
        resources.ApplyResources(Me.Label114, "Label114")
        Me.Label114.Name = "Label114"
        '
        'lblGridAltTextBackColor
        '
        resources.ApplyResources(Me.lblGridAltTextBackColor, "lblGridAltTextBackColor")
        Me.lblGridAltTextBackColor.Name = "lblGridAltTextBackColor"
        '
        'Label118
        '
        resources.ApplyResources(Me.Label118, "Label118")
        Me.Label118.Name = "Label118"
        '
        'lblGridAltText
        '
        resources.ApplyResources(Me.lblGridAltText, "lblGridAltText")
        Me.lblGridAltText.Name = "lblGridAltText"
        '
        'Label120
        '
        resources.ApplyResources(Me.Label120, "Label120")
        Me.Label120.Name = "Label120"
        '
        'lblGridLonLatTextBackColor
        '
        resources.ApplyResources(Me.lblGridLonLatTextBackColor, "lblGridLonLatTextBackColor")
        Me.lblGridLonLatTextBackColor.Name = "lblGridLonLatTextBackColor"
        '
        'Label117
        '
        resources.ApplyResources(Me.Label117, "Label117")
        Me.Label117.Name = "Label117"
        '
        'lblGridLonLatText
        '
        resources.ApplyResources(Me.lblGridLonLatText, "lblGridLonLatText")
        Me.lblGridLonLatText.Name = "lblGridLonLatText"
        '
        'Label115
        '
        resources.ApplyResources(Me.Label115, "Label115")
        Me.Label115.Name = "Label115"
        '
        'cmdResetAltGrid
        '
        resources.ApplyResources(Me.cmdResetAltGrid, "cmdResetAltGrid")
        Me.cmdResetAltGrid.Name = "cmdResetAltGrid"
        '
        'cmdSetAltGrid
        '
        resources.ApplyResources(Me.cmdSetAltGrid, "cmdSetAltGrid")
        Me.cmdSetAltGrid.Name = "cmdSetAltGrid"
        '
        'cboGridEastWidth
        '
        Me.cboGridEastWidth.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        resources.ApplyResources(Me.cboGridEastWidth, "cboGridEastWidth")
        Me.cboGridEastWidth.Name = "cboGridEastWidth"
        Me.cboGridEastWidth.Sorted = True
        '
        'cboGridNorthWidth
        '
        Me.cboGridNorthWidth.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        resources.ApplyResources(Me.cboGridNorthWidth, "cboGridNorthWidth")
        Me.cboGridNorthWidth.Name = "cboGridNorthWidth"
        Me.cboGridNorthWidth.Sorted = True
        '
        'cboGridStdLatWidth
        '
        Me.cboGridStdLatWidth.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        resources.ApplyResources(Me.cboGridStdLatWidth, "cboGridStdLatWidth")
        Me.cboGridStdLatWidth.Name = "cboGridStdLatWidth"
        Me.cboGridStdLatWidth.Sorted = True
        '
        'cboGridLatWidth
        '
        Me.cboGridLatWidth.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        resources.ApplyResources(Me.cboGridLatWidth, "cboGridLatWidth")
        Me.cboGridLatWidth.Name = "cboGridLatWidth"
        Me.cboGridLatWidth.Sorted = True
        '
        'Label103
        '
        resources.ApplyResources(Me.Label103, "Label103")
        Me.Label103.Name = "Label103"
        '
        'cboGridStdLonWidth
        '
        Me.cboGridStdLonWidth.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        resources.ApplyResources(Me.cboGridStdLonWidth, "cboGridStdLonWidth")
        Me.cboGridStdLonWidth.Name = "cboGridStdLonWidth"
        Me.cboGridStdLonWidth.Sorted = True
        '
        'Label104
        '
        resources.ApplyResources(Me.Label104, "Label104")
        Me.Label104.Name = "Label104"
        '
        'Label102
        '
        resources.ApplyResources(Me.Label102, "Label102")
        Me.Label102.Name = "Label102"
        '
        'cboGridLonWidth
        '
        Me.cboGridLonWidth.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        resources.ApplyResources(Me.cboGridLonWidth, "cboGridLonWidth")
        Me.cboGridLonWidth.Name = "cboGridLonWidth"
        Me.cboGridLonWidth.Sorted = True
        '
        'Label101
        '
        resources.ApplyResources(Me.Label101, "Label101")
        Me.Label101.Name = "Label101"
        '
        'lblGridEastColor
        '
        resources.ApplyResources(Me.lblGridEastColor, "lblGridEastColor")
        Me.lblGridEastColor.Name = "lblGridEastColor"
        '
        'lblGridNorthColor
        '
        resources.ApplyResources(Me.lblGridNorthColor, "lblGridNorthColor")
        Me.lblGridNorthColor.Name = "lblGridNorthColor"
        '
        'Label48
        '
        resources.ApplyResources(Me.Label48, "Label48")
        Me.Label48.Name = "Label48"
        '
        'Label56
        '
        resources.ApplyResources(Me.Label56, "Label56")
        Me.Label56.Name = "Label56"
    End Sub

End Class
End Namespace
