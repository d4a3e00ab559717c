Partial Public Class Dataset1
    Inherits Global.System.Data.DataSet
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
    Protected Overrides Sub ReadXmlSerializable(ByVal reader As Global.System.Xml.XmlReader)
        If (Me.DetermineSchemaSerializationMode(reader) = Global.System.Data.SchemaSerializationMode.IncludeSchema) Then
            Me.Reset
            Dim ds As Global.System.Data.DataSet = New Global.System.Data.DataSet()
            ds.ReadXml(reader)
            If (Not (ds.Tables("Waypoints")) Is Nothing) Then
                MyBase.Tables.Add(New WaypointsDataTable(ds.Tables("Waypoints")))
            End If
            If (Not (ds.Tables("Routes")) Is Nothing) Then
                MyBase.Tables.Add(New RoutesDataTable(ds.Tables("Routes")))
            End If
            If (Not (ds.Tables("RoutesWaypoints")) Is Nothing) Then
                MyBase.Tables.Add(New RoutesWaypointsDataTable(ds.Tables("RoutesWaypoints")))
            End If
            If (Not (ds.Tables("Datums")) Is Nothing) Then
                MyBase.Tables.Add(New DatumsDataTable(ds.Tables("Datums")))
            End If
            If (Not (ds.Tables("ProjectionPresets")) Is Nothing) Then
                MyBase.Tables.Add(New ProjectionPresetsDataTable(ds.Tables("ProjectionPresets")))
            End If
            If (Not (ds.Tables("Tracks")) Is Nothing) Then
                MyBase.Tables.Add(New TracksDataTable(ds.Tables("Tracks")))
            End If
            If (Not (ds.Tables("TracksPoints")) Is Nothing) Then
                MyBase.Tables.Add(New TracksPointsDataTable(ds.Tables("TracksPoints")))
            End If
            If (Not (ds.Tables("Themes")) Is Nothing) Then
                MyBase.Tables.Add(New ThemesDataTable(ds.Tables("Themes")))
            End If
            If (Not (ds.Tables("LineWidth")) Is Nothing) Then
                MyBase.Tables.Add(New LineWidthDataTable(ds.Tables("LineWidth")))
            End If
            If (Not (ds.Tables("Symbols")) Is Nothing) Then
                MyBase.Tables.Add(New SymbolsDataTable(ds.Tables("Symbols")))
            End If
            If (Not (ds.Tables("Maps")) Is Nothing) Then
                MyBase.Tables.Add(New MapsDataTable(ds.Tables("Maps")))
            End If
            If (Not (ds.Tables("Dems")) Is Nothing) Then
                MyBase.Tables.Add(New DemsDataTable(ds.Tables("Dems")))
            End If
            If (Not (ds.Tables("Locations")) Is Nothing) Then
                MyBase.Tables.Add(New LocationsDataTable(ds.Tables("Locations")))
            End If
            If (Not (ds.Tables("Toponyms")) Is Nothing) Then
                MyBase.Tables.Add(New ToponymsDataTable(ds.Tables("Toponyms")))
            End If
            If (Not (ds.Tables("Photos")) Is Nothing) Then
                MyBase.Tables.Add(New PhotosDataTable(ds.Tables("Photos")))
            End If
            If (Not (ds.Tables("RemoteDevices")) Is Nothing) Then
                MyBase.Tables.Add(New RemoteDevicesDataTable(ds.Tables("RemoteDevices")))
            End If
            If (Not (ds.Tables("TrackStatisticsVertical")) Is Nothing) Then
                MyBase.Tables.Add(New TrackStatisticsVerticalDataTable(ds.Tables("TrackStatisticsVertical")))
            End If
            If (Not (ds.Tables("OpenStreetMapFeatures")) Is Nothing) Then
                MyBase.Tables.Add(New OpenStreetMapFeaturesDataTable(ds.Tables("OpenStreetMapFeatures")))
            End If
            If (Not (ds.Tables("MapsServers")) Is Nothing) Then
                MyBase.Tables.Add(New MapsServersDataTable(ds.Tables("MapsServers")))
            End If
            If (Not (ds.Tables("Gpxs")) Is Nothing) Then
                MyBase.Tables.Add(New GpxsDataTable(ds.Tables("Gpxs")))
            End If
            If (Not (ds.Tables("LinePattern")) Is Nothing) Then
                MyBase.Tables.Add(New LinePatternDataTable(ds.Tables("LinePattern")))
            End If
            If (Not (ds.Tables("TrackStatisticsHorizontal")) Is Nothing) Then
                MyBase.Tables.Add(New TrackStatisticsHorizontalDataTable(ds.Tables("TrackStatisticsHorizontal")))
            End If
            If (Not (ds.Tables("ConversionUnits")) Is Nothing) Then
                MyBase.Tables.Add(New ConversionUnitsDataTable(ds.Tables("ConversionUnits")))
            End If
            If (Not (ds.Tables("LoadMaps")) Is Nothing) Then
                MyBase.Tables.Add(New LoadMapsDataTable(ds.Tables("LoadMaps")))
            End If
            If (Not (ds.Tables("ApiKeys")) Is Nothing) Then
                MyBase.Tables.Add(New ApiKeysDataTable(ds.Tables("ApiKeys")))
            End If
            If (Not (ds.Tables("WmsLayers")) Is Nothing) Then
                MyBase.Tables.Add(New WmsLayersDataTable(ds.Tables("WmsLayers")))
            End If
            If (Not (ds.Tables("WmtsLayers")) Is Nothing) Then
                MyBase.Tables.Add(New WmtsLayersDataTable(ds.Tables("WmtsLayers")))
            End If
            If (Not (ds.Tables("ProjectionPresetsFound")) Is Nothing) Then
                MyBase.Tables.Add(New ProjectionPresetsFoundDataTable(ds.Tables("ProjectionPresetsFound")))
            End If
            If (Not (ds.Tables("Activity")) Is Nothing) Then
                MyBase.Tables.Add(New ActivityDataTable(ds.Tables("Activity")))
            End If
            If (Not (ds.Tables("ColoringAccordingTo")) Is Nothing) Then
                MyBase.Tables.Add(New ColoringAccordingToDataTable(ds.Tables("ColoringAccordingTo")))
            End If
            Me.DataSetName = ds.DataSetName
            Me.Prefix = ds.Prefix
            Me.Namespace = ds.Namespace
            Me.Locale = ds.Locale
            Me.CaseSensitive = ds.CaseSensitive
            Me.EnforceConstraints = ds.EnforceConstraints
            Me.Merge(ds, False, Global.System.Data.MissingSchemaAction.Add)
            Me.InitVars
        Else
            Me.ReadXml(reader)
            Me.InitVars
        End If
    End Sub
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
    Protected Overrides Function GetSchemaSerializable() As Global.System.Xml.Schema.XmlSchema
        Dim stream As Global.System.IO.MemoryStream = New Global.System.IO.MemoryStream()
        Me.WriteXmlSchema(New Global.System.Xml.XmlTextWriter(stream, Nothing))
        stream.Position = 0
        Return Global.System.Xml.Schema.XmlSchema.Read(New Global.System.Xml.XmlTextReader(stream), Nothing)
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
    Friend Overloads Sub InitVars()
        Me.InitVars(true)
    End Sub
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
    Friend Overloads Sub InitVars(ByVal initTable As Boolean)
        Me.tableWaypoints = CType(MyBase.Tables("Waypoints"),WaypointsDataTable)
        If (initTable = true) Then
            If (Not (Me.tableWaypoints) Is Nothing) Then
                Me.tableWaypoints.InitVars
            End If
        End If
        Me.tableRoutes = CType(MyBase.Tables("Routes"),RoutesDataTable)
        If (initTable = true) Then
            If (Not (Me.tableRoutes) Is Nothing) Then
                Me.tableRoutes.InitVars
            End If
        End If
        Me.tableRoutesWaypoints = CType(MyBase.Tables("RoutesWaypoints"),RoutesWaypointsDataTable)
        If (initTable = true) Then
            If (Not (Me.tableRoutesWaypoints) Is Nothing) Then
                Me.tableRoutesWaypoints.InitVars
            End If
        End If
        Me.tableDatums = CType(MyBase.Tables("Datums"),DatumsDataTable)
        If (initTable = true) Then
            If (Not (Me.tableDatums) Is Nothing) Then
                Me.tableDatums.InitVars
            End If
        End If
        Me.tableProjectionPresets = CType(MyBase.Tables("ProjectionPresets"),ProjectionPresetsDataTable)
        If (initTable = true) Then
            If (Not (Me.tableProjectionPresets) Is Nothing) Then
                Me.tableProjectionPresets.InitVars
            End If
        End If
        Me.tableTracks = CType(MyBase.Tables("Tracks"),TracksDataTable)
        If (initTable = true) Then
            If (Not (Me.tableTracks) Is Nothing) Then
                Me.tableTracks.InitVars
            End If
        End If
        Me.tableTracksPoints = CType(MyBase.Tables("TracksPoints"),TracksPointsDataTable)
        If (initTable = true) Then
            If (Not (Me.tableTracksPoints) Is Nothing) Then
                Me.tableTracksPoints.InitVars
            End If
        End If
        Me.tableThemes = CType(MyBase.Tables("Themes"),ThemesDataTable)
        If (initTable = true) Then
            If (Not (Me.tableThemes) Is Nothing) Then
                Me.tableThemes.InitVars
            End If
        End If
        Me.tableLineWidth = CType(MyBase.Tables("LineWidth"),LineWidthDataTable)
        If (initTable = true) Then
            If (Not (Me.tableLineWidth) Is Nothing) Then
                Me.tableLineWidth.InitVars
            End If
        End If
        Me.tableSymbols = CType(MyBase.Tables("Symbols"),SymbolsDataTable)
        If (initTable = true) Then
            If (Not (Me.tableSymbols) Is Nothing) Then
                Me.tableSymbols.InitVars
            End If
        End If
        Me.tableMaps = CType(MyBase.Tables("Maps"),MapsDataTable)
        If (initTable = true) Then
            If (Not (Me.tableMaps) Is Nothing) Then
                Me.tableMaps.InitVars
            End If
        End If
        Me.tableDems = CType(MyBase.Tables("Dems"),DemsDataTable)
        If (initTable = true) Then
            If (Not (Me.tableDems) Is Nothing) Then
                Me.tableDems.InitVars
            End If
        End If
        Me.tableLocations = CType(MyBase.Tables("Locations"),LocationsDataTable)
        If (initTable = true) Then
            If (Not (Me.tableLocations) Is Nothing) Then
                Me.tableLocations.InitVars
            End If
        End If
        Me.tableToponyms = CType(MyBase.Tables("Toponyms"),ToponymsDataTable)
        If (initTable = true) Then
            If (Not (Me.tableToponyms) Is Nothing) Then
                Me.tableToponyms.InitVars
            End If
        End If
        Me.tablePhotos = CType(MyBase.Tables("Photos"),PhotosDataTable)
        If (initTable = true) Then
            If (Not (Me.tablePhotos) Is Nothing) Then
                Me.tablePhotos.InitVars
            End If
        End If
        Me.tableRemoteDevices = CType(MyBase.Tables("RemoteDevices"),RemoteDevicesDataTable)
        If (initTable = true) Then
            If (Not (Me.tableRemoteDevices) Is Nothing) Then
                Me.tableRemoteDevices.InitVars
            End If
        End If
        Me.tableTrackStatisticsVertical = CType(MyBase.Tables("TrackStatisticsVertical"),TrackStatisticsVerticalDataTable)
        If (initTable = true) Then
            If (Not (Me.tableTrackStatisticsVertical) Is Nothing) Then
                Me.tableTrackStatisticsVertical.InitVars
            End If
        End If
        Me.tableOpenStreetMapFeatures = CType(MyBase.Tables("OpenStreetMapFeatures"),OpenStreetMapFeaturesDataTable)
        If (initTable = true) Then
            If (Not (Me.tableOpenStreetMapFeatures) Is Nothing) Then
                Me.tableOpenStreetMapFeatures.InitVars
            End If
        End If
        Me.tableMapsServers = CType(MyBase.Tables("MapsServers"),MapsServersDataTable)
        If (initTable = true) Then
            If (Not (Me.tableMapsServers) Is Nothing) Then
                Me.tableMapsServers.InitVars
            End If
        End If
        Me.tableGpxs = CType(MyBase.Tables("Gpxs"),GpxsDataTable)
        If (initTable = true) Then
            If (Not (Me.tableGpxs) Is Nothing) Then
                Me.tableGpxs.InitVars
            End If
        End If
        Me.tableLinePattern = CType(MyBase.Tables("LinePattern"),LinePatternDataTable)
        If (initTable = true) Then
            If (Not (Me.tableLinePattern) Is Nothing) Then
                Me.tableLinePattern.InitVars
            End If
        End If
        Me.tableTrackStatisticsHorizontal = CType(MyBase.Tables("TrackStatisticsHorizontal"),TrackStatisticsHorizontalDataTable)
        If (initTable = true) Then
            If (Not (Me.tableTrackStatisticsHorizontal) Is Nothing) Then
                Me.tableTrackStatisticsHorizontal.InitVars
            End If
        End If
        Me.tableConversionUnits = CType(MyBase.Tables("ConversionUnits"),ConversionUnitsDataTable)
        If (initTable = true) Then
            If (Not (Me.tableConversionUnits) Is Nothing) Then
                Me.tableConversionUnits.InitVars
            End If
        End If
        Me.tableLoadMaps = CType(MyBase.Tables("LoadMaps"),LoadMapsDataTable)
        If (initTable = true) Then
            If (Not (Me.tableLoadMaps) Is Nothing) Then
                Me.tableLoadMaps.InitVars
            End If
        End If
        Me.tableApiKeys = CType(MyBase.Tables("ApiKeys"),ApiKeysDataTable)
        If (initTable = true) Then
            If (Not (Me.tableApiKeys) Is Nothing) Then
                Me.tableApiKeys.InitVars
            End If
        End If
        Me.tableWmsLayers = CType(MyBase.Tables("WmsLayers"),WmsLayersDataTable)
        If (initTable = true) Then
            If (Not (Me.tableWmsLayers) Is Nothing) Then
                Me.tableWmsLayers.InitVars
            End If
        End If
        Me.tableWmtsLayers = CType(MyBase.Tables("WmtsLayers"),WmtsLayersDataTable)
        If (initTable = true) Then
            If (Not (Me.tableWmtsLayers) Is Nothing) Then
                Me.tableWmtsLayers.InitVars
            End If
        End If
        Me.tableProjectionPresetsFound = CType(MyBase.Tables("ProjectionPresetsFound"),ProjectionPresetsFoundDataTable)
        If (initTable = true) Then
            If (Not (Me.tableProjectionPresetsFound) Is Nothing) Then
                Me.tableProjectionPresetsFound.InitVars
            End If
        End If
        Me.tableActivity = CType(MyBase.Tables("Activity"),ActivityDataTable)
        If (initTable = true) Then
            If (Not (Me.tableActivity) Is Nothing) Then
                Me.tableActivity.InitVars
            End If
        End If
        Me.tableColoringAccordingTo = CType(MyBase.Tables("ColoringAccordingTo"),ColoringAccordingToDataTable)
        If (initTable = true) Then
            If (Not (Me.tableColoringAccordingTo) Is Nothing) Then
                Me.tableColoringAccordingTo.InitVars
            End If
        End If
        Me.relationRoute_Waypoints = Me.Relations("Route Waypoints")
        Me.relationTrack_Points = Me.Relations("Track Points")
    End Sub
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
    Private Sub InitClass()
        Me.DataSetName = "Dataset1"
        Me.Prefix = ""
        Me.Namespace = "http://tempuri.org/Dataset1.xsd"
        Me.Locale = New Global.System.Globalization.CultureInfo("en-US")
        Me.EnforceConstraints = true
        Me.SchemaSerializationMode = Global.System.Data.SchemaSerializationMode.IncludeSchema
        Me.tableWaypoints = New WaypointsDataTable()
        MyBase.Tables.Add(Me.tableWaypoints)
        Me.tableRoutes = New RoutesDataTable()
        MyBase.Tables.Add(Me.tableRoutes)
        Me.tableRoutesWaypoints = New RoutesWaypointsDataTable()
        MyBase.Tables.Add(Me.tableRoutesWaypoints)
        Me.tableDatums = New DatumsDataTable()
        MyBase.Tables.Add(Me.tableDatums)
        MyBase.Tables.Add("DatumsOzi").Columns.Add("Name", GetType(String))
        Me.tableProjectionPresets = New ProjectionPresetsDataTable()
        MyBase.Tables.Add(Me.tableProjectionPresets)
        Me.tableTracks = New TracksDataTable()
        MyBase.Tables.Add(Me.tableTracks)
        Me.tableTracksPoints = New TracksPointsDataTable()
        MyBase.Tables.Add(Me.tableTracksPoints)
        Me.tableThemes = New ThemesDataTable()
        MyBase.Tables.Add(Me.tableThemes)
        Me.tableLineWidth = New LineWidthDataTable()
        MyBase.Tables.Add(Me.tableLineWidth)
        Me.tableSymbols = New SymbolsDataTable()
        MyBase.Tables.Add(Me.tableSymbols)
        Me.tableMaps = New MapsDataTable()
        MyBase.Tables.Add(Me.tableMaps)
        Me.tableDems = New DemsDataTable()
        MyBase.Tables.Add(Me.tableDems)
        Me.tableLocations = New LocationsDataTable()
        MyBase.Tables.Add(Me.tableLocations)
        Me.tableToponyms = New ToponymsDataTable()
        MyBase.Tables.Add(Me.tableToponyms)
        Me.tablePhotos = New PhotosDataTable()
        MyBase.Tables.Add(Me.tablePhotos)
        Me.tableRemoteDevices = New RemoteDevicesDataTable()
        MyBase.Tables.Add(Me.tableRemoteDevices)
        Me.tableTrackStatisticsVertical = New TrackStatisticsVerticalDataTable()
        MyBase.Tables.Add(Me.tableTrackStatisticsVertical)
        Me.tableOpenStreetMapFeatures = New OpenStreetMapFeaturesDataTable()
        MyBase.Tables.Add(Me.tableOpenStreetMapFeatures)
        Me.tableMapsServers = New MapsServersDataTable()
        MyBase.Tables.Add(Me.tableMapsServers)
        Me.tableGpxs = New GpxsDataTable()
        MyBase.Tables.Add(Me.tableGpxs)
        Me.tableLinePattern = New LinePatternDataTable()
        MyBase.Tables.Add(Me.tableLinePattern)
        Me.tableTrackStatisticsHorizontal = New TrackStatisticsHorizontalDataTable()
        MyBase.Tables.Add(Me.tableTrackStatisticsHorizontal)
        Me.tableConversionUnits = New ConversionUnitsDataTable()
        MyBase.Tables.Add(Me.tableConversionUnits)
        Me.tableLoadMaps = New LoadMapsDataTable()
        MyBase.Tables.Add(Me.tableLoadMaps)
        Me.tableApiKeys = New ApiKeysDataTable()
        MyBase.Tables.Add(Me.tableApiKeys)
        Me.tableWmsLayers = New WmsLayersDataTable()
        MyBase.Tables.Add(Me.tableWmsLayers)
        Me.tableWmtsLayers = New WmtsLayersDataTable()
        MyBase.Tables.Add(Me.tableWmtsLayers)
        Me.tableProjectionPresetsFound = New ProjectionPresetsFoundDataTable()
        MyBase.Tables.Add(Me.tableProjectionPresetsFound)
        Me.tableActivity = New ActivityDataTable()
        MyBase.Tables.Add(Me.tableActivity)
        Me.tableColoringAccordingTo = New ColoringAccordingToDataTable()
        MyBase.Tables.Add(Me.tableColoringAccordingTo)
        Me.relationRoute_Waypoints = New Global.System.Data.DataRelation("Route Waypoints", New Global.System.Data.DataColumn() {Me.tableRoutes.IndexFilColumn, Me.tableRoutes.IndexRteColumn}, New Global.System.Data.DataColumn() {Me.tableRoutesWaypoints.IndexFilColumn, Me.tableRoutesWaypoints.IndexRteColumn}, false)
        Me.Relations.Add(Me.relationRoute_Waypoints)
        Me.relationTrack_Points = New Global.System.Data.DataRelation("Track Points", New Global.System.Data.DataColumn() {Me.tableTracks.IndexFilColumn, Me.tableTracks.IndexTrkColumn}, New Global.System.Data.DataColumn() {Me.tableTracksPoints.IndexFilColumn, Me.tableTracksPoints.IndexTrkColumn}, false)
        Me.Relations.Add(Me.relationTrack_Points)
    End Sub
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
    Private Function ShouldSerializeWaypoints() As Boolean
        Return false
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
    Private Function ShouldSerializeRoutes() As Boolean
        Return false
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
    Private Function ShouldSerializeRoutesWaypoints() As Boolean
        Return false
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
    Private Function ShouldSerializeDatums() As Boolean
        Return false
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
    Private Function ShouldSerializeProjectionPresets() As Boolean
        Return false
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
    Private Function ShouldSerializeTracks() As Boolean
        Return false
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
    Private Function ShouldSerializeTracksPoints() As Boolean
        Return false
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
    Private Function ShouldSerializeThemes() As Boolean
        Return false
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
    Private Function ShouldSerializeLineWidth() As Boolean
        Return false
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
    Private Function ShouldSerializeSymbols() As Boolean
        Return false
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
    Private Function ShouldSerializeMaps() As Boolean
        Return false
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
    Private Function ShouldSerializeDems() As Boolean
        Return false
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
    Private Function ShouldSerializeLocations() As Boolean
        Return false
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
    Private Function ShouldSerializeToponyms() As Boolean
        Return false
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
    Private Function ShouldSerializePhotos() As Boolean
        Return false
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
    Private Function ShouldSerializeRemoteDevices() As Boolean
        Return false
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
    Private Function ShouldSerializeTrackStatisticsVertical() As Boolean
        Return false
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
    Private Function ShouldSerializeOpenStreetMapFeatures() As Boolean
        Return false
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
    Private Function ShouldSerializeMapsServers() As Boolean
        Return false
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
    Private Function ShouldSerializeGpxs() As Boolean
        Return false
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
    Private Function ShouldSerializeLinePattern() As Boolean
        Return false
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
    Private Function ShouldSerializeTrackStatisticsHorizontal() As Boolean
        Return false
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
    Private Function ShouldSerializeConversionUnits() As Boolean
        Return false
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
    Private Function ShouldSerializeLoadMaps() As Boolean
        Return false
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
    Private Function ShouldSerializeApiKeys() As Boolean
        Return false
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
    Private Function ShouldSerializeWmsLayers() As Boolean
        Return false
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
    Private Function ShouldSerializeWmtsLayers() As Boolean
        Return false
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
    Private Function ShouldSerializeProjectionPresetsFound() As Boolean
        Return false
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
    Private Function ShouldSerializeActivity() As Boolean
        Return false
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
    Private Function ShouldSerializeColoringAccordingTo() As Boolean
        Return false
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
    Private Sub SchemaChanged(ByVal sender As Object, ByVal e As Global.System.ComponentModel.CollectionChangeEventArgs)
        If (e.Action = Global.System.ComponentModel.CollectionChangeAction.Remove) Then
            Me.InitVars
        End If
    End Sub
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
    Public Shared Function GetTypedDataSetSchema(ByVal xs As Global.System.Xml.Schema.XmlSchemaSet) As Global.System.Xml.Schema.XmlSchemaComplexType
        Dim ds As Dataset1 = New Dataset1()
        Dim type As Global.System.Xml.Schema.XmlSchemaComplexType = New Global.System.Xml.Schema.XmlSchemaComplexType()
        Dim sequence As Global.System.Xml.Schema.XmlSchemaSequence = New Global.System.Xml.Schema.XmlSchemaSequence()
        Dim any As Global.System.Xml.Schema.XmlSchemaAny = New Global.System.Xml.Schema.XmlSchemaAny()
        any.Namespace = ds.Namespace
        sequence.Items.Add(any)
        type.Particle = sequence
        Dim dsSchema As Global.System.Xml.Schema.XmlSchema = ds.GetSchemaSerializable
        If xs.Contains(dsSchema.TargetNamespace) Then
            Dim s1 As Global.System.IO.MemoryStream = New Global.System.IO.MemoryStream()
            Dim s2 As Global.System.IO.MemoryStream = New Global.System.IO.MemoryStream()
            Try 
                Dim schema As Global.System.Xml.Schema.XmlSchema = Nothing
                dsSchema.Write(s1)
                Dim schemas As Global.System.Collections.IEnumerator = xs.Schemas(dsSchema.TargetNamespace).GetEnumerator
                Do While schemas.MoveNext
                    schema = CType(schemas.Current,Global.System.Xml.Schema.XmlSchema)
                    s2.SetLength(0)
                    schema.Write(s2)
                    If (s1.Length = s2.Length) Then
                        s1.Position = 0
                        s2.Position = 0
                        
                        Do While ((s1.Position <> s1.Length)  _
                                    AndAlso (s1.ReadByte = s2.ReadByte))
                            
                            
                        Loop
                        If (s1.Position = s1.Length) Then
                            Return type
                        End If
                    End If
                    
                Loop
            Finally
                If (Not (s1) Is Nothing) Then
                    s1.Close
                End If
                If (Not (s2) Is Nothing) Then
                    s2.Close
                End If
            End Try
        End If
        xs.Add(dsSchema)
        Return type
    End Function
End Class
