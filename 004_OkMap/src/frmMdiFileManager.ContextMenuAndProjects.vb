' Builds the right-click menu of the file manager's tree view and handles the first group of its
' entries. Before the menu opens, every entry and separator is hidden. Then only the group that
' matches the kind of the selected node is shown and enabled, based on the global recent-file
' lists, the open GPX, toponym and photo collections, and the selected map's visualization type.
' The recent-projects submenu is rebuilt from gRecentFilesPrj each time it drops down, and each
' item carries the full path that its click handler later reads. The click handlers pass the work
' to methods on frmMdi; any exception is reported through FatalError and then End stops the
' application.
Imports System.IO
Imports WeifenLuo.WinFormsUI.Docking
Imports Cartography
Imports WinForm

Partial Public Class frmMdiFileManager
    Inherits DockContent

    ' Special to create menu on tree
#Region "menu trew view managment"

    ''' <summary>
    ''' Runs every time the context menu is about to open, so the menu always reflects the node
    ''' selected at that moment. A fixed set of entries is chosen from the node's name alone, and
    ''' setting e.Cancel stops the menu from appearing for nodes that have none.
    ''' </summary>
    Private Sub ContextMenuStrip1_Opening(ByVal sender As System.Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles ContextMenuStrip1.Opening
        Try
            ' On cache tous les menus
            mnuExpandAll.Visible = False
            ' Every entry and separator is hidden first, because the Select below only switches on
            ' items for one node kind; otherwise items shown for a previously selected node would
            ' stay visible.
            mnuCollapseAll.Visible = False

            mnuLoadProject.Visible = False
            mnuLoadRecentProjects.Visible = False
            mnuLoadClearRecentProjects.Visible = False
            mnuSaveProject.Visible = False
            mnuUtProjectInfo.Visible = False
            mnuNewWebMap.Visible = False
            mnuNewRasterMap.Visible = False
            mnuNewVectMap.Visible = False
            mnuLoadMap.Visible = False
            mnuLoadRecentMaps.Visible = False
            mnuLoadClearRecentMaps.Visible = False
            mnuMapInfo.Visible = False
            mnuMapModify.Visible = False
            mnuMapModifyInfoParam.Visible = False
            mnuMapModifyGridParam.Visible = False
            mnuMapListThemes.Visible = False
            mnuSaveMap.Visible = False
            mnuCloseMap.Visible = False
            mnuSelectTheme.Visible = False
            mnuNewFileGpx.Visible = False
            mnuLoadGpxData.Visible = False
            mnuLoadRecentGpxData.Visible = False
            mnuLoadClearRecentGpxData.Visible = False
            mnuSaveAllGpx.Visible = False
            mnuCloseAllGpx.Visible = False
            mnuMergeGpx.Visible = False
            mnuSplitGpx.Visible = False
            mnuListWaypoints.Visible = False
            mnuListTracks.Visible = False
            mnuListRoutes.Visible = False
            mnuSelectGpx.Visible = False
            mnuSaveGpx.Visible = False
            mnuCloseGpx.Visible = False
            mnuNewFileToponyms.Visible = False
            mnuLoadToponyms.Visible = False
            mnuLoadRecentToponyms.Visible = False
            mnuLoadClearRecentToponyms.Visible = False
            mnuSaveAllToponyms.Visible = False
            mnuCloseAllToponyms.Visible = False
            mnuMergeToponyms.Visible = False
            mnuListToponyms.Visible = False
            mnuSelectToponyms.Visible = False
            mnuSaveToponyms.Visible = False
            mnuCloseToponyms.Visible = False
            mnuLoadPhotos.Visible = False
            mnuLoadRecentPhotos.Visible = False
            mnuLoadClearRecentPhotos.Visible = False
            mnuSaveAllPhotos.Visible = False
            mnuCloseAllPhotos.Visible = False
            mnuMergePhotos.Visible = False
            mnuListPhotos.Visible = False
            mnuSelectPhotos.Visible = False
            mnuSavePhotos.Visible = False
            mnuClosePhotos.Visible = False

            mnuMapsIndex.Visible = False
            mnuListMaps.Visible = False
            mnuListMapsByPosition.Visible = False
            mnuGpxsIndex.Visible = False
            mnuListGpxs.Visible = False
            mnuListGpxsByPosition.Visible = False
            mnuListDatum.Visible = False
            mnuListProjectionsPresets.Visible = False
            mnuListMapsServers.Visible = False
            mnuListConversionsUnits.Visible = False

            ' Separators are reset too, and each case below turns back on only the one or two that
            ' belong to its own group.
            mnuSepPrj0.Visible = False
            mnuSepPrj1.Visible = False

            mnuSepMap0.Visible = False
            mnuSepMap1.Visible = False
            mnuSepMap2.Visible = False
            mnuSepMap3.Visible = False

            mnuSepGpx0.Visible = False
            mnuSepGpx1.Visible = False
            mnuSepGpx2.Visible = False
            mnuSepGpx3.Visible = False
            mnuSepGpx4.Visible = False

            mnuSepTop0.Visible = False
            mnuSepTop1.Visible = False
            mnuSepTop2.Visible = False
            mnuSepTop3.Visible = False
            mnuSepTop4.Visible = False

            mnuSepPho0.Visible = False
            mnuSepPho1.Visible = False
            mnuSepPho2.Visible = False
            mnuSepPho3.Visible = False
            mnuSepPho4.Visible = False

            mnuSepIdx0.Visible = False

            mnuSepOkm0.Visible = False
            mnuSepThm0.Visible = False

            ' The node's Name holds one of the key constants, which tells what kind of tree node
            ' it is; mSelectedNode must already be set when the menu opens.
            Select Case mSelectedNode.Name
                Case cMainFil
                    ' On the root node, only the expand and collapse entries are offered.
                    mnuExpandAll.Visible = True
                    mnuCollapseAll.Visible = True
                    mnuExpandAll.Enabled = True
                    mnuCollapseAll.Enabled = True
                Case cKeyPrj
                    mnuLoadProject.Visible = True
                    mnuLoadRecentProjects.Visible = True
                    mnuLoadClearRecentProjects.Visible = True
                    mnuSaveProject.Visible = True
                    mnuLoadProject.Enabled = True
                    ' AndAlso makes sure Count is not read when the recent list is Nothing, so the
                    ' recent entries are enabled only when at least one project is remembered.
                    mnuLoadRecentProjects.Enabled = Not IsNothing(gRecentFilesPrj) AndAlso gRecentFilesPrj.recentFileCollection.Count > 0
                    mnuLoadClearRecentProjects.Enabled = Not IsNothing(gRecentFilesPrj) AndAlso gRecentFilesPrj.recentFileCollection.Count > 0
                    mnuSaveProject.Enabled = True
                Case cKeyPrjItem
                    ' A project item node offers only the project information entry.
                    mnuUtProjectInfo.Visible = True

                    mnuUtProjectInfo.Enabled = True
                Case cKeyMap
                    mnuNewWebMap.Visible = True
                    mnuNewRasterMap.Visible = True
                    mnuNewVectMap.Visible = True
                    mnuLoadMap.Visible = True
                    mnuLoadRecentMaps.Visible = True
                    mnuLoadClearRecentMaps.Visible = True
                    mnuNewWebMap.Enabled = True
                    mnuNewRasterMap.Enabled = True
                    mnuNewVectMap.Enabled = True
                    mnuLoadMap.Enabled = True
                    ' The same rule applies to recent maps: the submenu and its clear entry stay
                    ' disabled while no map is remembered.
                    mnuLoadRecentMaps.Enabled = Not IsNothing(gRecentFilesMap) AndAlso gRecentFilesMap.recentFileCollection.Count > 0
                    mnuLoadClearRecentMaps.Enabled = Not IsNothing(gRecentFilesMap) AndAlso gRecentFilesMap.recentFileCollection.Count > 0
                    mnuSepMap1.Visible = True
                Case cKeyMapItem
                    ' The Tag of a map item node holds the frmMap window it represents; the cast
                    ' needs that Tag to be an frmMap.
                    Dim lFrmMap As frmMap = CType(mSelectedNode.Tag, frmMap)

                    mnuMapInfo.Visible = True
                    mnuMapModify.Visible = True
                    mnuMapModifyInfoParam.Visible = True
                    mnuMapModifyGridParam.Visible = True
                    mnuMapListThemes.Visible = True
                    mnuSaveMap.Visible = True
                    mnuCloseMap.Visible = True
                    ' Info, info parameters and theme list are enabled for vectorial, raster and
                    ' web maps, while modify and grid parameters (the next lines) are enabled only
                    ' for vectorial and raster maps.
                    mnuMapInfo.Enabled = (lFrmMap.mVisualization = App.eVisType.VectorialMap) Or (lFrmMap.mVisualization = App.eVisType.RasterMap) Or (lFrmMap.mVisualization = App.eVisType.WebMap)
                    mnuMapModify.Enabled = (lFrmMap.mVisualization = App.eVisType.VectorialMap) Or (lFrmMap.mVisualization = App.eVisType.RasterMap)
                    mnuMapModifyInfoParam.Enabled = (lFrmMap.mVisualization = App.eVisType.VectorialMap) Or (lFrmMap.mVisualization = App.eVisType.RasterMap) Or (lFrmMap.mVisualization = App.eVisType.WebMap)
                    mnuMapModifyGridParam.Enabled = (lFrmMap.mVisualization = App.eVisType.VectorialMap) Or (lFrmMap.mVisualization = App.eVisType.RasterMap)
                    mnuMapListThemes.Enabled = (lFrmMap.mVisualization = App.eVisType.VectorialMap) Or (lFrmMap.mVisualization = App.eVisType.RasterMap) Or (lFrmMap.mVisualization = App.eVisType.WebMap)
                    ' A raster map is savable only when its file extension differs from
                    ' App.cExtEkmz. For example, a raster map opened from a file with that
                    ' extension gets Save disabled, while one with any other extension gets it
                    ' enabled. The inner AndAlso means the FileInfo is built only for raster maps.
                    mnuSaveMap.Enabled = (lFrmMap.mVisualization = App.eVisType.VectorialMap) Or (lFrmMap.mVisualization = App.eVisType.RasterMap AndAlso New FileInfo(lFrmMap.mFileNameMap).Extension <> App.cExtEkmz) Or (lFrmMap.mVisualization = App.eVisType.WebMap)
                    ' Closing is allowed for every map visualization type.
                    mnuCloseMap.Enabled = True

                    mnuSepMap3.Visible = True
                Case cKeyGpx
                    mnuNewFileGpx.Visible = True
                    mnuLoadGpxData.Visible = True
                    mnuLoadRecentGpxData.Visible = True
                    mnuLoadClearRecentGpxData.Visible = True
                    mnuSaveAllGpx.Visible = True
                    mnuCloseAllGpx.Visible = True

                    mnuNewFileGpx.Enabled = True
                    mnuLoadGpxData.Enabled = True
                    mnuLoadRecentGpxData.Enabled = Not IsNothing(gRecentFilesGpx) AndAlso gRecentFilesGpx.recentFileCollection.Count > 0
                    mnuLoadClearRecentGpxData.Enabled = Not IsNothing(gRecentFilesGpx) AndAlso gRecentFilesGpx.recentFileCollection.Count > 0
                    ' Saving or closing all GPX files is enabled only when the collection exists
                    ' and holds at least one file.
                    mnuSaveAllGpx.Enabled = (Not IsNothing(gGpxs.gpxFileCollection)) AndAlso (gGpxs.gpxFileCollection.Count > 0)
                    mnuCloseAllGpx.Enabled = (Not IsNothing(gGpxs.gpxFileCollection)) AndAlso (gGpxs.gpxFileCollection.Count > 0)
                    mnuSepGpx1.Visible = True
                Case cKeyGpxItem
                    ' On a single GPX file node, the per-file entries are shown along with the two
                    ' separators that frame them.
                    mnuMergeGpx.Visible = True
                    mnuSplitGpx.Visible = True
                    mnuListWaypoints.Visible = True
                    mnuListTracks.Visible = True
                    mnuListRoutes.Visible = True
                    mnuSelectGpx.Visible = True
                    mnuSaveGpx.Visible = True
                    mnuCloseGpx.Visible = True

                    mnuMergeGpx.Visible = True
                    mnuSplitGpx.Visible = True
                    mnuListWaypoints.Enabled = True
                    mnuListTracks.Enabled = True
                    mnuListRoutes.Enabled = True
                    mnuSelectGpx.Enabled = True
                    mnuSaveGpx.Enabled = True
                    mnuCloseGpx.Enabled = True

                    mnuSepGpx3.Visible = True
                    mnuSepGpx4.Visible = True
                Case cKeyTop
                    mnuNewFileToponyms.Visible = True
                    mnuLoadToponyms.Visible = True
                    mnuLoadRecentToponyms.Visible = True
                    mnuLoadClearRecentToponyms.Visible = True
                    mnuSaveAllToponyms.Visible = True
                    mnuCloseAllToponyms.Visible = True

                    mnuNewFileToponyms.Enabled = True
                    mnuLoadToponyms.Enabled = True
                    mnuLoadRecentToponyms.Enabled = Not IsNothing(gRecentFilesTop) AndAlso gRecentFilesTop.recentFileCollection.Count > 0
                    mnuLoadClearRecentToponyms.Enabled = Not IsNothing(gRecentFilesTop) AndAlso gRecentFilesTop.recentFileCollection.Count > 0
                    ' This is the same rule for toponyms: the "all" actions need at least one
                    ' loaded toponym file.
                    mnuSaveAllToponyms.Enabled = (Not IsNothing(gToponyms.toponymFileCollection)) AndAlso (gToponyms.toponymFileCollection.Count > 0)
                    mnuCloseAllToponyms.Enabled = (Not IsNothing(gToponyms.toponymFileCollection)) AndAlso (gToponyms.toponymFileCollection.Count > 0)

                    mnuSepTop1.Visible = True
                Case cKeyTopItem
                    ' On a single toponym file node, merge, list, select, save and close are all
                    ' shown and enabled.
                    mnuMergeToponyms.Visible = True
                    mnuListToponyms.Visible = True
                    mnuSelectToponyms.Visible = True
                    mnuSaveToponyms.Visible = True
                    mnuCloseToponyms.Visible = True

                    mnuMergeToponyms.Enabled = True
                    mnuListToponyms.Enabled = True
                    mnuSelectToponyms.Enabled = True
                    mnuSaveToponyms.Enabled = True
                    mnuCloseToponyms.Enabled = True

                    mnuSepTop3.Visible = True
                    mnuSepTop4.Visible = True
                Case cKeyPho
                    mnuLoadPhotos.Visible = True
                    mnuLoadRecentPhotos.Visible = True
                    mnuLoadClearRecentPhotos.Visible = True
                    mnuSaveAllPhotos.Visible = True
                    mnuCloseAllPhotos.Visible = True

                    mnuLoadPhotos.Enabled = True
                    mnuLoadRecentPhotos.Enabled = Not IsNothing(gRecentFilesPho) AndAlso gRecentFilesPho.recentFileCollection.Count > 0
                    mnuLoadClearRecentPhotos.Enabled = Not IsNothing(gRecentFilesPho) AndAlso gRecentFilesPho.recentFileCollection.Count > 0
                    ' This is the same rule for photos: saving or closing all photo files needs a
                    ' non-empty photoFileCollection.
                    mnuSaveAllPhotos.Enabled = (Not IsNothing(gPhotos.photoFileCollection)) AndAlso (gPhotos.photoFileCollection.Count > 0)
                    mnuCloseAllPhotos.Enabled = (Not IsNothing(gPhotos.photoFileCollection)) AndAlso (gPhotos.photoFileCollection.Count > 0)
                    mnuSepPho1.Visible = True
                Case cKeyPhoItem
                    mnuMergePhotos.Visible = True
                    mnuListPhotos.Visible = True
                    mnuSelectPhotos.Visible = True
                    mnuSavePhotos.Visible = True
                    mnuClosePhotos.Visible = True

                    mnuMergePhotos.Enabled = True
                    ' The node Index is used as the position in photoFileCollection, so the photo
                    ' child nodes must stay in the same order as the collection. Listing is
                    ' enabled only when that file holds at least one photo.
                    mnuListPhotos.Enabled = CType(gPhotos.photoFileCollection(mSelectedNode.Index).photos.photoCollection, ArrayList).Count > 0
                    mnuSelectPhotos.Enabled = True
                    mnuSavePhotos.Enabled = True
                    mnuClosePhotos.Enabled = True

                    mnuSepPho3.Visible = True
                    mnuSepPho4.Visible = True
                Case cKeyIdxMapItem
                    ' Index nodes for maps and GPX files each show their own three listing
                    ' entries, always enabled.
                    mnuMapsIndex.Visible = True
                    mnuListMaps.Visible = True
                    mnuListMapsByPosition.Visible = True

                    mnuMapsIndex.Enabled = True
                    mnuListMaps.Enabled = True
                    mnuListMapsByPosition.Enabled = True
                Case cKeyIdxGpxItem
                    mnuGpxsIndex.Visible = True
                    mnuListGpxs.Visible = True
                    mnuListGpxsByPosition.Visible = True

                    mnuGpxsIndex.Enabled = True
                    mnuListGpxs.Enabled = True
                    mnuListGpxsByPosition.Enabled = True
                Case cKeyOkmDatumItem
                    ' Each reference-data node (datum, projection presets, map servers, units)
                    ' shows just its single list entry.
                    mnuListDatum.Visible = True

                    mnuListDatum.Enabled = True
                Case cKeyOkmProjectionsItem
                    mnuListProjectionsPresets.Visible = True

                    mnuListProjectionsPresets.Enabled = True
                Case cKeyOkmMapsServersItem
                    mnuListMapsServers.Visible = True

                    mnuListMapsServers.Enabled = True
                Case cKeyOkmUnitsMeasureItem
                    mnuListConversionsUnits.Visible = True

                    mnuListConversionsUnits.Enabled = True
                Case cKeyMapThemeItem
                    ' A map theme node offers only the theme selection entry.
                    mnuSelectTheme.Visible = True

                    mnuSelectTheme.Enabled = True
                Case Else
                    ' Any other node name, for example a plain grouping node, cancels the opening,
                    ' so no empty menu is shown.
                    e.Cancel = True
            End Select

        Catch ex As Exception
            ' The error is reported first, then End stops the whole process, so no caller code
            ' runs after a failure in this handler.
            FatalError(New ErrorMessage(ex))
            End
        End Try

    End Sub

    Private Sub mnuExpandAll_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuExpandAll.Click
        Try
            ' Expands every node of the tree, including nested ones, in a single call.
            TreeView1.ExpandAll()
        Catch ex As Exception
            FatalError(New ErrorMessage(ex))
            End
        End Try
    End Sub

    Private Sub mnuCollapseAll_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuCollapseAll.Click
        Try
            TreeView1.CollapseAll()
            ' After collapsing everything, the root node found by its key cMainFil is expanded
            ' again, so its direct children stay visible instead of a lone root.
            TreeView1.Nodes(cMainFil).Expand() ' root element always expanded
        Catch ex As Exception
            FatalError(New ErrorMessage(ex))
            End
        End Try
    End Sub


    Private Sub mnuLoadProject_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuLoadProject.Click
        Try
            ' Loading is done by frmMdi.MenuLoadProject; this handler only passes the call on.
            frmMdi.MenuLoadProject()
        Catch ex As Exception
            FatalError(New ErrorMessage(ex))
            End
        End Try
    End Sub

    ''' <summary>
    ''' Refills the recent-projects submenu each time it drops down, so it follows changes made to
    ''' gRecentFilesPrj since the last opening.
    ''' </summary>
    Private Sub mnuLoadRecentProjects_DropDownOpening(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuLoadRecentProjects.DropDownOpening
        Try
            Dim i As Integer

            ' With no list or an empty list, the submenu is disabled and none of its items are
            ' touched.
            If IsNothing(gRecentFilesPrj) OrElse gRecentFilesPrj.recentFileCollection.Count = 0 Then
                mnuLoadRecentProjects.Enabled = False
            Else
                ' Every existing item is hidden first, so entries left over from a longer earlier
                ' list do not stay visible when the list has shrunk.
                For i = 0 To mnuLoadRecentProjects.DropDownItems.Count - 1
                    mnuLoadRecentProjects.DropDownItems(i).Visible = False
                Next

                ' Items are reused by position: item i shows recent file i, so the submenu must
                ' already hold at least as many items as the list has entries.
                For i = 0 To gRecentFilesPrj.recentFileCollection.Count - 1
                    Dim lItem As ToolStripItem = mnuLoadRecentProjects.DropDownItems(i)
                    lItem.Visible = True
                    ' Paths longer than 40 characters are shortened to their first 10 characters,
                    ' "...", and their last 30 characters. For example, a 55-character path
                    ' becomes 43 characters, while a 40-character path is shown whole.
                    If gRecentFilesPrj.recentFileCollection(i).filename.Length > 40 Then
                        lItem.Text = Strings.Left(gRecentFilesPrj.recentFileCollection(i).filename, 10) & "..." & Strings.Right(gRecentFilesPrj.recentFileCollection(i).filename, 30)
                    Else
                        lItem.Text = gRecentFilesPrj.recentFileCollection(i).filename
                    End If

                    ' The full path goes in ToolTipText because the shown Text may be shortened;
                    ' the click handler reads the path back from here.
                    lItem.ToolTipText = gRecentFilesPrj.recentFileCollection(i).filename
                    ' Tag keeps the recorded file format of the entry.
                    lItem.Tag = gRecentFilesPrj.recentFileCollection(i).fileformat
                Next
            End If

        Catch ex As Exception
            FatalError(New ErrorMessage(ex))
            End
        End Try
    End Sub

    ''' <summary>
    ''' With no Handles clause, this runs only for items it has been attached to with AddHandler. It
    ''' uses the sender's ToolTipText as the full project path.
    ''' </summary>
    Private Sub mnuLoadRecentProjectsSubItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Try
            Dim lFileName As String = CType(sender, ToolStripMenuItem).ToolTipText
            Dim lExist As Boolean

            ' The file is checked at click time, because a remembered file may have been moved or
            ' deleted since it was recorded.
            lExist = FileIO.FileSystem.FileExists(lFileName)

            If Not lExist Then
                ' The {0} placeholder in the message is replaced by the missing path. Answering
                ' Yes removes the entry from gRecentFilesPrj, answering No keeps it, and nothing
                ' is loaded in either case.
                If MessageBox.Show(Replace(My.Resources.Messages.FileNoExistsRemoveRecent, "{0}", lFileName), Me.Text, MessageBoxButtons.YesNo, MessageBoxIcon.Question) = System.Windows.Forms.DialogResult.Yes Then
                    RemoveRecentFile(gRecentFilesPrj, lFileName)
                End If
            Else
                ' Only an existing file is passed on to be loaded.
                frmMdi.MenuLoadRecentProjects(lFileName)
            End If

        Catch ex As Exception
            FatalError(New ErrorMessage(ex))
            End
        End Try
    End Sub

    Private Sub mnuLoadClearRecentProjects_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuLoadClearRecentProjects.Click
        Try
            ' Clearing the recent project list is handled by frmMdi; the submenu is emptied on its
            ' next opening, because the list count is then zero.
            frmMdi.MenuLoadClearRecentProjects()
        Catch ex As Exception
            FatalError(New ErrorMessage(ex))
            End
        End Try
    End Sub

    Private Sub mnuSaveProject_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuSaveProject.Click
        Try
            ' Saving goes through frmMdi.MenuSaveProject.
            frmMdi.MenuSaveProject()
        Catch ex As Exception
            FatalError(New ErrorMessage(ex))
            End
        End Try
    End Sub

    Private Sub mnuUtProjectInfo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuUtProjectInfo.Click
        Try
            ' A project item node stores its project file name in ToolTipText, and that value is
            ' what is passed on for the info display.
            Dim lProjectFileName As String = mSelectedNode.ToolTipText
            frmMdi.MenuUtProjectInfo(lProjectFileName)
        Catch ex As Exception
            FatalError(New ErrorMessage(ex))
            End
        End Try
    End Sub


    Private Sub mnuNewWebMap_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuNewWebMap.Click
        Try
            ' Creating a web map is handled by frmMdi; this entry is offered only on the maps
            ' node.
            frmMdi.MenuNewWebMap()
        Catch ex As Exception
            FatalError(New ErrorMessage(ex))
            End
        End Try
    End Sub

    Private Sub mnuNewRasterMap_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuNewRasterMap.Click
        Try
            ' Creating a raster map is handled by frmMdi.MenuNewRasterMap.
            frmMdi.MenuNewRasterMap()
        Catch ex As Exception
            FatalError(New ErrorMessage(ex))
            End
        End Try
    End Sub

    Private Sub mnuNewVectMap_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuNewVectMap.Click
        Try
            ' Creating a vectorial map is handled by frmMdi.MenuNewVectMap.
            frmMdi.MenuNewVectMap()
        Catch ex As Exception
            FatalError(New ErrorMessage(ex))
            End
        End Try
    End Sub

    Private Sub mnuLoadMap_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuLoadMap.Click
        Try
            ' Opening an existing map file is handled by frmMdi.MenuLoadMap.
            frmMdi.MenuLoadMap()
        Catch ex As Exception
            FatalError(New ErrorMessage(ex))
            End
        End Try
    End Sub

#End Region

End Class
