Partial Class frmMdiUtPreferences
    Inherits WeifenLuo.WinFormsUI.Docking.DockContent

    'NOTA: la procedura che segue è richiesta da Progettazione Windows Form
    'Può essere modificata in Progettazione Windows Form.  
    'Non modificarla nell'editor del codice.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponentPart5()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmMdiUtPreferences))
        Me.distance.Controls.Add(Me.cboDistanceVisLineWidth)
        Me.distance.Controls.Add(Me.lblDistanceVisLineColor)
        Me.distance.Controls.Add(Me.Label271)
        Me.distance.Controls.Add(Me.cboAreaLineWidth)
        Me.distance.Controls.Add(Me.Label100)
        Me.distance.Controls.Add(Me.cboDistanceLineWidth)
        Me.distance.Controls.Add(Me.Label99)
        Me.distance.Controls.Add(Me.lblAreaLineColor)
        Me.distance.Controls.Add(Me.Label41)
        Me.distance.Controls.Add(Me.lblDistanceLineColor)
        Me.distance.Controls.Add(Me.Label27)
        Me.distance.Controls.Add(Me.cmdDistanceNotVisLineColor)
        Me.distance.Controls.Add(Me.cmdDistanceVisLineColor)
        Me.distance.Controls.Add(Me.cmdAreaLineColor)
        Me.distance.Controls.Add(Me.cmdDistanceLineColor)
        resources.ApplyResources(Me.distance, "distance")
        Me.distance.Name = "distance"
        '
        'lblAreaText
        '
        resources.ApplyResources(Me.lblAreaText, "lblAreaText")
        Me.lblAreaText.BackColor = System.Drawing.Color.FromArgb(CType(CType(160, Byte), Integer), CType(CType(160, Byte), Integer), CType(CType(160, Byte), Integer))
        Me.lblAreaText.Name = "lblAreaText"
        '
        'Label308
        '
        resources.ApplyResources(Me.Label308, "Label308")
        Me.Label308.Name = "Label308"
        '
        'cmdAreaText
        '
        resources.ApplyResources(Me.cmdAreaText, "cmdAreaText")
        Me.cmdAreaText.Name = "cmdAreaText"
        Me.ToolTip1.SetToolTip(Me.cmdAreaText, resources.GetString("cmdAreaText.ToolTip"))
        '
        'lblDistanceText
        '
        resources.ApplyResources(Me.lblDistanceText, "lblDistanceText")
        Me.lblDistanceText.BackColor = System.Drawing.Color.FromArgb(CType(CType(160, Byte), Integer), CType(CType(160, Byte), Integer), CType(CType(160, Byte), Integer))
        Me.lblDistanceText.Name = "lblDistanceText"
        '
        'Label307
        '
        resources.ApplyResources(Me.Label307, "Label307")
        Me.Label307.Name = "Label307"
        '
        'cmdDistanceText
        '
        resources.ApplyResources(Me.cmdDistanceText, "cmdDistanceText")
        Me.cmdDistanceText.Name = "cmdDistanceText"
        Me.ToolTip1.SetToolTip(Me.cmdDistanceText, resources.GetString("cmdDistanceText.ToolTip"))
        '
        'chkConsiderRefraction
        '
        resources.ApplyResources(Me.chkConsiderRefraction, "chkConsiderRefraction")
        Me.chkConsiderRefraction.Name = "chkConsiderRefraction"
        Me.chkConsiderRefraction.UseVisualStyleBackColor = True
        '
        'chkConsiderCurvature
        '
        resources.ApplyResources(Me.chkConsiderCurvature, "chkConsiderCurvature")
        Me.chkConsiderCurvature.Name = "chkConsiderCurvature"
        Me.chkConsiderCurvature.UseVisualStyleBackColor = True
        '
        'cboDistanceNotVisLineWidth
        '
        Me.cboDistanceNotVisLineWidth.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        resources.ApplyResources(Me.cboDistanceNotVisLineWidth, "cboDistanceNotVisLineWidth")
        Me.cboDistanceNotVisLineWidth.Name = "cboDistanceNotVisLineWidth"
        '
        'lblDistanceNotVisLineColor
        '
        resources.ApplyResources(Me.lblDistanceNotVisLineColor, "lblDistanceNotVisLineColor")
        Me.lblDistanceNotVisLineColor.Name = "lblDistanceNotVisLineColor"
        '
        'Label273
        '
        resources.ApplyResources(Me.Label273, "Label273")
        Me.Label273.Name = "Label273"
        '
        'cboDistanceVisLineWidth
        '
        Me.cboDistanceVisLineWidth.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        resources.ApplyResources(Me.cboDistanceVisLineWidth, "cboDistanceVisLineWidth")
        Me.cboDistanceVisLineWidth.Name = "cboDistanceVisLineWidth"
        '
        'lblDistanceVisLineColor
        '
        resources.ApplyResources(Me.lblDistanceVisLineColor, "lblDistanceVisLineColor")
        Me.lblDistanceVisLineColor.Name = "lblDistanceVisLineColor"
        '
        'Label271
        '
        resources.ApplyResources(Me.Label271, "Label271")
        Me.Label271.Name = "Label271"
        '
        'cboAreaLineWidth
        '
        Me.cboAreaLineWidth.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        resources.ApplyResources(Me.cboAreaLineWidth, "cboAreaLineWidth")
        Me.cboAreaLineWidth.Name = "cboAreaLineWidth"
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
        '
        'Label99
        '
        resources.ApplyResources(Me.Label99, "Label99")
        Me.Label99.Name = "Label99"
        '
        'lblAreaLineColor
        '
        resources.ApplyResources(Me.lblAreaLineColor, "lblAreaLineColor")
        Me.lblAreaLineColor.Name = "lblAreaLineColor"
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
        'Label27
        '
        resources.ApplyResources(Me.Label27, "Label27")
        Me.Label27.Name = "Label27"
        '
        'cmdDistanceNotVisLineColor
        '
        resources.ApplyResources(Me.cmdDistanceNotVisLineColor, "cmdDistanceNotVisLineColor")
        Me.cmdDistanceNotVisLineColor.Name = "cmdDistanceNotVisLineColor"
        Me.ToolTip1.SetToolTip(Me.cmdDistanceNotVisLineColor, resources.GetString("cmdDistanceNotVisLineColor.ToolTip"))
        '
        'cmdDistanceVisLineColor
        '
        resources.ApplyResources(Me.cmdDistanceVisLineColor, "cmdDistanceVisLineColor")
        Me.cmdDistanceVisLineColor.Name = "cmdDistanceVisLineColor"
        Me.ToolTip1.SetToolTip(Me.cmdDistanceVisLineColor, resources.GetString("cmdDistanceVisLineColor.ToolTip"))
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
        Me.cmdDistanceLineColor.Name = "cmdDistanceLineColor"
        Me.ToolTip1.SetToolTip(Me.cmdDistanceLineColor, resources.GetString("cmdDistanceLineColor.ToolTip"))
        '
        'routing
        '
        Me.routing.BackColor = System.Drawing.SystemColors.Control
        Me.routing.Controls.Add(Me.Label305)
        Me.routing.Controls.Add(Me.Label304)
        Me.routing.Controls.Add(Me.Label303)
        Me.routing.Controls.Add(Me.Label302)
        Me.routing.Controls.Add(Me.txtRoutingInterPosBitmap)
        Me.routing.Controls.Add(Me.Label287)
        Me.routing.Controls.Add(Me.gpbRoutingMode)
        Me.routing.Controls.Add(Me.txtRoutingEndPosBitmap)
        Me.routing.Controls.Add(Me.Label284)
        Me.routing.Controls.Add(Me.txtRoutingStartPosBitmap)
        Me.routing.Controls.Add(Me.Label283)
        Me.routing.Controls.Add(Me.lnkOpenRouteService)
        Me.routing.Controls.Add(Me.txtRoutingApikey)
        Me.routing.Controls.Add(Me.Label282)
        Me.routing.Controls.Add(Me.picRoutingInterPosBitmap)
        Me.routing.Controls.Add(Me.cmdRoutingInterPosBitmap)
        Me.routing.Controls.Add(Me.picRoutingEndPosBitmap)
        Me.routing.Controls.Add(Me.cmdRoutingEndPosBitmap)
        Me.routing.Controls.Add(Me.picRoutingStartPosBitmap)
        Me.routing.Controls.Add(Me.cmdRoutingStartPosBitmap)
        resources.ApplyResources(Me.routing, "routing")
        Me.routing.Name = "routing"
        '
        'Label305
        '
        resources.ApplyResources(Me.Label305, "Label305")
        Me.Label305.Name = "Label305"
        '
        'Label304
        '
        resources.ApplyResources(Me.Label304, "Label304")
        Me.Label304.Name = "Label304"
        '
        'Label303
        '
        resources.ApplyResources(Me.Label303, "Label303")
        Me.Label303.Name = "Label303"
        '
        'Label302
        '
        resources.ApplyResources(Me.Label302, "Label302")
        Me.Label302.Name = "Label302"
        '
        'txtRoutingInterPosBitmap
        '
        resources.ApplyResources(Me.txtRoutingInterPosBitmap, "txtRoutingInterPosBitmap")
        Me.txtRoutingInterPosBitmap.Name = "txtRoutingInterPosBitmap"
        '
        'Label287
        '
        resources.ApplyResources(Me.Label287, "Label287")
        Me.Label287.Name = "Label287"
        '
        'gpbRoutingMode
        '
        Me.gpbRoutingMode.Controls.Add(Me.optRoutingModeRoute)
        Me.gpbRoutingMode.Controls.Add(Me.optRoutingModeTrackWaypoints)
        Me.gpbRoutingMode.Controls.Add(Me.optRoutingModeTrack)
        resources.ApplyResources(Me.gpbRoutingMode, "gpbRoutingMode")
        Me.gpbRoutingMode.Name = "gpbRoutingMode"
        Me.gpbRoutingMode.TabStop = False
        '
        'optRoutingModeRoute
        '
        resources.ApplyResources(Me.optRoutingModeRoute, "optRoutingModeRoute")
        Me.optRoutingModeRoute.Name = "optRoutingModeRoute"
        Me.optRoutingModeRoute.TabStop = True
        Me.optRoutingModeRoute.UseVisualStyleBackColor = True
        '
        'optRoutingModeTrackWaypoints
        '
        resources.ApplyResources(Me.optRoutingModeTrackWaypoints, "optRoutingModeTrackWaypoints")
        Me.optRoutingModeTrackWaypoints.Name = "optRoutingModeTrackWaypoints"
        Me.optRoutingModeTrackWaypoints.TabStop = True
        Me.optRoutingModeTrackWaypoints.UseVisualStyleBackColor = True
        '
        'optRoutingModeTrack
        '
        resources.ApplyResources(Me.optRoutingModeTrack, "optRoutingModeTrack")
        Me.optRoutingModeTrack.Name = "optRoutingModeTrack"
        Me.optRoutingModeTrack.TabStop = True
        Me.optRoutingModeTrack.UseVisualStyleBackColor = True
        '
        'txtRoutingEndPosBitmap
        '
        resources.ApplyResources(Me.txtRoutingEndPosBitmap, "txtRoutingEndPosBitmap")
        Me.txtRoutingEndPosBitmap.Name = "txtRoutingEndPosBitmap"
        '
        'Label284
        '
        resources.ApplyResources(Me.Label284, "Label284")
        Me.Label284.Name = "Label284"
        '
        'txtRoutingStartPosBitmap
        '
        resources.ApplyResources(Me.txtRoutingStartPosBitmap, "txtRoutingStartPosBitmap")
        Me.txtRoutingStartPosBitmap.Name = "txtRoutingStartPosBitmap"
        '
        'Label283
        '
        resources.ApplyResources(Me.Label283, "Label283")
        Me.Label283.Name = "Label283"
        '
        'lnkOpenRouteService
        '
        resources.ApplyResources(Me.lnkOpenRouteService, "lnkOpenRouteService")
        Me.lnkOpenRouteService.BackColor = System.Drawing.Color.Transparent
        Me.lnkOpenRouteService.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lnkOpenRouteService.Name = "lnkOpenRouteService"
        Me.lnkOpenRouteService.TabStop = True
        Me.lnkOpenRouteService.UseCompatibleTextRendering = True
        '
        'txtRoutingApikey
        '
        resources.ApplyResources(Me.txtRoutingApikey, "txtRoutingApikey")
        Me.txtRoutingApikey.Name = "txtRoutingApikey"
        '
        'Label282
        '
        resources.ApplyResources(Me.Label282, "Label282")
        Me.Label282.Name = "Label282"
        '
        'picRoutingInterPosBitmap
        '
        resources.ApplyResources(Me.picRoutingInterPosBitmap, "picRoutingInterPosBitmap")
        Me.picRoutingInterPosBitmap.Name = "picRoutingInterPosBitmap"
        Me.picRoutingInterPosBitmap.TabStop = False
        '
        'cmdRoutingInterPosBitmap
        '
        Me.cmdRoutingInterPosBitmap.BackgroundImage = Global.My.Resources.imgVarie.combo
        resources.ApplyResources(Me.cmdRoutingInterPosBitmap, "cmdRoutingInterPosBitmap")
        Me.cmdRoutingInterPosBitmap.Name = "cmdRoutingInterPosBitmap"
        '
        'picRoutingEndPosBitmap
        '
        resources.ApplyResources(Me.picRoutingEndPosBitmap, "picRoutingEndPosBitmap")
        Me.picRoutingEndPosBitmap.Name = "picRoutingEndPosBitmap"
        Me.picRoutingEndPosBitmap.TabStop = False
        '
        'cmdRoutingEndPosBitmap
        '
        Me.cmdRoutingEndPosBitmap.BackgroundImage = Global.My.Resources.imgVarie.combo
        resources.ApplyResources(Me.cmdRoutingEndPosBitmap, "cmdRoutingEndPosBitmap")
        Me.cmdRoutingEndPosBitmap.Name = "cmdRoutingEndPosBitmap"
        '
        'picRoutingStartPosBitmap
        '
        resources.ApplyResources(Me.picRoutingStartPosBitmap, "picRoutingStartPosBitmap")
        Me.picRoutingStartPosBitmap.Name = "picRoutingStartPosBitmap"
        Me.picRoutingStartPosBitmap.TabStop = False
        '
        'cmdRoutingStartPosBitmap
        '
        Me.cmdRoutingStartPosBitmap.BackgroundImage = Global.My.Resources.imgVarie.combo
        resources.ApplyResources(Me.cmdRoutingStartPosBitmap, "cmdRoutingStartPosBitmap")
        Me.cmdRoutingStartPosBitmap.Name = "cmdRoutingStartPosBitmap"
        '
        'gps
        '
        Me.gps.BackColor = System.Drawing.SystemColors.Control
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
        '
        'gpbGPSTransferMode
        '
        Me.gpbGPSTransferMode.Controls.Add(Me.chkGPSTurnoff)
        Me.gpbGPSTransferMode.Controls.Add(Me.chkGPSTracks)
        Me.gpbGPSTransferMode.Controls.Add(Me.chkGPSRoutes)
        Me.gpbGPSTransferMode.Controls.Add(Me.chkGPSWaypoints)
        Me.gpbGPSTransferMode.Controls.Add(Me.chkGPSUpload)
        Me.gpbGPSTransferMode.Controls.Add(Me.chkGPSDownload)
        Me.gpbGPSTransferMode.ForeColor = System.Drawing.SystemColors.ControlText
        resources.ApplyResources(Me.gpbGPSTransferMode, "gpbGPSTransferMode")
        Me.gpbGPSTransferMode.Name = "gpbGPSTransferMode"
        Me.gpbGPSTransferMode.TabStop = False
        '
        'chkGPSTurnoff
        '
        resources.ApplyResources(Me.chkGPSTurnoff, "chkGPSTurnoff")
        Me.chkGPSTurnoff.Name = "chkGPSTurnoff"
        '
        'chkGPSTracks
        '
        resources.ApplyResources(Me.chkGPSTracks, "chkGPSTracks")
        Me.chkGPSTracks.Name = "chkGPSTracks"
        '
        'chkGPSRoutes
        '
        resources.ApplyResources(Me.chkGPSRoutes, "chkGPSRoutes")
        Me.chkGPSRoutes.Name = "chkGPSRoutes"
        '
        'chkGPSWaypoints
        '
        resources.ApplyResources(Me.chkGPSWaypoints, "chkGPSWaypoints")
        Me.chkGPSWaypoints.Name = "chkGPSWaypoints"
        '
        'chkGPSUpload
        '
        resources.ApplyResources(Me.chkGPSUpload, "chkGPSUpload")
        Me.chkGPSUpload.Name = "chkGPSUpload"
        '
        'chkGPSDownload
        '
        resources.ApplyResources(Me.chkGPSDownload, "chkGPSDownload")
        Me.chkGPSDownload.Name = "chkGPSDownload"
        '
        'cmdGpsSerialPort
        '
        resources.ApplyResources(Me.cmdGpsSerialPort, "cmdGpsSerialPort")
        Me.cmdGpsSerialPort.Name = "cmdGpsSerialPort"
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
        Me.cmdGpsDebugFile.BackgroundImage = Global.My.Resources.imgVarie.combo
        resources.ApplyResources(Me.cmdGpsDebugFile, "cmdGpsDebugFile")
        Me.cmdGpsDebugFile.Name = "cmdGpsDebugFile"
        '
        'nmea
        '
        Me.nmea.BackColor = System.Drawing.SystemColors.Control
        Me.nmea.Controls.Add(Me.pnlNmeaGarminPvt)
        Me.nmea.Controls.Add(Me.grpGpsProtocol)
        Me.nmea.Controls.Add(Me.pnlNmeaNmea)
        Me.nmea.Controls.Add(Me.txtNmeaDebugFile)
        Me.nmea.Controls.Add(Me.Label36)
        Me.nmea.Controls.Add(Me.Label20)
        Me.nmea.Controls.Add(Me.cboNmeaTransferDatum)
        Me.nmea.Controls.Add(Me.cmdNmeaDebugFile)
        resources.ApplyResources(Me.nmea, "nmea")
        Me.nmea.Name = "nmea"
        '
        'pnlNmeaGarminPvt
        '
        Me.pnlNmeaGarminPvt.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnlNmeaGarminPvt.Controls.Add(Me.txtNmeaDetectedGps)
        Me.pnlNmeaGarminPvt.Controls.Add(Me.cmdNmeaDetectsGps)
        resources.ApplyResources(Me.pnlNmeaGarminPvt, "pnlNmeaGarminPvt")
        Me.pnlNmeaGarminPvt.Name = "pnlNmeaGarminPvt"
        '
        'txtNmeaDetectedGps
        '
        resources.ApplyResources(Me.txtNmeaDetectedGps, "txtNmeaDetectedGps")
        Me.txtNmeaDetectedGps.Name = "txtNmeaDetectedGps"
        Me.txtNmeaDetectedGps.ReadOnly = True
        '
        'cmdNmeaDetectsGps
        '
        Me.cmdNmeaDetectsGps.ForeColor = System.Drawing.SystemColors.ControlText
        resources.ApplyResources(Me.cmdNmeaDetectsGps, "cmdNmeaDetectsGps")
        Me.cmdNmeaDetectsGps.Name = "cmdNmeaDetectsGps"
        '
        'grpGpsProtocol
        '
        Me.grpGpsProtocol.Controls.Add(Me.optNmeaGarminPvt)
        Me.grpGpsProtocol.Controls.Add(Me.optNmeaNmea)
        Me.grpGpsProtocol.ForeColor = System.Drawing.SystemColors.ControlText
        resources.ApplyResources(Me.grpGpsProtocol, "grpGpsProtocol")
        Me.grpGpsProtocol.Name = "grpGpsProtocol"
        Me.grpGpsProtocol.TabStop = False
        '
        'optNmeaGarminPvt
        '
        resources.ApplyResources(Me.optNmeaGarminPvt, "optNmeaGarminPvt")
        Me.optNmeaGarminPvt.Name = "optNmeaGarminPvt"
        Me.optNmeaGarminPvt.TabStop = True
        Me.optNmeaGarminPvt.UseVisualStyleBackColor = True
        '
        'optNmeaNmea
        '
        resources.ApplyResources(Me.optNmeaNmea, "optNmeaNmea")
        Me.optNmeaNmea.Name = "optNmeaNmea"
        Me.optNmeaNmea.TabStop = True
        Me.optNmeaNmea.UseVisualStyleBackColor = True
        '
        'pnlNmeaNmea
        '
        Me.pnlNmeaNmea.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnlNmeaNmea.Controls.Add(Me.cmdNmeaSerialPort)
        Me.pnlNmeaNmea.Controls.Add(Me.cboNmeaSerialTransferBaud)
        Me.pnlNmeaNmea.Controls.Add(Me.Label33)
        Me.pnlNmeaNmea.Controls.Add(Me.Label32)
        Me.pnlNmeaNmea.Controls.Add(Me.cboNmeaSerialStopBits)
        Me.pnlNmeaNmea.Controls.Add(Me.cboNmeaSerialPort)
        Me.pnlNmeaNmea.Controls.Add(Me.Label34)
        Me.pnlNmeaNmea.Controls.Add(Me.Label35)
        Me.pnlNmeaNmea.Controls.Add(Me.cboNmeaSerialParity)
        resources.ApplyResources(Me.pnlNmeaNmea, "pnlNmeaNmea")
        Me.pnlNmeaNmea.Name = "pnlNmeaNmea"
        '
        'cmdNmeaSerialPort
        '
        resources.ApplyResources(Me.cmdNmeaSerialPort, "cmdNmeaSerialPort")
        Me.cmdNmeaSerialPort.Name = "cmdNmeaSerialPort"
        '
        'cboNmeaSerialTransferBaud
        '
        Me.cboNmeaSerialTransferBaud.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        resources.ApplyResources(Me.cboNmeaSerialTransferBaud, "cboNmeaSerialTransferBaud")
        Me.cboNmeaSerialTransferBaud.Name = "cboNmeaSerialTransferBaud"
        '
        'Label33
        '
        resources.ApplyResources(Me.Label33, "Label33")
        Me.Label33.Name = "Label33"
        '
        'Label32
        '
        resources.ApplyResources(Me.Label32, "Label32")
        Me.Label32.Name = "Label32"
        '
        'cboNmeaSerialStopBits
        '
        Me.cboNmeaSerialStopBits.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        resources.ApplyResources(Me.cboNmeaSerialStopBits, "cboNmeaSerialStopBits")
        Me.cboNmeaSerialStopBits.Name = "cboNmeaSerialStopBits"
        Me.cboNmeaSerialStopBits.Sorted = True
        '
        'cboNmeaSerialPort
        '
        Me.cboNmeaSerialPort.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        resources.ApplyResources(Me.cboNmeaSerialPort, "cboNmeaSerialPort")
        Me.cboNmeaSerialPort.Name = "cboNmeaSerialPort"
        Me.cboNmeaSerialPort.Sorted = True
        '
        'Label34
        '
        resources.ApplyResources(Me.Label34, "Label34")
        Me.Label34.Name = "Label34"
        '
        'Label35
        '
        resources.ApplyResources(Me.Label35, "Label35")
        Me.Label35.Name = "Label35"
        '
        'cboNmeaSerialParity
        '
        Me.cboNmeaSerialParity.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        resources.ApplyResources(Me.cboNmeaSerialParity, "cboNmeaSerialParity")
        Me.cboNmeaSerialParity.Name = "cboNmeaSerialParity"
        Me.cboNmeaSerialParity.Sorted = True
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
        Me.cmdNmeaDebugFile.BackgroundImage = Global.My.Resources.imgVarie.combo
        resources.ApplyResources(Me.cmdNmeaDebugFile, "cmdNmeaDebugFile")
        Me.cmdNmeaDebugFile.Name = "cmdNmeaDebugFile"
        '
        'navig
        '
        Me.navig.BackColor = System.Drawing.SystemColors.Control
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
        '
        'optTracklogTime
        '
        resources.ApplyResources(Me.optTracklogTime, "optTracklogTime")
        Me.optTracklogTime.Name = "optTracklogTime"
        Me.optTracklogTime.TabStop = True
        '
        'optTracklogAuto
        '
        resources.ApplyResources(Me.optTracklogAuto, "optTracklogAuto")
        Me.optTracklogAuto.Name = "optTracklogAuto"
        Me.optTracklogAuto.TabStop = True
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
        Me.cmdNavPosBitmap.BackgroundImage = Global.My.Resources.imgVarie.combo
        resources.ApplyResources(Me.cmdNavPosBitmap, "cmdNavPosBitmap")
        Me.cmdNavPosBitmap.Name = "cmdNavPosBitmap"
        '
        'compass
        '
        Me.compass.BackColor = System.Drawing.SystemColors.Control
        Me.compass.Controls.Add(Me.lblCompassBackgroundColor2Fix)
        Me.compass.Controls.Add(Me.lblCompassBackgroundColor1Fix)
        Me.compass.Controls.Add(Me.Label156)
        Me.compass.Controls.Add(Me.lblCompassBackgroundColor2NoFix)
        Me.compass.Controls.Add(Me.lblCompassBackgroundColor1NoFix)
        Me.compass.Controls.Add(Me.Label145)
        Me.compass.Controls.Add(Me.lblCompassNeedle2BColor)
        Me.compass.Controls.Add(Me.lblCompassNeedle2AColor)
        Me.compass.Controls.Add(Me.Label164)
        Me.compass.Controls.Add(Me.lblCompassNeedle1BColor)
        Me.compass.Controls.Add(Me.lblCompassNeedle1AColor)
        Me.compass.Controls.Add(Me.Label161)
        Me.compass.Controls.Add(Me.cboCompassNeedlesWidth)
        Me.compass.Controls.Add(Me.Label158)
        Me.compass.Controls.Add(Me.lblCompassCardinalPoints)
        Me.compass.Controls.Add(Me.Label157)
        Me.compass.Controls.Add(Me.lblCompassCenterColor)
        Me.compass.Controls.Add(Me.Label155)
        Me.compass.Controls.Add(Me.lblCompassMarksColor)
        Me.compass.Controls.Add(Me.Label153)
        Me.compass.Controls.Add(Me.cboCompassBorderWidth)
        Me.compass.Controls.Add(Me.Label143)
        Me.compass.Controls.Add(Me.lblCompassBorderColor)
        Me.compass.Controls.Add(Me.Label148)
        Me.compass.Controls.Add(Me.lblCompassBackgroundColor2Failed)
        Me.compass.Controls.Add(Me.lblCompassBackgroundColor1Failed)
        Me.compass.Controls.Add(Me.Label141)
        Me.compass.Controls.Add(Me.cmdCompassBackgroundColor2Fix)
        Me.compass.Controls.Add(Me.cmdCompassBackgroundColor1Fix)
        Me.compass.Controls.Add(Me.cmdCompassBackgroundColor2NoFix)
        Me.compass.Controls.Add(Me.cmdCompassBackgroundColor1NoFix)
        Me.compass.Controls.Add(Me.cmdCompassNeedle2BColor)
        Me.compass.Controls.Add(Me.cmdCompassNeedle2AColor)
        Me.compass.Controls.Add(Me.cmdCompassNeedle1BColor)
        Me.compass.Controls.Add(Me.cmdCompassNeedle1AColor)
        Me.compass.Controls.Add(Me.cmdCompassCardinalPoints)
        Me.compass.Controls.Add(Me.cmdCompassCenterColor)
        Me.compass.Controls.Add(Me.cmdCompassMarksColor)
        Me.compass.Controls.Add(Me.cmdCompassBorderColor)
        Me.compass.Controls.Add(Me.cmdCompassBackgroundColor2Failed)
        Me.compass.Controls.Add(Me.cmdCompassBackgroundColor1Failed)
        resources.ApplyResources(Me.compass, "compass")
        Me.compass.Name = "compass"
        '
        'lblCompassBackgroundColor2Fix
        '
        resources.ApplyResources(Me.lblCompassBackgroundColor2Fix, "lblCompassBackgroundColor2Fix")
        Me.lblCompassBackgroundColor2Fix.Name = "lblCompassBackgroundColor2Fix"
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
        'lblCompassBackgroundColor2NoFix
        '
        resources.ApplyResources(Me.lblCompassBackgroundColor2NoFix, "lblCompassBackgroundColor2NoFix")
        Me.lblCompassBackgroundColor2NoFix.Name = "lblCompassBackgroundColor2NoFix"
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
        'lblCompassNeedle2BColor
        '
        resources.ApplyResources(Me.lblCompassNeedle2BColor, "lblCompassNeedle2BColor")
        Me.lblCompassNeedle2BColor.Name = "lblCompassNeedle2BColor"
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
        'lblCompassNeedle1BColor
        '
        resources.ApplyResources(Me.lblCompassNeedle1BColor, "lblCompassNeedle1BColor")
        Me.lblCompassNeedle1BColor.Name = "lblCompassNeedle1BColor"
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
        'cboCompassNeedlesWidth
        '
        Me.cboCompassNeedlesWidth.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        resources.ApplyResources(Me.cboCompassNeedlesWidth, "cboCompassNeedlesWidth")
        Me.cboCompassNeedlesWidth.Name = "cboCompassNeedlesWidth"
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
        'cboCompassBorderWidth
        '
        Me.cboCompassBorderWidth.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        resources.ApplyResources(Me.cboCompassBorderWidth, "cboCompassBorderWidth")
        Me.cboCompassBorderWidth.Name = "cboCompassBorderWidth"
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
        'lblCompassBackgroundColor2Failed
        '
        resources.ApplyResources(Me.lblCompassBackgroundColor2Failed, "lblCompassBackgroundColor2Failed")
        Me.lblCompassBackgroundColor2Failed.Name = "lblCompassBackgroundColor2Failed"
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
        'cmdCompassBackgroundColor2Fix
        '
        resources.ApplyResources(Me.cmdCompassBackgroundColor2Fix, "cmdCompassBackgroundColor2Fix")
        Me.cmdCompassBackgroundColor2Fix.Name = "cmdCompassBackgroundColor2Fix"
        Me.ToolTip1.SetToolTip(Me.cmdCompassBackgroundColor2Fix, resources.GetString("cmdCompassBackgroundColor2Fix.ToolTip"))
        '
        'cmdCompassBackgroundColor1Fix
        '
        resources.ApplyResources(Me.cmdCompassBackgroundColor1Fix, "cmdCompassBackgroundColor1Fix")
        Me.cmdCompassBackgroundColor1Fix.Name = "cmdCompassBackgroundColor1Fix"
        Me.ToolTip1.SetToolTip(Me.cmdCompassBackgroundColor1Fix, resources.GetString("cmdCompassBackgroundColor1Fix.ToolTip"))
        '
        'cmdCompassBackgroundColor2NoFix
        '
        resources.ApplyResources(Me.cmdCompassBackgroundColor2NoFix, "cmdCompassBackgroundColor2NoFix")
        Me.cmdCompassBackgroundColor2NoFix.Name = "cmdCompassBackgroundColor2NoFix"
        Me.ToolTip1.SetToolTip(Me.cmdCompassBackgroundColor2NoFix, resources.GetString("cmdCompassBackgroundColor2NoFix.ToolTip"))
        '
        'cmdCompassBackgroundColor1NoFix
        '
        resources.ApplyResources(Me.cmdCompassBackgroundColor1NoFix, "cmdCompassBackgroundColor1NoFix")
        Me.cmdCompassBackgroundColor1NoFix.Name = "cmdCompassBackgroundColor1NoFix"
        Me.ToolTip1.SetToolTip(Me.cmdCompassBackgroundColor1NoFix, resources.GetString("cmdCompassBackgroundColor1NoFix.ToolTip"))
        '
        'cmdCompassNeedle2BColor
        '
        resources.ApplyResources(Me.cmdCompassNeedle2BColor, "cmdCompassNeedle2BColor")
        Me.cmdCompassNeedle2BColor.Name = "cmdCompassNeedle2BColor"
        Me.ToolTip1.SetToolTip(Me.cmdCompassNeedle2BColor, resources.GetString("cmdCompassNeedle2BColor.ToolTip"))
        '
        'cmdCompassNeedle2AColor
        '
        resources.ApplyResources(Me.cmdCompassNeedle2AColor, "cmdCompassNeedle2AColor")
        Me.cmdCompassNeedle2AColor.Name = "cmdCompassNeedle2AColor"
        Me.ToolTip1.SetToolTip(Me.cmdCompassNeedle2AColor, resources.GetString("cmdCompassNeedle2AColor.ToolTip"))
        '
        'cmdCompassNeedle1BColor
        '
        resources.ApplyResources(Me.cmdCompassNeedle1BColor, "cmdCompassNeedle1BColor")
        Me.cmdCompassNeedle1BColor.Name = "cmdCompassNeedle1BColor"
        Me.ToolTip1.SetToolTip(Me.cmdCompassNeedle1BColor, resources.GetString("cmdCompassNeedle1BColor.ToolTip"))
        '
        'cmdCompassNeedle1AColor
        '
        resources.ApplyResources(Me.cmdCompassNeedle1AColor, "cmdCompassNeedle1AColor")
        Me.cmdCompassNeedle1AColor.Name = "cmdCompassNeedle1AColor"
        Me.ToolTip1.SetToolTip(Me.cmdCompassNeedle1AColor, resources.GetString("cmdCompassNeedle1AColor.ToolTip"))
        '
        'cmdCompassCardinalPoints
        '
        resources.ApplyResources(Me.cmdCompassCardinalPoints, "cmdCompassCardinalPoints")
        Me.cmdCompassCardinalPoints.Name = "cmdCompassCardinalPoints"
        Me.ToolTip1.SetToolTip(Me.cmdCompassCardinalPoints, resources.GetString("cmdCompassCardinalPoints.ToolTip"))
        '
        'cmdCompassCenterColor
        '
        resources.ApplyResources(Me.cmdCompassCenterColor, "cmdCompassCenterColor")
        Me.cmdCompassCenterColor.Name = "cmdCompassCenterColor"
        Me.ToolTip1.SetToolTip(Me.cmdCompassCenterColor, resources.GetString("cmdCompassCenterColor.ToolTip"))
        '
        'cmdCompassMarksColor
        '
        resources.ApplyResources(Me.cmdCompassMarksColor, "cmdCompassMarksColor")
        Me.cmdCompassMarksColor.Name = "cmdCompassMarksColor"
        Me.ToolTip1.SetToolTip(Me.cmdCompassMarksColor, resources.GetString("cmdCompassMarksColor.ToolTip"))
        '
        'cmdCompassBorderColor
        '
        resources.ApplyResources(Me.cmdCompassBorderColor, "cmdCompassBorderColor")
        Me.cmdCompassBorderColor.Name = "cmdCompassBorderColor"
        Me.ToolTip1.SetToolTip(Me.cmdCompassBorderColor, resources.GetString("cmdCompassBorderColor.ToolTip"))
        '
        'cmdCompassBackgroundColor2Failed
        '
        resources.ApplyResources(Me.cmdCompassBackgroundColor2Failed, "cmdCompassBackgroundColor2Failed")
        Me.cmdCompassBackgroundColor2Failed.Name = "cmdCompassBackgroundColor2Failed"
        Me.ToolTip1.SetToolTip(Me.cmdCompassBackgroundColor2Failed, resources.GetString("cmdCompassBackgroundColor2Failed.ToolTip"))
        '
        'cmdCompassBackgroundColor1Failed
        '
        resources.ApplyResources(Me.cmdCompassBackgroundColor1Failed, "cmdCompassBackgroundColor1Failed")
        Me.cmdCompassBackgroundColor1Failed.Name = "cmdCompassBackgroundColor1Failed"
        Me.ToolTip1.SetToolTip(Me.cmdCompassBackgroundColor1Failed, resources.GetString("cmdCompassBackgroundColor1Failed.ToolTip"))
        '
        'satellites
        '
        Me.satellites.BackColor = System.Drawing.SystemColors.Control
        Me.satellites.Controls.Add(Me.lblSatellitesSatellitesNum)
        Me.satellites.Controls.Add(Me.Label171)
        Me.satellites.Controls.Add(Me.lblSatellitesCardinalPoints)
        Me.satellites.Controls.Add(Me.Label169)
        Me.satellites.Controls.Add(Me.lblSatellitesBackgroundColor2)
        Me.satellites.Controls.Add(Me.lblSatellitesBackgroundColor1)
        Me.satellites.Controls.Add(Me.Label167)
        Me.satellites.Controls.Add(Me.cmdSatellitesSatellitesNum)
        Me.satellites.Controls.Add(Me.cmdSatellitesCardinalPoints)
        Me.satellites.Controls.Add(Me.cmdSatellitesBackgroundColor2)
        Me.satellites.Controls.Add(Me.cmdSatellitesBackgroundColor1)
        resources.ApplyResources(Me.satellites, "satellites")
        Me.satellites.Name = "satellites"
        '
        'lblSatellitesSatellitesNum
        '
        resources.ApplyResources(Me.lblSatellitesSatellitesNum, "lblSatellitesSatellitesNum")
        Me.lblSatellitesSatellitesNum.Name = "lblSatellitesSatellitesNum"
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
        'cmdSatellitesSatellitesNum
        '
        resources.ApplyResources(Me.cmdSatellitesSatellitesNum, "cmdSatellitesSatellitesNum")
        Me.cmdSatellitesSatellitesNum.Name = "cmdSatellitesSatellitesNum"
        Me.ToolTip1.SetToolTip(Me.cmdSatellitesSatellitesNum, resources.GetString("cmdSatellitesSatellitesNum.ToolTip"))
        '
        'cmdSatellitesCardinalPoints
        '
        resources.ApplyResources(Me.cmdSatellitesCardinalPoints, "cmdSatellitesCardinalPoints")
        Me.cmdSatellitesCardinalPoints.Name = "cmdSatellitesCardinalPoints"
        Me.ToolTip1.SetToolTip(Me.cmdSatellitesCardinalPoints, resources.GetString("cmdSatellitesCardinalPoints.ToolTip"))
        '
        'cmdSatellitesBackgroundColor2
        '
        resources.ApplyResources(Me.cmdSatellitesBackgroundColor2, "cmdSatellitesBackgroundColor2")
        Me.cmdSatellitesBackgroundColor2.Name = "cmdSatellitesBackgroundColor2"
        Me.ToolTip1.SetToolTip(Me.cmdSatellitesBackgroundColor2, resources.GetString("cmdSatellitesBackgroundColor2.ToolTip"))
        '
        'cmdSatellitesBackgroundColor1
        '
        resources.ApplyResources(Me.cmdSatellitesBackgroundColor1, "cmdSatellitesBackgroundColor1")
        Me.cmdSatellitesBackgroundColor1.Name = "cmdSatellitesBackgroundColor1"
        Me.ToolTip1.SetToolTip(Me.cmdSatellitesBackgroundColor1, resources.GetString("cmdSatellitesBackgroundColor1.ToolTip"))
        '
        'talker
        '
        Me.talker.BackColor = System.Drawing.SystemColors.Control
        Me.talker.Controls.Add(Me.numTalkerImageQuality)
        Me.talker.Controls.Add(Me.Label277)
        Me.talker.Controls.Add(Me.chkTalkerAlertWpt)
        Me.talker.Controls.Add(Me.chkTalkerCenterMapsWpt)
        Me.talker.Controls.Add(Me.chkTalkerCenterMaps)
        Me.talker.Controls.Add(Me.cboTalkerEncoding)
        Me.talker.Controls.Add(Me.Label80)
        Me.talker.Controls.Add(Me.cboTalkerLineWidth)
        Me.talker.Controls.Add(Me.Label222)
        Me.talker.Controls.Add(Me.lblTalkerLineColor)
        Me.talker.Controls.Add(Me.Label224)
        Me.talker.Controls.Add(Me.txtTalkerPort)
        Me.talker.Controls.Add(Me.Label51)
        Me.talker.Controls.Add(Me.txtTalkerDebugFile)
        Me.talker.Controls.Add(Me.Label53)
        Me.talker.Controls.Add(Me.txtTalkerId)
        Me.talker.Controls.Add(Me.Label54)
        Me.talker.Controls.Add(Me.txtTalkerHost)
        Me.talker.Controls.Add(Me.Label55)
        Me.talker.Controls.Add(Me.cmdTalkerLineColor)
        Me.talker.Controls.Add(Me.cmdTalkerDebugFile)
        resources.ApplyResources(Me.talker, "talker")
        Me.talker.Name = "talker"
        '
        'numTalkerImageQuality
        '
        resources.ApplyResources(Me.numTalkerImageQuality, "numTalkerImageQuality")
        Me.numTalkerImageQuality.Maximum = New Decimal(New Integer() {50, 0, 0, 0})
        Me.numTalkerImageQuality.Minimum = New Decimal(New Integer() {10, 0, 0, 0})
        Me.numTalkerImageQuality.Name = "numTalkerImageQuality"
        Me.ToolTip1.SetToolTip(Me.numTalkerImageQuality, resources.GetString("numTalkerImageQuality.ToolTip"))
        Me.numTalkerImageQuality.Value = New Decimal(New Integer() {10, 0, 0, 0})
        '
        'Label277
        '
        resources.ApplyResources(Me.Label277, "Label277")
        Me.Label277.Name = "Label277"
        '
        'chkTalkerAlertWpt
        '
        resources.ApplyResources(Me.chkTalkerAlertWpt, "chkTalkerAlertWpt")
        Me.chkTalkerAlertWpt.Name = "chkTalkerAlertWpt"
        '
        'chkTalkerCenterMapsWpt
        '
        resources.ApplyResources(Me.chkTalkerCenterMapsWpt, "chkTalkerCenterMapsWpt")
        Me.chkTalkerCenterMapsWpt.Name = "chkTalkerCenterMapsWpt"
        '
        'chkTalkerCenterMaps
        '
        resources.ApplyResources(Me.chkTalkerCenterMaps, "chkTalkerCenterMaps")
        Me.chkTalkerCenterMaps.Name = "chkTalkerCenterMaps"
        '
        'cboTalkerEncoding
        '
        Me.cboTalkerEncoding.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        resources.ApplyResources(Me.cboTalkerEncoding, "cboTalkerEncoding")
        Me.cboTalkerEncoding.Name = "cboTalkerEncoding"
        '
        'Label80
        '
        resources.ApplyResources(Me.Label80, "Label80")
        Me.Label80.Name = "Label80"
        '
        'cboTalkerLineWidth
        '
        Me.cboTalkerLineWidth.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        resources.ApplyResources(Me.cboTalkerLineWidth, "cboTalkerLineWidth")
        Me.cboTalkerLineWidth.Name = "cboTalkerLineWidth"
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
        'cmdTalkerLineColor
        '
        resources.ApplyResources(Me.cmdTalkerLineColor, "cmdTalkerLineColor")
        Me.cmdTalkerLineColor.Name = "cmdTalkerLineColor"
        Me.ToolTip1.SetToolTip(Me.cmdTalkerLineColor, resources.GetString("cmdTalkerLineColor.ToolTip"))
        '
        'cmdTalkerDebugFile
        '
        resources.ApplyResources(Me.cmdTalkerDebugFile, "cmdTalkerDebugFile")
        Me.cmdTalkerDebugFile.Name = "cmdTalkerDebugFile"
        '
        'listener
        '
        Me.listener.BackColor = System.Drawing.SystemColors.Control
        Me.listener.Controls.Add(Me.cboListenerEncoding)
        Me.listener.Controls.Add(Me.Label179)
        Me.listener.Controls.Add(Me.Label237)
        Me.listener.Controls.Add(Me.numListenerAutoSaveSec)
        Me.listener.Controls.Add(Me.Label236)
        Me.listener.Controls.Add(Me.mnuShowMyIP)
        Me.listener.Controls.Add(Me.txtListenerDebugFile)
        Me.listener.Controls.Add(Me.Label37)
        Me.listener.Controls.Add(Me.txtListenerPort)
        Me.listener.Controls.Add(Me.lblListsnerPort)
        Me.listener.Controls.Add(Me.cmdListenerDebugFile)
        resources.ApplyResources(Me.listener, "listener")
        Me.listener.Name = "listener"
        '
        'cboListenerEncoding
        '
        Me.cboListenerEncoding.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        resources.ApplyResources(Me.cboListenerEncoding, "cboListenerEncoding")
        Me.cboListenerEncoding.Name = "cboListenerEncoding"
        '
        'Label179
        '
        resources.ApplyResources(Me.Label179, "Label179")
        Me.Label179.Name = "Label179"
        '
        'Label237
        '
        resources.ApplyResources(Me.Label237, "Label237")
        Me.Label237.Name = "Label237"
        '
        'numListenerAutoSaveSec
        '
        Me.numListenerAutoSaveSec.Increment = New Decimal(New Integer() {10, 0, 0, 0})
        resources.ApplyResources(Me.numListenerAutoSaveSec, "numListenerAutoSaveSec")
        Me.numListenerAutoSaveSec.Maximum = New Decimal(New Integer() {600, 0, 0, 0})
        Me.numListenerAutoSaveSec.Name = "numListenerAutoSaveSec"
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
        Me.cmdListenerDebugFile.BackgroundImage = Global.My.Resources.imgVarie.combo
        resources.ApplyResources(Me.cmdListenerDebugFile, "cmdListenerDebugFile")
        Me.cmdListenerDebugFile.Name = "cmdListenerDebugFile"
        '
        'webserver
        '
        Me.webserver.Controls.Add(Me.chkWebserverShowPassword)
        Me.webserver.Controls.Add(Me.gpbWebserverSend)
        Me.webserver.Controls.Add(Me.gpbWebserverReceive)
        Me.webserver.Controls.Add(Me.txtWebserverPassword)
        Me.webserver.Controls.Add(Me.Label61)
        Me.webserver.Controls.Add(Me.txtWebserverUser)
        Me.webserver.Controls.Add(Me.Label60)
        Me.webserver.Controls.Add(Me.txtWebserverHost)
        Me.webserver.Controls.Add(Me.Label47)
        resources.ApplyResources(Me.webserver, "webserver")
        Me.webserver.Name = "webserver"
        '
        'chkWebserverShowPassword
        '
        resources.ApplyResources(Me.chkWebserverShowPassword, "chkWebserverShowPassword")
        Me.chkWebserverShowPassword.BackgroundImage = Global.My.Resources.imgVarie.showPassw
        Me.chkWebserverShowPassword.Name = "chkWebserverShowPassword"
        Me.chkWebserverShowPassword.UseVisualStyleBackColor = True
        '
        'gpbWebserverSend
        '
        Me.gpbWebserverSend.Controls.Add(Me.numWebserverImageQuality)
        Me.gpbWebserverSend.Controls.Add(Me.Label281)
        Me.gpbWebserverSend.Controls.Add(Me.chkWebserverAlertWpt)
        Me.gpbWebserverSend.Controls.Add(Me.chkWebserverCenterMapsWpt)
        Me.gpbWebserverSend.Controls.Add(Me.chkWebserverCenterMaps)
        Me.gpbWebserverSend.Controls.Add(Me.cboWebserverLineWidth)
        Me.gpbWebserverSend.Controls.Add(Me.Label276)
        Me.gpbWebserverSend.Controls.Add(Me.lblWebserverLineColor)
        Me.gpbWebserverSend.Controls.Add(Me.Label278)
        Me.gpbWebserverSend.Controls.Add(Me.cmdlWebserverLineColor)
        Me.gpbWebserverSend.Controls.Add(Me.Label275)
        Me.gpbWebserverSend.Controls.Add(Me.txtWebserverIdRecipientsTx)
        Me.gpbWebserverSend.Controls.Add(Me.Label274)
        Me.gpbWebserverSend.Controls.Add(Me.txtWebserverIdSenderTx)
        Me.gpbWebserverSend.Controls.Add(Me.Label272)
        Me.gpbWebserverSend.Controls.Add(Me.txtWebserverDebugFileTx)
        Me.gpbWebserverSend.Controls.Add(Me.Label175)
        Me.gpbWebserverSend.Controls.Add(Me.cmdWebserverDebugFileTx)
        Me.gpbWebserverSend.ForeColor = System.Drawing.SystemColors.ControlText
        resources.ApplyResources(Me.gpbWebserverSend, "gpbWebserverSend")
        Me.gpbWebserverSend.Name = "gpbWebserverSend"
        Me.gpbWebserverSend.TabStop = False
        '
        'numWebserverImageQuality
        '
        resources.ApplyResources(Me.numWebserverImageQuality, "numWebserverImageQuality")
        Me.numWebserverImageQuality.Maximum = New Decimal(New Integer() {50, 0, 0, 0})
        Me.numWebserverImageQuality.Minimum = New Decimal(New Integer() {10, 0, 0, 0})
        Me.numWebserverImageQuality.Name = "numWebserverImageQuality"
        Me.ToolTip1.SetToolTip(Me.numWebserverImageQuality, resources.GetString("numWebserverImageQuality.ToolTip"))
        Me.numWebserverImageQuality.Value = New Decimal(New Integer() {10, 0, 0, 0})
        '
        'Label281
        '
        resources.ApplyResources(Me.Label281, "Label281")
        Me.Label281.Name = "Label281"
        '
        'chkWebserverAlertWpt
        '
        resources.ApplyResources(Me.chkWebserverAlertWpt, "chkWebserverAlertWpt")
        Me.chkWebserverAlertWpt.Name = "chkWebserverAlertWpt"
        '
        'chkWebserverCenterMapsWpt
        '
        resources.ApplyResources(Me.chkWebserverCenterMapsWpt, "chkWebserverCenterMapsWpt")
        Me.chkWebserverCenterMapsWpt.Name = "chkWebserverCenterMapsWpt"
        '
        'chkWebserverCenterMaps
        '
        resources.ApplyResources(Me.chkWebserverCenterMaps, "chkWebserverCenterMaps")
        Me.chkWebserverCenterMaps.Name = "chkWebserverCenterMaps"
        '
        'cboWebserverLineWidth
        '
        Me.cboWebserverLineWidth.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        resources.ApplyResources(Me.cboWebserverLineWidth, "cboWebserverLineWidth")
        Me.cboWebserverLineWidth.Name = "cboWebserverLineWidth"
        '
        'Label276
        '
        resources.ApplyResources(Me.Label276, "Label276")
        Me.Label276.Name = "Label276"
        '
        'lblWebserverLineColor
        '
        resources.ApplyResources(Me.lblWebserverLineColor, "lblWebserverLineColor")
        Me.lblWebserverLineColor.Name = "lblWebserverLineColor"
        '
        'Label278
        '
        resources.ApplyResources(Me.Label278, "Label278")
        Me.Label278.Name = "Label278"
        '
        'cmdlWebserverLineColor
        '
        resources.ApplyResources(Me.cmdlWebserverLineColor, "cmdlWebserverLineColor")
        Me.cmdlWebserverLineColor.Name = "cmdlWebserverLineColor"
        Me.ToolTip1.SetToolTip(Me.cmdlWebserverLineColor, resources.GetString("cmdlWebserverLineColor.ToolTip"))
        '
        'Label275
        '
        resources.ApplyResources(Me.Label275, "Label275")
        Me.Label275.Name = "Label275"
        '
        'txtWebserverIdRecipientsTx
        '
        resources.ApplyResources(Me.txtWebserverIdRecipientsTx, "txtWebserverIdRecipientsTx")
        Me.txtWebserverIdRecipientsTx.Name = "txtWebserverIdRecipientsTx"
        '
        'Label274
        '
        resources.ApplyResources(Me.Label274, "Label274")
        Me.Label274.Name = "Label274"
        '
        'txtWebserverIdSenderTx
        '
        resources.ApplyResources(Me.txtWebserverIdSenderTx, "txtWebserverIdSenderTx")
        Me.txtWebserverIdSenderTx.Name = "txtWebserverIdSenderTx"
        '
        'Label272
        '
        resources.ApplyResources(Me.Label272, "Label272")
        Me.Label272.Name = "Label272"
        '
        'txtWebserverDebugFileTx
        '
        resources.ApplyResources(Me.txtWebserverDebugFileTx, "txtWebserverDebugFileTx")
        Me.txtWebserverDebugFileTx.Name = "txtWebserverDebugFileTx"
        '
        'Label175
        '
        resources.ApplyResources(Me.Label175, "Label175")
        Me.Label175.Name = "Label175"
        '
        'cmdWebserverDebugFileTx
        '
        Me.cmdWebserverDebugFileTx.BackgroundImage = Global.My.Resources.imgVarie.combo
        resources.ApplyResources(Me.cmdWebserverDebugFileTx, "cmdWebserverDebugFileTx")
    End Sub

End Class
