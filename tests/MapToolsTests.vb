Imports Cartography
Imports Cartography.FunctionsCoord
Imports System.Drawing
Imports System.IO
Imports Xunit

' Map tools panel jobs: crop and resize a calibrated raster map (FunctionsMap, as the panel's Save
' buttons run them) and check the corners of the new map.
Public Class MapToolsTests

    ' A 400 x 300 image in UTM zone 32N, 10 m a pixel, its top left corner at (500000, 5000000),
    ' calibrated on its four corners.
    Private Shared Function CalibratedMap(ByRef datum As XsdDatums.datumType) As XsdMap.map
        ' The map needs the global unit, datum and projection tables, which are read straight from
        ' the data folder's XML files.
        Dim lDir As String = DataFolder()
        Cartography.App.gConversionUnits = Load(Of XsdConversionUnits.conversionUnits)(Path.Combine(lDir, "ConversionUnits.xml"))
        Cartography.App.gDatums = Load(Of XsdDatums.datums)(Path.Combine(lDir, "Datums.xml"))
        Cartography.App.gProjections = Load(Of XsdProjections.projections)(Path.Combine(lDir, "Projections.xml"))
        ' The datum is returned through ByRef, so the test holds the same datum that placed the
        ' corners.
        datum = Cartography.FunctionsXml.GetDatumById(Cartography.App.gDatums, 6326)
        Dim map As New XsdMap.map With {.filename = "map.png", .size = New XsdMap.sizeType With {.width = 400, .height = 300}, .gref = New XsdMap.grefType}
        map.metadata = New XsdMap.metadataType With {.name = "Test"}
        map.datum = New XsdMap.datumType With {.idDatum = 6326, .name = "WGS 84"}
        map.projectionPreset = New XsdMap.projectionPresetType With {.name = "UTM 32N", .projection = New XsdMap.projectionType With {
            .idProjection = 9807, .name = "Transverse Mercator", .idUnit = 9001, .centerLon = 9, .centerLat = 0, .scaleX = 0.9996D, .scaleY = 0.9996D, .falseEasting = 500000}}
        For Each p As Point In {New Point(0, 0), New Point(400, 0), New Point(400, 300), New Point(0, 300)}
            ' At 10 m a pixel with rows going down, pixel (400, 300) becomes E 504000 N 4997000.
            Dim geo As GeoCoordRad = New CartMeters(500000 + p.X * 10, 5000000 - p.Y * 10, 0).ProjectionInverse(datum, map.projectionPreset.projection)
            map.gref.grefpntCollection.Add(New XsdMap.grefpntType With {.x = p.X, .y = p.Y, .lon = CDec(Functions.RadToDeg(geo.Longitude)), .lat = CDec(Functions.RadToDeg(geo.Latitude))})
        Next
        ' The transform coefficients and the cover are derived from the calibration points, so
        ' they are worked out only after all four corners are added. PixToDist in AssertCorner
        ' relies on them.
        Cartography.FunctionsMap.EvaluateCoeffFor(map)
        Cartography.FunctionsMap.EvaluateCoeffInv(map)
        Cartography.FunctionsMap.EvaluateCoverMap(map)
        Return map
    End Function

    ''' <summary>
    ''' Reads any of the XML tables with XmlSerializer for type T.
    ''' </summary>
    Private Shared Function Load(Of T)(ByVal file As String) As T
        Using lReader As New StreamReader(file)
            Return CType(New Xml.Serialization.XmlSerializer(GetType(T)).Deserialize(lReader), T)
        End Using
    End Function

    Private Shared Sub AssertCorner(ByVal map As XsdMap.map, ByVal pix As Point, ByVal x As Double, ByVal y As Double)
        ' Converts the pixel at zoom 1 with no offset. The Y check is exact to whole metres, since
        ' precision is 0.
        Dim met As CartMeters = Cartography.Functions.PixToDist(1, pix, New Point(0, 0), map)
        Assert.Equal(x, met.X, 0)
        Assert.Equal(y, met.Y, 0)
    End Sub

    <Fact>
    Public Sub CropAndResize_NewCornersKeepTheirPlaces()
        Dim datum As XsdDatums.datumType = Nothing
        Dim map As XsdMap.map = CalibratedMap(datum)
        Using pic As New WinForm.PictureBoxPlus
            ' A blank 24-bit image the size of the map stands in the picture box that the crop and
            ' resize read.
            pic.LoadImage(New ImgFreeimage.ImgFreeimage(400, 300, 24))

            ' The crop starts at pixel (100, 50), which is E 500000 + 100 x 10 = 501000, N 5000000
            ' - 50 x 10 = 4999500. Its far corner at (200, 100) is E 503000 N 4998500.
            Dim cropped As FunctionsMap.CroppedMap = FunctionsMap.CropMap(pic, map, New Rectangle(100, 50, 200, 100))
            Assert.Equal(200, cropped.lMap.size.width)
            Assert.Equal(100, cropped.lMap.size.height)
            Assert.Equal(New Size(200, 100), cropped.lImage.GetSize)
            AssertCorner(cropped.lMap, New Point(0, 0), 501000, 4999500)
            AssertCorner(cropped.lMap, New Point(200, 100), 503000, 4998500)
            cropped.lImage.Dispose()

            ' At 50 percent the image becomes 200 x 150 at 20 m a pixel. The corner (200, 150) is
            ' still E 504000 N 4997000, the original far corner.
            Dim resized As FunctionsMap.ResizedMap = FunctionsMap.ResizeMap(pic, map, 50, "Bilinear")
            Assert.Equal(New Size(200, 150), resized.lImage.GetSize)
            Assert.Equal(200, resized.lMap.size.width)
            AssertCorner(resized.lMap, New Point(0, 0), 500000, 5000000)
            AssertCorner(resized.lMap, New Point(200, 150), 504000, 4997000)
            resized.lImage.Dispose()
        End Using
    End Sub

End Class
