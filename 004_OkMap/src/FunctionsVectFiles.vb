' Moves vector data between shapefiles, OSM XML and the map model. The shapefile readers read a
' 100-byte header and then length-prefixed records through a Latin-1 StreamReader, so each char
' holds one byte. GetInteger and GetDouble decode those chars, and ShpCount rejects counts that
' cannot fit in the file. AddShpToMap and AddShpToToponyms pair shape records, in order, with rows
' of a temporary copy of the sibling .dbf, and convert coordinates through
' ConvertCoordinatesToMetric or ConvertCoordinatesToRad. AddOsmToMap turns ways, then nodes, into
' features grouped by OSMCreateTheme. SaveMapToShp rebuilds the vector data with fresh bounds in
' VectConvertCoord, then writes .shp, .shx, .dbf and .prj files per theme and geometry kind.
Imports System.IO
Imports System.Text
Imports Cartography

''' <summary>
''' The module holds no state of its own. Apart from their parameters, its methods read gDatums to
''' resolve the map's datum by id and use App helpers for folder separators and file extensions.
''' </summary>
Module FunctionsVectFiles

#Region "ShpReaders"
    ''' <summary>
    ''' Load/write shape info to map
    ''' </summary>
    ''' <param name="map">Map to load shape</param>
    ''' <param name="lCoordSystem">Input coordinates system</param>
    ''' <param name="datum">dataum of coordinates</param>
    ''' <param name="projectionPreset">ProjectionPreset od coordinates</param>
    ''' <param name="fileShp">Full path to shapefile</param>
    ''' <returns>file header.</returns>
    Public Function AddShpToMap(ByRef map As XsdMap.map, ByVal lCoordSystem As FunctionsWkt.CoordSystemType, ByVal datum As XsdDatums.datumType, projectionPreset As XsdMap.projectionPresetType, ByVal themeAttrib As XsdMap.themeType, ByVal fieldAttrib As FieldAttribMapType, ByVal fileShp As String, ByVal lTempDir As String) As ShpHeaderType
        ' Reads the whole file in one pass: the header first, then one record at a time until Peek
        ' reports the end of the stream. Each record's content length is counted in 16-bit words,
        ' and contLenNumber counts the words consumed. Any unread tail is skipped as
        ' (contentLength - contLenNumber) * 2 chars, which keeps the reader on the next record
        ' header. Features collect in lTheme, which joins the map only after the loop, so an
        ' exception leaves the map without the new theme. The temp .dbf copy stays in lTempDir
        ' either way.
        Dim fsShp As System.IO.FileStream = Nothing, strReadShp As System.IO.StreamReader = Nothing
        Dim head As New ShpHeaderType
        Dim dtDBF As System.Data.DataTable = Nothing

        Try
            ' The map's datum, found by id in gDatums, is the output datum of every conversion
            ' below. The datum and projectionPreset parameters describe the coordinates stored in
            ' the shapefile.
            Dim mapDatum As XsdDatums.datumType = Cartography.FunctionsXml.GetDatumById(gDatums, map.datum.idDatum)

            'Load DBF info
            If fieldAttrib.labelField <> "" Then
                ' Attributes are loaded only when a label field is chosen. Otherwise dtDBF stays
                ' Nothing, and every later row access sits behind the same labelField test, so it
                ' is never touched.
                Dim fiDestink As FileInfo = New FileInfo(fileShp)

                'Prepare temp folder
                Dim diTemp = New DirectoryInfo(lTempDir)
                ' The folder is created only when it is missing. The copy below needs it to exist,
                ' or File.Copy would fail.
                If Not diTemp.Exists Then Directory.CreateDirectory(lTempDir)


                'Create temp .dbf
                Dim fiSource As FileInfo = New FileInfo(App.DirSlash(fiDestink.DirectoryName) & fiDestink.Name.Substring(0, fiDestink.Name.LastIndexOf(fiDestink.Extension)) & App.cExtDbf)
                ' The source is the .dbf beside the .shp with the same base name, e.g. roads.shp
                ' gives roads plus cExtDbf. It is copied to temp.dbf in lTempDir, overwriting any
                ' earlier copy, and the table is read from that copy rather than from the original
                ' file.
                Dim fiDestintTemp = New FileInfo(App.DirSlash(lTempDir) & "temp.dbf")
                File.Copy(fiSource.FullName, fiDestintTemp.FullName, True)

                'Load dbf info into datatable
                dtDBF = FunctionsDbf.GetDBFIntoDataTable(fiDestintTemp.FullName, 0)
            End If

            'new FileStream for reading/loaded objects
            fsShp = New System.IO.FileStream(fileShp, FileMode.Open, FileAccess.Read)

            'Read .shp via StreamReader
            strReadShp = New System.IO.StreamReader(New System.IO.StreamReader(fsShp).BaseStream, Encoding.GetEncoding(28591))

            ' Code page 28591 (ISO-8859-1) maps each byte to the char of the same value, so a Char
            ' array read from this reader is a byte-for-byte image of the file. The inner
            ' StreamReader only hands fsShp back as its BaseStream. The header always takes the
            ' first 100 bytes.
            Dim hArray(100 - 1) As Char
            'Read header
            strReadShp.Read(hArray, 0, 100)

            'Int32 in BigEndian    
            head.fileCode = GetInteger(hArray, 0, True)
            ' The header is only returned to the caller. Nothing below checks fileCode, fileLength
            ' or the header shapeType, and each record's own shape type drives the parsing.
            head.fileLength = GetInteger(hArray, 24, True)
            'Int32 in LittleEndian
            head.version = GetInteger(hArray, 28, False)
            ' CType converts the raw integer to the enum without a range check, so an unknown code
            ' still lands in head.shapeType.
            head.shapeType = CType(GetInteger(hArray, 32, False), ShapeType)
            'Double in LittleEndian
            head.xMin = GetDouble(hArray, 36, False)
            ' Offsets 36 to 92 hold eight doubles of 8 bytes each: the x and y extents, then the z
            ' range and the m range.
            head.yMin = GetDouble(hArray, 44, False)
            head.xMax = GetDouble(hArray, 52, False)
            head.yMax = GetDouble(hArray, 60, False)
            head.zMin = GetDouble(hArray, 68, False)
            head.zMax = GetDouble(hArray, 76, False)
            head.mMin = GetDouble(hArray, 84, False)
            head.mMax = GetDouble(hArray, 92, False)

            ' lTheme receives every feature converted from this file. It comes from themeAttrib
            ' through Functions.ObjectCopy and is added to map.vect a single time, after the
            ' record loop finishes.
            Dim lTheme As XsdMap.themeType = Functions.ObjectCopy(themeAttrib)
            ' contRows is the zero-based index of the .dbf row for the current record. Starting at
            ' -1 lets each record pre-increment it. Rows are matched to records only by order,
            ' e.g. the third shape record reads dtDBF.Rows(2).
            Dim contRows As Integer = -1

            'Loop and save geometry
            While strReadShp.Peek >= 0
                'Read Main Record Header
                ReDim hArray(8 - 1)
                ' Each record opens with an 8-byte header: the record number, then the content
                ' length, both big-endian. The content length does not count these 8 bytes.
                strReadShp.Read(hArray, 0, 8)

                Dim recordNumber As Integer = GetInteger(hArray, 0, True)
                ' contentLength is in 16-bit words. ShpCount with item size 2 turns it into bytes
                ' and rejects a negative value or one too large for the file, e.g. 600000 words is
                ' 1200000 bytes, which exceeds a 1 MB file.
                Dim contentLength As Integer = ShpCount(GetInteger(hArray, 4, True), 2, fsShp.Length)

                ' contLenNumber tracks the content words consumed so far. Each Read below adds
                ' half its char count: 4 bytes add 2 words, 16 bytes add 8, 36 bytes add 18.
                Dim contLenNumber As Integer = 0
                'Start content to read
                ReDim hArray(4 - 1)
                strReadShp.Read(hArray, 0, 4)
                contLenNumber += 2

                ' The record's own shape type, little-endian, chooses the branch. Records of
                ' different types in one file are each handled on their own terms.
                Dim lShapeType As Integer = GetInteger(hArray, 0, False)

                Select Case lShapeType
                    Case ShapeType.Point, ShapeType.PointM, ShapeType.PointZ
                        'Read points to end of record
                        Dim lenReadPt As Integer = (contentLength - contLenNumber) * 2
                        ' A plain point has 10 words of content: 2 for the type already read and 8
                        ' for x and y, so 16 chars remain. Z and M variants have longer content.
                        ' All of it is read in this one call, but only the first two doubles, x at
                        ' 0 and y at 8, are used.
                        ReDim hArray(lenReadPt - 1)
                        strReadShp.Read(hArray, 0, lenReadPt)

                        'Process Point
                        Dim lPoint As New XsdMap.pointType
                        'Dbf
                        If fieldAttrib.labelField <> "" Then
                            ' The row index advances for every point record, even one whose
                            ' coordinates fail to convert, so the next record still meets its own
                            ' row.
                            contRows += 1
                            ' The repeated labelField test always holds inside this block. The
                            ' IsDBNull check leaves the label unset when the cell is empty.
                            If (fieldAttrib.labelField <> "") AndAlso (Not IsDBNull(dtDBF.Rows(contRows).Item(fieldAttrib.labelField))) Then
                                lPoint.label = dtDBF.Rows(contRows).Item(fieldAttrib.labelField).ToString
                            End If
                        End If

                        'Coordinates
                        Dim cPoint As FunctionsCoord.CartMeters = ConvertCoordinatesToMetric(GetDouble(hArray, 0, False), GetDouble(hArray, 8, False), lCoordSystem, mapDatum, map.projectionPreset, datum, projectionPreset)

                        ' ConvertCoordinatesToMetric returns Nothing when a projection or datum
                        ' step fails or the coordinate system is undefined. Such a point is
                        ' dropped without any message, and its bytes are already consumed.
                        If Not IsNothing(cPoint) Then
                            ' Each Double becomes a Decimal here. New Decimal raises
                            ' OverflowException for NaN, infinity or a magnitude beyond Decimal's
                            ' range, and that exception ends the import.
                            lPoint.x = New Decimal(cPoint.X)
                            lPoint.y = New Decimal(cPoint.Y)

                            'Add point
                            lTheme.pointsCollection.Add(lPoint)
                        End If

                        'End Point
                    Case ShapeType.MultiPoint, ShapeType.MultiPointM, ShapeType.MultiPointZ
                        'Read only header to end
                        ReDim hArray(36 - 1)
                        ' After the type, multipoint content has a 32-byte bounding box and then a
                        ' 4-byte point count at offset 32, 36 bytes or 18 words in all. The box
                        ' itself is not used.
                        strReadShp.Read(hArray, 0, 36)
                        contLenNumber += 18

                        Dim multiPoint As New XsdMap.multiPointType
                        'Dbf
                        Dim pointDatumOK As Boolean = True
                        If fieldAttrib.labelField <> "" Then
                            contRows += 1
                            If (fieldAttrib.labelField <> "") AndAlso (Not IsDBNull(dtDBF.Rows(contRows).Item(fieldAttrib.labelField))) Then
                                multiPoint.label = dtDBF.Rows(contRows).Item(fieldAttrib.labelField).ToString
                            End If
                        End If

                        ' The point count is checked against the file size at 16 bytes per point
                        ' before it drives the loop, e.g. a count of 1000 needs at least 16000
                        ' bytes.
                        For P As Integer = 0 To ShpCount(GetInteger(hArray, 32, False), 16, fsShp.Length) - 1
                            ReDim hArray(16 - 1)
                            strReadShp.Read(hArray, 0, 16)
                            contLenNumber += 8
                            'Process Point  

                            Dim cPoint As FunctionsCoord.CartMeters = ConvertCoordinatesToMetric(GetDouble(hArray, 0, False), GetDouble(hArray, 8, False), lCoordSystem, mapDatum, map.projectionPreset, datum, projectionPreset)

                            If IsNothing(cPoint) Then
                                pointDatumOK = False
                            End If

                            Dim lPoint As New XsdMap.pntType

                            If pointDatumOK Then
                                lPoint.x = New Decimal(cPoint.X)
                                lPoint.y = New Decimal(cPoint.Y)

                                'Add point to multipoint
                                multiPoint.pointsCollection.Add(lPoint)
                            End If

                        Next

                        'Add multipoint to theme
                        If multiPoint.pointsCollection.Count > 0 And pointDatumOK Then lTheme.multiPointsCollection.Add(multiPoint)
                        'End MultiPoint


                        'Read point from multipoint to end of record
                        If contLenNumber < contentLength Then
                            ' Leftover words, such as the z and m data of MultiPointZ or
                            ' MultiPointM, are read and ignored. For example, contentLength 60
                            ' with 58 words consumed reads 4 more chars.
                            Dim lenReadPt As Integer = (contentLength - contLenNumber) * 2
                            ReDim hArray(lenReadPt - 1)
                            strReadShp.Read(hArray, 0, lenReadPt)
                        End If

                    Case ShapeType.PolyLine, ShapeType.PolyLineM, ShapeType.PolyLineZ
                        'Read only header to end
                        ReDim hArray(40 - 1)
                        ' After the type, polyline content has a 32-byte bounding box, then the
                        ' part count at offset 32 and the point count at offset 36: 40 bytes or 20
                        ' words.
                        strReadShp.Read(hArray, 0, 40)
                        contLenNumber += 20

                        Dim polyline As New XsdMap.polyLineType
                        'Dbf
                        Dim polylineDatumOK As Boolean = True
                        If fieldAttrib.labelField <> "" Then
                            contRows += 1
                            If (fieldAttrib.labelField <> "") AndAlso (Not IsDBNull(dtDBF.Rows(contRows).Item(fieldAttrib.labelField))) Then
                                polyline.label = dtDBF.Rows(contRows).Item(fieldAttrib.labelField).ToString
                            End If
                        End If

                        'Read num parts
                        Dim numParts As Integer = ShpCount(GetInteger(hArray, 32, False), 4, fsShp.Length)
                        ' Part indices take 4 bytes each and points 16, so these are the item
                        ' sizes ShpCount checks against the file length.
                        Dim numPoints As Integer = ShpCount(GetInteger(hArray, 36, False), 16, fsShp.Length)

                        'Read parts
                        Dim arrayPart(numParts - 1) As Integer
                        ' arrayPart(P) is the index, within this record's point list, where part P
                        ' begins. With numParts 0 the array is empty and this loop reads nothing.
                        For P As Integer = 0 To numParts - 1
                            ReDim hArray(4 - 1)
                            strReadShp.Read(hArray, 0, 4)
                            contLenNumber += 2

                            arrayPart(P) = GetInteger(hArray, 0, False)
                        Next

                        ' startOfNextPart is the first point index of the following part, or
                        ' Int32.MaxValue when the current part is the last. The split test below
                        ' therefore never fires after the last boundary. With numParts 0 or 1,
                        ' every point goes into a single part.
                        Dim actualPart As Integer = 0
                        Dim startOfNextPart As Integer = Int32.MaxValue
                        If actualPart >= numParts - 1 Then
                            startOfNextPart = Int32.MaxValue
                        Else
                            startOfNextPart = arrayPart(actualPart + 1)
                        End If

                        'Process points
                        Dim actualPartLine As New XsdMap.partType
                        ' Worked example: arrayPart = {0, 3} with 5 points. Points 0 to 2 fill the
                        ' first part. At P = 3 the test fires and the first part is stored.
                        ' actualPart becomes 1, which equals numParts - 1, so startOfNextPart
                        ' becomes Int32.MaxValue and points 3 and 4 fill the second part.
                        For P As Integer = 0 To numPoints - 1
                            'Verify part
                            If P >= startOfNextPart Then
                                ' A part left empty, because it had no points or its points
                                ' failed, is not stored. The map can therefore hold fewer parts
                                ' than the file.
                                If actualPartLine.pointsCollection.Count > 0 Then
                                    polyline.partsCollection.Add(actualPartLine)
                                End If

                                'New part
                                actualPartLine = New XsdMap.partType

                                actualPart += 1
                                If actualPart >= numParts - 1 Then
                                    startOfNextPart = Int32.MaxValue
                                Else
                                    startOfNextPart = arrayPart(actualPart + 1)
                                End If
                            End If

                            ReDim hArray(16 - 1)
                            strReadShp.Read(hArray, 0, 16)
                            contLenNumber += 8

                            'Process Point
                            Dim cPoint As FunctionsCoord.CartMeters = ConvertCoordinatesToMetric(GetDouble(hArray, 0, False), GetDouble(hArray, 8, False), lCoordSystem, mapDatum, map.projectionPreset, datum, projectionPreset)

                            If IsNothing(cPoint) Then
                                polylineDatumOK = False
                            End If

                            Dim lPoint As New XsdMap.pntType

                            ' After the first failure no further point is added. Whatever parts
                            ' were built go away with the polyline, since it is not added to the
                            ' theme.
                            If polylineDatumOK Then
                                lPoint.x = New Decimal(cPoint.X)
                                lPoint.y = New Decimal(cPoint.Y)

                                'Add point to part
                                actualPartLine.Add(lPoint)
                            End If
                        Next

                        'Add part
                        If actualPartLine.pointsCollection.Count > 0 Then
                            ' The split test never closes the last open part, so that part is
                            ' stored here after the loop.
                            polyline.partsCollection.Add(actualPartLine)
                        End If

                        'Add polyline to theme
                        If polyline.partsCollection.Count > 0 And polylineDatumOK Then lTheme.polyLinesCollection.Add(polyline)
                        'End PolyLine


                        'Read point from multipoint to end of record
                        If contLenNumber < contentLength Then
                            ' Remaining words, such as the z and m arrays of PolyLineZ and
                            ' PolyLineM records, are read and ignored.
                            Dim lenReadPt As Integer = (contentLength - contLenNumber) * 2
                            ReDim hArray(lenReadPt - 1)
                            strReadShp.Read(hArray, 0, lenReadPt)
                        End If

                    Case ShapeType.Polygon, ShapeType.PolygonM, ShapeType.PolygonZ
                        'Read only header to end
                        ReDim hArray(40 - 1)
                        ' Polygon records have the same layout as polylines and are parsed the
                        ' same way; only the target collections differ. Rings are kept as parts in
                        ' file order, with no check of winding or closure.
                        strReadShp.Read(hArray, 0, 40)
                        contLenNumber += 20

                        Dim polygon As New XsdMap.polygonType
                        'Dbf
                        Dim polygonDatumOK As Boolean = True
                        If fieldAttrib.labelField <> "" Then
                            contRows += 1
                            If (fieldAttrib.labelField <> "") AndAlso (Not IsDBNull(dtDBF.Rows(contRows).Item(fieldAttrib.labelField))) Then
                                polygon.label = dtDBF.Rows(contRows).Item(fieldAttrib.labelField).ToString
                            End If
                        End If

                        'Read num parts
                        Dim numParts As Integer = ShpCount(GetInteger(hArray, 32, False), 4, fsShp.Length)
                        Dim numPoints As Integer = ShpCount(GetInteger(hArray, 36, False), 16, fsShp.Length)

                        'Read parts
                        Dim arrayPart(numParts - 1) As Integer
                        For P As Integer = 0 To numParts - 1
                            ReDim hArray(4 - 1)
                            strReadShp.Read(hArray, 0, 4)
                            contLenNumber += 2

                            arrayPart(P) = GetInteger(hArray, 0, False)
                        Next

                        Dim actualPart As Integer = 0
                        Dim startOfNextPart As Integer = Int32.MaxValue
                        If actualPart >= numParts - 1 Then
                            startOfNextPart = Int32.MaxValue
                        Else
                            startOfNextPart = arrayPart(actualPart + 1)
                        End If

                        'Process points
                        Dim actualPartPoly As New XsdMap.partType
                        ' Splitting into rings follows the polyline branch: the point at index
                        ' startOfNextPart closes the current ring and opens the next one.
                        For P As Integer = 0 To numPoints - 1
                            'Verify part
                            If P >= startOfNextPart Then
                                'New part
                                If actualPartPoly.pointsCollection.Count > 0 Then
                                    polygon.partsCollection.Add(actualPartPoly)
                                End If

                                actualPartPoly = New XsdMap.partType

                                actualPart += 1
                                If actualPart >= numParts - 1 Then
                                    startOfNextPart = Int32.MaxValue
                                Else
                                    startOfNextPart = arrayPart(actualPart + 1)
                                End If
                            End If

                            ReDim hArray(16 - 1)
                            strReadShp.Read(hArray, 0, 16)
                            contLenNumber += 8
                            'Process Point

                            Dim cPoint As FunctionsCoord.CartMeters = ConvertCoordinatesToMetric(GetDouble(hArray, 0, False), GetDouble(hArray, 8, False), lCoordSystem, mapDatum, map.projectionPreset, datum, projectionPreset)

                            If IsNothing(cPoint) Then
                                polygonDatumOK = False
                            End If

                            Dim lPoint As New XsdMap.pntType

                            If polygonDatumOK Then
                                lPoint.x = New Decimal(cPoint.X)
                                lPoint.y = New Decimal(cPoint.Y)

                                'Add point to part
                                actualPartPoly.Add(lPoint)
                            End If
                        Next

                        'Add part
                        If actualPartPoly.pointsCollection.Count > 0 Then
                            polygon.partsCollection.Add(actualPartPoly)
                        End If

                        'Add polygon to theme
                        If polygon.partsCollection.Count > 0 And polygonDatumOK Then lTheme.polygonsCollection.Add(polygon)

                        'End Polygon

                        'Read point from multipoint to end of record
                        If contLenNumber < contentLength Then
                            ' Any z or m data at the end of the record is read and ignored.
                            Dim lenReadPt As Integer = (contentLength - contLenNumber) * 2
                            ReDim hArray(lenReadPt - 1)
                            strReadShp.Read(hArray, 0, lenReadPt)
                        End If

                    Case ShapeType.MultiPatch
                        ' A MultiPatch record stops the whole import with an exception, and the
                        ' partly built theme is not added to the map.
                        Throw New Exception(My.Resources.Messages.NotSuppShpType)
                    Case ShapeType.NullShape
                        ' A null shape has no geometry but still owns a .dbf row, so contRows
                        ' advances to keep later records matched. It advances even when no label
                        ' field was chosen, in which case the index is never read.
                        contRows += 1
                    Case Else
                        ' Any type code not listed above ends the import with an exception.
                        Throw New Exception(My.Resources.Messages.InvalidShpType)

                End Select

            End While

            'Add theme to map
            map.vect.themeCollection.Add(lTheme)

            ' SetVectBounds is called only after the theme is in map.vect.themeCollection, so it
            ' sees the new features.
            SetVectBounds(map)

            Return head
        Finally
            ' Closing strReadShp also closes fsShp beneath it. If opening failed, strReadShp is
            ' Nothing and Close throws. The empty Catch swallows that, so the original exception
            ' still propagates.
            Try
                strReadShp.Close()
                fsShp.Close()
            Catch ex As Exception

            End Try

        End Try

    End Function

    ''' <summary>
    ''' Load header info from shapefile
    ''' </summary>
    ''' <param name="fileShp">Full path to shapefile</param>
    ''' <returns>file header</returns>
    Public Function LoadHeaderShp(ByVal fileShp As String) As ShpHeaderType
        ' Opens the file, decodes only the 100-byte header with the same offsets and byte orders
        ' as AddShpToMap, and closes the file. No record is read and no .dbf is touched. If the
        ' file is shorter than 100 bytes, the chars not read keep their default value, Chr(0).
        Dim fsShp As System.IO.FileStream = Nothing, strReadShp As System.IO.StreamReader = Nothing

        Try
            'new FileStream for reading/loaded objects
            fsShp = New System.IO.FileStream(fileShp, FileMode.Open, FileAccess.Read)

            'Read .shp via StreamReader
            strReadShp = New System.IO.StreamReader(New System.IO.StreamReader(fsShp).BaseStream, Encoding.GetEncoding(28591))

            Dim head As New ShpHeaderType
            Dim hArray(100 - 1) As Char
            'Read header
            strReadShp.Read(hArray, 0, 100)

            'Int32 in BigEndian    
            head.fileCode = GetInteger(hArray, 0, True)
            head.fileLength = GetInteger(hArray, 24, True)
            'Int32 in LittleEndian
            head.version = GetInteger(hArray, 28, False)
            head.shapeType = CType(GetInteger(hArray, 32, False), ShapeType)
            'Double in LittleEndian
            head.xMin = GetDouble(hArray, 36, False)
            head.yMin = GetDouble(hArray, 44, False)
            head.xMax = GetDouble(hArray, 52, False)
            head.yMax = GetDouble(hArray, 60, False)
            head.zMin = GetDouble(hArray, 68, False)
            head.zMax = GetDouble(hArray, 76, False)
            head.mMin = GetDouble(hArray, 84, False)
            head.mMax = GetDouble(hArray, 92, False)

            Return head

        Finally
            ' The same closing pattern as AddShpToMap: a failed Close, including one on a reader
            ' that is still Nothing, is ignored.
            Try
                strReadShp.Close()
                fsShp.Close()
            Catch ex As Exception

            End Try

        End Try

    End Function

    ''' <summary>
    ''' Count read from a shapefile, checked against the size of the file
    ''' </summary>
    Private Function ShpCount(ByVal count As Integer, ByVal itemSize As Integer, ByVal fileLength As Long) As Integer
        ' CLng widens the count before the multiply, so a large count, e.g. 200000000 times 16,
        ' cannot overflow Integer. The product is compared with the file length in bytes, so
        ' itemSize must be the byte size of one item. Failures reuse the invalid-type message.
        If count < 0 OrElse CLng(count) * itemSize > fileLength Then
            Throw New Exception(My.Resources.Messages.InvalidShpType)
        End If
        Return count
    End Function
#End Region

#Region "OSM Loading"
    ''' <summary>
    ''' Load/write OSM info to map
    ''' </summary>
    ''' <param name="map">Map to load OSM</param>
    ''' <param name="osmFilename">Full path to OSM file</param>
    ''' <param name="osmFeatures">Features of OSM assigned to map</param>
    Public Sub AddOsmToMap(ByRef map As XsdMap.map, ByVal mapDatum As XsdDatums.datumType, ByVal osmDatum As XsdDatums.datumType, ByVal osmFilename As String, ByVal osmFeatures As XsdOpenStreetMapFeatures.openStreetMapFeaturesType, ByVal themeMaxLen As Integer)
        ' listKey holds each distinct feature key once, e.g. features highway=primary and
        ' highway=residential add highway only once. OSMCreateTheme uses the list as a quick
        ' filter before it looks up the full key and value.
        Dim listKey As New ArrayList

        For Each lFeature As XsdOpenStreetMapFeatures.featureType In osmFeatures.featureCollection
            If Not listKey.Contains(lFeature.key) Then listKey.Add(lFeature.key)
        Next

        'Load osm
        Dim osm As XsdOsm.osm = Cartography.FunctionsXml.LoadOsm(osmFilename)

        '1. load ways
        ManageAllWays(map, mapDatum, osmDatum, osm, osmFeatures, listKey, themeMaxLen)
        '2. load nodes
        ManageAllNodes(map, mapDatum, osmDatum, osm, osmFeatures, listKey, themeMaxLen)

        ' Ways are handled before nodes, so themes first created for ways come before node-only
        ' themes in themeCollection. SetVectBounds runs once, after both passes.
        SetVectBounds(map)
    End Sub

    ''' <summary>
    ''' Every way is passed on with no filtering. ManageWay decides its theme and its shape.
    ''' </summary>
    Private Sub ManageAllWays(ByRef map As XsdMap.map, ByVal mapDatum As XsdDatums.datumType, ByVal osmDatum As XsdDatums.datumType, osm As XsdOsm.osm, osmFeatures As XsdOpenStreetMapFeatures.openStreetMapFeaturesType, ByVal keyArray As ArrayList, ByVal themeMaxLen As Integer)
        For Each way As XsdOsm.way In osm.wayCollection
            ManageWay(map, mapDatum, osmDatum, osm, way, osmFeatures, keyArray, themeMaxLen)
        Next
    End Sub

    ''' <summary>
    ''' Every node in the file becomes a candidate point, including nodes that only serve as way
    ''' vertices. Nodes with no matching tag land in the theme described as undefined.
    ''' </summary>
    Private Sub ManageAllNodes(ByRef map As XsdMap.map, ByVal mapDatum As XsdDatums.datumType, ByVal osmDatum As XsdDatums.datumType, osm As XsdOsm.osm, osmFeatures As XsdOpenStreetMapFeatures.openStreetMapFeaturesType, ByVal keyArray As ArrayList, ByVal themeMaxLen As Integer)
        For Each node As XsdOsm.node In osm.nodeCollection
            ManageNode(map, mapDatum, osmDatum, osm, node, osmFeatures, keyArray, themeMaxLen)
        Next
    End Sub

    ''' <summary>
    ''' A way whose first and last node references are equal becomes a polygon with one part; any
    ''' other way becomes a polyline with one part. The label is the way id, a space, and the name
    ''' tag or an empty string, e.g. 1234 Main Street.
    ''' </summary>
    Private Sub ManageWay(ByRef map As XsdMap.map, ByVal mapDatum As XsdDatums.datumType, ByVal osmDatum As XsdDatums.datumType, osm As XsdOsm.osm, way As XsdOsm.way, osmFeatures As XsdOpenStreetMapFeatures.openStreetMapFeaturesType, ByVal keyArray As ArrayList, ByVal themeMaxLen As Integer)
        Dim theme As XsdMap.themeType = OSMCreateTheme(map, way.tagCollection, osmFeatures, keyArray, themeMaxLen)

        Dim tagName As XsdOsm.tag = FunctionsOSM.GetOSMTagByK(way.tagCollection, "name")
        Dim name As String = ""
        If Not IsNothing(tagName) Then name = tagName.v

        If way.ndCollection(0).ref = way.ndCollection(way.ndCollection.Count - 1).ref Then
            'Polygon 

            'IF EXISTS POLYGON W/ NAME, SKIP IT
            Dim labelPoly As String = CType(way.id, String) & " " & name
            ' Duplicates are detected by label within this theme only. A way whose id and name are
            ' already present is skipped entirely, so loading the same file twice adds nothing
            ' new. The scan is linear in the theme's polygons.
            For f As Integer = 0 To theme.polygonsCollection.Count - 1
                If theme.polygonsCollection(f).label = labelPoly Then
                    Exit Sub
                End If
            Next

            Dim polygon1 As New XsdMap.polygonType
            polygon1.label = labelPoly
            Dim part1 As New XsdMap.partType
            ' An empty part is attached first and the polygon is added to the theme at once. The
            ' loop below fills it through the last polygon of the collection, which is this one,
            ' because nothing else is added in between.
            polygon1.partsCollection.Add(part1)
            theme.polygonsCollection.Add(polygon1)
        Else
            'Polyline

            'IF EXISTS LINE W/ NAME, SKIP IT
            Dim labelLine As String = CType(way.id, String) & " " & name
            For f As Integer = 0 To theme.polyLinesCollection.Count - 1
                If theme.polyLinesCollection(f).label = labelLine Then
                    Exit Sub
                End If
            Next

            Dim polyline1 As New XsdMap.polyLineType
            polyline1.label = labelLine
            Dim part1 As New XsdMap.partType
            polyline1.partsCollection.Add(part1)
            theme.polyLinesCollection.Add(polyline1)
        End If

        'Add points to polygon or line (one part only)
        For Each nd As XsdOsm.nd In way.ndCollection
            ' Each nd is resolved to its node by id. The node's degrees become radians, are moved
            ' from osmDatum to mapDatum, and are then projected with the map's projection, so the
            ' stored x and y are map meters.
            Dim node As XsdOsm.node = FunctionsOSM.GetOSMNodeById(osm, nd.ref)

            Dim point As FunctionsCoord.CartMeters = ConvDatum(New FunctionsCoord.GeoCoordRad(DegToRad(node.lon), DegToRad(node.lat), 0), osmDatum, mapDatum).ProjectionForward(mapDatum, map.projectionPreset.projection)
            Dim p1 As New XsdMap.pntType
            p1.x = New Decimal(point.X) : p1.y = New Decimal(point.Y)

            ' The closed test is repeated for each node and takes the same branch as above. Each
            ' point therefore goes to the polygon or polyline just added.
            If way.ndCollection(0).ref = way.ndCollection(way.ndCollection.Count - 1).ref Then
                'Polygon
                Dim polygon1 As XsdMap.polygonType = theme.polygonsCollection(theme.polygonsCollection.Count - 1)
                polygon1.partsCollection(polygon1.partsCollection.Count - 1).Add(p1)
            Else
                'Polyline
                Dim polyline1 As XsdMap.polyLineType = theme.polyLinesCollection(theme.polyLinesCollection.Count - 1)
                polyline1.partsCollection(polyline1.partsCollection.Count - 1).Add(p1)
            End If

        Next

    End Sub

    ''' <summary>
    ''' Nodes use the same label and duplicate rule as ways: the node id, a space and the name tag.
    ''' A node already present in its theme under that label is skipped; otherwise it is converted
    ''' like way vertices and added as a point.
    ''' </summary>
    Private Sub ManageNode(ByRef map As XsdMap.map, ByVal mapDatum As XsdDatums.datumType, ByVal osmDatum As XsdDatums.datumType, osm As XsdOsm.osm, node As XsdOsm.node, osmFeatures As XsdOpenStreetMapFeatures.openStreetMapFeaturesType, ByVal keyArray As ArrayList, ByVal themeMaxLen As Integer)
        Dim theme As XsdMap.themeType = OSMCreateTheme(map, node.tagCollection, osmFeatures, keyArray, themeMaxLen)

        Dim tagName As XsdOsm.tag = FunctionsOSM.GetOSMTagByK(node.tagCollection, "name")
        Dim name As String = ""
        If Not IsNothing(tagName) Then name = tagName.v

        'IF EXISTS POINT W/ NAME, SKIP IT
        Dim labelPoint As String = CType(node.id, String) & " " & name
        Dim encontrado As Boolean = False
        For f As Integer = 0 To theme.pointsCollection.Count - 1
            If theme.pointsCollection(f).label = labelPoint Then
                encontrado = True
                Exit For
            End If
        Next

        If Not encontrado Then
            'Add point to theme
            Dim point1 As New XsdMap.pointType
            point1.label = labelPoint
            Dim point As FunctionsCoord.CartMeters = ConvDatum(New FunctionsCoord.GeoCoordRad(DegToRad(node.lon), DegToRad(node.lat), 0), osmDatum, mapDatum).ProjectionForward(mapDatum, map.projectionPreset.projection)

            point1.x = New Decimal(point.X) : point1.y = New Decimal(point.Y)
            theme.pointsCollection.Add(point1)
        End If

    End Sub

    ''' <summary>
    ''' Picks the theme from the first tag, in tag order, whose key is in keyArray and whose key and
    ''' value match a feature. The description is key=value, cut to themeMaxLen by TruncateTrim,
    ''' e.g. highway=residential. With no match the description stays undefined and no styling is
    ''' copied.
    ''' </summary>
    Private Function OSMCreateTheme(ByRef map As XsdMap.map, tagCollection As XsdOsm.tagCollection, osmFeatures As XsdOpenStreetMapFeatures.openStreetMapFeaturesType, ByVal keyArray As ArrayList, ByVal themeMaxLen As Integer) As XsdMap.themeType
        Dim themeDesc As String = "undefined"
        Dim lFeature As XsdOpenStreetMapFeatures.featureType = Nothing
        For Each tagFeature As XsdOsm.tag In tagCollection
            'Only keys present in the list
            If keyArray.Contains(tagFeature.k) Then
                lFeature = Cartography.FunctionsXml.GetOsmFeature(osmFeatures, tagFeature.k, tagFeature.v)

                If Not IsNothing(lFeature) Then
                    themeDesc = Functions.TruncateTrim(tagFeature.k & "=" & tagFeature.v, themeMaxLen)
                    Exit For
                End If
            End If
        Next

        ' GetThemeNum looks the description up in the map, also given themeMaxLen. A result of -1
        ' means no such theme exists yet, so one is created with shapes and labels visible and
        ' with the feature's draw scales, line, fill and text.
        Dim tIndex As Integer = GetThemeNum(map, themeDesc, themeMaxLen)
        Dim rTheme As XsdMap.themeType
        If tIndex = -1 Then
            'IF NOT EXISTS THEME
            rTheme = New XsdMap.themeType
            rTheme.desc = themeDesc
            rTheme.shapevis = True
            rTheme.labelvis = True

            If Not IsNothing(lFeature) Then
                rTheme.mtPixDraw = lFeature.mtPixDraw
                rTheme.mtPixDrawLabel = lFeature.mtPixDrawLabel
                rTheme.line = lFeature.line
                rTheme.fill = lFeature.fill
                rTheme.text = lFeature.text
            End If

            ' The new theme joins the map at once, so later ways and nodes with the same
            ' description reuse it instead of creating another.
            map.vect.themeCollection.Add(rTheme)
        Else
            'IF THEME EXISTS
            rTheme = map.vect.themeCollection(tIndex)
        End If

        Return rTheme
    End Function
#End Region

#Region "ShpHealthReader"
    ''' <summary>
    ''' Load/write .shp file toponyms to toponyms
    ''' </summary>
    ''' <param name="lCoordSystem">Coordinates system of toponyms</param>
    ''' <param name="datum">Datum of theme</param>
    Public Function AddShpToToponyms(ByRef toponyms As XsdToponyms.toponyms, ByVal lCoordSystem As FunctionsWkt.CoordSystemType, ByVal datumTop As XsdDatums.datumType, ByVal datum As XsdDatums.datumType, projectionPreset As XsdMap.projectionPresetType, ByVal fieldAttrib As FieldAttribTopType, ByVal fileShp As String, ByVal lTempDir As String, ByVal lMtPixDraw As String) As ShpHeaderType
        ' Parses the file like AddShpToMap, but only point records become toponyms. Multipoint,
        ' polyline and polygon records are read through only to stay aligned: their counts are
        ' checked and their parts and points are discarded. Toponym coordinates end up as
        ' longitude and latitude in degrees on datumTop.
        Dim fsShp As System.IO.FileStream = Nothing, strReadShp As System.IO.StreamReader = Nothing
        Dim head As New ShpHeaderType
        Dim dtDBF As System.Data.DataTable = Nothing

        Try
            'Load DBF info
            If (fieldAttrib.nameField <> "") Or (fieldAttrib.type1Field <> "") Or (fieldAttrib.type2Field <> "") Or (fieldAttrib.type3Field <> "") Or (fieldAttrib.eleField <> "") Then
                ' The .dbf is needed as soon as any one of the five attribute fields is set.
                Dim fiDestink As FileInfo = New FileInfo(fileShp)

                'Prepare temp folder
                Dim diTemp = New DirectoryInfo(lTempDir)
                If Not diTemp.Exists Then Directory.CreateDirectory(lTempDir)

                'Create temp .dbf
                Dim fiSource As FileInfo = New FileInfo(App.DirSlash(fiDestink.DirectoryName) & fiDestink.Name.Substring(0, fiDestink.Name.LastIndexOf(fiDestink.Extension)) & App.cExtDbf)
                Dim fiDestintTemp = New FileInfo(App.DirSlash(lTempDir) & "temp.dbf")
                File.Copy(fiSource.FullName, fiDestintTemp.FullName, True)

                'Load dbf info into datatable
                dtDBF = FunctionsDbf.GetDBFIntoDataTable(fiDestintTemp.FullName, 0)
            End If

            'new FileStream for reading/loaded objects
            fsShp = New System.IO.FileStream(fileShp, FileMode.Open, FileAccess.Read)

            'Read .shp via StreamReader
            strReadShp = New System.IO.StreamReader(New System.IO.StreamReader(fsShp).BaseStream, Encoding.GetEncoding(28591))

            Dim hArray(100 - 1) As Char
            'Read header
            strReadShp.Read(hArray, 0, 100)

            'Int32 in BigEndian    
            head.fileCode = GetInteger(hArray, 0, True)
            head.fileLength = GetInteger(hArray, 24, True)
            'Int32 in LittleEndian
            head.version = GetInteger(hArray, 28, False)
            head.shapeType = CType(GetInteger(hArray, 32, False), ShapeType)
            'Double in LittleEndian
            head.xMin = GetDouble(hArray, 36, False)
            head.yMin = GetDouble(hArray, 44, False)
            head.xMax = GetDouble(hArray, 52, False)
            head.yMax = GetDouble(hArray, 60, False)
            head.zMin = GetDouble(hArray, 68, False)
            head.zMax = GetDouble(hArray, 76, False)
            head.mMin = GetDouble(hArray, 84, False)
            head.mMax = GetDouble(hArray, 92, False)

            ' As in AddShpToMap, the row index follows record order, but here only point records
            ' advance it.
            Dim contRows As Integer = -1

            'Loop and save geometry
            While strReadShp.Peek >= 0
                'Read Main Record Header
                ReDim hArray(8 - 1)
                strReadShp.Read(hArray, 0, 8)

                Dim recordNumber As Integer = GetInteger(hArray, 0, True)
                Dim contentLength As Integer = ShpCount(GetInteger(hArray, 4, True), 2, fsShp.Length)

                Dim contLenNumber As Integer = 0
                'Start content to read
                ReDim hArray(4 - 1)
                strReadShp.Read(hArray, 0, 4)
                contLenNumber += 2

                Dim lShapeType As Integer = GetInteger(hArray, 0, False)

                Select Case lShapeType
                    Case ShapeType.Point, ShapeType.PointM, ShapeType.PointZ
                        'Read points to end of record
                        Dim lenReadPt As Integer = (contentLength - contLenNumber) * 2
                        ReDim hArray(lenReadPt - 1)
                        strReadShp.Read(hArray, 0, lenReadPt)

                        'Process Point
                        Dim toponym As New XsdToponyms.toponymType
                        'Dbf
                        If (fieldAttrib.nameField <> "") Or (fieldAttrib.type1Field <> "") Or (fieldAttrib.type2Field <> "") Or (fieldAttrib.type3Field <> "") Or (fieldAttrib.eleField <> "") Then
                            ' Each chosen field is copied only when its cell is not DBNull. Fields
                            ' that are not set keep the toponym's defaults.
                            contRows += 1
                            If (fieldAttrib.nameField <> "") AndAlso (Not IsDBNull(dtDBF.Rows(contRows).Item(fieldAttrib.nameField))) Then
                                toponym.name = dtDBF.Rows(contRows).Item(fieldAttrib.nameField).ToString
                            End If
                            If (fieldAttrib.type1Field <> "") AndAlso (Not IsDBNull(dtDBF.Rows(contRows).Item(fieldAttrib.type1Field))) Then
                                toponym.type1 = dtDBF.Rows(contRows).Item(fieldAttrib.type1Field).ToString
                            End If
                            If (fieldAttrib.type2Field <> "") AndAlso (Not IsDBNull(dtDBF.Rows(contRows).Item(fieldAttrib.type2Field))) Then
                                toponym.type2 = dtDBF.Rows(contRows).Item(fieldAttrib.type2Field).ToString
                            End If
                            If (fieldAttrib.type3Field <> "") AndAlso (Not IsDBNull(dtDBF.Rows(contRows).Item(fieldAttrib.type3Field))) Then
                                toponym.type3 = dtDBF.Rows(contRows).Item(fieldAttrib.type3Field).ToString
                            End If
                            If (fieldAttrib.eleField <> "") AndAlso (Not IsDBNull(dtDBF.Rows(contRows).Item(fieldAttrib.eleField))) Then
                                ' Elevation is validated by Decimal.TryParse on the cell's text in
                                ' the current culture, e.g. 1234.5 passes and n/a does not. The
                                ' raw cell value, not lEle, is what gets assigned.
                                Dim parseEle As String = dtDBF.Rows(contRows).Item(fieldAttrib.eleField).ToString
                                Dim lEle As Decimal = Nothing
                                If Decimal.TryParse(parseEle, lEle) Then
                                    toponym.ele = dtDBF.Rows(contRows).Item(fieldAttrib.eleField)
                                End If
                            End If
                        End If

                        'Coordinates
                        Dim geoPointRad As FunctionsCoord.GeoCoordRad = ConvertCoordinatesToRad(GetDouble(hArray, 0, False), GetDouble(hArray, 8, False), lCoordSystem, datumTop, datum, projectionPreset)

                        ' A point that fails conversion is dropped, though its row was already
                        ' consumed.
                        If Not IsNothing(geoPointRad) Then
                            ' RadToDeg turns the radian result back into degrees before the
                            ' Decimal conversion.
                            toponym.lon = New Decimal(RadToDeg(geoPointRad.Longitude))
                            toponym.lat = New Decimal(RadToDeg(geoPointRad.Latitude))

                            If toponym.name = "" Then toponym.name = "???" 'whenever is null

                            'Toponym mtPixDraw
                            If lMtPixDraw <> "" Then toponym.mtPixDraw = CType(lMtPixDraw, Decimal)

                            'Add point
                            toponyms.toponymCollection.Add(toponym)
                        End If

                        'End Point
                    Case ShapeType.MultiPoint, ShapeType.MultiPointM, ShapeType.MultiPointZ
                        'Read only header to end
                        ReDim hArray(36 - 1)
                        ' The 36-byte multipoint header is read only for its count at offset 32.
                        ' Each 16-byte point is then read and discarded.
                        strReadShp.Read(hArray, 0, 36)
                        contLenNumber += 18

                        Dim numPoint As Integer = ShpCount(GetInteger(hArray, 32, False), 16, fsShp.Length)
                        For P As Integer = 0 To numPoint - 1
                            ReDim hArray(16 - 1)
                            strReadShp.Read(hArray, 0, 16)
                            contLenNumber += 8
                        Next
                        'End MultiPoint


                        'Read point from multipoint to end of record
                        If contLenNumber < contentLength Then
                            Dim lenReadPt As Integer = (contentLength - contLenNumber) * 2
                            ReDim hArray(lenReadPt - 1)
                            strReadShp.Read(hArray, 0, lenReadPt)
                        End If

                    Case ShapeType.PolyLine, ShapeType.PolyLineM, ShapeType.PolyLineZ
                        'Read only header to end
                        ReDim hArray(40 - 1)
                        ' Polylines and polygons are skipped the same way. The 40-byte header
                        ' gives the part and point counts, the part indices and points are read
                        ' and discarded, and any z or m tail is consumed by the remaining-length
                        ' rule.
                        strReadShp.Read(hArray, 0, 40)
                        contLenNumber += 20

                        'Read num parts
                        Dim numParts As Integer = ShpCount(GetInteger(hArray, 32, False), 4, fsShp.Length)
                        Dim numPoints As Integer = ShpCount(GetInteger(hArray, 36, False), 16, fsShp.Length)

                        'Read parts
                        Dim arrayPart(numParts - 1) As Integer
                        For P As Integer = 0 To numParts - 1
                            ReDim hArray(4 - 1)
                            strReadShp.Read(hArray, 0, 4)
                            contLenNumber += 2

                            arrayPart(P) = GetInteger(hArray, 0, False)
                        Next

                        'Skip points
                        For P As Integer = 0 To numPoints - 1
                            ReDim hArray(16 - 1)
                            strReadShp.Read(hArray, 0, 16)
                            contLenNumber += 8
                        Next
                        'End PolyLine


                        'Read point from multipoint to end of record
                        If contLenNumber < contentLength Then
                            Dim lenReadPt As Integer = (contentLength - contLenNumber) * 2
                            ReDim hArray(lenReadPt - 1)
                            strReadShp.Read(hArray, 0, lenReadPt)
                        End If

                    Case ShapeType.Polygon, ShapeType.PolygonM, ShapeType.PolygonZ
                        'Read only header to end
                        ReDim hArray(40 - 1)
                        strReadShp.Read(hArray, 0, 40)
                        contLenNumber += 20

                        'Read num parts
                        Dim numParts As Integer = ShpCount(GetInteger(hArray, 32, False), 4, fsShp.Length)
                        Dim numPoints As Integer = ShpCount(GetInteger(hArray, 36, False), 16, fsShp.Length)

                        'Read parts
                        Dim arrayPart(numParts - 1) As Integer
                        For P As Integer = 0 To numParts - 1
                            ReDim hArray(4 - 1)
                            strReadShp.Read(hArray, 0, 4)
                            contLenNumber += 2

                            arrayPart(P) = GetInteger(hArray, 0, False)
                        Next

                        'Skip points
                        For P As Integer = 0 To numPoints - 1
                            ReDim hArray(16 - 1)
                            strReadShp.Read(hArray, 0, 16)
                            contLenNumber += 8
                        Next
                        'End Polygon


                        'Read point from multipoint to end of record
                        If contLenNumber < contentLength Then
                            Dim lenReadPt As Integer = (contentLength - contLenNumber) * 2
                            ReDim hArray(lenReadPt - 1)
                            strReadShp.Read(hArray, 0, lenReadPt)
                        End If
                    Case ShapeType.MultiPatch
                        Throw New Exception(My.Resources.Messages.NotSuppShpType)
                    Case Else
                        Throw New Exception(My.Resources.Messages.InvalidShpType)

                End Select

            End While

            ' The parsed header is returned. Toponyms were added to the caller's collection as
            ' they were read, so those added before an exception stay there.
            Return head

        Finally
            ' A failed Close, including one on a reader that is still Nothing, is ignored so that
            ' any earlier exception propagates.
            Try
                strReadShp.Close()
                fsShp.Close()
            Catch ex As Exception

            End Try

        End Try

    End Function
#End Region

#Region "SaveMapVectorShps"
    ''' <summary>
    ''' Save ALL the vect theme of the map in a local Shp/Dbf/Prj
    ''' </summary>
    ''' <param name="map">Map to save</param>
    ''' <param name="dirShp">Directory to save shp files</param>
    ''' <param name="lWktType">Op 1: Nothing, 2: Combined, 3: ESRI</param>
    Public Sub SaveMapToShp(ByRef map As XsdMap.map, ByVal dirShp As String, ByVal lWktType As String)

        ' Works on a rebuilt copy of the vector data from VectConvertCoord, whose theme and
        ' feature bounds feed the headers. For each theme, each non-empty kind of geometry gets
        ' its own .shp, .shx, .dbf and .prj named by GetThemeFilename, so one theme can yield up
        ' to four file sets. The stream variables are reused, and each file set is closed before
        ' the next.
        Dim fsShp As FileStream = Nothing, fsShx As FileStream = Nothing
        Dim sReadShp As StreamWriter = Nothing, sReadShx As StreamWriter = Nothing
        Dim vectConverted As New XsdMap.vectType

        ' Get datum
        Dim mapDatum As XsdDatums.datumType = Cartography.FunctionsXml.GetDatumById(gDatums, map.datum.idDatum)

        'Convert coordinates
        vectConverted = VectConvertCoord(map.vect, mapDatum, map.projectionPreset.projection)

        'Create dbf
        Dim dsReadDBF As New DataSet, dtReadDBF As New DataTable
        ' A single DataTable with the text columns ID and NAME serves every file. It is cleared
        ' before each file set, so rows never carry over.
        dsReadDBF.Tables.Add(dtReadDBF)
        Dim dcId As New DataColumn("ID", Type.GetType("System.String"))
        Dim dcName As New DataColumn("NAME", Type.GetType("System.String"))

        dtReadDBF.Columns.Add(dcId)
        dtReadDBF.Columns.Add(dcName)

        Try
        ' A theme with no geometry of any kind writes no files. T is passed to GetThemeFilename
        ' together with the description and the kind.
        For T As Integer = 0 To vectConverted.themeCollection.Count - 1
            'save Points
            If vectConverted.themeCollection(T).pointsCollection.Count > 0 Then
                'open streams writer for shp, shx and dbf files streams
                fsShp = New System.IO.FileStream(dirShp & "\" & FunctionsVect.GetThemeFilename(vectConverted.themeCollection(T).desc, T, OkMapShapeType.Point) & App.cExtShp, FileMode.Create, FileAccess.Write)
                ' FileMode.Create overwrites any existing file with the same name.
                fsShx = New System.IO.FileStream(dirShp & "\" & FunctionsVect.GetThemeFilename(vectConverted.themeCollection(T).desc, T, OkMapShapeType.Point) & App.cExtShx, FileMode.Create, FileAccess.Write)

                'Write .shp & .shx via StreamWriter
                sReadShp = New System.IO.StreamWriter(New System.IO.StreamWriter(fsShp).BaseStream, Encoding.GetEncoding(28591))
                ' A Latin-1 StreamWriter stores each char as one byte, so the Char arrays built by
                ' PutInteger and PutDouble reach the disk byte for byte.
                sReadShx = New System.IO.StreamWriter(New System.IO.StreamWriter(fsShx).BaseStream, Encoding.GetEncoding(28591))

                dtReadDBF.Clear()

                'Fill header shp file
                Dim lenHead As Integer = 50 + 4 * vectConverted.themeCollection(T).pointsCollection.Count + 10 * vectConverted.themeCollection(T).pointsCollection.Count
                ' The file length is counted in 16-bit words: 50 for the 100-byte header, plus 4
                ' per point for its record header and 10 for its content. Three points give 50 +
                ' 12 + 30 = 92 words, or 184 bytes.
                Dim hArray(100 - 1) As Char
                ' 9994 and 1000 go where the readers take fileCode and version, at offsets 0 and
                ' 28. Offsets 4 to 20 are written as zero.
                hArray = PutInteger(9994, hArray, 0, True)    'Int32 in BigEndian    
                hArray = PutInteger(0, hArray, 4, True)       'Int32 in BigEndian 
                hArray = PutInteger(0, hArray, 8, True)       'Int32 in BigEndian 
                hArray = PutInteger(0, hArray, 12, True)      'Int32 in BigEndian 
                hArray = PutInteger(0, hArray, 16, True)      'Int32 in BigEndian 
                hArray = PutInteger(0, hArray, 20, True)      'Int32 in BigEndian 
                hArray = PutInteger(lenHead, hArray, 24, True) 'Int32 in BigEndian 
                hArray = PutInteger(1000, hArray, 28, False)  'Int32 in LittleEndian
                ' The header's shape-type slot takes a literal code for each kind, while each
                ' record's type comes from FunctionsVect.ShapeType below.
                hArray = PutInteger(1, hArray, 32, False)     'Int32 in LittleEndian
                ' The header box is the whole theme's bounds from VectConvertCoord. It covers
                ' every kind of geometry in the theme, not only its points. The z and m ranges are
                ' written as zero.
                hArray = PutDouble(CType(vectConverted.themeCollection(T).bounds.minx, Double), hArray, 36, False) 'Double in LittleEndian
                hArray = PutDouble(CType(vectConverted.themeCollection(T).bounds.miny, Double), hArray, 44, False)
                hArray = PutDouble(CType(vectConverted.themeCollection(T).bounds.maxx, Double), hArray, 52, False)
                hArray = PutDouble(CType(vectConverted.themeCollection(T).bounds.maxy, Double), hArray, 60, False)
                hArray = PutDouble(0, hArray, 68, False)
                hArray = PutDouble(0, hArray, 76, False)
                hArray = PutDouble(0, hArray, 84, False)
                hArray = PutDouble(0, hArray, 92, False)
                sReadShp.Write(hArray)

                'Fill header shx file
                lenHead = 50 + 4 * vectConverted.themeCollection(T).pointsCollection.Count
                ' The index file gets the same header with its own length: 50 words plus 4 per
                ' record, since each index entry takes 8 bytes. Three points give 62 words.
                hArray = New Char(100 - 1) {}
                hArray = PutInteger(9994, hArray, 0, True)    'Int32 in BigEndian    
                hArray = PutInteger(0, hArray, 4, True)       'Int32 in BigEndian 
                hArray = PutInteger(0, hArray, 8, True)       'Int32 in BigEndian 
                hArray = PutInteger(0, hArray, 12, True)      'Int32 in BigEndian 
                hArray = PutInteger(0, hArray, 16, True)      'Int32 in BigEndian 
                hArray = PutInteger(0, hArray, 20, True)      'Int32 in BigEndian 
                hArray = PutInteger(lenHead, hArray, 24, True) 'Int32 in BigEndian 
                hArray = PutInteger(1000, hArray, 28, False)  'Int32 in LittleEndian
                hArray = PutInteger(1, hArray, 32, False)     'Int32 in LittleEndian
                hArray = PutDouble(CType(vectConverted.themeCollection(T).bounds.minx, Double), hArray, 36, False) 'Double in LittleEndian
                hArray = PutDouble(CType(vectConverted.themeCollection(T).bounds.miny, Double), hArray, 44, False)
                hArray = PutDouble(CType(vectConverted.themeCollection(T).bounds.maxx, Double), hArray, 52, False)
                hArray = PutDouble(CType(vectConverted.themeCollection(T).bounds.maxy, Double), hArray, 60, False)
                hArray = PutDouble(0, hArray, 68, False)
                hArray = PutDouble(0, hArray, 76, False)
                hArray = PutDouble(0, hArray, 84, False)
                hArray = PutDouble(0, hArray, 92, False)
                sReadShx.Write(hArray)

                'Add points to shp
                Dim shpContentsPos As Integer = 50
                ' shpContentsPos starts at 50 and is the word offset of the next record header in
                ' the .shp. Each index entry stores it with the content length. It then advances
                ' by the content plus the 4-word record header, giving 50, 64, 78 for points.
                For R As Integer = 0 To vectConverted.themeCollection(T).pointsCollection.Count - 1
                    Dim newRow As DataRow = dtReadDBF.NewRow
                    ' ID is the 1-based number written into the matching .shp record header, so
                    ' .dbf rows and records line up by order.
                    newRow(dcId) = (R + 1).ToString.Trim
                    ' A missing or empty label is stored as the text null.
                    If (Not IsNothing(vectConverted.themeCollection(T).pointsCollection(R).label)) AndAlso vectConverted.themeCollection(T).pointsCollection(R).label <> "" Then
                        newRow(dcName) = IIf(vectConverted.themeCollection(T).pointsCollection(R).label <> "", vectConverted.themeCollection(T).pointsCollection(R).label, "null")
                    Else
                        newRow(dcName) = "null"
                    End If

                    dtReadDBF.Rows.Add(newRow)

                    'CONTENT
                    Dim lenRec As Integer = 10
                    'Main rec header
                    hArray = New Char(8 - 1) {}
                    hArray = PutInteger(shpContentsPos, hArray, 0, True)    'Int32 in BigEndian    
                    hArray = PutInteger(lenRec, hArray, 4, True)           'Int32 in BigEndian 
                    sReadShx.Write(hArray)

                    shpContentsPos += (lenRec + 4)

                    hArray = New Char(8 - 1) {}
                    ' The .shp record header carries the 1-based record number and the same
                    ' content length as the index entry.
                    hArray = PutInteger(R + 1, hArray, 0, True)    'Int32 in BigEndian    
                    hArray = PutInteger(lenRec, hArray, 4, True)   'Int32 in BigEndian 
                    sReadShp.Write(hArray)

                    'RECORD
                    hArray = New Char(lenRec * 2 - 1) {}
                    ' A point record is 20 bytes: the type at 0, x at 4 and y at 12. This matches
                    ' the 16-char tail the reader takes after the type.
                    hArray = PutInteger(FunctionsVect.ShapeType.Point, hArray, 0, False) 'Int32 in LittleEndian
                    hArray = PutDouble(CType(vectConverted.themeCollection(T).pointsCollection(R).x, Double), hArray, 4, False) 'Double in LittleEndian
                    hArray = PutDouble(CType(vectConverted.themeCollection(T).pointsCollection(R).y, Double), hArray, 12, False) 'Double in LittleEndian
                    sReadShp.Write(hArray)
                Next
                ' Closing the writers flushes them and closes fsShp and fsShx underneath. The
                ' Close calls on the file streams that follow have no further effect.
                sReadShp.Close() : sReadShx.Close()
                fsShp.Close() : fsShx.Close()

                'save dbf
                Dim destinFile As String = App.DirSlash(dirShp) & FunctionsVect.GetThemeFilename(vectConverted.themeCollection(T).desc, T, OkMapShapeType.Point)
                ' The .dbf is written from the table filled above, then the .prj from the map's
                ' datum and projection. Both share the .shp's base name.
                FunctionsDbf.SaveDbfFromDatatable(destinFile & App.cExtDbf, dtReadDBF)

                'save prj
                Try
                    ' A failure writing the .prj resets the cursor and is rethrown with the file
                    ' path, which stops the remaining themes. Files already written stay on disk.
                    FunctionsMapSave.SaveWKT(FunctionsWkt.CoordSystemType.Projected, map.datum, map.projectionPreset, destinFile & cExtPrj, lWktType)
                Catch ex As Exception
                    Windows.Forms.Cursor.Current = Cursors.Default
                    Throw New Exception(My.Resources.Messages.FileErrSavingWkt.Replace("{0}", destinFile & App.cExtPrj) & ": " & ex.Message)
                End Try
            End If

            'save multipoints
            If vectConverted.themeCollection(T).multiPointsCollection.Count > 0 Then
                'open streams writer for shp, shx and dbf files streams
                fsShp = New System.IO.FileStream(dirShp & "\" & FunctionsVect.GetThemeFilename(vectConverted.themeCollection(T).desc, T, OkMapShapeType.Multipoint) & App.cExtShp, FileMode.Create, FileAccess.Write)
                fsShx = New System.IO.FileStream(dirShp & "\" & FunctionsVect.GetThemeFilename(vectConverted.themeCollection(T).desc, T, OkMapShapeType.Multipoint) & App.cExtShx, FileMode.Create, FileAccess.Write)

                'Write .shp & .shx via StreamWriter
                sReadShp = New System.IO.StreamWriter(New System.IO.StreamWriter(fsShp).BaseStream, Encoding.GetEncoding(28591))
                sReadShx = New System.IO.StreamWriter(New System.IO.StreamWriter(fsShx).BaseStream, Encoding.GetEncoding(28591))

                dtReadDBF.Clear()

                ' multiPointsLen sums the points of all multipoints in the theme, for the length
                ' field.
                Dim multiPointsLen As Integer = 0

                For MP As Integer = 0 To vectConverted.themeCollection(T).multiPointsCollection.Count - 1
                    multiPointsLen += vectConverted.themeCollection(T).multiPointsCollection(MP).pointsCollection.Count
                Next

                'Fill header shp file
                Dim lenHead As Integer = 50 + 4 * vectConverted.themeCollection(T).multiPointsCollection.Count + 20 * vectConverted.themeCollection(T).multiPointsCollection.Count + 8 * multiPointsLen
                ' Per multipoint: 4 words of record header and 20 words of type, box and count,
                ' plus 8 words per point. Two multipoints with 2 and 3 points give 50 + 8 + 40 +
                ' 40 = 138 words.
                Dim hArray(100 - 1) As Char
                hArray = PutInteger(9994, hArray, 0, True)    'Int32 in BigEndian    
                hArray = PutInteger(0, hArray, 4, True)       'Int32 in BigEndian 
                hArray = PutInteger(0, hArray, 8, True)       'Int32 in BigEndian 
                hArray = PutInteger(0, hArray, 12, True)      'Int32 in BigEndian 
                hArray = PutInteger(0, hArray, 16, True)      'Int32 in BigEndian 
                hArray = PutInteger(0, hArray, 20, True)      'Int32 in BigEndian 
                hArray = PutInteger(lenHead, hArray, 24, True) 'Int32 in BigEndian 
                hArray = PutInteger(1000, hArray, 28, False)  'Int32 in LittleEndian
                hArray = PutInteger(8, hArray, 32, False)     'Int32 in LittleEndian
                hArray = PutDouble(CType(vectConverted.themeCollection(T).bounds.minx, Double), hArray, 36, False) 'Double in LittleEndian
                hArray = PutDouble(CType(vectConverted.themeCollection(T).bounds.miny, Double), hArray, 44, False)
                hArray = PutDouble(CType(vectConverted.themeCollection(T).bounds.maxx, Double), hArray, 52, False)
                hArray = PutDouble(CType(vectConverted.themeCollection(T).bounds.maxy, Double), hArray, 60, False)
                hArray = PutDouble(0, hArray, 68, False)
                hArray = PutDouble(0, hArray, 76, False)
                hArray = PutDouble(0, hArray, 84, False)
                hArray = PutDouble(0, hArray, 92, False)
                sReadShp.Write(hArray)

                'Fill header shx file
                lenHead = 50 + 4 * vectConverted.themeCollection(T).multiPointsCollection.Count
                hArray = New Char(100 - 1) {}
                hArray = PutInteger(9994, hArray, 0, True)    'Int32 in BigEndian    
                hArray = PutInteger(0, hArray, 4, True)       'Int32 in BigEndian 
                hArray = PutInteger(0, hArray, 8, True)       'Int32 in BigEndian 
                hArray = PutInteger(0, hArray, 12, True)      'Int32 in BigEndian 
                hArray = PutInteger(0, hArray, 16, True)      'Int32 in BigEndian 
                hArray = PutInteger(0, hArray, 20, True)      'Int32 in BigEndian 
                hArray = PutInteger(lenHead, hArray, 24, True) 'Int32 in BigEndian 
                hArray = PutInteger(1000, hArray, 28, False)  'Int32 in LittleEndian
                hArray = PutInteger(8, hArray, 32, False)     'Int32 in LittleEndian
                hArray = PutDouble(CType(vectConverted.themeCollection(T).bounds.minx, Double), hArray, 36, False) 'Double in LittleEndian
                hArray = PutDouble(CType(vectConverted.themeCollection(T).bounds.miny, Double), hArray, 44, False)
                hArray = PutDouble(CType(vectConverted.themeCollection(T).bounds.maxx, Double), hArray, 52, False)
                hArray = PutDouble(CType(vectConverted.themeCollection(T).bounds.maxy, Double), hArray, 60, False)
                hArray = PutDouble(0, hArray, 68, False)
                hArray = PutDouble(0, hArray, 76, False)
                hArray = PutDouble(0, hArray, 84, False)
                hArray = PutDouble(0, hArray, 92, False)
                sReadShx.Write(hArray)

                'Add points to shp
                Dim shpContentsPos As Integer = 50
                For MP As Integer = 0 To vectConverted.themeCollection(T).multiPointsCollection.Count - 1
                    Dim newRow As DataRow = dtReadDBF.NewRow
                    newRow(dcId) = (MP + 1).ToString.Trim

                    If (Not IsNothing(vectConverted.themeCollection(T).multiPointsCollection(MP).label)) AndAlso vectConverted.themeCollection(T).multiPointsCollection(MP).label <> "" Then
                        newRow(dcName) = IIf(vectConverted.themeCollection(T).multiPointsCollection(MP).label <> "", vectConverted.themeCollection(T).multiPointsCollection(MP).label, "null")
                    Else
                        newRow(dcName) = "null"
                    End If

                    dtReadDBF.Rows.Add(newRow)

                    'CONTENT
                    Dim lenRec As Integer = 20 + 8 * vectConverted.themeCollection(T).multiPointsCollection(MP).pointsCollection.Count
                    'Main rec header
                    hArray = New Char(8 - 1) {}
                    hArray = PutInteger(shpContentsPos, hArray, 0, True)    'Int32 in BigEndian    
                    hArray = PutInteger(lenRec, hArray, 4, True)           'Int32 in BigEndian 
                    sReadShx.Write(hArray)

                    shpContentsPos += (lenRec + 4)

                    hArray = New Char(8 - 1) {}
                    hArray = PutInteger(MP + 1, hArray, 0, True)    'Int32 in BigEndian    
                    hArray = PutInteger(lenRec, hArray, 4, True)   'Int32 in BigEndian 
                    sReadShp.Write(hArray)

                    'RECORD
                    Dim numPts As Integer = vectConverted.themeCollection(T).multiPointsCollection(MP).pointsCollection.Count

                    ' Record layout: the type at 0, the box from 4 to 35, the count at 36, then x
                    ' and y for each point from 40 in 16-byte steps. With 2 points lenRec is 36
                    ' words, or 72 chars, and the last y ends at byte 72.
                    hArray = New Char(lenRec * 2 - 1) {}
                    hArray = PutInteger(FunctionsVect.ShapeType.MultiPoint, hArray, 0, False) 'Int32 in LittleEndian
                    ' The record box is the multipoint's own bounds, computed in VectConvertCoord.
                    hArray = PutDouble(CType(vectConverted.themeCollection(T).multiPointsCollection(MP).bounds.minx, Double), hArray, 4, False) 'Double in LittleEndian
                    hArray = PutDouble(CType(vectConverted.themeCollection(T).multiPointsCollection(MP).bounds.miny, Double), hArray, 12, False) 'Double in LittleEndian
                    hArray = PutDouble(CType(vectConverted.themeCollection(T).multiPointsCollection(MP).bounds.maxx, Double), hArray, 20, False) 'Double in LittleEndian
                    hArray = PutDouble(CType(vectConverted.themeCollection(T).multiPointsCollection(MP).bounds.maxy, Double), hArray, 28, False) 'Double in LittleEndian
                    hArray = PutInteger(numPts, hArray, 36, False) 'Int32 in LittleEndian

                    For P As Integer = 0 To numPts - 1
                        hArray = PutDouble(CType(vectConverted.themeCollection(T).multiPointsCollection(MP).pointsCollection(P).x, Double), hArray, 40 + P * 16, False) 'Double in LittleEndian
                        hArray = PutDouble(CType(vectConverted.themeCollection(T).multiPointsCollection(MP).pointsCollection(P).y, Double), hArray, 48 + P * 16, False) 'Double in LittleEndian
                    Next

                    sReadShp.Write(hArray)
                Next
                sReadShp.Close() : sReadShx.Close()
                fsShp.Close() : fsShx.Close()

                'save dbf
                Dim destinFile As String = App.DirSlash(dirShp) & FunctionsVect.GetThemeFilename(vectConverted.themeCollection(T).desc, T, OkMapShapeType.Multipoint)
                FunctionsDbf.SaveDbfFromDatatable(destinFile & App.cExtDbf, dtReadDBF)

                'save prj
                Try
                    FunctionsMapSave.SaveWKT(FunctionsWkt.CoordSystemType.Projected, map.datum, map.projectionPreset, destinFile & cExtPrj, lWktType)
                Catch ex As Exception
                    Windows.Forms.Cursor.Current = Cursors.Default
                    Throw New Exception(My.Resources.Messages.FileErrSavingWkt.Replace("{0}", destinFile & cExtPrj) & ": " & ex.Message)
                End Try
            End If

            'save polyline
            If vectConverted.themeCollection(T).polyLinesCollection.Count > 0 Then
                'open streams writer for shp, shx and dbf files streams
                fsShp = New System.IO.FileStream(dirShp & "\" & FunctionsVect.GetThemeFilename(vectConverted.themeCollection(T).desc, T, OkMapShapeType.Polyline) & App.cExtShp, FileMode.Create, FileAccess.Write)
                fsShx = New System.IO.FileStream(dirShp & "\" & FunctionsVect.GetThemeFilename(vectConverted.themeCollection(T).desc, T, OkMapShapeType.Polyline) & App.cExtShx, FileMode.Create, FileAccess.Write)

                'Write .shp & .shx via StreamWriter
                sReadShp = New System.IO.StreamWriter(New System.IO.StreamWriter(fsShp).BaseStream, Encoding.GetEncoding(28591))
                sReadShx = New System.IO.StreamWriter(New System.IO.StreamWriter(fsShx).BaseStream, Encoding.GetEncoding(28591))

                'clear dbf
                dtReadDBF.Clear()

                ' totalPolyLines sums parts, not polylines, because each part adds one 4-byte
                ' index. totalNumPoints sums the points over all parts.
                Dim totalPolyLines As Integer = 0
                Dim totalNumPoints As Integer = 0

                For P As Integer = 0 To vectConverted.themeCollection(T).polyLinesCollection.Count - 1
                    totalPolyLines += vectConverted.themeCollection(T).polyLinesCollection(P).partsCollection.Count
                    For PA As Integer = 0 To vectConverted.themeCollection(T).polyLinesCollection(P).partsCollection.Count - 1
                        totalNumPoints += vectConverted.themeCollection(T).polyLinesCollection(P).partsCollection(PA).pointsCollection.Count
                    Next
                Next

                'Fill header shp file
                Dim lenHead As Integer = 50 + 4 * vectConverted.themeCollection(T).polyLinesCollection.Count + 22 * vectConverted.themeCollection(T).polyLinesCollection.Count + 2 * totalPolyLines + 8 * totalNumPoints
                ' Per polyline: 4 words of record header, 22 words of fixed content, 2 words per
                ' part index and 8 per point. One polyline with parts of 3 and 2 points gives 50 +
                ' 4 + 22 + 4 + 40 = 120 words.
                Dim hArray(100 - 1) As Char
                hArray = PutInteger(9994, hArray, 0, True)    'Int32 in BigEndian    
                hArray = PutInteger(0, hArray, 4, True)       'Int32 in BigEndian 
                hArray = PutInteger(0, hArray, 8, True)       'Int32 in BigEndian 
                hArray = PutInteger(0, hArray, 12, True)      'Int32 in BigEndian 
                hArray = PutInteger(0, hArray, 16, True)      'Int32 in BigEndian 
                hArray = PutInteger(0, hArray, 20, True)      'Int32 in BigEndian 
                hArray = PutInteger(lenHead, hArray, 24, True) 'Int32 in BigEndian 
                hArray = PutInteger(1000, hArray, 28, False)  'Int32 in LittleEndian
                hArray = PutInteger(3, hArray, 32, False)     'Int32 in LittleEndian
                hArray = PutDouble(CType(vectConverted.themeCollection(T).bounds.minx, Double), hArray, 36, False) 'Double in LittleEndian
                hArray = PutDouble(CType(vectConverted.themeCollection(T).bounds.miny, Double), hArray, 44, False)
                hArray = PutDouble(CType(vectConverted.themeCollection(T).bounds.maxx, Double), hArray, 52, False)
                hArray = PutDouble(CType(vectConverted.themeCollection(T).bounds.maxy, Double), hArray, 60, False)
                hArray = PutDouble(0, hArray, 68, False)
                hArray = PutDouble(0, hArray, 76, False)
                hArray = PutDouble(0, hArray, 84, False)
                hArray = PutDouble(0, hArray, 92, False)
                sReadShp.Write(hArray)

                'Fill header shx file
                lenHead = 50 + 4 * vectConverted.themeCollection(T).polyLinesCollection.Count
                hArray = New Char(100 - 1) {}
                hArray = PutInteger(9994, hArray, 0, True)    'Int32 in BigEndian    
                hArray = PutInteger(0, hArray, 4, True)       'Int32 in BigEndian 
                hArray = PutInteger(0, hArray, 8, True)       'Int32 in BigEndian 
                hArray = PutInteger(0, hArray, 12, True)      'Int32 in BigEndian 
                hArray = PutInteger(0, hArray, 16, True)      'Int32 in BigEndian 
                hArray = PutInteger(0, hArray, 20, True)      'Int32 in BigEndian 
                hArray = PutInteger(lenHead, hArray, 24, True) 'Int32 in BigEndian 
                hArray = PutInteger(1000, hArray, 28, False)  'Int32 in LittleEndian
                hArray = PutInteger(3, hArray, 32, False)     'Int32 in LittleEndian
                hArray = PutDouble(CType(vectConverted.themeCollection(T).bounds.minx, Double), hArray, 36, False) 'Double in LittleEndian
                hArray = PutDouble(CType(vectConverted.themeCollection(T).bounds.miny, Double), hArray, 44, False)
                hArray = PutDouble(CType(vectConverted.themeCollection(T).bounds.maxx, Double), hArray, 52, False)
                hArray = PutDouble(CType(vectConverted.themeCollection(T).bounds.maxy, Double), hArray, 60, False)
                hArray = PutDouble(0, hArray, 68, False)
                hArray = PutDouble(0, hArray, 76, False)
                hArray = PutDouble(0, hArray, 84, False)
                hArray = PutDouble(0, hArray, 92, False)
                sReadShx.Write(hArray)

                'Add points to shp
                Dim shpContentsPos As Integer = 50
                For PL As Integer = 0 To vectConverted.themeCollection(T).polyLinesCollection.Count - 1
                    Dim newRow As DataRow = dtReadDBF.NewRow
                    newRow(dcId) = (PL + 1).ToString.Trim

                    If (Not IsNothing(vectConverted.themeCollection(T).polyLinesCollection(PL).label)) AndAlso vectConverted.themeCollection(T).polyLinesCollection(PL).label <> "" Then
                        newRow(dcName) = IIf(vectConverted.themeCollection(T).polyLinesCollection(PL).label <> "", vectConverted.themeCollection(T).polyLinesCollection(PL).label, "null")
                    Else
                        newRow(dcName) = "null"
                    End If
                    dtReadDBF.Rows.Add(newRow)

                    'CONTENT
                    'Get whole number of points on polyline
                    Dim numPts As Integer = 0
                    ' numPts is the polyline's point total across all its parts. It is written as
                    ' the point count and used to size the record.
                    For PA As Integer = 0 To vectConverted.themeCollection(T).polyLinesCollection(PL).partsCollection.Count - 1
                        'add number of point of partial polylines
                        numPts += vectConverted.themeCollection(T).polyLinesCollection(PL).partsCollection(PA).pointsCollection.Count
                    Next
                    'Get whole record length
                    Dim lenRec As Integer = 22 'xmin, ymin, xmax, ymax, NumParts an NumPoints
                    ' Worked size: parts of 3 and 2 points give 22 + 4 + 40 = 66 words, which is a
                    ' 132-char record.
                    lenRec += 2 * vectConverted.themeCollection(T).polyLinesCollection(PL).partsCollection.Count 'add parts index
                    lenRec += 8 * numPts

                    'save record header shp/shx

                    'Main rec header
                    hArray = New Char(8 - 1) {}
                    hArray = PutInteger(shpContentsPos, hArray, 0, True)    'Int32 in BigEndian    
                    hArray = PutInteger(lenRec, hArray, 4, True)           'Int32 in BigEndian 
                    sReadShx.Write(hArray)

                    shpContentsPos += (lenRec + 4)

                    hArray = New Char(8 - 1) {}
                    hArray = PutInteger(PL + 1, hArray, 0, True)    'Int32 in BigEndian    
                    hArray = PutInteger(lenRec, hArray, 4, True)   'Int32 in BigEndian 
                    sReadShp.Write(hArray)

                    'RECORD
                    hArray = New Char(lenRec * 2 - 1) {}
                    ' Layout: the type at 0, the box from 4 to 35, the part count at 36, the point
                    ' count at 40, part start indices from 44, then the points.
                    hArray = PutInteger(FunctionsVect.ShapeType.PolyLine, hArray, 0, False) 'Int32 in LittleEndian

                    hArray = PutDouble(CType(vectConverted.themeCollection(T).polyLinesCollection(PL).bounds.minx, Double), hArray, 4, False) 'Double in LittleEndian
                    hArray = PutDouble(CType(vectConverted.themeCollection(T).polyLinesCollection(PL).bounds.miny, Double), hArray, 12, False)
                    hArray = PutDouble(CType(vectConverted.themeCollection(T).polyLinesCollection(PL).bounds.maxx, Double), hArray, 20, False)
                    hArray = PutDouble(CType(vectConverted.themeCollection(T).polyLinesCollection(PL).bounds.maxy, Double), hArray, 28, False)
                    Dim numParts As Integer = vectConverted.themeCollection(T).polyLinesCollection(PL).partsCollection.Count
                    hArray = PutInteger(numParts, hArray, 36, False) 'Int32 in LittleEndian
                    hArray = PutInteger(numPts, hArray, 40, False) 'Int32 in LittleEndian

                    ' indexParts is the running count of points before each part, so parts of 3
                    ' and 2 points get start indices 0 and 3, the form the reader's arrayPart
                    ' expects.
                    Dim indexParts As Integer = 0

                    'Set offset of each part
                    For PA As Integer = 0 To vectConverted.themeCollection(T).polyLinesCollection(PL).partsCollection.Count - 1
                        hArray = PutInteger(indexParts, hArray, 44 + 4 * PA, False) 'Int32 in LittleEndian
                        indexParts += vectConverted.themeCollection(T).polyLinesCollection(PL).partsCollection(PA).pointsCollection.Count
                    Next

                    ' Points start right after the index array, e.g. at byte 52 for two parts.
                    ' They are written part after part, 16 bytes each, with no separators.
                    Dim contRow As Integer = 44 + 4 * vectConverted.themeCollection(T).polyLinesCollection(PL).partsCollection.Count

                    For PA As Integer = 0 To vectConverted.themeCollection(T).polyLinesCollection(PL).partsCollection.Count - 1
                        For P As Integer = 0 To vectConverted.themeCollection(T).polyLinesCollection(PL).partsCollection(PA).pointsCollection.Count - 1
                            hArray = PutDouble(CType(vectConverted.themeCollection(T).polyLinesCollection(PL).partsCollection(PA).pointsCollection(P).x, Double), hArray, contRow, False) 'Double in LittleEndian
                            hArray = PutDouble(CType(vectConverted.themeCollection(T).polyLinesCollection(PL).partsCollection(PA).pointsCollection(P).y, Double), hArray, contRow + 8, False) 'Double in LittleEndian
                            contRow += 16
                        Next
                    Next

                    sReadShp.Write(hArray)
                Next
                sReadShp.Close() : sReadShx.Close()
                fsShp.Close() : fsShx.Close()

                'save dbf
                Dim destinFile As String = App.DirSlash(dirShp) & FunctionsVect.GetThemeFilename(vectConverted.themeCollection(T).desc, T, OkMapShapeType.Polyline)
                FunctionsDbf.SaveDbfFromDatatable(destinFile & App.cExtDbf, dtReadDBF)

                'save prj
                Try
                    FunctionsMapSave.SaveWKT(FunctionsWkt.CoordSystemType.Projected, map.datum, map.projectionPreset, destinFile & cExtPrj, lWktType)
                Catch ex As Exception
                    Windows.Forms.Cursor.Current = Cursors.Default
                    Throw New Exception(My.Resources.Messages.FileErrSavingWkt.Replace("{0}", destinFile & cExtPrj) & ": " & ex.Message)
                End Try
            End If

            'save polygon
            If vectConverted.themeCollection(T).polygonsCollection.Count > 0 Then
                'open streams writer for shp, shx and dbf files streams
                fsShp = New System.IO.FileStream(dirShp & "\" & FunctionsVect.GetThemeFilename(vectConverted.themeCollection(T).desc, T, OkMapShapeType.Polygon) & App.cExtShp, FileMode.Create, FileAccess.Write)
                fsShx = New System.IO.FileStream(dirShp & "\" & FunctionsVect.GetThemeFilename(vectConverted.themeCollection(T).desc, T, OkMapShapeType.Polygon) & App.cExtShx, FileMode.Create, FileAccess.Write)

                'Write .shp & .shx via StreamWriter
                sReadShp = New System.IO.StreamWriter(New System.IO.StreamWriter(fsShp).BaseStream, Encoding.GetEncoding(28591))
                sReadShx = New System.IO.StreamWriter(New System.IO.StreamWriter(fsShx).BaseStream, Encoding.GetEncoding(28591))

                'clear dbf
                dtReadDBF.Clear()

                ' As for polylines, totalPolygons counts rings (parts) and totalNumPoints counts
                ' their points.
                Dim totalPolygons As Integer = 0
                Dim totalNumPoints As Integer = 0

                For P As Integer = 0 To vectConverted.themeCollection(T).polygonsCollection.Count - 1
                    totalPolygons += vectConverted.themeCollection(T).polygonsCollection(P).partsCollection.Count
                    For PA As Integer = 0 To vectConverted.themeCollection(T).polygonsCollection(P).partsCollection.Count - 1
                        totalNumPoints += vectConverted.themeCollection(T).polygonsCollection(P).partsCollection(PA).pointsCollection.Count
                    Next
                Next

                'Fill header shp file
                Dim lenHead As Integer = 50 + 4 * vectConverted.themeCollection(T).polygonsCollection.Count + 22 * vectConverted.themeCollection(T).polygonsCollection.Count + 2 * totalPolygons + 8 * totalNumPoints
                ' The same length rule as for polylines: 26 words per polygon, 2 per ring and 8
                ' per point, on top of the 50-word header.
                Dim hArray(100 - 1) As Char
                hArray = PutInteger(9994, hArray, 0, True)    'Int32 in BigEndian    
                hArray = PutInteger(0, hArray, 4, True)       'Int32 in BigEndian 
                hArray = PutInteger(0, hArray, 8, True)       'Int32 in BigEndian 
                hArray = PutInteger(0, hArray, 12, True)      'Int32 in BigEndian 
                hArray = PutInteger(0, hArray, 16, True)      'Int32 in BigEndian 
                hArray = PutInteger(0, hArray, 20, True)      'Int32 in BigEndian 
                hArray = PutInteger(lenHead, hArray, 24, True) 'Int32 in BigEndian 
                hArray = PutInteger(1000, hArray, 28, False)  'Int32 in LittleEndian
                hArray = PutInteger(5, hArray, 32, False)     'Int32 in LittleEndian
                hArray = PutDouble(CType(vectConverted.themeCollection(T).bounds.minx, Double), hArray, 36, False) 'Double in LittleEndian
                hArray = PutDouble(CType(vectConverted.themeCollection(T).bounds.miny, Double), hArray, 44, False)
                hArray = PutDouble(CType(vectConverted.themeCollection(T).bounds.maxx, Double), hArray, 52, False)
                hArray = PutDouble(CType(vectConverted.themeCollection(T).bounds.maxy, Double), hArray, 60, False)
                hArray = PutDouble(0, hArray, 68, False)
                hArray = PutDouble(0, hArray, 76, False)
                hArray = PutDouble(0, hArray, 84, False)
                hArray = PutDouble(0, hArray, 92, False)
                sReadShp.Write(hArray)

                'Fill header shx file
                lenHead = 50 + 4 * vectConverted.themeCollection(T).polygonsCollection.Count
                hArray = New Char(100 - 1) {}
                hArray = PutInteger(9994, hArray, 0, True)    'Int32 in BigEndian    
                hArray = PutInteger(0, hArray, 4, True)       'Int32 in BigEndian 
                hArray = PutInteger(0, hArray, 8, True)       'Int32 in BigEndian 
                hArray = PutInteger(0, hArray, 12, True)      'Int32 in BigEndian 
                hArray = PutInteger(0, hArray, 16, True)      'Int32 in BigEndian 
                hArray = PutInteger(0, hArray, 20, True)      'Int32 in BigEndian 
                hArray = PutInteger(lenHead, hArray, 24, True) 'Int32 in BigEndian 
                hArray = PutInteger(1000, hArray, 28, False)  'Int32 in LittleEndian
                hArray = PutInteger(5, hArray, 32, False)     'Int32 in LittleEndian
                hArray = PutDouble(CType(vectConverted.themeCollection(T).bounds.minx, Double), hArray, 36, False) 'Double in LittleEndian
                hArray = PutDouble(CType(vectConverted.themeCollection(T).bounds.miny, Double), hArray, 44, False)
                hArray = PutDouble(CType(vectConverted.themeCollection(T).bounds.maxx, Double), hArray, 52, False)
                hArray = PutDouble(CType(vectConverted.themeCollection(T).bounds.maxy, Double), hArray, 60, False)
                hArray = PutDouble(0, hArray, 68, False)
                hArray = PutDouble(0, hArray, 76, False)
                hArray = PutDouble(0, hArray, 84, False)
                hArray = PutDouble(0, hArray, 92, False)
                sReadShx.Write(hArray)

                'Add Polygons to shp
                Dim shpContentsPos As Integer = 50
                For PL As Integer = 0 To vectConverted.themeCollection(T).polygonsCollection.Count - 1
                    Dim newRow As DataRow = dtReadDBF.NewRow
                    newRow(dcId) = (PL + 1).ToString.Trim

                    If (Not IsNothing(vectConverted.themeCollection(T).polygonsCollection(PL).label)) AndAlso vectConverted.themeCollection(T).polygonsCollection(PL).label <> "" Then
                        newRow(dcName) = IIf(vectConverted.themeCollection(T).polygonsCollection(PL).label <> "", vectConverted.themeCollection(T).polygonsCollection(PL).label, "null")
                    Else
                        newRow(dcName) = "null"
                    End If
                    dtReadDBF.Rows.Add(newRow)

                    'CONTENT
                    'Get whole number of points on polygon
                    Dim numPts As Integer = 0
                    For PA As Integer = 0 To vectConverted.themeCollection(T).polygonsCollection(PL).partsCollection.Count - 1
                        numPts += vectConverted.themeCollection(T).polygonsCollection(PL).partsCollection(PA).pointsCollection.Count
                    Next
                    'Get whole record length
                    Dim lenRec As Integer = 22 'xmin, ymin, xmax, ymax, NumParts an NumPoints
                    lenRec += 2 * vectConverted.themeCollection(T).polygonsCollection(PL).partsCollection.Count 'add parts index
                    lenRec += 8 * numPts

                    'save record header shp/shx

                    'Main rec header
                    hArray = New Char(8 - 1) {}
                    hArray = PutInteger(shpContentsPos, hArray, 0, True)    'Int32 in BigEndian    
                    hArray = PutInteger(lenRec, hArray, 4, True)           'Int32 in BigEndian 
                    sReadShx.Write(hArray)

                    shpContentsPos += (lenRec + 4)

                    hArray = New Char(8 - 1) {}
                    hArray = PutInteger(PL + 1, hArray, 0, True)    'Int32 in BigEndian    
                    hArray = PutInteger(lenRec, hArray, 4, True)   'Int32 in BigEndian 
                    sReadShp.Write(hArray)


                    'RECORD
                    hArray = New Char(lenRec * 2 - 1) {}
                    ' Polygons use the polyline layout. Rings are written in their stored order,
                    ' with no check of closure or winding.
                    hArray = PutInteger(FunctionsVect.ShapeType.Polygon, hArray, 0, False) 'Int32 in LittleEndian

                    hArray = PutDouble(CType(vectConverted.themeCollection(T).polygonsCollection(PL).bounds.minx, Double), hArray, 4, False) 'Double in LittleEndian
                    hArray = PutDouble(CType(vectConverted.themeCollection(T).polygonsCollection(PL).bounds.miny, Double), hArray, 12, False)
                    hArray = PutDouble(CType(vectConverted.themeCollection(T).polygonsCollection(PL).bounds.maxx, Double), hArray, 20, False)
                    hArray = PutDouble(CType(vectConverted.themeCollection(T).polygonsCollection(PL).bounds.maxy, Double), hArray, 28, False)
                    Dim numParts As Integer = vectConverted.themeCollection(T).polygonsCollection(PL).partsCollection.Count
                    hArray = PutInteger(numParts, hArray, 36, False) 'Int32 in LittleEndian
                    hArray = PutInteger(numPts, hArray, 40, False) 'Int32 in LittleEndian

                    ' Ring start indices accumulate the same way as polyline parts, e.g. rings of
                    ' 5 and 4 points start at 0 and 5.
                    Dim indexParts As Integer = 0


                    'Set offset of each part
                    For PA As Integer = 0 To vectConverted.themeCollection(T).polygonsCollection(PL).partsCollection.Count - 1
                        hArray = PutInteger(indexParts, hArray, 44 + 4 * PA, False) 'Int32 in LittleEndian
                        indexParts += vectConverted.themeCollection(T).polygonsCollection(PL).partsCollection(PA).pointsCollection.Count
                    Next

                    Dim contRow As Integer = 44 + 4 * vectConverted.themeCollection(T).polygonsCollection(PL).partsCollection.Count

                    For PA As Integer = 0 To vectConverted.themeCollection(T).polygonsCollection(PL).partsCollection.Count - 1
                        For P As Integer = 0 To vectConverted.themeCollection(T).polygonsCollection(PL).partsCollection(PA).pointsCollection.Count - 1
                            hArray = PutDouble(CType(vectConverted.themeCollection(T).polygonsCollection(PL).partsCollection(PA).pointsCollection(P).x, Double), hArray, contRow, False) 'Double in LittleEndian
                            hArray = PutDouble(CType(vectConverted.themeCollection(T).polygonsCollection(PL).partsCollection(PA).pointsCollection(P).y, Double), hArray, contRow + 8, False) 'Double in LittleEndian
                            contRow += 16
                        Next
                    Next

                    sReadShp.Write(hArray)
                Next
                sReadShp.Close() : sReadShx.Close()
                fsShp.Close() : fsShx.Close()

                'save dbf
                Dim destinFile As String = App.DirSlash(dirShp) & FunctionsVect.GetThemeFilename(vectConverted.themeCollection(T).desc, T, OkMapShapeType.Polygon)
                FunctionsDbf.SaveDbfFromDatatable(destinFile & App.cExtDbf, dtReadDBF)

                'save prj
                Try
                    FunctionsMapSave.SaveWKT(FunctionsWkt.CoordSystemType.Projected, map.datum, map.projectionPreset, destinFile & cExtPrj, lWktType)
                Catch ex As Exception
                    Windows.Forms.Cursor.Current = Cursors.Default
                    Throw New Exception(My.Resources.Messages.FileErrSavingWkt.Replace("{0}", destinFile & cExtPrj) & ": " & ex.Message)
                End Try
            End If
        Next
        Finally
            ' Streams still open after an error are closed here. A failed close must not hide the
            ' exception that is already on its way out.
            For Each lStream As IDisposable In New IDisposable() {sReadShp, sReadShx, fsShp, fsShx}
                ' After a normal run these streams are already closed, and Dispose on them has no
                ' further effect.
                Try
                    If Not IsNothing(lStream) Then lStream.Dispose()
                Catch ex As Exception
                End Try
            Next
        End Try

    End Sub

    ''' <summary>
    ''' Builds a new vect instead of editing the map. Theme styling fields are copied where present,
    ''' every coordinate is copied through a CartMeters built from it, and bounds are kept at three
    ''' levels: the whole vect, the theme and the feature. Parts and features left with no points
    ''' are dropped. Each pie contributes only its point, as a plain point of the theme.
    ''' </summary>
    Private Function VectConvertCoord(ByVal vect As XsdMap.vectType, datumMap As XsdDatums.datumType, projMap As XsdMap.projectionType) As XsdMap.vectType
        Dim vectCon As New XsdMap.vectType

        For T As Integer = 0 To vect.themeCollection.Count - 1
            Dim theme As New XsdMap.themeType

            theme.desc = vect.themeCollection(T).desc
            ' Only values that are present are copied. shapevis and labelvis follow their
            ' Specified flags.
            If Not IsNothing(vect.themeCollection(T).mtPixDraw) Then theme.mtPixDraw = vect.themeCollection(T).mtPixDraw
            If Not IsNothing(vect.themeCollection(T).mtPixDrawLabel) Then theme.mtPixDrawLabel = vect.themeCollection(T).mtPixDrawLabel
            If Not IsNothing(vect.themeCollection(T).orderKey) Then theme.orderKey = vect.themeCollection(T).orderKey
            If vect.themeCollection(T).pshapevisSpecified Then theme.shapevis = vect.themeCollection(T).shapevis
            If vect.themeCollection(T).plabelvisSpecified Then theme.labelvis = vect.themeCollection(T).labelvis
            If Not IsNothing(vect.themeCollection(T).line) Then theme.line = vect.themeCollection(T).line
            If Not IsNothing(vect.themeCollection(T).fill) Then theme.fill = vect.themeCollection(T).fill
            If Not IsNothing(vect.themeCollection(T).text) Then theme.text = vect.themeCollection(T).text
            If Not IsNothing(vect.themeCollection(T).textRotation) Then theme.textRotation = vect.themeCollection(T).textRotation

            'process points
            For P As Integer = 0 To vect.themeCollection(T).pointsCollection.Count - 1
                Dim lPoint As New XsdMap.pointType
                lPoint.label = vect.themeCollection(T).pointsCollection(P).label

                ' Coordinates go from Decimal to Double and back to Decimal, so each stored value
                ' is whatever a Double round trip of it yields.
                Dim cPoint As FunctionsCoord.CartMeters = New FunctionsCoord.CartMeters(CType(vect.themeCollection(T).pointsCollection(P).x, Double), CType(vect.themeCollection(T).pointsCollection(P).y, Double), 0)
                lPoint.x = New Decimal(cPoint.X)
                lPoint.y = New Decimal(cPoint.Y)

                'Add point
                theme.pointsCollection.Add(lPoint)

                'updates bounds
                If Not vectCon.bounds.pminxSpecified Then vectCon.bounds.minx = lPoint.x
                ' A bound whose Specified flag is False takes the point's value outright, and the
                ' comparisons below then only widen it. For example, points (5, 2) and then (3, 7)
                ' give minx 3, maxx 5, miny 2 and maxy 7.
                If Not vectCon.bounds.pminySpecified Then vectCon.bounds.miny = lPoint.y
                If Not vectCon.bounds.pmaxxSpecified Then vectCon.bounds.maxx = lPoint.x
                If Not vectCon.bounds.pmaxySpecified Then vectCon.bounds.maxy = lPoint.y
                If Not theme.bounds.pminxSpecified Then theme.bounds.minx = lPoint.x
                If Not theme.bounds.pminySpecified Then theme.bounds.miny = lPoint.y
                If Not theme.bounds.pmaxxSpecified Then theme.bounds.maxx = lPoint.x
                If Not theme.bounds.pmaxySpecified Then theme.bounds.maxy = lPoint.y

                If lPoint.x < vectCon.bounds.minx Then vectCon.bounds.minx = lPoint.x
                If lPoint.y < vectCon.bounds.miny Then vectCon.bounds.miny = lPoint.y
                If lPoint.x > vectCon.bounds.maxx Then vectCon.bounds.maxx = lPoint.x
                If lPoint.y > vectCon.bounds.maxy Then vectCon.bounds.maxy = lPoint.y

                If lPoint.x < theme.bounds.minx Then theme.bounds.minx = lPoint.x
                If lPoint.y < theme.bounds.miny Then theme.bounds.miny = lPoint.y
                If lPoint.x > theme.bounds.maxx Then theme.bounds.maxx = lPoint.x
                If lPoint.y > theme.bounds.maxy Then theme.bounds.maxy = lPoint.y

            Next

            'process multipoints
            For MP As Integer = 0 To vect.themeCollection(T).multiPointsCollection.Count - 1
                Dim multPoint As New XsdMap.multiPointType
                multPoint.label = vect.themeCollection(T).multiPointsCollection(MP).label

                ' Multipoint bounds are kept alongside the theme and vect bounds for each point,
                ' and SaveMapToShp writes them into each record's box.
                For P As Integer = 0 To vect.themeCollection(T).multiPointsCollection(MP).pointsCollection.Count - 1
                    Dim newPoint As New XsdMap.pntType
                    Dim cPoint As FunctionsCoord.CartMeters = New FunctionsCoord.CartMeters(CType(vect.themeCollection(T).multiPointsCollection(MP).pointsCollection(P).x, Double), CType(vect.themeCollection(T).multiPointsCollection(MP).pointsCollection(P).y, Double), 0)
                    newPoint.x = New Decimal(cPoint.X)
                    newPoint.y = New Decimal(cPoint.Y)
                    multPoint.pointsCollection.Add(newPoint)

                    'updates bounds
                    If Not vectCon.bounds.pminxSpecified Then vectCon.bounds.minx = newPoint.x
                    If Not vectCon.bounds.pminySpecified Then vectCon.bounds.miny = newPoint.y
                    If Not vectCon.bounds.pmaxxSpecified Then vectCon.bounds.maxx = newPoint.x
                    If Not vectCon.bounds.pmaxySpecified Then vectCon.bounds.maxy = newPoint.y
                    If Not theme.bounds.pminxSpecified Then theme.bounds.minx = newPoint.x
                    If Not theme.bounds.pminySpecified Then theme.bounds.miny = newPoint.y
                    If Not theme.bounds.pmaxxSpecified Then theme.bounds.maxx = newPoint.x
                    If Not theme.bounds.pmaxySpecified Then theme.bounds.maxy = newPoint.y
                    ' The feature's own box is seeded and widened by the same rule as the theme
                    ' and vect boxes.
                    If Not multPoint.bounds.pminxSpecified Then multPoint.bounds.minx = newPoint.x
                    If Not multPoint.bounds.pminySpecified Then multPoint.bounds.miny = newPoint.y
                    If Not multPoint.bounds.pmaxxSpecified Then multPoint.bounds.maxx = newPoint.x
                    If Not multPoint.bounds.pmaxySpecified Then multPoint.bounds.maxy = newPoint.y

                    If newPoint.x < vectCon.bounds.minx Then vectCon.bounds.minx = newPoint.x
                    If newPoint.y < vectCon.bounds.miny Then vectCon.bounds.miny = newPoint.y
                    If newPoint.x > vectCon.bounds.maxx Then vectCon.bounds.maxx = newPoint.x
                    If newPoint.y > vectCon.bounds.maxy Then vectCon.bounds.maxy = newPoint.y

                    If newPoint.x < theme.bounds.minx Then theme.bounds.minx = newPoint.x
                    If newPoint.y < theme.bounds.miny Then theme.bounds.miny = newPoint.y
                    If newPoint.x > theme.bounds.maxx Then theme.bounds.maxx = newPoint.x
                    If newPoint.y > theme.bounds.maxy Then theme.bounds.maxy = newPoint.y

                    If newPoint.x < multPoint.bounds.minx Then multPoint.bounds.minx = newPoint.x
                    If newPoint.y < multPoint.bounds.miny Then multPoint.bounds.miny = newPoint.y
                    If newPoint.x > multPoint.bounds.maxx Then multPoint.bounds.maxx = newPoint.x
                    If newPoint.y > multPoint.bounds.maxy Then multPoint.bounds.maxy = newPoint.y
                Next

                'Add multiPoint
                If multPoint.pointsCollection.Count > 0 Then theme.multiPointsCollection.Add(multPoint)
            Next

            'process polyLines
            For PL As Integer = 0 To vect.themeCollection(T).polyLinesCollection.Count - 1
                Dim polyline As New XsdMap.polyLineType
                polyline.label = vect.themeCollection(T).polyLinesCollection(PL).label

                ' Empty parts are dropped, and a polyline with no parts left is dropped too, so
                ' the part counts written later match what is stored here.
                For PA As Integer = 0 To vect.themeCollection(T).polyLinesCollection(PL).partsCollection.Count - 1
                    Dim newPart As New XsdMap.partType
                    For P As Integer = 0 To vect.themeCollection(T).polyLinesCollection(PL).partsCollection(PA).pointsCollection.Count - 1

                        Dim newPoint As New XsdMap.pntType
                        Dim cPoint As FunctionsCoord.CartMeters = New FunctionsCoord.CartMeters(CType(vect.themeCollection(T).polyLinesCollection(PL).partsCollection(PA).pointsCollection(P).x, Double), CType(vect.themeCollection(T).polyLinesCollection(PL).partsCollection(PA).pointsCollection(P).y, Double), 0)
                        newPoint.x = New Decimal(cPoint.X)
                        newPoint.y = New Decimal(cPoint.Y)
                        newPart.pointsCollection.Add(newPoint)
                        'updates bounds
                        If Not vectCon.bounds.pminxSpecified Then vectCon.bounds.minx = newPoint.x
                        If Not vectCon.bounds.pminySpecified Then vectCon.bounds.miny = newPoint.y
                        If Not vectCon.bounds.pmaxxSpecified Then vectCon.bounds.maxx = newPoint.x
                        If Not vectCon.bounds.pmaxySpecified Then vectCon.bounds.maxy = newPoint.y
                        If Not theme.bounds.pminxSpecified Then theme.bounds.minx = newPoint.x
                        If Not theme.bounds.pminySpecified Then theme.bounds.miny = newPoint.y
                        If Not theme.bounds.pmaxxSpecified Then theme.bounds.maxx = newPoint.x
                        If Not theme.bounds.pmaxySpecified Then theme.bounds.maxy = newPoint.y
                        If Not polyline.bounds.pminxSpecified Then polyline.bounds.minx = newPoint.x
                        If Not polyline.bounds.pminySpecified Then polyline.bounds.miny = newPoint.y
                        If Not polyline.bounds.pmaxxSpecified Then polyline.bounds.maxx = newPoint.x
                        If Not polyline.bounds.pmaxySpecified Then polyline.bounds.maxy = newPoint.y

                        If newPoint.x < vectCon.bounds.minx Then vectCon.bounds.minx = newPoint.x
                        If newPoint.y < vectCon.bounds.miny Then vectCon.bounds.miny = newPoint.y
                        If newPoint.x > vectCon.bounds.maxx Then vectCon.bounds.maxx = newPoint.x
                        If newPoint.y > vectCon.bounds.maxy Then vectCon.bounds.maxy = newPoint.y

                        If newPoint.x < theme.bounds.minx Then theme.bounds.minx = newPoint.x
                        If newPoint.y < theme.bounds.miny Then theme.bounds.miny = newPoint.y
                        If newPoint.x > theme.bounds.maxx Then theme.bounds.maxx = newPoint.x
                        If newPoint.y > theme.bounds.maxy Then theme.bounds.maxy = newPoint.y

                        If newPoint.x < polyline.bounds.minx Then polyline.bounds.minx = newPoint.x
                        If newPoint.y < polyline.bounds.miny Then polyline.bounds.miny = newPoint.y
                        If newPoint.x > polyline.bounds.maxx Then polyline.bounds.maxx = newPoint.x
                        If newPoint.y > polyline.bounds.maxy Then polyline.bounds.maxy = newPoint.y
                    Next

                    'Add part to polyline
                    If newPart.pointsCollection.Count > 0 Then polyline.partsCollection.Add(newPart)
                Next

                'Add polyline to theme
                If polyline.partsCollection.Count > 0 Then theme.polyLinesCollection.Add(polyline)
            Next

            'process polygons
            For PO As Integer = 0 To vect.themeCollection(T).polygonsCollection.Count - 1
                Dim polygon As New XsdMap.polygonType
                polygon.label = vect.themeCollection(T).polygonsCollection(PO).label

                ' Polygons follow the polyline rule: empty rings are dropped, and a polygon with
                ' no ring left is not kept.
                For PA As Integer = 0 To vect.themeCollection(T).polygonsCollection(PO).partsCollection.Count - 1
                    Dim newPart As New XsdMap.partType
                    For P As Integer = 0 To vect.themeCollection(T).polygonsCollection(PO).partsCollection(PA).pointsCollection.Count - 1
                        Dim newPoint As New XsdMap.pntType
                        Dim cPoint As FunctionsCoord.CartMeters = New FunctionsCoord.CartMeters(CType(vect.themeCollection(T).polygonsCollection(PO).partsCollection(PA).pointsCollection(P).x, Double), CType(vect.themeCollection(T).polygonsCollection(PO).partsCollection(PA).pointsCollection(P).y, Double), 0)
                        newPoint.x = New Decimal(cPoint.X)
                        newPoint.y = New Decimal(cPoint.Y)
                        newPart.pointsCollection.Add(newPoint)
                        'updates bounds
                        If Not vectCon.bounds.pminxSpecified Then vectCon.bounds.minx = newPoint.x
                        If Not vectCon.bounds.pminySpecified Then vectCon.bounds.miny = newPoint.y
                        If Not vectCon.bounds.pmaxxSpecified Then vectCon.bounds.maxx = newPoint.x
                        If Not vectCon.bounds.pmaxySpecified Then vectCon.bounds.maxy = newPoint.y
                        If Not theme.bounds.pminxSpecified Then theme.bounds.minx = newPoint.x
                        If Not theme.bounds.pminySpecified Then theme.bounds.miny = newPoint.y
                        If Not theme.bounds.pmaxxSpecified Then theme.bounds.maxx = newPoint.x
                        If Not theme.bounds.pmaxySpecified Then theme.bounds.maxy = newPoint.y
                        If Not polygon.bounds.pminxSpecified Then polygon.bounds.minx = newPoint.x
                        If Not polygon.bounds.pminySpecified Then polygon.bounds.miny = newPoint.y
                        If Not polygon.bounds.pmaxxSpecified Then polygon.bounds.maxx = newPoint.x
                        If Not polygon.bounds.pmaxySpecified Then polygon.bounds.maxy = newPoint.y

                        If newPoint.x < vectCon.bounds.minx Then vectCon.bounds.minx = newPoint.x
                        If newPoint.y < vectCon.bounds.miny Then vectCon.bounds.miny = newPoint.y
                        If newPoint.x > vectCon.bounds.maxx Then vectCon.bounds.maxx = newPoint.x
                        If newPoint.y > vectCon.bounds.maxy Then vectCon.bounds.maxy = newPoint.y

                        If newPoint.x < theme.bounds.minx Then theme.bounds.minx = newPoint.x
                        If newPoint.y < theme.bounds.miny Then theme.bounds.miny = newPoint.y
                        If newPoint.x > theme.bounds.maxx Then theme.bounds.maxx = newPoint.x
                        If newPoint.y > theme.bounds.maxy Then theme.bounds.maxy = newPoint.y

                        If newPoint.x < polygon.bounds.minx Then polygon.bounds.minx = newPoint.x
                        If newPoint.y < polygon.bounds.miny Then polygon.bounds.miny = newPoint.y
                        If newPoint.x > polygon.bounds.maxx Then polygon.bounds.maxx = newPoint.x
                        If newPoint.y > polygon.bounds.maxy Then polygon.bounds.maxy = newPoint.y
                    Next
                    'Add part to polygon
                    If newPart.pointsCollection.Count > 0 Then polygon.partsCollection.Add(newPart)
                Next

                'Add polygon to theme
                If polygon.partsCollection.Count > 0 Then theme.polygonsCollection.Add(polygon)
            Next

            'process pies
            For PI As Integer = 0 To vect.themeCollection(T).piesCollection.Count - 1
                ' A pie is reduced to its point and label. It is saved as a point of the same
                ' theme, after the theme's ordinary points.
                Dim pointpie As New XsdMap.pointType
                pointpie.label = vect.themeCollection(T).piesCollection(PI).label

                Dim cPoint As FunctionsCoord.CartMeters = New FunctionsCoord.CartMeters(CType(vect.themeCollection(T).piesCollection(PI).point.x, Double), CType(vect.themeCollection(T).piesCollection(PI).point.y, Double), 0)
                pointpie.x = New Decimal(cPoint.X)
                pointpie.y = New Decimal(cPoint.Y)

                'Add pie
                theme.pointsCollection.Add(pointpie)

                'updates bounds
                If Not vectCon.bounds.pminxSpecified Then vectCon.bounds.minx = pointpie.x
                If Not vectCon.bounds.pminySpecified Then vectCon.bounds.miny = pointpie.y
                If Not vectCon.bounds.pmaxxSpecified Then vectCon.bounds.maxx = pointpie.x
                If Not vectCon.bounds.pmaxySpecified Then vectCon.bounds.maxy = pointpie.y
                If Not theme.bounds.pminxSpecified Then theme.bounds.minx = pointpie.x
                If Not theme.bounds.pminySpecified Then theme.bounds.miny = pointpie.y
                If Not theme.bounds.pmaxxSpecified Then theme.bounds.maxx = pointpie.x
                If Not theme.bounds.pmaxySpecified Then theme.bounds.maxy = pointpie.y

                If pointpie.x < vectCon.bounds.minx Then vectCon.bounds.minx = pointpie.x
                If pointpie.y < vectCon.bounds.miny Then vectCon.bounds.miny = pointpie.y
                If pointpie.x > vectCon.bounds.maxx Then vectCon.bounds.maxx = pointpie.x
                If pointpie.y > vectCon.bounds.maxy Then vectCon.bounds.maxy = pointpie.y

                If pointpie.x < theme.bounds.minx Then theme.bounds.minx = pointpie.x
                If pointpie.y < theme.bounds.miny Then theme.bounds.miny = pointpie.y
                If pointpie.x > theme.bounds.maxx Then theme.bounds.maxx = pointpie.x
                If pointpie.y > theme.bounds.maxy Then theme.bounds.maxy = pointpie.y
            Next

            ' The theme is added even when it is empty, and SaveMapToShp then writes nothing for
            ' it.
            vectCon.themeCollection.Add(theme)
        Next

        Return vectCon
    End Function
#End Region

#Region "CoordsFunctions"
    ''' <summary>
    ''' Turns a shapefile coordinate into geographic radians on datumOut. Geographic input is x
    ''' longitude and y latitude in degrees; projected input is first inverse-projected with the
    ''' input preset. Either way, ConvDatum moves the result from datumInp. Nothing marks a failure
    ''' or an undefined coordinate system.
    ''' </summary>
    Private Function ConvertCoordinatesToRad(ByVal x As Double, ByVal y As Double, ByVal lCoordSystem As FunctionsWkt.CoordSystemType, ByVal datumOut As XsdDatums.datumType, ByVal datumInp As XsdDatums.datumType, ByVal projectionPresetInp As XsdMap.projectionPresetType) As FunctionsCoord.GeoCoordRad
        Select Case lCoordSystem
            Case FunctionsWkt.CoordSystemType.Geographic
                'From degrees longitude-latitude to Rad lon-lat 
                Return ConvDatum(New FunctionsCoord.GeoCoordRad(DegToRad(x), DegToRad(y), 0), datumInp, datumOut)
            Case FunctionsWkt.CoordSystemType.Projected
                Dim geoPoint As FunctionsCoord.GeoCoordRad = New FunctionsCoord.CartMeters(x, y, 0).ProjectionInverse(datumInp, projectionPresetInp.projection)
                If IsNothing(geoPoint) Then
                    'Verify an projection error
                    Return Nothing
                Else
                    Return ConvDatum(geoPoint, datumInp, datumOut)
                End If
            Case Else
                'CoordSystemType.Undefined
                Return Nothing
        End Select
    End Function

    ''' <summary>
    ''' Turns a shapefile coordinate into map meters on datumOut with projectionPresetOut.
    ''' Geographic input goes from degrees to radians, through a datum shift and a forward
    ''' projection. Projected input in the same datum and projection is kept as it is; any other
    ''' projected input is inverse-projected, shifted and projected again. Any step that yields
    ''' Nothing makes the whole result Nothing.
    ''' </summary>
    Private Function ConvertCoordinatesToMetric(ByVal x As Double, ByVal y As Double, ByVal lCoordSystem As FunctionsWkt.CoordSystemType, ByVal datumOut As XsdDatums.datumType, projectionPresetOut As XsdMap.projectionPresetType, ByVal datumInp As XsdDatums.datumType, ByVal projectionPresetInp As XsdMap.projectionPresetType) As FunctionsCoord.CartMeters
        Select Case lCoordSystem
            Case FunctionsWkt.CoordSystemType.Geographic
                'From latitude -longitude to Metric
                Dim datumGeoRad As FunctionsCoord.GeoCoordRad = ConvDatum(New FunctionsCoord.GeoCoordRad(DegToRad(x), DegToRad(y), 0), datumInp, datumOut)
                If IsNothing(datumGeoRad) Then
                    Return Nothing
                Else
                    Dim lMetric As FunctionsCoord.CartMeters = datumGeoRad.ProjectionForward(datumOut, projectionPresetOut.projection)
                    If IsNothing(lMetric) Then
                        Return Nothing
                    Else
                        Return lMetric
                    End If
                End If
            Case FunctionsWkt.CoordSystemType.Projected 'From Metric-Metric to metric
                Dim lMetric As New FunctionsCoord.CartMeters(x, y, 0)
                ' Both sides of And are evaluated. The shortcut needs both the same datum id and
                ' IsSameProjection to agree.
                If datumOut.idDatum = datumInp.idDatum And IsSameProjection(projectionPresetOut.projection, projectionPresetInp.projection) Then
                    'If datums and projections are the same
                    If IsNothing(lMetric.ProjectionInverse(datumOut, projectionPresetOut.projection)) Then
                        ' The inverse projection here only tests whether the point can be
                        ' inverted. Its result is discarded, and the input x and y are returned
                        ' unchanged.
                        Return Nothing
                    Else
                        Return lMetric
                    End If
                Else
                    ' Cross-system path: an inverse projection with the input datum and
                    ' projection, ConvDatum to the output datum, then a forward projection with
                    ' the output projection.
                    Dim tempGeoRad As FunctionsCoord.GeoCoordRad = lMetric.ProjectionInverse(datumInp, projectionPresetInp.projection)
                    If IsNothing(tempGeoRad) Then
                        Return Nothing
                    Else
                        Dim datumGeoRad As FunctionsCoord.GeoCoordRad = ConvDatum(tempGeoRad, datumInp, datumOut)
                        If IsNothing(datumGeoRad) Then
                            Return Nothing
                        Else
                            lMetric = datumGeoRad.ProjectionForward(datumOut, projectionPresetOut.projection)
                            If IsNothing(lMetric) Then
                                Return Nothing
                            Else
                                Return lMetric
                            End If
                        End If
                    End If
                End If
            ' An undefined system gives Nothing, which the callers treat as a point to drop.
            Case Else
                'CoordSystemType.Undefined
                Return Nothing
        End Select
    End Function
#End Region

End Module
