' Exports the current map as tiles in the output format picked in cboTilOutput, started by the
' cmdTilSave button. The click handler first runs a chain of checks: the CheckSignedFile result,
' whether any tile is selected, and the tile size, image format, map rotation and resize scale
' each format accepts. Any check can stop the export, and some only ask the user to confirm. It
' then asks for a target folder and directory name (OruxMaps, TomTom) or a target file (all other
' formats), and passes the form's tiling settings to the matching FunctionsMapSave method.
' FunctionsMapSave.ProgressChanged is subscribed only for the length of that call, and the tiling
' controls are disabled while it runs.
Imports System.ComponentModel
Imports System.Device.Location
Imports System.IO
Imports System.Windows.Forms.VisualStyles.VisualStyleElement
Imports System.Xml
Imports System.Xml.Serialization


Imports astronomy
Imports Cartography
Imports Cartography.Properties
Imports OkMap.Tiling
Imports WeifenLuo.WinFormsUI.Docking
Imports WinForm
Imports Functions = Cartography.Functions

Partial Public Class frmMap
    Inherits DockContent

    ''' <summary>
    ''' Order matters: cheap checks and user prompts all run before any dialog or file work, so
    ''' every early Exit Sub leaves nothing written. Each path that shows a message first resets the
    ''' cursor, and the outer Finally resets it again on every exit, including each Exit Sub.
    ''' </summary>
    Private Sub cmdTilSave_Click(sender As Object, e As EventArgs) Handles cmdTilSave.Click
        Try
            ' The export goes on only when CheckSignedFile returns True for gAssembly and the path
            ' from LicFilePath; otherwise an error is shown and nothing else runs.
            Dim xionLic As Boolean = CheckSignedFile(gAssembly, LicFilePath())
            If xionLic = False Then
                Me.Cursor = Cursors.Default
                ShowMsgError(My.Resources.Messages.S1f2t4m7op, Me.Text)
                Exit Sub
            End If

            'How many tile franes are selected?
            Dim cTilesSelected As Integer = 0
            ' Counts the True entries in mTilesSelected. The same list is later passed to most
            ' save methods, so the count here decides only whether there is anything to export.
            For n As Integer = 0 To mTilesSelected.Count - 1
                If mTilesSelected.Item(n) = True Then
                    cTilesSelected += 1
                End If
            Next n
            ' With no selected tile there is nothing to write, so the handler stops with an
            ' information message rather than an error.
            If cTilesSelected = 0 Then
                Me.Cursor = Cursors.Default
                System.Windows.Forms.MessageBox.Show(My.Resources.Messages.NoSelectedTiles, Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Information)
                Exit Sub
            End If

            'Some GPS cannot display large images, or cannot display multiple images
            '(now 12/2014: Garmin with screen displays less than 350 pixesl per line, display no more than 4 images)
            If cboTilOutput.Text = "Garmin custom maps" AndAlso (CLng(txtTilWidth.Text) * CLng(txtTilHeight.Text) > 1024 ^ 2 Or cTilesSelected > cStepMapMove Or
                cboTilImageFormat.Text <> cJpg) Then

                ' The condition joins its three tests with the non-short-circuit Or, so all are
                ' always evaluated. The size test uses CLng because width times height can pass
                ' the Integer range; 1024 ^ 2 is the Double 1048576. For example, 1024 x 1024
                ' gives exactly 1048576 and passes, while 1025 x 1024 gives 1049600 and triggers
                ' the prompt. Another format than cJpg, or more selected tiles than cStepMapMove,
                ' also triggers it. No is the default button, so pressing Enter cancels.
                Me.Cursor = Cursors.Default
                If System.Windows.Forms.MessageBox.Show(My.Resources.Messages.SuppHandheldGps, Me.Text, MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = Windows.Forms.DialogResult.No Then
                    Exit Sub
                End If
            End If


            'Check rotation
            If cboTilOutput.Text = "JNX BirdsEye 3" Or cboTilOutput.Text = "JNX BirdsEye 4" Then
                ' GetMapRotation signals failure by returning Double.MinValue, which is checked
                ' before the value is used as an angle in radians.
                Dim mapRotation As Double = Cartography.FunctionsMap.GetMapRotation(mMap, mMapDatum)
                If mapRotation = Double.MinValue Then
                    Me.Cursor = Cursors.Default
                    System.Windows.Forms.MessageBox.Show(My.Resources.Messages.ErrCoordinate, Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
                    Exit Sub
                End If
                ' The limit is in degrees after RadToDeg, and the sign is ignored. For example,
                ' 0.001 rad is about 0.0573 degrees and prompts; 0.0005 rad is about 0.0286
                ' degrees and goes on silently.
                If Math.Abs(Functions.RadToDeg(mapRotation)) >= 0.05 Then
                    Me.Cursor = Cursors.Default
                    ' The "{0}" in the message text is replaced with the rotation in degrees. Any
                    ' answer other than Yes ends the export.
                    If System.Windows.Forms.MessageBox.Show(My.Resources.Messages.MapNotNorthOriented.Replace("{0}", Functions.RadToDeg(mapRotation).ToString), Me.Text, MessageBoxButtons.YesNo, MessageBoxIcon.Information) <> Windows.Forms.DialogResult.Yes Then

                        Exit Sub
                    End If
                End If
            End If


            'Output check compliance with GPS/GpsMapViewer
            If cboTilOutput.Text = "CompeGPS TwoNav" Then
                ' Only square tiles of 128, 256 or 512 pixels pass silently. For example, 256 x
                ' 128 or 300 x 300 prompts. The non-short-circuit And means all six CInt calls
                ' run. A non-numeric box throws InvalidCastException, which the outer Catch shows
                ' as a message.
                If Not ((CInt(txtTilWidth.Text) = 128 And CInt(txtTilHeight.Text) = 128) Or _
                            (CInt(txtTilWidth.Text) = 256 And CInt(txtTilHeight.Text) = 256) Or _
                            (CInt(txtTilWidth.Text) = 512 And CInt(txtTilHeight.Text) = 512)) Then
                    Me.Cursor = Cursors.Default
                    If System.Windows.Forms.MessageBox.Show(My.Resources.Messages.SuppCompeGpsTwoNavTiles, Me.Text, MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = Windows.Forms.DialogResult.No Then
                        Exit Sub
                    End If
                End If

                ' Unlike the size prompt, a format other than cPng cannot be overridden; the
                ' export stops with an error.
                If cboTilImageFormat.Text <> cPng Then
                    Me.Cursor = Cursors.Default
                    System.Windows.Forms.MessageBox.Show(My.Resources.Messages.SuppCompeGpsTwoNavImages, Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
                    Exit Sub
                End If
            End If

            'Output check compliance with GPS/GpsMapViewer
            If cboTilOutput.Text = "OruxMaps" Then
                ' Same square 128/256/512 rule as CompeGPS TwoNav, with its own message and a No
                ' default.
                If Not ((CInt(txtTilWidth.Text) = 128 And CInt(txtTilHeight.Text) = 128) Or _
                            (CInt(txtTilWidth.Text) = 256 And CInt(txtTilHeight.Text) = 256) Or _
                            (CInt(txtTilWidth.Text) = 512 And CInt(txtTilHeight.Text) = 512)) Then
                    Me.Cursor = Cursors.Default
                    If System.Windows.Forms.MessageBox.Show(My.Resources.Messages.SuppOruxMapTiles, Me.Text, MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = Windows.Forms.DialogResult.No Then
                        Exit Sub
                    End If
                End If

                ' OruxMaps accepts cJpg or cPng only; any other format stops the export with no
                ' prompt.
                If cboTilImageFormat.Text <> cJpg And cboTilImageFormat.Text <> cPng Then
                    Me.Cursor = Cursors.Default
                    System.Windows.Forms.MessageBox.Show(My.Resources.Messages.SuppOruxMapImages, Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
                    Exit Sub
                End If
            End If

            'Output check compliance with GPS/GpsMapViewer
            If cboTilOutput.Text = "TomTom" Then
                ' Either side above 2040 pixels prompts. For example, 2048 x 256 prompts, while
                ' 2040 x 2040 does not.
                If CInt(txtTilWidth.Text) > 2040 Or CInt(txtTilHeight.Text) > 2040 Then
                    Me.Cursor = Cursors.Default
                    If System.Windows.Forms.MessageBox.Show(My.Resources.Messages.SuppTomTomTiles, Me.Text, MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = Windows.Forms.DialogResult.No Then
                        Exit Sub
                    End If
                End If

                ' TomTom accepts cJpg, cBmp or cGif; cPng and any other value stop the export.
                If cboTilImageFormat.Text <> cJpg And cboTilImageFormat.Text <> cBmp And cboTilImageFormat.Text <> cGif Then
                    Me.Cursor = Cursors.Default
                    System.Windows.Forms.MessageBox.Show(My.Resources.Messages.SuppTomTomImages, Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
                    Exit Sub
                End If
            End If

            'Bicubic interpolation is a very slow task, so we require consfirmation when large resize ... resize < 75%
            If trkTilImgScale.Value < 75 Then
                ' The scale slider value is a percentage, so a value of 74 or below asks for
                ' confirmation, with No as the default. 75 and above go on without a prompt.
                Me.Cursor = Cursors.Default
                If System.Windows.Forms.MessageBox.Show(My.Resources.Messages.ResizeTooLow, Me.Text, MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = Windows.Forms.DialogResult.No Then

                    Exit Sub
                End If
            End If

            'Variables for saving
            Dim outputDatumZone As String = ""

            'Choose save file
            If (cboTilOutput.Text = "OruxMaps" OrElse cboTilOutput.Text = "TomTom") Then
                ' OruxMaps and TomTom write into a directory, so they get a folder browser and a
                ' directory name instead of a file name. This branch leaves gInitDirMap unchanged.
                FolderBrowserDialog1.Description = My.Resources.Messages.SaveMap
                FolderBrowserDialog1.SelectedPath = gInitDirMap
                FolderBrowserDialog1.ShowNewFolderButton = True

                If FolderBrowserDialog1.ShowDialog <> Windows.Forms.DialogResult.OK Then

                    Exit Sub
                End If

                'Directory name
                Dim defaultDirName As String = FileNoExt(FileName(mFileNameMap)).Replace(" ", "")
                ' outputDatumZone holds the directory name typed here; it is passed to the
                ' OruxMaps and TomTom save methods. InputBox returns "" on Cancel as well as on an
                ' empty entry, and both end the export.
                outputDatumZone = InputBox(My.Resources.Messages.MapName, Me.Text, defaultDirName)
                If outputDatumZone = "" Then
                    Exit Sub
                End If

                ' An existing directory of that name under the chosen folder is not refused; the
                ' user may go on, with No as the default.
                If Directory.Exists(DirSlash(FolderBrowserDialog1.SelectedPath) & outputDatumZone) Then
                    Me.Cursor = Cursors.Default
                    If System.Windows.Forms.MessageBox.Show(My.Resources.Messages.DirExists, Me.Text, MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = Windows.Forms.DialogResult.No Then

                        Exit Sub
                    End If
                End If


            Else
                ' All other formats write a single file chosen here. The Select Case sets the
                ' filter and default extension per format. DefaultExt drops the first character of
                ' the extension constant, since the filter pattern is built as "*" followed by the
                ' constant.
                SaveFileDialog1.Title = My.Resources.Messages.SaveMap
                SaveFileDialog1.FileName = FileNoExt(New FileInfo(mFileNameMap).Name)
                SaveFileDialog1.InitialDirectory = gInitDirMap
                Select Case cboTilOutput.Text
                    Case "Garmin custom maps"
                        SaveFileDialog1.Filter = "Garmin custom maps (*" & cExtKmz & ")|*" & cExtKmz
                        SaveFileDialog1.DefaultExt = cExtKmz.Substring(1)
                    Case "Google Earth KMZ"
                        SaveFileDialog1.Filter = "Google Earth KMZ (*" & cExtKmz & ")|*" & cExtKmz
                        SaveFileDialog1.DefaultExt = cExtKmz.Substring(1)
                    Case "Google Earth KMZ 2.2"
                        SaveFileDialog1.Filter = "Google Earth KMZ 2.2 (*" & cExtKmz & ")|*" & cExtKmz
                        SaveFileDialog1.DefaultExt = cExtKmz.Substring(1)
                    Case "Google Earth KML"
                        SaveFileDialog1.Filter = "Google Earth KML (*" & cExtKml & ")|*" & cExtKml
                        SaveFileDialog1.DefaultExt = cExtKml.Substring(1)
                    Case "Google Earth KML 2.2"
                        SaveFileDialog1.Filter = "Google Earth KML 2.2 (*" & cExtKml & ")|*" & cExtKml
                        SaveFileDialog1.DefaultExt = cExtKml.Substring(1)
                    Case "JNX BirdsEye 3"
                        SaveFileDialog1.Filter = "JNX BirdsEye 3 (*" & cExtJnx & ")|*" & cExtJnx
                        SaveFileDialog1.DefaultExt = cExtJnx.Substring(1)
                    Case "JNX BirdsEye 4"
                        SaveFileDialog1.Filter = "JNX BirdsEye 4 (*" & cExtJnx & ")|*" & cExtJnx
                        SaveFileDialog1.DefaultExt = cExtJnx.Substring(1)
                    Case "CompeGPS TwoNav"
                        SaveFileDialog1.Filter = "CompeGPS TwoNav (*" & cExtCompeGpsTwoNav & ")|*" & cExtCompeGpsTwoNav
                        SaveFileDialog1.DefaultExt = cExtCompeGpsTwoNav.Substring(1)
                    Case "OkMap"
                        SaveFileDialog1.Filter = "OkMap (*" & cExtOkm & ")|*" & cExtOkm
                        SaveFileDialog1.DefaultExt = cExtOkm.Substring(1)
                End Select
                ' The target need not exist, but its folder must. OverwritePrompt makes the dialog
                ' confirm replacing an existing file, and AddExtension appends DefaultExt when the
                ' user types a name without one.
                SaveFileDialog1.CheckFileExists = False
                SaveFileDialog1.CheckPathExists = True
                SaveFileDialog1.OverwritePrompt = True
                SaveFileDialog1.ValidateNames = True
                SaveFileDialog1.AddExtension = True

                ' The chosen folder becomes the start folder for the next save dialog, but only
                ' when the dialog is confirmed.
                If SaveFileDialog1.ShowDialog <> Windows.Forms.DialogResult.OK Then

                    Exit Sub
                Else
                    'Set next initial directory
                    gInitDirMap = New FileInfo(SaveFileDialog1.FileName).DirectoryName
                End If
            End If
            ' Repaints after the dialogs close and before the wait cursor, so the form is drawn
            ' before the long save blocks the UI thread.
            Me.Refresh()
            Me.Cursor = Cursors.WaitCursor
            Me.Refresh()

            ' This inner Try covers only the save. Its Catch reports any failure as a message, so
            ' errors here never reach the outer fatal handler.
            Try
                ' The tiling controls are disabled before the handler is attached, and both steps
                ' are undone in the Finally. Each click therefore adds one subscription and
                ' removes it again, whether the save succeeds, is stopped or fails.
                SetControlsMapTiling(False)
                AddHandler FunctionsMapSave.ProgressChanged, AddressOf FunctionsMapSave_ProgressChanged
                Select Case cboTilOutput.Text
                    Case "Garmin custom maps"
                        ' The Garmin and KMZ calls differ only by the format string. The tile
                        ' counts come from the labels lblTilesNumWidth and lblTilesNumHeight, and
                        ' the tile size comes from the text boxes.
                        FunctionsMapSave.SaveMapTiledToKmzKml(mMap, picImage, SaveFileDialog1.FileName, "Garmin", CInt(lblTilesNumWidth.Text), CInt(lblTilesNumHeight.Text), CInt(txtTilWidth.Text), CInt(txtTilHeight.Text), _
                                                             trkTilImgScale.Value, cboTilResizeFilter.Text, _
                                                             cboTilImageFormat.Text, CInt(numTilJpegQuality.Value), False, CInt(numTilTransparency.Value), CInt(numTilDrawOrder.Value), _
                                                             False, mTilesSelected)

                    Case "Google Earth KMZ"
                        FunctionsMapSave.SaveMapTiledToKmzKml(mMap, picImage, SaveFileDialog1.FileName, "KMZ", CInt(lblTilesNumWidth.Text), CInt(lblTilesNumHeight.Text), CInt(txtTilWidth.Text), CInt(txtTilHeight.Text), _
                                                             trkTilImgScale.Value, cboTilResizeFilter.Text, _
                                                             cboTilImageFormat.Text, CInt(numTilJpegQuality.Value), False, CInt(numTilTransparency.Value), CInt(numTilDrawOrder.Value), _
                                                             False, mTilesSelected)

                    Case "Google Earth KMZ 2.2"

                        ' The 2.2 variant differs from the plain KMZ call only by True in place of
                        ' False after the JPEG quality argument.
                        FunctionsMapSave.SaveMapTiledToKmzKml(mMap, picImage, SaveFileDialog1.FileName, "KMZ", CInt(lblTilesNumWidth.Text), CInt(lblTilesNumHeight.Text), CInt(txtTilWidth.Text), CInt(txtTilHeight.Text), _
                                                             trkTilImgScale.Value, cboTilResizeFilter.Text, _
                                                             cboTilImageFormat.Text, CInt(numTilJpegQuality.Value), True, CInt(numTilTransparency.Value), CInt(numTilDrawOrder.Value), _
                                                             False, mTilesSelected)

                    Case "Google Earth KML"
                        FunctionsMapSave.SaveMapTiledToKmzKml(mMap, picImage, SaveFileDialog1.FileName, "KML", CInt(lblTilesNumWidth.Text), CInt(lblTilesNumHeight.Text), CInt(txtTilWidth.Text), CInt(txtTilHeight.Text), _
                                                             trkTilImgScale.Value, cboTilResizeFilter.Text, _
                                                             cboTilImageFormat.Text, CInt(numTilJpegQuality.Value), False, CInt(numTilTransparency.Value), CInt(numTilDrawOrder.Value), _
                                                             False, mTilesSelected)
                    Case "Google Earth KML 2.2"
                        ' Same pairing for KML: "KML" as the format string, with True after the
                        ' JPEG quality for 2.2.
                        FunctionsMapSave.SaveMapTiledToKmzKml(mMap, picImage, SaveFileDialog1.FileName, "KML", CInt(lblTilesNumWidth.Text), CInt(lblTilesNumHeight.Text), CInt(txtTilWidth.Text), CInt(txtTilHeight.Text), _
                                                            trkTilImgScale.Value, cboTilResizeFilter.Text, _
                                                            cboTilImageFormat.Text, CInt(numTilJpegQuality.Value), True, CInt(numTilTransparency.Value), CInt(numTilDrawOrder.Value), _
                                                            False, mTilesSelected)

                    Case "JNX BirdsEye 3"
                        ' Both JNX entries call SaveMapTiledToJnx, with 3 or 4 as the numeric
                        ' argument after the file name. This call takes no image format argument,
                        ' only the JPEG quality, plus the values of numTilID, txtTilTitle and
                        ' cboTilScaleJnx.
                        FunctionsMapSave.SaveMapTiledToJnx(mMap, picImage, SaveFileDialog1.FileName, 3, CInt(lblTilesNumWidth.Text), CInt(lblTilesNumHeight.Text), CInt(txtTilWidth.Text), CInt(txtTilHeight.Text), _
                                                            trkTilImgScale.Value, cboTilResizeFilter.Text, _
                                                            CInt(numTilJpegQuality.Value), CInt(numTilID.Value), txtTilTitle.Text, cboTilScaleJnx.Text, CInt(numTilDrawOrder.Value), mTilesSelected)

                    Case "JNX BirdsEye 4"
                        FunctionsMapSave.SaveMapTiledToJnx(mMap, picImage, SaveFileDialog1.FileName, 4, CInt(lblTilesNumWidth.Text), CInt(lblTilesNumHeight.Text), CInt(txtTilWidth.Text), CInt(txtTilHeight.Text), _
                                                             trkTilImgScale.Value, cboTilResizeFilter.Text, _
                                                             CInt(numTilJpegQuality.Value), CInt(numTilID.Value), txtTilTitle.Text, cboTilScaleJnx.Text, CInt(numTilDrawOrder.Value), mTilesSelected)

                    Case "CompeGPS TwoNav"
                        ' This call receives neither the tile counts nor mTilesSelected, only the
                        ' tile size, the scale and the resize filter.
                        FunctionsMapSave.SaveMapTiledToCompeGPSTwoNav(mMap, picImage, SaveFileDialog1.FileName, CInt(txtTilWidth.Text), CInt(txtTilHeight.Text), _
                                                             trkTilImgScale.Value, cboTilResizeFilter.Text)


                    Case "OruxMaps"
                        ' Writes into the folder chosen in the browser plus the typed directory
                        ' name. Tile counts are passed, but mTilesSelected is not.
                        FunctionsMapSave.SaveMapTiledToOruxMaps(mMap, picImage, FolderBrowserDialog1.SelectedPath, outputDatumZone, _
                                                                CInt(lblTilesNumWidth.Text), CInt(lblTilesNumHeight.Text), CInt(txtTilWidth.Text), CInt(txtTilHeight.Text), _
                                                                trkTilImgScale.Value, cboTilResizeFilter.Text, _
                                                                cboTilImageFormat.Text, CInt(numTilJpegQuality.Value))

                    Case "TomTom"
                        ' Same folder and name as OruxMaps, plus the zoom range from numTilZoomMin
                        ' and numTilZoomMax, and the tile selection.
                        FunctionsMapSave.SaveMapTiledToTomTom(mMap, picImage, FolderBrowserDialog1.SelectedPath, outputDatumZone, _
                                                            CInt(lblTilesNumWidth.Text), CInt(lblTilesNumHeight.Text), CInt(txtTilWidth.Text), CInt(txtTilHeight.Text), _
                                                            trkTilImgScale.Value, cboTilResizeFilter.Text, _
                                                            cboTilImageFormat.Text, CInt(numTilJpegQuality.Value), CInt(numTilZoomMin.Value), CInt(numTilZoomMax.Value), mTilesSelected)

                    Case "OkMap"
                        FunctionsMapSave.SaveMapTiledToOkMap(mMap, picImage, SaveFileDialog1.FileName, _
                                                            CInt(lblTilesNumWidth.Text), CInt(lblTilesNumHeight.Text), CInt(txtTilWidth.Text), CInt(txtTilHeight.Text), _
                                                            trkTilImgScale.Value, cboTilResizeFilter.Text, _
                                                            cboTilImageFormat.Text, CInt(numTilJpegQuality.Value), mTilesSelected)
                End Select

                ' The progress window is closed on success here and on failure in the Catch, only
                ' when it exists and is still visible, so the result message is not left behind
                ' it.
                If Not IsNothing(frmShowProgressSave) Then
                    If frmShowProgressSave.Visible Then
                        frmShowProgressSave.Close()
                    End If
                End If

                ' FunctionsMapSave.mStop is read after the save returns, to tell a stopped run
                ' from a completed one. A stopped run skips the preference update.
                If FunctionsMapSave.mStop Then
                    Me.Cursor = Cursors.Default
                    System.Windows.Forms.MessageBox.Show(My.Resources.Messages.OperationAborted, Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Information)
                Else
                    Me.Cursor = Cursors.Default
                    System.Windows.Forms.MessageBox.Show(My.Resources.Messages.OperationOk, Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Information)

                    ' Only a completed export sets review.realUse and writes the preferences to
                    ' defs\Preferences.xml under the user's application data folder.
                    gPreferences.review.realUse = True
                    FunctionsXml.SavePreferences(gPreferences, My.Computer.FileSystem.SpecialDirectories.CurrentUserApplicationData & "\defs\Preferences.xml")
                End If

            Catch ex As Exception
                ' The exception message is shown and not thrown again, so the handler returns to
                ' the map window after the Finally runs.
                If Not IsNothing(frmShowProgressSave) Then
                    If frmShowProgressSave.Visible Then
                        frmShowProgressSave.Close()
                    End If
                End If

                Me.Cursor = Cursors.Default
                System.Windows.Forms.MessageBox.Show(ex.Message, Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
            Finally
                ' RemoveHandler and re-enabling the controls run on every path out of the save,
                ' including a caught exception.
                RemoveHandler FunctionsMapSave.ProgressChanged, AddressOf FunctionsMapSave_ProgressChanged
                SetControlsMapTiling(True)
            End Try

        Catch ex As Exception When TypeOf ex Is InvalidCastException OrElse TypeOf ex Is OverflowException
            ' Conversion errors from the tile size boxes during the checks are shown and the
            ' map window stays open.
            System.Windows.Forms.MessageBox.Show(ex.Message, Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)

        Catch ex As Exception
            ' Other errors raised outside the inner Try end the program after FatalError instead of
            ' returning to the map window.
            FatalError(New ErrorMessage(ex))
            End

        Finally
            ' Runs after every path, including each early Exit Sub, so the wait cursor set before
            ' the save never stays on the form.
            Me.Cursor = Cursors.Default
        End Try
    End Sub


End Class
