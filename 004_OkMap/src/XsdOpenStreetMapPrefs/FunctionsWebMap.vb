' Turns the user's loaded web maps and local image tiles into OpenLayers JavaScript statements
' that add map layers, and reads WMS and WMTS GetCapabilities XML into simple layer lists. For web
' maps, the list overload of GetOpenLayersMaps keeps only web-map entries and resolves each one's
' server definition. It then calls the per-layer overload, which fills the "{s}" and "{apikey}"
' placeholders in the URL through SubstituteServerNode and SubstituteApiKey and emits one
' statement for the server type. For capabilities, GetWmsWmtsCapabilitiesUrl builds the request
' URL, and ParseWmsCapabilities or ParseWmtsCapabilities walk the XML, handing one shared result
' object through the recursive layer parsers. GetBestImageFormat and GetBestTileMatrixSet then
' choose a default from the parsed lists. The code reads shared application state: the API keys in
' App.gPreferences, and the projection presets and datums used for CRS descriptions.
Imports System.Text

Namespace XsdOpenStreetMapPrefs
    ''' <summary>
    ''' Typed wrapper over ArrayList; the base members that take Object can still be reached, and
    ''' the Item getter casts every element, so an element of another type causes an
    ''' InvalidCastException when it is read.
    ''' </summary>
    <Serializable, System.ComponentModel.EditorBrowsable(System.ComponentModel.EditorBrowsableState.Advanced)>
    Public Class openStreetMapPrefTypeCollection
        Inherits ArrayList

        ''' <summary>
        ''' Returns the same instance it was given, so the caller can keep working with the stored
        ''' element.
        ''' </summary>
        Public Overloads Function Add(ByVal obj As openStreetMapPrefType) As openStreetMapPrefType
            MyBase.Add(obj)
            Return obj
        End Function

        Public Overloads Function Add() As openStreetMapPrefType
            ' Creates a default element, appends it through the typed Add and returns it so the
            ' caller can fill it in place.
            Add = Me.Add(New openStreetMapPrefType)
        End Function

        Public Overloads Sub Insert(ByVal index As Integer, ByVal obj As openStreetMapPrefType)
            ' ArrayList throws ArgumentOutOfRangeException when index is below zero or greater
            ' than Count; index equal to Count appends.
            MyBase.Insert(index, obj)
        End Sub

        Public Overloads Sub Remove(ByVal obj As openStreetMapPrefType)
            ' Removes only the first element equal to obj; nothing happens when obj is not in the
            ' list.
            MyBase.Remove(obj)
        End Sub

        Default Public Overloads Property Item(ByVal index As Integer) As openStreetMapPrefType
            Get
                ' Throws InvalidCastException if the stored element is not an
                ' openStreetMapPrefType.
                Item = CType(MyBase.Item(index), openStreetMapPrefType)
            End Get
            Set(ByVal Value As openStreetMapPrefType)
                MyBase.Item(index) = Value
            End Set
        End Property
    End Class

    ''' <summary>
    ''' Same typed ArrayList pattern as the collection above, applied to linkType elements.
    ''' </summary>
    <Serializable, System.ComponentModel.EditorBrowsable(System.ComponentModel.EditorBrowsableState.Advanced)>
    Public Class linkTypeCollection
        Inherits ArrayList

        Public Overloads Function Add(ByVal obj As linkType) As linkType
            MyBase.Add(obj)
            Return obj
        End Function

        Public Overloads Function Add() As linkType
            Add = Me.Add(New linkType)
        End Function

        Public Overloads Sub Insert(ByVal index As Integer, ByVal obj As linkType)
            MyBase.Insert(index, obj)
        End Sub

        Public Overloads Sub Remove(ByVal obj As linkType)
            MyBase.Remove(obj)
        End Sub

        Default Public Overloads Property Item(ByVal index As Integer) As linkType
            Get
                Item = CType(MyBase.Item(index), linkType)
            End Get
            Set(ByVal Value As linkType)
                MyBase.Item(index) = Value
            End Set
        End Property
    End Class
End Namespace

Module FunctionsWebMap

    ''' <summary>
    ''' Return Web Map Service (WEB, WMS and WMTS) related maps
    ''' </summary>
    Public Function GetOpenLayersMaps(ByVal mapsServers As XsdMapsServers.mapsServers, ByVal mapLoadMaps As List(Of App.LoadMapType)) As String

        ' With no loaded maps the result is an empty string, so the caller's script gets no web
        ' layers.
        If IsNothing(mapLoadMaps) OrElse mapLoadMaps.Count = 0 Then Return ""

        Dim sFinal As String = ""

        For Each loadedMap As App.LoadMapType In mapLoadMaps

            ' Loaded entries of other map types are handled elsewhere and are skipped here.
            If loadedMap.Type <> App.cTypeWebMap Then Continue For

            ' A loaded map whose server definition can no longer be found is skipped silently
            ' instead of failing the whole script.
            Dim mapServer As XsdMapsServers.mapsServerType = FunctionsXml.GetMapServer(mapsServers, loadedMap.Map)
            If IsNothing(mapServer) Then Continue For

            ' Z-index and opacity come from the loaded entry; everything else comes from the
            ' server definition.
            Dim sLayer As String = GetOpenLayersMaps(mapServer.name, mapServer.type, mapServer.url, mapServer.serverNodes, mapServer.group, mapServer.attributions, mapServer.version, mapServer.layer, mapServer.mapFormat, mapServer.projection, mapServer.matrixSet, mapServer.style, loadedMap.ZIndex, loadedMap.Opacity)
            ' Each layer is followed by a newline; a server of unknown type yields an empty
            ' snippet, so it contributes only that newline.
            sFinal &= sLayer & vbNewLine

        Next

        Return sFinal

    End Function

    ''' <summary>
    ''' Return Web Map (XYZ, WMS and WMTS) format map
    ''' </summary>
    Public Function GetOpenLayersMaps(ByVal name As String, ByVal type As String, ByVal url As String, ByVal serverNodes As String, ByVal group As String, ByVal attributions As String, ByVal version As String, ByVal layer As String, ByVal mapFormat As String, ByVal projection As String, ByVal matrixSet As String, ByVal style As String, ByVal zIndex As Integer, ByVal opacity As Single) As String

        ' Substitute the server nodes
        Dim sMapUrl As String = url
        ' Node substitution runs before the API key substitution, so both placeholders are gone
        ' before the URL is written into the script.
        sMapUrl = SubstituteServerNode(sMapUrl, serverNodes)
        sMapUrl = SubstituteApiKey(sMapUrl, group)

        ' Add to layer
        Dim sOL As String = ""

        ' The type match is exact and case-sensitive; any other value returns an empty string
        ' through Case Else.
        Select Case type

            Case "XYZ"
                sOL &= vbNewLine
                sOL &= "            " & "// " & name & vbNewLine
                sOL &= "            "
                sOL &= "map.addLayer(new ol.layer.Tile({"
                sOL &= "zIndex: " & zIndex.ToString & ", "
                ' US culture keeps a decimal point in the JavaScript, e.g. 0.5 is written as "0.5"
                ' instead of "0,5" on a comma-decimal system.
                sOL &= "opacity: " & opacity.ToString(App.gAppUSCultureInfo) & ", "
                sOL &= "source: new ol.source.XYZ({"
                ' The URL is written as it is, without the quote escaping applied to attributions.
                sOL &= "url: '" & sMapUrl & "' "
                If Not IsNothing(attributions) AndAlso attributions <> "" Then
                    ' Single quotes are escaped because the value sits inside a single-quoted
                    ' JavaScript string.
                    sOL &= ", attributions: '" & attributions.Replace("'", "\'") & "'"
                End If
                sOL &= "})}));"

            Case "WMS"
                sOL &= vbNewLine
                sOL &= "            " & "// " & name & " - " & layer & vbNewLine
                Dim projectionVariable As String = ""
                If Not IsNothing(projection) AndAlso projection <> "" Then
                    ' Builds a JavaScript identifier from the code, e.g. "EPSG:4326" becomes
                    ' something like "epsg4326_1234"; the random suffix makes it unlikely that two
                    ' WMS layers in the same script declare the same const.
                    projectionVariable = projection.Replace(":", "").ToLower & "_" & App.RandomInteger(0, 10000).ToString
                    ' Whatever the code, proj4 is told it is a geographic longitude/latitude
                    ' system on GRS80, and the projection is given the whole-globe extent in
                    ' degrees.
                    sOL &= "            proj4.defs('" & projection & "', '+proj=longlat +ellps=GRS80 +towgs84=0,0,0,0,0,0,0 +no_defs');" & vbNewLine
                    sOL &= "            ol.proj.proj4.register(proj4);" & vbNewLine
                    sOL &= "            const " & projectionVariable & " = new ol.proj.Projection({code: '" & projection & "', extent: [-180, -90, 180, 90]});" & vbNewLine
                    sOL &= "            ol.proj.addProjection(" & projectionVariable & ");" & vbNewLine
                End If
                sOL &= "            "
                sOL &= "map.addLayer(new ol.layer.Tile({"
                sOL &= "zIndex: " & zIndex.ToString & ", "
                sOL &= "opacity: " & opacity.ToString(App.gAppUSCultureInfo) & ", "
                sOL &= "source: new ol.source.TileWMS({"
                sOL &= "url: '" & sMapUrl & "', "
                sOL &= "params: {"
                ' Backslashes are escaped before quotes so the added escape characters are not
                ' doubled; a Nothing layer becomes an empty LAYERS value.
                sOL &= "'LAYERS': '" & If(layer, "").Replace("\", "\\").Replace("'", "\'") & "'"
                ' In Visual Basic a Nothing string compares equal to "", so a missing version is
                ' left out just like an empty one.
                If version <> "" Then
                    sOL &= ", 'VERSION': '" & version & "'"
                End If
                sOL &= "}"
                If Not IsNothing(projection) AndAlso projection <> "" Then
                    ' Refers to the const emitted above; both use the same condition, so the
                    ' variable exists whenever it is referenced.
                    sOL &= ", projection: " & projectionVariable
                End If
                If Not IsNothing(attributions) AndAlso attributions <> "" Then
                    sOL &= ", attributions: '" & attributions.Replace("'", "\'") & "'"
                End If
                sOL &= "})}));"

            Case "WMTS"
                sOL &= vbNewLine
                sOL &= "            " & "// " & name & " - " & layer & vbNewLine
                sOL &= "            "
                sOL &= "map.addLayer(new ol.layer.Tile({"
                sOL &= "zIndex: " & zIndex.ToString & ", "
                sOL &= "opacity: " & opacity.ToString(App.gAppUSCultureInfo) & ", "
                sOL &= "source: new ol.source.WMTS({"
                sOL &= "url: '" & sMapUrl & "', "
                sOL &= "layer: '" & If(layer, "").Replace("\", "\\").Replace("'", "\'") & "', "
                ' The matrix set and style values are written without escaping, unlike the layer
                ' name.
                sOL &= "matrixSet: '" & matrixSet & "', "
                If mapFormat <> "" Then
                    sOL &= "format: '" & mapFormat & "', "
                End If
                ' The generated statement uses a JavaScript variable named tileGrid, which must
                ' exist in the script where this code runs.
                sOL &= "tileGrid: tileGrid, "
                sOL &= "style: '" & style & "'"
                If Not IsNothing(attributions) AndAlso attributions <> "" Then
                    sOL &= ", attributions: '" & attributions.Replace("'", "\'") & "'"
                End If
                sOL &= "})}));"

            Case "PMTilesRaster"
                sOL &= vbNewLine
                sOL &= "            " & "// " & name & vbNewLine
                sOL &= "            "
                ' PMTiles raster sources are drawn with a WebGLTile layer, while vector PMTiles
                ' below use a VectorTile layer; both sources come from the olpmtiles namespace.
                sOL &= "map.addLayer(new ol.layer.WebGLTile({"
                sOL &= "zIndex: " & zIndex.ToString & ", "
                sOL &= "opacity: " & opacity.ToString(App.gAppUSCultureInfo) & ", "
                sOL &= "source: new olpmtiles.PMTilesRasterSource({"
                sOL &= "url: '" & sMapUrl & "' "
                If Not IsNothing(attributions) AndAlso attributions <> "" Then
                    sOL &= ", attributions: '" & attributions.Replace("'", "\'") & "'"
                End If
                sOL &= "})}));"

            Case "PMTilesVector"
                sOL &= vbNewLine
                sOL &= "            " & "// " & name & vbNewLine
                sOL &= "            "
                sOL &= "map.addLayer(new ol.layer.VectorTile({"
                sOL &= "zIndex: " & zIndex.ToString & ", "
                sOL &= "opacity: " & opacity.ToString(App.gAppUSCultureInfo) & ", "
                sOL &= "source: new olpmtiles.PMTilesVectorSource({"
                sOL &= "url: '" & sMapUrl & "' "
                If Not IsNothing(attributions) AndAlso attributions <> "" Then
                    sOL &= ", attributions: '" & attributions.Replace("'", "\'") & "'"
                End If
                sOL &= "})}));"

            Case Else
                ' Unknown types produce no JavaScript at all, including no name comment.
                sOL = ""

        End Select

        Return sOL

    End Function

    ''' <summary>
    ''' Return the OpenLayers code of the local tiles
    ''' </summary>
    Public Function GetOpenLayersTiles(ByVal lLocalTiles As List(Of App.LocalTileType)) As String

        ' A Nothing list and an empty list both give an empty string.
        If IsNothing(lLocalTiles) Then Return ""

        Dim sbTiles As New StringBuilder

        For Each lt As App.LocalTileType In lLocalTiles

            ' Emits one image layer per tile. Its extent is [west, south, east, north] in degrees,
            ' taken from NorthLeft and SouthRight after conversion from radians; e.g. a NorthLeft
            ' longitude of 0.1745 rad is written as about 10. Name and URL are escaped for
            ' single-quoted strings, and the rotation and pixel size follow.
            sbTiles.AppendLine("map.addLayer(new ol.layer.Image({opacity: " & lt.Opacity.ToString(App.gAppUSCultureInfo) & ", zIndex: " & lt.ZIndex.ToString & ", source: kmlOverlaySource('" & lt.TileName.Replace("\", "\\").Replace("'", "\'") & "', [" & Cartography.Functions.RadToDeg(lt.NorthLeft.Longitude).ToString(App.gAppUSCultureInfo) & ", " & Cartography.Functions.RadToDeg(lt.SouthRight.Latitude).ToString(App.gAppUSCultureInfo) & ", " & Cartography.Functions.RadToDeg(lt.SouthRight.Longitude).ToString(App.gAppUSCultureInfo) & ", " & Cartography.Functions.RadToDeg(lt.NorthLeft.Latitude).ToString(App.gAppUSCultureInfo) & "], '" & lt.Url.Replace("\", "\\").Replace("'", "\'") & "', " & lt.Rotation.ToString(App.gAppUSCultureInfo) & ", [" & lt.ImageSize.Width.ToString & " ," & lt.ImageSize.Height.ToString & "])}));")

        Next

        Return sbTiles.ToString

    End Function

#Region "WMS/WMTS Capabilities Handling"

    ''' <summary>
    ''' Class holding the functions to handle the WMS Capabilities
    ''' </summary>
    Public Class WmsCapabilitiesType
        ''' <summary>
        ''' Filled by ParseWmsCapabilities; Layers is a flat list in document order in which each
        ''' entry's Level records how deeply it was nested.
        ''' </summary>
        Public Version As String = Nothing
        Public Title As String = Nothing
        Public [Abstract] As String = Nothing
        Public Fees As String = Nothing
        Public AccessConstraints As String = Nothing
        Public MapOutputFormats As New List(Of String)
        Public Layers As New List(Of WmsLayerType)
    End Class

    ''' <summary>
    ''' WMS Capabilities Layer information
    ''' </summary>
    Public Class WmsLayerType
        ''' <summary>
        ''' Nesting depth of the layer: 0 for a root Layer, increased by one for each enclosing
        ''' Layer.
        ''' </summary>
        Public Level As Integer
        Public Name As String
        Public Title As String
        Public [Abstract] As String
        ''' <summary>
        ''' Holds both 1.1.1 SRS and 1.3.0 CRS entries, in that order.
        ''' </summary>
        Public CRS As List(Of WmsCrsType)
    End Class

    ''' <summary>
    ''' WMS Capabilities Coordinate Reference System
    ''' </summary>
    Public Class WmsCrsType
        Public Name As String
        ''' <summary>
        ''' Set only when a matching projection preset or datum is found; otherwise it stays
        ''' Nothing.
        ''' </summary>
        Public Description As String
    End Class

    ''' <summary>
    ''' Class holding the functions to handle the WMTS Capabilities
    ''' </summary>
    Public Class WmtsCapabilitiesType
        Public Version As String = Nothing
        Public Title As String = Nothing
        Public [Abstract] As String = Nothing
        Public Fees As String = Nothing
        Public AccessConstraints As String = Nothing
        Public Layers As New List(Of WmtsLayerType)

        ''' <summary>
        ''' Linear search that returns the first layer whose identifier matches exactly
        ''' (case-sensitive), or Nothing when none does.
        ''' </summary>
        Public Function GetLayer(ByVal identifier As String) As WmtsLayerType
            For Each layer As WmtsLayerType In Layers
                If layer.Identifier = identifier Then Return layer
            Next
            Return Nothing
        End Function
    End Class

    ''' <summary>
    ''' WMTS Capabilities Layer information
    ''' </summary>
    Public Class WmtsLayerType
        Public Identifier As String
        Public Title As String
        Public [Abstract] As String
        ''' <summary>
        ''' Taken from the first Style element of the layer only.
        ''' </summary>
        Public StyleIdentifier As String
        Public MapOutputFormats As New List(Of String)
        Public TileMatrixSets As New List(Of String)
    End Class

    ''' <summary>
    ''' Convert an HTTP GET request into a GetCapabilities request
    ''' </summary>
    Public Function GetWmsWmtsCapabilitiesUrl(ByVal type As String, ByVal url As String, ByVal group As String, Optional ByVal wmsVersion As String = "") As String

        ' Appends the request parameters after any existing query; e.g. "server/wms?map=a" with
        ' type "WMS" and version "1.3.0" becomes
        ' "server/wms?map=a&SERVICE=WMS&REQUEST=GetCapabilities&VERSION=1.3.0".
        Dim sb As New StringBuilder(url)
        If sb.ToString.Contains("?") Then
            sb.Append("&")
        Else
            sb.Append("?")
        End If
        sb.Append("SERVICE=" & type)
        sb.Append("&REQUEST=GetCapabilities")
        If wmsVersion <> "" Then sb.Append("&VERSION=" & wmsVersion)

        ' The API key placeholder is filled last, so a key placeholder already present in the base
        ' URL is also replaced.
        GetWmsWmtsCapabilitiesUrl = SubstituteApiKey(sb.ToString, group)

    End Function

    ''' <summary>
    ''' Remove from the provided url the parameters that confuse the download of the Capabilities
    ''' </summary>
    Public Function ClearWmsWmtsUrl(ByVal type As String, ByVal url As String) As String

        Dim cleaned = url
        ' Matching ignores case. E.g. "srv/wmts?SERVICE=WMTS&REQUEST=GetCapabilities" becomes
        ' "srv/wmts?&" after both removals, then "srv/wmts?" and finally "srv/wmts" after the
        ' trims. Only trailing separators are trimmed, so a parameter removed from the middle
        ' leaves "&&" behind.
        cleaned = StringReplace(cleaned, "service=" & type.ToLower, "", StringComparison.InvariantCultureIgnoreCase)
        cleaned = StringReplace(cleaned, "request=getcapabilities", "", StringComparison.InvariantCultureIgnoreCase)
        cleaned = cleaned.TrimEnd("&"c)
        cleaned = cleaned.TrimEnd("&"c)
        cleaned = cleaned.TrimEnd("?"c)
        cleaned = cleaned.TrimEnd("/"c)

        Return cleaned

    End Function

    ''' <summary>
    ''' Transform a GetCapabilities XML into a WmsCapabilitiesType object
    ''' </summary>
    Public Function ParseWmsCapabilities(ByVal doc As System.Xml.XmlDocument) As WmsCapabilitiesType

        Dim wmsCapabilities As New WmsCapabilitiesType

        ' Get the version of the service
        Try
            ' A missing version attribute raises a NullReferenceException here, which is replaced
            ' by the localized message; the original exception is dropped.
            wmsCapabilities.Version = doc.DocumentElement.Attributes("version").Value
        Catch ex As Exception
            Throw New Exception(My.Resources.Messages.ErrorParsingWMSNoVersionAttribute)
        End Try

        ' Get the WMS namespace (sm = service metadata)
        Dim nsMgr As New System.Xml.XmlNamespaceManager(doc.NameTable)
        If IsNothing(nsMgr) Then Throw New Exception(My.Resources.Messages.ErrorParsingWMSNoServiceTag)

        nsMgr.AddNamespace(String.Empty, "http://www.opengis.net/wms")
        ' The prefix "sm", used in every query below, is bound to the WMS namespace only when the
        ' version read above is "1.3.0"; for any other version it is bound to an empty URI.
        nsMgr.AddNamespace("sm", If(wmsCapabilities.Version = "1.3.0", "http://www.opengis.net/wms", ""))
        nsMgr.AddNamespace("xlink", "http://www.w3.org/1999/xlink")
        nsMgr.AddNamespace("xsi", "http://www.w3.org/2001/XMLSchema-instance")

        ' Service metadata info
        Dim xnService As System.Xml.XmlNode
        Dim xnNode As System.Xml.XmlNode
        ' Service, Capability, Request and GetMap are required and each raises its own localized
        ' error; Title, Abstract, Fees and AccessConstraints are optional and become Nothing when
        ' absent.
        xnService = doc.DocumentElement.SelectSingleNode("sm:Service", nsMgr)
        If IsNothing(xnService) Then Throw New Exception(My.Resources.Messages.ErrorParsingWMSNameTable)
        xnNode = xnService.SelectSingleNode("sm:Title", nsMgr)
        wmsCapabilities.Title = xnNode?.InnerText
        xnNode = xnService.SelectSingleNode("sm:Abstract", nsMgr)
        wmsCapabilities.Abstract = xnNode?.InnerText
        xnNode = xnService.SelectSingleNode("sm:Fees", nsMgr)
        wmsCapabilities.Fees = xnNode?.InnerText
        xnNode = xnService.SelectSingleNode("sm:AccessConstraints", nsMgr)
        wmsCapabilities.AccessConstraints = xnNode?.InnerText

        ' Capabilities info
        Dim xnCapability As System.Xml.XmlNode
        Dim xnRequest As System.Xml.XmlNode
        Dim xnGetMap As System.Xml.XmlNode
        xnCapability = doc.DocumentElement.SelectSingleNode("sm:Capability", nsMgr)
        If IsNothing(xnCapability) Then Throw New Exception(My.Resources.Messages.ErrorParsingWMSNoCapabilitiesTag)
        xnRequest = xnCapability.SelectSingleNode("sm:Request", nsMgr)
        If IsNothing(xnRequest) Then Throw New Exception(My.Resources.Messages.ErrorParsingWMSNoRequestTag)
        xnGetMap = xnRequest.SelectSingleNode("sm:GetMap", nsMgr)
        If IsNothing(xnGetMap) Then Throw New Exception(My.Resources.Messages.ErrorParsingWMSNoGetMapTag)

        ' Formats keep document order, so GetBestImageFormat's fallback to the first entry uses
        ' the first format the server lists.
        Using nodeList As System.Xml.XmlNodeList = xnGetMap?.SelectNodes("sm:Format", nsMgr)
            If Not IsNothing(nodeList) Then
                wmsCapabilities.MapOutputFormats = New List(Of String)
                For i As Integer = 0 To nodeList.Count - 1
                    If Not IsNothing(nodeList(i)?.InnerText) Then
                        wmsCapabilities.MapOutputFormats.Add(nodeList(i)?.InnerText)
                    End If
                Next
            End If
        End Using

        ' Layer info
        wmsCapabilities.Layers = New List(Of WmsLayerType)
        Using nodeList As System.Xml.XmlNodeList = xnCapability.SelectNodes("sm:Layer", nsMgr)

            ' Several root Layer elements are each parsed at level 0; otherwise exactly one root
            ' Layer is required, and its absence raises an error.
            If Not IsNothing(nodeList) AndAlso nodeList.Count > 1 Then
                ' more layers in the root node (violating the rules)
                For Each xnLayer As System.Xml.XmlNode In nodeList
                    wmsCapabilities = ParseWmsLayer(wmsCapabilities, xnLayer, nsMgr, 0)
                Next
            Else
                Dim xnLayer As System.Xml.XmlNode = xnCapability.SelectSingleNode("sm:Layer", nsMgr)
                If IsNothing(xnLayer) Then Throw New Exception(My.Resources.Messages.ErrorParsingWMSNoLayerTag)
                wmsCapabilities = ParseWmsLayer(wmsCapabilities, xnLayer, nsMgr, 0)
            End If

        End Using

        Return wmsCapabilities

    End Function

    ''' <summary>
    ''' Adds the layer and then, recursively, its child Layer elements (depth-first), so each parent
    ''' precedes its children in the flat list. It returns the same object it received.
    ''' </summary>
    Private Function ParseWmsLayer(ByVal wmsCapabilities As WmsCapabilitiesType, ByVal xnLayer As System.Xml.XmlNode, ByVal nsMgr As System.Xml.XmlNamespaceManager, ByVal level As Integer) As WmsCapabilitiesType

        Dim layer As New WmsLayerType
        Dim xnNode As System.Xml.XmlNode

        xnNode = xnLayer.SelectSingleNode("sm:Name", nsMgr)
        layer.Level = level
        If Not IsNothing(xnNode?.InnerText) Then layer.Name = xnNode?.InnerText
        xnNode = xnLayer.SelectSingleNode("sm:Title", nsMgr)
        layer.Title = xnNode?.InnerText
        xnNode = xnLayer.SelectSingleNode("sm:Abstract", nsMgr)
        layer.Abstract = xnNode?.InnerText

        layer.CRS = New List(Of WmsCrsType)
        ' CRS version 1.1.1
        Using nodeList As System.Xml.XmlNodeList = xnLayer.SelectNodes("sm:SRS", nsMgr)
            If Not IsNothing(nodeList) Then
                For i As Integer = 0 To nodeList.Count - 1
                    ' A Nothing InnerText compares equal to "", so missing and empty SRS entries
                    ' are both skipped.
                    If nodeList(i)?.InnerText <> "" Then
                        Dim srs As New WmsCrsType
                        srs.Name = nodeList(i)?.InnerText
                        layer.CRS.Add(srs)
                    End If
                Next
            End If
        End Using
        ' CRS version 1.3.0
        Using nodeList As System.Xml.XmlNodeList = xnLayer.SelectNodes("sm:CRS", nsMgr)
            If Not IsNothing(nodeList) Then
                For i As Integer = 0 To nodeList.Count - 1
                    If nodeList(i)?.InnerText <> "" Then
                        Dim crs As New WmsCrsType
                        crs.Name = nodeList(i)?.InnerText
                        layer.CRS.Add(crs)
                    End If
                Next
            End If
        End Using

        ' Retrieve the projection names for the supported CRS
        For Each crs As WmsCrsType In layer.CRS

            Dim id As Integer = -1
            ' "CRS:84" is treated as code 4326. Other names are split on ":", e.g. "EPSG:3857"
            ' gives 3857. Names with more than one colon keep -1 and get no description, and a
            ' non-numeric code such as "EPSG:abc" makes TryParse set id to 0, which is then looked
            ' up.
            If crs.Name.ToUpper = "CRS:84" Then
                id = 4326
            Else
                Dim codeParts() As String = crs.Name.Split(":"c)
                If codeParts.Length = 2 Then Integer.TryParse(codeParts(1), id)
            End If
            If id <> -1 Then

                ' A projection preset name wins; the datum list is searched only when no preset
                ' has this id.
                Dim prj As Cartography.XsdProjectionPresets.projectionPresetType = Cartography.FunctionsXml.GetProjectionPresetByIdProjectionPreset(Cartography.App.gProjectionPresets, id)
                If Not IsNothing(prj) Then
                    crs.Description = prj.name
                Else
                    Dim datum As Cartography.XsdDatums.datumType = Cartography.FunctionsXml.GetDatumByCRS(Cartography.App.gDatums, id)
                    If Not IsNothing(datum) Then crs.Description = datum.name
                End If

            End If

        Next

        ' The layer is added before its children are parsed, which is what gives the parent-first
        ' order.
        wmsCapabilities.Layers.Add(layer)

        ' Only direct child Layer elements are selected here; deeper ones are reached through the
        ' recursion with level + 1.
        Using nodeList As System.Xml.XmlNodeList = xnLayer.SelectNodes("sm:Layer", nsMgr)
            If Not IsNothing(nodeList) Then
                For Each xchildLayer As System.Xml.XmlNode In nodeList
                    wmsCapabilities = ParseWmsLayer(wmsCapabilities, xchildLayer, nsMgr, level + 1)
                Next
            End If
        End Using

        Return wmsCapabilities

    End Function

    ''' <summary>
    ''' Transform a GetCapabilities XML into a WmtsCapabilitiesType object
    ''' </summary>
    Public Function ParseWmtsCapabilities(ByVal doc As System.Xml.XmlDocument) As WmtsCapabilitiesType

        Dim wmtsCapabilities As New WmtsCapabilitiesType

        ' Get the version of the service
        Try
            ' Same handling as for WMS: a missing version attribute is turned into a localized
            ' error.
            wmtsCapabilities.Version = doc.DocumentElement.Attributes("version").Value
        Catch ex As Exception
            Throw New Exception(My.Resources.Messages.ErrorParsingWMTSNoVersionAttribute)
        End Try

        ' Get the WMTS namespace
        Dim nsMgr As New System.Xml.XmlNamespaceManager(doc.NameTable)
        If IsNothing(nsMgr) Then Throw New Exception(My.Resources.Messages.ErrorParsingWMTSNameTable)
        ' Unlike WMS, the WMTS 1.0 and OWS 1.1 namespaces are fixed and do not depend on the
        ' version that was read.
        nsMgr.AddNamespace(String.Empty, "http://www.opengis.net/wmts/1.0")
        nsMgr.AddNamespace("sm", "http://www.opengis.net/wmts/1.0")
        nsMgr.AddNamespace("ows", "http://www.opengis.net/ows/1.1")
        nsMgr.AddNamespace("xlink", "http://www.w3.org/1999/xlink")
        nsMgr.AddNamespace("xsi", "http://www.w3.org/2001/XMLSchema-instance")

        ' Get the Service Identification part
        Dim xnService As System.Xml.XmlNode
        Dim xnNode As System.Xml.XmlNode
        ' ServiceIdentification and Contents are required; the descriptive fields inside
        ' ServiceIdentification are optional.
        xnService = doc.DocumentElement.SelectSingleNode("ows:ServiceIdentification", nsMgr)
        If IsNothing(xnService) Then Throw New Exception(My.Resources.Messages.ErrorParsingWMTSNoServiceIdentificationTag)
        xnNode = xnService.SelectSingleNode("ows:Title", nsMgr)
        wmtsCapabilities.Title = xnNode?.InnerText
        xnNode = xnService.SelectSingleNode("ows:Abstract", nsMgr)
        wmtsCapabilities.Abstract = xnNode?.InnerText
        xnNode = xnService.SelectSingleNode("ows:Fees", nsMgr)
        wmtsCapabilities.Fees = xnNode?.InnerText
        xnNode = xnService.SelectSingleNode("ows:AccessConstraints", nsMgr)
        wmtsCapabilities.AccessConstraints = xnNode?.InnerText

        ' Get the Layers
        Dim xnContent As System.Xml.XmlNode
        xnContent = doc.DocumentElement.SelectSingleNode("sm:Contents", nsMgr)
        If IsNothing(xnContent) Then Throw New Exception(My.Resources.Messages.ErrorParsingWMTSNoContentTag)

        wmtsCapabilities.Layers = New List(Of WmtsLayerType)
        ' Only Layer elements directly under Contents are read; WMTS layers are not nested, so no
        ' level is recorded.
        Using nodeList As System.Xml.XmlNodeList = xnContent.SelectNodes("sm:Layer", nsMgr)
            If Not IsNothing(nodeList) Then
                For Each xnLayer As System.Xml.XmlNode In nodeList
                    wmtsCapabilities = ParseWmtsLayer(wmtsCapabilities, xnLayer, nsMgr)
                Next
            End If
        End Using

        Return wmtsCapabilities

    End Function

    Private Function ParseWmtsLayer(ByVal wmtsCapabilities As WmtsCapabilitiesType, ByVal xnLayer As System.Xml.XmlNode, ByVal nsMgr As System.Xml.XmlNamespaceManager) As WmtsCapabilitiesType

        Dim layer As New WmtsLayerType
        Dim xnNode As System.Xml.XmlNode

        xnNode = xnLayer.SelectSingleNode("ows:Identifier", nsMgr)
        layer.Identifier = xnNode?.InnerText
        xnNode = xnLayer.SelectSingleNode("ows:Title", nsMgr)
        layer.Title = xnNode?.InnerText
        xnNode = xnLayer.SelectSingleNode("ows:Abstract", nsMgr)
        layer.Abstract = xnNode?.InnerText
        ' Only the first Style is read; when it is missing, the null-conditional calls leave
        ' StyleIdentifier as Nothing.
        Dim xnNodeStyle As System.Xml.XmlNode = xnLayer.SelectSingleNode("sm:Style", nsMgr)
        xnNode = xnNodeStyle?.SelectSingleNode("ows:Identifier", nsMgr)
        layer.StyleIdentifier = xnNode?.InnerText
        Using nodeList As System.Xml.XmlNodeList = xnLayer.SelectNodes("sm:Format", nsMgr)
            If Not IsNothing(nodeList) Then
                layer.MapOutputFormats = New List(Of String)
                For i As Integer = 0 To nodeList.Count - 1
                    If Not IsNothing(nodeList(i)?.InnerText) Then
                        layer.MapOutputFormats.Add(nodeList(i)?.InnerText)
                    End If
                Next
            End If
        End Using

        Using nodeList As System.Xml.XmlNodeList = xnLayer.SelectNodes("sm:TileMatrixSetLink", nsMgr)
            If Not IsNothing(nodeList) Then
                layer.TileMatrixSets = New List(Of String)
                For i As Integer = 0 To nodeList.Count - 1
                    ' Each link adds the text of its TileMatrixSet child, in document order; links
                    ' without that child are skipped.
                    Dim xnValue As System.Xml.XmlNode = nodeList(i).SelectSingleNode("sm:TileMatrixSet", nsMgr)
                    If Not IsNothing(xnValue) Then
                        layer.TileMatrixSets.Add(xnValue?.InnerText)
                    End If
                Next
            End If
        End Using

        wmtsCapabilities.Layers.Add(layer)

        Return wmtsCapabilities

    End Function

#End Region

    ''' <summary>
    ''' Return the ApiKeys or Nothing
    ''' </summary>
    Function GetApiKeyByGroup(ByVal group As String) As XsdPreferences.apiKeysType

        ' Returns the first stored key whose group matches exactly (case-sensitive); with no match
        ' the result is Nothing.
        For Each key As XsdPreferences.apiKeysType In App.gPreferences.webMaps.apiKeysCollection
            If key.group = group Then Return key
        Next

        Return Nothing

    End Function


    ''' <summary>
    ''' Choose the best format type for the map images
    ''' </summary>
    ''' <param name="mapOutputFormats">The list of available formats with the laset to use as at the bottom</param>
    Function GetBestImageFormat(ByVal mapOutputFormats As List(Of String)) As String

        If IsNothing(mapOutputFormats) Then Return ""
        If mapOutputFormats.Count = 0 Then Return ""

        ' Preference order is PNG, then TIFF, then JPEG, matched exactly; e.g. {"image/gif",
        ' "image/jpeg"} gives "image/jpeg", and {"image/gif"} falls back to "image/gif".
        If mapOutputFormats.Contains("image/png") Then Return "image/png"
        If mapOutputFormats.Contains("image/tiff") Then Return "image/tiff"
        If mapOutputFormats.Contains("image/jpeg") Then Return "image/jpeg"

        Return mapOutputFormats(0)

    End Function

    ''' <summary>
    ''' Choose the best format type for the tile matrix sets
    ''' </summary>
    ''' <param name="tileMatrixSet">The list of available tile matrix sets with the laset to use as the best one</param>
    Function GetBestTileMatrixSet(ByVal tileMatrixSet As List(Of String)) As String

        If IsNothing(tileMatrixSet) Then Return ""
        If tileMatrixSet.Count = 0 Then Return ""

        ' "GoogleMapsCompatible" is preferred over "webmercator"; e.g. {"EPSG:4326",
        ' "webmercator"} gives "webmercator", and a list with neither returns its first entry.
        If tileMatrixSet.Contains("GoogleMapsCompatible") Then Return "GoogleMapsCompatible"
        If tileMatrixSet.Contains("webmercator") Then Return "webmercator"

        Return tileMatrixSet(0)

    End Function

    ''' <summary>
    ''' If there are server nodes available, substitute the node in the url
    ''' </summary>
    Function SubstituteServerNode(ByVal url As String, ByVal serverNodes As String) As String

        Dim retrieveNode As String = ""
        ' Nodes are separated by ";"; one node is picked at random on each call. E.g. nodes
        ' "a;b;c" with URL "{s}.tiles/x" can give "b.tiles/x".
        If url.Contains("{s}") AndAlso serverNodes <> "" Then
            Dim nodes() As String = serverNodes.Split(";"c)
            If nodes.Length > 0 Then
                Dim i As Integer = App.RandomInteger(0, nodes.Length - 1)
                retrieveNode = nodes(i)
            End If
        End If

        ' With no nodes configured, or no placeholder, the "{s}" text is replaced by an empty
        ' string.
        Return url.Replace("{s}", retrieveNode)

    End Function

    ''' <summary>
    ''' If an ApiKey are inserted in the URL and an api key was stored for the provided group name, substiture it with the stored value.
    ''' If not, delete the substitution string
    ''' </summary>
    ''' <param name="url">The url to work on</param>
    ''' <param name="group">The apiKeys group related to the server which has generated the map file or URL</param>
    Function SubstituteApiKey(ByVal url As String, ByVal group As String) As String

        ' The placeholder is matched exactly and case-sensitively. When no key is stored for the
        ' group, the placeholder is replaced by an empty string instead of being left in the URL.
        If url.Contains("{apikey}") Then
            Dim apiKeyGroup As XsdPreferences.apiKeysType = FunctionsWebMap.GetApiKeyByGroup(group)
            Dim apiKey As String = ""
            If Not IsNothing(apiKeyGroup) Then apiKey = apiKeyGroup.apiKey
            Return url.Replace("{apikey}", apiKey)
        End If

        Return url

    End Function

End Module
