' Copies every value of the global gPreferences object into the controls of the preferences form,
' tab by tab, so the dialog opens showing the current settings. Everything runs in the single
' routine ImpostaCampi. Booleans go to check boxes, strings and numbers to combo or text boxes,
' and enum or code values to radio buttons. Stored colours become label swatches through
' RgbToColor, and fonts become label fonts through GpxStyleToFont. Distance, speed, weight and
' elevation values are divided by the g…Scale globals or mElevationScale before display. The
' routine also configures the home-coordinate control, rebuilds the API-key grid, moves the
' working directory to the application folder and calls ImpostaImmagini, and any exception along
' the way ends the program.
Imports System.IO
Imports WeifenLuo.WinFormsUI.Docking
Imports System.Diagnostics
Imports Microsoft.Win32
Imports System.Data.SQLite

Imports Cartography.PrjConst.Preferences
Imports Cartography.PrjConst.Utility.Download
Imports Cartography.GeneralFunctions
Imports Cartography
Imports Cartography.Functions
Imports Cartography.Constants.Files.Preferences
Imports WinForm
Imports XsdPreferences


Partial Friend Class frmMdiUtPreferences
    Inherits WeifenLuo.WinFormsUI.Docking.DockContent

    ''' <summary>
    ''' Reads gPreferences and writes into controls without changing gPreferences. Apart from the
    ''' event subscriptions, mDefProj and the process working directory, only form state is touched.
    ''' Calling it again overwrites most controls. A radio group, combo or text box whose case is
    ''' not matched keeps its previous contents.
    ''' </summary>
    Private Sub ImpostaCampi()

        ' The whole body sits in one Try, so the first assignment that throws skips every later
        ' tab. A typical cause is a NumericUpDown value outside its Minimum/Maximum or an
        ' out-of-range SelectedIndex. The Catch then ends the program, so stored preferences must
        ' fit the ranges configured on the controls.
        Try

            'tab General
            cboLanguage.SelectedValue = gPreferences.general.language
            ' Assigning Text matches by display string, unlike the index-based combos further
            ' down.
            cboTheme.Text = gPreferences.general.theme
            chkRestoreLastSessionOnStartup.Checked = gPreferences.general.restoreLastSessionOnStartup
            chkNewVersionOnStartup.Checked = gPreferences.general.checkNewVersion
            chkDisplayFileManagerOnStartup.Checked = gPreferences.general.fileManagerOnStartup
            chkReceiveOkMapRemoteDataOnStartup.Checked = gPreferences.general.receiveOkMapRemoteDataOnStartup
            chkGPSWithProprietaryProtocol.Checked = gPreferences.general.GPSWithProprietaryProtocol
            ' The preference field is named mapSettingsOnLoad, but it drives the check box about
            ' resetting zoom and pan after a map loads; the two are paired by this line only.
            chkResetLastZoomPanAfterMapLoading.Checked = gPreferences.general.mapSettingsOnLoad
            chkAskBeforeExit.Checked = gPreferences.general.askBeforeExit
            chkUndoRedoOnGpxChanges.Checked = gPreferences.general.undoRedoOnGpxChanges

            If gPreferences.general.behaviorOnFileOutsideChanged = "<none>" Then
                optBehaviorOnFileOutsideChangedNone.Checked = True
            ElseIf gPreferences.general.behaviorOnFileOutsideChanged = "<confirm>" Then
                optBehaviorOnFileOutsideChangedConfirm.Checked = True
            ElseIf gPreferences.general.behaviorOnFileOutsideChanged = "<noconfirm>" Then
                optBehaviorOnFileOutsideChangedNoConfirm.Checked = True
            End If

            If gPreferences.general.behaviorOnLoadingGpx = "<none>" Then
                optBehaviorOnLoadingGpxNone.Checked = True
            ElseIf gPreferences.general.behaviorOnLoadingGpx = "<vect>" Then
                optBehaviorOnLoadingGpxVect.Checked = True
            ElseIf gPreferences.general.behaviorOnLoadingGpx = "<webmap>" Then
                optBehaviorOnLoadingGpxWebMap.Checked = True
            End If
            ' The three degree-format preferences are stored as plain indices into the combos'
            ' item lists. A stored value of 2 selects the third item, and a value at or beyond the
            ' item count throws and ends in the Catch.
            cboViewDegree.SelectedIndex = gPreferences.general.viewDegree
            cboViewDegree2.SelectedIndex = gPreferences.general.viewDegree2
            cboViewDegree3.SelectedIndex = gPreferences.general.viewDegree3

            ' This same index is reused below as cntHomeCoordinate.TabSelected, so the combo and
            ' the home-coordinate control start on the same coordinate tab.
            cboDefBoxCoordTab.SelectedIndex = gPreferences.general.defBoxCoordTab
            cboDefNorthSouth.Text = gPreferences.general.defNorthSouth
            cboDefEastWest.Text = gPreferences.general.defEastWest
            ' The decimal counts are shown through Text using ToString, so these combos display
            ' the stored integers as strings rather than selecting by index.
            cboViewDecimalDeg.Text = gPreferences.general.viewDecimalDeg.ToString
            cboViewDecimalMin.Text = gPreferences.general.viewDecimalMin.ToString
            cboViewDecimalSec.Text = gPreferences.general.viewDecimalSec.ToString
            cboViewDecimalRad.Text = gPreferences.general.viewDecimalRad.ToString
            cboViewDecimalMet.Text = gPreferences.general.viewDecimalMet.ToString


            ' mDefProj is a form field that takes its own copy of the default projection from
            ' preferences, outside any control.
            mDefProj = gPreferences.general.defProj
            ' The coordinate control receives the same hemisphere defaults, theme and decimal
            ' counts as the General tab. Its display therefore follows the stored preferences
            ' rather than the combos above, even if the user changes those later.
            cntHomeCoordinate.TabSelected = gPreferences.general.defBoxCoordTab
            cntHomeCoordinate.DefNorthSouth = gPreferences.general.defNorthSouth
            cntHomeCoordinate.DefEastWest = gPreferences.general.defEastWest
            ' OnlyRead is cleared so the user can type a new home position into the control.
            cntHomeCoordinate.OnlyRead = False
            cntHomeCoordinate.Theme = gPreferences.general.theme
            ' gStdDatum is passed as both DatumRif and DatumStd (below). DatumMet and
            ' ProjectionMet are set to Nothing, and the MetricCoordNotAvailable resource text is
            ' handed over as MetricAdvise for that case.
            cntHomeCoordinate.DatumRif = gStdDatum
            cntHomeCoordinate.DatumMet = Nothing
            cntHomeCoordinate.ProjectionMet = Nothing
            cntHomeCoordinate.MetricAdvise = My.Resources.Messages.MetricCoordNotAvailable
            cntHomeCoordinate.DecimalDeg = gPreferences.general.viewDecimalDeg
            cntHomeCoordinate.DecimalMin = gPreferences.general.viewDecimalMin
            cntHomeCoordinate.DecimalSec = gPreferences.general.viewDecimalSec
            cntHomeCoordinate.DecimalMet = gPreferences.general.viewDecimalMet
            cntHomeCoordinate.DecimalRad = gPreferences.general.viewDecimalRad

            ' The proxy settings are given to the coordinate control as well as to the proxy text
            ' boxes near the end of the routine.
            cntHomeCoordinate.ProxyHost = gPreferences.proxy.host
            cntHomeCoordinate.ProxyPort = gPreferences.proxy.port
            cntHomeCoordinate.ProxyUserName = gPreferences.proxy.userName
            cntHomeCoordinate.ProxyPassword = gPreferences.proxy.password

            cntHomeCoordinate.DatumStd = gStdDatum

            ' The home longitude and latitude are converted with CDbl and passed through DegToRad
            ' before being assigned to the Rad properties. A value CDbl cannot convert throws and
            ' ends in the Catch.
            cntHomeCoordinate.LongitudeRad = DegToRad(CDbl(gPreferences.general.homeLon))
            cntHomeCoordinate.LatitudeRad = DegToRad(CDbl(gPreferences.general.homeLat))

            ' PerformConversions is called only after the datums, decimals and position have all
            ' been assigned, so it works with this routine's values rather than with the control's
            ' earlier state.
            cntHomeCoordinate.PerformConversions(3)

            ' associo evento al menu contestuale
            AddHandler cntHomeCoordinate.ContextMenuStripOpening, AddressOf cntCoordinate_ContextMenuStripOpening
            AddHandler cntHomeCoordinate.ContextMenuStripItemClicked, AddressOf cntCoordinate_ContextMenuStripItemClicked

            ' From here to the map-files tab, each view preference is a Boolean copied one-to-one
            ' into the check box of the same name.
            chkViewNavProxCircle.Checked = gPreferences.view.viewNavProxCircle
            chkViewNavBearing.Checked = gPreferences.view.viewNavBearing

            chkViewMapsBounds.Checked = gPreferences.view.viewMapsBounds
            chkViewMapsLab.Checked = gPreferences.view.viewMapsLab

            chkViewGpxBounds.Checked = gPreferences.view.viewGpxBounds
            chkViewGpxLab.Checked = gPreferences.view.viewGpxLab

            chkViewDemBounds.Checked = gPreferences.view.viewDemBounds
            chkViewDemLab.Checked = gPreferences.view.viewDemLab

            chkViewNorth.Checked = gPreferences.view.viewNorth
            chkViewScale.Checked = gPreferences.view.viewScale

            chkViewWaypoints.Checked = gPreferences.view.viewWaypoints
            chkViewWaypointsProxCircle.Checked = gPreferences.view.viewWaypointsProxCircle
            chkViewRoutes.Checked = gPreferences.view.viewRoutes
            chkViewRoutesWptProxCircle.Checked = gPreferences.view.viewRoutesWptProxCircle

            chkViewTracks.Checked = gPreferences.view.viewTracks
            chkViewTracksPos.Checked = gPreferences.view.viewTracksPos
            chkViewTracksProxCircle.Checked = gPreferences.view.viewTracksProxCircle
            chkViewTracksBand.Checked = gPreferences.view.viewTracksBand
            chkViewTracksBearing.Checked = gPreferences.view.viewTracksBearing

            chkViewWaypointsLab.Checked = gPreferences.view.viewWaypointsLab
            chkViewRoutesLab.Checked = gPreferences.view.viewRoutesLab
            chkViewTracksLab.Checked = gPreferences.view.viewTracksLab
            chkViewToponyms.Checked = gPreferences.view.viewToponyms
            chkViewPhotos.Checked = gPreferences.view.viewPhotos
            chkViewMapIcons.Checked = gPreferences.view.viewMapIcons
            chkViewMapComments.Checked = gPreferences.view.viewMapComments

            chkViewVectData.Checked = gPreferences.view.viewVectData
            chkViewVectLab.Checked = gPreferences.view.viewVectLab

            chkViewGridLatLon.Checked = gPreferences.view.viewGridLatLon
            chkViewGridLatLonSub.Checked = gPreferences.view.viewGridLatLonSub
            chkViewGridLatLonLab.Checked = gPreferences.view.viewGridLatLonLab

            chkViewGridMet.Checked = gPreferences.view.viewGridMet
            chkViewGridMetSub.Checked = gPreferences.view.viewGridMetSub
            chkViewGridMetLab.Checked = gPreferences.view.viewGridMetLab

            chkViewWebGridLatLon.Checked = gPreferences.view.viewWebGridLatLon
            chkViewWebGridLatLonSub.Checked = gPreferences.view.viewWebGridLatLonSub
            chkViewWebGridLatLonLab.Checked = gPreferences.view.viewWebGridLatLonLab

            chkViewWebGridMet.Checked = gPreferences.view.viewWebGridMet
            chkViewWebGridMetSub.Checked = gPreferences.view.viewWebGridMetSub
            chkViewWebGridMetLab.Checked = gPreferences.view.viewWebGridMetLab

            chkViewDistanceLab.Checked = gPreferences.view.viewDistanceLab
            chkViewAreaLab.Checked = gPreferences.view.viewAreaLab
            chkViewGeoRef.Checked = gPreferences.view.viewGeoRef
            chkViewAutoInfo.Checked = gPreferences.view.viewAutoInfo
            chkViewLockObjOnMap.Checked = gPreferences.view.viewLockObjOnMap
            chkViewCenterMapOnNav.Checked = gPreferences.view.viewCenterMapOnNav

            'tab Map files
            For i = 0 To gPreferences.maps.mapDirCollection.Count - 1
                Select Case i
                    Case 0
                        txtMapDir0.Text = gPreferences.maps.mapDirCollection.Item(i).directory
                        chkMapIncludeSubDirectories0.Checked = gPreferences.maps.mapDirCollection.Item(i).includeSubdirectories
                    Case 1
                        txtMapDir1.Text = gPreferences.maps.mapDirCollection.Item(i).directory
                        chkMapIncludeSubDirectories1.Checked = gPreferences.maps.mapDirCollection.Item(i).includeSubdirectories
                    Case 2
                        txtMapDir2.Text = gPreferences.maps.mapDirCollection.Item(i).directory
                        chkMapIncludeSubDirectories2.Checked = gPreferences.maps.mapDirCollection.Item(i).includeSubdirectories
                    Case 3
                        txtMapDir3.Text = gPreferences.maps.mapDirCollection.Item(i).directory
                        chkMapIncludeSubDirectories3.Checked = gPreferences.maps.mapDirCollection.Item(i).includeSubdirectories
                    Case Else
                        Continue For

                End Select
            Next
            ' The same objScalePercent value is passed to ImpostaImmagini near the end of the
            ' routine.
            numObjScalePercent.Value = gPreferences.maps.objScalePercent
            numMapsForceDPI.Value = gPreferences.maps.forceDPI
            ' Colours are displayed by painting a label's BackColor, which serves as a swatch.
            ' Line widths go into combos as text.
            lblMapsBoundsLineColor.BackColor = RgbToColor(gPreferences.maps.line.color)
            cboMapsBoundsLineWidth.Text = gPreferences.maps.line.width.ToString
            ' "Abc123" is fixed sample text whose colour and font preview the stored map label
            ' style. The same sample is used on the waypoint, route, track, toponym, vector,
            ' distance and area tabs.
            lblMapsText.Text = "Abc123"
            lblMapsText.ForeColor = RgbToColor(gPreferences.maps.text.color)
            lblMapsText.Font = GpxStyleToFont(gPreferences.maps.text.font)
            txtNorthBitmap.Text = gPreferences.maps.northBitmap
            lblMapScaleText.ForeColor = RgbToColor(gPreferences.maps.scale.text.color)
            lblMapScaleText.Font = GpxStyleToFont(gPreferences.maps.scale.text.font)
            cboCompassColor.Text = gPreferences.maps.compassColor
            txtPasswordEkmz.Text = gPreferences.maps.passwordEkmz

            'tab web maps
            grdWmaApiKeys.DataSource = Nothing
            Dataset1.Clear()
            ' A missing key collection leaves the ApiKeys table empty after the Clear above. The
            ' directory collections elsewhere are used without such a check.
            If Not IsNothing(gPreferences.webMaps.apiKeysCollection) Then
                For i = 0 To gPreferences.webMaps.apiKeysCollection.Count - 1
                    ' One ApiKeys row is created per stored entry, with the Group and ApiKey
                    ' columns filled in collection order.
                    Dim rigaTabella = Dataset1.ApiKeys.NewRow
                    rigaTabella.Item("Group") = gPreferences.webMaps.apiKeysCollection.Item(i).group
                    rigaTabella.Item("ApiKey") = gPreferences.webMaps.apiKeysCollection.Item(i).apiKey
                    Dataset1.ApiKeys.Rows.Add(rigaTabella)
                Next
                ' AcceptChanges marks the freshly loaded rows as Unchanged, so DataTable change
                ' tracking afterwards reflects only edits the user makes in the grid.
                Dataset1.AcceptChanges()
            End If
            grdWmaApiKeys.DataSource = ApiKeysBindingSource
            ' The row-count check keeps Rows(0) from being indexed on an empty grid. When rows
            ' exist, the cursor goes to the group column of the first row.
            If grdWmaApiKeys.RowCount > 0 Then
                grdWmaApiKeys.CurrentCell = grdWmaApiKeys.Rows(0).Cells(wmaGroupDataGridViewTextBoxColumn.Name)
            End If
            grdWmaApiKeys.Focus()

            numPreviewZoom.Value = gPreferences.webMaps.previewZoom
            chkEnableTileCaching.Checked = gPreferences.webMaps.EnableTileCaching
            numTileCacheMaxSizeMB.Value = gPreferences.webMaps.TileCacheMaxSizeMB
            ' The current cache size is divided by 1024 twice and formatted with "N2", which uses
            ' two decimals and culture group separators. For example, 5242880 becomes "5.00 MB",
            ' and 1572864 becomes "1.50 MB".
            lblTileCacheCurrentSizeMB.Text = (gCurrentCacheSize / 1024 / 1024).ToString("N2") & " MB"

            'tab grids
            lblGridLonColor.BackColor = RgbToColor(gPreferences.general.gridLon.line.color)
            cboGridLonWidth.Text = gPreferences.general.gridLon.line.width.ToString
            lblGridLatColor.BackColor = RgbToColor(gPreferences.general.gridLat.line.color)
            cboGridLatWidth.Text = gPreferences.general.gridLat.line.width.ToString
            lblGridStdLonColor.BackColor = RgbToColor(gPreferences.general.gridStdLon.line.color)
            cboGridStdLonWidth.Text = gPreferences.general.gridStdLon.line.width.ToString
            lblGridStdLatColor.BackColor = RgbToColor(gPreferences.general.gridStdLat.line.color)
            cboGridStdLatWidth.Text = gPreferences.general.gridStdLat.line.width.ToString
            lblGridLonLatText.ForeColor = RgbToColor(gPreferences.general.gridLonLatLab.text.color)
            lblGridLonLatText.Font = GpxStyleToFont(gPreferences.general.gridLonLatLab.text.font)
            lblGridLonLatTextBackColor.BackColor = RgbToColor(gPreferences.general.gridLonLatLab.fill.color)
            ' The coordinate format of grid labels is stored as a combo index, so the stored value
            ' must be below the item count.
            cboGridLonLatCoordFormat.SelectedIndex = gPreferences.general.gridLonLatCoordFormat
            lblGridEastColor.BackColor = RgbToColor(gPreferences.general.gridEast.line.color)
            cboGridEastWidth.Text = gPreferences.general.gridEast.line.width.ToString
            lblGridNorthColor.BackColor = RgbToColor(gPreferences.general.gridNorth.line.color)
            cboGridNorthWidth.Text = gPreferences.general.gridNorth.line.width.ToString
            lblGridMetText.ForeColor = RgbToColor(gPreferences.general.gridMetLab.text.color)
            lblGridMetText.Font = GpxStyleToFont(gPreferences.general.gridMetLab.text.font)
            lblGridMetTextBackColor.BackColor = RgbToColor(gPreferences.general.gridMetLab.fill.color)

            'tab map image
            cboTilImageFormat.Text = gPreferences.tiling.tilImageFormat
            numTilJpegQuality.Value = gPreferences.tiling.tilJpegQuality
            cboTilScaleJnx.Text = gPreferences.tiling.tilScaleJnx
            numTilTransparency.Value = gPreferences.tiling.tilTransparency
            numTilDrawOrder.Value = gPreferences.tiling.tilDrawOrder
            numTilZoomMin.Value = gPreferences.tiling.tilZoomMin
            numTilZoomMax.Value = gPreferences.tiling.tilZoomMax
            cboTilResizeFilter.Text = gPreferences.tiling.tilResizeFilter
            numTilGarminMaxTiles.Value = gPreferences.tiling.tilGarminMaxTiles

            'tab Dem
            txtDemDirectorySRTM.Text = gPreferences.demAv.directorySRTM
            txtDemDirectoryOthers.Text = gPreferences.demAv.directoryOthers
            chkDemdirectoryOthersSubdir.Checked = gPreferences.demAv.directoryOthersSubdir
            cboDemPriority.Text = gPreferences.demAv.priority
            cboDemInterpolation.Text = gPreferences.demAv.interpolation
            lblDemAvBoundsLineColor.BackColor = RgbToColor(gPreferences.demAv.line.color)
            cboDemAvBoundsLineWidth.Text = gPreferences.demAv.line.width.ToString
            lblDemAvText.ForeColor = RgbToColor(gPreferences.demAv.text.color)
            lblDemAvText.Font = GpxStyleToFont(gPreferences.demAv.text.font)

            lblDemNaBoundsLineColor.BackColor = RgbToColor(gPreferences.demNa.line.color)
            cboDemNaBoundsLineWidth.Text = gPreferences.demNa.line.width.ToString
            lblDemNaText.ForeColor = RgbToColor(gPreferences.demNa.text.color)
            lblDemNaText.Font = GpxStyleToFont(gPreferences.demNa.text.font)

            'tab Gpx
            Select Case gPreferences.gpx.actionGpx
                Case 0
                    cboActionGpx.SelectedIndex = 0
                Case 1
                    cboActionGpx.SelectedIndex = 1
                Case 2
                    cboActionGpx.SelectedIndex = 2
            End Select
            ' The GPX directories use the same four-slot scheme as the map directories: entries
            ' beyond index 3 are skipped, and missing entries leave their boxes untouched.
            For i = 0 To gPreferences.gpx.gpxDirCollection.Count - 1
                Select Case i
                    Case 0
                        txtGpxDir0.Text = gPreferences.gpx.gpxDirCollection.Item(i).directory
                        chkGpxIncludeSubDirectories0.Checked = gPreferences.gpx.gpxDirCollection.Item(i).includeSubdirectories
                    Case 1
                        txtGpxDir1.Text = gPreferences.gpx.gpxDirCollection.Item(i).directory
                        chkGpxIncludeSubDirectories1.Checked = gPreferences.gpx.gpxDirCollection.Item(i).includeSubdirectories
                    Case 2
                        txtGpxDir2.Text = gPreferences.gpx.gpxDirCollection.Item(i).directory
                        chkGpxIncludeSubDirectories2.Checked = gPreferences.gpx.gpxDirCollection.Item(i).includeSubdirectories
                    Case 3
                        txtGpxDir3.Text = gPreferences.gpx.gpxDirCollection.Item(i).directory
                        chkGpxIncludeSubDirectories3.Checked = gPreferences.gpx.gpxDirCollection.Item(i).includeSubdirectories
                    Case Else
                        Continue For
                End Select
            Next
            lblGpxBoundsLineColor.BackColor = RgbToColor(gPreferences.gpx.line.color)
            cboGpxBoundsLineWidth.Text = gPreferences.gpx.line.width.ToString
            lblGpxText.ForeColor = RgbToColor(gPreferences.gpx.text.color)
            lblGpxText.Font = GpxStyleToFont(gPreferences.gpx.text.font)

            'tab waypoint
            numWaypointNameMaxLen.Value = gPreferences.waypoint.nameMaxLen
            txtWaypointPosBitmap.Text = gPreferences.waypoint.posBitmap
            lblWaypointText.Text = "Abc123"
            lblWaypointText.ForeColor = RgbToColor(gPreferences.waypoint.text.color)
            lblWaypointText.Font = GpxStyleToFont(gPreferences.waypoint.text.font)
            lblWaypointProxCircleColor.BackColor = RgbToColor(gPreferences.waypoint.proxCircle.fill.color)
            numWaypointProxCircleFillOpacity.Value = gPreferences.waypoint.proxCircle.fill.opacity
            ' Stored distances are divided by gShortDistanceScale before display. A stored 100
            ' with a scale of 2 appears as 100 / 2 = 50.
            numWaypointProxCircleWidth.Value = CDbl(gPreferences.waypoint.proxCircle.widthMeters) / gShortDistanceScale
            ' The sound trigger distance uses the same conversion as the proximity circle width.
            numSoundDistance.Value = CDbl(gPreferences.waypoint.soundDistance) / gShortDistanceScale
            chkWaypointShowCluster.Checked = gPreferences.waypoint.showCluster

            'tab routes
            numRouteNameMaxLen.Value = gPreferences.route.nameMaxLen
            txtRouteWaypointPosBitmap.Text = gPreferences.route.posBitmap
            lblRouteLineColor.BackColor = RgbToColor(gPreferences.route.line.color)
            cboRouteLineWidth.Text = gPreferences.route.line.width.ToString
            cboRouteLinePattern.Text = gPreferences.route.line.pattern
            lblRouteText.Text = "Abc123"
            lblRouteText.ForeColor = RgbToColor(gPreferences.route.text.color)
            lblRouteText.Font = GpxStyleToFont(gPreferences.route.text.font)
            lblRouteProxCircleColor.BackColor = RgbToColor(gPreferences.route.proxCircle.fill.color)
            numRouteProxCircleFillOpacity.Value = gPreferences.route.proxCircle.fill.opacity
            numRouteProxCircleWidth.Value = CDbl(gPreferences.route.proxCircle.widthMeters) / gShortDistanceScale

            'tab tracks
            numTrackNameMaxLen.Value = gPreferences.track.nameMaxLen
            txtTrackEndPosBitmap.Text = gPreferences.track.endPosBitmap
            lblTrackLineColor.BackColor = RgbToColor(gPreferences.track.line.color)
            cboTrackLineWidth.Text = gPreferences.track.line.width.ToString
            cboTrackLinePattern.Text = gPreferences.track.line.pattern
            lblTrackText.Text = "Abc123"
            lblTrackText.Font = GpxStyleToFont(gPreferences.track.text.font)
            lblTrackText.ForeColor = RgbToColor(gPreferences.track.text.color)
            lblTrackProxCircleColor.BackColor = RgbToColor(gPreferences.track.proxCircle.fill.color)
            numTrackProxCircleFillOpacity.Value = gPreferences.track.proxCircle.fill.opacity
            numTrackProxCircleWidth.Value = CDbl(gPreferences.track.proxCircle.widthMeters) / gShortDistanceScale
            lblTrackBandColor.BackColor = RgbToColor(gPreferences.track.band.fill.color)
            numTrackBandFillOpacity.Value = gPreferences.track.band.fill.opacity
            ' The band width is divided by gShortDistanceScale, like the other widths on this
            ' tab.
            numTrackBandWidth.Value = CDbl(gPreferences.track.band.widthMeters) / gShortDistanceScale
            lblTrackBearingColor.BackColor = RgbToColor(gPreferences.track.bearing.line.color)
            cboTrackBearingWidth.Text = gPreferences.track.bearing.line.width.ToString
            numFreeHand.Value = CDbl(gPreferences.track.freeHandMeters) / gShortDistanceScale
            cboTrackColoringAccordingTo.Text = gPreferences.track.coloringAccordingTo
            numTrackSlopeSolidColor.Value = CDbl(gPreferences.track.slopeSolidColor)
            numTrackSimplifyTolerance.Value = gPreferences.track.simplifyTolerance
            numTrackSimplifyMaxPoints.Value = gPreferences.track.simplifyMaxPoints
            numTrackClusterPoints.Value = CDbl(gPreferences.track.clusterPoints)
            numTrackClusterRadius.Value = CDbl(gPreferences.track.clusterRadius) / gShortDistanceScale
            numTrackPointsSpacing.Value = CDbl(gPreferences.track.pointsSpacing) / gShortDistanceScale
            ' The smoothing point count is shown through combo Text, so the combo is matched by
            ' its string form.
            cboTrackSmoothingPoints.Text = gPreferences.track.smoothingPoints.ToString

            'tab Statistic
            Select Case gPreferences.statistic.activity
                Case "trekking"
                    optStatisticTrekking.Checked = True
                Case "bike"
                    optStatisticBike.Checked = True
                Case "car"
                    optStatisticCar.Checked = True
            End Select
            ' Speeds are divided by gSpeedScale and then multiplied by 1000. A stored 4.5 with a
            ' scale of 1 therefore shows as 4500, and with a scale of 3.6 as 1250.
            numStatisticFlatWalkSpeed.Value = CDbl(gPreferences.statistic.flatWalkSpeed) / gSpeedScale * 1000 'm/h
            ' Body, backpack and bike weights are each divided by gWeightScale. A stored 80 with a
            ' scale of 2 shows 40.
            numStatisticBodyWeight.Value = CDbl(gPreferences.statistic.bodyWeight) / gWeightScale
            numStatisticBackpackWeight.Value = CDbl(gPreferences.statistic.backpackWeight) / gWeightScale
            numStatisticFlatBikeSpeed.Value = CDbl(gPreferences.statistic.flatBikeSpeed) / gSpeedScale * 1000 'm/h
            numStatisticBikeWeight.Value = CDbl(gPreferences.statistic.bikeWeight) / gWeightScale
            numStatisticAverageCarSpeed.Value = CDbl(gPreferences.statistic.averageCarSpeed) / gSpeedScale * 1000 'm/h
            ' The slope distance, DEM resolution and obstacle distance share the short-distance
            ' conversion used on the track tab.
            numStatisticDistanceForSlope.Value = CDbl(gPreferences.statistic.distanceForSlope) / gShortDistanceScale
            numStatisticDemResolution.Value = CDbl(gPreferences.statistic.demResolution) / gShortDistanceScale
            numStatisticMaxObstacleDistance.Value = CDbl(gPreferences.statistic.maxObstacleDistance) / gShortDistanceScale
            chkWoodlandPresence.Checked = gPreferences.statistic.woodlandPresence

            'tab Altimetric profile
            numAltProfileProximityWpt.Value = CDbl(gPreferences.altProfile.proximityWpt) / gShortDistanceScale
            numAltProfileProximityTop.Value = CDbl(gPreferences.altProfile.proximityTop) / gShortDistanceScale
            ' The two gradient colours are plain RGB values, not nested line or fill styles, so
            ' RgbToColor is applied to them directly.
            lblAltProfileGradientTop.BackColor = RgbToColor(gPreferences.altProfile.gradientTop)
            lblAltProfileGradientBottom.BackColor = RgbToColor(gPreferences.altProfile.gradientBottom)
            lblAltProfileTitle.ForeColor = RgbToColor(gPreferences.altProfile.title.text.color)
            lblAltProfileTitle.Font = GpxStyleToFont(gPreferences.altProfile.title.text.font)
            lblAltProfileGridColor.BackColor = RgbToColor(gPreferences.altProfile.grid.line.color)
            cboAltProfileGridWidth.Text = gPreferences.altProfile.grid.line.width.ToString
            lblAltProfileLabels.ForeColor = RgbToColor(gPreferences.altProfile.labels.text.color)
            lblAltProfileLabels.Font = GpxStyleToFont(gPreferences.altProfile.labels.text.font)
            lblAltProfileLineColor.BackColor = RgbToColor(gPreferences.altProfile.line.line.color)
            lblAltProfileBarColor.BackColor = RgbToColor(gPreferences.altProfile.bar.fill.color)
            cboAltProfileLineWidth.Text = gPreferences.altProfile.line.line.width.ToString
            lblAltProfileDemLineColor.BackColor = RgbToColor(gPreferences.altProfile.demLine.line.color)
            cboAltProfileDemLineWidth.Text = gPreferences.altProfile.demLine.line.width.ToString
            lblAltProfileZeroLineColor.BackColor = RgbToColor(gPreferences.altProfile.zeroLine.line.color)
            cboAltProfileZeroLineWidth.Text = gPreferences.altProfile.zeroLine.line.width.ToString
            lblAltProfilePointsColor.BackColor = RgbToColor(gPreferences.altProfile.points.line.color)
            cboAltProfilePointsWidth.Text = gPreferences.altProfile.points.line.width.ToString
            lblAltProfileCommentsLineColor.BackColor = RgbToColor(gPreferences.altProfile.commentsLine.line.color)
            cboAltProfileCommentsLineWidth.Text = gPreferences.altProfile.commentsLine.line.width.ToString
            lblAltProfileComments.ForeColor = RgbToColor(gPreferences.altProfile.comments.text.color)
            lblAltProfileComments.Font = GpxStyleToFont(gPreferences.altProfile.comments.text.font)
            ' The comment row count is matched by combo text, while the pixel size is converted
            ' with CDbl for the NumericUpDown.
            cboAltProfileCommentsRows.Text = gPreferences.altProfile.commentsRows.ToString
            numAltProfileCommentsPixels.Value = CDbl(gPreferences.altProfile.commentsPixels)

            'tab toponym
            lblToponymLineColor.BackColor = RgbToColor(gPreferences.toponym.line.color)
            cboToponymLineWidth.Text = gPreferences.toponym.line.width.ToString
            lblToponymText.Text = "Abc123"
            lblToponymText.ForeColor = RgbToColor(gPreferences.toponym.text.color)
            lblToponymText.Font = GpxStyleToFont(gPreferences.toponym.text.font)

            'tab photo
            'associazione oggetti
            txtPhotoDirectory.Text = gPreferences.photo.directory
            txtPhotoPosBitmap.Text = gPreferences.photo.posBitmap
            lblPhotoFrameColor.BackColor = RgbToColor(gPreferences.photo.frameColor)
            numPreviewWidth.Value = CDbl(gPreferences.photo.previewWidth)
            numPreviewGEWidth.Value = CDbl(gPreferences.photo.previewGEWidth)
            chkPhotoShowPreview.Checked = gPreferences.photo.showPreview
            chkPhotoOriented.Checked = gPreferences.photo.oriented
            chkPhotoShowCluster.Checked = gPreferences.photo.showCluster

            ' The open-with mode is an openWithType enum value. A value outside Photo, PhotoLegacy
            ' and AssociatedApp checks none of the three options.
            Select Case gPreferences.photo.openWith
                Case openWithType.Photo
                    optPhotoOpenWithPhoto.Checked = True
                Case openWithType.PhotoLegacy
                    optPhotoOpenWithPhotoLegacy.Checked = True
                Case openWithType.AssociatedApp
                    optPhotoOpenWithAssociatedApp.Checked = True
            End Select

            'tab icon
            txtMapIconPosBitmap.Text = gPreferences.mapIcon.posBitmap

            'tab comment
            lblMapCommentBackColor.BackColor = RgbToColor(gPreferences.mapComment.fill.color)
            lblMapCommentLineColor.BackColor = RgbToColor(gPreferences.mapComment.line.color)
            cboMapCommentLineWidth.Text = gPreferences.mapComment.line.width.ToString
            lblMapCommentText.Font = GpxStyleToFont(gPreferences.mapComment.text.font)
            lblMapCommentText.ForeColor = RgbToColor(gPreferences.mapComment.text.color)
            numMapCommentOpacity.Value = gPreferences.mapComment.fill.opacity
            numMapCommentSizeWidth.Value = gPreferences.mapComment.size.width
            numMapCommentSizeHeight.Value = gPreferences.mapComment.size.height

            'tab georef
            txtGeoRefPosBitmap.Text = gPreferences.georef.posBitmap
            txtGeoRefPosBitmapWarn.Text = gPreferences.georef.posBitmapWarn
            ' The GCP warning threshold is a distance and is converted with gShortDistanceScale
            ' like the other short distances.
            numGeoRefGcpWarningThreshold.Value = CDbl(gPreferences.georef.gcpWarningThreshold) / gShortDistanceScale
            lblGeoRefText.ForeColor = RgbToColor(gPreferences.georef.georefLab.text.color)
            lblGeoRefText.Font = GpxStyleToFont(gPreferences.georef.georefLab.text.font)
            lblGeoRefTextBackColor.BackColor = RgbToColor(gPreferences.georef.georefLab.fill.color)

            'tab vectorial
            numVectNameMaxLen.Value = gPreferences.vectorial.nameMaxLen
            lblMapBackColor.BackColor = RgbToColor(gPreferences.vectorial.mapBackColor)
            lblVectdataColor.BackColor = RgbToColor(gPreferences.vectorial.line.color)
            cboVectLineWidth.Text = gPreferences.vectorial.line.width.ToString
            cboVectLinePattern.Text = gPreferences.vectorial.line.pattern
            ' When no fill colour is stored, the swatch gets Color.FromArgb(-1). As an Int32, -1
            ' has every bit set, which gives alpha 255 with red, green and blue at 255: opaque
            ' white.
            If IsNothing(gPreferences.vectorial.fill.color) Then
                lblVectdataFillColor.BackColor = Color.FromArgb(-1)
            Else
                lblVectdataFillColor.BackColor = RgbToColor(gPreferences.vectorial.fill.color)
            End If
            numVectdataFillOpacity.Value = gPreferences.vectorial.fill.opacity
            lblVectLabText.Text = "Abc123"
            lblVectLabText.ForeColor = RgbToColor(gPreferences.vectorial.text.color)
            lblVectLabText.Font = GpxStyleToFont(gPreferences.vectorial.text.font)
            numVectdataTextRotation.Value = gPreferences.vectorial.textRotation
            ' The pie angles, circles and parts are converted with CDec to match the Decimal type
            ' of NumericUpDown.Value.
            numVectPieStartAngle.Value = CDec(gPreferences.vectorial.pie.startAngleDeg)
            numVectPieTotAngle.Value = CDec(gPreferences.vectorial.pie.totAngleDeg)
            ' The pie radius is a distance, so it is divided by gShortDistanceScale. With a scale
            ' of 2, a stored 500 shows 250.
            numVectPieRay.Value = gPreferences.vectorial.pie.ray / gShortDistanceScale
            numVectPieCircles.Value = CDec(gPreferences.vectorial.pie.circles)
            numVectPieParts.Value = CDec(gPreferences.vectorial.pie.parts)

            'tab distance
            lblDistanceLineColor.BackColor = RgbToColor(gPreferences.distance.line.color)
            cboDistanceLineWidth.Text = gPreferences.distance.line.width.ToString
            lblDistanceVisLineColor.BackColor = RgbToColor(gPreferences.distance.vis.line.color)
            cboDistanceVisLineWidth.Text = gPreferences.distance.vis.line.width.ToString
            lblDistanceNotVisLineColor.BackColor = RgbToColor(gPreferences.distance.notVis.line.color)
            cboDistanceNotVisLineWidth.Text = gPreferences.distance.notVis.line.width.ToString
            lblDistanceText.Text = "Abc123"
            lblDistanceText.ForeColor = RgbToColor(gPreferences.distance.text.color)
            lblDistanceText.Font = GpxStyleToFont(gPreferences.distance.text.font)
            chkConsiderCurvature.Checked = gPreferences.distance.considerCurvature
            chkConsiderRefraction.Checked = gPreferences.distance.considerRefraction

            'tab area
            lblAreaLineColor.BackColor = RgbToColor(gPreferences.area.line.color)
            cboAreaLineWidth.Text = gPreferences.area.line.width.ToString
            lblAreaText.Text = "Abc123"
            lblAreaText.ForeColor = RgbToColor(gPreferences.area.text.color)
            lblAreaText.Font = GpxStyleToFont(gPreferences.area.text.font)

            'tab Routing
            txtRoutingApikey.Text = gPreferences.routing.routingApikey
            txtRoutingStartPosBitmap.Text = gPreferences.routing.startPosBitmap
            txtRoutingInterPosBitmap.Text = gPreferences.routing.interPosBitmap
            txtRoutingEndPosBitmap.Text = gPreferences.routing.endPosBitmap
            ' The routing mode is a routingModeType enum. An unmatched value leaves the three
            ' radio buttons unchanged.
            Select Case gPreferences.routing.mode
                Case routingModeType.Track
                    optRoutingModeTrack.Checked = True
                Case routingModeType.TrackWaypoints
                    optRoutingModeTrackWaypoints.Checked = True
                Case routingModeType.Route
                    optRoutingModeRoute.Checked = True
            End Select

            'tab gps
            cboGpsMaker.Text = gPreferences.gpsSerial.maker
            ' The transfer datum is shown by its name property, so transferDatum must be set. A
            ' Nothing datum throws and ends in the Catch.
            cboGpsTransferDatum.Text = gPreferences.gpsSerial.transferDatum.name
            cboGpsSerialPort.Text = gPreferences.gpsSerial.serialPort
            ' Each parity enum value is mapped to a fixed English word in the combo. A value
            ' outside the five listed cases leaves the combo text as it was.
            Select Case gPreferences.gpsSerial.parity
                Case dataParityType.none
                    cboGpsSerialParity.Text = "None"
                Case dataParityType.odd
                    cboGpsSerialParity.Text = "Odd"
                Case dataParityType.even
                    cboGpsSerialParity.Text = "Even"
                Case dataParityType.mark
                    cboGpsSerialParity.Text = "Mark"
                Case dataParityType.space
                    cboGpsSerialParity.Text = "Space"
            End Select
            ' Stop bits follow the same mapping: four enum values to four fixed words, with
            ' anything else leaving the text unchanged.
            Select Case gPreferences.gpsSerial.stopBits
                Case dataStopBitType.one
                    cboGpsSerialStopBits.Text = "One"
                Case dataStopBitType.two
                    cboGpsSerialStopBits.Text = "Two"
                Case dataStopBitType.none
                    cboGpsSerialStopBits.Text = "None"
                Case dataStopBitType.onepointfive
                    cboGpsSerialStopBits.Text = "OnePointFive"
            End Select
            ' The baud rate is shown as its string form, so a rate absent from the combo's list
            ' still appears through Text.
            cboGpsSerialTransferBaud.Text = gPreferences.gpsSerial.transferBaud.ToString
            txtGpsDebugFile.Text = gPreferences.gpsSerial.debugFile

            'tab nmea
            cboNmeaTransferDatum.Text = gPreferences.nmea.transferDatum.name
            txtNmeaDebugFile.Text = gPreferences.nmea.debugFile
            cboNmeaSerialPort.Text = gPreferences.nmea.serialPort

            Select Case gPreferences.nmea.parity
                Case dataParityType.none
                    cboNmeaSerialParity.Text = "None"
                Case dataParityType.odd
                    cboNmeaSerialParity.Text = "Odd"
                Case dataParityType.even
                    cboNmeaSerialParity.Text = "Even"
                Case dataParityType.mark
                    cboNmeaSerialParity.Text = "Mark"
                Case dataParityType.space
                    cboNmeaSerialParity.Text = "Space"
            End Select
            Select Case gPreferences.nmea.stopBits
                Case dataStopBitType.one
                    cboNmeaSerialStopBits.Text = "One"
                Case dataStopBitType.two
                    cboNmeaSerialStopBits.Text = "Two"
                Case dataStopBitType.none
                    cboNmeaSerialStopBits.Text = "None"
                Case dataStopBitType.onepointfive
                    cboNmeaSerialStopBits.Text = "OnePointFive"
            End Select
            cboNmeaSerialTransferBaud.Text = gPreferences.nmea.transferBaud.ToString

            'tab Navigation
            txtNavPosBitmap.Text = gPreferences.navigation.posBitmap
            ' The tracklog mode is stored as 1, 2 or 3 for automatic, time-based and
            ' distance-based logging. Any other number checks none of the three options.
            Select Case gPreferences.navigation.tracklogMode
                Case 1
                    optTracklogAuto.Checked = True
                Case 2
                    optTracklogTime.Checked = True
                Case 3
                    optTracklogDistance.Checked = True
            End Select
            ' The frequency is stored 1-based while SelectedIndex is 0-based, so stored 1 selects
            ' the first item and stored 3 the third. Stored 0 gives -1, which clears the
            ' selection, and lower values throw.
            cboTracklogFreq.SelectedIndex = gPreferences.navigation.tracklogFreq - 1
            ' The tracklog time is copied unconverted. The tracklog distance below is converted
            ' with gShortDistanceScale.
            numTracklogTime.Value = gPreferences.navigation.tracklogTime 'sec
            numTracklogDistance.Value = CDbl(gPreferences.navigation.tracklogDistance) / gShortDistanceScale

            ' The altitude delta is divided by mElevationScale, a field of this form, not by one
            ' of the global scale factors used elsewhere. A stored 30 with a scale of 3 shows 10.
            numDeltaAltitude.Value = CDbl(gPreferences.navigation.deltaAltitude) / mElevationScale
            numTimeSimNmea.Value = gPreferences.navigation.timeSimNmea
            numTimeSimFileNmea.Value = gPreferences.navigation.timeSimFileNmea
            numTimeRefreshForm.Value = gPreferences.navigation.timeRefreshForm
            ' The anchor and waypoint proximity distances use the short-distance conversion.
            numAnchorDistance.Value = CDbl(gPreferences.navigation.anchorDistance) / gShortDistanceScale
            numProximityWptDistance.Value = CDbl(gPreferences.navigation.proximityWptDistance) / gShortDistanceScale

            'tab compass
            cboCompassBorderWidth.Text = gPreferences.compass.borderWidth.ToString
            lblCompassBorderColor.BackColor = RgbToColor(gPreferences.compass.borderColor)
            lblCompassBackgroundColor1Failed.BackColor = RgbToColor(gPreferences.compass.backgroundColor1Failed)
            lblCompassBackgroundColor2Failed.BackColor = RgbToColor(gPreferences.compass.backgroundColor2Failed)
            lblCompassBackgroundColor1NoFix.BackColor = RgbToColor(gPreferences.compass.backgroundColor1NoFix)
            lblCompassBackgroundColor2NoFix.BackColor = RgbToColor(gPreferences.compass.backgroundColor2NoFix)
            lblCompassBackgroundColor1Fix.BackColor = RgbToColor(gPreferences.compass.backgroundColor1Fix)
            lblCompassBackgroundColor2Fix.BackColor = RgbToColor(gPreferences.compass.backgroundColor2Fix)
            lblCompassMarksColor.BackColor = RgbToColor(gPreferences.compass.marksColor)
            lblCompassCenterColor.BackColor = RgbToColor(gPreferences.compass.centerColor)
            lblCompassCardinalPoints.Font = GpxStyleToFont(gPreferences.compass.cardinalPoints.text.font)
            lblCompassCardinalPoints.ForeColor = RgbToColor(gPreferences.compass.cardinalPoints.text.color)
            cboCompassNeedlesWidth.Text = gPreferences.compass.needlesWidth.ToString
            lblCompassNeedle1AColor.BackColor = RgbToColor(gPreferences.compass.needle1AColor)
            lblCompassNeedle1BColor.BackColor = RgbToColor(gPreferences.compass.needle1BColor)
            lblCompassNeedle2AColor.BackColor = RgbToColor(gPreferences.compass.needle2AColor)
            lblCompassNeedle2BColor.BackColor = RgbToColor(gPreferences.compass.needle2BColor)

            'tab satellites
            lblSatellitesBackgroundColor1.BackColor = RgbToColor(gPreferences.satellites.backgroundColor1)
            lblSatellitesBackgroundColor2.BackColor = RgbToColor(gPreferences.satellites.backgroundColor2)
            lblSatellitesCardinalPoints.Font = GpxStyleToFont(gPreferences.satellites.cardinalPoints.text.font)
            lblSatellitesCardinalPoints.ForeColor = RgbToColor(gPreferences.satellites.cardinalPoints.text.color)
            lblSatellitesSatellitesNum.Font = GpxStyleToFont(gPreferences.satellites.satellitesNum.text.font)
            lblSatellitesSatellitesNum.ForeColor = RgbToColor(gPreferences.satellites.satellitesNum.text.color)

            'sheet talker
            txtTalkerDebugFile.Text = gPreferences.talker.debugFile
            txtTalkerHost.Text = gPreferences.talker.host
            txtTalkerPort.Text = gPreferences.talker.port.ToString
            cboTalkerEncoding.Text = gPreferences.talker.encoding
            txtTalkerId.Text = gPreferences.talker.id.ToString
            numTalkerImageQuality.Text = gPreferences.talker.imageQuality.ToString
            lblTalkerLineColor.BackColor = RgbToColor(gPreferences.talker.line.color)
            cboTalkerLineWidth.Text = gPreferences.talker.line.width.ToString
            chkTalkerCenterMaps.Checked = gPreferences.talker.centerMaps
            chkTalkerCenterMapsWpt.Checked = gPreferences.talker.centerMapsWpt
            chkTalkerAlertWpt.Checked = gPreferences.talker.alertWpt

            'sheet listener
            txtListenerDebugFile.Text = gPreferences.listener.debugFile
            txtListenerPort.Text = gPreferences.listener.port.ToString
            cboListenerEncoding.Text = gPreferences.listener.encoding
            numListenerAutoSaveSec.Value = gPreferences.listener.autoSaveSec

            'sheet Webserver
            txtWebserverHost.Text = gPreferences.webserver.host
            txtWebserverUser.Text = gPreferences.webserver.user
            txtWebserverPassword.Text = gPreferences.webserver.password
            txtWebserverDebugFileRx.Text = gPreferences.webserver.debugFileRx
            txtWebserverIdRecipientRx.Text = gPreferences.webserver.idRecipientRx
            numWebserverDelayTimeRx.Value = gPreferences.webserver.delayTimeRx

            txtWebserverDebugFileTx.Text = gPreferences.webserver.debugFileTx
            txtWebserverIdSenderTx.Text = gPreferences.webserver.idSenderTx
            ' The recipient list is joined into one string with each entry trimmed and followed by
            ' ";". The final Trim(";"c) strips leading and trailing semicolons. For example, {"
            ' A", "B "} builds "A;B;" and shows "A;B", {"", "B"} builds ";B;" and shows "B", and
            ' an empty collection shows "".
            Dim idRecipientsTx As String = ""
            For Each recipient As String In gPreferences.webserver.idRecipientTxCollection
                idRecipientsTx = idRecipientsTx & recipient.Trim & ";"
            Next
            txtWebserverIdRecipientsTx.Text = idRecipientsTx.Trim(";"c)
            numWebserverImageQuality.Text = gPreferences.webserver.imageQuality.ToString
            lblWebserverLineColor.BackColor = RgbToColor(gPreferences.webserver.line.color)
            cboWebserverLineWidth.Text = gPreferences.webserver.line.width.ToString
            chkWebserverCenterMaps.Checked = gPreferences.webserver.centerMaps
            chkWebserverCenterMapsWpt.Checked = gPreferences.webserver.centerMapsWpt
            chkWebserverAlertWpt.Checked = gPreferences.webserver.alertWpt

            'sheet sounds
            txtAnchorAlarm.Text = gPreferences.sounds.anchorAlarm
            txtWptApproach.Text = gPreferences.sounds.wptApproach
            txtWptProximityApproach.Text = gPreferences.sounds.wptProximityApproach

            ' The proxy boxes are filled only when a host is stored. In VB, a Nothing string
            ' compares equal to "", so a missing host also skips this block, and the four boxes
            ' keep their previous contents.
            If gPreferences.proxy.host <> "" Then
                txtProxyHost.Text = gPreferences.proxy.host
                txtProxyPort.Text = gPreferences.proxy.port.ToString
                txtProxyUserName.Text = gPreferences.proxy.userName
                txtProxyPassword.Text = gPreferences.proxy.password
            End If

            'percorsi programma
            Environment.CurrentDirectory = Application.StartupPath

            'immagini
            ImpostaImmagini(gPreferences.maps.objScalePercent)

            'units
            cboDistanceDecimal.Text = gPreferences.distance.decimal.ToString
            cboAreaDecimal.Text = gPreferences.area.decimal.ToString
            cboShortDistanceDecimal.Text = gPreferences.shortDistance.decimal.ToString
            cboElevationDecimal.Text = gPreferences.elevation.decimal.ToString
            cboRateDecimal.Text = gPreferences.rate.decimal.ToString
            cboSpeedDecimal.Text = gPreferences.speed.decimal.ToString
            cboCourseDecimal.Text = gPreferences.course.decimal.ToString
            cboWeightDecimal.Text = gPreferences.weight.decimal.ToString
            cboTemperatureDecimal.Text = gPreferences.temperature.decimal.ToString

            ' Units are matched by combo text, so a stored unit string must equal an item's text
            ' exactly to select it.
            cboDistanceUnit.Text = gPreferences.distance.unit
            cboAreaUnit.Text = gPreferences.area.unit
            cboShortDistanceUnit.Text = gPreferences.shortDistance.unit
            cboElevationUnit.Text = gPreferences.elevation.unit
            cboRateDistanceUnit.Text = gPreferences.rate.distanceUnit
            cboRateTimeUnit.Text = gPreferences.rate.timeUnit
            cboSpeedDistanceUnit.Text = gPreferences.speed.distanceUnit
            cboSpeedTimeUnit.Text = gPreferences.speed.timeUnit
            cboCourseUnit.Text = gPreferences.course.unit
            cboWeightUnit.Text = gPreferences.weight.unit
            cboTemperatureUnit.Text = gPreferences.temperature.unit

        Catch ex As Exception
            ' Any failure while filling the form is reported through App.FatalError. End then
            ' stops the process at once, without running form closing events or the rest of this
            ' routine.
            App.FatalError(New ErrorMessage(ex))
            End
        End Try

    End Sub


End Class
