Option Strict On
Option Explicit On

' Enumerations and small value types of the global App module, as the forms use them.
Partial Module App

    ''' <summary>What a map window shows, and whether it is being calibrated.</summary>
    Friend Enum eVisType
        None
        RasterMap
        VectorialMap
        WebMap
        CalibrateMap
        CalibrateNewMap
        ' The names the grid toggles of frmMap.ViewLayers.vb give the vector and raster views.
        Gis = VectorialMap
        Ozf = RasterMap
    End Enum

    ''' <summary>Why a map window was opened.</summary>
    Friend Enum OperazioneType
        LoadMap
        NewRasterMap
        NewVectMap
        NewWebMap
        CalibrateNewRasterMap
        OpenMapOnLoadGpx
        OpenMapOnLoadTop
        OpenMapOnLoadPho
    End Enum

    ''' <summary>The tool selected on the map (ribbon Home > Tools).</summary>
    Friend Enum ToolType
        NoTool
        Pointer
        Selection
        Eraser
        Distance
        Area
        NewWaypoint
        NewRoute
        NewTrack
        NewToponym
        NewPoint
        NewMultipoint
        NewPolyline
        NewPolygon
        NewPie
        NewMapIcon
        NewMapComment
        NewGeorefPoint
        RoutingPoint
    End Enum

    ''' <summary>The button a wizard step was left with (gTmpOperation).</summary>
    Friend Enum eOperation
        Cancel
        CancelAll
        Confirm
        PreviousStep
        NextStep
    End Enum

    ''' <summary>The kind of object whose attributes are being changed from the map.</summary>
    Friend Enum SelModifyObjType
        waypoint
        routewaypoint
        point
        multipoint
        polyline
        polygon
        pie
        vectorial
    End Enum

    ''' <summary>State of the GPS receiver.</summary>
    Friend Enum GPSStatusType
        disabled
        initializing
        noFix
        FixObtained
        gpsCommFailed
    End Enum

    ''' <summary>How an imported GPX is merged into an open one.</summary>
    Friend Enum ActionGpxType
        none
        add
        replace
        skip
    End Enum

    ''' <summary>The positioning mode a GPS reports.</summary>
    Friend Enum PositioningSystemModeType
        none
        autonomousPSM
        differentialPSM
    End Enum

    ''' <summary>
    ''' The view options of a map window (ribbon View): one flag a layer, and the tool in use.
    ''' A structure, so a copy taken to compare later keeps its own values.
    ''' </summary>
    Friend Structure ViewType
        Dim ToolSelected As ToolType
        Dim ToolSelectAdd As Boolean
        Dim ToolSelectRect As Boolean
        Dim AutoInfoChecked As Boolean
        Dim CenterMapOnNavChecked As Boolean
        Dim DemBoundsChecked As Boolean
        Dim DemLabChecked As Boolean
        Dim GeoRefChecked As Boolean
        Dim GpxBoundsChecked As Boolean
        Dim GpxLabChecked As Boolean
        Dim GridLatLonChecked As Boolean
        Dim GridLatLonLabChecked As Boolean
        Dim GridLatLonSubChecked As Boolean
        Dim GridMetChecked As Boolean
        Dim GridMetLabChecked As Boolean
        Dim GridMetSubChecked As Boolean
        Dim LockObjOnMapChecked As Boolean
        Dim MapCommentsChecked As Boolean
        Dim MapIconsChecked As Boolean
        Dim MapsBoundsChecked As Boolean
        Dim MapsLabChecked As Boolean
        Dim NavBearingChecked As Boolean
        Dim NavProxCircleChecked As Boolean
        Dim NorthChecked As Boolean
        Dim PhotosChecked As Boolean
        Dim RoutesChecked As Boolean
        Dim RoutesLabChecked As Boolean
        Dim RoutesWptProxCircleChecked As Boolean
        Dim ScaleChecked As Boolean
        Dim ToponymsChecked As Boolean
        Dim TracksBandsChecked As Boolean
        Dim TracksBearingChecked As Boolean
        Dim TracksChecked As Boolean
        Dim TracksLabChecked As Boolean
        Dim TracksPosChecked As Boolean
        Dim TracksProxCircleChecked As Boolean
        Dim VectDataChecked As Boolean
        Dim VectLabChecked As Boolean
        Dim WaypointsChecked As Boolean
        Dim WaypointsLabChecked As Boolean
        Dim WaypointsProxCircleChecked As Boolean
        Dim WebGridLatLonChecked As Boolean
        Dim WebGridLatLonLabChecked As Boolean
        Dim WebGridLatLonSubChecked As Boolean
        Dim WebGridMetChecked As Boolean
        Dim WebGridMetLabChecked As Boolean
        Dim WebGridMetSubChecked As Boolean
    End Structure

    ''' <summary>The extent of a vector map in map units.</summary>
    Friend Structure MinMaxXYType
        Dim minX As Double
        Dim minY As Double
        Dim maxX As Double
        Dim maxY As Double
    End Structure

    ''' <summary>One layer of a web map: its type (cTypeWebMap or a local file), server or file, opacity and order.</summary>
    Friend Class LoadMapType
        Friend Type As String
        Friend Map As String
        Friend Opacity As Single
        Friend ZIndex As Integer
    End Class

End Module
