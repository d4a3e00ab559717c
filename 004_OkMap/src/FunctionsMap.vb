Option Strict On
Option Explicit On
Imports Cartography
Imports Cartography.Functions2D
Imports Functions = Cartography.Functions
Imports ImgFreeimage.FunctionsFreeimage
Imports WinForm

''' <summary>
''' Helpers that copy settings between the XML schema types used for maps, preferences and indexed
''' maps, and that turn one georeferenced map plus its on-screen picture into a new map and image.
''' Each transform returns a structure pairing the changed map with a FreeImage image, and on every
''' failure path after the image exists the transform disposes it before throwing.
''' </summary>
Friend Module FunctionsMap

    ' ************************************************************************************
    ' ************************************************************************************
    ' * Objets
    ' ************************************************************************************
    ' ************************************************************************************

    '************************************************************************************
    Friend Structure OrientedMap
        ''' <summary>
        ''' Result of OrientateMap: lMap is the copied map with moved georeference points, lImage
        ''' the rotated image, and lRotation the map rotation in radians as read from the points
        ''' before anything was moved.
        ''' </summary>
        Dim lMap As Cartography.XsdMap.map
        Dim lImage As ImgFreeimage.ImgFreeimage
        Dim lRotation As Double
    End Structure

    '************************************************************************************
    Friend Structure CroppedMap
        ''' <summary>
        ''' Result of CropMap; lImage holds only the pixels of the crop rectangle and lMap carries
        ''' four new corner points.
        ''' </summary>
        Dim lMap As Cartography.XsdMap.map
        Dim lImage As ImgFreeimage.ImgFreeimage
    End Structure

    '************************************************************************************
    Friend Structure ResizedMap
        ''' <summary>
        ''' Result of ResizeMap; lMap.size is read back from lImage after rescaling, so the two
        ''' always agree.
        ''' </summary>
        Dim lMap As Cartography.XsdMap.map
        Dim lImage As ImgFreeimage.ImgFreeimage
    End Structure

    '************************************************************************************
    Friend Structure WarpedMap
        ''' <summary>
        ''' Result of WarpMap; both members come from the GeoTiff written by the external warp, not
        ''' from the input map.
        ''' </summary>
        Dim lMap As Cartography.XsdMap.map
        Dim lImage As ImgFreeimage.ImgFreeimage
    End Structure

    '************************************************************************************
    Friend Structure MergedMap
        ''' <summary>
        ''' Result of MergeMaps; the image is a 24-bit canvas holding both source images, and lMap
        ''' carries the georeference points of both maps.
        ''' </summary>
        Dim lMap As Cartography.XsdMap.map
        Dim lImage As ImgFreeimage.ImgFreeimage
    End Structure

    '************************************************************************************
    Friend Function CopyDatumPre(ByVal lDatum As Cartography.XsdDatums.datumType) As XsdPreferences.datumType
        ' Copies only the id and name from a datum catalogue entry into the preferences datum
        ' type. A Nothing input gives Nothing, and the object built on this line is then simply
        ' dropped.
        Dim lNewDatum As XsdPreferences.datumType = New XsdPreferences.datumType


        If IsNothing(lDatum) Then
            Return Nothing
        End If

        With lNewDatum
            .idDatum = lDatum.idDatum
            .name = lDatum.name
        End With
        Return lNewDatum

    End Function

    '************************************************************************************
    Friend Function CopyDatum(ByVal lDatum As Cartography.XsdMap.datumType) As XsdIndexedMaps.datumType
        ' Same id-and-name copy as CopyDatumPre, here from the map's datum into the indexed-maps
        ' datum type; Nothing in gives Nothing out.
        Dim lNewDatum As XsdIndexedMaps.datumType = New XsdIndexedMaps.datumType


        If IsNothing(lDatum) Then
            Return Nothing
        End If

        With lNewDatum
            .idDatum = lDatum.idDatum
            .name = lDatum.name
        End With
        Return lNewDatum

    End Function

    '************************************************************************************
    Friend Function CopyProjectionPreset(ByVal lProjectionPreset As XsdPreferences.projectionPresetType) As Cartography.XsdMap.projectionPresetType
        ' Builds a map preset from a preferences preset. Overload resolution sends the projection
        ' through the CopyProjection that takes a preferences projection, so optional parameters
        ' cross over only when flagged as specified.
        Dim lNewProjectionPreset As Cartography.XsdMap.projectionPresetType = New Cartography.XsdMap.projectionPresetType

        If IsNothing(lProjectionPreset) Then
            Return Nothing
        End If

        With lNewProjectionPreset
            ' A preset without a specified id is a customized projection: the target is marked
            ' unspecified and given no name, and idProjectionPreset keeps its default instead of
            ' being copied.
            If lProjectionPreset.pidProjectionPresetSpecified = False Then
                .pidProjectionPresetSpecified = False
                .name = Nothing
            Else
                .idProjectionPreset = lProjectionPreset.idProjectionPreset
                .name = lProjectionPreset.name
            End If
            ' The projection is copied in both branches, so a customized preset still keeps its
            ' own parameters.
            .projection = FunctionsMap.CopyProjection(lProjectionPreset.projection)
        End With
        Return lNewProjectionPreset
    End Function

    '************************************************************************************
    Friend Function CopyProjectionPresetPre(ByVal lProjectionPreset As Cartography.XsdMap.projectionPresetType) As XsdPreferences.projectionPresetType
        ' Reverse of the first CopyProjectionPreset: map preset to preferences preset, with the
        ' same unspecified-id rule and the projection copied by CopyProjectionPre.
        Dim lNewProjectionPreset As XsdPreferences.projectionPresetType = New XsdPreferences.projectionPresetType

        If IsNothing(lProjectionPreset) Then
            Return Nothing
        End If

        With lNewProjectionPreset
            If lProjectionPreset.pidProjectionPresetSpecified = False Then
                .pidProjectionPresetSpecified = False
                .name = Nothing
            Else
                .idProjectionPreset = lProjectionPreset.idProjectionPreset
                .name = lProjectionPreset.name
            End If
            .projection = FunctionsMap.CopyProjectionPre(lProjectionPreset.projection)
        End With
        Return lNewProjectionPreset
    End Function

    '************************************************************************************
    Friend Function CopyProjectionPreset(ByVal lProjectionPreset As Cartography.XsdProjectionPresets.projectionPresetType) As Cartography.XsdMap.projectionPresetType
        ' Overload for presets taken from the projection-preset catalogue; same unspecified-id
        ' rule, and the catalogue projection goes through the matching CopyProjection overload
        ' into the map type.
        Dim lNewProjectionPreset As Cartography.XsdMap.projectionPresetType = New Cartography.XsdMap.projectionPresetType

        If IsNothing(lProjectionPreset) Then
            Return Nothing
        End If

        With lNewProjectionPreset
            If lProjectionPreset.pidProjectionPresetSpecified = False Then
                .pidProjectionPresetSpecified = False
                .name = Nothing
            Else
                .idProjectionPreset = lProjectionPreset.idProjectionPreset
                .name = lProjectionPreset.name
            End If
            .projection = FunctionsMap.CopyProjection(lProjectionPreset.projection)
        End With
        Return lNewProjectionPreset
    End Function

    '************************************************************************************
    Friend Function CopyProjectionPreset(ByVal lProjectionPreset As Cartography.XsdMap.projectionPresetType) As XsdIndexedMaps.projectionPresetType
        ' Map preset to indexed-maps preset; the projection part keeps only id and name, because
        ' the CopyProjection overload for the indexed-maps type copies nothing else.
        Dim lNewProjectionPreset As XsdIndexedMaps.projectionPresetType = New XsdIndexedMaps.projectionPresetType

        If IsNothing(lProjectionPreset) Then
            Return Nothing
        End If

        With lNewProjectionPreset
            If lProjectionPreset.pidProjectionPresetSpecified = False Then
                .pidProjectionPresetSpecified = False
                .name = Nothing
            Else
                .idProjectionPreset = lProjectionPreset.idProjectionPreset
                .name = lProjectionPreset.name
            End If
            .projection = FunctionsMap.CopyProjection(lProjectionPreset.projection)
        End With
        Return lNewProjectionPreset
    End Function

    '************************************************************************************
    Friend Function CopyProjection(ByVal lProjection As XsdPreferences.projectionType) As Cartography.XsdMap.projectionType
        ' Copies id, name, unit id and unit unconditionally. Each optional numeric parameter is
        ' copied only when its matching p...Specified flag is set on the source; otherwise the
        ' target keeps whatever value its constructor gave it. Example: a source with centerLon 9
        ' and pcenterLonSpecified False leaves the target's centerLon untouched.
        Dim lNewProjection As Cartography.XsdMap.projectionType = New Cartography.XsdMap.projectionType

        If IsNothing(lProjection) Then
            Return Nothing
        End If

        With lNewProjection
            .idProjection = lProjection.idProjection
            .name = lProjection.name
            If lProjection.pfalseEastingSpecified Then
                .falseEasting = lProjection.falseEasting
            End If
            If lProjection.pfalseNorthingSpecified Then
                .falseNorthing = lProjection.falseNorthing
            End If
            .idUnit = lProjection.idUnit
            .unit = lProjection.unit
            If lProjection.pcenterLonSpecified Then
                .centerLon = lProjection.centerLon
            End If
            If lProjection.pcenterLatSpecified Then
                .centerLat = lProjection.centerLat
            End If
            If lProjection.pscaleXSpecified Then
                .scaleX = lProjection.scaleX
            End If
            If lProjection.pscaleYSpecified Then
                .scaleY = lProjection.scaleY
            End If
            If lProjection.pcenterLineAzimuthSpecified Then
                .centerLineAzimuth = lProjection.centerLineAzimuth
            End If
            If lProjection.pcenterLineBearingSpecified Then
                .centerLineBearing = lProjection.centerLineBearing
            End If
            If lProjection.pfirstStdLatSpecified Then
                .firstStdLat = lProjection.firstStdLat
            End If
            If lProjection.psecondStdLatSpecified Then
                .secondStdLat = lProjection.secondStdLat
            End If
        End With
        Return lNewProjection
    End Function

    '************************************************************************************
    Friend Function CopyProjectionPre(ByVal lProjection As Cartography.XsdMap.projectionType) As XsdPreferences.projectionType
        ' Mirror of the overload above, map projection to preferences projection, with the same
        ' specified-flag rule applied to each of the ten optional parameters.
        Dim lNewProjection As XsdPreferences.projectionType = New XsdPreferences.projectionType

        If IsNothing(lProjection) Then
            Return Nothing
        End If

        With lNewProjection
            .idProjection = lProjection.idProjection
            .name = lProjection.name
            If lProjection.pfalseEastingSpecified Then
                .falseEasting = lProjection.falseEasting
            End If
            If lProjection.pfalseNorthingSpecified Then
                .falseNorthing = lProjection.falseNorthing
            End If
            .idUnit = lProjection.idUnit
            .unit = lProjection.unit
            If lProjection.pcenterLonSpecified Then
                .centerLon = lProjection.centerLon
            End If
            If lProjection.pcenterLatSpecified Then
                .centerLat = lProjection.centerLat
            End If
            If lProjection.pscaleXSpecified Then
                .scaleX = lProjection.scaleX
            End If
            If lProjection.pscaleYSpecified Then
                .scaleY = lProjection.scaleY
            End If
            If lProjection.pcenterLineAzimuthSpecified Then
                .centerLineAzimuth = lProjection.centerLineAzimuth
            End If
            If lProjection.pcenterLineBearingSpecified Then
                .centerLineBearing = lProjection.centerLineBearing
            End If
            If lProjection.pfirstStdLatSpecified Then
                .firstStdLat = lProjection.firstStdLat
            End If
            If lProjection.psecondStdLatSpecified Then
                .secondStdLat = lProjection.secondStdLat
            End If
        End With
        Return lNewProjection
    End Function

    '************************************************************************************
    Friend Function CopyProjection(ByVal lProjection As Cartography.XsdProjectionPresets.projectionType) As Cartography.XsdMap.projectionType
        ' Same field-by-field copy for a projection read from the preset catalogue into the map
        ' projection type, again gated by each source Specified flag.
        Dim lNewProjection As Cartography.XsdMap.projectionType = New Cartography.XsdMap.projectionType

        If IsNothing(lProjection) Then
            Return Nothing
        End If

        With lNewProjection
            .idProjection = lProjection.idProjection
            .name = lProjection.name
            If lProjection.pfalseEastingSpecified Then
                .falseEasting = lProjection.falseEasting
            End If
            If lProjection.pfalseNorthingSpecified Then
                .falseNorthing = lProjection.falseNorthing
            End If
            .idUnit = lProjection.idUnit
            .unit = lProjection.unit
            If lProjection.pcenterLonSpecified Then
                .centerLon = lProjection.centerLon
            End If
            If lProjection.pcenterLatSpecified Then
                .centerLat = lProjection.centerLat
            End If
            If lProjection.pscaleXSpecified Then
                .scaleX = lProjection.scaleX
            End If
            If lProjection.pscaleYSpecified Then
                .scaleY = lProjection.scaleY
            End If
            If lProjection.pcenterLineAzimuthSpecified Then
                .centerLineAzimuth = lProjection.centerLineAzimuth
            End If
            If lProjection.pcenterLineBearingSpecified Then
                .centerLineBearing = lProjection.centerLineBearing
            End If
            If lProjection.pfirstStdLatSpecified Then
                .firstStdLat = lProjection.firstStdLat
            End If
            If lProjection.psecondStdLatSpecified Then
                .secondStdLat = lProjection.secondStdLat
            End If
        End With
        Return lNewProjection
    End Function

    '************************************************************************************
    Friend Function CopyProjection(ByVal lProjection As Cartography.XsdMap.projectionType) As XsdIndexedMaps.projectionType
        ' The indexed-maps projection holds only an identity here, so parameters, unit and
        ' specified flags are all left out.
        Dim lNewProjection As XsdIndexedMaps.projectionType = New XsdIndexedMaps.projectionType

        If IsNothing(lProjection) Then
            Return Nothing
        End If

        With lNewProjection
            .idProjection = lProjection.idProjection
            .name = lProjection.name
        End With
        Return lNewProjection
    End Function

    '************************************************************************************
    Friend Function ConvertMapFrom11(ByVal lMap11 As XsdMap11.map, ByVal filename As String) As Cartography.XsdMap.map
        ' Converts a map loaded from the older 1.1 schema into the current map type. Datum, preset
        ' and projection are resolved by their 1.1 names against the global catalogues first, so
        ' any unknown name aborts with an exception before the new map is filled. filename must be
        ' the path the 1.1 map was read from, because the vector part is copied from that file's
        ' raw text.
        Dim lNewMap As Cartography.XsdMap.map = New Cartography.XsdMap.map
        Dim lDatum As Cartography.XsdDatums.datumType
        Dim lProjectionPreset As Cartography.XsdProjectionPresets.projectionPresetType = Nothing
        Dim lProjection As Cartography.XsdProjections.projectionType

        ' get the datum
        lDatum = Cartography.FunctionsXml.GetDatumByNameOkMap11(Cartography.App.gDatums, lMap11.datum)
        ' The message template carries a {0} placeholder that is replaced with the unresolved 1.1
        ' datum name; the preset and projection checks below follow the same pattern.
        If IsNothing(lDatum) Then
            Throw New System.Exception(My.Resources.Messages.DatumNotSupp.Replace("{0}", lMap11.datum))
        End If

        ' get the projection preset
        If lMap11.projectionPredef <> "Customized" Then
            ' The literal Customized means no preset: the lookup is skipped, lProjectionPreset
            ' stays Nothing and the new map gets a preset with no id further down.
            lProjectionPreset = Cartography.FunctionsXml.GetProjectionPresetByNameOkMap11(Cartography.App.gProjectionPresets, lMap11.projectionPredef)
            If IsNothing(lProjectionPreset) Then
                Throw New System.Exception(My.Resources.Messages.PredefProjNotSupp.Replace("{0}", lMap11.projectionPredef))
            End If
        End If

        ' get the projection
        lProjection = Cartography.FunctionsXml.GetProjectionByNameOkMap11(Cartography.App.gProjections, lMap11.proj.name)
        If IsNothing(lProjection) Then
            Throw New System.Exception(My.Resources.Messages.ProjNotSupp.Replace("{0}", lMap11.proj.name))
        End If

        ' copy 
        With lNewMap
            ' The converted map is stamped with schema version 2.1 and with the running
            ' application's name and version as creator.
            .version = "2.1"
            .creator = Application.ProductName & " " & Application.ProductVersion
        End With

        If Not IsNothing(lMap11.metadata) Then
            lNewMap.metadata = New Cartography.XsdMap.metadataType
            lNewMap.metadata.name = lMap11.metadata.name
            lNewMap.metadata.desc = lMap11.metadata.desc

            If Not IsNothing(lMap11.metadata.bounds) Then
                lNewMap.metadata.bounds = New Cartography.XsdMap.boundsType
                lNewMap.metadata.bounds.minlat = lMap11.metadata.bounds.minlat
                lNewMap.metadata.bounds.minlon = lMap11.metadata.bounds.minlon
                lNewMap.metadata.bounds.maxlat = lMap11.metadata.bounds.maxlat
                lNewMap.metadata.bounds.maxlon = lMap11.metadata.bounds.maxlon
            End If
        End If

        If Not IsNothing(lMap11.filename) Then
            lNewMap.filename = lMap11.filename
        End If

        If Not IsNothing(lMap11.size) Then
            ' A size is kept only when both sides are positive; a zero or negative width or height
            ' leaves lNewMap.size unset.
            If lMap11.size.width > 0 AndAlso lMap11.size.height > 0 Then
                lNewMap.size = New Cartography.XsdMap.sizeType
                lNewMap.size.width = lMap11.size.width
                lNewMap.size.height = lMap11.size.height
            End If
        End If

        ' Datum id and name come from the catalogue entry rather than from the 1.1 text, so the
        ' new map uses the current catalogue identifiers.
        lNewMap.datum = New Cartography.XsdMap.datumType
        lNewMap.datum.idDatum = lDatum.idDatum
        lNewMap.datum.name = lDatum.name

        lNewMap.projectionPreset = New Cartography.XsdMap.projectionPresetType
        If Not IsNothing(lProjectionPreset) Then
            lNewMap.projectionPreset.idProjectionPreset = lProjectionPreset.idProjectionPreset
            lNewMap.projectionPreset.name = lProjectionPreset.name
        Else
            lNewMap.projectionPreset.pidProjectionPresetSpecified = False
            lNewMap.projectionPreset.name = Nothing
        End If

        If Not IsNothing(lMap11.grid) Then
            ' A geographic grid object is created only when at least one increment is flagged as
            ' specified, and each increment is copied only if its own flag is set.
            If lMap11.grid.plonIncrementSpecified Or lMap11.grid.platIncrementSpecified Then
                lNewMap.gridGeo = New Cartography.XsdMap.gridGeoType
                If lMap11.grid.plonIncrementSpecified Then
                    lNewMap.gridGeo.lonIncrement = lMap11.grid.lonIncrement
                End If
                If lMap11.grid.platIncrementSpecified Then
                    lNewMap.gridGeo.latIncrement = lMap11.grid.latIncrement
                End If
            End If

            ' The 1.1 altGrid supplies the metric grid (east and north increments) and follows the
            ' same per-flag rule; it is read only when the 1.1 grid element is present.
            If lMap11.altGrid.peastIncrementSpecified Or lMap11.altGrid.pnorthIncrementSpecified Then
                lNewMap.gridMet = New Cartography.XsdMap.gridMetType
                If lMap11.altGrid.peastIncrementSpecified Then
                    lNewMap.gridMet.eastIncrement = lMap11.altGrid.eastIncrement
                End If
                If lMap11.altGrid.pnorthIncrementSpecified Then
                    lNewMap.gridMet.northIncrement = lMap11.altGrid.northIncrement
                End If
            End If
        End If

        lNewMap.projectionPreset.projection = New Cartography.XsdMap.projectionType
        lNewMap.projectionPreset.projection.idProjection = lProjection.idProjection
        lNewMap.projectionPreset.projection.name = lProjection.name
        ' The catalogue projection's parameter fields act as switches here: a 1.1 value is copied
        ' only when the catalogue entry uses that parameter and the 1.1 file flagged it as
        ' specified. A value the catalogue projection does not use is dropped even if the file had
        ' it.
        If lProjection.falseEasting AndAlso lMap11.proj.pfalseEastingSpecified Then
            lNewMap.projectionPreset.projection.falseEasting = lMap11.proj.falseEasting
        End If
        If lProjection.falseNorthing AndAlso lMap11.proj.pfalseNorthingSpecified Then
            lNewMap.projectionPreset.projection.falseNorthing = lMap11.proj.falseNorthing
        End If
        ' Every converted projection gets unit id 9001 and unit m, whatever the 1.1 file held.
        lNewMap.projectionPreset.projection.idUnit = 9001
        lNewMap.projectionPreset.projection.unit = "m"
        If lProjection.centerLon AndAlso lMap11.proj.pcenterLonSpecified Then
            lNewMap.projectionPreset.projection.centerLon = lMap11.proj.centerLon
        End If
        If lProjection.centerLat AndAlso lMap11.proj.pcenterLatSpecified Then
            lNewMap.projectionPreset.projection.centerLat = lMap11.proj.centerLat
        End If
        If lProjection.scaleX AndAlso lMap11.proj.pscaleXSpecified Then
            lNewMap.projectionPreset.projection.scaleX = lMap11.proj.scaleX
        End If
        If lProjection.scaleY AndAlso lMap11.proj.pscaleYSpecified Then
            lNewMap.projectionPreset.projection.scaleY = lMap11.proj.scaleY
        End If
        If lProjection.centerLineAzimuth AndAlso lMap11.proj.pcenterLineAzimuthSpecified Then
            lNewMap.projectionPreset.projection.centerLineAzimuth = lMap11.proj.centerLineAzimuth
        End If
        If lProjection.centerLineBearing AndAlso lMap11.proj.pcenterLineBearingSpecified Then
            lNewMap.projectionPreset.projection.centerLineBearing = lMap11.proj.centerLineBearing
        End If
        If lProjection.firstStdLat AndAlso lMap11.proj.pfirstStdLatSpecified Then
            lNewMap.projectionPreset.projection.firstStdLat = lMap11.proj.firstStdLat
        End If
        If lProjection.secondStdLat AndAlso lMap11.proj.psecondStdLatSpecified Then
            lNewMap.projectionPreset.projection.secondStdLat = lMap11.proj.secondStdLat
        End If

        If Not IsNothing(lMap11.gref) Then
            ' Georeference points are rebuilt one by one with pixel x,y and lon,lat. The forward
            ' and inverse coefficient lists are appended unchanged, so the new map keeps the 1.1
            ' fit and nothing is recomputed here.
            For lIdx As Integer = 0 To lMap11.gref.grefpntCollection.Count - 1
                Dim lGrefPnt As Cartography.XsdMap.grefpntType
                lGrefPnt = New Cartography.XsdMap.grefpntType
                lGrefPnt.x = lMap11.gref.grefpntCollection(lIdx).x
                lGrefPnt.y = lMap11.gref.grefpntCollection(lIdx).y
                lGrefPnt.lon = lMap11.gref.grefpntCollection(lIdx).lon
                lGrefPnt.lat = lMap11.gref.grefpntCollection(lIdx).lat
                lNewMap.gref.grefpntCollection.Add(lGrefPnt)
            Next
            For lIdx As Integer = 0 To lMap11.gref.forCoeffCollection.Count - 1
                lNewMap.gref.forCoeffCollection.Add(lMap11.gref.forCoeffCollection(lIdx))
            Next
            For lIdx As Integer = 0 To lMap11.gref.invCoeffCollection.Count - 1
                lNewMap.gref.invCoeffCollection.Add(lMap11.gref.invCoeffCollection(lIdx))
            Next
        End If

        If Not IsNothing(lMap11.vect) Then
            ' The vector part is carried over only when it has at least one comment, icon or
            ' theme; otherwise the original file is never read.
            If lMap11.vect.commentCollection.Count > 0 OrElse lMap11.vect.iconCollection.Count > 0 OrElse lMap11.vect.themeCollection.Count > 0 Then
                Dim lSerializer As System.Xml.Serialization.XmlSerializer
                Dim lContent As String
                Dim lNewContent As String
                Dim lIndexStart As Integer
                Dim lIndexEnd As Integer
                Dim lVect As String
                Dim lIdx As Integer

                ' convert our existing new map to xml string
                lSerializer = New System.Xml.Serialization.XmlSerializer(GetType(Cartography.XsdMap.map))
                Using lSb As System.IO.StringWriter = New System.IO.StringWriter
                    ' The map built so far is serialized to XML text so the vector markup can be
                    ' spliced into it and parsed back with the current schema, instead of copying
                    ' vector objects field by field.
                    lSerializer.Serialize(lSb, lNewMap)
                    lNewContent = lSb.ToString
                End Using

                ' get the vect element on the original file as text
                lContent = My.Computer.FileSystem.ReadAllText(filename)
                ' The slice runs from the first <vect> up to and including the first </vect>; the
                ' +7 is the length of that closing tag. The raw file text is searched, so the
                ' markup must appear in exactly that literal form.
                lIndexStart = lContent.IndexOf("<vect>")
                lIndexEnd = lContent.IndexOf("</vect>") + 7
                lVect = lContent.Substring(lIndexStart, lIndexEnd - lIndexStart)

                ' add the vect before the </map> element of current new map
                lIdx = lNewContent.Length - 6
                ' The insert point is six characters before the end, the length of </map>, so this
                ' relies on the serialized text ending with that closing tag. Example: a
                ' 5000-character string gets the vector markup inserted at index 4994.
                lNewContent = lNewContent.Insert(lIdx, lVect)

                ' convert our new map including the vect element
                Using lSr As System.IO.StringReader = New System.IO.StringReader(lNewContent)
                    ' Deserializing the spliced text replaces lNewMap entirely, so every value set
                    ' above reaches the result only through this XML round trip.
                    lNewMap = CType(lSerializer.Deserialize(lSr), Cartography.XsdMap.map)
                End Using
            End If
        End If

        Return lNewMap
    End Function

    '************************************************************************************
    Friend Function OrientateMap(ByRef lPicImage As PictureBoxPlus, _
                                 ByVal lMap As Cartography.XsdMap.map, _
                                 Optional ByVal lDestinationAngleDeg As Double = 0) As FunctionsMap.OrientedMap
        ' Rotates a map's image so that the map points at lDestinationAngleDeg and moves its
        ' georeference points to match. Order matters: the rotation is read from the unchanged
        ' points, the image is rotated, the points are turned about the old centre and shifted by
        ' the growth of the image, and only then are the coefficients and bounds rebuilt from the
        ' new points.
        Dim lOrientedMap As FunctionsMap.OrientedMap = Nothing
        Dim lDatum As Cartography.XsdDatums.datumType
        Dim lImageExifMetadata As ImgFreeimage.FunctionsFreeimage.SpecificMetadata
        Dim lImageAngle As Integer
        Dim lImageBpp As UInteger
        Dim lImageSize As System.Drawing.Size

        ' All edits below go to the object ObjectCopy returns, not to lMap itself; MergeMaps
        ' relies on that when it orients its first map and then still reads the caller's maps.
        lOrientedMap.lMap = CType(ObjectCopy(lMap), Cartography.XsdMap.map)

        ' At least three georeference points are required before the rotation can be computed.
        If lOrientedMap.lMap.gref.grefpntCollection.Count < 3 Then
            Throw New System.Exception(My.Resources.Messages.Required3OrMorePoints)
        End If

        ' get the datum
        lDatum = Cartography.FunctionsXml.GetDatumById(Cartography.App.gDatums, lOrientedMap.lMap.datum.idDatum)

        ' get rotation angle of that map
        lOrientedMap.lRotation = Cartography.FunctionsMap.GetMapRotation(lOrientedMap.lMap, lDatum)
        ' GetMapRotation signals failure with Double.MinValue instead of an exception, so that
        ' sentinel is turned into one here. The value is in radians, as the RadToDeg calls below
        ' show.
        If lOrientedMap.lRotation = Double.MinValue Then
            Throw New System.Exception(My.Resources.Messages.ErrCoordinate)
        End If

        ' Get the image as freeImage
        Try
            ' The whole picture, from 0,0 to the map's recorded size, is taken; any exception is
            ' replaced with a generic message and its own text is not kept.
            lOrientedMap.lImage = lPicImage.GetFreeImage(0, 0, lOrientedMap.lMap.size.width, lOrientedMap.lMap.size.height)
        Catch ex As Exception
            Throw New System.Exception(My.Resources.Messages.UnableToGetImage)
        End Try

        ' get metadata of the image
        lImageExifMetadata = lOrientedMap.lImage.GetSpecificMetadata

        ' evaluate the angle
        lImageAngle = 0
        ' The EXIF orientation tag tells how the stored pixels are turned: 1-2 count as 0, 3-4 as
        ' 180, 5-6 as 90 and 7-8 as 270 degrees, and any other value stays 0. Each mirrored
        ' variant is treated like its unmirrored pair.
        Select Case lImageExifMetadata.orientation
            Case 1, 2
                lImageAngle = 0
            Case 3, 4
                lImageAngle = 180
            Case 5, 6
                lImageAngle = 90
            Case 7, 8
                lImageAngle = 270
        End Select

        ' test if map needs to be rotated
        If Math.Abs(lDestinationAngleDeg - Functions.RadToDeg(lOrientedMap.lRotation) - lImageAngle) < 0.05 Then
            ' The turn needed is destination minus map rotation minus the EXIF angle; below 0.05
            ' degree the image is returned unrotated with the copied map unchanged. Example:
            ' destination 0, rotation 0.0005 rad (about 0.029 degree) and EXIF 0 give 0.029, so
            ' nothing is rotated.
            Return lOrientedMap
        End If

        ' rotate the image
        lImageBpp = lOrientedMap.lImage.GetBpp
        ' Images of 1 or 4 bits per pixel are promoted to 8 bits and 16-bit ones to 24 bits before
        ' Rotate; other depths go in unchanged.
        If lImageBpp = 1 Or lImageBpp = 4 Then
            lOrientedMap.lImage.ConvertTo8Bits()
        ElseIf lImageBpp = 16 Then
            lOrientedMap.lImage.ConvertTo24Bits()
        End If
        ' The image turns by the negated difference tested above. Example: destination 0, map
        ' rotation 10 degrees and EXIF orientation 6 give Rotate(100). GetSize then reads the new
        ' canvas size, which the point shift below depends on.
        lOrientedMap.lImage.Rotate(-lDestinationAngleDeg + Functions.RadToDeg(lOrientedMap.lRotation) + lImageAngle)
        lImageSize = lOrientedMap.lImage.GetSize()

        ' rotate back the map
        Select Case lImageExifMetadata.orientation
            ' For orientations 5 to 8 the width and height read from the image are swapped before
            ' they are used as the map size and to shift the points.
            Case 5, 6, 7, 8
                Dim w As Integer

                w = lImageSize.Width
                lImageSize.Width = lImageSize.Height
                lImageSize.Height = w
        End Select

        ' Each point is turned about the centre of the old map size by DegToRad(destination) minus
        ' the map rotation, without the EXIF angle, then moved by half the change in size so it
        ' stays on the same feature of the larger canvas. Example: old 1000x800, new 1200x1000
        ' adds 100 to x and y. CInt rounds half to even, so a centre of 500.5 becomes 500.
        For lIdx As Integer = 0 To lOrientedMap.lMap.gref.grefpntCollection.Count - 1
            Dim lNewP As PointF

            lNewP = RotatePoint( _
                                 New PointF(CSng(lOrientedMap.lMap.gref.grefpntCollection.Item(lIdx).x), _
                                            CSng(lOrientedMap.lMap.gref.grefpntCollection.Item(lIdx).y)), _
                                 New PointF(CInt(lOrientedMap.lMap.size.width / 2), CInt(lOrientedMap.lMap.size.height / 2)), _
                                 Functions.DegToRad(lDestinationAngleDeg) - lOrientedMap.lRotation)
            lOrientedMap.lMap.gref.grefpntCollection.Item(lIdx).x = CInt(lNewP.X + (lImageSize.Width - lOrientedMap.lMap.size.width) / 2)
            lOrientedMap.lMap.gref.grefpntCollection.Item(lIdx).y = CInt(lNewP.Y + (lImageSize.Height - lOrientedMap.lMap.size.height) / 2)
        Next

        ' The map size is set only after the loop, because the loop needs the old size for both
        ' the centre and the shift.
        lOrientedMap.lMap.size.width = lImageSize.Width
        lOrientedMap.lMap.size.height = lImageSize.Height

        Try
            ' Forward and inverse coefficients are refitted from the moved points. On failure the
            ' new image is disposed and a plain exception with the same message is thrown, which
            ' drops the original exception type and stack.
            Cartography.FunctionsMap.EvaluateCoeffFor(lOrientedMap.lMap)
            Cartography.FunctionsMap.EvaluateCoeffInv(lOrientedMap.lMap)
        Catch ex As Exception
            lOrientedMap.lImage.Dispose()
            lOrientedMap.lImage = Nothing
            Throw New System.Exception(ex.Message)
        End Try

        ' EvaluateCoverMap reports failure by returning False rather than throwing; the image is
        ' disposed here as well before the exception is raised.
        If Not Cartography.FunctionsMap.EvaluateCoverMap(lOrientedMap.lMap) Then
            lOrientedMap.lImage.Dispose()
            lOrientedMap.lImage = Nothing
            Throw New System.Exception(My.Resources.Messages.UnableComputeMapBounds)
        End If

        Return lOrientedMap
    End Function

    '************************************************************************************
    Friend Function CropMap(ByRef lPicImage As PictureBoxPlus, _
                            ByVal lMap As Cartography.XsdMap.map, _
                            ByVal lCropAreaAbs As Rectangle) As FunctionsMap.CroppedMap
        ' Crops a map to lCropAreaAbs, given in pixels of the full image, and rebuilds its
        ' georeference from the four corners of that rectangle. The corner coordinates are
        ' computed through the source map's fit, so that fit carries over even though the old
        ' points are discarded.
        Dim lCroppedMap As FunctionsMap.CroppedMap = Nothing
        Dim lDatum As Cartography.XsdDatums.datumType
        Dim lNewGrefPnt As Cartography.XsdMap.grefpntType


        lCroppedMap.lMap = CType(ObjectCopy(lMap), Cartography.XsdMap.map)

        ' Get the image as ImgFreeimage
        Try
            ' Here the underlying error text is appended to the generic message, unlike the other
            ' transforms, which keep only the generic one.
            lCroppedMap.lImage = lPicImage.GetFreeImage(lCropAreaAbs.X, lCropAreaAbs.Y, lCropAreaAbs.Width, lCropAreaAbs.Height)
        Catch ex As Exception
            Throw New System.Exception(My.Resources.Messages.UnableToGetImage & " " & ex.Message)
        End Try

        ' test if there is a change in image size
        If lCropAreaAbs.X = 0 And lCropAreaAbs.Y = 0 And _
            lCroppedMap.lMap.size.width = lCropAreaAbs.Width And lCroppedMap.lMap.size.height = lCropAreaAbs.Height Then
            ' A rectangle at 0,0 with the map's own size changes nothing: the copied map is
            ' returned untouched with the image taken above.
            Return lCroppedMap
        End If

        ' set the new image size
        lCroppedMap.lMap.size.width = lCropAreaAbs.Width
        lCroppedMap.lMap.size.height = lCropAreaAbs.Height

        ' get some info
        lDatum = Cartography.FunctionsXml.GetDatumById(Cartography.App.gDatums, lCroppedMap.lMap.datum.idDatum)

        ' define georef points
        lCroppedMap.lMap.gref.grefpntCollection.Clear()

        ' First geo reference point
        Dim lCoordPix As System.Drawing.Point = New System.Drawing.Point(lCropAreaAbs.X, lCropAreaAbs.Y)
        ' Corner pixels are converted to projected metres through lMap, the caller's map, not the
        ' copy: the copy's points were just cleared, while lMap still holds the source fit. Each
        ' conversion is made twice, once for X and once for Y.
        Dim lCoordMetX As Double = Cartography.Functions.PixToDist(1, lCoordPix, New System.Drawing.Point(0, 0), lMap).X
        Dim lCoordMetY As Double = Cartography.Functions.PixToDist(1, lCoordPix, New System.Drawing.Point(0, 0), lMap).Y
        ' The projected metres are turned back into latitude and longitude in radians with the
        ' map's datum and projection, then stored in degrees as Decimal.
        Dim lCoordGeo As Cartography.FunctionsCoord.GeoCoordRad = New Cartography.FunctionsCoord.CartMeters(lCoordMetX, lCoordMetY, 0).ProjectionInverse(lDatum, lCroppedMap.lMap.projectionPreset.projection)
        lNewGrefPnt = New Cartography.XsdMap.grefpntType
        ' The point's pixel position is relative to the crop, so the source corner at
        ' lCropAreaAbs.X,Y becomes 0,0.
        lNewGrefPnt.x = 0
        lNewGrefPnt.y = 0
        lNewGrefPnt.lon = CDec(Functions.RadToDeg(lCoordGeo.Longitude))
        lNewGrefPnt.lat = CDec(Functions.RadToDeg(lCoordGeo.Latitude))
        lCroppedMap.lMap.gref.grefpntCollection.Add(lNewGrefPnt)

        ' Second geo reference point
        lCoordPix = New System.Drawing.Point(lCropAreaAbs.X + lCropAreaAbs.Width, lCropAreaAbs.Y)
        ' Top-right corner; X + Width is one past the last kept pixel. Example: a crop at 200,100
        ' of 500x300 takes source pixel 700,100 and records it as 500,0.
        lCoordMetX = Cartography.Functions.PixToDist(1, lCoordPix, New System.Drawing.Point(0, 0), lMap).X
        lCoordMetY = Cartography.Functions.PixToDist(1, lCoordPix, New System.Drawing.Point(0, 0), lMap).Y
        lCoordGeo = New Cartography.FunctionsCoord.CartMeters(lCoordMetX, lCoordMetY, 0).ProjectionInverse(lDatum, lCroppedMap.lMap.projectionPreset.projection)
        lNewGrefPnt = New Cartography.XsdMap.grefpntType
        lNewGrefPnt.x = lCropAreaAbs.Width
        lNewGrefPnt.y = 0
        lNewGrefPnt.lon = CDec(Functions.RadToDeg(lCoordGeo.Longitude))
        lNewGrefPnt.lat = CDec(Functions.RadToDeg(lCoordGeo.Latitude))
        lCroppedMap.lMap.gref.grefpntCollection.Add(lNewGrefPnt)

        ' Third geo reference point
        lCoordPix = New System.Drawing.Point(lCropAreaAbs.X + lCropAreaAbs.Width, lCropAreaAbs.Y + lCropAreaAbs.Height)
        ' Bottom-right corner, recorded as Width,Height in the cropped image.
        lCoordMetX = Cartography.Functions.PixToDist(1, lCoordPix, New System.Drawing.Point(0, 0), lMap).X
        lCoordMetY = Cartography.Functions.PixToDist(1, lCoordPix, New System.Drawing.Point(0, 0), lMap).Y
        lCoordGeo = New Cartography.FunctionsCoord.CartMeters(lCoordMetX, lCoordMetY, 0).ProjectionInverse(lDatum, lCroppedMap.lMap.projectionPreset.projection)
        lNewGrefPnt = New Cartography.XsdMap.grefpntType
        lNewGrefPnt.x = lCropAreaAbs.Width
        lNewGrefPnt.y = lCropAreaAbs.Height
        lNewGrefPnt.lon = CDec(Functions.RadToDeg(lCoordGeo.Longitude))
        lNewGrefPnt.lat = CDec(Functions.RadToDeg(lCoordGeo.Latitude))
        lCroppedMap.lMap.gref.grefpntCollection.Add(lNewGrefPnt)

        ' Fourth geo reference point
        lCoordPix = New System.Drawing.Point(lCropAreaAbs.X, lCropAreaAbs.Y + lCropAreaAbs.Height)
        ' Bottom-left corner, recorded as 0,Height; with four points the cropped map meets the
        ' three-point minimum that OrientateMap checks.
        lCoordMetX = Cartography.Functions.PixToDist(1, lCoordPix, New System.Drawing.Point(0, 0), lMap).X
        lCoordMetY = Cartography.Functions.PixToDist(1, lCoordPix, New System.Drawing.Point(0, 0), lMap).Y
        lCoordGeo = New Cartography.FunctionsCoord.CartMeters(lCoordMetX, lCoordMetY, 0).ProjectionInverse(lDatum, lCroppedMap.lMap.projectionPreset.projection)
        lNewGrefPnt = New Cartography.XsdMap.grefpntType
        lNewGrefPnt.x = 0
        lNewGrefPnt.y = lCropAreaAbs.Height
        lNewGrefPnt.lon = CDec(Functions.RadToDeg(lCoordGeo.Longitude))
        lNewGrefPnt.lat = CDec(Functions.RadToDeg(lCoordGeo.Latitude))
        lCroppedMap.lMap.gref.grefpntCollection.Add(lNewGrefPnt)

        Try
            ' Coefficients are refitted from the four new points; a failure here or in the bounds
            ' check disposes the cropped image before rethrowing.
            Cartography.FunctionsMap.EvaluateCoeffFor(lCroppedMap.lMap)
            Cartography.FunctionsMap.EvaluateCoeffInv(lCroppedMap.lMap)
        Catch ex As Exception
            lCroppedMap.lImage.Dispose()
            lCroppedMap.lImage = Nothing
            Throw New System.Exception(ex.Message)
        End Try

        If Not Cartography.FunctionsMap.EvaluateCoverMap(lCroppedMap.lMap) Then
            lCroppedMap.lImage.Dispose()
            lCroppedMap.lImage = Nothing
            Throw New System.Exception(My.Resources.Messages.UnableComputeMapBounds)
        End If

        Return lCroppedMap
    End Function

    '************************************************************************************
    Friend Function ResizeMap(ByRef lPicImage As PictureBoxPlus, _
                              ByVal lMap As Cartography.XsdMap.map, _
                              ByVal lImgScale As Double, _
                              ByVal lResizeFilter As String) As FunctionsMap.ResizedMap
        '************************************************************************************
        '** Description : Resize a given map
        '************************************************************************************
        Dim lResizedMap As FunctionsMap.ResizedMap = Nothing
        ' lImgScale is a percentage: 100 returns the image at its current size with the copied map
        ' unchanged, while 50 halves both sides.
        Dim lResampleFilter As ImgFreeimage.FunctionsFreeimage.ImageFilter
        Dim lImageSize As Size


        lResizedMap.lMap = CType(ObjectCopy(lMap), Cartography.XsdMap.map)

        ' Get the image as ImgFreeimage
        Try
            lResizedMap.lImage = lPicImage.GetFreeImage(0, 0, lResizedMap.lMap.size.width, lResizedMap.lMap.size.height)
        Catch ex As Exception
            Throw New System.Exception(My.Resources.Messages.UnableToGetImage)
        End Try

        ' test if there is a change in image size
        If lImgScale = 100.0# Then
            Return lResizedMap
        End If

        ' get resize filter
        lResampleFilter = ImageFilter.Box
        ' An unknown filter name keeps the Box default set just above; names are matched
        ' case-sensitively, so bilinear in lower case also falls back to Box.
        Select Case lResizeFilter
            Case "Box"
                lResampleFilter = ImageFilter.Box
            Case "Bilinear"
                lResampleFilter = ImageFilter.Bilinear
            Case "BSpline"
                lResampleFilter = ImageFilter.BSpline
            Case "BiCubic"
                lResampleFilter = ImageFilter.BiCubic
            Case "CatmullRom"
                lResampleFilter = ImageFilter.CatmullRom
            Case "Lanczos"
                lResampleFilter = ImageFilter.Lanczos
        End Select

        ' Resize the image
        lResizedMap.lImage.Rescale(lImgScale, lResampleFilter)
        ' The map size is read back from the rescaled image instead of being computed, so whatever
        ' rounding the library applied is what the map records.
        lImageSize = lResizedMap.lImage.GetSize()

        ' set the new image size
        lResizedMap.lMap.size.width = lImageSize.Width
        lResizedMap.lMap.size.height = lImageSize.Height

        ' modify the grefpntCollection 
        For lIdx As Integer = 0 To lResizedMap.lMap.gref.grefpntCollection.Count - 1
            ' Point pixels are scaled by the same percentage and rounded with CInt. Example: x 400
            ' at 33.3 gives 133.2, stored as 133. Latitude and longitude stay as they were, so
            ' only the pixel side of each point moves.
            lResizedMap.lMap.gref.grefpntCollection(lIdx).x = CInt(lResizedMap.lMap.gref.grefpntCollection(lIdx).x * lImgScale / 100.0)
            lResizedMap.lMap.gref.grefpntCollection(lIdx).y = CInt(lResizedMap.lMap.gref.grefpntCollection(lIdx).y * lImgScale / 100.0)
        Next

        Try
            ' The refit uses the scaled points; on failure the rescaled image is disposed and the
            ' message rethrown.
            Cartography.FunctionsMap.EvaluateCoeffFor(lResizedMap.lMap)
            Cartography.FunctionsMap.EvaluateCoeffInv(lResizedMap.lMap)
        Catch ex As Exception
            lResizedMap.lImage.Dispose()
            lResizedMap.lImage = Nothing
            Throw New System.Exception(ex.Message)
        End Try

        If Not Cartography.FunctionsMap.EvaluateCoverMap(lResizedMap.lMap) Then
            lResizedMap.lImage.Dispose()
            lResizedMap.lImage = Nothing
            Throw New System.Exception(My.Resources.Messages.UnableComputeMapBounds)
        End If

        Return lResizedMap
    End Function

    '************************************************************************************
    Friend Function WarpMap(ByRef lPicImage As PictureBoxPlus, _
                            ByVal lMap As Cartography.XsdMap.map, _
                            ByVal lProjectionPreset As Cartography.XsdProjectionPresets.projectionPresetType, _
                            Optional ByVal lParams As String = "") As FunctionsMap.WarpedMap
        ' Reprojects a map by saving it as GeoTiff in a work folder, running gdalwarp through a
        ' generated batch file, and loading the warped GeoTiff back. The input image is fetched
        ' only to check that it can be read and is disposed right away; the result map and image
        ' both come from the warped file.
        Dim lWarpedMap As FunctionsMap.WarpedMap = Nothing
        Dim lTempDir As String
        Dim lFileTif As String
        Dim lFileWarpedTif As String
        Dim lFileBatch As String
        Dim lMapAndImage As MapAndImage
        Dim lPicWarped As WinForm.PictureBoxPlus

        lWarpedMap.lMap = CType(ObjectCopy(lMap), Cartography.XsdMap.map)

        ' Get the image as ImgFreeimage
        Try
            lWarpedMap.lImage = lPicImage.GetFreeImage(0, 0, lWarpedMap.lMap.size.width, lWarpedMap.lMap.size.height)
        Catch ex As Exception
            Throw New System.Exception(My.Resources.Messages.UnableToGetImage)
        End Try

        ' the initial image is not needed past this point
        lWarpedMap.lImage.Dispose()
        lWarpedMap.lImage = Nothing

        ' test if the same projection is asked
        If (lWarpedMap.lMap.projectionPreset.name = lProjectionPreset.name) Then
            ' Projections are compared by preset name only; an equal name aborts the warp before
            ' any file is written.
            Throw New System.Exception(My.Resources.Messages.SelectedProjEqualMapProj)
        End If

        ' check if dir exists otherwise create it
        lTempDir = Application.UserAppDataPath & "\" & "temp\"
        ' The work folder is temp under UserAppDataPath and its path ends with a backslash, which
        ' the plain concatenations for the batch file path below depend on.
        Dim di As New IO.DirectoryInfo(lTempDir)
        If Not di.Exists Then
            IO.Directory.CreateDirectory(lTempDir)
        End If

        ' save the actual map as GeoTiff
        lFileTif = IO.Path.Combine(lTempDir, FileNoExt(lWarpedMap.lMap.filename)) & cExtTif
        ' Input and output names are the map's file name without extension, the output with
        ' _Warped added, so a previous run for the same map is overwritten.
        Try
            FunctionsMapSave.SaveMapToGeoTiff(lWarpedMap.lMap, lPicImage, lFileTif)
        Catch ex As Exception
            Throw New System.Exception(ex.Message)
        End Try

        ' Build then execute batch file
        lFileWarpedTif = IO.Path.Combine(lTempDir, FileNoExt(lWarpedMap.lMap.filename)) & "_Warped" & cExtTif
        ' The batch file name is fixed, so each call overwrites the batch written by the previous
        ' call.
        lFileBatch = lTempDir & "gdalWarp.bat"

        ' build batch file
        Using file As System.IO.FileStream = New System.IO.FileStream(lFileBatch, IO.FileMode.Create, IO.FileAccess.Write, IO.FileShare.None)
            ' The batch text is written with code page 850: first the prerequisite lines from
            ' gOSGeo4WPrerequisites, then the quoted gdalwarp command.
            Using sw As System.IO.StreamWriter = New System.IO.StreamWriter(file, System.Text.Encoding.GetEncoding(850))
                sw.Write(gOSGeo4WPrerequisites)
                sw.Write("""" & gDirOSGeo4W & "\bin\gdalwarp.exe" & """")
                ' Command line: GTiff output, quiet, overwrite, target system built from the
                ' preset id, then lParams inserted exactly as given, then the quoted input and
                ' output paths; standard output goes to gdalWarp.log in the work folder.
                sw.Write(" -of GTiff -q -overwrite -t_srs EPSG:" & lProjectionPreset.idProjectionPreset.ToString & " " & lParams & " """ & lFileTif & """ """ & lFileWarpedTif & """ > """ & DirSlash(lTempDir) & "gdalWarp.log" & """" & vbCrLf)
            End Using
        End Using

        ' Run the batch file
        Using lProcess As New System.Diagnostics.Process()
            ' The batch runs through the command interpreter with /c and no window. Standard error
            ' is read to its end before the wait loop, and that text becomes the exception message
            ' when the exit code is not 0.
            lProcess.StartInfo.FileName = App.ComSpec()
            lProcess.StartInfo.Arguments = "/c """ & lTempDir & "gdalWarp.bat"""
            lProcess.StartInfo.UseShellExecute = False
            lProcess.StartInfo.RedirectStandardError = True
            lProcess.StartInfo.RedirectStandardOutput = True
            lProcess.StartInfo.CreateNoWindow = True
            lProcess.Start()

            Dim errorMessage As String = lProcess.StandardError.ReadToEnd()
            While Not lProcess.HasExited
                System.Threading.Thread.Sleep(100)
            End While

            If lProcess.ExitCode <> 0 Then
                Throw New System.Exception(errorMessage)
            End If
        End Using

        lMapAndImage = New MapAndImage

        ' load the warped file
        Try
            ' The loaded map replaces the copy made at the start, so nothing from the input map
            ' survives except what the warped GeoTiff carried.
            lMapAndImage = FunctionsMapLoad.LoadMapFromGeoTiff(lFileWarpedTif)
        Catch ex As Exception
            Throw New System.Exception(ex.Message)
        End Try

        ' set the Warped map
        lWarpedMap.lMap = lMapAndImage.lMap

        ' get the image
        lPicWarped = New WinForm.PictureBoxPlus

        Try
            ' The warped image goes through a temporary PictureBoxPlus so it can be read back with
            ' GetFreeImage at the loaded map's size; that control is disposed once the image is
            ' taken.
            lPicWarped.LoadImage(lMapAndImage.lMapImage)
        Catch ex As Exception
            Throw New System.Exception(ex.Message)
        End Try

        Try
            lWarpedMap.lImage = lPicWarped.GetFreeImage(0, 0, lWarpedMap.lMap.size.width, lWarpedMap.lMap.size.height)
        Catch ex As Exception
            Throw New System.Exception(My.Resources.Messages.UnableToGetImage)
        End Try

        ' free the temporary picture
        lPicWarped.Dispose()
        lPicWarped = Nothing

        Return lWarpedMap
    End Function

    '************************************************************************************
    Friend Function MergeMaps(ByRef lPicImage As PictureBoxPlus, _
                              ByRef lMap As Cartography.XsdMap.map, _
                              ByRef lPicImage2 As PictureBoxPlus, _
                              ByRef lMap2 As Cartography.XsdMap.map, _
                              ByVal lResizeFilter As String) As FunctionsMap.MergedMap
        ' Joins a second map onto the first. The first map is turned to the second map's rotation,
        ' the finer of the two is scaled down so both share one metres-per-pixel value, both
        ' images are pasted onto a 24-bit canvas large enough for both, and the points of both
        ' maps are offset onto that canvas and refitted.
        Dim lMergedMap As FunctionsMap.MergedMap = Nothing
        Dim lDatum As Cartography.XsdDatums.datumType
        Dim lRotationDeg As Double
        Dim lOrientedMap As FunctionsMap.OrientedMap
        Dim lMtPixMap1Rotated As Double
        Dim lMtPixMap2 As Double
        Dim lScaleMap1 As Double
        Dim lScaleMap2 As Double
        Dim lPicO1 As PictureBoxPlus
        Dim lResizedMapO1 As FunctionsMap.ResizedMap
        Dim lResizedMap02 As FunctionsMap.ResizedMap
        Dim lMP1TopLeftO As System.Drawing.Point
        Dim lMP1TopLeftO_G As Cartography.FunctionsCoord.GeoCoordRad
        Dim lMP1TopRightO As System.Drawing.Point
        Dim lMP1TopRightO_G As Cartography.FunctionsCoord.GeoCoordRad
        Dim lMP1BottomRightO As System.Drawing.Point
        Dim lMP1BottomRightO_G As Cartography.FunctionsCoord.GeoCoordRad
        Dim lMP1BottomLeftO As System.Drawing.Point
        Dim lMP1BottomLeftO_G As Cartography.FunctionsCoord.GeoCoordRad
        Dim lMP2TopLeft As System.Drawing.Point
        Dim lMP2TopLeft_G As Cartography.FunctionsCoord.GeoCoordRad
        Dim lMP2TopRight As System.Drawing.Point
        Dim lMP2TopRight_G As Cartography.FunctionsCoord.GeoCoordRad
        Dim lMP2BottomRight As System.Drawing.Point
        Dim lMP2BottomRight_G As Cartography.FunctionsCoord.GeoCoordRad
        Dim lMP2BottomLeft As System.Drawing.Point
        Dim lMP2BottomLeft_G As Cartography.FunctionsCoord.GeoCoordRad
        Dim lMP1TopLeftR As System.Drawing.Point
        Dim lMP1TopRightR As System.Drawing.Point
        Dim lMP1BottomRightR As System.Drawing.Point
        Dim lMP1BottomLeftR As System.Drawing.Point
        Dim lMP2TopLeftR As System.Drawing.Point
        Dim lMP2TopRightR As System.Drawing.Point
        Dim lMP2BottomRightR As System.Drawing.Point
        Dim lMP2BottomLeftR As System.Drawing.Point

        ' copy the first map and clear name and desc
        lMergedMap.lMap = CType(ObjectCopy(lMap), Cartography.XsdMap.map)
        ' The merged map keeps the first map's datum, projection and other settings but drops its
        ' name and description.
        lMergedMap.lMap.metadata.name = Nothing
        lMergedMap.lMap.metadata.desc = Nothing

        ' test if maps have the same projection otherwise return an error
        If Not Cartography.FunctionsMap.IsSameProjection(lMap.projectionPreset.projection, lMap2.projectionPreset.projection) Then
            ' Projections must match through IsSameProjection and datums by name; otherwise the
            ' merge stops before any image work.
            Throw New System.Exception(My.Resources.Messages.MapsDiffProjection)
        End If

        ' test if maps have the same datum otherwise return an error
        If lMap.datum.name <> lMap2.datum.name Then
            Throw New System.Exception(My.Resources.Messages.MapsDiffDatum)
        End If

        ' get the datum
        lDatum = Cartography.FunctionsXml.GetDatumById(Cartography.App.gDatums, lMap.datum.idDatum)

        ' get the rotation of the  to be oriented map
        lRotationDeg = Functions.RadToDeg(Cartography.FunctionsMap.GetMapRotation(lMap2, lDatum))

        ' oriente the map
        Try
            ' The first map is oriented to the second map's rotation in degrees, so both images
            ' share one orientation and the second can be pasted without being rotated.
            lOrientedMap = FunctionsMap.OrientateMap(lPicImage, lMap, lRotationDeg)
        Catch ex As Exception
            Throw New System.Exception(ex.Message)
        End Try

        ' compute the mt/pix scale ratio
        lMtPixMap1Rotated = Cartography.FunctionsMap.GetMapMtPixel(lOrientedMap.lMap)
        ' GetMapMtPixel gives metres per pixel, measured on the oriented first map and on the
        ' second map; the larger value belongs to the coarser map.
        lMtPixMap2 = Cartography.FunctionsMap.GetMapMtPixel(lMap2)

        ' compute scale factor for both maps
        If lMtPixMap1Rotated > lMtPixMap2 Then
            ' The coarser map stays at 100 percent and the finer one shrinks to match. Example: 5
            ' and 2 metres per pixel give 100 and 2 * 100 / 5 = 40, so the second map is resized
            ' to 40 percent and also ends at 5 metres per pixel. Equal values take the Else branch
            ' and give 100 for both.
            lScaleMap1 = 100.0#
            lScaleMap2 = lMtPixMap2 * 100.0 / lMtPixMap1Rotated
        Else
            lScaleMap1 = lMtPixMap1Rotated * 100.0 / lMtPixMap2
            lScaleMap2 = 100.0#
        End If

        ' resize maps
        lPicO1 = New WinForm.PictureBoxPlus
        ' The oriented image is loaded into a temporary picture because ResizeMap reads its pixels
        ' from a PictureBoxPlus.
        lPicO1.LoadImage(lOrientedMap.lImage)

        Try
            lResizedMapO1 = ResizeMap(lPicO1, lOrientedMap.lMap, lScaleMap1, lResizeFilter)
            lResizedMap02 = ResizeMap(lPicImage2, lMap2, lScaleMap2, lResizeFilter)
        Catch ex As Exception
            Throw New System.Exception(ex.Message)
        End Try

        ' free the temporary picture and oriented image
        lPicO1.Dispose()
        lPicO1 = Nothing
        ' After resizing, the temporary picture and the oriented image are released; only the two
        ' resized copies are used from here on.
        lOrientedMap.lImage.Dispose()
        lOrientedMap.lImage = Nothing

        ' get the coord of image limit for first map
        lMP1TopLeftO = New System.Drawing.Point(0, 0)
        lMP1TopLeftO_G = Cartography.Functions.PixToDist(1, lMP1TopLeftO, New System.Drawing.Point(0, 0), lResizedMapO1.lMap).ProjectionInverse(lDatum, lResizedMapO1.lMap.projectionPreset.projection)

        lMP1TopRightO = New System.Drawing.Point(lResizedMapO1.lMap.size.width, 0)
        lMP1TopRightO_G = Cartography.Functions.PixToDist(1, lMP1TopRightO, New System.Drawing.Point(0, 0), lResizedMapO1.lMap).ProjectionInverse(lDatum, lResizedMapO1.lMap.projectionPreset.projection)

        lMP1BottomRightO = New System.Drawing.Point(lResizedMapO1.lMap.size.width, lResizedMapO1.lMap.size.height)
        lMP1BottomRightO_G = Cartography.Functions.PixToDist(1, lMP1BottomRightO, New System.Drawing.Point(0, 0), lResizedMapO1.lMap).ProjectionInverse(lDatum, lResizedMapO1.lMap.projectionPreset.projection)

        lMP1BottomLeftO = New System.Drawing.Point(0, lResizedMapO1.lMap.size.height)
        lMP1BottomLeftO_G = Cartography.Functions.PixToDist(1, lMP1BottomLeftO, New System.Drawing.Point(0, 0), lResizedMapO1.lMap).ProjectionInverse(lDatum, lResizedMapO1.lMap.projectionPreset.projection)

        ' get the coord of image limit for second map
        lMP2TopLeft = New System.Drawing.Point(0, 0)
        ' Each corner of the second resized map is converted to latitude and longitude through its
        ' own georeference, using the first map's datum, which the name check above requires to
        ' match.
        lMP2TopLeft_G = Cartography.Functions.PixToDist(1, lMP2TopLeft, New System.Drawing.Point(0, 0), lResizedMap02.lMap).ProjectionInverse(lDatum, lResizedMap02.lMap.projectionPreset.projection)

        lMP2TopRight = New System.Drawing.Point(lResizedMap02.lMap.size.width, 0)
        lMP2TopRight_G = Cartography.Functions.PixToDist(1, lMP2TopRight, New System.Drawing.Point(0, 0), lResizedMap02.lMap).ProjectionInverse(lDatum, lResizedMap02.lMap.projectionPreset.projection)

        lMP2BottomRight = New System.Drawing.Point(lResizedMap02.lMap.size.width, lResizedMap02.lMap.size.height)
        lMP2BottomRight_G = Cartography.Functions.PixToDist(1, lMP2BottomRight, New System.Drawing.Point(0, 0), lResizedMap02.lMap).ProjectionInverse(lDatum, lResizedMap02.lMap.projectionPreset.projection)

        lMP2BottomLeft = New System.Drawing.Point(0, lResizedMap02.lMap.size.height)
        lMP2BottomLeft_G = Cartography.Functions.PixToDist(1, lMP2BottomLeft, New System.Drawing.Point(0, 0), lResizedMap02.lMap).ProjectionInverse(lDatum, lResizedMap02.lMap.projectionPreset.projection)

        ' get limit point of second map in first map pixel coord
        lMP2TopLeftR = Cartography.Functions.DistToPix(1, lMP2TopLeft_G.ProjectionForward(lDatum, lResizedMapO1.lMap.projectionPreset.projection), New System.Drawing.Point(0, 0), lResizedMapO1.lMap)
        ' Those geographic corners are projected back into the first map's pixel grid, giving
        ' where the second image falls relative to the first one's 0,0; values can be negative or
        ' beyond the first map's size.
        lMP2TopRightR = Cartography.Functions.DistToPix(1, lMP2TopRight_G.ProjectionForward(lDatum, lResizedMapO1.lMap.projectionPreset.projection), New System.Drawing.Point(0, 0), lResizedMapO1.lMap)
        lMP2BottomRightR = Cartography.Functions.DistToPix(1, lMP2BottomRight_G.ProjectionForward(lDatum, lResizedMapO1.lMap.projectionPreset.projection), New System.Drawing.Point(0, 0), lResizedMapO1.lMap)
        lMP2BottomLeftR = Cartography.Functions.DistToPix(1, lMP2BottomLeft_G.ProjectionForward(lDatum, lResizedMapO1.lMap.projectionPreset.projection), New System.Drawing.Point(0, 0), lResizedMapO1.lMap)

        ' get limit point of first map in first map pixel coord
        lMP1TopLeftR = New System.Drawing.Point(0, 0)
        ' The first map's own corners are simply 0,0 and its size, already in its own pixel grid.
        lMP1TopRightR = New System.Drawing.Point(lResizedMapO1.lMap.size.width, 0)
        lMP1BottomRightR = New System.Drawing.Point(lResizedMapO1.lMap.size.width, lResizedMapO1.lMap.size.height)
        lMP1BottomLeftR = New System.Drawing.Point(0, lResizedMapO1.lMap.size.height)

        ' compute pixel limit of both maps
        Dim lPixLimit As Double() = {lMP1TopLeftR.X, lMP1TopRightR.X, lMP1BottomRightR.X, lMP1BottomLeftR.X, lMP2TopLeftR.X, lMP2TopRightR.X, _
                                     lMP2BottomRightR.X, lMP2BottomLeftR.X}
        Dim lPixLimitY As Double() = {lMP1TopLeftR.Y, lMP1TopRightR.Y, lMP1BottomRightR.Y, lMP1BottomLeftR.Y, lMP2TopLeftR.Y, lMP2TopRightR.Y, _
                                      lMP2BottomRightR.Y, lMP2BottomLeftR.Y}
        ' The canvas is the bounding box of all eight corners in first-map pixels, with the
        ' minimum floored and the maximum ceiled.
        Dim lPixMinX As Integer = CInt(Math.Floor(lPixLimit.Min))
        Dim lPixMaxX As Integer = CInt(Math.Ceiling(lPixLimit.Max))
        Dim lPixMinY As Integer = CInt(Math.Floor(lPixLimitY.Min))
        Dim lPixMaxY As Integer = CInt(Math.Ceiling(lPixLimitY.Max))

        ' Paste offsets shift both images by minus the box minimum. Example: first map 1000x800,
        ' second map's top-left at -50,300 and its far corner at 1200,1100 give minimum -50,0 and
        ' maximum 1200,1100, a canvas of 1251x1101 with the +1 below, the first image at 50,0 and
        ' the second at 0,300.
        Dim lPixToPaste1 As System.Drawing.Point = New System.Drawing.Point(0 - lPixMinX, 0 - lPixMinY)
        ' Only the top-left corner places the second image; since both images now share one
        ' orientation, its other corners follow from its size.
        Dim lPixToPaste2 As System.Drawing.Point = New System.Drawing.Point(lMP2TopLeftR.X - lPixMinX, lMP2TopLeftR.Y - lPixMinY)

        ' define the size of the merged map
        lMergedMap.lMap.size.width = lPixMaxX - lPixMinX + 1
        lMergedMap.lMap.size.height = lPixMaxY - lPixMinY + 1

        ' define the merged image
        Try
            ' The canvas is created at 24 bits per pixel, and each source image is converted to 24
            ' bits just before its paste so the depths match.
            lMergedMap.lImage = New ImgFreeimage.ImgFreeimage(lMergedMap.lMap.size.width, lMergedMap.lMap.size.height, 24)
        Catch ex As Exception
            Throw New System.Exception(ex.Message)
        End Try

        ' convert images to 24 bits
        Try
            lResizedMapO1.lImage.ConvertTo24Bits()
            ' The second image is pasted after the first, so where they overlap its pixels are the
            ' ones that remain. Both pastes use alpha 255.
            lMergedMap.lImage.Paste(lResizedMapO1.lImage, lPixToPaste1.X, lPixToPaste1.Y, 255)
        Catch
            Throw New System.Exception(My.Resources.Messages.UnableToPasteImage)
        End Try

        Try
            lResizedMap02.lImage.ConvertTo24Bits()
            lMergedMap.lImage.Paste(lResizedMap02.lImage, lPixToPaste2.X, lPixToPaste2.Y, 255)
        Catch
            Throw New System.Exception(My.Resources.Messages.UnableToPasteImage)
        End Try

        ' free the resized images
        lResizedMapO1.lImage.Dispose()
        lResizedMapO1.lImage = Nothing
        lResizedMap02.lImage.Dispose()
        lResizedMap02.lImage = Nothing

        ' Adjust gReference points
        lMergedMap.lMap.gref.grefpntCollection.Clear()

        ' Points from both maps are kept, each moved by its own image's paste offset while lon and
        ' lat stay as they were; the refit then uses all of them together.
        For lIdx As Integer = 0 To lResizedMapO1.lMap.gref.grefpntCollection.Count - 1
            Dim lNewGrefPnt As Cartography.XsdMap.grefpntType

            lNewGrefPnt = New Cartography.XsdMap.grefpntType
            lNewGrefPnt.x = lResizedMapO1.lMap.gref.grefpntCollection(lIdx).x + lPixToPaste1.X
            lNewGrefPnt.y = lResizedMapO1.lMap.gref.grefpntCollection(lIdx).y + lPixToPaste1.Y
            lNewGrefPnt.lon = lResizedMapO1.lMap.gref.grefpntCollection(lIdx).lon
            lNewGrefPnt.lat = lResizedMapO1.lMap.gref.grefpntCollection(lIdx).lat
            lMergedMap.lMap.gref.grefpntCollection.Add(lNewGrefPnt)
        Next

        For lIdx As Integer = 0 To lResizedMap02.lMap.gref.grefpntCollection.Count - 1
            Dim lNewGrefPnt As Cartography.XsdMap.grefpntType

            lNewGrefPnt = New Cartography.XsdMap.grefpntType
            lNewGrefPnt.x = lResizedMap02.lMap.gref.grefpntCollection(lIdx).x + lPixToPaste2.X
            lNewGrefPnt.y = lResizedMap02.lMap.gref.grefpntCollection(lIdx).y + lPixToPaste2.Y
            lNewGrefPnt.lon = lResizedMap02.lMap.gref.grefpntCollection(lIdx).lon
            lNewGrefPnt.lat = lResizedMap02.lMap.gref.grefpntCollection(lIdx).lat
            lMergedMap.lMap.gref.grefpntCollection.Add(lNewGrefPnt)
        Next

        Try
            ' On failure of the refit or of the bounds computation the canvas is disposed before
            ' the exception is thrown.
            Cartography.FunctionsMap.EvaluateCoeffFor(lMergedMap.lMap)
            Cartography.FunctionsMap.EvaluateCoeffInv(lMergedMap.lMap)
        Catch ex As Exception
            lMergedMap.lImage.Dispose()
            lMergedMap.lImage = Nothing
            Throw New System.Exception(ex.Message)
        End Try

        If Not Cartography.FunctionsMap.EvaluateCoverMap(lMergedMap.lMap) Then
            lMergedMap.lImage.Dispose()
            lMergedMap.lImage = Nothing
            Throw New System.Exception(My.Resources.Messages.UnableComputeMapBounds)
        End If

        Return lMergedMap
    End Function

    '************************************************************************************
    Friend Sub ConvertMBTilesToRMap(ByVal lFilename As String)
        ' mbTiles specs: https://github.com/mapbox/mbtiles-spec
        ' rmap format structure 
        ' header : tables android_metadata / metadata=table info / tiles
        ' info table: min(zoom), max(zoom), creator
        ' tiles table : x int, y int, z int, s int, image blob, PRIMARY KEY (x,y,z,s)}
        ' android_metadata table sequence of one or more <locale> rows usually en_US: CREATE TABLE android_metadata (locale TEXT)
        Dim lSqlConnection As System.Data.SQLite.SQLiteConnection
        Dim lSqliteCmd As System.Data.SQLite.SQLiteCommand

        ' Rewrites the SQLite file at lFilename in place, turning the rows of its tiles table into
        ' the x,y,z,s layout created here. The statements run one after another without a
        ' transaction, so an exception part-way leaves the file with the steps already done.
        lSqlConnection = New System.Data.SQLite.SQLiteConnection("Data Source=" & lFilename)

        lSqlConnection.Open()
        lSqliteCmd = lSqlConnection.CreateCommand()

        ' The source table is renamed first so the new tiles table can take its name; rows are
        ' copied across later and the old table is dropped at the end.
        lSqliteCmd.CommandText = "ALTER TABLE tiles RENAME TO tilesold"
        lSqliteCmd.ExecuteNonQuery()
        lSqliteCmd.Dispose()

        lSqliteCmd = lSqlConnection.CreateCommand()
        lSqliteCmd.CommandText = "CREATE TABLE IF Not EXISTS tiles (x int, y int, z int, s int, image blob, PRIMARY KEY (x,y,z,s))"
        lSqliteCmd.ExecuteNonQuery()
        lSqliteCmd.Dispose()

        lSqliteCmd = lSqlConnection.CreateCommand()
        lSqliteCmd.CommandText = "CREATE INDEX IF Not EXISTS IND on tiles (x,y,z,s)"
        lSqliteCmd.ExecuteNonQuery()
        lSqliteCmd.Dispose()

        lSqliteCmd = lSqlConnection.CreateCommand()
        lSqliteCmd.CommandText = "CREATE TABLE IF Not EXISTS android_metadata (locale TEXT)"
        lSqliteCmd.ExecuteNonQuery()
        lSqliteCmd.Dispose()

        lSqliteCmd = lSqlConnection.CreateCommand()
        lSqliteCmd.CommandText = "CREATE TABLE IF Not EXISTS info (minzoom text, maxzoom text)"
        lSqliteCmd.ExecuteNonQuery()
        lSqliteCmd.Dispose()

        lSqliteCmd = lSqlConnection.CreateCommand()
        lSqliteCmd.CommandText = "INSERT INTO android_metadata VALUES (@locale)"
        ' The locale row is the first two characters of the language preference, passed as a
        ' parameter; a language value shorter than two characters makes Substring throw.
        lSqliteCmd.Parameters.AddWithValue("@locale", App.gPreferences.general.language.Substring(0, 2))
        lSqliteCmd.ExecuteNonQuery()
        lSqliteCmd.Dispose()

        ' convert from xyz to tms Map quadTiles coord: https://openmaptiles.org/special/tms-to-xyz/
        lSqliteCmd = lSqlConnection.CreateCommand()
        ' Rows are flipped and renumbered: y = 2^zoom - 1 - tile_row and z = 17 - zoom, with s
        ' always 0 and tile_column kept as x. Example: zoom 3 and tile_row 2 give y = 8 - 1 - 2 =
        ' 5 and z = 14.
        lSqliteCmd.CommandText = "INSERT INTO tiles (x, y, z, s, image) SELECT tile_column, POWER(2, zoom_level) - 1 - tile_row, 17 - zoom_level, 0, tile_data FROM tilesold"
        lSqliteCmd.ExecuteNonQuery()
        lSqliteCmd.Dispose()

        lSqliteCmd = lSqlConnection.CreateCommand()
        ' The zoom range is taken from the new z column, so after the 17 - zoom step minzoom comes
        ' from the highest source zoom level and maxzoom from the lowest.
        lSqliteCmd.CommandText = "INSERT INTO info (minzoom, maxzoom) SELECT MIN(z), MAX(z) FROM tiles"
        lSqliteCmd.ExecuteNonQuery()
        lSqliteCmd.Dispose()

        lSqliteCmd = lSqlConnection.CreateCommand()
        ' Both the renamed source table and the metadata table are dropped; the connection is
        ' closed only after the last statement has run.
        lSqliteCmd.CommandText = "DROP TABLE tilesold"
        lSqliteCmd.ExecuteNonQuery()
        lSqliteCmd.Dispose()

        lSqliteCmd = lSqlConnection.CreateCommand()
        lSqliteCmd.CommandText = "DROP TABLE metadata"
        lSqliteCmd.ExecuteNonQuery()
        lSqliteCmd.Dispose()

        lSqlConnection.Close()
        lSqlConnection.Dispose()
    End Sub

    '************************************************************************************
    Friend Function GetGdalSavesIndexByFormat(ByVal GdalSaves As XsdGdalSaves.gdalSaves, ByVal fileFormat As String) As Integer
        '************************************************************************************
        '** Description : get the index of the save entry of the given map format
        '************************************************************************************
        Try
            ' Returns the index of the first entry whose format equals fileFormat ignoring case,
            ' or -1 when none does. Any exception, including the one a Nothing fileFormat raises
            ' on a non-empty list, is reported through FatalError, and End then stops the
            ' application.
            For lIdx As Integer = 0 To GdalSaves.gdalSaveCollection.Count - 1
                If GdalSaves.gdalSaveCollection(lIdx).fileFormat.ToLower = fileFormat.ToLower Then
                    Return lIdx
                End If
            Next
            Return -1
        Catch ex As Exception
            FatalError(New ErrorMessage(ex))
            End
        End Try
    End Function

    '************************************************************************************
    Friend Function GetMapExtensionsByFormat(ByVal GdalLoads As XsdGdalLoads.gdalLoads, ByVal fileFormat As String) As ArrayList
        '************************************************************************************
        '** Description : get the extensions of the corresponding map format supported by openmap
        '************************************************************************************
        Dim lExtensions As ArrayList

        Try
            ' A Nothing format returns Nothing without reporting an error.
            If IsNothing(fileFormat) Then
                Return Nothing
            End If

            ' create the arraylist
            lExtensions = New ArrayList

            ' OkMap
            If fileFormat = "OkMap" Then
                ' Built-in formats are matched by exact, case-sensitive name and return their
                ' extension constants with the first character removed by Substring(1).
                lExtensions.Add(cExtOkm.Substring(1))
                Return lExtensions
            End If

            ' ECW IMAGINE
            If fileFormat = "ECW" Then
                lExtensions.Add(cExtEcw.Substring(1))
                Return lExtensions
            End If

            ' GEOTIFF
            If fileFormat = "GeoTiff" Then
                lExtensions.Add(cExtTif.Substring(1))
                lExtensions.Add(cExtTiff.Substring(1))
                Return lExtensions
            End If

            ' WORLD FILE
            If fileFormat = "World file" Then
                ' This format maps to every extension from GetAllWorldFileExtensions, each trimmed
                ' in the same way.
                For Each lExt As String In Cartography.FunctionsMap.GetAllWorldFileExtensions()
                    lExtensions.Add(lExt.Substring(1))
                Next
                Return lExtensions
            End If

            ' GOOGLE EARTH
            If fileFormat = "Google Earth" Then
                ' This format returns two extensions, in the order given here.
                lExtensions.AddRange(New String() {cExtKmz.Substring(1), cExtKml.Substring(1)})
                Return lExtensions
            End If

            ' ENCRYPTED GOOGLE EARTH
            If fileFormat = "Encrypted Google Earth" Then
                lExtensions.Add(cExtEkmz.Substring(1))
                Return lExtensions
            End If

            ' JNX BIRDSEYE
            If fileFormat = "JNX BirdsEye" Then
                lExtensions.Add(cExtJnx.Substring(1))
                Return lExtensions
            End If

            ' OZIEXPLORER
            If fileFormat = "OziExplorer" Then
                lExtensions.Add(cExtOziMap.Substring(1))
                Return lExtensions
            End If

            ' COMPEGPS
            If fileFormat = "CompeGPS" Then
                lExtensions.Add(cExtCompeGps.Substring(1))
                Return lExtensions
            End If

            ' COMPEGPS TWONAV
            If fileFormat = "CompeGPS TwoNav" Then
                lExtensions.Add(cExtCompeGpsTwoNav.Substring(1))
                Return lExtensions
            End If

            ' GPS TRACKMAKER
            If fileFormat = "GPS TrackMaker" Then
                lExtensions.Add(cExtGpsTrackMaker.Substring(1))
                Return lExtensions
            End If

            ' RMAP
            If fileFormat = "RMap" Then
                lExtensions.Add(cExtRmap.Substring(1))
                Return lExtensions
            End If

            ' MBTILES
            If fileFormat = "MBTiles" Then
                lExtensions.Add(cExtMBTiles.Substring(1))
                Return lExtensions
            End If

            ' ORUXMAPS
            If fileFormat = "OruxMaps" Then
                lExtensions.Add(cExtOruxMaps1.Substring(1))
                Return lExtensions
            End If

            ' GPSTUNER
            If fileFormat = "GPSTuner" Then
                lExtensions.Add(cExtGpsTuner.Substring(1))
                Return lExtensions
            End If

            ' Others from Gdal
            For lIdx As Integer = 0 To GdalLoads.gdalLoadCollection.Count - 1
                ' Any other name is looked up in the loads list ignoring case, and that entry's
                ' fileExtension is returned as stored, without trimming; with no match the result
                ' is Nothing.
                If GdalLoads.gdalLoadCollection(lIdx).fileFormat.ToLower = fileFormat.ToLower Then
                    lExtensions.Add(GdalLoads.gdalLoadCollection(lIdx).fileExtension)
                    Return lExtensions
                End If
            Next

            Return Nothing

        Catch ex As Exception
            ' As in GetGdalSavesIndexByFormat, an exception is reported through FatalError and the
            ' application ends.
            FatalError(New ErrorMessage(ex))
            End
        End Try
    End Function

End Module
