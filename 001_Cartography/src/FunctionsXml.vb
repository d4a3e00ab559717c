''' <summary>
''' Looks up entries in catalogs deserialized from XML (projection presets, projections, datums,
''' conversion units, symbols, map features, photos, waypoints and toponyms) and loads an OSM
''' document from disk. Each lookup scans its collection from index 0 and returns the first entry
''' whose key matches, or Nothing when none does; string keys are compared case-insensitively
''' through ToLower. Most lookups keep Static locals holding the last key that was found and its
''' entry, so repeating that key returns at once without a scan. These values persist for the life
''' of the process and are shared by every caller. The alias lookups split a semicolon-separated
''' field and accept any one alias, while the WKT and datum-value lookups retry with progressively
''' looser matching.
''' </summary>
Public Module FunctionsXml

    ''' <summary>
    ''' Reads the whole file into the osm root object in one Deserialize call. The serializer is
    ''' bound to XsdOsm.osm, so the document's root element must fit that type's mapping or
    ''' Deserialize throws. Any parse exception reaches the caller after the Finally block has
    ''' closed the reader.
    ''' </summary>
    Public Function LoadOsm(ByVal FileName As String) As XsdOsm.osm
        Dim osmXmlSerializer As New Xml.Serialization.XmlSerializer(GetType(Cartography.XsdOsm.osm))
        Dim osm As Cartography.XsdOsm.osm
        Dim reader As New Xml.XmlTextReader(FileName)
        Try
            ' Setting XmlResolver to Nothing stops the reader from fetching external DTDs or
            ' entities that the file references, so only the file's own content is read.
            reader.XmlResolver = Nothing
            ' Deserialize returns Object. The assignment to the typed variable relies on an
            ' implicit conversion, which throws if the result is not an osm.
            osm = osmXmlSerializer.Deserialize(reader)
        Finally
            ' The Finally block runs on success and on failure, so the file handle is released
            ' even when deserialization throws.
            reader.Close()
            reader.Dispose()
        End Try
        Return osm
    End Function

    ''' <summary>
    ''' Returns the first preset whose idProjectionPreset equals the argument. Example: a call with
    ''' 3 finds a preset and caches it, and a second call with 3 returns it without scanning. A call
    ''' with 9 that finds nothing returns Nothing and leaves 3 cached, so a following call with 3 is
    ''' still a cache hit.
    ''' </summary>
    Public Function GetProjectionPresetByIdProjectionPreset(ByVal projectionPresets As XsdProjectionPresets.projectionPresets, ByVal idProjectionPreset As Integer) As Cartography.XsdProjectionPresets.projectionPresetType
        ' The cache is keyed only on the id, not on the collection passed in. A later call with
        ' the same id returns this entry even if a different projectionPresets object is supplied.
        Static projectionPresetTemp As Cartography.XsdProjectionPresets.projectionPresetType = Nothing
        ' Integer.MinValue marks the cache as empty. A first call with exactly that value matches
        ' it and returns the initial Nothing without scanning.
        Static idProjectionPresetLast As Integer = Integer.MinValue
        If idProjectionPreset = idProjectionPresetLast Then
            Return projectionPresetTemp
        Else
            ' This is a linear scan, so if several presets share an id, the one at the lowest
            ' index wins.
            For n As Integer = 0 To projectionPresets.projectionPresetCollection.Count - 1
                If projectionPresets.projectionPresetCollection(n).idProjectionPreset = idProjectionPreset Then
                    projectionPresetTemp = projectionPresets.projectionPresetCollection(n)
                    ' The key is written only on a hit, together with the entry, so the cached
                    ' pair always comes from a real match.
                    idProjectionPresetLast = idProjectionPreset
                    Return projectionPresets.projectionPresetCollection(n)
                End If
            Next
        End If
        Return Nothing
    End Function

    ''' <summary>
    ''' Matches the preset's name field case-insensitively, lowercasing both sides. Every preset
    ''' scanned before a match needs a non-null name, because ToLower is called on it.
    ''' </summary>
    Public Function GetProjectionPresetByName(ByVal projectionPresets As XsdProjectionPresets.projectionPresets, ByVal name As String) As Cartography.XsdProjectionPresets.projectionPresetType
        Static projectionPresetTemp As Cartography.XsdProjectionPresets.projectionPresetType = Nothing
        Static nameLast As String = ""
        ' The cache check also lowercases both sides, so "ABC" after "abc" is a hit, even though
        ' nameLast keeps the spelling of the earlier call.
        If name.ToLower = nameLast.ToLower Then
            Return projectionPresetTemp
        ElseIf IsNothing(name) Then
            Return Nothing
        Else
            For n As Integer = 0 To projectionPresets.projectionPresetCollection.Count - 1
                If projectionPresets.projectionPresetCollection(n).name.ToLower = name.ToLower Then
                    projectionPresetTemp = projectionPresets.projectionPresetCollection(n)
                    nameLast = name
                    Return projectionPresets.projectionPresetCollection(n)
                End If
            Next
        End If
        Return Nothing
    End Function

    ''' <summary>
    ''' Works like the id lookup above, keyed on idProjectionConv, with its own Static cache. If
    ''' several presets carry the same conversion id, the one at the lowest index is returned and
    ''' then cached.
    ''' </summary>
    Public Function GetProjectionPresetByIdProjectionConv(ByVal projectionPresets As XsdProjectionPresets.projectionPresets, ByVal idProjectionConv As Integer) As Cartography.XsdProjectionPresets.projectionPresetType
        Static projectionPresetTemp As Cartography.XsdProjectionPresets.projectionPresetType = Nothing
        Static idProjectionConvLast As Integer = Integer.MinValue
        If idProjectionConv = idProjectionConvLast Then
            Return projectionPresetTemp
        Else
            For n As Integer = 0 To projectionPresets.projectionPresetCollection.Count - 1
                If projectionPresets.projectionPresetCollection(n).idProjectionConv = idProjectionConv Then
                    projectionPresetTemp = projectionPresets.projectionPresetCollection(n)
                    idProjectionConvLast = idProjectionConv
                    Return projectionPresets.projectionPresetCollection(n)
                End If
            Next
        End If
        Return Nothing
    End Function

    ''' <summary>
    ''' Each preset's nameECW may hold several aliases separated by ';'. The field is split and each
    ''' alias is compared whole and case-insensitively, with no trimming. A field "ABC;Def" matches
    ''' "def", but a field "ABC; Def" yields " Def" and does not.
    ''' </summary>
    Public Function GetProjectionPresetByNameECW(ByVal projectionPresets As XsdProjectionPresets.projectionPresets, ByVal nameECW As String) As Cartography.XsdProjectionPresets.projectionPresetType
        Static projectionPresetTemp As Cartography.XsdProjectionPresets.projectionPresetType = Nothing
        Static nameLast As String = ""
        If nameECW.ToLower = nameLast.ToLower Then
            Return projectionPresetTemp
        ElseIf IsNothing(nameECW) Then
            Return Nothing
        Else
            Dim namesArray() As String
            For n As Integer = 0 To projectionPresets.projectionPresetCollection.Count - 1
                ' Presets without an ECW field are skipped rather than split.
                If Not IsNothing(projectionPresets.projectionPresetCollection(n).nameECW) Then
                    namesArray = projectionPresets.projectionPresetCollection(n).nameECW.Split(";")
                    For w As Integer = 0 To namesArray.Length - 1
                        If namesArray(w).ToLower = nameECW.ToLower Then
                            projectionPresetTemp = projectionPresets.projectionPresetCollection(n)
                            ' The caller's spelling is cached, not the alias that matched. Later
                            ' cache checks lowercase both sides, so any casing of the same input
                            ' is a hit.
                            nameLast = nameECW
                            Return projectionPresets.projectionPresetCollection(n)
                        End If
                    Next
                End If
            Next
        End If
        Return Nothing
    End Function

    ''' <summary>
    ''' Uses the same alias scheme as the ECW lookup, reading nameOzi. Its Static cache is
    ''' independent, so alternating ECW and Ozi lookups does not evict either one.
    ''' </summary>
    Public Function GetProjectionPresetByNameOzi(ByVal projectionPresets As XsdProjectionPresets.projectionPresets, ByVal nameOzi As String) As Cartography.XsdProjectionPresets.projectionPresetType
        Static projectionPresetTemp As Cartography.XsdProjectionPresets.projectionPresetType = Nothing
        Static nameLast As String = ""
        If nameOzi.ToLower = nameLast.ToLower Then
            Return projectionPresetTemp
        ElseIf IsNothing(nameOzi) Then
            Return Nothing
        Else
            Dim namesArray() As String
            For n As Integer = 0 To projectionPresets.projectionPresetCollection.Count - 1
                If Not IsNothing(projectionPresets.projectionPresetCollection(n).nameOzi) Then
                    ' Splitting on ';' happens for every preset on every scan, so a miss costs one
                    ' split per preset that has the field.
                    namesArray = projectionPresets.projectionPresetCollection(n).nameOzi.Split(";")
                    For w As Integer = 0 To namesArray.Length - 1
                        If namesArray(w).ToLower = nameOzi.ToLower Then
                            projectionPresetTemp = projectionPresets.projectionPresetCollection(n)
                            nameLast = nameOzi
                            Return projectionPresets.projectionPresetCollection(n)
                        End If
                    Next
                End If
            Next
        End If
        Return Nothing
    End Function

    ''' <summary>
    ''' Alias lookup over nameCompeGPS. The first preset in collection order whose list contains the
    ''' name wins, even if a later preset lists the same alias.
    ''' </summary>
    Public Function GetProjectionPresetByNameCompeGPS(ByVal projectionPresets As XsdProjectionPresets.projectionPresets, ByVal nameCompeGPS As String) As Cartography.XsdProjectionPresets.projectionPresetType
        Static projectionPresetTemp As Cartography.XsdProjectionPresets.projectionPresetType = Nothing
        Static nameLast As String = ""
        If nameCompeGPS.ToLower = nameLast.ToLower Then
            Return projectionPresetTemp
        ElseIf IsNothing(nameCompeGPS) Then
            Return Nothing
        Else
            Dim namesArray() As String
            For n As Integer = 0 To projectionPresets.projectionPresetCollection.Count - 1
                If Not IsNothing(projectionPresets.projectionPresetCollection(n).nameCompeGPS) Then
                    namesArray = projectionPresets.projectionPresetCollection(n).nameCompeGPS.Split(";")
                    For w As Integer = 0 To namesArray.Length - 1
                        If namesArray(w).ToLower = nameCompeGPS.ToLower Then
                            projectionPresetTemp = projectionPresets.projectionPresetCollection(n)
                            nameLast = nameCompeGPS
                            Return projectionPresets.projectionPresetCollection(n)
                        End If
                    Next
                End If
            Next
        End If
        Return Nothing
    End Function

    ''' <summary>
    ''' Alias lookup over nameTrackMaker, with the same split, whole-alias match, case folding and
    ''' one-entry cache as the other alias lookups.
    ''' </summary>
    Public Function GetProjectionPresetByNameTrackMaker(ByVal projectionPresets As XsdProjectionPresets.projectionPresets, ByVal nameTrackMaker As String) As Cartography.XsdProjectionPresets.projectionPresetType
        Static projectionPresetTemp As Cartography.XsdProjectionPresets.projectionPresetType = Nothing
        Static nameLast As String = ""
        If nameTrackMaker.ToLower = nameLast.ToLower Then
            Return projectionPresetTemp
        ElseIf IsNothing(nameTrackMaker) Then
            Return Nothing
        Else
            Dim namesArray() As String
            For n As Integer = 0 To projectionPresets.projectionPresetCollection.Count - 1
                If Not IsNothing(projectionPresets.projectionPresetCollection(n).nameTrackMaker) Then
                    namesArray = projectionPresets.projectionPresetCollection(n).nameTrackMaker.Split(";")
                    For w As Integer = 0 To namesArray.Length - 1
                        If namesArray(w).ToLower = nameTrackMaker.ToLower Then
                            projectionPresetTemp = projectionPresets.projectionPresetCollection(n)
                            nameLast = nameTrackMaker
                            Return projectionPresets.projectionPresetCollection(n)
                        End If
                    Next
                End If
            Next
        End If
        Return Nothing
    End Function

    ''' <summary>
    ''' Alias lookup over nameOruxMap. Example: with presets A holding "x;y" and B holding "y",
    ''' input "Y" returns A at inner index w = 1 and caches "Y", so B is never reached.
    ''' </summary>
    Public Function GetProjectionPresetByNameOruxMap(ByVal projectionPresets As XsdProjectionPresets.projectionPresets, ByVal nameOruxMap As String) As Cartography.XsdProjectionPresets.projectionPresetType
        Static projectionPresetTemp As Cartography.XsdProjectionPresets.projectionPresetType = Nothing
        Static nameLast As String = ""
        If nameOruxMap.ToLower = nameLast.ToLower Then
            Return projectionPresetTemp
        ElseIf IsNothing(nameOruxMap) Then
            Return Nothing
        Else
            Dim namesArray() As String
            For n As Integer = 0 To projectionPresets.projectionPresetCollection.Count - 1
                If Not IsNothing(projectionPresets.projectionPresetCollection(n).nameOruxMap) Then
                    namesArray = projectionPresets.projectionPresetCollection(n).nameOruxMap.Split(";")
                    For w As Integer = 0 To namesArray.Length - 1
                        If namesArray(w).ToLower = nameOruxMap.ToLower Then
                            projectionPresetTemp = projectionPresets.projectionPresetCollection(n)
                            nameLast = nameOruxMap
                            Return projectionPresets.projectionPresetCollection(n)
                        End If
                    Next
                End If
            Next
        End If
        Return Nothing
    End Function

    ''' <summary>
    ''' Alias lookup over nameOkMap11 with the same split-and-compare pattern. A miss returns
    ''' Nothing and keeps the previously cached alias and preset.
    ''' </summary>
    Public Function GetProjectionPresetByNameOkMap11(ByVal projectionPresets As XsdProjectionPresets.projectionPresets, ByVal nameOkMap11 As String) As Cartography.XsdProjectionPresets.projectionPresetType
        Static projectionPresetTemp As Cartography.XsdProjectionPresets.projectionPresetType = Nothing
        Static nameLast As String = ""
        If nameOkMap11.ToLower = nameLast.ToLower Then
            Return projectionPresetTemp
        Else
            Dim namesArray() As String
            For n As Integer = 0 To projectionPresets.projectionPresetCollection.Count - 1
                If Not IsNothing(projectionPresets.projectionPresetCollection(n).nameOkMap11) Then
                    namesArray = projectionPresets.projectionPresetCollection(n).nameOkMap11.Split(";")
                    For w As Integer = 0 To namesArray.Length - 1
                        If namesArray(w).ToLower = nameOkMap11.ToLower Then
                            projectionPresetTemp = projectionPresets.projectionPresetCollection(n)
                            nameLast = nameOkMap11
                            Return projectionPresets.projectionPresetCollection(n)
                        End If
                    Next
                End If
            Next
        End If
        Return Nothing
    End Function

    ''' <summary>
    ''' Returns the first projection whose idProjection equals the argument and caches the last hit.
    ''' This cache is separate from the name and WKT lookups, so finding a projection by name does
    ''' not make a later id lookup a cache hit.
    ''' </summary>
    Public Function GetProjectionById(ByVal projections As XsdProjections.projections, ByVal idProjection As Integer) As Cartography.XsdProjections.projectionType
        Static projectionTemp As Cartography.XsdProjections.projectionType = Nothing
        Static idProjectionLast As Integer = Integer.MinValue
        ' Integer.MinValue is the empty-cache marker, as in the other id lookups.
        If idProjection = idProjectionLast Then
            Return projectionTemp
        Else
            For n As Integer = 0 To projections.projectionCollection.Count - 1
                If projections.projectionCollection(n).idProjection = idProjection Then
                    projectionTemp = projections.projectionCollection(n)
                    idProjectionLast = idProjection
                    Return projections.projectionCollection(n)
                End If
            Next
        End If
        Return Nothing
    End Function

    ''' <summary>
    ''' Case-insensitive match on the projection's name field. Every projection scanned before a
    ''' match needs a non-null name.
    ''' </summary>
    Public Function GetProjectionByName(ByVal projections As XsdProjections.projections, ByVal name As String) As Cartography.XsdProjections.projectionType
        Static projectionTemp As Cartography.XsdProjections.projectionType = Nothing
        Static nameLast As String = ""
        If name.ToLower = nameLast.ToLower Then
            Return projectionTemp
        ElseIf IsNothing(name) Then
            Return Nothing
        Else
            For n As Integer = 0 To projections.projectionCollection.Count - 1
                If projections.projectionCollection(n).name.ToLower = name.ToLower Then
                    projectionTemp = projections.projectionCollection(n)
                    nameLast = name
                    Return projections.projectionCollection(n)
                End If
            Next
        End If
        Return Nothing
    End Function

    ''' <summary>
    ''' Finds a projection from a WKT projection name in four passes, each looser than the last.
    ''' Each pass covers the whole collection before the next one starts, so a stricter match at a
    ''' high index beats a looser match at a low index. Only the stored value is loosened; the input
    ''' is lowercased and stripped of spaces and nothing else.
    ''' </summary>
    Public Function GetProjectionByWktProjection(ByVal projections As XsdProjections.projections, ByVal wktProjection As String) As Cartography.XsdProjections.projectionType
        Static projectionTemp As Cartography.XsdProjections.projectionType = Nothing
        Static wktprojectionLast As String = ""
        ' The cache compares the raw lowercased strings, not the space-stripped form. Input "A B"
        ' after "AB" therefore rescans, even though both reach the same entry.
        If wktProjection.ToLower = wktprojectionLast.ToLower Then
            Return projectionTemp
        ElseIf IsNothing(wktProjection) Then
            Return Nothing
        Else
            For n As Integer = 0 To projections.projectionCollection.Count - 1
                ' Pass 1 removes spaces on both sides and ignores case, so underscores must agree
                ' exactly.
                If projections.projectionCollection(n).wktProjection.ToLower.Replace(" ", "") = wktProjection.ToLower.Replace(" ", "") Then
                    projectionTemp = projections.projectionCollection(n)
                    wktprojectionLast = wktProjection
                    Return projections.projectionCollection(n)
                End If
            Next
            For n As Integer = 0 To projections.projectionCollection.Count - 1
                ' Pass 2 also strips "_1sp" from the stored value. Example: stored "Mercator_1SP"
                ' becomes "mercator" and matches input "Mercator".
                If projections.projectionCollection(n).wktProjection.ToLower.Replace(" ", "").Replace("_1sp", "") = wktProjection.ToLower.Replace(" ", "") Then
                    projectionTemp = projections.projectionCollection(n)
                    wktprojectionLast = wktProjection
                    Return projections.projectionCollection(n)
                End If
            Next
            For n As Integer = 0 To projections.projectionCollection.Count - 1
                ' Pass 3 strips every underscore from the stored value but keeps any "1sp" suffix.
                ' Input containing underscores can therefore match only in passes 1 and 2.
                If projections.projectionCollection(n).wktProjection.ToLower.Replace(" ", "").Replace("_", "") = wktProjection.ToLower.Replace(" ", "") Then
                    projectionTemp = projections.projectionCollection(n)
                    wktprojectionLast = wktProjection
                    Return projections.projectionCollection(n)
                End If
            Next
            For n As Integer = 0 To projections.projectionCollection.Count - 1
                ' Pass 4 strips "_1sp" first, then the remaining underscores. Example: stored
                ' "Lambert_Conformal_Conic_1SP" with input "Lambert Conformal Conic" fails passes
                ' 1 to 3, and here both sides become "lambertconformalconic".
                If projections.projectionCollection(n).wktProjection.ToLower.Replace(" ", "").Replace("_1sp", "").Replace("_", "") = wktProjection.ToLower.Replace(" ", "") Then
                    projectionTemp = projections.projectionCollection(n)
                    wktprojectionLast = wktProjection
                    Return projections.projectionCollection(n)
                End If
            Next
        End If
        Return Nothing
    End Function

    ''' <summary>
    ''' Alias lookup over the projection's semicolon-separated nameOkMap11 field, with whole-alias,
    ''' case-insensitive comparison. The cache is separate from the preset lookup of the same field.
    ''' </summary>
    Public Function GetProjectionByNameOkMap11(ByVal projections As XsdProjections.projections, ByVal nameOkMap11 As String) As Cartography.XsdProjections.projectionType
        Static projectionTemp As Cartography.XsdProjections.projectionType = Nothing
        Static nameLast As String = ""
        If nameOkMap11.ToLower = nameLast.ToLower Then
            Return projectionTemp
        Else
            Dim namesArray() As String
            For n As Integer = 0 To projections.projectionCollection.Count - 1
                If Not IsNothing(projections.projectionCollection(n).nameOkMap11) Then
                    namesArray = projections.projectionCollection(n).nameOkMap11.Split(";")
                    For w As Integer = 0 To namesArray.Length - 1
                        If namesArray(w).ToLower = nameOkMap11.ToLower Then
                            projectionTemp = projections.projectionCollection(n)
                            nameLast = nameOkMap11
                            Return projections.projectionCollection(n)
                        End If
                    Next
                End If
            Next
        End If
        Return Nothing
    End Function

    ''' <summary>
    ''' Returns the first datum whose idDatum equals the argument and caches it. Repeating the id
    ''' returns the cached datum whichever datums collection is passed.
    ''' </summary>
    Public Function GetDatumById(ByVal datums As XsdDatums.datums, ByVal idDatum As Integer) As Cartography.XsdDatums.datumType
        Static datumTemp As Cartography.XsdDatums.datumType = Nothing
        Static idDatumLast As Integer = Integer.MinValue
        If idDatum = idDatumLast Then
            Return datumTemp
        Else
            For n As Integer = 0 To datums.datumCollection.Count - 1
                If datums.datumCollection(n).idDatum = idDatum Then
                    datumTemp = datums.datumCollection(n)
                    idDatumLast = idDatum
                    Return datums.datumCollection(n)
                End If
            Next
        End If
        Return Nothing
    End Function

    ''' <summary>
    ''' Case-insensitive match on the datum's name. The cached spelling is the caller's, and the
    ''' cache check ignores case.
    ''' </summary>
    Public Function GetDatumByName(ByVal datums As XsdDatums.datums, ByVal name As String) As Cartography.XsdDatums.datumType
        Static datumTemp As Cartography.XsdDatums.datumType = Nothing
        Static nameLast As String = ""
        If name.ToLower = nameLast.ToLower Then
            Return datumTemp
        ElseIf IsNothing(name) Then
            Return Nothing
        Else
            For n As Integer = 0 To datums.datumCollection.Count - 1
                If datums.datumCollection(n).name.ToLower = name.ToLower Then
                    datumTemp = datums.datumCollection(n)
                    nameLast = name
                    Return datums.datumCollection(n)
                End If
            Next
        End If
        Return Nothing
    End Function

    ''' <summary>
    ''' Matches the datum's idCRS field against crs. Integer.MinValue is the empty-cache marker, and
    ''' a miss keeps the previous cached code and datum.
    ''' </summary>
    Public Function GetDatumByCRS(ByVal datums As XsdDatums.datums, ByVal crs As Integer) As Cartography.XsdDatums.datumType
        Static datumTemp As Cartography.XsdDatums.datumType = Nothing
        Static crsLast As Integer = Integer.MinValue
        If crs = crsLast Then
            Return datumTemp
        ElseIf IsNothing(crs) Then
            Return Nothing
        Else
            For n As Integer = 0 To datums.datumCollection.Count - 1
                If datums.datumCollection(n).idCRS = crs Then
                    datumTemp = datums.datumCollection(n)
                    crsLast = crs
                    Return datums.datumCollection(n)
                End If
            Next
        End If
        Return Nothing
    End Function

    ''' <summary>
    ''' Finds a datum from a name plus ellipsoid and transformation values in seven passes, without
    ''' any cache. It returns the first hit of the first pass that finds one, so every call rescans.
    ''' Numeric fields are compared with =, so they must be exactly equal: 6378137 and 6378137.0001
    ''' differ.
    ''' </summary>
    Public Function GetDatumByValues(ByVal datums As XsdDatums.datums, ByVal lName As String, ByVal lEllipsoid As String, ByVal lRMajor As Double, ByVal lInvFlattening As Double, ByVal lCenterX As Double, ByVal lCenterY As Double, ByVal lCenterZ As Double, ByVal lRotationX As Double, ByVal lRotationY As Double, ByVal lRotationZ As Double, ByVal lScaling As Double) As Cartography.XsdDatums.datumType
        'HGD84
        For n As Integer = 0 To datums.datumCollection.Count - 1
            ' Pass 1 compares names after lowercasing and removing spaces, underscores, hyphens
            ' and every "19". Example: "WGS 1984" and "wgs-84" both become "wgs84" and match.
            If datums.datumCollection(n).name.ToLower.Replace(" ", "").Replace("_", "").Replace("-", "").Replace("19", "") = lName.ToLower.Replace(" ", "").Replace("_", "").Replace("-", "").Replace("19", "") Then Return datums.datumCollection(n)
        Next
        'WGS84 and GRS80 differences 1mt, even no differences but have different names 
        For n As Integer = 0 To datums.datumCollection.Count - 1
            ' Pass 2 needs a normalized ellipsoid name (here "19" is kept) plus all nine numbers:
            ' axis, inverse flattening, three shifts, three rotations and scaling. And does not
            ' short-circuit, so every comparison is evaluated and a null ellipsoid throws.
            If datums.datumCollection(n).ellipsoid.ToLower.Replace(" ", "").Replace("_", "").Replace("-", "") = lEllipsoid.ToLower.Replace(" ", "").Replace("_", "").Replace("-", "") And datums.datumCollection(n).rMajor = lRMajor And datums.datumCollection(n).invFlattening = lInvFlattening And datums.datumCollection(n).centerX = lCenterX And datums.datumCollection(n).centerY = lCenterY And datums.datumCollection(n).centerZ = lCenterZ And datums.datumCollection(n).rotationX = lRotationX And datums.datumCollection(n).rotationY = lRotationY And datums.datumCollection(n).rotationZ = lRotationZ And datums.datumCollection(n).scaling = lScaling Then Return datums.datumCollection(n)
        Next
        For n As Integer = 0 To datums.datumCollection.Count - 1
            ' Pass 3 drops the ellipsoid name, so a datum whose ellipsoid has a different name but
            ' identical numbers still matches.
            If datums.datumCollection(n).rMajor = lRMajor And datums.datumCollection(n).invFlattening = lInvFlattening And datums.datumCollection(n).centerX = lCenterX And datums.datumCollection(n).centerY = lCenterY And datums.datumCollection(n).centerZ = lCenterZ And datums.datumCollection(n).rotationX = lRotationX And datums.datumCollection(n).rotationY = lRotationY And datums.datumCollection(n).rotationZ = lRotationZ And datums.datumCollection(n).scaling = lScaling Then Return datums.datumCollection(n)
        Next
        'KI
        For n As Integer = 0 To datums.datumCollection.Count - 1
            ' Pass 4 needs the ellipsoid name, axis, inverse flattening and the three centre
            ' shifts, and ignores rotations and scaling.
            If datums.datumCollection(n).ellipsoid.ToLower.Replace(" ", "").Replace("_", "").Replace("-", "") = lEllipsoid.ToLower.Replace(" ", "").Replace("_", "").Replace("-", "") And datums.datumCollection(n).rMajor = lRMajor And datums.datumCollection(n).invFlattening = lInvFlattening And datums.datumCollection(n).centerX = lCenterX And datums.datumCollection(n).centerY = lCenterY And datums.datumCollection(n).centerZ = lCenterZ Then Return datums.datumCollection(n)
        Next
        For n As Integer = 0 To datums.datumCollection.Count - 1
            ' Pass 5 uses the same five numbers as pass 4, without the ellipsoid name.
            If datums.datumCollection(n).rMajor = lRMajor And datums.datumCollection(n).invFlattening = lInvFlattening And datums.datumCollection(n).centerX = lCenterX And datums.datumCollection(n).centerY = lCenterY And datums.datumCollection(n).centerZ = lCenterZ Then Return datums.datumCollection(n)
        Next
        'KE
        For n As Integer = 0 To datums.datumCollection.Count - 1
            ' Pass 6 keeps only the ellipsoid name, semi-major axis and inverse flattening.
            If datums.datumCollection(n).ellipsoid.ToLower.Replace(" ", "").Replace("_", "").Replace("-", "") = lEllipsoid.ToLower.Replace(" ", "").Replace("_", "").Replace("-", "") And datums.datumCollection(n).rMajor = lRMajor And datums.datumCollection(n).invFlattening = lInvFlattening Then Return datums.datumCollection(n)
        Next
        For n As Integer = 0 To datums.datumCollection.Count - 1
            ' Pass 7 is the loosest: it returns the first datum in collection order whose
            ' ellipsoid has the same two figures, whatever its shifts.
            If datums.datumCollection(n).rMajor = lRMajor And datums.datumCollection(n).invFlattening = lInvFlattening Then Return datums.datumCollection(n)
        Next
        ' The result is Nothing only when the name fails and no datum shares even the semi-major
        ' axis and inverse flattening.
        Return Nothing
    End Function

    ''' <summary>
    ''' Alias lookup over the datum's semicolon-separated nameECW. Datums without the field are
    ''' skipped, and aliases are compared whole, case-insensitively and untrimmed.
    ''' </summary>
    Public Function GetDatumByNameECW(ByVal datums As XsdDatums.datums, ByVal nameECW As String) As Cartography.XsdDatums.datumType
        Static datumTemp As Cartography.XsdDatums.datumType = Nothing
        Static nameLast As String = ""
        If nameECW.ToLower = nameLast.ToLower Then
            Return datumTemp
        ElseIf IsNothing(nameECW) Then
            Return Nothing
        Else
            Dim namesArray() As String
            For n As Integer = 0 To datums.datumCollection.Count - 1
                If Not IsNothing(datums.datumCollection(n).nameECW) Then
                    namesArray = datums.datumCollection(n).nameECW.Split(";")
                    For w As Integer = 0 To namesArray.Length - 1
                        If namesArray(w).ToLower = nameECW.ToLower Then
                            datumTemp = datums.datumCollection(n)
                            nameLast = nameECW
                            Return datums.datumCollection(n)
                        End If
                    Next
                End If
            Next
        End If
        Return Nothing
    End Function

    ''' <summary>
    ''' Alias lookup over the datum's nameOzi field, with its own one-entry cache that a miss leaves
    ''' unchanged.
    ''' </summary>
    Public Function GetDatumByNameOzi(ByVal datums As XsdDatums.datums, ByVal nameOzi As String) As Cartography.XsdDatums.datumType
        Static datumTemp As Cartography.XsdDatums.datumType = Nothing
        Static nameLast As String = ""
        If nameOzi.ToLower = nameLast.ToLower Then
            Return datumTemp
        ElseIf IsNothing(nameOzi) Then
            Return Nothing
        Else
            Dim namesArray() As String
            For n As Integer = 0 To datums.datumCollection.Count - 1
                If Not IsNothing(datums.datumCollection(n).nameOzi) Then
                    namesArray = datums.datumCollection(n).nameOzi.Split(";")
                    For w As Integer = 0 To namesArray.Length - 1
                        If namesArray(w).ToLower = nameOzi.ToLower Then
                            datumTemp = datums.datumCollection(n)
                            nameLast = nameOzi
                            Return datums.datumCollection(n)
                        End If
                    Next
                End If
            Next
        End If
        Return Nothing
    End Function

    ''' <summary>
    ''' Alias lookup over the datum's nameCompeGPS field. The first datum in collection order that
    ''' lists the alias is returned.
    ''' </summary>
    Public Function GetDatumByNameCompeGPS(ByVal datums As XsdDatums.datums, ByVal nameCompeGPS As String) As Cartography.XsdDatums.datumType
        Static datumTemp As Cartography.XsdDatums.datumType = Nothing
        Static nameLast As String = ""
        If nameCompeGPS.ToLower = nameLast.ToLower Then
            Return datumTemp
        ElseIf IsNothing(nameCompeGPS) Then
            Return Nothing
        Else
            Dim namesArray() As String
            For n As Integer = 0 To datums.datumCollection.Count - 1
                If Not IsNothing(datums.datumCollection(n).nameCompeGPS) Then
                    namesArray = datums.datumCollection(n).nameCompeGPS.Split(";")
                    For w As Integer = 0 To namesArray.Length - 1
                        If namesArray(w).ToLower = nameCompeGPS.ToLower Then
                            datumTemp = datums.datumCollection(n)
                            nameLast = nameCompeGPS
                            Return datums.datumCollection(n)
                        End If
                    Next
                End If
            Next
        End If
        Return Nothing
    End Function

    ''' <summary>
    ''' Alias lookup over the datum's nameTrackMaker field, split on ';' and compared alias by
    ''' alias.
    ''' </summary>
    Public Function GetDatumByNameTrackMaker(ByVal datums As XsdDatums.datums, ByVal nameTrackMaker As String) As Cartography.XsdDatums.datumType
        Static datumTemp As Cartography.XsdDatums.datumType = Nothing
        Static nameLast As String = ""
        If nameTrackMaker.ToLower = nameLast.ToLower Then
            Return datumTemp
        ElseIf IsNothing(nameTrackMaker) Then
            Return Nothing
        Else
            Dim namesArray() As String
            For n As Integer = 0 To datums.datumCollection.Count - 1
                If Not IsNothing(datums.datumCollection(n).nameTrackMaker) Then
                    namesArray = datums.datumCollection(n).nameTrackMaker.Split(";")
                    For w As Integer = 0 To namesArray.Length - 1
                        If namesArray(w).ToLower = nameTrackMaker.ToLower Then
                            datumTemp = datums.datumCollection(n)
                            nameLast = nameTrackMaker
                            Return datums.datumCollection(n)
                        End If
                    Next
                End If
            Next
        End If
        Return Nothing
    End Function

    ''' <summary>
    ''' Alias lookup over the datum's nameOkMap11 field, with the same split-and-compare pattern and
    ''' a separate cache.
    ''' </summary>
    Public Function GetDatumByNameOkMap11(ByVal datums As XsdDatums.datums, ByVal nameOkMap11 As String) As Cartography.XsdDatums.datumType
        Static datumTemp As Cartography.XsdDatums.datumType = Nothing
        Static nameLast As String = ""
        If nameOkMap11.ToLower = nameLast.ToLower Then
            Return datumTemp
        Else
            Dim namesArray() As String
            For n As Integer = 0 To datums.datumCollection.Count - 1
                If Not IsNothing(datums.datumCollection(n).nameOkMap11) Then
                    namesArray = datums.datumCollection(n).nameOkMap11.Split(";")
                    For w As Integer = 0 To namesArray.Length - 1
                        If namesArray(w).ToLower = nameOkMap11.ToLower Then
                            datumTemp = datums.datumCollection(n)
                            nameLast = nameOkMap11
                            Return datums.datumCollection(n)
                        End If
                    Next
                End If
            Next
        End If
        Return Nothing
    End Function

    ''' <summary>
    ''' A unit matches only when both idUnit and type agree. The scan ignores case in type, but the
    ''' cache check compares type exactly: "Length" after "length" rescans and returns the same
    ''' entry, then caches "Length".
    ''' </summary>
    Public Function GetConversionUnitById(ByVal conversionUnits As XsdConversionUnits.conversionUnits, ByVal idUnit As Integer, ByVal type As String) As Cartography.XsdConversionUnits.conversionUnitType
        Static conversionUnitTemp As Cartography.XsdConversionUnits.conversionUnitType = Nothing
        ' Both the id and the type are cached, so the same id with a different type forces a scan.
        Static idUnitLast As Integer = Integer.MinValue
        Static typeLast As String = ""
        If idUnit = idUnitLast And type = typeLast Then
            Return conversionUnitTemp
        Else
            For n As Integer = 0 To conversionUnits.conversionUnitCollection.Count - 1
                If conversionUnits.conversionUnitCollection(n).idUnit = idUnit And conversionUnits.conversionUnitCollection(n).type.ToLower = type.ToLower Then
                    conversionUnitTemp = conversionUnits.conversionUnitCollection(n)
                    idUnitLast = idUnit
                    typeLast = type
                    Return conversionUnits.conversionUnitCollection(n)
                End If
            Next
        End If
        Return Nothing
    End Function

    ''' <summary>
    ''' Matches on name and type, both case-insensitively, in the cache check as well as in the
    ''' scan. Every unit scanned before a match needs non-null name and type fields.
    ''' </summary>
    Public Function GetConversionUnitByName(ByVal conversionUnits As XsdConversionUnits.conversionUnits, ByVal name As String, ByVal type As String) As Cartography.XsdConversionUnits.conversionUnitType
        Static conversionUnitTemp As Cartography.XsdConversionUnits.conversionUnitType = Nothing
        Static nameLast As String = ""
        Static typeLast As String = ""
        If name.ToLower = nameLast.ToLower And type.ToLower = typeLast.ToLower Then
            Return conversionUnitTemp
        ElseIf IsNothing(name) Then
            Return Nothing
        Else
            For n As Integer = 0 To conversionUnits.conversionUnitCollection.Count - 1
                If conversionUnits.conversionUnitCollection(n).name.ToLower = name.ToLower And conversionUnits.conversionUnitCollection(n).type.ToLower = type.ToLower Then
                    conversionUnitTemp = conversionUnits.conversionUnitCollection(n)
                    nameLast = name
                    typeLast = type
                    Return conversionUnits.conversionUnitCollection(n)
                End If
            Next
        End If
        Return Nothing
    End Function

    ''' <summary>
    ''' Same pairing as the name lookup, keyed on the unit's nick together with type, with a cache
    ''' of its own.
    ''' </summary>
    Public Function GetConversionUnitByNick(ByVal conversionUnits As XsdConversionUnits.conversionUnits, ByVal nick As String, ByVal type As String) As Cartography.XsdConversionUnits.conversionUnitType
        Static conversionUnitTemp As Cartography.XsdConversionUnits.conversionUnitType = Nothing
        Static nickLast As String = ""
        Static typeLast As String = ""
        If nick.ToLower = nickLast.ToLower And type.ToLower = typeLast.ToLower Then
            Return conversionUnitTemp
        ElseIf IsNothing(nick) Then
            Return Nothing
        Else
            For n As Integer = 0 To conversionUnits.conversionUnitCollection.Count - 1
                If conversionUnits.conversionUnitCollection(n).nick.ToLower = nick.ToLower And conversionUnits.conversionUnitCollection(n).type.ToLower = type.ToLower Then
                    conversionUnitTemp = conversionUnits.conversionUnitCollection(n)
                    nickLast = nick
                    typeLast = type
                    Return conversionUnits.conversionUnitCollection(n)
                End If
            Next
        End If
        Return Nothing
    End Function

    ''' <summary>
    ''' Keyed on nickArea together with type. Units whose nickArea is Nothing cannot be scanned
    ''' past, because ToLower is called on each one.
    ''' </summary>
    Public Function GetConversionUnitByNickArea(ByVal conversionUnits As XsdConversionUnits.conversionUnits, ByVal nickArea As String, ByVal type As String) As Cartography.XsdConversionUnits.conversionUnitType
        Static conversionUnitTemp As Cartography.XsdConversionUnits.conversionUnitType = Nothing
        Static nickAreaLast As String = ""
        Static typeLast As String = ""
        If nickArea.ToLower = nickAreaLast.ToLower And type.ToLower = typeLast.ToLower Then
            Return conversionUnitTemp
        ElseIf IsNothing(nickArea) Then
            Return Nothing
        Else
            For n As Integer = 0 To conversionUnits.conversionUnitCollection.Count - 1
                If conversionUnits.conversionUnitCollection(n).nickArea.ToLower = nickArea.ToLower And conversionUnits.conversionUnitCollection(n).type.ToLower = type.ToLower Then
                    conversionUnitTemp = conversionUnits.conversionUnitCollection(n)
                    nickAreaLast = nickArea
                    typeLast = type
                    Return conversionUnits.conversionUnitCollection(n)
                End If
            Next
        End If
        Return Nothing
    End Function

    ''' <summary>
    ''' Finds a unit whose scale lies within 0.000001 of the argument and whose type matches
    ''' case-insensitively. The cache hit needs an exactly equal scale.
    ''' </summary>
    Public Function GetConversionUnitByScale(ByVal conversionUnits As XsdConversionUnits.conversionUnits, ByVal scale As Double, ByVal type As String) As Cartography.XsdConversionUnits.conversionUnitType
        Static conversionUnitTemp As Cartography.XsdConversionUnits.conversionUnitType = Nothing
        ' Double.MinValue marks an empty cache.
        Static scaleLast As Double = Double.MinValue
        Static typeLast As String = ""
        If scale = scaleLast And type.ToLower = typeLast.ToLower Then
            Return conversionUnitTemp
        Else
            For n As Integer = 0 To conversionUnits.conversionUnitCollection.Count - 1
                ' The tolerance is absolute, not relative. Example: a request for 0.5000004
                ' matches a stored 0.5 because the difference, 4e-7, is under 1e-6, while 0.500002
                ' does not.
                If Math.Abs(conversionUnits.conversionUnitCollection(n).scale - scale) < 0.000001 And conversionUnits.conversionUnitCollection(n).type.ToLower = type.ToLower Then
                    conversionUnitTemp = conversionUnits.conversionUnitCollection(n)
                    ' The requested scale is cached, not the entry's. A later call with 0.5 after
                    ' 0.5000004 misses the cache and rescans.
                    scaleLast = scale
                    typeLast = type
                    Return conversionUnits.conversionUnitCollection(n)
                End If
            Next
        End If
        Return Nothing
    End Function

    ''' <summary>
    ''' Returns the symbol whose num equals the argument. This overload and the description overload
    ''' below keep separate Static caches.
    ''' </summary>
    Public Function GetSymbol(ByVal symbols As XsdSymbols.symbols, ByVal num As Integer) As Cartography.XsdSymbols.symbolType
        Static symbolTemp As Cartography.XsdSymbols.symbolType = Nothing
        Static numLast As Integer = Integer.MinValue
        If num = numLast Then
            Return symbolTemp
        Else
            For n As Integer = 0 To symbols.symbolCollection.Count - 1
                If symbols.symbolCollection(n).num = num Then
                    symbolTemp = symbols.symbolCollection(n)
                    numLast = num
                    Return symbols.symbolCollection(n)
                End If
            Next
        End If
        Return Nothing
    End Function

    ''' <summary>
    ''' Overload that matches the symbol's desc field case-insensitively. Every symbol scanned
    ''' before a match needs a non-null desc.
    ''' </summary>
    Public Function GetSymbol(ByVal symbols As XsdSymbols.symbols, ByVal desc As String) As Cartography.XsdSymbols.symbolType
        Static symbolTemp As Cartography.XsdSymbols.symbolType = Nothing
        Static descLast As String = ""
        If desc.ToLower = descLast.ToLower Then
            Return symbolTemp
        ElseIf IsNothing(desc) Then
            Return Nothing
        Else
            For n As Integer = 0 To symbols.symbolCollection.Count - 1
                If symbols.symbolCollection(n).desc.ToLower = desc.ToLower Then
                    symbolTemp = symbols.symbolCollection(n)
                    descLast = desc
                    Return symbols.symbolCollection(n)
                End If
            Next
        End If
        Return Nothing
    End Function

    ''' <summary>
    ''' A feature matches only when both key and value agree case-insensitively. The cache stores
    ''' the pair, so changing either part forces a scan.
    ''' </summary>
    Public Function GetOsmFeature(ByVal openStreetMapFeatures As XsdOpenStreetMapFeatures.openStreetMapFeaturesType, ByVal key As String, ByVal value As String) As Cartography.XsdOpenStreetMapFeatures.featureType
        Static keyLast As String = ""
        Static valueLast As String = ""
        Static featureTemp As Cartography.XsdOpenStreetMapFeatures.featureType = Nothing
        If key.ToLower = keyLast.ToLower And value.ToLower = valueLast.ToLower Then
            Return featureTemp
        ElseIf IsNothing(key) Or IsNothing(value) Then
            Return Nothing
        Else
            For n As Integer = 0 To openStreetMapFeatures.featureCollection.Count - 1
                If openStreetMapFeatures.featureCollection(n).key.ToLower = key.ToLower And openStreetMapFeatures.featureCollection(n).value.ToLower = value.ToLower Then
                    featureTemp = openStreetMapFeatures.featureCollection(n)
                    keyLast = key
                    valueLast = value
                    Return openStreetMapFeatures.featureCollection(n)
                End If
            Next
        End If
        Return Nothing
    End Function

    ''' <summary>
    ''' Unlike the name-only lookups, this cache also records which photos object was searched. A
    ''' different or reloaded collection always triggers a fresh scan.
    ''' </summary>
    Public Function GetPhoto(ByVal Photos As XsdPhotos.photos, ByVal filename As String) As Cartography.XsdPhotos.photoType
        Static filenameLast As String = ""
        Static photoTemp As Cartography.XsdPhotos.photoType = Nothing
        Static photosLast As XsdPhotos.photos = Nothing
        ' Is compares object references, and AndAlso skips the filename comparison when the
        ' collections differ.
        If Photos Is photosLast AndAlso filename.ToLower = filenameLast.ToLower Then
            Return photoTemp
        ElseIf IsNothing(filename) Then
            Return Nothing
        Else
            For n As Integer = 0 To Photos.photoCollection.Count - 1
                ' Filenames are compared whole after lowercasing, so a path with different folders
                ' but the same case-folded text is needed for a match.
                If Photos.photoCollection(n).filename.ToLower = filename.ToLower Then
                    photoTemp = Photos.photoCollection(n)
                    filenameLast = filename
                    photosLast = Photos
                    Return Photos.photoCollection(n)
                End If
            Next
        End If
        Return Nothing
    End Function

    ''' <summary>
    ''' Finds the waypoint whose first link has the given href, ignoring case. Links after index 0
    ''' are never examined. The cache is tied to the gpx instance, as in GetPhoto.
    ''' </summary>
    Public Function GetWptByLink(ByVal Gpx As XsdGpx.gpx, ByVal link As String) As Cartography.XsdGpx.wptType
        Static linkLast As String = ""
        Static wptTemp As Cartography.XsdGpx.wptType = Nothing
        Static gpxLast As XsdGpx.gpx = Nothing
        If Gpx Is gpxLast AndAlso link.ToLower = linkLast.ToLower Then
            Return wptTemp
        ElseIf IsNothing(link) Then
            Return Nothing
        Else
            For n As Integer = 0 To Gpx.wptCollection.Count - 1
                ' The AndAlso chain is ordered so that a null link collection and then an empty
                ' one are rejected before linkCollection(0) is read. This lets waypoints without
                ' links be passed over without an exception.
                If Not IsNothing(Gpx.wptCollection(n).linkCollection) AndAlso Gpx.wptCollection(n).linkCollection.Count > 0 AndAlso Gpx.wptCollection(n).linkCollection(0).href.ToLower = link.ToLower Then
                    wptTemp = Gpx.wptCollection(n)
                    linkLast = link
                    ' The gpx instance is stored with the link, so the next call hits the cache
                    ' only for this same object.
                    gpxLast = Gpx
                    Return Gpx.wptCollection(n)
                End If
            Next
        End If
        Return Nothing
    End Function

    ''' <summary>
    ''' Returns the first toponym whose name matches case-insensitively. The cache is keyed on the
    ''' name alone, not on the toponyms object passed in.
    ''' </summary>
    Public Function GetToponym(ByVal Toponyms As XsdToponyms.toponyms, ByVal name As String) As XsdToponyms.toponymType
        Static nameLast As String = ""
        Static toponymTemp As XsdToponyms.toponymType = Nothing
        If name.ToLower = nameLast.ToLower Then
            Return toponymTemp
        ElseIf IsNothing(name) Then
            Return Nothing
        Else
            For n As Integer = 0 To Toponyms.toponymCollection.Count - 1
                If Toponyms.toponymCollection(n).name.ToLower = name.ToLower Then
                    toponymTemp = Toponyms.toponymCollection(n)
                    nameLast = name
                    Return Toponyms.toponymCollection(n)
                End If
            Next
        End If
        Return Nothing
    End Function

End Module
