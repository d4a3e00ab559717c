' Shifts map coordinates by a pixel offset, and sets, clears or toggles the selection state of the
' objects the map form holds. MoveCoordinate and MoveCartMeters both convert a coordinate to a
' screen pixel with LDistToPix, add the offset, and convert back with LPixToDist. MoveCoordinate
' also wraps that round trip in a datum conversion and a forward and inverse projection through
' mMapDatum and the map's projection. Both change the shared field mZoomFact for the duration of
' the call and restore it in a Finally block. ObjSelectAll and ObjInvSelection walk the same
' collections: indexed maps and GPX indexes, GPX files, toponyms, photos, and the map's vector
' icons, comments and theme shapes. They report which categories they wrote to through a
' five-Boolean tuple.
Option Strict On
Option Explicit On

Imports System.Drawing.Drawing2D
Imports System.Windows.Forms.VisualStyles.VisualStyleElement
Imports Cartography
Imports Cartography.PaintElement
Imports OkMap.Layout
Imports WeifenLuo.WinFormsUI.Docking
Imports WinForm
Imports Functions = Cartography.Functions

Partial Public Class frmMap

   Inherits DockContent

   ''' <summary>
   ''' Returns the input coordinate moved by deltaX, deltaY pixels, in the same datum it came in.
   ''' The atZoomFact flag decides whether the current zoom factor or a factor of 1 is in effect
   ''' during the pixel conversions.
   ''' </summary>
   Private Function MoveCoordinate(geoCoordRad As FunctionsCoord.GeoCoordRad, datum As XsdDatums.datumType, deltaX As Integer, deltaY As Integer, atZoomFact As Boolean) As FunctionsCoord.GeoCoordRad
      ' Assigning to the function name first makes the unchanged input the result if any later
      ' step throws.
      MoveCoordinate = geoCoordRad
      ' Saved so the Finally block can put back the form-wide zoom factor whatever happens.
      Dim lMZoomFact As Double = mZoomFact
      Try
         ' When atZoomFact is False, mZoomFact is forced to 1 while the pixel conversions below
         ' run, instead of keeping the current zoom factor.
         If Not atZoomFact Then
            mZoomFact = 1
         End If
         ' Brings the point into the map's datum first and only then projects it, since
         ' ProjectionForward is given mMapDatum. The result is planar map coordinates in meters.
         Dim cartMet As FunctionsCoord.CartMeters = Functions.ConvDatum(geoCoordRad, datum, mMapDatum) _
                                             .ProjectionForward(mMapDatum, mMap.projectionPreset.projection)
         ' Meters to pixels, so that deltaX and deltaY are applied in screen units.
         Dim pp As Point = LDistToPix(cartMet)
         ' Positive deltaX moves right and positive deltaY moves down, following the Point pixel
         ' axes.
         pp = New Point(pp.X + deltaX, pp.Y + deltaY)
         ' Reverses the forward path step by step: pixels to meters, a new CartMeters with a zero
         ' third component, an inverse projection in the map datum, then a conversion from
         ' mMapDatum back to the caller's datum. For example, deltaX = 10 and deltaY = 0 returns,
         ' in the caller's datum, the spot that lies 10 pixels to the right on the map.
         MoveCoordinate = Functions.ConvDatum(New FunctionsCoord.CartMeters(LPixToDist(pp).X,
                                                                                           LPixToDist(pp).Y, 0).ProjectionInverse(mMapDatum,
                                                     mMap.projectionPreset.projection),
                                                     mMapDatum, datum)
      Catch ex As Exception
         ' Any failure in conversion or projection yields the unchanged input coordinate. The
         ' Finally block still runs before the return completes.
         Return MoveCoordinate
      Finally
         ' Restores the saved zoom factor on success and on failure, so a call with atZoomFact
         ' False does not leave mZoomFact at 1.
         mZoomFact = lMZoomFact
      End Try
      Return MoveCoordinate
   End Function

   ''' <summary>
   ''' Same pixel-offset round trip as MoveCoordinate, but for values already in planar map meters,
   ''' so no datum conversion or projection is involved.
   ''' </summary>
   Private Function MoveCartMeters(cartMeters As FunctionsCoord.CartMeters, deltaX As Integer, deltaY As Integer, atZoomFact As Boolean) As FunctionsCoord.CartMeters
      ' The unchanged input is the fallback result if the conversion throws.
      MoveCartMeters = cartMeters
      Dim lmZoomFact As Double = mZoomFact
      Try
         ' The zoom factor is forced to 1 for the conversions when atZoomFact is False, as in
         ' MoveCoordinate.
         If Not atZoomFact Then
            mZoomFact = 1
         End If
         ' Meters to pixels, so the offset is added in screen units.
         Dim pp As Point = LDistToPix(cartMeters)
         pp = New Point(pp.X + deltaX, pp.Y + deltaY)
         ' The third component of the result is set to 0 rather than taken from the input.
         MoveCartMeters = New FunctionsCoord.CartMeters(LPixToDist(pp).X, LPixToDist(pp).Y, 0)
      Catch ex As Exception
         Return MoveCartMeters
      Finally
         ' Puts the caller's zoom factor back on both the normal and the exception path.
         mZoomFact = lmZoomFact
      End Try
      Return MoveCartMeters
   End Function

   ''' <summary>
   ''' Select all object
   ''' </summary>
   Private Function ObjSelectAll(Optional lTrue As Boolean = False) As (Boolean, Boolean, Boolean, Boolean, Boolean)
      ' Each flag records whether at least one object of its category was written, whatever value
      ' lTrue has. The flags say nothing about the final selection state. Calling with no argument
      ' writes False at object level, which clears the selection.
      Dim lMapSelected As Boolean = False
      Dim lVectSelected As Boolean = False
      Dim lToponymSelected As Boolean = False
      Dim lPhotoSelected As Boolean = False
      Dim lVectOptSelected As Boolean = False
      Try
         ' Only the indexed map and indexed GPX collections are tested for Nothing before use.
         If Not IsNothing(App.gIndexedMaps) Then
            For i As Integer = 0 To App.gIndexedMaps.indexedMapCollection.Count - 1
               App.gIndexedMaps.indexedMapCollection(i).selected = lTrue
               lMapSelected = True
            Next
         End If
         ' Indexed GPX entries report through the same first flag as indexed maps.
         If Not IsNothing(App.gIndexedGpxs) Then
            For i As Integer = 0 To App.gIndexedGpxs.indexedGpxCollection.Count - 1
               App.gIndexedGpxs.indexedGpxCollection(i).selected = lTrue
               lMapSelected = True
            Next
         End If

         ' Within each GPX file, waypoints, routes and tracks are set to lTrue at object level.
         For files As Integer = 0 To App.gGpxs.gpxFileCollection.Count - 1
            'Waypoint
            For pt As Integer = 0 To App.gGpxs.gpxFileCollection(files).gpxs.wptCollection.Count - 1
               App.gGpxs.gpxFileCollection(files).gpxs _
                  .wptCollection(pt).extensions.wptoptions.selected = lTrue
               lVectOptSelected = True
            Next
            'rte
            For rte As Integer = 0 To App.gGpxs.gpxFileCollection(files).gpxs.rteCollection.Count - 1
               App.gGpxs.gpxFileCollection(files).gpxs _
                  .rteCollection(rte).extensions.rteoptions.selected = lTrue
               ' Route points are cleared whatever lTrue is, so selection sits on the route and
               ' not on its points. The flag is raised inside this loop, so a file holding only a
               ' route with zero points gets that route set while the fifth tuple item stays
               ' False.
               For pt As Integer = 0 To App.gGpxs.gpxFileCollection(files).gpxs.rteCollection(rte).rteptCollection.Count - 1
                  App.gGpxs.gpxFileCollection(files).gpxs _
                     .rteCollection(rte).rteptCollection(pt).extensions.wptoptions.selected = False
                  lVectOptSelected = True
               Next
            Next
            'trk
            For trk As Integer = 0 To App.gGpxs.gpxFileCollection(files).gpxs.trkCollection.Count - 1
               App.gGpxs.gpxFileCollection(files).gpxs _
                  .trkCollection(trk).extensions.trkoptions.selected = lTrue
               ' Track points in every segment are cleared the same way. Only a track with at
               ' least one point raises the flag.
               For seg As Integer = 0 To App.gGpxs.gpxFileCollection(files).gpxs.trkCollection(trk).trksegCollection.Count - 1
                  For pt As Integer = 0 To App.gGpxs.gpxFileCollection(files).gpxs _
                     .trkCollection(trk).trksegCollection(seg).trkptCollection.Count - 1
                     App.gGpxs.gpxFileCollection(files).gpxs _
                        .trkCollection(trk).trksegCollection(seg).trkptCollection(pt).extensions.wptoptions.selected = False
                     lVectOptSelected = True
                  Next
               Next
            Next
         Next

         ' Toponyms are set per item across every loaded toponym file.
         For files As Integer = 0 To App.gToponyms.toponymFileCollection.Count - 1
            For toponym As Integer = 0 To App.gToponyms.toponymFileCollection(files).toponyms.toponymCollection.Count - 1
               App.gToponyms.toponymFileCollection(files).toponyms.toponymCollection(toponym).selected = lTrue
               lToponymSelected = True
            Next
         Next

         ' Photos are handled like toponyms: each item in each file gets lTrue and raises the
         ' photo flag.
         For files As Integer = 0 To App.gPhotos.photoFileCollection.Count - 1
            For photo As Integer = 0 To App.gPhotos.photoFileCollection(files).photos.photoCollection.Count - 1
               App.gPhotos.photoFileCollection(files).photos.photoCollection(photo).selected = lTrue
               lPhotoSelected = True
            Next
         Next

         ' Icons and comments belong to the map's own vector data and report through the second
         ' flag.
         For icon As Integer = 0 To mMap.vect.iconCollection.Count - 1
            mMap.vect.iconCollection(icon).selected = lTrue
            lVectSelected = True
         Next
         For comment As Integer = 0 To mMap.vect.commentCollection.Count - 1
            mMap.vect.commentCollection(comment).selected = lTrue
            lVectSelected = True
         Next
         ' Each theme is walked one shape type at a time.
         For thm As Integer = 0 To mMap.vect.themeCollection.Count - 1
            'Points
            For pt As Integer = 0 To mMap.vect.themeCollection(thm).pointsCollection.Count - 1
               mMap.vect.themeCollection(thm).pointsCollection(pt).selected = lTrue
               lVectSelected = True
            Next
            'MultiPoints
            For multipoint As Integer = 0 To mMap.vect.themeCollection(thm).multiPointsCollection.Count - 1
               mMap.vect.themeCollection(thm).multiPointsCollection(multipoint).selected = lTrue
               ' Member points of a multipoint are cleared. Only a multipoint with at least one
               ' member point raises lVectSelected.
               For pt As Integer = 0 To mMap.vect.themeCollection(thm).multiPointsCollection(multipoint).pointsCollection.Count - 1
                  mMap.vect.themeCollection(thm).multiPointsCollection(multipoint).pointsCollection(pt).selected = False
                  lVectSelected = True
               Next
            Next
            'PolyLines
            For polyline As Integer = 0 To mMap.vect.themeCollection(thm).polyLinesCollection.Count - 1
               mMap.vect.themeCollection(thm).polyLinesCollection(polyline).selected = lTrue
               ' The points of each polyline part are cleared, leaving the selection on the
               ' polyline itself. The flag is raised only from inside the innermost loop.
               For parts As Integer = 0 To mMap.vect.themeCollection(thm).polyLinesCollection(polyline).partsCollection.Count - 1
                  For pt As Integer = 0 To mMap.vect.themeCollection(thm).polyLinesCollection(polyline).partsCollection(parts).Count - 1
                     mMap.vect.themeCollection(thm).polyLinesCollection(polyline).partsCollection(parts).pointsCollection(pt).selected = False
                     lVectSelected = True
                  Next
               Next
            Next
            'Polygons
            For polygon As Integer = 0 To mMap.vect.themeCollection(thm).polygonsCollection.Count - 1
               ' Polygons follow the polyline pattern: the object is set to lTrue and every part's
               ' points are cleared.
               mMap.vect.themeCollection(thm).polygonsCollection(polygon).selected = lTrue
               For parts As Integer = 0 To mMap.vect.themeCollection(thm).polygonsCollection(polygon).partsCollection.Count - 1
                  For pt As Integer = 0 To mMap.vect.themeCollection(thm).polygonsCollection(polygon).partsCollection(parts).Count - 1
                     mMap.vect.themeCollection(thm).polygonsCollection(polygon).partsCollection(parts).pointsCollection(pt).selected = False
                     lVectSelected = True
                  Next
               Next
            Next
            'Pies
            For pies As Integer = 0 To mMap.vect.themeCollection(thm).piesCollection.Count - 1
               ' Pies have no sub-points, so each one raises the flag directly.
               mMap.vect.themeCollection(thm).piesCollection(pies).selected = lTrue
               lVectSelected = True
            Next
         Next

         ' Tuple order is map, vector, toponym, photo, then GPX options.
         Return (lMapSelected, lVectSelected, lToponymSelected, lPhotoSelected, lVectOptSelected)
      Catch ex As Exception
         ' Any exception is passed to App.FatalError, and the End statement after it stops the
         ' application, so a failure never returns to the caller.
         App.FatalError(New ErrorMessage(ex))
         End
      End Try
   End Function
   ''' <summary>
   ''' Inverts the selection of the objects (select the unselected)
   ''' </summary>
   Private Function ObjInvSelection() As (Boolean, Boolean, Boolean, Boolean, Boolean)
      ' These flags mean the same as in ObjSelectAll, but here each top-level object raises its
      ' flag in its own loop, even when it has no sub-points.
      Dim lMapSelected As Boolean = False
      Dim lVectSelected As Boolean = False
      Dim lToponymSelected As Boolean = False
      Dim lPhotoSelected As Boolean = False
      Dim lVectOptSelected As Boolean = False
      Try
         If Not IsNothing(App.gIndexedMaps) Then
            For i As Integer = 0 To App.gIndexedMaps.indexedMapCollection.Count - 1
               ' Indexed maps and GPX indexes are flipped without a Nothing test.
               If App.gIndexedMaps.indexedMapCollection(i).selected Then
                  App.gIndexedMaps.indexedMapCollection(i).selected = False
               Else
                  App.gIndexedMaps.indexedMapCollection(i).selected = True
               End If
               lMapSelected = True
            Next
         End If
         If Not IsNothing(App.gIndexedGpxs) Then
            For i As Integer = 0 To App.gIndexedGpxs.indexedGpxCollection.Count - 1
               If App.gIndexedGpxs.indexedGpxCollection(i).selected Then
                  App.gIndexedGpxs.indexedGpxCollection(i).selected = False
               Else
                  App.gIndexedGpxs.indexedGpxCollection(i).selected = True
               End If
               lMapSelected = True
            Next
         End If

         ' Every GPX waypoint, route and track has its object-level selection flipped.
         For files As Integer = 0 To App.gGpxs.gpxFileCollection.Count - 1
            'Waypoint
            For pt As Integer = 0 To App.gGpxs.gpxFileCollection(files).gpxs.wptCollection.Count - 1
               ' A selected value that is Nothing fails the first test and falls to the Else
               ' branch, so an unset item becomes selected. True becomes False, and False becomes
               ' True.
               If Not IsNothing(App.gGpxs.gpxFileCollection(files).gpxs _
                  .wptCollection(pt).extensions.wptoptions.selected) AndAlso
                  App.gGpxs.gpxFileCollection(files).gpxs _
                  .wptCollection(pt).extensions.wptoptions.selected Then
                  App.gGpxs.gpxFileCollection(files).gpxs _
                     .wptCollection(pt).extensions.wptoptions.selected = False
               Else
                  App.gGpxs.gpxFileCollection(files).gpxs _
                     .wptCollection(pt).extensions.wptoptions.selected = True
               End If
               lVectOptSelected = True
            Next
            'rte
            For rte As Integer = 0 To App.gGpxs.gpxFileCollection(files).gpxs.rteCollection.Count - 1
               If Not IsNothing(App.gGpxs.gpxFileCollection(files).gpxs _
                  .rteCollection(rte).extensions.rteoptions.selected) AndAlso
                  App.gGpxs.gpxFileCollection(files).gpxs _
                  .rteCollection(rte).extensions.rteoptions.selected Then
                  App.gGpxs.gpxFileCollection(files).gpxs _
                     .rteCollection(rte).extensions.rteoptions.selected = False
               Else
                  App.gGpxs.gpxFileCollection(files).gpxs _
                     .rteCollection(rte).extensions.rteoptions.selected = True
               End If
               ' Route points are cleared rather than inverted, so after inversion the selection
               ' lives only on the route object.
               For pt As Integer = 0 To App.gGpxs.gpxFileCollection(files).gpxs.rteCollection(rte).rteptCollection.Count - 1
                  App.gGpxs.gpxFileCollection(files).gpxs _
                     .rteCollection(rte).rteptCollection(pt).extensions.wptoptions.selected = False
               Next
               ' Placed after the point loop, so a route with no points still raises the flag,
               ' unlike in ObjSelectAll.
               lVectOptSelected = True
            Next
            'trk
            For trk As Integer = 0 To App.gGpxs.gpxFileCollection(files).gpxs.trkCollection.Count - 1
               If Not IsNothing(App.gGpxs.gpxFileCollection(files).gpxs _
                  .trkCollection(trk).extensions.trkoptions.selected) AndAlso
                  App.gGpxs.gpxFileCollection(files).gpxs _
                  .trkCollection(trk).extensions.trkoptions.selected Then
                  App.gGpxs.gpxFileCollection(files).gpxs _
                     .trkCollection(trk).extensions.trkoptions.selected = False
               Else
                  App.gGpxs.gpxFileCollection(files).gpxs _
                     .trkCollection(trk).extensions.trkoptions.selected = True
               End If
               ' Track points are cleared in every segment, not flipped.
               For seg As Integer = 0 To App.gGpxs.gpxFileCollection(files).gpxs.trkCollection(trk).trksegCollection.Count - 1
                  For pt As Integer = 0 To App.gGpxs.gpxFileCollection(files).gpxs _
                     .trkCollection(trk).trksegCollection(seg).trkptCollection.Count - 1
                     App.gGpxs.gpxFileCollection(files).gpxs _
                        .trkCollection(trk).trksegCollection(seg).trkptCollection(pt).extensions.wptoptions.selected = False
                  Next
               Next
               ' Raised once per track, regardless of how many points it has.
               lVectOptSelected = True
            Next
         Next

         ' Toponyms, photos, icons, comments and theme shapes below all use the same flip, in
         ' which Nothing becomes selected.
         For files As Integer = 0 To App.gToponyms.toponymFileCollection.Count - 1
            For toponym As Integer = 0 To App.gToponyms.toponymFileCollection(files).toponyms.toponymCollection.Count - 1
               If Not IsNothing(App.gToponyms.toponymFileCollection(files).toponyms.toponymCollection(toponym).selected) AndAlso
                  App.gToponyms.toponymFileCollection(files).toponyms.toponymCollection(toponym).selected Then
                  App.gToponyms.toponymFileCollection(files).toponyms.toponymCollection(toponym).selected = False
               Else
                  App.gToponyms.toponymFileCollection(files).toponyms.toponymCollection(toponym).selected = True
               End If
               lToponymSelected = True
            Next
         Next

         ' Each photo in each file is flipped and raises the photo flag.
         For files As Integer = 0 To App.gPhotos.photoFileCollection.Count - 1
            For photo As Integer = 0 To App.gPhotos.photoFileCollection(files).photos.photoCollection.Count - 1
               If Not IsNothing(App.gPhotos.photoFileCollection(files).photos.photoCollection(photo).selected) AndAlso
                  App.gPhotos.photoFileCollection(files).photos.photoCollection(photo).selected Then
                  App.gPhotos.photoFileCollection(files).photos.photoCollection(photo).selected = False
               Else
                  App.gPhotos.photoFileCollection(files).photos.photoCollection(photo).selected = True
               End If
               lPhotoSelected = True
            Next
         Next

         ' Icons and comments are flipped and report through the vector flag.
         For icon As Integer = 0 To mMap.vect.iconCollection.Count - 1
            If Not IsNothing(mMap.vect.iconCollection(icon).selected) AndAlso
                mMap.vect.iconCollection(icon).selected Then
               mMap.vect.iconCollection(icon).selected = False
            Else
               mMap.vect.iconCollection(icon).selected = True
            End If
            lVectSelected = True
         Next
         For comment As Integer = 0 To mMap.vect.commentCollection.Count - 1
            If Not IsNothing(mMap.vect.commentCollection(comment).selected) AndAlso
               mMap.vect.commentCollection(comment).selected Then
               mMap.vect.commentCollection(comment).selected = False
            Else
               mMap.vect.commentCollection(comment).selected = True
            End If
            lVectSelected = True
         Next
         ' For theme shapes, the shape itself is flipped and any member or part points are
         ' cleared.
         For thm As Integer = 0 To mMap.vect.themeCollection.Count - 1
            'Points
            For pt As Integer = 0 To mMap.vect.themeCollection(thm).pointsCollection.Count - 1
               If Not IsNothing(mMap.vect.themeCollection(thm).pointsCollection(pt).selected) AndAlso
                  mMap.vect.themeCollection(thm).pointsCollection(pt).selected Then
                  mMap.vect.themeCollection(thm).pointsCollection(pt).selected = False
               Else
                  mMap.vect.themeCollection(thm).pointsCollection(pt).selected = True
               End If
               lVectSelected = True
            Next
            'MultiPoints
            For multipoint As Integer = 0 To mMap.vect.themeCollection(thm).multiPointsCollection.Count - 1
               ' For example, a selected multipoint with two selected member points ends
               ' unselected with both points cleared. An unselected one ends selected, with its
               ' points also cleared.
               If Not IsNothing(mMap.vect.themeCollection(thm).multiPointsCollection(multipoint).selected) AndAlso
                  mMap.vect.themeCollection(thm).multiPointsCollection(multipoint).selected Then
                  mMap.vect.themeCollection(thm).multiPointsCollection(multipoint).selected = False
               Else
                  mMap.vect.themeCollection(thm).multiPointsCollection(multipoint).selected = True
               End If
               For pt As Integer = 0 To mMap.vect.themeCollection(thm).multiPointsCollection(multipoint).pointsCollection.Count - 1
                  mMap.vect.themeCollection(thm).multiPointsCollection(multipoint).pointsCollection(pt).selected = False
               Next
               ' Raised per multipoint, outside the member loop.
               lVectSelected = True
            Next
            'PolyLines
            For polyline As Integer = 0 To mMap.vect.themeCollection(thm).polyLinesCollection.Count - 1
               If Not IsNothing(mMap.vect.themeCollection(thm).polyLinesCollection(polyline).selected) AndAlso
                  mMap.vect.themeCollection(thm).polyLinesCollection(polyline).selected Then
                  mMap.vect.themeCollection(thm).polyLinesCollection(polyline).selected = False
               Else
                  mMap.vect.themeCollection(thm).polyLinesCollection(polyline).selected = True
               End If
               ' Every part's points are cleared whatever the polyline's new state is.
               For parts As Integer = 0 To mMap.vect.themeCollection(thm).polyLinesCollection(polyline).partsCollection.Count - 1
                  For pt As Integer = 0 To mMap.vect.themeCollection(thm).polyLinesCollection(polyline).partsCollection(parts).pointsCollection.Count - 1
                     mMap.vect.themeCollection(thm).polyLinesCollection(polyline).partsCollection(parts).pointsCollection(pt).selected = False
                  Next
               Next
               lVectSelected = True
            Next
            'Polygons
            For polygon As Integer = 0 To mMap.vect.themeCollection(thm).polygonsCollection.Count - 1
               If Not IsNothing(mMap.vect.themeCollection(thm).polygonsCollection(polygon).selected) AndAlso
                  mMap.vect.themeCollection(thm).polygonsCollection(polygon).selected Then
                  mMap.vect.themeCollection(thm).polygonsCollection(polygon).selected = False
               Else
                  mMap.vect.themeCollection(thm).polygonsCollection(polygon).selected = True
               End If
               ' Polygon part points are cleared in the same way as polyline points.
               For parts As Integer = 0 To mMap.vect.themeCollection(thm).polygonsCollection(polygon).partsCollection.Count - 1
                  For pt As Integer = 0 To mMap.vect.themeCollection(thm).polygonsCollection(polygon).partsCollection(parts).pointsCollection.Count - 1
                     mMap.vect.themeCollection(thm).polygonsCollection(polygon).partsCollection(parts).pointsCollection(pt).selected = False
                  Next
               Next
               lVectSelected = True
            Next
            'Pies
            For pies As Integer = 0 To mMap.vect.themeCollection(thm).piesCollection.Count - 1
               ' Pies are flipped like the other shapes but have no sub-points to clear.
               If Not IsNothing(mMap.vect.themeCollection(thm).piesCollection(pies).selected) AndAlso
                  mMap.vect.themeCollection(thm).piesCollection(pies).selected Then
                  mMap.vect.themeCollection(thm).piesCollection(pies).selected = False
               Else
                  mMap.vect.themeCollection(thm).piesCollection(pies).selected = True
               End If
               lVectSelected = True
            Next
         Next
         ' Same tuple order as ObjSelectAll: map, vector, toponym, photo, GPX options.
         Return (lMapSelected, lVectSelected, lToponymSelected, lPhotoSelected, lVectOptSelected)
      Catch ex As Exception
         ' A failure is fatal here too: FatalError is called, then End stops the application.
         App.FatalError(New ErrorMessage(ex))
         End
      End Try
   End Function
End Class
