Imports System.IO
Imports Newtonsoft.Json.Linq

''' <summary>
''' GDAL is driven through its command-line programs (gdalinfo, gdaldem, gdalwarp...). GdalInit
''' tells the programs started from here where GDAL's binaries and data files are.
''' </summary>
Public Module GdalFunctions

    ''' <summary>The folder of GDAL's programs given to GdalInit; "" (the PATH) when it does not exist.</summary>
    Private mBinPath As String = ""

    ''' <summary>
    ''' Puts binPath first on the PATH the GDAL programs are looked up in, and points GDAL_DATA at
    ''' dataPath. A folder that does not exist is left out, so the GDAL installed on the system is
    ''' used instead.
    ''' </summary>
    Public Sub GdalInit(ByVal binPath As String, ByVal dataPath As String)
        If Directory.Exists(binPath) Then
            mBinPath = binPath
            Environment.SetEnvironmentVariable("PATH", binPath & Path.PathSeparator & Environment.GetEnvironmentVariable("PATH"))
        End If
        If Directory.Exists(dataPath) Then
            Environment.SetEnvironmentVariable("GDAL_DATA", dataPath)
        End If
    End Sub

    ''' <summary>
    ''' The corners of a raster file (upper left, upper right, lower right, lower left), each as
    ''' (longitude, latitude) in WGS84 degrees as the gdalinfo of GdalInit's folder reports them, or
    ''' as (x, y) in the file's coordinates for a file without a coordinate system.
    ''' </summary>
    Public Function GDalGetFileBounds(ByVal fileName As String) As ((Double, Double), (Double, Double), (Double, Double), (Double, Double))
        Dim lJson As String
        Using lProcess As New Process()
            lProcess.StartInfo.FileName = Path.Combine(mBinPath, "gdalinfo")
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
        ' wgs84Extent: the corners in longitude and latitude, upper left, lower left, lower right, upper right
        Dim lExtent As JToken = JObject.Parse(lJson)("wgs84Extent")
        If lExtent IsNot Nothing Then
            Dim lPoint = Function(i As Integer) (CDbl(lExtent("coordinates")(0)(i)(0)), CDbl(lExtent("coordinates")(0)(i)(1)))
            Return (lPoint(0), lPoint(3), lPoint(2), lPoint(1))
        End If
        Dim lCorners As JObject = CType(JObject.Parse(lJson)("cornerCoordinates"), JObject)
        Dim lCorner = Function(name As String) (CDbl(lCorners(name)(0)), CDbl(lCorners(name)(1)))
        Return (lCorner("upperLeft"), lCorner("upperRight"), lCorner("lowerRight"), lCorner("lowerLeft"))
    End Function

End Module
