Option Strict On
Option Explicit On
Option Infer Off

Imports System.Globalization
Imports Cartography

Partial Module App

    ''' <summary>
    ''' Fills in every preference the loaded settings file left unset, so later code can read
    ''' gPreferences without checking for gaps. Only missing values are written: a value that is
    ''' present is kept as it is, even if it is out of range, because nothing here validates ranges.
    ''' Running it a second time changes nothing except the photo bitmap rule further down. Every
    ''' intermediate object in these paths (general, gridLon.line, text.font.family and so on) must
    ''' already exist, because only the leaf values are filled and reaching a leaf through Nothing
    ''' raises a NullReferenceException.
    ''' </summary>
    Friend Sub SetDefaultValuePreferences()

        ' In Visual Basic, comparing a string with "" using = is also true when the string is
        ' Nothing, so an absent language and an empty one are both replaced.
        If gPreferences.general.language = "" Then
            ' InstalledUICulture is the UI language of the Windows installation, not the display
            ' language the user picked. The match against gLanguages is on the full culture name,
            ' for example "en-US", and there is no fallback to a neutral language here, so a near
            ' match still ends up on the fixed default.
            If gLanguages.Contains(CultureInfo.InstalledUICulture.Name) Then 'if a language exists for the current culture
                ' The value stored is the culture name that just matched an entry of gLanguages,
                ' so code that reads general.language later gets a name that is in that list. For
                ' example, an installation whose UI culture is "de-DE" stores "de-DE" here only if
                ' gLanguages holds exactly "de-DE".
                gPreferences.general.language = CultureInfo.InstalledUICulture.Name
            Else
                ' The fallback is a constant. This method does not check that
                ' cPrefDefaultGeneralLanguage is itself present in gLanguages, so the stored
                ' language is a listed one only if the constant and the list agree.
                gPreferences.general.language = cPrefDefaultGeneralLanguage
            End If
        End If

        ' set default values if missing
        If Not gPreferences.general.prestoreLastSessionOnStartupSpecified Then gPreferences.general.restoreLastSessionOnStartup = cPrefDefaultGeneralRestoreLastSessionOnStartup
        ' Value-type settings cannot be Nothing, so each one has a matching p...Specified flag.
        ' When the flag is False the field only holds its type's default, such as 0 or False, and
        ' it is overwritten. A setting that was saved with that same default value keeps its flag
        ' True and is left alone.
        If Not gPreferences.general.pcheckNewVersionSpecified Then gPreferences.general.checkNewVersion = cPrefDefaultGeneralCheckNewVersion
        ' Each general flag in this run is tested on its own. A file that stores only some of them
        ' keeps those and gets defaults for the rest, and no check here makes the resulting mix
        ' consistent.
        If Not gPreferences.general.pfileManagerOnStartupSpecified Then gPreferences.general.fileManagerOnStartup = cPrefDefaultGeneralFileManagerOnStartup
        If Not gPreferences.general.preceiveOkMapRemoteDataOnStartupSpecified Then gPreferences.general.receiveOkMapRemoteDataOnStartup = cPrefDefaultGeneralReceiveOkMapRemoteDataOnStartup
        If Not gPreferences.general.pGPSWithProprietaryProtocolSpecified Then gPreferences.general.GPSWithProprietaryProtocol = cPrefDefaultGeneralGPSWithProprietaryProtocol
        If Not gPreferences.general.pmapSettingsOnLoadSpecified Then gPreferences.general.mapSettingsOnLoad = cPrefDefaultGeneralMapSettingsOnLoad
        If Not gPreferences.general.paskBeforeExitSpecified Then gPreferences.general.askBeforeExit = cPrefDefaultGeneralAskBeforeExit
        ' A stored False for undoRedoOnGpxChanges survives as long as
        ' pundoRedoOnGpxChangesSpecified is True. Only a False flag lets the default overwrite the
        ' field.
        If Not gPreferences.general.pundoRedoOnGpxChangesSpecified Then gPreferences.general.undoRedoOnGpxChanges = cPrefDefaultGeneralUndoRedoOnGpxChanges
        ' String settings use the = "" test. This catches both Nothing and an empty string, so a
        ' setting saved as empty text cannot persist and always comes back as the default.
        If gPreferences.general.behaviorOnFileOutsideChanged = "" Then gPreferences.general.behaviorOnFileOutsideChanged = cPrefDefaultGeneralBehaviorOnFileOutsideChanged
        ' This uses the same = "" test as the line above. Any non-empty text is kept, including
        ' text no other code recognises, because nothing here compares it with a set of allowed
        ' values.
        If gPreferences.general.behaviorOnLoadingGpx = "" Then gPreferences.general.behaviorOnLoadingGpx = cPrefDefaultGeneralBehaviorOnLoadingGpx
        ' The three viewDegree settings are tested one by one. A file that stores viewDegree but
        ' not viewDegree2 or viewDegree3 ends up with one saved value and two defaults.
        If Not gPreferences.general.pviewDegreeSpecified Then gPreferences.general.viewDegree = cPrefDefaultGeneralViewDegree
        If Not gPreferences.general.pviewDegree2Specified Then gPreferences.general.viewDegree2 = cPrefDefaultGeneralViewDegree2
        If Not gPreferences.general.pviewDegree3Specified Then gPreferences.general.viewDegree3 = cPrefDefaultGeneralViewDegree3
        ' defBoxCoordTab is a value type, so only its Specified flag decides. When the flag is
        ' False, the field's type default is overwritten with the constant.
        If Not gPreferences.general.pdefBoxCoordTabSpecified Then gPreferences.general.defBoxCoordTab = cPrefDefaultGeneralDefBoxCoordTab
        ' The two hemisphere defaults are strings and each is filled separately. A saved
        ' north/south value can be combined with a default east/west value, and the reverse is
        ' also possible.
        If gPreferences.general.defNorthSouth = "" Then gPreferences.general.defNorthSouth = cPrefDefaultGeneralDefNorthSouth
        If gPreferences.general.defEastWest = "" Then gPreferences.general.defEastWest = cPrefDefaultGeneralDefEastWest
        ' The five viewDecimal counts are filled independently. None is derived from another, so a
        ' saved value for one does not change the default chosen for the others.
        If Not gPreferences.general.pviewDecimalDegSpecified Then gPreferences.general.viewDecimalDeg = cPrefDefaultGeneralViewDecimalDeg
        If Not gPreferences.general.pviewDecimalMinSpecified Then gPreferences.general.viewDecimalMin = cPrefDefaultGeneralViewDecimalMin
        If Not gPreferences.general.pviewDecimalSecSpecified Then gPreferences.general.viewDecimalSec = cPrefDefaultGeneralViewDecimalSec
        If Not gPreferences.general.pviewDecimalRadSpecified Then gPreferences.general.viewDecimalRad = cPrefDefaultGeneralViewDecimalRad
        If Not gPreferences.general.pviewDecimalMetSpecified Then gPreferences.general.viewDecimalMet = cPrefDefaultGeneralViewDecimalMet
        ' Home latitude and longitude are filled separately. If only homeLat was saved, homeLon
        ' takes cPrefDefaultGeneralHomeLon, and the home point pairs a saved latitude with a
        ' default longitude.
        If Not gPreferences.general.phomeLatSpecified Then gPreferences.general.homeLat = cPrefDefaultGeneralHomeLat
        If Not gPreferences.general.phomeLonSpecified Then gPreferences.general.homeLon = cPrefDefaultGeneralHomeLon
        ' theme uses the = "" test, so a missing theme name and an empty one both become
        ' cPrefDefaultGeneralTheme.
        If gPreferences.general.theme = "" Then gPreferences.general.theme = cPrefDefaultGeneralTheme
        ' Reference-type settings such as colors are tested with IsNothing. An object that exists
        ' but is empty counts as present and is kept.
        If IsNothing(gPreferences.general.gridLon.line.color) Then gPreferences.general.gridLon.line.color = cPrefDefaultGeneralGridLonlineColor
        ' The width is checked through pwidthSpecified and not IsNothing, because width is a value
        ' type. A file with a saved color but no saved width keeps the color and takes the default
        ' width.
        If Not gPreferences.general.gridLon.line.pwidthSpecified Then gPreferences.general.gridLon.line.width = cPrefDefaultGeneralGridLonlineWidth
        ' The latitude grid repeats the two checks of the longitude grid. gridLat and gridLat.line
        ' must already exist, or the first member access on this line throws.
        If IsNothing(gPreferences.general.gridLat.line.color) Then gPreferences.general.gridLat.line.color = cPrefDefaultGeneralGridLatlineColor
        If Not gPreferences.general.gridLat.line.pwidthSpecified Then gPreferences.general.gridLat.line.width = cPrefDefaultGeneralGridLatlineWidth
        ' The standard longitude and latitude grid lines use the same color-then-width pair. Each
        ' pair is separate from the plain grid lines above, with its own constants.
        If IsNothing(gPreferences.general.gridStdLon.line.color) Then gPreferences.general.gridStdLon.line.color = cPrefDefaultGeneralGridStdLonLineColor
        If Not gPreferences.general.gridStdLon.line.pwidthSpecified Then gPreferences.general.gridStdLon.line.width = cPrefDefaultGeneralGridStdLonLineWidth
        If IsNothing(gPreferences.general.gridStdLat.line.color) Then gPreferences.general.gridStdLat.line.color = cPrefDefaultGeneralGridStdLatLineColor
        If Not gPreferences.general.gridStdLat.line.pwidthSpecified Then gPreferences.general.gridStdLat.line.width = cPrefDefaultGeneralGridStdLatLineWidth
        ' Label fill and label text colors are defaulted one at a time. A saved fill color can
        ' therefore sit next to a default text color, and no contrast check is made here.
        If IsNothing(gPreferences.general.gridLonLatLab.fill.color) Then gPreferences.general.gridLonLatLab.fill.color = cPrefDefaultGeneralGridLonLatLabFillColor
        If IsNothing(gPreferences.general.gridLonLatLab.text.color) Then gPreferences.general.gridLonLatLab.text.color = cPrefDefaultGeneralGridLonLatLabTextColor
        ' Only the font face is tested, but the whole font object is replaced. A saved font with
        ' no face therefore also loses its own size and style, which are reset to the default
        ' font's values.
        If IsNothing(gPreferences.general.gridLonLatLab.text.font.family.face) Then gPreferences.general.gridLonLatLab.text.font = cPrefDefaultGeneralGridLonLatLabTextFont
        ' gridLonLatCoordFormat is a value type checked by its Specified flag. It does not depend
        ' on the font replacement on the line above.
        If Not gPreferences.general.pgridLonLatCoordFormatSpecified Then gPreferences.general.gridLonLatCoordFormat = cPrefDefaultGeneralGridLonLatCoordFormat
        ' The north and east grid lines follow the same pair of checks, IsNothing for the color
        ' and pwidthSpecified for the width, each with its own constant.
        If IsNothing(gPreferences.general.gridNorth.line.color) Then gPreferences.general.gridNorth.line.color = cPrefDefaultGeneralGridNorthLineColor
        If Not gPreferences.general.gridNorth.line.pwidthSpecified Then gPreferences.general.gridNorth.line.width = cPrefDefaultGeneralGridNorthLineWidth
        If IsNothing(gPreferences.general.gridEast.line.color) Then gPreferences.general.gridEast.line.color = cPrefDefaultGeneralGridEastLineColor
        If Not gPreferences.general.gridEast.line.pwidthSpecified Then gPreferences.general.gridEast.line.width = cPrefDefaultGeneralGridEastLineWidth
        ' gridMetLab mirrors gridLonLatLab: fill color, text color, and then a font that is
        ' replaced as a whole when its face is Nothing.
        If IsNothing(gPreferences.general.gridMetLab.fill.color) Then gPreferences.general.gridMetLab.fill.color = cPrefDefaultGeneralGridMetLabFillColor
        If IsNothing(gPreferences.general.gridMetLab.text.color) Then gPreferences.general.gridMetLab.text.color = cPrefDefaultGeneralGridMetLabTextColor
        If IsNothing(gPreferences.general.gridMetLab.text.font.family.face) Then gPreferences.general.gridMetLab.text.font = cPrefDefaultGeneralGridMetLabTextFont
        ' customColors is replaced only when it is Nothing. An object that exists but holds no
        ' colors is kept, unlike the directory and format lists further down, where Count = 0 also
        ' counts as missing.
        If IsNothing(gPreferences.general.customColors) Then gPreferences.general.customColors = cPrefDefaultGeneralCustomcolors
        ' statusBarMode is the last general setting. The review block that follows uses fixed
        ' literals instead of cPrefDefault constants.
        If Not gPreferences.general.pstatusBarModeSpecified Then gPreferences.general.statusBarMode = cPrefDefaultGeneralStatusbarMode
        ' The review counters start from fixed literals rather than from cPrefDefault constants:
        ' zero startups, no real use recorded, and the type's default value for the last prompt
        ' date.
        If Not gPreferences.review.pstartupCountSpecified Then gPreferences.review.startupCount = 0
        ' realUse is set to False directly, so a file with no review data starts with this flag
        ' off no matter what any constant holds.
        If Not gPreferences.review.prealUseSpecified Then gPreferences.review.realUse = False
        If Not gPreferences.review.plastPromptDateSpecified Then gPreferences.review.lastPromptDate = Nothing

        ' Each view flag below is filled only through its own Specified flag. A file that stores
        ' some of them keeps those, and the rest come from the matching cPrefDefaultView
        ' constants.
        If Not gPreferences.view.pviewNavProxCircleSpecified Then gPreferences.view.viewNavProxCircle = cPrefDefaultViewViewNavProxCircle
        If Not gPreferences.view.pviewNavBearingSpecified Then gPreferences.view.viewNavBearing = cPrefDefaultViewViewNavBearing
        If Not gPreferences.view.pviewMapsBoundsSpecified Then gPreferences.view.viewMapsBounds = cPrefDefaultViewViewMapsBounds
        If Not gPreferences.view.pviewMapsLabSpecified Then gPreferences.view.viewMapsLab = cPrefDefaultViewViewMapsLab
        ' viewGpxBounds and viewGpxLab are defaulted separately, as are the map pair above and the
        ' DEM pair below. A saved value for one member of a pair does not affect the other.
        If Not gPreferences.view.pviewGpxBoundsSpecified Then gPreferences.view.viewGpxBounds = cPrefDefaultViewViewGpxBounds
        If Not gPreferences.view.pviewGpxLabSpecified Then gPreferences.view.viewGpxLab = cPrefDefaultViewViewGpxLab
        If Not gPreferences.view.pviewDemBoundsSpecified Then gPreferences.view.viewDemBounds = cPrefDefaultViewViewDemBounds
        If Not gPreferences.view.pviewDemLabSpecified Then gPreferences.view.viewDemLab = cPrefDefaultViewViewDemLab
        ' viewNorth and viewScale are independent of the bounds and label flags around them. Each
        ' is filled only when its own flag is False.
        If Not gPreferences.view.pviewNorthSpecified Then gPreferences.view.viewNorth = cPrefDefaultViewViewNorth
        If Not gPreferences.view.pviewScaleSpecified Then gPreferences.view.viewScale = cPrefDefaultViewViewScale
        ' The waypoint flag and the waypoint proximity-circle flag are separate. A saved
        ' viewWaypoints keeps its value while viewWaypointsProxCircle can still come from the
        ' default.
        If Not gPreferences.view.pviewWaypointsSpecified Then gPreferences.view.viewWaypoints = cPrefDefaultViewViewWaypoints
        If Not gPreferences.view.pviewWaypointsProxCircleSpecified Then gPreferences.view.viewWaypointsProxCircle = cPrefDefaultViewViewWaypointsProxCircle
        If Not gPreferences.view.pviewRoutesSpecified Then gPreferences.view.viewRoutes = cPrefDefaultViewViewRoutes
        If Not gPreferences.view.pviewRoutesWptProxCircleSpecified Then gPreferences.view.viewRoutesWptProxCircle = cPrefDefaultViewViewRoutesWptProxCircle
        ' Track display is split across five flags: tracks, position, proximity circle, band and
        ' bearing. Together with viewTracksLab further down, each one is defaulted on its own.
        If Not gPreferences.view.pviewTracksSpecified Then gPreferences.view.viewTracks = cPrefDefaultViewViewTracks
        If Not gPreferences.view.pviewTracksPosSpecified Then gPreferences.view.viewTracksPos = cPrefDefaultViewViewTracksPos
        If Not gPreferences.view.pviewTracksProxCircleSpecified Then gPreferences.view.viewTracksProxCircle = cPrefDefaultViewViewTracksProxCircle
        If Not gPreferences.view.pviewTracksBandSpecified Then gPreferences.view.viewTracksBand = cPrefDefaultViewViewTracksBand
        If Not gPreferences.view.pviewTracksBearingSpecified Then gPreferences.view.viewTracksBearing = cPrefDefaultViewViewTracksBearing


        ' The label flags for waypoints, routes and tracks are kept apart from the flags that show
        ' the objects. Each object/label pair can therefore combine a saved value with a default.
        If Not gPreferences.view.pviewWaypointsLabSpecified Then gPreferences.view.viewWaypointsLab = cPrefDefaultViewViewWaypointsLab
        If Not gPreferences.view.pviewRoutesLabSpecified Then gPreferences.view.viewRoutesLab = cPrefDefaultViewViewRoutesLab
        If Not gPreferences.view.pviewTracksLabSpecified Then gPreferences.view.viewTracksLab = cPrefDefaultViewViewTracksLab

        ' Toponyms, photos, map icons and map comments each have one display flag, and each is
        ' filled independently of the others.
        If Not gPreferences.view.pviewToponymsSpecified Then gPreferences.view.viewToponyms = cPrefDefaultViewViewToponyms
        If Not gPreferences.view.pviewPhotosSpecified Then gPreferences.view.viewPhotos = cPrefDefaultViewViewPhotos
        If Not gPreferences.view.pviewMapIconsSpecified Then gPreferences.view.viewMapIcons = cPrefDefaultViewViewMapIcons
        If Not gPreferences.view.pviewMapCommentsSpecified Then gPreferences.view.viewMapComments = cPrefDefaultViewViewMapComments
        ' viewVectData and viewVectLab form another data/label pair, with the same independent
        ' filling as the pairs above.
        If Not gPreferences.view.pviewVectDataSpecified Then gPreferences.view.viewVectData = cPrefDefaultViewViewVectData
        If Not gPreferences.view.pviewVectLabSpecified Then gPreferences.view.viewVectLab = cPrefDefaultViewViewVectLab
        ' The grid flags come in triples: main grid, sub-grid and labels. Each member of a triple
        ' is filled alone, so viewGridLatLonSub can take its default while viewGridLatLon keeps a
        ' saved value.
        If Not gPreferences.view.pviewGridLatLonSpecified Then gPreferences.view.viewGridLatLon = cPrefDefaultViewViewGridLatLon
        If Not gPreferences.view.pviewGridLatLonSubSpecified Then gPreferences.view.viewGridLatLonSub = cPrefDefaultViewViewGridLatLonSub
        If Not gPreferences.view.pviewGridLatLonLabSpecified Then gPreferences.view.viewGridLatLonLab = cPrefDefaultViewViewGridLatLonLab
        ' The second grid triple works the same way as the first, with separate constants for the
        ' main grid, the sub-grid and the labels.
        If Not gPreferences.view.pviewGridMetSpecified Then gPreferences.view.viewGridMet = cPrefDefaultViewViewGridMet
        If Not gPreferences.view.pviewGridMetSubSpecified Then gPreferences.view.viewGridMetSub = cPrefDefaultViewViewGridMetSub
        If Not gPreferences.view.pviewGridMetLabSpecified Then gPreferences.view.viewGridMetLab = cPrefDefaultViewViewGridMetLab
        ' The web grid flags mirror the map grid flags above, but they are separate fields with
        ' their own defaults. Saving one set does not fill the other.
        If Not gPreferences.view.pviewWebGridLatLonSpecified Then gPreferences.view.viewWebGridLatLon = cPrefDefaultViewViewWebGridLatLon
        If Not gPreferences.view.pviewWebGridLatLonSubSpecified Then gPreferences.view.viewWebGridLatLonSub = cPrefDefaultViewViewWebGridLatLonSub
        If Not gPreferences.view.pviewWebGridLatLonLabSpecified Then gPreferences.view.viewWebGridLatLonLab = cPrefDefaultViewViewWebGridLatLonLab
        If Not gPreferences.view.pviewWebGridMetSpecified Then gPreferences.view.viewWebGridMet = cPrefDefaultViewViewWebGridMet
        If Not gPreferences.view.pviewWebGridMetSubSpecified Then gPreferences.view.viewWebGridMetSub = cPrefDefaultViewViewWebGridMetSub
        If Not gPreferences.view.pviewWebGridMetLabSpecified Then gPreferences.view.viewWebGridMetLab = cPrefDefaultViewViewWebGridMetLab
        ' These two constants lack the repeated "View" found in the neighbouring names, but the
        ' fill rule is the same Specified test.
        If Not gPreferences.view.pviewDistanceLabSpecified Then gPreferences.view.viewDistanceLab = cPrefDefaultViewDistanceLab
        If Not gPreferences.view.pviewAreaLabSpecified Then gPreferences.view.viewAreaLab = cPrefDefaultViewAreaLab
        ' viewGeoRef, viewAutoInfo, viewLockObjOnMap and viewCenterMapOnNav close the view
        ' section. Each one is filled only when its own flag is False.
        If Not gPreferences.view.pviewGeoRefSpecified Then gPreferences.view.viewGeoRef = cPrefDefaultViewViewGeoRef
        If Not gPreferences.view.pviewAutoInfoSpecified Then gPreferences.view.viewAutoInfo = cPrefDefaultViewViewAutoInfo
        If Not gPreferences.view.pviewLockObjOnMapSpecified Then gPreferences.view.viewLockObjOnMap = cPrefDefaultViewViewLockObjOnMap
        If Not gPreferences.view.pviewCenterMapOnNavSpecified Then gPreferences.view.viewCenterMapOnNav = cPrefDefaultViewViewCenterMapOnNav

        ' if there are older versions
        If IsNothing(gPreferences.maps.mapDirCollection) OrElse gPreferences.maps.mapDirCollection.Count = 0 Then
            ' An empty list is treated the same as a missing one. If a user removes every map
            ' directory, the single default directory comes back at the next startup. The new list
            ' holds exactly one entry.
            gPreferences.maps.mapDirCollection = New XsdPreferences.dirTypeCollection() From {New XsdPreferences.dirType With {.directory = cPrefDefaultMapsMapDirDirectory, .includeSubdirectories = cPrefDefaultMapsMapDirIncludeSubdirectories}}
        End If
        ' Only the list itself is checked. The entries of an existing non-empty list are not
        ' inspected, so each one is kept as loaded.
        If IsNothing(gPreferences.maps.fileFormatCollection) OrElse gPreferences.maps.fileFormatCollection.Count = 0 Then
            ' As with the directories, an empty format list is replaced by a list that holds only
            ' the default format.
            gPreferences.maps.fileFormatCollection = New XsdPreferences.fileFormatCollection() From {cPrefDefaultMapsFileFormat}
        End If
        ' The maps section uses the same tests as the grids: IsNothing for colors, pwidthSpecified
        ' for widths, and a face check that replaces the whole font.
        If IsNothing(gPreferences.maps.line.color) Then gPreferences.maps.line.color = cPrefDefaultMapsLineColor
        If Not gPreferences.maps.line.pwidthSpecified Then gPreferences.maps.line.width = cPrefDefaultMapsLineWidth
        If IsNothing(gPreferences.maps.text.color) Then gPreferences.maps.text.color = cPrefDefaultMapsTextColor
        If IsNothing(gPreferences.maps.text.font.family.face) Then gPreferences.maps.text.font = cPrefDefaultMapsTextFont
        ' northBitmap uses = "", so an empty path is replaced. Compare the route, track and other
        ' position bitmaps further down, which are tested with IsNothing only.
        If gPreferences.maps.northBitmap = "" Then gPreferences.maps.northBitmap = cPrefDefaultMapsNorthBitmap
        ' The scale's font and color are filled in the opposite order from other sections. Each
        ' check reads and writes a different field, so the order does not change the result.
        If IsNothing(gPreferences.maps.scale.text.font.family.face) Then gPreferences.maps.scale.text.font = cPrefDefaultMapsScaleTextFont
        If IsNothing(gPreferences.maps.scale.text.color) Then gPreferences.maps.scale.text.color = cPrefDefaultMapsScaleTextColor
        If IsNothing(gPreferences.maps.compassColor) Then gPreferences.maps.compassColor = cPrefDefaultMapsCompassColor
        ' objScalePercent and forceDPI are filled independently. A file that saved a DPI value but
        ' no scale percent pairs the saved DPI with the default percentage.
        If Not gPreferences.maps.pobjScalePercentSpecified Then gPreferences.maps.objScalePercent = cPrefDefaultMapsObjScalePercent
        If Not gPreferences.maps.pforceDPISpecified Then gPreferences.maps.forceDPI = cPrefDefaultMapsForceDPI
        ' passwordEkmz uses IsNothing, so an empty string stored in the file stays empty and does
        ' not become cPrefDefaultMapsPasswordEkmz.
        If IsNothing(gPreferences.maps.passwordEkmz) Then gPreferences.maps.passwordEkmz = cPrefDefaultMapsPasswordEkmz

        ' Existing layers are never inspected. A list with at least one layer is left exactly as
        ' loaded, whatever the type, map, opacity or zIndex of its entries.
        If IsNothing(gPreferences.webMaps.loadMapCollection) OrElse gPreferences.webMaps.loadMapCollection.Count = 0 Then
            ' A missing or empty layer list becomes a single layer whose type, map, opacity and
            ' zIndex all come from the defaults.
            gPreferences.webMaps.loadMapCollection = New XsdPreferences.loadMapTypeCollection() From {New XsdPreferences.loadMapType With {.type = cPrefDefaultWebMapsType, .map = cPrefDefaultWebMapsMap, .opacity = cPrefDefaultWebMapsOpacity, .zIndex = cPrefDefaultWebMapsZIndex}}
        End If
        ' Because the test includes Count = 0, a user who removes every API key group gets all
        ' three default groups back the next time this runs.
        If IsNothing(gPreferences.webMaps.apiKeysCollection) OrElse gPreferences.webMaps.apiKeysCollection.Count = 0 Then
            ' A new collection is assigned before the three AddApiKeyGroup calls, and the groups
            ' are added in the order 1, 2, 3. Any keys already in a non-empty collection are never
            ' merged with these defaults.
            gPreferences.webMaps.apiKeysCollection = New XsdPreferences.apiKeysTypeCollection
            ' Each default group is added through AddApiKeyGroup rather than through a collection
            ' initializer. The three calls run only in this branch, that is, when the list was
            ' missing or empty.
            AddApiKeyGroup(cPrefDefaultWebMapsApiKeys1)
            AddApiKeyGroup(cPrefDefaultWebMapsApiKeys2)
            AddApiKeyGroup(cPrefDefaultWebMapsApiKeys3)
        End If
        ' Preview zoom, tile caching and the cache size limit are each filled on their own. A
        ' saved False for EnableTileCaching does not stop TileCacheMaxSizeMB from taking its
        ' default.
        If Not gPreferences.webMaps.ppreviewZoomSpecified Then gPreferences.webMaps.previewZoom = cPrefDefaultWebMapsPreviewZoom
        If Not gPreferences.webMaps.pEnableTileCachingSpecified Then gPreferences.webMaps.EnableTileCaching = cPrefDefaultWebMapsEnableTileCaching
        ' TileCacheMaxSizeMB is filled whatever EnableTileCaching holds, because no check here
        ' links the two settings.
        If Not gPreferences.webMaps.pTileCacheMaxSizeMBSpecified Then gPreferences.webMaps.TileCacheMaxSizeMB = cPrefDefaultWebMapsTileCacheMaxSizeMB

        ' tilImageFormat is a reference type tested with IsNothing. tilJpegQuality on the next
        ' line is filled even when a different format was saved, because nothing links the two.
        If IsNothing(gPreferences.tiling.tilImageFormat) Then gPreferences.tiling.tilImageFormat = cPrefDefaultTilingTilImageFormat
        If Not gPreferences.tiling.ptilJpegQualitySpecified Then gPreferences.tiling.tilJpegQuality = cPrefDefaultTilingTilJpegQuality
        ' tilScaleJnx is tested with IsNothing as well, so an existing value of any content is
        ' kept.
        If IsNothing(gPreferences.tiling.tilScaleJnx) Then gPreferences.tiling.tilScaleJnx = cPrefDefaultTilingTilScaleJnx
        ' Transparency and draw order are value types. Each takes its default only when its own
        ' Specified flag is False.
        If Not gPreferences.tiling.ptilTransparencySpecified Then gPreferences.tiling.tilTransparency = cPrefDefaultTilingTilTransparency
        If Not gPreferences.tiling.ptilDrawOrderSpecified Then gPreferences.tiling.tilDrawOrder = cPrefDefaultTilingTilDrawOrder
        ' The minimum zoom and the maximum zoom are filled independently. No check here keeps the
        ' minimum at or below the maximum when only one of them was saved.
        If Not gPreferences.tiling.ptilZoomMinSpecified Then gPreferences.tiling.tilZoomMin = cPrefDefaultTilingTilZoomMin
        If Not gPreferences.tiling.ptilZoomMaxSpecified Then gPreferences.tiling.tilZoomMax = cPrefDefaultTilingTilZoomMax
        If IsNothing(gPreferences.tiling.tilResizeFilter) Then gPreferences.tiling.tilResizeFilter = cPrefDefaultTilingTilResizeFilter
        ' The maximum tile count is a value type with a Specified flag. It is not compared with
        ' the zoom range filled above.
        If Not gPreferences.tiling.ptilGarminMaxTilesSpecified Then gPreferences.tiling.tilGarminMaxTiles = cPrefDefaultTilingTilGarminMaxTiles

        ' demAv gets a subdirectory option, priority, interpolation, line and text settings. demNa
        ' below gets only line and text settings in this method.
        If Not gPreferences.demAv.pdirectoryOthersSubdirSpecified Then gPreferences.demAv.directoryOthersSubdir = cPrefDefaultDemAvDirectoryOthersSubdir
        ' priority and interpolation use IsNothing, so any loaded object is kept. This method
        ' checks them only for presence, never for content.
        If IsNothing(gPreferences.demAv.priority) Then gPreferences.demAv.priority = cPrefDefaultDemAvPriority
        If IsNothing(gPreferences.demAv.interpolation) Then gPreferences.demAv.interpolation = cPrefDefaultDemAvInterpolation
        ' The demAv line and text settings follow the usual pattern: color by IsNothing, width by
        ' pwidthSpecified, and the whole font when the face is missing.
        If IsNothing(gPreferences.demAv.line.color) Then gPreferences.demAv.line.color = cPrefDefaultDemAvLineColor
        If Not gPreferences.demAv.line.pwidthSpecified Then gPreferences.demAv.line.width = cPrefDefaultDemAvLineWidth
        If IsNothing(gPreferences.demAv.text.color) Then gPreferences.demAv.text.color = cPrefDefaultDemAvTextColor
        If IsNothing(gPreferences.demAv.text.font.family.face) Then gPreferences.demAv.text.font = cPrefDefaultDemAvTextFont
        ' demNa has its own constants for each of these four values, separate from demAv, so the
        ' two DEM styles can differ.
        If IsNothing(gPreferences.demNa.line.color) Then gPreferences.demNa.line.color = cPrefDefaultDemNaLineColor
        If Not gPreferences.demNa.line.pwidthSpecified Then gPreferences.demNa.line.width = cPrefDefaultDemNaLineWidth
        If IsNothing(gPreferences.demNa.text.color) Then gPreferences.demNa.text.color = cPrefDefaultDemNaTextColor
        If IsNothing(gPreferences.demNa.text.font.family.face) Then gPreferences.demNa.text.font = cPrefDefaultDemNaTextFont

        ' The initial directories use IsNothing, not = "". An empty directory string loaded from
        ' the file therefore counts as present and is kept.
        If IsNothing(gPreferences.initDir.okp) Then gPreferences.initDir.okp = cPrefDefaultInitDirOkp
        If IsNothing(gPreferences.initDir.map) Then gPreferences.initDir.map = cPrefDefaultInitDirMap
        If IsNothing(gPreferences.initDir.gpx) Then gPreferences.initDir.gpx = cPrefDefaultInitDirGpx
        If IsNothing(gPreferences.initDir.top) Then gPreferences.initDir.top = cPrefDefaultInitDirTop
        If IsNothing(gPreferences.initDir.pho) Then gPreferences.initDir.pho = cPrefDefaultInitDirPho
        If IsNothing(gPreferences.initDir.shp) Then gPreferences.initDir.shp = cPrefDefaultInitDirShp
        If IsNothing(gPreferences.initDir.iex) Then gPreferences.initDir.iex = cPrefDefaultInitDirIex

        ' This follows the same rule as the map directories: a missing or empty list becomes one
        ' default directory with its include-subdirectories flag.
        If IsNothing(gPreferences.gpx.gpxDirCollection) OrElse gPreferences.gpx.gpxDirCollection.Count = 0 Then
            ' A new dirTypeCollection is built here and not shared with the maps list, so later
            ' edits to one directory list do not touch the other.
            gPreferences.gpx.gpxDirCollection = New XsdPreferences.dirTypeCollection() From {New XsdPreferences.dirType With {.directory = cPrefDefaultGpxGpxDirDirectory, .includeSubdirectories = cPrefDefaultGpxGpxDirIncludeSubdirectories}}
        End If
        ' The condition and the assignment share one line. An empty GPX format list is replaced by
        ' a list holding only the default format.
        If IsNothing(gPreferences.gpx.fileFormatCollection) OrElse gPreferences.gpx.fileFormatCollection.Count = 0 Then gPreferences.gpx.fileFormatCollection = New XsdPreferences.fileFormatCollection() From {cPrefDefaultGpxFileFormat}
        ' actionGpx is a value type with a Specified flag. It is filled before the GPX line and
        ' text settings but does not depend on them.
        If Not gPreferences.gpx.pactionGpxSpecified Then gPreferences.gpx.actionGpx = cPrefDefaultGpxActionGpx
        If IsNothing(gPreferences.gpx.line.color) Then gPreferences.gpx.line.color = cPrefDefaultgpxLineColor
        If Not gPreferences.gpx.line.pwidthSpecified Then gPreferences.gpx.line.width = cPrefDefaultgpxLineWidth
        If IsNothing(gPreferences.gpx.text.color) Then gPreferences.gpx.text.color = cPrefDefaultgpxTextColor
        If IsNothing(gPreferences.gpx.text.font.family.face) Then gPreferences.gpx.text.font = cPrefDefaultgpxTextFont
        ' Waypoints, routes, tracks and vector objects each have their own nameMaxLen constant. No
        ' shared maximum links them in this method.
        If Not gPreferences.waypoint.pnameMaxLenSpecified Then gPreferences.waypoint.nameMaxLen = cPrefDefaultWaypointNameMaxLen
        ' The waypoint bitmap uses = "", so an empty path is replaced with the default, unlike the
        ' route bitmap tested further down.
        If gPreferences.waypoint.posBitmap = "" Then gPreferences.waypoint.posBitmap = cPrefDefaultWaypointPosBitmap
        ' A proximity circle has three independent parts: width in meters, fill color and fill
        ' opacity. Each one is filled only if that part alone is missing.
        If Not gPreferences.waypoint.proxCircle.pwidthMetersSpecified Then gPreferences.waypoint.proxCircle.widthMeters = cPrefDefaultWaypointProxCircleWidthMeters
        If IsNothing(gPreferences.waypoint.proxCircle.fill.color) Then gPreferences.waypoint.proxCircle.fill.color = cPrefDefaultWaypointProxCircleFillColor
        If Not gPreferences.waypoint.proxCircle.fill.popacitySpecified Then gPreferences.waypoint.proxCircle.fill.opacity = cPrefDefaultWaypointProxCircleFillOpacity
        ' soundDistance and showCluster are value types filled through their own Specified flags.
        If Not gPreferences.waypoint.psoundDistanceSpecified Then gPreferences.waypoint.soundDistance = cPrefDefaultWaypointSoundDistance
        If Not gPreferences.waypoint.pshowClusterSpecified Then gPreferences.waypoint.showCluster = cPrefDefaultWaypointShowCluster
        ' The waypoint text color and font are filled last in this group. The font is replaced as
        ' a whole when its face is Nothing.
        If IsNothing(gPreferences.waypoint.text.color) Then gPreferences.waypoint.text.color = cPrefDefaultWaypointTextColor
        If IsNothing(gPreferences.waypoint.text.font.family.face) Then gPreferences.waypoint.text.font = cPrefDefaultWaypointTextFont
        ' Route settings repeat the waypoint layout with separate constants: name length, bitmap,
        ' proximity circle, line and text.
        If Not gPreferences.route.pnameMaxLenSpecified Then gPreferences.route.nameMaxLen = cPrefDefaultRouteNameMaxLen
        ' Unlike the waypoint bitmap above, this test is IsNothing only, so an empty route bitmap
        ' path is kept rather than replaced. The track, photo, map icon, georef, routing and
        ' navigation bitmaps follow this same rule.
        If IsNothing(gPreferences.route.posBitmap) Then gPreferences.route.posBitmap = cPrefDefaultRoutePosBitmap
        ' The route proximity circle needs route.proxCircle and route.proxCircle.fill to exist
        ' before these lines run.
        If Not gPreferences.route.proxCircle.pwidthMetersSpecified Then gPreferences.route.proxCircle.widthMeters = cPrefDefaultRouteProxCircleWidthMeters
        If IsNothing(gPreferences.route.proxCircle.fill.color) Then gPreferences.route.proxCircle.fill.color = cPrefDefaultRouteProxCircleFillColor
        If Not gPreferences.route.proxCircle.fill.popacitySpecified Then gPreferences.route.proxCircle.fill.opacity = cPrefDefaultRouteProxCircleFillOpacity
        ' The route line color and width are filled separately, so a saved color can pair with a
        ' default width.
        If IsNothing(gPreferences.route.line.color) Then gPreferences.route.line.color = cPrefDefaultRouteLineColor
        If Not gPreferences.route.line.pwidthSpecified Then gPreferences.route.line.width = cPrefDefaultRouteLineWidth
        If IsNothing(gPreferences.route.text.color) Then gPreferences.route.text.color = cPrefDefaultRouteTextColor
        If IsNothing(gPreferences.route.text.font.family.face) Then gPreferences.route.text.font = cPrefDefaultRouteTextFont
        ' Track settings have more parts than routes: an end bitmap, line, text, proximity circle,
        ' band, bearing line and several numeric options.
        If Not gPreferences.track.pnameMaxLenSpecified Then gPreferences.track.nameMaxLen = cPrefDefaultTrackNameMaxLen
        If IsNothing(gPreferences.track.endPosBitmap) Then gPreferences.track.endPosBitmap = cPrefDefaultTrackEndPosBitmap
        If IsNothing(gPreferences.track.line.color) Then gPreferences.track.line.color = cPrefDefaultTrackLineColor
        If Not gPreferences.track.line.pwidthSpecified Then gPreferences.track.line.width = cPrefDefaultTrackLineWidth
        If IsNothing(gPreferences.track.text.color) Then gPreferences.track.text.color = cPrefDefaultTrackTextColor
        If IsNothing(gPreferences.track.text.font.family.face) Then gPreferences.track.text.font = cPrefDefaultTrackTextFont
        ' The track proximity circle and the track band have the same shape, a width in meters
        ' plus a fill with color and opacity, but each uses its own constants.
        If Not gPreferences.track.proxCircle.pwidthMetersSpecified Then gPreferences.track.proxCircle.widthMeters = cPrefDefaultTrackProxCircleWidthMeters
        If IsNothing(gPreferences.track.proxCircle.fill.color) Then gPreferences.track.proxCircle.fill.color = cPrefDefaultTrackProxCircleFillColor
        If Not gPreferences.track.proxCircle.fill.popacitySpecified Then gPreferences.track.proxCircle.fill.opacity = cPrefDefaultTrackProxCircleFillOpacity
        ' The band's width, fill color and fill opacity are filled independently of the proximity
        ' circle above.
        If Not gPreferences.track.band.pwidthMetersSpecified Then gPreferences.track.band.widthMeters = cPrefDefaultTrackBandWidthMeters
        If IsNothing(gPreferences.track.band.fill.color) Then gPreferences.track.band.fill.color = cPrefDefaultTrackBandFillColor
        If Not gPreferences.track.band.fill.popacitySpecified Then gPreferences.track.band.fill.opacity = cPrefDefaultTrackBandFillOpacity
        ' The bearing line has a color and a width only, with no fill or text.
        If IsNothing(gPreferences.track.bearing.line.color) Then gPreferences.track.bearing.line.color = cPrefDefaultTrackBearingLineColor
        If Not gPreferences.track.bearing.line.pwidthSpecified Then gPreferences.track.bearing.line.width = cPrefDefaultTrackBearingLineWidth
        ' freeHandMeters is a Decimal. CDec makes the conversion explicit, because Option Strict
        ' On rejects implicit narrowing conversions into Decimal.
        If Not gPreferences.track.pfreeHandMetersSpecified Then gPreferences.track.freeHandMeters = CDec(cPrefDefaultTrackFreeHandMeters)
        ' coloringAccordingTo is tested with IsNothing, while slopeSolidColor on the next line is
        ' a value type checked by its Specified flag.
        If IsNothing(gPreferences.track.coloringAccordingTo) Then gPreferences.track.coloringAccordingTo = cPrefDefaultTrackColoringAccordingTo
        If Not gPreferences.track.pslopeSolidColorSpecified Then gPreferences.track.slopeSolidColor = cPrefDefaultTrackSlopeSolidColor
        ' simplifyTolerance and simplifyMaxPoints are filled separately. No check here makes them
        ' agree, so a saved tolerance can pair with a default point limit.
        If Not gPreferences.track.psimplifyToleranceSpecified Then gPreferences.track.simplifyTolerance = cPrefDefaultTrackSimplifyTolerance
        If Not gPreferences.track.psimplifyMaxPointsSpecified Then gPreferences.track.simplifyMaxPoints = cPrefDefaultTrackSimplifyMaxPoints
        ' Cluster points and cluster radius are independent. A file with only one of them keeps it
        ' and takes the default for the other.
        If Not gPreferences.track.pclusterPointsSpecified Then gPreferences.track.clusterPoints = cPrefDefaultTrackClusterPoints
        If Not gPreferences.track.pclusterRadiusSpecified Then gPreferences.track.clusterRadius = cPrefDefaultTrackClusterRadius
        ' pointsSpacing and smoothingPoints are the last track values, each filled through its own
        ' Specified flag.
        If Not gPreferences.track.ppointsSpacingSpecified Then gPreferences.track.pointsSpacing = cPrefDefaultTrackPointsSpacing
        If Not gPreferences.track.psmoothingPointsSpecified Then gPreferences.track.smoothingPoints = cPrefDefaultTrackSmoothingPoints
        ' In the statistics block, activity uses IsNothing and every numeric value uses a
        ' Specified flag. For example, a file with bodyWeight saved but no backpackWeight keeps
        ' the body weight and takes cPrefDefaultStatisticBackpackWeight.
        If IsNothing(gPreferences.statistic.activity) Then gPreferences.statistic.activity = cPrefDefaultStatisticActivity
        If Not gPreferences.statistic.pflatWalkSpeedSpecified Then gPreferences.statistic.flatWalkSpeed = cPrefDefaultStatisticFlatWalkSpeed
        If Not gPreferences.statistic.pbodyWeightSpecified Then gPreferences.statistic.bodyWeight = cPrefDefaultStatisticBodyWeight
        If Not gPreferences.statistic.pbackpackWeightSpecified Then gPreferences.statistic.backpackWeight = cPrefDefaultStatisticBackpackWeight
        ' Bike speed and bike weight are filled separately from the walking values above, so
        ' saving walking values leaves the bike values at their defaults.
        If Not gPreferences.statistic.pflatBikeSpeedSpecified Then gPreferences.statistic.flatBikeSpeed = cPrefDefaultStatisticFlatBikeSpeed
        If Not gPreferences.statistic.pbikeWeightSpecified Then gPreferences.statistic.bikeWeight = cPrefDefaultStatisticBikeWeight
        If Not gPreferences.statistic.paverageCarSpeedSpecified Then gPreferences.statistic.averageCarSpeed = cPrefDefaultStatisticAverageCarSpeed
        ' distanceForSlope, demResolution, maxObstacleDistance and woodlandPresence are value
        ' types with Specified flags. None is derived from another.
        If Not gPreferences.statistic.pdistanceForSlopeSpecified Then gPreferences.statistic.distanceForSlope = cPrefDefaultStatisticDistanceForSlope
        If Not gPreferences.statistic.pdemResolutionSpecified Then gPreferences.statistic.demResolution = cPrefDefaultStatisticDemResolution
        If Not gPreferences.statistic.pmaxObstacleDistanceSpecified Then gPreferences.statistic.maxObstacleDistance = cPrefDefaultStatisticMaxObstacleDistance
        If Not gPreferences.statistic.pwoodlandPresenceSpecified Then gPreferences.statistic.woodlandPresence = cPrefDefaultStatisticWoodlandPresence

        ' The altitude profile's proximity values for waypoints and toponyms are filled
        ' independently.
        If Not gPreferences.altProfile.pproximityWptSpecified Then gPreferences.altProfile.proximityWpt = cPrefDefaultAltProfileProximityWpt
        If Not gPreferences.altProfile.pproximityTopSpecified Then gPreferences.altProfile.proximityTop = cPrefDefaultAltProfileProximityTop
        ' gradientTop and gradientBottom are tested one by one, so one saved gradient color can
        ' pair with the other default.
        If IsNothing(gPreferences.altProfile.gradientTop) Then gPreferences.altProfile.gradientTop = cPrefDefaultAltProfileGradientTop
        If IsNothing(gPreferences.altProfile.gradientBottom) Then gPreferences.altProfile.gradientBottom = cPrefDefaultAltProfileGradientBottom
        ' The title's text color and font are filled like other text settings.
        ' altProfile.title.text must exist before this line.
        If IsNothing(gPreferences.altProfile.title.text.color) Then gPreferences.altProfile.title.text.color = cPrefDefaultAltProfileTitleTextColor
        If IsNothing(gPreferences.altProfile.title.text.font.family.face) Then gPreferences.altProfile.title.text.font = cPrefDefaultAltProfileTitleTextFont
        If IsNothing(gPreferences.altProfile.grid.line.color) Then gPreferences.altProfile.grid.line.color = cPrefDefaultAltProfileGridLineColor
        If Not gPreferences.altProfile.grid.line.pwidthSpecified Then gPreferences.altProfile.grid.line.width = cPrefDefaultAltProfileGridLineWidth
        If IsNothing(gPreferences.altProfile.labels.text.color) Then gPreferences.altProfile.labels.text.color = cPrefDefaultAltProfileLabelsTextColor
        If IsNothing(gPreferences.altProfile.labels.text.font.family.face) Then gPreferences.altProfile.labels.text.font = cPrefDefaultAltProfileLabelsTextFont
        ' commentsRows and commentsPixels are value types, each filled through its own flag.
        If Not gPreferences.altProfile.pcommentsRowsSpecified Then gPreferences.altProfile.commentsRows = cPrefDefaultAltProfileCommentsRows
        If Not gPreferences.altProfile.pcommentsPixelsSpecified Then gPreferences.altProfile.commentsPixels = cPrefDefaultAltProfileCommentsPixels
        If IsNothing(gPreferences.altProfile.commentsLine.line.color) Then gPreferences.altProfile.commentsLine.line.color = cPrefDefaultAltProfileCommentsLineLineColor
        If Not gPreferences.altProfile.commentsLine.line.pwidthSpecified Then gPreferences.altProfile.commentsLine.line.width = cPrefDefaultAltProfileCommentsLineLineWidth
        If IsNothing(gPreferences.altProfile.comments.text.color) Then gPreferences.altProfile.comments.text.color = cPrefDefaultAltProfileCommentsTextColor
        If IsNothing(gPreferences.altProfile.comments.text.font.family.face) Then gPreferences.altProfile.comments.text.font = cPrefDefaultAltProfileCommentsTextFont
        ' The demLine, zeroLine and line elements each hold a nested line with a color and a
        ' width. altProfile.line.line must exist, or the access throws.
        If IsNothing(gPreferences.altProfile.demLine.line.color) Then gPreferences.altProfile.demLine.line.color = cPrefDefaultAltProfileDemLineLineColor
        If Not gPreferences.altProfile.demLine.line.pwidthSpecified Then gPreferences.altProfile.demLine.line.width = cPrefDefaultAltProfileDemLineLineWidth
        If IsNothing(gPreferences.altProfile.zeroLine.line.color) Then gPreferences.altProfile.zeroLine.line.color = cPrefDefaultAltProfileZeroLineLineColor
        If Not gPreferences.altProfile.zeroLine.line.pwidthSpecified Then gPreferences.altProfile.zeroLine.line.width = cPrefDefaultAltProfileZeroLineLineWidth
        If IsNothing(gPreferences.altProfile.line.line.color) Then gPreferences.altProfile.line.line.color = cPrefDefaultAltProfileLineLineColor
        If Not gPreferences.altProfile.line.line.pwidthSpecified Then gPreferences.altProfile.line.line.width = cPrefDefaultAltProfileLineLineWidth
        ' The bar has only a fill color here. The points below have a line color and width.
        If IsNothing(gPreferences.altProfile.bar.fill.color) Then gPreferences.altProfile.bar.fill.color = cPrefDefaultAltProfileBarFillColor
        If IsNothing(gPreferences.altProfile.points.line.color) Then gPreferences.altProfile.points.line.color = cPrefDefaultAltProfilePointsLineColor
        If Not gPreferences.altProfile.points.line.pwidthSpecified Then gPreferences.altProfile.points.line.width = cPrefDefaultAltProfilePointsLineWidth

        ' Toponyms get a line color and width plus a text color and font, each filled
        ' independently.
        If IsNothing(gPreferences.toponym.line.color) Then gPreferences.toponym.line.color = cPrefDefaultToponymLineColor
        If Not gPreferences.toponym.line.pwidthSpecified Then gPreferences.toponym.line.width = cPrefDefaultToponymLineWidth
        If IsNothing(gPreferences.toponym.text.color) Then gPreferences.toponym.text.color = cPrefDefaultToponymTextColor
        If IsNothing(gPreferences.toponym.text.font.family.face) Then gPreferences.toponym.text.font = cPrefDefaultToponymTextFont

        ' This Nothing check has to run before the EndsWith test below, because calling EndsWith
        ' on a Nothing string would throw.
        If IsNothing(gPreferences.photo.posBitmap) Then gPreferences.photo.posBitmap = cPrefDefaultPhotoPosBitmap
        ' Temporary fix for a previous error in default bitmap
        If gPreferences.photo.posBitmap.EndsWith("\bitmaps\photo.png") Then gPreferences.photo.posBitmap = cPrefDefaultPhotoPosBitmap
        ' End of fix
        If IsNothing(gPreferences.photo.frameColor) Then gPreferences.photo.frameColor = cPrefDefaultPhotoFrameColor
        ' The two preview widths are separate values. Filling one does not touch the other.
        If Not gPreferences.photo.ppreviewWidthSpecified Then gPreferences.photo.previewWidth = cPrefDefaultPhotoPreviewWidth
        If Not gPreferences.photo.ppreviewGEWidthSpecified Then gPreferences.photo.previewGEWidth = cPrefDefaultPhotoPreviewGEWidth
        If Not gPreferences.photo.pshowPreviewSpecified Then gPreferences.photo.showPreview = cPrefDefaultPhotoShowPreview
        ' oriented, showCluster and openWith are value types with Specified flags. Each one keeps
        ' a saved value, including False or 0.
        If Not gPreferences.photo.porientedSpecified Then gPreferences.photo.oriented = cPrefDefaultPhotoOriented
        If Not gPreferences.photo.pshowClusterSpecified Then gPreferences.photo.showCluster = cPrefDefaultPhotoShowCluster
        If Not gPreferences.photo.popenWithSpecified Then gPreferences.photo.openWith = cPrefDefaultPhotoOpenWith

        ' mapIcon.posBitmap uses IsNothing, so an empty path is kept.
        If IsNothing(gPreferences.mapIcon.posBitmap) Then gPreferences.mapIcon.posBitmap = cPrefDefaultMapIconPosBitmap
        ' The comment box width and height are filled independently. A saved width can pair with
        ' the default height.
        If Not gPreferences.mapComment.size.pwidthSpecified Then gPreferences.mapComment.size.width = cPrefDefaultMapCommentSizeWidth
        If Not gPreferences.mapComment.size.pheightSpecified Then gPreferences.mapComment.size.height = cPrefDefaultMapCommentSizeHeight
        If IsNothing(gPreferences.mapComment.line.color) Then gPreferences.mapComment.line.color = cPrefDefaultMapCommentLineColor
        ' A map comment's line has an opacity as well as a color and width, and each of the three
        ' is filled on its own.
        If Not gPreferences.mapComment.line.popacitySpecified Then gPreferences.mapComment.line.opacity = cPrefDefaultMapCommentLineOpacity
        If Not gPreferences.mapComment.line.pwidthSpecified Then gPreferences.mapComment.line.width = cPrefDefaultMapCommentLineWidth
        ' The map comment's fill color and fill opacity are separate checks, so a saved color can
        ' be drawn with the default opacity.
        If IsNothing(gPreferences.mapComment.fill.color) Then gPreferences.mapComment.fill.color = cPrefDefaultMapCommentFillColor
        If Not gPreferences.mapComment.fill.popacitySpecified Then gPreferences.mapComment.fill.opacity = cPrefDefaultMapCommentFillOpacity
        If IsNothing(gPreferences.mapComment.text.color) Then gPreferences.mapComment.text.color = cPrefDefaultMapCommentTextColor
        If IsNothing(gPreferences.mapComment.text.font.family.face) Then gPreferences.mapComment.text.font = cPrefDefaultMapCommentTextFont

        ' The vector section covers name length, background color, line, fill opacity, text,
        ' rotation and pie options.
        If Not gPreferences.vectorial.pnameMaxLenSpecified Then gPreferences.vectorial.nameMaxLen = cPrefDefaultVectorialNameMaxLen
        If IsNothing(gPreferences.vectorial.mapBackColor) Then gPreferences.vectorial.mapBackColor = cPrefDefaultVectorialMapBackColor
        If IsNothing(gPreferences.vectorial.line.color) Then gPreferences.vectorial.line.color = cPrefDefaultVectorialLineColor
        If Not gPreferences.vectorial.line.pwidthSpecified Then gPreferences.vectorial.line.width = cPrefDefaultVectorialLineWidth
        ' Only the fill opacity is defaulted for vector objects. This method sets no default fill
        ' color for them.
        If Not gPreferences.vectorial.fill.popacitySpecified Then gPreferences.vectorial.fill.opacity = cPrefDefaultVectorialFillOpacity
        If IsNothing(gPreferences.vectorial.text.color) Then gPreferences.vectorial.text.color = cPrefDefaultVectorialTextColor
        If IsNothing(gPreferences.vectorial.text.font.family.face) Then gPreferences.vectorial.text.font = cPrefDefaultVectorialTextFont
        ' textRotation is a value type with its own flag, and it is independent of the text font
        ' filled on the line above.
        If Not gPreferences.vectorial.ptextRotationSpecified Then gPreferences.vectorial.textRotation = cPrefDefaultVectorialTextRotation
        ' Each pie value has its own flag. No check here keeps totAngleDeg, ray, circles and parts
        ' consistent with one another.
        If Not gPreferences.vectorial.pie.pstartAngleDegSpecified Then gPreferences.vectorial.pie.startAngleDeg = cPrefDefaultVectorialPieStartAngleDeg
        If Not gPreferences.vectorial.pie.ptotAngleDegSpecified Then gPreferences.vectorial.pie.totAngleDeg = cPrefDefaultVectorialPieTotAngleDeg
        If Not gPreferences.vectorial.pie.praySpecified Then gPreferences.vectorial.pie.ray = cPrefDefaultVectorialPieRay
        If Not gPreferences.vectorial.pie.pcirclesSpecified Then gPreferences.vectorial.pie.circles = cPrefDefaultVectorialPieCircles
        If Not gPreferences.vectorial.pie.ppartsSpecified Then gPreferences.vectorial.pie.parts = cPrefDefaultVectorialPieParts
        ' Both georef bitmaps use IsNothing, so each is filled only when it is absent and is
        ' filled separately from the other.
        If IsNothing(gPreferences.georef.posBitmap) Then gPreferences.georef.posBitmap = cPrefDefaultGeorefPosBitmap
        If IsNothing(gPreferences.georef.posBitmapWarn) Then gPreferences.georef.posBitmapWarn = cPrefDefaultGeorefPosBitmapWarn
        ' CDec is used for the same reason as freeHandMeters: gcpWarningThreshold is a Decimal,
        ' and Option Strict On requires the conversion to be explicit.
        If Not gPreferences.georef.pgcpWarningThresholdSpecified Then gPreferences.georef.gcpWarningThreshold = CDec(cPrefDefaultGeoRefGcpWarningThreshold)
        ' georefLab follows the same label pattern as the grid labels: fill color, text color,
        ' then a whole font when the face is missing.
        If IsNothing(gPreferences.georef.georefLab.fill.color) Then gPreferences.georef.georefLab.fill.color = cPrefDefaultGeorefGeorefLabFillColor
        If IsNothing(gPreferences.georef.georefLab.text.color) Then gPreferences.georef.georefLab.text.color = cPrefDefaultGeorefGeorefLabTextColor
        If IsNothing(gPreferences.georef.georefLab.text.font.family.face) Then gPreferences.georef.georefLab.text.font = cPrefDefaultGeorefGeorefLabTextFont
        ' The distance settings hold three line styles, the main line, visible and not visible,
        ' each with its own color and width constants.
        If IsNothing(gPreferences.distance.line.color) Then gPreferences.distance.line.color = cPrefDefaultDistanceLineColor
        If Not gPreferences.distance.line.pwidthSpecified Then gPreferences.distance.line.width = cPrefDefaultDistanceLineWidth
        If IsNothing(gPreferences.distance.vis.line.color) Then gPreferences.distance.vis.line.color = cPrefDefaultDistanceVisLineColor
        If Not gPreferences.distance.vis.line.pwidthSpecified Then gPreferences.distance.vis.line.width = cPrefDefaultDistanceVisLineWidth
        If IsNothing(gPreferences.distance.notVis.line.color) Then gPreferences.distance.notVis.line.color = cPrefDefaultDistanceNotVisLineColor
        If Not gPreferences.distance.notVis.line.pwidthSpecified Then gPreferences.distance.notVis.line.width = cPrefDefaultDistanceNotVisLineWidth
        If IsNothing(gPreferences.distance.text.color) Then gPreferences.distance.text.color = cPrefDefaultDistanceTextColor
        If IsNothing(gPreferences.distance.text.font.family.face) Then gPreferences.distance.text.font = cPrefDefaultDistanceTextFont
        ' Curvature and refraction are separate flags. One can be saved as True while the other
        ' comes from the default.
        If Not gPreferences.distance.pconsiderCurvatureSpecified Then gPreferences.distance.considerCurvature = cPrefDefaultDistanceConsiderCurvature
        If Not gPreferences.distance.pconsiderRefractionSpecified Then gPreferences.distance.considerRefraction = cPrefDefaultDistanceConsiderRefraction
        ' Each unit id and its unit text are filled independently. A file that holds only one of
        ' them keeps it and gets the other from the defaults, and the two are not checked against
        ' each other. The short distance, elevation, area, weight and temperature units below work
        ' the same way.
        If Not gPreferences.distance.pidUnitSpecified Then gPreferences.distance.idUnit = cPrefDefaultDistanceIdUnit
        If gPreferences.distance.unit = "" Then gPreferences.distance.unit = cPrefDefaultDistanceUnit
        ' The number of decimals is a value type, filled only through pdecimalSpecified.
        If Not gPreferences.distance.pdecimalSpecified Then gPreferences.distance.decimal = cPrefDefaultDistanceDecimal
        If Not gPreferences.shortDistance.pidUnitSpecified Then gPreferences.shortDistance.idUnit = cPrefDefaultShortDistanceIdUnit
        If gPreferences.shortDistance.unit = "" Then gPreferences.shortDistance.unit = cPrefDefaultShortDistanceUnit
        If Not gPreferences.shortDistance.pdecimalSpecified Then gPreferences.shortDistance.decimal = cPrefDefaultShortDistanceDecimal
        ' Elevation units follow the same three checks as distance: id, text and decimals.
        If Not gPreferences.elevation.pidUnitSpecified Then gPreferences.elevation.idUnit = cPrefDefaultElevationIdUnit
        If gPreferences.elevation.unit = "" Then gPreferences.elevation.unit = cPrefDefaultElevationUnit
        If Not gPreferences.elevation.pdecimalSpecified Then gPreferences.elevation.decimal = cPrefDefaultElevationDecimal
        ' For rates, the distance unit id, the distance unit text and the time unit are three
        ' separate checks. Any mix of saved values and default values can result.
        If Not gPreferences.rate.pidDistanceUnitSpecified Then gPreferences.rate.idDistanceUnit = cPrefDefaultRateIdDistanceUnit
        If gPreferences.rate.distanceUnit = "" Then gPreferences.rate.distanceUnit = cPrefDefaultRateDistanceUnit
        If gPreferences.rate.timeUnit = "" Then gPreferences.rate.timeUnit = cPrefDefaultRateTimeUnit
        If Not gPreferences.rate.pdecimalSpecified Then gPreferences.rate.decimal = cPrefDefaultRateDecimal
        ' Area has line and text styles as well as units. Each of its seven values is filled
        ' alone.
        If IsNothing(gPreferences.area.line.color) Then gPreferences.area.line.color = cPrefDefaultAreaLineColor
        If Not gPreferences.area.line.pwidthSpecified Then gPreferences.area.line.width = cPrefDefaultAreaLineWidth
        If IsNothing(gPreferences.area.text.color) Then gPreferences.area.text.color = cPrefDefaultAreaTextColor
        If IsNothing(gPreferences.area.text.font.family.face) Then gPreferences.area.text.font = cPrefDefaultAreaTextFont
        If Not gPreferences.area.pidUnitSpecified Then gPreferences.area.idUnit = cPrefDefaultAreaIdUnit
        If gPreferences.area.unit = "" Then gPreferences.area.unit = cPrefDefaultAreaUnit
        If Not gPreferences.area.pdecimalSpecified Then gPreferences.area.decimal = cPrefDefaultAreaDecimal
        ' Speed mirrors rate: the distance unit id, the distance unit text and the time unit are
        ' three separate checks.
        If Not gPreferences.speed.pidDistanceUnitSpecified Then gPreferences.speed.idDistanceUnit = cPrefDefaultSpeedIdDistanceUnit
        If gPreferences.speed.distanceUnit = "" Then gPreferences.speed.distanceUnit = cPrefDefaultSpeedDistanceUnit
        If gPreferences.speed.timeUnit = "" Then gPreferences.speed.timeUnit = cPrefDefaultSpeedTimeUnit
        If Not gPreferences.speed.pdecimalSpecified Then gPreferences.speed.decimal = cPrefDefaultSpeedDecimal
        ' The course idUnit is first filled from its Specified flag. The recovery block below then
        ' runs only if idUnit is still 0 after this step.
        If Not gPreferences.course.pidUnitSpecified Then gPreferences.course.idUnit = cPrefDefaultCourseIdUnit
        ' The course unit uses IsNothing instead of = "", so an empty unit string is kept. An
        ' empty string then matches neither test below, so idUnit stays at 0.
        If IsNothing(gPreferences.course.unit) Then gPreferences.course.unit = cPrefDefaultCourseUnit
        ' The course decimals are filled before the idUnit recovery and are not affected by it.
        If Not gPreferences.course.pdecimalSpecified Then gPreferences.course.decimal = cPrefDefaultCourseDecimal
        ' temporary code to set missing idUnit in v. 20.x.x
        If gPreferences.course.idUnit = 0 Then
            ' Only the exact strings "rad" and "deg" are recognised. Any other unit text leaves
            ' idUnit at 0.
            If gPreferences.course.unit = "rad" Then gPreferences.course.idUnit = cPrefDefaultCourseIdUnitRad
            ' The two tests are separate If statements, and the unit text cannot equal both
            ' strings, so at most one assignment runs. For example, unit "deg" with idUnit 0 ends
            ' with cPrefDefaultCourseIdUnitDeg.
            If gPreferences.course.unit = "deg" Then gPreferences.course.idUnit = cPrefDefaultCourseIdUnitDeg
        End If
        ' Weight units use the usual id, text and decimals checks, with no recovery step like the
        ' one for course.
        If Not gPreferences.weight.pidUnitSpecified Then gPreferences.weight.idUnit = cPrefDefaultWeightIdUnit
        If gPreferences.weight.unit = "" Then gPreferences.weight.unit = cPrefDefaultWeightUnit
        If Not gPreferences.weight.pdecimalSpecified Then gPreferences.weight.decimal = cPrefDefaultWeightDecimal
        ' Temperature units follow the same three checks, with their own constants.
        If Not gPreferences.temperature.pidUnitSpecified Then gPreferences.temperature.idUnit = cPrefDefaultTemperatureIdUnit
        If gPreferences.temperature.unit = "" Then gPreferences.temperature.unit = cPrefDefaultTemperatureUnit
        If Not gPreferences.temperature.pdecimalSpecified Then gPreferences.temperature.decimal = cPrefDefaultTemperatureDecimal

        ' routingApikey uses IsNothing, so an empty key stored in the file is kept and is not
        ' replaced by the default.
        If IsNothing(gPreferences.routing.routingApikey) Then gPreferences.routing.routingApikey = cPrefDefaultRoutingRoutingApikey
        If IsNothing(gPreferences.routing.startPosBitmap) Then gPreferences.routing.startPosBitmap = cPrefDefaultRoutingStartPosBitmap
        If IsNothing(gPreferences.routing.interPosBitmap) Then gPreferences.routing.interPosBitmap = cPrefDefaultRoutingInterPosBitmap
        If IsNothing(gPreferences.routing.endPosBitmap) Then gPreferences.routing.endPosBitmap = cPrefDefaultRoutingEndPosBitmap
        ' The routing mode is a value type. The routing bitmaps above are reference types tested
        ' with IsNothing.
        If Not gPreferences.routing.pmodeSpecified Then gPreferences.routing.mode = cPrefDefaultRoutingMode
        ' The navigation position bitmap uses IsNothing only, like the routing bitmaps.
        If IsNothing(gPreferences.navigation.posBitmap) Then gPreferences.navigation.posBitmap = cPrefDefaultNavigationPosBitmap
        ' The tracklog mode, frequency, altitude delta, time and distance are filled
        ' independently. No check here ties the mode to the values it might use.
        If Not gPreferences.navigation.ptracklogModeSpecified Then gPreferences.navigation.tracklogMode = cPrefDefaultNavigationTracklogMode
        If Not gPreferences.navigation.ptracklogFreqSpecified Then gPreferences.navigation.tracklogFreq = cPrefDefaultNavigationTracklogFreq
        If Not gPreferences.navigation.pdeltaAltitudeSpecified Then gPreferences.navigation.deltaAltitude = cPrefDefaultNavigationDeltaAltitude
        If Not gPreferences.navigation.ptracklogTimeSpecified Then gPreferences.navigation.tracklogTime = cPrefDefaultNavigationTracklogTime
        If Not gPreferences.navigation.ptracklogDistanceSpecified Then gPreferences.navigation.tracklogDistance = cPrefDefaultNavigationTracklogDistance
        ' The two NMEA simulation times and the form refresh time are value types, each filled
        ' through its own flag.
        If Not gPreferences.navigation.ptimeSimNmeaSpecified Then gPreferences.navigation.timeSimNmea = cPrefDefaultNavigationTimeSimNmea
        If Not gPreferences.navigation.ptimeSimFileNmeaSpecified Then gPreferences.navigation.timeSimFileNmea = cPrefDefaultNavigationTimeSimFileNmea
        If Not gPreferences.navigation.ptimeRefreshFormSpecified Then gPreferences.navigation.timeRefreshForm = cPrefDefaultNavigationTimeRefreshForm
        ' The anchor distance and the waypoint proximity distance are separate values, each with
        ' its own default.
        If Not gPreferences.navigation.panchorDistanceSpecified Then gPreferences.navigation.anchorDistance = cPrefDefaultNavigationAnchorDistance
        If Not gPreferences.navigation.pproximityWptDistanceSpecified Then gPreferences.navigation.proximityWptDistance = cPrefDefaultNavigationProximityWptDistance

        ' The compass background colors come in pairs for three states: failed, no fix and fix.
        ' Each of the six colors is tested with IsNothing on its own.
        If IsNothing(gPreferences.compass.backgroundColor1Failed) Then gPreferences.compass.backgroundColor1Failed = cPrefDefaultCompassBackgroundColor1Failed
        If IsNothing(gPreferences.compass.backgroundColor2Failed) Then gPreferences.compass.backgroundColor2Failed = cPrefDefaultCompassBackgroundColor2Failed
        If IsNothing(gPreferences.compass.backgroundColor1NoFix) Then gPreferences.compass.backgroundColor1NoFix = cPrefDefaultCompassBackgroundColor1NoFix
        If IsNothing(gPreferences.compass.backgroundColor2NoFix) Then gPreferences.compass.backgroundColor2NoFix = cPrefDefaultCompassBackgroundColor2NoFix
        If IsNothing(gPreferences.compass.backgroundColor1Fix) Then gPreferences.compass.backgroundColor1Fix = cPrefDefaultCompassBackgroundColor1Fix
        If IsNothing(gPreferences.compass.backgroundColor2Fix) Then gPreferences.compass.backgroundColor2Fix = cPrefDefaultCompassBackgroundColor2Fix
        ' borderWidth uses its Specified flag, while the border, marks and center colors below use
        ' IsNothing.
        If Not gPreferences.compass.pborderWidthSpecified Then gPreferences.compass.borderWidth = cPrefDefaultCompassBorderWidth
        If IsNothing(gPreferences.compass.borderColor) Then gPreferences.compass.borderColor = cPrefDefaultCompassBorderColor
        If IsNothing(gPreferences.compass.marksColor) Then gPreferences.compass.marksColor = cPrefDefaultCompassMarksColor
        If IsNothing(gPreferences.compass.centerColor) Then gPreferences.compass.centerColor = cPrefDefaultCompassCenterColor
        ' compass.cardinalPoints.text must exist before these two checks. The font is replaced as
        ' a whole when its face is Nothing.
        If IsNothing(gPreferences.compass.cardinalPoints.text.color) Then gPreferences.compass.cardinalPoints.text.color = cPrefDefaultCompassCardinalPointsTextColor
        If IsNothing(gPreferences.compass.cardinalPoints.text.font.family.face) Then gPreferences.compass.cardinalPoints.text.font = cPrefDefaultCompassCardinalPointsTextFont
        ' needlesWidth is a single value shared by all needles. The four needle colors below are
        ' filled one by one.
        If Not gPreferences.compass.pneedlesWidthSpecified Then gPreferences.compass.needlesWidth = cPrefDefaultCompassNeedlesWidth
        If IsNothing(gPreferences.compass.needle1AColor) Then gPreferences.compass.needle1AColor = cPrefDefaultCompassNeedle1AColor
        If IsNothing(gPreferences.compass.needle1BColor) Then gPreferences.compass.needle1BColor = cPrefDefaultCompassNeedle1BColor
        If IsNothing(gPreferences.compass.needle2AColor) Then gPreferences.compass.needle2AColor = cPrefDefaultCompassNeedle2AColor
        If IsNothing(gPreferences.compass.needle2BColor) Then gPreferences.compass.needle2BColor = cPrefDefaultCompassNeedle2BColor

        ' The two satellite background colors are tested separately, so one saved color can pair
        ' with one default.
        If IsNothing(gPreferences.satellites.backgroundColor1) Then gPreferences.satellites.backgroundColor1 = cPrefDefaultSatellitesBackgroundColor1
        If IsNothing(gPreferences.satellites.backgroundColor2) Then gPreferences.satellites.backgroundColor2 = cPrefDefaultSatellitesBackgroundColor2
        If IsNothing(gPreferences.satellites.cardinalPoints.text.font.family.face) Then gPreferences.satellites.cardinalPoints.text.font = cPrefDefaultSatellitesCardinalPointsTextFont
        If IsNothing(gPreferences.satellites.cardinalPoints.text.color) Then gPreferences.satellites.cardinalPoints.text.color = cPrefDefaultSatellitesCardinalPointsTextColor
        ' The satellite count text has its own font and color, separate from the cardinal points
        ' above.
        If IsNothing(gPreferences.satellites.satellitesNum.text.font.family.face) Then gPreferences.satellites.satellitesNum.text.font = cPrefDefaultSatellitesSatellitesNumTextFont
        If IsNothing(gPreferences.satellites.satellitesNum.text.color) Then gPreferences.satellites.satellitesNum.text.color = cPrefDefaultSatellitesSatellitesNumTextColor

        ' maker uses = "", so an empty maker name is replaced with cPrefDefaultGpsSerialMaker.
        If gPreferences.gpsSerial.maker = "" Then gPreferences.gpsSerial.maker = cPrefDefaultGpsSerialMaker
        ' The datum id and the datum name are defaulted separately, so a file that stores only one
        ' of them can pair it with the other default. The NMEA datum below follows the same rule.
        If Not gPreferences.gpsSerial.transferDatum.pidDatumSpecified Then gPreferences.gpsSerial.transferDatum.idDatum = cPrefDefaultGpsSerialTransferDatumIdDatum
        If gPreferences.gpsSerial.transferDatum.name = "" Then gPreferences.gpsSerial.transferDatum.name = cPrefDefaultGpsSerialTransferDatumName
        ' serialPort uses = "", so an empty port name becomes the default port.
        If gPreferences.gpsSerial.serialPort = "" Then gPreferences.gpsSerial.serialPort = cPrefDefaultGpsSerialSerialPort
        If Not gPreferences.gpsSerial.pparitySpecified Then gPreferences.gpsSerial.parity = cPrefDefaultGpsSerialParity
        If Not gPreferences.gpsSerial.pstopBitsSpecified Then gPreferences.gpsSerial.stopBits = cPrefDefaultGpsSerialStopBits
        ' Parity, stop bits and baud rate are each filled on their own. The serial port settings
        ' that result are a mix of saved values and defaults whenever only some of them were
        ' stored.
        If Not gPreferences.gpsSerial.ptransferBaudSpecified Then gPreferences.gpsSerial.transferBaud = cPrefDefaultGpsSerialTransferBaud

        ' The NMEA settings mirror the serial ones for datum, parity, stop bits and baud rate, but
        ' with separate constants. There is no maker or port to fill here.
        If Not gPreferences.nmea.transferDatum.pidDatumSpecified Then gPreferences.nmea.transferDatum.idDatum = cPrefDefaultNmeaTransferDatumIdDatum
        If gPreferences.nmea.transferDatum.name = "" Then gPreferences.nmea.transferDatum.name = cPrefDefaultNmeaTransferDatumName
        If Not gPreferences.nmea.pparitySpecified Then gPreferences.nmea.parity = cPrefDefaultNmeaParity
        If Not gPreferences.nmea.pstopBitsSpecified Then gPreferences.nmea.stopBits = cPrefDefaultNmeaStopBits
        If Not gPreferences.nmea.ptransferBaudSpecified Then gPreferences.nmea.transferBaud = cPrefDefaultNmeaTransferBaud

        ' The listener port is a value type and uses the Specified flag. The encoding is a string,
        ' so an empty encoding is replaced by the default.
        If Not gPreferences.listener.pportSpecified Then gPreferences.listener.port = cPrefDefaultListenerPort
        If gPreferences.listener.encoding = "" Then gPreferences.listener.encoding = cPrefDefaultListenerEncoding
        ' autoSaveSec is a value type filled through its Specified flag, independent of the port
        ' and encoding.
        If Not gPreferences.listener.pautoSaveSecSpecified Then gPreferences.listener.autoSaveSec = cPrefDefaultListenerAutoSaveSec

        ' For the talker, host, encoding and id are strings tested with = "", so an empty value is
        ' replaced. Port and image quality use their Specified flags.
        If gPreferences.talker.host = "" Then gPreferences.talker.host = cPrefDefaultTalkerHost
        ' The talker port is filled alone. A saved host with no saved port pairs with
        ' cPrefDefaultTalkerPort.
        If Not gPreferences.talker.pportSpecified Then gPreferences.talker.port = cPrefDefaultTalkerPort
        If gPreferences.talker.encoding = "" Then gPreferences.talker.encoding = cPrefDefaultTalkerEncoding
        If gPreferences.talker.id = "" Then gPreferences.talker.id = cPrefDefaultTalkerId
        If Not gPreferences.talker.pimageQualitySpecified Then gPreferences.talker.imageQuality = cPrefDefaultTalkerImageQuality
        ' The talker line color and width are filled separately, in the same way as the other line
        ' settings.
        If IsNothing(gPreferences.talker.line.color) Then gPreferences.talker.line.color = cPrefDefaultTalkerLineColor
        If Not gPreferences.talker.line.pwidthSpecified Then gPreferences.talker.line.width = cPrefDefaultTalkerLineWidth
        ' centerMaps, centerMapsWpt and alertWpt are independent flags, each filled only when its
        ' own Specified flag is False.
        If Not gPreferences.talker.pcenterMapsSpecified Then gPreferences.talker.centerMaps = cPrefDefaultTalkerCenterMaps
        If Not gPreferences.talker.pcenterMapsWptSpecified Then gPreferences.talker.centerMapsWpt = cPrefDefaultTalkerCenterMapsWpt
        If Not gPreferences.talker.palertWptSpecified Then gPreferences.talker.alertWpt = cPrefDefaultTalkerAlertWpt
        ' Webserver host and the recipient and sender ids are strings, so an empty value is
        ' replaced by the default. Delay time and image quality use their Specified flags.
        If gPreferences.webserver.host = "" Then gPreferences.webserver.host = cPrefDefaultWebserverHost
        ' idRecipientRx and idSenderTx are strings. An empty value for either one is replaced on
        ' its own.
        If gPreferences.webserver.idRecipientRx = "" Then gPreferences.webserver.idRecipientRx = cPrefDefaultWebserverIdRecipientRx
        If Not gPreferences.webserver.pdelayTimeRxSpecified Then gPreferences.webserver.delayTimeRx = cPrefDefaultWebserverDelayTimeRx
        If gPreferences.webserver.idSenderTx = "" Then gPreferences.webserver.idSenderTx = cPrefDefaultWebserverIdSenderTx
        ' When the recipient list already holds entries, nothing is added, so the default
        ' recipient id appears only in a list that held no entries.
        If gPreferences.webserver.idRecipientTxCollection Is Nothing OrElse gPreferences.webserver.idRecipientTxCollection.Count = 0 Then
            gPreferences.webserver.idRecipientTxCollection.Add(cPrefDefaultWebserverIdRecipientTx)
        End If
        ' Webserver image quality, line and centering options follow the same rules as the talker
        ' options above, with separate constants.
        If Not gPreferences.webserver.pimageQualitySpecified Then gPreferences.webserver.imageQuality = cPrefDefaultWebserverImageQuality
        If IsNothing(gPreferences.webserver.line.color) Then gPreferences.webserver.line.color = cPrefDefaultWebserverLineColor
        If Not gPreferences.webserver.line.pwidthSpecified Then gPreferences.webserver.line.width = cPrefDefaultWebserverLineWidth
        If Not gPreferences.webserver.pcenterMapsSpecified Then gPreferences.webserver.centerMaps = cPrefDefaultWebserverCenterMaps
        If Not gPreferences.webserver.pcenterMapsWptSpecified Then gPreferences.webserver.centerMapsWpt = cPrefDefaultWebserverCenterMapsWpt
        If Not gPreferences.webserver.palertWptSpecified Then gPreferences.webserver.alertWpt = cPrefDefaultWebserverAlertWpt

        ' Sound settings are tested with IsNothing only, so an empty sound entry is kept as it is
        ' and is not replaced by the default.
        If IsNothing(gPreferences.sounds.anchorAlarm) Then gPreferences.sounds.anchorAlarm = cPrefDefaultSoundsAnchorAlarm
        ' Each sound is checked on its own, so one sound can be missing and get its default while
        ' the others keep their saved values.
        If IsNothing(gPreferences.sounds.wptApproach) Then gPreferences.sounds.wptApproach = cPrefDefaultSoundsWptApproach
        If IsNothing(gPreferences.sounds.wptProximityApproach) Then gPreferences.sounds.wptProximityApproach = cPrefDefaultSoundsWptProximityApproach

    End Sub

End Module
