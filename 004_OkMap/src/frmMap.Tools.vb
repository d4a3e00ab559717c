Imports System.IO
Imports Cartography
Imports WinForm

''' <summary>
''' The controls of the map tools panel (pnlMapTiling): tiling, north-up rotation, crop, resize,
''' warp (GDAL's gdalwarp) and merge. Each Save runs the FunctionsMap job on the open raster map
''' and writes the result as a new OkMap map with its image.
''' </summary>
Partial Public Class frmMap

    ''' <summary>Tile sides move by this many pixels for each step of trkTilWidth / trkTilHeight.</summary>
    Private Const cTilSizeStep As Integer = 32

    ''' <summary>
    ''' Set once InitMapTiling has run, so the panel is filled only the first time it opens.
    ''' TilesChanged does nothing until this is set, because the tile size boxes and track bars hold
    ''' no values before then.
    ''' </summary>
    Private mToolsInit As Boolean
    ''' <summary>
    ''' Projection presets behind cboWarProjectionPreset. It is kept as a field so that
    ''' cboWarColumn_SelectedValueChanged can change its Filter later. It stays Nothing until
    ''' InitMapTiling runs, which is why that handler checks for Nothing.
    ''' </summary>
    Private mWarPresets As BindingSource

#Region "Panel"

    ''' <summary>Fills the panel from the preferences and the open map, the first time it opens.</summary>
    Private Sub InitMapTiling()
        ' A later open keeps whatever the user last set on every page.
        If mToolsInit Then Exit Sub
        mToolsInit = True
        ' Setting Text, Value and SelectedIndex below raises the change handlers. Those that check
        ' mNoFireEvents return at once, so nothing is recomputed halfway through filling. The
        ' Finally clears the flag even if filling fails.
        mNoFireEvents = True
        Try
            ' The format is upper-cased so that it matches the combo items and the cJpg comparison
            ' used here and in cboImageFormat_SelectedIndexChanged.
            Dim lFormat As String = App.gPreferences.tiling.tilImageFormat.ToUpper
            For Each lCbo As ComboBox In {cboTilImageFormat, cboNorImageFormat, cboCroImageFormat, cboResImageFormat, cboWarImageFormat, cboMerImageFormat}
                lCbo.Text = lFormat
            Next
            For Each lNum As NumericUpDown In {numTilJpegQuality, numNorJpegQuality, numCroJpegQuality, numResJpegQuality, numWarJpegQuality, numMerJpegQuality}
                lNum.Value = App.gPreferences.tiling.tilJpegQuality
                ' The JPEG quality box is usable only while the format is JPG. The same rule is
                ' kept afterwards by cboImageFormat_SelectedIndexChanged.
                lNum.Enabled = (lFormat = cJpg)
            Next
            For Each lCbo As ComboBox In {cboTilResizeFilter, cboResResizeFilter, cboMerResizeFilter}
                lCbo.Text = App.gPreferences.tiling.tilResizeFilter
            Next
            cboTilScaleJnx.Text = App.gPreferences.tiling.tilScaleJnx
            numTilTransparency.Value = App.gPreferences.tiling.tilTransparency
            numTilDrawOrder.Value = App.gPreferences.tiling.tilDrawOrder
            numTilZoomMin.Value = App.gPreferences.tiling.tilZoomMin
            numTilZoomMax.Value = App.gPreferences.tiling.tilZoomMax
            txtTilTitle.Text = mMap.metadata.name
            ' The track bars count steps of cTilSizeStep pixels, so a 256-pixel tile is step 256 \
            ' 32 = 8. The text boxes hold the exact pixel size.
            trkTilWidth.Value = 256 \ cTilSizeStep
            trkTilHeight.Value = 256 \ cTilSizeStep
            txtTilWidth.Text = "256"
            txtTilHeight.Text = "256"
            ' Scale track bars read as a percentage. Dividing by cStepMapMove turns them into a
            ' factor, so starting at cStepMapMove means a factor of 1, the map's own size.
            trkTilImgScale.Value = cStepMapMove
            trkResImgScale.Value = cStepMapMove
            lblTilAdvise.Text = ""
            cboTilOutput.SelectedIndex = 0
            For Each lNum As NumericUpDown In {numCroImgLeft, numCroImgWidth}
                ' The left edge and width cannot pass the image width, and the boxes below do the
                ' same for the top edge and height. numCroImg_ValueChanged still trims a
                ' left-plus-width that overflows.
                lNum.Maximum = mMap.size.width
            Next
            For Each lNum As NumericUpDown In {numCroImgTop, numCroImgHeight}
                lNum.Maximum = mMap.size.height
            Next

            ' The projection presets gdalwarp can reach (by EPSG code), filtered on a chosen column.
            Dim lTable As New DataTable
            lTable.Columns.Add("Name", GetType(String))
            lTable.Columns.Add("IdProjectionPreset", GetType(Integer))
            lTable.Columns.Add("Area", GetType(String))
            lTable.Columns.Add("Datum", GetType(String))
            lTable.Columns.Add("ProjectionName", GetType(String))
            lTable.Columns.Add("Deprecated", GetType(Boolean))
            For Each lPreset As XsdProjectionPresets.projectionPresetType In Cartography.App.gProjectionPresets.projectionPresetCollection
                lTable.Rows.Add(lPreset.name, lPreset.idProjectionPreset, lPreset.area, lPreset.datum, lPreset.projection.name, lPreset.deprecated)
            Next
            ' Presets are listed sorted by name. The BindingSource is kept so that its Filter can
            ' be changed without rebuilding the table.
            mWarPresets = New BindingSource With {.DataSource = lTable, .Sort = "Name"}
            ' Owner draw lets cboWarProjectionPreset_DrawItem colour deprecated presets using the
            ' Deprecated column.
            cboWarProjectionPreset.DrawMode = DrawMode.OwnerDrawFixed
            cboWarProjectionPreset.DataSource = mWarPresets
            cboWarProjectionPreset.DisplayMember = "Name"
            ' The value is the name, and cmdWarSave_Click looks the preset up again by the combo's
            ' text.
            cboWarProjectionPreset.ValueMember = "Name"
            Dim lColumns As New DataTable
            lColumns.Columns.Add("Caption", GetType(String))
            lColumns.Columns.Add("Field", GetType(String))
            lColumns.Rows.Add(My.Resources.Messages.ProjPreName, "Name")
            lColumns.Rows.Add(My.Resources.Messages.ProjPreEPSG, "IdProjectionPreset")
            lColumns.Rows.Add(My.Resources.Messages.ProjPreArea, "Area")
            lColumns.Rows.Add(My.Resources.Messages.ProjPreDatum, "Datum")
            lColumns.Rows.Add(My.Resources.Messages.ProjPreProjection, "ProjectionName")
            ' Each row pairs a caption with the preset table column it filters. The Field value
            ' goes straight into the filter expression, so it must match a column name added
            ' above.
            cboWarColumn.DataSource = lColumns
            cboWarColumn.DisplayMember = "Caption"
            cboWarColumn.ValueMember = "Field"
        Finally
            mNoFireEvents = False
        End Try
        ' Called directly because its handler was muted during filling. It also runs TilesChanged,
        ' which now passes its mToolsInit guard, so the tile counts and the selection are built
        ' here.
        TilOutputChanged()
        ResImgScaleChanged()
    End Sub

    ''' <summary>Closes the tools panel; the map takes the whole window again.</summary>
    Private Sub CloseMapTiling()
        ' Clearing the crop area keeps it from being drawn over the map once the panel is gone.
        mFlCropArea = False
        mCropAreaAbs = Rectangle.Empty
        pnlMapTiling.Visible = False
        SplitContainer1.Panel2Collapsed = True
        ' A full redraw removes the tile grid and crop overlay from picImage.
        DrawLayers(picImage, True, True, True, True, True, True, True)
    End Sub

    ''' <summary>
    ''' One handler serves the Cancel button of every page. As in the other handlers, an unexpected
    ''' error is reported as fatal and End closes the program.
    ''' </summary>
    Private Sub cmdToolsCancel_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmdTilCancel.Click, cmdNorCancel.Click, cmdCroCancel.Click,
        cmdResCancel.Click, cmdWarCancel.Click, cmdMerCancel.Click
        Try
            CloseMapTiling()
        Catch ex As Exception
            App.FatalError(New ErrorMessage(ex))
            End
        End Try
    End Sub

    ''' <summary>The JPEG quality counts only for JPG images.</summary>
    Private Sub cboImageFormat_SelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs) Handles cboTilImageFormat.SelectedIndexChanged,
        cboNorImageFormat.SelectedIndexChanged, cboCroImageFormat.SelectedIndexChanged, cboResImageFormat.SelectedIndexChanged,
        cboWarImageFormat.SelectedIndexChanged, cboMerImageFormat.SelectedIndexChanged
        Try
            Dim lCbo As ComboBox = CType(sender, ComboBox)
            ' The quality box is found by the naming pattern, for example cboCroImageFormat →
            ' numCroJpegQuality, among the combo's own parent's controls. A renamed or moved
            ' control gives Nothing here, and the error ends in FatalError.
            Dim lNum As NumericUpDown = CType(lCbo.Parent.Controls(lCbo.Name.Replace("cbo", "num").Replace("ImageFormat", "JpegQuality")), NumericUpDown)
            lNum.Enabled = (lCbo.Text = cJpg)
        Catch ex As Exception
            App.FatalError(New ErrorMessage(ex))
            End
        End Try
    End Sub

    ''' <summary>
    ''' Saves the image and map a tool made as a new OkMap map (the image beside it, in the page's
    ''' format); True when it was written.
    ''' </summary>
    Private Function SaveToolResult(ByVal lMap As XsdMap.map, ByVal lImage As ImgFreeimage.ImgFreeimage, ByVal lFormat As String, ByVal lJpegQuality As Integer, ByVal lSuffix As String) As Boolean
        SaveFileDialog1.Title = My.Resources.Messages.SaveMap
        ' Proposes the open map's name plus the tool's suffix, for example "area.okm" with "_crop"
        ' becomes "area_crop".
        SaveFileDialog1.FileName = App.FileNoExt(Path.GetFileName(mFileName)) & lSuffix
        SaveFileDialog1.InitialDirectory = App.gInitDirMap
        SaveFileDialog1.Filter = "OkMap (*" & App.cExtOkm & ")|*" & App.cExtOkm
        SaveFileDialog1.DefaultExt = App.cExtOkm.Substring(1)
        SaveFileDialog1.OverwritePrompt = True
        SaveFileDialog1.AddExtension = True
        If SaveFileDialog1.ShowDialog <> DialogResult.OK Then Return False
        ' The chosen folder becomes the starting folder for the next map dialog.
        App.gInitDirMap = New FileInfo(SaveFileDialog1.FileName).DirectoryName
        ' The image takes the map file's name with the format as its extension, for example
        ' "area_crop.okm" with JPG gives "area_crop.jpg" in the same folder.
        Dim lImageFile As String = App.FileNoExt(SaveFileDialog1.FileName) & "." & lFormat.ToLower
        ' The image is written before the map. A failure throws, and RunTool shows the message, so
        ' no map is written that points to a missing image.
        If Not lImage.Save(lImageFile, 0, lJpegQuality) Then Throw New Exception(My.Resources.Messages.UnableSaveImage.Replace("{0}", lImageFile))
        ' Only the file name is stored, so the map finds its image beside it in the same folder.
        lMap.filename = Path.GetFileName(lImageFile)
        ' A throw-away PictureBoxPlus is handed to SaveMapToOkMap and disposed right after.
        Using lPic As New PictureBoxPlus
            FunctionsMapSave.SaveMapToOkMap(lMap, lPic, SaveFileDialog1.FileName)
        End Using
        ' False only when the user cancels the dialog. Write errors arrive as exceptions.
        Return True
    End Function

    ''' <summary>Runs one tool's job and saves its result, with the panel disabled meanwhile.</summary>
    Private Sub RunTool(ByVal lJob As Func(Of (XsdMap.map, ImgFreeimage.ImgFreeimage)), ByVal lFormat As String, ByVal lJpegQuality As Integer, ByVal lSuffix As String)
        ' Starts as a tuple of Nothings so that the Finally can test lImage even when the job
        ' throws before returning.
        Dim lResult As (lMap As XsdMap.map, lImage As ImgFreeimage.ImgFreeimage) = Nothing
        Try
            Cursor = Cursors.WaitCursor
            SetControlsMapTiling(False)
            ' The job runs here on the UI thread, so the window does not respond until it ends.
            ' The wait cursor and disabled panel show this.
            lResult = lJob()
            ' The normal cursor returns before the save dialog opens.
            Cursor = Cursors.Default
            If SaveToolResult(lResult.lMap, lResult.lImage, lFormat, lJpegQuality, lSuffix) Then
                MessageBox.Show(My.Resources.Messages.OperationOk, Text, MessageBoxButtons.OK, MessageBoxIcon.Information)
            End If
        Catch ex As Exception
            Cursor = Cursors.Default
            MessageBox.Show(ex.Message, Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
        Finally
            ' The result image is disposed whether it was saved, cancelled or the save failed. The
            ' map object is not disposed here.
            If Not IsNothing(lResult.lImage) Then lResult.lImage.Dispose()
            SetControlsMapTiling(True)
            Cursor = Cursors.Default
        End Try
    End Sub

#End Region

#Region "Tiling"

    ''' <summary>The tile counts of the scaled image; every tile is selected again.</summary>
    Private Sub TilesChanged()
        ' Works from the texts, not the track bars, because typed sizes need not be multiples of
        ' cTilSizeStep.
        If mNoFireEvents OrElse Not mToolsInit Then Exit Sub
        Dim lW As Integer = CInt(txtTilWidth.Text)
        Dim lH As Integer = CInt(txtTilHeight.Text)
        ' Example: a map 1000 pixels wide at factor 1 with 256-pixel tiles needs 1000 / 256 = 3.9,
        ' rounded up to 4 columns. The last column is only partly filled.
        Dim lNumW As Integer = CInt(Math.Ceiling(mMap.size.width * trkTilImgScale.Value / cStepMapMove / lW))
        Dim lNumH As Integer = CInt(Math.Ceiling(mMap.size.height * trkTilImgScale.Value / cStepMapMove / lH))
        lblTilesNumWidth.Text = lNumW.ToString
        lblTilesNumHeight.Text = lNumH.ToString
        lblTilImgScale.Text = trkTilImgScale.Value.ToString & "%"
        ' Any change of tile size, scale or output rebuilds the selection with every tile
        ' selected, so tiles picked by hand are lost.
        mTilesSelected = New BitArray(lNumW * lNumH, True)
        DrawLayers(picImage, True, True, True, True, True, True, True)
    End Sub

    ''' <summary>Each output uses its own options; OruxMaps and TwoNav take every tile.</summary>
    Private Sub TilOutputChanged()
        Dim lOutput As String = cboTilOutput.Text
        ' Outputs are recognised by the start of their text, so a renamed combo item changes which
        ' options are enabled.
        Dim lJnx As Boolean = lOutput.StartsWith("JNX")
        Dim lKmz As Boolean = lOutput.StartsWith("Garmin") OrElse lOutput.StartsWith("Google")
        ' These two outputs always take the whole map, so the select and unselect buttons are
        ' switched off for them.
        Dim lAll As Boolean = (lOutput = "OruxMaps" OrElse lOutput = "CompeGPS TwoNav")
        ' Only JNX uses the ID, title and scale, and it does not offer the image format choice.
        numTilID.Enabled = lJnx : txtTilTitle.Enabled = lJnx : cboTilScaleJnx.Enabled = lJnx
        cboTilImageFormat.Enabled = Not lJnx
        numTilTransparency.Enabled = lKmz
        numTilDrawOrder.Enabled = lKmz OrElse lJnx
        numTilZoomMin.Enabled = (lOutput = "TomTom") : numTilZoomMax.Enabled = (lOutput = "TomTom")
        cmdTilSelectAll.Enabled = Not lAll : cmdTilUnSelectAll.Enabled = Not lAll
        TilesChanged()
    End Sub

    Private Sub cboTilOutput_SelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs) Handles cboTilOutput.SelectedIndexChanged
        Try
            ' Skips the change raised by InitMapTiling setting SelectedIndex. InitMapTiling then
            ' calls TilOutputChanged itself.
            If mNoFireEvents Then Exit Sub
            TilOutputChanged()
        Catch ex As Exception
            App.FatalError(New ErrorMessage(ex))
            End
        End Try
    End Sub

    Private Sub chkTilViewTiles_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles chkTilViewTiles.CheckedChanged
        Try
            DrawLayers(picImage, True, True, True, True, True, True, True)
        Catch ex As Exception
            App.FatalError(New ErrorMessage(ex))
            End
        End Try
    End Sub

    Private Sub cmdTilSelectAll_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmdTilSelectAll.Click, cmdTilUnSelectAll.Click
        Try
            ' One handler serves both buttons, and the sender decides whether every bit is set or
            ' cleared.
            mTilesSelected.SetAll(sender Is cmdTilSelectAll)
            DrawLayers(picImage, True, True, True, True, True, True, True)
        Catch ex As Exception
            App.FatalError(New ErrorMessage(ex))
            End
        End Try
    End Sub

    ''' <summary>Shrinks the tiles, keeping their number, so that the last row and column are not mostly empty.</summary>
    Private Sub cmdTilOptimize_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmdTilOptimize.Click
        Try
            ' Keeps the tile count and spreads the width evenly. Example: 1000 pixels over 4
            ' columns becomes ceiling(1000 / 4) = 250-pixel tiles instead of 256, still 4 tiles
            ' with no mostly empty last column.
            txtTilWidth.Text = CInt(Math.Ceiling(mMap.size.width * trkTilImgScale.Value / cStepMapMove / CInt(lblTilesNumWidth.Text))).ToString
            txtTilHeight.Text = CInt(Math.Ceiling(mMap.size.height * trkTilImgScale.Value / cStepMapMove / CInt(lblTilesNumHeight.Text))).ToString
            ' Recounting with the new size gives back the same counts and selects every tile
            ' again.
            TilesChanged()
        Catch ex As Exception
            App.FatalError(New ErrorMessage(ex))
            End
        End Try
    End Sub

    Private Sub trkTilSize_Scroll(ByVal sender As Object, ByVal e As EventArgs) Handles trkTilWidth.Scroll, trkTilHeight.Scroll, trkTilImgScale.Scroll
        Try
            ' Only the moved bar writes its size. Moving the image scale bar just recounts the
            ' tiles.
            If sender Is trkTilWidth Then txtTilWidth.Text = (trkTilWidth.Value * cTilSizeStep).ToString
            If sender Is trkTilHeight Then txtTilHeight.Text = (trkTilHeight.Value * cTilSizeStep).ToString
            TilesChanged()
        Catch ex As Exception
            App.FatalError(New ErrorMessage(ex))
            End
        End Try
    End Sub

    ''' <summary>Tile sides take digits only.</summary>
    Private Sub txtTilSize_KeyPress(ByVal sender As Object, ByVal e As KeyPressEventArgs) Handles txtTilWidth.KeyPress, txtTilHeight.KeyPress
        ' Control characters are let through so that Backspace and similar keys keep working.
        If Not Char.IsDigit(e.KeyChar) AndAlso Not Char.IsControl(e.KeyChar) Then e.Handled = True
    End Sub

    ''' <summary>A typed tile side (at least 1 pixel) moves its track bar to the nearest step.</summary>
    Private Sub txtTilSize_Leave(ByVal sender As Object, ByVal e As EventArgs) Handles txtTilWidth.Leave, txtTilHeight.Leave
        Try
            Dim lTxt As TextBox = CType(sender, TextBox)
            Dim lTrk As TrackBar = If(sender Is txtTilWidth, trkTilWidth, trkTilHeight)
            Dim lSize As Integer = 0
            ' Empty or non-numeric text leaves lSize at 0, which the next line replaces.
            Integer.TryParse(lTxt.Text, lSize)
            ' A size below 1 falls back to the track bar's current step, for example step 8 gives
            ' 256.
            If lSize < 1 Then lSize = lTrk.Value * cTilSizeStep
            lTxt.Text = lSize.ToString
            ' The bar moves to the step at or below the typed size, within the bar's range. For
            ' example, 100 gives step 3 (96 pixels), but the box keeps 100, and TilesChanged uses
            ' 100.
            lTrk.Value = Math.Min(Math.Max(lSize \ cTilSizeStep, lTrk.Minimum), lTrk.Maximum)
            TilesChanged()
        Catch ex As Exception
            App.FatalError(New ErrorMessage(ex))
            End
        End Try
    End Sub

#End Region

#Region "North up"

    Private Sub cmdNorSave_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmdNorSave.Click
        RunTool(Function()
                            ' Rotates the whole map to the angle typed in degrees. The lambda runs
                            ' inside RunTool, which handles the wait cursor, errors and saving.
                            Dim lOriented As FunctionsMap.OrientedMap = FunctionsMap.OrientateMap(picImage, mMap, numNorDestinationAngleDeg.Value)
                            Return (lOriented.lMap, lOriented.lImage)
                        End Function, cboNorImageFormat.Text, CInt(numNorJpegQuality.Value), "_north")
    End Sub

#End Region

#Region "Crop"

    ''' <summary>The crop area follows its four boxes (image pixels).</summary>
    Private Sub numCroImg_ValueChanged(ByVal sender As Object, ByVal e As EventArgs) Handles numCroImgLeft.ValueChanged, numCroImgTop.ValueChanged,
        numCroImgWidth.ValueChanged, numCroImgHeight.ValueChanged
        Try
            ' Skipped while InitMapTiling fills the panel.
            If mNoFireEvents Then Exit Sub
            mCropAreaAbs = New Rectangle(CInt(numCroImgLeft.Value), CInt(numCroImgTop.Value), CInt(numCroImgWidth.Value), CInt(numCroImgHeight.Value))
            ' A right edge beyond the image is trimmed. For example, on a 1000-pixel-wide map,
            ' left 900 with width 300 becomes width 100.
            If mCropAreaAbs.Right > mMap.size.width Then mCropAreaAbs.Width = mMap.size.width - mCropAreaAbs.X
            If mCropAreaAbs.Bottom > mMap.size.height Then mCropAreaAbs.Height = mMap.size.height - mCropAreaAbs.Y
            ' A zero width or height (for example left equal to the image width) leaves no crop
            ' area and disables Save.
            mFlCropArea = mCropAreaAbs.Width > 0 AndAlso mCropAreaAbs.Height > 0
            cmdCroSave.Enabled = mFlCropArea
            ' CalcCropAreaRel derives the relative crop area from mCropAreaAbs, so it runs after
            ' the trimming above. Only the crop layer is then redrawn.
            CalcCropAreaRel()
            DrawLayers(picImage, False, False, False, False, False, True, False)
        Catch ex As Exception
            App.FatalError(New ErrorMessage(ex))
            End
        End Try
    End Sub

    ''' <summary>A corner of the crop area given by its coordinates.</summary>
    Private Sub cmdCroCoord_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmdCroCoordTL.Click, cmdCroCoordBR.Click
        Try
            Dim lFrmCoord As New frmSelectCoord
            lFrmCoord.mDatumRif = mMapDatum
            lFrmCoord.mDatumMet = mMapDatum
            lFrmCoord.mProjectionMet = mMap.projectionPreset.projection
            ' Double.MinValue marks "no coordinate". If it is still there after the dialog closes,
            ' the user chose none, and nothing changes.
            lFrmCoord.mLongitudeRad = Double.MinValue
            lFrmCoord.mLatitudeRad = Double.MinValue
            lFrmCoord.ShowDialog()
            If lFrmCoord.mLongitudeRad = Double.MinValue OrElse lFrmCoord.mLatitudeRad = Double.MinValue Then Exit Sub
            ' The chosen point is projected with the map's own datum and projection, then turned
            ' into an image pixel by DistToPix.
            Dim lMet As FunctionsCoord.CartMeters = New FunctionsCoord.GeoCoordRad(lFrmCoord.mLongitudeRad, lFrmCoord.mLatitudeRad, 0).ProjectionForward(mMapDatum, mMap.projectionPreset.projection)
            Dim lPix As Point = Cartography.Functions.DistToPix(1, lMet, New Point(0, 0), mMap)
            If sender Is cmdCroCoordTL Then
                ' The top-left corner sets the left and top edges, clamped to the image. Setting
                ' them raises numCroImg_ValueChanged, which updates the crop area.
                numCroImgLeft.Value = Math.Min(Math.Max(lPix.X, 0), numCroImgLeft.Maximum)
                numCroImgTop.Value = Math.Min(Math.Max(lPix.Y, 0), numCroImgTop.Maximum)
            Else
                ' The bottom-right corner is stored as a size measured from the current left and
                ' top edges, so pick the top-left corner first. A corner above or left of them
                ' gives 0 and disables Save.
                numCroImgWidth.Value = Math.Min(Math.Max(lPix.X - numCroImgLeft.Value, 0), numCroImgWidth.Maximum)
                numCroImgHeight.Value = Math.Min(Math.Max(lPix.Y - numCroImgTop.Value, 0), numCroImgHeight.Maximum)
            End If
        Catch ex As Exception
            App.FatalError(New ErrorMessage(ex))
            End
        End Try
    End Sub

    Private Sub cmdCroSave_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmdCroSave.Click
        RunTool(Function()
                            ' Crops to mCropAreaAbs as last set from the boxes. Save is enabled
                            ' only while that area has a positive width and height.
                            Dim lCropped As FunctionsMap.CroppedMap = FunctionsMap.CropMap(picImage, mMap, mCropAreaAbs)
                            Return (lCropped.lMap, lCropped.lImage)
                        End Function, cboCroImageFormat.Text, CInt(numCroJpegQuality.Value), "_crop")
    End Sub

#End Region

#Region "Resize"

    Private Sub ResImgScaleChanged()
        lblResImgScale.Text = trkResImgScale.Value.ToString & "%"
        ' Shows the resized size. For example, 1000 pixels at factor 0.5 gives 500. CInt rounds a
        ' half to the even number, so 1001 × 0.5 shows 500.
        lblResImgWidth.Text = CInt(mMap.size.width * trkResImgScale.Value / cStepMapMove).ToString
        lblResImgHeight.Text = CInt(mMap.size.height * trkResImgScale.Value / cStepMapMove).ToString
    End Sub

    Private Sub trkResImgScale_Scroll(ByVal sender As Object, ByVal e As EventArgs) Handles trkResImgScale.Scroll
        Try
            ResImgScaleChanged()
        Catch ex As Exception
            App.FatalError(New ErrorMessage(ex))
            End
        End Try
    End Sub

    Private Sub cmdResSave_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmdResSave.Click
        RunTool(Function()
                            ' The scale is passed as the raw track bar value, the same one the
                            ' labels divide by cStepMapMove.
                            Dim lResized As FunctionsMap.ResizedMap = FunctionsMap.ResizeMap(picImage, mMap, trkResImgScale.Value, cboResResizeFilter.Text)
                            Return (lResized.lMap, lResized.lImage)
                        End Function, cboResImageFormat.Text, CInt(numResJpegQuality.Value), "_resize")
    End Sub

#End Region

#Region "Warp"

    ''' <summary>The presets shown are those whose chosen column holds the filter text.</summary>
    Private Sub cboWarColumn_SelectedValueChanged(ByVal sender As Object, ByVal e As EventArgs) Handles cboWarColumn.SelectedValueChanged, txtWarFilter.TextChanged
        Try
            ' Also raised while InitMapTiling binds the combo, before a column is selected. Those
            ' calls are ignored.
            If IsNothing(mWarPresets) OrElse IsNothing(cboWarColumn.SelectedValue) Then Exit Sub
            ' The old filter is removed first, so empty filter text shows every preset.
            mWarPresets.RemoveFilter()
            If txtWarFilter.Text <> "" Then
                ' The column is converted to text so that numeric EPSG codes match a substring
                ' too. Quotes are doubled, and [, ], * and % are wrapped in brackets so they match
                ' literally. For example, "50%" becomes "50[%]", giving "like '*50[%]*'".
                mWarPresets.Filter = "convert([" & cboWarColumn.SelectedValue.ToString & "], 'System.String') like '*" & System.Text.RegularExpressions.Regex.Replace(txtWarFilter.Text.Replace("'", "''"), "[\[\]*%]", "[$0]") & "*'"
            End If
        Catch ex As Exception
            App.FatalError(New ErrorMessage(ex))
            End
        End Try
    End Sub

    ''' <summary>Deprecated presets are drawn in the theme's alert colour.</summary>
    Private Sub cboWarProjectionPreset_DrawItem(ByVal sender As Object, ByVal e As DrawItemEventArgs) Handles cboWarProjectionPreset.DrawItem
        Try
            ' An index of -1 (no item, such as an empty filtered list) has nothing to draw.
            If e.Index = -1 Then Exit Sub
            Dim lRow As DataRowView = CType(cboWarProjectionPreset.Items(e.Index), DataRowView)
            e.DrawBackground()
            ' Deprecated presets use the theme's alert colour, and the others the normal item
            ' colour.
            Using lBrush As New SolidBrush(If(CBool(lRow.Item("Deprecated")), GetAlertColor(App.gPreferences.general.theme), e.ForeColor))
                e.Graphics.DrawString(cboWarProjectionPreset.GetItemText(lRow), e.Font, lBrush, e.Bounds)
            End Using
            e.DrawFocusRectangle()
        Catch ex As Exception
            App.FatalError(New ErrorMessage(ex))
            End
        End Try
    End Sub

    ''' <summary>The label's text is the address of gdalwarp's manual.</summary>
    Private Sub lnkWarGdalWarp_LinkClicked(ByVal sender As Object, ByVal e As LinkLabelLinkClickedEventArgs) Handles lnkWarGdalWarp.LinkClicked
        Try
            lnkWarGdalWarp.LinkVisited = True
            ' Opens the label's text with the shell. If that fails, the user sees an error
            ' message, not a fatal error.
            Process.Start(lnkWarGdalWarp.Text)
        Catch ex As Exception
            MessageBox.Show(My.Resources.Messages.InvalidHref.Replace("{0}", lnkWarGdalWarp.Text), Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    Private Sub cmdWarSave_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmdWarSave.Click
        ' The preset is found by the name shown in the combo before the job starts, on the UI
        ' thread. The extra gdalwarp parameters are passed as typed.
        Dim lPreset As XsdProjectionPresets.projectionPresetType = Cartography.FunctionsXml.GetProjectionPresetByName(Cartography.App.gProjectionPresets, cboWarProjectionPreset.Text)
        RunTool(Function()
                            Dim lWarped As FunctionsMap.WarpedMap = FunctionsMap.WarpMap(picImage, mMap, lPreset, txtWarParams.Text)
                            Return (lWarped.lMap, lWarped.lImage)
                        End Function, cboWarImageFormat.Text, CInt(numWarJpegQuality.Value), "_warp")
    End Sub

#End Region

#Region "Merge"

    Private Sub cmdMerMapFilename_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmdMerMapFilename.Click
        Try
            OpenFileDialog1.Title = My.Resources.Messages.LoadMap
            OpenFileDialog1.FileName = ""
            OpenFileDialog1.InitialDirectory = App.gInitDirMap
            OpenFileDialog1.Filter = "OkMap (*" & App.cExtOkm & ")|*" & App.cExtOkm
            OpenFileDialog1.CheckFileExists = True
            OpenFileDialog1.Multiselect = False
            If OpenFileDialog1.ShowDialog() <> DialogResult.OK Then Exit Sub
            txtMerMapFilename.Text = OpenFileDialog1.FileName
        Catch ex As Exception
            App.FatalError(New ErrorMessage(ex))
            End
        End Try
    End Sub

    Private Sub cmdMerSave_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmdMerSave.Click
        RunTool(Function()
                            ' The second map is loaded from the chosen file in interactive mode.
                            ' Its image goes into a temporary PictureBoxPlus, which is disposed
                            ' once MergeMaps has returned.
                            Dim lOther As MapAndImage = FunctionsMapLoad.LoadMapFromOkMap(txtMerMapFilename.Text, FunctionsMapLoad.BatchModeType.Interactive)
                            Using lPic2 As New PictureBoxPlus
                                lPic2.LoadImage(lOther.lMapImage)
                                ' The open map and the loaded map are merged using the resize
                                ' filter chosen on this page. The merged map and image go back to
                                ' RunTool for saving.
                                Dim lMerged As FunctionsMap.MergedMap = FunctionsMap.MergeMaps(picImage, mMap, lPic2, lOther.lMap, cboMerResizeFilter.Text)
                                Return (lMerged.lMap, lMerged.lImage)
                            End Using
                        End Function, cboMerImageFormat.Text, CInt(numMerJpegQuality.Value), "_merge")
    End Sub

#End Region

End Class
