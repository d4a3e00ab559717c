Imports System.IO

''' <summary>
''' Elevation models other than the SRTM tiles: the files opened are kept in memory and asked in
''' the order they were opened. Reads ESRI ASCII grids (App.cExtGdalDemManager) in WGS84 degrees.
''' </summary>
Public Class GdalDemManager
    Implements IDisposable

    ''' <summary>File name and corners (longitude, latitude in degrees: TL, TR, BR, BL) of an open DEM.</summary>
    Public Class DemInfo
        Public FileName As String
        Public Bounds As Tuple(Of Tuple(Of Double, Double), Tuple(Of Double, Double), Tuple(Of Double, Double), Tuple(Of Double, Double))
    End Class

    Private Class DemFile
        Public FileName As String
        Public Cols As Integer, Rows As Integer
        Public XLL As Double, YLL As Double, CellSize As Double, NoData As Double
        Public Values As Single(,)
    End Class

    Private mFiles As New List(Of DemFile)

    ''' <summary>Reads the DEM file; a file already open is not read again. Throws when the file cannot be read.</summary>
    Public Sub OpenFile(ByVal fileName As String)
        If mFiles.Exists(Function(f) String.Equals(f.FileName, fileName, StringComparison.OrdinalIgnoreCase)) Then Exit Sub
        Dim dem As New DemFile With {.FileName = fileName, .NoData = -9999}
        Dim words As New List(Of String)
        For Each word As String In File.ReadAllText(fileName).Split({" "c, ControlChars.Tab, ControlChars.Cr, ControlChars.Lf}, StringSplitOptions.RemoveEmptyEntries)
            words.Add(word)
        Next
        Dim pos As Integer = 0
        Dim xCenter As Boolean = False, yCenter As Boolean = False
        ' Header: keyword value pairs, then the rows from north to south
        While pos < words.Count - 1 AndAlso Char.IsLetter(words(pos)(0))
            Dim value As Double = Double.Parse(words(pos + 1), App.gAppUSCultureInfo)
            Select Case words(pos).ToLower
                Case "ncols" : dem.Cols = CInt(value)
                Case "nrows" : dem.Rows = CInt(value)
                Case "xllcorner" : dem.XLL = value
                Case "yllcorner" : dem.YLL = value
                Case "xllcenter" : dem.XLL = value : xCenter = True
                Case "yllcenter" : dem.YLL = value : yCenter = True
                Case "cellsize" : dem.CellSize = value
                Case "nodata_value" : dem.NoData = value
                Case Else : Throw New Exception(My.Resources.Messages.FileNotDem.Replace("{0}", fileName))
            End Select
            pos += 2
        End While
        If dem.Cols <= 0 Or dem.Rows <= 0 Or dem.CellSize <= 0 Or words.Count - pos < dem.Cols * dem.Rows Then
            Throw New Exception(My.Resources.Messages.FileNotDem.Replace("{0}", fileName))
        End If
        If xCenter Then dem.XLL -= dem.CellSize / 2
        If yCenter Then dem.YLL -= dem.CellSize / 2
        ReDim dem.Values(dem.Rows - 1, dem.Cols - 1)
        For r As Integer = 0 To dem.Rows - 1
            For c As Integer = 0 To dem.Cols - 1
                dem.Values(r, c) = Single.Parse(words(pos), App.gAppUSCultureInfo)
                pos += 1
            Next
        Next
        mFiles.Add(dem)
    End Sub

    ''' <summary>
    ''' Elevation at the WGS84 point from the first open file that has a value there, or
    ''' Short.MinValue. "Level plane" takes the cell the point falls in; any other interpolation
    ''' blends the four nearest cell centres.
    ''' </summary>
    Public Function GetFirstValidElevation(ByVal geoCoordRadWGS84 As FunctionsCoord.GeoCoordRad, ByVal demInterpolation As String) As Short
        Dim lon As Double = Functions.RadToDeg(geoCoordRadWGS84.Longitude)
        Dim lat As Double = Functions.RadToDeg(geoCoordRadWGS84.Latitude)
        For Each dem As DemFile In mFiles
            ' Position in cells from the centre of the north-west cell
            Dim x As Double = (lon - dem.XLL) / dem.CellSize - 0.5
            Dim y As Double = (dem.YLL + dem.Rows * dem.CellSize - lat) / dem.CellSize - 0.5
            If x < -0.5 Or y < -0.5 Or x > dem.Cols - 0.5 Or y > dem.Rows - 0.5 Then Continue For
            Dim ele As Double
            If demInterpolation = "Level plane" Then
                ele = dem.Values(Math.Min(CInt(Math.Round(y)), dem.Rows - 1), Math.Min(CInt(Math.Round(x)), dem.Cols - 1))
                If ele = dem.NoData Then Continue For
            Else
                Dim c0 As Integer = Math.Max(0, Math.Min(CInt(Math.Floor(x)), dem.Cols - 2))
                Dim r0 As Integer = Math.Max(0, Math.Min(CInt(Math.Floor(y)), dem.Rows - 2))
                Dim c1 As Integer = Math.Min(c0 + 1, dem.Cols - 1), r1 As Integer = Math.Min(r0 + 1, dem.Rows - 1)
                Dim fx As Double = Math.Max(0, Math.Min(x - c0, 1)), fy As Double = Math.Max(0, Math.Min(y - r0, 1))
                Dim v00 As Double = dem.Values(r0, c0), v01 As Double = dem.Values(r0, c1), v10 As Double = dem.Values(r1, c0), v11 As Double = dem.Values(r1, c1)
                If v00 = dem.NoData Or v01 = dem.NoData Or v10 = dem.NoData Or v11 = dem.NoData Then Continue For
                ele = (v00 * (1 - fx) + v01 * fx) * (1 - fy) + (v10 * (1 - fx) + v11 * fx) * fy
            End If
            Return CShort(Math.Round(ele))
        Next
        Return Short.MinValue
    End Function

    ''' <summary>Name and corners of every open file, in the order they were opened.</summary>
    Public Function GetFilesInfo() As List(Of DemInfo)
        Dim infos As New List(Of DemInfo)
        For Each dem As DemFile In mFiles
            Dim west As Double = dem.XLL, south As Double = dem.YLL
            Dim east As Double = dem.XLL + dem.Cols * dem.CellSize, north As Double = dem.YLL + dem.Rows * dem.CellSize
            infos.Add(New DemInfo With {.FileName = dem.FileName,
                                .Bounds = Tuple.Create(Tuple.Create(west, north), Tuple.Create(east, north), Tuple.Create(east, south), Tuple.Create(west, south))})
        Next
        Return infos
    End Function

    Public Sub Dispose() Implements IDisposable.Dispose
        mFiles.Clear()
    End Sub

End Class
