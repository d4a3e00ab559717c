Partial Class frmMdiUtPreferences
    Inherits WeifenLuo.WinFormsUI.Docking.DockContent

    'NOTA: la procedura che segue è richiesta da Progettazione Windows Form
    'Può essere modificata in Progettazione Windows Form.  
    'Non modificarla mediante l'editor del codice.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponentPart6()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmMdiUtPreferences))
        Me.cmdWebserverDebugFileTx.Name = "cmdWebserverDebugFileTx"
        Me.gpbWebserverReceive.Controls.Add(Me.Label280)
        Me.gpbWebserverReceive.Controls.Add(Me.Label279)
        Me.gpbWebserverReceive.Controls.Add(Me.Label62)
        Me.gpbWebserverReceive.Controls.Add(Me.Label105)
        Me.gpbWebserverReceive.Controls.Add(Me.numWebserverDelayTimeRx)
        Me.gpbWebserverReceive.Controls.Add(Me.txtWebserverDebugFileRx)
        Me.gpbWebserverReceive.Controls.Add(Me.Label176)
        Me.gpbWebserverReceive.Controls.Add(Me.txtWebserverIdRecipientRx)
        Me.gpbWebserverReceive.Controls.Add(Me.Label214)
        Me.gpbWebserverReceive.Controls.Add(Me.cmdWebserverDebugFileRx)
        Me.gpbWebserverReceive.ForeColor = System.Drawing.SystemColors.ControlText
        resources.ApplyResources(Me.gpbWebserverReceive, "gpbWebserverReceive")
        Me.gpbWebserverReceive.Name = "gpbWebserverReceive"
        Me.gpbWebserverReceive.TabStop = False
        resources.ApplyResources(Me.Label280, "Label280")
        Me.Label280.Name = "Label280"
        resources.ApplyResources(Me.Label279, "Label279")
        Me.Label279.Name = "Label279"
        resources.ApplyResources(Me.Label62, "Label62")
        Me.Label62.Name = "Label62"
        resources.ApplyResources(Me.Label105, "Label105")
        Me.Label105.Name = "Label105"
        Me.numWebserverDelayTimeRx.Increment = New Decimal(New Integer() {10, 0, 0, 0})
        resources.ApplyResources(Me.numWebserverDelayTimeRx, "numWebserverDelayTimeRx")
        Me.numWebserverDelayTimeRx.Maximum = New Decimal(New Integer() {600, 0, 0, 0})
        Me.numWebserverDelayTimeRx.Name = "numWebserverDelayTimeRx"
        resources.ApplyResources(Me.txtWebserverDebugFileRx, "txtWebserverDebugFileRx")
        Me.txtWebserverDebugFileRx.Name = "txtWebserverDebugFileRx"
        resources.ApplyResources(Me.Label176, "Label176")
        Me.Label176.Name = "Label176"
        resources.ApplyResources(Me.txtWebserverIdRecipientRx, "txtWebserverIdRecipientRx")
        Me.txtWebserverIdRecipientRx.Name = "txtWebserverIdRecipientRx"
        resources.ApplyResources(Me.Label214, "Label214")
        Me.Label214.Name = "Label214"
        Me.cmdWebserverDebugFileRx.BackgroundImage = My.Resources.imgVarie.combo
        resources.ApplyResources(Me.cmdWebserverDebugFileRx, "cmdWebserverDebugFileRx")
        Me.cmdWebserverDebugFileRx.Name = "cmdWebserverDebugFileRx"
        resources.ApplyResources(Me.txtWebserverPassword, "txtWebserverPassword")
        Me.txtWebserverPassword.Name = "txtWebserverPassword"
        Me.txtWebserverPassword.UseSystemPasswordChar = True
        resources.ApplyResources(Me.Label61, "Label61")
        Me.Label61.Name = "Label61"
        resources.ApplyResources(Me.txtWebserverUser, "txtWebserverUser")
        Me.txtWebserverUser.Name = "txtWebserverUser"
        resources.ApplyResources(Me.Label60, "Label60")
        Me.Label60.Name = "Label60"
        resources.ApplyResources(Me.txtWebserverHost, "txtWebserverHost")
        Me.txtWebserverHost.Name = "txtWebserverHost"
        resources.ApplyResources(Me.Label47, "Label47")
        Me.Label47.Name = "Label47"
        Me.sounds.BackColor = System.Drawing.SystemColors.Control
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
        Me.cmdWptProximityApproachTest.BackColor = System.Drawing.SystemColors.GradientInactiveCaption
        Me.cmdWptProximityApproachTest.BackgroundImage = My.Resources.imgVarie.suono
        resources.ApplyResources(Me.cmdWptProximityApproachTest, "cmdWptProximityApproachTest")
        Me.cmdWptProximityApproachTest.Name = "cmdWptProximityApproachTest"
        Me.cmdWptProximityApproachTest.UseVisualStyleBackColor = False
        resources.ApplyResources(Me.txtWptProximityApproach, "txtWptProximityApproach")
        Me.txtWptProximityApproach.Name = "txtWptProximityApproach"
        resources.ApplyResources(Me.Label116, "Label116")
        Me.Label116.Name = "Label116"
        resources.ApplyResources(Me.txtWptApproach, "txtWptApproach")
        Me.txtWptApproach.Name = "txtWptApproach"
        resources.ApplyResources(Me.Label83, "Label83")
        Me.Label83.Name = "Label83"
        resources.ApplyResources(Me.txtAnchorAlarm, "txtAnchorAlarm")
        Me.txtAnchorAlarm.Name = "txtAnchorAlarm"
        resources.ApplyResources(Me.Label82, "Label82")
        Me.Label82.Name = "Label82"
        Me.cmdWptApproachTest.BackColor = System.Drawing.SystemColors.GradientInactiveCaption
        Me.cmdWptApproachTest.BackgroundImage = My.Resources.imgVarie.suono
        resources.ApplyResources(Me.cmdWptApproachTest, "cmdWptApproachTest")
        Me.cmdWptApproachTest.Name = "cmdWptApproachTest"
        Me.cmdWptApproachTest.UseVisualStyleBackColor = False
        Me.cmdAnchorAlarmTest.BackColor = System.Drawing.SystemColors.GradientInactiveCaption
        Me.cmdAnchorAlarmTest.BackgroundImage = My.Resources.imgVarie.suono
        resources.ApplyResources(Me.cmdAnchorAlarmTest, "cmdAnchorAlarmTest")
        Me.cmdAnchorAlarmTest.Name = "cmdAnchorAlarmTest"
        Me.cmdAnchorAlarmTest.UseVisualStyleBackColor = False
        resources.ApplyResources(Me.cmdWptProximityApproach, "cmdWptProximityApproach")
        Me.cmdWptProximityApproach.Name = "cmdWptProximityApproach"
        resources.ApplyResources(Me.cmdWptApproach, "cmdWptApproach")
        Me.cmdWptApproach.Name = "cmdWptApproach"
        resources.ApplyResources(Me.cmdAnchorAlarm, "cmdAnchorAlarm")
        Me.cmdAnchorAlarm.Name = "cmdAnchorAlarm"
        Me.proxy.BackColor = System.Drawing.SystemColors.Control
        Me.proxy.Controls.Add(Me.txtProxyPort)
        Me.proxy.Controls.Add(Me.Label136)
        Me.proxy.Controls.Add(Me.txtProxyPassword)
        Me.proxy.Controls.Add(Me.txtProxyUserName)
        Me.proxy.Controls.Add(Me.txtProxyHost)
        Me.proxy.Controls.Add(Me.Label128)
        Me.proxy.Controls.Add(Me.Label129)
        Me.proxy.Controls.Add(Me.Label135)
        resources.ApplyResources(Me.proxy, "proxy")
        Me.proxy.Name = "proxy"
        resources.ApplyResources(Me.txtProxyPort, "txtProxyPort")
        Me.txtProxyPort.Name = "txtProxyPort"
        resources.ApplyResources(Me.Label136, "Label136")
        Me.Label136.Name = "Label136"
        resources.ApplyResources(Me.txtProxyPassword, "txtProxyPassword")
        Me.txtProxyPassword.Name = "txtProxyPassword"
        Me.txtProxyPassword.UseSystemPasswordChar = True
        resources.ApplyResources(Me.txtProxyUserName, "txtProxyUserName")
        Me.txtProxyUserName.Name = "txtProxyUserName"
        resources.ApplyResources(Me.txtProxyHost, "txtProxyHost")
        Me.txtProxyHost.Name = "txtProxyHost"
        resources.ApplyResources(Me.Label128, "Label128")
        Me.Label128.Name = "Label128"
        resources.ApplyResources(Me.Label129, "Label129")
        Me.Label129.Name = "Label129"
        resources.ApplyResources(Me.Label135, "Label135")
        Me.Label135.Name = "Label135"
        Me.OpenFileDialog1.FileName = "OpenFileDialog1"
        resources.ApplyResources(Me.Label87, "Label87")
        Me.Label87.Name = "Label87"
        resources.ApplyResources(Me.Label88, "Label88")
        Me.Label88.Name = "Label88"
        resources.ApplyResources(Me.Label89, "Label89")
        Me.Label89.Name = "Label89"
        resources.ApplyResources(Me.Label90, "Label90")
        Me.Label90.Name = "Label90"
        resources.ApplyResources(Me, "$this")
        Me.Controls.Add(Me.TabControl1)
        Me.Controls.Add(Me.grpBottom)
        Me.Name = "frmMdiUtPreferences"
        Me.ShowInTaskbar = False
        Me.grpBottom.ResumeLayout(False)
        Me.TabControl1.ResumeLayout(False)
        Me.general.ResumeLayout(False)
        Me.gpbOtherBehaviors.ResumeLayout(False)
        Me.gpbOtherBehaviors.PerformLayout()
        Me.gpbBehaviorOnStartup.ResumeLayout(False)
        Me.gpbBehaviorOnStartup.PerformLayout()
        Me.gboBehaviorOnLoadingGpx.ResumeLayout(False)
        Me.gboBehaviorOnLoadingGpx.PerformLayout()
        Me.gboBehaviorOnFileOutsideChanged.ResumeLayout(False)
        Me.gboBehaviorOnFileOutsideChanged.PerformLayout()
        Me.measureUnits.ResumeLayout(False)
        Me.measureUnits.PerformLayout()
        Me.coordinates.ResumeLayout(False)
        Me.coordinates.PerformLayout()
        Me.view.ResumeLayout(False)
        Me.view.PerformLayout()
        Me.maps.ResumeLayout(False)
        Me.maps.PerformLayout()
        CType(Me.numMapsForceDPI, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.numObjScalePercent, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picNorthBitmap, System.ComponentModel.ISupportInitialize).EndInit()
        Me.webMaps.ResumeLayout(False)
        Me.webMaps.PerformLayout()
        CType(Me.numTileCacheMaxSizeMB, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.numPreviewZoom, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grdWmaApiKeys, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ApiKeysBindingSource, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Dataset1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grids.ResumeLayout(False)
        Me.grids.PerformLayout()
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
        CType(Me.numTrackPointsSpacing, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.numTrackSimplifyTolerance, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.numTrackClusterRadius, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.numTrackClusterPoints, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.numTrackSlopeSolidColor, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.numFreeHand, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.numTrackProxCircleFillOpacity, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.numTrackProxCircleWidth, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.numTrackSimplifyMaxPoints, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.numTrackNameMaxLen, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.numTrackBandFillOpacity, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.numTrackBandWidth, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picTrackEndPosBitmap, System.ComponentModel.ISupportInitialize).EndInit()
        Me.statistics.ResumeLayout(False)
        Me.statistics.PerformLayout()
        CType(Me.numStatisticMaxObstacleDistance, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.numStatisticDistanceForSlope, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.numStatisticDemResolution, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.numStatisticAverageCarSpeed, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.numStatisticBikeWeight, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gpbStatisticActivity.ResumeLayout(False)
        Me.gpbStatisticActivity.PerformLayout()
        CType(Me.numStatisticFlatBikeSpeed, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.numStatisticBackpackWeight, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.numStatisticBodyWeight, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.numStatisticFlatWalkSpeed, System.ComponentModel.ISupportInitialize).EndInit()
        Me.altProfile.ResumeLayout(False)
        Me.altProfile.PerformLayout()
        CType(Me.numAltProfileCommentsPixels, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.numAltProfileProximityTop, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.numAltProfileProximityWpt, System.ComponentModel.ISupportInitialize).EndInit()
        Me.toponyms.ResumeLayout(False)
        Me.toponyms.PerformLayout()
        Me.photos.ResumeLayout(False)
        Me.photos.PerformLayout()
        CType(Me.numPreviewGEWidth, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.numPreviewWidth, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grbOpenPhotoWith.ResumeLayout(False)
        Me.grbOpenPhotoWith.PerformLayout()
        CType(Me.picPhotoPosBitmap, System.ComponentModel.ISupportInitialize).EndInit()
        Me.mapicons.ResumeLayout(False)
        Me.mapicons.PerformLayout()
        CType(Me.picMapIconPosBitmap, System.ComponentModel.ISupportInitialize).EndInit()
        Me.mapcomments.ResumeLayout(False)
        Me.mapcomments.PerformLayout()
        CType(Me.numMapCommentSizeHeight, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.numMapCommentSizeWidth, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.numMapCommentOpacity, System.ComponentModel.ISupportInitialize).EndInit()
        Me.georef.ResumeLayout(False)
        Me.georef.PerformLayout()
        CType(Me.numGeoRefGcpWarningThreshold, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picGeoRefPosBitmapWarn, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picGeoRefPosBitmap, System.ComponentModel.ISupportInitialize).EndInit()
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
        Me.gpbRoutingMode.ResumeLayout(False)
        Me.gpbRoutingMode.PerformLayout()
        CType(Me.picRoutingInterPosBitmap, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picRoutingEndPosBitmap, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picRoutingStartPosBitmap, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gps.ResumeLayout(False)
        Me.gps.PerformLayout()
        Me.gpbGPSTransferMode.ResumeLayout(False)
        Me.gpbGPSTransferMode.PerformLayout()
        Me.nmea.ResumeLayout(False)
        Me.nmea.PerformLayout()
        Me.pnlNmeaGarminPvt.ResumeLayout(False)
        Me.pnlNmeaGarminPvt.PerformLayout()
        Me.grpGpsProtocol.ResumeLayout(False)
        Me.grpGpsProtocol.PerformLayout()
        Me.pnlNmeaNmea.ResumeLayout(False)
        Me.pnlNmeaNmea.PerformLayout()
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
        CType(Me.numTalkerImageQuality, System.ComponentModel.ISupportInitialize).EndInit()
        Me.listener.ResumeLayout(False)
        Me.listener.PerformLayout()
        CType(Me.numListenerAutoSaveSec, System.ComponentModel.ISupportInitialize).EndInit()
        Me.webserver.ResumeLayout(False)
        Me.webserver.PerformLayout()
        Me.gpbWebserverSend.ResumeLayout(False)
        Me.gpbWebserverSend.PerformLayout()
        CType(Me.numWebserverImageQuality, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gpbWebserverReceive.ResumeLayout(False)
        Me.gpbWebserverReceive.PerformLayout()
        CType(Me.numWebserverDelayTimeRx, System.ComponentModel.ISupportInitialize).EndInit()
        Me.sounds.ResumeLayout(False)
        Me.sounds.PerformLayout()
        Me.proxy.ResumeLayout(False)
        Me.proxy.PerformLayout()
        Me.ResumeLayout(False)

    End Sub

End Class
