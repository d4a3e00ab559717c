Imports System.Data.SQLite
Imports System.Drawing
Imports System.Drawing.Imaging
Imports System.IO
Imports Cartography
Imports Cartography.FunctionsCoord
Imports Xunit

' Map files: maps the tests make, loaded through FunctionsMapLoad as the map window loads them
' (corners and projection of the loaded map), and an OkMap map saved and loaded again.
Public Class MapFilesTests

    ''' <summary>
    ''' Each call makes a new folder under the temp path, named by a fresh GUID, so tests that write
    ''' the same file names never meet; the folders are left in place afterwards.
    ''' </summary>
    Private Shared Function NewDir() As String
        Dim lDir As String = Path.Combine(Path.GetTempPath(), Guid.NewGuid().ToString("N"))
        Directory.CreateDirectory(lDir)
        Return lDir
    End Function

    ''' <summary>
    ''' Fills the whole bitmap with one colour, SteelBlue, so that a later pixel check can tell a
    ''' tile that was written from an area left blank.
    ''' </summary>
    Private Shared Sub MakeImage(file As String, width As Integer, height As Integer, format As ImageFormat)
        Using lBmp As New Bitmap(width, height)
            Using g As Graphics = Graphics.FromImage(lBmp)
                g.Clear(Color.SteelBlue)
            End Using
            lBmp.Save(file, format)
        End Using
    End Sub

    ''' <summary>
    ''' Compares the bounds that the loader or saver put into map.metadata with the expected west,
    ''' south, east and north values, rounded to precision decimal places.
    ''' </summary>
    Private Shared Sub AssertBounds(map As XsdMap.map, minlon As Double, minlat As Double, maxlon As Double, maxlat As Double, precision As Integer)
        Assert.Equal(minlon, CDbl(map.metadata.bounds.minlon), precision)
        Assert.Equal(minlat, CDbl(map.metadata.bounds.minlat), precision)
        Assert.Equal(maxlon, CDbl(map.metadata.bounds.maxlon), precision)
        Assert.Equal(maxlat, CDbl(map.metadata.bounds.maxlat), precision)
    End Sub

    <Fact>
    Public Sub OkMapMap_LoadedWithItsImage_SavedAndLoadedAgain()
        ' The lookups below read App.gStdDatum and Cartography.App.gProjectionPresets, so LoadDefs
        ' has to run before anything else in the test.
        LoadDefs()
        Dim lDir As String = NewDir()
        MakeImage(Path.Combine(lDir, "utm.png"), 200, 100, ImageFormat.Png)
        ' UTM zone 32N, one metre a pixel: pixel (0, 0) at E 500000 N 5000100
        Dim lMap As New XsdMap.map With {.version = "2.1", .filename = "utm.png"}
        ' The size written into the map has to match the 200 x 100 image, because the loaded
        ' image's size is checked against it later.
        lMap.size.width = 200 : lMap.size.height = 100
        lMap.datum = Cartography.FunctionsMap.CopyDatum(App.gStdDatum)
        lMap.projectionPreset = Cartography.FunctionsMap.CopyProjectionPreset(Cartography.FunctionsXml.GetProjectionPresetByIdProjectionPreset(Cartography.App.gProjectionPresets, 32632))
        ' The lambda reads lMap.projectionPreset when it is called, so it is declared only after
        ' the preset is set. The same function gives both the calibration points and the expected
        ' bounds, so both come from one inverse projection.
        Dim lGeo As Func(Of Double, Double, GeoCoordRad) = Function(e, n) New CartMeters(e, n).ProjectionInverse(App.gStdDatum, lMap.projectionPreset.projection)
        For Each p As Point In {New Point(0, 0), New Point(200, 0), New Point(200, 100), New Point(0, 100)}
            ' Image rows grow downward while northings grow upward. Pixel (200, 100) therefore
            ' becomes E 500200 N 5000000.
            Dim g As GeoCoordRad = lGeo(500000 + p.X, 5000100 - p.Y)
            lMap.gref.grefpntCollection.Add(New XsdMap.grefpntType With {.x = p.X, .y = p.Y, .lon = Functions.RadToDeg(g.Longitude), .lat = Functions.RadToDeg(g.Latitude)})
        Next
        ' Only the map XML is written here; the image it names by filename already lies beside it
        ' in the same folder.
        FunctionsXml.SaveMap(lMap, Path.Combine(lDir, "utm.okm"))

        ' The loaded result carries both the map definition (lMap) and its image (lMapImage). The
        ' checks that follow read the preset, projection and datum ids straight back from the
        ' definition.
        Dim lLoaded As MapAndImage = FunctionsMapLoad.LoadMapFromOkMap(Path.Combine(lDir, "utm.okm"), FunctionsMapLoad.BatchModeType.Batch)
        Assert.Equal(32632, lLoaded.lMap.projectionPreset.idProjectionPreset)
        Assert.Equal(9807, lLoaded.lMap.projectionPreset.projection.idProjection)
        Assert.Equal(6326, lLoaded.lMap.datum.idDatum)
        ' The image found through the map's filename must keep the 200 x 100 size that the test
        ' made.
        Assert.Equal(New Size(200, 100), lLoaded.lMapImage.GetSize)
        ' west edge on the central meridian, north edge at N 5000100, south-east corner at E 500200 N 5000000
        Dim lNorth As Double = Functions.RadToDeg(lGeo(500000, 5000100).Latitude)
        Dim lSE As GeoCoordRad = lGeo(500200, 5000000)
        ' The expected bounds come from the corners' inverse projection and are compared to seven
        ' decimal places.
        AssertBounds(lLoaded.lMap, 9, Functions.RadToDeg(lSE.Latitude), Functions.RadToDeg(lSE.Longitude), lNorth, 7)

        ' A second empty folder, so that loading the copy can only use what SaveMapToOkMap writes
        ' there, not utm.png from the first folder.
        Dim lDir2 As String = NewDir()
        Using lPic As New WinForm.PictureBoxPlus
            ' SaveMapToOkMap takes the image from a PictureBoxPlus, so the loaded image is put
            ' into one first; the Using block disposes the box after the save.
            lPic.LoadImage(lLoaded.lMapImage)
            Assert.True(FunctionsMapSave.SaveMapToOkMap(lLoaded.lMap, lPic, Path.Combine(lDir2, "copy.okm")))
        End Using
        ' The copy must round-trip with the same image size, preset and bounds as the first load.
        Dim lAgain As MapAndImage = FunctionsMapLoad.LoadMapFromOkMap(Path.Combine(lDir2, "copy.okm"), FunctionsMapLoad.BatchModeType.Batch)
        Assert.Equal(New Size(200, 100), lAgain.lMapImage.GetSize)
        Assert.Equal(32632, lAgain.lMap.projectionPreset.idProjectionPreset)
        AssertBounds(lAgain.lMap, 9, Functions.RadToDeg(lSE.Latitude), Functions.RadToDeg(lSE.Longitude), lNorth, 7)
    End Sub

    <Fact>
    Public Sub ImageAndWorldFile_GeographicCoordinates()
        LoadDefs()
        Dim lDir As String = NewDir()
        MakeImage(Path.Combine(lDir, "w.png"), 100, 50, ImageFormat.Png)
        ' 0.01 degrees a pixel, pixel (0, 0) at 9 E 45.5 N
        File.WriteAllLines(Path.Combine(lDir, "w.pgw"), {"0.01", "0", "0", "-0.01", "9", "45.5"})
        ' The wizard opens on the coordinate system (geographic, WGS 84 by default): confirm it.
        Dim lTimer As New Windows.Forms.Timer With {.Interval = 200}
        ' The Tick handler runs on the UI thread while the wizard's modal loop pumps messages. On
        ' each tick it looks for the coordinate system form among the open forms and clicks its
        ' end button.
        AddHandler lTimer.Tick, Sub()
                                                            For Each f As Windows.Forms.Form In Windows.Forms.Application.OpenForms
                                                                If TypeOf f Is frmSelectCoordSystem Then CType(f, frmSelectCoordSystem).cmdEnd.PerformClick() : Exit For
                                                            Next
                                                        End Sub
        ' The timer must be started before the load, because LoadMapFromWorldFile does not return
        ' until the wizard is closed.
        lTimer.Start()
        Dim lLoaded As MapAndImage
        Try
            lLoaded = FunctionsMapLoad.LoadMapFromWorldFile(Path.Combine(lDir, "w.pgw"))
        Finally
            ' The timer is stopped in Finally, so it cannot click forms that later tests open.
            lTimer.Stop()
        End Try
        ' The image name comes from the world file's own name: w.pgw leads to w.png in the same
        ' folder.
        Assert.Equal("w.png", lLoaded.lMap.filename)
        ' With the geographic system confirmed unchanged, the map's projection is the default one
        ' that SetProjectionDefault gives.
        Assert.Equal(Cartography.FunctionsMap.SetProjectionDefault().idProjection, lLoaded.lMap.projectionPreset.projection.idProjection)
        ' 100 pixels at 0.01 degrees span 9 to 10 E. 50 pixels at -0.01 degrees go down from 45.5
        ' to 45 N.
        AssertBounds(lLoaded.lMap, 9, 45, 10, 45.5, 6)
    End Sub

    <Fact>
    Public Sub ImageAndWorldFile_RotatedInFeet()
        LoadDefs()
        Dim lDir As String = NewDir()
        MakeImage(Path.Combine(lDir, "ft.png"), 100, 50, ImageFormat.Png)
        ' a transverse Mercator in feet: 2 ft a pixel, rotation 1 ft a pixel, pixel (0, 0) at E 500000 ft N 16400000 ft
        File.WriteAllLines(Path.Combine(lDir, "ft.pgw"), {"2", "1", "1", "-2", "500000", "16400000"})
        ' A copy of preset 32632 becomes an extra preset with its own name and unit id 9002, so
        ' that the wizard's list can offer it by that name.
        Dim lFt As Cartography.XsdProjectionPresets.projectionPresetType = Functions.ObjectCopy(Cartography.FunctionsXml.GetProjectionPresetByIdProjectionPreset(Cartography.App.gProjectionPresets, 32632))
        lFt.name = "WGS 84 / UTM zone 32N (ft)" : lFt.projection.idUnit = 9002
        ' The preset is added to the global list that the wizard reads, and it is taken out again
        ' in Finally.
        Cartography.App.gProjectionPresets.projectionPresetCollection.Add(lFt)
        ' The wizard: projected system, then the preset in feet.
        Dim lTimer As New Windows.Forms.Timer With {.Interval = 200}
        AddHandler lTimer.Tick, Sub()
                                    For Each f As Windows.Forms.Form In Windows.Forms.Application.OpenForms
                                        ' The handler serves whichever page is open. On the first
                                        ' page it picks the projected system and presses Next,
                                        ' which opens the preset page; a later tick then handles
                                        ' that page.
                                        If TypeOf f Is frmSelectCoordSystem Then CType(f, frmSelectCoordSystem).optProjected.Checked = True : CType(f, frmSelectCoordSystem).cmdNext.PerformClick() : Exit For
                                        ' Typing the preset's name into the combo selects the
                                        ' added preset before the end button is pressed.
                                        If TypeOf f Is frmSelectProjectionPreset Then CType(f, frmSelectProjectionPreset).cboProjectionPreset.Text = lFt.name : CType(f, frmSelectProjectionPreset).cmdEnd.PerformClick() : Exit For
                                    Next
                                End Sub
        lTimer.Start()
        Dim lLoaded As MapAndImage
        Try
            lLoaded = FunctionsMapLoad.LoadMapFromWorldFile(Path.Combine(lDir, "ft.pgw"))
        Finally
            lTimer.Stop()
            ' Removing the added preset restores the global list for other tests.
            Cartography.App.gProjectionPresets.projectionPresetCollection.Remove(lFt)
        End Try
        ' the corner (100, 50): E 500000 + 200 + 50 ft, N 16400000 - 100 + 100 ft, in the projection's feet
        Dim lPnt As XsdMap.grefpntType = lLoaded.lMap.gref.grefpntCollection(1)
        ' The expected position uses the loaded map's own projection, so the check ties the
        ' corner's calibration point to the projection that was chosen in the wizard.
        Dim lGeo As GeoCoordRad = New CartMeters(500250, 16400000).ProjectionInverse(App.gStdDatum, lLoaded.lMap.projectionPreset.projection)
        ' The calibration point stores degrees, compared to seven decimal places with the radians
        ' converted here.
        Assert.Equal(Functions.RadToDeg(lGeo.Longitude), CDbl(lPnt.lon), 7)
        Assert.Equal(Functions.RadToDeg(lGeo.Latitude), CDbl(lPnt.lat), 7)
        ' saved again as world file: the same terms, in feet
        Dim lOut As String = Path.Combine(NewDir(), "again.pgw")
        Using lPic As New WinForm.PictureBoxPlus
            lPic.LoadImage(lLoaded.lMapImage)
            ' The map is written back out as a world file from the image held in a PictureBoxPlus.
            Assert.True(FunctionsMapSave.SaveMapToWorldFile(lLoaded.lMap, lPic, "", lOut, True))
        End Using
        ' FunctionsWorldFile parses the written file so that its six terms can be compared.
        Dim lAgain As New FunctionsWorldFile(lOut)
        ' The terms are listed in the order of a world file's lines, as written at the start: x
        ' pixel size, y rotation, x rotation, y pixel size, then the coordinates of pixel (0, 0).
        ' Index i therefore matches the same line of the original.
        Dim lTerms() As Double = {lAgain.PixelSizeX, lAgain.RotationY, lAgain.RotationX, lAgain.PixelSizeY, lAgain.CoordinateX, lAgain.CoordinateY}
        For i As Integer = 0 To 5
            ' Each term must match the original to three decimal places, so the feet values come
            ' back unchanged.
            Assert.Equal({2, 1, 1, -2, 500000, 16400000}(i), lTerms(i), 3)
        Next
    End Sub

    <Fact>
    Public Sub KmlGroundOverlay_ImageWrittenBesideAndCalibrated()
        LoadDefs()
        Dim lDir As String = NewDir()
        MakeImage(Path.Combine(lDir, "overlay.png"), 100, 80, ImageFormat.Png)
        ' The KML names the overlay image by a relative href, resolved against the KML's folder.
        File.WriteAllText(Path.Combine(lDir, "small.kml"),
            "<?xml version=""1.0"" encoding=""UTF-8""?><kml xmlns=""http://www.opengis.net/kml/2.2""><Document><GroundOverlay>" &
            "<name>small</name><Icon><href>overlay.png</href></Icon>" &
            "<LatLonBox><north>45.5</north><south>45</south><east>10</east><west>9</west></LatLonBox></GroundOverlay></Document></kml>")
        Dim lLoaded As MapAndImage = FunctionsMapLoad.LoadMapTiledFromKmlKmz(Path.Combine(lDir, "small.kml"), True, True)
        ' The joined image is written beside the KML and named after it (small.jpg), not after the
        ' overlay's PNG.
        Assert.True(File.Exists(Path.Combine(lDir, "small.jpg")))
        Assert.Equal(New Size(100, 80), lLoaded.lMapImage.GetSize)
        ' The loaded map is checked for preset id 3857.
        Assert.Equal(3857, lLoaded.lMap.projectionPreset.idProjectionPreset)
        ' The bounds must equal the LatLonBox: north 45.5, south 45, east 10, west 9.
        AssertBounds(lLoaded.lMap, 9, 45, 10, 45.5, 6)
        ' the same corners as a LatLonQuad, one corner a line, after a comment
        File.WriteAllText(Path.Combine(lDir, "quad.kml"),
            "<?xml version=""1.0"" encoding=""UTF-8""?><kml xmlns=""http://www.opengis.net/kml/2.2"" xmlns:gx=""http://www.google.com/kml/ext/2.2""><Document><GroundOverlay>" &
            "<!-- scanned sheet --><name>quad</name><Icon><href>overlay.png</href></Icon>" &
            "<gx:LatLonQuad><coordinates>9,45" & vbLf & "10,45" & vbLf & "10,45.5" & vbLf & "9,45.5</coordinates></gx:LatLonQuad></GroundOverlay></Document></kml>")
        ' The quad corners span the same box, so the same bounds are expected as from the
        ' LatLonBox.
        AssertBounds(FunctionsMapLoad.LoadMapTiledFromKmlKmz(Path.Combine(lDir, "quad.kml"), True, True).lMap, 9, 45, 10, 45.5, 6)
    End Sub

    <Fact>
    Public Sub MBTiles_TilesJoinedAndPlacedByZoomColumnAndRow()
        LoadDefs()
        Dim lDir As String = NewDir()
        Dim lFile As String = Path.Combine(lDir, "two.mbtiles")
        ' One blank 256 x 256 PNG serves as the data of every tile row.
        Dim lPng As Byte()
        Using lBmp As New Bitmap(256, 256), lMs As New MemoryStream
            lBmp.Save(lMs, ImageFormat.Png)
            lPng = lMs.ToArray
        End Using
        Using lConn As New SQLiteConnection("Data Source=" & lFile)
            lConn.Open()
            Using lCmd As SQLiteCommand = lConn.CreateCommand
                ' The metadata row declares the tiles as PNG. The tiles table has the MBTiles
                ' columns that the loader queries.
                lCmd.CommandText = "CREATE TABLE metadata (name text, value text); INSERT INTO metadata VALUES ('format', 'png');" &
                                                      "CREATE TABLE tiles (zoom_level integer, tile_column integer, tile_row integer, tile_data blob)"
                lCmd.ExecuteNonQuery()
                ' zoom 3, columns 4 and 5 (0 to 90 E), TMS row 5 (tile row 2 from the top: 40.98 to 66.51 N)
                lCmd.CommandText = "INSERT INTO tiles VALUES (3, @col, 5, @data)"
                ' @data stays fixed, while @col is added once and its value changed for each
                ' insert, giving one row per column.
                lCmd.Parameters.AddWithValue("@data", lPng)
                lCmd.Parameters.Add(New SQLiteParameter("@col"))
                For lCol As Integer = 4 To 5
                    lCmd.Parameters("@col").Value = lCol
                    lCmd.ExecuteNonQuery()
                Next
            End Using
        End Using
        Dim lLoaded As MapAndImage = FunctionsMapLoad.LoadMapTiledFromRMapMBTiles(lFile, True, True)
        ' Two tiles side by side: 2 x 256 = 512 pixels wide and one tile, 256 pixels, high.
        Assert.Equal(New Size(512, 256), lLoaded.lMapImage.GetSize)
        ' The joined image is written beside the .mbtiles file, named after it with the format's
        ' extension.
        Assert.True(File.Exists(Path.Combine(lDir, "two.png")))
        Assert.Equal(3857, lLoaded.lMap.projectionPreset.idProjectionPreset)
        ' Zoom 3 has 8 columns of 45 degrees each: column 4 starts at -180 + 4 x 45 = 0 and column
        ' 5 ends at 90. TMS row 5 counted from the bottom is row 8 - 1 - 5 = 2 from the top. Its
        ' top is atan(sinh(pi x (1 - 2 x 2 / 8))) = atan(sinh(pi / 2)), about 66.51, and its
        ' bottom is atan(sinh(pi / 4)), about 40.98.
        AssertBounds(lLoaded.lMap, 0, Functions.RadToDeg(Math.Atan(Math.Sinh(Math.PI / 4))), 90, Functions.RadToDeg(Math.Atan(Math.Sinh(Math.PI / 2))), 5)
    End Sub

    <Fact>
    Public Sub MBTiles_StopWhileJoiningReleasesTheImage()
        LoadDefs()
        ' Zoom 4 has 16 x 16 tiles. Tiles (0, 0) and (15, 15) lie at opposite corners, so the
        ' joined image covers the whole 4096 x 4096 grid.
        Dim lFile As String = Path.Combine(NewDir(), "corners.mbtiles")
        Dim lPng As Byte()
        Using lBmp As New Bitmap(256, 256), lMs As New MemoryStream
            lBmp.Save(lMs, ImageFormat.Png)
            lPng = lMs.ToArray
        End Using
        Using lConn As New SQLiteConnection("Data Source=" & lFile)
            lConn.Open()
            Using lCmd As SQLiteCommand = lConn.CreateCommand
                ' zoom 4, the two corner tiles: a 4096 x 4096 image to join
                lCmd.CommandText = "CREATE TABLE metadata (name text, value text); INSERT INTO metadata VALUES ('format', 'png');" &
                                   "CREATE TABLE tiles (zoom_level integer, tile_column integer, tile_row integer, tile_data blob);" &
                                   "INSERT INTO tiles VALUES (4, 0, 0, @data); INSERT INTO tiles VALUES (4, 15, 15, @data)"
                lCmd.Parameters.AddWithValue("@data", lPng)
                lCmd.ExecuteNonQuery()
            End Using
        End Using
        ' the user stops the load at the first tile, five times
        Dim lStop As FunctionsMapLoad.ProgressChangedEventHandler = Sub(p, m) FunctionsMapLoad.mStop = True
        ' The handler sets the shared FunctionsMapLoad.mStop flag on the first progress report,
        ' which stops the load in the middle of joining.
        AddHandler FunctionsMapLoad.ProgressChanged, lStop
        Dim lMemory As Func(Of Long) = Function()
                                           ' Collecting and then waiting for finalizers lets
                                           ' unmanaged image memory held by unreachable objects be
                                           ' freed before the working set is read.
                                           GC.Collect() : GC.WaitForPendingFinalizers()
                                           Return Process.GetCurrentProcess().WorkingSet64
                                       End Function
        Dim lBefore As Long
        Try
            ' A first stopped load runs before the baseline is taken, so memory that the loader
            ' allocates only once is already counted in lBefore.
            Assert.Null(FunctionsMapLoad.LoadMapTiledFromRMapMBTiles(lFile, True, True).lMap)
            lBefore = lMemory()
            For i As Integer = 1 To 5
                ' A Nothing lMap is how a stopped load shows in the result.
                Assert.Null(FunctionsMapLoad.LoadMapTiledFromRMapMBTiles(lFile, True, True).lMap)
            Next
        Finally
            ' The handler is removed in Finally, so loads in other tests are not stopped by it.
            RemoveHandler FunctionsMapLoad.ProgressChanged, lStop
        End Try
        ' each image is 64 MB
        Dim lGrowth As Long = lMemory() - lBefore
        ' 4096 x 4096 pixels x 4 bytes is 64 MB. If any one of the five stopped loads kept its
        ' image, the growth would reach this limit.
        Assert.True(lGrowth < 64 * 1024 * 1024, "grew by " & lGrowth & " bytes")
    End Sub

    <Fact>
    Public Sub CompeGpsTwoNav_PaletteMapWrittenAndReadBack()
        ' a palette map of two tiles side by side: each tile read back from the offset written for it
        Dim lFile As String = Path.Combine(NewDir(), "palette.rmap")
        ' The width 456 is 256 + 200: one full tile and one 200 pixel wide tile. The palette has
        ' two entries, which are checked after reading.
        Dim lOut As New FunctionsCompeGpsTwoNav With {.TwoNavImg = FunctionsCompeGpsTwoNav.cTwoNavImgPalette, .TwoNavWidth = 456, .TwoNavHeight = 256, .TwoNavBpp = 8,
            .TwoNavTileWidth = 256, .TwoNavTileHeight = 256, .TwoNavPaletteNum = 2, .TwoNavPalette = {Color.Black, Color.White}}
        lOut.TwoNavInfo = New Cartography.FunctionsMap.CompeGpsInfoType With {.CompeGpsProjection = "2,UTM", .CompeGpsDatum = "WGS 84", .CompeGpsBitmap = "palette.png", .CompeGpsBitmapWidth = 456, .CompeGpsBitmapHeight = 256}
        ' One zoom level of two tiles across and one down, matching the two tiles added below.
        Dim lLevel As New FunctionsCompeGpsTwoNav.TwoNavZoomLevelType With {.TileWidth = 256, .TileHeight = 256, .NumTilesWidth = 2, .NumTilesHeight = 1}
        ' The two buffers differ in content and length, so reading a tile from the wrong offset or
        ' with the wrong length shows in the byte comparisons.
        lLevel.Tiles.Add(New FunctionsCompeGpsTwoNav.TwoNavTileType With {.MapType = 1, .TileWidth = 256, .TileHeight = 256, .Buffer = {1, 2, 3}})
        lLevel.Tiles.Add(New FunctionsCompeGpsTwoNav.TwoNavTileType With {.MapType = 1, .TileWidth = 200, .TileHeight = 256, .Buffer = {4, 5, 6, 7}})
        lOut.TwoNavZoomLevels.Add(lLevel)
        lOut.WriteFile(lFile)
        ' The constructor with a path reads the file just written.
        Dim lIn As New FunctionsCompeGpsTwoNav(lFile)
        Assert.Equal(Color.White.ToArgb, lIn.TwoNavPalette(1).ToArgb)
        Dim lTiles As List(Of FunctionsCompeGpsTwoNav.TwoNavTileType) = lIn.TwoNavZoomLevels(0).Tiles
        Assert.Equal(New Byte() {1, 2, 3}, lTiles(0).Buffer)
        Assert.Equal(New Byte() {4, 5, 6, 7}, lTiles(1).Buffer)
        ' The narrower last tile must keep its own 200 x 256 size rather than the level's tile
        ' size.
        Assert.Equal(200, lTiles(1).TileWidth)
        Assert.Equal(256, lTiles(1).TileHeight)
        Assert.Equal("WGS 84", lIn.TwoNavInfo.CompeGpsDatum)
    End Sub

    <Fact>
    Public Sub CompeGpsTwoNav_AbsentTileLeftBlank()
        ' two tiles side by side, the second absent (its offset 0): the map loads with the first tile in place
        LoadDefs()
        Dim lDir As String = NewDir(), lFile As String = Path.Combine(lDir, "gap.rmap")
        ' One 16 x 16 SteelBlue PNG is used as the data of both tiles.
        MakeImage(Path.Combine(lDir, "tile.png"), 16, 16, ImageFormat.Png)
        Dim lOut As New FunctionsCompeGpsTwoNav With {.TwoNavImg = FunctionsCompeGpsTwoNav.cTwoNavImgNormal, .TwoNavWidth = 32, .TwoNavHeight = 16, .TwoNavBpp = 24, .TwoNavTileWidth = 16, .TwoNavTileHeight = 16}
        lOut.TwoNavInfo = New Cartography.FunctionsMap.CompeGpsInfoType With {.CompeGpsProjection = "1,Map", .CompeGpsDatum = "WGS 84", .CompeGpsCoordinates = Cartography.FunctionsMap.CompeGpsCoordinatesType.LatLon, .CompeGpsBitmap = "gap.png", .CompeGpsBitmapWidth = 32, .CompeGpsBitmapHeight = 16}
        ' The calibration points are pixel (0, 0) at 9 E 46 N, (32, 0) at 11 E 46 N and (32, 16)
        ' at 11 E 45 N: the 32 x 16 image spans 2 by 1 degrees.
        For Each p As Integer() In {New Integer() {0, 0, 9, 46}, New Integer() {32, 0, 11, 46}, New Integer() {32, 16, 11, 45}}
            lOut.TwoNavInfo.CompeGpsCalibration.Add(New Cartography.FunctionsMap.CompeGpsCalibrationType With {.x = p(0), .y = p(1), .zone = "", .coordX = p(2), .coordY = p(3)})
        Next
        Dim lLevel As New FunctionsCompeGpsTwoNav.TwoNavZoomLevelType With {.TileWidth = 16, .TileHeight = 16, .NumTilesWidth = 2, .NumTilesHeight = 1}
        For i As Integer = 0 To 1
            lLevel.Tiles.Add(New FunctionsCompeGpsTwoNav.TwoNavTileType With {.Buffer = File.ReadAllBytes(Path.Combine(lDir, "tile.png"))})
        Next
        lOut.TwoNavZoomLevels.Add(lLevel)
        lOut.WriteFile(lFile)
        ' the second tile's offset: 71-byte header, one level offset, 16-byte level header, first tile's offset
        Using fs As FileStream = File.OpenWrite(lFile)
            ' 71 + 8 + 16 + 8 = 103 is where the second tile's 8-byte offset starts.
            fs.Position = 71 + 8 + 16 + 8
            ' Eight zero bytes make that offset 0, which marks the tile as absent.
            fs.Write(New Byte(7) {}, 0, 8)
        End Using
        ' The joined image is written as gap.png, the bitmap name in the info block, and is read
        ' back below.
        Dim lLoaded As MapAndImage = FunctionsMapLoad.LoadMapTiledFromCompeGPSTwoNav(lFile, True, True)
        AssertBounds(lLoaded.lMap, 9, 45, 11, 46, 6)
        Using lBmp As New Bitmap(Path.Combine(lDir, "gap.png"))
            ' Pixel (8, 8) lies in the first tile (x 0 to 15), so it keeps the tile's colour.
            ' Pixel (24, 8) lies in the absent second tile (x 16 to 31) and must not have that
            ' colour.
            Assert.Equal(Color.SteelBlue.ToArgb, lBmp.GetPixel(8, 8).ToArgb)
            Assert.NotEqual(Color.SteelBlue.ToArgb, lBmp.GetPixel(24, 8).ToArgb)
        End Using
    End Sub

    <Fact>
    Public Sub OziMap_LatitudeLongitudePoints()
        LoadDefs()
        Dim lDir As String = NewDir()
        MakeImage(Path.Combine(lDir, "ozi.png"), 100, 50, ImageFormat.Png)
        ' Builds one OziExplorer calibration line: latitude 45 degrees and latMin minutes N,
        ' longitude 9 degrees 0 minutes E, at pixel (x, y).
        Dim lPoint As Func(Of Integer, Integer, Integer, Integer, String) = Function(n, x, y, latMin) $"Point0{n},xy,{x},{y},in, deg,45,{latMin}.0,N,9,0.0,E, grid,   ,           ,           ,"
        ' Point01 at pixel (0, 0) is 45 degrees 30 minutes, or 45.5 N, 9 E. Point02 at (0, 50) is
        ' 45 N 9 E. Point03 at (100, 50) is 45 N 10 E. Together they span 9 to 10 E and 45 to 45.5
        ' N on the 100 x 50 image.
        File.WriteAllLines(Path.Combine(lDir, "ozi.map"), {
            "OziExplorer Map Data File Version 2.2", "Test", "ozi.png", "1 ,Map Code,", "WGS 84,,   0.0000,   0.0000,WGS 84",
            "Reserved 1", "Reserved 2", "Magnetic Variation,,,E", "Map Projection,Latitude/Longitude,PolyCal,No,AutoCalOnly,No,BSBUseWPX,No",
            lPoint(1, 0, 0, 30), lPoint(2, 0, 50, 0), "Point03,xy,100,50,in, deg,45,0.0,N,10,0.0,E, grid,   ,           ,           ,",
            "Projection Setup,,,,,,,,,,", "IWH,Map Image Width/Height,100,50"})
        Dim lLoaded As MapAndImage = FunctionsMapLoad.LoadMapFromOzi(Path.Combine(lDir, "ozi.map"))
        ' The projection id must be 1029 and the datum id 6326 after reading the
        ' Latitude/Longitude map.
        Assert.Equal(1029, lLoaded.lMap.projectionPreset.projection.idProjection)
        Assert.Equal(6326, lLoaded.lMap.datum.idDatum)
        AssertBounds(lLoaded.lMap, 9, 45, 10, 45.5, 6)
        ' a datum that OziExplorer names but the datum list does not know stops the load
        File.WriteAllLines(Path.Combine(lDir, "ozi.map"), File.ReadAllLines(Path.Combine(lDir, "ozi.map")).Select(Function(l) If(l.StartsWith("WGS 84,"), "Pulkovo 1942,,0,0,WGS 84", l)))
        ' ThrowsAny accepts an exception of any type, as long as its message names the unknown
        ' datum.
        Dim ex As Exception = Assert.ThrowsAny(Of Exception)(Function() FunctionsMapLoad.LoadMapFromOzi(Path.Combine(lDir, "ozi.map")))
        Assert.Contains("Pulkovo 1942", ex.Message)
    End Sub

End Class
