' Stitches a list of georeferenced tiles into one map. Each tile's northwest corner, in projected
' meters, is turned into a pixel offset using its rotation and scale, then shifted and flipped so
' the origin is the top-left corner. Tile edges that nearly line up are snapped onto shared pixel
' lines. When requested, the tile bitmaps are pasted into one 32-bit image that is saved and
' reported through ProgressChanged, and the module-level mStop flag can abort this. Four corner
' tiles then supply calibration points, from which the map's coefficients and coverage are
' computed.
Imports System.IO
Imports Cartography
Imports Cartography.Functions
Imports Cartography.XsdMap

Partial Module FunctionsMapLoad

    ''' <summary>
    ''' Receives a percentage and a status text; the percentage computed below runs from 0 up to,
    ''' but never reaching, 100.
    ''' </summary>
    Public Delegate Sub ProgressChangedEventHandler(ByVal value As Integer, ByVal message As String)

    ''' <summary>
    ''' Raised once for each tile pasted, and only when an image is being created.
    ''' </summary>
    Public Event ProgressChanged As ProgressChangedEventHandler

    ''' <summary>
    ''' Needs at least one tile, because the corner lookup indexes the list at position 0 even when
    ''' no tile matches. Every adjusted tile is written back into lTiles, so the caller's list ends
    ''' up with the final pixel positions. Returns Nothing when stopped; lMapImage is Nothing when
    ''' lCreateImage is False.
    ''' </summary>
    Private Function GetImageFromTiles(ByVal lTiles As ArrayList, ByVal lProjectionPreset As XsdMap.projectionPresetType, ByVal lDatum As XsdDatums.datumType, ByVal lMapFilename As String, ByVal lCreateImage As Boolean, Optional ByVal lQuality As Integer = 100) As MapAndImage
        Dim lMap As New Cartography.XsdMap.map()
        Dim lTile As Tile
        Dim lImg As ImgFreeimage.ImgFreeimage = Nothing
        Dim lReferencePoint As Cartography.XsdMap.grefpntType
        Dim lNWTile As Tile
        Dim lNETile As Tile
        Dim lSETile As Tile
        Dim lSWTile As Tile

        ' Only the name part is stored; the full path is still used when saving.
        lMap.filename = New FileInfo(lMapFilename).Name
        lMap.gridGeo = Cartography.FunctionsMap.SetGridGeoDefault
        lMap.gridMet = Cartography.FunctionsMap.SetGridMetDefault
        lMap.datum = Cartography.FunctionsMap.CopyDatum(lDatum)
        lMap.projectionPreset = lProjectionPreset

        ' The smallest X and largest Y among the northwest corners give the west and north
        ' extremes, since projected Y grows northward.
        Dim lMetXmin As Double = Double.MaxValue
        Dim lMetYMax As Double = Double.MinValue

        'Bepaal totale spreiding
        For lIdx As Integer = 0 To lTiles.Count - 1
            lTile = lTiles(lIdx)
            If lTile.lCartMetersNW.X < lMetXmin Then lMetXmin = lTile.lCartMetersNW.X
            If lTile.lCartMetersNW.Y > lMetYMax Then lMetYMax = lTile.lCartMetersNW.Y
        Next

        'Transponeer tiles nulpunt en eenheid
        'Transponeer tegels naar referentie nulpunt
        For lIdx As Integer = 0 To lTiles.Count - 1
            lTile = lTiles.Item(lIdx)
            ' Rotates the meter offset from that origin by the tile's rotation and divides by its
            ' scale. With rotation 0 and scale 1, a corner 512 m east and 256 m south gives PixX
            ' 512 and PixY -256. CInt rounds halves to even.
            lTile.lPixX = CInt(((lTile.lCartMetersNW.X - lMetXmin) * Math.Cos(lTile.lRotation)) / lTile.lScaleX + ((lTile.lCartMetersNW.Y - lMetYMax) * Math.Sin(lTile.lRotation)) / lTile.lScaleY)
            lTile.lPixY = CInt(((lTile.lCartMetersNW.X - lMetXmin) * -Math.Sin(lTile.lRotation)) / lTile.lScaleX + ((lTile.lCartMetersNW.Y - lMetYMax) * Math.Cos(lTile.lRotation)) / lTile.lScaleY)
            lTiles(lIdx) = lTile
        Next

        'Transponeer pixels naar nulpunt
        Dim lXmin As Integer = Integer.MaxValue
        Dim lYMin As Integer = Integer.MaxValue
        For lIdx As Integer = 0 To lTiles.Count - 1
            lTile = CType(lTiles(lIdx), Tile)
            If lTile.lPixX < lXmin Then lXmin = lTile.lPixX
            If lTile.lPixY < lYMin Then lYMin = lTile.lPixY
        Next
        For lIdx As Integer = 0 To lTiles.Count - 1
            lTile = CType(lTiles(lIdx), Tile)
            lTile.lPixX -= lXmin
            lTile.lPixY -= lYMin
            lTiles(lIdx) = lTile
        Next

        ' Flips Y so northern tiles get small row numbers, because image rows grow downward: yMax
        ' 256 turns 256/0 into 0/256.
        Dim lYMax As Integer = 0
        For lIdx As Integer = 0 To lTiles.Count - 1
            lTile = CType(lTiles(lIdx), Tile)
            If lTile.lPixY > lYMax Then lYMax = lTile.lPixY
        Next
        For lIdx As Integer = 0 To lTiles.Count - 1
            lTile = CType(lTiles(lIdx), Tile)
            lTile.lPixY = lYMax - lTile.lPixY
            lTiles(lIdx) = lTile
        Next

        ' The size is the farthest right and bottom tile edge.
        lMap.size.width = 0
        lMap.size.height = 0
        For lIdx As Integer = 0 To lTiles.Count - 1
            lTile = CType(lTiles(lIdx), Tile)
            If lTile.lPixX + lTile.lPixWidth > lMap.size.width Then lMap.size.width = lTile.lPixX + lTile.lPixWidth
            If lTile.lPixY + lTile.lPixHeight > lMap.size.height Then lMap.size.height = lTile.lPixY + lTile.lPixHeight
        Next

        'Vang afrondingsfouten op
        Dim lDifX As Integer = CInt(lMap.size.width * 0.5 / 100)
        Dim lDifY As Integer = CInt(lMap.size.height * 0.5 / 100)
        If lDifX < 20 Then lDifX = 20
        If lDifY < 20 Then lDifY = 20
        'list of x range
        Dim compX As New TilesComparerX
        ' Each tile's X snaps to the first collected edge within lDifX, so a tile at 511 lands on
        ' a neighbour's right edge at 512, closing rounding gaps. Only 0 and the right edges of
        ' tiles already handled are candidates, so the sort order decides which edges exist when a
        ' tile is checked.
        lTiles.Sort(compX)
        Dim straightArrayX As New ArrayList
        straightArrayX.Add(0)
        For lIdx As Integer = 0 To lTiles.Count - 1
            lTile = CType(lTiles(lIdx), Tile)
            For lIdxX As Integer = 0 To straightArrayX.Count - 1
                Dim valX As Integer = CInt(straightArrayX(lIdxX))
                If (lTile.lPixX >= (valX - lDifX)) And (lTile.lPixX <= (valX + lDifX)) Then
                    lTile.lPixX = valX
                    Exit For
                End If
            Next
            lTiles(lIdx) = lTile
            ' The right edge is recorded after snapping, so later tiles align with the adjusted
            ' position.
            If Not straightArrayX.Contains(lTile.lPixX + lTile.lPixWidth) Then straightArrayX.Add(lTile.lPixX + lTile.lPixWidth)
        Next

        'list of Y range
        Dim compY As New TilesComparerY
        ' Same snapping for rows, using bottom edges and lDifY.
        lTiles.Sort(compY)
        Dim straightArrayY As New ArrayList
        straightArrayY.Add(0)
        For lIdx As Integer = 0 To lTiles.Count - 1
            lTile = CType(lTiles(lIdx), Tile)
            For lIdxY As Integer = 0 To straightArrayY.Count - 1
                Dim valY As Integer = CInt(straightArrayY(lIdxY))
                If lTile.lPixY >= (valY - lDifY) And lTile.lPixY <= (valY + lDifY) Then
                    lTile.lPixY = valY
                    Exit For
                End If
            Next
            lTiles(lIdx) = lTile
            If Not straightArrayY.Contains(lTile.lPixY + lTile.lPixHeight) Then straightArrayY.Add(lTile.lPixY + lTile.lPixHeight)
        Next

        ' Recomputed because snapping may have moved tile edges.
        lMap.size.width = 0
        lMap.size.height = 0
        For lIdx As Integer = 0 To lTiles.Count - 1
            lTile = CType(lTiles(lIdx), Tile)
            If lTile.lPixX + lTile.lPixWidth > lMap.size.width Then lMap.size.width = lTile.lPixX + lTile.lPixWidth
            If lTile.lPixY + lTile.lPixHeight > lMap.size.height Then lMap.size.height = lTile.lPixY + lTile.lPixHeight
        Next

        If lCreateImage = True Then
            Try
                ' A failure here, typically from a very large size, is rethrown with the
                ' ImageTooBig text; each error path also resets the wait cursor first.
                lImg = New ImgFreeimage.ImgFreeimage(lMap.size.width, lMap.size.height, 32)
            Catch ex As Exception
                If Not IsNothing(lImg) Then lImg.Dispose()
                Cursor.Current = Cursors.Default
                Throw New Exception(My.Resources.Messages.ImageTooBig & " - " & ex.Message)
            End Try
            For lIdx As Integer = 0 To lTiles.Count - 1
                ' Checked before each tile; the partly built image is disposed and no map is
                ' returned.
                If mStop = True Then
                    lImg.Dispose()
                    Cursor.Current = Cursors.Default
                    Return Nothing
                End If
                lTile = CType(lTiles(lIdx), Tile)
                lImg.SetBitmap(lTile.lImage, New Rectangle(0, 0, lTile.lPixWidth, lTile.lPixHeight), New Point(lTile.lPixX, lTile.lPixY), 256)
                GC.Collect()

                ' With 4 tiles this reports 0, 25, 50 and 75.
                RaiseEvent ProgressChanged(CInt((lIdx * 100) / lTiles.Count), My.Resources.Messages.LoadingMap2)
            Next

            ' The stitched image is saved and handed back with the map.
            lImg.Save(lMapFilename, 0, lQuality)
        End If

        ' The top row is tiles whose Y lies within lDifY of 0; NW is the leftmost and NE the
        ' rightmost of them. The bottom row is tiles whose bottom edge lies within lDifY of the
        ' height; SW is the leftmost and SE the rightmost. Strict comparisons keep the first tile
        ' found on ties, and an index stays 0 if no tile qualifies.
        Dim lNWTileIdx As Integer = 0 'Rij 0, kolom 0
        Dim lNWTilePixX As Integer = Integer.MaxValue
        Dim lNETileIdx As Integer = 0 'Rij 0 kolom n
        Dim lNETilePixX As Integer = Integer.MinValue
        Dim lSETileIdx As Integer = 0 'Rij n kolom n
        Dim lSETilePixX As Integer = Integer.MinValue
        Dim lSWTileIdx As Integer = 0 'Rij n kolom 0
        Dim lSWTilePixX As Integer = Integer.MaxValue
        For lIdx As Integer = 0 To lTiles.Count - 1
            Dim lTile2 As Tile = CType(lTiles(lIdx), Tile)
            If lTile2.lPixX < lNWTilePixX And lTile2.lPixY < lDifY Then
                lNWTilePixX = lTile2.lPixX
                lNWTileIdx = lIdx
            End If
            If lTile2.lPixX > lNETilePixX And lTile2.lPixY < lDifY Then
                lNETilePixX = lTile2.lPixX
                lNETileIdx = lIdx
            End If
            If lTile2.lPixX > lSETilePixX And lTile2.lPixY + lTile2.lPixHeight > lMap.size.height - lDifY Then
                lSETilePixX = lTile2.lPixX
                lSETileIdx = lIdx
            End If
            If lTile2.lPixX < lSWTilePixX And lTile2.lPixY + lTile2.lPixHeight > lMap.size.height - lDifY Then
                lSWTilePixX = lTile2.lPixX
                lSWTileIdx = lIdx
            End If
        Next

        lNWTile = CType(lTiles(lNWTileIdx), Tile)
        lReferencePoint = New Cartography.XsdMap.grefpntType()
        ' The NW point pairs the tile's top-left pixel with its NW geographic corner; the other
        ' points use the matching right or bottom pixel edges.
        lReferencePoint.x = lNWTile.lPixX
        lReferencePoint.y = lNWTile.lPixY
        lReferencePoint.lon = CDec(RadToDeg(lNWTile.lGeoCoordRadNW.Longitude))
        lReferencePoint.lat = CDec(RadToDeg(lNWTile.lGeoCoordRadNW.Latitude))
        ' Points are added in the order NW, NE, SE, SW.
        lMap.gref.grefpntCollection.Add(lReferencePoint)

        lNETile = CType(lTiles(lNETileIdx), Tile)
        lReferencePoint = New Cartography.XsdMap.grefpntType()
        lReferencePoint.x = lNETile.lPixX + lNETile.lPixWidth
        lReferencePoint.y = lNETile.lPixY
        lReferencePoint.lon = CDec(RadToDeg(lNETile.lGeoCoordRadNE.Longitude))
        lReferencePoint.lat = CDec(RadToDeg(lNETile.lGeoCoordRadNE.Latitude))
        lMap.gref.grefpntCollection.Add(lReferencePoint)

        lSETile = CType(lTiles(lSETileIdx), Tile)
        lReferencePoint = New Cartography.XsdMap.grefpntType()
        lReferencePoint.x = lSETile.lPixX + lSETile.lPixWidth
        lReferencePoint.y = lSETile.lPixY + lSETile.lPixHeight
        lReferencePoint.lon = CDec(RadToDeg(lSETile.lGeoCoordRadSE.Longitude))
        lReferencePoint.lat = CDec(RadToDeg(lSETile.lGeoCoordRadSE.Latitude))
        lMap.gref.grefpntCollection.Add(lReferencePoint)

        lSWTile = CType(lTiles(lSWTileIdx), Tile)
        lReferencePoint = New Cartography.XsdMap.grefpntType()
        lReferencePoint.x = lSWTile.lPixX
        lReferencePoint.y = lSWTile.lPixY + lSWTile.lPixHeight
        lReferencePoint.lon = CDec(RadToDeg(lSWTile.lGeoCoordRadSW.Longitude))
        lReferencePoint.lat = CDec(RadToDeg(lSWTile.lGeoCoordRadSW.Latitude))
        lMap.gref.grefpntCollection.Add(lReferencePoint)

        Try
            ' Forward and inverse coefficients are fitted from the four points. Any error is
            ' rethrown as a plain Exception carrying only the message.
            Cartography.FunctionsMap.EvaluateCoeffFor(lMap)
            Cartography.FunctionsMap.EvaluateCoeffInv(lMap)
        Catch ex As Exception
            Cursor.Current = Cursors.Default
            Throw New Exception(ex.Message)
        End Try

        ' A False result means the map's bounds could not be computed, and the load fails.
        If Cartography.FunctionsMap.EvaluateCoverMap(lMap) = False Then
            Cursor.Current = Cursors.Default
            Throw New Exception(My.Resources.Messages.UnableComputeMapBounds)
        End If

        ' The image is not disposed here; it is handed to the caller with the map.
        Return New MapAndImage With {.lMap = lMap, .lMapImage = lImg}
    End Function

End Module
