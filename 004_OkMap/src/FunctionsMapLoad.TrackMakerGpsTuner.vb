' Imports georeferenced raster maps from two external formats into the application's map model and
' returns the map definition with its image. The TrackMaker path reads a container holding a
' header, grid settings, image descriptions and embedded image bytes. It derives a projection and
' datum from the grid, writes one chosen image beside the source file and georeferences it from
' two corner points. The GpsTuner path finds an external image, can copy it next to the source
' file, and takes its calibration points as they are, with the standard datum and the default
' projection. Both paths then compute forward and inverse coefficients and the map bounds, and
' each explicit throw first resets the wait cursor.
Imports System.IO
Imports System.Windows.Forms
Imports Cartography
Imports Cartography.XsdMap
Imports Cartography.XsdDatums
Imports WinForm
Imports Functions = Cartography.Functions

Partial Module FunctionsMapLoad

    ''' <summary>
    ''' Builds a map from a TrackMaker file. Interactive runs may prompt for which image to use and
    ''' whether to overwrite. In batch mode the first image is used and an existing image file is
    ''' overwritten silently. When lCreateImage is False, nothing is written and the returned image
    ''' is Nothing. A cancelled prompt or a refused overwrite returns Nothing instead of throwing.
    ''' Note that the optional parameters come in a different order here than in
    ''' LoadMapFromGpsTuner.
    ''' </summary>
    Friend Function LoadMapFromTrackMaker(lFilename As String, Optional lBatchMode As Boolean = False, Optional lCreateImage As Boolean = True) As MapAndImage
        Cursor.Current = Cursors.WaitCursor

        Dim lTrackMakerMaps As FunctionsTrackMaker
        Dim lFileInfo = New FileInfo(lFilename)

        Try
            ' The constructor parses the whole file, and any parse error is rewrapped with a
            ' localized prefix.
            lTrackMakerMaps = New FunctionsTrackMaker(lFilename)
        Catch ex As Exception
            Cursor.Current = Cursors.Default
            Throw New Exception(My.Resources.Messages.CannotOpenTrackMakerFile + " - " + ex.Message)
        End Try

        ' A file must both flag that it contains maps and report at least one. Otherwise there is
        ' nothing to extract.
        If Not lTrackMakerMaps.Header.map OrElse lTrackMakerMaps.Header.n_maps <= 0 Then
            Cursor.Current = Cursors.Default
            Throw New Exception(My.Resources.Messages.NoImageInFile)
        End If

        ' The projection is always derived from the first image's position, even if the user later
        ' picks another image.
        Dim lProj As projType = ImpostaProiezioniTrackMaker(lTrackMakerMaps.Grids, lTrackMakerMaps.Images)
        Dim lProjectionPreset As projectionPresetType = CopyProjectionPreset11(lProj)
        ' The preset is rejected if the copy gives Nothing or if its projection id is not one the
        ' cartography library accepts. This includes grid codes that leave the projection name
        ' empty.
        If IsNothing(lProjectionPreset) OrElse Not Cartography.FunctionsMap.IsValidProjection(lProjectionPreset.projection.idProjection) Then
            Cursor.Current = Cursors.Default
            Throw New Exception(My.Resources.Messages.ProjNotSupp.Replace("{0}", lProj.name))
        End If

        ' The datum is matched by the numeric TrackMaker datum code converted to text, looked up
        ' in the application's datum list.
        Dim lDatum = Cartography.FunctionsXml.GetDatumByNameTrackMaker(App.gDatums, lTrackMakerMaps.Grids.ndatum.ToString)
        If IsNothing(lDatum) Then
            Cursor.Current = Cursors.Default
            Throw New Exception(My.Resources.Messages.DatumNotSupp.Replace("{0}", lTrackMakerMaps.Grids.ndatum.ToString))
        End If

        ' 0-based: the first map unless the user picks another.
        Dim lIndexOfMap As Integer = 0
        Dim s As String = ""
        ' The map is only offered as a choice when running interactively and the file holds more
        ' than one map. Otherwise index 0 stays.
        If Not lBatchMode And lTrackMakerMaps.Header.map AndAlso lTrackMakerMaps.Header.n_maps > 1 Then
            Dim msg As String = My.Resources.Messages.ChooseMap + vbCrLf
            Dim w As Integer
            Dim v As Integer
            For w = 0 To lTrackMakerMaps.Header.n_maps - 1
                ' The list shown to the user is numbered from 1, so entry w+1 maps back to
                ' Images(w).
                msg = msg + (w + 1).ToString + " - " + lTrackMakerMaps.Images(w).name_map + vbCrLf
            Next
            Cursor.Current = Cursors.Default
Choose:
            ' A cancelled or empty answer aborts the load. Non-numeric or out-of-range answers
            ' loop back to the prompt. For example, with 3 maps, "4" asks again and "2" selects
            ' index 1.
            s = InputBox(msg, My.Resources.Messages.LoadMap, "1")
            If s = "" Then Return Nothing
            If Not Integer.TryParse(s, v) Then
                GoTo Choose
            End If
            If CInt(s) < 1 Or CInt(s) > lTrackMakerMaps.Header.n_maps Then
                GoTo Choose
            End If
            If CInt(s) = 0 Then Return Nothing
            lIndexOfMap = CInt(s) - 1
        End If

        Cursor.Current = Cursors.WaitCursor

        ' The output image goes into the source file's folder. Any directory part of the stored
        ' image name is dropped, and only its file name is kept.
        Dim lImgFilenameToCreate = New FileInfo(App.DirSlash(lFileInfo.DirectoryName) + Path.GetFileName(lTrackMakerMaps.Images(lIndexOfMap).name_map))
        ' The extension is lowercased and stripped of its dot before being checked against the
        ' loadable types. An unsupported type fails before anything is written.
        If Array.IndexOf(ImgFreeimage.FunctionsFreeimage.GetLoadExtensions(False), lImgFilenameToCreate.Extension.ToLower.Replace(".", "")) < 0 Then
            Cursor.Current = Cursors.Default
            Throw New Exception(My.Resources.Messages.NoSuppImageType.Replace("{0}", lImgFilenameToCreate.Extension))
        End If
        If Not lBatchMode And lImgFilenameToCreate.Exists Then
            Cursor.Current = Cursors.Default
            ' The default button is No, so confirming an overwrite takes a deliberate choice.
            If MessageBox.Show(My.Resources.Messages.FileExists.Replace("{0}", lImgFilenameToCreate.FullName), My.Resources.Messages.LoadMap, MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = System.Windows.Forms.DialogResult.No Then
                Return Nothing
            End If
            Cursor.Current = Cursors.WaitCursor
        End If

        ' The embedded bytes are decoded only to learn the pixel size and, if requested, to save
        ' them to disk. The decoded bitmap and stream are released right away, and the saved file
        ' is reopened at the end.
        Dim lImgStream As New MemoryStream(lTrackMakerMaps.ImagesBytes(lIndexOfMap).ImageContents)
        Dim lImg = Image.FromStream(lImgStream)
        Dim lImgWidth As Integer = lImg.Size.Width
        Dim lImgHeight As Integer = lImg.Size.Height
        If lCreateImage Then lImg.Save(lImgFilenameToCreate.FullName)
        lImg.Dispose()
        lImgStream.Close()
        lImgStream.Dispose()

        Dim lMap As XsdMap.map = New XsdMap.map
        lMap.filename = lImgFilenameToCreate.Name
        lMap.metadata.desc = lTrackMakerMaps.Images(lIndexOfMap).comments
        lMap.size.width = lImgWidth
        lMap.size.height = lImgHeight
        lMap.gridGeo = Cartography.FunctionsMap.SetGridGeoDefault
        lMap.gridMet = Cartography.FunctionsMap.SetGridMetDefault
        ' Projection is set field by field rather than from a predefined one.
        lMap.datum = Cartography.FunctionsMap.CopyDatum(lDatum)
        lMap.projectionPreset = lProjectionPreset

        ' Two control points pin the image corners. Pixel (0,0) sits at gposx/gposy, and the
        ' bottom-right pixel sits at gposx+gwidth / gposy-gheight. For example, with a 1000x500
        ' image, gposx 10, gposy 45, gwidth 2 and gheight 1, pixel (1000,500) maps to lon 12, lat
        ' 44.
        Dim lGrefPnt As New XsdMap.grefpntType
        lGrefPnt.x = 0
        lGrefPnt.y = 0
        lGrefPnt.lon = lTrackMakerMaps.Images(lIndexOfMap).gposx
        lGrefPnt.lat = lTrackMakerMaps.Images(lIndexOfMap).gposy
        lMap.gref.grefpntCollection.Add(lGrefPnt)
        lGrefPnt = New XsdMap.grefpntType
        lGrefPnt.x = lMap.size.width
        lGrefPnt.y = lMap.size.height
        lGrefPnt.lon = lTrackMakerMaps.Images(lIndexOfMap).gposx + lTrackMakerMaps.Images(lIndexOfMap).gwidth
        lGrefPnt.lat = lTrackMakerMaps.Images(lIndexOfMap).gposy - lTrackMakerMaps.Images(lIndexOfMap).gheight
        lMap.gref.grefpntCollection.Add(lGrefPnt)

        Try
            ' Forward coefficients are computed before inverse ones. Any failure is rethrown with
            ' only its message, after resetting the cursor.
            Cartography.FunctionsMap.EvaluateCoeffFor(lMap)
            Cartography.FunctionsMap.EvaluateCoeffInv(lMap)
        Catch ex As Exception
            Cursor.Current = Cursors.Default
            Throw New Exception(ex.Message)
        End Try

        ' Bounds are evaluated only after both coefficient sets exist. A False result aborts the
        ' load.
        If Not Cartography.FunctionsMap.EvaluateCoverMap(lMap) Then
            Cursor.Current = Cursors.Default
            Throw New Exception(My.Resources.Messages.UnableComputeMapBounds)
        End If

        Cursor.Current = Cursors.Default
        Dim lMapImage As ImgFreeimage.ImgFreeimage = Nothing
        ' The image object is opened from the file just saved, so it exists only when lCreateImage
        ' wrote that file.
        If lCreateImage Then lMapImage = New ImgFreeimage.ImgFreeimage(lImgFilenameToCreate.FullName)
        Return New MapAndImage With {.lMap = lMap, .lMapImage = lMapImage}

    End Function

    ''' <summary>
    ''' Maps TrackMaker grid settings to a projection. It starts from the grid's false
    ''' easting/northing, origin longitude and scale, with zero latitude and azimuth values. The
    ''' grid code then overrides these. Codes with an empty case, and any code not listed, keep
    ''' those grid values and an empty name.
    ''' </summary>
    Private Function ImpostaProiezioniTrackMaker(lGrids As FunctionsTrackMaker.gridType, lImages As FunctionsTrackMaker.imagesType()) As XsdMap.projType
        Dim lProj As XsdMap.projType = New XsdMap.projType
        lProj.name = ""
        lProj.falseEasting = lGrids.falseeast
        lProj.falseNorthing = lGrids.falsenorthing
        lProj.centerLon = lGrids.origin
        lProj.centerLat = 0.0
        lProj.scaleX = lGrids.scale1
        lProj.scaleY = lGrids.scale1
        lProj.centerLineAzimuth = 0.0
        lProj.centerLineBearing = 0.0
        lProj.firstStdLat = 0.0
        lProj.secondStdLat = 0.0

        Select Case lGrids.ngrid
            Case 0 ' UTM-U.T.M. (offshore)
                lProj.name = "Transverse Mercator"
                lProj.centerLat = 0.0
                lProj.falseEasting = 500000.0
                ' The false northing depends on the hemisphere of the first image. It is 0 when
                ' gposy is zero or above, and 10000000 when it is below.
                lProj.falseNorthing = CInt(IIf(lImages(0).gposy >= 0, 0, 10000000))
                ' The central meridian is found from the first image's longitude. For gposx 9.5:
                ' zone 1, centralMeridian 32, centerLon (32-31)*6+3 = 9. For gposx -9.5: zone 1,
                ' centralMeridian 29, centerLon -9.
                Dim zone As Integer = Math.Abs(CInt(Math.Truncate(lImages(0).gposx / 6)))
                Dim centralMeridian As Integer = IIf(lImages(0).gposx > 0, Int(30.0) + zone + 1, Int(30.0) - zone)
                lProj.centerLon = ((centralMeridian - Int(30.0) - 1) * 6) + Int(3.0)
                lProj.scaleX = 0.9996
                lProj.scaleY = 0.9996
            ' Only the name is set here. All other parameters stay as read from the grid.
            Case 1 ' COORDINATE GEOGRAFICHE -geographical
                lProj.name = "Transverse Mercator"
            Case 2 ' EVERETH
                lProj.name = "Transverse Mercator"
                lProj.centerLat = -41
                lProj.falseEasting = 2510000
                lProj.falseNorthing = 6023150
                lProj.centerLon = 173
                lProj.scaleX = 1
                lProj.scaleY = 1
            Case 3
                lProj.name = "Hotine Oblique Mercator"
                lProj.centerLat = 46.9524055555556D
                lProj.falseEasting = 600000
                lProj.falseNorthing = 200000
                lProj.centerLon = 7.43958333333333D
                lProj.scaleX = 1
                lProj.scaleY = 1
            Case 4 ' BNG BRITISH NATIONAL GRID 
            Case 5 ' NATIONAL GRID OF GREAT BRITAIN
                lProj.name = "Transverse Mercator"
                lProj.centerLat = 49
                lProj.falseEasting = 400000
                lProj.falseNorthing = -100000
                lProj.centerLon = -2
                lProj.scaleX = 0.9996012717
                lProj.scaleY = 0.9996012717
            Case 6 ' IRISH GRID
                lProj.name = "Transverse Mercator"
                lProj.centerLat = 53.5
                lProj.falseEasting = 200000
                lProj.falseNorthing = 250000
                lProj.centerLon = -8
                lProj.scaleX = 1.000035
                lProj.scaleY = 1.000035
            Case 7 ' RT38 = 7 (if constants: 1500000/0.9999/0/0/15 used)
            Case 8 ' BONNE ZONES (centre 0 to 21 W then 0 to 58 E) DKL ?
                lProj.name = "Transverse Mercator"
                lProj.centerLat = 0.0
                lProj.falseEasting = 3500000
                lProj.falseNorthing = 0
                lProj.centerLon = 27
                lProj.scaleX = 1.0
                lProj.scaleY = 1.0
            Case 9 ' GAUSS BOAGA WEST ZONE
                lProj.name = "Transverse Mercator"
                lProj.centerLat = 0.0
                lProj.falseEasting = 400000
                lProj.falseNorthing = 5000000
                ' The central longitude is the odd integer at or below the first image's longitude
                ' when it is positive. For example, gposx 9.7 gives 4*2+1 = 9.
                lProj.centerLon = Math.Truncate(lImages(0).gposx / 2) * 2 + 1
                lProj.scaleX = 0.9999995
                lProj.scaleY = 0.9999995
            Case 10 ' GAUSS BOAGA EAST ZONE
                lProj.name = "Transverse Mercator"
                lProj.centerLat = 0.0
                lProj.falseEasting = 200000
                lProj.falseNorthing = 5000000
                ' The central longitude is the integer part of the first image's longitude plus
                ' one half. For example, gposx 12.3 gives 12.5.
                lProj.centerLon = Math.Truncate(lImages(0).gposx) + 0.5
                lProj.scaleX = 0.9999995
                lProj.scaleY = 0.9999995
            Case 11 ' GAUSS GAUSS-CONFORMAL
            Case 12 ' OS different
                lProj.name = "Transverse Mercator"
                'nota bene LANDRANGER the centres are
                '52 meters too north
                'a varying amount of meters too east up to a maximum of 
                'East of 96 meters in northumberland (ref nt880441)
                '263 meters too west in cornwal
                'measured on sheet 110 using bing maps.
                'so slightly too west on the NTF
                lProj.centerLat = 49
                lProj.falseEasting = 400000
                lProj.falseNorthing = -100000
                lProj.centerLon = -2
                lProj.scaleX = 0.9996012717
                lProj.scaleY = 0.9996012717
            Case 13 'LCC custom made for PDF
            Case 14 ' GAUSS-KRUGER
        End Select

        Return lProj

    End Function

    ''' <summary>
    ''' Builds a map from a GpsTuner file and its separate image. When lCreateImage is True, the
    ''' image is copied into the GpsTuner file's folder if it lives elsewhere. The returned image
    ''' object is always opened, whatever the value of lCreateImage. Refusing an overwrite returns
    ''' Nothing.
    ''' </summary>
    Friend Function LoadMapFromGpsTuner(lFilename As String, Optional lCreateImage As Boolean = True, Optional lBatchMode As Boolean = False) As MapAndImage
        Cursor.Current = Cursors.WaitCursor

        Dim lGt As FunctionsGpsTuner
        Dim lFileInfo = New FileInfo(lFilename)

        Try
            lGt = New FunctionsGpsTuner(lFilename)
        Catch ex As Exception
            Cursor.Current = Cursors.Default
            Throw New Exception(My.Resources.Messages.CannotOpenGpsTunerFile + " - " + ex.Message)
        End Try

        ' The image path comes from the parsed file. Its extension is checked before checking
        ' whether it exists, so an unsupported type fails even if the file is missing.
        Dim lImgFile As FileInfo = New FileInfo(lGt.GpsTunerImageFileName)
        If Array.IndexOf(ImgFreeimage.FunctionsFreeimage.GetLoadExtensions(False), lImgFile.Extension.ToLower.Replace(".", "")) < 0 Then
            Cursor.Current = Cursors.Default
            Throw New Exception(My.Resources.Messages.NoSuppImageType.Replace("{0}", lImgFile.Extension))
        End If
        ' If the stored path does not exist, the same file name is tried in the GpsTuner file's
        ' own folder.
        If Not lImgFile.Exists Then
            lImgFile = New FileInfo(App.DirSlash(lFileInfo.DirectoryName) + lImgFile.Name)
            If Not lImgFile.Exists Then
                Cursor.Current = Cursors.Default
                Throw New Exception(My.Resources.Messages.ImgNoExists.Replace("{0}", lImgFile.FullName))
            End If
        End If

        If lCreateImage Then
            ' No copy is made when the image already sits in the GpsTuner file's folder. In batch
            ' mode, an existing target is overwritten without asking.
            If Not lFileInfo.DirectoryName = lImgFile.DirectoryName Then
                If File.Exists(App.DirSlash(lFileInfo.DirectoryName) + lImgFile.Name) Then
                    If Not lBatchMode Then
                        Cursor.Current = Cursors.Default
                        If MessageBox.Show(My.Resources.Messages.FileExists.Replace("{0}", App.DirSlash(lFileInfo.DirectoryName) + lImgFile.Name), My.Resources.Messages.LoadMap, MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = System.Windows.Forms.DialogResult.Yes Then

                        Else
                            Return Nothing
                        End If
                        Cursor.Current = Cursors.WaitCursor
                    End If
                End If
                Dim source As String = lImgFile.FullName
                Dim dest As String = App.DirSlash(lFileInfo.DirectoryName) + lImgFile.Name
                Try
                    ' Copying with overwrite enabled replaces a target the user has already
                    ' accepted, or one found in batch mode.
                    File.Copy(source, dest, True)
                Catch ex As Exception
                    Cursor.Current = Cursors.Default
                    Throw New Exception(My.Resources.Messages.FileErrCopy.Replace("{0}", source).Replace("{1}", dest) + ": " + ex.Message)
                End Try
            End If
        End If

        Cursor.Current = Cursors.WaitCursor

        Dim lImg As ImgFreeimage.ImgFreeimage = Nothing
        Dim lImgSize As Size = Nothing
        Try
            ' Image is opened to read its size and is handed back with the map. The failure path
            ' releases it.
            lImg = New ImgFreeimage.ImgFreeimage(App.DirSlash(lFileInfo.DirectoryName) + lImgFile.Name)
            lImgSize = lImg.GetSize
        Catch ex As Exception
            If Not IsNothing(lImg) Then lImg.Dispose()
            Cursor.Current = Cursors.Default
            Throw New Exception(My.Resources.Messages.CannotOpenImgFile.Replace("{0}", lImgFile.Name) + " - " + ex.Message)
        End Try

        Dim lMap As XsdMap.map = New XsdMap.map
        lMap.filename = lImgFile.Name
        lMap.size.width = lImgSize.Width
        lMap.size.height = lImgSize.Height
        lMap.gridGeo = Cartography.FunctionsMap.SetGridGeoDefault
        lMap.gridMet = Cartography.FunctionsMap.SetGridMetDefault
        ' GpsTuner files carry no datum or projection here, so the application's standard datum
        ' and default projection preset are used.
        lMap.datum = Cartography.FunctionsMap.CopyDatum(App.gStdDatum)
        lMap.projectionPreset = Cartography.FunctionsMap.SetProjectionPresetDefault

        Dim i As Integer
        ' Every calibration point is copied unchanged, in file order. Their count and layout
        ' decide whether the coefficient steps below succeed.
        For i = 0 To lGt.GpsTunerGrefPntCollection.Length - 1
            Dim lGrefPnt As New XsdMap.grefpntType
            lGrefPnt.x = lGt.GpsTunerGrefPntCollection(i).x
            lGrefPnt.y = lGt.GpsTunerGrefPntCollection(i).y
            lGrefPnt.lon = lGt.GpsTunerGrefPntCollection(i).lon
            lGrefPnt.lat = lGt.GpsTunerGrefPntCollection(i).lat
            lMap.gref.grefpntCollection.Add(lGrefPnt)
        Next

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

        Cursor.Current = Cursors.Default
        ' Ownership of the opened image passes to the caller along with the map.
        Return New MapAndImage With {.lMap = lMap, .lMapImage = lImg}

    End Function

End Module
