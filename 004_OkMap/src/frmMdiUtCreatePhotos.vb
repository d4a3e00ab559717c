' Scans a folder, and optionally its subfolders, for image files, reads each image's embedded GPS
' and descriptive metadata, and writes the photos either to a photos index file or to a GPX file
' as waypoints linked to the image path. cmdCreateIndex_Click validates the inputs, picks the
' output format from the output file's extension, and either loads the existing file (update mode)
' or starts empty collections. It then runs the recursive PhotoDirectoryAdd, which filters files
' by extension, rejects photos outside the two corner boxes through CheckFoto, optionally builds a
' base64 JPEG thumbnail, and hands each photo to AddPhotoToPho or AddPhotoToGpx. The counters,
' mCancel and the two output collections are form fields shared by the click handler, the
' recursion and the Cancel button. The counters are reset before each scan and reported after it,
' and a cancelled run saves nothing.
Imports System.IO
Imports Cartography.FunctionsCoord
Imports Cartography.FunctionsGpx
Imports Cartography.FunctionsMeasure
Imports Cartography.Functions
Imports Cartography.FunctionsXml
Imports Cartography.XsdDatums
Imports Cartography.XsdGpx
Imports Cartography.XsdGpxOkmap
Imports Cartography.XsdMap
Imports Cartography.XsdPhotos
Imports ImgFreeimage.FunctionsFreeimage
Imports WeifenLuo.WinFormsUI.Docking
Imports WinForm
Imports WinForm.Functions
Imports WinForm.FunctionsResolution
Imports WinForm.FunctionsTheme

Friend Class frmMdiUtCreatePhotos

    ''' <summary>
    ''' Set in cmdCreateIndex_Click from the output file's extension, not from the radio buttons; it
    ''' decides whether mPhotos or mGpx is filled, cleaned and saved.
    ''' </summary>
    Enum OutputType As Integer
        Photo = 0
        Gpx = 1
    End Enum

#Region "Variabili"

    ''' <summary>
    ''' Friend so the caller can set datum and projection before showing the form; they are copied
    ''' into both coordinate boxes only in the Load handler, so later changes do not reach the
    ''' boxes.
    ''' </summary>
    Friend mDatumMet As Cartography.XsdDatums.datumType
    Friend mProjectionMet As projectionType
    Private mOutput As OutputType
    ''' <summary>
    ''' In a fresh run both collections are recreated; in update mode only the one matching mOutput
    ''' is loaded from disk and the other keeps its previous contents.
    ''' </summary>
    Private mPhotos As photos
    Private mGpx As gpx
    ''' <summary>
    ''' Raised by cmdCancel_Click and polled once per file in PhotoDirectoryAdd; the click can only
    ''' be processed because that loop calls Application.DoEvents.
    ''' </summary>
    Private mCancel As Boolean = False

    ''' <summary>
    ''' mTotPhos counts every file of any extension that the scan will visit, and mNumPho grows for
    ''' each visited file, so progress covers non-image files too; for 10 files whose last image is
    ''' the 7th, the label stops at "7/10".
    ''' </summary>
    Private mTotPhos As Integer = 0
    Private mNumPho As Integer = 0
    ''' <summary>
    ''' Insertions, CheckFoto rejections, updates of existing entries, and stale entries removed in
    ''' update mode; files the image loader cannot open are skipped without being counted anywhere.
    ''' </summary>
    Private mPhotosIns As Integer = 0
    Private mPhotosErr As Integer = 0
    Private mPhotosUpd As Integer = 0
    Private mPhotosDel As Integer = 0

#End Region

#Region "Form"

    Public Sub New()

        ' Chiamata richiesta da Progettazione Windows Form.
        InitializeComponent()

        ' Aggiungere le eventuali istruzioni di inizializzazione dopo la chiamata a InitializeComponent().
        ResizeFormResolution(Me, 100)
        LoadTheme(Me, App.gPreferences.general.theme)

    End Sub

    ''' <summary>
    ''' Restores the saved layout and configures both coordinate boxes identically from the
    ''' preferences, except that only the first box gets MetricAdvise; any exception reports a fatal
    ''' error and ends the application.
    ''' </summary>
    Private Sub frmMdiUtCreatePhotos_Load(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Load

        Try

            LoadLayout(Me, "")
            proPho.Visible = False
            cmdCancel.ForeColor = GetAlertColor(App.gPreferences.general.theme)

            cntCoordinate1.TabSelected = App.gPreferences.general.defBoxCoordTab
            cntCoordinate1.DefNorthSouth = App.gPreferences.general.defNorthSouth
            cntCoordinate1.DefEastWest = App.gPreferences.general.defEastWest
            cntCoordinate1.OnlyRead = False
            cntCoordinate1.Theme = App.gPreferences.general.theme
            cntCoordinate1.DatumRif = App.gStdDatum
            cntCoordinate1.DatumMet = mDatumMet
            cntCoordinate1.ProjectionMet = mProjectionMet
            cntCoordinate1.MetricAdvise = My.Resources.Messages.MetricCoordNotAvailable
            cntCoordinate1.DecimalDeg = App.gPreferences.general.viewDecimalDeg
            cntCoordinate1.DecimalMin = App.gPreferences.general.viewDecimalMin
            cntCoordinate1.DecimalSec = App.gPreferences.general.viewDecimalSec
            cntCoordinate1.DecimalMet = App.gPreferences.general.viewDecimalMet
            cntCoordinate1.DecimalRad = App.gPreferences.general.viewDecimalRad
            cntCoordinate1.ProxyHost = App.gPreferences.proxy.host
            cntCoordinate1.ProxyPort = App.gPreferences.proxy.port
            cntCoordinate1.ProxyUserName = App.gPreferences.proxy.userName
            cntCoordinate1.ProxyPassword = App.gPreferences.proxy.password
            cntCoordinate1.DatumStd = App.gStdDatum
            ' Both boxes send their context-menu events to the same two handlers.
            AddHandler cntCoordinate1.ContextMenuStripOpening, AddressOf cntCoordinate_ContextMenuStripOpening
            AddHandler cntCoordinate1.ContextMenuStripItemClicked, AddressOf cntCoordinate_ContextMenuStripItemClicked

            cntCoordinate2.TabSelected = App.gPreferences.general.defBoxCoordTab
            cntCoordinate2.DefNorthSouth = App.gPreferences.general.defNorthSouth
            cntCoordinate2.DefEastWest = App.gPreferences.general.defEastWest
            cntCoordinate2.OnlyRead = False
            cntCoordinate2.Theme = App.gPreferences.general.theme
            cntCoordinate2.DatumRif = App.gStdDatum
            cntCoordinate2.DatumMet = mDatumMet
            cntCoordinate2.ProjectionMet = mProjectionMet
            cntCoordinate2.DecimalDeg = App.gPreferences.general.viewDecimalDeg
            cntCoordinate2.DecimalMin = App.gPreferences.general.viewDecimalMin
            cntCoordinate2.DecimalSec = App.gPreferences.general.viewDecimalSec
            cntCoordinate2.DecimalMet = App.gPreferences.general.viewDecimalMet
            cntCoordinate2.DecimalRad = App.gPreferences.general.viewDecimalRad
            cntCoordinate2.ProxyHost = App.gPreferences.proxy.host
            cntCoordinate2.ProxyPort = App.gPreferences.proxy.port
            cntCoordinate2.ProxyUserName = App.gPreferences.proxy.userName
            cntCoordinate2.ProxyPassword = App.gPreferences.proxy.password
            cntCoordinate2.DatumStd = App.gStdDatum
            AddHandler cntCoordinate2.ContextMenuStripOpening, AddressOf cntCoordinate_ContextMenuStripOpening
            AddHandler cntCoordinate2.ContextMenuStripItemClicked, AddressOf cntCoordinate_ContextMenuStripItemClicked
            ' This width becomes the pixel length of a thumbnail's longer side in
            ' PhotoDirectoryAdd.
            numPreviewWidth.Value = App.gPreferences.photo.previewWidth

        Catch ex As Exception
            FatalError(New ErrorMessage(ex))
            End
        End Try

    End Sub

    ''' <summary>
    ''' Saves the layout restored by LoadLayout in the Load handler, under the same empty key.
    ''' </summary>
    Private Sub frmMdiUtCreatePhotos_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles Me.Closing

        Try

            SaveLayout(Me, "")

        Catch ex As Exception
            FatalError(New ErrorMessage(ex))
            End
        End Try

    End Sub

#End Region

#Region "Output"

    ''' <summary>
    ''' Clearing the path when the format radio changes keeps a path with the other format's
    ''' extension from being reused; the radios only change the save dialog filter, while the real
    ''' format comes from the extension.
    ''' </summary>
    Private Sub optFileGpx_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles optFileGpx.CheckedChanged

        Try

            txtOutputFile.Text = ""

        Catch ex As Exception
            FatalError(New ErrorMessage(ex))
            End
        End Try

    End Sub

    Private Sub optFilePhoto_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles optFilePhoto.CheckedChanged

        Try

            txtOutputFile.Text = ""

        Catch ex As Exception
            FatalError(New ErrorMessage(ex))
            End
        End Try

    End Sub

#End Region

#Region "Command button"

    Private Sub cmdInputDir_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdInputDir.Click

        Try

            Environment.CurrentDirectory = Application.StartupPath
            ' The dialog opens at the directory already typed, and a cancelled dialog leaves the
            ' text box unchanged.
            FolderBrowserDialog1.SelectedPath = txtInputDir.Text
            FolderBrowserDialog1.ShowNewFolderButton = True
            If FolderBrowserDialog1.ShowDialog() = DialogResult.Cancel Then Exit Sub
            txtInputDir.Text = FolderBrowserDialog1.SelectedPath

        Catch ex As Exception
            FatalError(New ErrorMessage(ex))
            End
        End Try

    End Sub


    Private Sub cmdOutputFile_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdOutputFile.Click

        Try

            Environment.CurrentDirectory = Application.StartupPath
            SaveFileDialog1.Title = ""
            SaveFileDialog1.FileName = FileName(txtOutputFile.Text)
            SaveFileDialog1.InitialDirectory = FileDir(txtOutputFile.Text, App.gInitDirPho)
            If optFileGpx.Checked Then
                SaveFileDialog1.Filter = "GPX Files (*" & cExtGpx & ")|*" & cExtGpx
            ElseIf optFilePhoto.Checked Then
                SaveFileDialog1.Filter = "Photos Files (*" & cExtPho & ")|*" & cExtPho
            End If
            SaveFileDialog1.DefaultExt = cExtPho.Substring(1)
            SaveFileDialog1.CheckFileExists = False
            SaveFileDialog1.CheckPathExists = True
            ' No overwrite prompt here because cmdCreateIndex_Click either loads the existing file
            ' in update mode or asks before deleting it.
            SaveFileDialog1.OverwritePrompt = False
            SaveFileDialog1.ValidateNames = True
            SaveFileDialog1.AddExtension = True
            If SaveFileDialog1.ShowDialog() <> DialogResult.OK Then Exit Sub
            txtOutputFile.Text = SaveFileDialog1.FileName

        Catch ex As Exception
            FatalError(New ErrorMessage(ex))
            End
        End Try

    End Sub

#End Region

#Region "Create photos directory"

    ''' <summary>
    ''' Runs one whole indexing pass: validate fields, choose the format, prepare the output
    ''' collections, scan, clean stale entries in update mode, report the counts, then save unless
    ''' cancelled.
    ''' </summary>
    Private Sub cmdCreateIndex_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCreateIndex.Click

        Try

            'Check fields
            If txtInputDir.Text = "" Then
                txtInputDir.Focus()
                MessageBox.Show(My.Resources.Messages.FieldRequired, Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
                Exit Sub
            End If
            If txtOutputFile.Text = "" Then
                txtOutputFile.Focus()
                MessageBox.Show(My.Resources.Messages.FieldRequired, Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
                Exit Sub
            End If

            'Check input and output
            Dim lDirectoryInfo As DirectoryInfo = Nothing
            ' The DirectoryInfo and FileInfo constructors throw only on malformed paths; whether
            ' the directory exists is checked separately afterwards.
            Try : lDirectoryInfo = New DirectoryInfo(txtInputDir.Text)
            Catch lEx As Exception
                MessageBox.Show(My.Resources.Messages.DirNotValid.Replace("{0}", txtInputDir.Text), Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
                Exit Sub
            End Try
            Dim lFileInfo As FileInfo = Nothing
            Try : lFileInfo = New FileInfo(txtOutputFile.Text)
            Catch lEx As Exception
                MessageBox.Show(My.Resources.Messages.FileNotValid.Replace("{0}", txtOutputFile.Text), Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
                Exit Sub
            End Try
            If Not lDirectoryInfo.Exists Then
                txtInputDir.Focus()
                MessageBox.Show(My.Resources.Messages.DirNoExists.Replace("{0}", txtInputDir.Text), Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
                Exit Sub
            End If
            ' The output type follows the extension typed or chosen, so a name ending in cExtGpx
            ' produces GPX even when the photos radio is selected; any other extension stops here.
            Select Case lFileInfo.Extension
                Case cExtPho : mOutput = OutputType.Photo
                Case cExtGpx : mOutput = OutputType.Gpx
                Case Else
                    txtOutputFile.Focus()
                    MessageBox.Show(My.Resources.Messages.NotSuppExtension, Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
                    Exit Sub
            End Select
            ' Update mode needs an existing file and loads only the structure for the chosen
            ' format, so later lookups can update matching entries instead of duplicating them.
            If chkUpdateOutputFile.Checked Then
                If Not File.Exists(txtOutputFile.Text) Then
                    txtOutputFile.Focus()
                    MessageBox.Show(My.Resources.Messages.FileNoExists.Replace("{0}", txtOutputFile.Text), Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
                    Exit Sub
                End If
                If mOutput = OutputType.Photo Then
                    Try : mPhotos = LoadPhotos(txtOutputFile.Text)
                    Catch ex As Exception
                        txtOutputFile.Focus()
                        MessageBox.Show(My.Resources.Messages.CannotOpenPhotoFile & vbCrLf & ex.Message, Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
                        Exit Sub
                    End Try
                Else
                    Try : mGpx = LoadGpx(txtOutputFile.Text)
                    Catch ex As Exception
                        txtOutputFile.Focus()
                        MessageBox.Show(My.Resources.Messages.CannotOpenGpxFile & vbCrLf & ex.Message, Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
                        Exit Sub
                    End Try
                End If
            Else
                If File.Exists(txtOutputFile.Text) Then
                    ' The question defaults to No; on Yes the old file is deleted at once, before
                    ' the scan, and both collections start empty.
                    If MessageBox.Show(My.Resources.Messages.FileExists.Replace("{0}", txtOutputFile.Text), Text, MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) <> Windows.Forms.DialogResult.Yes Then Exit Sub
                    Try : If File.Exists(txtOutputFile.Text) Then File.Delete(txtOutputFile.Text)
                    Catch ex As Exception
                        MessageBox.Show(My.Resources.Messages.FileErrDelete.Replace("{0}", txtOutputFile.Text) & ": " & ex.Message, Text, MessageBoxButtons.OK, MessageBoxIcon.Information)
                        Exit Sub
                    End Try
                End If
                mPhotos = New photos
                mGpx = New gpx
            End If

            'Check conponent value
            If Not cntCoordinate1.ValidateFields(cntCoordinate1.TabSelected) Then
                cntCoordinate1.Focus()
                Exit Sub
            ElseIf Not cntCoordinate2.ValidateFields(cntCoordinate2.TabSelected) Then
                cntCoordinate2.Focus()
                Exit Sub
            End If

            'Find files
            Cursor = Cursors.WaitCursor
            ' Besides disabling the inputs, SetControls(False) clears txtInfo, so messages from a
            ' previous run are lost.
            SetControls(False)
            mCancel = False
            Dim lSearchOption As SearchOption = SearchOption.TopDirectoryOnly
            If chkIncludeSubDirectories.Checked Then lSearchOption = SearchOption.AllDirectories
            ' Counted with the same SearchOption the scan uses, so the progress bar maximum
            ' matches the number of files visited.
            mTotPhos = lDirectoryInfo.GetFiles("*.*", lSearchOption).Length()
            mNumPho = 0 : mPhotosIns = 0 : mPhotosErr = 0 : mPhotosUpd = 0 : mPhotosDel = 0
            PhotoDirectoryAdd(txtInputDir.Text, chkIncludeSubDirectories.Checked, chkUpdateOutputFile.Checked)
            If chkUpdateOutputFile.Checked Then
                If mOutput = OutputType.Photo Then
                    ' Walks backwards so RemoveAt does not shift entries that have not been
                    ' checked yet; entries whose image file no longer exists are dropped and
                    ' counted as deleted.
                    For lIndex As Integer = mPhotos.photoCollection.Count - 1 To 0 Step -1
                        If File.Exists(mPhotos.photoCollection(lIndex).filename) Then Continue For
                        mPhotos.photoCollection.RemoveAt(lIndex)
                        mPhotosDel += 1
                    Next
                Else
                    ' Waypoints with no links are left as they are; a waypoint whose first link
                    ' points to a missing file is kept, but its link and photo extension data are
                    ' cleared, and it counts as deleted.
                    For lIndex As Integer = mGpx.wptCollection.Count - 1 To 0 Step -1
                        If IsNothing(mGpx.wptCollection(lIndex).linkCollection) Then Continue For
                        If mGpx.wptCollection(lIndex).linkCollection.Count <= 0 Then Continue For
                        If File.Exists(mGpx.wptCollection(lIndex).linkCollection(0).href) Then Continue For
                        mGpx.wptCollection(lIndex).linkCollection = Nothing
                        mGpx.wptCollection(lIndex).extensions.wptoptions.image = Nothing
                        mGpx.wptCollection(lIndex).extensions.wptoptions.size = Nothing
                        mGpx.wptCollection(lIndex).extensions.wptoptions.direction = 0
                        mGpx.wptCollection(lIndex).extensions.wptoptions.pdirectionSpecified = False
                        mGpx.wptCollection(lIndex).extensions.wptoptions.directionRef = Nothing
                        mPhotosDel += 1
                    Next
                End If
            End If
            proPho.Value = 0
            SetControls(True)
            Cursor = Cursors.Default

            'Save
            Me.txtInfo.Text &= vbCrLf
            ' The message template's {0} to {3} are filled with inserted, error, updated and
            ' deleted counts, in that order.
            Me.txtInfo.Text &= My.Resources.Messages.IndexedFilesFound.Replace("{0}", mPhotosIns.ToString).Replace("{1}", mPhotosErr.ToString).Replace("{2}", mPhotosUpd.ToString).Replace("{3}", mPhotosDel.ToString) & vbCrLf
            txtInfo.Refresh()
            ' A cancelled run skips saving even though the stale-entry cleanup above has already
            ' run; in fresh mode the old file was deleted earlier, so no output file remains.
            If mCancel Then
                MessageBox.Show(My.Resources.Messages.OperationAborted, Text, MessageBoxButtons.OK, MessageBoxIcon.Information)
            Else
                Try
                    If mOutput = OutputType.Photo Then
                        SavePhotos(mPhotos, txtOutputFile.Text)
                    Else
                        ' Called after the cleanup loop and right before SaveGpx, so it works on
                        ' the final waypoint collection.
                        SetGpxBounds(mGpx)
                        SaveGpx(mGpx, txtOutputFile.Text)
                    End If
                Catch ex As Exception
                    ' A save failure shows the message and returns without the success notice.
                    MessageBox.Show(My.Resources.Messages.UnableSaveFile.Replace("{0}", ex.Message), Text, MessageBoxButtons.OK, MessageBoxIcon.Information)
                    Exit Sub
                End Try
                MessageBox.Show(My.Resources.Messages.OperationOk, Text, MessageBoxButtons.OK, MessageBoxIcon.Information)
            End If

        Catch ex As Exception
            FatalError(New ErrorMessage(ex))
            End
        End Try

    End Sub

    ''' <summary>
    ''' Recursive per directory: all files in the directory first, then each subdirectory when
    ''' asked. If listing a directory's files fails, that directory and its whole subtree are
    ''' skipped silently.
    ''' </summary>
    Private Sub PhotoDirectoryAdd(ByVal lDirectory As String, ByVal lExploreSubDirectories As Boolean, ByVal lUpdateOutputFile As Boolean)

        ' Assigned on every recursive call, always with the same total computed before the scan.
        proPho.Maximum = mTotPhos

        'Files
        Dim lFiles As String() = Nothing
        Try : lFiles = Directory.GetFiles(lDirectory)
        Catch lEx As Exception
        End Try
        If Not IsNothing(lFiles) Then

            For Each lFile As String In lFiles

                'Doevents e escape
                Application.DoEvents()
                ' DoEvents lets the Cancel click run between files; the other buttons are disabled
                ' by SetControls, so the scan cannot be started again while it is running.
                If mCancel Then
                    Exit For
                End If

                'Controlla l'estensione
                mNumPho += 1
                Dim lFileInfo As New FileInfo(lFile)
                ' Clamped because a ProgressBar throws when Value exceeds Maximum, for example if
                ' files appear after the total was counted.
                proPho.Value = Math.Min(proPho.Value + 1, proPho.Maximum)
                ' Extension includes the dot, so this skips files with no extension or one shorter
                ' than three letters; "a.jpg" gives ".jpg" (length 4) and is compared as "jpg". It
                ' also keeps Substring(1) from failing.
                If lFileInfo.Extension.Length < 4 Then Continue For
                Dim lExistExt As Boolean = False
                For lIndex As Integer = 0 To App.gLoadExtsNoEcw.GetLength(0) - 1
                    ' Only the file's extension is lowercased, so entries in gLoadExtsNoEcw must
                    ' be lowercase and have no dot to match.
                    If App.gLoadExtsNoEcw(lIndex) <> lFileInfo.Extension.Substring(1).ToLower Then Continue For
                    lExistExt = True
                    Exit For
                Next
                If Not lExistExt Then Continue For

                'Display
                lblPho.Text = lFile
                lblNumPhos.Text = mNumPho.ToString & "/" & mTotPhos.ToString

                'Carica immagine
                Dim lImg As ImgFreeimage.ImgFreeimage = Nothing
                ' Files the image library cannot open are skipped silently.
                Try : lImg = New ImgFreeimage.ImgFreeimage(lFile)
                Catch lEx As Exception
                    Continue For
                End Try
                Dim lSpecificMetadata As SpecificMetadata = lImg.GetSpecificMetadata

                'Controlla coordinate
                Dim lErrore As String = CheckFoto(lSpecificMetadata)
                ' CheckFoto returns an empty string for an accepted photo; otherwise a message
                ' whose {0} is replaced with the file path.
                If lErrore <> "" Then

                    txtInfo.AppendText(lErrore.Replace("{0}", lFile) & vbCrLf)
                    mPhotosErr += 1

                Else

                    Dim lThumbnail As String = ""
                    If chkStoreImage.Checked Then
                        Dim lRatio As Double
                        ' The ratio is taken from the longer side so that side becomes
                        ' numPreviewWidth pixels: a 4000x3000 image with width 200 gives 0.05,
                        ' passed as 5, for a 200x150 thumbnail; 3000x4000 gives 150x200. Smaller
                        ' images are scaled up.
                        If lImg.GetSize.Width >= lImg.GetSize.Height Then
                            lRatio = numPreviewWidth.Value / lImg.GetSize.Width
                        Else
                            lRatio = numPreviewWidth.Value / lImg.GetSize.Height
                        End If
                        ' Rescale changes lImg itself, so the GetSize calls below return the
                        ' thumbnail size; the stored photo size comes from the metadata read
                        ' before rescaling.
                        lImg.Rescale(lRatio * 100, ImgFreeimage.FunctionsFreeimage.ImageFilter.Box)
                        Dim lBitmap As Bitmap = lImg.GetBitmap(New Rectangle(0, 0, lImg.GetSize.Width, lImg.GetSize.Height))
                        Dim lStreamImage As New MemoryStream
                        lBitmap.Save(lStreamImage, Imaging.ImageFormat.Jpeg)
                        ' The thumbnail is stored inline as a base64 JPEG string in the photo or
                        ' waypoint image field.
                        lThumbnail = Convert.ToBase64String(lStreamImage.ToArray)
                        lStreamImage.Dispose()
                        lBitmap.Dispose()
                    End If

                    If mOutput = OutputType.Photo Then

                        AddPhotoToPho(lUpdateOutputFile, lFile, lSpecificMetadata, lThumbnail)

                    Else

                        AddPhotoToGpx(lUpdateOutputFile, lFile, lSpecificMetadata, lThumbnail)

                    End If

                End If

                ' Reached on both the rejected and accepted paths, so every opened image is
                ' released before the next file.
                lImg.Dispose()

            Next

            'Sottodirectory
            If Not mCancel Then
                If lExploreSubDirectories Then
                    ' Subdirectories are handled after the files of this directory; once
                    ' cancelled, each deeper call leaves its file loop at the first file, so the
                    ' recursion winds down quickly.
                    Dim lDirectories As Array = Directory.GetDirectories(lDirectory)
                    For Each lDir As String In lDirectories
                        PhotoDirectoryAdd(lDir, lExploreSubDirectories, lUpdateOutputFile)
                    Next
                End If
            End If

        End If

    End Sub

    ''' <summary>
    ''' Returns the first failing check as a message template, or an empty string when the photo has
    ''' coordinates and lies within both optional corner limits.
    ''' </summary>
    Private Function CheckFoto(ByVal lSpecificMetadata As ImgFreeimage.FunctionsFreeimage.SpecificMetadata) As String

        Dim lLongitude As Double
        Dim lLatitude As Double

        'Coordinate
        If lSpecificMetadata.lon = -1 OrElse lSpecificMetadata.lat = -1 Then
            Return My.Resources.Messages.NotGeoRefPhoto
        End If

        'Longitudine
        lLongitude = lSpecificMetadata.lon
        ' Only the exact references "W" and "S" make the value negative; any other reference keeps
        ' it positive.
        If lSpecificMetadata.lonRef = "W" Then lLongitude = -lLongitude

        'Latitudine
        lLatitude = lSpecificMetadata.lat
        If lSpecificMetadata.latRef = "S" Then lLatitude = -lLatitude

        'Limiti 1
        If cntCoordinate1.LongitudeDeg <> Double.MinValue And cntCoordinate1.LatitudeDeg <> Double.MinValue Then
            ' cntCoordinate1 is the top-left corner of the box. A photo must have longitude at or
            ' above it and latitude at or below it. A corner counts only when both its degree
            ' values (the ones compared) differ from Double.MinValue, the "not entered" value; a
            ' cleared box keeps its radians. An empty corner leaves that side of the box open.
            If lLongitude < cntCoordinate1.LongitudeDeg Or lLatitude > cntCoordinate1.LatitudeDeg Then
                Return My.Resources.Messages.PhotoOutBounds
            End If
        End If

        'Limiti 2
        If cntCoordinate2.LongitudeDeg <> Double.MinValue And cntCoordinate2.LatitudeDeg <> Double.MinValue Then
            ' cntCoordinate2 is the opposite corner: longitude at most and latitude at least. With
            ' corners (10, 46) and (12, 44), a photo at lon 11, lat 45 passes, while lon 13 fails
            ' here.
            If lLongitude > cntCoordinate2.LongitudeDeg Or lLatitude < cntCoordinate2.LatitudeDeg Then
                Return My.Resources.Messages.PhotoOutBounds
            End If
        End If

        Return ""

    End Function

    ''' <summary>
    ''' In update mode the entry with the same file name is updated in place, otherwise a new one is
    ''' appended. File name, size, coordinates and eleRef are always written; the other fields are
    ''' written only when the metadata has a value, so an updated entry keeps its old values for
    ''' blank metadata.
    ''' </summary>
    Private Sub AddPhotoToPho(ByVal lUpdateOutputFile As Boolean, ByVal lFile As String, ByVal lSpecificMetadata As ImgFreeimage.FunctionsFreeimage.SpecificMetadata, ByVal lThumbnail As String)

        Dim lPhoto As photoType = Nothing
        Dim lNew As Boolean = False
        If lUpdateOutputFile Then
            lPhoto = GetPhoto(mPhotos, lFile)
            If IsNothing(lPhoto) Then lPhoto = New photoType : lNew = True
        Else
            lPhoto = New photoType
            lNew = True
        End If
        lPhoto.filename = lFile
        lPhoto.size = New Cartography.XsdPhotos.sizeType
        lPhoto.size.width = lSpecificMetadata.size.Width
        lPhoto.size.height = lSpecificMetadata.size.Height
        If lSpecificMetadata.title <> "" Then lPhoto.title = lSpecificMetadata.title
        If lSpecificMetadata.comment <> "" Then lPhoto.comment = lSpecificMetadata.comment
        If lSpecificMetadata.author <> "" Then lPhoto.author = lSpecificMetadata.author
        If lSpecificMetadata.keywords <> "" Then lPhoto.keywords = lSpecificMetadata.keywords
        If lSpecificMetadata.subject <> "" Then lPhoto.subject = lSpecificMetadata.subject
        If lSpecificMetadata.equipMake <> "" Then lPhoto.equipMake = lSpecificMetadata.equipMake
        If lSpecificMetadata.equipModel <> "" Then lPhoto.equipModel = lSpecificMetadata.equipModel
        ' Zero is treated as no orientation recorded.
        If lSpecificMetadata.orientation <> 0 Then lPhoto.orientation = CInt(lSpecificMetadata.orientation)
        If lSpecificMetadata.time <> Nothing Then lPhoto.time = lSpecificMetadata.time
        lPhoto.lon = lSpecificMetadata.lon
        If lSpecificMetadata.lonRef = "W" Then lPhoto.lon = -lPhoto.lon
        lPhoto.lat = lSpecificMetadata.lat
        If lSpecificMetadata.latRef = "S" Then lPhoto.lat = -lPhoto.lat
        If lSpecificMetadata.ele <> -1 Then lPhoto.ele = lSpecificMetadata.ele
        ' Copied even when the elevation itself was -1 and therefore not set.
        lPhoto.eleRef = lSpecificMetadata.eleRef
        If lSpecificMetadata.direction <> -1 Then lPhoto.direction = lSpecificMetadata.direction
        If lSpecificMetadata.directionRef <> "" Then lPhoto.directionRef = lSpecificMetadata.directionRef
        If lThumbnail <> "" Then lPhoto.image = lThumbnail
        If lNew Then
            mPhotos.photoCollection.Add(lPhoto)
            mPhotosIns += 1
        Else
            mPhotosUpd += 1
        End If

    End Sub

    ''' <summary>
    ''' Works like AddPhotoToPho but on GPX waypoints, matched by link to the image path. The
    ''' waypoint name is the file name without its last extension, truncated to the preferred
    ''' length, e.g. "IMG_001.JPG" becomes "IMG_001".
    ''' </summary>
    Private Sub AddPhotoToGpx(ByVal lUpdateOutputFile As Boolean, ByVal lFile As String, ByVal lSpecificMetadata As ImgFreeimage.FunctionsFreeimage.SpecificMetadata, ByVal lThumbnail As String)

        Dim lWpt As wptType = Nothing
        Dim lNew As Boolean = False
        If lUpdateOutputFile Then
            lWpt = GetWptByLink(mGpx, lFile)
            If IsNothing(lWpt) Then lWpt = New wptType : lNew = True
        Else
            lWpt = New wptType
            lNew = True
        End If
        Dim lName As String = New FileInfo(lFile).Name
        Dim lDot As Integer = lName.LastIndexOf(".")
        If lDot <> -1 Then lName = lName.Substring(0, lDot)
        lWpt.name = TruncateTrim(lName, App.gPreferences.waypoint.nameMaxLen)
        ' The link collection is replaced with one link to the image, so any other links an
        ' updated waypoint had are dropped; the cleanup in cmdCreateIndex_Click checks this first
        ' link.
        lWpt.linkCollection = New Cartography.XsdGpx.linkTypeCollection
        Dim lLink As New Cartography.XsdGpx.linkType
        lLink.href = lFile
        lWpt.linkCollection.Add(lLink)
        lWpt.lon = lSpecificMetadata.lon
        If lSpecificMetadata.lonRef = "W" Then lWpt.lon = -lWpt.lon
        lWpt.lat = lSpecificMetadata.lat
        If lSpecificMetadata.latRef = "S" Then lWpt.lat = -lWpt.lat
        If lSpecificMetadata.time <> Nothing Then lWpt.time = lSpecificMetadata.time
        If lSpecificMetadata.ele <> -1 Then lWpt.ele = lSpecificMetadata.ele
        ' Make and model are joined with a space even when one is empty, e.g. an empty make and
        ' model "X1" give " X1".
        If lSpecificMetadata.equipMake <> "" Or lSpecificMetadata.equipModel <> "" Then lWpt.src = lSpecificMetadata.equipMake & " " & lSpecificMetadata.equipModel
        lWpt.extensions.wptoptions.size = New Cartography.XsdGpxOkmap.sizeType
        lWpt.extensions.wptoptions.size.width = lSpecificMetadata.size.Width
        lWpt.extensions.wptoptions.size.height = lSpecificMetadata.size.Height
        If lSpecificMetadata.direction <> -1 Then lWpt.extensions.wptoptions.direction = lSpecificMetadata.direction
        If lSpecificMetadata.directionRef <> "" Then lWpt.extensions.wptoptions.directionRef = lSpecificMetadata.directionRef
        If lThumbnail <> "" Then lWpt.extensions.wptoptions.image = lThumbnail
        If lNew Then
            mGpx.wptCollection.Add(lWpt)
            mPhotosIns += 1
        Else
            mPhotosUpd += 1
        End If

    End Sub

#End Region

#Region "Utilities"

    ''' <summary>
    ''' Swaps the form between input mode and running mode: disabling shows the progress widgets and
    ''' Cancel and clears the info text and labels, while enabling hides them again; whichever of
    ''' Create and Cancel applies is brought to the front.
    ''' </summary>
    Private Sub SetControls(ByVal enable As Boolean)

        Try

            gpbOutput.Enabled = enable
            txtInputDir.Enabled = enable
            cmdInputDir.Enabled = enable
            txtOutputFile.Enabled = enable
            cmdOutputFile.Enabled = enable
            chkIncludeSubDirectories.Enabled = enable
            chkUpdateOutputFile.Enabled = enable
            cntCoordinate1.Enabled = enable
            cntCoordinate2.Enabled = enable
            chkStoreImage.Enabled = enable
            numPreviewWidth.Enabled = enable
            cmdCreateIndex.Enabled = enable
            cmdCopyToClipboard.Enabled = enable
            cmdClose.Enabled = enable

            lblPho.Visible = Not enable
            lblNumPhos.Visible = Not enable
            proPho.Visible = Not enable
            cmdCancel.Visible = Not enable

            If Not enable Then
                txtInfo.Text = ""
                lblPho.Text = ""
                lblNumPhos.Text = ""
            End If

            If enable Then
                cmdCreateIndex.BringToFront()
            Else
                cmdCancel.BringToFront()
            End If

        Catch ex As Exception
            FatalError(New ErrorMessage(ex))
            End
        End Try

    End Sub

    Private Sub cmdCopyToClipboard_Click(sender As Object, e As EventArgs) Handles cmdCopyToClipboard.Click

        Try

            ' The clipboard is cleared even when there is no text, so copying an empty log leaves
            ' it empty.
            Clipboard.Clear()
            If txtInfo.Text <> "" Then Clipboard.SetText(txtInfo.Text)

        Catch ex As Exception
            FatalError(New ErrorMessage(ex))
            End
        End Try

    End Sub

    Private Sub cmdCancel_Click(sender As Object, e As EventArgs) Handles cmdCancel.Click

        Try

            ' Only raises the flag; the scan stops at the next file, the counts are still shown
            ' and nothing is saved.
            mCancel = True

        Catch ex As Exception
            FatalError(New ErrorMessage(ex))
            End
        End Try

    End Sub

    Private Sub cmdClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdClose.Click

        Try

            Close()

        Catch ex As Exception
            FatalError(New ErrorMessage(ex))
            End
        End Try

    End Sub

#End Region

End Class
