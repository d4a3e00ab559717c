' Converts between geographic coordinates in radians and plane coordinates of an oblique
' cylindrical projection of the Swiss type. SwissObliqueCylindricalFor converts forward and
' SwissObliqueCylindricalInv converts back. Both map the ellipsoid conformally onto a sphere of
' radius Einstein_R, rotate to a system whose equator passes through the projection center, and
' apply a Mercator-style mapping there. Lengths are brought into meters through units looked up in
' App.gConversionUnits and are returned in the projection's own unit. Any exception, NaN or
' out-of-range result yields Nothing.
Imports System.Math

Imports Cartography.FunctionsCoord

Module PjSwissObliqueCylindrical
  Public Function SwissObliqueCylindricalFor(geoPoint As GeoCoordRad, datum As XsdDatums.datumType, projection As XsdMap.projectionType) As CartMeters
    Try
      Dim X, Y, Z As Double
      ' The datum's greenwichLon is added here and subtracted at the end of the inverse, so both
      ' directions work from the same prime meridian.
      Dim geoPointRad As GeoCoordRad = New _
             GeoCoordRad(geoPoint.Longitude + DegToRad(datum.greenwichLon), geoPoint.Latitude, geoPoint.Height)
      Dim unitTo As XsdConversionUnits.conversionUnitType = FunctionsXml.
             GetConversionUnitById(App.gConversionUnits, datum.idUnit, "length")
      Dim Rmajor As Double = datum.rMajor * unitTo.scale
      Dim unitProj As XsdConversionUnits.conversionUnitType = FunctionsXml.
             GetConversionUnitById(App.gConversionUnits, projection.idUnit, "length")
      ' Offsets are scaled into meters to match the meter-based sphere radius; a unit scale of
      ' 1000, for example, turns 600 into 600000.
      Dim falseEasting As Double = CDbl(projection.falseEasting) * unitProj.scale
      Dim falseNorthing As Double = CDbl(projection.falseNorthing) * unitProj.scale
      Dim Lm0 As Double = DegToRad(CDbl(projection.centerLon))
      Dim Phi0 As Double = DegToRad(CDbl(projection.centerLat))
      Dim alfaC As Double = DegToRad(CDbl(projection.centerLineAzimuth))
      Dim alfa0 As Double = DegToRad(CDbl(projection.centerLineBearing))
      Dim ecc As Double = datum.eccentricity
      Dim Einstein_k As Double = ecc ^ 2
      ' These give the radius and longitude factor of the conformal sphere, both fixed by the
      ' center latitude Phi0.
      Dim Einstein_R As Double = Rmajor * (1.0 - Einstein_k) ^ 0.5 / (1.0 - Einstein_k * Sin(Phi0) ^ 2)
      Dim Einstein_alfa As Double = (1.0 + Einstein_k * Cos(Phi0) ^ 4 / (1.0 - Einstein_k)) ^ 0.5
      Dim Einstein_u0 As Double = Asin(Sin(Phi0) / Einstein_alfa)
      ' Einstein_c is chosen so that at Phi0, Einstein_S equals ln tan(pi/4+u0/2), which makes
      ' Einstein_b equal u0 at the center.
      Dim Einstein_c As Double = Log(Tan(PI / 4.0 + Einstein_u0 / 2.0)) - Einstein_alfa *
              Log(Tan(PI / 4.0 + Phi0 / 2.0)) + Einstein_alfa * ecc / 2 *
              Log((1.0 + ecc * Sin(Phi0)) / (1.0 - ecc * Sin(Phi0)))
      Dim Einstein_S As Double = Einstein_alfa * Log(Tan(PI / 4.0 + geoPointRad.Latitude / 2.0)) -
              Einstein_alfa * ecc / 2 * Log((1.0 + ecc * Sin(geoPointRad.Latitude)) /
              (1.0 - ecc * Sin(geoPointRad.Latitude))) + Einstein_c
      Dim Einstein_b As Double = 2.0 * (Atan(E ^ Einstein_S) - PI / 4.0)
      Dim Einstein_D As Double = Einstein_alfa * (geoPointRad.Longitude - Lm0)
      ' This rotates onto the oblique system. At the center, D is 0 and b is u0, so lamdaC and fiC
      ' both come out 0, AC and BC are 0, and the center lands exactly on (falseEasting,
      ' falseNorthing).
      Dim Einstein_lamdaC As Double = Atan(Sin(Einstein_D) / (Sin(Einstein_u0) * Tan(Einstein_b) +
              Cos(Einstein_u0) * Cos(Einstein_D)))
      Dim Einstein_fiC As Double = Asin(Cos(Einstein_u0) * Sin(Einstein_b) - Sin(Einstein_u0) *
              Cos(Einstein_b) * Cos(Einstein_D))
      ' The Mercator-type northing is taken from the rotated latitude and grows without bound as
      ' that latitude nears ±90°.
      Dim Einstein_AC As Double = Einstein_R / 2.0 * Log((1.0 + Sin(Einstein_fiC)) /
              (1.0 - Sin(Einstein_fiC)))
      Dim Einstein_BC As Double = Einstein_R * Einstein_lamdaC
      Dim Einstein_h As Double = geoPointRad.Height
      X = Einstein_BC
      Y = Einstein_AC
      Z = Einstein_h
      X += falseEasting
      Y += falseNorthing
      ' A NaN from Asin or Log outside its domain is reported as Nothing rather than as a
      ' coordinate.
      If Double.IsNaN(X) Or Double.IsNaN(Y) Or Double.IsNaN(Z) Then Return Nothing
      ' Conversion in output reference system
      X /= unitProj.scale
      Y /= unitProj.scale
      Z /= unitProj.scale
      Return New CartMeters(X, Y, Z)
    Catch ex As Exception
      Return Nothing
    End Try
  End Function

  Public Function SwissObliqueCylindricalInv(cartPoint As CartMeters, datum As XsdDatums.datumType, projection As XsdMap.projectionType) As GeoCoordRad
    Try
      Dim Lon, Lat, Hel As Double
      Dim unitTo As XsdConversionUnits.conversionUnitType = FunctionsXml.
             GetConversionUnitById(App.gConversionUnits, datum.idUnit, "length")
      Dim Rmajor As Double = datum.rMajor * unitTo.scale
      Dim unitProj As XsdConversionUnits.conversionUnitType = FunctionsXml.
             GetConversionUnitById(App.gConversionUnits, projection.idUnit, "length")
      Dim falseEasting As Double = CDbl(projection.falseEasting) * unitProj.scale
      Dim falseNorthing As Double = CDbl(projection.falseNorthing) * unitProj.scale
      ' Input arrives in projection units and is brought into meters before the false offsets are
      ' removed.
      Dim X As Double = cartPoint.X * unitProj.scale
      Dim Y As Double = cartPoint.Y * unitProj.scale
      Dim Z As Double = cartPoint.Z * unitProj.scale
      Dim Lm0 As Double = DegToRad(CDbl(projection.centerLon))
      Dim Phi0 As Double = DegToRad(CDbl(projection.centerLat))
      Dim alfaC As Double = DegToRad(CDbl(projection.centerLineAzimuth))
      Dim alfa0 As Double = DegToRad(CDbl(projection.centerLineBearing))
      Dim Xp As Double = X - falseEasting
      Dim Yp As Double = Y - falseNorthing
      Dim ecc As Double = datum.eccentricity
      Dim Einstein_k As Double = ecc ^ 2
      Dim Einstein_R As Double = Rmajor * (1.0 - Einstein_k) ^ 0.5 / (1.0 - Einstein_k * Sin(Phi0) ^ 2)
      Dim Einstein_alfa As Double = (1.0 + Einstein_k * Cos(Phi0) ^ 4 / (1.0 - Einstein_k)) ^ 0.5
      Dim Einstein_u0 As Double = Asin(Sin(Phi0) / Einstein_alfa)
      Dim Einstein_c As Double = Log(Tan(PI / 4.0 + Einstein_u0 / 2.0)) - Einstein_alfa *
              Log(Tan(PI / 4.0 + Phi0 / 2.0)) + Einstein_alfa * ecc / 2.0 *
              Log((1.0 + ecc * Sin(Phi0)) / (1.0 - ecc * Sin(Phi0)))
      Dim Einstein_D As Double = Xp / Einstein_R
      ' This inverts the Mercator-type step, turning Yp/R back into the rotated latitude and Xp/R
      ' into the rotated longitude.
      Dim Einstein_b As Double = 2.0 * (Atan(E ^ (Yp / Einstein_R)) - PI / 4.0)
      ' Here Einstein_lamdaC receives the latitude on the sphere and Einstein_fiC the longitude
      ' difference, which reverses the rotation done in the forward function.
      Dim Einstein_lamdaC As Double = Asin(Cos(Einstein_u0) * Sin(Einstein_b) +
              Sin(Einstein_u0) * Cos(Einstein_b) * Cos(Einstein_D))
      Dim Einstein_fiC As Double = Atan(Sin(Einstein_D) / (Cos(Einstein_u0) * Cos(Einstein_D) -
              Sin(Einstein_u0) * Tan(Einstein_b)))
      ' Dividing by alfa undoes the longitude stretching applied in the forward function.
      Lon = Lm0 + Einstein_fiC / Einstein_alfa
      Lat = Einstein_lamdaC
      ' MinValue forces the first pass. The loop starts from the spherical latitude and repeats
      ' the latitude formula until Lat stops changing exactly, for at most 11 passes.
      Dim Einstein_L0 As Double = Double.MinValue
      Dim Einstein_L As Double = 0
      Dim iter As Integer = 0
      Do While Lat <> Einstein_L0 And iter <= 10
        iter += 1
        Einstein_L0 = Lat
        Einstein_L = 1.0 / Einstein_alfa * (Log(Tan(PI / 4.0 + Einstein_lamdaC / 2.0)) -
                Einstein_c) + ecc * Log(Tan(PI / 4.0 + Asin(ecc * Sin(Lat)) / 2.0))
        Lat = 2.0 * Atan(E ^ Einstein_L) - PI / 2.0
      Loop
      Hel = Z
      If Double.IsNaN(Lat) Or Double.IsNaN(Lon) Or Double.IsNaN(Hel) Then Return Nothing
      ' Results beyond ±90° latitude or ±180° longitude are treated as failure.
      If Math.Abs(Lat) > PI / 2.0 Or Math.Abs(Lon) > PI Then Return Nothing
      Return New GeoCoordRad(Lon - DegToRad(datum.greenwichLon), Lat, Hel)

    Catch ex As Exception
      Return Nothing
    End Try
  End Function

End Module
