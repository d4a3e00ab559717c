''' <summary>
''' Converts points between geodetic coordinates in radians and oblique Mercator easting/northing in
''' meters, in both directions. Each function rebuilds the same projection constants from the
''' datum's eccentricity and major radius and from the projection's center, azimuth, bearing, scale
''' and false origin, so those blocks must be edited together to keep the two functions in step. The
''' Hotine flag chooses whether u is shifted by Uc, and forward and inverse need the same flag and
''' parameters. Height passes through unchanged, and both functions return Nothing instead of
''' throwing when a result is NaN or any step raises an exception.
''' </summary>
Friend Module PjObliqueMercator

    Public Function ObliqueMercatorFor(ByVal GeoPoint As FunctionsCoord.GeoCoordRad, ByVal Datum As XsdDatums.datumType, ByVal Projection As XsdMap.projType, ByVal Hotine As Boolean) As FunctionsCoord.CartMeters
        ' converts geodetic (lat, long) to Cartesian (easting, northing) coordinates

        ' Implements the standard from "Map Projections - A Working Manual"
        ' by John P. Snyder, pg. 66-75

        Try

            ' variables

            Dim MeterEasting As Double
            Dim MeterNorthing As Double
            Dim MeterElevation As Double

            ' projection constants

            Dim LonCenter As Double = Functions.DegToRad(Convert.ToDouble(Projection.centerLon))
            Dim LatCenter As Double = Functions.DegToRad(Convert.ToDouble(Projection.centerLat))
            Dim AzimuthCenter As Double = Functions.DegToRad(Convert.ToDouble(Projection.centerLineAzimuth))
            Dim BearingCenter As Double = Functions.DegToRad(Convert.ToDouble(Projection.centerLineBearing))
            Dim EccSquared As Double = Math.Pow(Datum.eccentricity, 2)
            ' On a sphere (eccentricity 0) B is 1, and A then reduces to rMajor times scaleY.
            Dim B As Double = Math.Pow(1 + EccSquared * Math.Pow(Math.Cos(LatCenter), 4) / (1 - EccSquared), 0.5)
            Dim A As Double = Datum.rMajor * B * Convert.ToDouble(Projection.scaleY) * Math.Pow(1 - EccSquared, 0.5) / (1 - EccSquared * Math.Pow(Math.Sin(LatCenter), 2))
            Dim T0 As Double = Math.Tan(Math.PI / 4 - LatCenter / 2) / Math.Pow((1 - Datum.eccentricity * Math.Sin(LatCenter)) / (1 + Datum.eccentricity * Math.Sin(LatCenter)), Datum.eccentricity / 2)
            ' With eccentricity 0, D is 1/cos(LatCenter), so D is at least 1; on an ellipsoid it
            ' can fall just under 1 near the equator.
            Dim D As Double = B * Math.Pow(1 - EccSquared, 0.5) / (Math.Cos(LatCenter) * Math.Pow(1 - EccSquared * Math.Pow(Math.Sin(LatCenter), 2), 0.5))
            ' Clamping to 1 when D is below 1 makes the square roots of DSquared - 1 here and in
            ' Uc come out as 0 instead of NaN.
            Dim DSquared As Double = IIf(D < 1, 1, Math.Pow(D, 2))
            ' Math.Sign picks the root by the hemisphere of the center; at a center latitude of 0
            ' the sign is 0, so F equals D.
            Dim F As Double = D + Math.Pow(DSquared - 1, 0.5) * Math.Sign(LatCenter)
            Dim E0 As Double = F * Math.Pow(T0, B)
            Dim G As Double = (F - 1 / F) / 2
            ' If sin(azimuth)/D exceeds 1 in magnitude, Asin gives NaN, which is later caught and
            ' turned into Nothing; for example, with LatCenter 0 and eccentricity 0, D is 1 and
            ' Gamma0 equals the azimuth.
            Dim Gamma0 As Double = Math.Asin(Math.Sin(AzimuthCenter) / D)
            ' Math.Min caps the Asin argument at 1 so values just above 1 from rounding do not
            ' produce NaN.
            Dim Lambda0 As Double = LonCenter - Math.Asin(Math.Min(1, G * Math.Tan(Gamma0))) / B

            Dim Uc As Double
            ' This test uses the raw projection value in degrees, so only an azimuth of exactly 90
            ' takes the longitude-span form; the atan form would divide by cos(90°), which is
            ' nearly zero.
            If Projection.centerLineAzimuth = 90 Then
                Uc = A * (LonCenter - Lambda0)
            Else
                Uc = A / B * Math.Atan(Math.Pow(DSquared - 1, 0.5) / Math.Cos(AzimuthCenter)) * Math.Sign(LatCenter)
            End If

            ' Same expression as T0, here evaluated at the input latitude.
            Dim SmallT As Double = Math.Tan(Math.PI / 4 - GeoPoint.Latitude / 2) / Math.Pow((1 - Datum.eccentricity * Math.Sin(GeoPoint.Latitude)) / (1 + Datum.eccentricity * Math.Sin(GeoPoint.Latitude)), Datum.eccentricity / 2)
            Dim Q As Double = E0 / Math.Pow(SmallT, B)
            ' S and BigT are the hyperbolic sine and cosine of ln Q; for example, Q = 1 gives S =
            ' 0 and BigT = 1.
            Dim S As Double = (Q - 1 / Q) / 2
            Dim BigT As Double = (Q + 1 / Q) / 2
            Dim BigV As Double = Math.Sin(B * (GeoPoint.Longitude - Lambda0))
            Dim BigU As Double = (S * Math.Sin(Gamma0) - BigV * Math.Cos(Gamma0)) / BigT
            ' The coordinate across the center line; BigU = 0 gives SmallV = 0.
            Dim SmallV As Double = A * Math.Log((1 - BigU) / (1 + BigU)) / (2 * B)

            Dim SmallU As Double
            If Projection.centerLineAzimuth = 90 Then
                ' A point exactly on the center longitude is given u = 0 directly instead of being
                ' evaluated through the atan formula.
                If GeoPoint.Longitude = LonCenter Then
                    SmallU = 0
                Else
                    If Hotine Then
                        ' Hotine mode subtracts |Uc|, signed by hemisphere and by which side of
                        ' the center longitude the point lies on.
                        SmallU = A * Math.Atan((S * Math.Cos(Gamma0) + BigV * Math.Sin(Gamma0)) / Math.Cos(B * (GeoPoint.Longitude - Lambda0))) / B - Math.Abs(Uc) * Math.Sign(LatCenter) * Math.Sign(LonCenter - GeoPoint.Longitude)
                    Else
                        SmallU = A * Math.Atan((S * Math.Cos(Gamma0) + BigV * Math.Sin(Gamma0)) / Math.Cos(B * (GeoPoint.Longitude - Lambda0))) / B
                    End If
                End If
            Else
                If Hotine Then
                    ' Hotine mode subtracts |Uc| with the hemisphere's sign; without Hotine, u is
                    ' left unshifted.
                    SmallU = A * Math.Atan((S * Math.Cos(Gamma0) + BigV * Math.Sin(Gamma0)) / Math.Cos(B * (GeoPoint.Longitude - Lambda0))) / B - Math.Abs(Uc) * Math.Sign(LatCenter)
                Else
                    SmallU = A * Math.Atan((S * Math.Cos(Gamma0) + BigV * Math.Sin(Gamma0)) / Math.Cos(B * (GeoPoint.Longitude - Lambda0))) / B
                End If
            End If

            ' Rotates (v, u) by the center-line bearing; with a bearing of 0, easting is v and
            ' northing is u.
            MeterEasting = (SmallV * Math.Cos(BearingCenter)) + (SmallU * Math.Sin(BearingCenter))
            MeterNorthing = (SmallU * Math.Cos(BearingCenter)) - (SmallV * Math.Sin(BearingCenter))
            MeterElevation = GeoPoint.Height

            MeterEasting = MeterEasting + Convert.ToDouble(Projection.falseEasting)
            MeterNorthing = MeterNorthing + Convert.ToDouble(Projection.falseNorthing)

            ' Any NaN in the three outputs makes the caller receive Nothing rather than a point.
            If Double.IsNaN(MeterEasting) Or Double.IsNaN(MeterNorthing) Or Double.IsNaN(MeterElevation) Then
                Return Nothing
            Else
                Return New FunctionsCoord.CartMeters(MeterEasting, MeterNorthing, MeterElevation)
            End If

        Catch ex As Exception
            Return Nothing
        End Try

    End Function
    Public Function ObliqueMercatorInv(ByVal CartPoint As FunctionsCoord.CartMeters, ByVal Datum As XsdDatums.datumType, ByVal Projection As XsdMap.projType, ByVal Hotine As Boolean) As FunctionsCoord.GeoCoordRad

        ' Converts Cartesian (easting, northing) to geodetic (lat, long) coordinates

        ' Implements the standard from "Map Projections - A Working Manual"
        ' by John P. Snyder, pg. 66-75

        Try

            ' variables

            Dim GeodeticLatitude As Double
            Dim GeodeticLongitude As Double
            Dim GeodeticElevation As Double

            ' projection constants

            Dim LonCenter As Double = Functions.DegToRad(Convert.ToDouble(Projection.centerLon))
            Dim LatCenter As Double = Functions.DegToRad(Convert.ToDouble(Projection.centerLat))
            Dim AzimuthCenter As Double = Functions.DegToRad(Convert.ToDouble(Projection.centerLineAzimuth))
            Dim BearingCenter As Double = Functions.DegToRad(Convert.ToDouble(Projection.centerLineBearing))
            ' The false origin is removed before the rotation, which undoes the last step of the
            ' forward function.
            Dim DeltaEasting As Double = CartPoint.X - Convert.ToDouble(Projection.falseEasting)
            Dim DeltaNorthing As Double = CartPoint.Y - Convert.ToDouble(Projection.falseNorthing)

            Dim EccSquared As Double = Math.Pow(Datum.eccentricity, 2)
            Dim B As Double = Math.Pow(1 + EccSquared * Math.Pow(Math.Cos(LatCenter), 4) / (1 - EccSquared), 0.5)
            Dim A As Double = Datum.rMajor * B * Convert.ToDouble(Projection.scaleY) * Math.Pow(1 - EccSquared, 0.5) / (1 - EccSquared * Math.Pow(Math.Sin(LatCenter), 2))
            Dim T0 As Double = Math.Tan(Math.PI / 4 - LatCenter / 2) / Math.Pow((1 - Datum.eccentricity * Math.Sin(LatCenter)) / (1 + Datum.eccentricity * Math.Sin(LatCenter)), Datum.eccentricity / 2)
            Dim D As Double = B * Math.Pow(1 - EccSquared, 0.5) / (Math.Cos(LatCenter) * Math.Pow(1 - EccSquared * Math.Pow(Math.Sin(LatCenter), 2), 0.5))
            Dim DSquared As Double = IIf(D < 1, 1, Math.Pow(D, 2))
            Dim F As Double = D + Math.Pow(DSquared - 1, 0.5) * Math.Sign(LatCenter)
            Dim E0 As Double = F * Math.Pow(T0, B)
            Dim G As Double = (F - 1 / F) / 2
            Dim Gamma0 As Double = Math.Asin(Math.Sin(AzimuthCenter) / D)
            Dim Lambda0 As Double = LonCenter - Math.Asin(Math.Min(1, G * Math.Tan(Gamma0))) / B

            Dim Uc As Double
            If Projection.centerLineAzimuth = 90 Then
                Uc = A * (LonCenter - Lambda0)
            Else
                Uc = A / B * Math.Atan(Math.Pow(DSquared - 1, 0.5) / Math.Cos(AzimuthCenter)) * Math.Sign(LatCenter)
            End If

            ' Inverse of the forward rotation; substituting the forward easting and northing gives
            ' back v and u exactly.
            Dim SmallV As Double = DeltaEasting * Math.Cos(BearingCenter) - DeltaNorthing * Math.Sin(BearingCenter)

            Dim SmallU As Double
            ' Hotine mode adds |Uc| back with the hemisphere's sign, undoing the shift applied in
            ' the forward function.
            If Hotine Then
                SmallU = DeltaNorthing * Math.Cos(BearingCenter) + DeltaEasting * Math.Sin(BearingCenter) + Math.Abs(Uc) * Math.Sign(LatCenter)
            Else
                SmallU = DeltaNorthing * Math.Cos(BearingCenter) + DeltaEasting * Math.Sin(BearingCenter)
            End If

            ' Inverts the SmallV formula; v = 0 gives Q = 1, S = 0 and BigT = 1.
            Dim Q As Double = Math.E ^ (-(B * SmallV / A))
            Dim S As Double = (Q - 1 / Q) / 2
            Dim BigT As Double = (Q + 1 / Q) / 2
            Dim BigV As Double = Math.Sin(B * SmallU / A)
            Dim BigU As Double = (BigV * Math.Cos(Gamma0) + S * Math.Sin(Gamma0)) / BigT
            ' Recovers the isometric term from E0 and BigU, which reverses the Q = E0 / SmallT^B
            ' step of the forward function.
            Dim SmallT As Double = Math.Pow(E0 / Math.Pow((1 + BigU) / (1 - BigU), 0.5), 1 / B)
            ' Chi is the conformal latitude, which the series below converts to geodetic latitude.
            Dim Chi As Double = Math.PI / 2 - 2 * Math.Atan(SmallT)

            ' Series in powers of the squared eccentricity; with eccentricity 0 every term
            ' vanishes and the latitude equals Chi.
            GeodeticLatitude = Chi + _
                Math.Sin(2 * Chi) * (EccSquared / 2 + 5 * EccSquared ^ 2 / 24 + EccSquared ^ 3 / 12 + 13 * EccSquared ^ 4 / 360) + _
                Math.Sin(4 * Chi) * (7 * EccSquared ^ 2 / 48 + 29 * EccSquared ^ 3 / 240 + 811 * EccSquared ^ 4 / 11520) + _
                Math.Sin(6 * Chi) * (7 * EccSquared ^ 3 / 120 + 81 * EccSquared ^ 4 / 1120) + _
                Math.Sin(8 * Chi) * (4279 * EccSquared ^ 4 / 161280)

            Dim LonOffset As Double = Math.Atan((S * Math.Cos(Gamma0) - BigV * Math.Sin(Gamma0)) / Math.Cos(B * SmallU / A))
            ' Atan only returns values between -π/2 and π/2, so a negative cosine moves the result
            ' into the other half-plane; for example, 0.3 becomes 0.3 - π ≈ -2.84, and an offset
            ' of 0 stays 0 because its sign is 0.
            If Math.Cos(B * SmallU / A) < 0 Then LonOffset = LonOffset - Math.PI * Math.Sign(LonOffset)

            GeodeticLongitude = Lambda0 - LonOffset / B

            GeodeticElevation = CartPoint.Z

            If Double.IsNaN(GeodeticLatitude) Or Double.IsNaN(GeodeticLongitude) Or Double.IsNaN(GeodeticElevation) Then
                Return Nothing
            Else
                ' Longitudes outside ±π are not wrapped; they are rejected, as are latitudes
                ' beyond the poles.
                If Math.Abs(GeodeticLatitude) > Math.PI / 2 Or Math.Abs(GeodeticLongitude) > Math.PI Then
                    Return Nothing
                Else
                    Return New FunctionsCoord.GeoCoordRad(GeodeticLongitude, GeodeticLatitude, GeodeticElevation)
                End If
            End If

        Catch ex As Exception
            ' Exceptions in the inverse are also swallowed and reported as Nothing.
            Return Nothing
        End Try

    End Function

End Module
