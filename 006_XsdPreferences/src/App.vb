' Starts the 3D map viewer from its command line. It reads the folder holding the map and GPX
' files and the user data folder, then loads preferences, datums, conversion units, the first map
' and the elevation-model sources into module-wide globals before running frmMap3D. ReadArguments
' must run before LoadSettings, because LoadSettings reads gOkMapVersionFolder and gMapFiles. Both
' must finish before the form is created, since the form reads these globals. The remaining
' helpers add or remove trailing backslashes, copy folders recursively, convert colours and join
' GPX link addresses.
Imports System.Globalization
Imports System.Threading
Imports System.IO
Imports Cartography
Imports Cartography.XsdDatums
Imports Cartography.XsdMap
Imports Cartography.XsdGpx

Friend Module App

    ' costanti
    Friend Const cDirDefs As String = "\defs\"
    Friend Const cDirDataDem As String = "\data\dem\"
    Friend Const cDirTemp As String = "\temp\"
    Friend Const cFileOSGeo4WPrerequisites As String = "OSGeo4WPrerequisites.txt"
    Friend Const cFileConversionUnits As String = "ConversionUnits.xml"
    Friend Const cFileProjectionPresets As String = "ProjectionPresets.xml"
    Friend Const cFileDatums As String = "Datums.xml"
    Friend Const cFileProjections As String = "Projections.xml"
    Friend Const cFilePreferences As String = "Preferences.xml"
    Friend Const cDirOSGeo4W As String = "OSGeo4W"
    Friend Const cDirOSGeo4WBin As String = "bin"
    Friend Const cGdalWrapperPath As String = "bin\gdal\x64" 'anziché x86/x64 ci mettiamo il path di GDAL
    Friend cExtOkm As String = ".okm"
    Friend cExtGpx As String = ".gpx"

    ' variabili
    Friend gAppUSCultureInfo As CultureInfo = New CultureInfo("en-US")
    Friend gOkMapVersionFolder As String = ""
    ''' <summary>
    ''' Folder searched for elevation files. After LoadSettings it is either data\dem\ under the
    ''' user data folder or the directorySRTM folder from preferences, and in both cases it ends
    ''' with a backslash.
    ''' </summary>
    Friend gDirDem As String = ""
    Friend gTmpFolder As String
    Friend gMapFiles() As String
    Friend gGpxs As New Generic.List(Of gpx)
    Friend gGpxFiles() As String
    Friend gPreferences As XsdPreferences.preferences
    ''' <summary>
    ''' Scale and short name of the elevation unit chosen in preferences, copied from its
    ''' conversion-unit entry in LoadSettings.
    ''' </summary>
    Friend gElevationScale As Double
    Friend gElevationNick As String
    ''' <summary>
    ''' Datum with id 6326 in the loaded datum list; gGpxDatum is set to this same datum, while
    ''' gMapDatum comes from the loaded map.
    ''' </summary>
    Friend gStdDatum As Cartography.XsdDatums.datumType
    Friend gGpxDatum As Cartography.XsdDatums.datumType
    Friend gMapDatum As Cartography.XsdDatums.datumType
    Friend gMap As map
    Friend gDirOSGeo4W As String
    Friend gOSGeo4WPrerequisites As String 'path del file contenente i programmi installati con OSGeo4W
    Friend gDemManager As New GdalDemManager

    ''' <summary>
    ''' Start of OkMap3D.exe. The map window's 3D button runs it with two arguments: the folder where
    ''' it wrote the map (.okm) and GPX files, and OkMap's user data folder (defs, data\dem).
    ''' </summary>
    Friend Sub Main(ByVal args() As String)
        Try
            ' Any exception from reading arguments, loading settings or creating the form lands in
            ' the Catch. FatalError only shows it, and Main then returns, ending the program.
            ReadArguments(args)
            LoadSettings()
            ' Visual styles are enabled before the first form is created, which WinForms requires
            ' for them to apply.
            Application.EnableVisualStyles()
            Application.Run(New frmMap3D)
        Catch ex As Exception
            FatalError(New WinForm.ErrorMessage(ex))
        End Try
    End Sub

    ''' <summary>
    ''' The first argument is the folder of the map and GPX files (all its .okm and .gpx files), the
    ''' second OkMap's user data folder.
    ''' </summary>
    Friend Sub ReadArguments(ByVal args() As String)
        ' Both args(0) and args(1) must be present; with fewer arguments the
        ' IndexOutOfRangeException reaches Main's Catch.
        gTmpFolder = args(0)
        gOkMapVersionFolder = args(1)
        ' Every .okm file in the folder is listed, but LoadSettings loads only the first one.
        gMapFiles = Directory.GetFiles(gTmpFolder, "*" & cExtOkm)
        gGpxFiles = Directory.GetFiles(gTmpFolder, "*" & cExtGpx)
    End Sub

    ''' <summary>
    ''' What frmMap3D reads besides the files: OkMap's preferences, datums and units (defs of the user
    ''' data folder), the first map and its datum, the elevation unit and the elevation models.
    ''' </summary>
    Friend Sub LoadSettings()
        ' Preferences load first because SetLanguage and the elevation and DEM steps below all
        ' read gPreferences.
        gPreferences = FunctionsXml.LoadPreferences(gOkMapVersionFolder & cDirDefs & cFilePreferences)
        SetLanguage()
        ' Cartography's projections and datum shifts read these two.
        Cartography.App.gDatums = FunctionsXml.LoadDatums(gOkMapVersionFolder & cDirDefs & cFileDatums)
        Cartography.App.gConversionUnits = FunctionsXml.LoadConversionUnits(gOkMapVersionFolder & cDirDefs & cFileConversionUnits)
        ' Datums must already be loaded for these lookups by id; the GPX datum is set to the same
        ' datum as gStdDatum.
        gStdDatum = Cartography.FunctionsXml.GetDatumById(Cartography.App.gDatums, 6326)
        gGpxDatum = gStdDatum
        ' gMapFiles(0) throws when the folder holds no .okm file; the map's datum id then selects
        ' gMapDatum from the same datum list.
        gMap = FunctionsXml.LoadMap(gMapFiles(0))
        gMapDatum = Cartography.FunctionsXml.GetDatumById(Cartography.App.gDatums, gMap.datum.idDatum)
        ' The unit is found by the preferred elevation unit id within the "length" category, so
        ' gElevationScale and gElevationNick follow that preference.
        Dim unit As Cartography.XsdConversionUnits.conversionUnitType = Cartography.FunctionsXml.GetConversionUnitById(
            Cartography.App.gConversionUnits, gPreferences.elevation.idUnit, "length")
        gElevationScale = unit.scale
        gElevationNick = unit.nick
        gDirDem = gOkMapVersionFolder & cDirDataDem
        ' directorySRTM replaces the default folder only when it is non-empty and exists, and
        ' DirSlash gives it a trailing backslash.
        If gPreferences.demAv.directorySRTM <> "" AndAlso Directory.Exists(gPreferences.demAv.directorySRTM) Then gDirDem = DirSlash(gPreferences.demAv.directorySRTM)
        ' Elevation files under directoryOthers are opened into gDemManager, with
        ' directoryOthersSubdir passed through; here the folder is only checked for being
        ' non-empty, not for existing.
        If gPreferences.demAv.directoryOthers <> "" Then Cartography.FunctionsDem.OpenDemFilesOfPath(gDemManager, gPreferences.demAv.directoryOthers, gPreferences.demAv.directoryOthersSubdir)
    End Sub

    ''' <summary>
    ''' Sets both the formatting culture and the UI culture of the current thread from the preferred
    ''' language name. If that name makes CultureInfo throw, both fall back to the invariant
    ''' culture, and False ignores the user's overrides of culture settings.
    ''' </summary>
    Friend Sub SetLanguage()
        Try
            Thread.CurrentThread.CurrentCulture = New CultureInfo(gPreferences.general.language, False)
            Thread.CurrentThread.CurrentUICulture = New CultureInfo(gPreferences.general.language, False)
        Catch
            Thread.CurrentThread.CurrentCulture = New CultureInfo("", False)
            Thread.CurrentThread.CurrentUICulture = New CultureInfo("", False)
        End Try
    End Sub

    Friend Sub FatalError(er As WinForm.ErrorMessage)
        er.ShowMessage()
    End Sub

    ''' <summary>
    ''' Converts an RGB byte array through Functions.RgbToColor into a WPF colour that is always
    ''' fully opaque (alpha 255).
    ''' </summary>
    Friend Function RgbToMediaColor(ByVal color As Byte()) As System.Windows.Media.Color
        Dim dimcolor As System.Drawing.Color = Functions.RgbToColor(color)
        Return System.Windows.Media.Color.FromArgb(255, dimcolor.R, dimcolor.G, dimcolor.B)
    End Function

    ''' <summary>
    ''' Copies src recursively into dest, creating dest and each subfolder as needed and overwriting
    ''' files that have the same name; a missing src throws DirectoryNotFoundException.
    ''' </summary>
    Friend Sub CopyDirectory(ByVal src As String, ByVal dest As String, ByVal caption As String)
        Dim dir As String
        If Not Directory.Exists(src) Then
            Throw New DirectoryNotFoundException("The directory " & src & " does not exists")
        Else
            ' The trailing backslash lets each entry name be appended straight onto dest.
            dest = DirSlash(dest)
            If Not Directory.Exists(dest) Then
                Directory.CreateDirectory(dest)
            End If
            For Each dir In Directory.GetFileSystemEntries(src)
                ' A folder entry recurses into a subfolder of dest with the same name; every other
                ' entry is copied as a file.
                If Directory.Exists(dir) Then
                    CopyDirectory(dir, dest & Path.GetFileName(dir), caption)
                Else
                    File.Copy(dir, dest & Path.GetFileName(dir), True)
                End If
            Next
        End If
    End Sub

    ''' <summary>
    ''' Appends a backslash unless one is already there, e.g. "C:\dem" gives "C:\dem\"; an empty
    ''' string stays empty.
    ''' </summary>
    Friend Function DirSlash(ByVal dir As String) As String
        Select Case dir
            Case Is = ""
                Return dir
            Case Else
                If Not dir.EndsWith("\") Then dir += "\"
                Return dir
        End Select
    End Function

    ''' <summary>
    ''' Drops a single trailing backslash, e.g. "C:\dem\" gives "C:\dem", and a path ending in two
    ''' backslashes keeps one; an empty string stays empty.
    ''' </summary>
    Friend Function DirNoSlash(ByVal dir As String) As String
        Select Case dir
            Case Is = ""
                Return dir
            Case Else
                If dir.EndsWith("\") Then
                    Return dir.Substring(0, dir.Length - 1)
                Else
                    Return dir
                End If
        End Select
    End Function

    ''' <summary>
    ''' Joins each link's href with "|": hrefs a and b build "a|b|", and TrimEnd turns that into
    ''' "a|b". Nothing or an empty collection gives an empty string.
    ''' </summary>
    Friend Function EncodeGpxLinks(ByVal links As Cartography.XsdGpx.linkTypeCollection) As String

        Try

            Dim varlinks As String = ""
            If CBool(Not IsNothing(links)) AndAlso CBool(links.Count > 0) Then
                For i As Integer = 0 To links.Count - 1
                    varlinks += links(i).href & "|"
                Next
                varlinks = varlinks.TrimEnd("|"c)
            End If

            Return varlinks

        Catch ex As Exception
            ' After the error is shown, End stops the whole application instead of returning.
            FatalError(New WinForm.ErrorMessage(ex))
            End
        End Try

    End Function

End Module
