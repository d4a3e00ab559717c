Imports System.IO
Imports System.IO.Ports
Imports System.Device.Location
Imports System.Threading
Imports System.ComponentModel

''' <summary>
''' Each instance runs one source at a time, tracked by mActive. The NMEA, simulation and file
''' sources raise their events from the BackgroundWorker's DoWork thread, not from the thread that
''' started them.
''' </summary>
Public Class GPSComm
    ''' <summary>
    ''' One knot is 1.852 km/h, so 10 knots read from a sentence become 18.52 km/h and 18.52 km/h in
    ''' the simulator is written as 10.0000 knots.
    ''' </summary>
    Private Const KmHPerKnot As Double = 1.852
    ''' <summary>
    ''' This is the UI culture, copied onto the worker thread in DoWork so culture-dependent lookups
    ''' there match the caller's thread.
    ''' </summary>
    Private mCurrentCulture As System.Globalization.CultureInfo  'Used to set the current culture to the timer subs
    Private WithEvents geoWatcher As GeoCoordinateWatcher
    Private WithEvents mRS232 As SerialPort
    Private WithEvents mBackgroundWorker1 As BackgroundWorker
    Public Enum ActiveType
        NoActive
        ActiveGPS
        ActiveRS232
        ActiveGarminPVT
        ActiveSim
        ActiveSimFile
    End Enum
    Private mActive As ActiveType = ActiveType.NoActive
    ''' <summary>
    ''' Every number in a sentence is parsed and written with this fixed culture so "42.1169" keeps
    ''' "." as the decimal separator whatever the user's culture is.
    ''' </summary>
    Private Shared mNmeaCultureInfo As New System.Globalization.CultureInfo("en-US") 'To get the symbols . and : for GPS
    Private mNmeaReadTime As Integer
    Private mNmeaSimTime As Integer
    Private mFileDebug As String
    Private mCoordStartRad As FunctionsCoord.GeoCoordRad
    Private mCoordCurrentRad As FunctionsCoord.GeoCoordRad
    Private mCourseDeg As Double
    Private mSpeedKmh As Double
    Private mDatum As XsdDatums.datumType
    Private mLastTimeTicks As Long
    Private mFileNmea As String
    Private mLastDate As Date = Date.MinValue 'Date of the last RMC or ZDA, for the GGA and GLL of the same fix
    Private mPseudoRandomCode() As Integer
    Private mAzimuth() As Integer
    Private mElevation() As Integer
    Private mSignalToNoiseRatio() As Integer
    ''' <summary>
    ''' Text carried between serial reads so a sentence split across two reads can be joined before
    ''' its checksum is tested.
    ''' </summary>
    Private mOldString As String = ""
    Private mFStream As FileStream = Nothing
    Private mSwFile As StreamReader = Nothing
    Public Enum FixEnum
        FailedIntegrityCheck = 0
        InvalidorUnavailable = 1
        TwoDimensional = 2
        ThreeDimensional = 3
        TwoDimensionalDifferential = 4
        ThreeDimensionalDifferential = 5
    End Enum
    Public Structure PvtDataType
        Public Fix As FixEnum
        Public WNDays As Long
        Public TOW As Double
        Public LeapSeconds As Long
        Public DateTimeUTC As Date
        Public Latitude As Double
        Public Longitude As Double
        Public MSLHeight As Double
        Public Altitude As Double
        Public MSLAltitude As Double
        Public EPE As Double
        Public EPH As Double
        Public EPV As Double
        Public East As Double
        Public North As Double
        Public Up As Double
        Public Speed As Double
        Public Course As Double
    End Structure
    Public ReadOnly Property Active() As ActiveType
        Get
            Return mActive
        End Get
    End Property
    Public Event DateTimeChanged(ByVal DateTime As Date)
    Public Event PositionReceived(ByVal Latitude As Double, ByVal Longitude As Double, ByVal HorizontalAccuracy As Double)
    Public Event AltitudeReceived(ByVal AltSea As Double, ByVal AltEllipsoid As Double, ByVal VerticalAccuracy As Double)
    Public Event SpeedReceived(ByVal Speed As Double)
    Public Event CourseReceived(ByVal Course As Double)
    Public Event HeadingTReceived(ByVal HeadingT As Double)
    Public Event HeadingMReceived(ByVal HeadingM As Double)
    Public Event MagneticVariationReceived(ByVal MagneticVariation As Double)
    Public Event SatelliteReceived(ByVal NumChannels As Integer, ByVal PseudoRandomCode() As Integer, ByVal Azimuth() As Integer, ByVal Elevation() As Integer, ByVal SignalToNoiseRatio() As Integer)
    Public Event SatellitesUsedReceived(ByVal SatellitesUsed() As Integer)
    Public Event HDOPReceived(ByVal Value As Double)
    Public Event VDOPReceived(ByVal Value As Double)
    Public Event PDOPReceived(ByVal Value As Double)
    Public Event PositioningSystemModeNone()
    Public Event PositioningSystemModeAutonomous()
    Public Event PositioningSystemModeDifferential()
    Public Event GPSCommFailed(ex As Exception)
    Public Event Initializing()
    Public Event FixObtained()
    Public Event NoFix()
    Public Event Disabled()
    Public Event NmeaCommSimFileStopped()

    ''' <summary>
    ''' mActive stays NoActive here and becomes ActiveGPS only when the watcher raises its first
    ''' status or position event.
    ''' </summary>
    Public Sub StartReceiveGPS(ByVal lGeoPositionAccuracy As GeoPositionAccuracy, ByVal lMovementThreshold As Double)
        Select Case mActive
            Case ActiveType.NoActive
                'It can be or not be global culture enabled, so the current value is remembered for the timer subs
                mCurrentCulture = Threading.Thread.CurrentThread.CurrentUICulture
                geoWatcher = New GeoCoordinateWatcher(lGeoPositionAccuracy)
                geoWatcher.MovementThreshold = lMovementThreshold
                ' False lets the location service show its permission prompt.
                geoWatcher.Start(False)
            Case ActiveType.ActiveGPS
                Throw New Exception(My.Resources.Messages.GPSNavigationActive)
            Case ActiveType.ActiveRS232
                Throw New Exception(My.Resources.Messages.NMEANavigationActive)
            Case ActiveType.ActiveGarminPVT
                Throw New Exception(My.Resources.Messages.GarminPVTNavigationActive)
            Case ActiveType.ActiveSim
                Throw New Exception(My.Resources.Messages.NMEASimulationActive)
            Case ActiveType.ActiveSimFile
                Throw New Exception(My.Resources.Messages.NMEASimulationFileActive)
        End Select
    End Sub

    ''' <summary>
    ''' The port is configured here but opened by the worker. Open and read failures are reported
    ''' through GPSCommFailed and retried every NmeaReadTime milliseconds, so a missing port raises
    ''' that event repeatedly.
    ''' </summary>
    Public Sub StartReceiveNMEA(SerialPort As String, SerialTransferBaud As Integer, SerialDataBit As Integer, SerialParity As Parity, SerialStopBits As StopBits, SerialReadBufferSize As Integer, SerialWriteBufferSize As Integer, Optional NmeaReadTime As Integer = 100, Optional FileDebug As String = "", Optional ReadTimeout As Integer = -1, Optional WriteTimeout As Integer = -1)
        Select Case mActive
            Case ActiveType.NoActive
                'It can be or not be global culture enabled, so the current value is remembered for the timer subs
                mCurrentCulture = Threading.Thread.CurrentThread.CurrentUICulture
                'Create serial port
                mRS232 = New SerialPort
                'Configure serial port
                mRS232.PortName = SerialPort 'Serial port chosen
                mRS232.BaudRate = SerialTransferBaud
                mRS232.DataBits = SerialDataBit
                mRS232.Parity = SerialParity
                mRS232.StopBits = SerialStopBits
                mRS232.ReadBufferSize = SerialReadBufferSize
                mRS232.WriteBufferSize = SerialWriteBufferSize
                mRS232.ReadTimeout = ReadTimeout 'Forever
                mRS232.WriteTimeout = WriteTimeout 'Forever
                mNmeaReadTime = NmeaReadTime
                mFileDebug = FileDebug
                mBackgroundWorker1 = New BackgroundWorker
                mBackgroundWorker1.WorkerSupportsCancellation = True
                mActive = ActiveType.ActiveRS232
                'Start NMEA communications in other thread
                mBackgroundWorker1.RunWorkerAsync(ActiveType.ActiveRS232)
            Case ActiveType.ActiveGPS
                Throw New Exception(My.Resources.Messages.GPSNavigationActive)
            Case ActiveType.ActiveRS232
                Throw New Exception(My.Resources.Messages.NMEANavigationActive)
            Case ActiveType.ActiveGarminPVT
                Throw New Exception(My.Resources.Messages.GarminPVTNavigationActive)
            Case ActiveType.ActiveSim
                Throw New Exception(My.Resources.Messages.NMEASimulationActive)
            Case ActiveType.ActiveSimFile
                Throw New Exception(My.Resources.Messages.NMEASimulationFileActive)
        End Select
    End Sub

    Public Sub StartReceiveNMEASimulation(CoordStartRad As FunctionsCoord.GeoCoordRad, CourseDeg As Double, SpeedKmh As Double, Datum As XsdDatums.datumType, Optional NmeaSimTime As Integer = 100, Optional FileDebug As String = "")
        Select Case mActive
            Case ActiveType.NoActive
                'It can be or not be global culture enabled, so the current value is remembered for the timer subs
                mCurrentCulture = Threading.Thread.CurrentThread.CurrentUICulture
                mCoordStartRad = CoordStartRad
                mCourseDeg = CourseDeg
                mSpeedKmh = SpeedKmh
                mDatum = Datum
                mNmeaSimTime = NmeaSimTime
                mFileDebug = FileDebug
                mBackgroundWorker1 = New BackgroundWorker
                mBackgroundWorker1.WorkerSupportsCancellation = True
                mActive = ActiveType.ActiveSim
                'Start NMEA communications in other thread
                mBackgroundWorker1.RunWorkerAsync(ActiveType.ActiveSim)
            Case ActiveType.ActiveGPS
                Throw New Exception(My.Resources.Messages.GPSNavigationActive)
            Case ActiveType.ActiveRS232
                Throw New Exception(My.Resources.Messages.NMEANavigationActive)
            Case ActiveType.ActiveGarminPVT
                Throw New Exception(My.Resources.Messages.GarminPVTNavigationActive)
            Case ActiveType.ActiveSim
                Throw New Exception(My.Resources.Messages.NMEASimulationActive)
            Case ActiveType.ActiveSimFile
                Throw New Exception(My.Resources.Messages.NMEASimulationFileActive)
        End Select
    End Sub

    Public Sub StartReceiveNMEASimulationFile(FileNmea As String, Datum As XsdDatums.datumType, Optional NmeaSimTime As Integer = 100, Optional FileDebug As String = "")
        Select Case mActive
            Case ActiveType.NoActive
                'It can be or not be global culture enabled, so the current value is remembered for the timer subs
                mCurrentCulture = Threading.Thread.CurrentThread.CurrentUICulture
                mFileNmea = FileNmea
                mDatum = Datum
                mNmeaSimTime = NmeaSimTime
                mFileDebug = FileDebug
                mBackgroundWorker1 = New BackgroundWorker
                mBackgroundWorker1.WorkerSupportsCancellation = True
                mActive = ActiveType.ActiveSimFile
                'Start NMEA communications in other thread
                mBackgroundWorker1.RunWorkerAsync(ActiveType.ActiveSimFile)
            Case ActiveType.ActiveGPS
                Throw New Exception(My.Resources.Messages.GPSNavigationActive)
            Case ActiveType.ActiveRS232
                Throw New Exception(My.Resources.Messages.NMEANavigationActive)
            Case ActiveType.ActiveGarminPVT
                Throw New Exception(My.Resources.Messages.GarminPVTNavigationActive)
            Case ActiveType.ActiveSim
                Throw New Exception(My.Resources.Messages.NMEASimulationActive)
            Case ActiveType.ActiveSimFile
                Throw New Exception(My.Resources.Messages.NMEASimulationFileActive)
        End Select
    End Sub

    Public Sub SetCourseSim(CourseDeg As Double)
        mCourseDeg = CourseDeg
    End Sub

    Public Sub SetSpeedSim(SpeedKmh As Double)
        mSpeedKmh = SpeedKmh
    End Sub

    ''' <summary>
    ''' Whatever happens while stopping, including a swallowed exception, mActive returns to
    ''' NoActive so another Start call is accepted.
    ''' </summary>
    Public Sub StopReceive()
        Try
            Select Case mActive
                Case ActiveType.ActiveGPS
                    geoWatcher.Stop()
                    geoWatcher.Dispose()
                Case ActiveType.ActiveRS232
                    ' CancelAsync only sets CancellationPending. The loop sees it on its next
                    ' pass, up to one sleep interval later.
                    mBackgroundWorker1.CancelAsync()
                    If mRS232.IsOpen Then
                        Try
                            mRS232.Close()
                        Catch ex As Exception

                        End Try
                        mRS232.Dispose()
                    End If
                Case ActiveType.ActiveSim
                    mBackgroundWorker1.CancelAsync()
                Case ActiveType.ActiveSimFile
                    mBackgroundWorker1.CancelAsync()
                    mSwFile.Close()
                    mSwFile = Nothing
                    mFStream = Nothing
                    'Must send this event in case an NMEA simulator is the source of data
                    RaiseEvent NmeaCommSimFileStopped()
                Case ActiveType.NoActive
                    'Do nothing
            End Select
        Catch ex As Exception

        Finally
            mActive = ActiveType.NoActive
        End Try
    End Sub

    Private Sub geoWatcher_PositionChanged(ByVal sender As Object, ByVal e As GeoPositionChangedEventArgs(Of GeoCoordinate)) Handles geoWatcher.PositionChanged
        mActive = ActiveType.ActiveGPS
        ' Timestamp is a DateTimeOffset and is converted to UTC so every source reports UTC
        ' through DateTimeChanged.
        RaiseEvent DateTimeChanged(e.Position.Timestamp.ToUniversalTime.DateTime) 'Source time of the coordinates of type DateTimeOffset in UTC
        ' GeoCoordinate has a single altitude, so 0 is passed for the ellipsoid value.
        RaiseEvent AltitudeReceived(e.Position.Location.Altitude, 0, e.Position.Location.VerticalAccuracy)
        ' GeoCoordinate reports NaN for an unknown speed or course, and no event is raised then.
        If Not Double.IsNaN(e.Position.Location.Speed) Then
            RaiseEvent SpeedReceived(e.Position.Location.Speed)
        End If
        If Not Double.IsNaN(e.Position.Location.Course) Then
            RaiseEvent CourseReceived(e.Position.Location.Course)
        End If
        ' Degrees are converted to radians so PositionReceived carries radians for every source.
        ' The NMEA parsers do the same.
        RaiseEvent PositionReceived(Functions.DegToRad(e.Position.Location.Latitude), Functions.DegToRad(e.Position.Location.Longitude), e.Position.Location.HorizontalAccuracy)
    End Sub

    Public Sub geoWatcher_StatusChanged(ByVal sender As Object, ByVal e As GeoPositionStatusChangedEventArgs) Handles geoWatcher.StatusChanged
        mActive = ActiveType.ActiveGPS
        Select Case e.Status
            Case GeoPositionStatus.Initializing
                RaiseEvent Initializing()
            Case GeoPositionStatus.Ready
                RaiseEvent FixObtained()
            Case GeoPositionStatus.NoData
                RaiseEvent NoFix()
            Case GeoPositionStatus.Disabled
                RaiseEvent Disabled()
        End Select
    End Sub

    ''' <summary>
    ''' DoWork runs on a thread pool thread and loops until cancellation. The file source also
    ''' leaves the loop on its own at end of file.
    ''' </summary>
    Private Sub mBackgroundWorker1_DoWork(ByVal sender As Object, ByVal e As System.ComponentModel.DoWorkEventArgs) Handles mBackgroundWorker1.DoWork
        Threading.Thread.CurrentThread.CurrentUICulture = mCurrentCulture
        Dim FirstSimulatorTime As Boolean = True
        While Not CType(sender, BackgroundWorker).CancellationPending
            Select Case mActive
                Case ActiveType.ActiveRS232
                    Try
                        ' Opening is retried on every pass until it succeeds.
                        If Not mRS232.IsOpen Then
                            mRS232.Open()
                        End If
                    Catch ex As Exception
                        RaiseEvent GPSCommFailed(ex)
                        Thread.Sleep(mNmeaReadTime)
                        Continue While
                    End Try
                    'The GPS data frequency is short (1 second) so there's little data, this function could last up to 0.02 s to execute
                    Dim ReadData As String = ""
                    Try
                        ' ReadExisting returns only what is already buffered, so a chunk can end
                        ' in the middle of a sentence.
                        ReadData = mRS232.ReadExisting()
                    Catch ex As Exception
                        RaiseEvent GPSCommFailed(ex)
                        Thread.Sleep(mNmeaReadTime)
                        Continue While
                    End Try
                    If ReadData <> "" Then
                        ' A chunk starting with "$" replaces any kept text, and any other chunk is
                        ' appended to it.
                        If ReadData.StartsWith("$") Then
                            mOldString = ReadData
                        Else
                            mOldString &= ReadData
                        End If
                    End If
                    Dim NmeaStrings() As String
                    ' Split() with no arguments breaks on whitespace, including CR and LF. For
                    ' example, "A\r\nB" gives {"A", "", "B"}, so empty entries are skipped below.
                    NmeaStrings = mOldString.Split()
                    For i = 0 To NmeaStrings.Length - 1
                        If NmeaStrings(i) <> "" AndAlso IsValid(NmeaStrings(i)) = True Then
                            ParseSentence(NmeaStrings(i))
                        End If
                    Next
                    'Typical ending of sentences: <CR><LF>
                    'Patch to avoid the bug of Trimble Ag132 which sends messages without the ending
                    If NmeaStrings(NmeaStrings.Length - 1) <> "" AndAlso IsValid(NmeaStrings(NmeaStrings.Length - 1)) = False Then
                        mOldString = NmeaStrings(NmeaStrings.Length - 1)
                    Else
                        mOldString = "" 'All parsed: a pass that reads nothing parses nothing again
                    End If
                    ' Data arriving during the sleep collects in the port's read buffer of
                    ' ReadBufferSize bytes.
                    Thread.Sleep(mNmeaReadTime)
                Case ActiveType.ActiveGarminPVT

                Case ActiveType.ActiveSim
                    If FirstSimulatorTime = True Then
                        FirstSimulatorTime = False
                        ' On the first pass the start coordinate is copied and emitted unchanged.
                        ' The constructor takes longitude before latitude.
                        mCoordCurrentRad = New FunctionsCoord.GeoCoordRad(mCoordStartRad.Longitude, mCoordStartRad.Latitude, mCoordStartRad.Height)
                        mLastTimeTicks = DateTime.Now.Ticks
                    Else
                        'The displacement is not calculated from the initial coordinates, but from the calculated coordinates, this source point is called mCoordCurrentRad here
                        Dim NowTimeTicks As Long = DateTime.Now.Ticks
                        Dim TimeDeltaMilliseconds As Double
                        ' For example, 1,000,000 ticks are 100 ms. The real elapsed time is used
                        ' so uneven sleeps do not change the simulated speed.
                        TimeDeltaMilliseconds = (NowTimeTicks - mLastTimeTicks) / 10000 'A tick is 100 nanoseconds, so a millisecond is 10000 ticks
                        mLastTimeTicks = NowTimeTicks
                        Dim DistanceMeters As Double
                        ' km/h times 1000 m divided by 3,600,000 ms per hour. For example, 36 km/h
                        ' over 100 ms gives 36 * 1000 * 100 / 3600000 = 1 m.
                        DistanceMeters = mSpeedKmh * 1000 * TimeDeltaMilliseconds / 3600000
                        Dim CoordDestination As FunctionsCoord.GeoCoordRad
                        ' Course and speed are read at each step, so values set by SetCourseSim
                        ' and SetSpeedSim apply from the next step onward.
                        CoordDestination = Functions.ComputeDestination(mCoordCurrentRad, Functions.DegToRad(mCourseDeg), DistanceMeters, mDatum)
                        mCoordCurrentRad = New FunctionsCoord.GeoCoordRad(CoordDestination.Longitude, CoordDestination.Latitude, CoordDestination.Height)
                    End If
                    ' Thirteen fields (0 to 12) make ParseRMC also read the mode field, because it
                    ' needs more than 12 fields for that block.
                    Dim RMC(12) As String
                    RMC(0) = "$GPRMC"
                    ' Three fractional digits are read back by ParseRMC as milliseconds from
                    ' character 7 on. For example, "123456.789" gives 789 ms.
                    RMC(1) = Format(DateTime.Now.ToUniversalTime, "HHmmss.fff")
                    RMC(2) = "A" 'Data present
                    ' Latitude degrees take two digits and longitude degrees take three, matching
                    ' the fixed Substring(0, 2) and Substring(0, 3) splits in the parsers.
                    RMC(3) = Functions.RadToDmm(mCoordCurrentRad.Latitude, 4).Degree.ToString("00", mNmeaCultureInfo) & Functions.RadToDmm(mCoordCurrentRad.Latitude, 4).Minutes.ToString("00.0000", mNmeaCultureInfo)
                    RMC(4) = If(mCoordCurrentRad.Latitude < 0, "S", "N")
                    RMC(5) = Functions.RadToDmm(mCoordCurrentRad.Longitude, 4).Degree.ToString("000", mNmeaCultureInfo) & Functions.RadToDmm(mCoordCurrentRad.Longitude, 4).Minutes.ToString("00.0000", mNmeaCultureInfo)
                    RMC(6) = If(mCoordCurrentRad.Longitude < 0, "W", "E")
                    'Convert km/h to knots
                    RMC(7) = (mSpeedKmh / KmHPerKnot).ToString("#####0.0000", mNmeaCultureInfo)
                    RMC(8) = mCourseDeg.ToString("#####0.00", mNmeaCultureInfo)
                    ' ParseRMC prefixes "20" to this two-digit year.
                    RMC(9) = DateTime.Now.ToUniversalTime.ToString("ddMMyy")
                    RMC(10) = ""
                    RMC(11) = ""
                    RMC(12) = "A"
                    Dim sRMC As String = RMC(0) & "," & RMC(1) & "," & RMC(2) & "," & RMC(3) & "," & RMC(4) & "," & RMC(5) & "," & RMC(6) & "," & RMC(7) & "," & RMC(8) & "," & RMC(9) & "," & RMC(10) & "," & RMC(11) & "," & RMC(12)
                    ' The checksum completes the sentence as written to the debug file.
                    ' ParseSentence itself does not test it.
                    sRMC &= "*" & GetChecksum(sRMC)
                    ParseSentence(sRMC)
                    ' The sleep sets the output rate. For example, 100 ms gives about ten
                    ' sentences per second.
                    Thread.Sleep(mNmeaSimTime)
                Case ActiveType.ActiveSimFile
                    If FirstSimulatorTime = True Then
                        FirstSimulatorTime = False
                        ' FileShare.None keeps any other opener out of the file for the whole
                        ' replay.
                        mFStream = New FileStream(mFileNmea, FileMode.Open, FileAccess.Read, FileShare.None)
                        mSwFile = New StreamReader(mFStream, System.Text.Encoding.ASCII)
                    End If
                    'StreamReader does readahead reading from the underlying stream...
                    'So if you say stream.EndOfStream you could be wrong if you are supposing you have read everything you have read with the stream or with the reader.
                    If mSwFile.EndOfStream Then
                        mSwFile.Close()
                        mSwFile = Nothing
                        mFStream = Nothing
                        mActive = ActiveType.NoActive
                        RaiseEvent NmeaCommSimFileStopped()
                        e.Cancel = True
                        Exit While
                    End If
                    ' Each line is parsed without a checksum test, one line per mNmeaSimTime,
                    ' whatever the recorded times are. For example, a 1 Hz recording with five
                    ' sentences per fix plays twice as fast at 100 ms.
                    Dim sRMC As String = mSwFile.ReadLine()
                    ParseSentence(sRMC)
                    Thread.Sleep(mNmeaSimTime)
            End Select
        End While
        e.Cancel = True
    End Sub
    ''' <summary>
    ''' Any exception in a parser is swallowed, so a malformed sentence is dropped. Events raised
    ''' before the failure stay raised, and the sentence is not written to the debug file.
    ''' </summary>
    Private Sub ParseSentence(ByVal sentence As String)
        Try 'If there's an error reading or there are invalid data the software must not crash
            Dim words() As String = GetWords(sentence)
            ' Only characters 3 to 5 choose the parser and the two-letter talker is ignored, so
            ' "$GPRMC" and "$GNRMC" both reach ParseRMC.
            If words(0).Length = 6 AndAlso words(0).Substring(0, 1) = "$" Then
                'Depending on type of sentence, call the parsing method
                Select Case words(0).Substring(3, 3)
                    Case "RMC"
                        ParseRMC(sentence)
                    Case "GGA"
                        ParseGGA(sentence)
                    Case "GLL"
                        ParseGLL(sentence)
                    Case "GSA"
                        ParseGSA(sentence)
                    Case "GSV"
                        ParseGSV(sentence)
                    Case "HDT"
                        ParseHDT(sentence)
                    Case "HDM"
                        ParseHDM(sentence)
                    Case "HDG"
                        ParseHDG(sentence)
                    Case "VTG"
                        ParseVTG(sentence)
                    Case "ZDA"
                        ParseZDA(sentence)
                End Select
            End If
            'Used for debugging purposes.
            If mFileDebug <> "" Then
                Try
                    Using fs As New FileStream(mFileDebug, FileMode.Append, FileAccess.Write, FileShare.None)
                        Using sw As New StreamWriter(fs)
                            sw.Write(sentence & vbCrLf)
                            sw.Close()
                        End Using
                    End Using
                Catch ex As Exception
                    ' The first write failure turns logging off for the rest of the run.
                    mFileDebug = "" 'If error writting the file, then the file debug is deactivated
                End Try
            End If
        Catch ex As Exception

        End Try

    End Sub
    ''' <summary>
    ''' RMC fields are: 1 time, 2 status, 3/4 latitude, 5/6 longitude, 7 speed in knots, 8 course, 9
    ''' date ddmmyy, 10/11 variation, 12 mode. Field 9 is read inside the time block, so a shorter
    ''' sentence with a time throws there.
    ''' </summary>
    Private Function ParseRMC(sentence As String) As Boolean
        'Variables to form a DateTime
        Dim Hour As Integer, Minutes As Integer, Seconds As Integer, Milliseconds As Integer
        Dim Day As Integer, Month As Integer, Year As Integer
        'Compare each of the fields of the received sentence
        Dim ActualDateTime As Date
        Dim words() As String = GetWords(sentence)
        If words(2) <> "" Then
            Select Case words(2)
                Case "A" 'Active
                    RaiseEvent FixObtained()
                Case "V" 'Void
                    RaiseEvent NoFix()
            End Select
        End If
        'Time received
        If words(1) <> "" Then
            Hour = CInt(words(1).Substring(0, 2))
            Minutes = CInt(words(1).Substring(2, 2))
            Seconds = CInt(words(1).Substring(4, 2))
            If words(1).Length > 7 Then
                Milliseconds = CInt(words(1).Substring(7).PadRight(3, "0"c).Substring(0, 3))
            End If
            ' Without a date field, today's UTC date of this computer is used.
            ActualDateTime = DateAndTime.Now.ToUniversalTime()
            Year = ActualDateTime.Year
            Month = ActualDateTime.Month
            Day = ActualDateTime.Day
            If words(9) <> "" Then
                Day = CInt(words(9).Substring(0, 2))
                Month = CInt(words(9).Substring(2, 2))
                ' For example, "240507" becomes 24 May 2007.
                Year = CInt("20" & words(9).Substring(4, 2))
                mLastDate = New Date(Year, Month, Day)
            End If
            ' New Date throws for out-of-range parts such as second 60, and ParseSentence then
            ' drops the rest of the sentence.
            RaiseEvent DateTimeChanged(New Date(Year, Month, Day, Hour, Minutes, Seconds, Milliseconds))
        End If
        If words(7) <> "" Then
            Dim Speed As Double
            Speed = Double.Parse(words(7), mNmeaCultureInfo) * KmHPerKnot
            RaiseEvent SpeedReceived(Speed)
        End If
        If words(8) <> "" Then
            Dim Course As Double
            Course = Double.Parse(words(8), mNmeaCultureInfo) 'In degrees/decimal
            RaiseEvent CourseReceived(Course)
        End If
        If words(3) <> "" And words(4) <> "" And words(5) <> "" And words(6) <> "" Then
            'Position: Latitude N43 42.1169 = 43 + 42.1169/60 is returned as decimal. S and W have negative value
            Dim Latitude As Double
            Dim Longitude As Double
            ' For example, "4342.1169" gives 43 + 42.1169 / 60 = 43.70195 degrees, which is about
            ' 0.76274 rad after the conversion below.
            Latitude = Double.Parse(words(3).Substring(0, 2), mNmeaCultureInfo) 'Degrees
            Latitude += Double.Parse(words(3).Substring(2), mNmeaCultureInfo) / 60   'Minutes
            If words(4).ToUpper = "S" Then
                Latitude = -Latitude
            End If
            Latitude = Latitude * Math.PI / 180
            ' For example, "00530.5000" gives 5 + 30.5 / 60 = 5.50833 degrees.
            Longitude = Double.Parse(words(5).Substring(0, 3), mNmeaCultureInfo) 'Degrees
            Longitude += Double.Parse(words(5).Substring(3), mNmeaCultureInfo) / 60   'Minutes
            If words(6).ToUpper = "W" Then
                Longitude = -Longitude
            End If
            Longitude = Longitude * Math.PI / 180
            ' NMEA gives no accuracy here, so Double.MinValue is passed in its place.
            RaiseEvent PositionReceived(Latitude, Longitude, Double.MinValue)
        End If
        'The following fields are only available with more recent receivers
        If words.GetLength(0) > 12 Then
            If words(10) <> "" Then
                'Magnetic variation degrees (Easterly var. subtracts from true course)
                Dim MagneticVariation As Double
                MagneticVariation = Double.Parse(words(10), mNmeaCultureInfo) 'In degrees/decimal
                If words(11).ToUpper = "W" Then
                    MagneticVariation = -MagneticVariation
                End If
                RaiseEvent MagneticVariationReceived(MagneticVariation)
            End If
            If words(12) <> "" Then
                'Received mode indicator, firmware Rev 3.00 or later
                Select Case words(12)
                    Case "A"
                        RaiseEvent PositioningSystemModeAutonomous()
                    Case "D"
                        RaiseEvent PositioningSystemModeDifferential()
                    Case "N"
                        RaiseEvent PositioningSystemModeNone()
                End Select
            End If
        End If
        Return True
    End Function
    ''' <summary>
    ''' GGA fields are: 1 time, 2/3 latitude, 4/5 longitude, 6 fix quality, 9 and 11 the two
    ''' altitude values. Quality values other than 0, 1 and 2 raise no fix or mode event.
    ''' </summary>
    Private Function ParseGGA(sentence As String) As Boolean
        Dim words() As String = GetWords(sentence)
        'If the fix indicator is zero, a Fix is invalid
        If words(6) <> "" Then
            Select Case words(6)
                Case "1", "2"
                    RaiseEvent FixObtained()
                Case "0"
                    RaiseEvent NoFix()
            End Select
        End If
        'Receiving modes
        If words(6) <> "" Then
            Select Case words(6)
                Case "1"
                    RaiseEvent PositioningSystemModeAutonomous()
                Case "2"
                    RaiseEvent PositioningSystemModeDifferential()
                Case "0"
                    RaiseEvent PositioningSystemModeNone()
            End Select
        End If
        'Time data
        If words(1) <> "" Then
            Dim Hour As Integer, Minutes As Integer, Seconds As Integer, Milliseconds As Integer
            Hour = CInt(words(1).Substring(0, 2))
            Minutes = CInt(words(1).Substring(2, 2))
            Seconds = CInt(words(1).Substring(4, 2))
            If words(1).Length > 7 Then
                Milliseconds = CInt(words(1).Substring(7).PadRight(3, "0"c).Substring(0, 3))
            End If
            Dim ActualDateTime As Date
            Dim CurrentDateTime As Date
            ' GGA has no date, so the sentence time is combined with the date of the last RMC or
            ' ZDA, else with today's UTC date of this computer.
            ActualDateTime = If(mLastDate = Date.MinValue, DateAndTime.Now.ToUniversalTime(), mLastDate)
            CurrentDateTime = New Date(ActualDateTime.Year, ActualDateTime.Month, ActualDateTime.Day, Hour, Minutes, Seconds, Milliseconds)
            RaiseEvent DateTimeChanged(CurrentDateTime)
        End If
        If (words(9) <> "" And words(11) <> "") Then
            'Altitude data
            Dim AltSea As Double
            Dim AltEl As Double
            AltSea = Double.Parse(words(9), mNmeaCultureInfo)
            AltEl = Double.Parse(words(11), mNmeaCultureInfo)
            RaiseEvent AltitudeReceived(AltSea, AltEl, Double.MinValue)
        Else
            ' A fix without altitude (2D) is told too, with Double.MinValue for none.
            RaiseEvent AltitudeReceived(Double.MinValue, Double.MinValue, Double.MinValue)
        End If
        'Latitude / longitude data
        If words(2) <> "" And words(3) <> "" And words(4) <> "" And words(5) <> "" Then
            'GGA has more digits in the decimal minutes. Latitude N43 42.1169 = 43 + 42.1169/60 is returned as decimal. S and W have negative value
            Dim Latitude As Double
            Dim Longitude As Double
            Latitude = Double.Parse(words(2).Substring(0, 2), mNmeaCultureInfo) 'Degrees
            Latitude += Double.Parse(words(2).Substring(2), mNmeaCultureInfo) / 60  'Minutes
            If words(3).ToUpper = "S" Then
                Latitude = -Latitude
            End If
            Latitude = Latitude * Math.PI / 180
            Longitude = Double.Parse(words(4).Substring(0, 3), mNmeaCultureInfo) 'Degrees
            Longitude += Double.Parse(words(4).Substring(3), mNmeaCultureInfo) / 60   'Minutes
            If words(5).ToUpper = "W" Then
                Longitude = -Longitude
            End If
            Longitude = Longitude * Math.PI / 180
            RaiseEvent PositionReceived(Latitude, Longitude, Double.MinValue)
        End If
        Return True
    End Function
    ''' <summary>
    ''' GLL fields are: 1/2 latitude, 3/4 longitude, 5 time, 6 status. The date comes from the last
    ''' RMC or ZDA, else from this computer's UTC date.
    ''' </summary>
    Private Function ParseGLL(sentence As String) As Boolean
        'Compare each of the fields of the received sentence
        Dim words() As String = GetWords(sentence)
        'If Status is 'A' valid, 'V' invalid Fix
        If words(6) <> "" Then
            Select Case words(6)
                Case "A" 'Active
                    RaiseEvent FixObtained()
                Case "V" 'Void
                    RaiseEvent NoFix()
            End Select
        End If
        If words(5) <> "" Then
            Dim Hour As Integer, Minutes As Integer, Seconds As Integer, Milliseconds As Integer
            Hour = CInt(words(5).Substring(0, 2))
            Minutes = CInt(words(5).Substring(2, 2))
            Seconds = CInt(words(5).Substring(4, 2))
            If words(5).Length > 7 Then
                Milliseconds = CInt(words(5).Substring(7).PadRight(3, "0"c).Substring(0, 3))
            End If
            Dim ActualDateTime As Date
            Dim CurrentDateTime As Date
            ActualDateTime = If(mLastDate = Date.MinValue, DateAndTime.Now.ToUniversalTime(), mLastDate)
            CurrentDateTime = New Date(ActualDateTime.Year, ActualDateTime.Month, ActualDateTime.Day, Hour, Minutes, Seconds, Milliseconds)
            RaiseEvent DateTimeChanged(CurrentDateTime)
        End If
        If (words(1) <> "" And words(2) <> "" And words(3) <> "" And words(4) <> "") Then
            'Position: Latitude N43 42.1169 = 43 + 42.1169/60 is returned as decimal. S and W have negative value
            Dim Latitude As Double
            Dim Longitude As Double
            Latitude = Double.Parse(words(1).Substring(0, 2), mNmeaCultureInfo) 'Degrees
            Latitude += Double.Parse(words(1).Substring(2), mNmeaCultureInfo) / 60  'Minutes
            If words(2).ToUpper = "S" Then
                Latitude = -Latitude
            End If
            Latitude = Latitude * Math.PI / 180
            Longitude = Double.Parse(words(3).Substring(0, 3), mNmeaCultureInfo) 'Degrees
            Longitude += Double.Parse(words(3).Substring(3), mNmeaCultureInfo) / 60   'Minutes
            If words(4).ToUpper = "W" Then
                Longitude = -Longitude
            End If
            Longitude = Longitude * Math.PI / 180
            RaiseEvent PositionReceived(Latitude, Longitude, Double.MinValue)
        End If
        Return True
    End Function
    Private Function ParseGSA(sentence As String) As Boolean
        'Fix and dilution of precision data
        Dim SatellitesUsed() As Integer
        Dim i As Integer
        Dim words() As String = GetWords(sentence)
        ' The satellite slots lie between the fix fields and the last three DOP fields. For
        ' example, 18 words give UBound 17, slots from words 3 to 14 and an array of 12.
        ReDim SatellitesUsed(UBound(words) - 6)
        For i = 3 To UBound(words) - 3
            If (words(i) = "") Then
                ' An empty slot is stored as -1 so array positions still match slot positions.
                SatellitesUsed(i - 3) = -1
            Else
                SatellitesUsed(i - 3) = CInt(words(i))
            End If
        Next i
        RaiseEvent SatellitesUsedReceived(SatellitesUsed)
        ' The DOPs are found by counting from the end, so a sentence with more or fewer slots
        ' still yields them.
        If words(UBound(words) - 2) <> "" Then
            RaiseEvent PDOPReceived(Double.Parse(words(UBound(words) - 2), mNmeaCultureInfo)) 'Patch bug Trimble Ag132
        End If
        If words(UBound(words) - 1) <> "" Then
            RaiseEvent HDOPReceived(Double.Parse(words(UBound(words) - 1), mNmeaCultureInfo))
        End If
        If words(UBound(words)) <> "" Then
            RaiseEvent VDOPReceived(Double.Parse(words(UBound(words)), mNmeaCultureInfo))
        End If
        Return True
    End Function
    ''' <summary>
    ''' GSV fields are: 1 total sentences, 2 this sentence's number, 3 satellites in view, then
    ''' blocks of four (number, elevation, azimuth, SNR) from word 4 on.
    ''' </summary>
    Private Function ParseGSV(sentence As String) As Boolean
        Dim TotalReceivedSentences As Integer
        Dim ReceivedSentence As Integer
        Dim NumChannels As Integer
        Dim words() As String = GetWords(sentence)
        If UBound(words) >= 1 Then TotalReceivedSentences = CInt(words(1))
        If UBound(words) >= 2 Then ReceivedSentence = CInt(words(2))
        If UBound(words) >= 3 Then NumChannels = CInt(words(3))
        ' Sentence 1 allocates new arrays, so the arrays already handed to a handler are never
        ' written again.
        If ReceivedSentence = 1 Or IsNothing(mPseudoRandomCode) Then
            'If it's the first sentence or the vars uninitialized
            ReDim mPseudoRandomCode(NumChannels - 1), mAzimuth(NumChannels - 1), mElevation(NumChannels - 1), mSignalToNoiseRatio(NumChannels - 1)
        End If

        'Resize the array in case it has increased its size
        If UBound(mPseudoRandomCode) < NumChannels - 1 Then
            ReDim Preserve mPseudoRandomCode(NumChannels - 1), mAzimuth(NumChannels - 1), mElevation(NumChannels - 1), mSignalToNoiseRatio(NumChannels - 1)
        End If

        'Accumulating the incoming values in the array
        For i As Integer = 1 To 4
            If (words.Length - 1 >= i * 4 + 3) Then
                ' A block with any empty field is skipped, and its slot keeps 0.
                If (words(i * 4) <> "" And words(i * 4 + 1) <> "" And words(i * 4 + 2) <> "" And words(i * 4 + 3) <> "") Then
                    ' Slot index is (sentence - 1) * 4 + block - 1. For example, sentence 2, block
                    ' 3 goes to index 6. An index beyond NumChannels - 1 throws and the sentence
                    ' is dropped.
                    mPseudoRandomCode((ReceivedSentence - 1) * 4 + i - 1) = CInt(words(i * 4))
                    mElevation((ReceivedSentence - 1) * 4 + i - 1) = CInt(words(i * 4 + 1))
                    mAzimuth((ReceivedSentence - 1) * 4 + i - 1) = CInt(words(i * 4 + 2))
                    mSignalToNoiseRatio((ReceivedSentence - 1) * 4 + i - 1) = CInt(words(i * 4 + 3))
                End If
            End If
        Next
        ' The event is raised only after the last sentence of the group, so a group missing its
        ' last sentence is never reported.
        If ReceivedSentence = TotalReceivedSentences Then
            'All the array values have been successfully received
            RaiseEvent SatelliteReceived(NumChannels, mPseudoRandomCode, mAzimuth, mElevation, mSignalToNoiseRatio)
        End If
        Return True
    End Function
    ''' <summary>
    ''' Field 1 is the true heading in degrees.
    ''' </summary>
    Private Function ParseHDT(sentence As String) As Boolean
        'Compare each of the fields of the received sentence
        Dim words() As String = GetWords(sentence)
        If words(1) <> "" Then
            Dim Heading As Double
            Heading = Double.Parse(words(1), mNmeaCultureInfo)
            RaiseEvent HeadingTReceived(Heading)
        End If
        Return True
    End Function
    ''' <summary>
    ''' Field 1 is the magnetic heading in degrees.
    ''' </summary>
    Private Function ParseHDM(sentence As String) As Boolean
        'Compare each of the fields of the received sentence
        Dim words() As String = GetWords(sentence)
        If words(1) <> "" Then
            Dim Heading As Double
            Heading = Double.Parse(words(1), mNmeaCultureInfo)
            RaiseEvent HeadingMReceived(Heading)
        End If
        Return True
    End Function
    Private Function ParseHDG(sentence As String) As Boolean
        'HDG - Heading - HDG is the proprietary sentence code
        '                Deviation Sensor (degrees, no sign if Easterly)
        '                DevE - Deviation, degrees Easterly (see above)
        '                Deviation Sensor (degrees 180W TO 180E)
        '                DevW - Deviation, degrees Westerly
        '                Variation Sensor (degrees, Easterly positive)
        'Example: $HCHDG,329.9,0.0,E,8.8,W*53
        'True heading = Magnetic heading + Variation.
        Dim words() As String = GetWords(sentence)
        ' Deviation fields 2 and 3 are ignored, and only variation fields 4 and 5 adjust the
        ' heading.
        If words(1) <> "" Then
            Dim Heading As Double
            Heading = Double.Parse(words(1), mNmeaCultureInfo)
            RaiseEvent HeadingMReceived(Heading)
            If words(4) <> "" Then
                Dim Variation As Double
                Variation = Double.Parse(words(4), mNmeaCultureInfo)
                If words(5) <> "" AndAlso words(5).ToUpper = "W" Then
                    Variation = Variation * -1
                End If
                RaiseEvent MagneticVariationReceived(Variation)
                Dim Heading_t As Double
                ' For example, 329.9 with 8.8 W gives 321.1. The sum is not wrapped, so 358 with 5
                ' E gives 363.
                Heading_t = Heading + Variation
                RaiseEvent HeadingTReceived(Heading_t)
            End If
        End If
        Return True
    End Function
    Private Function ParseVTG(sentence As String) As Boolean
        'Example with speed separated from course
        '     $GPVTG,184.6,T,,M,0.0,N,0.0,K*78
        'Field   Meaning
        '0       VTG     message ID(VTG protocol)
        '1       184.6   Course over ground
        '2       T       True
        '3       M       Course over ground
        '4       Magnetic
        '5       0.0     Speed over ground (in knots)
        '6       N       Knots
        '7       0.0     Speed over ground (in kilometers/hour)
        '8       K       Kilometers per hour
        '9       T 	True
        'Example with speed together with course
        '     $GPVTG,054.7,T,034.4,M,005.5,N,010.2,K*48
        '0   VTG             Track made good
        '1   054.7,T         True
        '2   034.4,M         Magnetic
        '3   005.5,N         Knots
        '4   010.2,K         Kilometers per hour
        Dim words() As String = GetWords(sentence)
        ' When field 2 is not "T", the sentence is read as having no unit letters: true course,
        ' magnetic course, knots and km/h in fields 1 to 4.
        If words(2).ToUpper = "T" Then 'Speed separated
            If words(1) <> "" Then
                Dim TrueCourse As Double
                TrueCourse = Double.Parse(words(1), mNmeaCultureInfo)
                RaiseEvent CourseReceived(TrueCourse)
            End If
            ' Knots are used only when the km/h field is empty. For example, 5.5 knots become
            ' 10.186 km/h.
            If words(5) <> "" And words(7) = "" Then
                ' Speed in knots to kilometers/hour.
                Dim Speed As Double
                Speed = Double.Parse(words(5), mNmeaCultureInfo) * KmHPerKnot
                RaiseEvent SpeedReceived(Speed)
            End If
            If words(7) <> "" Then
                ' Speed in kilometers/hour.
                Dim Speed As Double
                Speed = Double.Parse(words(7), mNmeaCultureInfo)
                RaiseEvent SpeedReceived(Speed)
            End If
        Else 'Speed together with course.
            If words(1) <> "" Then
                Dim TrueCourse As Double
                TrueCourse = Double.Parse(words(1), mNmeaCultureInfo)
                RaiseEvent CourseReceived(TrueCourse)
            End If
            If words(3) <> "" And words(4) = "" Then
                ' Speed in knots to kilometers/hour.
                Dim Speed As Double
                Speed = Double.Parse(words(3), mNmeaCultureInfo) * KmHPerKnot
                RaiseEvent SpeedReceived(Speed)
            End If
            If words(4) <> "" Then
                ' Speed in kilometers/hour.
                Dim Speed As Double
                Speed = Double.Parse(words(4), mNmeaCultureInfo)
                RaiseEvent SpeedReceived(Speed)
            End If
        End If
        Return True
    End Function
    ''' <summary>
    ''' The date fields here use a four-digit year and are all required together. Otherwise today's
    ''' UTC date of this computer is used. For example, "$GPZDA,052606.00,24,05,2007" gives 24 May
    ''' 2007 05:26:06.000.
    ''' </summary>
    Private Function ParseZDA(sentence As String) As Boolean
        'Example:
        '     $GPZDA,052606.00,24,05,2007,+02,00*59
        'Field Meaning
        '0 ZDA Time & Date above - UTC, day, month, year and local time zone
        '1 Hour, Minutes, Seconds
        '2 Day, 01 to 31
        '3 Month, 01 to 12
        '4 Year, e.g. 1998
        '5 Local time zone - 00 to +/- 13 hours (not used)
        '6 Local time zone minutes - 00 to +/- 59 minutes (not used)
        Dim words() As String = GetWords(sentence)
        Dim Hour As Integer, Minutes As Integer, Seconds As Integer, Milliseconds As Integer
        Dim Day As Integer, Month As Integer, Year As Integer
        If words(1) <> "" Then
            Hour = CInt(words(1).Substring(0, 2))
            Minutes = CInt(words(1).Substring(2, 2))
            Seconds = CInt(words(1).Substring(4, 2))
            If words(1).Length > 7 Then
                Milliseconds = CInt(words(1).Substring(7).PadRight(3, "0"c).Substring(0, 3))
            End If
            Dim ActualDateTime As Date
            Dim CurrentDateTime As Date
            ActualDateTime = DateAndTime.Now.ToUniversalTime()
            Year = ActualDateTime.Year
            Month = ActualDateTime.Month
            Day = ActualDateTime.Day
            If words(2) <> "" And words(3) <> "" And words(4) <> "" Then
                Year = CInt(words(4))
                Month = CInt(words(3))
                Day = CInt(words(2))
                mLastDate = New Date(Year, Month, Day)
            End If
            CurrentDateTime = New Date(Year, Month, Day, Hour, Minutes, Seconds, Milliseconds)
            RaiseEvent DateTimeChanged(CurrentDateTime)
        End If
        Return True
    End Function
    ''' <summary>
    ''' The two characters after "*" must equal the computed checksum exactly, so lowercase hex
    ''' never matches. Without "*", IndexOf gives -1 and the first two characters are compared, and
    ''' "$" can never match a hex digit.
    ''' </summary>
    Private Function IsValid(ByVal sentence As String) As Boolean
        If IsNothing(GetChecksum(sentence)) Then
            Return False
        Else
            Dim ChecksumSentence As String
            Try
                ChecksumSentence = sentence.Substring(sentence.IndexOf("*") + 1, 2)
            Catch ex As Exception
                Return False
            End Try
            Return (ChecksumSentence = GetChecksum(sentence))
        End If

    End Function
    ''' <summary>
    ''' Returns the XOR of every character up to the first "*" as two uppercase hex digits, with "$"
    ''' skipped wherever it appears. For example, "$AB" gives 0x41 Xor 0x42 = "03", and "$" alone
    ''' gives "00".
    ''' </summary>
    Private Function GetChecksum(ByVal sentence As String) As String
        Dim Checksum As Integer
        For Each c As Char In sentence
            Select Case c
                Case "$"
                Case "*"
                    Exit For
                Case Else
                    'Exclusive Or of the bytes between "$" and "*"
                    'Operator Xor
                    '   Performs a logical conjunction on two Boolean expressions or performs binary comparison on two numeric expressions at the bit level.
                    '   Result = expression1 Xor expression2
                    Dim Number As Byte
                    Try
                        ' A character above 255 makes Convert.ToByte throw, and Nothing then makes
                        ' IsValid return False.
                        Number = Convert.ToByte(c)
                    Catch ex As Exception
                        Return Nothing
                    End Try
                    'Catches the case $*50
                    If Checksum = 0 Then
                        ' Assigning to a zero checksum gives the same result as Xor with zero.
                        Checksum = Number
                    Else
                        Checksum = Checksum Xor Number
                    End If
            End Select
        Next
        Return Checksum.ToString("X2")
    End Function
    ''' <summary>
    ''' The checksum and everything after "*" are removed before splitting, so the last field holds
    ''' no "*cs". Empty fields stay as "" so field numbers keep their positions.
    ''' </summary>
    Private Function GetWords(ByVal sentence As String) As String()
        If sentence.IndexOf("*") <> -1 Then
            sentence = sentence.Substring(0, sentence.IndexOf("*"))
        End If
        Return sentence.Split(",")
    End Function
End Class
