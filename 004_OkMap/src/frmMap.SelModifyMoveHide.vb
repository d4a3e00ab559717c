' Handles map context-menu commands on selected items. Four commands open a shape-attribute dialog
' for one kind of vector shape, and two open a move dialog that has eight direction buttons. The
' remaining commands clear the visibility flag of selected items in one kind of collection. The
' dialog openers share two WithEvents fields: each closes any earlier instance, creates a new one,
' hooks its button handlers, makes it an owned form and shows it modally. The hide commands flag
' each changed file or the map as modified, recompute bounds where shown, record an undo step for
' GPX, toponym and photo data, and refresh status, menus, layers and the file manager in Finally.
Imports System.Xml.Serialization
Imports Newtonsoft.Json
Imports System.Linq
Imports ImgFreeimage
Imports Microsoft.Web.WebView2.Core

Partial Public Class frmMap
    Inherits WeifenLuo.WinFormsUI.Docking.DockContent

    ''' <summary>
    ''' Shape-attribute dialog shared by the four modify commands; each command closes the instance
    ''' held here before assigning a new one, so the field only ever points at the latest dialog.
    ''' </summary>
    Private WithEvents frmAttribSelVectShape As frmAttribSelVectShape
    ''' <summary>
    ''' Move dialog shared by the object-move and label-move commands, replaced the same way on each
    ''' command.
    ''' </summary>
    Private WithEvents frmAttribObjMove As frmAttribObjMove


    ''' <summary>
    ''' Opens the shape-attribute dialog for polylines. The handlers are attached to a freshly
    ''' created instance each time, so they never accumulate on one dialog across repeated commands.
    ''' </summary>
    Private Sub cmnSelModifyPli_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmnSelModifyPli.Click
        Try

            ' Closes any dialog left from an earlier command before the field is overwritten.
            If Not IsNothing(frmAttribSelVectShape) Then frmAttribSelVectShape.Close()
            frmAttribSelVectShape = New frmAttribSelVectShape
            AddHandler frmAttribSelVectShape.cmdOk.Click, AddressOf frmAttribSelVectShapeCmdOk
            AddHandler frmAttribSelVectShape.cmdCancel.Click, AddressOf frmAttribSelVectShapeCmdCancel
            AddHandler frmAttribSelVectShape.cmdApply.Click, AddressOf frmAttribSelVectShapeCmdApply
            ' The shape kind is stored before ShowDialog because ShowDialog blocks, and the Ok,
            ' Cancel and Apply handlers run inside its modal loop; they must find the kind already
            ' set.
            mSelModifyObj = App.SelModifyObjType.polyline
            ' Making the dialog an owned form keeps it above this map form and ties its lifetime
            ' to the form's.
            AddOwnedForm(frmAttribSelVectShape)
            frmAttribSelVectShape.ShowDialog()
            ' After the modal dialog closes, focus goes back to the map picture instead of staying
            ' where the menu left it.
            picImage.Focus()


        Catch ex As Exception
            ' Every exception is treated as fatal: the error is reported and End stops the whole
            ' application rather than returning to the map.
            App.FatalError(New WinForm.ErrorMessage(ex))
            End
        End Try
    End Sub
    ''' <summary>
    ''' Same setup as the polyline command; only the value stored in mSelModifyObj, here polygon,
    ''' differs.
    ''' </summary>
    Private Sub cmnSelModifyPgo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmnSelModifyPgo.Click
        Try

            If Not IsNothing(frmAttribSelVectShape) Then frmAttribSelVectShape.Close()
            frmAttribSelVectShape = New frmAttribSelVectShape
            AddHandler frmAttribSelVectShape.cmdOk.Click, AddressOf frmAttribSelVectShapeCmdOk
            AddHandler frmAttribSelVectShape.cmdCancel.Click, AddressOf frmAttribSelVectShapeCmdCancel
            AddHandler frmAttribSelVectShape.cmdApply.Click, AddressOf frmAttribSelVectShapeCmdApply
            mSelModifyObj = App.SelModifyObjType.polygon
            AddOwnedForm(frmAttribSelVectShape)
            frmAttribSelVectShape.ShowDialog()
            picImage.Focus()

        Catch ex As Exception
            App.FatalError(New WinForm.ErrorMessage(ex))
            End
        End Try
    End Sub
    ''' <summary>
    ''' Same setup as the polyline command with the pie shape kind.
    ''' </summary>
    Private Sub cmnSelModifyPie_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmnSelModifyPie.Click
        Try

            If Not IsNothing(frmAttribSelVectShape) Then frmAttribSelVectShape.Close()
            frmAttribSelVectShape = New frmAttribSelVectShape
            AddHandler frmAttribSelVectShape.cmdOk.Click, AddressOf frmAttribSelVectShapeCmdOk
            AddHandler frmAttribSelVectShape.cmdCancel.Click, AddressOf frmAttribSelVectShapeCmdCancel
            AddHandler frmAttribSelVectShape.cmdApply.Click, AddressOf frmAttribSelVectShapeCmdApply
            mSelModifyObj = App.SelModifyObjType.pie
            AddOwnedForm(frmAttribSelVectShape)
            frmAttribSelVectShape.ShowDialog()
            picImage.Focus()

        Catch ex As Exception
            App.FatalError(New WinForm.ErrorMessage(ex))
            End
        End Try
    End Sub
    ''' <summary>
    ''' Same setup as the polyline command with the vectorial shape kind; all four modify commands
    ''' must be kept in step when the dialog wiring changes.
    ''' </summary>
    Private Sub cmnSelModifyVct_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmnSelModifyVct.Click
        Try

            If Not IsNothing(frmAttribSelVectShape) Then frmAttribSelVectShape.Close()
            frmAttribSelVectShape = New frmAttribSelVectShape
            AddHandler frmAttribSelVectShape.cmdOk.Click, AddressOf frmAttribSelVectShapeCmdOk
            AddHandler frmAttribSelVectShape.cmdCancel.Click, AddressOf frmAttribSelVectShapeCmdCancel
            AddHandler frmAttribSelVectShape.cmdApply.Click, AddressOf frmAttribSelVectShapeCmdApply
            mSelModifyObj = App.SelModifyObjType.vectorial
            AddOwnedForm(frmAttribSelVectShape)
            frmAttribSelVectShape.ShowDialog()
            picImage.Focus()

        Catch ex As Exception
            App.FatalError(New WinForm.ErrorMessage(ex))
            End
        End Try
    End Sub
    ''' <summary>
    ''' Single handler for all eighteen object-move menu items. No object kind is set here; the
    ''' dialog receives the clicked item and its parent entry and works out what to move from them.
    ''' </summary>
    Private Sub cmnSelMove_click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmnSelMoveWpt.Click, cmnSelMoveTrk.Click, cmnSelMoveGpx.Click, cmnSelMoveTop.Click, cmnSelMoveMapIco.Click, cmnSelMoveMapCom.Click, cmnSelMoveRte.Click, cmnSelMoveRteWpt.Click, cmnSelMoveTrkPnt.Click, cmnSelMovePnt.Click, cmnSelMoveMpnt.Click, cmnSelMoveMpntPnt.Click, cmnSelMovePli.Click, cmnSelMovePliPnt.Click, cmnSelMovePgo.Click, cmnSelMovePgoPnt.Click, cmnSelMovePie.Click, cmnSelMoveVct.Click
        Try

            If Not IsNothing(frmAttribObjMove) Then frmAttribObjMove.Close()
            frmAttribObjMove = New frmAttribObjMove

            ' OwnerItem is the parent menu entry of the clicked item. The next line casts the
            ' sender to ToolStripMenuItem, which every item wired to this handler must be; a
            ' failed cast would end in the fatal-error path.
            frmAttribObjMove.mToolstripItem = CType(sender, ToolStripItem).OwnerItem
            frmAttribObjMove.mToolstripMenuItemSub = CType(sender, ToolStripMenuItem)
            ' Eight direction buttons, each with its own handler, hooked clockwise starting from
            ' up: up, up-right, right, down-right, down, down-left, left, up-left.
            AddHandler frmAttribObjMove.cmdPointUp.Click, AddressOf frmAttribObjMoveCmdPointUp
            AddHandler frmAttribObjMove.cmdPointRightUp.Click, AddressOf frmAttribObjMoveCmdPointRightUp
            AddHandler frmAttribObjMove.cmdPointRight.Click, AddressOf frmAttribObjMoveCmdPointRight
            AddHandler frmAttribObjMove.cmdPointRightDown.Click, AddressOf frmAttribObjMoveCmdPointRightDown
            AddHandler frmAttribObjMove.cmdPointDown.Click, AddressOf frmAttribObjMoveCmdPointDown
            AddHandler frmAttribObjMove.cmdPointLeftDown.Click, AddressOf frmAttribObjMoveCmdPointLeftDown
            AddHandler frmAttribObjMove.cmdPointLeft.Click, AddressOf frmAttribObjMoveCmdPointLeft
            AddHandler frmAttribObjMove.cmdPointLeftUp.Click, AddressOf frmAttribObjMoveCmdPointLeftUp

            AddOwnedForm(frmAttribObjMove)
            ' Blocks until the move dialog closes; every move step happens in the direction
            ' handlers while it is shown.
            frmAttribObjMove.ShowDialog()
            picImage.Focus()

        Catch ex As Exception
            App.FatalError(New WinForm.ErrorMessage(ex))
            End
        End Try
    End Sub
    ''' <summary>
    ''' Handles the six label-move menu items with a body identical to cmnSelMove_click. The dialog
    ''' can tell a label move apart only through the menu items stored on it, so changes to one
    ''' setup should be mirrored in the other.
    ''' </summary>
    Private Sub cmnSelMoveLab_click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmnSelMoveLabWpt.Click, cmnSelMoveLabRte.Click, cmnSelMoveLabRteWpt.Click, cmnSelMoveLabTrk.Click, cmnSelMoveLabGpx.Click, cmnSelMoveLabTop.Click
        Try

            If Not IsNothing(frmAttribObjMove) Then frmAttribObjMove.Close()
            frmAttribObjMove = New frmAttribObjMove

            frmAttribObjMove.mToolstripItem = CType(sender, ToolStripItem).OwnerItem
            frmAttribObjMove.mToolstripMenuItemSub = CType(sender, ToolStripMenuItem)
            AddHandler frmAttribObjMove.cmdPointUp.Click, AddressOf frmAttribObjMoveCmdPointUp
            AddHandler frmAttribObjMove.cmdPointRightUp.Click, AddressOf frmAttribObjMoveCmdPointRightUp
            AddHandler frmAttribObjMove.cmdPointRight.Click, AddressOf frmAttribObjMoveCmdPointRight
            AddHandler frmAttribObjMove.cmdPointRightDown.Click, AddressOf frmAttribObjMoveCmdPointRightDown
            AddHandler frmAttribObjMove.cmdPointDown.Click, AddressOf frmAttribObjMoveCmdPointDown
            AddHandler frmAttribObjMove.cmdPointLeftDown.Click, AddressOf frmAttribObjMoveCmdPointLeftDown
            AddHandler frmAttribObjMove.cmdPointLeft.Click, AddressOf frmAttribObjMoveCmdPointLeft
            AddHandler frmAttribObjMove.cmdPointLeftUp.Click, AddressOf frmAttribObjMoveCmdPointLeftUp

            AddOwnedForm(frmAttribObjMove)
            frmAttribObjMove.ShowDialog()
            picImage.Focus()

        Catch ex As Exception
            App.FatalError(New WinForm.ErrorMessage(ex))
            End
        End Try
    End Sub

    ''' <summary>
    ''' Hides selected waypoints in every loaded GPX file. Items are not removed: shapevis is set to
    ''' False and the item stays in wptCollection.
    ''' </summary>
    Private Sub cmnSelHideWpt_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmnSelHideWpt.Click
        Try
            ' The wait cursor is reset to the default in the Finally block.
            Me.Cursor = Cursors.WaitCursor

            For mi As Integer = 0 To gGpxs.gpxFileCollection.Count - 1

                For moi As Integer = 0 To gGpxs.gpxFileCollection(mi).gpxs.wptCollection.Count - 1
                    ' The IsNothing guard passes over items with no selected value. Only a value
                    ' equal to True hides the item.
                    If Not IsNothing(gGpxs.gpxFileCollection(mi).gpxs.wptCollection(moi).extensions.wptoptions.selected) Then
                        If gGpxs.gpxFileCollection(mi).gpxs.wptCollection(moi).extensions.wptoptions.selected = True Then
                            gGpxs.gpxFileCollection(mi).gpxs.wptCollection(moi).extensions.wptoptions.shapevis = False

                            ' Per-file dirty flag: with two selected waypoints in file 0 and none
                            ' in file 1, only file 0 gets flModGpx set.
                            gGpxs.gpxFileCollection(mi).flModGpx = True
                        End If
                    End If
                Next
                ' Bounds are recomputed for every file after its loop, whether or not anything in
                ' it was hidden.
                Cartography.FunctionsGpx.SetGpxBounds(gGpxs.gpxFileCollection(mi).gpxs)
            Next mi
            ' A single undo entry is recorded after all files are updated, not one per hidden
            ' item.
            FunctionsGpx.UndoRedoMemoAction()

        Catch ex As Exception
            App.FatalError(New WinForm.ErrorMessage(ex))
            End
        Finally
            ' The refresh runs in Finally. The one True flag passed to DrawLayers picks the layer:
            ' fifth for GPX, third for toponyms, fourth for photos, second for map icons and
            ' comments.
            frmMdi.StatusBarGpx()
            frmMdi.SetMenuMdi(True)
            DrawLayers(picImage, False, False, False, False, True, False, False)
            frmMdi.RefreshFileManager()
            Me.Cursor = Cursors.Default
        End Try
    End Sub
    ''' <summary>
    ''' Same as the waypoint command, applied to rteCollection and its rteoptions.
    ''' </summary>
    Private Sub cmnSelHideRte_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmnSelHideRte.Click
        Try
            Me.Cursor = Cursors.WaitCursor

            For mi As Integer = 0 To gGpxs.gpxFileCollection.Count - 1

                For moi As Integer = 0 To gGpxs.gpxFileCollection(mi).gpxs.rteCollection.Count - 1
                    If Not IsNothing(gGpxs.gpxFileCollection(mi).gpxs.rteCollection(moi).extensions.rteoptions.selected) Then
                        If gGpxs.gpxFileCollection(mi).gpxs.rteCollection(moi).extensions.rteoptions.selected = True Then
                            gGpxs.gpxFileCollection(mi).gpxs.rteCollection(moi).extensions.rteoptions.shapevis = False

                            gGpxs.gpxFileCollection(mi).flModGpx = True
                        End If
                    End If
                Next
                Cartography.FunctionsGpx.SetGpxBounds(gGpxs.gpxFileCollection(mi).gpxs)
            Next mi
            FunctionsGpx.UndoRedoMemoAction()

        Catch ex As Exception
            App.FatalError(New WinForm.ErrorMessage(ex))
            End
        Finally
            frmMdi.StatusBarGpx()
            frmMdi.SetMenuMdi(True)
            DrawLayers(picImage, False, False, False, False, True, False, False)
            frmMdi.RefreshFileManager()
            Me.Cursor = Cursors.Default
        End Try
    End Sub
    ''' <summary>
    ''' Same as the waypoint command, applied to trkCollection and its trkoptions.
    ''' </summary>
    Private Sub cmnSelHideTrk_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmnSelHideTrk.Click
        Try
            Me.Cursor = Cursors.WaitCursor

            For mi As Integer = 0 To gGpxs.gpxFileCollection.Count - 1

                For moi As Integer = 0 To gGpxs.gpxFileCollection(mi).gpxs.trkCollection.Count - 1
                    If Not IsNothing(gGpxs.gpxFileCollection(mi).gpxs.trkCollection(moi).extensions.trkoptions.selected) Then
                        If gGpxs.gpxFileCollection(mi).gpxs.trkCollection(moi).extensions.trkoptions.selected = True Then
                            gGpxs.gpxFileCollection(mi).gpxs.trkCollection(moi).extensions.trkoptions.shapevis = False

                            gGpxs.gpxFileCollection(mi).flModGpx = True
                        End If
                    End If
                Next
                Cartography.FunctionsGpx.SetGpxBounds(gGpxs.gpxFileCollection(mi).gpxs)
            Next mi
            FunctionsGpx.UndoRedoMemoAction()

        Catch ex As Exception
            App.FatalError(New WinForm.ErrorMessage(ex))
            End
        Finally
            frmMdi.StatusBarGpx()
            frmMdi.SetMenuMdi(True)
            DrawLayers(picImage, False, False, False, False, True, False, False)
            frmMdi.RefreshFileManager()
            Me.Cursor = Cursors.Default
        End Try
    End Sub
    ''' <summary>
    ''' Hides selected waypoints, routes and tracks in one pass per file. A file is flagged modified
    ''' if any of the three collections had a selected item, and bounds are recomputed once after
    ''' all three loops.
    ''' </summary>
    Private Sub cmnSelHideGpx_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmnSelHideGpx.Click
        Try
            Me.Cursor = Cursors.WaitCursor

            For mi As Integer = 0 To gGpxs.gpxFileCollection.Count - 1

                For moi As Integer = 0 To gGpxs.gpxFileCollection(mi).gpxs.wptCollection.Count - 1
                    If Not IsNothing(gGpxs.gpxFileCollection(mi).gpxs.wptCollection(moi).extensions.wptoptions.selected) Then
                        If gGpxs.gpxFileCollection(mi).gpxs.wptCollection(moi).extensions.wptoptions.selected = True Then
                            gGpxs.gpxFileCollection(mi).gpxs.wptCollection(moi).extensions.wptoptions.shapevis = False

                            gGpxs.gpxFileCollection(mi).flModGpx = True
                        End If
                    End If
                Next
                For moi As Integer = 0 To gGpxs.gpxFileCollection(mi).gpxs.rteCollection.Count - 1
                    If Not IsNothing(gGpxs.gpxFileCollection(mi).gpxs.rteCollection(moi).extensions.rteoptions.selected) Then
                        If gGpxs.gpxFileCollection(mi).gpxs.rteCollection(moi).extensions.rteoptions.selected = True Then
                            gGpxs.gpxFileCollection(mi).gpxs.rteCollection(moi).extensions.rteoptions.shapevis = False

                            gGpxs.gpxFileCollection(mi).flModGpx = True
                        End If
                    End If
                Next
                For moi As Integer = 0 To gGpxs.gpxFileCollection(mi).gpxs.trkCollection.Count - 1
                    If Not IsNothing(gGpxs.gpxFileCollection(mi).gpxs.trkCollection(moi).extensions.trkoptions.selected) Then
                        If gGpxs.gpxFileCollection(mi).gpxs.trkCollection(moi).extensions.trkoptions.selected = True Then
                            gGpxs.gpxFileCollection(mi).gpxs.trkCollection(moi).extensions.trkoptions.shapevis = False

                            gGpxs.gpxFileCollection(mi).flModGpx = True
                        End If
                    End If
                Next
                Cartography.FunctionsGpx.SetGpxBounds(gGpxs.gpxFileCollection(mi).gpxs)
            Next mi
            FunctionsGpx.UndoRedoMemoAction()

        Catch ex As Exception
            App.FatalError(New WinForm.ErrorMessage(ex))
            End
        Finally
            frmMdi.StatusBarGpx()
            frmMdi.SetMenuMdi(True)
            DrawLayers(picImage, False, False, False, False, True, False, False)
            frmMdi.RefreshFileManager()
            Me.Cursor = Cursors.Default
        End Try
    End Sub
    ''' <summary>
    ''' Hides selected toponyms. Here the flag is visible, not shapevis, and the dirty flag is
    ''' flModTop; no bounds are recomputed.
    ''' </summary>
    Private Sub cmnSelHideTop_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmnSelHideTop.Click
        Try
            Me.Cursor = Cursors.WaitCursor

            For mi As Integer = 0 To gToponyms.toponymFileCollection.Count - 1

                For moi As Integer = 0 To gToponyms.toponymFileCollection(mi).toponyms.toponymCollection.Count - 1
                    If Not IsNothing(gToponyms.toponymFileCollection(mi).toponyms.toponymCollection(moi).selected) Then
                        If gToponyms.toponymFileCollection(mi).toponyms.toponymCollection(moi).selected = True Then
                            gToponyms.toponymFileCollection(mi).toponyms.toponymCollection(moi).visible = False

                            gToponyms.toponymFileCollection(mi).flModTop = True
                        End If
                    End If
                Next

            Next mi
            ' The toponym undo step goes through the same FunctionsGpx.UndoRedoMemoAction as the
            ' GPX commands.
            FunctionsGpx.UndoRedoMemoAction()

        Catch ex As Exception
            App.FatalError(New WinForm.ErrorMessage(ex))
            End
        Finally
            ' The toponym status bar is refreshed, and only the toponym layer (third flag) is
            ' redrawn.
            frmMdi.StatusBarTop()
            frmMdi.SetMenuMdi(True)
            DrawLayers(picImage, False, False, True, False, False, False, False)
            frmMdi.RefreshFileManager()
            Me.Cursor = Cursors.Default
        End Try
    End Sub
    ''' <summary>
    ''' Hides selected photos in every loaded photo file, with the same visible/selected pattern as
    ''' toponyms and flModPho as the per-file dirty flag.
    ''' </summary>
    Private Sub cmnSelHidePho_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmnSelHidePho.Click
        Try
            Me.Cursor = Cursors.WaitCursor

            For mi As Integer = 0 To gPhotos.photoFileCollection.Count - 1

                For moi As Integer = 0 To gPhotos.photoFileCollection(mi).photos.photoCollection.Count - 1
                    If Not IsNothing(gPhotos.photoFileCollection(mi).photos.photoCollection(moi).selected) Then
                        If gPhotos.photoFileCollection(mi).photos.photoCollection(moi).selected = True Then
                            gPhotos.photoFileCollection(mi).photos.photoCollection(moi).visible = False

                            gPhotos.photoFileCollection(mi).flModPho = True
                        End If
                    End If
                Next

            Next mi
            ' The photo undo step is also recorded through FunctionsGpx.UndoRedoMemoAction.
            FunctionsGpx.UndoRedoMemoAction()

        Catch ex As Exception
            App.FatalError(New WinForm.ErrorMessage(ex))
            End
        Finally
            ' The photo status bar is refreshed, and only the photo layer (fourth flag) is
            ' redrawn.
            frmMdi.StatusBarPho()
            frmMdi.SetMenuMdi(True)
            DrawLayers(picImage, False, False, False, True, False, False, False)
            frmMdi.RefreshFileManager()
            Me.Cursor = Cursors.Default
        End Try
    End Sub
    ''' <summary>
    ''' Hides selected icons in the current map's vector data. There is only one map, so a single
    ''' loop sets the form-level mFlModMap; unlike the GPX, toponym and photo commands, no undo step
    ''' is recorded and no status bar is refreshed.
    ''' </summary>
    Private Sub cmnSelHideMapIco_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmnSelHideMapIco.Click
        Try
            Me.Cursor = Cursors.WaitCursor

            For i As Integer = 0 To mMap.vect.iconCollection.Count - 1
                If Not IsNothing(mMap.vect.iconCollection(i).selected) Then
                    If mMap.vect.iconCollection(i).selected = True Then
                        mMap.vect.iconCollection(i).visible = False

                        mFlModMap = True
                    End If
                End If
            Next

            ' Vector bounds of the map are recomputed inside Try after the loop, so they are
            ' skipped if the loop throws.
            Cartography.FunctionsVect.SetVectBounds(mMap)
        Catch ex As Exception
            App.FatalError(New WinForm.ErrorMessage(ex))
            End
        Finally
            frmMdi.SetMenuMdi(True)
            DrawLayers(picImage, False, True, False, False, False, False, False)
            frmMdi.RefreshFileManager()
            Me.Cursor = Cursors.Default
        End Try
    End Sub
    ''' <summary>
    ''' Same as the icon command, applied to the map's commentCollection.
    ''' </summary>
    Private Sub cmnSelHideMapCom_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmnSelHideMapCom.Click
        Try
            Me.Cursor = Cursors.WaitCursor

            For i As Integer = 0 To mMap.vect.commentCollection.Count - 1
                If Not IsNothing(mMap.vect.commentCollection(i).selected) Then
                    If mMap.vect.commentCollection(i).selected = True Then
                        mMap.vect.commentCollection(i).visible = False

                        mFlModMap = True
                    End If
                End If
            Next

            ' Map vector bounds are recomputed after the comments are hidden, as in the icon
            ' command.
            Cartography.FunctionsVect.SetVectBounds(mMap)
        Catch ex As Exception
            App.FatalError(New WinForm.ErrorMessage(ex))
            End
        Finally
            frmMdi.SetMenuMdi(True)
            DrawLayers(picImage, False, True, False, False, False, False, False)
            frmMdi.RefreshFileManager()
            Me.Cursor = Cursors.Default
        End Try
    End Sub
End Class
