' Exports the map to an image file and prints it. The full-map export enlarges the picture box and
' scrolls it across the map one box-sized tile at a time. Each rendered tile is copied into a
' FreeImage buffer at the current scroll offset, and the buffer is saved at the end. The
' screenshot export copies only what the picture box shows now. Printing fills mPageBounds in
' mnuPrint; BeginPrint then saves the view into the mPrint fields, resizes and zooms for the page,
' and EndPrint puts the view back. The scale helpers measure ground distance per pixel along the
' map's midlines.
Imports System.IO
Imports Cartography.Functions
Imports Cartography.FunctionsCoord
Imports Cartography.XsdDatums
Imports datumType = Cartography.XsdDatums.datumType
Imports Cartography.XsdMap
Imports ImgFreeimage.ImgFreeimage
Imports Newtonsoft.Json
Imports WeifenLuo.WinFormsUI.Docking
Imports WinForm

Partial Public Class frmMap
    Inherits DockContent

    'Map attributes

    'Variables to store vector map viewport

    'Veriables to store sizes and positions while image saving, screenshot map to file and printing

    'Print variables

    Friend Sub mnuSaveMapImage()

        ' Starts as Nothing so the Finally block disposes the buffer only if it was created.
        Dim img As ImgFreeimage.ImgFreeimage = Nothing
        Dim sizePicture As Size
        Dim ptPan As Point
        ' The north arrow and scale bar states are saved here so they can be turned off for the
        ' export and set back by the Finally block on every exit path.
        Dim northCheckedOld As Boolean
        Dim scaleCheckedOld As Boolean
        Dim i As Integer

        northCheckedOld = mView.NorthChecked
        scaleCheckedOld = mView.ScaleChecked

        Try

            'Create image file from map exported simulating a print (border and page maybe disabled)

            'Map size to export
            Dim exportSize As New Size
            ' Raster size is the image size times the zoom factor: a 4000×3000 image at zoom 0.5
            ' gives 2000×1500. Vector maps use the current vector map size in pixels.
            If mVisualization = App.eVisType.RasterMap Then
                'Size of the image to save in pixels
                exportSize = New Size(picImage.ImageSize.Width * mZoomFact,
                                      picImage.ImageSize.Height * mZoomFact)
            Else
                exportSize = mVectMapSizePix
            End If
            ' CLng keeps the product from overflowing Integer. 12000×9000 gives 108,000,000
            ' pixels, which is over the limit, so the user is asked whether to go on; the default
            ' button is No.
            If CLng(exportSize.Width) * CLng(exportSize.Height) > 100000000 Then
                Me.Cursor = Cursors.Default
                If MessageBox.Show(My.Resources.Messages.ImgLargeLongTime, Me.Text,
                                   MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = DialogResult.No Then Exit Sub
            End If

            SaveFileDialog1.Title = My.Resources.Messages.SaveMapImage
            SaveFileDialog1.FileName = ""
            SaveFileDialog1.InitialDirectory = ""
            SaveFileDialog1.Filter = "Supported Images (" & gSaveExts1 & ")|" & gSaveExts2
            SaveFileDialog1.DefaultExt = cExtJpg.Substring(1)
            SaveFileDialog1.CheckFileExists = False
            SaveFileDialog1.CheckPathExists = True
            SaveFileDialog1.OverwritePrompt = True
            SaveFileDialog1.ValidateNames = True
            SaveFileDialog1.AddExtension = True
            If SaveFileDialog1.ShowDialog() <> DialogResult.OK Then Exit Sub
            ' Repaints the form after the dialog closes, before the long export starts.
            Me.Refresh()

            Me.Cursor = Cursors.WaitCursor

            ' The overlays are switched off so they are not drawn into the exported tiles.
            mView.NorthChecked = False
            mView.ScaleChecked = False

            'Save original estate to restore after export image to file
            sizePicture = New Size(picImage.Width, picImage.Height)
            If mVisualization = App.eVisType.RasterMap Then
                ptPan = picImage.ScrollPosition
            Else
                ptPan = mVectMapScrollPix
            End If
            Try
                'Set splitContainer at maximum size (set a large value but not maximum to avoid not allow move later)
                Dim splitSize As New Size(3000, 3000)
                SplitContainer1.Dock = DockStyle.None
                SplitContainer1.Size = splitSize
                picImage.Size = splitSize
            Catch ex As Exception
                mView.NorthChecked = northCheckedOld
                mView.ScaleChecked = scaleCheckedOld
                'Restore size and position
                SplitContainer1.Dock = DockStyle.Fill
                picImage.Size = sizePicture
                Call DrawLayers(picImage, True, True, True, True, True, True, True)
                Me.Cursor = Cursors.Default
                Call MessageBox.Show(My.Resources.Messages.UnableSaveImage.Replace("{0}", vbCrLf & ex.Message),
                                     Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Information)
                Exit Sub
            End Try
            'Correct display position
            Call MapMove(-(ptPan.X), -(ptPan.Y))

            Call DrawLayers(picImage, True, True, True, True, True, True, True)

            'Create image with actual size of picture box
            Dim bpp As Integer = 24
            If mVisualization = App.eVisType.RasterMap Then
                bpp = picImage.GetBpp
            End If
            If bpp = 8 Or bpp = 0 Then
                bpp = 24
            End If

            'CREATE THE IMAGE
            img = New ImgFreeimage.ImgFreeimage(exportSize.Width, exportSize.Height, bpp)

            'Copy area of image to file
            Dim imageCount As Integer =
                Math.Ceiling(exportSize.Width / picImage.Width) * Math.Ceiling(exportSize.Height / picImage.Height)
            For i = 0 To imageCount - 1
                Dim bitmapPart As Bitmap = Nothing
                Try
                    'Get bitmap from picture box (GDI Graphics)
                    bitmapPart = picImage.GetImage(Imaging.PixelFormat.Format24bppRgb)
                Catch ex As Exception
                    mView.NorthChecked = northCheckedOld
                    mView.ScaleChecked = scaleCheckedOld
                    'Restore size and position
                    SplitContainer1.Dock = DockStyle.Fill
                    picImage.Size = sizePicture
                    Call DrawLayers(picImage, True, True, True, True, True, True, True)
                    Me.Cursor = Cursors.Default
                    Call MessageBox.Show(My.Resources.Messages.UnableSaveImage.Replace("{0}", vbCrLf & ex.Message),
                                         Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Information)
                    Exit Sub
                End Try
                ' The copy is clipped to the export size. A 2000×1500 map in a 3000×3000 box
                ' copies only 2000×1500 pixels.
                Dim srceRect As New Rectangle(0, 0,
                                              Math.Min(bitmapPart.Width, exportSize.Width),
                                              Math.Min(bitmapPart.Height, exportSize.Height))
                Dim ok As Boolean
                ' The destination point is the current scroll offset, so each tile lands at its
                ' own place in the full image.
                If mVisualization = App.eVisType.RasterMap Then
                    ok = img.SetBitmap(bitmapPart, srceRect,
                    New Point(picImage.ScrollPosition.X, picImage.ScrollPosition.Y), 256)
                Else
                    ok = img.SetBitmap(bitmapPart, srceRect,
                    New Point(mVectMapScrollPix.X, mVectMapScrollPix.Y), 256)
                End If
                ' A failed copy restores the view and stops the export; the file is not written.
                If ok = False Then
                    mView.NorthChecked = northCheckedOld
                    mView.ScaleChecked = scaleCheckedOld
                    'Restore size and position
                    SplitContainer1.Dock = DockStyle.Fill
                    picImage.Size = sizePicture
                    Call DrawLayers(picImage, True, True, True, True, True, True, True)
                    Me.Cursor = Cursors.Default
                    Call MessageBox.Show(My.Resources.Messages.UnableSaveImage.Replace("{0}", ""),
                                         Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
                    Exit Sub
                End If
                bitmapPart.Dispose()

                'Move down-rigth for next part
                If mVisualization = App.eVisType.RasterMap Then
                    Dim x1 As Integer = picImage.ScrollPosition.X
                    Call MapMove(picImage.Width, 0)
                    If picImage.ScrollPosition.X = x1 Then
                        Call MapMove(-(picImage.ScrollPosition.X), picImage.Height)
                    End If
                Else
                    Dim x1 As Integer = mVectMapScrollPix.X
                    Call MapMove(picImage.Width, 0)
                    If mVectMapScrollPix.X = x1 Then
                        Call MapMove(-(mVectMapScrollPix.X), picImage.Height)
                    End If
                End If
                ' Redraws the view so the next capture shows the newly scrolled area.
                Call DrawLayers(picImage, True, True, True, True, True, True, True)
            Next i

            'Delete image file if exist
            Try
                ' Any existing file is deleted first; the dialog has already asked the user to
                ' confirm overwriting it.
                If System.IO.File.Exists(SaveFileDialog1.FileName) Then System.IO.File.Delete(SaveFileDialog1.FileName)
            Catch ex As Exception
                Call MessageBox.Show(My.Resources.Messages.FileErrDelete.Replace("{0}", SaveFileDialog1.FileName) & ": " & ex.Message,
                                     Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Information)
                Exit Sub
            End Try
            'Save image not as screenshot (use original dpi)
            Try
                ' Save returning False, or throwing, is reported as an error and ends the export.
                If img.Save(SaveFileDialog1.FileName, gPreferences.maps.forceDPI, cStepMapMove) = False Then
                    Me.Cursor = Cursors.Default
                    Call MessageBox.Show(My.Resources.Messages.UnableSaveImage.Replace("{0}", ""),
                                         Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
                    Exit Sub
                End If
            Catch ex As Exception
                Me.Cursor = Cursors.Default
                Call MessageBox.Show(My.Resources.Messages.UnableSaveImage.Replace("{0}", vbCrLf & ex.Message),
                                     Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
                Exit Sub
            End Try

        Catch ex As Exception
            ' Unexpected errors are passed to App.FatalError, and End then stops the application.
            Call App.FatalError(New ErrorMessage(ex))
            End
        Finally
            ' Runs on every exit, early ones included. Zoom is unchanged here, so scrolling back
            ' to the origin and then by the saved pan restores the view. Restore errors are
            ' ignored so the buffer is still disposed and the cursor reset.
            mView.NorthChecked = northCheckedOld
            mView.ScaleChecked = scaleCheckedOld
            'Restore size and position
            Try
                SplitContainer1.Dock = DockStyle.Fill
                picImage.Size = sizePicture
                If mVisualization = App.eVisType.RasterMap Then
                    Call MapMove(-(picImage.ScrollPosition.X), -(picImage.ScrollPosition.Y))
                Else
                    Call MapMove(-(mVectMapScrollPix.X), -(mVectMapScrollPix.Y))
                End If
                Call MapMove(ptPan.X, ptPan.Y)
                Call DrawLayers(picImage, True, True, True, True, True, True, True)
            Catch
            End Try
            If IsNothing(img) = False Then img.Dispose()
            Me.Cursor = Cursors.Default
        End Try

    End Sub

    ''' <summary>
    ''' Saves only what the picture box shows now, in a single capture at its current size, so no
    ''' resizing, panning or view restore is needed.
    ''' </summary>
    Friend Sub mnuSaveMapScreenshot()

        Dim img As ImgFreeimage.ImgFreeimage = Nothing

        Try

            SaveFileDialog1.Title = My.Resources.Messages.SaveMapImage
            SaveFileDialog1.FileName = ""
            SaveFileDialog1.InitialDirectory = ""
            SaveFileDialog1.Filter = "Supported Images (" & gSaveExts1 & ")|" & gSaveExts2
            SaveFileDialog1.DefaultExt = cExtJpg.Substring(1)
            SaveFileDialog1.CheckFileExists = False
            SaveFileDialog1.CheckPathExists = True
            SaveFileDialog1.OverwritePrompt = True
            SaveFileDialog1.ValidateNames = True
            SaveFileDialog1.AddExtension = True
            If SaveFileDialog1.ShowDialog() <> DialogResult.OK Then Exit Sub
            Me.Refresh()

            Me.Cursor = Cursors.WaitCursor

            'Create image with actual size of picture box
            Dim bpp As Integer = 24
            ' Bit depth rule as in the full export: the raster depth, with 8 or 0 changed to 24.
            If mVisualization = App.eVisType.RasterMap Then
                bpp = picImage.GetBpp
            End If
            If bpp = 8 Or bpp = 0 Then
                bpp = 24
            End If
            img = New ImgFreeimage.ImgFreeimage(picImage.Width, picImage.Height, bpp)
            'Get bitmap from picture box (GDI Graphics)
            Dim bitmap As Bitmap = Nothing
            Try
                bitmap = picImage.GetImage(Imaging.PixelFormat.Format24bppRgb)
            Catch ex As Exception
                Me.Cursor = Cursors.Default
                Call MessageBox.Show(My.Resources.Messages.UnableSaveImage.Replace("{0}",
                                    vbCrLf & ex.Message), Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Information)
                Exit Sub
            End Try
            ' The whole capture is copied to the buffer's origin, because the buffer has the same
            ' size as the picture box.
            Dim ok As Boolean = img.SetBitmap(bitmap, New Rectangle(0, 0, bitmap.Width, bitmap.Height),
                                              New Point(0, 0), 256)
            If ok = False Then
                Me.Cursor = Cursors.Default
                Call MessageBox.Show(My.Resources.Messages.UnableSaveImage.Replace("{0}", ""),
                                     Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
                Exit Sub
            End If
            bitmap.Dispose()

            'Delete image file if exist
            Try
                ' Deletes the existing file so Save writes a fresh one; a failed delete ends the
                ' save.
                If System.IO.File.Exists(SaveFileDialog1.FileName) Then System.IO.File.Delete(SaveFileDialog1.FileName)
            Catch ex As Exception
                Call MessageBox.Show(My.Resources.Messages.FileErrDelete.Replace("{0}", SaveFileDialog1.FileName) & ": " & ex.Message,
                                     Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Information)
                Exit Sub
            End Try

            'Save image as screenshot in dialog selected by user
            Try
                If img.Save(SaveFileDialog1.FileName, gPreferences.maps.forceDPI, cStepMapMove) = False Then
                    Me.Cursor = Cursors.Default
                    Call MessageBox.Show(My.Resources.Messages.UnableSaveImage.Replace("{0}", ""),
                    Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
                    Exit Sub
                End If
            Catch ex As Exception
                Me.Cursor = Cursors.Default
                Call MessageBox.Show(My.Resources.Messages.UnableSaveImage.Replace("{0}", vbCrLf & ex.Message),
                Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
                Exit Sub
            End Try

        Catch ex As Exception
            Call App.FatalError(New ErrorMessage(ex))
            End
        Finally
            ' Disposes the buffer only if it was created, and resets the cursor on every exit.
            If IsNothing(img) = False Then img.Dispose()
            Me.Cursor = Cursors.Default
        End Try

    End Sub

    ''' <summary>
    ''' The dialog starts from the App print globals. The choices are written back only after OK and
    ''' after the check below passes.
    ''' </summary>
    Friend Sub mnuPrint()
        Try
            'Open the documented dialogue
            Dim _Dialog As frmSelectPrintOptions = New frmSelectPrintOptions
            'Give as properties variables to control the printing
            'Page settings
            _Dialog.PrintDoc = Me.PrintDocument1
            _Dialog.PageSettings = App.gPageSettings
            _Dialog.PrinterSettings = App.gPrinterSettings
            _Dialog.FitToPage = App.gPrintFitToPage
            _Dialog.ScalePrint = App.gPrintScalePrint
            'Titol
            _Dialog.PrintTitleYN = App.gPrintTitleYN
            _Dialog.Title = mFileNameMap
            _Dialog.PrintDateTime = App.gPrintDateTime
            _Dialog.PrintPageNumbers = App.gPrintPageNumbers
            'Show the dialog
            If _Dialog.ShowDialog <> Windows.Forms.DialogResult.OK Then Exit Sub
            'Print pages
            If SecurityWinV10(App.gLicenseKey, App.GetLicenseCode()) = False Then
                Me.Cursor = Cursors.Default
                App.ShowLicenseMessage(My.Resources.Messages.S1f2t4m7op, Me.Text)
                Exit Sub
            Else
                Me.Cursor = Cursors.WaitCursor
            End If
            ' Written back to App globals so the next print starts with them; BeginPrint reads
            ' gPrintFitToPage and gPrintScalePrint from here.
            App.gPageSettings = _Dialog.PageSettings
            App.gPrinterSettings = _Dialog.PrinterSettings
            App.gPrintFitToPage = _Dialog.FitToPage
            App.gPrintScalePrint = _Dialog.ScalePrint
            'Titol
            App.gPrintTitleYN = _Dialog.PrintTitleYN
            App.gPrintTitle = _Dialog.Title
            App.gPrintDateTime = _Dialog.PrintDateTime
            App.gPrintPageNumbers = _Dialog.PrintPageNumbers
            _Dialog.Dispose()

            'Activate print document properties
            mPageBounds = New Rectangle(gPageSettings.Margins.Left, gPageSettings.Margins.Top,
                                        gPageSettings.Bounds.Width - gPageSettings.Margins.Left - gPageSettings.Margins.Right,
                                        gPageSettings.Bounds.Height - gPageSettings.Margins.Top - gPageSettings.Margins.Bottom)
            ' Rendering the preview raises the print events; printing after OK raises them again,
            ' so BeginPrint and EndPrint run once for each pass.
            Dim ppd As New frmPrintPreviewDialogPlus
            ppd.Document = PrintDocument1
            ppd.WaitRendering = False
            ppd.Top = cStepMapMove
            ppd.Left = cStepMapMove
            ppd.Width = 840
            ppd.Height = 600
            If ppd.ShowDialog = DialogResult.OK Then
                PrintDocument1.Print()
            End If

        Catch ex As Exception

            Call FatalError(New ErrorMessage(ex))
            End

        Finally
            Me.Cursor = Cursors.Default

        End Try

    End Sub

    ''' <summary>
    ''' Saves the view before printing changes it. mPrintSaveZoomFact holds the zoom factor for
    ''' raster maps and the scale factor for vector maps, and EndPrint uses the matching setter.
    ''' </summary>
    Private Sub PrintDocument1_BeginPrint(ByVal sender As Object, ByVal e As System.Drawing.Printing.PrintEventArgs) Handles PrintDocument1.BeginPrint
        Try
            'Save initial raster image picture box size
            mPrintSaveSize = New Size(Me.picImage.Width, Me.picImage.Height)
            If mVisualization = App.eVisType.RasterMap Then
                mPrintSaveZoomFact = mZoomFact
                mPrintSavePan = Me.picImage.ScrollPosition
            Else
                mPrintSaveZoomFact = mScaleFact
                mPrintSavePan = mVectMapScrollPix
            End If

            Try
                ' The picture box is set to the printable area, using the page-unit width and
                ' height as its pixel size.
                Dim newSize As New Size(mPageBounds.Width, mPageBounds.Height)
                'Set splitContainer at maximum size (set a large value but not maximum to avoid not allow move later)
                Me.SplitContainer1.Dock = DockStyle.None
                Me.SplitContainer1.Size = newSize
                Me.picImage.Size = newSize
            Catch ex As Exception
                'Restore size and position
                Me.SplitContainer1.Dock = DockStyle.Fill
                Me.picImage.Size = mPrintSaveSize
                Call DrawLayers(Me.picImage, True, True, True, True, True, True, True)
                Me.Cursor = Cursors.Default
                Call MessageBox.Show(My.Resources.Messages.UnablePrintImage,
                                     Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Information)
                Exit Sub
            End Try

            'Adjust the image zoom
            If gPrintFitToPage Then
                'Print whole map fitting in only one page
                Call mnuZoomFit()
            Else
                Call MapMove(-(Me.picImage.ScrollPosition.X), -(Me.picImage.ScrollPosition.Y))
                If mVisualization = App.eVisType.RasterMap Then
                    Call SetZoom(3937.007874015748 / gPrintScalePrint * GetMapScale(Me.mMap, mMapDatum) * 0.9615384615384616)
                Else
                    Call SetScale(CDbl(0.000254 * gPrintScalePrint))
                End If
            End If
            ' Redraws at the new zoom so the size read next matches it.
            Call DrawLayers(Me.picImage, True, True, True, True, True, True, True)

            'Take size of raster image to print
            If mVisualization = App.eVisType.RasterMap Then
                ' The map size after the zoom sets how many pages are needed.
                mMapSize = New Size(Me.picImage.ImageSize.Width * mZoomFact,
                                    Me.picImage.ImageSize.Height * mZoomFact)
            Else
                mMapSize = New Size(mVectMapSizePix.Width, mVectMapSizePix.Height)
            End If

            'Prepare and intialize the other new page
            mPageNo = 0
            If gPrintFitToPage Then
                'Print whole map fitting in only one page
                mPagesTot = 1
            Else
                ' Pages needed = ceil(map width / page width) × ceil(map height / page height). A
                ' 2000×1800 map on a 650×900 area gives 4 × 2 = 8 pages.
                mPagesTot = Math.Ceiling(mMapSize.Width / mPageBounds.Width) * Math.Ceiling(mMapSize.Height / mPageBounds.Height)
            End If

        Catch ex As Exception

            Call App.FatalError(New ErrorMessage(ex))
            End

        End Try

    End Sub

    ''' <summary>
    ''' Draws a horizontal line through the middle, 5 pixels in from each side, so it spans width −
    ''' 10 pixels. Both ends go to projected coordinates, then to geographic coordinates on the
    ''' datum. The orthodromic distance between them is divided by the pixel span. A 1010-pixel
    ''' width gives a 1000-pixel span, so 25,000 gives 25 per pixel.
    ''' </summary>
    Public Function GetMapScaleX(ByVal lMap As map, ByVal lMapDatum As datumType) As Double
        Dim scaleX As Double
        Try
            'Horizontal line through the middle of the map
            Dim ptStart As New Point(5, CInt(lMap.size.height / 2))
            Dim ptEnd As New Point(lMap.size.width - 5, CInt(lMap.size.height / 2))
            Dim cartStart As New CartMeters(PixToDist(1, ptStart, New Point(0, 0), lMap).X, PixToDist(1, ptStart, New Point(0, 0), lMap).Y, 0)
            Dim cartEnd As New CartMeters(PixToDist(1, ptEnd, New Point(0, 0), lMap).X, PixToDist(1, ptEnd, New Point(0, 0), lMap).Y, 0)
            Dim geoStart As GeoCoordRad = cartStart.ProjectionInverse(lMapDatum, lMap.projectionPreset.projection)
            Dim geoEnd As GeoCoordRad = cartEnd.ProjectionInverse(lMapDatum, lMap.projectionPreset.projection)
            scaleX = OrthodromicDistance(geoStart, geoEnd, lMapDatum) / (lMap.size.width - 10)
        Catch ex As Exception
            Call App.FatalError(New ErrorMessage(ex))
            End
        End Try
        Return scaleX
    End Function

    ''' <summary>
    ''' Same method as GetMapScaleX, along a vertical line through the middle, spanning height − 10
    ''' pixels.
    ''' </summary>
    Public Function GetMapScaleY(ByVal lMap As map, ByVal lMapDatum As datumType) As Double
        Dim scaleY As Double
        Try
            'Vertical line through the middle of the map
            Dim ptStart As New Point(CInt(lMap.size.width / 2), 5)
            Dim ptEnd As New Point(CInt(lMap.size.width / 2), lMap.size.height - 5)
            Dim cartStart As New CartMeters(PixToDist(1, ptStart, New Point(0, 0), lMap).X, PixToDist(1, ptStart, New Point(0, 0), lMap).Y, 0)
            Dim cartEnd As New CartMeters(PixToDist(1, ptEnd, New Point(0, 0), lMap).X, PixToDist(1, ptEnd, New Point(0, 0), lMap).Y, 0)
            Dim geoStart As GeoCoordRad = cartStart.ProjectionInverse(lMapDatum, lMap.projectionPreset.projection)
            Dim geoEnd As GeoCoordRad = cartEnd.ProjectionInverse(lMapDatum, lMap.projectionPreset.projection)
            scaleY = OrthodromicDistance(geoStart, geoEnd, lMapDatum) / (lMap.size.height - 10)
        Catch ex As Exception
            Call App.FatalError(New ErrorMessage(ex))
            End
        End Try
        Return scaleY
    End Function

    ''' <summary>
    ''' Averages the horizontal and vertical scales, since they can differ under a projection: 25
    ''' and 27 give 26.
    ''' </summary>
    Public Function GetMapScale(ByVal lMap As map, ByVal lMapDatum As datumType) As Double
        Dim mapScale As Double
        Try
            mapScale = (GetMapScaleX(lMap, lMapDatum) + GetMapScaleY(lMap, lMapDatum)) / 2
        Catch ex As Exception
            Call App.FatalError(New ErrorMessage(ex))
            End
        End Try
        Return mapScale
    End Function

    ''' <summary>
    ''' Restores the view saved in BeginPrint. Zoom or scale is set before the pan, because pixel
    ''' pan offsets depend on it. The view then scrolls to the origin and moves by the saved pan.
    ''' </summary>
    Private Sub PrintDocument1_EndPrint(ByVal sender As Object, ByVal e As System.Drawing.Printing.PrintEventArgs) Handles PrintDocument1.EndPrint
        Try
            'Restore initial map position and size
            Me.SplitContainer1.Dock = DockStyle.Fill
            Me.picImage.Size = mPrintSaveSize
            If mVisualization = App.eVisType.RasterMap Then
                Call SetZoom(mPrintSaveZoomFact)
                Call MapMove(-(Me.picImage.ScrollPosition.X), -(Me.picImage.ScrollPosition.Y))
            Else
                Call SetScale(mPrintSaveZoomFact)
                Call MapMove(-(mVectMapScrollPix.X), -(mVectMapScrollPix.Y))
            End If
            Call MapMove(mPrintSavePan.X, mPrintSavePan.Y)
            Call DrawLayers(Me.picImage, True, True, True, True, True, True, True)
        Catch ex As Exception
            Call FatalError(New ErrorMessage(ex))
            End
        End Try
    End Sub

End Class
