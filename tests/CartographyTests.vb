Imports System.IO
Imports Cartography
Imports Cartography.FunctionsCoord
Imports Xunit

' Coordinates, datums, distances and map calibration of the Cartography library, checked against
' published examples.
Public Class CartographyTests

    ''' <summary>
    ''' Builds a datum from its semi-major axis and inverse flattening: f = 1/invFlattening, e² =
    ''' f(2 − f), b = a(1 − f), second eccentricity √(e²/(1 − e²)). For WGS 84 (298.257223563), f ≈
    ''' 0.0033528 and e² ≈ 0.0066944. Only the Z shift, Z rotation and scale come from the optional
    ''' arguments, and they default to 0.
    ''' </summary>
    Private Shared Function Datum(id As Integer, name As String, rMajor As Double, invFlattening As Double,
                                                                Optional dz As Double = 0, Optional rz As Double = 0, Optional ds As Double = 0) As XsdDatums.datumType
        Dim f As Double = 1 / invFlattening
        Dim e2 As Double = f * (2 - f)
        Dim d As New XsdDatums.datumType
        d.idDatum = id : d.name = name : d.idUnit = 9001 : d.greenwichLon = 0
        d.rMajor = rMajor : d.rMinor = rMajor * (1 - f) : d.invFlattening = invFlattening : d.flattening = f
        d.eccentricity = Math.Sqrt(e2) : d.eccentricitySec = Math.Sqrt(e2 / (1 - e2))
        d.centerZ = dz : d.rotationZ = rz : d.scaling = ds
        Return d
    End Function

    ''' <summary>
    ''' This registers metre, id 9001, as the only conversion unit in the shared
    ''' App.gConversionUnits. Every datum and projection built in these tests names idUnit 9001.
    ''' </summary>
    Shared Sub New()
        Dim metre As New XsdConversionUnits.conversionUnitType
        metre.idUnit = 9001 : metre.type = "length" : metre.scale = 1 : metre.name = "Metre" : metre.nick = "m"
        App.gConversionUnits = New XsdConversionUnits.conversionUnits
        App.gConversionUnits.conversionUnitCollection.Add(metre)
    End Sub

    ''' <summary>
    ''' Converts degrees, minutes and seconds to radians, taking the sign from deg alone. Rad(-73,
    ''' 30) is −73.5°. As a tolerance, Rad(0, 0, 0.001) is 0.001″, about 4.85e-9 rad.
    ''' </summary>
    Private Shared Function Rad(deg As Double, Optional min As Double = 0, Optional sec As Double = 0) As Double
        Return Functions.DegToRad(If(deg < 0, -1, 1) * (Math.Abs(deg) + min / 60 + sec / 3600))
    End Function

    <Fact>
    Public Sub GeographicToUtmAndBack_SnyderExample()
        ' Snyder, Map Projections - A Working Manual, p. 269: 40°30'N 73°30'W on Clarke 1866, zone 18
        Dim clarke As XsdDatums.datumType = Datum(6008, "Clarke 1866", 6378206.4, 294.978698214)
        ' Longitude comes first, then latitude, then height.
        Dim geo As New GeoCoordRad(Rad(-73, 30), Rad(40, 30), 0)
        Dim utm As GeoCoordUTM = geo.ToGeoCoordUTM(clarke)
        Assert.Equal(18, utm.Zone)
        Assert.Equal("N"c, utm.ZoneNS)
        ' Projected values are checked to 0.1 m. The round trip is checked to 1e-8 rad, about 6 cm
        ' on the ground.
        Assert.Equal(627106.5, utm.X, 0.1)
        Assert.Equal(4484124.4, utm.Y, 0.1)
        ' A new GeoCoordUTM is built from zone, hemisphere, X and Y alone, so the inverse depends
        ' only on these four values.
        Dim back As GeoCoordRad = New GeoCoordUTM(utm.Zone, utm.ZoneNS, utm.X, utm.Y).ToGeoCoordRad(clarke)
        Assert.Equal(geo.Longitude, back.Longitude, 0.00000001)
        Assert.Equal(geo.Latitude, back.Latitude, 0.00000001)
    End Sub

    <Fact>
    Public Sub DatumShiftBetweenWgs84AndWgs72_EpsgExample()
        ' EPSG Guidance Note 7-2, position vector transformation WGS 72 to WGS 84:
        ' 55°N 4°E h 0 (WGS 72) is 55°00'00.0896"N 4°00'00.554"E h 3.22 m (WGS 84)
        Dim wgs84 As XsdDatums.datumType = Datum(6326, "WGS 84", 6378137, 298.257223563)
        ' The shift is given as in the cited example: 4.5 m along Z, 0.554″ about Z and a scale of
        ' 0.219 ppm.
        Dim wgs72 As XsdDatums.datumType = Datum(6322, "WGS 72", 6378135, 298.26, 4.5, 0.554, 0.219)
        Dim on84 As GeoCoordRad = Functions.ConvDatum(New GeoCoordRad(Rad(4), Rad(55), 0), wgs72, wgs84)
        ' 0.001″ of latitude is about 3 cm on the ground.
        Assert.Equal(Rad(55, 0, 0.0896), on84.Latitude, Rad(0, 0, 0.001))
        Assert.Equal(Rad(4, 0, 0.554), on84.Longitude, Rad(0, 0, 0.001))
        Assert.Equal(3.22, on84.Height, 0.005)
        ' The reverse shift must return the start point to 0.0001″, a tenth of the forward
        ' tolerance (about 3 mm).
        Dim on72 As GeoCoordRad = Functions.ConvDatum(on84, wgs84, wgs72)
        Assert.Equal(Rad(55), on72.Latitude, Rad(0, 0, 0.0001))
        Assert.Equal(Rad(4), on72.Longitude, Rad(0, 0, 0.0001))
    End Sub

    <Fact>
    Public Sub DistanceAndAzimuth_VincentyExample()
        ' Vincenty (1975): Flinders Peak to Buninyong, 54972.271 m at azimuth 306°52'05.37"
        Dim grs80 As XsdDatums.datumType = Datum(6019, "GRS 1980", 6378137, 298.257222101)
        Dim flinders As New GeoCoordRad(Rad(144, 25, 29.5244), Rad(-37, 57, 3.7203), 0)
        Dim buninyong As New GeoCoordRad(Rad(143, 55, 35.3839), Rad(-37, 39, 10.1561), 0)
        ' The distance is checked to a millimetre and the azimuth to 0.01″.
        Assert.Equal(54972.271, Functions.OrthodromicDistance(flinders, buninyong, grs80), 0.001)
        Assert.Equal(Rad(306, 52, 5.37), Functions.ComputeAzimuth(flinders, buninyong, grs80), Rad(0, 0, 0.01))
    End Sub

    <Fact>
    Public Sub ThreePointCalibration_OppositePointsSwapAColumn()
        ' Top-left then bottom-right about the image centre: the second pivot is zero, so a column swap
        Dim x(,) As Double = {{-500, -400, 1}, {500, 400, 1}, {200, -300, 1}}
        ' The system is a·X + b·Y + c = value. With (2, 3, 10): 2·(−500) + 3·(−400) + 10 = −2190,
        ' 2·500 + 3·400 + 10 = 2210, and 2·200 + 3·(−300) + 10 = −490.
        Dim coeff() As Double = Functions.LinearEqSystem(x, {-2190, 2210, -490})
        Assert.Equal(2, coeff(0), 0.000001)
        Assert.Equal(3, coeff(1), 0.000001)
        Assert.Equal(10, coeff(2), 0.000001)
    End Sub

    <Fact>
    Public Sub OziMapCalibrationIsRead()
        Dim file As String = Path.Combine(Path.GetTempPath(), Guid.NewGuid().ToString("N") & ".map")
        ' Point01 and Point02 are given as degrees and decimal minutes with a hemisphere letter:
        ' 45° 30′ N is 45.5, and 45° 20′ S is −45.333333. Point03 is given as a UTM grid point in
        ' zone 32 S. Point04 is empty, and only three points are expected. The MMPLL lines give
        ' the corners, NW first.
        IO.File.WriteAllLines(file, {
            "OziExplorer Map Data File Version 2.2", "Test map", "test.jpg", "1 ,Map Code,",
            "WGS 84,WGS 84,   0.0000,   0.0000,WGS 84", "Reserved 1", "Reserved 2", "Magnetic Variation,,,E",
            "Map Projection,Latitude/Longitude,PolyCal,No,AutoCalOnly,No,BSBUseWPX,No",
            "Point01,xy,    0,    0,in, deg,  45, 30.0000,N,   9, 15.0000,E, grid,   ,           ,           ,N",
            "Point02,xy, 1000,  800,in, deg,  45, 20.0000,S,   9, 30.0000,W, grid,   ,           ,           ,N",
            "Point03,xy,  500,  400,in, deg,    ,        ,N,    ,        ,E, grid, 32,   512345.5,  5012345.0,S",
            "Point04,xy,     ,     ,ex, deg,    ,        ,N,    ,        ,W, grid,   ,           ,           ,N",
            "Projection Setup,,,,,,,,,,", "MM0,Yes",
            "MMPLL,1,   9.250000,  45.500000", "MMPLL,2,   9.500000,  45.500000",
            "MMPLL,3,   9.500000,  45.333333", "MMPLL,4,   9.250000,  45.333333",
            "MM1B,25.5", "IWH,Map Image Width/Height,1000,800"})
        Try
            Dim ozi As New FunctionsOzi(file)
            Assert.Equal("WGS 84", ozi.OziDatum)
            Assert.Equal("Latitude/Longitude", ozi.OziProjectionName)
            Assert.Equal(3, ozi.OziGrefPntCollection.Length)
            With ozi.OziGrefPntCollection(0)
                Assert.Equal("L"c, .latlonUtm)
                Assert.Equal(45.5D, .lat)
                Assert.Equal(9.25D, .lon)
            End With
            ' 20/60 does not terminate, so this value is compared within 1e-6.
            Assert.Equal(-45.333333, CDbl(ozi.OziGrefPntCollection(1).lat), 0.000001)
            Assert.Equal(-9.5D, ozi.OziGrefPntCollection(1).lon)
            With ozi.OziGrefPntCollection(2)
                Assert.Equal("U"c, .latlonUtm)
                Assert.Equal("32", .zone)
                Assert.Equal("S"c, .zoneNS)
                Assert.Equal(512345.5D, .coordX)
                ' .x is Point03's pixel column (500), separate from coordX, its UTM easting.
                Assert.Equal(500, .x)
            End With
            Assert.Equal(9.25D, ozi.OziNWLon)
            Assert.Equal(45.333333D, ozi.OziSELat)
            Assert.Equal(1000, ozi.OziSizeWidth)
            ' read again into the same instance: the same three points, none kept from the first read
            ozi.ReadFile(file)
            Assert.Equal(3, ozi.OziGrefPntCollection.Length)
        Finally
            IO.File.Delete(file)
        End Try
    End Sub

    <Fact>
    Public Sub OziMagneticVariation_WrittenAndReadOnCommaCulture()
        ' 2° 30.5' E written and read back where the decimal separator is a comma
        Dim file As String = Path.Combine(Path.GetTempPath(), Guid.NewGuid().ToString("N") & ".map")
        ' Under the Italian culture the decimal separator is a comma. The Finally restores the
        ' original culture so later tests on this thread are not affected.
        Dim lCulture As Globalization.CultureInfo = Threading.Thread.CurrentThread.CurrentCulture
        Threading.Thread.CurrentThread.CurrentCulture = New Globalization.CultureInfo("it-IT")
        Try
            ' 2° 30.5′ is 2 + 30.5/60 = 2.508333…°. The map is written with no calibration points.
            Dim ozi As New FunctionsOzi With {.OziMagneticVariation = 2.5D + 0.5D / 60D, .OziGrefPntCollection = {}}
            ozi.WriteFile(file)
            ' A precision of 6 rounds both sides to six decimals before comparing.
            Assert.Equal(2.508333, CDbl(New FunctionsOzi(file).OziMagneticVariation), 6)
        Finally
            Threading.Thread.CurrentThread.CurrentCulture = lCulture
            IO.File.Delete(file)
        End Try
    End Sub

    <Fact>
    Public Sub InDeg_WrappingRange()
        ' 350..10 holds 359.5; 170..-170 on the [-180, 180) scale holds -175
        Assert.True(Functions.InDeg(359.5, 350, 10))
        Assert.True(Functions.InDeg(-175, 170, -170))
        ' The range 350..10 passes through 0, not 180.
        Assert.False(Functions.InDeg(180, 350, 10))
    End Sub

    <Fact>
    Public Sub OpenLocationCode_PublishedExample()
        ' Open Location Code specification: 47.365590, 8.524997 is 8FVC9G8F+6X
        Dim geo As New GeoCoordRad(Functions.DegToRad(8.524997), Functions.DegToRad(47.36559), 0)
        ' Ten digits: eight before the '+' and two after.
        Dim olc As GeoCoordOLC = geo.ToGeoCoordOLC(10)
        Assert.Equal("8FVC9G8F+6X", olc.OpenLocationCode)
        Dim back As GeoCoordRad = olc.ToGeoCoordRad("", 0, "", "")
        ' 0.000125° is the side of a ten-digit cell, so decoding must land within one cell of the
        ' input.
        Assert.Equal(47.36559, Functions.RadToDeg(back.Latitude), 0.000125)
        Assert.Equal(8.524997, Functions.RadToDeg(back.Longitude), 0.000125)
    End Sub

    <Fact>
    Public Sub SunPosition_NoonFollowsTheEquationOfTime()
        ' On 3 November the equation of time is about +16.4 min: at Greenwich the sun is due south
        ' at about 11:44 UTC
        Dim sun = FunctionsStats.CalcSunPosition(New GeoCoordRad(0, Rad(51.5), 0), New Date(2024, 11, 3, 11, 44, 0))
        ' The azimuth is compared with 180 within 0.5, so the value is expected in degrees despite
        ' the name; due south is 180.
        Assert.Equal(180, sun.azimuthRad, 0.5)
    End Sub

    <Fact>
    Public Sub OrthographicCentredOnTheNorthPole_InverseGivesThePointBack()
        Dim wgs84 As XsdDatums.datumType = Datum(6326, "WGS 84", 6378137, 298.257223563)
        ' Centred on the pole (centerLat 90). The point at 30°E 60°N lies in the visible
        ' hemisphere.
        Dim proj As New XsdMap.projectionType With {.idProjection = 9840, .idUnit = 9001, .centerLon = 0, .centerLat = 90}
        Dim geo As New GeoCoordRad(Rad(30), Rad(60), 0)
        Dim back As GeoCoordRad = PjOrthographic.OrthographicInv(PjOrthographic.OrthographicFor(geo, wgs84, proj), wgs84, proj)
        ' 1e-9 rad is about 6 mm on the ground.
        Assert.Equal(geo.Longitude, back.Longitude, 0.000000001)
        Assert.Equal(geo.Latitude, back.Latitude, 0.000000001)
    End Sub

End Class
