''' <summary>
''' Converts between geographic coordinates in radians and plane coordinates for the spherical
''' equidistant cylindrical projection, with one forward and one inverse function. Both take the
''' datum semi-major axis and the projection's false easting and northing, scale them to meters
''' through GetConversionUnitById over gConversionUnits, and do the arithmetic in meters. The
''' forward function adds the datum's Greenwich longitude offset before projecting, and the inverse
''' subtracts it afterwards, so the two undo each other. Any failure, a pole as centre latitude, a
''' NaN result or an exception, comes back as Nothing, which callers have to check.
''' </summary>
Public Module PjEquidistantCylindricalSpherical

    ''' <summary>Equidistant Cylindrical Spherical projection*.</summary>
    ''' <param name="geoPoint">Geographic coordinates wgs (radians).</param>
    ''' <param name="datum">Datum.</param>
    ''' <param name="projection">Projection.</param>
    ''' <returns>Plane coordinates (meters).</returns>
    Public Function EquidistantCylindricalSphericalFor(ByVal geoPoint As FunctionsCoord.GeoCoordRad,
                                                       ByVal datum As XsdDatums.datumType, ByVal projection As XsdMap.projectionType) As FunctionsCoord.CartMeters
        'Based on PROJ4 routines.
        Try
            'Variable reset.
            Dim tempGeoPoint As FunctionsCoord.GeoCoordRad = New FunctionsCoord.GeoCoordRad(geoPoint.Longitude + DegToRad(datum.greenwichLon), geoPoint.Latitude, geoPoint.Height)
            'Semi-major axis, conversion to meters.
            Dim xConversion As XsdConversionUnits.conversionUnitType = GetConversionUnitById(gConversionUnits, datum.idUnit, "length")
            ' The datum radius is scaled by its own length unit, which can differ from the
            ' projection unit used for the offsets and output.
            Dim rMajor As Double = datum.rMajor * xConversion.scale
            'Conversion to meters.
            Dim unitConversion As XsdConversionUnits.conversionUnitType = GetConversionUnitById(gConversionUnits, projection.idUnit, "length")
            ' Offsets are taken to meters here, and the finished coordinates are divided by the
            ' same scale at the end, so the result is in the projection's unit.
            Dim falseEasting As Double = projection.falseEasting * unitConversion.scale
            Dim falseNorthing As Double = projection.falseNorthing * unitConversion.scale
            ' A centre latitude of ±90 makes cos(centerLat) zero, which would flatten every X to
            ' zero here and divide by zero in the inverse, so it is rejected.
            If Math.Abs(projection.centerLat) = 90 Then Return Nothing
            Dim centerLon = DegToRad(projection.centerLon)
            Dim centerLat = DegToRad(projection.centerLat)
            'Calculation of plane coordinates.
            Dim X As Double = rMajor * AdjustRad(tempGeoPoint.Longitude - centerLon, Math.PI) * Math.Cos(centerLat)
            ' Y is the radius times the latitude folded into ±π/2, so northing grows linearly with
            ' latitude.
            Dim Y As Double = rMajor * AdjustRad(tempGeoPoint.Latitude, Math.PI / 2)
            Dim Z As Double = tempGeoPoint.Height
            X = X + falseEasting
            Y = Y + falseNorthing
            ' NaN from bad input is reported as Nothing instead of as a coordinate.
            If Double.IsNaN(X) = True Or Double.IsNaN(Y) Or Double.IsNaN(Z) Then Return Nothing
            X = X / unitConversion.scale
            Y = Y / unitConversion.scale
            Z = Z / unitConversion.scale
            Return New FunctionsCoord.CartMeters(X, Y, Z)
        Catch ex As Exception
            Return Nothing
        End Try
    End Function

    ''' <summary>Equidistant Cylindrical Spherical projection inverse*.</summary>
    ''' <param name="cartPoint">Plane coordinates (meters).</param>
    ''' <param name="datum">Datum.</param>
    ''' <param name="projection">Projection.</param>
    ''' <returns>Geographic coordinates wgs (radians).</returns>
    Public Function EquidistantCylindricalSphericalInv(ByVal cartPoint As FunctionsCoord.CartMeters,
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
            ' The input point is taken to meters with the same projection unit scale, matching the
            ' forward function's output.
            Dim eastingLambdaZero As Double = cartPoint.X * unitConversion.scale
            Dim northingFiZero As Double = cartPoint.Y * unitConversion.scale
            Dim heightZero As Double = cartPoint.Z * unitConversion.scale
            If Math.Abs(projection.centerLat) = 90 Then Return Nothing
            Dim centerLon = DegToRad(projection.centerLon)
            Dim centerLat = DegToRad(projection.centerLat)
            'Calculation of geographic coordinates wgs in radians.
            Dim deltaX As Double = eastingLambdaZero - falseEasting
            Dim deltaY As Double = northingFiZero - falseNorthing
            ' Reverses X = R·Δλ·cos φ0: 637813.7 / 6378137 / cos 0 = 0.1 rad, then centerLon is
            ' added and the result folded into ±π.
            Dim X As Double = deltaX / rMajor / Math.Cos(centerLat)
            X = AdjustRad(X + centerLon, Math.PI)
            Dim Y As Double = deltaY / rMajor
            ' Latitude is recovered as northing over radius and folded into ±π/2.
            Y = AdjustRad(Y, Math.PI / 2)
            Dim Z As Double = heightZero
            'Control of validity and magnitude.
            If Double.IsNaN(Y) = True Or Double.IsNaN(X) Or Double.IsNaN(Z) Then Return Nothing
            ' A result outside ±π/2 latitude or ±π longitude is rejected as not a valid geographic
            ' point.
            If Math.Abs(Y) > Math.PI / 2 Or Math.Abs(X) > Math.PI Then Return Nothing
            ' Subtracting the Greenwich offset undoes the addition made in the forward function.
            Return New FunctionsCoord.GeoCoordRad(X - DegToRad(datum.greenwichLon), Y, Z)
        Catch ex As Exception
            Return Nothing
        End Try
    End Function

End Module
