Partial Class frmMdiUtPreferences
    Inherits WeifenLuo.WinFormsUI.Docking.DockContent

    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponentPart2()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmMdiUtPreferences))
        CType(Me.picWaypointPosBitmap, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.routes.SuspendLayout()
        CType(Me.numRouteProxCircleFillOpacity, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.numRouteProxCircleWidth, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.numRouteNameMaxLen, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picRouteWaypointPosBitmap, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tracks.SuspendLayout()
        CType(Me.numTrackPointsSpacing, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.numTrackSimplifyTolerance, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.numTrackClusterRadius, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.numTrackClusterPoints, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.numTrackSlopeSolidColor, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.numFreeHand, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.numTrackProxCircleFillOpacity, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.numTrackProxCircleWidth, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.numTrackSimplifyMaxPoints, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.numTrackNameMaxLen, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.numTrackBandFillOpacity, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.numTrackBandWidth, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picTrackEndPosBitmap, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.statistics.SuspendLayout()
        CType(Me.numStatisticMaxObstacleDistance, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.numStatisticDistanceForSlope, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.numStatisticDemResolution, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.numStatisticAverageCarSpeed, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.numStatisticBikeWeight, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.gpbStatisticActivity.SuspendLayout()
        CType(Me.numStatisticFlatBikeSpeed, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.numStatisticBackpackWeight, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.numStatisticBodyWeight, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.numStatisticFlatWalkSpeed, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.altProfile.SuspendLayout()
        CType(Me.numAltProfileCommentsPixels, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.numAltProfileProximityTop, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.numAltProfileProximityWpt, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.toponyms.SuspendLayout()
        Me.photos.SuspendLayout()
        CType(Me.numPreviewGEWidth, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.numPreviewWidth, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grbOpenPhotoWith.SuspendLayout()
        CType(Me.picPhotoPosBitmap, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.mapicons.SuspendLayout()
        CType(Me.picMapIconPosBitmap, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.mapcomments.SuspendLayout()
        CType(Me.numMapCommentSizeHeight, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.numMapCommentSizeWidth, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.numMapCommentOpacity, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.georef.SuspendLayout()
        CType(Me.numGeoRefGcpWarningThreshold, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picGeoRefPosBitmapWarn, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picGeoRefPosBitmap, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.vectdata.SuspendLayout()
        CType(Me.numVectdataTextRotation, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.numVectNameMaxLen, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.numVectdataFillOpacity, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.numVectPieCircles, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.numVectPieParts, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.numVectPieStartAngle, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.numVectPieTotAngle, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.numVectPieRay, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.distance.SuspendLayout()
        Me.routing.SuspendLayout()
        Me.gpbRoutingMode.SuspendLayout()
        CType(Me.picRoutingInterPosBitmap, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picRoutingEndPosBitmap, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picRoutingStartPosBitmap, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.gps.SuspendLayout()
        Me.gpbGPSTransferMode.SuspendLayout()
        Me.nmea.SuspendLayout()
        Me.pnlNmeaGarminPvt.SuspendLayout()
        Me.grpGpsProtocol.SuspendLayout()
        Me.pnlNmeaNmea.SuspendLayout()
        Me.navig.SuspendLayout()
        CType(Me.numDeltaAltitude, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.numTracklogDistance, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.numTracklogTime, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.numProximityWptDistance, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.numAnchorDistance, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.numTimeRefreshForm, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.numTimeSimFileNmea, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.numTimeSimNmea, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picNavPosBitmap, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.compass.SuspendLayout()
        Me.satellites.SuspendLayout()
        Me.talker.SuspendLayout()
        CType(Me.numTalkerImageQuality, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.listener.SuspendLayout()
        CType(Me.numListenerAutoSaveSec, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.webserver.SuspendLayout()
        Me.gpbWebserverSend.SuspendLayout()
        CType(Me.numWebserverImageQuality, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.gpbWebserverReceive.SuspendLayout()
        CType(Me.numWebserverDelayTimeRx, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.sounds.SuspendLayout()
        Me.proxy.SuspendLayout()
        Me.SuspendLayout()
        '
        'grpBottom
        '
        resources.ApplyResources(Me.grpBottom, "grpBottom")
        Me.grpBottom.Controls.Add(Me.Label288)
        Me.grpBottom.Controls.Add(Me.cmdRestoreDefaults)
        Me.grpBottom.Controls.Add(Me.cmdOk)
        Me.grpBottom.Controls.Add(Me.cmdApply)
        Me.grpBottom.Controls.Add(Me.cmdCancel)
        Me.grpBottom.Name = "grpBottom"
        Me.grpBottom.TabStop = False
        '
        'Label288
        '
        resources.ApplyResources(Me.Label288, "Label288")
        Me.Label288.Name = "Label288"
        '
        'cmdRestoreDefaults
        '
        resources.ApplyResources(Me.cmdRestoreDefaults, "cmdRestoreDefaults")
        Me.cmdRestoreDefaults.ForeColor = System.Drawing.Color.Red
        Me.cmdRestoreDefaults.Name = "cmdRestoreDefaults"
        '
        'cmdOk
        '
        resources.ApplyResources(Me.cmdOk, "cmdOk")
        Me.cmdOk.Name = "cmdOk"
        '
        'cmdApply
        '
        resources.ApplyResources(Me.cmdApply, "cmdApply")
        Me.cmdApply.Name = "cmdApply"
        '
        'cmdCancel
        '
        resources.ApplyResources(Me.cmdCancel, "cmdCancel")
        Me.cmdCancel.Name = "cmdCancel"
        '
        'TabControl1
        '
        resources.ApplyResources(Me.TabControl1, "TabControl1")
        Me.TabControl1.Controls.Add(Me.general)
        Me.TabControl1.Controls.Add(Me.measureUnits)
        Me.TabControl1.Controls.Add(Me.coordinates)
        Me.TabControl1.Controls.Add(Me.view)
        Me.TabControl1.Controls.Add(Me.maps)
        Me.TabControl1.Controls.Add(Me.webMaps)
        Me.TabControl1.Controls.Add(Me.grids)
        Me.TabControl1.Controls.Add(Me.tiling)
        Me.TabControl1.Controls.Add(Me.dem)
        Me.TabControl1.Controls.Add(Me.gpx)
        Me.TabControl1.Controls.Add(Me.waypoints)
        Me.TabControl1.Controls.Add(Me.routes)
        Me.TabControl1.Controls.Add(Me.tracks)
        Me.TabControl1.Controls.Add(Me.statistics)
        Me.TabControl1.Controls.Add(Me.altProfile)
        Me.TabControl1.Controls.Add(Me.toponyms)
        Me.TabControl1.Controls.Add(Me.photos)
        Me.TabControl1.Controls.Add(Me.mapicons)
        Me.TabControl1.Controls.Add(Me.mapcomments)
        Me.TabControl1.Controls.Add(Me.georef)
        Me.TabControl1.Controls.Add(Me.vectdata)
        Me.TabControl1.Controls.Add(Me.distance)
        Me.TabControl1.Controls.Add(Me.routing)
        Me.TabControl1.Controls.Add(Me.gps)
        Me.TabControl1.Controls.Add(Me.nmea)
        Me.TabControl1.Controls.Add(Me.navig)
        Me.TabControl1.Controls.Add(Me.compass)
        Me.TabControl1.Controls.Add(Me.satellites)
        Me.TabControl1.Controls.Add(Me.talker)
        Me.TabControl1.Controls.Add(Me.listener)
        Me.TabControl1.Controls.Add(Me.webserver)
        Me.TabControl1.Controls.Add(Me.sounds)
        Me.TabControl1.Controls.Add(Me.proxy)
        Me.TabControl1.HotTrack = True
        Me.TabControl1.Multiline = True
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.TabBackColor = System.Drawing.Color.Empty
        Me.TabControl1.TabForeColor = System.Drawing.Color.Empty
        Me.TabControl1.TabHotBackColor = System.Drawing.Color.Empty
        Me.TabControl1.TabPageBorderColor = System.Drawing.Color.Empty
        Me.TabControl1.TabSelectedBackColor = System.Drawing.Color.Empty
        '
        'general
        '
        Me.general.BackColor = System.Drawing.SystemColors.Control
        Me.general.Controls.Add(Me.cboTheme)
        Me.general.Controls.Add(Me.Label250)
        Me.general.Controls.Add(Me.gpbOtherBehaviors)
        Me.general.Controls.Add(Me.gpbBehaviorOnStartup)
        Me.general.Controls.Add(Me.gboBehaviorOnLoadingGpx)
        Me.general.Controls.Add(Me.gboBehaviorOnFileOutsideChanged)
        Me.general.Controls.Add(Me.cboLanguage)
        Me.general.Controls.Add(Me.Label50)
        resources.ApplyResources(Me.general, "general")
        Me.general.Name = "general"
        '
        'cboTheme
        '
        Me.cboTheme.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        resources.ApplyResources(Me.cboTheme, "cboTheme")
        Me.cboTheme.Name = "cboTheme"
        '
        'Label250
        '
        resources.ApplyResources(Me.Label250, "Label250")
        Me.Label250.Name = "Label250"
        '
        'gpbOtherBehaviors
        '
        Me.gpbOtherBehaviors.Controls.Add(Me.chkGPSWithProprietaryProtocol)
        Me.gpbOtherBehaviors.Controls.Add(Me.chkAskBeforeExit)
        Me.gpbOtherBehaviors.Controls.Add(Me.chkResetLastZoomPanAfterMapLoading)
        Me.gpbOtherBehaviors.Controls.Add(Me.chkUndoRedoOnGpxChanges)
        Me.gpbOtherBehaviors.ForeColor = System.Drawing.SystemColors.ControlText
        resources.ApplyResources(Me.gpbOtherBehaviors, "gpbOtherBehaviors")
        Me.gpbOtherBehaviors.Name = "gpbOtherBehaviors"
        Me.gpbOtherBehaviors.TabStop = False
        '
        'chkGPSWithProprietaryProtocol
        '
        resources.ApplyResources(Me.chkGPSWithProprietaryProtocol, "chkGPSWithProprietaryProtocol")
        Me.chkGPSWithProprietaryProtocol.Name = "chkGPSWithProprietaryProtocol"
        Me.ToolTip1.SetToolTip(Me.chkGPSWithProprietaryProtocol, resources.GetString("chkGPSWithProprietaryProtocol.ToolTip"))
        '
        'chkAskBeforeExit
        '
        resources.ApplyResources(Me.chkAskBeforeExit, "chkAskBeforeExit")
        Me.chkAskBeforeExit.Name = "chkAskBeforeExit"
        '
        'chkResetLastZoomPanAfterMapLoading
        '
        resources.ApplyResources(Me.chkResetLastZoomPanAfterMapLoading, "chkResetLastZoomPanAfterMapLoading")
        Me.chkResetLastZoomPanAfterMapLoading.Name = "chkResetLastZoomPanAfterMapLoading"
        '
        'chkUndoRedoOnGpxChanges
        '
        resources.ApplyResources(Me.chkUndoRedoOnGpxChanges, "chkUndoRedoOnGpxChanges")
        Me.chkUndoRedoOnGpxChanges.Name = "chkUndoRedoOnGpxChanges"
        '
        'gpbBehaviorOnStartup
        '
        Me.gpbBehaviorOnStartup.Controls.Add(Me.chkRestoreLastSessionOnStartup)
        Me.gpbBehaviorOnStartup.Controls.Add(Me.chkNewVersionOnStartup)
        Me.gpbBehaviorOnStartup.Controls.Add(Me.chkDisplayFileManagerOnStartup)
        Me.gpbBehaviorOnStartup.Controls.Add(Me.chkReceiveOkMapRemoteDataOnStartup)
        Me.gpbBehaviorOnStartup.ForeColor = System.Drawing.SystemColors.ControlText
        resources.ApplyResources(Me.gpbBehaviorOnStartup, "gpbBehaviorOnStartup")
        Me.gpbBehaviorOnStartup.Name = "gpbBehaviorOnStartup"
        Me.gpbBehaviorOnStartup.TabStop = False
        '
        'chkRestoreLastSessionOnStartup
        '
        resources.ApplyResources(Me.chkRestoreLastSessionOnStartup, "chkRestoreLastSessionOnStartup")
        Me.chkRestoreLastSessionOnStartup.Name = "chkRestoreLastSessionOnStartup"
        '
        'chkNewVersionOnStartup
        '
        resources.ApplyResources(Me.chkNewVersionOnStartup, "chkNewVersionOnStartup")
        Me.chkNewVersionOnStartup.Name = "chkNewVersionOnStartup"
        '
        'chkDisplayFileManagerOnStartup
        '
        resources.ApplyResources(Me.chkDisplayFileManagerOnStartup, "chkDisplayFileManagerOnStartup")
        Me.chkDisplayFileManagerOnStartup.Name = "chkDisplayFileManagerOnStartup"
        '
        'chkReceiveOkMapRemoteDataOnStartup
        '
        resources.ApplyResources(Me.chkReceiveOkMapRemoteDataOnStartup, "chkReceiveOkMapRemoteDataOnStartup")
        Me.chkReceiveOkMapRemoteDataOnStartup.Name = "chkReceiveOkMapRemoteDataOnStartup"
        '
        'gboBehaviorOnLoadingGpx
        '
        Me.gboBehaviorOnLoadingGpx.Controls.Add(Me.optBehaviorOnLoadingGpxNone)
        Me.gboBehaviorOnLoadingGpx.Controls.Add(Me.optBehaviorOnLoadingGpxVect)
        Me.gboBehaviorOnLoadingGpx.Controls.Add(Me.optBehaviorOnLoadingGpxWebMap)
        Me.gboBehaviorOnLoadingGpx.ForeColor = System.Drawing.SystemColors.ControlText
        resources.ApplyResources(Me.gboBehaviorOnLoadingGpx, "gboBehaviorOnLoadingGpx")
        Me.gboBehaviorOnLoadingGpx.Name = "gboBehaviorOnLoadingGpx"
        Me.gboBehaviorOnLoadingGpx.TabStop = False
        '
        'optBehaviorOnLoadingGpxNone
        '
        resources.ApplyResources(Me.optBehaviorOnLoadingGpxNone, "optBehaviorOnLoadingGpxNone")
        Me.optBehaviorOnLoadingGpxNone.Name = "optBehaviorOnLoadingGpxNone"
        Me.optBehaviorOnLoadingGpxNone.TabStop = True
        '
        'optBehaviorOnLoadingGpxVect
        '
        resources.ApplyResources(Me.optBehaviorOnLoadingGpxVect, "optBehaviorOnLoadingGpxVect")
        Me.optBehaviorOnLoadingGpxVect.Name = "optBehaviorOnLoadingGpxVect"
        Me.optBehaviorOnLoadingGpxVect.TabStop = True
        '
        'optBehaviorOnLoadingGpxWebMap
        '
        resources.ApplyResources(Me.optBehaviorOnLoadingGpxWebMap, "optBehaviorOnLoadingGpxWebMap")
        Me.optBehaviorOnLoadingGpxWebMap.Name = "optBehaviorOnLoadingGpxWebMap"
        Me.optBehaviorOnLoadingGpxWebMap.TabStop = True
        '
        'gboBehaviorOnFileOutsideChanged
        '
        Me.gboBehaviorOnFileOutsideChanged.Controls.Add(Me.optBehaviorOnFileOutsideChangedNone)
        Me.gboBehaviorOnFileOutsideChanged.Controls.Add(Me.optBehaviorOnFileOutsideChangedNoConfirm)
        Me.gboBehaviorOnFileOutsideChanged.Controls.Add(Me.optBehaviorOnFileOutsideChangedConfirm)
        Me.gboBehaviorOnFileOutsideChanged.ForeColor = System.Drawing.SystemColors.ControlText
        resources.ApplyResources(Me.gboBehaviorOnFileOutsideChanged, "gboBehaviorOnFileOutsideChanged")
        Me.gboBehaviorOnFileOutsideChanged.Name = "gboBehaviorOnFileOutsideChanged"
        Me.gboBehaviorOnFileOutsideChanged.TabStop = False
        '
        'optBehaviorOnFileOutsideChangedNone
        '
        resources.ApplyResources(Me.optBehaviorOnFileOutsideChangedNone, "optBehaviorOnFileOutsideChangedNone")
        Me.optBehaviorOnFileOutsideChangedNone.Name = "optBehaviorOnFileOutsideChangedNone"
        Me.optBehaviorOnFileOutsideChangedNone.TabStop = True
        '
        'optBehaviorOnFileOutsideChangedNoConfirm
        '
        resources.ApplyResources(Me.optBehaviorOnFileOutsideChangedNoConfirm, "optBehaviorOnFileOutsideChangedNoConfirm")
        Me.optBehaviorOnFileOutsideChangedNoConfirm.Name = "optBehaviorOnFileOutsideChangedNoConfirm"
        Me.optBehaviorOnFileOutsideChangedNoConfirm.TabStop = True
        '
        'optBehaviorOnFileOutsideChangedConfirm
        '
        resources.ApplyResources(Me.optBehaviorOnFileOutsideChangedConfirm, "optBehaviorOnFileOutsideChangedConfirm")
        Me.optBehaviorOnFileOutsideChangedConfirm.Name = "optBehaviorOnFileOutsideChangedConfirm"
        Me.optBehaviorOnFileOutsideChangedConfirm.TabStop = True
        '
        'cboLanguage
        '
        Me.cboLanguage.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        resources.ApplyResources(Me.cboLanguage, "cboLanguage")
        Me.cboLanguage.Name = "cboLanguage"
        '
        'Label50
        '
        resources.ApplyResources(Me.Label50, "Label50")
        Me.Label50.Name = "Label50"
        '
        'measureUnits
        '
        Me.measureUnits.BackColor = System.Drawing.SystemColors.Control
        Me.measureUnits.Controls.Add(Me.cboTemperatureDecimal)
        Me.measureUnits.Controls.Add(Me.cboTemperatureUnit)
        Me.measureUnits.Controls.Add(Me.Label290)
        Me.measureUnits.Controls.Add(Me.cboWeightDecimal)
        Me.measureUnits.Controls.Add(Me.cboWeightUnit)
        Me.measureUnits.Controls.Add(Me.Label39)
        Me.measureUnits.Controls.Add(Me.Label29)
        Me.measureUnits.Controls.Add(Me.Label40)
        Me.measureUnits.Controls.Add(Me.cboAreaDecimal)
        Me.measureUnits.Controls.Add(Me.cboAreaUnit)
        Me.measureUnits.Controls.Add(Me.Label28)
        Me.measureUnits.Controls.Add(Me.cboDistanceDecimal)
        Me.measureUnits.Controls.Add(Me.cboDistanceUnit)
        Me.measureUnits.Controls.Add(Me.cboRateDistanceUnit)
        Me.measureUnits.Controls.Add(Me.cboRateTimeUnit)
        Me.measureUnits.Controls.Add(Me.Label219)
        Me.measureUnits.Controls.Add(Me.Label220)
        Me.measureUnits.Controls.Add(Me.cboRateDecimal)
        Me.measureUnits.Controls.Add(Me.Label221)
        Me.measureUnits.Controls.Add(Me.cboSpeedDistanceUnit)
        Me.measureUnits.Controls.Add(Me.cboSpeedTimeUnit)
        Me.measureUnits.Controls.Add(Me.Label183)
        Me.measureUnits.Controls.Add(Me.cboCourseDecimal)
        Me.measureUnits.Controls.Add(Me.Label52)
        Me.measureUnits.Controls.Add(Me.cboSpeedDecimal)
        Me.measureUnits.Controls.Add(Me.cboCourseUnit)
        Me.measureUnits.Controls.Add(Me.Label81)
        Me.measureUnits.Controls.Add(Me.cboShortDistanceDecimal)
        Me.measureUnits.Controls.Add(Me.cboShortDistanceUnit)
        Me.measureUnits.Controls.Add(Me.Label49)
        Me.measureUnits.Controls.Add(Me.cboElevationDecimal)
        Me.measureUnits.Controls.Add(Me.cboElevationUnit)
        Me.measureUnits.Controls.Add(Me.Label184)
        resources.ApplyResources(Me.measureUnits, "measureUnits")
        Me.measureUnits.Name = "measureUnits"
        '
        'cboTemperatureDecimal
        '
        Me.cboTemperatureDecimal.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        resources.ApplyResources(Me.cboTemperatureDecimal, "cboTemperatureDecimal")
        Me.cboTemperatureDecimal.Name = "cboTemperatureDecimal"
        Me.cboTemperatureDecimal.Sorted = True
        '
        'cboTemperatureUnit
        '
        Me.cboTemperatureUnit.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        resources.ApplyResources(Me.cboTemperatureUnit, "cboTemperatureUnit")
        Me.cboTemperatureUnit.Name = "cboTemperatureUnit"
        Me.cboTemperatureUnit.Sorted = True
        '
        'Label290
        '
        resources.ApplyResources(Me.Label290, "Label290")
        Me.Label290.Name = "Label290"
        '
        'cboWeightDecimal
        '
        Me.cboWeightDecimal.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        resources.ApplyResources(Me.cboWeightDecimal, "cboWeightDecimal")
        Me.cboWeightDecimal.Name = "cboWeightDecimal"
        Me.cboWeightDecimal.Sorted = True
        '
        'cboWeightUnit
        '
        Me.cboWeightUnit.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        resources.ApplyResources(Me.cboWeightUnit, "cboWeightUnit")
        Me.cboWeightUnit.Name = "cboWeightUnit"
        Me.cboWeightUnit.Sorted = True
        '
        'Label39
        '
        resources.ApplyResources(Me.Label39, "Label39")
        Me.Label39.Name = "Label39"
        '
        'Label29
        '
        resources.ApplyResources(Me.Label29, "Label29")
        Me.Label29.Name = "Label29"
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
        'Label184
        '
        resources.ApplyResources(Me.Label184, "Label184")
        Me.Label184.Name = "Label184"
        '
        'coordinates
        '
        Me.coordinates.BackColor = System.Drawing.SystemColors.Control
        Me.coordinates.Controls.Add(Me.Label262)
        Me.coordinates.Controls.Add(Me.Label261)
        Me.coordinates.Controls.Add(Me.Label260)
        Me.coordinates.Controls.Add(Me.Label259)
        Me.coordinates.Controls.Add(Me.Label226)
        Me.coordinates.Controls.Add(Me.cmdResetDefProj)
        Me.coordinates.Controls.Add(Me.cmdSetDefProj)
        Me.coordinates.Controls.Add(Me.cboViewDegree3)
        Me.coordinates.Controls.Add(Me.Label123)
        Me.coordinates.Controls.Add(Me.cntHomeCoordinate)
        Me.coordinates.Controls.Add(Me.cboDefEastWest)
        Me.coordinates.Controls.Add(Me.Label255)
        Me.coordinates.Controls.Add(Me.cboDefNorthSouth)
        Me.coordinates.Controls.Add(Me.Label254)
        Me.coordinates.Controls.Add(Me.cboDefBoxCoordTab)
        Me.coordinates.Controls.Add(Me.Label253)
        Me.coordinates.Controls.Add(Me.cboViewDegree2)
        Me.coordinates.Controls.Add(Me.cboViewDecimalRad)
        Me.coordinates.Controls.Add(Me.Label3)
        Me.coordinates.Controls.Add(Me.cboViewDecimalMet)
        Me.coordinates.Controls.Add(Me.Label7)
        Me.coordinates.Controls.Add(Me.cboViewDecimalSec)
        Me.coordinates.Controls.Add(Me.Label6)
        Me.coordinates.Controls.Add(Me.cboViewDecimalMin)
        Me.coordinates.Controls.Add(Me.Label5)
        Me.coordinates.Controls.Add(Me.cboViewDecimalDeg)
        Me.coordinates.Controls.Add(Me.Label4)
        Me.coordinates.Controls.Add(Me.cboViewDegree)
        Me.coordinates.Controls.Add(Me.Label2)
        resources.ApplyResources(Me.coordinates, "coordinates")
        Me.coordinates.Name = "coordinates"
        '
        'Label262
        '
        resources.ApplyResources(Me.Label262, "Label262")
        Me.Label262.Name = "Label262"
        '
        'Label261
        '
        resources.ApplyResources(Me.Label261, "Label261")
        Me.Label261.Name = "Label261"
        '
        'Label260
        '
        resources.ApplyResources(Me.Label260, "Label260")
        Me.Label260.Name = "Label260"
        '
        'Label259
        '
        resources.ApplyResources(Me.Label259, "Label259")
        Me.Label259.Name = "Label259"
        '
        'Label226
        '
        resources.ApplyResources(Me.Label226, "Label226")
        Me.Label226.Name = "Label226"
        '
        'cmdResetDefProj
        '
        resources.ApplyResources(Me.cmdResetDefProj, "cmdResetDefProj")
        Me.cmdResetDefProj.Name = "cmdResetDefProj"
        '
        'cmdSetDefProj
        '
        resources.ApplyResources(Me.cmdSetDefProj, "cmdSetDefProj")
        Me.cmdSetDefProj.Name = "cmdSetDefProj"
        '
        'cboViewDegree3
        '
        Me.cboViewDegree3.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        resources.ApplyResources(Me.cboViewDegree3, "cboViewDegree3")
        Me.cboViewDegree3.Name = "cboViewDegree3"
        '
        'Label123
        '
        resources.ApplyResources(Me.Label123, "Label123")
        Me.Label123.Name = "Label123"
        '
        'cntHomeCoordinate
        '
        Me.cntHomeCoordinate.CodeOLC = ""
        Me.cntHomeCoordinate.CoordFound = Nothing
        Me.cntHomeCoordinate.CoordGps = Nothing
        Me.cntHomeCoordinate.CoordHome = Nothing
        Me.cntHomeCoordinate.DatumFound = Nothing
        Me.cntHomeCoordinate.DatumGps = Nothing
        Me.cntHomeCoordinate.DatumHome = Nothing
        Me.cntHomeCoordinate.DatumMet = CType(resources.GetObject("cntHomeCoordinate.DatumMet"), Cartography.XsdDatums.datumType)
        Me.cntHomeCoordinate.DatumRif = CType(resources.GetObject("cntHomeCoordinate.DatumRif"), Cartography.XsdDatums.datumType)
        Me.cntHomeCoordinate.DatumStd = Nothing
        Me.cntHomeCoordinate.DecimalDeg = 6
        Me.cntHomeCoordinate.DecimalMet = 1
        Me.cntHomeCoordinate.DecimalMin = 3
        Me.cntHomeCoordinate.DecimalRad = 15
        Me.cntHomeCoordinate.DecimalSec = 1
        Me.cntHomeCoordinate.DefEastWest = "E"
        Me.cntHomeCoordinate.DefNorthSouth = "N"
        Me.cntHomeCoordinate.LatitudeDeg = -1.7976931348623157E+308
        Me.cntHomeCoordinate.LatitudeDMMDeg = -2147483648
        Me.cntHomeCoordinate.LatitudeDMMMin = -1.7976931348623157E+308
        Me.cntHomeCoordinate.LatitudeDMSDeg = -2147483648
        Me.cntHomeCoordinate.LatitudeDMSMin = -2147483648
        Me.cntHomeCoordinate.LatitudeDMSSec = -1.7976931348623157E+308
        Me.cntHomeCoordinate.LatitudeGeoRef = CType(-32768, Short)
        Me.cntHomeCoordinate.LatitudeRad = -1.7976931348623157E+308
        Me.cntHomeCoordinate.LatitudeUTM = -1.7976931348623157E+308
        resources.ApplyResources(Me.cntHomeCoordinate, "cntHomeCoordinate")
        Me.cntHomeCoordinate.LongitudeDeg = -1.7976931348623157E+308
        Me.cntHomeCoordinate.LongitudeDMMDeg = -2147483648
        Me.cntHomeCoordinate.LongitudeDMMMin = -1.7976931348623157E+308
        Me.cntHomeCoordinate.LongitudeDMSDeg = -2147483648
        Me.cntHomeCoordinate.LongitudeDMSMin = -2147483648
        Me.cntHomeCoordinate.LongitudeDMSSec = -1.7976931348623157E+308
        Me.cntHomeCoordinate.LongitudeGeoRef = CType(-32768, Short)
        Me.cntHomeCoordinate.LongitudeRad = -1.7976931348623157E+308
        Me.cntHomeCoordinate.LongitudeUTM = -1.7976931348623157E+308
        Me.cntHomeCoordinate.MetricAdvise = Nothing
        Me.cntHomeCoordinate.MetX = -1.7976931348623157E+308
        Me.cntHomeCoordinate.MetY = -1.7976931348623157E+308
        Me.cntHomeCoordinate.Name = "cntHomeCoordinate"
        Me.cntHomeCoordinate.OnlyRead = False
        Me.cntHomeCoordinate.PlaceOLC = ""
        Me.cntHomeCoordinate.ProjectionMet = Nothing
        Me.cntHomeCoordinate.ProxyHost = ""
        Me.cntHomeCoordinate.ProxyPassword = ""
        Me.cntHomeCoordinate.ProxyPort = 0
        Me.cntHomeCoordinate.ProxyUserName = ""
        Me.cntHomeCoordinate.Q15DegGeoRef = ""
        Me.cntHomeCoordinate.Q1DegGeoRef = ""
        Me.cntHomeCoordinate.SQ100000MGRS = ""
        Me.cntHomeCoordinate.SQ100000USNG = ""
        Me.cntHomeCoordinate.TabSelected = 0
        Me.cntHomeCoordinate.Theme = "light"
        Me.cntHomeCoordinate.XBNG = -2147483648
        Me.cntHomeCoordinate.XECEF = -1.7976931348623157E+308
        Me.cntHomeCoordinate.XIG = -2147483648
        Me.cntHomeCoordinate.XMGRS = -2147483648
        Me.cntHomeCoordinate.XUSNG = -2147483648
        Me.cntHomeCoordinate.YBNG = -2147483648
        Me.cntHomeCoordinate.YECEF = -1.7976931348623157E+308
        Me.cntHomeCoordinate.YIG = -2147483648
        Me.cntHomeCoordinate.YMGRS = -2147483648
        Me.cntHomeCoordinate.YUSNG = -2147483648
        Me.cntHomeCoordinate.ZECEF = -1.7976931348623157E+308
        Me.cntHomeCoordinate.ZoneBNG = ""
        Me.cntHomeCoordinate.ZoneIG = ""
        Me.cntHomeCoordinate.ZoneMGRS = ""
        Me.cntHomeCoordinate.ZoneNSUTM = Global.Microsoft.VisualBasic.ChrW(78)
        Me.cntHomeCoordinate.ZoneUSNG = ""
        Me.cntHomeCoordinate.ZoneUTM = ""
        '
        'cboDefEastWest
        '
        Me.cboDefEastWest.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        resources.ApplyResources(Me.cboDefEastWest, "cboDefEastWest")
        Me.cboDefEastWest.Name = "cboDefEastWest"
        Me.cboDefEastWest.Sorted = True
        '
        'Label255
        '
        resources.ApplyResources(Me.Label255, "Label255")
        Me.Label255.Name = "Label255"
        '
        'cboDefNorthSouth
        '
        Me.cboDefNorthSouth.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        resources.ApplyResources(Me.cboDefNorthSouth, "cboDefNorthSouth")
        Me.cboDefNorthSouth.Name = "cboDefNorthSouth"
        Me.cboDefNorthSouth.Sorted = True
        '
        'Label254
        '
        resources.ApplyResources(Me.Label254, "Label254")
        Me.Label254.Name = "Label254"
        '
        'cboDefBoxCoordTab
        '
        Me.cboDefBoxCoordTab.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        resources.ApplyResources(Me.cboDefBoxCoordTab, "cboDefBoxCoordTab")
        Me.cboDefBoxCoordTab.Name = "cboDefBoxCoordTab"
        '
        'Label253
        '
        resources.ApplyResources(Me.Label253, "Label253")
        Me.Label253.Name = "Label253"
        '
        'cboViewDegree2
        '
        Me.cboViewDegree2.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        resources.ApplyResources(Me.cboViewDegree2, "cboViewDegree2")
        Me.cboViewDegree2.Name = "cboViewDegree2"
        '
        'cboViewDecimalRad
        '
        Me.cboViewDecimalRad.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        resources.ApplyResources(Me.cboViewDecimalRad, "cboViewDecimalRad")
        Me.cboViewDecimalRad.Name = "cboViewDecimalRad"
        Me.cboViewDecimalRad.Sorted = True
        '
        'Label3
        '
        resources.ApplyResources(Me.Label3, "Label3")
        Me.Label3.Name = "Label3"
        '
        'cboViewDecimalMet
        '
        Me.cboViewDecimalMet.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        resources.ApplyResources(Me.cboViewDecimalMet, "cboViewDecimalMet")
        Me.cboViewDecimalMet.Name = "cboViewDecimalMet"
        Me.cboViewDecimalMet.Sorted = True
        '
        'Label7
        '
        resources.ApplyResources(Me.Label7, "Label7")
        Me.Label7.Name = "Label7"
        '
        'cboViewDecimalSec
        '
        Me.cboViewDecimalSec.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        resources.ApplyResources(Me.cboViewDecimalSec, "cboViewDecimalSec")
        Me.cboViewDecimalSec.Name = "cboViewDecimalSec"
        Me.cboViewDecimalSec.Sorted = True
        '
        'Label6
        '
        resources.ApplyResources(Me.Label6, "Label6")
        Me.Label6.Name = "Label6"
        '
        'cboViewDecimalMin
        '
        Me.cboViewDecimalMin.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        resources.ApplyResources(Me.cboViewDecimalMin, "cboViewDecimalMin")
        Me.cboViewDecimalMin.Name = "cboViewDecimalMin"
        Me.cboViewDecimalMin.Sorted = True
        '
        'Label5
        '
        resources.ApplyResources(Me.Label5, "Label5")
        Me.Label5.Name = "Label5"
        '
        'cboViewDecimalDeg
        '
        Me.cboViewDecimalDeg.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        resources.ApplyResources(Me.cboViewDecimalDeg, "cboViewDecimalDeg")
        Me.cboViewDecimalDeg.Name = "cboViewDecimalDeg"
        Me.cboViewDecimalDeg.Sorted = True
        '
        'Label4
        '
        resources.ApplyResources(Me.Label4, "Label4")
        Me.Label4.Name = "Label4"
        '
        'cboViewDegree
        '
        Me.cboViewDegree.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        resources.ApplyResources(Me.cboViewDegree, "cboViewDegree")
        Me.cboViewDegree.Name = "cboViewDegree"
        '
        'Label2
        '
        resources.ApplyResources(Me.Label2, "Label2")
        Me.Label2.Name = "Label2"
        '
        'view
        '
        Me.view.BackColor = System.Drawing.SystemColors.Control
        Me.view.Controls.Add(Me.chkViewGpxLab)
        Me.view.Controls.Add(Me.chkViewGpxBounds)
        Me.view.Controls.Add(Me.chkViewAreaLab)
        Me.view.Controls.Add(Me.chkViewDistanceLab)
        Me.view.Controls.Add(Me.chkViewWebGridMetSub)
        Me.view.Controls.Add(Me.chkViewGridMetSub)
        Me.view.Controls.Add(Me.chkViewWebGridLatLonSub)
        Me.view.Controls.Add(Me.chkViewGridLatLonSub)
        Me.view.Controls.Add(Me.chkViewWebGridMetLab)
        Me.view.Controls.Add(Me.chkViewWebGridMet)
        Me.view.Controls.Add(Me.chkViewWebGridLatLonLab)
        Me.view.Controls.Add(Me.chkViewWebGridLatLon)
        Me.view.Controls.Add(Me.chkViewRoutesWptProxCircle)
        Me.view.Controls.Add(Me.chkViewWaypointsProxCircle)
        Me.view.Controls.Add(Me.chkViewNavBearing)
        Me.view.Controls.Add(Me.chkViewNavProxCircle)
        Me.view.Controls.Add(Me.chkViewTracksProxCircle)
        Me.view.Controls.Add(Me.chkViewTracksBand)
        Me.view.Controls.Add(Me.chkViewTracksBearing)
        Me.view.Controls.Add(Me.chkViewCenterMapOnNav)
        Me.view.Controls.Add(Me.chkViewLockObjOnMap)
        Me.view.Controls.Add(Me.chkViewAutoInfo)
        Me.view.Controls.Add(Me.chkViewGeoRef)
        Me.view.Controls.Add(Me.chkViewGridMetLab)
        Me.view.Controls.Add(Me.chkViewGridMet)
        Me.view.Controls.Add(Me.chkViewGridLatLonLab)
        Me.view.Controls.Add(Me.chkViewGridLatLon)
        Me.view.Controls.Add(Me.chkViewVectLab)
        Me.view.Controls.Add(Me.chkViewVectData)
        Me.view.Controls.Add(Me.chkViewMapComments)
        Me.view.Controls.Add(Me.chkViewMapIcons)
        Me.view.Controls.Add(Me.chkViewPhotos)
        Me.view.Controls.Add(Me.chkViewToponyms)
        Me.view.Controls.Add(Me.chkViewTracksLab)
        Me.view.Controls.Add(Me.chkViewRoutesLab)
        Me.view.Controls.Add(Me.chkViewWaypointsLab)
        Me.view.Controls.Add(Me.chkViewTracksPos)
        Me.view.Controls.Add(Me.chkViewTracks)
        Me.view.Controls.Add(Me.chkViewRoutes)
        Me.view.Controls.Add(Me.chkViewWaypoints)
        Me.view.Controls.Add(Me.chkViewScale)
        Me.view.Controls.Add(Me.chkViewNorth)
        Me.view.Controls.Add(Me.chkViewDemLab)
        Me.view.Controls.Add(Me.chkViewDemBounds)
        Me.view.Controls.Add(Me.chkViewMapsLab)
        Me.view.Controls.Add(Me.chkViewMapsBounds)
        resources.ApplyResources(Me.view, "view")
        Me.view.Name = "view"
        '
        'chkViewGpxLab
        '
        resources.ApplyResources(Me.chkViewGpxLab, "chkViewGpxLab")
        Me.chkViewGpxLab.Name = "chkViewGpxLab"
        '
        'chkViewGpxBounds
        '
        resources.ApplyResources(Me.chkViewGpxBounds, "chkViewGpxBounds")
        Me.chkViewGpxBounds.Name = "chkViewGpxBounds"
        '
        'chkViewAreaLab
        '
        resources.ApplyResources(Me.chkViewAreaLab, "chkViewAreaLab")
        Me.chkViewAreaLab.Name = "chkViewAreaLab"
        '
        'chkViewDistanceLab
        '
        resources.ApplyResources(Me.chkViewDistanceLab, "chkViewDistanceLab")
        Me.chkViewDistanceLab.Name = "chkViewDistanceLab"
        '
        'chkViewWebGridMetSub
        '
        resources.ApplyResources(Me.chkViewWebGridMetSub, "chkViewWebGridMetSub")
        Me.chkViewWebGridMetSub.Name = "chkViewWebGridMetSub"
        '
        'chkViewGridMetSub
        '
        resources.ApplyResources(Me.chkViewGridMetSub, "chkViewGridMetSub")
        Me.chkViewGridMetSub.Name = "chkViewGridMetSub"
        '
        'chkViewWebGridLatLonSub
        '
        resources.ApplyResources(Me.chkViewWebGridLatLonSub, "chkViewWebGridLatLonSub")
        Me.chkViewWebGridLatLonSub.Name = "chkViewWebGridLatLonSub"
        '
        'chkViewGridLatLonSub
        '
        resources.ApplyResources(Me.chkViewGridLatLonSub, "chkViewGridLatLonSub")
        Me.chkViewGridLatLonSub.Name = "chkViewGridLatLonSub"
        '
        'chkViewWebGridMetLab
        '
        resources.ApplyResources(Me.chkViewWebGridMetLab, "chkViewWebGridMetLab")
        Me.chkViewWebGridMetLab.Name = "chkViewWebGridMetLab"
        '
        'chkViewWebGridMet
        '
        resources.ApplyResources(Me.chkViewWebGridMet, "chkViewWebGridMet")
        Me.chkViewWebGridMet.Name = "chkViewWebGridMet"
        '
        'chkViewWebGridLatLonLab
        '
        resources.ApplyResources(Me.chkViewWebGridLatLonLab, "chkViewWebGridLatLonLab")
        Me.chkViewWebGridLatLonLab.Name = "chkViewWebGridLatLonLab"
        '
        'chkViewWebGridLatLon
        '
        resources.ApplyResources(Me.chkViewWebGridLatLon, "chkViewWebGridLatLon")
        Me.chkViewWebGridLatLon.Name = "chkViewWebGridLatLon"
        '
        'chkViewRoutesWptProxCircle
        '
        resources.ApplyResources(Me.chkViewRoutesWptProxCircle, "chkViewRoutesWptProxCircle")
        Me.chkViewRoutesWptProxCircle.Name = "chkViewRoutesWptProxCircle"
        '
        'chkViewWaypointsProxCircle
        '
        resources.ApplyResources(Me.chkViewWaypointsProxCircle, "chkViewWaypointsProxCircle")
        Me.chkViewWaypointsProxCircle.Name = "chkViewWaypointsProxCircle"
        '
        'chkViewNavBearing
        '
        resources.ApplyResources(Me.chkViewNavBearing, "chkViewNavBearing")
        Me.chkViewNavBearing.Name = "chkViewNavBearing"
        '
        'chkViewNavProxCircle
        '
        resources.ApplyResources(Me.chkViewNavProxCircle, "chkViewNavProxCircle")
        Me.chkViewNavProxCircle.Name = "chkViewNavProxCircle"
        '
        'chkViewTracksProxCircle
        '
        resources.ApplyResources(Me.chkViewTracksProxCircle, "chkViewTracksProxCircle")
        Me.chkViewTracksProxCircle.Name = "chkViewTracksProxCircle"
        '
        'chkViewTracksBand
        '
        resources.ApplyResources(Me.chkViewTracksBand, "chkViewTracksBand")
        Me.chkViewTracksBand.Name = "chkViewTracksBand"
        '
        'chkViewTracksBearing
        '
        resources.ApplyResources(Me.chkViewTracksBearing, "chkViewTracksBearing")
        Me.chkViewTracksBearing.Name = "chkViewTracksBearing"
        '
        'chkViewCenterMapOnNav
        '
        resources.ApplyResources(Me.chkViewCenterMapOnNav, "chkViewCenterMapOnNav")
        Me.chkViewCenterMapOnNav.Name = "chkViewCenterMapOnNav"
        '
        'chkViewLockObjOnMap
        '
        resources.ApplyResources(Me.chkViewLockObjOnMap, "chkViewLockObjOnMap")
        Me.chkViewLockObjOnMap.Name = "chkViewLockObjOnMap"
        '
        'chkViewAutoInfo
        '
        resources.ApplyResources(Me.chkViewAutoInfo, "chkViewAutoInfo")
        Me.chkViewAutoInfo.Name = "chkViewAutoInfo"
        '
        'chkViewGeoRef
        '
        resources.ApplyResources(Me.chkViewGeoRef, "chkViewGeoRef")
        Me.chkViewGeoRef.Name = "chkViewGeoRef"
        '
        'chkViewGridMetLab
        '
        resources.ApplyResources(Me.chkViewGridMetLab, "chkViewGridMetLab")
        Me.chkViewGridMetLab.Name = "chkViewGridMetLab"
        '
        'chkViewGridMet
        '
        resources.ApplyResources(Me.chkViewGridMet, "chkViewGridMet")
        Me.chkViewGridMet.Name = "chkViewGridMet"
        '
        'chkViewGridLatLonLab
        '
        resources.ApplyResources(Me.chkViewGridLatLonLab, "chkViewGridLatLonLab")
        Me.chkViewGridLatLonLab.Name = "chkViewGridLatLonLab"
        '
        'chkViewGridLatLon
        '
        resources.ApplyResources(Me.chkViewGridLatLon, "chkViewGridLatLon")
        Me.chkViewGridLatLon.Name = "chkViewGridLatLon"
        '
        'chkViewVectLab
        '
        resources.ApplyResources(Me.chkViewVectLab, "chkViewVectLab")
        Me.chkViewVectLab.Name = "chkViewVectLab"
        '
        'chkViewVectData
        '
        resources.ApplyResources(Me.chkViewVectData, "chkViewVectData")
        Me.chkViewVectData.Name = "chkViewVectData"
        '
        'chkViewMapComments
        '
        resources.ApplyResources(Me.chkViewMapComments, "chkViewMapComments")
        Me.chkViewMapComments.Name = "chkViewMapComments"
        '
        'chkViewMapIcons
        '
        resources.ApplyResources(Me.chkViewMapIcons, "chkViewMapIcons")
        Me.chkViewMapIcons.Name = "chkViewMapIcons"
        '
        'chkViewPhotos
        '
        resources.ApplyResources(Me.chkViewPhotos, "chkViewPhotos")
        Me.chkViewPhotos.Name = "chkViewPhotos"
        '
        'chkViewToponyms
        '
        resources.ApplyResources(Me.chkViewToponyms, "chkViewToponyms")
        Me.chkViewToponyms.Name = "chkViewToponyms"
        '
        'chkViewTracksLab
        '
        resources.ApplyResources(Me.chkViewTracksLab, "chkViewTracksLab")
        Me.chkViewTracksLab.Name = "chkViewTracksLab"
        '
        'chkViewRoutesLab
        '
        resources.ApplyResources(Me.chkViewRoutesLab, "chkViewRoutesLab")
        Me.chkViewRoutesLab.Name = "chkViewRoutesLab"
        '
        'chkViewWaypointsLab
        '
        resources.ApplyResources(Me.chkViewWaypointsLab, "chkViewWaypointsLab")
        Me.chkViewWaypointsLab.Name = "chkViewWaypointsLab"
        '
        'chkViewTracksPos
        '
        resources.ApplyResources(Me.chkViewTracksPos, "chkViewTracksPos")
        Me.chkViewTracksPos.Name = "chkViewTracksPos"
        '
        'chkViewTracks
        '
        resources.ApplyResources(Me.chkViewTracks, "chkViewTracks")
        Me.chkViewTracks.Name = "chkViewTracks"
        '
        'chkViewRoutes
        '
        resources.ApplyResources(Me.chkViewRoutes, "chkViewRoutes")
        Me.chkViewRoutes.Name = "chkViewRoutes"
        '
        'chkViewWaypoints
        '
        resources.ApplyResources(Me.chkViewWaypoints, "chkViewWaypoints")
        Me.chkViewWaypoints.Name = "chkViewWaypoints"
        '
        'chkViewScale
        '
        resources.ApplyResources(Me.chkViewScale, "chkViewScale")
        Me.chkViewScale.Name = "chkViewScale"
        '
        'chkViewNorth
        '
        resources.ApplyResources(Me.chkViewNorth, "chkViewNorth")
        Me.chkViewNorth.Name = "chkViewNorth"
        '
        'chkViewDemLab
        '
        resources.ApplyResources(Me.chkViewDemLab, "chkViewDemLab")
        Me.chkViewDemLab.Name = "chkViewDemLab"
        '
        'chkViewDemBounds
        '
        resources.ApplyResources(Me.chkViewDemBounds, "chkViewDemBounds")
        Me.chkViewDemBounds.Name = "chkViewDemBounds"
        '
        'chkViewMapsLab
        '
        resources.ApplyResources(Me.chkViewMapsLab, "chkViewMapsLab")
        Me.chkViewMapsLab.Name = "chkViewMapsLab"
        '
        'chkViewMapsBounds
        '
        resources.ApplyResources(Me.chkViewMapsBounds, "chkViewMapsBounds")
        Me.chkViewMapsBounds.Name = "chkViewMapsBounds"
        '
        'maps
        '
        Me.maps.BackColor = System.Drawing.SystemColors.Control
        Me.maps.Controls.Add(Me.numMapsForceDPI)
        Me.maps.Controls.Add(Me.Label258)
        Me.maps.Controls.Add(Me.cboCompassColor)
        Me.maps.Controls.Add(Me.Label257)
        Me.maps.Controls.Add(Me.Label256)
        Me.maps.Controls.Add(Me.txtPasswordEkmz)
        Me.maps.Controls.Add(Me.Label79)
        Me.maps.Controls.Add(Me.Label252)
        Me.maps.Controls.Add(Me.numObjScalePercent)
        Me.maps.Controls.Add(Me.lisIndexMaps)
        Me.maps.Controls.Add(Me.lblMapScaleText)
        Me.maps.Controls.Add(Me.Label162)
        Me.maps.Controls.Add(Me.txtNorthBitmap)
        Me.maps.Controls.Add(Me.Label137)
        Me.maps.Controls.Add(Me.cboMapsBoundsLineWidth)
        Me.maps.Controls.Add(Me.Label218)
        Me.maps.Controls.Add(Me.Label95)
        Me.maps.Controls.Add(Me.lblMapsText)
        Me.maps.Controls.Add(Me.Label71)
        Me.maps.Controls.Add(Me.chkMapIncludeSubDirectories3)
        Me.maps.Controls.Add(Me.chkMapIncludeSubDirectories2)
        Me.maps.Controls.Add(Me.chkMapIncludeSubDirectories1)
        Me.maps.Controls.Add(Me.chkMapIncludeSubDirectories0)
        Me.maps.Controls.Add(Me.txtMapDir3)
        Me.maps.Controls.Add(Me.Label70)
        Me.maps.Controls.Add(Me.txtMapDir2)
        Me.maps.Controls.Add(Me.Label69)
        Me.maps.Controls.Add(Me.txtMapDir1)
        Me.maps.Controls.Add(Me.Label67)
        Me.maps.Controls.Add(Me.txtMapDir0)
        Me.maps.Controls.Add(Me.Label65)
        Me.maps.Controls.Add(Me.lblMapsBoundsLineColor)
        Me.maps.Controls.Add(Me.Label68)
        Me.maps.Controls.Add(Me.cmdMapScale)
        Me.maps.Controls.Add(Me.cmdNorthBitmap)
        Me.maps.Controls.Add(Me.picNorthBitmap)
        Me.maps.Controls.Add(Me.cmdMapsBoundsLineColor)
        Me.maps.Controls.Add(Me.cmdMapsText)
        Me.maps.Controls.Add(Me.cmdMapDir3)
        Me.maps.Controls.Add(Me.cmdMapDir2)
        Me.maps.Controls.Add(Me.cmdMapDir1)
        Me.maps.Controls.Add(Me.cmdMapDir0)
        resources.ApplyResources(Me.maps, "maps")
        Me.maps.Name = "maps"
        '
        'numMapsForceDPI
        '
        Me.numMapsForceDPI.Increment = New Decimal(New Integer() {50, 0, 0, 0})
        resources.ApplyResources(Me.numMapsForceDPI, "numMapsForceDPI")
        Me.numMapsForceDPI.Maximum = New Decimal(New Integer() {2400, 0, 0, 0})
        Me.numMapsForceDPI.Name = "numMapsForceDPI"
        '
        'Label258
        '
        resources.ApplyResources(Me.Label258, "Label258")
        Me.Label258.Name = "Label258"
        '
        'cboCompassColor
        '
        Me.cboCompassColor.FormattingEnabled = True
        Me.cboCompassColor.Items.AddRange(New Object() {resources.GetString("cboCompassColor.Items"), resources.GetString("cboCompassColor.Items1"), resources.GetString("cboCompassColor.Items2")})
        resources.ApplyResources(Me.cboCompassColor, "cboCompassColor")
        Me.cboCompassColor.Name = "cboCompassColor"
        '
        'Label257
        '
        resources.ApplyResources(Me.Label257, "Label257")
        Me.Label257.Name = "Label257"
        '
        'Label256
        '
        resources.ApplyResources(Me.Label256, "Label256")
        Me.Label256.Name = "Label256"
        '
        'txtPasswordEkmz
        '
        resources.ApplyResources(Me.txtPasswordEkmz, "txtPasswordEkmz")
        Me.txtPasswordEkmz.Name = "txtPasswordEkmz"
        '
        'Label79
        '
        resources.ApplyResources(Me.Label79, "Label79")
        Me.Label79.Name = "Label79"
        '
        'Label252
        '
        resources.ApplyResources(Me.Label252, "Label252")
        Me.Label252.Name = "Label252"
        '
        'numObjScalePercent
        '
        Me.numObjScalePercent.Increment = New Decimal(New Integer() {10, 0, 0, 0})
        resources.ApplyResources(Me.numObjScalePercent, "numObjScalePercent")
        Me.numObjScalePercent.Maximum = New Decimal(New Integer() {250, 0, 0, 0})
        Me.numObjScalePercent.Minimum = New Decimal(New Integer() {50, 0, 0, 0})
        Me.numObjScalePercent.Name = "numObjScalePercent"
        Me.numObjScalePercent.Value = New Decimal(New Integer() {100, 0, 0, 0})
        '
        'lisIndexMaps
        '
        Me.lisIndexMaps.FormattingEnabled = True
        resources.ApplyResources(Me.lisIndexMaps, "lisIndexMaps")
        Me.lisIndexMaps.Name = "lisIndexMaps"
        '
        'lblMapScaleText
        '
        resources.ApplyResources(Me.lblMapScaleText, "lblMapScaleText")
        Me.lblMapScaleText.BackColor = System.Drawing.Color.FromArgb(CType(CType(160, Byte), Integer), CType(CType(160, Byte), Integer), CType(CType(160, Byte), Integer))
        Me.lblMapScaleText.Name = "lblMapScaleText"
        '
        'Label162
        '
        resources.ApplyResources(Me.Label162, "Label162")
        Me.Label162.Name = "Label162"
        '
        'txtNorthBitmap
        '
        resources.ApplyResources(Me.txtNorthBitmap, "txtNorthBitmap")
        Me.txtNorthBitmap.Name = "txtNorthBitmap"
        '
        'Label137
        '
        resources.ApplyResources(Me.Label137, "Label137")
        Me.Label137.Name = "Label137"
        '
        'cboMapsBoundsLineWidth
        '
        Me.cboMapsBoundsLineWidth.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        resources.ApplyResources(Me.cboMapsBoundsLineWidth, "cboMapsBoundsLineWidth")
        Me.cboMapsBoundsLineWidth.Name = "cboMapsBoundsLineWidth"
        '
        'Label218
        '
        resources.ApplyResources(Me.Label218, "Label218")
        Me.Label218.Name = "Label218"
        '
        'Label95
        '
        resources.ApplyResources(Me.Label95, "Label95")
        Me.Label95.Name = "Label95"
        '
        'lblMapsText
        '
        resources.ApplyResources(Me.lblMapsText, "lblMapsText")
        Me.lblMapsText.Name = "lblMapsText"
        '
        'Label71
        '
        resources.ApplyResources(Me.Label71, "Label71")
        Me.Label71.Name = "Label71"
        '
        'chkMapIncludeSubDirectories3
        '
        resources.ApplyResources(Me.chkMapIncludeSubDirectories3, "chkMapIncludeSubDirectories3")
        Me.chkMapIncludeSubDirectories3.Name = "chkMapIncludeSubDirectories3"
        '
        'chkMapIncludeSubDirectories2
        '
        resources.ApplyResources(Me.chkMapIncludeSubDirectories2, "chkMapIncludeSubDirectories2")
        Me.chkMapIncludeSubDirectories2.Name = "chkMapIncludeSubDirectories2"
        '
        'chkMapIncludeSubDirectories1
        '
        resources.ApplyResources(Me.chkMapIncludeSubDirectories1, "chkMapIncludeSubDirectories1")
        Me.chkMapIncludeSubDirectories1.Name = "chkMapIncludeSubDirectories1"
        '
        'chkMapIncludeSubDirectories0
        '
        resources.ApplyResources(Me.chkMapIncludeSubDirectories0, "chkMapIncludeSubDirectories0")
        Me.chkMapIncludeSubDirectories0.Name = "chkMapIncludeSubDirectories0"
        '
        'txtMapDir3
        '
        resources.ApplyResources(Me.txtMapDir3, "txtMapDir3")
        Me.txtMapDir3.Name = "txtMapDir3"
        '
        'Label70
        '
        resources.ApplyResources(Me.Label70, "Label70")
        Me.Label70.Name = "Label70"
        '
        'txtMapDir2
        '
        resources.ApplyResources(Me.txtMapDir2, "txtMapDir2")
        Me.txtMapDir2.Name = "txtMapDir2"
        '
        'Label69
        '
        resources.ApplyResources(Me.Label69, "Label69")
        Me.Label69.Name = "Label69"
        '
        'txtMapDir1
        '
        resources.ApplyResources(Me.txtMapDir1, "txtMapDir1")
        Me.txtMapDir1.Name = "txtMapDir1"
        '
        'Label67
        '
        resources.ApplyResources(Me.Label67, "Label67")
        Me.Label67.Name = "Label67"
        '
        'txtMapDir0
        '
        resources.ApplyResources(Me.txtMapDir0, "txtMapDir0")
        Me.txtMapDir0.Name = "txtMapDir0"
        '
        'Label65
        '
        resources.ApplyResources(Me.Label65, "Label65")
        Me.Label65.Name = "Label65"
        '
        'lblMapsBoundsLineColor
        '
        resources.ApplyResources(Me.lblMapsBoundsLineColor, "lblMapsBoundsLineColor")
        Me.lblMapsBoundsLineColor.Name = "lblMapsBoundsLineColor"
        '
        'Label68
        '
        resources.ApplyResources(Me.Label68, "Label68")
        Me.Label68.Name = "Label68"
        '
        'cmdMapScale
        '
        resources.ApplyResources(Me.cmdMapScale, "cmdMapScale")
        Me.cmdMapScale.Name = "cmdMapScale"
        Me.ToolTip1.SetToolTip(Me.cmdMapScale, resources.GetString("cmdMapScale.ToolTip"))
        '
        'cmdNorthBitmap
        '
        Me.cmdNorthBitmap.BackgroundImage = Global.My.Resources.imgVarie.combo
        resources.ApplyResources(Me.cmdNorthBitmap, "cmdNorthBitmap")
        Me.cmdNorthBitmap.Name = "cmdNorthBitmap"
        '
        'picNorthBitmap
        '
        resources.ApplyResources(Me.picNorthBitmap, "picNorthBitmap")
        Me.picNorthBitmap.Name = "picNorthBitmap"
        Me.picNorthBitmap.TabStop = False
        '
        'cmdMapsBoundsLineColor
        '
        resources.ApplyResources(Me.cmdMapsBoundsLineColor, "cmdMapsBoundsLineColor")
        Me.cmdMapsBoundsLineColor.Name = "cmdMapsBoundsLineColor"
        Me.ToolTip1.SetToolTip(Me.cmdMapsBoundsLineColor, resources.GetString("cmdMapsBoundsLineColor.ToolTip"))
        '
        'cmdMapsText
        '
        resources.ApplyResources(Me.cmdMapsText, "cmdMapsText")
        Me.cmdMapsText.Name = "cmdMapsText"
        Me.ToolTip1.SetToolTip(Me.cmdMapsText, resources.GetString("cmdMapsText.ToolTip"))
        '
        'cmdMapDir3
        '
        resources.ApplyResources(Me.cmdMapDir3, "cmdMapDir3")
        Me.cmdMapDir3.Name = "cmdMapDir3"
        '
        'cmdMapDir2
        '
        resources.ApplyResources(Me.cmdMapDir2, "cmdMapDir2")
        Me.cmdMapDir2.Name = "cmdMapDir2"
        '
        'cmdMapDir1
        '
        resources.ApplyResources(Me.cmdMapDir1, "cmdMapDir1")
        Me.cmdMapDir1.Name = "cmdMapDir1"
        '
        'cmdMapDir0
        '
        resources.ApplyResources(Me.cmdMapDir0, "cmdMapDir0")
        Me.cmdMapDir0.Name = "cmdMapDir0"
        '
        'webMaps
        '
        Me.webMaps.BackColor = System.Drawing.SystemColors.Control
        Me.webMaps.Controls.Add(Me.lblTileCacheCurrentSizeMB)
        Me.webMaps.Controls.Add(Me.cmdDeleteTileCache)
        Me.webMaps.Controls.Add(Me.numTileCacheMaxSizeMB)
        Me.webMaps.Controls.Add(Me.Label300)
        Me.webMaps.Controls.Add(Me.chkEnableTileCaching)
        Me.webMaps.Controls.Add(Me.numPreviewZoom)
        Me.webMaps.Controls.Add(Me.Label228)
        Me.webMaps.Controls.Add(Me.Label268)
        Me.webMaps.Controls.Add(Me.grdWmaApiKeys)
        resources.ApplyResources(Me.webMaps, "webMaps")
        Me.webMaps.Name = "webMaps"
        '
        'lblTileCacheCurrentSizeMB
        '
        resources.ApplyResources(Me.lblTileCacheCurrentSizeMB, "lblTileCacheCurrentSizeMB")
        Me.lblTileCacheCurrentSizeMB.Name = "lblTileCacheCurrentSizeMB"
        '
        'cmdDeleteTileCache
        '
        resources.ApplyResources(Me.cmdDeleteTileCache, "cmdDeleteTileCache")
        Me.cmdDeleteTileCache.Name = "cmdDeleteTileCache"
        '
        'numTileCacheMaxSizeMB
        '
        Me.numTileCacheMaxSizeMB.Increment = New Decimal(New Integer() {100, 0, 0, 0})
        resources.ApplyResources(Me.numTileCacheMaxSizeMB, "numTileCacheMaxSizeMB")
        Me.numTileCacheMaxSizeMB.Maximum = New Decimal(New Integer() {5000, 0, 0, 0})
        Me.numTileCacheMaxSizeMB.Minimum = New Decimal(New Integer() {100, 0, 0, 0})
        Me.numTileCacheMaxSizeMB.Name = "numTileCacheMaxSizeMB"
        Me.numTileCacheMaxSizeMB.Value = New Decimal(New Integer() {500, 0, 0, 0})
        '
        'Label300
        '
        resources.ApplyResources(Me.Label300, "Label300")
        Me.Label300.Name = "Label300"
        '
        'chkEnableTileCaching
        '
        resources.ApplyResources(Me.chkEnableTileCaching, "chkEnableTileCaching")
        Me.chkEnableTileCaching.Name = "chkEnableTileCaching"
        '
        'numPreviewZoom
        '
        resources.ApplyResources(Me.numPreviewZoom, "numPreviewZoom")
        Me.numPreviewZoom.Maximum = New Decimal(New Integer() {18, 0, 0, 0})
        Me.numPreviewZoom.Minimum = New Decimal(New Integer() {10, 0, 0, 0})
        Me.numPreviewZoom.Name = "numPreviewZoom"
        Me.numPreviewZoom.Value = New Decimal(New Integer() {12, 0, 0, 0})
        '
        'Label228
        '
        resources.ApplyResources(Me.Label228, "Label228")
        Me.Label228.Name = "Label228"
        '
        'Label268
        '
        resources.ApplyResources(Me.Label268, "Label268")
        Me.Label268.Name = "Label268"
        '
        'grdWmaApiKeys
        '
        Me.grdWmaApiKeys.AllowUserToOrderColumns = True
        resources.ApplyResources(Me.grdWmaApiKeys, "grdWmaApiKeys")
        Me.grdWmaApiKeys.AutoGenerateColumns = False
    End Sub

End Class
