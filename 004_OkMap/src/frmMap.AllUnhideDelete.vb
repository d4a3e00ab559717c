' Shortcut-menu handlers on the map form that either make hidden objects visible again or empty
' whole object lists. An object counts as hidden when its visibility-specified flag is True and
' its visibility value is False. Unhiding clears that flag rather than writing True into the
' value. Every change sets a dirty flag: mFlModMap for map vector objects, and flModGpx, flModTop
' or flModPho on the loaded file that owns the object. The delete handlers ask for confirmation,
' empty the matching list in every loaded file and record an undo/redo step. Every handler ends in
' a Finally block that refreshes the MDI menus, redraws the picture, refreshes the file manager
' and restores the cursor.
#Region "Imports"

Imports Cartography.XsdMap
Imports Cartography.FunctionsGpx
Imports WeifenLuo.WinFormsUI.Docking
Imports WinForm

#End Region ' Imports 

Partial Public Class frmMap : Inherits DockContent

#Region "Variables"

#End Region ' Variables

#Region "Form"

#Region "Context Menu"

    ''' <summary>
    ''' Unhides only pie objects, checking every pie in every theme of the current map's vector
    ''' data. Unlike the delete handlers, it records no undo/redo step.
    ''' </summary>
    Private Sub cmnAllUnHidePie_Click(sender As Object, e As EventArgs) Handles cmnAllUnhidePie.Click
        Try
            Cursor = Cursors.WaitCursor
            For i = 0 To mMap.vect.themeCollection.Count - 1
                For j1 = 0 To mMap.vect.themeCollection(i).piesCollection.Count - 1
                    ' Both conditions must hold, so a pie whose flag is already False, or whose
                    ' value is True, is left alone. For example, a theme with three pies where
                    ' only the second has flag True and value False gets only that pie's flag
                    ' cleared, and mFlModMap turns True. If no pie matches, mFlModMap keeps
                    ' whatever value it already had.
                    If mMap.vect.themeCollection(i).piesCollection.Item(j1).pvisibleSpecified AndAlso mMap.vect.themeCollection(i).piesCollection.Item(j1).visible = False Then mMap.vect.themeCollection(i).piesCollection.Item(j1).pvisibleSpecified = False : mFlModMap = True
                Next j1
            Next i
        Catch ex As Exception
            ' Any exception is reported through App.FatalError, and the End statement that follows
            ' ends the whole application instead of letting the form continue.
            App.FatalError(New ErrorMessage(ex))
            End
        Finally
            ' The Finally block runs even when no pie changed, so the menus are refreshed and the
            ' map is redrawn on every click. The DrawLayers call passes True only in its third
            ' argument.
            frmMdi.SetMenuMdi(True)
            DrawLayers(picImage, False, True, False, False, False, False, False)
            frmMdi.RefreshFileManager()
            Cursor = Cursors.Default
        End Try
    End Sub

    ''' <summary>
    ''' Unhides every vector geometry kind in the map: points, multipoints, polylines, polygons and
    ''' pies. It makes one full pass over the themes for each kind, using the same flag-and-value
    ''' test on every item.
    ''' </summary>
    Private Sub cmnAllUnHideVct_Click(sender As Object, e As EventArgs) Handles cmnAllUnhideVct.Click
        Try
            Cursor = Cursors.WaitCursor

            ' unhide points
            For i = 0 To mMap.vect.themeCollection.Count - 1
                For j = 0 To mMap.vect.themeCollection(i).pointsCollection.Count - 1
                    ' mFlModMap may be set to True many times in one click, and assigning it again
                    ' has no further effect. It is never reset to False here, so an earlier
                    ' modification is kept.
                    If mMap.vect.themeCollection(i).pointsCollection.Item(j).pvisibleSpecified = True _
                    AndAlso mMap.vect.themeCollection(i).pointsCollection.Item(j).visible = False _
                    Then mMap.vect.themeCollection(i).pointsCollection.Item(j).pvisibleSpecified = _
                    False : mFlModMap = True
                Next j
            Next i
            ' unhide multiPoints
            For i = 0 To mMap.vect.themeCollection.Count - 1
                For j = 0 To mMap.vect.themeCollection(i).multiPointsCollection.Count - 1
                    If mMap.vect.themeCollection(i).multiPointsCollection.Item(j).pvisibleSpecified _
                    AndAlso mMap.vect.themeCollection(i).multiPointsCollection.Item(j).visible _
                    = False Then mMap.vect.themeCollection(i).multiPointsCollection.Item(j). _
                    pvisibleSpecified = False : mFlModMap = True
                Next j
            Next i
            ' unhide polyLines
            For i = 0 To mMap.vect.themeCollection.Count - 1
                For j2 = 0 To mMap.vect.themeCollection(i).polyLinesCollection.Count - 1
                    If mMap.vect.themeCollection(i).polyLinesCollection.Item(j2).pvisibleSpecified _
                    AndAlso mMap.vect.themeCollection(i).polyLinesCollection.Item(j2).visible = _
                    False Then mMap.vect.themeCollection(i).polyLinesCollection.Item(j2). _
                    pvisibleSpecified = False : mFlModMap = True
                Next j2
            Next i
            ' unhide polygons
            For i = 0 To mMap.vect.themeCollection.Count - 1
                For j2 = 0 To mMap.vect.themeCollection(i).polygonsCollection.Count - 1
                    If mMap.vect.themeCollection(i).polygonsCollection.Item(j2).pvisibleSpecified _
                    AndAlso mMap.vect.themeCollection(i).polygonsCollection.Item(j2).visible = _
                    False Then mMap.vect.themeCollection(i).polygonsCollection.Item(j2). _
                    pvisibleSpecified = False : mFlModMap = True
                Next j2
            Next i
            ' unhide pies
            For i = 0 To mMap.vect.themeCollection.Count - 1
                For j1 = 0 To mMap.vect.themeCollection(i).piesCollection.Count - 1
                    If mMap.vect.themeCollection(i).piesCollection.Item(j1).pvisibleSpecified _
                    AndAlso mMap.vect.themeCollection(i).piesCollection.Item(j1).visible = False _
                    Then mMap.vect.themeCollection(i).piesCollection.Item(j1).pvisibleSpecified = _
                    False : mFlModMap = True
                Next j1
            Next i

        Catch ex As Exception
            App.FatalError(New ErrorMessage(ex))
            End
        Finally
            frmMdi.SetMenuMdi(True)
            ' The redraw uses the same argument pattern as the pie-only handler, even though this
            ' handler can change all five geometry kinds.
            DrawLayers(picImage, False, True, False, False, False, False, False)
            frmMdi.RefreshFileManager()
            Cursor = Cursors.Default
        End Try
    End Sub

    ''' <summary>
    ''' Unhides everything it can reach, in a fixed order. First come GPX waypoints, routes and
    ''' tracks, then toponyms and photos in every loaded file. Next the undo/redo step is recorded,
    ''' and finally map icons, comments and all theme geometries are unhidden. Because the undo/redo
    ''' call sits between these two groups, it runs after the file-backed objects have changed but
    ''' before any map vector object changes.
    ''' </summary>
    Private Sub cmnAllUnHideAll_Click(sender As Object, e As EventArgs) Handles cmnAllUnhideAll.Click
        Try
            Cursor = Cursors.WaitCursor
            ' unhide wpt
            For k = 0 To App.gGpxs.gpxFileCollection.Count - 1
                For j = 0 To App.gGpxs.gpxFileCollection.Item(k).gpxs.wptCollection.Count - 1
                    ' GPX items keep their visibility pair in their extensions options, as
                    ' pshapevisSpecified and shapevis. The dirty flag is set per file, so only
                    ' files that actually had a hidden item are marked. For example, with two
                    ' files where only the one at index 1 holds a hidden waypoint, only that
                    ' file's flModGpx becomes True.
                    If App.gGpxs.gpxFileCollection.Item(k).gpxs.wptCollection.Item(j).extensions.wptoptions.pshapevisSpecified = True _
                        AndAlso App.gGpxs.gpxFileCollection.Item(k).gpxs.wptCollection.Item(j).extensions.wptoptions.shapevis = False _
                        Then App.gGpxs.gpxFileCollection.Item(k).gpxs.wptCollection.Item(j).extensions.wptoptions.pshapevisSpecified = _
                        False : App.gGpxs.gpxFileCollection.Item(k).flModGpx = True
                Next j
                ' unhide rte
                For j = 0 To App.gGpxs.gpxFileCollection.Item(k).gpxs.rteCollection.Count - 1
                    ' Routes and tracks use the same test through rteoptions and trkoptions, and
                    ' they mark the same per-file flModGpx flag as waypoints.
                    If App.gGpxs.gpxFileCollection.Item(k).gpxs.rteCollection.Item(j).extensions.rteoptions.pshapevisSpecified = True _
                        AndAlso App.gGpxs.gpxFileCollection.Item(k).gpxs.rteCollection.Item(j).extensions.rteoptions.shapevis = False _
                        Then App.gGpxs.gpxFileCollection.Item(k).gpxs.rteCollection.Item(j).extensions.rteoptions.pshapevisSpecified = _
                        False : App.gGpxs.gpxFileCollection.Item(k).flModGpx = True
                Next j
                ' unhide trk
                For j = 0 To App.gGpxs.gpxFileCollection.Item(k).gpxs.trkCollection.Count - 1
                    If App.gGpxs.gpxFileCollection.Item(k).gpxs.trkCollection.Item(j).extensions.trkoptions.pshapevisSpecified = True _
                        AndAlso App.gGpxs.gpxFileCollection.Item(k).gpxs.trkCollection.Item(j).extensions.trkoptions.shapevis = False _
                        Then App.gGpxs.gpxFileCollection.Item(k).gpxs.trkCollection.Item(j).extensions.trkoptions.pshapevisSpecified = _
                        False : App.gGpxs.gpxFileCollection.Item(k).flModGpx = True
                Next j
            Next k
            ' unhide top
            For k = 0 To App.gToponyms.toponymFileCollection.Count - 1
                For j = 0 To App.gToponyms.toponymFileCollection.Item(k).toponyms.toponymCollection.Count - 1
                    ' Toponyms keep their visibility pair directly on each item, and a change
                    ' marks the owning toponym file through flModTop.
                    If App.gToponyms.toponymFileCollection.Item(k).toponyms.toponymCollection.Item(j).pvisibleSpecified = True _
                        AndAlso App.gToponyms.toponymFileCollection.Item(k).toponyms.toponymCollection.Item(j).visible = False _
                        Then App.gToponyms.toponymFileCollection.Item(k).toponyms.toponymCollection.Item(j).pvisibleSpecified = False : _
                        App.gToponyms.toponymFileCollection.Item(k).flModTop = True
                Next j
            Next k
            ' unhide Pho
            For k = 0 To App.gPhotos.photoFileCollection.Count - 1
                For j = 0 To App.gPhotos.photoFileCollection.Item(k).photos.photoCollection.Count - 1
                    ' Photos follow the same pattern as toponyms and mark their own file through
                    ' flModPho.
                    If App.gPhotos.photoFileCollection.Item(k).photos.photoCollection.Item(j).pvisibleSpecified = True _
                        AndAlso App.gPhotos.photoFileCollection.Item(k).photos.photoCollection.Item(j).visible = False _
                        Then App.gPhotos.photoFileCollection.Item(k).photos.photoCollection.Item(j).pvisibleSpecified = False : _
                        App.gPhotos.photoFileCollection.Item(k).flModPho = True
                Next j
            Next k
            ' redo undo memory
            UndoRedoMemoAction()
            ' unhide icons
            For i = 0 To mMap.vect.iconCollection.Count - 1
                ' Icons and comments sit directly in the map's vector data, not inside a theme, so
                ' each needs only a single loop.
                If mMap.vect.iconCollection.Item(i).pvisibleSpecified = True AndAlso mMap.vect.iconCollection.Item(i).visible = False Then mMap.vect.iconCollection.Item(i).pvisibleSpecified = False : mFlModMap = True
            Next i
            ' unhide comments
            For i = 0 To mMap.vect.commentCollection.Count - 1
                If mMap.vect.commentCollection.Item(i).pvisibleSpecified = True AndAlso mMap.vect.commentCollection.Item(i).visible = False Then mMap.vect.commentCollection.Item(i).pvisibleSpecified = False : mFlModMap = True
            Next i
            ' unhide points
            For i = 0 To mMap.vect.themeCollection.Count - 1
                For j = 0 To mMap.vect.themeCollection(i).pointsCollection.Count - 1
                    If mMap.vect.themeCollection(i).pointsCollection.Item(j).pvisibleSpecified = True AndAlso mMap.vect.themeCollection(i).pointsCollection.Item(j).visible = False Then mMap.vect.themeCollection(i).pointsCollection.Item(j).pvisibleSpecified = False : mFlModMap = True
                Next j
            Next i
            ' unhide multiPoints
            For i = 0 To mMap.vect.themeCollection.Count - 1
                For j = 0 To mMap.vect.themeCollection(i).multiPointsCollection.Count - 1
                    If mMap.vect.themeCollection(i).multiPointsCollection.Item(j).pvisibleSpecified = True AndAlso mMap.vect.themeCollection(i).multiPointsCollection.Item(j).visible = False Then mMap.vect.themeCollection(i).multiPointsCollection.Item(j).pvisibleSpecified = False : mFlModMap = True
                Next j
            Next i
            ' unhide polyLines
            For i = 0 To mMap.vect.themeCollection.Count - 1
                For j = 0 To mMap.vect.themeCollection(i).polyLinesCollection.Count - 1
                    If mMap.vect.themeCollection(i).polyLinesCollection.Item(j).pvisibleSpecified = True AndAlso mMap.vect.themeCollection(i).polyLinesCollection.Item(j).visible = False Then mMap.vect.themeCollection(i).polyLinesCollection.Item(j).pvisibleSpecified = False : mFlModMap = True
                Next j
            Next i
            ' unhide polygons
            For i = 0 To mMap.vect.themeCollection.Count - 1
                For j = 0 To mMap.vect.themeCollection(i).polygonsCollection.Count - 1
                    If mMap.vect.themeCollection(i).polygonsCollection.Item(j).pvisibleSpecified = True AndAlso mMap.vect.themeCollection(i).polygonsCollection.Item(j).visible = False Then mMap.vect.themeCollection(i).polygonsCollection.Item(j).pvisibleSpecified = False : mFlModMap = True
                Next j
            Next i
            ' unhide pies
            For i = 0 To mMap.vect.themeCollection.Count - 1
                For j = 0 To mMap.vect.themeCollection(i).piesCollection.Count - 1
                    If mMap.vect.themeCollection(i).piesCollection.Item(j).pvisibleSpecified = True AndAlso mMap.vect.themeCollection(i).piesCollection.Item(j).visible = False Then mMap.vect.themeCollection(i).piesCollection.Item(j).pvisibleSpecified = False : mFlModMap = True
                Next j
            Next i
        Catch ex As Exception
            App.FatalError(New ErrorMessage(ex))
            End
        Finally
            frmMdi.SetMenuMdi(True)
            ' This handler passes True for every DrawLayers flag, while the vector-only handlers
            ' pass True only in the third position.
            DrawLayers(picImage, True, True, True, True, True, True, True)
            frmMdi.RefreshFileManager()
            Cursor = Cursors.Default
        End Try
    End Sub

    ''' <summary>
    ''' Removes every waypoint from every loaded GPX file after the user confirms. The cursor is set
    ''' to Default before the dialog so the prompt does not appear under a wait cursor.
    ''' </summary>
    Private Sub cmnAllDeleteWpt_Click(sender As Object, e As EventArgs) Handles cmnAllDeleteWpt.Click
        Try
            Cursor = Cursors.Default
            ' Button2, the No answer, is the default button, so pressing Enter cancels. Exit Sub
            ' inside the Try still runs the Finally block, so a cancel also refreshes the status
            ' bar and menus and redraws the map.
            If MessageBox.Show(My.Resources.Messages.OkToClearWpt, Text, MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = DialogResult.No Then Exit Sub
            Cursor = Cursors.WaitCursor
            For k = 0 To App.gGpxs.gpxFileCollection.Count - 1
                ' RemoveRange(0, Count) empties the list in place. For a file with no waypoints,
                ' Count is 0 and nothing is removed, but the file is still marked as modified on
                ' the next lines.
                App.gGpxs.gpxFileCollection.Item(k).gpxs.wptCollection.RemoveRange(0, App.gGpxs.gpxFileCollection.Item(k).gpxs.wptCollection.Count)
                ' The bounds are recomputed after the removal so they come from the file's
                ' contents without the deleted waypoints.
                SetGpxBounds(App.gGpxs.gpxFileCollection.Item(k).gpxs)
                App.gGpxs.gpxFileCollection.Item(k).flModGpx = True
            Next k
            ' gestion memoire des actions Undo/Redo
            UndoRedoMemoAction()
        Catch ex As Exception
            App.FatalError(New ErrorMessage(ex))
            End
        Finally
            ' The GPX status bar is refreshed first because the object counts it shows have
            ' changed.
            frmMdi.StatusBarGpx()
            frmMdi.SetMenuMdi(True)
            ' Only the fifth DrawLayers flag is True, the same pattern used by all the GPX delete
            ' handlers.
            DrawLayers(picImage, False, False, False, False, True, False, False)
            frmMdi.RefreshFileManager()
            Cursor = Cursors.Default
        End Try
    End Sub

    ''' <summary>
    ''' Works like the waypoint deletion but empties each file's route list. Bounds are recomputed
    ''' and flModGpx is set for every file, even one that had no routes.
    ''' </summary>
    Private Sub cmnAllDeleteRte_Click(sender As Object, e As EventArgs) Handles cmnAllDeleteRte.Click
        Try
            Cursor = Cursors.Default
            If MessageBox.Show(My.Resources.Messages.OkToClearRte, Text, MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = DialogResult.No Then Exit Sub
            Cursor = Cursors.WaitCursor
            For k = 0 To App.gGpxs.gpxFileCollection.Count - 1
                ' A list that is already empty gives Count 0, so RemoveRange removes nothing and
                ' does not fail.
                App.gGpxs.gpxFileCollection.Item(k).gpxs.rteCollection.RemoveRange(0, App.gGpxs.gpxFileCollection.Item(k).gpxs.rteCollection.Count)
                SetGpxBounds(App.gGpxs.gpxFileCollection.Item(k).gpxs)
                App.gGpxs.gpxFileCollection.Item(k).flModGpx = True
            Next k
            ' gestion memoire des actions Undo/Redo
            UndoRedoMemoAction()
        Catch ex As Exception
            App.FatalError(New ErrorMessage(ex))
            End
        Finally
            frmMdi.StatusBarGpx()
            frmMdi.SetMenuMdi(True)
            DrawLayers(picImage, False, False, False, False, True, False, False)
            frmMdi.RefreshFileManager()
            Cursor = Cursors.Default
        End Try
    End Sub

    ''' <summary>
    ''' Works like the waypoint deletion but empties each file's track list, with the same
    ''' confirmation default and refresh sequence.
    ''' </summary>
    Private Sub cmnAllDeleteTrk_Click(sender As Object, e As EventArgs) Handles cmnAllDeleteTrk.Click
        Try
            Cursor = Cursors.Default
            If MessageBox.Show(My.Resources.Messages.OkToClearTrk, Text, MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = DialogResult.No Then Exit Sub
            Cursor = Cursors.WaitCursor
            For k = 0 To App.gGpxs.gpxFileCollection.Count - 1
                ' Tracks are removed whole, so no track points remain in any file once this loop
                ' finishes.
                App.gGpxs.gpxFileCollection.Item(k).gpxs.trkCollection.RemoveRange(0, App.gGpxs.gpxFileCollection.Item(k).gpxs.trkCollection.Count)
                SetGpxBounds(App.gGpxs.gpxFileCollection.Item(k).gpxs)
                App.gGpxs.gpxFileCollection.Item(k).flModGpx = True
            Next k
            ' gestion memoire des actions Undo/Redo
            UndoRedoMemoAction()
        Catch ex As Exception
            App.FatalError(New ErrorMessage(ex))
            End
        Finally
            frmMdi.StatusBarGpx()
            frmMdi.SetMenuMdi(True)
            DrawLayers(picImage, False, False, False, False, True, False, False)
            frmMdi.RefreshFileManager()
            Cursor = Cursors.Default
        End Try
    End Sub

    ''' <summary>
    ''' Empties waypoints, routes and tracks in every loaded GPX file after one confirmation. The
    ''' result is GPX files with no objects left in them.
    ''' </summary>
    Private Sub cmnAllDeleteGpx_Click(sender As Object, e As EventArgs) Handles cmnAllDeleteGpx.Click
        Try
            Cursor = Cursors.Default
            If MessageBox.Show(My.Resources.Messages.OkToClearGpx, Text, MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = DialogResult.No Then Exit Sub
            Cursor = Cursors.WaitCursor
            For k = 0 To App.gGpxs.gpxFileCollection.Count - 1
                App.gGpxs.gpxFileCollection.Item(k).gpxs.wptCollection.RemoveRange(0, App.gGpxs.gpxFileCollection.Item(k).gpxs.wptCollection.Count)
                App.gGpxs.gpxFileCollection.Item(k).gpxs.rteCollection.RemoveRange(0, App.gGpxs.gpxFileCollection.Item(k).gpxs.rteCollection.Count)
                App.gGpxs.gpxFileCollection.Item(k).gpxs.trkCollection.RemoveRange(0, App.gGpxs.gpxFileCollection.Item(k).gpxs.trkCollection.Count)
                ' SetGpxBounds is called once per file, after all three lists are emptied, rather
                ' than once per list.
                SetGpxBounds(App.gGpxs.gpxFileCollection.Item(k).gpxs)
                App.gGpxs.gpxFileCollection.Item(k).flModGpx = True
            Next k
            ' gestion memoire des actions Undo/Redo
            UndoRedoMemoAction()
        Catch ex As Exception
            App.FatalError(New ErrorMessage(ex))
            End
        Finally
            frmMdi.StatusBarGpx()
            frmMdi.SetMenuMdi(True)
            DrawLayers(picImage, False, False, False, False, True, False, False)
            frmMdi.RefreshFileManager()
            Cursor = Cursors.Default
        End Try
    End Sub

    ''' <summary>
    ''' Empties the toponym list of every loaded toponym file after confirmation. Unlike the GPX
    ''' deletions, it recomputes no bounds.
    ''' </summary>
    Private Sub cmnAllDeleteTop_Click(sender As Object, e As EventArgs) Handles cmnAllDeleteTop.Click
        Try
            Cursor = Cursors.Default
            If MessageBox.Show(My.Resources.Messages.OkToClearTop, Text, MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = DialogResult.No Then Exit Sub
            Cursor = Cursors.WaitCursor
            For k = 0 To App.gToponyms.toponymFileCollection.Count - 1
                App.gToponyms.toponymFileCollection.Item(k).toponyms.toponymCollection.RemoveRange(0, App.gToponyms.toponymFileCollection.Item(k).toponyms.toponymCollection.Count)
                ' Every toponym file is marked as modified, including files whose list was already
                ' empty.
                App.gToponyms.toponymFileCollection.Item(k).flModTop = True
            Next k
            ' gestion memoire des actions Undo/Redo
            UndoRedoMemoAction()
        Catch ex As Exception
            App.FatalError(New ErrorMessage(ex))
            End
        Finally
            ' The toponym status bar is refreshed instead of the GPX one, and the redraw that
            ' follows sets only the third DrawLayers flag.
            frmMdi.StatusBarTop()
            frmMdi.SetMenuMdi(True)
            DrawLayers(picImage, False, False, True, False, False, False, False)
            frmMdi.RefreshFileManager()
            Cursor = Cursors.Default
        End Try
    End Sub

#End Region ' Context Menu

#End Region ' Form

End Class
