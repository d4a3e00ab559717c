' Prepares per-user data when the program starts, and opens files passed to an instance that is
' already running. At startup, a missing defs folder under the user application-data path counts
' as a first run for that folder. The data and defs folders beside the install directory are
' copied there. GetLastFiles then finds the newest sibling folder named major.minor.build, copies
' its preferences, index and recent-file lists, and merges its map-server settings. Preferences
' are loaded into the shared gPreferences, rewritten by SetNewValuesPreferences, saved back, and
' the previous version's dock layout is copied. The version string returned by GetLastFiles turns
' the path rewriting and the layout copy on; when it is empty or Nothing, both are skipped.
Imports System.IO

Namespace My
    Partial Friend Class MyApplication
        ''' <summary>
        ''' The order of steps matters: GetLastFiles may overwrite Preferences.xml, so it must
        ''' finish before that file is loaded into gPreferences.
        ''' </summary>
        Private Sub MyApplication_Startup(sender As Object, e As Microsoft.VisualBasic.ApplicationServices.StartupEventArgs) Handles Me.Startup

            ' Stays empty unless a migration happens, and an empty value turns off every
            ' version-based rewrite below.
            Dim lLastVersion As String = ""
            ' Three-part version such as 3.12.7 for major 3, minor 12, build 7. It uses the same
            ' form that GetLastFiles returns, because the two strings are swapped by plain text
            ' replacement.
            Dim lNewVersion As String = My.Application.Info.Version.Major.ToString & "." & My.Application.Info.Version.Minor.ToString & "." & My.Application.Info.Version.Build.ToString

            ' The defs folder marks that this app-data folder was already set up. Once it exists,
            ' neither the copy nor the migration runs again, so lLastVersion stays empty on later
            ' starts.
            If Not Directory.Exists(My.Computer.FileSystem.SpecialDirectories.CurrentUserApplicationData & "\defs\") Then
                CopyDirectory(DirParent(My.Application.Info.DirectoryPath) & "\data\data\", My.Computer.FileSystem.SpecialDirectories.CurrentUserApplicationData & "\data\", "Startup")
                CopyDirectory(DirParent(My.Application.Info.DirectoryPath) & "\data\defs\", My.Computer.FileSystem.SpecialDirectories.CurrentUserApplicationData & "\defs\", "Startup")
                ' GetLastFiles may return Nothing. VB compares Nothing as equal to an empty
                ' string, so the tests below treat that case as no migration.
                lLastVersion = GetLastFiles()
            End If

            ' On a first run this is either the copied default file or the previous version's file
            ' that GetLastFiles just copied over it.
            gPreferences = FunctionsXml.LoadPreferences(My.Computer.FileSystem.SpecialDirectories.CurrentUserApplicationData & "\defs\Preferences.xml")
            SetNewValuesPreferences(lLastVersion, lNewVersion)
            ' Saved straight away so the converted paths and extensions persist, and the next
            ' start reads the rewritten values.
            FunctionsXml.SavePreferences(gPreferences, My.Computer.FileSystem.SpecialDirectories.CurrentUserApplicationData & "\defs\Preferences.xml")

            ' The layout file sits under the per-version local data path, so a new version has
            ' none until one is copied from the previous version's folder.
            Dim lDockPanelFullName As String = System.Windows.Forms.Application.LocalUserAppDataPath & "\DockPanel1" & cExtXml
            If lLastVersion <> "" AndAlso Not File.Exists(lDockPanelFullName) Then
                ' The old path comes from text replacement. With new version 3.12.7 and last
                ' 3.12.5, ...\3.12.7\DockPanel1 becomes ...\3.12.5\DockPanel1, which works only if
                ' the path contains the version text.
                Dim lLastDockPanelFullName As String = lDockPanelFullName.Replace(lNewVersion, lLastVersion)
                Try
                    ' A failed copy is ignored, and startup continues without a copied layout.
                    If File.Exists(lLastDockPanelFullName) Then File.Copy(lLastDockPanelFullName, lDockPanelFullName, True)
                Catch ex As Exception

                End Try
            End If

            SetLanguage()

        End Sub

        ''' <summary>
        ''' Raised in the running instance when the program is launched again. That launch's
        ''' command-line arguments go to frmMdi.LoadFiles.
        ''' </summary>
        Private Sub MyApplication_StartupNextInstance(sender As Object, e As Microsoft.VisualBasic.ApplicationServices.StartupNextInstanceEventArgs) Handles Me.StartupNextInstance

            Dim lOkLoad As Boolean = False
            If e.CommandLine.Count > 0 Then
                lOkLoad = lOkLoad Or frmMdi.LoadFiles(e.CommandLine.ToArray)
            End If
            ' Refreshes status bars, menu, maps and file manager only when LoadFiles reports
            ' success. With no arguments, the running window is left unchanged.
            If lOkLoad Then
                frmMdi.StatusBarGpx()
                frmMdi.StatusBarTop()
                frmMdi.StatusBarPho()
                frmMdi.SetMenuMdi(True)
                frmMdi.DrawMapForms(True, True, True, True, True, True, True, Nothing)
                frmMdi.RefreshFileManager()
            End If

        End Sub

#Region " Preferences "

        ''' <summary>
        ''' Imports settings from the newest previous-version folder and returns its version as
        ''' major.minor.build. It returns Nothing when no folder qualifies, when its Preferences.xml
        ''' is missing or fails to load, or when that file cannot be copied. Failures while merging
        ''' map servers or copying lists are ignored and never change the result.
        ''' </summary>
        Private Function GetLastFiles() As String

            ' The parent of the app-data path holds one folder per version, including the current
            ' one, which is skipped below.
            Dim lDir As New DirectoryInfo(DirParent(My.Computer.FileSystem.SpecialDirectories.CurrentUserApplicationData))
            Dim lLastDir As DirectoryInfo = Nothing

            ' Starting at -1 lets the first valid folder, even 0.0.0, win the first comparison.
            Dim lLastMajor As Integer = -1
            Dim lLastMinor As Integer = -1
            Dim lLastBuild As Integer = -1

            For Each lSubDir As DirectoryInfo In lDir.GetDirectories
                ' Skips the current version's own folder, which was just filled from the install
                ' data.
                If DirSlash(lSubDir.FullName) <> DirSlash(My.Computer.FileSystem.SpecialDirectories.CurrentUserApplicationData) Then
                    Dim lLastSlash As Integer = lSubDir.FullName.LastIndexOf("\")
                    If lLastSlash >= 0 Then
                        Dim lProgramDirParts() As String = lSubDir.FullName.Substring(lLastSlash + 1).Split("."c)
                        If lProgramDirParts.Length = 3 Then
                            If Integer.TryParse(lProgramDirParts(0), 0) Then
                                If Integer.TryParse(lProgramDirParts(1), 0) Then
                                    If Integer.TryParse(lProgramDirParts(2), 0) Then
                                        ' Keeps the highest version by comparing major, then
                                        ' minor, then build. Visiting 3.9.4 then 3.12.0 keeps
                                        ' 3.12.0, since majors tie and 12 > 9; a later 3.11.8 is
                                        ' ignored. The order in which GetDirectories returns
                                        ' folders does not change the winner.
                                        If CInt(lProgramDirParts(0)) > lLastMajor Then
                                            lLastMajor = CInt(lProgramDirParts(0))
                                            lLastMinor = CInt(lProgramDirParts(1))
                                            lLastBuild = CInt(lProgramDirParts(2))
                                            lLastDir = lSubDir
                                        ElseIf CInt(lProgramDirParts(0)) = lLastMajor And CInt(lProgramDirParts(1)) > lLastMinor Then
                                            lLastMinor = CInt(lProgramDirParts(1))
                                            lLastBuild = CInt(lProgramDirParts(2))
                                            lLastDir = lSubDir
                                        ElseIf CInt(lProgramDirParts(0)) = lLastMajor And CInt(lProgramDirParts(1)) = lLastMinor And CInt(lProgramDirParts(2)) > lLastBuild Then
                                            lLastBuild = CInt(lProgramDirParts(2))
                                            lLastDir = lSubDir
                                        End If
                                    End If
                                End If
                            End If
                        End If
                    End If
                End If
            Next

            If IsNothing(lLastDir) Then
                GetLastFiles = Nothing
            Else
                Dim lLastPrefPathFileName As String = DirSlash(lLastDir.FullName) & "\defs\Preferences.xml"
                If Not File.Exists(lLastPrefPathFileName) Then
                    GetLastFiles = Nothing
                Else
                    ' load preferences
                    Try
                        ' Loaded only to check that the file parses, and the result is discarded.
                        ' An exception abandons the migration before the current Preferences.xml
                        ' is overwritten.
                        FunctionsXml.LoadPreferences(lLastPrefPathFileName)
                    Catch ex As Exception
                        GetLastFiles = Nothing
                        Exit Function
                    End Try
                    ' copy preferences
                    Try
                        ' Overwrites the freshly copied default. If the copy fails, Nothing is
                        ' returned and no further file is imported.
                        File.Copy(lLastPrefPathFileName, DirSlash(My.Computer.FileSystem.SpecialDirectories.CurrentUserApplicationData) & "\defs\Preferences.xml", True)
                    Catch ex As Exception
                        GetLastFiles = Nothing
                        Exit Function
                    End Try

                    Try
                        ' MapsServers.xml is merged rather than copied, so the new server list is
                        ' kept and only per-server choices from the old file carry over.
                        Dim lMapsServers As XsdMapsServers.mapsServers = FunctionsXml.LoadMapsServers(My.Computer.FileSystem.SpecialDirectories.CurrentUserApplicationData & "\defs\MapsServers.xml")
                        Dim lLastMapsServer As XsdMapsServers.mapsServers = FunctionsXml.LoadMapsServers(DirSlash(lLastDir.FullName) & "\defs\MapsServers.xml")
                        For I As Integer = 0 To lLastMapsServer.mapsServerCollection.Count - 1
                            Dim lLastMapsI As XsdMapsServers.mapsServerType = lLastMapsServer.mapsServerCollection.Item(I)
                            Dim lMapsI As XsdMapsServers.mapsServerType = FunctionsXml.GetMapServer(lMapsServers, lLastMapsI.name)
                            If Not IsNothing(lMapsI) Then
                                ' Coordinates move over only when both are non-zero, so an old
                                ' entry with latitude or longitude 0 keeps the new file's
                                ' position. The active flag is always copied for servers found by
                                ' name.
                                If (lLastMapsI.lat <> 0 And lLastMapsI.lon <> 0) Then
                                    lMapsI.lat = lLastMapsI.lat
                                    lMapsI.lon = lLastMapsI.lon
                                End If
                                lMapsI.active = lLastMapsI.active
                            End If
                        Next
                        For I As Integer = 0 To lLastMapsServer.mapsServerCollection.Count - 1
                            Dim lLastMapsI As XsdMapsServers.mapsServerType = lLastMapsServer.mapsServerCollection.Item(I)
                            ' Adds old custom servers that the new list lacks by name, except the
                            ' two named Geoportale entries. Each name is looked up in the growing
                            ' list, so a custom name repeated in the old file is added once.
                            If lLastMapsI.custom AndAlso Not (lLastMapsI.name = "Geoportale italiano - Numeri civici" Or lLastMapsI.name = "Geoportale italiano - Toponimi") AndAlso IsNothing(FunctionsXml.GetMapServer(lMapsServers, lLastMapsI.name)) Then
                                lMapsServers.mapsServerCollection.Add(lLastMapsI)
                            End If
                        Next
                        ' An exception anywhere in this block is swallowed, and the copied
                        ' MapsServers.xml stays as it was if the failure comes before this save.
                        FunctionsXml.SaveMapsServers(lMapsServers, My.Computer.FileSystem.SpecialDirectories.CurrentUserApplicationData & "\defs\MapsServers.xml")
                    Catch ex As Exception

                    End Try

                    ' Each list is copied whole, and a missing or failing file is skipped without
                    ' affecting the others.
                    CopyLastFile(lLastDir, "IndexedMaps.xml")
                    CopyLastFile(lLastDir, "IndexedGpxs.xml")
                    CopyLastFile(lLastDir, "RecentFilesPrj.xml")
                    CopyLastFile(lLastDir, "RecentFilesMap.xml")
                    CopyLastFile(lLastDir, "RecentFilesGpx.xml")
                    CopyLastFile(lLastDir, "RecentFilesTop.xml")
                    CopyLastFile(lLastDir, "RecentFilesPho.xml")

                    ' Rebuilt from the parsed integers, e.g. 3.12.5. The caller uses it as the
                    ' text to find in stored paths.
                    GetLastFiles = lLastMajor.ToString & "." & lLastMinor.ToString & "." & lLastBuild.ToString

                End If
            End If

        End Function

        ''' <summary>
        ''' Copies one file from the old version's defs folder into the current one, overwriting it.
        ''' A missing source or a failed copy leaves the current file untouched.
        ''' </summary>
        Private Sub CopyLastFile(ByVal lLastDir As DirectoryInfo, ByVal lFileToCopy As String)

            Dim lLastFullName As String = DirSlash(lLastDir.FullName) & "\defs\" & lFileToCopy
            If File.Exists(lLastFullName) Then
                Try
                    File.Copy(lLastFullName, DirSlash(My.Computer.FileSystem.SpecialDirectories.CurrentUserApplicationData) & "\defs\" & lFileToCopy, True)
                Catch ex As Exception

                End Try
            End If

        End Sub

        ''' <summary>
        ''' Adjusts gPreferences in place for this version. With an empty lLastVersion, only the
        ''' steps before the If run.
        ''' </summary>
        Private Sub SetNewValuesPreferences(ByVal lLastVersion As String, ByVal lNewVersion As String)

            SetDefaultValuePreferences()

            ' Converts .bmp to .png only for bitmaps inside the program's own bitmaps folder, e.g.
            ' ...\OkMap\data\bitmaps\north.bmp becomes north.png, while images elsewhere keep
            ' their extension. Replace changes every .bmp in the string, and the routing bitmaps
            ' are not part of this step.
            If gPreferences.maps.northBitmap.Contains("\OkMap\data\bitmaps\") Then gPreferences.maps.northBitmap = gPreferences.maps.northBitmap.Replace(".bmp", ".png")
            If gPreferences.waypoint.posBitmap.Contains("\OkMap\data\bitmaps\") Then gPreferences.waypoint.posBitmap = gPreferences.waypoint.posBitmap.Replace(".bmp", ".png")
            If gPreferences.route.posBitmap.Contains("\OkMap\data\bitmaps\") Then gPreferences.route.posBitmap = gPreferences.route.posBitmap.Replace(".bmp", ".png")
            If gPreferences.track.endPosBitmap.Contains("\OkMap\data\bitmaps\") Then gPreferences.track.endPosBitmap = gPreferences.track.endPosBitmap.Replace(".bmp", ".png")
            If gPreferences.photo.posBitmap.Contains("\OkMap\data\bitmaps\") Then gPreferences.photo.posBitmap = gPreferences.photo.posBitmap.Replace(".bmp", ".png")
            If gPreferences.mapIcon.posBitmap.Contains("\OkMap\data\bitmaps\") Then gPreferences.mapIcon.posBitmap = gPreferences.mapIcon.posBitmap.Replace(".bmp", ".png")
            If gPreferences.georef.posBitmap.Contains("\OkMap\data\bitmaps\") Then gPreferences.georef.posBitmap = gPreferences.georef.posBitmap.Replace(".bmp", ".png")
            If gPreferences.georef.posBitmapWarn.Contains("\OkMap\data\bitmaps\") Then gPreferences.georef.posBitmapWarn = gPreferences.georef.posBitmapWarn.Replace(".bmp", ".png")
            If gPreferences.navigation.posBitmap.Contains("\OkMap\data\bitmaps\") Then gPreferences.navigation.posBitmap = gPreferences.navigation.posBitmap.Replace(".bmp", ".png")

            SetDirValuesPreferences()

            ' Guards every Replace below, since String.Replace throws when the search string is
            ' empty or Nothing.
            If lLastVersion <> "" Then
                ' Replaces every occurrence of the old version text anywhere in the path.
                ' Migrating from 3.12.5 to 3.12.7 turns ...\3.12.5\maps into ...\3.12.7\maps.
                gPreferences.initDir.okp = gPreferences.initDir.okp.Replace(lLastVersion, lNewVersion)
                gPreferences.initDir.map = gPreferences.initDir.map.Replace(lLastVersion, lNewVersion)
                gPreferences.initDir.gpx = gPreferences.initDir.gpx.Replace(lLastVersion, lNewVersion)
                gPreferences.initDir.top = gPreferences.initDir.top.Replace(lLastVersion, lNewVersion)
                gPreferences.initDir.pho = gPreferences.initDir.pho.Replace(lLastVersion, lNewVersion)
                gPreferences.initDir.shp = gPreferences.initDir.shp.Replace(lLastVersion, lNewVersion)
                gPreferences.initDir.iex = gPreferences.initDir.iex.Replace(lLastVersion, lNewVersion)
                For I As Integer = 0 To gPreferences.maps.mapDirCollection.Count - 1
                    gPreferences.maps.mapDirCollection(I).directory = gPreferences.maps.mapDirCollection(I).directory.Replace(lLastVersion, lNewVersion)
                Next
                gPreferences.maps.northBitmap = gPreferences.maps.northBitmap.Replace(lLastVersion, lNewVersion)
                For I As Integer = 0 To gPreferences.gpx.gpxDirCollection.Count - 1
                    gPreferences.gpx.gpxDirCollection(I).directory = gPreferences.gpx.gpxDirCollection(I).directory.Replace(lLastVersion, lNewVersion)
                Next
                gPreferences.waypoint.posBitmap = gPreferences.waypoint.posBitmap.Replace(lLastVersion, lNewVersion)
                gPreferences.route.posBitmap = gPreferences.route.posBitmap.Replace(lLastVersion, lNewVersion)
                gPreferences.track.endPosBitmap = gPreferences.track.endPosBitmap.Replace(lLastVersion, lNewVersion)
                gPreferences.photo.posBitmap = gPreferences.photo.posBitmap.Replace(lLastVersion, lNewVersion)
                gPreferences.mapIcon.posBitmap = gPreferences.mapIcon.posBitmap.Replace(lLastVersion, lNewVersion)
                gPreferences.georef.posBitmap = gPreferences.georef.posBitmap.Replace(lLastVersion, lNewVersion)
                gPreferences.georef.posBitmapWarn = gPreferences.georef.posBitmapWarn.Replace(lLastVersion, lNewVersion)
                gPreferences.routing.startPosBitmap = gPreferences.routing.startPosBitmap.Replace(lLastVersion, lNewVersion)
                gPreferences.routing.interPosBitmap = gPreferences.routing.interPosBitmap.Replace(lLastVersion, lNewVersion)
                gPreferences.routing.endPosBitmap = gPreferences.routing.endPosBitmap.Replace(lLastVersion, lNewVersion)
                gPreferences.navigation.posBitmap = gPreferences.navigation.posBitmap.Replace(lLastVersion, lNewVersion)
                gPreferences.sounds.anchorAlarm = gPreferences.sounds.anchorAlarm.Replace(lLastVersion, lNewVersion)
                gPreferences.sounds.wptApproach = gPreferences.sounds.wptApproach.Replace(lLastVersion, lNewVersion)
                gPreferences.sounds.wptProximityApproach = gPreferences.sounds.wptProximityApproach.Replace(lLastVersion, lNewVersion)

                ' Must run after the version step: a path that pointed into the old version's
                ' app-data folder now starts with the current app-data folder, and is redirected
                ' here to the data folder beside the install directory. The initDir entries and
                ' the map and gpx folder lists are not redirected.
                gPreferences.maps.northBitmap = gPreferences.maps.northBitmap.Replace(DirSlash(My.Computer.FileSystem.SpecialDirectories.CurrentUserApplicationData), DirParent(My.Application.Info.DirectoryPath) & "\data\")
                gPreferences.waypoint.posBitmap = gPreferences.waypoint.posBitmap.Replace(DirSlash(My.Computer.FileSystem.SpecialDirectories.CurrentUserApplicationData), DirParent(My.Application.Info.DirectoryPath) & "\data\")
                gPreferences.route.posBitmap = gPreferences.route.posBitmap.Replace(DirSlash(My.Computer.FileSystem.SpecialDirectories.CurrentUserApplicationData), DirParent(My.Application.Info.DirectoryPath) & "\data\")
                gPreferences.track.endPosBitmap = gPreferences.track.endPosBitmap.Replace(DirSlash(My.Computer.FileSystem.SpecialDirectories.CurrentUserApplicationData), DirParent(My.Application.Info.DirectoryPath) & "\data\")
                gPreferences.photo.posBitmap = gPreferences.photo.posBitmap.Replace(DirSlash(My.Computer.FileSystem.SpecialDirectories.CurrentUserApplicationData), DirParent(My.Application.Info.DirectoryPath) & "\data\")
                gPreferences.mapIcon.posBitmap = gPreferences.mapIcon.posBitmap.Replace(DirSlash(My.Computer.FileSystem.SpecialDirectories.CurrentUserApplicationData), DirParent(My.Application.Info.DirectoryPath) & "\data\")
                gPreferences.georef.posBitmap = gPreferences.georef.posBitmap.Replace(DirSlash(My.Computer.FileSystem.SpecialDirectories.CurrentUserApplicationData), DirParent(My.Application.Info.DirectoryPath) & "\data\")
                gPreferences.georef.posBitmapWarn = gPreferences.georef.posBitmapWarn.Replace(DirSlash(My.Computer.FileSystem.SpecialDirectories.CurrentUserApplicationData), DirParent(My.Application.Info.DirectoryPath) & "\data\")
                gPreferences.routing.startPosBitmap = gPreferences.routing.startPosBitmap.Replace(DirSlash(My.Computer.FileSystem.SpecialDirectories.CurrentUserApplicationData), DirParent(My.Application.Info.DirectoryPath) & "\data\")
                gPreferences.routing.interPosBitmap = gPreferences.routing.interPosBitmap.Replace(DirSlash(My.Computer.FileSystem.SpecialDirectories.CurrentUserApplicationData), DirParent(My.Application.Info.DirectoryPath) & "\data\")
                gPreferences.routing.endPosBitmap = gPreferences.routing.endPosBitmap.Replace(DirSlash(My.Computer.FileSystem.SpecialDirectories.CurrentUserApplicationData), DirParent(My.Application.Info.DirectoryPath) & "\data\")
                gPreferences.navigation.posBitmap = gPreferences.navigation.posBitmap.Replace(DirSlash(My.Computer.FileSystem.SpecialDirectories.CurrentUserApplicationData), DirParent(My.Application.Info.DirectoryPath) & "\data\")

                ' Sound file paths get the same redirection as the bitmap paths.
                gPreferences.sounds.anchorAlarm = gPreferences.sounds.anchorAlarm.Replace(DirSlash(My.Computer.FileSystem.SpecialDirectories.CurrentUserApplicationData), DirParent(My.Application.Info.DirectoryPath) & "\data\")
                gPreferences.sounds.wptApproach = gPreferences.sounds.wptApproach.Replace(DirSlash(My.Computer.FileSystem.SpecialDirectories.CurrentUserApplicationData), DirParent(My.Application.Info.DirectoryPath) & "\data\")
                gPreferences.sounds.wptProximityApproach = gPreferences.sounds.wptProximityApproach.Replace(DirSlash(My.Computer.FileSystem.SpecialDirectories.CurrentUserApplicationData), DirParent(My.Application.Info.DirectoryPath) & "\data\")
            End If

        End Sub

#End Region

    End Class
End Namespace
