' Projects between geographic coordinates in radians and planar coordinates with the Albers
' equal-area conic formulas, in both directions. Each function takes lengths from the datum and
' from the projection, multiplies them by the scale of the unit GetConversionUnitById finds in
' gConversionUnits, and so computes in one common length unit. It then divides the planar result
' by the projection unit's scale. The forward function adds the datum's greenwichLon to the
' longitude and the inverse subtracts it, so a round trip with the same datum and projection
' restores the input longitude. Both return Nothing when an output is NaN or any step throws.
Imports System.Math

Public Module PjAlbersEqualArea

#Region "Public Methods"

    ''' <summary>
    ''' Equivalent projection : transforme un point geographique en coordonnees planes
    ''' Gestion datums non terrestres
    ''' Gestion projections centres hors 0,0
    ''' Gestion coordonnee Z du point geographique conservee
    ''' </summary>
    ''' <param name="geoPoint">angulaire en radian</param>
    ''' <returns>metrique dans le system distance du projection</returns>
    Public Function AlbersEqualAreaFor(
                    ByVal geoPoint As GeoCoordRad,
                    ByVal datum As XsdDatums.datumType,
                    ByVal projection As XsdMap.projectionType) As CartMeters

        ' Any exception, for example from a CDbl conversion of a projection field, is swallowed
        ' and becomes Nothing, so callers must test the result instead of catching.
        Try
            Dim cartX As Double
            Dim cartY As Double
            Dim cartZ As Double

            ' Longitude is shifted by the datum's greenwichLon, given in degrees, so later angle
            ' arithmetic is relative to that meridian; latitude and height pass through unchanged.
            Dim geoPointRel As GeoCoordRad = New GeoCoordRad(geoPoint.Longitude + DegToRad(datum.greenwichLon), geoPoint.Latitude, geoPoint.Height)

            ' The datum and the projection each name their own length unit, so the semi-major axis
            ' and the false offsets are scaled separately into the common unit before they are
            ' mixed.
            Dim projUnitDatum As XsdConversionUnits.conversionUnitType = GetConversionUnitById(gConversionUnits, datum.idUnit, "length")
            Dim rMajor As Double = datum.rMajor * projUnitDatum.scale

            Dim projUnit As XsdConversionUnits.conversionUnitType = GetConversionUnitById(gConversionUnits, projection.idUnit, "length")
            Dim falseEasting As Double = CDbl(projection.falseEasting) * projUnit.scale
            Dim falseNorthing As Double = CDbl(projection.falseNorthing) * projUnit.scale
            ' Projection angles are stored in degrees and converted here once; centerLat and the
            ' two standard parallels feed q0, q1 and q2 below.
            Dim centerLon As Double = DegToRad(CDbl(projection.centerLon))
            Dim centerLat As Double = DegToRad(CDbl(projection.centerLat))
            Dim firstStdLat As Double = DegToRad(CDbl(projection.firstStdLat))
            Dim secondStdLat As Double = DegToRad(CDbl(projection.secondStdLat))

            'constantes
            Dim eccSquared As Double = datum.eccentricity ^ 2
            ' q is the authalic quantity for the point's latitude, and q0, q1 and q2 are the same
            ' quantity for the center and the standard parallels. An eccentricity of 0 makes
            ' 1/(2e) infinite against Log(1) = 0, so that case uses the spherical limit 2*sin(lat).
            Dim q As Double = (1 - eccSquared) *
                (Sin(geoPointRel.Latitude) / (1 - eccSquared * Sin(geoPointRel.Latitude) ^ 2) -
                1 / (2 * datum.eccentricity) * Log((1 - datum.eccentricity * Sin(geoPointRel.Latitude)) /
                (1 + datum.eccentricity * Sin(geoPointRel.Latitude))))
            Dim q0 As Double = (1 - eccSquared) *
                (Sin(centerLat) / (1 - eccSquared * Sin(centerLat) ^ 2) -
                1 / (2 * datum.eccentricity) * Log((1 - datum.eccentricity * Sin(centerLat)) /
                (1 + datum.eccentricity * Sin(centerLat))))
            Dim q1 As Double = (1 - eccSquared) *
                (Sin(firstStdLat) / (1 - eccSquared * Sin(firstStdLat) ^ 2) -
                1 / (2 * datum.eccentricity) * Log((1 - datum.eccentricity * Sin(firstStdLat)) /
                (1 + datum.eccentricity * Sin(firstStdLat))))
            Dim q2 As Double = (1 - eccSquared) *
                (Sin(secondStdLat) / (1 - eccSquared * Sin(secondStdLat) ^ 2) -
                1 / (2 * datum.eccentricity) * Log((1 - datum.eccentricity * Sin(secondStdLat)) /
                (1 + datum.eccentricity * Sin(secondStdLat))))

            ' m1 and m2 are cos(lat)/sqrt(1 - e² sin² lat) at the standard parallels; they need no
            ' spherical branch because with e = 0 they reduce to plain cosines.
            Dim m1 As Double = Cos(firstStdLat) / (1 - eccSquared * Sin(firstStdLat) ^ 2) ^ 0.5
            Dim m2 As Double = Cos(secondStdLat) / (1 - eccSquared * Sin(secondStdLat) ^ 2) ^ 0.5
            ' The spherical override has to come after q to q2 are computed, because those lines
            ' produce NaN for a zero eccentricity and would otherwise flow into n and C.
            If datum.eccentricity = 0 Then
                q = 2 * Sin(geoPointRel.Latitude)
                q0 = 2 * Sin(centerLat)
                q1 = 2 * Sin(firstStdLat)
                q2 = 2 * Sin(secondStdLat)
            End If
            ' n is the cone constant. Worked example on a sphere with parallels 30 and 60 degrees:
            ' m1² = 0.75, m2² = 0.25, q1 = 1 and q2 = 1.732, so n = 0.5 / 0.732 ≈ 0.683 and C =
            ' 0.75 + 0.683 ≈ 1.433. Equal parallels give 0/0, a NaN that reaches the NaN check and
            ' yields Nothing.
            Dim n As Double = (m1 ^ 2 - m2 ^ 2) / (q2 - q1)
            Dim C As Double = m1 ^ 2 + n * q1
            ' t is the angle around the cone apex: the longitude offset from centerLon times n, so
            ' with n ≈ 0.683 a 10 degree offset becomes about 6.83 degrees on the map.
            Dim t As Double = n * (geoPointRel.Longitude - centerLon)

            ' rho0 is the radius of the arc through centerLat and rho the radius through the
            ' point. Both carry scaleY, which therefore scales X and Y alike. A negative C - n*q
            ' makes the square root NaN, and the call then returns Nothing.
            Dim rho0 As Double = rMajor * (C - n * q0) ^ 0.5 / n * CDbl(projection.scaleY)
            Dim rho As Double = rMajor * (C - n * q) ^ 0.5 / n * CDbl(projection.scaleY)

            'calcul coordonnee plane
            cartX = rho * Sin(t)
            ' Subtracting from rho0 puts the projection center at the origin: at centerLat and
            ' centerLon, t = 0 and rho = rho0, so X = 0 and Y = 0 before the false offsets are
            ' added.
            cartY = rho0 - rho * Cos(t)
            cartZ = geoPointRel.Height

            cartX = cartX + falseEasting
            cartY = cartY + falseNorthing

            ' A NaN from a square root, a logarithm or a 0/0 cone constant ends here as Nothing,
            ' tested while the values are still in the common unit.
            If Double.IsNaN(cartX) Or
               Double.IsNaN(cartY) Or
               Double.IsNaN(cartZ) Then
                Return Nothing
            End If

            'function valeurs de retour
            cartX = cartX / projUnit.scale
            cartY = cartY / projUnit.scale
            cartZ = cartZ / projUnit.scale

            Return New CartMeters(cartX, cartY, cartZ)

        Catch ex As Exception
            Return Nothing
        End Try

    End Function

    ''' <summary>
    ''' Equivalent projection : transforme un point cartographique en coordonnees geographiques 
    ''' Gestion datums non terrestres
    ''' Gestion projections centres hors 0,0
    ''' Gestion coordonnee Z du point metrique conservee
    ''' </summary>
    ''' <returns>angulaire en radian</returns>
    Public Function AlbersEqualAreaInv(
                    ByVal cartPoint As CartMeters,
                    ByVal datum As XsdDatums.datumType,
                    ByVal projection As XsdMap.projectionType) As GeoCoordRad

        Try
            Dim geoLon As Double
            Dim geoLat As Double
            Dim geoZ As Double

            Dim projUnitDatum As XsdConversionUnits.conversionUnitType = GetConversionUnitById(gConversionUnits, datum.idUnit, "length")
            Dim rMajor As Double = datum.rMajor * projUnitDatum.scale

            Dim projUnit As XsdConversionUnits.conversionUnitType = GetConversionUnitById(gConversionUnits, projection.idUnit, "length")
            Dim falseEasting As Double = CDbl(projection.falseEasting) * projUnit.scale
            Dim falseNorthing As Double = CDbl(projection.falseNorthing) * projUnit.scale
            ' The planar input, Z included, is multiplied by the projection unit's scale so that
            ' the whole inversion runs in the common unit, mirroring the forward function's final
            ' division.
            Dim cartpointX As Double = cartPoint.X * projUnit.scale
            Dim cartpointY As Double = cartPoint.Y * projUnit.scale
            Dim cartPointZ As Double = cartPoint.Z * projUnit.scale

            Dim centerLon As Double = DegToRad(CDbl(projection.centerLon))
            Dim centerLat As Double = DegToRad(CDbl(projection.centerLat))
            Dim firstStdLat As Double = DegToRad(CDbl(projection.firstStdLat))
            Dim secondStdLat As Double = DegToRad(CDbl(projection.secondStdLat))

            ' Removing the false offsets returns the point to the frame in which the projection
            ' center is at 0,0 and the cone apex at (0, rho0).
            Dim x As Double = cartpointX - falseEasting
            Dim y As Double = cartpointY - falseNorthing

            'constantes
            Dim eccSquared As Double = datum.eccentricity ^ 2
            ' q0, q1, q2, m1, m2, n, C and rho0 repeat the forward function's constants exactly; a
            ' change to one function's constants must be mirrored in the other, or round trips
            ' will drift.
            Dim q0 As Double = (1 - eccSquared) *
                (Sin(centerLat) / (1 - eccSquared * Sin(centerLat) ^ 2) -
                1 / (2 * datum.eccentricity) * Log((1 - datum.eccentricity * Sin(centerLat)) /
                (1 + datum.eccentricity * Sin(centerLat))))
            Dim q1 As Double = (1 - eccSquared) *
                (Sin(firstStdLat) / (1 - eccSquared * Sin(firstStdLat) ^ 2) -
                1 / (2 * datum.eccentricity) * Log((1 - datum.eccentricity * Sin(firstStdLat)) /
                (1 + datum.eccentricity * Sin(firstStdLat))))
            Dim q2 As Double = (1 - eccSquared) *
                (Sin(secondStdLat) / (1 - eccSquared * Sin(secondStdLat) ^ 2) -
                1 / (2 * datum.eccentricity) * Log((1 - datum.eccentricity * Sin(secondStdLat)) /
                (1 + datum.eccentricity * Sin(secondStdLat))))

            Dim m1 As Double = Cos(firstStdLat) / (1 - eccSquared * Sin(firstStdLat) ^ 2) ^ 0.5
            Dim m2 As Double = Cos(secondStdLat) / (1 - eccSquared * Sin(secondStdLat) ^ 2) ^ 0.5
            If datum.eccentricity = 0 Then
                q0 = 2 * Sin(centerLat)
                q1 = 2 * Sin(firstStdLat)
                q2 = 2 * Sin(secondStdLat)
            End If
            Dim n As Double = (m1 ^ 2 - m2 ^ 2) / (q2 - q1)
            Dim C As Double = m1 ^ 2 + n * q1

            Dim rho0 As Double = rMajor * (C - n * q0) ^ 0.5 / n * CDbl(projection.scaleY)

            'calcul coordonnees geographiques
            Dim rho As Double = (x ^ 2 + (rho0 - y) ^ 2) ^ 0.5 / CDbl(projection.scaleY)

            ' rho, the distance from the apex, is divided by scaleY to undo the scale the forward
            ' function folded into it. Multiplying both Atan2 arguments by Sign(n) keeps the
            ' angle's orientation when n is negative, so beta / n below gives back the longitude
            ' offset.
            Dim beta As Double = Atan2(Sign(n) * x, Sign(n) * (rho0 - y))
            ' Inverting rho = rMajor*sqrt(C - n*q)/n gives q; because rho and n appear squared,
            ' the sign of n does not matter here.
            Dim q As Double = (C - rho ^ 2 * n ^ 2 / rMajor ^ 2) / n
            ' q is divided by its value at the pole, giving the sine of the authalic latitude. For
            ' a sphere that pole value is NaN (0 times an infinite factor), so the next line
            ' replaces it with the spherical pole value 2.
            Dim geoLatRad As Double = Asin(q / (1 - (1 - eccSquared) / (2 * datum.eccentricity) *
                Log((1 - datum.eccentricity) / (1 + datum.eccentricity))))
            If datum.eccentricity = 0 Then geoLatRad = Asin(q / 2)

            'calcul des coordonnees geographiques
            geoLon = beta / n + centerLon
            ' The series in e² turns the authalic latitude back into geodetic latitude; with e = 0
            ' both correction terms vanish and geoLat equals Asin(q/2).
            geoLat = geoLatRad +
                (eccSquared / 3 + 31 * eccSquared ^ 2 / 180 + 517 * eccSquared ^ 3 / 5040) * Sin(2 * geoLatRad) +
                (23 * eccSquared ^ 2 / 360 + 251 * eccSquared ^ 3 / 3780) * Sin(4 * geoLatRad)
            geoZ = cartPointZ

            If Double.IsNaN(geoLat) Or
               Double.IsNaN(geoLon) Or
               Double.IsNaN(geoZ) Then
                Return Nothing
            End If

            'function valeurs de retour
            Return New GeoCoordRad((geoLon - DegToRad(datum.greenwichLon)), geoLat, geoZ)

        Catch ex As Exception
            Return Nothing
        End Try

    End Function

#End Region

End Module
