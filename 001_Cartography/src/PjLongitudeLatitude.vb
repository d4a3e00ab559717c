' Maps geodetic coordinates in radians to a plate carrée style grid in meters and back. x is
' rMajor times the longitude offset from centerLon times cos(centerLat), and y is rMajor times
' latitude. The forward and inverse apply the same two scalings in reverse order, add or remove
' the false offsets and carry height unchanged. Both return Nothing on a polar centerLat, NaN,
' out-of-range values or an exception.
Option Explicit On


Imports Cartography.FunctionsCoord
Imports Cartography.XsdDatums
Imports Cartography.FunctionsDatumsEllip

Public Module PjLongitudeLatitude

    '*********************
    'LongLatToPjLongLat
    '********************


    Function LongitudeLatitudeFor(ByVal GeoPoint As GeoCoordRad, ByVal datum As datumType, ByVal Projection As XsdMap.projType) As FunctionsCoord.CartMeters

        Try

            Dim CartX As Double
            Dim CartY As Double
            Dim CartZ As Double

            ' A centerLat of plus or minus 90 would make the cos(lat0) factor vanish, collapsing x
            ' going forward and blowing it up in the inverse.
            If Math.Abs(Projection.centerLat) = 90 Then Return Nothing

            Dim lon0 As Double = Functions.DegToRad(Projection.centerLon)
            Dim lat0 As Double = Functions.DegToRad(Projection.centerLat)
            ' For example, rMajor 6378137 with a point 0.01 rad east of lon0 and lat0 = 0 gives x
            ' = 63781.37 before the false easting; no scaleY is applied in this projection.
            CartX = datum.rMajor * Functions.AdjustRad(GeoPoint.Longitude - lon0, Math.PI) * Math.Cos(lat0)
            CartY = datum.rMajor * Functions.AdjustRad(GeoPoint.Latitude, Math.PI / 2)
            CartZ = GeoPoint.Height
            '*********************************************************
            CartX += Projection.falseEasting
            CartY += Projection.falseNorthing
            '*********************************************************

            If Double.IsNaN(CartX) Or Double.IsNaN(CartY) Or Double.IsNaN(CartZ) Then Return Nothing

            Return New CartMeters(CartX, CartY, CartZ)

        Catch ex As Exception
            Return Nothing
        End Try

    End Function

    '------------------------------------------------------------------------------
    ' PjLongLat -> GeoCoord

    '**************************************
    'PjLongitudeLongToLongLat
    'This function uses tests for longitude & latitude as well
    '**************************************
    Function LongitudeLatitudeInv(ByVal CartPoint As CartMeters, ByVal Datum As datumType, ByVal Projection As XsdMap.projType) As GeoCoordRad
        Try

            Dim longitude As Double
            Dim latitude As Double
            Dim height As Double

            If Math.Abs(Projection.centerLat) = 90 Then Return Nothing
            Dim lon0 As Double = Functions.DegToRad(Projection.centerLon)
            Dim lat0 As Double = Functions.DegToRad(Projection.centerLat)
            Dim x As Double = CartPoint.X - Projection.falseEasting
            Dim y As Double = CartPoint.Y - Projection.falseNorthing

            ' Dividing by rMajor and cos(lat0) undoes the forward scaling, and lon0 is added back
            ' before Functions.AdjustRad is applied with bound pi.
            longitude = x / Datum.rMajor / Math.Cos(lat0)
            longitude = Functions.AdjustRad(longitude + lon0, Math.PI)

            latitude = y / Datum.rMajor
            latitude = Functions.AdjustRad(latitude, Math.PI / 2)

            height = CartPoint.Z

            If Double.IsNaN(latitude) Or Double.IsNaN(longitude) Or Double.IsNaN(height) Then Return Nothing
            ' Values still outside plus or minus pi/2 or plus or minus pi after adjustment are
            ' rejected.
            If Math.Abs(latitude) > Math.PI / 2 Or Math.Abs(longitude) > Math.PI Then Return Nothing

            Return New FunctionsCoord.GeoCoordRad(longitude, latitude, height)

        Catch ex As Exception
            Return Nothing
        End Try

    End Function

End Module 'PjLongitudeLatitude
