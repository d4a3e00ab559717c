Imports System.IO
Imports System.Xml.Serialization
Imports Xunit

' The 3D viewer (part 006) as the map window's 3D button starts it:
' OkMap3D.exe "<temp folder with the .okm map and .gpx files>" "<OkMap's user data folder>".
' The view itself is WPF, which does not run under Mono.
Public Class Map3DTests

    Private Shared Sub Save(ByVal obj As Object, ByVal file As String)
        Using w As New StreamWriter(file)
            Call New XmlSerializer(obj.GetType()).Serialize(w, obj)
        End Using
    End Sub

    <Fact>
    Public Sub StartTakesTheExportedFilesAndOkMapSettings()
        Dim lTemp As String = Path.Combine(Path.GetTempPath(), "okmap3d_" & Guid.NewGuid().ToString("N"))
        Dim lUser As String = lTemp & "_user"
        Directory.CreateDirectory(lTemp)
        Directory.CreateDirectory(Path.Combine(lUser, "defs"))
        Try
            For Each f As String In {"Datums.xml", "ConversionUnits.xml"}
                File.Copy(Path.Combine(DataFolder(), f), Path.Combine(lUser, "defs", f))
            Next
            Dim lPrefs As New XsdPreferences.preferences
            lPrefs.elevation.idUnit = 9002
            Save(lPrefs, Path.Combine(lUser, "defs", "Preferences.xml"))
            ' what the 3D button writes: the map (in ED50) as .okm, beside its image, and the GPX files
            Dim lMap As New Cartography.XsdMap.map With {.filename = "map.jpg"}
            lMap.datum.idDatum = 6230
            Save(lMap, Path.Combine(lTemp, "map.jpg.okm"))
            File.WriteAllText(Path.Combine(lTemp, "map.jpg"), "")
            File.WriteAllText(Path.Combine(lTemp, "track.gpx"), "")
            File.WriteAllText(Path.Combine(lTemp, "gpx1.gpx"), "")

            XsdPreferences.App.ReadArguments({lTemp, lUser})
            XsdPreferences.App.LoadSettings()

            Assert.Equal({Path.Combine(lTemp, "map.jpg.okm")}, XsdPreferences.App.gMapFiles)
            Assert.Equal({Path.Combine(lTemp, "gpx1.gpx"), Path.Combine(lTemp, "track.gpx")},
                                      XsdPreferences.App.gGpxFiles.OrderBy(Function(f) f).ToArray())
            Assert.Equal("map.jpg", XsdPreferences.App.gMap.filename)
            Assert.Equal(6230, XsdPreferences.App.gMapDatum.idDatum)
            Assert.Equal(6326, XsdPreferences.App.gStdDatum.idDatum)
            Assert.Equal(0.3048, XsdPreferences.App.gElevationScale)
            Assert.Equal("ft", XsdPreferences.App.gElevationNick)
            Assert.Equal(lUser & "\data\dem\", XsdPreferences.App.gDirDem)
        Finally
            Directory.Delete(lTemp, True)
            Directory.Delete(lUser, True)
        End Try
    End Sub

End Class
