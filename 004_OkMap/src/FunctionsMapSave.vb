Imports System.IO
Imports Cartography

''' <summary>
''' Writes the files that go beside a saved map or exported vector data.
''' </summary>
Friend Module FunctionsMapSave

  ''' <summary>
  ''' Writes the coordinate system (datum and, for a projected system, the projection preset) as a
  ''' WKT .prj file. A WKT type other than the one written here ("wkt1") is made by GDAL's
  ''' gdalsrsinfo from that file, as the program's other GDAL calls do.
  ''' </summary>
  Friend Sub SaveWKT(ByVal coordSystem As FunctionsWkt.CoordSystemType, ByVal datum As XsdMap.datumType, ByVal projectionPreset As XsdMap.projectionPresetType, ByVal fileName As String, ByVal wktType As String)

    Dim lWkt As New FunctionsWkt
    lWkt.mCoordSystem = coordSystem
    lWkt.mDatum = datum
    lWkt.mProjectionPreset = projectionPreset
    lWkt.WriteFile(fileName)

    If String.IsNullOrEmpty(wktType) OrElse wktType = "wkt1" Then Exit Sub

    Using proc As New Process()
      proc.StartInfo.FileName = Path.Combine(App.gDirOSGeo4W, "bin", "gdalsrsinfo")
      proc.StartInfo.Arguments = "-o " & wktType & " """ & fileName & """"
      proc.StartInfo.UseShellExecute = False
      proc.StartInfo.RedirectStandardOutput = True
      proc.StartInfo.RedirectStandardError = True
      proc.StartInfo.CreateNoWindow = True
      proc.Start()
      Dim lOutput As String = proc.StandardOutput.ReadToEnd()
      Dim lError As String = proc.StandardError.ReadToEnd()
      proc.WaitForExit()
      If proc.ExitCode <> 0 Then Throw New Exception(lError)
      File.WriteAllText(fileName, lOutput.Trim())
    End Using

  End Sub

End Module
