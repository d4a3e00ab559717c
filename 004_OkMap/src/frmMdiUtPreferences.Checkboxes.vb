' Fills two checked list boxes with the map and GPX file formats, ticking each entry whose name
' already appears in the saved preferences. The map list gets fifteen fixed names, then one entry
' per GDAL load entry; the GPX list gets one entry per GPX load entry. Any exception is reported
' through App.FatalError and ends the program.
Imports System.Drawing.Drawing2D
Imports System.IO
Imports System.Net.Mail
Imports WinForm
Imports WinForm.Dialog
Imports WinForm.MDIwnd
Imports WinForm.Presentation
Imports WinForm.UserInterface

Partial Friend Class frmMdiUtPreferences
    Inherits WeifenLuo.WinFormsUI.Docking.DockContent

    ' SELEZIONE PERSONALIZZATA DEI FORMATI CARTOGRAFICI
    Private Sub CaricaCheckbox()
        Try

            'carica le mappe nel file
            lisIndexMaps.Items.Add("OkMap", App.gPreferences.maps.fileFormatCollection.Contains("OkMap"))
            ' Each tick comes from the Boolean returned by Contains, so an entry is checked only
            ' when its text matches a string stored in the map preferences collection.
            lisIndexMaps.Items.Add("ECW", App.gPreferences.maps.fileFormatCollection.Contains("ECW"))
            lisIndexMaps.Items.Add("GeoTiff", App.gPreferences.maps.fileFormatCollection.Contains("GeoTiff"))
            lisIndexMaps.Items.Add("World file", App.gPreferences.maps.fileFormatCollection.Contains("World file"))
            lisIndexMaps.Items.Add("Google Earth", App.gPreferences.maps.fileFormatCollection.Contains("Google Earth"))
            lisIndexMaps.Items.Add("Encrypted Google Earth", App.gPreferences.maps.fileFormatCollection.Contains("Encrypted Google Earth"))
            lisIndexMaps.Items.Add("JNX BirdsEye", App.gPreferences.maps.fileFormatCollection.Contains("JNX BirdsEye"))
            lisIndexMaps.Items.Add("OziExplorer", App.gPreferences.maps.fileFormatCollection.Contains("OziExplorer"))
            lisIndexMaps.Items.Add("CompeGPS", App.gPreferences.maps.fileFormatCollection.Contains("CompeGPS"))
            lisIndexMaps.Items.Add("CompeGPS TwoNav", App.gPreferences.maps.fileFormatCollection.Contains("CompeGPS TwoNav"))
            lisIndexMaps.Items.Add("GPS TrackMaker", App.gPreferences.maps.fileFormatCollection.Contains("GPS TrackMaker"))
            lisIndexMaps.Items.Add("RMap", App.gPreferences.maps.fileFormatCollection.Contains("RMap"))
            lisIndexMaps.Items.Add("MBTiles", App.gPreferences.maps.fileFormatCollection.Contains("MBTiles"))
            lisIndexMaps.Items.Add("OruxMaps", App.gPreferences.maps.fileFormatCollection.Contains("OruxMaps"))
            lisIndexMaps.Items.Add("GPSTuner", App.gPreferences.maps.fileFormatCollection.Contains("GPSTuner"))
            ' Carica le mappe GDAL nel file
            For i = 0 To App.gGdalLoads.gdalLoadCollection.Count - 1
                ' GDAL formats are appended after the fifteen fixed names, in the order of
                ' gdalLoadCollection.
                Dim fileFormat = App.gGdalLoads.gdalLoadCollection.Item(i).fileFormat
                ' A GDAL format whose name equals a fixed name is added as a second item with the
                ' same check state.
                lisIndexMaps.Items.Add(fileFormat, App.gPreferences.maps.fileFormatCollection.Contains(fileFormat))
            Next

            ' Carica i formati GPX nel file
            For i = 0 To App.gGpxLoads.gpxLoadCollection.Count - 1
                ' The GPX list has no fixed names, so an empty gpxLoadCollection adds nothing to
                ' it.
                Dim fileFormat = App.gGpxLoads.gpxLoadCollection.Item(i).fileFormat
                lisIndexGpx.Items.Add(fileFormat, App.gPreferences.gpx.fileFormatCollection.Contains(fileFormat))
            Next


        Catch ex As Exception
            ' The End statement that follows terminates the whole application once the error has
            ' been reported.
            App.FatalError(New ErrorMessage(ex))
            End
        End Try
    End Sub

End Class
