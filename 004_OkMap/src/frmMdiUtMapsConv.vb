' Batch-converts every map file in a chosen folder, and optionally its subfolders, from one map
' format to another, logging each failure and the final totals in a text box. The load handler
' fills the source and target format lists with built-in names followed by the GDAL formats. The
' Convert handler validates the input, turns the source format into a set of file extensions, and
' loads each matching file with a loader picked by its extension. It then puts the map's image
' into picImage and passes both to a saver picked by the target format name. mStatus is shared by
' the Convert loop, the Cancel button and the closing handler: Cancel sets it to Aborted, the loop
' checks it between files, and closing is refused until it is back to Inactive.
Imports WeifenLuo.WinFormsUI.Docking
Imports System.IO
Imports System.ComponentModel
Imports Cartography
Imports WinForm.FunctionsResolution
Imports WinForm.FunctionsTheme

Friend Class frmMdiUtMapsConv

    Inherits DockContent

    ''' <summary>
    ''' Lifecycle of a conversion run. Convert sets Active just before the file loop, Cancel sets
    ''' Aborted, and Convert's Finally block always resets to Inactive. Only Inactive lets the
    ''' window close.
    ''' </summary>
    Public Enum StatusType
        Active = 0
        Inactive = 1
        Aborted = 2
    End Enum
    'variable used to detect whether loading is in process
    Private mStatus As StatusType = StatusType.Inactive

    ''' <summary>
    ''' InitializeComponent must run first, because the resolution and theme helpers work on the
    ''' controls it creates.
    ''' </summary>
    Public Sub New()

        InitializeComponent()

        'load window options
        ResizeFormResolution(Me, 100)

        'load theme of the window
        LoadTheme(Me, gPreferences.general.theme)

    End Sub


    Private Sub frmMdiUtMapsConv_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        Try
            'load window layout
            LoadLayout(Me, "")

            ' The Cancel button is drawn in the theme's alert colour so that it stands out during
            ' a run, when it is the only active button.
            cmdCancel.ForeColor = GetAlertColor(gPreferences.general.theme)

            'load file formats
            cboFromFormat.Sorted = False
            cboFromFormat.BeginUpdate()
            cboFromFormat.Items.Add("<All>")
            cboFromFormat.Items.Add("OkMap")
            cboFromFormat.Items.Add("ECW")
            cboFromFormat.Items.Add("GeoTiff")
            cboFromFormat.Items.Add("World file")
            cboFromFormat.Items.Add("Google Earth")
            cboFromFormat.Items.Add("JNX BirdsEye")
            cboFromFormat.Items.Add("OziExplorer")
            cboFromFormat.Items.Add("CompeGPS")
            cboFromFormat.Items.Add("CompeGPS TwoNav")
            cboFromFormat.Items.Add("GPS TrackMaker")
            cboFromFormat.Items.Add("RMap")
            cboFromFormat.Items.Add("MBTiles")
            cboFromFormat.Items.Add("OruxMaps")
            cboFromFormat.Items.Add("GPSTuner")
            ' GDAL load formats are appended by their display name. Convert matches these names
            ' again in the Case Else branch to find their file extension.
            For i = 0 To gGdalLoads.gdalLoadCollection.Count - 1
                cboFromFormat.Items.Add(gGdalLoads.gdalLoadCollection(i).fileFormat)
            Next
            cboFromFormat.EndUpdate()

            ' The target list has no "<All>" entry. Some names, such as "JNX BirdsEye 3" and "JNX
            ' BirdsEye 4", map to the same file extension but to different saver arguments.
            cboToFormat.Sorted = False
            cboToFormat.BeginUpdate()
            cboToFormat.Items.Add("OkMap")
            cboToFormat.Items.Add("GeoTiff")
            cboToFormat.Items.Add("World file")
            cboToFormat.Items.Add("Garmin custom maps")
            cboToFormat.Items.Add("Google Earth KMZ")
            cboToFormat.Items.Add("Google Earth KMZ 2.2")
            cboToFormat.Items.Add("JNX BirdsEye 3")
            cboToFormat.Items.Add("JNX BirdsEye 4")
            cboToFormat.Items.Add("OziExplorer")
            cboToFormat.Items.Add("CompeGPS")
            cboToFormat.Items.Add("CompeGPS TwoNav")
            cboToFormat.Items.Add("GPS TrackMaker")
            cboToFormat.Items.Add("OruxMaps")
            cboToFormat.Items.Add("TomTom")
            cboToFormat.Items.Add("GPSTuner")
            For i = 0 To gGdalSaves.gdalSaveCollection.Count - 1
                cboToFormat.Items.Add(gGdalSaves.gdalSaveCollection(i).fileFormat)
            Next
            cboToFormat.EndUpdate()

            ' The filter is a file-name pattern passed to GetFiles. Files it lets through are
            ' still screened by extension, so "*.*" means every file of the chosen source format.
            txtFilter.Text = "*.*"

            ' The progress label, counter and bar are shown only while a conversion runs.
            lblMap.Visible = False
            lblNumMaps.Visible = False
            proMap.Visible = False

        Catch ex As Exception
            ' Any unexpected error here is reported and the application is then ended with End,
            ' the same pattern every handler in this form uses.
            FatalError(New WinForm.ErrorMessage(ex))
            End
        End Try
    End Sub


    Private Sub frmMdiUtMapsConv_Closing(ByVal sender As Object, ByVal e As CancelEventArgs) Handles Me.Closing
        Try

            'prevents form closing
            If mStatus <> StatusType.Inactive Then
                e.Cancel = True
                Return
            End If

            'save window layout
            SaveLayout(Me, "")

        Catch ex As Exception
            FatalError(New WinForm.ErrorMessage(ex))
            End
        End Try
    End Sub


    Private Sub cmdFromFolder_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmdFromFolder.Click
        Try
            ' The current directory is reset to the startup folder before the dialog opens. Both
            ' folder buttons share FolderBrowserDialog1, so each one resets SelectedPath to
            ' gInitDirMap rather than reusing the last choice.
            System.Environment.CurrentDirectory = Application.StartupPath
            FolderBrowserDialog1.SelectedPath = gInitDirMap
            FolderBrowserDialog1.ShowNewFolderButton = True
            ' On Cancel the text box keeps its previous path.
            If FolderBrowserDialog1.ShowDialog() = Windows.Forms.DialogResult.Cancel Then
                Exit Sub
            Else
                txtFromFolder.Text = FolderBrowserDialog1.SelectedPath
            End If
        Catch ex As Exception
            FatalError(New WinForm.ErrorMessage(ex))
            End
        End Try
    End Sub

    Private Sub cmdToFolder_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmdToFolder.Click
        Try
            System.Environment.CurrentDirectory = Application.StartupPath
            FolderBrowserDialog1.SelectedPath = gInitDirMap
            FolderBrowserDialog1.ShowNewFolderButton = True
            If FolderBrowserDialog1.ShowDialog() = Windows.Forms.DialogResult.Cancel Then
                Exit Sub
            Else
                txtToFolder.Text = FolderBrowserDialog1.SelectedPath
            End If
        Catch ex As Exception
            FatalError(New WinForm.ErrorMessage(ex))
            End
        End Try
    End Sub

    ''' <summary>
    ''' Copy textbox to the Clipboard
    ''' </summary>
    Private Sub cmdCopyToClipboard_Click(sender As Object, e As EventArgs) Handles cmdCopyToClipboard.Click
        Try
            ' The clipboard is cleared first, so an empty info box leaves it empty. SetText is
            ' skipped for empty text because Clipboard.SetText rejects an empty string.
            Clipboard.Clear()
            If txtInfo.Text <> "" Then Clipboard.SetText(txtInfo.Text)
        Catch ex As Exception
            FatalError(New WinForm.ErrorMessage(ex))
            End
        End Try
    End Sub
    Private Sub cmdClose_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmdClose.Click
        Try
            Me.Close()
        Catch ex As Exception
            FatalError(New WinForm.ErrorMessage(ex))
            End
        End Try
    End Sub


    ''' <summary>
    ''' Cancel the reading task
    ''' </summary>
    Private Sub cmdCancel_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmdCancel.Click
        Try
            ' This only sets the flag. The Convert loop picks it up after Application.DoEvents, so
            ' the file being converted finishes before the run stops.
            mStatus = StatusType.Aborted
        Catch ex As Exception
            FatalError(New WinForm.ErrorMessage(ex))
            End
        End Try
    End Sub

    Private Sub cmdConvert_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmdConvert.Click

        ' mapImport and mapNotImport are declared outside the Try so that the Finally block can
        ' report them. Every early Exit Sub still reaches that Finally and appends "0 converted /
        ' 0 not converted" to the log.
        Dim mapImport As Integer = 0
        Dim mapNotImport As Integer = 0

        Try

            ' Starting from Inactive means a validation exit reaches the Finally block without
            ' showing the completion or abort message box.
            mStatus = StatusType.Inactive

            'controls input data
            If Not IsKeyMatching(gUok34faq, jfhfnd78()) Then
                Me.Cursor = Cursors.Default
                U7e452jh(My.Resources.Messages.S1f2t4m7op, Me.Text)
                Exit Sub
            End If
            If txtFromFolder.Text = "" Then
                txtFromFolder.Focus()
                MessageBox.Show(My.Resources.Messages.FieldRequired, Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
                Exit Sub
            End If
            If txtToFolder.Text = "" Then
                txtToFolder.Focus()
                MessageBox.Show(My.Resources.Messages.FieldRequired, Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
                Exit Sub
            End If
            If IO.Directory.Exists(txtFromFolder.Text) = False Then
                txtFromFolder.Focus()
                MessageBox.Show(My.Resources.Messages.DirNoExists.Replace("{0}", txtFromFolder.Text), Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
                Exit Sub
            End If
            If IO.Directory.Exists(txtToFolder.Text) = False Then
                txtToFolder.Focus()
                MessageBox.Show(My.Resources.Messages.DirNoExists.Replace("{0}", txtToFolder.Text), Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
                Exit Sub
            End If

            'controls if source format is specified 
            If cboFromFormat.Text = "" Then
                cboFromFormat.Focus()
                MessageBox.Show(My.Resources.Messages.FieldRequired, Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
                Exit Sub
            End If
            'controls if destionation format is specified 
            If cboToFormat.Text = "" Then
                cboToFormat.Focus()
                MessageBox.Show(My.Resources.Messages.FieldRequired, Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
                Exit Sub
            End If
            'controls if source and destination format are different
            If cboFromFormat.Text = cboToFormat.Text Then
                cboToFormat.Focus()
                MessageBox.Show(My.Resources.Messages.SpecifyDifferentFormats, Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
                Exit Sub
            End If

            'asks permission to overwrite existing file
            Dim rVal As DialogResult = MessageBox.Show(My.Resources.Messages.FileReplaced, Me.Text, MessageBoxButtons.YesNo, MessageBoxIcon.Question)
            If rVal <> Windows.Forms.DialogResult.Yes Then Exit Sub

            Me.Cursor = Cursors.WaitCursor

            'window settings
            mStatus = StatusType.Active
            cmdCancel.Visible = True

            ' Disables every input and the Close button, so that Cancel is the only user action
            ' that can reach the running loop.
            SetControls(False)

            'sets info text box
            txtInfo.Text = ""
            lblMap.Text = ""
            lblNumMaps.Text = ""
            lblMap.Visible = True
            lblNumMaps.Visible = True
            proMap.Visible = True

            'sets list of extensions to be imported
            Dim extImp As New ArrayList
            ' extImp is compared against lowercased file extensions, so every entry here must be
            ' lowercase with a leading dot; GDAL extensions get the dot added. "<All>" unites
            ' every built-in extension, the world-file extensions and every GDAL extension.
            Select Case cboFromFormat.Text
                Case "<All>"
                    'maps
                    extImp.AddRange(New String() {cExtOkm, cExtEcw, cExtTif, cExtTiff, cExtKmz, cExtJnx, cExtOziMap, _
                                                  cExtCompeGps, cExtCompeGpsTwoNav, cExtGpsTrackMaker, cExtRmap, cExtMBTiles, _
                                                  cExtXml, cExtGpsTuner})
                    'worldfiles
                    extImp.AddRange(Cartography.FunctionsMap.GetAllWorldFileExtensions)
                    'gdal
                    For i = 0 To gGdalLoads.gdalLoadCollection.Count - 1
                        extImp.Add("." & gGdalLoads.gdalLoadCollection(i).fileExtension)
                    Next
                Case "OkMap"
                    extImp.AddRange(New String() {cExtOkm})
                Case "ECW"
                    extImp.AddRange(New String() {cExtEcw})
                Case "GeoTiff"
                    extImp.AddRange(New String() {cExtTif, cExtTiff})
                Case "World file"
                    extImp.AddRange(Cartography.FunctionsMap.GetAllWorldFileExtensions)
                Case "Google Earth"
                    extImp.AddRange(New String() {cExtKmz})
                Case "JNX BirdsEye"
                    extImp.AddRange(New String() {cExtJnx})
                Case "OziExplorer"
                    extImp.AddRange(New String() {cExtOziMap})
                Case "CompeGPS"
                    extImp.AddRange(New String() {cExtCompeGps})
                Case "CompeGPS TwoNav"
                    extImp.AddRange(New String() {cExtCompeGpsTwoNav})
                Case "GPS TrackMaker"
                    extImp.AddRange(New String() {cExtGpsTrackMaker})
                Case "RMap"
                    extImp.AddRange(New String() {cExtRmap})
                Case "MBTiles"
                    extImp.AddRange(New String() {cExtMBTiles})
                Case "OruxMaps"
                    extImp.AddRange(New String() {cExtXml})
                Case "GPSTuner"
                    extImp.AddRange(New String() {cExtGpsTuner})
                ' An unknown name matches no GDAL entry and leaves extImp empty, so no file is
                ' counted or converted.
                Case Else
                    For i = 0 To gGdalLoads.gdalLoadCollection.Count - 1
                        If cboFromFormat.Text = gGdalLoads.gdalLoadCollection(i).fileFormat Then
                            extImp.Add("." & gGdalLoads.gdalLoadCollection(i).fileExtension)
                        End If
                    Next
            End Select

            'sets the current extension to save the worldfile
            Dim extExp As String = ""
            Select Case cboToFormat.Text
                Case "OkMap"
                    extExp = cExtOkm
                Case "GeoTiff"
                    extExp = cExtTif
                Case "World file"
                    extExp = ""
                Case "Garmin custom maps", "Google Earth KMZ", "Google Earth KMZ 2.2"
                    extExp = cExtKmz
                Case "JNX BirdsEye 3", "JNX BirdsEye 4"
                    extExp = cExtJnx
                Case "OziExplorer"
                    extExp = cExtOziMap
                Case "CompeGPS"
                    extExp = cExtCompeGps
                Case "CompeGPS TwoNav"
                    extExp = cExtCompeGpsTwoNav
                Case "GPS TrackMaker"
                    extExp = cExtGpsTrackMaker
                Case "GPSTuner"
                    extExp = cExtGpsTuner
                ' If several GDAL save entries share a format name, the last one's extension wins.
                Case Else
                    For i = 0 To gGdalSaves.gdalSaveCollection.Count - 1
                        If cboToFormat.Text = gGdalSaves.gdalSaveCollection(i).fileFormat Then
                            extExp = "." & gGdalSaves.gdalSaveCollection(i).fileExtension
                        End If
                    Next
            End Select

            Dim dirs As New IO.DirectoryInfo(txtFromFolder.Text)
            Dim searchOpt As IO.SearchOption = IO.SearchOption.TopDirectoryOnly
            If chkIncludeSubFolders.Checked Then
                searchOpt = IO.SearchOption.AllDirectories
            End If
            ' Subfolders are searched only when the checkbox is ticked. Output always goes flat
            ' into the target folder, so two maps with the same image file name in different
            ' subfolders produce the same output path.
            Dim fil() As IO.FileInfo = dirs.GetFiles(txtFilter.Text, searchOpt)

            ' A first pass counts the matching files so that the progress bar's maximum is known
            ' before any conversion. For example, 10 files of which 4 match give a maximum of 4
            ' and labels "1/4" to "4/4".
            Dim counter As Integer = 0
            For i = 0 To fil.Length - 1
                If extImp.Contains(fil(i).Extension.ToLower) Then
                    counter = counter + 1
                End If
            Next

            proMap.Minimum = 0
            proMap.Maximum = counter
            proMap.Value = 0
            proMap.Step = 1

            Dim counter2 As Integer = 0
            For i = 0 To fil.Length - 1
                ' DoEvents lets the Cancel click and the label updates be processed. The abort
                ' check follows it, so cancelling takes effect between files, including files that
                ' do not match.
                Application.DoEvents()
                If mStatus = StatusType.Aborted Then
                    ' Exit Sub still runs the outer Finally block, which restores the controls,
                    ' writes the totals and shows the abort message.
                    Exit Sub
                End If
                If extImp.Contains(fil(i).Extension.ToLower) Then
                    Dim fileName As String = fil(i).FullName
                    lblMap.Text = fileName
                    counter2 = counter2 + 1
                    lblNumMaps.Text = counter2.ToString & "/" & counter.ToString

                    'reads the map
                    Dim stcMapImg As MapAndImage = Nothing
                    Dim objMap As XsdMap.map = Nothing
                    Try
                        ' The loader is chosen by extension rather than by the selected format, so
                        ' under "<All>" each file goes to its own loader. Extensions not listed
                        ' fall through to the GDAL loader.
                        Select Case fil(i).Extension.ToLower()
                            Case cExtOkm
                                stcMapImg = LoadMapFromOkMap(fileName, FunctionsMapLoad.BatchModeType.Batch)
                            Case cExtEcw
                                stcMapImg = LoadMapFromEcw(fileName)
                            Case cExtTif, cExtTiff
                                stcMapImg = LoadMapFromGeoTiff(fileName)
                            Case cExtOziMap
                                stcMapImg = LoadMapFromOzi(fileName)
                            Case cExtCompeGps
                                stcMapImg = LoadMapFromCompeGps(fileName)
                            Case cExtCompeGpsTwoNav
                                stcMapImg = LoadMapTiledFromCompeGPSTwoNav(fileName, True)
                            Case cExtGpsTrackMaker
                                stcMapImg = LoadMapFromTrackMaker(fileName, True)
                            Case cExtGpsTuner
                                stcMapImg = LoadMapFromGpsTuner(fileName)
                            Case cExtKml, cExtKmz
                                stcMapImg = LoadMapTiledFromKmlKmz(fileName, True)
                            Case cExtJnx
                                stcMapImg = LoadMapTiledFromJnx(fileName, True)
                            Case cExtRmap, cExtMBTiles
                                stcMapImg = LoadMapTiledFromRMapMBTiles(fileName, True)
                            Case cExtXml
                                stcMapImg = LoadMapTiledFromOruxMap(fileName, True)
                            Case Else
                                'reads map via GDAL
                                stcMapImg = LoadMapViaGdal(fileName, True, "")
                        End Select
                        ' For a world-file extension, the world-file loader's result replaces
                        ' whatever the Select above produced.
                        If Cartography.FunctionsMap.GetAllWorldFileExtensions.Contains(fil(i).Extension.ToLower) Then
                            stcMapImg = LoadMapFromWorldFile(fileName)
                        End If
                    Catch ex As Exception
                        ' A load failure is logged with the file name and the exception text,
                        ' counted as not converted, and skipped via jumpNext so that the progress
                        ' bar still advances.
                        txtInfo.Text &= My.Resources.Messages.Reading & " " & fileName & " " & ex.Message & vbCrLf
                        txtInfo.Refresh()
                        mapNotImport += 1
                        GoTo jumpNext
                    Finally
                        objMap = stcMapImg.lMap
                    End Try

                    ' A load that returns no map counts as not converted without any log line.
                    If IsNothing(objMap) Then
                        mapNotImport += 1
                        GoTo jumpNext
                    End If

                    'reads imagesize (if ecw then read from the file to speed up the loading of the image) 
                    Dim imageFile As New IO.FileInfo(DirSlash(fil(i).DirectoryName) & objMap.filename)
                    Try
                        If imageFile.Extension.ToLower = cExtEcw Then
                            picImage.LoadImage(imageFile.FullName)
                        Else
                            picImage.LoadImage(stcMapImg.lMapImage)
                        End If
                    Catch ex As Exception
                        txtInfo.Text &= My.Resources.Messages.ReadingImage & " " & fileName & " " & ex.Message & vbCrLf
                        txtInfo.Refresh()
                        mapNotImport += 1
                        GoTo jumpNext
                    End Try

                    'sets the current extension to save the worldfile 
                    If cboToFormat.Text = "World file" Then
                        ' The world-file extension depends on the image type, so it is worked out
                        ' again for every map.
                        extExp = Cartography.FunctionsMap.GetWorldFileFromImgExtension(imageFile.Extension)
                    End If

                    'gets map filename
                    Dim fileNameExp As String = DirSlash(txtToFolder.Text) & FileNoExt(objMap.filename) & extExp

                    'saves the map
                    Dim save As Boolean = False
                    ' picImage is shared by all files. It is cleared after every save attempt, on
                    ' both the success and the exception paths, so the next map starts with an
                    ' empty image.
                    Try
                        Select Case cboToFormat.Text
                            Case "OkMap"
                                save = SaveMapToOkMap(objMap, picImage, fileNameExp)
                            Case "GeoTiff"
                                save = SaveMapToGeoTiff(objMap, picImage, fileNameExp)
                            Case "World file"
                                ' The world-file, OziExplorer, CompeGPS and GPSTuner savers also
                                ' receive the source file name as well as the output name.
                                save = SaveMapToWorldFile(objMap, picImage, fileName, fileNameExp, True)
                            Case "Garmin custom maps"
                                save = SaveMapTiledToKmzKml(objMap, picImage, fileNameExp, "Garmin", gPreferences.tiling.tilResizeFilter, gPreferences.tiling.tilImageFormat, gPreferences.tiling.tilJpegQuality, False, gPreferences.tiling.tilTransparency, gPreferences.tiling.tilDrawOrder, False)
                            Case "Google Earth KMZ"
                                save = SaveMapTiledToKmzKml(objMap, picImage, fileNameExp, "KMZ", gPreferences.tiling.tilResizeFilter, gPreferences.tiling.tilImageFormat, gPreferences.tiling.tilJpegQuality, False, gPreferences.tiling.tilTransparency, gPreferences.tiling.tilDrawOrder, False)
                            Case "Google Earth KMZ 2.2"
                                save = SaveMapTiledToKmzKml(objMap, picImage, fileNameExp, "KMZ", gPreferences.tiling.tilResizeFilter, gPreferences.tiling.tilImageFormat, gPreferences.tiling.tilJpegQuality, True, gPreferences.tiling.tilTransparency, gPreferences.tiling.tilDrawOrder, False)
                            Case "JNX BirdsEye 3"
                                save = SaveMapTiledToJnx(objMap, picImage, fileNameExp, 3, gPreferences.tiling.tilResizeFilter, gPreferences.tiling.tilJpegQuality, 0, gPreferences.tiling.tilScaleJnx, gPreferences.tiling.tilDrawOrder)
                            Case "JNX BirdsEye 4"
                                save = SaveMapTiledToJnx(objMap, picImage, fileNameExp, 4, gPreferences.tiling.tilResizeFilter, gPreferences.tiling.tilJpegQuality, 0, gPreferences.tiling.tilScaleJnx, gPreferences.tiling.tilDrawOrder)
                            Case "OziExplorer"
                                save = SaveMapToOzi(objMap, picImage, fileName, fileNameExp)
                            Case "CompeGPS"
                                save = SaveMapToCompeGps(objMap, picImage, fileName, fileNameExp)
                            Case "CompeGPS TwoNav"
                                save = SaveMapTiledToCompeGPSTwoNav(objMap, picImage, fileNameExp, gPreferences.tiling.tilResizeFilter)
                            Case "GPS TrackMaker"
                                save = SaveMapToTrackMaker(objMap, picImage, fileNameExp)
                            Case "OruxMaps"
                                save = SaveMapTiledToOruxMaps(objMap, picImage, txtToFolder.Text, FileNoExt(objMap.filename), gPreferences.tiling.tilResizeFilter, gPreferences.tiling.tilImageFormat, gPreferences.tiling.tilJpegQuality)
                            Case "TomTom"
                                save = SaveMapTiledToTomTom(objMap, picImage, txtToFolder.Text, FileNoExt(objMap.filename), gPreferences.tiling.tilResizeFilter, gPreferences.tiling.tilImageFormat, gPreferences.tiling.tilJpegQuality, 0, 30, Nothing)
                            Case "GPSTuner"
                                save = SaveMapToGpsTuner(objMap, picImage, fileName, fileNameExp)
                            Case Else
                                ' The GDAL saver receives the collection index found for the
                                ' format name plus one.
                                Dim index As Integer = GetGdalSavesIndexByFormat(gGdalSaves, cboToFormat.Text)
                                save = SaveMapViaGdal(objMap, picImage, fileNameExp, index + 1, True)
                        End Select
                    Catch ex As Exception
                        picImage.ClearImage()
                        txtInfo.Text &= My.Resources.Messages.Writing & " " & fileName & " " & ex.Message & vbCrLf
                        txtInfo.Refresh()
                        mapNotImport += 1
                        GoTo jumpNext
                    End Try
                    picImage.ClearImage()

                    ' A saver that returns False counts as not converted but writes nothing to the
                    ' log; only exceptions are logged.
                    If save = False Then
                        mapNotImport += 1
                    Else
                        mapImport += 1
                    End If

' Every matching file, whether it was converted, failed or skipped, passes through here, so the
' bar reaches counter2.
jumpNext:
                    proMap.Value = counter2
                End If

            Next i


        Catch ex As Exception
            FatalError(New WinForm.ErrorMessage(ex))
            End
        Finally
            ' Runs on every exit, including validation exits and aborts. It hides the progress
            ' controls, re-enables the inputs and appends the two totals to the log.
            cmdCancel.Visible = False
            lblMap.Visible = False
            lblNumMaps.Visible = False
            proMap.Visible = False
            SetControls(True)
            Me.Cursor = Cursors.Default
            txtInfo.Text &= vbCrLf
            txtInfo.Text &= My.Resources.Messages.MapsConverted.Replace("{0}", mapImport.ToString) & vbCrLf
            txtInfo.Text &= My.Resources.Messages.MapsNotConverted.Replace("{0}", mapNotImport.ToString) & vbCrLf
            txtInfo.Text &= vbCrLf
            txtInfo.Refresh()
            ' Active here means the loop finished normally. A validation exit leaves mStatus
            ' Inactive, so no message box appears in that case.
            If mStatus = StatusType.Aborted Then
                MessageBox.Show(My.Resources.Messages.OperationAborted, Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Information)
            ElseIf mStatus = StatusType.Active Then
                MessageBox.Show(My.Resources.Messages.OperationOk, Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Information)
            End If
            ' Resetting to Inactive lets the window close again and lets the next run start
            ' cleanly.
            mStatus = StatusType.Inactive
        End Try
    End Sub


    ''' <summary>
    ''' Toggles every input plus Convert, Copy and Close. cmdCancel is not included, because Convert
    ''' shows and hides it separately.
    ''' </summary>
    Private Sub SetControls(ByVal enable As Boolean)
        Try

            txtFromFolder.Enabled = enable
            cmdFromFolder.Enabled = enable
            chkIncludeSubFolders.Enabled = enable
            txtToFolder.Enabled = enable
            cmdToFolder.Enabled = enable
            txtFilter.Enabled = enable
            cboFromFormat.Enabled = enable
            cboToFormat.Enabled = enable
            cmdConvert.Enabled = enable
            cmdCopyToClipboard.Enabled = enable
            cmdClose.Enabled = enable

        Catch ex As Exception
            FatalError(New WinForm.ErrorMessage(ex))
            End
        End Try
    End Sub


    ''' <summary>
    ''' Checks whether the two keys match
    ''' </summary>
    Friend Function IsKeyMatching(ByVal key As String, ByVal expected As String) As Boolean
        ' Returns False when either string is Nothing or when the lengths differ. Otherwise every
        ' character position is compared.
        Dim result As Boolean
        If key Is Nothing OrElse expected Is Nothing Then
            result = False
        ElseIf key.Length <> expected.Length Then
            result = False
        Else
            Dim match As Boolean = True
            ' Both sides are XORed with the same mask at each step, so each test holds exactly
            ' when the two characters are equal.
            Dim mask As Integer = 7
            For n As Integer = 0 To key.Length - 1
                ' AndAlso stops evaluating the comparison after the first mismatch, but the loop
                ' still visits every position, so the loop count depends only on the length.
                match = match AndAlso (AscW(key(n)) Xor mask) = (AscW(expected(n)) Xor mask)
                ' The mask sequence starts 7, 21, 64, 194, 73: each value is the previous one
                ' times 3 plus the index, taken mod 256.
                mask = (mask * 3 + n) Mod 256
            Next
            result = match
        End If
        Return result
    End Function


End Class
