Option Strict On
Option Explicit On

Imports Cartography

' Global App module: the loaded GPS data, toponyms and photos, the datums and projections in
' use, the navigation state, the values wizard steps hand on, and the links of GPS data.
Partial Module App

#Region " Errors "

    ''' <summary>
    ''' Shows the error. Callers end the program themselves (End) right after, where they mean to.
    ''' </summary>
    Friend Sub FatalError(ByVal er As WinForm.ErrorMessage)
        er.ShowMessage()
    End Sub

#End Region

#Region " Loaded data "

    Friend gGpxs As New AppPub.gpxFiles
    Friend gToponyms As New AppPub.toponymFiles
    Friend gPhotos As New AppPub.photoFiles
    Friend gSymbols As XsdSymbols.symbols

    Friend gDemManager As New GdalDemManager

#End Region

#Region " Datums and projections in use "

    Friend gStdDatum As XsdDatums.datumType
    Friend gGpxDatum As XsdDatums.datumType
    Friend gGpsDatum As XsdDatums.datumType
    Friend gNmeDatum As XsdDatums.datumType
    Friend gDefDatum As XsdDatums.datumType
    Friend gDefProjectionPreset As XsdMap.projectionPresetType
    Friend gDefProjection As XsdMap.projectionType

#End Region

#Region " Navigation "

    ''' <summary>One satellite as the GPS reports it.</summary>
    Friend Structure SatelliteType
        Dim num As Integer
        Dim azimuth As Integer
        Dim elevation As Integer
        Dim signalToNoiseRatio As Integer
        Dim used As Boolean
    End Structure

    ''' <summary>
    ''' The live data of the GPS. A value not received yet is Double.MinValue.
    ''' </summary>
    Friend Class NavigationType
        Friend active As GPSComm.ActiveType
        Friend gpsStatus As GPSStatusType = GPSStatusType.disabled
        Friend positioningSystemMode As PositioningSystemModeType = PositioningSystemModeType.none
        Friend coordinate As FunctionsCoord.GeoCoordRad
        Friend coordinatePrev As FunctionsCoord.GeoCoordRad
        Friend dateTime As Date
        Friend altSea As Double = Double.MinValue
        Friend altEllipsoid As Double = Double.MinValue
        Friend speed As Double = Double.MinValue
        Friend course As Double = Double.MinValue
        Friend headingT As Double = Double.MinValue
        Friend headingM As Double = Double.MinValue
        Friend magneticVariation As Double = Double.MinValue
        Friend horizontalAccuracy As Double = Double.MinValue
        Friend verticalAccuracy As Double = Double.MinValue
        Friend hDop As Double = Double.MinValue
        Friend vDop As Double = Double.MinValue
        Friend pDop As Double = Double.MinValue
        Friend numChannels As Integer
        Friend satellites As SatelliteType()
    End Class

    ''' <summary>
    ''' The target the user navigates to: a waypoint, a route (and the point reached on it), a
    ''' track (segment and point) or an anchor position. An index of -1 means none.
    ''' </summary>
    Friend Class NavigationObjType
        Friend navWaypoint As XsdGpx.wptType
        Friend navWaypointSoundOn As Boolean
        Friend navRoute As XsdGpx.rteType
        Friend navRouteWpt As Integer = -1
        Friend navRouteReverse As Boolean
        Friend navRouteWaypointSoundOn As Boolean
        Friend navTrack As XsdGpx.trkType
        Friend navTrackSeg As Integer = -1
        Friend navTrackPnt As Integer = -1
        Friend navTrackReverse As Boolean
        Friend navAnchor As FunctionsCoord.GeoCoordRad
        Friend navAnchorSoundOn As Boolean
    End Class

    Friend gNavigation As New NavigationType
    Friend gNavigationObj As New NavigationObjType
    Friend gGeoCoordFind As FunctionsCoord.GeoCoordRad
    Friend gGeoCoordCompass As FunctionsCoord.GeoCoordRad

    ''' <summary>Ends the navigation to any target.</summary>
    Friend Sub StopNavigation()
        With gNavigationObj
            .navWaypoint = Nothing
            .navWaypointSoundOn = False
            .navRoute = Nothing
            .navRouteWpt = -1
            .navRouteReverse = False
            .navRouteWaypointSoundOn = False
            .navTrack = Nothing
            .navTrackSeg = -1
            .navTrackPnt = -1
            .navTrackReverse = False
            .navAnchor = Nothing
            .navAnchorSoundOn = False
        End With
    End Sub

#End Region

#Region " Values handed from a wizard or dialog step to the caller "

    Friend Class ImportGpxType
        Friend wpt As Boolean
        Friend rte As Boolean
        Friend trk As Boolean
        Friend actionGpx As ActionGpxType = ActionGpxType.none
    End Class

    Friend Class ExportGpxType
        Friend name As String
        Friend desc As String
        Friend wpt As Boolean
        Friend rte As Boolean
        Friend trk As Boolean
    End Class

    Friend Class FieldTopAttribType
        Friend nameField As String
        Friend eleField As String
        Friend type1Field As String
        Friend type2Field As String
        Friend type3Field As String
    End Class

    Friend Class FieldMapAttribType
        Friend labelField As String
    End Class

    ''' <summary>A georeferenced image shown over a web map: its corners, size, rotation, opacity and order.</summary>
    Friend Class LocalTileType
        Friend TileName As String
        Friend Url As String
        Friend NorthLeft As FunctionsCoord.GeoCoordRad
        Friend SouthRight As FunctionsCoord.GeoCoordRad
        Friend ImageSize As Size
        Friend Rotation As Double
        Friend Opacity As Single
        Friend ZIndex As Integer
    End Class

    Friend gTmpImportGpx As New ImportGpxType
    Friend gTmpExportGpx As New ExportGpxType
    Friend gTmpFieldTopAttrib As New FieldTopAttribType
    Friend gTmpFieldMapAttrib As New FieldMapAttribType
    Friend gTmpDatum As XsdDatums.datumType
    Friend gTmpProjectionPreset As XsdMap.projectionPresetType
    Friend gTmpProjection As XsdMap.projType
    Friend gTmpGrid As XsdMap.gridType
    Friend gTmpAltGrid As XsdMap.altGridType
    Friend gTmpGridGeo As XsdMap.gridGeoType
    Friend gTmpGridMet As XsdMap.gridMetType
    Friend gTmpMetadata As XsdMap.metadataType
    Friend gTmpVectBounds As XsdMap.vboundsType
    Friend gTmpThemeAttrib As XsdMap.themeType
    Friend gTmpShpHeader As FunctionsVect.ShpHeaderType
    Friend gTmpCoordSystem As FunctionsWkt.CoordSystemType

#End Region

#Region " Links of GPS data and maps "

    ''' <summary>Joins the hrefs of the links with "|": links "a" and "b" give "a|b"; none gives "".</summary>
    Friend Function EncodeGpxLinks(ByVal links As XsdGpx.linkTypeCollection) As String
        If IsNothing(links) OrElse links.Count = 0 Then Return ""
        Dim lHrefs As New List(Of String)
        For I As Integer = 0 To links.Count - 1
            lHrefs.Add(links(I).href)
        Next
        Return String.Join("|", lHrefs)
    End Function

    ''' <summary>
    ''' The links of a "|"-joined text (EncodeGpxLinks); an empty text gives no link (callers read
    ''' item 0 only of a non-empty text).
    ''' </summary>
    Friend Function DecodeGpxLinks(ByVal links As String) As XsdGpx.linkTypeCollection
        Dim lCollection As New XsdGpx.linkTypeCollection
        For Each lHref As String In If(links, "").Split("|"c)
            If lHref = "" Then Continue For
            Dim lLink As New XsdGpx.linkType
            lLink.href = lHref
            lCollection.Add(lLink)
        Next
        Return lCollection
    End Function

    ''' <summary>Joins the hrefs of a map object's links with "|", as EncodeGpxLinks.</summary>
    Friend Function EncodeMapLinks(ByVal links As XsdMap.linkTypeCollection) As String
        If IsNothing(links) OrElse links.Count = 0 Then Return ""
        Dim lHrefs As New List(Of String)
        For I As Integer = 0 To links.Count - 1
            lHrefs.Add(links(I).href)
        Next
        Return String.Join("|", lHrefs)
    End Function

    ''' <summary>
    ''' The image file of a waypoint symbol: a full path is kept, a bare name is looked up in
    ''' the program's symbols folder.
    ''' </summary>
    Friend Function GetWaypointImagePath(ByVal posBitmap As String) As String
        If posBitmap = "" Then Return posBitmap
        If IO.Path.IsPathRooted(posBitmap) Then Return posBitmap
        Return DirParent(My.Application.Info.DirectoryPath) & "\data\symbols\" & posBitmap
    End Function

#End Region

End Module
