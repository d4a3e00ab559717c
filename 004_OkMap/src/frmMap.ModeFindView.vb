' Handles the map window's Mode, Find and View menu commands. Most handlers flip a display flag on
' mView, or open a coordinate or search window, then refresh the MDI menu through
' frmMdi.SetMenuMdi(True) and call DrawLayers with seven Boolean flags that choose which layers to
' redraw. Any exception goes to App.FatalError and then End stops the program, so no handler
' recovers from an error. The find point in App.gGeoCoordFind is stored in App.gGpxDatum and
' converted to the map datum only while the dialog uses it. The map-search handlers build a probe
' point from the map's metadata bounds in degrees, convert it to radians, and give it to a
' floating frmMdiMapsList.
Imports System.Math
Imports Cartography
Imports Cartography.FunctionsCoord
Imports WeifenLuo.WinFormsUI.Docking
Imports WinForm
Imports Functions = Cartography.Functions

Partial Public Class frmMap
    Inherits DockContent

#Region "Declarations"

    ' mnu variabili

#End Region

#Region "Methods"

#Region "MenuViewMap"

    ''' <summary>
    ''' Toggles the lock on map objects. No layer is redrawn: only the menu check state and the
    ''' status-bar lock and auto-info indicator are refreshed.
    ''' </summary>
    Friend Sub mnuModeLockObjOnMap()
        Try
            ' lock objects on map
            mView.LockObjOnMapChecked = Not mView.LockObjOnMapChecked

        Catch ex As Exception
            ' End stops the whole application right after the error is reported, so a failed
            ' toggle is never retried or rolled back.
            App.FatalError(New ErrorMessage(ex))
            End
        Finally
            ' set
            frmMdi.SetMenuMdi(True)
            frmMdi.StatusBarMapAutoInfoObjLock()
        End Try
    End Sub

    ''' <summary>
    ''' Toggles auto info the same way as the object lock and refreshes the same shared status-bar
    ''' indicator.
    ''' </summary>
    Friend Sub mnuModeAutoInfo()
        Try
            ' auto info
            mView.AutoInfoChecked = Not mView.AutoInfoChecked

        Catch ex As Exception
            App.FatalError(New ErrorMessage(ex))
            End
        Finally
            ' set
            frmMdi.SetMenuMdi(True)
            frmMdi.StatusBarMapAutoInfoObjLock()
        End Try
    End Sub

    ''' <summary>
    ''' Brings every status-bar section, the menu and the file manager up to date with the current
    ''' map, then redraws the map.
    ''' </summary>
    Friend Sub mnuModeRefresh()
        Try
            ' refresh mode
            frmMdi.StatusbarMapTooltip()

            ' status bar gpx
            frmMdi.StatusBarGpx()

            ' status bar top
            frmMdi.StatusBarTop()

            ' status bar photo
            frmMdi.StatusBarPho()

            ' menu
            frmMdi.SetMenuMdi(True)

            ' refresh
            frmMdi.RefreshFileManager()
            ' Passing True for all seven flags redraws every layer. The single-flag handlers below
            ' pass only the fifth flag for GPX objects or only the sixth for north, scale, georef
            ' and the find reset.
            DrawLayers(picImage, True, True, True, True, True, True, True)

        Catch ex As Exception
            App.FatalError(New ErrorMessage(ex))
            End
        End Try
    End Sub

    ''' <summary>
    ''' Opens the coordinate picker in the map's own datum and projection, and centers the map on
    ''' the point that comes back.
    ''' </summary>
    Friend Sub mnuFindCoordinates()
        Try
            Dim lFrmCoord As New frmSelectCoord
            lFrmCoord.mDatumRif = mMapDatum
            lFrmCoord.mDatumMet = mMapDatum
            lFrmCoord.mProjectionMet = mMap.projectionPreset.projection
            ' Double.MinValue marks "no find point" going into the dialog. The same value is
            ' tested after the dialog to decide whether a coordinate came back.
            If IsNothing(App.gGeoCoordFind) Then
                lFrmCoord.mLongitudeRad = Double.MinValue
                lFrmCoord.mLatitudeRad = Double.MinValue
            Else
                Dim lGeoCoordRad As GeoCoordRad
                ' The stored find point is in the GPX datum, so it is converted to the map datum
                ' before the dialog shows it.
                lGeoCoordRad = Cartography.Functions.ConvDatum(App.gGeoCoordFind, App.gGpxDatum, mMapDatum)
                lFrmCoord.mLongitudeRad = lGeoCoordRad.Longitude
                lFrmCoord.mLatitudeRad = lGeoCoordRad.Latitude
            End If

            lFrmCoord.ShowDialog()

            ' Both values must differ from the marker, so a result with only one value set is
            ' ignored. And evaluates both sides, which is harmless here.
            If Not lFrmCoord.mLongitudeRad = Double.MinValue And Not lFrmCoord.mLatitudeRad = Double.MinValue Then
                ' The point is converted back to the GPX datum before storing, to match the
                ' conversion at the start of this handler. The map itself is centered on the
                ' map-datum values, with altitude 0.
                App.gGeoCoordFind = Cartography.Functions.ConvDatum(New GeoCoordRad(lFrmCoord.mLongitudeRad, lFrmCoord.mLatitudeRad, 0), mMapDatum, App.gGpxDatum)
                CenterMap(New GeoCoordRad(lFrmCoord.mLongitudeRad, lFrmCoord.mLatitudeRad, 0), True)
            End If
        Catch ex As Exception
            App.FatalError(New ErrorMessage(ex))
            End
        Finally
            frmMdi.SetMenuMdi(True)
            ' A full redraw runs even when the dialog returned no coordinate.
            DrawLayers(picImage, True, True, True, True, True, True, True)
        End Try
    End Sub

    ''' <summary>
    ''' Clears the find point. Only the sixth layer group is redrawn, the same one the north, scale
    ''' and georef toggles use.
    ''' </summary>
    Friend Sub mnuFindCoordinatesReset()
        Try
            App.gGeoCoordFind = Nothing
        Catch ex As Exception
            App.FatalError(New ErrorMessage(ex))
            End
        Finally
            frmMdi.SetMenuMdi(True)
            DrawLayers(picImage, False, False, False, False, False, True, False)
        End Try
    End Sub

    ''' <summary>
    ''' Searches the index for maps north of this one. The probe sits at the middle longitude and
    ''' one tenth of the map's height above the top edge. For example, bounds 10–12° lon and 44–46°
    ''' lat give 11° and 46.2°.
    ''' </summary>
    Friend Sub mnuFindMapsNorth()
        Try
            Cursor = Cursors.WaitCursor
            ' Without an index there is nothing to search. The cursor is reset before the message
            ' box so the box does not appear under a wait cursor, and Finally resets it again.
            If IsNothing(App.gIndexedMaps) Then
                Cursor = Cursors.Default
                MessageBox.Show(My.Resources.Messages.NoMapIndexed, Text, MessageBoxButtons.OK, MessageBoxIcon.Information)
                Exit Sub
            End If
            Dim lLongRad As Double = Functions.DegToRad(mMap.metadata.bounds.minlon + (mMap.metadata.bounds.maxlon - mMap.metadata.bounds.minlon) / 2)
            Dim lLatRad As Double = Functions.DegToRad(mMap.metadata.bounds.maxlat + (mMap.metadata.bounds.maxlat - mMap.metadata.bounds.minlat) / 10)
            ' Longitude is adjusted against PI and latitude against PI/2, the half-ranges of each
            ' coordinate in radians. This matters because a probe beyond an edge near the poles or
            ' the antimeridian can fall outside them.
            Dim lGeoCoordFind As New GeoCoordRad(Functions.AdjustRad(lLongRad, PI), Functions.AdjustRad(lLatRad, PI / 2), 0)

            ' The result list opens floating in frmMdi's DockPanel1 rather than as a modal dialog,
            ' so this handler returns while the list stays open.
            FunctionsFrm.VisualizzaForm(New frmMdiMapsList With {.mGeoCoordRad = lGeoCoordFind}, frmMdi.DockPanel1, DockState.Float, frmMdi, True)
        Catch ex As Exception
            App.FatalError(New ErrorMessage(ex))
            End
        Finally
            Cursor = Cursors.Default
        End Try
    End Sub

    ''' <summary>
    ''' Same as the north search, but the probe is one tenth of the height below the bottom edge.
    ''' </summary>
    Friend Sub mnuFindMapsSouth()
        Try
            Cursor = Cursors.WaitCursor
            If IsNothing(App.gIndexedMaps) Then
                Cursor = Cursors.Default
                MessageBox.Show(My.Resources.Messages.NoMapIndexed, Text, MessageBoxButtons.OK, MessageBoxIcon.Information)
                Exit Sub
            End If
            Dim lLongRad As Double = Functions.DegToRad(mMap.metadata.bounds.minlon + (mMap.metadata.bounds.maxlon - mMap.metadata.bounds.minlon) / 2)
            ' With bounds 44–46° lat the probe latitude is 44 − 0.2 = 43.8°, at the middle
            ' longitude.
            Dim lLatRad As Double = Functions.DegToRad(mMap.metadata.bounds.minlat - (mMap.metadata.bounds.maxlat - mMap.metadata.bounds.minlat) / 10)
            Dim lGeoCoordFind As New GeoCoordRad(Functions.AdjustRad(lLongRad, PI), Functions.AdjustRad(lLatRad, PI / 2), 0)

            FunctionsFrm.VisualizzaForm(New frmMdiMapsList With {.mGeoCoordRad = lGeoCoordFind}, frmMdi.DockPanel1, DockState.Float, frmMdi, True)
        Catch ex As Exception
            App.FatalError(New ErrorMessage(ex))
            End
        Finally
            Cursor = Cursors.Default
        End Try
    End Sub

    ''' <summary>
    ''' Probes east of the map at mid-latitude, one tenth of the width past the right edge.
    ''' </summary>
    Friend Sub mnuFindMapsEast()
        Try
            Cursor = Cursors.WaitCursor
            If IsNothing(App.gIndexedMaps) Then
                Cursor = Cursors.Default
                MessageBox.Show(My.Resources.Messages.NoMapIndexed, Text, MessageBoxButtons.OK, MessageBoxIcon.Information)
                Exit Sub
            End If
            ' With bounds 10–12° lon the probe longitude is 12 + 0.2 = 12.2°, and the latitude
            ' from the next line is 45°.
            Dim lLongRad As Double = Functions.DegToRad(mMap.metadata.bounds.maxlon + (mMap.metadata.bounds.maxlon - mMap.metadata.bounds.minlon) / 10)
            Dim lLatRad As Double = Functions.DegToRad(mMap.metadata.bounds.minlat + (mMap.metadata.bounds.maxlat - mMap.metadata.bounds.minlat) / 2)
            Dim lGeoCoordFind As New GeoCoordRad(Functions.AdjustRad(lLongRad, PI), Functions.AdjustRad(lLatRad, PI / 2), 0)

            FunctionsFrm.VisualizzaForm(New frmMdiMapsList With {.mGeoCoordRad = lGeoCoordFind}, frmMdi.DockPanel1, DockState.Float, frmMdi, True)
        Catch ex As Exception
            App.FatalError(New ErrorMessage(ex))
            End
        Finally
            Cursor = Cursors.Default
        End Try
    End Sub

    ''' <summary>
    ''' Probes west of the map, mirroring the east search.
    ''' </summary>
    Friend Sub mnuFindMapsWest()
        Try
            Cursor = Cursors.WaitCursor
            If IsNothing(App.gIndexedMaps) Then
                Cursor = Cursors.Default
                MessageBox.Show(My.Resources.Messages.NoMapIndexed, Text, MessageBoxButtons.OK, MessageBoxIcon.Information)
                Exit Sub
            End If
            ' With bounds 10–12° lon the probe longitude is 10 − 0.2 = 9.8°.
            Dim lLongRad As Double = Functions.DegToRad(mMap.metadata.bounds.minlon - (mMap.metadata.bounds.maxlon - mMap.metadata.bounds.minlon) / 10)
            Dim lLatRad As Double = Functions.DegToRad(mMap.metadata.bounds.minlat + (mMap.metadata.bounds.maxlat - mMap.metadata.bounds.minlat) / 2)
            Dim lGeoCoordFind As New GeoCoordRad(Functions.AdjustRad(lLongRad, PI), Functions.AdjustRad(lLatRad, PI / 2), 0)

            FunctionsFrm.VisualizzaForm(New frmMdiMapsList With {.mGeoCoordRad = lGeoCoordFind}, frmMdi.DockPanel1, DockState.Float, frmMdi, True)
        Catch ex As Exception
            App.FatalError(New ErrorMessage(ex))
            End
        Finally
            Cursor = Cursors.Default
        End Try
    End Sub

    ''' <summary>
    ''' Uses the exact center of the map bounds as the probe, so the list shows the maps that
    ''' contain this map's midpoint.
    ''' </summary>
    Friend Sub mnuFindMapsOverlapping()
        Try
            Cursor = Cursors.WaitCursor
            If IsNothing(App.gIndexedMaps) Then
                Cursor = Cursors.Default
                MessageBox.Show(My.Resources.Messages.NoMapIndexed, Text, MessageBoxButtons.OK, MessageBoxIcon.Information)
                Exit Sub
            End If
            ' With bounds 10–12° lon and 44–46° lat the probe is 11°, 45°.
            Dim lLongRad As Double = Functions.DegToRad(mMap.metadata.bounds.minlon + (mMap.metadata.bounds.maxlon - mMap.metadata.bounds.minlon) / 2)
            Dim lLatRad As Double = Functions.DegToRad(mMap.metadata.bounds.minlat + (mMap.metadata.bounds.maxlat - mMap.metadata.bounds.minlat) / 2)
            Dim lGeoCoordFind As New GeoCoordRad(Functions.AdjustRad(lLongRad, PI), Functions.AdjustRad(lLatRad, PI / 2), 0)

            FunctionsFrm.VisualizzaForm(New frmMdiMapsList With {.mGeoCoordRad = lGeoCoordFind}, frmMdi.DockPanel1, DockState.Float, frmMdi, True)
        Catch ex As Exception
            App.FatalError(New ErrorMessage(ex))
            End
        Finally
            Cursor = Cursors.Default
        End Try
    End Sub

    ''' <summary>
    ''' Lists the indexed GPX files for this map. It depends on the GPX index, not the map index,
    ''' and opens as a modal dialog.
    ''' </summary>
    Friend Sub mnuFindGpxsInsideMap()
        Try
            Cursor = Cursors.WaitCursor
            If IsNothing(App.gIndexedGpxs) Then
                Cursor = Cursors.Default
                MessageBox.Show(My.Resources.Messages.NoGpxIndexed, Text, MessageBoxButtons.OK, MessageBoxIcon.Information)
                Exit Sub
            End If
            Dim lFrmSearchGpx As New frmMdiGpxsList
            lFrmSearchGpx.mMap = mMap
            ' The map itself is passed and no probe coordinate is given, so this search is driven
            ' by mMap rather than by a point.
            lFrmSearchGpx.mGeoCoordRad = Nothing

            lFrmSearchGpx.ShowDialog()

        Catch ex As Exception
            App.FatalError(New ErrorMessage(ex))
            End
        Finally
            ' After the dialog closes, the menu, the GPX object layer and the file manager are
            ' refreshed.
            frmMdi.SetMenuMdi(True)
            DrawLayers(picImage, False, False, False, False, True, False, False)
            frmMdi.RefreshFileManager()
            Cursor = Cursors.Default
        End Try
    End Sub

    ''' <summary>
    ''' The View toggles flip one mView flag each, then refresh the menu so its check mark matches
    ''' the new state.
    ''' </summary>
    Friend Sub mnuViewNorth()
        Try
            ' north
            mView.NorthChecked = Not mView.NorthChecked

        Catch ex As Exception
            App.FatalError(New ErrorMessage(ex))
            End
        Finally
            ' set
            frmMdi.SetMenuMdi(True)
            ' North, scale and georef only touch the sixth layer group, so only that group is
            ' redrawn.
            DrawLayers(picImage, False, False, False, False, False, True, False)
        End Try
    End Sub

    Friend Sub mnuViewScale()
        Try
            ' scale
            mView.ScaleChecked = Not mView.ScaleChecked

        Catch ex As Exception
            App.FatalError(New ErrorMessage(ex))
            End
        Finally
            ' set
            frmMdi.SetMenuMdi(True)
            DrawLayers(picImage, False, False, False, False, False, True, False)
        End Try
    End Sub

    Friend Sub mnuViewGeoRef()
        Try
            ' georef 
            mView.GeoRefChecked = Not mView.GeoRefChecked

        Catch ex As Exception
            App.FatalError(New ErrorMessage(ex))
            End
        Finally
            ' set
            frmMdi.SetMenuMdi(True)
            DrawLayers(picImage, False, False, False, False, False, True, False)
        End Try
    End Sub

    ''' <summary>
    ''' The toggles for waypoints, tracks and routes, with their labels and proximity circles, all
    ''' redraw only the fifth layer group.
    ''' </summary>
    Friend Sub mnuViewWaypoints()
        Try
            mView.WaypointsChecked = Not mView.WaypointsChecked
        Catch ex As Exception
            App.FatalError(New ErrorMessage(ex))
            End
        Finally
            frmMdi.SetMenuMdi(True)
            DrawLayers(picImage, False, False, False, False, True, False, False)
        End Try
    End Sub

    ''' <summary>
    ''' Same pattern as the waypoints toggle, applied to track visibility.
    ''' </summary>
    Friend Sub mnuViewTracks()
        Try
            mView.TracksChecked = Not mView.TracksChecked
        Catch ex As Exception
            App.FatalError(New ErrorMessage(ex))
            End
        Finally
            frmMdi.SetMenuMdi(True)
            DrawLayers(picImage, False, False, False, False, True, False, False)
        End Try
    End Sub

    ''' <summary>
    ''' Same pattern, applied to route visibility.
    ''' </summary>
    Friend Sub mnuViewRoutes()
        Try
            mView.RoutesChecked = Not mView.RoutesChecked
        Catch ex As Exception
            App.FatalError(New ErrorMessage(ex))
            End
        Finally
            frmMdi.SetMenuMdi(True)
            DrawLayers(picImage, False, False, False, False, True, False, False)
        End Try
    End Sub

    ''' <summary>
    ''' Toggles waypoint labels. Only the GPX object group is redrawn.
    ''' </summary>
    Friend Sub mnuViewWaypointsLab()
        Try
            mView.WaypointsLabChecked = Not mView.WaypointsLabChecked
        Catch ex As Exception
            App.FatalError(New ErrorMessage(ex))
            End
        Finally
            frmMdi.SetMenuMdi(True)
            DrawLayers(picImage, False, False, False, False, True, False, False)
        End Try
    End Sub

    ''' <summary>
    ''' Toggles track labels, with the same redraw as the other label toggles.
    ''' </summary>
    Friend Sub mnuViewTracksLab()
        Try
            mView.TracksLabChecked = Not mView.TracksLabChecked
        Catch ex As Exception
            App.FatalError(New ErrorMessage(ex))
            End
        Finally
            frmMdi.SetMenuMdi(True)
            DrawLayers(picImage, False, False, False, False, True, False, False)
        End Try
    End Sub

    ''' <summary>
    ''' Toggles route labels, with the same redraw as the other label toggles.
    ''' </summary>
    Friend Sub mnuViewRoutesLab()
        Try
            mView.RoutesLabChecked = Not mView.RoutesLabChecked
        Catch ex As Exception
            App.FatalError(New ErrorMessage(ex))
            End
        Finally
            frmMdi.SetMenuMdi(True)
            DrawLayers(picImage, False, False, False, False, True, False, False)
        End Try
    End Sub

    ''' <summary>
    ''' Toggles the proximity circles drawn around waypoints.
    ''' </summary>
    Friend Sub mnuViewWaypointsProxCircle()
        Try
            mView.WaypointsProxCircleChecked = Not mView.WaypointsProxCircleChecked
        Catch ex As Exception
            App.FatalError(New ErrorMessage(ex))
            End
        Finally
            frmMdi.SetMenuMdi(True)
            DrawLayers(picImage, False, False, False, False, True, False, False)
        End Try
    End Sub

    ''' <summary>
    ''' Toggles proximity circles for tracks, with the same fifth-group redraw.
    ''' </summary>
    Friend Sub mnuViewTracksProxCircle()
        Try
            mView.TracksProxCircleChecked = Not mView.TracksProxCircleChecked
        Catch ex As Exception
            App.FatalError(New ErrorMessage(ex))
            End
        Finally
            frmMdi.SetMenuMdi(True)
            DrawLayers(picImage, False, False, False, False, True, False, False)
        End Try
    End Sub

    ''' <summary>
    ''' Toggles proximity circles for route waypoints. It is the last GPX toggle and uses the same
    ''' single-group redraw.
    ''' </summary>
    Friend Sub mnuViewRoutesWptProxCircle()
        Try
            mView.RoutesWptProxCircleChecked = Not mView.RoutesWptProxCircleChecked
        Catch ex As Exception
            App.FatalError(New ErrorMessage(ex))
            End
        Finally
            frmMdi.SetMenuMdi(True)
            DrawLayers(picImage, False, False, False, False, True, False, False)
        End Try
    End Sub

#End Region

#End Region

#Region "Form"

#Region "Controls"

#End Region

#End Region

End Class
