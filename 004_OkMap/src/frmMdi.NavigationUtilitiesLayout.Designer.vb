Partial Class frmMdi
    Inherits WinForm.FormPlus

    'NOTA: la procedura che segue è richiesta da Progettazione Windows Form
    'Può essere modificata in Progettazione Windows Form.  
    'Non modificarla nell'editor del codice.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponentPart5()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmMdi))
        Me.mnuGpsReceive.MaxSizeMode = System.Windows.Forms.RibbonElementSizeMode.Medium
        Me.mnuGpsReceive.MinSizeMode = System.Windows.Forms.RibbonElementSizeMode.Compact
        Me.mnuGpsReceive.Name = "mnuGpsReceive"
        Me.mnuGpsReceive.SmallImage = Global.My.Resources.imgMdiRibbon.GpsReceive
        resources.ApplyResources(Me.mnuGpsReceive, "mnuGpsReceive")
        Me.mnuGpsTurnOff.Image = Global.My.Resources.imgMdiRibbon.GpsTurnOff
        Me.mnuGpsTurnOff.LargeImage = Global.My.Resources.imgMdiRibbon.GpsTurnOff
        Me.mnuGpsTurnOff.MaxSizeMode = System.Windows.Forms.RibbonElementSizeMode.Medium
        Me.mnuGpsTurnOff.MinSizeMode = System.Windows.Forms.RibbonElementSizeMode.Compact
        Me.mnuGpsTurnOff.Name = "mnuGpsTurnOff"
        Me.mnuGpsTurnOff.SmallImage = Global.My.Resources.imgMdiRibbon.GpsTurnOff
        resources.ApplyResources(Me.mnuGpsTurnOff, "mnuGpsTurnOff")
        '
        'tabNavigationNavigate
        '
        Me.tabNavigationNavigate.ButtonMoreVisible = False
        Me.tabNavigationNavigate.Items.Add(Me.mnuNavGpsActive)
        Me.tabNavigationNavigate.Items.Add(Me.mnuNavNmeaActive)
        Me.tabNavigationNavigate.Items.Add(Me.RibbonSeparator34)
        Me.tabNavigationNavigate.Items.Add(Me.mnuNavSimulator)
        Me.tabNavigationNavigate.Items.Add(Me.mnuNavSimulatorFile)
        Me.tabNavigationNavigate.Items.Add(Me.RibbonSeparator35)
        Me.tabNavigationNavigate.Items.Add(Me.mnuNavCenter)
        Me.tabNavigationNavigate.Items.Add(Me.mnuNavTools)
        Me.tabNavigationNavigate.Name = "tabNavigationNavigate"
        resources.ApplyResources(Me.tabNavigationNavigate, "tabNavigationNavigate")
        '
        'mnuNavGpsActive
        '
        Me.mnuNavGpsActive.AltKey = "B"
        Me.mnuNavGpsActive.CheckOnClick = True
        Me.mnuNavGpsActive.Image = Global.My.Resources.imgMdiRibbon.NavGpsActive
        Me.mnuNavGpsActive.LargeImage = Global.My.Resources.imgMdiRibbon.NavGpsActive
        Me.mnuNavGpsActive.MaxSizeMode = System.Windows.Forms.RibbonElementSizeMode.Large
        Me.mnuNavGpsActive.MinimumSize = New System.Drawing.Size(50, 0)
        Me.mnuNavGpsActive.MinSizeMode = System.Windows.Forms.RibbonElementSizeMode.Compact
        Me.mnuNavGpsActive.Name = "mnuNavGpsActive"
        Me.mnuNavGpsActive.SmallImage = Global.My.Resources.imgMdiRibbon.NavGpsActive
        resources.ApplyResources(Me.mnuNavGpsActive, "mnuNavGpsActive")
        '
        'mnuNavNmeaActive
        '
        Me.mnuNavNmeaActive.AltKey = "N"
        Me.mnuNavNmeaActive.CheckOnClick = True
        Me.mnuNavNmeaActive.Image = Global.My.Resources.imgMdiRibbon.NavNmeaActive
        Me.mnuNavNmeaActive.LargeImage = Global.My.Resources.imgMdiRibbon.NavNmeaActive
        Me.mnuNavNmeaActive.MaxSizeMode = System.Windows.Forms.RibbonElementSizeMode.Large
        Me.mnuNavNmeaActive.MinimumSize = New System.Drawing.Size(50, 0)
        Me.mnuNavNmeaActive.MinSizeMode = System.Windows.Forms.RibbonElementSizeMode.Compact
        Me.mnuNavNmeaActive.Name = "mnuNavNmeaActive"
        Me.mnuNavNmeaActive.SmallImage = Global.My.Resources.imgMdiRibbon.NavNmeaActive
        resources.ApplyResources(Me.mnuNavNmeaActive, "mnuNavNmeaActive")
        '
        'RibbonSeparator34
        '
        Me.RibbonSeparator34.Name = "RibbonSeparator34"
        '
        'mnuNavSimulator
        '
        Me.mnuNavSimulator.Image = Global.My.Resources.imgMdiRibbon.NavSimulator
        Me.mnuNavSimulator.LargeImage = Global.My.Resources.imgMdiRibbon.NavSimulator
        Me.mnuNavSimulator.MaxSizeMode = System.Windows.Forms.RibbonElementSizeMode.Medium
        Me.mnuNavSimulator.MinSizeMode = System.Windows.Forms.RibbonElementSizeMode.Compact
        Me.mnuNavSimulator.Name = "mnuNavSimulator"
        Me.mnuNavSimulator.SmallImage = Global.My.Resources.imgMdiRibbon.NavSimulator
        resources.ApplyResources(Me.mnuNavSimulator, "mnuNavSimulator")
        '
        'mnuNavSimulatorFile
        '
        Me.mnuNavSimulatorFile.CheckOnClick = True
        Me.mnuNavSimulatorFile.Image = Global.My.Resources.imgMdiRibbon.NavSimulatorFile
        Me.mnuNavSimulatorFile.LargeImage = Global.My.Resources.imgMdiRibbon.NavSimulatorFile
        Me.mnuNavSimulatorFile.MaxSizeMode = System.Windows.Forms.RibbonElementSizeMode.Medium
        Me.mnuNavSimulatorFile.MinSizeMode = System.Windows.Forms.RibbonElementSizeMode.Compact
        Me.mnuNavSimulatorFile.Name = "mnuNavSimulatorFile"
        Me.mnuNavSimulatorFile.SmallImage = Global.My.Resources.imgMdiRibbon.NavSimulatorFile
        resources.ApplyResources(Me.mnuNavSimulatorFile, "mnuNavSimulatorFile")
        '
        'RibbonSeparator35
        '
        Me.RibbonSeparator35.Name = "RibbonSeparator35"
        '
        'mnuNavCenter
        '
        Me.mnuNavCenter.Image = Global.My.Resources.imgMdiRibbon.NavCenter
        Me.mnuNavCenter.LargeImage = Global.My.Resources.imgMdiRibbon.NavCenter
        Me.mnuNavCenter.MaxSizeMode = System.Windows.Forms.RibbonElementSizeMode.Large
        Me.mnuNavCenter.MinimumSize = New System.Drawing.Size(60, 0)
        Me.mnuNavCenter.MinSizeMode = System.Windows.Forms.RibbonElementSizeMode.Compact
        Me.mnuNavCenter.Name = "mnuNavCenter"
        Me.mnuNavCenter.SmallImage = Global.My.Resources.imgMdiRibbon.NavCenter
        resources.ApplyResources(Me.mnuNavCenter, "mnuNavCenter")
        '
        'mnuNavTools
        '
        Me.mnuNavTools.DrawDropDownIconsBar = False
        Me.mnuNavTools.DropDownItems.Add(Me.mnuNavNavigationData)
        Me.mnuNavTools.DropDownItems.Add(Me.mnuNavNavigateTo)
        Me.mnuNavTools.DropDownItems.Add(Me.mnuNavCompass)
        Me.mnuNavTools.DropDownItems.Add(Me.mnuNavSatellitesMap)
        Me.mnuNavTools.DropDownItems.Add(Me.mnuNavSatellites)
        Me.mnuNavTools.Image = Global.My.Resources.imgMdiRibbon.NavTools
        Me.mnuNavTools.LargeImage = Global.My.Resources.imgMdiRibbon.NavTools
        Me.mnuNavTools.MaxSizeMode = System.Windows.Forms.RibbonElementSizeMode.Large
        Me.mnuNavTools.MinimumSize = New System.Drawing.Size(50, 0)
        Me.mnuNavTools.MinSizeMode = System.Windows.Forms.RibbonElementSizeMode.Compact
        Me.mnuNavTools.Name = "mnuNavTools"
        Me.mnuNavTools.SmallImage = Global.My.Resources.imgMdiRibbon.NavTools
        Me.mnuNavTools.Style = System.Windows.Forms.RibbonButtonStyle.DropDown
        resources.ApplyResources(Me.mnuNavTools, "mnuNavTools")
        '
        'mnuNavNavigationData
        '
        Me.mnuNavNavigationData.DropDownArrowDirection = System.Windows.Forms.RibbonArrowDirection.Left
        Me.mnuNavNavigationData.Image = Global.My.Resources.imgMdiRibbon.NavData
        Me.mnuNavNavigationData.LargeImage = Global.My.Resources.imgMdiRibbon.NavData
        Me.mnuNavNavigationData.Name = "mnuNavNavigationData"
        Me.mnuNavNavigationData.SmallImage = Global.My.Resources.imgMdiRibbon.NavData
        resources.ApplyResources(Me.mnuNavNavigationData, "mnuNavNavigationData")
        '
        'mnuNavNavigateTo
        '
        Me.mnuNavNavigateTo.DropDownArrowDirection = System.Windows.Forms.RibbonArrowDirection.Left
        Me.mnuNavNavigateTo.Image = Global.My.Resources.imgMdiRibbon.NavNavigateTo
        Me.mnuNavNavigateTo.LargeImage = Global.My.Resources.imgMdiRibbon.NavNavigateTo
        Me.mnuNavNavigateTo.Name = "mnuNavNavigateTo"
        Me.mnuNavNavigateTo.SmallImage = Global.My.Resources.imgMdiRibbon.NavNavigateTo
        resources.ApplyResources(Me.mnuNavNavigateTo, "mnuNavNavigateTo")
        '
        'mnuNavCompass
        '
        Me.mnuNavCompass.DropDownArrowDirection = System.Windows.Forms.RibbonArrowDirection.Left
        Me.mnuNavCompass.Image = Global.My.Resources.imgMdiRibbon.NavCompass
        Me.mnuNavCompass.LargeImage = Global.My.Resources.imgMdiRibbon.NavCompass
        Me.mnuNavCompass.Name = "mnuNavCompass"
        Me.mnuNavCompass.SmallImage = Global.My.Resources.imgMdiRibbon.NavCompass
        resources.ApplyResources(Me.mnuNavCompass, "mnuNavCompass")
        '
        'mnuNavSatellitesMap
        '
        Me.mnuNavSatellitesMap.DropDownArrowDirection = System.Windows.Forms.RibbonArrowDirection.Left
        Me.mnuNavSatellitesMap.Image = Global.My.Resources.imgMdiRibbon.NavSatellitesMap
        Me.mnuNavSatellitesMap.LargeImage = Global.My.Resources.imgMdiRibbon.NavSatellitesMap
        Me.mnuNavSatellitesMap.Name = "mnuNavSatellitesMap"
        Me.mnuNavSatellitesMap.SmallImage = Global.My.Resources.imgMdiRibbon.NavSatellitesMap
        resources.ApplyResources(Me.mnuNavSatellitesMap, "mnuNavSatellitesMap")
        '
        'mnuNavSatellites
        '
        Me.mnuNavSatellites.DropDownArrowDirection = System.Windows.Forms.RibbonArrowDirection.Left
        Me.mnuNavSatellites.Image = Global.My.Resources.imgMdiRibbon.NavSatellites
        Me.mnuNavSatellites.LargeImage = Global.My.Resources.imgMdiRibbon.NavSatellites
        Me.mnuNavSatellites.Name = "mnuNavSatellites"
        Me.mnuNavSatellites.SmallImage = Global.My.Resources.imgMdiRibbon.NavSatellites
        resources.ApplyResources(Me.mnuNavSatellites, "mnuNavSatellites")
        '
        'tabNavigationRecording
        '
        Me.tabNavigationRecording.ButtonMoreVisible = False
        Me.tabNavigationRecording.Items.Add(Me.mnuNavRecordGpsTrack)
        Me.tabNavigationRecording.Items.Add(Me.RibbonSeparator36)
        Me.tabNavigationRecording.Items.Add(Me.mnuNavGpsTrackStatistics)
        Me.tabNavigationRecording.Items.Add(Me.mnuNavGpsTrackGraphs)
        Me.tabNavigationRecording.Items.Add(Me.RibbonSeparator37)
        Me.tabNavigationRecording.Items.Add(Me.mnuNavSaveWaypointPosition)
        Me.tabNavigationRecording.Items.Add(Me.mnuNavModes)
        Me.tabNavigationRecording.Name = "tabNavigationRecording"
        resources.ApplyResources(Me.tabNavigationRecording, "tabNavigationRecording")
        '
        'mnuNavRecordGpsTrack
        '
        Me.mnuNavRecordGpsTrack.AltKey = "R"
        Me.mnuNavRecordGpsTrack.CheckOnClick = True
        Me.mnuNavRecordGpsTrack.Image = Global.My.Resources.imgMdiRibbon.NavRecordGpsTrack
        Me.mnuNavRecordGpsTrack.LargeImage = Global.My.Resources.imgMdiRibbon.NavRecordGpsTrack
        Me.mnuNavRecordGpsTrack.MaxSizeMode = System.Windows.Forms.RibbonElementSizeMode.Large
        Me.mnuNavRecordGpsTrack.MinimumSize = New System.Drawing.Size(50, 0)
        Me.mnuNavRecordGpsTrack.MinSizeMode = System.Windows.Forms.RibbonElementSizeMode.Compact
        Me.mnuNavRecordGpsTrack.Name = "mnuNavRecordGpsTrack"
        Me.mnuNavRecordGpsTrack.SmallImage = Global.My.Resources.imgMdiRibbon.NavRecordGpsTrack
        resources.ApplyResources(Me.mnuNavRecordGpsTrack, "mnuNavRecordGpsTrack")
        '
        'RibbonSeparator36
        '
        Me.RibbonSeparator36.Name = "RibbonSeparator36"
        '
        'mnuNavGpsTrackStatistics
        '
        Me.mnuNavGpsTrackStatistics.Image = Global.My.Resources.imgMdiRibbon.NavTrackStat
        Me.mnuNavGpsTrackStatistics.LargeImage = Global.My.Resources.imgMdiRibbon.NavTrackStat
        Me.mnuNavGpsTrackStatistics.MaxSizeMode = System.Windows.Forms.RibbonElementSizeMode.Medium
        Me.mnuNavGpsTrackStatistics.MinSizeMode = System.Windows.Forms.RibbonElementSizeMode.Compact
        Me.mnuNavGpsTrackStatistics.Name = "mnuNavGpsTrackStatistics"
        Me.mnuNavGpsTrackStatistics.SmallImage = Global.My.Resources.imgMdiRibbon.NavTrackStat
        resources.ApplyResources(Me.mnuNavGpsTrackStatistics, "mnuNavGpsTrackStatistics")
        '
        'mnuNavGpsTrackGraphs
        '
        Me.mnuNavGpsTrackGraphs.Image = Global.My.Resources.imgMdiRibbon.NavTrackGraph
        Me.mnuNavGpsTrackGraphs.LargeImage = Global.My.Resources.imgMdiRibbon.NavTrackGraph
        Me.mnuNavGpsTrackGraphs.MaxSizeMode = System.Windows.Forms.RibbonElementSizeMode.Medium
        Me.mnuNavGpsTrackGraphs.MinSizeMode = System.Windows.Forms.RibbonElementSizeMode.Compact
        Me.mnuNavGpsTrackGraphs.Name = "mnuNavGpsTrackGraphs"
        Me.mnuNavGpsTrackGraphs.SmallImage = Global.My.Resources.imgMdiRibbon.NavTrackGraph
        resources.ApplyResources(Me.mnuNavGpsTrackGraphs, "mnuNavGpsTrackGraphs")
        '
        'RibbonSeparator37
        '
        Me.RibbonSeparator37.Name = "RibbonSeparator37"
        '
        'mnuNavSaveWaypointPosition
        '
        Me.mnuNavSaveWaypointPosition.AltKey = "W"
        Me.mnuNavSaveWaypointPosition.Image = Global.My.Resources.imgMdiRibbon.NavSaveWaypointPosition
        Me.mnuNavSaveWaypointPosition.LargeImage = Global.My.Resources.imgMdiRibbon.NavSaveWaypointPosition
        Me.mnuNavSaveWaypointPosition.MaxSizeMode = System.Windows.Forms.RibbonElementSizeMode.Large
        Me.mnuNavSaveWaypointPosition.MinimumSize = New System.Drawing.Size(50, 0)
        Me.mnuNavSaveWaypointPosition.MinSizeMode = System.Windows.Forms.RibbonElementSizeMode.Compact
        Me.mnuNavSaveWaypointPosition.Name = "mnuNavSaveWaypointPosition"
        Me.mnuNavSaveWaypointPosition.SmallImage = Global.My.Resources.imgMdiRibbon.NavSaveWaypointPosition
        resources.ApplyResources(Me.mnuNavSaveWaypointPosition, "mnuNavSaveWaypointPosition")
        '
        'mnuNavModes
        '
        Me.mnuNavModes.DrawDropDownIconsBar = False
        Me.mnuNavModes.DropDownItems.Add(Me.mnuNavProximityWaypoint)
        Me.mnuNavModes.DropDownItems.Add(Me.mnuNavSwitchMapsOnNav)
        Me.mnuNavModes.DropDownItems.Add(Me.mnuNavCenterMapOnNav)
        Me.mnuNavModes.DropDownItems.Add(Me.mnuNavSendPositionOkMap)
        Me.mnuNavModes.DropDownItems.Add(Me.mnuNavSendPositionWeb)
        Me.mnuNavModes.Image = Global.My.Resources.imgMdiRibbon.NavModes
        Me.mnuNavModes.LargeImage = Global.My.Resources.imgMdiRibbon.NavModes
        Me.mnuNavModes.MaxSizeMode = System.Windows.Forms.RibbonElementSizeMode.Large
        Me.mnuNavModes.MinimumSize = New System.Drawing.Size(50, 0)
        Me.mnuNavModes.MinSizeMode = System.Windows.Forms.RibbonElementSizeMode.Compact
        Me.mnuNavModes.Name = "mnuNavModes"
        Me.mnuNavModes.SmallImage = Global.My.Resources.imgMdiRibbon.NavModes
        Me.mnuNavModes.Style = System.Windows.Forms.RibbonButtonStyle.DropDown
        resources.ApplyResources(Me.mnuNavModes, "mnuNavModes")
        '
        'mnuNavProximityWaypoint
        '
        Me.mnuNavProximityWaypoint.AltKey = "X"
        Me.mnuNavProximityWaypoint.CheckedGroup = "mnuNavProximityWaypoint"
        Me.mnuNavProximityWaypoint.Name = "mnuNavProximityWaypoint"
        resources.ApplyResources(Me.mnuNavProximityWaypoint, "mnuNavProximityWaypoint")
        '
        'mnuNavSwitchMapsOnNav
        '
        Me.mnuNavSwitchMapsOnNav.AltKey = "H"
        Me.mnuNavSwitchMapsOnNav.CheckedGroup = "mnuNavSwitchMapsOnNav"
        Me.mnuNavSwitchMapsOnNav.Name = "mnuNavSwitchMapsOnNav"
        resources.ApplyResources(Me.mnuNavSwitchMapsOnNav, "mnuNavSwitchMapsOnNav")
        '
        'mnuNavCenterMapOnNav
        '
        Me.mnuNavCenterMapOnNav.AltKey = "C"
        Me.mnuNavCenterMapOnNav.CheckedGroup = "mnuNavCenterMapOnNav"
        Me.mnuNavCenterMapOnNav.Name = "mnuNavCenterMapOnNav"
        resources.ApplyResources(Me.mnuNavCenterMapOnNav, "mnuNavCenterMapOnNav")
        '
        'mnuNavSendPositionOkMap
        '
        Me.mnuNavSendPositionOkMap.CheckedGroup = "mnuNavSendPositionOkMap"
        Me.mnuNavSendPositionOkMap.Name = "mnuNavSendPositionOkMap"
        resources.ApplyResources(Me.mnuNavSendPositionOkMap, "mnuNavSendPositionOkMap")
        '
        'mnuNavSendPositionWeb
        '
        Me.mnuNavSendPositionWeb.CheckedGroup = "mnuNavSendPositionWeb"
        Me.mnuNavSendPositionWeb.Name = "mnuNavSendPositionWeb"
        resources.ApplyResources(Me.mnuNavSendPositionWeb, "mnuNavSendPositionWeb")
        '
        'tabNavigationRemoteData
        '
        Me.tabNavigationRemoteData.ButtonMoreVisible = False
        Me.tabNavigationRemoteData.Items.Add(Me.mnuNavReceiveOkMap)
        Me.tabNavigationRemoteData.Items.Add(Me.mnuNavReceiveWeb)
        Me.tabNavigationRemoteData.Items.Add(Me.RibbonSeparator38)
        Me.tabNavigationRemoteData.Items.Add(Me.mnuNavRemoteListDevices)
        Me.tabNavigationRemoteData.Items.Add(Me.mnuNavRemoteClearDevices)
        Me.tabNavigationRemoteData.Name = "tabNavigationRemoteData"
        resources.ApplyResources(Me.tabNavigationRemoteData, "tabNavigationRemoteData")
        '
        'mnuNavReceiveOkMap
        '
        Me.mnuNavReceiveOkMap.CheckOnClick = True
        Me.mnuNavReceiveOkMap.Image = Global.My.Resources.imgMdiRibbon.NavReceiveOkMap
        Me.mnuNavReceiveOkMap.LargeImage = Global.My.Resources.imgMdiRibbon.NavReceiveOkMap
        Me.mnuNavReceiveOkMap.MaxSizeMode = System.Windows.Forms.RibbonElementSizeMode.Large
        Me.mnuNavReceiveOkMap.MinimumSize = New System.Drawing.Size(50, 0)
        Me.mnuNavReceiveOkMap.MinSizeMode = System.Windows.Forms.RibbonElementSizeMode.Compact
        Me.mnuNavReceiveOkMap.Name = "mnuNavReceiveOkMap"
        Me.mnuNavReceiveOkMap.SmallImage = Global.My.Resources.imgMdiRibbon.NavReceiveOkMap
        resources.ApplyResources(Me.mnuNavReceiveOkMap, "mnuNavReceiveOkMap")
        '
        'mnuNavReceiveWeb
        '
        Me.mnuNavReceiveWeb.CheckOnClick = True
        Me.mnuNavReceiveWeb.Image = Global.My.Resources.imgMdiRibbon.NavReceiveWeb
        Me.mnuNavReceiveWeb.LargeImage = Global.My.Resources.imgMdiRibbon.NavReceiveWeb
        Me.mnuNavReceiveWeb.MaxSizeMode = System.Windows.Forms.RibbonElementSizeMode.Large
        Me.mnuNavReceiveWeb.MinimumSize = New System.Drawing.Size(50, 0)
        Me.mnuNavReceiveWeb.MinSizeMode = System.Windows.Forms.RibbonElementSizeMode.Compact
        Me.mnuNavReceiveWeb.Name = "mnuNavReceiveWeb"
        Me.mnuNavReceiveWeb.SmallImage = Global.My.Resources.imgMdiRibbon.NavReceiveWeb
        resources.ApplyResources(Me.mnuNavReceiveWeb, "mnuNavReceiveWeb")
        '
        'RibbonSeparator38
        '
        Me.RibbonSeparator38.Name = "RibbonSeparator38"
        '
        'mnuNavRemoteListDevices
        '
        Me.mnuNavRemoteListDevices.Image = Global.My.Resources.imgMdiRibbon.NavRemoteListDevices
        Me.mnuNavRemoteListDevices.LargeImage = Global.My.Resources.imgMdiRibbon.NavRemoteListDevices
        Me.mnuNavRemoteListDevices.MaxSizeMode = System.Windows.Forms.RibbonElementSizeMode.Medium
        Me.mnuNavRemoteListDevices.MinSizeMode = System.Windows.Forms.RibbonElementSizeMode.Compact
        Me.mnuNavRemoteListDevices.Name = "mnuNavRemoteListDevices"
        Me.mnuNavRemoteListDevices.SmallImage = Global.My.Resources.imgMdiRibbon.NavRemoteListDevices
        resources.ApplyResources(Me.mnuNavRemoteListDevices, "mnuNavRemoteListDevices")
        '
        'mnuNavRemoteClearDevices
        '
        Me.mnuNavRemoteClearDevices.Image = Global.My.Resources.imgMdiRibbon.NavRemoteClearDevices
        Me.mnuNavRemoteClearDevices.LargeImage = Global.My.Resources.imgMdiRibbon.NavRemoteClearDevices
        Me.mnuNavRemoteClearDevices.MaxSizeMode = System.Windows.Forms.RibbonElementSizeMode.Medium
        Me.mnuNavRemoteClearDevices.MinSizeMode = System.Windows.Forms.RibbonElementSizeMode.Compact
        Me.mnuNavRemoteClearDevices.Name = "mnuNavRemoteClearDevices"
        Me.mnuNavRemoteClearDevices.SmallImage = Global.My.Resources.imgMdiRibbon.NavRemoteClearDevices
        resources.ApplyResources(Me.mnuNavRemoteClearDevices, "mnuNavRemoteClearDevices")
        '
        'tabUtilities
        '
        Me.tabUtilities.Name = "tabUtilities"
        Me.tabUtilities.Panels.Add(Me.tabUtilitiesMaps)
        Me.tabUtilities.Panels.Add(Me.tabUtilitiesProcedures)
        Me.tabUtilities.Panels.Add(Me.tabUtilitiesPreferences)
        Me.tabUtilities.Panels.Add(Me.tabUtilitiesWindows)
        Me.tabUtilities.Panels.Add(Me.tabUtilitiesRegister)
        resources.ApplyResources(Me.tabUtilities, "tabUtilities")
        '
        'tabUtilitiesMaps
        '
        Me.tabUtilitiesMaps.ButtonMoreVisible = False
        Me.tabUtilitiesMaps.Items.Add(Me.mnuUtMapsServer)
        Me.tabUtilitiesMaps.Items.Add(Me.mnuUtMapsConv)
        Me.tabUtilitiesMaps.Items.Add(Me.mnuUtInfo)
        Me.tabUtilitiesMaps.Items.Add(Me.mnuUtGoogleEarth)
        Me.tabUtilitiesMaps.Name = "tabUtilitiesMaps"
        resources.ApplyResources(Me.tabUtilitiesMaps, "tabUtilitiesMaps")
        '
        'mnuUtMapsServer
        '
        Me.mnuUtMapsServer.Image = Global.My.Resources.imgMdiRibbon.UtMapsServer
        Me.mnuUtMapsServer.LargeImage = Global.My.Resources.imgMdiRibbon.UtMapsServer
        Me.mnuUtMapsServer.MaxSizeMode = System.Windows.Forms.RibbonElementSizeMode.Large
        Me.mnuUtMapsServer.MinimumSize = New System.Drawing.Size(50, 0)
        Me.mnuUtMapsServer.MinSizeMode = System.Windows.Forms.RibbonElementSizeMode.Compact
        Me.mnuUtMapsServer.Name = "mnuUtMapsServer"
        Me.mnuUtMapsServer.SmallImage = Global.My.Resources.imgMdiRibbon.UtMapsServer
        resources.ApplyResources(Me.mnuUtMapsServer, "mnuUtMapsServer")
        '
        'mnuUtMapsConv
        '
        Me.mnuUtMapsConv.Image = Global.My.Resources.imgMdiRibbon.UtMaps
        Me.mnuUtMapsConv.LargeImage = Global.My.Resources.imgMdiRibbon.UtMaps
        Me.mnuUtMapsConv.MaxSizeMode = System.Windows.Forms.RibbonElementSizeMode.Large
        Me.mnuUtMapsConv.MinimumSize = New System.Drawing.Size(50, 0)
        Me.mnuUtMapsConv.MinSizeMode = System.Windows.Forms.RibbonElementSizeMode.Compact
        Me.mnuUtMapsConv.Name = "mnuUtMapsConv"
        Me.mnuUtMapsConv.SmallImage = Global.My.Resources.imgMdiRibbon.UtMaps
        resources.ApplyResources(Me.mnuUtMapsConv, "mnuUtMapsConv")
        '
        'mnuUtInfo
        '
        Me.mnuUtInfo.DrawDropDownIconsBar = False
        Me.mnuUtInfo.DropDownItems.Add(Me.mnuUtProjectInfo)
        Me.mnuUtInfo.DropDownItems.Add(Me.mnuUtFileTags)
        Me.mnuUtInfo.DropDownItems.Add(Me.mnuUtGeoTiffTags)
        Me.mnuUtInfo.DropDownItems.Add(Me.mnuUtEcwInfo)
        Me.mnuUtInfo.DropDownItems.Add(Me.mnuUtJnxInfo)
        Me.mnuUtInfo.DropDownItems.Add(Me.mnuUtGdalInfo)
        Me.mnuUtInfo.DropDownItems.Add(Me.mnuUtGdalSrsInfo)
        Me.mnuUtInfo.Image = Global.My.Resources.imgMdiRibbon.UtInfo
        Me.mnuUtInfo.LargeImage = Global.My.Resources.imgMdiRibbon.UtInfo
        Me.mnuUtInfo.MaxSizeMode = System.Windows.Forms.RibbonElementSizeMode.Large
        Me.mnuUtInfo.MinimumSize = New System.Drawing.Size(50, 0)
        Me.mnuUtInfo.MinSizeMode = System.Windows.Forms.RibbonElementSizeMode.Compact
        Me.mnuUtInfo.Name = "mnuUtInfo"
        Me.mnuUtInfo.SmallImage = Global.My.Resources.imgMdiRibbon.UtInfo
        Me.mnuUtInfo.Style = System.Windows.Forms.RibbonButtonStyle.DropDown
        resources.ApplyResources(Me.mnuUtInfo, "mnuUtInfo")
        '
        'mnuUtProjectInfo
        '
        Me.mnuUtProjectInfo.DropDownArrowDirection = System.Windows.Forms.RibbonArrowDirection.Left
        Me.mnuUtProjectInfo.Image = Global.My.Resources.imgMdiRibbon.UtProjectInfo
        Me.mnuUtProjectInfo.LargeImage = Global.My.Resources.imgMdiRibbon.UtProjectInfo
        Me.mnuUtProjectInfo.Name = "mnuUtProjectInfo"
        Me.mnuUtProjectInfo.SmallImage = Global.My.Resources.imgMdiRibbon.UtProjectInfo
        resources.ApplyResources(Me.mnuUtProjectInfo, "mnuUtProjectInfo")
        '
        'mnuUtFileTags
        '
        Me.mnuUtFileTags.DropDownArrowDirection = System.Windows.Forms.RibbonArrowDirection.Left
        Me.mnuUtFileTags.Image = Global.My.Resources.imgMdiRibbon.UtFileTags
        Me.mnuUtFileTags.LargeImage = Global.My.Resources.imgMdiRibbon.UtFileTags
        Me.mnuUtFileTags.Name = "mnuUtFileTags"
        Me.mnuUtFileTags.SmallImage = Global.My.Resources.imgMdiRibbon.UtFileTags
        resources.ApplyResources(Me.mnuUtFileTags, "mnuUtFileTags")
        '
        'mnuUtGeoTiffTags
        '
        Me.mnuUtGeoTiffTags.DropDownArrowDirection = System.Windows.Forms.RibbonArrowDirection.Left
        Me.mnuUtGeoTiffTags.Image = Global.My.Resources.imgMdiRibbon.UtGeoTiffTags
        Me.mnuUtGeoTiffTags.LargeImage = Global.My.Resources.imgMdiRibbon.UtGeoTiffTags
        Me.mnuUtGeoTiffTags.Name = "mnuUtGeoTiffTags"
        Me.mnuUtGeoTiffTags.SmallImage = Global.My.Resources.imgMdiRibbon.UtGeoTiffTags
        resources.ApplyResources(Me.mnuUtGeoTiffTags, "mnuUtGeoTiffTags")
        '
        'mnuUtEcwInfo
        '
        Me.mnuUtEcwInfo.DropDownArrowDirection = System.Windows.Forms.RibbonArrowDirection.Left
        Me.mnuUtEcwInfo.Image = Global.My.Resources.imgMdiRibbon.UtEcwInfo
        Me.mnuUtEcwInfo.LargeImage = Global.My.Resources.imgMdiRibbon.UtEcwInfo
        Me.mnuUtEcwInfo.Name = "mnuUtEcwInfo"
        Me.mnuUtEcwInfo.SmallImage = Global.My.Resources.imgMdiRibbon.UtEcwInfo
        resources.ApplyResources(Me.mnuUtEcwInfo, "mnuUtEcwInfo")
        '
        'mnuUtJnxInfo
        '
        Me.mnuUtJnxInfo.DropDownArrowDirection = System.Windows.Forms.RibbonArrowDirection.Left
        Me.mnuUtJnxInfo.Image = Global.My.Resources.imgMdiRibbon.UtJnxInfo
        Me.mnuUtJnxInfo.LargeImage = Global.My.Resources.imgMdiRibbon.UtJnxInfo
        Me.mnuUtJnxInfo.Name = "mnuUtJnxInfo"
        Me.mnuUtJnxInfo.SmallImage = Global.My.Resources.imgMdiRibbon.UtJnxInfo
        resources.ApplyResources(Me.mnuUtJnxInfo, "mnuUtJnxInfo")
        '
        'mnuUtGdalInfo
        '
        Me.mnuUtGdalInfo.DropDownArrowDirection = System.Windows.Forms.RibbonArrowDirection.Left
        Me.mnuUtGdalInfo.Image = Global.My.Resources.imgMdiRibbon.UtGdalInfo
        Me.mnuUtGdalInfo.LargeImage = Global.My.Resources.imgMdiRibbon.UtGdalInfo
        Me.mnuUtGdalInfo.Name = "mnuUtGdalInfo"
        Me.mnuUtGdalInfo.SmallImage = Global.My.Resources.imgMdiRibbon.UtGdalInfo
        resources.ApplyResources(Me.mnuUtGdalInfo, "mnuUtGdalInfo")
        '
        'mnuUtGdalSrsInfo
        '
        Me.mnuUtGdalSrsInfo.DropDownArrowDirection = System.Windows.Forms.RibbonArrowDirection.Left
        Me.mnuUtGdalSrsInfo.Image = Global.My.Resources.imgMdiRibbon.UtGdalSrsInfo
        Me.mnuUtGdalSrsInfo.LargeImage = Global.My.Resources.imgMdiRibbon.UtGdalSrsInfo
        Me.mnuUtGdalSrsInfo.Name = "mnuUtGdalSrsInfo"
        Me.mnuUtGdalSrsInfo.SmallImage = Global.My.Resources.imgMdiRibbon.UtGdalSrsInfo
        resources.ApplyResources(Me.mnuUtGdalSrsInfo, "mnuUtGdalSrsInfo")
        '
        'mnuUtGoogleEarth
        '
        Me.mnuUtGoogleEarth.DrawDropDownIconsBar = False
        Me.mnuUtGoogleEarth.Image = Global.My.Resources.imgMdiRibbon.UtGoogleEarth
        Me.mnuUtGoogleEarth.LargeImage = Global.My.Resources.imgMdiRibbon.UtGoogleEarth
        Me.mnuUtGoogleEarth.MaxSizeMode = System.Windows.Forms.RibbonElementSizeMode.Large
        Me.mnuUtGoogleEarth.MinimumSize = New System.Drawing.Size(50, 0)
        Me.mnuUtGoogleEarth.MinSizeMode = System.Windows.Forms.RibbonElementSizeMode.Compact
        Me.mnuUtGoogleEarth.Name = "mnuUtGoogleEarth"
        Me.mnuUtGoogleEarth.SmallImage = Global.My.Resources.imgMdiRibbon.UtGoogleEarth
        resources.ApplyResources(Me.mnuUtGoogleEarth, "mnuUtGoogleEarth")
        '
        'tabUtilitiesProcedures
        '
        Me.tabUtilitiesProcedures.ButtonMoreVisible = False
        Me.tabUtilitiesProcedures.Items.Add(Me.mnuUtConversions)
        Me.tabUtilitiesProcedures.Items.Add(Me.RibbonSeparator39)
        Me.tabUtilitiesProcedures.Items.Add(Me.mnuUtMapsCreateWkt)
        Me.tabUtilitiesProcedures.Items.Add(Me.mnuUtIdentifyCRS)
        Me.tabUtilitiesProcedures.Items.Add(Me.mnuUtCreateHillshade)
        Me.tabUtilitiesProcedures.Items.Add(Me.mnuUtGeotagPhotos)
        Me.tabUtilitiesProcedures.Items.Add(Me.mnuUtCreatePhotos)
        Me.tabUtilitiesProcedures.Items.Add(Me.mnuUtCreateToponyms)
        Me.tabUtilitiesProcedures.Items.Add(Me.RibbonSeparator41)
        Me.tabUtilitiesProcedures.Items.Add(Me.mnuUtAlmanac)
        Me.tabUtilitiesProcedures.Name = "tabUtilitiesProcedures"
        resources.ApplyResources(Me.tabUtilitiesProcedures, "tabUtilitiesProcedures")
        '
        'mnuUtConversions
        '
        Me.mnuUtConversions.DrawDropDownIconsBar = False
        Me.mnuUtConversions.DropDownItems.Add(Me.mnuUtBatchCoordConversions)
        Me.mnuUtConversions.DropDownItems.Add(Me.mnuUtCoordConversions)
        Me.mnuUtConversions.DropDownItems.Add(Me.mnuUtDistConversions)
        Me.mnuUtConversions.DropDownItems.Add(Me.mnuUtDistAzimuth)
        Me.mnuUtConversions.DropDownItems.Add(Me.mnuUtGpsBabel)
        Me.mnuUtConversions.DropDownItems.Add(Me.mnuUtXslt)
        Me.mnuUtConversions.DropDownItems.Add(Me.mnuUtOSGeo4WConsole)
        Me.mnuUtConversions.Image = Global.My.Resources.imgMdiRibbon.UtConversions
        Me.mnuUtConversions.LargeImage = Global.My.Resources.imgMdiRibbon.UtConversions
        Me.mnuUtConversions.MaxSizeMode = System.Windows.Forms.RibbonElementSizeMode.Large
        Me.mnuUtConversions.MinimumSize = New System.Drawing.Size(50, 0)
        Me.mnuUtConversions.MinSizeMode = System.Windows.Forms.RibbonElementSizeMode.Compact
        Me.mnuUtConversions.Name = "mnuUtConversions"
        Me.mnuUtConversions.SmallImage = Global.My.Resources.imgMdiRibbon.UtConversions
        Me.mnuUtConversions.Style = System.Windows.Forms.RibbonButtonStyle.DropDown
        resources.ApplyResources(Me.mnuUtConversions, "mnuUtConversions")
        '
        'mnuUtBatchCoordConversions
        '
        Me.mnuUtBatchCoordConversions.DropDownArrowDirection = System.Windows.Forms.RibbonArrowDirection.Left
        Me.mnuUtBatchCoordConversions.Image = Global.My.Resources.imgMdiRibbon.UtBatchCoordConv
        Me.mnuUtBatchCoordConversions.LargeImage = Global.My.Resources.imgMdiRibbon.UtBatchCoordConv
        Me.mnuUtBatchCoordConversions.Name = "mnuUtBatchCoordConversions"
        Me.mnuUtBatchCoordConversions.SmallImage = Global.My.Resources.imgMdiRibbon.UtBatchCoordConv
        resources.ApplyResources(Me.mnuUtBatchCoordConversions, "mnuUtBatchCoordConversions")
        '
        'mnuUtCoordConversions
        '
        Me.mnuUtCoordConversions.DropDownArrowDirection = System.Windows.Forms.RibbonArrowDirection.Left
        Me.mnuUtCoordConversions.Image = Global.My.Resources.imgMdiRibbon.UtCoordConv
        Me.mnuUtCoordConversions.LargeImage = Global.My.Resources.imgMdiRibbon.UtCoordConv
        Me.mnuUtCoordConversions.Name = "mnuUtCoordConversions"
        Me.mnuUtCoordConversions.SmallImage = Global.My.Resources.imgMdiRibbon.UtCoordConv
        resources.ApplyResources(Me.mnuUtCoordConversions, "mnuUtCoordConversions")
        '
        'mnuUtDistConversions
        '
        Me.mnuUtDistConversions.DropDownArrowDirection = System.Windows.Forms.RibbonArrowDirection.Left
        Me.mnuUtDistConversions.Image = Global.My.Resources.imgMdiRibbon.UtDistConv
        Me.mnuUtDistConversions.LargeImage = Global.My.Resources.imgMdiRibbon.UtDistConv
        Me.mnuUtDistConversions.Name = "mnuUtDistConversions"
        Me.mnuUtDistConversions.SmallImage = Global.My.Resources.imgMdiRibbon.UtDistConv
        resources.ApplyResources(Me.mnuUtDistConversions, "mnuUtDistConversions")
        '
        'mnuUtDistAzimuth
        '
        Me.mnuUtDistAzimuth.DropDownArrowDirection = System.Windows.Forms.RibbonArrowDirection.Left
        Me.mnuUtDistAzimuth.Image = Global.My.Resources.imgMdiRibbon.UtDistAzimuth
        Me.mnuUtDistAzimuth.LargeImage = Global.My.Resources.imgMdiRibbon.UtDistAzimuth
        Me.mnuUtDistAzimuth.Name = "mnuUtDistAzimuth"
        Me.mnuUtDistAzimuth.SmallImage = Global.My.Resources.imgMdiRibbon.UtDistAzimuth
        resources.ApplyResources(Me.mnuUtDistAzimuth, "mnuUtDistAzimuth")
        '
        'mnuUtGpsBabel
        '
        Me.mnuUtGpsBabel.DropDownArrowDirection = System.Windows.Forms.RibbonArrowDirection.Left
        Me.mnuUtGpsBabel.Image = Global.My.Resources.imgMdiRibbon.UtGpsBabel
        Me.mnuUtGpsBabel.LargeImage = Global.My.Resources.imgMdiRibbon.UtGpsBabel
        Me.mnuUtGpsBabel.Name = "mnuUtGpsBabel"
        Me.mnuUtGpsBabel.SmallImage = Global.My.Resources.imgMdiRibbon.UtGpsBabel
        resources.ApplyResources(Me.mnuUtGpsBabel, "mnuUtGpsBabel")
        '
        'mnuUtXslt
        '
        Me.mnuUtXslt.DropDownArrowDirection = System.Windows.Forms.RibbonArrowDirection.Left
        Me.mnuUtXslt.Image = Global.My.Resources.imgMdiRibbon.UtXslt
        Me.mnuUtXslt.LargeImage = Global.My.Resources.imgMdiRibbon.UtXslt
        Me.mnuUtXslt.Name = "mnuUtXslt"
        Me.mnuUtXslt.SmallImage = Global.My.Resources.imgMdiRibbon.UtXslt
        resources.ApplyResources(Me.mnuUtXslt, "mnuUtXslt")
        '
        'mnuUtOSGeo4WConsole
        '
        Me.mnuUtOSGeo4WConsole.DropDownArrowDirection = System.Windows.Forms.RibbonArrowDirection.Left
        Me.mnuUtOSGeo4WConsole.Image = Global.My.Resources.imgMdiRibbon.UtOSGeo4WConsole
        Me.mnuUtOSGeo4WConsole.LargeImage = Global.My.Resources.imgMdiRibbon.UtOSGeo4WConsole
        Me.mnuUtOSGeo4WConsole.Name = "mnuUtOSGeo4WConsole"
        Me.mnuUtOSGeo4WConsole.SmallImage = Global.My.Resources.imgMdiRibbon.UtOSGeo4WConsole
        resources.ApplyResources(Me.mnuUtOSGeo4WConsole, "mnuUtOSGeo4WConsole")
        '
        'RibbonSeparator39
        '
        Me.RibbonSeparator39.Name = "RibbonSeparator39"
        '
        'mnuUtMapsCreateWkt
        '
        Me.mnuUtMapsCreateWkt.Image = Global.My.Resources.imgMdiRibbon.UtMapCreateWkt
        Me.mnuUtMapsCreateWkt.LargeImage = Global.My.Resources.imgMdiRibbon.UtMapCreateWkt
        Me.mnuUtMapsCreateWkt.MaxSizeMode = System.Windows.Forms.RibbonElementSizeMode.Medium
        Me.mnuUtMapsCreateWkt.MinSizeMode = System.Windows.Forms.RibbonElementSizeMode.Compact
        Me.mnuUtMapsCreateWkt.Name = "mnuUtMapsCreateWkt"
        Me.mnuUtMapsCreateWkt.SmallImage = Global.My.Resources.imgMdiRibbon.UtMapCreateWkt
        resources.ApplyResources(Me.mnuUtMapsCreateWkt, "mnuUtMapsCreateWkt")
        '
        'mnuUtIdentifyCRS
        '
        Me.mnuUtIdentifyCRS.Image = Global.My.Resources.imgMdiRibbon.UtIdentifyCRS
        Me.mnuUtIdentifyCRS.LargeImage = Global.My.Resources.imgMdiRibbon.UtIdentifyCRS
        Me.mnuUtIdentifyCRS.MaxSizeMode = System.Windows.Forms.RibbonElementSizeMode.Medium
        Me.mnuUtIdentifyCRS.MinSizeMode = System.Windows.Forms.RibbonElementSizeMode.Compact
        Me.mnuUtIdentifyCRS.Name = "mnuUtIdentifyCRS"
        Me.mnuUtIdentifyCRS.SmallImage = Global.My.Resources.imgMdiRibbon.UtIdentifyCRS
        resources.ApplyResources(Me.mnuUtIdentifyCRS, "mnuUtIdentifyCRS")
        '
        'mnuUtCreateHillshade
        '
        Me.mnuUtCreateHillshade.Image = Global.My.Resources.imgMdiRibbon.UtHillshade
        Me.mnuUtCreateHillshade.LargeImage = Global.My.Resources.imgMdiRibbon.UtHillshade
        Me.mnuUtCreateHillshade.MaxSizeMode = System.Windows.Forms.RibbonElementSizeMode.Medium
        Me.mnuUtCreateHillshade.MinSizeMode = System.Windows.Forms.RibbonElementSizeMode.Compact
        Me.mnuUtCreateHillshade.Name = "mnuUtCreateHillshade"
        Me.mnuUtCreateHillshade.SmallImage = Global.My.Resources.imgMdiRibbon.UtHillshade
        resources.ApplyResources(Me.mnuUtCreateHillshade, "mnuUtCreateHillshade")
        '
        'mnuUtGeotagPhotos
        '
        Me.mnuUtGeotagPhotos.Image = Global.My.Resources.imgMdiRibbon.UtGeotagPho
        Me.mnuUtGeotagPhotos.LargeImage = Global.My.Resources.imgMdiRibbon.UtGeotagPho
        Me.mnuUtGeotagPhotos.MaxSizeMode = System.Windows.Forms.RibbonElementSizeMode.Medium
        Me.mnuUtGeotagPhotos.MinSizeMode = System.Windows.Forms.RibbonElementSizeMode.Compact
        Me.mnuUtGeotagPhotos.Name = "mnuUtGeotagPhotos"
        Me.mnuUtGeotagPhotos.SmallImage = Global.My.Resources.imgMdiRibbon.UtGeotagPho
        resources.ApplyResources(Me.mnuUtGeotagPhotos, "mnuUtGeotagPhotos")
        '
        'mnuUtCreatePhotos
        '
        Me.mnuUtCreatePhotos.Image = Global.My.Resources.imgMdiRibbon.UtCreatePho
        Me.mnuUtCreatePhotos.LargeImage = Global.My.Resources.imgMdiRibbon.UtCreatePho
        Me.mnuUtCreatePhotos.MaxSizeMode = System.Windows.Forms.RibbonElementSizeMode.Medium
        Me.mnuUtCreatePhotos.MinSizeMode = System.Windows.Forms.RibbonElementSizeMode.Compact
        Me.mnuUtCreatePhotos.Name = "mnuUtCreatePhotos"
        Me.mnuUtCreatePhotos.SmallImage = Global.My.Resources.imgMdiRibbon.UtCreatePho
        resources.ApplyResources(Me.mnuUtCreatePhotos, "mnuUtCreatePhotos")
        '
        'mnuUtCreateToponyms
        '
        Me.mnuUtCreateToponyms.Image = Global.My.Resources.imgMdiRibbon.UtCreateTop
        Me.mnuUtCreateToponyms.LargeImage = Global.My.Resources.imgMdiRibbon.UtCreateTop
        Me.mnuUtCreateToponyms.MaxSizeMode = System.Windows.Forms.RibbonElementSizeMode.Medium
        Me.mnuUtCreateToponyms.MinSizeMode = System.Windows.Forms.RibbonElementSizeMode.Compact
        Me.mnuUtCreateToponyms.Name = "mnuUtCreateToponyms"
    End Sub

End Class
