' Converts points between geographic coordinates in radians and Transverse Mercator plane
' coordinates: TransverseMercatorFor goes forward and TransverseMercatorInv goes back. Both look
' up length units in Cartography.App.gConversionUnits. They scale the datum's semi-major axis and
' the projection's false origin to meters, work in meters and radians, and give plane values in
' the projection's own unit. Both evaluate the same meridian-arc series at the projection's
' central parallel. The datum's greenwichLon is added on the way in and subtracted on the way out,
' so the two functions undo each other. An exception, a NaN or an out-of-range result makes either
' function return Nothing instead of throwing.
Imports System.Math


Public Module PjTransverseMercator

    ''' <summary>
    ''' Trasforma da coordinate geografiche a coordinate cartesiane, utilizzando il datum e le 
    ''' specifiche di proiezione in input.
    ''' </summary>
    ''' <param name="geoPoint">Coordinate geografiche da trasformare</param>
    ''' <param name="datum">Datum di riferimento</param>
    ''' <param name="projection">Tipo di proiezione</param>
    ''' <returns>Coordinate piane nella proiezione richiesta</returns>
    ''' <remarks>
    ''' MODIFICHE
    ''' 20060816	Corretto errore di confronto con Nothing per i valori in uscita.
    ''' </remarks>
    Public Function TransverseMercatorFor( _
                        ByVal geoPoint As FunctionsCoord.GeoCoordRad, _
                        ByVal datum As XsdDatums.datumType, _
                        ByVal projection As XsdMap.projectionType) As FunctionsCoord.CartMeters

        ' Any exception, including a member access on a unit lookup that returned Nothing, lands
        ' in the Catch and yields Nothing, so callers must test the result.
        Try

            Dim resEasting As Double
            Dim resNorthing As Double
            Dim resHeight As Double

            ' *************************************************************
            '  A  Lat/Long to n-vector [nothing to implement]
            '  B  Compute the auxiliary values needed
            '     for transforming from geodetic Lat/Long to
            '     coordinates for a Transverse Mercator 
            '     projection
            ' *************************************************************

            ' aggiunge la longitudine del meridiano centrale
            Dim s As New FunctionsCoord.GeoCoordRad( _
                                geoPoint.Longitude + Functions.DegToRad(datum.greenwichLon), _
                                geoPoint.Latitude, _
                                geoPoint.Height)

            ' calcola la scala unitaria di conversione in metri
            Dim d_UnitOfDatum_length As XsdConversionUnits.conversionUnitType = _
                FunctionsXml.GetConversionUnitById(Cartography.App.gConversionUnits, datum.idUnit, "length")

            ' The semi-major axis is stored in the datum's own unit, and multiplying by that
            ' unit's scale gives meters, which the series below expect.
            Dim rMajor As Double = datum.rMajor * d_UnitOfDatum_length.scale

            ' calcola la scala unitaria di conversione in metri
            Dim d_UnitOfProjection_length As XsdConversionUnits.conversionUnitType = _
                FunctionsXml.GetConversionUnitById(Cartography.App.gConversionUnits, projection.idUnit, "length")

            ' False easting and northing are stored in the projection unit; with a unit scale of
            ' 2, a false easting of 500 becomes 1000 meters before it is added to the result.
            Dim dFalseEasting As Double = CDbl(projection.falseEasting) * d_UnitOfProjection_length.scale
            Dim dFalseNorthing As Double = CDbl(projection.falseNorthing) * d_UnitOfProjection_length.scale
            ' The central meridian and parallel are stored in degrees but used in radians.
            Dim meridianCenterRad As Double = Functions.DegToRad(projection.centerLon)
            Dim parallelCenterRad As Double = Functions.DegToRad(projection.centerLat)

            ' Work array of auxiliary values by index: 1 semi-major axis, 2 and 3 the squared
            ' first and second eccentricities, 6 the prime-vertical radius at the point, 7 tan² of
            ' latitude, 8 e'²·cos² of latitude, 9 the longitude offset times cos latitude, 11 and
            ' 12 the meridian arc to the point and to the central parallel.
            Dim dA(13 - 1) As Double
            dA(1) = rMajor
            dA(2) = datum.eccentricity ^ 2
            dA(3) = datum.eccentricitySec ^ 2
            ' Prime-vertical radius N = a / sqrt(1 - e²·sin²φ); it equals a on the equator and
            ' grows with latitude, and it scales both the easting and the northing correction.
            dA(6) = dA(1) / Sqrt(1 - dA(2) * (Sin(s.Latitude) ^ 2))
            dA(7) = Tan(s.Latitude) ^ 2
            dA(8) = dA(3) * (Cos(s.Latitude) ^ 2)
            ' On the central meridian this value is 0, which zeroes both series below, so the
            ' easting equals the false easting.
            dA(9) = Functions.AdjustRad(s.Longitude - meridianCenterRad, PI) * Cos(s.Latitude)

            ' calcola h
            ' (4.20) JOP
            dA(11) = dA(1) * ( _
                (1 - _
                    dA(2) / 4 - _
                    3 * (dA(2) ^ 2) / 64 - _
                    5 * (dA(2) ^ 3) / 256 _
                ) * s.Latitude - _
                (3 * dA(2) / 8 + _
                     3 * (dA(2) ^ 2) / 32 + _
                    45 * (dA(2) ^ 3) / 1024 _
                 ) * Sin(2 * s.Latitude) + _
                (15 * (dA(2) ^ 2) / 256 + _
                 45 * (dA(2) ^ 3) / 1024 _
                 ) * Sin(4 * (s.Latitude)) - _
                35 * (dA(2) ^ 3) / 3072 * Sin(6 * (s.Latitude)) _
                )

            ' Same series as dA(11) but at the central parallel; subtracting it measures northing
            ' from that parallel, so with a central parallel of 0, a point on the equator and the
            ' central meridian gets northing equal to the false northing.
            dA(12) = dA(1) * ( _
                (1 - _
                    dA(2) / 4 - _
                    3 * (dA(2) ^ 2) / 64 - _
                    5 * (dA(2) ^ 3) / 256 _
                ) * parallelCenterRad - _
                (3 * dA(2) / 8 + _
                     3 * (dA(2) ^ 2) / 32 + _
                    45 * (dA(2) ^ 3) / 1024 _
                 ) * Sin(2 * parallelCenterRad) + _
                (15 * (dA(2) ^ 2) / 256 + _
                 45 * (dA(2) ^ 3) / 1024 _
                 ) * Sin(4 * (parallelCenterRad)) - _
                35 * (dA(2) ^ 3) / 3072 * Sin(6 * (parallelCenterRad)) _
                )

            ' *************************************************************
            ' C) From the intermediate values computed above,
            ' compute the projected coordinates
            ' *************************************************************
            ' (5.8) JOP
            resEasting = dA(9) + ((1 - dA(7) + dA(8)) * _
                                    (dA(9) ^ 3) / 6) + ((5 - 18 * _
                                    dA(7) + (dA(7) ^ 2) + 72 * dA(8) - 58 * dA(3)) * _
                                    (dA(9) ^ 5) / 120)
            ' The series is a dimensionless arc; multiplying by N gives meters, and
            ' projection.scaleX applies the projection's easting scale.
            resEasting = CDbl(projection.scaleX) * resEasting * dA(6)
            ' (5.9) JOP
            resNorthing = (dA(9) ^ 2) / 2 + ((5 - dA(7) + 9 * dA(8) + 4 * (dA(8) ^ 2)) * _
                            (dA(9) ^ 4) / 24) + ((61 - 58 * dA(7) + _
                                (dA(7) ^ 2) + 600 * dA(8) - 330 * dA(3)) * _
                                      (dA(9) ^ 6) / 720)

            ' The resNorthing on the right is still the dimensionless series from just above, so
            ' reusing the variable depends on this order; the result is the arc difference plus
            ' N·tanφ times that series, scaled by projection.scaleY.
            resNorthing = CDbl(projection.scaleY) * (dA(11) - dA(12) + dA(6) * Tan(s.Latitude) * resNorthing)

            ' trasla i valori
            resEasting = resEasting + dFalseEasting
            resNorthing = resNorthing + dFalseNorthing

            ' Height gets no projection math; dividing it by the unit scale below mirrors the
            ' multiplication in TransverseMercatorInv, so it survives a round trip.
            resHeight = s.Height

            ' The NaN test runs before unit conversion; a NaN, such as Sqrt of a negative value
            ' when e² exceeds 1, returns Nothing instead of a point.
            If Double.IsNaN(resEasting) Or Double.IsNaN(resNorthing) Or Double.IsNaN(resHeight) Then
                Return Nothing
            End If

            ' porta i valori nell'unità specificata nelle informazioni sulla proiezione
            resEasting = resEasting / d_UnitOfProjection_length.scale
            resNorthing = resNorthing / d_UnitOfProjection_length.scale
            resHeight = resHeight / d_UnitOfProjection_length.scale

            Return New FunctionsCoord.CartMeters(resEasting, resNorthing, resHeight)
            ' *************************************************************

        Catch ex As Exception

            ' Returning Nothing here makes thrown errors and invalid results look the same to the
            ' caller.
            Return Nothing

        End Try

    End Function

    ''' <summary>
    ''' Trasforma da coordinate piane a coordinate geografiche utilizzando il datum e le
    ''' specifiche di proiezione in input.
    ''' </summary>
    ''' <param name="cartPoint">Coordinate piane da trasformare</param>
    ''' <param name="datum">Datum di riferimento</param>
    ''' <param name="projection">Specifiche di proiezione</param>
    ''' <returns>Coordinate geografiche trasformate</returns>
    Public Function TransverseMercatorInv( _
                        ByVal cartPoint As FunctionsCoord.CartMeters, _
                        ByVal datum As XsdDatums.datumType, _
                        ByVal projection As XsdMap.projectionType) As FunctionsCoord.GeoCoordRad

        ' Errors end in the Catch and return Nothing, as in TransverseMercatorFor.
        Try

            Dim resLong As Double
            Dim resLat As Double
            Dim resHeight As Double

            ' calcola la scala unitaria di conversione in metri
            Dim d_UnitOfDatum_length As XsdConversionUnits.conversionUnitType = _
                FunctionsXml.GetConversionUnitById(Cartography.App.gConversionUnits, datum.idUnit, "length")

            Dim rMajor As Double = datum.rMajor * d_UnitOfDatum_length.scale

            ' calcola la scala unitaria di conversione in metri
            Dim d_UnitOfProjection_length As XsdConversionUnits.conversionUnitType = _
                FunctionsXml.GetConversionUnitById(Cartography.App.gConversionUnits, projection.idUnit, "length")

            Dim dFalseEasting As Double = CDbl(projection.falseEasting) * d_UnitOfProjection_length.scale
            Dim dFalseNorthing As Double = CDbl(projection.falseNorthing) * d_UnitOfProjection_length.scale
            ' The input point is in the projection unit; X, Y and Z are scaled to meters before
            ' the false origin is removed.
            Dim Easting As Double = cartPoint.X * d_UnitOfProjection_length.scale
            Dim Northing As Double = cartPoint.Y * d_UnitOfProjection_length.scale
            Dim Height As Double = cartPoint.Z * d_UnitOfProjection_length.scale

            Dim meridianCenterRad As Double = Functions.DegToRad(projection.centerLon)
            Dim parallelCenterRad As Double = Functions.DegToRad(projection.centerLat)

            ' Offsets from the false origin: a point exactly at the false origin gives x = y = 0.
            Dim x As Double = Easting - dFalseEasting
            Dim y As Double = Northing - dFalseNorthing

            Dim e2 As Double = datum.eccentricity ^ 2
            Dim ei2 As Double = datum.eccentricitySec ^ 2
            ' M is the meridian arc to the footpoint: the arc at the central parallel, from the
            ' same series as dA(12) in TransverseMercatorFor, plus the northing offset divided by
            ' projection.scaleY, which undoes the forward scaling.
            Dim M As Double = rMajor * ( _
                                        (1 - e2 / 4 - _
                                            3 * (e2 ^ 2) / 64 - _
                                            5 * (e2 ^ 3) / 256 _
                                        ) * parallelCenterRad - _
                                        (3 * e2 / 8 + _
                                             3 * (e2 ^ 2) / 32 + _
                                            45 * (e2 ^ 3) / 1024 _
                                         ) * Sin(2 * parallelCenterRad) + _
                                        (15 * (e2 ^ 2) / 256 + _
                                         45 * (e2 ^ 3) / 1024 _
                                         ) * Sin(4 * (parallelCenterRad)) - _
                                        35 * (e2 ^ 3) / 3072 * Sin(6 * (parallelCenterRad)) _
                                        ) + (y / CDbl(projection.scaleY))
            ' r is a times the first series coefficient, so mu = M / r is the rectifying latitude
            ' that the footpoint series below expands.
            Dim r As Double = rMajor * (1 - e2 / 4 - 3 * (e2 * e2) / 64 - 5 * (e2 * e2 * e2) / 256)
            Dim mu As Double = M / r

            ' e1 and C1 to C4 are the coefficients turning mu into the footpoint latitude Phi1,
            ' whose meridian arc equals M; for a sphere, e2 = 0 gives e1 = 0 and Phi1 = mu.
            Dim e1 As Double = (1 - Sqrt(1 - e2)) / (1 + Sqrt(1 - e2))
            Dim C1 As Double = 3 * e1 / 2 - 27 * (e1 ^ 3) / 32
            Dim C2 As Double = 21 * (e1 ^ 2) / 16 - 55 * (e1 ^ 4) / 32
            Dim C3 As Double = 151 * (e1 ^ 3) / 96
            Dim C4 As Double = 1097 * (e1 ^ 4) / 512
            Dim Phi1 As Double = mu + C1 * Sin(2 * mu) + C2 * Sin(4 * mu) + C3 * Sin(6 * mu) + C4 * Sin(8 * mu)
            ' ps2, t1_2, r1 and n1 are e'²·cos², tan², the meridian radius and the prime-vertical
            ' radius, all taken at Phi1 because the true latitude is still unknown.
            Dim ps2 As Double = ei2 * (Cos(Phi1) ^ 2)
            Dim t1_2 As Double = Tan(Phi1) ^ 2
            Dim r1 As Double = rMajor * (1 - e2) / ((1 - (e2 * (Sin(Phi1) ^ 2))) ^ 1.5)
            Dim n1 As Double = rMajor / Sqrt(1 - (e2 * (Sin(Phi1) ^ 2)))
            ' D is the easting offset in units of n1, with projection.scaleX removed; at the false
            ' easting D = 0, so q and w vanish, and the result is latitude Phi1 on the central
            ' meridian.
            Dim D As Double = x / (n1 * CDbl(projection.scaleX))
            Dim t As Double = n1 * Tan(Phi1) / r1
            Dim q As Double
            q = ((D * D) / 2)
            q -= (5 + (3 * t1_2) + (10 * ps2) - (4 * ps2 * ps2) - (9 * ei2)) * (D ^ 4) / 24
            q += (61 + (90 * t1_2) + (298 * ps2) + (45 * t1_2 * t1_2) - (3 * ps2 * ps2) - (252 * ei2)) * (D ^ 6) / 720
            ' The correction t·q grows with D², so for small D, points away from the central
            ' meridian move from Phi1 toward the equator.
            resLat = Phi1 - t * q

            ' Latitudes beyond ±π/2 are rejected before Functions.AdjustRad, so that call only
            ' receives values within range.
            If Abs(resLat) > PI / 2 Then
                Return Nothing
            End If

            ' (8.15) JOP
            resLat = Functions.AdjustRad(resLat, PI / 2)

            Dim w As Double
            w = D
            w -= (1 + 2 * t1_2 + ps2) * (D ^ 3) / 6
            w += (5 - (2 * ps2) + (28 * t1_2) - (3 * ps2 * ps2) + (8 * ei2) + (24 * t1_2 * t1_2)) * (D ^ 5) / 120
            ' Dividing by cos Phi1 turns the arc offset into a longitude difference; near the
            ' poles cos Phi1 nears 0 and the value grows until the next test rejects it above π.
            resLong = w / Cos(Phi1)

            If Abs(resLong) > PI Then
                Return Nothing
            End If

            ' The central meridian is added only after the range test, and the sum then goes
            ' through Functions.AdjustRad with bound PI.
            resLong = Functions.AdjustRad(resLong + meridianCenterRad, PI)

            ' Height stays in meters, mirroring the division in TransverseMercatorFor.
            resHeight = Height

            If Double.IsNaN(resLat) Or Double.IsNaN(resLong) Or Double.IsNaN(resHeight) Then
                Return Nothing
            End If

            ' A last range check on both values after adjustment.
            If Abs(resLat) > PI / 2 Or Abs(resLong) > PI Then
                Return Nothing
            End If

            ' Subtracting greenwichLon reverses the shift added in TransverseMercatorFor.
            Return New FunctionsCoord.GeoCoordRad(resLong - Functions.DegToRad(datum.greenwichLon), resLat, resHeight)

        Catch ex As Exception

            Return Nothing

        End Try

    End Function


End Module
