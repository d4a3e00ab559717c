' Forwards menu commands from the MDI parent form to the map child form held in App.gFrmMap, which
' does the actual work for each command. Every handler has the same shape: one forwarded call
' inside a Try block, and any exception goes to App.FatalError, after which End stops the
' application. Two mode handlers call ResetKeysMap before forwarding. The refresh handler first
' checks that a map form, a visualization and a map all exist. The other handlers use App.gFrmMap
' without a check, so a Nothing value there raises an exception that takes the fatal path.
Imports WinForm
Imports Microsoft.Web.WebView2.Core
Imports System.Windows.Forms.Integration
Imports Cartography
Imports System.Windows.Forms.VisualStyles.VisualStyleElement
Imports ImageSplitter

Partial Friend Class frmMdi
	Inherits FormPlus

	''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
	' Evento: SubMenù
	'
	' 10-03-2012
	''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
	Private Sub mnuToolResetDistance_Click(sender As Object, e As EventArgs) Handles mnuToolResetDistance.Click
		' The Try block catches every exception from the forwarded call, including ones raised
		' deep inside the map form, so no error from a menu command reaches the Windows Forms
		' message loop.
		Try

			' Only the call is made here, so the state it changes lives in the map form, and any
			' check on whether the command makes sense must be done there.
			App.gFrmMap.mnuToolResetDistance()

		Catch ex As Exception
			' FatalError gets the wrapped exception first because the End statement on the next
			' line ends the process at once, and FormClosing handlers and Finally blocks further
			' up do not run.
			App.FatalError(New ErrorMessage(ex))
			End
		End Try
	End Sub

	''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
	' Evento: SubMenù
	'
	' 15-11-2012
	''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
	Private Sub mnuToolArea_Click(sender As Object, e As EventArgs) Handles mnuToolArea.Click
		Try

			' Same forwarding pattern as the distance reset above, and it has no guard, so
			' App.gFrmMap must already be set when this menu item is clicked.
			App.gFrmMap.mnuToolArea()

		Catch ex As Exception
			App.FatalError(New ErrorMessage(ex))
			End
		End Try
	End Sub

	''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
	' Evento: SubMenù
	'
	' 16-11-2012
	''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
	Private Sub mnuToolResetArea_Click(sender As Object, e As EventArgs) Handles mnuToolResetArea.Click
		Try

			' Resets what mnuToolArea started on the map form; this handler does not require that
			' any area was begun.
			App.gFrmMap.mnuToolResetArea()

		Catch ex As Exception
			App.FatalError(New ErrorMessage(ex))
			End
		End Try
	End Sub

	''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
	' Evento: SubMenù
	'
	' 19-04-2013
	''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
	Private Sub mnuToolRoutingPoint_Click(sender As Object, e As EventArgs) Handles mnuToolRoutingPoint.Click
		Try

			' Forwards the routing point command, the partner of the routing reset below; both
			' reach the map form with no extra state kept in this form.
			App.gFrmMap.mnuToolRoutingPoint()

		Catch ex As Exception
			App.FatalError(New ErrorMessage(ex))
			End
		End Try
	End Sub

	''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
	' Evento: SubMenù
	'
	' 19-04-2013
	''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
	Private Sub mnuToolRoutingReset_Click(sender As Object, e As EventArgs) Handles mnuToolRoutingReset.Click
		Try

			' Forwards the routing reset with no arguments, so the map form decides what it
			' clears.
			App.gFrmMap.mnuToolRoutingReset()

		Catch ex As Exception
			App.FatalError(New ErrorMessage(ex))
			End
		End Try
	End Sub

	''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
	' Evento: SubMenù
	'
	' 09-07-2012
	''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
	Private Sub mnuModeLockObjOnMap_Click(sender As Object, e As EventArgs) Handles mnuModeLockObjOnMap.Click
		' Exceptions from both steps below, ResetKeysMap included, fall to the same fatal handler.
		Try
			' ResetKeysMap runs before the map form changes mode, so whatever it clears is cleared
			' before the new mode takes effect; mnuModeAutoInfo keeps the same order, and a new
			' mode handler should follow it.
			ResetKeysMap()
			' The mode change itself is made by the map form; this form keeps no record of which
			' mode is active.
			App.gFrmMap.mnuModeLockObjOnMap()

		Catch ex As Exception
			App.FatalError(New ErrorMessage(ex))
			End
		End Try
	End Sub

	''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
	' Evento: SubMenù
	'
	' 09-07-2012
	''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
	Private Sub mnuModeAutoInfo_Click(sender As Object, e As EventArgs) Handles mnuModeAutoInfo.Click
		Try
			' Same two-step order as the lock-object mode: clear with ResetKeysMap first, then
			' switch the map form to auto info.
			ResetKeysMap()
			' Forwards the auto info mode change to the map form after the reset above.
			App.gFrmMap.mnuModeAutoInfo()

		Catch ex As Exception
			App.FatalError(New ErrorMessage(ex))
			End
		End Try
	End Sub
	Private Sub mnuModeRefresh_Click(sender As Object, e As EventArgs) Handles mnuModeRefresh.Click
		Try

			' The OrElse chain short-circuits from left to right, so mVisualization and mMap are
			' read only once gFrmMap is known to exist. For example, if gFrmMap is Nothing the
			' first test is true and the sub exits without touching the other two, and if the
			' visualization is eVisType.None the mMap test is skipped. Any one of the three
			' failing makes the refresh a silent no-op, not an error.
			If IsNothing(App.gFrmMap) OrElse App.gFrmMap.mVisualization = eVisType.None OrElse
				 IsNothing(App.gFrmMap.mMap) Then Exit Sub

			' Reached only when a map form, a visualization other than None and a loaded map all
			' exist.
			App.gFrmMap.mnuModeRefresh()

		Catch ex As Exception
			App.FatalError(New ErrorMessage(ex))
			End
		End Try
	End Sub
	''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
	' Evento: SubMenù
	'
	' 14-11-2012
	''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
	Private Sub mnuFindCoordinates_Click(sender As Object, e As EventArgs) Handles mnuFindCoordinates.Click
		Try

			' Starts the coordinate search on the map form; the matching reset is
			' mnuFindCoordinatesReset below.
			App.gFrmMap.mnuFindCoordinates()

		Catch ex As Exception
			App.FatalError(New ErrorMessage(ex))
			End
		End Try
	End Sub
	''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
	' Evento: SubMenù
	'
	' 14-11-2012
	''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
	Private Sub mnuFindCoordinatesReset_Click(sender As Object, e As EventArgs) Handles mnuFindCoordinatesReset.Click
		Try

			' Clears what the coordinate search produced, through the map form.
			App.gFrmMap.mnuFindCoordinatesReset()

		Catch ex As Exception
			App.FatalError(New ErrorMessage(ex))
			End
		End Try
	End Sub
	''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
	' Evento: SubMenù
	'
	' 10-04-2009
	''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
	Private Sub mnuFindMapsNorth_Click(sender As Object, e As EventArgs) Handles mnuFindMapsNorth.Click
		Try

			' The four directional map searches (north, south, east, west) each forward to their
			' own map form method with no direction argument.
			App.gFrmMap.mnuFindMapsNorth()

		Catch ex As Exception
			App.FatalError(New ErrorMessage(ex))
			End
		End Try
	End Sub
	''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
	' Evento: SubMenù
	'
	' 10-04-2009
	''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
	Private Sub mnuFindMapsSouth_Click(sender As Object, e As EventArgs) Handles mnuFindMapsSouth.Click
		Try

			' Forwards the south search, the same as the north handler.
			App.gFrmMap.mnuFindMapsSouth()

		Catch ex As Exception
			App.FatalError(New ErrorMessage(ex))
			End
		End Try
	End Sub
	''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
	' Evento: SubMenù
	'
	' 10-04-2009
	''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
	Private Sub mnuFindMapsEast_Click(sender As Object, e As EventArgs) Handles mnuFindMapsEast.Click
		Try

			' Forwards the east search, the same as the north handler.
			App.gFrmMap.mnuFindMapsEast()

		Catch ex As Exception
			App.FatalError(New ErrorMessage(ex))
			End
		End Try
	End Sub
	''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
	' Evento: SubMenù
	'
	' 10-04-2009
	''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
	Private Sub mnuFindMapsWest_Click(sender As Object, e As EventArgs) Handles mnuFindMapsWest.Click
		Try

			' Forwards the west search, the same as the north handler.
			App.gFrmMap.mnuFindMapsWest()

		Catch ex As Exception
			App.FatalError(New ErrorMessage(ex))
			End
		End Try
	End Sub
	''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
	' Evento: SubMenù
	'
	' 29-11-2011
	''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
	Private Sub mnuFindMapsOverlapping_Click(sender As Object, e As EventArgs) Handles mnuFindMapsOverlapping.Click
		Try

			' Forwards the overlapping map search; the map form compares against whatever map it
			' currently shows.
			App.gFrmMap.mnuFindMapsOverlapping()

		Catch ex As Exception
			App.FatalError(New ErrorMessage(ex))
			End
		End Try
	End Sub
	''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
	' Evento: SubMenù
	'
	' 29-11-2011
	''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
	Private Sub mnuFindGpxsInsideMap_Click(sender As Object, e As EventArgs) Handles mnuFindGpxsInsideMap.Click
		Try

			' Forwards the search for GPX data inside the current map to the map form.
			App.gFrmMap.mnuFindGpxsInsideMap()

		Catch ex As Exception
			App.FatalError(New ErrorMessage(ex))
			End
		End Try
	End Sub
	''' <summary>
	''' The view toggles handle CheckBoxCheckChanged rather than Click, and the new checked state is
	''' not passed on, because each map form method takes no argument. Whatever changes the check
	''' state, including code that sets it, triggers the forwarded call.
	''' </summary>
	Private Sub mnuViewNorth_CheckBoxCheckChanged(sender As Object, e As EventArgs) Handles mnuViewNorth.CheckBoxCheckChanged
		Try

			App.gFrmMap.mnuViewNorth()

		Catch ex As Exception
			App.FatalError(New ErrorMessage(ex))
			End
		End Try
	End Sub
	Private Sub mnuViewScale_CheckBoxCheckChanged(sender As Object, e As EventArgs) Handles mnuViewScale.CheckBoxCheckChanged
		Try

			' Forwards the scale toggle with the same no-argument pattern as the north toggle.
			App.gFrmMap.mnuViewScale()

		Catch ex As Exception
			App.FatalError(New ErrorMessage(ex))
			End
		End Try
	End Sub
	Private Sub mnuViewGeoRef_CheckBoxCheckChanged(sender As Object, e As EventArgs) Handles mnuViewGeoRef.CheckBoxCheckChanged
		Try

			' Forwards the georeference toggle with the same no-argument pattern.
			App.gFrmMap.mnuViewGeoRef()

		Catch ex As Exception
			App.FatalError(New ErrorMessage(ex))
			End
		End Try
	End Sub
	Private Sub mnuViewWaypoints_CheckBoxCheckChanged(sender As Object, e As EventArgs) Handles mnuViewWaypoints.CheckBoxCheckChanged
		Try

			' Waypoints, tracks and routes each have separate toggles for the object itself, its
			' label and its proximity circle, and each toggle has its own map form method.
			App.gFrmMap.mnuViewWaypoints()

		Catch ex As Exception
			App.FatalError(New ErrorMessage(ex))
			End
		End Try
	End Sub
	Private Sub mnuViewTracks_CheckBoxCheckChanged(sender As Object, e As EventArgs) Handles mnuViewTracks.CheckBoxCheckChanged
		Try

			App.gFrmMap.mnuViewTracks()

		Catch ex As Exception
			App.FatalError(New ErrorMessage(ex))
			End
		End Try
	End Sub
	Private Sub mnuViewRoutes_CheckBoxCheckChanged(sender As Object, e As EventArgs) Handles mnuViewRoutes.CheckBoxCheckChanged
		Try

			App.gFrmMap.mnuViewRoutes()

		Catch ex As Exception
			App.FatalError(New ErrorMessage(ex))
			End
		End Try
	End Sub
	Private Sub mnuViewWaypointsLab_CheckBoxCheckChanged(sender As Object, e As EventArgs) Handles mnuViewWaypointsLab.CheckBoxCheckChanged
		Try

			' The label toggles are independent of the object toggles above, and this form
			' enforces no link between them.
			App.gFrmMap.mnuViewWaypointsLab()

		Catch ex As Exception
			App.FatalError(New ErrorMessage(ex))
			End
		End Try
	End Sub
	Private Sub mnuViewTracksLab_CheckBoxCheckChanged(sender As Object, e As EventArgs) Handles mnuViewTracksLab.CheckBoxCheckChanged
		Try

			App.gFrmMap.mnuViewTracksLab()

		Catch ex As Exception
			App.FatalError(New ErrorMessage(ex))
			End
		End Try
	End Sub
	Private Sub mnuViewRoutesLab_CheckBoxCheckChanged(sender As Object, e As EventArgs) Handles mnuViewRoutesLab.CheckBoxCheckChanged
		Try

			App.gFrmMap.mnuViewRoutesLab()

		Catch ex As Exception
			App.FatalError(New ErrorMessage(ex))
			End
		End Try
	End Sub
	Private Sub mnuViewWaypointsProxCircle_CheckBoxCheckChanged(sender As Object, e As EventArgs) Handles mnuViewWaypointsProxCircle.CheckBoxCheckChanged
		Try

			' The proximity circle toggles forward in the same way, one map form method per object
			' type.
			App.gFrmMap.mnuViewWaypointsProxCircle()

		Catch ex As Exception
			App.FatalError(New ErrorMessage(ex))
			End
		End Try
	End Sub
	Private Sub mnuViewTracksProxCircle_CheckBoxCheckChanged(sender As Object, e As EventArgs) Handles mnuViewTracksProxCircle.CheckBoxCheckChanged
		Try

			App.gFrmMap.mnuViewTracksProxCircle()

		Catch ex As Exception
			App.FatalError(New ErrorMessage(ex))
			End
		End Try
	End Sub
	Private Sub mnuViewRoutesWptProxCircle_CheckBoxCheckChanged(sender As Object, e As EventArgs) Handles mnuViewRoutesWptProxCircle.CheckBoxCheckChanged
		Try

			App.gFrmMap.mnuViewRoutesWptProxCircle()

		Catch ex As Exception
			App.FatalError(New ErrorMessage(ex))
			End
		End Try
	End Sub
	Private Sub mnuViewTracksPos_CheckBoxCheckChanged(sender As Object, e As EventArgs) Handles mnuViewTracksPos.CheckBoxCheckChanged
		Try

			' The track display options (position, bands, bearing) each forward to their own map
			' form method.
			App.gFrmMap.mnuViewTracksPos()

		Catch ex As Exception
			App.FatalError(New ErrorMessage(ex))
			End
		End Try
	End Sub
	Private Sub mnuViewTracksBands_CheckBoxCheckChanged(sender As Object, e As EventArgs) Handles mnuViewTracksBands.CheckBoxCheckChanged
		Try

			App.gFrmMap.mnuViewTracksBands()

		Catch ex As Exception
			App.FatalError(New ErrorMessage(ex))
			End
		End Try
	End Sub
	Private Sub mnuViewTracksBearing_CheckBoxCheckChanged(sender As Object, e As EventArgs) Handles mnuViewTracksBearing.CheckBoxCheckChanged
		Try

			App.gFrmMap.mnuViewTracksBearing()

		Catch ex As Exception
			App.FatalError(New ErrorMessage(ex))
			End
		End Try
	End Sub
	Private Sub mnuViewMapIcons_CheckBoxCheckChanged(sender As Object, e As EventArgs) Handles mnuViewMapIcons.CheckBoxCheckChanged
		Try

			' Map icons, comments, toponyms, photos and vector data each forward to their own
			' method, with no ordering between them.
			App.gFrmMap.mnuViewMapIcons()

		Catch ex As Exception
			App.FatalError(New ErrorMessage(ex))
			End
		End Try
	End Sub
	Private Sub mnuViewMapComments_CheckBoxCheckChanged(sender As Object, e As EventArgs) Handles mnuViewMapComments.CheckBoxCheckChanged
		Try

			App.gFrmMap.mnuViewMapComments()

		Catch ex As Exception
			App.FatalError(New ErrorMessage(ex))
			End
		End Try
	End Sub
	Private Sub mnuViewToponyms_CheckBoxCheckChanged(sender As Object, e As EventArgs) Handles mnuViewToponyms.CheckBoxCheckChanged
		Try

			App.gFrmMap.mnuViewToponyms()

		Catch ex As Exception
			App.FatalError(New ErrorMessage(ex))
			End
		End Try
	End Sub
	Private Sub mnuViewPhotos_CheckBoxCheckChanged(sender As Object, e As EventArgs) Handles mnuViewPhotos.CheckBoxCheckChanged
		Try

			App.gFrmMap.mnuViewPhotos()

		Catch ex As Exception
			App.FatalError(New ErrorMessage(ex))
			End
		End Try
	End Sub
	Private Sub mnuViewVectData_CheckBoxCheckChanged(sender As Object, e As EventArgs) Handles mnuViewVectData.CheckBoxCheckChanged
		Try

			App.gFrmMap.mnuViewVectData()

		Catch ex As Exception
			App.FatalError(New ErrorMessage(ex))
			End
		End Try
	End Sub
	Private Sub mnuViewVectLab_CheckBoxCheckChanged(sender As Object, e As EventArgs) Handles mnuViewVectLab.CheckBoxCheckChanged
		Try

			App.gFrmMap.mnuViewVectLab()

		Catch ex As Exception
			App.FatalError(New ErrorMessage(ex))
			End
		End Try
	End Sub
	Private Sub mnuViewGridLatLon_CheckBoxCheckChanged(sender As Object, e As EventArgs) Handles mnuViewGridLatLon.CheckBoxCheckChanged
		Try

			' The lat/lon grid has three toggles (grid, subdivision, label), each forwarded on its
			' own, so this form allows any combination.
			App.gFrmMap.mnuViewGridLatLon()

		Catch ex As Exception
			App.FatalError(New ErrorMessage(ex))
			End
		End Try
	End Sub
	Private Sub mnuViewGridLatLonSub_CheckBoxCheckChanged(sender As Object, e As EventArgs) Handles mnuViewGridLatLonSub.CheckBoxCheckChanged
		Try

			App.gFrmMap.mnuViewGridLatLonSub()

		Catch ex As Exception
			App.FatalError(New ErrorMessage(ex))
			End
		End Try
	End Sub
	Private Sub mnuViewGridLatLonLab_CheckBoxCheckChanged(sender As Object, e As EventArgs) Handles mnuViewGridLatLonLab.CheckBoxCheckChanged
		Try

			App.gFrmMap.mnuViewGridLatLonLab()

		Catch ex As Exception
			App.FatalError(New ErrorMessage(ex))
			End
		End Try
	End Sub

	Private Sub mnuViewGridMet_CheckBoxCheckChanged(sender As Object, e As EventArgs) Handles mnuViewGridMet.CheckBoxCheckChanged
		Try

			' The metric grid has a grid toggle and a subdivision toggle but no label toggle in
			' this form.
			App.gFrmMap.mnuViewGridMet()

		Catch ex As Exception
			App.FatalError(New ErrorMessage(ex))
			End
		End Try
	End Sub

	Private Sub mnuViewGridMetSub_CheckBoxCheckChanged(sender As Object, e As EventArgs) Handles mnuViewGridMetSub.CheckBoxCheckChanged
		Try

			' Last view toggle; like the others, any exception from it ends the application
			' through FatalError and End.
			App.gFrmMap.mnuViewGridMetSub()

		Catch ex As Exception
			App.FatalError(New ErrorMessage(ex))
			End
		End Try
	End Sub


End Class
