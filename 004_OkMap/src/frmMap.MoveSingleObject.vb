' Moves the annotation currently selected on this map form by an offset and reports which kind of
' stored data was changed. GPX waypoints, routes, tracks and toponyms are shifted as geographic
' coordinates in the GPX datum through MoveCoordinate, and each moved point gets a new elevation
' from the DEM. Icons, comments and theme geometry of the map's vector layer are shifted as
' projected meters through MoveCartMeters. Routing start, intermediate and end points are held in
' an array on the MDI form and are replaced in place. After each edit the owning collection's
' bounds and modified flag are updated, GPX and toponym edits also record an undo step, and any
' exception is reported as fatal and ends the application.
Option Strict On
Option Explicit On

Imports System.Drawing.Drawing2D
Imports System.Xml.Serialization


Imports WinForm
Imports Cartography
Imports OzfDecodedImage
Imports FreeImageNET
Imports Functions = Cartography.Functions

Partial Public Class frmMap
    Inherits WeifenLuo.WinFormsUI.Docking.DockContent

#Region "Declarations"

#End Region

#Region "Move single object"

    ''' <summary>
    ''' Reads the selection from mAnnotationsCurrent at position mIndAnnCur, so both must point at
    ''' an entry whose index fields (indexF, index1 to index4) still match the loaded collections; a
    ''' stale index raises an exception that ends the program. Returns four flags in the order (map
    ''' vector changed, toponyms changed, GPX changed, routing point changed), and each handled type
    ''' sets exactly one of them. For example, moving a trackpoint returns (False, False, True,
    ''' False).
    ''' </summary>
    Private Function MoveSingleObject(ByVal deltaX As Integer, ByVal deltaY As Integer, ByVal atZoomFact As Boolean) As (Boolean, Boolean, Boolean, Boolean)

        ' Four slots, indices 0 to 3, one for each data store reported in the result tuple.
        Dim moved(3) As Boolean

        Try
            ' Types not listed in the Select leave every flag False, so the caller gets (False,
            ' False, False, False) and no data is touched.
            moved(0) = False
            moved(1) = False
            moved(2) = False
            moved(3) = False

            ' The annotation type decides both the collection path used to reach the object and
            ' the coordinate model. GPX, toponym and routing items use geographic radians, while
            ' vector layer items use projected map meters.
            Select Case Me.mAnnotationsCurrent(Me.mIndAnnCur).type
                Case AnnotationType.waypoint
                    ' indexF selects the loaded GPX file and index1 selects the waypoint inside
                    ' its waypoint collection.
                    Dim annotationObject As XsdGpx.wptType = CType(App.gGpxs.gpxFileCollection(Me.mAnnotationsCurrent(Me.mIndAnnCur).indexF).gpxs.wptCollection(Me.mAnnotationsCurrent(Me.mIndAnnCur).index1), XsdGpx.wptType)
                    ' GPX stores decimal degrees as Decimal, so they are converted to radians and
                    ' passed as longitude, latitude and a zero height. For example, a longitude of
                    ' 12.5 becomes about 0.2182 rad.
                    Dim coord As New FunctionsCoord.GeoCoordRad(Functions.DegToRad(CDbl(annotationObject.lon)), Functions.DegToRad(CDbl(annotationObject.lat)), 0.0R)
                    ' The deltas and atZoomFact are passed through unchanged, and the move is
                    ' computed in the GPX datum. A Nothing result leaves the waypoint with its old
                    ' coordinates and its old elevation.
                    Dim movedCoord As FunctionsCoord.GeoCoordRad = Me.MoveCoordinate(coord, App.gGpxDatum, deltaX, deltaY, atZoomFact)
                    If (Not IsNothing(movedCoord)) Then
                        annotationObject.lon = CType(Functions.RadToDeg(movedCoord.Longitude), Decimal)
                        annotationObject.lat = CType(Functions.RadToDeg(movedCoord.Latitude), Decimal)
                        ' The old elevation is cleared before the lookup, so a point moved onto an
                        ' area without DEM coverage ends with 0 instead of the elevation of its
                        ' previous spot.
                        annotationObject.ele = 0
                        annotationObject.peleSpecified = False
                        ' The elevation is sampled at the new position using the DEM directory,
                        ' the DEM manager, and the user's DEM priority and interpolation
                        ' preferences.
                        Dim ele As Short = FunctionsEle.GetElevation(movedCoord, App.gDirDem, App.gDemManager, App.gPreferences.demAv.priority, App.gPreferences.demAv.interpolation)
                        ' NoDataElevInt16 marks a missing DEM value, so only a real sample
                        ' replaces the 0.
                        If (ele <> FunctionsEle.NoDataElevInt16) Then
                            annotationObject.ele = ele
                        End If
                    End If
                    Dim g As AppPub.gpxFileType = App.gGpxs.gpxFileCollection(Me.mAnnotationsCurrent(Me.mIndAnnCur).indexF)
                    ' Bounds are recomputed from the whole GPX file so that its extent follows the
                    ' moved point.
                    Cartography.FunctionsGpx.SetGpxBounds(g.gpxs)
                    ' Marks the file as changed. This line and the undo step below run whether or
                    ' not the coordinate was actually updated.
                    App.gGpxs.gpxFileCollection(Me.mAnnotationsCurrent(Me.mIndAnnCur).indexF).flModGpx = True
                    ' Called once per move, after all changes for this object have been applied.
                    FunctionsGpx.UndoRedoMemoAction()
                    ' Slot 2 reports a GPX change.
                    moved(2) = True

                Case AnnotationType.route
                    ' A whole route is moved by shifting every route point by the same offset.
                    Dim annotationObj As XsdGpx.rteType = CType(App.gGpxs.gpxFileCollection(Me.mAnnotationsCurrent(Me.mIndAnnCur).indexF).gpxs.rteCollection(Me.mAnnotationsCurrent(Me.mIndAnnCur).index1), XsdGpx.rteType)
                    ' Each point is moved and given a new elevation independently, with the same
                    ' steps as a waypoint. A point whose move returns Nothing stays where it was
                    ' while the others shift. An empty route changes nothing but still marks the
                    ' file modified.
                    For Ind As Integer = 0 To annotationObj.rteptCollection.Count - 1
                        Dim annotationOb As XsdGpx.wptType = annotationObj.rteptCollection(Ind)
                        Dim coord As New FunctionsCoord.GeoCoordRad(Functions.DegToRad(CDbl(annotationOb.lon)), Functions.DegToRad(CDbl(annotationOb.lat)), 0.0R)
                        Dim movedCoord As FunctionsCoord.GeoCoordRad = Me.MoveCoordinate(coord, App.gGpxDatum, deltaX, deltaY, atZoomFact)
                        If (Not IsNothing(movedCoord)) Then
                            annotationOb.lon = CType(Functions.RadToDeg(movedCoord.Longitude), Decimal)
                            annotationOb.lat = CType(Functions.RadToDeg(movedCoord.Latitude), Decimal)
                            annotationOb.ele = 0
                            annotationOb.peleSpecified = False
                            Dim ele As Short = FunctionsEle.GetElevation(movedCoord, App.gDirDem, App.gDemManager, App.gPreferences.demAv.priority, App.gPreferences.demAv.interpolation)
                            If (ele <> FunctionsEle.NoDataElevInt16) Then
                                annotationOb.ele = ele
                            End If
                        End If
                    Next
                    Dim g As AppPub.gpxFileType = App.gGpxs.gpxFileCollection(Me.mAnnotationsCurrent(Me.mIndAnnCur).indexF)
                    Cartography.FunctionsGpx.SetGpxBounds(g.gpxs)
                    App.gGpxs.gpxFileCollection(Me.mAnnotationsCurrent(Me.mIndAnnCur).indexF).flModGpx = True
                    FunctionsGpx.UndoRedoMemoAction()
                    moved(2) = True

                Case AnnotationType.routewaypoint
                    ' index1 selects the route and index2 the single route point; only that point
                    ' moves, and the route's other points keep their positions.
                    Dim annotationOb As XsdGpx.wptType = CType(App.gGpxs.gpxFileCollection(Me.mAnnotationsCurrent(Me.mIndAnnCur).indexF).gpxs.rteCollection(Me.mAnnotationsCurrent(Me.mIndAnnCur).index1).rteptCollection(Me.mAnnotationsCurrent(Me.mIndAnnCur).index2), XsdGpx.wptType)
                    Dim coord As New FunctionsCoord.GeoCoordRad(Functions.DegToRad(CDbl(annotationOb.lon)), Functions.DegToRad(CDbl(annotationOb.lat)), 0.0R)
                    Dim movedCoord As FunctionsCoord.GeoCoordRad = Me.MoveCoordinate(coord, App.gGpxDatum, deltaX, deltaY, atZoomFact)
                    If (Not IsNothing(movedCoord)) Then
                        annotationOb.lon = CType(Functions.RadToDeg(movedCoord.Longitude), Decimal)
                        annotationOb.lat = CType(Functions.RadToDeg(movedCoord.Latitude), Decimal)
                        annotationOb.ele = 0
                        annotationOb.peleSpecified = False
                        Dim ele As Short = FunctionsEle.GetElevation(movedCoord, App.gDirDem, App.gDemManager, App.gPreferences.demAv.priority, App.gPreferences.demAv.interpolation)
                        If (ele <> FunctionsEle.NoDataElevInt16) Then
                            annotationOb.ele = ele
                        End If
                    End If
                    Dim g As AppPub.gpxFileType = App.gGpxs.gpxFileCollection(Me.mAnnotationsCurrent(Me.mIndAnnCur).indexF)
                    Cartography.FunctionsGpx.SetGpxBounds(g.gpxs)
                    App.gGpxs.gpxFileCollection(Me.mAnnotationsCurrent(Me.mIndAnnCur).indexF).flModGpx = True
                    FunctionsGpx.UndoRedoMemoAction()
                    moved(2) = True

                Case AnnotationType.track
                    ' For a whole track, every point of every segment is shifted by the same
                    ' offset, one segment at a time.
                    Dim annotationObj As XsdGpx.trkType = CType(App.gGpxs.gpxFileCollection(Me.mAnnotationsCurrent(Me.mIndAnnCur).indexF).gpxs.trkCollection(Me.mAnnotationsCurrent(Me.mIndAnnCur).index1), XsdGpx.trkType)
                    For IndSegm As Integer = 0 To annotationObj.trksegCollection.Count - 1
                        ' Example: a track with two segments of 3 and 4 points makes 7 moves and 7
                        ' DEM lookups before the single bounds and undo update below.
                        For IndPoint As Integer = 0 To annotationObj.trksegCollection(IndSegm).trkptCollection.Count - 1
                            Dim annotationOb As XsdGpx.wptType = annotationObj.trksegCollection(IndSegm).trkptCollection(IndPoint)
                            Dim coord As New FunctionsCoord.GeoCoordRad(Functions.DegToRad(CDbl(annotationOb.lon)), Functions.DegToRad(CDbl(annotationOb.lat)), 0.0R)
                            Dim movedCoord As FunctionsCoord.GeoCoordRad = Me.MoveCoordinate(coord, App.gGpxDatum, deltaX, deltaY, atZoomFact)
                            If (Not IsNothing(movedCoord)) Then
                                annotationOb.lon = CType(Functions.RadToDeg(movedCoord.Longitude), Decimal)
                                annotationOb.lat = CType(Functions.RadToDeg(movedCoord.Latitude), Decimal)
                                annotationOb.ele = 0
                                annotationOb.peleSpecified = False
                                Dim ele As Short = FunctionsEle.GetElevation(movedCoord, App.gDirDem, App.gDemManager, App.gPreferences.demAv.priority, App.gPreferences.demAv.interpolation)
                                If (ele <> FunctionsEle.NoDataElevInt16) Then
                                    annotationOb.ele = ele
                                End If
                            End If
                        Next
                    Next
                    Dim g As AppPub.gpxFileType = App.gGpxs.gpxFileCollection(Me.mAnnotationsCurrent(Me.mIndAnnCur).indexF)
                    Cartography.FunctionsGpx.SetGpxBounds(g.gpxs)
                    App.gGpxs.gpxFileCollection(Me.mAnnotationsCurrent(Me.mIndAnnCur).indexF).flModGpx = True
                    FunctionsGpx.UndoRedoMemoAction()
                    moved(2) = True

                Case AnnotationType.trackpoint
                    ' index1 is the track, index2 the segment and index3 the point within that
                    ' segment.
                    Dim annotationObj As XsdGpx.wptType = CType(App.gGpxs.gpxFileCollection(Me.mAnnotationsCurrent(Me.mIndAnnCur).indexF).gpxs.trkCollection(Me.mAnnotationsCurrent(Me.mIndAnnCur).index1).trksegCollection(Me.mAnnotationsCurrent(Me.mIndAnnCur).index2).trkptCollection(Me.mAnnotationsCurrent(Me.mIndAnnCur).index3), XsdGpx.wptType)
                    Dim coord As New FunctionsCoord.GeoCoordRad(Functions.DegToRad(CDbl(annotationObj.lon)), Functions.DegToRad(CDbl(annotationObj.lat)), 0.0R)
                    Dim movedCoord As FunctionsCoord.GeoCoordRad = Me.MoveCoordinate(coord, App.gGpxDatum, deltaX, deltaY, atZoomFact)
                    If (Not IsNothing(movedCoord)) Then
                        annotationObj.lon = CType(Functions.RadToDeg(movedCoord.Longitude), Decimal)
                        annotationObj.lat = CType(Functions.RadToDeg(movedCoord.Latitude), Decimal)
                        annotationObj.ele = 0
                        annotationObj.peleSpecified = False
                        Dim ele As Short = FunctionsEle.GetElevation(movedCoord, App.gDirDem, App.gDemManager, App.gPreferences.demAv.priority, App.gPreferences.demAv.interpolation)
                        If (ele <> FunctionsEle.NoDataElevInt16) Then
                            annotationObj.ele = ele
                        End If
                    End If
                    Dim g As AppPub.gpxFileType = App.gGpxs.gpxFileCollection(Me.mAnnotationsCurrent(Me.mIndAnnCur).indexF)
                    Cartography.FunctionsGpx.SetGpxBounds(g.gpxs)
                    App.gGpxs.gpxFileCollection(Me.mAnnotationsCurrent(Me.mIndAnnCur).indexF).flModGpx = True
                    FunctionsGpx.UndoRedoMemoAction()
                    moved(2) = True

                Case AnnotationType.toponym
                    ' Toponyms come from the toponym file collection, addressed by indexF and
                    ' index1 in the same way as GPX files.
                    Dim annotationObject As XsdToponyms.toponymType = CType(App.gToponyms.toponymFileCollection(Me.mAnnotationsCurrent(Me.mIndAnnCur).indexF).toponyms.toponymCollection(Me.mAnnotationsCurrent(Me.mIndAnnCur).index1), XsdToponyms.toponymType)
                    Dim coord As New FunctionsCoord.GeoCoordRad(Functions.DegToRad(CDbl(annotationObject.lon)), Functions.DegToRad(CDbl(annotationObject.lat)), 0.0R)
                    ' Toponyms are moved in the GPX datum, and their elevation is refreshed from
                    ' the DEM in the same way as a waypoint's.
                    Dim movedCoord As FunctionsCoord.GeoCoordRad = Me.MoveCoordinate(coord, App.gGpxDatum, deltaX, deltaY, atZoomFact)
                    If (Not IsNothing(movedCoord)) Then
                        annotationObject.lon = CType(Functions.RadToDeg(movedCoord.Longitude), Decimal)
                        annotationObject.lat = CType(Functions.RadToDeg(movedCoord.Latitude), Decimal)
                        annotationObject.ele = 0
                        annotationObject.peleSpecified = False
                        Dim ele As Short = FunctionsEle.GetElevation(movedCoord, App.gDirDem, App.gDemManager, App.gPreferences.demAv.priority, App.gPreferences.demAv.interpolation)
                        If (ele <> FunctionsEle.NoDataElevInt16) Then
                            annotationObject.ele = ele
                        End If
                    End If
                    ' No bounds are recomputed for toponym files here; only their modified flag is
                    ' set.
                    App.gToponyms.toponymFileCollection(Me.mAnnotationsCurrent(Me.mIndAnnCur).indexF).flModTop = True
                    ' Toponym moves are recorded by the same undo/redo call used for GPX edits.
                    FunctionsGpx.UndoRedoMemoAction()
                    ' Slot 1 reports a toponym change.
                    moved(1) = True

                Case AnnotationType.icon
                    ' Icons belong to this form's map vector data and are stored as projected x
                    ' and y in meters, not in degrees.
                    Dim annotationObject As XsdMap.iconType = CType(Me.mMap.vect.iconCollection(Me.mAnnotationsCurrent(Me.mIndAnnCur).index1), XsdMap.iconType)
                    ' Map items carry no elevation, so the height argument is 0 and no DEM lookup
                    ' is made.
                    Dim coord As New FunctionsCoord.CartMeters(CDbl(annotationObject.x), CDbl(annotationObject.y), 0.0R)
                    Dim movedCoord As FunctionsCoord.CartMeters = Me.MoveCartMeters(coord, deltaX, deltaY, atZoomFact)
                    ' The shifted meters are kept only if they convert back to a geographic
                    ' position in the map's datum and projection. If the inverse projection yields
                    ' Nothing, the old x and y are kept.
                    If (Not IsNothing(movedCoord.ProjectionInverse(Me.mMapDatum, Me.mMap.projectionPreset.projection))) Then
                        annotationObject.x = CType(movedCoord.X, Decimal)
                        annotationObject.y = CType(movedCoord.Y, Decimal)
                    End If
                    ' The vector layer's extent is recomputed after the edit, and then the map is
                    ' flagged modified. No undo step is recorded for map items.
                    FunctionsVect.SetVectBounds(Me.mMap)
                    Me.mFlModMap = True
                    ' Slot 0 reports a change to the map's vector data.
                    moved(0) = True

                Case AnnotationType.comment
                    ' Comments are handled exactly like icons, but they are taken from the comment
                    ' collection.
                    Dim annotationObject As XsdMap.commentType = CType(Me.mMap.vect.commentCollection(Me.mAnnotationsCurrent(Me.mIndAnnCur).index1), XsdMap.commentType)
                    Dim coord As New FunctionsCoord.CartMeters(CDbl(annotationObject.x), CDbl(annotationObject.y), 0.0R)
                    Dim movedCoord As FunctionsCoord.CartMeters = Me.MoveCartMeters(coord, deltaX, deltaY, atZoomFact)
                    If (Not IsNothing(movedCoord.ProjectionInverse(Me.mMapDatum, Me.mMap.projectionPreset.projection))) Then
                        annotationObject.x = CType(movedCoord.X, Decimal)
                        annotationObject.y = CType(movedCoord.Y, Decimal)
                    End If
                    FunctionsVect.SetVectBounds(Me.mMap)
                    Me.mFlModMap = True
                    moved(0) = True

                Case AnnotationType.point
                    ' index1 selects the theme and index2 the point feature within it.
                    Dim annotationObject As XsdMap.pointType = CType(Me.mMap.vect.themeCollection(Me.mAnnotationsCurrent(Me.mIndAnnCur).index1).pointsCollection(Me.mAnnotationsCurrent(Me.mIndAnnCur).index2), XsdMap.pointType)
                    Dim coord As New FunctionsCoord.CartMeters(CDbl(annotationObject.x), CDbl(annotationObject.y), 0.0R)
                    Dim movedCoord As FunctionsCoord.CartMeters = Me.MoveCartMeters(coord, deltaX, deltaY, atZoomFact)
                    If (Not IsNothing(movedCoord.ProjectionInverse(Me.mMapDatum, Me.mMap.projectionPreset.projection))) Then
                        annotationObject.x = CType(movedCoord.X, Decimal)
                        annotationObject.y = CType(movedCoord.Y, Decimal)
                    End If
                    FunctionsVect.SetVectBounds(Me.mMap)
                    Me.mFlModMap = True
                    moved(0) = True

                Case AnnotationType.multipoint
                    ' The loop walks the member points through the theme and multipoint index
                    ' fields. Every member is shifted, and any member whose inverse projection
                    ' fails stays where it was.
                    For Ind As Integer = 0 To Me.mMap.vect.themeCollection(Me.mAnnotationsCurrent(Me.mIndAnnCur).index1).multiPointsCollection(Me.mAnnotationsCurrent(Me.mIndAnnCur).index2).pointsCollection.Count - 1
                        Dim annotationObject As XsdMap.pntType = CType(Me.mMap.vect.themeCollection(Me.mAnnotationsCurrent(Me.mIndAnnCur).index1).multiPointsCollection(Me.mAnnotationsCurrent(Me.mIndAnnCur).index2).pointsCollection(Ind), XsdMap.pntType)
                        Dim coord As New FunctionsCoord.CartMeters(CDbl(annotationObject.x), CDbl(annotationObject.y), 0.0R)
                        Dim movedCoord As FunctionsCoord.CartMeters = Me.MoveCartMeters(coord, deltaX, deltaY, atZoomFact)
                        If (Not IsNothing(movedCoord.ProjectionInverse(Me.mMapDatum, Me.mMap.projectionPreset.projection))) Then
                            annotationObject.x = CType(movedCoord.X, Decimal)
                            annotationObject.y = CType(movedCoord.Y, Decimal)
                        End If
                    Next
                    FunctionsVect.SetVectBounds(Me.mMap)
                    Me.mFlModMap = True
                    moved(0) = True

                Case AnnotationType.multipointpoint
                    ' index3 picks one member of the multipoint; the other members are untouched.
                    Dim annotationObject As XsdMap.pntType = CType(Me.mMap.vect.themeCollection(Me.mAnnotationsCurrent(Me.mIndAnnCur).index1).multiPointsCollection(Me.mAnnotationsCurrent(Me.mIndAnnCur).index2).pointsCollection(Me.mAnnotationsCurrent(Me.mIndAnnCur).index3), XsdMap.pntType)
                    Dim coord As New FunctionsCoord.CartMeters(CDbl(annotationObject.x), CDbl(annotationObject.y), 0.0R)
                    Dim movedCoord As FunctionsCoord.CartMeters = Me.MoveCartMeters(coord, deltaX, deltaY, atZoomFact)
                    If (Not IsNothing(movedCoord.ProjectionInverse(Me.mMapDatum, Me.mMap.projectionPreset.projection))) Then
                        annotationObject.x = CType(movedCoord.X, Decimal)
                        annotationObject.y = CType(movedCoord.Y, Decimal)
                    End If
                    FunctionsVect.SetVectBounds(Me.mMap)
                    Me.mFlModMap = True
                    moved(0) = True

                Case AnnotationType.polyline
                    ' Polylines can have several parts, and every point of every part receives the
                    ' same offset. The shape is kept except where a single point's move is
                    ' rejected.
                    For IndPart As Integer = 0 To Me.mMap.vect.themeCollection(Me.mAnnotationsCurrent(Me.mIndAnnCur).index1).polyLinesCollection(Me.mAnnotationsCurrent(Me.mIndAnnCur).index2).partsCollection.Count - 1
                        For IndPoint As Integer = 0 To Me.mMap.vect.themeCollection(Me.mAnnotationsCurrent(Me.mIndAnnCur).index1).polyLinesCollection(Me.mAnnotationsCurrent(Me.mIndAnnCur).index2).partsCollection(IndPart).pointsCollection.Count - 1
                            Dim annotationObject As XsdMap.pntType = CType(Me.mMap.vect.themeCollection(Me.mAnnotationsCurrent(Me.mIndAnnCur).index1).polyLinesCollection(Me.mAnnotationsCurrent(Me.mIndAnnCur).index2).partsCollection(IndPart).pointsCollection(IndPoint), XsdMap.pntType)
                            Dim coord As New FunctionsCoord.CartMeters(CDbl(annotationObject.x), CDbl(annotationObject.y), 0.0R)
                            Dim movedCoord As FunctionsCoord.CartMeters = Me.MoveCartMeters(coord, deltaX, deltaY, atZoomFact)
                            If (Not IsNothing(movedCoord.ProjectionInverse(Me.mMapDatum, Me.mMap.projectionPreset.projection))) Then
                                annotationObject.x = CType(movedCoord.X, Decimal)
                                annotationObject.y = CType(movedCoord.Y, Decimal)
                            End If
                        Next
                    Next
                    FunctionsVect.SetVectBounds(Me.mMap)
                    Me.mFlModMap = True
                    moved(0) = True

                Case AnnotationType.polylinepoint
                    ' index3 is the part and index4 the point within it.
                    Dim annotationObject As XsdMap.pntType = CType(Me.mMap.vect.themeCollection(Me.mAnnotationsCurrent(Me.mIndAnnCur).index1).polyLinesCollection(Me.mAnnotationsCurrent(Me.mIndAnnCur).index2).partsCollection(Me.mAnnotationsCurrent(Me.mIndAnnCur).index3).pointsCollection(Me.mAnnotationsCurrent(Me.mIndAnnCur).index4), XsdMap.pntType)
                    Dim coord As New FunctionsCoord.CartMeters(CDbl(annotationObject.x), CDbl(annotationObject.y), 0.0R)
                    Dim movedCoord As FunctionsCoord.CartMeters = Me.MoveCartMeters(coord, deltaX, deltaY, atZoomFact)
                    If (Not IsNothing(movedCoord.ProjectionInverse(Me.mMapDatum, Me.mMap.projectionPreset.projection))) Then
                        annotationObject.x = CType(movedCoord.X, Decimal)
                        annotationObject.y = CType(movedCoord.Y, Decimal)
                    End If
                    FunctionsVect.SetVectBounds(Me.mMap)
                    Me.mFlModMap = True
                    moved(0) = True

                Case AnnotationType.polygon
                    ' Whole polygons move the same way as polylines, part by part and point by
                    ' point.
                    For IndPart As Integer = 0 To Me.mMap.vect.themeCollection(Me.mAnnotationsCurrent(Me.mIndAnnCur).index1).polygonsCollection(Me.mAnnotationsCurrent(Me.mIndAnnCur).index2).partsCollection.Count - 1
                        For IndPoint As Integer = 0 To Me.mMap.vect.themeCollection(Me.mAnnotationsCurrent(Me.mIndAnnCur).index1).polygonsCollection(Me.mAnnotationsCurrent(Me.mIndAnnCur).index2).partsCollection(IndPart).pointsCollection.Count - 1
                            Dim annotationObject As XsdMap.pntType = CType(Me.mMap.vect.themeCollection(Me.mAnnotationsCurrent(Me.mIndAnnCur).index1).polygonsCollection(Me.mAnnotationsCurrent(Me.mIndAnnCur).index2).partsCollection(IndPart).pointsCollection(IndPoint), XsdMap.pntType)
                            Dim coord As New FunctionsCoord.CartMeters(CDbl(annotationObject.x), CDbl(annotationObject.y), 0.0R)
                            Dim movedCoord As FunctionsCoord.CartMeters = Me.MoveCartMeters(coord, deltaX, deltaY, atZoomFact)
                            If (Not IsNothing(movedCoord.ProjectionInverse(Me.mMapDatum, Me.mMap.projectionPreset.projection))) Then
                                annotationObject.x = CType(movedCoord.X, Decimal)
                                annotationObject.y = CType(movedCoord.Y, Decimal)
                            End If
                        Next
                    Next
                    FunctionsVect.SetVectBounds(Me.mMap)
                    Me.mFlModMap = True
                    moved(0) = True

                Case AnnotationType.polygonpoint
                    ' Uses the same index layout as a polyline point: theme, polygon, part, point.
                    Dim annotationObject As XsdMap.pntType = CType(Me.mMap.vect.themeCollection(Me.mAnnotationsCurrent(Me.mIndAnnCur).index1).polygonsCollection(Me.mAnnotationsCurrent(Me.mIndAnnCur).index2).partsCollection(Me.mAnnotationsCurrent(Me.mIndAnnCur).index3).pointsCollection(Me.mAnnotationsCurrent(Me.mIndAnnCur).index4), XsdMap.pntType)
                    Dim coord As New FunctionsCoord.CartMeters(CDbl(annotationObject.x), CDbl(annotationObject.y), 0.0R)
                    Dim movedCoord As FunctionsCoord.CartMeters = Me.MoveCartMeters(coord, deltaX, deltaY, atZoomFact)
                    If (Not IsNothing(movedCoord.ProjectionInverse(Me.mMapDatum, Me.mMap.projectionPreset.projection))) Then
                        annotationObject.x = CType(movedCoord.X, Decimal)
                        annotationObject.y = CType(movedCoord.Y, Decimal)
                        ' The last point of a part is treated as a copy of the first. When point 0
                        ' moves, its new coordinates are written onto the last point so the ring
                        ' stays closed. Example: in a part of 5 points, moving point 0 to (100,
                        ' 200) also sets point 4 to (100, 200).
                        If (Me.mAnnotationsCurrent(Me.mIndAnnCur).index4 = 0) Then
                            ' Index of the last point in this part, that is Count - 1.
                            Dim IndPoint As Integer = Me.mMap.vect.themeCollection(Me.mAnnotationsCurrent(Me.mIndAnnCur).index1).polygonsCollection(Me.mAnnotationsCurrent(Me.mIndAnnCur).index2).partsCollection(Me.mAnnotationsCurrent(Me.mIndAnnCur).index3).pointsCollection.Count - 1
                            ' Copies from point 0, which already holds the values assigned just
                            ' above, so these lines must stay after those assignments.
                            Me.mMap.vect.themeCollection(Me.mAnnotationsCurrent(Me.mIndAnnCur).index1).polygonsCollection(Me.mAnnotationsCurrent(Me.mIndAnnCur).index2).partsCollection(Me.mAnnotationsCurrent(Me.mIndAnnCur).index3).pointsCollection(IndPoint).x = Me.mMap.vect.themeCollection(Me.mAnnotationsCurrent(Me.mIndAnnCur).index1).polygonsCollection(Me.mAnnotationsCurrent(Me.mIndAnnCur).index2).partsCollection(Me.mAnnotationsCurrent(Me.mIndAnnCur).index3).pointsCollection(0).x
                            Me.mMap.vect.themeCollection(Me.mAnnotationsCurrent(Me.mIndAnnCur).index1).polygonsCollection(Me.mAnnotationsCurrent(Me.mIndAnnCur).index2).partsCollection(Me.mAnnotationsCurrent(Me.mIndAnnCur).index3).pointsCollection(IndPoint).y = Me.mMap.vect.themeCollection(Me.mAnnotationsCurrent(Me.mIndAnnCur).index1).polygonsCollection(Me.mAnnotationsCurrent(Me.mIndAnnCur).index2).partsCollection(Me.mAnnotationsCurrent(Me.mIndAnnCur).index3).pointsCollection(0).y
                        End If
                    End If
                    FunctionsVect.SetVectBounds(Me.mMap)
                    Me.mFlModMap = True
                    moved(0) = True

                Case AnnotationType.pie
                    ' index1 is the theme and index2 the pie. The move shifts only the x and y of
                    ' the pie's point.
                    Dim annotationObject As XsdMap.pieType = CType(Me.mMap.vect.themeCollection(Me.mAnnotationsCurrent(Me.mIndAnnCur).index1).piesCollection(Me.mAnnotationsCurrent(Me.mIndAnnCur).index2), XsdMap.pieType)
                    Dim coord As New FunctionsCoord.CartMeters(CDbl(annotationObject.point.x), CDbl(annotationObject.point.y), 0.0R)
                    Dim movedCoord As FunctionsCoord.CartMeters = Me.MoveCartMeters(coord, deltaX, deltaY, atZoomFact)
                    If (Not IsNothing(movedCoord.ProjectionInverse(Me.mMapDatum, Me.mMap.projectionPreset.projection))) Then
                        annotationObject.point.x = CType(movedCoord.X, Decimal)
                        annotationObject.point.y = CType(movedCoord.Y, Decimal)
                    End If
                    FunctionsVect.SetVectBounds(Me.mMap)
                    Me.mFlModMap = True
                    moved(0) = True

                Case AnnotationType.routingstart, AnnotationType.routinginter, AnnotationType.routingend
                    ' Routing points are read from frmMdi.mCooRouting, indexed by index1. The same
                    ' case covers start, intermediate and end points.
                    Dim coord As FunctionsCoord.GeoCoordRad = frmMdi.mCooRouting(Me.mAnnotationsCurrent(Me.mIndAnnCur).index1)
                    Dim movedCoord As FunctionsCoord.GeoCoordRad = Me.MoveCoordinate(coord, App.gGpxDatum, deltaX, deltaY, atZoomFact)
                    ' On success the array entry is replaced by the new coordinate. No modified
                    ' flag, bounds update or undo step is involved.
                    If (Not IsNothing(movedCoord)) Then
                        frmMdi.mCooRouting(Me.mAnnotationsCurrent(Me.mIndAnnCur).index1) = movedCoord
                    End If
                    ' Slot 3 is set even when the move returned Nothing and the entry was left
                    ' unchanged.
                    moved(3) = True

            End Select

            ' Packs the flags into the returned tuple in slot order.
            MoveSingleObject = (moved(0), moved(1), moved(2), moved(3))

        Catch ex As Exception
            ' Any failure, including an out-of-range index or a Double such as NaN that cannot be
            ' converted to Decimal, is passed to App.FatalError. End then terminates the whole
            ' application.
            App.FatalError((New ErrorMessage(ex)))
            End

        End Try

    End Function

#End Region


End Class
