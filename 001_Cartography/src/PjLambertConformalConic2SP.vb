' Projects geodetic coordinates in radians to Lambert conformal conic plane coordinates in meters
' using two standard parallels, and inverts them. Both methods derive n from the ratio of the
' logarithmic differences of m and t at firstStdLat and secondStdLat, fix F from the first
' parallel, and take r0 at the latitude of origin. The two methods must therefore stay in step for
' round trips to hold. Height passes through, false offsets wrap the plane geometry, and any NaN,
' out-of-range result or exception returns Nothing.
Option Strict Off
Option Explicit On

Imports Cartography.FunctionsCoord
Imports Cartography.XsdDatums
Imports Cartography.FunctionsDatumsEllip

Public Module PjLambertConformalConic2SP

    Function LambertConformalConic2SPFor(ByVal GeoPoint As GeoCoordRad, ByVal datum As datumType, ByVal Projection As XsdMap.projType) As FunctionsCoord.CartMeters

        Try


            Dim lon0 As Double = Functions.DegToRad(Projection.centerLon)
            Dim lat0 As Double = Functions.DegToRad(Projection.centerLat)
            Dim lat1 As Double = Functions.DegToRad(Projection.firstStdLat)
            Dim lat2 As Double = Functions.DegToRad(Projection.secondStdLat)

            ' The pole on the far side from the apex would send t^n to infinity, so it is turned
            ' away according to the sign of centerLat; a centerLat of exactly 0 skips both checks.
            If Projection.centerLat > 0 And GeoPoint.Latitude = -Math.PI / 2 Then Return Nothing
            If Projection.centerLat < 0 And GeoPoint.Latitude = Math.PI / 2 Then Return Nothing

            'Se calculan parámetros de la proyección, latitud y longitud de referencia
            Dim excenSq As Double = Math.Pow(datum.eccentricity, 2)
            Dim m0 As Double = Math.Cos(lat0) / Math.Pow(1 - excenSq * Math.Pow(Math.Sin(lat0), 2), 0.5)
            ' m is the parallel-radius factor cos(lat)/sqrt(1 - e^2*sin^2(lat)), evaluated here at
            ' each standard parallel.
            Dim m1 As Double = Math.Cos(lat1) / Math.Pow(1 - excenSq * Math.Pow(Math.Sin(lat1), 2), 0.5)
            Dim m2 As Double = Math.Cos(lat2) / Math.Pow(1 - excenSq * Math.Pow(Math.Sin(lat2), 2), 0.5)
            Dim t As Double = Math.Tan(Math.PI / 4 - GeoPoint.Latitude / 2) /
                Math.Pow((1 - datum.eccentricity * Math.Sin(GeoPoint.Latitude)) / (1 + datum.eccentricity * Math.Sin(GeoPoint.Latitude)), datum.eccentricity / 2)
            Dim t0 As Double = Math.Tan(Math.PI / 4 - lat0 / 2) /
                Math.Pow((1 - datum.eccentricity * Math.Sin(lat0)) / (1 + datum.eccentricity * Math.Sin(lat0)), datum.eccentricity / 2)
            Dim t1 As Double = Math.Tan(Math.PI / 4 - lat1 / 2) /
                Math.Pow((1 - datum.eccentricity * Math.Sin(lat1)) / (1 + datum.eccentricity * Math.Sin(lat1)), datum.eccentricity / 2)
            Dim t2 As Double = Math.Tan(Math.PI / 4 - lat2 / 2) /
                Math.Pow((1 - datum.eccentricity * Math.Sin(lat2)) / (1 + datum.eccentricity * Math.Sin(lat2)), datum.eccentricity / 2)
            ' n is the log ratio of m over the log ratio of t between the two parallels. Equal
            ' standard parallels give 0/0, so n is NaN and the result is Nothing.
            Dim n As Double = (Math.Log(m1) - Math.Log(m2)) / (Math.Log(t1) - Math.Log(t2))
            ' F makes the unscaled radius at lat1 equal rMajor*m1/n. Because n is built from both
            ' parallels, the radius at lat2 likewise equals rMajor*m2/n.
            Dim F As Double = m1 / (n * Math.Pow(t1, n))
            ' r0 uses t0 at the latitude of origin, which need not lie between the standard
            ' parallels; the origin maps to y = 0.
            Dim r0 As Double = datum.rMajor * F * Math.Pow(t0, n) * Projection.scaleY
            'r (Radio) sobre la latitud del punto P'
            Dim r As Double = datum.rMajor * F * Math.Pow(t, n) * Projection.scaleY
            ' A point on lon0 gives dlong = 0, so x is 0 and y is r0 - r, which is positive north
            ' of the origin for a northern cone.
            Dim dlong As Double = n * (GeoPoint.Longitude - lon0)

            Dim cx As Double = r * Math.Sin(dlong)
            Dim cy As Double = r0 - r * Math.Cos(dlong)
            Dim cz As Double = GeoPoint.Height

            cx += Projection.falseEasting
            cy += Projection.falseNorthing

            If Double.IsNaN(cx) Or Double.IsNaN(cy) Or Double.IsNaN(cz) Then Return Nothing

            Return New CartMeters(cx, cy, cz)
        Catch ex As Exception
            Return Nothing
        End Try
    End Function


    Function LambertConformalConic2SPInv(ByVal CartPoint As CartMeters, ByVal Datum As datumType, ByVal Projection As XsdMap.projType) As GeoCoordRad
        Try
            Dim longitude As Double
            Dim latitude As Double
            Dim height As Double

            Dim lon0 As Double = Functions.DegToRad(Projection.centerLon)
            Dim lat0 As Double = Functions.DegToRad(Projection.centerLat)
            Dim lat1 As Double = Functions.DegToRad(Projection.firstStdLat)
            Dim lat2 As Double = Functions.DegToRad(Projection.secondStdLat)

            Dim x As Double = CartPoint.X - Projection.falseEasting
            Dim y As Double = CartPoint.Y - Projection.falseNorthing

            'Se calculan parámetros de la proyección, latitud y longitud de referencia
            Dim excenSq As Double = Math.Pow(Datum.eccentricity, 2)
            Dim m0 As Double = Math.Cos(lat0) / Math.Pow(1 - excenSq * Math.Pow(Math.Sin(lat0), 2), 0.5)
            Dim m1 As Double = Math.Cos(lat1) / Math.Pow(1 - excenSq * Math.Pow(Math.Sin(lat1), 2), 0.5)
            Dim m2 As Double = Math.Cos(lat2) / Math.Pow(1 - excenSq * Math.Pow(Math.Sin(lat2), 2), 0.5)
            Dim t0 As Double = Math.Tan(Math.PI / 4 - lat0 / 2) /
                Math.Pow((1 - Datum.eccentricity * Math.Sin(lat0)) / (1 + Datum.eccentricity * Math.Sin(lat0)), Datum.eccentricity / 2)
            Dim t1 As Double = Math.Tan(Math.PI / 4 - lat1 / 2) /
                Math.Pow((1 - Datum.eccentricity * Math.Sin(lat1)) / (1 + Datum.eccentricity * Math.Sin(lat1)), Datum.eccentricity / 2)
            Dim t2 As Double = Math.Tan(Math.PI / 4 - lat2 / 2) /
                Math.Pow((1 - Datum.eccentricity * Math.Sin(lat2)) / (1 + Datum.eccentricity * Math.Sin(lat2)), Datum.eccentricity / 2)
            ' These constants repeat the forward method line for line.
            Dim n As Double = (Math.Log(m1) - Math.Log(m2)) / (Math.Log(t1) - Math.Log(t2))
            Dim F As Double = m1 / (n * Math.Pow(t1, n))
            Dim r0 As Double = Datum.rMajor * F * Math.Pow(t0, n) * Projection.scaleY

            ' psi is Math.Atan of x over the distance below the apex, and the longitude is psi/n +
            ' lon0.
            Dim psi As Double = Math.Atan(x / (r0 - y))
            Dim r As Double = Math.Pow(Math.Pow(x, 2) + Math.Pow(r0 - y, 2), 0.5)
            ' When n is negative F is negative too, so r takes the sign of n to keep the base of
            ' the 1/n power positive; Math.Pow returns NaN for a negative base with a fractional
            ' exponent.
            If Math.Sign(r) <> Math.Sign(n) Then r = -r
            Dim t As Double = Math.Pow(r / (Datum.rMajor * Projection.scaleY * F), 1 / n)
            longitude = psi / n + lon0
            ' The spherical latitude from t seeds a fixed-point iteration that adds the
            ' eccentricity correction until two passes agree exactly or 101 passes have run.
            Dim prevLat As Double = Math.PI / 2 - 2 * Math.Atan(t)
            latitude = Double.MaxValue
            Dim i As Integer = 0
            Do ' Iterative loop
                latitude = Math.PI / 2 - 2 * Math.Atan(t * Math.Pow((1 - Datum.eccentricity * Math.Sin(prevLat)) / (1 + Datum.eccentricity * Math.Sin(prevLat)), Datum.eccentricity / 2))
                If prevLat = latitude Then Exit Do Else prevLat = latitude
                i += 1
            Loop Until i > 100

            height = CartPoint.Z

            If Double.IsNaN(latitude) Or Double.IsNaN(longitude) Or Double.IsNaN(height) Then Return Nothing
            ' Latitude or longitude outside the valid range is rejected, since longitude is not
            ' wrapped here.
            If Math.Abs(latitude) > Math.PI / 2 Or Math.Abs(longitude) > Math.PI Then Return Nothing
            Return New GeoCoordRad(longitude, latitude, height)

        Catch ex As Exception
            Return Nothing
        End Try
    End Function

End Module
