' Loads GPX, toponym and photo files into shared global collections, either appending each file as
' a new entry or merging it into an existing entry when an index is given. Menu commands and
' recent-file buttons pass file names to LoadGpxData, LoadToponymData or LoadPhotoData, then call
' OpenMapOnLoad so a map document exists. Their Finally blocks then refresh the status bar, menus,
' map forms and file manager. Each newly added file is registered with one shared file watcher and
' a recent-file list, and one undo/redo snapshot is taken per batch. Unexpected exceptions go to
' FatalError, and End then stops the application.
Option Strict On

Imports System.IO

Imports WinForm

Partial Friend Class frmMdi
  Inherits WinForm.FormPlus

  ''' <summary>
  ''' Shared by all three loaders. Only files added as new entries are passed to FileWatcherStart,
  ''' never merged-in ones, with filters for name, directory, size and last write. WithEvents lets
  ''' Handles clauses in this class bind to its events.
  ''' </summary>
  Private WithEvents mFileWatcher As New FileWatcher()

  ''' <summary>
  ''' Each file goes through three steps: existence check, duplicate check, then parse with
  ''' FunctionsGpx.LoadFileGpx. In new-file mode (indexFile = -1) the parsed gpx goes into a fresh
  ''' slot at the end of gGpxs.gpxFileCollection. In merge mode it is combined into slot indexFile.
  ''' Example: with two entries loaded, a new file lands at index 2, which also becomes currentGpx.
  ''' </summary>
  Friend Sub LoadGpxData(ByVal lFilenames() As String, Optional ByVal indexFile As Integer = -1)
    ' ---------------------------------------------------------------------------------------------------
    ' Carica tutti i files gpx del vettore filenames.
    ' Se indexFile <> -1 significa che si sta eseguendo un merge su un gpx già caricato.
    ' ---------------------------------------------------------------------------------------------------
    Try
      ' The wait cursor is set back to Default before every message box, so the user sees a normal
      ' pointer while answering. The Finally block restores it on every exit path.
      Me.Cursor = Cursors.WaitCursor

      For index As Integer = 0 To lFilenames.Length - 1
        ' This flag means "skip this file", not only "already loaded". It is also set when the
        ' file does not exist.
        Dim lFileFound As Boolean = False

        ' Il file non esiste
        If Not File.Exists(lFilenames(index)) Then
          lFileFound = True
          Me.Cursor = Cursors.Default
          MessageBox.Show(My.Resources.Messages.FileNoExists.Replace("{0}", lFilenames(index)), Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
        Else

          ' Determina se il file è già caricato, una sola volta, altrimento effettua un merge
          ' Inizio del punto di merge
          If indexFile = -1 Then
            ' Duplicates are detected by plain string equality of the stored path and the
            ' requested path. A Nothing collection counts as having no files loaded.
            If Not IsNothing(gGpxs.gpxFileCollection) Then
              For lIndexFile = 0 To gGpxs.gpxFileCollection.Count - 1
                If gGpxs.gpxFileCollection(lIndexFile).fileNameGpx = lFilenames(index) Then
                  lFileFound = True
                  Me.Cursor = Cursors.Default
                  MessageBox.Show(My.Resources.Messages.FileAlreadyLoaded.Replace("{0}", lFilenames(index)), Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Information)
                  Exit For
                End If
              Next
            End If
          Else
            ' In merge mode only the target entry is compared. Merging a file into itself is
            ' refused, but a file loaded in a different slot may still be merged.
            If gGpxs.gpxFileCollection(indexFile).fileNameGpx = lFilenames(index) Then
              lFileFound = True
              Me.Cursor = Cursors.Default
              MessageBox.Show(My.Resources.Messages.FileAlreadyLoaded.Replace("{0}", lFilenames(index)), Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Information)
            End If
          End If
          ' Fine del punto di merge
        End If

        ' Se il file non esiste oppure è già stato caricato esegue il messagebox di continuazione 
        If lFileFound And index = lFilenames.Length - 1 Then
          Exit For
        ElseIf lFileFound Then
          If MessageBox.Show(My.Resources.Messages.ContinueLoad, Me.Text, MessageBoxButtons.YesNo, MessageBoxIcon.Information, MessageBoxDefaultButton.Button1) <> Windows.Forms.DialogResult.Yes Then
            Exit For
          End If
        Else ' Inizio del punto di load del file

          ' Legge il file gpx
          Dim lGpxType = New FunctionsGpx.GpxAndFormat
          ' A parse failure shows the exception text and abandons the remaining files. Files
          ' already added earlier in the loop stay loaded, and UndoRedoMemoAction still runs after
          ' the loop.
          Try
            lGpxType = FunctionsGpx.LoadFileGpx(lFilenames(index))
          Catch ex As Exception
            MessageBox.Show(ex.Message, Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit For
          End Try

          Dim lGpx As Cartography.XsdGpx.gpx = lGpxType.gpx
          ' The loader descriptor travels with the parsed data so its fileFormat can be stored in
          ' the recent list. MenuLoadRecentGpxData later checks that format against gGpxLoads.
          Dim lGpxLoad As XsdGpxLoads.gpxLoadType = lGpxType.gpxLoad
          Dim lIndexFile As Integer = 0

          ' The new slot index is taken as the current Count before Add, so after Add it addresses
          ' the entry just created. Example: Count 3 gives index 3.
          If indexFile = -1 Then
            If Not IsNothing(gGpxs.gpxFileCollection) Then
              lIndexFile = gGpxs.gpxFileCollection.Count
            End If

            gGpxs.gpxFileCollection.Add()
            gGpxs.gpxFileCollection(lIndexFile).gpxs = lGpx
            gGpxs.gpxFileCollection(lIndexFile).fileNameGpx = lFilenames(index)
            gGpxs.gpxFileCollection(lIndexFile).flModGpx = False
            ' Each newly added file becomes the current GPX, so after a multi-file load the last
            ' one loaded is current.
            gGpxs.currentGpx = lIndexFile

            mFileWatcher.FileWatcherStart(lFilenames(index), False, NotifyFilters.FileName Or NotifyFilters.DirectoryName Or NotifyFilters.Size Or NotifyFilters.LastWrite)
          Else
            lIndexFile = indexFile
            ' The merge behaviour comes from the gpx.actionGpx preference. flModGpx is set because
            ' the merged content no longer matches what is on disk, whereas a freshly loaded file
            ' starts unmodified.
            gGpxs.gpxFileCollection(lIndexFile).gpxs = FunctionsGpx.MergeFileGpx(gGpxs.gpxFileCollection(lIndexFile).gpxs, lGpx, gPreferences.gpx.actionGpx)
            gGpxs.gpxFileCollection(lIndexFile).flModGpx = True
          End If

          ' Bounds are recomputed in both modes, since either a new gpx was stored or the existing
          ' one changed through the merge.
          Cartography.FunctionsGpx.SetGpxBounds(gGpxs.gpxFileCollection(lIndexFile).gpxs)
          AddRecentFile(gRecentFilesGpx, lFilenames(index), lGpxLoad.fileFormat)
        End If
      Next

      ' One snapshot per call, taken after the loop, so a multi-file selection is a single undo
      ' step. It runs even when every file was skipped or the loop was abandoned.
      FunctionsGpx.UndoRedoMemoAction()

    Catch ex As Exception
      ' End terminates the application right after the fatal error is reported.
      FatalError(New ErrorMessage(ex))
      End
    Finally
      Me.Cursor = Cursors.Default
    End Try
  End Sub

  Friend Sub OpenMapOnLoad(ByVal lOperazioneType As OperazioneType)
    ' --------------------------------------------------------------------------
    ' Se la form Map non esiste la visualizza
    ' --------------------------------------------------------------------------
    Try
      If gPreferences.general.behaviorOnLoadingGpx <> "<none>" And IsNothing(gFrmMap) Then
        Dim lmFormMap As New frmMap With {
          .mOperation = lOperazioneType,
          .mFileName = ""
        }

        FunctionsFrm.VisualizzaForm(lmFormMap, DockPanel1, WeifenLuo.WinFormsUI.Docking.DockState.Document, Me, False)
        ' The form is stored only after VisualizzaForm shows it. Later loads then find gFrmMap set
        ' and reuse that map instead of opening another.
        gFrmMap = lmFormMap
      End If
    Catch ex As Exception
      FatalError(New ErrorMessage(ex))
      End
    Finally
      Me.Cursor = Cursors.Default
    End Try
  End Sub

  ''' <summary>
  ''' Recent GPX buttons carry the path in ToolTip and the loader format in Tag. With no Handles
  ''' clause, this runs only where AddHandler binds it.
  ''' </summary>
  Private Sub mnuLoadRecentGpxData_Click(sender As Object, e As System.EventArgs)
    Dim lFileName = CType(sender, System.Windows.Forms.RibbonButton).ToolTip.ToString
    Dim lFileFormat = CType(sender, System.Windows.Forms.RibbonButton).Tag.ToString

    MenuLoadRecentGpxData(lFileName, lFileFormat)
  End Sub

  ''' <summary>
  ''' It checks in order that the file exists, then that its stored format is known, and only then
  ''' loads it as a new entry and opens the map.
  ''' </summary>
  Friend Sub MenuLoadRecentGpxData(ByVal lFilename As String, ByVal lFileformat As String)
    ' ----------------------------------------------------------------------------
    ' Lettura di un file gpx recente.
    ' ----------------------------------------------------------------------------
    Try

      ' Il file non esiste
      If Not FileIO.FileSystem.FileExists(lFilename) Then
        If MessageBox.Show(Replace(My.Resources.Messages.FileNoExistsRemoveRecent, "{0}", lFilename), Me.Text, MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then
          RemoveRecentFile(gRecentFilesGpx, lFilename)
          SetMenuMdi(True)
        End If

        ' Exit Sub inside Try still runs the Finally block, so status bar, menus, map forms and
        ' file manager are refreshed even when nothing was loaded.
        Exit Sub
      End If

      ' A format missing from gGpxLoads means the recent entry cannot be reopened with the loader
      ' it was saved under, so loading is refused.
      If IsNothing(FunctionsGpx.GetGpxLoadByFormat(gGpxLoads, lFileformat)) Then
        MessageBox.Show(My.Resources.Messages.NotSuppFormat, Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
        Exit Sub
      End If

      ' Merge o new gpx
      Dim lFilenames(0) As String : lFilenames(0) = lFilename
      ' The omitted optional argument keeps indexFile at -1, so a recent file is always added as a
      ' new entry, never merged.
      LoadGpxData(lFilenames,)
      OpenMapOnLoad(OperazioneType.OpenMapOnLoadGpx)

    Catch ex As Exception
      FatalError(New ErrorMessage(ex))
      End
    Finally
      ' The GPX refresh path sets the fifth DrawMapForms flag to True. The toponym paths set the
      ' third and the photo paths the fourth.
      StatusBarGpx()
      SetMenuMdi(True)
      ' visualizzo gpx caricata
      DrawMapForms(False, False, False, False, True, False, False, Nothing)
      RefreshFileManager()
      Me.Cursor = Cursors.Default
    End Try
  End Sub

  Private Sub mnuLoadClearRecentGpxData_Click(sender As Object, e As System.EventArgs) Handles mnuLoadClearRecentGpxData.Click
    MenuLoadClearRecentGpxData()
  End Sub

  Friend Sub MenuLoadClearRecentGpxData()
    Try

      ' Clearing drops the whole list. The SetMenuMdi call in Finally then rebuilds the menus from
      ' it.
      gRecentFilesGpx = Nothing

    Catch ex As Exception
      FatalError(New ErrorMessage(ex))
      End
    Finally
      SetMenuMdi(True)
    End Try
  End Sub

  Private Sub mnuLoadToponyms_Click(sender As Object, e As EventArgs) Handles mnuLoadToponyms.Click
    MenuLoadToponyms()
  End Sub

  ''' <summary>
  ''' Multiple files may be selected. The folder of the first selected file is remembered in
  ''' gInitDirTop as the start folder for the next dialog.
  ''' </summary>
  Friend Sub MenuLoadToponyms()
    ' ---------------------------------------------------------------------------------------------------
    ' Carica uno o più files top
    ' ---------------------------------------------------------------------------------------------------
    Try

      ResetKeysMap()

      Environment.CurrentDirectory = Application.StartupPath
      OpenFileDialog1.Title = My.Resources.Messages.LoadToponyms
      OpenFileDialog1.FileName = ""
      OpenFileDialog1.InitialDirectory = gInitDirTop
      OpenFileDialog1.Filter = "Toponyms (*" & cExtTop & ")|*" & cExtTop
      ' cExtTop is used after "*" in the filter pattern and, without its first character, as
      ' DefaultExt.
      OpenFileDialog1.DefaultExt = cExtTop.Substring(1)
      OpenFileDialog1.CheckPathExists = True
      OpenFileDialog1.CheckFileExists = True
      OpenFileDialog1.Multiselect = True
      OpenFileDialog1.ValidateNames = True
      OpenFileDialog1.AddExtension = True
      ' Cancelling still runs the Finally refresh, although no data changed.
      If OpenFileDialog1.ShowDialog() = Windows.Forms.DialogResult.Cancel Then
        Exit Sub
      End If

      Me.Refresh()
      gInitDirTop = New FileInfo(OpenFileDialog1.FileNames(0)).DirectoryName

      LoadToponymData(OpenFileDialog1.FileNames)
      OpenMapOnLoad(OperazioneType.OpenMapOnLoadTop)

    Catch ex As Exception
      FatalError(New ErrorMessage(ex))
      End
    Finally
      StatusBarTop()
      SetMenuMdi(True)
      DrawMapForms(False, False, True, False, False, False, False, Nothing)
      RefreshFileManager()
      Me.Cursor = Cursors.Default
    End Try
  End Sub

  ''' <summary>
  ''' Unlike LoadGpxData, there is no prompt to continue: missing or already-loaded files are passed
  ''' over silently after their message. An unreadable file shows its error and abandons the rest.
  ''' Bounds are not recomputed, and the recent entry gets an empty format.
  ''' </summary>
  Private Sub LoadToponymData(ByVal lFilenames() As String, Optional ByVal indexFile As Integer = -1)
    ' ---------------------------------------------------------------------------------------------------
    ' Carica uno o più files top.
    ' Se indexFile <> -1 significa che si sta eseguendo un merge su un top già caricato.
    ' ---------------------------------------------------------------------------------------------------
    Try
      Me.Cursor = Cursors.WaitCursor

      For index As Integer = 0 To lFilenames.Length - 1
        Dim lFileFound As Boolean = False

        ' Il file non esiste
        If Not File.Exists(lFilenames(index)) Then
          lFileFound = True
          Me.Cursor = Cursors.Default
          MessageBox.Show(My.Resources.Messages.FileNoExists.Replace("{0}", lFilenames(index)), Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
        Else

          ' Determina se il file è già caricato, una sola volta, altrimento effettua un merge
          ' Inizio del punto di merge
          If indexFile = -1 Then
            If Not IsNothing(gToponyms.toponymFileCollection) Then
              For lIndexFile = 0 To gToponyms.toponymFileCollection.Count - 1
                If gToponyms.toponymFileCollection(lIndexFile).fileNameTop = lFilenames(index) Then
                  lFileFound = True
                  Me.Cursor = Cursors.Default
                  MessageBox.Show(My.Resources.Messages.FileAlreadyLoaded.Replace("{0}", lFilenames(index)), Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Information)
                  Exit For
                End If
              Next
            End If
          Else
            ' In merge mode only the target entry's file name is compared, so a file cannot be
            ' merged into itself.
            If gToponyms.toponymFileCollection(indexFile).fileNameTop = lFilenames(index) Then
              lFileFound = True
              Me.Cursor = Cursors.Default
              MessageBox.Show(My.Resources.Messages.FileAlreadyLoaded.Replace("{0}", lFilenames(index)), Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Information)
            End If
          End If
          ' Fine del punto di merge
        End If

        ' Inizio del punto di load del file
        If Not lFileFound Then
          Dim lTop As New Cartography.XsdToponyms.toponyms
          Try
            lTop = FunctionsXml.LoadToponyms(lFilenames(index))
          Catch ex As Exception
            Me.Cursor = Cursors.Default
            MessageBox.Show(My.Resources.Messages.FileTopNotValid.Replace("{0}", lFilenames(index)) & vbCrLf & ex.Message, Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
            ' Toponym files loaded before the failing one remain in the collection.
            Exit For
          End Try

          Dim lIndexFile As Integer = 0
          If indexFile = -1 Then
            If Not IsNothing(gToponyms.toponymFileCollection) Then
              ' The slot index is taken as Count before Add; a Nothing collection leaves it at 0.
              lIndexFile = gToponyms.toponymFileCollection.Count
            End If

            gToponyms.toponymFileCollection.Add()
            gToponyms.toponymFileCollection(lIndexFile).toponyms = lTop
            gToponyms.toponymFileCollection(lIndexFile).fileNameTop = lFilenames(index)
            gToponyms.toponymFileCollection(lIndexFile).flModTop = False
            gToponyms.currentTop = lIndexFile

            mFileWatcher.FileWatcherStart(lFilenames(index), False, NotifyFilters.FileName Or NotifyFilters.DirectoryName Or NotifyFilters.Size Or NotifyFilters.LastWrite)
          Else
            lIndexFile = indexFile
            ' Unlike the GPX merge, no preference chooses the merge behaviour. The entry is
            ' flagged modified because it now differs from its file.
            gToponyms.toponymFileCollection(lIndexFile).toponyms = FunctionsTopFiles.MergeFileToponyms(gToponyms.toponymFileCollection(lIndexFile).toponyms, lTop)
            gToponyms.toponymFileCollection(lIndexFile).flModTop = True
          End If

          ' Toponym recent entries store an empty format, and MenuLoadRecentToponyms performs no
          ' format check.
          AddRecentFile(gRecentFilesTop, lFilenames(index), "")
        End If
      Next

      ' The snapshot is taken through FunctionsGpx for toponym loads too, once per batch.
      FunctionsGpx.UndoRedoMemoAction()

    Catch ex As Exception
      FatalError(New ErrorMessage(ex))
      End
    Finally
      Me.Cursor = Cursors.Default
    End Try
  End Sub

  ''' <summary>
  ''' Only the path is read from the button. Toponym entries carry no format.
  ''' </summary>
  Private Sub mnuLoadRecentToponyms_Click(sender As Object, e As System.EventArgs)
    Dim lFilename = CType(sender, System.Windows.Forms.RibbonButton).ToolTip.ToString

    MenuLoadRecentToponyms(lFilename)
  End Sub

  ''' <summary>
  ''' It checks existence, offers to drop a missing file from the recent list, and otherwise loads
  ''' it as a new toponym entry.
  ''' </summary>
  Friend Sub MenuLoadRecentToponyms(ByVal lFileName As String)
    ' ----------------------------------------------------------------------------
    ' Lettura di un file recente.
    ' ----------------------------------------------------------------------------
    Try

      ' Il file non esiste
      If Not FileIO.FileSystem.FileExists(lFileName) Then
        If MessageBox.Show(Replace(My.Resources.Messages.FileNoExistsRemoveRecent, "{0}", lFileName), Me.Text, MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then
          RemoveRecentFile(gRecentFilesTop, lFileName)
          SetMenuMdi(True)
        End If

        ' Leaving here still runs the Finally refresh.
        Exit Sub
      End If

      Dim lFilenames(0) As String : lFilenames(0) = lFileName
      LoadToponymData(lFilenames)
      OpenMapOnLoad(OperazioneType.OpenMapOnLoadTop)

    Catch ex As Exception
      FatalError(New ErrorMessage(ex))
      End
    Finally
      StatusBarTop()
      SetMenuMdi(True)
      ' visualizzo top caricati
      DrawMapForms(False, False, True, False, False, False, False, Nothing)
      RefreshFileManager()
      Me.Cursor = Cursors.Default
    End Try
  End Sub

  Private Sub mnuLoadClearRecentToponyms_Click(sender As Object, e As System.EventArgs) Handles mnuLoadClearRecentToponyms.Click
    MenuLoadClearRecentToponyms()
  End Sub

  Friend Sub MenuLoadClearRecentToponyms()
    Try

      ' The SetMenuMdi call in Finally rebuilds the menus without the cleared list.
      gRecentFilesTop = Nothing

    Catch ex As Exception
      FatalError(New ErrorMessage(ex))
      End
    Finally
      SetMenuMdi(True)
    End Try
  End Sub

  Private Sub mnuLoadPhotos_Click(sender As Object, e As System.EventArgs) Handles mnuLoadPhotos.Click
    MenuLoadPhotos()
  End Sub

  ''' <summary>
  ''' Same dialog flow as MenuLoadToponyms, using the photo extension and remembering the folder in
  ''' gInitDirPho.
  ''' </summary>
  Friend Sub MenuLoadPhotos()
    ' ---------------------------------------------------------------------------------------------------
    ' Carica uno o più files photos
    ' ---------------------------------------------------------------------------------------------------
    Try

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
      If OpenFileDialog1.ShowDialog() = Windows.Forms.DialogResult.Cancel Then
        Exit Sub
      End If

      Me.Refresh()
      ' The folder of the first selected file is used even when several files were chosen.
      gInitDirPho = New FileInfo(OpenFileDialog1.FileNames(0)).DirectoryName

      LoadPhotoData(OpenFileDialog1.FileNames)
      OpenMapOnLoad(OperazioneType.OpenMapOnLoadPho)

    Catch ex As Exception
      FatalError(New ErrorMessage(ex))
      End
    Finally
      StatusBarPho()
      SetMenuMdi(True)
      DrawMapForms(False, False, False, True, False, False, False, Nothing)
      RefreshFileManager()
      Me.Cursor = Cursors.Default
    End Try
  End Sub

  ''' <summary>
  ''' Mirrors LoadToponymData for photo files: new entries are appended and watched, merges go into
  ''' slot indexFile, and an unreadable file aborts the remaining ones.
  ''' </summary>
  Private Sub LoadPhotoData(ByVal lFilenames() As String, Optional ByVal indexFile As Integer = -1)
    ' ---------------------------------------------------------------------------------------------------
    ' Carica uno o più files photos.
    ' Se indexFile <> -1 significa che si sta eseguendo un merge su un photos già caricata.
    ' ---------------------------------------------------------------------------------------------------
    Try
      Me.Cursor = Cursors.WaitCursor

      For index As Integer = 0 To lFilenames.Length - 1
        Dim lFileFound As Boolean = False

        ' Il file non esiste
        If Not File.Exists(lFilenames(index)) Then
          lFileFound = True
          Me.Cursor = Cursors.Default
          MessageBox.Show(My.Resources.Messages.FileNoExists.Replace("{0}", lFilenames(index)), Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
        Else

          ' Determina se il file è già caricato, una sola volta, altrimento effettua un merge
          ' Inizio del punto di merge
          If indexFile = -1 Then
            If Not IsNothing(gPhotos.photoFileCollection) Then
              For lIndexFile = 0 To gPhotos.photoFileCollection.Count - 1
                If gPhotos.photoFileCollection(lIndexFile).fileNamePho = lFilenames(index) Then
                  lFileFound = True
                  Me.Cursor = Cursors.Default
                  MessageBox.Show(My.Resources.Messages.FileAlreadyLoaded.Replace("{0}", lFilenames(index)), Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Information)
                  Exit For
                End If
              Next
            End If
          Else
            ' Only the merge target's file name is compared, which prevents merging a photo file
            ' into itself.
            If gPhotos.photoFileCollection(indexFile).fileNamePho = lFilenames(index) Then
              lFileFound = True
              Me.Cursor = Cursors.Default
              MessageBox.Show(My.Resources.Messages.FileAlreadyLoaded.Replace("{0}", lFilenames(index)), Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Information)
            End If
          End If
          ' Fine del punto di merge
        End If

        ' Inizio del punto di load del file
        If Not lFileFound Then
          Dim lPho As New Cartography.XsdPhotos.photos
          Try
            lPho = FunctionsXml.LoadPhotos(lFilenames(index))
          Catch ex As Exception
            Me.Cursor = Cursors.Default
            MessageBox.Show(My.Resources.Messages.FilePhoNotValid.Replace("{0}", lFilenames(index)) & vbCrLf & ex.Message, Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit For
          End Try

          Dim lIndexFile As Integer = 0
          If indexFile = -1 Then
            If Not IsNothing(gPhotos.photoFileCollection) Then
              ' The new slot index is the Count before Add.
              lIndexFile = gPhotos.photoFileCollection.Count
            End If

            gPhotos.photoFileCollection.Add()
            gPhotos.photoFileCollection(lIndexFile).photos = lPho
            gPhotos.photoFileCollection(lIndexFile).fileNamePho = lFilenames(index)
            gPhotos.photoFileCollection(lIndexFile).flModPho = False
            gPhotos.currentPho = lIndexFile

            mFileWatcher.FileWatcherStart(lFilenames(index), False, NotifyFilters.FileName Or NotifyFilters.DirectoryName Or NotifyFilters.Size Or NotifyFilters.LastWrite)
          Else
            lIndexFile = indexFile
            ' The merged result replaces the entry's photos, and flModPho marks it as differing
            ' from disk.
            gPhotos.photoFileCollection(lIndexFile).photos = FunctionsPhoFiles.MergeFilePhotos(gPhotos.photoFileCollection(lIndexFile).photos, lPho)
            gPhotos.photoFileCollection(lIndexFile).flModPho = True
          End If

          ' Photo recent entries, like toponym ones, store an empty format.
          AddRecentFile(gRecentFilesPho, lFilenames(index), "")
        End If
      Next

      ' One undo/redo snapshot is taken per call, after all files are processed.
      FunctionsGpx.UndoRedoMemoAction()

    Catch ex As Exception
      FatalError(New ErrorMessage(ex))
      End
    Finally
      Me.Cursor = Cursors.Default
    End Try
  End Sub

  ''' <summary>
  ''' Only the path is read from the button, through ToolTip.
  ''' </summary>
  Private Sub mnuLoadRecentPhotos_Click(sender As Object, e As System.EventArgs)
    Dim lFilename = CType(sender, System.Windows.Forms.RibbonButton).ToolTip.ToString
    MenuLoadRecentPhotos(lFilename)
  End Sub

  Friend Sub MenuLoadRecentPhotos(ByVal lFileName As String)
    ' ----------------------------------------------------------------------------
    ' Lettura di un file recente.
    ' ----------------------------------------------------------------------------
    Try

      ' Il file non esiste
      If Not FileIO.FileSystem.FileExists(lFileName) Then
        If MessageBox.Show(Replace(My.Resources.Messages.FileNoExistsRemoveRecent, "{0}", lFileName), Me.Text, MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then
          RemoveRecentFile(gRecentFilesPho, lFileName)
          SetMenuMdi(True)
        End If

        ' The Finally block still refreshes the UI after this exit.
        Exit Sub
      End If

      Dim lFilenames(0) As String : lFilenames(0) = lFileName
      LoadPhotoData(lFilenames)
      OpenMapOnLoad(OperazioneType.OpenMapOnLoadPho)

    Catch ex As Exception
      FatalError(New ErrorMessage(ex))
      End
    Finally
      StatusBarPho()
      SetMenuMdi(True)
      ' visualizzo gpho caricata
      DrawMapForms(False, False, False, True, False, False, False, Nothing)
      RefreshFileManager()
      Me.Cursor = Cursors.Default
    End Try
  End Sub

  Private Sub mnuLoadClearRecentPhotos_Click(sender As Object, e As System.EventArgs) Handles mnuLoadClearRecentPhotos.Click
    MenuLoadClearRecentPhotos()
  End Sub

  Friend Sub MenuLoadClearRecentPhotos()
    Try

      ' The menus are rebuilt in Finally by SetMenuMdi.
      gRecentFilesPho = Nothing

    Catch ex As Exception
      FatalError(New ErrorMessage(ex))
      End
    Finally
      SetMenuMdi(True)
    End Try
  End Sub

  ''' <summary>
  ''' LoadGpxData sets currentGpx to each newly added entry, so right after a load this targets the
  ''' last GPX file loaded.
  ''' </summary>
  Private Sub mnuMergeGpx_Click(sender As Object, e As System.EventArgs) Handles mnuMergeGpx.Click
    MenuMergeGpx(gGpxs.currentGpx)
  End Sub

End Class
