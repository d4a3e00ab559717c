Option Strict On
Option Explicit On

Imports System.Globalization
Imports System.IO
Imports System.Threading

' Helpers of the global App module that the forms call: errors, folders and file names, the
' program's language, links and files opened from the maps, custom colours, KML elements and
' the preferences' folder values.
Partial Module App

#Region " Folders and file names "

    ''' <summary>Adds a final backslash when missing; "" and Nothing come back unchanged.</summary>
    Friend Function DirSlash(ByVal dir As String) As String
        If dir = "" Then Return dir
        If Not dir.EndsWith("\") Then dir &= "\"
        Return dir
    End Function

    ''' <summary>Removes one final backslash, if any.</summary>
    Friend Function DirNoSlash(ByVal dir As String) As String
        If dir = "" Then Return dir
        If dir.EndsWith("\") Then Return dir.Substring(0, dir.Length - 1)
        Return dir
    End Function

    ''' <summary>
    ''' The folder that holds dir, without a final backslash: "C:\OkMap\bin" gives "C:\OkMap".
    ''' A final backslash on dir is ignored. A root or a name with no folder gives "".
    ''' </summary>
    Friend Function DirParent(ByVal dir As String) As String
        Dim lDir As String = DirNoSlash(dir)
        If lDir = "" Then Return ""
        Dim lLastSlash As Integer = Math.Max(lDir.LastIndexOf("\"c), lDir.LastIndexOf("/"c))
        If lLastSlash <= 0 Then Return ""
        Return lDir.Substring(0, lLastSlash)
    End Function

    ''' <summary>
    ''' Copies src into dest with its subfolders, creating folders as needed and overwriting files.
    ''' caption names the caller and is only passed down. A missing src throws.
    ''' </summary>
    Friend Sub CopyDirectory(ByVal src As String, ByVal dest As String, ByVal caption As String)
        If Not Directory.Exists(src) Then
            Throw New DirectoryNotFoundException("The directory " & src & " does not exist")
        End If
        dest = DirSlash(dest)
        If Not Directory.Exists(dest) Then Directory.CreateDirectory(dest)
        For Each lEntry As String In Directory.GetFileSystemEntries(src)
            If Directory.Exists(lEntry) Then
                CopyDirectory(lEntry, dest & Path.GetFileName(lEntry), caption)
            Else
                File.Copy(lEntry, dest & Path.GetFileName(lEntry), True)
            End If
        Next
    End Sub

    ''' <summary>The name of a file without its folder: "C:\maps\alps.okm" gives "alps.okm".</summary>
    Friend Function FileName(ByVal fullName As String) As String
        If fullName = "" Then Return ""
        Dim lLastSlash As Integer = Math.Max(fullName.LastIndexOf("\"c), fullName.LastIndexOf("/"c))
        Return fullName.Substring(lLastSlash + 1)
    End Function

    ''' <summary>A file name without its last extension: "alps.okm" gives "alps"; folders are kept.</summary>
    Friend Function FileNoExt(ByVal fileName As String) As String
        If fileName = "" Then Return ""
        Dim lLastSlash As Integer = Math.Max(fileName.LastIndexOf("\"c), fileName.LastIndexOf("/"c))
        Dim lLastDot As Integer = fileName.LastIndexOf("."c)
        If lLastDot <= lLastSlash Then Return fileName
        Return fileName.Substring(0, lLastDot)
    End Function

    ''' <summary>
    ''' The folder of a file, without a final backslash: "C:\maps\alps.okm" gives "C:\maps".
    ''' When fullName is empty or has no folder, defaultDir is returned.
    ''' </summary>
    Friend Function FileDir(ByVal fullName As String, ByVal defaultDir As String) As String
        Dim lDir As String = DirParent(fullName)
        If lDir = "" Then Return defaultDir
        Return lDir
    End Function

    ''' <summary>
    ''' Checks that a file can be created or appended to. Returns "" when it can, else the reason.
    ''' An empty name is accepted: nothing will be written.
    ''' </summary>
    Friend Function FileCanBeWritten(ByVal fileName As String) As String
        If fileName = "" Then Return ""
        Try
            Using lStream As New FileStream(fileName, FileMode.Append, FileAccess.Write)
            End Using
            Return ""
        Catch ex As Exception
            Return ex.Message
        End Try
    End Function

    ''' <summary>The file's FileInfo when fileOrLink names an existing file, else Nothing (a web link, for one).</summary>
    Friend Function IsExistentFile(ByVal fileOrLink As String) As FileInfo
        If fileOrLink = "" Then Return Nothing
        Try
            Dim lFile As New FileInfo(fileOrLink)
            If lFile.Exists Then Return lFile
        Catch ex As Exception
        End Try
        Return Nothing
    End Function

#End Region

#Region " Language "

    ''' <summary>
    ''' Sets the thread's culture and UI culture to the preferred language. An unknown or missing
    ''' language falls back to the invariant culture.
    ''' </summary>
    Friend Sub SetLanguage()
        Try
            Thread.CurrentThread.CurrentCulture = New CultureInfo(gPreferences.general.language, False)
            Thread.CurrentThread.CurrentUICulture = New CultureInfo(gPreferences.general.language, False)
        Catch ex As Exception
            Thread.CurrentThread.CurrentCulture = New CultureInfo("", False)
            Thread.CurrentThread.CurrentUICulture = New CultureInfo("", False)
        End Try
    End Sub

    ''' <summary>The two-letter language of the user interface, for pages that come in several languages ("it", "en"...).</summary>
    Friend Function SetWebLanguage() As String
        Return Thread.CurrentThread.CurrentUICulture.TwoLetterISOLanguageName
    End Function

#End Region

#Region " Links and files opened from the program "

    ''' <summary>
    ''' Opens a web link, or a file with the program the preference names: the photo viewer,
    ''' the legacy photo viewer or the application associated with the file (all the shell's
    ''' default here). Returns "" when it opened, else the error text.
    ''' </summary>
    Friend Function OpenLinkFile(ByVal fileOrLink As String, ByVal openWith As XsdPreferences.openWithType) As String
        If fileOrLink = "" Then Return My.Resources.Messages.InvalidLink
        Try
            Process.Start(New ProcessStartInfo(fileOrLink) With {.UseShellExecute = True})
            Return ""
        Catch ex As Exception
            Return ex.Message
        End Try
    End Function

    ''' <summary>Shows the name, size and times of a file.</summary>
    Friend Sub ShowFileProperties(ByVal fileName As String)
        Dim lFile As FileInfo = IsExistentFile(fileName)
        If IsNothing(lFile) Then
            MessageBox.Show(My.Resources.Messages.FileNoExists.Replace("{0}", fileName), Application.ProductName, MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If
        MessageBox.Show(lFile.FullName & vbCrLf & lFile.Length.ToString("N0") & " bytes" & vbCrLf &
                                        lFile.CreationTime.ToString & vbCrLf & lFile.LastWriteTime.ToString,
                                        Application.ProductName, MessageBoxButtons.OK, MessageBoxIcon.Information)
    End Sub

    ''' <summary>
    ''' The program associated with a file extension (".kmz"), or Nothing when none is known.
    ''' Windows keeps associations in the registry; elsewhere there are none to read.
    ''' </summary>
    Friend Function GetAssociatedExe(ByVal extension As String) As String
        Try
            Using lKey As Microsoft.Win32.RegistryKey = Microsoft.Win32.Registry.ClassesRoot.OpenSubKey(extension)
                If IsNothing(lKey) Then Return Nothing
                Dim lProgId As String = TryCast(lKey.GetValue(""), String)
                If lProgId = "" Then Return Nothing
                Using lCommand As Microsoft.Win32.RegistryKey = Microsoft.Win32.Registry.ClassesRoot.OpenSubKey(lProgId & "\shell\open\command")
                    If IsNothing(lCommand) Then Return Nothing
                    Return TryCast(lCommand.GetValue(""), String)
                End Using
            End Using
        Catch ex As Exception
            Return Nothing
        End Try
    End Function

    ''' <summary>
    ''' The latest version of the program, read as text from the address in My.Settings.VersionUrl
    ''' (for example "1.2.3"). "" when it cannot be read within a few seconds.
    ''' </summary>
    Friend Function GetVersion() As String
        Try
            Dim lRequest As Net.HttpWebRequest = CType(Net.WebRequest.Create(My.Settings.VersionUrl), Net.HttpWebRequest)
            lRequest.Timeout = 5000
            Using lResponse As Net.WebResponse = lRequest.GetResponse()
                Using lReader As New StreamReader(lResponse.GetResponseStream())
                    Return lReader.ReadToEnd().Trim()
                End Using
            End Using
        Catch ex As Exception
            Return ""
        End Try
    End Function

    Friend Function Is64BitOperatingSystem() As Boolean
        Return Environment.Is64BitOperatingSystem
    End Function

#End Region

#Region " Colours and images "

    ''' <summary>The custom colours of the colour dialogs, as kept in the preferences.</summary>
    Friend Function GetCustomColors() As Integer()
        Dim lColors As New List(Of Integer)
        For Each lColor As Object In gPreferences.general.customColors.customColorCollection
            lColors.Add(CInt(lColor))
        Next
        Return lColors.ToArray
    End Function

    ''' <summary>Keeps the custom colours of a colour dialog in the preferences.</summary>
    Friend Sub SaveCustomColors(ByVal colors As Integer())
        gPreferences.general.customColors.customColorCollection.Clear()
        If IsNothing(colors) Then Exit Sub
        For Each lColor As Integer In colors
            gPreferences.general.customColors.customColorCollection.Add(lColor)
        Next
    End Sub

    Private ReadOnly mRandom As New Random

    ''' <summary>A random integer from min to max, both included.</summary>
    Friend Function RandomInteger(ByVal min As Integer, ByVal max As Integer) As Integer
        Return mRandom.Next(min, max + 1)
    End Function

    Friend Function RandomRGBColor() As Color
        Return Color.FromArgb(255, mRandom.Next(256), mRandom.Next(256), mRandom.Next(256))
    End Function

    ''' <summary>
    ''' Where to draw a marker bitmap of the given size so that it is centred on pos. posBitmap
    ''' names the marker ("noimg" for the placeholder); every marker is centred.
    ''' </summary>
    Friend Function GetBitmapPosition(ByVal posBitmap As String, ByVal size As Size, ByVal pos As Point) As Point
        Return New Point(pos.X - size.Width \ 2, pos.Y - size.Height \ 2)
    End Function

    ''' <summary>
    ''' The image of a balloon or frame for the theme: the light theme keeps it, the dark theme
    ''' gets its colours inverted. Nothing stays Nothing.
    ''' </summary>
    Friend Function ThemeBalloonImage(ByVal image As Image, ByVal theme As String) As Image
        If IsNothing(image) OrElse theme <> "dark" Then Return image
        Dim lBitmap As New Bitmap(image)
        For lX As Integer = 0 To lBitmap.Width - 1
            For lY As Integer = 0 To lBitmap.Height - 1
                Dim lColor As Color = lBitmap.GetPixel(lX, lY)
                lBitmap.SetPixel(lX, lY, Color.FromArgb(lColor.A, 255 - lColor.R, 255 - lColor.G, 255 - lColor.B))
            Next
        Next
        Return lBitmap
    End Function

#End Region

#Region " Text "

    ''' <summary>
    ''' The number that follows key in text, read with the US culture: "course=12.5;" with key
    ''' "course=" gives 12.5. A missing key or number gives Double.MinValue, which the callers take as missing.
    ''' </summary>
    Friend Function ExtractDecimalAfterKey(ByVal text As String, ByVal key As String) As Double
        If text = "" OrElse key = "" Then Return Double.MinValue
        Dim lStart As Integer = text.IndexOf(key, StringComparison.Ordinal)
        If lStart < 0 Then Return Double.MinValue
        lStart += key.Length
        Dim lEnd As Integer = lStart
        While lEnd < text.Length AndAlso (Char.IsDigit(text(lEnd)) OrElse text(lEnd) = "."c OrElse (lEnd = lStart AndAlso (text(lEnd) = "-"c OrElse text(lEnd) = "+"c)))
            lEnd += 1
        End While
        Dim lValue As Double
        If Double.TryParse(text.Substring(lStart, lEnd - lStart), NumberStyles.Float, gAppUSCultureInfo, lValue) Then Return lValue
        Return Double.MinValue
    End Function

    ''' <summary>Replaces every occurrence of oldValue in text, compared as comparison says.</summary>
    Friend Function StringReplace(ByVal text As String, ByVal oldValue As String, ByVal newValue As String, ByVal comparison As StringComparison) As String
        If text = "" OrElse oldValue = "" Then Return text
        Dim lResult As New Text.StringBuilder
        Dim lStart As Integer = 0
        Dim lFound As Integer = text.IndexOf(oldValue, lStart, comparison)
        While lFound >= 0
            lResult.Append(text, lStart, lFound - lStart).Append(newValue)
            lStart = lFound + oldValue.Length
            lFound = text.IndexOf(oldValue, lStart, comparison)
        End While
        Return lResult.Append(text, lStart, text.Length - lStart).ToString
    End Function

    ''' <summary>A new element of the KML 2.2 namespace in the given document.</summary>
    Friend Function KmlCreateElement(ByVal xml As Xml.XmlDocument, ByVal name As String) As Xml.XmlElement
        Return xml.CreateElement(name, "http://www.opengis.net/kml/2.2")
    End Function

#End Region

#Region " Preferences "

    ''' <summary>Adds an empty API key for a group of maps servers to the preferences.</summary>
    Private Sub AddApiKeyGroup(ByVal group As String)
        Dim lKey As New XsdPreferences.apiKeysType
        lKey.group = group
        lKey.apiKey = ""
        gPreferences.webMaps.apiKeysCollection.Add(lKey)
    End Sub

    ''' <summary>
    ''' Replaces the folder tokens in the preferences' paths: $ProgramFiles$ with the install
    ''' folder (DirParent of the program's folder) and $ApplicationData$ with the user's data
    ''' folder. Paths without a token are kept. A path with a token takes this system's separator:
    ''' images are opened by GDI+, which reads the name as given (MONO_IOMAP maps only managed
    ''' file access).
    ''' </summary>
    Friend Sub SetDirValuesPreferences()
        With gPreferences
            .initDir.okp = DirValue(.initDir.okp)
            .initDir.map = DirValue(.initDir.map)
            .initDir.gpx = DirValue(.initDir.gpx)
            .initDir.top = DirValue(.initDir.top)
            .initDir.pho = DirValue(.initDir.pho)
            .initDir.shp = DirValue(.initDir.shp)
            .initDir.iex = DirValue(.initDir.iex)
            For I As Integer = 0 To .maps.mapDirCollection.Count - 1
                .maps.mapDirCollection(I).directory = DirValue(.maps.mapDirCollection(I).directory)
            Next
            For I As Integer = 0 To .gpx.gpxDirCollection.Count - 1
                .gpx.gpxDirCollection(I).directory = DirValue(.gpx.gpxDirCollection(I).directory)
            Next
            .maps.northBitmap = DirValue(.maps.northBitmap)
            .waypoint.posBitmap = DirValue(.waypoint.posBitmap)
            .route.posBitmap = DirValue(.route.posBitmap)
            .track.endPosBitmap = DirValue(.track.endPosBitmap)
            .photo.posBitmap = DirValue(.photo.posBitmap)
            .mapIcon.posBitmap = DirValue(.mapIcon.posBitmap)
            .georef.posBitmap = DirValue(.georef.posBitmap)
            .georef.posBitmapWarn = DirValue(.georef.posBitmapWarn)
            .routing.startPosBitmap = DirValue(.routing.startPosBitmap)
            .routing.interPosBitmap = DirValue(.routing.interPosBitmap)
            .routing.endPosBitmap = DirValue(.routing.endPosBitmap)
            .navigation.posBitmap = DirValue(.navigation.posBitmap)
            .sounds.anchorAlarm = DirValue(.sounds.anchorAlarm)
            .sounds.wptApproach = DirValue(.sounds.wptApproach)
            .sounds.wptProximityApproach = DirValue(.sounds.wptProximityApproach)
        End With
    End Sub

    Private Function DirValue(ByVal value As String) As String
        If value = "" Then Return value
        If Not value.Contains("$") Then Return value
        Return value.Replace("$ProgramFiles$", DirParent(My.Application.Info.DirectoryPath)).Replace("$ApplicationData$", DirNoSlash(My.Computer.FileSystem.SpecialDirectories.CurrentUserApplicationData)).Replace("\"c, IO.Path.DirectorySeparatorChar)
    End Function

#End Region

End Module
