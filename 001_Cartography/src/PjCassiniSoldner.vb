' Converts between geographic coordinates in radians and planar coordinates with the
' Cassini-Soldner transverse cylindrical formulas, using series expansions in the eccentricity
' instead of closed forms. The forward function takes Y along the central meridian as a difference
' of two meridian arc lengths, plus a series in the longitude offset that also gives X. The
' inverse finds a footpoint latitude from Y, then corrects latitude and longitude with series in
' the cross-track distance. Both scale lengths into a common unit through GetConversionUnitById,
' shift longitude by the datum's greenwichLon, and return Nothing on NaN or any exception.
Imports System.Math

Public Module PjCassiniSoldner

#Region "Public Methods"


    ''' <summary>
    ''' cylindric projection : transforme un point geographique en coordonnees planes
    ''' Gestion datums non terrestres
    ''' Gestion projections centres hors 0,0
    ''' Gestion coordonnee Z du point geographique conservee
    ''' </summary>
    ''' <param name="geoPoint">angulaire en radian</param>
    ''' <returns>metrique dans le system distance du projection</returns>
    Public Function CassiniSoldnerFor(
                    ByVal geoPoint As GeoCoordRad,
                    ByVal datum As XsdDatums.datumType,
                    ByVal projection As XsdMap.projectionType) As CartMeters

        Try
            Dim cartX As Double
            Dim cartY As Double
            Dim cartZ As Double

            Dim geoPointRel As GeoCoordRad = New GeoCoordRad(geoPoint.Longitude + DegToRad(datum.greenwichLon), geoPoint.Latitude, geoPoint.Height)

            Dim projUnitDatum As XsdConversionUnits.conversionUnitType = GetConversionUnitById(gConversionUnits, datum.idUnit, "length")
            Dim rMajor As Double = datum.rMajor * projUnitDatum.scale

            Dim projUnit As XsdConversionUnits.conversionUnitType = GetConversionUnitById(gConversionUnits, projection.idUnit, "length")
            Dim falseEasting As Double = CDbl(projection.falseEasting) * projUnit.scale
            Dim falseNorthing As Double = CDbl(projection.falseNorthing) * projUnit.scale

            Dim centerLon As Double = DegToRad(CDbl(projection.centerLon))
            Dim centerLat As Double = DegToRad(CDbl(projection.centerLat))

            'Calcul des constantes
            Dim eccSquared As Double = datum.eccentricity ^ 2
            ' eccentricitySec is read as its own datum field, not derived from eccentricity; only
            ' c uses it.
            Dim eccSecondSquared As Double = datum.eccentricitySec ^ 2

            'Calcul des coordonnees planes en metres
            'Rn
            Dim v As Double = rMajor / Sqrt(1 - eccSquared * (Sin(geoPointRel.Latitude) ^ 2))
            ' t and c are the tan² and second-eccentricity terms of the series below; on a sphere
            ' c is 0.
            Dim t As Double = Tan(geoPointRel.Latitude) ^ 2
            Dim c As Double = eccSecondSquared * Cos(geoPointRel.Latitude) ^ 2

            ' A is the longitude offset from centerLon, passed through AdjustRad with PI as the
            ' bound, times cos(lat); every term of the X and Y series is a power of A.
            Dim A As Double = AdjustRad(geoPointRel.Longitude - centerLon, CDbl(PI)) * Cos(geoPointRel.Latitude)

            ' M is the meridian arc length from the equator to the point's latitude, from a series
            ' in e² that stops at e⁶; M0 below is the same arc to centerLat, so M - M0 is measured
            ' from the projection origin. On a sphere all e² terms drop out and M = rMajor *
            ' latitude.
            Dim M As Double = rMajor * ((1 - eccSquared / 4 - 3 * eccSquared ^ 2 / 64 - 5 * eccSquared ^ 3 / 256) * geoPointRel.Latitude -
                 (3 * eccSquared / 8 + 3 * eccSquared ^ 2 / 32 + 45 * eccSquared ^ 3 / 1024) * Sin(2 * geoPointRel.Latitude) +
                 (15 * eccSquared ^ 2 / 256 + 45 * eccSquared ^ 3 / 1024) * Sin(4 * geoPointRel.Latitude) -
                 35 * eccSquared ^ 3 / 3072 * Sin(6 * geoPointRel.Latitude))

            Dim M0 As Double = rMajor * ((1 - eccSquared / 4 - 3 * eccSquared ^ 2 / 64 - 5 * eccSquared ^ 3 / 256) * centerLat -
                 (3 * eccSquared / 8 + 3 * eccSquared ^ 2 / 32 + 45 * eccSquared ^ 3 / 1024) * Sin(2 * centerLat) +
                 (15 * eccSquared ^ 2 / 256 + 45 * eccSquared ^ 3 / 1024) * Sin(4 * centerLat) -
                 35 * eccSquared ^ 3 / 3072 * Sin(6 * centerLat))

            ' Worked example on a sphere at latitude 0 with centerLat 0 and a longitude offset of
            ' 0.1 rad: t = 0, c = 0 and A = 0.1, so X = 0.1 * rMajor and Y = 0 before scaling and
            ' offsets.
            cartX = A - t * A ^ 3 / 6 - (8 - t + 8 * c) * t * A ^ 5 / 120
            ' scaleX applies only to X and scaleY only to Y, both before the false offsets are
            ' added, so the offsets themselves are never scaled.
            cartX = CDbl(projection.scaleX) * cartX * v

            cartY = A ^ 2 / 2 + (5 - t + 6 * c) * A ^ 4 / 24
            cartY = CDbl(projection.scaleY) * (M - M0 + v * Tan(geoPointRel.Latitude) * cartY)
            cartZ = geoPointRel.Height

            'Rendre conforme a l'origine proj
            cartX = cartX + falseEasting
            cartY = cartY + falseNorthing

            If Double.IsNaN(cartX) Or
               Double.IsNaN(cartY) Or
               Double.IsNaN(cartZ) Then
                Return Nothing
            End If

            ' Dividing by the projection unit's scale returns all three values, Z included, in the
            ' projection's unit.
            cartX = cartX / projUnit.scale
            cartY = cartY / projUnit.scale
            cartZ = cartZ / projUnit.scale

            'function valeurs de retour
            Return New CartMeters(cartX, cartY, cartZ)

        Catch ex As Exception
            Return Nothing
        End Try

    End Function

    ''' <summary>
    ''' cylindric projection : transforme un point cartographique en coordonnees geographiques 
    ''' Gestion datums non terrestres
    ''' Gestion projections centres hors 0,0
    ''' Gestion coordonnee Z du point metrique conservee
    ''' </summary>
    ''' <returns>angulaire en radian</returns>
    Public Function CassiniSoldnerInv(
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

            Dim cartpointX As Double = cartPoint.X * projUnit.scale
            Dim cartpointY As Double = cartPoint.Y * projUnit.scale
            Dim cartPointZ As Double = cartPoint.Z * projUnit.scale

            Dim centerLon As Double = DegToRad(CDbl(projection.centerLon))
            Dim centerLat As Double = DegToRad(CDbl(projection.centerLat))

            Dim x As Double = cartpointX - falseEasting
            Dim y As Double = cartpointY - falseNorthing

            'Calcul des constantes
            Dim eccSquared As Double = datum.eccentricity ^ 2
            Dim eccSecondSquared As Double = datum.eccentricitySec ^ 2

            'Calcul des coordonnees geographiques
            Dim M As Double = rMajor * ((1 - eccSquared / 4 - 3 * eccSquared ^ 2 / 64 - 5 * eccSquared ^ 3 / 256) * centerLat -
                                        (3 * eccSquared / 8 + 3 * eccSquared ^ 2 / 32 + 45 * eccSquared ^ 3 / 1024) * Sin(2 * centerLat) +
                                        (15 * eccSquared ^ 2 / 256 + 45 * eccSquared ^ 3 / 1024) * Sin(4 * centerLat) -
                                        35 * eccSquared ^ 3 / 3072 * Sin(6 * centerLat))

            ' M above is the arc length to centerLat, the forward function's M0; adding y/scaleY
            ' gives the arc length to the footpoint. Dividing by rMajor times the series' leading
            ' coefficient turns it into the rectifying latitude divM.
            Dim divM As Double = (M + y / CDbl(projection.scaleY)) / (rMajor * (1 - eccSquared / 4 - 3 * eccSquared * eccSquared / 64 -
                                                                      5 * eccSquared * eccSquared * eccSquared / 256))

            ' e1 and c1 to c4 are the coefficients of the series from divM to the footpoint
            ' latitude fi1. On a sphere e1 = 0, all four vanish and fi1 = divM; for example,
            ' centerLat 0, scaleY 1 and y = 0.5 * rMajor give fi1 = 0.5 rad.
            Dim e1 As Double = (1 - Sqrt(1 - eccSquared)) / (1 + Sqrt(1 - eccSquared))
            Dim c1 As Double = 3 * e1 / 2 - 27 * e1 ^ 3 / 32
            Dim c2 As Double = 21 * e1 * e1 / 16 - 55 * e1 ^ 4 / 32
            Dim c3 As Double = 151 * e1 ^ 3 / 96
            Dim c4 As Double = 1097 * e1 ^ 4 / 512

            Dim fi1 As Double = divM + c1 * Sin(2 * divM) + c2 * Sin(4 * divM) + c3 * Sin(6 * divM) + c4 * Sin(8 * divM)

            ' t1, r1 and v are evaluated at the footpoint: r1 is the meridian radius of curvature
            ' and v the prime-vertical radius.
            Dim t1 As Double = Tan(fi1) ^ 2
            Dim r1 As Double = rMajor * (1 - eccSquared) / (1 - eccSquared * (Sin(fi1) ^ 2)) ^ 1.5
            Dim v As Double = rMajor / Math.Sqrt(1 - eccSquared * Sin(fi1) ^ 2)

            ' D is the cross-track distance in units of v, after undoing scaleX; both corrections
            ' below are series in D.
            Dim D As Double = x / (v * CDbl(projection.scaleX))

            'Calcul du lat
            geoLat = fi1 - v * Tan(fi1) / r1 * (D * D / 2 - (1 + 3 * t1) * D ^ 4 / 24)
            ' Latitudes beyond a pole are rejected before AdjustRad, so AdjustRad here only
            ' receives values within ±PI/2.
            If Math.Abs(geoLat) > (CDbl(PI / 2)) Then Return Nothing
            geoLat = AdjustRad(geoLat, CDbl(PI / 2))

            'Calcul du long
            Dim dLon As Double = (D - t1 * D ^ 3 / 3 + (1 + 3 * t1) * t1 * D ^ 5 / 15) / Cos(fi1)
            ' A longitude offset beyond PI is rejected the same way, before centerLon is added.
            If Math.Abs(dLon) > CDbl(PI) Then Return Nothing

            geoLon = dLon + centerLon
            geoLon = AdjustRad(geoLon, CDbl(PI))
            geoZ = cartPointZ

            If Double.IsNaN(geoLat) Or
               Double.IsNaN(geoLon) Or
               Double.IsNaN(geoZ) Then
                Return Nothing
            End If
            ' This final range test runs before greenwichLon is subtracted, so the returned
            ' longitude can lie outside ±PI by that offset.
            If Math.Abs(geoLat) > (CDbl(PI / 2)) Or
               Math.Abs(geoLon) > CDbl(PI) Then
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
