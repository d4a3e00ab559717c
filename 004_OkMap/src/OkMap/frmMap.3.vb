' Clears the selected flag on map objects held by the form's own map and by the application-wide
' indexed-map, GPX and toponym lists. ObjUnselectAll walks each collection from container down to
' member points and sets selected to False, leaving the objects themselves in place. It reads the
' shared App globals and the form's mMap field. Any exception during the walk is reported through
' App.FatalError and then ends the application.
#Region " Imports "

Imports System
Imports System.Windows.Forms
Imports Cartography.Tiles
Imports Cartography.Geodesy
Imports Cartography.Shapefile
Imports Cartography.Projection

#End Region

Namespace OkMap
Partial Friend Class frmMap
    Inherits WeifenLuo.WinFormsUI.Docking.DockContent

#Region " Attributes "

    ''' <summary>
    ''' The map shown by this form; ObjUnselectAll reads it as Cartography.XsdMap.mapType to reach
    ''' the icon, comment and theme collections under vect.
    ''' </summary>
    Friend mMap As Cartography.XsdMap.map

#End Region

#Region " Methods "

    ''' <summary>
    ''' Clears flags at every nesting level it visits, so both a container and its points are reset;
    ''' for example, a route and each of its route points.
    ''' </summary>
    Private Sub ObjUnselectAll()
        Try
            Dim i, nf As Integer
            ' The indexed-map list may be Nothing, so this loop runs only when it exists; the GPX
            ' and toponym lists below are used without that test.
            If Not IsNothing(App.gIndexedMaps) Then
                For nf = 0 To App.gIndexedMaps.indexedMapCollection.Count - 1
                    App.gIndexedMaps.indexedMapCollection(nf).selected = False
                Next
            End If
            ' Each For runs from 0 to Count - 1, so an empty collection gives 0 To -1 and is
            ' skipped; a file with 3 waypoints visits i = 0, 1, 2.
            For nf = 0 To App.gGpxs.gpxFileCollection.Count - 1
                ' A waypoint's selection lives in its wptoptions extension, cast to
                ' wptoptionsType, not on the waypoint element itself.
                For i = 0 To CType(App.gGpxs.gpxFileCollection(nf).gpxs, Cartography.XsdGpx.gpxType).wptCollection.Count - 1
                    CType(CType(App.gGpxs.gpxFileCollection(nf).gpxs, Cartography.XsdGpx.gpxType).wptCollection(i).extensions.wptoptions, Cartography.XsdGpxOkmap.wptoptionsType).selected = False
                Next
                ' The route's own flag is in rteoptions; it is cleared even when the route has no
                ' points.
                For i = 0 To CType(App.gGpxs.gpxFileCollection(nf).gpxs, Cartography.XsdGpx.gpxType).rteCollection.Count - 1
                    CType(CType(App.gGpxs.gpxFileCollection(nf).gpxs, Cartography.XsdGpx.gpxType).rteCollection(i).extensions.rteoptions, Cartography.XsdGpxOkmap.rteoptionsType).selected = False
                    For j As Integer = 0 To CType(App.gGpxs.gpxFileCollection(nf).gpxs, Cartography.XsdGpx.gpxType).rteCollection(i).rteptCollection.Count - 1
                        CType(CType(App.gGpxs.gpxFileCollection(nf).gpxs, Cartography.XsdGpx.gpxType).rteCollection(i).rteptCollection(j).extensions.wptoptions, Cartography.XsdGpxOkmap.wptoptionsType).selected = False
                    Next
                Next
                ' Track selection sits in trkoptions; inside the track only the points of each
                ' segment are cleared, because segments carry no flag here.
                For i = 0 To CType(App.gGpxs.gpxFileCollection(nf).gpxs, Cartography.XsdGpx.gpxType).trkCollection.Count - 1
                    CType(CType(App.gGpxs.gpxFileCollection(nf).gpxs, Cartography.XsdGpx.gpxType).trkCollection(i).extensions.trkoptions, Cartography.XsdGpxOkmap.trkoptionsType).selected = False
                    For j As Integer = 0 To CType(App.gGpxs.gpxFileCollection(nf).gpxs, Cartography.XsdGpx.gpxType).trkCollection(i).trksegCollection.Count - 1
                        For k As Integer = 0 To CType(App.gGpxs.gpxFileCollection(nf).gpxs, Cartography.XsdGpx.gpxType).trkCollection(i).trksegCollection(j).trkptCollection.Count - 1
                            CType(CType(App.gGpxs.gpxFileCollection(nf).gpxs, Cartography.XsdGpx.gpxType).trkCollection(i).trksegCollection(j).trkptCollection(k).extensions.wptoptions, Cartography.XsdGpxOkmap.wptoptionsType).selected = False
                        Next
                    Next
                Next
            Next
            ' Toponym entries hold selected directly, so no extension cast is needed.
            For nf = 0 To App.gToponyms.toponymFileCollection.Count - 1
                For i = 0 To CType(App.gToponyms.toponymFileCollection(nf).toponyms, Cartography.XsdToponyms.toponymsType).toponymCollection.Count - 1
                    CType(App.gToponyms.toponymFileCollection(nf).toponyms, Cartography.XsdToponyms.toponymsType).toponymCollection(i).selected = False
                Next
            Next
            ' Icons and comments come from this form's map only, not from any global list.
            For i = 0 To CType(mMap, Cartography.XsdMap.mapType).vect.iconCollection.Count - 1
                CType(mMap, Cartography.XsdMap.mapType).vect.iconCollection(i).selected = False
            Next
            For i = 0 To CType(mMap, Cartography.XsdMap.mapType).vect.commentCollection.Count - 1
                CType(mMap, Cartography.XsdMap.mapType).vect.commentCollection(i).selected = False
            Next
            ' Each theme is cleared per geometry kind: single points, multi-points, polylines,
            ' polygons and pies.
            For nf = 0 To CType(mMap, Cartography.XsdMap.mapType).vect.themeCollection.Count - 1
                For i = 0 To CType(mMap, Cartography.XsdMap.mapType).vect.themeCollection(nf).pointsCollection.Count - 1
                    CType(mMap, Cartography.XsdMap.mapType).vect.themeCollection(nf).pointsCollection(i).selected = False
                Next
                ' A multi-point is cleared both as a whole and for each of its member points.
                For i = 0 To CType(mMap, Cartography.XsdMap.mapType).vect.themeCollection(nf).multiPointsCollection.Count - 1
                    CType(mMap, Cartography.XsdMap.mapType).vect.themeCollection(nf).multiPointsCollection(i).selected = False
                    For j As Integer = 0 To CType(mMap, Cartography.XsdMap.mapType).vect.themeCollection(nf).multiPointsCollection(i).pointsCollection.Count - 1
                        CType(mMap, Cartography.XsdMap.mapType).vect.themeCollection(nf).multiPointsCollection(i).pointsCollection(j).selected = False
                    Next
                Next
                ' Polylines and polygons are cleared as a whole, then for the points of each part.
                For i = 0 To CType(mMap, Cartography.XsdMap.mapType).vect.themeCollection(nf).polyLinesCollection.Count - 1
                    CType(mMap, Cartography.XsdMap.mapType).vect.themeCollection(nf).polyLinesCollection(i).selected = False
                    For j As Integer = 0 To CType(mMap, Cartography.XsdMap.mapType).vect.themeCollection(nf).polyLinesCollection(i).partsCollection.Count - 1
                        For k As Integer = 0 To CType(mMap, Cartography.XsdMap.mapType).vect.themeCollection(nf).polyLinesCollection(i).partsCollection(j).Count - 1
                            CType(mMap, Cartography.XsdMap.mapType).vect.themeCollection(nf).polyLinesCollection(i).partsCollection(j).pointsCollection(k).selected = False
                        Next
                    Next
                Next
                For i = 0 To CType(mMap, Cartography.XsdMap.mapType).vect.themeCollection(nf).polygonsCollection.Count - 1
                    CType(mMap, Cartography.XsdMap.mapType).vect.themeCollection(nf).polygonsCollection(i).selected = False
                    For j As Integer = 0 To CType(mMap, Cartography.XsdMap.mapType).vect.themeCollection(nf).polygonsCollection(i).partsCollection.Count - 1
                        For k As Integer = 0 To CType(mMap, Cartography.XsdMap.mapType).vect.themeCollection(nf).polygonsCollection(i).partsCollection(j).Count - 1
                            CType(mMap, Cartography.XsdMap.mapType).vect.themeCollection(nf).polygonsCollection(i).partsCollection(j).pointsCollection(k).selected = False
                        Next
                    Next
                Next
                ' Pies have no nested points, so only their own flag is reset.
                For i = 0 To CType(mMap, Cartography.XsdMap.mapType).vect.themeCollection(nf).piesCollection.Count - 1
                    CType(mMap, Cartography.XsdMap.mapType).vect.themeCollection(nf).piesCollection(i).selected = False
                Next
            Next
        Catch ex As Exception
            ' The exception is wrapped in an ErrorMessage for App.FatalError. End then stops the
            ' process, so a half-finished clearing never returns to the caller.
            Dim fatal As New WinForm.ErrorMessage(ex)
            Call App.FatalError(fatal)
            End
        End Try
    End Sub

#End Region

End Class
End Namespace
