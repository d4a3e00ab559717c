' Projects geodetic coordinates in radians to Lambert conformal conic plane coordinates in meters
' with a single standard parallel taken from centerLat, and inverts them. Both methods build the
' same constants from the datum's eccentricity and semi-major axis: n is the sine of the latitude
' of origin, F scales the cone, and ro/r0 is the radius at that latitude. Height is carried
' unchanged, and false offsets are added last and removed first. NaN, out-of-range or exceptional
' results all come back as Nothing.
Option Explicit On 


Imports Cartography.FunctionsCoord
Imports Cartography.XsdDatums
Imports Cartography.FunctionsDatumsEllip

Public Module PjLambertConformalConic

    'generates CartMeters of the given LL
    Function LambertConformalConicFor(ByVal GeoPoint As GeoCoordRad, ByVal datum As datumType, ByVal Projection As XsdMap.projType) As FunctionsCoord.CartMeters

        Try

            Dim CartX As Double
            Dim CartY As Double
            Dim CartZ As Double

            Dim lon0 As Double = Functions.DegToRad(Projection.centerLon)
            Dim lat0 As Double = Functions.DegToRad(Projection.centerLat)
            Dim lat1 As Double = Functions.DegToRad(Projection.firstStdLat)
            Dim lat2 As Double = Functions.DegToRad(Projection.secondStdLat)
            ' The pole on the far side from the cone's apex drives r toward infinity. That pole is
            ' refused up front: the south pole for a northern cone and the north pole for a
            ' southern one.
            If Projection.centerLat > 0 And GeoPoint.Latitude = -Math.PI / 2 Then Return Nothing
            If Projection.centerLat < 0 And GeoPoint.Latitude = Math.PI / 2 Then Return Nothing

            'Se calculan parámetros de la proyección, latitud y longitud de referencia
            Dim excenSq As Double = Math.Pow(datum.eccentricity, 2)
            Dim mo As Double = Math.Cos(lat0) / Math.Pow(1 - excenSq * Math.Pow(Math.Sin(lat0), 2), 0.5)
            ' t is the conformal-latitude function of the point and t0 is the same function at
            ' lat0; both fall as latitude rises.
            Dim t As Double = Math.Tan(Math.PI / 4 - GeoPoint.Latitude / 2) /
                Math.Pow((1 - datum.eccentricity * Math.Sin(GeoPoint.Latitude)) / (1 + datum.eccentricity * Math.Sin(GeoPoint.Latitude)), datum.eccentricity / 2)
            Dim t0 As Double = Math.Tan(Math.PI / 4 - lat0 / 2) /
                Math.Pow((1 - datum.eccentricity * Math.Sin(lat0)) / (1 + datum.eccentricity * Math.Sin(lat0)), datum.eccentricity / 2)
            ' A centerLat of 0 makes n 0 and F infinite, and r times sin(0) then evaluates to NaN,
            ' so the method returns Nothing.
            Dim n As Double = Math.Sin(lat0)
            Dim F As Double = mo / (n * Math.Pow(t0, n))
            ' Since F*t0^n equals m0/n, ro reduces to rMajor*m0*scaleY/n, the radius of the
            ' standard parallel.
            Dim ro As Double = datum.rMajor * F * Math.Pow(t0, n) * Projection.scaleY
            'r (Radio) sobre la latitud del punto P'
            Dim r As Double = datum.rMajor * F * Math.Pow(t, n) * Projection.scaleY
            ' dlong is the angle around the apex; for example, a point 0.2 rad west of lon0 with n
            ' = 0.5 gives dlong = -0.1.
            Dim dlong As Double = n * (GeoPoint.Longitude - lon0)

            CartX = r * Math.Sin(dlong)
            CartY = ro - r * Math.Cos(dlong)
            CartZ = GeoPoint.Height

            '*********************************************************
            CartX += Projection.falseEasting
            CartY += Projection.falseNorthing
            '*********************************************************

            If Double.IsNaN(CartX) Or Double.IsNaN(CartY) Or Double.IsNaN(CartZ) Then Return Nothing

            Return New CartMeters(CartX, CartY, CartZ)


        Catch ex As Exception
            Return Nothing
        End Try
    End Function


    Function LambertConformalConicInv(ByVal CartPoint As CartMeters, ByVal Datum As datumType, ByVal Projection As XsdMap.projType) As GeoCoordRad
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
            Dim t0 As Double = Math.Tan(Math.PI / 4 - lat0 / 2) /
                Math.Pow((1 - Datum.eccentricity * Math.Sin(lat0)) / (1 + Datum.eccentricity * Math.Sin(lat0)), Datum.eccentricity / 2)
            Dim n As Double = Math.Sin(lat0)
            ' These constants mirror the forward method and must be changed together with it.
            Dim F As Double = m0 / (n * Math.Pow(t0, n))
            Dim r0 As Double = Datum.rMajor * F * Math.Pow(t0, n) * Projection.scaleY


            ' psi is the angle around the apex from Math.Atan, and dividing it by n below turns it
            ' back into a longitude offset.
            Dim psi As Double = Math.Atan(x / (r0 - y))
            'r (Radio) sobre la latitud del punto P'
            Dim r As Double = Math.Pow(Math.Pow(x, 2) + Math.Pow(r0 - y, 2), 0.5)
            ' For a southern cone n and F are both negative, so r is made negative to keep
            ' r/(rMajor*scaleY*F) positive for the fractional power.
            If Math.Sign(r) <> Math.Sign(n) Then r = -r
            ' t inverts r = rMajor*F*t^n*scaleY by taking the 1/n power.
            Dim t As Double = Math.Pow(r / (Datum.rMajor * Projection.scaleY * F), 1 / n)

            longitude = psi / n + lon0

            ' The spherical formula seeds the iteration, and each pass refines the latitude with
            ' the eccentricity term evaluated at the previous estimate.
            Dim prevLat As Double = Math.PI / 2 - 2 * Math.Atan(t)
            latitude = Double.MaxValue
            Dim i As Integer = 0
            Do ' Iterative loop
                latitude = Math.PI / 2 - 2 * Math.Atan(t * Math.Pow((1 - Datum.eccentricity * Math.Sin(prevLat)) / (1 + Datum.eccentricity * Math.Sin(prevLat)), Datum.eccentricity / 2))
                ' The loop stops on an exact repeat of the estimate or after 101 passes, and the
                ' last estimate is kept either way.
                If prevLat = latitude Then Exit Do Else prevLat = latitude
                i += 1
            Loop Until i > 100

            height = CartPoint.Z

            If Double.IsNaN(latitude) Or Double.IsNaN(longitude) Or Double.IsNaN(height) Then Return Nothing

            ' Longitude is not wrapped, so a psi/n + lon0 beyond plus or minus pi is rejected
            ' rather than normalized.
            If Math.Abs(latitude) > Math.PI / 2 Or Math.Abs(longitude) > Math.PI Then Return Nothing

            Return New GeoCoordRad(longitude, latitude, height)

        Catch ex As Exception
            Return Nothing
        End Try
    End Function

End Module
