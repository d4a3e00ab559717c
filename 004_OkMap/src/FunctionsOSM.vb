Option Explicit On

Imports System.Windows.Forms
Imports Cartography
Imports Cartography.XsdOsm
Imports Cartography.XsdMap
Imports Cartography.XsdGpxStyle
Imports Cartography.XsdOpenStreetMapFeatures

Friend Module FunctionsOSM
    ''' <summary>
    ''' Written into each waypoint's src field by the waypoint path.
    ''' </summary>
    Private Const cSrc As String = "OSM"
    ''' <summary>
    ''' Maps theme descriptions, compared ignoring case, to the map's themes; it is built at the
    ''' start of ElaboraOsmVct and set to Nothing at its end, so FindTheme and AddTheme work only in
    ''' between.
    ''' </summary>
    Private mThemeIndex As Generic.Dictionary(Of String, themeType)

    ''' <summary>
    ''' Holds one key/value pair with per-geometry counters and a message; the constructor zeroes
    ''' every counter and empties the message.
    ''' </summary>
    Friend Class OsmKeyValue
        Friend Property Key As String
        Friend Property Value As String
        Friend Property NumWaypoints As Integer
        Friend Property NumPoints As Integer
        Friend Property NumPolylines As Integer
        Friend Property NumPolygons As Integer
        Friend Property Message As String

        Friend Sub New(ByVal k As String, ByVal v As String)

            Key = k
            Value = v

            NumWaypoints = 0
            NumPoints = 0
            NumPolylines = 0
            NumPolygons = 0

            Message = String.Empty

        End Sub

    End Class

    ''' <summary>
    ''' Source datum for all node coordinates; replaced with the WGS 84 entry from the application's
    ''' datum list at the start of each processing run.
    ''' </summary>
    Private mStdDatum As Cartography.XsdDatums.datumType = New Cartography.XsdDatums.datumType
    ''' <summary>
    ''' Request and result of a vector download: the caller fills the OSM data, feature filter, map
    ''' and target datum, and ElaboraOsmVct resets the three downloaded counters and then counts
    ''' them up.
    ''' </summary>
    Friend Structure DownloadOSMVct
        Friend openStreetMapFeatures As Cartography.XsdOpenStreetMapFeatures.openStreetMapFeatures
        Friend osm As Cartography.XsdOsm.osm
        Friend featureKey As String
        Friend featureValue As String
        Friend onlyNamed As Boolean
        Friend mapDatum As Cartography.XsdDatums.datumType
        Friend map As Cartography.XsdMap.mapType
        Friend downloadedPoints As Integer
        Friend downloadedPolylines As Integer
        Friend downloadedPolygons As Integer
    End Structure

    ''' <summary>
    ''' Entry for the vector path; the returned copy carries the counters, so the caller must read
    ''' the return value rather than its own argument.
    ''' </summary>
    Friend Function ElaboraOsmVct(ByVal downloadOSMVct As DownloadOSMVct) As DownloadOSMVct

        ' build index by theme
        mThemeIndex = New Generic.Dictionary(Of String, themeType)(StringComparer.OrdinalIgnoreCase)
        ' Theme descriptions already in the map must be distinct ignoring case, since
        ' Dictionary.Add throws on a duplicate key.
        For Each theme As Cartography.XsdMap.themeType In downloadOSMVct.map.vect.themeCollection
            mThemeIndex.Add(theme.desc, theme)
        Next

        mStdDatum = Cartography.FunctionsXml.GetDatumById(Cartography.App.gDatums, Cartography.XsdDatums.datumIdEnum.WGS_84)

        ' sort osm collections for obtaining faster id search
        downloadOSMVct.osm.relationCollection.Sort(New OSMRelationByIdComparer)
        ' Sorting must come before any lookup because GetOSMWayById and GetOSMNodeById
        ' binary-search these lists with the same comparers; it also reorders the lists in place,
        ' so elements are processed by ascending id.
        downloadOSMVct.osm.wayCollection.Sort(New OSMWayByIdComparer)
        downloadOSMVct.osm.nodeCollection.Sort(New OSMNodeByIdComparer)

        downloadOSMVct.downloadedPoints = 0
        downloadOSMVct.downloadedPolylines = 0
        downloadOSMVct.downloadedPolygons = 0

        ' Because each step reassigns the structure, the counters added by one pass carry into the
        ' next.
        downloadOSMVct = ManageAllRelationsVct(downloadOSMVct)
        downloadOSMVct = ManageAllWaysVct(downloadOSMVct)
        downloadOSMVct = ManageAllNodesVct(downloadOSMVct)

        ' clear index memory
        mThemeIndex = Nothing

        Return downloadOSMVct

    End Function

    ''' <summary>
    ''' Accepts a relation when its tag for featureKey has featureValue, or featureValue is "*";
    ''' skips it when it lacks a name tag and onlyNamed is set; otherwise passes it with its name,
    ''' or an empty name, to ManageRelationVct.
    ''' </summary>
    Private Function ManageAllRelationsVct(ByVal downloadOSMVct As DownloadOSMVct) As DownloadOSMVct

        For Each relation As Cartography.XsdOsm.relation In downloadOSMVct.osm.relationCollection

            Dim tag As Cartography.XsdOsm.tag = GetOSMTagByK(relation.tagCollection, downloadOSMVct.featureKey)

            If Not IsNothing(tag) Then

                If tag.v = downloadOSMVct.featureValue OrElse downloadOSMVct.featureValue = "*" Then

                    ' name check
                    Dim tagName As Cartography.XsdOsm.tag = GetOSMTagByK(relation.tagCollection, "name")
                    Dim name As String = ""

                    If IsNothing(tagName) Then
                        If downloadOSMVct.onlyNamed Then
                            Continue For
                        End If
                    Else
                        name = tagName.v
                    End If

                    downloadOSMVct = ManageRelationVct(downloadOSMVct, relation, tag, name)

                End If
            End If

        Next

        Return downloadOSMVct

    End Function

    ''' <summary>
    ''' Same filter applied to ways; a way already drawn through a matching relation is drawn again
    ''' here if its own tags match.
    ''' </summary>
    Private Function ManageAllWaysVct(ByVal downloadOSMVct As DownloadOSMVct) As DownloadOSMVct

        For Each way As Cartography.XsdOsm.way In downloadOSMVct.osm.wayCollection
            Dim tag As Cartography.XsdOsm.tag = GetOSMTagByK(way.tagCollection, downloadOSMVct.featureKey)
            If Not IsNothing(tag) Then

                If tag.v = downloadOSMVct.featureValue OrElse downloadOSMVct.featureValue = "*" Then

                    ' name check
                    Dim tagName As Cartography.XsdOsm.tag = GetOSMTagByK(way.tagCollection, "name")
                    Dim name As String = ""

                    If IsNothing(tagName) Then
                        If downloadOSMVct.onlyNamed Then
                            Continue For
                        End If
                    Else
                        name = tagName.v
                    End If

                    downloadOSMVct = ManageWayVct(downloadOSMVct, way, tag, name)

                End If
            End If
        Next

        Return downloadOSMVct

    End Function

    ''' <summary>
    ''' Same filter applied to nodes, each accepted node becoming one point.
    ''' </summary>
    Private Function ManageAllNodesVct(ByVal downloadOSMVct As DownloadOSMVct) As DownloadOSMVct

        For Each node As Cartography.XsdOsm.node In downloadOSMVct.osm.nodeCollection

            Dim tag As Cartography.XsdOsm.tag = GetOSMTagByK(node.tagCollection, downloadOSMVct.featureKey)

            If Not IsNothing(tag) Then
                If tag.v = downloadOSMVct.featureValue OrElse downloadOSMVct.featureValue = "*" Then

                    ' name check
                    Dim tagName As Cartography.XsdOsm.tag = GetOSMTagByK(node.tagCollection, "name")
                    Dim name As String = ""

                    If IsNothing(tagName) Then
                        If downloadOSMVct.onlyNamed Then
                            Continue For
                        End If
                    Else
                        name = tagName.v
                    End If

                    downloadOSMVct = ManageNodeVct(downloadOSMVct, node, tag, name)

                End If
            End If

        Next

        Return downloadOSMVct

    End Function

    ''' <summary>
    ''' Draws each way and node member of the relation under the relation's own key=value theme and
    ''' name; members missing from the download are skipped.
    ''' </summary>
    Private Function ManageRelationVct(ByVal downloadOSMVct As DownloadOSMVct, ByVal relation As Cartography.XsdOsm.relation, ByVal tagFeature As Cartography.XsdOsm.tag, ByVal name As String) As DownloadOSMVct

        For Each member As Cartography.XsdOsm.member In relation.memberCollection

            Select Case member.type

                Case Cartography.XsdOsm.type.way
                    Dim way As Cartography.XsdOsm.way = GetOSMWayById(downloadOSMVct.osm, member.ref)
                    If Not IsNothing(way) Then
                        downloadOSMVct = ManageWayVct(downloadOSMVct, way, tagFeature, name)
                    End If

                Case Cartography.XsdOsm.type.node
                    Dim node As Cartography.XsdOsm.node = GetOSMNodeById(downloadOSMVct.osm, member.ref)
                    If Not IsNothing(node) Then
                        downloadOSMVct = ManageNodeVct(downloadOSMVct, node, tagFeature, name)
                    End If

                ' Nested relation members are not followed and add nothing.
                Case Cartography.XsdOsm.type.relation

            End Select

        Next

        Return downloadOSMVct

    End Function

    ''' <summary>
    ''' The label is the way id, a space and the name, e.g. "123 Main", or "123 " when unnamed.
    ''' </summary>
    Private Function ManageWayVct(ByVal downloadOSMVct As DownloadOSMVct, ByVal way As Cartography.XsdOsm.way, ByVal tagFeature As Cartography.XsdOsm.tag, ByVal name As String) As DownloadOSMVct

        Dim theme As Cartography.XsdMap.themeType = GetTheme(downloadOSMVct.openStreetMapFeatures, downloadOSMVct.map, tagFeature.k, tagFeature.v)

        Dim polyLine As XsdMap.polyLineType
        Dim part As XsdMap.partType
        Dim polygon As XsdMap.polygonType
        Dim ring As XsdMap.partType

        ' A closed way becomes a polygon, any other a polyline: refs 5,8,9,5 give a polygon, refs
        ' 5,8,9 a polyline, and a way with a single nd counts as closed.
        If way.ndCollection.Item(0).ref <> way.ndCollection.Item(way.ndCollection.Count - 1).ref Then
            polyLine = New Cartography.XsdMap.polyLineType
            polyLine.label = way.id.ToString & " " & name
            part = New Cartography.XsdMap.partType

            polyLine.partsCollection.Add(part)
            theme.polyLinesCollection.Add(polyLine)
            downloadOSMVct.downloadedPolylines += 1

        Else
            polygon = New Cartography.XsdMap.polygonType
            polygon.label = way.id.ToString & " " & name
            ring = New Cartography.XsdMap.partType

            polygon.partsCollection.Add(ring)
            theme.polygonsCollection.Add(polygon)
            downloadOSMVct.downloadedPolygons += 1

        End If

        ' Nodes missing from the download are skipped, so the shape can have fewer points than the
        ' way has refs.
        For Each nd As Cartography.XsdOsm.nd In way.ndCollection

            Dim node As Cartography.XsdOsm.node = GetOSMNodeById(downloadOSMVct.osm, nd.ref)
            If Not IsNothing(node) Then

                Dim coordMap As Cartography.FunctionsCoord.CartMeters
                ' GeoCoordRad takes longitude first; the point is converted from WGS 84 to the map
                ' datum and then projected with the map's projection into metric X/Y.
                coordMap = Cartography.Functions.ConvDatum(New Cartography.FunctionsCoord.GeoCoordRad(Cartography.Functions.DegToRad(CDbl(node.lon)), Cartography.Functions.DegToRad(CDbl(node.lat)), 0), mStdDatum, downloadOSMVct.mapDatum).
                                    ProjectionForward(downloadOSMVct.mapDatum, downloadOSMVct.map.projectionPreset.projection)

                Dim newPoint As New Cartography.XsdMap.pntType
                newPoint.x = CDec(coordMap.X)
                newPoint.y = CDec(coordMap.Y)

                ' Points go into the last part of the last shape in the theme, which is the one
                ' added above, so nothing may add shapes to this theme between creating and
                ' filling it.
                If way.ndCollection.Item(0).ref <> way.ndCollection.Item(way.ndCollection.Count - 1).ref Then
                    polyLine = theme.polyLinesCollection.Item(theme.polyLinesCollection.Count - 1)
                    polyLine.partsCollection.Item(polyLine.partsCollection.Count - 1).Add(newPoint)

                Else
                    polygon = theme.polygonsCollection.Item(theme.polygonsCollection.Count - 1)
                    polygon.partsCollection.Item(polygon.partsCollection.Count - 1).Add(newPoint)

                End If

            End If

        Next
        Return downloadOSMVct

    End Function

    ''' <summary>
    ''' Each node yields one point labelled with its id and name, in the theme of the passed tag,
    ''' projected the same way as way vertices.
    ''' </summary>
    Private Function ManageNodeVct(ByVal downloadOSMVct As DownloadOSMVct, ByVal node As Cartography.XsdOsm.node, ByVal tagFeature As Cartography.XsdOsm.tag, ByVal name As String) As DownloadOSMVct

        Dim theme As Cartography.XsdMap.themeType = GetTheme(downloadOSMVct.openStreetMapFeatures, downloadOSMVct.map, tagFeature.k, tagFeature.v)

        Dim point As New Cartography.XsdMap.pointType
        point.label = node.id.ToString & " " & name

        Dim coordMap As Cartography.FunctionsCoord.CartMeters
        coordMap = Cartography.Functions.ConvDatum(New Cartography.FunctionsCoord.GeoCoordRad(Cartography.Functions.DegToRad(CDbl(node.lon)), Cartography.Functions.DegToRad(CDbl(node.lat)), 0), mStdDatum, downloadOSMVct.mapDatum).
                            ProjectionForward(downloadOSMVct.mapDatum, downloadOSMVct.map.projectionPreset.projection)

        point.x = CDec(coordMap.X)
        point.y = CDec(coordMap.Y)
        theme.pointsCollection.Add(point)
        downloadOSMVct.downloadedPoints += 1

        Return downloadOSMVct

    End Function

    ''' <summary>
    ''' Returns the theme named after key=value, creating and indexing it on first use so later
    ''' features with the same pair share it.
    ''' </summary>
    Private Function GetTheme(ByVal openStreetMapFeatures As XsdOpenStreetMapFeatures.openStreetMapFeatures, ByVal map As XsdMap.mapType, ByVal key As String, ByVal value As String) As XsdMap.themeType

        Dim themeDesc As String = GetThemeName(key, value)
        Dim theme As themeType = FindTheme(themeDesc)

        If theme IsNot Nothing Then

            Return theme

        Else

            Return AddTheme(openStreetMapFeatures, map, themeDesc, key, value)

        End If

    End Function

    ''' <summary>
    ''' Creates a visible, labelled theme, copies drawing order, draw scales and line, fill and text
    ''' styles from the matching feature definition when one exists, appends it to the map and
    ''' indexes it.
    ''' </summary>
    Friend Function AddTheme(ByVal openStreetMapFeatures As XsdOpenStreetMapFeatures.openStreetMapFeatures, ByVal map As XsdMap.mapType, ByVal themeDesc As String, ByVal key As String, ByVal value As String) As XsdMap.themeType

        ' create a new theme
        Dim theme As New XsdMap.themeType

        theme.desc = themeDesc
        theme.shapevis = True
        theme.labelvis = True

        ' When no feature definition matches the key and value, the fixed defaults below apply:
        ' order key 1000, draw scales 3 and 1, a width-1 solid line and Verdana size 8 text.
        Dim feature As XsdOpenStreetMapFeatures.featureType = Cartography.FunctionsXml.GetOsmFeature(openStreetMapFeatures, key, value)

        If Not IsNothing(feature) Then

            theme.orderKey = feature.orderKey
            theme.mtPixDraw = feature.mtPixDraw
            theme.mtPixDrawLabel = feature.mtPixDrawLabel

            theme.line = feature.line
            theme.fill = feature.fill
            theme.text = feature.text

        Else

            theme.orderKey = 1000
            theme.mtPixDraw = 3
            theme.mtPixDrawLabel = 1

            theme.line = New XsdGpxStyle.line
            theme.line.opacity = 1
            theme.line.color = New Byte() {128, 128, CByte(128)}
            theme.line.width = 1
            theme.line.pattern = "Solid"

            theme.fill = New XsdGpxStyle.fill
            theme.fill.color = New Byte() {224, 224, CByte(224)}

            theme.text = New XsdGpxStyle.text
            theme.text.font = New XsdGpxStyle.fontType
            theme.text.font.family = New XsdGpxStyle.fontFamilyType
            theme.text.font.family.face = "Verdana"
            theme.text.font.size = 8
            theme.text.color = New Byte() {64, CByte(64), CByte(64)}

        End If

        'Add the new theme to the map.
        map.vect.themeCollection.Add(theme)

        ' index the theme
        If Not mThemeIndex.ContainsKey(themeDesc) Then
            ' The guard keeps Add from throwing when the description is already indexed;
            ' mThemeIndex must already be built, which holds only during ElaboraOsmVct.
            mThemeIndex.Add(themeDesc, theme)
        End If

        Return theme

    End Function

    ''' <summary>
    ''' Looks up the theme index ignoring case; returns Nothing when the description is not indexed.
    ''' </summary>
    Friend Function FindTheme(ByVal desc As String) As XsdMap.themeType

        Dim theme As themeType = Nothing
        If mThemeIndex.TryGetValue(desc, theme) Then
            Return theme
        End If

        Return Nothing

    End Function

    ''' <summary>
    ''' Joins key and value with "=", e.g. "amenity" and "cafe" give "amenity=cafe", and passes the
    ''' result to TruncateTrim with the nameMaxLen preference as limit.
    ''' </summary>
    Friend Function GetThemeName(ByVal key As String, ByVal value As String) As String
        Return Cartography.Functions.TruncateTrim(key & "=" & value, App.gPreferences.vectorial.nameMaxLen)
    End Function


#Region "Download OSM Wpt"

    ''' <summary>
    ''' Request and result of a waypoint download: filter settings, DEM options for filling missing
    ''' elevations, and the GPX collection that receives one waypoint per accepted element.
    ''' </summary>
    Friend Structure DownloadOSMWpt
        Friend openStreetMapFeatures As Cartography.XsdOpenStreetMapFeatures.openStreetMapFeatures
        Friend osm As Cartography.XsdOsm.osm
        Friend featureKey As String
        Friend featureValue As String
        Friend onlyNamed As Boolean
        Friend setDemAltitude As Boolean
        Friend dirDem As String
        Friend interpolationDem As String
        Friend wptCollection As Cartography.XsdGpx.wptTypeCollection
        Friend downloadedWaypoints As Integer
    End Structure

    ''' <summary>
    ''' Entry for the waypoint path; it needs no theme index, and waypoint coordinates stay in WGS
    ''' 84 degrees.
    ''' </summary>
    Friend Function ElaboraOsmWpt(ByVal downloadOSMWpt As DownloadOSMWpt) As DownloadOSMWpt

        mStdDatum = Cartography.FunctionsXml.GetDatumById(Cartography.App.gDatums, Cartography.XsdDatums.datumIdEnum.WGS_84)

        ' sort osm collections for obtaining faster id search
        downloadOSMWpt.osm.relationCollection.Sort(New OSMRelationByIdComparer)
        downloadOSMWpt.osm.wayCollection.Sort(New OSMWayByIdComparer)
        downloadOSMWpt.osm.nodeCollection.Sort(New OSMNodeByIdComparer)

        downloadOSMWpt.downloadedWaypoints = 0

        ' Each accepted element becomes its own waypoint, so a node reached as a relation member
        ' also gets a separate waypoint if its own tags match.
        downloadOSMWpt = ManageAllRelationsWpt(downloadOSMWpt)
        downloadOSMWpt = ManageAllWaysWpt(downloadOSMWpt)
        downloadOSMWpt = ManageAllNodesWpt(downloadOSMWpt)

        Return downloadOSMWpt

    End Function
    ''' <summary>
    ''' For each accepted relation, the coordinates of its way and node members are collected and
    ''' reduced to one centre point, which becomes the waypoint.
    ''' </summary>
    Private Function ManageAllRelationsWpt(ByVal downloadOSMWpt As DownloadOSMWpt) As DownloadOSMWpt

        For Each relation As Cartography.XsdOsm.relation In downloadOSMWpt.osm.relationCollection

            Dim tag As Cartography.XsdOsm.tag = GetOSMTagByK(relation.tagCollection, downloadOSMWpt.featureKey)

            If Not IsNothing(tag) Then

                If tag.v = downloadOSMWpt.featureValue OrElse downloadOSMWpt.featureValue = "*" Then

                    ' name check
                    Dim tagName As Cartography.XsdOsm.tag = GetOSMTagByK(relation.tagCollection, "name")
                    Dim name As String = ""

                    If IsNothing(tagName) Then
                        If downloadOSMWpt.onlyNamed Then
                            Continue For
                        End If
                    Else
                        name = tagName.v
                    End If

                    ' mCoordinates is shared by the whole module, so it must be emptied before
                    ' each element or earlier coordinates would shift this centre.
                    mCoordinates.Clear()

                    downloadOSMWpt = ManageRelationWpt(downloadOSMWpt, relation, name)
                    ' A relation whose members are all absent from the download collects nothing
                    ' and gives no waypoint.
                    If mCoordinates.Count > 0 Then
                        Dim coordinateAvg As coordType = ComputeAvgWayCoordinates()
                        downloadOSMWpt = AddWpt(downloadOSMWpt, relation.id, name, coordinateAvg.lat, coordinateAvg.lon, cSrc, relation.tagCollection)
                    End If

                End If
            End If

        Next

        Return downloadOSMWpt

    End Function
    ''' <summary>
    ''' Each accepted way becomes one waypoint at the centre of its nodes' bounding box.
    ''' </summary>
    Private Function ManageAllWaysWpt(ByVal downloadOSMWpt As DownloadOSMWpt) As DownloadOSMWpt

        For Each way As Cartography.XsdOsm.way In downloadOSMWpt.osm.wayCollection
            Dim tag As Cartography.XsdOsm.tag = GetOSMTagByK(way.tagCollection, downloadOSMWpt.featureKey)
            If Not IsNothing(tag) Then

                If tag.v = downloadOSMWpt.featureValue OrElse downloadOSMWpt.featureValue = "*" Then

                    ' name check
                    Dim tagName As Cartography.XsdOsm.tag = GetOSMTagByK(way.tagCollection, "name")
                    Dim name As String = ""

                    If IsNothing(tagName) Then
                        If downloadOSMWpt.onlyNamed Then
                            Continue For
                        End If
                    Else
                        name = tagName.v
                    End If

                    mCoordinates.Clear()

                    downloadOSMWpt = ManageWayWpt(downloadOSMWpt, way, name)
                    ' No waypoint is made when none of the way's nodes are in the download.
                    If mCoordinates.Count > 0 Then
                        Dim coordinateAvg As coordType = ComputeAvgWayCoordinates()
                        downloadOSMWpt = AddWpt(downloadOSMWpt, way.id, name, coordinateAvg.lat, coordinateAvg.lon, cSrc, way.tagCollection)
                    End If

                End If
            End If

        Next

        Return downloadOSMWpt

    End Function
    ''' <summary>
    ''' Each accepted node collects exactly one coordinate, so its waypoint sits on the node itself.
    ''' </summary>
    Private Function ManageAllNodesWpt(ByVal downloadOSMWpt As DownloadOSMWpt) As DownloadOSMWpt

        For Each node As Cartography.XsdOsm.node In downloadOSMWpt.osm.nodeCollection

            Dim tag As Cartography.XsdOsm.tag = GetOSMTagByK(node.tagCollection, downloadOSMWpt.featureKey)
            If Not IsNothing(tag) Then
                If tag.v = downloadOSMWpt.featureValue OrElse downloadOSMWpt.featureValue = "*" Then

                    ' name check
                    Dim tagName As Cartography.XsdOsm.tag = GetOSMTagByK(node.tagCollection, "name")
                    Dim name As String = ""

                    If IsNothing(tagName) Then
                        If downloadOSMWpt.onlyNamed Then
                            Continue For
                        End If
                    Else
                        name = tagName.v
                    End If

                    mCoordinates.Clear()

                    downloadOSMWpt = ManageNodeWpt(downloadOSMWpt, node)
                    If mCoordinates.Count > 0 Then
                        Dim coordinateAvg As coordType = ComputeAvgWayCoordinates()
                        downloadOSMWpt = AddWpt(downloadOSMWpt, node.id, name, coordinateAvg.lat, coordinateAvg.lon, cSrc, node.tagCollection)
                    End If

                End If
            End If

        Next

        Return downloadOSMWpt

    End Function
    ''' <summary>
    ''' Appends the coordinates of every way and node member to mCoordinates; nested relations add
    ''' nothing.
    ''' </summary>
    Private Function ManageRelationWpt(ByVal downloadOSMWpt As DownloadOSMWpt, ByVal relation As Cartography.XsdOsm.relation, ByVal name As String) As DownloadOSMWpt

        For Each member As Cartography.XsdOsm.member In relation.memberCollection

            Select Case member.type

                Case Cartography.XsdOsm.type.way
                    Dim way As Cartography.XsdOsm.way = GetOSMWayById(downloadOSMWpt.osm, member.ref)
                    If Not IsNothing(way) Then
                        downloadOSMWpt = ManageWayWpt(downloadOSMWpt, way, name)
                    End If

                Case Cartography.XsdOsm.type.node
                    Dim node As Cartography.XsdOsm.node = GetOSMNodeById(downloadOSMWpt.osm, member.ref)
                    If Not IsNothing(node) Then
                        downloadOSMWpt = ManageNodeWpt(downloadOSMWpt, node)
                    End If

                Case Cartography.XsdOsm.type.relation

            End Select

        Next

        Return downloadOSMWpt

    End Function
    ''' <summary>
    ''' Adds the degree coordinates of each listed node that is present; a closed way lists its
    ''' first node twice, which leaves the bounding box unchanged.
    ''' </summary>
    Private Function ManageWayWpt(ByVal downloadOSMWpt As DownloadOSMWpt, ByVal way As Cartography.XsdOsm.way, ByVal name As String) As DownloadOSMWpt

        For Each nd As Cartography.XsdOsm.nd In way.ndCollection

            Dim node As Cartography.XsdOsm.node = GetOSMNodeById(downloadOSMWpt.osm, nd.ref)
            If Not IsNothing(node) Then

                Dim coordinateCursor As coordType
                coordinateCursor.lat = CDbl(node.lat)
                coordinateCursor.lon = CDbl(node.lon)
                mCoordinates.Add(coordinateCursor)

            End If

        Next

        Return downloadOSMWpt

    End Function
    ''' <summary>
    ''' Adds the node's own latitude and longitude, in degrees, to mCoordinates.
    ''' </summary>
    Private Function ManageNodeWpt(ByVal downloadOSMWpt As DownloadOSMWpt, ByVal node As Cartography.XsdOsm.node) As DownloadOSMWpt

        Dim coordinateCursor As coordType
        coordinateCursor.lat = CDbl(node.lat)
        coordinateCursor.lon = CDbl(node.lon)
        mCoordinates.Add(coordinateCursor)

        Return downloadOSMWpt

    End Function


    ''' <summary>
    ''' Builds the waypoint from the collected centre and the element's tags: name is the OSM id,
    ''' desc the name tag, type is featureKey=value and src the passed source label.
    ''' </summary>
    Private Function AddWpt(ByVal downloadOSMWpt As DownloadOSMWpt, ByVal id As ULong, ByVal name As String, ByVal lat As Double, ByVal lon As Double, ByVal featureType As String,
                            ByVal tagCollection As Cartography.XsdOsm.tagCollection) As DownloadOSMWpt

        Dim tagFeatureValue As String = ""
        ' Short.MinValue marks an unknown elevation; an ele tag that parses to exactly -32768 is
        ' therefore treated as unknown too.
        Dim tagElevaltion As Decimal = Short.MinValue

        Dim tagAddrStreet As String = ""

        Dim tagAddrHousenumber As String = ""
        Dim tagAddrCity As String = ""
        Dim tagAddrPlace As String = ""
        Dim tagAddrCountry As String = ""
        Dim tagPhone As String = ""
        Dim tagWebsite As String = ""

        ' Cases are tried in order, so if featureKey is itself one of the keys below, only the
        ' feature value is taken from that tag; for repeated keys the last tag wins.
        For Each tag As Cartography.XsdOsm.tag In tagCollection

            Select Case tag.k

                Case downloadOSMWpt.featureKey
                    tagFeatureValue = Trim(tag.v)

                Case "ele"
                    ' Only a leading minus sign, digits and a period that directly follows a
                    ' digit are kept. Reading stops at the first comma or semicolon or where the
                    ' first number ends. For example, "1234.5 m" gives "1234.5" and "12,5" gives
                    ' "12". An empty result leaves the elevation unset.
                    Dim elevaltionString As String = Trim(GetNumberFromString(tag.v))
                    If elevaltionString <> "" Then
                        tagElevaltion = Decimal.Parse(elevaltionString, App.gAppUSCultureInfo)
                    Else
                        tagElevaltion = Short.MinValue
                    End If

                Case "addr:street"
                    tagAddrStreet = Trim(tag.v)

                Case "addr:housenumber"
                    tagAddrHousenumber = Trim(tag.v)

                Case "addr:city"
                    tagAddrCity = Trim(tag.v)

                Case "addr:place"
                    tagAddrPlace = Trim(tag.v)

                Case "addr:country"
                    tagAddrCountry = Trim(tag.v)

                Case "phone"
                    tagPhone = Trim(tag.v)

                Case "website"
                    tagWebsite = Trim(tag.v)

            End Select

        Next

        ' The DEM is queried only when no usable ele tag was found and the request allows it;
        ' degrees are converted to radians, longitude first.
        If tagElevaltion = Short.MinValue And downloadOSMWpt.setDemAltitude Then
            Dim geoPnt As New Cartography.FunctionsCoord.GeoCoordRad(Cartography.Functions.DegToRad(lon), Cartography.Functions.DegToRad(lat), 0)
            tagElevaltion = Cartography.FunctionsEle.GetElevation(geoPnt, downloadOSMWpt.dirDem, App.gDemManager, App.gPreferences.demAv.priority, downloadOSMWpt.interpolationDem)
        End If

        Dim wpt As New Cartography.XsdGpx.wptType
        wpt.name = id.ToString
        wpt.desc = name
        wpt.lon = CDec(lon)
        wpt.lat = CDec(lat)

        ' Elevation is written only when it differs from the sentinel, so a DEM result equal to
        ' Short.MinValue also leaves it out.
        If tagElevaltion <> Short.MinValue Then
            wpt.ele = tagElevaltion
        End If

        wpt.type = downloadOSMWpt.featureKey & "=" & tagFeatureValue
        wpt.src = featureType

        ' Example: street "Main St", number "5", city "Springfield" and phone "123" give "Main St,
        ' 5 Springfield phone: 123"; a phone alone gives just "123", and when nothing is found cmt
        ' stays unset.
        Dim cmt As String = ""

        If tagAddrStreet <> "" Then
            If cmt <> "" Then
                cmt += " "
            End If
            cmt += tagAddrStreet
        End If
        If tagAddrHousenumber <> "" Then
            If cmt <> "" Then
                cmt += ", "
            End If
            cmt += tagAddrHousenumber
        End If
        If tagAddrCity <> "" Then
            If cmt <> "" Then
                cmt += " "
            End If
            cmt += tagAddrCity
        End If
        If tagAddrCountry <> "" Then
            If cmt <> "" Then
                cmt += " "
            End If
            cmt += tagAddrCountry
        End If
        If tagPhone <> "" Then
            If cmt <> "" Then
                cmt += " phone: "
            End If
            cmt += tagPhone
        End If
        If cmt <> "" Then
            wpt.cmt = cmt
        End If

        ' The website becomes a link whose href and text are both the trimmed tag value.
        If tagWebsite <> "" Then
            Dim link As New Cartography.XsdGpx.linkType
            link.href = tagWebsite
            link.text = tagWebsite
            wpt.linkCollection.Add(link)
        End If

        downloadOSMWpt.wptCollection.Add(wpt)
        downloadOSMWpt.downloadedWaypoints += 1

        Return downloadOSMWpt

    End Function

    Private Function GetNumberFromString(ByVal lString As String) As String

        'Comma is not valid as a decimal separator because it is  the  
        'item separator.   It is possible to copy format data from  a  
        'floating-point  string written with the comma as a decimal  
        'separator, but which does not use the thousands separator.   
        'In this case a period as the decimal separator is assumed.   
        'However, if the comma is followed by more than three digits,  
        'then the string is assumed to use the thousands  separator, 
        'and the integer value will have the proper magnitude.
        'https://msdn.microsoft.com/en-us/library/70x144tz(v=vs.110).aspx

        Dim retNumber As String = ""
        ' Scans left to right and keeps only the first number found; leading text is skipped, e.g.
        ' "about 300 m" gives "300".
        For ind As Integer = 0 To lString.Length - 1
            Dim char0 As Char = lString.Chars(ind)
            If char0 = ","c Or char0 = ";"c Then
                Exit For
            ElseIf char0 = "-"c AndAlso retNumber = "" AndAlso ind < lString.Length - 1 AndAlso IsNumeric(lString.Chars(ind + 1)) Then
                retNumber = CStr(char0)
            ElseIf ind = 0 AndAlso CStr(char0) = "." AndAlso lString.Length > 1 AndAlso IsNumeric(lString.Chars(ind + 1)) Then
                retNumber = retNumber & "0" & CStr(char0)
            ElseIf ind > 0 AndAlso CStr(char0) = "." AndAlso IsNumeric(lString.Chars(ind - 1)) AndAlso Not retNumber.Contains(".") Then
                retNumber = retNumber & CStr(char0)
            ElseIf IsNumeric(char0) Then
                retNumber = retNumber & CStr(char0)
            ElseIf retNumber <> "" Then
                Exit For
            End If
        Next ind

        Return retNumber

    End Function

    Public Structure coordType
        Public lat, lon As Double
    End Structure
    ''' <summary>
    ''' Shared scratch list of coordType values for the element currently being turned into a
    ''' waypoint; ManageWayWpt and ManageNodeWpt fill it and ComputeAvgWayCoordinates reads it.
    ''' </summary>
    Private mCoordinates As ArrayList = New ArrayList()
    ''' <summary>
    ''' Returns the centre of the bounding box of mCoordinates, not the mean of the points:
    ''' latitudes 45.0, 45.2 and 45.8 give 45.0 + 0.8 / 2 = 45.4.
    ''' </summary>
    Private Function ComputeAvgWayCoordinates() As coordType

        Dim minlat As Double = Double.MaxValue
        Dim maxlat As Double = Double.MinValue
        Dim minlon As Double = Double.MaxValue
        Dim maxlon As Double = Double.MinValue

        ' Every caller checks that mCoordinates holds at least one entry before calling.
        For Each coordinateCursor As coordType In mCoordinates
            If coordinateCursor.lat < minlat Then
                minlat = coordinateCursor.lat
            End If
            If coordinateCursor.lat > maxlat Then
                maxlat = coordinateCursor.lat
            End If
            If coordinateCursor.lon < minlon Then
                minlon = coordinateCursor.lon
            End If
            If coordinateCursor.lon > maxlon Then
                maxlon = coordinateCursor.lon
            End If
        Next

        Dim coordinateAvg As New coordType
        coordinateAvg.lat = minlat + (maxlat - minlat) / 2
        coordinateAvg.lon = minlon + (maxlon - minlon) / 2

        Return coordinateAvg

    End Function

#End Region

#Region "Common"

    ''' <summary>
    ''' Binary search by id; valid only after relationCollection has been sorted with the same
    ''' comparer, and returns Nothing when the id is absent, which BinarySearch signals with a
    ''' negative index.
    ''' </summary>
    Friend Function GetOSMRelationById(ByVal osm As XsdOsm.osm, ByVal id As ULong) As Cartography.XsdOsm.relation

        Dim searchPattern As New Cartography.XsdOsm.relation
        searchPattern.id = id
        Dim index As Integer = osm.relationCollection.BinarySearch(searchPattern, New OSMRelationByIdComparer)

        If index < 0 Then
            Return Nothing
        Else
            Return osm.relationCollection.Item(index)
        End If

    End Function

    ''' <summary>
    ''' Binary search by id over the sorted way list; returns Nothing for an id not in the download.
    ''' </summary>
    Friend Function GetOSMWayById(ByVal osm As XsdOsm.osm, ByVal id As ULong) As Cartography.XsdOsm.way

        Dim searchPattern As New Cartography.XsdOsm.way
        searchPattern.id = id
        Dim index As Integer = osm.wayCollection.BinarySearch(searchPattern, New OSMWayByIdComparer)

        If index < 0 Then
            Return Nothing
        Else
            Return osm.wayCollection.Item(index)
        End If

    End Function
    ''' <summary>
    ''' Binary search by id over the sorted node list; way vertices and relation members whose nodes
    ''' are missing resolve to Nothing here and are skipped by the callers.
    ''' </summary>
    Friend Function GetOSMNodeById(ByVal osm As XsdOsm.osm, ByVal id As ULong) As Cartography.XsdOsm.node

        Dim searchPattern As New Cartography.XsdOsm.node
        searchPattern.id = id
        Dim index As Integer = osm.nodeCollection.BinarySearch(searchPattern, New OSMNodeByIdComparer)

        If index < 0 Then
            Return Nothing
        Else
            Return osm.nodeCollection.Item(index)
        End If

    End Function

    ''' <summary>
    ''' Linear scan returning the first tag whose key equals k, or Nothing when none does.
    ''' </summary>
    Friend Function GetOSMTagByK(tagCollection As XsdOsm.tagCollection, k As String) As XsdOsm.tag
        For Each tag As Cartography.XsdOsm.tag In tagCollection
            If tag.k = k Then
                Return tag
            End If
        Next
        Return Nothing
    End Function

    ''' <summary>
    ''' Orders relations by ascending id; the same comparer is used to sort and to search, and the
    ''' two must agree.
    ''' </summary>
    Friend Class OSMRelationByIdComparer
        Implements IComparer
        Friend Function Compare(ByVal x As Object, ByVal y As Object) As Integer Implements IComparer.Compare
            Return CType(x, XsdOsm.relation).id.CompareTo(CType(y, XsdOsm.relation).id)
        End Function
    End Class
    ''' <summary>
    ''' Orders ways by ascending id for sorting and for GetOSMWayById.
    ''' </summary>
    Friend Class OSMWayByIdComparer
        Implements IComparer
        Friend Function Compare(ByVal x As Object, ByVal y As Object) As Integer Implements IComparer.Compare
            Return CType(x, XsdOsm.way).id.CompareTo(CType(y, XsdOsm.way).id)
        End Function
    End Class
    ''' <summary>
    ''' Orders nodes by ascending id for sorting and for GetOSMNodeById.
    ''' </summary>
    Friend Class OSMNodeByIdComparer
        Implements IComparer
        Friend Function Compare(ByVal x As Object, ByVal y As Object) As Integer Implements IComparer.Compare
            Return CType(x, XsdOsm.node).id.CompareTo(CType(y, XsdOsm.node).id)
        End Function
    End Class

#End Region

End Module
