' Loads tiled maps from KML/KMZ ground overlays and from JNX tile files. Each source image becomes
' a Tile with its four corner coordinates, projected metres, rotation and metres-per-pixel scale,
' and the whole list goes to GetImageFromTiles to build one map image saved as a JPEG beside the
' source file. A KMZ is first unpacked with the external 7-Zip tool into a temporary folder under
' the user's application data, and the KML found there is parsed. Both loaders share the module
' flag mStop, clear it at the start, poll it before every tile and raise ProgressChanged after
' each tile. Either returns Nothing when the user declines to overwrite an existing JPEG or a stop
' is requested.
Imports System.IO
Imports System.Math
Imports System.Data.SqlTypes
Imports System.Collections.ObjectModel
Imports Cartography
Imports Cartography.Functions
Imports WinForm
Imports ImgFreeimage.FunctionsFreeimage
Imports Cartography.XsdProjectionPresets
Imports Cartography.XsdDatums
Imports Cartography.FunctionsKml
Imports Cartography.FunctionsCoord
Imports Cartography.FunctionsJnx
Imports Cartography.XsdMap
Imports Functions = Cartography.Functions

Partial Module FunctionsMapLoad

    ''' <summary>
    ''' Shared stop request for both loaders below. Each load clears it first, then checks it at the
    ''' top of every tile iteration, so setting it from elsewhere during a load abandons the load,
    ''' returns Nothing and discards the tiles gathered so far.
    ''' </summary>
    Friend mStop As Boolean '20200805 - used for stopping doevents

    '**** Event managing
    '20200805 - moved here

#Region "KMZ"

    '20150427 - changed to Function
    ''' <summary>
    ''' Load a KML/KMZ Map as Tiles
    ''' </summary>
    ''' <param name="lFilename"></param>
    ''' <param name="lCreateImage"></param>
    ''' <param name="lBatchMode">Overwrite silently</param>
    ''' <remarks></remarks>
    Friend Function LoadMapTiledFromKmlKmz(ByVal lFilename As String, Optional ByVal lCreateImage As Boolean = True, Optional ByVal lBatchMode As Boolean = False) As MapAndImage

        ' The wait cursor is set here and reset to the default before each explicit return or
        ' throw below, so those exits do not leave the user with it.
        System.Windows.Forms.Cursor.Current = Cursors.WaitCursor
        mStop = False

        '20150427
        Dim lFileInfoKmz As New IO.FileInfo(lFilename)
        ' Starts as the input itself, which is right for a plain KML; for a KMZ it is replaced
        ' with the KML extracted from the archive.
        Dim lFileInfoKml As New IO.FileInfo(lFilename)

        '**** Source directory
        Dim lSourceDirectory As String = Application.UserAppDataPath & "\tempMap\"
        ' Every KMZ load reuses this folder and its old contents are not cleared, except the
        ' top-level KML files deleted just before extraction.
        Dim lDirInfo As New DirectoryInfo(lSourceDirectory)
        If Not lDirInfo.Exists Then
            System.IO.Directory.CreateDirectory(lSourceDirectory)
        End If

        '**** Check the extension
        If lFileInfoKmz.Extension = App.cExtKmz Then
            Dim lProgram1 As String = Application.StartupPath & "\..\7zip\7za.exe"
            ' Without the 7-Zip shipped beside the program, the 7za installed on the system (PATH)
            ' is used.
            If Not File.Exists(lProgram1) Then lProgram1 = "7za"
            ' The 7-Zip "x" command extracts with folder paths, -tzip forces the zip format, -y
            ' answers yes to every overwrite prompt, and -o takes the output folder with no space
            ' before it. Paths are quoted so spaces survive.
            ' The output folder goes without its closing backslash, which would escape the quote, and
            ' with the system's separators, as 7-Zip opens it itself.
            Dim lArguments1 As String = "x " & "-tzip" & " " & Chr(34) & lFileInfoKmz.FullName & Chr(34) & " " & "-y" & " " & "-o" & Chr(34) & lSourceDirectory.Replace("\"c, Path.DirectorySeparatorChar).TrimEnd(Path.DirectorySeparatorChar) & Chr(34)
            Dim lProcess As New System.Diagnostics.Process
            lProcess.StartInfo.FileName = lProgram1
            lProcess.StartInfo.Arguments = lArguments1
            lProcess.StartInfo.UseShellExecute = False
            lProcess.StartInfo.RedirectStandardError = True
            lProcess.StartInfo.CreateNoWindow = True

            ' Top-level KML files left by an earlier archive are removed first, so the search
            ' after extraction can only find the KML of this archive; extracted files of other
            ' kinds stay in place.
            For Each lOldKml As String In Directory.GetFiles(lSourceDirectory, "*.kml", SearchOption.TopDirectoryOnly)
                File.Delete(lOldKml)
            Next
            lProcess.Start()
            ' Standard error is read to the end before waiting, which blocks until 7-Zip closes
            ' it; waiting first could stall if the redirected pipe filled. The poll below then
            ' waits for the process to exit so its exit code can be read.
            Dim lProgramError = lProcess.StandardError.ReadToEnd
            Do While lProcess.HasExited = False
                System.Threading.Thread.Sleep(100)
            Loop
            ' A non-zero exit code from 7-Zip aborts the load, with the code and the captured
            ' error text in the message.
            If lProcess.ExitCode <> 0 Then
                System.Windows.Forms.Cursor.Current = Cursors.Default
                Throw New Exception(My.Resources.Messages.ErrZip & " " & lProcess.ExitCode.ToString & " " & lProgramError)
            End If

            'Select the kml
            Dim lFiles() As String = Directory.GetFiles(lSourceDirectory, "*.kml", SearchOption.TopDirectoryOnly)
            ' Only the first top-level KML returned by GetFiles is used when the archive holds
            ' several.
            lFileInfoKml = New IO.FileInfo(lFiles(0))
        End If

        '**** New filename
        Dim lFilenameJpg As String = IO.Path.ChangeExtension(IO.Path.Combine(lFileInfoKmz.DirectoryName, lFileInfoKmz.Name), App.cExtJpg)

        '**** If not to be overwriten and exists then end
        If Not lBatchMode And File.Exists(lFilenameJpg) Then
            System.Windows.Forms.Cursor.Current = Cursors.Default
            ' The output sits beside the input with a .jpg extension, e.g. area.kmz gives area.jpg
            ' in the same folder. The second button (No) is the default, so pressing Enter keeps
            ' the existing file and returns Nothing; batch mode overwrites without asking.
            Dim lRes As DialogResult = MessageBox.Show(My.Resources.Messages.FileExists.Replace("{0}", lFilenameJpg), My.Resources.Messages.LoadMap, MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2)
            If lRes <> Windows.Forms.DialogResult.Yes Then
                Return Nothing
            End If
            System.Windows.Forms.Cursor.Current = Cursors.WaitCursor
        End If

        '**** Show the wait cursor
        System.Windows.Forms.Cursor.Current = Cursors.WaitCursor

        '***** Open the .kml file
        Dim lKmlMaps As FunctionsKml
        Try   '20130418
            ' Parsing failures are rethrown with the parser's message appended to a localized
            ' prefix.
            lKmlMaps = New FunctionsKml(lFileInfoKml.FullName)
        Catch ex As Exception
            System.Windows.Forms.Cursor.Current = Cursors.Default
            Throw New Exception(My.Resources.Messages.CannotOpenKmlFile & " - " & ex.Message)
        End Try

        '**** Check the extensions
        If IsNothing(lKmlMaps.KmlGroundOverlays) OrElse lKmlMaps.KmlGroundOverlays.Length = 0 Then
            ' A KML without ground overlays gives no tiles to build, so it is rejected.
            System.Windows.Forms.Cursor.Current = Cursors.Default
            Throw New Exception(My.Resources.Messages.NoImageInFile)
        End If

        '**** Get the projection and datum
        ' The web Mercator preset (EPSG:3857, once named "Popular Visualisation CRS / Mercator").
        Dim lProjectionPreset As XsdMap.projectionPresetType = Cartography.FunctionsMap.CopyProjectionPreset(Cartography.FunctionsXml.GetProjectionPresetByIdProjectionPreset(Cartography.App.gProjectionPresets, 3857))
        ' Projection and datum both come from the preset with id 3857; the datum is looked up
        ' through that preset's idDatum, and every corner of every overlay is projected with this
        ' pair.
        Dim lProjection As XsdMap.projectionType = lProjectionPreset.projection
        Dim lDatum As XsdDatums.datumType = Cartography.FunctionsXml.GetDatumById(Cartography.App.gDatums, Cartography.FunctionsXml.GetProjectionPresetByIdProjectionPreset(Cartography.App.gProjectionPresets, 3857).idDatum)

        '**** Loop into all images
        Dim lTiles As New ArrayList
        ' Each ground overlay becomes one Tile: its image is decoded, and its corners are read
        ' from the LatLonQuad when Kml22Extensions is set, otherwise from the LatLonBox, then
        ' converted to projected metres.
        For I = 0 To lKmlMaps.KmlGroundOverlays.Length - 1

            '**** Test the exit
            If mStop Then
                System.Windows.Forms.Cursor.Current = Cursors.Default
                Return Nothing
            End If

            '**** Open the file
            Dim lTile As New Tile
            Dim lFileInfoImage As New FileInfo(lKmlMaps.KmlGroundOverlays(I).KmlIconHref)
            ' The extension is compared lower-cased and without its dot, e.g. .PNG becomes png.
            ' The check runs before the file is located, so an unsupported href fails even when
            ' the file exists.
            If Array.IndexOf(ImgFreeimage.FunctionsFreeimage.GetLoadExtensions(False), lFileInfoImage.Extension.ToLower.Replace(".", "")) < 0 Then
                System.Windows.Forms.Cursor.Current = Cursors.Default
                Throw New Exception(My.Resources.Messages.NoSuppImageType.Replace("{0}", lFileInfoImage.Extension))
            End If
            If Not lFileInfoImage.Exists Then
                ' An href that does not resolve as given is retried relative to the KML's folder,
                ' which is where the files of an extracted KMZ land.
                lFileInfoImage = New FileInfo(App.DirSlash(lFileInfoKml.DirectoryName) & lKmlMaps.KmlGroundOverlays(I).KmlIconHref)
                If Not lFileInfoImage.Exists Then
                    System.Windows.Forms.Cursor.Current = Cursors.Default
                    Throw New Exception(My.Resources.Messages.ImgNoExists.Replace("{0}", lFileInfoImage.FullName))
                End If
            End If
            Dim lStreamReader As New IO.StreamReader(lFileInfoImage.FullName)
            Dim lImageFromFile As Image = Nothing
            Try
                ' The decoded image is copied into a new Bitmap so the tile keeps pixels that no
                ' longer depend on the stream. The Finally block then closes the stream and
                ' disposes the decoded image.
                lImageFromFile = Image.FromStream(lStreamReader.BaseStream, False, False)
                lTile.lImage = New Bitmap(lImageFromFile)
                lTile.lPixWidth = lImageFromFile.Size.Width
                lTile.lPixHeight = lImageFromFile.Size.Height
            Finally
                If lImageFromFile IsNot Nothing Then lImageFromFile.Dispose()
                lStreamReader.Close()
                lStreamReader.Dispose()
            End Try

            '**** Calculate the four coords
            If lKmlMaps.Kml22Extensions Then
                '**** See http://code.google.com/p/earth-api-samples/wiki/GroundOverlays

                '****** KmlQuad 
                Dim lKmlQuad As FunctionsKml.KmlLatLonQuadType = lKmlMaps.KmlGroundOverlays(I).KmlLatLonQuad
                ' Quad corners are read in degrees and converted to radians, longitude first, with
                ' zero height.
                lTile.lGeoCoordRadNW = New GeoCoordRad(Functions.DegToRad(CDbl(lKmlQuad.KmlQuadNWLon)), Functions.DegToRad(CDbl(lKmlQuad.KmlQuadNWLat)), 0)
                lTile.lGeoCoordRadNE = New GeoCoordRad(Functions.DegToRad(CDbl(lKmlQuad.KmlQuadNELon)), Functions.DegToRad(CDbl(lKmlQuad.KmlQuadNELat)), 0)
                lTile.lGeoCoordRadSE = New GeoCoordRad(Functions.DegToRad(CDbl(lKmlQuad.KmlQuadSELon)), Functions.DegToRad(CDbl(lKmlQuad.KmlQuadSELat)), 0)
                lTile.lGeoCoordRadSW = New GeoCoordRad(Functions.DegToRad(CDbl(lKmlQuad.KmlQuadSWLon)), Functions.DegToRad(CDbl(lKmlQuad.KmlQuadSWLat)), 0)

                '**** Calculate the Cartometers
                lTile.lCartMetersNW = lTile.lGeoCoordRadNW.ProjectionForward(lDatum, lProjection)
                lTile.lCartMetersNE = lTile.lGeoCoordRadNE.ProjectionForward(lDatum, lProjection)
                lTile.lCartMetersSE = lTile.lGeoCoordRadSE.ProjectionForward(lDatum, lProjection)
                lTile.lCartMetersSW = lTile.lGeoCoordRadSW.ProjectionForward(lDatum, lProjection)
                ' A corner that the projection cannot handle comes back as Nothing and fails the
                ' whole load.
                If IsNothing(lTile.lCartMetersNW) Or IsNothing(lTile.lCartMetersNE) Or IsNothing(lTile.lCartMetersSE) Or IsNothing(lTile.lCartMetersSW) Then
                    System.Windows.Forms.Cursor.Current = Cursors.Default
                    Throw New Exception(My.Resources.Messages.ErrCoordinate)
                End If

                '**** Calculate the rotation in radians
                Dim lBeta1 As Double = Atan((lTile.lCartMetersNE.Y - lTile.lCartMetersNW.Y) / (lTile.lCartMetersNE.X - lTile.lCartMetersNW.X))
                Dim lBeta2 As Double = Atan((lTile.lCartMetersSW.X - lTile.lCartMetersNW.X) / (lTile.lCartMetersNW.Y - lTile.lCartMetersSW.Y))
                lTile.lRotation = (lBeta1 + lBeta2) / 2

                '**** Calculate the map scale
                lTile.lScaleX = Sqrt((lTile.lCartMetersNE.Y - lTile.lCartMetersNW.Y) ^ 2 + (lTile.lCartMetersNE.X - lTile.lCartMetersNW.X) ^ 2) / lTile.lPixWidth
                lTile.lScaleY = Sqrt((lTile.lCartMetersSW.X - lTile.lCartMetersNW.X) ^ 2 + (lTile.lCartMetersNW.Y - lTile.lCartMetersSW.Y) ^ 2) / lTile.lPixHeight


            Else
                '**** See http://code.google.com/p/earth-api-samples/wiki/GroundOverlays
                '**** See http://en.wikipedia.org/wiki/KML

                '******* Rotated by KmlBoxRotation around its center
                Dim lKmlLatLonBox As FunctionsKml.KmlLatLonBoxType = lKmlMaps.KmlGroundOverlays(I).KmlLatLonBox
                ' The box is axis-aligned in degrees, and its rotation is given separately in
                ' degrees; it is converted to radians here and later applied to the projected
                ' corners.
                lTile.lRotation = Functions.DegToRad(CDbl(lKmlLatLonBox.KmlBoxRotation))

                '**** Into decimals
                lTile.lGeoCoordRadNW = New GeoCoordRad(Functions.DegToRad(CDbl(lKmlLatLonBox.KmlBoxWest)), Functions.DegToRad(CDbl(lKmlLatLonBox.KmlBoxNorth)), 0)
                lTile.lGeoCoordRadNE = New GeoCoordRad(Functions.DegToRad(CDbl(lKmlLatLonBox.KmlBoxEast)), Functions.DegToRad(CDbl(lKmlLatLonBox.KmlBoxNorth)), 0)
                lTile.lGeoCoordRadSE = New GeoCoordRad(Functions.DegToRad(CDbl(lKmlLatLonBox.KmlBoxEast)), Functions.DegToRad(CDbl(lKmlLatLonBox.KmlBoxSouth)), 0)
                lTile.lGeoCoordRadSW = New GeoCoordRad(Functions.DegToRad(CDbl(lKmlLatLonBox.KmlBoxWest)), Functions.DegToRad(CDbl(lKmlLatLonBox.KmlBoxSouth)), 0)

                '**** Calculate the Cartometers
                lTile.lCartMetersNW = lTile.lGeoCoordRadNW.ProjectionForward(lDatum, lProjection)
                lTile.lCartMetersNE = lTile.lGeoCoordRadNE.ProjectionForward(lDatum, lProjection)
                lTile.lCartMetersSE = lTile.lGeoCoordRadSE.ProjectionForward(lDatum, lProjection)
                lTile.lCartMetersSW = lTile.lGeoCoordRadSW.ProjectionForward(lDatum, lProjection)

                '**** Test
                If IsNothing(lTile.lCartMetersNW) Or IsNothing(lTile.lCartMetersNE) Or IsNothing(lTile.lCartMetersSE) Or IsNothing(lTile.lCartMetersSW) Then
                    System.Windows.Forms.Cursor.Current = Cursors.Default
                    Throw New Exception(My.Resources.Messages.ErrCoordinate)
                End If

                '**** Rotate: Calculate the center of the rectangle
                Dim lCartMetersCenter As New CartMeters(lTile.lCartMetersNW.X + (lTile.lCartMetersNE.X - lTile.lCartMetersNW.X) / 2, _
                                                        lTile.lCartMetersSW.Y + (lTile.lCartMetersNW.Y - lTile.lCartMetersSW.Y) / 2, 0)

                '**** Rotate the point by InteriorAngle around the center
                lTile.lCartMetersNW = Functions2D.RotatePoint(lTile.lCartMetersNW, lCartMetersCenter, lTile.lRotation)
                lTile.lCartMetersNE = Functions2D.RotatePoint(lTile.lCartMetersNE, lCartMetersCenter, lTile.lRotation)
                lTile.lCartMetersSE = Functions2D.RotatePoint(lTile.lCartMetersSE, lCartMetersCenter, lTile.lRotation)
                lTile.lCartMetersSW = Functions2D.RotatePoint(lTile.lCartMetersSW, lCartMetersCenter, lTile.lRotation)

                '**** Calculate the GeoCoord
                lTile.lGeoCoordRadNW = lTile.lCartMetersNW.ProjectionInverse(lDatum, lProjection)
                lTile.lGeoCoordRadNE = lTile.lCartMetersNE.ProjectionInverse(lDatum, lProjection)
                lTile.lGeoCoordRadSE = lTile.lCartMetersSE.ProjectionInverse(lDatum, lProjection)
                lTile.lGeoCoordRadSW = lTile.lCartMetersSW.ProjectionInverse(lDatum, lProjection)

                '**** Test
                If IsNothing(lTile.lGeoCoordRadNW) Or IsNothing(lTile.lGeoCoordRadNE) Or IsNothing(lTile.lGeoCoordRadSE) Or IsNothing(lTile.lGeoCoordRadSW) Then
                    ' As with the forward projection, a corner whose inverse cannot be computed
                    ' fails the load.
                    System.Windows.Forms.Cursor.Current = Cursors.Default
                    Throw New Exception(My.Resources.Messages.ErrCoordinate)
                End If

                '** Condider that the top should be always the shorter side
                lTile.lScaleX = Abs(lTile.lCartMetersNE.X - lTile.lCartMetersNW.X) / lTile.lPixWidth
                ' With the line above, scale takes the X spread of the rotated top edge over the
                ' pixel width and the Y spread of the rotated west edge over the pixel height; Abs
                ' keeps both positive whatever the corner order.
                lTile.lScaleY = Abs(lTile.lCartMetersNW.Y - lTile.lCartMetersSW.Y) / lTile.lPixHeight

            End If

            '**** Add to collection
            lTiles.Add(lTile)
            ' A collection is forced after each tile so memory from the temporary image objects
            ' can be reclaimed before the next image is decoded.
            GC.Collect()

            '**** Signal ProgressChanged Event
            RaiseEvent ProgressChanged(CInt(I * 100 / lKmlMaps.KmlGroundOverlays.Length), My.Resources.Messages.LoadingMap1)

        Next

        System.Windows.Forms.Cursor.Current = Cursors.Default
        ' All tiles go to GetImageFromTiles with the preset and datum used for their corners, the
        ' output JPEG path, the create-image flag and the JPEG quality from the tiling
        ' preferences; its result is what the caller gets.
        Return GetImageFromTiles(lTiles, lProjectionPreset, lDatum, lFilenameJpg, lCreateImage, App.gPreferences.tiling.tilJpegQuality)

    End Function

#End Region

#Region "Jnx"

    ''' <summary>
    ''' Same flow as the KMZ loader, for a JNX file. Each tile already carries its image, size and
    ''' bounding box, so tiles are axis-aligned with zero rotation and projected with the default
    ''' preset and the standard datum.
    ''' </summary>
    Friend Function LoadMapTiledFromJnx(ByVal lFilename As String, Optional ByVal lCreateImage As Boolean = True, Optional ByVal lBatchMode As Boolean = False) As MapAndImage

        System.Windows.Forms.Cursor.Current = Cursors.WaitCursor
        mStop = False

        Dim lFileInfo As New IO.FileInfo(lFilename)

        '**** Source directory
        Dim lSourceDirectory As String = Application.UserAppDataPath & "\tempMap\"
        Dim lDirInfo As New DirectoryInfo(lSourceDirectory)
        If Not lDirInfo.Exists Then
            System.IO.Directory.CreateDirectory(lSourceDirectory)
        End If

        '**** New filename
        Dim lFilenameJpg As String = IO.Path.ChangeExtension(IO.Path.Combine(lFileInfo.DirectoryName, lFileInfo.Name), App.cExtJpg)

        '**** If not to be overwriten and exists then end
        If Not lBatchMode And File.Exists(lFilenameJpg) Then
            System.Windows.Forms.Cursor.Current = Cursors.Default
            ' As for KMZ, the JPEG is named after the input, e.g. area.jpg for area.jnx; an
            ' existing one is kept unless the user picks Yes or batch mode is on.
            Dim lRes As DialogResult = MessageBox.Show(My.Resources.Messages.FileExists.Replace("{0}", lFilenameJpg), My.Resources.Messages.LoadMap, MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2)
            If lRes <> Windows.Forms.DialogResult.Yes Then
                Return Nothing
            End If
            System.Windows.Forms.Cursor.Current = Cursors.WaitCursor
        End If

        '**** Show the wait cursor
        System.Windows.Forms.Cursor.Current = Cursors.WaitCursor


        '***** Map
        Dim lJnxMaps As FunctionsJnx
        Try   '20130418
            ' No tile limit: the most detailed level of the file is read.
            lJnxMaps = New FunctionsJnx(Integer.MaxValue, lFilename)
        Catch ex As Exception
            System.Windows.Forms.Cursor.Current = Cursors.Default
            ' Reading failures are rethrown with a localized prefix and the reader's message.
            Throw New Exception(My.Resources.Messages.CannotOpenJnxFile & " - " & ex.Message)
        End Try

        '**** Get the projection and datum
        Dim lProjectionPreset As XsdMap.projectionPresetType = Cartography.FunctionsMap.SetProjectionPresetDefault()
        Dim lProjection As XsdMap.projectionType = lProjectionPreset.projection
        Dim lDatum As XsdDatums.datumType = App.gStdDatum

        '**** Loop into all images
        Dim lTiles As New ArrayList
        ' One Tile is made per JNX tile, in the order the reader returns them.
        For I = 0 To lJnxMaps.JnxTiles.Length - 1

            '**** Test the exit
            If mStop Then
                System.Windows.Forms.Cursor.Current = Cursors.Default
                Return Nothing
            End If

            Dim lTile As New Tile

            lTile.lPixWidth = lJnxMaps.JnxTiles(I).JnxImageWidth
            lTile.lPixHeight = lJnxMaps.JnxTiles(I).JnxImageHeight
            ' Image and pixel size come straight from the reader, with no decoding step or
            ' extension check as in the KML path.
            lTile.lImage = lJnxMaps.JnxTiles(I).JnxImage

            ' Corners come from the tile's SW and NE bounds and go to GeoCoordRad as given,
            ' without the degree-to-radian conversion the KML path applies. NW pairs the SW
            ' longitude with the NE latitude, and SE pairs the NE longitude with the SW latitude.
            lTile.lGeoCoordRadNW = New GeoCoordRad(lJnxMaps.JnxTiles(I).JnxLongitudeSW, lJnxMaps.JnxTiles(I).JnxLatitudeNE, 0)
            lTile.lGeoCoordRadNE = New GeoCoordRad(lJnxMaps.JnxTiles(I).JnxLongitudeNE, lJnxMaps.JnxTiles(I).JnxLatitudeNE, 0)
            lTile.lGeoCoordRadSE = New GeoCoordRad(lJnxMaps.JnxTiles(I).JnxLongitudeNE, lJnxMaps.JnxTiles(I).JnxLatitudeSW, 0)
            lTile.lGeoCoordRadSW = New GeoCoordRad(lJnxMaps.JnxTiles(I).JnxLongitudeSW, lJnxMaps.JnxTiles(I).JnxLatitudeSW, 0)

            '**** Calculate the Cartometers
            lTile.lCartMetersNW = lTile.lGeoCoordRadNW.ProjectionForward(App.gStdDatum, lProjection)
            lTile.lCartMetersNE = lTile.lGeoCoordRadNE.ProjectionForward(App.gStdDatum, lProjection)
            lTile.lCartMetersSE = lTile.lGeoCoordRadSE.ProjectionForward(App.gStdDatum, lProjection)
            lTile.lCartMetersSW = lTile.lGeoCoordRadSW.ProjectionForward(App.gStdDatum, lProjection)
            ' Tiles are north-up boxes, so rotation is zero and scale reduces to the box's width
            ' and height in metres over its pixel size.
            lTile.lRotation = 0

            ' For example, a tile 512 pixels wide spanning 1024 m from west to east gives 2 metres
            ' per pixel.
            lTile.lScaleX = Abs(CDbl(lTile.lCartMetersNE.X - lTile.lCartMetersNW.X)) / lTile.lPixWidth
            lTile.lScaleY = Abs(CDbl(lTile.lCartMetersNW.Y - lTile.lCartMetersSW.Y)) / lTile.lPixHeight

            '**** Add to collection
            lTiles.Add(lTile)
            GC.Collect()

            '**** Signal ProgressChanged Event
            RaiseEvent ProgressChanged(CInt(I * 100 / lJnxMaps.JnxTiles.Length), My.Resources.Messages.LoadingMap1)

        Next

        '**** Create the Jpeg and Png
        System.Windows.Forms.Cursor.Current = Cursors.Default
        ' The tiles, the default preset, the standard datum and the output path go to
        ' GetImageFromTiles, the same builder the KMZ loader ends with.
        Return GetImageFromTiles(lTiles, lProjectionPreset, lDatum, lFilenameJpg, lCreateImage, App.gPreferences.tiling.tilJpegQuality)

    End Function

#End Region

End Module
