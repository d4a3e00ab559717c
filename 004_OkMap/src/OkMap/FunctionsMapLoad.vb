' Builds a georeferenced map object from a GeoTIFF file: the image is opened only to read its
' pixel size and metadata, the GeoTIFF keys are decoded, and their unit codes become scale factors
' to meters and degrees. The map gets default grids, then datum and projection from the tags, then
' reference points. These come from the tie points, with three corners built from the pixel scale
' when only one tie point exists, or else from the model transformation matrix. Coefficients are
' then fitted and the map bounds computed. Every failure resets the wait cursor and throws with a
' resource message, and MatrixModelToGeo serves the matrix path by turning model coordinates into
' geographic radians.
Option Strict Off
Option Explicit On

Imports Cartography
Imports Cartography.XsdMap
Imports Cartography.XsdGridLevels
Imports Cartography.XsdProjectionMethods
Imports Cartography.XsdDatums
Imports Cartography.XsdConversionUnits
Imports Cartography.XsdProjectionPresets
Imports System.Drawing.Imaging
Imports System.IO
Imports System.Drawing
Imports Cartography.FunctionsCoord
Imports Cartography.Functions
Imports Cartography.FunctionsGeo
Imports WinForm

Partial Module FunctionsMapLoad

#Region "Load Data from file"

#Region "GeoTiff Load"

    '-----------------------------------------------------------------------------
    ' Carica una mappa GeoTiff
    '-----------------------------------------------------------------------------
    Friend Function LoadMapFromGeoTiff(ByVal lFilename As String) As map

        ' The wait cursor stays on until the final return, so each throw path below first sets the
        ' cursor back to default, since the caller receives an exception instead of the normal
        ' exit.
        System.Windows.Forms.Cursor.Current = Cursors.WaitCursor
        Dim img As ImgFreeimage.ImgFreeimage = Nothing
        Dim size As New Drawing.Size
        Dim metadata As ArrayList = Nothing
        Try
            ' The image object is kept only long enough to read its size and metadata, then
            ' disposed before the georeferencing work starts.
            img = New ImgFreeimage.ImgFreeimage(lFilename)
            size = img.GetSize()
            metadata = img.GetImageMetadata()
            img.Dispose()
        Catch ex As Exception
            ' img is still Nothing if the constructor itself failed, so Dispose is guarded; the
            ' original exception text is appended to the resource message.
            If Not IsNothing(img) Then img.Dispose()
            Cursor.Current = Cursors.Default
            Throw New System.Exception(My.Resources.Messages.CannotOpenImgFile & " - " & ex.Message)
        End Try

        Dim tags As New GeoTiffTagsType
        Try
            ' A decoding failure is reported with a fixed message only; the inner exception text
            ' is not carried over.
            tags = DecodeGeoTiffTags(metadata)
        Catch ex As Exception
            Cursor.Current = Cursors.Default
            Throw New System.Exception(My.Resources.Messages.GeoTiffErrorDecodingTags)
        End Try


        '---- Projection units setup ----
        Dim fLinearUnit As Double = 1                                       ' projected linear unit in meters
        Dim fGeoAngularUnit As Double = 1                                   ' projected angular unit in degrees
        Dim fGeoAzimuthUnit As Double = 1                                   ' projected angular unit for azimuth in degrees

        ' An explicit unit-size key takes priority over the unit code; with neither key, or with a
        ' code not listed below, the factor stays 1, so values are taken as already in meters.
        fLinearUnit = 1
        If Not IsNothing(tags.lProjLinearUnitSizeGeoKey) Then
            fLinearUnit = CDbl(tags.lProjLinearUnitSizeGeoKey)
        Else
            If Not IsNothing(tags.lProjLinearUnitsGeoKey) Then
                ' Each listed code maps to the scale of a named entry in the application's
                ' conversion-unit table, so the factor is whatever that table holds for the name.
                Select Case CUShort(tags.lProjLinearUnitsGeoKey)
                    Case 9001 : fLinearUnit = GetConversionUnit(App.gConversionUnits, "Meter").scale
                    Case 9002 : fLinearUnit = GetConversionUnit(App.gConversionUnits, "Foot").scale
                    Case 9003 : fLinearUnit = GetConversionUnit(App.gConversionUnits, "US Survey Foot").scale
                    Case 9004 : fLinearUnit = GetConversionUnit(App.gConversionUnits, "Modified American Foot").scale
                    Case 9005 : fLinearUnit = GetConversionUnit(App.gConversionUnits, "Clarke's Foot").scale
                    Case 9006 : fLinearUnit = GetConversionUnit(App.gConversionUnits, "Indian Foot (1975)").scale
                    Case 9007 : fLinearUnit = GetConversionUnit(App.gConversionUnits, "Link").scale
                    Case 9008 : fLinearUnit = GetConversionUnit(App.gConversionUnits, "Benoit Link B").scale
                    Case 9009 : fLinearUnit = GetConversionUnit(App.gConversionUnits, "Sears Link").scale
                    Case 9010 : fLinearUnit = GetConversionUnit(App.gConversionUnits, "Benoit Chain B").scale
                    Case 9011 : fLinearUnit = GetConversionUnit(App.gConversionUnits, "Sears Chain").scale
                    Case 9012 : fLinearUnit = GetConversionUnit(App.gConversionUnits, "Sears Yard").scale
                    Case 9013 : fLinearUnit = GetConversionUnit(App.gConversionUnits, "Indian Yard (1975)").scale
                    Case 9014 : fLinearUnit = GetConversionUnit(App.gConversionUnits, "Fathom").scale
                    Case 9015 : fLinearUnit = GetConversionUnit(App.gConversionUnits, "Nautical Mile").scale
                End Select
            End If
        End If

        ' Same priority as the linear unit: an explicit angular size first, otherwise the code,
        ' otherwise 1, meaning values are already in degrees.
        fGeoAngularUnit = 1
        If Not IsNothing(tags.lGeogAngularUnitSizeGeoKey) Then
            fGeoAngularUnit = CDbl(tags.lGeogAngularUnitSizeGeoKey)
        Else
            If Not IsNothing(tags.lGeogAngularUnitsGeoKey) Then
                ' Each factor turns a tag value into degrees: 180/π converts radians, 1/60 and
                ' 1/3600 convert minutes and seconds, two codes share 0.9, two codes are rejected
                ' outright, and any other code keeps 1.
                Select Case CUShort(tags.lGeogAngularUnitsGeoKey)
                    Case 9101 : fGeoAngularUnit = 180 / Math.PI
                    Case 9102 : fGeoAngularUnit = 1
                    Case 9103 : fGeoAngularUnit = 1 / 60
                    Case 9104 : fGeoAngularUnit = 1 / 3600
                    Case 9105 : fGeoAngularUnit = 0.9
                    Case 9106 : fGeoAngularUnit = 0.9
                    Case 9107 ' Unknown
                        Cursor.Current = Cursors.Default
                        Throw New System.Exception(My.Resources.Messages.GeoTiffNotSuppAngularUnit)
                    Case 9108 ' Unknown
                        Cursor.Current = Cursors.Default
                        Throw New System.Exception(My.Resources.Messages.GeoTiffNotSuppAngularUnit)
                End Select
            End If
        End If

        ' Azimuth has only a code, with no size key, and uses the same table; its factor is passed
        ' only to ImpostaDatumProiezioniGeoTiff.
        fGeoAzimuthUnit = 1
        If Not IsNothing(tags.lGeogAzimuthUnitsGeoKey) Then
            Select Case CUShort(tags.lGeogAzimuthUnitsGeoKey)
                Case 9101 : fGeoAzimuthUnit = 180 / Math.PI
                Case 9102 : fGeoAzimuthUnit = 1
                Case 9103 : fGeoAzimuthUnit = 1 / 60
                Case 9104 : fGeoAzimuthUnit = 1 / 3600
                Case 9105 : fGeoAzimuthUnit = 0.9
                Case 9106 : fGeoAzimuthUnit = 0.9
                Case 9107 ' Unknown
                    Cursor.Current = Cursors.Default
                    Throw New System.Exception(My.Resources.Messages.GeoTiffNotSuppAngularUnit)
                Case 9108 ' Unknown
                    Cursor.Current = Cursors.Default
                    Throw New System.Exception(My.Resources.Messages.GeoTiffNotSuppAngularUnit)
            End Select
        End If
        '------------------------------------------------------------------------------

        Dim object_map As New map
        ' Only the file name is stored, not the full path.
        object_map.filename = New System.IO.FileInfo(lFilename).Name
        object_map.size.width = size.Width
        object_map.size.height = size.Height
        object_map.grid = FunctionsMap.SetGridDefault
        object_map.altGrid = FunctionsMap.SetAltGridDefault
        ' Must run before any tie point is converted, because it fills datum, proj and
        ' projectionPredef, which the preset lookup and every inverse projection below read.
        object_map = ImpostaDatumProiezioniGeoTiff(object_map, tags, fLinearUnit, fGeoAngularUnit, fGeoAzimuthUnit)

        '---- Compute map scale for line measure in meters ----
        Dim projectionPresetObj As projectionPresetType = GetProjectionPreset(App.gProjectionPresets, object_map.projectionPredef)
        ' If the chosen preset's projection uses a unit other than Meter and that unit is in the
        ' table, its scale replaces the tag-derived linear factor; otherwise the factor from the
        ' tags is kept.
        If Not IsNothing(projectionPresetObj) Then
            If projectionPresetObj.projection.unit <> "Meter" Then
                Dim oConvUnit As conversionUnitType = GetConversionUnit(App.gConversionUnits, projectionPresetObj.projection.unit)
                If Not IsNothing(oConvUnit) Then
                    fLinearUnit = oConvUnit.scale
                End If
            End If
        End If

        ' The datum is looked up by the name the previous step stored and is passed to every
        ' inverse projection below.
        Dim mOrig As datumType = Cartography.Functions.GetDatum(App.gDatums, object_map.datum)

        ' Tie points take precedence: the transformation matrix is consulted only when tie points
        ' are absent or shorter than five values.
        If Not IsNothing(tags.lGeoTiePoints) AndAlso Not tags.lGeoTiePoints.Length < 5 Then

            ' Each tie point takes six values: pixel column, pixel row, a third value, model X,
            ' model Y and a sixth value; the third and sixth are not read here.
            For i As Integer = 0 To tags.lGeoTiePoints.Length - 1 Step 6
                Dim geoFirst As GeoCoordRad = Nothing
                Dim metadataFirst As New grefpntType

                Dim xFirst As Integer = CInt(tags.lGeoTiePoints(i))
                Dim yFirst As Integer = CInt(tags.lGeoTiePoints(i + 1))

                ' Model type 1 treats X and Y as projected coordinates, scaled to meters and
                ' inverse-projected; type 2 treats them as geographic values scaled to degrees,
                ' then radians; geocentric and unknown types abort.
                If CUShort(tags.lGTModelTypeGeoKey) = 1 Then                                      ' Projected model
                    Dim cartFirst As New CartMeters(tags.lGeoTiePoints(i + 3) * fLinearUnit, tags.lGeoTiePoints(i + 4) * fLinearUnit, 0)
                    geoFirst = cartFirst.ProjectionInverse(mOrig, object_map.proj)
                ElseIf CUShort(tags.lGTModelTypeGeoKey) = 2 Then                                  ' Geographic Grid model
                    geoFirst = New GeoCoordRad(DegToRad(tags.lGeoTiePoints(i + 3) * fGeoAngularUnit), DegToRad(tags.lGeoTiePoints(i + 4) * fGeoAngularUnit), 0)
                ElseIf CUShort(tags.lGTModelTypeGeoKey) = 3 Then                                  ' Geocentric model
                    Cursor.Current = Cursors.Default
                    Throw New System.Exception(My.Resources.Messages.GeoTiffGeocentricNotSupp)
                Else
                    Cursor.Current = Cursors.Default
                    Throw New System.Exception(My.Resources.Messages.GeoTiffWrongModelType)
                End If

                ' A Nothing result from the inverse projection is treated as a coordinate error
                ' rather than added as a reference point.
                If IsNothing(geoFirst) Then
                    Cursor.Current = Cursors.Default
                    Throw New System.Exception(My.Resources.Messages.ErrCoordinate)
                End If

                ' A reference point pairs the pixel position with longitude and latitude in
                ' degrees.
                metadataFirst.x = xFirst
                metadataFirst.y = yFirst
                metadataFirst.lon = RadToDeg(geoFirst.Longitude)
                metadataFirst.lat = RadToDeg(geoFirst.Latitude)
                object_map.gref.grefpntCollection.Add(metadataFirst)
            Next

            ' A single tie point is not enough to fit the coefficients, so three more image
            ' corners are derived from it with the pixel scale; the first point stays wherever the
            ' tie point lies.
            If object_map.gref.grefpntCollection.Count = 1 Then
                ' The pixel scale must have exactly three entries, of which only the X and Y
                ' scales are read.
                If IsNothing(tags.lGeoPixelScale) OrElse Not tags.lGeoPixelScale.Length = 3 Then
                    Cursor.Current = Cursors.Default
                    Throw New System.Exception(My.Resources.Messages.GeoTiffFewGeocentricPoints)
                End If
                Dim geoSecond As GeoCoordRad = Nothing
                Dim metadataSecond As New grefpntType
                ' Corner at (width, 0). Example: tie pixel (0,0) at model (500000, 4000000), scale
                ' 10 by 10, image 100 by 50 gives X = 500000 + (100 − 0) × 10 = 501000 and Y =
                ' 4000000 + 0 × 10 = 4000000.
                Dim xSecond As Integer = size.Width
                Dim ySecond As Integer = 0

                If CUShort(tags.lGTModelTypeGeoKey) = 1 Then                                      ' Projected model
                    Dim cartSecond As New CartMeters((tags.lGeoTiePoints(3) + (size.Width - tags.lGeoTiePoints(0)) * tags.lGeoPixelScale(0)) * fLinearUnit, (tags.lGeoTiePoints(4) + tags.lGeoTiePoints(1) * tags.lGeoPixelScale(1)) * fLinearUnit, 0)
                    geoSecond = cartSecond.ProjectionInverse(mOrig, object_map.proj)
                ElseIf CUShort(tags.lGTModelTypeGeoKey) = 2 Then                                  ' Geographic grid model
                    geoSecond = New GeoCoordRad(DegToRad((tags.lGeoTiePoints(3) + (size.Width - tags.lGeoTiePoints(0)) * tags.lGeoPixelScale(0)) * fGeoAngularUnit), DegToRad((tags.lGeoTiePoints(4) + tags.lGeoTiePoints(1) * tags.lGeoPixelScale(1)) * fGeoAngularUnit), 0)
                ElseIf CUShort(tags.lGTModelTypeGeoKey) = 3 Then                                  ' Geocentric model
                ' Continue code
                Else
                    Cursor.Current = Cursors.Default
                    Throw New System.Exception(My.Resources.Messages.GeoTiffWrongModelType)
                End If

                ' Type 3 never gets here, because the tie-point loop already threw for it; Nothing
                ' here comes from a failed inverse projection.
                If IsNothing(geoSecond) Then
                    Cursor.Current = Cursors.Default
                    Throw New System.Exception(My.Resources.Messages.ErrCoordinate)
                End If
                metadataSecond.x = xSecond
                metadataSecond.y = ySecond
                metadataSecond.lon = RadToDeg(geoSecond.Longitude)
                metadataSecond.lat = RadToDeg(geoSecond.Latitude)
                object_map.gref.grefpntCollection.Add(metadataSecond)

                Dim geoTherd As GeoCoordRad = Nothing
                Dim metadataTherd As New grefpntType
                ' Corner at (width, height); model Y falls as rows grow, so the same example gives
                ' X = 501000 and Y = 4000000 − (50 − 0) × 10 = 3999500.
                Dim xTherd As Integer = size.Width
                Dim yTherd As Integer = size.Height

                If CUShort(tags.lGTModelTypeGeoKey) = 1 Then                                      ' Projected model
                    Dim cartTherd As New CartMeters((tags.lGeoTiePoints(3) + (size.Width - tags.lGeoTiePoints(0)) * tags.lGeoPixelScale(0)) * fLinearUnit, (tags.lGeoTiePoints(4) - (size.Height - tags.lGeoTiePoints(1)) * tags.lGeoPixelScale(1)) * fLinearUnit, 0)
                    geoTherd = cartTherd.ProjectionInverse(mOrig, object_map.proj)
                ElseIf CUShort(tags.lGTModelTypeGeoKey) = 2 Then                               ' Geographic Grid model
                    geoTherd = New GeoCoordRad(DegToRad((tags.lGeoTiePoints(3) + (size.Width - tags.lGeoTiePoints(0)) * tags.lGeoPixelScale(0)) * fGeoAngularUnit), DegToRad((tags.lGeoTiePoints(4) - (size.Height - tags.lGeoTiePoints(1)) * tags.lGeoPixelScale(1)) * fGeoAngularUnit), 0)
                ElseIf CUShort(tags.lGTModelTypeGeoKey) = 3 Then                                  ' Geocentric model
                ' Continue code
                Else
                    Cursor.Current = Cursors.Default
                    Throw New System.Exception(My.Resources.Messages.GeoTiffWrongModelType)
                End If

                If IsNothing(geoTherd) Then
                    Cursor.Current = Cursors.Default
                    Throw New System.Exception(My.Resources.Messages.ErrCoordinate)
                End If
                metadataTherd.x = xTherd
                metadataTherd.y = yTherd
                metadataTherd.lon = RadToDeg(geoTherd.Longitude)
                metadataTherd.lat = RadToDeg(geoTherd.Latitude)
                object_map.gref.grefpntCollection.Add(metadataTherd)

                Dim geoFourth As GeoCoordRad = Nothing
                Dim metadataFourth As New grefpntType
                ' Corner at (0, height): X = tie X − tie column × scale, so the example gives X =
                ' 500000 and Y = 3999500.
                Dim xFourth As Integer = 0
                Dim yFourth As Integer = size.Height

                If CUShort(tags.lGTModelTypeGeoKey) = 1 Then                                      ' Projected model
                    Dim cartFourth As New CartMeters((tags.lGeoTiePoints(3) - tags.lGeoTiePoints(0) * tags.lGeoPixelScale(0)) * fLinearUnit, (tags.lGeoTiePoints(4) - (size.Height - tags.lGeoTiePoints(1)) * tags.lGeoPixelScale(1)) * fLinearUnit, 0)
                    geoFourth = cartFourth.ProjectionInverse(mOrig, object_map.proj)
                ElseIf CUShort(tags.lGTModelTypeGeoKey) = 2 Then                                  ' Geographic grid model
                    geoFourth = New GeoCoordRad(DegToRad((tags.lGeoTiePoints(3) - tags.lGeoTiePoints(0) * tags.lGeoPixelScale(0)) * fGeoAngularUnit), DegToRad((tags.lGeoTiePoints(4) - (size.Height - tags.lGeoTiePoints(1)) * tags.lGeoPixelScale(1)) * fGeoAngularUnit), 0)
                ElseIf CUShort(tags.lGTModelTypeGeoKey) = 3 Then                                      ' Geocentric model
                ' Continue code
                Else
                    Cursor.Current = Cursors.Default
                    Throw New System.Exception(My.Resources.Messages.GeoTiffWrongModelType)
                End If

                If IsNothing(geoFourth) Then
                    Cursor.Current = Cursors.Default
                    Throw New System.Exception(My.Resources.Messages.ErrCoordinate)
                End If

                metadataFourth.x = xFourth
                metadataFourth.y = yFourth
                metadataFourth.lon = RadToDeg(geoFourth.Longitude)
                metadataFourth.lat = RadToDeg(geoFourth.Latitude)
                object_map.gref.grefpntCollection.Add(metadataFourth)
            End If

            Try
                ' Forward coefficients are fitted from the reference points first and the inverse
                ' ones after; any error is rethrown carrying only its message.
                FunctionsMap.EvaluateCoeffFor(object_map)              ' Compute forward coefficients
                FunctionsMap.EvaluateCoeffInv(object_map)              ' Compute inverse coefficients
            Catch ex As Exception
                Cursor.Current = Cursors.Default
                Throw New System.Exception(ex.Message)
            End Try
        ElseIf Not IsNothing(tags.lGeoTransformationMatrix) AndAlso tags.lGeoTransformationMatrix.Length = 16 Then

            ' Existing forward coefficients are cleared so the six entries added below are the
            ' whole set.
            If object_map.gref.forCoeffCollection.Count > 0 Then
                object_map.gref.forCoeffCollection.RemoveRange(0, object_map.gref.forCoeffCollection.Count)
            End If
            ' The matrix is a 4×4 stored row by row: entries 0, 1 and 3 are the first row's X
            ' terms and offset, and entries 4, 5 and 7 are the second row's Y terms; the Z column
            ' and the last two rows are not used.
            object_map.gref.forCoeffCollection.Add(tags.lGeoTransformationMatrix(0))
            object_map.gref.forCoeffCollection.Add(tags.lGeoTransformationMatrix(1))
            object_map.gref.forCoeffCollection.Add(tags.lGeoTransformationMatrix(3))
            object_map.gref.forCoeffCollection.Add(tags.lGeoTransformationMatrix(4))
            object_map.gref.forCoeffCollection.Add(tags.lGeoTransformationMatrix(5))
            object_map.gref.forCoeffCollection.Add(tags.lGeoTransformationMatrix(7))

            Try
                ' Only the inverse is computed here, since the forward coefficients were set
                ' directly from the matrix.
                FunctionsMap.EvaluateCoeffInv(object_map)              ' Compute inverse coefficients
            Catch ex As Exception
                Cursor.Current = Cursors.Default
                Throw New System.Exception(ex.Message)
            End Try

            ' Reference points are produced by PixToDist on the map that now holds the matrix
            ' coefficients, called once for X and once for Y, then converted to geographic
            ' coordinates; this path adds three points at (0,0), (0,height) and (width,0).
            Dim pixFirst As New Point(0, 0)
            Dim geoFirst As GeoCoordRad = MatrixModelToGeo(PixToDist(1.0, pixFirst, New Point(0, 0), object_map).X, PixToDist(1.0, pixFirst, New Point(0, 0), object_map).Y, CUShort(tags.lGTModelTypeGeoKey), fLinearUnit, fGeoAngularUnit, mOrig, object_map)
            Dim metadataFirst As New grefpntType
            metadataFirst.x = pixFirst.X
            metadataFirst.y = pixFirst.Y
            metadataFirst.lon = RadToDeg(geoFirst.Longitude)
            metadataFirst.lat = RadToDeg(geoFirst.Latitude)
            object_map.gref.grefpntCollection.Add(metadataFirst)

            ' Bottom-left corner, at pixel row equal to the image height.
            Dim pixSecond As New Point(0, object_map.size.height)
            Dim geoSecond As GeoCoordRad = MatrixModelToGeo(PixToDist(1.0, pixSecond, New Point(0, 0), object_map).X, PixToDist(1.0, pixSecond, New Point(0, 0), object_map).Y, CUShort(tags.lGTModelTypeGeoKey), fLinearUnit, fGeoAngularUnit, mOrig, object_map)
            Dim metadataSecond As New grefpntType
            metadataSecond.x = pixSecond.X
            metadataSecond.y = pixSecond.Y
            metadataSecond.lon = RadToDeg(geoSecond.Longitude)
            metadataSecond.lat = RadToDeg(geoSecond.Latitude)
            object_map.gref.grefpntCollection.Add(metadataSecond)

            ' Top-right corner, at pixel column equal to the image width.
            Dim pixTherd As New Point(object_map.size.width, 0)
            Dim geoTherd As GeoCoordRad = MatrixModelToGeo(PixToDist(1.0, pixTherd, New Point(0, 0), object_map).X, PixToDist(1.0, pixTherd, New Point(0, 0), object_map).Y, CUShort(tags.lGTModelTypeGeoKey), fLinearUnit, fGeoAngularUnit, mOrig, object_map)
            Dim metadataTherd As New grefpntType
            metadataTherd.x = pixTherd.X
            metadataTherd.y = pixTherd.Y
            metadataTherd.lon = RadToDeg(geoTherd.Longitude)
            metadataTherd.lat = RadToDeg(geoTherd.Latitude)
            object_map.gref.grefpntCollection.Add(metadataTherd)

        Else
            ' With neither usable tie points nor a 16-value matrix there is nothing to
            ' georeference the image with.
            Cursor.Current = Cursors.Default
            Throw New System.Exception(My.Resources.Messages.GeoTiffNoPointsNoModelTransf)
        End If

        '------------------------------------------------------------------------------

        If Not FunctionsMap.EvaluateCoverMap(object_map) Then
            Cursor.Current = Cursors.Default
            Throw New System.Exception(My.Resources.Messages.UnableComputeMapBounds)
        End If

        '------------------------------------------------------------------------------

        Cursor.Current = Cursors.Default
        ' The cursor was reset just above, so the map is returned with the default cursor back on.
        Return object_map

    End Function

    '-----------------------------------------------------------------------------
    ' Converte coordinate modello in coordinate geografiche secondo il tipo di modello
    '-----------------------------------------------------------------------------
    Private Function MatrixModelToGeo(ByVal modelX As Double, ByVal modelY As Double, ByVal modelType As UShort, ByVal fLinearUnit As Double, ByVal fGeoAngularUnit As Double, ByVal mOrig As datumType, ByVal oMap As map) As GeoCoordRad
        ' Uses the same model-type dispatch as the tie-point loop: type 1 is scaled to meters and
        ' inverse-projected with the given datum and the map's projection, and type 2 is scaled to
        ' degrees and then to radians.
        Dim geo As GeoCoordRad = Nothing
        If modelType = 1 Then                                                   ' Projected model
            Dim cart As New CartMeters(modelX * fLinearUnit, modelY * fLinearUnit, 0)
            geo = cart.ProjectionInverse(mOrig, oMap.proj)
        ElseIf modelType = 2 Then                                               ' Geographic Grid model
            geo = New GeoCoordRad(DegToRad(modelX * fGeoAngularUnit), DegToRad(modelY * fGeoAngularUnit), 0)
        ElseIf modelType = 3 Then                                               ' Geocentric model
            ' Geocentric and unknown model types cannot be converted, so the cursor is reset and
            ' the call throws.
            Cursor.Current = Cursors.Default
            Throw New System.Exception(My.Resources.Messages.GeoTiffGeocentricNotSupp)
        Else
            Cursor.Current = Cursors.Default
            Throw New System.Exception(My.Resources.Messages.GeoTiffWrongModelType)
        End If
        ' A Nothing result from the inverse projection is reported as a coordinate error instead
        ' of being returned.
        If IsNothing(geo) Then
            Cursor.Current = Cursors.Default
            Throw New System.Exception(My.Resources.Messages.ErrCoordinate)
        End If
        Return geo
    End Function
#End Region

#End Region

End Module
