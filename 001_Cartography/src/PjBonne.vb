Imports Cartography.XsdDatums
Imports Cartography.XsdMap
Imports Cartography.FunctionsXml
Imports Cartography.Functions
Imports Cartography.FunctionsCoord
Imports Cartography.XsdConversionUnits
Imports System.Math
Imports datumType = Cartography.XsdDatums.datumType

Public Module PjBonne

  '"XcsFuncProject_Bonne_Public_Routines_for_the_Surveying_&_Coordinate_Systems_(SCS)_Library"

  ''' <summary>
  ''' retourne les coordonnees d'un projection de bonne
  ''' </summary>
  ''' <param name="geoPoint">point geographique</param>
  ''' <param name="datum">datum de la projection</param>
  ''' <param name="projection">projection</param>
  ''' <returns></returns>
  ''' <remarks></remarks>
  Public Function BonneFor(ByVal geoPoint As GeoCoordRad, ByVal datum As datumType, ByVal projection As projectionType) As CartMeters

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

      Dim Long0 As Double = DegToRad(CDbl(projection.centerLon))
      Dim Lat0 As Double = DegToRad(CDbl(projection.centerLat))
      ' --- Begin Program

      '      'Calculate Bonne function
      '      '----------------------
      Dim Etac As Double = Pow(datum.eccentricity, 2)

      Dim N As Double = Cos(geo.Latitude) / Sqrt(1.0 - Etac * Pow(Sin(geo.Latitude), 2))

      Dim MSubPhi As Double = rMajor * ((1.0 - Etac / 4.0 - (3.0 * Pow(Etac, 2) / 64.0) - (5.0 * Pow(Etac, 3)) / 256.0) * geo.Latitude - ((3.0 * Etac / 8.0) + (3 * Pow(Etac, 2.0) / 32.0) + (45.0 * Pow(Etac, 3.0) / 1024.0)) * Sin(2.0 * geo.Latitude) + ((15.0 * Pow(Etac, 2.0) / 256.0) + (45.0 * (Pow(Etac, 3.0) / 1024.0))) * Sin(4.0 * geo.Latitude) - (35.0 * Pow(Etac, 3.0) / 3072.0) * Sin(6.0 * geo.Latitude))

      Dim Nc As Double = Cos(Lat0) / Sqrt(1.0 - Etac * Pow(Sin(Lat0), 2))
      Dim M0 As Double = rMajor * ((1.0 - Etac / 4.0 - (3.0 * Pow(Etac, 2) / 64.0) - (5.0 * Pow(Etac, 3)) / 256.0) * Lat0 - ((3.0 * Etac / 8.0) + (3 * Pow(Etac, 2.0) / 32.0) + (45.0 * Pow(Etac, 3.0) / 1024.0)) * Sin(2.0 * Lat0) + ((15.0 * Pow(Etac, 2.0) / 256.0) + (45.0 * (Pow(Etac, 3.0) / 1024.0))) * Sin(4.0 * Lat0) - (35.0 * Pow(Etac, 3.0) / 3072.0) * Sin(6.0 * Lat0))

      Dim Bee As Double = ((rMajor * Nc) / Sin(Lat0)) + M0 - MSubPhi
      Dim A As Double = rMajor * N * (geo.Longitude - Long0) / Bee

      'Calculate X2_Lon in meters
      '---------------------------------------------------
      X2_Lon = Bee * Sin(A)


      ' Calculate Y2_Lat in meters 
      '--------------------------------------------
      Y2_Lat = ((rMajor * Nc) / Sin(Lat0)) - Bee * Cos(A)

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
  ''' Retourne les caorodonnees geographiques d'un point d'une projection bonne
  ''' </summary>
  ''' <param name="cartPoint">coordonnees cartesien du point a convertir</param>
  ''' <param name="datum">datum du point</param>
  ''' <param name="projection">projection utilisee</param>
  ''' <returns></returns>
  ''' <remarks></remarks>
  Public Function BonneInv(ByVal cartPoint As CartMeters, ByVal datum As datumType, ByVal projection As projectionType) As GeoCoordRad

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

      Dim Long0 As Double = DegToRad(CDbl(projection.centerLon))
      Dim Lat0 As Double = DegToRad(CDbl(projection.centerLat))
      ' --- Begin Program:
      Dim E As Double = X2_Lon - FE
      Dim F As Double = Y2_Lat - FN

      '      ' Calculate A, M0, and B functions
      '      '----------------------------------
      Dim Etac As Double = Pow(datum.eccentricity, 2.0)

      Dim Nc As Double = Cos(Lat0) / Sqrt(1.0 - Etac * Pow(Sin(Lat0), 2.0))
      Dim MSubPhi As Double = rMajor * ((1.0 - Etac / 4.0 - (3.0 * Pow(Etac, 2.0) / 64.0) - (5.0 * Pow(Etac, 3.0)) / 256.0) * Lat0 - ((3.0 * Etac / 8.0) + (3.0 * Pow(Etac, 2.0) / 32.0) + (45.0 * Pow(Etac, 3.0) / 1024.0)) * Sin(2.0 * Lat0) + ((15.0 * Pow(Etac, 2.0) / 256.0) + (45.0 * (Pow(Etac, 3.0) / 1024.0))) * Sin(4.0 * Lat0) - (35.0 * Pow(Etac, 3.0) / 3072.0) * Sin(6.0 * Lat0))
      Dim Bee As Double = Sign(Lat0) * Sqrt(Pow(E, 2.0) + Pow((rMajor * Nc / Sin(Lat0) - F), 2.0))

      Dim Abiggee As Double = (rMajor * Nc / Sin(Lat0) + MSubPhi - Bee) / (rMajor * (1.0 - Etac / 4.0 - (3.0 * Pow(Etac, 2.0) / 64.0) - (5.0 * Pow(Etac, 3.0)) / 256.0))

      '      ' Calculate M1, M2, M3, and M4
      '      '-------------------------
      Dim En As Double = (1.0 - Sqrt(1.0 - Etac)) / (1.0 + Sqrt(1.0 - Etac))
      Dim Emm As Double = 3.0 * En / 2.0 - 27.0 * Pow(En, 3.0) / 32.0
      Dim Eff As Double = 21.0 * En * En / 16.0 - 55.0 * Pow(En, 4.0) / 32.0
      Dim Ex As Double = 151.0 * Pow(En, 3.0) / 96.0
      Dim Why As Double = 1097.0 * Pow(En, 4.0) / 512.0

      ''      'Calculate Lat2_Lat
      Y2_Lat = Abiggee + Emm * Sin(2 * Abiggee) + Eff * Sin(4 * Abiggee) + Ex * Sin(6 * Abiggee) + Why * Sin(8 * Abiggee)

      '      'Calculate N1 in meters
      '      '--------------------------------------------------------
      Dim N1 As Double = Cos(Y2_Lat) / Sqrt(1 - Etac * Pow(Sin(Y2_Lat), 2))

      '      'Calculate Long2_Lon
      '      'mis en place le 03/09/2012
      If Abs(Y2_Lat) >= PI / 2 Then
        X2_Lon = Long0
      Else
        If Long0 < 0 Then
          X2_Lon = Long0 + Bee * Atan(-E / (F - (rMajor * Nc / Sin(Lat0)))) / (rMajor * N1)
        Else
          X2_Lon = Long0 + Bee * Atan(E / ((rMajor * Nc / Sin(Lat0)) - F)) / (rMajor * N1)
        End If

      End If

      'verification que les valeurs sont correctes
      If Double.IsNaN(Y2_Lat) Or Double.IsNaN(X2_Lon) Or Double.IsNaN(H2_H) Then Return Nothing

      If Abs(Y2_Lat) > PI / 2 Or Abs(X2_Lon) > PI Then 'calcule invalide
        Return Nothing
      End If


      'on supprime la longitude du meridien d'origine au point de longitude par rapport au meridien de greenwich
      Return New GeoCoordRad(X2_Lon - DegToRad(datum.greenwichLon), Y2_Lat, H2_H)



    Catch ex As Exception
      Return Nothing
    End Try

  End Function


End Module
