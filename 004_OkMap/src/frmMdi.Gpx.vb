Imports System.IO
Imports WeifenLuo.WinFormsUI.Docking
Imports WinForm

' The GPS data commands of the main window that its menu and the File Manager call and that no
' other piece of frmMdi holds: save, save all, split and close of GPX files; save, merge and close
' of toponym and photo files; the GPX conversions, the creation of photo indexes and toponyms.
' They follow the load and merge commands of frmMdi.LoadData.vb; the licence checks before a save are
' the File Manager's (frmMdiFileManager.MapsGpxMenus.vb and
' frmMdiFileManager.ToponymsPhotosListsMenus.vb).
Partial Friend Class frmMdi
    Inherits WinForm.FormPlus

#Region "Menu handlers"

    ''' <summary>
    ''' The licence check comes first, so a failed check ends the command before any dialog opens or
    ''' any file is written.
    ''' </summary>
    Private Sub mnuSaveGpx_Click(sender As Object, e As EventArgs) Handles mnuSaveGpx.Click
        If Not CheckLicenseFile(App.gLicenseFile, App.GetSerialCPU) Then
            ' The cursor is set back before the message, so no wait cursor stays over the error
            ' box.
            Cursor = Cursors.Default
            App.ShowLicenseError(My.Resources.Messages.S1f2t4m7op, Text)
            Exit Sub
        End If
        ' gGpxs.currentGpx is passed as it is; MenuSaveGpx checks it against the collection and
        ' does nothing when it is out of range or the collection is empty.
        MenuSaveGpx(gGpxs.currentGpx)
    End Sub

    Private Sub mnuSaveAllGpx_Click(sender As Object, e As EventArgs) Handles mnuSaveAllGpx.Click
        If Not CheckLicenseFile(App.gLicenseFile, App.GetSerialCPU) Then
            Cursor = Cursors.Default
            App.ShowLicenseError(My.Resources.Messages.S1f2t4m7op, Text)
            Exit Sub
        End If
        ' The licence is checked once here for the whole save-all loop, not again for each file it
        ' saves.
        MenuSaveAllGpx()
    End Sub

    Private Sub mnuSplitGpx_Click(sender As Object, e As EventArgs) Handles mnuSplitGpx.Click
        ' Split, close and close-all need no licence check; the current index they pass is checked
        ' by the called method.
        MenuSplitGpx(gGpxs.currentGpx)
    End Sub

    Private Sub mnuCloseGpx_Click(sender As Object, e As EventArgs) Handles mnuCloseGpx.Click
        MenuCloseGpx(gGpxs.currentGpx)
    End Sub

    Private Sub mnuCloseAllGpx_Click(sender As Object, e As EventArgs) Handles mnuCloseAllGpx.Click
        MenuCloseAllGpx()
    End Sub

    Private Sub mnuSaveToponyms_Click(sender As Object, e As EventArgs) Handles mnuSaveToponyms.Click
        ' Toponym and photo saves use FileManagerRegistered instead of CheckLicenseFile; a False
        ' return ends the command with nothing saved.
        If Not FileManagerRegistered() Then Exit Sub
        MenuSaveToponyms(gToponyms.currentTop)
    End Sub

    Private Sub mnuSaveAllToponyms_Click(sender As Object, e As EventArgs) Handles mnuSaveAllToponyms.Click
        If Not FileManagerRegistered() Then Exit Sub
        MenuSaveAllToponyms()
    End Sub

    Private Sub mnuMergeToponyms_Click(sender As Object, e As EventArgs) Handles mnuMergeToponyms.Click
        ' The merge target is the current toponym file; the merge itself needs no registration
        ' check.
        MenuMergeToponyms(gToponyms.currentTop)
    End Sub

    Private Sub mnuCloseToponyms_Click(sender As Object, e As EventArgs) Handles mnuCloseToponyms.Click
        MenuCloseToponyms(gToponyms.currentTop)
    End Sub

    Private Sub mnuCloseAllToponyms_Click(sender As Object, e As EventArgs) Handles mnuCloseAllToponyms.Click
        MenuCloseAllToponyms()
    End Sub

    Private Sub mnuSavePhotos_Click(sender As Object, e As EventArgs) Handles mnuSavePhotos.Click
        If Not FileManagerRegistered() Then Exit Sub
        MenuSavePhotos(gPhotos.currentPho)
    End Sub

    Private Sub mnuSaveAllPhotos_Click(sender As Object, e As EventArgs) Handles mnuSaveAllPhotos.Click
        If Not FileManagerRegistered() Then Exit Sub
        MenuSaveAllPhotos()
    End Sub

    Private Sub mnuMergePhotos_Click(sender As Object, e As EventArgs) Handles mnuMergePhotos.Click
        MenuMergePhotos(gPhotos.currentPho)
    End Sub

    Private Sub mnuClosePhotos_Click(sender As Object, e As EventArgs) Handles mnuClosePhotos.Click
        MenuClosePhotos(gPhotos.currentPho)
    End Sub

    Private Sub mnuCloseAllPhotos_Click(sender As Object, e As EventArgs) Handles mnuCloseAllPhotos.Click
        MenuCloseAllPhotos()
    End Sub

    ''' <summary>
    ''' The registration check the File Manager makes before saving toponyms and photos.
    ''' </summary>
    Private Function FileManagerRegistered() As Boolean
        ' Only when frmMdiFileManager.CodesMatch accepts the two values does a toponym or photo
        ' save go on.
        If frmMdiFileManager.CodesMatch(App.gUok34faq, App.jfhfnd78()) Then Return True
        ' The cursor is reset before App.U7e452jh shows its message, and the False result makes
        ' the menu handler exit.
        Cursor = Cursors.Default
        App.U7e452jh(My.Resources.Messages.S1f2t4m7op, Text)
        Return False
    End Function

    Private Sub mnuGpxConvertRteToTrk_Click(sender As Object, e As EventArgs) Handles mnuGpxConvertRteToTrk.Click
        ' Each conversion command opens a new instance of its window, so every click gives a fresh
        ' window.
        ShowUtilityForm(New frmMdiUtConvertRteToTrk)
    End Sub

    Private Sub mnuGpxConvertTrkToRte_Click(sender As Object, e As EventArgs) Handles mnuGpxConvertTrkToRte.Click
        ShowUtilityForm(New frmMdiUtConvertTrkToRte)
    End Sub

    Private Sub mnuGpxConvertWptToTop_Click(sender As Object, e As EventArgs) Handles mnuGpxConvertWptToTop.Click
        ShowUtilityForm(New frmMdiUtConvertWptToTop)
    End Sub

    Private Sub mnuGpxConvertTopToWpt_Click(sender As Object, e As EventArgs) Handles mnuGpxConvertTopToWpt.Click
        ShowUtilityForm(New frmMdiUtConvertTopToWpt)
    End Sub

    Private Sub mnuUtCreatePhotos_Click(sender As Object, e As EventArgs) Handles mnuUtCreatePhotos.Click
        ' The default datum and projection are set by the object initializer, before
        ' ShowUtilityForm shows the window.
        ShowUtilityForm(New frmMdiUtCreatePhotos With {.mDatumMet = App.gDefDatum, .mProjectionMet = App.gDefProjection})
    End Sub

    Private Sub mnuUtCreateToponyms_Click(sender As Object, e As EventArgs) Handles mnuUtCreateToponyms.Click
        ' Toponym creation is not a utility window but the shapefile wizard of
        ' MenuUtCreateToponyms.
        MenuUtCreateToponyms()
    End Sub

    ''' <summary>
    ''' Shows a utility window floating, as the recolour commands do (frmMdi.ListsAndGpxActions.vb).
    ''' </summary>
    Private Sub ShowUtilityForm(ByVal frm As DockContent)
        Try
            ' ResetKeysMap comes first here, as it does in every command of this file, before the
            ' window is shown.
            ResetKeysMap()
            VisualizzaForm(frm, DockPanel1, DockState.Float, Me, True)
        Catch ex As Exception
            ' Any exception while opening is fatal: FatalError reports it and End stops the
            ' application.
            App.FatalError(New ErrorMessage(ex))
            End
        End Try
    End Sub

#End Region

#Region "GPX"

    ''' <summary>
    ''' Saves the GPX file of index lIndexFile in the format its extension names in GpxSaves.xml.
    ''' A file not saved yet, or whose extension no save format has, is named first in the save
    ''' dialog, which offers every save format.
    ''' </summary>
    Friend Sub MenuSaveGpx(ByVal lIndexFile As Integer)
        Try
            ' A missing collection or an index outside 0 to Count - 1 ends the save quietly; the
            ' Finally block still refreshes status bar, menus and File Manager.
            If IsNothing(gGpxs.gpxFileCollection) OrElse lIndexFile < 0 OrElse lIndexFile >= gGpxs.gpxFileCollection.Count Then Exit Sub
            ResetKeysMap()
            With gGpxs.gpxFileCollection(lIndexFile)
                ' The old name is kept apart from lFileName because the dialog may choose a new
                ' one, and the watcher must be stopped, or restarted after a failure, under the
                ' old name.
                Dim lOldName As String = .fileNameGpx
                Dim lFileName As String = .fileNameGpx
                Dim lGpxSave As XsdGpxSaves.gpxSaveType = Nothing
                ' The save format is looked up from the extension of the current name; Nothing,
                ' like an empty name, sends the save through the dialog below.
                If lFileName <> "" Then lGpxSave = FunctionsGpx.GetGpxSaveByExtension(gGpxSaves, Path.GetExtension(lFileName))
                If lFileName = "" OrElse IsNothing(lGpxSave) Then
                    ' lGpxSave is passed ByRef, so after the dialog it holds the format of the
                    ' chosen filter; a cancel returns "" and no file is touched.
                    lFileName = AskGpxSaveFileName(lFileName, lGpxSave)
                    If lFileName = "" Then Exit Sub
                End If

                Cursor = Cursors.WaitCursor
                ' The file is not watched while it is written, so the own write is not taken for a change
                ' made by another program.
                If lOldName <> "" Then mFileWatcher.FileWatcherStop(lOldName)
                ' Only the write is guarded here: on failure the error is shown, the old file is
                ' watched again if it still exists, and the GPX keeps its name and its changed
                ' flag.
                Try
                    FunctionsGpx.SaveFileGpx(.gpxs, lFileName, lGpxSave)
                Catch ex As Exception
                    Cursor = Cursors.Default
                    MessageBox.Show(My.Resources.Messages.UnableSaveFile.Replace("{0}", lFileName) & vbCrLf & ex.Message, Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
                    If lOldName <> "" AndAlso File.Exists(lOldName) Then mFileWatcher.FileWatcherStart(lOldName, False, NotifyFilters.FileName Or NotifyFilters.DirectoryName Or NotifyFilters.Size Or NotifyFilters.LastWrite)
                    Exit Sub
                End Try
                ' These steps run only after a successful write: the new name, the unchanged flag,
                ' a watcher on the new name and the start folder of the next GPX dialog.
                .fileNameGpx = lFileName
                .flModGpx = False
                mFileWatcher.FileWatcherStart(lFileName, False, NotifyFilters.FileName Or NotifyFilters.DirectoryName Or NotifyFilters.Size Or NotifyFilters.LastWrite)
                gInitDirGpx = New FileInfo(lFileName).DirectoryName
                ' lGpxSave is set on both paths above, by extension or by the dialog, so its
                ' format name goes with the file into the GPX recent list.
                AddRecentFile(gRecentFilesGpx, lFileName, lGpxSave.fileFormat)
            End With
        Catch ex As Exception
            FatalError(New ErrorMessage(ex))
            End
        Finally
            ' The Finally block also runs on the early Exit Sub of a cancelled dialog, so the
            ' status bar, menus, File Manager and cursor are refreshed in every case.
            StatusBarGpx()
            SetMenuMdi(True)
            RefreshFileManager()
            Cursor = Cursors.Default
        End Try
    End Sub

    ''' <summary>
    ''' The save dialog over the formats of GpxSaves.xml. Returns the chosen name, or "" when the
    ''' dialog is cancelled; lGpxSave gets the chosen format.
    ''' </summary>
    Private Function AskGpxSaveFileName(ByVal lFileName As String, ByRef lGpxSave As XsdGpxSaves.gpxSaveType) As String
        Dim lFilter As String = ""
        ' The filter holds one "format (*.ext)|*.ext" pair per entry of
        ' gGpxSaves.gpxSaveCollection, in collection order, joined by "|".
        For i As Integer = 0 To gGpxSaves.gpxSaveCollection.Count - 1
            If i > 0 Then lFilter &= "|"
            lFilter &= gGpxSaves.gpxSaveCollection(i).fileFormat & " (*." & gGpxSaves.gpxSaveCollection(i).fileExtension & ")|*." & gGpxSaves.gpxSaveCollection(i).fileExtension
        Next
        Environment.CurrentDirectory = Application.StartupPath
        SaveFileDialog1.Title = My.Resources.Messages.DescGpx
        ' The name is given without its extension, so with AddExtension the dialog adds the
        ' extension of the filter chosen; a new file starts with an empty name.
        SaveFileDialog1.FileName = If(lFileName = "", "", Path.GetFileNameWithoutExtension(lFileName))
        ' A file that has a name opens the dialog in its own folder; a new file opens it in
        ' gInitDirGpx.
        SaveFileDialog1.InitialDirectory = If(lFileName = "", gInitDirGpx, Path.GetDirectoryName(lFileName))
        SaveFileDialog1.Filter = lFilter
        SaveFileDialog1.FilterIndex = 1
        ' cExtGpx begins with the dot, which Substring(1) drops, because DefaultExt takes the bare
        ' extension.
        SaveFileDialog1.DefaultExt = cExtGpx.Substring(1)
        SaveFileDialog1.CheckPathExists = True
        SaveFileDialog1.OverwritePrompt = True
        SaveFileDialog1.ValidateNames = True
        SaveFileDialog1.AddExtension = True
        ' Any result other than OK counts as a cancel: "" is returned and lGpxSave keeps the value
        ' it came in with.
        If SaveFileDialog1.ShowDialog() <> DialogResult.OK Then Return ""
        Me.Refresh()
        ' FilterIndex is 1-based and the pairs follow the collection order, so filter n maps to
        ' entry n - 1; with three formats, choosing the second gives FilterIndex 2 and entry 1.
        lGpxSave = gGpxSaves.gpxSaveCollection(SaveFileDialog1.FilterIndex - 1)
        Return SaveFileDialog1.FileName
    End Function

    ''' <summary>
    ''' Saves every GPX file that has changes or has no name yet.
    ''' </summary>
    Friend Sub MenuSaveAllGpx()
        Try
            If IsNothing(gGpxs.gpxFileCollection) Then Exit Sub
            ' Each file goes through MenuSaveGpx on its own; cancelling the dialog for one unnamed
            ' file skips only that file and the loop goes on.
            For i As Integer = 0 To gGpxs.gpxFileCollection.Count - 1
                ' A file with no name is saved even when unchanged, so the new files that
                ' MenuSplitGpx makes are included.
                If gGpxs.gpxFileCollection(i).flModGpx OrElse gGpxs.gpxFileCollection(i).fileNameGpx = "" Then MenuSaveGpx(i)
            Next
        Catch ex As Exception
            FatalError(New ErrorMessage(ex))
            End
        End Try
    End Sub

    ''' <summary>
    ''' Splits the GPX file of index lIndexFile: every route and every track goes to a new unsaved
    ''' file of its own; the waypoints stay in the file, which is then marked as changed.
    ''' </summary>
    Friend Sub MenuSplitGpx(ByVal lIndexFile As Integer)
        Try
            ' The same range check as the save: a bad index ends the split, and the Finally block
            ' still refreshes the windows.
            If IsNothing(gGpxs.gpxFileCollection) OrElse lIndexFile < 0 OrElse lIndexFile >= gGpxs.gpxFileCollection.Count Then Exit Sub
            ResetKeysMap()
            ' The undo step is recorded only when SplitFileGpx returns more than zero; a zero
            ' result leaves the undo history as it was.
            If FunctionsGpx.SplitFileGpx(gGpxs, lIndexFile) > 0 Then FunctionsGpx.UndoRedoMemoAction()
        Catch ex As Exception
            FatalError(New ErrorMessage(ex))
            End
        Finally
            StatusBarGpx()
            SetMenuMdi(True)
            ' The map windows are redrawn with only the fifth flag set, as in every GPX close; the
            ' toponym commands set the third flag and the photo commands the fourth.
            DrawMapForms(False, False, False, False, True, False, False, Nothing)
            RefreshFileManager()
            Cursor = Cursors.Default
        End Try
    End Sub

    ''' <summary>
    ''' Closes the GPX file of index lIndexFile; changes not saved are given up only after a yes.
    ''' Returns False when the user keeps the file.
    ''' </summary>
    Friend Function MenuCloseGpx(ByVal lIndexFile As Integer) As Boolean
        Try
            ' An index with no file counts as already closed: True is returned, so a caller goes
            ' on as after a close.
            If IsNothing(gGpxs.gpxFileCollection) OrElse lIndexFile < 0 OrElse lIndexFile >= gGpxs.gpxFileCollection.Count Then Return True
            ResetKeysMap()
            With gGpxs.gpxFileCollection(lIndexFile)
                ' Only a changed file asks first; the default button is No (Button2), so Enter
                ' keeps the file, and No returns False with nothing removed.
                If .flModGpx Then
                    If MessageBox.Show(My.Resources.Messages.OkToClearGpx & vbCrLf & .fileNameGpx, Text, MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = DialogResult.No Then Return False
                End If
                ' A named file stops being watched before it leaves the collection.
                If .fileNameGpx <> "" Then mFileWatcher.FileWatcherStop(.fileNameGpx)
            End With
            gGpxs.gpxFileCollection.RemoveAt(lIndexFile)
            ' The current file keeps pointing at the same file, or at the last one when it was closed.
            If gGpxs.currentGpx > lIndexFile OrElse gGpxs.currentGpx >= gGpxs.gpxFileCollection.Count Then gGpxs.currentGpx -= 1
            ' Closing the only file leaves an empty collection and current -1, which is raised to
            ' 0 here.
            If gGpxs.currentGpx < 0 Then gGpxs.currentGpx = 0
            ' Each close is recorded for undo once the collection and the current index are
            ' updated.
            FunctionsGpx.UndoRedoMemoAction()
            Return True
        Catch ex As Exception
            FatalError(New ErrorMessage(ex))
            End
        Finally
            ' The Finally block runs also after the Return False of a kept file, so the status
            ' bar, menus and maps are refreshed either way.
            StatusBarGpx()
            SetMenuMdi(True)
            DrawMapForms(False, False, False, False, True, False, False, Nothing)
            RefreshFileManager()
            Cursor = Cursors.Default
        End Try
    End Function

    Friend Sub MenuCloseAllGpx()
        Try
            If IsNothing(gGpxs.gpxFileCollection) Then Exit Sub
            ' Closing runs from the last index down, so RemoveAt never shifts a file not yet
            ' visited; a file the user keeps stays, and its False result is not used here.
            For i As Integer = gGpxs.gpxFileCollection.Count - 1 To 0 Step -1
                MenuCloseGpx(i)
            Next
        Catch ex As Exception
            FatalError(New ErrorMessage(ex))
            End
        End Try
    End Sub

#End Region

#Region "Toponyms"

    ''' <summary>
    ''' Saves the toponym file of index lIndexFile, asking for a name when it has none.
    ''' </summary>
    Friend Sub MenuSaveToponyms(ByVal lIndexFile As Integer)
        Try
            If IsNothing(gToponyms.toponymFileCollection) OrElse lIndexFile < 0 OrElse lIndexFile >= gToponyms.toponymFileCollection.Count Then Exit Sub
            ResetKeysMap()
            With gToponyms.toponymFileCollection(lIndexFile)
                Dim lOldName As String = .fileNameTop
                ' A named file is written back under its own name with no dialog; only an unnamed
                ' one gets the save dialog for toponym files.
                Dim lFileName As String = AskSaveFileName(.fileNameTop, gInitDirTop, My.Resources.Messages.LoadToponyms, "Toponyms (*" & cExtTop & ")|*" & cExtTop, cExtTop)
                If lFileName = "" Then Exit Sub
                Cursor = Cursors.WaitCursor
                ' As in the GPX save, the old name is not watched while the file is written.
                If lOldName <> "" Then mFileWatcher.FileWatcherStop(lOldName)
                ' Here the write has no handler of its own: an exception goes to the outer Catch,
                ' which is fatal.
                FunctionsXml.SaveToponyms(.toponyms, lFileName)
                .fileNameTop = lFileName
                .flModTop = False
                ' Name, changed flag, watcher, start folder and recent list are updated only after
                ' the write returns; the recent entry gets an empty format.
                mFileWatcher.FileWatcherStart(lFileName, False, NotifyFilters.FileName Or NotifyFilters.DirectoryName Or NotifyFilters.Size Or NotifyFilters.LastWrite)
                gInitDirTop = New FileInfo(lFileName).DirectoryName
                AddRecentFile(gRecentFilesTop, lFileName, "")
            End With
        Catch ex As Exception
            FatalError(New ErrorMessage(ex))
            End
        Finally
            StatusBarTop()
            SetMenuMdi(True)
            RefreshFileManager()
            Cursor = Cursors.Default
        End Try
    End Sub

    ''' <summary>
    ''' The name to save a toponym or photo file under: its own name, or the one chosen in the save
    ''' dialog when it has none yet ("" when cancelled).
    ''' </summary>
    Private Function AskSaveFileName(ByVal lFileName As String, ByVal lInitDir As String, ByVal lTitle As String, ByVal lFilter As String, ByVal lExt As String) As String
        ' A file that has a name is never renamed here; the dialog opens only for a new file, with
        ' an empty name and lInitDir as start folder.
        If lFileName <> "" Then Return lFileName
        Environment.CurrentDirectory = Application.StartupPath
        SaveFileDialog1.Title = lTitle
        SaveFileDialog1.FileName = ""
        SaveFileDialog1.InitialDirectory = lInitDir
        SaveFileDialog1.Filter = lFilter
        SaveFileDialog1.FilterIndex = 1
        ' lExt carries the leading dot, as the filters built with "*" & lExt show; Substring(1)
        ' gives the bare extension that DefaultExt takes.
        SaveFileDialog1.DefaultExt = lExt.Substring(1)
        SaveFileDialog1.CheckPathExists = True
        SaveFileDialog1.OverwritePrompt = True
        SaveFileDialog1.ValidateNames = True
        SaveFileDialog1.AddExtension = True
        ' Any result but OK gives "", which the callers read as a cancelled save.
        If SaveFileDialog1.ShowDialog() <> DialogResult.OK Then Return ""
        Me.Refresh()
        Return SaveFileDialog1.FileName
    End Function

    Friend Sub MenuSaveAllToponyms()
        Try
            If IsNothing(gToponyms.toponymFileCollection) Then Exit Sub
            For i As Integer = 0 To gToponyms.toponymFileCollection.Count - 1
                ' The same rule as MenuSaveAllGpx: changed files and files without a name are
                ' saved, each through MenuSaveToponyms and its own registration-free path.
                If gToponyms.toponymFileCollection(i).flModTop OrElse gToponyms.toponymFileCollection(i).fileNameTop = "" Then MenuSaveToponyms(i)
            Next
        Catch ex As Exception
            FatalError(New ErrorMessage(ex))
            End
        End Try
    End Sub

    ''' <summary>
    ''' Merges the toponym files the user picks into the file of index lIndexFile, as
    ''' LoadToponymData merges them.
    ''' </summary>
    Friend Sub MenuMergeToponyms(ByVal lIndexFile As Integer)
        Try
            ' The target must be an existing toponym file; the picked files are added into it, not
            ' opened as new files.
            If IsNothing(gToponyms.toponymFileCollection) OrElse lIndexFile < 0 OrElse lIndexFile >= gToponyms.toponymFileCollection.Count Then Exit Sub
            ResetKeysMap()
            Environment.CurrentDirectory = Application.StartupPath
            OpenFileDialog1.Title = My.Resources.Messages.LoadToponyms
            OpenFileDialog1.FileName = ""
            OpenFileDialog1.InitialDirectory = gInitDirTop
            OpenFileDialog1.Filter = "Toponyms (*" & cExtTop & ")|*" & cExtTop
            OpenFileDialog1.DefaultExt = cExtTop.Substring(1)
            OpenFileDialog1.CheckPathExists = True
            OpenFileDialog1.CheckFileExists = True
            ' Multiselect lets several files be merged in one pass; they all go to LoadToponymData
            ' together.
            OpenFileDialog1.Multiselect = True
            OpenFileDialog1.ValidateNames = True
            OpenFileDialog1.AddExtension = True
            ' Only Cancel ends the merge here; the Finally block still refreshes status bar,
            ' menus, maps and File Manager.
            If OpenFileDialog1.ShowDialog() = DialogResult.Cancel Then Exit Sub
            Me.Refresh()
            ' The next toponym dialog will start in the folder of the first picked file.
            gInitDirTop = New FileInfo(OpenFileDialog1.FileNames(0)).DirectoryName
            ' lIndexFile tells LoadToponymData which existing file receives the picked files.
            LoadToponymData(OpenFileDialog1.FileNames, lIndexFile)
        Catch ex As Exception
            FatalError(New ErrorMessage(ex))
            End
        Finally
            StatusBarTop()
            SetMenuMdi(True)
            DrawMapForms(False, False, True, False, False, False, False, Nothing)
            RefreshFileManager()
            Cursor = Cursors.Default
        End Try
    End Sub

    Friend Function MenuCloseToponyms(ByVal lIndexFile As Integer) As Boolean
        Try
            ' This close follows MenuCloseGpx step by step: confirm a changed file, stop its
            ' watcher, remove it, fix the current index and record the undo step.
            If IsNothing(gToponyms.toponymFileCollection) OrElse lIndexFile < 0 OrElse lIndexFile >= gToponyms.toponymFileCollection.Count Then Return True
            ResetKeysMap()
            With gToponyms.toponymFileCollection(lIndexFile)
                If .flModTop Then
                    If MessageBox.Show(My.Resources.Messages.OkToClearTop & vbCrLf & .fileNameTop, Text, MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = DialogResult.No Then Return False
                End If
                If .fileNameTop <> "" Then mFileWatcher.FileWatcherStop(.fileNameTop)
            End With
            gToponyms.toponymFileCollection.RemoveAt(lIndexFile)
            ' With toponym files 0 to 3 and current 3, closing file 3 leaves three files, so 3 >=
            ' 3 and current becomes 2.
            If gToponyms.currentTop > lIndexFile OrElse gToponyms.currentTop >= gToponyms.toponymFileCollection.Count Then gToponyms.currentTop -= 1
            If gToponyms.currentTop < 0 Then gToponyms.currentTop = 0
            ' The undo step is recorded through FunctionsGpx for toponyms too.
            FunctionsGpx.UndoRedoMemoAction()
            Return True
        Catch ex As Exception
            FatalError(New ErrorMessage(ex))
            End
        Finally
            StatusBarTop()
            SetMenuMdi(True)
            DrawMapForms(False, False, True, False, False, False, False, Nothing)
            RefreshFileManager()
            Cursor = Cursors.Default
        End Try
    End Function

    Friend Sub MenuCloseAllToponyms()
        Try
            If IsNothing(gToponyms.toponymFileCollection) Then Exit Sub
            ' From the last index down, for the same reason as in MenuCloseAllGpx.
            For i As Integer = gToponyms.toponymFileCollection.Count - 1 To 0 Step -1
                MenuCloseToponyms(i)
            Next
        Catch ex As Exception
            FatalError(New ErrorMessage(ex))
            End
        End Try
    End Sub

    ''' <summary>
    ''' Creates toponyms from a point shapefile: the file is chosen, then its coordinate system,
    ''' projection and datum and the attribute fields that give name, types and elevation (the
    ''' wizard of the world-file load with frmSelectVectShapeTop as last step); the toponyms go to
    ''' a new unsaved toponym file.
    ''' </summary>
    Friend Sub MenuUtCreateToponyms()
        Try
            ResetKeysMap()
            Environment.CurrentDirectory = Application.StartupPath
            OpenFileDialog1.Title = My.Resources.Messages.LoadToponyms
            OpenFileDialog1.FileName = ""
            OpenFileDialog1.InitialDirectory = gInitDirTop
            OpenFileDialog1.Filter = "Shapefile (*" & cExtShp & ")|*" & cExtShp
            OpenFileDialog1.DefaultExt = cExtShp.Substring(1)
            OpenFileDialog1.CheckPathExists = True
            OpenFileDialog1.CheckFileExists = True
            OpenFileDialog1.Multiselect = False
            If OpenFileDialog1.ShowDialog() = DialogResult.Cancel Then Exit Sub
            Me.Refresh()

            ' The chosen shapefile and its header go into the gTmp globals, which the wizard steps
            ' share.
            gTmpFilename = OpenFileDialog1.FileName
            gTmpShpHeader = FunctionsVectFiles.LoadHeaderShp(gTmpFilename)

            ' The four steps in order: coordinate system, projection preset, datum and the
            ' attribute fields of frmSelectVectShapeTop; n runs from LBound 0 to UBound 3.
            Dim lForm() As Form = {New frmSelectCoordSystem(), New frmSelectProjectionPreset(), New frmSelectDatum(), New frmSelectVectShapeTop()}
            ' The gTmp values get their starting values before the first step: projection
            ' "Customized", the result of ObjectCopy on gStdDatum, the default projection preset
            ' and empty fields.
            gTmpProjectionPredef = "Customized"
            gTmpDatum = CType(Cartography.Functions.ObjectCopy(gStdDatum), Cartography.XsdDatums.datumType)
            gTmpProjectionPreset = Cartography.FunctionsMap.SetProjectionPresetDefault()
            gTmpFieldTopAttrib = New FieldTopAttribType
            Dim n As Integer = 0
            Do
                ' gTmpOperation is reset to Cancel before each step, so a step closed without
                ' setting it ends the wizard as cancelled.
                gTmpOperation = eOperation.Cancel
                ' gTmpFirst is True only at n = 0 and gTmpLast only at n = 3; at n = 1 or 2 both
                ' are False.
                gTmpFirst = (n = LBound(lForm))
                gTmpLast = (n = UBound(lForm))
                gTmpCancel = True
                ' No step before the fields step (its Accept) ends this wizard: the fields name the toponyms.
                gTmpEnd = False
                lForm(n).ShowDialog()
                ' PreviousStep and NextStep move n by one; any other result, Confirm included,
                ' ends the loop.
                If gTmpOperation = eOperation.PreviousStep Then
                    n -= 1
                ElseIf gTmpOperation = eOperation.NextStep Then
                    n += 1
                Else
                    Exit Do
                End If
            Loop
            ' Only Confirm creates toponyms; every other end of the wizard leaves the toponym
            ' files as they were.
            If gTmpOperation <> eOperation.Confirm Then Exit Sub

            Cursor = Cursors.WaitCursor
            Dim lTop As New Cartography.XsdToponyms.toponyms
            ' The field names chosen in the last step are copied into the FieldAttribTopType that
            ' AddShpToToponyms takes.
            Dim lFields As New Cartography.FunctionsVect.FieldAttribTopType With {.nameField = gTmpFieldTopAttrib.nameField, .type1Field = gTmpFieldTopAttrib.type1Field,
                .type2Field = gTmpFieldTopAttrib.type2Field, .type3Field = gTmpFieldTopAttrib.type3Field, .eleField = gTmpFieldTopAttrib.eleField}
            ' AddShpToToponyms gets the chosen coordinate system, gGpxDatum, the chosen datum and
            ' projection preset, the field names, the shapefile and the temp folder, and fills
            ' lTop.
            FunctionsVectFiles.AddShpToToponyms(lTop, gTmpCoordSystem, gGpxDatum, gTmpDatum, gTmpProjectionPreset, lFields, gTmpFilename, Application.UserAppDataPath & "\temp\", "")
            With gToponyms
                ' The new file goes at the end and becomes current; with no name and the changed
                ' flag, a close asks first and a save opens the dialog.
                .toponymFileCollection.Add()
                Dim i As Integer = .toponymFileCollection.Count - 1
                .toponymFileCollection(i).toponyms = lTop
                .toponymFileCollection(i).fileNameTop = ""
                .toponymFileCollection(i).flModTop = True
                .currentTop = i
            End With
            FunctionsGpx.UndoRedoMemoAction()
            ' OpenMapOnLoadTop is the operation type for which frmMap's GetLoadDataBounds bounds
            ' the map over every toponym of every toponym file.
            OpenMapOnLoad(OperazioneType.OpenMapOnLoadTop)
        Catch ex As Exception
            FatalError(New ErrorMessage(ex))
            End
        Finally
            StatusBarTop()
            SetMenuMdi(True)
            DrawMapForms(False, False, True, False, False, False, False, Nothing)
            RefreshFileManager()
            Cursor = Cursors.Default
        End Try
    End Sub

#End Region

#Region "Photos"

    ''' <summary>
    ''' Follows MenuSaveToponyms with the photo file, extension, start folder and recent list.
    ''' </summary>
    Friend Sub MenuSavePhotos(ByVal lIndexFile As Integer)
        Try
            If IsNothing(gPhotos.photoFileCollection) OrElse lIndexFile < 0 OrElse lIndexFile >= gPhotos.photoFileCollection.Count Then Exit Sub
            ResetKeysMap()
            With gPhotos.photoFileCollection(lIndexFile)
                Dim lOldName As String = .fileNamePho
                Dim lFileName As String = AskSaveFileName(.fileNamePho, gInitDirPho, My.Resources.Messages.LoadPhotos, "Photos (*" & cExtPho & ")|*" & cExtPho, cExtPho)
                If lFileName = "" Then Exit Sub
                Cursor = Cursors.WaitCursor
                If lOldName <> "" Then mFileWatcher.FileWatcherStop(lOldName)
                ' As for toponyms, a failed write is not caught here and reaches the fatal outer
                ' handler.
                FunctionsXml.SavePhotos(.photos, lFileName)
                .fileNamePho = lFileName
                .flModPho = False
                mFileWatcher.FileWatcherStart(lFileName, False, NotifyFilters.FileName Or NotifyFilters.DirectoryName Or NotifyFilters.Size Or NotifyFilters.LastWrite)
                gInitDirPho = New FileInfo(lFileName).DirectoryName
                AddRecentFile(gRecentFilesPho, lFileName, "")
            End With
        Catch ex As Exception
            FatalError(New ErrorMessage(ex))
            End
        Finally
            StatusBarPho()
            SetMenuMdi(True)
            RefreshFileManager()
            Cursor = Cursors.Default
        End Try
    End Sub

    Friend Sub MenuSaveAllPhotos()
        Try
            If IsNothing(gPhotos.photoFileCollection) Then Exit Sub
            For i As Integer = 0 To gPhotos.photoFileCollection.Count - 1
                ' Changed files and files without a name are saved, each through MenuSavePhotos.
                If gPhotos.photoFileCollection(i).flModPho OrElse gPhotos.photoFileCollection(i).fileNamePho = "" Then MenuSavePhotos(i)
            Next
        Catch ex As Exception
            FatalError(New ErrorMessage(ex))
            End
        End Try
    End Sub

    ''' <summary>
    ''' Merges the photo files the user picks into the file of index lIndexFile, as LoadPhotoData
    ''' merges them.
    ''' </summary>
    Friend Sub MenuMergePhotos(ByVal lIndexFile As Integer)
        Try
            ' The target must be an existing photo file; the picked files are added into it.
            If IsNothing(gPhotos.photoFileCollection) OrElse lIndexFile < 0 OrElse lIndexFile >= gPhotos.photoFileCollection.Count Then Exit Sub
            ResetKeysMap()
            Environment.CurrentDirectory = Application.StartupPath
            OpenFileDialog1.Title = My.Resources.Messages.LoadPhotos
            OpenFileDialog1.FileName = ""
            OpenFileDialog1.InitialDirectory = gInitDirPho
            OpenFileDialog1.Filter = "Photos (*" & cExtPho & ")|*" & cExtPho
            OpenFileDialog1.DefaultExt = cExtPho.Substring(1)
            OpenFileDialog1.CheckPathExists = True
            OpenFileDialog1.CheckFileExists = True
            OpenFileDialog1.Multiselect = True
            OpenFileDialog1.ValidateNames = True
            OpenFileDialog1.AddExtension = True
            If OpenFileDialog1.ShowDialog() = DialogResult.Cancel Then Exit Sub
            Me.Refresh()
            gInitDirPho = New FileInfo(OpenFileDialog1.FileNames(0)).DirectoryName
            ' lIndexFile tells LoadPhotoData which existing photo file receives the picked files.
            LoadPhotoData(OpenFileDialog1.FileNames, lIndexFile)
        Catch ex As Exception
            FatalError(New ErrorMessage(ex))
            End
        Finally
            StatusBarPho()
            SetMenuMdi(True)
            ' Photo commands redraw the map windows with only the fourth flag set.
            DrawMapForms(False, False, False, True, False, False, False, Nothing)
            RefreshFileManager()
            Cursor = Cursors.Default
        End Try
    End Sub

    Friend Function MenuClosePhotos(ByVal lIndexFile As Integer) As Boolean
        Try
            If IsNothing(gPhotos.photoFileCollection) OrElse lIndexFile < 0 OrElse lIndexFile >= gPhotos.photoFileCollection.Count Then Return True
            ResetKeysMap()
            With gPhotos.photoFileCollection(lIndexFile)
                If .flModPho Then
                    If MessageBox.Show(My.Resources.Messages.OkToClearPho & vbCrLf & .fileNamePho, Text, MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = DialogResult.No Then Return False
                End If
                If .fileNamePho <> "" Then mFileWatcher.FileWatcherStop(.fileNamePho)
            End With
            gPhotos.photoFileCollection.RemoveAt(lIndexFile)
            ' The same current-index fix as for GPX: closing file 0 while file 2 is current makes
            ' it 1, still the same file.
            If gPhotos.currentPho > lIndexFile OrElse gPhotos.currentPho >= gPhotos.photoFileCollection.Count Then gPhotos.currentPho -= 1
            If gPhotos.currentPho < 0 Then gPhotos.currentPho = 0
            FunctionsGpx.UndoRedoMemoAction()
            Return True
        Catch ex As Exception
            FatalError(New ErrorMessage(ex))
            End
        Finally
            StatusBarPho()
            SetMenuMdi(True)
            DrawMapForms(False, False, False, True, False, False, False, Nothing)
            RefreshFileManager()
            Cursor = Cursors.Default
        End Try
    End Function

    Friend Sub MenuCloseAllPhotos()
        Try
            If IsNothing(gPhotos.photoFileCollection) Then Exit Sub
            ' From the last index down, so each RemoveAt leaves the lower indexes still to be
            ' closed where they were.
            For i As Integer = gPhotos.photoFileCollection.Count - 1 To 0 Step -1
                MenuClosePhotos(i)
            Next
        Catch ex As Exception
            FatalError(New ErrorMessage(ex))
            End
        End Try
    End Sub

#End Region

End Class
