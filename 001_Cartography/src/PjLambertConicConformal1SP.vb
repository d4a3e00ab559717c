''' <summary>
''' Converts between geographic coordinates in radians and plane coordinates for the ellipsoidal
''' Lambert conic conformal projection with one standard parallel, the centre latitude. The forward
''' function builds the cone constants n = sin φ0, m0 and F from the centre latitude and datum
''' eccentricity, then places the point at radius ρ and angle θ = n·Δλ from the cone apex. The
''' inverse rebuilds the same constants, recovers ρ and θ from the plane point, and finds latitude
''' by fixed-point iteration. Both scale lengths to meters through GetConversionUnitById and return
''' Nothing on NaN, out-of-range results or exceptions.
''' </summary>
Public Module PjLambertConicConformal1SP

    ''' <summary>Lambert Conic Conformal 1SP projection*.</summary>
    ''' <param name="geoPoint">Geographic coordinates wgs (radians).</param>
    ''' <param name="datum">Datum.</param>
    ''' <param name="projection">Projection.</param>
    ''' <returns>Plane coordinates (meters).</returns>
    Public Function LambertConicConformal1SPFor(ByVal geoPoint As FunctionsCoord.GeoCoordRad,
                                                ByVal datum As XsdDatums.datumType, ByVal projection As XsdMap.projectionType) As FunctionsCoord.CartMeters
        'Based on PROJ4 routines.
        Try
            'Variable reset.
            Dim tempGeoPoint As FunctionsCoord.GeoCoordRad = New FunctionsCoord.GeoCoordRad(geoPoint.Longitude + DegToRad(datum.greenwichLon), geoPoint.Latitude, geoPoint.Height)
            'Semi-major axis, conversion to meters.
            Dim xConversion As XsdConversionUnits.conversionUnitType = GetConversionUnitById(gConversionUnits, datum.idUnit, "length")
            Dim rMajor As Double = datum.rMajor * xConversion.scale
            'Conversion to meters.
            Dim unitConversion As XsdConversionUnits.conversionUnitType = GetConversionUnitById(gConversionUnits, projection.idUnit, "length")
            Dim falseEasting As Double = projection.falseEasting * unitConversion.scale
            Dim falseNorthing As Double = projection.falseNorthing * unitConversion.scale
            Dim centerLon = DegToRad(projection.centerLon)
            Dim centerLat = DegToRad(projection.centerLat)
            Dim firstStdLat = DegToRad(projection.firstStdLat)
            Dim secondStdLat = DegToRad(projection.secondStdLat)
            'Control.
            If projection.centerLat > 0 And tempGeoPoint.Latitude = -Math.PI / 2 Then Return Nothing
            If projection.centerLat < 0 And tempGeoPoint.Latitude = Math.PI / 2 Then Return Nothing
            'Calculation of plane coordinates.
            Dim t1 As Double = datum.eccentricity ^ 2
            ' t2 is m0 = cos φ0 / √(1 − e²·sin²φ0), the scale term at the centre latitude.
            Dim t2 As Double = Math.Cos(centerLat) / Math.Pow(1 - t1 * (Math.Sin(centerLat) ^ 2), 0.5)
            ' t3 is the conformal term t = tan(π/4 − φ/2) / ((1 − e·sin φ)/(1 + e·sin φ))^(e/2)
            ' for the point, and t4 is the same term at the centre latitude.
            Dim t3 As Double = Math.Tan(Math.PI / 4 - (tempGeoPoint.Latitude) / 2) / ((1 - datum.eccentricity * Math.Sin(tempGeoPoint.Latitude)) / (1 + datum.eccentricity * Math.Sin(tempGeoPoint.Latitude))) ^ (datum.eccentricity / 2)
            Dim t4 As Double = Math.Tan(Math.PI / 4 - centerLat / 2) / ((1 - datum.eccentricity * Math.Sin(centerLat)) / (1 + datum.eccentricity * Math.Sin(centerLat))) ^ (datum.eccentricity / 2)
            ' t5 is the cone constant n = sin φ0; a centre latitude of 0 makes n zero, t6 infinite
            ' and X NaN, so the NaN check below returns Nothing.
            Dim t5 As Double = Math.Sin(centerLat)
            ' t6 is F = m0 / (n·t0ⁿ), shared by both radii.
            Dim t6 As Double = t2 / (t5 * t4 ^ t5)
            ' ρ = a·F·tⁿ·k0 is the point's distance from the apex, with projection.scaleY as the
            ' scale factor; the next line gives ρ0, the same distance for the centre latitude.
            Dim xCenterEast As Double = rMajor * t6 * (t3 ^ t5) * projection.scaleY
            Dim xCenterNorth As Double = rMajor * t6 * (t4 ^ t5) * projection.scaleY
            ' θ = n·(λ − λ0); the angle shrinks by n because the cone is unrolled into a sector.
            Dim theta As Double = t5 * (tempGeoPoint.Longitude - centerLon)
            Dim X As Double = xCenterEast * Math.Sin(theta)
            ' Northing is measured from the centre latitude: ρ0 − ρ·cos θ is zero at φ = φ0, λ =
            ' λ0.
            Dim Y As Double = xCenterNorth - xCenterEast * Math.Cos(theta)
            Dim Z As Double = tempGeoPoint.Height
            X = X + falseEasting
            Y = Y + falseNorthing
            If Double.IsNaN(X) = True Or Double.IsNaN(Y) Or Double.IsNaN(Z) Then Return Nothing
            X = X / unitConversion.scale
            Y = Y / unitConversion.scale
            Z = Z / unitConversion.scale
            Return New FunctionsCoord.CartMeters(X, Y, Z)
        Catch ex As Exception
            Return Nothing
        End Try
    End Function

    ''' <summary>Lambert Conic Conformal 1SP projection inverse*.</summary>
    ''' <param name="cartPoint">Plane coordinates (meters).</param>
    ''' <param name="datum">Datum.</param>
    ''' <param name="projection">Projection.</param>
    ''' <returns>Geographic coordinates wgs (radians).</returns>
    Public Function LambertConicConformal1SPInv(ByVal cartPoint As FunctionsCoord.CartMeters,
                                                ByVal datum As XsdDatums.datumType, ByVal projection As XsdMap.projectionType) As FunctionsCoord.GeoCoordRad
        'Based on PROJ4 routines.
        Try
            'Variable reset.
            'Semi-major axis, conversion to meters.
            Dim xConversion As XsdConversionUnits.conversionUnitType = GetConversionUnitById(gConversionUnits, datum.idUnit, "length")
            Dim rMajor As Double = datum.rMajor * xConversion.scale
            'Conversion to meters.
            Dim unitConversion As XsdConversionUnits.conversionUnitType = GetConversionUnitById(gConversionUnits, projection.idUnit, "length")
            Dim falseEasting As Double = projection.falseEasting * unitConversion.scale
            Dim falseNorthing As Double = projection.falseNorthing * unitConversion.scale
            Dim eastingLambdaZero As Double = cartPoint.X * unitConversion.scale
            Dim northingFiZero As Double = cartPoint.Y * unitConversion.scale
            Dim heightZero As Double = cartPoint.Z * unitConversion.scale
            Dim centerLon = DegToRad(projection.centerLon)
            Dim centerLat = DegToRad(projection.centerLat)
            Dim firstStdLat = DegToRad(projection.firstStdLat)
            Dim secondStdLat = DegToRad(projection.secondStdLat)
            Dim PlanimetricX As Double = eastingLambdaZero - falseEasting
            Dim PlanimetricY As Double = northingFiZero - falseNorthing
            'Calculation of geographic coordinates wgs in radians.
            Dim t1 As Double = datum.eccentricity ^ 2
            Dim t2 As Double = Math.Cos(centerLat) / Math.Pow(1 - t1 * (Math.Sin(centerLat) ^ 2), 0.5)
            Dim t3 As Double = Math.Tan(Math.PI / 4 - centerLat / 2) / ((1 - datum.eccentricity * Math.Sin(centerLat)) / (1 + datum.eccentricity * Math.Sin(centerLat))) ^ (datum.eccentricity / 2)
            Dim t4 As Double = Math.Sin(centerLat)
            Dim t5 As Double = t2 / (t4 * t3 ^ t4)
            ' Same constants as the forward function; t6 here is ρ0, the apex distance of the
            ' centre latitude.
            Dim t6 As Double = rMajor * t5 * (t3 ^ t4) * projection.scaleY
            ' Multiplying both arguments by the sign of n keeps θ correct for southern cones,
            ' where n is negative.
            Dim theta As Double = Math.Atan2(Math.Sign(t4) * PlanimetricX, Math.Sign(t4) * (t6 - PlanimetricY))
            Dim R As Double = (PlanimetricX ^ 2 + (t6 - PlanimetricY) ^ 2) ^ 0.5
            ' ρ takes the sign of n so that the power 1/n below gets a positive base for either
            ' hemisphere.
            If Math.Sign(R) <> Math.Sign(t4) Then R = -R
            ' Inverts ρ = a·k0·F·tⁿ to t = (ρ / (a·k0·F))^(1/n).
            Dim t As Double = (R / (rMajor * projection.scaleY * t5)) ^ (1 / t4)
            Dim X As Double = theta / t4 + centerLon
            ' Starting latitude π/2 − 2·atan(t) is the spherical value, refined below for
            ' eccentricity.
            Dim Y As Double = Math.PI / 2 - 2 * Math.Atan(t)
            Dim YOld As Double = Double.MaxValue
            ' Repeats φ = π/2 − 2·atan(t·((1 − e·sin φ)/(1 + e·sin φ))^(e/2)) up to 101 times,
            ' stopping as soon as a pass returns exactly the previous value; YOld holds the last
            ' computed latitude either way.
            For i As Integer = 0 To 100
                'Control of magnitude.
                YOld = Math.PI / 2 - 2 * Math.Atan(t * ((1 - datum.eccentricity * Math.Sin(Y)) / (1 + datum.eccentricity * Math.Sin(Y))) ^ (datum.eccentricity / 2))
                If Y = YOld Then Exit For
                Y = YOld
            Next
            Dim Z As Double = heightZero
            'Control of validity and magnitude.
            If Double.IsNaN(YOld) = True Or Double.IsNaN(X) Or Double.IsNaN(Z) Then Return Nothing
            ' A latitude beyond ±π/2 or a longitude beyond ±π is rejected, and the Greenwich
            ' offset added by the forward function is removed on return.
            If Math.Abs(YOld) > Math.PI / 2 Or Math.Abs(X) > Math.PI Then Return Nothing
            Return New FunctionsCoord.GeoCoordRad(X - DegToRad(datum.greenwichLon), YOld, Z)
        Catch ex As Exception
            Return Nothing
        End Try
    End Function

End Module
