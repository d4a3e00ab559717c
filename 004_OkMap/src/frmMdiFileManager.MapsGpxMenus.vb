' Handles the file manager's menu commands for maps, GPX data and toponym files by passing them
' either to frmMdi or to the map form stored in the selected tree node. Three DropDownOpening
' handlers fill the recent-file submenus from App.gRecentFilesMap, App.gRecentFilesGpx and
' App.gRecentFilesTop, putting each full path in ToolTipText and its format in Tag. The matching
' SubItem click handlers read those values back, so an entry only carries a path after its submenu
' has been opened. Per-item GPX commands pass mSelectedNode.Index as the GPX position, and
' mnuSelectGpx_Click stores it in App.gGpxs.currentGpx before the list commands run. Every handler
' sends any exception to App.FatalError and then stops the program with End.
Imports System.Drawing.Printing

Partial Public Class frmMdiFileManager
    Inherits WeifenLuo.WinFormsUI.Docking.DockContent

    ''' <summary>
    ''' Rebuilds the recent-maps submenu each time it opens by reusing its existing drop-down items
    ''' rather than creating new ones. Item i shows recent entry i, so the submenu needs at least as
    ''' many items as the recent list has entries; otherwise Item(i) throws and the catch ends the
    ''' program.
    ''' </summary>
    Private Sub mnuLoadRecentMaps_DropDownOpening(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuLoadRecentMaps.DropDownOpening
        Try
            Dim i As Integer
            ' When there is no list object or the list is empty, the submenu is disabled and its
            ' items are left as they were.
            If IsNothing(App.gRecentFilesMap) OrElse App.gRecentFilesMap.recentFileCollection.Count = 0 Then
                mnuLoadRecentMaps.Enabled = False
                Exit Sub
            End If
            ' Every item is hidden first, so slots beyond the current count stay hidden when the
            ' list has shrunk since the last opening.
            For i = 0 To mnuLoadRecentMaps.DropDownItems.Count - 1
                mnuLoadRecentMaps.DropDownItems(i).Visible = False
            Next
            Dim mnu As ToolStripItem
            For i = 0 To App.gRecentFilesMap.recentFileCollection.Count - 1
                mnu = mnuLoadRecentMaps.DropDownItems.Item(i)
                mnu.Visible = True
                ' Long paths are shortened for display. A 50-character path shows its first 10
                ' characters, then "...", then its last 30, which is 43 characters in all. A path
                ' of exactly 40 characters is shown whole.
                If App.gRecentFilesMap.recentFileCollection.Item(i).filename.Length > 40 Then
                    mnu.Text = Strings.Left(App.gRecentFilesMap.recentFileCollection.Item(i).filename, 10) & "..." & Strings.Right(App.gRecentFilesMap.recentFileCollection.Item(i).filename, 30)
                Else
                    mnu.Text = App.gRecentFilesMap.recentFileCollection.Item(i).filename
                End If
                ' The full path and the format go into ToolTipText and Tag. The sub-item click
                ' handler reads these back instead of the possibly shortened Text.
                mnu.ToolTipText = App.gRecentFilesMap.recentFileCollection.Item(i).filename
                mnu.Tag = App.gRecentFilesMap.recentFileCollection.Item(i).fileformat
            Next
        Catch ex As Exception
            ' App.FatalError reports the exception, and End then stops the whole program at once,
            ' so no handler here carries on after an error.
            App.FatalError(New WinForm.ErrorMessage(ex))
            End
        End Try
    End Sub

    ''' <summary>
    ''' Runs when a recent-map entry is clicked. The path comes from ToolTipText because Text may
    ''' have been shortened.
    ''' </summary>
    Private Sub mnuLoadRecentMapsSubItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Try
            Dim strFilename As String = CType(sender, ToolStripMenuItem).ToolTipText
            ' A missing file is never opened. The user may choose to drop it from the recent list,
            ' and the handler returns either way.
            If Not FileIO.FileSystem.FileExists(strFilename) Then
                ' The message resource carries a {0} placeholder, which Replace fills with the
                ' path.
                If MessageBox.Show(Replace(My.Resources.Messages.FileNoExistsRemoveRecent, "{0}", strFilename), Me.Text, MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then
                    RemoveRecentFile(App.gRecentFilesMap, strFilename)
                End If
                Exit Sub
            End If
            frmMdi.MenuLoadRecentMaps(strFilename)
        Catch ex As Exception
            App.FatalError(New WinForm.ErrorMessage(ex))
            End
        End Try
    End Sub

    ''' <summary>
    ''' Clearing is done by frmMdi. This submenu is rebuilt from the list the next time it opens.
    ''' </summary>
    Private Sub mnuLoadClearRecentMaps_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuLoadClearRecentMaps.Click
        Try
            frmMdi.MenuLoadClearRecentMaps()
        Catch ex As Exception
            App.FatalError(New WinForm.ErrorMessage(ex))
            End
        End Try
    End Sub

    ''' <summary>
    ''' Each map command below reads mSelectedNode.Tag as a frmMap and calls the matching method on
    ''' that form. If the selected node's Tag holds anything else, the implicit conversion throws
    ''' and the program ends through the catch.
    ''' </summary>
    Private Sub mnuMapInfo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuMapInfo.Click
        Try
            Dim cForm1 As frmMap
            cForm1 = mSelectedNode.Tag
            cForm1.mnuMapInfo()
        Catch ex As Exception
            App.FatalError(New WinForm.ErrorMessage(ex))
            End
        End Try
    End Sub

    Private Sub mnuMapModify_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuMapModify.Click
        Try
            Dim cForm1 As frmMap
            cForm1 = mSelectedNode.Tag
            cForm1.mnuMapModify()
        Catch ex As Exception
            App.FatalError(New WinForm.ErrorMessage(ex))
            End
        End Try
    End Sub

    Private Sub mnuMapModifyInfoParam_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuMapModifyInfoParam.Click
        Try
            Dim cForm1 As frmMap
            cForm1 = mSelectedNode.Tag
            cForm1.mnuMapModifyInfoParam()
        Catch ex As Exception
            App.FatalError(New WinForm.ErrorMessage(ex))
            End
        End Try
    End Sub

    Private Sub mnuMapModifyGridParam_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuMapModifyGridParam.Click
        Try
            Dim cForm1 As frmMap
            cForm1 = mSelectedNode.Tag
            cForm1.mnuMapModifyGridParam()
        Catch ex As Exception
            App.FatalError(New WinForm.ErrorMessage(ex))
            End
        End Try
    End Sub

    Private Sub mnuMapListThemes_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuMapListThemes.Click
        Try
            Dim cForm1 As frmMap
            cForm1 = mSelectedNode.Tag
            cForm1.mnuMapListThemes()
        Catch ex As Exception
            App.FatalError(New WinForm.ErrorMessage(ex))
            End
        End Try
    End Sub

    Private Sub mnuSaveMap_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuSaveMap.Click
        Try
            Dim cForm1 As frmMap
            cForm1 = mSelectedNode.Tag
            cForm1.mnuSaveMap()
        Catch ex As Exception
            App.FatalError(New WinForm.ErrorMessage(ex))
            End
        End Try
    End Sub

    ''' <summary>
    ''' The map form held by the selected node is closed directly, not through frmMdi.
    ''' </summary>
    Private Sub mnuCloseMap_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuCloseMap.Click
        Try
            Dim cForm1 As frmMap
            cForm1 = mSelectedNode.Tag
            cForm1.Close()
        Catch ex As Exception
            App.FatalError(New WinForm.ErrorMessage(ex))
            End
        End Try
    End Sub

    ''' <summary>
    ''' The new, load and clear commands for GPX files have no logic here; each one forwards to
    ''' frmMdi.
    ''' </summary>
    Private Sub mnuNewFileGpx_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuNewFileGpx.Click
        Try
            frmMdi.MenuNewFileGpx()
        Catch ex As Exception
            App.FatalError(New WinForm.ErrorMessage(ex))
            End
        End Try
    End Sub

    Private Sub mnuLoadGpxData_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuLoadGpxData.Click
        Try
            frmMdi.MenuLoadGpxData()
        Catch ex As Exception
            App.FatalError(New WinForm.ErrorMessage(ex))
            End
        End Try
    End Sub

    ''' <summary>
    ''' Uses the same rebuild as the recent-maps submenu, fed from App.gRecentFilesGpx. Here the Tag
    ''' matters more, because the GPX click handler uses it to choose a loader.
    ''' </summary>
    Private Sub mnuLoadRecentGpxData_DropDownOpening(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuLoadRecentGpxData.DropDownOpening
        Try
            Dim i As Integer
            If IsNothing(App.gRecentFilesGpx) OrElse App.gRecentFilesGpx.recentFileCollection.Count = 0 Then
                mnuLoadRecentGpxData.Enabled = False
                Exit Sub
            End If
            For i = 0 To mnuLoadRecentGpxData.DropDownItems.Count - 1
                mnuLoadRecentGpxData.DropDownItems(i).Visible = False
            Next
            Dim mnu As ToolStripItem
            For i = 0 To App.gRecentFilesGpx.recentFileCollection.Count - 1
                mnu = mnuLoadRecentGpxData.DropDownItems.Item(i)
                mnu.Visible = True
                ' Applies the same shortening as for maps: 10 characters, "...", then 30
                ' characters for any path longer than 40.
                If App.gRecentFilesGpx.recentFileCollection.Item(i).filename.Length > 40 Then
                    mnu.Text = Strings.Left(App.gRecentFilesGpx.recentFileCollection.Item(i).filename, 10) & "..." & Strings.Right(App.gRecentFilesGpx.recentFileCollection.Item(i).filename, 30)
                Else
                    mnu.Text = App.gRecentFilesGpx.recentFileCollection.Item(i).filename
                End If
                mnu.ToolTipText = App.gRecentFilesGpx.recentFileCollection.Item(i).filename
                mnu.Tag = App.gRecentFilesGpx.recentFileCollection.Item(i).fileformat
            Next
        Catch ex As Exception
            App.FatalError(New WinForm.ErrorMessage(ex))
            End
        End Try
    End Sub

    ''' <summary>
    ''' Unlike the map and toponym handlers, this one also needs the format from Tag. If Tag is
    ''' Nothing, ToString throws and the program ends.
    ''' </summary>
    Private Sub mnuLoadRecentGpxDataSubItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Try
            Dim strFilename As String = CType(sender, ToolStripMenuItem).ToolTipText
            Dim strFormat As String = CType(sender, ToolStripMenuItem).Tag.ToString
            ' Existence is checked before format support, so a missing file is offered for removal
            ' even when its format is unknown.
            If Not FileIO.FileSystem.FileExists(strFilename) Then
                If MessageBox.Show(Replace(My.Resources.Messages.FileNoExistsRemoveRecent, "{0}", strFilename), Me.Text, MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then
                    RemoveRecentFile(App.gRecentFilesGpx, strFilename)
                End If
                Exit Sub
            End If
            ' GetGpxLoadByFormat looks up a loader in App.gGpxLoads for the stored format. When it
            ' returns Nothing, the user sees an unsupported-format error and nothing is loaded.
            If IsNothing(GetGpxLoadByFormat(App.gGpxLoads, CType(sender, ToolStripMenuItem).Tag.ToString)) Then
                MessageBox.Show(My.Resources.Messages.NotSuppFormat, Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
                Exit Sub
            End If
            ' Only a file that exists and has a known loader reaches frmMdi, together with its
            ' format.
            frmMdi.MenuLoadRecentGpxData(strFilename, strFormat)
        Catch ex As Exception
            App.FatalError(New WinForm.ErrorMessage(ex))
            End
        End Try
    End Sub

    Private Sub mnuLoadClearRecentGpxData_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuLoadClearRecentGpxData.Click
        Try
            frmMdi.MenuLoadClearRecentGpxData()
        Catch ex As Exception
            App.FatalError(New WinForm.ErrorMessage(ex))
            End
        End Try
    End Sub

    Private Sub mnuSaveAllGpx_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuSaveAllGpx.Click
        Try
            ' Saving is gated by CheckLicenseFile, which checks App.gLicenseFile against
            ' App.GetSerialCPU. On failure the cursor is reset to the default before the error is
            ' shown, and frmMdi is not called.
            If Not CheckLicenseFile(App.gLicenseFile, App.GetSerialCPU) Then
                Me.Cursor = Cursors.Default
                App.ShowLicenseError(My.Resources.Messages.S1f2t4m7op, Me.Text)
                Exit Sub
            End If
            frmMdi.MenuSaveAllGpx()
        Catch ex As Exception
            App.FatalError(New WinForm.ErrorMessage(ex))
            End
        End Try
    End Sub

    Private Sub mnuCloseAllGpx_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuCloseAllGpx.Click
        Try
            frmMdi.MenuCloseAllGpx()
        Catch ex As Exception
            App.FatalError(New WinForm.ErrorMessage(ex))
            End
        End Try
    End Sub

    Private Sub mnuMergeGpx_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuMergeGpx.Click
        Try
            ' mSelectedNode.Index is the node's position among its siblings and is passed as the
            ' GPX index. This relies on the tree order matching the order frmMdi uses for GPX
            ' files.
            frmMdi.MenuMergeGpx(mSelectedNode.Index)
        Catch ex As Exception
            App.FatalError(New WinForm.ErrorMessage(ex))
            End
        End Try
    End Sub

    Private Sub mnuSplitGpx_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuSplitGpx.Click
        Try
            frmMdi.MenuSplitGpx(mSelectedNode.Index)
        Catch ex As Exception
            App.FatalError(New WinForm.ErrorMessage(ex))
            End
        End Try
    End Sub

    Private Sub mnuListWaypoints_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuListWaypoints.Click
        Try
            ' Runs the select handler first, so App.gGpxs.currentGpx points at the clicked node
            ' before frmMdi.MenuListWaypoints is called.
            mnuSelectGpx_Click(mnuSelectGpx, New EventArgs)
            frmMdi.MenuListWaypoints()
        Catch ex As Exception
            App.FatalError(New WinForm.ErrorMessage(ex))
            End
        End Try
    End Sub

    Private Sub mnuListTracks_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuListTracks.Click
        Try
            ' As with waypoints, the clicked node is made current before the track list is
            ' requested.
            mnuSelectGpx_Click(mnuSelectGpx, New EventArgs)
            frmMdi.MenuListTracks()
        Catch ex As Exception
            App.FatalError(New WinForm.ErrorMessage(ex))
            End
        End Try
    End Sub

    Private Sub mnuListRoutes_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuListRoutes.Click
        Try
            ' As with waypoints, the clicked node is made current before the route list is
            ' requested.
            mnuSelectGpx_Click(mnuSelectGpx, New EventArgs)
            frmMdi.MenuListRoutes()
        Catch ex As Exception
            App.FatalError(New WinForm.ErrorMessage(ex))
            End
        End Try
    End Sub

    ''' <summary>
    ''' Makes the clicked GPX node current. Its sibling index is stored in App.gGpxs.currentGpx, and
    ''' all of its siblings are recoloured so that only that one shows the highlight colour.
    ''' </summary>
    Private Sub mnuSelectGpx_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuSelectGpx.Click
        Try
            Dim i As Integer
            App.gGpxs.currentGpx = mSelectedNode.Index
            ' For example, with four GPX nodes and the third selected, currentGpx becomes 2. Node
            ' 2 takes lblSelectedItem.BackColor as its text colour, while nodes 0, 1 and 3 go back
            ' to TreeView1.ForeColor. The node must have a parent, or Parent is Nothing and the
            ' loop throws.
            For i = 0 To mSelectedNode.Parent.Nodes.Count - 1
                If i = App.gGpxs.currentGpx Then
                    mSelectedNode.Parent.Nodes(i).ForeColor = lblSelectedItem.BackColor
                Else
                    mSelectedNode.Parent.Nodes(i).ForeColor = TreeView1.ForeColor
                End If
            Next
            ' Called only after currentGpx and the colours are updated, so frmMdi sees the new
            ' selection.
            frmMdi.SetMenuMdi(True)
        Catch ex As Exception
            App.FatalError(New WinForm.ErrorMessage(ex))
            End
        End Try
    End Sub

    Private Sub mnuSaveGpx_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuSaveGpx.Click, mnuSaveAllGpx.Click
        Try
            ' Uses the same license gate as save-all, checked before the selected GPX is saved by
            ' its index.
            If Not CheckLicenseFile(App.gLicenseFile, App.GetSerialCPU) Then
                Me.Cursor = Cursors.Default
                App.ShowLicenseError(My.Resources.Messages.S1f2t4m7op, Me.Text)
                Exit Sub
            End If
            frmMdi.MenuSaveGpx(mSelectedNode.Index)
        Catch ex As Exception
            App.FatalError(New WinForm.ErrorMessage(ex))
            End
        End Try
    End Sub

    Private Sub mnuCloseGpx_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuCloseGpx.Click
        Try
            ' Closes the GPX at the selected node's sibling index through frmMdi.
            frmMdi.MenuCloseGpx(mSelectedNode.Index)
        Catch ex As Exception
            App.FatalError(New WinForm.ErrorMessage(ex))
            End
        End Try
    End Sub

    Private Sub mnuNewFileToponyms_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuNewFileToponyms.Click
        Try
            frmMdi.MenuNewFileToponyms()
        Catch ex As Exception
            App.FatalError(New WinForm.ErrorMessage(ex))
            End
        End Try
    End Sub

    Private Sub mnuLoadToponyms_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuLoadToponyms.Click
        Try
            frmMdi.MenuLoadToponyms()
        Catch ex As Exception
            App.FatalError(New WinForm.ErrorMessage(ex))
            End
        End Try
    End Sub

    ''' <summary>
    ''' Uses the same recent-list rebuild again, fed from App.gRecentFilesTop.
    ''' </summary>
    Private Sub mnuLoadRecentToponyms_DropDownOpening(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuLoadRecentToponyms.DropDownOpening
        Try
            Dim i As Integer
            If IsNothing(App.gRecentFilesTop) OrElse App.gRecentFilesTop.recentFileCollection.Count = 0 Then
                mnuLoadRecentToponyms.Enabled = False
                Exit Sub
            End If
            For i = 0 To mnuLoadRecentToponyms.DropDownItems.Count - 1
                mnuLoadRecentToponyms.DropDownItems(i).Visible = False
            Next
            Dim mnu As ToolStripItem
            For i = 0 To App.gRecentFilesTop.recentFileCollection.Count - 1
                mnu = mnuLoadRecentToponyms.DropDownItems.Item(i)
                mnu.Visible = True
                If App.gRecentFilesTop.recentFileCollection.Item(i).filename.Length > 40 Then
                    mnu.Text = Strings.Left(App.gRecentFilesTop.recentFileCollection.Item(i).filename, 10) & "..." & Strings.Right(App.gRecentFilesTop.recentFileCollection.Item(i).filename, 30)
                Else
                    mnu.Text = App.gRecentFilesTop.recentFileCollection.Item(i).filename
                End If
                mnu.ToolTipText = App.gRecentFilesTop.recentFileCollection.Item(i).filename
                mnu.Tag = App.gRecentFilesTop.recentFileCollection.Item(i).fileformat
            Next
        Catch ex As Exception
            App.FatalError(New WinForm.ErrorMessage(ex))
            End
        End Try
    End Sub

    ''' <summary>
    ''' Like the map handler, this one loads by path only; the format stored in Tag is not read
    ''' here.
    ''' </summary>
    Private Sub mnuLoadRecentToponymsSubItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Try
            Dim strFilename As String = CType(sender, ToolStripMenuItem).ToolTipText
            If Not FileIO.FileSystem.FileExists(strFilename) Then
                If MessageBox.Show(Replace(My.Resources.Messages.FileNoExistsRemoveRecent, "{0}", strFilename), Me.Text, MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then
                    RemoveRecentFile(App.gRecentFilesTop, strFilename)
                End If
                Exit Sub
            End If
            frmMdi.MenuLoadRecentToponyms(strFilename)
        Catch ex As Exception
            App.FatalError(New WinForm.ErrorMessage(ex))
            End
        End Try
    End Sub

    ''' <summary>
    ''' Clearing the recent toponym list is left to frmMdi.MenuLoadClearRecentToponyms.
    ''' </summary>
    Private Sub mnuLoadClearRecentToponyms_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuLoadClearRecentToponyms.Click
        Try
            frmMdi.MenuLoadClearRecentToponyms()
        Catch ex As Exception
            App.FatalError(New WinForm.ErrorMessage(ex))
            End
        End Try
    End Sub

End Class
