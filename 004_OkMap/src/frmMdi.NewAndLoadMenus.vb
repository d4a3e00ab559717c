' Handles the main window's New and Load commands for maps, GPX files, toponym files and projects,
' plus the recent-file lists for projects and maps. Each menu click handler forwards to a Friend
' method. That method usually sets up OpenFileDialog1 or a modal dialog, remembers the chosen
' folder, and opens a frmMap document in DockPanel1 with an operation code and a file name.
' Project loading goes through LoadProjectData and LoadProjectDataSub, which report failure
' through the shared flag mProjectLoadFailed so callers can skip recent-file and project-list
' updates. Unexpected exceptions go to App.FatalError followed by End, which terminates the
' program.
Option Strict Off
Option Explicit On

Imports System.IO
Imports Microsoft.VisualBasic.FileIO
Imports System.Math
Imports My.Resources
Imports Cartography
Imports Cartography.FunctionsCoord
Imports WeifenLuo.WinFormsUI.Docking
Imports OkMap.GlobalizationUI
Imports WinForm

Partial Friend Class frmMdi
    Inherits WinForm.FormPlus

    ''' <summary>
    ''' Set to False at the start of each LoadProjectDataSub call and to True only when the project
    ''' file itself cannot be read. LoadProjectData and MenuLoadProject read it afterwards to decide
    ''' whether to record the file.
    ''' </summary>
    Private mProjectLoadFailed As Boolean = False

#Region "Inizio"
#End Region

#Region "Pulsante New web map"
    ''' <summary>
    ''' Clears the map form's modifier-key flags and cursor before a dialog opens, so Ctrl, Shift or
    ''' Alt state from before the dialog does not carry into the map once it regains focus. It does
    ''' nothing when no map form exists.
    ''' </summary>
    Private Sub ResetKeysMap()
        Try
            If Not IsNothing(App.gFrmMap) Then
                App.gFrmMap.Cursor = Cursors.Default
                App.gFrmMap.mControl = False
                App.gFrmMap.mShift = False
                App.gFrmMap.mAlt = False
            End If
        Catch ex As Exception
            App.FatalError(New ErrorMessage(ex))
            End
        End Try
    End Sub

    Private Sub mnuNewWebMap_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuNewWebMap.Click
        MenuNewWebMap()
    End Sub

    Friend Sub MenuNewWebMap()
        Try
            ResetKeysMap()
            ' Precedence groups this as (mWebAccessCounter Mod 2 = 0) Xor (random value > 0.5), so
            ' the three globals are refreshed only when exactly one of those two conditions holds.
            If mWebAccessCounter Mod 2 = 0 Xor mRnd.NextDouble() > 0.5 Then
                App.gUok34faq = App.V9u93gZq()
                App.gUok34faq2 = App.gUok34faq & "X"
                App.gUok34faq3 = App.gPreferences.registration.code & "|" & App.gPreferences.registration.password
            End If
            'visualizza
            Dim frmMdiLoadWebMap As New frmMdiLoadWebMap
            ' The dialog starts from the application's default datum and projection. Its results
            ' are read from its fields after ShowDialog returns, because the form is disposed
            ' right afterwards.
            With frmMdiLoadWebMap
                .mDatumMet = App.gDefDatum
                .mProjectionMet = App.gDefProjection
                .ShowDialog(Me)
                If .mWebMapCancel Then
                    .Dispose()
                    Exit Sub
                End If

                ' The centre, zoom and layer list are copied into locals before Dispose. They are
                ' then passed to the new frmMap, which is built after the dialog is gone.
                Dim lWebMapCenterRad As GeoCoordRad = .mWebMapCenterRad
                Dim lWebMapZoomNum As Integer = .mWebMapZoomNum
                Dim lWebMapLoadMaps As List(Of App.LoadMapType) = .mWebMapLoadMaps

                .Dispose()

                FunctionsFrm.VisualizzaForm(New frmMap With {
                    .mOperation = App.OperazioneType.NewWebMap,
                    .mFileName = "",
                    .mWebMapCenterRad = lWebMapCenterRad,
                    .mWebMapZoomNum = lWebMapZoomNum,
                    .mWebMapLoadMaps = lWebMapLoadMaps
                }, DockPanel1, DockState.Document, Me, False)
            End With
        Catch ex As Exception
            App.FatalError(New ErrorMessage(ex))
            End
        Finally
            Cursor = Cursors.Default
        End Try
    End Sub
#End Region

#Region "Pulsante New Raster Map"
    Private Sub mnuNewRasterMap_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuNewRasterMap.Click
        MenuNewRasterMap()
    End Sub

    ''' <summary>
    ''' Asks for one existing image file and opens it in a new docked map window flagged as
    ''' NewRasterMap. Cancelling the dialog leaves everything unchanged.
    ''' </summary>
    Friend Sub MenuNewRasterMap()
        Try
            ' Resets the process working directory to the application folder before the dialog can
            ' change it, so later relative paths resolve against the program folder.
            Environment.CurrentDirectory = Application.StartupPath
            OpenFileDialog1.Title = Messages.NewMap
            OpenFileDialog1.FileName = ""
            OpenFileDialog1.InitialDirectory = App.gInitDirMap
            OpenFileDialog1.Filter = "Supported Images (" & App.gLoadExts1 & ")|" & App.gLoadExts2
            ' The extension constants carry a leading dot for the "*" patterns, while DefaultExt
            ' expects the bare extension, so the first character is dropped.
            OpenFileDialog1.DefaultExt = App.cExtTif.Substring(1)
            OpenFileDialog1.CheckPathExists = True
            OpenFileDialog1.CheckFileExists = True
            OpenFileDialog1.Multiselect = False
            OpenFileDialog1.ValidateNames = True
            OpenFileDialog1.AddExtension = True

            If OpenFileDialog1.ShowDialog() = Windows.Forms.DialogResult.Cancel Then Exit Sub
            ' Repaints the main window where the dialog covered it before the possibly slow map
            ' load starts.
            Refresh()

            ' Remembers the folder of the chosen file so the next map dialog opens there.
            App.gInitDirMap = New FileInfo(OpenFileDialog1.FileName).DirectoryName

            FunctionsFrm.VisualizzaForm(New frmMap With {
                .mOperation = App.OperazioneType.NewRasterMap,
                .mFileName = OpenFileDialog1.FileName
            }, DockPanel1, DockState.Document, Me, False)
        Catch ex As Exception
            App.FatalError(New ErrorMessage(ex))
            End
        End Try
    End Sub
#End Region

#Region "Pulsante New Vector Map"
    Private Sub mnuNewVectMap_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuNewVectMap.Click
        MenuNewVectMap()
    End Sub

    ''' <summary>
    ''' Opens an empty vector map window with no file name; loading and saving are left to frmMap
    ''' according to its operation code.
    ''' </summary>
    Friend Sub MenuNewVectMap()
        Try
            FunctionsFrm.VisualizzaForm(New frmMap With {
                .mOperation = App.OperazioneType.NewVectMap,
                .mFileName = ""
            }, DockPanel1, DockState.Document, Me, False)
        Catch ex As Exception
            App.FatalError(New ErrorMessage(ex))
            End
        End Try
    End Sub
#End Region

#Region "Pulsante New File Gpx"
    Private Sub mnuNewFileGpx_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuNewFileGpx.Click
        MenuNewFileGpx()
    End Sub

    ''' <summary>
    ''' Appends a blank GPX document with no file name and marks it as modified, so it counts as
    ''' unsaved. It then makes it the current GPX file. The Finally block refreshes the GPX status
    ''' bar, the menus and the file manager.
    ''' </summary>
    Friend Sub MenuNewFileGpx()
        Try
            With App.gGpxs
                .gpxFileCollection.Add()
                ' Add appends at the end, so the new entry is at Count - 1. For example, with two
                ' files already open the new one gets index 2.
                Dim i As Integer = .gpxFileCollection.Count - 1
                .gpxFileCollection(i).gpxs = New XsdGpx.gpx()
                .gpxFileCollection(i).fileNameGpx = ""
                .gpxFileCollection(i).flModGpx = True
                .currentGpx = i
            End With
        Catch ex As Exception
            App.FatalError(New ErrorMessage(ex))
            End
        Finally
            StatusBarGpx()
            SetMenuMdi(True)
            RefreshFileManager()
            Cursor = Cursors.Default
        End Try
    End Sub
#End Region

#Region "Pulsante New File Toponyms"
    Private Sub mnuNewFileToponyms_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuNewFileToponyms.Click
        MenuNewFileToponyms()
    End Sub

    ''' <summary>
    ''' Same sequence as MenuNewFileGpx, applied to the toponym collection: a blank, unnamed,
    ''' modified entry becomes the current toponym file.
    ''' </summary>
    Friend Sub MenuNewFileToponyms()
        Try
            With App.gToponyms
                .toponymFileCollection.Add()
                Dim i As Integer = .toponymFileCollection.Count - 1
                .toponymFileCollection(i).toponyms = New XsdToponyms.toponyms()
                .toponymFileCollection(i).fileNameTop = ""
                .toponymFileCollection(i).flModTop = True
                .currentTop = i
            End With
        Catch ex As Exception
            App.FatalError(New ErrorMessage(ex))
            End
        Finally
            StatusBarTop()
            SetMenuMdi(True)
            RefreshFileManager()
            Cursor = Cursors.Default
        End Try
    End Sub
#End Region

#Region "Pulsante Load Project"
    Private Sub mnuLoadProject_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuLoadProject.Click
        MenuLoadProject()
    End Sub

    ''' <summary>
    ''' Lets the user pick one project file and loads it. The file is added to the recent projects
    ''' list only when the project could be read. A cancel exits through the Finally block, so
    ''' status bars, menus, every map window and the file manager are refreshed in both cases.
    ''' </summary>
    Friend Sub MenuLoadProject()
        Try
            ResetKeysMap()
            Environment.CurrentDirectory = Application.StartupPath
            OpenFileDialog1.Title = Messages.LoadProject
            OpenFileDialog1.FileName = ""
            OpenFileDialog1.InitialDirectory = App.gInitDirOkp
            OpenFileDialog1.Filter = "Project (*" & App.cExtOkp & ")|*" & App.cExtOkp
            OpenFileDialog1.DefaultExt = App.cExtOkp.Substring(1)
            OpenFileDialog1.CheckPathExists = True
            OpenFileDialog1.CheckFileExists = True
            OpenFileDialog1.Multiselect = False
            OpenFileDialog1.ValidateNames = True
            OpenFileDialog1.AddExtension = True

            If OpenFileDialog1.ShowDialog() = Windows.Forms.DialogResult.Cancel Then Exit Sub
            Refresh()

            ' Multiselect is off, so FileNames(0) is the single chosen file.
            App.gInitDirOkp = New FileInfo(OpenFileDialog1.FileNames(0)).DirectoryName

            LoadProjectData(OpenFileDialog1.FileName)

            ' LoadProjectData leaves mProjectLoadFailed set, so an unreadable project never enters
            ' the recent list.
            If Not mProjectLoadFailed Then
                AddRecentFile(App.gRecentFilesPrj, OpenFileDialog1.FileName, "")
            End If

        Catch ex As Exception
            App.FatalError(New ErrorMessage(ex))
            End
        Finally
            StatusBarGpx()
            StatusBarTop()
            StatusBarPho()

            SetMenuMdi(True)
            ' All seven flags are True here because a project can add maps, GPX, toponym and photo
            ' data at once.
            DrawMapForms(True, True, True, True, True, True, True, Nothing)
            RefreshFileManager()
            Cursor = Cursors.Default
        End Try
    End Sub

    ''' <summary>
    ''' Wraps LoadProjectDataSub with a wait cursor. It records the file in App.gProjects only on
    ''' success and only once, so loading the same project twice leaves one entry.
    ''' </summary>
    Private Sub LoadProjectData(lFilename As String)
        Try
            Cursor = Cursors.WaitCursor
            LoadProjectDataSub(lFilename)
            If Not mProjectLoadFailed AndAlso Not App.gProjects.Contains(lFilename) Then
                App.gProjects.Add(lFilename)
            End If
        Catch ex As Exception
            App.FatalError(New ErrorMessage(ex))
            End
        Finally
            Cursor = Cursors.Default
        End Try
    End Sub

    ''' <summary>
    ''' Reads the project and replays its contents in this order: file maps, web maps with their
    ''' layers, then GPX, toponym and photo files. A project that cannot be read shows a message,
    ''' sets mProjectLoadFailed and returns before anything is opened. Errors later in the load are
    ''' fatal.
    ''' </summary>
    Private Sub LoadProjectDataSub(lFilename As String)
        Try
            'carica il progetto
            Dim lProject As XsdProject.project = Nothing
            mProjectLoadFailed = False
            ' Only the parse of the project file is treated as a user error. The inner Try catches
            ' it, so the outer fatal handler is not reached for a bad file.
            Try
                lProject = LoadProject(lFilename)
            Catch ex As Exception
                Cursor = Cursors.Default
                MessageBox.Show(Messages.CannotOpenProjectFile & " - " + ex.Message, Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
                mProjectLoadFailed = True
                Exit Sub
            End Try
            'carico le mappe
            For i As Integer = 0 To lProject.mapCollection.Count - 1
                ' Each stored map opens in its own docked window, exactly as if it had been chosen
                ' through Load Map.
                FunctionsFrm.VisualizzaForm(New frmMap With {
                    .mOperation = App.OperazioneType.LoadMap,
                    .mFileName = lProject.mapCollection(i).filename
                }, DockPanel1, DockState.Document, Me, False)
            Next
            'carico i web map
            For i As Integer = 0 To lProject.webMapCollection.Count - 1
                'prepara la mappa da caricare
                Dim lFrmMap As New frmMap With {
                    .mOperation = App.OperazioneType.NewWebMap,
                    .mFileName = "",
                    .mWebMapCenterRad = New GeoCoordRad(Cartography.Functions.DegToRad(Convert.ToDouble(lProject.webMapCollection(i).pcenterLon)), Cartography.Functions.DegToRad(Convert.ToDouble(lProject.webMapCollection(i).pcenterLat)), 0),
                    .mWebMapZoomNum = lProject.webMapCollection(i).zoom,
                    .mWebMapLoadMaps = New List(Of App.LoadMapType)
                }
                ' Layers whose source is unavailable are dropped silently rather than failing the
                ' load. A web-type layer needs its server in App.gMapsServers, and any other type
                ' needs its file on disk. The map still opens with the remaining layers.
                For j As Integer = 0 To lProject.webMapCollection(i).loadMapCollection.Count - 1
                    If lProject.webMapCollection(i).loadMapCollection(j).type = App.cTypeWebMap Then
                        If IsNothing(GetMapServer(App.gMapsServers, lProject.webMapCollection(i).loadMapCollection(j).map)) Then
                            Continue For
                        End If
                    Else
                        If Not File.Exists(lProject.webMapCollection(i).loadMapCollection(j).map) Then
                            Continue For
                        End If
                    End If
                    Dim lLoadMap As New App.LoadMapType With {
                        .Type = lProject.webMapCollection(i).loadMapCollection(j).type,
                        .Map = lProject.webMapCollection(i).loadMapCollection(j).map,
                        .Opacity = Convert.ToSingle(lProject.webMapCollection(i).loadMapCollection(j).opacity),
                        .ZIndex = lProject.webMapCollection(i).loadMapCollection(j).zIndex
                    }
                    lFrmMap.mWebMapLoadMaps.Add(lLoadMap)
                Next
                FunctionsFrm.VisualizzaForm(lFrmMap, DockPanel1, DockState.Document, Me, False)
            Next
            'carico gpxs
            If lProject.gpxCollection.Count > 0 Then
                ' VB array bounds are upper indexes, so Count - 1 gives exactly Count slots. For
                ' example, 3 GPX entries give lFiles(2), indexes 0 to 2.
                Dim lFiles(lProject.gpxCollection.Count - 1) As String
                For i As Integer = 0 To lProject.gpxCollection.Count - 1
                    lFiles(i) = lProject.gpxCollection(i).filename
                Next
                ' All GPX files are passed in one call rather than one call per file.
                LoadGpxData(lFiles, -1)
            End If
            'carico i toponymCollection
            If lProject.toponymCollection.Count > 0 Then
                ' Same array sizing as for the GPX files, filled from the toponym entries.
                Dim lFiles(lProject.toponymCollection.Count - 1) As String
                For i As Integer = 0 To lProject.toponymCollection.Count - 1
                    lFiles(i) = lProject.toponymCollection(i).filename
                Next
                LoadToponymData(lFiles, -1)
            End If
            'carico i photoCollection
            If lProject.photoCollection.Count > 0 Then
                ' Same pattern again for the photo entries, handed to LoadPhotoData in a single
                ' call.
                Dim lFiles(lProject.photoCollection.Count - 1) As String
                For i As Integer = 0 To lProject.photoCollection.Count - 1
                    lFiles(i) = lProject.photoCollection(i).filename
                Next
                LoadPhotoData(lFiles, -1)
            End If

        Catch ex As Exception
            App.FatalError(New ErrorMessage(ex))
            End
        End Try
    End Sub
#End Region

#Region "Pulsante Load Recent Project"
    Private Sub mnuLoadRecentProjects_Click(ByVal sender As System.Object, e As EventArgs)
        ' The ribbon button's tooltip holds the project path that this handler loads.
        Dim lFilename As String = CType(sender, RibbonButton).ToolTip.ToString()
        MenuLoadRecentProjects(lFilename)
    End Sub

    ''' <summary>
    ''' A path that no longer exists is not loaded; the user is asked whether to remove it from the
    ''' recent projects list. Otherwise the project goes through LoadProjectData.
    ''' </summary>
    Friend Sub MenuLoadRecentProjects(lFilename As String)
        Try
            If Not FileSystem.FileExists(lFilename) Then
                Dim ris As DialogResult = MessageBox.Show(Replace(Messages.FileNoExistsRemoveRecent, "{0}", lFilename), Text, MessageBoxButtons.YesNo, MessageBoxIcon.Question)
                If ris = Windows.Forms.DialogResult.Yes Then
                    RemoveRecentFile(App.gRecentFilesPrj, lFilename)
                    ' Rebuilds the menus so the removed entry disappears from the recent list at
                    ' once.
                    SetMenuMdi(True)
                End If
            Else
                LoadProjectData(lFilename)
            End If
        Catch ex As Exception
            App.FatalError(New ErrorMessage(ex))
            End
        Finally
            Cursor = Cursors.Default
        End Try
    End Sub
#End Region

#Region "Pulsante Load Clear Recent Projects"
    Private Sub mnuLoadClearRecentProjects_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuLoadClearRecentProjects.Click
        MenuLoadClearRecentProjects()
    End Sub

    Friend Sub MenuLoadClearRecentProjects()
        Try
            ' Setting the list to Nothing empties it. SetMenuMdi in the Finally block then
            ' rebuilds the menu from the cleared list.
            App.gRecentFilesPrj = Nothing
        Catch ex As Exception
            App.FatalError(New ErrorMessage(ex))
            End
        Finally
            SetMenuMdi(True)
        End Try
    End Sub
#End Region

#Region "Pulsante Load Map"
    Private Sub mnuLoadMap_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuLoadMap.Click
        MenuLoadMap()
    End Sub

    ''' <summary>
    ''' Offers one filter per supported map format and opens the chosen file as a LoadMap window.
    ''' The GDAL filters and a catch-all come last.
    ''' </summary>
    Friend Sub MenuLoadMap()
        Try
            ResetKeysMap()
            Environment.CurrentDirectory = Application.StartupPath
            Dim lFilterExt As String
            ' Each filter is a "label|pattern" pair, and several patterns for one format are
            ' joined with ";". The pairs are chained with "|", as OpenFileDialog requires.
            lFilterExt = "OkMap (*" & App.cExtOkm & ")|*" & App.cExtOkm &
                "|ECW (*" & App.cExtEcw & ")|*" & App.cExtEcw &
                "|GeoTiff (*" & App.cExtTif & ", *" & App.cExtTiff & ")|*" & App.cExtTif & ";*" & App.cExtTiff &
                "|World file (*" & App.cExtTfw & ", *" & App.cExtJgw & ", *" & App.cExtPgw & ", *" & App.cExtGfw & ", *" & App.cExtBpw & ")|*" & App.cExtTfw & ";*" & App.cExtJgw & ";*" & App.cExtPgw & ";*" & App.cExtGfw & ";*" & App.cExtBpw &
                "|Google Earth (*" & App.cExtKml & ", *" & App.cExtKmz & ")|*" & App.cExtKml & ";*" & App.cExtKmz &
                "|Encrypted Google Earth (*" & App.cExtEkmz & ")|*" & App.cExtEkmz &
                "|JNX BirdsEye (*" & App.cExtJnx & ")|*" & App.cExtJnx &
                "|OziExplorer (*" & App.cExtOziMap & ")|*" & App.cExtOziMap &
                "|CompeGPS (*" & App.cExtCompeGps & ")|*" & App.cExtCompeGps &
                "|CompeGPS TwoNav (*" & App.cExtCompeGpsTwoNav & ")|*" & App.cExtCompeGpsTwoNav &
                "|GPS TrackMaker (*" & App.cExtGpsTrackMaker & ")|*" & App.cExtGpsTrackMaker &
                "|RMap (*" & App.cExtRmap & ")|*" & App.cExtRmap &
                "|MBTiles (*" & App.cExtMBTiles & ")|*" & App.cExtMBTiles &
                "|OruxMaps (*" & App.cExtXml & ")|*" & App.cExtXml &
                "|GPSTuner (*" & App.cExtGpsTuner & ")|*" & App.cExtGpsTuner
            ' App.cMapsGdalFilter is appended directly, so it must bring its own leading "|". The
            ' final "*.*" entry lets any file be tried through GDAL.
            lFilterExt &= App.cMapsGdalFilter
            lFilterExt &= "|Load via GDAL (*.*)|*.*"
            OpenFileDialog1.Title = Messages.LoadMap
            OpenFileDialog1.FileName = ""
            OpenFileDialog1.InitialDirectory = App.gInitDirMap
            OpenFileDialog1.Filter = lFilterExt
            OpenFileDialog1.DefaultExt = App.cExtOkm.Substring(1)
            OpenFileDialog1.CheckPathExists = True
            OpenFileDialog1.CheckFileExists = True
            OpenFileDialog1.Multiselect = False
            OpenFileDialog1.ValidateNames = True
            OpenFileDialog1.AddExtension = True

            If OpenFileDialog1.ShowDialog() = Windows.Forms.DialogResult.Cancel Then Exit Sub
            Refresh()

            App.gInitDirMap = New FileInfo(OpenFileDialog1.FileName).DirectoryName

            FunctionsFrm.VisualizzaForm(New frmMap With {
                .mOperation = App.OperazioneType.LoadMap,
                .mFileName = OpenFileDialog1.FileName
            }, DockPanel1, DockState.Document, Me, False)

        Catch ex As Exception
            App.FatalError(New ErrorMessage(ex))
            End
        Finally
            Cursor = Cursors.Default
        End Try
    End Sub
#End Region

#Region "Pulsante Load Recent Maps"
    Private Sub mnuLoadRecentMaps_Click(ByVal sender As System.Object, e As EventArgs)
        Dim lFilename As String = CType(sender, RibbonButton).ToolTip.ToString()
        MenuLoadRecentMaps(lFilename)
    End Sub

    ''' <summary>
    ''' Same handling as MenuLoadRecentProjects, applied to the recent maps list. An existing file
    ''' is opened directly as a LoadMap window. The Finally block rebuilds the menus again after
    ''' either branch.
    ''' </summary>
    Friend Sub MenuLoadRecentMaps(lFilename As String)
        Try
            If Not FileSystem.FileExists(lFilename) Then
                Dim Ris As DialogResult = MessageBox.Show(Replace(Messages.FileNoExistsRemoveRecent, "{0}", lFilename), Text, MessageBoxButtons.YesNo, MessageBoxIcon.Question)
                If Ris = Windows.Forms.DialogResult.Yes Then
                    RemoveRecentFile(App.gRecentFilesMap, lFilename)
                    SetMenuMdi(True)
                End If
            Else
                FunctionsFrm.VisualizzaForm(New frmMap With {
                    .mOperation = App.OperazioneType.LoadMap,
                    .mFileName = lFilename
                }, DockPanel1, DockState.Document, Me, False)
            End If
        Catch ex As Exception
            App.FatalError(New ErrorMessage(ex))
            End
        Finally
            SetMenuMdi(True)
            Cursor = Cursors.Default
        End Try
    End Sub
#End Region

#Region "Pulsante Load Clear Recent Maps"
    Private Sub mnuLoadClearRecentMaps_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuLoadClearRecentMaps.Click
        MenuLoadClearRecentMaps()
    End Sub

    Friend Sub MenuLoadClearRecentMaps()
        Try
            ' Clears the recent maps list by setting it to Nothing. SetMenuMdi in the Finally
            ' block then redraws the menu.
            App.gRecentFilesMap = Nothing
        Catch ex As Exception
            App.FatalError(New ErrorMessage(ex))
            End
        Finally
            SetMenuMdi(True)
        End Try
    End Sub
#End Region

#Region "Pulsante Load GPX Data"
    Private Sub mnuLoadGpxData_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuLoadGpxData.Click
        MenuLoadGpxData()
    End Sub

    ''' <summary>
    ''' Builds the file filter from the registered GPX load formats and accepts several files at
    ''' once. They are loaded together, and then a map may be opened for the new data. The Finally
    ''' block refreshes the GPX status bar, menus, map drawing and file manager, even after a
    ''' cancel.
    ''' </summary>
    Friend Sub MenuLoadGpxData()
        Try
            ResetKeysMap()
            Dim lFilterExt As String = ""
            ' Produces "format (*.ext)|*.ext" for each entry, with "|" only between entries. For
            ' example, two formats give "A (*.a)|*.a|B (*.b)|*.b" with no trailing separator.
            ' Unlike the map constants, fileExtension is used without a dot.
            For i As Integer = 0 To App.gGpxLoads.gpxLoadCollection.Count - 1
                lFilterExt &= App.gGpxLoads.gpxLoadCollection(i).fileFormat & " (*." & App.gGpxLoads.gpxLoadCollection(i).fileExtension & ")|*." & App.gGpxLoads.gpxLoadCollection(i).fileExtension
                If i <> App.gGpxLoads.gpxLoadCollection.Count - 1 Then
                    lFilterExt &= "|"
                End If
            Next
            OpenFileDialog1.Title = Messages.LoadGpxData
            OpenFileDialog1.FileName = ""
            OpenFileDialog1.InitialDirectory = App.gInitDirGpx
            OpenFileDialog1.Filter = lFilterExt
            OpenFileDialog1.DefaultExt = App.cExtGpx.Substring(1)
            OpenFileDialog1.CheckPathExists = True
            OpenFileDialog1.CheckFileExists = True
            OpenFileDialog1.Multiselect = True
            OpenFileDialog1.ValidateNames = True
            OpenFileDialog1.AddExtension = True

            If OpenFileDialog1.ShowDialog() = Windows.Forms.DialogResult.Cancel Then Exit Sub
            Refresh()

            ' Uses the first selected file's folder as the next starting folder; all selected
            ' files come from one folder.
            App.gInitDirGpx = New FileInfo(OpenFileDialog1.FileNames(0)).DirectoryName

            ' FilterIndex is 1-based, so subtracting 1 gives the collection entry that produced
            ' the selected filter.
            If IsNothing(App.gGpxLoads.gpxLoadCollection(OpenFileDialog1.FilterIndex - 1)) Then
                MessageBox.Show(Messages.NotSuppFormat, Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
            Else
                LoadGpxData(OpenFileDialog1.FileNames, -1)
                OpenMapOnLoad(App.OperazioneType.OpenMapOnLoadGpx)
            End If
        Catch ex As Exception
            App.FatalError(New ErrorMessage(ex))
            End
        Finally
            StatusBarGpx()
            SetMenuMdi(True)
            ' Only the fifth redraw flag is set, since only GPX data changed.
            DrawMapForms(False, False, False, False, True, False, False, Nothing)
            RefreshFileManager()
            Cursor = Cursors.Default
        End Try
    End Sub
#End Region

End Class
