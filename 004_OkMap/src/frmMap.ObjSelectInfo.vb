' Handles two context-menu actions on the map form: toggling the selection flag of an object
' listed under the cursor, and showing location details for the mouse position. The selection
' handler reads the clicked item's Tag as an index into mAnnotationsCurrent and dispatches on the
' annotation type. It finds the object in the global indexes (App.gIndexedMaps, gIndexedGpxs,
' gGpxs, gToponyms, gPhotos) or in the map's own vector data (mMap.vect), flips its selected flag
' and redraws through DrawLayers. The location handler turns mCurrentMouse into geographic
' coordinates, runs a reverse geocoding lookup and fills frmAttribObj with coordinate lines and
' the place text before showing it as a floating dock window. In both handlers an exception is
' reported through App.FatalError and the process then stops with End.
Option Explicit On
Option Strict On

Imports FreeImageAPI
Imports System.Drawing.Imaging
Imports Cartography.CartographyEnum
Imports Cartography.Functions
Imports Cartography.FunctionsCoord
Imports Cartography.FunctionsColor
Imports Cartography.FunctionsDrawing
Imports Cartography.XsdMap
Imports Cartography
Imports ImageClasses.CommonRoutines
Imports ImageClasses
Imports WeifenLuo.WinFormsUI.Docking
Imports System.Drawing.Drawing2D
Imports Microsoft.VisualBasic.Logging
Imports Cartography.WebServices
Imports OzfDecodedImage
Imports WinForm

Partial Public Class frmMap
    Inherits DockContent

#Region "Dichiarazione variabili"

#End Region

    ''' <summary>
    ''' Declared WithEvents so this class can handle the info window's events; each location request
    ''' assigns a new instance here, replacing the previous reference.
    ''' </summary>
    Private WithEvents frmAttribObj As frmAttribObj

    ''' <summary>
    ''' Tag must convert to an Integer position in mAnnotationsCurrent. In that entry, indexF picks
    ''' the file or indexed item, and index1 to index4 walk down the nested collections. How many of
    ''' them are read depends on the annotation type.
    ''' </summary>
    Private Sub cmnObjSelectSubItem_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        Try
            ' Kept in the form-level field rather than a local, so the chosen annotation stays
            ' recorded after the click.
            mIndAnnCur = CInt(CType(sender, ToolStripItem).Tag)
            Select Case mAnnotationsCurrent(mIndAnnCur).type
                Case AnnotationType.map
                    ' Indexed maps and indexed GPX files are looked up by indexF alone, and their
                    ' flag is a plain Boolean that is simply inverted.
                    Dim indexedMap As XsdIndexedMaps.indexedMapType = App.gIndexedMaps.indexedMapCollection(mAnnotationsCurrent(mIndAnnCur).indexF)
                    If indexedMap.selected Then indexedMap.selected = False Else indexedMap.selected = True
                    ' These two cases pass True as the first DrawLayers flag. The other cases
                    ' instead set one later flag that matches the layer they changed.
                    DrawLayers(picImage, True, False, False, False, False, False, False)
                Case AnnotationType.gpx
                    Dim gpxV As XsdIndexedGpxs.indexedGpxType = App.gIndexedGpxs.indexedGpxCollection(mAnnotationsCurrent(mIndAnnCur).indexF)
                    If gpxV.selected Then gpxV.selected = False Else gpxV.selected = True
                    DrawLayers(picImage, True, False, False, False, False, False, False)
                Case AnnotationType.waypoint
                    ' For GPX content, indexF selects the loaded file and index1 the waypoint
                    ' inside its wptCollection.
                    Dim waypoint As XsdGpx.wptType = App.gGpxs.gpxFileCollection(mAnnotationsCurrent(mIndAnnCur).indexF).gpxs.wptCollection(mAnnotationsCurrent(mIndAnnCur).index1)
                    ' selected can be Nothing, which counts as unselected. So Nothing becomes
                    ' True, True becomes False and False becomes True.
                    If Not IsNothing(waypoint.extensions.wptoptions.selected) AndAlso waypoint.extensions.wptoptions.selected Then
                        waypoint.extensions.wptoptions.selected = False
                    Else
                        waypoint.extensions.wptoptions.selected = True
                    End If
                    ' Every GPX-content case (waypoint, route, route point, track, track point)
                    ' redraws with only the fifth flag set.
                    DrawLayers(picImage, False, False, False, False, True, False, False)
                Case AnnotationType.route
                    Dim route As XsdGpx.rteType = App.gGpxs.gpxFileCollection(mAnnotationsCurrent(mIndAnnCur).indexF).gpxs.rteCollection(mAnnotationsCurrent(mIndAnnCur).index1)
                    If Not IsNothing(route.extensions.rteoptions.selected) AndAlso route.extensions.rteoptions.selected Then
                        route.extensions.rteoptions.selected = False
                    Else
                        route.extensions.rteoptions.selected = True
                    End If
                    DrawLayers(picImage, False, False, False, False, True, False, False)
                ' index1 selects the route and index2 the point in its rteptCollection.
                Case AnnotationType.routewaypoint
                    Dim route As XsdGpx.rteType = App.gGpxs.gpxFileCollection(mAnnotationsCurrent(mIndAnnCur).indexF).gpxs.rteCollection(mAnnotationsCurrent(mIndAnnCur).index1)
                    Dim routewaypoint As XsdGpx.wptType = App.gGpxs.gpxFileCollection(mAnnotationsCurrent(mIndAnnCur).indexF).gpxs.rteCollection(mAnnotationsCurrent(mIndAnnCur).index1).rteptCollection(mAnnotationsCurrent(mIndAnnCur).index2)
                    If Not IsNothing(routewaypoint.extensions.wptoptions.selected) AndAlso routewaypoint.extensions.wptoptions.selected Then
                        routewaypoint.extensions.wptoptions.selected = False
                    Else
                        ' Selecting a route point also marks its parent route selected.
                        ' Deselecting the point leaves the route's flag unchanged, so the route
                        ' stays selected after its last point is cleared.
                        route.extensions.rteoptions.selected = True
                        routewaypoint.extensions.wptoptions.selected = True
                    End If
                    DrawLayers(picImage, False, False, False, False, True, False, False)
                Case AnnotationType.track
                    Dim track As XsdGpx.trkType = App.gGpxs.gpxFileCollection(mAnnotationsCurrent(mIndAnnCur).indexF).gpxs.trkCollection(mAnnotationsCurrent(mIndAnnCur).index1)
                    If Not IsNothing(track.extensions.trkoptions.selected) AndAlso track.extensions.trkoptions.selected Then
                        track.extensions.trkoptions.selected = False
                    Else
                        track.extensions.trkoptions.selected = True
                    End If
                    DrawLayers(picImage, False, False, False, False, True, False, False)
                Case AnnotationType.trackpoint
                    Dim track As XsdGpx.trkType = App.gGpxs.gpxFileCollection(mAnnotationsCurrent(mIndAnnCur).indexF).gpxs.trkCollection(mAnnotationsCurrent(mIndAnnCur).index1)
                    ' index2 selects the segment within the track and index3 the point within that
                    ' segment.
                    Dim trackpoint As XsdGpx.wptType = App.gGpxs.gpxFileCollection(mAnnotationsCurrent(mIndAnnCur).indexF).gpxs.trkCollection(mAnnotationsCurrent(mIndAnnCur).index1).trksegCollection(mAnnotationsCurrent(mIndAnnCur).index2).trkptCollection(mAnnotationsCurrent(mIndAnnCur).index3)
                    If Not IsNothing(trackpoint.extensions.wptoptions.selected) AndAlso trackpoint.extensions.wptoptions.selected Then
                        trackpoint.extensions.wptoptions.selected = False
                    Else
                        ' As with route points, the parent track is selected together with the
                        ' point but is not cleared when the point is deselected.
                        track.extensions.trkoptions.selected = True
                        trackpoint.extensions.wptoptions.selected = True
                    End If
                    DrawLayers(picImage, False, False, False, False, True, False, False)
                Case AnnotationType.toponym
                    ' indexF picks the toponym file and index1 the entry in its toponymCollection;
                    ' the redraw sets only the third flag.
                    Dim toponym As XsdToponyms.toponymType = App.gToponyms.toponymFileCollection(mAnnotationsCurrent(mIndAnnCur).indexF).toponyms.toponymCollection(mAnnotationsCurrent(mIndAnnCur).index1)
                    If Not IsNothing(toponym.selected) AndAlso toponym.selected Then
                        toponym.selected = False
                    Else
                        toponym.selected = True
                    End If
                    DrawLayers(picImage, False, False, True, False, False, False, False)
                Case AnnotationType.photo
                    ' Photos follow the same file-then-entry lookup; the redraw sets only the
                    ' fourth flag.
                    Dim photo As XsdPhotos.photoType = App.gPhotos.photoFileCollection(mAnnotationsCurrent(mIndAnnCur).indexF).photos.photoCollection(mAnnotationsCurrent(mIndAnnCur).index1)
                    If Not IsNothing(photo.selected) AndAlso photo.selected Then
                        photo.selected = False
                    Else
                        photo.selected = True
                    End If
                    DrawLayers(picImage, False, False, False, True, False, False, False)
                Case AnnotationType.icon
                    ' Icons and comments belong to the current map's vector data, so indexF is not
                    ' used and index1 indexes the collection directly. All mMap.vect cases redraw
                    ' with only the second flag.
                    Dim icon As iconType = mMap.vect.iconCollection(mAnnotationsCurrent(mIndAnnCur).index1)
                    If Not IsNothing(icon.selected) AndAlso icon.selected Then
                        icon.selected = False
                    Else
                        icon.selected = True
                    End If
                    DrawLayers(picImage, False, True, False, False, False, False, False)
                Case AnnotationType.comment
                    Dim comment As commentType = mMap.vect.commentCollection(mAnnotationsCurrent(mIndAnnCur).index1)
                    If Not IsNothing(comment.selected) AndAlso comment.selected Then
                        comment.selected = False
                    Else
                        comment.selected = True
                    End If
                    DrawLayers(picImage, False, True, False, False, False, False, False)
                Case AnnotationType.point
                    ' For theme features, index1 selects the theme in themeCollection and index2
                    ' the feature inside the type-specific collection.
                    Dim point As pointType = mMap.vect.themeCollection(mAnnotationsCurrent(mIndAnnCur).index1).pointsCollection(mAnnotationsCurrent(mIndAnnCur).index2)
                    If Not IsNothing(point.selected) AndAlso point.selected Then
                        point.selected = False
                    Else
                        point.selected = True
                    End If
                    DrawLayers(picImage, False, True, False, False, False, False, False)
                Case AnnotationType.multipoint
                    Dim multipoint As multiPointType = mMap.vect.themeCollection(mAnnotationsCurrent(mIndAnnCur).index1).multiPointsCollection(mAnnotationsCurrent(mIndAnnCur).index2)
                    If Not IsNothing(multipoint.selected) AndAlso multipoint.selected Then
                        multipoint.selected = False
                    Else
                        multipoint.selected = True
                    End If
                    DrawLayers(picImage, False, True, False, False, False, False, False)
                Case AnnotationType.multipointpoint
                    Dim multipoint As multiPointType = mMap.vect.themeCollection(mAnnotationsCurrent(mIndAnnCur).index1).multiPointsCollection(mAnnotationsCurrent(mIndAnnCur).index2)
                    ' index3 selects the single point inside the multipoint. Selecting it also
                    ' selects the multipoint, while deselecting it leaves the multipoint as it
                    ' was.
                    Dim point As pntType = mMap.vect.themeCollection(mAnnotationsCurrent(mIndAnnCur).index1).multiPointsCollection(mAnnotationsCurrent(mIndAnnCur).index2).pointsCollection(mAnnotationsCurrent(mIndAnnCur).index3)
                    If Not IsNothing(point.selected) AndAlso point.selected Then
                        point.selected = False
                    Else
                        multipoint.selected = True
                        point.selected = True
                    End If
                    DrawLayers(picImage, False, True, False, False, False, False, False)
                Case AnnotationType.polyline
                    Dim polyline As polyLineType = mMap.vect.themeCollection(mAnnotationsCurrent(mIndAnnCur).index1).polyLinesCollection(mAnnotationsCurrent(mIndAnnCur).index2)
                    If Not IsNothing(polyline.selected) AndAlso polyline.selected Then
                        polyline.selected = False
                    Else
                        polyline.selected = True
                    End If
                    DrawLayers(picImage, False, True, False, False, False, False, False)
                Case AnnotationType.polylinepoint
                    Dim polyline As polyLineType = mMap.vect.themeCollection(mAnnotationsCurrent(mIndAnnCur).index1).polyLinesCollection(mAnnotationsCurrent(mIndAnnCur).index2)
                    ' Polyline points add one more level: index3 is the part in partsCollection
                    ' and index4 the point within that part.
                    Dim point As pntType = mMap.vect.themeCollection(mAnnotationsCurrent(mIndAnnCur).index1).polyLinesCollection(mAnnotationsCurrent(mIndAnnCur).index2).partsCollection(mAnnotationsCurrent(mIndAnnCur).index3).pointsCollection(mAnnotationsCurrent(mIndAnnCur).index4)
                    If Not IsNothing(point.selected) AndAlso point.selected Then
                        point.selected = False
                    Else
                        ' The parent polyline is selected with the point but is never cleared
                        ' here.
                        polyline.selected = True
                        point.selected = True
                    End If
                    DrawLayers(picImage, False, True, False, False, False, False, False)
                Case AnnotationType.polygon
                    Dim polygon As polygonType = mMap.vect.themeCollection(mAnnotationsCurrent(mIndAnnCur).index1).polygonsCollection(mAnnotationsCurrent(mIndAnnCur).index2)
                    If Not IsNothing(polygon.selected) AndAlso polygon.selected Then
                        polygon.selected = False
                    Else
                        polygon.selected = True
                    End If
                    DrawLayers(picImage, False, True, False, False, False, False, False)
                Case AnnotationType.polygonpoint
                    Dim polygon As polygonType = mMap.vect.themeCollection(mAnnotationsCurrent(mIndAnnCur).index1).polygonsCollection(mAnnotationsCurrent(mIndAnnCur).index2)
                    ' Polygon points use the same part and point indices as polyline points.
                    Dim point As pntType = mMap.vect.themeCollection(mAnnotationsCurrent(mIndAnnCur).index1).polygonsCollection(mAnnotationsCurrent(mIndAnnCur).index2).partsCollection(mAnnotationsCurrent(mIndAnnCur).index3).pointsCollection(mAnnotationsCurrent(mIndAnnCur).index4)
                    If Not IsNothing(point.selected) AndAlso point.selected Then
                        point.selected = False
                    Else
                        ' As with polylines, selecting a vertex selects the whole polygon, and
                        ' deselecting the vertex does not clear it.
                        polygon.selected = True
                        point.selected = True
                    End If
                    DrawLayers(picImage, False, True, False, False, False, False, False)
                Case AnnotationType.pie
                    ' Pies are toggled like the other theme features, using only the theme and
                    ' feature indices.
                    Dim pie As pieType = mMap.vect.themeCollection(mAnnotationsCurrent(mIndAnnCur).index1).piesCollection(mAnnotationsCurrent(mIndAnnCur).index2)
                    If Not IsNothing(pie.selected) AndAlso pie.selected Then
                        pie.selected = False
                    Else
                        pie.selected = True
                    End If
                    DrawLayers(picImage, False, True, False, False, False, False, False)
            End Select
        Catch ex As Exception
            ' Any exception raised while resolving or toggling the object, for example an index
            ' outside its collection, is reported as fatal. The End statement that follows
            ' terminates the application.
            App.FatalError(New ErrorMessage(ex))
            End
        Finally
            ' Re-enables the MDI menu and returns keyboard focus to the map picture after the
            ' toggle.
            frmMdi.SetMenuMdi(True)
            picImage.Focus()
        End Try

    End Sub

    ''' <summary>
    ''' Works from mCurrentMouse, the mouse position held by the form. It converts pixels to map
    ''' meters, then meters to geographic radians in the map datum, then to the standard datum for
    ''' the lookup and the display lines.
    ''' </summary>
    Private Sub lObjInfoLocSubItem_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim geoScreen As GeoCoordRad, geo As GeoCoordRad
        Dim geoPlaceText As String
        Try
            ' Shows the wait cursor because the reverse geocoding call below can take noticeable
            ' time; the Finally block restores it.
            Cursor = Cursors.WaitCursor
            ' Height is passed as 0, and the inverse projection uses the map's datum and
            ' projection preset. A Nothing result means the pixel cannot be mapped to a geographic
            ' position.
            geoScreen = New CartMeters(LPixToDist(mCurrentMouse).X, LPixToDist(mCurrentMouse).Y, 0).ProjectionInverse(mMapDatum, mMap.projectionPreset.projection)
            ' Leaving here still runs the Finally block, so the cursor is reset and no window is
            ' opened.
            If IsNothing(geoScreen) Then Exit Sub
            ' The geocoding query and the second and third coordinate lines work in App.gStdDatum,
            ' so the map-datum result is converted first.
            geo = ConvDatum(geoScreen, mMapDatum, App.gStdDatum)
            Dim longitude As Double = RadToDeg(geo.Longitude)
            Dim latitude As Double = RadToDeg(geo.Latitude)
            geoPlaceText = ""
            ' The lookup takes degrees (longitude first) and the proxy settings from the user
            ' preferences.
            Dim geoPlace As FunctionsGeo.InverseGeocodingOutput = FunctionsGeo.InverseGeocoding(longitude, latitude, App.gPreferences.proxy.host,
                         App.gPreferences.proxy.port, App.gPreferences.proxy.userName, App.gPreferences.proxy.password)

            ' A non-empty ErrorText takes precedence, so the window shows the error message in
            ' place of the place name.
            If Not String.IsNullOrEmpty(geoPlace.ErrorText) Then
                geoPlaceText = geoPlace.ErrorText
            Else
                geoPlaceText = geoPlace.PlaceText
            End If
            frmAttribObj = New frmAttribObj
            ' First line: the unconverted map-datum position, formatted with viewDegree in the map
            ' datum and projection. The decimal counts apply to all three lines, and each line
            ' separates its parts with two spaces.
            Dim locCoordUTM As String = GetCoordString(App.gPreferences.general.viewDegree, RadToDeg(geoScreen.Longitude), RadToDeg(geoScreen.Latitude), mMapDatum, mMapDatum, mMap.projectionPreset.projection,
                                      App.gPreferences.general.viewDecimalDeg, App.gPreferences.general.viewDecimalMin, App.gPreferences.general.viewDecimalSec,
                                      App.gPreferences.general.viewDecimalRad, App.gPreferences.general.viewDecimalMet, "  ")
            ' Second line: the standard-datum position formatted with viewDegree2, still passing
            ' the map datum and projection.
            Dim locCoord As String = GetCoordString(App.gPreferences.general.viewDegree2, RadToDeg(geo.Longitude), RadToDeg(geo.Latitude), App.gStdDatum, mMapDatum, mMap.projectionPreset.projection,
                                         App.gPreferences.general.viewDecimalDeg, App.gPreferences.general.viewDecimalMin, App.gPreferences.general.viewDecimalSec,
                                         App.gPreferences.general.viewDecimalRad, App.gPreferences.general.viewDecimalMet, "  ")
            ' Third line: the same standard-datum position formatted with viewDegree3 against the
            ' application's default datum and projection.
            Dim locCoordDef As String = GetCoordString(App.gPreferences.general.viewDegree3, RadToDeg(geo.Longitude), RadToDeg(geo.Latitude), App.gStdDatum, App.gDefDatum, App.gDefProjection,
                                          App.gPreferences.general.viewDecimalDeg, App.gPreferences.general.viewDecimalMin, App.gPreferences.general.viewDecimalSec,
                                          App.gPreferences.general.viewDecimalRad, App.gPreferences.general.viewDecimalMet, "  ")
            ' The window receives the map-datum position in radians, not the converted one.
            frmAttribObj.mGeoCoordRadMap = geoScreen
            frmAttribObj.mObjInfo = ""
            frmAttribObj.mObjInfo &= locCoordUTM & vbCrLf
            frmAttribObj.mObjInfo &= locCoord & vbCrLf
            ' The default-settings line is added only when its text differs from the second line,
            ' so identical results appear once.
            If locCoordDef <> locCoord Then
                frmAttribObj.mObjInfo &= locCoordDef & vbCrLf
            End If
            ' A blank line separates the coordinates from the place or error text.
            frmAttribObj.mObjInfo &= vbCrLf & geoPlaceText
            ' An empty link marks this as a plain location entry with no file attached.
            frmAttribObj.mFileOrLink = ""
            ' Shown as a floating dock window owned by this map form.
            FunctionsFrm.VisualizzaForm(frmAttribObj, Nothing, DockState.Float, Me, False)
            picImage.Focus()
        Catch ex As Exception
            App.FatalError(New ErrorMessage(ex))
            End
        Finally
            ' Runs on every exit, including the early Exit Sub, restoring focus to the map and the
            ' default cursor.
            picImage.Focus()
            Cursor = Cursors.Default
        End Try
    End Sub


End Class
