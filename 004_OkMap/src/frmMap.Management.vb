Imports System.IO
Imports Cartography
Imports Cartography.FunctionsCoord
Imports WinForm

''' <summary>
''' The map management commands the ribbon forwards to the active map window: map information and
''' parameters, the map tools panel, vector themes, vector import and export, DEM tiles and contour
''' lines, OpenStreetMap downloads, GPX conversions, the track generator and navigation centring.
''' </summary>
Partial Public Class frmMap

#Region "Map info and parameters"

    ''' <summary>Shows the map's name, description, file, datum, projection and bounds.</summary>
    Friend Sub mnuMapInfo()
        Try
            Dim lInfo As New System.Text.StringBuilder
            ' Lines: name, then description and file name when not empty, then datum and
            ' projection, then the bounds.
            lInfo.AppendLine(mMap.metadata.name)
            If mMap.metadata.desc <> "" Then lInfo.AppendLine(mMap.metadata.desc)
            If mFileName <> "" Then lInfo.AppendLine(mFileName)
            lInfo.AppendLine(mMapDatum.name & " - " & mMap.projectionPreset.name)
            If Not IsNothing(mMap.metadata.bounds) Then
                With mMap.metadata.bounds
                    ' The US culture gives a decimal point on every locale. Order is minlat,
                    ' minlon - maxlat, maxlon, for example "45.1, 9.0 - 45.6, 9.5".
                    lInfo.AppendLine(.minlat.ToString(App.gAppUSCultureInfo) & ", " & .minlon.ToString(App.gAppUSCultureInfo) & " - " &
                                                      .maxlat.ToString(App.gAppUSCultureInfo) & ", " & .maxlon.ToString(App.gAppUSCultureInfo))
                End With
            End If

            ' Text and button state reach frmShowInformation through the App.gTmp* globals, which
            ' are set before the form is created. gTmpCancel is False here, unlike in
            ' ShowWizardStep.
            App.gTmpInformation = lInfo.ToString
            App.gTmpOperation = App.eOperation.Cancel
            App.gTmpFirst = True : App.gTmpLast = True
            App.gTmpCancel = False : App.gTmpEnd = True
            ' Opens as a floating, non-modal window, so the map stays usable.
            FunctionsFrm.VisualizzaForm(New frmShowInformation, frmMdi.DockPanel1, WeifenLuo.WinFormsUI.Docking.DockState.Float, frmMdi, False)
        Catch ex As Exception
            App.FatalError(New ErrorMessage(ex))
            End
        End Try
    End Sub

    ''' <summary>Reopens the calibration panel of a raster map on its points; Cancel gives the old map back.</summary>
    Friend Sub mnuMapModify()
        Try
            ' mOldMap, mOldDatum and mOldProjection hold what Cancel restores. They are taken
            ' before calibration mode starts.
            mOldMap = CType(Cartography.Functions.ObjectCopy(mMap), XsdMap.map)
            mOldDatum = mMapDatum
            ' The projection is read from the saved map, not from mMap.
            mOldProjection = mOldMap.projectionPreset.projection
            SetCalibrationControls()
            ' Calibration mode is switched on only after SetCalibrationControls has prepared the
            ' panel.
            mVisualization = App.eVisType.CalibrateMap
            ' Calibration and tiling share Panel2 of SplitContainer1, so one is hidden when the
            ' other is shown.
            pnlMapTiling.Visible = False
            pnlCalibrate.Visible = True
            pnlCalibrate.BringToFront()
            SplitContainer1.Panel2Collapsed = False
            ' Layout is recomputed after Panel2 is expanded.
            ResizePanel()
        Catch ex As Exception
            App.FatalError(New ErrorMessage(ex))
            End
        Finally
            frmMdi.SetMenuMdi(True)
            ' All seven layers are redrawn, even when an exception occurred.
            DrawLayers(picImage, True, True, True, True, True, True, True)
        End Try
    End Sub

    ''' <summary>Edits the map's name and description.</summary>
    Friend Sub mnuMapModifyInfoParam()
        Try
            ' The page edits App.gTmpMetadata, not mMap.metadata.
            App.gTmpMetadata = CType(Cartography.Functions.ObjectCopy(mMap.metadata), XsdMap.metadataType)
            If ShowWizardStep(New frmSelectMapInfo) Then
                ' Only the name and description are copied back; the map's other metadata is left
                ' as it was.
                mMap.metadata.name = App.gTmpMetadata.name
                mMap.metadata.desc = App.gTmpMetadata.desc
                ' Marks the map as changed.
                mFlModMap = True
                frmMdi.RefreshFileManager()
            End If
        Catch ex As Exception
            App.FatalError(New ErrorMessage(ex))
            End
        Finally
            frmMdi.SetMenuMdi(True)
        End Try
    End Sub

    ''' <summary>Edits the geographic and metric grids of the map.</summary>
    Friend Sub mnuMapModifyGridParam()
        Try
            App.gTmpGridGeo = CType(Cartography.Functions.ObjectCopy(mMap.gridGeo), XsdMap.gridGeoType)
            App.gTmpGridMet = CType(Cartography.Functions.ObjectCopy(mMap.gridMet), XsdMap.gridMetType)
            ' The map's projection preset is handed to the page as well.
            App.gTmpProjectionPreset = mMap.projectionPreset
            If ShowWizardStep(New frmSelectGridCharacteristics) Then
                ' On confirmation both grid objects are replaced whole.
                mMap.gridGeo = App.gTmpGridGeo
                mMap.gridMet = App.gTmpGridMet
                mFlModMap = True
            End If
        Catch ex As Exception
            App.FatalError(New ErrorMessage(ex))
            End
        Finally
            frmMdi.SetMenuMdi(True)
            ' Only the first layer flag is set.
            DrawLayers(picImage, True, False, False, False, False, False, False)
        End Try
    End Sub

    ''' <summary>Shows one wizard page alone; True when it was confirmed.</summary>
    Private Function ShowWizardStep(ByVal lForm As Form) As Boolean
        ' gTmpOperation starts at Cancel, so closing the page any way other than Confirm gives
        ' False. First and Last both True make this page the only step.
        App.gTmpOperation = App.eOperation.Cancel
        App.gTmpFirst = True : App.gTmpLast = True
        App.gTmpCancel = True : App.gTmpEnd = True
        lForm.ShowDialog()
        ' The page is disposed right after its modal run.
        lForm.Dispose()
        Return App.gTmpOperation = App.eOperation.Confirm
    End Function

    ''' <summary>Opens the map tools panel (tiling, rotate, crop, resize, warp, merge) on one tool's page.</summary>
    Friend Sub UtMapTiling(ByVal page As TabPage)
        ' InitMapTiling runs before the panel is shown.
        InitMapTiling()
        ' Calibration and tiling share Panel2, so the calibration panel is hidden.
        pnlCalibrate.Visible = False
        pnlMapTiling.Visible = True
        pnlMapTiling.BringToFront()
        tabControls.SelectedTab = page
        SplitContainer1.Panel2Collapsed = False
        ResizePanel()
        DrawLayers(picImage, True, True, True, True, True, True, True)
    End Sub

#End Region

#Region "Vector themes"

    Friend Sub mnuMapListThemes()
        Try
            ' The form receives mMap itself and edits it there.
            Dim lFrm As New frmListVectThemes With {.mMap = mMap}
            lFrm.ShowDialog()
            lFrm.Dispose()
            ' Only sets the flag and never clears it, so an earlier change still counts.
            If lFrm.mFlModMap Then mFlModMap = True
        Catch ex As Exception
            App.FatalError(New ErrorMessage(ex))
            End
        Finally
            frmMdi.SetMenuMdi(True)
            DrawLayers(picImage, False, True, False, False, False, False, False)
        End Try
    End Sub

    ''' <summary>Moves the selected vector objects to another theme.</summary>
    Friend Sub mnuMapVectChangeTheme()
        Try
            Dim lFrm As New frmMapUtChangeTheme With {.mMap = mMap}
            lFrm.ShowDialog()
            lFrm.Dispose()
            ' Set even when the dialog closed without moving anything.
            mFlModMap = True
        Catch ex As Exception
            App.FatalError(New ErrorMessage(ex))
            End
        Finally
            frmMdi.SetMenuMdi(True)
            DrawLayers(picImage, False, True, False, False, False, False, False)
        End Try
    End Sub

#End Region

#Region "Vector import and export"

    ''' <summary>
    ''' Adds a shapefile to the map as a new theme. The coordinate system, datum and projection of the
    ''' file come from its .prj when there is one; the wizard lets the user set them.
    ''' </summary>
    Friend Sub mnuImportVect()
        Try
            Dim lDlg As New OpenFileDialog With {.Filter = "Shapefile (*" & App.cExtShp & ")|*" & App.cExtShp, .Multiselect = False}
            If lDlg.ShowDialog <> DialogResult.OK Then Exit Sub

            App.gTmpFilename = lDlg.FileName
            ' The shapefile header is read before the wizard opens.
            App.gTmpShpHeader = FunctionsVectFiles.LoadHeaderShp(lDlg.FileName)
            App.gTmpThemeAttrib = FunctionsVect.SetThemeDefault(Path.GetFileNameWithoutExtension(lDlg.FileName))
            App.gTmpFieldMapAttrib.labelField = ""
            ' Defaults: projected coordinates with the map's datum and projection preset. A .prj
            ' file overrides them.
            App.gTmpCoordSystem = FunctionsWkt.CoordSystemType.Projected
            App.gTmpDatum = mMapDatum
            App.gTmpProjectionPreset = mMap.projectionPreset
            Dim lPrj As String = Path.ChangeExtension(lDlg.FileName, App.cExtPrj)
            If File.Exists(lPrj) Then
                Dim lWkt As New FunctionsWkt(lPrj)
                App.gTmpCoordSystem = lWkt.mCoordSystem
                ' The datum is looked up in App.gDatums by the id read from the .prj.
                App.gTmpDatum = Cartography.FunctionsXml.GetDatumById(App.gDatums, lWkt.mDatum.idDatum)
                ' A geographic .prj keeps the map's projection preset as the default.
                If lWkt.mCoordSystem = FunctionsWkt.CoordSystemType.Projected Then App.gTmpProjectionPreset = lWkt.mProjectionPreset
            End If

            ' Page indices: 0 shape settings, 1 coordinate system, 2 datum, 3 projection preset.
            Dim lForm() As Form = {New frmSelectVectShapeMap, New frmSelectCoordSystem, New frmSelectDatum, New frmSelectProjectionPreset}
            Dim lIndice As Integer = 0
            Do
                App.gTmpOperation = App.eOperation.Cancel
                App.gTmpFirst = lIndice = 0
                ' A geographic file has no projection to choose, so the datum is its last page.
                App.gTmpLast = lIndice = If(App.gTmpCoordSystem = FunctionsWkt.CoordSystemType.Geographic, 2, 3)
                App.gTmpCancel = True : App.gTmpEnd = True
                lForm(lIndice).ShowDialog()
                ' PreviousStep moves back and NextStep moves forward. Confirm on page 0 also moves
                ' on when there is no .prj; any other result ends the loop. Example without a .prj
                ' and with Geographic chosen: Confirm on 0 goes to 1, Next goes to 2, Confirm on 2
                ' ends.
                If App.gTmpOperation = App.eOperation.PreviousStep Then
                    lIndice -= 1
                ElseIf App.gTmpOperation = App.eOperation.NextStep OrElse (lIndice = 0 AndAlso App.gTmpOperation = App.eOperation.Confirm AndAlso Not File.Exists(lPrj)) Then
                    ' Without a .prj the file's coordinate system, datum and projection are asked after its first page.
                    lIndice += 1
                Else
                    ' Cancel, or Confirm on a page other than the first without a .prj, ends the
                    ' wizard.
                    Exit Do
                End If
            Loop
            ' All four pages are disposed, including those never shown.
            For Each lFrm As Form In lForm : lFrm.Dispose() : Next
            If App.gTmpOperation <> App.eOperation.Confirm Then Exit Sub

            Cursor = Cursors.WaitCursor
            ' A map without vector data gets an empty vector section before the theme is added.
            If IsNothing(mMap.vect) Then mMap.vect = New XsdMap.vectType
            ' Default field mapping, with the label field chosen in the wizard.
            Dim lField As FunctionsVect.FieldAttribMapType = FunctionsVect.SetShapeFieldMapDefault()
            lField.labelField = App.gTmpFieldMapAttrib.labelField
            FunctionsVectFiles.AddShpToMap(mMap, App.gTmpCoordSystem, App.gTmpDatum, App.gTmpProjectionPreset, App.gTmpThemeAttrib, lField,
                                                                          lDlg.FileName, Application.UserAppDataPath & "\temp\")
            ' Bounds are recomputed so they include the new theme.
            FunctionsVect.SetVectBounds(mMap)
            mFlModMap = True
            frmMdi.RefreshFileManager()
        Catch ex As Exception
            App.FatalError(New ErrorMessage(ex))
            End
        Finally
            Cursor = Cursors.Default
            frmMdi.SetMenuMdi(True)
            DrawLayers(picImage, False, True, False, False, False, False, False)
        End Try
    End Sub

    ''' <summary>Saves the map's vector data (themes, icons, comments) as a vector map of its own.</summary>
    Friend Sub mnuExportVect()
        Try
            Dim lDlg As New SaveFileDialog With {.Filter = "OkMap (*" & App.cExtOkm & ")|*" & App.cExtOkm}
            If lDlg.ShowDialog <> DialogResult.OK Then Exit Sub
            ' Only these six members are set, so the other members of the saved map keep their
            ' defaults.
            Dim lVectMap As New XsdMap.map With {
                .metadata = mMap.metadata, .datum = mMap.datum, .projectionPreset = mMap.projectionPreset,
                .gridGeo = mMap.gridGeo, .gridMet = mMap.gridMet, .vect = mMap.vect}
            FunctionsXml.SaveMap(lVectMap, lDlg.FileName)
        Catch ex As Exception
            App.FatalError(New ErrorMessage(ex))
            End
        End Try
    End Sub

    ''' <summary>Writes each theme as shapefiles (.shp, .shx, .dbf, .prj) into a chosen folder.</summary>
    Friend Sub mnuExportShp()
        Try
            Dim lDlg As New FolderBrowserDialog
            If lDlg.ShowDialog <> DialogResult.OK Then Exit Sub
            ' Cancelling either the folder or the WKT page stops before anything is written.
            If Not ShowWizardStep(New frmSelectWktType) Then Exit Sub
            Cursor = Cursors.WaitCursor
            FunctionsVectFiles.SaveMapToShp(mMap, lDlg.SelectedPath, App.gTmpWktType)
            Cursor = Cursors.Default
            MessageBox.Show(My.Resources.Messages.SuccessfullyCompleted, Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Information)
        Catch ex As Exception
            App.FatalError(New ErrorMessage(ex))
            End
        Finally
            Cursor = Cursors.Default
        End Try
    End Sub

#End Region

#Region "OpenStreetMap"

    ''' <summary>
    ''' Downloads the OpenStreetMap objects of one feature (key=value) inside the map's bounds from
    ''' the Overpass server of My.Settings.OverpassUrl and adds them to the map's themes.
    ''' </summary>
    Friend Sub mnuImportDownloadOSMData()
        Try
            ' "amenity=drinking_water" splits into two parts. "a=b=c" gives three and is refused,
            ' as is an input with a blank side.
            Dim lKeyValue As String() = InputBox("key=value", Me.Text).Split("="c)
            If lKeyValue.Length <> 2 OrElse lKeyValue(0).Trim = "" OrElse lKeyValue(1).Trim = "" Then Exit Sub

            Cursor = Cursors.WaitCursor
            Dim lBounds As XsdMap.boundsType = mMap.metadata.bounds
            ' Overpass bounding boxes are ordered south, west, north, east. The US culture gives a
            ' decimal point.
            Dim lBox As String = "(" & lBounds.minlat.ToString(App.gAppUSCultureInfo) & "," & lBounds.minlon.ToString(App.gAppUSCultureInfo) & "," &
                                                      lBounds.maxlat.ToString(App.gAppUSCultureInfo) & "," & lBounds.maxlon.ToString(App.gAppUSCultureInfo) & ")"
            Dim lFilter As String = "[" & lKeyValue(0).Trim & "=" & lKeyValue(1).Trim & "]"
            ' The same filter and box are applied to nodes, ways and relations. "(._;>;)" adds the
            ' nodes of the ways and the members of the relations. The query's 180-second timeout
            ' matches the client's 180000 ms.
            Dim lUrl As String = My.Settings.OverpassUrl & "?data=" & Uri.EscapeDataString("[timeout:180];(node" & lFilter & lBox & ";way" & lFilter & lBox & ";relation" & lFilter & lBox & ";);(._;>;);out;")
            Dim lFileName As String = Application.UserAppDataPath & "\temp\osm.xml"
            ' CreateDirectory does nothing when the temp folder already exists.
            Directory.CreateDirectory(Path.GetDirectoryName(lFileName))
            Dim lClient As New HttpClient(App.gPreferences.proxy.host, App.gPreferences.proxy.port, App.gPreferences.proxy.userName, App.gPreferences.proxy.password, 180000)
            lClient.GetPageFile(lUrl, lFileName, True)

            If IsNothing(mMap.vect) Then mMap.vect = New XsdMap.vectType
            ' Feature definitions come from defs\OpenStreetMapFeatures.xml in the user's
            ' application data folder. onlyNamed False keeps unnamed objects.
            Dim lDownload As New FunctionsOSM.DownloadOSMVct With {
                .openStreetMapFeatures = FunctionsXml.LoadOpenStreetMapFeatures(My.Computer.FileSystem.SpecialDirectories.CurrentUserApplicationData & "\defs\OpenStreetMapFeatures.xml"),
                .osm = Cartography.FunctionsXml.LoadOsm(lFileName), .featureKey = lKeyValue(0).Trim, .featureValue = lKeyValue(1).Trim,
                .onlyNamed = False, .mapDatum = mMapDatum, .map = mMap}
            ' The returned object carries the downloaded counts shown below.
            lDownload = FunctionsOSM.ElaboraOsmVct(lDownload)
            FunctionsVect.SetVectBounds(mMap)
            mFlModMap = True
            Cursor = Cursors.Default
            ' Counts are shown in the order points, polylines, polygons.
            MessageBox.Show(My.Resources.Messages.SuccessfullyCompleted & " (" & lDownload.downloadedPoints & ", " & lDownload.downloadedPolylines & ", " & lDownload.downloadedPolygons & ")",
                                            Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Information)
        Catch ex As Net.WebException
            ' A network failure is shown as a message and the application keeps running.
            Cursor = Cursors.Default
            MessageBox.Show(ex.Message, Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Information)
        Catch ex As Exception
            App.FatalError(New ErrorMessage(ex))
            End
        Finally
            Cursor = Cursors.Default
            frmMdi.SetMenuMdi(True)
            DrawLayers(picImage, False, True, False, False, False, False, False)
        End Try
    End Sub

    ''' <summary>Downloads OpenStreetMap points of interest inside the map's bounds as waypoints.</summary>
    Friend Sub mnuGpxDownloadOSMWpt()
        Try
            ' Opens as a floating, non-modal window.
            Dim lFrm As New OkMap.frmMapOpenStreetMapWpt With {.mMap = mMap}
            FunctionsFrm.VisualizzaForm(lFrm, frmMdi.DockPanel1, WeifenLuo.WinFormsUI.Docking.DockState.Float, frmMdi, False)
        Catch ex As Exception
            App.FatalError(New ErrorMessage(ex))
            End
        End Try
    End Sub

#End Region

#Region "DEM"

    Friend Sub mnuMapDownloadDemFiles()
        Try
            ' Modal; afterwards only the sixth layer is redrawn.
            Dim lFrm As New frmMapDemDownload With {.mMap = mMap}
            lFrm.ShowDialog()
            lFrm.Dispose()
        Catch ex As Exception
            App.FatalError(New ErrorMessage(ex))
            End
        Finally
            frmMdi.SetMenuMdi(True)
            DrawLayers(picImage, False, False, False, False, False, True, False)
        End Try
    End Sub

    ''' <summary>Downloads the DEM tile holding the clicked point.</summary>
    Private Sub cmnCooDownloadDem_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmnCooDownloadDem.Click
        Try
            ' The clicked pixel mCurrentMouse becomes metres and then a position in the map datum.
            ' Outside the projection's range nothing is downloaded.
            Dim lPct As GeoCoordRad = New CartMeters(LPixToDist(mCurrentMouse).X, LPixToDist(mCurrentMouse).Y, 0).ProjectionInverse(mMapDatum, mMap.projectionPreset.projection)
            If IsNothing(lPct) Then Exit Sub
            ' The tile name is computed in App.gStdDatum.
            lPct = Cartography.Functions.ConvDatum(lPct, mMapDatum, App.gStdDatum)
            ' SRTM tiles are named by their south-west corner: 45.46 N 9.19 E is N45E009.
            Dim lLat As Integer = CInt(Math.Floor(Cartography.Functions.RadToDeg(lPct.Latitude)))
            ' Floor rounds toward south and west: latitude -0.3 gives -1 and S01, longitude -71.5
            ' gives -72 and W072.
            Dim lLon As Integer = CInt(Math.Floor(Cartography.Functions.RadToDeg(lPct.Longitude)))
            Dim lFileDem As String = If(lLat < 0, "S", "N") & Math.Abs(lLat).ToString("00") & If(lLon < 0, "W", "E") & Math.Abs(lLon).ToString("000") & Cartography.App.cExtDem
            ' A tile already in App.gDirDem is not downloaded again.
            If File.Exists(App.gDirDem & lFileDem) Then
                MessageBox.Show(My.Resources.Messages.DemAlreadyAvailable, Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Information)
                Exit Sub
            End If
            Dim lFrm As New frmShowProgressDem With {.mFileDem = lFileDem}
            ' Show rather than ShowDialog, so the map stays usable during the download.
            lFrm.Show()
        Catch ex As Exception
            App.FatalError(New ErrorMessage(ex))
            End
        Finally
            DrawLayers(picImage, False, False, False, False, False, True, False)
        End Try
    End Sub

    Friend Sub mnuMapCreateContourLines()
        Try
            ' Passes the map window itself, not only its map.
            Dim lFrm As New frmMapUtCreateContourLines With {.mFrmMap = Me}
            lFrm.ShowDialog()
            lFrm.Dispose()
        Catch ex As Exception
            App.FatalError(New ErrorMessage(ex))
            End
        Finally
            frmMdi.SetMenuMdi(True)
            DrawLayers(picImage, False, True, False, False, False, False, False)
        End Try
    End Sub

#End Region

#Region "GPX"

    Friend Sub mnuGpxConvertVectToGpx()
        Try
            Dim lFrm As New frmMapUtConvertVectToGpx With {.mMap = mMap}
            lFrm.ShowDialog()
            lFrm.Dispose()
        Catch ex As Exception
            App.FatalError(New ErrorMessage(ex))
            End
        Finally
            frmMdi.SetMenuMdi(True)
            ' Only the fifth layer flag is set.
            DrawLayers(picImage, False, False, False, False, True, False, False)
        End Try
    End Sub

    Friend Sub mnuGpxConvertGpxToVect()
        Try
            Dim lFrm As New frmMapUtConvertGpxToVect With {.mMap = mMap}
            lFrm.ShowDialog()
            lFrm.Dispose()
            ' Only sets the flag and never clears it.
            If lFrm.mFlModMap Then mFlModMap = True
        Catch ex As Exception
            App.FatalError(New ErrorMessage(ex))
            End
        Finally
            frmMdi.SetMenuMdi(True)
            DrawLayers(picImage, False, True, False, False, False, False, False)
        End Try
    End Sub

    ''' <summary>Generates a sweep track or a cell grid over the area measured on the map.</summary>
    Friend Sub mnuGpxTrackGen()
        Try
            ' Fewer than three points enclose no area, so the user is told and nothing is
            ' generated.
            If IsNothing(mAreaPoints) OrElse mAreaPoints.Count < 3 Then
                MessageBox.Show(My.Resources.Messages.PolygonZeroArea, Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Information)
                Exit Sub
            End If
            ' The area points in the map's projection (their CartMeters are metres from the first click).
            Dim lPoints As List(Of CartMeters) = mAreaPoints.Select(Function(p) p.Point.ProjectionForward(mMapDatum, mMap.projectionPreset.projection)).ToList()
            ' The generators want a closed ring.
            If lPoints(0).X <> lPoints(lPoints.Count - 1).X OrElse lPoints(0).Y <> lPoints(lPoints.Count - 1).Y Then lPoints.Add(lPoints(0))
            ' The ring is closed if needed: A, B, C becomes A, B, C, A, and a ring already ending
            ' on its first point is kept. The form also receives the datum and projection the
            ' metres are in.
            Dim lFrm As New frmMapTrackGen With {.mAreaPoints = lPoints, .mDatumMap = mMapDatum, .mProjectionMap = mMap.projectionPreset.projection}
            lFrm.ShowDialog()
            lFrm.Dispose()
        Catch ex As Exception
            App.FatalError(New ErrorMessage(ex))
            End
        Finally
            frmMdi.SetMenuMdi(True)
            DrawLayers(picImage, False, False, False, False, True, False, False)
        End Try
    End Sub

#End Region

#Region "Navigation"

    ''' <summary>Centres the map on the navigation position.</summary>
    Friend Sub mnuNavCenter()
        Try
            ' With navigation off or no position, the only effect is the redraw in Finally.
            If gNavigation.active = GPSComm.ActiveType.NoActive OrElse IsNothing(gNavigation.coordinate) Then Exit Sub
            ' The position is converted from gNmeDatum to the map datum before CenterMap.
            CenterMap(Cartography.Functions.ConvDatum(gNavigation.coordinate, gNmeDatum, mMapDatum), True)
        Catch ex As Exception
            App.FatalError(New ErrorMessage(ex))
            End
        Finally
            ' All seven layers are redrawn.
            DrawLayers(picImage, True, True, True, True, True, True, True)
        End Try
    End Sub

    ''' <summary>Turns on or off keeping the map centred on the navigation position.</summary>
    Friend Sub mnuNavCenterMapOnNav()
        Try
            ' Toggles the flag; the menus are refreshed in Finally so they show the new state.
            mView.CenterMapOnNavChecked = Not mView.CenterMapOnNavChecked
        Catch ex As Exception
            App.FatalError(New ErrorMessage(ex))
            End
        Finally
            frmMdi.SetMenuMdi(True)
        End Try
    End Sub

#End Region

End Class
