Option Strict Off
Option Explicit On

Imports System.IO
Imports System.Data.SQLite
Imports System.Text
Imports Cartography
Imports WinForm
Imports Functions = Cartography.Functions

''' <summary>
''' Writes maps: the map as OkMap (.okm) and in the other programs' formats, whole or cut in
''' tiles, and the files that go beside a saved map or exported vector data. The image comes from
''' the picture box the map is shown in. A stop request (mStop) ends a tiled save early; the save
''' functions return True when the map was written.
''' </summary>
Friend Module FunctionsMapSave

    ''' <summary>Set by the progress window's stop button; a tiled save checks it between tiles.</summary>
    Friend mStop As Boolean

    Friend Event ProgressChanged(ByVal value As Integer, ByVal message As String)

    ''' <summary>
    ''' Writes the coordinate system (datum and, for a projected system, the projection preset) as a
    ''' WKT .prj file. A WKT type other than the one written here ("wkt1") is made by GDAL's
    ''' gdalsrsinfo from that file, as the program's other GDAL calls do.
    ''' </summary>
    Friend Sub SaveWKT(ByVal coordSystem As FunctionsWkt.CoordSystemType, ByVal datum As XsdMap.datumType, ByVal projectionPreset As XsdMap.projectionPresetType, ByVal fileName As String, ByVal wktType As String)

        Dim lWkt As New FunctionsWkt
        lWkt.mCoordSystem = coordSystem
        lWkt.mDatum = datum
        lWkt.mProjectionPreset = projectionPreset
        lWkt.WriteFile(fileName)

        If String.IsNullOrEmpty(wktType) OrElse wktType = "wkt1" Then Exit Sub

        Using proc As New Process()
            ' GDAL's program as GdalInit set it up: the OSGeo4W one beside the program, else the system's.
            proc.StartInfo.FileName = "gdalsrsinfo"
            proc.StartInfo.Arguments = "-o " & wktType & " """ & fileName & """"
            proc.StartInfo.UseShellExecute = False
            proc.StartInfo.RedirectStandardOutput = True
            proc.StartInfo.RedirectStandardError = True
            proc.StartInfo.CreateNoWindow = True
            proc.Start()
            Dim lOutput As String = proc.StandardOutput.ReadToEnd()
            Dim lError As String = proc.StandardError.ReadToEnd()
            proc.WaitForExit()
            If proc.ExitCode <> 0 Then Throw New Exception(lError)
            File.WriteAllText(fileName, lOutput.Trim())
        End Using

    End Sub

#Region "Helpers"

    ''' <summary>One tile of a tiled save: its place in the grid and in the map image, its corners.</summary>
    Private Class TileToSave
        Friend Row As Integer
        Friend Col As Integer
        Friend Rect As Rectangle
        Friend NW As FunctionsCoord.GeoCoordRad
        Friend NE As FunctionsCoord.GeoCoordRad
        Friend SE As FunctionsCoord.GeoCoordRad
        Friend SW As FunctionsCoord.GeoCoordRad
    End Class

    ''' <summary>The map's own datum (the full datum of the datum list).</summary>
    Private Function MapDatum(ByVal lMap As XsdMap.map) As XsdDatums.datumType
        Return Cartography.FunctionsXml.GetDatumById(Cartography.App.gDatums, lMap.datum.idDatum)
    End Function

    ''' <summary>Longitude and latitude (on the map's datum, or WGS 84) of an image pixel.</summary>
    Private Function PixToGeo(ByVal lMap As XsdMap.map, ByVal lPix As Point, Optional ByVal lWgs84 As Boolean = False) As FunctionsCoord.GeoCoordRad
        Dim lDatum As XsdDatums.datumType = MapDatum(lMap)
        Dim lGeo As FunctionsCoord.GeoCoordRad = Functions.PixToDist(lPix, lMap).ProjectionInverse(lDatum, lMap.projectionPreset.projection)
        If IsNothing(lGeo) Then Throw New Exception(My.Resources.Messages.ErrCoordinate)
        If lWgs84 Then lGeo = Functions.ConvDatum(lGeo, lDatum, Cartography.FunctionsMap.SetDatumRifDefault())
        Return lGeo
    End Function

    ''' <summary>
    ''' The tiles of a map image cut in numW x numH tiles of tilW x tilH pixels once the image is
    ''' scaled to lScale percent; only the selected ones (all when lTilesSelected is Nothing), in
    ''' rows from the top. Corners are on WGS 84 when lWgs84, else on the map's datum.
    ''' </summary>
    Private Function GetTiles(ByVal lMap As XsdMap.map, ByVal lNumW As Integer, ByVal lNumH As Integer, ByVal lTilW As Integer, ByVal lTilH As Integer, ByVal lScale As Double, ByVal lTilesSelected As BitArray, ByVal lWgs84 As Boolean) As List(Of TileToSave)
        Dim lTiles As New List(Of TileToSave)
        Dim lW As Integer = CInt(lTilW * 100 / lScale)
        Dim lH As Integer = CInt(lTilH * 100 / lScale)
        For lRow As Integer = 0 To lNumH - 1
            For lCol As Integer = 0 To lNumW - 1
                If Not IsNothing(lTilesSelected) AndAlso lRow * lNumW + lCol < lTilesSelected.Count AndAlso Not lTilesSelected(lRow * lNumW + lCol) Then Continue For
                Dim lRect As New Rectangle(lCol * lW, lRow * lH, Math.Min(lW, lMap.size.width - lCol * lW), Math.Min(lH, lMap.size.height - lRow * lH))
                If lRect.Width <= 0 OrElse lRect.Height <= 0 Then Continue For
                lTiles.Add(New TileToSave With {.Row = lRow, .Col = lCol, .Rect = lRect,
                    .NW = PixToGeo(lMap, New Point(lRect.Left, lRect.Top), lWgs84), .NE = PixToGeo(lMap, New Point(lRect.Right, lRect.Top), lWgs84),
                    .SE = PixToGeo(lMap, New Point(lRect.Right, lRect.Bottom), lWgs84), .SW = PixToGeo(lMap, New Point(lRect.Left, lRect.Bottom), lWgs84)})
            Next
        Next
        Return lTiles
    End Function

    ''' <summary>The number of tiles of tilW x tilH pixels that a map image scaled to lScale percent needs.</summary>
    Private Function NumTiles(ByVal lPixels As Integer, ByVal lTil As Integer, ByVal lScale As Double) As Integer
        Return CInt(Math.Ceiling(lPixels * lScale / 100 / lTil))
    End Function

    ''' <summary>The image of a tile, scaled to lScale percent with the resize filter named.</summary>
    Private Function GetTileImage(ByVal lPicImage As PictureBoxPlus, ByVal lRect As Rectangle, ByVal lScale As Double, ByVal lResizeFilter As String) As ImgFreeimage.ImgFreeimage
        Dim lImg As ImgFreeimage.ImgFreeimage = lPicImage.GetFreeImage(lRect.X, lRect.Y, lRect.Width, lRect.Height)
        Dim lFilter As ImgFreeimage.FunctionsFreeimage.ImageFilter = ImgFreeimage.FunctionsFreeimage.ImageFilter.Bilinear
        [Enum].TryParse(lResizeFilter, True, lFilter)
        lImg.Rescale(lScale, lFilter)
        Return lImg
    End Function

    ''' <summary>The bytes of an image encoded in a format (extension without the dot).</summary>
    Private Function GetImageBytes(ByVal lImg As ImgFreeimage.ImgFreeimage, ByVal lFormat As String, ByVal lJpegQuality As Integer) As Byte()
        Dim lFile As String = Path.Combine(Path.GetTempPath(), Guid.NewGuid().ToString("N") & "." & lFormat)
        Try
            If Not lImg.Save(lFile, 0, lJpegQuality) Then Throw New Exception(My.Resources.Messages.UnableSaveImage.Replace("{0}", lFile))
            Return File.ReadAllBytes(lFile)
        Finally
            File.Delete(lFile)
        End Try
    End Function

    ''' <summary>
    ''' Writes the map image to lImageFile, unless it is the map's own image file (the map's image
    ''' name beside lFileNameMap).
    ''' </summary>
    Private Sub SaveMapImage(ByVal lMap As XsdMap.map, ByVal lPicImage As PictureBoxPlus, ByVal lFileNameMap As String, ByVal lImageFile As String)
        If Not String.IsNullOrEmpty(lFileNameMap) AndAlso File.Exists(lImageFile) AndAlso
              String.Equals(Path.GetFullPath(Path.Combine(Path.GetDirectoryName(Path.GetFullPath(lFileNameMap)), lMap.filename)), Path.GetFullPath(lImageFile), StringComparison.OrdinalIgnoreCase) Then Exit Sub
        lPicImage.SaveImage(lImageFile, App.gPreferences.tiling.tilJpegQuality)
    End Sub

    ''' <summary>Reports the progress of the i-th of n tiles.</summary>
    Private Sub Progress(ByVal i As Integer, ByVal n As Integer)
        RaiseEvent ProgressChanged(CInt(i * 100 / Math.Max(n, 1)), My.Resources.Messages.SaveMap)
    End Sub

    ''' <summary>Runs 7-Zip (the one beside the program, else the system's 7za) in a folder.</summary>
    Friend Sub Run7Zip(ByVal lArguments As String, ByVal lWorkingDirectory As String)
        Dim lProgram As String = Application.StartupPath & "\..\7zip\7za.exe"
        If Not File.Exists(lProgram) Then lProgram = "7za"
        Using lProcess As New Process
            lProcess.StartInfo.FileName = lProgram
            lProcess.StartInfo.Arguments = lArguments
            lProcess.StartInfo.WorkingDirectory = lWorkingDirectory
            lProcess.StartInfo.UseShellExecute = False
            lProcess.StartInfo.RedirectStandardOutput = True
            lProcess.StartInfo.RedirectStandardError = True
            lProcess.StartInfo.CreateNoWindow = True
            lProcess.Start()
            lProcess.StandardOutput.ReadToEnd()
            Dim lError As String = lProcess.StandardError.ReadToEnd()
            lProcess.WaitForExit()
            If lProcess.ExitCode <> 0 Then Throw New Exception(My.Resources.Messages.ErrZip & " " & lProcess.ExitCode.ToString & " " & lError)
        End Using
    End Sub

    ''' <summary>The first of the ";"-separated names a datum or preset has for another program, else its own name.</summary>
    Private Function FirstName(ByVal lNames As String, ByVal lName As String) As String
        If String.IsNullOrEmpty(lNames) Then Return lName
        Return lNames.Split(";"c)(0)
    End Function

    Private Function Num(ByVal lValue As Double) As String
        Return lValue.ToString("0.##########", Globalization.CultureInfo.InvariantCulture)
    End Function

#End Region

#Region "OkMap"

    ''' <summary>
    ''' Saves the map as OkMap map (.okm). A raster map's image is written beside it under the map's
    ''' image name, unless a file of that name is already there (the map's own image).
    ''' </summary>
    Friend Function SaveMapToOkMap(ByVal lMap As XsdMap.map, ByVal lPicImage As PictureBoxPlus, ByVal lFileName As String) As Boolean
        mStop = False
        If String.IsNullOrEmpty(lMap.version) Then lMap.version = "2.1"
        lMap.creator = Application.ProductName & " " & Application.ProductVersion
        If Not String.IsNullOrEmpty(lMap.filename) AndAlso lPicImage.IsImageLoaded Then
            Dim lImageFile As String = Path.Combine(Path.GetDirectoryName(Path.GetFullPath(lFileName)), lMap.filename)
            If Not File.Exists(lImageFile) Then lPicImage.SaveImage(lImageFile, App.gPreferences.tiling.tilJpegQuality)
        End If
        FunctionsXml.SaveMap(lMap, lFileName)
        Return True
    End Function

    ''' <summary>
    ''' Saves the map cut in tiles, each tile an image (name_row_col) with its own OkMap map
    ''' calibrated on the tile's corners.
    ''' </summary>
    Friend Function SaveMapTiledToOkMap(ByVal lMap As XsdMap.map, ByVal lPicImage As PictureBoxPlus, ByVal lFileName As String,
                                                                            ByVal lNumW As Integer, ByVal lNumH As Integer, ByVal lTilW As Integer, ByVal lTilH As Integer,
                                                                            ByVal lScale As Double, ByVal lResizeFilter As String, ByVal lImageFormat As String, ByVal lJpegQuality As Integer,
                                                                            ByVal lTilesSelected As BitArray) As Boolean
        mStop = False
        Dim lTiles As List(Of TileToSave) = GetTiles(lMap, lNumW, lNumH, lTilW, lTilH, lScale, lTilesSelected, False)
        Dim lBase As String = Path.Combine(Path.GetDirectoryName(Path.GetFullPath(lFileName)), App.FileNoExt(Path.GetFileName(lFileName)))
        For i As Integer = 0 To lTiles.Count - 1
            If mStop Then Return False
            Dim lTile As TileToSave = lTiles(i)
            Dim lName As String = lBase & "_" & lTile.Row.ToString & "_" & lTile.Col.ToString
            Dim lSize As Size
            Using lImg As ImgFreeimage.ImgFreeimage = GetTileImage(lPicImage, lTile.Rect, lScale, lResizeFilter)
                lImg.Save(lName & "." & lImageFormat, 0, lJpegQuality)
                lSize = lImg.GetSize
            End Using
            Dim lTileMap As XsdMap.map = Cartography.FunctionsMap.CopyMapWithoutVect(lMap)
            lTileMap.filename = Path.GetFileName(lName & "." & lImageFormat)
            lTileMap.size = New XsdMap.sizeType With {.width = lSize.Width, .height = lSize.Height}
            lTileMap.gref = New XsdMap.grefType
            For Each lCorner As Tuple(Of Point, FunctionsCoord.GeoCoordRad) In {Tuple.Create(New Point(0, 0), lTile.NW), Tuple.Create(New Point(lSize.Width, 0), lTile.NE),
                                                                                                                                                Tuple.Create(New Point(lSize.Width, lSize.Height), lTile.SE), Tuple.Create(New Point(0, lSize.Height), lTile.SW)}
                lTileMap.gref.grefpntCollection.Add(New XsdMap.grefpntType With {.x = lCorner.Item1.X, .y = lCorner.Item1.Y, .lon = Functions.RadToDeg(lCorner.Item2.Longitude), .lat = Functions.RadToDeg(lCorner.Item2.Latitude)})
            Next
            Cartography.FunctionsMap.EvaluateCoeffFor(lTileMap)
            Cartography.FunctionsMap.EvaluateCoeffInv(lTileMap)
            Cartography.FunctionsMap.EvaluateCoverMap(lTileMap)
            FunctionsXml.SaveMap(lTileMap, lName & App.cExtOkm)
            Progress(i + 1, lTiles.Count)
        Next
        Return True
    End Function

#End Region

#Region "GeoTiff, world file, GDAL"

    ''' <summary>Saves the map image as GeoTIFF, with the GeoTIFF tags of the map (Cartography's FunctionsGeotiff).</summary>
    Friend Function SaveMapToGeoTiff(ByVal lMap As XsdMap.map, ByVal lPicImage As PictureBoxPlus, ByVal lFileName As String) As Boolean
        mStop = False
        ' The GeoTIFF tags the image was loaded with go first: the map's own tags take their place.
        Dim lDib As FreeImageAPI.FIBITMAP
        Using lCopy As ImgFreeimage.ImgFreeimage = lPicImage.GetFreeImage(0, 0, lPicImage.ImageSize.Width, lPicImage.ImageSize.Height)
            lDib = lCopy.GetImage
        End Using
        Try
            FreeImageAPI.FreeImage.SetMetadata(FreeImageAPI.FREE_IMAGE_MDMODEL.FIMD_GEOTIFF, lDib, Nothing, Nothing)
            Using lImg As New ImgFreeimage.ImgFreeimage(lDib)
                lImg.SetImageMetadata(FunctionsGeotiff.GetGeoTiffTagsFromMap(lMap))
                If Not lImg.Save(lFileName) Then Throw New Exception(My.Resources.Messages.UnableSaveImage.Replace("{0}", lFileName))
            End Using
        Finally
            FreeImageAPI.FreeImage.Unload(lDib)
        End Try
        Return True
    End Function

    ''' <summary>
    ''' Saves the map as world file (lFileName, its extension telling the image type) and image
    ''' beside it. The world file holds the map's projected coordinates in the projection's unit; a
    ''' map in degrees (the default projection) holds degrees.
    ''' </summary>
    Friend Function SaveMapToWorldFile(ByVal lMap As XsdMap.map, ByVal lPicImage As PictureBoxPlus, ByVal lFileNameMap As String, ByVal lFileName As String, ByVal lBatchMode As Boolean) As Boolean
        mStop = False
        Dim lImageFile As String = Path.ChangeExtension(lFileName, Cartography.FunctionsMap.GetImgFromWorldFileExtension(Path.GetExtension(lFileName).ToLower))
        If Not lBatchMode AndAlso File.Exists(lImageFile) AndAlso MessageBox.Show(My.Resources.Messages.FileExists.Replace("{0}", lImageFile), My.Resources.Messages.SaveMap, MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) <> DialogResult.Yes Then Return False
        SaveMapImage(lMap, lPicImage, lFileNameMap, lImageFile)
        Dim lWorld As New FunctionsWorldFile
        If lMap.projectionPreset.projection.idProjection = Cartography.FunctionsMap.SetProjectionDefault().idProjection Then
            ' Degrees: longitude and latitude of the pixels on the map's datum.
            Dim p0 As FunctionsCoord.GeoCoordRad = PixToGeo(lMap, New Point(0, 0)), px As FunctionsCoord.GeoCoordRad = PixToGeo(lMap, New Point(lMap.size.width, 0)), py As FunctionsCoord.GeoCoordRad = PixToGeo(lMap, New Point(0, lMap.size.height))
            lWorld.CoordinateX = Functions.RadToDeg(p0.Longitude) : lWorld.CoordinateY = Functions.RadToDeg(p0.Latitude)
            lWorld.PixelSizeX = Functions.RadToDeg(px.Longitude - p0.Longitude) / lMap.size.width : lWorld.RotationY = Functions.RadToDeg(px.Latitude - p0.Latitude) / lMap.size.width
            lWorld.RotationX = Functions.RadToDeg(py.Longitude - p0.Longitude) / lMap.size.height : lWorld.PixelSizeY = Functions.RadToDeg(py.Latitude - p0.Latitude) / lMap.size.height
        Else
            Dim p0 As FunctionsCoord.CartMeters = Functions.PixToDist(New Point(0, 0), lMap), px As FunctionsCoord.CartMeters = Functions.PixToDist(New Point(1, 0), lMap), py As FunctionsCoord.CartMeters = Functions.PixToDist(New Point(0, 1), lMap)
            lWorld.CoordinateX = p0.X : lWorld.CoordinateY = p0.Y
            lWorld.PixelSizeX = px.X - p0.X : lWorld.RotationY = px.Y - p0.Y
            lWorld.RotationX = py.X - p0.X : lWorld.PixelSizeY = py.Y - p0.Y
        End If
        lWorld.WriteFile(lFileName)
        Return True
    End Function

    ''' <summary>
    ''' Saves the map in a format of the GDAL save list (lIndex counts from 1): the map is written as
    ''' GeoTIFF and gdal_translate turns it into that format with its save parameters.
    ''' </summary>
    Friend Function SaveMapViaGdal(ByVal lMap As XsdMap.map, ByVal lPicImage As PictureBoxPlus, ByVal lFileName As String, ByVal lIndex As Integer, ByVal lBatchMode As Boolean) As Boolean
        mStop = False
        Dim lSave As XsdGdalSaves.gdalSaveType = App.gGdalSaves.gdalSaveCollection(lIndex - 1)
        Dim lFileTif As String = Path.Combine(Path.GetTempPath(), Guid.NewGuid().ToString("N") & App.cExtTif)
        Try
            SaveMapToGeoTiff(lMap, lPicImage, lFileTif)
            FunctionsMapLoad.RunGdal("gdal_translate", "-of " & lSave.command & " " & lSave.params & " """ & lFileTif & """ """ & lFileName & """")
        Finally
            File.Delete(lFileTif)
        End Try
        Return True
    End Function

#End Region

#Region "OziExplorer, CompeGPS, GPS TrackMaker, GPSTuner"

    ''' <summary>
    ''' Saves the map as OziExplorer map (.map) with the image beside it, calibrated on the image's
    ''' four corners in degrees; projection and datum by their OziExplorer names.
    ''' </summary>
    Friend Function SaveMapToOzi(ByVal lMap As XsdMap.map, ByVal lPicImage As PictureBoxPlus, ByVal lFileNameMap As String, ByVal lFileName As String) As Boolean
        mStop = False
        Dim lImageFile As String = Path.Combine(Path.GetDirectoryName(Path.GetFullPath(lFileName)), lMap.filename)
        SaveMapImage(lMap, lPicImage, lFileNameMap, lImageFile)
        Dim lProj As XsdMap.projectionType = lMap.projectionPreset.projection
        Dim lOzi As New FunctionsOzi
        lOzi.OziFileType = "OziExplorer Map Data File Version 2.2"
        lOzi.OziMapTitle = App.FileNoExt(lMap.filename)
        lOzi.OziImageFileName = lMap.filename
        lOzi.OziMapCode = "1 ,Map Code,"
        lOzi.OziDatum = FirstName(MapDatum(lMap).nameOzi, lMap.datum.name)
        lOzi.OziReserved1 = "Reserved 1"
        lOzi.OziReserved2 = "Reserved 2"
        ' OziExplorer's names of the projections this program draws.
        Select Case lProj.idProjection
            Case 9807 : lOzi.OziProjectionName = "Transverse Mercator"
            Case 9804, 9805 : lOzi.OziProjectionName = "Mercator"
            Case 9801, 9802 : lOzi.OziProjectionName = "Lambert Conformal Conic"
            Case 9822 : lOzi.OziProjectionName = "Albers Equal Area"
            Case 9827 : lOzi.OziProjectionName = "Bonne"
            Case Else : lOzi.OziProjectionName = "Latitude/Longitude"
        End Select
        lOzi.OziProjCenterLat = lProj.centerLat : lOzi.OziProjCenterLon = lProj.centerLon : lOzi.OziProjScaleX = lProj.scaleX
        lOzi.OziProjFalseEasting = lProj.falseEasting : lOzi.OziProjFalseNorthing = lProj.falseNorthing
        lOzi.OziProjFirstStdLat = lProj.firstStdLat : lOzi.OziProjSecondStdLat = lProj.secondStdLat
        lOzi.OziSizeWidth = lMap.size.width
        lOzi.OziSizeHeight = lMap.size.height
        Dim lCorners As Point() = {New Point(0, 0), New Point(lMap.size.width, 0), New Point(lMap.size.width, lMap.size.height), New Point(0, lMap.size.height)}
        ReDim lOzi.OziGrefPntCollection(3)
        For i As Integer = 0 To 3
            Dim lGeo As FunctionsCoord.GeoCoordRad = PixToGeo(lMap, lCorners(i))
            lOzi.OziGrefPntCollection(i).latlonUtm = "L"c
            lOzi.OziGrefPntCollection(i).x = lCorners(i).X
            lOzi.OziGrefPntCollection(i).y = lCorners(i).Y
            lOzi.OziGrefPntCollection(i).included = "in"
            lOzi.OziGrefPntCollection(i).lon = Functions.RadToDeg(lGeo.Longitude)
            lOzi.OziGrefPntCollection(i).lat = Functions.RadToDeg(lGeo.Latitude)
        Next
        Dim g As FunctionsOzi.OziGrefPnt() = lOzi.OziGrefPntCollection
        lOzi.OziNWLon = g(0).lon : lOzi.OziNWLat = g(0).lat : lOzi.OziNELon = g(1).lon : lOzi.OziNELat = g(1).lat
        lOzi.OziSELon = g(2).lon : lOzi.OziSELat = g(2).lat : lOzi.OziSWLon = g(3).lon : lOzi.OziSWLat = g(3).lat
        lOzi.OziSscaleMPixel = Cartography.FunctionsMap.GetMapMtPixel(lMap)
        lOzi.WriteFile(lFileName)
        Return True
    End Function

    ''' <summary>The CompeGPS calibration of a map: its four corners in degrees, datum and projection by their CompeGPS names.</summary>
    Private Function GetCompeGpsInfo(ByVal lMap As XsdMap.map, ByVal lBitmap As String, ByVal lWidth As Integer, ByVal lHeight As Integer) As Cartography.FunctionsMap.CompeGpsInfoType
        Dim lInfo As New Cartography.FunctionsMap.CompeGpsInfoType
        Dim lPreset As XsdProjectionPresets.projectionPresetType = Nothing
        If lMap.projectionPreset.pidProjectionPresetSpecified Then lPreset = Cartography.FunctionsXml.GetProjectionPresetByIdProjectionPreset(Cartography.App.gProjectionPresets, lMap.projectionPreset.idProjectionPreset)
        lInfo.CompeGpsProjection = If(IsNothing(lPreset), lMap.projectionPreset.projection.name, FirstName(lPreset.nameCompeGPS, lPreset.name))
        lInfo.CompeGpsDatum = FirstName(MapDatum(lMap).nameCompeGPS, lMap.datum.name)
        lInfo.CompeGpsCoordinates = Cartography.FunctionsMap.CompeGpsCoordinatesType.LatLon
        lInfo.CompeGpsBitmap = lBitmap
        lInfo.CompeGpsBitmapWidth = lWidth
        lInfo.CompeGpsBitmapHeight = lHeight
        For Each lPix As Point In {New Point(0, 0), New Point(lMap.size.width, 0), New Point(lMap.size.width, lMap.size.height), New Point(0, lMap.size.height)}
            Dim lGeo As FunctionsCoord.GeoCoordRad = PixToGeo(lMap, lPix)
            lInfo.CompeGpsCalibration.Add(New Cartography.FunctionsMap.CompeGpsCalibrationType With {.x = lPix.X * lWidth / lMap.size.width, .y = lPix.Y * lHeight / lMap.size.height, .zone = "", .coordX = Functions.RadToDeg(lGeo.Longitude), .coordY = Functions.RadToDeg(lGeo.Latitude)})
            lInfo.CompeGpsMainPolygonBitmap.Add(New Cartography.FunctionsMap.CompeGpsMainPolygonBitmapType With {.x = lPix.X * lWidth / lMap.size.width, .y = lPix.Y * lHeight / lMap.size.height})
        Next
        Return lInfo
    End Function

    ''' <summary>Saves the map as CompeGPS calibration (.imp) with the image beside it.</summary>
    Friend Function SaveMapToCompeGps(ByVal lMap As XsdMap.map, ByVal lPicImage As PictureBoxPlus, ByVal lFileNameMap As String, ByVal lFileName As String) As Boolean
        mStop = False
        SaveMapImage(lMap, lPicImage, lFileNameMap, Path.Combine(Path.GetDirectoryName(Path.GetFullPath(lFileName)), lMap.filename))
        Dim lCompe As New FunctionsCompeGps
        lCompe.CompeGpsInfo = GetCompeGpsInfo(lMap, lMap.filename, lMap.size.width, lMap.size.height)
        lCompe.WriteFile(lFileName)
        Return True
    End Function

    ''' <summary>
    ''' Saves the map as GPS TrackMaker file (.gtm) holding the image (JPEG) and its position in
    ''' degrees (north-west corner and extent).
    ''' </summary>
    Friend Function SaveMapToTrackMaker(ByVal lMap As XsdMap.map, ByVal lPicImage As PictureBoxPlus, ByVal lFileName As String) As Boolean
        mStop = False
        Dim lNW As FunctionsCoord.GeoCoordRad = PixToGeo(lMap, New Point(0, 0))
        Dim lSE As FunctionsCoord.GeoCoordRad = PixToGeo(lMap, New Point(lMap.size.width, lMap.size.height))
        Dim lTm As New FunctionsTrackMaker
        Dim lDatumCode As Byte = 0
        Byte.TryParse(FirstName(MapDatum(lMap).nameTrackMaker, ""), lDatumCode)
        lTm.Header.code = FunctionsTrackMaker.cTrackMaker
        lTm.Header.map = True
        lTm.Header.n_maps = 1
        lTm.Header.ndatum = lDatumCode
        lTm.Header.maxlon = Functions.RadToDeg(lSE.Longitude) : lTm.Header.minlon = Functions.RadToDeg(lNW.Longitude)
        lTm.Header.maxlat = Functions.RadToDeg(lNW.Latitude) : lTm.Header.minlat = Functions.RadToDeg(lSE.Latitude)
        lTm.Header.gradfont = "" : lTm.Header.labelfont = "" : lTm.Header.userfont = "" : lTm.Header.newdatum = ""
        lTm.Grids.ngrid = 1
        lTm.Grids.ndatum = lDatumCode
        lTm.Grids.scale1 = 1
        ReDim lTm.Images(0)
        ReDim lTm.ImagesBytes(0)
        lTm.Images(0).name_map = Path.ChangeExtension(lMap.filename, App.cExtJpg)
        lTm.Images(0).comments = If(lMap.metadata.desc, "")
        lTm.Images(0).gposx = CSng(Functions.RadToDeg(lNW.Longitude))
        lTm.Images(0).gposy = CSng(Functions.RadToDeg(lNW.Latitude))
        lTm.Images(0).gwidth = CSng(Functions.RadToDeg(lSE.Longitude - lNW.Longitude))
        lTm.Images(0).gheight = CSng(Functions.RadToDeg(lNW.Latitude - lSE.Latitude))
        Using lImg As ImgFreeimage.ImgFreeimage = lPicImage.GetFreeImage(0, 0, lMap.size.width, lMap.size.height)
            lTm.ImagesBytes(0).ImageContents = GetImageBytes(lImg, "jpg", App.gPreferences.tiling.tilJpegQuality)
        End Using
        If File.Exists(lFileName) Then File.Delete(lFileName)
        lTm.WriteFile(lFileName)
        Return True
    End Function

    ''' <summary>Saves the map as GPSTuner calibration (.gmi) with the image beside it, calibrated on the four corners.</summary>
    Friend Function SaveMapToGpsTuner(ByVal lMap As XsdMap.map, ByVal lPicImage As PictureBoxPlus, ByVal lFileNameMap As String, ByVal lFileName As String) As Boolean
        mStop = False
        SaveMapImage(lMap, lPicImage, lFileNameMap, Path.Combine(Path.GetDirectoryName(Path.GetFullPath(lFileName)), lMap.filename))
        Dim lGt As New FunctionsGpsTuner
        lGt.GpsTunerImageFileName = lMap.filename
        lGt.GpsTunerSizeWidth = lMap.size.width
        lGt.GpsTunerSizeHeight = lMap.size.height
        Dim lCorners As Point() = {New Point(0, 0), New Point(lMap.size.width, 0), New Point(lMap.size.width, lMap.size.height), New Point(0, lMap.size.height)}
        ReDim lGt.GpsTunerGrefPntCollection(3)
        For i As Integer = 0 To 3
            Dim lGeo As FunctionsCoord.GeoCoordRad = PixToGeo(lMap, lCorners(i), True)
            lGt.GpsTunerGrefPntCollection(i).x = lCorners(i).X
            lGt.GpsTunerGrefPntCollection(i).y = lCorners(i).Y
            lGt.GpsTunerGrefPntCollection(i).lon = Functions.RadToDeg(lGeo.Longitude)
            lGt.GpsTunerGrefPntCollection(i).lat = Functions.RadToDeg(lGeo.Latitude)
        Next
        lGt.GpsTunerBoundsMaxLat = lMap.metadata.bounds.maxlat : lGt.GpsTunerBoundsMinLon = lMap.metadata.bounds.minlon
        lGt.GpsTunerBoundsMinLat = lMap.metadata.bounds.minlat : lGt.GpsTunerBoundsMaxLon = lMap.metadata.bounds.maxlon
        lGt.GpsTunerScaleX = (lMap.metadata.bounds.maxlon - lMap.metadata.bounds.minlon) / lMap.size.width
        lGt.GpsTunerScaleY = (lMap.metadata.bounds.maxlat - lMap.metadata.bounds.minlat) / lMap.size.height
        lGt.WriteFile(lFileName)
        Return True
    End Function

#End Region

#Region "KML/KMZ"

    ''' <summary>
    ''' Saves the map as ground overlays: one image per tile (files/name_row_col.format) and a KML
    ''' that places them on WGS 84, by their box (LatLonBox) or, for KML 2.2, by their four corners
    ''' (gx:LatLonQuad); transparency (percent) and draw order as given. "KML" writes the KML and a
    ''' files folder beside it; "KMZ" and "Garmin" (Garmin custom maps) pack both in a KMZ. The
    ''' flag before the tile selection is False from every caller and is not used.
    ''' </summary>
    Friend Function SaveMapTiledToKmzKml(ByVal lMap As XsdMap.map, ByVal lPicImage As PictureBoxPlus, ByVal lFileName As String, ByVal lType As String,
                                                                              ByVal lNumW As Integer, ByVal lNumH As Integer, ByVal lTilW As Integer, ByVal lTilH As Integer,
                                                                              ByVal lScale As Double, ByVal lResizeFilter As String, ByVal lImageFormat As String, ByVal lJpegQuality As Integer,
                                                                              ByVal lKml22 As Boolean, ByVal lTransparency As Integer, ByVal lDrawOrder As Integer,
                                                                              ByVal lFlag As Boolean, ByVal lTilesSelected As BitArray) As Boolean
        mStop = False
        Dim lName As String = App.FileNoExt(Path.GetFileName(lFileName))
        Dim lDir As String = Path.GetDirectoryName(Path.GetFullPath(lFileName))
        Dim lWorkDir As String = If(lType = "KML", lDir, Path.Combine(Path.GetTempPath(), Guid.NewGuid().ToString("N")))
        Dim lFilesDir As String = If(lType = "KML", lName & "_files", "files")
        Directory.CreateDirectory(Path.Combine(lWorkDir, lFilesDir))
        Dim lTiles As List(Of TileToSave) = GetTiles(lMap, lNumW, lNumH, lTilW, lTilH, lScale, lTilesSelected, True)
        Dim lKml As New StringBuilder
        lKml.AppendLine("<?xml version=""1.0"" encoding=""UTF-8""?>")
        lKml.AppendLine("<kml xmlns=""http://www.opengis.net/kml/2.2"" xmlns:gx=""http://www.google.com/kml/ext/2.2"">")
        lKml.AppendLine("<Document><name>" & Security.SecurityElement.Escape(lName) & "</name>")
        Dim lColor As String = CInt(255 * (100 - lTransparency) / 100).ToString("x2") & "ffffff"
        For i As Integer = 0 To lTiles.Count - 1
            If mStop Then Return False
            Dim lTile As TileToSave = lTiles(i)
            Dim lImageName As String = lFilesDir & "/" & lName & "_" & lTile.Row.ToString & "_" & lTile.Col.ToString & "." & lImageFormat
            Using lImg As ImgFreeimage.ImgFreeimage = GetTileImage(lPicImage, lTile.Rect, lScale, lResizeFilter)
                lImg.Save(Path.Combine(lWorkDir, lImageName), 0, lJpegQuality)
            End Using
            lKml.AppendLine("<GroundOverlay><name>" & Security.SecurityElement.Escape(Path.GetFileName(lImageName)) & "</name><color>" & lColor & "</color><drawOrder>" & lDrawOrder.ToString & "</drawOrder>")
            lKml.AppendLine("<Icon><href>" & Security.SecurityElement.Escape(lImageName) & "</href></Icon>")
            Dim ll As Func(Of FunctionsCoord.GeoCoordRad, String) = Function(g) Num(Functions.RadToDeg(g.Longitude)) & "," & Num(Functions.RadToDeg(g.Latitude))
            If lKml22 Then
                lKml.AppendLine("<gx:LatLonQuad><coordinates>" & ll(lTile.SW) & " " & ll(lTile.SE) & " " & ll(lTile.NE) & " " & ll(lTile.NW) & "</coordinates></gx:LatLonQuad>")
            Else
                lKml.AppendLine("<LatLonBox><north>" & Num(Functions.RadToDeg(Math.Max(lTile.NW.Latitude, lTile.NE.Latitude))) & "</north><south>" & Num(Functions.RadToDeg(Math.Min(lTile.SW.Latitude, lTile.SE.Latitude))) &
                                                "</south><east>" & Num(Functions.RadToDeg(Math.Max(lTile.NE.Longitude, lTile.SE.Longitude))) & "</east><west>" & Num(Functions.RadToDeg(Math.Min(lTile.NW.Longitude, lTile.SW.Longitude))) & "</west></LatLonBox>")
            End If
            lKml.AppendLine("</GroundOverlay>")
            Progress(i + 1, lTiles.Count)
        Next
        lKml.AppendLine("</Document></kml>")
        If lType = "KML" Then
            File.WriteAllText(lFileName, lKml.ToString, New UTF8Encoding(False))
        Else
            Try
                File.WriteAllText(Path.Combine(lWorkDir, "doc.kml"), lKml.ToString, New UTF8Encoding(False))
                If File.Exists(lFileName) Then File.Delete(lFileName)
                Run7Zip("a -tzip """ & Path.GetFullPath(lFileName) & """ doc.kml " & lFilesDir, lWorkDir)
            Finally
                Directory.Delete(lWorkDir, True)
            End Try
        End If
        Return True
    End Function

    ''' <summary>The same, with the tiling of the preferences: tiles of 1024 x 1024 pixels, image at full size, all tiles.</summary>
    Friend Function SaveMapTiledToKmzKml(ByVal lMap As XsdMap.map, ByVal lPicImage As PictureBoxPlus, ByVal lFileName As String, ByVal lType As String,
                                                                              ByVal lResizeFilter As String, ByVal lImageFormat As String, ByVal lJpegQuality As Integer,
                                                                              ByVal lKml22 As Boolean, ByVal lTransparency As Integer, ByVal lDrawOrder As Integer, ByVal lFlag As Boolean) As Boolean
        Return SaveMapTiledToKmzKml(lMap, lPicImage, lFileName, lType, NumTiles(lMap.size.width, 1024, 100), NumTiles(lMap.size.height, 1024, 100), 1024, 1024,
                                                                100, lResizeFilter, lImageFormat, lJpegQuality, lKml22, lTransparency, lDrawOrder, lFlag, Nothing)
    End Function

#End Region

#Region "JNX"

    ''' <summary>
    ''' Saves the map as Garmin JNX (BirdsEye, version 3 or 4) with one level: JPEG tiles placed by
    ''' their WGS 84 box, the level scale taken from the scale named ("1:5000" gives 5000), the
    ''' product id and title given, and for version 4 the draw order.
    ''' </summary>
    Friend Function SaveMapTiledToJnx(ByVal lMap As XsdMap.map, ByVal lPicImage As PictureBoxPlus, ByVal lFileName As String, ByVal lVersion As Integer,
                                                                        ByVal lNumW As Integer, ByVal lNumH As Integer, ByVal lTilW As Integer, ByVal lTilH As Integer,
                                                                        ByVal lScale As Double, ByVal lResizeFilter As String, ByVal lJpegQuality As Integer,
                                                                        ByVal lProductId As Integer, ByVal lTitle As String, ByVal lScaleJnx As String, ByVal lDrawOrder As Integer,
                                                                        ByVal lTilesSelected As BitArray) As Boolean
        mStop = False
        Dim lTiles As List(Of TileToSave) = GetTiles(lMap, lNumW, lNumH, lTilW, lTilH, lScale, lTilesSelected, True)
        Dim lJpegs As New List(Of Byte())
        Dim lSizes As New List(Of Size)
        For i As Integer = 0 To lTiles.Count - 1
            If mStop Then Return False
            Using lImg As ImgFreeimage.ImgFreeimage = GetTileImage(lPicImage, lTiles(i).Rect, lScale, lResizeFilter)
                ' JNX tiles are JPEG without the start-of-image marker.
                lJpegs.Add(GetImageBytes(lImg, "jpg", lJpegQuality).Skip(2).ToArray)
                lSizes.Add(lImg.GetSize)
            End Using
            Progress(i + 1, lTiles.Count)
        Next
        Dim lLevelScale As UInteger = 0
        UInteger.TryParse(If(lScaleJnx, "").Split(":"c).Last.Trim, lLevelScale)
        Dim lAngle As Func(Of Double, Integer) = Function(r) CInt(Functions.RadToDeg(r) / 180 * Int32.MaxValue)
        Dim lZ As Func(Of String, Byte()) = Function(t) Encoding.UTF8.GetBytes(t & ControlChars.NullChar)
        Using lBw As New BinaryWriter(File.Create(lFileName))
            Dim lNorth As Double = lTiles.Max(Function(t) Math.Max(t.NW.Latitude, t.NE.Latitude)), lSouth As Double = lTiles.Min(Function(t) Math.Min(t.SW.Latitude, t.SE.Latitude))
            Dim lEast As Double = lTiles.Max(Function(t) Math.Max(t.NE.Longitude, t.SE.Longitude)), lWest As Double = lTiles.Min(Function(t) Math.Min(t.NW.Longitude, t.SW.Longitude))
            lBw.Write(lVersion) : lBw.Write(0) : lBw.Write(lAngle(lNorth)) : lBw.Write(lAngle(lEast)) : lBw.Write(lAngle(lSouth)) : lBw.Write(lAngle(lWest))
            lBw.Write(1) : lBw.Write(0) : lBw.Write(lProductId) : lBw.Write(0) : lBw.Write(0)
            Dim lSignaturePos As Long = lBw.BaseStream.Position : lBw.Write(0UI)
            If lVersion = 4 Then lBw.Write(lDrawOrder)
            Dim lTablePos As Long = lBw.BaseStream.Position + 4
            lBw.Write(lTiles.Count) : lBw.Write(0) : lBw.Write(lLevelScale)
            If lVersion = 4 Then lBw.Write(2) : lBw.Write(lZ(""))
            lBw.Write(9) : lBw.Write(lZ(Guid.NewGuid().ToString("B").ToUpper)) : lBw.Write(lZ(lTitle)) : lBw.Write(lZ("")) : lBw.Write(CShort(lProductId)) : lBw.Write(lZ(lTitle)) : lBw.Write(1)
            lBw.Write(lZ(lTitle)) : lBw.Write(lZ(lTitle)) : lBw.Write(lZ("")) : lBw.Write(0)
            ' Tile table, then the tiles.
            Dim lTableOffset As Long = lBw.BaseStream.Position
            Dim lDataOffset As Long = lTableOffset + 28L * lTiles.Count
            For i As Integer = 0 To lTiles.Count - 1
                Dim t As TileToSave = lTiles(i)
                lBw.Write(lAngle(Math.Max(t.NW.Latitude, t.NE.Latitude))) : lBw.Write(lAngle(Math.Max(t.NE.Longitude, t.SE.Longitude)))
                lBw.Write(lAngle(Math.Min(t.SW.Latitude, t.SE.Latitude))) : lBw.Write(lAngle(Math.Min(t.NW.Longitude, t.SW.Longitude)))
                lBw.Write(CShort(lSizes(i).Width)) : lBw.Write(CShort(lSizes(i).Height)) : lBw.Write(lJpegs(i).Length) : lBw.Write(CUInt(lDataOffset))
                lDataOffset += lJpegs(i).Length
            Next
            lJpegs.ForEach(Sub(b) lBw.Write(b))
            Dim lEnd As Long = lBw.BaseStream.Position
            lBw.Seek(CInt(lTablePos), SeekOrigin.Begin) : lBw.Write(CInt(lTableOffset))
            lBw.Seek(CInt(lSignaturePos), SeekOrigin.Begin) : lBw.Write(CUInt(lEnd))
        End Using
        Return True
    End Function

    ''' <summary>The same, with the tiling of the preferences: tiles of 1024 x 1024 pixels, image at full size, all tiles, no title.</summary>
    Friend Function SaveMapTiledToJnx(ByVal lMap As XsdMap.map, ByVal lPicImage As PictureBoxPlus, ByVal lFileName As String, ByVal lVersion As Integer,
                                                                        ByVal lResizeFilter As String, ByVal lJpegQuality As Integer, ByVal lProductId As Integer, ByVal lScaleJnx As String, ByVal lDrawOrder As Integer) As Boolean
        Return SaveMapTiledToJnx(lMap, lPicImage, lFileName, lVersion, NumTiles(lMap.size.width, 1024, 100), NumTiles(lMap.size.height, 1024, 100), 1024, 1024,
                                                          100, lResizeFilter, lJpegQuality, lProductId, App.FileNoExt(Path.GetFileName(lFileName)), lScaleJnx, lDrawOrder, Nothing)
    End Function

#End Region

#Region "CompeGPS TwoNav"

    ''' <summary>
    ''' Saves the map as CompeGPS TwoNav map (.rmap): one level of PNG tiles of tilW x tilH pixels
    ''' (image scaled to lScale percent) and the CompeGPS calibration of the map.
    ''' </summary>
    Friend Function SaveMapTiledToCompeGPSTwoNav(ByVal lMap As XsdMap.map, ByVal lPicImage As PictureBoxPlus, ByVal lFileName As String,
                                                                                              ByVal lTilW As Integer, ByVal lTilH As Integer, ByVal lScale As Double, ByVal lResizeFilter As String) As Boolean
        mStop = False
        Dim lNumW As Integer = NumTiles(lMap.size.width, lTilW, lScale), lNumH As Integer = NumTiles(lMap.size.height, lTilH, lScale)
        Dim lTwoNav As New FunctionsCompeGpsTwoNav
        lTwoNav.TwoNavImg = FunctionsCompeGpsTwoNav.cTwoNavImgNormal
        lTwoNav.TwoNavWidth = CInt(lMap.size.width * lScale / 100)
        lTwoNav.TwoNavHeight = CInt(lMap.size.height * lScale / 100)
        lTwoNav.TwoNavBpp = 24
        lTwoNav.TwoNavTileWidth = lTilW
        lTwoNav.TwoNavTileHeight = lTilH
        Dim lLevel As New FunctionsCompeGpsTwoNav.TwoNavZoomLevelType With {.TileWidth = lTilW, .TileHeight = lTilH, .NumTilesWidth = lNumW, .NumTilesHeight = lNumH}
        Dim lTiles As List(Of TileToSave) = GetTiles(lMap, lNumW, lNumH, lTilW, lTilH, lScale, Nothing, False)
        For i As Integer = 0 To lTiles.Count - 1
            If mStop Then Return False
            Using lImg As ImgFreeimage.ImgFreeimage = GetTileImage(lPicImage, lTiles(i).Rect, lScale, lResizeFilter)
                ' The map type is not read back: the tile is decoded from its PNG bytes.
                lLevel.Tiles.Add(New FunctionsCompeGpsTwoNav.TwoNavTileType With {.MapType = 0, .Buffer = GetImageBytes(lImg, "png", 100)})
            End Using
            Progress(i + 1, lTiles.Count)
        Next
        lTwoNav.TwoNavZoomLevels.Add(lLevel)
        lTwoNav.TwoNavInfo = GetCompeGpsInfo(lMap, Path.GetFileName(lFileName), lTwoNav.TwoNavWidth, lTwoNav.TwoNavHeight)
        If File.Exists(lFileName) Then File.Delete(lFileName)
        lTwoNav.WriteFile(lFileName)
        Return True
    End Function

    ''' <summary>The same, with tiles of 256 x 256 pixels and the image at full size.</summary>
    Friend Function SaveMapTiledToCompeGPSTwoNav(ByVal lMap As XsdMap.map, ByVal lPicImage As PictureBoxPlus, ByVal lFileName As String, ByVal lResizeFilter As String) As Boolean
        Return SaveMapTiledToCompeGPSTwoNav(lMap, lPicImage, lFileName, 256, 256, 100, lResizeFilter)
    End Function

#End Region

#Region "OruxMaps"

    ''' <summary>
    ''' Saves the map as OruxMaps map, in the folder lDir\lName: the calibration (lName.otrk2.xml:
    ''' one layer, its tiles, size, datum, projection and WGS 84 corners) and the tiles in
    ''' OruxMapsImages.db (SQLite, table tiles: x, y, z, image).
    ''' </summary>
    Friend Function SaveMapTiledToOruxMaps(ByVal lMap As XsdMap.map, ByVal lPicImage As PictureBoxPlus, ByVal lDir As String, ByVal lName As String,
                                                                                  ByVal lNumW As Integer, ByVal lNumH As Integer, ByVal lTilW As Integer, ByVal lTilH As Integer,
                                                                                  ByVal lScale As Double, ByVal lResizeFilter As String, ByVal lImageFormat As String, ByVal lJpegQuality As Integer) As Boolean
        mStop = False
        Dim lMapDir As String = Path.Combine(lDir, lName)
        Directory.CreateDirectory(lMapDir)
        Dim lDbFile As String = Path.Combine(lMapDir, "OruxMapsImages.db")
        If File.Exists(lDbFile) Then File.Delete(lDbFile)
        Dim lTiles As List(Of TileToSave) = GetTiles(lMap, lNumW, lNumH, lTilW, lTilH, lScale, Nothing, True)
        Using lConn As New SQLiteConnection("Data Source=" & lDbFile)
            lConn.Open()
            Using lCmd As SQLiteCommand = lConn.CreateCommand
                lCmd.CommandText = "CREATE TABLE android_metadata (locale TEXT); INSERT INTO android_metadata VALUES ('en_US'); " &
                                                      "CREATE TABLE tiles (x int, y int, z int, image blob, PRIMARY KEY (x,y,z))"
                lCmd.ExecuteNonQuery()
            End Using
            Using lTransaction As SQLiteTransaction = lConn.BeginTransaction
                For i As Integer = 0 To lTiles.Count - 1
                    If mStop Then Return False
                    Using lImg As ImgFreeimage.ImgFreeimage = GetTileImage(lPicImage, lTiles(i).Rect, lScale, lResizeFilter)
                        Using lCmd As SQLiteCommand = lConn.CreateCommand
                            lCmd.CommandText = "INSERT INTO tiles (x, y, z, image) VALUES (@x, @y, 0, @image)"
                            lCmd.Parameters.AddWithValue("@x", lTiles(i).Col)
                            lCmd.Parameters.AddWithValue("@y", lTiles(i).Row)
                            lCmd.Parameters.AddWithValue("@image", GetImageBytes(lImg, lImageFormat, lJpegQuality))
                            lCmd.ExecuteNonQuery()
                        End Using
                    End Using
                    Progress(i + 1, lTiles.Count)
                Next
                lTransaction.Commit()
            End Using
        End Using
        Dim lNW As FunctionsCoord.GeoCoordRad = PixToGeo(lMap, New Point(0, 0), True), lNE As FunctionsCoord.GeoCoordRad = PixToGeo(lMap, New Point(lMap.size.width, 0), True)
        Dim lSE As FunctionsCoord.GeoCoordRad = PixToGeo(lMap, New Point(lMap.size.width, lMap.size.height), True), lSW As FunctionsCoord.GeoCoordRad = PixToGeo(lMap, New Point(0, lMap.size.height), True)
        Dim lPoint As Func(Of String, FunctionsCoord.GeoCoordRad, String) = Function(c, g) "<CalibrationPoint corner=""" & c & """ lon=""" & Num(Functions.RadToDeg(g.Longitude)) & """ lat=""" & Num(Functions.RadToDeg(g.Latitude)) & """ />"
        Dim lXml As New StringBuilder
        lXml.AppendLine("<?xml version=""1.0"" encoding=""UTF-8""?>")
        lXml.AppendLine("<OruxTracker xmlns=""http://oruxtracker.com/app/res/calibration"" versionCode=""3.0"">")
        lXml.AppendLine("<MapCalibration layers=""true"" layerLevel=""0""><MapName><![CDATA[" & lName & "]]></MapName>")
        lXml.AppendLine("<OruxTracker versionCode=""2.1""><MapCalibration layers=""false"" layerLevel=""0""><MapName><![CDATA[" & lName & "]]></MapName>")
        lXml.AppendLine("<MapChunks xMax=""" & lNumW.ToString & """ yMax=""" & lNumH.ToString & """ datum=""WGS 84"" projection=""" & Security.SecurityElement.Escape(If(lMap.projectionPreset.name, "")) & """ img_height=""" & lTilH.ToString & """ img_width=""" & lTilW.ToString & """ file_name=""" & Security.SecurityElement.Escape(lName) & """ />")
        lXml.AppendLine("<MapDimensions height=""" & CInt(lMap.size.height * lScale / 100).ToString & """ width=""" & CInt(lMap.size.width * lScale / 100).ToString & """ />")
        lXml.AppendLine("<MapBounds minLat=""" & Num(Functions.RadToDeg(Math.Min(lSW.Latitude, lSE.Latitude))) & """ maxLat=""" & Num(Functions.RadToDeg(Math.Max(lNW.Latitude, lNE.Latitude))) & """ minLon=""" & Num(Functions.RadToDeg(Math.Min(lNW.Longitude, lSW.Longitude))) & """ maxLon=""" & Num(Functions.RadToDeg(Math.Max(lNE.Longitude, lSE.Longitude))) & """ />")
        lXml.AppendLine("<CalibrationPoints>" & lPoint("TL", lNW) & lPoint("BR", lSE) & lPoint("TR", lNE) & lPoint("BL", lSW) & "</CalibrationPoints>")
        lXml.AppendLine("</MapCalibration></OruxTracker></MapCalibration></OruxTracker>")
        File.WriteAllText(Path.Combine(lMapDir, lName & ".otrk2.xml"), lXml.ToString, New UTF8Encoding(False))
        Return True
    End Function

    ''' <summary>The same, with tiles of 256 x 256 pixels and the image at full size.</summary>
    Friend Function SaveMapTiledToOruxMaps(ByVal lMap As XsdMap.map, ByVal lPicImage As PictureBoxPlus, ByVal lDir As String, ByVal lName As String,
                                                                                  ByVal lResizeFilter As String, ByVal lImageFormat As String, ByVal lJpegQuality As Integer) As Boolean
        Return SaveMapTiledToOruxMaps(lMap, lPicImage, lDir, lName, NumTiles(lMap.size.width, 256, 100), NumTiles(lMap.size.height, 256, 100), 256, 256,
                                                                    100, lResizeFilter, lImageFormat, lJpegQuality)
    End Function

#End Region

#Region "TomTom"

    ''' <summary>
    ''' TomTom maps: the layout of TomTom's map files is not known here, so nothing is written and
    ''' the save stops with the message that the map type is not supported.
    ''' </summary>
    Friend Function SaveMapTiledToTomTom(ByVal lMap As XsdMap.map, ByVal lPicImage As PictureBoxPlus, ByVal lDir As String, ByVal lName As String,
                                                                              ByVal lNumW As Integer, ByVal lNumH As Integer, ByVal lTilW As Integer, ByVal lTilH As Integer,
                                                                              ByVal lScale As Double, ByVal lResizeFilter As String, ByVal lImageFormat As String, ByVal lJpegQuality As Integer,
                                                                              ByVal lZoomMin As Integer, ByVal lZoomMax As Integer, ByVal lTilesSelected As BitArray) As Boolean
        Throw New Exception(My.Resources.Messages.NoSuppMapType.Replace("{0}", "TomTom (" & App.cExtSat & ")"))
    End Function

    Friend Function SaveMapTiledToTomTom(ByVal lMap As XsdMap.map, ByVal lPicImage As PictureBoxPlus, ByVal lDir As String, ByVal lName As String,
                                                                              ByVal lResizeFilter As String, ByVal lImageFormat As String, ByVal lJpegQuality As Integer,
                                                                              ByVal lZoomMin As Integer, ByVal lZoomMax As Integer, ByVal lTilesSelected As BitArray) As Boolean
        Return SaveMapTiledToTomTom(lMap, lPicImage, lDir, lName, 0, 0, 0, 0, 100, lResizeFilter, lImageFormat, lJpegQuality, lZoomMin, lZoomMax, lTilesSelected)
    End Function

#End Region

End Module
