Imports System.IO
Imports Newtonsoft.Json.Linq

''' <summary>
''' GDAL is driven through its command-line programs (gdalinfo, gdaldem, gdalwarp...). GdalInit
''' tells the programs started from here where GDAL's binaries and data files are.
''' </summary>
Public Module GdalFunctions

  ''' <summary>
  ''' Puts binPath first on the PATH the GDAL programs are looked up in, and points GDAL_DATA at
  ''' dataPath. A folder that does not exist is left out, so the GDAL installed on the system is
  ''' used instead.
  ''' </summary>
  Public Sub GdalInit(ByVal binPath As String, ByVal dataPath As String)
    If Directory.Exists(binPath) Then
      Environment.SetEnvironmentVariable("PATH", binPath & Path.PathSeparator & Environment.GetEnvironmentVariable("PATH"))
    End If
    If Directory.Exists(dataPath) Then
      Environment.SetEnvironmentVariable("GDAL_DATA", dataPath)
    End If
  End Sub

  ''' <summary>
  ''' The corners of a raster file (upper left, upper right, lower right, lower left), each as
  ''' (x, y) in the file's coordinates (longitude and latitude in degrees for a geographic DEM), as
  ''' gdalinfo reports them.
  ''' </summary>
  Public Function GDalGetFileBounds(ByVal fileName As String) As ((Double, Double), (Double, Double), (Double, Double), (Double, Double))
    Dim lJson As String
    Using lProcess As New Process()
      lProcess.StartInfo.FileName = "gdalinfo"
      lProcess.StartInfo.Arguments = "-json """ & fileName & """"
      lProcess.StartInfo.UseShellExecute = False
      lProcess.StartInfo.RedirectStandardOutput = True
      lProcess.StartInfo.RedirectStandardError = True
      lProcess.StartInfo.CreateNoWindow = True
      lProcess.Start()
      lJson = lProcess.StandardOutput.ReadToEnd()
      Dim lError As String = lProcess.StandardError.ReadToEnd()
      lProcess.WaitForExit()
      If lProcess.ExitCode <> 0 Then Throw New Exception(lError)
    End Using
    Dim lCorners As JObject = CType(JObject.Parse(lJson)("cornerCoordinates"), JObject)
    Dim lCorner = Function(name As String) (CDbl(lCorners(name)(0)), CDbl(lCorners(name)(1)))
    Return (lCorner("upperLeft"), lCorner("upperRight"), lCorner("lowerRight"), lCorner("lowerLeft"))
  End Function

End Module
