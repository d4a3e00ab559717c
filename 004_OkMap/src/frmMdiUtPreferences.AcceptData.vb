' Copies the state of the editor controls on the preferences form back into the shared
' App.gPreferences object, then writes that object to Preferences.xml in a defs folder under the
' per-user application data directory. Values flow one way, from control to preference field,
' section by section. Unit nicknames and datum names are resolved through Cartography.FunctionsXml
' lookups, and measured quantities are rescaled to their stored units with the form's
' mShortDistanceScale, mSpeedScale, mWeightScale and mElevationScale fields. Directory,
' file-format, API-key and recipient lists are rebuilt from scratch on every call. Any exception
' ends in App.FatalError followed by End, so the save runs only if every conversion succeeds.
Imports WeifenLuo.WinFormsUI.Docking
Imports Cartography
Imports WinForm
Imports Functions = Cartography.Functions

Partial Friend Class frmMdiUtPreferences

    Inherits DockContent

    ''' <summary>
    ''' Standard procedure for changes acceptance
    ''' </summary>
    Public Sub AcceptData()
        ' Every step writes straight into App.gPreferences, so nothing is staged. If a conversion
        ' throws partway through, the sections already copied stay changed in memory, while the
        ' Catch block stops the program before the save line runs. The controls must therefore
        ' hold parseable text, such as numeric combo entries and port numbers, and valid
        ' selections when this method is called.
        Try
            ' The language is read from SelectedValue, the bound value behind the chosen item,
            ' while the theme stores the displayed combo text itself; the remaining general flags
            ' are one-to-one check box copies.
            With App.gPreferences.general
                ' With no language item selected, SelectedValue is Nothing and calling ToString on
                ' it throws, which lands in the Catch block.
                .language = cboLanguage.SelectedValue.ToString
                .theme = cboTheme.Text
                .restoreLastSessionOnStartup = chkRestoreLastSessionOnStartup.Checked
                .checkNewVersion = chkNewVersionOnStartup.Checked
                .fileManagerOnStartup = chkDisplayFileManagerOnStartup.Checked
                .receiveOkMapRemoteDataOnStartup = chkReceiveOkMapRemoteDataOnStartup.Checked
                .GPSWithProprietaryProtocol = chkGPSWithProprietaryProtocol.Checked
                .mapSettingsOnLoad = chkResetLastZoomPanAfterMapLoading.Checked
                .askBeforeExit = chkAskBeforeExit.Checked
                .undoRedoOnGpxChanges = chkUndoRedoOnGpxChanges.Checked
                ' The option buttons are tested in order and each maps to a fixed tag string.
                ' Because of the ElseIf chain, the first checked option wins. When none is
                ' checked, behaviorOnFileOutsideChanged keeps the value it already had.
                If optBehaviorOnFileOutsideChangedNone.Checked Then
                    .behaviorOnFileOutsideChanged = "<none>"
                ElseIf optBehaviorOnFileOutsideChangedConfirm.Checked Then
                    .behaviorOnFileOutsideChanged = "<confirm>"
                ElseIf optBehaviorOnFileOutsideChangedNoConfirm.Checked Then
                    .behaviorOnFileOutsideChanged = "<noconfirm>"
                End If

                If optBehaviorOnLoadingGpxNone.Checked Then
                    .behaviorOnLoadingGpx = "<none>"
                ElseIf optBehaviorOnLoadingGpxVect.Checked Then
                    .behaviorOnLoadingGpx = "<vect>"
                ElseIf optBehaviorOnLoadingGpxWebMap.Checked Then
                    .behaviorOnLoadingGpx = "<webmap>"
                End If
            End With

            ' A single conversion-unit record is reused by every measurement block below. Each
            ' lookup overwrites it, so its fields must be copied into the preference section
            ' before the next lookup runs.
            Dim units As Cartography.XsdConversionUnits.conversionUnitType
            With App.gPreferences.distance
                ' The combo shows a unit nickname. GetConversionUnitByNick resolves it against the
                ' global unit table within the given category, and the block stores both the id
                ' and the nickname from the returned record. The decimals count is parsed with
                ' CInt, which throws on empty or non-numeric text and rounds a fractional entry to
                ' the nearest even integer.
                units = Cartography.FunctionsXml.GetConversionUnitByNick(Cartography.App.gConversionUnits, cboDistanceUnit.Text, "length")
                .idUnit = units.idUnit
                .unit = units.nick
                .decimal = CInt(cboDistanceDecimal.Text)
            End With

            With App.gPreferences.area
                ' Area uses the separate NickArea lookup and stores nickArea instead of nick. The
                ' area combo text is therefore matched against, and saved as, the area nickname of
                ' a unit in the length category.
                units = Cartography.FunctionsXml.GetConversionUnitByNickArea(Cartography.App.gConversionUnits, cboAreaUnit.Text, "length")
                .idUnit = units.idUnit
                .unit = units.nickArea
                .decimal = CInt(cboAreaDecimal.Text)
            End With

            With App.gPreferences.shortDistance
                ' Short distance repeats the distance block with its own combos, resolving its
                ' nickname in the length category and storing its own decimals.
                units = Cartography.FunctionsXml.GetConversionUnitByNick(Cartography.App.gConversionUnits, cboShortDistanceUnit.Text, "length")
                .idUnit = units.idUnit
                .unit = units.nick
                .decimal = CInt(cboShortDistanceDecimal.Text)
            End With

            With App.gPreferences.elevation
                ' Elevation also resolves in the length category, with its own unit and decimals
                ' independent of distance and short distance.
                units = Cartography.FunctionsXml.GetConversionUnitByNick(Cartography.App.gConversionUnits, cboElevationUnit.Text, "length")
                .idUnit = units.idUnit
                .unit = units.nick
                .decimal = CInt(cboElevationDecimal.Text)
            End With

            With App.gPreferences.rate
                ' Rate and speed are compound units. Only the distance part goes through the
                ' lookup and is stored as idDistanceUnit and distanceUnit. The time part is kept
                ' as the raw combo text.
                units = Cartography.FunctionsXml.GetConversionUnitByNick(Cartography.App.gConversionUnits, cboRateDistanceUnit.Text, "length")
                .idDistanceUnit = units.idUnit
                .distanceUnit = units.nick
                .timeUnit = cboRateTimeUnit.Text
                .decimal = CInt(cboRateDecimal.Text)
            End With

            With App.gPreferences.speed
                units = Cartography.FunctionsXml.GetConversionUnitByNick(Cartography.App.gConversionUnits, cboSpeedDistanceUnit.Text, "length")
                .idDistanceUnit = units.idUnit
                .distanceUnit = units.nick
                .timeUnit = cboSpeedTimeUnit.Text
                .decimal = CInt(cboSpeedDecimal.Text)
            End With

            With App.gPreferences.course
                ' Course, weight and temperature use the same lookup with the angle, weight and
                ' temperature categories respectively, so each combo must show a nickname that
                ' exists in its own category.
                units = Cartography.FunctionsXml.GetConversionUnitByNick(Cartography.App.gConversionUnits, cboCourseUnit.Text, "angle")
                .idUnit = units.idUnit
                .unit = units.nick
                .decimal = CInt(cboCourseDecimal.Text)
            End With

            With App.gPreferences.weight
                units = Cartography.FunctionsXml.GetConversionUnitByNick(Cartography.App.gConversionUnits, cboWeightUnit.Text, "weight")
                .idUnit = units.idUnit
                .unit = units.nick
                .decimal = CInt(cboWeightDecimal.Text)
            End With

            With App.gPreferences.temperature
                units = Cartography.FunctionsXml.GetConversionUnitByNick(Cartography.App.gConversionUnits, cboTemperatureUnit.Text, "temperature")
                .idUnit = units.idUnit
                .unit = units.nick
                .decimal = CInt(cboTemperatureDecimal.Text)
            End With

            ' The three degree-format combos and the default coordinate tab store SelectedIndex,
            ' so their stored meaning depends on the order of items in each list. The hemisphere
            ' defaults store the shown text, and each decimals count is parsed with CInt.
            With App.gPreferences.general
                .viewDegree = cboViewDegree.SelectedIndex
                .viewDegree2 = cboViewDegree2.SelectedIndex
                .viewDegree3 = cboViewDegree3.SelectedIndex
                .defBoxCoordTab = cboDefBoxCoordTab.SelectedIndex
                .defNorthSouth = cboDefNorthSouth.Text
                .defEastWest = cboDefEastWest.Text
                .viewDecimalDeg = CInt(cboViewDecimalDeg.Text)
                .viewDecimalMin = CInt(cboViewDecimalMin.Text)
                .viewDecimalSec = CInt(cboViewDecimalSec.Text)
                .viewDecimalRad = CInt(cboViewDecimalRad.Text)
                .viewDecimalMet = CInt(cboViewDecimalMet.Text)

                ' The home coordinate control reports Double.MinValue in a component when no point
                ' is set, and either component being unset clears both. In that case both stored
                ' degrees are zeroed and the two Specified flags are set to False. Otherwise the
                ' radians are converted to degrees and narrowed to Decimal, and the flags keep
                ' their previous values. For example, a latitude of 0.785398 rad is stored as
                ' about 45.0.
                If cntHomeCoordinate.LongitudeRad = Double.MinValue Or cntHomeCoordinate.LatitudeRad = Double.MinValue Then
                    .homeLat = 0
                    .homeLon = 0
                    .phomeLatSpecified = False
                    .phomeLonSpecified = False
                Else
                    .homeLat = CDec(Functions.RadToDeg(cntHomeCoordinate.LatitudeRad))
                    .homeLon = CDec(Functions.RadToDeg(cntHomeCoordinate.LongitudeRad))
                End If

                ' mDefProj is a form field rather than a control. The default projection chosen
                ' elsewhere on the form is committed here together with the rest of the general
                ' section.
                .defProj = mDefProj
            End With

            '--------------------------------------------------------------------------------
            ' Visualizzazione elementi
            '--------------------------------------------------------------------------------
            With App.gPreferences.view
                ' Each visibility flag is copied one-to-one from its check box, and no flag is
                ' derived from another. A label or sub-grid flag can therefore be stored as True
                ' while its parent flag is False.
                .viewNavProxCircle = chkViewNavProxCircle.Checked
                .viewNavBearing = chkViewNavBearing.Checked
                .viewMapsBounds = chkViewMapsBounds.Checked
                .viewMapsLab = chkViewMapsLab.Checked
                .viewGpxBounds = chkViewGpxBounds.Checked
                .viewGpxLab = chkViewGpxLab.Checked
                .viewDemBounds = chkViewDemBounds.Checked
                .viewDemLab = chkViewDemLab.Checked
                .viewNorth = chkViewNorth.Checked
                .viewScale = chkViewScale.Checked
                .viewWaypoints = chkViewWaypoints.Checked
                .viewWaypointsProxCircle = chkViewWaypointsProxCircle.Checked
                .viewRoutes = chkViewRoutes.Checked
                .viewRoutesWptProxCircle = chkViewRoutesWptProxCircle.Checked
                .viewTracks = chkViewTracks.Checked
                .viewTracksPos = chkViewTracksPos.Checked
                .viewTracksBand = chkViewTracksBand.Checked
                .viewTracksProxCircle = chkViewTracksProxCircle.Checked
                .viewTracksBearing = chkViewTracksBearing.Checked
                .viewWaypointsLab = chkViewWaypointsLab.Checked
                .viewRoutesLab = chkViewRoutesLab.Checked
                .viewTracksLab = chkViewTracksLab.Checked
                .viewToponyms = chkViewToponyms.Checked
                .viewPhotos = chkViewPhotos.Checked
                .viewMapIcons = chkViewMapIcons.Checked
                .viewMapComments = chkViewMapComments.Checked
                .viewVectData = chkViewVectData.Checked
                .viewVectLab = chkViewVectLab.Checked
                .viewGridLatLon = chkViewGridLatLon.Checked
                .viewGridLatLonSub = chkViewGridLatLonSub.Checked
                .viewGridLatLonLab = chkViewGridLatLonLab.Checked
                .viewGridMet = chkViewGridMet.Checked
                .viewGridMetSub = chkViewGridMetSub.Checked
                .viewGridMetLab = chkViewGridMetLab.Checked
                .viewWebGridLatLon = chkViewWebGridLatLon.Checked
                .viewWebGridLatLonSub = chkViewWebGridLatLonSub.Checked
                .viewWebGridLatLonLab = chkViewWebGridLatLonLab.Checked
                .viewWebGridMet = chkViewWebGridMet.Checked
                .viewWebGridMetSub = chkViewWebGridMetSub.Checked
                .viewWebGridMetLab = chkViewWebGridMetLab.Checked
                .viewDistanceLab = chkViewDistanceLab.Checked
                .viewAreaLab = chkViewAreaLab.Checked
                .viewGeoRef = chkViewGeoRef.Checked
                .viewAutoInfo = chkViewAutoInfo.Checked
                .viewLockObjOnMap = chkViewLockObjOnMap.Checked
                .viewCenterMapOnNav = chkViewCenterMapOnNav.Checked
            End With
            '--------------------------------------------------------------------------------

            '--------------------------------------------------------------------------------
            ' Mappe
            '--------------------------------------------------------------------------------
            App.gPreferences.maps.mapDirCollection = New XsdPreferences.dirTypeCollection

            ' Map directories are rebuilt from four fixed slots into the fresh collection created
            ' just above, so slots the user cleared disappear from the preferences. Empty text
            ' boxes are skipped rather than stored as blanks, and entries follow slot order
            ' without gaps. If slots 0 and 2 are filled and slot 1 is empty, the collection holds
            ' two entries: slot 0, then slot 2.
            If txtMapDir0.Text <> "" Then
                Dim item As New XsdPreferences.dirType
                item.directory = txtMapDir0.Text
                item.includeSubdirectories = chkMapIncludeSubDirectories0.Checked
                App.gPreferences.maps.mapDirCollection.Add(item)
            End If

            If txtMapDir1.Text <> "" Then
                Dim item As New XsdPreferences.dirType
                item.directory = txtMapDir1.Text
                item.includeSubdirectories = chkMapIncludeSubDirectories1.Checked
                App.gPreferences.maps.mapDirCollection.Add(item)
            End If

            If txtMapDir2.Text <> "" Then
                Dim item As New XsdPreferences.dirType
                item.directory = txtMapDir2.Text
                item.includeSubdirectories = chkMapIncludeSubDirectories2.Checked
                App.gPreferences.maps.mapDirCollection.Add(item)
            End If

            If txtMapDir3.Text <> "" Then
                Dim item As New XsdPreferences.dirType
                item.directory = txtMapDir3.Text
                item.includeSubdirectories = chkMapIncludeSubDirectories3.Checked
                App.gPreferences.maps.mapDirCollection.Add(item)
            End If

            'Formati file
            App.gPreferences.maps.fileFormatCollection.Clear()
            ' The format list was cleared just before this loop. It ends up holding exactly the
            ' checked entries of the list box, in display order, as their ToString text; with
            ' nothing checked it stays empty.
            For i As Integer = 0 To lisIndexMaps.Items.Count - 1
                If lisIndexMaps.GetItemChecked(i) Then
                    App.gPreferences.maps.fileFormatCollection.Add(lisIndexMaps.Items(i).ToString)
                End If
            Next
            ' NumericUpDown.Value is Decimal. Convert.ToInt32 rounds a fractional value to the
            ' nearest even integer, so 2.5 becomes 2 and 3.5 becomes 4. The same rounding applies
            ' to every spinner converted this way below.
            App.gPreferences.maps.objScalePercent = Convert.ToInt32(numObjScalePercent.Value)
            App.gPreferences.maps.forceDPI = Convert.ToInt32(numMapsForceDPI.Value)
            ' Colours are taken from the sample labels the form uses as swatches. Line and fill
            ' colours come from BackColor, text colours from ForeColor, and fonts from the label's
            ' Font. ColorToRgb and FontToGpxStyle convert them to the stored format, and line
            ' widths come from combo text through CDec.
            App.gPreferences.maps.line.color = Functions.ColorToRgb(lblMapsBoundsLineColor.BackColor)
            App.gPreferences.maps.line.width = CDec(cboMapsBoundsLineWidth.Text)
            App.gPreferences.maps.text.color = Functions.ColorToRgb(lblMapsText.ForeColor)
            App.gPreferences.maps.text.font = Functions.FontToGpxStyle(lblMapsText.Font)
            App.gPreferences.maps.northBitmap = txtNorthBitmap.Text
            App.gPreferences.maps.scale.text.color = Functions.ColorToRgb(lblMapScaleText.ForeColor)
            App.gPreferences.maps.scale.text.font = Functions.FontToGpxStyle(lblMapScaleText.Font)
            App.gPreferences.maps.compassColor = cboCompassColor.Text
            App.gPreferences.maps.passwordEkmz = txtPasswordEkmz.Text

            'Mapping on line
            Dataset1.AcceptChanges()
            ' The AcceptChanges call just above physically removes rows deleted in the API-key
            ' grid from ApiKeys.Rows; reading Item on a row still marked Deleted would throw. The
            ' collection is then rebuilt with one entry per remaining row. DBNull cells become
            ' empty strings through ToString.
            App.gPreferences.webMaps.apiKeysCollection = New XsdPreferences.apiKeysTypeCollection
            For Each currentRow As DataRow In Dataset1.ApiKeys.Rows
                Dim item As New XsdPreferences.apiKeysType
                item.group = currentRow.Item("Group").ToString
                item.apiKey = currentRow.Item("ApiKey").ToString
                App.gPreferences.webMaps.apiKeysCollection.Add(item)
            Next
            ' The preview zoom and the tile cache size in megabytes are stored as rounded
            ' integers, and caching on or off comes straight from its check box.
            App.gPreferences.webMaps.previewZoom = Convert.ToInt32(numPreviewZoom.Value)
            App.gPreferences.webMaps.EnableTileCaching = chkEnableTileCaching.Checked
            App.gPreferences.webMaps.TileCacheMaxSizeMB = Convert.ToInt32(numTileCacheMaxSizeMB.Value)
            '--------------------------------------------------------------------------------
            ' Griglia
            '--------------------------------------------------------------------------------
            App.gPreferences.general.gridLon.line.color = Functions.ColorToRgb(lblGridLonColor.BackColor)
            ' Longitude, latitude, their standard variants, easting and northing grid lines each
            ' store a swatch colour and a combo width. The two label blocks also store a fill
            ' colour taken from a separate background swatch.
            App.gPreferences.general.gridLon.line.width = CDec(cboGridLonWidth.Text)

            App.gPreferences.general.gridLat.line.color = Functions.ColorToRgb(lblGridLatColor.BackColor)
            App.gPreferences.general.gridLat.line.width = CDec(cboGridLatWidth.Text)

            App.gPreferences.general.gridStdLon.line.color = Functions.ColorToRgb(lblGridStdLonColor.BackColor)
            App.gPreferences.general.gridStdLon.line.width = CDec(cboGridStdLonWidth.Text)

            App.gPreferences.general.gridStdLat.line.color = Functions.ColorToRgb(lblGridStdLatColor.BackColor)
            App.gPreferences.general.gridStdLat.line.width = CDec(cboGridStdLatWidth.Text)

            App.gPreferences.general.gridLonLatLab.text.color = Functions.ColorToRgb(lblGridLonLatText.ForeColor)
            App.gPreferences.general.gridLonLatLab.text.font = Functions.FontToGpxStyle(lblGridLonLatText.Font)
            App.gPreferences.general.gridLonLatLab.fill.color = Functions.ColorToRgb(lblGridLonLatTextBackColor.BackColor)
            ' The coordinate format is stored as a Byte taken from the list index. With no item
            ' selected, SelectedIndex is -1, CByte throws an OverflowException, and control passes
            ' to the Catch block.
            App.gPreferences.general.gridLonLatCoordFormat = CByte(cboGridLonLatCoordFormat.SelectedIndex)

            App.gPreferences.general.gridEast.line.color = Functions.ColorToRgb(lblGridEastColor.BackColor)
            App.gPreferences.general.gridEast.line.width = CDec(cboGridEastWidth.Text)

            App.gPreferences.general.gridNorth.line.color = Functions.ColorToRgb(lblGridNorthColor.BackColor)
            App.gPreferences.general.gridNorth.line.width = CDec(cboGridNorthWidth.Text)

            App.gPreferences.general.gridMetLab.text.color = Functions.ColorToRgb(lblGridMetText.ForeColor)
            App.gPreferences.general.gridMetLab.text.font = Functions.FontToGpxStyle(lblGridMetText.Font)
            App.gPreferences.general.gridMetLab.fill.color = Functions.ColorToRgb(lblGridMetTextBackColor.BackColor)

            '--------------------------------------------------------------------------------
            ' Tiling
            '--------------------------------------------------------------------------------
            App.gPreferences.tiling.tilImageFormat = cboTilImageFormat.Text
            ' The image format, JNX scale and resize filter are stored as the shown combo text.
            ' Quality, transparency, draw order, the zoom range and the maximum tile count are
            ' rounded integers from spinners.
            App.gPreferences.tiling.tilJpegQuality = Convert.ToInt32(numTilJpegQuality.Value)
            App.gPreferences.tiling.tilScaleJnx = cboTilScaleJnx.Text
            App.gPreferences.tiling.tilTransparency = Convert.ToInt32(numTilTransparency.Value)
            App.gPreferences.tiling.tilDrawOrder = Convert.ToInt32(numTilDrawOrder.Value)
            App.gPreferences.tiling.tilZoomMin = Convert.ToInt32(numTilZoomMin.Value)
            App.gPreferences.tiling.tilZoomMax = Convert.ToInt32(numTilZoomMax.Value)
            App.gPreferences.tiling.tilResizeFilter = cboTilResizeFilter.Text
            App.gPreferences.tiling.tilGarminMaxTiles = Convert.ToInt32(numTilGarminMaxTiles.Value)
            '--------------------------------------------------------------------------------
            ' DEM
            '--------------------------------------------------------------------------------
            App.gPreferences.demAv.directorySRTM = txtDemDirectorySRTM.Text
            ' Each DEM source folder is a single text value. One subdirectory flag is stored next
            ' to the second folder, unlike the four-slot lists used for maps and GPX.
            App.gPreferences.demAv.directoryOthers = txtDemDirectoryOthers.Text
            App.gPreferences.demAv.directoryOthersSubdir = chkDemdirectoryOthersSubdir.Checked
            ' Priority and interpolation are stored as the combo text, so the stored strings are
            ' exactly the entries the combos list.
            App.gPreferences.demAv.priority = cboDemPriority.Text
            App.gPreferences.demAv.interpolation = cboDemInterpolation.Text
            'Mappe DEM disponibili
            App.gPreferences.demAv.line.color = Functions.ColorToRgb(lblDemAvBoundsLineColor.BackColor)
            ' Available (demAv) and unavailable (demNa) DEM maps have separate bound-line and
            ' label styles, so both sets of swatches are read independently.
            App.gPreferences.demAv.line.width = CDec(cboDemAvBoundsLineWidth.Text)
            App.gPreferences.demAv.text.color = Functions.ColorToRgb(lblDemAvText.ForeColor)
            App.gPreferences.demAv.text.font = Functions.FontToGpxStyle(lblDemAvText.Font)
            'Mappe DEM non disponibili
            App.gPreferences.demNa.line.color = Functions.ColorToRgb(lblDemNaBoundsLineColor.BackColor)
            App.gPreferences.demNa.line.width = CDec(cboDemNaBoundsLineWidth.Text)
            App.gPreferences.demNa.text.color = Functions.ColorToRgb(lblDemNaText.ForeColor)
            App.gPreferences.demNa.text.font = Functions.FontToGpxStyle(lblDemNaText.Font)

            '--------------------------------------------------------------------------------
            ' Gps
            '--------------------------------------------------------------------------------
            'Indice files
            Select Case cboActionGpx.SelectedIndex
                ' The GPX action is chosen by list position: index 0 stores VectorOnly, 1 stores
                ' Map and 2 stores None. Any other index, including -1 when nothing is selected,
                ' matches no Case and leaves the previous action in place. The list order must
                ' stay in step with these Case values.
                Case 0
                    App.gPreferences.gpx.actionGpx = XsdPreferences.actionGpxType.VectorOnly
                Case 1
                    App.gPreferences.gpx.actionGpx = XsdPreferences.actionGpxType.Map
                Case 2
                    App.gPreferences.gpx.actionGpx = XsdPreferences.actionGpxType.None
            End Select

            App.gPreferences.gpx.gpxDirCollection = New XsdPreferences.dirTypeCollection
            ' GPX directories use the same four-slot rebuild as the map directories: a new
            ' collection, empty slots skipped, and filled slots appended in slot order.
            If txtGpxDir0.Text <> "" Then
                Dim item As New XsdPreferences.dirType
                item.directory = txtGpxDir0.Text
                item.includeSubdirectories = chkGpxIncludeSubDirectories0.Checked
                App.gPreferences.gpx.gpxDirCollection.Add(item)
            End If

            If txtGpxDir1.Text <> "" Then
                Dim item As New XsdPreferences.dirType
                item.directory = txtGpxDir1.Text
                item.includeSubdirectories = chkGpxIncludeSubDirectories1.Checked
                App.gPreferences.gpx.gpxDirCollection.Add(item)
            End If

            If txtGpxDir2.Text <> "" Then
                Dim item As New XsdPreferences.dirType
                item.directory = txtGpxDir2.Text
                item.includeSubdirectories = chkGpxIncludeSubDirectories2.Checked
                App.gPreferences.gpx.gpxDirCollection.Add(item)
            End If

            If txtGpxDir3.Text <> "" Then
                Dim item As New XsdPreferences.dirType
                item.directory = txtGpxDir3.Text
                item.includeSubdirectories = chkGpxIncludeSubDirectories3.Checked
                App.gPreferences.gpx.gpxDirCollection.Add(item)
            End If

            App.gPreferences.gpx.fileFormatCollection.Clear()
            ' The GPX format list is cleared and refilled with only the checked entries, mirroring
            ' the map format list.
            For i As Integer = 0 To lisIndexGpx.Items.Count - 1
                If lisIndexGpx.GetItemChecked(i) Then
                    App.gPreferences.gpx.fileFormatCollection.Add(lisIndexGpx.Items(i).ToString)
                End If
            Next

            App.gPreferences.gpx.line.color = Functions.ColorToRgb(lblGpxBoundsLineColor.BackColor)
            App.gPreferences.gpx.line.width = CDec(cboGpxBoundsLineWidth.Text)
            App.gPreferences.gpx.text.color = Functions.ColorToRgb(lblGpxText.ForeColor)
            App.gPreferences.gpx.text.font = Functions.FontToGpxStyle(lblGpxText.Font)

            '--------------------------------------------------------------------------------
            ' Waypoints
            '--------------------------------------------------------------------------------
            App.gPreferences.waypoint.nameMaxLen = Convert.ToInt32(numWaypointNameMaxLen.Value)
            ' Opacities are stored as the spinner's Decimal value without rounding. The proximity
            ' circle width and the sound distance are converted to metres.
            App.gPreferences.waypoint.posBitmap = txtWaypointPosBitmap.Text
            App.gPreferences.waypoint.text.color = Functions.ColorToRgb(lblWaypointText.ForeColor)
            App.gPreferences.waypoint.text.font = Functions.FontToGpxStyle(lblWaypointText.Font)
            App.gPreferences.waypoint.proxCircle.fill.color = Functions.ColorToRgb(lblWaypointProxCircleColor.BackColor)
            App.gPreferences.waypoint.proxCircle.fill.opacity = numWaypointProxCircleFillOpacity.Value
            ' The spinner shows the short-distance display unit. Multiplying by
            ' mShortDistanceScale gives metres, and CDec narrows the Double result. For example, a
            ' spinner value of 100 with a scale of 0.3048 stores 30.48.
            App.gPreferences.waypoint.proxCircle.widthMeters = CDec(Convert.ToDouble(numWaypointProxCircleWidth.Value) * mShortDistanceScale) 'la proprietà è memorizzata in metri
            App.gPreferences.waypoint.soundDistance = CDec(Convert.ToDouble(numSoundDistance.Value) * mShortDistanceScale) 'la proprietà è memorizzata in metri
            App.gPreferences.waypoint.showCluster = chkWaypointShowCluster.Checked

            '--------------------------------------------------------------------------------
            ' Routes
            '--------------------------------------------------------------------------------
            App.gPreferences.route.nameMaxLen = Convert.ToInt32(numRouteNameMaxLen.Value)
            ' Routes store a line pattern name from the combo text alongside colour and width. The
            ' proximity circle width gets the same conversion to metres used for waypoints.
            App.gPreferences.route.posBitmap = txtRouteWaypointPosBitmap.Text
            App.gPreferences.route.line.color = Functions.ColorToRgb(lblRouteLineColor.BackColor)
            App.gPreferences.route.line.width = CDec(cboRouteLineWidth.Text)
            App.gPreferences.route.line.pattern = cboRouteLinePattern.Text
            App.gPreferences.route.text.font = Functions.FontToGpxStyle(lblRouteText.Font)
            App.gPreferences.route.text.color = Functions.ColorToRgb(lblRouteText.ForeColor)
            App.gPreferences.route.proxCircle.fill.color = Functions.ColorToRgb(lblRouteProxCircleColor.BackColor)
            App.gPreferences.route.proxCircle.fill.opacity = numRouteProxCircleFillOpacity.Value
            App.gPreferences.route.proxCircle.widthMeters = CDec(Convert.ToDouble(numRouteProxCircleWidth.Value) * mShortDistanceScale) 'la proprietà è memorizzata in metri

            '--------------------------------------------------------------------------------
            ' Tracks
            '--------------------------------------------------------------------------------
            App.gPreferences.track.nameMaxLen = Convert.ToInt32(numTrackNameMaxLen.Value)
            ' Band width, proximity circle width, free-hand step, cluster radius and point spacing
            ' are all converted to metres with mShortDistanceScale. The simplify tolerance is
            ' copied unscaled, and the point counts are rounded integers.
            App.gPreferences.track.endPosBitmap = txtTrackEndPosBitmap.Text
            App.gPreferences.track.line.color = Functions.ColorToRgb(lblTrackLineColor.BackColor)
            App.gPreferences.track.line.width = CDec(cboTrackLineWidth.Text)
            App.gPreferences.track.line.pattern = cboTrackLinePattern.Text
            App.gPreferences.track.text.font = Functions.FontToGpxStyle(lblTrackText.Font)
            App.gPreferences.track.text.color = Functions.ColorToRgb(lblTrackText.ForeColor)
            App.gPreferences.track.proxCircle.fill.color = Functions.ColorToRgb(lblTrackProxCircleColor.BackColor)
            App.gPreferences.track.proxCircle.fill.opacity = numTrackProxCircleFillOpacity.Value
            App.gPreferences.track.proxCircle.widthMeters = CDec(Convert.ToDouble(numTrackProxCircleWidth.Value) * mShortDistanceScale) 'la proprietà è memorizzata in metri
            App.gPreferences.track.band.fill.color = Functions.ColorToRgb(lblTrackBandColor.BackColor)
            App.gPreferences.track.band.fill.opacity = numTrackBandFillOpacity.Value
            App.gPreferences.track.band.widthMeters = CDec(Convert.ToDouble(numTrackBandWidth.Value) * mShortDistanceScale) 'la proprietà è memorizzata in metri
            App.gPreferences.track.bearing.line.color = Functions.ColorToRgb(lblTrackBearingColor.BackColor)
            App.gPreferences.track.bearing.line.width = CDec(cboTrackBearingWidth.Text)
            App.gPreferences.track.freeHandMeters = CDec(Convert.ToDouble(numFreeHand.Value) * mShortDistanceScale) 'la proprietà è memorizzata in metri
            ' The colouring criterion is stored as the displayed combo text, and the slope colour
            ' value is a rounded spinner integer.
            App.gPreferences.track.coloringAccordingTo = cboTrackColoringAccordingTo.Text
            App.gPreferences.track.slopeSolidColor = Convert.ToInt32(numTrackSlopeSolidColor.Value)
            App.gPreferences.track.simplifyTolerance = numTrackSimplifyTolerance.Value
            App.gPreferences.track.simplifyMaxPoints = Convert.ToInt32(numTrackSimplifyMaxPoints.Value)
            App.gPreferences.track.clusterPoints = Convert.ToInt32(numTrackClusterPoints.Value)
            App.gPreferences.track.clusterRadius = CDec(Convert.ToDouble(numTrackClusterRadius.Value) * mShortDistanceScale) 'la proprietà è memorizzata in metri
            App.gPreferences.track.pointsSpacing = CDec(Convert.ToDouble(numTrackPointsSpacing.Value) * mShortDistanceScale) 'la proprietà è memorizzata in metri
            ' Smoothing points come from combo text through CInt, so the combo must hold a numeric
            ' entry or the Catch block is reached.
            App.gPreferences.track.smoothingPoints = CInt(cboTrackSmoothingPoints.Text)

            '--------------------------------------------------------------------------------
            ' Statistiche
            '--------------------------------------------------------------------------------
            If optStatisticTrekking.Checked Then
                ' The activity is one of three fixed strings chosen by the first checked option.
                ' With none checked, the previous activity stays.
                App.gPreferences.statistic.activity = "trekking"
            ElseIf optStatisticBike.Checked Then
                App.gPreferences.statistic.activity = "bike"
            ElseIf optStatisticCar.Checked Then
                App.gPreferences.statistic.activity = "car"
            End If
            ' Speeds are stored in metres per second: the spinner value is multiplied by
            ' mSpeedScale, then divided by 1000. For example, 4 with an mSpeedScale of 250 stores
            ' 4 × 250 / 1000 = 1.
            App.gPreferences.statistic.flatWalkSpeed = CDec(Convert.ToDouble(numStatisticFlatWalkSpeed.Value) * mSpeedScale / 1000) 'la proprietà è memorizzata in metri al secondo
            ' Weights are stored in grams by multiplying by mWeightScale. For example, 70 with a
            ' factor of 1000 stores 70000.
            App.gPreferences.statistic.bodyWeight = CDec(Convert.ToDouble(numStatisticBodyWeight.Value) * mWeightScale) 'la proprietà è memorizzata in grammi
            App.gPreferences.statistic.backpackWeight = CDec(Convert.ToDouble(numStatisticBackpackWeight.Value) * mWeightScale) 'la proprietà è memorizzata in grammi
            App.gPreferences.statistic.flatBikeSpeed = CDec(Convert.ToDouble(numStatisticFlatBikeSpeed.Value) * mSpeedScale / 1000) 'la proprietà è memorizzata in metri al secondo
            App.gPreferences.statistic.bikeWeight = CDec(Convert.ToDouble(numStatisticBikeWeight.Value) * mWeightScale) 'la proprietà è memorizzata in grammi
            App.gPreferences.statistic.averageCarSpeed = CDec(Convert.ToDouble(numStatisticAverageCarSpeed.Value) * mSpeedScale / 1000) 'la proprietà è memorizzata in metri al secondo
            ' Slope distance, DEM resolution and obstacle distance are lengths and share the
            ' short-distance conversion to metres.
            App.gPreferences.statistic.distanceForSlope = CDec(Convert.ToDouble(numStatisticDistanceForSlope.Value) * mShortDistanceScale) 'la proprietà è memorizzata in metri
            App.gPreferences.statistic.demResolution = CDec(Convert.ToDouble(numStatisticDemResolution.Value) * mShortDistanceScale) 'la proprietà è memorizzata in metri
            App.gPreferences.statistic.maxObstacleDistance = CDec(Convert.ToDouble(numStatisticMaxObstacleDistance.Value) * mShortDistanceScale) 'la proprietà è memorizzata in metri
            App.gPreferences.statistic.woodlandPresence = chkWoodlandPresence.Checked

            '--------------------------------------------------------------------------------
            ' Profilo altimetrico
            '--------------------------------------------------------------------------------
            App.gPreferences.altProfile.proximityWpt = CDec(Convert.ToDouble(numAltProfileProximityWpt.Value) * mShortDistanceScale)
            ' Both altitude-profile proximities use the short-distance scale. The rest of the
            ' section pairs swatch colours with combo widths, and the title, label and comment
            ' text elements set colour and font on one line, separated by a colon.
            App.gPreferences.altProfile.proximityTop = CDec(Convert.ToDouble(numAltProfileProximityTop.Value) * mShortDistanceScale)

            App.gPreferences.altProfile.gradientTop = Functions.ColorToRgb(lblAltProfileGradientTop.BackColor)
            App.gPreferences.altProfile.gradientBottom = Functions.ColorToRgb(lblAltProfileGradientBottom.BackColor)

            App.gPreferences.altProfile.title.text.color = Functions.ColorToRgb(lblAltProfileTitle.ForeColor) : App.gPreferences.altProfile.title.text.font = Functions.FontToGpxStyle(lblAltProfileTitle.Font)
            App.gPreferences.altProfile.grid.line.color = Functions.ColorToRgb(lblAltProfileGridColor.BackColor)
            App.gPreferences.altProfile.grid.line.width = CDec(cboAltProfileGridWidth.Text)
            App.gPreferences.altProfile.labels.text.color = Functions.ColorToRgb(lblAltProfileLabels.ForeColor) : App.gPreferences.altProfile.labels.text.font = Functions.FontToGpxStyle(lblAltProfileLabels.Font)
            App.gPreferences.altProfile.line.line.color = Functions.ColorToRgb(lblAltProfileLineColor.BackColor)
            App.gPreferences.altProfile.bar.fill.color = Functions.ColorToRgb(lblAltProfileBarColor.BackColor)
            App.gPreferences.altProfile.line.line.width = CDec(cboAltProfileLineWidth.Text)
            App.gPreferences.altProfile.demLine.line.color = Functions.ColorToRgb(lblAltProfileDemLineColor.BackColor)
            App.gPreferences.altProfile.demLine.line.width = CDec(cboAltProfileDemLineWidth.Text)
            App.gPreferences.altProfile.zeroLine.line.color = Functions.ColorToRgb(lblAltProfileZeroLineColor.BackColor)
            App.gPreferences.altProfile.zeroLine.line.width = CDec(cboAltProfileZeroLineWidth.Text)
            App.gPreferences.altProfile.points.line.color = Functions.ColorToRgb(lblAltProfilePointsColor.BackColor)
            App.gPreferences.altProfile.points.line.width = CDec(cboAltProfilePointsWidth.Text)
            App.gPreferences.altProfile.commentsLine.line.color = Functions.ColorToRgb(lblAltProfileCommentsLineColor.BackColor)
            App.gPreferences.altProfile.commentsLine.line.width = CDec(cboAltProfileCommentsLineWidth.Text)
            App.gPreferences.altProfile.comments.text.color = Functions.ColorToRgb(lblAltProfileComments.ForeColor) : App.gPreferences.altProfile.comments.text.font = Functions.FontToGpxStyle(lblAltProfileComments.Font)
            ' Comment rows come from combo text through CInt, while the comment pixel size comes
            ' from a spinner and is rounded.
            App.gPreferences.altProfile.commentsRows = CInt(cboAltProfileCommentsRows.Text)
            App.gPreferences.altProfile.commentsPixels = Convert.ToInt32(numAltProfileCommentsPixels.Value)
            '--------------------------------------------------------------------------------
            ' Toponimi
            '--------------------------------------------------------------------------------
            App.gPreferences.toponym.line.color = Functions.ColorToRgb(lblToponymLineColor.BackColor)
            ' Toponym lines and labels follow the usual pattern of swatch colour, combo width and
            ' label font.
            App.gPreferences.toponym.line.width = CDec(cboToponymLineWidth.Text)
            App.gPreferences.toponym.text.color = Functions.ColorToRgb(lblToponymText.ForeColor)
            App.gPreferences.toponym.text.font = Functions.FontToGpxStyle(lblToponymText.Font)

            '--------------------------------------------------------------------------------
            ' Foto
            '--------------------------------------------------------------------------------
            App.gPreferences.photo.directory = txtPhotoDirectory.Text
            ' Photo directory and marker bitmap are plain text, the frame colour comes from a
            ' swatch, and both preview widths are rounded spinner integers.
            App.gPreferences.photo.posBitmap = txtPhotoPosBitmap.Text
            App.gPreferences.photo.frameColor = Functions.ColorToRgb(lblPhotoFrameColor.BackColor)
            App.gPreferences.photo.previewWidth = Convert.ToInt32(numPreviewWidth.Value)
            App.gPreferences.photo.previewGEWidth = Convert.ToInt32(numPreviewGEWidth.Value)
            App.gPreferences.photo.showPreview = chkPhotoShowPreview.Checked
            App.gPreferences.photo.oriented = chkPhotoOriented.Checked
            App.gPreferences.photo.showCluster = chkPhotoShowCluster.Checked
            ' The open-with mode is chosen by the first checked option among Photo, PhotoLegacy
            ' and AssociatedApp. If none is checked, the stored mode is left unchanged.
            If optPhotoOpenWithPhoto.Checked Then
                App.gPreferences.photo.openWith = XsdPreferences.openWithType.Photo
            ElseIf optPhotoOpenWithPhotoLegacy.Checked Then
                App.gPreferences.photo.openWith = XsdPreferences.openWithType.PhotoLegacy
            ElseIf optPhotoOpenWithAssociatedApp.Checked Then
                App.gPreferences.photo.openWith = XsdPreferences.openWithType.AssociatedApp
            End If

            '--------------------------------------------------------------------------------
            ' Icone
            '--------------------------------------------------------------------------------
            App.gPreferences.mapIcon.posBitmap = txtMapIconPosBitmap.Text

            '--------------------------------------------------------------------------------
            ' Commenti
            '--------------------------------------------------------------------------------
            App.gPreferences.mapComment.fill.color = Functions.ColorToRgb(lblMapCommentBackColor.BackColor)
            ' Line and fill opacity are both taken from the same spinner, so a comment's outline
            ' and background are always saved with equal opacity. The size is stored as two
            ' rounded integers.
            App.gPreferences.mapComment.line.color = Functions.ColorToRgb(lblMapCommentLineColor.BackColor)
            App.gPreferences.mapComment.line.width = CDec(cboMapCommentLineWidth.Text)
            App.gPreferences.mapComment.text.font = Functions.FontToGpxStyle(lblMapCommentText.Font)
            App.gPreferences.mapComment.text.color = Functions.ColorToRgb(lblMapCommentText.ForeColor)
            App.gPreferences.mapComment.line.opacity = numMapCommentOpacity.Value
            App.gPreferences.mapComment.fill.opacity = numMapCommentOpacity.Value
            App.gPreferences.mapComment.size.width = Convert.ToInt32(numMapCommentSizeWidth.Value)
            App.gPreferences.mapComment.size.height = Convert.ToInt32(numMapCommentSizeHeight.Value)

            '--------------------------------------------------------------------------------
            ' Georeferenziazione
            '--------------------------------------------------------------------------------
            App.gPreferences.georef.posBitmap = txtGeoRefPosBitmap.Text
            ' The GCP warning threshold is rescaled with mShortDistanceScale like the other short
            ' distances. The label block stores text colour, font and background fill.
            App.gPreferences.georef.posBitmapWarn = txtGeoRefPosBitmapWarn.Text
            App.gPreferences.georef.gcpWarningThreshold = CDec(Convert.ToDouble(numGeoRefGcpWarningThreshold.Value) * mShortDistanceScale)
            App.gPreferences.georef.georefLab.text.color = Functions.ColorToRgb(lblGeoRefText.ForeColor)
            App.gPreferences.georef.georefLab.text.font = Functions.FontToGpxStyle(lblGeoRefText.Font)
            App.gPreferences.georef.georefLab.fill.color = Functions.ColorToRgb(lblGeoRefTextBackColor.BackColor)

            '--------------------------------------------------------------------------------
            ' Mappe vettoriali
            '--------------------------------------------------------------------------------
            App.gPreferences.vectorial.nameMaxLen = Convert.ToInt32(numVectNameMaxLen.Value)
            ' The vector map background colour comes from a swatch, like line colour. The line
            ' width is parsed from combo text, and the pattern is stored as the displayed name.
            App.gPreferences.vectorial.mapBackColor = Functions.ColorToRgb(lblMapBackColor.BackColor)
            App.gPreferences.vectorial.line.color = Functions.ColorToRgb(lblVectdataColor.BackColor)
            App.gPreferences.vectorial.line.width = CDec(cboVectLineWidth.Text)
            App.gPreferences.vectorial.line.pattern = cboVectLinePattern.Text
            ' A fill swatch whose ARGB value is -1, meaning opaque white with every channel at
            ' 255, is read as the no-fill marker and stored as Nothing. Pure opaque white
            ' therefore means no fill for this setting.
            If lblVectdataFillColor.BackColor.ToArgb = -1 Then
                'nessun riempimento
                App.gPreferences.vectorial.fill.color = Nothing
            Else
                App.gPreferences.vectorial.fill.color = Functions.ColorToRgb(lblVectdataFillColor.BackColor)
            End If
            App.gPreferences.vectorial.fill.opacity = numVectdataFillOpacity.Value
            App.gPreferences.vectorial.text.color = Functions.ColorToRgb(lblVectLabText.ForeColor)
            App.gPreferences.vectorial.text.font = Functions.FontToGpxStyle(lblVectLabText.Font)
            ' Text rotation is copied as Decimal. The pie start and total angles are converted to
            ' Double degrees, and the pie radius is stored as a Double after scaling by
            ' mShortDistanceScale, with no CDec.
            App.gPreferences.vectorial.textRotation = numVectdataTextRotation.Value
            App.gPreferences.vectorial.pie.startAngleDeg = CDbl(numVectPieStartAngle.Value)
            App.gPreferences.vectorial.pie.totAngleDeg = CDbl(numVectPieTotAngle.Value)
            App.gPreferences.vectorial.pie.ray = Convert.ToDouble(numVectPieRay.Value) * mShortDistanceScale
            ' CInt rounds the circle and part counts to the nearest integer, with halves going to
            ' the even one.
            App.gPreferences.vectorial.pie.circles = CInt(numVectPieCircles.Value)
            App.gPreferences.vectorial.pie.parts = CInt(numVectPieParts.Value)

            '--------------------------------------------------------------------------------
            ' Misure
            '--------------------------------------------------------------------------------
            App.gPreferences.distance.line.color = Functions.ColorToRgb(lblDistanceLineColor.BackColor)
            ' The measurement section reads the plain distance line, the visible and not-visible
            ' line styles, and the label from their swatches, followed by the curvature and
            ' refraction flags.
            App.gPreferences.distance.line.width = CDec(cboDistanceLineWidth.Text)
            App.gPreferences.distance.vis.line.color = Functions.ColorToRgb(lblDistanceVisLineColor.BackColor)
            App.gPreferences.distance.vis.line.width = CDec(cboDistanceVisLineWidth.Text)
            App.gPreferences.distance.notVis.line.color = Functions.ColorToRgb(lblDistanceNotVisLineColor.BackColor)
            App.gPreferences.distance.notVis.line.width = CDec(cboDistanceNotVisLineWidth.Text)
            App.gPreferences.distance.text.color = Functions.ColorToRgb(lblDistanceText.ForeColor)
            App.gPreferences.distance.text.font = Functions.FontToGpxStyle(lblDistanceText.Font)
            App.gPreferences.distance.considerCurvature = chkConsiderCurvature.Checked
            App.gPreferences.distance.considerRefraction = chkConsiderRefraction.Checked

            App.gPreferences.area.line.color = Functions.ColorToRgb(lblAreaLineColor.BackColor)
            ' The area measurement style repeats the swatch, width and font pattern used for
            ' distance.
            App.gPreferences.area.line.width = CDec(cboAreaLineWidth.Text)
            App.gPreferences.area.text.color = Functions.ColorToRgb(lblAreaText.ForeColor)
            App.gPreferences.area.text.font = Functions.FontToGpxStyle(lblAreaText.Font)

            '--------------------------------------------------------------------------------
            ' Routing
            '--------------------------------------------------------------------------------
            App.gPreferences.routing.routingApikey = txtRoutingApikey.Text
            ' The routing API key and the start, intermediate and end marker bitmaps are plain
            ' text.
            App.gPreferences.routing.startPosBitmap = txtRoutingStartPosBitmap.Text
            App.gPreferences.routing.interPosBitmap = txtRoutingInterPosBitmap.Text
            App.gPreferences.routing.endPosBitmap = txtRoutingEndPosBitmap.Text
            ' The routing mode uses three separate If tests instead of an ElseIf chain. A later
            ' checked option overrides an earlier one, and when none is checked the previous mode
            ' is kept.
            If optRoutingModeTrack.Checked Then
                App.gPreferences.routing.mode = XsdPreferences.routingModeType.Track
            End If
            If optRoutingModeTrackWaypoints.Checked Then
                App.gPreferences.routing.mode = XsdPreferences.routingModeType.TrackWaypoints
            End If
            If optRoutingModeRoute.Checked Then
                App.gPreferences.routing.mode = XsdPreferences.routingModeType.Route
            End If

            '--------------------------------------------------------------------------------
            ' Comunicazione seriale
            '--------------------------------------------------------------------------------
            App.gPreferences.gpsSerial.maker = cboGpsMaker.Text
            ' The transfer datum is resolved by name through GetDatumByName against the global
            ' datum table, and both its id and its name are copied. The combo text must match a
            ' datum name for the lookup to return a usable record.
            With App.gPreferences.gpsSerial.transferDatum
                Dim datum As Cartography.XsdDatums.datumType = Cartography.FunctionsXml.GetDatumByName(Cartography.App.gDatums, cboGpsTransferDatum.Text)
                .idDatum = datum.idDatum
                .name = datum.name
            End With
            App.gPreferences.gpsSerial.serialPort = cboGpsSerialPort.Text
            ' Parity and stop bits are mapped from combo text to the enum by exact string match.
            ' Text that matches no Case leaves the previous value, so the combo items must use
            ' these exact spellings.
            Select Case cboGpsSerialParity.Text
                Case "None" : App.gPreferences.gpsSerial.parity = XsdPreferences.dataParityType.none
                Case "Odd" : App.gPreferences.gpsSerial.parity = XsdPreferences.dataParityType.odd
                Case "Even" : App.gPreferences.gpsSerial.parity = XsdPreferences.dataParityType.even
                Case "Mark" : App.gPreferences.gpsSerial.parity = XsdPreferences.dataParityType.mark
                Case "Space" : App.gPreferences.gpsSerial.parity = XsdPreferences.dataParityType.space
            End Select
            Select Case cboGpsSerialStopBits.Text
                Case "One" : App.gPreferences.gpsSerial.stopBits = XsdPreferences.dataStopBitType.one
                Case "Two" : App.gPreferences.gpsSerial.stopBits = XsdPreferences.dataStopBitType.two
                Case "None" : App.gPreferences.gpsSerial.stopBits = XsdPreferences.dataStopBitType.none
                Case "OnePointFive" : App.gPreferences.gpsSerial.stopBits = XsdPreferences.dataStopBitType.onepointfive
            End Select
            ' The baud rate is parsed from combo text with CInt. The debug file path is copied as
            ' typed.
            App.gPreferences.gpsSerial.transferBaud = CInt(cboGpsSerialTransferBaud.Text)
            App.gPreferences.gpsSerial.debugFile = txtGpsDebugFile.Text

            With App.gPreferences.nmea.transferDatum
                ' The NMEA link repeats the serial settings independently: its own datum lookup,
                ' debug file, port, parity, stop bits and baud rate.
                Dim datum As Cartography.XsdDatums.datumType = Cartography.FunctionsXml.GetDatumByName(Cartography.App.gDatums, cboNmeaTransferDatum.Text)
                .idDatum = datum.idDatum
                .name = datum.name
            End With
            App.gPreferences.nmea.debugFile = txtNmeaDebugFile.Text
            App.gPreferences.nmea.serialPort = cboNmeaSerialPort.Text
            Select Case cboNmeaSerialParity.Text
                Case "None" : App.gPreferences.nmea.parity = XsdPreferences.dataParityType.none
                Case "Odd" : App.gPreferences.nmea.parity = XsdPreferences.dataParityType.odd
                Case "Even" : App.gPreferences.nmea.parity = XsdPreferences.dataParityType.even
                Case "Mark" : App.gPreferences.nmea.parity = XsdPreferences.dataParityType.mark
                Case "Space" : App.gPreferences.nmea.parity = XsdPreferences.dataParityType.space
            End Select
            Select Case cboNmeaSerialStopBits.Text
                Case "One" : App.gPreferences.nmea.stopBits = XsdPreferences.dataStopBitType.one
                Case "Two" : App.gPreferences.nmea.stopBits = XsdPreferences.dataStopBitType.two
                Case "None" : App.gPreferences.nmea.stopBits = XsdPreferences.dataStopBitType.none
                Case "OnePointFive" : App.gPreferences.nmea.stopBits = XsdPreferences.dataStopBitType.onepointfive
            End Select
            App.gPreferences.nmea.transferBaud = CInt(cboNmeaSerialTransferBaud.Text)

            '--------------------------------------------------------------------------------
            ' Navigatore
            '--------------------------------------------------------------------------------
            App.gPreferences.navigation.posBitmap = txtNavPosBitmap.Text
            ' The tracklog mode is stored as 1, 2 or 3 for the automatic, time and distance
            ' options. Each If is separate, so the last checked option decides, and with none
            ' checked the old mode stays.
            If optTracklogAuto.Checked Then
                App.gPreferences.navigation.tracklogMode = 1
            End If
            If optTracklogTime.Checked Then
                App.gPreferences.navigation.tracklogMode = 2
            End If
            If optTracklogDistance.Checked Then
                App.gPreferences.navigation.tracklogMode = 3
            End If
            ' The frequency is stored one-based: list index 0 becomes 1 and index 3 becomes 4.
            ' With nothing selected, -1 becomes 0.
            App.gPreferences.navigation.tracklogFreq = cboTracklogFreq.SelectedIndex + 1
            App.gPreferences.navigation.tracklogTime = Convert.ToInt32(numTracklogTime.Value)
            App.gPreferences.navigation.tracklogDistance = CDec(Convert.ToDouble(numTracklogDistance.Value) * mShortDistanceScale) 'la proprietà è memorizzata in metri
            ' Delta altitude uses mElevationScale rather than the short-distance scale, so it is
            ' converted from the elevation display unit.
            App.gPreferences.navigation.deltaAltitude = CDec(Convert.ToDouble(numDeltaAltitude.Value) * mElevationScale) 'la proprietà è memorizzata in metri
            ' Simulation and refresh delays are rounded integers with no scaling applied.
            App.gPreferences.navigation.timeSimNmea = Convert.ToInt32(numTimeSimNmea.Value) 'Ritardi memorizzati in secondi
            App.gPreferences.navigation.timeSimFileNmea = Convert.ToInt32(numTimeSimFileNmea.Value) 'Ritardi memorizzati in secondi
            App.gPreferences.navigation.timeRefreshForm = Convert.ToInt32(numTimeRefreshForm.Value) 'Ritardi memorizzati in secondi
            App.gPreferences.navigation.anchorDistance = CDec(Convert.ToDouble(numAnchorDistance.Value) * mShortDistanceScale) 'la proprietà è memorizzata in metri
            App.gPreferences.navigation.proximityWptDistance = CDec(Convert.ToDouble(numProximityWptDistance.Value) * mShortDistanceScale) 'la proprietà è memorizzata in metri

            '--------------------------------------------------------------------------------
            ' Bussola
            '--------------------------------------------------------------------------------
            App.gPreferences.compass.borderWidth = CInt(cboCompassBorderWidth.Text)
            ' Compass colours come in pairs for each fix state (failed, no fix, fix), plus marks,
            ' centre and two two-colour needles. Border and needle widths are parsed from combo
            ' text with CInt.
            App.gPreferences.compass.borderColor = Functions.ColorToRgb(lblCompassBorderColor.BackColor)
            App.gPreferences.compass.backgroundColor1Failed = Functions.ColorToRgb(lblCompassBackgroundColor1Failed.BackColor)
            App.gPreferences.compass.backgroundColor2Failed = Functions.ColorToRgb(lblCompassBackgroundColor2Failed.BackColor)
            App.gPreferences.compass.backgroundColor1NoFix = Functions.ColorToRgb(lblCompassBackgroundColor1NoFix.BackColor)
            App.gPreferences.compass.backgroundColor2NoFix = Functions.ColorToRgb(lblCompassBackgroundColor2NoFix.BackColor)
            App.gPreferences.compass.backgroundColor1Fix = Functions.ColorToRgb(lblCompassBackgroundColor1Fix.BackColor)
            App.gPreferences.compass.backgroundColor2Fix = Functions.ColorToRgb(lblCompassBackgroundColor2Fix.BackColor)
            App.gPreferences.compass.marksColor = Functions.ColorToRgb(lblCompassMarksColor.BackColor)
            App.gPreferences.compass.centerColor = Functions.ColorToRgb(lblCompassCenterColor.BackColor)
            App.gPreferences.compass.cardinalPoints.text.font = Functions.FontToGpxStyle(lblCompassCardinalPoints.Font)
            App.gPreferences.compass.cardinalPoints.text.color = Functions.ColorToRgb(lblCompassCardinalPoints.ForeColor)
            App.gPreferences.compass.needlesWidth = CInt(cboCompassNeedlesWidth.Text)
            App.gPreferences.compass.needle1AColor = Functions.ColorToRgb(lblCompassNeedle1AColor.BackColor)
            App.gPreferences.compass.needle1BColor = Functions.ColorToRgb(lblCompassNeedle1BColor.BackColor)
            App.gPreferences.compass.needle2AColor = Functions.ColorToRgb(lblCompassNeedle2AColor.BackColor)
            App.gPreferences.compass.needle2BColor = Functions.ColorToRgb(lblCompassNeedle2BColor.BackColor)

            '--------------------------------------------------------------------------------
            ' Satelliti
            '--------------------------------------------------------------------------------
            App.gPreferences.satellites.backgroundColor1 = Functions.ColorToRgb(lblSatellitesBackgroundColor1.BackColor)
            ' Satellite view background colours, cardinal-point text and satellite-number text
            ' follow the same swatch and font convention.
            App.gPreferences.satellites.backgroundColor2 = Functions.ColorToRgb(lblSatellitesBackgroundColor2.BackColor)
            App.gPreferences.satellites.cardinalPoints.text.font = Functions.FontToGpxStyle(lblSatellitesCardinalPoints.Font)
            App.gPreferences.satellites.cardinalPoints.text.color = Functions.ColorToRgb(lblSatellitesCardinalPoints.ForeColor)
            App.gPreferences.satellites.satellitesNum.text.font = Functions.FontToGpxStyle(lblSatellitesSatellitesNum.Font)
            App.gPreferences.satellites.satellitesNum.text.color = Functions.ColorToRgb(lblSatellitesSatellitesNum.ForeColor)


            '--------------------------------------------------------------------------------
            ' Talker
            '--------------------------------------------------------------------------------
            App.gPreferences.talker.debugFile = txtTalkerDebugFile.Text
            ' Talker host, id and encoding are stored as text. The port is parsed with CInt, so a
            ' blank or non-numeric port ends in the Catch block, and image quality is rounded from
            ' a spinner.
            App.gPreferences.talker.host = txtTalkerHost.Text
            App.gPreferences.talker.port = CInt(txtTalkerPort.Text)
            App.gPreferences.talker.encoding = cboTalkerEncoding.Text
            App.gPreferences.talker.id = txtTalkerId.Text
            App.gPreferences.talker.imageQuality = Convert.ToInt32(numTalkerImageQuality.Value)
            App.gPreferences.talker.line.color = Functions.ColorToRgb(lblTalkerLineColor.BackColor)
            App.gPreferences.talker.line.width = CDec(cboTalkerLineWidth.Text)
            App.gPreferences.talker.centerMaps = chkTalkerCenterMaps.Checked
            App.gPreferences.talker.centerMapsWpt = chkTalkerCenterMapsWpt.Checked
            App.gPreferences.talker.alertWpt = chkTalkerAlertWpt.Checked

            '--------------------------------------------------------------------------------
            ' Listener
            '--------------------------------------------------------------------------------
            App.gPreferences.listener.debugFile = txtListenerDebugFile.Text
            ' The listener port is parsed the same way, and the autosave interval is a rounded
            ' spinner integer.
            App.gPreferences.listener.port = CInt(txtListenerPort.Text)
            App.gPreferences.listener.encoding = cboListenerEncoding.Text
            App.gPreferences.listener.autoSaveSec = Convert.ToInt32(numListenerAutoSaveSec.Value)

            '--------------------------------------------------------------------------------
            ' Webserver
            '--------------------------------------------------------------------------------
            App.gPreferences.webserver.host = txtWebserverHost.Text
            ' Webserver credentials, debug files and identifiers are copied as typed. The receive
            ' delay is a rounded integer.
            App.gPreferences.webserver.user = txtWebserverUser.Text
            App.gPreferences.webserver.password = txtWebserverPassword.Text
            App.gPreferences.webserver.debugFileRx = txtWebserverDebugFileRx.Text
            App.gPreferences.webserver.idRecipientRx = txtWebserverIdRecipientRx.Text
            App.gPreferences.webserver.delayTimeRx = Convert.ToInt32(numWebserverDelayTimeRx.Value)
            App.gPreferences.webserver.debugFileTx = txtWebserverDebugFileTx.Text
            App.gPreferences.webserver.idSenderTx = txtWebserverIdSenderTx.Text
            App.gPreferences.webserver.idRecipientTxCollection = New XsdPreferences.idRecipientTxCollection
            ' Recipients are typed as a semicolon list. The text is trimmed, outer semicolons are
            ' stripped, it is split, and each piece is trimmed; blank pieces are dropped. For
            ' example, " a; b;;c; " becomes "a; b;;c;", then "a; b;;c", then "a", " b", "", "c",
            ' which are stored as a, b and c. The collection is new on each call, so removed
            ' recipients vanish.
            For Each id As String In txtWebserverIdRecipientsTx.Text.Trim.Trim(";"c).Split(";"c)
                If id.Trim <> "" Then
                    App.gPreferences.webserver.idRecipientTxCollection.Add(id.Trim)
                End If
            Next
            App.gPreferences.webserver.imageQuality = Convert.ToInt32(numWebserverImageQuality.Value)
            App.gPreferences.webserver.line.color = Functions.ColorToRgb(lblWebserverLineColor.BackColor)
            App.gPreferences.webserver.line.width = CDec(cboWebserverLineWidth.Text)
            App.gPreferences.webserver.centerMaps = chkWebserverCenterMaps.Checked
            App.gPreferences.webserver.centerMapsWpt = chkWebserverCenterMapsWpt.Checked
            App.gPreferences.webserver.alertWpt = chkWebserverAlertWpt.Checked

            '--------------------------------------------------------------------------------
            ' Suoni
            '--------------------------------------------------------------------------------
            App.gPreferences.sounds.anchorAlarm = txtAnchorAlarm.Text
            ' Sound file paths for the anchor alarm and the two waypoint approach events are
            ' copied as text.
            App.gPreferences.sounds.wptApproach = txtWptApproach.Text
            App.gPreferences.sounds.wptProximityApproach = txtWptProximityApproach.Text

            '--------------------------------------------------------------------------------
            ' Proxy
            '--------------------------------------------------------------------------------
            If txtProxyHost.Text <> "" Then
                ' A non-empty host stores all four proxy fields into the existing proxy object,
                ' parsing the port with CInt.
                App.gPreferences.proxy.host = txtProxyHost.Text
                App.gPreferences.proxy.port = CInt(txtProxyPort.Text)
                App.gPreferences.proxy.userName = txtProxyUserName.Text
                App.gPreferences.proxy.password = txtProxyPassword.Text
            Else
                ' An empty host replaces the whole proxy section with Nothing, discarding whatever
                ' port and credentials the boxes hold.
                App.gPreferences.proxy = Nothing
            End If

            'Registrazione delle preferenze utente
            FunctionsXml.SavePreferences(App.gPreferences, My.Computer.FileSystem.SpecialDirectories.CurrentUserApplicationData & "\defs\Preferences.xml")

        Catch ex As Exception
            ' This is reached when any conversion or lookup, or SavePreferences itself, throws.
            ' The exception is wrapped in an ErrorMessage for App.FatalError. The End statement
            ' that follows terminates the process at once, so no code after it runs, including
            ' code in the caller.
            App.FatalError(New ErrorMessage(ex))
            End
        End Try
    End Sub

End Class
