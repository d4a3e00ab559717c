Imports System.ComponentModel
Imports System.IO
Imports Cartography
Imports WeifenLuo.WinFormsUI.Docking
Imports WinForm

Partial Friend Class frmMdi
    Inherits WinForm.FormPlus

    ''' <summary>
    ''' The quick access check boxes paired with the buttons they put on the quick access toolbar,
    ''' in toolbar order. Filled by DefineRibbonQuickMenu.
    ''' </summary>
    Private mQuickMenus As List(Of KeyValuePair(Of RibbonCheckBox, RibbonButton))

#Region "Splash"

    ''' <summary>Shows on the splash window what the start is loading now.</summary>
    Private Sub ShowActivities(ByVal lFrm As frmMdiSplash, ByVal lActivity As String)
        lFrm.lblLoadingWhat.Text = lActivity
        ' The start runs on the UI thread, so the label is painted at once.
        lFrm.lblLoadingWhat.Refresh()
    End Sub

#End Region

#Region "Ribbon quick menu"

    ''' <summary>
    ''' Creates the quick access buttons, one for each mnuQuick check box but mnuQuickMinimize. The
    ''' caption of the check box is the tooltip of its button.
    ''' </summary>
    Private Sub DefineRibbonQuickMenu()
        mQuickFileManager = NewQuickButton(mnuQuickFileManager, My.Resources.imgMdiQuickMenu.FileManager)
        mQuickNewWebMap = NewQuickButton(mnuQuickNewWebMap, My.Resources.imgMdiQuickMenu.NewMapWeb)
        mQuickNewRasterMap = NewQuickButton(mnuQuickNewRasterMap, My.Resources.imgMdiQuickMenu.NewMapRaster)
        mQuickNewVectMap = NewQuickButton(mnuQuickNewVectMap, My.Resources.imgMdiQuickMenu.NewMapVect)
        mQuickLoadProject = NewQuickButton(mnuQuickLoadProject, My.Resources.imgMdiQuickMenu.LoadProject)
        mQuickLoadMap = NewQuickButton(mnuQuickLoadMap, My.Resources.imgMdiQuickMenu.LoadMap)
        mQuickLoadGpxData = NewQuickButton(mnuQuickLoadGpxData, My.Resources.imgMdiQuickMenu.LoadGpx)
        mQuickLoadToponyms = NewQuickButton(mnuQuickLoadToponyms, My.Resources.imgMdiQuickMenu.LoadTop)
        mQuickLoadPhotos = NewQuickButton(mnuQuickLoadPhotos, My.Resources.imgMdiQuickMenu.LoadPho)
        mQuickSaveProject = NewQuickButton(mnuQuickSaveProject, My.Resources.imgMdiQuickMenu.SaveProject)
        mQuickSaveMap = NewQuickButton(mnuQuickSaveMap, My.Resources.imgMdiQuickMenu.SaveMap)
        mQuickSaveGpx = NewQuickButton(mnuQuickSaveGpx, My.Resources.imgMdiQuickMenu.SaveGpx)
        mQuickSaveToponyms = NewQuickButton(mnuQuickSaveToponyms, My.Resources.imgMdiQuickMenu.SaveTop)
        mQuickSavePhotos = NewQuickButton(mnuQuickSavePhotos, My.Resources.imgMdiQuickMenu.SavePho)
        mQuickListWaypoints = NewQuickButton(mnuQuickListWaypoints, My.Resources.imgMdiQuickMenu.ListWpt)
        mQuickListTracks = NewQuickButton(mnuQuickListTracks, My.Resources.imgMdiQuickMenu.ListTrk)
        mQuickListRoutes = NewQuickButton(mnuQuickListRoutes, My.Resources.imgMdiQuickMenu.ListRou)
        mQuickListToponyms = NewQuickButton(mnuQuickListToponyms, My.Resources.imgMdiQuickMenu.ListTop)
        mQuickListPhotos = NewQuickButton(mnuQuickListPhotos, My.Resources.imgMdiQuickMenu.ListPho)
        mQuickUtPreferences = NewQuickButton(mnuQuickUtPreferences, My.Resources.imgMdiQuickMenu.UtPreferences)
    End Sub

    Private Function NewQuickButton(ByVal lCheckBox As RibbonCheckBox, ByVal lImage As Image) As RibbonButton
        Dim lButton As New RibbonButton
        lButton.Name = lCheckBox.Name.Replace("mnuQuick", "mQuick")
        lButton.Image = lImage
        lButton.SmallImage = lImage
        lButton.MaxSizeMode = RibbonElementSizeMode.Compact
        lButton.MinSizeMode = RibbonElementSizeMode.Compact
        lButton.ToolTip = lCheckBox.Text
        If IsNothing(mQuickMenus) Then mQuickMenus = New List(Of KeyValuePair(Of RibbonCheckBox, RibbonButton))
        mQuickMenus.Add(New KeyValuePair(Of RibbonCheckBox, RibbonButton)(lCheckBox, lButton))
        Return lButton
    End Function

    ''' <summary>
    ''' Checks the quick access check boxes from the ribbon settings: a check box is checked when
    ''' its name is one of the quick menus saved there.
    ''' </summary>
    Private Sub SetRibbonQuickMenuChecked()
        mnuQuickMinimize.Checked = mRibbonSettings.ribbonMinimized
        For Each lQuick In mQuickMenus
            Dim lChecked As Boolean = False
            For Each lQuickMenu As XsdRibbonSettings.ribbonQuickMenuType In mRibbonSettings.ribbonQuickMenuCollection
                If lQuickMenu.quickMenu = lQuick.Key.Name Then lChecked = True
            Next
            lQuick.Key.Checked = lChecked
        Next
    End Sub

    ''' <summary>
    ''' Puts on the quick access toolbar the buttons whose check box is checked, and minimizes the
    ''' ribbon when mnuQuickMinimize is checked.
    ''' </summary>
    Private Sub SetRibbonQuickMenuControls()
        Ribbon1.QuickAccessToolbar.Items.Clear()
        For Each lQuick In mQuickMenus
            If lQuick.Key.Checked Then Ribbon1.QuickAccessToolbar.Items.Add(lQuick.Value)
        Next
        Ribbon1.Minimized = mnuQuickMinimize.Checked
    End Sub

    ''' <summary>
    ''' Joins the quick access check boxes to the handler that saves the choice, and each quick
    ''' button to the handler of the ribbon command of the same name. The save map button, whose
    ''' ribbon command has no handler here, stays without one.
    ''' </summary>
    Private Sub AddHandlerQuickMenu()
        AddHandler mnuQuickMinimize.CheckBoxCheckChanged, AddressOf mnuQuick_CheckBoxCheckChanged
        For Each lQuick In mQuickMenus
            AddHandler lQuick.Key.CheckBoxCheckChanged, AddressOf mnuQuick_CheckBoxCheckChanged
        Next

        AddHandler mQuickFileManager.Click, AddressOf mnuFileManager_Click
        AddHandler mQuickNewWebMap.Click, AddressOf mnuNewWebMap_Click
        AddHandler mQuickNewRasterMap.Click, AddressOf mnuNewRasterMap_Click
        AddHandler mQuickNewVectMap.Click, AddressOf mnuNewVectMap_Click
        AddHandler mQuickLoadProject.Click, AddressOf mnuLoadProject_Click
        AddHandler mQuickLoadMap.Click, AddressOf mnuLoadMap_Click
        AddHandler mQuickLoadGpxData.Click, AddressOf mnuLoadGpxData_Click
        AddHandler mQuickLoadToponyms.Click, AddressOf mnuLoadToponyms_Click
        AddHandler mQuickLoadPhotos.Click, AddressOf mnuLoadPhotos_Click
        AddHandler mQuickSaveProject.Click, AddressOf mnuSaveProject_Click
        AddHandler mQuickSaveGpx.Click, AddressOf mnuSaveGpx_Click
        AddHandler mQuickSaveToponyms.Click, AddressOf mnuSaveToponyms_Click
        AddHandler mQuickSavePhotos.Click, AddressOf mnuSavePhotos_Click
        AddHandler mQuickListWaypoints.Click, AddressOf mnuListWaypoints_Click
        AddHandler mQuickListTracks.Click, AddressOf mnuListTracks_Click
        AddHandler mQuickListRoutes.Click, AddressOf mnuListRoutes_Click
        AddHandler mQuickListToponyms.Click, AddressOf mnuListToponyms_Click
        AddHandler mQuickListPhotos.Click, AddressOf mnuListPhotos_Click
        AddHandler mQuickUtPreferences.Click, AddressOf mnuUtPreferences_Click
    End Sub

    ''' <summary>
    ''' A quick access check box was clicked: the ribbon settings take the checked quick menus and
    ''' the minimized state, are saved, and the quick access toolbar is rebuilt.
    ''' </summary>
    Private Sub mnuQuick_CheckBoxCheckChanged(ByVal sender As Object, ByVal e As EventArgs)
        Try
            mRibbonSettings.ribbonMinimized = mnuQuickMinimize.Checked
            mRibbonSettings.ribbonQuickMenuCollection.Clear()
            For Each lQuick In mQuickMenus
                If lQuick.Key.Checked Then mRibbonSettings.ribbonQuickMenuCollection.Add().quickMenu = lQuick.Key.Name
            Next
            FunctionsXml.SaveRibbonSettings(mRibbonSettings, My.Computer.FileSystem.SpecialDirectories.CurrentUserApplicationData & "\defs\RibbonSettings.xml")
            SetRibbonQuickMenuControls()
        Catch ex As Exception
            FatalError(New ErrorMessage(ex))
            End
        End Try
    End Sub

#End Region

#Region "Recent files"

    ''' <summary>
    ''' Fills the drop-down of a recent-files ribbon button with one button a file. Long paths are
    ''' shortened in the caption (first 10 and last 30 characters); the tooltip keeps the full
    ''' path and the tag the file format, which the click handler reads back.
    ''' </summary>
    Private Sub SetMenuRecent(ByVal lMenu As RibbonButton, ByVal lRecentFiles As XsdRecentFiles.recentFiles, ByVal lHandler As EventHandler)
        For Each lItem As RibbonItem In lMenu.DropDownItems
            RemoveHandler lItem.Click, lHandler
        Next
        lMenu.DropDownItems.Clear()
        If IsNothing(lRecentFiles) Then Exit Sub
        For i As Integer = 0 To lRecentFiles.recentFileCollection.Count - 1
            Dim lFilename As String = lRecentFiles.recentFileCollection(i).filename
            Dim lButton As New RibbonButton
            lButton.Name = lMenu.Name & (i + 1).ToString("00")
            If lFilename.Length > 40 Then
                lButton.Text = Strings.Left(lFilename, 10) & "..." & Strings.Right(lFilename, 30)
            Else
                lButton.Text = lFilename
            End If
            lButton.ToolTip = lFilename
            lButton.Tag = lRecentFiles.recentFileCollection(i).fileformat
            lButton.DropDownArrowDirection = RibbonArrowDirection.Left
            AddHandler lButton.Click, lHandler
            lMenu.DropDownItems.Add(lButton)
        Next
    End Sub

    Private Sub SetMenuRecentPrj()
        SetMenuRecent(mnuLoadRecentProjects, gRecentFilesPrj, AddressOf mnuLoadRecentProjects_Click)
    End Sub

    Private Sub SetMenuRecentMap()
        SetMenuRecent(mnuLoadRecentMaps, gRecentFilesMap, AddressOf mnuLoadRecentMaps_Click)
    End Sub

    Private Sub SetMenuRecentGpx()
        SetMenuRecent(mnuLoadRecentGpxData, gRecentFilesGpx, AddressOf mnuLoadRecentGpxData_Click)
    End Sub

    Private Sub SetMenuRecentTop()
        SetMenuRecent(mnuLoadRecentToponyms, gRecentFilesTop, AddressOf mnuLoadRecentToponyms_Click)
    End Sub

    Private Sub SetMenuRecentPho()
        SetMenuRecent(mnuLoadRecentPhotos, gRecentFilesPho, AddressOf mnuLoadRecentPhotos_Click)
    End Sub

#End Region

#Region "Files given at start"

    ''' <summary>
    ''' Loads the files given on the command line, each by its extension: projects, toponyms,
    ''' photos, the GPS data formats of gGpxLoads, and any other file as a map. Returns True when
    ''' any file was handed to a loader.
    ''' </summary>
    Friend Function LoadFiles(ByVal lFiles() As String) As Boolean
        Dim lGpxFiles As New List(Of String)
        Dim lTopFiles As New List(Of String)
        Dim lPhoFiles As New List(Of String)
        Dim lLoaded As Boolean = False
        Try
            For Each lFile As String In lFiles
                Dim lExt As String = Path.GetExtension(lFile).ToLower
                If lExt = cExtOkp Then
                    LoadProjectData(lFile)
                    If Not mProjectLoadFailed Then AddRecentFile(gRecentFilesPrj, lFile, "")
                ElseIf lExt = cExtTop Then
                    lTopFiles.Add(lFile)
                ElseIf lExt = cExtPho Then
                    lPhoFiles.Add(lFile)
                ElseIf lExt <> "" AndAlso gGpxLoadExtensions.Contains("|" & lExt.Substring(1) & "|") Then
                    lGpxFiles.Add(lFile)
                Else
                    FunctionsFrm.VisualizzaForm(New frmMap With {
                        .mOperation = App.OperazioneType.LoadMap,
                        .mFileName = lFile
                    }, DockPanel1, DockState.Document, Me, False)
                End If
                lLoaded = True
            Next
            If lGpxFiles.Count > 0 Then
                LoadGpxData(lGpxFiles.ToArray)
                OpenMapOnLoad(OperazioneType.OpenMapOnLoadGpx)
            End If
            If lTopFiles.Count > 0 Then
                LoadToponymData(lTopFiles.ToArray)
                OpenMapOnLoad(OperazioneType.OpenMapOnLoadTop)
            End If
            If lPhoFiles.Count > 0 Then
                LoadPhotoData(lPhoFiles.ToArray)
                OpenMapOnLoad(OperazioneType.OpenMapOnLoadPho)
            End If
        Catch ex As Exception
            FatalError(New ErrorMessage(ex))
            End
        End Try
        Return lLoaded
    End Function

    ''' <summary>
    ''' The objects a project saves: the open maps and the loaded GPS data, toponym and photo
    ''' files, one a line; "" when nothing is open.
    ''' </summary>
    Friend Function GetProjectObjects() As String
        Dim lObjects As New Text.StringBuilder
        For Each lContent As IDockContent In DockPanel1.Contents
            If TypeOf lContent Is frmMap Then
                Dim lFrmMap As frmMap = CType(lContent, frmMap)
                lObjects.AppendLine(If(lFrmMap.mVisualization = App.eVisType.WebMap, lFrmMap.Text, lFrmMap.mFileNameMap))
            End If
        Next
        If Not IsNothing(gGpxs.gpxFileCollection) Then
            For i As Integer = 0 To gGpxs.gpxFileCollection.Count - 1
                lObjects.AppendLine(gGpxs.gpxFileCollection(i).fileNameGpx)
            Next
        End If
        If Not IsNothing(gToponyms.toponymFileCollection) Then
            For i As Integer = 0 To gToponyms.toponymFileCollection.Count - 1
                lObjects.AppendLine(gToponyms.toponymFileCollection(i).fileNameTop)
            Next
        End If
        If Not IsNothing(gPhotos.photoFileCollection) Then
            For i As Integer = 0 To gPhotos.photoFileCollection.Count - 1
                lObjects.AppendLine(gPhotos.photoFileCollection(i).fileNamePho)
            Next
        End If
        Return lObjects.ToString
    End Function

#End Region

#Region "Navigation"

    ''' <summary>Clears the live GPS data; lActive is the source that feeds it from now on.</summary>
    Private Sub ResetNavigation(ByVal lActive As GPSComm.ActiveType)
        gNavigation = New App.NavigationType
        gNavigation.active = lActive
        mAltitudeTime = Date.MinValue
        mPositionToSend = Nothing
        mAltitudeAfterPosition = True
    End Sub

#End Region

#Region "Map menus"

    ''' <summary>
    ''' Checks the tool, mode and view commands as the active map window has them in lView. A web
    ''' map keeps its own grids.
    ''' </summary>
    Private Sub SetMenuMapChecked(ByVal lVisualization As App.eVisType, ByVal lView As App.ViewType)
        mnuToolSelect.Checked = lView.ToolSelected = ToolType.Selection
        mnuToolEraser.Checked = lView.ToolSelected = ToolType.Eraser
        mnuToolDistance.Checked = lView.ToolSelected = ToolType.Distance
        mnuToolArea.Checked = lView.ToolSelected = ToolType.Area
        mnuToolNewWaypoint.Checked = lView.ToolSelected = ToolType.NewWaypoint
        mnuToolNewRoute.Checked = lView.ToolSelected = ToolType.NewRoute
        mnuToolNewTrack.Checked = lView.ToolSelected = ToolType.NewTrack
        mnuToolNewToponym.Checked = lView.ToolSelected = ToolType.NewToponym
        mnuToolNewPoint.Checked = lView.ToolSelected = ToolType.NewPoint
        mnuToolNewMultipoint.Checked = lView.ToolSelected = ToolType.NewMultipoint
        mnuToolNewPolyline.Checked = lView.ToolSelected = ToolType.NewPolyline
        mnuToolNewPolygon.Checked = lView.ToolSelected = ToolType.NewPolygon
        mnuToolNewPie.Checked = lView.ToolSelected = ToolType.NewPie
        mnuToolNewMapIcon.Checked = lView.ToolSelected = ToolType.NewMapIcon
        mnuToolNewMapComment.Checked = lView.ToolSelected = ToolType.NewMapComment
        mnuToolNewGeorefPoint.Checked = lView.ToolSelected = ToolType.NewGeorefPoint
        mnuToolRoutingPoint.Checked = lView.ToolSelected = ToolType.RoutingPoint
        mnuToolSelectAdd.Checked = lView.ToolSelectAdd
        mnuToolSelectRect.Checked = lView.ToolSelectRect

        mnuModeAutoInfo.Checked = lView.AutoInfoChecked
        mnuModeLockObjOnMap.Checked = lView.LockObjOnMapChecked
        mnuNavCenterMapOnNav.Checked = lView.CenterMapOnNavChecked

        If lVisualization = App.eVisType.WebMap Then
            mnuViewGridLatLon.Checked = lView.WebGridLatLonChecked
            mnuViewGridLatLonLab.Checked = lView.WebGridLatLonLabChecked
            mnuViewGridLatLonSub.Checked = lView.WebGridLatLonSubChecked
            mnuViewGridMet.Checked = lView.WebGridMetChecked
            mnuViewGridMetLab.Checked = lView.WebGridMetLabChecked
            mnuViewGridMetSub.Checked = lView.WebGridMetSubChecked
        Else
            mnuViewGridLatLon.Checked = lView.GridLatLonChecked
            mnuViewGridLatLonLab.Checked = lView.GridLatLonLabChecked
            mnuViewGridLatLonSub.Checked = lView.GridLatLonSubChecked
            mnuViewGridMet.Checked = lView.GridMetChecked
            mnuViewGridMetLab.Checked = lView.GridMetLabChecked
            mnuViewGridMetSub.Checked = lView.GridMetSubChecked
        End If

        mnuViewDemBounds.Checked = lView.DemBoundsChecked
        mnuViewDemLab.Checked = lView.DemLabChecked
        mnuViewGeoRef.Checked = lView.GeoRefChecked
        mnuViewWptTrkRteBounds.Checked = lView.GpxBoundsChecked
        mnuViewWptTrkRteLab.Checked = lView.GpxLabChecked
        mnuViewMapComments.Checked = lView.MapCommentsChecked
        mnuViewMapIcons.Checked = lView.MapIconsChecked
        mnuViewMapsBounds.Checked = lView.MapsBoundsChecked
        mnuViewMapsLab.Checked = lView.MapsLabChecked
        mnuViewNavBearing.Checked = lView.NavBearingChecked
        mnuViewNavProxCircle.Checked = lView.NavProxCircleChecked
        mnuViewNorth.Checked = lView.NorthChecked
        mnuViewPhotos.Checked = lView.PhotosChecked
        mnuViewRoutes.Checked = lView.RoutesChecked
        mnuViewRoutesLab.Checked = lView.RoutesLabChecked
        mnuViewRoutesWptProxCircle.Checked = lView.RoutesWptProxCircleChecked
        mnuViewScale.Checked = lView.ScaleChecked
        mnuViewToponyms.Checked = lView.ToponymsChecked
        mnuViewTracks.Checked = lView.TracksChecked
        mnuViewTracksBands.Checked = lView.TracksBandsChecked
        mnuViewTracksBearing.Checked = lView.TracksBearingChecked
        mnuViewTracksLab.Checked = lView.TracksLabChecked
        mnuViewTracksPos.Checked = lView.TracksPosChecked
        mnuViewTracksProxCircle.Checked = lView.TracksProxCircleChecked
        mnuViewVectData.Checked = lView.VectDataChecked
        mnuViewVectLab.Checked = lView.VectLabChecked
        mnuViewWaypoints.Checked = lView.WaypointsChecked
        mnuViewWaypointsLab.Checked = lView.WaypointsLabChecked
        mnuViewWaypointsProxCircle.Checked = lView.WaypointsProxCircleChecked
    End Sub

#End Region

#Region "Merge"

    ''' <summary>
    ''' Merges the GPS data files the user picks into the loaded file of index lIndexFile, as
    ''' LoadGpxData merges them.
    ''' </summary>
    Friend Sub MenuMergeGpx(ByVal lIndexFile As Integer)
        Try
            ResetKeysMap()
            Dim lFilterExt As String = ""
            For i As Integer = 0 To gGpxLoads.gpxLoadCollection.Count - 1
                lFilterExt &= gGpxLoads.gpxLoadCollection(i).fileFormat & " (*." & gGpxLoads.gpxLoadCollection(i).fileExtension & ")|*." & gGpxLoads.gpxLoadCollection(i).fileExtension
                If i <> gGpxLoads.gpxLoadCollection.Count - 1 Then lFilterExt &= "|"
            Next
            OpenFileDialog1.Title = My.Resources.Messages.LoadGpxData
            OpenFileDialog1.FileName = ""
            OpenFileDialog1.InitialDirectory = gInitDirGpx
            OpenFileDialog1.Filter = lFilterExt
            OpenFileDialog1.DefaultExt = cExtGpx.Substring(1)
            OpenFileDialog1.CheckPathExists = True
            OpenFileDialog1.CheckFileExists = True
            OpenFileDialog1.Multiselect = True
            OpenFileDialog1.ValidateNames = True
            OpenFileDialog1.AddExtension = True

            If OpenFileDialog1.ShowDialog() = DialogResult.Cancel Then Exit Sub
            Refresh()

            gInitDirGpx = New FileInfo(OpenFileDialog1.FileNames(0)).DirectoryName
            LoadGpxData(OpenFileDialog1.FileNames, lIndexFile)
        Catch ex As Exception
            FatalError(New ErrorMessage(ex))
            End
        Finally
            StatusBarGpx()
            SetMenuMdi(True)
            DrawMapForms(False, False, False, False, True, False, False, Nothing)
            RefreshFileManager()
            Cursor = Cursors.Default
        End Try
    End Sub

#End Region

#Region "Status bar"

    ''' <summary>
    ''' Closes the status bar to its tab headers. With lSaveMode the preference keeps it closed
    ''' (-1) at the next start.
    ''' </summary>
    Private Sub StatusbarTabClose(ByVal lSaveMode As Boolean)
        pnlStatusbar.Height = mStatusBarClosedHeight
        If lSaveMode Then gPreferences.general.statusBarMode = -1
    End Sub

    ''' <summary>
    ''' Opens the status bar to its height. With lSaveMode the preference keeps the selected tab
    ''' open at the next start.
    ''' </summary>
    Private Sub StatusbarTabOpen(ByVal lSaveMode As Boolean)
        pnlStatusbar.Height = mStatusBarOpenedHeight
        If lSaveMode Then gPreferences.general.statusBarMode = tabStatusbar.SelectedIndex
    End Sub

    ''' <summary>Selecting the Close tab closes the status bar.</summary>
    Private Sub tabStatusbar_Selecting(sender As Object, e As TabControlCancelEventArgs) Handles tabStatusbar.Selecting
        Try
            If e.TabPage Is tbpClose Then StatusbarTabClose(True)
        Catch ex As Exception
            FatalError(New ErrorMessage(ex))
            End
        End Try
    End Sub

    ''' <summary>A click on any other tab opens the status bar on that tab.</summary>
    Private Sub tabStatusbar_Click(sender As Object, e As EventArgs) Handles tabStatusbar.Click
        Try
            If tabStatusbar.SelectedTab IsNot tbpClose Then StatusbarTabOpen(True)
        Catch ex As Exception
            FatalError(New ErrorMessage(ex))
            End
        End Try
    End Sub

    ''' <summary>
    ''' The status labels keep their tooltips in ToolTipText; the label under the mouse shows its
    ''' tooltip through ToolTip1.
    ''' </summary>
    Private Sub StatusStrip_MouseMove(sender As Object, e As MouseEventArgs) Handles StatusStripCursor.MouseMove, StatusStripGeneral.MouseMove, StatusStripMap.MouseMove
        Try
            Dim lStrip As StatusStrip = CType(sender, StatusStrip)
            Dim lItem As ToolStripItem = lStrip.GetItemAt(e.Location)
            Dim lText As String = If(IsNothing(lItem), "", lItem.ToolTipText)
            If ToolTip1.GetToolTip(lStrip) <> lText Then ToolTip1.SetToolTip(lStrip, lText)
        Catch ex As Exception
            FatalError(New ErrorMessage(ex))
            End
        End Try
    End Sub

#End Region

#Region "Closing"

    ''' <summary>
    ''' Saves what the next start reads back: the window and dock layout, the ribbon settings, the
    ''' recent files and the preferences.
    ''' </summary>
    Private Sub frmMdi_Closing(sender As Object, e As CancelEventArgs) Handles Me.Closing
        Try
            ' Ask before exit (preferences): GPS data, toponyms or photos not saved ask first.
            Dim lModified As Boolean = False
            If Not IsNothing(gGpxs.gpxFileCollection) Then
                For Each lFile In gGpxs.gpxFileCollection : lModified = lModified Or lFile.flModGpx : Next
            End If
            If Not IsNothing(gToponyms.toponymFileCollection) Then
                For Each lFile In gToponyms.toponymFileCollection : lModified = lModified Or lFile.flModTop : Next
            End If
            If Not IsNothing(gPhotos.photoFileCollection) Then
                For Each lFile In gPhotos.photoFileCollection : lModified = lModified Or lFile.flModPho : Next
            End If
            If lModified AndAlso gPreferences.general.askBeforeExit AndAlso MessageBox.Show(My.Resources.Messages.DataModifiedContinue, Me.Text, MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = DialogResult.No Then
                e.Cancel = True
                Exit Sub
            End If
            Dim lDefs As String = My.Computer.FileSystem.SpecialDirectories.CurrentUserApplicationData & "\defs\"
            SaveLayout("")
            SaveDockPanelLayout(DockPanel1, "")
            mRibbonSettings.ribbonMinimized = Ribbon1.Minimized
            FunctionsXml.SaveRibbonSettings(mRibbonSettings, lDefs & "RibbonSettings.xml")
            ' A cleared list is Nothing; it is saved empty so the next start can read it.
            FunctionsXml.SaveRecentFiles(If(gRecentFilesPrj, New XsdRecentFiles.recentFiles), lDefs & "RecentFilesPrj.xml")
            FunctionsXml.SaveRecentFiles(If(gRecentFilesMap, New XsdRecentFiles.recentFiles), lDefs & "RecentFilesMap.xml")
            FunctionsXml.SaveRecentFiles(If(gRecentFilesGpx, New XsdRecentFiles.recentFiles), lDefs & "RecentFilesGpx.xml")
            FunctionsXml.SaveRecentFiles(If(gRecentFilesTop, New XsdRecentFiles.recentFiles), lDefs & "RecentFilesTop.xml")
            FunctionsXml.SaveRecentFiles(If(gRecentFilesPho, New XsdRecentFiles.recentFiles), lDefs & "RecentFilesPho.xml")
            FunctionsXml.SavePreferences(gPreferences, lDefs & "Preferences.xml")
        Catch ex As Exception
            FatalError(New ErrorMessage(ex))
            End
        End Try
    End Sub

    ''' <summary>
    ''' Restarts the program when asked. YesWithDeleteSettings first deletes the user's defs
    ''' folder, so the start copies the shipped settings again.
    ''' </summary>
    Private Sub frmMdi_Closed(sender As Object, e As EventArgs) Handles Me.Closed
        Try
            If Not IsNothing(mBackgroundWorker1) Then mBackgroundWorker1.CancelAsync()
            If mRestart = mRestartType.YesWithDeleteSettings Then
                Directory.Delete(My.Computer.FileSystem.SpecialDirectories.CurrentUserApplicationData & "\defs\", True)
            End If
            ' Mono's Restart closes the open forms again, this one too: what Closing saves is saved.
            RemoveHandler Me.Closing, AddressOf frmMdi_Closing
            If mRestart <> mRestartType.No Then Application.Restart()
        Catch ex As Exception
            FatalError(New ErrorMessage(ex))
            End
        End Try
    End Sub

#End Region

#Region " Status bar resets and keys of child windows "

    ''' <summary>Clears the coordinates of the cursor in the status bar.</summary>
    Friend Sub StatusBarCoordReset()
        Try
            Me.stsLblCoordinates.Text = ""
            Me.stsLblCoordinates2.Text = ""
            Me.stsLblCoordinates3.Text = ""
        Catch ex As Exception
            App.FatalError(New ErrorMessage(ex))
            End
        End Try
    End Sub

    ''' <summary>Clears the elevation of the cursor in the status bar.</summary>
    Friend Sub StatusBarEleReset()
        Try
            Me.stsLblElevation.Text = ""
        Catch ex As Exception
            App.FatalError(New ErrorMessage(ex))
            End
        End Try
    End Sub

    ''' <summary>A key pressed in a window that the main window owns goes through the main window's shortcuts.</summary>
    Friend Function ProcessCmdKeyFromChildForm(ByRef msg As Message, ByVal keyData As Keys) As Boolean
        Return ProcessCmdKey(msg, keyData)
    End Function

#End Region

#Region " Save project "

    Private Sub mnuSaveProject_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuSaveProject.Click
        MenuSaveProject()
    End Sub

    ''' <summary>
    ''' Saves the open maps, web maps, GPX, toponym and photo files as a project: the same lists
    ''' that LoadProjectDataSub opens again.
    ''' </summary>
    Friend Sub MenuSaveProject()
        Try
            SaveFileDialog1.Title = mnuSaveProject.Text
            SaveFileDialog1.FileName = ""
            SaveFileDialog1.InitialDirectory = App.gInitDirOkp
            SaveFileDialog1.Filter = "Project (*" & App.cExtOkp & ")|*" & App.cExtOkp
            SaveFileDialog1.DefaultExt = App.cExtOkp.Substring(1)
            SaveFileDialog1.AddExtension = True
            If SaveFileDialog1.ShowDialog() = Windows.Forms.DialogResult.Cancel Then Exit Sub

            Dim lProject As New XsdProject.project
            For Each lContent As IDockContent In DockPanel1.Contents
                If Not TypeOf lContent Is frmMap Then Continue For
                Dim lFrmMap As frmMap = CType(lContent, frmMap)
                If lFrmMap.mVisualization = App.eVisType.WebMap Then
                    Dim lWebMap As New XsdProject.webMapType With {
                        .centerLon = Convert.ToDecimal(Cartography.Functions.RadToDeg(lFrmMap.mWebMapCenterRad.Longitude)),
                        .centerLat = Convert.ToDecimal(Cartography.Functions.RadToDeg(lFrmMap.mWebMapCenterRad.Latitude)),
                        .zoom = lFrmMap.mWebMapZoomNum}
                    If Not IsNothing(lFrmMap.mWebMapLoadMaps) Then
                        For Each lLoadMap As App.LoadMapType In lFrmMap.mWebMapLoadMaps
                            lWebMap.loadMapCollection.Add(New XsdProject.loadMapType With {.type = lLoadMap.Type, .map = lLoadMap.Map, .opacity = Convert.ToDecimal(lLoadMap.Opacity), .zIndex = lLoadMap.ZIndex})
                        Next
                    End If
                    lProject.webMapCollection.Add(lWebMap)
                ElseIf lFrmMap.mFileNameMap <> "" Then
                    lProject.mapCollection.Add(New XsdProject.mapType With {.filename = lFrmMap.mFileNameMap})
                End If
            Next
            For i As Integer = 0 To gGpxs.gpxFileCollection.Count - 1
                lProject.gpxCollection.Add(New XsdProject.gpxType With {.filename = gGpxs.gpxFileCollection(i).fileNameGpx})
            Next
            For i As Integer = 0 To gToponyms.toponymFileCollection.Count - 1
                lProject.toponymCollection.Add(New XsdProject.toponymType With {.filename = gToponyms.toponymFileCollection(i).fileNameTop})
            Next
            For i As Integer = 0 To gPhotos.photoFileCollection.Count - 1
                lProject.photoCollection.Add(New XsdProject.photoType With {.filename = gPhotos.photoFileCollection(i).fileNamePho})
            Next

            App.gInitDirOkp = New FileInfo(SaveFileDialog1.FileName).DirectoryName
            SaveProject(lProject, SaveFileDialog1.FileName)
            If Not App.gProjects.Contains(SaveFileDialog1.FileName) Then App.gProjects.Add(SaveFileDialog1.FileName)
            AddRecentFile(App.gRecentFilesPrj, SaveFileDialog1.FileName, "")
        Catch ex As Exception
            App.FatalError(New ErrorMessage(ex))
            End
        Finally
            SetMenuMdi(True)
            RefreshFileManager()
        End Try
    End Sub

#End Region

End Class
