' Two map loaders are covered: one turns an Ozi header's projection into a map projection, the
' other builds a map from a CompeGPS calibration and its image. The CompeGPS loader reads the
' calibration and checks the image's type and location. It then resolves a projection preset and a
' datum, optionally copies the image beside the calibration, and reads the image size. Finally it
' fills the map, converts each calibration point to longitude and latitude, and evaluates the
' coefficients and bounds. The wait cursor is set on entry and put back to default before every
' throw and before each return.
Imports Cartography
Imports WinForm
Imports Functions = Cartography.Functions

Partial Module FunctionsMapLoad

#Region "Ozi"

    ''' <summary>
    ''' Starts from the values in the Ozi header and lets each named grid overwrite only the
    ''' parameters it fixes. Names with no matching case, or with an empty case, keep the Ozi name
    ''' and header values unchanged.
    ''' </summary>
    Private Function ImpostaProiezioniOzi(ByVal lOziMap As FunctionsOzi) As XsdMap.projType

        ' Azimuth and bearing start at zero, so only the Swiss grid ends up with a nonzero value.
        Dim lProj As New XsdMap.projType
        lProj.name = lOziMap.OziProjectionName
        lProj.falseEasting = lOziMap.OziProjFalseEasting
        lProj.falseNorthing = lOziMap.OziProjFalseNorthing
        lProj.centerLon = lOziMap.OziProjCenterLon
        lProj.centerLat = lOziMap.OziProjCenterLat
        lProj.scaleX = lOziMap.OziProjScaleX
        lProj.scaleY = lOziMap.OziProjScaleX
        lProj.centerLineAzimuth = 0
        lProj.centerLineBearing = 0
        lProj.firstStdLat = lOziMap.OziProjFirstStdLat
        lProj.secondStdLat = lOziMap.OziProjSecondStdLat

        Select Case lOziMap.OziProjectionName
            Case "Latitude/Longitude"
                lProj.name = "Longitude/Latitude"

            Case "Mercator"
                lProj.name = "Mercator"

            Case "Transverse Mercator"
                lProj.name = "Transverse Mercator"

            ' The UTM zone comes from the first reference point, so the collection must hold at
            ' least one point.
            Case "(UTM) Universal Transverse Mercator"
                lProj.name = "Transverse Mercator"
                lProj.falseEasting = 500000
                If lOziMap.OziGrefPntCollection(0).latlonUtm = "L" Then
                    ' Latitude-based points choose the hemisphere from the sign: a point at 0 or
                    ' south gets the southern false northing of 10000000.
                    lProj.falseNorthing = IIf(lOziMap.OziGrefPntCollection(0).lat > 0, 0, 10000000)
                    ' Worked example: lon 9.5 gives Truncate(1.58)=1, zone 30+1+1=32 and centerLon
                    ' (32-30-1)*6+3=9. For lon -3.7 the result is Truncate(-0.62)=0, zone 30 and
                    ' centerLon -3. For lon -9 it is Truncate(-1.5)=-1, abs 1, zone 29 and
                    ' centerLon -9.
                    Dim lProjZoneAbs As Integer = Math.Abs(CInt(Math.Truncate(lOziMap.OziGrefPntCollection(0).lon / 6)))
                    Dim lProjZone As Integer = IIf(lOziMap.OziGrefPntCollection(0).lon > 0, Int(30) + lProjZoneAbs + 1, Int(30) - lProjZoneAbs)
                    lProj.centerLon = CInt((lProjZone - Int(30) - 1) * 6 + Int(3))
                Else
                    ' Grid points carry their zone directly, so zone 32 gives centerLon
                    ' (32-31)*6+3=9, and "N" selects false northing 0.
                    lProj.falseNorthing = IIf(lOziMap.OziGrefPntCollection(0).zoneNS = "N", 0, 10000000)
                    lProj.centerLon = (CInt(lOziMap.OziGrefPntCollection(0).zone) - Int(30) - 1) * 6 + Int(3)
                End If
                lProj.centerLat = 0
                lProj.scaleX = 0.9996
                lProj.scaleY = 0.9996

            ' National grids replace the header values with fixed origin, false offsets and scale,
            ' all mapped onto Transverse Mercator.
            Case "(BNG) British National Grid"
                lProj.name = "Transverse Mercator"
                lProj.falseEasting = 400000
                lProj.falseNorthing = -100000
                lProj.centerLon = -2
                lProj.centerLat = 49
                lProj.scaleX = 0.9996012717
                lProj.scaleY = 0.9996012717

            Case "(IG) Irish Grid"
                lProj.name = "Transverse Mercator"
                lProj.falseEasting = 200000
                lProj.falseNorthing = 250000
                lProj.centerLon = -8
                lProj.centerLat = 53.5
                lProj.scaleX = 1.000035
                lProj.scaleY = 1.000035

            ' No scale is set here, so the header's scaleX and scaleY are kept.
            Case "(NZG) New Zealand Grid"
                lProj.name = "Transverse Mercator"
                lProj.falseEasting = 2510000
                lProj.falseNorthing = 6023150
                lProj.centerLon = 173
                lProj.centerLat = -41

            Case "(SG) Swedish Grid"


            ' The oblique case is the only one that sets centerLineAzimuth and centerLineBearing,
            ' both to 90.
            Case "(SUI) Swiss Grid"
                lProj.name = "Hotine Oblique Mercator"
                lProj.falseEasting = 600000
                lProj.falseNorthing = 200000
                lProj.centerLon = 7.43958333333333D
                lProj.centerLat = 46.9524055555556D
                lProj.scaleX = 1
                lProj.scaleY = 1
                lProj.centerLineAzimuth = 90
                lProj.centerLineBearing = 90

            ' The four France zones share the centre longitude and differ in origin latitude and
            ' standard parallels. Zone IV also has its own false offsets.
            Case "(I) France Zone I"
                lProj.name = "Lambert Conformal Conic 2SP"
                lProj.falseEasting = 600000
                lProj.falseNorthing = 200000
                lProj.centerLon = 2.3372291666666669D
                lProj.centerLat = 49.5
                lProj.firstStdLat = 48.598522777777781D
                lProj.secondStdLat = 50.395911666666663D

            Case "(II) France Zone II"
                lProj.name = "Lambert Conformal Conic 2SP"
                lProj.falseEasting = 600000
                lProj.falseNorthing = 200000
                lProj.centerLon = 2.3372291666666669D
                lProj.centerLat = 46.8
                lProj.firstStdLat = 45.898918888888886D
                lProj.secondStdLat = 47.696014444444444D

            Case "(III) France Zone III"
                lProj.name = "Lambert Conformal Conic 2SP"
                lProj.falseEasting = 600000
                lProj.falseNorthing = 200000
                lProj.centerLon = 2.3372291666666669D
                lProj.centerLat = 44.1
                lProj.firstStdLat = 43.199291388888888D
                lProj.secondStdLat = 44.996093888888893D

            Case "(IV) France Zone IV"
                lProj.name = "Lambert Conformal Conic 2SP"
                lProj.falseEasting = 234.358D
                lProj.falseNorthing = 185861.369D
                lProj.centerLon = 2.3372291666666669D
                lProj.centerLat = 42.165D
                lProj.firstStdLat = 41.560387777777777D
                lProj.secondStdLat = 42.767663333333331D


            Case "Lambert Conformal Conic"

                ' Either standard parallel being nonzero selects the two-parallel form: first 45
                ' and second 0 still give "Lambert Conformal Conic 2SP".
                If lProj.firstStdLat <> 0 Or lProj.secondStdLat <> 0 Then
                    lProj.name = "Lambert Conformal Conic 2SP"
                Else
                    lProj.name = "Lambert Conformal Conic"
                End If

            Case "(A)Lambert Azimuthual Equal Area"

            Case "(EQC) Equidistant Conic"

            Case "Sinusoidal"

            Case "Polyconic (American)"

            ' Only the name changes, so the header's parameters are kept.
            Case "Albers Equal Area"
                lProj.name = "Albers Conical Equal Area"

            Case "Van Der Grinten"

            Case "Vertical Near-Sided Perspective"

            Case "(WIV) Wagner IV"

            Case "Bonne"
                lProj.name = "Bonne"

            Case "(MT0) Montana State Plane Zone 2500"
                lProj.name = "Lambert Conformal Conic 2SP"

                lProj.falseEasting = 600000
                lProj.falseNorthing = 0
                lProj.centerLon = -109.5
                lProj.centerLat = 44.25
                lProj.firstStdLat = 45
                lProj.secondStdLat = 49

            ' The two Italy zones differ only in central meridian (9 or 15) and false easting.
            Case "(ITA1) Italy Grid Zone 1"
                lProj.name = "Transverse Mercator"
                lProj.falseEasting = 1500000
                lProj.falseNorthing = 0
                lProj.centerLon = 9
                lProj.centerLat = 0
                lProj.scaleX = 0.9996
                lProj.scaleY = 0.9996

            Case "(ITA2) Italy Grid Zone 2"
                lProj.name = "Transverse Mercator"
                lProj.falseEasting = 2520000
                lProj.falseNorthing = 0
                lProj.centerLon = 15
                lProj.centerLat = 0
                lProj.scaleX = 0.9996
                lProj.scaleY = 0.9996

            Case "(VICMAP-TM) Victoria Aust.(pseudo AMG)"


            Case "(VICGRID) Victoria Australia"

        End Select

        Return lProj

    End Function

#End Region


#Region "CompeGps"

    ''' <summary>
    ''' Returns Nothing only when the user declines to overwrite an existing image. For ECW images
    ''' lMapImage stays Nothing, because the size comes from PictureBoxPlus and no FreeImage object
    ''' is created. With lBatchMode no prompt is shown and an existing image is overwritten.
    ''' </summary>
    Friend Function LoadMapFromCompeGps(ByVal lFilename As String, Optional ByVal lCreateImage As Boolean = True, Optional ByVal lBatchMode As Boolean = False) As MapAndImage

        Cursor.Current = Cursors.WaitCursor

        Dim l As Cartography.FunctionsMap.CompeGpsInfoType
        Dim lFile As New IO.FileInfo(lFilename)

        Try
            ' Any parse failure is rethrown with the CompeGPS message prefixed to the original
            ' text.
            l = New Cartography.FunctionsCompeGps(lFilename).CompeGpsInfo
        Catch ex As Exception
            Cursor.Current = Cursors.Default
            Throw New Exception(My.Resources.Messages.CannotOpenCompeGpsFile & " - " & ex.Message)
        End Try

        Dim lImgFile As New IO.FileInfo(l.CompeGpsBitmap)


        ' The extension is lowercased and its dot removed before lookup, so ".JPG" is matched as
        ' "jpg". An unloadable type fails even before the file's existence is checked.
        Dim lLoadableImg() As String = ImgFreeimage.FunctionsFreeimage.GetLoadExtensions(True)
        If Array.IndexOf(lLoadableImg, lImgFile.Extension.ToLower.Replace(".", "")) < 0 Then
            Cursor.Current = Cursors.Default
            Throw New Exception(My.Resources.Messages.NoSuppImageType.Replace("{0}", lImgFile.Extension))
        End If


        ' If the stored image path does not exist, the same file name is looked for in the
        ' calibration's folder. For example, "old\map.jpg" becomes "<calibration folder>\map.jpg".
        If Not lImgFile.Exists Then
            lImgFile = New IO.FileInfo(DirSlash(lFile.DirectoryName) & lImgFile.Name)
            If Not lImgFile.Exists Then
                Cursor.Current = Cursors.Default
                Throw New Exception(My.Resources.Messages.ImgNoExists.Replace("{0}", lImgFile.FullName))
            End If
        End If

        ' Projection and datum are checked before any copy, so an unsupported file never leaves a
        ' copied image behind.
        Dim lProj As XsdMap.projectionPresetType = ImpostaProiezioniCompeGps(l)

        ' OrElse stops the id check when no projection was built.
        If IsNothing(lProj) OrElse Not Cartography.FunctionsMap.IsValidProjection(lProj.projection.idProjection) Then
            Cursor.Current = Cursors.Default
            Throw New Exception(My.Resources.Messages.ProjNotSupp.Replace("{0}", l.CompeGpsProjection))
        End If

        ' The datum is looked up by its CompeGPS name in the global datum list; no match means the
        ' file is rejected.
        Dim lDatum As XsdDatums.datumType = Cartography.FunctionsXml.GetDatumByNameCompeGPS(Cartography.App.gDatums, l.CompeGpsDatum)

        If IsNothing(lDatum) Then
            Cursor.Current = Cursors.Default
            Throw New Exception(My.Resources.Messages.DatumNotSupp.Replace("{0}", l.CompeGpsDatum))
        End If

        If lCreateImage Then

            ' A copy is made only when the image sits in another folder. After the fallback above,
            ' the folders already match and nothing is copied.
            If lFile.DirectoryName <> lImgFile.DirectoryName Then
                If IO.File.Exists(DirSlash(lFile.DirectoryName) & lImgFile.Name) Then

                    If Not lBatchMode Then
                        Cursor.Current = Cursors.Default
                        ' Answering Yes falls through to the copy. No returns Nothing, with the
                        ' cursor already at default.
                        If MessageBox.Show(My.Resources.Messages.FileExists.Replace("{0}", DirSlash(lFile.DirectoryName) & lImgFile.Name),
                                           My.Resources.Messages.LoadMap,
                                           MessageBoxButtons.YesNo,
                                           MessageBoxIcon.Question,
                                           MessageBoxDefaultButton.Button2) = DialogResult.Yes Then
                        Else
                            Return Nothing
                        End If
                        Cursor.Current = Cursors.WaitCursor
                    End If

                End If

                Dim lSource As String = lImgFile.FullName
                Dim lDest As String = DirSlash(lFile.DirectoryName) & lImgFile.Name
                Try
                    ' The third argument lets the copy overwrite a file already at the
                    ' destination.
                    IO.File.Copy(lSource, lDest, True)
                Catch ex As Exception
                    Cursor.Current = Cursors.Default
                    Throw New Exception(My.Resources.Messages.FileErrCopy.Replace("{0}", lSource).Replace("{1}", lDest) & ": " & ex.Message)
                End Try

            End If
        End If

        ' From here the image is opened from the calibration's folder by name, where the copy
        ' above places it.
        Dim w As Integer = 0
        Dim h As Integer = 0
        Dim lImgFreeimage As ImgFreeimage.ImgFreeimage = Nothing
        If lImgFile.Extension.ToLower = cExtEcw Then
            Dim lPicture As New PictureBoxPlus
            Dim lEcwInfo As PictureBoxPlus.EcwInfo
            Try
                lEcwInfo = lPicture.GetEcwInfo(DirSlash(lFile.DirectoryName) & lImgFile.Name)
                ' The control is used only to read the ECW header and is disposed on both the
                ' success and the failure path.
                lPicture.Dispose()
            Catch ex As Exception
                If Not IsNothing(lPicture) Then lPicture.Dispose()
                Cursor.Current = Cursors.Default
                Throw New Exception(My.Resources.Messages.CannotOpenEcwMap.Replace("{0}", lImgFile.Name) & " - " & ex.Message)
            End Try
            w = lEcwInfo.ImageWidth
            h = lEcwInfo.ImageHeight
        Else

            Dim lSize As Size

            Try
                ' On success the FreeImage object is kept open and handed back in MapAndImage; on
                ' failure it is disposed before rethrowing.
                lImgFreeimage = New ImgFreeimage.ImgFreeimage(DirSlash(lFile.DirectoryName) & lImgFile.Name)
                lSize = lImgFreeimage.GetSize()
            Catch ex As Exception
                If Not IsNothing(lImgFreeimage) Then lImgFreeimage.Dispose()
                Cursor.Current = Cursors.Default
                Throw New Exception(My.Resources.Messages.CannotOpenImgFile.Replace("{0}", lImgFile.Name) & " - " & ex.Message)
            End Try

            w = lSize.Width
            h = lSize.Height
        End If

        ' The map takes its file name without a folder, so the image is expected beside the
        ' calibration.
        Dim lMap As New XsdMap.map

        lMap.filename = lImgFile.Name
        lMap.size.width = w
        lMap.size.height = h
        lMap.gridGeo = Cartography.FunctionsMap.SetGridGeoDefault()
        lMap.gridMet = Cartography.FunctionsMap.SetGridMetDefault()
        lMap.datum = Cartography.FunctionsMap.CopyDatum(lDatum)
        ' The projection preset must be set before the calibration points are added, because
        ' metric points are inverted through lMap.projectionPreset.projection.
        lMap.projectionPreset = lProj

        AddCompeGpsCalibration(lMap, l, lDatum)

        Try
            ' Forward coefficients are evaluated before inverse ones from the reference points
            ' just added. Failures are rethrown with only their message after the cursor is reset.
            Cartography.FunctionsMap.EvaluateCoeffFor(lMap)
            Cartography.FunctionsMap.EvaluateCoeffInv(lMap)
        Catch ex As Exception
            Cursor.Current = Cursors.Default
            Throw New Exception(ex.Message)
        End Try


        ' A False result from the bounds evaluation is turned into an exception rather than
        ' returning a map without bounds.
        If Not Cartography.FunctionsMap.EvaluateCoverMap(lMap) Then
            Cursor.Current = Cursors.Default
            Throw New Exception(My.Resources.Messages.UnableComputeMapBounds)
        End If

        Cursor.Current = Cursors.Default

        Return New MapAndImage With {.lMap = lMap, .lMapImage = lImgFreeimage}

    End Function

    ''' <summary>
    ''' Adds the calibration points of a CompeGPS calibration (also the one inside a TwoNav map) to
    ''' the map, converted to longitude and latitude on the datum.
    ''' </summary>
    Private Sub AddCompeGpsCalibration(ByVal lMap As XsdMap.map, ByVal l As Cartography.FunctionsMap.CompeGpsInfoType, ByVal lDatum As XsdDatums.datumType)

        ' Points are added in calibration order. Pixel positions are converted with CInt, which
        ' rounds to the nearest integer.
        For i As Integer = 0 To l.CompeGpsCalibration.Count - 1
            Dim g As New XsdMap.grefpntType
            g.x = CInt(l.CompeGpsCalibration(i).x)
            g.y = CInt(l.CompeGpsCalibration(i).y)

            ' LatLon points are stored as given: coordX is longitude and coordY is latitude.
            If l.CompeGpsCoordinates = Cartography.FunctionsMap.CompeGpsCoordinatesType.LatLon Then
                'Coordinate grafiche
                g.lon = l.CompeGpsCalibration(i).coordX
                g.lat = l.CompeGpsCalibration(i).coordY
            ElseIf l.CompeGpsCoordinates = Cartography.FunctionsMap.CompeGpsCoordinatesType.UTM Then
                'Coordinate UTM
                Dim d As Decimal
                ' A non-numeric zone stops the whole load before any conversion of this point.
                If Not IsNumeric(l.CompeGpsCalibration(i).zone) Then
                    Cursor.Current = Cursors.Default
                    Throw New Exception(My.Resources.Messages.NotSuppZone)
                End If

                ' Height is 0, and the zone number and band describe the UTM cell. Conversion uses
                ' the map's datum, and radians are turned into degrees for storage.
                Dim lUtm As New FunctionsCoord.GeoCoordUTM(CInt(l.CompeGpsCalibration(i).zone), l.CompeGpsCalibration(i).band, CDbl(l.CompeGpsCalibration(i).coordX), CDbl(l.CompeGpsCalibration(i).coordY), 0)
                d = Functions.RadToDeg(lUtm.ToGeoCoordRad(lDatum).Longitude)
                g.lon = d
                d = Functions.RadToDeg(lUtm.ToGeoCoordRad(lDatum).Latitude)
                g.lat = d
            Else
                'Coordinate metriche: converto
                Dim lCart As New FunctionsCoord.CartMeters(CDbl(l.CompeGpsCalibration(i).coordX), CDbl(l.CompeGpsCalibration(i).coordY), 0)
                ' Metric points are inverse-projected with the map's projection. This branch only
                ' runs for non-LatLon files, whose projection comes from a matched preset.
                Dim lGeo As FunctionsCoord.GeoCoordRad = lCart.ProjectionInverse(lDatum, lMap.projectionPreset.projection)
                g.lon = Functions.RadToDeg(lGeo.Longitude)
                g.lat = Functions.RadToDeg(lGeo.Latitude)
            End If
            lMap.gref.grefpntCollection.Add(g)

        Next

    End Sub

    ''' <summary>
    ''' The projection of a CompeGPS calibration: the preset whose CompeGPS names hold the
    ''' Projection value (whole, or its name after the leading code, e.g. "2,UTM,32,N" or "UTM").
    ''' Latitude/longitude points need no projection of their own and take the default one; any
    ''' other unknown value gives Nothing.
    ''' </summary>
    Private Function ImpostaProiezioniCompeGps(ByVal lInfo As Cartography.FunctionsMap.CompeGpsInfoType) As XsdMap.projectionPresetType
        ' A missing Projection value becomes an empty string, so the lookups below work on text.
        Dim lName As String = If(lInfo.CompeGpsProjection, "").Trim
        Dim lPreset As XsdProjectionPresets.projectionPresetType = Cartography.FunctionsXml.GetProjectionPresetByNameCompeGPS(Cartography.App.gProjectionPresets, lName)
        ' When the whole value fails, the second comma field is tried: "2,UTM,32,N" is first
        ' looked up as written and then as "UTM".
        If IsNothing(lPreset) AndAlso lName.Split(","c).Length > 1 Then
            lPreset = Cartography.FunctionsXml.GetProjectionPresetByNameCompeGPS(Cartography.App.gProjectionPresets, lName.Split(","c)(1).Trim)
        End If
        ' The found preset is of the preset-list type and is turned into the map's preset type
        ' through CopyProjectionPreset.
        If Not IsNothing(lPreset) Then Return Cartography.FunctionsMap.CopyProjectionPreset(lPreset)
        ' Only LatLon calibrations fall back to the default preset; other unmatched values return
        ' Nothing, which the loader reports as unsupported.
        If lInfo.CompeGpsCoordinates = Cartography.FunctionsMap.CompeGpsCoordinatesType.LatLon Then Return Cartography.FunctionsMap.SetProjectionPresetDefault()
        Return Nothing
    End Function

#End Region



End Module
