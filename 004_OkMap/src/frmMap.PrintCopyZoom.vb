' Handles printing, clipboard copying and zooming for the map form. When a page is printed, the
' image currently rendered in picImage is drawn on it. Unless fit-to-page is set, the map is then
' moved by one page and redrawn, so the next PrintPage event captures the next tile. The full-map
' copy enlarges SplitContainer1 and picImage to the whole map's pixel size, scrolls to the origin
' and renders. It then captures the image and restores the size and scroll position in Finally.
' Zoom commands branch on mVisualization: web maps step mWebMapZoom, raster and calibration views
' go through SetZoom and then SetZoomAutoscroll, and vectorial maps go through SetScale and
' SetScaleAutoscroll; each ends by redrawing in Finally.
Imports My.Resources
Imports WinForm

Partial Public Class frmMap
    Inherits WeifenLuo.WinFormsUI.Docking.DockContent

#Region "Declarations"

#Region "Const"


#End Region

#Region "Variables"

#End Region

#Region "Controls"

#End Region

#End Region

#Region "Events"

#Region "PRINT"

    ''' <summary>
    ''' Raised by PrintDocument1 once per page. mPageNo is only incremented here, so it has to be
    ''' zeroed before a print job starts, and mPagesTot and mPageBounds must already describe the
    ''' job.
    ''' </summary>
    Private Sub PrintDocument1_PrintPage(sender As Object, e As System.Drawing.Printing.PrintPageEventArgs) Handles PrintDocument1.PrintPage
        Try

            Dim myImage As Bitmap

            ' After the increment the counter is 1-based, so the first page prints as "1 /
            ' mPagesTot" and the same value drives the HasMorePages test below.
            mPageNo = mPageNo + 1

            myImage = Nothing
            Try
                ' Takes whatever picImage has rendered at this moment, so the tile for this page
                ' must already be drawn: the first page comes from the view as left by the caller,
                ' and later pages from the redraw at the end of the previous call.
                myImage = picImage.GetImage(System.Drawing.Imaging.PixelFormat.Format24bppRgb)
            Catch ex As Exception
                Me.Cursor = Cursors.Default
                MessageBox.Show(Messages.UnablePrintImage, Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Information)
                ' Setting Cancel stops the whole print job, not only this page.
                e.Cancel = True
                Exit Sub
            End Try
            ' The bitmap is drawn unscaled with its top-left at the page bounds origin, so only
            ' the part that fits inside the printable area shows.
            e.Graphics.DrawImage(myImage, New Point(mPageBounds.X, mPageBounds.Y))
            If Not IsNothing(myImage) Then
                myImage.Dispose()
            End If

            ' The title sits above the image, offset upward by cPosImageXIncrNor from the top of
            ' the page bounds.
            If gPrintTitleYN And gPrintTitle <> "" Then e.Graphics.DrawString(gPrintTitle, Me.Font, Brushes.Black, mPageBounds.X, mPageBounds.Y - cPosImageXIncrNor)
            If gPrintDateTime Then
                Dim sDataTime As String
                ' Date and time are read again for every page, and placed 50 units below the
                ' bottom of the page bounds.
                sDataTime = Now.ToLongDateString & " " & Now.ToShortTimeString
                e.Graphics.DrawString(sDataTime, Me.Font, Brushes.Black, mPageBounds.X, mPageBounds.Y + mPageBounds.Height + 50)
            End If
            If gPrintPageNumbers Then
                Dim sPageNo As String
                sPageNo = Messages.Page + " " & mPageNo.ToString & " / " & mPagesTot.ToString
                ' Right-aligned: the x position is the right edge minus the measured text width,
                ' e.g. X 50, Width 700 and a label 80 wide gives x = 670.
                e.Graphics.DrawString(sPageNo, Me.Font, Brushes.Black, mPageBounds.X + (mPageBounds.Width - e.Graphics.MeasureString(sPageNo, Me.Font, mPageBounds.Width).Width), mPageBounds.Y + mPageBounds.Height + 50)
            End If

            ' With fit-to-page only one page is produced, whatever mPagesTot holds.
            If gPrintFitToPage Then
                e.HasMorePages = False
            Else
                ' Shift the whole map for the next page
                e.HasMorePages = mPageNo < mPagesTot
                ' Tiles are printed row by row. The view moves right by one page width; if the X
                ' scroll did not change, the view was already at the right edge. In that case it
                ' moves back by the full X offset and down by one page height. For example, with
                ' width 700 and X stuck at 1400, the second move goes by (-1400, height), which
                ' starts the next row at the left.
                If e.HasMorePages Then
                    Dim i0 As Integer
                    Select Case mVisualization
                        Case eVisType.RasterMap
                            i0 = picImage.ScrollPosition.X
                            MapMove(mPageBounds.Width, 0)
                            If picImage.ScrollPosition.X = i0 Then MapMove(-picImage.ScrollPosition.X, mPageBounds.Height) ' Needed to shift also the vertical movement when the map is shifted at the map beginning level in a moment where it is not at the end of the horizontale movement
                        Case Else
                            i0 = mVectMapScrollPix.X
                            MapMove(mPageBounds.Width, 0)
                            If mVectMapScrollPix.X = i0 Then MapMove(-mVectMapScrollPix.X, mPageBounds.Height) ' Needed to shift also the vertical movement when the map is shifted at the map beginning level in a moment where it is not at the end of the horizontale movement
                    End Select
                    ' Redraws so the next PrintPage call captures the tile just scrolled into
                    ' view.
                    DrawLayers(picImage, True, True, True, True, True, True, True)
                End If
            End If

        Catch ex As Exception
            ' Any other error is reported and End then terminates the application.
            FatalError(New ErrorMessage(ex))
            End
        End Try
    End Sub

#End Region

#Region "ENDPRINT"

#Region "COPY"

    ''' <summary>
    ''' Copies the whole map rather than the visible part. The map panel is resized to the full map
    ''' pixel size, rendered from its top-left corner and captured. The Finally block then restores
    ''' the form layout and scroll position.
    ''' </summary>
    Friend Sub mnuCopyToClipboardMapImage()
        Dim myImage As Bitmap
        Dim mySizeFrmMap As Size
        Dim myPixMapOrigin As Point

        ' Check the License
        If Not LicenseIsValid3(gLicenseKey, GetMachineCode()) Then
            ' License check failed: the message is shown and nothing is copied.
            Me.Cursor = Cursors.Default
            ShowLicenseMessage(Messages.S1f2t4m7op, Me.Text)
            Exit Sub
        End If

        ' Starts as Nothing so that Finally disposes the bitmap only when a capture succeeded.
        myImage = Nothing
        Try
            Me.Cursor = Cursors.WaitCursor

            ' The image is cut, so it is necessary to draw the map filling all the Map Form
            mySizeFrmMap = New Size(picImage.Width, picImage.Height)

            ' Maintains the Position of the original Scroll
            If mVisualization = eVisType.RasterMap Then
                ' The scroll offset comes from the control for raster maps but from
                ' mVectMapScrollPix for every other mode; it is replayed in Finally.
                myPixMapOrigin = picImage.ScrollPosition
            Else
                myPixMapOrigin = mVectMapScrollPix
            End If

            ' Adjust the size
            Dim myPixMapSize As Size
            If mVisualization = eVisType.RasterMap Then
                ' Full raster size is the image size times the current zoom, e.g. a 4000x3000
                ' image at 0.5 gives 2000x1500. Vector maps use the already computed
                ' mVectMapSizePix.
                myPixMapSize = New Size(picImage.ImageSize.Width * mZoomFact, picImage.ImageSize.Height * mZoomFact)
            Else
                myPixMapSize = New Size(mVectMapSizePix.Width, mVectMapSizePix.Height)
            End If
            Try
                ' Undocking is needed so the container can grow beyond the form. If resizing
                ' fails, Fill and the saved size are restored and the view redrawn before exiting.
                SplitContainer1.Dock = DockStyle.None
                SplitContainer1.Size = myPixMapSize
                picImage.Size = myPixMapSize
            Catch ex As Exception
                SplitContainer1.Dock = DockStyle.Fill
                picImage.Size = mySizeFrmMap
                DrawLayers(picImage, True, True, True, True, True, True, True)
                Me.Cursor = Cursors.Default
                MessageBox.Show(Messages.UnableCopyImage, Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Information)
                Exit Sub
            End Try
            ' Moving by the negative saved offset brings the scroll to 0,0, so the enlarged
            ' control renders the map from its top-left corner.
            MapMove(-myPixMapOrigin.X, -myPixMapOrigin.Y)
            DrawLayers(picImage, True, True, True, True, True, True, True)

            Try
                ' Each failure path below repeats the layout restore. Finally runs afterwards
                ' anyway, so the restore is applied twice on those paths.
                myImage = picImage.GetImage(System.Drawing.Imaging.PixelFormat.Format24bppRgb)
            Catch ex As Exception
                SplitContainer1.Dock = DockStyle.Fill
                picImage.Size = mySizeFrmMap
                DrawLayers(picImage, True, True, True, True, True, True, True)
                Me.Cursor = Cursors.Default
                MessageBox.Show(Messages.UnableCopyImage, Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Information)
                Exit Sub
            End Try

            ' Copy the image to the clipboard
            Try
                ' The clipboard receives the bitmap before Finally disposes it.
                My.Computer.Clipboard.SetImage(myImage)
            Catch ex As Exception
                SplitContainer1.Dock = DockStyle.Fill
                picImage.Size = mySizeFrmMap
                DrawLayers(picImage, True, True, True, True, True, True, True)
                Me.Cursor = Cursors.Default
                MessageBox.Show(Messages.UnableCopyImage, Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Information)
                Exit Sub
            End Try

        Catch ex As Exception
            ' Unexpected errors are reported and End terminates the application.
            FatalError(New ErrorMessage(ex))
            End
        Finally
            ' Restore errors are swallowed so the bitmap is still disposed and the cursor reset.
            ' The scroll is first brought back to 0,0 by its own negative, then moved by the saved
            ' origin, because MapMove is used here as a relative shift.
            Try
                ' Restore the original size of the map
                SplitContainer1.Dock = DockStyle.Fill
                picImage.Size = mySizeFrmMap
                ' Maintains the Position of the original Scroll
                If mVisualization = eVisType.RasterMap Then
                    MapMove(-picImage.ScrollPosition.X, -picImage.ScrollPosition.Y)
                Else
                    MapMove(-mVectMapScrollPix.X, -mVectMapScrollPix.Y)
                End If
                MapMove(myPixMapOrigin.X, myPixMapOrigin.Y)
                DrawLayers(picImage, True, True, True, True, True, True, True)
            Catch ex As Exception
                ' This catch the error  
            End Try
            ' Disposed only when the capture produced a bitmap; otherwise myImage is still
            ' Nothing.
            If Not IsNothing(myImage) Then
                myImage.Dispose()
            End If
            Me.Cursor = Cursors.Default
        End Try
    End Sub

    ''' <summary>
    ''' Copies only what picImage currently shows, with no resizing or scrolling, so nothing has to
    ''' be restored afterwards.
    ''' </summary>
    Friend Sub mnuCopyToClipboardMapScreenshot()
        Dim myImage As Bitmap

        ' Check the License
        If Not LicenseIsValid3(gLicenseKey, GetMachineCode()) Then
            Me.Cursor = Cursors.Default
            ShowLicenseMessage(Messages.S1f2t4m7op, Me.Text)
            Exit Sub
        End If

        ' Starts as Nothing so that Finally disposes the bitmap only when GetImage succeeded.
        myImage = Nothing
        Try
            Me.Cursor = Cursors.WaitCursor

            ' Catch errors here
            Try
                myImage = picImage.GetImage(System.Drawing.Imaging.PixelFormat.Format24bppRgb)
            Catch ex As Exception
                Me.Cursor = Cursors.Default
                MessageBox.Show(Messages.UnableCopyImage, Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Information)
                Exit Sub
            End Try

            ' Copy the image to the clipboard
            Try
                My.Computer.Clipboard.SetImage(myImage)
            Catch ex As Exception
                Me.Cursor = Cursors.Default
                MessageBox.Show(Messages.UnableCopyImage, Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Information)
                Exit Sub
            End Try

        Catch ex As Exception
            FatalError(New ErrorMessage(ex))
            End
        Finally
            ' Finally also runs after the early Exit Sub paths, so the cursor is reset on every
            ' path.
            If Not IsNothing(myImage) Then
                myImage.Dispose()
            End If
            Me.Cursor = Cursors.Default
        End Try
    End Sub

#End Region

#End Region

#End Region

#Region "VIEW"

#Region "Zoom"

    ''' <summary>
    ''' Zoom in one step. Web maps raise the level by one up to 20. Raster and calibration views
    ''' multiply mZoomFact by 1.2. Vectorial maps divide mScaleFact by 1.2, because a smaller scale
    ''' factor shows more detail (SetZoom likewise divides mScaleFact by the zoom factor).
    ''' </summary>
    Friend Sub mnuZoomInc()
        Try
            Select Case mVisualization
                Case eVisType.WebMap
                    If mWebMapZoom < 20 Then mWebMapZoom += 1
                    WebMapCenterZoom(mWebMapClon, mWebMapClat, mWebMapZoom)
                Case eVisType.RasterMap, eVisType.CalibrateNewMap, eVisType.CalibrateMap
                    Dim sZoomFactorOld As Double
                    sZoomFactorOld = mZoomFact
                    ' The old factor is kept for SetZoomAutoscroll to rescale the scroll position.
                    ' Scrolling is adjusted only when SetZoom reports a map was present.
                    If SetZoom(mZoomFact * 1.2) Then SetZoomAutoscroll(sZoomFactorOld)
                Case eVisType.VectorialMap
                    Dim sScaleFAct As Double
                    sScaleFAct = mScaleFact
                    Dim myNewScaleFact As Double

                    Try
                        myNewScaleFact = mScaleFact / 1.2
                    Catch exOverflow As OverflowException
                        Me.Cursor = Cursors.Default
                        MessageBox.Show(Messages.ScaleOutRange, Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Information)
                        Exit Sub
                    End Try

                    ' SetScaleAutoscroll receives the previous scale so it can keep the view in
                    ' place after the change.
                    If SetScale(myNewScaleFact) Then SetScaleAutoscroll(sScaleFAct)
            End Select

        Catch ex As Exception
            FatalError(New ErrorMessage(ex))
            End
        Finally
            ' Redrawing in Finally means the map is refreshed even when a step failed or was
            ' clamped.
            DrawLayers(picImage, True, True, True, True, True, True, True)
        End Try
    End Sub

    ''' <summary>
    ''' Mirror of mnuZoomInc: the web level goes down by one but not below 4, the raster factor is
    ''' divided by 1.2, and the vector scale factor is multiplied by 1.2.
    ''' </summary>
    Friend Sub mnuZoomDec()
        Try
            Select Case mVisualization
                Case eVisType.WebMap
                    If mWebMapZoom > 4 Then mWebMapZoom -= 1
                    WebMapCenterZoom(mWebMapClon, mWebMapClat, mWebMapZoom)
                Case eVisType.RasterMap, eVisType.CalibrateNewMap, eVisType.CalibrateMap
                    Dim sZoomFactorOld As Double
                    sZoomFactorOld = mZoomFact
                    If SetZoom(mZoomFact / 1.2) Then SetZoomAutoscroll(sZoomFactorOld)
                Case eVisType.VectorialMap
                    Dim sScaleFAct As Double
                    sScaleFAct = mScaleFact
                    Dim myNewScaleFact As Double

                    Try
                        myNewScaleFact = mScaleFact * 1.2
                    Catch exOverflow As OverflowException
                        Me.Cursor = Cursors.Default
                        MessageBox.Show(Messages.ScaleOutRange, Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Information)
                        Exit Sub
                    End Try

                    If SetScale(myNewScaleFact) Then SetScaleAutoscroll(sScaleFAct)
            End Select

        Catch ex As Exception
            FatalError(New ErrorMessage(ex))
            End
        Finally
            DrawLayers(picImage, True, True, True, True, True, True, True)
        End Try
    End Sub

    ''' <summary>
    ''' Fits the whole map in the view. WebMap is left unchanged and only redrawn.
    ''' </summary>
    Friend Sub mnuZoomFit()
        Try
            Select Case mVisualization
                Case eVisType.RasterMap, eVisType.CalibrateNewMap, eVisType.CalibrateMap
                    Dim myZoomFact As Double

                    ' The smaller ratio lets both dimensions fit, e.g. a panel of 800x600 and a
                    ' map of 4000x2000 give min(0.2, 0.3) = 0.2, then clamped to the allowed
                    ' range.
                    myZoomFact = Math.Min(picImage.Width / mMap.size.width, picImage.Height / mMap.size.height)
                    If myZoomFact < cZoomFactorMin Then myZoomFact = cZoomFactorMin
                    If myZoomFact > cZoomFactorMax Then myZoomFact = cZoomFactorMax
                    SetZoom(myZoomFact)
                    ' Posiziona la mappa a 0, 0 rispetto all'angolo in alto a sinistra
                    picImage.ScrollPosition = New Point(0, 0)
                Case eVisType.VectorialMap
                    Dim myScaleFact As Double
                    Try
                        ' The larger units-per-pixel ratio makes the full extent fit, e.g. an
                        ' extent of 10000x5000 in a panel of 800x600 gives max(12.5, 8.33) = 12.5.
                        myScaleFact = Math.Max((mVectMinMaxXY.maxX - mVectMinMaxXY.minX) / picImage.Width, (mVectMinMaxXY.maxY - mVectMinMaxXY.minY) / picImage.Height)
                        If myScaleFact < cScaleFactorMin Then myScaleFact = cScaleFactorMin
                        If myScaleFact > cScaleFactorMax Then myScaleFact = cScaleFactorMax
                    Catch exOverflow As OverflowException
                        Me.Cursor = Cursors.Default
                        MessageBox.Show(Messages.ScaleOutRange, Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Information)
                        Exit Sub
                    End Try
                    SetScale(myScaleFact)
                    ' Resetting the vector scroll shows the map from its top-left corner, like the
                    ' raster branch.
                    mVectMapScrollPix = New Point(0, 0)
                Case eVisType.WebMap
            End Select

        Catch ex As Exception
            FatalError(New ErrorMessage(ex))
            End
        Finally
            DrawLayers(picImage, True, True, True, True, True, True, True)
        End Try
    End Sub

    Friend Sub mnuZoomSel()
        Try
            ' Zooming is left to ZoomToSelectedObject; this wrapper adds only error handling and
            ' the redraw.
            ZoomToSelectedObject()
        Catch ex As Exception
            FatalError(New ErrorMessage(ex))
            End
        Finally
            DrawLayers(picImage, True, True, True, True, True, True, True)
        End Try
    End Sub

    ''' <summary>
    ''' Applies a preset from the table for the current mode: gMapZoomWeb for web maps, gMapZoomRast
    ''' for raster, gMapZoomVect for vectorial. lItem is a 0-based index; values above the table's
    ''' upper bound change nothing. The checks on all 17 zoom menu items are cleared, and none is
    ''' set again here.
    ''' </summary>
    Friend Sub mnuZoomItem(lItem As Integer)
        Try
            ' Set the zoom factor
            frmMdi.mnuZoomItem01.Checked = False
            frmMdi.mnuZoomItem02.Checked = False
            frmMdi.mnuZoomItem03.Checked = False
            frmMdi.mnuZoomItem04.Checked = False
            frmMdi.mnuZoomItem05.Checked = False
            frmMdi.mnuZoomItem06.Checked = False
            frmMdi.mnuZoomItem07.Checked = False
            frmMdi.mnuZoomItem08.Checked = False
            frmMdi.mnuZoomItem09.Checked = False
            frmMdi.mnuZoomItem10.Checked = False
            frmMdi.mnuZoomItem11.Checked = False
            frmMdi.mnuZoomItem12.Checked = False
            frmMdi.mnuZoomItem13.Checked = False
            frmMdi.mnuZoomItem14.Checked = False
            frmMdi.mnuZoomItem15.Checked = False
            frmMdi.mnuZoomItem16.Checked = False
            frmMdi.mnuZoomItem17.Checked = False

            Select Case mVisualization
                Case eVisType.WebMap
                    If lItem <= UBound(gMapZoomWeb) Then
                        mWebMapZoom = gMapZoomWeb(lItem)
                        WebMapCenterZoom(mWebMapClon, mWebMapClat, mWebMapZoom)
                    End If
                Case eVisType.RasterMap, eVisType.CalibrateNewMap, eVisType.CalibrateMap
                    If lItem <= UBound(gMapZoomRast) Then
                        Dim sZoomFactorOld As Double
                        sZoomFactorOld = mZoomFact
                        ' Raster presets are percentages, e.g. 50 becomes a zoom factor of 0.5.
                        If SetZoom(gMapZoomRast(lItem) / 100) Then SetZoomAutoscroll(sZoomFactorOld)
                    End If
                Case eVisType.VectorialMap
                    If lItem <= UBound(gMapZoomVect) Then
                        Dim sScaleFAct As Double
                        sScaleFAct = mScaleFact
                        ' Vector presets are used directly as the scale factor.
                        If SetScale(gMapZoomVect(lItem)) Then SetScaleAutoscroll(sScaleFAct)
                    End If
            End Select

        Catch ex As Exception
            FatalError(New ErrorMessage(ex))
            End
        Finally
            DrawLayers(picImage, True, True, True, True, True, True, True)
        End Try
    End Sub
    ''' <summary>
    ''' Each wrapper maps a 1-based menu item to the 0-based preset index, e.g. item 01 uses index
    ''' 0.
    ''' </summary>
    Friend Sub mnuZoomItem01()
        mnuZoomItem(0)
    End Sub
    Friend Sub mnuZoomItem02()
        mnuZoomItem(1)
    End Sub
    Friend Sub mnuZoomItem03()
        mnuZoomItem(2)
    End Sub
    Friend Sub mnuZoomItem04()
        mnuZoomItem(3)
    End Sub
    Friend Sub mnuZoomItem05()
        mnuZoomItem(4)
    End Sub
    Friend Sub mnuZoomItem06()
        mnuZoomItem(5)
    End Sub
    Friend Sub mnuZoomItem07()
        mnuZoomItem(6)
    End Sub
    Friend Sub mnuZoomItem08()
        mnuZoomItem(7)
    End Sub
    Friend Sub mnuZoomItem09()
        mnuZoomItem(8)
    End Sub
    Friend Sub mnuZoomItem10()
        mnuZoomItem(9)
    End Sub
    Friend Sub mnuZoomItem11()
        mnuZoomItem(10)
    End Sub
    Friend Sub mnuZoomItem12()
        mnuZoomItem(11)
    End Sub
    Friend Sub mnuZoomItem13()
        mnuZoomItem(12)
    End Sub
    Friend Sub mnuZoomItem14()
        mnuZoomItem(13)
    End Sub
    Friend Sub mnuZoomItem15()
        mnuZoomItem(14)
    End Sub
    Friend Sub mnuZoomItem16()
        mnuZoomItem(15)
    End Sub
    Friend Sub mnuZoomItem17()
        mnuZoomItem(16)
    End Sub

#End Region

    ''' <summary>
    ''' Set the zoom of the picture with the Max Divider to be not over the system limits
    ''' </summary>
    ''' <returns>True if the zoom was set, False if no map is loaded</returns>
    ''' <remarks></remarks>
    Private Function SetZoom(ByVal lZoomFact As Double) As Boolean
        ' Returns False when no map is loaded. Otherwise the factor is clamped in stages, each
        ' showing a message: to cZoomFactorMin..cZoomFactorMax, then to 0.2 without a valid
        ' license, and for non-ECW images to the size limit. The result is then stored in
        ' mZoomFact and picImage.
        Try
            If IsNothing(mMap) Then
                ' Uninitialized graphic class
                Return False
            End If

            Me.Cursor = Cursors.WaitCursor

            ' Check the zoom range limits
            If lZoomFact < cZoomFactorMin Or lZoomFact > cZoomFactorMax Then
                Me.Cursor = Cursors.Default
                MessageBox.Show(Messages.ZoomOutRange, Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Information)
                If lZoomFact < cZoomFactorMin Then lZoomFact = cZoomFactorMin
                If lZoomFact > cZoomFactorMax Then lZoomFact = cZoomFactorMax
            End If

            ' Check if the license allow to extends the Zoom
            If lZoomFact > 0.2 AndAlso Not LicenseIsValid4(gLicenseKey, GetMachineCode()) Then
                lZoomFact = 0.2
                Me.Cursor = Cursors.Default
                ShowLicenseMessage(Messages.ZoomLimitedInTrial.Replace("{0}", (0.2).ToString), Me.Text)
            End If

            If Not picImage.IsEcwImage Then ' It checks if the picture is an ECW, in that case no limit to the zooming
                ' The form size divided by the factor is checked against cZoomMaxWidthHeight; a
                ' form 1000 wide at 0.05 gives 20000. When the limit is exceeded, the factor
                ' becomes the smallest one that keeps both dimensions within it.
                If CInt(MyBase.Width / lZoomFact) > cZoomMaxWidthHeight Or CInt(MyBase.Height / lZoomFact) > cZoomMaxWidthHeight Then
                    Me.Cursor = Cursors.Default
                    MessageBox.Show(Messages.ZoomOutRange, Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Information)
                    lZoomFact = Math.Max(MyBase.Width / cZoomMaxWidthHeight, MyBase.Height / cZoomMaxWidthHeight)
                End If
            End If

            ' mRastMapSizePix must be set before returning, because SetZoomAutoscroll uses it as
            ' the scroll bound.
            mRastMapSizePix = New Size(picImage.ImageSize.Width * lZoomFact, picImage.ImageSize.Height * lZoomFact)

            ' Set the zoom
            mZoomFact = lZoomFact
            If mVisualization = eVisType.RasterMap Then
                ' mScaleFact follows the zoom only in RasterMap; the calibration modes leave it as
                ' it was.
                mScaleFact = Cartography.FunctionsMap.GetMapMtPixel(mMap) / lZoomFact
            End If
            picImage.ZoomFactor = lZoomFact
            Return True
        Catch ex As Exception
            FatalError(New ErrorMessage(ex))
            End
        Finally
            ' Finally restores the default cursor on every path, including the successful return.
            Me.Cursor = Cursors.Default
        End Try
    End Function

    ''' <summary>
    ''' Adjust the autoscroll
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub SetZoomAutoscroll(ByVal lOldZoomFact As Double)
        ' Rescales the scroll by r = new zoom / old zoom and keeps the view centre fixed: new =
        ' old·r - (W - W·r)/2. With W 800, old 1000 and r 1.2 this gives 1200 + 80 = 1280. The old
        ' centre 1400 becomes 1680, and 1680 - 400 = 1280. It relies on mZoomFact and
        ' mRastMapSizePix already being updated by SetZoom.
        Try
            ' Maintains the same scroll position according to the precedent zoom value
            Dim sPoint As Point
            sPoint = New Point(picImage.ScrollPosition.X * mZoomFact / lOldZoomFact, picImage.ScrollPosition.Y * mZoomFact / lOldZoomFact)
            sPoint.X = sPoint.X - (picImage.Width - picImage.Width * mZoomFact / lOldZoomFact) / 2
            sPoint.Y = sPoint.Y - (picImage.Height - picImage.Height * mZoomFact / lOldZoomFact) / 2
            ' The result is clamped by MapScrollBounds to the new raster pixel size, so zooming
            ' near an edge cannot scroll past the map.
            picImage.ScrollPosition = MapScrollBounds(sPoint, mRastMapSizePix)
        Catch ex As Exception
            FatalError(New ErrorMessage(ex))
            End
        End Try
    End Sub

#End Region

End Class
