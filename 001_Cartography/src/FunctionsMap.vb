''' <summary>
''' Builds and maintains the georeferencing of raster maps held as XsdMap.map objects: default
''' datum, projection and grid values, copies from catalogue types, and the pixel-to-projected
''' transforms fitted from ground control points. EvaluateCoeffFor must run before EvaluateCoeffInv,
''' because the inverse coefficients are worked out from the forward ones stored in
''' gref.forCoeffCollection. Two points give a four-coefficient similarity, three an exact
''' six-coefficient affine fit, and four or more a least-squares affine fit. EvaluateCoverMap,
''' GetMapRotation, the metres-per-pixel functions and GetMapInformation read those coefficients
''' back through PixToDist and the projection routines, and all of them share the catalogues
''' gDatums, gProjections, gConversionUnits and gProjectionPresets. The remaining functions convert
''' world-file extensions, web tile indices and zoom levels, and parse and write a key=value
''' calibration text with Header, Map, Calibration and MainPolygonBitmap sections.
''' </summary>
Public Module FunctionsMap

#Region "Const"

    ''' <summary>
    ''' Fixed values for the calibration text. EncodeCompeGpsInfo writes the version, VerCompeGPS,
    ''' BitsPerPixel and Type constants verbatim. DecodeCompeGpsInfo reads those same keys and then
    ''' discards them, so changing a constant only affects files written from here.
    ''' </summary>
    Public Const cCompeGpsMapCalibHeader As String = "CompeGPS MAP File"
    Public Const cCompeGpsVersion As Integer = 2
    Public Const cCompeGpsVerCompeGPS As String = "OkMap"
    Public Const cCompeGpsBitsPerPixel As Integer = 0
    Public Const cCompeGpsType As Integer = 10

#End Region

    ''' <summary>
    ''' Initialize Metadata Type Object with default values.
    ''' </summary>
    ''' <returns>Metadata Type object.</returns>
    Public Function SetMetadataDefault() As XsdMap.metadataType
        ' Starts from whole-world bounds, longitude −180 to 180 and latitude −90 to 90, so a map
        ' with no computed extent covers everything. EvaluateCoverMap later narrows these, and
        ' falls back to the same extremes when an edge cannot be inverted.
        Dim ptmpMetadata As New XsdMap.metadataType
        Dim ptmpBounds As New XsdMap.boundsType
        ptmpBounds.minlon = -180
        ptmpBounds.minlat = -90
        ptmpBounds.maxlon = 180
        ptmpBounds.maxlat = 90
        ptmpMetadata.bounds = ptmpBounds
        Return ptmpMetadata
    End Function

    ''' <summary>
    ''' Initialize Grid Geo Type object with default values.
    ''' </summary>
    ''' <returns>Grid Geo Type object.</returns>
    Public Function SetGridGeoDefault() As XsdMap.gridGeoType
        ' Both geographic grid steps start at 36000, in the units GetMapInformation prints with a
        ' double-quote suffix; the direction of each step is set only here.
        Dim ptmpGridGeo As New XsdMap.gridGeoType
        ptmpGridGeo.lonIncrement = 36000
        ptmpGridGeo.latIncrement = 36000
        Return ptmpGridGeo
    End Function

    ''' <summary>
    ''' Initialize Grid Met Type object with default values.
    ''' </summary>
    ''' <returns>Grid Met Type object.</returns>
    Public Function SetGridMetDefault() As XsdMap.gridMetType
        ' Both steps are zero in each direction. Their unit is the projection unit, which
        ' GetMapInformation appends when it prints these increments.
        Dim ptmpGridMet As New XsdMap.gridMetType
        ptmpGridMet.eastIncrement = 0
        ptmpGridMet.northIncrement = 0
        Return ptmpGridMet
    End Function

    ''' <summary>
    ''' Initialize Datum Type object with WGS 84 datum.
    ''' </summary>
    ''' <returns>Datum Type object.</returns>
    Public Function SetDatumDefault() As XsdMap.datumType
        ' Looks up the datum with id 6326 in the shared gDatums catalogue and keeps only its id
        ' and name, because XsdMap.datumType carries just those two fields. The full parameters
        ' are fetched again by id, through GetDatumById(gDatums, map.datum.idDatum), wherever this
        ' module projects a map.
        Dim ptmpDatum As XsdDatums.datumType
        ' Imposta datum su WGS84
        ptmpDatum = GetDatumById(gDatums, 6326)
        Dim ptmpMapDatum As New XsdMap.datumType
        ptmpMapDatum.idDatum = ptmpDatum.idDatum
        ptmpMapDatum.name = ptmpDatum.name
        Return ptmpMapDatum
    End Function

    ''' <summary>
    ''' Set reference datum to WGS84
    ''' </summary>
    Public Function SetDatumRifDefault() As XsdDatums.datumType
        ' Returns the catalogue entry itself rather than a map-side copy, for callers that need
        ' the full datum parameters. It depends on gDatums being loaded before the call.
        Dim ptmpDatum As XsdDatums.datumType
        ' Imposta datum su WGS84
        ptmpDatum = GetDatumById(gDatums, 6326)
        Return ptmpDatum
    End Function

    ''' <summary>
    ''' Initialize Projection Preset Type object with default values.
    ''' </summary>
    ''' <returns>Projection Preset Type object.</returns>
    Public Function SetProjectionPresetDefault() As XsdMap.projectionPresetType
        ' A preset without an id is marked by pidProjectionPresetSpecified = False and a Nothing
        ' name. This is the same shape CopyProjectionPreset produces for an unspecified source
        ' preset, so a custom projection and the default look alike to map code.
        Dim ptmpProjectionPreset As New XsdMap.projectionPresetType
        ' Imposta proiezioni preset su cilindrica personalizzata (EPSG:1029 equirectangular)
        ptmpProjectionPreset.pidProjectionPresetSpecified = False
        ptmpProjectionPreset.name = Nothing
        ptmpProjectionPreset.projection = SetProjectionDefault()
        Return ptmpProjectionPreset
    End Function

    ''' <summary>
    ''' Initialize Projection Type object with default values.
    ''' </summary>
    ''' <returns>Projection Type object.</returns>
    Public Function SetProjectionDefault() As XsdMap.projectionType
        ' Builds projection 1029 with every numeric parameter neutral: no false origin, centre at
        ' 0/0, scales of 1, and zero azimuth, bearing and standard parallels. The unit comes from
        ' catalogue entry 9001 of kind length. Both its id and its nick are stored, and
        ' GetMapInformation later looks up the nick to find the conversion scale.
        Dim ptmpConversionUnit As XsdConversionUnits.conversionUnitType
        Dim ptmpMapProjection As New XsdMap.projectionType
        ' Imposta proiezione su EPSG:1029 equirectangular
        ptmpMapProjection.idProjection = 1029
        ' The display name is taken from gProjections, so the catalogue must contain id 1029
        ' before this runs; its name field is read without a check.
        ptmpMapProjection.name = GetProjectionById(gProjections, 1029).name
        ptmpMapProjection.falseEasting = 0
        ptmpMapProjection.falseNorthing = 0
        ptmpConversionUnit = GetConversionUnitById(gConversionUnits, 9001, "length")
        ptmpMapProjection.idUnit = ptmpConversionUnit.idUnit
        ptmpMapProjection.unit = ptmpConversionUnit.nick
        ptmpMapProjection.centerLon = 0
        ptmpMapProjection.centerLat = 0
        ptmpMapProjection.scaleX = 1
        ptmpMapProjection.scaleY = 1
        ptmpMapProjection.centerLineAzimuth = 0
        ptmpMapProjection.centerLineBearing = 0
        ptmpMapProjection.firstStdLat = 0
        ptmpMapProjection.secondStdLat = 0
        Return ptmpMapProjection
    End Function

    ''' <summary>
    ''' Initialize Projection Type object to pseudo mercator (EPSG:1024 - Google Web Map)
    ''' </summary>
    ''' <returns>Projection Type object.</returns>
    Public Function SetProjectionPseudoMercator() As XsdMap.projectionType
        ' Same parameter set as SetProjectionDefault except for the id 1024. GetMapRotation puts
        ' this projection on a copy of the map and refits there, so rotation is always measured in
        ' this one projection whatever the map's own projection is.
        Dim ptmpConversionUnit As XsdConversionUnits.conversionUnitType
        Dim ptmpMapProjection As New XsdMap.projectionType
        ' Imposta proiezione su EPSG:1024 pseudo mercator
        ptmpMapProjection.idProjection = 1024
        ptmpMapProjection.name = GetProjectionById(gProjections, 1024).name
        ptmpMapProjection.falseEasting = 0
        ptmpMapProjection.falseNorthing = 0
        ptmpConversionUnit = GetConversionUnitById(gConversionUnits, 9001, "length")
        ptmpMapProjection.idUnit = ptmpConversionUnit.idUnit
        ptmpMapProjection.unit = ptmpConversionUnit.nick
        ptmpMapProjection.centerLon = 0
        ptmpMapProjection.centerLat = 0
        ptmpMapProjection.scaleX = 1
        ptmpMapProjection.scaleY = 1
        ptmpMapProjection.centerLineAzimuth = 0
        ptmpMapProjection.centerLineBearing = 0
        ptmpMapProjection.firstStdLat = 0
        ptmpMapProjection.secondStdLat = 0
        Return ptmpMapProjection
    End Function

    ''' <summary>
    ''' Set WKT version to wkt1 by default.
    ''' </summary>
    ''' <returns>Default WKT version.</returns>
    Public Function SetWktForGdalsrsinfoDefault() As String
        ' Returns the fixed default string for the WKT version setting; callers decide how the
        ' value is used.
        Dim ptmpWkt As String
        ptmpWkt = "wkt1"
        Return ptmpWkt
    End Function

    ''' <summary>
    ''' Copy ProjectionPreset object without reference.
    ''' </summary>
    ''' <param name="lProjectionPreset">ProjectionPreset object type in XsdProjectionPresets namespace.</param>
    ''' <returns>ProjectionPreset object copy in XsdMap namespace.</returns>
    Public Function CopyProjectionPreset(ByVal lProjectionPreset As XsdProjectionPresets.projectionPresetType) As XsdMap.projectionPresetType
        ' Converts a catalogue preset into the map's own type field by field, and a Nothing source
        ' gives Nothing. When the source has no preset id, the copy is marked unspecified with no
        ' name, matching SetProjectionPresetDefault; otherwise id and name are copied. The
        ' projection always goes through CopyProjection, so a Nothing projection in the source
        ' becomes a Nothing projection in the copy.
        Dim ptmpProjectionPreset As XsdMap.projectionPresetType
        ptmpProjectionPreset = New XsdMap.projectionPresetType
        If IsNothing(lProjectionPreset) = True Then
            ptmpProjectionPreset = Nothing
        Else
            If lProjectionPreset.pidProjectionPresetSpecified = False Then
                ptmpProjectionPreset.pidProjectionPresetSpecified = False
                ptmpProjectionPreset.name = Nothing
            Else
                ptmpProjectionPreset.idProjectionPreset = lProjectionPreset.idProjectionPreset
                ptmpProjectionPreset.name = lProjectionPreset.name
            End If
            ptmpProjectionPreset.projection = CopyProjection(lProjectionPreset.projection)
        End If
        Return ptmpProjectionPreset
    End Function

    ''' <summary>
    ''' Copy Projection object without reference.
    ''' </summary>
    ''' <param name="lProjection">Projection object type in XsdProjectionPresets namespace.</param>
    ''' <returns>Projection object copy in XsdMap namespace.</returns>
    Public Function CopyProjection(ByVal lProjection As XsdProjectionPresets.projectionType) As XsdMap.projectionType
        ' Copies id, name, unit id and unit unconditionally. Each optional numeric parameter is
        ' copied only when its Specified flag is set in the source; a parameter the catalogue
        ' leaves unspecified keeps whatever value a new XsdMap.projectionType holds.
        Dim ptmpProjection As XsdMap.projectionType
        ptmpProjection = New XsdMap.projectionType
        If IsNothing(lProjection) = True Then
            ptmpProjection = Nothing
        Else
            ptmpProjection.idProjection = lProjection.idProjection
            ptmpProjection.name = lProjection.name
            If lProjection.pfalseEastingSpecified = True Then ptmpProjection.falseEasting = lProjection.falseEasting
            If lProjection.pfalseNorthingSpecified = True Then ptmpProjection.falseNorthing = lProjection.falseNorthing
            ptmpProjection.idUnit = lProjection.idUnit
            ptmpProjection.unit = lProjection.unit
            If lProjection.pcenterLonSpecified = True Then ptmpProjection.centerLon = lProjection.centerLon
            If lProjection.pcenterLatSpecified = True Then ptmpProjection.centerLat = lProjection.centerLat
            If lProjection.pscaleXSpecified = True Then ptmpProjection.scaleX = lProjection.scaleX
            If lProjection.pscaleYSpecified = True Then ptmpProjection.scaleY = lProjection.scaleY
            If lProjection.pcenterLineAzimuthSpecified = True Then ptmpProjection.centerLineAzimuth = lProjection.centerLineAzimuth
            If lProjection.pcenterLineBearingSpecified = True Then ptmpProjection.centerLineBearing = lProjection.centerLineBearing
            If lProjection.pfirstStdLatSpecified = True Then ptmpProjection.firstStdLat = lProjection.firstStdLat
            If lProjection.psecondStdLatSpecified = True Then ptmpProjection.secondStdLat = lProjection.secondStdLat
        End If
        Return ptmpProjection
    End Function

    ''' <summary>
    ''' Copy Datum object without reference.
    ''' </summary>
    ''' <param name="lDatum">Datum object type in XsdDatums namespace.</param>
    ''' <returns>Datum object copy in XsdMap namespace.</returns>
    Public Function CopyDatum(ByVal lDatum As XsdDatums.datumType) As XsdMap.datumType
        ' Keeps only id and name, and a Nothing datum yields Nothing rather than an empty object.
        Dim ptmpDatum As XsdMap.datumType
        ptmpDatum = New XsdMap.datumType
        If IsNothing(lDatum) = True Then
            ptmpDatum = Nothing
        Else
            ptmpDatum.idDatum = lDatum.idDatum
            ptmpDatum.name = lDatum.name
        End If
        Return ptmpDatum
    End Function

    ''' <summary>
    ''' Check Epsg code of projection participating to map drawing.
    ''' </summary>
    ''' <param name="idProjection">EPSG code of the projection</param>
    ''' <returns>True if EPSG code of a projections participating in drawing.</returns>
    Public Function IsValidProjection(ByVal idProjection As Integer) As Boolean
        ' Only this fixed list of projection ids is accepted for drawing. It includes 1029 and
        ' 1024, used by SetProjectionDefault and SetProjectionPseudoMercator. Any other id returns
        ' False, even one present in gProjections.
        Select Case idProjection
            Case 9801, 9802, 9804, 9805, 9806, 9807, 9812, 9814, 9815, 9820, 9822, 9827, 9840, 1029, 1024
                Return True
            Case Else
                Return False
        End Select
    End Function

    ''' <summary>
    ''' Compare lProjection1 with lProjection2.
    ''' </summary>
    ''' <param name="lProjection1">projection object 1.</param>
    ''' <param name="lProjection2">projection object 2.</param>
    ''' <returns>True if projections are same.</returns>
    Public Function IsSameProjection(ByVal lProjection1 As XsdMap.projectionType, ByVal lProjection2 As XsdMap.projectionType) As Boolean
        ' Compares id, unit id and every numeric parameter with exact equality, but not the names
        ' or the Specified flags. Two projections differing only in name therefore count as the
        ' same, while a centre longitude of 12 against 12.0000001 does not. Both arguments must be
        ' non-Nothing, because every field of each is read, and And evaluates all twelve
        ' comparisons without short-circuiting.
        If lProjection1.idProjection = lProjection2.idProjection And lProjection1.centerLon = lProjection2.centerLon And lProjection1.centerLat = lProjection2.centerLat And lProjection1.falseEasting = lProjection2.falseEasting And lProjection1.falseNorthing = lProjection2.falseNorthing And lProjection1.idUnit = lProjection2.idUnit And lProjection1.scaleX = lProjection2.scaleX And lProjection1.scaleY = lProjection2.scaleY And lProjection1.centerLineAzimuth = lProjection2.centerLineAzimuth And lProjection1.centerLineBearing = lProjection2.centerLineBearing And lProjection1.firstStdLat = lProjection2.firstStdLat And lProjection1.secondStdLat = lProjection2.secondStdLat Then
            Return True
        Else
            Return False
        End If
    End Function

    ''' <summary>
    ''' Create the map copy without vectorial data.
    ''' </summary>
    ''' <param name="lMap">The map to copy.</param>
    ''' <returns>The copied map.</returns>
    Public Function CopyMapWithoutVect(ByVal lMap As XsdMap.map) As XsdMap.map
        ' Builds a new map from the version, creator, metadata, filename, size, datum, projection
        ' preset, grids, georeference and extensions of lMap, passing each object through
        ' ObjectCopy. vect and webMap are not carried over, so the result keeps whatever a new map
        ' holds for them. GetMapRotation replaces the projection on this result and refits its
        ' coefficients.
        Dim ptmpMap As New XsdMap.map
        ptmpMap.version = lMap.version
        ptmpMap.creator = lMap.creator
        ptmpMap.metadata = ObjectCopy(lMap.metadata)
        ptmpMap.filename = lMap.filename
        ptmpMap.size = ObjectCopy(lMap.size)
        ptmpMap.datum = ObjectCopy(lMap.datum)
        ptmpMap.projectionPreset = ObjectCopy(lMap.projectionPreset)
        ptmpMap.gridGeo = ObjectCopy(lMap.gridGeo)
        ptmpMap.gridMet = ObjectCopy(lMap.gridMet)
        ptmpMap.gref = ObjectCopy(lMap.gref)
        ptmpMap.extensions = ObjectCopy(lMap.extensions)
        Return ptmpMap
    End Function

    ''' <summary>
    ''' Adjust Projection Object in order to maintain coherence between map projection name and its parameters.
    ''' </summary>
    ''' <param name="lProj">projection object to adjust.</param>
    Public Sub AdjustProjParameters(ByRef lProj As XsdMap.projectionType)
        Dim lProjection As XsdProjections.projectionType
        ' The catalogue entry for the same id holds one flag per parameter saying whether the
        ' projection uses it. For each parameter it does not use, the Specified flag on lProj is
        ' cleared, while the value itself stays in place. The entry must exist in gProjections,
        ' because its fields are read directly.
        lProjection = GetProjectionById(gProjections, lProj.idProjection)
        If lProjection.falseEasting = False Then
            lProj.pfalseEastingSpecified = False
        End If
        If lProjection.falseNorthing = False Then
            lProj.pfalseNorthingSpecified = False
        End If
        If lProjection.centerLon = False Then
            lProj.pcenterLonSpecified = False
        End If
        If lProjection.centerLat = False Then
            lProj.pcenterLatSpecified = False
        End If
        If lProjection.scaleX = False Then
            lProj.pscaleXSpecified = False
        End If
        If lProjection.scaleY = False Then
            lProj.pscaleYSpecified = False
        End If
        If lProjection.centerLineAzimuth = False Then
            lProj.pcenterLineAzimuthSpecified = False
        End If
        If lProjection.centerLineBearing = False Then
            lProj.pcenterLineBearingSpecified = False
        End If
        If lProjection.firstStdLat = False Then
            lProj.pfirstStdLatSpecified = False
        End If
        If lProjection.secondStdLat = False Then
            lProj.psecondStdLatSpecified = False
        End If
        ' Se la proiezione è Swiss oblique mercator e latitudine è 0 imposta a 45
        If lProj.idProjection = 9827 Then
            ' For projection 9827, a centre latitude of exactly 0 is replaced by 45; any non-zero
            ' value is kept unchanged.
            If lProj.centerLat = 0 Then
                lProj.centerLat = 45
            End If
        End If

        ' Se la latitudine è 0 o fuori intervallo imposta a 45
        If lProj.idProjection = 9801 Or lProj.idProjection = 9802 Then
            ' Projections 9801 and 9802 also reset latitudes at or beyond the poles: 0, 90, −90 or
            ' anything with |lat| ≥ 90 becomes 45. For example, 95 becomes 45, while 89.9 stays.
            If lProj.centerLat = 0 Or Math.Abs(lProj.centerLat) >= 90 Then
                lProj.centerLat = 45
            End If
        End If

        ' Se la latitudine standard 1 è 0 imposta a 35, se la latitudine standard 2 è 0 imposta a 55
        If lProj.idProjection = 9802 Or lProj.idProjection = 9822 Then
            ' Each standard parallel is defaulted on its own: a firstStdLat of 0 becomes 35 and a
            ' secondStdLat of 0 becomes 55. For example, first 0 and second 40 give 35 and 40.
            If lProj.firstStdLat = 0 Then
                lProj.firstStdLat = 35
            End If
            If lProj.secondStdLat = 0 Then
                lProj.secondStdLat = 55
            End If
        End If
    End Sub

    ''' <summary>
    ''' Evaluates the bounds of the map and returns false if the bounds identified are not acceptable.
    ''' </summary>
    ''' <returns>false if the map area is minimal.</returns>
    Public Function EvaluateCoverMap(ByRef map As XsdMap.map) As Boolean
        ' Finds the geographic extent by inverting three pixels on each image edge, two corners
        ' and the edge midpoint, through the current coefficients, datum and projection. The
        ' result is written into map.metadata.bounds. The row y = 0 is taken as the northern edge,
        ' so its samples feed maxlat and those at y = height feed minlat. Points inside an edge,
        ' other than its midpoint, are not sampled.
        Dim datum As XsdDatums.datumType
        Dim geoCoordUl As FunctionsCoord.GeoCoordRad
        Dim geoCoordLr As FunctionsCoord.GeoCoordRad
        Dim geoCoordCt As FunctionsCoord.GeoCoordRad

        datum = GetDatumById(gDatums, map.datum.idDatum)
        ' Left edge: top-left, bottom-left and mid-left feed minlon. If any of the three cannot be
        ' inverted, minlon falls back to −180.
        geoCoordUl = PixToDist(1, New Point(0, 0), New Point(0, 0), map).ProjectionInverse(datum, map.projectionPreset.projection)
        geoCoordLr = PixToDist(1, New Point(0, map.size.height), New Point(0, 0), map).ProjectionInverse(datum, map.projectionPreset.projection)
        geoCoordCt = PixToDist(1, New Point(0, map.size.height / 2), New Point(0, 0), map).ProjectionInverse(datum, map.projectionPreset.projection)

        If IsNothing(geoCoordUl) Or IsNothing(geoCoordLr) Or IsNothing(geoCoordCt) Then
            map.metadata.bounds.minlon = -180
        Else
            map.metadata.bounds.minlon = RadToDeg(Math.Min(Math.Min(geoCoordUl.Longitude, geoCoordLr.Longitude), geoCoordCt.Longitude))
        End If

        ' Right edge: top-right, bottom-right and mid-right feed maxlon, with a fallback of +180.
        geoCoordUl = PixToDist(1, New Point(map.size.width, 0), New Point(0, 0), map).ProjectionInverse(datum, map.projectionPreset.projection)
        geoCoordLr = PixToDist(1, New Point(map.size.width, map.size.height), New Point(0, 0), map).ProjectionInverse(datum, map.projectionPreset.projection)
        geoCoordCt = PixToDist(1, New Point(map.size.width, map.size.height / 2), New Point(0, 0), map).ProjectionInverse(datum, map.projectionPreset.projection)

        If IsNothing(geoCoordUl) Or IsNothing(geoCoordLr) Or IsNothing(geoCoordCt) Then
            map.metadata.bounds.maxlon = 180
        Else
            map.metadata.bounds.maxlon = RadToDeg(Math.Max(Math.Max(geoCoordUl.Longitude, geoCoordLr.Longitude), geoCoordCt.Longitude))
        End If

        ' Bottom edge (y = height): both bottom corners and the bottom midpoint feed minlat, with
        ' a fallback of −90.
        geoCoordUl = PixToDist(1, New Point(0, map.size.height), New Point(0, 0), map).ProjectionInverse(datum, map.projectionPreset.projection)
        geoCoordLr = PixToDist(1, New Point(map.size.width, map.size.height), New Point(0, 0), map).ProjectionInverse(datum, map.projectionPreset.projection)
        geoCoordCt = PixToDist(1, New Point(map.size.width / 2, map.size.height), New Point(0, 0), map).ProjectionInverse(datum, map.projectionPreset.projection)

        If IsNothing(geoCoordUl) Or IsNothing(geoCoordLr) Or IsNothing(geoCoordCt) Then
            map.metadata.bounds.minlat = -90
        Else
            map.metadata.bounds.minlat = RadToDeg(Math.Min(Math.Min(geoCoordUl.Latitude, geoCoordLr.Latitude), geoCoordCt.Latitude))
        End If

        ' Top edge (y = 0): both top corners and the top midpoint feed maxlat, with a fallback of
        ' +90.
        geoCoordUl = PixToDist(1, New Point(0, 0), New Point(0, 0), map).ProjectionInverse(datum, map.projectionPreset.projection)
        geoCoordLr = PixToDist(1, New Point(map.size.width, 0), New Point(0, 0), map).ProjectionInverse(datum, map.projectionPreset.projection)
        geoCoordCt = PixToDist(1, New Point(map.size.width / 2, 0), New Point(0, 0), map).ProjectionInverse(datum, map.projectionPreset.projection)

        If IsNothing(geoCoordUl) Or IsNothing(geoCoordLr) Or IsNothing(geoCoordCt) Then
            map.metadata.bounds.maxlat = 90
        Else
            map.metadata.bounds.maxlat = RadToDeg(Math.Max(Math.Max(geoCoordUl.Latitude, geoCoordLr.Latitude), geoCoordCt.Latitude))
        End If

        ' Handles a map that wraps across ±180° longitude, which leaves maxlon below minlon. If
        ' maxlon sits just past −180, it is pushed to 180; for example, minlon 170 and maxlon
        ' −179.5 become 170 to 180.
        If map.metadata.bounds.maxlon < map.metadata.bounds.minlon And map.metadata.bounds.maxlon < -178 Then
            map.metadata.bounds.maxlon = 180
        End If

        ' Runs after the previous test, so it only acts if maxlon is still below minlon and minlon
        ' is just under 180. For example, minlon 179.5 and maxlon −170 become −180 to −170.
        If map.metadata.bounds.maxlon < map.metadata.bounds.minlon And map.metadata.bounds.minlon > 178 Then
            map.metadata.bounds.minlon = -180
        End If


        ' An extent with zero width or height is reported as False, for example when every sample
        ' inverts to the same longitude, so the caller can reject the calibration. The bounds are
        ' written either way.
        If map.metadata.bounds.maxlon = map.metadata.bounds.minlon Or map.metadata.bounds.maxlat = map.metadata.bounds.minlat Then
            Return False
        Else
            Return True
        End If
    End Function

    ''' <summary>
    ''' Evaluate and set coefficients for forward transformation of the map.
    ''' </summary>
    ''' <param name="map">the map in which the coefficients are set.</param>
    Public Sub EvaluateCoeffFor(ByRef map As XsdMap.map)
        ' The number of control points picks the model. Fewer than two throws TooFewPoints; two
        ' fit a four-coefficient similarity, three an exact six-coefficient affine, and four or
        ' more a least-squares affine. Each fit is followed by CheckCalibrationValidity, and any
        ' failure throws PointsNoGood. A failed validity check is thrown after the fitting routine
        ' has already stored its new coefficients.
        Select Case map.gref.grefpntCollection.Count
            Case Is < 2
                Throw New Exception(My.Resources.Messages.TooFewPoints)
            Case 2
                If EvaluateCoeffSimilarityFor(map) = False Then
                    Throw New Exception(My.Resources.Messages.PointsNoGood)
                End If
                If CheckCalibrationValidity(map) = False Then
                    Throw New Exception(My.Resources.Messages.PointsNoGood)
                End If
            Case 3
                If EvaluateCoeffAffineFor(map) = False Then
                    Throw New Exception(My.Resources.Messages.PointsNoGood)
                End If
                If CheckCalibrationValidity(map) = False Then
                    Throw New Exception(My.Resources.Messages.PointsNoGood)
                End If
            Case Else
                If EvaluateCoeffAffineLSFor(map) = False Then
                    Throw New Exception(My.Resources.Messages.PointsNoGood)
                End If
                If CheckCalibrationValidity(map) = False Then
                    Throw New Exception(My.Resources.Messages.PointsNoGood)
                End If
        End Select
        ' Last guard over the stored coefficients: any NaN or infinity throws PointsNoGood, so a
        ' caller that catches the exception must not rely on forCoeffCollection.
        For i = 0 To map.gref.forCoeffCollection.Count - 1
            Dim dval = map.gref.forCoeffCollection(i)
            If Double.IsNaN(dval) OrElse Double.IsInfinity(dval) Then
                Throw New Exception(My.Resources.Messages.PointsNoGood)
            End If
        Next
    End Sub

    ''' <summary>
    ''' Tests the freshly stored forward coefficients. It takes the projection's centre (centerLon,
    ''' centerLat in degrees, converted to radians), projects it with the map's datum, then maps it
    ''' to pixels with DistToPix. A Nothing at either step, or any exception, gives False. It only
    ''' checks that the conversions complete, not where the pixel falls.
    ''' </summary>
    Private Function CheckCalibrationValidity(ByRef map As XsdMap.map) As Boolean
        Try
            Dim origGeoCoordRad As New FunctionsCoord.GeoCoordRad(DegToRad(Convert.ToDouble(map.projectionPreset.projection.centerLon)), DegToRad(Convert.ToDouble(map.projectionPreset.projection.centerLat)), 0)
            If IsNothing(origGeoCoordRad) Then
                Return False
            Else
                Dim origCartMeters As FunctionsCoord.CartMeters
                origCartMeters = origGeoCoordRad.ProjectionForward(GetDatumById(gDatums, map.datum.idDatum), map.projectionPreset.projection)
                If IsNothing(origCartMeters) Then
                    Return False
                Else
                    If IsNothing(DistToPix(1, origCartMeters, New Point(0, 0), map)) Then
                        Return False
                    Else
                        Return True
                    End If
                End If
            End If
        Catch ex As Exception
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Evaluate and set coefficients for inverse transformation of the map.
    ''' </summary>
    ''' <param name="map">the map in which the coefficients are set.</param>
    Public Sub EvaluateCoeffInv(ByRef map As XsdMap.map)
        ' Dispatches on the number of forward coefficients, so EvaluateCoeffFor must have run
        ' first. Four gives the similarity inverse and six the affine inverse; any other count
        ' leaves invCoeffCollection as it was before the scan below. An affine fit with zero
        ' determinant shows up here: dividing by zero gives infinities or NaN, which the scan
        ' turns into PointsNoGood.
        Select Case map.gref.forCoeffCollection.Count
            Case 4
                EvaluateCoeffSimilarityInv(map)
            Case 6
                EvaluateCoeffAffineInv(map)
        End Select
        ' Verifica che tutti siano valori numerici
        For i = 0 To map.gref.invCoeffCollection.Count - 1
            Dim dval = map.gref.invCoeffCollection(i)
            If Double.IsNaN(dval) OrElse Double.IsInfinity(dval) Then
                Throw New Exception(My.Resources.Messages.PointsNoGood)
            End If
        Next
    End Sub

    ''' <summary>
    ''' Fits a rotation-plus-scale transform to exactly two points. Pixel positions are first
    ''' shifted so the image centre is the origin; for example, pixel (250, 100) on a 1000 × 800
    ''' image becomes (−250, −300). The coefficients satisfy X = a·px + b·py + c and Y = b·px − a·py
    ''' + d in projected units, which reproduces both points exactly. The opposite signs on py make
    ''' the model include a reflection of the pixel y axis.
    ''' </summary>
    Private Function EvaluateCoeffSimilarityFor(ByRef map As XsdMap.map) As Boolean

        Try
            If map.gref.grefpntCollection.Count <> 2 Then
                Return False
            End If

            Dim lDatum As XsdDatums.datumType = GetDatumById(gDatums, map.datum.idDatum)
            Dim p1 = map.gref.grefpntCollection(0)
            Dim p2 = map.gref.grefpntCollection(1)

            Dim px1 As Double = p1.x - map.size.width / 2.0
            Dim py1 As Double = p1.y - map.size.height / 2.0
            Dim px2 As Double = p2.x - map.size.width / 2.0
            Dim py2 As Double = p2.y - map.size.height / 2.0

            ' Geographic coordinates of p1
            Dim gc1 As New FunctionsCoord.GeoCoordRad(DegToRad(p1.lon), DegToRad(p1.lat), 0)
            ' Geographic coordinates of p2
            Dim gc2 As New FunctionsCoord.GeoCoordRad(DegToRad(p2.lon), DegToRad(p2.lat), 0)
            ' Projected coordinates of both points. A Nothing from ProjectionForward makes the
            ' member access on the next lines throw, and the Catch turns that into False.
            Dim m1 As FunctionsCoord.CartMeters = gc1.ProjectionForward(lDatum, map.projectionPreset.projection)
            Dim m2 As FunctionsCoord.CartMeters = gc2.ProjectionForward(lDatum, map.projectionPreset.projection)

            Dim abx As Double = px2 - px1
            Dim aby As Double = py2 - py1
            Dim acx As Double = m2.X - m1.X
            Dim acy As Double = m2.Y - m1.Y

            ' Use complex division: (acx, acy) / (abx, aby)
            Dim denom As Double = abx * abx + aby * aby
            ' The squared pixel distance between the points is zero only when both have the same
            ' pixel position; in that case no scale or rotation can be derived.
            If denom <= 0.0 Then
                Return False
            End If
            ' Multiplying the metre difference by the pixel difference and dividing by its squared
            ' length gives the complex quotient (acx + i·acy) / (abx − i·aby). Example: pixel step
            ' (100, 0) and metre step (0, 200) give denom 10000, a = 0 and b = 2, so X grows 2 per
            ' pixel of py and Y grows 2 per pixel of px.
            Dim a As Double = (abx * acx - aby * acy) / denom
            Dim b As Double = (aby * acx + abx * acy) / denom
            ' c and d shift the fitted transform so that the first point lands exactly on its
            ' projected position; the second then follows from a and b.
            Dim c As Double = m1.X - a * px1 - b * py1
            Dim d As Double = m1.Y - b * px1 + a * py1

            ' Stored in the order a, c, b, d. EvaluateCoeffSimilarityInv, GetMapRotation and the
            ' coefficient printout in GetMapInformation all read this order by index.
            map.gref.forCoeffCollection.Clear()
            map.gref.forCoeffCollection.Add(a)
            map.gref.forCoeffCollection.Add(c)
            map.gref.forCoeffCollection.Add(b)
            map.gref.forCoeffCollection.Add(d)
            Return True
        Catch ex As Exception
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Inverts X = a·px + b·py + c, Y = b·px − a·py + d. The linear part [[a, b], [b, −a]] is its
    ''' own inverse up to the factor 1/(a² + b²), so the inverse keeps the same a, c, b, d layout:
    ''' px = (a·X + b·Y − (a·c + b·d)) / denom and py = (b·X − a·Y + (a·d − b·c)) / denom. Example:
    ''' a = 0, b = 2, c = d = 0 give denom 4 and inverse coefficients 0, 0, 0.5, 0.
    ''' </summary>
    Private Sub EvaluateCoeffSimilarityInv(ByRef map As XsdMap.map)
        Dim a As Double = map.gref.forCoeffCollection.Item(0)
        Dim c As Double = map.gref.forCoeffCollection.Item(1)
        Dim b As Double = map.gref.forCoeffCollection.Item(2)
        Dim d As Double = map.gref.forCoeffCollection.Item(3)
        Dim denom = a * a + b * b
        ' A zero scale, or a non-finite one from bad forward values, cannot be inverted. It throws
        ' PointsNoGood before invCoeffCollection is touched.
        If denom <= 0.0 OrElse Double.IsNaN(denom) OrElse Double.IsInfinity(denom) Then
            Throw New Exception(My.Resources.Messages.PointsNoGood)
        End If
        map.gref.invCoeffCollection.Clear()
        map.gref.invCoeffCollection.Add(a / denom)
        map.gref.invCoeffCollection.Add(-(a * c + b * d) / denom)
        map.gref.invCoeffCollection.Add(b / denom)
        map.gref.invCoeffCollection.Add((-b * c + a * d) / denom)
    End Sub

    ''' <summary>
    ''' Solves two 3×3 systems exactly for three control points. Each row of x holds the centred
    ''' pixel (px, py, 1), and b1, b2 hold the projected X and Y, so the solution gives X = cx0·px +
    ''' cx1·py + cx2, and likewise for Y. An unprojectable point, a non-finite value, a
    ''' near-collinear pixel layout, a solver exception or a non-finite coefficient returns False
    ''' before forCoeffCollection is cleared.
    ''' </summary>
    Private Function EvaluateCoeffAffineFor(ByRef map As XsdMap.map) As Boolean
        Dim count = map.gref.grefpntCollection.Count
        If count <> 3 Then
            Return False
        End If

        ' Unlike the two-point fit, the datum lookup and the projection loop are not inside a Try.
        ' An exception raised there propagates to the caller of EvaluateCoeffFor instead of
        ' becoming False.
        Dim lDatum As XsdDatums.datumType = GetDatumById(gDatums, map.datum.idDatum)
        Dim x(count - 1, 2) As Double 'x(0,0): G1x, x(0,1): G1y, x(0,2): 1 ---> x(1,0): G2x, x(1,1): G2y, x(1,2): 1 ---> x(2,0): G3x, x(2,1): G3y, x(2,2): 1
        Dim b1(count - 1), b2(count - 1) As Double
        Dim coeffX(), coeffY() As Double

        For i = 0 To count - 1
            Dim p = map.gref.grefpntCollection(i)
            x(i, 0) = p.x - map.size.width / 2.0
            x(i, 1) = p.y - map.size.height / 2.0
            x(i, 2) = 1

            ' Geographic coordinates of the point
            Dim gc As New FunctionsCoord.GeoCoordRad(DegToRad(p.lon), DegToRad(p.lat), 0)
            ' Each control point's degrees are converted to radians and projected with the map's
            ' datum and projection. The results are the metres the fit must reproduce.
            Dim m As FunctionsCoord.CartMeters = gc.ProjectionForward(lDatum, map.projectionPreset.projection)
            If IsNothing(m) Then
                Return False
            End If
            b1(i) = m.X
            b2(i) = m.Y
            If Double.IsNaN(b1(i)) OrElse Double.IsInfinity(b1(i)) OrElse Double.IsNaN(b2(i)) OrElse Double.IsInfinity(b2(i)) Then
                Return False
            End If
        Next
        ' Verify the matrix is valid
        If AreThreePointsCollinear(x) Then
            ' A collinear pixel layout is rejected before solving, because three points on a line
            ' leave the affine system singular or badly conditioned. The test uses pixel positions
            ' only, with a relative threshold.
            Return False
        End If

        ' Solve the linear system
        Try
            coeffX = LinearEqSystem(x, b1)
            coeffY = LinearEqSystem(x, b2)
        Catch ex As Exception
            Return False
        End Try

        ' Final check on computed coefficients
        If Not AreCoefficientsFinite(coeffX, coeffY) Then
            Return False
        End If

        ' Store the results
        map.gref.forCoeffCollection.Clear()
        ' Layout is the three X coefficients, then the three Y ones: [cx0, cx1, cx2, cy0, cy1,
        ' cy2]. EvaluateCoeffAffineInv and IsAffineTransformWellConditioned index this layout
        ' directly.
        For i = 0 To coeffX.Length - 1
            map.gref.forCoeffCollection.Add(coeffX(i))
        Next
        For i = 0 To coeffY.Length - 1
            map.gref.forCoeffCollection.Add(coeffY(i))
        Next
        Return True
    End Function

    Private Sub EvaluateCoeffAffineInv(ByRef map As XsdMap.map)
        ' Inverts the linear part [[f0, f1], [f3, f4]] by its determinant and carries the offsets
        ' f2 and f5 through. This gives px = (f4·X − f1·Y + f1·f5 − f4·f2) / det and py = (−f3·X +
        ' f0·Y + f3·f2 − f0·f5) / det, in the same six-slot layout. Example: f = [2, 0, 10, 0, 2,
        ' 20] gives det 4 and inverse [0.5, 0, −5, 0, 0.5, −10].
        Dim det = map.gref.forCoeffCollection.Item(0) * map.gref.forCoeffCollection.Item(4) - map.gref.forCoeffCollection.Item(1) * map.gref.forCoeffCollection.Item(3)
        map.gref.invCoeffCollection.Clear()
        map.gref.invCoeffCollection.Add(map.gref.forCoeffCollection.Item(4) / det)
        map.gref.invCoeffCollection.Add(-map.gref.forCoeffCollection.Item(1) / det)
        map.gref.invCoeffCollection.Add((map.gref.forCoeffCollection.Item(1) * map.gref.forCoeffCollection.Item(5) - map.gref.forCoeffCollection.Item(4) * map.gref.forCoeffCollection.Item(2)) / det)
        map.gref.invCoeffCollection.Add(-map.gref.forCoeffCollection.Item(3) / det)
        map.gref.invCoeffCollection.Add(map.gref.forCoeffCollection.Item(0) / det)
        map.gref.invCoeffCollection.Add((map.gref.forCoeffCollection.Item(3) * map.gref.forCoeffCollection.Item(2) - map.gref.forCoeffCollection.Item(0) * map.gref.forCoeffCollection.Item(5)) / det)
    End Sub


    ''' <summary>
    ''' Fits the six affine coefficients by least squares for three or more points, so with four or
    ''' more the transform is a best fit rather than passing through every point. It builds the same
    ''' centred pixel rows and projected right-hand sides as the exact fit, and solves X and Y
    ''' separately. Non-finite or badly conditioned results are rejected without changing
    ''' forCoeffCollection.
    ''' </summary>
    Private Function EvaluateCoeffAffineLSFor(ByRef map As XsdMap.map) As Boolean
        Dim count = map.gref.grefpntCollection.Count
        If count < 3 Then
            Return False
        End If

        Dim x(count - 1, 2) As Double 'x(0,0): G1x, x(0,1): G1y, x(0,2): 1 ---> x(1,0): G2x, x(1,1): G2y, x(1,2): 1 ---> x(2,0): G3x, x(2,1): G3y, x(2,2): 1
        Dim b1(count - 1), b2(count - 1) As Double
        Dim coeffX(), coeffY() As Double
        Dim lDatum As XsdDatums.datumType = GetDatumById(gDatums, map.datum.idDatum)

        For i = 0 To count - 1
            Dim p = map.gref.grefpntCollection(i)
            x(i, 0) = p.x - map.size.width / 2.0
            x(i, 1) = p.y - map.size.height / 2.0
            x(i, 2) = 1
            ' The projected point is recomputed from the stored degrees. A Nothing result or a
            ' non-finite coordinate ends the fit with False; as in the exact fit, an exception
            ' from the projection is not caught here.
            Dim gc As New FunctionsCoord.GeoCoordRad(DegToRad(map.gref.grefpntCollection(i).lon), DegToRad(map.gref.grefpntCollection(i).lat), 0)
            Dim m As FunctionsCoord.CartMeters = gc.ProjectionForward(lDatum, map.projectionPreset.projection)
            If m Is Nothing Then
                Return False
            End If
            b1(i) = m.X
            b2(i) = m.Y
            If Double.IsNaN(b1(i)) OrElse Double.IsInfinity(b1(i)) OrElse Double.IsNaN(b2(i)) OrElse Double.IsInfinity(b2(i)) Then
                Return False
            End If
        Next

        ' Solve the linear system using the QR method
        Try
            ' Both solves share the same pixel matrix. An exception from either, such as the
            ' ArithmeticException raised for degenerate point layouts, turns into False.
            coeffX = SolveLeastSquaresQR(x, b1)
            coeffY = SolveLeastSquaresQR(x, b2)
        Catch ex As Exception
            Return False
        End Try

        ' Final check on computed coefficients
        If Not AreCoefficientsFinite(coeffX, coeffY) Then
            Return False
        End If

        ' Additional check for numerical stability
        Dim combinedCoeffs(5) As Double
        ' Rebuilds the six-slot layout [cx0, cx1, cx2, cy0, cy1, cy2] so the conditioning test can
        ' read the linear part from slots 0, 1, 3 and 4.
        Array.Copy(coeffX, 0, combinedCoeffs, 0, 3)
        Array.Copy(coeffY, 0, combinedCoeffs, 3, 3)

        ' Rejects transforms that stretch one direction far more than the other: the ratio of the
        ' weakest to the strongest stretch must be at least 1e-6.
        If Not IsAffineTransformWellConditioned(combinedCoeffs) Then
            Return False
        End If

        ' If we reach this point, the solution is valid
        map.gref.forCoeffCollection.Clear()
        For i = 0 To 2
            map.gref.forCoeffCollection.Add(coeffX(i))
        Next
        For i = 0 To 2
            map.gref.forCoeffCollection.Add(coeffY(i))
        Next
        Return True
    End Function

    ''' <summary>
    ''' Tests collinearity without depending on scale. The cross product is twice the triangle area,
    ''' and dividing it by the squared longest side gives a ratio that stays the same when all three
    ''' points are scaled together. Malformed input and coincident points count as collinear.
    ''' Example: (0, 0), (100, 0), (50, 1) give 100 / 10000 = 0.01, so they are accepted; (50, 0.02)
    ''' as the third point gives 0.0002, below 0.0005, so they are collinear.
    ''' </summary>
    Private Function AreThreePointsCollinear(mat As Double(,), Optional minRelativeArea As Double = 0.0005) As Boolean
        If mat Is Nothing OrElse mat.GetLength(0) <> 3 OrElse mat.GetLength(1) < 2 Then
            Return True
        End If

        ' Coordinate dei tre punti
        Dim x1 = mat(0, 0), y1 = mat(0, 1)
        Dim x2 = mat(1, 0), y2 = mat(1, 1)
        Dim x3 = mat(2, 0), y3 = mat(2, 1)

        ' Area orientata del triangolo (prodotto vettoriale)
        Dim signedArea2 = (x2 - x1) * (y3 - y1) - (y2 - y1) * (x3 - x1)

        ' Possiamo confrontarla con la lunghezza dei lati massimi
        Dim a2 = (x2 - x1) ^ 2 + (y2 - y1) ^ 2          ' lato AB^2
        Dim b2 = (x3 - x1) ^ 2 + (y3 - y1) ^ 2          ' lato AC^2
        Dim c2 = (x3 - x2) ^ 2 + (y3 - y2) ^ 2          ' lato BC^2
        Dim dMaxSquared = Math.Max(a2, Math.Max(b2, c2))

        If dMaxSquared = 0 Then Return True 'punti coincidenti

        Return Math.Abs(signedArea2) / dMaxSquared < minRelativeArea
    End Function

    ''' <summary>
    ''' Solves matrix·x ≈ rhs in the least-squares sense by Householder QR. Each column is reflected
    ''' so that its entries below the diagonal vanish, the same reflections are applied to the
    ''' right-hand side, and back substitution on the resulting upper triangle gives the solution.
    ''' It works on copies of both inputs. Fewer rows than columns, or an rhs of the wrong length,
    ''' raise ArgumentException; degenerate data raises ArithmeticException.
    ''' </summary>
    Private Function SolveLeastSquaresQR(matrix As Double(,), rhs As Double()) As Double()
        Dim rows As Integer = matrix.GetLength(0)
        Dim cols As Integer = matrix.GetLength(1)

        If rows < cols Then
            Throw New ArgumentException("Il numero di equazioni deve essere almeno pari al numero di incognite")
        End If

        If rhs Is Nothing OrElse rhs.Length <> rows Then
            Throw New ArgumentException("Dimensioni della matrice e del vettore dei termini noti non compatibili")
        End If

        Dim workingMatrix(rows - 1, cols - 1) As Double
        ' Array.Copy treats both two-dimensional arrays as flat row-major storage. This reproduces
        ' the matrix exactly because both arrays have identical dimensions.
        Array.Copy(matrix, workingMatrix, matrix.Length)

        ' Create a copy of the right-hand side vector
        Dim workingRhs(rows - 1) As Double
        Array.Copy(rhs, workingRhs, rhs.Length)

        ' QR decomposition using Householder reflections
        For k As Integer = 0 To cols - 1
            ' Compute the Householder vector
            Dim alpha As Double = 0
            ' alpha is the Euclidean length of column k from the diagonal down. Zero means the
            ' column is already all zero there, which makes the system rank-deficient.
            For i As Integer = k To rows - 1
                alpha += workingMatrix(i, k) * workingMatrix(i, k)
            Next
            alpha = Math.Sqrt(alpha)

            ' Verifica validità alpha
            If alpha = 0 OrElse Double.IsNaN(alpha) OrElse Double.IsInfinity(alpha) Then
                Throw New ArithmeticException("Matrice dei punti di controllo singolare o non valida")
            End If

            Dim sign As Double
            ' The reflection sends the column onto sign·e1, with sign opposite to the diagonal
            ' entry, so that in beta(0) = a_kk − sign the two magnitudes add instead of
            ' cancelling. Example: column (3, 4) gives alpha 5, sign −5 and beta (8, 4), rather
            ' than (−2, 4).
            If workingMatrix(k, k) >= 0 Then
                sign = -alpha
            Else
                sign = alpha
            End If

            Dim beta As Double() = New Double(rows - k - 1) {}
            beta(0) = workingMatrix(k, k) - sign

            For i As Integer = k + 1 To rows - 1
                beta(i - k) = workingMatrix(i, k)
            Next

            Dim norm2 As Double = 0
            For i As Integer = 0 To beta.Length - 1
                norm2 += beta(i) * beta(i)
            Next

            ' Verifica validità norm2
            If norm2 = 0 OrElse Double.IsNaN(norm2) OrElse Double.IsInfinity(norm2) Then
                Throw New ArithmeticException("Impossibile eseguire la fattorizzazione QR")
            End If

            ' With tau = 2 / |beta|², the reflection I − tau·beta·betaᵀ is applied to each column
            ' from k onward. Earlier columns are already zero below the diagonal and stay
            ' untouched. For beta (8, 4), |beta|² is 80 and tau is 0.025, and column (3, 4)
            ' becomes (−5, 0).
            Dim tau As Double = 2 / norm2

            For j As Integer = k To cols - 1
                Dim innerProduct As Double = 0
                For i As Integer = k To rows - 1
                    innerProduct += beta(i - k) * workingMatrix(i, j)
                Next

                Dim factor As Double = tau * innerProduct
                For i As Integer = k To rows - 1
                    workingMatrix(i, j) -= factor * beta(i - k)
                Next
            Next

            ' The same reflection is applied to the right-hand side, so after the loop workingRhs
            ' holds Qᵀ·rhs; its first cols entries feed the back substitution.
            Dim innerProd2 As Double = 0
            For i As Integer = k To rows - 1
                innerProd2 += beta(i - k) * workingRhs(i)
            Next

            Dim factor2 As Double = tau * innerProd2
            For i As Integer = k To rows - 1
                workingRhs(i) -= factor2 * beta(i - k)
            Next

            ' Writes the exact reflected values instead of the rounded results of the update, so
            ' the diagonal entry is sign and everything below it is exactly zero.
            workingMatrix(k, k) = sign
            For i As Integer = k + 1 To rows - 1
                workingMatrix(i, k) = 0
            Next
        Next

        ' Check for singularity using relative threshold
        Dim maxDiag As Double = 0
        ' The singularity test is relative to the largest diagonal of R, so it does not depend on
        ' the units of the input. Any diagonal at or below 1e-12 of the largest rejects the
        ' points, as when all control points share one pixel row.
        For i As Integer = 0 To cols - 1
            maxDiag = Math.Max(maxDiag, Math.Abs(workingMatrix(i, i)))
        Next

        ' Se maxDiag è zero o non valido, la matrice è degenere
        If maxDiag = 0 OrElse Double.IsNaN(maxDiag) OrElse Double.IsInfinity(maxDiag) Then
            Throw New ArithmeticException("I punti di controllo non determinano una trasformazione affine")
        End If

        For i As Integer = 0 To cols - 1
            ' Use a strict threshold to ensure numerical stability
            If Math.Abs(workingMatrix(i, i)) <= 1.0E-12 * maxDiag Then
                Throw New ArithmeticException("I punti di controllo sono allineati o geometricamente insufficienti")
            End If
        Next

        ' Back substitution
        Dim solution(cols - 1) As Double
        ' Solves R·x = Qᵀ·rhs from the last unknown upward. Rows below cols only hold the residual
        ' and are ignored. Example: R = [[2, 1], [0, 4]] with right side (5, 8) gives x1 = 2 and
        ' x0 = (5 − 2) / 2 = 1.5.
        For i As Integer = cols - 1 To 0 Step -1
            Dim sum As Double = workingRhs(i)

            For j As Integer = i + 1 To cols - 1
                sum -= workingMatrix(i, j) * solution(j)
            Next

            solution(i) = sum / workingMatrix(i, i)

            ' Additional check for NaN or Infinity values
            If Double.IsNaN(solution(i)) OrElse Double.IsInfinity(solution(i)) Then
                Throw New ArithmeticException("Il calcolo dei coefficienti ha prodotto un valore non valido")
            End If
        Next

        Return solution
    End Function

    ''' <summary>
    ''' Returns False for a Nothing array or for any NaN or infinite entry; an empty array passes
    ''' the test.
    ''' </summary>
    Private Function AreCoefficientsFinite(coeffX As Double(), coeffY As Double()) As Boolean
        If coeffX Is Nothing OrElse coeffY Is Nothing Then
            Return False
        End If

        For Each val As Double In coeffX
            If Double.IsNaN(val) OrElse Double.IsInfinity(val) Then
                Return False
            End If
        Next

        For Each val As Double In coeffY
            If Double.IsNaN(val) OrElse Double.IsInfinity(val) Then
                Return False
            End If
        Next

        Return True
    End Function

    ''' <summary>
    ''' Expects the six-slot layout [a, b, tx, c, d, ty] and measures how unevenly the linear part J
    ''' = [[a, b], [c, d]] stretches space. JᵀJ is the symmetric matrix built below, and its
    ''' eigenvalues are the squared singular values of J, so sqrt(lambdaMin / lambdaMax) is the
    ''' ratio of the weakest stretch to the strongest. Example: a = d = 1, b = c = 0 gives 1 and
    ''' passes; a = 1, d = 1e-7 gives 1e-7, under the default 1e-6, and fails.
    ''' </summary>
    Private Function IsAffineTransformWellConditioned(coeff As Double(), Optional minRatio As Double = 0.000001) As Boolean
        If coeff Is Nothing OrElse coeff.Length <> 6 Then
            Return False
        End If

        For Each coeffValue In coeff ' first verify that all coefficients are finite
            If Double.IsNaN(coeffValue) OrElse Double.IsInfinity(coeffValue) Then Return False
        Next

        ' symmetric matrix M = [a²+c², ab+cd; ab+cd, b²+d²]
        Dim a As Double = coeff(0) ' a11
        Dim b As Double = coeff(1) ' a12
        Dim c As Double = coeff(3) ' a21
        Dim d As Double = coeff(4) ' a22

        Dim A_ As Double = a * a + c * c
        Dim B_ As Double = a * b + c * d
        Dim C_ As Double = b * b + d * d

        Dim trace As Double = A_ + C_   ' sum of eigen-values  
        ' The eigenvalues of a symmetric 2×2 matrix are (trace ± sqrt((A − C)² + 4B²)) / 2, and
        ' Math.Max(0, …) keeps rounding from producing a negative square root.
        Dim diff As Double = Math.Sqrt(Math.Max(0, (A_ - C_) * (A_ - C_) + 4 * B_ * B_)) ' distance between eigen-values
        Dim lambdaMax As Double = (trace + diff) / 2 ' largest eigenvalue
        Dim lambdaMin As Double = (trace - diff) / 2 ' smallest eigenvalue
        ' A zero or negative lambdaMin means J collapses some direction entirely, so the transform
        ' is rejected before the ratio is formed.
        If lambdaMax <= 0 OrElse lambdaMin <= 0 Then Return False
        Return (Math.Sqrt(lambdaMin / lambdaMax) >= minRatio)
    End Function

    ''' <summary>
    ''' Returns the rotation angle of the map.
    ''' </summary>
    ''' <param name="lMap">The map of which you want to calculate the rotation angle.</param>
    ''' <returns>The rotation angle in radiant.</returns>
    Public Function GetMapRotation(ByVal lMap As XsdMap.map, ByVal lDatum As XsdDatums.datumType) As Double
        ' Create a copy of the map and set the projection to Google Web Map
        Dim ptmpMap As XsdMap.map = CopyMapWithoutVect(lMap)
        ' Measures rotation on a copy whose projection is set to pseudo mercator, refitting both
        ' coefficient sets there. A fitting failure returns Double.MinValue, which
        ' GetMapInformation treats as meaning no angle.
        ptmpMap.projectionPreset.projection = SetProjectionPseudoMercator()
        Try
            ' Evaluate georeferencing coefficients
            EvaluateCoeffFor(ptmpMap)
            EvaluateCoeffInv(ptmpMap)
        Catch ex As Exception
            ' If an error occurs, return Double.MinValue (error code)
            Return Double.MinValue
        End Try
        ' Evaluate the rotation angle based on the number of georeferencing coefficients
        Select Case lMap.gref.forCoeffCollection.Count
            ' The model is chosen by the coefficient count of lMap, while the values are read from
            ' the refitted copy built from the same control points. For the similarity fit, a and
            ' b are scale times the cosine and sine of the angle, so Atan2(b, a) recovers it in
            ' radians in the right quadrant; for example, a = 0 and b = 2 give π/2.
            Case 4
                ' Evaluate rotation angle for similarity transformation
                Dim y As Double = ptmpMap.gref.forCoeffCollection.Item(2)
                Dim x As Double = ptmpMap.gref.forCoeffCollection.Item(0)

                If Double.IsNaN(x) OrElse Double.IsInfinity(x) OrElse
                   Double.IsNaN(y) OrElse Double.IsInfinity(y) OrElse
                   (x = 0 AndAlso y = 0) Then
                    Return Double.MinValue
                End If

                Return Math.Atan2(y, x)
            ' For an affine fit, angle1 comes from the X row (slots 0 and 1) and angle2 from the Y
            ' row (slots 3 and 4). Each uses Atan plus a π correction for the quadrant, and their
            ' mean is returned. A zero in slot 0 or slot 4 uses π/2 directly, to avoid dividing by
            ' zero.
            Case 6
                Dim angle1 As Double
                Dim angle2 As Double
                If ptmpMap.gref.forCoeffCollection.Item(0) = 0 Then
                    angle1 = Math.PI / 2
                Else
                    angle1 = Math.Atan(ptmpMap.gref.forCoeffCollection.Item(1) / ptmpMap.gref.forCoeffCollection.Item(0))
                    If Math.Sign(ptmpMap.gref.forCoeffCollection.Item(0)) = -1 Then
                        angle1 += Math.Sign(ptmpMap.gref.forCoeffCollection.Item(1)) * Math.PI
                    End If
                End If
                If ptmpMap.gref.forCoeffCollection.Item(4) = 0 Then
                    angle2 = Math.PI / 2
                Else
                    angle2 = -Math.Atan(ptmpMap.gref.forCoeffCollection.Item(3) / ptmpMap.gref.forCoeffCollection.Item(4))
                    If Math.Sign(ptmpMap.gref.forCoeffCollection.Item(4)) = 1 Then
                        angle2 += Math.Sign(ptmpMap.gref.forCoeffCollection.Item(3)) * Math.PI
                    End If
                End If
                Return (angle1 + angle2) / 2
            Case Else
                ' Not georeferenced
                Return Double.MinValue
        End Select
    End Function

    ''' <summary>
    ''' Evaluate map metres for pixel in X direction
    ''' </summary>
    ''' <param name="lMap">map to evaluate</param>
    ''' <returns>Map metres for pixel in X direction</returns>
    Public Function GetMapMtPixelScaleX(ByVal lMap As XsdMap.map) As Double
        ' Takes two pixels on the middle row, 5 pixels in from each side, inverts both to
        ' geographic coordinates, and divides the distance between them from OrthodromicDistance
        ' by the pixel span width − 10. Example: on a 1010-pixel-wide map whose sample points are
        ' 2000 m apart, the result is 2 m per pixel. A failed inversion, or a non-positive or
        ' non-finite distance, throws UnableToCalculateMapScale.
        Dim lDatum As XsdDatums.datumType = GetDatumById(gDatums, lMap.datum.idDatum)
        Dim p1 As New Point(5, lMap.size.height / 2)
        Dim p2 As New Point(lMap.size.width - 5, lMap.size.height / 2)
        Dim geoCoo1 As FunctionsCoord.GeoCoordRad = PixToDist(1, p1, New Point(0, 0), lMap).ProjectionInverse(lDatum, lMap.projectionPreset.projection)
        Dim geoCoo2 As FunctionsCoord.GeoCoordRad = PixToDist(1, p2, New Point(0, 0), lMap).ProjectionInverse(lDatum, lMap.projectionPreset.projection)
        If IsNothing(geoCoo1) Or IsNothing(geoCoo2) Then
            Throw New Exception(My.Resources.Messages.UnableToCalculateMapScale)
        End If
        Dim scale As Double = OrthodromicDistance(geoCoo1, geoCoo2, lDatum)
        If Double.IsNaN(scale) OrElse Double.IsInfinity(scale) OrElse scale <= 0 Then
            Throw New Exception(My.Resources.Messages.UnableToCalculateMapScale)
        End If
        Return scale / (lMap.size.width - 10)
    End Function

    ''' <summary>
    ''' Evaluate map metres for pixel in Y direction
    ''' </summary>
    ''' <param name="lMap">map to evaluate</param>
    ''' <returns>Map metres for pixel in Y direction</returns>
    Public Function GetMapMtPixelScaleY(ByVal lMap As XsdMap.map) As Double
        ' Same method along the middle column, 5 pixels in from the top and bottom, divided by
        ' height − 10.
        Dim lDatum As XsdDatums.datumType = GetDatumById(gDatums, lMap.datum.idDatum)
        Dim p1 As New Point(lMap.size.width / 2, 5)
        Dim p2 As New Point(lMap.size.width / 2, lMap.size.height - 5)
        Dim geoCoo1 As FunctionsCoord.GeoCoordRad = PixToDist(1, p1, New Point(0, 0), lMap).ProjectionInverse(lDatum, lMap.projectionPreset.projection)
        Dim geoCoo2 As FunctionsCoord.GeoCoordRad = PixToDist(1, p2, New Point(0, 0), lMap).ProjectionInverse(lDatum, lMap.projectionPreset.projection)
        If IsNothing(geoCoo1) Or IsNothing(geoCoo2) Then
            Throw New Exception(My.Resources.Messages.UnableToCalculateMapScale)
        End If
        Dim scale As Double = OrthodromicDistance(geoCoo1, geoCoo2, lDatum)
        If Double.IsNaN(scale) OrElse Double.IsInfinity(scale) OrElse scale <= 0 Then
            Throw New Exception(My.Resources.Messages.UnableToCalculateMapScale)
        End If
        Return scale / (lMap.size.height - 10)
    End Function

    Public Function GetMapMtPixel(ByVal lMap As XsdMap.map) As Double
        ' Plain average of the two directions; for example, 2 and 3 m per pixel give 2.5. An
        ' exception from either direction propagates.
        Return (GetMapMtPixelScaleX(lMap) + GetMapMtPixelScaleY(lMap)) / 2
    End Function

    ''' <summary>
    ''' Gets the best Google zoom factor that can be used for loading the Google map.
    ''' </summary>
    ''' <param name="mapMtPixel">Map metres for pixel.</param>
    ''' <returns>Calculated zoom factor.</returns>
    Public Function GetGoogleZoom(ByVal mapMtPixel As Double) As Integer
        ' Picks the web tile zoom from 0 to 20 whose nominal resolution, 40,000,000 / (256 ·
        ' 2^zoom) metres per pixel, is closest to mapMtPixel. That is about 156,250 at zoom 0,
        ' halving with each step. Example: 150 m per pixel is 2.6 away from zoom 10 (152.6) and
        ' 73.7 away from zoom 11 (76.3), so 10 is returned. The strict < keeps the lower zoom on
        ' an exact tie.
        Dim bestZoom As Integer = 0
        Dim minDiff As Double = [Double].MaxValue

        For zoom As Integer = 0 To 20
            Dim diff As Double = Math.Abs(mapMtPixel - 40000000.0 / (256 * (1 << zoom)))
            If diff < minDiff Then
                minDiff = diff
                bestZoom = zoom
            End If
        Next

        Return bestZoom
    End Function

    ''' <summary>
    ''' Gets the best Google zoom factor that can process the map that can be used for loading the Google map.
    ''' </summary>
    ''' <param name="lMapBounds">Map Bounds object.</param>
    ''' <param name="lMapSize">Map Size object.</param>
    ''' <returns>Calculated zoom factor.</returns>
    Public Function GetGoogleZoom(ByVal lMapBounds As XsdMap.boundsType, ByVal lMapSize As Size) As Integer
        Dim latFraction As Double
        Dim lngDiff As Double
        Dim lngFraction As Double
        ' Chooses the highest zoom at which the bounds fit inside lMapSize, computed separately
        ' for height and width and capped at 18. The latitude span is measured in Mercator terms
        ' through LatRad and divided by π, giving a fraction of the full map height. The longitude
        ' span is a fraction of 360°; a negative span, from bounds that cross ±180, is wrapped by
        ' adding 360.
        latFraction = (LatRad(lMapBounds.maxlat) - LatRad(lMapBounds.minlat)) / Math.PI
        lngDiff = lMapBounds.maxlon - lMapBounds.minlon
        lngFraction = (If((lngDiff < 0), lngDiff + 360, lngDiff)) / 360

        ' A zero span in either direction cannot limit the zoom, so the cap of 18 is returned
        ' directly; this also avoids dividing by zero in Zoom.
        If latFraction = 0 Or lngFraction = 0 Then
            Return 18
        End If

        ' Example: a 1024-pixel width and a 90° longitude span give fraction 0.25, and 1024 / 256
        ' / 0.25 = 16 gives zoom 4. The smaller of the two axis results is kept so that both fit.
        Dim latZoom As Integer = Zoom(lMapSize.Height, latFraction)
        Dim lngZoom As Integer = Zoom(lMapSize.Width, lngFraction)
        Return Math.Min(Math.Min(latZoom, lngZoom), 18)
    End Function

    Private Function LatRad(ByVal lat As Double) As Double
        ' Returns half the Mercator ordinate of a latitude in degrees: log((1 + sin) / (1 − sin))
        ' / 2 is the Mercator y in radians, which is clamped to ±π and then halved. The clamp
        ' keeps the poles finite, so the full latitude range maps to ±π/2 and a whole-world span
        ' becomes fraction 1 once divided by π. Latitude 0 gives 0.
        Dim sinValue As Double = Math.Sin(lat * Math.PI / 180)
        Return Math.Max(Math.Min(Math.Log((1 + sinValue) / (1 - sinValue)) / 2, Math.PI), -Math.PI) / 2
    End Function

    Private Function Zoom(ByVal mapPix As Integer, ByVal fraction As Double) As Integer
        ' Largest zoom whose 256 · 2^zoom pixel world, scaled by the fraction, still fits in
        ' mapPix: floor(log2(mapPix / 256 / fraction)). Example: 800 pixels at fraction 0.5 give
        ' log2(6.25) ≈ 2.64, so zoom 2. Math.Floor returns a Double, which is converted on return.
        Return Math.Floor(Math.Log(mapPix / 256 / fraction) / Math.Log(2))
    End Function

    ''' <summary>
    ''' Get information about the map.
    ''' </summary>
    ''' <param name="lFilename">Map Metadata Filename (String).</param>
    ''' <param name="lMap">Map object.</param>
    ''' <returns>Returns Map text info String.</returns>
    Public Function GetMapInformation(ByVal lFilename As String, ByVal lMap As XsdMap.map, ByVal lGcpWarningThreshold As Decimal) As String

        ' Builds a plain-text report by appending lines, each ending in CRLF and indented by lTab.
        ' The sections are identification, image, web layers, datum, projection and its
        ' parameters, grids, corner or bounds coordinates, control points with their errors,
        ' coefficients, rotation and scale, and vector counts. Sections without data are skipped.
        ' Degree values use gAppUSCultureInfo, while rounded metre values and coefficients use the
        ' current culture's ToString.
        Dim lTab As String = "     "
        Dim lNwl As String = ""
        Dim lDatum As XsdDatums.datumType
        Dim lScaleImg As Double
        Dim lProjection As XsdProjections.projectionType
        Dim lProjectionPreset As XsdProjectionPresets.projectionPresetType
        Dim lConversionUnit As XsdConversionUnits.conversionUnitType

        ' Datum and projection are read again from the catalogues by id, for fields the map copy
        ' lacks such as ellipsoid and prime meridian. Both lookups must succeed, because their
        ' fields are read below without a check.
        lDatum = GetDatumById(gDatums, lMap.datum.idDatum)
        lProjection = GetProjectionById(gProjections, lMap.projectionPreset.projection.idProjection)

        ' Valori di default per la scala e l'unità di misura
        lScaleImg = 1
        ' Control-point errors are divided by lScaleImg and labelled with lUnit. When the
        ' projection unit is missing, or its nick is not found among length units, they stay at
        ' scale 1 with label m.
        Dim lUnit = "m"

        ' Gestione Unità
        If lMap.projectionPreset.projection.unit IsNot Nothing Then
            ' The unit nick stored on the projection is looked up among length units to get its
            ' scale and display nick.
            lConversionUnit = GetConversionUnitByNick(gConversionUnits, lMap.projectionPreset.projection.unit, "length")
            If lConversionUnit IsNot Nothing Then
                lScaleImg = lConversionUnit.scale
                lUnit = lConversionUnit.nick
            End If
        End If

        ' Legend
        lNwl &= My.Resources.Messages.MapIdentification & vbCrLf
        lNwl &= lTab & My.Resources.Messages.MapFileName & ": " & lFilename & vbCrLf
        lNwl &= lTab & My.Resources.Messages.MapName & ": " & lMap.metadata.name & vbCrLf
        lNwl &= lTab & My.Resources.Messages.MapDescription & ": " & lMap.metadata.desc & vbCrLf
        ' Filename
        If lMap.filename <> "" Then
            ' The image section appears only for maps with an image file; the control-point error
            ' block below uses the same filename test.
            lNwl &= vbCrLf
            lNwl &= My.Resources.Messages.MapImage & vbCrLf
            lNwl &= lTab & My.Resources.Messages.MapFileName & ": " & lMap.filename & vbCrLf
            lNwl &= lTab & My.Resources.Messages.MapSize & ": " & lMap.size.width.ToString & " x " & lMap.size.height.ToString & vbCrLf
        End If
        ' Web Map Information
        If lMap.webMap.loadMapCollection.Count > 0 Then
            ' Each loaded layer is listed as a web map when its type is W and as a local map
            ' otherwise, together with its opacity and z-index.
            lNwl &= vbCrLf
            lNwl &= My.Resources.Messages.MapWeb & vbCrLf
            lNwl &= lTab & My.Resources.Messages.MapCenterLon & ": " & lMap.webMap.centerLon.ToString(gAppUSCultureInfo) & "°" & lTab & My.Resources.Messages.MapCenterLat & ": " & lMap.webMap.centerLat.ToString(gAppUSCultureInfo) & "°" & vbCrLf
            lNwl &= lTab & My.Resources.Messages.MapZoom & ": " & lMap.webMap.zoom.ToString & vbCrLf
            For Each oloadMap As XsdMap.loadMapType In lMap.webMap.loadMapCollection
                lNwl &= lTab & If(oloadMap.type = "W", My.Resources.Messages.MapWebMap, My.Resources.Messages.MapLocalMap) & ": " & oloadMap.mapWebOrLocal & lTab & My.Resources.Messages.MapOpacity & ": " & oloadMap.opacity.ToString() & lTab & My.Resources.Messages.MapZIndex & ": " & oloadMap.zIndex.ToString & vbCrLf
            Next
        End If
        'Datum sempre presente
        lNwl &= vbCrLf
        ' The datum section is always written. The name comes from the map, while ids, prime
        ' meridian with its Greenwich longitude, ellipsoid and unit come from the catalogue entry.
        lNwl &= My.Resources.Messages.MapDatum & vbCrLf
        lNwl &= lTab & My.Resources.Messages.MapDatum & ": " & lDatum.idDatum.ToString & " - " & lMap.datum.name & vbCrLf
        lNwl &= lTab & My.Resources.Messages.MapPrimeMeridian & ": " & lDatum.idPrimeMeridian.ToString & " - " & lDatum.primeMeridian & " (" & lDatum.greenwichLon.ToString() & "°)" & vbCrLf
        lNwl &= lTab & My.Resources.Messages.MapEllipsoid & ": " & lDatum.idEllipsoid.ToString & " - " & lDatum.ellipsoid & vbCrLf
        lNwl &= lTab & My.Resources.Messages.UnitOfMeasure & ": " & lDatum.idUnit.ToString & " - " & lDatum.unit & vbCrLf
        'Projection sempre presente
        lNwl &= vbCrLf
        lNwl &= My.Resources.Messages.MapProjection & vbCrLf
        'Projection Preset
        lProjectionPreset = GetProjectionPresetByIdProjectionPreset(gProjectionPresets, lMap.projectionPreset.idProjectionPreset)
        ' The preset line is printed only when the map's preset id is found in gProjectionPresets.
        If (IsNothing(lProjectionPreset) = False) Then
            lNwl &= lTab & My.Resources.Messages.MapCRS & ": " & lProjectionPreset.idProjectionPreset.ToString & " - " & lMap.projectionPreset.name & vbCrLf
        End If
        lNwl &= lTab & My.Resources.Messages.MapProjection & ": " & lProjection.idProjection.ToString & " - " & lMap.projectionPreset.projection.name & vbCrLf
        lNwl &= lTab & My.Resources.Messages.MapCenterLon & ": " & lMap.projectionPreset.projection.centerLon.ToString(gAppUSCultureInfo) & "°" & lTab & My.Resources.Messages.MapCenterLat & ": " & lMap.projectionPreset.projection.centerLat.ToString(gAppUSCultureInfo) & "°" & vbCrLf
        lNwl &= lTab & My.Resources.Messages.MapFalseEast & ": " & lMap.projectionPreset.projection.falseEasting.ToString(gAppUSCultureInfo) & lTab & My.Resources.Messages.MapFalseNorth & ": " & lMap.projectionPreset.projection.falseNorthing.ToString(gAppUSCultureInfo) & vbCrLf
        lNwl &= lTab & My.Resources.Messages.UnitOfMeasure & ": " & lMap.projectionPreset.projection.idUnit.ToString & " - " & lMap.projectionPreset.projection.unit & vbCrLf

        ' Extra parameters are shown only for projections that list them here. scaleX and scaleY
        ' are shown for 9801, 9802, 9812, 9815 and 9822, and a single scale, taken from scaleY,
        ' for 9806 and 9807. Centre-line azimuth and bearing are shown for 9812 and 9815, and
        ' standard parallels for 9802 and 9822.
        Select Case lMap.projectionPreset.projection.idProjection
            Case 9801, 9802, 9812, 9815, 9822
                lNwl &= lTab & My.Resources.Messages.MapScaleX & ": " & lMap.projectionPreset.projection.scaleX.ToString(gAppUSCultureInfo) & lTab & My.Resources.Messages.MapScaleY & ": " & lMap.projectionPreset.projection.scaleY.ToString(gAppUSCultureInfo) & vbCrLf
            Case 9806, 9807
                lNwl &= lTab & My.Resources.Messages.MapScale & ": " & lMap.projectionPreset.projection.scaleY.ToString(gAppUSCultureInfo) & vbCrLf
        End Select

        Select Case lMap.projectionPreset.projection.idProjection
            Case 9812, 9815
                lNwl &= lTab & My.Resources.Messages.MapCenterLineAzimuth & ": " & lMap.projectionPreset.projection.centerLineAzimuth.ToString(gAppUSCultureInfo) & "°" & lTab & My.Resources.Messages.MapCenterLineBearing & ": " & lMap.projectionPreset.projection.centerLineBearing.ToString(gAppUSCultureInfo) & "°" & vbCrLf
        End Select

        Select Case lMap.projectionPreset.projection.idProjection
            Case 9802, 9822
                lNwl &= lTab & My.Resources.Messages.MapFirstStdLat & ": " & lMap.projectionPreset.projection.firstStdLat.ToString(gAppUSCultureInfo) & "°" & lTab & My.Resources.Messages.MapSecondStdLat & ": " & lMap.projectionPreset.projection.secondStdLat.ToString(gAppUSCultureInfo) & "°" & vbCrLf
        End Select
        ' A grid section appears when the grid exists and at least one increment is flagged as
        ' specified; each increment line is then printed only if its own flag is set.
        If IsNothing(lMap.gridGeo) = False AndAlso (lMap.gridGeo.plonIncrementSpecified = True Or lMap.gridGeo.platIncrementSpecified = True) Then
            lNwl &= vbCrLf
            lNwl &= My.Resources.Messages.MapGrid & vbCrLf
            'Lon Increment
            If lMap.gridGeo.plonIncrementSpecified = True Then
                lNwl &= lTab & My.Resources.Messages.MapIncrLongitude & ": " & lMap.gridGeo.lonIncrement.ToString(gAppUSCultureInfo) & """" & vbCrLf
            End If
            'Lat Increment
            If lMap.gridGeo.platIncrementSpecified = True Then
                lNwl &= lTab & My.Resources.Messages.MapIncrLatitude & ": " & lMap.gridGeo.latIncrement.ToString(gAppUSCultureInfo) & """" & vbCrLf
            End If
        End If
        If IsNothing(lMap.gridMet) = False AndAlso (lMap.gridMet.peastIncrementSpecified = True Or lMap.gridMet.pnorthIncrementSpecified = True) Then
            lNwl &= vbCrLf
            lNwl &= My.Resources.Messages.MapMetGrid & vbCrLf
            'East Increment
            If lMap.gridMet.peastIncrementSpecified = True Then
                lNwl &= lTab & My.Resources.Messages.MapIncrEast & ": " & lMap.gridMet.eastIncrement.ToString(gAppUSCultureInfo) & " " & lMap.projectionPreset.projection.unit & vbCrLf
            End If
            'North Increment
            If lMap.gridMet.pnorthIncrementSpecified = True Then
                lNwl &= lTab & My.Resources.Messages.MapIncrNorth & ": " & lMap.gridMet.northIncrement.ToString(gAppUSCultureInfo) & " " & lMap.projectionPreset.projection.unit & vbCrLf
            End If
        End If

        ' With a non-zero image size, the four corners and the centre are converted and listed;
        ' otherwise the stored metadata bounds are printed instead.
        If lMap.size.width <> 0 And lMap.size.height <> 0 Then
            'Upper-Left Coord
            Dim yPtImg As New Point(0, 0)
            Dim yPtRef As New Point(0, 0)
            ' Each point goes through the same steps: pixel to projected through PixToDist,
            ' inverse projection to radians, then UTM and a forward projection back to metres. A
            ' point that cannot be inverted is left out of the report.
            Dim lGeoCoordRad As FunctionsCoord.GeoCoordRad = PixToDist(1, yPtImg, yPtRef, lMap).ProjectionInverse(lDatum, lMap.projectionPreset.projection)
            Dim lGeoCoordUTM As FunctionsCoord.GeoCoordUTM = Nothing
            Dim lCartMeters As FunctionsCoord.CartMeters = Nothing
            If IsNothing(lGeoCoordRad) = False Then
            lGeoCoordUTM = lGeoCoordRad.ToGeoCoordUTM(lDatum)
            lCartMeters = lGeoCoordRad.ProjectionForward(lDatum, lMap.projectionPreset.projection)
            lNwl &= vbCrLf
            lNwl &= My.Resources.Messages.MapUpperLeftCoord & vbCrLf
            lNwl &= lTab & My.Resources.Messages.MapPixel & " X: 0" & lTab & My.Resources.Messages.MapPixel & " Y: 0" & vbCrLf
            lNwl &= lTab & My.Resources.Messages.MapLongitude & ": " & RadToDeg(lGeoCoordRad.Longitude).ToString(gAppUSCultureInfo) & "°" & lTab & My.Resources.Messages.MapLatitude & ": " & RadToDeg(lGeoCoordRad.Latitude).ToString(gAppUSCultureInfo) & "°" & vbCrLf
            ' Projected easting and northing are printed only when they differ from the UTM
            ' values; when both pairs match, only the UTM line appears.
            If lCartMeters.X <> lGeoCoordUTM.X Or lCartMeters.Y <> lGeoCoordUTM.Y Then
                lNwl &= lTab & My.Resources.Messages.MapProjEast & ": " & Math.Round(lCartMeters.X, 1).ToString() & " " & lMap.projectionPreset.projection.unit & lTab & My.Resources.Messages.MapProjNorth & ": " & Math.Round(lCartMeters.Y, 1).ToString() & " " & lMap.projectionPreset.projection.unit & vbCrLf
            End If
            lNwl &= lTab & My.Resources.Messages.MapUTMEast & ": " & Math.Round(lGeoCoordUTM.X, 1).ToString() & " " & lUnit & lTab & My.Resources.Messages.MapUTMNorth & ": " & Math.Round(lGeoCoordUTM.Y, 1).ToString() & " " & lUnit & lTab & My.Resources.Messages.MapUTMZone & ": " & lGeoCoordUTM.Zone.ToString() & lGeoCoordUTM.ZoneNS & vbCrLf
            End If
            'Lower-Left Coord
            yPtImg = New Point(0, lMap.size.height)
            yPtRef = New Point(0, 0)
            lGeoCoordRad = PixToDist(1, yPtImg, yPtRef, lMap).ProjectionInverse(lDatum, lMap.projectionPreset.projection)
            If IsNothing(lGeoCoordRad) = False Then
            lGeoCoordUTM = lGeoCoordRad.ToGeoCoordUTM(lDatum)
            lCartMeters = lGeoCoordRad.ProjectionForward(lDatum, lMap.projectionPreset.projection)
            lNwl &= vbCrLf
            lNwl &= My.Resources.Messages.MapLowerLeftCoord & vbCrLf
            lNwl &= lTab & My.Resources.Messages.MapPixel & " X: 0" & lTab & My.Resources.Messages.MapPixel & " Y: " & lMap.size.height.ToString & vbCrLf
            lNwl &= lTab & My.Resources.Messages.MapLongitude & ": " & RadToDeg(lGeoCoordRad.Longitude).ToString(gAppUSCultureInfo) & "°" & lTab & My.Resources.Messages.MapLatitude & ": " & RadToDeg(lGeoCoordRad.Latitude).ToString(gAppUSCultureInfo) & "°" & vbCrLf
            If lCartMeters.X <> lGeoCoordUTM.X Or lCartMeters.Y <> lGeoCoordUTM.Y Then
                lNwl &= lTab & My.Resources.Messages.MapProjEast & ": " & Math.Round(lCartMeters.X, 1).ToString() & " " & lMap.projectionPreset.projection.unit & lTab & My.Resources.Messages.MapProjNorth & ": " & Math.Round(lCartMeters.Y, 1).ToString() & " " & lMap.projectionPreset.projection.unit & vbCrLf
            End If
            lNwl &= lTab & My.Resources.Messages.MapUTMEast & ": " & Math.Round(lGeoCoordUTM.X, 1).ToString() & " " & lUnit & lTab & My.Resources.Messages.MapUTMNorth & ": " & Math.Round(lGeoCoordUTM.Y, 1).ToString() & " " & lUnit & lTab & My.Resources.Messages.MapUTMZone & ": " & lGeoCoordUTM.Zone.ToString() & lGeoCoordUTM.ZoneNS & vbCrLf
            End If
            'Upper-Right Coord
            yPtImg = New Point(lMap.size.width, 0)
            yPtRef = New Point(0, 0)
            lGeoCoordRad = PixToDist(1, yPtImg, yPtRef, lMap).ProjectionInverse(lDatum, lMap.projectionPreset.projection)
            If IsNothing(lGeoCoordRad) = False Then
            lGeoCoordUTM = lGeoCoordRad.ToGeoCoordUTM(lDatum)
            lCartMeters = lGeoCoordRad.ProjectionForward(lDatum, lMap.projectionPreset.projection)
            lNwl &= vbCrLf
            lNwl &= My.Resources.Messages.MapUpperRightCoord & vbCrLf
            lNwl &= lTab & My.Resources.Messages.MapPixel & " X: " & lMap.size.width.ToString & lTab & My.Resources.Messages.MapPixel & " Y: 0" & vbCrLf
            lNwl &= lTab & My.Resources.Messages.MapLongitude & ": " & RadToDeg(lGeoCoordRad.Longitude).ToString(gAppUSCultureInfo) & "°" & lTab & My.Resources.Messages.MapLatitude & ": " & RadToDeg(lGeoCoordRad.Latitude).ToString(gAppUSCultureInfo) & "°" & vbCrLf
            If lCartMeters.X <> lGeoCoordUTM.X Or lCartMeters.Y <> lGeoCoordUTM.Y Then
                lNwl &= lTab & My.Resources.Messages.MapProjEast & ": " & Math.Round(lCartMeters.X, 1).ToString() & " " & lMap.projectionPreset.projection.unit & lTab & My.Resources.Messages.MapProjNorth & ": " & Math.Round(lCartMeters.Y, 1).ToString() & " " & lMap.projectionPreset.projection.unit & vbCrLf
            End If
            lNwl &= lTab & My.Resources.Messages.MapUTMEast & ": " & Math.Round(lGeoCoordUTM.X, 1).ToString() & " " & lUnit & lTab & My.Resources.Messages.MapUTMNorth & ": " & Math.Round(lGeoCoordUTM.Y, 1).ToString() & " " & lUnit & lTab & My.Resources.Messages.MapUTMZone & ": " & lGeoCoordUTM.Zone.ToString() & lGeoCoordUTM.ZoneNS & vbCrLf
            End If
            'Lower-Right Coord
            yPtImg = New Point(lMap.size.width, lMap.size.height)
            yPtRef = New Point(0, 0)
            lGeoCoordRad = PixToDist(1, yPtImg, yPtRef, lMap).ProjectionInverse(lDatum, lMap.projectionPreset.projection)
            If IsNothing(lGeoCoordRad) = False Then
            lGeoCoordUTM = lGeoCoordRad.ToGeoCoordUTM(lDatum)
            lCartMeters = lGeoCoordRad.ProjectionForward(lDatum, lMap.projectionPreset.projection)
            lNwl &= vbCrLf
            lNwl &= My.Resources.Messages.MapLowerRightCoord & vbCrLf
            lNwl &= lTab & My.Resources.Messages.MapPixel & " X: " & lMap.size.width.ToString & lTab & My.Resources.Messages.MapPixel & " Y: " & lMap.size.height.ToString & vbCrLf
            lNwl &= lTab & My.Resources.Messages.MapLongitude & ": " & RadToDeg(lGeoCoordRad.Longitude).ToString(gAppUSCultureInfo) & "°" & lTab & My.Resources.Messages.MapLatitude & ": " & RadToDeg(lGeoCoordRad.Latitude).ToString(gAppUSCultureInfo) & "°" & vbCrLf
            If lCartMeters.X <> lGeoCoordUTM.X Or lCartMeters.Y <> lGeoCoordUTM.Y Then
                lNwl &= lTab & My.Resources.Messages.MapProjEast & ": " & Math.Round(lCartMeters.X, 1).ToString() & " " & lMap.projectionPreset.projection.unit & lTab & My.Resources.Messages.MapProjNorth & ": " & Math.Round(lCartMeters.Y, 1).ToString() & " " & lMap.projectionPreset.projection.unit & vbCrLf
            End If
            lNwl &= lTab & My.Resources.Messages.MapUTMEast & ": " & Math.Round(lGeoCoordUTM.X, 1).ToString() & " " & lUnit & lTab & My.Resources.Messages.MapUTMNorth & ": " & Math.Round(lGeoCoordUTM.Y, 1).ToString() & " " & lUnit & lTab & My.Resources.Messages.MapUTMZone & ": " & lGeoCoordUTM.Zone.ToString() & lGeoCoordUTM.ZoneNS & vbCrLf
            End If
            'Center Coord
            yPtImg = New Point(lMap.size.width / 2, lMap.size.height / 2)
            yPtRef = New Point(0, 0)
            lGeoCoordRad = PixToDist(1, yPtImg, yPtRef, lMap).ProjectionInverse(lDatum, lMap.projectionPreset.projection)
            If IsNothing(lGeoCoordRad) = False Then
            lGeoCoordUTM = lGeoCoordRad.ToGeoCoordUTM(lDatum)
            lCartMeters = lGeoCoordRad.ProjectionForward(lDatum, lMap.projectionPreset.projection)
            lNwl &= vbCrLf
            lNwl &= My.Resources.Messages.MapCenterCoord & vbCrLf
            ' The centre pixel numbers are rounded with CInt, which rounds halves to even; for
            ' example, width 1001 gives 500.5, which prints as 500.
            lNwl &= lTab & My.Resources.Messages.MapPixel & " X: " & CInt(lMap.size.width / 2).ToString & lTab & My.Resources.Messages.MapPixel & " Y: " & CInt(lMap.size.height / 2).ToString & vbCrLf
            lNwl &= lTab & My.Resources.Messages.MapLongitude & ": " & RadToDeg(lGeoCoordRad.Longitude).ToString(gAppUSCultureInfo) & "°" & lTab & My.Resources.Messages.MapLatitude & ": " & RadToDeg(lGeoCoordRad.Latitude).ToString(gAppUSCultureInfo) & "°" & vbCrLf
            If lCartMeters.X <> lGeoCoordUTM.X Or lCartMeters.Y <> lGeoCoordUTM.Y Then
                lNwl &= lTab & My.Resources.Messages.MapProjEast & ": " & Math.Round(lCartMeters.X, 1).ToString() & " " & lMap.projectionPreset.projection.unit & lTab & My.Resources.Messages.MapProjNorth & ": " & Math.Round(lCartMeters.Y, 1).ToString() & " " & lMap.projectionPreset.projection.unit & vbCrLf
            End If
            lNwl &= lTab & My.Resources.Messages.MapUTMEast & ": " & Math.Round(lGeoCoordUTM.X, 1).ToString() & " " & lUnit & lTab & My.Resources.Messages.MapUTMNorth & ": " & Math.Round(lGeoCoordUTM.Y, 1).ToString() & " " & lUnit & lTab & My.Resources.Messages.MapUTMZone & ": " & lGeoCoordUTM.Zone.ToString() & lGeoCoordUTM.ZoneNS & vbCrLf
            End If
        Else
            'Bounds
            lNwl &= vbCrLf
            lNwl &= My.Resources.Messages.MapBounds & vbCrLf
            ' Without an image size, the report falls back to the bounds stored in metadata,
            ' minimum then maximum for each axis.
            lNwl &= lTab & My.Resources.Messages.MapLongitude & ": " & lMap.metadata.bounds.minlon.ToString(gAppUSCultureInfo) & "°" & lTab & lMap.metadata.bounds.maxlon.ToString(gAppUSCultureInfo) & "°" & vbCrLf
            lNwl &= lTab & My.Resources.Messages.MapLatitude & ": " & lMap.metadata.bounds.minlat.ToString(gAppUSCultureInfo) & "°" & lTab & lMap.metadata.bounds.maxlat.ToString(gAppUSCultureInfo) & "°" & vbCrLf
        End If

        If IsNothing(lMap.gref) = False Then
            If lMap.gref.grefpntCollection.Count > 0 Then
                lNwl &= vbCrLf
                lNwl &= My.Resources.Messages.MapGeoRef & vbCrLf
                ' Min and max start at Double.MinValue, used as an unset marker so that the first
                ' measured error fills both. lError sums squared errors, and lErrorCount counts
                ' only points whose error could be measured.
                Dim lGcpMinErr As Double = [Double].MinValue
                Dim lGcpMaxErr As Double = [Double].MinValue
                Dim lError As Double = 0
                Dim lErrorCount As Integer = 0
                Dim lGcpRMSMedErr As Double = [Double].MinValue
                For i As Integer = 0 To lMap.gref.grefpntCollection.Count - 1
                    If i > 0 Then
                        lNwl &= vbCrLf
                    End If
                    ' Each control point is listed with its pixel position, degrees, projected
                    ' metres when they differ from UTM, and UTM. The error line is added only when
                    ' the map has an image file.
                    Dim lGeoCoordRad As New FunctionsCoord.GeoCoordRad(DegToRad(lMap.gref.grefpntCollection.Item(i).lon), DegToRad(lMap.gref.grefpntCollection.Item(i).lat), 0)
                    Dim lGeoCoordUTM As FunctionsCoord.GeoCoordUTM = lGeoCoordRad.ToGeoCoordUTM(lDatum)
                    Dim lCartMeters As FunctionsCoord.CartMeters = lGeoCoordRad.ProjectionForward(lDatum, lMap.projectionPreset.projection)
                    lNwl &= lTab & My.Resources.Messages.MapPixel & " X: " & lMap.gref.grefpntCollection.Item(i).x.ToString & lTab & My.Resources.Messages.MapPixel & " Y: " & lMap.gref.grefpntCollection.Item(i).y.ToString & vbCrLf
                    lNwl &= lTab & My.Resources.Messages.MapLongitude & ": " & lMap.gref.grefpntCollection.Item(i).lon.ToString(gAppUSCultureInfo) & "°" & lTab & My.Resources.Messages.MapLatitude & ": " & lMap.gref.grefpntCollection.Item(i).lat.ToString(gAppUSCultureInfo) & "°" & vbCrLf
                    If lCartMeters.X <> lGeoCoordUTM.X Or lCartMeters.Y <> lGeoCoordUTM.Y Then
                        lNwl &= lTab & My.Resources.Messages.MapProjEast & ": " & Math.Round(lCartMeters.X, 1).ToString() & " " & lMap.projectionPreset.projection.unit & lTab & My.Resources.Messages.MapProjNorth & ": " & Math.Round(lCartMeters.Y, 1).ToString() & " " & lMap.projectionPreset.projection.unit & vbCrLf
                    End If
                    lNwl &= lTab & My.Resources.Messages.MapUTMEast & ": " & Math.Round(lGeoCoordUTM.X, 1).ToString() & " " & lUnit & lTab & My.Resources.Messages.MapUTMNorth & ": " & Math.Round(lGeoCoordUTM.Y, 1).ToString() & " " & lUnit & lTab & My.Resources.Messages.MapUTMZone & ": " & lGeoCoordUTM.Zone.ToString() & lGeoCoordUTM.ZoneNS & vbCrLf
                    If lMap.filename <> "" Then
                        Dim yPtLonLat As New FunctionsCoord.GeoCoordRad(DegToRad(lMap.gref.grefpntCollection.Item(i).lon), DegToRad(lMap.gref.grefpntCollection.Item(i).lat), 0)
                        ' The error of a control point is the distance between where the current
                        ' coefficients put its pixel and its stated longitude and latitude: pixel
                        ' to projected via PixToDist, inverse projection, then
                        ' OrthodromicDistance. A pixel that cannot be inverted gets no error line
                        ' and is left out of the statistics.
                        Dim yPtImg As FunctionsCoord.CartMeters = PixToDist(New Point(lMap.gref.grefpntCollection.Item(i).x, lMap.gref.grefpntCollection.Item(i).y), lMap)
                        Dim yPtImg2Ref As New FunctionsCoord.CartMeters(yPtImg.X, yPtImg.Y, 0)
                        Dim yPtRefRad As FunctionsCoord.GeoCoordRad = yPtImg2Ref.ProjectionInverse(lDatum, lMap.projectionPreset.projection)
                        If IsNothing(yPtRefRad) = False Then
                            Dim lCurrError As Double = OrthodromicDistance(yPtRefRad, yPtLonLat, lDatum)
                            If lCurrError < lGcpMinErr OrElse lGcpMinErr = [Double].MinValue Then
                                lGcpMinErr = lCurrError
                            End If
                            If lCurrError > lGcpMaxErr OrElse lGcpMaxErr = [Double].MinValue Then
                                lGcpMaxErr = lCurrError
                            End If
                            lError += lCurrError * lCurrError
                            lErrorCount += 1
                            Dim lWarning As String = ""
                            ' The warning mark is decided on the raw distance, before division by
                            ' lScaleImg, while the printed value is divided and rounded to one
                            ' decimal.
                            If lCurrError > CDbl(lGcpWarningThreshold) Then
                                lWarning = "⚠"
                            End If
                            lNwl &= lTab & My.Resources.Messages.MapGCPError & ": " & Math.Round(lCurrError / lScaleImg, 1).ToString() & " " & lUnit & " " & lWarning & vbCrLf
                        End If
                    End If
                Next
                If lMap.filename <> "" AndAlso lErrorCount > 0 Then
                    ' Root mean square of the measured errors, sqrt(Σerror² / n); for example,
                    ' errors 3 and 4 give sqrt(12.5) ≈ 3.5. The summary appears only when at least
                    ' one error was measured.
                    lGcpRMSMedErr = Math.Sqrt(lError / lErrorCount)
                    lNwl &= vbCrLf
                    lNwl &= lTab & My.Resources.Messages.MapGCPErrorMin & ": " & Math.Round(lGcpMinErr / lScaleImg, 1).ToString() & " " & lUnit & vbCrLf
                    lNwl &= lTab & My.Resources.Messages.MapGCPErrorMax & ": " & Math.Round(lGcpMaxErr / lScaleImg, 1).ToString() & " " & lUnit & vbCrLf
                    lNwl &= lTab & My.Resources.Messages.MapGCPErrorRMS & ": " & Math.Round(lGcpRMSMedErr / lScaleImg, 1).ToString() & " " & lUnit & vbCrLf
                End If
            End If
            If IsNothing(lMap.gref) = False Then
                If lMap.gref.forCoeffCollection.Count > 0 Then
                    lNwl &= vbCrLf
                    lNwl &= My.Resources.Messages.MapCoeffDir & vbCrLf
                    ' Similarity coefficients are printed two per row (a, c then b, d) and affine
                    ' ones three per row. The second affine row lists slot 4 before slot 3 and
                    ' then slot 5. Any other count prints only the heading.
                    Select Case lMap.gref.forCoeffCollection.Count
                        Case 4
                            lNwl &= lTab & lMap.gref.forCoeffCollection.Item(0).ToString() & lTab & lMap.gref.forCoeffCollection.Item(1).ToString() & vbCrLf
                            lNwl &= lTab & lMap.gref.forCoeffCollection.Item(2).ToString() & lTab & lMap.gref.forCoeffCollection.Item(3).ToString() & vbCrLf
                        Case 6
                            lNwl &= lTab & lMap.gref.forCoeffCollection.Item(0).ToString() & lTab & lMap.gref.forCoeffCollection.Item(1).ToString() & lTab & lMap.gref.forCoeffCollection.Item(2).ToString() & vbCrLf
                            lNwl &= lTab & lMap.gref.forCoeffCollection.Item(4).ToString() & lTab & lMap.gref.forCoeffCollection.Item(3).ToString() & lTab & lMap.gref.forCoeffCollection.Item(5).ToString() & vbCrLf
                    End Select
                End If
            End If
            If IsNothing(lMap.gref) = False Then
                If lMap.gref.invCoeffCollection.Count > 0 Then
                    lNwl &= vbCrLf
                    lNwl &= My.Resources.Messages.MapCoeffInv & vbCrLf
                    ' Inverse coefficients are printed with the same arrangement as the forward
                    ' ones.
                    Select Case lMap.gref.invCoeffCollection.Count
                        Case 4
                            lNwl &= lTab & lMap.gref.invCoeffCollection.Item(0).ToString() & lTab & lMap.gref.invCoeffCollection.Item(1).ToString() & vbCrLf
                            lNwl &= lTab & lMap.gref.invCoeffCollection.Item(2).ToString() & lTab & lMap.gref.invCoeffCollection.Item(3).ToString() & vbCrLf
                        Case 6
                            lNwl &= lTab & lMap.gref.invCoeffCollection.Item(0).ToString() & lTab & lMap.gref.invCoeffCollection.Item(1).ToString() & lTab & lMap.gref.invCoeffCollection.Item(2).ToString() & vbCrLf
                            lNwl &= lTab & lMap.gref.invCoeffCollection.Item(4).ToString() & lTab & lMap.gref.invCoeffCollection.Item(3).ToString() & lTab & lMap.gref.invCoeffCollection.Item(5).ToString() & vbCrLf
                    End Select
                End If
            End If
        End If
        ' The following info required a valid georef
        If IsNothing(lMap.gref) = False Then
            If lMap.gref.forCoeffCollection.Count > 0 Then
                lNwl &= vbCrLf
                lNwl &= My.Resources.Messages.MapCharacteristics & vbCrLf
                ' The rotation is shown only when GetMapRotation returns an angle rather than its
                ' Double.MinValue failure marker. It refits coefficients on a copy, so this line
                ' costs a full recalculation.
                Dim lRotationRad As Double = GetMapRotation(lMap, lDatum)
                Dim lRotationDeg As Double
                If lRotationRad <> [Double].MinValue Then
                    lRotationDeg = RadToDeg(lRotationRad)
                    lNwl &= lTab & My.Resources.Messages.MapRotationAngle & ": " & lRotationDeg.ToString() & "°" & vbCrLf
                End If
                Try
                    ' A scale that cannot be computed prints the exception message in place of the
                    ' value, so one bad scale does not stop the rest of the report.
                    lNwl &= lTab & My.Resources.Messages.MapScaleXMtPixel & ": " & GetMapMtPixelScaleX(lMap).ToString() & vbCrLf
                Catch exXScale As Exception
                    lNwl &= lTab & My.Resources.Messages.MapScaleXMtPixel & ": " & exXScale.Message & vbCrLf
                End Try
                Try
                    lNwl &= lTab & My.Resources.Messages.MapScaleYMtPixel & ": " & GetMapMtPixelScaleY(lMap).ToString() & vbCrLf
                Catch exYScale As Exception
                    lNwl &= lTab & My.Resources.Messages.MapScaleYMtPixel & ": " & exYScale.Message & vbCrLf
                End Try
            End If
        End If

        If IsNothing(lMap.vect) = False Then
            lNwl &= vbCrLf
            lNwl &= My.Resources.Messages.MapAddOns & vbCrLf
            lNwl &= lTab & My.Resources.Messages.MapNumIcons & ": " & lMap.vect.iconCollection.Count.ToString & vbCrLf
            lNwl &= lTab & My.Resources.Messages.MapNumComments & ": " & lMap.vect.commentCollection.Count.ToString & vbCrLf
        End If
        If IsNothing(lMap.vect) = False Then
            Dim nPts As Integer = 0
            Dim nMPts As Integer = 0
            Dim nPLns As Integer = 0
            Dim nPolys As Integer = 0
            Dim nPies As Integer = 0
            ' Point, multipoint, polyline, polygon and pie counts are summed across all themes, so
            ' the report gives totals rather than per-theme figures.
            For i As Integer = 0 To lMap.vect.themeCollection.Count - 1
                nPts += lMap.vect.themeCollection.Item(i).pointsCollection.Count
                nMPts += lMap.vect.themeCollection.Item(i).multiPointsCollection.Count
                nPLns += lMap.vect.themeCollection.Item(i).polyLinesCollection.Count
                nPolys += lMap.vect.themeCollection.Item(i).polygonsCollection.Count
                nPies += lMap.vect.themeCollection.Item(i).piesCollection.Count
            Next
            lNwl &= vbCrLf
            lNwl &= My.Resources.Messages.MapVectorialData & vbCrLf
            lNwl &= lTab & My.Resources.Messages.MapNumThemes & ": " & lMap.vect.themeCollection.Count.ToString & vbCrLf
            lNwl &= lTab & My.Resources.Messages.MapNumPoints & ": " & nPts.ToString & vbCrLf
            lNwl &= lTab & My.Resources.Messages.MapNumMultipoints & ": " & nMPts.ToString & vbCrLf
            lNwl &= lTab & My.Resources.Messages.MapNumPolylines & ": " & nPLns.ToString & vbCrLf
            lNwl &= lTab & My.Resources.Messages.MapNumPolygons & ": " & nPolys.ToString & vbCrLf
            lNwl &= lTab & My.Resources.Messages.MapNumPies & ": " & nPies.ToString & vbCrLf
        End If
        Return lNwl
    End Function

    ''' <summary>
    ''' Get extensions of world file.
    ''' </summary>
    ''' <returns>Returns a string ArrayList.</returns>
    Public Function GetAllWorldFileExtensions() As ArrayList
        ' The five world-file extensions that have a fixed mapping in
        ' GetImgFromWorldFileExtension; a new list is built on each call.
        Dim pws As New ArrayList
        pws.AddRange({".gfw", ".jgw", ".pgw", ".tfw", ".bpw"})
        Return pws
    End Function

    ''' <summary>
    ''' Get extension of image from World File extension
    ''' </summary>
    ''' <param name="worldFileExtension">The world file extension.</param>
    ''' <returns>Returns a string.</returns>
    Public Function GetImgFromWorldFileExtension(ByVal worldFileExtension As String) As String
        ' GIF Files (*.gif), JPEG Files (*.jpg), PNG Files (*.png), TIFF Files (*.tif), BMP Files (*.bmp)
        Dim pext As String
        ' Known world-file extensions map to their image extension, ignoring case. Any other value
        ' longer than two characters that ends in w loses that w; for example, .JPGW becomes .jpg
        ' and .webpw becomes .webp. Anything else gives an empty string. A Nothing argument throws
        ' at ToLower.
        Select Case worldFileExtension.ToLower()
            Case ".gfw"
                pext = ".gif"
            Case ".jgw"
                pext = ".jpg"
            Case ".pgw"
                pext = ".png"
            Case ".tfw"
                pext = ".tif"
            Case ".bpw"
                pext = ".bmp"
            Case Else
                If worldFileExtension.Length > 2 Then
                    If worldFileExtension.ToLower().Substring(worldFileExtension.Length - 1) = "w" Then
                        pext = worldFileExtension.ToLower().Substring(0, worldFileExtension.Length - 1)
                    Else
                        pext = ""
                    End If
                Else
                    pext = ""
                End If
        End Select
        Return pext
    End Function

    ''' <summary>
    ''' Get world file extension from image extension.
    ''' </summary>
    ''' <param name="imgExtension">The image extension.</param>
    ''' <returns>Returns a string.</returns>
    Public Function GetWorldFileFromImgExtension(ByVal imgExtension As String) As String
        ' GIF Files (*.gif), JPEG Files (*.jpg), PNG Files (*.png), TIFF Files (*.tif), BMP Files (*.bmp)
        Dim pext As String
        ' The reverse mapping accepts both .jpg and .jpeg and both .tif and .tiff. Any other
        ' extension gets w appended in lower case; for example, .WEBP gives .webpw, which
        ' GetImgFromWorldFileExtension turns back into .webp.
        Select Case imgExtension.ToLower()
            Case ".gif"
                pext = ".gfw"
            Case ".jpg"
                pext = ".jgw"
            Case ".jpeg"
                pext = ".jgw"
            Case ".png"
                pext = ".pgw"
            Case ".tif"
                pext = ".tfw"
            Case ".tiff"
                pext = ".tfw"
            Case ".bmp"
                pext = ".bpw"
            Case Else
                pext = imgExtension.ToLower() & "w"
        End Select
        Return pext
    End Function

    ''' <summary>
    ''' Converts the coordinates of a tile corner into a Geographic Coordinate.
    ''' </summary>
    ''' <param name="tile_x">Tile X coordinate. The coordinates of the north-west corner tile.</param>
    ''' <param name="tile_y">Tile Y coordinate. The coordinates of the north-west corner tile.</param>
    ''' <param name="zoom">zoom level.</param>
    ''' <returns>GeoCoordRad object.</returns>
    Public Function TileXYToGeoCoordRad(tile_x As Double, tile_y As Double, zoom As Integer) As FunctionsCoord.GeoCoordRad
        Dim n As Double
        Dim lon_deg As Double
        Dim lat_deg As Double
        ' Web tile formulas for the north-west corner of a tile: longitude is the tile's fraction
        ' of 360° shifted by −180, then converted to radians, and latitude is atan(sinh(π − 2π·y /
        ' 2^zoom)). Both values passed to GeoCoordRad are in radians. Example: tile (0, 0) at zoom
        ' 0 gives −180° and about 85.05°, and y = 2^(zoom − 1) gives the equator.
        n = Math.Pow(2, zoom)
        lon_deg = DegToRad(tile_x / n * 360 - 180)
        lat_deg = Math.Atan(Math.Sinh(Math.PI - (2 * Math.PI * tile_y / n)))
        Return New FunctionsCoord.GeoCoordRad(lon_deg, lat_deg, 0)
    End Function

    ''' <summary>
    ''' Returns the coordinates of the Geographic Coordinate's tile, should contain the Geographic Coordinate.
    ''' </summary>
    ''' <param name="coo">GeoCoordRad object.</param>
    ''' <param name="zoom">zoom level.</param>
    ''' <returns>PointF object.</returns>
    Public Function GeoCoordRadToTileXY(coo As FunctionsCoord.GeoCoordRad, zoom As Integer) As PointF
        ' Inverse of TileXYToGeoCoordRad, giving fractional tile indices: the integer part is the
        ' tile and the fraction is the position inside it. Example: longitude 0 and latitude 0 at
        ' zoom 1 give (1, 1), the corner shared by four tiles. Near the poles, tan and 1/cos grow
        ' without bound, so y heads towards infinity.
        Dim xtile As Double = ((RadToDeg(coo.Longitude) + 180) / 360) * Math.Pow(2, zoom)
        Dim ytile As Double = (1 - (Math.Log(Math.Tan(coo.Latitude) + 1 / Math.Cos(coo.Latitude)) / Math.PI)) / 2 * Math.Pow(2, zoom)
        Return New PointF(xtile, ytile)
    End Function

    ''' <summary>
    ''' Member order matches the Coordinates=0, 1 and 2 values that the parser reads and the writer
    ''' emits.
    ''' </summary>
    Public Enum CompeGpsCoordinatesType
        UTM
        LatLon
        Proj
    End Enum

    ''' <summary>
    ''' In-memory form of the calibration text: header values, bitmap name and size, and the two
    ''' point lists in file order. CompeGpsCoordinates stays at UTM, the enum's first member, when
    ''' no Coordinates line is read.
    ''' </summary>
    Public Class CompeGpsInfoType
        Public CompeGpsProjection As String 'GeoWGS 84
        Public CompeGpsDatum As String 'wgs84
        Public CompeGpsCoordinates As CompeGpsCoordinatesType ' 0: UTM, 1: LatLon, 2: Proj
        Public CompeGpsBitmap As String ' nome file
        Public CompeGpsBitmapWidth As Integer ' larghezza immagine
        Public CompeGpsBitmapHeight As Integer ' altezza immagine
        Public CompeGpsCalibration As New List(Of CompeGpsCalibrationType)
        Public CompeGpsMainPolygonBitmap As New List(Of CompeGpsMainPolygonBitmapType)
    End Class

    ''' <summary>
    ''' A calibration point: pixel position, then a zone text, a band character and two coordinate
    ''' values, whose meaning depends on CompeGpsCoordinates.
    ''' </summary>
    Public Class CompeGpsCalibrationType
        Public x As Double 'coordinata pixel x
        Public y As Double 'coordinata pixel y
        Public zone As String 'zona utm
        Public band As Char 'banda utm
        Public coordX As Double 'coordinata utm est
        Public coordY As Double 'coordinata utm nord
    End Class

    ''' <summary>
    ''' An M point from the MainPolygonBitmap section, holding pixel x and y.
    ''' </summary>
    Public Class CompeGpsMainPolygonBitmapType
        Public x As Double 'coordinata pixel x
        Public y As Double 'coordinata pixel y
    End Class

    ''' <summary>
    ''' Parses the text line by line, splitting on CR and removing any LF, so both CRLF and bare-CR
    ''' text parse. Keys are matched ignoring case. Version, VerCompeGPS, BitsPerPixel and Type are
    ''' read into locals and dropped.
    ''' </summary>
    Public Function DecodeCompeGpsInfo(ByVal info As String) As CompeGpsInfoType
        Dim ptmp As New CompeGpsInfoType
        Dim plines() As String
        plines = info.Split(Chr(&HD)) 'CR "\r"
        For il = 0 To plines.Length - 1
            Dim part() As String
            ' A line is used only if it splits on = into exactly two parts. Section tags, blank
            ' lines and values that themselves contain = are therefore skipped.
            part = plines(il).Replace(Chr(&HA), "").Split("=")
            If part.Length = 2 Then
                Select Case part(0).ToLower
                    Case "version" 'non usato
                        Dim ver As Integer = part(1)
                    Case "vercompegps" 'non usato
                        Dim vercompegps As String = part(1)
                    Case "projection"
                        ptmp.CompeGpsProjection = part(1)
                    Case "coordinates"
                        Select Case part(1)
                            Case "0"
                                ptmp.CompeGpsCoordinates = CompeGpsCoordinatesType.UTM
                            Case "1"
                                ptmp.CompeGpsCoordinates = CompeGpsCoordinatesType.LatLon
                            Case "2"
                                ptmp.CompeGpsCoordinates = CompeGpsCoordinatesType.Proj
                        End Select
                    Case "datum"
                        ptmp.CompeGpsDatum = part(1)
                    Case "bitmap"
                        ptmp.CompeGpsBitmap = part(1)
                    Case "bitsperpixel" 'non usato
                        Dim bitsperpixel As Integer = part(1)
                    Case "bitmapwidth"
                        ptmp.CompeGpsBitmapWidth = part(1)
                    Case "bitmapheight"
                        ptmp.CompeGpsBitmapHeight = part(1)
                    Case "type" 'non usato
                        Dim type As Integer = part(1)
                End Select
                ' Point lines have keys made of P or M followed by the point number.
                If part(0).Length >= 2 AndAlso IsNumeric(part(0).Substring(1)) Then
                    If part(0).ToUpper.StartsWith("P") = True Then
                        Dim ptmpCalibration As New CompeGpsCalibrationType
                        Dim ptmptogliparentesi() As String = part(1).Split(",")
                        If ptmptogliparentesi.Length <> 5 Then
                            Throw New Exception(My.Resources.Messages.WrongCalibrationSection)
                        End If
                        ' Pixel x and y are parsed with the US culture and rounded to whole pixels
                        ' by CInt, which rounds halves to even; for example, 10.5 gives 10 and
                        ' 11.5 gives 12.
                        ptmpCalibration.x = CInt(Double.Parse(ptmptogliparentesi(0), gAppUSCultureInfo))
                        ptmpCalibration.y = CInt(Double.Parse(ptmptogliparentesi(1), gAppUSCultureInfo))
                        ' The zone field is read according to the Coordinates value already seen,
                        ' so that line must come before the point lines. For UTM, the field must
                        ' have at least three characters: the first two are the zone and the third
                        ' is the band, so 33T gives zone 33 and band T.
                        Select Case ptmp.CompeGpsCoordinates
                            Case CompeGpsCoordinatesType.UTM
                                ptmpCalibration.zone = ptmptogliparentesi(2).Trim().Substring(0, 2)
                                ptmpCalibration.band = ptmptogliparentesi(2).Trim().Substring(2, 1)
                            Case CompeGpsCoordinatesType.LatLon
                                ptmpCalibration.zone = ptmptogliparentesi(2).Trim()
                                ptmpCalibration.band = ""
                            Case CompeGpsCoordinatesType.Proj
                                ptmpCalibration.zone = ptmptogliparentesi(2).Trim()
                                ptmpCalibration.band = ""
                        End Select
                        ' Any parse failure, wrong field count or UTM zone field that is too short
                        ' throws, so one bad point line rejects the whole text.
                        ptmpCalibration.coordX = Double.Parse(ptmptogliparentesi(3), gAppUSCultureInfo)
                        ptmpCalibration.coordY = Double.Parse(ptmptogliparentesi(4), gAppUSCultureInfo)
                        ptmp.CompeGpsCalibration.Add(ptmpCalibration)
                    End If
                    If part(0).ToUpper.StartsWith("M") = True Then
                        Dim ptmpMainPolygonBitmap As New CompeGpsMainPolygonBitmapType
                        Dim ptmptogliparentesi() As String = part(1).Split(",")
                        If ptmptogliparentesi.Length <> 2 Then
                            Throw New Exception(My.Resources.Messages.WrongMainPolygonBitmapSection)
                        End If
                        ptmpMainPolygonBitmap.x = Double.Parse(ptmptogliparentesi(0), gAppUSCultureInfo)
                        ptmpMainPolygonBitmap.y = Double.Parse(ptmptogliparentesi(1), gAppUSCultureInfo)
                        ptmp.CompeGpsMainPolygonBitmap.Add(ptmpMainPolygonBitmap)
                    End If
                End If
            End If
        Next
        Return ptmp
    End Function

    Public Function EncodeCompeGpsInfo(ByVal lCompeGpsInfo As CompeGpsInfoType) As String
        ' Writes a header line, then the Header, Map, Calibration and MainPolygonBitmap sections,
        ' each line ending in CRLF. DecodeCompeGpsInfo splits on CR and strips LF, so it can read
        ' this output back.
        Dim lCompeGpsInfoString As String = ""
        ' Header
        lCompeGpsInfoString += "CompeGPS" + " MAP File" & Chr(&HD) & Chr(&HA)
        lCompeGpsInfoString += "<Header>" & Chr(&HD) & Chr(&HA)
        lCompeGpsInfoString += "Version=" & cCompeGpsVersion.ToString() & Chr(&HD) & Chr(&HA)
        lCompeGpsInfoString += "VerCompeGPS=" & cCompeGpsVerCompeGPS & Chr(&HD) & Chr(&HA)
        lCompeGpsInfoString += "Projection=" & lCompeGpsInfo.CompeGpsProjection & Chr(&HD) & Chr(&HA)
        ' A Coordinates value outside the three enum members writes no Coordinates line at all.
        Select Case lCompeGpsInfo.CompeGpsCoordinates
            Case CompeGpsCoordinatesType.UTM
                lCompeGpsInfoString += "Coordinates=0" & Chr(&HD) & Chr(&HA)
            Case CompeGpsCoordinatesType.LatLon
                lCompeGpsInfoString += "Coordinates=1" & Chr(&HD) & Chr(&HA)
            Case CompeGpsCoordinatesType.Proj
                lCompeGpsInfoString += "Coordinates=2" & Chr(&HD) & Chr(&HA)
        End Select
        lCompeGpsInfoString += "Datum=" & lCompeGpsInfo.CompeGpsDatum & Chr(&HD) & Chr(&HA)
        lCompeGpsInfoString += "</Header>" & Chr(&HD) & Chr(&HA)
        ' Map
        lCompeGpsInfoString += "<Map>" & Chr(&HD) & Chr(&HA)
        lCompeGpsInfoString += "Bitmap=" & lCompeGpsInfo.CompeGpsBitmap & Chr(&HD) & Chr(&HA)
        lCompeGpsInfoString += "BitsPerPixel=" & cCompeGpsBitsPerPixel.ToString() & Chr(&HD) & Chr(&HA)
        lCompeGpsInfoString += "BitmapWidth=" & lCompeGpsInfo.CompeGpsBitmapWidth.ToString() & Chr(&HD) & Chr(&HA)
        lCompeGpsInfoString += "BitmapHeight=" & lCompeGpsInfo.CompeGpsBitmapHeight.ToString() & Chr(&HD) & Chr(&HA)
        lCompeGpsInfoString += "Type=" & cCompeGpsType.ToString() & Chr(&HD) & Chr(&HA)
        lCompeGpsInfoString += "</Map>" & Chr(&HD) & Chr(&HA)
        ' Calibration
        lCompeGpsInfoString += "<Calibration>" & Chr(&HD) & Chr(&HA)
        ' Calibration points are renumbered P0, P1 and so on in list order, whatever names they
        ' had on input. For UTM, zone and band are joined back into one field. Pixel x and y use
        ' the current culture, while the coordinate pair uses the US culture.
        For i As Integer = 0 To lCompeGpsInfo.CompeGpsCalibration.Count - 1
            Dim lCalibrationZone As String = ""
            Select Case lCompeGpsInfo.CompeGpsCoordinates
                Case CompeGpsCoordinatesType.UTM
                    lCalibrationZone = lCompeGpsInfo.CompeGpsCalibration(i).zone + lCompeGpsInfo.CompeGpsCalibration(i).band
                Case CompeGpsCoordinatesType.LatLon
                    lCalibrationZone = lCompeGpsInfo.CompeGpsCalibration(i).zone
                Case CompeGpsCoordinatesType.Proj
                    lCalibrationZone = lCompeGpsInfo.CompeGpsCalibration(i).zone
            End Select
            lCompeGpsInfoString += "P" & i.ToString() & "=" & lCompeGpsInfo.CompeGpsCalibration(i).x.ToString() & "," & lCompeGpsInfo.CompeGpsCalibration(i).y.ToString() & "," & lCalibrationZone & "," & lCompeGpsInfo.CompeGpsCalibration(i).coordX.ToString(gAppUSCultureInfo) & "," & lCompeGpsInfo.CompeGpsCalibration(i).coordY.ToString(gAppUSCultureInfo) & Chr(&HD) & Chr(&HA)
        Next
        lCompeGpsInfoString += "</Calibration>" & Chr(&HD) & Chr(&HA)
        ' MainPolygonBitmap
        lCompeGpsInfoString += "<MainPolygonBitmap>" & Chr(&HD) & Chr(&HA)
        ' MainPolygonBitmap points are numbered M0, M1 and so on in list order, and both values
        ' are written with the US culture.
        For i As Integer = 0 To lCompeGpsInfo.CompeGpsMainPolygonBitmap.Count - 1
            lCompeGpsInfoString += "M" & i.ToString() & "=" & lCompeGpsInfo.CompeGpsMainPolygonBitmap(i).x.ToString(gAppUSCultureInfo) & "," & lCompeGpsInfo.CompeGpsMainPolygonBitmap(i).y.ToString(gAppUSCultureInfo) & Chr(&HD) & Chr(&HA)
        Next
        lCompeGpsInfoString += "</MainPolygonBitmap>" & Chr(&HD) & Chr(&HA)
        Return lCompeGpsInfoString
    End Function

End Module
