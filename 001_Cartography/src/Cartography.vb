Option Strict On

''' <summary>
''' Every function in these modules returns Nothing instead of throwing when a point cannot be
''' converted.
''' </summary>
Public Module PjMercator
	'---------------------------------------------------------------------------------
	'   In module described conversions coordinates
	'   between three coordinate systems :
	'   geographical coordinates (lat-lon),
	'   spherical coordinates (z,fi,teta),
	'   Cartesian coordinates (X,Y,Z).
	'   In all procedures spherical coordinates assume 
	'   that unit vector smoothly connects two neighboring points.
	'   Cartesian coordinates of point in all cases have 
	'   left-hand orthogonal system as in MapInfo
	'       Z  | / Y 
	'       |  |/
	'       ------ X
	'   !! And in all cases X - is EASTERN and Y - is Northern coordinates			
	'---------------------------------------------------------------------------------

    '--------------------------------------------------------------
    'Module perfoms one type of oblique Mercator type.
    'Symmetrical features for all angles, but parallels are even
    '--------------------------------------------------------------
    Public Function MercatorFor(geoPoint As FunctionsCoord.GeoCoordRad, datum As XsdDatums.datumType, projection As XsdMap.projectionType, mercatorType As MercatorType) As FunctionsCoord.CartMeters
        ' The datum's greenwichLon is added here and subtracted at the end of the inverse, so both
        ' directions must change together.
        Try
            'Add translating geoPoint to axis of rotation
            Dim geoPointTmp As New FunctionsCoord.GeoCoordRad(geoPoint.Longitude + DegToRad(datum.greenwichLon), geoPoint.Latitude, geoPoint.Height)

            'Get equatorial radius
            Dim unitDivider = FunctionsXml.GetConversionUnitById(gConversionUnits, datum.idUnit, "length")
            ' rMajor is in the datum's unit and the false offsets in the projection's unit; each
            ' is multiplied by its own unit's scale so the two can be added.
            Dim r As Double = datum.rMajor * unitDivider.scale

            'Get false corrections
            Dim unitProj = FunctionsXml.GetConversionUnitById(gConversionUnits, projection.idUnit, "length")
            ' False easting and northing are given in projection units. They are scaled here and
            ' the sum is divided by the same scale below, so they reach the output unchanged.
            Dim falseEastinTmp As Double = CDbl(projection.falseEasting) * unitProj.scale
            Dim falseNorthinTmp As Double = CDbl(projection.falseNorthing) * unitProj.scale

            'Central parallel can be between: -90 to 90 degrees
            Dim projCenterLonRad As Double = DegToRad(CDbl(projection.centerLon))
            Dim projCenterLatRad As Double = DegToRad(CDbl(projection.centerLat))
            Dim firstStdLatRad As Double = DegToRad(CDbl(projection.firstStdLat))

            ' deltaLat is measured from the centre latitude, and MercatorInv adds centerLat back.
            ' Within 1e-10 of 90 degrees, Tan(PI/4 + deltaLat/2) is 0 or unbounded and Log
            ' diverges, so those points return Nothing.
            Dim deltaLat As Double = AdjustRad(geoPointTmp.Latitude - projCenterLatRad, Math.PI / 2)

            'Out of scale
            If Math.Abs(Math.Abs(deltaLat) - Math.PI / 2) < 1.0E-10 Then
                Return Nothing
            End If

            'Intermediate variables can be used for research
            Dim Adef As Double

            'Precalculated factors
            Dim e2 As Double = datum.eccentricity ^ 2

            'Calculate multipliers
            Dim scale_x As Double
            Dim scale_y As Double
            Select Case mercatorType
                Case MercatorType.VarA
                    scale_x = CDbl(projection.scaleX)
                    scale_y = CDbl(projection.scaleY)
                Case MercatorType.VarB
                    ' A standard parallel on the equator gives a scale of 1, so VarB then matches
                    ' VarA with scaleX and scaleY both 1.
                    scale_y = Math.Cos(firstStdLatRad) / (1 - e2 * Math.Sin(firstStdLatRad) ^ 2) ^ 0.5
                    scale_x = scale_y
                Case MercatorType.Spherical
                    'For sphere default values are 1
                    scale_x = 1
                    scale_y = 1
            End Select

            '(EQ.Proj.1)
            Dim x As Double = r * scale_x * AdjustRad(geoPointTmp.Longitude - projCenterLonRad, Math.PI)

            ' Spherical drops the eccentricity factor but still uses rMajor. Example: deltaLat =
            ' 45 degrees gives Log(Tan(67.5 degrees)) = Log(2.4142) = 0.8814, so the value is
            ' 0.8814 r; deltaLat = 0 gives 0.
            If mercatorType = MercatorType.Spherical Then
                '(EQ.Proj.3)
                Adef = r * scale_y * Math.Log(Math.Tan(Math.PI / 4 + deltaLat / 2))
            Else
                '(EQ.Proj.2)
                Adef = r * scale_y * Math.Log(Math.Tan(Math.PI / 4 + deltaLat / 2) * Math.Pow((1 - datum.eccentricity * Math.Sin(deltaLat)) / (1 + datum.eccentricity * Math.Sin(deltaLat)), datum.eccentricity / 2))
            End If

            Dim z As Double = geoPointTmp.Height

            'Applay false
            x += falseEastinTmp
            Adef += falseNorthinTmp

            If Double.IsNaN(x) Or Double.IsNaN(Adef) Or Double.IsNaN(z) Then Return Nothing

            'Convert to cartesian coordinate system in required units of measure
            x /= unitProj.scale
            Adef /= unitProj.scale
            ' Height is only divided by the projection scale here; the inverse multiplies by the
            ' same scale, so a round trip restores it.
            z /= unitProj.scale

            Return New FunctionsCoord.CartMeters(x, Adef, z)

        Catch ex As Exception
            ' Any exception while reading parameters or computing returns Nothing, the same result
            ' as an unprojectable point.
            Return Nothing
        End Try
    End Function

    Public Function MercatorInv(cartPoint As FunctionsCoord.CartMeters, datum As XsdDatums.datumType, projection As XsdMap.projectionType, mercatorType As MercatorType) As FunctionsCoord.GeoCoordRad
        Try
            'Get equatorial radius
            Dim unitDivider = FunctionsXml.GetConversionUnitById(gConversionUnits, datum.idUnit, "length")
            Dim r As Double = datum.rMajor * unitDivider.scale

            'Get false corrections
            Dim unitProj = FunctionsXml.GetConversionUnitById(gConversionUnits, projection.idUnit, "length")
            Dim falseEastinTmp As Double = CDbl(projection.falseEasting) * unitProj.scale
            Dim falseNorthinTmp As Double = CDbl(projection.falseNorthing) * unitProj.scale

            'First we take cartesian coordinates, then convert to scaled geographical coordinates
            'after that we tanslate rotated geographical to unrotated system
            Dim xTmp As Double = cartPoint.X * unitProj.scale
            Dim yTmp As Double = cartPoint.Y * unitProj.scale
            Dim zTmp As Double = cartPoint.Z * unitProj.scale

            'Central parallel can be between: -90 to 90 degrees
            Dim projCenterLonRad As Double = DegToRad(CDbl(projection.centerLon))
            Dim projCenterLatRad As Double = DegToRad(CDbl(projection.centerLat))
            Dim firstStdLatRad As Double = DegToRad(CDbl(projection.firstStdLat))

            'Applay false northing and easting
            Dim deltaX As Double = xTmp - falseEastinTmp
            Dim deltaY As Double = yTmp - falseNorthinTmp

            'Intermediate variables can be used for research
            Dim Bdef As Double

            Dim e2 As Double = datum.eccentricity ^ 2

            Dim scaleX As Double
            Dim scaleY As Double

            Select Case mercatorType
                Case MercatorType.VarA
                    scaleX = CDbl(projection.scaleX)
                    scaleY = CDbl(projection.scaleY)
                Case MercatorType.VarB
                    scaleY = Math.Cos(firstStdLatRad) / (1 - e2 * Math.Sin(firstStdLatRad) ^ 2) ^ 0.5
                    scaleX = scaleY
                Case MercatorType.Spherical
                    scaleX = 1
                    scaleY = 1
            End Select

            '(INV.Proj.1)
            Dim lon As Double = deltaX / (r * scaleX)

            ' Rejects x beyond half a turn of longitude before the centre meridian is added, so
            ' such points are not wrapped around.
            If Math.Abs(lon) > Math.PI Then Return Nothing

            '(INV.Proj.2)
            lon = AdjustRad(lon + projCenterLonRad, Math.PI)

            '(INV.Proj.3)
            Bdef = Math.E ^ -(deltaY / (r * scaleY))
            '(INV.Proj.4)
            Dim chi As Double = Math.PI / 2 - 2 * Math.Atan(Bdef)
            Dim lat As Double
            '(INV.Proj.5)
            If mercatorType = MercatorType.Spherical Then
                lat = chi
            Else
                ' Series from conformal latitude chi to geodetic latitude. Every term vanishes
                ' when e2 = 0, which is why Spherical can use chi directly.
                lat = chi + (e2 / 2 + 5 * e2 ^ 2 / 24 + e2 ^ 3 / 12 + 13 * e2 ^ 4 / 360) * Math.Sin(2 * chi) +
                       (7 * e2 ^ 2 / 48 + 29 * e2 ^ 3 / 240 + 811 * e2 ^ 4 / 11520) * Math.Sin(4 * chi) +
                       (7 * e2 ^ 3 / 120 + 81 * e2 ^ 4 / 1120) * Math.Sin(6 * chi) +
                       (4279 * e2 ^ 4 / 161280) * Math.Sin(8 * chi)
            End If

            If Math.Abs(lat) > Math.PI / 2 Then Return Nothing

            ' The latitude from the y axis is relative to centerLat; it is checked against 90
            ' degrees before this shift and again after it.
            lat = AdjustRad(lat + projCenterLatRad, Math.PI / 2)
            Dim height As Double = zTmp

            If Double.IsNaN(lat) Or Double.IsNaN(lon) Or Double.IsNaN(height) Then Return Nothing
            If Math.Abs(lat) > Math.PI / 2 Or Math.Abs(lon) > Math.PI Then Return Nothing

            Return New FunctionsCoord.GeoCoordRad(lon - DegToRad(datum.greenwichLon), lat, height)
        Catch ex As Exception
            Return Nothing
        End Try
    End Function

    ''' <summary>
    ''' VarA reads scaleX and scaleY from the projection, VarB derives one scale from firstStdLat,
    ''' and Spherical uses 1 and leaves eccentricity out of y.
    ''' </summary>
    Public Enum MercatorType
        VarA
        VarB
        Spherical
    End Enum
End Module

Friend Module PjHotineObliqueMercator
	'---------------------------------------------------------------------------------
	'   In module described conversions coordinates
	'   between three coordinate systems :
	'   geographical coordinates (lat-lon),
	'   spherical coordinates (z,fi,teta),
	'   Cartesian coordinates (X,Y,Z).
	'   In all procedures spherical coordinates assume 
	'   that unit vector smoothly connects two neighboring points.
	'   Cartesian coordinates of point in all cases have 
	'   left-hand orthogonal system as in MapInfo
	'       Z  | / Y 
	'       |  |/
	'       ------ X
	'   !! And in all cases X - is EASTERN and Y - is Northern coordinates			
	'---------------------------------------------------------------------------------

    '--------------------------------------------------------------
    'Multiple approach:
    'variant1
    'have some main annotations from : ESRI GIS Projections 9.3, Updated Sept. 2012, Annex A (page 143)
    'modified to readers : azimuth shifted to bearing
    '--------------------------------------------------------------
    Public Function HotineObliqueMercatorFor(geoPoint As FunctionsCoord.GeoCoordRad, datum As XsdDatums.datumType, projection As XsdMap.projectionType,
                                             hotineObliqueMercator As HotineObliqueMercatorType) As FunctionsCoord.CartMeters
        Try
            'Add translating geoPoint to axis of rotation
            Dim geoPointTmp As New FunctionsCoord.GeoCoordRad(geoPoint.Longitude + DegToRad(datum.greenwichLon), geoPoint.Latitude, geoPoint.Height)

            'Get equatorial radius
            Dim unitDivider = FunctionsXml.GetConversionUnitById(gConversionUnits, datum.idUnit, "length")
            Dim r As Double = datum.rMajor * unitDivider.scale

            'Get false corrections
            Dim unitProj = FunctionsXml.GetConversionUnitById(gConversionUnits, projection.idUnit, "length")
            Dim falseEastinTmp As Double = CDbl(projection.falseEasting) * unitProj.scale
            Dim falseNorthinTmp As Double = CDbl(projection.falseNorthing) * unitProj.scale

            'Central parallel can be between: -90 to 90 degrees
            Dim projCenterLonRad As Double = DegToRad(CDbl(projection.centerLon))
            Dim projCenterLatRad As Double = DegToRad(CDbl(projection.centerLat))
            Dim centerLineAzimuthRad As Double = DegToRad(CDbl(projection.centerLineAzimuth))
            Dim centerLineBearingRad As Double = DegToRad(CDbl(projection.centerLineBearing))

            '(EQ.1)
            Dim e2 As Double = datum.eccentricity ^ 2
            '(EQ.2)
            Dim B As Double = (1 + (e2 * Math.Cos(projCenterLatRad) ^ 4) / (1 - e2)) ^ 0.5
            '(EQ.3)
            Dim A As Double = (r * B * CDbl(projection.scaleY) * ((1 - e2) ^ 0.5)) / (1 - e2 * (Math.Sin(projCenterLatRad) ^ 2))
            '(EQ.4)
            Dim t0 As Double = Math.Tan(Math.PI / 4 - projCenterLatRad / 2) / (((1 - datum.eccentricity * Math.Sin(projCenterLatRad)) / (1 + datum.eccentricity * Math.Sin(projCenterLatRad))) ^ (datum.eccentricity / 2))
            '(EQ.5)
            Dim D As Double = (B * ((1 - e2) ^ 0.5)) / (Math.Cos(projCenterLatRad) * ((1 - e2 * (Math.Sin(projCenterLatRad) ^ 2)) ^ 0.5))
            ' f holds D squared, not D. When D < 1 it is set to 1, so (f - 1) ^ 0.5 below is 0
            ' rather than the root of a negative number, which would be NaN.
            Dim f As Double = CDbl(IIf(D < 1, 1, D ^ 2))
            ' Math.Sign(0) is 0, so for a centre on the equator g equals D; otherwise the sign of
            ' the centre latitude chooses the root.
            Dim g As Double = D + (f - 1) ^ 0.5 * Math.Sign(projCenterLatRad)
            Dim F0 As Double = g * (t0 ^ B)
            '(EQ.6)
            Dim Bbar As Double = (g - 1 / g) / 2
            '(EQ.7)
            Dim gamma0 As Double = Math.Asin(Math.Sin(centerLineAzimuthRad) / D)
            ' Math.Round to 15 decimals keeps the Asin argument inside -1 to 1 when floating-point
            ' noise pushes it just past, e.g. 1.0000000000000002 becomes 1. Without it Asin gives
            ' NaN, and every point then fails the NaN check.
            Dim Lambda0 As Double = projCenterLonRad - Math.Asin(Math.Round(Bbar * Math.Tan(gamma0), 15)) / B

            '(EQ.8)
            Dim Uc As Double = 0
            ' Uc stays 0 for VarA, so only VarB shifts U. Only an azimuth stored as exactly 90
            ' takes the longitude form; any other value, even 89.9999, takes the Atan2 form.
            If hotineObliqueMercator = HotineObliqueMercatorType.VarB Then
                If projection.centerLineAzimuth = 90 Then
                    Uc = A * (projCenterLonRad - Lambda0)
                Else
                    Uc = (A / B) * Math.Atan2((f - 1) ^ 0.5, Math.Cos(centerLineAzimuthRad)) * Math.Sign(projCenterLatRad)
                End If
            End If

            '(EQ.9)
            Dim t As Double = Math.Tan(Math.PI / 4 - geoPointTmp.Latitude / 2) / (((1 - datum.eccentricity * Math.Sin(geoPointTmp.Latitude)) / (1 + datum.eccentricity * Math.Sin(geoPointTmp.Latitude))) ^ (datum.eccentricity / 2))

            '(EQ.10)
            Dim Q As Double = F0 / (t ^ B)

            '(EQ.11)
            Dim Sbar As Double = (Q - 1 / Q) / 2
            Dim Tbar As Double = (Q + 1 / Q) / 2
            Dim Vbar As Double = Math.Sin(B * (geoPointTmp.Longitude - Lambda0))

            '(EQ.12)
            Dim Ubar As Double = (Sbar * Math.Sin(gamma0) - Vbar * Math.Cos(gamma0)) / Tbar
            Dim v As Double = (A * Math.Log((1 - Ubar) / (1 + Ubar))) / (2 * B)

            Dim U As Double = 0

            '(EQ.13)
            If hotineObliqueMercator = HotineObliqueMercatorType.VarB Then
                ' For azimuth 90 the Uc correction also takes its sign from which side of the
                ' centre meridian the point lies on.
                If projection.centerLineAzimuth = 90 Then
                    If geoPointTmp.Longitude = projCenterLonRad Then
                        U = 0
                    Else
                        U = ((A * Math.Atan((Sbar * Math.Cos(gamma0) + Vbar * Math.Sin(gamma0)) / Math.Cos(B * (geoPointTmp.Longitude - Lambda0)))) / B) - Math.Abs(Uc) * Math.Sign(projCenterLatRad) * Math.Sign(projCenterLonRad - geoPointTmp.Longitude)
                    End If
                Else
                    U = ((A * Math.Atan2(Sbar * Math.Cos(gamma0) + Vbar * Math.Sin(gamma0), Math.Cos(B * (geoPointTmp.Longitude - Lambda0)))) / B) - Math.Abs(Uc) * Math.Sign(projCenterLatRad)
                End If
            Else
                U = ((A * Math.Atan2(Sbar * Math.Cos(gamma0) + Vbar * Math.Sin(gamma0), Math.Cos(B * (geoPointTmp.Longitude - Lambda0)))) / B)
            End If

            ' Rotates (v, U) by the bearing into easting and northing. Bearing 0 gives x = v, y =
            ' U; bearing 90 degrees gives x = U, y = -v. The azimuth only shapes gamma0 and Uc,
            ' not this rotation.
            Dim x As Double = v * Math.Cos(centerLineBearingRad) + U * Math.Sin(centerLineBearingRad)
            Dim y As Double = U * Math.Cos(centerLineBearingRad) - v * Math.Sin(centerLineBearingRad)
            Dim z As Double = geoPointTmp.Height

            'Applay false
            x += falseEastinTmp
            y += falseNorthinTmp

            ' At latitude +90 degrees t is 0 and Q infinite, so Ubar is NaN; this check turns such
            ' points into Nothing.
            If Double.IsNaN(x) Or Double.IsNaN(y) Or Double.IsNaN(z) Then Return Nothing

            'Convert to cartesian coordinate system in required units of measure
            x /= unitProj.scale
            y /= unitProj.scale
            z /= unitProj.scale

            Return New FunctionsCoord.CartMeters(x, y, z)

        Catch ex As Exception
            Return Nothing
        End Try
    End Function

    ''' <summary>
    ''' Implements two variants of Oblique Mercator conversion
    ''' variant1:
    '''     have some main annotations from : ESRI GIS Projections 9.3, Updated Sept. 2012, Annex A (page 143)
    '''     modified to readers : azimuth shifted to bearing
    ''' variant2:
    '''     http://arxiv.org/ftp/arxiv/papers/1109/1109.4325.pdf
    '''     have some main annotations from : WGS 84, Generalised Oblique Mercator (Laborde) Projection
    '''     modification to the original text + modification to readers - azimuth shifted to bearing
    ''' </summary>
    Public Function HotineObliqueMercatorInv(cartPoint As FunctionsCoord.CartMeters, datum As XsdDatums.datumType, projection As XsdMap.projectionType,
                                             hotineObliqueMercator As HotineObliqueMercatorType) As FunctionsCoord.GeoCoordRad
        Try
            'Get equatorial radius
            Dim unitDivider = FunctionsXml.GetConversionUnitById(gConversionUnits, datum.idUnit, "length")
            Dim r As Double = datum.rMajor * unitDivider.scale

            'Get false corrections
            Dim unitProj = FunctionsXml.GetConversionUnitById(gConversionUnits, projection.idUnit, "length")
            Dim falseEastinTmp As Double = CDbl(projection.falseEasting) * unitProj.scale
            Dim falseNorthinTmp As Double = CDbl(projection.falseNorthing) * unitProj.scale

            'First we take cartesian coordinates, then convert to scaled geographical coordinates
            'after that we tanslate rotated geographical to unrotated system
            Dim xTmp As Double = cartPoint.X * unitProj.scale
            Dim yTmp As Double = cartPoint.Y * unitProj.scale
            Dim zTmp As Double = cartPoint.Z * unitProj.scale

            'Central parallel can be between: -90 to 90 degrees
            Dim projCenterLonRad As Double = DegToRad(CDbl(projection.centerLon))
            Dim projCenterLatRad As Double = DegToRad(CDbl(projection.centerLat))
            Dim centerLineAzimuthRad As Double = DegToRad(CDbl(projection.centerLineAzimuth))
            Dim centerLineBearingRad As Double = DegToRad(CDbl(projection.centerLineBearing))

            'Applay false northing and easting
            Dim deltaX As Double = xTmp - falseEastinTmp
            Dim deltaY As Double = yTmp - falseNorthinTmp

            '(EQ.1)
            Dim e2 As Double = datum.eccentricity ^ 2
            '(EQ.2)
            Dim B As Double = (1 + (e2 * Math.Cos(projCenterLatRad) ^ 4) / (1 - e2)) ^ 0.5
            '(EQ.3)
            Dim A As Double = (r * B * CDbl(projection.scaleY) * ((1 - e2) ^ 0.5)) / (1 - e2 * (Math.Sin(projCenterLatRad) ^ 2))
            '(EQ.4)
            Dim t0 As Double = Math.Tan(Math.PI / 4 - projCenterLatRad / 2) / (((1 - datum.eccentricity * Math.Sin(projCenterLatRad)) / (1 + datum.eccentricity * Math.Sin(projCenterLatRad))) ^ (datum.eccentricity / 2))
            '(EQ.5)
            Dim D As Double = (B * ((1 - e2) ^ 0.5)) / (Math.Cos(projCenterLatRad) * ((1 - e2 * (Math.Sin(projCenterLatRad) ^ 2)) ^ 0.5))
            ' The constants from e2 through Uc repeat HotineObliqueMercatorFor step for step;
            ' change one and the other must change the same way, or round trips drift.
            Dim f As Double = CDbl(IIf(D < 1, 1, D ^ 2))
            Dim g As Double = D + (f - 1) ^ 0.5 * Math.Sign(projCenterLatRad)
            Dim F0 As Double = g * (t0 ^ B)
            '(EQ.6)
            Dim Bbar As Double = (g - 1 / g) / 2
            '(EQ.7)
            Dim gamma0 As Double = Math.Asin(Math.Sin(centerLineAzimuthRad) / D)
            Dim Lambda0 As Double = projCenterLonRad - Math.Asin(Math.Round(Bbar * Math.Tan(gamma0), 15)) / B

            '(EQ.8)
            Dim Uc As Double = 0
            If hotineObliqueMercator = HotineObliqueMercatorType.VarB Then
                If projection.centerLineAzimuth = 90 Then
                    Uc = A * (projCenterLonRad - Lambda0)
                Else
                    Uc = (A / B) * Math.Atan2((f - 1) ^ 0.5, Math.Cos(centerLineAzimuthRad)) * Math.Sign(projCenterLatRad)
                End If
            End If

            '(INV.1)
            Dim Ubar As Double = deltaX * Math.Cos(centerLineBearingRad) - deltaY * Math.Sin(centerLineBearingRad)
            ' Ubar above undoes the forward rotation and recovers the forward v, and Vbar recovers
            ' the forward U. The bearing signs here must stay the transpose of those in
            ' HotineObliqueMercatorFor.
            Dim Vbar As Double
            If hotineObliqueMercator = HotineObliqueMercatorType.VarB Then
                ' Adds back the |Uc| offset that HotineObliqueMercatorFor subtracts for VarB, so
                ' both must use the same Uc.
                Vbar = deltaY * Math.Cos(centerLineBearingRad) + deltaX * Math.Sin(centerLineBearingRad) + Math.Abs(Uc) * Math.Sign(projCenterLatRad)
            Else
                Vbar = deltaY * Math.Cos(centerLineBearingRad) + deltaX * Math.Sin(centerLineBearingRad)
            End If

            '(INV.2)
            Dim Q As Double = Math.E ^ -(B * Ubar / A)

            '(INV.3)
            Dim Sbar As Double = (Q - 1 / Q) / 2
            Dim Tbar As Double = (Q + 1 / Q) / 2
            Dim Vvar As Double = Math.Sin(B * Vbar / A)
            Dim Ws0 As Double = (Vvar * Math.Cos(gamma0) + Sbar * Math.Sin(gamma0)) / Tbar

            '(INV.4)
            Dim Ts As Double = (F0 / ((1 + Ws0) / (1 - Ws0)) ^ 0.5) ^ (1 / B)
            ' chi is the conformal latitude; the series below is the same one MercatorInv uses.
            Dim chi As Double = Math.PI / 2 - 2 * Math.Atan(Ts)

            '(INV.5)
            Dim lat As Double = chi + Math.Sin(2 * chi) * (e2 / 2 + 5 * e2 ^ 2 / 24 + e2 ^ 3 / 12 + 13 * e2 ^ 4 / 360) +
                    Math.Sin(4 * chi) * (7 * e2 ^ 2 / 48 + 29 * e2 ^ 3 / 240 + 811 * e2 ^ 4 / 11520) +
                    Math.Sin(6 * chi) * (7 * e2 ^ 3 / 120 + 81 * e2 ^ 4 / 1120) +
                    Math.Sin(8 * chi) * (4279 * e2 ^ 4 / 161280)

            '(INV.6)
            Dim lon As Double
            ' Longitude is not wrapped here, so a result beyond PI is rejected below rather than
            ' reduced.
            lon = Lambda0 - Math.Atan2(Sbar * Math.Cos(gamma0) - Vvar * Math.Sin(gamma0), Math.Cos(B * Vbar / A)) / B

            'Set height
            Dim height As Double = zTmp

            If Double.IsNaN(lat) Or Double.IsNaN(lon) Or Double.IsNaN(height) Then Return Nothing
            If Math.Abs(lat) > Math.PI / 2 Or Math.Abs(lon) > Math.PI Then Return Nothing

            Return New FunctionsCoord.GeoCoordRad(lon - DegToRad(datum.greenwichLon), lat, height)
        Catch ex As Exception
            Return Nothing
        End Try
    End Function

    Public Enum HotineObliqueMercatorType
        VarA
        VarB
    End Enum
End Module

Public Module PjOrthographic
	'---------------------------------------------------------------------------------
	'   In module  conversions coordinates
	'   between three coordinate systems :
	'   geographical coordinates (lat-lon),
	'   spherical coordinates (z,fi,teta),
	'   Cartesian coordinates (X,Y,Z).
	'   In all procedures spherical coordinates assume 
	'   that unit vector smoothly connects two neighboring points.
	'   Cartesian coordinates of point in all cases have 
	'   left-hand orthogonal system as in MapInfo
	'       Z  | / Y 
	'       |  |/
	'       ------ X
	'   !! And in all cases X - is EASTERN and Y - is Northern coordinates			
	'---------------------------------------------------------------------------------

    Public Function OrthographicFor(geoPoint As FunctionsCoord.GeoCoordRad, datum As XsdDatums.datumType,
                                    projection As XsdMap.projectionType) As FunctionsCoord.CartMeters
        Try
            'Add translating geoPoint to axis of rotation
            Dim geoPointTmp As New FunctionsCoord.GeoCoordRad(geoPoint.Longitude + DegToRad(datum.greenwichLon), geoPoint.Latitude, geoPoint.Height)

            'Get equatorial radius
            Dim unitDivider = FunctionsXml.GetConversionUnitById(gConversionUnits, datum.idUnit, "length")
            Dim r As Double = datum.rMajor * unitDivider.scale

            'Get false corrections
            Dim unitProj = FunctionsXml.GetConversionUnitById(gConversionUnits, projection.idUnit, "length")
            Dim falseEastinTmp As Double = CDbl(projection.falseEasting) * unitProj.scale
            Dim falseNorthinTmp As Double = CDbl(projection.falseNorthing) * unitProj.scale

            'Central parallel can be between: -90 to 90 degrees
            Dim projCenterLonRad As Double = DegToRad(CDbl(projection.centerLon))
            Dim projCenterLatRad As Double = DegToRad(CDbl(projection.centerLat))

            '(EQ.1)
            Dim Ac As Double = AdjustRad(geoPointTmp.Longitude - projCenterLonRad, Math.PI)

            '(EQ.2)
            Dim cosC As Double = Math.Sin(geoPointTmp.Latitude)
            ' cosC above and sinC here hold the sine and cosine of the latitude, that is, the
            ' cosine and sine of its colatitude. cosLatOrg and sinLatOrg repeat the swap for the
            ' centre latitude, and the formulas below rely on it.
            Dim sinC As Double = Math.Cos(geoPointTmp.Latitude)
            Dim cosLatOrg As Double = Math.Sin(projCenterLatRad)
            Dim sinLatOrg As Double = Math.Cos(projCenterLatRad)
            Dim cosAc As Double = Math.Cos(Ac)
            ' k is the cosine of the angular distance from the centre: positive on the visible
            ' hemisphere, 0 on the limb. Example: centre 0,0 and a point at latitude 0, longitude
            ' 90 degrees give k = 0.
            Dim k As Double = cosLatOrg * cosC + sinLatOrg * sinC * cosAc

            ' Limb points within 1e-10 are kept; the far side returns Nothing. No eccentricity is
            ' used, the sphere has radius rMajor. Example: centre 0,0 and a point on the equator
            ' at longitude 30 degrees give x = 0.5 r, y = 0.
            If k > 0 Or Math.Abs(k) <= 1.0E-10 Then
                '(EQ.4)
                Dim x As Double = r * sinC * Math.Sin(Ac)
                '(EQ.5)
                Dim y As Double = r * (sinLatOrg * cosC - cosLatOrg * sinC * cosAc)
                Dim z As Double = geoPointTmp.Height

                'Applay false
                x += falseEastinTmp
                y += falseNorthinTmp

                If Double.IsNaN(x) Or Double.IsNaN(y) Or Double.IsNaN(z) Then Return Nothing

                'Convert to cartesian coordinate system in required units of measure
                x /= unitProj.scale
                y /= unitProj.scale
                z /= unitProj.scale

                Return New FunctionsCoord.CartMeters(x, y, z)

            Else
                Return Nothing
            End If
        Catch ex As Exception
            Return Nothing
        End Try
    End Function


    Public Function OrthographicInv(cartPoint As FunctionsCoord.CartMeters, datum As XsdDatums.datumType,
                                    projection As XsdMap.projectionType) As FunctionsCoord.GeoCoordRad
        Try
            'Get equatorial radius
            Dim unitDivider = FunctionsXml.GetConversionUnitById(gConversionUnits, datum.idUnit, "length")
            Dim r As Double = datum.rMajor * unitDivider.scale

            'Get false corrections
            Dim unitProj = FunctionsXml.GetConversionUnitById(gConversionUnits, projection.idUnit, "length")
            Dim falseEastinTmp As Double = CDbl(projection.falseEasting) * unitProj.scale
            Dim falseNorthinTmp As Double = CDbl(projection.falseNorthing) * unitProj.scale

            'First we take cartesian coordinates, then convert to scaled geographical coordinates
            'after that we tanslate rotated geographical to unrotated system
            Dim xTmp As Double = cartPoint.X * unitProj.scale
            Dim yTmp As Double = cartPoint.Y * unitProj.scale
            Dim zTmp As Double = cartPoint.Z * unitProj.scale

            'Central parallel can be between: -90 to 90 degrees
            Dim projCenterLonRad As Double = DegToRad(CDbl(projection.centerLon))
            Dim projCenterLatRad As Double = DegToRad(CDbl(projection.centerLat))

            'Applay false northing and easting
            Dim deltaX As Double = xTmp - falseEastinTmp
            Dim deltaY As Double = yTmp - falseNorthinTmp

            '(EQ.18)
            Dim cRho As Double = Math.Sqrt(deltaX ^ 2 + deltaY ^ 2)
            'We can stay close for current point 
            If cRho > r + 1.0E-7 Then Return Nothing
            ' The r + 1e-7 tolerance above lets limb points a rounding error past r still invert.
            Dim c As Double = Asinz(cRho / r)

            'temporary variables for intermediate purposes
            Dim sinLatOrg As Double = Math.Sin(projCenterLatRad)
            ' In this function sinLatOrg and cosLatOrg are the true sine and cosine of the centre
            ' latitude, unlike the swapped names in OrthographicFor.
            Dim cosLatOrg As Double = Math.Cos(projCenterLatRad)
            Dim sinC As Double = Math.Sin(c)
            Dim cosC As Double = Math.Cos(c)

            Dim lon As Double
            Dim lat As Double

            '(EQ.19)
            lon = projCenterLonRad
            ' At the centre cRho is 0; latitude is taken directly so deltaY is never divided by
            ' it.
            If Math.Abs(cRho) <= 1.0E-10 Then
                lat = projCenterLatRad
                '(EQ.20)
            Else
                lat = Asinz(cosC * sinLatOrg + (deltaY * sinC * cosLatOrg / cRho))
                '(EQ.21)
            End If
            Dim temp As Double = Math.Abs(projCenterLatRad) - Math.PI / 2

            ' Centre at a pole: longitude comes from the direction of (deltaX, deltaY). For a
            ' north-pole centre the centre meridian runs toward negative y, hence Atan2(deltaX,
            ' -deltaY).
            If Math.Abs(temp) <= 1.0E-10 Then
                If projCenterLatRad >= 0.0 Then
                    lon = AdjustRad(projCenterLonRad + Math.Atan2(deltaX, -deltaY), Math.PI)
                Else
                    lon = AdjustRad(projCenterLonRad - Math.Atan2(-deltaX, deltaY), Math.PI)
                End If
            End If
            '(EQ.22)		
            temp = cosC - sinLatOrg * Math.Sin(lat)

            ' This general formula applies only when the centre is not at a pole, and only when
            ' temp or deltaX is not negligible. When both are below 1e-10, the longitude set above
            ' is kept.
            If Math.Abs(Math.Abs(projCenterLatRad) - Math.PI / 2) > 1.0E-10 AndAlso (Math.Abs(temp) >= 1.0E-10 Or Math.Abs(deltaX) >= 1.0E-10) Then
                lon = AdjustRad(projCenterLonRad + Math.Atan2(deltaX * sinC * cosLatOrg, (temp * cRho)), Math.PI)
            End If
            '(EQ.23)
            Dim height As Double = zTmp

            If Double.IsNaN(lat) Or Double.IsNaN(lon) Or Double.IsNaN(height) Then Return Nothing
            If Math.Abs(lat) > Math.PI / 2 Or Math.Abs(lon) > Math.PI Then Return Nothing

            Return New FunctionsCoord.GeoCoordRad(lon - DegToRad(datum.greenwichLon), lat, height)
        Catch ex As Exception
            Return Nothing
        End Try
    End Function
End Module
