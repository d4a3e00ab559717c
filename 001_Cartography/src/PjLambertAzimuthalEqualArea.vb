Imports Cartography.XsdDatums
Imports Cartography.XsdMap
Imports Cartography.FunctionsXml
Imports Cartography.Functions
Imports Cartography.FunctionsCoord
Imports Cartography.XsdConversionUnits
Imports System.Math
Imports datumType = Cartography.XsdDatums.datumType

Public Module PjLambertAzimuthalEqualArea

  '"XcsFuncProject_Lambert_Based_Public_Routines_for_the_Surveying_&_Coordinate_Systems_(SCS)_Library"

  ''' <summary>
  ''' retourne les coordonnees d'un projection azimutale equivalente de lambert
  ''' </summary>
  ''' <param name="geoPoint">point geographique</param>
  ''' <param name="datum">datum de la projection</param>
  ''' <param name="projection">projection</param>
  ''' <returns></returns>
  ''' <remarks></remarks>
  Public Function LambertAzimuthalEqualAreaFor(ByVal geoPoint As GeoCoordRad, ByVal datum As datumType, ByVal projection As projectionType) As CartMeters

    Try
      'on ajoute la longitude du meridien d'origine au point de longitude par rapport au meridien de greenwich
      Dim geo As New GeoCoordRad(geoPoint.Longitude + DegToRad(datum.greenwichLon), geoPoint.Latitude, geoPoint.Height)

      'unitees utilisees par le datum (conversion en metres)
      Dim uniteDatum As XsdConversionUnits.conversionUnitType
      uniteDatum = GetConversionUnitById(gConversionUnits, datum.idUnit, "length")
      Dim rMajor As Double
      rMajor = datum.rMajor * uniteDatum.scale 'en metres

      'unitees utilisees par la projection (conversion en metres) 
      Dim uniteProjection As XsdConversionUnits.conversionUnitType
      uniteProjection = GetConversionUnitById(gConversionUnits, projection.idUnit, "length")

      Dim FE As Double
      Dim FN As Double
      FE = (projection.falseEasting) * uniteProjection.scale
      FN = (projection.falseNorthing) * uniteProjection.scale

      Dim X2_Lon As Double
      Dim Y2_Lat As Double
      Dim H2_H As Double

      'correction de longitude,latitude
      '----------------------------------
      If RadToDeg(geo.Longitude) > 179.999999 Then geo.Longitude = DegToRad(179.999999)
      If RadToDeg(geo.Longitude) < -179.999999 Then geo.Longitude = DegToRad(-179.999999)
      If RadToDeg(geo.Latitude) > 89.999999 Then geo.Latitude = DegToRad(89.999999)
      If RadToDeg(geo.Latitude) < -89.999999 Then geo.Latitude = DegToRad(-89.999999)

      '-------------------------------------------------------------------------------------------------
      ' --- Constructed Constants ---

      Dim Long0 As Double = DegToRad(projection.centerLon) 'longitude origine
      Dim Lat0 As Double = DegToRad(projection.centerLat) 'latitude origine
      Dim phi1 As Double = DegToRad(projection.firstStdLat) 'latitude standard
      Dim phi2 As Double = DegToRad(projection.secondStdLat) 'latitude standard

      ' --- Begin Program

      'Calculate X as a function of Latitude from Switch routine
      '---------------------------------------------
      Dim w As Double = Pow(datum.eccentricity, 2.0)
      Dim qp As Double = (1.0 - w) * ((1.0 / (1.0 - w)) - (1.0 / (2.0 * datum.eccentricity)) * Log((1.0 - datum.eccentricity) / (1.0 + datum.eccentricity)))

      Dim q0 As Double = (1 - w) * ((Sin(Lat0) / (1.0 - w * Pow(Sin(Lat0), 2))) - (1.0 / (2.0 * datum.eccentricity)) * Log((1.0 - datum.eccentricity * Sin(Lat0)) / (1.0 + datum.eccentricity * Sin(Lat0))))

      Dim q As Double = (1 - w) * ((Sin(geo.Latitude) / (1.0 - w * Pow(Sin(geo.Latitude), 2))) - (1.0 / (2.0 * datum.eccentricity)) * Log((1.0 - datum.eccentricity * Sin(geo.Latitude)) / (1.0 + datum.eccentricity * Sin(geo.Latitude))))
      If datum.eccentricity = 0 Then qp = 2.0 : q0 = 2.0 * Sin(Lat0) : q = 2.0 * Sin(geo.Latitude)

      'Lambert Azimuthal Equal Area Easting (m) Function
      '---------------------------------------------
      Dim Beta0 As Double = Asin(q0 / qp)
      Dim Beta As Double = Asin(q / qp)
      Dim RQ As Double = rMajor * Pow(qp / 2.0, 0.5)

      Dim Dd As Double = rMajor * (Cos(Lat0) / Pow(1.0 - w * Pow(Sin(Lat0), 2), 0.5)) / (RQ * Cos(Beta0))

      Dim B As Double = RQ * Pow(2.0 / (1.0 + Sin(Beta0) * Sin(Beta) + Cos(Beta0) * Cos(Beta) * Cos(geo.Longitude - Long0)), 0.5)

      'Calculate X2_Lon in meters
      '---------------------------------------------------
      X2_Lon = B * Dd * (Cos(Beta) * Sin(geo.Longitude - Long0))


      'Lambert Azimuthal Equal Area Northing (m) Function
      '-------------------------------------------------

      'Calculate Y2_Lat in meters
      '------------------------------------
      Y2_Lat = (B / Dd) * (Cos(Beta0) * Sin(Beta) - Sin(Beta0) * Cos(Beta) * Cos(geo.Longitude - Long0))


      'Calculate Z2_H in meters
      '------------------------------
      H2_H = geo.Height

      X2_Lon = X2_Lon + FE
      Y2_Lat = Y2_Lat + FN
      If Double.IsNaN(X2_Lon) Or Double.IsNaN(Y2_Lat) Or Double.IsNaN(H2_H) Then Return Nothing

      'on remet les coordonnes en metres du mode projection aux unites czrtesiennes utilisees par la projection
      X2_Lon /= uniteProjection.scale
      Y2_Lat /= uniteProjection.scale
      H2_H /= uniteProjection.scale

      Return New CartMeters(X2_Lon, Y2_Lat, H2_H)

    Catch ex As Exception
      Return Nothing
    End Try

  End Function

  ''' <summary>
  ''' Retourne les caorodonnees geographiques d'un point d'une projection azimutale equivalente de lambert
  ''' </summary>
  ''' <param name="cartPoint">coordonnees cartesien du point a convertir</param>
  ''' <param name="datum">datum du point</param>
  ''' <param name="projection">projection utilisee</param>
  ''' <returns></returns>
  ''' <remarks></remarks>
  Public Function LambertAzimuthalEqualAreaInv(ByVal cartPoint As CartMeters, ByVal datum As datumType, ByVal projection As projectionType) As GeoCoordRad

    Try
      'unitees utilisees par le datum (conversion en metres)
      Dim uniteDatum As XsdConversionUnits.conversionUnitType
      uniteDatum = GetConversionUnitById(gConversionUnits, datum.idUnit, "length")
      Dim rMajor As Double
      rMajor = datum.rMajor * uniteDatum.scale 'en metres

      'unitees utilisees par la projection (conversion en metres)
      Dim uniteProjection As XsdConversionUnits.conversionUnitType
      uniteProjection = GetConversionUnitById(gConversionUnits, projection.idUnit, "length")

      Dim FE As Double
      Dim FN As Double
      FE = (projection.falseEasting) * uniteProjection.scale
      FN = (projection.falseNorthing) * uniteProjection.scale

      'conversion des coordonnees cartesiennes du mode projection aux unites czrtesiennes en metres
      Dim X2_Lon As Double = cartPoint.X * uniteProjection.scale
      Dim Y2_Lat As Double = cartPoint.Y * uniteProjection.scale
      Dim H2_H As Double = cartPoint.Z * uniteProjection.scale

      '-------------------------------------------------------------------------------------------------
      ' --- Constructed Constants ---

      Dim Long0 As Double = DegToRad(CDbl(projection.centerLon)) 'longitude origine
      Dim Lat0 As Double = DegToRad(CDbl(projection.centerLat)) 'latitude origine
      Dim phi1 As Double = DegToRad(CDbl(projection.firstStdLat)) 'latitude standard
      Dim phi2 As Double = DegToRad(CDbl(projection.secondStdLat)) 'latitude standard

      Dim X As Double = X2_Lon - FE
      Dim Y As Double = Y2_Lat - FN

      ' --- Begin Program
      ' Calculate Q0 as a function of lat0 as done above from the Switch routine
      '---------------------------------------------------------
      Dim w As Double = Pow(datum.eccentricity, 2.0)
      Dim qp As Double = (1 - w / 1.0) * ((1.0 / (1 - w / 1.0)) - (1.0 / (2.0 * datum.eccentricity)) * Log((1.0 - datum.eccentricity) / (1.0 + datum.eccentricity)))

      Dim q0 As Double = Asin((1.0 - w) * ((Sin(Lat0) / (1.0 - w * Pow(Sin(Lat0), 2.0))) - (1.0 / (2.0 * datum.eccentricity)) * Log((1.0 - datum.eccentricity * Sin(Lat0)) / (1.0 + datum.eccentricity * Sin(Lat0)))) / qp)
      If datum.eccentricity = 0 Then qp = 2.0 : q0 = Lat0


      '      ' Calculate RQ, and B
      '      '-----------------------------------------------

      Dim RQ As Double = rMajor * Pow(qp / 2.0, 0.5)
      Dim ShortC As Double = rMajor * (Cos(Lat0) / Pow(1.0 - w * Pow(Sin(Lat0), 2.0), 0.5)) / (RQ * Cos(q0))

      Dim B As Double = Pow((Pow(X / ShortC, 2.0) + Pow((ShortC * Y), 2.0)), 0.5)

      '      ' Calculate Long2_Lon
      '      ' ----------------------------------

      Dim C As Double = 2.0 * Asin(B / (2 * RQ))
      Dim beta As Double = If(B = 0.0, q0, Asin(Cos(C) * Sin(q0) + ((ShortC * Y * Sin(C) * Cos(q0)) / B)))

      X2_Lon = Long0 + Atan2(X * Sin(C), ((ShortC * B * Cos(q0) * Cos(C)) - (Pow(ShortC, 2.0) * Y * Sin(q0) * Sin(C))))


      '      ' Calculate Lat2_Lat
      '      '------------------
      Y2_Lat = beta + (((w / 3.0) + ((31.0 * Pow(w, 2.0)) / 180.0) + ((517.0 * Pow(w, 3.0)) / 5040.0)) * Sin(2.0 * beta)) + ((((23.0 * Pow(w, 2.0)) / 360.0) + ((251.0 * Pow(w, 3.0)) / 3780.0)) * Sin(4.0 * beta)) + ((761.0 * Pow(w, 3.0)) / 45360.0) * Sin(6.0 * beta)

      'verification que les valeurs sont correctes
      If Double.IsNaN(Y2_Lat) Or Double.IsNaN(X2_Lon) Or Double.IsNaN(H2_H) Then Return Nothing

      'on supprime la longitude du meridien d'origine au point de longitude par rapport au meridien de greenwich
      Return New GeoCoordRad(X2_Lon - DegToRad(datum.greenwichLon), Y2_Lat, H2_H)


    Catch ex As Exception
      Return Nothing
    End Try

  End Function


End Module
