' Menu handlers that hide, or in one case delete, whatever the user has selected on the map. Each
' hide handler walks the chosen item collections of the vector map (mMap.vect), and some also walk
' the loaded GPX, toponym and photo files. It sets visible (or shapevis for GPX items) to False on
' every item whose selected flag is True, and raises the matching modified flag. The handler then
' recomputes bounds and redraws. In the Finally block the MDI menus and file manager are refreshed
' and the cursor is restored, whether or not the loops succeeded.
Imports System.Drawing.Drawing2D
Imports System.Web
Imports System.Xml.Serialization
Imports System.Runtime.Serialization.Formatters.Binary
Imports WinForm
Imports Cartography
Imports Cartography.Astronomy
Imports Cartography.Calendar
Imports System.Math
Imports System.Drawing.Imaging
Imports ImgFreeimage
Imports Cartography.XsdGpxOkmap
Imports AppPub


Partial Public Class frmMap
    Inherits WeifenLuo.WinFormsUI.Docking.DockContent

#Region "Last selected tool panels"

	''' <summary>
	''' Hides the selected point items of every theme in the vector map; the other items of each
	''' theme are left alone.
	''' </summary>
	Private Sub cmnSelHidePnt_Click(sender As Object, e As EventArgs) Handles cmnSelHidePnt.Click
		Try
			Cursor = Cursors.WaitCursor
			' Every theme is visited, so a selection spread across several themes is hidden in one
			' click.
			For t As Integer = 0 To mMap.vect.themeCollection.Count - 1
				For p As Integer = 0 To mMap.vect.themeCollection(t).pointsCollection.Count - 1
					' Items whose selected value is Nothing are skipped before the Boolean test,
					' so only items with an explicit True are changed.
					If IsNothing(mMap.vect.themeCollection(t).pointsCollection(p).selected) Then Continue For
					If mMap.vect.themeCollection(t).pointsCollection(p).selected Then
						mMap.vect.themeCollection(t).pointsCollection(p).visible = False
						' mFlModMap is raised only when at least one item matched, including one
						' that was already hidden; with no selection the map stays unmodified.
						mFlModMap = True
					End If
				Next
			Next
			' Runs once, after all visibility changes, so the bounds it computes see the final
			' state rather than a partial one.
			FunctionsVect.SetVectBounds(mMap)
		Catch ex As Exception
			' Any exception is reported through App.FatalError, and the End that follows stops the
			' application instead of returning to the form.
			App.FatalError(New ErrorMessage(ex))
			End
		Finally
			frmMdi.SetMenuMdi(True)
			' Only the second layer flag is True here, the same flags as the other
			' single-collection handlers, so only that part of the drawing is requested.
			DrawLayers(picImage, False, True, False, False, False, False, False)
			frmMdi.RefreshFileManager()
			Cursor = Cursors.Default
		End Try
	End Sub
	''' <summary>
	''' Same scheme as the point handler, applied to each theme's multiPointsCollection.
	''' </summary>
	Private Sub cmnSelHideMpnt_Click(sender As Object, e As EventArgs) Handles cmnSelHideMpnt.Click
		Try
			Cursor = Cursors.WaitCursor
			For t As Integer = 0 To mMap.vect.themeCollection.Count - 1
				For p As Integer = 0 To mMap.vect.themeCollection(t).multiPointsCollection.Count - 1
					If IsNothing(mMap.vect.themeCollection(t).multiPointsCollection(p).selected) Then Continue For
					If mMap.vect.themeCollection(t).multiPointsCollection(p).selected Then
						mMap.vect.themeCollection(t).multiPointsCollection(p).visible = False
						mFlModMap = True
					End If
				Next
			Next
			FunctionsVect.SetVectBounds(mMap)
		Catch ex As Exception
			App.FatalError(New ErrorMessage(ex))
			End
		Finally
			frmMdi.SetMenuMdi(True)
			DrawLayers(picImage, False, True, False, False, False, False, False)
			frmMdi.RefreshFileManager()
			Cursor = Cursors.Default
		End Try
	End Sub
	''' <summary>
	''' Same scheme as the point handler, applied to each theme's polyLinesCollection.
	''' </summary>
	Private Sub cmnSelHidePli_Click(sender As Object, e As EventArgs) Handles cmnSelHidePli.Click
		Try
			Cursor = Cursors.WaitCursor
			For t As Integer = 0 To mMap.vect.themeCollection.Count - 1
				For p As Integer = 0 To mMap.vect.themeCollection(t).polyLinesCollection.Count - 1
					If IsNothing(mMap.vect.themeCollection(t).polyLinesCollection(p).selected) Then Continue For
					If mMap.vect.themeCollection(t).polyLinesCollection(p).selected Then
						mMap.vect.themeCollection(t).polyLinesCollection(p).visible = False
						mFlModMap = True
					End If
				Next
			Next
			FunctionsVect.SetVectBounds(mMap)
		Catch ex As Exception
			App.FatalError(New ErrorMessage(ex))
			End
		Finally
			frmMdi.SetMenuMdi(True)
			DrawLayers(picImage, False, True, False, False, False, False, False)
			frmMdi.RefreshFileManager()
			Cursor = Cursors.Default
		End Try
	End Sub
	''' <summary>
	''' Same scheme as the point handler, applied to each theme's polygonsCollection.
	''' </summary>
	Private Sub cmnSelHidePgo_Click(sender As Object, e As EventArgs) Handles cmnSelHidePgo.Click
		Try
			Cursor = Cursors.WaitCursor
			For t As Integer = 0 To mMap.vect.themeCollection.Count - 1
				For p As Integer = 0 To mMap.vect.themeCollection(t).polygonsCollection.Count - 1
					If IsNothing(mMap.vect.themeCollection(t).polygonsCollection(p).selected) Then Continue For
					If mMap.vect.themeCollection(t).polygonsCollection(p).selected Then
						mMap.vect.themeCollection(t).polygonsCollection(p).visible = False
						mFlModMap = True
					End If
				Next
			Next
			FunctionsVect.SetVectBounds(mMap)
		Catch ex As Exception
			App.FatalError(New ErrorMessage(ex))
			End
		Finally
			frmMdi.SetMenuMdi(True)
			DrawLayers(picImage, False, True, False, False, False, False, False)
			frmMdi.RefreshFileManager()
			Cursor = Cursors.Default
		End Try
	End Sub
	''' <summary>
	''' Same scheme as the point handler, applied to each theme's piesCollection.
	''' </summary>
	Private Sub cmnSelHidePie_Click(sender As Object, e As EventArgs) Handles cmnSelHidePie.Click
		Try
			Cursor = Cursors.WaitCursor
			For t As Integer = 0 To mMap.vect.themeCollection.Count - 1
				For p As Integer = 0 To mMap.vect.themeCollection(t).piesCollection.Count - 1
					If IsNothing(mMap.vect.themeCollection(t).piesCollection(p).selected) Then Continue For
					If mMap.vect.themeCollection(t).piesCollection(p).selected Then
						mMap.vect.themeCollection(t).piesCollection(p).visible = False
						mFlModMap = True
					End If
				Next
			Next
			FunctionsVect.SetVectBounds(mMap)
		Catch ex As Exception
			App.FatalError(New ErrorMessage(ex))
			End
		Finally
			frmMdi.SetMenuMdi(True)
			DrawLayers(picImage, False, True, False, False, False, False, False)
			frmMdi.RefreshFileManager()
			Cursor = Cursors.Default
		End Try
	End Sub
	''' <summary>
	''' Hides the selected items of all five theme collections: points, multipoints, polylines,
	''' polygons and pies. It has the same effect as running the five single-collection handlers,
	''' but with one bounds update and one redraw.
	''' </summary>
	Private Sub cmnSelHideVct_Click(sender As Object, e As EventArgs) Handles cmnSelHideVct.Click
		Try
			Cursor = Cursors.WaitCursor
			For t As Integer = 0 To mMap.vect.themeCollection.Count - 1
				For p As Integer = 0 To mMap.vect.themeCollection(t).pointsCollection.Count - 1
					If IsNothing(mMap.vect.themeCollection(t).pointsCollection(p).selected) Then Continue For
					If mMap.vect.themeCollection(t).pointsCollection(p).selected Then
						mMap.vect.themeCollection(t).pointsCollection(p).visible = False
						mFlModMap = True
					End If
				Next
			Next
			' Each collection gets its own pass over the themes; the passes touch different
			' collections, so their order does not change the result.
			For t As Integer = 0 To mMap.vect.themeCollection.Count - 1
				For p As Integer = 0 To mMap.vect.themeCollection(t).multiPointsCollection.Count - 1
					If IsNothing(mMap.vect.themeCollection(t).multiPointsCollection(p).selected) Then Continue For
					If mMap.vect.themeCollection(t).multiPointsCollection(p).selected Then
						mMap.vect.themeCollection(t).multiPointsCollection(p).visible = False
						mFlModMap = True
					End If
				Next
			Next
			For t As Integer = 0 To mMap.vect.themeCollection.Count - 1
				For p As Integer = 0 To mMap.vect.themeCollection(t).polyLinesCollection.Count - 1
					If IsNothing(mMap.vect.themeCollection(t).polyLinesCollection(p).selected) Then Continue For
					If mMap.vect.themeCollection(t).polyLinesCollection(p).selected Then
						mMap.vect.themeCollection(t).polyLinesCollection(p).visible = False
						mFlModMap = True
					End If
				Next
			Next
			For t As Integer = 0 To mMap.vect.themeCollection.Count - 1
				For p As Integer = 0 To mMap.vect.themeCollection(t).polygonsCollection.Count - 1
					If IsNothing(mMap.vect.themeCollection(t).polygonsCollection(p).selected) Then Continue For
					If mMap.vect.themeCollection(t).polygonsCollection(p).selected Then
						mMap.vect.themeCollection(t).polygonsCollection(p).visible = False
						mFlModMap = True
					End If
				Next
			Next
			For t As Integer = 0 To mMap.vect.themeCollection.Count - 1
				For p As Integer = 0 To mMap.vect.themeCollection(t).piesCollection.Count - 1
					If IsNothing(mMap.vect.themeCollection(t).piesCollection(p).selected) Then Continue For
					If mMap.vect.themeCollection(t).piesCollection(p).selected Then
						mMap.vect.themeCollection(t).piesCollection(p).visible = False
						mFlModMap = True
					End If
				Next
			Next
			' Called once after all five passes rather than after each one.
			FunctionsVect.SetVectBounds(mMap)
		Catch ex As Exception
			App.FatalError(New ErrorMessage(ex))
			End
		Finally
			frmMdi.SetMenuMdi(True)
			DrawLayers(picImage, False, True, False, False, False, False, False)
			frmMdi.RefreshFileManager()
			Cursor = Cursors.Default
		End Try
	End Sub
	''' <summary>
	''' Hides every selected item the form knows of: GPX waypoints, routes and tracks, toponyms,
	''' photos, map icons and comments, and the five vector theme collections. Each file collection
	''' keeps its own modified flag, so only the files that actually changed are marked.
	''' </summary>
	Private Sub cmnSelHideAll_Click(sender As Object, e As EventArgs) Handles cmnSelHideAll.Click
		Try
			Cursor = Cursors.WaitCursor
			' Handles each loaded GPX file in turn; its waypoints, routes and tracks are processed
			' before moving to the next file.
			For g As Integer = 0 To gGpxs.gpxFileCollection.Count - 1
				' Waypoints
				For p As Integer = 0 To gGpxs.gpxFileCollection(g).gpxs.wptCollection.Count - 1
					' GPX items keep their selection state inside extensions and the matching
					' options object (wptoptions, rteoptions, trkoptions), not on the item itself.
					If IsNothing(gGpxs.gpxFileCollection(g).gpxs.wptCollection(p).extensions.wptoptions.selected) Then Continue For
					If gGpxs.gpxFileCollection(g).gpxs.wptCollection(p).extensions.wptoptions.selected Then
						' For GPX items, visibility is shapevis rather than visible.
						gGpxs.gpxFileCollection(g).gpxs.wptCollection(p).extensions.wptoptions.shapevis = False
						' Marks only this GPX file as modified; untouched files keep their flag.
						gGpxs.gpxFileCollection(g).flModGpx = True
					End If
				Next
				' Routes
				For r As Integer = 0 To gGpxs.gpxFileCollection(g).gpxs.rteCollection.Count - 1
					If IsNothing(gGpxs.gpxFileCollection(g).gpxs.rteCollection(r).extensions.rteoptions.selected) Then Continue For
					If gGpxs.gpxFileCollection(g).gpxs.rteCollection(r).extensions.rteoptions.selected Then
						gGpxs.gpxFileCollection(g).gpxs.rteCollection(r).extensions.rteoptions.shapevis = False
						gGpxs.gpxFileCollection(g).flModGpx = True
					End If
				Next
				' Tracks
				For t As Integer = 0 To gGpxs.gpxFileCollection(g).gpxs.trkCollection.Count - 1
					If IsNothing(gGpxs.gpxFileCollection(g).gpxs.trkCollection(t).extensions.trkoptions.selected) Then Continue For
					If gGpxs.gpxFileCollection(g).gpxs.trkCollection(t).extensions.trkoptions.selected Then
						gGpxs.gpxFileCollection(g).gpxs.trkCollection(t).extensions.trkoptions.shapevis = False
						gGpxs.gpxFileCollection(g).flModGpx = True
					End If
				Next
				' Called for every GPX file, including files where nothing was hidden.
				Cartography.FunctionsGpx.SetGpxBounds(gGpxs.gpxFileCollection(g).gpxs)
			Next
			' Toponym files follow the same pattern, setting visible and that file's flModTop.
			For g As Integer = 0 To gToponyms.toponymFileCollection.Count - 1
				For t As Integer = 0 To gToponyms.toponymFileCollection(g).toponyms.toponymCollection.Count - 1
					If IsNothing(gToponyms.toponymFileCollection(g).toponyms.toponymCollection(t).selected) Then Continue For
					If gToponyms.toponymFileCollection(g).toponyms.toponymCollection(t).selected Then
						gToponyms.toponymFileCollection(g).toponyms.toponymCollection(t).visible = False
						gToponyms.toponymFileCollection(g).flModTop = True
					End If
				Next
			Next
			' Photo files follow the same pattern, setting visible and that file's flModPho.
			For g As Integer = 0 To gPhotos.photoFileCollection.Count - 1
				For p As Integer = 0 To gPhotos.photoFileCollection(g).photos.photoCollection.Count - 1
					If IsNothing(gPhotos.photoFileCollection(g).photos.photoCollection(p).selected) Then Continue For
					If gPhotos.photoFileCollection(g).photos.photoCollection(p).selected Then
						gPhotos.photoFileCollection(g).photos.photoCollection(p).visible = False
						gPhotos.photoFileCollection(g).flModPho = True
					End If
				Next
			Next
			' Memo actions undo redo
			FunctionsGpx.UndoRedoMemoAction()
			' Map
			' Icone
			For i As Integer = 0 To mMap.vect.iconCollection.Count - 1
				' Icons and comments belong to the map as a whole rather than to a theme, so they
				' are walked once and mark the map through mFlModMap. The undo/redo memo above has
				' already been taken by then, after the GPX, toponym and photo changes.
				If IsNothing(mMap.vect.iconCollection(i).selected) Then Continue For
				If mMap.vect.iconCollection(i).selected Then
					mMap.vect.iconCollection(i).visible = False
					mFlModMap = True
				End If
			Next
			' Comment
			For i As Integer = 0 To mMap.vect.commentCollection.Count - 1
				If IsNothing(mMap.vect.commentCollection(i).selected) Then Continue For
				If mMap.vect.commentCollection(i).selected Then
					mMap.vect.commentCollection(i).visible = False
					mFlModMap = True
				End If
			Next
			' From here on the five theme passes repeat the ones in cmnSelHideVct_Click.
			For t As Integer = 0 To mMap.vect.themeCollection.Count - 1
				For p As Integer = 0 To mMap.vect.themeCollection(t).pointsCollection.Count - 1
					If IsNothing(mMap.vect.themeCollection(t).pointsCollection(p).selected) Then Continue For
					If mMap.vect.themeCollection(t).pointsCollection(p).selected Then
						mMap.vect.themeCollection(t).pointsCollection(p).visible = False
						mFlModMap = True
					End If
				Next
			Next
			For t As Integer = 0 To mMap.vect.themeCollection.Count - 1
				For p As Integer = 0 To mMap.vect.themeCollection(t).multiPointsCollection.Count - 1
					If IsNothing(mMap.vect.themeCollection(t).multiPointsCollection(p).selected) Then Continue For
					If mMap.vect.themeCollection(t).multiPointsCollection(p).selected Then
						mMap.vect.themeCollection(t).multiPointsCollection(p).visible = False
						mFlModMap = True
					End If
				Next
			Next
			For t As Integer = 0 To mMap.vect.themeCollection.Count - 1
				For p As Integer = 0 To mMap.vect.themeCollection(t).polyLinesCollection.Count - 1
					If IsNothing(mMap.vect.themeCollection(t).polyLinesCollection(p).selected) Then Continue For
					If mMap.vect.themeCollection(t).polyLinesCollection(p).selected Then
						mMap.vect.themeCollection(t).polyLinesCollection(p).visible = False
						mFlModMap = True
					End If
				Next
			Next
			For t As Integer = 0 To mMap.vect.themeCollection.Count - 1
				For p As Integer = 0 To mMap.vect.themeCollection(t).polygonsCollection.Count - 1
					If IsNothing(mMap.vect.themeCollection(t).polygonsCollection(p).selected) Then Continue For
					If mMap.vect.themeCollection(t).polygonsCollection(p).selected Then
						mMap.vect.themeCollection(t).polygonsCollection(p).visible = False
						mFlModMap = True
					End If
				Next
			Next
			For t As Integer = 0 To mMap.vect.themeCollection.Count - 1
				For p As Integer = 0 To mMap.vect.themeCollection(t).piesCollection.Count - 1
					If IsNothing(mMap.vect.themeCollection(t).piesCollection(p).selected) Then Continue For
					If mMap.vect.themeCollection(t).piesCollection(p).selected Then
						mMap.vect.themeCollection(t).piesCollection(p).visible = False
						mFlModMap = True
					End If
				Next
			Next
			' Only the map bounds are recomputed here; GPX bounds were already updated per file
			' inside the first loop.
			FunctionsVect.SetVectBounds(mMap)
		Catch ex As Exception
			App.FatalError(New ErrorMessage(ex))
			End
		Finally
			' The GPX, toponym and photo status bars are refreshed because those collections may
			' have changed, which the map-only handlers skip.
			frmMdi.StatusBarGpx()
			frmMdi.StatusBarTop()
			frmMdi.StatusBarPho()
			frmMdi.SetMenuMdi(True)
			' All seven layer flags are True, so every layer is requested, since any of them may
			' have changed.
			DrawLayers(picImage, True, True, True, True, True, True, True)
			frmMdi.RefreshFileManager()
			Cursor = Cursors.Default
		End Try
	End Sub
	''' <summary>
	''' Removes selected GPX waypoints outright instead of hiding them; routes, tracks and the other
	''' collections are not touched.
	''' </summary>
	Private Sub cmnSelDeleteWpt_Click(sender As Object, e As EventArgs) Handles cmnSelDeleteWpt.Click
		Try
			Cursor = Cursors.WaitCursor
			For g As Integer = 0 To gGpxs.gpxFileCollection.Count - 1
				' Waypoints
				For p As Integer = gGpxs.gpxFileCollection(g).gpxs.wptCollection.Count - 1 To 0 Step -1
					' The loop runs from the last index down to 0 so that RemoveAt never shifts an
					' element that is still to be visited. Example with 4 waypoints where 1 and 2
					' are selected: index 2 is removed first, then index 1, leaving the former
					' items 0 and 3. A forward loop would skip the item after each removal, and
					' past the end its fixed upper bound would index beyond the shortened list.
					If IsNothing(gGpxs.gpxFileCollection(g).gpxs.wptCollection(p).extensions.wptoptions.selected) Then Continue For
					If gGpxs.gpxFileCollection(g).gpxs.wptCollection(p).extensions.wptoptions.selected Then
						' Removing the item, not only flagging it, means the list shrinks during
						' the loop, which is why the order above matters.
						gGpxs.gpxFileCollection(g).gpxs.wptCollection.RemoveAt(p)
						gGpxs.gpxFileCollection(g).flModGpx = True
					End If
				Next
				' Bounds are recomputed per file after its deletions, even when that file lost no
				' waypoints.
				Cartography.FunctionsGpx.SetGpxBounds(gGpxs.gpxFileCollection(g).gpxs)
			Next
			' The undo/redo memo is taken after all files have been processed, so the whole
			' deletion forms one action.
			FunctionsGpx.UndoRedoMemoAction()
		Catch ex As Exception
			App.FatalError(New ErrorMessage(ex))
			End
		Finally
			frmMdi.StatusBarGpx()
			frmMdi.SetMenuMdi(True)
			' Only the fifth layer flag is True, unlike the hide handlers, which pass the second.
			DrawLayers(picImage, False, False, False, False, True, False, False)
			frmMdi.RefreshFileManager()
			Cursor = Cursors.Default
		End Try
	End Sub

#End Region

End Class
