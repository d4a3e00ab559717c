Option Strict Off
Option Explicit On

Imports System.IO
Imports System.Data.SQLite
Imports System.Xml
Imports Cartography
Imports WinForm
Imports Functions = Cartography.Functions

''' <summary>
''' The loaders of FunctionsMapLoad that its callers (the map window, the maps index and the maps
''' conversion) use and that the other pieces (FunctionsMapLoad.*.vb beside it) lack: OkMap, GeoTIFF,
''' ECW, CompeGPS TwoNav, OruxMaps and the formats read through GDAL. Each returns the map and,
''' unless said otherwise, its image; Nothing for the map when the user declines or stops.
''' </summary>
Partial Module FunctionsMapLoad

    ''' <summary>
    ''' The projection preset of a projection described as in map format 1.1 (name and
    ''' parameters), as ConvertMapFrom11 makes it: the projection is found by its 1.1 name and
    ''' takes the parameters that projection uses. Nothing for an unknown name.
    ''' </summary>
    Private Function CopyProjectionPreset11(ByVal lProj As XsdMap.projType) As XsdMap.projectionPresetType
        If IsNothing(lProj) OrElse String.IsNullOrEmpty(lProj.name) Then Return Nothing
        Dim lProjection As XsdProjections.projectionType = Cartography.FunctionsXml.GetProjectionByNameOkMap11(Cartography.App.gProjections, lProj.name)
        If IsNothing(lProjection) Then Return Nothing
        Dim lPreset As New XsdMap.projectionPresetType
        lPreset.pidProjectionPresetSpecified = False
        lPreset.name = Nothing
        lPreset.projection = New XsdMap.projectionType
        With lPreset.projection
            .idProjection = lProjection.idProjection
            .name = lProjection.name
            .idUnit = 9001
            .unit = "m"
            If lProjection.falseEasting Then .falseEasting = lProj.falseEasting
            If lProjection.falseNorthing Then .falseNorthing = lProj.falseNorthing
            If lProjection.centerLon Then .centerLon = lProj.centerLon
            If lProjection.centerLat Then .centerLat = lProj.centerLat
            If lProjection.scaleX Then .scaleX = lProj.scaleX
            If lProjection.scaleY Then .scaleY = lProj.scaleY
            If lProjection.centerLineAzimuth Then .centerLineAzimuth = lProj.centerLineAzimuth
            If lProjection.centerLineBearing Then .centerLineBearing = lProj.centerLineBearing
            If lProjection.firstStdLat Then .firstStdLat = lProj.firstStdLat
            If lProjection.secondStdLat Then .secondStdLat = lProj.secondStdLat
        End With
        Return lPreset
    End Function

    ''' <summary>
    ''' Asks before an image that a loader writes beside its source file replaces one already
    ''' there (not in batch mode). False when the user says no.
    ''' </summary>
    Private Function AskOverwrite(ByVal lImageFile As String, ByVal lBatchMode As Boolean) As Boolean
        If lBatchMode OrElse Not File.Exists(lImageFile) Then Return True
        Cursor.Current = Cursors.Default
        Dim lRes As DialogResult = MessageBox.Show(My.Resources.Messages.FileExists.Replace("{0}", lImageFile), My.Resources.Messages.LoadMap, MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2)
        Cursor.Current = Cursors.WaitCursor
        Return lRes = DialogResult.Yes
    End Function

#Region "OkMap"

    ''' <summary>
    ''' Loads an OkMap map (.okm; a 1.1 map is converted as the batch mode says) and, for a raster
    ''' map, its image from the map's folder. ECW images are not read here: the map window opens
    ''' them from their file. Web and vector maps have no image.
    ''' </summary>
    Friend Function LoadMapFromOkMap(ByVal lFilename As String, ByVal lBatchMode As BatchModeType) As MapAndImage
        Dim lMapAndImage As New MapAndImage
        Try
            lMapAndImage.lMap = FunctionsXml.LoadMap(lFilename, lBatchMode)
        Catch ex As Exception
            Throw New Exception(My.Resources.Messages.ErrorOpeningFile.Replace("{0}", lFilename) & " - " & ex.Message)
        End Try
        If Not String.IsNullOrEmpty(lMapAndImage.lMap.filename) Then
            Dim lImageFile As String = Path.Combine(New FileInfo(lFilename).DirectoryName, lMapAndImage.lMap.filename)
            If New FileInfo(lImageFile).Extension.ToLower <> App.cExtEcw Then
                Try
                    lMapAndImage.lMapImage = New ImgFreeimage.ImgFreeimage(lImageFile)
                Catch ex As Exception
                    Throw New Exception(My.Resources.Messages.CannotOpenImgFile.Replace("{0}", lImageFile) & " - " & ex.Message)
                End Try
            End If
        End If
        Return lMapAndImage
    End Function

#End Region

#Region "GeoTiff"

    ''' <summary>
    ''' Loads a GeoTIFF: the image, and the map that its GeoTIFF tags give (Cartography's
    ''' FunctionsGeotiff.GetMapFromGeoTiffTags).
    ''' </summary>
    Friend Function LoadMapFromGeoTiff(ByVal lFilename As String) As MapAndImage
        Cursor.Current = Cursors.WaitCursor
        Dim lImg As ImgFreeimage.ImgFreeimage = Nothing
        Try
            lImg = New ImgFreeimage.ImgFreeimage(lFilename)
            Dim lMap As XsdMap.map = FunctionsGeotiff.GetMapFromGeoTiffTags(lFilename, lImg.GetSize(), lImg.GetImageMetadata())
            Return New MapAndImage With {.lMap = lMap, .lMapImage = lImg}
        Catch ex As Exception
            If Not IsNothing(lImg) Then lImg.Dispose()
            Throw New Exception(My.Resources.Messages.CannotOpenImgFile.Replace("{0}", lFilename) & " - " & ex.Message)
        Finally
            Cursor.Current = Cursors.Default
        End Try
    End Function

#End Region

#Region "Ecw"

    ''' <summary>
    ''' Loads an ECW map from the file's own georeference (ECW datum and projection names, origin
    ''' and cell size). The image is not read here: the map window opens ECW files from their path.
    ''' </summary>
    Friend Function LoadMapFromEcw(ByVal lFilename As String) As MapAndImage
        Cursor.Current = Cursors.WaitCursor
        Dim lInfo As PictureBoxPlus.EcwInfo
        Using lPicture As New PictureBoxPlus
            Try
                lInfo = lPicture.GetEcwInfo(lFilename)
            Catch ex As Exception
                Cursor.Current = Cursors.Default
                Throw New Exception(My.Resources.Messages.CannotOpenEcwMap.Replace("{0}", lFilename) & " - " & ex.Message)
            End Try
        End Using

        Dim lDatum As XsdDatums.datumType = Cartography.FunctionsXml.GetDatumByNameECW(Cartography.App.gDatums, lInfo.Datum)
        If IsNothing(lDatum) Then
            Cursor.Current = Cursors.Default
            Throw New Exception(My.Resources.Messages.DatumNotSupp.Replace("{0}", lInfo.Datum))
        End If
        Dim lProjectionPreset As XsdMap.projectionPresetType
        If lInfo.GetCellUnits = PictureBoxPlus.GetCellUnitsEnum.Degrees Then
            lProjectionPreset = Cartography.FunctionsMap.SetProjectionPresetDefault()
        Else
            lProjectionPreset = Cartography.FunctionsMap.CopyProjectionPreset(Cartography.FunctionsXml.GetProjectionPresetByNameECW(Cartography.App.gProjectionPresets, lInfo.Projection))
            If IsNothing(lProjectionPreset) Then
                Cursor.Current = Cursors.Default
                Throw New Exception(My.Resources.Messages.ProjNotSupp.Replace("{0}", lInfo.Projection))
            End If
        End If

        Dim lMap As New XsdMap.map
        lMap.filename = New FileInfo(lFilename).Name
        lMap.size.width = lInfo.ImageWidth
        lMap.size.height = lInfo.ImageHeight
        lMap.gridGeo = Cartography.FunctionsMap.SetGridGeoDefault()
        lMap.gridMet = Cartography.FunctionsMap.SetGridMetDefault()
        lMap.datum = Cartography.FunctionsMap.CopyDatum(lDatum)
        lMap.projectionPreset = lProjectionPreset

        ' Four reference points, as for world files: the corners and two inner points. Cell
        ' coordinates in feet are turned into metres.
        Dim lScale As Double = If(lInfo.GetCellUnits = PictureBoxPlus.GetCellUnitsEnum.Feet, 0.3048, 1.0)
        For Each lPix As Point In {New Point(0, 0), New Point(lInfo.ImageWidth, lInfo.ImageHeight), New Point(lInfo.ImageWidth * 3 \ 4, lInfo.ImageHeight \ 4), New Point(lInfo.ImageWidth \ 4, lInfo.ImageHeight * 3 \ 4)}
            Dim lX As Double = lInfo.OriginX + lPix.X * lInfo.CellIncrementX
            Dim lY As Double = lInfo.OriginY + lPix.Y * lInfo.CellIncrementY
            Dim lGeo As FunctionsCoord.GeoCoordRad
            If lInfo.GetCellUnits = PictureBoxPlus.GetCellUnitsEnum.Degrees Then
                lGeo = New FunctionsCoord.GeoCoordRad(Functions.DegToRad(lX), Functions.DegToRad(lY))
            Else
                lGeo = New FunctionsCoord.CartMeters(lX * lScale, lY * lScale).ProjectionInverse(lDatum, lProjectionPreset.projection)
            End If
            If IsNothing(lGeo) Then
                Cursor.Current = Cursors.Default
                Throw New Exception(My.Resources.Messages.ErrCoordinate)
            End If
            lMap.gref.grefpntCollection.Add(New XsdMap.grefpntType With {.x = lPix.X, .y = lPix.Y, .lon = Functions.RadToDeg(lGeo.Longitude), .lat = Functions.RadToDeg(lGeo.Latitude)})
        Next

        FinishMap(lMap)
        Cursor.Current = Cursors.Default
        Return New MapAndImage With {.lMap = lMap}
    End Function

    ''' <summary>
    ''' Forward and inverse coefficients and bounds of a map whose reference points are set, as
    ''' the other loaders compute them.
    ''' </summary>
    Private Sub FinishMap(ByVal lMap As XsdMap.map)
        Try
            Cartography.FunctionsMap.EvaluateCoeffFor(lMap)
            Cartography.FunctionsMap.EvaluateCoeffInv(lMap)
        Catch ex As Exception
            Cursor.Current = Cursors.Default
            Throw New Exception(ex.Message)
        End Try
        If Not Cartography.FunctionsMap.EvaluateCoverMap(lMap) Then
            Cursor.Current = Cursors.Default
            Throw New Exception(My.Resources.Messages.UnableComputeMapBounds)
        End If
    End Sub

#End Region

#Region "CompeGPS TwoNav"

    ''' <summary>
    ''' Loads a CompeGPS TwoNav tiled map (.rmap): the tiles of its first (full size) level are
    ''' joined into one image written beside the file as PNG, calibrated by the CompeGPS
    ''' calibration the file holds. Without lCreateImage no image is written or returned.
    ''' </summary>
    Friend Function LoadMapTiledFromCompeGPSTwoNav(ByVal lFilename As String, Optional ByVal lCreateImage As Boolean = True, Optional ByVal lBatchMode As Boolean = False) As MapAndImage
        Cursor.Current = Cursors.WaitCursor
        mStop = False
        Dim lTwoNav As FunctionsCompeGpsTwoNav
        Try
            lTwoNav = New FunctionsCompeGpsTwoNav(lFilename)
        Catch ex As Exception
            Cursor.Current = Cursors.Default
            Throw New Exception(My.Resources.Messages.CannotOpenCompeGpsFile & " - " & ex.Message)
        End Try
        If lTwoNav.TwoNavZoomLevels.Count = 0 Then
            Cursor.Current = Cursors.Default
            Throw New Exception(My.Resources.Messages.NoImageInFile)
        End If

        Dim lProj As XsdMap.projectionPresetType = ImpostaProiezioniCompeGps(lTwoNav.TwoNavInfo)
        If IsNothing(lProj) OrElse Not Cartography.FunctionsMap.IsValidProjection(lProj.projection.idProjection) Then
            Cursor.Current = Cursors.Default
            Throw New Exception(My.Resources.Messages.ProjNotSupp.Replace("{0}", lTwoNav.TwoNavInfo.CompeGpsProjection))
        End If
        Dim lDatum As XsdDatums.datumType = Cartography.FunctionsXml.GetDatumByNameCompeGPS(Cartography.App.gDatums, lTwoNav.TwoNavInfo.CompeGpsDatum)
        If IsNothing(lDatum) Then
            Cursor.Current = Cursors.Default
            Throw New Exception(My.Resources.Messages.DatumNotSupp.Replace("{0}", lTwoNav.TwoNavInfo.CompeGpsDatum))
        End If

        Dim lImageFile As String = Path.ChangeExtension(lFilename, App.cExtPng)
        If lCreateImage AndAlso Not AskOverwrite(lImageFile, lBatchMode) Then Return Nothing

        Dim lImg As ImgFreeimage.ImgFreeimage = Nothing
        If lCreateImage Then
            lImg = New ImgFreeimage.ImgFreeimage(lTwoNav.TwoNavWidth, lTwoNav.TwoNavHeight, 32)
            Dim lLevel As FunctionsCompeGpsTwoNav.TwoNavZoomLevelType = lTwoNav.TwoNavZoomLevels(0)
            ' Tiles run left to right, top to bottom.
            For lIdx As Integer = 0 To lLevel.Tiles.Count - 1
                If mStop Then
                    lImg.Dispose()
                    Cursor.Current = Cursors.Default
                    Return Nothing
                End If
                ' An absent tile has no buffer and leaves its place blank.
                If IsNothing(lLevel.Tiles(lIdx).Buffer) Then Continue For
                Using lBmp As New Bitmap(New MemoryStream(lLevel.Tiles(lIdx).Buffer))
                    lImg.SetBitmap(lBmp, New Rectangle(0, 0, lBmp.Width, lBmp.Height), New Point((lIdx Mod lLevel.NumTilesWidth) * lTwoNav.TwoNavTileWidth, (lIdx \ lLevel.NumTilesWidth) * lTwoNav.TwoNavTileHeight), 256)
                End Using
                RaiseEvent ProgressChanged(CInt(lIdx * 100 / lLevel.Tiles.Count), My.Resources.Messages.LoadingMap1)
            Next
            lImg.Save(lImageFile)
        End If

        Dim lMap As New XsdMap.map
        lMap.filename = New FileInfo(lImageFile).Name
        lMap.size.width = lTwoNav.TwoNavWidth
        lMap.size.height = lTwoNav.TwoNavHeight
        lMap.gridGeo = Cartography.FunctionsMap.SetGridGeoDefault()
        lMap.gridMet = Cartography.FunctionsMap.SetGridMetDefault()
        lMap.datum = Cartography.FunctionsMap.CopyDatum(lDatum)
        lMap.projectionPreset = lProj
        AddCompeGpsCalibration(lMap, lTwoNav.TwoNavInfo, lDatum)
        FinishMap(lMap)
        Cursor.Current = Cursors.Default
        Return New MapAndImage With {.lMap = lMap, .lMapImage = lImg}
    End Function

#End Region

#Region "OruxMaps"

    ''' <summary>
    ''' Loads an OruxMaps map: its calibration file (name.otrk2.xml) and the tiles of its first
    ''' layer from the SQLite database beside it (OruxMapsImages.db, table tiles: x, y, z, image).
    ''' The tiles are joined into one image written beside the calibration (name.jpg), calibrated
    ''' by the layer's four corner points. Without lCreateImage no image is written or returned.
    ''' </summary>
    Friend Function LoadMapTiledFromOruxMap(ByVal lFilename As String, Optional ByVal lCreateImage As Boolean = True, Optional ByVal lBatchMode As Boolean = False) As MapAndImage
        Cursor.Current = Cursors.WaitCursor
        mStop = False
        Dim lLayer As XmlElement = Nothing
        Try
            Dim lDoc As New XmlDocument
            lDoc.Load(lFilename)
            For Each lElement As XmlElement In lDoc.GetElementsByTagName("MapCalibration")
                If lElement.GetElementsByTagName("MapChunks").Count > 0 AndAlso lElement.GetAttribute("layers") = "false" Then lLayer = lElement : Exit For
            Next
        Catch ex As Exception
            Cursor.Current = Cursors.Default
            Throw New Exception(My.Resources.Messages.ErrorOpeningFile.Replace("{0}", lFilename) & " - " & ex.Message)
        End Try
        If IsNothing(lLayer) Then
            Cursor.Current = Cursors.Default
            Throw New Exception(My.Resources.Messages.NoImageInFile)
        End If

        Dim lChunks As XmlElement = CType(lLayer.GetElementsByTagName("MapChunks")(0), XmlElement)
        Dim lDims As XmlElement = CType(lLayer.GetElementsByTagName("MapDimensions")(0), XmlElement)
        Dim lLevel As Integer = CInt(lLayer.GetAttribute("layerLevel"))
        Dim lWidth As Integer = CInt(lDims.GetAttribute("width"))
        Dim lHeight As Integer = CInt(lDims.GetAttribute("height"))
        Dim lTileWidth As Integer = CInt(lChunks.GetAttribute("img_width"))
        Dim lTileHeight As Integer = CInt(lChunks.GetAttribute("img_height"))

        Dim lDatum As XsdDatums.datumType = Cartography.FunctionsXml.GetDatumByName(Cartography.App.gDatums, lChunks.GetAttribute("datum"))
        If IsNothing(lDatum) Then lDatum = App.gStdDatum
        Dim lProjectionPreset As XsdMap.projectionPresetType = Cartography.FunctionsMap.CopyProjectionPreset(Cartography.FunctionsXml.GetProjectionPresetByNameOruxMap(Cartography.App.gProjectionPresets, lChunks.GetAttribute("projection")))
        If IsNothing(lProjectionPreset) Then lProjectionPreset = Cartography.FunctionsMap.SetProjectionPresetDefault()

        Dim lFileInfo As New FileInfo(lFilename)
        Dim lImageFile As String = Path.Combine(lFileInfo.DirectoryName, lChunks.GetAttribute("file_name") & App.cExtJpg)
        If lCreateImage AndAlso Not AskOverwrite(lImageFile, lBatchMode) Then Return Nothing

        Dim lImg As ImgFreeimage.ImgFreeimage = Nothing
        If lCreateImage Then
            lImg = New ImgFreeimage.ImgFreeimage(lWidth, lHeight, 24)
            Using lConn As New SQLiteConnection("Data Source=" & Path.Combine(lFileInfo.DirectoryName, "OruxMapsImages.db"))
                Try
                    lConn.Open()
                Catch ex As Exception
                    lImg.Dispose()
                    Cursor.Current = Cursors.Default
                    Throw New Exception(My.Resources.Messages.ErrDBSqliteOpen & " - " & ex.Message)
                End Try
                Using lCmd As SQLiteCommand = lConn.CreateCommand
                    lCmd.CommandText = "select x, y, image from tiles where z = @z"
                    lCmd.Parameters.AddWithValue("@z", lLevel)
                    Using lReader As SQLiteDataReader = lCmd.ExecuteReader()
                        While lReader.Read()
                            If mStop Then
                                lImg.Dispose()
                                Cursor.Current = Cursors.Default
                                Return Nothing
                            End If
                            Using lBmp As New Bitmap(New MemoryStream(CType(lReader(2), Byte())))
                                lImg.SetBitmap(lBmp, New Rectangle(0, 0, lBmp.Width, lBmp.Height), New Point(lReader.GetInt32(0) * lTileWidth, lReader.GetInt32(1) * lTileHeight), 256)
                            End Using
                        End While
                    End Using
                End Using
            End Using
            lImg.Save(lImageFile, 0, App.gPreferences.tiling.tilJpegQuality)
        End If

        Dim lMap As New XsdMap.map
        lMap.filename = New FileInfo(lImageFile).Name
        lMap.size.width = lWidth
        lMap.size.height = lHeight
        lMap.gridGeo = Cartography.FunctionsMap.SetGridGeoDefault()
        lMap.gridMet = Cartography.FunctionsMap.SetGridMetDefault()
        lMap.datum = Cartography.FunctionsMap.CopyDatum(lDatum)
        lMap.projectionPreset = lProjectionPreset
        ' Corner points: TL, TR, BR and BL of the layer.
        For Each lPoint As XmlElement In lLayer.GetElementsByTagName("CalibrationPoint")
            Dim lPnt As New XsdMap.grefpntType
            Select Case lPoint.GetAttribute("corner")
                Case "TL" : lPnt.x = 0 : lPnt.y = 0
                Case "TR" : lPnt.x = lWidth : lPnt.y = 0
                Case "BR" : lPnt.x = lWidth : lPnt.y = lHeight
                Case "BL" : lPnt.x = 0 : lPnt.y = lHeight
                Case Else : Continue For
            End Select
            lPnt.lon = Decimal.Parse(lPoint.GetAttribute("lon"), Globalization.CultureInfo.InvariantCulture)
            lPnt.lat = Decimal.Parse(lPoint.GetAttribute("lat"), Globalization.CultureInfo.InvariantCulture)
            lMap.gref.grefpntCollection.Add(lPnt)
        Next
        FinishMap(lMap)
        Cursor.Current = Cursors.Default
        Return New MapAndImage With {.lMap = lMap, .lMapImage = lImg}
    End Function

#End Region

#Region "Gdal"

    ''' <summary>
    ''' Loads a map in a format that GDAL reads: gdal_translate (GDAL's program, found as
    ''' GdalInit set up) writes it as a GeoTIFF beside the file (name.tif), with the load
    ''' parameters of that format, and the GeoTIFF is loaded.
    ''' </summary>
    Friend Function LoadMapViaGdal(ByVal lFilename As String, ByVal lBatchMode As Boolean, ByVal lGdalParams As String) As MapAndImage
        Cursor.Current = Cursors.WaitCursor
        Dim lFileTif As String = Path.ChangeExtension(lFilename, App.cExtTif)
        If Not AskOverwrite(lFileTif, lBatchMode) Then Return Nothing
        RunGdal("gdal_translate", "-of GTiff " & lGdalParams & " """ & lFilename & """ """ & lFileTif & """")
        Return LoadMapFromGeoTiff(lFileTif)
    End Function

    ''' <summary>
    ''' Runs one of GDAL's programs and waits for it; its error text is thrown when it fails.
    ''' </summary>
    Friend Sub RunGdal(ByVal lProgram As String, ByVal lArguments As String)
        Using lProcess As New Process()
            lProcess.StartInfo.FileName = lProgram
            lProcess.StartInfo.Arguments = lArguments
            lProcess.StartInfo.UseShellExecute = False
            lProcess.StartInfo.RedirectStandardOutput = True
            lProcess.StartInfo.RedirectStandardError = True
            lProcess.StartInfo.CreateNoWindow = True
            lProcess.Start()
            lProcess.StandardOutput.ReadToEnd()
            Dim lError As String = lProcess.StandardError.ReadToEnd()
            lProcess.WaitForExit()
            If lProcess.ExitCode <> 0 Then
                Cursor.Current = Cursors.Default
                Throw New Exception(lProgram & ": " & lError)
            End If
        End Using
    End Sub

#End Region

End Module
