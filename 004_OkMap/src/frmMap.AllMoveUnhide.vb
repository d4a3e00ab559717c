' Menu handlers for the map form's "All" commands. The move commands open a modal direction dialog
' whose eight arrow buttons are wired back to this form's handlers. The unhide commands walk every
' loaded GPX, toponym or photo file, or the map's vector collections, and clear the "specified"
' marker on each object that is flagged hidden. Each unhide handler marks modified only the files,
' or the map, that it actually changed, then refreshes menus and the file manager and redraws the
' matching layer. The GPX, toponym and photo handlers also record an undo/redo step after the
' loop; the map-object handlers do not. Any exception is passed to FatalError, and End then stops
' the program.
Imports WinForm
Imports Cartography
Imports Cartography.clsConstantsImage

Partial Public Class frmMap
    Inherits WeifenLuo.WinFormsUI.Docking.DockContent

#Region "Objects for Map"
#End Region


#Region "Files Verb"


#End Region

#Region "All Verb"


    ''' <summary>
    ''' Opens the move dialog for whichever of the thirteen object-type menu items was clicked; the
    ''' dialog learns the object type only from the two menu references set below.
    ''' </summary>
    Private Sub cmnAllMove_click(sender As Object, e As EventArgs) Handles cmnAllMoveWpt.Click, cmnAllMoveRte.Click, cmnAllMoveTrk.Click, cmnAllMoveGpx.Click, cmnAllMoveTop.Click, cmnAllMoveMapIco.Click, _
                         cmnAllMoveMapCom.Click, cmnAllMovePnt.Click, cmnAllMoveMpnt.Click, cmnAllMovePli.Click, cmnAllMovePgo.Click, cmnAllMovePie.Click, cmnAllMoveVct.Click

        ' A failure anywhere in the sequence is treated as fatal: it is reported through
        ' FatalError and End stops the whole application.
        Try
            ' Close dialog box
            If Not IsNothing(frmAttribObjMove) Then frmAttribObjMove.Close()

            ' Set Global Variables
            frmAttribObjMove = New frmAttribObjMove()
            ' The parent menu goes in mToolstripItem and the clicked item in
            ' mToolstripMenuItemSub. The cast on the next line requires the sender to be a
            ' ToolStripMenuItem, which holds for every handled Click event.
            frmAttribObjMove.mToolstripItem = (CType(sender, ToolStripItem)).OwnerItem
            frmAttribObjMove.mToolstripMenuItemSub = CType(sender, ToolStripMenuItem)
            ' The direction handlers are attached to a fresh instance on each call, and that
            ' instance is disposed after it closes, so repeated use never stacks handlers on one
            ' dialog.
            AddHandler frmAttribObjMove.cmdPointUp.Click, AddressOf frmAttribObjMoveCmdPointUp
            AddHandler frmAttribObjMove.cmdPointRightUp.Click, AddressOf frmAttribObjMoveCmdPointRightUp
            AddHandler frmAttribObjMove.cmdPointRight.Click, AddressOf frmAttribObjMoveCmdPointRight
            AddHandler frmAttribObjMove.cmdPointRightDown.Click, AddressOf frmAttribObjMoveCmdPointRightDown
            AddHandler frmAttribObjMove.cmdPointDown.Click, AddressOf frmAttribObjMoveCmdPointDown
            AddHandler frmAttribObjMove.cmdPointLeftDown.Click, AddressOf frmAttribObjMoveCmdPointLeftDown
            AddHandler frmAttribObjMove.cmdPointLeft.Click, AddressOf frmAttribObjMoveCmdPointLeft
            AddHandler frmAttribObjMove.cmdPointLeftUp.Click, AddressOf frmAttribObjMoveCmdPointLeftUp
            ' Ownership is set before the modal show and removed once ShowDialog returns, that is,
            ' after the user closes the dialog. A form closed after ShowDialog is hidden, not
            ' disposed, so the explicit Dispose releases it.
            Me.AddOwnedForm(frmAttribObjMove)
            frmAttribObjMove.ShowDialog()
            Me.RemoveOwnedForm(frmAttribObjMove)
            frmAttribObjMove.Dispose()
            ' Returns keyboard focus to the map picture once the modal dialog has gone.
            Me.picImage.Focus()
        Catch ex As Exception
            FatalError(New ErrorMessage(ex))
            End
        End Try

    End Sub
    ''' <summary>
    ''' Follows the same steps as cmnAllMove_click, but for the label menu items. Only the clicked
    ''' item and its parent tell the dialog that a label move was requested.
    ''' </summary>
    Private Sub cmnAllMoveLab_click(sender As Object, e As EventArgs) Handles cmnAllMoveLabWpt.Click, cmnAllMoveLabRte.Click, cmnAllMoveLabRteWpt.Click, cmnAllMoveLabTrk.Click, cmnAllMoveLabGpx.Click, cmnAllMoveLabTop.Click

        Try
            ' Close dialog box
            If Not IsNothing(frmAttribObjMove) Then frmAttribObjMove.Close()

            ' Set Global Variables
            frmAttribObjMove = New frmAttribObjMove()
            frmAttribObjMove.mToolstripItem = (CType(sender, ToolStripItem)).OwnerItem
            frmAttribObjMove.mToolstripMenuItemSub = CType(sender, ToolStripMenuItem)
            AddHandler frmAttribObjMove.cmdPointUp.Click, AddressOf frmAttribObjMoveCmdPointUp
            AddHandler frmAttribObjMove.cmdPointRightUp.Click, AddressOf frmAttribObjMoveCmdPointRightUp
            AddHandler frmAttribObjMove.cmdPointRight.Click, AddressOf frmAttribObjMoveCmdPointRight
            AddHandler frmAttribObjMove.cmdPointRightDown.Click, AddressOf frmAttribObjMoveCmdPointRightDown
            AddHandler frmAttribObjMove.cmdPointDown.Click, AddressOf frmAttribObjMoveCmdPointDown
            AddHandler frmAttribObjMove.cmdPointLeftDown.Click, AddressOf frmAttribObjMoveCmdPointLeftDown
            AddHandler frmAttribObjMove.cmdPointLeft.Click, AddressOf frmAttribObjMoveCmdPointLeft
            AddHandler frmAttribObjMove.cmdPointLeftUp.Click, AddressOf frmAttribObjMoveCmdPointLeftUp
            Me.AddOwnedForm(frmAttribObjMove)
            frmAttribObjMove.ShowDialog()
            Me.RemoveOwnedForm(frmAttribObjMove)
            frmAttribObjMove.Dispose()
            Me.picImage.Focus()
        Catch ex As Exception
            FatalError(New ErrorMessage(ex))
            End
        End Try

    End Sub

    ''' <summary>
    ''' Unhides every waypoint in every loaded GPX file.
    ''' </summary>
    Private Sub cmnAllUnHideWpt_Click(sender As Object, e As EventArgs) Handles cmnAllUnhideWpt.Click
        Try
            Cursor = Cursors.WaitCursor
            For i = 0 To gGpxs.gpxFileCollection.Count - 1
                ' Each waypoint must have extensions.wptoptions, or the access fails and ends
                ' the program.
                For j = 0 To gGpxs.gpxFileCollection(i).gpxs.wptCollection.Count - 1
                    ' Only an object with pshapevisSpecified True and shapevis False is touched.
                    ' For example, in a file with waypoints flagged True/False, True/True and
                    ' False/False, only the first changes. Only the marker is cleared; shapevis
                    ' keeps its False value.
                    If gGpxs.gpxFileCollection(i).gpxs.wptCollection(j).extensions.wptoptions.pshapevisSpecified = True AndAlso gGpxs.gpxFileCollection(i).gpxs.wptCollection(j).extensions.wptoptions.shapevis = False Then
                        gGpxs.gpxFileCollection(i).gpxs.wptCollection(j).extensions.wptoptions.pshapevisSpecified = False
                        ' The file's modified flag is only ever set here, never reset, so a file
                        ' with no hidden waypoints keeps whatever state it already had.
                        gGpxs.gpxFileCollection(i).flModGpx = True
                    End If
                Next
            Next
            ' Called even when no object changed, so each use of the command records one undo/redo
            ' step.
            UndoRedoMemoAction()
        Catch ex As Exception
            FatalError(New ErrorMessage(ex))
            End
        Finally
            ' Runs on the normal path too, so the status bar, menus, drawing and file manager are
            ' refreshed even when nothing was hidden.
            frmMdi.StatusBarGpx()
            frmMdi.SetMenuMdi(True)
            ' Only the fifth layer flag is True, the same choice every GPX unhide handler makes.
            DrawLayers(picImage, False, False, False, False, True, False, False)
            frmMdi.RefreshFileManager()
            Cursor = Cursors.Default
        End Try
    End Sub
    ''' <summary>
    ''' Same test as the waypoint handler, applied to routes through rteoptions.
    ''' </summary>
    Private Sub cmnAllUnHideRte_Click(sender As Object, e As EventArgs) Handles cmnAllUnhideRte.Click
        Try
            Cursor = Cursors.WaitCursor
            For i = 0 To gGpxs.gpxFileCollection.Count - 1
                For j = 0 To gGpxs.gpxFileCollection(i).gpxs.rteCollection.Count - 1
                    If gGpxs.gpxFileCollection(i).gpxs.rteCollection(j).extensions.rteoptions.pshapevisSpecified = True AndAlso gGpxs.gpxFileCollection(i).gpxs.rteCollection(j).extensions.rteoptions.shapevis = False Then
                        gGpxs.gpxFileCollection(i).gpxs.rteCollection(j).extensions.rteoptions.pshapevisSpecified = False
                        gGpxs.gpxFileCollection(i).flModGpx = True
                    End If
                Next
            Next
            UndoRedoMemoAction()
        Catch ex As Exception
            FatalError(New ErrorMessage(ex))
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
    ''' Same test again, applied to tracks through trkoptions.
    ''' </summary>
    Private Sub cmnAllUnHideTrk_Click(sender As Object, e As EventArgs) Handles cmnAllUnhideTrk.Click
        Try
            Cursor = Cursors.WaitCursor
            For i = 0 To gGpxs.gpxFileCollection.Count - 1
                For j = 0 To gGpxs.gpxFileCollection(i).gpxs.trkCollection.Count - 1
                    If gGpxs.gpxFileCollection(i).gpxs.trkCollection(j).extensions.trkoptions.pshapevisSpecified = True AndAlso gGpxs.gpxFileCollection(i).gpxs.trkCollection(j).extensions.trkoptions.shapevis = False Then
                        gGpxs.gpxFileCollection(i).gpxs.trkCollection(j).extensions.trkoptions.pshapevisSpecified = False
                        gGpxs.gpxFileCollection(i).flModGpx = True
                    End If
                Next
            Next
            UndoRedoMemoAction()
        Catch ex As Exception
            FatalError(New ErrorMessage(ex))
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
    ''' Does the waypoint, route and track passes for each file in turn, then records a single
    ''' undo/redo step and a single redraw for all three.
    ''' </summary>
    Private Sub cmnAllUnHideGpx_Click(sender As Object, e As EventArgs) Handles cmnAllUnhideGpx.Click
        Try
            Cursor = Cursors.WaitCursor
            For i As Integer = 0 To gGpxs.gpxFileCollection.Count - 1

                ' Each of the three loops can set flModGpx on the same file; setting it more than
                ' once has no further effect.
                For j As Integer = 0 To gGpxs.gpxFileCollection(i).gpxs.wptCollection.Count - 1
                    If gGpxs.gpxFileCollection(i).gpxs.wptCollection(j).extensions.wptoptions.pshapevisSpecified = True AndAlso gGpxs.gpxFileCollection(i).gpxs.wptCollection(j).extensions.wptoptions.shapevis = False Then
                        gGpxs.gpxFileCollection(i).gpxs.wptCollection(j).extensions.wptoptions.pshapevisSpecified = False
                        gGpxs.gpxFileCollection(i).flModGpx = True
                    End If
                Next
                For j As Integer = 0 To gGpxs.gpxFileCollection(i).gpxs.rteCollection.Count - 1
                    If gGpxs.gpxFileCollection(i).gpxs.rteCollection(j).extensions.rteoptions.pshapevisSpecified = True AndAlso gGpxs.gpxFileCollection(i).gpxs.rteCollection(j).extensions.rteoptions.shapevis = False Then
                        gGpxs.gpxFileCollection(i).gpxs.rteCollection(j).extensions.rteoptions.pshapevisSpecified = False
                        gGpxs.gpxFileCollection(i).flModGpx = True
                    End If
                Next
                For j As Integer = 0 To gGpxs.gpxFileCollection(i).gpxs.trkCollection.Count - 1
                    If gGpxs.gpxFileCollection(i).gpxs.trkCollection(j).extensions.trkoptions.pshapevisSpecified = True AndAlso gGpxs.gpxFileCollection(i).gpxs.trkCollection(j).extensions.trkoptions.shapevis = False Then
                        gGpxs.gpxFileCollection(i).gpxs.trkCollection(j).extensions.trkoptions.pshapevisSpecified = False
                        gGpxs.gpxFileCollection(i).flModGpx = True
                    End If
                Next
            Next
            UndoRedoMemoAction()
        Catch ex As Exception
            FatalError(New ErrorMessage(ex))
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
    ''' Toponyms carry their own pvisibleSpecified and visible pair rather than an extensions block,
    ''' and a change marks the toponym file through flModTop.
    ''' </summary>
    Private Sub cmnAllUnHideTop_Click(sender As Object, e As EventArgs) Handles cmnAllUnhideTop.Click

        Try
            Cursor = Cursors.WaitCursor
            For i = 0 To gToponyms.toponymFileCollection.Count - 1
                For j = 0 To gToponyms.toponymFileCollection(i).toponyms.toponymCollection.Count - 1
                    If gToponyms.toponymFileCollection(i).toponyms.toponymCollection(j).pvisibleSpecified = True AndAlso gToponyms.toponymFileCollection(i).toponyms.toponymCollection(j).visible = False Then
                        gToponyms.toponymFileCollection(i).toponyms.toponymCollection(j).pvisibleSpecified = False
                        gToponyms.toponymFileCollection(i).flModTop = True
                    End If
                Next
            Next
            UndoRedoMemoAction()
        Catch ex As Exception
            FatalError(New ErrorMessage(ex))
            End
        Finally
            frmMdi.StatusBarTop()
            frmMdi.SetMenuMdi(True)
            ' Only the third layer flag is True for toponyms, and the status bar is refreshed with
            ' StatusBarTop instead of StatusBarGpx.
            DrawLayers(picImage, False, False, True, False, False, False, False)
            frmMdi.RefreshFileManager()
            Cursor = Cursors.Default
        End Try
    End Sub
    ''' <summary>
    ''' Photos use the same visible/pvisibleSpecified test, mark their file through flModPho, and
    ''' redraw with the fourth flag.
    ''' </summary>
    Private Sub cmnAllUnHidePho_Click(sender As Object, e As EventArgs) Handles cmnAllUnhidePho.Click

        Try
            Cursor = Cursors.WaitCursor
            For i = 0 To gPhotos.photoFileCollection.Count - 1
                For j = 0 To gPhotos.photoFileCollection(i).photos.photoCollection.Count - 1
                    If gPhotos.photoFileCollection(i).photos.photoCollection(j).pvisibleSpecified = True AndAlso gPhotos.photoFileCollection(i).photos.photoCollection(j).visible = False Then
                        gPhotos.photoFileCollection(i).photos.photoCollection(j).pvisibleSpecified = False
                        gPhotos.photoFileCollection(i).flModPho = True
                    End If
                Next
            Next
            UndoRedoMemoAction()
        Catch ex As Exception
            FatalError(New ErrorMessage(ex))
            End
        Finally
            frmMdi.StatusBarPho()
            frmMdi.SetMenuMdi(True)
            DrawLayers(picImage, False, False, False, True, False, False, False)
            frmMdi.RefreshFileManager()
            Cursor = Cursors.Default
        End Try
    End Sub


    ''' <summary>
    ''' Map icons live in one flat collection on the current map. A change sets the map-wide
    ''' mFlModMap rather than a per-file flag, and this handler records no undo/redo step.
    ''' </summary>
    Private Sub cmnAllUnHideMapIco_Click(sender As Object, e As EventArgs) Handles cmnAllUnhideMapIco.Click
        Try
            Cursor = Cursors.WaitCursor
            For i = 0 To mMap.vect.iconCollection.Count - 1
                If mMap.vect.iconCollection(i).pvisibleSpecified = True AndAlso mMap.vect.iconCollection(i).visible = False Then
                    mMap.vect.iconCollection(i).pvisibleSpecified = False
                    mFlModMap = True
                End If
            Next
        Catch ex As Exception
            FatalError(New ErrorMessage(ex))
            End
        Finally
            frmMdi.SetMenuMdi(True)
            ' Every map-object unhide handler redraws with only the second layer flag True and
            ' skips the status bar update.
            DrawLayers(picImage, False, True, False, False, False, False, False)
            frmMdi.RefreshFileManager()
            Cursor = Cursors.Default
        End Try
    End Sub
    ''' <summary>
    ''' Same pattern as the icon handler, applied to the map's comment collection.
    ''' </summary>
    Private Sub cmnAllUnHideMapCom_Click(sender As Object, e As EventArgs) Handles cmnAllUnhideMapCom.Click

        Try
            Cursor = Cursors.WaitCursor
            For i = 0 To mMap.vect.commentCollection.Count - 1
                If mMap.vect.commentCollection(i).pvisibleSpecified = True AndAlso mMap.vect.commentCollection(i).visible = False Then
                    mMap.vect.commentCollection(i).pvisibleSpecified = False
                    mFlModMap = True
                End If
            Next
        Catch ex As Exception
            FatalError(New ErrorMessage(ex))
            End
        Finally
            frmMdi.SetMenuMdi(True)
            DrawLayers(picImage, False, True, False, False, False, False, False)
            frmMdi.RefreshFileManager()
            Cursor = Cursors.Default
        End Try

    End Sub

    ''' <summary>
    ''' Points are held per theme, so every theme's pointsCollection is scanned; one hidden point in
    ''' any theme is enough to set mFlModMap.
    ''' </summary>
    Private Sub cmnAllUnHidePnt_Click(sender As Object, e As EventArgs) Handles cmnAllUnhidePnt.Click
        Try
            Cursor = Cursors.WaitCursor
            For i = 0 To mMap.vect.themeCollection.Count - 1
                For j = 0 To mMap.vect.themeCollection(i).pointsCollection.Count - 1
                    If mMap.vect.themeCollection(i).pointsCollection(j).pvisibleSpecified = True AndAlso mMap.vect.themeCollection(i).pointsCollection(j).visible = False Then
                        mMap.vect.themeCollection(i).pointsCollection(j).pvisibleSpecified = False
                        mFlModMap = True
                    End If
                Next
            Next
        Catch ex As Exception
            FatalError(New ErrorMessage(ex))
            End
        Finally
            frmMdi.SetMenuMdi(True)
            DrawLayers(picImage, False, True, False, False, False, False, False)
            frmMdi.RefreshFileManager()
            Cursor = Cursors.Default
        End Try

    End Sub
    ''' <summary>
    ''' Same nested scan over each theme's multiPointsCollection.
    ''' </summary>
    Private Sub cmnAllUnHideMpnt_Click(sender As Object, e As EventArgs) Handles cmnAllUnhideMpnt.Click

        Try
            Cursor = Cursors.WaitCursor
            For i = 0 To mMap.vect.themeCollection.Count - 1
                For j = 0 To mMap.vect.themeCollection(i).multiPointsCollection.Count - 1
                    If mMap.vect.themeCollection(i).multiPointsCollection(j).pvisibleSpecified = True AndAlso mMap.vect.themeCollection(i).multiPointsCollection(j).visible = False Then
                        mMap.vect.themeCollection(i).multiPointsCollection(j).pvisibleSpecified = False
                        mFlModMap = True
                    End If
                Next
            Next
        Catch ex As Exception
            FatalError(New ErrorMessage(ex))
            End
        Finally
            frmMdi.SetMenuMdi(True)
            DrawLayers(picImage, False, True, False, False, False, False, False)
            frmMdi.RefreshFileManager()
            Cursor = Cursors.Default
        End Try
    End Sub
    ''' <summary>
    ''' Same nested scan over each theme's polyLinesCollection.
    ''' </summary>
    Private Sub cmnAllUnHidePli_Click(sender As Object, e As EventArgs) Handles cmnAllUnhidePli.Click

        Try
            Cursor = Cursors.WaitCursor
            For i = 0 To mMap.vect.themeCollection.Count - 1
                For j = 0 To mMap.vect.themeCollection(i).polyLinesCollection.Count - 1
                    If mMap.vect.themeCollection(i).polyLinesCollection(j).pvisibleSpecified = True AndAlso mMap.vect.themeCollection(i).polyLinesCollection(j).visible = False Then
                        mMap.vect.themeCollection(i).polyLinesCollection(j).pvisibleSpecified = False
                        mFlModMap = True
                    End If
                Next
            Next
        Catch ex As Exception
            FatalError(New ErrorMessage(ex))
            End
        Finally
            frmMdi.SetMenuMdi(True)
            DrawLayers(picImage, False, True, False, False, False, False, False)
            frmMdi.RefreshFileManager()
            Cursor = Cursors.Default
        End Try
    End Sub
    ''' <summary>
    ''' Same nested scan over each theme's polygonsCollection. As with the other map-object
    ''' handlers, the refresh in Finally runs whether or not any polygon was changed.
    ''' </summary>
    Private Sub cmnAllUnHidePgo_Click(sender As Object, e As EventArgs) Handles cmnAllUnhidePgo.Click

        Try
            Cursor = Cursors.WaitCursor
            For i = 0 To mMap.vect.themeCollection.Count - 1
                For j = 0 To mMap.vect.themeCollection(i).polygonsCollection.Count - 1
                    If mMap.vect.themeCollection(i).polygonsCollection(j).pvisibleSpecified = True AndAlso mMap.vect.themeCollection(i).polygonsCollection(j).visible = False Then
                        mMap.vect.themeCollection(i).polygonsCollection(j).pvisibleSpecified = False
                        mFlModMap = True
                    End If
                Next
            Next
        Catch ex As Exception
            FatalError(New ErrorMessage(ex))
            End
        Finally
            frmMdi.SetMenuMdi(True)
            DrawLayers(picImage, False, True, False, False, False, False, False)
            frmMdi.RefreshFileManager()
            Cursor = Cursors.Default
        End Try

    End Sub

#End Region

End Class
