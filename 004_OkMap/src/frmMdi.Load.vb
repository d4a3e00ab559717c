' Startup and first-show logic for the main MDI window. Load starts a background worker, hides the
' window, shows a floating splash form, and fills a long list of shared globals from XML
' definition files under the user's application-data "defs" folder. It then resolves directories,
' datums and projections, initializes GDAL, DEM files, the layout and the status bar. Finally it
' shows the window, closes the splash, opens files passed on the command line or the last session,
' and shows optional forms. Shown runs afterwards to count startups, may show a prompt dialog, and
' saves preferences, which also persists any default that Load added to them.
Imports System.ComponentModel
Imports Cartography
Imports WeifenLuo.WinFormsUI.Docking
Imports WinForm
Imports XsdRibbonSettings

Partial Friend Class frmMdi
    Inherits WinForm.FormPlus

    ''' <summary>
    ''' Declared WithEvents so its events can be bound with Handles clauses; Load creates it and
    ''' starts it as its very first step.
    ''' </summary>
    Private WithEvents mBackgroundWorker1 As BackgroundWorker

    ''' <summary>
    ''' Runs once when the form loads. The order of steps matters: globals read by later steps
    ''' (OSGeo4W dir, datums, GDAL loads, preferences) are set first, and the splash form stays open
    ''' until the main window is made visible. Any exception that is not caught by one of the inner
    ''' handlers reaches the outer Catch, which reports it and ends the process.
    ''' </summary>
    Private Sub frm_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        Try


            '----------------
            'Keep application visible
            mBackgroundWorker1 = New BackgroundWorker
            ' Cancellation is enabled so the running worker can be stopped with CancelAsync.
            mBackgroundWorker1.WorkerSupportsCancellation = True
            ' Started before the window is hidden, so the worker is already running on its own
            ' thread during the rest of loading.
            mBackgroundWorker1.RunWorkerAsync()
            '----------------

            '----------------
            'Non visibile
            Me.Visible = False
            '----------------

            '----------------
            'Set old tick counter refresh
            mOldTickRefresh = 0
            '----------------

            '----------------
            'Setting globals
            App.gMachineCode = App.GetMachineCode()
            ' The second machine code is the first one with the letter X appended.
            App.gMachineCode2 = App.gMachineCode & "X"
            ' Registration code and password are joined into one string with a pipe between them.
            App.gRegistrationData = App.gPreferences.registration.code & "|" & App.gPreferences.registration.password
            '----------------

            '----------------
            'Theme
            DockPanel1.DocumentStyle = DocumentStyle.DockingWindow
            ' Builds a new Font from the current strip font's family, size, style and unit, so its
            ' values stay the same.
            DockPanel1.Theme.Skin.DockPaneStripSkin.TextFont = New Font(DockPanel1.Theme.Skin.DockPaneStripSkin.TextFont.FontFamily, DockPanel1.Theme.Skin.DockPaneStripSkin.TextFont.Size, DockPanel1.Theme.Skin.DockPaneStripSkin.TextFont.Style, DockPanel1.Theme.Skin.DockPaneStripSkin.TextFont.Unit)
            '----------------


            '----------------
            'Load ribbon settings
            Dim xSettingsFolder As String = My.Computer.FileSystem.SpecialDirectories.CurrentUserApplicationData & "\defs\RibbonSettings.xml"
            ' The ribbon settings must be assigned here because the quick-menu steps that follow
            ' run straight after this load.
            mRibbonSettings = FunctionsXml.LoadRibbonSettings(xSettingsFolder)
            '----------------

            '----------------
            'Ribbon Quick menu
            DefineRibbonQuickMenu()
            ' The quick menu is defined first, then its checked states and controls are set, and
            ' event handlers are attached last.
            SetRibbonQuickMenuChecked()
            SetRibbonQuickMenuControls()
            AddHandlerQuickMenu()
            '----------------

            '----------------
            'Loading application settings
            Dim xfrm = New frmMdiSplash
            ' Shows the floating splash form; each ShowActivities call below sends it a message
            ' naming the current step, and it is closed only after the main window becomes visible
            ' again.
            VisualizzaForm(xfrm, Nothing, DockState.Float, Nothing, True)
            ShowActivities(xfrm, My.Resources.Messages.Initializing)
            '----------------

            '----------------
            'Default maps directorY
            If gPreferences.maps.mapDirCollection.Count = 0 Then
                ' When no map directories are configured, one default entry is added pointing to
                ' the data\maps folder under application data, with subdirectories included. This
                ' changes gPreferences itself, so the entry is written out when Shown saves the
                ' preferences.
                Dim xMapDir As New XsdPreferences.dirType
                With xMapDir
                    .directory = (My.Computer.FileSystem.SpecialDirectories.CurrentUserApplicationData & "\data\maps\")
                    .includeSubdirectories = True
                End With
                gPreferences.maps.mapDirCollection.Add(xMapDir)
            End If
            '----------------

            '----------------
            'DIR OSGEO4W
            gDirOSGeo4W = If(My.Settings.OSGeo4WDir <> "", My.Settings.OSGeo4WDir, System.IO.Path.Combine(IO.Directory.GetParent(Application.StartupPath).FullName, "OSGeo4W"))
            ' gDirOSGeo4W is the configured setting when non-empty; otherwise it is an OSGeo4W
            ' folder beside the startup folder, for example startup folder ...\App\bin gives
            ' ...\App\OSGeo4W. The prerequisites text is read whole from the defs folder.
            Dim xStreamReader = New IO.StreamReader(My.Computer.FileSystem.SpecialDirectories.CurrentUserApplicationData & "\defs\OSGeo4WPrerequisites.txt")
            gOSGeo4WPrerequisites = xStreamReader.ReadToEnd()
            xStreamReader.Close()
            ' Every "{0}" placeholder in the text is replaced with the resolved OSGeo4W directory,
            ' and a line break is appended at the end.
            gOSGeo4WPrerequisites = gOSGeo4WPrerequisites.Replace("{0}", gDirOSGeo4W)
            gOSGeo4WPrerequisites += vbCrLf
            '----------------

            '----------------
            'LOAD CONVERSION UNITS
            ShowActivities(xfrm, My.Resources.Messages.LoadingConversionUnits)
            gConversionUnits = FunctionsXml.LoadConversionUnits(My.Computer.FileSystem.SpecialDirectories.CurrentUserApplicationData & "\defs\ConversionUnits.xml")
            '----------------

            '----------------
            'LOAD DATUM
            ShowActivities(xfrm, My.Resources.Messages.LoadingDatum)
            gDatums = FunctionsXml.LoadDatums(My.Computer.FileSystem.SpecialDirectories.CurrentUserApplicationData & "\defs\Datums.xml")
            ' Datums are sorted in place with the DatumsSortByDeprecated comparer right after
            ' loading, before any lookup by id further down.
            gDatums.datumCollection.Sort(New DatumsSortByDeprecated)
            '----------------

            '----------------
            'LOAD PROJECTION PRESETS
            ShowActivities(xfrm, My.Resources.Messages.LoadingPresetsDatum)
            gProjectionPresets = FunctionsXml.LoadProjectionPresets(My.Computer.FileSystem.SpecialDirectories.CurrentUserApplicationData & "\defs\ProjectionPresets.xml")
            ' Presets are sorted the same way with their own comparer.
            gProjectionPresets.projectionPresetCollection.Sort(New ProjectionPresetsSortByDeprecated)
            '----------------

            '----------------
            'LOAD PROJECTION
            ShowActivities(xfrm, My.Resources.Messages.LoadingProjections)
            gProjections = FunctionsXml.LoadProjections(My.Computer.FileSystem.SpecialDirectories.CurrentUserApplicationData & "\defs\Projections.xml")
            '----------------

            '----------------
            'LOAD SYMBOLS
            ShowActivities(xfrm, My.Resources.Messages.LoadingSymbols)
            gSymbols = FunctionsXml.LoadSymbols(My.Computer.FileSystem.SpecialDirectories.CurrentUserApplicationData & "\defs\Symbols.xml")
            '----------------

            '----------------
            'LOAD IGP DATA
            ShowActivities(xfrm, My.Resources.Messages.LoadingDemFtpFiles)
            gDemFtpFiles = FunctionsXml.LoadDemFtpFiles(My.Computer.FileSystem.SpecialDirectories.CurrentUserApplicationData & "\defs\DemFtpFiles.xml")
            '----------------

            '----------------
            'LOAD GPSS
            ShowActivities(xfrm, My.Resources.Messages.LoadingGpss)
            gGpss = FunctionsXml.LoadGpss(My.Computer.FileSystem.SpecialDirectories.CurrentUserApplicationData & "\defs\Gpss.xml")
            '----------------

            '----------------
            'LOAD GPXLOADS
            ShowActivities(xfrm, My.Resources.Messages.LoadingGpxLoads)
            gGpxLoads = FunctionsXml.LoadGpxLoads(My.Computer.FileSystem.SpecialDirectories.CurrentUserApplicationData & "\defs\GpxLoads.xml")
            '----------------

            '----------------
            'LOAD GPXSAVES
            ShowActivities(xfrm, My.Resources.Messages.LoadingGpxSaves)
            gGpxSaves = FunctionsXml.LoadGpxSaves(My.Computer.FileSystem.SpecialDirectories.CurrentUserApplicationData & "\defs\GpxSaves.xml")
            '----------------

            '----------------
            'LOAD GDALLOADS
            ShowActivities(xfrm, My.Resources.Messages.LoadingGdalLoads)
            gGdalLoads = FunctionsXml.LoadGdalLoads(My.Computer.FileSystem.SpecialDirectories.CurrentUserApplicationData & "\defs\GdalLoads.xml")
            '----------------

            '----------------
            'LOAD GDALSAVES
            ShowActivities(xfrm, My.Resources.Messages.LoadingGdalSaves)
            gGdalSaves = FunctionsXml.LoadGdalSaves(My.Computer.FileSystem.SpecialDirectories.CurrentUserApplicationData & "\defs\GdalSaves.xml")
            '----------------

            '----------------
            'LOAD INDEXEDMAPS
            Dim xFileIndexedMaps = New IO.FileInfo(My.Computer.FileSystem.SpecialDirectories.CurrentUserApplicationData & "\defs\IndexedMaps.xml")
            ' Indexed maps are loaded only when the file exists. If it does not, gIndexedMaps
            ' keeps whatever value it already had, and no splash message is shown.
            If xFileIndexedMaps.Exists Then
                ShowActivities(xfrm, My.Resources.Messages.LoadingIndexedMaps)
                gIndexedMaps = FunctionsXml.LoadIndexedMaps(My.Computer.FileSystem.SpecialDirectories.CurrentUserApplicationData & "\defs\IndexedMaps.xml")
            End If
            '----------------

            '----------------
            'LOAD INDEXEDGPXS
            Dim xFileIndexedGpxs = New IO.FileInfo(My.Computer.FileSystem.SpecialDirectories.CurrentUserApplicationData & "\defs\IndexedGpxs.xml")
            ' Same existence check for indexed GPX files.
            If xFileIndexedGpxs.Exists Then
                ShowActivities(xfrm, My.Resources.Messages.LoadingIndexedGpxs)
                gIndexedGpxs = FunctionsXml.LoadIndexedGpxs(My.Computer.FileSystem.SpecialDirectories.CurrentUserApplicationData & "\defs\IndexedGpxs.xml")
            End If
            '----------------

            '----------------
            'LOAD MAPSERVERS
            ShowActivities(xfrm, My.Resources.Messages.LoadingMapsServers)
            gMapsServers = FunctionsXml.LoadMapsServers(My.Computer.FileSystem.SpecialDirectories.CurrentUserApplicationData & "\defs\MapsServers.xml")
            '----------------

            '----------------
            'LOAD RECENTFILES
            ShowActivities(xfrm, My.Resources.Messages.LoadingRecentFiles)
            ' Five separate recent-file lists use the same loader with different files, under a
            ' single splash message.
            gRecentFilesPrj = FunctionsXml.LoadRecentFiles(My.Computer.FileSystem.SpecialDirectories.CurrentUserApplicationData & "\defs\RecentFilesPrj.xml")
            gRecentFilesMap = FunctionsXml.LoadRecentFiles(My.Computer.FileSystem.SpecialDirectories.CurrentUserApplicationData & "\defs\RecentFilesMap.xml")
            gRecentFilesGpx = FunctionsXml.LoadRecentFiles(My.Computer.FileSystem.SpecialDirectories.CurrentUserApplicationData & "\defs\RecentFilesGpx.xml")
            gRecentFilesTop = FunctionsXml.LoadRecentFiles(My.Computer.FileSystem.SpecialDirectories.CurrentUserApplicationData & "\defs\RecentFilesTop.xml")
            gRecentFilesPho = FunctionsXml.LoadRecentFiles(My.Computer.FileSystem.SpecialDirectories.CurrentUserApplicationData & "\defs\RecentFilesPho.xml")
            '----------------

            '----------------
            'DELETE TEMP FOLDERS
            ShowActivities(xfrm, My.Resources.Messages.LoadingDeleteTempFolders)
            ' Deletes the temp folder recursively. Any error, such as a locked file, is swallowed
            ' so startup goes on with the folder left as it is.
            Dim xDir = Application.UserAppDataPath & "\temp\"
            If IO.Directory.Exists(xDir) Then
                Try
                    IO.Directory.Delete(xDir, True)
                Catch ex As Exception
                End Try
            End If
            '----------------

            '----------------
            'DELETE UNDO FOLDERS
            Dim xDirUndo = Application.UserAppDataPath & "\undo\"
            ' The undo folder is cleared the same way, before the undo state is reset further
            ' down.
            If IO.Directory.Exists(xDirUndo) Then
                Try
                    IO.Directory.Delete(xDirUndo, True)
                Catch ex As Exception
                End Try
            End If
            '----------------

            '----------------
            'GPXLOAD EXTENSION
            gGpxLoadExtensions = "|"
            ' Builds a pipe-delimited list with a pipe on both sides of every extension. For
            ' example, loads with extensions gpx and kml give "|gpx|kml|"; with no loads the
            ' string stays "|".
            For xEr = 0 To gGpxLoads.gpxLoadCollection.Count - 1
                gGpxLoadExtensions += gGpxLoads.gpxLoadCollection.Item(xEr).fileExtension + "|"
            Next
            '----------------

            '----------------
            'DEFINE DEM PATH
            gDirDem = (My.Computer.FileSystem.SpecialDirectories.CurrentUserApplicationData & "\data\dem\")
            ' The DEM directory defaults to data\dem under application data. It is replaced by the
            ' configured SRTM directory only when that directory exists. An exception from an
            ' invalid path is swallowed, which leaves the default in place.
            If gPreferences.demAv.directorySRTM <> "" Then
                Try
                    Dim xDirectoryInfo = New IO.DirectoryInfo(gPreferences.demAv.directorySRTM)
                    If xDirectoryInfo.Exists Then
                        gDirDem = App.DirSlash(gPreferences.demAv.directorySRTM)
                    End If
                Catch ex As Exception
                End Try
            End If
            '----------------

            '----------------
            'DEFINE PHO PATH
            gDirPho = (My.Computer.FileSystem.SpecialDirectories.CurrentUserApplicationData & "\data\pho\")
            ' The photo directory follows the same rule: the default is used unless the configured
            ' folder exists.
            If gPreferences.photo.directory <> "" Then
                Try
                    Dim xDirectoryInfo = New IO.DirectoryInfo(gPreferences.photo.directory)
                    If xDirectoryInfo.Exists Then
                        gDirPho = App.DirSlash(gPreferences.photo.directory)
                    End If
                Catch ex As Exception
                End Try
            End If
            '----------------

            '----------------
            'DEFINE PATH FILE DEMFLP
            gFileDemFtp = Cartography.FunctionsDem.GetFileDemFtp()
            '----------------

            '----------------
            'Undo action initialization
            If gPreferences.general.undoRedoOnGpxChanges Then
                ' Undo/redo state is reset only when undo on GPX changes is enabled in the
                ' preferences.
                FunctionsGpx.UndoRedoResetAction()
            End If
            '----------------

            '----------------
            '.INIT FOLDER
            gInitDirOkp = gPreferences.initDir.okp
            ' The starting folders for the file dialogs are copied from preferences into their own
            ' globals.
            gInitDirMap = gPreferences.initDir.map
            gInitDirGpx = gPreferences.initDir.gpx
            gInitDirTop = gPreferences.initDir.top
            gInitDirPho = gPreferences.initDir.pho
            gInitDirShp = gPreferences.initDir.shp
            gInitDirIex = gPreferences.initDir.iex
            '----------------

            '----------------
            'DATUMS
            ShowActivities(xfrm, My.Resources.Messages.SetStandardDatum)
            ' The standard and GPX datums both use the fixed id 6326. The GPS and NMEA datums use
            ' the ids stored in their transfer preferences.
            gStdDatum = Cartography.FunctionsXml.GetDatumById(gDatums, 6326)
            gGpxDatum = Cartography.FunctionsXml.GetDatumById(gDatums, 6326)
            gGpsDatum = Cartography.FunctionsXml.GetDatumById(gDatums, gPreferences.gpsSerial.transferDatum.idDatum)
            gNmeDatum = Cartography.FunctionsXml.GetDatumById(gDatums, gPreferences.nmea.transferDatum.idDatum)
            ' The default datum is set only when the default projection exists, has a datum, and
            ' pidDatumSpecified is true; otherwise it is Nothing.
            If Not IsNothing(gPreferences.general.defProj) AndAlso Not IsNothing(gPreferences.general.defProj.datum) AndAlso gPreferences.general.defProj.datum.pidDatumSpecified Then
                gDefDatum = Cartography.FunctionsXml.GetDatumById(gDatums, gPreferences.general.defProj.datum.idDatum)
            Else
                gDefDatum = Nothing
            End If
            ' The default preset and projection are both taken from the preference preset when it
            ' has a projection name, or both set to Nothing together, so they always agree.
            If Not IsNothing(gPreferences.general.defProj) AndAlso Not IsNothing(gPreferences.general.defProj.projectionPreset) AndAlso Not IsNothing(gPreferences.general.defProj.projectionPreset.projection.name) Then
                gDefProjectionPreset = FunctionsMap.CopyProjectionPreset(gPreferences.general.defProj.projectionPreset)
                gDefProjection = FunctionsMap.CopyProjection(gPreferences.general.defProj.projectionPreset.projection)
            Else
                gDefProjectionPreset = Nothing
                gDefProjection = Nothing
            End If
            '----------------

            '----------------
            'Initialize units and conversion units
            ShowActivities(xfrm, My.Resources.Messages.SetStandardUnits)
            ' Measure units are set after the conversion units and preferences they depend on are
            ' loaded.
            SetMeasureUnits()
            '----------------

            '----------------
            'Initialize gadl
            ShowActivities(xfrm, My.Resources.Messages.InitializingGdal)
            ' The GDAL bin folder comes from the OSGeo4W directory resolved earlier, and the data
            ' folder is gdal\x64 under the startup path, so this step must come after gDirOSGeo4W
            ' is set.
            Dim gdalbin As String = IO.Path.Combine(gDirOSGeo4W, "bin")
            Dim gdaldata As String = IO.Path.Combine(Application.StartupPath, "gdal\x64")
            Cartography.GdalFunctions.GdalInit(gdalbin, gdaldata)
            '----------------

            '----------------
            'Inizial dem other directories
            ShowActivities(xfrm, My.Resources.Messages.InitializingDem)
            ' Extra DEM files are opened only when an "others" directory is configured; the
            ' subdirectory flag is passed through.
            If gPreferences.demAv.directoryOthers <> "" Then
                Cartography.FunctionsDem.OpenDemFilesOfPath(gDemManager, gPreferences.demAv.directoryOthers, gPreferences.demAv.directoryOthersSubdir)
            End If
            '----------------

            '----------------
            'Loading ribbon bands and gpx bands
            ShowActivities(xfrm, My.Resources.Messages.Initializing)
            '----------------

            '----------------
            'Define image exstensione
            DefineImageExstensions()
            '----------------

            '----------------
            'Define Pens 
            DefinePens()
            '----------------

            '----------------
            'Init navigation
            ResetNavigation(GPSComm.ActiveType.NoActive)
            ' Navigation is reset to the inactive GPS type and then stopped, so it starts in a
            ' stopped state.
            StopNavigation()
            '----------------

            '----------------
            'Setting layout
            LoadLayout("")
            '----------------

            '----------------
            'Main color
            SetColor(Me)
            '----------------

            '----------------
            'Load settings factory
            LoadSettingsFactory()
            '----------------

            '----------------
            'Define statusbar map tooltip default
            StatusbarMapTooltip()
            '----------------

            '----------------
            'Define statusbar opening
            mStatusBarOpenedHeight = pnlStatusbar.Height
            ' The open height is the full panel height, and the closed height is the tab header
            ' height. A statusBarMode of -1 starts the bar closed; any other value opens it and
            ' selects the tab at that index, for example 2 selects the third tab.
            mStatusBarClosedHeight = tabStatusbar.ItemSize.Height
            If gPreferences.general.statusBarMode = -1 Then
                StatusbarTabClose(False)
            Else
                StatusbarTabOpen(False)
                tabStatusbar.SelectTab(gPreferences.general.statusBarMode)
            End If
            '----------------

            '----------------
            'Statusbar label
            stsLblReceiveOkMapStatus.Text = My.Resources.Messages.NotListening
            ' Both receive labels start as not listening, colored with the theme's negative color.
            stsLblReceiveOkMapStatus.ForeColor = FunctionsTheme.GetNegativeColor(gPreferences.general.theme)
            stsLblReceiveWebStatus.Text = My.Resources.Messages.NotListening
            stsLblReceiveWebStatus.ForeColor = FunctionsTheme.GetNegativeColor(gPreferences.general.theme)
            '----------------


            '----------------
            'Save panel layout factory settings
            SaveDockPanelLayout(DockPanel1, "Factory")
            ' The current layout is saved as "Factory" before the user layout is loaded, so if
            ' loading the user layout throws, the factory layout saved a moment earlier is
            ' restored instead.
            Try
                LoadDockPanelLayout(DockPanel1, "")
            Catch ex As Exception
                LoadDockPanelLayout(DockPanel1, "Factory")
            End Try
            ' The MDI menu is updated once the layout is in place.
            SetMenuMdi(True)
            '----------------

            '----------------
            'StatusMenu
            StatusBarGpx()
            ' The GPX, topographic and photo status-bar menus are refreshed here, and again later
            ' if files get opened.
            StatusBarTop()
            StatusBarPho()
            '----------------


            '----------------
            'Initialize the tiles cache
            App.DefineTilesCache()
            ' The tiles cache is defined before it is cleaned.
            App.CleanTilesCache()
            '----------------


            '----------------
            'Check version
            If gPreferences.general.checkNewVersion Then
                ' When the check is enabled, an upgrade form is shown whenever the returned
                ' version string is non-empty and differs in any way from the product version. It
                ' opens floating with opacity 0.
                ShowActivities(xfrm, My.Resources.Messages.CheckNewVersion)
                Dim xVersion = GetVersion()
                If xVersion <> "" Then
                    If xVersion <> Application.ProductVersion Then
                        Dim xFrmUpgrade = New frmMdiNewVersion
                        xFrmUpgrade.mNewVersion = xVersion
                        xFrmUpgrade.Opacity = 0
                        VisualizzaForm(xFrmUpgrade, Nothing, DockState.Float, Nothing, True)
                    End If
                End If
            End If
            '----------------


            '----------------
            'Resetting result
            Me.Visible = True
            ' The main window is shown again and the splash closed; the steps below run with the
            ' window visible.
            xfrm.Close()
            '----------------

            '----------------
            'GdalLoadExtension
            For xEr = 0 To gGdalLoads.gdalLoadCollection.Count - 1
                ' For each GDAL load, the extension is appended to cMapsGdal, and a file-dialog
                ' filter pair is appended to cMapsGdalFilter. For example, format GeoTIFF with
                ' extension tif adds "|GeoTIFF (*.tif)|*.tif".
                cMapsGdal += "|" & gGdalLoads.gdalLoadCollection.Item(xEr).fileExtension
                cMapsGdalFilter += "|" & gGdalLoads.gdalLoadCollection.Item(xEr).fileFormat & " (*." & gGdalLoads.gdalLoadCollection.Item(xEr).fileExtension & ")|*." & gGdalLoads.gdalLoadCollection.Item(xEr).fileExtension
            Next
            '----------------


            '----------------
            'Check startup command (ASSOCIATION)
            Dim xFilesOpened As Boolean = False
            ' GetCommandLineArgs puts the program path at index 0. The remaining arguments are
            ' copied into a zero-based array one shorter; for example, 3 arguments give a
            ' 2-element array holding items 1 and 2.
            Dim xCommands() As String = System.Environment.GetCommandLineArgs()
            If xCommands.Length > 1 Then
                Dim xStrCommands(xCommands.Length - 2) As String
                Dim xErr = 0
                For xEr = 1 To xCommands.Length - 1
                    xStrCommands(xErr) = xCommands(xEr)
                    xErr += 1
                Next
                ' The last session is restored only when no arguments were given; with arguments,
                ' LoadFiles decides whether anything was opened.
                xFilesOpened = LoadFiles(xStrCommands)
            Else

                '----------------
                'Load last session project 
                If gPreferences.general.restoreLastSessionOnStartup Then
                    ' The last session is loaded only when the option is enabled and the project
                    ' file exists.
                    Dim xFile = My.Computer.FileSystem.SpecialDirectories.CurrentUserApplicationData & "\defs\LastSessionProject.xml"
                    If System.IO.File.Exists(xFile) Then
                        LoadProjectDataSub(xFile)
                        xFilesOpened = True
                    End If
                End If
                '----------------

            End If
            '----------------

            '----------------
            'Opening windows
            If xFilesOpened = True Then
                ' Status bars, the menu, the map forms and the file manager are refreshed only
                ' when something was actually loaded.
                StatusBarGpx()
                StatusBarTop()
                StatusBarPho()
                SetMenuMdi(True)
                DrawMapForms(True, True, True, True, True, True, True, Nothing)
                RefreshFileManager()
            End If
            '----------------

            '----------------
            'Visualize file manager form
            If gPreferences.general.fileManagerOnStartup Then
                ' The file manager is docked to the right of the dock panel when enabled at
                ' startup.
                gFrmMdiFileManager = New frmMdiFileManager
                VisualizzaForm(gFrmMdiFileManager, DockPanel1, DockState.DockRight, Me, True)
            End If
            '----------------

            '----------------
            'Try version
            If CheckRegistrationV2(App.gMachineCode, App.GetRegistrationKey()) = False Then
                ' A floating trial form is shown whenever CheckRegistrationV2 returns False for
                ' the machine code and key.
                VisualizzaForm(New frmMdiTrialVersion, DockPanel1, DockState.Float, Me, True)
            End If
            '----------------

            '----------------
            'Simulating opening
            If gPreferences.general.receiveOkMapRemoteDataOnStartup Then
                ' Starts receiving remote data at startup when that preference is set.
                MenuNavReceiveOkMap()
            End If
            '----------------


        Catch ex As Exception
            ' Reports the error as fatal; the End statement that follows terminates the whole
            ' application.
            App.FatalError(New ErrorMessage(ex))
            End
        End Try

    End Sub

    ''' <summary>
    ''' Runs after the window is first shown. When CheckRegistrationV3 returns True it updates the
    ''' startup counters, may show the prompt dialog modally, and then saves the preferences, which
    ''' also writes the default map directory Load may have added.
    ''' </summary>
    Private Sub frmMdi_Shown(sender As Object, e As EventArgs) Handles Me.Shown
        Try

            '----------------
            'Try version
            If CheckRegistrationV3(gMachineCode, App.GetRegistrationKey()) = False Then
                ' When the check returns False, the method returns before the counters change and
                ' before preferences are saved.
                Exit Sub
            End If
            '----------------

            '----------------
            'Check review
            If gPreferences.review.startupCount = -1 Then Exit Sub
            ' A startupCount of -1 ends the method just above. Any other value is increased by one
            ' on each show.
            gPreferences.review.startupCount += 1
            Dim xShowPrompt As Boolean = False
            ' The prompt is considered only when realUse is set.
            If gPreferences.review.realUse Then
                ' First prompt: the count reaches 4 or more and no prompt date is recorded. For
                ' example, a count of 3 becomes 4 on this show, so the prompt is shown.
                If gPreferences.review.startupCount >= 4 AndAlso gPreferences.review.lastPromptDate = Nothing Then
                    xShowPrompt = True
                End If
                ' Later prompts come once 45 or more days have passed since the last one. For
                ' example, a prompt 50 days ago qualifies, but one 30 days ago does not. The count
                ' is never reset.
                If gPreferences.review.lastPromptDate <> Nothing AndAlso (Date.Today - gPreferences.review.lastPromptDate).TotalDays >= 45 Then
                    xShowPrompt = True
                End If
            End If
            ' The dialog is a fixed, centered modal dialog without minimize or maximize buttons.
            If xShowPrompt = True Then
                Dim xFrm As New frmMdiReview
                xFrm.FormBorderStyle = FormBorderStyle.FixedDialog
                xFrm.StartPosition = FormStartPosition.CenterParent
                xFrm.MaximizeBox = False
                xFrm.MinimizeBox = False
                xFrm.ShowDialog(Me)
                ' The prompt date is recorded only after the dialog closes, which starts the
                ' 45-day interval again.
                gPreferences.review.lastPromptDate = Date.Today
            End If
            '----------------

            '----------------
            'Save settings
            FunctionsXml.SavePreferences(gPreferences, My.Computer.FileSystem.SpecialDirectories.CurrentUserApplicationData + "\defs\Preferences.xml")
            '----------------

        Catch ex As Exception
            ' Errors here are also fatal and end the application.
            App.FatalError(New ErrorMessage(ex))
            End
        End Try
    End Sub

End Class
