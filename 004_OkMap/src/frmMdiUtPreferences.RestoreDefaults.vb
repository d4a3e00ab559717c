' Resets the controls of the preferences page now on screen to the built-in defaults held in App,
' but only after the user confirms a Yes/No prompt. The selected tab's Name picks exactly one
' Case, so only that page's inputs change and every other page keeps what the user entered.
' Defaults flow one way, from App constants into text boxes, combo boxes, check boxes, radio
' buttons, numeric inputs, color swatch labels and font sample labels. Stored distances, speeds
' and weights are first divided by the user's unit scales. After the page is reset,
' ImpostaImmagini runs with the current object scale percent, and any exception goes to
' App.FatalError, after which the program ends.
Imports Cartography
Imports Cartography.KmlMapDocument
Imports WeifenLuo.WinFormsUI.Docking
Imports WinForm

Partial Friend Class frmMdiUtPreferences
    Inherits DockContent

    ''' <summary>
    ''' Click handler for the restore-defaults button. It rewrites only control values, the mDefProj
    ''' field, the home coordinate control and Dataset1's rows. It never assigns to the App default
    ''' constants it reads, so pressing it twice on the same page gives the same result. Pages are
    ''' matched by tab Name, so a page added to TabControl1 needs its own Case here, or this button
    ''' leaves its controls untouched.
    ''' </summary>
    Private Sub cmdRestoreDefaults_Click(sender As Object, e As EventArgs) Handles cmdRestoreDefaults.Click

        ' The confirmation prompt in this block makes Button2, the No button, the default, so
        ' pressing Enter cancels. Answering No leaves through Exit Sub before any control changes
        ' and before the trailing ImpostaImmagini call. Any exception raised further down goes to
        ' the Catch block, including a numeric value outside a control's range or a list index
        ' that does not exist.
        Try

            'Warning
            If MessageBox.Show(My.Resources.Messages.ResetPreferencesPage, Text, MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = DialogResult.No Then Exit Sub

            ' Compares the selected page's Name with the Name of each known page. There is no Case
            ' Else, so a page not listed here changes nothing, although ImpostaImmagini still runs
            ' afterwards. If no tab is selected, SelectedTab is Nothing and reading Name throws,
            ' which ends in the Catch block.
            Select Case TabControl1.SelectedTab.Name

                Case general.Name

                    ' The language follows the installed UI culture only when that culture's name
                    ' is in App.gLanguages. For example, an installed culture found in the list is
                    ' selected directly, while one missing from it falls back to
                    ' cPrefDefaultGeneralLanguage. SelectedValue is used, so the match is made
                    ' against the combo's value member, not its displayed text.
                    If App.gLanguages.Contains(Globalization.CultureInfo.InstalledUICulture.Name) Then
                        cboLanguage.SelectedValue = Globalization.CultureInfo.InstalledUICulture.Name
                    Else
                        cboLanguage.SelectedValue = App.cPrefDefaultGeneralLanguage
                    End If
                    ' The theme is restored by name through Text. The same default theme name is
                    ' also handed to cntHomeCoordinate when the coordinates page is reset, so both
                    ' places use the same value.
                    cboTheme.Text = App.cPrefDefaultGeneralTheme

                    ' Each check box takes its Boolean default directly, with no conversion.
                    ' Setting Checked raises CheckedChanged only for the boxes whose state
                    ' actually changes.
                    chkRestoreLastSessionOnStartup.Checked = App.cPrefDefaultGeneralRestoreLastSessionOnStartup
                    chkNewVersionOnStartup.Checked = App.cPrefDefaultGeneralCheckNewVersion
                    chkDisplayFileManagerOnStartup.Checked = App.cPrefDefaultGeneralFileManagerOnStartup
                    chkReceiveOkMapRemoteDataOnStartup.Checked = App.cPrefDefaultGeneralReceiveOkMapRemoteDataOnStartup
                    chkGPSWithProprietaryProtocol.Checked = App.cPrefDefaultGeneralGPSWithProprietaryProtocol
                    chkResetLastZoomPanAfterMapLoading.Checked = App.cPrefDefaultGeneralMapSettingsOnLoad
                    chkAskBeforeExit.Checked = App.cPrefDefaultGeneralAskBeforeExit
                    chkUndoRedoOnGpxChanges.Checked = App.cPrefDefaultGeneralUndoRedoOnGpxChanges

                    ' The stored behavior is a token string compared with three literals, and each
                    ' token maps to one radio button. Checking a radio clears its siblings in the
                    ' same container. If the default matches none of the tokens, no radio is set
                    ' and the user's previous choice stays selected.
                    If App.cPrefDefaultGeneralBehaviorOnFileOutsideChanged = "<none>" Then
                        optBehaviorOnFileOutsideChangedNone.Checked = True
                    ElseIf App.cPrefDefaultGeneralBehaviorOnFileOutsideChanged = "<confirm>" Then
                        optBehaviorOnFileOutsideChangedConfirm.Checked = True
                    ElseIf App.cPrefDefaultGeneralBehaviorOnFileOutsideChanged = "<noconfirm>" Then
                        optBehaviorOnFileOutsideChangedNoConfirm.Checked = True
                    End If

                    If App.cPrefDefaultGeneralBehaviorOnLoadingGpx = "<none>" Then
                        optBehaviorOnLoadingGpxNone.Checked = True
                    ElseIf App.cPrefDefaultGeneralBehaviorOnLoadingGpx = "<vect>" Then
                        optBehaviorOnLoadingGpxVect.Checked = True
                    ElseIf App.cPrefDefaultGeneralBehaviorOnLoadingGpx = "<webmap>" Then
                        optBehaviorOnLoadingGpxWebMap.Checked = True
                    End If

                Case measureUnits.Name

                    ' Decimal counts are stored as numbers and written into the combos as text.
                    ' For example, a default of 2 becomes the text "2".
                    cboDistanceDecimal.Text = App.cPrefDefaultDistanceDecimal.ToString()
                    cboAreaDecimal.Text = App.cPrefDefaultAreaDecimal.ToString()
                    cboShortDistanceDecimal.Text = App.cPrefDefaultShortDistanceDecimal.ToString()
                    cboElevationDecimal.Text = App.cPrefDefaultElevationDecimal.ToString()
                    cboRateDecimal.Text = App.cPrefDefaultRateDecimal.ToString()
                    cboSpeedDecimal.Text = App.cPrefDefaultSpeedDecimal.ToString()
                    cboCourseDecimal.Text = App.cPrefDefaultCourseDecimal.ToString()
                    cboWeightDecimal.Text = App.cPrefDefaultWeightDecimal.ToString()
                    cboTemperatureDecimal.Text = App.cPrefDefaultTemperatureDecimal.ToString()

                    ' Units are stored by name and go straight into Text. Rate and speed each use
                    ' two combos, one for the distance unit and one for the time unit, so each of
                    ' these defaults is restored as a pair.
                    cboDistanceUnit.Text = App.cPrefDefaultDistanceUnit
                    cboAreaUnit.Text = App.cPrefDefaultAreaUnit
                    cboShortDistanceUnit.Text = App.cPrefDefaultShortDistanceUnit
                    cboElevationUnit.Text = App.cPrefDefaultElevationUnit
                    cboRateDistanceUnit.Text = App.cPrefDefaultRateDistanceUnit
                    cboRateTimeUnit.Text = App.cPrefDefaultRateTimeUnit
                    cboSpeedDistanceUnit.Text = App.cPrefDefaultSpeedDistanceUnit
                    cboSpeedTimeUnit.Text = App.cPrefDefaultSpeedTimeUnit
                    cboCourseUnit.Text = App.cPrefDefaultCourseUnit
                    cboWeightUnit.Text = App.cPrefDefaultWeightUnit
                    cboTemperatureUnit.Text = App.cPrefDefaultTemperatureUnit

                    '--- Coordinate system

                Case coordinates.Name

                    ' The three degree view formats and the default coordinate tab are restored by
                    ' list position, so these defaults are zero-based indexes. An index outside 0
                    ' to Count-1 throws and ends in the Catch block.
                    cboViewDegree.SelectedIndex = App.cPrefDefaultGeneralViewDegree
                    cboViewDegree2.SelectedIndex = App.cPrefDefaultGeneralViewDegree2
                    cboViewDegree3.SelectedIndex = App.cPrefDefaultGeneralViewDegree3
                    cboDefBoxCoordTab.SelectedIndex = App.cPrefDefaultGeneralDefBoxCoordTab
                    ' The hemisphere defaults go into the combos as text. The same two values are
                    ' passed to cntHomeCoordinate below, so the combos and the control start out
                    ' agreeing.
                    cboDefNorthSouth.Text = App.cPrefDefaultGeneralDefNorthSouth
                    cboDefEastWest.Text = App.cPrefDefaultGeneralDefEastWest

                    ' The decimal places for degrees, minutes, seconds, radians and metric values
                    ' are shown here as text. Further down they are handed to the coordinate
                    ' control as numbers.
                    cboViewDecimalDeg.Text = App.cPrefDefaultGeneralViewDecimalDeg.ToString()
                    cboViewDecimalMin.Text = App.cPrefDefaultGeneralViewDecimalMin.ToString()
                    cboViewDecimalSec.Text = App.cPrefDefaultGeneralViewDecimalSec.ToString()
                    cboViewDecimalRad.Text = App.cPrefDefaultGeneralViewDecimalRad.ToString()
                    cboViewDecimalMet.Text = App.cPrefDefaultGeneralViewDecimalMet.ToString()

                    ' Clears the form's mDefProj field as part of the reset, together with the
                    ' metric datum and projection that are cleared on the coordinate control
                    ' below.
                    mDefProj = Nothing

                    ' The home coordinate control is set up in a fixed order: display tab,
                    ' hemisphere defaults, editability and theme first, then datums, decimals and
                    ' proxy, and the position last. This order means the conversion at the end
                    ' runs only after every other property has its reset value.
                    cntHomeCoordinate.TabSelected = App.cPrefDefaultGeneralDefBoxCoordTab
                    cntHomeCoordinate.DefNorthSouth = App.cPrefDefaultGeneralDefNorthSouth
                    cntHomeCoordinate.DefEastWest = App.cPrefDefaultGeneralDefEastWest
                    cntHomeCoordinate.OnlyRead = False
                    cntHomeCoordinate.Theme = App.cPrefDefaultGeneralTheme

                    'geodetica
                    cntHomeCoordinate.DatumRif = App.gStdDatum
                    ' Metric datum and projection are both cleared, and the control receives the
                    ' MetricCoordNotAvailable resource text as its MetricAdvise.
                    cntHomeCoordinate.DatumMet = Nothing
                    cntHomeCoordinate.ProjectionMet = Nothing
                    cntHomeCoordinate.MetricAdvise = My.Resources.Messages.MetricCoordNotAvailable

                    'rappresentazione grafica
                    cntHomeCoordinate.DecimalDeg = App.cPrefDefaultGeneralViewDecimalDeg
                    ' These are the same decimal defaults written to the five combos above, passed
                    ' here as numbers instead of text.
                    cntHomeCoordinate.DecimalMin = App.cPrefDefaultGeneralViewDecimalMin
                    cntHomeCoordinate.DecimalSec = App.cPrefDefaultGeneralViewDecimalSec
                    cntHomeCoordinate.DecimalMet = App.cPrefDefaultGeneralViewDecimalMet
                    cntHomeCoordinate.DecimalRad = App.cPrefDefaultGeneralViewDecimalRad

                    'proxy
                    cntHomeCoordinate.ProxyHost = ""
                    ' The control's proxy settings are emptied: blank host, user name and
                    ' password, and port 0. This matches the proxy page, whose reset also blanks
                    ' every proxy field.
                    cntHomeCoordinate.ProxyPort = 0
                    cntHomeCoordinate.ProxyUserName = ""
                    cntHomeCoordinate.ProxyPassword = ""

                    ' DatumStd receives App.gStdDatum, the same value given to DatumRif above.
                    cntHomeCoordinate.DatumStd = App.gStdDatum
                    ' The home position defaults are converted with CDbl and then passed through
                    ' DegToRad before being stored, because the control's inputs are the
                    ' LongitudeRad and LatitudeRad properties.
                    cntHomeCoordinate.LongitudeRad = DegToRad(CDbl(App.cPrefDefaultGeneralHomeLon))
                    cntHomeCoordinate.LatitudeRad = DegToRad(CDbl(App.cPrefDefaultGeneralHomeLat))
                    ' Called only after both radian values and every other property are set, so
                    ' the conversion starts from the restored home position rather than from what
                    ' the control held before.
                    cntHomeCoordinate.PerformConversions(3)

                    '--- View 

                Case view.Name

                    ' Every switch on the view page maps one-to-one to a Boolean default. Nothing
                    ' here is scaled or looked up.
                    chkViewNavProxCircle.Checked = App.cPrefDefaultViewViewNavProxCircle
                    chkViewNavBearing.Checked = App.cPrefDefaultViewViewNavBearing
                    chkViewMapsBounds.Checked = App.cPrefDefaultViewViewMapsBounds
                    chkViewMapsLab.Checked = App.cPrefDefaultViewViewMapsLab
                    chkViewGpxBounds.Checked = App.cPrefDefaultViewViewGpxBounds
                    chkViewGpxLab.Checked = App.cPrefDefaultViewViewGpxLab
                    chkViewDemBounds.Checked = App.cPrefDefaultViewViewDemBounds
                    chkViewDemLab.Checked = App.cPrefDefaultViewViewDemLab
                    chkViewNorth.Checked = App.cPrefDefaultViewViewNorth
                    chkViewScale.Checked = App.cPrefDefaultViewViewScale
                    chkViewWaypoints.Checked = App.cPrefDefaultViewViewWaypoints
                    chkViewWaypointsProxCircle.Checked = App.cPrefDefaultViewViewWaypointsProxCircle

                    chkViewRoutes.Checked = App.cPrefDefaultViewViewRoutes
                    chkViewRoutesWptProxCircle.Checked = App.cPrefDefaultViewViewRoutesWptProxCircle

                    chkViewTracks.Checked = App.cPrefDefaultViewViewTracks
                    chkViewTracksPos.Checked = App.cPrefDefaultViewViewTracksPos
                    chkViewTracksProxCircle.Checked = App.cPrefDefaultViewViewTracksProxCircle
                    chkViewTracksBand.Checked = App.cPrefDefaultViewViewTracksBand
                    chkViewTracksBearing.Checked = App.cPrefDefaultViewViewTracksBearing

                    chkViewWaypointsLab.Checked = App.cPrefDefaultViewViewWaypointsLab
                    chkViewRoutesLab.Checked = App.cPrefDefaultViewViewRoutesLab
                    chkViewTracksLab.Checked = App.cPrefDefaultViewViewTracksLab
                    chkViewToponyms.Checked = App.cPrefDefaultViewViewToponyms
                    chkViewPhotos.Checked = App.cPrefDefaultViewViewPhotos
                    chkViewMapIcons.Checked = App.cPrefDefaultViewViewMapIcons
                    chkViewMapComments.Checked = App.cPrefDefaultViewViewMapComments
                    chkViewVectData.Checked = App.cPrefDefaultViewViewVectData

                    chkViewVectLab.Checked = App.cPrefDefaultViewViewVectLab
                    ' The grid switches come in groups of three (main lines, sub lines and
                    ' labels), repeated for the lat/lon and metric grids on both the normal and
                    ' the web map.
                    chkViewGridLatLon.Checked = App.cPrefDefaultViewViewGridLatLon
                    chkViewGridLatLonSub.Checked = App.cPrefDefaultViewViewGridLatLonSub
                    chkViewGridLatLonLab.Checked = App.cPrefDefaultViewViewGridLatLonLab

                    chkViewGridMet.Checked = App.cPrefDefaultViewViewGridMet
                    chkViewGridMetSub.Checked = App.cPrefDefaultViewViewGridMetSub
                    chkViewGridMetLab.Checked = App.cPrefDefaultViewViewGridMetLab

                    chkViewWebGridLatLon.Checked = App.cPrefDefaultViewViewWebGridLatLon
                    chkViewWebGridLatLonSub.Checked = App.cPrefDefaultViewViewWebGridLatLonSub
                    chkViewWebGridLatLonLab.Checked = App.cPrefDefaultViewViewWebGridLatLonLab

                    chkViewWebGridMet.Checked = App.cPrefDefaultViewViewWebGridMet
                    chkViewWebGridMetSub.Checked = App.cPrefDefaultViewViewWebGridMetSub
                    chkViewWebGridMetLab.Checked = App.cPrefDefaultViewViewWebGridMetLab

                    chkViewDistanceLab.Checked = App.cPrefDefaultViewDistanceLab
                    chkViewAreaLab.Checked = App.cPrefDefaultViewAreaLab

                    chkViewGeoRef.Checked = App.cPrefDefaultViewViewGeoRef
                    chkViewAutoInfo.Checked = App.cPrefDefaultViewViewAutoInfo
                    chkViewLockObjOnMap.Checked = App.cPrefDefaultViewViewLockObjOnMap
                    chkViewCenterMapOnNav.Checked = App.cPrefDefaultViewViewCenterMapOnNav

                    '--- Maps

                Case maps.Name

                    ' The default map folder may contain the $ApplicationData$ placeholder, which
                    ' is replaced with the current user's application data folder. For example,
                    ' "$ApplicationData$\Maps" would become that folder followed by "\Maps". Only
                    ' slot 0 gets a default; slots 1 to 3 are emptied and their subfolder flags
                    ' cleared.
                    txtMapDir0.Text = App.cPrefDefaultMapsMapDirDirectory.Replace("$ApplicationData$", My.Computer.FileSystem.SpecialDirectories.CurrentUserApplicationData)
                    chkMapIncludeSubDirectories0.Checked = App.cPrefDefaultMapsMapDirIncludeSubdirectories
                    txtMapDir1.Text = ""
                    chkMapIncludeSubDirectories1.Checked = False
                    txtMapDir2.Text = ""
                    chkMapIncludeSubDirectories2.Checked = False
                    txtMapDir3.Text = ""
                    chkMapIncludeSubDirectories3.Checked = False

                    ' Checks exactly those entries whose text equals the default map format and
                    ' unchecks all others. An empty list runs zero passes, and a default that
                    ' matches no entry leaves every entry unchecked.
                    For i = 0 To lisIndexMaps.Items.Count - 1
                        lisIndexMaps.SetItemChecked(i, (lisIndexMaps.Items.Item(i).ToString = App.cPrefDefaultMapsFileFormat))
                    Next
                    ' numObjScalePercent is the value later passed to ImpostaImmagini. Assigning a
                    ' Value outside the control's Minimum to Maximum range throws, and the
                    ' exception ends in the Catch block.
                    numObjScalePercent.Value = App.cPrefDefaultMapsObjScalePercent
                    numMapsForceDPI.Value = App.cPrefDefaultMapsForceDPI
                    ' Colors are stored as RGB values and turned into Color objects by RgbToColor.
                    ' Each color is then shown as the BackColor of its label.
                    lblMapsBoundsLineColor.BackColor = RgbToColor(App.cPrefDefaultMapsLineColor)
                    cboMapsBoundsLineWidth.Text = App.cPrefDefaultMapsLineWidth.ToString()
                    ' The sample text is rewritten to "Abc123" so that the restored ForeColor and
                    ' Font are shown on a known string.
                    lblMapsText.Text = "Abc123"
                    lblMapsText.ForeColor = RgbToColor(App.cPrefDefaultMapsTextColor)
                    ' Font defaults are stored in a style form and converted by GpxStyleToFont
                    ' before being assigned to the sample label.
                    lblMapsText.Font = GpxStyleToFont(App.cPrefDefaultMapsTextFont)
                    ' The $ProgramFiles$ placeholder in the default path is replaced with what
                    ' App.DirParent returns for the executable's folder. The stored default
                    ' therefore does not depend on where the program is installed.
                    txtNorthBitmap.Text = App.cPrefDefaultMapsNorthBitmap.Replace("$ProgramFiles$", App.DirParent(My.Application.Info.DirectoryPath))
                    lblMapScaleText.ForeColor = RgbToColor(App.cPrefDefaultMapsScaleTextColor)
                    lblMapScaleText.Font = GpxStyleToFont(App.cPrefDefaultMapsScaleTextFont)
                    cboCompassColor.Text = App.cPrefDefaultMapsCompassColor
                    ' The Ekmz password field takes its stored default, which is restored like any
                    ' other text setting.
                    txtPasswordEkmz.Text = App.cPrefDefaultMapsPasswordEkmz

                Case webMaps.Name

                    ' The grid is unbound before Dataset1.Clear and rebound only after
                    ' AcceptChanges, so it does not follow each row as it is removed and added.
                    ' Clear empties every table of Dataset1, not just ApiKeys.
                    grdWmaApiKeys.DataSource = Nothing
                    Dataset1.Clear()
                    ' Three fixed rows are built, each with its group name taken from a default
                    ' and an empty ApiKey, so no key value survives the reset.
                    Dim r As DataRow
                    r = Dataset1.ApiKeys.NewRow
                    r("Group") = App.cPrefDefaultWebMapsApiKeys1
                    r("ApiKey") = ""
                    Dataset1.ApiKeys.Rows.Add(r)
                    r = Dataset1.ApiKeys.NewRow
                    r("Group") = App.cPrefDefaultWebMapsApiKeys2
                    r("ApiKey") = ""
                    Dataset1.ApiKeys.Rows.Add(r)
                    r = Dataset1.ApiKeys.NewRow
                    r("Group") = App.cPrefDefaultWebMapsApiKeys3
                    r("ApiKey") = ""
                    Dataset1.ApiKeys.Rows.Add(r)
                    ' AcceptChanges marks the three new rows as Unchanged, so right after the
                    ' reset the data set reports no pending additions.
                    Dataset1.AcceptChanges()
                    grdWmaApiKeys.DataSource = ApiKeysBindingSource
                    ' Rows(0) is read only when the grid has rows, which avoids an index error on
                    ' an empty grid. The current cell goes to the group column, and Focus then
                    ' moves input into the grid.
                    If grdWmaApiKeys.RowCount > 0 Then grdWmaApiKeys.CurrentCell = grdWmaApiKeys.Rows(0).Cells(wmaGroupDataGridViewTextBoxColumn.Name)
                    grdWmaApiKeys.Focus()

                    ' Preview zoom, tile caching and the cache size limit are plain numeric and
                    ' Boolean defaults. Each Value must lie within its control's range.
                    numPreviewZoom.Value = App.cPrefDefaultWebMapsPreviewZoom
                    chkEnableTileCaching.Checked = App.cPrefDefaultWebMapsEnableTileCaching
                    numTileCacheMaxSizeMB.Value = App.cPrefDefaultWebMapsTileCacheMaxSizeMB

                    '--- Grids

                Case grids.Name

                    ' Each grid line kind is restored as a pair: a color on a swatch label and a
                    ' width written as text. Lat/lon labels also get a text color, a font and a
                    ' fill color, and the coordinate format is chosen by index.
                    lblGridLonColor.BackColor = RgbToColor(App.cPrefDefaultGeneralGridLonlineColor)
                    cboGridLonWidth.Text = App.cPrefDefaultGeneralGridLonlineWidth.ToString()
                    lblGridLatColor.BackColor = RgbToColor(App.cPrefDefaultGeneralGridLatlineColor)
                    cboGridLatWidth.Text = App.cPrefDefaultGeneralGridLatlineWidth.ToString()
                    lblGridStdLonColor.BackColor = RgbToColor(App.cPrefDefaultGeneralGridStdLonLineColor)
                    cboGridStdLonWidth.Text = App.cPrefDefaultGeneralGridStdLonLineWidth.ToString()
                    lblGridStdLatColor.BackColor = RgbToColor(App.cPrefDefaultGeneralGridStdLatLineColor)
                    cboGridStdLatWidth.Text = App.cPrefDefaultGeneralGridStdLatLineWidth.ToString()
                    lblGridLonLatText.ForeColor = RgbToColor(App.cPrefDefaultGeneralGridLonLatLabTextColor)
                    lblGridLonLatText.Font = GpxStyleToFont(App.cPrefDefaultGeneralGridLonLatLabTextFont)
                    lblGridLonLatTextBackColor.BackColor = RgbToColor(App.cPrefDefaultGeneralGridLonLatLabFillColor)
                    cboGridLonLatCoordFormat.SelectedIndex = App.cPrefDefaultGeneralGridLonLatCoordFormat

                    ' The metric grid has its east and north lines and its label style restored
                    ' the same way as the lat/lon grid above, but it has no coordinate format
                    ' setting.
                    lblGridEastColor.BackColor = RgbToColor(App.cPrefDefaultGeneralGridEastLineColor)
                    cboGridEastWidth.Text = App.cPrefDefaultGeneralGridEastLineWidth.ToString()
                    lblGridNorthColor.BackColor = RgbToColor(App.cPrefDefaultGeneralGridNorthLineColor)
                    cboGridNorthWidth.Text = App.cPrefDefaultGeneralGridNorthLineWidth.ToString()
                    lblGridMetText.ForeColor = RgbToColor(App.cPrefDefaultGeneralGridMetLabTextColor)
                    lblGridMetText.Font = GpxStyleToFont(App.cPrefDefaultGeneralGridMetLabTextFont)
                    lblGridMetTextBackColor.BackColor = RgbToColor(App.cPrefDefaultGeneralGridMetLabFillColor)

                    '--- Tiling

                Case tiling.Name

                    ' Image format, JNX scale and resize filter are restored as combo text; the
                    ' other tiling settings are numeric Values. The zoom minimum and maximum are
                    ' assigned one after the other with no check between them.
                    cboTilImageFormat.Text = App.cPrefDefaultTilingTilImageFormat
                    numTilJpegQuality.Value = App.cPrefDefaultTilingTilJpegQuality
                    cboTilScaleJnx.Text = App.cPrefDefaultTilingTilScaleJnx
                    numTilTransparency.Value = App.cPrefDefaultTilingTilTransparency
                    numTilDrawOrder.Value = App.cPrefDefaultTilingTilDrawOrder
                    numTilZoomMin.Value = App.cPrefDefaultTilingTilZoomMin
                    numTilZoomMax.Value = App.cPrefDefaultTilingTilZoomMax
                    cboTilResizeFilter.Text = App.cPrefDefaultTilingTilResizeFilter
                    numTilGarminMaxTiles.Value = App.cPrefDefaultTilingTilGarminMaxTiles

                    '--- dem

                Case dem.Name

                    ' Both DEM folders are emptied instead of taking a default. Only the subfolder
                    ' flag for the second folder has a default value.
                    txtDemDirectorySRTM.Text = ""
                    txtDemDirectoryOthers.Text = ""
                    chkDemdirectoryOthersSubdir.Checked = App.cPrefDefaultDemAvDirectoryOthersSubdir

                    cboDemPriority.Text = App.cPrefDefaultDemAvPriority
                    cboDemInterpolation.Text = App.cPrefDefaultDemAvInterpolation

                    ' The Av and Na settings form two parallel groups of four (line color, line
                    ' width, text color, font), restored in the same order.
                    lblDemAvBoundsLineColor.BackColor = RgbToColor(App.cPrefDefaultDemAvLineColor)
                    cboDemAvBoundsLineWidth.Text = App.cPrefDefaultDemAvLineWidth.ToString()
                    lblDemAvText.ForeColor = RgbToColor(App.cPrefDefaultDemAvTextColor)
                    lblDemAvText.Font = GpxStyleToFont(App.cPrefDefaultDemAvTextFont)

                    lblDemNaBoundsLineColor.BackColor = RgbToColor(App.cPrefDefaultDemNaLineColor)
                    cboDemNaBoundsLineWidth.Text = App.cPrefDefaultDemNaLineWidth.ToString()
                    lblDemNaText.ForeColor = RgbToColor(App.cPrefDefaultDemNaTextColor)
                    lblDemNaText.Font = GpxStyleToFont(App.cPrefDefaultDemNaTextFont)

                    '--- Gpx

                Case gpx.Name

                    ' Only the values 0, 1 and 2 are mapped, each to the list position with the
                    ' same number. Any other stored value leaves the current selection unchanged.
                    Select Case App.cPrefDefaultGpxActionGpx
                        Case 0 : cboActionGpx.SelectedIndex = 0
                        Case 1 : cboActionGpx.SelectedIndex = 1
                        Case 2 : cboActionGpx.SelectedIndex = 2
                    End Select
                    ' Uses the same folder scheme as the maps page: slot 0 takes the default with
                    ' $ApplicationData$ expanded, and slots 1 to 3 are emptied.
                    txtGpxDir0.Text = App.cPrefDefaultGpxGpxDirDirectory.Replace("$ApplicationData$", My.Computer.FileSystem.SpecialDirectories.CurrentUserApplicationData)
                    chkGpxIncludeSubDirectories0.Checked = App.cPrefDefaultGpxGpxDirIncludeSubdirectories
                    txtGpxDir1.Text = ""
                    chkGpxIncludeSubDirectories1.Checked = False
                    txtGpxDir2.Text = ""
                    chkGpxIncludeSubDirectories2.Checked = False
                    txtGpxDir3.Text = ""
                    chkGpxIncludeSubDirectories3.Checked = False

                    ' Checks only the entries whose text equals the default GPX format. The rules
                    ' for an empty list or an unmatched default are the same as for the map
                    ' formats.
                    For i = 0 To lisIndexGpx.Items.Count - 1
                        lisIndexGpx.SetItemChecked(i, (lisIndexGpx.Items.Item(i).ToString = App.cPrefDefaultGpxFileFormat))
                    Next
                    lblGpxBoundsLineColor.BackColor = RgbToColor(App.cPrefDefaultgpxLineColor)
                    cboGpxBoundsLineWidth.Text = App.cPrefDefaultgpxLineWidth.ToString()
                    lblGpxText.ForeColor = RgbToColor(App.cPrefDefaultgpxTextColor)
                    lblGpxText.Font = GpxStyleToFont(App.cPrefDefaultgpxTextFont)


                    '--- Waypoints

                Case waypoints.Name

                    ' The name length limit is a plain count and goes in unscaled. The bitmap path
                    ' has its $ProgramFiles$ placeholder expanded.
                    numWaypointNameMaxLen.Value = App.cPrefDefaultWaypointNameMaxLen
                    txtWaypointPosBitmap.Text = App.cPrefDefaultWaypointPosBitmap.Replace("$ProgramFiles$", App.DirParent(My.Application.Info.DirectoryPath))
                    lblWaypointText.Text = "Abc123"
                    lblWaypointText.ForeColor = RgbToColor(App.cPrefDefaultWaypointTextColor)
                    lblWaypointText.Font = GpxStyleToFont(App.cPrefDefaultWaypointTextFont)
                    lblWaypointProxCircleColor.BackColor = RgbToColor(App.cPrefDefaultWaypointProxCircleFillColor)
                    numWaypointProxCircleFillOpacity.Value = App.cPrefDefaultWaypointProxCircleFillOpacity
                    ' Stored lengths are divided by App.gShortDistanceScale to show them in the
                    ' user's short-distance unit. For example, a default of 100 with a scale of 2
                    ' shows 50. The / operator returns a Double, and CDec turns it into the
                    ' Decimal that NumericUpDown.Value takes.
                    numWaypointProxCircleWidth.Value = CDec(CDbl(App.cPrefDefaultWaypointProxCircleWidthMeters) / App.gShortDistanceScale)
                    ' The sound distance goes through the same division. A result outside the
                    ' control's range throws.
                    numSoundDistance.Value = CDec(CDbl(App.cPrefDefaultWaypointSoundDistance) / App.gShortDistanceScale)
                    chkWaypointShowCluster.Checked = App.cPrefDefaultWaypointShowCluster

                    '--- Routes

                Case routes.Name

                    numRouteNameMaxLen.Value = App.cPrefDefaultRouteNameMaxLen
                    txtRouteWaypointPosBitmap.Text = App.cPrefDefaultRoutePosBitmap.Replace("$ProgramFiles$", App.DirParent(My.Application.Info.DirectoryPath))
                    lblRouteLineColor.BackColor = RgbToColor(App.cPrefDefaultRouteLineColor)
                    cboRouteLineWidth.Text = App.cPrefDefaultRouteLineWidth.ToString()
                    ' The line pattern is blanked instead of taking a stored default; the routes,
                    ' tracks and vector data pages all do this.
                    cboRouteLinePattern.Text = ""
                    lblRouteText.Text = "Abc123"
                    lblRouteText.ForeColor = RgbToColor(App.cPrefDefaultRouteTextColor)
                    lblRouteText.Font = GpxStyleToFont(App.cPrefDefaultRouteTextFont)
                    lblRouteProxCircleColor.BackColor = RgbToColor(App.cPrefDefaultRouteProxCircleFillColor)
                    numRouteProxCircleFillOpacity.Value = App.cPrefDefaultRouteProxCircleFillOpacity
                    ' The proximity circle width is scaled like the waypoint one; fill opacity is
                    ' set unscaled.
                    numRouteProxCircleWidth.Value = CDec(CDbl(App.cPrefDefaultRouteProxCircleWidthMeters) / App.gShortDistanceScale)

                    '--- Tracks

                Case tracks.Name

                    numTrackNameMaxLen.Value = App.cPrefDefaultTrackNameMaxLen
                    txtTrackEndPosBitmap.Text = App.cPrefDefaultTrackEndPosBitmap.Replace("$ProgramFiles$", App.DirParent(My.Application.Info.DirectoryPath))
                    ' The line, text, proximity circle, band and bearing settings are restored in
                    ' the same style as on the routes page. The band width is the only band value
                    ' that is divided by the unit scale.
                    lblTrackLineColor.BackColor = RgbToColor(App.cPrefDefaultTrackLineColor)
                    cboTrackLineWidth.Text = App.cPrefDefaultTrackLineWidth.ToString()
                    cboTrackLinePattern.Text = ""
                    lblTrackText.Text = "Abc123"
                    lblTrackText.Font = GpxStyleToFont(App.cPrefDefaultTrackTextFont)
                    lblTrackText.ForeColor = RgbToColor(App.cPrefDefaultTrackTextColor)
                    lblTrackProxCircleColor.BackColor = RgbToColor(App.cPrefDefaultTrackProxCircleFillColor)
                    numTrackProxCircleFillOpacity.Value = App.cPrefDefaultTrackProxCircleFillOpacity
                    numTrackProxCircleWidth.Value = CDec(CDbl(App.cPrefDefaultTrackProxCircleWidthMeters) / App.gShortDistanceScale)
                    lblTrackBandColor.BackColor = RgbToColor(App.cPrefDefaultTrackBandFillColor)
                    numTrackBandFillOpacity.Value = App.cPrefDefaultTrackBandFillOpacity
                    numTrackBandWidth.Value = CDec(CDbl(App.cPrefDefaultTrackBandWidthMeters) / App.gShortDistanceScale)

                    lblTrackBearingColor.BackColor = RgbToColor(App.cPrefDefaultTrackBearingLineColor)
                    cboTrackBearingWidth.Text = App.cPrefDefaultTrackBearingLineWidth.ToString()

                    ' Goes through the same division as the other short distances, but without
                    ' CDbl in front of the default.
                    numFreeHand.Value = CDec(App.cPrefDefaultTrackFreeHandMeters / App.gShortDistanceScale)

                    cboTrackColoringAccordingTo.Text = App.cPrefDefaultTrackColoringAccordingTo

                    ' The slope color setting, the simplify tolerance and the simplify point limit
                    ' are assigned as they are stored, with no unit scaling.
                    numTrackSlopeSolidColor.Value = App.cPrefDefaultTrackSlopeSolidColor

                    numTrackSimplifyTolerance.Value = App.cPrefDefaultTrackSimplifyTolerance
                    numTrackSimplifyMaxPoints.Value = App.cPrefDefaultTrackSimplifyMaxPoints

                    numTrackClusterPoints.Value = App.cPrefDefaultTrackClusterPoints
                    ' The cluster point count goes in unscaled, while the cluster radius is
                    ' divided by App.gShortDistanceScale.
                    numTrackClusterRadius.Value = CDec(CDbl(App.cPrefDefaultTrackClusterRadius) / App.gShortDistanceScale)

                    ' Point spacing is converted with the same short-distance scale. Smoothing
                    ' points are then shown as combo text.
                    numTrackPointsSpacing.Value = CDec(CDbl(App.cPrefDefaultTrackPointsSpacing) / App.gShortDistanceScale)

                    cboTrackSmoothingPoints.Text = App.cPrefDefaultTrackSmoothingPoints.ToString()

                    '--- Statistics

                Case statistics.Name

                    ' The activity is a string compared with three literals. A value other than
                    ' "trekking", "bike" or "car" leaves the current radio selection in place.
                    Select Case App.cPrefDefaultStatisticActivity
                        Case "trekking" : optStatisticTrekking.Checked = True
                        Case "bike" : optStatisticBike.Checked = True
                        Case "car" : optStatisticCar.Checked = True
                    End Select

                    ' Evaluated left to right as (default / gSpeedScale) * 1000. For example, a
                    ' default of 5 with gSpeedScale 1000 gives 5 / 1000 * 1000 = 5. The bike and
                    ' car speeds use the same formula.
                    numStatisticFlatWalkSpeed.Value = CDec(App.cPrefDefaultStatisticFlatWalkSpeed / App.gSpeedScale * 1000)
                    ' Weights are divided by App.gWeightScale. For example, 70 with a scale of 2
                    ' shows 35. The body, backpack and bike weights all follow this rule.
                    numStatisticBodyWeight.Value = CDec(App.cPrefDefaultStatisticBodyWeight / App.gWeightScale)
                    numStatisticBackpackWeight.Value = CDec(App.cPrefDefaultStatisticBackpackWeight / App.gWeightScale)
                    numStatisticFlatBikeSpeed.Value = CDec(App.cPrefDefaultStatisticFlatBikeSpeed / App.gSpeedScale * 1000)
                    numStatisticBikeWeight.Value = CDec(App.cPrefDefaultStatisticBikeWeight / App.gWeightScale)
                    numStatisticAverageCarSpeed.Value = CDec(App.cPrefDefaultStatisticAverageCarSpeed / App.gSpeedScale * 1000)
                    ' The slope distance, DEM resolution and obstacle distance are lengths, so
                    ' they are divided by the short-distance scale like the waypoint settings.
                    numStatisticDistanceForSlope.Value = CDec(App.cPrefDefaultStatisticDistanceForSlope / App.gShortDistanceScale)
                    numStatisticDemResolution.Value = CDec(App.cPrefDefaultStatisticDemResolution / App.gShortDistanceScale)
                    numStatisticMaxObstacleDistance.Value = CDec(App.cPrefDefaultStatisticMaxObstacleDistance / App.gShortDistanceScale)
                    chkWoodlandPresence.Checked = App.cPrefDefaultStatisticWoodlandPresence

                    '--- Altimetric profile

                Case altProfile.Name

                    ' Both proximity distances are converted to the user's short-distance unit.
                    ' The colors and fonts below need no scaling, and line widths are written as
                    ' text.
                    numAltProfileProximityWpt.Value = CDec(CDbl(App.cPrefDefaultAltProfileProximityWpt) / App.gShortDistanceScale)
                    numAltProfileProximityTop.Value = CDec(CDbl(App.cPrefDefaultAltProfileProximityTop) / App.gShortDistanceScale)
                    lblAltProfileGradientTop.BackColor = RgbToColor(App.cPrefDefaultAltProfileGradientTop)
                    lblAltProfileGradientBottom.BackColor = RgbToColor(App.cPrefDefaultAltProfileGradientBottom)

                    lblAltProfileTitle.ForeColor = RgbToColor(App.cPrefDefaultAltProfileTitleTextColor)
                    lblAltProfileTitle.Font = GpxStyleToFont(App.cPrefDefaultAltProfileTitleTextFont)

                    lblAltProfileGridColor.BackColor = RgbToColor(App.cPrefDefaultAltProfileGridLineColor)
                    cboAltProfileGridWidth.Text = App.cPrefDefaultAltProfileGridLineWidth.ToString()

                    lblAltProfileLabels.ForeColor = RgbToColor(App.cPrefDefaultAltProfileLabelsTextColor)
                    lblAltProfileLabels.Font = GpxStyleToFont(App.cPrefDefaultAltProfileLabelsTextFont)

                    lblAltProfileLineColor.BackColor = RgbToColor(App.cPrefDefaultAltProfileLineLineColor)
                    lblAltProfileBarColor.BackColor = RgbToColor(App.cPrefDefaultAltProfileBarFillColor)
                    cboAltProfileLineWidth.Text = App.cPrefDefaultAltProfileLineLineWidth.ToString()

                    lblAltProfileDemLineColor.BackColor = RgbToColor(App.cPrefDefaultAltProfileDemLineLineColor)
                    cboAltProfileDemLineWidth.Text = App.cPrefDefaultAltProfileDemLineLineWidth.ToString()

                    lblAltProfileZeroLineColor.BackColor = RgbToColor(App.cPrefDefaultAltProfileZeroLineLineColor)
                    cboAltProfileZeroLineWidth.Text = App.cPrefDefaultAltProfileZeroLineLineWidth.ToString()

                    lblAltProfilePointsColor.BackColor = RgbToColor(App.cPrefDefaultAltProfilePointsLineColor)
                    cboAltProfilePointsWidth.Text = App.cPrefDefaultAltProfilePointsLineWidth.ToString()

                    lblAltProfileCommentsLineColor.BackColor = RgbToColor(App.cPrefDefaultAltProfileCommentsLineLineColor)
                    cboAltProfileCommentsLineWidth.Text = App.cPrefDefaultAltProfileCommentsLineLineWidth.ToString()

                    lblAltProfileComments.ForeColor = RgbToColor(App.cPrefDefaultAltProfileCommentsTextColor)
                    lblAltProfileComments.Font = GpxStyleToFont(App.cPrefDefaultAltProfileCommentsTextFont)
                    ' The number of comment rows is restored as combo text, while the pixel size
                    ' is a numeric Value that is not scaled.
                    cboAltProfileCommentsRows.Text = App.cPrefDefaultAltProfileCommentsRows.ToString()
                    numAltProfileCommentsPixels.Value = CDec(App.cPrefDefaultAltProfileCommentsPixels)

                    '--- Toponyms

                Case toponyms.Name

                    lblToponymLineColor.BackColor = RgbToColor(App.cPrefDefaultToponymLineColor)
                    cboToponymLineWidth.Text = App.cPrefDefaultToponymLineWidth.ToString()
                    lblToponymText.Text = "Abc123"
                    lblToponymText.ForeColor = RgbToColor(App.cPrefDefaultToponymTextColor)
                    lblToponymText.Font = GpxStyleToFont(App.cPrefDefaultToponymTextFont)


                    '--- Photos

                Case photos.Name

                    ' The photo folder is emptied. The position bitmap path has its $ProgramFiles$
                    ' placeholder expanded.
                    txtPhotoDirectory.Text = ""
                    txtPhotoPosBitmap.Text = App.cPrefDefaultPhotoPosBitmap.Replace("$ProgramFiles$", App.DirParent(My.Application.Info.DirectoryPath))
                    lblPhotoFrameColor.BackColor = RgbToColor(App.cPrefDefaultPhotoFrameColor)
                    ' Both preview widths are converted only to Decimal, with no unit scale.
                    numPreviewWidth.Value = CDec(App.cPrefDefaultPhotoPreviewWidth)
                    numPreviewGEWidth.Value = CDec(App.cPrefDefaultPhotoPreviewGEWidth)
                    chkPhotoShowPreview.Checked = App.cPrefDefaultPhotoShowPreview
                    chkPhotoOriented.Checked = App.cPrefDefaultPhotoOriented
                    chkPhotoShowCluster.Checked = App.cPrefDefaultPhotoShowCluster
                    ' The open-with default is an enumeration value mapped to one of three radios.
                    ' A member not listed here leaves the current radio selection in place.
                    Select Case App.cPrefDefaultPhotoOpenWith
                        Case XsdPreferences.openWithType.Photo
                            optPhotoOpenWithPhoto.Checked = True
                        Case XsdPreferences.openWithType.PhotoLegacy
                            optPhotoOpenWithPhotoLegacy.Checked = True
                        Case XsdPreferences.openWithType.AssociatedApp
                            optPhotoOpenWithAssociatedApp.Checked = True
                    End Select

                    '--- MapIcons

                Case mapicons.Name

                    ' This page has a single setting, the icon bitmap path, with its
                    ' $ProgramFiles$ placeholder expanded.
                    txtMapIconPosBitmap.Text = App.cPrefDefaultMapIconPosBitmap.Replace("$ProgramFiles$", App.DirParent(My.Application.Info.DirectoryPath))

                    '--- MapComments

                Case mapcomments.Name

                    lblMapCommentBackColor.BackColor = RgbToColor(App.cPrefDefaultMapCommentFillColor)
                    lblMapCommentLineColor.BackColor = RgbToColor(App.cPrefDefaultMapCommentLineColor)
                    cboMapCommentLineWidth.Text = App.cPrefDefaultMapCommentLineWidth.ToString()
                    lblMapCommentText.Font = GpxStyleToFont(App.cPrefDefaultMapCommentTextFont)
                    lblMapCommentText.ForeColor = RgbToColor(App.cPrefDefaultMapCommentTextColor)
                    ' Opacity and the comment box width and height are assigned unscaled.
                    numMapCommentOpacity.Value = App.cPrefDefaultMapCommentFillOpacity
                    numMapCommentSizeWidth.Value = App.cPrefDefaultMapCommentSizeWidth
                    numMapCommentSizeHeight.Value = App.cPrefDefaultMapCommentSizeHeight

                    '--- georef

                Case georef.Name

                    ' Both georeference bitmaps have their $ProgramFiles$ placeholder expanded.
                    ' The GCP warning threshold is divided by the short-distance scale.
                    txtGeoRefPosBitmap.Text = App.cPrefDefaultGeorefPosBitmap.Replace("$ProgramFiles$", App.DirParent(My.Application.Info.DirectoryPath))
                    txtGeoRefPosBitmapWarn.Text = App.cPrefDefaultGeorefPosBitmapWarn.Replace("$ProgramFiles$", App.DirParent(My.Application.Info.DirectoryPath))
                    numGeoRefGcpWarningThreshold.Value = CDec(App.cPrefDefaultGeoRefGcpWarningThreshold / App.gShortDistanceScale)
                    lblGeoRefText.ForeColor = RgbToColor(App.cPrefDefaultGeorefGeorefLabTextColor)
                    lblGeoRefText.Font = GpxStyleToFont(App.cPrefDefaultGeorefGeorefLabTextFont)
                    lblGeoRefTextBackColor.BackColor = RgbToColor(App.cPrefDefaultGeorefGeorefLabFillColor)

                    '--- VectData

                Case vectdata.Name

                    numVectNameMaxLen.Value = App.cPrefDefaultVectorialNameMaxLen
                    lblMapBackColor.BackColor = RgbToColor(App.cPrefDefaultVectorialMapBackColor)
                    lblVectdataColor.BackColor = RgbToColor(App.cPrefDefaultVectorialLineColor)
                    cboVectLineWidth.Text = App.cPrefDefaultVectorialLineWidth.ToString()
                    cboVectLinePattern.Text = ""
                    ' The fill swatch is set to a fixed opaque white instead of a stored default
                    ' color, while its opacity still comes from a default.
                    lblVectdataFillColor.BackColor = Color.FromArgb(&HFFFFFFFF)
                    numVectdataFillOpacity.Value = App.cPrefDefaultVectorialFillOpacity
                    lblVectLabText.Text = "Abc123"
                    lblVectLabText.ForeColor = RgbToColor(App.cPrefDefaultVectorialTextColor)
                    lblVectLabText.Font = GpxStyleToFont(App.cPrefDefaultVectorialTextFont)
                    ' The text rotation, pie start angle and pie total angle go in unscaled. Of
                    ' the pie settings, only the radius is divided by the short-distance scale.
                    numVectdataTextRotation.Value = CDec(App.cPrefDefaultVectorialTextRotation)
                    numVectPieStartAngle.Value = CDec(App.cPrefDefaultVectorialPieStartAngleDeg)
                    numVectPieTotAngle.Value = CDec(App.cPrefDefaultVectorialPieTotAngleDeg)
                    numVectPieRay.Value = CDec(CDbl(App.cPrefDefaultVectorialPieRay) / App.gShortDistanceScale)
                    numVectPieCircles.Value = CDec(App.cPrefDefaultVectorialPieCircles)
                    numVectPieParts.Value = CDec(App.cPrefDefaultVectorialPieParts)

                    '--- distance

                Case distance.Name

                    ' Three line styles (plain, visible and not visible) each get a color and a
                    ' width, followed by the label style.
                    lblDistanceLineColor.BackColor = RgbToColor(App.cPrefDefaultDistanceLineColor)
                    cboDistanceLineWidth.Text = App.cPrefDefaultDistanceLineWidth.ToString()
                    lblDistanceVisLineColor.BackColor = RgbToColor(App.cPrefDefaultDistanceVisLineColor)
                    cboDistanceVisLineWidth.Text = App.cPrefDefaultDistanceVisLineWidth.ToString()
                    lblDistanceNotVisLineColor.BackColor = RgbToColor(App.cPrefDefaultDistanceNotVisLineColor)
                    cboDistanceNotVisLineWidth.Text = App.cPrefDefaultDistanceNotVisLineWidth.ToString()
                    lblDistanceText.Text = "Abc123"
                    lblDistanceText.ForeColor = RgbToColor(App.cPrefDefaultDistanceTextColor)
                    lblDistanceText.Font = GpxStyleToFont(App.cPrefDefaultDistanceTextFont)

                    ' The curvature and refraction flags take Boolean defaults. After them come
                    ' the line and label settings for area measurement.
                    chkConsiderCurvature.Checked = App.cPrefDefaultDistanceConsiderCurvature
                    chkConsiderRefraction.Checked = App.cPrefDefaultDistanceConsiderRefraction

                    lblAreaLineColor.BackColor = RgbToColor(App.cPrefDefaultAreaLineColor)
                    cboAreaLineWidth.Text = App.cPrefDefaultAreaLineWidth.ToString()
                    lblAreaText.Text = "Abc123"
                    lblAreaText.ForeColor = RgbToColor(App.cPrefDefaultAreaTextColor)
                    lblAreaText.Font = GpxStyleToFont(App.cPrefDefaultAreaTextFont)

                    '--- routing

                Case routing.Name

                    ' The routing API key field takes its stored default, like other text
                    ' settings.
                    txtRoutingApikey.Text = App.cPrefDefaultRoutingRoutingApikey

                    ' The start, intermediate and end bitmaps each have their $ProgramFiles$
                    ' placeholder expanded.
                    txtRoutingStartPosBitmap.Text = App.cPrefDefaultRoutingStartPosBitmap.Replace("$ProgramFiles$", App.DirParent(My.Application.Info.DirectoryPath))
                    txtRoutingInterPosBitmap.Text = App.cPrefDefaultRoutingInterPosBitmap.Replace("$ProgramFiles$", App.DirParent(My.Application.Info.DirectoryPath))
                    txtRoutingEndPosBitmap.Text = App.cPrefDefaultRoutingEndPosBitmap.Replace("$ProgramFiles$", App.DirParent(My.Application.Info.DirectoryPath))
                    ' The routing mode enumeration selects one of three radios. Any other value
                    ' leaves the current choice in place.
                    Select Case App.cPrefDefaultRoutingMode
                        Case XsdPreferences.routingModeType.Track
                            optRoutingModeTrack.Checked = True
                        Case XsdPreferences.routingModeType.TrackWaypoints
                            optRoutingModeTrackWaypoints.Checked = True
                        Case XsdPreferences.routingModeType.Route
                            optRoutingModeRoute.Checked = True
                    End Select

                    '--- gps

                Case gps.Name

                    ' The GPS maker and transfer datum are restored by name through Text. Unlike
                    ' the NMEA page, the serial port also gets a default here.
                    cboGpsMaker.Text = App.cPrefDefaultGpsSerialMaker
                    cboGpsTransferDatum.Text = App.cPrefDefaultGpsSerialTransferDatumName

                    cboGpsSerialPort.Text = App.cPrefDefaultGpsSerialSerialPort
                    ' Each parity member is written as the matching display word. A member not
                    ' listed leaves the combo text unchanged; the stop-bits mapping below works
                    ' the same way.
                    Select Case App.cPrefDefaultGpsSerialParity
                        Case XsdPreferences.dataParityType.none : cboGpsSerialParity.Text = "None"
                        Case XsdPreferences.dataParityType.odd : cboGpsSerialParity.Text = "Odd"
                        Case XsdPreferences.dataParityType.even : cboGpsSerialParity.Text = "Even"
                        Case XsdPreferences.dataParityType.mark : cboGpsSerialParity.Text = "Mark"
                        Case XsdPreferences.dataParityType.space : cboGpsSerialParity.Text = "Space"
                    End Select
                    Select Case App.cPrefDefaultGpsSerialStopBits
                        Case XsdPreferences.dataStopBitType.one : cboGpsSerialStopBits.Text = "One"
                        Case XsdPreferences.dataStopBitType.two : cboGpsSerialStopBits.Text = "Two"
                        Case XsdPreferences.dataStopBitType.none : cboGpsSerialStopBits.Text = "None"
                        Case XsdPreferences.dataStopBitType.onepointfive : cboGpsSerialStopBits.Text = "OnePointFive"
                    End Select
                    ' The baud rate is a number shown as text. The debug file path is emptied.
                    cboGpsSerialTransferBaud.Text = App.cPrefDefaultGpsSerialTransferBaud.ToString
                    txtGpsDebugFile.Text = ""

                    '--- nmea

                Case nmea.Name

                    cboNmeaTransferDatum.Text = App.cPrefDefaultNmeaTransferDatumName
                    txtNmeaDebugFile.Text = ""

                    ' The NMEA serial port is blanked instead of taking a default, so no port is
                    ' preselected after the reset.
                    cboNmeaSerialPort.Text = "" 'none
                    Select Case App.cPrefDefaultNmeaParity
                        Case XsdPreferences.dataParityType.none : cboNmeaSerialParity.Text = "None"
                        Case XsdPreferences.dataParityType.odd : cboNmeaSerialParity.Text = "Odd"
                        Case XsdPreferences.dataParityType.even : cboNmeaSerialParity.Text = "Even"
                        Case XsdPreferences.dataParityType.mark : cboNmeaSerialParity.Text = "Mark"
                        Case XsdPreferences.dataParityType.space : cboNmeaSerialParity.Text = "Space"
                    End Select
                    Select Case App.cPrefDefaultNmeaStopBits
                        Case XsdPreferences.dataStopBitType.one : cboNmeaSerialStopBits.Text = "One"
                        Case XsdPreferences.dataStopBitType.two : cboNmeaSerialStopBits.Text = "Two"
                        Case XsdPreferences.dataStopBitType.none : cboNmeaSerialStopBits.Text = "None"
                        Case XsdPreferences.dataStopBitType.onepointfive : cboNmeaSerialStopBits.Text = "OnePointFive"
                    End Select
                    cboNmeaSerialTransferBaud.Text = App.cPrefDefaultNmeaTransferBaud.ToString

                    '--- navig

                Case navig.Name

                    txtNavPosBitmap.Text = App.cPrefDefaultNavigationPosBitmap.Replace("$ProgramFiles$", App.DirParent(My.Application.Info.DirectoryPath))
                    ' Tracklog modes 1 to 3 select the auto, time and distance radios. Any other
                    ' stored mode leaves the current radio selection unchanged.
                    Select Case App.cPrefDefaultNavigationTracklogMode
                        Case 1 : optTracklogAuto.Checked = True
                        Case 2 : optTracklogTime.Checked = True
                        Case 3 : optTracklogDistance.Checked = True
                    End Select
                    ' The stored frequency counts from 1, while SelectedIndex counts from 0. For
                    ' example, a default of 1 selects the first entry. A default of 0 would give
                    ' -1, which clears the selection.
                    cboTracklogFreq.SelectedIndex = App.cPrefDefaultNavigationTracklogFreq - 1
                    numTracklogTime.Value = CDec(App.cPrefDefaultNavigationTracklogTime)
                    numTracklogDistance.Value = CDec(CDbl(App.cPrefDefaultNavigationTracklogDistance) / App.gShortDistanceScale)
                    ' The altitude difference is divided by the form's own mElevationScale, not by
                    ' an App scale like the distances around it.
                    numDeltaAltitude.Value = CDec(CDbl(App.cPrefDefaultNavigationDeltaAltitude) / mElevationScale)
                    ' The simulation and refresh times go in as stored, converted only to Decimal.
                    numTimeSimNmea.Value = CDec(App.cPrefDefaultNavigationTimeSimNmea)
                    numTimeSimFileNmea.Value = CDec(App.cPrefDefaultNavigationTimeSimFileNmea)
                    numTimeRefreshForm.Value = CDec(App.cPrefDefaultNavigationTimeRefreshForm)
                    ' The anchor and waypoint proximity distances are converted to the user's
                    ' short-distance unit.
                    numAnchorDistance.Value = CDec(CDbl(App.cPrefDefaultNavigationAnchorDistance) / App.gShortDistanceScale)
                    numProximityWptDistance.Value = CDec(CDbl(App.cPrefDefaultNavigationProximityWptDistance) / App.gShortDistanceScale)

                    '--- compass

                Case compass.Name

                    cboCompassBorderWidth.Text = App.cPrefDefaultCompassBorderWidth.ToString()
                    lblCompassBorderColor.BackColor = RgbToColor(App.cPrefDefaultCompassBorderColor)
                    ' The background is defined as two colors for each of three states (Failed,
                    ' NoFix and Fix), and each color is restored to its own swatch label.
                    lblCompassBackgroundColor1Failed.BackColor = RgbToColor(App.cPrefDefaultCompassBackgroundColor1Failed)
                    lblCompassBackgroundColor2Failed.BackColor = RgbToColor(App.cPrefDefaultCompassBackgroundColor2Failed)
                    lblCompassBackgroundColor1NoFix.BackColor = RgbToColor(App.cPrefDefaultCompassBackgroundColor1NoFix)
                    lblCompassBackgroundColor2NoFix.BackColor = RgbToColor(App.cPrefDefaultCompassBackgroundColor2NoFix)
                    lblCompassBackgroundColor1Fix.BackColor = RgbToColor(App.cPrefDefaultCompassBackgroundColor1Fix)
                    lblCompassBackgroundColor2Fix.BackColor = RgbToColor(App.cPrefDefaultCompassBackgroundColor2Fix)
                    lblCompassMarksColor.BackColor = RgbToColor(App.cPrefDefaultCompassMarksColor)
                    lblCompassCenterColor.BackColor = RgbToColor(App.cPrefDefaultCompassCenterColor)
                    lblCompassCardinalPoints.Font = GpxStyleToFont(App.cPrefDefaultCompassCardinalPointsTextFont)
                    lblCompassCardinalPoints.ForeColor = RgbToColor(App.cPrefDefaultCompassCardinalPointsTextColor)
                    ' A single width applies to all needles, while each of the four needle colors
                    ' has its own swatch.
                    cboCompassNeedlesWidth.Text = App.cPrefDefaultCompassNeedlesWidth.ToString()
                    lblCompassNeedle1AColor.BackColor = RgbToColor(App.cPrefDefaultCompassNeedle1AColor)
                    lblCompassNeedle1BColor.BackColor = RgbToColor(App.cPrefDefaultCompassNeedle1BColor)
                    lblCompassNeedle2AColor.BackColor = RgbToColor(App.cPrefDefaultCompassNeedle2AColor)
                    lblCompassNeedle2BColor.BackColor = RgbToColor(App.cPrefDefaultCompassNeedle2BColor)

                    '--- Satellites

                Case satellites.Name

                    ' Two background colors plus the font and color for the cardinal points and
                    ' for the satellite numbers are all the satellite view has to restore.
                    lblSatellitesBackgroundColor1.BackColor = RgbToColor(App.cPrefDefaultSatellitesBackgroundColor1)
                    lblSatellitesBackgroundColor2.BackColor = RgbToColor(App.cPrefDefaultSatellitesBackgroundColor2)
                    lblSatellitesCardinalPoints.Font = GpxStyleToFont(App.cPrefDefaultSatellitesCardinalPointsTextFont)
                    lblSatellitesCardinalPoints.ForeColor = RgbToColor(App.cPrefDefaultSatellitesCardinalPointsTextColor)
                    lblSatellitesSatellitesNum.Font = GpxStyleToFont(App.cPrefDefaultSatellitesSatellitesNumTextFont)
                    lblSatellitesSatellitesNum.ForeColor = RgbToColor(App.cPrefDefaultSatellitesSatellitesNumTextColor)

                    '--- talker

                Case talker.Name

                    ' The debug file path is emptied. The port and ID are numbers shown as text,
                    ' and the image quality is also written through Text.
                    txtTalkerDebugFile.Text = ""
                    txtTalkerHost.Text = App.cPrefDefaultTalkerHost
                    txtTalkerPort.Text = App.cPrefDefaultTalkerPort.ToString
                    cboTalkerEncoding.Text = App.cPrefDefaultTalkerEncoding
                    txtTalkerId.Text = App.cPrefDefaultTalkerId.ToString
                    numTalkerImageQuality.Text = App.cPrefDefaultTalkerImageQuality.ToString
                    lblTalkerLineColor.BackColor = RgbToColor(App.cPrefDefaultTalkerLineColor)
                    cboTalkerLineWidth.Text = App.cPrefDefaultTalkerLineWidth.ToString
                    chkTalkerCenterMaps.Checked = App.cPrefDefaultTalkerCenterMaps
                    chkTalkerCenterMapsWpt.Checked = App.cPrefDefaultTalkerCenterMapsWpt
                    chkTalkerAlertWpt.Checked = App.cPrefDefaultTalkerAlertWpt

                    '--- listener

                Case listener.Name

                    ' The listener's debug file is emptied, its port is shown as text, and the
                    ' autosave interval is set as a numeric Value.
                    txtListenerDebugFile.Text = ""
                    txtListenerPort.Text = App.cPrefDefaultListenerPort.ToString
                    cboListenerEncoding.Text = App.cPrefDefaultListenerEncoding
                    numListenerAutoSaveSec.Value = App.cPrefDefaultListenerAutoSaveSec

                    '--- webserver

                Case webserver.Name

                    ' The host, user, password and both debug files are emptied. Only the sender
                    ' and recipient IDs, the delay, the image quality and the display options take
                    ' defaults.
                    txtWebserverHost.Text = ""
                    txtWebserverUser.Text = ""
                    txtWebserverPassword.Text = ""
                    txtWebserverDebugFileRx.Text = ""
                    txtWebserverIdRecipientRx.Text = App.cPrefDefaultWebserverIdRecipientRx
                    numWebserverDelayTimeRx.Value = App.cPrefDefaultWebserverDelayTimeRx
                    txtWebserverDebugFileTx.Text = ""
                    txtWebserverIdSenderTx.Text = App.cPrefDefaultWebserverIdSenderTx
                    txtWebserverIdRecipientsTx.Text = App.cPrefDefaultWebserverIdRecipientTx
                    numWebserverImageQuality.Text = App.cPrefDefaultWebserverImageQuality.ToString
                    lblWebserverLineColor.BackColor = RgbToColor(App.cPrefDefaultWebserverLineColor)
                    cboWebserverLineWidth.Text = App.cPrefDefaultWebserverLineWidth.ToString
                    chkWebserverCenterMaps.Checked = App.cPrefDefaultWebserverCenterMaps
                    chkWebserverCenterMapsWpt.Checked = App.cPrefDefaultWebserverCenterMapsWpt
                    chkWebserverAlertWpt.Checked = App.cPrefDefaultWebserverAlertWpt

                    '--- Sounds

                Case sounds.Name

                    ' Each alarm sound path has its $ProgramFiles$ placeholder expanded in the
                    ' same way as the bitmap paths.
                    txtAnchorAlarm.Text = App.cPrefDefaultSoundsAnchorAlarm.Replace("$ProgramFiles$", App.DirParent(My.Application.Info.DirectoryPath))
                    txtWptApproach.Text = App.cPrefDefaultSoundsWptApproach.Replace("$ProgramFiles$", App.DirParent(My.Application.Info.DirectoryPath))
                    txtWptProximityApproach.Text = App.cPrefDefaultSoundsWptProximityApproach.Replace("$ProgramFiles$", App.DirParent(My.Application.Info.DirectoryPath))

                    '--- proxy

                Case proxy.Name

                    ' Every proxy field is blanked, including the port, which is left as empty
                    ' text rather than 0.
                    txtProxyHost.Text = ""
                    txtProxyPort.Text = ""
                    txtProxyUserName.Text = ""
                    txtProxyPassword.Text = ""

            End Select

            ' Runs for every page, not only the maps page. It uses numObjScalePercent's current
            ' value, which only the maps case resets. CInt rounds the Decimal to the nearest whole
            ' number, sending halves to the even neighbour, so 2.5 gives 2.
            ImpostaImmagini(CInt(numObjScalePercent.Value))

        Catch ex As Exception

            ' The exception is wrapped in an ErrorMessage and reported through App.FatalError. End
            ' then stops the application, so a failure during a reset never returns to this form.
            App.FatalError(New ErrorMessage(ex))
            End

        End Try

    End Sub

End Class
