' Converts between geographic coordinates in radians and planar coordinates with the Lambert
' conformal conic formulas on two standard parallels. Both directions derive the same constants
' from the datum eccentricity and the projection's center and parallels: a quantity t per
' latitude, the cone constant n, the factor f and the apex-to-origin radius rho0. The forward
' function maps latitude to a radius and longitude to an angle around the apex. The inverse
' reverses this and recovers latitude by fixed-point iteration. Lengths pass through a common unit
' via GetConversionUnitById, longitude is shifted by greenwichLon, and NaN results or exceptions
' yield Nothing.
Imports System.Math

Public Module PjLambertConicConformal2SP

#Region "Public Methods"

    ''' <summary>
    ''' Conform projection : transforme un point geographique en coordonnees planes
    ''' Gestion datums non terrestres
    ''' Gestion projections centres hors 0,0
    ''' Gestion coordonnee Z du point geographique conservee
    ''' </summary>
    ''' <param name="geoPoint">angulaire en radian</param>
    ''' <returns>metrique dans le system distance du projection</returns>
    Public Function LambertConicConformal2SPFor(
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
            Dim firstStdLat As Double = DegToRad(CDbl(projection.firstStdLat))
            Dim secondStdLat As Double = DegToRad(CDbl(projection.secondStdLat))

            'gestion latitudes pole
            If projection.centerLat > 0 And
               geoPointRel.Latitude = (-CDbl(PI / 2)) Then Return Nothing
            ' With the check above, a point exactly on the pole on the other side of the equator
            ' from centerLat is refused before any arithmetic; at those poles t reaches Tan(PI/2)
            ' or 0, the ends of its range. Only the sign of centerLat, still in degrees, is
            ' tested, and the latitude must match the pole exactly.
            If projection.centerLat < 0 And
               geoPointRel.Latitude = (CDbl(PI / 2)) Then Return Nothing

            'Calcul des constantes
            Dim eccSquared As Double = datum.eccentricity ^ 2
            ' Names shift between the two functions: here m1 and t0 belong to centerLat and m2,
            ' m3, t1, t2 to the standard parallels, while the inverse calls the center values m1
            ' and t1 and the parallels m2, m3, t2, t3.
            Dim m1 As Double = Cos(centerLat) / (1 - eccSquared * (Sin(centerLat) ^ 2)) ^ 0.5
            Dim m2 As Double = Cos(firstStdLat) / (1 - eccSquared * (Sin(firstStdLat) ^ 2)) ^ 0.5
            Dim m3 As Double = Cos(secondStdLat) / (1 - eccSquared * (Sin(secondStdLat) ^ 2)) ^ 0.5
            ' t falls as latitude rises: on a sphere the eccentricity factor is 1 and t = tan(PI/4
            ' - lat/2), so t = 1 at the equator and 0 at the north pole.
            Dim t As Double = Tan((CDbl(PI / 4) - (geoPointRel.Latitude / 2))) /
                ((1 - datum.eccentricity * Sin(geoPointRel.Latitude)) / (1 + datum.eccentricity * Sin(geoPointRel.Latitude))) ^
                (datum.eccentricity / 2)
            Dim t0 As Double = Tan((CDbl(PI / 4) - (centerLat / 2))) /
                ((1 - datum.eccentricity * Sin(centerLat)) / (1 + datum.eccentricity * Sin(centerLat))) ^
                (datum.eccentricity / 2)
            Dim t1 As Double = Tan((CDbl(PI / 4) - (firstStdLat / 2))) /
                ((1 - datum.eccentricity * Sin(firstStdLat)) / (1 + datum.eccentricity * Sin(firstStdLat))) ^
                (datum.eccentricity / 2)
            Dim t2 As Double = Tan((CDbl(PI / 4) - (secondStdLat / 2))) /
                ((1 - datum.eccentricity * Sin(secondStdLat)) / (1 + datum.eccentricity * Sin(secondStdLat))) ^
                (datum.eccentricity / 2)

            ' n is the cone constant. Worked example on a sphere with parallels 30 and 60 degrees:
            ' ln(m2/m3) = ln(0.866/0.5) ≈ 0.549 and ln(t1/t2) = ln(0.577/0.268) ≈ 0.767, so n ≈
            ' 0.716. Equal parallels give 0/0, a NaN that ends as Nothing.
            Dim n As Double = (Log(m2) - Log(m3)) / (Log(t1) - Log(t2))
            ' f is chosen so that rho at the first standard parallel equals rMajor*m2/n, keeping
            ' that parallel at true length. rho0 and rho both carry scaleY, which therefore scales
            ' X and Y alike.
            Dim f As Double = m2 / (n * t1 ^ n)
            Dim rho0 As Double = rMajor * f * t0 ^ n * CDbl(projection.scaleY)
            Dim rho As Double = rMajor * f * t ^ n * CDbl(projection.scaleY)

            'Calcul des coordonnees
            Dim a As Double = n * (geoPointRel.Longitude - centerLon)
            ' The angle around the apex is the longitude offset times n, so with n ≈ 0.716 a 10
            ' degree offset becomes about 7.16 degrees. At centerLat and centerLon, rho = rho0 and
            ' the angle is 0, so the point lands on 0,0 before the false offsets.
            cartX = rho * Sin(a)
            cartY = rho0 - rho * Cos(a)
            cartZ = geoPointRel.Height

            cartX = cartX + falseEasting
            cartY = cartY + falseNorthing

            If Double.IsNaN(cartX) Or
               Double.IsNaN(cartY) Or
               Double.IsNaN(cartZ) Then
                Return Nothing
            End If

            ' Division by projUnit.scale puts the result, Z included, in the projection's unit.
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
    ''' Angular projection : transforme un point cartographique en coordonnees geographiques 
    ''' Gestion datums non terrestres
    ''' Gestion projections centres hors 0,0
    ''' Gestion coordonnee Z du point metrique conservee
    ''' </summary>
    ''' <returns>angulaire en radian</returns>
    Public Function LambertConicConformal2SPInv(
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
            Dim firstStdLat As Double = DegToRad(CDbl(projection.firstStdLat))
            Dim secondStdLat As Double = DegToRad(CDbl(projection.secondStdLat))

            ' Removing the false offsets in the common unit puts the cone apex at (0, rho0) in
            ' this frame.
            Dim x As Double = cartpointX - falseEasting
            Dim y As Double = cartpointY - falseNorthing

            'Calcul des constantes
            Dim eccSquared As Double = datum.eccentricity ^ 2
            Dim m1 As Double = Cos(centerLat) / (1 - eccSquared * (Sin(centerLat) ^ 2)) ^ 0.5
            Dim m2 As Double = Cos(firstStdLat) / (1 - eccSquared * (Sin(firstStdLat) ^ 2)) ^ 0.5
            Dim m3 As Double = Cos(secondStdLat) / (1 - eccSquared * (Sin(secondStdLat) ^ 2)) ^ 0.5
            Dim t1 As Double = Tan((CDbl(PI / 4) - (centerLat / 2))) /
                ((1 - datum.eccentricity * Sin(centerLat)) / (1 + datum.eccentricity * Sin(centerLat))) ^
                (datum.eccentricity / 2)
            Dim t2 As Double = Tan((CDbl(PI / 4) - (firstStdLat / 2))) /
                ((1 - datum.eccentricity * Sin(firstStdLat)) / (1 + datum.eccentricity * Sin(firstStdLat))) ^
                (datum.eccentricity / 2)
            Dim t3 As Double = Tan((CDbl(PI / 4) - (secondStdLat / 2))) /
                ((1 - datum.eccentricity * Sin(secondStdLat)) / (1 + datum.eccentricity * Sin(secondStdLat))) ^
                (datum.eccentricity / 2)

            ' These constants must equal the forward function's, names aside, for a round trip to
            ' return the starting point.
            Dim n As Double = (Log(m2) - Log(m3)) / (Log(t2) - Log(t3))
            Dim f As Double = m2 / (n * t2 ^ n)
            Dim rho0 As Double = rMajor * f * t1 ^ n * CDbl(projection.scaleY)

            'Calcul des coordonnees geographiques
            Dim rho As Double = (x ^ 2 + (rho0 - y) ^ 2) ^ 0.5
            ' rho, the distance from the apex, is not negative before this line; f carries the
            ' sign of n, so giving rho the same sign keeps the ratio raised to 1/n positive for a
            ' positive scaleY.
            If Not Sign(rho) = Sign(n) Then rho = -rho
            ' Unlike the Albers inverse, rho is not divided by scaleY; scaleY sits in this
            ' denominator instead.
            Dim t As Double = (rho / (rMajor * CDbl(projection.scaleY) * f)) ^ (1 / n)
            ' Sign(n) on both Atan2 arguments keeps the angle's orientation when n is negative,
            ' and dividing by n undoes the forward scaling of the longitude offset.
            geoLon = Atan2(Sign(n) * x, Sign(n) * (rho0 - y)) / n + centerLon
            ' The first estimate is the spherical latitude PI/2 - 2*atan(t); each pass then
            ' reapplies the eccentricity factor at the current estimate.
            Dim geoLatSum As Double = ((CDbl(PI) / 2) - 2 * Atan(t))
            Dim v As Double = Double.MaxValue
            Dim scan As Integer = 0
            ' The loop stops when an estimate repeats exactly or after 101 passes, and geoLat
            ' takes the last value either way. On a sphere the factor is 1, so the first pass
            ' reproduces the estimate and exits.
            Do
                v = CDbl(PI / 2) - 2 * Atan(t * ((1 - datum.eccentricity * Sin(geoLatSum)) /
                                                 (1 + datum.eccentricity * Sin(geoLatSum))) ^
                                                 (datum.eccentricity / 2))
                If geoLatSum = v Then Exit Do
                geoLatSum = v
                scan += 1
            Loop Until scan > 100
            geoLat = v

            geoZ = cartPointZ

            If Double.IsNaN(geoLat) Or
               Double.IsNaN(geoLon) Or
               Double.IsNaN(geoZ) Then
                Return Nothing
            End If
            ' This range test runs before greenwichLon is subtracted, so the returned longitude
            ' can lie outside ±PI by that offset.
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
