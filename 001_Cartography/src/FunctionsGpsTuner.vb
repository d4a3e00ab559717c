' Reads and writes a plain-text map calibration file with a fixed line order. The lines are a type
' line, the image name, pixel width and height, one "x;y;lon;lat" reference point per line, a line
' starting with "Border", a bounds line and a scale line. ReadFile fills the public fields from
' such a file, and WriteFile emits the same layout from them, so a written file reads back into
' the same points, bounds and scale. The constructor reads at once when it is given a path.
Option Explicit On

Imports System.IO

Imports Cartography.FunctionsCoord

Public Class FunctionsGpsTuner
  Public GpsTunerFileType As String
  Public GpsTunerImageFileName As String
  Public GpsTunerSizeWidth As Integer
  Public GpsTunerSizeHeight As Integer
  ''' <summary>
  ''' ReadFile grows this by one element per point row, and it stays Nothing when the file has no
  ''' point rows.
  ''' </summary>
  Public GpsTunerGrefPntCollection() As GpsTunerGrefPnt
  Public GpsTunerBoundsMaxLat As Decimal
  Public GpsTunerBoundsMinLon As Decimal
  Public GpsTunerBoundsMinLat As Decimal
  Public GpsTunerBoundsMaxLon As Decimal
  Public GpsTunerScaleX As Decimal
  Public GpsTunerScaleY As Decimal

  Public Structure GpsTunerGrefPnt
    Dim x As Integer
    Dim y As Integer
    Dim lon As Decimal
    Dim lat As Decimal
  End Structure

  ''' <summary>
  ''' An empty path leaves every field at its default, to be filled by hand before WriteFile.
  ''' </summary>
  Public Sub New(Optional FileGpsTuner As String = "")
    If FileGpsTuner <> "" Then ReadFile(FileGpsTuner)
  End Sub

  Public Sub ReadFile(FileGpsTuner As String)
    Dim aryLine() As String
    Dim strLine As String
    Dim intRowCount As Integer
    Dim intRowGcps As Integer
    Dim intRowBorder As Integer

    Using fs As New FileStream(FileGpsTuner, FileMode.Open, FileAccess.Read)
      Using sr As New StreamReader(New StreamReader(fs).BaseStream, System.Text.Encoding.Default)
        intRowCount = -1
        ' Clearing this lets a second ReadFile on the same instance start a fresh point list.
        ' Bounds and scale are not cleared, so they keep earlier values if the new file has no
        ' Border line.
        GpsTunerGrefPntCollection = Nothing
        ' This sentinel means no Border line has been seen yet, so every row from index 4 counts
        ' as a reference point until one appears; a second Border line would move it.
        intRowBorder = Int32.MaxValue
        Do While (sr.Peek() >= 0)
          strLine = sr.ReadLine()
          intRowCount += 1
          Select Case intRowCount
            Case 0
              GpsTunerFileType = strLine.Trim
            Case 1
              GpsTunerImageFileName = strLine.Trim
            Case 2
              GpsTunerSizeWidth = CInt(strLine.Trim)
            Case 3
              GpsTunerSizeHeight = CInt(strLine.Trim)
            ' For example, with Border at row 7, rows 4 to 6 become points 0 to 2, row 8 the
            ' bounds and row 9 the scale. Later rows match no branch and are ignored.
            Case 4 To Int32.MaxValue
              If strLine.Trim.StartsWith("Border") Then
                intRowBorder = intRowCount
              Else
                If intRowCount < intRowBorder Then
                  ' The first point allocates index 0, and each later one enlarges the array by
                  ' one with ReDim Preserve, which keeps the earlier points.
                  If IsNothing(GpsTunerGrefPntCollection) Then
                    ReDim GpsTunerGrefPntCollection(0)
                    intRowGcps = 0
                  Else
                    intRowGcps += 1
                    ReDim Preserve GpsTunerGrefPntCollection(intRowGcps)
                  End If
                  aryLine = strLine.Split(";"c)
                  GpsTunerGrefPntCollection(intRowGcps).x = CInt(aryLine(0).Trim)
                  GpsTunerGrefPntCollection(intRowGcps).y = CInt(aryLine(1).Trim)
                  ' Coordinates are parsed with App.gAppUSCultureInfo, the same culture WriteFile
                  ' formats them with, so the decimal separator matches in both directions.
                  GpsTunerGrefPntCollection(intRowGcps).lon = Decimal.Parse(aryLine(2).Trim, App.gAppUSCultureInfo)
                  GpsTunerGrefPntCollection(intRowGcps).lat = Decimal.Parse(aryLine(3).Trim, App.gAppUSCultureInfo)
                End If
                ' The two rows right after Border are picked out by their offset from it.
                If intRowCount - 1 = intRowBorder Then
                  aryLine = strLine.Split(";"c)
                  GpsTunerBoundsMaxLat = Decimal.Parse(aryLine(0).Trim, App.gAppUSCultureInfo)
                  GpsTunerBoundsMinLon = Decimal.Parse(aryLine(1).Trim, App.gAppUSCultureInfo)
                  GpsTunerBoundsMinLat = Decimal.Parse(aryLine(2).Trim, App.gAppUSCultureInfo)
                  GpsTunerBoundsMaxLon = Decimal.Parse(aryLine(3).Trim, App.gAppUSCultureInfo)
                End If
                If intRowCount - 2 = intRowBorder Then
                  aryLine = strLine.Split(";"c)
                  GpsTunerScaleX = Decimal.Parse(aryLine(0).Trim, App.gAppUSCultureInfo)
                  GpsTunerScaleY = Decimal.Parse(aryLine(1).Trim, App.gAppUSCultureInfo)
                End If
              End If
          End Select
        Loop
      End Using
    End Using
  End Sub
  Public Sub WriteFile(FileGpsTuner As String)
    
    Using fs As New FileStream(FileGpsTuner, FileMode.Create, FileAccess.Write, FileShare.None)
    Using sw As New StreamWriter(fs)
    ' The header is fixed text, so a GpsTunerFileType read from a file is not written back.
    sw.Write("Map Calibration data file v3.0" & vbCrLf)
    sw.Write(GpsTunerImageFileName & vbCrLf)
    sw.Write(GpsTunerSizeWidth.ToString & vbCrLf)
    sw.Write(GpsTunerSizeHeight.ToString & vbCrLf)
    ' Length is taken on the array directly, so points must have been read or assigned before
    ' writing.
    For i = 0 To GpsTunerGrefPntCollection.Length - 1
      sw.Write(GpsTunerGrefPntCollection(i).x.ToString & ";" & GpsTunerGrefPntCollection(i).y.ToString & ";" & GpsTunerGrefPntCollection(i).lon.ToString(App.gAppUSCultureInfo) & ";" & GpsTunerGrefPntCollection(i).lat.ToString(App.gAppUSCultureInfo) & vbCrLf)
    Next
    ' This literal starts with "Border", which is what ReadFile looks for to end the point list.
    sw.Write("Border and Scale" & vbCrLf)
    sw.Write(GpsTunerBoundsMaxLat.ToString(App.gAppUSCultureInfo) & ";" & GpsTunerBoundsMinLon.ToString(App.gAppUSCultureInfo) & ";" & GpsTunerBoundsMinLat.ToString(App.gAppUSCultureInfo) & ";" & GpsTunerBoundsMaxLon.ToString(App.gAppUSCultureInfo) & vbCrLf)
    sw.Write(GpsTunerScaleX.ToString(App.gAppUSCultureInfo) & ";" & GpsTunerScaleY.ToString(App.gAppUSCultureInfo) & vbCrLf)
    sw.Close()
    End Using
    End Using
  End Sub

End Class
