' Handles three jobs for the map window: converting the crop rectangle between on-screen and
' image-pixel coordinates, reacting to wheel, hover and thumbnail scrolling on picImage, and
' saving the loaded map. mnuSaveMap first checks the review gate, then picks a vector save when no
' image file is loaded and a raster save otherwise. The raster save builds a save-dialog filter
' with fixed formats followed by the available GDAL formats, and dispatches on the chosen filter
' index. While it runs, FunctionsMapSave progress events open and update a floating progress form,
' whose stop button sets FunctionsMapSave.mStop; that flag is checked once the save returns.
Imports System.Drawing.Drawing2D
Imports System.Threading
Imports System.Xml.Serialization
Imports System.Runtime.InteropServices
Imports Cartography
Imports Cartography.XsdMap
Imports Cartography.Calibration
Imports Cartography.FunctionsMapLoad
Imports Cartography.ShapeFile
Imports Cartography.Tracking
Imports WinForm
Imports WeifenLuo.WinFormsUI.Docking
Imports Cartography.FunctionsMap
Imports astronomy
Imports OzfDecodedImage

Partial Public Class frmMap
    Inherits DockContent

#Region " - Class-level declarations - "

#End Region

    ' determina area di crop in coordinate assolute (dipende dal fattore di zoom)
    ' --------------------------------------------------------------------------------
    Private Sub CalcCropAreaAbs()

        ' Converts the visible crop rectangle into image pixels by adding the scroll offset and
        ' dividing by the zoom. For example, relative X 100, scroll X 300 and zoom 2 give (100 +
        ' 300) / 2 = 200, and width 50 becomes 25; CInt rounds halves to even.
        Try
            mCropAreaAbs = New Rectangle(
                CInt((mCropAreaRel.X + picImage.ScrollPosition.X) / mZoomFact),
                CInt((mCropAreaRel.Y + picImage.ScrollPosition.Y) / mZoomFact),
                CInt(mCropAreaRel.Width / mZoomFact),
                CInt(mCropAreaRel.Height / mZoomFact)
            )

            ' Clamps only the right and bottom edges to the map size, leaving X and Y as computed.
            ' For example, X 900 and width 200 on a map 1000 wide give width 1000 - 900 = 100.
            If mCropAreaAbs.X + mCropAreaAbs.Width > mMap.size.width Then
                mCropAreaAbs.Width = mMap.size.width - mCropAreaAbs.X
            End If
            If mCropAreaAbs.Y + mCropAreaAbs.Height > mMap.size.height Then
                mCropAreaAbs.Height = mMap.size.height - mCropAreaAbs.Y
            End If

        Catch ex As Exception
            ' Any exception here is passed to App.FatalError, and End then terminates the whole
            ' application; every handler in this class follows the same pattern.
            App.FatalError(New ErrorMessage(ex))
            End
        End Try

    End Sub

    ' determina area di crop in coordinate relative (dipende dal fattore di zoom)
    ' --------------------------------------------------------------------------------
    Private Sub CalcCropAreaRel()

        Try
            ' Inverse of CalcCropAreaAbs: multiply by the zoom, then subtract the scroll offset.
            ' For example, absolute X 200, zoom 2 and scroll X 300 give 200 * 2 - 300 = 100.
            ' Because of CInt rounding, a round trip through both routines can move the edges by a
            ' pixel.
            mCropAreaRel = New Rectangle(
                CInt(mCropAreaAbs.X * mZoomFact - picImage.ScrollPosition.X),
                CInt(mCropAreaAbs.Y * mZoomFact - picImage.ScrollPosition.Y),
                CInt(mCropAreaAbs.Width * mZoomFact),
                CInt(mCropAreaAbs.Height * mZoomFact)
            )
        Catch ex As Exception
            App.FatalError(New ErrorMessage(ex))
            End
        End Try

    End Sub

    Private Sub picImage_MouseWheel(ByVal sender As Object, ByVal e As MouseEventArgs) Handles picImage.MouseWheel

        Try

            ' With no map loaded, the wheel does nothing.
            If IsNothing(mMap) Then Exit Sub

            ' A positive delta zooms in; zero or a negative delta zooms out.
            If e.Delta > 0 Then
                mnuZoomInc()
            Else
                mnuZoomDec()
            End If

            ' The cursor has not moved but the zoom has, so the move handler is rerun with the
            ' same event arguments to refresh anything it derives from the cursor position.
            picImage_MouseMove(picImage, e)

        Catch ex As Exception
            App.FatalError(New ErrorMessage(ex))
            End
        End Try

    End Sub

    ' routine che sulla MouseHover mette il focus se la picImage non lo ha
    ' in precedenza la routine era attaccata all'evento mouse enter
    Private Sub picImage_MouseHover(sender As Object, e As EventArgs) Handles picImage.MouseHover

        ' Takes focus only outside the two calibration modes, and only when picImage does not
        ' already have it, so calibration controls keep their focus.
        Try
            ' il controllo parente deve per forza essere la form altrimenti la focuscolor non funziona nel resto della form
            If mVisualization <> eVisType.CalibrateMap And mVisualization <> eVisType.CalibrateNewMap AndAlso
                Not picImage.Focused Then picImage.Focus()

        Catch ex As Exception
            App.FatalError(New ErrorMessage(ex))
            End
        End Try

    End Sub

    ' allineamento immagine a miniatura
    ' ------------------------------------
    ' attenzione 
    '   questo evento è stato commentato, perchè può capitare che lo scorrimento della picimage
    '   avviene da codice e non dalla troll box o da tastiera
    '   (ad esempio me_MouseWheel, che richiede che venga letta la posizione precedente 
    '   all'evento prima che questa abbia cambiato il valore (routine ridondante)
    ' usare questo evento solo in riferimento alla troll box o allo scorrimento da tastiera
    Private Sub picImage_ThumbnailPositionChanged(sender As Object, e As EventArgs) Handles picImage.ThumbnailPositionChanged

        ' Redraws every layer (all seven flags True) each time the thumbnail position changes.
        Try

            ' se no lampeggia
            DrawLayers(picImage, True, True, True, True, True, True, True)

            ' non chiamo più il ridisegno con costante eDrawTileType.NoTile e usando i mOldxxxxx
            ' perchè non serve, visualizzando la picImage tutta intera, al primo accesso non c'è nessun vecchio valore da
            ' disegnare (la cartografia piccola non serve e non deve essere disegnata)

        Catch ex As Exception
            App.FatalError(New ErrorMessage(ex))
            End
        End Try

    End Sub

    ' salva file mappa per web
    ' ----------------------------------
    Friend Function mnuSaveMap() As Boolean

        ' Runs the review gate first; if test fails, the cursor is reset, a message is shown and
        ' False is returned without saving anything.
        Try

            ' testa azione per review
            If Not test(gReviewKey, GetReviewCode()) Then
                Me.Cursor = Cursors.Default
                ShowReviewMessage(My.Resources.Messages.S1f2t4m7op, Me.Text)
                Return False
            End If

            ' salva
            Dim ret As Boolean = False
            ' An empty image file name means there is no raster source, so only the vector save is
            ' offered; otherwise the raster save with all its export formats runs.
            If mFileNameImg = "" Then
                ret = SaveMapVectWeb()
            Else
                ret = SaveMapRaster()
            End If

            ' memorizza settaggio preferenza review
            If ret Then
                ' Only after a successful save is review.realUse set and the preferences rewritten
                ' to defs\Preferences.xml under the user's application-data folder.
                gPreferences.review.realUse = True
                SavePreferences(gPreferences, My.Computer.FileSystem.SpecialDirectories.CurrentUserApplicationData & "\defs\Preferences.xml")
            End If

            Return ret

        Catch ex As Exception
            App.FatalError(New ErrorMessage(ex))
            End

        End Try

    End Function

    Private Function SaveMapVectWeb() As Boolean

        Try

            ' setta corrente directory con directory dell'eseguibile
            Environment.CurrentDirectory = Application.StartupPath

            ' The dialog defaults to the current map's name without extension, starts in the
            ' last-used map directory and accepts only the OkMap extension.
            SaveFileDialog1.Title = My.Resources.Messages.SaveMap
            SaveFileDialog1.FileName = FileNoExt(FileName(mFileNameMap))
            SaveFileDialog1.InitialDirectory = gInitDirMap
            SaveFileDialog1.Filter = "OkMap (*" & cExtOkm & ")|*" & cExtOkm
            ' cExtOkm carries its leading dot, as the filter pattern and the comparisons with
            ' FileInfo.Extension show, so Substring(1) drops it for DefaultExt.
            SaveFileDialog1.DefaultExt = cExtOkm.Substring(1)
            SaveFileDialog1.CheckFileExists = False
            SaveFileDialog1.CheckPathExists = True
            SaveFileDialog1.OverwritePrompt = True
            SaveFileDialog1.ValidateNames = True
            SaveFileDialog1.AddExtension = True

            ' Cancelling returns False; the Finally block still runs and restores the menus and
            ' cursor. On OK, Refresh repaints the form after the dialog closes.
            If SaveFileDialog1.ShowDialog() <> Windows.Forms.DialogResult.OK Then
                Return False
            Else
                Refresh()
            End If

            ' memorizza directory dei file immagine
            Dim f As New System.IO.FileInfo(SaveFileDialog1.FileName)
            ' The chosen directory is remembered for the next dialog even if the save then fails.
            gInitDirMap = f.DirectoryName

            ' salva
            Dim ext As String = New System.IO.FileInfo(SaveFileDialog1.FileName).Extension.ToLower
            Try
                ' AddExtension does not stop the user typing another extension, so anything other
                ' than cExtOkm is refused with a message that puts the file name in place of {0}.
                Select Case ext
                    Case cExtOkm
                        If Not SaveMapToOkMap(mMap, picImage, SaveFileDialog1.FileName) Then Return False
                    Case Else
                        MessageBox.Show(My.Resources.Messages.NoSuppMapType.Replace("{0}", SaveFileDialog1.FileName), Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Information)
                        Return False
                End Select
            Catch ex As Exception
                ' Exceptions thrown by the saver are shown as an information message and give
                ' False, not a fatal error.
                MessageBox.Show(ex.Message, Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Information)
                Return False
            End Try

            ' The form adopts the saved file as its map file, updates caption and tooltip, and
            ' clears the modified flag.
            If f.Extension.ToLower = cExtOkm Then
                mFileNameMap = SaveFileDialog1.FileName
                Text = f.Name
                ToolTipText = SaveFileDialog1.FileName
                mFlModMap = False
            End If

            Return True

        Catch ex As Exception
            App.FatalError(New ErrorMessage(ex))
            End
            Return False

        Finally
            ' Runs on every exit, including cancel and the early returns: it re-enables the MDI
            ' menus, refreshes the file manager and restores the default cursor.
            frmMdi.SetMenuMdi(True)
            frmMdi.RefreshFileManager()
            Me.Cursor = Cursors.Default

        End Try

    End Function

    ' salva mappa raster da immagine / gdaldataset
    ' -----------------------------------------------
    Private Function SaveMapRaster() As Boolean

        Try

            ' setta corrente directory con directory dell'eseguibile
            Environment.CurrentDirectory = System.Windows.Forms.Application.StartupPath

            Dim fImg As New System.IO.FileInfo(mFileNameImg)
            ' The world-file extension is derived from the image extension and used both as label
            ' and pattern in the filter entry.
            Dim mFileNameWld As String = GetWorldFileFromImgExtension(fImg.Extension.ToLower)

            ' costruzione stringa con lista filtri salvataggio
            Dim saveFilter As String = "OkMap (*" & cExtOkm & ")|*" & cExtOkm &
                                       "|GeoTiff (*" & cExtTif & ", *" & cExtTiff & ")|*" & cExtTif & ";*" & cExtTiff &
                                       "|World file " & mFileNameWld & " (*" & mFileNameWld & ")|*" & mFileNameWld &
                                       "|Garmin custom maps (*" & cExtKmz & ")|*" & cExtKmz &
                                       "|Google Earth KMZ (*" & cExtKmz & ")|*" & cExtKmz &
                                       "|Google Earth KMZ 2.2 (*" & cExtKmz & ")|*" & cExtKmz &
                                       "|Google Earth KML (*" & cExtKml & ")|*" & cExtKml &
                                       "|Google Earth KML 2.2 (*" & cExtKml & ")|*" & cExtKml &
                                       "|JNX BirdsEye 3 (*" & cExtJnx & ")|*" & cExtJnx &
                                       "|JNX BirdsEye 4 (*" & cExtJnx & ")|*" & cExtJnx &
                                       "|OziExplorer (*" & cExtOziMap & ")|*" & cExtOziMap &
                                       "|CompeGPS (*" & cExtCompeGps & ")|*" & cExtCompeGps &
                                       "|CompeGPS TwoNav (*" & cExtCompeGpsTwoNav & ")|*" & cExtCompeGpsTwoNav &
                                       "|GPS TrackMaker (*" & cExtGpsTrackMaker & ")|*" & cExtGpsTrackMaker &
                                       "|OruxMaps (*" & cExtXml & ")|*" & cExtXml &
                                       "|TomTom (*" & cExtSat & ")|*" & cExtSat &
                                       "|GPSTuner (*" & cExtGpsTuner & ")|*" & cExtGpsTuner

            ' define filter index to manage statributions
            Dim filterIndex As Integer = saveFilter.Split("|"c).Length / 2

            ' aggiunge formati gdal disponibili
            For i As Integer = 0 To gGdalSaves.gdalSaveCollection.Count - 1
                ' Each GDAL format is appended after the 17 fixed entries as description plus
                ' pattern "*." & extension, the extension being stored without a dot. filterIndex
                ' counts those fixed entries: 34 pipe-separated parts / 2 = 17.
                saveFilter &= "|" & gGdalSaves.gdalSaveCollection(i).fileFormat & " (*." & gGdalSaves.gdalSaveCollection(i).fileExtension & ")" & "|*." & gGdalSaves.gdalSaveCollection(i).fileExtension
            Next

            SaveFileDialog1.Title = My.Resources.Messages.SaveMap
            SaveFileDialog1.FileName = FileNoExt(FileName(mFileNameMap))
            ' Unlike the vector save, the dialog starts in the source image's folder.
            SaveFileDialog1.InitialDirectory = fImg.DirectoryName
            SaveFileDialog1.Filter = saveFilter
            SaveFileDialog1.DefaultExt = cExtOkm.Substring(1)
            SaveFileDialog1.CheckFileExists = False
            SaveFileDialog1.CheckPathExists = True
            SaveFileDialog1.OverwritePrompt = True
            SaveFileDialog1.ValidateNames = True
            SaveFileDialog1.AddExtension = True

            If SaveFileDialog1.ShowDialog() <> DialogResult.OK Then
                Return False
            Else
                Refresh()
            End If

            ' memorizza directory del file immagine salvato
            Dim f As New System.IO.FileInfo(SaveFileDialog1.FileName)
            gInitDirMap = f.DirectoryName

            ' legge estensione file selezionato
            Dim ext As String = f.Extension.ToLower

            ' The MDI is disabled and the progress handler attached before dispatch; the Finally
            ' block undoes both on every path. Without RemoveHandler, each further save would add
            ' another subscription and run the handler once per subscription.
            Try

                ' disabilita MDI
                frmMdi.Enabled = False
                ' define event to monitor progress
                AddHandler FunctionsMapSave.ProgressChanged, AddressOf FunctionsMapSave_ProgressChanged

                ' attenzione, non modificare indici!
                Select Case SaveFileDialog1.FilterIndex
                    ' Dispatch is keyed on FilterIndex, not on the extension, because several
                    ' entries share one (three KMZ, two KML, two JNX). Reordering or inserting
                    ' entries in saveFilter would silently map choices to the wrong saver.
                    Case 1
                        If Not SaveMapToOkMap(mMap, picImage, SaveFileDialog1.FileName) Then
                            Return False
                        End If

                    Case 2
                        If Not SaveMapToGeoTiff(mMap, picImage, SaveFileDialog1.FileName) Then
                            Return False
                        End If

                    Case 3
                        If Not SaveMapToWorldFile(mMap, picImage, mFileNameMap, SaveFileDialog1.FileName, False) Then
                            Return False
                        End If

                    Case 4
                        ' Cases 4 to 8 share one tiled saver and differ only in the label string
                        ' and the eighth argument, which is True just for the 2.2 variants (cases
                        ' 6 and 8).
                        If Not SaveMapTiledToKmzKml(mMap, picImage, SaveFileDialog1.FileName, "Garmin", gPreferences.tiling.tilResizeFilter, gPreferences.tiling.tilImageFormat, gPreferences.tiling.tilJpegQuality, False, gPreferences.tiling.tilTransparency, gPreferences.tiling.tilDrawOrder, False) Then
                            Return False
                        End If

                    Case 5
                        If Not SaveMapTiledToKmzKml(mMap, picImage, SaveFileDialog1.FileName, "KMZ", gPreferences.tiling.tilResizeFilter, gPreferences.tiling.tilImageFormat, gPreferences.tiling.tilJpegQuality, False, gPreferences.tiling.tilTransparency, gPreferences.tiling.tilDrawOrder, False) Then
                            Return False
                        End If

                    Case 6
                        If Not SaveMapTiledToKmzKml(mMap, picImage, SaveFileDialog1.FileName, "KMZ", gPreferences.tiling.tilResizeFilter, gPreferences.tiling.tilImageFormat, gPreferences.tiling.tilJpegQuality, True, gPreferences.tiling.tilTransparency, gPreferences.tiling.tilDrawOrder, False) Then
                            Return False
                        End If

                    Case 7
                        If Not SaveMapTiledToKmzKml(mMap, picImage, SaveFileDialog1.FileName, "KML", gPreferences.tiling.tilResizeFilter, gPreferences.tiling.tilImageFormat, gPreferences.tiling.tilJpegQuality, False, gPreferences.tiling.tilTransparency, gPreferences.tiling.tilDrawOrder, False) Then
                            Return False
                        End If

                    Case 8
                        If Not SaveMapTiledToKmzKml(mMap, picImage, SaveFileDialog1.FileName, "KML", gPreferences.tiling.tilResizeFilter, gPreferences.tiling.tilImageFormat, gPreferences.tiling.tilJpegQuality, True, gPreferences.tiling.tilTransparency, gPreferences.tiling.tilDrawOrder, False) Then
                            Return False
                        End If

                    Case 9
                        ' Cases 9 and 10 differ only in the version number, 3 or 4, passed as the
                        ' fourth argument.
                        If Not SaveMapTiledToJnx(mMap, picImage, SaveFileDialog1.FileName, 3, gPreferences.tiling.tilResizeFilter, gPreferences.tiling.tilJpegQuality, 0, gPreferences.tiling.tilScaleJnx, gPreferences.tiling.tilDrawOrder) Then
                            Return False
                        End If

                    Case 10
                        If Not SaveMapTiledToJnx(mMap, picImage, SaveFileDialog1.FileName, 4, gPreferences.tiling.tilResizeFilter, gPreferences.tiling.tilJpegQuality, 0, gPreferences.tiling.tilScaleJnx, gPreferences.tiling.tilDrawOrder) Then
                            Return False
                        End If

                    Case 11
                        ' The chosen file name is passed as both path arguments.
                        If Not SaveMapToOzi(mMap, picImage, SaveFileDialog1.FileName, SaveFileDialog1.FileName) Then
                            Return False
                        End If

                    Case 12
                        If Not SaveMapToCompeGps(mMap, picImage, SaveFileDialog1.FileName, SaveFileDialog1.FileName) Then
                            Return False
                        End If

                    Case 13
                        If Not SaveMapTiledToCompeGPSTwoNav(mMap, picImage, SaveFileDialog1.FileName, gPreferences.tiling.tilResizeFilter) Then
                            Return False
                        End If

                    Case 14
                        If Not SaveMapToTrackMaker(mMap, picImage, SaveFileDialog1.FileName) Then
                            Return False
                        End If

                    Case 15
                        ' Cases 15 and 16 receive the target folder and the base name without
                        ' extension instead of the full path.
                        If Not SaveMapTiledToOruxMaps(mMap, picImage, f.DirectoryName, FileNoExt(f.Name), gPreferences.tiling.tilResizeFilter, gPreferences.tiling.tilImageFormat, gPreferences.tiling.tilJpegQuality) Then
                            Return False
                        End If

                    Case 16
                        If Not SaveMapTiledToTomTom(mMap, picImage, f.DirectoryName, FileNoExt(f.Name), gPreferences.tiling.tilResizeFilter, gPreferences.tiling.tilImageFormat, gPreferences.tiling.tilJpegQuality, 0, cPosImageXIncrNor, Nothing) Then
                            Return False
                        End If

                    Case 17
                        If Not SaveMapToGpsTuner(mMap, picImage, mFileNameMap, SaveFileDialog1.FileName) Then
                            Return False
                        End If

                    Case Else
                        ' salva mappa via gdal
                        If Not SaveMapViaGdal(mMap, picImage, SaveFileDialog1.FileName, SaveFileDialog1.FilterIndex - filterIndex, False) Then
                            Return False
                        End If

                End Select

            Catch ex As Exception
                ' A failing saver is reported as an information message and the method returns
                ' False; the Finally block still runs.
                MessageBox.Show(ex.Message, Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Information)
                Return False

            Finally
                ' Detaches the progress handler, re-enables the MDI and closes the progress form
                ' only if it was opened and is still visible.
                RemoveHandler FunctionsMapSave.ProgressChanged, AddressOf FunctionsMapSave_ProgressChanged
                ' abilita MDI
                frmMdi.Enabled = True
                ' chiude finestra prgress
                If Not IsNothing(frmShowProgressSave) AndAlso frmShowProgressSave.Visible Then frmShowProgressSave.Close()
            End Try

            ' Read after the Finally block; if the stop button set the flag during the save, the
            ' user is told the operation was aborted and False is returned, so the form's file
            ' identity stays unchanged.
            If FunctionsMapSave.mStop Then
                Me.Cursor = Cursors.Default
                MessageBox.Show(My.Resources.Messages.OperationAborted, Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Information)
                Return False
            End If

            ' assegna al filename e al filenamemap i nuovi valori solo se il nuovo file è nel formato .ocm
            If f.Extension.ToLower = cExtOkm Then
                ' Only a save in the .okm format changes the form's file and modified flag;
                ' exports leave the window bound to its current map file.
                mFileNameMap = SaveFileDialog1.FileName
                Text = f.Name
                ToolTipText = SaveFileDialog1.FileName
                mFlModMap = False
            End If

            Return True

        Catch ex As Exception
            App.FatalError(New ErrorMessage(ex))
            End
            Return False

        Finally
            ' Same cleanup as the vector path, on every exit including cancel.
            frmMdi.SetMenuMdi(True)
            frmMdi.RefreshFileManager()
            Me.Cursor = Cursors.Default

        End Try

    End Function

#Region "Progress"

    ''' <summary>
    ''' Declared WithEvents so that frmShowProgressSave_ProgressStop receives its ProgressStop
    ''' event; it is created lazily by the first progress report.
    ''' </summary>
    Private WithEvents frmShowProgressSave As frmShowProgressStop         ' puntatore a oggetto form di progressione salvataggio immagine grande

    ' mostra progressione salvataggio
    ' -----------------------------------
    Private Sub FunctionsMapSave_ProgressChanged(value As Integer, message As String)

        Try
            ' check if progess was created
            If IsNothing(frmShowProgressSave) OrElse Not frmShowProgressSave.Visible Then
                ' A new progress form is created when none exists yet or the previous one is no
                ' longer visible, and it is shown floating through VisualizzaForm.
                frmShowProgressSave = New frmShowProgressStop
                VisualizzaForm(frmShowProgressSave, Nothing, DockState.Float, Me, True)
            End If

            ' set values and message
            frmShowProgressSave.lblMessage.Text = message
            ' The value must lie within the progress bar's Minimum to Maximum, or the bar throws
            ' ArgumentOutOfRangeException, which ends here as a fatal error.
            frmShowProgressSave.prgBar.Value = value
            ' Pumps pending messages so the progress form repaints and a click on its stop button
            ' can be handled while the save is still running on the UI thread.
            Application.DoEvents()

        Catch ex As Exception
            App.FatalError(New ErrorMessage(ex))
            End
        End Try

    End Sub

    ' pressione bottone stop
    ' --------------------------
    Private Sub frmShowProgressSave_ProgressStop(sender As Object, e As EventArgs) Handles frmShowProgressSave.ProgressStop

        Try
            ' Only sets the shared flag; SaveMapRaster reads it after the saver returns to report
            ' the abort.
            FunctionsMapSave.mStop = True
        Catch ex As Exception
            App.FatalError(New ErrorMessage(ex))
            End
        End Try

    End Sub

#End Region


End Class
