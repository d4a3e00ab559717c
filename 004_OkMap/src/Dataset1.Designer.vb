'''<summary>
'''Represents a strongly typed in-memory cache of data.
'''</summary>
<Global.System.Serializable(),  _
 Global.System.ComponentModel.DesignerCategoryAttribute("code"),  _
 Global.System.ComponentModel.ToolboxItem(true),  _
 Global.System.Xml.Serialization.XmlSchemaProviderAttribute("GetTypedDataSetSchema"),  _
 Global.System.Xml.Serialization.XmlRootAttribute("Dataset1"),  _
 Global.System.ComponentModel.Design.HelpKeywordAttribute("vs.data.DataSet")>  _
Partial Public Class Dataset1
    Inherits Global.System.Data.DataSet
    
    Private tableWaypoints As WaypointsDataTable
    
    Private tableRoutes As RoutesDataTable
    
    Private tableRoutesWaypoints As RoutesWaypointsDataTable
    
    Private tableDatums As DatumsDataTable
    
    Private tableProjectionPresets As ProjectionPresetsDataTable
    
    Private tableTracks As TracksDataTable
    
    Private tableTracksPoints As TracksPointsDataTable
    
    Private tableThemes As ThemesDataTable
    
    Private tableLineWidth As LineWidthDataTable
    
    Private tableSymbols As SymbolsDataTable
    
    Private tableMaps As MapsDataTable
    
    Private tableDems As DemsDataTable
    
    Private tableLocations As LocationsDataTable
    
    Private tableToponyms As ToponymsDataTable
    
    Private tablePhotos As PhotosDataTable
    
    Private tableRemoteDevices As RemoteDevicesDataTable
    
    Private tableTrackStatisticsVertical As TrackStatisticsVerticalDataTable
    
    Private tableOpenStreetMapFeatures As OpenStreetMapFeaturesDataTable
    
    Private tableMapsServers As MapsServersDataTable
    
    Private tableGpxs As GpxsDataTable
    
    Private tableLinePattern As LinePatternDataTable
    
    Private tableTrackStatisticsHorizontal As TrackStatisticsHorizontalDataTable
    
    Private tableConversionUnits As ConversionUnitsDataTable
    
    Private tableLoadMaps As LoadMapsDataTable
    
    Private tableApiKeys As ApiKeysDataTable
    
    Private tableWmsLayers As WmsLayersDataTable
    
    Private tableWmtsLayers As WmtsLayersDataTable
    
    Private tableProjectionPresetsFound As ProjectionPresetsFoundDataTable
    
    Private tableActivity As ActivityDataTable
    
    Private tableColoringAccordingTo As ColoringAccordingToDataTable
    
    Private relationRoute_Waypoints As Global.System.Data.DataRelation
    
    Private relationTrack_Points As Global.System.Data.DataRelation
    
    Private _schemaSerializationMode As Global.System.Data.SchemaSerializationMode = Global.System.Data.SchemaSerializationMode.IncludeSchema
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
    Public Sub New()
        MyBase.New
        Me.BeginInit
        Me.InitClass
        Dim schemaChangedHandler As Global.System.ComponentModel.CollectionChangeEventHandler = AddressOf Me.SchemaChanged
        AddHandler MyBase.Tables.CollectionChanged, schemaChangedHandler
        AddHandler MyBase.Relations.CollectionChanged, schemaChangedHandler
        Me.EndInit
    End Sub
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
    Protected Sub New(ByVal info As Global.System.Runtime.Serialization.SerializationInfo, ByVal context As Global.System.Runtime.Serialization.StreamingContext)
        MyBase.New(info, context, false)
        If (Me.IsBinarySerialized(info, context) = true) Then
            Me.InitVars(false)
            Dim schemaChangedHandler1 As Global.System.ComponentModel.CollectionChangeEventHandler = AddressOf Me.SchemaChanged
            AddHandler Me.Tables.CollectionChanged, schemaChangedHandler1
            AddHandler Me.Relations.CollectionChanged, schemaChangedHandler1
            Return
        End If
        Dim strSchema As String = CType(info.GetValue("XmlSchema", GetType(String)),String)
        If (Me.DetermineSchemaSerializationMode(info, context) = Global.System.Data.SchemaSerializationMode.IncludeSchema) Then
            Dim ds As Global.System.Data.DataSet = New Global.System.Data.DataSet()
            ds.ReadXmlSchema(New Global.System.Xml.XmlTextReader(New Global.System.IO.StringReader(strSchema)))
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
            Me.Merge(ds, false, Global.System.Data.MissingSchemaAction.Add)
            Me.InitVars
        Else
            Me.ReadXmlSchema(New Global.System.Xml.XmlTextReader(New Global.System.IO.StringReader(strSchema)))
        End If
        Me.GetSerializationData(info, context)
        Dim schemaChangedHandler As Global.System.ComponentModel.CollectionChangeEventHandler = AddressOf Me.SchemaChanged
        AddHandler MyBase.Tables.CollectionChanged, schemaChangedHandler
        AddHandler Me.Relations.CollectionChanged, schemaChangedHandler
    End Sub
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0"),  _
     Global.System.ComponentModel.Browsable(false),  _
     Global.System.ComponentModel.DesignerSerializationVisibility(Global.System.ComponentModel.DesignerSerializationVisibility.Content)>  _
    Public ReadOnly Property Waypoints() As WaypointsDataTable
        Get
            Return Me.tableWaypoints
        End Get
    End Property
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0"),  _
     Global.System.ComponentModel.Browsable(false),  _
     Global.System.ComponentModel.DesignerSerializationVisibility(Global.System.ComponentModel.DesignerSerializationVisibility.Content)>  _
    Public ReadOnly Property Routes() As RoutesDataTable
        Get
            Return Me.tableRoutes
        End Get
    End Property
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0"),  _
     Global.System.ComponentModel.Browsable(false),  _
     Global.System.ComponentModel.DesignerSerializationVisibility(Global.System.ComponentModel.DesignerSerializationVisibility.Content)>  _
    Public ReadOnly Property RoutesWaypoints() As RoutesWaypointsDataTable
        Get
            Return Me.tableRoutesWaypoints
        End Get
    End Property
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0"),  _
     Global.System.ComponentModel.Browsable(false),  _
     Global.System.ComponentModel.DesignerSerializationVisibility(Global.System.ComponentModel.DesignerSerializationVisibility.Content)>  _
    Public ReadOnly Property Datums() As DatumsDataTable
        Get
            Return Me.tableDatums
        End Get
    End Property
    
    ''' <summary>Names of the datums in the OZI format, one column Name (frmSelectDatumOzi's list).</summary>
    Public ReadOnly Property DatumsOzi() As Global.System.Data.DataTable
        Get
            Return MyBase.Tables("DatumsOzi")
        End Get
    End Property
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0"),  _
     Global.System.ComponentModel.Browsable(false),  _
     Global.System.ComponentModel.DesignerSerializationVisibility(Global.System.ComponentModel.DesignerSerializationVisibility.Content)>  _
    Public ReadOnly Property ProjectionPresets() As ProjectionPresetsDataTable
        Get
            Return Me.tableProjectionPresets
        End Get
    End Property
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0"),  _
     Global.System.ComponentModel.Browsable(false),  _
     Global.System.ComponentModel.DesignerSerializationVisibility(Global.System.ComponentModel.DesignerSerializationVisibility.Content)>  _
    Public ReadOnly Property Tracks() As TracksDataTable
        Get
            Return Me.tableTracks
        End Get
    End Property
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0"),  _
     Global.System.ComponentModel.Browsable(false),  _
     Global.System.ComponentModel.DesignerSerializationVisibility(Global.System.ComponentModel.DesignerSerializationVisibility.Content)>  _
    Public ReadOnly Property TracksPoints() As TracksPointsDataTable
        Get
            Return Me.tableTracksPoints
        End Get
    End Property
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0"),  _
     Global.System.ComponentModel.Browsable(false),  _
     Global.System.ComponentModel.DesignerSerializationVisibility(Global.System.ComponentModel.DesignerSerializationVisibility.Content)>  _
    Public ReadOnly Property Themes() As ThemesDataTable
        Get
            Return Me.tableThemes
        End Get
    End Property
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0"),  _
     Global.System.ComponentModel.Browsable(false),  _
     Global.System.ComponentModel.DesignerSerializationVisibility(Global.System.ComponentModel.DesignerSerializationVisibility.Content)>  _
    Public ReadOnly Property LineWidth() As LineWidthDataTable
        Get
            Return Me.tableLineWidth
        End Get
    End Property
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0"),  _
     Global.System.ComponentModel.Browsable(false),  _
     Global.System.ComponentModel.DesignerSerializationVisibility(Global.System.ComponentModel.DesignerSerializationVisibility.Content)>  _
    Public ReadOnly Property Symbols() As SymbolsDataTable
        Get
            Return Me.tableSymbols
        End Get
    End Property
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0"),  _
     Global.System.ComponentModel.Browsable(false),  _
     Global.System.ComponentModel.DesignerSerializationVisibility(Global.System.ComponentModel.DesignerSerializationVisibility.Content)>  _
    Public ReadOnly Property Maps() As MapsDataTable
        Get
            Return Me.tableMaps
        End Get
    End Property
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0"),  _
     Global.System.ComponentModel.Browsable(false),  _
     Global.System.ComponentModel.DesignerSerializationVisibility(Global.System.ComponentModel.DesignerSerializationVisibility.Content)>  _
    Public ReadOnly Property Dems() As DemsDataTable
        Get
            Return Me.tableDems
        End Get
    End Property
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0"),  _
     Global.System.ComponentModel.Browsable(false),  _
     Global.System.ComponentModel.DesignerSerializationVisibility(Global.System.ComponentModel.DesignerSerializationVisibility.Content)>  _
    Public ReadOnly Property Locations() As LocationsDataTable
        Get
            Return Me.tableLocations
        End Get
    End Property
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0"),  _
     Global.System.ComponentModel.Browsable(false),  _
     Global.System.ComponentModel.DesignerSerializationVisibility(Global.System.ComponentModel.DesignerSerializationVisibility.Content)>  _
    Public ReadOnly Property Toponyms() As ToponymsDataTable
        Get
            Return Me.tableToponyms
        End Get
    End Property
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0"),  _
     Global.System.ComponentModel.Browsable(false),  _
     Global.System.ComponentModel.DesignerSerializationVisibility(Global.System.ComponentModel.DesignerSerializationVisibility.Content)>  _
    Public ReadOnly Property Photos() As PhotosDataTable
        Get
            Return Me.tablePhotos
        End Get
    End Property
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0"),  _
     Global.System.ComponentModel.Browsable(false),  _
     Global.System.ComponentModel.DesignerSerializationVisibility(Global.System.ComponentModel.DesignerSerializationVisibility.Content)>  _
    Public ReadOnly Property RemoteDevices() As RemoteDevicesDataTable
        Get
            Return Me.tableRemoteDevices
        End Get
    End Property
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0"),  _
     Global.System.ComponentModel.Browsable(false),  _
     Global.System.ComponentModel.DesignerSerializationVisibility(Global.System.ComponentModel.DesignerSerializationVisibility.Content)>  _
    Public ReadOnly Property TrackStatisticsVertical() As TrackStatisticsVerticalDataTable
        Get
            Return Me.tableTrackStatisticsVertical
        End Get
    End Property
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0"),  _
     Global.System.ComponentModel.Browsable(false),  _
     Global.System.ComponentModel.DesignerSerializationVisibility(Global.System.ComponentModel.DesignerSerializationVisibility.Content)>  _
    Public ReadOnly Property OpenStreetMapFeatures() As OpenStreetMapFeaturesDataTable
        Get
            Return Me.tableOpenStreetMapFeatures
        End Get
    End Property
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0"),  _
     Global.System.ComponentModel.Browsable(false),  _
     Global.System.ComponentModel.DesignerSerializationVisibility(Global.System.ComponentModel.DesignerSerializationVisibility.Content)>  _
    Public ReadOnly Property MapsServers() As MapsServersDataTable
        Get
            Return Me.tableMapsServers
        End Get
    End Property
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0"),  _
     Global.System.ComponentModel.Browsable(false),  _
     Global.System.ComponentModel.DesignerSerializationVisibility(Global.System.ComponentModel.DesignerSerializationVisibility.Content)>  _
    Public ReadOnly Property Gpxs() As GpxsDataTable
        Get
            Return Me.tableGpxs
        End Get
    End Property
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0"),  _
     Global.System.ComponentModel.Browsable(false),  _
     Global.System.ComponentModel.DesignerSerializationVisibility(Global.System.ComponentModel.DesignerSerializationVisibility.Content)>  _
    Public ReadOnly Property LinePattern() As LinePatternDataTable
        Get
            Return Me.tableLinePattern
        End Get
    End Property
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0"),  _
     Global.System.ComponentModel.Browsable(false),  _
     Global.System.ComponentModel.DesignerSerializationVisibility(Global.System.ComponentModel.DesignerSerializationVisibility.Content)>  _
    Public ReadOnly Property TrackStatisticsHorizontal() As TrackStatisticsHorizontalDataTable
        Get
            Return Me.tableTrackStatisticsHorizontal
        End Get
    End Property
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0"),  _
     Global.System.ComponentModel.Browsable(false),  _
     Global.System.ComponentModel.DesignerSerializationVisibility(Global.System.ComponentModel.DesignerSerializationVisibility.Content)>  _
    Public ReadOnly Property ConversionUnits() As ConversionUnitsDataTable
        Get
            Return Me.tableConversionUnits
        End Get
    End Property
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0"),  _
     Global.System.ComponentModel.Browsable(false),  _
     Global.System.ComponentModel.DesignerSerializationVisibility(Global.System.ComponentModel.DesignerSerializationVisibility.Content)>  _
    Public ReadOnly Property LoadMaps() As LoadMapsDataTable
        Get
            Return Me.tableLoadMaps
        End Get
    End Property
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0"),  _
     Global.System.ComponentModel.Browsable(false),  _
     Global.System.ComponentModel.DesignerSerializationVisibility(Global.System.ComponentModel.DesignerSerializationVisibility.Content)>  _
    Public ReadOnly Property ApiKeys() As ApiKeysDataTable
        Get
            Return Me.tableApiKeys
        End Get
    End Property
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0"),  _
     Global.System.ComponentModel.Browsable(false),  _
     Global.System.ComponentModel.DesignerSerializationVisibility(Global.System.ComponentModel.DesignerSerializationVisibility.Content)>  _
    Public ReadOnly Property WmsLayers() As WmsLayersDataTable
        Get
            Return Me.tableWmsLayers
        End Get
    End Property
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0"),  _
     Global.System.ComponentModel.Browsable(false),  _
     Global.System.ComponentModel.DesignerSerializationVisibility(Global.System.ComponentModel.DesignerSerializationVisibility.Content)>  _
    Public ReadOnly Property WmtsLayers() As WmtsLayersDataTable
        Get
            Return Me.tableWmtsLayers
        End Get
    End Property
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0"),  _
     Global.System.ComponentModel.Browsable(false),  _
     Global.System.ComponentModel.DesignerSerializationVisibility(Global.System.ComponentModel.DesignerSerializationVisibility.Content)>  _
    Public ReadOnly Property ProjectionPresetsFound() As ProjectionPresetsFoundDataTable
        Get
            Return Me.tableProjectionPresetsFound
        End Get
    End Property
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0"),  _
     Global.System.ComponentModel.Browsable(false),  _
     Global.System.ComponentModel.DesignerSerializationVisibility(Global.System.ComponentModel.DesignerSerializationVisibility.Content)>  _
    Public ReadOnly Property Activity() As ActivityDataTable
        Get
            Return Me.tableActivity
        End Get
    End Property
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0"),  _
     Global.System.ComponentModel.Browsable(false),  _
     Global.System.ComponentModel.DesignerSerializationVisibility(Global.System.ComponentModel.DesignerSerializationVisibility.Content)>  _
    Public ReadOnly Property ColoringAccordingTo() As ColoringAccordingToDataTable
        Get
            Return Me.tableColoringAccordingTo
        End Get
    End Property
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0"),  _
     Global.System.ComponentModel.BrowsableAttribute(true),  _
     Global.System.ComponentModel.DesignerSerializationVisibilityAttribute(Global.System.ComponentModel.DesignerSerializationVisibility.Visible)>  _
    Public Overrides Property SchemaSerializationMode() As Global.System.Data.SchemaSerializationMode
        Get
            Return Me._schemaSerializationMode
        End Get
        Set
            Me._schemaSerializationMode = value
        End Set
    End Property
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0"),  _
     Global.System.ComponentModel.DesignerSerializationVisibilityAttribute(Global.System.ComponentModel.DesignerSerializationVisibility.Hidden)>  _
    Public Shadows ReadOnly Property Tables() As Global.System.Data.DataTableCollection
        Get
            Return MyBase.Tables
        End Get
    End Property
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0"),  _
     Global.System.ComponentModel.DesignerSerializationVisibilityAttribute(Global.System.ComponentModel.DesignerSerializationVisibility.Hidden)>  _
    Public Shadows ReadOnly Property Relations() As Global.System.Data.DataRelationCollection
        Get
            Return MyBase.Relations
        End Get
    End Property
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
    Protected Overrides Sub InitializeDerivedDataSet()
        Me.BeginInit
        Me.InitClass
        Me.EndInit
    End Sub
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
    Public Overrides Function Clone() As Global.System.Data.DataSet
        Dim cln As Dataset1 = CType(MyBase.Clone,Dataset1)
        cln.InitVars
        cln.SchemaSerializationMode = Me.SchemaSerializationMode
        Return cln
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
    Protected Overrides Function ShouldSerializeTables() As Boolean
        Return false
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
    Protected Overrides Function ShouldSerializeRelations() As Boolean
        Return false
    End Function
    
End Class
