' Converts GeoTIFF georeferencing metadata into the program's map definition and back. On import,
' GetMapFromGeoTiffTags has DecodeGeoTiffTags unpack the metadata list into a GeoTiffTagsType. It
' then resolves units and lets ImpostaDatumProiezioniGeoTiff pick a datum and projection from the
' application catalogs. Next it turns the transformation matrix or the tie points into
' pixel/degree reference points and asks FunctionsMap for coefficients and bounds. On export,
' GetGeoTiffTagsFromMap fills a GeoTiffTagsType from the map, using ImpostaProiezioneGeoTiff for
' projection keys, and EncodeGeoTiffTags packs it into metadata entries through repeated
' SetGeoKeyTag calls that grow the key directory and its ASCII and double side arrays together.
Imports ImgFreeimage.FunctionsFreeimage


''' <summary>
''' Every method is Shared and the class keeps no state of its own; the GeoTiffTagsType structure is
''' handed between the steps by value, so a method that changes it must return it.
''' </summary>
Public Class FunctionsGeotiff

    'Tipi
    Public Structure GeoKeyTagType
        ''' <summary>
        ''' Key id taken from the first cell of a four-cell directory entry; GetGeoKeyTag matches on
        ''' this field.
        ''' </summary>
        Dim lID As UShort
        ''' <summary>
        ''' Boxed value: a UShort when stored inline, a String cut from the ASCII params, or a
        ''' Double from the double params. It stays Nothing when the entry's location is none of
        ''' those three.
        ''' </summary>
        Dim lValue As Object
    End Structure
    ''' <summary>
    ''' Decoded (or to-be-encoded) GeoTIFF state shared by the reading and writing paths. Key fields
    ''' are Object so that Nothing can mark an absent key: EncodeGeoTiffTags skips Nothing fields,
    ''' and the import path tests IsNothing before it uses a key.
    ''' </summary>
    Public Structure GeoTiffTagsType
        ''' <summary>
        ''' Header cells 0 to 2 of the key directory, plus the key count from cell 3 on read; the
        ''' writer recomputes cell 3 from the array length and does not use lKeysCount.
        ''' </summary>
        Dim lVersion As UShort
        Dim lRevision As UShort
        Dim lMinorVersion As UShort
        Dim lKeysCount As UShort
        ''' <summary>
        ''' Raw double arrays copied with the length the metadata reports. The import path checks
        ''' lengths itself: exactly 3 for pixel scale, at least 6 for tie points, exactly 16 for the
        ''' matrix.
        ''' </summary>
        Dim lGeoPixelScale() As Double
        Dim lGeoTiePoints() As Double
        ''' <summary>
        ''' Sixteen cells read by rows: cells 0, 1 and 3 give model X from pixel column and row,
        ''' cells 4, 5 and 7 give model Y. The reader and GetGeoTiffTagsFromMap both use this
        ''' layout, so exported matrices read back the same way.
        ''' </summary>
        Dim lGeoTransformationMatrix() As Double
        ''' <summary>
        ''' Model type: the tie point path treats 1 and 32767 as projected metres and 2 as
        ''' geographic degrees, and it rejects 3 and any other value; the matrix path only checks
        ''' for 2.
        ''' </summary>
        Dim lGTModelTypeGeoKey As Object
        Dim lGTRasterTypeGeoKey As Object
        Dim lGTCitationGeoKey As Object
        Dim lGeographicTypeGeoKey As Object
        Dim lGeogCitationGeoKey As Object
        Dim lGeogGeodeticDatumGeoKey As Object
        Dim lGeogPrimeMeridianGeoKey As Object
        Dim lGeogLinearUnitsGeoKey As Object
        Dim lGeogLinearUnitSizeGeoKey As Object
        Dim lGeogAngularUnitsGeoKey As Object
        Dim lGeogAngularUnitSizeGeoKey As Object
        Dim lGeogEllipsoidGeoKey As Object
        Dim lGeogSemiMajorAxisGeoKey As Object
        Dim lGeogSemiMinorAxisGeoKey As Object
        Dim lGeogInvFlatteningGeoKey As Object
        Dim lGeogAzimuthUnitsGeoKey As Object
        Dim lGeogPrimeMeridianLongGeoKey As Object
        Dim lProjectedCSTypeGeoKey As Object
        Dim lPCSCitationGeoKey As Object
        Dim lProjectionGeoKey As Object
        Dim lProjCoordTransGeoKey As Object
        Dim lProjLinearUnitsGeoKey As Object
        Dim lProjLinearUnitSizeGeoKey As Object
        Dim lProjStdParallel1GeoKey As Object
        Dim lProjStdParallel2GeoKey As Object
        Dim lProjNatOriginLongGeoKey As Object
        Dim lProjNatOriginLatGeoKey As Object
        Dim lProjFalseEastingGeoKey As Object
        Dim lProjFalseNorthingGeoKey As Object
        Dim lProjFalseOriginLongGeoKey As Object
        Dim lProjFalseOriginLatGeoKey As Object
        Dim lProjFalseOriginEastingGeoKey As Object
        Dim lProjFalseOriginNorthingGeoKey As Object
        Dim lProjCenterLongGeoKey As Object
        Dim lProjCenterLatGeoKey As Object
        Dim lProjCenterEastingGeoKey As Object
        Dim lProjCenterNorthingGeoKey As Object
        Dim lProjScaleAtNatOriginGeoKey As Object
        Dim lProjScaleAtCenterGeoKey As Object
        Dim lProjAzimuthAngleGeoKey As Object
        Dim lProjStraightVertPoleLongGeoKey As Object
        Dim lVerticalCSTypeGeoKey As Object
        Dim lVerticalCitationGeoKey As Object
        Dim lVerticalDatumGeoKey As Object
        Dim lVerticalUnitsGeoKey As Object
    End Structure


    ''' <summary>
    ''' Builds a map from the file name, the image size in pixels and the decoded metadata list.
    ''' Tags, units, datum and projection are resolved first because the projected branches need
    ''' them to run ProjectionInverse. Then one georeferencing source is chosen: a 16-cell
    ''' transformation matrix wins over tie points, and with neither the import throws. The
    ''' resulting reference points feed EvaluateCoeffFor and EvaluateCoeffInv, and EvaluateCoverMap
    ''' must succeed before the map is returned.
    ''' </summary>
    Public Shared Function GetMapFromGeoTiffTags(ByVal lFilename As String, ByVal lImageSize As Size, ByVal lImageMetadataCollection As ArrayList) As XsdMap.map

        'Decodifica il tag
        Dim lGeoTiffTags As New GeoTiffTagsType
        Try
            ' Any failure inside DecodeGeoTiffTags, including an index, overflow or cast error, is
            ' replaced by one generic decoding message, so the original exception text does not
            ' reach the user.
            lGeoTiffTags = DecodeGeoTiffTags(lImageMetadataCollection)
        Catch ex As Exception
            ' The cursor is reset before every throw in this file so that the default cursor is
            ' showing when the error reaches the caller.
            Cursor.Current = System.Windows.Forms.Cursors.Default
            Throw New Exception(My.Resources.Messages.GeoTiffErrorDecodingTags)
        End Try


        'Datum e proiezione legati a codici geotiff di unità di misura
        Dim lConversionUnitLength As XsdConversionUnits.conversionUnitType = FunctionsXml.GetConversionUnitById(App.gConversionUnits, 9001, "length")
        Dim lConversionUnitAngle As XsdConversionUnits.conversionUnitType = FunctionsXml.GetConversionUnitById(App.gConversionUnits, 9102, "angle")
        Dim lConversionUnitAzimuth As XsdConversionUnits.conversionUnitType = FunctionsXml.GetConversionUnitById(App.gConversionUnits, 9102, "angle")
        ' Defaults are unit id 9001 for lengths and 9102 for angles and azimuths, the same ids
        ' GetGeoTiffTagsFromMap writes. A unit key present in the file replaces the default and
        ' must exist in the unit catalog, or import stops. The angle and azimuth units later scale
        ' angular projection parameters in ImpostaDatumProiezioniGeoTiff, and the length unit
        ' becomes the projection's unit.
        If Not IsNothing(lGeoTiffTags.lProjLinearUnitsGeoKey) Then
            lConversionUnitLength = FunctionsXml.GetConversionUnitById(App.gConversionUnits, CInt(lGeoTiffTags.lProjLinearUnitsGeoKey), "length")
            If IsNothing(lConversionUnitLength) Then
                Cursor.Current = System.Windows.Forms.Cursors.Default
                Throw New Exception(My.Resources.Messages.GeoTiffNotSuppLengthUnit)
            End If
        End If
        If Not IsNothing(lGeoTiffTags.lGeogAngularUnitsGeoKey) Then
            lConversionUnitAngle = FunctionsXml.GetConversionUnitById(App.gConversionUnits, CInt(lGeoTiffTags.lGeogAngularUnitsGeoKey), "angle")
            If IsNothing(lConversionUnitAngle) Then
                Cursor.Current = System.Windows.Forms.Cursors.Default
                Throw New Exception(My.Resources.Messages.GeoTiffNotSuppAngularUnit)
            End If
        End If
        ' Azimuth units get their own lookup and only scale the azimuth angle key; an unknown
        ' azimuth unit reuses the angular-unit error message.
        If Not IsNothing(lGeoTiffTags.lGeogAzimuthUnitsGeoKey) Then
            lConversionUnitAzimuth = FunctionsXml.GetConversionUnitById(App.gConversionUnits, CInt(lGeoTiffTags.lGeogAzimuthUnitsGeoKey), "angle")
            If IsNothing(lConversionUnitAzimuth) Then
                Cursor.Current = System.Windows.Forms.Cursors.Default
                Throw New Exception(My.Resources.Messages.GeoTiffNotSuppAngularUnit)
            End If
        End If


        'Istanzia carta
        Dim lMap As New XsdMap.map
        ' Only the file name without its folder is kept. Width and height are in pixels and decide
        ' which pixel positions are sampled or extrapolated below.
        lMap.filename = New IO.FileInfo(lFilename).Name
        lMap.size.width = lImageSize.Width
        lMap.size.height = lImageSize.Height

        'Valori di default
        lMap.gridGeo = FunctionsMap.SetGridGeoDefault()
        ' Both grids start from their defaults; nothing in the GeoTIFF metadata overrides them
        ' here.
        lMap.gridMet = FunctionsMap.SetGridMetDefault()

        'Sistema di riferimento
        Dim lReturn As (datum As XsdMap.datumType, projectionPreset As XsdMap.projectionPresetType) = ImpostaDatumProiezioniGeoTiff(lGeoTiffTags, lConversionUnitLength, lConversionUnitAngle, lConversionUnitAzimuth)
        lMap.datum = lReturn.datum
        lMap.projectionPreset = lReturn.projectionPreset
        ' The datum is fetched again from the catalog by id because ProjectionInverse takes the
        ' catalog datum type, not the map's copy of it.
        Dim lDatumXml As XsdDatums.datumType = FunctionsXml.GetDatumById(App.gDatums, lMap.datum.idDatum)

        'Coordinate in (0.5,0.5)
        If Not IsNothing(lGeoTiffTags.lGeoTransformationMatrix) AndAlso lGeoTiffTags.lGeoTransformationMatrix.Length = 16 Then
            ' Matrix branch, entered only when the matrix has exactly 16 cells. Four pixels are
            ' mapped, (0,0), (W,H), (3W/4,H/4) and (W/4,3H/4), so the points spread over the image
            ' and do not lie on one line; for W=1000 and H=800 they are (0,0), (1000,800),
            ' (750,200) and (250,600). Only model type 2 reads the matrix output as degrees; any
            ' other or absent model type sends it through ProjectionInverse as projected
            ' coordinates.
            Dim lIsGeographic As Boolean = Not IsNothing(lGeoTiffTags.lGTModelTypeGeoKey) AndAlso CUShort(lGeoTiffTags.lGTModelTypeGeoKey) = 2 'ModelTypeGeographic=2

            'Primo punto
            Dim lPointPixel1 As New Point(0, 0)
            ' Model X = col*m0 + row*m1 + m3 and Y = col*m4 + row*m5 + m7; for pixel (0,0) this is
            ' just (m3, m7). The value is only used on the projected path, because
            ' MatrixToGeoCoordRad repeats the same arithmetic for the geographic case.
            Dim lCartMeters1 As New FunctionsCoord.CartMeters(lPointPixel1.X * lGeoTiffTags.lGeoTransformationMatrix(0) + lPointPixel1.Y * lGeoTiffTags.lGeoTransformationMatrix(1) + lGeoTiffTags.lGeoTransformationMatrix(3), lPointPixel1.Y * lGeoTiffTags.lGeoTransformationMatrix(5) + lPointPixel1.X * lGeoTiffTags.lGeoTransformationMatrix(4) + lGeoTiffTags.lGeoTransformationMatrix(7), 0)
            ' A Nothing result means the coordinate could not be obtained and aborts the import
            ' with the coordinate error; the same check follows each of the four points.
            Dim lGeoCoordRad1 As FunctionsCoord.GeoCoordRad = If(lIsGeographic, MatrixToGeoCoordRad(lGeoTiffTags, lPointPixel1), lCartMeters1.ProjectionInverse(lDatumXml, lMap.projectionPreset.projection))
            If IsNothing(lGeoCoordRad1) Then
                Cursor.Current = System.Windows.Forms.Cursors.Default
                Throw New Exception(My.Resources.Messages.ErrCoordinate)
            End If
            'Salva primo punto
            Dim lGrefPntType1 As New XsdMap.grefpntType
            ' Reference points hold pixel x,y together with lon/lat in degrees, the form that
            ' EvaluateCoeffFor and EvaluateCoeffInv later read from grefpntCollection.
            lGrefPntType1.x = lPointPixel1.X
            lGrefPntType1.y = lPointPixel1.Y
            lGrefPntType1.lon = Functions.RadToDeg(lGeoCoordRad1.Longitude)
            lGrefPntType1.lat = Functions.RadToDeg(lGeoCoordRad1.Latitude)
            lMap.gref.grefpntCollection.Add(lGrefPntType1)

            'Secondo punto
            Dim lPointPixel2 As New Point(lImageSize.Width, lImageSize.Height)
            ' The second point is the outer corner (W,H), one past the last pixel index, the same
            ' convention the tie point branch uses when it extrapolates corners.
            Dim lCartMeters2 As New FunctionsCoord.CartMeters(lPointPixel2.X * lGeoTiffTags.lGeoTransformationMatrix(0) + lPointPixel2.Y * lGeoTiffTags.lGeoTransformationMatrix(1) + lGeoTiffTags.lGeoTransformationMatrix(3), lPointPixel2.Y * lGeoTiffTags.lGeoTransformationMatrix(5) + lPointPixel2.X * lGeoTiffTags.lGeoTransformationMatrix(4) + lGeoTiffTags.lGeoTransformationMatrix(7), 0)
            Dim lGeoCoordRad2 As FunctionsCoord.GeoCoordRad = If(lIsGeographic, MatrixToGeoCoordRad(lGeoTiffTags, lPointPixel2), lCartMeters2.ProjectionInverse(lDatumXml, lMap.projectionPreset.projection))
            If IsNothing(lGeoCoordRad2) Then
                Cursor.Current = System.Windows.Forms.Cursors.Default
                Throw New Exception(My.Resources.Messages.ErrCoordinate)
            End If
            'Salva secondo punto
            Dim lGrefPntType2 As New XsdMap.grefpntType
            lGrefPntType2.x = lPointPixel2.X
            lGrefPntType2.y = lPointPixel2.Y
            lGrefPntType2.lon = Functions.RadToDeg(lGeoCoordRad2.Longitude)
            lGrefPntType2.lat = Functions.RadToDeg(lGeoCoordRad2.Latitude)
            lMap.gref.grefpntCollection.Add(lGrefPntType2)

            'Terzo punto
            Dim lPointPixel3 As New Point(CInt(lImageSize.Width * 3 / 4), CInt(lImageSize.Height / 4))
            ' CInt rounds W*3/4 and H/4 to the nearest integer, with ties going to the even value,
            ' so odd sizes move the sample by at most half a pixel; the rounded x,y are what gets
            ' stored, so pixel and coordinate stay consistent.
            Dim lCartMeters3 As New FunctionsCoord.CartMeters(lPointPixel3.X * lGeoTiffTags.lGeoTransformationMatrix(0) + lPointPixel3.Y * lGeoTiffTags.lGeoTransformationMatrix(1) + lGeoTiffTags.lGeoTransformationMatrix(3), lPointPixel3.Y * lGeoTiffTags.lGeoTransformationMatrix(5) + lPointPixel3.X * lGeoTiffTags.lGeoTransformationMatrix(4) + lGeoTiffTags.lGeoTransformationMatrix(7), 0)
            Dim lGeoCoordRad3 As FunctionsCoord.GeoCoordRad = If(lIsGeographic, MatrixToGeoCoordRad(lGeoTiffTags, lPointPixel3), lCartMeters3.ProjectionInverse(lDatumXml, lMap.projectionPreset.projection))
            If IsNothing(lGeoCoordRad3) Then
                Cursor.Current = System.Windows.Forms.Cursors.Default
                Throw New Exception(My.Resources.Messages.ErrCoordinate)
            End If
            'Salva terzo punto
            Dim lGrefPntType3 As New XsdMap.grefpntType
            lGrefPntType3.x = lPointPixel3.X
            lGrefPntType3.y = lPointPixel3.Y
            lGrefPntType3.lon = Functions.RadToDeg(lGeoCoordRad3.Longitude)
            lGrefPntType3.lat = Functions.RadToDeg(lGeoCoordRad3.Latitude)
            lMap.gref.grefpntCollection.Add(lGrefPntType3)

            'quarto punto
            Dim lPointPixel4 As New Point(CInt(lImageSize.Width / 4), CInt(lImageSize.Height * 3 / 4))
            Dim lCartMeters4 As New FunctionsCoord.CartMeters(lPointPixel4.X * lGeoTiffTags.lGeoTransformationMatrix(0) + lPointPixel4.Y * lGeoTiffTags.lGeoTransformationMatrix(1) + lGeoTiffTags.lGeoTransformationMatrix(3), lPointPixel4.Y * lGeoTiffTags.lGeoTransformationMatrix(5) + lPointPixel4.X * lGeoTiffTags.lGeoTransformationMatrix(4) + lGeoTiffTags.lGeoTransformationMatrix(7), 0)
            Dim lGeoCoordRad4 As FunctionsCoord.GeoCoordRad = If(lIsGeographic, MatrixToGeoCoordRad(lGeoTiffTags, lPointPixel4), lCartMeters4.ProjectionInverse(lDatumXml, lMap.projectionPreset.projection))
            If IsNothing(lGeoCoordRad4) Then
                Cursor.Current = System.Windows.Forms.Cursors.Default
                Throw New Exception(My.Resources.Messages.ErrCoordinate)
            End If
            'Salva quarto punto
            Dim lGrefPntType4 As New XsdMap.grefpntType
            lGrefPntType4.x = lPointPixel4.X
            lGrefPntType4.y = lPointPixel4.Y
            lGrefPntType4.lon = Functions.RadToDeg(lGeoCoordRad4.Longitude)
            lGrefPntType4.lat = Functions.RadToDeg(lGeoCoordRad4.Latitude)
            lMap.gref.grefpntCollection.Add(lGrefPntType4)

            'Valuta coeff retta da pixel a coordinate
            'Valuta coeff retta inversa da coordinate a pixel
            Try
                ' The coefficients need all reference points already in the collection. Any error
                ' is raised again as a new plain Exception that keeps only the message, after the
                ' cursor reset.
                FunctionsMap.EvaluateCoeffFor(lMap)
                FunctionsMap.EvaluateCoeffInv(lMap)
            Catch ex As Exception
                Cursor.Current = System.Windows.Forms.Cursors.Default
                Throw New Exception(ex.Message)
            End Try

            'Punti in formato tie point e model type già valorizzati
        ElseIf Not IsNothing(lGeoTiffTags.lGeoTiePoints) AndAlso lGeoTiffTags.lGeoTiePoints.Length >= 6 Then

            'Recupera punti
            For i As Integer = 0 To lGeoTiffTags.lGeoTiePoints.Length - 1 Step 6
                ' Each group builds its own point object and coordinate, so a failure in a later
                ' group throws after earlier points were already added to the map being built.
                Dim lGeoCoordRad As FunctionsCoord.GeoCoordRad = Nothing
                Dim lGrefPntType As New XsdMap.grefpntType

                'Coordinate
                Dim lX As Integer = CInt(lGeoTiffTags.lGeoTiePoints(i))
                ' CInt rounds fractional pixel positions to the nearest even integer on ties, so a
                ' tie point at 0.5 becomes 0 and one at 1.5 becomes 2.
                Dim lY As Integer = CInt(lGeoTiffTags.lGeoTiePoints(i + 1))

                'Tie point ->  Coordinate in cart
                If CUShort(lGeoTiffTags.lGTModelTypeGeoKey) = 1 Or CUShort(lGeoTiffTags.lGTModelTypeGeoKey) = 32767 Then 'ModelTypeProjected=1 (user defined=32767)
                    Dim lCartMeters As New FunctionsCoord.CartMeters(lGeoTiffTags.lGeoTiePoints(i + 3), lGeoTiffTags.lGeoTiePoints(i + 4), 0)
                    lGeoCoordRad = lCartMeters.ProjectionInverse(lDatumXml, lMap.projectionPreset.projection)
                ElseIf CUShort(lGeoTiffTags.lGTModelTypeGeoKey) = 2 Then 'ModelTypeGeographic=2
                    ' Geographic tie points are X = longitude and Y = latitude in degrees; they
                    ' only need conversion to radians, and height is fixed at 0.
                    lGeoCoordRad = New FunctionsCoord.GeoCoordRad(Functions.DegToRad(lGeoTiffTags.lGeoTiePoints(i + 3)), Functions.DegToRad(lGeoTiffTags.lGeoTiePoints(i + 4)), 0)
                ElseIf CUShort(lGeoTiffTags.lGTModelTypeGeoKey) = 3 Then 'ModelTypeGeocentric=3
                    'Non implementato
                    Cursor.Current = System.Windows.Forms.Cursors.Default
                    ' Geocentric model coordinates are refused outright, before any point of that
                    ' group is stored.
                    Throw New Exception(My.Resources.Messages.GeoTiffGeocentricNotSupp)
                Else
                    Cursor.Current = System.Windows.Forms.Cursors.Default
                    Throw New Exception(My.Resources.Messages.GeoTiffWrongModelType)
                End If
                ' On the projected path ProjectionInverse may return Nothing; that aborts the
                ' whole import, not just this point.
                If IsNothing(lGeoCoordRad) Then
                    Cursor.Current = System.Windows.Forms.Cursors.Default
                    Throw New Exception(My.Resources.Messages.ErrCoordinate)
                End If

                'Carica punto
                lGrefPntType.x = lX
                lGrefPntType.y = lY
                lGrefPntType.lon = Functions.RadToDeg(lGeoCoordRad.Longitude)
                lGrefPntType.lat = Functions.RadToDeg(lGeoCoordRad.Latitude)
                lMap.gref.grefpntCollection.Add(lGrefPntType)
            Next

            'Se un solo punto in coordinate, uso scala pixel per trovare gli angoli della carta se previsto
            If lMap.gref.grefpntCollection.Count = 1 Then

                'Controlla valore group geopixelscale
                If IsNothing(lGeoTiffTags.lGeoPixelScale) OrElse lGeoTiffTags.lGeoPixelScale.Length <> 3 Then
                    ' One tie point alone cannot fix scale, so three more corners are extrapolated
                    ' from the pixel scale, which must have exactly three cells (X, Y, Z); only
                    ' cells 0 and 1 are read. With two or more tie points this block is skipped
                    ' and no corners are added.
                    Cursor.Current = System.Windows.Forms.Cursors.Default
                    Throw New Exception(My.Resources.Messages.GeoTiffFewGeocentricPoints)
                End If

                'Top right
                Dim lGeoCoordRad As FunctionsCoord.GeoCoordRad = Nothing
                ' Each corner reuses the first tie point (cells 0, 1, 3, 4) as its anchor,
                ' whatever other points exist.
                Dim lGrefPntType As New XsdMap.grefpntType
                Dim lX As Integer = lImageSize.Width
                Dim lY As Integer = 0
                If CUShort(lGeoTiffTags.lGTModelTypeGeoKey) = 1 Or CUShort(lGeoTiffTags.lGTModelTypeGeoKey) = 32767 Then 'ModelTypeProjected=1 (user defined=32767)
                    ' Top right is pixel (W,0): X = X0 + (W - I0)*sx and Y = Y0 + J0*sy. With the
                    ' tie at pixel (0,0) on (500000, 4000000), sx = sy = 10 and W = 1000, this
                    ' gives (510000, 4000000).
                    Dim lCartMeters As New FunctionsCoord.CartMeters(lGeoTiffTags.lGeoTiePoints(3) + (lImageSize.Width - lGeoTiffTags.lGeoTiePoints(0)) * lGeoTiffTags.lGeoPixelScale(0), lGeoTiffTags.lGeoTiePoints(4) + lGeoTiffTags.lGeoTiePoints(1) * lGeoTiffTags.lGeoPixelScale(1), 0)
                    lGeoCoordRad = lCartMeters.ProjectionInverse(lDatumXml, lMap.projectionPreset.projection)
                ElseIf CUShort(lGeoTiffTags.lGTModelTypeGeoKey) = 2 Then 'ModelTypeGeographic=2
                    lGeoCoordRad = New FunctionsCoord.GeoCoordRad(Functions.DegToRad(lGeoTiffTags.lGeoTiePoints(3) + (lImageSize.Width - lGeoTiffTags.lGeoTiePoints(0)) * lGeoTiffTags.lGeoPixelScale(0)), Functions.DegToRad(lGeoTiffTags.lGeoTiePoints(4) + lGeoTiffTags.lGeoTiePoints(1) * lGeoTiffTags.lGeoPixelScale(1)), 0)
                ElseIf CUShort(lGeoTiffTags.lGTModelTypeGeoKey) <> 3 Then
                    ' Model type 3 passes this test without setting a coordinate, so the Nothing
                    ' check below raises the coordinate error; the same pattern repeats for the
                    ' next two corners.
                    Cursor.Current = System.Windows.Forms.Cursors.Default
                    Throw New Exception(My.Resources.Messages.GeoTiffWrongModelType)
                End If
                If IsNothing(lGeoCoordRad) Then
                    Cursor.Current = System.Windows.Forms.Cursors.Default
                    Throw New Exception(My.Resources.Messages.ErrCoordinate)
                End If
                'Carica punto
                lGrefPntType.x = lX
                lGrefPntType.y = lY
                lGrefPntType.lon = Functions.RadToDeg(lGeoCoordRad.Longitude)
                lGrefPntType.lat = Functions.RadToDeg(lGeoCoordRad.Latitude)
                lMap.gref.grefpntCollection.Add(lGrefPntType)

                'Bottom right
                lGeoCoordRad = Nothing
                lGrefPntType = New XsdMap.grefpntType
                lX = lImageSize.Width
                lY = lImageSize.Height
                If CUShort(lGeoTiffTags.lGTModelTypeGeoKey) = 1 Or CUShort(lGeoTiffTags.lGTModelTypeGeoKey) = 32767 Then 'ModelTypeProjected=1 (user defined=32767)
                    ' Bottom right is (W,H); model Y falls as rows grow, so Y = Y0 - (H - J0)*sy.
                    ' Continuing the example with H = 800 gives (510000, 3992000).
                    Dim lCartMeters As New FunctionsCoord.CartMeters(lGeoTiffTags.lGeoTiePoints(3) + (lImageSize.Width - lGeoTiffTags.lGeoTiePoints(0)) * lGeoTiffTags.lGeoPixelScale(0), lGeoTiffTags.lGeoTiePoints(4) - (lImageSize.Height - lGeoTiffTags.lGeoTiePoints(1)) * lGeoTiffTags.lGeoPixelScale(1), 0)
                    lGeoCoordRad = lCartMeters.ProjectionInverse(lDatumXml, lMap.projectionPreset.projection)
                ElseIf CUShort(lGeoTiffTags.lGTModelTypeGeoKey) = 2 Then 'ModelTypeGeographic=2
                    lGeoCoordRad = New FunctionsCoord.GeoCoordRad(Functions.DegToRad(lGeoTiffTags.lGeoTiePoints(3) + (lImageSize.Width - lGeoTiffTags.lGeoTiePoints(0)) * lGeoTiffTags.lGeoPixelScale(0)), Functions.DegToRad(lGeoTiffTags.lGeoTiePoints(4) - (lImageSize.Height - lGeoTiffTags.lGeoTiePoints(1)) * lGeoTiffTags.lGeoPixelScale(1)), 0)
                ElseIf CUShort(lGeoTiffTags.lGTModelTypeGeoKey) <> 3 Then
                    Cursor.Current = System.Windows.Forms.Cursors.Default
                    Throw New Exception(My.Resources.Messages.GeoTiffWrongModelType)
                End If
                If IsNothing(lGeoCoordRad) Then
                    Cursor.Current = System.Windows.Forms.Cursors.Default
                    Throw New Exception(My.Resources.Messages.ErrCoordinate)
                End If
                'Carica punto
                lGrefPntType.x = lX
                lGrefPntType.y = lY
                lGrefPntType.lon = Functions.RadToDeg(lGeoCoordRad.Longitude)
                lGrefPntType.lat = Functions.RadToDeg(lGeoCoordRad.Latitude)
                lMap.gref.grefpntCollection.Add(lGrefPntType)

                'Bottom left
                lGeoCoordRad = Nothing
                lGrefPntType = New XsdMap.grefpntType
                lX = 0
                lY = lImageSize.Height
                If CUShort(lGeoTiffTags.lGTModelTypeGeoKey) = 1 Or CUShort(lGeoTiffTags.lGTModelTypeGeoKey) = 32767 Then 'ModelTypeProjected=1 (user defined=32767)
                    ' Bottom left is (0,H): X = X0 - I0*sx, which equals X0 when the tie point
                    ' sits on column 0; the example gives (500000, 3992000).
                    Dim lCartMeters As New FunctionsCoord.CartMeters(lGeoTiffTags.lGeoTiePoints(3) - lGeoTiffTags.lGeoTiePoints(0) * lGeoTiffTags.lGeoPixelScale(0), lGeoTiffTags.lGeoTiePoints(4) - (lImageSize.Height - lGeoTiffTags.lGeoTiePoints(1)) * lGeoTiffTags.lGeoPixelScale(1), 0)
                    lGeoCoordRad = lCartMeters.ProjectionInverse(lDatumXml, lMap.projectionPreset.projection)
                ElseIf CUShort(lGeoTiffTags.lGTModelTypeGeoKey) = 2 Then 'ModelTypeGeographic=2
                    lGeoCoordRad = New FunctionsCoord.GeoCoordRad(Functions.DegToRad(lGeoTiffTags.lGeoTiePoints(3) - lGeoTiffTags.lGeoTiePoints(0) * lGeoTiffTags.lGeoPixelScale(0)), Functions.DegToRad(lGeoTiffTags.lGeoTiePoints(4) - (lImageSize.Height - lGeoTiffTags.lGeoTiePoints(1)) * lGeoTiffTags.lGeoPixelScale(1)), 0)
                ElseIf CUShort(lGeoTiffTags.lGTModelTypeGeoKey) <> 3 Then
                    Cursor.Current = System.Windows.Forms.Cursors.Default
                    Throw New Exception(My.Resources.Messages.GeoTiffWrongModelType)
                End If
                If IsNothing(lGeoCoordRad) Then
                    Cursor.Current = System.Windows.Forms.Cursors.Default
                    Throw New Exception(My.Resources.Messages.ErrCoordinate)
                End If
                'Carica punto
                lGrefPntType.x = lX
                lGrefPntType.y = lY
                lGrefPntType.lon = Functions.RadToDeg(lGeoCoordRad.Longitude)
                lGrefPntType.lat = Functions.RadToDeg(lGeoCoordRad.Latitude)
                lMap.gref.grefpntCollection.Add(lGrefPntType)

            End If

            'Valuta coeff retta da pixel a coordinate
            'Valuta coeff retta inversa da coordinate a pixel
            Try
                ' The coefficients are fitted from every collected point: the tie points
                ' themselves, or the single tie point plus its three extrapolated corners, four
                ' points in all.
                FunctionsMap.EvaluateCoeffFor(lMap)
                FunctionsMap.EvaluateCoeffInv(lMap)
            Catch ex As Exception
                Cursor.Current = System.Windows.Forms.Cursors.Default
                Throw New Exception(ex.Message)
            End Try

        Else
            ' Neither a 16-cell matrix nor at least six tie point values: the image cannot be
            ' placed, so the import stops.
            Cursor.Current = System.Windows.Forms.Cursors.Default
            Throw New Exception(My.Resources.Messages.GeoTiffNoPointsNoModelTransf)
        End If

        'N.B. per il caso di modelType=2, si potrebbe tentare di recuperare successivamente datum e  proiezione da dati in gradi

        'Verifica dimensioni e coordinate carta
        If Not FunctionsMap.EvaluateCoverMap(lMap) Then
            ' Bounds are checked last so that they use the coefficients just evaluated; a False
            ' result aborts without returning a partial map.
            Cursor.Current = System.Windows.Forms.Cursors.Default
            Throw New Exception(My.Resources.Messages.UnableComputeMapBounds)
        End If

        'Assegna creazione
        Return lMap

    End Function
    ''' <summary>
    ''' Applies the transformation matrix to a pixel and reads the result as degrees.
    ''' </summary>
    Private Shared Function MatrixToGeoCoordRad(ByVal lGeoTiffTags As GeoTiffTagsType, ByVal lPointPixel As Point) As FunctionsCoord.GeoCoordRad
        ' Same row layout as the projected path: X from cells 0, 1 and 3, Y from cells 4, 5 and 7.
        ' X is taken as longitude and Y as latitude, the same argument order used for geographic
        ' tie points.
        Dim lX As Double = lPointPixel.X * lGeoTiffTags.lGeoTransformationMatrix(0) + lPointPixel.Y * lGeoTiffTags.lGeoTransformationMatrix(1) + lGeoTiffTags.lGeoTransformationMatrix(3)
        Dim lY As Double = lPointPixel.Y * lGeoTiffTags.lGeoTransformationMatrix(5) + lPointPixel.X * lGeoTiffTags.lGeoTransformationMatrix(4) + lGeoTiffTags.lGeoTransformationMatrix(7)
        Return New FunctionsCoord.GeoCoordRad(Functions.DegToRad(lX), Functions.DegToRad(lY), 0)
    End Function
    ''' <summary>
    ''' Resolves datum and projection preset from the decoded keys in priority order. A projected CS
    ''' code other than 32767 selects a complete preset, datum included, and returns at once.
    ''' Otherwise the projection comes from ProjectionGeoKey, or from ProjCoordTransGeoKey plus its
    ''' parameters, or stays at the default preset, and the datum is searched separately through
    ''' four key paths. Any code not found in the catalogs throws, with the code put into the
    ''' message.
    ''' </summary>
    Private Shared Function ImpostaDatumProiezioniGeoTiff(ByVal lGeoTiffTags As GeoTiffTagsType, ByVal lConversionUnitLength As XsdConversionUnits.conversionUnitType, ByVal lConversionUnitAngle As XsdConversionUnits.conversionUnitType, ByVal lConversionUnitAzimuth As XsdConversionUnits.conversionUnitType) As (datum As XsdMap.datumType, projectionPreset As XsdMap.projectionPresetType)


        'Inizializza
        Dim lMapDatum As New XsdMap.datumType
        Dim lMapProjectionPreset As New XsdMap.projectionPresetType
        ' Starting from the default preset means that keys absent from the file leave the default
        ' projection attributes in place.
        lMapProjectionPreset = FunctionsMap.SetProjectionPresetDefault()

        'Verifica se presente codice genera projected coord system in gtormote - Datum viene compreso nella codifica del coord system
        If Not IsNothing(lGeoTiffTags.lProjectedCSTypeGeoKey) AndAlso CUShort(lGeoTiffTags.lProjectedCSTypeGeoKey) <> 32767 Then

            'Cerca la proiezione definita in Cartography sulla base della codifica geotiff
            Dim lProjectionPreset As XsdProjectionPresets.projectionPresetType = FunctionsXml.GetProjectionPresetByIdProjectionPreset(App.gProjectionPresets, CInt(lGeoTiffTags.lProjectedCSTypeGeoKey))
            ' 32767 marks a user-defined value and is treated like an absent key, so such files
            ' fall through to the component keys below.
            If IsNothing(lProjectionPreset) Then
                Cursor.Current = System.Windows.Forms.Cursors.Default
                Throw New Exception(My.Resources.Messages.ProjNotSupp.Replace("{0}", lGeoTiffTags.lProjectedCSTypeGeoKey.ToString))

                'Recupera datum compreso nella proiezione
            Else
                ' In this path the datum comes from the preset's idDatum, so any geographic, datum
                ' or ellipsoid keys in the file are ignored.
                Dim lDatum As XsdDatums.datumType = FunctionsXml.GetDatumById(App.gDatums, lProjectionPreset.idDatum)
                lMapProjectionPreset = FunctionsMap.CopyProjectionPreset(lProjectionPreset)
                lMapDatum = FunctionsMap.CopyDatum(lDatum)
                Return (lMapDatum, lMapProjectionPreset)
            End If

        Else

            'Inizializza
            lMapProjectionPreset = FunctionsMap.SetProjectionPresetDefault()

            'Se presente codice coord system attraverso elementi ProjectionGeoKey, ProjCoordTransGeoKey e successivi
            If Not IsNothing(lGeoTiffTags.lProjectionGeoKey) AndAlso CUShort(lGeoTiffTags.lProjectionGeoKey) <> 32767 Then
                ' ProjectionGeoKey is matched against the presets' projection conversion id, and
                ' only the projection part of that preset is copied; the datum is chosen below.
                Dim lProjectionPreset As XsdProjectionPresets.projectionPresetType = FunctionsXml.GetProjectionPresetByIdProjectionConv(App.gProjectionPresets, CInt(lGeoTiffTags.lProjectionGeoKey))
                If IsNothing(lProjectionPreset) Then
                    Cursor.Current = System.Windows.Forms.Cursors.Default
                    Throw New Exception(My.Resources.Messages.ProjNotSupp.Replace("{0}", lGeoTiffTags.lProjectionGeoKey.ToString))
                Else
                    lMapProjectionPreset.projection = FunctionsMap.CopyProjection(lProjectionPreset.projection)
                End If

            ElseIf Not IsNothing(lGeoTiffTags.lProjCoordTransGeoKey) AndAlso CUShort(lGeoTiffTags.lProjCoordTransGeoKey) <> 32767 Then

                'Attributi proiezione
                Select Case CUShort(lGeoTiffTags.lProjCoordTransGeoKey)
                    ' Coordinate transformation codes map to internal projection ids;
                    ' ImpostaProiezioneGeoTiff writes the same pairs in reverse, so an exported
                    ' file reads back to the same id. The listed unsupported codes throw, while a
                    ' code outside every Case, such as 0 or anything above 28, leaves the default
                    ' idProjection untouched.
                    Case 1 'CT_TransverseMercator
                        lMapProjectionPreset.projection.idProjection = 9807 'Transverse Merc
                    Case 3 'CT_ObliqueMercator
                        lMapProjectionPreset.projection.idProjection = 9815 'Hotine Oblique Merc A
                    Case 7 'CT_LambertConfConic_2SP
                        lMapProjectionPreset.projection.idProjection = 9804 'Lambert Conf Conic
                    Case 8 'CT_LambertConfConic_1SP
                        lMapProjectionPreset.projection.idProjection = 9802 'Lambert Cylindrical Eq of Area
                    Case 10 'CT_Mercator
                        lMapProjectionPreset.projection.idProjection = 9820 'Mercator 1SP
                    Case 11 'CT_LambertConfConic_2SP_Mich
                        lMapProjectionPreset.projection.idProjection = 9822 'Albers Eq Area
                    Case 17 'CT_PolarStereographic
                        lMapProjectionPreset.projection.idProjection = 1029 'Polar Stereographic 
                    Case 18 'CT_Stereographic
                        lMapProjectionPreset.projection.idProjection = 9806 'Cassini-Soldner
                    Case 21 'CT_EquidistantConic 
                        lMapProjectionPreset.projection.idProjection = 9840 'American Polyconic
                    Case 2, 4 To 6, 9, 12 To 16, 19, 20, 22 To 28
                        Cursor.Current = System.Windows.Forms.Cursors.Default
                        Throw New Exception(My.Resources.Messages.ProjNotSupp.Replace("{0}", lGeoTiffTags.lProjCoordTransGeoKey.ToString))
                End Select

                'Attributi proiezione
                'Restringe ordinamento a proiezioni presenti nel documento xml corrente
                lMapProjectionPreset.projection.name = FunctionsXml.GetProjectionById(App.gProjections, lMapProjectionPreset.projection.idProjection).name

                'Valorizzano componenti geotiff della proiezione
                If Not IsNothing(lGeoTiffTags.lProjNatOriginLongGeoKey) Then lMapProjectionPreset.projection.centerLon = Functions.RadToDeg(CDbl(lGeoTiffTags.lProjNatOriginLongGeoKey) * lConversionUnitAngle.scale)
                ' Angular parameters are multiplied by the angle unit scale and then passed to
                ' RadToDeg, so the scale turns file units into radians and the stored value ends
                ' up in degrees. Keys that are absent keep the default preset value.
                If Not IsNothing(lGeoTiffTags.lProjNatOriginLatGeoKey) Then lMapProjectionPreset.projection.centerLat = Functions.RadToDeg(CDbl(lGeoTiffTags.lProjNatOriginLatGeoKey) * lConversionUnitAngle.scale)
                ' Easting and northing are copied without length-unit scaling; the length unit is
                ' recorded as the projection's unit instead.
                If Not IsNothing(lGeoTiffTags.lProjFalseEastingGeoKey) Then lMapProjectionPreset.projection.falseEasting = lGeoTiffTags.lProjFalseEastingGeoKey
                If Not IsNothing(lGeoTiffTags.lProjFalseNorthingGeoKey) Then lMapProjectionPreset.projection.falseNorthing = lGeoTiffTags.lProjFalseNorthingGeoKey
                ' The single scale key at the natural origin fills both scaleX and scaleY; the
                ' scale-at-center key is decoded but not read here.
                If Not IsNothing(lGeoTiffTags.lProjScaleAtNatOriginGeoKey) Then lMapProjectionPreset.projection.scaleX = lGeoTiffTags.lProjScaleAtNatOriginGeoKey
                If Not IsNothing(lGeoTiffTags.lProjScaleAtNatOriginGeoKey) Then lMapProjectionPreset.projection.scaleY = lGeoTiffTags.lProjScaleAtNatOriginGeoKey
                ' The azimuth uses the azimuth unit scale rather than the angular one, so the two
                ' units may differ.
                If Not IsNothing(lGeoTiffTags.lProjAzimuthAngleGeoKey) Then lMapProjectionPreset.projection.centerLineAzimuth = Functions.RadToDeg(CDbl(lGeoTiffTags.lProjAzimuthAngleGeoKey) * lConversionUnitAzimuth.scale)
                If Not IsNothing(lGeoTiffTags.lProjStdParallel1GeoKey) Then lMapProjectionPreset.projection.firstStdLat = Functions.RadToDeg(CDbl(lGeoTiffTags.lProjStdParallel1GeoKey) * lConversionUnitAngle.scale)
                If Not IsNothing(lGeoTiffTags.lProjStdParallel2GeoKey) Then lMapProjectionPreset.projection.secondStdLat = Functions.RadToDeg(CDbl(lGeoTiffTags.lProjStdParallel2GeoKey) * lConversionUnitAngle.scale)

                'Unità di misura
                lMapProjectionPreset.projection.idUnit = lConversionUnitLength.idUnit
                ' The unit is taken from the file only in this branch; the ProjectionGeoKey branch
                ' does not set it from the file.
                lMapProjectionPreset.projection.unit = lConversionUnitLength.nick
            End If

            'Se presente datum compreso nel sistema geotiff
            If Not IsNothing(lGeoTiffTags.lGeographicTypeGeoKey) AndAlso CUShort(lGeoTiffTags.lGeographicTypeGeoKey) <> 32767 Then
                'Codice dBase è derivato direttamente da geotiff
                Dim lDatum As XsdDatums.datumType = FunctionsXml.GetDatumById(App.gDatums, CInt(lGeoTiffTags.lGeographicTypeGeoKey) + 2000)
                ' Datum keys are tried in order: geographic type, looked up as code + 2000 (a code
                ' of 4000 becomes id 6000); geodetic datum, used unchanged; ellipsoid, shifted
                ' down by 1000; and finally a user-defined ellipsoid matched by its axes.
                If IsNothing(lDatum) Then
                    Cursor.Current = System.Windows.Forms.Cursors.Default
                    Throw New Exception(My.Resources.Messages.DatumNotSupp.Replace("{0}", lGeoTiffTags.lGeographicTypeGeoKey.ToString))
                Else
                    lMapDatum = FunctionsMap.CopyDatum(lDatum)
                End If
            ElseIf Not IsNothing(lGeoTiffTags.lGeogGeodeticDatumGeoKey) AndAlso CUShort(lGeoTiffTags.lGeogGeodeticDatumGeoKey) <> 32767 Then
                'Codice xml è derivato direttamente da geotiff
                Dim lDatum As XsdDatums.datumType = FunctionsXml.GetDatumById(App.gDatums, CInt(lGeoTiffTags.lGeogGeodeticDatumGeoKey))
                ' Geodetic datum codes are used as catalog ids without any shift.
                If IsNothing(lDatum) Then
                    Cursor.Current = System.Windows.Forms.Cursors.Default
                    Throw New Exception(My.Resources.Messages.DatumNotSupp.Replace("{0}", lGeoTiffTags.lGeogGeodeticDatumGeoKey.ToString))
                Else
                    lMapDatum = FunctionsMap.CopyDatum(lDatum)
                End If
            ElseIf Not IsNothing(lGeoTiffTags.lGeogEllipsoidGeoKey) AndAlso CUShort(lGeoTiffTags.lGeogEllipsoidGeoKey) <> 32767 Then
                'Codice xml = codice dBase + 1000 
                Dim lDatum As XsdDatums.datumType = FunctionsXml.GetDatumById(App.gDatums, CInt(lGeoTiffTags.lGeogEllipsoidGeoKey) - 1000)
                ' Ellipsoid codes are reduced by 1000 before the lookup, so 7000 is searched as
                ' 6000.
                If IsNothing(lDatum) Then
                    Cursor.Current = System.Windows.Forms.Cursors.Default
                    Throw New Exception(My.Resources.Messages.DatumNotSupp.Replace("{0}", lGeoTiffTags.lGeogEllipsoidGeoKey.ToString))
                Else
                    lMapDatum = FunctionsMap.CopyDatum(lDatum)
                End If
            ElseIf CUShort(lGeoTiffTags.lGeogEllipsoidGeoKey) = 32767 Then
                'Verifica raggio anche maggiore ed eccentricità
                If Not IsNothing(lGeoTiffTags.lGeogSemiMajorAxisGeoKey) And Not IsNothing(lGeoTiffTags.lGeogSemiMinorAxisGeoKey) Then
                    ' User-defined ellipsoid: the first catalog datum whose semi-major and
                    ' semi-minor radii equal the file values is taken, and this branch needs both
                    ' axis keys. CUShort of an absent ellipsoid key is 0, so a file with no datum
                    ' keys at all skips this branch and reaches the final Else.
                    Dim lDatumWork As XsdDatums.datumType = Nothing
                    For Each lDatumCollection As XsdDatums.datumType In App.gDatums.datumCollection
                        ' The comparison is exact Double equality, so a radius stored with
                        ' different rounding from the catalog finds no match and raises the datum
                        ' error.
                        If lDatumCollection.rMajor = CDbl(lGeoTiffTags.lGeogSemiMajorAxisGeoKey) And lDatumCollection.rMinor = CDbl(lGeoTiffTags.lGeogSemiMinorAxisGeoKey) Then
                            lDatumWork = lDatumCollection
                            Exit For
                        End If
                    Next
                    If Not IsNothing(lDatumWork) Then
                        lMapDatum = FunctionsMap.CopyDatum(lDatumWork)
                    Else
                        Cursor.Current = System.Windows.Forms.Cursors.Default
                        Throw New Exception(My.Resources.Messages.DatumNotSupp.Replace("{0}", lGeoTiffTags.lGeogEllipsoidGeoKey.ToString))
                    End If
                ElseIf Not IsNothing(lGeoTiffTags.lGeogSemiMajorAxisGeoKey) And Not IsNothing(lGeoTiffTags.lGeogInvFlatteningGeoKey) Then
                    ' Used when the semi-minor axis is absent: semi-major axis plus inverse
                    ' flattening, again with exact equality and first match.
                    Dim lDatumWork As XsdDatums.datumType = Nothing
                    For Each lDatumCollection As XsdDatums.datumType In App.gDatums.datumCollection
                        If lDatumCollection.rMajor = CDbl(lGeoTiffTags.lGeogSemiMajorAxisGeoKey) And lDatumCollection.invFlattening = CDbl(lGeoTiffTags.lGeogInvFlatteningGeoKey) Then
                            lDatumWork = lDatumCollection
                            Exit For
                        End If
                    Next
                    If Not IsNothing(lDatumWork) Then
                        lMapDatum = FunctionsMap.CopyDatum(lDatumWork)
                    Else
                        Cursor.Current = System.Windows.Forms.Cursors.Default
                        Throw New Exception(My.Resources.Messages.DatumNotSupp.Replace("{0}", lGeoTiffTags.lGeogEllipsoidGeoKey.ToString))
                    End If
                Else
                    ' Neither axis pair is complete; the message shows the ellipsoid key, which is
                    ' 32767 on this path.
                    Cursor.Current = System.Windows.Forms.Cursors.Default
                    Throw New Exception(My.Resources.Messages.DatumNotSupp.Replace("{0}", lGeoTiffTags.lGeogEllipsoidGeoKey.ToString))
                End If
            Else
                'Caso con nessun dato tranne valore=32767 (user defined)
                Cursor.Current = System.Windows.Forms.Cursors.Default
                ' Reached when no geographic type, datum or ellipsoid key gives a usable code and
                ' the ellipsoid key is not 32767.
                Throw New Exception(My.Resources.Messages.GeoTiffConfigurationNotSupp)
            End If

            'Assegna creazione
            Return (lMapDatum, lMapProjectionPreset)

        End If

    End Function


    ''' <summary>
    ''' Scans the metadata list once, keeping the last entry for each known key name, then splits
    ''' the key directory into four-cell entries and resolves each value from the inline cell, the
    ''' ASCII params or the double params. The split runs after the loop, so the side arrays are
    ''' ready whatever order the entries arrive in. Only the key directory is mandatory.
    ''' </summary>
    Private Shared Function DecodeGeoTiffTags(ByVal lImageMetadataCollection As ArrayList) As GeoTiffTagsType

        'Recupera valore ed inizializza
        Dim lGeoTiffTags As New GeoTiffTagsType
        Dim lGeoASCIIParamsVal As String = ""
        Dim lGeoDoubleParamsVal As Double() = Nothing
        Dim lGeoKeyDirectory As UShort() = Nothing

        'Recupera valore dei parametri direttamente da array di imageMetadata
        For i As Integer = 0 To lImageMetadataCollection.Count - 1
            'Dati da metadati
            Dim lImageMetadata As ImgFreeimage.FunctionsFreeimage.ImageMetadata = CType(lImageMetadataCollection.Item(i), ImgFreeimage.FunctionsFreeimage.ImageMetadata)
            'GeoASCIIParams
            If lImageMetadata.Key = "GeoASCIIParams" Then
                'Tipo array=char e converte in stringa
                lGeoASCIIParamsVal = lImageMetadata.Value.ToString
            End If
            'GeoDoubleParams
            If lImageMetadata.Key = "GeoDoubleParams" Then
                'Tipo array=Double()
                ReDim lGeoDoubleParamsVal(CInt(lImageMetadata.Count) - 1)
                ' The metadata count sets the array size, and elements go through Array.GetValue
                ' and CDbl one by one, so any numeric element type converts to Double.
                Dim lGeoDoubleParams As Array = CType(lImageMetadata.Value, Array)
                For j As Integer = 0 To CInt(lImageMetadata.Count) - 1
                    lGeoDoubleParamsVal(j) = CDbl(lGeoDoubleParams.GetValue(j))
                Next
            End If
            'GeoPixelScale
            If lImageMetadata.Key = "GeoPixelScale" Then
                'Tipo array=Double()
                ReDim lGeoTiffTags.lGeoPixelScale(CInt(lImageMetadata.Count) - 1)
                Dim lGeoPixelScale As Array = CType(lImageMetadata.Value, Array)
                For j As Integer = 0 To CInt(lImageMetadata.Count) - 1
                    lGeoTiffTags.lGeoPixelScale(j) = CDbl(lGeoPixelScale.GetValue(j))
                Next
            End If
            'GeoTiePoints
            If lImageMetadata.Key = "GeoTiePoints" Then
                'Tipo array=Double()
                ReDim lGeoTiffTags.lGeoTiePoints(CInt(lImageMetadata.Count) - 1)
                Dim lGeoTiePoints As Array = CType(lImageMetadata.Value, Array)
                For j As Integer = 0 To CInt(lImageMetadata.Count) - 1
                    lGeoTiffTags.lGeoTiePoints(j) = CDbl(lGeoTiePoints.GetValue(j))
                Next
            End If
            'GeoTransformationMatrix
            If lImageMetadata.Key = "GeoTransformationMatrix" Then
                'Tipo array=Double()
                ReDim lGeoTiffTags.lGeoTransformationMatrix(CInt(lImageMetadata.Count) - 1)
                Dim lGeoTransformationMatrix As Array = CType(lImageMetadata.Value, Array)
                For j As Integer = 0 To CInt(lImageMetadata.Count) - 1
                    lGeoTiffTags.lGeoTransformationMatrix(j) = CDbl(lGeoTransformationMatrix.GetValue(j))
                Next
            End If
            'GeoKeyDirectory
            If lImageMetadata.Key = "GeoKeyDirectory" Then
                'Tipo array=short
                ReDim lGeoKeyDirectory(CInt(lImageMetadata.Count) - 1)
                Dim lGeoKeyDirectoryVal As Array = CType(lImageMetadata.Value, Array)
                For j As Integer = 0 To CInt(lImageMetadata.Count) - 1
                    ' A negative or too-large element makes CUShort fail, which the caller reports
                    ' as the generic decoding error.
                    lGeoKeyDirectory(j) = CUShort(lGeoKeyDirectoryVal.GetValue(j))
                Next
            End If
        Next

        'Error se mandatory
        If IsNothing(lGeoKeyDirectory) Then
            ' Without a key directory no key can be resolved, so decoding stops. Missing pixel
            ' scale, tie points or matrix are allowed here and judged by GetMapFromGeoTiffTags.
            Cursor.Current = System.Windows.Forms.Cursors.Default
            Throw New Exception(My.Resources.Messages.GeoTiffErrorDecodingTags)
        End If

        'Compone geokey
        lGeoTiffTags.lVersion = lGeoKeyDirectory(0)
        ' Cells 0 to 3 are the header. The key count is copied, but the split below relies on the
        ' array length rather than on it.
        lGeoTiffTags.lRevision = lGeoKeyDirectory(1)
        lGeoTiffTags.lMinorVersion = lGeoKeyDirectory(2)
        lGeoTiffTags.lKeysCount = lGeoKeyDirectory(3)

        'Separa geokey
        Dim lGeoKey As GeoKeyTagType()
        ' Upper bound = Length/4 - 2, one slot per four-cell entry after the header: a 16-cell
        ' directory (header plus 3 keys) gives bound 2, that is three entries.
        ReDim lGeoKey(CInt(lGeoKeyDirectory.Length / 4 - 2))
        Dim j1 As Integer = 0
        For j As Integer = 4 To lGeoKeyDirectory.Length - 1 Step 4

            'Valori principali del keyDirectory
            lGeoKey(j1).lID = lGeoKeyDirectory(j)
            ' Cell j+1 is the location. 0 means the value is inline in cell j+3. 34737 means cell
            ' j+3 is an offset and j+2 a length into the ASCII params, and double quotes and '|'
            ' are stripped, undoing the terminator SetGeoKeyTag appends. 34736 means cell j+3
            ' indexes the double params.
            If lGeoKeyDirectory(j + 1) = 0 Then 'value to read in tagLocation
                lGeoKey(j1).lValue = lGeoKeyDirectory(j + 3) 'tuple value
            ElseIf lGeoKeyDirectory(j + 1) = 34737 Then 'value to read in GeoASCIIParamsTag 
                'Estrapola stringa
                lGeoKey(j1).lValue = lGeoASCIIParamsVal.Substring(CInt(lGeoKeyDirectory(j + 3)), CInt(lGeoKeyDirectory(j + 2))).Replace("""", "").Replace("|", "")
            ElseIf lGeoKeyDirectory(j + 1) = 34736 Then 'value to read in GeoDoubleParamsTag 
                ' Only one double is read even if the entry's count is larger. If the double
                ' params tag was absent, the array is Nothing and this line fails, surfacing as
                ' the decoding error.
                lGeoKey(j1).lValue = lGeoDoubleParamsVal(CInt(lGeoKeyDirectory(j + 3))) 'numeric or curv value array at indicated offset
            End If
            ' j1 advances for every entry, including ones with an unknown location, whose value
            ' stays Nothing.
            j1 += 1
        Next

        'Valorizza struttura geotiffTags
        lGeoTiffTags.lGTModelTypeGeoKey = GetGeoKeyTag(lGeoKey, 1024)
        ' Each known key id is found by a linear search; an id not present gives Nothing, which
        ' later code treats as an absent key. Ids not listed here are read into lGeoKey but never
        ' copied into the structure.
        lGeoTiffTags.lGTRasterTypeGeoKey = GetGeoKeyTag(lGeoKey, 1025)
        lGeoTiffTags.lGTCitationGeoKey = GetGeoKeyTag(lGeoKey, 1026)
        lGeoTiffTags.lGeographicTypeGeoKey = GetGeoKeyTag(lGeoKey, 2048)
        lGeoTiffTags.lGeogCitationGeoKey = GetGeoKeyTag(lGeoKey, 2049)
        lGeoTiffTags.lGeogGeodeticDatumGeoKey = GetGeoKeyTag(lGeoKey, 2050)
        lGeoTiffTags.lGeogPrimeMeridianGeoKey = GetGeoKeyTag(lGeoKey, 2051)
        lGeoTiffTags.lGeogLinearUnitsGeoKey = GetGeoKeyTag(lGeoKey, 2052)
        lGeoTiffTags.lGeogLinearUnitSizeGeoKey = GetGeoKeyTag(lGeoKey, 2053)
        lGeoTiffTags.lGeogAngularUnitsGeoKey = GetGeoKeyTag(lGeoKey, 2054)
        lGeoTiffTags.lGeogAngularUnitSizeGeoKey = GetGeoKeyTag(lGeoKey, 2055)
        lGeoTiffTags.lGeogEllipsoidGeoKey = GetGeoKeyTag(lGeoKey, 2056)
        lGeoTiffTags.lGeogSemiMajorAxisGeoKey = GetGeoKeyTag(lGeoKey, 2057)
        lGeoTiffTags.lGeogSemiMinorAxisGeoKey = GetGeoKeyTag(lGeoKey, 2058)
        lGeoTiffTags.lGeogInvFlatteningGeoKey = GetGeoKeyTag(lGeoKey, 2059)
        lGeoTiffTags.lGeogAzimuthUnitsGeoKey = GetGeoKeyTag(lGeoKey, 2060)
        lGeoTiffTags.lGeogPrimeMeridianLongGeoKey = GetGeoKeyTag(lGeoKey, 2061)
        lGeoTiffTags.lProjectedCSTypeGeoKey = GetGeoKeyTag(lGeoKey, 3072)
        lGeoTiffTags.lPCSCitationGeoKey = GetGeoKeyTag(lGeoKey, 3073)
        lGeoTiffTags.lProjectionGeoKey = GetGeoKeyTag(lGeoKey, 3074)
        lGeoTiffTags.lProjCoordTransGeoKey = GetGeoKeyTag(lGeoKey, 3075)
        lGeoTiffTags.lProjLinearUnitsGeoKey = GetGeoKeyTag(lGeoKey, 3076)
        lGeoTiffTags.lProjLinearUnitSizeGeoKey = GetGeoKeyTag(lGeoKey, 3077)
        lGeoTiffTags.lProjStdParallel1GeoKey = GetGeoKeyTag(lGeoKey, 3078)
        lGeoTiffTags.lProjStdParallel2GeoKey = GetGeoKeyTag(lGeoKey, 3079)
        lGeoTiffTags.lProjNatOriginLongGeoKey = GetGeoKeyTag(lGeoKey, 3080)
        lGeoTiffTags.lProjNatOriginLatGeoKey = GetGeoKeyTag(lGeoKey, 3081)
        lGeoTiffTags.lProjFalseEastingGeoKey = GetGeoKeyTag(lGeoKey, 3082)
        lGeoTiffTags.lProjFalseNorthingGeoKey = GetGeoKeyTag(lGeoKey, 3083)
        lGeoTiffTags.lProjFalseOriginLongGeoKey = GetGeoKeyTag(lGeoKey, 3084)
        lGeoTiffTags.lProjFalseOriginLatGeoKey = GetGeoKeyTag(lGeoKey, 3085)
        lGeoTiffTags.lProjFalseOriginEastingGeoKey = GetGeoKeyTag(lGeoKey, 3086)
        lGeoTiffTags.lProjFalseOriginNorthingGeoKey = GetGeoKeyTag(lGeoKey, 3087)
        lGeoTiffTags.lProjCenterLongGeoKey = GetGeoKeyTag(lGeoKey, 3088)
        lGeoTiffTags.lProjCenterLatGeoKey = GetGeoKeyTag(lGeoKey, 3089)
        lGeoTiffTags.lProjCenterEastingGeoKey = GetGeoKeyTag(lGeoKey, 3090)
        lGeoTiffTags.lProjCenterNorthingGeoKey = GetGeoKeyTag(lGeoKey, 3091)
        lGeoTiffTags.lProjScaleAtNatOriginGeoKey = GetGeoKeyTag(lGeoKey, 3092)
        lGeoTiffTags.lProjScaleAtCenterGeoKey = GetGeoKeyTag(lGeoKey, 3093)
        lGeoTiffTags.lProjAzimuthAngleGeoKey = GetGeoKeyTag(lGeoKey, 3094)
        lGeoTiffTags.lProjStraightVertPoleLongGeoKey = GetGeoKeyTag(lGeoKey, 3095)
        lGeoTiffTags.lVerticalCSTypeGeoKey = GetGeoKeyTag(lGeoKey, 4096)
        lGeoTiffTags.lVerticalCitationGeoKey = GetGeoKeyTag(lGeoKey, 4097)
        lGeoTiffTags.lVerticalDatumGeoKey = GetGeoKeyTag(lGeoKey, 4098)
        lGeoTiffTags.lVerticalUnitsGeoKey = GetGeoKeyTag(lGeoKey, 4099)

        'Ritorna
        Return lGeoTiffTags

    End Function
    ''' <summary>
    ''' Returns the value of the first entry with the given id, or Nothing when none matches, so a
    ''' duplicated id resolves to its earliest entry.
    ''' </summary>
    Private Shared Function GetGeoKeyTag(lGeoKeyTags() As GeoKeyTagType, ByVal lID As UShort) As Object

        For i As Integer = 0 To lGeoKeyTags.Length - 1
            If lGeoKeyTags(i).lID = lID Then
                Return lGeoKeyTags(i).lValue
            End If
        Next
        Return Nothing

    End Function


    ''' <summary>
    ''' Builds metadata entries that describe an existing map. The coordinate system is written
    ''' either as one projected CS code taken from the map's preset, or as a datum code plus
    ''' explicit projection keys. Georeferencing is always written as a 16-cell transformation
    ''' matrix derived from the map's forward coefficients, and units, version, model type and
    ''' raster type are fixed values.
    ''' </summary>
    Public Shared Function GetGeoTiffTagsFromMap(ByVal lMap As XsdMap.map) As ArrayList

        'Inizializza
        Dim lGeoTiffTags As New GeoTiffTagsType

        'Recupera datum e proiezioni
        Dim lProjectionPresetByIdProjectionPreset As XsdProjectionPresets.projectionPresetType
        ' The preset code is used only when the map flags it as specified; the id written is read
        ' back from the catalog entry.
        If Not IsNothing(lMap.projectionPreset) AndAlso lMap.projectionPreset.pidProjectionPresetSpecified Then
            lProjectionPresetByIdProjectionPreset = FunctionsXml.GetProjectionPresetByIdProjectionPreset(App.gProjectionPresets, lMap.projectionPreset.idProjectionPreset)
            lGeoTiffTags.lProjectedCSTypeGeoKey = CUShort(lProjectionPresetByIdProjectionPreset.idProjectionPreset)
        End If
        Dim lDatum As XsdDatums.datumType = FunctionsXml.GetDatumById(App.gDatums, lMap.datum.idDatum)

        'Imposta attributi geographicCS
        'dBase prevede 6000s, xml 4000s
        If IsNothing(lGeoTiffTags.lProjectedCSTypeGeoKey) Then
            ' The datum key is written only when no projected CS code was set, because on reading,
            ' a preset code supplies the datum by itself.
            lGeoTiffTags.lGeogGeodeticDatumGeoKey = lDatum.idDatum
        End If

        'Imposta attributi proiezione nel caso ps in cui manca codifica
        'N.B. Rimangono esclusi dal controllo sfere geocentriche codificate come ModelTypeGeocentric=3
        If IsNothing(lGeoTiffTags.lProjectedCSTypeGeoKey) And IsNothing(lGeoTiffTags.lProjectionGeoKey) Then
            ' ProjectionGeoKey is never set in this method, so this runs whenever no preset code
            ' was written; an unsupported projection throws inside ImpostaProiezioneGeoTiff.
            lGeoTiffTags = ImpostaProiezioneGeoTiff(lMap.projectionPreset.projection, lGeoTiffTags)
        End If

        'Verifica che angolo di rotazione sia sensato
        If FunctionsMap.GetMapRotation(lMap, lDatum) = Double.MinValue Then
            ' A rotation result of Double.MinValue is treated as unusable, and export stops with
            ' the coordinate error.
            Cursor.Current = System.Windows.Forms.Cursors.Default
            Throw New Exception(My.Resources.Messages.ErrCoordinate)
        End If

        'Model transformation martix
        ReDim lGeoTiffTags.lGeoTransformationMatrix(15)
        ' ReDim above gives 16 zeroed cells; a coefficient count other than 4 or 6 leaves the
        ' scale and offset cells at 0. The centre is an Integer: CInt rounds ties to even, so a
        ' width of 1001 gives column 500.
        Dim lCenterCol As Integer = CInt(lMap.size.width / 2)
        Dim lCenterRow As Integer = CInt(lMap.size.height / 2)
        Dim lCenterXCart As Double
        Dim lCenterYCart As Double
        Select Case lMap.gref.forCoeffCollection.Count
            ' Four coefficients: X scale at 0 and offset at 1, Y scale at 2 and offset at 3, no
            ' cross terms. The offset is shifted so that the matrix, applied to pixel indices from
            ' the top-left, returns the coefficient offset at the centre pixel: with width 1000,
            ' c0 = 2 and c1 = 100, cell 3 = 100 - 500*2 = -900, and column 500 maps to 500*2 - 900
            ' = 100.
            Case 4
                lCenterXCart = lCenterCol * lMap.gref.forCoeffCollection(0)
                lCenterYCart = lCenterRow * lMap.gref.forCoeffCollection(2)
                'Modello angolo retto
                lGeoTiffTags.lGeoTransformationMatrix(0) = lMap.gref.forCoeffCollection(0)
                lGeoTiffTags.lGeoTransformationMatrix(4) = 0
                lGeoTiffTags.lGeoTransformationMatrix(1) = 0
                lGeoTiffTags.lGeoTransformationMatrix(5) = lMap.gref.forCoeffCollection(2)
                lGeoTiffTags.lGeoTransformationMatrix(3) = lMap.gref.forCoeffCollection(1) - lCenterXCart
                lGeoTiffTags.lGeoTransformationMatrix(7) = lMap.gref.forCoeffCollection(3) - lCenterYCart
            ' Six coefficients add the cross terms: X comes from c0, c1, c2 and Y from c3, c4, c5.
            ' They are written to the X row (cells 0, 1, 3) and the Y row (cells 4, 5, 7) with the
            ' same centre shift applied to both offsets.
            Case 6
                lCenterXCart = lCenterCol * lMap.gref.forCoeffCollection(0) + lCenterRow * lMap.gref.forCoeffCollection(1)
                lCenterYCart = lCenterCol * lMap.gref.forCoeffCollection(3) + lCenterRow * lMap.gref.forCoeffCollection(4)
                lGeoTiffTags.lGeoTransformationMatrix(0) = lMap.gref.forCoeffCollection(0)
                lGeoTiffTags.lGeoTransformationMatrix(4) = lMap.gref.forCoeffCollection(3)
                lGeoTiffTags.lGeoTransformationMatrix(1) = lMap.gref.forCoeffCollection(1)
                lGeoTiffTags.lGeoTransformationMatrix(5) = lMap.gref.forCoeffCollection(4)
                lGeoTiffTags.lGeoTransformationMatrix(3) = lMap.gref.forCoeffCollection(2) - lCenterXCart
                lGeoTiffTags.lGeoTransformationMatrix(7) = lMap.gref.forCoeffCollection(5) - lCenterYCart
        End Select
        ' The remaining cells let Z pass through unchanged and make the last row (0,0,0,1), a
        ' plain affine matrix of the 16-cell shape the reader's length check accepts.
        lGeoTiffTags.lGeoTransformationMatrix(2) = 0
        lGeoTiffTags.lGeoTransformationMatrix(6) = 0
        lGeoTiffTags.lGeoTransformationMatrix(8) = 0
        lGeoTiffTags.lGeoTransformationMatrix(9) = 0
        lGeoTiffTags.lGeoTransformationMatrix(10) = 1
        lGeoTiffTags.lGeoTransformationMatrix(11) = 0
        lGeoTiffTags.lGeoTransformationMatrix(12) = 0
        lGeoTiffTags.lGeoTransformationMatrix(13) = 0
        lGeoTiffTags.lGeoTransformationMatrix(14) = 0
        lGeoTiffTags.lGeoTransformationMatrix(15) = 1


        'AngularUnit = 0 (degree) = 9102
        'LinearUnit = 1 (meter) = 9001
        lGeoTiffTags.lGeogAngularUnitsGeoKey = CUShort(9102)
        ' Units are fixed to the ids the reader uses as defaults; ImpostaProiezioneGeoTiff writes
        ' angles in degrees straight from the map to match.
        lGeoTiffTags.lProjLinearUnitsGeoKey = CUShort(9001)

        'Versione geotiff
        lGeoTiffTags.lVersion = 1
        lGeoTiffTags.lRevision = 1
        lGeoTiffTags.lMinorVersion = 0

        'Model type
        'ModelTypeProjected=1 o Geographic=2
        'Raster Type (not defined) = 0, RasterPixelIsArea = 1, RasterPixelIsPoint = 2
        lGeoTiffTags.lGTModelTypeGeoKey = CUShort(1)
        ' Always written as projected (1) with raster type 1, whether or not a projected CS code
        ' was set.
        lGeoTiffTags.lGTRasterTypeGeoKey = CUShort(1)

        'Crea tag
        Dim lReturn As ArrayList = Nothing
        Try
            ' Any encoding failure is replaced by one generic encoding message.
            lReturn = EncodeGeoTiffTags(lGeoTiffTags)
        Catch ex As Exception
            Cursor.Current = System.Windows.Forms.Cursors.Default
            Throw New Exception(My.Resources.Messages.GeoTiffErrorEncodingTags)
        End Try
        Return lReturn

    End Function
    ''' <summary>
    ''' Reverses the projection id mapping used when reading ProjCoordTransGeoKey and copies the
    ''' map's projection parameters into the matching keys. Each case writes only the parameters it
    ''' lists; for example, standard parallels are written only for 9802 and 9822, and azimuth only
    ''' for 9815. Projections outside the list throw with the projection name. The structure arrives
    ''' by value and is returned, so the caller must assign the result.
    ''' </summary>
    Private Shared Function ImpostaProiezioneGeoTiff(ByVal lMapProjection As XsdMap.projectionType, ByVal lGeoTiffTags As GeoTiffTagsType) As GeoTiffTagsType


        Select Case lMapProjection.idProjection
            Case 9807 '       Transverse Merc
                lGeoTiffTags.lProjCoordTransGeoKey = CUShort(1) 'CT_TransverseMercator 	 
                lGeoTiffTags.lProjNatOriginLongGeoKey = Convert.ToDouble(lMapProjection.centerLon)
                lGeoTiffTags.lProjNatOriginLatGeoKey = Convert.ToDouble(lMapProjection.centerLat)
                lGeoTiffTags.lProjFalseEastingGeoKey = Convert.ToDouble(lMapProjection.falseEasting)
                lGeoTiffTags.lProjFalseNorthingGeoKey = Convert.ToDouble(lMapProjection.falseNorthing)
                lGeoTiffTags.lProjScaleAtNatOriginGeoKey = Convert.ToDouble(lMapProjection.scaleY)
            Case 9815 '       Hotine Oblique Merc A
                lGeoTiffTags.lProjCoordTransGeoKey = CUShort(3) 'CT_ObliqueMercator 	 
                lGeoTiffTags.lProjNatOriginLongGeoKey = Convert.ToDouble(lMapProjection.centerLon)
                lGeoTiffTags.lProjNatOriginLatGeoKey = Convert.ToDouble(lMapProjection.centerLat)
                lGeoTiffTags.lProjFalseEastingGeoKey = Convert.ToDouble(lMapProjection.falseEasting)
                lGeoTiffTags.lProjFalseNorthingGeoKey = Convert.ToDouble(lMapProjection.falseNorthing)
                lGeoTiffTags.lProjScaleAtNatOriginGeoKey = Convert.ToDouble(lMapProjection.scaleY)
                lGeoTiffTags.lProjAzimuthAngleGeoKey = Convert.ToDouble(lMapProjection.centerLineAzimuth)
            Case 9804 '       Lambert Conf Conic
                lGeoTiffTags.lProjCoordTransGeoKey = CUShort(7) 'CT_LambertConfConic_2SP 	 
                lGeoTiffTags.lProjNatOriginLongGeoKey = Convert.ToDouble(lMapProjection.centerLon)
                lGeoTiffTags.lProjNatOriginLatGeoKey = Convert.ToDouble(lMapProjection.centerLat)
                lGeoTiffTags.lProjFalseEastingGeoKey = Convert.ToDouble(lMapProjection.falseEasting)
                lGeoTiffTags.lProjFalseNorthingGeoKey = Convert.ToDouble(lMapProjection.falseNorthing)
                lGeoTiffTags.lProjScaleAtNatOriginGeoKey = Convert.ToDouble(lMapProjection.scaleY)
            Case 9820 '       Mercator 1SP
                lGeoTiffTags.lProjCoordTransGeoKey = CUShort(10) 'CT_Mercator 	 
                lGeoTiffTags.lProjNatOriginLongGeoKey = Convert.ToDouble(lMapProjection.centerLon)
                lGeoTiffTags.lProjNatOriginLatGeoKey = Convert.ToDouble(lMapProjection.centerLat)
                lGeoTiffTags.lProjFalseEastingGeoKey = Convert.ToDouble(lMapProjection.falseEasting)
                lGeoTiffTags.lProjFalseNorthingGeoKey = Convert.ToDouble(lMapProjection.falseNorthing)
            Case 9802 '       Lambert Cylindrical Eq of Area
                lGeoTiffTags.lProjCoordTransGeoKey = CUShort(8) 'CT_LambertConfConic_1SP 	 
                lGeoTiffTags.lProjNatOriginLongGeoKey = Convert.ToDouble(lMapProjection.centerLon)
                lGeoTiffTags.lProjNatOriginLatGeoKey = Convert.ToDouble(lMapProjection.centerLat)
                lGeoTiffTags.lProjFalseEastingGeoKey = Convert.ToDouble(lMapProjection.falseEasting)
                lGeoTiffTags.lProjFalseNorthingGeoKey = Convert.ToDouble(lMapProjection.falseNorthing)
                lGeoTiffTags.lProjScaleAtNatOriginGeoKey = Convert.ToDouble(lMapProjection.scaleY)
                lGeoTiffTags.lProjStdParallel1GeoKey = Convert.ToDouble(lMapProjection.firstStdLat)
                lGeoTiffTags.lProjStdParallel2GeoKey = Convert.ToDouble(lMapProjection.secondStdLat)
            Case 9822 '       Albers Eq Area
                lGeoTiffTags.lProjCoordTransGeoKey = CUShort(11) 'CT_LambertConfConic_2SP_Mich 	 
                lGeoTiffTags.lProjNatOriginLongGeoKey = Convert.ToDouble(lMapProjection.centerLon)
                lGeoTiffTags.lProjNatOriginLatGeoKey = Convert.ToDouble(lMapProjection.centerLat)
                lGeoTiffTags.lProjFalseEastingGeoKey = Convert.ToDouble(lMapProjection.falseEasting)
                lGeoTiffTags.lProjFalseNorthingGeoKey = Convert.ToDouble(lMapProjection.falseNorthing)
                lGeoTiffTags.lProjScaleAtNatOriginGeoKey = Convert.ToDouble(lMapProjection.scaleY)
                lGeoTiffTags.lProjStdParallel1GeoKey = Convert.ToDouble(lMapProjection.firstStdLat)
                lGeoTiffTags.lProjStdParallel2GeoKey = Convert.ToDouble(lMapProjection.secondStdLat)
            Case 1029 '       Polar Stereographic 
                lGeoTiffTags.lProjCoordTransGeoKey = CUShort(17) 'CT_PolarStereographic 	 
                lGeoTiffTags.lProjNatOriginLongGeoKey = Convert.ToDouble(lMapProjection.centerLon)
                lGeoTiffTags.lProjNatOriginLatGeoKey = Convert.ToDouble(lMapProjection.centerLat)
                lGeoTiffTags.lProjFalseEastingGeoKey = Convert.ToDouble(lMapProjection.falseEasting)
                lGeoTiffTags.lProjFalseNorthingGeoKey = Convert.ToDouble(lMapProjection.falseNorthing)
            Case 9806 '       Cassini-Soldner
                lGeoTiffTags.lProjCoordTransGeoKey = CUShort(18) 'CT_Stereographic 	 
                lGeoTiffTags.lProjNatOriginLongGeoKey = Convert.ToDouble(lMapProjection.centerLon)
                lGeoTiffTags.lProjNatOriginLatGeoKey = Convert.ToDouble(lMapProjection.centerLat)
                lGeoTiffTags.lProjFalseEastingGeoKey = Convert.ToDouble(lMapProjection.falseEasting)
                lGeoTiffTags.lProjFalseNorthingGeoKey = Convert.ToDouble(lMapProjection.falseNorthing)
                lGeoTiffTags.lProjScaleAtNatOriginGeoKey = Convert.ToDouble(lMapProjection.scaleY)
            Case 9840 '       American Polyconic
                lGeoTiffTags.lProjCoordTransGeoKey = CUShort(21) 'CT_EquidistantConic 	 
                lGeoTiffTags.lProjNatOriginLongGeoKey = Convert.ToDouble(lMapProjection.centerLon)
                lGeoTiffTags.lProjNatOriginLatGeoKey = Convert.ToDouble(lMapProjection.centerLat)
                lGeoTiffTags.lProjFalseEastingGeoKey = Convert.ToDouble(lMapProjection.falseEasting)
                lGeoTiffTags.lProjFalseNorthingGeoKey = Convert.ToDouble(lMapProjection.falseNorthing)
            Case Else
                Cursor.Current = System.Windows.Forms.Cursors.Default
                Throw New Exception(My.Resources.Messages.ProjNotSupp.Replace("{0}", lMapProjection.name))
        End Select

        Return lGeoTiffTags

    End Function


    ''' <summary>
    ''' Builds the key directory and the side arrays by calling SetGeoKeyTag for each non-Nothing
    ''' key, then wraps each block into a metadata entry. Type 3 stores a short inline, 2 appends to
    ''' the ASCII params and 12 appends to the double params; the last argument to
    ''' SetImageMetadataTag uses the same type codes for each block.
    ''' </summary>
    Private Shared Function EncodeGeoTiffTags(ByVal lGeoTiffTags As GeoTiffTagsType) As ArrayList

        'GeokeyDirectoryTag header
        Dim lGeoKeyDirectory As UShort()
        ReDim lGeoKeyDirectory(3)
        lGeoKeyDirectory(0) = lGeoTiffTags.lVersion
        lGeoKeyDirectory(1) = lGeoTiffTags.lRevision
        lGeoKeyDirectory(2) = lGeoTiffTags.lMinorVersion
        ' The key count starts at 0 and is filled in once all keys have been appended.
        lGeoKeyDirectory(3) = 0

        'Crea GeoKeyDirectoryTag, GeoDoubleParamsTag o GeoASCIIParams
        Dim lGeoASCIIParams As String = ""
        Dim lGeoDoubleParams As Double() = Nothing

        'Etichette descrittive
        'N.B. Qui lGeokeyDirectory sarebbe un array a 2 dimensioni di cui si riporta
        'l'ultimo indice. Neii casi di dati non ascii l'indice varia in base al
        'numero di righe - tag già inseriti acquisiti come parametri 
        If Not IsNothing(lGeoTiffTags.lGTModelTypeGeoKey) Then SetGeoKeyTag(lGeoKeyDirectory, lGeoASCIIParams, lGeoDoubleParams, 1024, lGeoTiffTags.lGTModelTypeGeoKey, 3)
        ' Keys are appended in ascending id order, and the ASCII and double offsets depend on this
        ' order, so moving a line changes both the directory order and the stored offsets.
        If Not IsNothing(lGeoTiffTags.lGTRasterTypeGeoKey) Then SetGeoKeyTag(lGeoKeyDirectory, lGeoASCIIParams, lGeoDoubleParams, 1025, lGeoTiffTags.lGTRasterTypeGeoKey, 3)
        If Not IsNothing(lGeoTiffTags.lGTCitationGeoKey) Then SetGeoKeyTag(lGeoKeyDirectory, lGeoASCIIParams, lGeoDoubleParams, 1026, lGeoTiffTags.lGTCitationGeoKey, 2)
        If Not IsNothing(lGeoTiffTags.lGeographicTypeGeoKey) Then SetGeoKeyTag(lGeoKeyDirectory, lGeoASCIIParams, lGeoDoubleParams, 2048, lGeoTiffTags.lGeographicTypeGeoKey, 3)
        If Not IsNothing(lGeoTiffTags.lGeogCitationGeoKey) Then SetGeoKeyTag(lGeoKeyDirectory, lGeoASCIIParams, lGeoDoubleParams, 2049, lGeoTiffTags.lGeogCitationGeoKey, 2)
        If Not IsNothing(lGeoTiffTags.lGeogGeodeticDatumGeoKey) Then SetGeoKeyTag(lGeoKeyDirectory, lGeoASCIIParams, lGeoDoubleParams, 2050, lGeoTiffTags.lGeogGeodeticDatumGeoKey, 3)
        If Not IsNothing(lGeoTiffTags.lGeogPrimeMeridianGeoKey) Then SetGeoKeyTag(lGeoKeyDirectory, lGeoASCIIParams, lGeoDoubleParams, 2051, lGeoTiffTags.lGeogPrimeMeridianGeoKey, 3)
        If Not IsNothing(lGeoTiffTags.lGeogLinearUnitsGeoKey) Then SetGeoKeyTag(lGeoKeyDirectory, lGeoASCIIParams, lGeoDoubleParams, 2052, lGeoTiffTags.lGeogLinearUnitsGeoKey, 3)
        If Not IsNothing(lGeoTiffTags.lGeogLinearUnitSizeGeoKey) Then SetGeoKeyTag(lGeoKeyDirectory, lGeoASCIIParams, lGeoDoubleParams, 2053, lGeoTiffTags.lGeogLinearUnitSizeGeoKey, 12)
        If Not IsNothing(lGeoTiffTags.lGeogAngularUnitsGeoKey) Then SetGeoKeyTag(lGeoKeyDirectory, lGeoASCIIParams, lGeoDoubleParams, 2054, lGeoTiffTags.lGeogAngularUnitsGeoKey, 3)
        If Not IsNothing(lGeoTiffTags.lGeogAngularUnitSizeGeoKey) Then SetGeoKeyTag(lGeoKeyDirectory, lGeoASCIIParams, lGeoDoubleParams, 2055, lGeoTiffTags.lGeogAngularUnitSizeGeoKey, 12)
        If Not IsNothing(lGeoTiffTags.lGeogEllipsoidGeoKey) Then SetGeoKeyTag(lGeoKeyDirectory, lGeoASCIIParams, lGeoDoubleParams, 2056, lGeoTiffTags.lGeogEllipsoidGeoKey, 3)
        If Not IsNothing(lGeoTiffTags.lGeogSemiMajorAxisGeoKey) Then SetGeoKeyTag(lGeoKeyDirectory, lGeoASCIIParams, lGeoDoubleParams, 2057, lGeoTiffTags.lGeogSemiMajorAxisGeoKey, 12)
        If Not IsNothing(lGeoTiffTags.lGeogSemiMinorAxisGeoKey) Then SetGeoKeyTag(lGeoKeyDirectory, lGeoASCIIParams, lGeoDoubleParams, 2058, lGeoTiffTags.lGeogSemiMinorAxisGeoKey, 12)
        If Not IsNothing(lGeoTiffTags.lGeogInvFlatteningGeoKey) Then SetGeoKeyTag(lGeoKeyDirectory, lGeoASCIIParams, lGeoDoubleParams, 2059, lGeoTiffTags.lGeogInvFlatteningGeoKey, 12)
        If Not IsNothing(lGeoTiffTags.lGeogAzimuthUnitsGeoKey) Then SetGeoKeyTag(lGeoKeyDirectory, lGeoASCIIParams, lGeoDoubleParams, 2060, lGeoTiffTags.lGeogAzimuthUnitsGeoKey, 3)
        If Not IsNothing(lGeoTiffTags.lGeogPrimeMeridianLongGeoKey) Then SetGeoKeyTag(lGeoKeyDirectory, lGeoASCIIParams, lGeoDoubleParams, 2061, lGeoTiffTags.lGeogPrimeMeridianLongGeoKey, 12)
        If Not IsNothing(lGeoTiffTags.lProjectedCSTypeGeoKey) Then SetGeoKeyTag(lGeoKeyDirectory, lGeoASCIIParams, lGeoDoubleParams, 3072, lGeoTiffTags.lProjectedCSTypeGeoKey, 3)
        If Not IsNothing(lGeoTiffTags.lPCSCitationGeoKey) Then SetGeoKeyTag(lGeoKeyDirectory, lGeoASCIIParams, lGeoDoubleParams, 3073, lGeoTiffTags.lPCSCitationGeoKey, 2)
        If Not IsNothing(lGeoTiffTags.lProjectionGeoKey) Then SetGeoKeyTag(lGeoKeyDirectory, lGeoASCIIParams, lGeoDoubleParams, 3074, lGeoTiffTags.lProjectionGeoKey, 3)
        If Not IsNothing(lGeoTiffTags.lProjCoordTransGeoKey) Then SetGeoKeyTag(lGeoKeyDirectory, lGeoASCIIParams, lGeoDoubleParams, 3075, lGeoTiffTags.lProjCoordTransGeoKey, 3)
        If Not IsNothing(lGeoTiffTags.lProjLinearUnitsGeoKey) Then SetGeoKeyTag(lGeoKeyDirectory, lGeoASCIIParams, lGeoDoubleParams, 3076, lGeoTiffTags.lProjLinearUnitsGeoKey, 3)
        If Not IsNothing(lGeoTiffTags.lProjLinearUnitSizeGeoKey) Then SetGeoKeyTag(lGeoKeyDirectory, lGeoASCIIParams, lGeoDoubleParams, 3077, lGeoTiffTags.lProjLinearUnitSizeGeoKey, 12)
        If Not IsNothing(lGeoTiffTags.lProjStdParallel1GeoKey) Then SetGeoKeyTag(lGeoKeyDirectory, lGeoASCIIParams, lGeoDoubleParams, 3078, lGeoTiffTags.lProjStdParallel1GeoKey, 12)
        If Not IsNothing(lGeoTiffTags.lProjStdParallel2GeoKey) Then SetGeoKeyTag(lGeoKeyDirectory, lGeoASCIIParams, lGeoDoubleParams, 3079, lGeoTiffTags.lProjStdParallel2GeoKey, 12)
        If Not IsNothing(lGeoTiffTags.lProjNatOriginLongGeoKey) Then SetGeoKeyTag(lGeoKeyDirectory, lGeoASCIIParams, lGeoDoubleParams, 3080, lGeoTiffTags.lProjNatOriginLongGeoKey, 12)
        If Not IsNothing(lGeoTiffTags.lProjNatOriginLatGeoKey) Then SetGeoKeyTag(lGeoKeyDirectory, lGeoASCIIParams, lGeoDoubleParams, 3081, lGeoTiffTags.lProjNatOriginLatGeoKey, 12)
        If Not IsNothing(lGeoTiffTags.lProjFalseEastingGeoKey) Then SetGeoKeyTag(lGeoKeyDirectory, lGeoASCIIParams, lGeoDoubleParams, 3082, lGeoTiffTags.lProjFalseEastingGeoKey, 12)
        If Not IsNothing(lGeoTiffTags.lProjFalseNorthingGeoKey) Then SetGeoKeyTag(lGeoKeyDirectory, lGeoASCIIParams, lGeoDoubleParams, 3083, lGeoTiffTags.lProjFalseNorthingGeoKey, 12)
        If Not IsNothing(lGeoTiffTags.lProjFalseOriginLongGeoKey) Then SetGeoKeyTag(lGeoKeyDirectory, lGeoASCIIParams, lGeoDoubleParams, 3084, lGeoTiffTags.lProjFalseOriginLongGeoKey, 12)
        If Not IsNothing(lGeoTiffTags.lProjFalseOriginLatGeoKey) Then SetGeoKeyTag(lGeoKeyDirectory, lGeoASCIIParams, lGeoDoubleParams, 3085, lGeoTiffTags.lProjFalseOriginLatGeoKey, 12)
        If Not IsNothing(lGeoTiffTags.lProjFalseOriginEastingGeoKey) Then SetGeoKeyTag(lGeoKeyDirectory, lGeoASCIIParams, lGeoDoubleParams, 3086, lGeoTiffTags.lProjFalseOriginEastingGeoKey, 12)
        If Not IsNothing(lGeoTiffTags.lProjFalseOriginNorthingGeoKey) Then SetGeoKeyTag(lGeoKeyDirectory, lGeoASCIIParams, lGeoDoubleParams, 3087, lGeoTiffTags.lProjFalseOriginNorthingGeoKey, 12)
        If Not IsNothing(lGeoTiffTags.lProjCenterLongGeoKey) Then SetGeoKeyTag(lGeoKeyDirectory, lGeoASCIIParams, lGeoDoubleParams, 3088, lGeoTiffTags.lProjCenterLongGeoKey, 12)
        If Not IsNothing(lGeoTiffTags.lProjCenterLatGeoKey) Then SetGeoKeyTag(lGeoKeyDirectory, lGeoASCIIParams, lGeoDoubleParams, 3089, lGeoTiffTags.lProjCenterLatGeoKey, 12)
        If Not IsNothing(lGeoTiffTags.lProjCenterEastingGeoKey) Then SetGeoKeyTag(lGeoKeyDirectory, lGeoASCIIParams, lGeoDoubleParams, 3090, lGeoTiffTags.lProjCenterEastingGeoKey, 12)
        If Not IsNothing(lGeoTiffTags.lProjCenterNorthingGeoKey) Then SetGeoKeyTag(lGeoKeyDirectory, lGeoASCIIParams, lGeoDoubleParams, 3091, lGeoTiffTags.lProjCenterNorthingGeoKey, 12)
        If Not IsNothing(lGeoTiffTags.lProjScaleAtNatOriginGeoKey) Then SetGeoKeyTag(lGeoKeyDirectory, lGeoASCIIParams, lGeoDoubleParams, 3092, lGeoTiffTags.lProjScaleAtNatOriginGeoKey, 12)
        If Not IsNothing(lGeoTiffTags.lProjScaleAtCenterGeoKey) Then SetGeoKeyTag(lGeoKeyDirectory, lGeoASCIIParams, lGeoDoubleParams, 3093, lGeoTiffTags.lProjScaleAtCenterGeoKey, 12)
        If Not IsNothing(lGeoTiffTags.lProjAzimuthAngleGeoKey) Then SetGeoKeyTag(lGeoKeyDirectory, lGeoASCIIParams, lGeoDoubleParams, 3094, lGeoTiffTags.lProjAzimuthAngleGeoKey, 12)
        If Not IsNothing(lGeoTiffTags.lProjStraightVertPoleLongGeoKey) Then SetGeoKeyTag(lGeoKeyDirectory, lGeoASCIIParams, lGeoDoubleParams, 3095, lGeoTiffTags.lProjStraightVertPoleLongGeoKey, 12)
        If Not IsNothing(lGeoTiffTags.lVerticalCSTypeGeoKey) Then SetGeoKeyTag(lGeoKeyDirectory, lGeoASCIIParams, lGeoDoubleParams, 4096, lGeoTiffTags.lVerticalCSTypeGeoKey, 3)
        If Not IsNothing(lGeoTiffTags.lVerticalCitationGeoKey) Then SetGeoKeyTag(lGeoKeyDirectory, lGeoASCIIParams, lGeoDoubleParams, 4097, lGeoTiffTags.lVerticalCitationGeoKey, 2)
        If Not IsNothing(lGeoTiffTags.lVerticalDatumGeoKey) Then SetGeoKeyTag(lGeoKeyDirectory, lGeoASCIIParams, lGeoDoubleParams, 4098, lGeoTiffTags.lVerticalDatumGeoKey, 3)
        If Not IsNothing(lGeoTiffTags.lVerticalUnitsGeoKey) Then SetGeoKeyTag(lGeoKeyDirectory, lGeoASCIIParams, lGeoDoubleParams, 4099, lGeoTiffTags.lVerticalUnitsGeoKey, 3)
        ' Key count = Length/4 - 1, because each key adds four cells after the four header cells:
        ' two keys give 12 cells and a count of 2.
        lGeoKeyDirectory(3) = CUShort(lGeoKeyDirectory.Length / 4 - 1)

        'Tag
        Dim lReturn As New ArrayList

        'Aggiunge geoASCIIParamsTag
        'citation is just label data so you can skip it if desired
        If lGeoASCIIParams <> "" Then
            ' The ASCII block is added only when some key of type 2 was appended;
            ' GetGeoTiffTagsFromMap sets no citation, so its output has no ASCII block.
            Dim lImageMetadata As ImgFreeimage.FunctionsFreeimage.ImageMetadata
            lImageMetadata = ImgFreeimage.FunctionsFreeimage.SetImageMetadataTag("GeoASCIIParams", lGeoASCIIParams, 8, 34737, 2)
            lReturn.Add(lImageMetadata)
        End If

        'Aggiunge geoDoubleParams
        If Not IsNothing(lGeoDoubleParams) Then
            ' Double params exist only after at least one type 12 key was appended.
            Dim lImageMetadata As ImgFreeimage.FunctionsFreeimage.ImageMetadata
            lImageMetadata = ImgFreeimage.FunctionsFreeimage.SetImageMetadataTag("GeoDoubleParams", lGeoDoubleParams, 8, 34736, 12)
            lReturn.Add(lImageMetadata)
        End If

        'Aggiunge keyDirectory
        If Not IsNothing(lGeoKeyDirectory) Then
            ' The directory always exists after the ReDim above, so this entry is always added.
            Dim lImageMetadata As ImgFreeimage.FunctionsFreeimage.ImageMetadata
            lImageMetadata = ImgFreeimage.FunctionsFreeimage.SetImageMetadataTag("GeoKeyDirectory", lGeoKeyDirectory, 8, 34735, 3)
            lReturn.Add(lImageMetadata)
        End If

        'Metadati per geoTiePoints, geoPixelScale e geoTranformationMatrix
        If Not IsNothing(lGeoTiffTags.lGeoPixelScale) Then
            ' Pixel scale and tie points are written only when set; GetGeoTiffTagsFromMap never
            ' sets them, so its output places the image through the matrix alone.
            Dim lImageMetadata As ImgFreeimage.FunctionsFreeimage.ImageMetadata
            lImageMetadata = ImgFreeimage.FunctionsFreeimage.SetImageMetadataTag("GeoPixelScale", lGeoTiffTags.lGeoPixelScale, 8, 33550, 12)
            lReturn.Add(lImageMetadata)
        End If
        If Not IsNothing(lGeoTiffTags.lGeoTiePoints) Then
            Dim lImageMetadata As ImgFreeimage.FunctionsFreeimage.ImageMetadata
            lImageMetadata = ImgFreeimage.FunctionsFreeimage.SetImageMetadataTag("GeoTiePoints", lGeoTiffTags.lGeoTiePoints, 8, 33922, 12)
            lReturn.Add(lImageMetadata)
        End If
        If Not IsNothing(lGeoTiffTags.lGeoTransformationMatrix) Then
            Dim lImageMetadata As ImgFreeimage.FunctionsFreeimage.ImageMetadata
            lImageMetadata = ImgFreeimage.FunctionsFreeimage.SetImageMetadataTag("GeoTransformationMatrix", lGeoTiffTags.lGeoTransformationMatrix, 8, 34264, 12)
            lReturn.Add(lImageMetadata)
        End If

        'Ritorna
        Return lReturn

    End Function
    ''' <summary>
    ''' Appends one four-cell key entry. For ASCII or double values it also grows the shared side
    ''' array and points the entry at the new data. All three arrays are ByRef, so successive calls
    ''' accumulate into the caller's variables, and each offset written depends on how much earlier
    ''' calls appended.
    ''' </summary>
    Private Shared Sub SetGeoKeyTag(ByRef lGeoKeyDirectory() As UShort, ByRef lGeoASCIIParams As String, ByRef lGeoDoubleParams() As Double, ByVal lID As UShort, ByVal lValue As Object, ByVal lType As UShort)
        'N.B. I parametri passati, in particolare lGeoDoubleParams possono
        'essere ereditati da valori precedectemente presenti nel keyDirectory

        'Alloca quattro celle per chiave nuova
        Dim lDim As Integer = UBound(lGeoKeyDirectory)
        ' UBound before growth is the last used cell; after the resize the new entry fills lDim+1
        ' to lDim+4. With only the header (bound 3), the first key lands in cells 4 to 7.
        ReDim Preserve lGeoKeyDirectory(lDim + 4)
        lDim = lDim + 1

        'Tag id
        lGeoKeyDirectory(lDim) = lID

        'Valore tag in funzione del tipo
        Select Case lType

            Case 2 'Valore in GeoASCIIParamsTag
                'N.B. Sarebbe obbligatorio mettere |, poi rimosso in lettura
                Dim lIndex As Integer = lGeoASCIIParams.Length
                ' The value gets a '|' terminator. The stored length excludes the terminator and
                ' the offset is the old string length: starting empty, "abc" gives "abc|" with
                ' count 3 and offset 0; a second value "de" gives "abc|de|" with count 2 and
                ' offset 4.
                lGeoASCIIParams = lGeoASCIIParams & lValue.ToString & "|"
                lGeoKeyDirectory(lDim + 1) = 34737
                ' CUShort limits both length and offset to 0..65535, so a longer ASCII block makes
                ' the call fail.
                lGeoKeyDirectory(lDim + 2) = CUShort(lGeoASCIIParams.Length - lIndex - 1)
                lGeoKeyDirectory(lDim + 3) = CUShort(lIndex)

            Case 3 'Valore diretto in cella valore del tag, precedentemente con var tagLocation
                ' Inline value: location 0, count 1, value in the last cell; CUShort fails for
                ' values outside 0..65535, such as a negative number.
                lGeoKeyDirectory(lDim + 1) = 0 'tag location
                lGeoKeyDirectory(lDim + 2) = 1 'tag count
                lGeoKeyDirectory(lDim + 3) = CUShort(lValue) 'tag value

            Case 12 'Valore in GeoDoubleParamsTag
                Dim lOffset As Integer = 0
                ' The first double starts the array at offset 0 and later ones extend it by one,
                ' so each key's offset equals the number of doubles appended before it.
                If IsNothing(lGeoDoubleParams) Then
                    'Primo valore in array Double presente
                    ReDim lGeoDoubleParams(0)
                Else
                    'Index successivo
                    lOffset = UBound(lGeoDoubleParams) + 1
                    ReDim Preserve lGeoDoubleParams(lOffset)
                End If
                'Aggiunge valore al doubleParams e memorizza offset nel geoKeyDirectory
                lGeoDoubleParams(lOffset) = CDbl(lValue)
                ' Location 34736 is the value DecodeGeoTiffTags recognizes as the double params,
                ' and it reads the entry back at the stored offset.
                lGeoKeyDirectory(lDim + 1) = 34736
                lGeoKeyDirectory(lDim + 2) = 1 'tag count
                lGeoKeyDirectory(lDim + 3) = CUShort(lOffset) 'tag offset
        End Select

    End Sub

End Class
