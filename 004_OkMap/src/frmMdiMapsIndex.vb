' A form that indexes map files: the user picks up to four folders and a set of map formats, and
' every matching file is loaded to record its name, bounds, size, projection and datum in an index
' saved under the user's application data folder. The Load handler fills the folders and format
' checklist from preferences and from the GDAL format list. The create-index handler then runs a
' counting pass, a loading pass, an optional pruning pass and a save or delete of the index file.
' The mStatus field is shared by the create, cancel and closing handlers, and SetControls switches
' the UI between idle and running modes.
Option Explicit On
Option Strict On

Imports WeifenLuo

Imports WinForm

Imports Cartography

Imports System.IO
Imports System.ComponentModel

Friend Class frmMdiMapsIndex

#Region "Enum"

    ''' <summary>
    ''' Run state of the indexing loop. Active while files are processed, Aborted once Cancel is
    ''' clicked, and Inactive otherwise, which is the only state in which the form may close.
    ''' </summary>
    Enum StatusType

        Active

        Inactive

        Aborted

    End Enum

#End Region

#Region "Private fields"

    ''' <summary>
    ''' Written by cmdCancel_Click and read by the indexing loop before each file. Because the loop
    ''' pumps messages with Application.DoEvents, a Cancel click lands here while the loop is still
    ''' running.
    ''' </summary>
    Private mStatus As StatusType = StatusType.Inactive

#End Region

#Region "Constructor"

    Public Sub New()

        InitializeComponent()

        ' Scales the form for the screen resolution before the theme is applied, so the theme's
        ' colours and fonts go onto controls already sized.
        FunctionsResolution.ResizeFormResolution(Me, 100)

        FunctionsTheme.LoadTheme(Me, App.gPreferences.general.theme)

    End Sub

#End Region

#Region "Form events"

    Private Sub frmMdiMapsIndex_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ' Any failure while filling the form is treated as fatal: FatalError reports it and the
        ' End statement stops the whole program.
        Try

            FunctionsFrm.LoadLayout(Me, "")

            proMap.Visible = False

            cmdCancel.ForeColor = FunctionsTheme.GetAlertColor(App.gPreferences.general.theme)

            ' Only the first four saved folders have matching text boxes. Entries past index 3
            ' fall through the Select Case unused, and with fewer than four saved the remaining
            ' boxes keep their designer values.
            For i As Integer = 0 To App.gPreferences.maps.mapDirCollection.Count - 1

                Select Case i
                    Case 0
                        txtMapDir0.Text = App.gPreferences.maps.mapDirCollection(i).directory
                        chkMapIncludeSubDirectories0.Checked = App.gPreferences.maps.mapDirCollection(i).includeSubdirectories
                    Case 1
                        txtMapDir1.Text = App.gPreferences.maps.mapDirCollection(i).directory
                        chkMapIncludeSubDirectories1.Checked = App.gPreferences.maps.mapDirCollection(i).includeSubdirectories
                    Case 2
                        txtMapDir2.Text = App.gPreferences.maps.mapDirCollection(i).directory
                        chkMapIncludeSubDirectories2.Checked = App.gPreferences.maps.mapDirCollection(i).includeSubdirectories
                    Case 3
                        txtMapDir3.Text = App.gPreferences.maps.mapDirCollection(i).directory
                        chkMapIncludeSubDirectories3.Checked = App.gPreferences.maps.mapDirCollection(i).includeSubdirectories
                End Select

            Next

            ' Each format's check state comes from whether its name is in the saved format list.
            ' The item text is later passed to GetMapExtensionsByFormat, so it works as a lookup
            ' key and must match the names that function expects.
            lisIndexMaps.Items.Add("OkMap", App.gPreferences.maps.fileFormatCollection.Contains("OkMap"))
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

            ' Formats loaded through GDAL are appended after the fifteen fixed entries, using the
            ' same name-based check state.
            For i As Integer = 0 To App.gGdalLoads.gdalLoadCollection.Count - 1

                Dim formatName As String = App.gGdalLoads.gdalLoadCollection(i).fileFormat

                lisIndexMaps.Items.Add(formatName, App.gPreferences.maps.fileFormatCollection.Contains(formatName))

            Next

        Catch ex As Exception

            App.FatalError(New ErrorMessage(ex))

            End

        End Try

    End Sub

    Private Sub frmMdiMapsIndex_Closing(ByVal sender As Object, ByVal e As CancelEventArgs) Handles Me.Closing

        Try

            ' Closing is refused while a run is Active or Aborted, so the form stays open until
            ' the loop's Finally block resets the state to Inactive. Layout is saved only when the
            ' close actually goes ahead.
            If mStatus <> StatusType.Inactive Then

                e.Cancel = True

            Else

                FunctionsFrm.SaveLayout(Me, "")

            End If

        Catch ex As Exception

            App.FatalError(New ErrorMessage(ex))

            End

        End Try

    End Sub

#End Region

#Region "Buttons events"

    Private Sub cmdMapDir0_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdMapDir0.Click

        Try

            'riportiamo la working directory a startuppath, perch se l'utente

            'sfoglia i dischi il programma va in errore su vista

            System.Environment.CurrentDirectory = System.Windows.Forms.Application.StartupPath

            ' Starts the browser at the folder already typed. Cancelling the dialog exits early
            ' and leaves the text box unchanged. The other three folder buttons work the same way
            ' on their own text box.
            FolderBrowserDialog1.SelectedPath = txtMapDir0.Text

            FolderBrowserDialog1.ShowNewFolderButton = True

            If FolderBrowserDialog1.ShowDialog = System.Windows.Forms.DialogResult.Cancel Then Exit Sub

            txtMapDir0.Text = FolderBrowserDialog1.SelectedPath

        Catch ex As Exception

            App.FatalError(New ErrorMessage(ex))

            End

        End Try

    End Sub

    Private Sub cmdMapDir1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdMapDir1.Click

        Try

            'riportiamo la working directory a startuppath, perch se l'utente

            'sfoglia i dischi il programma va in errore su vista

            System.Environment.CurrentDirectory = System.Windows.Forms.Application.StartupPath

            FolderBrowserDialog1.SelectedPath = txtMapDir1.Text

            FolderBrowserDialog1.ShowNewFolderButton = True

            If FolderBrowserDialog1.ShowDialog = System.Windows.Forms.DialogResult.Cancel Then Exit Sub

            txtMapDir1.Text = FolderBrowserDialog1.SelectedPath

        Catch ex As Exception

            App.FatalError(New ErrorMessage(ex))

            End

        End Try

    End Sub

    Private Sub cmdMapDir2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdMapDir2.Click

        Try

            'riportiamo la working directory a startuppath, perch se l'utente

            'sfoglia i dischi il programma va in errore su vista

            System.Environment.CurrentDirectory = System.Windows.Forms.Application.StartupPath

            FolderBrowserDialog1.SelectedPath = txtMapDir2.Text

            FolderBrowserDialog1.ShowNewFolderButton = True

            If FolderBrowserDialog1.ShowDialog = System.Windows.Forms.DialogResult.Cancel Then Exit Sub

            txtMapDir2.Text = FolderBrowserDialog1.SelectedPath

        Catch ex As Exception

            App.FatalError(New ErrorMessage(ex))

            End

        End Try

    End Sub

    Private Sub cmdMapDir3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdMapDir3.Click

        Try

            'riportiamo la working directory a startuppath, perch se l'utente

            'sfoglia i dischi il programma va in errore su vista

            System.Environment.CurrentDirectory = System.Windows.Forms.Application.StartupPath

            FolderBrowserDialog1.SelectedPath = txtMapDir3.Text

            FolderBrowserDialog1.ShowNewFolderButton = True

            If FolderBrowserDialog1.ShowDialog = System.Windows.Forms.DialogResult.Cancel Then Exit Sub

            txtMapDir3.Text = FolderBrowserDialog1.SelectedPath

        Catch ex As Exception

            App.FatalError(New ErrorMessage(ex))

            End

        End Try

    End Sub

    ''' <summary>
    ''' Builds or updates the map index in four phases: count the matching files for the progress
    ''' bar, load each file and record its metadata, drop entries whose files are gone (update mode
    ''' only), then save the index or delete an empty one. The four counters are declared outside
    ''' the Try so that the Finally block can report them.
    ''' </summary>
    Private Sub cmdCreateIndex_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCreateIndex.Click

        Dim fileFoundIndexedOk As Integer = 0

        Dim fileFoundIndexedError As Integer = 0

        Dim fileFoundAlreadyIndexed As Integer = 0

        Dim fileFoundNotExist As Integer = 0

        ' The early Exit Subs in the checks below still run the Finally block. mStatus is still
        ' Inactive at that point, so no result message appears, and only the controls and cursor
        ' are restored.
        Try

            '*PREREQUISITI*

            If Microsoft.VisualBasic.Trim$(txtMapDir0.Text & txtMapDir1.Text & txtMapDir2.Text & txtMapDir3.Text) = "" Then

                txtMapDir0.Focus()

                MessageBox.Show(My.Resources.Messages.SpecifyOneFolder, Text, MessageBoxButtons.OK, MessageBoxIcon.Error)

                Exit Sub

            End If

            ' Without "update", the existing index is thrown away and rebuilt from scratch, so the
            ' user is asked to confirm first.
            If Not chkUpdateIndexFile.Checked Then

                Dim result As DialogResult

                result = MessageBox.Show(My.Resources.Messages.IndexReplaced, Text, MessageBoxButtons.YesNo, MessageBoxIcon.Question)

                If result <> Windows.Forms.DialogResult.Yes Then Exit Sub

            End If

            '---------------

            Me.Cursor = Cursors.WaitCursor

            ' Set before SetControls disables the Close button, so from here on the Closing
            ' handler also refuses to close the form.
            mStatus = StatusType.Active

            SetControls(False)

            '----CREAZIONE LISTA ESTENSIONI DA INDICIZZARE-------

            Dim ExtensionList As New ArrayList

            ' Collects the extensions of every checked format. They are later compared with a
            ' file's extension after the dot has been stripped and the text lowercased.
            For i As Integer = 0 To lisIndexMaps.Items.Count - 1

                If lisIndexMaps.GetItemChecked(i) Then

                    ExtensionList.AddRange(FunctionsMap.GetMapExtensionsByFormat(App.gGdalLoads, lisIndexMaps.Items(i).ToString))

                End If

            Next

            'conteggio preliminare dei files da trattare per la progress bar

            Dim iCount As Integer = 0

            ' Counting pass. It uses the same folder, existence and filter rules as the loading
            ' pass below, so iCount equals the number of files that pass will reach unless the
            ' folders change in between.
            For s As Integer = 0 To 3

                Dim strDir As String = ""

                Dim subDir As Boolean = False

                Select Case s

                    Case 0
                        strDir = txtMapDir0.Text

                        subDir = chkMapIncludeSubDirectories0.Checked

                    Case 1
                        strDir = txtMapDir1.Text

                        subDir = chkMapIncludeSubDirectories1.Checked

                    Case 2
                        strDir = txtMapDir2.Text

                        subDir = chkMapIncludeSubDirectories2.Checked

                    Case 3
                        strDir = txtMapDir3.Text

                        subDir = chkMapIncludeSubDirectories3.Checked

                End Select

                ' Empty folder slots are skipped. A path DirectoryInfo rejects, or one that does
                ' not exist, is skipped silently rather than reported.
                If strDir = "" Then Continue For

                Dim dirInfo As DirectoryInfo = Nothing

                Try

                    dirInfo = New DirectoryInfo(strDir)

                Catch ex As Exception

                    Continue For

                End Try

                If Not dirInfo.Exists Then Continue For

                Dim option1 As SearchOption = SearchOption.TopDirectoryOnly

                If subDir Then option1 = SearchOption.AllDirectories

                Dim arrFi As FileInfo() = Nothing

                Try

                    ' With subfolders checked, the whole tree is listed at once. If any part of it
                    ' raises UnauthorizedAccessException, the entire folder is skipped, not just
                    ' the locked branch.
                    arrFi = dirInfo.GetFiles("*.*", option1)

                Catch ex As UnauthorizedAccessException

                    Continue For

                End Try

                For i As Integer = 0 To arrFi.Length - 1

                    ' A length above 1 means at least one character follows the dot. Substring(1)
                    ' then turns, for example, ".ECW" into "ECW", and lowercasing gives "ecw" for
                    ' the lookup.
                    If arrFi(i).Extension.Length > 1 Then

                        If ExtensionList.Contains(arrFi(i).Extension.Substring(1).ToLower) Then

                            ' Files ending in the XML extension are counted only when the name
                            ' ends with the two-part OruxMaps suffix. Other XML files are ignored
                            ' even when the OruxMaps format is checked.
                            If arrFi(i).Name.ToLower.EndsWith(App.cExtXml) And Not arrFi(i).Name.ToLower.EndsWith(App.cExtOruxMaps0 & App.cExtOruxMaps1) Then Continue For

                            iCount += 1

                        End If

                    End If

                Next

            Next

            proMap.Minimum = 0

            ' Maximum equals the counted total, and Value is later set to the running fileFound
            ' count. With 40 matching files, the bar therefore moves 1/40 of the way per file.
            proMap.Maximum = iCount

            proMap.Value = 0

            proMap.Step = 1

            '---scansione dei file 

            '----

            If Not System.IO.File.Exists(My.Computer.FileSystem.SpecialDirectories.CurrentUserApplicationData & "\defs\IndexedMaps.xml") Then

                App.gIndexedMaps = New XsdIndexedMaps.indexedMaps

            End If

            ' Snapshot of the index before this run changes anything. The abort path puts it back.
            Dim savedIndex As XsdIndexedMaps.indexedMaps = CType(Cartography.Functions.ObjectCopy(App.gIndexedMaps), XsdIndexedMaps.indexedMaps)

            ' In replace mode the run starts from an empty index, so every loaded map counts as
            ' newly indexed.
            If Not chkUpdateIndexFile.Checked Then

                App.gIndexedMaps = New XsdIndexedMaps.indexedMaps

            End If

            Dim fileFound As Integer = 0

            ' Loading pass over the same four folder slots, with the same skipping rules as the
            ' counting pass.
            For s As Integer = 0 To 3

                Dim strDir As String = ""

                Dim subDir As Boolean = False

                Select Case s

                    Case 0
                        strDir = txtMapDir0.Text

                        subDir = chkMapIncludeSubDirectories0.Checked

                    Case 1
                        strDir = txtMapDir1.Text

                        subDir = chkMapIncludeSubDirectories1.Checked

                    Case 2
                        strDir = txtMapDir2.Text

                        subDir = chkMapIncludeSubDirectories2.Checked

                    Case 3
                        strDir = txtMapDir3.Text

                        subDir = chkMapIncludeSubDirectories3.Checked

                End Select

                If strDir = "" Then Continue For

                Dim dirInfo As DirectoryInfo = Nothing

                Try

                    dirInfo = New DirectoryInfo(strDir)

                Catch ex As Exception

                    Continue For

                End Try

                If Not dirInfo.Exists Then Continue For

                Dim option1 As SearchOption = SearchOption.TopDirectoryOnly

                If subDir Then option1 = SearchOption.AllDirectories

                Dim arrFi As FileInfo() = Nothing

                Try

                    arrFi = dirInfo.GetFiles("*.*", option1)

                Catch ex As UnauthorizedAccessException

                    Continue For

                End Try

                For i As Integer = 0 To arrFi.Length - 1

                    ' Cancel only sets a flag, so it is checked here before each file. The file
                    ' already loading runs to the end first. Leaving here skips the save, so the
                    ' index file on disk stays as it was, and App.gIndexedMaps is put back to
                    ' match it.
                    If mStatus = StatusType.Aborted Then
                        App.gIndexedMaps = savedIndex
                        Exit Sub
                    End If

                    ' Start time in ticks for this file, used below to store how long the load
                    ' took.
                    Dim utc As Long = Now.Ticks

                    If arrFi(i).Extension.Length > 1 Then

                        If ExtensionList.Contains(arrFi(i).Extension.Substring(1).ToLower) Then

                            If arrFi(i).Name.ToLower.EndsWith(App.cExtXml) And Not arrFi(i).Name.ToLower.EndsWith(App.cExtOruxMaps0 & App.cExtOruxMaps1) Then Continue For

                            Dim fileName As String = arrFi(i).FullName

                            ' The label and counter show progress as fileFound/iCount, for example
                            ' "3/40". DoEvents repaints them and lets a Cancel click through.
                            lblMap.Text = fileName

                            fileFound += 1

                            lblNumMaps.Text = fileFound.ToString & "/" & iCount.ToString

                            Application.DoEvents()

                            Dim result As New MapAndImage

                            Dim batchMode As FunctionsMapLoad.BatchModeType

                            ' The option to keep old OkMap files is passed only to the OkMap
                            ' loader. Every other loader ignores it.
                            If chkSaveOldOkmMaps.Checked Then

                                batchMode = FunctionsMapLoad.BatchModeType.BatchWithSaveOldOkmMaps

                            Else

                                batchMode = FunctionsMapLoad.BatchModeType.Batch

                            End If

                            Try

                                ' Chooses the loader from the lowercased extension, which still
                                ' includes its dot, so each App extension constant is compared in
                                ' that dotted lowercase form. Any extension not matched here comes
                                ' from a GDAL-loaded format and goes to the GDAL loader.
                                If arrFi(i).Extension.ToLower = App.cExtOkm Then

                                    result = FunctionsMapLoad.LoadMapFromOkMap(fileName, batchMode)

                                ElseIf arrFi(i).Extension.ToLower = App.cExtEcw Then

                                    result = FunctionsMapLoad.LoadMapFromEcw(fileName)

                                ElseIf arrFi(i).Extension.ToLower = App.cExtTif OrElse arrFi(i).Extension.ToLower = App.cExtTiff Then

                                    result = FunctionsMapLoad.LoadMapFromGeoTiff(fileName)

                                ElseIf Cartography.FunctionsMap.GetAllWorldFileExtensions.Contains(arrFi(i).Extension.ToLower) Then

                                    result = FunctionsMapLoad.LoadMapFromWorldFile(fileName)

                                ElseIf arrFi(i).Extension.ToLower = App.cExtOziMap Then

                                    result = FunctionsMapLoad.LoadMapFromOzi(fileName)

                                ElseIf arrFi(i).Extension.ToLower = App.cExtCompeGps Then

                                    result = FunctionsMapLoad.LoadMapFromCompeGps(fileName)

                                ElseIf arrFi(i).Extension.ToLower = App.cExtCompeGpsTwoNav Then

                                    result = FunctionsMapLoad.LoadMapTiledFromCompeGPSTwoNav(fileName, False)

                                ElseIf arrFi(i).Extension.ToLower = App.cExtGpsTrackMaker Then

                                    result = FunctionsMapLoad.LoadMapFromTrackMaker(fileName, True)

                                ElseIf arrFi(i).Extension.ToLower = App.cExtGpsTuner Then

                                    result = FunctionsMapLoad.LoadMapFromGpsTuner(fileName)

                                ElseIf arrFi(i).Extension.ToLower = App.cExtKmz Or arrFi(i).Extension.ToLower = App.cExtKml Or arrFi(i).Extension.ToLower = App.cExtEkmz Then

                                    result = FunctionsMapLoad.LoadMapTiledFromKmlKmz(fileName, False)

                                ElseIf arrFi(i).Extension.ToLower = App.cExtJnx Then

                                    result = FunctionsMapLoad.LoadMapTiledFromJnx(fileName, False)

                                ElseIf arrFi(i).Extension.ToLower = App.cExtRmap Then

                                    result = FunctionsMapLoad.LoadMapTiledFromRMapMBTiles(fileName, False)

                                ElseIf arrFi(i).Extension.ToLower = App.cExtMBTiles Then

                                    result = FunctionsMapLoad.LoadMapTiledFromRMapMBTiles(fileName, False)

                                ElseIf arrFi(i).Extension.ToLower = App.cExtXml Then

                                    result = FunctionsMapLoad.LoadMapTiledFromOruxMap(fileName, False)

                                Else

                                    result = FunctionsMapLoad.LoadMapViaGdal(fileName, True, "")

                                End If

                            Catch ex As Exception

                                ' A loader exception is logged as one line in the info box and
                                ' counted as an error. The jump then skips indexing but still runs
                                ' the cleanup and progress update.
                                txtInfo.Text &= fileName & " " & ex.Message & vbNewLine

                                txtInfo.Refresh()

                                fileFoundIndexedError += 1

                                GoTo caricamentoerrato

                            End Try

                            ' A load that returns no map object counts as an error in the same way
                            ' as an exception.
                            If IsNothing(result.lMap) Then

                                fileFoundIndexedError += 1

                                GoTo caricamentoerrato

                            End If

                            Dim indexedMap As XsdIndexedMaps.indexedMapType = Nothing

                            Dim newPlateImageIndexed As Boolean = False

                            ' In update mode an entry already indexed for this full path is reused
                            ' and overwritten in place, so it is counted as already indexed and
                            ' not added a second time.
                            If chkUpdateIndexFile.Checked Then

                                indexedMap = FunctionsXml.GetIndexedMap(App.gIndexedMaps, fileName)

                                If IsNothing(indexedMap) Then

                                    indexedMap = New XsdIndexedMaps.indexedMapType

                                    newPlateImageIndexed = True

                                End If

                            Else

                                indexedMap = New XsdIndexedMaps.indexedMapType

                                newPlateImageIndexed = True

                            End If

                            ' Every field below is refreshed even on a reused entry. The stored
                            ' file date is the map file's last write time, so later runs can
                            ' compare it against the file.
                            indexedMap.selected = False

                            indexedMap.metadata.name = result.lMap.metadata.name

                            indexedMap.metadata.desc = result.lMap.metadata.desc

                            indexedMap.metadata.bounds = New XsdIndexedMaps.boundsType

                            indexedMap.metadata.bounds.maxlat = result.lMap.pmetadata.bounds.maxlat

                            indexedMap.metadata.bounds.maxlon = result.lMap.pmetadata.bounds.maxlon

                            indexedMap.metadata.bounds.minlat = result.lMap.pmetadata.bounds.minlat

                            indexedMap.metadata.bounds.minlon = result.lMap.pmetadata.bounds.minlon

                            indexedMap.mapFilename = fileName

                            indexedMap.mapFileDate = arrFi(i).LastWriteTime

                            indexedMap.imgFilename = result.lMap.filename

                            indexedMap.size = New XsdIndexedMaps.sizeType

                            indexedMap.size.width = result.lMap.size.width

                            indexedMap.size.height = result.lMap.size.height

                            ' Projection preset and datum are taken through the FunctionsMap copy
                            ' helpers, not assigned directly from the loaded map.
                            indexedMap.projectionPreset = FunctionsMap.CopyProjectionPreset(result.lMap.projectionPreset)

                            indexedMap.datum = FunctionsMap.CopyDatum(result.lMap.datum)

                            ' Ticks are 100-nanosecond units, so dividing by 10000 gives
                            ' milliseconds. For example, 25,000,000 elapsed ticks become 2500 ms.
                            indexedMap.milliseconds = CInt((Now.Ticks - utc) / 10000)

                            If newPlateImageIndexed Then

                                App.gIndexedMaps.indexedMapCollection.Add(indexedMap)

                                fileFoundIndexedOk += 1

                            Else

                                fileFoundAlreadyIndexed += 1

                            End If

                            'goto destination

caricamentoerrato:

                            ' Shared cleanup for both success and failure. The loaded image is
                            ' disposed for each file, so images do not pile up across a long run,
                            ' and the progress bar moves on.
                            If Not IsNothing(result.lMapImage) Then result.lMapImage.Dispose()

                            result = Nothing

                            proMap.Value = fileFound

                            Application.DoEvents()

                        End If

                    End If

                Next

            Next

            '------anagrafica mappe indicizzate-----

            'Rimuove le immagini che non esistono

            If chkUpdateIndexFile.Checked Then

                ' Walks the list backwards so that RemoveAt does not shift the entries still to be
                ' checked. This runs only in update mode, because a rebuilt index holds only files
                ' found just now.
                For i As Integer = App.gIndexedMaps.indexedMapCollection.Count - 1 To 0 Step -1

                    If Not System.IO.File.Exists(App.gIndexedMaps.indexedMapCollection(i).mapFilename) Then

                        App.gIndexedMaps.indexedMapCollection.RemoveAt(i)

                        fileFoundNotExist += 1

                    End If

                Next

            End If

            ' An index with no entries is never written. The file is deleted instead, and a failed
            ' delete is ignored.
            If Not IsNothing(App.gIndexedMaps) AndAlso App.gIndexedMaps.indexedMapCollection.Count > 0 Then

                FunctionsXml.SaveIndexedMaps(App.gIndexedMaps, My.Computer.FileSystem.SpecialDirectories.CurrentUserApplicationData & "\defs\IndexedMaps.xml")

            Else

                Try

                    System.IO.File.Delete(My.Computer.FileSystem.SpecialDirectories.CurrentUserApplicationData & "\defs\IndexedMaps.xml")

                Catch ex As Exception
                    'potrebbe essere in uso da un'altra applicazione

                End Try

            End If
            '--------

            Exit Sub

        Catch ex As Exception

            App.FatalError(New ErrorMessage(ex))

            End

        Finally

            ' Runs on every exit: success, abort, the early prerequisite exits, and the fatal path
            ' before End takes effect.
            SetControls(True)

            Me.Cursor = Cursors.Default

            If mStatus = StatusType.Aborted Then

                MessageBox.Show(My.Resources.Messages.OperationAborted, Text, MessageBoxButtons.OK, MessageBoxIcon.Information)

            ElseIf mStatus = StatusType.Active Then

                txtInfo.Text &= vbNewLine

                ' Appends the summary by filling placeholders {0} to {3} with the counts of new,
                ' failed, already indexed and removed entries, in that order.
                txtInfo.Text &= My.Resources.Messages.IndexedFilesFound.Replace("{0}", fileFoundIndexedOk.ToString).Replace("{1}", fileFoundIndexedError.ToString).Replace("{2}", fileFoundAlreadyIndexed.ToString).Replace("{3}", fileFoundNotExist.ToString) & vbNewLine

                txtInfo.Refresh()

                MessageBox.Show(My.Resources.Messages.OperationOk, Text, MessageBoxButtons.OK, MessageBoxIcon.Information)

            End If

            ' Resetting to Inactive is what lets the Closing handler allow the form to close
            ' again.
            mStatus = StatusType.Inactive

        End Try

    End Sub

#End Region

#Region "Sub"

    ''' <summary>
    ''' Switches the form between idle (True) and running (False) modes. Running mode locks every
    ''' input, including Close, shows the progress label, counter, bar and Cancel button, and clears
    ''' the previous run's log.
    ''' </summary>
    Private Sub SetControls(ByVal enable As Boolean)

        Try

            txtMapDir0.Enabled = enable

            txtMapDir1.Enabled = enable

            txtMapDir2.Enabled = enable

            txtMapDir3.Enabled = enable

            cmdMapDir0.Enabled = enable

            cmdMapDir1.Enabled = enable

            cmdMapDir2.Enabled = enable

            cmdMapDir3.Enabled = enable

            chkMapIncludeSubDirectories0.Enabled = enable

            chkMapIncludeSubDirectories1.Enabled = enable

            chkMapIncludeSubDirectories2.Enabled = enable

            chkMapIncludeSubDirectories3.Enabled = enable

            lisIndexMaps.Enabled = enable

            chkUpdateIndexFile.Enabled = enable

            chkSaveOldOkmMaps.Enabled = enable

            cmdCreateIndex.Enabled = enable

            cmdCopyToClipboard.Enabled = enable

            cmdClose.Enabled = enable

            lblMap.Visible = Not enable

            lblNumMaps.Visible = Not enable

            proMap.Visible = Not enable

            cmdCancel.Visible = Not enable

            If Not enable Then

                txtInfo.Text = ""

                lblMap.Text = ""

                lblNumMaps.Text = ""

            End If

            ' BringToFront puts the button for the current mode at the top of the z-order.
            If enable Then

                cmdCreateIndex.BringToFront()

            Else

                cmdCancel.BringToFront()

            End If

        Catch ex As Exception

            App.FatalError(New ErrorMessage(ex))

            End

        End Try

    End Sub

    Private Sub cmdCopyToClipboard_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCopyToClipboard.Click

        Try

            ' The clipboard is cleared first, and text is set only when the log is non-empty,
            ' because Clipboard.SetText throws on an empty string.
            Clipboard.Clear()

            If Not (txtInfo.Text = "") Then Clipboard.SetText(txtInfo.Text)

        Catch ex As Exception

            App.FatalError(New ErrorMessage(ex))

            End

        End Try

    End Sub

    ''' <summary>
    ''' Only raises the flag. The indexing loop notices it before the next file, restores the saved
    ''' index and exits without saving.
    ''' </summary>
    Private Sub cmdCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCancel.Click

        Try

            mStatus = StatusType.Aborted

        Catch ex As Exception

            App.FatalError(New ErrorMessage(ex))

            End

        End Try

    End Sub

    Private Sub cmdClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdClose.Click

        Try

            ' The Closing handler can still cancel this if a run has not yet reset mStatus.
            Me.Close()

        Catch ex As Exception

            App.FatalError(New ErrorMessage(ex))

            End

        End Try

    End Sub

#End Region


End Class
