Imports System.ComponentModel
Imports System.IO
Imports WeifenLuo.WinFormsUI.Docking
Imports WinForm

Partial Public Class frmMdiFileManager
    Inherits DockContent

#Region "Load, focus and closing"

    ''' <summary>
    ''' Restores the layout, joins the recent-file slots of the context menu to their handlers and
    ''' fills the tree.
    ''' </summary>
    Private Sub frmMdiFileManager_Load(sender As Object, e As EventArgs) Handles Me.Load
        Try
            FunctionsFrm.LoadLayout(Me, "")

            ' The root font is one point larger and bold, the category font the same size and
            ' bold. RefreshData and NewCategory read these fields, so they are created before the
            ' first RefreshData below.
            mTreeMainFont = New Font(TreeView1.Font.FontFamily, TreeView1.Font.Size + 1, FontStyle.Bold)
            mTreeCategoryFont = New Font(TreeView1.Font, FontStyle.Bold)

            ' Each submenu's slots share one click handler. Handlers are attached once here;
            ' attaching them again would make a click fire twice.
            For Each lItem As ToolStripItem In mnuLoadRecentProjects.DropDownItems
                AddHandler lItem.Click, AddressOf mnuLoadRecentProjectsSubItem_Click
            Next
            For Each lItem As ToolStripItem In mnuLoadRecentMaps.DropDownItems
                AddHandler lItem.Click, AddressOf mnuLoadRecentMapsSubItem_Click
            Next
            For Each lItem As ToolStripItem In mnuLoadRecentGpxData.DropDownItems
                AddHandler lItem.Click, AddressOf mnuLoadRecentGpxDataSubItem_Click
            Next
            For Each lItem As ToolStripItem In mnuLoadRecentToponyms.DropDownItems
                AddHandler lItem.Click, AddressOf mnuLoadRecentToponymsSubItem_Click
            Next
            For Each lItem As ToolStripItem In mnuLoadRecentPhotos.DropDownItems
                AddHandler lItem.Click, AddressOf mnuLoadRecentPhotosSubItem_Click
            Next

            RefreshData()
        Catch ex As Exception
            ' FatalError reports the exception and End stops the application, so a failed load
            ' never leaves a half-initialised panel.
            FatalError(New ErrorMessage(ex))
            End
        End Try
    End Sub

    ''' <summary>The tree is rebuilt each time the panel gets focus or is entered.</summary>
    Private Sub frmMdiFileManager_GotFocus_Enter(sender As Object, e As EventArgs) Handles Me.GotFocus, Me.Enter
        Try
            ' RefreshData returns at once when the panel is hidden or a refresh is running, so
            ' frequent focus events cost little.
            RefreshData()
        Catch ex As Exception
            FatalError(New ErrorMessage(ex))
            End
        End Try
    End Sub

    ''' <summary>Closing waits for a running refresh, then saves the layout.</summary>
    Private Sub frmMdiFileManager_Closing(sender As Object, e As CancelEventArgs) Handles Me.Closing
        Try
            ' A refresh still running after the wait cancels the close and the layout is not
            ' saved; the user has to close again.
            If WaitDrawing() Then
                e.Cancel = True
                Exit Sub
            End If
            FunctionsFrm.SaveLayout(Me, "")
        Catch ex As Exception
            FatalError(New ErrorMessage(ex))
            End
        End Try
    End Sub

    ''' <summary>
    ''' Waits up to cWaitRefreshNum times cWaitRefreshTime milliseconds for a running refresh to
    ''' end. True when it is still running.
    ''' </summary>
    Private Function WaitDrawing() As Boolean
        ' The flag is tested before each sleep, so a finished refresh returns False without
        ' sleeping. DoEvents processes pending messages between the checks.
        For i As Integer = 1 To cWaitRefreshNum
            If Not mRefreshActive Then Exit For
            Application.DoEvents()
            Threading.Thread.Sleep(cWaitRefreshTime)
        Next
        ' True only when every one of the cWaitRefreshNum waits has passed with the refresh still
        ' active.
        Return mRefreshActive
    End Function

    ''' <summary>
    ''' The context menu is built for the node pressed last: under Mono the menu opens on the
    ''' press, before NodeMouseClick, so the node is taken here.
    ''' </summary>
    Private Sub TreeView1_MouseDown(sender As Object, e As MouseEventArgs) Handles TreeView1.MouseDown
        ' A press on empty space finds no node, and the previous mSelectedNode and selection stay.
        ' Any mouse button updates the node, not only the right one.
        Dim lNode As TreeNode = TreeView1.GetNodeAt(e.Location)
        If IsNothing(lNode) Then Exit Sub
        mSelectedNode = lNode
        ' Selecting the node as well keeps the highlighted node the same as mSelectedNode.
        TreeView1.SelectedNode = lNode
    End Sub

#End Region

#Region "Tree"

    ''' <summary>
    ''' Rebuilds the tree from the open maps and the loaded files: projects, maps (with the themes
    ''' of a vectorial map), GPS data, toponyms, photos, the indexes and the reference lists. The
    ''' current GPS data, toponym and photo file and the selected theme are drawn in the colour of
    ''' lblSelectedItem; a modified file shows the modified image. The nodes the user expanded stay
    ''' expanded.
    ''' </summary>
    Friend Sub RefreshData()
        Try
            ' A hidden panel is skipped and rebuilt later on GotFocus or Enter. The flag makes the
            ' method non-reentrant, so a focus event raised while the tree is being built returns
            ' at once instead of clearing the half-built tree.
            If Not Visible OrElse mRefreshActive Then Exit Sub
            mRefreshActive = True

            ' Expansion state is recorded by FullPath before the nodes are cleared. Expanded nodes
            ' are added and collapsed ones removed, so a node the user collapsed stays collapsed,
            ' and paths no longer in the tree keep their old entry. FullPath joins node texts, so
            ' two siblings with the same text (two maps with the same title) share one entry.
            For Each lNode As TreeNode In AllNodes(TreeView1.Nodes)
                If lNode.IsExpanded Then mExpandedNodes.Add(lNode.FullPath) Else mExpandedNodes.Remove(lNode.FullPath)
            Next

            Dim lResources As New ComponentResourceManager(GetType(frmMdiFileManager))
            ' Repainting is suspended while the nodes are rebuilt; EndUpdate in Finally resumes it
            ' when the method ends normally or through a caught exception.
            TreeView1.BeginUpdate()
            ' The tree is always rebuilt from scratch, dropping the old nodes and the forms held
            ' in their Tag.
            TreeView1.Nodes.Clear()

            Dim lMain As TreeNode = NewNode(TreeView1.Nodes, cMainFil, lResources.GetString("TreeView1.NodeFil"), "")
            lMain.NodeFont = mTreeMainFont

            Dim lPrj As TreeNode = NewCategory(lMain, cKeyPrj, lResources.GetString("TreeView1.NodePrj"))
            ' Each project node shows the file name, with the full path as its tooltip.
            For Each lProject As String In gProjects
                NewNode(lPrj.Nodes, cKeyPrjItem, Path.GetFileName(lProject), lProject)
            Next

            Dim lMap As TreeNode = NewCategory(lMain, cKeyMap, lResources.GetString("TreeView1.NodeMap"))
            ' Maps come from the open frmMap windows of the dock panel, in the panel's content
            ' order. Tag keeps the form so menu handlers can reach the window behind a node.
            For Each lContent As IDockContent In frmMdi.DockPanel1.Contents
                If TypeOf lContent Is frmMap Then
                    Dim lFrmMap As frmMap = CType(lContent, frmMap)
                    Dim lMapItem As TreeNode = NewNode(lMap.Nodes, cKeyMapItem, lFrmMap.Text, lFrmMap.mFileNameMap)
                    lMapItem.Tag = lFrmMap
                    ' The active map gets the colour of lblSelectedItem's BackColor, so the tree
                    ' and that label agree.
                    If lFrmMap Is gFrmMap Then lMapItem.ForeColor = lblSelectedItem.BackColor
                    ' Only vectorial maps list their themes. A theme node's Tag is the map form,
                    ' not the theme, so a theme is known only by its text and its position among
                    ' its siblings.
                    If lFrmMap.mVisualization = App.eVisType.VectorialMap Then
                        Dim lThemes As ArrayList = lFrmMap.mMap.vect.themeCollection
                        For i As Integer = 0 To lThemes.Count - 1
                            Dim lTheme As Cartography.XsdMap.themeType = CType(lThemes(i), Cartography.XsdMap.themeType)
                            Dim lThemeItem As TreeNode = NewNode(lMapItem.Nodes, cKeyMapThemeItem, lTheme.desc, "")
                            lThemeItem.Tag = lFrmMap
                            If lTheme.selected Then lThemeItem.ForeColor = lblSelectedItem.BackColor
                        Next
                    End If
                End If
            Next

            Dim lGpx As TreeNode = NewCategory(lMain, cKeyGpx, lResources.GetString("TreeView1.NodeGpx"))
            ' A Nothing collection still leaves an empty category node.
            If Not IsNothing(gGpxs.gpxFileCollection) Then
                For i As Integer = 0 To gGpxs.gpxFileCollection.Count - 1
                    ' The current file is found by index: currentGpx = 1 colours the second file,
                    ' and a value outside 0 to Count - 1 colours none.
                    NewFileNode(lGpx, cKeyGpxItem, gGpxs.gpxFileCollection(i).fileNameGpx, gGpxs.gpxFileCollection(i).flModGpx, i = gGpxs.currentGpx)
                Next
            End If

            Dim lTop As TreeNode = NewCategory(lMain, cKeyTop, lResources.GetString("TreeView1.NodeTop"))
            If Not IsNothing(gToponyms.toponymFileCollection) Then
                For i As Integer = 0 To gToponyms.toponymFileCollection.Count - 1
                    NewFileNode(lTop, cKeyTopItem, gToponyms.toponymFileCollection(i).fileNameTop, gToponyms.toponymFileCollection(i).flModTop, i = gToponyms.currentTop)
                Next
            End If

            Dim lPho As TreeNode = NewCategory(lMain, cKeyPho, lResources.GetString("TreeView1.NodePho"))
            If Not IsNothing(gPhotos.photoFileCollection) Then
                For i As Integer = 0 To gPhotos.photoFileCollection.Count - 1
                    NewFileNode(lPho, cKeyPhoItem, gPhotos.photoFileCollection(i).fileNamePho, gPhotos.photoFileCollection(i).flModPho, i = gPhotos.currentPho)
                Next
            End If

            ' These categories have fixed children with no tooltip.
            Dim lIdx As TreeNode = NewCategory(lMain, cKeyIdx, lResources.GetString("TreeView1.NodeIdx"))
            NewNode(lIdx.Nodes, cKeyIdxMapItem, lResources.GetString("TreeView1.NodeIdxMap"), "")
            NewNode(lIdx.Nodes, cKeyIdxGpxItem, lResources.GetString("TreeView1.NodeIdxGpx"), "")

            Dim lOkm As TreeNode = NewCategory(lMain, cKeyOkm, lResources.GetString("TreeView1.NodeOkm"))
            NewNode(lOkm.Nodes, cKeyOkmDatumItem, lResources.GetString("TreeView1.NodeOkmDatum"), "")
            NewNode(lOkm.Nodes, cKeyOkmProjectionsItem, lResources.GetString("TreeView1.NodeOkmProjections"), "")
            NewNode(lOkm.Nodes, cKeyOkmMapsServersItem, lResources.GetString("TreeView1.NodeOkmMapsServers"), "")
            NewNode(lOkm.Nodes, cKeyOkmUnitsMeasureItem, lResources.GetString("TreeView1.NodeOkmUnitsMeasure"), "")

            ' The root is always expanded, the other nodes as the user left them.
            lMain.Expand()
            ' Restoring goes by FullPath, which needs the final texts, so it runs only after every
            ' node exists.
            For Each lNode As TreeNode In AllNodes(TreeView1.Nodes)
                If mExpandedNodes.Contains(lNode.FullPath) Then lNode.Expand()
            Next
        Catch ex As ObjectDisposedException
        Catch ex As Exception
            FatalError(New ErrorMessage(ex))
            End
        Finally
            ' Clearing the flag here, after a normal end or a caught exception, lets the guard
            ' above and WaitDrawing see that the refresh is over.
            TreeView1.EndUpdate()
            mRefreshActive = False
        End Try
    End Sub

    ''' <summary>
    ''' The key becomes the node's Name and is shared by every node of a kind (all maps use
    ''' cKeyMapItem), so it tells the kind of node, not which one. Image 0 is used for both the
    ''' normal and the selected state.
    ''' </summary>
    Private Function NewNode(ByVal lNodes As TreeNodeCollection, ByVal lKey As String, ByVal lText As String, ByVal lToolTip As String) As TreeNode
        Dim lNode As TreeNode = lNodes.Add(lKey, lText, 0, 0)
        lNode.ToolTipText = lToolTip
        Return lNode
    End Function

    Private Function NewCategory(ByVal lMain As TreeNode, ByVal lKey As String, ByVal lText As String) As TreeNode
        Dim lNode As TreeNode = NewNode(lMain.Nodes, lKey, lText, "")
        ' Category nodes get the bold font made in Load, which must run before the first refresh.
        lNode.NodeFont = mTreeCategoryFont
        Return lNode
    End Function

    ''' <summary>A loaded file: its name, the full path as tooltip, the modified image, the current colour.</summary>
    Private Sub NewFileNode(ByVal lCategory As TreeNode, ByVal lKey As String, ByVal lFileName As String, ByVal lModified As Boolean, ByVal lCurrent As Boolean)
        Dim lNode As TreeNode = NewNode(lCategory.Nodes, lKey, Path.GetFileName(lFileName), lFileName)
        If lModified Then
            ' Both indexes are set so the modified image stays when the node is selected.
            lNode.ImageIndex = cImgModified
            lNode.SelectedImageIndex = cImgModified
        End If
        If lCurrent Then lNode.ForeColor = lblSelectedItem.BackColor
    End Sub

    ''' <summary>
    ''' Walks the tree depth first, each parent before its children, yielding lazily through nested
    ''' iterators, one level per tree depth. Callers only read nodes or expand them while iterating,
    ''' so the collections do not change during the walk.
    ''' </summary>
    Private Iterator Function AllNodes(ByVal lNodes As TreeNodeCollection) As IEnumerable(Of TreeNode)
        For Each lNode As TreeNode In lNodes
            Yield lNode
            For Each lChild As TreeNode In AllNodes(lNode.Nodes)
                Yield lChild
            Next
        Next
    End Function

#End Region

End Class
