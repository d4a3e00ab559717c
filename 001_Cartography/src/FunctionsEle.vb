Imports System.Device.Location
Imports System.IO
Imports System.Math
Imports System.Text

Public Class FunctionsEle
    Public Structure FileDemType
        Public Filename As String
        Public DataDem() As Char
        Public DemSecWidth As Integer
        Public DemDeltaSec As Integer
    End Structure

    Private Const cDem3SecWidth As Integer = 1201
    Private Const cDem1SecWidth As Integer = 3601
    Private Const cMaxFileDems As Integer = 100

    Private Shared mFileDems As New List(Of FileDemType)

    ''' <summary>The elevation GetElevation returns where no source has a value.</summary>
    Public Const NoDataElevInt16 As Short = Short.MinValue

    Public Shared Function GetElevation(geoCoordRadWGS84 As FunctionsCoord.GeoCoordRad, pathFileDem As String, demManager As GdalDemManager, demPriority As String, demInterpolation As String) As Short
        ' Short.MinValue means that no source gave a value, and callers must test for it.
        Dim elevation As Short = Short.MinValue

        ' Any value other than SRTM reads the GDAL models first.
        If demPriority = "SRTM" Then
            'DEM priority is SRTM
            elevation = GetElevationSRTM(geoCoordRadWGS84, pathFileDem, demInterpolation)

            If elevation = Short.MinValue Then
                'Get other DEM with Gdal manager
                elevation = demManager.GetFirstValidElevation(geoCoordRadWGS84, demInterpolation)
            End If
        Else
            'DEM priority is Other
            'Get other DEM with Gdal manager
            elevation = demManager.GetFirstValidElevation(geoCoordRadWGS84, demInterpolation)

            If elevation = Short.MinValue Then
                elevation = GetElevationSRTM(geoCoordRadWGS84, pathFileDem, demInterpolation)
            End If
        End If

        Return elevation
    End Function

    Private Shared Function GetElevationSRTM(geoCoordRadWGS84 As FunctionsCoord.GeoCoordRad, pathFileDem As String, demInterpolation As String) As Short
        Dim lonDms As FunctionsCoord.CoordDms = Functions.RadToDms(geoCoordRadWGS84.Longitude, 15)
        Dim latDms As FunctionsCoord.CoordDms = Functions.RadToDms(geoCoordRadWGS84.Latitude, 15)

        ' Tiles are named by their south-west corner, so a negative coordinate moves one
        ' degree further out, e.g. -12.3 degrees gives -13 and tile S13.
        Dim lonDegree As Integer = lonDms.Degree * lonDms.Sign
        If lonDms.Sign = -1 Then
            'From 0 to 180 exclusive
            lonDegree -= 1
        End If

        Dim latDegree As Integer = latDms.Degree * latDms.Sign
        If latDms.Sign = -1 Then
            'From 0 to 180 exclusive
            latDegree -= 1
        End If

        ' The path is joined with no separator, so pathFileDem must end with one.
        Dim fullPathDemFile As String = pathFileDem & GetDemFilename(latDegree, lonDegree)

        Dim fileDem As FileDemType = GetDemFromCache(fullPathDemFile)

        ' A cache miss returns a default structure whose Filename is Nothing.
        If IsNothing(fileDem.Filename) Then
            'Dem file is not in cache
            If File.Exists(fullPathDemFile) = False Then
                Return Short.MinValue
            End If

            Dim demData() As Char = Nothing
            Try
                Dim bytes() As Byte
                Using fs = New FileStream(fullPathDemFile, FileMode.Open, FileAccess.Read)
                    Using br = New BinaryReader(fs)
                        bytes = br.ReadBytes(CInt(fs.Length))
                    End Using
                End Using

                demData = Encoding.GetEncoding(28591).GetChars(bytes)

            Catch ex As Exception
                Return Short.MinValue
            End Try

            If IsNothing(demData) Then
                Return Short.MinValue
            End If

            Dim demSecWidth As Integer = 0
            Dim demDeltaSec As Integer = 0

            ' Only a square tile of 1201 or 3601 samples per side at two bytes each is
            ' accepted; any other size gives no elevation.
            Select Case demData.Length
                Case 2884802
                    '3 seconds dem
                    demSecWidth = cDem3SecWidth
                    demDeltaSec = 3

                Case 25934402
                    '1 second dem
                    demSecWidth = cDem1SecWidth
                    demDeltaSec = 1

                Case Else
                    Return Short.MinValue
            End Select

            ' Holds at most 100 tiles and drops the first one added; a cache hit does not move
            ' a tile.
            If mFileDems.Count >= cMaxFileDems Then
                mFileDems.RemoveAt(0)
            End If

            fileDem = New FileDemType
            With fileDem
                .Filename = fullPathDemFile
                .DataDem = demData
                .DemSecWidth = demSecWidth
                .DemDeltaSec = demDeltaSec
            End With
            mFileDems.Add(fileDem)
        End If

        ' Index of the sample at or below the point, e.g. 20 minutes 7.5 seconds at 3 seconds
        ' per step gives 1207.5 / 3, truncated to 402.
        Dim lonMinuteSec As Integer = CInt(Functions.Truncate((lonDms.Minutes * 60 + lonDms.Seconds) / fileDem.DemDeltaSec))
        Dim latMinuteSec As Integer = CInt(Functions.Truncate((latDms.Minutes * 60 + latDms.Seconds) / fileDem.DemDeltaSec))

        ' Western columns are flipped so that columns grow eastward across the tile. West of zero
        ' the steps from the eastern edge are rounded up, so the column is again at or west of the point.
        If lonDms.Sign <= 0 Then
            'Inverse values because lon must be from -180 degree to 0
            lonMinuteSec = fileDem.DemSecWidth - 1 - CInt(Ceiling((lonDms.Minutes * 60 + lonDms.Seconds) / fileDem.DemDeltaSec))
        End If

        ' Rows count from the northern edge, so northern latitudes are flipped, e.g. 20
        ' minutes north in a 3-second tile gives row 1200 - 400 = 800.
        If latDms.Sign >= 0 Then
            'Inverse values because lat must be from +90 degree to 0
            latMinuteSec = fileDem.DemSecWidth - 1 - latMinuteSec
        Else
            ' South of zero the steps from the northern edge are rounded up, so the row is at or
            ' south of the point.
            latMinuteSec = CInt(Ceiling((latDms.Minutes * 60 + latDms.Seconds) / fileDem.DemDeltaSec))
        End If

        ' Samples are row-major, two bytes each, with row 0 on the tile's northern edge.
        Dim offset As Integer = latMinuteSec * fileDem.DemSecWidth + lonMinuteSec
        Dim ele As Short = Functions.GetShort(fileDem.DataDem, offset * 2, True)

        ' Short.MinValue marks a void sample and is passed back as no elevation.
        If ele = Short.MinValue Then
            'ele is not valid
            Return Short.MinValue
        End If

        ' Level plane returns the sample at or below the point, with no blend.
        If demInterpolation = "Level plane" Then
            'Not use near values
            Return ele
        End If

        Dim lonNear As Integer
        Dim latNear As Integer
        Dim eleLat As Short
        Dim eleLon As Short
        Dim eleLatLon As Short

        'Near point in latitude
        lonNear = lonMinuteSec
        latNear = latMinuteSec - 1
        If latNear >= 0 Then
            offset = latNear * fileDem.DemSecWidth + lonNear
            eleLat = Functions.GetShort(fileDem.DataDem, offset * 2, True)

            If eleLat = Short.MinValue Then
                'eleLat is not valid
                Return ele
            End If
        Else
            'Extrapolate from the opposite point
            lonNear = lonMinuteSec
            latNear = latMinuteSec + 1
            offset = latNear * fileDem.DemSecWidth + lonNear
            Dim eleLatOpposite As Short = Functions.GetShort(fileDem.DataDem, offset * 2, True)

            If eleLatOpposite = Short.MinValue Then
                'eleLatOpposite is not valid
                Return ele
            End If

            ' Mirrors the southern neighbour across this sample when the northern one falls
            ' outside the tile, e.g. ele 100 and opposite 90 give 110.
            eleLat = CShort(ele * 2) - eleLatOpposite
        End If

        'Near point in longitude
        lonNear = lonMinuteSec + 1
        latNear = latMinuteSec
        If lonNear < fileDem.DemSecWidth Then
            offset = latNear * fileDem.DemSecWidth + lonNear
            eleLon = Functions.GetShort(fileDem.DataDem, offset * 2, True)

            If eleLon = Short.MinValue Then
                'eleLon is not valid
                Return ele
            End If
        Else
            'Extrapolate from the opposite point
            lonNear = lonMinuteSec - 1
            latNear = latMinuteSec
            offset = latNear * fileDem.DemSecWidth + lonNear
            Dim eleLonOpposite As Short = Functions.GetShort(fileDem.DataDem, offset * 2, True)

            If eleLonOpposite = Short.MinValue Then
                'eleLonOpposite is not valid
                Return ele
            End If

            eleLon = CShort(ele * 2) - eleLonOpposite
        End If

        'Near point in latitude and longitude
        lonNear = lonMinuteSec + 1
        latNear = latMinuteSec - 1
        If (lonNear < fileDem.DemSecWidth) And (latNear >= 0) Then
            offset = latNear * fileDem.DemSecWidth + lonNear
            eleLatLon = Functions.GetShort(fileDem.DataDem, offset * 2, True)

            If eleLatLon = Short.MinValue Then
                'eleLatLon is not valid
                Return ele
            End If
        Else
            'Average of the other near points
            eleLatLon = CShort((eleLat + eleLon) / 2)
        End If

        ' The fraction of the way through the current cell uses seconds only, because whole
        ' minutes are multiples of both step sizes, e.g. 7.5 seconds at 3 seconds per step
        ' gives (7.5 - 6) / 3 = 0.5.
        Dim dSecLon As Double = (lonDms.Seconds - Functions.Truncate(lonDms.Seconds / fileDem.DemDeltaSec) * fileDem.DemDeltaSec) / fileDem.DemDeltaSec
        Dim dSecLat As Double = (latDms.Seconds - Functions.Truncate(latDms.Seconds / fileDem.DemDeltaSec) * fileDem.DemDeltaSec) / fileDem.DemDeltaSec
        ' West and south of zero the sample lies beyond the point, so the fraction counts back from it.
        If lonDms.Sign < 0 And dSecLon > 0 Then dSecLon = 1 - dSecLon
        If latDms.Sign < 0 And dSecLat > 0 Then dSecLat = 1 - dSecLat

        Dim diffLon As Integer = eleLon - ele
        Dim diffLat As Integer = eleLat - ele
        Dim diffLatLon As Integer = ele - eleLon - eleLat + eleLatLon

        ' Bilinear blend of the four samples, e.g. ele 100, eleLon 110, eleLat 120, eleLatLon
        ' 130 at fractions 0.5 and 0.5 give 100 + 5 + 10 + 0 = 115.
        Return CShort(ele + diffLon * dSecLon + diffLat * dSecLat + diffLatLon * dSecLon * dSecLat)
    End Function

    ''' <summary>
    ''' Empties the cache so the next lookups read their tiles again from disk.
    ''' </summary>
    Public Shared Sub ForceReadFile()
        mFileDems = New List(Of FileDemType)
    End Sub

    ''' <summary>
    ''' For example, -13 and -71 give S13W071 followed by App.cExtDem.
    ''' </summary>
    Public Shared Function GetDemFilename(latDegree As Integer, lonDegree As Integer) As String
        Dim ris As String = ""

        If latDegree >= 0 Then
            ris &= "N" & Format(latDegree, "00")
        Else
            ris &= "S" & Format(Abs(latDegree), "00")
        End If

        If lonDegree >= 0 Then
            ris &= "E" & Format(lonDegree, "000")
        Else
            ris &= "W" & Format(Abs(lonDegree), "000")
        End If

        ris &= App.cExtDem

        Return ris
    End Function

    ''' <summary>
    ''' Names are compared without regard to case; the first match wins and -1 means none.
    ''' </summary>
    Public Shared Function GetDemFtpFileNum(demFtpFiles As XsdDemFtpFiles.demFtpFiles, demFileName As String) As Integer
        For i = 0 To demFtpFiles.demFtpFileCollection.Count - 1
            If UCase(demFtpFiles.demFtpFileCollection.Item(i).fileName) = UCase(demFileName) Then
                Return i
            End If
        Next
        Return -1
    End Function

    Private Shared Function GetDemFromCache(filename As String) As FileDemType
        For Each fileDem In mFileDems
            If fileDem.Filename = filename Then
                Return fileDem
            End If
        Next

        Return New FileDemType
    End Function
End Class
