' Handles the file manager's context-menu commands for toponym sets, photo sets, maps, GPX files,
' datums, projection presets, map servers, conversion units and map themes. Most handlers just
' forward the click to the matching Menu method on frmMdi. Commands that act on one item pass
' mSelectedNode.Index, the position of the clicked tree node among its siblings, so the node order
' must mirror the order of the loaded collections. Select handlers store that index in
' App.gToponyms or App.gPhotos, recolor the sibling nodes and refresh the MDI menus, and list
' handlers run the select step first. Save commands first compare two codes with CodesMatch and
' stop with a message when they differ, and every handler ends the program after reporting any
' exception.
Partial Public Class frmMdiFileManager
    Inherits WeifenLuo.WinFormsUI.Docking.DockContent

#Region "Toponyms"
    '________________________________________________________________________________
    '
    '      Toponyms
    '________________________________________________________________________________
    Private Sub mnuSaveAllToponyms_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuSaveAllToponyms.Click
        ' The save only runs when CodesMatch finds App.gUok34faq equal to the value returned by
        ' App.jfhfnd78; otherwise the handler shows a message and returns without touching any
        ' data.
        Try
            ' User is not registered; ask to go to register window
            If Not CodesMatch(App.gUok34faq, App.jfhfnd78()) Then
                ' The cursor is reset to the default before the message appears, so the dialog is
                ' not shown under a wait or busy cursor.
                Cursor = System.Windows.Forms.Cursors.Default
                App.U7e452jh(My.Resources.Messages.S1f2t4m7op, Text)
                Exit Sub
            End If
            frmMdi.MenuSaveAllToponyms()
        Catch ex As Exception
            ' Any exception is passed to App.FatalError and then End stops the whole process, so a
            ' failing menu command is never recovered from or retried.
            App.FatalError(New WinForm.ErrorMessage(ex))
            End
        End Try
    End Sub

    Private Sub mnuCloseAllToponyms_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuCloseAllToponyms.Click
        Try
            ' Closing every toponym set needs no node index and no code check; the MDI parent does
            ' all the work.
            frmMdi.MenuCloseAllToponyms()
        Catch ex As Exception
            App.FatalError(New WinForm.ErrorMessage(ex))
            End
        End Try
    End Sub

    Private Sub mnuMergeToponyms_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuMergeToponyms.Click
        Try
            ' The index is the clicked node's position among its siblings, which is taken to be
            ' the position of the matching set in the loaded toponym collection.
            frmMdi.MenuMergeToponyms(mSelectedNode.Index)
        Catch ex As Exception
            App.FatalError(New WinForm.ErrorMessage(ex))
            End
        End Try
    End Sub

    Private Sub mnuListToponyms_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuListToponyms.Click
        Try
            ' Runs the select handler first, so the clicked set becomes App.gToponyms.currentTop
            ' and is highlighted before the list is requested.
            mnuSelectToponyms_Click(mnuSelectToponyms, New System.EventArgs())
            frmMdi.MenuListToponyms()
        Catch ex As Exception
            App.FatalError(New WinForm.ErrorMessage(ex))
            End
        End Try
    End Sub

    Private Sub mnuSelectToponyms_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuSelectToponyms.Click
        Try
            ' mSelectedNode must have a parent node; a top-level node would make Parent Nothing,
            ' and the resulting exception ends the program through FatalError.
            App.gToponyms.currentTop = mSelectedNode.Index
            ' Only the current set is highlighted. For example, with three sibling nodes and index
            ' 1 selected, node 1 takes lblSelectedItem.BackColor and nodes 0 and 2 return to the
            ' tree's own ForeColor.
            For i As Integer = 0 To mSelectedNode.Parent.Nodes.Count - 1
                If i = App.gToponyms.currentTop Then
                    mSelectedNode.Parent.Nodes(i).ForeColor = lblSelectedItem.BackColor
                Else
                    mSelectedNode.Parent.Nodes(i).ForeColor = TreeView1.ForeColor
                End If
            Next
            ' Refreshes the MDI menus so that they reflect the newly chosen current set.
            frmMdi.SetMenuMdi(True)
        Catch ex As Exception
            App.FatalError(New WinForm.ErrorMessage(ex))
            End
        End Try
    End Sub

    Private Sub mnuSaveToponyms_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuSaveToponyms.Click
        Try
            ' User is not registered; ask to go to register window
            If Not CodesMatch(App.gUok34faq, App.jfhfnd78()) Then
                Cursor = System.Windows.Forms.Cursors.Default
                App.U7e452jh(My.Resources.Messages.S1f2t4m7op, Text)
                Exit Sub
            End If
            ' Runs only after the code check above has passed, and saves just the set at the
            ' clicked node's position.
            frmMdi.MenuSaveToponyms(mSelectedNode.Index)
        Catch ex As Exception
            App.FatalError(New WinForm.ErrorMessage(ex))
            End
        End Try
    End Sub

    Private Sub mnuCloseToponyms_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuCloseToponyms.Click
        Try
            ' Closes only the set at the clicked position; this handler does not re-highlight the
            ' remaining nodes.
            frmMdi.MenuCloseToponyms(mSelectedNode.Index)
        Catch ex As Exception
            App.FatalError(New WinForm.ErrorMessage(ex))
            End
        End Try
    End Sub
#End Region

#Region "Photos"
    '________________________________________________________________________________
    '
    '      Photos
    '________________________________________________________________________________
    Private Sub mnuLoadPhotos_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuLoadPhotos.Click
        Try
            ' Loading a new photo set is left to the MDI parent and needs no selected node.
            frmMdi.MenuLoadPhotos()
        Catch ex As Exception
            App.FatalError(New WinForm.ErrorMessage(ex))
            End
        End Try
    End Sub
    Private Sub mnuLoadRecentPhotos_DropDownOpening(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuLoadRecentPhotos.DropDownOpening
        Try
            ' With no recent-photo list, or an empty one, the submenu is disabled and left
            ' disabled by this handler.
            If IsNothing(App.gRecentFilesPho) OrElse App.gRecentFilesPho.recentFileCollection.Count = 0 Then
                mnuLoadRecentPhotos.Enabled = False
                Exit Sub
            End If
            ' Close all recent summary file 
            For i As Integer = 0 To mnuLoadRecentPhotos.DropDownItems.Count - 1
                ' Every existing entry is hidden first, so entries beyond the current recent count
                ' stay out of view.
                mnuLoadRecentPhotos.DropDownItems(i).Visible = False
            Next
            ' Create menu for recent names file
            For i As Integer = 0 To App.gRecentFilesPho.recentFileCollection.Count - 1
                ' This relies on the dropdown already holding at least as many items as the recent
                ' collection; the items are reused, not created.
                Dim item As System.Windows.Forms.ToolStripItem = mnuLoadRecentPhotos.DropDownItems(i)
                item.Visible = True
                If App.gRecentFilesPho.recentFileCollection.Item(i).filename.Length > 40 Then
                    ' Long names are shortened to the first 10 and last 30 characters. For
                    ' example, a 60-character path is shown as characters 1 to 10, then "...",
                    ' then characters 31 to 60, which is 43 characters in all.
                    item.Text = Strings.Left(App.gRecentFilesPho.recentFileCollection.Item(i).filename, 10) _
                                & "..." & Strings.Right(App.gRecentFilesPho.recentFileCollection.Item(i).filename, 30)
                Else
                    item.Text = App.gRecentFilesPho.recentFileCollection(i).filename
                End If
                ' The full path is stored in the tooltip because the click handler reads the
                ' filename back from there, and Text may hold the shortened form.
                item.ToolTipText = App.gRecentFilesPho.recentFileCollection(i).filename
                item.Tag = App.gRecentFilesPho.recentFileCollection(i).fileformat  ' tag = file type
            Next
        Catch ex As Exception
            App.FatalError(New WinForm.ErrorMessage(ex))
            End
        End Try
    End Sub
    Private Sub mnuLoadRecentPhotosSubItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Try
            ' ToolTipText holds the untruncated path set in the DropDownOpening handler.
            Dim filename As String = CType(sender, System.Windows.Forms.ToolStripMenuItem).ToolTipText
            ' Remove item if not exist
            If Not My.Computer.FileSystem.FileExists(filename) Then
                ' For a missing file the user may choose to drop it from App.gRecentFilesPho.
                ' Whether they answer Yes or No, nothing is loaded.
                If MessageBox.Show(Replace(My.Resources.Messages.FileNoExistsRemoveRecent, "{0}", filename), Text,
                                   MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.Yes _
                        Then FunctionsXml.RemoveRecentFile(App.gRecentFilesPho, filename)
                Exit Sub
            End If
            frmMdi.MenuLoadRecentPhotos(filename)
        Catch ex As Exception
            App.FatalError(New WinForm.ErrorMessage(ex))
            End
        End Try
    End Sub
    Private Sub mnuLoadClearRecentPhotos_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuLoadClearRecentPhotos.Click
        Try
            ' Clearing the recent-photo list is done entirely by the MDI parent.
            frmMdi.MenuLoadClearRecentPhotos()
        Catch ex As Exception
            App.FatalError(New WinForm.ErrorMessage(ex))
            End
        End Try
    End Sub
    Private Sub mnuSaveAllPhotos_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuSaveAllPhotos.Click
        Try
            ' User is not registered; ask to go to register window
            If Not CodesMatch(App.gUok34faq, App.jfhfnd78()) Then
                Cursor = System.Windows.Forms.Cursors.Default
                App.U7e452jh(My.Resources.Messages.S1f2t4m7op, Text)
                Exit Sub
            End If
            ' Runs only after CodesMatch has succeeded, the same gate used for saving toponyms.
            frmMdi.MenuSaveAllPhotos()
        Catch ex As Exception
            App.FatalError(New WinForm.ErrorMessage(ex))
            End
        End Try
    End Sub
    Private Sub mnuCloseAllPhotos_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuCloseAllPhotos.Click
        Try
            frmMdi.MenuCloseAllPhotos()
        Catch ex As Exception
            App.FatalError(New WinForm.ErrorMessage(ex))
            End
        End Try
    End Sub
    Private Sub mnuMergePhotos_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuMergePhotos.Click
        Try
            ' The clicked node's sibling index identifies the photo set taking part in the merge.
            frmMdi.MenuMergePhotos(mSelectedNode.Index)
        Catch ex As Exception
            App.FatalError(New WinForm.ErrorMessage(ex))
            End
        End Try
    End Sub
    Private Sub mnuListPhotos_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuListPhotos.Click
        Try
            ' Makes the clicked set App.gPhotos.currentPho before the photo list is built.
            mnuSelectPhotos_Click(mnuSelectPhotos, New System.EventArgs())
            frmMdi.MenuListPhotos()
        Catch ex As Exception
            App.FatalError(New WinForm.ErrorMessage(ex))
            End
        End Try
    End Sub

    Private Sub mnuSelectPhotos_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuSelectPhotos.Click
        Try
            ' This mirrors the toponym select step, but it sets the current index on App.gPhotos.
            App.gPhotos.currentPho = mSelectedNode.Index
            For i As Integer = 0 To mSelectedNode.Parent.Nodes.Count - 1
                If i = App.gPhotos.currentPho Then
                    mSelectedNode.Parent.Nodes(i).ForeColor = lblSelectedItem.BackColor
                Else
                    mSelectedNode.Parent.Nodes(i).ForeColor = TreeView1.ForeColor
                End If
            Next
            frmMdi.SetMenuMdi(True)
        Catch ex As Exception
            App.FatalError(New WinForm.ErrorMessage(ex))
            End
        End Try
    End Sub
    Private Sub mnuSavePhotos_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuSavePhotos.Click
        Try
            ' User is not registered
            If Not CodesMatch(App.gUok34faq, App.jfhfnd78()) Then
                Cursor = System.Windows.Forms.Cursors.Default
                App.U7e452jh(My.Resources.Messages.S1f2t4m7op, Text)
                Exit Sub
            End If
            ' Saves only the photo set at the clicked position, and only once the code check has
            ' passed.
            frmMdi.MenuSavePhotos(mSelectedNode.Index)
        Catch ex As Exception
            App.FatalError(New WinForm.ErrorMessage(ex))
            End
        End Try
    End Sub
    Private Sub mnuClosePhotos_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuClosePhotos.Click
        Try
            ' Closes the photo set at the clicked node's index among its siblings.
            frmMdi.MenuClosePhotos(mSelectedNode.Index)
        Catch ex As Exception
            App.FatalError(New WinForm.ErrorMessage(ex))
            End
        End Try
    End Sub
#End Region

#Region "Maps"
    '________________________________________________________________________________
    '
    '      Maps
    '________________________________________________________________________________
    Private Sub mnuMapsIndex_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuMapsIndex.Click
        Try
            ' The map commands below are plain pass-throughs to frmMdi and need no selected node;
            ' only the crash handling is local.
            frmMdi.MenuMapsIndex()
        Catch ex As Exception
            App.FatalError(New WinForm.ErrorMessage(ex))
            End
        End Try
    End Sub

    Private Sub mnuListMaps_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuListMaps.Click
        Try
            frmMdi.MenuListMaps()
        Catch ex As Exception
            App.FatalError(New WinForm.ErrorMessage(ex))
            End
        End Try
    End Sub

    Private Sub mnuListMapsByPosition_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuListMapsByPosition.Click
        Try
            frmMdi.MenuListMapsByPosition()
        Catch ex As Exception
            App.FatalError(New WinForm.ErrorMessage(ex))
            End
        End Try
    End Sub
#End Region

#Region "Gpx"
    '________________________________________________________________________________
    '
    '      Gpx
    '________________________________________________________________________________
    Private Sub mnuGpxsIndex_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuGpxsIndex.Click
        Try
            ' The GPX commands follow the map pattern and delegate straight to the MDI parent.
            frmMdi.MenuGpxsIndex()
        Catch ex As Exception
            App.FatalError(New WinForm.ErrorMessage(ex))
            End
        End Try
    End Sub

    Private Sub mnuListGpxs_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuListGpxs.Click
        Try
            frmMdi.MenuListGpxs()
        Catch ex As Exception
            App.FatalError(New WinForm.ErrorMessage(ex))
            End
        End Try
    End Sub

    Private Sub mnuListGpxsByPosition_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuListGpxsByPosition.Click
        Try
            frmMdi.MenuListGpxsByPosition()
        Catch ex As Exception
            App.FatalError(New WinForm.ErrorMessage(ex))
            End
        End Try
    End Sub
#End Region

#Region "Toponymic"
    '________________________________________________________________________________
    '
    '      Toponymic
    '________________________________________________________________________________
    Private Sub mnuListDatum_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuListDatum.Click
        Try
            ' The datum and projection lists open through frmMdi without reading any tree state.
            frmMdi.MenuListDatum()
        Catch ex As Exception
            App.FatalError(New WinForm.ErrorMessage(ex))
            End
        End Try
    End Sub
    Private Sub mnuListProjectionsPresets_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuListProjectionsPresets.Click
        Try
            frmMdi.MenuListProjectionsPresets()
        Catch ex As Exception
            App.FatalError(New WinForm.ErrorMessage(ex))
            End
        End Try
    End Sub
#End Region

#Region "Tools"
    '________________________________________________________________________________
    '
    '      Tools
    '________________________________________________________________________________
    Private Sub mnuListMapsServers_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuListMapsServers.Click
        Try
            ' The map-server and unit-conversion lists likewise depend on nothing in this form.
            frmMdi.MenuListMapsServers()
        Catch ex As Exception
            App.FatalError(New WinForm.ErrorMessage(ex))
            End
        End Try
    End Sub
    Private Sub mnuListConversionsUnits_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuListConversionsUnits.Click
        Try
            frmMdi.MenuListConversionUnits()
        Catch ex As Exception
            App.FatalError(New WinForm.ErrorMessage(ex))
            End
        End Try
    End Sub
    Private Sub mnuSelectTheme_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuSelectTheme.Click
        Try
            ' The clicked node's Tag must hold a frmMap, or DirectCast throws and FatalError ends
            ' the program.
            Dim formMap As frmMap = DirectCast(mSelectedNode.Tag, frmMap)
            ' The loop walks the map's theme collection and indexes the clicked node's siblings in
            ' step, so the parent must have at least as many child nodes as there are themes.
            For i = 0 To CType(formMap.mMap.vect.themeCollection, ArrayList).Count - 1
                Dim NodeTheme As TreeNode = mSelectedNode.Parent.Nodes(i)
                If mSelectedNode.Index = i Then
                    NodeTheme.ForeColor = lblSelectedItem.BackColor
                    ' Exactly one theme ends up with selected = True, the one whose index equals
                    ' the clicked node's position; all the others are cleared.
                    formMap.mMap.vect.themeCollection(i).selected = True
                Else
                    ' Color.Empty makes the node fall back to the TreeView's own foreground color.
                    NodeTheme.ForeColor = Color.Empty
                    formMap.mMap.vect.themeCollection(i).selected = False
                End If
            Next
            frmMdi.SetMenuMdi(True)
        Catch ex As Exception
            App.FatalError(New WinForm.ErrorMessage(ex))
            End
        End Try
    End Sub
#End Region

    Friend Function CodesMatch(ByVal code1 As String, ByVal code2 As String) As Boolean
        ' A Nothing argument or a difference in length yields False before any character is
        ' compared.
        If code1 Is Nothing OrElse code2 Is Nothing Then
            CodesMatch = False
        ElseIf code1.Length <> code2.Length Then
            CodesMatch = False
        Else
            Dim result As Boolean = True
            ' The mask starts at 7 and changes after every character: 7, then 21, 64, 194, 73 for
            ' the first five positions, since (194*3+3) Mod 256 = 73.
            Dim mask As Integer = 7
            For i As Integer = 0 To code1.Length - 1
                ' Both characters are XORed with the same mask, so each step is true exactly when
                ' the two characters are equal. After the first mismatch AndAlso skips the
                ' comparison, but the loop still runs over the full length.
                result = result AndAlso (AscW(code1(i)) Xor mask) = (AscW(code2(i)) Xor mask)
                mask = (mask * 3 + i) Mod 256
            Next
            CodesMatch = result
        End If
    End Function

End Class
