Imports System.IO
Imports System.Net
Imports System.Net.Sockets
Imports System.Threading
Imports System.Collections.Concurrent
Imports Cartography
Imports Xunit

' Navigation: NMEA sentences replayed from a file, and positions shared through the web server
' (stubs/PositionServer).
Public Class NavigationTests

    ''' <summary>
    ''' Builds radians from degrees plus decimal minutes, with the sign of deg applied to the whole
    ''' sum. For example, Rad(-45, 0.2) is -(45 + 0.2/60) = -45.00333°, which is how "4500.2000,S"
    ''' should come out. A southern or western value must be passed as a negative deg.
    ''' </summary>
    Private Shared Function Rad(deg As Double, Optional min As Double = 0) As Double
        Return Functions.DegToRad(If(deg < 0, -1, 1) * (Math.Abs(deg) + min / 60))
    End Function

    Private Shared Function Near(a As Double, b As Double) As Boolean
        ' The absolute tolerance of 1e-7 rad is about 0.64 m on a 6378137 m radius, so the parsed
        ' coordinates must match to well under a metre.
        Return Math.Abs(a - b) < 0.0000001
    End Function

    ''' <summary>
    ''' Polls every 20 ms until cond holds or ms have elapsed. It then tests cond once more, so a
    ''' condition that became true during the last sleep still counts. The result is meant to go
    ''' straight into Assert.True.
    ''' </summary>
    Private Shared Function WaitFor(cond As Func(Of Boolean), ms As Integer) As Boolean
        Dim sw As Stopwatch = Stopwatch.StartNew()
        While Not cond() AndAlso sw.ElapsedMilliseconds < ms
            Thread.Sleep(20)
        End While
        Return cond()
    End Function

    <Fact>
    Public Sub NmeaFileReplayParsesSentencesInOrder()
        Dim file As String = Path.GetTempFileName()
        ' Covers a second RMC at south/west for sign handling, an HDG with west variation, and a
        ' GSV message split over two sentences (4 + 1 = 5 satellites) that must be merged.
        IO.File.WriteAllLines(file, {
            "$GPGGA,123519.00,4807.0380,N,01131.0000,E,1,08,0.9,545.4,M,46.9,M,,*69",
            "$GPRMC,123520.00,A,4807.0500,N,01131.0200,E,022.4,084.4,230394,003.1,W,A*2F",
            "$HCHDG,329.9,0.0,E,8.8,W*51",
            "$GPGSV,2,1,05,01,40,083,46,02,17,308,41,12,07,344,39,14,22,228,45*78",
            "$GPGSV,2,2,05,20,55,120,38*46",
            "$GPRMC,123521.00,A,4500.2000,S,00900.0000,W,000.0,000.0,230394,,,A*52"})
        ' The queues keep arrival order, which the indexed asserts rely on, and they accept items
        ' from whatever thread raises the events.
        Dim positions As New ConcurrentQueue(Of Double())
        Dim speeds As New ConcurrentQueue(Of Double), courses As New ConcurrentQueue(Of Double)
        ' Starting at NaN makes the 545.4 assert fail if AltitudeReceived is never raised.
        Dim altSea As Double = Double.NaN
        Dim variations As New ConcurrentQueue(Of Double)
        Dim sats As Integer() = Nothing, elev As Integer() = Nothing, azim As Integer() = Nothing, snr As Integer() = Nothing
        Dim stopped As New ManualResetEventSlim(False)
        Dim comm As New GPSComm
        AddHandler comm.PositionReceived, Sub(lat, lon, acc) positions.Enqueue({lat, lon})
        AddHandler comm.SpeedReceived, Sub(v) speeds.Enqueue(v)
        AddHandler comm.CourseReceived, Sub(c) courses.Enqueue(c)
        AddHandler comm.AltitudeReceived, Sub(a, e, acc) altSea = a
        AddHandler comm.MagneticVariationReceived, Sub(v) variations.Enqueue(v)
        AddHandler comm.SatelliteReceived, Sub(n, prn, az, el, sn)
                                                                                  ' n is the number of used entries, so Take(n) trims
                                                                                  ' the arrays. Each call overwrites the four arrays,
                                                                                  ' so the asserts see the last report, which must
                                                                                  ' already hold the satellites of both GSV parts.
                                                                                  sats = prn.Take(n).ToArray : azim = az.Take(n).ToArray : elev = el.Take(n).ToArray : snr = sn.Take(n).ToArray
                                                                              End Sub
        ' The end of the file is signalled through this event, so the test waits on it instead of
        ' guessing a duration.
        AddHandler comm.NmeaCommSimFileStopped, Sub() stopped.Set()
        Try
            ' A short interval of 10 lets the six sentences finish well inside the 5 s wait.
            comm.StartReceiveNMEASimulationFile(file, Nothing, 10)
            Assert.True(stopped.Wait(5000), "the replay did not end")
            Dim got As Double()() = positions.ToArray
            ' GGA, RMC, RMC: three positions. HDG and GSV carry none.
            Assert.Equal(3, got.Length)
            ' NMEA ddmm.mmmm: 4807.0380 is 48° 7.038', and 01131.0000 is 11° 31'.
            Assert.True(Near(got(0)(0), Rad(48, 7.038)) AndAlso Near(got(0)(1), Rad(11, 31.0)))
            Assert.True(Near(got(1)(0), Rad(48, 7.05)) AndAlso Near(got(1)(1), Rad(11, 31.02)))
            Assert.True(Near(got(2)(0), Rad(-45, 0.2)) AndAlso Near(got(2)(1), Rad(-9)))
            ' RMC speed is in knots: 22.4 kn × 1.852 = 41.4848 km/h. First is the first RMC,
            ' because the second one reports 0.
            Assert.Equal(22.4 * 1.852, speeds.First, 6)
            Assert.Equal(84.4, courses.First, 6)
            ' The GGA altitude above sea level (545.4 M) is expected, not the 46.9 geoid
            ' separation that follows it.
            Assert.Equal(545.4, altSea, 6)
            ' RMC and HDG both give the variation in degrees, west negative
            Assert.Equal({-3.1, -8.8}, variations.ToArray)
            ' Satellite order follows the sentences: 01, 02, 12, 14 from part 1, then 20 from part
            ' 2.
            Assert.Equal({1, 2, 12, 14, 20}, sats)
            Assert.Equal({40, 17, 7, 22, 55}, elev)
            Assert.Equal({83, 308, 344, 228, 120}, azim)
            Assert.Equal({46, 41, 39, 45, 38}, snr)
            ' Once the file is exhausted, Active is back to NoActive.
            Assert.Equal(GPSComm.ActiveType.NoActive, comm.Active)
        Finally
            ' StopReceive also runs on a failed assert, so no replay keeps reading a file that is
            ' about to be deleted.
            comm.StopReceive()
            IO.File.Delete(file)
        End Try
    End Sub

    <Fact>
    Public Sub NmeaFileReplayReadsFractionsOfSecondsAsDecimals()
        Dim file As String = Path.GetTempFileName()
        ' No checksums here. The time fields carry 2 and 4 decimal places of a second.
        IO.File.WriteAllLines(file, {
            "$GPRMC,123519.50,A,4807.0500,N,01131.0200,E,022.4,084.4,230324,003.1,W,A",
            "$GPGGA,123520.1234,4807.0380,N,01131.0000,E,1,08,0.9,545.4,M,46.9,M,,"})
        Dim times As New ConcurrentQueue(Of Date)
        Dim stopped As New ManualResetEventSlim(False)
        Dim comm As New GPSComm
        AddHandler comm.DateTimeChanged, Sub(t) times.Enqueue(t)
        AddHandler comm.NmeaCommSimFileStopped, Sub() stopped.Set()
        Try
            comm.StartReceiveNMEASimulationFile(file, Nothing, 10)
            Assert.True(stopped.Wait(5000), "the replay did not end")
            ' 123519.50 becomes 12:35:19.500. For 123520.1234, 0.1234 s is 123.4 ms, and Date
            ' equality compares ticks, so the expected 123 ms means the fraction is reduced to
            ' whole milliseconds. The GGA has no date but takes 23 March 2024 from the preceding
            ' RMC (230324).
            Assert.Equal({New Date(2024, 3, 23, 12, 35, 19, 500), New Date(2024, 3, 23, 12, 35, 20, 123)}, times.ToArray)
        Finally
            comm.StopReceive()
            IO.File.Delete(file)
        End Try
    End Sub

    ''' <summary>WGS 84 in metres, with the metre as the only conversion unit the simulator looks up.</summary>
    Private Shared Function Wgs84InMetres() As XsdDatums.datumType
        ' The unit table is a shared global, replaced here, so every test using this helper resets
        ' it. 9001 is the EPSG code for the metre.
        Dim metre As New XsdConversionUnits.conversionUnitType With {.idUnit = 9001, .type = "length", .scale = 1}
        Cartography.App.gConversionUnits = New XsdConversionUnits.conversionUnits
        Cartography.App.gConversionUnits.conversionUnitCollection.Add(metre)
        ' WGS 84 flattening. rMinor = 6378137 × (1 − f) ≈ 6356752.314 m.
        Dim f As Double = 1 / 298.257223563
        Return New XsdDatums.datumType With {.idDatum = 6326, .idUnit = 9001, .rMajor = 6378137, .rMinor = 6378137 * (1 - f), .invFlattening = 298.257223563, .flattening = f}
    End Function

    <Fact>
    Public Sub SimulatorMovesAlongItsCourseUntilStopped()
        Dim wgs84 As XsdDatums.datumType = Wgs84InMetres()
        Dim positions As New ConcurrentQueue(Of Double())
        Dim comm As New GPSComm
        AddHandler comm.PositionReceived, Sub(lat, lon, acc) positions.Enqueue({lat, lon})
        Try
            ' Due north at 360 km/h: a tenth of a metre a millisecond.
            comm.StartReceiveNMEASimulation(New FunctionsCoord.GeoCoordRad(Rad(9), Rad(45), 0), 0, 360, wgs84, 20)
            ' Four positions give at least three successive steps to compare.
            Assert.True(WaitFor(Function() positions.Count >= 4, 5000), "no simulated position")
            ' After stopping, 200 ms lets any event already under way land. A count unchanged 300
            ' ms later proves the feed ended.
            comm.StopReceive()
            Thread.Sleep(200)
            Dim got As Double()() = positions.ToArray
            Thread.Sleep(300)
            Assert.Equal(got.Length, positions.Count)
            For i As Integer = 1 To got.Length - 1
                ' At 360 km/h and 20 ms a step is about 2 m, about 3e-7 rad of latitude, which is
                ' still a strict increase.
                Assert.True(got(i)(0) > got(i - 1)(0), "latitude does not grow")
                ' Due north, so longitude must stay equal to 6 decimals.
                Assert.Equal(got(0)(1), got(i)(1), 6)
            Next
        Finally
            comm.StopReceive()
        End Try
    End Sub

    <Fact>
    Public Sub SimulatorStoppedAtOnceOrRestartedLeavesOneFeedRunning()
        Dim wgs84 As XsdDatums.datumType = Wgs84InMetres()
        ' Stopwatch timestamps let the gaps between successive positions be measured.
        Dim times As New ConcurrentQueue(Of Long)
        Dim comm As New GPSComm
        AddHandler comm.PositionReceived, Sub(lat, lon, acc) times.Enqueue(Stopwatch.GetTimestamp)
        Try
            ' stopped before its worker has begun: no feed is left running
            comm.StartReceiveNMEASimulation(New FunctionsCoord.GeoCoordRad(Rad(9), Rad(45), 0), 0, 36, wgs84, 50)
            comm.StopReceive()
            Thread.Sleep(200)
            Dim lCount As Integer = times.Count
            Thread.Sleep(300)
            ' No position arrived during the 300 ms after the grace period.
            Assert.Equal(lCount, times.Count)
            Assert.Equal(GPSComm.ActiveType.NoActive, comm.Active)
            ' stopped and started again within one interval: the first feed ends, so sentences keep the interval
            comm.StartReceiveNMEASimulation(New FunctionsCoord.GeoCoordRad(Rad(9), Rad(45), 0), 0, 36, wgs84, 200)
            ' Waiting for a new position makes sure the first feed is running before it is
            ' stopped.
            Assert.True(WaitFor(Function() times.Count > lCount, 5000), "no simulated position")
            comm.StopReceive()
            ' Restarted at once, well inside the 200 interval of the feed just stopped.
            comm.StartReceiveNMEASimulation(New FunctionsCoord.GeoCoordRad(Rad(9), Rad(45), 0), 0, 36, wgs84, 200)
            Thread.Sleep(400)
            ' The handler lambda captures the variable, not the queue, so from now on events go
            ' into the fresh queue, and those from the restart moment are dropped.
            times = New ConcurrentQueue(Of Long)
            ' About six positions at a 200 interval; three are required.
            Thread.Sleep(1200)
            Dim got As Long() = times.ToArray
            Assert.True(got.Length >= 3, "no simulated position")
            For i As Integer = 1 To got.Length - 1
                ' Ticks × 1000 / Frequency gives milliseconds. Two feeds would interleave and
                ' leave gaps well under 200. The 150 limit leaves room for timer jitter.
                Assert.True((got(i) - got(i - 1)) * 1000 / Stopwatch.Frequency >= 150, "two feeds run")
            Next
        Finally
            comm.StopReceive()
        End Try
    End Sub

    <Fact>
    Public Sub PositionPostedByTalkerApiReachesListenerApi()
        ' Port 0 makes the system choose a free port. The listener is stopped so the server can
        ' bind it.
        Dim l As New TcpListener(IPAddress.Loopback, 0)
        l.Start()
        Dim host As String = "http://127.0.0.1:" & CType(l.LocalEndpoint, IPEndPoint).Port & "/"
        l.Stop()
        Dim server As New PositionServer.Server
        server.Start(host)
        Dim listener As New ListenerApi
        Try
            ' -1 marks "no notification yet" until the handler overwrites it.
            Dim sent As TalkerApi.Notification = -1
            Dim talker As New TalkerApi
            AddHandler talker.Notifications, Sub(n, tx, rx) sent = n
            ' Posts one JSON object for recipient B, with basic credentials.
            talker.PostData(host & "api/OkMap/PostRecipient/B", "{""data"":""T;A;1""}", "user", "pwd")
            Assert.True(WaitFor(Function() sent <> -1, 5000), "no answer to the post")
            Assert.Equal(TalkerApi.Notification.Sended, sent)

            Dim received As String = Nothing
            AddHandler listener.Notifications, Sub(n, rx)
                                                                                      ' Only the first Received text is kept, so later
                                                                                      ' notifications cannot change what is asserted.
                                                                                      If n = ListenerApi.Notification.Received AndAlso received Is Nothing Then received = rx
                                                                                  End Sub
            listener.StartListening(host & "api/OkMap/GetRecipient/B", "user", "pwd", 100)
            Assert.True(WaitFor(Function() received IsNot Nothing, 5000), "nothing received")
            ' The listener receives the posted objects as a JSON array.
            Assert.Equal("[{""data"":""T;A;1""}]", received)
        Finally
            listener.StopListening()
            server.Stop()
        End Try
    End Sub

    <Fact>
    Public Sub SimulatedRunIsRecordedAsTheActiveLogTrack()
        Dim lDefs As String = DataFolder()
        ' These globals are read by frmMdi and the simulator, so they are set before the form is
        ' created.
        Cartography.App.gConversionUnits = FunctionsXml.LoadConversionUnits(Path.Combine(lDefs, "ConversionUnits.xml"))
        Cartography.App.gDatums = FunctionsXml.LoadDatums(Path.Combine(lDefs, "Datums.xml"))
        App.gPreferences = New XsdPreferences.preferences
        App.SetDefaultValuePreferences()
        App.gStdDatum = Cartography.FunctionsXml.GetDatumById(Cartography.App.gDatums, 6326)
        App.gGpxDatum = App.gStdDatum
        App.gNmeDatum = App.gStdDatum
        App.gDistanceScale = 1000
        App.gGpss = FunctionsXml.LoadGpss(Path.Combine(lDefs, "Gpss.xml"))
        App.gGpxs = New AppPub.gpxFiles
        ' A short simulator time keeps the four recorded points inside the 5 s wait.
        App.gPreferences.navigation.timeSimNmea = 20
        Using lMdi As New frmMdi
            ' Reading Handle creates the window handle without showing the form.
            Dim lHandle As IntPtr = lMdi.Handle
            Dim lMdiType As Type = GetType(frmMdi)
            ' The handlers and setup methods are private, so they are reached by reflection.
            Dim lFlags As Reflection.BindingFlags = Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic
            ' The main window as the start leaves it: its quick access buttons, which the menus update.
            lMdiType.GetMethod("DefineRibbonQuickMenu", lFlags).Invoke(lMdi, Nothing)
            ' With track recording on, each position is appended to the active log track.
            lMdi.mnuNavRecordGpsTrack.Checked = True
            ' The simulator window as the user fills it: start point, due north at 360 km/h.
            App.gFrmNavSimulator = New frmNavSimulator
            App.gFrmNavSimulator.cntCoordinate.LongitudeRad = Rad(9)
            App.gFrmNavSimulator.cntCoordinate.LatitudeRad = Rad(45)
            App.gFrmNavSimulator.txtCourse.Text = "0"
            App.gFrmNavSimulator.txtSpeed.Text = "360"
            ' Calls the handler that the simulator window's start event runs. The sender is not
            ' used here.
            lMdiType.GetMethod("gFrmNavSimulator_SimStart", lFlags).Invoke(lMdi, {Nothing, EventArgs.Empty})
            ' Counts points in the first segment of every track named "ACTIVE LOG" in the first
            ' GPX file, and gives 0 while no file exists.
            Dim lPoints As Func(Of Integer) = Function() If(App.gGpxs.gpxFileCollection.Count = 0, 0,
                App.gGpxs.gpxFileCollection(0).gpxs.trkCollection.Cast(Of XsdGpx.trkType).Where(Function(t) t.name = "ACTIVE LOG").Sum(Function(t) t.trksegCollection(0).trkptCollection.Count))
            Try
                Assert.True(WaitFor(Function()
                                                            ' DoEvents lets the form process its queued messages
                                                            ' while the test thread waits.
                                                            Windows.Forms.Application.DoEvents()
                                                            Return lPoints() >= 4
                                                        End Function, 5000), "no point recorded")
            Finally
                ' Stopping in Finally halts the simulator even after a timeout.
                lMdiType.GetMethod("gFrmNavSimulator_SimStop", lFlags).Invoke(lMdi, {Nothing, EventArgs.Empty})
            End Try
            Dim lTrk As XsdGpx.trkType = App.gGpxs.gpxFileCollection(0).gpxs.trkCollection(0)
            Assert.Equal("ACTIVE LOG", lTrk.name)
            Assert.Equal(1, lTrk.trksegCollection.Count)
            ' The status bar counts the track as soon as it is made.
            Assert.Equal(Global.My.Resources.Messages.TooltipTrk & " 1", lMdi.stsLblNumTracks.Text)
            Dim lPts As XsdGpx.wptType() = lTrk.trksegCollection(0).trkptCollection.Cast(Of XsdGpx.wptType).ToArray
            ' Three decimals (about 111 m of latitude) allow the first point to sit a step away
            ' from the start.
            Assert.Equal(45.0, CDbl(lPts(0).lat), 3)
            For i As Integer = 1 To lPts.Length - 1
                Assert.True(lPts(i).lat > lPts(i - 1).lat, "latitude does not grow")
                Assert.Equal(9.0, CDbl(lPts(i).lon), 6)
            Next
        End Using
    End Sub

    <Fact>
    Public Sub ReplayedNmeaFileIsRecordedOnePointAFix()
        TestData.LoadDefs()
        App.gGpxDatum = App.gStdDatum
        App.gNmeDatum = App.gStdDatum
        App.gGpss = FunctionsXml.LoadGpss(Path.Combine(DataFolder(), "Gpss.xml"))
        App.gGpxs = New AppPub.gpxFiles
        ' Three fixes as receivers send them: GGA (no date) first, then RMC; the second RMC first.
        Dim lFile As String = Path.GetTempFileName()
        ' Seconds 19, 20 and 21. The altitude is s & "0.0", so 190.0, 200.0 and 210.0. The date
        ' 240507 is 24 May 2007. For s = 20 the pair is reversed, so RMC comes before GGA.
        IO.File.WriteAllLines(lFile, Enumerable.Range(19, 3).SelectMany(Function(s)
                                                                            Dim lFix As String() = {"$GPGGA,1235" & s & ".00,4807.0380,N,01131.0000,E,1,08,0.9," & s & "0.0,M,46.9,M,,*00",
                                                                                "$GPRMC,1235" & s & ".00,A,4807.0380,N,01131.0000,E,000.0,000.0,240507,,,A*00"}
                                                                            Return If(s = 20, lFix.Reverse(), lFix)
                                                                        End Function))
        Using lMdi As New frmMdi
            Dim lHandle As IntPtr = lMdi.Handle
            Dim lFlags As Reflection.BindingFlags = Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic
            GetType(frmMdi).GetMethod("DefineRibbonQuickMenu", lFlags).Invoke(lMdi, Nothing)
            lMdi.mnuNavRecordGpsTrack.Checked = True
            ' What the NMEA file item does with the chosen file.
            GetType(frmMdi).GetMethod("ResetNavigation", lFlags).Invoke(lMdi, {GPSComm.ActiveType.ActiveSimFile})
            lMdi.mGPSComm.StartReceiveNMEASimulationFile(lFile, App.gNmeDatum, 250)
            Assert.True(WaitFor(Function()
                                                        Windows.Forms.Application.DoEvents()
                                                        ' The replay is over once the navigation state
                                                        ' returns to NoActive.
                                                        Return App.gNavigation.active = GPSComm.ActiveType.NoActive
                                                    End Function, 5000), "the replay did not end")
        End Using
        IO.File.Delete(lFile)
        Dim lPts As XsdGpx.wptType() = App.gGpxs.gpxFileCollection(0).gpxs.trkCollection(0).trksegCollection(0).trkptCollection.Cast(Of XsdGpx.wptType).ToArray
        ' One point per fix, whatever the sentence order, each dated from its RMC.
        Assert.Equal({#5/24/2007 12:35:19#, #5/24/2007 12:35:20#, #5/24/2007 12:35:21#}, lPts.Select(Function(p) p.time))
        ' Each point has the altitude of its own fix.
        Assert.Equal({190D, 200D, 210D}, lPts.Select(Function(p) p.ele))
    End Sub

    <Theory>
    <InlineData("178 264 460 570", "178 264 460 570", False)>
    <InlineData("150 193 242 297 358  498 577 662 753", "150 193 242 297 358 358 498 577 662 753", False)>
    <InlineData("150 193 242 297 358  498 577 662 753", "150 193 242 297 358 358 498 577 662 753", True)>
    <InlineData("150 193 242 297 358 * 498 577 662 753", "150 193 242 297 358 358 498 577 662 753", False)>
    <InlineData("- - - -", "   ", False)>
    Public Sub ReplayedNmeaFileSharesEachFixWithItsOwnAltitude(lAlts As String, lExpected As String, lGll As Boolean)
        TestData.LoadDefs()
        App.gNmeDatum = App.gStdDatum
        App.gPreferences.navigation.timeRefreshForm = 0
        App.gGpss = FunctionsXml.LoadGpss(Path.Combine(DataFolder(), "Gpss.xml"))
        Dim l As New TcpListener(IPAddress.Loopback, 0)
        l.Start()
        ' Each shared position reaches this local listener as its own TCP connection.
        App.gPreferences.talker.host = "127.0.0.1"
        App.gPreferences.talker.port = CType(l.LocalEndpoint, IPEndPoint).Port
        ' Fixes as a receiver sends them with RMC before GGA (a GLL between or not); a GGA may have an empty altitude
        ' or be cut after its HDOP (*) or be left out (-: no altitude is sent).
        Dim lFile As String = Path.GetTempFileName()
        ' Token i gives second 1i, so a line holds at most ten fixes. An empty token (double
        ' space) puts an empty altitude into the GGA. "*" puts that character into the altitude
        ' field. Empty strings become blank lines in the file.
        IO.File.WriteAllLines(lFile, lAlts.Split(" "c).SelectMany(Function(a, i) {
            "$GPRMC,12351" & i & ".00,A,4807.0380,N,01131.0000,E,000.0,000.0,240507,,,A*00",
            If(lGll, "$GPGLL,4807.0380,N,01131.0000,E,12351" & i & ".00,A,A*00", ""),
            If(a = "-", "", "$GPGGA,12351" & i & ".00,4807.0380,N,01131.0000,E,1,08,0.9," & a & ",M,46.9,M,,*00")}))
        ' Second case: token 5 is empty, so the sixth expected entry is "12:35:15 358", the
        ' previous fix's altitude. For "- - - -", "   " splits into four empty altitudes.
        Dim lWant As String() = lExpected.Split(" "c).Select(Function(a, i) "12:35:1" & i & " " & a).ToArray()
        Dim lSent As New List(Of String)
        Try
            Using lMdi As New frmMdi
                Dim lHandle As IntPtr = lMdi.Handle
                Dim lFlags As Reflection.BindingFlags = Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic
                GetType(frmMdi).GetMethod("DefineRibbonQuickMenu", lFlags).Invoke(lMdi, Nothing)
                lMdi.mnuNavSendPositionOkMap.Checked = True
                ' With no altitude the first two fixes are sent at one step, and cross only at times: replayed five times.
                For lRun As Integer = 1 To If(lAlts.StartsWith("-"), 5, 1)
                    GetType(frmMdi).GetMethod("ResetNavigation", lFlags).Invoke(lMdi, {GPSComm.ActiveType.ActiveSimFile})
                    lMdi.mGPSComm.StartReceiveNMEASimulationFile(lFile, App.gNmeDatum, 100)
                    For Each w As String In lWant
                        Assert.True(WaitFor(Function()
                                                Windows.Forms.Application.DoEvents()
                                                Return l.Pending()
                                            End Function, 5000), "position not sent")
                        ' Each position arrives on its own connection as one line with fields
                        ' separated by ';'.
                        Using c As TcpClient = l.AcceptTcpClient(), r As New StreamReader(c.GetStream())
                            Dim lFields As String() = r.ReadLine().Split(";"c)
                            ' Characters 11 to 18 of field 4 are taken as the hh:mm:ss time, and
                            ' field 5 as the altitude.
                            lSent.Add(lFields(4).Substring(11, 8) & " " & lFields(5))
                        End Using
                    Next
                    Assert.True(WaitFor(Function()
                                            Windows.Forms.Application.DoEvents()
                                            Return App.gNavigation.active = GPSComm.ActiveType.NoActive
                                        End Function, 5000), "the replay did not end")
                    ' Order and content are both compared, so a fix sent twice or with a
                    ' neighbour's altitude fails.
                    Assert.Equal(lWant, lSent)
                    ' Cleared so the next run starts empty.
                    lSent.Clear()
                Next
            End Using
        Finally
            l.Stop()
            IO.File.Delete(lFile)
        End Try
    End Sub

    <Fact>
    Public Sub RemoteDevicesListIgnoresADoubleClickOnAHeaderWhileEmpty()
        ' the handler read the current row before its checks: with no device the program ended
        TestData.LoadDefs()
        ' No remote data, so the grid has no rows.
        FunctionsServer.gRemoteData = Nothing
        Using lFrm As New frmNavRemoteDevices
            lFrm.Show()
            ' the grid's CellDoubleClick for a column header (Mono's grid raises it for cells only)
            GetType(frmNavRemoteDevices).GetMethod("DataGridViewCellDoubleClick", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).Invoke(lFrm, {lFrm.grdNavRemoteDevices, New DataGridViewCellEventArgs(0, -1)})
            ' The grid is still empty and no exception was raised.
            Assert.Equal(0, lFrm.grdNavRemoteDevices.RowCount)
        End Using
    End Sub

    <Fact>
    Public Sub WaypointListSendsTheRowsWaypointToTheTalkerHost()
        TestData.LoadDefs()
        App.gGpxDatum = App.gStdDatum
        App.gNmeDatum = App.gStdDatum
        Dim l As New TcpListener(IPAddress.Loopback, 0)
        l.Start()
        App.gPreferences.talker.host = "127.0.0.1"
        App.gPreferences.talker.port = CType(l.LocalEndpoint, IPEndPoint).Port
        App.gGpxs = New AppPub.gpxFiles
        App.gGpxs.gpxFileCollection.Add()
        App.gGpxs.gpxFileCollection(0).gpxs = New XsdGpx.gpx
        ' A single waypoint, so the list has exactly one row to send.
        App.gGpxs.gpxFileCollection(0).gpxs.wptCollection.Add(New XsdGpx.wptType With {.name = "Hut", .lat = 45.5D, .lon = 9.25D})
        Try
            ' The form is filled from the shared GPX collection with the standard datum.
            Using lFrm As New frmListWaypoints With {.mGpxs = App.gGpxs, .mChoose = False, .mDatumMet = App.gStdDatum}
                lFrm.CaricaDati()
                lFrm.cmnObjSendPositionOkMap.PerformClick()
            End Using
            ' Blocks until the send opens its connection.
            Using c As TcpClient = l.AcceptTcpClient(), r As New StreamReader(c.GetStream())
                Dim lFields As String() = r.ReadLine().Split(";"c)
                ' Field 0 is the kind ("W"), fields 2 and 3 are the latitude and longitude in
                ' degrees written with '.', and field 6 is the name.
                Assert.Equal({"W", "45.5", "9.25", "Hut"}, {lFields(0), lFields(2), lFields(3), lFields(6)})
            End Using
        Finally
            l.Stop()
        End Try
    End Sub

End Class
