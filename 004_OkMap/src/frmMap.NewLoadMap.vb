' Creates or opens the map shown in this docked form: a new raster map awaiting calibration, a new
' vectorial map built through a five-page wizard, an existing map file sent to a loader chosen by
' its extension, or a vectorial map sized around loaded data. Each path clears the view state,
' fills mMap and mMapDatum, sets the title and the modified flag, and refreshes the MDI menus and
' file manager. While an existing map loads, progress events from FunctionsMapLoad open a floating
' progress form, and its stop button sets FunctionsMapLoad.mStop. The progress handler is attached
' just before the loader runs and detached in Finally. Errors while creating a map end the
' application, while errors while loading one only close the form after a message.
Imports System.IO
Imports WeifenLuo.WinFormsUI.Docking
Imports Cartography
Imports Cartography.FunctionsXml
Imports Cartography.FunctionsConv
Imports Cartography.XsdMap
Imports Cartography.XsdDistortionGrid
Imports Cartography.XsdDatums
Imports Cartography.XsdProjectionPresets
Imports Cartography.XsdForestFeatures
Imports WinForm

Partial Public Class frmMap
    Inherits WeifenLuo.WinFormsUI.Docking.DockContent

#Region "Dichiarazioni"

    ''' <summary>
    ''' Declared WithEvents so the Handles clause on frmShowProgressLoad_ProgressStop follows
    ''' whichever instance is assigned here; the progress handler creates it on demand and
    ''' LoadExistentMap closes it in its Finally block.
    ''' </summary>
    Private WithEvents frmShowProgressLoad As frmShowProgressStop

#End Region

#Region "Nuova Mappa"

    ''' <summary>
    ''' Loads the image in mFileName and switches to calibration mode, building a map that holds the
    ''' image's name and pixel size, a datum from gGpxDatum, default projection preset and grids,
    ''' and one empty reference point for the user to fill in.
    ''' </summary>
    Private Sub NewRasterMap()
        '***************************************************************
        'mFileName = name of file of the new map through which load it;
        '***************************************************************
        Dim lFileInfoMap As FileInfo
        Dim lGrefpnt As grefpntType
        Try
            Cursor = Cursors.WaitCursor

            ' This inner Try handles an unreadable image by itself: the user gets a message and
            ' the form closes without any map being built, while later failures reach the outer
            ' fatal handler.
            Try
                'carica immagine
                picImage.LoadImage(mFileName)
            Catch ex As Exception
                ' The cursor is reset before the message box so the dialog is not shown under the
                ' wait cursor.
                Me.Cursor = Cursors.Default
                MessageBox.Show(ex.Message, Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
                CloseFormDuringLoad()
                Exit Sub
            End Try

            'imposta info mappa
            mVisualization = eVisType.CalibrateNewMap
            ' Zoom, selection and mouse state from any earlier content are cleared so no stale
            ' rectangle or cursor carries into calibration mode.
            mZoomArea = Nothing
            mSelArea = Nothing
            mSelAreaSpecified = False
            mCurrentMouse = Nothing
            mCurrentCursor = Nothing

            ' mFileNameImg keeps the full image path, and the map file name is built from that
            ' path and cExtOkm.
            mFileNameImg = mFileName
            mFileNameMap = FileNoExt(mFileNameImg) & cExtOkm
            mView.ToolSelected = ToolType.Selection

            lFileInfoMap = New FileInfo(mFileNameImg)

            mMap = New map
            With mMap
                ' Only the file name is stored, without its directory; LoadExistentMap later
                ' resolves mMap.filename against the directory of the map file.
                .filename = lFileInfoMap.Name
                .size.width = picImage.ImageSize.Width
                .size.height = picImage.ImageSize.Height
                '
                .datum = Cartography.FunctionsMap.CopyDatum(gGpxDatum)
                '
                .projectionPreset = SetProjectionPresetDefault()
                '
                .gridGeo = SetGridGeoDefault()
                .gridMet = SetGridMetDefault()
                '
            End With
            ' mMapDatum is the entry of the global gDatums list with the map datum's id;
            ' SetCalibrationControls passes it to the coordinate box as both reference and metric
            ' datum.
            mMapDatum = GetDatumById(gDatums, mMap.datum.idDatum)
            ' A single reference point with every field set to Nothing is added, so the
            ' calibration point list has exactly one entry, "1", for the user to fill in.
            lGrefpnt = New grefpntType
            With lGrefpnt
                .x = Nothing
                .y = Nothing
                .lon = Nothing
                .lat = Nothing
            End With
            mMap.gref.grefpntCollection.Add(lGrefpnt)

            'imposta info coordinate
            SetCalibrationControls()

            ' A new raster map starts with no vector part.
            mMap.vect = Nothing

            'imposta info visualizzazione mappa
            mnuZoomFit()
            ResizeSplitter()

            ' The tiling panel is hidden and the calibration panel is shown in front, with the
            ' splitter's second panel expanded; ResizePanel then runs on the new layout.
            pnlMapTiling.Visible = False
            pnlCalibrate.Visible = True
            pnlCalibrate.BringToFront()
            SplitContainer1.Panel2Collapsed = False
            ResizePanel()
            frmMdi.StatusbarMapTooltip()
            Me.Text = New FileInfo(mFileName).Name
            ToolTipText = mFileName

            ' An unsaved new map counts as modified.
            mFlModMap = True

            frmMdi.SetMenuMdi(True)
            frmMdi.RefreshFileManager()

        Catch ex As Exception
            ' Any failure other than the image load is reported and then End terminates the
            ' application.
            FatalError(New ErrorMessage(ex))
            End
        Finally
            Cursor = Cursors.Default
        End Try
    End Sub


    ''' <summary>
    ''' The calibration panel's datum and projection labels, coordinate box and point list, for the
    ''' map being calibrated (a new raster map, or a map modified).
    ''' </summary>
    Private Sub SetCalibrationControls()
        lblDatum.Text = mMap.datum.name
        lblProjection.Text = mMap.projectionPreset.projection.name

        ' The box is editable (OnlyRead False) and takes its display settings, decimals and proxy
        ' from the global preferences, with the map projection used for metric coordinates.
        With cntCoordinate
            .TabSelected = gPreferences.general.defBoxCoordTab
            .DefNorthSouth = gPreferences.general.defNorthSouth
            .DefEastWest = gPreferences.general.defEastWest
            .OnlyRead = False
            .Theme = gPreferences.general.theme
            .DatumRif = mMapDatum
            .DatumMet = mMapDatum
            .ProjectionMet = mMap.projectionPreset.projection
            .MetricAdvise = My.Resources.Messages.MetricCoordNotAvailable
            .DecimalDeg = gPreferences.general.viewDecimalDeg
            .DecimalMin = gPreferences.general.viewDecimalMin
            .DecimalSec = gPreferences.general.viewDecimalSec
            .DecimalRad = gPreferences.general.viewDecimalRad
            .DecimalMet = gPreferences.general.viewDecimalMet
            .ProxyHost = gPreferences.proxy.host
            .ProxyPort = gPreferences.proxy.port
            .ProxyUserName = gPreferences.proxy.userName
            .ProxyPassword = gPreferences.proxy.password
            .DatumStd = gStdDatum
            '
            RemoveHandler .ContextMenuStripOpening, AddressOf cntCoordinate_ContextMenuStripOpening
            RemoveHandler .ContextMenuStripItemClicked, AddressOf cntCoordinate_ContextMenuStripItemClicked
            AddHandler .ContextMenuStripOpening, AddressOf cntCoordinate_ContextMenuStripOpening
            AddHandler .ContextMenuStripItemClicked, AddressOf cntCoordinate_ContextMenuStripItemClicked
            '
            .ResetAll()
        End With

        ' The list is rebuilt from the current reference points; with three points it holds "1",
        ' "2" and "3", and an empty collection leaves the text blank.
        cboPoint.Items.Clear()
        ' Entries are numbered from 1 to match the reference point list. A new map has one
        ' point, so "1" is selected.
        For l As Integer = 1 To mMap.gref.grefpntCollection.Count
            cboPoint.Items.Add(l.ToString)
        Next l
        cboPoint.Text = If(cboPoint.Items.Count > 0, "1", "")
    End Sub

    ''' <summary>
    ''' Runs a modal wizard whose pages share their choices through the global gTmp variables, then,
    ''' only on Confirm, builds a vectorial map from those values and draws it.
    ''' </summary>
    Private Sub NewVectMap()
        '********************************************************
        'imposta le variabili gobali di tipo App.gTmp... per la creazione di una nuova mappa e poi apre la maschera del Wizard,
        'Si è scelto di utilizzare le variabili globali di tipo App.gTmp... perchè sono più compatibili con gli oggetti
        'della classe Wizard
        '********************************************************
        Try
            ' Five pages, index 0 to 4, shown in this order.
            Dim lForm(4) As Form
            Dim lIndice As Integer

            lForm(0) = New frmSelectMapInfo
            lForm(1) = New frmSelectMapCharacteristics
            lForm(2) = New frmSelectProjectionPreset
            lForm(3) = New frmSelectDatum
            lForm(4) = New frmSelectProjection

            'setta variabili gloabli App.gTmp
            gTmpMetadata = SetMetadataDefault()
            gTmpVectBounds = Nothing
            gTmpProjectionPreset = SetProjectionPresetDefault()
            gTmpDatum = CType(Cartography.Functions.ObjectCopy(gStdDatum), Cartography.XsdDatums.datumType)
            gTmpGridGeo = SetGridGeoDefault()
            gTmpGridMet = SetGridMetDefault()

            'Wizard Form dialog
            lIndice = 0
            ' Before each page gTmpOperation is reset to Cancel, so a page closed without a choice
            ' ends the wizard. gTmpFirst and gTmpLast tell the page its position: at index 0
            ' gTmpFirst is True, at index 4 gTmpLast is True. NextStep and PreviousStep move the
            ' index, and any other result, Confirm included, leaves the loop.
            Do
                gTmpOperation = eOperation.Cancel
                gTmpFirst = lIndice = LBound(lForm)
                gTmpLast = lIndice = UBound(lForm)
                gTmpCancel = True : gTmpEnd = True

                lForm(lIndice).ShowDialog()

                If gTmpOperation = eOperation.PreviousStep Then
                    lIndice -= 1
                ElseIf gTmpOperation = eOperation.NextStep Then
                    lIndice += 1
                Else
                    Exit Do
                End If
            Loop

            ' Every page is disposed whatever the outcome; the wizard's result survives only in
            ' the gTmp globals.
            For Each lWizardForm As Form In lForm
                lWizardForm.Dispose()
            Next

            ' Only a confirmed wizard builds a map; anything else closes the form.
            If gTmpOperation <> eOperation.Confirm Then
                CloseFormDuringLoad()
                Exit Sub
            End If

            Cursor = Cursors.WaitCursor

            'Setta le variabili
            mVisualization = eVisType.VectorialMap
            mZoomArea = Nothing
            mSelArea = Nothing
            mSelAreaSpecified = False
            mCurrentMouse = Nothing
            mCurrentCursor = Nothing

            'Carica mappa:
            mMap = New map With {
                .metadata = gTmpMetadata,
                .datum = Cartography.FunctionsMap.CopyDatum(gTmpDatum),
                .projectionPreset = gTmpProjectionPreset,
                .gridGeo = gTmpGridGeo,
                .gridMet = gTmpGridMet
            }
            mMapDatum = GetDatumById(gDatums, mMap.datum.idDatum)
            AdjustProjParameters(mMap.projectionPreset.projection)
            frmMdi.StatusbarMapTooltip()
            ' A vectorial map has no raster image, so any previous image is cleared before the map
            ' is sized and fitted.
            ClearImage(picImage)
            '
            VectMapSize()
            mnuZoomFit()
            '
            mMap.vect = Nothing

            'Visualizza mappa
            If Me.Text = mFormText Then
                Me.Text = My.Resources.Messages.NewVectMap
                ToolTipText = My.Resources.Messages.NewVectMap
            End If

            mFlModMap = True

            picImage.Visible = True

            frmMdi.SetMenuMdi(True)

            ' All seven layer flags are passed as True, so the whole map is drawn.
            DrawLayers(picImage, True, True, True, True, True, True, True)

            frmMdi.RefreshFileManager()

        Catch ex As Exception
            ' As in NewRasterMap, a failure here is reported and End terminates the application.
            FatalError(New ErrorMessage(ex))
            End
        Finally
            Cursor = Cursors.Default
        End Try
    End Sub

#End Region

#Region "Carica Mappa Esistente"

    ''' <summary>
    ''' Opens the map file in mFileName with the loader that matches its extension, checks that its
    ''' datum, projection preset and projection are known, then shows it as a web map, a raster map
    ''' or a vectorial map depending on what the loaded map contains.
    ''' </summary>
    Private Sub LoadExistentMap()
        '***********************************************************************
        'mFileName = file path of existing map to be loaded
        '***********************************************************************
        Dim lFileInfo As FileInfo
        Dim lFileExtension As String
        Dim lMapAndImage As MapAndImage
        Dim lGdalParams As String
        Try
            Cursor = Cursors.WaitCursor
            '
            ClearImage(picImage)
            '
            If Not File.Exists(mFileName) Then
                Cursor = Cursors.Default
                MessageBox.Show(My.Resources.Messages.FileNoExists.Replace("{0}", mFileName), Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
                CloseFormDuringLoad()
                Exit Sub
            End If
            '
            frmMdi.Enabled = False
            '
            AddHandler FunctionsMapLoad.ProgressChanged, AddressOf FunctionsMapLoad_ProgressChanged
            '
            lFileInfo = New FileInfo(mFileName)
            ' FileInfo.Extension includes the leading dot and is lowered before matching, so
            ' "Area.TIF" gives ".tif".
            lFileExtension = lFileInfo.Extension.ToLower
            lMapAndImage = Nothing
            '
            Select Case lFileExtension
                '
                ' Okm
                '
                Case cExtOkm
                    lMapAndImage = FunctionsMapLoad.LoadMapFromOkMap(mFileName, FunctionsMapLoad.BatchModeType.Interactive)
                    '
                    ' Ecw
                    '
                Case cExtEcw
                    lMapAndImage = FunctionsMapLoad.LoadMapFromEcw(mFileName)
                    '
                    ' Tif Tiff
                    '
                Case cExtTif, cExtTiff
                    lMapAndImage = FunctionsMapLoad.LoadMapFromGeoTiff(mFileName)
                    '
                    '*******************************************************************************************************************************
                    ' Tfw Jgw Pgw Gfw Bpw
                    '*******************************************************************************************************************************
                    '
                Case cExtTfw, cExtJgw, cExtPgw, cExtGfw, cExtBpw
                    '
                    lMapAndImage = FunctionsMapLoad.LoadMapFromWorldFile(mFileName)
                    '
                    '*******************************************************************************************************************************
                    'Kml Kmz Ekmz
                    '*******************************************************************************************************************************
                    '
                Case cExtKml, cExtKmz, cExtEkmz
                    lMapAndImage = FunctionsMapLoad.LoadMapTiledFromKmlKmz(mFileName, True)
                    '
                    '*******************************************************************************************************************************
                    'Jnx
                    '*******************************************************************************************************************************
                    '
                Case cExtJnx
                    lMapAndImage = FunctionsMapLoad.LoadMapTiledFromJnx(mFileName, True)
                    '
                    '*******************************************************************************************************************************
                    'Ozi
                    '*******************************************************************************************************************************
                    '
                Case cExtOziMap
                    lMapAndImage = FunctionsMapLoad.LoadMapFromOzi(mFileName)
                    '
                    '*******************************************************************************************************************************
                    'CompeGps
                    '*******************************************************************************************************************************
                    '
                Case cExtCompeGps
                    lMapAndImage = FunctionsMapLoad.LoadMapFromCompeGps(mFileName)
                    '
                    '*******************************************************************************************************************************
                    'CompeGpsTwoNav
                    '*******************************************************************************************************************************
                    '
                Case cExtCompeGpsTwoNav
                    lMapAndImage = FunctionsMapLoad.LoadMapTiledFromCompeGPSTwoNav(mFileName, True)
                    '
                    '*******************************************************************************************************************************
                    'GpsTrackMaker
                    '*******************************************************************************************************************************
                    '
                Case cExtGpsTrackMaker
                    lMapAndImage = FunctionsMapLoad.LoadMapFromTrackMaker(mFileName, False)
                    '
                    '*******************************************************************************************************************************
                    'Rmap
                    '*******************************************************************************************************************************
                    '
                Case cExtRmap, cExtMBTiles
                    lMapAndImage = FunctionsMapLoad.LoadMapTiledFromRMapMBTiles(mFileName, True)
                    '
                    '*******************************************************************************************************************************
                    'Orux
                    '*******************************************************************************************************************************
                    '
                Case cExtXml
                    lMapAndImage = FunctionsMapLoad.LoadMapTiledFromOruxMap(mFileName, True)
                    '
                    '*******************************************************************************************************************************
                    'GpsTuner
                    '*******************************************************************************************************************************
                    '
                Case cExtGpsTuner
                    lMapAndImage = FunctionsMapLoad.LoadMapFromGpsTuner(mFileName)
                    '
                    '*******************************************************************************************************************************
                    'Gdal
                    '*******************************************************************************************************************************
                    '
                Case Else
                    '
                    '*******************************************************************************************************************************
                    'SI ASSUME COME DEFAULT CHE TUTTI I FILE NON ESPLICITATI SOPRA DEBBANO ESSERE CARICATI VIA GDAL
                    '*******************************************************************************************************************************
                    '
                    lGdalParams = ""
                    ' Looks up the GDAL parameters configured for this extension, compared without
                    ' its dot (".jp2" is matched as "jp2"); the first match wins, and with no
                    ' match the GDAL loader is still called, with an empty parameter string.
                    For l = 0 To gGdalLoads.gdalLoadCollection.Count - 1
                        If gGdalLoads.gdalLoadCollection(l).fileExtension = lFileExtension.TrimStart("."c) Then
                            lGdalParams = gGdalLoads.gdalLoadCollection(l).params
                            Exit For
                        End If
                    Next
                    lMapAndImage = FunctionsMapLoad.LoadMapViaGdal(mFileName, False, lGdalParams)
            End Select
            '
            If IsNothing(lMapAndImage.lMap) Then
                Cursor = Cursors.Default
                CloseFormDuringLoad()
                Exit Sub
            End If
            '
            mMap = lMapAndImage.lMap
            ' The datum must exist in gDatums, the preset (when it has an id) in
            ' gProjectionPresets, and the projection in gProjections; each failed check throws,
            ' and the Catch below shows the message and closes the form.
            mMapDatum = GetDatumById(gDatums, mMap.datum.idDatum)
            '
            If IsNothing(mMapDatum) Then
                Throw New Exception(My.Resources.Messages.DatumNotSupp.Replace("{0}", mMap.datum.name))
            End If
            '
            If IsNothing(mMap.projectionPreset) = False Then
                If mMap.projectionPreset.pidProjectionPresetSpecified Then
                    If IsNothing(GetProjectionPresetByIdProjectionPreset(gProjectionPresets, mMap.projectionPreset.idProjectionPreset)) Then
                        Throw New Exception(My.Resources.Messages.PredefProjNotSupp.Replace("{0}", mMap.projectionPreset.name))
                    End If
                End If
            End If
            '
            If IsNothing(GetProjectionById(gProjections, mMap.projectionPreset.projection.idProjection)) Then
                Throw New Exception(My.Resources.Messages.ProjNotSupp.Replace("{0}", mMap.projectionPreset.projection.name))
            End If
            '
            If mMap.webMap.loadMapCollection.Count > 0 Then
                '
                'mappa web:
                mWebMapCenterRad = New Cartography.FunctionsCoord.GeoCoordRad( _
                    Cartography.Functions.DegToRad(CDbl(mMap.webMap.pcenterLon)), _
                    Cartography.Functions.DegToRad(CDbl(mMap.webMap.pcenterLat)), _
                    0)
                ' A web map keeps its centre, converted from degrees to radians, its zoom and a
                ' LoadMapType copy of each layer's type, source, opacity and z-index for
                ' NewWebMap; it has no image file, so mFileNameImg is empty.
                mWebMapZoomNum = mMap.webMap.zoom
                mWebMapLoadMaps = New List(Of LoadMapType)
                For Each lLoadMap As Cartography.XsdMap.loadMapType In mMap.webMap.loadMapCollection
                    Dim lLoadMapType = New LoadMapType
                    lLoadMapType.Type = lLoadMap.type
                    lLoadMapType.Map = lLoadMap.mapWebOrLocal
                    lLoadMapType.Opacity = CSng(lLoadMap.opacity)
                    lLoadMapType.ZIndex = lLoadMap.zIndex
                    mWebMapLoadMaps.Add(lLoadMapType)
                Next
                NewWebMap()
                mFileNameMap = lFileInfo.FullName
                mFileNameImg = ""
                '
                'mappa come file:
            ElseIf mMap.filename <> "" Then
                Dim lFileInfoInput As FileInfo
                '
                mVisualization = eVisType.RasterMap
                ' The image path is resolved relative to the directory of the map file, using the
                ' name stored in mMap.filename.
                lFileInfoInput = New FileInfo(DirSlash(lFileInfo.DirectoryName) & mMap.filename)
                ' ECW images are opened from their file path; for every other format the image
                ' already returned by the loader is used.
                If lFileInfoInput.Extension.ToLower = cExtEcw Then
                    picImage.LoadImage(lFileInfoInput.FullName)
                Else
                    picImage.LoadImage(lMapAndImage.lMapImage)
                End If
                frmMdi.StatusbarMapTooltip()
                mFileNameMap = lFileInfo.FullName
                mFileNameImg = lFileInfoInput.FullName
                VectMapSize()
                '
                Dim lMapSets As New FunctionsMapSets
                ' And, not AndAlso, so LoadMapSettings always runs; saved zoom and scroll are
                ' applied only if it succeeds and the preference is on, with the scroll limited to
                ' the raster size by MapScrollBounds, and drawing is queued with BeginInvoke to
                ' run after the current message.
                If lMapSets.LoadMapSettings(lFileInfo.FullName) And gPreferences.general.mapSettingsOnLoad Then
                    SetZoom(lMapSets.ZoomFactor)
                    picImage.ScrollPosition = MapScrollBounds(lMapSets.ScrollPosition, mRastMapSizePix)
                    BeginInvoke(New MethodInvoker(Sub() DrawLayers(picImage, True, True, True, True, True, True, True)))
                Else
                    ' The docked window has its size once it is shown: the fit waits until then.
                    BeginInvoke(New MethodInvoker(AddressOf mnuZoomFit))
                End If
                '
                'mappa vettoriale:
            Else
                mVisualization = eVisType.VectorialMap
                frmMdi.StatusbarMapTooltip()
                mFileNameMap = lFileInfo.FullName
                mFileNameImg = ""
                VectMapSize()
                '
                Dim lMapSets As New FunctionsMapSets
                ' For a vectorial map the saved ZoomFactor is applied as a scale, and the scroll
                ' position, limited to the vectorial map size, is stored in mVectMapScrollPix.
                If lMapSets.LoadMapSettings(lFileInfo.FullName) And gPreferences.general.mapSettingsOnLoad Then
                    SetScale(lMapSets.ZoomFactor)
                    mVectMapScrollPix = MapScrollBounds(lMapSets.ScrollPosition, mVectMapSizePix)
                    BeginInvoke(New MethodInvoker(Sub() DrawLayers(picImage, True, True, True, True, True, True, True)))
                Else
                    BeginInvoke(New MethodInvoker(AddressOf mnuZoomFit))
                End If
            End If
            '
            Me.Text = lFileInfo.Name
            ToolTipText = mFileName
            ' A freshly loaded map counts as unmodified, and its path is added to the recent files
            ' list.
            mFlModMap = False
            FunctionsXml.AddRecentFile(gRecentFilesMap, lFileInfo.FullName, "")
            frmMdi.SetMenuMdi(True)
            frmMdi.RefreshFileManager()
            '
        Catch ex As Exception
            ' Unlike the create paths, a load failure is not fatal: the message is shown and only
            ' this form closes.
            Cursor = Cursors.Default
            MessageBox.Show(ex.Message, Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Information)
            CloseFormDuringLoad()
        Finally
            ' This cleanup runs on every exit of the Try, including the early Exit Sub after a
            ' loader returns no map.
            Cursor = Cursors.Default
            '
            RemoveHandler FunctionsMapLoad.ProgressChanged, AddressOf FunctionsMapLoad_ProgressChanged
            '
            If Not IsNothing(frmShowProgressLoad) Then
                If frmShowProgressLoad.Visible Then
                    frmShowProgressLoad.Close()
                End If
            End If
            '
            frmMdi.Enabled = True
            ' gFrmMap is cleared on every exit of the load.
            gFrmMap = Nothing
        End Try
    End Sub

#End Region

#Region "Progress"

    ''' <summary>
    ''' Opens a floating progress form when none exists or the last one is hidden, for instance
    ''' after an earlier load closed it, then shows the message and value. DoEvents lets the form
    ''' repaint and its stop button be clicked while the load keeps running on this thread. A value
    ''' outside the bar's Minimum to Maximum range throws and ends in FatalError.
    ''' </summary>
    Private Sub FunctionsMapLoad_ProgressChanged(ByVal value As Integer, ByVal message As String)
        Try
            If IsNothing(frmShowProgressLoad) OrElse Not frmShowProgressLoad.Visible Then
                frmShowProgressLoad = New frmShowProgressStop
                FunctionsFrm.VisualizzaForm(frmShowProgressLoad, Nothing, DockState.Float, Me, True)
            End If
            frmShowProgressLoad.lblMessage.Text = message
            frmShowProgressLoad.prgBar.Value = value
            Application.DoEvents()
        Catch ex As Exception
            FatalError(New ErrorMessage(ex))
            End
        End Try
    End Sub

    Private Sub frmShowProgressLoad_ProgressStop(sender As Object, e As System.EventArgs) Handles frmShowProgressLoad.ProgressStop
        Try
            ' This only sets FunctionsMapLoad.mStop; nothing here interrupts the load directly.
            FunctionsMapLoad.mStop = True
        Catch ex As Exception
            FatalError(New ErrorMessage(ex))
            End
        End Try
    End Sub

#End Region

#Region "Carica Dati Mappa"

    ''' <summary>
    ''' Chooses what to build from the behaviorOnLoadingGpx preference; a value other than
    ''' "&lt;vect&gt;" or "&lt;webmap&gt;" builds nothing.
    ''' </summary>
    Private Sub OpenMapOnLoadData(ByVal lOperazioneType As OperazioneType)
        '****************************************************************************
        'carica la mappa selezionabile tra una mappa vettoriale o una mappa web
        '****************************************************************************
        Try
            Select Case gPreferences.general.behaviorOnLoadingGpx
                Case "<vect>"
                    NewVectMapOnLoadData(lOperazioneType)
                Case "<webmap>"
                    LoadWebMapOnLoadData(lOperazioneType)
            End Select
        Catch ex As Exception
            FatalError(New ErrorMessage(ex))
            End
        End Try
    End Sub

    ''' <summary>
    ''' Builds a default vectorial map with a datum from gGpxDatum, whose bounds enclose the data
    ''' given by lOperazioneType plus a margin, then sizes, fits and titles it.
    ''' </summary>
    Private Sub NewVectMapOnLoadData(ByVal lOperazioneType As OperazioneType)
        '********************************************************************
        'crea una nuova mappa vettoriale
        '********************************************************************
        Try
            'setta varaibili
            Cursor = Cursors.WaitCursor
            mVisualization = eVisType.VectorialMap

            'carica mappa
            mMap = New map With {
                .metadata = SetMetadataDefault(),
                .datum = Cartography.FunctionsMap.CopyDatum(gGpxDatum),
                .projectionPreset = SetProjectionPresetDefault(),
                .gridGeo = SetGridGeoDefault(),
                .gridMet = SetGridMetDefault()
            }
            mMap.metadata.bounds = GetLoadDataBounds(lOperazioneType)
            'se la mappa ha un solo punto (trk / rt / wp) aggiunge un margine minimo su ogni asse
            Dim lRangeLon = (mMap.metadata.bounds.maxlon - mMap.metadata.bounds.minlon) * 5 / 100
            Dim lRangeLat = (mMap.metadata.bounds.maxlat - mMap.metadata.bounds.minlat) * 5 / 100
            If lRangeLon = 0 Then lRangeLon = 0.00001D
            If lRangeLat = 0 Then lRangeLat = 0.00001D
            'aggiunge lRangeLon (aumentando i limiti a come teorici
            mMap.metadata.bounds.minlon -= lRangeLon
            mMap.metadata.bounds.maxlon += lRangeLon
            mMap.metadata.bounds.minlat -= lRangeLat
            mMap.metadata.bounds.maxlat += lRangeLat
            ' After widening, bounds are clamped to the valid range: a maxlat of 89.99 with a 0.5
            ' margin gives 90, not 90.49.
            If mMap.metadata.bounds.minlon < -180 Then mMap.metadata.bounds.minlon = -180
            If mMap.metadata.bounds.maxlon > 180 Then mMap.metadata.bounds.maxlon = 180
            If mMap.metadata.bounds.minlat < -90 Then mMap.metadata.bounds.minlat = -90
            If mMap.metadata.bounds.maxlat > 90 Then mMap.metadata.bounds.maxlat = 90

            ' As on the other paths, mMapDatum is looked up in gDatums by the map datum's id.
            mMapDatum = GetDatumById(gDatums, mMap.datum.idDatum)

            'visualizza mappa
            frmMdi.StatusbarMapTooltip()
            ClearImage(picImage)
            VectMapSize()
            mnuZoomFit()
            ' The title changes only while it is still the form's initial text, as in NewVectMap.
            If Me.Text = mFormText Then
                Me.Text = My.Resources.Messages.NewVectMap
                ToolTipText = My.Resources.Messages.NewVectMap
            End If

            mFlModMap = True

        Catch ex As Exception
            FatalError(New ErrorMessage(ex))
            End
        Finally
            ' The menu and file manager refresh and the cursor reset are in Finally, so they run
            ' after the map is shown.
            frmMdi.SetMenuMdi(True)
            frmMdi.RefreshFileManager()
            Cursor = Cursors.Default
        End Try
    End Sub

#End Region

End Class
