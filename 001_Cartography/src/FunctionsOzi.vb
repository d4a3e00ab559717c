''' <summary>
''' Holds the fields of a map calibration text file as public members, fills them from a file with
''' ReadFile and writes them back with WriteFile. ReadFile takes the first seven rows by position,
''' then recognises later rows by their leading keyword (Magnetic Variation, Map Projection, Point,
''' Projection Setup, MMPLL, MM1B, IWH). It turns degree and decimal-minute pairs into signed
''' decimal degrees through FunctionsCoord.CoordDMM and DmmToDeg; WriteFile goes the other way with
''' DegToDmm. WriteFile emits rows in the same order and puts each value at the field position
''' ReadFile looks for, adding fixed text for the fields ReadFile ignores. Each nested OziGrefPnt
''' holds one calibration point, either as latitude/longitude or as grid zone with easting and
''' northing.
''' </summary>
Public Class FunctionsOzi
    ' OZI library. 
    ' Get and set ozi information.
    Public OziFileType As String
    Public OziMapTitle As String
    Public OziImageFileName As String
    Public OziMapCode As String
    Public OziDatum As String
    Public OziReserved1 As String
    Public OziReserved2 As String
    ''' <summary>
    ''' Signed decimal degrees, positive for an E row as read; WriteFile treats exactly -1 as unset
    ''' and writes empty degree and minute fields.
    ''' </summary>
    Public OziMagneticVariation As Decimal
    Public OziProjectionName As String
    ''' <summary>
    ''' Projection Setup values; ReadFile resets all eight of them whenever it meets that row, to 0
    ''' except the scale, which becomes 1.
    ''' </summary>
    Public OziProjCenterLon As Decimal
    Public OziProjCenterLat As Decimal
    Public OziProjScaleX As Decimal
    Public OziProjFalseEasting As Decimal
    Public OziProjFalseNorthing As Decimal
    Public OziProjFirstStdLat As Decimal
    Public OziProjSecondStdLat As Decimal
    Public OziProjHeight As Decimal
    ''' <summary>
    ''' Stays Nothing until ReadFile meets a Point row with both pixel fields filled; WriteFile
    ''' reads its Length, so it has to be set before writing.
    ''' </summary>
    Public OziGrefPntCollection As OziGrefPnt()
    ''' <summary>
    ''' Corner coordinates from the MMPLL rows 1 to 4 (NW, NE, SE, SW), stored in the file as
    ''' longitude first, then latitude.
    ''' </summary>
    Public OziNWLon As Decimal
    Public OziNWLat As Decimal
    Public OziNELon As Decimal
    Public OziNELat As Decimal
    Public OziSELon As Decimal
    Public OziSELat As Decimal
    Public OziSWLon As Decimal
    Public OziSWLat As Decimal
    ''' <summary>
    ''' Value of the MM1B row, written back unchanged.
    ''' </summary>
    Public OziSscaleMPixel As Decimal
    ''' <summary>
    ''' Image size in pixels from the IWH row; WriteFile also uses it for the MMPXY corner rows.
    ''' </summary>
    Public OziSizeWidth As Integer
    Public OziSizeHeight As Integer
    '#############################################################################################################
    Structure OziGrefPnt
        ''' <summary>
        ''' 'L' means lat and lon hold the position, 'U' means zone, zoneNS, coordX and coordY do;
        ''' WriteFile tests only for 'L', so any other value writes the grid form.
        ''' </summary>
        Public latlonUtm As Char
        Public x As Integer
        Public y As Integer
        ''' <summary>
        ''' Lowercased text of field 4, which is "in" in the rows WriteFile produces.
        ''' </summary>
        Public included As String
        Public lat As Decimal
        Public lon As Decimal
        Public zone As String
        ''' <summary>
        ''' Only 'S' or 'N' is ever stored by ReadFile; anything but an exact S in the file becomes
        ''' 'N'.
        ''' </summary>
        Public zoneNS As Char
        Public coordX As Decimal
        Public coordY As Decimal
    End Structure
    '#############################################################################################################
    Sub New(Optional ByVal Filename As String = "")
        If Filename <> "" Then
            Me.ReadFile(Filename)
        End If
    End Sub

    ''' <summary>
    ''' Header rows are overwritten only if the file has them, and keyword fields only if a matching
    ''' row appears, so values left from an earlier call can survive; magnetic variation, for
    ''' example, is not reset.
    ''' </summary>
    Public Sub ReadFile(ByVal Filename As String)
        ' Points of an earlier read are dropped, so the collection holds this file's points only.
        Me.OziGrefPntCollection = Nothing
        'Read all rows.
        Using fsSource As New IO.FileStream(Filename, IO.FileMode.Open, IO.FileAccess.Read)
            ' The outer reader decodes the raw file stream with Encoding.Default, which WriteFile
            ' also uses, so text fields go back out in the same encoding.
            Using srFile As New IO.StreamReader(New IO.StreamReader(fsSource).BaseStream, System.Text.Encoding.Default)
                ' nPtr is the zero-based row index, starting at -1 so the first ReadLine gives 0;
                ' number is the index of the last stored point and keeps its value across rows.
                Dim row As String, nPtr As Integer = -1, number As Integer
                Do While srFile.Peek() >= 0
                    row = srFile.ReadLine
                    nPtr += 1
                    ' Rows 0 to 6 are a fixed header taken whole by position; every later row is
                    ' tested against each keyword in turn, and a row that matches none is ignored.
                    Select Case nPtr
                        Case 0
                            Me.OziFileType = row.Trim
                        Case 1
                            Me.OziMapTitle = row.Trim
                        Case 2
                            Me.OziImageFileName = row.Trim
                        Case 3
                            Me.OziMapCode = row.Trim
                        Case 4
                            ' Only the first field of the datum row is kept; WriteFile regenerates
                            ' the rest of that row as fixed text.
                            Me.OziDatum = GetWords(row)(0).Trim
                        Case 5
                            Me.OziReserved1 = row.Trim
                        Case 6
                            Me.OziReserved2 = row.Trim
                        ' Each test below indexes rowWords directly, so a row of the matching
                        ' keyword needs at least as many fields as the highest index it reads, or
                        ' an exception leaves ReadFile.
                        Case Is > 6
                            Dim rowWords As String() = GetWords(row)
                            If rowWords(0).Trim.ToLower.StartsWith("magnetic variation") Then
                                ' Field layout is name, degrees, minutes, hemisphere; "Magnetic
                                ' Variation,2,30.0,W" gives sign -1, degree 2 and minutes 30.0,
                                ' and any letter other than E gives -1.
                                Dim cdmm As FunctionsCoord.CoordDMM, sign As Integer = IIf(rowWords(3).Trim = "E", 1, -1)
                                ' With either number empty, as WriteFile produces for the unset
                                ' value, the stored variation is left as it was.
                                If rowWords(1).Trim <> "" And rowWords(2).Trim <> "" Then
                                    cdmm = New FunctionsCoord.CoordDMM(sign, CInt(rowWords(1).Trim), Double.Parse(rowWords(2).Trim, gAppUSCultureInfo))
                                    Me.OziMagneticVariation = DmmToDeg(cdmm)
                                End If
                            End If
                            ' Field 1 is the projection name; WriteFile writes it back at the same
                            ' position followed by fixed options.
                            If rowWords(0).Trim.ToLower.StartsWith("map projection") Then
                                Me.OziProjectionName = rowWords(1).Trim
                            End If
                            ' Rows with empty x or y pixel fields are skipped; these are the blank
                            ' padding rows WriteFile emits, so points are not duplicated as
                            ' placeholders.
                            If rowWords(0).Trim.ToLower.StartsWith("point") AndAlso (rowWords(2).Trim <> "" And rowWords(3).Trim <> "") Then
                                ' The array grows by one element per point: the first point
                                ' allocates index 0, each later one ReDim Preserves to number + 1,
                                ' so the order in the file is kept.
                                If IsNothing(Me.OziGrefPntCollection) = True Then
                                    ReDim Me.OziGrefPntCollection(0)
                                    number = 0
                                Else
                                    number = number + 1
                                    ReDim Preserve Me.OziGrefPntCollection(number)
                                End If
                                ' The trimmed text is converted implicitly to Integer, so a
                                ' non-numeric pixel field throws.
                                Me.OziGrefPntCollection(number).x = rowWords(2).Trim
                                Me.OziGrefPntCollection(number).y = rowWords(3).Trim
                                Me.OziGrefPntCollection(number).included = rowWords(4).Trim.ToLower
                                ' The lat/lon form is chosen when latitude degrees (field 6) or
                                ' longitude degrees (field 9) is present; otherwise the grid
                                ' fields 13 to 16 are read. In "Point01,xy,100,200,in,
                                ' deg,45,30.0,N,9,15.0,E,..." the point is 45°30.0'N, 9°15.0'E.
                                If rowWords(6).Trim <> "" Or rowWords(9).Trim <> "" Then
                                    Me.OziGrefPntCollection(number).latlonUtm = "L"
                                    ' Only an exact W makes the longitude negative; E, empty or
                                    ' anything else keeps it positive, and S likewise decides the
                                    ' latitude sign below.
                                    Dim sign As Integer = IIf(rowWords(11).Trim = "W", -1, 1)
                                    Dim cdmm = New FunctionsCoord.CoordDMM(sign, CInt(rowWords(9).Trim), Double.Parse(rowWords(10).Trim, gAppUSCultureInfo))
                                    Me.OziGrefPntCollection(number).lon = DmmToDeg(cdmm)
                                    sign = IIf(rowWords(8).Trim = "S", -1, 1)
                                    cdmm = New FunctionsCoord.CoordDMM(sign, CInt(rowWords(6).Trim), Double.Parse(rowWords(7).Trim, gAppUSCultureInfo))
                                    Me.OziGrefPntCollection(number).lat = DmmToDeg(cdmm)
                                Else
                                    ' Grid points leave lat and lon at zero; WriteFile still
                                    ' converts them but prints only the grid fields for such
                                    ' points.
                                    Me.OziGrefPntCollection(number).latlonUtm = "U"
                                    Me.OziGrefPntCollection(number).zone = rowWords(13).Trim
                                    Me.OziGrefPntCollection(number).zoneNS = IIf(rowWords(16).Trim = "S", "S", "N")
                                    ' Easting and northing are parsed with the same shared culture
                                    ' as the other numbers, so the decimal separator must match
                                    ' it.
                                    Me.OziGrefPntCollection(number).coordX = Decimal.Parse(rowWords(14).Trim, gAppUSCultureInfo)
                                    Me.OziGrefPntCollection(number).coordY = Decimal.Parse(rowWords(15).Trim, gAppUSCultureInfo)
                                End If
                            End If
                            ' Field order is centre latitude, centre longitude, scale, false
                            ' easting, false northing, first and second standard parallel, height;
                            ' the reset first means missing or empty trailing fields fall back to
                            ' defaults, not to values from an earlier read.
                            If rowWords(0).Trim.ToLower.StartsWith("projection setup") Then
                                Me.OziProjCenterLon = 0
                                Me.OziProjCenterLat = 0
                                Me.OziProjScaleX = 1
                                Me.OziProjFalseEasting = 0
                                Me.OziProjFalseNorthing = 0
                                Me.OziProjFirstStdLat = 0
                                Me.OziProjSecondStdLat = 0
                                Me.OziProjHeight = 0
                                ' Each Length guard lets a short Projection Setup row end early
                                ' without an index error.
                                If rowWords.Length > 1 AndAlso rowWords(1).Trim <> "" Then
                                    Me.OziProjCenterLat = Decimal.Parse(rowWords(1).Trim, gAppUSCultureInfo)
                                End If
                                If rowWords.Length > 2 AndAlso rowWords(2).Trim <> "" Then
                                    Me.OziProjCenterLon = Decimal.Parse(rowWords(2).Trim, gAppUSCultureInfo)
                                End If
                                If rowWords.Length > 3 AndAlso rowWords(3).Trim <> "" Then
                                    Me.OziProjScaleX = Decimal.Parse(rowWords(3).Trim, gAppUSCultureInfo)
                                End If
                                If rowWords.Length > 4 AndAlso rowWords(4).Trim <> "" Then
                                    Me.OziProjFalseEasting = Decimal.Parse(rowWords(4).Trim, gAppUSCultureInfo)
                                End If
                                If rowWords.Length > 5 AndAlso rowWords(5).Trim <> "" Then
                                    Me.OziProjFalseNorthing = Decimal.Parse(rowWords(5).Trim, gAppUSCultureInfo)
                                End If
                                If rowWords.Length > 6 AndAlso rowWords(6).Trim <> "" Then
                                    Me.OziProjFirstStdLat = Decimal.Parse(rowWords(6).Trim, gAppUSCultureInfo)
                                End If
                                If rowWords.Length > 7 AndAlso rowWords(7).Trim <> "" Then
                                    Me.OziProjSecondStdLat = Decimal.Parse(rowWords(7).Trim, gAppUSCultureInfo)
                                End If
                                If rowWords.Length > 8 AndAlso rowWords(8).Trim <> "" Then
                                    Me.OziProjHeight = Decimal.Parse(rowWords(8).Trim, gAppUSCultureInfo)
                                End If
                            End If
                            ' Matched on the whole trimmed row, so "MMPLL,1" must have no space
                            ' around the comma; field 2 is longitude and field 3 latitude, and
                            ' corners 1 to 4 go to NW, NE, SE and SW.
                            If row.Trim.ToLower.StartsWith("mmpll,1") Then
                                Me.OziNWLon = Decimal.Parse(rowWords(2).Trim, gAppUSCultureInfo)
                                Me.OziNWLat = Decimal.Parse(rowWords(3).Trim, gAppUSCultureInfo)
                            End If
                            If row.Trim.ToLower.StartsWith("mmpll,2") Then
                                Me.OziNELon = Decimal.Parse(rowWords(2).Trim, gAppUSCultureInfo)
                                Me.OziNELat = Decimal.Parse(rowWords(3).Trim, gAppUSCultureInfo)
                            End If
                            If row.Trim.ToLower.StartsWith("mmpll,3") Then
                                Me.OziSELon = Decimal.Parse(rowWords(2).Trim, gAppUSCultureInfo)
                                Me.OziSELat = Decimal.Parse(rowWords(3).Trim, gAppUSCultureInfo)
                            End If
                            If row.Trim.ToLower.StartsWith("mmpll,4") Then
                                Me.OziSWLon = Decimal.Parse(rowWords(2).Trim, gAppUSCultureInfo)
                                Me.OziSWLat = Decimal.Parse(rowWords(3).Trim, gAppUSCultureInfo)
                            End If
                            ' Field 1 of the MM1B row is taken as a decimal number.
                            If rowWords(0).Trim.ToLower.StartsWith("mm1b") Then
                                Me.OziSscaleMPixel = Decimal.Parse(rowWords(1).Trim, gAppUSCultureInfo)
                            End If
                            ' Fields 2 and 3 of "IWH,Map Image Width/Height,w,h" are converted
                            ' implicitly to Integer width and height.
                            If rowWords(0).Trim.ToLower.StartsWith("iwh") Then
                                Me.OziSizeWidth = rowWords(2).Trim
                                Me.OziSizeHeight = rowWords(3).Trim
                            End If
                    End Select
                Loop
            End Using
        End Using
    End Sub

    ''' <summary>
    ''' Rows are written in the order ReadFile expects: seven header rows, magnetic variation,
    ''' projection, exactly 30 point rows, projection setup, then the moving-map block.
    ''' </summary>
    Public Sub WriteFile(ByVal Filename As String)
        ' Numbers are formatted with the en-US number format so they always use a period as
        ' decimal separator, whatever the machine culture is.
        Dim usNumberFormat As System.Globalization.NumberFormatInfo = New System.Globalization.CultureInfo("en-US", False).NumberFormat
        ' FileMode.Create replaces any existing file of that name.
        Using fsDestin As New IO.FileStream(Filename, IO.FileMode.Create, IO.FileAccess.Write)
            Using swFile As New IO.StreamWriter(New IO.StreamWriter(fsDestin).BaseStream, System.Text.Encoding.Default)
                swFile.WriteLine(Me.OziFileType)
                ' An empty title falls back to the image file name, so the title row is never
                ' blank when an image name is set.
                swFile.WriteLine(If(Me.OziMapTitle = "", Me.OziImageFileName, Me.OziMapTitle))
                swFile.WriteLine(Me.OziImageFileName)
                swFile.WriteLine(Me.OziMapCode)
                ' Only the datum name comes from the object; the trailing fields are fixed text,
                ' and ReadFile keeps only the first field.
                swFile.WriteLine(Me.OziDatum & ",,   0.0000,   0.0000,WGS 84")
                swFile.WriteLine(Me.OziReserved1)
                swFile.WriteLine(Me.OziReserved2)
                ' -1 marks an unset variation: both number fields stay empty, which makes a later
                ' ReadFile leave its value untouched.
                If Me.OziMagneticVariation = -1 Then
                    swFile.WriteLine("Magnetic Variation,,,E")
                Else
                    ' The signed degrees are split by DegToDmm into degree, minutes and sign, and
                    ' the sign is written as W or E, the reverse of ReadFile's parsing.
                    Dim co As FunctionsCoord.CoordDMM = DegToDmm(Me.OziMagneticVariation, 15)
                    swFile.WriteLine("Magnetic Variation," & co.Degree.ToString & "," & co.Minutes.ToString(usNumberFormat) & "," & If(co.Sign < 0, "W", "E"))
                End If
                ' The projection name goes to field 1, where ReadFile reads it; the option fields
                ' after it are fixed.
                swFile.WriteLine("Map Projection," & Me.OziProjectionName & ",PolyCal,No,AutoCalOnly,No,BSBUseWPX,No")
                ' At most 30 points are written (indices 0 to 29); any further points in the
                ' collection are dropped from the file.
                For i As Integer = 0 To Math.Min(29, Me.OziGrefPntCollection.Length - 1)
                    ' Both conversions run for every point, including grid points whose lat and
                    ' lon are zero; only the lat/lon branch uses them.
                    Dim cdmmLongitude As FunctionsCoord.CoordDMM = DegToDmm(Me.OziGrefPntCollection(i).lon, 15)
                    Dim cdmmLatitude As FunctionsCoord.CoordDMM = DegToDmm(Me.OziGrefPntCollection(i).lat, 15)
                    If Me.OziGrefPntCollection(i).latlonUtm = "L" Then
                        ' Fields come out in ReadFile's layout: x and y at 2 and 3, latitude
                        ' degree, minutes, N or S at 6 to 8, longitude degree, minutes, W or E at
                        ' 9 to 11, each passed through RightString with widths 5, 4 and 8, and the
                        ' grid fields left blank.
                        swFile.WriteLine("Point" & Format(i + 1, "00") & ",xy," & RightString(Me.OziGrefPntCollection(i).x.ToString, 5) & "," & RightString(Me.OziGrefPntCollection(i).y.ToString, 5) & ",in, deg," & RightString(cdmmLatitude.Degree.ToString, 4) & "," & RightString((cdmmLatitude.Minutes).ToString(usNumberFormat), 8) & "," & If(cdmmLatitude.Sign < 0, "S", "N") & "," & RightString(cdmmLongitude.Degree.ToString, 4) & "," & RightString((cdmmLongitude.Minutes).ToString(usNumberFormat), 8) & "," & If(cdmmLongitude.Sign < 0, "W", "E") & ", grid,   ,           ,           ,")
                    Else
                        ' Latitude and longitude columns are left blank, so ReadFile's test on
                        ' fields 6 and 9 chooses the grid form again; zone, easting, northing and
                        ' zone letter land at fields 13 to 16.
                        swFile.WriteLine("Point" & Format(i + 1, "00") & ",xy," & RightString(Me.OziGrefPntCollection(i).x.ToString, 5) & "," & RightString(Me.OziGrefPntCollection(i).y.ToString, 5) & ",in, deg,    ,        ,N,    ,        ,W, grid, " & Me.OziGrefPntCollection(i).zone & "," & RightString(Me.OziGrefPntCollection(i).coordX.ToString(usNumberFormat), 11) & "," & RightString(Me.OziGrefPntCollection(i).coordY.ToString(usNumberFormat), 11) & "," & Me.OziGrefPntCollection(i).zoneNS)
                    End If
                Next
                ' Pads the file to exactly 30 point rows; with 4 points, Point05 to Point30 are
                ' written blank.
                If Me.OziGrefPntCollection.Length < 30 Then
                    For i As Integer = Me.OziGrefPntCollection.Length To 29
                        ' Blank x and y make ReadFile skip these rows, so they never come back as
                        ' points.
                        swFile.WriteLine("Point" & Format(i + 1, "00") & ",xy,     ,     ,in, deg,    ,        ,,    ,        ,, grid,   ,           ,           ,")
                    Next
                End If
                ' Each of the eight values is written in ReadFile's field order, and a value of
                ' exactly -1 is written as an empty field, which ReadFile turns back into its
                ' default.
                swFile.WriteLine("Projection Setup," & If(Me.OziProjCenterLat = -1, "", Me.OziProjCenterLat.ToString(usNumberFormat)) & "," & If(Me.OziProjCenterLon = -1, "", Me.OziProjCenterLon.ToString(usNumberFormat)) & "," & If(Me.OziProjScaleX = -1, "", Me.OziProjScaleX.ToString(usNumberFormat)) & "," & If(Me.OziProjFalseEasting = -1, "", Me.OziProjFalseEasting.ToString(usNumberFormat)) & "," & If(Me.OziProjFalseNorthing = -1, "", Me.OziProjFalseNorthing.ToString(usNumberFormat)) & "," & If(Me.OziProjFirstStdLat = -1, "", Me.OziProjFirstStdLat.ToString(usNumberFormat)) & "," & If(Me.OziProjSecondStdLat = -1, "", Me.OziProjSecondStdLat.ToString(usNumberFormat)) & "," & If(Me.OziProjHeight = -1, "", Me.OziProjHeight.ToString(usNumberFormat)))
                swFile.WriteLine("Map Feature = MF ; Map Comment = MC     These follow if they exist")
                swFile.WriteLine("Track File = TF      These follow if they exist")
                swFile.WriteLine("Moving Map Parameters = MM?    These follow if they exist")
                ' Fixed moving-map header declaring four corner points, which the MMPXY and MMPLL
                ' rows below supply.
                swFile.WriteLine("MM0,Yes")
                swFile.WriteLine("MMPNUM,4")
                ' Pixel corners run clockwise from the top-left: (0,0), (width,0), (width,height),
                ' (0,height), matching the NW, NE, SE, SW order of the MMPLL rows.
                swFile.WriteLine("MMPXY,1,0,0")
                swFile.WriteLine("MMPXY,2," & Me.OziSizeWidth.ToString & ",0")
                swFile.WriteLine("MMPXY,3," & Me.OziSizeWidth.ToString & "," & Me.OziSizeHeight.ToString)
                swFile.WriteLine("MMPXY,4,0," & Me.OziSizeHeight.ToString)
                ' Longitude is written before latitude, the order ReadFile expects in fields 2 and
                ' 3.
                swFile.WriteLine("MMPLL,1," & Me.OziNWLon.ToString(usNumberFormat) & "," & Me.OziNWLat.ToString(usNumberFormat))
                swFile.WriteLine("MMPLL,2," & Me.OziNELon.ToString(usNumberFormat) & "," & Me.OziNELat.ToString(usNumberFormat))
                swFile.WriteLine("MMPLL,3," & Me.OziSELon.ToString(usNumberFormat) & "," & Me.OziSELat.ToString(usNumberFormat))
                swFile.WriteLine("MMPLL,4," & Me.OziSWLon.ToString(usNumberFormat) & "," & Me.OziSWLat.ToString(usNumberFormat))
                swFile.WriteLine("MM1B," & Me.OziSscaleMPixel.ToString(usNumberFormat))
                swFile.WriteLine("MOP,Map Open Position,0,0")
                ' Width and height go to fields 2 and 3, where ReadFile reads them back.
                swFile.WriteLine("IWH,Map Image Width/Height," & Me.OziSizeWidth.ToString & "," & Me.OziSizeHeight.ToString)
            End Using
        End Using
    End Sub
End Class
