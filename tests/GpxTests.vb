Imports System.IO
Imports System.Xml
Imports System.Xml.Serialization
Imports Cartography
Imports Xunit

' GPX files: read waypoints, routes and tracks; save and load again with the program's extensions.
Public Class GpxTests

    Private Const SmallGpx As String =
        "<?xml version=""1.0"" encoding=""utf-8""?>" &
        "<gpx version=""1.1"" creator=""test"" xmlns=""http://www.topografix.com/GPX/1/1"" xmlns:okmap=""http://www.okmap.it/xsd/gpx_okmap/1/1""" &
        " xmlns:style=""http://www.topografix.com/GPX/gpx_style/0/2"" xmlns:gpxtpx=""http://www.garmin.com/xmlschemas/TrackPointExtension/v2"">" &
        "<wpt lat=""45.5"" lon=""9.25""><ele>120.5</ele><name>Home</name>" &
        "<extensions><okmap:wptoptions><okmap:selected>true</okmap:selected><okmap:textShiftX>-5</okmap:textShiftX></okmap:wptoptions></extensions></wpt>" &
        "<rte><name>Walk</name><rtept lat=""45.1"" lon=""9.1""><name>A</name></rtept><rtept lat=""45.2"" lon=""9.4""><name>B</name></rtept></rte>" &
        "<trk><name>Ride</name><extensions><style:line><style:color>ff0000</style:color></style:line></extensions>" &
        "<trkseg><trkpt lat=""44.9"" lon=""9.3""><time>2020-01-01T10:00:00Z</time>" &
        "<extensions><gpxtpx:TrackPointExtension><gpxtpx:hr>120</gpxtpx:hr></gpxtpx:TrackPointExtension></extensions></trkpt>" &
        "<trkpt lat=""45.0"" lon=""9.35""/></trkseg></trk></gpx>"

    ' Read as the program's LoadGpx does: XmlSerializer over XsdGpx.gpx from an XmlTextReader.
    Private Shared Function Load(fileName As String) As XsdGpx.gpx
        Dim reader As New XmlTextReader(fileName)
        ' Setting the resolver to Nothing stops the reader from fetching any external DTD or
        ' entity the file refers to.
        reader.XmlResolver = Nothing
        Try
            ' The Finally block closes the reader whether deserialization succeeds or throws, so
            ' the temp file is not left locked for the later File.Delete.
            Return DirectCast(New XmlSerializer(GetType(XsdGpx.gpx)).Deserialize(reader), XsdGpx.gpx)
        Finally
            reader.Close()
        End Try
    End Function

    Private Shared Function WriteSmallGpx() As String
        ' GetTempFileName creates an empty file and returns its path; WriteAllText then replaces
        ' the contents with the sample document.
        Dim fileName As String = Path.GetTempFileName()
        File.WriteAllText(fileName, SmallGpx)
        Return fileName
    End Function

    <Fact>
    Public Sub ReadsWaypointsRoutesAndTracks()
        ' Each test works on its own temp file and deletes it in Finally, even when an assertion
        ' fails.
        Dim fileName As String = WriteSmallGpx()
        Try
            Dim gpx As XsdGpx.gpx = Load(fileName)
            ' The lookups are expected to match names regardless of case: "home" finds Home, "b"
            ' finds B and "RIDE" finds Ride.
            Assert.Equal(0, Cartography.FunctionsGpx.GetWaypointNum(gpx, "home", 30))
            Assert.Equal(120.5D, gpx.wptCollection(0).ele)
            Assert.Equal(0, Cartography.FunctionsGpx.GetRouteNum(gpx, "Walk", 30))
            ' The result is the point's index within the route, so B, the second rtept of Walk,
            ' gives 1.
            Assert.Equal(1, Cartography.FunctionsGpx.GetRouteWaypointNum(gpx, "Walk", "b", 30, 30))
            Assert.Equal(0, Cartography.FunctionsGpx.GetTrackNum(gpx, "RIDE", 30))
            Assert.Equal(2, gpx.trkCollection(0).trksegCollection(0).trkptCollection.Count)
            ' The time text ends in Z, so it is compared with a DateTime of kind Utc.
            Assert.Equal(New DateTime(2020, 1, 1, 10, 0, 0, DateTimeKind.Utc), gpx.trkCollection(0).trksegCollection(0).trkptCollection(0).timeUtc)
            ' The extent covers waypoints, route points and track points alike.
            Dim bounds As XsdGpx.boundsType = Cartography.FunctionsGpx.GetGpxBounds(gpx)
            ' Each limit comes from a different kind of point: minlat 44.9 from the first trkpt,
            ' maxlat 45.5 from the wpt, minlon 9.1 from route point A, and maxlon 9.4 from route
            ' point B.
            Assert.Equal(44.9D, bounds.minlat)
            Assert.Equal(45.5D, bounds.maxlat)
            Assert.Equal(9.1D, bounds.minlon)
            Assert.Equal(9.4D, bounds.maxlon)
        Finally
            File.Delete(fileName)
        End Try
    End Sub

    <Fact>
    Public Sub SaveAndLoadKeepsExtensions()
        Dim fileName As String = WriteSmallGpx()
        Try
            Dim gpx As XsdGpx.gpx = Load(fileName)
            ' The sample has no textShiftY, so finding 7 after reloading shows that a newly set
            ' extension value is written out.
            gpx.wptCollection(0).extensions.wptoptions.textShiftY = 7
            ' Passing False overwrites the same temp file rather than appending, so the reload
            ' sees only the serialized object.
            Using writer As New StreamWriter(fileName, False)
                Dim serializer As New XmlSerializer(GetType(XsdGpx.gpx))
                serializer.Serialize(writer, gpx)
            End Using
            Dim again As XsdGpx.gpx = Load(fileName)
            Dim options As XsdGpxOkmap.wptoptions = again.wptCollection(0).extensions.wptoptions
            Assert.True(options.selected)
            Assert.Equal(-5, options.textShiftX)
            Assert.Equal(7, options.textShiftY)
            ' The style colour text ff0000 is held as three bytes, one per hex pair.
            Assert.Equal(New Byte() {&HFF, 0, 0}, again.trkCollection(0).extensions.line.color)
            Dim trkpt As XsdGpx.wptType = again.trkCollection(0).trksegCollection(0).trkptCollection(0)
            ' The heart-rate extension value 120 is read back as a Byte.
            Assert.Equal(CByte(120), trkpt.extensions.TrackPointExtension.hr)
            ' Only the point that carried a time writes one back.
            Assert.False(again.trkCollection(0).trksegCollection(0).trkptCollection(1).ptimeSpecified)
        Finally
            File.Delete(fileName)
        End Try
    End Sub

    ' A GPX 1.0 file goes through the shipped data\xslt converter (copied to the user data folder at the start).
    <Fact>
    Public Sub LoadsVersion10ThroughTheShippedConverter()
        ' The converter is copied to the location where this test expects LoadGpx to find it.
        Dim lXslt As String = Application.UserAppDataPath & "\data\xslt\convert_gpx10_to_gpx11.xslt"
        ' CreateDirectory does nothing if the folder already exists; Copy's True argument
        ' overwrites an earlier copy.
        Directory.CreateDirectory(Path.GetDirectoryName(lXslt))
        File.Copy(Path.Combine(DataFolder("data"), "xslt", "convert_gpx10_to_gpx11.xslt"), lXslt, True)
        Dim fileName As String = Path.GetTempFileName()
        ' The 1.0 sample uses elements that 1.1 moved or renamed: a top-level name, url and
        ' urlname, and course and speed.
        File.WriteAllText(fileName, "<gpx version=""1.0"" creator=""t"" xmlns=""http://www.topografix.com/GPX/1/0""><name>Old</name>" &
            "<wpt lat=""45.5"" lon=""9.25""><name>Home</name><url>http://h/</url><urlname>H</urlname><sym>Flag</sym></wpt>" &
            "<trk><name>Ride</name><trkseg><trkpt lat=""44.9"" lon=""9.3""><course>3</course><speed>2</speed></trkpt><trkpt lat=""45"" lon=""9.3""/></trkseg></trk></gpx>")
        Dim gpx As XsdGpx.gpx = Global.FunctionsXml.LoadGpx(fileName)
        ' After conversion, the 1.0 top-level name appears as metadata.name, and url appears as
        ' the first link's href.
        Assert.Equal("Old", gpx.metadata.name)
        Assert.Equal("http://h/", gpx.wptCollection(0).linkCollection(0).href)
        Assert.Equal("Flag", gpx.wptCollection(0).sym)
        Assert.Equal(2, gpx.trkCollection(0).trksegCollection(0).trkptCollection.Count)
    End Sub

End Class
