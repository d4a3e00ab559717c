' Builds a georeferenced map from one of two sidecar formats: a world file beside an image, or an
' Ozi .Map file. For a world file, a four-step dialog wizard fills the shared App.gTmp* globals
' with the coordinate system, projection, datum and grids. Four pixel positions are then pushed
' through the world file's affine terms to give latitude and longitude reference points. For an
' Ozi file, the projection, datum and reference points come from the parsed file, and the image
' may first be copied next to it. Both paths then call EvaluateCoeffFor, EvaluateCoeffInv and
' EvaluateCoverMap, and return a MapAndImage holding the map and any image left open. Failures
' throw an Exception with a localized message, while a user cancel returns Nothing.
Imports Cartography
Imports Cartography.XsdConversionUnits
Imports Cartography.XsdDatums
Imports Cartography.XsdMap
Imports Cartography.FunctionsCoord
Imports Cartography.FunctionsMap
Imports WinForm
Imports Functions = Cartography.Functions

Partial Module FunctionsMapLoad

    ''' <summary>
    ''' Carica in memoria la mappa caricato da world file e ritorna i parametri di ancoraggio.
    ''' </summary>
    ''' <param name="lFilename">Nome del file generico di cui carica la mappa.</param>
    Friend Function LoadMapFromWorldFile(ByVal lFilename As String) As MapAndImage
        Dim lFinfo As System.IO.FileInfo
        Dim lExtension As String
        Dim lImgFileName As String
        Dim lImgFinfo As System.IO.FileInfo
        Dim lForm() As Form
        Dim n As Integer
        Dim lMapOut As map
        Dim lWorldFile As FunctionsWorldFile
        Dim lPix1 As FunctionsCoord.GeoCoordRad
        Dim lPix2 As FunctionsCoord.GeoCoordRad
        Dim lPix3 As FunctionsCoord.GeoCoordRad
        Dim lPix4 As FunctionsCoord.GeoCoordRad
        Dim lConversionUnit As conversionUnitType = Nothing

        Dim lImg As ImgFreeimage.ImgFreeimage = Nothing
        Dim lSize As Size

        ' The wait cursor stays on through the checks below. Each explicit Throw in this function
        ' first puts the default cursor back.
        Windows.Forms.Cursor.Current = Cursors.WaitCursor

        lFinfo = New System.IO.FileInfo(lFilename)
        ' Turns the world file's lowercased extension into the matching image extension. An empty
        ' result means there is no match, and the load stops with the unsupported-type message.
        lExtension = Cartography.FunctionsMap.GetImgFromWorldFileExtension(lFinfo.Extension.ToLower)
        If lExtension = "" Then
            Windows.Forms.Cursor.Current = Cursors.Default
            Throw New Exception(My.Resources.Messages.NoSuppImageType.Replace("{0}", lFinfo.Extension))
        End If
        ' The image must sit in the world file's own folder and have the same base name, with only
        ' the extension swapped.
        lImgFileName = App.FileNoExt(lFinfo.Name) & lExtension
        lImgFinfo = New System.IO.FileInfo(App.DirSlash(lFinfo.DirectoryName) & lImgFileName)
        If Not lImgFinfo.Exists Then
            Windows.Forms.Cursor.Current = Cursors.Default
            Throw New Exception(My.Resources.Messages.ImgNoExists.Replace("{0}", lImgFinfo.FullName))
        End If


        Windows.Forms.Cursor.Current = Cursors.Default
        ' The four dialogs form a wizard. They share no references and exchange their choices only
        ' through the App.gTmp* globals that are seeded just below.
        ReDim lForm(3)
        lForm(0) = New frmSelectCoordSystem()
        lForm(1) = New frmSelectProjectionPreset()
        lForm(2) = New frmSelectDatum()
        lForm(3) = New frmSelectProjection()

        ' These defaults are set before the wizard opens, so the first dialog starts from a
        ' geographic system, the default preset, the standard datum and default grids.
        App.gTmpCoordSystem = FunctionsWkt.CoordSystemType.Geographic
        App.gTmpProjectionPreset = Cartography.FunctionsMap.SetProjectionPresetDefault()
        App.gTmpDatum = Functions.ObjectCopy(App.gStdDatum)
        App.gTmpGridGeo = Cartography.FunctionsMap.SetGridGeoDefault()
        App.gTmpGridMet = Cartography.FunctionsMap.SetGridMetDefault()
        n = 0
        ' Each pass resets gTmpOperation to Cancel, so a dialog closed without a choice counts as
        ' a cancel. PreviousStep and NextStep move the index, and any other result (Confirm or
        ' Cancel) leaves the loop. gTmpFirst is true only at index 0 and gTmpLast only at index 3,
        ' which tells a dialog where it sits in the sequence.
        Do
            App.gTmpOperation = App.eOperation.Cancel
            App.gTmpFirst = (n = LBound(lForm))
            App.gTmpLast = (n = UBound(lForm))
            App.gTmpCancel = True
            App.gTmpEnd = True
            lForm(n).ShowDialog()
            If App.gTmpOperation = App.eOperation.PreviousStep Then
                n -= 1
            ElseIf App.gTmpOperation = App.eOperation.NextStep Then
                n += 1
            Else
                Exit Do
            End If
        Loop
        ' Only Confirm goes on to build a map. A cancel returns Nothing without an exception, so
        ' callers must test for Nothing.
        If App.gTmpOperation <> App.eOperation.Confirm Then Return Nothing

        Windows.Forms.Cursor.Current = Cursors.WaitCursor

        ' The conversion unit is looked up only for projected systems (the unit of the chosen
        ' projection). The world file's terms are in that unit, as the inverse projection takes them.
        If App.gTmpCoordSystem = FunctionsWkt.CoordSystemType.Projected Then
            lConversionUnit = Cartography.FunctionsXml.GetConversionUnitById(Cartography.App.gConversionUnits, App.gTmpProjectionPreset.projection.idUnit, "length")
        End If
        Try
            ' Wraps any parse failure in the CannotOpenWorldFile message and appends the original
            ' message text.
            lWorldFile = New FunctionsWorldFile(lFilename)
        Catch ex As Exception
            Windows.Forms.Cursor.Current = Cursors.Default
            Throw New Exception(My.Resources.Messages.CannotOpenWorldFile & " - " & ex.Message)
        End Try

        lMapOut = New map
        lMapOut.filename = lImgFileName

        Try
            ' The image is opened to read its pixel size and is handed back with the map.
            lImg = New ImgFreeimage.ImgFreeimage(App.DirSlash(lFinfo.DirectoryName) & lMapOut.filename)
            lSize = lImg.GetSize
        Catch ex As Exception
            ' If the constructor threw, lImg is still Nothing. If GetSize threw, the half-opened
            ' image is disposed here before the error is rethrown.
            If Not IsNothing(lImg) Then lImg.Dispose()
            Windows.Forms.Cursor.Current = Cursors.Default
            Throw New Exception(My.Resources.Messages.CannotOpenWorldFileMap.Replace("{0}", App.DirSlash(lFinfo.DirectoryName) & lMapOut.filename) & " - " & ex.Message)
        End Try
        ' The pixel size read from the image decides where the reference points are placed below.
        lMapOut.size.width = lSize.Width
        lMapOut.size.height = lSize.Height

        ' The grids, datum and projection all come from the wizard's results, not from the world
        ' file.
        lMapOut.gridGeo = App.gTmpGridGeo
        lMapOut.gridMet = App.gTmpGridMet

        lMapOut.datum = Cartography.FunctionsMap.CopyDatum(App.gTmpDatum)
        lMapOut.projectionPreset = App.gTmpProjectionPreset

        ' Four reference points are created at pixels (0,0), (W,H), (3W/4,H/4) and (W/4,3H/4). The
        ' last two lie off the (0,0)-(W,H) diagonal, so the four points never fall on one line.
        Dim lPntTmp As grefpntType

        lPntTmp = New grefpntType()
        Dim lpix_Xmp1 As Integer = 0
        Dim lpix_ymp1 As Integer = 0
        ' Worked example in the geographic branch: take PixelSizeX 0.001, PixelSizeY -0.001, both
        ' rotations 0, CoordinateX 10 and CoordinateY 45. Pixel (0,0) gives X 10 and Y 45 in
        ' degrees.
        If App.gTmpCoordSystem = FunctionsWkt.CoordSystemType.Projected Then
            ' Standard world-file affine mapping: X = x*PixelSizeX + y*RotationX + CoordinateX, Y
            ' = y*PixelSizeY + x*RotationY + CoordinateY. In metric mode the inverse projection
            ' turns the point, in the projection's unit, into latitude and longitude.
            Dim lCM As New FunctionsCoord.CartMeters(lpix_Xmp1 * lWorldFile.PixelSizeX + lpix_ymp1 * lWorldFile.RotationX + lWorldFile.CoordinateX, _
                                                     lpix_ymp1 * lWorldFile.PixelSizeY + lpix_Xmp1 * lWorldFile.RotationY + lWorldFile.CoordinateY)
            lPix1 = lCM.ProjectionInverse(App.gTmpDatum, App.gTmpProjectionPreset.projection)
        Else
            lPix1 = New FunctionsCoord.GeoCoordRad(DegToRad(lpix_Xmp1 * lWorldFile.PixelSizeX + lpix_ymp1 * lWorldFile.RotationX + lWorldFile.CoordinateX), _
                                                   DegToRad(lpix_ymp1 * lWorldFile.PixelSizeY + lpix_Xmp1 * lWorldFile.RotationY + lWorldFile.CoordinateY))
        End If
        ' Only the ProjectionInverse branch can yield Nothing here. That case is reported as a
        ' coordinate error.
        If IsNothing(lPix1) Then
            Windows.Forms.Cursor.Current = Cursors.Default
            Throw New Exception(My.Resources.Messages.ErrCoordinate)
        End If
        ' Each reference point stores the pixel position together with its latitude and longitude
        ' converted back to degrees.
        lPntTmp.x = lpix_Xmp1
        lPntTmp.y = lpix_ymp1
        lPntTmp.lon = RadToDeg(lPix1.Longitude)
        lPntTmp.lat = RadToDeg(lPix1.Latitude)
        lMapOut.gref.grefpntCollection.Add(lPntTmp)

        lPntTmp = New grefpntType()
        ' The second point uses the full width and height, not W-1 and H-1. With the example terms
        ' and an image of 1000x800, X = 1000*0.001+10 = 11 and Y = 800*(-0.001)+45 = 44.2.
        lpix_Xmp1 = lSize.Width
        lpix_ymp1 = lSize.Height
        If App.gTmpCoordSystem = FunctionsWkt.CoordSystemType.Projected Then
            Dim lCM As New FunctionsCoord.CartMeters(lpix_Xmp1 * lWorldFile.PixelSizeX + lpix_ymp1 * lWorldFile.RotationX + lWorldFile.CoordinateX, _
                                                     lpix_ymp1 * lWorldFile.PixelSizeY + lpix_Xmp1 * lWorldFile.RotationY + lWorldFile.CoordinateY)
            lPix2 = lCM.ProjectionInverse(App.gTmpDatum, App.gTmpProjectionPreset.projection)
        Else
            lPix2 = New FunctionsCoord.GeoCoordRad(DegToRad(lpix_Xmp1 * lWorldFile.PixelSizeX + lpix_ymp1 * lWorldFile.RotationX + lWorldFile.CoordinateX), _
                                                   DegToRad(lpix_ymp1 * lWorldFile.PixelSizeY + lpix_Xmp1 * lWorldFile.RotationY + lWorldFile.CoordinateY))
        End If
        If IsNothing(lPix2) Then
            Windows.Forms.Cursor.Current = Cursors.Default
            Throw New Exception(My.Resources.Messages.ErrCoordinate)
        End If
        lPntTmp.x = lpix_Xmp1
        lPntTmp.y = lpix_ymp1
        lPntTmp.lon = RadToDeg(lPix2.Longitude)
        lPntTmp.lat = RadToDeg(lPix2.Latitude)
        lMapOut.gref.grefpntCollection.Add(lPntTmp)

        lPntTmp = New grefpntType()
        ' The / operator produces a Double, and assigning it to an Integer rounds to even. A width
        ' of 1001 gives 3003/4 = 750.75, which becomes 751. A height of 10 gives 2.5, which
        ' becomes 2.
        lpix_Xmp1 = lSize.Width * 3 / 4
        lpix_ymp1 = lSize.Height / 4
        If App.gTmpCoordSystem = FunctionsWkt.CoordSystemType.Projected Then
            Dim lCM As New FunctionsCoord.CartMeters(lpix_Xmp1 * lWorldFile.PixelSizeX + lpix_ymp1 * lWorldFile.RotationX + lWorldFile.CoordinateX, _
                                                     lpix_ymp1 * lWorldFile.PixelSizeY + lpix_Xmp1 * lWorldFile.RotationY + lWorldFile.CoordinateY)
            lPix3 = lCM.ProjectionInverse(App.gTmpDatum, App.gTmpProjectionPreset.projection)
        Else
            lPix3 = New FunctionsCoord.GeoCoordRad(DegToRad(lpix_Xmp1 * lWorldFile.PixelSizeX + lpix_ymp1 * lWorldFile.RotationX + lWorldFile.CoordinateX), _
                                                   DegToRad(lpix_ymp1 * lWorldFile.PixelSizeY + lpix_Xmp1 * lWorldFile.RotationY + lWorldFile.CoordinateY))
        End If
        If IsNothing(lPix3) Then
            Windows.Forms.Cursor.Current = Cursors.Default
            Throw New Exception(My.Resources.Messages.ErrCoordinate)
        End If
        lPntTmp.x = lpix_Xmp1
        lPntTmp.y = lpix_ymp1
        lPntTmp.lon = RadToDeg(lPix3.Longitude)
        lPntTmp.lat = RadToDeg(lPix3.Latitude)
        lMapOut.gref.grefpntCollection.Add(lPntTmp)

        lPntTmp = New grefpntType()
        ' This is the mirror of the third point. Between them, the two inner points cover the
        ' other diagonal of the image.
        lpix_Xmp1 = lSize.Width / 4
        lpix_ymp1 = lSize.Height * 3 / 4
        If App.gTmpCoordSystem = FunctionsWkt.CoordSystemType.Projected Then
            Dim lCM As New FunctionsCoord.CartMeters(lpix_Xmp1 * lWorldFile.PixelSizeX + lpix_ymp1 * lWorldFile.RotationX + lWorldFile.CoordinateX, _
                                                     lpix_ymp1 * lWorldFile.PixelSizeY + lpix_Xmp1 * lWorldFile.RotationY + lWorldFile.CoordinateY)
            lPix4 = lCM.ProjectionInverse(App.gTmpDatum, App.gTmpProjectionPreset.projection)
        Else
            lPix4 = New FunctionsCoord.GeoCoordRad(DegToRad(lpix_Xmp1 * lWorldFile.PixelSizeX + lpix_ymp1 * lWorldFile.RotationX + lWorldFile.CoordinateX), _
                                                   DegToRad(lpix_ymp1 * lWorldFile.PixelSizeY + lpix_Xmp1 * lWorldFile.RotationY + lWorldFile.CoordinateY))
        End If
        If IsNothing(lPix4) Then
            Windows.Forms.Cursor.Current = Cursors.Default
            Throw New Exception(My.Resources.Messages.ErrCoordinate)
        End If
        lPntTmp.x = lpix_Xmp1
        lPntTmp.y = lpix_ymp1
        lPntTmp.lon = RadToDeg(lPix4.Longitude)
        lPntTmp.lat = RadToDeg(lPix4.Latitude)
        lMapOut.gref.grefpntCollection.Add(lPntTmp)

        ' Both coefficient sets are computed from the same four reference points. A failure is
        ' rethrown with only its message text.
        Try
            Cartography.FunctionsMap.EvaluateCoeffFor(lMapOut)
            Cartography.FunctionsMap.EvaluateCoeffInv(lMapOut)
        Catch ex As Exception
            Windows.Forms.Cursor.Current = Cursors.Default
            Throw New Exception(ex.Message)
        End Try

        ' A False result from EvaluateCoverMap means the map's bounds could not be derived from
        ' the coefficients, and the load stops.
        If Not EvaluateCoverMap(lMapOut) Then
            Windows.Forms.Cursor.Current = Cursors.Default
            Throw New Exception(My.Resources.Messages.UnableComputeMapBounds)
        End If

        Windows.Forms.Cursor.Current = Cursors.Default
        ' The image is not disposed on success. The caller receives it open inside MapAndImage.
        Return New MapAndImage With {.lMap = lMapOut, .lMapImage = lImg}

    End Function

    ''' <summary>
    ''' Carica in memoria la mappa caricato da file .Map e ritorna i parametri di ancoraggio.
    ''' </summary>
    ''' <param name="lFilename">Nome del file Ozi di cui carica la mappa.</param>
    ''' <param name="lCreateImage">
    ''' Se l'immagine di cui è allegato il file .Map è esterna alla cartella mappa
    ''' allora se lCreateImage=True allora copia l'immagine nella cartella mappa altrimenti non fa niente.
    ''' </param>
    Friend Function LoadMapFromOzi(ByVal lFilename As String, Optional ByVal lCreateImage As Boolean = True, Optional ByVal lBatchMode As Boolean = False) As MapAndImage
        Dim lOzi As FunctionsOzi
        Dim lFinfo As System.IO.FileInfo
        Dim lImgFinfo As System.IO.FileInfo
        Dim lOut As String
        Dim lIn As String
        Dim lProj As projType
        Dim lProjectionPreset As projectionPresetType
        Dim lDatum As XsdDatums.datumType
        Dim i As Integer
        Dim lWidth As Integer
        Dim lHeight As Integer
        Dim lMapOut As map

        Dim lImg As ImgFreeimage.ImgFreeimage = Nothing
        Dim lSize As Size

        Windows.Forms.Cursor.Current = Cursors.WaitCursor

        Try
            ' Any failure while parsing the .Map file is wrapped in CannotOpenOziFile, with the
            ' original message appended.
            lOzi = New FunctionsOzi(lFilename)
        Catch ex As Exception
            Windows.Forms.Cursor.Current = Cursors.Default
            Throw New Exception(My.Resources.Messages.CannotOpenOziFile & " - " & ex.Message)
        End Try
        lFinfo = New System.IO.FileInfo(lFilename)
        ' OziImageFileName is the image path written in the .Map file, and that file may no longer
        ' exist at that path.
        lImgFinfo = New System.IO.FileInfo(lOzi.OziImageFileName)

        ' ECW images skip the FreeImage check because they are measured with PictureBoxPlus
        ' further down. For other images, the extension is compared without its dot and in
        ' lowercase, so ".JPG" is looked up as "jpg".
        If lImgFinfo.Extension.ToLower <> App.cExtEcw Then
            Dim lExts() As String = ImgFreeimage.FunctionsFreeimage.GetLoadExtensions(True)
            If Array.IndexOf(lExts, lImgFinfo.Extension.ToLower.Replace(".", "")) < 0 Then
                Windows.Forms.Cursor.Current = Cursors.Default
                Throw New Exception(My.Resources.Messages.NoSuppImageType.Replace("{0}", lImgFinfo.Extension))
            End If
        End If

        ' If the recorded path does not exist, the same file name is looked for in the .Map file's
        ' folder. When it is found there, the two folders match and the copy step below is
        ' skipped.
        If Not lImgFinfo.Exists Then
            lImgFinfo = New System.IO.FileInfo(App.DirSlash(lFinfo.DirectoryName) & lImgFinfo.Name)
            If Not lImgFinfo.Exists Then
                Windows.Forms.Cursor.Current = Cursors.Default
                Throw New Exception(My.Resources.Messages.ImgNoExists.Replace("{0}", lImgFinfo.FullName))
            End If
        End If

        ' The projection is built from the Ozi data and converted to a preset. A Nothing preset or
        ' an invalid projection id is rejected, with the Ozi projection name in the message.
        lProj = ImpostaProiezioniOzi(lOzi)
        lProjectionPreset = CopyProjectionPreset11(lProj)
        If IsNothing(lProjectionPreset) OrElse Not Cartography.FunctionsMap.IsValidProjection(lProjectionPreset.projection.idProjection) Then
            Windows.Forms.Cursor.Current = Cursors.Default
            Throw New Exception(My.Resources.Messages.ProjNotSupp.Replace("{0}", lProj.name))
        End If
        ' The datum is found by its Ozi name in the loaded datum list. An unknown name stops the
        ' load.
        lDatum = Cartography.FunctionsXml.GetDatumByNameOzi(Cartography.App.gDatums, lOzi.OziDatum)
        If IsNothing(lDatum) Then
            Windows.Forms.Cursor.Current = Cursors.Default
            Throw New Exception(My.Resources.Messages.DatumNotSupp.Replace("{0}", lOzi.OziDatum))
        End If

        ' The copy happens only when lCreateImage is set and the image lives in another folder. If
        ' a file of that name already exists in the map folder, interactive mode asks first, with
        ' No as the default, and No returns Nothing. Batch mode overwrites it without asking.
        If lCreateImage Then
            If lFinfo.DirectoryName <> lImgFinfo.DirectoryName Then
                If System.IO.File.Exists(App.DirSlash(lFinfo.DirectoryName) & lImgFinfo.Name) Then
                    If Not lBatchMode Then
                        Windows.Forms.Cursor.Current = Cursors.Default
                        If MessageBox.Show(My.Resources.Messages.FileExists.Replace("{0}", App.DirSlash(lFinfo.DirectoryName) & lImgFinfo.Name), My.Resources.Messages.LoadMap, MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = Windows.Forms.DialogResult.Yes Then
                        Else
                            Return Nothing
                        End If
                        Windows.Forms.Cursor.Current = Cursors.WaitCursor
                    End If
                End If
                lOut = lImgFinfo.FullName
                lIn = App.DirSlash(lFinfo.DirectoryName) & lImgFinfo.Name
                Try
                    ' The third argument, True, lets File.Copy overwrite an existing target. From
                    ' here on the image is read from the map folder.
                    System.IO.File.Copy(lOut, lIn, True)
                Catch ex As Exception
                    Windows.Forms.Cursor.Current = Cursors.Default
                    Throw New Exception(My.Resources.Messages.FileErrCopy.Replace("{0}", lOut).Replace("{1}", lIn) & ": " & ex.Message)
                End Try
            End If
        End If

        Windows.Forms.Cursor.Current = Cursors.WaitCursor

        lWidth = 0
        lHeight = 0
        ' ECW images are only measured: the PictureBoxPlus is disposed right away and lImg stays
        ' Nothing. All other formats are opened with FreeImage and kept open for the result.
        If lImgFinfo.Extension.ToLower = App.cExtEcw Then
            Dim lImgP As New WinForm.PictureBoxPlus()
            Dim lInfo As WinForm.PictureBoxPlus.EcwInfo
            Try
                lInfo = lImgP.GetEcwInfo(App.DirSlash(lFinfo.DirectoryName) & lImgFinfo.Name)
                lImgP.Dispose()
            Catch ex As Exception
                If Not IsNothing(lImgP) Then lImgP.Dispose()
                Windows.Forms.Cursor.Current = Cursors.Default
                Throw New Exception(My.Resources.Messages.CannotOpenEcwMap.Replace("{0}", lImgFinfo.Name) & " - " & ex.Message)
            End Try
            lWidth = lInfo.ImageWidth
            lHeight = lInfo.ImageHeight
        Else

            Try
                lImg = New ImgFreeimage.ImgFreeimage(App.DirSlash(lFinfo.DirectoryName) & lImgFinfo.Name)
                lSize = lImg.GetSize
            Catch ex As Exception
                If Not IsNothing(lImg) Then lImg.Dispose()
                Windows.Forms.Cursor.Current = Cursors.Default
                Throw New Exception(My.Resources.Messages.CannotOpenImgFile.Replace("{0}", lImgFinfo.Name) & " - " & ex.Message)
            End Try
            lWidth = lSize.Width
            lHeight = lSize.Height

        End If
        lMapOut = New map
        ' Only the bare file name is stored, because every read above uses the map file's own
        ' folder.
        lMapOut.filename = lImgFinfo.Name

        lMapOut.size.width = lWidth
        lMapOut.size.height = lHeight

        ' The Ozi path runs no wizard, so the grids take their defaults.
        lMapOut.gridGeo = Cartography.FunctionsMap.SetGridGeoDefault()
        lMapOut.gridMet = Cartography.FunctionsMap.SetGridMetDefault()

        lMapOut.datum = Cartography.FunctionsMap.CopyDatum(lDatum)
        lMapOut.projectionPreset = lProjectionPreset

        ' Reference points marked "ex" are skipped. Points marked "L" already hold latitude and
        ' longitude. For the others, a numeric zone is read as UTM, a letter zone as a British
        ' National Grid or Irish Grid square, and an empty zone as projected coordinates.
        For i = 0 To lOzi.OziGrefPntCollection.Length - 1
            If lOzi.OziGrefPntCollection(i).included = "ex" Then Continue For
            Dim lPntTmp As grefpntType
            lPntTmp = New grefpntType()
            lPntTmp.x = lOzi.OziGrefPntCollection(i).x
            lPntTmp.y = lOzi.OziGrefPntCollection(i).y
            If lOzi.OziGrefPntCollection(i).latlonUtm = "L" Then
                lPntTmp.lon = lOzi.OziGrefPntCollection(i).lon
                lPntTmp.lat = lOzi.OziGrefPntCollection(i).lat
            Else
                If lOzi.OziGrefPntCollection(i).zone <> "" Then
                    If IsNumeric(lOzi.OziGrefPntCollection(i).zone) Then
                        ' The zone number and hemisphere, for example 32 and N, plus easting and
                        ' northing, are converted to geographic coordinates on the Ozi datum.
                        Dim lUTM As New GeoCoordUTM(CInt(lOzi.OziGrefPntCollection(i).zone), lOzi.OziGrefPntCollection(i).zoneNS, Convert.ToDouble(lOzi.OziGrefPntCollection(i).coordX), Convert.ToDouble(lOzi.OziGrefPntCollection(i).coordY))
                        lPntTmp.lon = RadToDeg(lUTM.ToGeoCoordRad(lDatum).Longitude)
                        lPntTmp.lat = RadToDeg(lUTM.ToGeoCoordRad(lDatum).Latitude)
                    Else
                        Select Case lOzi.OziProjectionName
                            Case "(BNG) British National Grid"
                                ' The zone letters are uppercased before use, and the coordinates
                                ' are converted to Int32 here, not Double.
                                Dim lBNG As New GeoCoordBNG(lOzi.OziGrefPntCollection(i).zone.ToUpper, Convert.ToInt32(lOzi.OziGrefPntCollection(i).coordX), Convert.ToInt32(lOzi.OziGrefPntCollection(i).coordY))
                                Dim rVal As GeoCoordRad = lBNG.ToGeoCoordRad()
                                ' A grid point that cannot be converted ends the whole load with
                                ' Nothing and no exception, the same result as a cancel.
                                If IsNothing(rVal) Then Return Nothing
                                lPntTmp.lon = RadToDeg(rVal.Longitude)
                                lPntTmp.lat = RadToDeg(rVal.Latitude)
                            Case "(IG) Irish Grid"
                                Dim lIG As New GeoCoordIG(lOzi.OziGrefPntCollection(i).zone.ToUpper, Convert.ToInt32(lOzi.OziGrefPntCollection(i).coordX), Convert.ToInt32(lOzi.OziGrefPntCollection(i).coordY))
                                Dim rVal As GeoCoordRad = lIG.ToGeoCoordRad()
                                If IsNothing(rVal) Then Return Nothing
                                lPntTmp.lon = RadToDeg(rVal.Longitude)
                                lPntTmp.lat = RadToDeg(rVal.Latitude)
                            Case Else
                                Windows.Forms.Cursor.Current = Cursors.Default
                                ' A letter zone under any other projection name is not supported.
                                Throw New Exception(My.Resources.Messages.NotSuppZone)
                        End Select
                    End If
                Else
                    ' Points with no zone are treated as planar coordinates and run through the
                    ' inverse of the map's own projection and datum.
                    Dim lCM As New FunctionsCoord.CartMeters(Convert.ToDouble(lOzi.OziGrefPntCollection(i).coordX), _
                                                             Convert.ToDouble(lOzi.OziGrefPntCollection(i).coordY))
                    Dim pntTmp As FunctionsCoord.GeoCoordRad = lCM.ProjectionInverse(lDatum, lProjectionPreset.projection)
                    lPntTmp.lon = RadToDeg(pntTmp.Longitude)
                    lPntTmp.lat = RadToDeg(pntTmp.Latitude)
                End If
            End If
            lMapOut.gref.grefpntCollection.Add(lPntTmp)
        Next

        Try
            ' As with world files, the forward and inverse coefficients come from the collected
            ' reference points. Errors are rethrown with their message only.
            Cartography.FunctionsMap.EvaluateCoeffFor(lMapOut)
            Cartography.FunctionsMap.EvaluateCoeffInv(lMapOut)
        Catch ex As Exception
            Windows.Forms.Cursor.Current = Cursors.Default
            Throw New Exception(ex.Message)
        End Try

        If Not EvaluateCoverMap(lMapOut) Then
            Windows.Forms.Cursor.Current = Cursors.Default
            Throw New Exception(My.Resources.Messages.UnableComputeMapBounds)
        End If

        Windows.Forms.Cursor.Current = Cursors.Default
        ' For an ECW image, lMapImage is Nothing. For other formats it is the FreeImage image
        ' opened above.
        Return New MapAndImage With {.lMap = lMapOut, .lMapImage = lImg}
    End Function

End Module
