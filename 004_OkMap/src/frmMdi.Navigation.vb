Imports WinForm
Imports Cartography
Imports Cartography.FunctionsCoord
Imports WeifenLuo.WinFormsUI.Docking
Imports Functions = Cartography.Functions

''' <summary>
''' The Navigation and GPS commands of the ribbon that nothing handled, and the joins of the live
''' data: GPSComm's events fill gNavigation, and each position goes to the recorded track, the
''' navigation windows, the maps and the instances it is sent to; what Listener and ListenerApi
''' receive goes to the remote devices list and the maps. GPSComm, Listener, ListenerApi and the
''' talkers report from their own threads, so the handlers hand the work to the window's thread.
''' </summary>
Partial Friend Class frmMdi

#Region "Declarations"

    ' The recorded track: the last point kept and the positions seen since (tracklog modes).
    Private mTrkLogLastTime As Date = Date.MinValue
    Private mTrkLogLastCoord As GeoCoordRad
    Private mTrkLogLastAlt As Double = Double.MinValue
    Private mTrkLogCount As Integer = 0
    Private mTrkLogLastPoint As XsdGpx.wptType
    ' The last position NavigationPositionChanged took, and the time of its fix.
    Private mPositionHandled As GeoCoordRad
    Private mPositionHandledTime As Date
    ' The fix time of the last altitude (a GGA without one counts). A position whose fix's first
    ' sentence brought no altitude (RMC before GGA) is kept, to be sent with the altitude a later
    ' sentence brings (if none, the previous one), unless no altitude came yet and a kept one's didn't.
    Private mAltitudeTime As Date
    Private mPositionToSend As FunctionsServer.RemoteDataType
    Private mAltitudeAfterPosition As Boolean = True
    ' The sends of positions, each after the one before, so that they arrive in the order of their fixes.
    Private mTalkerSends As Task = Task.CompletedTask
    Private mWebSends As Task = Task.CompletedTask

    ' Proximity waypoint mode: the waypoints whose proximity circle holds the position.
    Private mWptProxInside As New HashSet(Of XsdGpx.wptType)

#End Region

#Region "Menu Nav: sources"

    Private Sub mnuNavGpsActive_Click(sender As Object, e As EventArgs) Handles mnuNavGpsActive.Click
        StartStopNavigation(mnuNavGpsActive, GPSComm.ActiveType.ActiveGPS)
    End Sub

    Private Sub mnuNavNmeaActive_Click(sender As Object, e As EventArgs) Handles mnuNavNmeaActive.Click
        StartStopNavigation(mnuNavNmeaActive, GPSComm.ActiveType.ActiveRS232)
    End Sub

    Private Sub mnuNavSimulatorFile_Click(sender As Object, e As EventArgs) Handles mnuNavSimulatorFile.Click
        StartStopNavigation(mnuNavSimulatorFile, GPSComm.ActiveType.ActiveSimFile)
    End Sub

    ''' <summary>
    ''' The location sensor, NMEA receiver and NMEA file items are check buttons: checking one
    ''' starts its source, unchecking stops it. GPSComm runs one source at a time and refuses a
    ''' second with a message; the item is then unchecked again.
    ''' </summary>
    Private Sub StartStopNavigation(ByVal lMenu As RibbonButton, ByVal lActive As GPSComm.ActiveType)
        Try
            If lMenu.Checked Then
                Dim lFile As String = ""
                If lActive = GPSComm.ActiveType.ActiveSimFile Then
                    Using lDlg As New OpenFileDialog
                        lDlg.Filter = "NMEA (*.nmea;*.nma;*.log;*.txt)|*.nmea;*.nma;*.log;*.txt|*.*|*.*"
                        If lDlg.ShowDialog(Me) <> DialogResult.OK Then
                            lMenu.Checked = False
                            Exit Sub
                        End If
                        lFile = lDlg.FileName
                    End Using
                End If
                Dim lNavigation As App.NavigationType = gNavigation
                Try
                    ResetNavigation(lActive)
                    Select Case lActive
                        Case GPSComm.ActiveType.ActiveGPS
                            mGPSComm.StartReceiveGPS(System.Device.Location.GeoPositionAccuracy.High, 0)
                        Case GPSComm.ActiveType.ActiveRS232
                            With gPreferences.nmea
                                mGPSComm.StartReceiveNMEA(.serialPort, .transferBaud, 8,
                                                          CType([Enum].Parse(GetType(IO.Ports.Parity), .parity.ToString, True), IO.Ports.Parity),
                                                          CType([Enum].Parse(GetType(IO.Ports.StopBits), .stopBits.ToString, True), IO.Ports.StopBits),
                                                          4096, 4096, 100, .debugFile)
                            End With
                        Case GPSComm.ActiveType.ActiveSimFile
                            mGPSComm.StartReceiveNMEASimulationFile(lFile, gNmeDatum, gPreferences.navigation.timeSimFileNmea, gPreferences.nmea.debugFile)
                    End Select
                Catch ex As Exception
                    gNavigation = lNavigation
                    lMenu.Checked = False
                    Cursor = Cursors.Default
                    MessageBox.Show(ex.Message, Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
                    Exit Sub
                End Try
                mNewTrackSegment = True
            Else
                mGPSComm.StopReceive()
                StopNavigationSource()
            End If
        Catch ex As Exception
            FatalError(New ErrorMessage(ex))
            End
        Finally
            SetMenuMdi(True)
        End Try
    End Sub

    ''' <summary>Clears the live data after a source stopped, as the simulator's stop does.</summary>
    Private Sub StopNavigationSource()
        ResetNavigation(GPSComm.ActiveType.NoActive)
        mTrkActiveLog = Nothing
        mOldNavigation = Nothing
        mNewTrackSegment = False
        mOldTickRefresh = 0
        RefreshNavigationData()
    End Sub

    ''' <summary>
    ''' Opens the simulator window and joins its events to the gFrmNavSimulator_* handlers; a
    ''' window already shown is brought to the front.
    ''' </summary>
    Private Sub mnuNavSimulator_Click(sender As Object, e As EventArgs) Handles mnuNavSimulator.Click
        Try
            If Not IsNothing(gFrmNavSimulator) AndAlso gFrmNavSimulator.Visible Then
                gFrmNavSimulator.Focus()
                Exit Sub
            End If
            gFrmNavSimulator = New frmNavSimulator
            AddHandler gFrmNavSimulator.SimStart, AddressOf gFrmNavSimulator_SimStart
            AddHandler gFrmNavSimulator.SimStop, AddressOf gFrmNavSimulator_SimStop
            AddHandler gFrmNavSimulator.CourseChanged, AddressOf gFrmNavSimulator_CourseChanged
            AddHandler gFrmNavSimulator.SpeedChanged, AddressOf gFrmNavSimulator_SpeedChanged
            FunctionsFrm.VisualizzaForm(gFrmNavSimulator, DockPanel1, DockState.Float, Me, True)
        Catch ex As Exception
            FatalError(New ErrorMessage(ex))
            End
        End Try
    End Sub

    ''' <summary>
    ''' A check button: while checked each position goes to the "ACTIVE LOG" track; checking it
    ''' again starts a new segment.
    ''' </summary>
    Private Sub mnuNavRecordGpsTrack_Click(sender As Object, e As EventArgs) Handles mnuNavRecordGpsTrack.Click
        Try
            If mnuNavRecordGpsTrack.Checked Then mNewTrackSegment = True
        Catch ex As Exception
            FatalError(New ErrorMessage(ex))
            End
        Finally
            SetMenuMdi(True)
        End Try
    End Sub

#End Region

#Region "Menu Nav: windows"

    Private Sub mnuNavNavigationData_Click(sender As Object, e As EventArgs) Handles mnuNavNavigationData.Click
        ShowNavigationWindow(Of frmNavNavigationData)(DockState.DockLeft)
    End Sub

    Private Sub mnuNavNavigateTo_Click(sender As Object, e As EventArgs) Handles mnuNavNavigateTo.Click
        ShowNavigationWindow(Of frmNavNavigateTo)(DockState.DockLeft)
    End Sub

    Private Sub mnuNavCompass_Click(sender As Object, e As EventArgs) Handles mnuNavCompass.Click
        ShowNavigationWindow(Of frmNavCompass)(DockState.Float)
    End Sub

    Private Sub mnuNavSatellites_Click(sender As Object, e As EventArgs) Handles mnuNavSatellites.Click
        ShowNavigationWindow(Of frmNavSatellites)(DockState.DockLeft)
    End Sub

    Private Sub mnuNavSatellitesMap_Click(sender As Object, e As EventArgs) Handles mnuNavSatellitesMap.Click
        ShowNavigationWindow(Of frmNavSatellitesMap)(DockState.Float)
    End Sub

    ''' <summary>One window of each kind: a shown one is brought to the front.</summary>
    Private Sub ShowNavigationWindow(Of T As {DockContent, New})(ByVal lDockState As DockState)
        Try
            For Each lContent As IDockContent In DockPanel1.Contents
                If TypeOf lContent Is T AndAlso CType(lContent, T).Visible Then
                    CType(lContent, T).Activate()
                    Exit Sub
                End If
            Next
            FunctionsFrm.VisualizzaForm(New T, DockPanel1, lDockState, Me, True)
        Catch ex As Exception
            FatalError(New ErrorMessage(ex))
            End
        End Try
    End Sub

    ''' <summary>
    ''' Shows the live data again in the navigation windows and the maps' navigation layer (and
    ''' the GPS data layer while the track is recorded); the menus follow a change of source or
    ''' GPS status.
    ''' </summary>
    Friend Sub RefreshNavigationData()
        Try
            For Each lContent As IDockContent In DockPanel1.Contents
                If TypeOf lContent Is frmNavNavigationData Then CType(lContent, frmNavNavigationData).RefreshData()
                If TypeOf lContent Is frmNavNavigateTo Then CType(lContent, frmNavNavigateTo).RefreshData()
                If TypeOf lContent Is frmNavCompass Then CType(lContent, frmNavCompass).RefreshData()
                If TypeOf lContent Is frmNavSatellites Then CType(lContent, frmNavSatellites).RefreshData()
                If TypeOf lContent Is frmNavSatellitesMap Then CType(lContent, frmNavSatellitesMap).RefreshData()
            Next
            If IsNothing(mOldNavigation) OrElse mOldNavigation.active <> gNavigation.active OrElse mOldNavigation.gpsStatus <> gNavigation.gpsStatus Then
                mOldNavigation = New App.NavigationType With {.active = gNavigation.active, .gpsStatus = gNavigation.gpsStatus}
                SetMenuMdi(True)
            End If
            DrawMapForms(False, False, False, False, mnuNavRecordGpsTrack.Checked, False, True, Nothing)
        Catch ex As Exception
            FatalError(New ErrorMessage(ex))
            End
        End Try
    End Sub

#End Region

#Region "GPSComm events"

    Private Sub mGPSComm_DateTimeChanged(DateTime As Date) Handles mGPSComm.DateTimeChanged
        ' The RMC after the first GGA (no date) of a fix brings its date: the point recorded from the GGA takes it.
        Dim lOld As Date = gNavigation.dateTime
        If DateTime.TimeOfDay = lOld.TimeOfDay AndAlso DateTime <> lOld Then
            OnWindowThread(Sub()
                               If IsNothing(mTrkLogLastPoint) OrElse mTrkLogLastTime <> lOld Then Exit Sub
                               mTrkLogLastPoint.time = DateTime
                               mTrkLogLastTime = DateTime
                           End Sub)
        End If
        gNavigation.dateTime = DateTime
    End Sub

    ''' <summary>
    ''' The only event that starts the work on the window's thread: the position is the last
    ''' piece a source sends for a fix.
    ''' </summary>
    Private Sub mGPSComm_PositionReceived(Latitude As Double, Longitude As Double, HorizontalAccuracy As Double) Handles mGPSComm.PositionReceived
        gNavigation.coordinatePrev = gNavigation.coordinate
        gNavigation.coordinate = New GeoCoordRad(Longitude, Latitude, 0)
        gNavigation.horizontalAccuracy = HorizontalAccuracy
        OnWindowThread(AddressOf NavigationPositionChanged)
    End Sub

    Private Sub mGPSComm_AltitudeReceived(AltSea As Double, AltEllipsoid As Double, VerticalAccuracy As Double) Handles mGPSComm.AltitudeReceived
        If AltSea <> Double.MinValue Then gNavigation.altSea = AltSea : gNavigation.altEllipsoid = AltEllipsoid
        mAltitudeTime = gNavigation.dateTime
        gNavigation.verticalAccuracy = VerticalAccuracy
    End Sub

    ''' <summary>Speed is kept in km/h; the location sensor reports metres a second.</summary>
    Private Sub mGPSComm_SpeedReceived(Speed As Double) Handles mGPSComm.SpeedReceived
        gNavigation.speed = If(gNavigation.active = GPSComm.ActiveType.ActiveGPS, Speed * 3.6, Speed)
    End Sub

    Private Sub mGPSComm_CourseReceived(Course As Double) Handles mGPSComm.CourseReceived
        gNavigation.course = Course
    End Sub

    Private Sub mGPSComm_HeadingTReceived(HeadingT As Double) Handles mGPSComm.HeadingTReceived
        gNavigation.headingT = HeadingT
    End Sub

    Private Sub mGPSComm_HeadingMReceived(HeadingM As Double) Handles mGPSComm.HeadingMReceived
        gNavigation.headingM = HeadingM
    End Sub

    Private Sub mGPSComm_MagneticVariationReceived(MagneticVariation As Double) Handles mGPSComm.MagneticVariationReceived
        gNavigation.magneticVariation = MagneticVariation
    End Sub

    ''' <summary>The satellites in view; those of the last fix (GSA) keep their used flag.</summary>
    Private Sub mGPSComm_SatelliteReceived(NumChannels As Integer, PseudoRandomCode() As Integer, Azimuth() As Integer, Elevation() As Integer, SignalToNoiseRatio() As Integer) Handles mGPSComm.SatelliteReceived
        Dim lSatellites(NumChannels - 1) As App.SatelliteType
        For i As Integer = 0 To NumChannels - 1
            lSatellites(i).num = PseudoRandomCode(i)
            lSatellites(i).azimuth = Azimuth(i)
            lSatellites(i).elevation = Elevation(i)
            lSatellites(i).signalToNoiseRatio = SignalToNoiseRatio(i)
            If Not IsNothing(gNavigation.satellites) Then
                lSatellites(i).used = gNavigation.satellites.Any(Function(s) s.used AndAlso s.num = PseudoRandomCode(i))
            End If
        Next
        gNavigation.satellites = lSatellites
        gNavigation.numChannels = NumChannels
    End Sub

    Private Sub mGPSComm_SatellitesUsedReceived(SatellitesUsed() As Integer) Handles mGPSComm.SatellitesUsedReceived
        Dim lSatellites As App.SatelliteType() = gNavigation.satellites
        If IsNothing(lSatellites) Then Exit Sub
        For i As Integer = 0 To lSatellites.Length - 1
            lSatellites(i).used = SatellitesUsed.Contains(lSatellites(i).num)
        Next
    End Sub

    Private Sub mGPSComm_HDOPReceived(Value As Double) Handles mGPSComm.HDOPReceived
        gNavigation.hDop = Value
    End Sub

    Private Sub mGPSComm_VDOPReceived(Value As Double) Handles mGPSComm.VDOPReceived
        gNavigation.vDop = Value
    End Sub

    Private Sub mGPSComm_PDOPReceived(Value As Double) Handles mGPSComm.PDOPReceived
        gNavigation.pDop = Value
    End Sub

    Private Sub mGPSComm_PositioningSystemModeNone() Handles mGPSComm.PositioningSystemModeNone
        gNavigation.positioningSystemMode = App.PositioningSystemModeType.none
    End Sub

    Private Sub mGPSComm_PositioningSystemModeAutonomous() Handles mGPSComm.PositioningSystemModeAutonomous
        gNavigation.positioningSystemMode = App.PositioningSystemModeType.autonomousPSM
    End Sub

    Private Sub mGPSComm_PositioningSystemModeDifferential() Handles mGPSComm.PositioningSystemModeDifferential
        gNavigation.positioningSystemMode = App.PositioningSystemModeType.differentialPSM
    End Sub

    Private Sub mGPSComm_GPSCommFailed(ex As Exception) Handles mGPSComm.GPSCommFailed
        gNavigation.gpsStatus = App.GPSStatusType.gpsCommFailed
        OnWindowThread(AddressOf RefreshNavigationData)
    End Sub

    Private Sub mGPSComm_Initializing() Handles mGPSComm.Initializing
        gNavigation.gpsStatus = App.GPSStatusType.initializing
        OnWindowThread(AddressOf RefreshNavigationData)
    End Sub

    Private Sub mGPSComm_FixObtained() Handles mGPSComm.FixObtained
        If gNavigation.gpsStatus = App.GPSStatusType.FixObtained Then Exit Sub
        gNavigation.gpsStatus = App.GPSStatusType.FixObtained
        OnWindowThread(AddressOf RefreshNavigationData)
    End Sub

    Private Sub mGPSComm_NoFix() Handles mGPSComm.NoFix
        If gNavigation.gpsStatus = App.GPSStatusType.noFix Then Exit Sub
        gNavigation.gpsStatus = App.GPSStatusType.noFix
        OnWindowThread(AddressOf RefreshNavigationData)
    End Sub

    Private Sub mGPSComm_Disabled() Handles mGPSComm.Disabled
        gNavigation.gpsStatus = App.GPSStatusType.disabled
        OnWindowThread(AddressOf RefreshNavigationData)
    End Sub

    ''' <summary>The replayed file ended (or its replay was stopped): its item is unchecked.</summary>
    Private Sub mGPSComm_NmeaCommSimFileStopped() Handles mGPSComm.NmeaCommSimFileStopped
        OnWindowThread(Sub()
                           mnuNavSimulatorFile.Checked = False
                           If gNavigation.active = GPSComm.ActiveType.ActiveSimFile Then StopNavigationSource()
                           SetMenuMdi(True)
                       End Sub)
    End Sub

    ''' <summary>Runs lAction on the window's thread, later; nothing once the window is gone.</summary>
    Private Sub OnWindowThread(ByVal lAction As MethodInvoker)
        Try
            If IsDisposed OrElse Not IsHandleCreated Then Exit Sub
            If InvokeRequired Then BeginInvoke(lAction) Else lAction()
        Catch ex As ObjectDisposedException
        Catch ex As InvalidOperationException
        End Try
    End Sub

    ''' <summary>
    ''' A new position: it is recorded, then, at most once every timeRefreshForm milliseconds, sent
    ''' and shown.
    ''' </summary>
    Private Sub NavigationPositionChanged()
        Try
            If gNavigation.active = GPSComm.ActiveType.NoActive OrElse IsNothing(gNavigation.coordinate) Then Exit Sub
            ' Positions that came faster than the window took them are handled once, at the last.
            If gNavigation.coordinate Is mPositionHandled Then Exit Sub
            ' The GGA and RMC of one fix carry the same time: the second is no new position, but the
            ' point recorded from the first takes its altitude (a GGA after the RMC brings it), shown then.
            If gNavigation.dateTime <> Date.MinValue AndAlso gNavigation.dateTime.TimeOfDay = mPositionHandledTime.TimeOfDay Then
                If Not IsNothing(mTrkLogLastPoint) AndAlso mTrkLogLastTime.TimeOfDay = mPositionHandledTime.TimeOfDay AndAlso gNavigation.altSea <> Double.MinValue Then mTrkLogLastPoint.ele = gNavigation.altSea : mTrkLogLastAlt = gNavigation.altSea
                If Not IsNothing(mPositionToSend) AndAlso mAltitudeTime = gNavigation.dateTime Then
                    mPositionToSend.AltSea = gNavigation.altSea
                    SendPosition(mPositionToSend)
                    mPositionToSend = Nothing
                    RefreshNavigationData()
                End If
                Exit Sub
            End If
            ' A position kept whose altitude did not come: if no altitude came yet, the source sends none after it.
            If Not IsNothing(mPositionToSend) Then
                SendPosition(mPositionToSend)
                mPositionToSend = Nothing
                mAltitudeAfterPosition = False
            End If
            mPositionHandled = gNavigation.coordinate
            mPositionHandledTime = gNavigation.dateTime
            If mnuNavRecordGpsTrack.Checked Then RecordTrackPoint()
            CheckProximityWaypoints()
            CheckAnchorAlarm()
            If mnuNavSwitchMapsOnNav.Checked Then SwitchMapOnNavigation()
            Dim lTick As Long = Environment.TickCount
            If mOldTickRefresh <> 0 AndAlso lTick - mOldTickRefresh < gPreferences.navigation.timeRefreshForm Then Exit Sub
            mOldTickRefresh = lTick
            If mAltitudeTime <> gNavigation.dateTime AndAlso (mAltitudeAfterPosition OrElse mAltitudeTime <> Date.MinValue) Then mPositionToSend = PositionRecord() Else SendPosition(PositionRecord())
            RefreshNavigationData()
        Catch ex As Exception
            FatalError(New ErrorMessage(ex))
            End
        End Try
    End Sub

#End Region

#Region "Recorded track"

    ''' <summary>
    ''' Adds the position, in the GPS data datum, to the "ACTIVE LOG" track, made in the current
    ''' GPS data (a new one if none is loaded) when there is none. After a start the point opens a
    ''' new segment. Which positions are kept follows the tracklog mode: 2 every tracklogTime
    ''' seconds, 3 every tracklogDistance metres, otherwise (auto) one position out of
    ''' tracklogFreq; in every mode a change of altitude of deltaAltitude metres keeps the point.
    ''' </summary>
    Private Sub RecordTrackPoint()
        Dim lNow As Date = If(gNavigation.dateTime <> Date.MinValue, gNavigation.dateTime, Date.UtcNow)
        If Not mNewTrackSegment AndAlso Not IsNothing(mTrkActiveLog) Then
            mTrkLogCount += 1
            Dim lKeep As Boolean
            With gPreferences.navigation
                Select Case .tracklogMode
                    Case 2 : lKeep = (lNow - mTrkLogLastTime).TotalSeconds >= .tracklogTime
                    Case 3 : lKeep = Functions.OrthodromicDistance(mTrkLogLastCoord, gNavigation.coordinate, gNmeDatum) >= .tracklogDistance
                    Case Else : lKeep = mTrkLogCount >= Math.Max(1, .tracklogFreq)
                End Select
                If gNavigation.altSea <> Double.MinValue AndAlso mTrkLogLastAlt <> Double.MinValue AndAlso
                    Math.Abs(gNavigation.altSea - mTrkLogLastAlt) >= .deltaAltitude Then lKeep = True
            End With
            If Not lKeep Then Exit Sub
        End If

        If IsNothing(mTrkActiveLog) Then
            For I As Integer = 0 To gGpxs.gpxFileCollection.Count - 1
                For J As Integer = 0 To gGpxs.gpxFileCollection(I).gpxs.trkCollection.Count - 1
                    If gGpxs.gpxFileCollection(I).gpxs.trkCollection(J).name = "ACTIVE LOG" Then mTrkActiveLog = gGpxs.gpxFileCollection(I).gpxs.trkCollection(J)
                Next
            Next
        End If
        Dim lMade As Boolean = IsNothing(mTrkActiveLog)
        If lMade Then
            If IsNothing(gGpxs.gpxFileCollection) OrElse gGpxs.gpxFileCollection.Count = 0 Then
                gGpxs.gpxFileCollection.Add()
                gGpxs.gpxFileCollection.Item(0).gpxs = New XsdGpx.gpx
                gGpxs.gpxFileCollection.Item(0).fileNameGpx = ""
                gGpxs.gpxFileCollection.Item(0).flModGpx = True
                gGpxs.currentGpx = 0
            End If
            mTrkActiveLog = New XsdGpx.trkType
            mTrkActiveLog.name = "ACTIVE LOG"
            gGpxs.gpxFileCollection.Item(gGpxs.currentGpx).gpxs.trkCollection.Add(mTrkActiveLog)
            mNewTrackSegment = True
        End If
        If mNewTrackSegment OrElse mTrkActiveLog.trksegCollection.Count = 0 Then
            mTrkActiveLog.trksegCollection.Add(New XsdGpx.trksegType)
            mNewTrackSegment = False
        End If

        Dim lCoord As GeoCoordRad = Functions.ConvDatum(gNavigation.coordinate, gNmeDatum, gGpxDatum)
        Dim lPoint As New XsdGpx.wptType
        lPoint.lat = Functions.RadToDeg(lCoord.Latitude)
        lPoint.lon = Functions.RadToDeg(lCoord.Longitude)
        lPoint.time = lNow
        If gNavigation.altSea <> Double.MinValue Then lPoint.ele = gNavigation.altSea
        mTrkActiveLog.trksegCollection(mTrkActiveLog.trksegCollection.Count - 1).trkptCollection.Add(lPoint)
        mTrkLogLastTime = lNow
        mTrkLogLastPoint = lPoint
        mTrkLogLastCoord = gNavigation.coordinate
        mTrkLogLastAlt = gNavigation.altSea
        mTrkLogCount = 0

        ' The GPS data holding the track is marked changed and its bounds follow the track.
        For I As Integer = 0 To gGpxs.gpxFileCollection.Count - 1
            If gGpxs.gpxFileCollection(I).gpxs.trkCollection.Contains(mTrkActiveLog) Then
                Cartography.FunctionsGpx.SetGpxBounds(gGpxs.gpxFileCollection(I).gpxs)
                gGpxs.gpxFileCollection(I).flModGpx = True
            End If
        Next
        If lMade Then StatusBarGpx() : SetMenuMdi(True) : RefreshFileManager()
    End Sub

#End Region

#Region "Proximity and anchor alarms, map switching"

    ''' <summary>
    ''' While Proximity waypoint is checked, the sound of the preferences (wptProximityApproach)
    ''' plays when the position enters the proximity circle of a waypoint of the loaded GPS data:
    ''' the waypoint's own circle, else the waypoints' circle of the preferences (its width is
    ''' the diameter, as the map draws it).
    ''' </summary>
    Private Sub CheckProximityWaypoints()
        If Not mnuNavProximityWaypoint.Checked OrElse IsNothing(gGpxs.gpxFileCollection) Then
            mWptProxInside.Clear()
            Exit Sub
        End If
        Dim lPos As GeoCoordRad = Functions.ConvDatum(gNavigation.coordinate, gNmeDatum, gGpxDatum)
        Dim lEntered As Boolean = False
        For I As Integer = 0 To gGpxs.gpxFileCollection.Count - 1
            For Each lWpt As XsdGpx.wptType In gGpxs.gpxFileCollection(I).gpxs.wptCollection
                Dim lWidth As Double = gPreferences.waypoint.proxCircle.widthMeters
                If Not IsNothing(lWpt.extensions) AndAlso Not IsNothing(lWpt.extensions.wptoptions) AndAlso lWpt.extensions.wptoptions.proxCircle.widthMeters > 0 Then
                    lWidth = lWpt.extensions.wptoptions.proxCircle.widthMeters
                End If
                Dim lDistance As Double = Functions.OrthodromicDistance(lPos, New GeoCoordRad(Functions.DegToRad(lWpt.lon), Functions.DegToRad(lWpt.lat), 0), gGpxDatum)
                If lDistance <= lWidth / 2 Then
                    If mWptProxInside.Add(lWpt) Then lEntered = True
                Else
                    mWptProxInside.Remove(lWpt)
                End If
            Next
        Next
        If lEntered Then
            If IsNothing(mSoundWptProx) OrElse mSoundWptProx.SoundLocation <> gPreferences.sounds.wptProximityApproach Then mSoundWptProx = New Media.SoundPlayer(gPreferences.sounds.wptProximityApproach)
            mSoundWptProx.Stop()
            mSoundWptProx.Load()
            mSoundWptProx.Play()
        End If
    End Sub

    ''' <summary>
    ''' Anchor alarm of the Navigate to window: while its sound is on, the alarm of the preferences
    ''' (anchorAlarm) plays at each position farther from the anchor than the anchor distance
    ''' (short distance unit).
    ''' </summary>
    Private Sub CheckAnchorAlarm()
        With gNavigationObj
            If IsNothing(.navAnchor) OrElse Not .navAnchorSoundOn Then Exit Sub
            If Functions.OrthodromicDistance(gNavigation.coordinate, .navAnchor, gNmeDatum) <= gPreferences.navigation.anchorDistance * gShortDistanceScale Then Exit Sub
        End With
        If IsNothing(mSoundAnchorAlarm) OrElse mSoundAnchorAlarm.SoundLocation <> gPreferences.sounds.anchorAlarm Then mSoundAnchorAlarm = New Media.SoundPlayer(gPreferences.sounds.anchorAlarm)
        mSoundAnchorAlarm.Stop()
        mSoundAnchorAlarm.Load()
        mSoundAnchorAlarm.Play()
    End Sub

    ''' <summary>
    ''' While Switch maps on navigation is checked, a position outside the bounds of the active
    ''' map brings to the front the first other open map that holds it.
    ''' </summary>
    Private Sub SwitchMapOnNavigation()
        If Not IsNothing(gFrmMap) AndAlso MapHoldsPosition(gFrmMap) Then Exit Sub
        For Each lContent As IDockContent In DockPanel1.Contents
            If TypeOf lContent Is frmMap AndAlso Not lContent Is gFrmMap AndAlso MapHoldsPosition(CType(lContent, frmMap)) Then
                CType(lContent, frmMap).Activate()
                Exit Sub
            End If
        Next
    End Sub

    Private Function MapHoldsPosition(ByVal lMap As frmMap) As Boolean
        If IsNothing(lMap.mMap) OrElse IsNothing(lMap.mMap.metadata) OrElse IsNothing(lMap.mMap.metadata.bounds) Then Return False
        Dim lPos As GeoCoordRad = Functions.ConvDatum(gNavigation.coordinate, gNmeDatum, lMap.mMapDatum)
        With lMap.mMap.metadata.bounds
            Return Functions.RadToDeg(lPos.Longitude) >= .minlon AndAlso Functions.RadToDeg(lPos.Longitude) <= .maxlon AndAlso
                   Functions.RadToDeg(lPos.Latitude) >= .minlat AndAlso Functions.RadToDeg(lPos.Latitude) <= .maxlat
        End With
    End Function

#End Region

#Region "Position sent to other instances"

    ''' <summary>
    ''' The position as a "T" record (FunctionsServer.RemoteDataType). The first position after a
    ''' start opens a new segment at the receiver.
    ''' </summary>
    Private Function PositionRecord() As FunctionsServer.RemoteDataType
        Dim lRec As New FunctionsServer.RemoteDataType
        lRec.GeoCoordRad = gNavigation.coordinate
        lRec.Time = If(gNavigation.dateTime <> Date.MinValue, gNavigation.dateTime, Date.UtcNow)
        lRec.AltSea = gNavigation.altSea
        lRec.Speed = gNavigation.speed
        lRec.Course = gNavigation.course
        lRec.HeadingT = gNavigation.headingT
        lRec.HeadingM = gNavigation.headingM
        lRec.NewSegment = IsNothing(gNavigation.coordinatePrev)
        Return lRec
    End Function

    ''' <summary>
    ''' Sends the position record to the OkMap of the talker preferences (TCP) and to each web
    ''' recipient, as the two Send position boxes say.
    ''' </summary>
    Private Sub SendPosition(ByVal lRec As FunctionsServer.RemoteDataType)
        If Not (mnuNavSendPositionOkMap.Checked Or mnuNavSendPositionWeb.Checked) Then Exit Sub
        If mnuNavSendPositionOkMap.Checked Then
            With gPreferences.talker
                lRec.Id = .id
                lRec.TrackWidth = .line.width
                lRec.TrackColor = Functions.RgbToColor(.line.color).ToArgb
                Dim lLine As String = lRec.ToLine & vbCrLf
                Dim lEncoding As System.Text.Encoding = FunctionsServer.GetEncodingTalker()
                Dim lHost As String = .host
                Dim lPort As Integer = .port
                mTalkerSends = mTalkerSends.ContinueWith(Sub(t) mTalker.Send(lLine, lEncoding, lHost, lPort, 5000))
            End With
        End If

        If mnuNavSendPositionWeb.Checked Then
            With gPreferences.webserver
                lRec.Id = .idSenderTx
                lRec.TrackWidth = .line.width
                lRec.TrackColor = Functions.RgbToColor(.line.color).ToArgb
                Dim lBody As String = FunctionsServer.GetWebRemoteData(.idSenderTx, lRec.ToLine)
                For Each lIdRecipient As String In .idRecipientTxCollection
                    mWebSends = mWebSends.ContinueWith(Function(t) mTalkerApi.PostData(.host.TrimEnd("/"c) & "/api/OkMap/PostRecipient/" & Uri.EscapeDataString(lIdRecipient), lBody, .user, .password,
                                                                                       gPreferences.proxy.host, gPreferences.proxy.port, gPreferences.proxy.userName, gPreferences.proxy.password, 10000)).Unwrap()
                Next
            End With
        End If
    End Sub

    ''' <summary>
    ''' A sent record goes to the talker's debug file; a failure unchecks the box (so it is told
    ''' once) and is shown.
    ''' </summary>
    Private Sub mTalker_Notifications(notify As Talker.Notification, data As Object) Handles mTalker.Notifications
        Select Case notify
            Case Talker.Notification.Sended
                Dim lText As String = CStr(data)
                OnWindowThread(Sub()
                                   FunctionsServer.AppendDebugFile(gPreferences.talker.debugFile, lText)
                                   SetStatusLabel(stsLblSendOkMapStatus, Format(Now, "T"), True)
                               End Sub)
            Case Talker.Notification.ErrorNotify
                Dim lText As String = CStr(data)
                OnWindowThread(Sub()
                                   SetStatusLabel(stsLblSendOkMapStatus, lText, False)
                                   If mnuNavSendPositionOkMap.Checked Then
                                       mnuNavSendPositionOkMap.Checked = False
                                       MessageBox.Show(lText, Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
                                   End If
                               End Sub)
        End Select
    End Sub

    Private Sub mTalkerApi_Notifications(notify As TalkerApi.Notification, dataTx As String, dataRx As String) Handles mTalkerApi.Notifications
        OnWindowThread(Sub()
                           If notify = TalkerApi.Notification.Sended Then
                               FunctionsServer.AppendDebugFile(gPreferences.webserver.debugFileTx, FunctionsServer.ReadWebRemoteData("[" & dataTx & "]"))
                               SetStatusLabel(stsLblSendWebStatus, Format(Now, "T"), True)
                           Else
                               SetStatusLabel(stsLblSendWebStatus, dataRx, False)
                               If mnuNavSendPositionWeb.Checked Then
                                   mnuNavSendPositionWeb.Checked = False
                                   MessageBox.Show(dataRx, Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
                               End If
                           End If
                       End Sub)
    End Sub

    Private Sub SetStatusLabel(ByVal lLabel As ToolStripStatusLabel, ByVal lText As String, ByVal lPositive As Boolean)
        lLabel.Text = lText
        lLabel.ForeColor = If(lPositive, FunctionsTheme.GetPositiveColor(gPreferences.general.theme), FunctionsTheme.GetNegativeColor(gPreferences.general.theme))
    End Sub

#End Region

#Region "Positions received from other instances"

    Private Sub mListener_Notifications(notify As Listener.Notification, data As Object) Handles mListener.Notifications
        Dim lText As String = If(IsNothing(data), "", CStr(data))
        OnWindowThread(Sub()
                           Select Case notify
                               Case Listener.Notification.Listening
                                   SetStatusLabel(stsLblReceiveOkMapStatus, ":" & gPreferences.listener.port, True)
                               Case Listener.Notification.NotListening
                                   SetStatusLabel(stsLblReceiveOkMapStatus, My.Resources.Messages.NotListening, False)
                                   mnuNavReceiveOkMap.Checked = False
                                   SetMenuMdi(True)
                               Case Listener.Notification.ErrorNotify
                                   SetStatusLabel(stsLblReceiveOkMapStatus, lText, False)
                               Case Listener.Notification.Received
                                   FunctionsServer.AppendDebugFile(gPreferences.listener.debugFile, lText)
                                   ReceivedRemoteData(lText, gPreferences.talker.centerMaps, gPreferences.talker.centerMapsWpt, gPreferences.talker.alertWpt)
                           End Select
                       End Sub)
    End Sub

    Private Sub mListenerApi_Notifications(notify As ListenerApi.Notification, dataRx As String) Handles mListenerApi.Notifications
        OnWindowThread(Sub()
                           Select Case notify
                               Case ListenerApi.Notification.Listening
                                   SetStatusLabel(stsLblReceiveWebStatus, gPreferences.webserver.host, True)
                               Case ListenerApi.Notification.NotListening
                                   SetStatusLabel(stsLblReceiveWebStatus, My.Resources.Messages.NotListening, False)
                                   mnuNavReceiveWeb.Checked = False
                                   SetMenuMdi(True)
                               Case ListenerApi.Notification.ErrorNotify
                                   SetStatusLabel(stsLblReceiveWebStatus, dataRx, False)
                               Case ListenerApi.Notification.Received
                                   Dim lText As String = FunctionsServer.ReadWebRemoteData(dataRx)
                                   If lText = "" Then Exit Sub
                                   FunctionsServer.AppendDebugFile(gPreferences.webserver.debugFileRx, lText)
                                   ReceivedRemoteData(lText, gPreferences.webserver.centerMaps, gPreferences.webserver.centerMapsWpt, gPreferences.webserver.alertWpt)
                           End Select
                       End Sub)
    End Sub

    ''' <summary>
    ''' The records received go to the remote devices list; the maps are centred on the last
    ''' position (or waypoint) received when the preferences ask for it, and a waypoint received
    ''' is told when they ask for that.
    ''' </summary>
    Private Sub ReceivedRemoteData(ByVal lText As String, ByVal lCenterMaps As Boolean, ByVal lCenterMapsWpt As Boolean, ByVal lAlertWpt As Boolean)
        Try
            Dim lRecords As List(Of FunctionsServer.RemoteDataType) = FunctionsServer.ReceiveRemoteData(lText)
            If lRecords.Count = 0 Then Exit Sub
            RefreshRemoteDevices()
            Dim lCenter As GeoCoordRad = Nothing
            Dim lWaypoints As New List(Of String)
            For Each lRec As FunctionsServer.RemoteDataType In lRecords
                If lRec.RecordType = "T" AndAlso lCenterMaps Then lCenter = lRec.GeoCoordRad
                If lRec.RecordType = "W" Then
                    If lCenterMapsWpt Then lCenter = lRec.GeoCoordRad
                    lWaypoints.Add(lRec.Id & ": " & lRec.Name)
                End If
            Next
            If Not IsNothing(lCenter) Then
                gGeoCoordFind = lCenter
                DrawMapForms(True, True, True, True, True, True, True, gGeoCoordFind)
            End If
            If lAlertWpt AndAlso lWaypoints.Count > 0 Then MessageBox.Show(String.Join(vbCrLf, lWaypoints), Text, MessageBoxButtons.OK, MessageBoxIcon.Information)
        Catch ex As Exception
            FatalError(New ErrorMessage(ex))
            End
        End Try
    End Sub

#End Region

#Region "Menu GPS: send, receive, turn off"

    Private Sub mnuGpsSend_Click(sender As Object, e As EventArgs) Handles mnuGpsSend.Click
        Try
            FunctionsFrm.VisualizzaForm(New frmGpsSend, DockPanel1, DockState.Float, Me, True)
        Catch ex As Exception
            FatalError(New ErrorMessage(ex))
            End
        End Try
    End Sub

    ''' <summary>
    ''' Reads the waypoints, routes and tracks the GPS of the preferences (maker, port) holds into
    ''' a new, unsaved GPS data file, through GPSBabel as the send does.
    ''' </summary>
    Private Sub mnuGpsReceive_Click(sender As Object, e As EventArgs) Handles mnuGpsReceive.Click
        Try
            Dim lGps As XsdGpss.gpsType = CheckGpsDevice("download")
            If IsNothing(lGps) Then Exit Sub
            Dim lTmpDir As String = Application.UserAppDataPath & "\temp\"
            Dim lFile As String = lTmpDir & "receiveGps.gpx"
            If IO.File.Exists(lFile) Then IO.File.Delete(lFile)
            Dim lArgs As String = If(lGps.waypoints, "-w ", "") & If(lGps.routes, "-r ", "") & If(lGps.tracks, "-t ", "") &
                                  "-i " & lGps.command & " -f " & gPreferences.gpsSerial.serialPort.ToLower & ": -o gpx,gpxver=1.1 -F """ & lFile & """"
            If Not RunGpsBabel(lArgs) Then Exit Sub

            gGpxs.gpxFileCollection.Add()
            Dim lIndex As Integer = gGpxs.gpxFileCollection.Count - 1
            gGpxs.gpxFileCollection.Item(lIndex).gpxs = FunctionsXml.LoadGpx(lFile)
            gGpxs.gpxFileCollection.Item(lIndex).fileNameGpx = ""
            gGpxs.gpxFileCollection.Item(lIndex).flModGpx = True
            gGpxs.currentGpx = lIndex
            Cartography.FunctionsGpx.SetGpxBounds(gGpxs.gpxFileCollection.Item(lIndex).gpxs)
            FunctionsGpx.UndoRedoMemoAction()

            StatusBarGpx()
            SetMenuMdi(True)
            DrawMapForms(False, False, False, False, True, False, False, Nothing)
            RefreshFileManager()
            MessageBox.Show(My.Resources.Messages.TrasfOk, "GpsBabel info", MessageBoxButtons.OK, MessageBoxIcon.Information)
        Catch ex As Exception
            FatalError(New ErrorMessage(ex))
            End
        Finally
            Cursor = Cursors.Default
        End Try
    End Sub

    ''' <summary>Turns the GPS off through GPSBabel (its power_off option), where the GPS can.</summary>
    Private Sub mnuGpsTurnOff_Click(sender As Object, e As EventArgs) Handles mnuGpsTurnOff.Click
        Try
            Dim lGps As XsdGpss.gpsType = CheckGpsDevice("")
            If IsNothing(lGps) Then Exit Sub
            If RunGpsBabel("-i " & lGps.command & ",power_off -f " & gPreferences.gpsSerial.serialPort.ToLower & ":") Then
                MessageBox.Show(My.Resources.Messages.TrasfOk, "GpsBabel info", MessageBoxButtons.OK, MessageBoxIcon.Information)
            End If
        Catch ex As Exception
            FatalError(New ErrorMessage(ex))
            End
        Finally
            Cursor = Cursors.Default
        End Try
    End Sub

    ''' <summary>
    ''' The GPS of the preferences, or Nothing (told to the user) when no maker or port is set or
    ''' the GPS does not transfer in lDirection ("download", or "" for any).
    ''' </summary>
    Private Function CheckGpsDevice(ByVal lDirection As String) As XsdGpss.gpsType
        If gPreferences.gpsSerial.maker = "" Then
            MessageBox.Show(My.Resources.Messages.MakerNotSpec, Text, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Return Nothing
        End If
        Dim lGps As XsdGpss.gpsType = FunctionsXml.GetGps(gGpss, gPreferences.gpsSerial.maker)
        If lDirection <> "" AndAlso Not (lGps.direction = lDirection Or lGps.direction = "both") Then
            MessageBox.Show(My.Resources.Messages.GpsDirectionNotAllowed, Text, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Return Nothing
        End If
        If gPreferences.gpsSerial.serialPort = "" Then
            MessageBox.Show(My.Resources.Messages.PortNotSpec, Text, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Return Nothing
        End If
        Return lGps
    End Function

    ''' <summary>Runs GPSBabel with lArgs (FunctionsGpx.RunGpsBabel); a failure is shown and gives False.</summary>
    Private Function RunGpsBabel(ByVal lArgs As String) As Boolean
        Cursor = Cursors.WaitCursor
        Dim lError As String = FunctionsGpx.RunGpsBabel(lArgs)
        If IsNothing(lError) Then Return True
        Cursor = Cursors.Default
        MessageBox.Show(lError, "GpsBabel info", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        Return False
    End Function

#End Region

End Class
