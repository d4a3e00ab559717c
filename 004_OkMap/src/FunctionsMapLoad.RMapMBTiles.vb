' Reads an SQLite tile database in RMap or MBTiles form, picks one zoom level, and builds a
' georeferenced map description from it, plus, optionally, one mosaic image saved beside the
' database. For MBTiles only, a first query reads the tile format to choose the output extension.
' A second query groups tiles by zoom and keeps only the first group to size the mosaic, and a
' third streams that level's tiles into the mosaic at 256-pixel offsets. The tile bounds then give
' four corner control points in web Mercator, from which the map's transformation coefficients and
' coverage are computed. The module-level mStop flag is reset on entry and lets a caller abort the
' tile loop, while ProgressChanged reports the percent done.
Option Strict Off
Option Explicit On

Imports System.IO
Imports System.Data.SQLite
Imports WinForm
Imports Cartography
Imports System.Device

Partial Module FunctionsMapLoad

    ''' <summary>
    ''' Returns Nothing when the user refuses to overwrite an existing output image or when mStop is
    ''' raised during the tile loop; other failures are thrown as an Exception whose message starts
    ''' with a resource text. lBatchMode skips the overwrite prompt, and with lCreateImage False no
    ''' tile is read and no file is written.
    ''' </summary>
    Friend Function LoadMapTiledFromRMapMBTiles(ByVal lFilename As String, _
                                 Optional ByVal lCreateImage As Boolean = True, _
                                 Optional ByVal lBatchMode As Boolean = False) As MapAndImage


        Cursor.Current = Cursors.WaitCursor
        mStop = False


        Dim lFileInfo As System.IO.FileInfo = New System.IO.FileInfo(lFilename)
        Dim lExt As String = lFileInfo.Extension.ToLower
        ' The lower-cased extension chooses the table layout and column names for every later
        ' query, so any other extension is rejected before a connection is opened.
        If lExt <> App.cExtRmap And lExt <> App.cExtMBTiles Then
            Cursor.Current = Cursors.Default
            Throw New System.Exception(My.Resources.Messages.ErrDBSqliteExt)
        End If

        Dim lConn As SQLiteConnection
        Dim lCmd As SQLiteCommand
        Dim lReader As SQLiteDataReader


        Try
            lConn = New SQLiteConnection("Data Source=" + lFilename)
            lConn.Open()
        Catch ex As Exception
            Cursor.Current = Cursors.Default
            Throw New System.Exception(My.Resources.Messages.ErrDBSqliteOpen + " - " + ex.Message)
        End Try


        ' *************** load tiles description ***************
        lCmd = lConn.CreateCommand
        ' RMap files get no format lookup, so their mosaic is always written with a .jpg name; for
        ' MBTiles the metadata value replaces this default.
        Dim lWriteExt As String = "jpg"
        If lExt = App.cExtMBTiles Then
            ' format jpg or png
            lCmd.CommandText = "select value from metadata where name = 'format'"
            lReader = lCmd.ExecuteReader()
            Try
                ' If several 'format' rows exist the last one read wins; if none exists the
                ' default stays.
                While lReader.Read()
                    lWriteExt = lReader.GetString(0)
                End While
            Catch ex As Exception
                Try
                    lReader.Close()
                    lConn.Close()
                    lReader.Dispose()
                    lCmd.Dispose()
                    lConn.Dispose()
                Catch errCls As Exception
                    ' nop
                End Try
                Cursor.Current = Cursors.Default
                Throw New System.Exception(My.Resources.Messages.ErrDBSqliteTable + " - " + ex.Message)
            End Try
            lReader.Close()
            lReader.Dispose()

        End If
        ' The mosaic is written next to the database with the same base name, e.g.
        ' C:\maps\area.mbtiles with format png gives C:\maps\area.png.
        Dim lNameWriteImage As String = System.IO.Path.ChangeExtension(lFilename, lWriteExt)
        If Not lBatchMode And IO.File.Exists(lNameWriteImage) Then
            Cursor.Current = Cursors.Default
            ' Button2 (No) is the default, so pressing Enter keeps the existing file; any answer
            ' other than Yes closes the connection and returns Nothing to the caller.
            If MessageBox.Show(My.Resources.Messages.FileExists.Replace("{0}", lNameWriteImage), _
                               My.Resources.Messages.LoadMap, _
                               MessageBoxButtons.YesNo, _
                               MessageBoxIcon.Question, _
                               MessageBoxDefaultButton.Button2) <> Windows.Forms.DialogResult.Yes Then
                Try
                    lConn.Close()
                    lCmd.Dispose()
                    lConn.Dispose()
                Catch ex As Exception

                End Try
                Exit Function
            End If
            Cursor.Current = Cursors.WaitCursor
        End If

        ' Both queries give one row per zoom level with column and row ranges and a tile count;
        ' RMap is sorted ascending by z and MBTiles descending by zoom_level, so the first row is
        ' the lowest z for RMap and the highest zoom_level for MBTiles.
        If lExt = App.cExtRmap Then
            lCmd.CommandText = "select z, min(x), max(x), min(y), max(y), count(*) from tiles group by z order by z asc"
        Else
            lCmd.CommandText = "select zoom_level, min(tile_column), max(tile_column), min(tile_row), " + _
                               "max(tile_row), count(*) from tiles group by zoom_level order by zoom_level desc"
        End If
        Dim lLod As Integer = 0 ' levels of deep
        Dim lMinRow As Integer = 0
        Dim lMaxRow As Integer = 0
        Dim lMinLin As Integer = 0
        Dim lMaxLin As Integer = 0
        Dim lNumTile As Integer = 0
        Dim lWidth As Integer = 0
        Dim lHeight As Integer = 0
        Dim lFreeImage As ImgFreeimage.ImgFreeimage = Nothing

        lReader = lCmd.ExecuteReader()
        Try
            ' Only the first row is used (Exit While at the end), so exactly one level is loaded;
            ' on an empty table the loop never runs and lNumTile stays 0.
            While lReader.Read()
                lLod = lReader.GetInt32(0)
                lMinRow = lReader.GetInt32(1)
                lMaxRow = lReader.GetInt32(2)
                lMinLin = lReader.GetInt32(3)
                lMaxLin = lReader.GetInt32(4)
                lNumTile = lReader.GetInt32(5)
                If lExt = App.cExtMBTiles Then
                    ' MBTiles rows count from the bottom of the grid, so each is flipped to a
                    ' top-based index and min and max are swapped; e.g. at level 2 rows 0..1
                    ' become 3..2, then min 2, max 3. 2 ^ lLod is a Double, narrowed back to
                    ' Integer because Option Strict is Off.
                    lMinLin = 2 ^ lLod - 1 - lMinLin
                    lMaxLin = 2 ^ lLod - 1 - lMaxLin
                    Dim lTmp As Integer = lMinLin
                    lMinLin = lMaxLin
                    lMaxLin = lTmp
                End If
                ' Each tile is 256 pixels square, so columns 10..12 give a width of 3 * 256 = 768.
                lWidth = (lMaxRow - lMinRow + 1) * 256
                lHeight = (lMaxLin - lMinLin + 1) * 256
                Try
                    ' A failure to allocate the mosaic is swallowed here and detected afterwards
                    ' through lFreeImage still being Nothing.
                    lFreeImage = New ImgFreeimage.ImgFreeimage(lWidth, lHeight, 32)
                Catch ex As Exception
                    ' nop
                End Try
                Exit While
            End While
        Catch ex As Exception
            Try
                lReader.Close()
                lConn.Close()
                lReader.Dispose()
                lCmd.Dispose()
                lConn.Dispose()
            Catch errCls As Exception
                ' nop
            End Try
            Cursor.Current = Cursors.Default
            Throw New System.Exception(My.Resources.Messages.ErrDBSqliteTable + " - " + ex.Message)
        End Try
        lReader.Close()
        lReader.Dispose()

        ' An empty table is reported before the allocation check, so it gets its own message
        ' rather than the too-many-tiles one.
        If lNumTile = 0 Then
            Try
                lConn.Close()
                lCmd.Dispose()
                lConn.Dispose()
            Catch ex As Exception
                ' nop
            End Try
            Cursor.Current = Cursors.Default
            Throw New System.Exception(My.Resources.Messages.ErrDBSqliteNoTiles)
        End If

        If IsNothing(lFreeImage) Then
            Try
                lConn.Close()
                lCmd.Dispose()
                lConn.Dispose()
            Catch ex As Exception
                ' nop
            End Try
            Cursor.Current = Cursors.Default
            Throw New System.Exception(My.Resources.Messages.ErrDBSqliteTooMuchTiles)

        End If

        ' ################################################################
        If lCreateImage Then
            ' lLod still holds the raw stored level at this point, so the where clause selects
            ' exactly the level sized above.
            lCmd = lConn.CreateCommand

            If lExt = App.cExtRmap Then
                lCmd.CommandText = "select z, x, y, image from tiles where z = " + lLod.ToString
            Else
                lCmd.CommandText = "select zoom_level, tile_column, tile_row, tile_data " + _
                                   "from tiles where zoom_level = " + lLod.ToString
            End If
            lReader = lCmd.ExecuteReader()

            Try
                Dim lAct As Integer = 0
                While lReader.Read()
                    ' mStop is polled before each tile; when it is set, the connection and mosaic
                    ' are released and the function returns Nothing.
                    If mStop Then
                        Try
                            lReader.Close()
                            lConn.Close()
                            lReader.Dispose()
                            lCmd.Dispose()
                            lConn.Dispose()
                        Catch ex As Exception

                        End Try
                        lFreeImage.Dispose()
                        Cursor.Current = Cursors.Default
                        Exit Function
                    End If
                    lAct += 1
                    Dim lLod1 As Integer = lReader.GetInt32(0)
                    Dim lCurRow As Integer = lReader.GetInt32(1)
                    Dim lCurLin As Integer = lReader.GetInt32(2)
                    ' Column 3 holds the encoded tile as a blob, which is decoded through a Bitmap
                    ' built on a MemoryStream.
                    Dim lImg() As Byte = CType(lReader(3), Byte())
                    If lExt = App.cExtMBTiles Then
                        ' This is the same bottom-to-top flip as in the sizing query, so tile rows
                        ' line up with lMinLin.
                        lCurLin = 2 ^ lLod1 - 1 - lCurLin
                    End If
                    Dim lBmp As Bitmap = _
                        New Bitmap(New System.IO.MemoryStream(lImg))
                    ' Offsets are relative to the level's first column and row; e.g. with lMinRow
                    ' 10 and lMinLin 5, tile (12, 6) lands at pixel (512, 256).
                    Dim lX As Integer = (lCurRow - lMinRow) * 256
                    Dim lY As Integer = (lCurLin - lMinLin) * 256
                    ' Only the 256x256 area at the bitmap's origin is copied into the mosaic.
                    lFreeImage.SetBitmap(lBmp, New Rectangle(0, 0, 256, 256), _
                                         New Point(lX, lY), 256)
                    GC.Collect()
                    ' Progress is the share of rows read out of the grouped count, e.g. 5 of 20
                    ' tiles reports 25.
                    RaiseEvent ProgressChanged(CInt((lAct * 100) / lNumTile), My.Resources.Messages.LoadingMap)
                End While
            Catch ex As Exception
                Try
                    lReader.Close()
                    lConn.Close()
                    lReader.Dispose()
                    lCmd.Dispose()
                    lConn.Dispose()
                Catch errCls As Exception
                    ' nop
                End Try
                lFreeImage.Dispose()
                Cursor.Current = Cursors.Default
                Throw New System.Exception(My.Resources.Messages.ErrDBSqliteTable + " - " + ex.Message)
            End Try
            lReader.Close()
            lReader.Dispose()
            ' The mosaic is saved only after every tile of the level has been placed without
            ' error.
            lFreeImage.Save(lNameWriteImage, 0, 100)
        End If 'If lCreateImage Then
        ' ######################################################################################################

        ' Without an image (index only) the allocated one is released; otherwise it goes back with
        ' the map.
        If Not lCreateImage Then
            lFreeImage.Dispose()
            lFreeImage = Nothing
        End If
        Try
            lConn.Close()
            lCmd.Dispose()
            lConn.Dispose()
        Catch ex As Exception

        End Try


        ' The web Mercator preset (EPSG:3857, once named "Popular Visualisation CRS / Mercator").
        Dim lProjectionPreset As Cartography.XsdProjectionPresets.projectionPresetType = _
               Cartography.FunctionsXml.GetProjectionPresetByIdProjectionPreset(Cartography.App.gProjectionPresets, 3857)

        ' The datum is looked up through the preset's idDatum, so the map's datum and projection
        ' come from the same preset.
        Dim lDatum As XsdDatums.datumType = Cartography.FunctionsXml.GetDatumById(Cartography.App.gDatums, lProjectionPreset.idDatum)

        ' ******** Constructs map with tiles ************
        Dim lMap As New XsdMap.map
        ' The map keeps only the image's file name without its folder; the size is the full mosaic
        ' size even when no image was created.
        lMap.filename = New System.IO.FileInfo(lNameWriteImage).Name
        lMap.size.width = lWidth
        lMap.size.height = lHeight
        lMap.gridGeo = Cartography.FunctionsMap.SetGridGeoDefault()
        lMap.gridMet = Cartography.FunctionsMap.SetGridMetDefault()

        lMap.datum = Cartography.FunctionsMap.CopyDatum(lDatum)
        lMap.projectionPreset = Cartography.FunctionsMap.CopyProjectionPreset(lProjectionPreset)
        ' RMap levels are stored inverted, so z becomes the zoom that TileXYToGeoCoordRad receives
        ' via 17 - z; e.g. z 3 becomes zoom 14. MBTiles levels are used as read.
        If lExt = App.cExtRmap Then lLod = 17 - lLod
        ' After the swap lMaxLin holds the top tile row and lMinLin the bottom one; the corner
        ' calls below depend on that.
        Dim lSwap As Integer = lMinLin
        lMinLin = lMaxLin
        lMaxLin = lSwap

        ' Corners are taken at tile edges, with index + 1 for the far column and row; e.g. columns
        ' 10..12 and rows 5..6 give top-left (10,5), top-right (13,5), bottom-right (13,7),
        ' bottom-left (10,7).
        Dim lTopLeft As Cartography.FunctionsCoord.GeoCoordRad = Cartography.FunctionsMap.TileXYToGeoCoordRad(lMinRow, lMaxLin, lLod)
        Dim lTopRight As Cartography.FunctionsCoord.GeoCoordRad = Cartography.FunctionsMap.TileXYToGeoCoordRad(lMaxRow + 1, lMaxLin, lLod)
        Dim lBottomRight As Cartography.FunctionsCoord.GeoCoordRad = Cartography.FunctionsMap.TileXYToGeoCoordRad(lMaxRow + 1, lMinLin + 1, lLod)
        Dim lBottomLeft As Cartography.FunctionsCoord.GeoCoordRad = Cartography.FunctionsMap.TileXYToGeoCoordRad(lMinRow, lMinLin + 1, lLod)
        Dim lGeoRef As New XsdMap.grefpntType
        ' The four control points pair the mosaic's pixel corners (0,0), (width,0),
        ' (width,height), (0,height) with those tile corners converted from radians to degrees.
        lGeoRef.x = 0 : lGeoRef.y = 0
        lGeoRef.lon = Cartography.Functions.RadToDeg(lTopLeft.Longitude)
        lGeoRef.lat = Cartography.Functions.RadToDeg(lTopLeft.Latitude)
        lMap.gref.grefpntCollection.Add(lGeoRef)
        lGeoRef = New XsdMap.grefpntType
        lGeoRef.x = lWidth : lGeoRef.y = 0
        lGeoRef.lon = Cartography.Functions.RadToDeg(lTopRight.Longitude)
        lGeoRef.lat = Cartography.Functions.RadToDeg(lTopRight.Latitude)
        lMap.gref.grefpntCollection.Add(lGeoRef)
        lGeoRef = New XsdMap.grefpntType
        lGeoRef.x = lWidth : lGeoRef.y = lHeight
        lGeoRef.lon = Cartography.Functions.RadToDeg(lBottomRight.Longitude)
        lGeoRef.lat = Cartography.Functions.RadToDeg(lBottomRight.Latitude)
        lMap.gref.grefpntCollection.Add(lGeoRef)
        lGeoRef = New XsdMap.grefpntType
        lGeoRef.x = 0 : lGeoRef.y = lHeight
        lGeoRef.lon = Cartography.Functions.RadToDeg(lBottomLeft.Longitude)
        lGeoRef.lat = Cartography.Functions.RadToDeg(lBottomLeft.Latitude)
        lMap.gref.grefpntCollection.Add(lGeoRef)
        ' ********** Compute Coeff For all the projection used to ajust image et coordinates
        Try
            ' Forward and inverse coefficients are both computed from the four control points
            ' before the coverage is evaluated; any error is rethrown with its message.
            Cartography.FunctionsMap.EvaluateCoeffFor(lMap)
            Cartography.FunctionsMap.EvaluateCoeffInv(lMap)
        Catch ex As Exception
            Cursor.Current = Cursors.Default
            Throw New System.Exception(ex.Message)
        End Try
        ' A False result from the coverage evaluation becomes an exception, so this function never
        ' returns a map whose bounds could not be computed.
        If Not Cartography.FunctionsMap.EvaluateCoverMap(lMap) Then
            Cursor.Current = Cursors.Default
            Throw New System.Exception(My.Resources.Messages.UnableComputeMapBounds)
        End If

        Cursor.Current = Cursors.Default
        ' lMapImage is Nothing when lCreateImage was False.
        Return New MapAndImage With {.lMap = lMap, .lMapImage = lFreeImage}

    End Function

End Module
