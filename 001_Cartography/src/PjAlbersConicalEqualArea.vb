' Converts between geodetic coordinates in radians and Albers equal-area conic plane coordinates
' in meters on an ellipsoid. AlbersConicalEqualAreaFor projects a point and
' AlbersConicalEqualAreaInv reverses it. Both derive the same cone constants (n, c, r0) from the
' datum's eccentricity and semi-major axis and from the projection's origin and two standard
' parallels, which are given in degrees, so any change to those formulas must be made in both.
' Height passes through untouched, false easting and northing are applied last going forward and
' removed first going back, and any NaN or exception yields Nothing rather than an error.
Option Explicit On 

Imports Cartography.FunctionsCoord
Imports Cartography.XsdDatums
Imports Cartography.FunctionsDatumsEllip

Public Module PjAlbersConicalEqualArea


    'LongLatToAceaType2SP


    Function AlbersConicalEqualAreaFor(ByVal GeoPoint As GeoCoordRad, ByVal datum As datumType, ByVal Projection As XsdMap.projType) As FunctionsCoord.CartMeters
        Try
            Dim CartX As Double
            Dim CartY As Double
            Dim CartZ As Double

            ' Projection angles are stored in degrees and converted here, while GeoPoint already
            ' holds radians.
            Dim lon0 As Double = Functions.DegToRad(Projection.centerLon)
            Dim lat0 As Double = Functions.DegToRad(Projection.centerLat)
            Dim lat1 As Double = Functions.DegToRad(Projection.firstStdLat)
            Dim lat2 As Double = Functions.DegToRad(Projection.secondStdLat)

            'Se calculan parámetros de la proyección, latitud y longitud de referencia
            Dim excenSq As Double = Math.Pow(datum.eccentricity, 2)
            ' q is the authalic quantity for the point's latitude, and the same expression
            ' evaluated at lat0, lat1 and lat2 gives q0, q1 and q2. With eccentricity 0 the 1/(2e)
            ' factor is infinite and Log(1) is 0, so q becomes NaN and the method returns Nothing.
            Dim q As Double = (1 - excenSq) * (Math.Sin(GeoPoint.Latitude) / (1 - excenSq * Math.Pow(Math.Sin(GeoPoint.Latitude), 2)) - 1 / (2 * datum.eccentricity) * Math.Log((1 - datum.eccentricity * Math.Sin(GeoPoint.Latitude)) / (1 + datum.eccentricity * Math.Sin(GeoPoint.Latitude))))
            Dim q0 As Double = (1 - excenSq) * (Math.Sin(lat0) / (1 - excenSq * Math.Pow(Math.Sin(lat0), 2)) - 1 / (2 * datum.eccentricity) * Math.Log((1 - datum.eccentricity * Math.Sin(lat0)) / (1 + datum.eccentricity * Math.Sin(lat0))))
            Dim q1 As Double = (1 - excenSq) * (Math.Sin(lat1) / (1 - excenSq * Math.Pow(Math.Sin(lat1), 2)) - 1 / (2 * datum.eccentricity) * Math.Log((1 - datum.eccentricity * Math.Sin(lat1)) / (1 + datum.eccentricity * Math.Sin(lat1))))
            Dim q2 As Double = (1 - excenSq) * (Math.Sin(lat2) / (1 - excenSq * Math.Pow(Math.Sin(lat2), 2)) - 1 / (2 * datum.eccentricity) * Math.Log((1 - datum.eccentricity * Math.Sin(lat2)) / (1 + datum.eccentricity * Math.Sin(lat2))))
            Dim m1 As Double = Math.Cos(lat1) / Math.Pow((1 - excenSq * Math.Pow(Math.Sin(lat1), 2)), 0.5)
            Dim m2 As Double = Math.Cos(lat2) / Math.Pow((1 - excenSq * Math.Pow(Math.Sin(lat2), 2)), 0.5)
            ' n is the cone constant from the two standard parallels. If the parallels are equal,
            ' the expression is 0/0, so n is NaN and the result is Nothing.
            Dim n As Double = (Math.Pow(m1, 2) - Math.Pow(m2, 2)) / (q2 - q1)

            Dim c As Double = Math.Pow(m1, 2) + n * q1
            ' theta is the angle around the cone's apex, scaled by n; for example, n = 0.6 and a
            ' point 0.1 rad east of lon0 gives theta = 0.06.
            Dim theta As Double = n * (GeoPoint.Longitude - lon0)
            ' r0 is the radius at the latitude of origin and r is the radius at the point. Both
            ' are multiplied by scaleY, which stretches the map about the apex. A negative c - n*q
            ' makes the square root NaN.
            Dim r0 As Double = datum.rMajor * Math.Pow(c - n * q0, 0.5) / n * Projection.scaleY
            'r (Radio) sobre la latitud del punto P'
            Dim r As Double = datum.rMajor * Math.Pow(c - n * q, 0.5) / n * Projection.scaleY

            ' At lat0 and lon0, r equals r0 and theta is 0, so the origin lands at (0, 0) before
            ' the false offsets are added.
            CartX = r * Math.Sin(theta)
            CartY = r0 - r * Math.Cos(theta)
            CartZ = GeoPoint.Height
            '*********************************************************
            CartX += Projection.falseEasting
            CartY += Projection.falseNorthing
            '*********************************************************

            If Double.IsNaN(CartX) Or Double.IsNaN(CartY) Or Double.IsNaN(CartZ) Then Return Nothing

            Return New CartMeters(CartX, CartY, CartZ)

        Catch ex As Exception
            ' Exceptions are swallowed, so callers must treat Nothing as a failed projection.
            Return Nothing
        End Try
    End Function


    'AceaType2SPToLongLat


    Function AlbersConicalEqualAreaInv(ByVal CartPoint As CartMeters, ByVal Datum As datumType, ByVal Projection As XsdMap.projType) As GeoCoordRad
        Try

            Dim longitude As Double
            Dim latitude As Double
            Dim height As Double

            Dim lon0 As Double = Functions.DegToRad(Projection.centerLon)
            Dim lat0 As Double = Functions.DegToRad(Projection.centerLat)
            Dim lat1 As Double = Functions.DegToRad(Projection.firstStdLat)
            Dim lat2 As Double = Functions.DegToRad(Projection.secondStdLat)

            ' False offsets are removed before any geometry, so x and y are relative to the
            ' projection origin.
            Dim x As Double = CartPoint.X - Projection.falseEasting
            Dim y As Double = CartPoint.Y - Projection.falseNorthing

            'Se calculan parámetros de la proyección, latitud y longitud de referencia
            Dim excenSq As Double = Math.Pow(Datum.eccentricity, 2)
            Dim q0 As Double = (1 - excenSq) * (Math.Sin(lat0) / (1 - excenSq * Math.Pow(Math.Sin(lat0), 2)) - 1 / (2 * Datum.eccentricity) * Math.Log((1 - Datum.eccentricity * Math.Sin(lat0)) / (1 + Datum.eccentricity * Math.Sin(lat0))))
            Dim q1 As Double = (1 - excenSq) * (Math.Sin(lat1) / (1 - excenSq * Math.Pow(Math.Sin(lat1), 2)) - 1 / (2 * Datum.eccentricity) * Math.Log((1 - Datum.eccentricity * Math.Sin(lat1)) / (1 + Datum.eccentricity * Math.Sin(lat1))))
            Dim q2 As Double = (1 - excenSq) * (Math.Sin(lat2) / (1 - excenSq * Math.Pow(Math.Sin(lat2), 2)) - 1 / (2 * Datum.eccentricity) * Math.Log((1 - Datum.eccentricity * Math.Sin(lat2)) / (1 + Datum.eccentricity * Math.Sin(lat2))))
            Dim m1 As Double = Math.Cos(lat1) / Math.Pow((1 - excenSq * Math.Pow(Math.Sin(lat1), 2)), 0.5)
            Dim m2 As Double = Math.Cos(lat2) / Math.Pow((1 - excenSq * Math.Pow(Math.Sin(lat2), 2)), 0.5)
            Dim n As Double = (Math.Pow(m1, 2) - Math.Pow(m2, 2)) / (q2 - q1)
            Dim c As Double = Math.Pow(m1, 2) + n * q1
            ' These cone constants repeat the forward method exactly and must stay in step with
            ' it, or round trips drift.
            Dim r0 As Double = Datum.rMajor * Math.Pow(c - n * q0, 0.5) / n * Projection.scaleY
            ' theta is Math.Atan of x over the distance below the apex, which lies strictly
            ' between -pi/2 and pi/2; x = 0 gives theta 0 and a longitude equal to lon0.
            Dim theta As Double = Math.Atan(x / (r0 - y))
            Dim r As Double = Math.Pow(Math.Pow(x, 2) + Math.Pow(r0 - y, 2), 0.5)
            ' q is recovered by inverting r = rMajor*scaleY*sqrt(c - n*q)/n. Dividing by scaleY
            ' first undoes the scaling applied in the forward method.
            Dim q As Double = (c - Math.Pow(r / Projection.scaleY, 2) * Math.Pow(n, 2) / Math.Pow(Datum.rMajor, 2)) / n
            ' beta is the authalic latitude, the arcsine of q divided by its value at the pole. A
            ' ratio beyond 1 in magnitude gives NaN and so Nothing.
            Dim beta As Double = Math.Asin(q / (1 - (1 - excenSq) / (2 * Datum.eccentricity) * Math.Log((1 - Datum.eccentricity) / (1 + Datum.eccentricity))))
            longitude = theta / n + lon0
            ' Latitude is recovered from beta with a series in powers of e squared and the sines
            ' of 2*beta and 4*beta, so no iteration is needed.
            latitude = beta + (excenSq / 3 + 31 * Math.Pow(excenSq, 2) / 180 + 517 * Math.Pow(excenSq, 3) / 5040) * Math.Sin(2 * beta) + (23 * Math.Pow(excenSq, 2) / 360 + 251 * Math.Pow(excenSq, 3) / 3780) * Math.Sin(4 * beta)
            height = CartPoint.Z

            If Double.IsNaN(latitude) Or Double.IsNaN(longitude) Or Double.IsNaN(height) Then Return Nothing

            Return New GeoCoordRad(longitude, latitude, height)


        Catch ex As Exception
            Return Nothing
        End Try
    End Function

End Module
