Namespace OkMap
Partial Class frmMdiUtPreferences
    Inherits WeifenLuo.WinFormsUI.Docking.DockContent


    'NOTA: la procedura che segue è richiesta da Progettazione Windows Form
    'Può essere modificata in Progettazione Windows Form.  
    'Non modificarla mediante l'editor del codice.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentPart4()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmMdiUtPreferences))
        resources.ApplyResources(Me.lblGridStdLatColor, "lblGridStdLatColor")
        Me.lblGridStdLatColor.Name = "lblGridStdLatColor"
        resources.ApplyResources(Me.lblGridStdLonColor, "lblGridStdLonColor")
        Me.lblGridStdLonColor.Name = "lblGridStdLonColor"
        resources.ApplyResources(Me.lblGridLatColor, "lblGridLatColor")
        Me.lblGridLatColor.Name = "lblGridLatColor"
        resources.ApplyResources(Me.lblGridLonColor, "lblGridLonColor")
        Me.lblGridLonColor.Name = "lblGridLonColor"
        resources.ApplyResources(Me.Label11, "Label11")
        Me.Label11.Name = "Label11"
        resources.ApplyResources(Me.Label10, "Label10")
        Me.Label10.Name = "Label10"
        resources.ApplyResources(Me.Label9, "Label9")
        Me.Label9.Name = "Label9"
        resources.ApplyResources(Me.Label8, "Label8")
        Me.Label8.Name = "Label8"
        resources.ApplyResources(Me.cmdGridAltTextBackColor, "cmdGridAltTextBackColor")
        Me.cmdGridAltTextBackColor.Name = "cmdGridAltTextBackColor"
        Me.ToolTip1.SetToolTip(Me.cmdGridAltTextBackColor, resources.GetString("cmdGridAltTextBackColor.ToolTip"))
        resources.ApplyResources(Me.cmdGridAltText, "cmdGridAltText")
        Me.cmdGridAltText.Image = My.Resources.Immagini.combo
        Me.cmdGridAltText.Name = "cmdGridAltText"
        Me.ToolTip1.SetToolTip(Me.cmdGridAltText, resources.GetString("cmdGridAltText.ToolTip"))
        resources.ApplyResources(Me.cmdGridLonLatTextBackColor, "cmdGridLonLatTextBackColor")
        Me.cmdGridLonLatTextBackColor.Name = "cmdGridLonLatTextBackColor"
        Me.ToolTip1.SetToolTip(Me.cmdGridLonLatTextBackColor, resources.GetString("cmdGridLonLatTextBackColor.ToolTip"))
        resources.ApplyResources(Me.cmdGridLonLatText, "cmdGridLonLatText")
        Me.cmdGridLonLatText.Image = My.Resources.Immagini.combo
        Me.cmdGridLonLatText.Name = "cmdGridLonLatText"
        Me.ToolTip1.SetToolTip(Me.cmdGridLonLatText, resources.GetString("cmdGridLonLatText.ToolTip"))
        resources.ApplyResources(Me.cmdGridStdLatColor, "cmdGridStdLatColor")
        Me.cmdGridStdLatColor.Name = "cmdGridStdLatColor"
        Me.ToolTip1.SetToolTip(Me.cmdGridStdLatColor, resources.GetString("cmdGridStdLatColor.ToolTip"))
        resources.ApplyResources(Me.cmdGridStdLonColor, "cmdGridStdLonColor")
        Me.cmdGridStdLonColor.Name = "cmdGridStdLonColor"
        Me.ToolTip1.SetToolTip(Me.cmdGridStdLonColor, resources.GetString("cmdGridStdLonColor.ToolTip"))
        resources.ApplyResources(Me.cmdGridEastColor, "cmdGridEastColor")
        Me.cmdGridEastColor.Name = "cmdGridEastColor"
        Me.ToolTip1.SetToolTip(Me.cmdGridEastColor, resources.GetString("cmdGridEastColor.ToolTip"))
        resources.ApplyResources(Me.cmdGridNorthColor, "cmdGridNorthColor")
        Me.cmdGridNorthColor.Name = "cmdGridNorthColor"
        Me.ToolTip1.SetToolTip(Me.cmdGridNorthColor, resources.GetString("cmdGridNorthColor.ToolTip"))
        resources.ApplyResources(Me.cmdGridLatColor, "cmdGridLatColor")
        Me.cmdGridLatColor.Name = "cmdGridLatColor"
        Me.ToolTip1.SetToolTip(Me.cmdGridLatColor, resources.GetString("cmdGridLatColor.ToolTip"))
        resources.ApplyResources(Me.cmdGridLonColor, "cmdGridLonColor")
        Me.cmdGridLonColor.Name = "cmdGridLonColor"
        Me.ToolTip1.SetToolTip(Me.cmdGridLonColor, resources.GetString("cmdGridLonColor.ToolTip"))
        '
        'georef
        '
        Me.georef.BackColor = System.Drawing.Color.White
        Me.georef.Controls.Add(Me.lblGeoRefTextBackColor)
        Me.georef.Controls.Add(Me.Label170)
        Me.georef.Controls.Add(Me.lblGeoRefText)
        Me.georef.Controls.Add(Me.Label173)
        Me.georef.Controls.Add(Me.cmdGeoRefTextBackColor)
        Me.georef.Controls.Add(Me.cmdGeoRefText)
        Me.georef.Controls.Add(Me.picGeoRefPosBitmap)
        Me.georef.Controls.Add(Me.cmdGeoRefPosBitmap)
        Me.georef.Controls.Add(Me.txtGeoRefPosBitmap)
        Me.georef.Controls.Add(Me.Label25)
        resources.ApplyResources(Me.georef, "georef")
        Me.georef.Name = "georef"
        Me.georef.UseVisualStyleBackColor = True
        '
        'lblGeoRefTextBackColor
        '
        resources.ApplyResources(Me.lblGeoRefTextBackColor, "lblGeoRefTextBackColor")
        Me.lblGeoRefTextBackColor.Name = "lblGeoRefTextBackColor"
        '
        'Label170
        '
        resources.ApplyResources(Me.Label170, "Label170")
        Me.Label170.Name = "Label170"
        '
        'lblGeoRefText
        '
        resources.ApplyResources(Me.lblGeoRefText, "lblGeoRefText")
        Me.lblGeoRefText.Name = "lblGeoRefText"
        '
        'Label173
        '
        resources.ApplyResources(Me.Label173, "Label173")
        Me.Label173.Name = "Label173"
        '
        'cmdGeoRefTextBackColor
        '
        resources.ApplyResources(Me.cmdGeoRefTextBackColor, "cmdGeoRefTextBackColor")
        Me.cmdGeoRefTextBackColor.Name = "cmdGeoRefTextBackColor"
        Me.ToolTip1.SetToolTip(Me.cmdGeoRefTextBackColor, resources.GetString("cmdGeoRefTextBackColor.ToolTip"))
        '
        'cmdGeoRefText
        '
        resources.ApplyResources(Me.cmdGeoRefText, "cmdGeoRefText")
        Me.cmdGeoRefText.Image = My.Resources.Immagini.combo
        Me.cmdGeoRefText.Name = "cmdGeoRefText"
        Me.ToolTip1.SetToolTip(Me.cmdGeoRefText, resources.GetString("cmdGeoRefText.ToolTip"))
        '
        'picGeoRefPosBitmap
        '
        resources.ApplyResources(Me.picGeoRefPosBitmap, "picGeoRefPosBitmap")
        Me.picGeoRefPosBitmap.Name = "picGeoRefPosBitmap"
        Me.picGeoRefPosBitmap.TabStop = False
        '
        'cmdGeoRefPosBitmap
        '
        resources.ApplyResources(Me.cmdGeoRefPosBitmap, "cmdGeoRefPosBitmap")
        Me.cmdGeoRefPosBitmap.Image = My.Resources.Immagini.combo
        Me.cmdGeoRefPosBitmap.Name = "cmdGeoRefPosBitmap"
        '
        'txtGeoRefPosBitmap
        '
        resources.ApplyResources(Me.txtGeoRefPosBitmap, "txtGeoRefPosBitmap")
        Me.txtGeoRefPosBitmap.Name = "txtGeoRefPosBitmap"
        '
        'Label25
        '
        resources.ApplyResources(Me.Label25, "Label25")
        Me.Label25.Name = "Label25"
        '
        'gps
        '
        Me.gps.BackColor = System.Drawing.Color.White
        Me.gps.Controls.Add(Me.gpbGPSTransferMode)
        Me.gps.Controls.Add(Me.cmdGpsSerialPort)
        Me.gps.Controls.Add(Me.Label31)
        Me.gps.Controls.Add(Me.cboGpsSerialTransferBaud)
        Me.gps.Controls.Add(Me.Label30)
        Me.gps.Controls.Add(Me.cboGpsSerialStopBits)
        Me.gps.Controls.Add(Me.Label23)
        Me.gps.Controls.Add(Me.cboGpsSerialParity)
        Me.gps.Controls.Add(Me.Label22)
        Me.gps.Controls.Add(Me.cboGpsSerialPort)
        Me.gps.Controls.Add(Me.txtGpsDebugFile)
        Me.gps.Controls.Add(Me.Label15)
        Me.gps.Controls.Add(Me.Label19)
        Me.gps.Controls.Add(Me.cboGpsTransferDatum)
        Me.gps.Controls.Add(Me.Label14)
        Me.gps.Controls.Add(Me.cboGpsMaker)
        Me.gps.Controls.Add(Me.cmdGpsDebugFile)
        resources.ApplyResources(Me.gps, "gps")
        Me.gps.Name = "gps"
        Me.gps.UseVisualStyleBackColor = True
        '
        'gpbGPSTransferMode
        '
        Me.gpbGPSTransferMode.Controls.Add(Me.chkGPSTurnoff)
        Me.gpbGPSTransferMode.Controls.Add(Me.chkGPSTracks)
        Me.gpbGPSTransferMode.Controls.Add(Me.chkGPSRoutes)
        Me.gpbGPSTransferMode.Controls.Add(Me.chkGPSWaypoints)
        Me.gpbGPSTransferMode.Controls.Add(Me.chkGPSUpload)
        Me.gpbGPSTransferMode.Controls.Add(Me.chkGPSDownload)
        resources.ApplyResources(Me.gpbGPSTransferMode, "gpbGPSTransferMode")
        Me.gpbGPSTransferMode.Name = "gpbGPSTransferMode"
        Me.gpbGPSTransferMode.TabStop = False
        '
        'chkGPSTurnoff
        '
        resources.ApplyResources(Me.chkGPSTurnoff, "chkGPSTurnoff")
        Me.chkGPSTurnoff.Name = "chkGPSTurnoff"
        Me.chkGPSTurnoff.UseVisualStyleBackColor = True
        '
        'chkGPSTracks
        '
        resources.ApplyResources(Me.chkGPSTracks, "chkGPSTracks")
        Me.chkGPSTracks.Name = "chkGPSTracks"
        Me.chkGPSTracks.UseVisualStyleBackColor = True
        '
        'chkGPSRoutes
        '
        resources.ApplyResources(Me.chkGPSRoutes, "chkGPSRoutes")
        Me.chkGPSRoutes.Name = "chkGPSRoutes"
        Me.chkGPSRoutes.UseVisualStyleBackColor = True
        '
        'chkGPSWaypoints
        '
        resources.ApplyResources(Me.chkGPSWaypoints, "chkGPSWaypoints")
        Me.chkGPSWaypoints.Name = "chkGPSWaypoints"
        Me.chkGPSWaypoints.UseVisualStyleBackColor = True
        '
        'chkGPSUpload
        '
        resources.ApplyResources(Me.chkGPSUpload, "chkGPSUpload")
        Me.chkGPSUpload.Name = "chkGPSUpload"
        Me.chkGPSUpload.UseVisualStyleBackColor = True
        '
        'chkGPSDownload
        '
        resources.ApplyResources(Me.chkGPSDownload, "chkGPSDownload")
        Me.chkGPSDownload.Name = "chkGPSDownload"
        Me.chkGPSDownload.UseVisualStyleBackColor = True
        '
        'cmdGpsSerialPort
        '
        resources.ApplyResources(Me.cmdGpsSerialPort, "cmdGpsSerialPort")
        Me.cmdGpsSerialPort.Name = "cmdGpsSerialPort"
        Me.cmdGpsSerialPort.UseVisualStyleBackColor = True
        '
        'Label31
        '
        resources.ApplyResources(Me.Label31, "Label31")
        Me.Label31.Name = "Label31"
        '
        'cboGpsSerialTransferBaud
        '
        Me.cboGpsSerialTransferBaud.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        resources.ApplyResources(Me.cboGpsSerialTransferBaud, "cboGpsSerialTransferBaud")
        Me.cboGpsSerialTransferBaud.Name = "cboGpsSerialTransferBaud"
        '
        'Label30
        '
        resources.ApplyResources(Me.Label30, "Label30")
        Me.Label30.Name = "Label30"
        '
        'cboGpsSerialStopBits
        '
        Me.cboGpsSerialStopBits.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        resources.ApplyResources(Me.cboGpsSerialStopBits, "cboGpsSerialStopBits")
        Me.cboGpsSerialStopBits.Name = "cboGpsSerialStopBits"
        Me.cboGpsSerialStopBits.Sorted = True
        '
        'Label23
        '
        resources.ApplyResources(Me.Label23, "Label23")
        Me.Label23.Name = "Label23"
        '
        'cboGpsSerialParity
        '
        Me.cboGpsSerialParity.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        resources.ApplyResources(Me.cboGpsSerialParity, "cboGpsSerialParity")
        Me.cboGpsSerialParity.Name = "cboGpsSerialParity"
        Me.cboGpsSerialParity.Sorted = True
        '
        'Label22
        '
        resources.ApplyResources(Me.Label22, "Label22")
        Me.Label22.Name = "Label22"
        '
        'cboGpsSerialPort
        '
        Me.cboGpsSerialPort.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        resources.ApplyResources(Me.cboGpsSerialPort, "cboGpsSerialPort")
        Me.cboGpsSerialPort.Name = "cboGpsSerialPort"
        Me.cboGpsSerialPort.Sorted = True
        '
        'txtGpsDebugFile
        '
        resources.ApplyResources(Me.txtGpsDebugFile, "txtGpsDebugFile")
        Me.txtGpsDebugFile.Name = "txtGpsDebugFile"
        '
        'Label15
        '
        resources.ApplyResources(Me.Label15, "Label15")
        Me.Label15.Name = "Label15"
        '
        'Label19
        '
        resources.ApplyResources(Me.Label19, "Label19")
        Me.Label19.Name = "Label19"
        '
        'cboGpsTransferDatum
        '
        Me.cboGpsTransferDatum.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        resources.ApplyResources(Me.cboGpsTransferDatum, "cboGpsTransferDatum")
        Me.cboGpsTransferDatum.Name = "cboGpsTransferDatum"
        Me.cboGpsTransferDatum.Sorted = True
        '
        'Label14
        '
        resources.ApplyResources(Me.Label14, "Label14")
        Me.Label14.Name = "Label14"
        '
        'cboGpsMaker
        '
        Me.cboGpsMaker.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        resources.ApplyResources(Me.cboGpsMaker, "cboGpsMaker")
        Me.cboGpsMaker.Name = "cboGpsMaker"
        Me.cboGpsMaker.Sorted = True
        '
        'cmdGpsDebugFile
        '
        resources.ApplyResources(Me.cmdGpsDebugFile, "cmdGpsDebugFile")
        Me.cmdGpsDebugFile.Image = My.Resources.Immagini.combo
        Me.cmdGpsDebugFile.Name = "cmdGpsDebugFile"
        '
        'nmea
        '
        Me.nmea.BackColor = System.Drawing.Color.White
        Me.nmea.Controls.Add(Me.cmdNmeaSerialPort)
        Me.nmea.Controls.Add(Me.Label33)
        Me.nmea.Controls.Add(Me.cboNmeaSerialStopBits)
        Me.nmea.Controls.Add(Me.Label34)
        Me.nmea.Controls.Add(Me.cboNmeaSerialParity)
        Me.nmea.Controls.Add(Me.Label35)
        Me.nmea.Controls.Add(Me.cboNmeaSerialPort)
        Me.nmea.Controls.Add(Me.txtNmeaDebugFile)
        Me.nmea.Controls.Add(Me.Label36)
        Me.nmea.Controls.Add(Me.Label32)
        Me.nmea.Controls.Add(Me.cboNmeaSerialTransferBaud)
        Me.nmea.Controls.Add(Me.Label20)
        Me.nmea.Controls.Add(Me.cboNmeaTransferDatum)
        Me.nmea.Controls.Add(Me.cmdNmeaDebugFile)
        resources.ApplyResources(Me.nmea, "nmea")
        Me.nmea.Name = "nmea"
        Me.nmea.UseVisualStyleBackColor = True
        '
        'cmdNmeaSerialPort
        '
        resources.ApplyResources(Me.cmdNmeaSerialPort, "cmdNmeaSerialPort")
        Me.cmdNmeaSerialPort.Name = "cmdNmeaSerialPort"
        Me.cmdNmeaSerialPort.UseVisualStyleBackColor = True
        '
        'Label33
        '
        resources.ApplyResources(Me.Label33, "Label33")
        Me.Label33.Name = "Label33"
        '
        'cboNmeaSerialStopBits
        '
        Me.cboNmeaSerialStopBits.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        resources.ApplyResources(Me.cboNmeaSerialStopBits, "cboNmeaSerialStopBits")
        Me.cboNmeaSerialStopBits.Name = "cboNmeaSerialStopBits"
        Me.cboNmeaSerialStopBits.Sorted = True
        '
        'Label34
        '
        resources.ApplyResources(Me.Label34, "Label34")
        Me.Label34.Name = "Label34"
        '
        'cboNmeaSerialParity
        '
        Me.cboNmeaSerialParity.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        resources.ApplyResources(Me.cboNmeaSerialParity, "cboNmeaSerialParity")
        Me.cboNmeaSerialParity.Name = "cboNmeaSerialParity"
        Me.cboNmeaSerialParity.Sorted = True
        '
        'Label35
        '
        resources.ApplyResources(Me.Label35, "Label35")
        Me.Label35.Name = "Label35"
        '
        'cboNmeaSerialPort
        '
        Me.cboNmeaSerialPort.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        resources.ApplyResources(Me.cboNmeaSerialPort, "cboNmeaSerialPort")
        Me.cboNmeaSerialPort.Name = "cboNmeaSerialPort"
        Me.cboNmeaSerialPort.Sorted = True
        '
        'txtNmeaDebugFile
        '
        resources.ApplyResources(Me.txtNmeaDebugFile, "txtNmeaDebugFile")
        Me.txtNmeaDebugFile.Name = "txtNmeaDebugFile"
        '
        'Label36
        '
        resources.ApplyResources(Me.Label36, "Label36")
        Me.Label36.Name = "Label36"
        '
        'Label32
        '
        resources.ApplyResources(Me.Label32, "Label32")
        Me.Label32.Name = "Label32"
        '
        'cboNmeaSerialTransferBaud
        '
        Me.cboNmeaSerialTransferBaud.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        resources.ApplyResources(Me.cboNmeaSerialTransferBaud, "cboNmeaSerialTransferBaud")
        Me.cboNmeaSerialTransferBaud.Name = "cboNmeaSerialTransferBaud"
        '
        'Label20
        '
        resources.ApplyResources(Me.Label20, "Label20")
        Me.Label20.Name = "Label20"
        '
        'cboNmeaTransferDatum
        '
        Me.cboNmeaTransferDatum.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        resources.ApplyResources(Me.cboNmeaTransferDatum, "cboNmeaTransferDatum")
        Me.cboNmeaTransferDatum.Name = "cboNmeaTransferDatum"
        Me.cboNmeaTransferDatum.Sorted = True
        '
        'cmdNmeaDebugFile
        '
        resources.ApplyResources(Me.cmdNmeaDebugFile, "cmdNmeaDebugFile")
        Me.cmdNmeaDebugFile.Image = My.Resources.Immagini.combo
        Me.cmdNmeaDebugFile.Name = "cmdNmeaDebugFile"
        '
        'navig
        '
        Me.navig.BackColor = System.Drawing.Color.White
        Me.navig.Controls.Add(Me.lblDeltaAltitudeUM)
        Me.navig.Controls.Add(Me.numDeltaAltitude)
        Me.navig.Controls.Add(Me.Label248)
        Me.navig.Controls.Add(Me.numTracklogDistance)
        Me.navig.Controls.Add(Me.numTracklogTime)
        Me.navig.Controls.Add(Me.numProximityWptDistance)
        Me.navig.Controls.Add(Me.numAnchorDistance)
        Me.navig.Controls.Add(Me.numTimeRefreshForm)
        Me.navig.Controls.Add(Me.numTimeSimFileNmea)
        Me.navig.Controls.Add(Me.numTimeSimNmea)
        Me.navig.Controls.Add(Me.Label172)
        Me.navig.Controls.Add(Me.Label174)
        Me.navig.Controls.Add(Me.Label134)
        Me.navig.Controls.Add(Me.Label133)
        Me.navig.Controls.Add(Me.Label132)
        Me.navig.Controls.Add(Me.Label131)
        Me.navig.Controls.Add(Me.lblTracklogDistanceUM)
        Me.navig.Controls.Add(Me.lblTracklogTime)
        Me.navig.Controls.Add(Me.cboTracklogFreq)
        Me.navig.Controls.Add(Me.optTracklogDistance)
        Me.navig.Controls.Add(Me.optTracklogTime)
        Me.navig.Controls.Add(Me.optTracklogAuto)
        Me.navig.Controls.Add(Me.Label93)
        Me.navig.Controls.Add(Me.lblProximityWptDistanceUM)
        Me.navig.Controls.Add(Me.lblAnchorDistanceUM)
        Me.navig.Controls.Add(Me.Label121)
        Me.navig.Controls.Add(Me.Label119)
        Me.navig.Controls.Add(Me.txtNavPosBitmap)
        Me.navig.Controls.Add(Me.Label26)
        Me.navig.Controls.Add(Me.picNavPosBitmap)
        Me.navig.Controls.Add(Me.cmdNavPosBitmap)
        resources.ApplyResources(Me.navig, "navig")
        Me.navig.Name = "navig"
        Me.navig.UseVisualStyleBackColor = True
        '
        'lblDeltaAltitudeUM
        '
        resources.ApplyResources(Me.lblDeltaAltitudeUM, "lblDeltaAltitudeUM")
        Me.lblDeltaAltitudeUM.Name = "lblDeltaAltitudeUM"
        '
        'numDeltaAltitude
        '
        Me.numDeltaAltitude.DecimalPlaces = 1
        Me.numDeltaAltitude.Increment = New Decimal(New Integer() {10, 0, 0, 0})
        resources.ApplyResources(Me.numDeltaAltitude, "numDeltaAltitude")
        Me.numDeltaAltitude.Maximum = New Decimal(New Integer() {1000, 0, 0, 0})
        Me.numDeltaAltitude.Minimum = New Decimal(New Integer() {1000, 0, 0, -2147483648})
        Me.numDeltaAltitude.Name = "numDeltaAltitude"
        '
        'Label248
        '
        resources.ApplyResources(Me.Label248, "Label248")
        Me.Label248.Name = "Label248"
        '
        'numTracklogDistance
        '
        Me.numTracklogDistance.DecimalPlaces = 1
        Me.numTracklogDistance.Increment = New Decimal(New Integer() {10, 0, 0, 0})
        resources.ApplyResources(Me.numTracklogDistance, "numTracklogDistance")
        Me.numTracklogDistance.Maximum = New Decimal(New Integer() {1000, 0, 0, 0})
        Me.numTracklogDistance.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.numTracklogDistance.Name = "numTracklogDistance"
        Me.numTracklogDistance.Value = New Decimal(New Integer() {100, 0, 0, 0})
        '
        'numTracklogTime
        '
        Me.numTracklogTime.Increment = New Decimal(New Integer() {10, 0, 0, 0})
        resources.ApplyResources(Me.numTracklogTime, "numTracklogTime")
        Me.numTracklogTime.Maximum = New Decimal(New Integer() {1800, 0, 0, 0})
        Me.numTracklogTime.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.numTracklogTime.Name = "numTracklogTime"
        Me.numTracklogTime.Value = New Decimal(New Integer() {30, 0, 0, 0})
        '
        'numProximityWptDistance
        '
        Me.numProximityWptDistance.DecimalPlaces = 1
        Me.numProximityWptDistance.Increment = New Decimal(New Integer() {10, 0, 0, 0})
        resources.ApplyResources(Me.numProximityWptDistance, "numProximityWptDistance")
        Me.numProximityWptDistance.Maximum = New Decimal(New Integer() {1000, 0, 0, 0})
        Me.numProximityWptDistance.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.numProximityWptDistance.Name = "numProximityWptDistance"
        Me.numProximityWptDistance.Value = New Decimal(New Integer() {100, 0, 0, 0})
        '
        'numAnchorDistance
        '
        Me.numAnchorDistance.DecimalPlaces = 1
        Me.numAnchorDistance.Increment = New Decimal(New Integer() {10, 0, 0, 0})
        resources.ApplyResources(Me.numAnchorDistance, "numAnchorDistance")
        Me.numAnchorDistance.Maximum = New Decimal(New Integer() {1000, 0, 0, 0})
        Me.numAnchorDistance.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.numAnchorDistance.Name = "numAnchorDistance"
        Me.numAnchorDistance.Value = New Decimal(New Integer() {100, 0, 0, 0})
        '
        'numTimeRefreshForm
        '
        Me.numTimeRefreshForm.Increment = New Decimal(New Integer() {500, 0, 0, 0})
        resources.ApplyResources(Me.numTimeRefreshForm, "numTimeRefreshForm")
        Me.numTimeRefreshForm.Maximum = New Decimal(New Integer() {10000, 0, 0, 0})
        Me.numTimeRefreshForm.Minimum = New Decimal(New Integer() {1000, 0, 0, 0})
        Me.numTimeRefreshForm.Name = "numTimeRefreshForm"
        Me.numTimeRefreshForm.Value = New Decimal(New Integer() {2000, 0, 0, 0})
        '
        'numTimeSimFileNmea
        '
        Me.numTimeSimFileNmea.Increment = New Decimal(New Integer() {100, 0, 0, 0})
        resources.ApplyResources(Me.numTimeSimFileNmea, "numTimeSimFileNmea")
        Me.numTimeSimFileNmea.Maximum = New Decimal(New Integer() {10000, 0, 0, 0})
        Me.numTimeSimFileNmea.Minimum = New Decimal(New Integer() {100, 0, 0, 0})
        Me.numTimeSimFileNmea.Name = "numTimeSimFileNmea"
        Me.numTimeSimFileNmea.Value = New Decimal(New Integer() {100, 0, 0, 0})
        '
        'numTimeSimNmea
        '
        Me.numTimeSimNmea.Increment = New Decimal(New Integer() {500, 0, 0, 0})
        resources.ApplyResources(Me.numTimeSimNmea, "numTimeSimNmea")
        Me.numTimeSimNmea.Maximum = New Decimal(New Integer() {10000, 0, 0, 0})
        Me.numTimeSimNmea.Minimum = New Decimal(New Integer() {1000, 0, 0, 0})
        Me.numTimeSimNmea.Name = "numTimeSimNmea"
        Me.numTimeSimNmea.Value = New Decimal(New Integer() {2000, 0, 0, 0})
        '
        'Label172
        '
        resources.ApplyResources(Me.Label172, "Label172")
        Me.Label172.Name = "Label172"
        '
        'Label174
        '
        resources.ApplyResources(Me.Label174, "Label174")
        Me.Label174.Name = "Label174"
        '
        'Label134
        '
        resources.ApplyResources(Me.Label134, "Label134")
        Me.Label134.Name = "Label134"
        '
        'Label133
        '
        resources.ApplyResources(Me.Label133, "Label133")
        Me.Label133.Name = "Label133"
        '
        'Label132
        '
        resources.ApplyResources(Me.Label132, "Label132")
        Me.Label132.Name = "Label132"
        '
        'Label131
        '
        resources.ApplyResources(Me.Label131, "Label131")
        Me.Label131.Name = "Label131"
        '
        'lblTracklogDistanceUM
        '
        resources.ApplyResources(Me.lblTracklogDistanceUM, "lblTracklogDistanceUM")
        Me.lblTracklogDistanceUM.Name = "lblTracklogDistanceUM"
        '
        'lblTracklogTime
        '
        resources.ApplyResources(Me.lblTracklogTime, "lblTracklogTime")
        Me.lblTracklogTime.Name = "lblTracklogTime"
        '
        'cboTracklogFreq
        '
        Me.cboTracklogFreq.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        resources.ApplyResources(Me.cboTracklogFreq, "cboTracklogFreq")
        Me.cboTracklogFreq.Name = "cboTracklogFreq"
        Me.cboTracklogFreq.Sorted = True
        '
        'optTracklogDistance
        '
        resources.ApplyResources(Me.optTracklogDistance, "optTracklogDistance")
        Me.optTracklogDistance.Name = "optTracklogDistance"
        Me.optTracklogDistance.TabStop = True
        Me.optTracklogDistance.UseVisualStyleBackColor = True
        '
        'optTracklogTime
        '
        resources.ApplyResources(Me.optTracklogTime, "optTracklogTime")
        Me.optTracklogTime.Name = "optTracklogTime"
        Me.optTracklogTime.TabStop = True
        Me.optTracklogTime.UseVisualStyleBackColor = True
        '
        'optTracklogAuto
        '
        resources.ApplyResources(Me.optTracklogAuto, "optTracklogAuto")
        Me.optTracklogAuto.Name = "optTracklogAuto"
        Me.optTracklogAuto.TabStop = True
        Me.optTracklogAuto.UseVisualStyleBackColor = True
        '
        'Label93
        '
        resources.ApplyResources(Me.Label93, "Label93")
        Me.Label93.Name = "Label93"
        '
        'lblProximityWptDistanceUM
        '
        resources.ApplyResources(Me.lblProximityWptDistanceUM, "lblProximityWptDistanceUM")
        Me.lblProximityWptDistanceUM.Name = "lblProximityWptDistanceUM"
        '
        'lblAnchorDistanceUM
        '
        resources.ApplyResources(Me.lblAnchorDistanceUM, "lblAnchorDistanceUM")
        Me.lblAnchorDistanceUM.Name = "lblAnchorDistanceUM"
        '
        'Label121
        '
        resources.ApplyResources(Me.Label121, "Label121")
        Me.Label121.Name = "Label121"
        '
        'Label119
        '
        resources.ApplyResources(Me.Label119, "Label119")
        Me.Label119.Name = "Label119"
        '
        'txtNavPosBitmap
        '
        resources.ApplyResources(Me.txtNavPosBitmap, "txtNavPosBitmap")
        Me.txtNavPosBitmap.Name = "txtNavPosBitmap"
        '
        'Label26
        '
        resources.ApplyResources(Me.Label26, "Label26")
        Me.Label26.Name = "Label26"
        '
        'picNavPosBitmap
        '
        resources.ApplyResources(Me.picNavPosBitmap, "picNavPosBitmap")
        Me.picNavPosBitmap.Name = "picNavPosBitmap"
        Me.picNavPosBitmap.TabStop = False
        '
        'cmdNavPosBitmap
        '
        resources.ApplyResources(Me.cmdNavPosBitmap, "cmdNavPosBitmap")
        Me.cmdNavPosBitmap.Image = My.Resources.Immagini.combo
        Me.cmdNavPosBitmap.Name = "cmdNavPosBitmap"
        '
        'compass
        '
        Me.compass.BackColor = System.Drawing.Color.White
        Me.compass.Controls.Add(Me.lblCompassBackgroundColor2Fix)
        Me.compass.Controls.Add(Me.cmdCompassBackgroundColor2Fix)
        Me.compass.Controls.Add(Me.lblCompassBackgroundColor1Fix)
        Me.compass.Controls.Add(Me.Label156)
        Me.compass.Controls.Add(Me.cmdCompassBackgroundColor1Fix)
        Me.compass.Controls.Add(Me.lblCompassBackgroundColor2NoFix)
        Me.compass.Controls.Add(Me.cmdCompassBackgroundColor2NoFix)
        Me.compass.Controls.Add(Me.lblCompassBackgroundColor1NoFix)
        Me.compass.Controls.Add(Me.Label145)
        Me.compass.Controls.Add(Me.cmdCompassBackgroundColor1NoFix)
        Me.compass.Controls.Add(Me.lblCompassNeedle2BColor)
        Me.compass.Controls.Add(Me.cmdCompassNeedle2BColor)
        Me.compass.Controls.Add(Me.lblCompassNeedle2AColor)
        Me.compass.Controls.Add(Me.Label164)
        Me.compass.Controls.Add(Me.cmdCompassNeedle2AColor)
        Me.compass.Controls.Add(Me.lblCompassNeedle1BColor)
        Me.compass.Controls.Add(Me.cmdCompassNeedle1BColor)
        Me.compass.Controls.Add(Me.lblCompassNeedle1AColor)
        Me.compass.Controls.Add(Me.Label161)
        Me.compass.Controls.Add(Me.cmdCompassNeedle1AColor)
        Me.compass.Controls.Add(Me.cboCompassNeedlesWidth)
        Me.compass.Controls.Add(Me.Label158)
        Me.compass.Controls.Add(Me.lblCompassCardinalPoints)
        Me.compass.Controls.Add(Me.cmdCompassCardinalPoints)
        Me.compass.Controls.Add(Me.Label157)
        Me.compass.Controls.Add(Me.lblCompassCenterColor)
        Me.compass.Controls.Add(Me.Label155)
        Me.compass.Controls.Add(Me.cmdCompassCenterColor)
        Me.compass.Controls.Add(Me.lblCompassMarksColor)
        Me.compass.Controls.Add(Me.Label153)
        Me.compass.Controls.Add(Me.cmdCompassMarksColor)
        Me.compass.Controls.Add(Me.cboCompassBorderWidth)
        Me.compass.Controls.Add(Me.Label143)
        Me.compass.Controls.Add(Me.lblCompassBorderColor)
        Me.compass.Controls.Add(Me.Label148)
        Me.compass.Controls.Add(Me.cmdCompassBorderColor)
        Me.compass.Controls.Add(Me.lblCompassBackgroundColor2Failed)
        Me.compass.Controls.Add(Me.cmdCompassBackgroundColor2Failed)
        Me.compass.Controls.Add(Me.lblCompassBackgroundColor1Failed)
        Me.compass.Controls.Add(Me.Label141)
        Me.compass.Controls.Add(Me.cmdCompassBackgroundColor1Failed)
        resources.ApplyResources(Me.compass, "compass")
        Me.compass.Name = "compass"
        '
        'lblCompassBackgroundColor2Fix
        '
        resources.ApplyResources(Me.lblCompassBackgroundColor2Fix, "lblCompassBackgroundColor2Fix")
        Me.lblCompassBackgroundColor2Fix.Name = "lblCompassBackgroundColor2Fix"
        '
        'cmdCompassBackgroundColor2Fix
        '
        resources.ApplyResources(Me.cmdCompassBackgroundColor2Fix, "cmdCompassBackgroundColor2Fix")
        Me.cmdCompassBackgroundColor2Fix.Name = "cmdCompassBackgroundColor2Fix"
        Me.ToolTip1.SetToolTip(Me.cmdCompassBackgroundColor2Fix, resources.GetString("cmdCompassBackgroundColor2Fix.ToolTip"))
        '
        'lblCompassBackgroundColor1Fix
        '
        resources.ApplyResources(Me.lblCompassBackgroundColor1Fix, "lblCompassBackgroundColor1Fix")
        Me.lblCompassBackgroundColor1Fix.Name = "lblCompassBackgroundColor1Fix"
        '
        'Label156
        '
        resources.ApplyResources(Me.Label156, "Label156")
        Me.Label156.Name = "Label156"
        '
        'cmdCompassBackgroundColor1Fix
        '
        resources.ApplyResources(Me.cmdCompassBackgroundColor1Fix, "cmdCompassBackgroundColor1Fix")
        Me.cmdCompassBackgroundColor1Fix.Name = "cmdCompassBackgroundColor1Fix"
        Me.ToolTip1.SetToolTip(Me.cmdCompassBackgroundColor1Fix, resources.GetString("cmdCompassBackgroundColor1Fix.ToolTip"))
        '
        'lblCompassBackgroundColor2NoFix
        '
        resources.ApplyResources(Me.lblCompassBackgroundColor2NoFix, "lblCompassBackgroundColor2NoFix")
        Me.lblCompassBackgroundColor2NoFix.Name = "lblCompassBackgroundColor2NoFix"
        '
        'cmdCompassBackgroundColor2NoFix
        '
        resources.ApplyResources(Me.cmdCompassBackgroundColor2NoFix, "cmdCompassBackgroundColor2NoFix")
        Me.cmdCompassBackgroundColor2NoFix.Name = "cmdCompassBackgroundColor2NoFix"
        Me.ToolTip1.SetToolTip(Me.cmdCompassBackgroundColor2NoFix, resources.GetString("cmdCompassBackgroundColor2NoFix.ToolTip"))
        '
        'lblCompassBackgroundColor1NoFix
        '
        resources.ApplyResources(Me.lblCompassBackgroundColor1NoFix, "lblCompassBackgroundColor1NoFix")
        Me.lblCompassBackgroundColor1NoFix.Name = "lblCompassBackgroundColor1NoFix"
        '
        'Label145
        '
        resources.ApplyResources(Me.Label145, "Label145")
        Me.Label145.Name = "Label145"
        '
        'cmdCompassBackgroundColor1NoFix
        '
        resources.ApplyResources(Me.cmdCompassBackgroundColor1NoFix, "cmdCompassBackgroundColor1NoFix")
        Me.cmdCompassBackgroundColor1NoFix.Name = "cmdCompassBackgroundColor1NoFix"
        Me.ToolTip1.SetToolTip(Me.cmdCompassBackgroundColor1NoFix, resources.GetString("cmdCompassBackgroundColor1NoFix.ToolTip"))
        '
        'lblCompassNeedle2BColor
        '
        resources.ApplyResources(Me.lblCompassNeedle2BColor, "lblCompassNeedle2BColor")
        Me.lblCompassNeedle2BColor.Name = "lblCompassNeedle2BColor"
        '
        'cmdCompassNeedle2BColor
        '
        resources.ApplyResources(Me.cmdCompassNeedle2BColor, "cmdCompassNeedle2BColor")
        Me.cmdCompassNeedle2BColor.Name = "cmdCompassNeedle2BColor"
        Me.ToolTip1.SetToolTip(Me.cmdCompassNeedle2BColor, resources.GetString("cmdCompassNeedle2BColor.ToolTip"))
        '
        'lblCompassNeedle2AColor
        '
        resources.ApplyResources(Me.lblCompassNeedle2AColor, "lblCompassNeedle2AColor")
        Me.lblCompassNeedle2AColor.Name = "lblCompassNeedle2AColor"
        '
        'Label164
        '
        resources.ApplyResources(Me.Label164, "Label164")
        Me.Label164.Name = "Label164"
        '
        'cmdCompassNeedle2AColor
        '
        resources.ApplyResources(Me.cmdCompassNeedle2AColor, "cmdCompassNeedle2AColor")
        Me.cmdCompassNeedle2AColor.Name = "cmdCompassNeedle2AColor"
        Me.ToolTip1.SetToolTip(Me.cmdCompassNeedle2AColor, resources.GetString("cmdCompassNeedle2AColor.ToolTip"))
        '
        'lblCompassNeedle1BColor
        '
        resources.ApplyResources(Me.lblCompassNeedle1BColor, "lblCompassNeedle1BColor")
        Me.lblCompassNeedle1BColor.Name = "lblCompassNeedle1BColor"
        '
        'cmdCompassNeedle1BColor
        '
        resources.ApplyResources(Me.cmdCompassNeedle1BColor, "cmdCompassNeedle1BColor")
        Me.cmdCompassNeedle1BColor.Name = "cmdCompassNeedle1BColor"
        Me.ToolTip1.SetToolTip(Me.cmdCompassNeedle1BColor, resources.GetString("cmdCompassNeedle1BColor.ToolTip"))
        '
        'lblCompassNeedle1AColor
        '
        resources.ApplyResources(Me.lblCompassNeedle1AColor, "lblCompassNeedle1AColor")
        Me.lblCompassNeedle1AColor.Name = "lblCompassNeedle1AColor"
        '
        'Label161
        '
        resources.ApplyResources(Me.Label161, "Label161")
        Me.Label161.Name = "Label161"
        '
        'cmdCompassNeedle1AColor
        '
        resources.ApplyResources(Me.cmdCompassNeedle1AColor, "cmdCompassNeedle1AColor")
        Me.cmdCompassNeedle1AColor.Name = "cmdCompassNeedle1AColor"
        Me.ToolTip1.SetToolTip(Me.cmdCompassNeedle1AColor, resources.GetString("cmdCompassNeedle1AColor.ToolTip"))
        '
        'cboCompassNeedlesWidth
        '
        Me.cboCompassNeedlesWidth.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        resources.ApplyResources(Me.cboCompassNeedlesWidth, "cboCompassNeedlesWidth")
        Me.cboCompassNeedlesWidth.Name = "cboCompassNeedlesWidth"
        Me.cboCompassNeedlesWidth.Sorted = True
        '
        'Label158
        '
        resources.ApplyResources(Me.Label158, "Label158")
        Me.Label158.Name = "Label158"
        '
        'lblCompassCardinalPoints
        '
        resources.ApplyResources(Me.lblCompassCardinalPoints, "lblCompassCardinalPoints")
        Me.lblCompassCardinalPoints.Name = "lblCompassCardinalPoints"
        '
        'cmdCompassCardinalPoints
        '
        resources.ApplyResources(Me.cmdCompassCardinalPoints, "cmdCompassCardinalPoints")
        Me.cmdCompassCardinalPoints.Name = "cmdCompassCardinalPoints"
        Me.ToolTip1.SetToolTip(Me.cmdCompassCardinalPoints, resources.GetString("cmdCompassCardinalPoints.ToolTip"))
        '
        'Label157
        '
        resources.ApplyResources(Me.Label157, "Label157")
        Me.Label157.Name = "Label157"
        '
        'lblCompassCenterColor
        '
        resources.ApplyResources(Me.lblCompassCenterColor, "lblCompassCenterColor")
        Me.lblCompassCenterColor.Name = "lblCompassCenterColor"
        '
        'Label155
        '
        resources.ApplyResources(Me.Label155, "Label155")
        Me.Label155.Name = "Label155"
        '
        'cmdCompassCenterColor
        '
        resources.ApplyResources(Me.cmdCompassCenterColor, "cmdCompassCenterColor")
        Me.cmdCompassCenterColor.Name = "cmdCompassCenterColor"
        Me.ToolTip1.SetToolTip(Me.cmdCompassCenterColor, resources.GetString("cmdCompassCenterColor.ToolTip"))
        '
        'lblCompassMarksColor
        '
        resources.ApplyResources(Me.lblCompassMarksColor, "lblCompassMarksColor")
        Me.lblCompassMarksColor.Name = "lblCompassMarksColor"
        '
        'Label153
        '
        resources.ApplyResources(Me.Label153, "Label153")
        Me.Label153.Name = "Label153"
        '
        'cmdCompassMarksColor
        '
        resources.ApplyResources(Me.cmdCompassMarksColor, "cmdCompassMarksColor")
        Me.cmdCompassMarksColor.Name = "cmdCompassMarksColor"
        Me.ToolTip1.SetToolTip(Me.cmdCompassMarksColor, resources.GetString("cmdCompassMarksColor.ToolTip"))
        '
        'cboCompassBorderWidth
        '
        Me.cboCompassBorderWidth.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        resources.ApplyResources(Me.cboCompassBorderWidth, "cboCompassBorderWidth")
        Me.cboCompassBorderWidth.Name = "cboCompassBorderWidth"
        Me.cboCompassBorderWidth.Sorted = True
        '
        'Label143
        '
        resources.ApplyResources(Me.Label143, "Label143")
        Me.Label143.Name = "Label143"
        '
        'lblCompassBorderColor
        '
        resources.ApplyResources(Me.lblCompassBorderColor, "lblCompassBorderColor")
        Me.lblCompassBorderColor.Name = "lblCompassBorderColor"
        '
        'Label148
        '
        resources.ApplyResources(Me.Label148, "Label148")
        Me.Label148.Name = "Label148"
        '
        'cmdCompassBorderColor
        '
        resources.ApplyResources(Me.cmdCompassBorderColor, "cmdCompassBorderColor")
        Me.cmdCompassBorderColor.Name = "cmdCompassBorderColor"
        Me.ToolTip1.SetToolTip(Me.cmdCompassBorderColor, resources.GetString("cmdCompassBorderColor.ToolTip"))
        '
        'lblCompassBackgroundColor2Failed
        '
        resources.ApplyResources(Me.lblCompassBackgroundColor2Failed, "lblCompassBackgroundColor2Failed")
        Me.lblCompassBackgroundColor2Failed.Name = "lblCompassBackgroundColor2Failed"
        '
        'cmdCompassBackgroundColor2Failed
        '
        resources.ApplyResources(Me.cmdCompassBackgroundColor2Failed, "cmdCompassBackgroundColor2Failed")
        Me.cmdCompassBackgroundColor2Failed.Name = "cmdCompassBackgroundColor2Failed"
        Me.ToolTip1.SetToolTip(Me.cmdCompassBackgroundColor2Failed, resources.GetString("cmdCompassBackgroundColor2Failed.ToolTip"))
        '
        'lblCompassBackgroundColor1Failed
        '
        resources.ApplyResources(Me.lblCompassBackgroundColor1Failed, "lblCompassBackgroundColor1Failed")
        Me.lblCompassBackgroundColor1Failed.Name = "lblCompassBackgroundColor1Failed"
        '
        'Label141
        '
        resources.ApplyResources(Me.Label141, "Label141")
        Me.Label141.Name = "Label141"
        '
        'cmdCompassBackgroundColor1Failed
        '
        resources.ApplyResources(Me.cmdCompassBackgroundColor1Failed, "cmdCompassBackgroundColor1Failed")
        Me.cmdCompassBackgroundColor1Failed.Name = "cmdCompassBackgroundColor1Failed"
        Me.ToolTip1.SetToolTip(Me.cmdCompassBackgroundColor1Failed, resources.GetString("cmdCompassBackgroundColor1Failed.ToolTip"))
        '
        'satellites
        '
        Me.satellites.BackColor = System.Drawing.Color.White
        Me.satellites.Controls.Add(Me.lblSatellitesSatellitesNum)
        Me.satellites.Controls.Add(Me.cmdSatellitesSatellitesNum)
        Me.satellites.Controls.Add(Me.Label171)
        Me.satellites.Controls.Add(Me.lblSatellitesCardinalPoints)
        Me.satellites.Controls.Add(Me.cmdSatellitesCardinalPoints)
        Me.satellites.Controls.Add(Me.Label169)
        Me.satellites.Controls.Add(Me.lblSatellitesBackgroundColor2)
        Me.satellites.Controls.Add(Me.cmdSatellitesBackgroundColor2)
        Me.satellites.Controls.Add(Me.lblSatellitesBackgroundColor1)
        Me.satellites.Controls.Add(Me.Label167)
        Me.satellites.Controls.Add(Me.cmdSatellitesBackgroundColor1)
        resources.ApplyResources(Me.satellites, "satellites")
        Me.satellites.Name = "satellites"
        '
        'lblSatellitesSatellitesNum
        '
        resources.ApplyResources(Me.lblSatellitesSatellitesNum, "lblSatellitesSatellitesNum")
        Me.lblSatellitesSatellitesNum.Name = "lblSatellitesSatellitesNum"
        '
        'cmdSatellitesSatellitesNum
        '
        resources.ApplyResources(Me.cmdSatellitesSatellitesNum, "cmdSatellitesSatellitesNum")
        Me.cmdSatellitesSatellitesNum.Name = "cmdSatellitesSatellitesNum"
        Me.ToolTip1.SetToolTip(Me.cmdSatellitesSatellitesNum, resources.GetString("cmdSatellitesSatellitesNum.ToolTip"))
        '
        'Label171
        '
        resources.ApplyResources(Me.Label171, "Label171")
        Me.Label171.Name = "Label171"
        '
        'lblSatellitesCardinalPoints
        '
        resources.ApplyResources(Me.lblSatellitesCardinalPoints, "lblSatellitesCardinalPoints")
        Me.lblSatellitesCardinalPoints.Name = "lblSatellitesCardinalPoints"
        '
        'cmdSatellitesCardinalPoints
        '
        resources.ApplyResources(Me.cmdSatellitesCardinalPoints, "cmdSatellitesCardinalPoints")
        Me.cmdSatellitesCardinalPoints.Name = "cmdSatellitesCardinalPoints"
        Me.ToolTip1.SetToolTip(Me.cmdSatellitesCardinalPoints, resources.GetString("cmdSatellitesCardinalPoints.ToolTip"))
        '
        'Label169
        '
        resources.ApplyResources(Me.Label169, "Label169")
        Me.Label169.Name = "Label169"
        '
        'lblSatellitesBackgroundColor2
        '
        resources.ApplyResources(Me.lblSatellitesBackgroundColor2, "lblSatellitesBackgroundColor2")
        Me.lblSatellitesBackgroundColor2.Name = "lblSatellitesBackgroundColor2"
        '
        'cmdSatellitesBackgroundColor2
        '
        resources.ApplyResources(Me.cmdSatellitesBackgroundColor2, "cmdSatellitesBackgroundColor2")
        Me.cmdSatellitesBackgroundColor2.Name = "cmdSatellitesBackgroundColor2"
        Me.ToolTip1.SetToolTip(Me.cmdSatellitesBackgroundColor2, resources.GetString("cmdSatellitesBackgroundColor2.ToolTip"))
        '
        'lblSatellitesBackgroundColor1
        '
        resources.ApplyResources(Me.lblSatellitesBackgroundColor1, "lblSatellitesBackgroundColor1")
        Me.lblSatellitesBackgroundColor1.Name = "lblSatellitesBackgroundColor1"
        '
        'Label167
        '
        resources.ApplyResources(Me.Label167, "Label167")
        Me.Label167.Name = "Label167"
        '
        'cmdSatellitesBackgroundColor1
        '
        resources.ApplyResources(Me.cmdSatellitesBackgroundColor1, "cmdSatellitesBackgroundColor1")
        Me.cmdSatellitesBackgroundColor1.Name = "cmdSatellitesBackgroundColor1"
        Me.ToolTip1.SetToolTip(Me.cmdSatellitesBackgroundColor1, resources.GetString("cmdSatellitesBackgroundColor1.ToolTip"))
        '
        'talker
        '
        Me.talker.BackColor = System.Drawing.Color.White
        Me.talker.Controls.Add(Me.cboTalkerLineWidth)
        Me.talker.Controls.Add(Me.Label222)
        Me.talker.Controls.Add(Me.lblTalkerLineColor)
        Me.talker.Controls.Add(Me.Label224)
        Me.talker.Controls.Add(Me.cmdTalkerLineColor)
        Me.talker.Controls.Add(Me.txtTalkerPort)
        Me.talker.Controls.Add(Me.Label51)
        Me.talker.Controls.Add(Me.txtTalkerDebugFile)
        Me.talker.Controls.Add(Me.Label53)
        Me.talker.Controls.Add(Me.txtTalkerId)
        Me.talker.Controls.Add(Me.Label54)
        Me.talker.Controls.Add(Me.txtTalkerHost)
        Me.talker.Controls.Add(Me.Label55)
        Me.talker.Controls.Add(Me.cmdTalkerDebugFile)
        resources.ApplyResources(Me.talker, "talker")
        Me.talker.Name = "talker"
        '
        'cboTalkerLineWidth
        '
        Me.cboTalkerLineWidth.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        resources.ApplyResources(Me.cboTalkerLineWidth, "cboTalkerLineWidth")
        Me.cboTalkerLineWidth.Name = "cboTalkerLineWidth"
        Me.cboTalkerLineWidth.Sorted = True
        '
        'Label222
        '
        resources.ApplyResources(Me.Label222, "Label222")
        Me.Label222.Name = "Label222"
        '
        'lblTalkerLineColor
        '
        resources.ApplyResources(Me.lblTalkerLineColor, "lblTalkerLineColor")
        Me.lblTalkerLineColor.Name = "lblTalkerLineColor"
        '
        'Label224
        '
        resources.ApplyResources(Me.Label224, "Label224")
        Me.Label224.Name = "Label224"
        '
        'cmdTalkerLineColor
        '
        resources.ApplyResources(Me.cmdTalkerLineColor, "cmdTalkerLineColor")
        Me.cmdTalkerLineColor.Name = "cmdTalkerLineColor"
        Me.ToolTip1.SetToolTip(Me.cmdTalkerLineColor, resources.GetString("cmdTalkerLineColor.ToolTip"))
        '
        'txtTalkerPort
        '
        resources.ApplyResources(Me.txtTalkerPort, "txtTalkerPort")
        Me.txtTalkerPort.Name = "txtTalkerPort"
        '
        'Label51
        '
        resources.ApplyResources(Me.Label51, "Label51")
        Me.Label51.Name = "Label51"
        '
        'txtTalkerDebugFile
        '
        resources.ApplyResources(Me.txtTalkerDebugFile, "txtTalkerDebugFile")
        Me.txtTalkerDebugFile.Name = "txtTalkerDebugFile"
        '
        'Label53
        '
        resources.ApplyResources(Me.Label53, "Label53")
        Me.Label53.Name = "Label53"
        '
        'txtTalkerId
        '
        resources.ApplyResources(Me.txtTalkerId, "txtTalkerId")
        Me.txtTalkerId.Name = "txtTalkerId"
        '
        'Label54
        '
        resources.ApplyResources(Me.Label54, "Label54")
        Me.Label54.Name = "Label54"
        '
        'txtTalkerHost
        '
        resources.ApplyResources(Me.txtTalkerHost, "txtTalkerHost")
        Me.txtTalkerHost.Name = "txtTalkerHost"
        '
        'Label55
        '
        resources.ApplyResources(Me.Label55, "Label55")
        Me.Label55.Name = "Label55"
        '
        'cmdTalkerDebugFile
        '
        resources.ApplyResources(Me.cmdTalkerDebugFile, "cmdTalkerDebugFile")
        Me.cmdTalkerDebugFile.Image = My.Resources.Immagini.combo
        Me.cmdTalkerDebugFile.Name = "cmdTalkerDebugFile"
        '
        'listener
        '
        Me.listener.BackColor = System.Drawing.Color.White
        Me.listener.Controls.Add(Me.Label237)
        Me.listener.Controls.Add(Me.numAutoSaveSec)
        Me.listener.Controls.Add(Me.Label236)
        Me.listener.Controls.Add(Me.mnuShowMyIP)
        Me.listener.Controls.Add(Me.txtListenerDebugFile)
        Me.listener.Controls.Add(Me.Label37)
        Me.listener.Controls.Add(Me.txtListenerPort)
        Me.listener.Controls.Add(Me.lblListsnerPort)
        Me.listener.Controls.Add(Me.cmdListenerDebugFile)
        resources.ApplyResources(Me.listener, "listener")
        Me.listener.Name = "listener"
        Me.listener.UseVisualStyleBackColor = True
        '
        'Label237
        '
        resources.ApplyResources(Me.Label237, "Label237")
        Me.Label237.Name = "Label237"
        '
        'numAutoSaveSec
        '
        Me.numAutoSaveSec.Increment = New Decimal(New Integer() {10, 0, 0, 0})
        resources.ApplyResources(Me.numAutoSaveSec, "numAutoSaveSec")
        Me.numAutoSaveSec.Maximum = New Decimal(New Integer() {600, 0, 0, 0})
        Me.numAutoSaveSec.Name = "numAutoSaveSec"
        '
        'Label236
        '
        resources.ApplyResources(Me.Label236, "Label236")
        Me.Label236.Name = "Label236"
        '
        'mnuShowMyIP
        '
        resources.ApplyResources(Me.mnuShowMyIP, "mnuShowMyIP")
        Me.mnuShowMyIP.Name = "mnuShowMyIP"
        Me.mnuShowMyIP.UseVisualStyleBackColor = True
        '
        'txtListenerDebugFile
        '
        resources.ApplyResources(Me.txtListenerDebugFile, "txtListenerDebugFile")
        Me.txtListenerDebugFile.Name = "txtListenerDebugFile"
        '
        'Label37
        '
        resources.ApplyResources(Me.Label37, "Label37")
        Me.Label37.Name = "Label37"
        '
        'txtListenerPort
        '
        resources.ApplyResources(Me.txtListenerPort, "txtListenerPort")
        Me.txtListenerPort.Name = "txtListenerPort"
        '
        'lblListsnerPort
        '
        resources.ApplyResources(Me.lblListsnerPort, "lblListsnerPort")
        Me.lblListsnerPort.Name = "lblListsnerPort"
        '
        'cmdListenerDebugFile
        '
        resources.ApplyResources(Me.cmdListenerDebugFile, "cmdListenerDebugFile")
        Me.cmdListenerDebugFile.Image = My.Resources.Immagini.combo
        Me.cmdListenerDebugFile.Name = "cmdListenerDebugFile"
        '
        'gpsGate
        '
        Me.gpsGate.BackColor = System.Drawing.Color.White
        Me.gpsGate.Controls.Add(Me.Label105)
        Me.gpsGate.Controls.Add(Me.numGpsGateTimeInterval)
        Me.gpsGate.Controls.Add(Me.txtGpsGatePort)
        Me.gpsGate.Controls.Add(Me.Label176)
        Me.gpsGate.Controls.Add(Me.txtGpsGateServer)
        Me.gpsGate.Controls.Add(Me.Label175)
        Me.gpsGate.Controls.Add(Me.lnkLinkWebSite)
        Me.gpsGate.Controls.Add(Me.txtGpsGatePassword)
        Me.gpsGate.Controls.Add(Me.Label62)
        Me.gpsGate.Controls.Add(Me.txtGpsGateUser)
        Me.gpsGate.Controls.Add(Me.Label61)
        Me.gpsGate.Controls.Add(Me.Label1)
        Me.gpsGate.Controls.Add(Me.cboGpsGateTransferDatum)
        Me.gpsGate.Controls.Add(Me.txtGpsGateDebugFile)
        Me.gpsGate.Controls.Add(Me.Label47)
        Me.gpsGate.Controls.Add(Me.Label60)
        Me.gpsGate.Controls.Add(Me.cmdGpsGateDebugFile)
        resources.ApplyResources(Me.gpsGate, "gpsGate")
        Me.gpsGate.Name = "gpsGate"
        Me.gpsGate.UseVisualStyleBackColor = True
        '
        'Label105
        '
        resources.ApplyResources(Me.Label105, "Label105")
        Me.Label105.Name = "Label105"
        '
        'numGpsGateTimeInterval
        '
        resources.ApplyResources(Me.numGpsGateTimeInterval, "numGpsGateTimeInterval")
        Me.numGpsGateTimeInterval.Maximum = New Decimal(New Integer() {600, 0, 0, 0})
        Me.numGpsGateTimeInterval.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.numGpsGateTimeInterval.Name = "numGpsGateTimeInterval"
        Me.numGpsGateTimeInterval.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'txtGpsGatePort
        '
        resources.ApplyResources(Me.txtGpsGatePort, "txtGpsGatePort")
        Me.txtGpsGatePort.Name = "txtGpsGatePort"
        '
        'Label176
        '
        resources.ApplyResources(Me.Label176, "Label176")
        Me.Label176.Name = "Label176"
        '
        'txtGpsGateServer
        '
        resources.ApplyResources(Me.txtGpsGateServer, "txtGpsGateServer")
        Me.txtGpsGateServer.Name = "txtGpsGateServer"
        '
        'Label175
        '
        resources.ApplyResources(Me.Label175, "Label175")
        Me.Label175.Name = "Label175"
        '
        'lnkLinkWebSite
        '
        resources.ApplyResources(Me.lnkLinkWebSite, "lnkLinkWebSite")
        Me.lnkLinkWebSite.Name = "lnkLinkWebSite"
        Me.lnkLinkWebSite.TabStop = True
        '
        'txtGpsGatePassword
        '
        resources.ApplyResources(Me.txtGpsGatePassword, "txtGpsGatePassword")
        Me.txtGpsGatePassword.Name = "txtGpsGatePassword"
        Me.txtGpsGatePassword.UseSystemPasswordChar = True
        '
        'Label62
        '
        resources.ApplyResources(Me.Label62, "Label62")
        Me.Label62.Name = "Label62"
        '
        'txtGpsGateUser
        '
        resources.ApplyResources(Me.txtGpsGateUser, "txtGpsGateUser")
        Me.txtGpsGateUser.Name = "txtGpsGateUser"
        '
        'Label61
        '
        resources.ApplyResources(Me.Label61, "Label61")
        Me.Label61.Name = "Label61"
        '
        'Label1
        '
        resources.ApplyResources(Me.Label1, "Label1")
        Me.Label1.Name = "Label1"
        '
        'cboGpsGateTransferDatum
        '
        Me.cboGpsGateTransferDatum.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        resources.ApplyResources(Me.cboGpsGateTransferDatum, "cboGpsGateTransferDatum")
        Me.cboGpsGateTransferDatum.Name = "cboGpsGateTransferDatum"
        Me.cboGpsGateTransferDatum.Sorted = True
        '
        'txtGpsGateDebugFile
        '
        resources.ApplyResources(Me.txtGpsGateDebugFile, "txtGpsGateDebugFile")
        Me.txtGpsGateDebugFile.Name = "txtGpsGateDebugFile"
        '
        'Label47
        '
        resources.ApplyResources(Me.Label47, "Label47")
        Me.Label47.Name = "Label47"
        '
        'Label60
        '
        resources.ApplyResources(Me.Label60, "Label60")
        Me.Label60.Name = "Label60"
        '
        'cmdGpsGateDebugFile
        '
        resources.ApplyResources(Me.cmdGpsGateDebugFile, "cmdGpsGateDebugFile")
        Me.cmdGpsGateDebugFile.Image = My.Resources.Immagini.combo
        Me.cmdGpsGateDebugFile.Name = "cmdGpsGateDebugFile"
        '
        'sounds
        '
        Me.sounds.BackColor = System.Drawing.Color.White
        Me.sounds.Controls.Add(Me.cmdWptProximityApproachTest)
        Me.sounds.Controls.Add(Me.txtWptProximityApproach)
        Me.sounds.Controls.Add(Me.Label116)
        Me.sounds.Controls.Add(Me.txtWptApproach)
        Me.sounds.Controls.Add(Me.Label83)
        Me.sounds.Controls.Add(Me.txtAnchorAlarm)
        Me.sounds.Controls.Add(Me.Label82)
        Me.sounds.Controls.Add(Me.cmdWptApproachTest)
        Me.sounds.Controls.Add(Me.cmdAnchorAlarmTest)
        Me.sounds.Controls.Add(Me.cmdWptProximityApproach)
        Me.sounds.Controls.Add(Me.cmdWptApproach)
        Me.sounds.Controls.Add(Me.cmdAnchorAlarm)
        resources.ApplyResources(Me.sounds, "sounds")
        Me.sounds.Name = "sounds"
        Me.sounds.UseVisualStyleBackColor = True
        '
        'cmdWptProximityApproachTest
        '
        Me.cmdWptProximityApproachTest.BackColor = System.Drawing.SystemColors.GradientInactiveCaption
        Me.cmdWptProximityApproachTest.BackgroundImage = My.Resources.Immagini.suono
        resources.ApplyResources(Me.cmdWptProximityApproachTest, "cmdWptProximityApproachTest")
        Me.cmdWptProximityApproachTest.Name = "cmdWptProximityApproachTest"
        Me.cmdWptProximityApproachTest.UseVisualStyleBackColor = True
        '
        'txtWptProximityApproach
        '
        resources.ApplyResources(Me.txtWptProximityApproach, "txtWptProximityApproach")
        Me.txtWptProximityApproach.Name = "txtWptProximityApproach"
        '
        'Label116
        '
        resources.ApplyResources(Me.Label116, "Label116")
        Me.Label116.Name = "Label116"
        '
        'txtWptApproach
        '
        resources.ApplyResources(Me.txtWptApproach, "txtWptApproach")
        Me.txtWptApproach.Name = "txtWptApproach"
        '
        'Label83
        '
        resources.ApplyResources(Me.Label83, "Label83")
        Me.Label83.Name = "Label83"
        '
        'txtAnchorAlarm
        '
        resources.ApplyResources(Me.txtAnchorAlarm, "txtAnchorAlarm")
        Me.txtAnchorAlarm.Name = "txtAnchorAlarm"
        '
        'Label82
        '
        resources.ApplyResources(Me.Label82, "Label82")
        Me.Label82.Name = "Label82"
        '
        'cmdWptApproachTest
        '
        Me.cmdWptApproachTest.BackColor = System.Drawing.SystemColors.GradientInactiveCaption
        Me.cmdWptApproachTest.BackgroundImage = My.Resources.Immagini.suono
        resources.ApplyResources(Me.cmdWptApproachTest, "cmdWptApproachTest")
        Me.cmdWptApproachTest.Name = "cmdWptApproachTest"
        Me.cmdWptApproachTest.UseVisualStyleBackColor = True
        '
        'cmdAnchorAlarmTest
        '
        Me.cmdAnchorAlarmTest.BackColor = System.Drawing.SystemColors.GradientInactiveCaption
        Me.cmdAnchorAlarmTest.BackgroundImage = My.Resources.Immagini.suono
        resources.ApplyResources(Me.cmdAnchorAlarmTest, "cmdAnchorAlarmTest")
        Me.cmdAnchorAlarmTest.Name = "cmdAnchorAlarmTest"
        Me.cmdAnchorAlarmTest.UseVisualStyleBackColor = True
        '
        'cmdWptProximityApproach
        '
        resources.ApplyResources(Me.cmdWptProximityApproach, "cmdWptProximityApproach")
        Me.cmdWptProximityApproach.Name = "cmdWptProximityApproach"
        '
        'cmdWptApproach
        '
        resources.ApplyResources(Me.cmdWptApproach, "cmdWptApproach")
        Me.cmdWptApproach.Name = "cmdWptApproach"
        '
        'cmdAnchorAlarm
        '
        resources.ApplyResources(Me.cmdAnchorAlarm, "cmdAnchorAlarm")
        Me.cmdAnchorAlarm.Name = "cmdAnchorAlarm"
        '
        'OpenFileDialog1
        '
        Me.OpenFileDialog1.FileName = "OpenFileDialog1"
        '
        'Label87
        '
        resources.ApplyResources(Me.Label87, "Label87")
        Me.Label87.Name = "Label87"
        '
        'Label88
        '
        resources.ApplyResources(Me.Label88, "Label88")
        Me.Label88.Name = "Label88"
        '
        'Label89
        '
        resources.ApplyResources(Me.Label89, "Label89")
        Me.Label89.Name = "Label89"
        '
        'Label90
        '
        resources.ApplyResources(Me.Label90, "Label90")
        Me.Label90.Name = "Label90"
        '
        'frmMdiUtPreferences
        '
        resources.ApplyResources(Me, "$this")
        Me.Controls.Add(Me.TabControl1)
        Me.Controls.Add(Me.grpBottom)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Name = "frmMdiUtPreferences"
        Me.ShowInTaskbar = False
        Me.grpBottom.ResumeLayout(False)
        Me.TabControl1.ResumeLayout(False)
        Me.general.ResumeLayout(False)
        Me.general.PerformLayout()
        Me.view.ResumeLayout(False)
        Me.view.PerformLayout()
        Me.proxy.ResumeLayout(False)
        Me.proxy.PerformLayout()
        Me.maps.ResumeLayout(False)
        Me.maps.PerformLayout()
        CType(Me.picNorthBitmap, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tiling.ResumeLayout(False)
        Me.tiling.PerformLayout()
        CType(Me.numTilGarminMaxTiles, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.numTilZoomMax, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.numTilZoomMin, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.numTilJpegQuality, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.numTilDrawOrder, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.numTilTransparency, System.ComponentModel.ISupportInitialize).EndInit()
        Me.dem.ResumeLayout(False)
        Me.dem.PerformLayout()
        Me.gpx.ResumeLayout(False)
        Me.gpx.PerformLayout()
        Me.waypoints.ResumeLayout(False)
        Me.waypoints.PerformLayout()
        CType(Me.numSoundDistance, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.numWaypointProxCircleFillOpacity, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.numWaypointProxCircleWidth, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.numWaypointNameMaxLen, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picWaypointPosBitmap, System.ComponentModel.ISupportInitialize).EndInit()
        Me.routes.ResumeLayout(False)
        Me.routes.PerformLayout()
        CType(Me.numRouteProxCircleFillOpacity, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.numRouteProxCircleWidth, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.numRouteNameMaxLen, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picRouteWaypointPosBitmap, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tracks.ResumeLayout(False)
        Me.tracks.PerformLayout()
        CType(Me.numFreeHand, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.numTrackProxCircleFillOpacity, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.numTrackProxCircleWidth, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.numTrackSimplifyMaxPoints, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.numTrackNameMaxLen, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.numTrackBandFillOpacity, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.numTrackBandWidth, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.numFlatWalkSpeed, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picTrackEndPosBitmap, System.ComponentModel.ISupportInitialize).EndInit()
        Me.altProfile.ResumeLayout(False)
        Me.altProfile.PerformLayout()
        CType(Me.numAltProfileDistanceForSlope, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.numAltProfileProximityTop, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.numAltProfileProximityWpt, System.ComponentModel.ISupportInitialize).EndInit()
        Me.toponyms.ResumeLayout(False)
        Me.toponyms.PerformLayout()
        Me.photos.ResumeLayout(False)
        Me.photos.PerformLayout()
        CType(Me.picPhotoPosBitmap, System.ComponentModel.ISupportInitialize).EndInit()
        Me.mapicons.ResumeLayout(False)
        Me.mapicons.PerformLayout()
        CType(Me.picMapIconPosBitmap, System.ComponentModel.ISupportInitialize).EndInit()
        Me.mapcomments.ResumeLayout(False)
        Me.mapcomments.PerformLayout()
        CType(Me.numMapCommentSizeHeight, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.numMapCommentSizeWidth, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.numMapCommentOpacity, System.ComponentModel.ISupportInitialize).EndInit()
        Me.vectdata.ResumeLayout(False)
        Me.vectdata.PerformLayout()
        CType(Me.numVectdataTextRotation, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.numVectNameMaxLen, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.numVectdataFillOpacity, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.numVectPieCircles, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.numVectPieParts, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.numVectPieStartAngle, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.numVectPieTotAngle, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.numVectPieRay, System.ComponentModel.ISupportInitialize).EndInit()
        Me.distance.ResumeLayout(False)
        Me.distance.PerformLayout()
        Me.routing.ResumeLayout(False)
        Me.routing.PerformLayout()
        Me.grpTypeTrack.ResumeLayout(False)
        Me.grpTypeTrack.PerformLayout()
        Me.grpTypeTransport.ResumeLayout(False)
        Me.grpTypeTransport.PerformLayout()
        Me.grids.ResumeLayout(False)
        Me.grids.PerformLayout()
        Me.georef.ResumeLayout(False)
        Me.georef.PerformLayout()
        CType(Me.picGeoRefPosBitmap, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gps.ResumeLayout(False)
        Me.gps.PerformLayout()
        Me.gpbGPSTransferMode.ResumeLayout(False)
        Me.gpbGPSTransferMode.PerformLayout()
        Me.nmea.ResumeLayout(False)
        Me.nmea.PerformLayout()
        Me.navig.ResumeLayout(False)
        Me.navig.PerformLayout()
        CType(Me.numDeltaAltitude, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.numTracklogDistance, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.numTracklogTime, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.numProximityWptDistance, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.numAnchorDistance, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.numTimeRefreshForm, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.numTimeSimFileNmea, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.numTimeSimNmea, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picNavPosBitmap, System.ComponentModel.ISupportInitialize).EndInit()
        Me.compass.ResumeLayout(False)
        Me.compass.PerformLayout()
        Me.satellites.ResumeLayout(False)
        Me.satellites.PerformLayout()
        Me.talker.ResumeLayout(False)
        Me.talker.PerformLayout()
        Me.listener.ResumeLayout(False)
        Me.listener.PerformLayout()
        CType(Me.numAutoSaveSec, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gpsGate.ResumeLayout(False)
        Me.gpsGate.PerformLayout()
        CType(Me.numGpsGateTimeInterval, System.ComponentModel.ISupportInitialize).EndInit()
        Me.sounds.ResumeLayout(False)
        Me.sounds.PerformLayout()
        Me.ResumeLayout(False)

    End Sub

End Class
End Namespace
