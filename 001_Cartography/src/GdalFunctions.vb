Imports System.IO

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

End Module
