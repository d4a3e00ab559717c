Imports System.Math

''' <summary>
''' Coordinate types of the library and their conversions: geographic coordinates in radians,
''' projected (cartesian) coordinates, UTM, geocentric (ECEF), Open Location Code, GEOREF, USNG,
''' MGRS, British and Irish national grids, and the text shown for a coordinate.
''' Lengths are in metres; datum axes are scaled to metres with the datum's length unit.
''' </summary>
Public Module FunctionsCoord

    ' EPSG codes used by the grids with a fixed reference system
    Private Const cIdDatumWGS84 As Integer = 6326
    ''' <summary>
    ''' Unit id written into every projection that TMProjection builds, so UTM, BNG and IG eastings
    ''' and northings are handled in metres.
    ''' </summary>
    Private Const cIdUnitMetre As Integer = 9001
    ' EPSG method codes handled by ProjectionForward / ProjectionInverse
    Private Const cIdProjTransverseMercator As Integer = 9807

    ''' <summary>Letters of the grids (I is never used; GEOREF and USNG/MGRS leave out O too)</summary>
    Private Const cLettersGeoRef As String = "ABCDEFGHJKLMNPQRSTUVWXYZ"
    Private Const cLettersGrid As String = "ABCDEFGHJKLMNOPQRSTUVWXYZ"
    ''' <summary>
    ''' One letter per 8° latitude band starting at -80°, C (index 0) to X (index 19); indexes 0 to
    ''' 9 are the southern bands.
    ''' </summary>
    Private Const cLettersMgrsBand As String = "CDEFGHJKLMNPQRSTUVWX"
    ''' <summary>
    ''' Row letters of the 100 km squares; they repeat every 20 rows, so one full cycle covers
    ''' 2,000,000 m of northing.
    ''' </summary>
    Private Const cLettersMgrsRow As String = "ABCDEFGHJKLMNPQRSTUV"
    ''' <summary>
    ''' Column letters of the 100 km squares, 8 per set, one for each easting from 100 km to 899 km;
    ''' the set is picked by (zone - 1) Mod 3.
    ''' </summary>
    Private ReadOnly cLettersMgrsCol As String() = {"ABCDEFGH", "JKLMNPQR", "STUVWXYZ"}
    ''' <summary>
    ''' Each symbol's index in this string is its value (0 to 19), used for base-20 pairs and for
    ''' the 4 by 5 grid digits.
    ''' </summary>
    Private Const cAlphabetOLC As String = "23456789CFGHJMPQRVWX"

#Region "Types"

    ''' <summary>Angle as sign, degrees, minutes and decimal seconds.</summary>
    <Serializable()> Public Class CoordDMS
        ''' <summary>
        ''' GetCoordString and GetCoordString1 build the hemisphere letter or minus sign from the
        ''' degrees they were given and print only Degree, Minutes and Seconds, so Sign does not
        ''' reach the text there.
        ''' </summary>
        Public Sign As Integer
        Public Degree As Integer
        Public Minutes As Integer
        Public Seconds As Double

        Public Sub New(ByVal sign As Integer, ByVal degree As Integer, ByVal minutes As Integer, ByVal seconds As Double)
            Me.Sign = sign
            Me.Degree = degree
            Me.Minutes = minutes
            Me.Seconds = seconds
        End Sub
    End Class

    ''' <summary>Angle as sign, degrees and decimal minutes.</summary>
    <Serializable()> Public Class CoordDMM
        Public Sign As Integer
        Public Degree As Integer
        Public Minutes As Double

        Public Sub New(ByVal sign As Integer, ByVal degree As Integer, ByVal minutes As Double)
            Me.Sign = sign
            Me.Degree = degree
            Me.Minutes = minutes
        End Sub
    End Class

    ''' <summary>Geographic coordinates: longitude and latitude in radians, height in metres.</summary>
    <Serializable()> Public Class GeoCoordRad
        ''' <summary>
        ''' Measured from the datum's prime meridian: ToGeoCoordUTM adds the datum's greenwichLon to
        ''' it and MilitaryGridToRad subtracts it.
        ''' </summary>
        Public Property Longitude As Double
        Public Property Latitude As Double
        Public Property Height As Double

        Public Sub New(ByVal longitude As Double, ByVal latitude As Double, Optional ByVal height As Double = 0)
            Me.Longitude = longitude
            Me.Latitude = latitude
            Me.Height = height
        End Sub

        ''' <summary>Projects the point (referred to datum) with the projection; Nothing when it cannot.</summary>
        Public Function ProjectionForward(ByVal datum As XsdDatums.datumType, ByVal projection As XsdMap.projectionType) As CartMeters
            ' A missing datum or projection gives Nothing instead of an exception, which callers
            ' such as ToGeoCoordUTM test for.
            If IsNothing(datum) OrElse IsNothing(projection) Then Return Nothing
            ' Dispatch on the EPSG method code; codes outside this table give Nothing.
            ' CartMeters.ProjectionInverse carries the same table, so a method added here needs
            ' its inverse there.
            Select Case projection.idProjection
                Case 9801 : Return LambertConicConformal1SPFor(Me, datum, projection)
                Case 9802 : Return LambertConicConformal2SPFor(Me, datum, projection)
                Case 9804 : Return MercatorFor(Me, datum, projection, MercatorType.VarA)
                Case 9805 : Return MercatorFor(Me, datum, projection, MercatorType.VarB)
                Case 1024 : Return MercatorFor(Me, datum, projection, MercatorType.Spherical)
                Case 9806 : Return CassiniSoldnerFor(Me, datum, projection)
                Case cIdProjTransverseMercator : Return TransverseMercatorFor(Me, datum, projection)
                Case 9812 : Return HotineObliqueMercatorFor(Me, datum, projection, HotineObliqueMercatorType.VarA)
                Case 9815 : Return HotineObliqueMercatorFor(Me, datum, projection, HotineObliqueMercatorType.VarB)
                Case 9814 : Return SwissObliqueCylindricalFor(Me, datum, projection)
                Case 9820 : Return LambertAzimuthalEqualAreaFor(Me, datum, projection)
                Case 9822 : Return AlbersEqualAreaFor(Me, datum, projection)
                Case 9827 : Return BonneFor(Me, datum, projection)
                Case 9840 : Return OrthographicFor(Me, datum, projection)
                Case 1029 : Return EquidistantCylindricalSphericalFor(Me, datum, projection)
                Case Else : Return Nothing
            End Select
        End Function

        ''' <summary>Same point referred to another datum.</summary>
        Public Function ConvDatum(ByVal fromDatum As XsdDatums.datumType, ByVal toDatum As XsdDatums.datumType) As GeoCoordRad
            Return Functions.ConvDatum(Me, fromDatum, toDatum)
        End Function

        ''' <summary>Geocentric coordinates on the datum's ellipsoid.</summary>
        Public Function ToGeoCoordECEF(ByVal datum As XsdDatums.datumType) As GeoCoordECEF
            ' Semi-major axis in metres, so the ECEF values come out in metres whatever length
            ' unit the datum uses.
            Dim a As Double = DatumRMajor(datum)
            Dim e2 As Double = datum.eccentricity ^ 2
            ' Prime vertical radius of curvature at this latitude; it grows from a at the equator
            ' to a / Sqrt(1 - e²) at the poles.
            Dim n As Double = a / Sqrt(1 - e2 * Sin(Latitude) ^ 2)
            ' Longitude goes into the formula as stored, without the datum's greenwichLon.
            Return New GeoCoordECEF((n + Height) * Cos(Latitude) * Cos(Longitude),
                                                            (n + Height) * Cos(Latitude) * Sin(Longitude),
                                                            (n * (1 - e2) + Height) * Sin(Latitude))
        End Function

        ''' <summary>UTM coordinates on the datum (zone from the longitude, with the Norway and Svalbard zones).</summary>
        Public Function ToGeoCoordUTM(ByVal datum As XsdDatums.datumType) As GeoCoordUTM
            ' Longitude in degrees from Greenwich: the datum's greenwichLon is added so the zone
            ' is chosen on the standard 6° strips.
            Dim lonDeg As Double = AdjustDeg(RadToDeg(Longitude) + datum.greenwichLon + 180) - 180
            Dim latDeg As Double = RadToDeg(Latitude)
            ' Worked example: lonDeg 9.19 gives 189.19 / 6 = 31.5, floor 31, plus 1 = zone 32;
            ' lonDeg 180 gives 360 / 6 = 60, and Mod 60 wraps it to zone 1.
            Dim zone As Integer = CInt(Floor((lonDeg + 180) / 6)) Mod 60 + 1
            ' Band 56° to 64° between 3° and 12° east goes to zone 32 instead of 31.
            If latDeg >= 56 And latDeg < 64 And lonDeg >= 3 And lonDeg < 12 Then zone = 32
            ' From 72° to 84° between 0° and 42° only the odd zones 31, 33, 35 and 37 are used,
            ' with the boundaries at 9°, 21° and 33°.
            If latDeg >= 72 And latDeg < 84 And lonDeg >= 0 And lonDeg < 42 Then
                zone = If(lonDeg < 9, 31, If(lonDeg < 21, 33, If(lonDeg < 33, 35, 37)))
            End If
            ' The equator and all positive latitudes count as north, so the false northing of
            ' 10,000,000 m is used only south of it.
            Dim zoneNS As Char = If(latDeg < 0, "S"c, "N"c)
            ' UTMProjection builds a Transverse Mercator projection on the zone's central
            ' meridian, zone × 6 - 183 (zone 32 gives 9°).
            Dim cart As CartMeters = ProjectionForward(datum, UTMProjection(zone, zoneNS))
            If IsNothing(cart) Then Return Nothing
            Return New GeoCoordUTM(zone, zoneNS, cart.X, cart.Y, Height)
        End Function

        ''' <summary>Open Location Code of the given length (the place is left empty).</summary>
        Public Function ToGeoCoordOLC(ByVal codeLength As Integer) As GeoCoordOLC
            ' EncodeOLC takes latitude first; the code is full, so Place is left empty and
            ' ToGeoCoordRad decodes it without geocoding.
            Return New GeoCoordOLC(EncodeOLC(RadToDeg(Latitude), RadToDeg(Longitude), codeLength), "")
        End Function

        ''' <summary>GEOREF reference to the hundredth of minute; Nothing out of range.</summary>
        Public Function ToGeoCoordGeoRef() As GeoCoordGeoRef
            ' Shifted so longitude runs 0 to 360 and latitude 0 to 180, the ranges the letter
            ' indexes are counted on.
            Dim lonDeg As Double = RadToDeg(Longitude) + 180
            Dim latDeg As Double = RadToDeg(Latitude) + 90
            ' Longitude exactly +180° gives 360 and wraps to 0, the same square as -180°.
            If lonDeg >= 360 Then lonDeg -= 360
            ' Latitude +90° gives 180 and is out of range, so the pole has no reference and
            ' Nothing is returned.
            If lonDeg < 0 Or lonDeg >= 360 Or latDeg < 0 Or latDeg >= 180 Then Return Nothing
            ' Worked example: 12.5°E 41.75°N gives lonDeg 192.5 and latDeg 131.75, so the squares
            ' are N, J (192 \ 15 = 12, 131 \ 15 = 8) and N, M (remainders 12 and 11), and the
            ' minutes ×100 are 3000 and 4500: NJNM 3000 4500.
            Dim lonInt As Integer = CInt(Floor(lonDeg))
            Dim latInt As Integer = CInt(Floor(latDeg))
            Return New GeoCoordGeoRef(cLettersGeoRef(lonInt \ 15) & cLettersGeoRef(latInt \ 15),
                                                                cLettersGeoRef(lonInt Mod 15) & cLettersGeoRef(latInt Mod 15),
                                                                CShort(Floor((lonDeg - lonInt) * 6000)), CShort(Floor((latDeg - latInt) * 6000)), Height)
        End Function

        ''' <summary>USNG reference (1 m) on the datum; Nothing in the polar areas.</summary>
        Public Function ToGeoCoordUSNG(ByVal datum As XsdDatums.datumType) As GeoCoordUSNG
            ' MilitaryGrid returns zone with band, square letters and the two remainders as text;
            ' the remainders are turned back into integers here.
            Dim ref As String() = MilitaryGrid(Me, datum)
            If IsNothing(ref) Then Return Nothing
            Return New GeoCoordUSNG(ref(0), ref(1), CInt(ref(2)), CInt(ref(3)), Height)
        End Function

        ''' <summary>MGRS reference (1 m) on the datum; Nothing in the polar areas.</summary>
        Public Function ToGeoCoordMGRS(ByVal datum As XsdDatums.datumType) As GeoCoordMGRS
            Dim ref As String() = MilitaryGrid(Me, datum)
            If IsNothing(ref) Then Return Nothing
            Return New GeoCoordMGRS(ref(0), ref(1), CInt(ref(2)), CInt(ref(3)), Height)
        End Function

        ''' <summary>British National Grid reference of a WGS84 point; Nothing outside the grid.</summary>
        Public Function ToGeoCoordBNG() As GeoCoordBNG
            ' The BNG datum is looked up by a fixed id and used without a Nothing check, so
            ' cIdDatumBNG must be present in gDatums.
            Dim datum As XsdDatums.datumType = FunctionsXml.GetDatumById(gDatums, Coordinate.cIdDatumBNG)
            ' The point is taken to be on WGS84: it is shifted from that datum to the BNG datum
            ' and projected there; GetCoordString converts to WGS84 before calling this.
            Dim cart As CartMeters = ConvDatum(FunctionsXml.GetDatumById(gDatums, cIdDatumWGS84), datum).ProjectionForward(datum, BNGProjection())
            ' Radians and datum shifts bring a whole metre back a hair under it: the metres are taken to the decimetre, as the metric tab shows them, before they are truncated
            If Not IsNothing(cart) Then cart = New CartMeters(Round(cart.X, 1), Round(cart.Y, 1))
            ' The lettered grid spans 0 to 700 km east and 0 to 1300 km north of the false origin;
            ' anything outside has no letters.
            If IsNothing(cart) OrElse cart.X < 0 OrElse cart.X >= 700000 OrElse cart.Y < 0 OrElse cart.Y >= 1300000 Then Return Nothing
            ' Worked example: X 530000 and Y 180000 give e100k 5 and n100k 1, so l1 = 18 - 3 + 3 =
            ' 18 (T) and l2 = 90 Mod 25 + 0 = 15 (Q), and the reference is TQ 30000 80000.
            Dim e100k As Integer = CInt(Floor(cart.X / 100000))
            Dim n100k As Integer = CInt(Floor(cart.Y / 100000))
            ' l1 picks the 500 km square, counted from the top-left of a 5 × 5 block with the
            ' false origin inside it; l2 picks the 100 km square inside it.
            Dim l1 As Integer = (19 - n100k) - (19 - n100k) Mod 5 + (e100k + 10) \ 5
            Dim l2 As Integer = ((19 - n100k) * 5) Mod 25 + e100k Mod 5
            ' The kept metres are truncated after rounding, so a reference names the metre square
            ' the point is in.
            Return New GeoCoordBNG(GridLetter(l1) & GridLetter(l2), CInt(Floor(cart.X)) Mod 100000, CInt(Floor(cart.Y)) Mod 100000, Height)
        End Function

        ''' <summary>
        ''' Projected length (projection unit) per ground metre at this point (referred to datum), along the
        ''' map's X axis turned by orientation (radians, counter-clockwise) and across it, measured over a
        ''' short step; Nothing when the point cannot be projected.
        ''' </summary>
        Public Function ComputeLocalProjectionScale(ByVal datum As XsdDatums.datumType, ByVal projection As XsdMap.projectionType, ByVal orientation As Double) As ProjectionScale
            ' Step in projection units taken from the projected point; the ground length of that
            ' step gives the scale.
            Const cStep As Double = 10
            Dim cart As CartMeters = ProjectionForward(datum, projection)
            If IsNothing(cart) Then Return Nothing
            ' Step along the map's X axis turned counter-clockwise by orientation.
            Dim alongX As GeoCoordRad = New CartMeters(cart.X + cStep * Cos(orientation), cart.Y + cStep * Sin(orientation), 0).ProjectionInverse(datum, projection)
            ' Step at a right angle to the first one, the map's turned Y axis.
            Dim alongY As GeoCoordRad = New CartMeters(cart.X - cStep * Sin(orientation), cart.Y + cStep * Cos(orientation), 0).ProjectionInverse(datum, projection)
            If IsNothing(alongX) OrElse IsNothing(alongY) Then Return Nothing
            ' Scale is projected length over ground length: if 10 projected units cover 9.996 m of
            ' ground the scale is about 1.0004.
            Return New ProjectionScale With {.ProjectedScaleX = cStep / OrthodromicDistance(Me, alongX, datum), .ProjectedScaleY = cStep / OrthodromicDistance(Me, alongY, datum)}
        End Function

        ''' <summary>Irish Grid reference of a WGS84 point; Nothing outside the grid.</summary>
        Public Function ToGeoCoordIG() As GeoCoordIG
            ' Same as BNG: cIdDatumIG must exist in gDatums, since the datum is read without a
            ' Nothing check.
            Dim datum As XsdDatums.datumType = FunctionsXml.GetDatumById(gDatums, Coordinate.cIdDatumIG)
            Dim cart As CartMeters = ConvDatum(FunctionsXml.GetDatumById(gDatums, cIdDatumWGS84), datum).ProjectionForward(datum, IGProjection())
            ' Radians and datum shifts bring a whole metre back a hair under it: the metres are taken to the decimetre, as the metric tab shows them, before they are truncated
            If Not IsNothing(cart) Then cart = New CartMeters(Round(cart.X, 1), Round(cart.Y, 1))
            ' The Irish Grid letters cover 0 to 500 km each way.
            If IsNothing(cart) OrElse cart.X < 0 OrElse cart.X >= 500000 OrElse cart.Y < 0 OrElse cart.Y >= 500000 Then Return Nothing
            Dim e100k As Integer = CInt(Floor(cart.X / 100000))
            Dim n100k As Integer = CInt(Floor(cart.Y / 100000))
            ' Worked example: X 315000 and Y 234000 give e100k 3 and n100k 2, so the letter index
            ' is 2 × 5 + 3 = 13 (O) and the reference is O 15000 34000.
            Return New GeoCoordIG(GridLetter((4 - n100k) * 5 + e100k), CInt(Floor(cart.X)) Mod 100000, CInt(Floor(cart.Y)) Mod 100000, Height)
        End Function
    End Class

    ''' <summary>Projected coordinates (easting X, northing Y, height Z) in the projection's unit.</summary>
    <Serializable()> Public Class CartMeters
        Public Property X As Double
        Public Property Y As Double
        Public Property Z As Double

        Public Sub New(ByVal x As Double, ByVal y As Double, Optional ByVal z As Double = 0)
            Me.X = x
            Me.Y = y
            Me.Z = z
        End Sub

        ''' <summary>Geographic coordinates (on datum) of the projected point; Nothing when it cannot.</summary>
        Public Function ProjectionInverse(ByVal datum As XsdDatums.datumType, ByVal projection As XsdMap.projectionType) As GeoCoordRad
            ' A missing datum or projection gives Nothing, as in ProjectionForward.
            If IsNothing(datum) OrElse IsNothing(projection) Then Return Nothing
            ' Must list the same method codes as GeoCoordRad.ProjectionForward, so a point can go
            ' to a map and back.
            Select Case projection.idProjection
                Case 9801 : Return LambertConicConformal1SPInv(Me, datum, projection)
                Case 9802 : Return LambertConicConformal2SPInv(Me, datum, projection)
                Case 9804 : Return MercatorInv(Me, datum, projection, MercatorType.VarA)
                Case 9805 : Return MercatorInv(Me, datum, projection, MercatorType.VarB)
                Case 1024 : Return MercatorInv(Me, datum, projection, MercatorType.Spherical)
                Case 9806 : Return CassiniSoldnerInv(Me, datum, projection)
                Case cIdProjTransverseMercator : Return TransverseMercatorInv(Me, datum, projection)
                Case 9812 : Return HotineObliqueMercatorInv(Me, datum, projection, HotineObliqueMercatorType.VarA)
                Case 9815 : Return HotineObliqueMercatorInv(Me, datum, projection, HotineObliqueMercatorType.VarB)
                Case 9814 : Return SwissObliqueCylindricalInv(Me, datum, projection)
                Case 9820 : Return LambertAzimuthalEqualAreaInv(Me, datum, projection)
                Case 9822 : Return AlbersEqualAreaInv(Me, datum, projection)
                Case 9827 : Return BonneInv(Me, datum, projection)
                Case 9840 : Return OrthographicInv(Me, datum, projection)
                Case 1029 : Return EquidistantCylindricalSphericalInv(Me, datum, projection)
                Case Else : Return Nothing
            End Select
        End Function
    End Class

    ''' <summary>UTM coordinates: zone 1-60, hemisphere N or S, easting and northing in metres.</summary>
    <Serializable()> Public Class GeoCoordUTM
        Public Property Zone As Integer
        Public Property ZoneNS As Char
        Public Property X As Double
        Public Property Y As Double
        Public Property Height As Double

        Public Sub New(ByVal zone As Integer, ByVal zoneNS As Char, ByVal x As Double, ByVal y As Double, Optional ByVal height As Double = 0)
            ' Zones outside 1 to 60 throw; the hemisphere is not checked, and UTMProjection treats
            ' every letter other than S as north.
            If zone < 1 Or zone > 60 Then Throw New Exception(My.Resources.Messages.UTMZoneRequired)
            Me.Zone = zone
            ' Upper-cased so "s" selects the southern false northing in UTMProjection.
            Me.ZoneNS = Char.ToUpper(zoneNS)
            Me.X = x
            Me.Y = y
            Me.Height = height
        End Sub

        Public Function ToGeoCoordRad(ByVal datum As XsdDatums.datumType) As GeoCoordRad
            ' Height is passed as Z, so the inverse result can carry it.
            Dim geo As GeoCoordRad = New CartMeters(X, Y, Height).ProjectionInverse(datum, UTMProjection(Zone, ZoneNS))
            ' The conversion throws instead of returning Nothing.
            If IsNothing(geo) Then Throw New Exception(My.Resources.Messages.InvalidCoord)
            Return geo
        End Function
    End Class

    ''' <summary>Geocentric coordinates in metres.</summary>
    <Serializable()> Public Class GeoCoordECEF
        Public Property X As Double
        Public Property Y As Double
        Public Property Z As Double

        Public Sub New(ByVal x As Double, ByVal y As Double, ByVal z As Double)
            Me.X = x
            Me.Y = y
            Me.Z = z
        End Sub

        ''' <summary>Geographic coordinates on the datum's ellipsoid.</summary>
        Public Function ToGeoCoordRad(ByVal datum As XsdDatums.datumType) As GeoCoordRad
            Dim a As Double = DatumRMajor(datum)
            Dim e2 As Double = datum.eccentricity ^ 2
            ' Distance from the polar axis; the latitude start value treats the point as lying on
            ' the ellipsoid.
            Dim p As Double = Sqrt(X * X + Y * Y)
            Dim lon As Double = Atan2(Y, X)
            Dim lat As Double = Atan2(Z, p * (1 - e2))
            Dim h As Double = 0
            ' A fixed 10 passes, with no convergence test, refine height and latitude in turn.
            For i As Integer = 1 To 10
                Dim n As Double = a / Sqrt(1 - e2 * Sin(lat) ^ 2)
                ' Within 1 m of the axis Cos(lat) is near zero, so the height is taken from Z
                ' instead of p.
                If p > 1 Then
                    h = p / Cos(lat) - n
                Else
                    h = Abs(Z) - n * (1 - e2)
                End If
                ' Latitude recomputed with the latest height; with h = 0 the factor reduces to the
                ' 1 - e² of the start value.
                lat = Atan2(Z, p * (1 - e2 * n / (n + h)))
            Next
            Return New GeoCoordRad(lon, lat, h)
        End Function

        ''' <summary>
        ''' Same point in the system of another datum: seven parameter (position vector) shift to
        ''' WGS84 with the first datum's parameters, then the reverse shift of the second datum.
        ''' Shifts in metres, rotations in arc seconds, scale in parts per million.
        ''' </summary>
        Public Function ConvDatum(ByVal fromDatum As XsdDatums.datumType, ByVal toDatum As XsdDatums.datumType) As GeoCoordECEF
            ' Arc seconds to radians: 180 × 3600 = 648000 seconds in π radians.
            Const cSecToRad As Double = PI / 648000
            ' Scale in parts per million: scaling 20 gives a factor of 1.00002.
            Dim s As Double = 1 + fromDatum.scaling * 0.000001
            Dim rx As Double = fromDatum.rotationX * cSecToRad, ry As Double = fromDatum.rotationY * cSecToRad, rz As Double = fromDatum.rotationZ * cSecToRad
            ' Small-angle rotation, then scale and shift, taking the point to WGS84.
            Dim xw As Double = fromDatum.centerX + s * (X - rz * Y + ry * Z)
            Dim yw As Double = fromDatum.centerY + s * (rz * X + Y - rx * Z)
            Dim zw As Double = fromDatum.centerZ + s * (-ry * X + rx * Y + Z)
            ' Second half: the shift of the target datum is taken off, the result divided by its
            ' scale and rotated by the transposed matrix.
            s = 1 + toDatum.scaling * 0.000001
            rx = toDatum.rotationX * cSecToRad : ry = toDatum.rotationY * cSecToRad : rz = toDatum.rotationZ * cSecToRad
            Dim u As Double = (xw - toDatum.centerX) / s, v As Double = (yw - toDatum.centerY) / s, w As Double = (zw - toDatum.centerZ) / s
            Return New GeoCoordECEF(u + rz * v - ry * w, -rz * u + v + rx * w, ry * u - rx * v + w)
        End Function
    End Class

    ''' <summary>Open Location Code, full or short; a short code is completed near Place.</summary>
    <Serializable()> Public Class GeoCoordOLC
        Public Property OpenLocationCode As String
        Public Property Place As String

        Public Sub New(ByVal openLocationCode As String, ByVal place As String)
            Me.OpenLocationCode = openLocationCode
            Me.Place = place
        End Sub

        ''' <summary>Centre of the code's area; the place of a short code is geocoded through the proxy.</summary>
        Public Function ToGeoCoordRad(ByVal ProxyHost As String, ByVal ProxyPort As Integer, ByVal ProxyUserName As String, ByVal ProxyPassword As String) As GeoCoordRad
            ' A Nothing code counts as empty; the code is trimmed and upper-cased before the
            ' separator is looked up.
            Dim code As String = If(OpenLocationCode, "").Trim.ToUpper
            If code = "" Then Throw New Exception(My.Resources.Messages.MissingOLC)
            Dim sep As Integer = code.IndexOf("+"c)
            ' The "+" must sit at an even position from 0 to 8; position 8 is a full code, a
            ' smaller one a short code missing 8 - sep leading symbols.
            If sep < 0 Or sep > 8 Or sep Mod 2 = 1 Then Throw New Exception(My.Resources.Messages.InvalidOLC)
            If sep = 8 Then
                Dim full As Double() = DecodeOLC(code)
                ' DecodeOLC returns latitude first and longitude second.
                Return New GeoCoordRad(DegToRad(full(1)), DegToRad(full(0)), 0)
            End If
            ' Short code: the missing leading digits come from the place
            If String.IsNullOrWhiteSpace(Place) Then Throw New Exception(My.Resources.Messages.MissingPlaceOLC)
            Dim geo As FunctionsGeo.GeocodingOutput = FunctionsGeo.Geocoding(Place.Trim, ProxyHost, ProxyPort, ProxyUserName, ProxyPassword)
            If Not String.IsNullOrEmpty(geo.ErrorText) Then Throw New Exception(geo.ErrorText)
            ' Size in degrees of the cell given by the missing leading symbols: sep 6 gives 20°,
            ' sep 4 gives 1°, sep 2 gives 0.05°.
            Dim resolution As Double = 20 ^ (2 - (8 - sep) \ 2)
            ' The place is encoded to 10 symbols and its first 8 - sep symbols are put in front of
            ' the short code, making a full code.
            Dim decoded As Double() = DecodeOLC(EncodeOLC(geo.Latitude, geo.Longitude, 10).Substring(0, 8 - sep) & code)
            Dim lat As Double = decoded(0), lon As Double = decoded(1)
            ' The result moves by one cell when it lies over half a cell from the place. Example
            ' at 1°: place 45.9 and decoded 45.05 gives 45.05 < 45.4, so the latitude becomes
            ' 46.05.
            If geo.Latitude + resolution / 2 < lat And lat - resolution >= -90 Then lat -= resolution
            If geo.Latitude - resolution / 2 > lat And lat + resolution <= 90 Then lat += resolution
            ' Longitude moves the same way, without the -90 to 90 bound that latitude keeps.
            If geo.Longitude + resolution / 2 < lon Then lon -= resolution
            If geo.Longitude - resolution / 2 > lon Then lon += resolution
            Return New GeoCoordRad(DegToRad(lon), DegToRad(lat), 0)
        End Function
    End Class

    ''' <summary>GEOREF: 15° square letters, 1° square letters, minutes ×100 of longitude and latitude.</summary>
    <Serializable()> Public Class GeoCoordGeoRef
        Public Property Q15Deg As String
        Public Property Q1Deg As String
        Public Property Longitude As Short
        Public Property Latitude As Short
        Public Property Height As Double

        Public Sub New(ByVal q15Deg As String, ByVal q1Deg As String, ByVal longitude As Short, ByVal latitude As Short, Optional ByVal height As Double = 0)
            Me.Q15Deg = q15Deg
            Me.Q1Deg = q1Deg
            Me.Longitude = longitude
            Me.Latitude = latitude
            Me.Height = height
        End Sub

        Public Function ToGeoCoordRad() As GeoCoordRad
            Dim q15 As String = If(Q15Deg, "").Trim.ToUpper
            Dim q1 As String = If(Q1Deg, "").Trim.ToUpper
            ' Both letter pairs must be exactly two letters after trimming.
            If q15.Length <> 2 Or q1.Length <> 2 Then Throw New Exception(My.Resources.Messages.InvalidZone)
            Dim i15Lon As Integer = cLettersGeoRef.IndexOf(q15(0)), i15Lat As Integer = cLettersGeoRef.IndexOf(q15(1))
            Dim i1Lon As Integer = cLettersGeoRef.IndexOf(q1(0)), i1Lat As Integer = cLettersGeoRef.IndexOf(q1(1))
            ' Latitude 15° letters stop at M (index 11, 12 bands for 180°), and 1° letters stop at
            ' Q (index 14); longitude 15° letters may use all 24.
            If i15Lon < 0 Or i15Lat < 0 Or i15Lat > 11 Or i1Lon < 0 Or i1Lon > 14 Or i1Lat < 0 Or i1Lat > 14 Then Throw New Exception(My.Resources.Messages.InvalidZone)
            ' Minutes ×100 must stay below 6000, one degree.
            If Longitude < 0 Or Longitude >= 6000 Or Latitude < 0 Or Latitude >= 6000 Then Throw New Exception(My.Resources.Messages.InvalidCoord)
            ' Inverse of ToGeoCoordGeoRef: NJNM 3000 4500 gives -180 + 180 + 12 + 0.5 = 12.5° and
            ' -90 + 120 + 11 + 0.75 = 41.75°.
            Return New GeoCoordRad(DegToRad(-180 + i15Lon * 15 + i1Lon + Longitude / 6000.0),
                                                          DegToRad(-90 + i15Lat * 15 + i1Lat + Latitude / 6000.0), Height)
        End Function
    End Class

    ''' <summary>US National Grid: grid zone (e.g. 18S), 100 km square letters, easting and northing in metres.</summary>
    <Serializable()> Public Class GeoCoordUSNG
        Public Property Zone As String
        Public Property SQ100000 As String
        Public Property X As Integer
        Public Property Y As Integer
        Public Property Height As Double

        Public Sub New(ByVal zone As String, ByVal sq100000 As String, ByVal x As Integer, ByVal y As Integer, Optional ByVal height As Double = 0)
            Me.Zone = zone
            Me.SQ100000 = sq100000
            Me.X = x
            Me.Y = y
            Me.Height = height
        End Sub

        Public Function ToGeoCoordRad(ByVal datum As XsdDatums.datumType) As GeoCoordRad
            ' USNG and MGRS share the same grid, so both decode through MilitaryGridToRad.
            Return MilitaryGridToRad(Zone, SQ100000, X, Y, Height, datum)
        End Function
    End Class

    ''' <summary>Military Grid Reference System: same grid as USNG.</summary>
    <Serializable()> Public Class GeoCoordMGRS
        Public Property Zone As String
        Public Property SQ100000 As String
        Public Property X As Integer
        Public Property Y As Integer
        Public Property Height As Double

        Public Sub New(ByVal zone As String, ByVal sq100000 As String, ByVal x As Integer, ByVal y As Integer, Optional ByVal height As Double = 0)
            Me.Zone = zone
            Me.SQ100000 = sq100000
            Me.X = x
            Me.Y = y
            Me.Height = height
        End Sub

        Public Function ToGeoCoordRad(ByVal datum As XsdDatums.datumType) As GeoCoordRad
            Return MilitaryGridToRad(Zone, SQ100000, X, Y, Height, datum)
        End Function
    End Class

    ''' <summary>British National Grid: 100 km square letters, easting and northing in metres.</summary>
    <Serializable()> Public Class GeoCoordBNG
        Public Property Zone As String
        Public Property X As Integer
        Public Property Y As Integer
        Public Property Height As Double

        Public Sub New(ByVal zone As String, ByVal x As Integer, ByVal y As Integer, Optional ByVal height As Double = 0)
            Me.Zone = zone
            Me.X = x
            Me.Y = y
            Me.Height = height
        End Sub

        ''' <summary>WGS84 coordinates of the grid reference.</summary>
        Public Function ToGeoCoordRad() As GeoCoordRad
            Dim z As String = If(Zone, "").Trim.ToUpper
            If z.Length <> 2 Then Throw New Exception(My.Resources.Messages.InvalidZone)
            Dim l1 As Integer = GridIndex(z(0)), l2 As Integer = GridIndex(z(1))
            If l1 < 0 Or l2 < 0 Then Throw New Exception(My.Resources.Messages.InvalidZone)
            ' Inverse of the letter step in ToGeoCoordBNG: TQ (18 and 15) gives e100k ((16 Mod 5)
            ' × 5 + 0) = 5 and n100k (19 - 15 - 3) = 1.
            Dim e100k As Integer = ((l1 - 2) Mod 5) * 5 + (l2 Mod 5)
            Dim n100k As Integer = (19 - (l1 \ 5) * 5) - (l2 \ 5)
            Dim datum As XsdDatums.datumType = FunctionsXml.GetDatumById(gDatums, Coordinate.cIdDatumBNG)
            ' Kilometre offsets and metres are put back together, e.g. 500000 + 30000, and
            ' projected back on the BNG datum.
            Dim geo As GeoCoordRad = New CartMeters(e100k * 100000.0 + X, n100k * 100000.0 + Y, Height).ProjectionInverse(datum, BNGProjection())
            If IsNothing(geo) Then Throw New Exception(My.Resources.Messages.InvalidCoord)
            ' Shifted to WGS84, so the result is on the same datum ToGeoCoordBNG expects.
            Return geo.ConvDatum(datum, FunctionsXml.GetDatumById(gDatums, cIdDatumWGS84))
        End Function
    End Class

    ''' <summary>Irish Grid: 100 km square letter, easting and northing in metres.</summary>
    <Serializable()> Public Class GeoCoordIG
        Public Property Zone As String
        Public Property X As Integer
        Public Property Y As Integer
        Public Property Height As Double

        Public Sub New(ByVal zone As String, ByVal x As Integer, ByVal y As Integer, Optional ByVal height As Double = 0)
            Me.Zone = zone
            Me.X = x
            Me.Y = y
            Me.Height = height
        End Sub

        ''' <summary>WGS84 coordinates of the grid reference.</summary>
        Public Function ToGeoCoordRad() As GeoCoordRad
            Dim z As String = If(Zone, "").Trim.ToUpper
            If z.Length <> 1 OrElse GridIndex(z(0)) < 0 Then Throw New Exception(My.Resources.Messages.InvalidZone)
            Dim l As Integer = GridIndex(z(0))
            Dim datum As XsdDatums.datumType = FunctionsXml.GetDatumById(gDatums, Coordinate.cIdDatumIG)
            ' Column l Mod 5 and row 4 - l \ 5, the inverse of the letter index in ToGeoCoordIG; O
            ' (13) gives 300 km east and 200 km north.
            Dim geo As GeoCoordRad = New CartMeters((l Mod 5) * 100000.0 + X, (4 - l \ 5) * 100000.0 + Y, Height).ProjectionInverse(datum, IGProjection())
            If IsNothing(geo) Then Throw New Exception(My.Resources.Messages.InvalidCoord)
            ' Shifted to WGS84, as in GeoCoordBNG.
            Return geo.ConvDatum(datum, FunctionsXml.GetDatumById(gDatums, cIdDatumWGS84))
        End Function
    End Class

#End Region

#Region "Text of a coordinate"

    ''' <summary>
    ''' Text of a point (degrees, referred to datum) in the notation viewDegree, numbered as the
    ''' tabs of the Coordinate control: 0 DD, 1 DMM, 2 DMS, 3 radians, 4 UTM, 5 ECEF, 6 OLC,
    ''' 7 GEOREF, 8 USNG, 9 MGRS, 10 BNG, 11 IG, 12 metric (datumMet and projectionMet).
    ''' The parts of the text are joined by separator.
    ''' </summary>
    Public Function GetCoordString(ByVal viewDegree As Integer, ByVal lonDeg As Double, ByVal latDeg As Double, ByVal datum As XsdDatums.datumType,
                                                                  ByVal datumMet As XsdDatums.datumType, ByVal projectionMet As XsdMap.projectionType,
                                                                  ByVal decimalDeg As Integer, ByVal decimalMin As Integer, ByVal decimalSec As Integer, ByVal decimalRad As Integer,
                                                                  ByVal decimalMet As Integer, ByVal separator As String) As String
        Dim geo As New GeoCoordRad(DegToRad(lonDeg), DegToRad(latDeg), 0)
        ' Hemisphere letters come from the sign of the degrees; 0 counts as N and E.
        Dim latNS As String = If(latDeg < 0, "S ", "N ")
        Dim lonEW As String = If(lonDeg < 0, "W ", "E ")
        Try
            Select Case viewDegree
                Case 0
                    ' Numbers are formatted with the current culture, so the decimal separator
                    ' follows the user's settings.
                    Return latNS & Round(Abs(latDeg), decimalDeg).ToString & "°" & separator & lonEW & Round(Abs(lonDeg), decimalDeg).ToString & "°"
                Case 1
                    Dim lat As CoordDMM = DegToDmm(latDeg, decimalMin), lon As CoordDMM = DegToDmm(lonDeg, decimalMin)
                    ' Only the hemisphere letter shows the sign; Degree and Minutes are printed as
                    ' DegToDmm returns them.
                    Return latNS & lat.Degree & "° " & lat.Minutes.ToString & "'" & separator & lonEW & lon.Degree & "° " & lon.Minutes.ToString & "'"
                Case 2
                    Dim lat As CoordDMS = DegToDms(latDeg, decimalSec), lon As CoordDMS = DegToDms(lonDeg, decimalSec)
                    Return latNS & lat.Degree & "° " & lat.Minutes & "' " & lat.Seconds.ToString & """" & separator &
                                  lonEW & lon.Degree & "° " & lon.Minutes & "' " & lon.Seconds.ToString & """"
                Case 3
                    Return My.Resources.Messages.DescLat & ": " & Round(geo.Latitude, decimalRad).ToString & separator &
                                  My.Resources.Messages.DescLon & ": " & Round(geo.Longitude, decimalRad).ToString
                Case 4
                    ' A Nothing UTM result fails on the member access below, and the Catch returns
                    ' an empty string.
                    Dim utm As GeoCoordUTM = geo.ToGeoCoordUTM(datum)
                    Return utm.Zone & utm.ZoneNS & " " & My.Resources.Messages.DescEast & ": " & Round(utm.X, decimalMet).ToString & separator &
                                  My.Resources.Messages.DescNorth & ": " & Round(utm.Y, decimalMet).ToString
                Case 5
                    Dim ecef As GeoCoordECEF = geo.ToGeoCoordECEF(datum)
                    Return "X: " & Round(ecef.X, decimalMet).ToString & separator & "Y: " & Round(ecef.Y, decimalMet).ToString & separator & "Z: " & Round(ecef.Z, decimalMet).ToString
                Case 6
                    ' Length 11 gives 8 symbols, "+", then 3 more (one pair and one grid digit).
                    Return geo.ToGeoCoordOLC(11).OpenLocationCode
                Case 7
                    Dim g As GeoCoordGeoRef = geo.ToGeoCoordGeoRef
                    If IsNothing(g) Then Return ""
                    Return g.Q15Deg & g.Q1Deg & " " & Format(g.Longitude, "0000") & " " & Format(g.Latitude, "0000")
                ' USNG and MGRS share the same grid and the same text.
                Case 8, 9
                    Dim g As GeoCoordUSNG = geo.ToGeoCoordUSNG(datum)
                    If IsNothing(g) Then Return ""
                    Return g.Zone & " " & g.SQ100000 & " " & Format(g.X, "00000") & " " & Format(g.Y, "00000")
                Case 10
                    ' The point is taken from datum to WGS84 first, because ToGeoCoordBNG assumes
                    ' WGS84 input.
                    Dim g As GeoCoordBNG = geo.ConvDatum(datum, FunctionsXml.GetDatumById(gDatums, cIdDatumWGS84)).ToGeoCoordBNG
                    If IsNothing(g) Then Return ""
                    Return g.Zone & " " & Format(g.X, "00000") & " " & Format(g.Y, "00000")
                Case 11
                    Dim g As GeoCoordIG = geo.ConvDatum(datum, FunctionsXml.GetDatumById(gDatums, cIdDatumWGS84)).ToGeoCoordIG
                    If IsNothing(g) Then Return ""
                    Return g.Zone & " " & Format(g.X, "00000") & " " & Format(g.Y, "00000")
                Case 12
                    Dim cart As CartMeters = Nothing
                    ' Both the metric datum and projection are needed; the point is shifted from
                    ' the display datum to the metric datum before projecting.
                    If Not IsNothing(datumMet) AndAlso Not IsNothing(projectionMet) Then cart = geo.ConvDatum(datum, datumMet).ProjectionForward(datumMet, projectionMet)
                    ' A missing or failed projection shows a message instead of an empty string.
                    If IsNothing(cart) Then Return My.Resources.Messages.ProjectionNotAvailable
                    Return My.Resources.Messages.DescEast & ": " & Round(cart.X, decimalMet).ToString & separator &
                                  My.Resources.Messages.DescNorth & ": " & Round(cart.Y, decimalMet).ToString
            End Select
        Catch ex As Exception
            ' Any error while converting, such as an unknown grid letter or a Nothing result,
            ' gives an empty string.
            Return ""
        End Try
        ' A viewDegree outside 0 to 12 gives an empty string.
        Return ""
    End Function

    ''' <summary>Text of a single angle in degrees, in the notation viewDegree (0 DD, 1 DMM, 2 DMS, 3 radians; others as DD).</summary>
    Public Function GetCoordString1(ByVal viewDegree As Integer, ByVal valueDeg As Double, ByVal decimalDeg As Integer, ByVal decimalMin As Integer,
                                                                    ByVal decimalSec As Integer, ByVal decimalRad As Integer) As String
        ' The minus sign comes from valueDeg, in front of the DMM or DMS text.
        Dim sign As String = If(valueDeg < 0, "-", "")
        Select Case viewDegree
            Case 1
                Dim d As CoordDMM = DegToDmm(valueDeg, decimalMin)
                Return sign & d.Degree & "° " & d.Minutes.ToString & "'"
            Case 2
                Dim d As CoordDMS = DegToDms(valueDeg, decimalSec)
                Return sign & d.Degree & "° " & d.Minutes & "' " & d.Seconds.ToString & """"
            Case 3
                Return Round(DegToRad(valueDeg), decimalRad).ToString
            Case Else
                ' 0 and every unlisted notation are shown as decimal degrees.
                Return Round(valueDeg, decimalDeg).ToString & "°"
        End Select
    End Function

#End Region

#Region "Helpers"

    ''' <summary>Semi-major axis of the datum in metres.</summary>
    Private Function DatumRMajor(ByVal datum As XsdDatums.datumType) As Double
        ' rMajor times the scale of the datum's length unit, read from gConversionUnits in the
        ' "length" group.
        Return datum.rMajor * FunctionsXml.GetConversionUnitById(gConversionUnits, datum.idUnit, "length").scale
    End Function

    ''' <summary>Transverse Mercator projection in metres.</summary>
    Private Function TMProjection(ByVal centerLon As Decimal, ByVal centerLat As Decimal, ByVal scale As Decimal, ByVal falseEasting As Decimal, ByVal falseNorthing As Decimal) As XsdMap.projectionType
        Dim proj As New XsdMap.projectionType
        proj.idProjection = cIdProjTransverseMercator
        proj.idUnit = cIdUnitMetre
        proj.centerLon = centerLon
        proj.centerLat = centerLat
        ' Both axes get the same scale factor, the single value a Transverse Mercator projection
        ' has.
        proj.scaleX = scale
        proj.scaleY = scale
        proj.falseEasting = falseEasting
        proj.falseNorthing = falseNorthing
        Return proj
    End Function

    Private Function UTMProjection(ByVal zone As Integer, ByVal zoneNS As Char) As XsdMap.projectionType
        ' Central meridian zone × 6 - 183 (zone 1 gives -177°, zone 60 gives 177°), scale 0.9996,
        ' false easting 500,000 m, and false northing 10,000,000 m only for S.
        Return TMProjection(zone * 6 - 183, 0, 0.9996D, 500000, If(Char.ToUpper(zoneNS) = "S"c, 10000000, 0))
    End Function

    Private Function BNGProjection() As XsdMap.projectionType
        ' Parameters of the British grid: central meridian -2°, origin 49°N, false easting 400,000
        ' m and false northing -100,000 m.
        Return TMProjection(-2, 49, 0.9996012717D, 400000, -100000)
    End Function

    Private Function IGProjection() As XsdMap.projectionType
        ' Parameters of the Irish grid: central meridian -8°, origin 53.5°N, false easting 200,000
        ' m and false northing 250,000 m.
        Return TMProjection(-8, 53.5D, 1.000035D, 200000, 250000)
    End Function

    Private Function GridLetter(ByVal index As Integer) As String
        ' The index must be 0 to 24; any other value raises an exception.
        Return cLettersGrid(index)
    End Function

    Private Function GridIndex(ByVal letter As Char) As Integer
        ' Returns -1 for a letter outside the list, which callers check.
        Return cLettersGrid.IndexOf(letter)
    End Function

    ''' <summary>Zone with band, 100 km square letters, easting and northing of the USNG/MGRS grid; Nothing in the polar areas.</summary>
    Private Function MilitaryGrid(ByVal geo As GeoCoordRad, ByVal datum As XsdDatums.datumType) As String()
        Dim latDeg As Double = RadToDeg(geo.Latitude)
        ' The grid covers -80° up to, but not including, 84°; polar points give Nothing.
        If latDeg < -80 Or latDeg >= 84 Then Return Nothing
        Dim utm As GeoCoordUTM = geo.ToGeoCoordUTM(datum)
        If IsNothing(utm) Then Return Nothing
        ' Capped at 19 so band X spans 72° to 84°. Worked example: 45° gives 125 / 8 = 15.6, index
        ' 15, band T.
        Dim band As Char = cLettersMgrsBand(Min(CInt(Floor((latDeg + 80) / 8)), 19))
        Dim setIdx As Integer = (utm.Zone - 1) Mod 6
        ' Easting 100,000 to 899,999 m maps to columns 0 to 7 of the set.
        Dim col As Integer = CInt(Floor(utm.X / 100000)) - 1
        ' Even zones start their row letters 5 rows later. Worked example: zone 32, X 500000 and Y
        ' 4983000 give set 1, column 4 (N) and row (49 + 5) Mod 20 = 14 (Q): 32T NQ 00000 83000.
        Dim row As Integer = (CInt(Floor(utm.Y / 100000)) + If(setIdx Mod 2 = 1, 5, 0)) Mod 20
        Return {utm.Zone & band, cLettersMgrsCol(setIdx Mod 3)(col) & cLettersMgrsRow(row),
                        (CInt(Floor(utm.X)) Mod 100000).ToString, (CInt(Floor(utm.Y)) Mod 100000).ToString}
    End Function

    Private Function MilitaryGridToRad(ByVal zone As String, ByVal sq100000 As String, ByVal x As Integer, ByVal y As Integer, ByVal height As Double, ByVal datum As XsdDatums.datumType) As GeoCoordRad
        Dim z As String = If(zone, "").Trim.ToUpper
        Dim sq As String = If(sq100000, "").Trim.ToUpper
        Dim zoneNum As Integer
        ' The zone text is the zone number followed by one band letter, and the number must be 1
        ' to 60.
        If z.Length < 2 OrElse Not Integer.TryParse(z.Substring(0, z.Length - 1), zoneNum) OrElse zoneNum < 1 OrElse zoneNum > 60 Then Throw New Exception(My.Resources.Messages.InvalidZone)
        Dim bandIdx As Integer = cLettersMgrsBand.IndexOf(z(z.Length - 1))
        Dim setIdx As Integer = (zoneNum - 1) Mod 6
        If bandIdx < 0 Or sq.Length <> 2 Then Throw New Exception(My.Resources.Messages.InvalidZone)
        Dim col As Integer = cLettersMgrsCol(setIdx Mod 3).IndexOf(sq(0))
        Dim row As Integer = cLettersMgrsRow.IndexOf(sq(1))
        If col < 0 Or row < 0 Then Throw New Exception(My.Resources.Messages.InvalidZone)
        ' Undoes the 5-row offset of even zones: (row + 15) Mod 20 is row - 5 wrapped into 0 to
        ' 19.
        If setIdx Mod 2 = 1 Then row = (row + 15) Mod 20
        ' Bands C to M (indexes 0 to 9) are south of the equator.
        Dim zoneNS As Char = If(bandIdx < 10, "S"c, "N"c)
        ' Northing of the band's south edge on the central meridian, taken down to the 100 km square
        Dim bandEdge As New GeoCoordRad(DegToRad(zoneNum * 6 - 183 - datum.greenwichLon), DegToRad(-80 + bandIdx * 8), 0)
        ' Worked example: band T starts at 40°N, about 4,430,000 m, floored to 4,400,000 m.
        Dim minNorthing As Double = Floor(bandEdge.ProjectionForward(datum, UTMProjection(zoneNum, zoneNS)).Y / 100000) * 100000
        Dim northing As Double = row * 100000.0 + y
        ' The row letters repeat every 2,000,000 m, so whole cycles are added until the northing
        ' reaches the band: 983000 becomes 2,983,000 and then 4,983,000.
        While northing < minNorthing
            northing += 2000000
        End While
        ' Column index 0 stands for the 100 km square from 100,000 m, hence col + 1.
        Return New GeoCoordUTM(zoneNum, zoneNS, (col + 1) * 100000.0 + x, northing, height).ToGeoCoordRad(datum)
    End Function

    ''' <summary>Open Location Code of a point in degrees (lengths 2 to 8 even, or 10 to 15).</summary>
    Private Function EncodeOLC(ByVal latDeg As Double, ByVal lonDeg As Double, ByVal codeLength As Integer) As String
        ' Allowed lengths are 2, 4, 6, 8 and 10 to 15.
        If codeLength < 2 Or codeLength > 15 Or (codeLength < 10 And codeLength Mod 2 = 1) Or codeLength = 9 Then
            Throw New Exception(My.Resources.Messages.InvalidOLCLenth)
        End If
        ' Integer steps of the finest grid cell: 1/8000 degree divided 5 times by 5 (latitude) and by 4 (longitude)
        Const cLatSteps As Long = 25000000L, cLonSteps As Long = 8192000L
        ' Latitude clamped to -90..90 and counted in whole finest cells from the south pole.
        Dim latVal As Long = CLng(Floor((Min(Max(latDeg, -90), 90) + 90) * cLatSteps))
        ' Latitude +90 is moved one cell down so it stays in the last row of cells.
        If latVal >= 180L * cLatSteps Then latVal = 180L * cLatSteps - 1
        ' Longitude counted from -180 and wrapped on 360° of cells.
        Dim lonVal As Long = CLng(Floor(AdjustDeg(lonDeg + 180) * cLonSteps)) Mod (360L * cLonSteps)
        Dim digits As String = ""
        ' Grid digits built from the finest one up: each symbol is latitude remainder × 4 +
        ' longitude remainder, so 5 digits use 5 and 4 as bases.
        For i As Integer = 1 To 5
            digits = cAlphabetOLC(CInt((latVal Mod 5) * 4 + lonVal Mod 4)) & digits
            latVal \= 5 : lonVal \= 4
        Next
        Dim pairs As String = ""
        ' Then 5 base-20 pairs, latitude symbol before longitude symbol, again built from the
        ' finest up.
        For i As Integer = 1 To 5
            pairs = cAlphabetOLC(CInt(latVal Mod 20)) & cAlphabetOLC(CInt(lonVal Mod 20)) & pairs
            latVal \= 20 : lonVal \= 20
        Next
        ' Cut to codeLength, padded with "0" to 8 symbols and split by "+": length 4 gives
        ' "8FVC0000+", and 11 gives 8 symbols, "+", 3 symbols.
        Dim code As String = (pairs & digits).Substring(0, codeLength).PadRight(8, "0"c)
        Return code.Substring(0, 8) & "+" & code.Substring(8)
    End Function

    ''' <summary>Centre (latitude, longitude in degrees) of the area of a full Open Location Code.</summary>
    Private Function DecodeOLC(ByVal code As String) As Double()
        ' "+" and padding zeros are dropped; 0 is not in the alphabet, so zeros elsewhere fail
        ' below.
        Dim digits As String = code.Replace("+", "").TrimEnd("0"c)
        If digits.Length < 2 OrElse digits.Length > 15 OrElse code.IndexOf("+"c) <> 8 Then Throw New Exception(My.Resources.Messages.InvalidOLC)
        Dim lat As Double = -90, lon As Double = -180
        ' Starts at 400 so the first division by 20 gives 20° cells.
        Dim latRes As Double = 400, lonRes As Double = 400
        For i As Integer = 0 To digits.Length - 1
            Dim v As Integer = cAlphabetOLC.IndexOf(digits(i))
            If v < 0 Then Throw New Exception(My.Resources.Messages.InvalidOLC)
            ' The first 10 symbols alternate latitude and longitude, each dividing its cell by 20.
            ' Worked example: "8F" gives -90 + 6 × 20 = 30 and -180 + 9 × 20 = 0.
            If i < 10 Then
                If i Mod 2 = 0 Then
                    latRes /= 20 : lat += v * latRes
                Else
                    lonRes /= 20 : lon += v * lonRes
                End If
            Else
                ' Grid digits split the cell into 5 rows and 4 columns: v \ 4 is the row and v Mod
                ' 4 the column.
                latRes /= 5 : lonRes /= 4
                lat += (v \ 4) * latRes : lon += (v Mod 4) * lonRes
            End If
        Next
        ' An odd count below 10 leaves a latitude without its longitude, so it is rejected.
        If digits.Length Mod 2 = 1 And digits.Length < 10 Then Throw New Exception(My.Resources.Messages.InvalidOLC)
        ' Centre of the last cell, latitude capped at 90: "8F" gives 40 and 10.
        Return {Min(lat + latRes / 2, 90), lon + lonRes / 2}
    End Function

#End Region

End Module
