Imports System.IO
Imports Cartography
Imports Xunit

' GPS data of the program (part 004): a GPX file loaded and saved as the main window does it,
' merge, split, the statistics of a track, undo, and the track optimizer and altitudes/times windows,
' on files the tests write.
Public Class GpsDataTests

    ''' <summary>
    ''' The sample has two waypoints (the first with an elevation and a textShiftX extension) and a
    ''' two-point route. It also has one track split into segments of two points and one point, its
    ''' first point carrying a heart-rate extension; the tests count these.
    ''' </summary>
    Private Const cGpx As String =
        "<?xml version=""1.0"" encoding=""utf-8""?>" &
        "<gpx version=""1.1"" creator=""test"" xmlns=""http://www.topografix.com/GPX/1/1"" xmlns:okmap=""http://www.okmap.it/xsd/gpx_okmap/1/1""" &
        " xmlns:gpxtpx=""http://www.garmin.com/xmlschemas/TrackPointExtension/v2"">" &
        "<wpt lat=""45.5"" lon=""9.25""><ele>120.5</ele><name>Home</name>" &
        "<extensions><okmap:wptoptions><okmap:textShiftX>-5</okmap:textShiftX></okmap:wptoptions></extensions></wpt>" &
        "<wpt lat=""45.6"" lon=""9.3""><name>Hut</name></wpt>" &
        "<rte><name>Walk</name><rtept lat=""45.1"" lon=""9.1""><name>A</name></rtept><rtept lat=""45.2"" lon=""9.4""><name>B</name></rtept></rte>" &
        "<trk><name>Ride</name><trkseg><trkpt lat=""44.9"" lon=""9.3""><time>2020-01-01T10:00:00Z</time>" &
        "<extensions><gpxtpx:TrackPointExtension><gpxtpx:hr>120</gpxtpx:hr></gpxtpx:TrackPointExtension></extensions></trkpt>" &
        "<trkpt lat=""45.0"" lon=""9.35""/></trkseg><trkseg><trkpt lat=""45.05"" lon=""9.4""/></trkseg></trk></gpx>"

    ''' <summary>
    ''' Runs once before any test of the class and fills the shared App state that the GPX functions
    ''' read. Tests change this state further (ComSpec, gGpxLoads, gDirDem), and those changes last
    ''' for the rest of the run.
    ''' </summary>
    Shared Sub New()
        Global.App.gPreferences = New XsdPreferences.preferences
        Global.App.SetDefaultValuePreferences()
        Dim metre As New XsdConversionUnits.conversionUnitType
        metre.idUnit = 9001 : metre.type = "length" : metre.scale = 1
        Cartography.App.gConversionUnits = New XsdConversionUnits.conversionUnits
        Cartography.App.gConversionUnits.conversionUnitCollection.Add(metre)
        ' WGS 84 as the datum of GPS data
        Dim wgs84 As New XsdDatums.datumType
        ' The ellipsoid comes from the inverse flattening. rMinor = a(1 − f) ≈ 6356752.3 m, e =
        ' √(f(2 − f)) ≈ 0.08182, and the second eccentricity is √(e² / (1 − e²)).
        Dim f As Double = 1 / 298.257223563
        ' idUnit matches the unit added above, which has scale 1.
        wgs84.idDatum = 6326 : wgs84.name = "WGS 84" : wgs84.idUnit = 9001
        wgs84.rMajor = 6378137 : wgs84.rMinor = 6378137 * (1 - f) : wgs84.invFlattening = 298.257223563 : wgs84.flattening = f
        wgs84.eccentricity = Math.Sqrt(f * (2 - f)) : wgs84.eccentricitySec = Math.Sqrt(f * (2 - f) / (1 - f * (2 - f)))
        Global.App.gGpxDatum = wgs84
        Global.App.gStdDatum = wgs84
        ' the GPX format of GpxLoads.xml and GpxSaves.xml (no converter command)
        Global.App.gGpxLoads = New XsdGpxLoads.gpxLoads
        Global.App.gGpxLoads.gpxLoadCollection.Add(New XsdGpxLoads.gpxLoadType With {.fileFormat = "GPS eXchange", .fileExtension = "gpx", .command = "", .unzipExtension = ""})
    End Sub

    Private Shared Function GpxSave() As XsdGpxSaves.gpxSaveType
        ' The command is empty and all three object kinds are on, so the save writes plain GPX
        ' with waypoints, routes and tracks.
        Return New XsdGpxSaves.gpxSaveType With {.fileFormat = "GPS eXchange", .fileExtension = "gpx", .command = "", .waypoints = True, .routes = True, .tracks = True}
    End Function

    Private Shared Function TempGpx(Optional content As String = cGpx) As String
        ' A GUID name keeps the files of different tests apart; each caller deletes its own file.
        Dim lFile As String = Path.Combine(Path.GetTempPath(), Guid.NewGuid.ToString("N") & ".gpx")
        File.WriteAllText(lFile, content)
        Return lFile
    End Function

    Private Shared Function Wpt(name As String, lat As Decimal, lon As Decimal) As XsdGpx.wptType
        Dim w As New XsdGpx.wptType
        w.name = name : w.lat = lat : w.lon = lon
        Return w
    End Function

    <Fact>
    Public Sub LoadThenSaveKeepsEveryObjectAndExtension()
        Dim lIn As String = TempGpx()
        ' The second TempGpx only reserves a fresh path. ChangeExtension leaves its .gpx name
        ' unchanged, and the save overwrites the sample written there.
        Dim lOut As String = Path.ChangeExtension(TempGpx(), ".gpx")
        Try
            ' Load, save, load again. The checks run on the reloaded copy, so elevation, both
            ' extensions, route points and the track's two segments must survive a full round
            ' trip.
            FunctionsGpx.SaveFileGpx(FunctionsGpx.LoadFileGpx(lIn).gpx, lOut, GpxSave())
            Dim lGpx As XsdGpx.gpx = FunctionsGpx.LoadFileGpx(lOut).gpx
            Assert.Equal({"Home", "Hut"}, lGpx.wptCollection.Cast(Of XsdGpx.wptType).Select(Function(w) w.name).ToArray)
            Assert.Equal(120.5D, lGpx.wptCollection(0).ele)
            Assert.Equal(-5, lGpx.wptCollection(0).extensions.wptoptions.textShiftX)
            Assert.Equal(1, lGpx.rteCollection.Count)
            Assert.Equal({"A", "B"}, lGpx.rteCollection(0).rteptCollection.Cast(Of XsdGpx.wptType).Select(Function(w) w.name).ToArray)
            Assert.Equal(1, lGpx.trkCollection.Count)
            Assert.Equal(2, lGpx.trkCollection(0).trksegCollection.Count)
            Assert.Equal(2, lGpx.trkCollection(0).trksegCollection(0).trkptCollection.Count)
            Assert.Equal(CByte(120), lGpx.trkCollection(0).trksegCollection(0).trkptCollection(0).extensions.TrackPointExtension.hr)
        Finally
            File.Delete(lIn) : File.Delete(lOut)
        End Try
    End Sub

    <Fact>
    Public Sub SaveAsAnotherFormatGoesThroughGpsBabel()
        ' GPSBabel as the program is pointed at it (setting OSGeo4WDir, Debian's gpsbabel), run through
        ' the command interpreter stand-in built beside the tests
        Global.App.gDirOSGeo4W = Global.My.Settings.OSGeo4WDir
        Global.App.gOSGeo4WPrerequisites = ""
        ' ComSpec is changed for the whole process and never restored, so later tests in the same
        ' run see it too.
        Environment.SetEnvironmentVariable("ComSpec", Path.Combine(Path.GetDirectoryName(New Uri(GetType(GpsDataTests).Assembly.CodeBase).LocalPath), "cmd.exe"))
        Dim lIn As String = TempGpx()
        ' The output path has spaces and a percent sign, so the test covers a name that must get
        ' through the command line intact.
        Dim lOut As String = Path.Combine(Path.GetTempPath(), "gps data test 100%.kml")
        Try
            ' routes = False is what keeps the route "Walk" out of the output checked below.
            Dim lKml As New XsdGpxSaves.gpxSaveType With {.fileFormat = "Google Earth KML", .fileExtension = "kml", .command = "kml", .waypoints = True, .routes = False, .tracks = True}
            FunctionsGpx.SaveFileGpx(FunctionsGpx.LoadFileGpx(lIn).gpx, lOut, lKml)
            Dim lText As String = File.ReadAllText(lOut)
            Assert.Contains("<kml", lText)
            Assert.Contains("Home", lText)
            Assert.Contains("Ride", lText)
            ' routes are not taken by this format entry
            Assert.DoesNotContain("Walk", lText)
        Finally
            File.Delete(lIn) : File.Delete(lOut)
        End Try
    End Sub

    <Fact>
    Public Sub KmzFileLoadsThroughTheSystems7zaAndGpsBabel()
        Global.App.gDirOSGeo4W = Global.My.Settings.OSGeo4WDir
        Global.App.gOSGeo4WPrerequisites = ""
        Environment.SetEnvironmentVariable("ComSpec", Path.Combine(Path.GetDirectoryName(New Uri(GetType(GpsDataTests).Assembly.CodeBase).LocalPath), "cmd.exe"))
        Dim lIn As String = TempGpx()
        Dim lKml As String = Path.ChangeExtension(lIn, ".kml"), lKmz As String = Path.ChangeExtension(lIn, ".kmz")
        Try
            ' This save entry sets only the command and the object flags; fileFormat and
            ' fileExtension stay unset.
            FunctionsGpx.SaveFileGpx(FunctionsGpx.LoadFileGpx(lIn).gpx, lKml, New XsdGpxSaves.gpxSaveType With {.command = "kml", .waypoints = True, .tracks = True})
            ' WaitForExit makes sure the archive is complete before it is loaded.
            Process.Start("7za", "a -tzip """ & lKmz & """ """ & lKml & """").WaitForExit()
            ' The .kmz load entry names kml as its unzipExtension. It stays in the shared
            ' gGpxLoads after this test.
            Global.App.gGpxLoads.gpxLoadCollection.Add(New XsdGpxLoads.gpxLoadType With {.fileFormat = "Google Earth KMZ", .fileExtension = "kmz", .command = "kml", .unzipExtension = "kml"})
            Dim lGpx As XsdGpx.gpx = FunctionsGpx.LoadFileGpx(lKmz).gpx
            ' Only the first two waypoint names are compared; anything after them is not checked.
            Assert.Equal({"Home", "Hut"}, lGpx.wptCollection.Cast(Of XsdGpx.wptType).Select(Function(w) w.name).Take(2).ToArray)
        Finally
            File.Delete(lIn) : File.Delete(lKml) : File.Delete(lKmz)
        End Try
    End Sub

    <Fact>
    Public Sub MergeWithReplaceSwapsSameNameAndAppendsNew()
        Dim lGpx1 As New XsdGpx.gpx, lGpx2 As New XsdGpx.gpx
        lGpx1.wptCollection.Add(Wpt("A", 1, 1)) : lGpx1.wptCollection.Add(Wpt("B", 2, 2))
        lGpx2.wptCollection.Add(Wpt("B", 5, 5)) : lGpx2.wptCollection.Add(Wpt("C", 3, 3))
        ' action 1 of the GPX preference: an object of the same name is replaced
        Dim lMerged As XsdGpx.gpx = FunctionsGpx.MergeFileGpx(lGpx1, lGpx2, 1)
        ' "B" from the second file replaces the first file's "B" in place at index 1, taking
        ' latitude 5, and "C" is appended.
        Assert.Equal({"A", "B", "C"}, lMerged.wptCollection.Cast(Of XsdGpx.wptType).Select(Function(w) w.name).ToArray)
        Assert.Equal(5D, lMerged.wptCollection(1).lat)
    End Sub

    <Fact>
    Public Sub SplitGivesEveryRouteAndTrackAFileOfItsOwn()
        Dim lIn As String = TempGpx()
        Try
            Dim lGpxs As New AppPub.gpxFiles
            lGpxs.gpxFileCollection.Add()
            lGpxs.gpxFileCollection(0).gpxs = FunctionsGpx.LoadFileGpx(lIn).gpx
            lGpxs.gpxFileCollection(0).fileNameGpx = lIn
            ' The return value is the number of files added: one for the route and one for the
            ' track. The collection grows from 1 to 3, and the original keeps only its two
            ' waypoints and is marked modified.
            Assert.Equal(2, FunctionsGpx.SplitFileGpx(lGpxs, 0))
            Assert.Equal(3, lGpxs.gpxFileCollection.Count)
            With lGpxs.gpxFileCollection(0)
                Assert.True(.flModGpx)
                Assert.Equal(2, .gpxs.wptCollection.Count)
                Assert.Equal(0, .gpxs.rteCollection.Count + .gpxs.trkCollection.Count)
            End With
            Assert.Equal("Walk", lGpxs.gpxFileCollection(1).gpxs.rteCollection(0).name)
            Assert.Equal("Ride", lGpxs.gpxFileCollection(2).gpxs.trkCollection(0).name)
            ' Split-off files get an empty file name, so they have no path of their own yet.
            Assert.Equal("", lGpxs.gpxFileCollection(2).fileNameGpx)
        Finally
            File.Delete(lIn)
        End Try
    End Sub

    <Fact>
    Public Sub SplitOfFileWithoutWaypointsKeepsItsFirstTrack()
        Dim lGpxs As New AppPub.gpxFiles
        lGpxs.gpxFileCollection.Add()
        lGpxs.gpxFileCollection(0).gpxs = New XsdGpx.gpx
        lGpxs.gpxFileCollection(0).gpxs.trkCollection.Add(New XsdGpx.trkType With {.name = "T1"})
        ' With no waypoints and a single track, nothing is split off: the call returns 0 and the
        ' track stays in the original file.
        Assert.Equal(0, FunctionsGpx.SplitFileGpx(lGpxs, 0))
        Assert.Equal(1, lGpxs.gpxFileCollection.Count)
        Assert.Equal("T1", lGpxs.gpxFileCollection(0).gpxs.trkCollection(0).name)
    End Sub

    <Fact>
    Public Sub StatisticsOfKnownTrack()
        ' four points on the equator 0.01 degrees apart, ten minutes apart: up 50 m, level, down 30 m
        ' (no point above or below both neighbours, which the program would flatten as a GPS spike)
        Dim lTrk As New XsdGpx.trkType With {.name = "Equator"}
        Dim lSeg As New XsdGpx.trksegType
        Dim lStart As New DateTime(2020, 1, 1, 10, 0, 0, DateTimeKind.Utc)
        For i As Integer = 0 To 3
            ' Latitude 0 and longitude i × 0.01 degrees put each leg on the equator.
            Dim p As XsdGpx.wptType = Wpt("", 0, CDec(i * 0.01))
            p.ele = {100D, 150D, 150D, 120D}(i)
            p.time = lStart.AddMinutes(10 * i)
            lSeg.trkptCollection.Add(p)
        Next
        lTrk.trksegCollection.Add(lSeg)
        Dim lData As FunctionsGpx.TrkComputeDataType = FunctionsGpx.TrkComputeData(lTrk, False, False)
        ' 3 x 6378137 m x 0.01 degrees in radians
        Assert.Equal(3339.58, lData.lDisTotal, 1)
        Assert.Equal(50, lData.lAltTotUphill, 3)
        Assert.Equal(30, lData.lAltTotDownhill, 3)
        ' Three legs ten minutes apart make 3 × 600 = 1800 seconds.
        Assert.Equal(1800, lData.lTimTotal, 3)
    End Sub

    <Fact>
    Public Sub StatisticsOfTrackWithAnEmptySegment()
        ' two points, an empty segment, two points: the legs go on across the empty segment
        Dim lTrk As New XsdGpx.trkType With {.name = "Gap"}
        For s As Integer = 0 To 2
            Dim lSeg As New XsdGpx.trksegType
            ' Segments 0 and 2 hold longitudes 0/0.005 and 0.02/0.025, and segment 1 is empty.
            ' 0.025 degrees × 111319.5 m ≈ 2783 m, so the leg from 0.005 to 0.02 counts across the
            ' empty segment.
            If s <> 1 Then lSeg.trkptCollection.Add(Wpt("", 0, CDec(s * 0.01))) : lSeg.trkptCollection.Add(Wpt("", 0, CDec(s * 0.01 + 0.005)))
            lTrk.trksegCollection.Add(lSeg)
        Next
        Dim lData As FunctionsGpx.TrkComputeDataType = FunctionsGpx.TrkComputeData(lTrk, False, False)
        ' 0.025 degrees on the equator
        Assert.Equal(2783.0, lData.lDisTotal, 0)
    End Sub

    <Fact>
    Public Sub UndoSnapshotRestoresTheFileBeforeTheChange()
        ' With this preference off, the undo calls would write no snapshots.
        Global.App.gPreferences.general.undoRedoOnGpxChanges = True
        Global.App.gGpxs = New AppPub.gpxFiles
        Global.App.gGpxs.gpxFileCollection.Add()
        Global.App.gGpxs.gpxFileCollection(0).gpxs = New XsdGpx.gpx
        Global.App.gGpxs.gpxFileCollection(0).gpxs.wptCollection.Add(Wpt("Before", 1, 1))
        ' The reset runs before "After" is added, so the snapshot it writes holds only "Before".
        ' After the memo, gRedoInd is 1, and the test reads back snapshot 0 from the user's
        ' application data folder.
        FunctionsGpx.UndoRedoResetAction()
        Global.App.gGpxs.gpxFileCollection(0).gpxs.wptCollection.Add(Wpt("After", 2, 2))
        FunctionsGpx.UndoRedoMemoAction()
        Assert.Equal(1, Global.App.gRedoInd)
        ' the undo command reads back the snapshot one step before
        Dim lUndo As AppPub.gpxFiles = FunctionsXml.LoadAllGpx(Application.UserAppDataPath & "\undo\gpxAction" & (Global.App.gRedoInd - 1).ToString & Global.App.cExtGpx)
        Assert.Equal({"Before"}, lUndo.gpxFileCollection(0).gpxs.wptCollection.Cast(Of XsdGpx.wptType).Select(Function(w) w.name).ToArray)
    End Sub

    Private Shared Sub Raise(ByVal frm As Object, ByVal handler As String)
        ' Calls a non-public instance handler by name with (frm, EventArgs.Empty). A wrong name
        ' makes GetMethod return Nothing, and Invoke then throws NullReferenceException.
        frm.GetType().GetMethod(handler, Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).Invoke(frm, {frm, EventArgs.Empty})
    End Sub

    <Fact>
    Public Sub OptimizerMergesAndSimplifiesATrackToItsMaxPoints()
        ' 300 points of a wave in two segments: one segment of at most 100 distinct points
        Dim lTrk As New XsdGpx.trkType With {.name = "Wave"}
        For s As Integer = 0 To 1
            lTrk.trksegCollection.Add(New XsdGpx.trksegType)
            For i As Integer = s * 150 To s * 150 + 149
                ' Latitude rises by 0.001 per point, so all 300 latitudes differ, and the
                ' distinct-latitude check below catches any repeated point. Longitude follows a
                ' sine so there are curves to simplify.
                lTrk.trksegCollection(s).trkptCollection.Add(Wpt("", CDec(45 + i * 0.001), CDec(9 + 0.01 * Math.Sin(i / 20))))
            Next
        Next
        Using lFrm As New frmMdiUtTrackOptimizer With {.mTrkInput = New List(Of XsdGpx.trkType) From {lTrk}}
            ' The form is never shown, so its Load handler is raised by hand before the controls
            ' are set.
            Raise(lFrm, "frmMdiUtTrackOptimizer_Load")
            lFrm.chkTrackSimplifyMaxPoints.Checked = True
            lFrm.numTrackSimplifyMaxPoints.Value = 100
            Raise(lFrm, "cmdOptimize_Click")
            Dim lOut As XsdGpx.trkType = lFrm.mTrkOutput(0)
            Assert.Equal("O.Wave", lOut.name)
            Assert.Equal(1, lOut.trksegCollection.Count)
            Dim lPts = lOut.trksegCollection(0).trkptCollection.Cast(Of XsdGpx.wptType).Select(Function(p) p.lat).ToList
            ' The check asks for at least 3 points and no more than the 100 set as the maximum.
            Assert.InRange(lPts.Count, 3, 100)
            Assert.Equal(lPts.Count, lPts.Distinct.Count)
        End Using
    End Sub

    <Fact>
    Public Sub AltitudesFromTheDemAndTimesFromTheCarSpeed()
        ' an SRTM tile rising 1 m each 3 seconds of latitude from 100 m at 45 N
        Dim lDem As String = Path.Combine(Path.GetTempPath(), Guid.NewGuid.ToString("N"))
        Directory.CreateDirectory(lDem)
        Using lOut As New BinaryWriter(File.Create(Path.Combine(lDem, "N45E009.hgt")))
            For r As Integer = 0 To 1200
                For c As Integer = 0 To 1200
                    ' Each sample is 1300 − r, written as a big-endian high byte then low byte.
                    ' Row 0 is the north edge at 46 N and row 1200 is 45 N. At 45.1 N the row is
                    ' 0.9 × 1200 = 1080, giving 220 m; at 45.2 N it is row 960, giving 340 m.
                    lOut.Write({CByte((1300 - r) \ 256), CByte((1300 - r) Mod 256)})
                Next
            Next
        End Using
        Global.App.gDirDem = lDem & Path.DirectorySeparatorChar
        Global.App.gDemManager = New GdalDemManager
        Dim lTrk As New XsdGpx.trkType With {.name = "Drive"}
        lTrk.trksegCollection.Add(New XsdGpx.trksegType)
        lTrk.trksegCollection(0).trkptCollection.Add(Wpt("", 45.1D, 9.5D))
        lTrk.trksegCollection(0).trkptCollection.Add(Wpt("", 45.2D, 9.5D))
        Using lFrm As New frmMdiUtTrackAltitudesTimes With {.mTrkInput = New List(Of XsdGpx.trkType) From {lTrk}}
            Raise(lFrm, "frmMdiUtTrackAltitudesTimes_Load")
            lFrm.optCar.Checked = True
            ' 36 km/h is 10 m/s.
            lFrm.numAverageCarSpeed.Value = 36
            Raise(lFrm, "Compute_Click")
            Dim lPts As XsdGpx.wptTypeCollection = lFrm.mTrkOutput(0).trksegCollection(0).trkptCollection
            Assert.InRange(lPts(0).ele, 219, 221)
            Assert.InRange(lPts(1).ele, 339, 341)
            ' The first point takes the window's start time as loaded: today at 08:00 local time,
            ' stored as UTC.
            Assert.Equal(Date.Today.AddHours(8).ToUniversalTime(), lPts(0).time)
            ' 11.1 km of meridian at 10 m/s
            Assert.InRange((lPts(1).time - lPts(0).time).TotalSeconds, 1110, 1113)
        End Using
        Directory.Delete(lDem, True)
    End Sub

    ''' <summary>An SRTM tile of 1201 x 1201 samples, each the value of its row (0 on the north edge) and column (0 on the west edge), in a new folder.</summary>
    Private Shared Function DemTile(name As String, value As Func(Of Integer, Integer, Integer)) As String
        Dim lDem As String = Path.Combine(Path.GetTempPath(), Guid.NewGuid.ToString("N")) & Path.DirectorySeparatorChar
        Directory.CreateDirectory(lDem)
        Using lOut As New BinaryWriter(File.Create(lDem & name))
            For r As Integer = 0 To 1200
                For c As Integer = 0 To 1200
                    ' Each value goes out as two big-endian bytes. CByte throws OverflowException
                    ' for a value below 0 or a high byte above 255, so value must stay within
                    ' 0..65535.
                    lOut.Write({CByte(value(r, c) \ 256), CByte(value(r, c) Mod 256)})
                Next
            Next
        End Using
        Return lDem
    End Function

    <Fact>
    Public Sub DemElevationOnTheEastEdgeOfAWesternTile()
        ' 45 N 9 W is the south-east corner sample of N45W010, on its last row and column
        Dim lDem As String = DemTile("N45W010.hgt", Function(r, c) 2000 + c - r)
        ' The tile spans 45–46 N and 10–9 W, so 9 W, 45 N is row 1200, column 1200. 2000 + 1200 −
        ' 1200 gives 2000.
        Assert.Equal(2000S, FunctionsEle.GetElevation(New FunctionsCoord.GeoCoordRad(Functions.DegToRad(-9), Functions.DegToRad(45), 0), lDem, New GdalDemManager, "SRTM", "bilinear"))
        Directory.Delete(lDem, True)
    End Sub

    <Fact>
    Public Sub DemElevationInterpolatedBetweenTheSamplesAroundASouthWesternPoint()
        ' 12.5005 S 9.5005 W lies 600.6 rows below the north edge and 599.4 columns east of the west edge of S13W010
        Dim lDem As String = DemTile("S13W010.hgt", Function(r, c) 5 * c + 10 * r)
        ' On a plane, bilinear interpolation is exact: 5 × 599.4 + 10 × 600.6 = 2997 + 6006 =
        ' 9003.
        Assert.Equal(9003S, FunctionsEle.GetElevation(New FunctionsCoord.GeoCoordRad(Functions.DegToRad(-9.5005), Functions.DegToRad(-12.5005), 0), lDem, New GdalDemManager, "SRTM", "bilinear"))
        Directory.Delete(lDem, True)
    End Sub

    <Fact>
    Public Sub TimesFromStartToEndOverATrackThatDoesNotMove()
        Dim lTrk As New XsdGpx.trkType With {.name = "Still"}
        lTrk.trksegCollection.Add(New XsdGpx.trksegType)
        lTrk.trksegCollection(0).trkptCollection.Add(Wpt("", 45.1D, 9.5D))
        lTrk.trksegCollection(0).trkptCollection.Add(Wpt("", 45.1D, 9.5D))
        ' an error message is closed, so that a failure does not wait for an answer
        Dim lTimer As New Windows.Forms.Timer With {.Interval = 200}
        ' Every 200 ms, any open message box form is closed. ToArray copies OpenForms first
        ' because closing a form changes the collection while it is being walked.
        AddHandler lTimer.Tick, Sub()
                                    For Each lForm As Windows.Forms.Form In Windows.Forms.Application.OpenForms.Cast(Of Windows.Forms.Form)().ToArray()
                                        If lForm.GetType().Name = "MessageBoxForm" Then lForm.Close()
                                    Next
                                End Sub
        Using lFrm As New frmMdiUtTrackAltitudesTimes With {.mTrkInput = New List(Of XsdGpx.trkType) From {lTrk}}
            Raise(lFrm, "frmMdiUtTrackAltitudesTimes_Load")
            lFrm.optComputeTimes.Checked = True
            lFrm.chkEnd.Checked = True
            ' An hour has to be spread over a track of zero length, so both points end up with the
            ' same time.
            lFrm.dtpEnd.Value = lFrm.dtpStart.Value.AddHours(1)
            lTimer.Start()
            Raise(lFrm, "Compute_Click")
            Dim lPts As XsdGpx.wptTypeCollection = lFrm.mTrkOutput(0).trksegCollection(0).trkptCollection
            Assert.Equal(lPts(0).time, lPts(1).time)
        End Using
        ' The timer is disposed only here, once the form is gone.
        lTimer.Dispose()
    End Sub

End Class
