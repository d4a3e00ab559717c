' Builds or refreshes an index of track files from up to four folders, each with an optional
' subfolder flag, and from the file formats the user ticks. The index is held in App.gIndexedGpxs
' and written to IndexedGpxs.xml in the user's application-data defs folder. Load fills the folder
' boxes and format list from saved preferences. The create handler scans the folders twice: first
' to count matching files for the progress bar, then to load each file and add or update its
' entry. mStatus is shared by all handlers: create sets it Active, Cancel sets it Aborted for the
' scan loop to see, and Closing refuses to close until it returns to Inactive.
Imports WinForm
Imports Cartography
Imports System.ComponentModel
Imports System.IO
Imports WeifenLuo.WinFormsUI.Docking


Partial Friend Class frmMdiGpxsIndex

#Region "Private Enumerations"
    ''' <summary>
    ''' Aborted means a cancel was requested, but the scan keeps running until its loop next checks
    ''' the flag, so Aborted and Active both count as a run in progress.
    ''' </summary>
    Enum StatusType
        Active
        Inactive
        Aborted
    End Enum
#End Region

#Region "Private Members"
    ''' <summary>
    ''' The create handler calls Application.DoEvents during the scan, which lets the Cancel click
    ''' and Closing events run mid-scan; this field is how they see and change the run's state.
    ''' </summary>
    Private mStatus As StatusType = StatusType.Inactive
#End Region

#Region "Public Subs"
    Public Sub New()

        ' Llamada necesaria para el diseñador.
        InitializeComponent()

        ' Agregue cualquier inicialización después de la llamada a InitializeComponent().
        WinForm.FunctionsResolution.ResizeFormResolution(Me, 100)
        ' Both calls come after InitializeComponent because they work on controls that only exist
        ' once it has run.
        WinForm.FunctionsTheme.LoadTheme(Me, App.gPreferences.general.theme)
    End Sub
#End Region

#Region "Private Subs"
    Private Sub frmMdiGpxsIndex_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim i As Integer
        Dim strFormat As String
        Try
            FunctionsFrm.LoadLayout(Me, "")
            proGpx.Visible = False
            cmdCancel.ForeColor = FunctionsTheme.GetAlertColor(App.gPreferences.general.theme)
            ' Only the first four saved folder entries map onto the four box pairs and the Select
            ' Case ignores any later ones; with fewer entries the remaining boxes keep their
            ' designer values.
            For i = 0 To App.gPreferences.gpx.gpxDirCollection.Count - 1
                Select Case i
                    Case 0
                        txtGpxDir0.Text = App.gPreferences.gpx.gpxDirCollection(i).directory
                        chkGpxIncludeSubDirectories0.Checked = App.gPreferences.gpx.gpxDirCollection(i).includeSubdirectories
                    Case 1
                        txtGpxDir1.Text = App.gPreferences.gpx.gpxDirCollection(i).directory
                        chkGpxIncludeSubDirectories1.Checked = App.gPreferences.gpx.gpxDirCollection(i).includeSubdirectories
                    Case 2
                        txtGpxDir2.Text = App.gPreferences.gpx.gpxDirCollection(i).directory
                        chkGpxIncludeSubDirectories2.Checked = App.gPreferences.gpx.gpxDirCollection(i).includeSubdirectories
                    Case 3
                        txtGpxDir3.Text = App.gPreferences.gpx.gpxDirCollection(i).directory
                        chkGpxIncludeSubDirectories3.Checked = App.gPreferences.gpx.gpxDirCollection(i).includeSubdirectories
                End Select
            Next

            'lista de formatos disponibles
            For i = 0 To App.gGpxLoads.gpxLoadCollection.Count - 1
                strFormat = App.gGpxLoads.gpxLoadCollection.Item(i).fileFormat
                ' Every format from the load collection is listed, and it starts ticked only if
                ' the preferences hold exactly that format string, so a format absent from the
                ' preferences appears unticked.
                lisIndexGpx.Items.Add(strFormat, App.gPreferences.gpx.fileFormatCollection.Contains(strFormat))
            Next

        Catch ex As System.Exception
            ' End stops the whole application, not just this form; every handler here follows the
            ' same report-then-terminate pattern.
            FatalError(New WinForm.ErrorMessage(ex))
            End
        End Try
    End Sub

    Private Sub frmMdiGpxsIndex_Closing(ByVal sender As Object, ByVal e As CancelEventArgs) Handles Me.Closing
        Try
            ' Because DoEvents lets a close request arrive during a scan, the close is refused
            ' while a run is Active or Aborted, and the layout is saved only when the close goes
            ' ahead.
            If mStatus <> StatusType.Inactive Then
                e.Cancel = True
                Exit Sub
            End If
            FunctionsFrm.SaveLayout(Me, "")
        Catch ex As System.Exception
            FatalError(New WinForm.ErrorMessage(ex))
            End
        End Try
    End Sub

    Private Sub cmdGpxDir0_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdGpxDir0.Click
        Try
            ' The picker opens at the box's current text; choosing Cancel leaves the box
            ' unchanged.
            Environment.CurrentDirectory = Application.StartupPath
            FolderBrowserDialog1.SelectedPath = txtGpxDir0.Text
            FolderBrowserDialog1.ShowNewFolderButton = True
            If FolderBrowserDialog1.ShowDialog() = Windows.Forms.DialogResult.Cancel Then
                Exit Sub
            End If
            txtGpxDir0.Text = FolderBrowserDialog1.SelectedPath
        Catch ex As System.Exception
            FatalError(New WinForm.ErrorMessage(ex))
            End
        End Try
    End Sub

    ''' <summary>
    ''' Same picker behaviour as slot 0, for the second folder box.
    ''' </summary>
    Private Sub cmdGpxDir1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdGpxDir1.Click
        Try
            Environment.CurrentDirectory = Application.StartupPath
            FolderBrowserDialog1.SelectedPath = txtGpxDir1.Text
            FolderBrowserDialog1.ShowNewFolderButton = True
            If FolderBrowserDialog1.ShowDialog() = Windows.Forms.DialogResult.Cancel Then
                Exit Sub
            End If
            txtGpxDir1.Text = FolderBrowserDialog1.SelectedPath
        Catch ex As System.Exception
            FatalError(New WinForm.ErrorMessage(ex))
            End
        End Try
    End Sub

    ''' <summary>
    ''' Same picker behaviour as slot 0, for the third folder box.
    ''' </summary>
    Private Sub cmdGpxDir2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdGpxDir2.Click
        Try
            Environment.CurrentDirectory = Application.StartupPath
            FolderBrowserDialog1.SelectedPath = txtGpxDir2.Text
            FolderBrowserDialog1.ShowNewFolderButton = True
            If FolderBrowserDialog1.ShowDialog() = Windows.Forms.DialogResult.Cancel Then
                Exit Sub
            End If
            txtGpxDir2.Text = FolderBrowserDialog1.SelectedPath
        Catch ex As System.Exception
            FatalError(New WinForm.ErrorMessage(ex))
            End
        End Try
    End Sub

    ''' <summary>
    ''' Same picker behaviour as slot 0, for the fourth folder box.
    ''' </summary>
    Private Sub cmdGpxDir3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdGpxDir3.Click
        Try
            Environment.CurrentDirectory = Application.StartupPath
            FolderBrowserDialog1.SelectedPath = txtGpxDir3.Text
            FolderBrowserDialog1.ShowNewFolderButton = True
            If FolderBrowserDialog1.ShowDialog() = Windows.Forms.DialogResult.Cancel Then
                Exit Sub
            End If
            txtGpxDir3.Text = FolderBrowserDialog1.SelectedPath
        Catch ex As System.Exception
            FatalError(New WinForm.ErrorMessage(ex))
            End
        End Try
    End Sub

    ''' <summary>
    ''' Validates the input, builds the extension list from the ticked formats, counts the files,
    ''' then loads each file into an index entry. In update mode it also drops entries whose files
    ''' are gone, and finally saves the index or deletes the file. The counters feed the summary
    ''' that the Finally block shows.
    ''' </summary>
    Private Sub cmdCreateIndex_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCreateIndex.Click
        Dim i As Integer
        Dim intOk As Integer = 0
        Dim intWarning As Integer = 0
        Dim intUpdated As Integer = 0
        Dim intDeleted As Integer = 0
        Dim intFilesFound As Integer = 0
        Try
            ' The four texts are joined before trimming, so the run is refused only when every box
            ' is blank or holds only spaces.
            If Trim(txtGpxDir0.Text & txtGpxDir1.Text & txtGpxDir2.Text & txtGpxDir3.Text) = "" Then
                txtGpxDir0.Focus()
                MessageBox.Show(My.Resources.Messages.SpecifyOneFolder, Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
                Exit Sub
            End If
            ' In replace mode the existing index is discarded, so the user must confirm; answering
            ' No leaves before any state changes, although the Finally block still runs.
            If Not chkUpdateIndexFile.Checked Then
                If MessageBox.Show(My.Resources.Messages.IndexReplaced, Me.Text, MessageBoxButtons.YesNo, MessageBoxIcon.Question) <> DialogResult.Yes Then
                    Exit Sub
                End If
            End If
            Me.Cursor = Cursors.WaitCursor
            ' mStatus becomes Active before the long work starts, which blocks closing the form
            ' and makes the Finally block print the summary.
            mStatus = StatusType.Active
            Call SetControls(False)

            ' Files are matched by comparing their lower-cased extension without the dot to these
            ' values, so "Track.GPX" gives "gpx" and matches only if that exact text is in the
            ' list.
            Dim collExtensions As New ArrayList
            For i = 0 To lisIndexGpx.Items.Count - 1
                If lisIndexGpx.GetItemChecked(i) Then
                    collExtensions.Add(FunctionsGpx.GetGpxLoadByFormat(App.gGpxLoads, lisIndexGpx.Items(i).ToString).fileExtension)
                End If
            Next

            'compruebo cuantos gpx se van a indexar
            For i = 0 To 3
                Dim strDir As String = ""
                Dim blnIncludeSubDirectories As Boolean = False
                Select Case i
                    Case 0
                        strDir = txtGpxDir0.Text
                        blnIncludeSubDirectories = chkGpxIncludeSubDirectories0.Checked
                    Case 1
                        strDir = txtGpxDir1.Text
                        blnIncludeSubDirectories = chkGpxIncludeSubDirectories1.Checked
                    Case 2
                        strDir = txtGpxDir2.Text
                        blnIncludeSubDirectories = chkGpxIncludeSubDirectories2.Checked
                    Case 3
                        strDir = txtGpxDir3.Text
                        blnIncludeSubDirectories = chkGpxIncludeSubDirectories3.Checked
                End Select
                If strDir <> "" Then
                    Dim objDirectory As DirectoryInfo = Nothing
                    Try
                        objDirectory = New DirectoryInfo(strDir)
                    Catch ex As Exception
                        Continue For
                    End Try
                    If Not objDirectory.Exists Then Continue For
                    Dim objOption As SearchOption = SearchOption.TopDirectoryOnly
                    If blnIncludeSubDirectories Then
                        objOption = SearchOption.AllDirectories
                    End If
                    Dim objFiles As FileInfo()
                    Try
                        ' With AllDirectories the whole tree is listed in one call, so a single
                        ' unreadable subfolder throws and the entire slot is skipped.
                        objFiles = objDirectory.GetFiles("*.*", objOption)
                    Catch ex As UnauthorizedAccessException
                        Continue For
                    End Try
                    Dim objFile As FileInfo
                    For Each objFile In objFiles
                        If (objFile.Extension.Length >= 1) AndAlso (collExtensions.Contains(objFile.Extension.Substring(1).ToLower)) Then
                            intFilesFound += 1
                        End If
                    Next
                End If
            Next

            'inicializo las barras de progreso
            proGpx.Minimum = 0
            ' The progress value is later set from intProgress, which counts the same
            ' extension-matched files, so the bar ends full when both passes see the same files.
            proGpx.Maximum = intFilesFound
            proGpx.Value = 0
            proGpx.Step = 1

            'if IndexedGpxs.xml does not exist, create a new index
            If Not IO.File.Exists(My.Computer.FileSystem.SpecialDirectories.CurrentUserApplicationData & "\defs\IndexedGpxs.xml") Then
                App.gIndexedGpxs = New XsdIndexedGpxs.indexedGpxs
            End If
            ' The snapshot is taken before replace mode empties the index, so restoring it on
            ' abort brings back the index as it was before this run.
            Dim objSavedIndex As XsdIndexedGpxs.indexedGpxs = Cartography.Functions.ObjectCopy(App.gIndexedGpxs)
            If Not chkUpdateIndexFile.Checked Then
                App.gIndexedGpxs = New XsdIndexedGpxs.indexedGpxs
            End If

            ' This counter advances for every matched file reached, including files that then fail
            ' to load, so the progress text reads, for example, "7/20" after the seventh match.
            Dim intProgress As Integer = 0
            For i = 0 To 3
                Dim strDir As String = ""
                Dim blnIncludeSubDirectories As Boolean = False
                Select Case i
                    Case 0
                        strDir = txtGpxDir0.Text
                        blnIncludeSubDirectories = chkGpxIncludeSubDirectories0.Checked
                    Case 1
                        strDir = txtGpxDir1.Text
                        blnIncludeSubDirectories = chkGpxIncludeSubDirectories1.Checked
                    Case 2
                        strDir = txtGpxDir2.Text
                        blnIncludeSubDirectories = chkGpxIncludeSubDirectories2.Checked
                    Case 3
                        strDir = txtGpxDir3.Text
                        blnIncludeSubDirectories = chkGpxIncludeSubDirectories3.Checked
                End Select
                If strDir <> "" Then
                    Dim objDirectory As DirectoryInfo = Nothing
                    Try
                        objDirectory = New DirectoryInfo(strDir)
                    Catch ex As Exception
                        Continue For
                    End Try
                    If Not objDirectory.Exists Then Continue For

                    Dim objOption As SearchOption = SearchOption.TopDirectoryOnly
                    If blnIncludeSubDirectories Then
                        objOption = SearchOption.AllDirectories
                    End If
                    Dim objFiles As FileInfo()
                    Try
                        objFiles = objDirectory.GetFiles("*.*", objOption)
                    Catch ex As UnauthorizedAccessException
                        Continue For
                    End Try
                    Dim objFile As FileInfo
                    For Each objFile In objFiles
                        ' Cancel only sets a flag, so the scan stops here before the next file and
                        ' never mid-file. Exit Sub skips saving and cleanup of stale entries, so
                        ' the index file on disk is left as it was and the loaded index is put
                        ' back to match it, while the Finally block still
                        ' re-enables the controls and shows the aborted message.
                        If mStatus = StatusType.Aborted Then
                            App.gIndexedGpxs = objSavedIndex
                            Exit Sub
                        End If
                        ' The start time is taken per file and used at the end to store how long
                        ' loading and filling the entry took.
                        Dim lngTicks As Long = Now.Ticks
                        If (objFile.Extension.Length > 1) AndAlso (collExtensions.Contains(objFile.Extension.Substring(1).ToLower)) Then
                            Dim strPath As String = objFile.FullName
                            lblGpx.Text = strPath
                            intProgress += 1
                            lblNumGpxs.Text = intProgress.ToString & "/" & intFilesFound.ToString
                            ' DoEvents repaints the labels and lets a Cancel click set Aborted,
                            ' which the check at the top of the loop picks up before the next
                            ' file.
                            Application.DoEvents()

                            'read gpx
                            Dim objGpxLoad As FunctionsGpx.GpxAndFormat = Nothing
                            Try
                                ' A load exception is logged to the info box with its path,
                                ' counted as a warning, and then skipped via NextFile, so progress
                                ' still advances.
                                objGpxLoad = FunctionsGpx.LoadFileGpx(strPath)
                            Catch ex As System.Exception
                                txtInfo.Text &= strPath & " " & ex.Message & ControlChars.CrLf
                                txtInfo.Refresh()
                                intWarning += 1
                                GoTo NextFile
                            End Try
                            Dim gpx As Cartography.XsdGpx.gpx = objGpxLoad.gpx
                            Dim gpxLoad As XsdGpxLoads.gpxLoadType = objGpxLoad.gpxLoad
                            ' A load that returns no track data counts as a warning but writes no
                            ' message.
                            If IsNothing(gpx) Then
                                intWarning += 1
                                GoTo NextFile
                            End If
                            ' Bounds are computed from the track contents when the metadata, the
                            ' bounds, or any one of the four specified flags is missing, so every
                            ' entry gets a full box.
                            If IsNothing(gpx.metadata) OrElse IsNothing(gpx.metadata.bounds) OrElse Not gpx.metadata.bounds.pminlonSpecified OrElse Not gpx.metadata.bounds.pminlatSpecified OrElse Not gpx.metadata.bounds.pmaxlonSpecified OrElse Not gpx.metadata.bounds.pmaxlatSpecified Then
                                Cartography.FunctionsGpx.SetGpxBounds(gpx)
                            End If

                            'busca el gpx en indexedgpxs. Si no está lo añado, si está actualizo
                            Dim objIndexedGpx As XsdIndexedGpxs.indexedGpxType = Nothing
                            Dim blnAdd As Boolean = False
                            ' In update mode the entry is looked up by full path; a found entry is
                            ' changed in place and counted as updated, otherwise a new one is
                            ' made. In replace mode the collection was just emptied, so every file
                            ' is added.
                            If chkUpdateIndexFile.Checked Then
                                objIndexedGpx = FunctionsXml.GetIndexedGpx(App.gIndexedGpxs, strPath)
                                If IsNothing(objIndexedGpx) Then
                                    objIndexedGpx = New XsdIndexedGpxs.indexedGpxType
                                    blnAdd = True
                                End If
                            Else
                                'ahora no busco el gpx en indexedgpxs. Lo añado dejo sin comprobar si existe ya
                                objIndexedGpx = New XsdIndexedGpxs.indexedGpxType
                                blnAdd = True
                            End If
                            objIndexedGpx.selected = False
                            objIndexedGpx.metadata.bounds = New XsdIndexedGpxs.boundsType
                            objIndexedGpx.metadata.bounds.maxlat = gpx.pmetadata.bounds.maxlat
                            objIndexedGpx.metadata.bounds.maxlon = gpx.pmetadata.bounds.maxlon
                            objIndexedGpx.metadata.bounds.minlat = gpx.pmetadata.bounds.minlat
                            objIndexedGpx.metadata.bounds.minlon = gpx.pmetadata.bounds.minlon
                            objIndexedGpx.gpxFilename = strPath
                            objIndexedGpx.gpxFileDate = objFile.LastWriteTime
                            objIndexedGpx.gpxFileFormat = gpxLoad.fileFormat
                            If Not IsNothing(gpx.wptCollection) Then objIndexedGpx.numWpt = gpx.wptCollection.Count
                            If Not IsNothing(gpx.rteCollection) Then objIndexedGpx.numRte = gpx.rteCollection.Count
                            If Not IsNothing(gpx.trkCollection) Then objIndexedGpx.numTrk = gpx.trkCollection.Count
                            ' Ticks are 100 ns units, so dividing by TicksPerMillisecond (10,000)
                            ' turns, for example, 2,500,000 elapsed ticks into 250 ms.
                            objIndexedGpx.milliseconds = (Now.Ticks - lngTicks) / TimeSpan.TicksPerMillisecond

                            ' Only new entries are appended, because an updated entry already sits
                            ' in the collection and was changed through the reference.
                            If blnAdd Then
                                App.gIndexedGpxs.indexedGpxCollection.Add(objIndexedGpx)
                                intOk += 1
                            Else
                                intUpdated += 1
                            End If
' Reached both by normal flow and by the GoTo from failed loads, so the bar moves for every
' matched file.
NextFile:
                            proGpx.Value = intProgress
                            Application.DoEvents()
                        End If
                    Next
                End If
            Next

            'elimino del índice los que ya no existen 
            If chkUpdateIndexFile.Checked Then
                ' Walking backwards keeps RemoveAt from shifting entries not yet visited: removing
                ' index 5 leaves 0 to 4 where they were. Entries whose files still exist outside
                ' the chosen folders are kept.
                For j As Integer = App.gIndexedGpxs.indexedGpxCollection.Count - 1 To 0 Step -1
                    If Not IO.File.Exists(App.gIndexedGpxs.indexedGpxCollection(j).gpxFilename) Then
                        App.gIndexedGpxs.indexedGpxCollection.RemoveAt(j)
                        intDeleted += 1
                    End If
                Next
            End If

            'guardo el índice
            If Not IsNothing(App.gIndexedGpxs) AndAlso App.gIndexedGpxs.indexedGpxCollection.Count > 0 Then
                FunctionsXml.SaveIndexedGpxs(App.gIndexedGpxs, My.Computer.FileSystem.SpecialDirectories.CurrentUserApplicationData & "\defs\IndexedGpxs.xml")
            Else
                Try
                    IO.File.Delete(My.Computer.FileSystem.SpecialDirectories.CurrentUserApplicationData & "\defs\IndexedGpxs.xml")
                Catch ex As Exception
                End Try
            End If
        Catch ex As System.Exception
            FatalError(New WinForm.ErrorMessage(ex))
            End
        Finally
            ' This also runs after the early validation exits, where mStatus is still Inactive, so
            ' only the controls and cursor are reset and no message appears.
            Call SetControls(True)
            Me.Cursor = Cursors.Default
            If mStatus = StatusType.Aborted Then
                MessageBox.Show(My.Resources.Messages.OperationAborted, Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Information)
            ElseIf mStatus = StatusType.Active Then
                txtInfo.Text &= ControlChars.CrLf
                ' The resource text's placeholders {0} to {3} are replaced with the added,
                ' warning, updated and deleted counts, in that order.
                txtInfo.Text &= My.Resources.Messages.IndexedFilesFound.Replace("{0}", intOk.ToString).Replace("{1}", intWarning.ToString).Replace("{2}", intUpdated.ToString).Replace("{3}", intDeleted.ToString) & ControlChars.CrLf
                txtInfo.Refresh()
                MessageBox.Show(My.Resources.Messages.OperationOk, Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Information)
            End If
            ' The reset comes last, so closing stays blocked until all of the reporting above has
            ' finished.
            mStatus = StatusType.Inactive
        End Try
    End Sub

    ''' <summary>
    ''' Passing False locks every input and shows the progress label, counter, bar and Cancel
    ''' button; passing True reverses this. The create handler calls it at the start of a run and
    ''' from its Finally block.
    ''' </summary>
    Private Sub SetControls(ByVal enable As Boolean)
        Try
            txtGpxDir0.Enabled = enable
            txtGpxDir1.Enabled = enable
            txtGpxDir2.Enabled = enable
            txtGpxDir3.Enabled = enable
            cmdGpxDir0.Enabled = enable
            cmdGpxDir1.Enabled = enable
            cmdGpxDir2.Enabled = enable
            cmdGpxDir3.Enabled = enable
            chkGpxIncludeSubDirectories0.Enabled = enable
            chkGpxIncludeSubDirectories1.Enabled = enable
            chkGpxIncludeSubDirectories2.Enabled = enable
            chkGpxIncludeSubDirectories3.Enabled = enable
            lisIndexGpx.Enabled = enable
            chkUpdateIndexFile.Enabled = enable
            cmdCreateIndex.Enabled = enable
            cmdCopyToClipboard.Enabled = enable
            cmdClose.Enabled = enable
            lblGpx.Visible = Not enable
            lblNumGpxs.Visible = Not enable
            proGpx.Visible = Not enable
            cmdCancel.Visible = Not enable
            If Not enable Then
                ' Clearing at the start of a run means each summary and its warnings stand alone
                ' in the info box.
                txtInfo.Text = ""
                lblGpx.Text = ""
                lblNumGpxs.Text = ""
            End If
            If enable Then
                ' Create and Cancel are swapped by z-order, so whichever suits the current state
                ' is on top where they overlap.
                cmdCreateIndex.BringToFront()
            Else
                cmdCancel.BringToFront()
            End If
        Catch ex As System.Exception
            FatalError(New WinForm.ErrorMessage(ex))
            End
        End Try
    End Sub

    Private Sub cmdCopyToClipboard_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCopyToClipboard.Click
        Try
            ' Clearing first means an empty info box leaves the clipboard empty rather than
            ' holding older text.
            Windows.Forms.Clipboard.Clear()
            If txtInfo.Text <> "" Then
                Windows.Forms.Clipboard.SetText(txtInfo.Text)
            End If
        Catch ex As System.Exception
            FatalError(New WinForm.ErrorMessage(ex))
            End
        End Try
    End Sub

    Private Sub cmdCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCancel.Click
        Try
            ' Only the flag is set here; the scan loop sees it because it calls DoEvents and
            ' checks mStatus before each file.
            mStatus = StatusType.Aborted
        Catch ex As System.Exception
            FatalError(New WinForm.ErrorMessage(ex))
            End
        End Try
    End Sub

    Private Sub cmdClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdClose.Click
        Try
            ' Close raises the Closing handler, which refuses while a run is in progress, although
            ' this button is disabled during a run anyway.
            Close()
        Catch ex As System.Exception
            FatalError(New WinForm.ErrorMessage(ex))
            End
        End Try
    End Sub
#End Region

End Class
