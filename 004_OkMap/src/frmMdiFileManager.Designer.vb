Partial Class frmMdiFileManager
    Inherits WeifenLuo.WinFormsUI.Docking.DockContent

    'REMARQUE : la procédure suivante est requise par le Concepteur Windows Form
    'Elle peut être modifiée à l'aide du Concepteur Windows Form.  
    'Ne la modifiez pas à l'aide de l'éditeur de code.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmMdiFileManager))
        Me.TreeView1 = New System.Windows.Forms.TreeView
        Me.ContextMenuStrip1 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.mnuExpandAll = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuCollapseAll = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuSepPrj0 = New System.Windows.Forms.ToolStripSeparator
        Me.mnuLoadProject = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuLoadRecentProjects = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuLoadRecentProjects01 = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuLoadRecentProjects02 = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuLoadRecentProjects03 = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuLoadRecentProjects04 = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuLoadRecentProjects05 = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuLoadRecentProjects06 = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuLoadRecentProjects07 = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuLoadRecentProjects08 = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuLoadRecentProjects09 = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuLoadRecentProjects10 = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuLoadClearRecentProjects = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuSepPrj1 = New System.Windows.Forms.ToolStripSeparator
        Me.mnuSaveProject = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuUtProjectInfo = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuSepMap0 = New System.Windows.Forms.ToolStripSeparator
        Me.mnuNewWebMap = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuNewRasterMap = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuNewVectMap = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuSepMap1 = New System.Windows.Forms.ToolStripSeparator
        Me.mnuLoadMap = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuLoadRecentMaps = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuLoadRecentMaps01 = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuLoadRecentMaps02 = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuLoadRecentMaps03 = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuLoadRecentMaps04 = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuLoadRecentMaps05 = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuLoadRecentMaps06 = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuLoadRecentMaps07 = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuLoadRecentMaps08 = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuLoadRecentMaps09 = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuLoadRecentMaps10 = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuLoadClearRecentMaps = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuSepMap2 = New System.Windows.Forms.ToolStripSeparator
        Me.mnuMapInfo = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuMapModify = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuMapModifyGridParam = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuMapModifyInfoParam = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuMapListThemes = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuSepMap3 = New System.Windows.Forms.ToolStripSeparator
        Me.mnuSaveMap = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuCloseMap = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuSepGpx0 = New System.Windows.Forms.ToolStripSeparator
        Me.mnuNewFileGpx = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuLoadGpxData = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuLoadRecentGpxData = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuLoadRecentGpxData01 = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuLoadRecentGpxData02 = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuLoadRecentGpxData03 = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuLoadRecentGpxData04 = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuLoadRecentGpxData05 = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuLoadRecentGpxData06 = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuLoadRecentGpxData07 = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuLoadRecentGpxData08 = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuLoadRecentGpxData09 = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuLoadRecentGpxData10 = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuLoadClearRecentGpxData = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuSepGpx1 = New System.Windows.Forms.ToolStripSeparator
        Me.mnuSaveAllGpx = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuCloseAllGpx = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuSepGpx2 = New System.Windows.Forms.ToolStripSeparator
        Me.mnuSelectGpx = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuMergeGpx = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuSplitGpx = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuSepGpx3 = New System.Windows.Forms.ToolStripSeparator
        Me.mnuListWaypoints = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuListTracks = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuListRoutes = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuSepGpx4 = New System.Windows.Forms.ToolStripSeparator
        Me.mnuSaveGpx = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuCloseGpx = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuSepTop0 = New System.Windows.Forms.ToolStripSeparator
        Me.mnuNewFileToponyms = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuLoadToponyms = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuLoadRecentToponyms = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuLoadRecentToponyms01 = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuLoadRecentToponyms02 = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuLoadRecentToponyms03 = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuLoadRecentToponyms04 = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuLoadRecentToponyms05 = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuLoadRecentToponyms06 = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuLoadRecentToponyms07 = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuLoadRecentToponyms08 = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuLoadRecentToponyms09 = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuLoadRecentToponyms10 = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuLoadClearRecentToponyms = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuSepTop1 = New System.Windows.Forms.ToolStripSeparator
        Me.mnuSaveAllToponyms = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuCloseAllToponyms = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuSepTop2 = New System.Windows.Forms.ToolStripSeparator
        Me.mnuSelectToponyms = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuMergeToponyms = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuSepTop3 = New System.Windows.Forms.ToolStripSeparator
        Me.mnuListToponyms = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuSepTop4 = New System.Windows.Forms.ToolStripSeparator
        Me.mnuSaveToponyms = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuCloseToponyms = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuSepPho0 = New System.Windows.Forms.ToolStripSeparator
        Me.mnuLoadPhotos = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuLoadRecentPhotos = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuLoadRecentPhotos01 = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuLoadRecentPhotos02 = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuLoadRecentPhotos03 = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuLoadRecentPhotos04 = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuLoadRecentPhotos05 = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuLoadRecentPhotos06 = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuLoadRecentPhotos07 = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuLoadRecentPhotos08 = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuLoadRecentPhotos09 = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuLoadRecentPhotos10 = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuLoadClearRecentPhotos = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuSepPho1 = New System.Windows.Forms.ToolStripSeparator
        Me.mnuSaveAllPhotos = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuCloseAllPhotos = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuSepPho2 = New System.Windows.Forms.ToolStripSeparator
        Me.mnuSelectPhotos = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuMergePhotos = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuSepPho3 = New System.Windows.Forms.ToolStripSeparator
        Me.mnuListPhotos = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuSepPho4 = New System.Windows.Forms.ToolStripSeparator
        Me.mnuSavePhotos = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuClosePhotos = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuSepIdx0 = New System.Windows.Forms.ToolStripSeparator
        Me.mnuMapsIndex = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuListMaps = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuListMapsByPosition = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuGpxsIndex = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuListGpxs = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuListGpxsByPosition = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuSepOkm0 = New System.Windows.Forms.ToolStripSeparator
        Me.mnuListDatum = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuListProjectionsPresets = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuListMapsServers = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuListConversionsUnits = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuSepThm0 = New System.Windows.Forms.ToolStripSeparator
        Me.mnuSelectTheme = New System.Windows.Forms.ToolStripMenuItem
        Me.ImageList1 = New System.Windows.Forms.ImageList(Me.components)
        Me.lblSelectColor = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.lblSelectedItem = New System.Windows.Forms.Label
        Me.lblLegend = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.lblLabelTitle = New System.Windows.Forms.Label
        Me.picModified = New System.Windows.Forms.PictureBox
        Me.lblSeparator = New System.Windows.Forms.Label
        Me.ContextMenuStrip1.SuspendLayout()
        CType(Me.picModified, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'TreeView1
        '
        resources.ApplyResources(Me.TreeView1, "TreeView1")
        Me.TreeView1.BackColor = System.Drawing.SystemColors.Control
        Me.TreeView1.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.TreeView1.ContextMenuStrip = Me.ContextMenuStrip1
        Me.TreeView1.ImageList = Me.ImageList1
        Me.TreeView1.ItemHeight = 16
        Me.TreeView1.Name = "TreeView1"
        Me.TreeView1.ShowNodeToolTips = True
        Me.TreeView1.ShowRootLines = False
        '
        'ContextMenuStrip1
        '
        Me.ContextMenuStrip1.ImageScalingSize = New System.Drawing.Size(16, 16)
        Me.ContextMenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuExpandAll, Me.mnuCollapseAll, Me.mnuSepPrj0, Me.mnuLoadProject, Me.mnuLoadRecentProjects, Me.mnuLoadClearRecentProjects, Me.mnuSepPrj1, Me.mnuSaveProject, Me.mnuUtProjectInfo, Me.mnuSepMap0, Me.mnuNewWebMap, Me.mnuNewRasterMap, Me.mnuNewVectMap, Me.mnuSepMap1, Me.mnuLoadMap, Me.mnuLoadRecentMaps, Me.mnuLoadClearRecentMaps, Me.mnuSepMap2, Me.mnuMapInfo, Me.mnuMapModify, Me.mnuMapModifyGridParam, Me.mnuMapModifyInfoParam, Me.mnuMapListThemes, Me.mnuSepMap3, Me.mnuSaveMap, Me.mnuCloseMap, Me.mnuSepGpx0, Me.mnuNewFileGpx, Me.mnuLoadGpxData, Me.mnuLoadRecentGpxData, Me.mnuLoadClearRecentGpxData, Me.mnuSepGpx1, Me.mnuSaveAllGpx, Me.mnuCloseAllGpx, Me.mnuSepGpx2, Me.mnuSelectGpx, Me.mnuMergeGpx, Me.mnuSplitGpx, Me.mnuSepGpx3, Me.mnuListWaypoints, Me.mnuListTracks, Me.mnuListRoutes, Me.mnuSepGpx4, Me.mnuSaveGpx, Me.mnuCloseGpx, Me.mnuSepTop0, Me.mnuNewFileToponyms, Me.mnuLoadToponyms, Me.mnuLoadRecentToponyms, Me.mnuLoadClearRecentToponyms, Me.mnuSepTop1, Me.mnuSaveAllToponyms, Me.mnuCloseAllToponyms, Me.mnuSepTop2, Me.mnuSelectToponyms, Me.mnuMergeToponyms, Me.mnuSepTop3, Me.mnuListToponyms, Me.mnuSepTop4, Me.mnuSaveToponyms, Me.mnuCloseToponyms, Me.mnuSepPho0, Me.mnuLoadPhotos, Me.mnuLoadRecentPhotos, Me.mnuLoadClearRecentPhotos, Me.mnuSepPho1, Me.mnuSaveAllPhotos, Me.mnuCloseAllPhotos, Me.mnuSepPho2, Me.mnuSelectPhotos, Me.mnuMergePhotos, Me.mnuSepPho3, Me.mnuListPhotos, Me.mnuSepPho4, Me.mnuSavePhotos, Me.mnuClosePhotos, Me.mnuSepIdx0, Me.mnuMapsIndex, Me.mnuListMaps, Me.mnuListMapsByPosition, Me.mnuGpxsIndex, Me.mnuListGpxs, Me.mnuListGpxsByPosition, Me.mnuSepOkm0, Me.mnuListDatum, Me.mnuListProjectionsPresets, Me.mnuListMapsServers, Me.mnuListConversionsUnits, Me.mnuSepThm0, Me.mnuSelectTheme})
        Me.ContextMenuStrip1.Name = "ContextMenuStrip1"
        resources.ApplyResources(Me.ContextMenuStrip1, "ContextMenuStrip1")
        '
        'mnuExpandAll
        '
        Me.mnuExpandAll.Image = Global.My.Resources.imgFileManager.TreeExpand
        resources.ApplyResources(Me.mnuExpandAll, "mnuExpandAll")
        Me.mnuExpandAll.Name = "mnuExpandAll"
        '
        'mnuCollapseAll
        '
        Me.mnuCollapseAll.Image = Global.My.Resources.imgFileManager.TreeCollapse
        resources.ApplyResources(Me.mnuCollapseAll, "mnuCollapseAll")
        Me.mnuCollapseAll.Name = "mnuCollapseAll"
        '
        'mnuSepPrj0
        '
        Me.mnuSepPrj0.Name = "mnuSepPrj0"
        resources.ApplyResources(Me.mnuSepPrj0, "mnuSepPrj0")
        '
        'mnuLoadProject
        '
        resources.ApplyResources(Me.mnuLoadProject, "mnuLoadProject")
        Me.mnuLoadProject.Image = Global.My.Resources.imgFileManager.LoadProject
        Me.mnuLoadProject.Name = "mnuLoadProject"
        '
        'mnuLoadRecentProjects
        '
        Me.mnuLoadRecentProjects.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuLoadRecentProjects01, Me.mnuLoadRecentProjects02, Me.mnuLoadRecentProjects03, Me.mnuLoadRecentProjects04, Me.mnuLoadRecentProjects05, Me.mnuLoadRecentProjects06, Me.mnuLoadRecentProjects07, Me.mnuLoadRecentProjects08, Me.mnuLoadRecentProjects09, Me.mnuLoadRecentProjects10})
        resources.ApplyResources(Me.mnuLoadRecentProjects, "mnuLoadRecentProjects")
        Me.mnuLoadRecentProjects.Image = Global.My.Resources.imgFileManager.LoadRecentPrj
        Me.mnuLoadRecentProjects.Name = "mnuLoadRecentProjects"
        '
        'mnuLoadRecentProjects01
        '
        Me.mnuLoadRecentProjects01.Name = "mnuLoadRecentProjects01"
        resources.ApplyResources(Me.mnuLoadRecentProjects01, "mnuLoadRecentProjects01")
        '
        'mnuLoadRecentProjects02
        '
        Me.mnuLoadRecentProjects02.Name = "mnuLoadRecentProjects02"
        resources.ApplyResources(Me.mnuLoadRecentProjects02, "mnuLoadRecentProjects02")
        '
        'mnuLoadRecentProjects03
        '
        Me.mnuLoadRecentProjects03.Name = "mnuLoadRecentProjects03"
        resources.ApplyResources(Me.mnuLoadRecentProjects03, "mnuLoadRecentProjects03")
        '
        'mnuLoadRecentProjects04
        '
        Me.mnuLoadRecentProjects04.Name = "mnuLoadRecentProjects04"
        resources.ApplyResources(Me.mnuLoadRecentProjects04, "mnuLoadRecentProjects04")
        '
        'mnuLoadRecentProjects05
        '
        Me.mnuLoadRecentProjects05.Name = "mnuLoadRecentProjects05"
        resources.ApplyResources(Me.mnuLoadRecentProjects05, "mnuLoadRecentProjects05")
        '
        'mnuLoadRecentProjects06
        '
        Me.mnuLoadRecentProjects06.Name = "mnuLoadRecentProjects06"
        resources.ApplyResources(Me.mnuLoadRecentProjects06, "mnuLoadRecentProjects06")
        '
        'mnuLoadRecentProjects07
        '
        Me.mnuLoadRecentProjects07.Name = "mnuLoadRecentProjects07"
        resources.ApplyResources(Me.mnuLoadRecentProjects07, "mnuLoadRecentProjects07")
        '
        'mnuLoadRecentProjects08
        '
        Me.mnuLoadRecentProjects08.Name = "mnuLoadRecentProjects08"
        resources.ApplyResources(Me.mnuLoadRecentProjects08, "mnuLoadRecentProjects08")
        '
        'mnuLoadRecentProjects09
        '
        Me.mnuLoadRecentProjects09.Name = "mnuLoadRecentProjects09"
        resources.ApplyResources(Me.mnuLoadRecentProjects09, "mnuLoadRecentProjects09")
        '
        'mnuLoadRecentProjects10
        '
        Me.mnuLoadRecentProjects10.Name = "mnuLoadRecentProjects10"
        resources.ApplyResources(Me.mnuLoadRecentProjects10, "mnuLoadRecentProjects10")
        '
        'mnuLoadClearRecentProjects
        '
        resources.ApplyResources(Me.mnuLoadClearRecentProjects, "mnuLoadClearRecentProjects")
        Me.mnuLoadClearRecentProjects.Image = Global.My.Resources.imgFileManager.ClearRecentPrj
        Me.mnuLoadClearRecentProjects.Name = "mnuLoadClearRecentProjects"
        '
        'mnuSepPrj1
        '
        Me.mnuSepPrj1.Name = "mnuSepPrj1"
        resources.ApplyResources(Me.mnuSepPrj1, "mnuSepPrj1")
        '
        'mnuSaveProject
        '
        resources.ApplyResources(Me.mnuSaveProject, "mnuSaveProject")
        Me.mnuSaveProject.Image = Global.My.Resources.imgFileManager.SaveProject
        Me.mnuSaveProject.Name = "mnuSaveProject"
        '
        'mnuUtProjectInfo
        '
        resources.ApplyResources(Me.mnuUtProjectInfo, "mnuUtProjectInfo")
        Me.mnuUtProjectInfo.Image = Global.My.Resources.imgFileManager.UtProjectInfo
        Me.mnuUtProjectInfo.Name = "mnuUtProjectInfo"
        '
        'mnuSepMap0
        '
        Me.mnuSepMap0.Name = "mnuSepMap0"
        resources.ApplyResources(Me.mnuSepMap0, "mnuSepMap0")
        '
        'mnuNewWebMap
        '
        Me.mnuNewWebMap.Image = Global.My.Resources.imgFileManager.NewMapWeb
        resources.ApplyResources(Me.mnuNewWebMap, "mnuNewWebMap")
        Me.mnuNewWebMap.Name = "mnuNewWebMap"
        '
        'mnuNewRasterMap
        '
        Me.mnuNewRasterMap.Image = Global.My.Resources.imgFileManager.NewMapRaster
        resources.ApplyResources(Me.mnuNewRasterMap, "mnuNewRasterMap")
        Me.mnuNewRasterMap.Name = "mnuNewRasterMap"
        '
        'mnuNewVectMap
        '
        Me.mnuNewVectMap.Image = Global.My.Resources.imgFileManager.NewMapVect
        resources.ApplyResources(Me.mnuNewVectMap, "mnuNewVectMap")
        Me.mnuNewVectMap.Name = "mnuNewVectMap"
        '
        'mnuSepMap1
        '
        Me.mnuSepMap1.Name = "mnuSepMap1"
        resources.ApplyResources(Me.mnuSepMap1, "mnuSepMap1")
        '
        'mnuLoadMap
        '
        Me.mnuLoadMap.Image = Global.My.Resources.imgFileManager.LoadMap
        resources.ApplyResources(Me.mnuLoadMap, "mnuLoadMap")
        Me.mnuLoadMap.Name = "mnuLoadMap"
        '
        'mnuLoadRecentMaps
        '
        Me.mnuLoadRecentMaps.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuLoadRecentMaps01, Me.mnuLoadRecentMaps02, Me.mnuLoadRecentMaps03, Me.mnuLoadRecentMaps04, Me.mnuLoadRecentMaps05, Me.mnuLoadRecentMaps06, Me.mnuLoadRecentMaps07, Me.mnuLoadRecentMaps08, Me.mnuLoadRecentMaps09, Me.mnuLoadRecentMaps10})
        Me.mnuLoadRecentMaps.Image = Global.My.Resources.imgFileManager.LoadRecentMap
        resources.ApplyResources(Me.mnuLoadRecentMaps, "mnuLoadRecentMaps")
        Me.mnuLoadRecentMaps.Name = "mnuLoadRecentMaps"
        '
        'mnuLoadRecentMaps01
        '
        Me.mnuLoadRecentMaps01.Name = "mnuLoadRecentMaps01"
        resources.ApplyResources(Me.mnuLoadRecentMaps01, "mnuLoadRecentMaps01")
        '
        'mnuLoadRecentMaps02
        '
        Me.mnuLoadRecentMaps02.Name = "mnuLoadRecentMaps02"
        resources.ApplyResources(Me.mnuLoadRecentMaps02, "mnuLoadRecentMaps02")
        '
        'mnuLoadRecentMaps03
        '
        Me.mnuLoadRecentMaps03.Name = "mnuLoadRecentMaps03"
        resources.ApplyResources(Me.mnuLoadRecentMaps03, "mnuLoadRecentMaps03")
        '
        'mnuLoadRecentMaps04
        '
        Me.mnuLoadRecentMaps04.Name = "mnuLoadRecentMaps04"
        resources.ApplyResources(Me.mnuLoadRecentMaps04, "mnuLoadRecentMaps04")
        '
        'mnuLoadRecentMaps05
        '
        Me.mnuLoadRecentMaps05.Name = "mnuLoadRecentMaps05"
        resources.ApplyResources(Me.mnuLoadRecentMaps05, "mnuLoadRecentMaps05")
        '
        'mnuLoadRecentMaps06
        '
        Me.mnuLoadRecentMaps06.Name = "mnuLoadRecentMaps06"
        resources.ApplyResources(Me.mnuLoadRecentMaps06, "mnuLoadRecentMaps06")
        '
        'mnuLoadRecentMaps07
        '
        Me.mnuLoadRecentMaps07.Name = "mnuLoadRecentMaps07"
        resources.ApplyResources(Me.mnuLoadRecentMaps07, "mnuLoadRecentMaps07")
        '
        'mnuLoadRecentMaps08
        '
        Me.mnuLoadRecentMaps08.Name = "mnuLoadRecentMaps08"
        resources.ApplyResources(Me.mnuLoadRecentMaps08, "mnuLoadRecentMaps08")
        '
        'mnuLoadRecentMaps09
        '
        Me.mnuLoadRecentMaps09.Name = "mnuLoadRecentMaps09"
        resources.ApplyResources(Me.mnuLoadRecentMaps09, "mnuLoadRecentMaps09")
        '
        'mnuLoadRecentMaps10
        '
        Me.mnuLoadRecentMaps10.Name = "mnuLoadRecentMaps10"
        resources.ApplyResources(Me.mnuLoadRecentMaps10, "mnuLoadRecentMaps10")
        '
        'mnuLoadClearRecentMaps
        '
        Me.mnuLoadClearRecentMaps.Image = Global.My.Resources.imgFileManager.ClearRecentMap
        resources.ApplyResources(Me.mnuLoadClearRecentMaps, "mnuLoadClearRecentMaps")
        Me.mnuLoadClearRecentMaps.Name = "mnuLoadClearRecentMaps"
        '
        'mnuSepMap2
        '
        Me.mnuSepMap2.Name = "mnuSepMap2"
        resources.ApplyResources(Me.mnuSepMap2, "mnuSepMap2")
        '
        'mnuMapInfo
        '
        Me.mnuMapInfo.Image = Global.My.Resources.imgFileManager.MapInfo
        resources.ApplyResources(Me.mnuMapInfo, "mnuMapInfo")
        Me.mnuMapInfo.Name = "mnuMapInfo"
        '
        'mnuMapModify
        '
        Me.mnuMapModify.Image = Global.My.Resources.imgFileManager.ModifyMap
        resources.ApplyResources(Me.mnuMapModify, "mnuMapModify")
        Me.mnuMapModify.Name = "mnuMapModify"
        '
        'mnuMapModifyGridParam
        '
        Me.mnuMapModifyGridParam.Image = Global.My.Resources.imgFileManager.ModifyGrid
        resources.ApplyResources(Me.mnuMapModifyGridParam, "mnuMapModifyGridParam")
        Me.mnuMapModifyGridParam.Name = "mnuMapModifyGridParam"
        '
        'mnuMapModifyInfoParam
        '
        Me.mnuMapModifyInfoParam.Image = Global.My.Resources.imgFileManager.ModifyInfo
        resources.ApplyResources(Me.mnuMapModifyInfoParam, "mnuMapModifyInfoParam")
        Me.mnuMapModifyInfoParam.Name = "mnuMapModifyInfoParam"
        '
        'mnuMapListThemes
        '
        Me.mnuMapListThemes.Image = Global.My.Resources.imgFileManager.MapListThemes
        resources.ApplyResources(Me.mnuMapListThemes, "mnuMapListThemes")
        Me.mnuMapListThemes.Name = "mnuMapListThemes"
        '
        'mnuSepMap3
        '
        Me.mnuSepMap3.Name = "mnuSepMap3"
        resources.ApplyResources(Me.mnuSepMap3, "mnuSepMap3")
        '
        'mnuSaveMap
        '
        Me.mnuSaveMap.Image = Global.My.Resources.imgFileManager.SaveMap
        resources.ApplyResources(Me.mnuSaveMap, "mnuSaveMap")
        Me.mnuSaveMap.Name = "mnuSaveMap"
        '
        'mnuCloseMap
        '
        Me.mnuCloseMap.Image = Global.My.Resources.imgFileManager.CloseMap
        resources.ApplyResources(Me.mnuCloseMap, "mnuCloseMap")
        Me.mnuCloseMap.Name = "mnuCloseMap"
        '
        'mnuSepGpx0
        '
        Me.mnuSepGpx0.Name = "mnuSepGpx0"
        resources.ApplyResources(Me.mnuSepGpx0, "mnuSepGpx0")
        '
        'mnuNewFileGpx
        '
        Me.mnuNewFileGpx.Image = Global.My.Resources.imgFileManager.NewGpx
        resources.ApplyResources(Me.mnuNewFileGpx, "mnuNewFileGpx")
        Me.mnuNewFileGpx.Name = "mnuNewFileGpx"
        '
        'mnuLoadGpxData
        '
        Me.mnuLoadGpxData.Image = Global.My.Resources.imgFileManager.LoadGpx
        resources.ApplyResources(Me.mnuLoadGpxData, "mnuLoadGpxData")
        Me.mnuLoadGpxData.Name = "mnuLoadGpxData"
        '
        'mnuLoadRecentGpxData
        '
        Me.mnuLoadRecentGpxData.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuLoadRecentGpxData01, Me.mnuLoadRecentGpxData02, Me.mnuLoadRecentGpxData03, Me.mnuLoadRecentGpxData04, Me.mnuLoadRecentGpxData05, Me.mnuLoadRecentGpxData06, Me.mnuLoadRecentGpxData07, Me.mnuLoadRecentGpxData08, Me.mnuLoadRecentGpxData09, Me.mnuLoadRecentGpxData10})
        Me.mnuLoadRecentGpxData.Image = Global.My.Resources.imgFileManager.LoadRecentGpx
        resources.ApplyResources(Me.mnuLoadRecentGpxData, "mnuLoadRecentGpxData")
        Me.mnuLoadRecentGpxData.Name = "mnuLoadRecentGpxData"
        '
        'mnuLoadRecentGpxData01
        '
        Me.mnuLoadRecentGpxData01.Name = "mnuLoadRecentGpxData01"
        resources.ApplyResources(Me.mnuLoadRecentGpxData01, "mnuLoadRecentGpxData01")
        '
        'mnuLoadRecentGpxData02
        '
        Me.mnuLoadRecentGpxData02.Name = "mnuLoadRecentGpxData02"
        resources.ApplyResources(Me.mnuLoadRecentGpxData02, "mnuLoadRecentGpxData02")
        '
        'mnuLoadRecentGpxData03
        '
        Me.mnuLoadRecentGpxData03.Name = "mnuLoadRecentGpxData03"
        resources.ApplyResources(Me.mnuLoadRecentGpxData03, "mnuLoadRecentGpxData03")
        '
        'mnuLoadRecentGpxData04
        '
        Me.mnuLoadRecentGpxData04.Name = "mnuLoadRecentGpxData04"
        resources.ApplyResources(Me.mnuLoadRecentGpxData04, "mnuLoadRecentGpxData04")
        '
        'mnuLoadRecentGpxData05
        '
        Me.mnuLoadRecentGpxData05.Name = "mnuLoadRecentGpxData05"
        resources.ApplyResources(Me.mnuLoadRecentGpxData05, "mnuLoadRecentGpxData05")
        '
        'mnuLoadRecentGpxData06
        '
        Me.mnuLoadRecentGpxData06.Name = "mnuLoadRecentGpxData06"
        resources.ApplyResources(Me.mnuLoadRecentGpxData06, "mnuLoadRecentGpxData06")
        '
        'mnuLoadRecentGpxData07
        '
        Me.mnuLoadRecentGpxData07.Name = "mnuLoadRecentGpxData07"
        resources.ApplyResources(Me.mnuLoadRecentGpxData07, "mnuLoadRecentGpxData07")
        '
        'mnuLoadRecentGpxData08
        '
        Me.mnuLoadRecentGpxData08.Name = "mnuLoadRecentGpxData08"
        resources.ApplyResources(Me.mnuLoadRecentGpxData08, "mnuLoadRecentGpxData08")
        '
        'mnuLoadRecentGpxData09
        '
        Me.mnuLoadRecentGpxData09.Name = "mnuLoadRecentGpxData09"
        resources.ApplyResources(Me.mnuLoadRecentGpxData09, "mnuLoadRecentGpxData09")
        '
        'mnuLoadRecentGpxData10
        '
        Me.mnuLoadRecentGpxData10.Name = "mnuLoadRecentGpxData10"
        resources.ApplyResources(Me.mnuLoadRecentGpxData10, "mnuLoadRecentGpxData10")
        '
        'mnuLoadClearRecentGpxData
        '
        Me.mnuLoadClearRecentGpxData.Image = Global.My.Resources.imgFileManager.ClearRecentGpx
        resources.ApplyResources(Me.mnuLoadClearRecentGpxData, "mnuLoadClearRecentGpxData")
        Me.mnuLoadClearRecentGpxData.Name = "mnuLoadClearRecentGpxData"
        '
        'mnuSepGpx1
        '
        Me.mnuSepGpx1.Name = "mnuSepGpx1"
        resources.ApplyResources(Me.mnuSepGpx1, "mnuSepGpx1")
        '
        'mnuSaveAllGpx
        '
        Me.mnuSaveAllGpx.Image = Global.My.Resources.imgFileManager.SaveGpx
        resources.ApplyResources(Me.mnuSaveAllGpx, "mnuSaveAllGpx")
        Me.mnuSaveAllGpx.Name = "mnuSaveAllGpx"
        '
        'mnuCloseAllGpx
        '
        Me.mnuCloseAllGpx.Image = Global.My.Resources.imgFileManager.CloseGpx
        resources.ApplyResources(Me.mnuCloseAllGpx, "mnuCloseAllGpx")
        Me.mnuCloseAllGpx.Name = "mnuCloseAllGpx"
        '
        'mnuSepGpx2
        '
        Me.mnuSepGpx2.Name = "mnuSepGpx2"
        resources.ApplyResources(Me.mnuSepGpx2, "mnuSepGpx2")
        '
        'mnuSelectGpx
        '
        resources.ApplyResources(Me.mnuSelectGpx, "mnuSelectGpx")
        Me.mnuSelectGpx.Image = Global.My.Resources.imgFileManager.ToolSelect
        Me.mnuSelectGpx.Name = "mnuSelectGpx"
        '
        'mnuMergeGpx
        '
        Me.mnuMergeGpx.Image = Global.My.Resources.imgFileManager.MergeGpx
        resources.ApplyResources(Me.mnuMergeGpx, "mnuMergeGpx")
        Me.mnuMergeGpx.Name = "mnuMergeGpx"
        '
        'mnuSplitGpx
        '
        Me.mnuSplitGpx.Image = Global.My.Resources.imgFileManager.SplitGpx
        resources.ApplyResources(Me.mnuSplitGpx, "mnuSplitGpx")
        Me.mnuSplitGpx.Name = "mnuSplitGpx"
        '
        'mnuSepGpx3
        '
        Me.mnuSepGpx3.Name = "mnuSepGpx3"
        resources.ApplyResources(Me.mnuSepGpx3, "mnuSepGpx3")
        '
        'mnuListWaypoints
        '
        Me.mnuListWaypoints.Image = Global.My.Resources.imgFileManager.ListWpt
        resources.ApplyResources(Me.mnuListWaypoints, "mnuListWaypoints")
        Me.mnuListWaypoints.Name = "mnuListWaypoints"
        '
        'mnuListTracks
        '
        Me.mnuListTracks.Image = Global.My.Resources.imgFileManager.ListTrk
        resources.ApplyResources(Me.mnuListTracks, "mnuListTracks")
        Me.mnuListTracks.Name = "mnuListTracks"
        '
        'mnuListRoutes
        '
        Me.mnuListRoutes.Image = Global.My.Resources.imgFileManager.ListRou
        resources.ApplyResources(Me.mnuListRoutes, "mnuListRoutes")
        Me.mnuListRoutes.Name = "mnuListRoutes"
        '
        'mnuSepGpx4
        '
        Me.mnuSepGpx4.Name = "mnuSepGpx4"
        resources.ApplyResources(Me.mnuSepGpx4, "mnuSepGpx4")
        '
        'mnuSaveGpx
        '
        Me.mnuSaveGpx.Image = Global.My.Resources.imgFileManager.SaveGpx
        resources.ApplyResources(Me.mnuSaveGpx, "mnuSaveGpx")
        Me.mnuSaveGpx.Name = "mnuSaveGpx"
        '
        'mnuCloseGpx
        '
        Me.mnuCloseGpx.Image = Global.My.Resources.imgFileManager.CloseGpx
        resources.ApplyResources(Me.mnuCloseGpx, "mnuCloseGpx")
        Me.mnuCloseGpx.Name = "mnuCloseGpx"
        '
        'mnuSepTop0
        '
        Me.mnuSepTop0.Name = "mnuSepTop0"
        resources.ApplyResources(Me.mnuSepTop0, "mnuSepTop0")
        '
        'mnuNewFileToponyms
        '
        Me.mnuNewFileToponyms.Image = Global.My.Resources.imgFileManager.NewTop
        resources.ApplyResources(Me.mnuNewFileToponyms, "mnuNewFileToponyms")
        Me.mnuNewFileToponyms.Name = "mnuNewFileToponyms"
        '
        'mnuLoadToponyms
        '
        Me.mnuLoadToponyms.Image = Global.My.Resources.imgFileManager.LoadTop
        resources.ApplyResources(Me.mnuLoadToponyms, "mnuLoadToponyms")
        Me.mnuLoadToponyms.Name = "mnuLoadToponyms"
        '
        'mnuLoadRecentToponyms
        '
        Me.mnuLoadRecentToponyms.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuLoadRecentToponyms01, Me.mnuLoadRecentToponyms02, Me.mnuLoadRecentToponyms03, Me.mnuLoadRecentToponyms04, Me.mnuLoadRecentToponyms05, Me.mnuLoadRecentToponyms06, Me.mnuLoadRecentToponyms07, Me.mnuLoadRecentToponyms08, Me.mnuLoadRecentToponyms09, Me.mnuLoadRecentToponyms10})
        Me.mnuLoadRecentToponyms.Image = Global.My.Resources.imgFileManager.LoadRecentTop
        resources.ApplyResources(Me.mnuLoadRecentToponyms, "mnuLoadRecentToponyms")
        Me.mnuLoadRecentToponyms.Name = "mnuLoadRecentToponyms"
        '
        'mnuLoadRecentToponyms01
        '
        Me.mnuLoadRecentToponyms01.Name = "mnuLoadRecentToponyms01"
        resources.ApplyResources(Me.mnuLoadRecentToponyms01, "mnuLoadRecentToponyms01")
        '
        'mnuLoadRecentToponyms02
        '
        Me.mnuLoadRecentToponyms02.Name = "mnuLoadRecentToponyms02"
        resources.ApplyResources(Me.mnuLoadRecentToponyms02, "mnuLoadRecentToponyms02")
        '
        'mnuLoadRecentToponyms03
        '
        Me.mnuLoadRecentToponyms03.Name = "mnuLoadRecentToponyms03"
        resources.ApplyResources(Me.mnuLoadRecentToponyms03, "mnuLoadRecentToponyms03")
        '
        'mnuLoadRecentToponyms04
        '
        Me.mnuLoadRecentToponyms04.Name = "mnuLoadRecentToponyms04"
        resources.ApplyResources(Me.mnuLoadRecentToponyms04, "mnuLoadRecentToponyms04")
        '
        'mnuLoadRecentToponyms05
        '
        Me.mnuLoadRecentToponyms05.Name = "mnuLoadRecentToponyms05"
        resources.ApplyResources(Me.mnuLoadRecentToponyms05, "mnuLoadRecentToponyms05")
        '
        'mnuLoadRecentToponyms06
        '
        Me.mnuLoadRecentToponyms06.Name = "mnuLoadRecentToponyms06"
        resources.ApplyResources(Me.mnuLoadRecentToponyms06, "mnuLoadRecentToponyms06")
        '
        'mnuLoadRecentToponyms07
        '
        Me.mnuLoadRecentToponyms07.Name = "mnuLoadRecentToponyms07"
        resources.ApplyResources(Me.mnuLoadRecentToponyms07, "mnuLoadRecentToponyms07")
        '
        'mnuLoadRecentToponyms08
        '
        Me.mnuLoadRecentToponyms08.Name = "mnuLoadRecentToponyms08"
        resources.ApplyResources(Me.mnuLoadRecentToponyms08, "mnuLoadRecentToponyms08")
        '
        'mnuLoadRecentToponyms09
        '
        Me.mnuLoadRecentToponyms09.Name = "mnuLoadRecentToponyms09"
        resources.ApplyResources(Me.mnuLoadRecentToponyms09, "mnuLoadRecentToponyms09")
        '
        'mnuLoadRecentToponyms10
        '
        Me.mnuLoadRecentToponyms10.Name = "mnuLoadRecentToponyms10"
        resources.ApplyResources(Me.mnuLoadRecentToponyms10, "mnuLoadRecentToponyms10")
        '
        'mnuLoadClearRecentToponyms
        '
        Me.mnuLoadClearRecentToponyms.Image = Global.My.Resources.imgFileManager.ClearRecentTop
        resources.ApplyResources(Me.mnuLoadClearRecentToponyms, "mnuLoadClearRecentToponyms")
        Me.mnuLoadClearRecentToponyms.Name = "mnuLoadClearRecentToponyms"
        '
        'mnuSepTop1
        '
        Me.mnuSepTop1.Name = "mnuSepTop1"
        resources.ApplyResources(Me.mnuSepTop1, "mnuSepTop1")
        '
        'mnuSaveAllToponyms
        '
        Me.mnuSaveAllToponyms.Image = Global.My.Resources.imgFileManager.SaveTop
        resources.ApplyResources(Me.mnuSaveAllToponyms, "mnuSaveAllToponyms")
        Me.mnuSaveAllToponyms.Name = "mnuSaveAllToponyms"
        '
        'mnuCloseAllToponyms
        '
        Me.mnuCloseAllToponyms.Image = Global.My.Resources.imgFileManager.CloseTop
        resources.ApplyResources(Me.mnuCloseAllToponyms, "mnuCloseAllToponyms")
        Me.mnuCloseAllToponyms.Name = "mnuCloseAllToponyms"
        '
        'mnuSepTop2
        '
        Me.mnuSepTop2.Name = "mnuSepTop2"
        resources.ApplyResources(Me.mnuSepTop2, "mnuSepTop2")
        '
        'mnuSelectToponyms
        '
        resources.ApplyResources(Me.mnuSelectToponyms, "mnuSelectToponyms")
        Me.mnuSelectToponyms.Image = Global.My.Resources.imgFileManager.ToolSelect
        Me.mnuSelectToponyms.Name = "mnuSelectToponyms"
        '
        'mnuMergeToponyms
        '
        Me.mnuMergeToponyms.Image = Global.My.Resources.imgFileManager.MergeTop
        resources.ApplyResources(Me.mnuMergeToponyms, "mnuMergeToponyms")
        Me.mnuMergeToponyms.Name = "mnuMergeToponyms"
        '
        'mnuSepTop3
        '
        Me.mnuSepTop3.Name = "mnuSepTop3"
        resources.ApplyResources(Me.mnuSepTop3, "mnuSepTop3")
        '
        'mnuListToponyms
        '
        Me.mnuListToponyms.Image = Global.My.Resources.imgFileManager.ListTop
        resources.ApplyResources(Me.mnuListToponyms, "mnuListToponyms")
        Me.mnuListToponyms.Name = "mnuListToponyms"
        '
        'mnuSepTop4
        '
        Me.mnuSepTop4.Name = "mnuSepTop4"
        resources.ApplyResources(Me.mnuSepTop4, "mnuSepTop4")
        '
        'mnuSaveToponyms
        '
        Me.mnuSaveToponyms.Image = Global.My.Resources.imgFileManager.SaveTop
        resources.ApplyResources(Me.mnuSaveToponyms, "mnuSaveToponyms")
        Me.mnuSaveToponyms.Name = "mnuSaveToponyms"
        '
        'mnuCloseToponyms
        '
        Me.mnuCloseToponyms.Image = Global.My.Resources.imgFileManager.CloseTop
        resources.ApplyResources(Me.mnuCloseToponyms, "mnuCloseToponyms")
        Me.mnuCloseToponyms.Name = "mnuCloseToponyms"
        '
        'mnuSepPho0
        '
        Me.mnuSepPho0.Name = "mnuSepPho0"
        resources.ApplyResources(Me.mnuSepPho0, "mnuSepPho0")
        '
        'mnuLoadPhotos
        '
        Me.mnuLoadPhotos.Image = Global.My.Resources.imgFileManager.LoadPho
        resources.ApplyResources(Me.mnuLoadPhotos, "mnuLoadPhotos")
        Me.mnuLoadPhotos.Name = "mnuLoadPhotos"
        '
        'mnuLoadRecentPhotos
        '
        Me.mnuLoadRecentPhotos.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuLoadRecentPhotos01, Me.mnuLoadRecentPhotos02, Me.mnuLoadRecentPhotos03, Me.mnuLoadRecentPhotos04, Me.mnuLoadRecentPhotos05, Me.mnuLoadRecentPhotos06, Me.mnuLoadRecentPhotos07, Me.mnuLoadRecentPhotos08, Me.mnuLoadRecentPhotos09, Me.mnuLoadRecentPhotos10})
        Me.mnuLoadRecentPhotos.Image = Global.My.Resources.imgFileManager.LoadRecentPho
        resources.ApplyResources(Me.mnuLoadRecentPhotos, "mnuLoadRecentPhotos")
        Me.mnuLoadRecentPhotos.Name = "mnuLoadRecentPhotos"
        '
        'mnuLoadRecentPhotos01
        '
        Me.mnuLoadRecentPhotos01.Name = "mnuLoadRecentPhotos01"
        resources.ApplyResources(Me.mnuLoadRecentPhotos01, "mnuLoadRecentPhotos01")
        '
        'mnuLoadRecentPhotos02
        '
        Me.mnuLoadRecentPhotos02.Name = "mnuLoadRecentPhotos02"
        resources.ApplyResources(Me.mnuLoadRecentPhotos02, "mnuLoadRecentPhotos02")
        '
        'mnuLoadRecentPhotos03
        '
        Me.mnuLoadRecentPhotos03.Name = "mnuLoadRecentPhotos03"
        resources.ApplyResources(Me.mnuLoadRecentPhotos03, "mnuLoadRecentPhotos03")
        '
        'mnuLoadRecentPhotos04
        '
        Me.mnuLoadRecentPhotos04.Name = "mnuLoadRecentPhotos04"
        resources.ApplyResources(Me.mnuLoadRecentPhotos04, "mnuLoadRecentPhotos04")
        '
        'mnuLoadRecentPhotos05
        '
        Me.mnuLoadRecentPhotos05.Name = "mnuLoadRecentPhotos05"
        resources.ApplyResources(Me.mnuLoadRecentPhotos05, "mnuLoadRecentPhotos05")
        '
        'mnuLoadRecentPhotos06
        '
        Me.mnuLoadRecentPhotos06.Name = "mnuLoadRecentPhotos06"
        resources.ApplyResources(Me.mnuLoadRecentPhotos06, "mnuLoadRecentPhotos06")
        '
        'mnuLoadRecentPhotos07
        '
        Me.mnuLoadRecentPhotos07.Name = "mnuLoadRecentPhotos07"
        resources.ApplyResources(Me.mnuLoadRecentPhotos07, "mnuLoadRecentPhotos07")
        '
        'mnuLoadRecentPhotos08
        '
        Me.mnuLoadRecentPhotos08.Name = "mnuLoadRecentPhotos08"
        resources.ApplyResources(Me.mnuLoadRecentPhotos08, "mnuLoadRecentPhotos08")
        '
        'mnuLoadRecentPhotos09
        '
        Me.mnuLoadRecentPhotos09.Name = "mnuLoadRecentPhotos09"
        resources.ApplyResources(Me.mnuLoadRecentPhotos09, "mnuLoadRecentPhotos09")
        '
        'mnuLoadRecentPhotos10
        '
        Me.mnuLoadRecentPhotos10.Name = "mnuLoadRecentPhotos10"
        resources.ApplyResources(Me.mnuLoadRecentPhotos10, "mnuLoadRecentPhotos10")
        '
        'mnuLoadClearRecentPhotos
        '
        Me.mnuLoadClearRecentPhotos.Image = Global.My.Resources.imgFileManager.ClearRecentPho
        resources.ApplyResources(Me.mnuLoadClearRecentPhotos, "mnuLoadClearRecentPhotos")
        Me.mnuLoadClearRecentPhotos.Name = "mnuLoadClearRecentPhotos"
        '
        'mnuSepPho1
        '
        Me.mnuSepPho1.Name = "mnuSepPho1"
        resources.ApplyResources(Me.mnuSepPho1, "mnuSepPho1")
        '
        'mnuSaveAllPhotos
        '
        Me.mnuSaveAllPhotos.Image = Global.My.Resources.imgFileManager.SavePho
        resources.ApplyResources(Me.mnuSaveAllPhotos, "mnuSaveAllPhotos")
        Me.mnuSaveAllPhotos.Name = "mnuSaveAllPhotos"
        '
        'mnuCloseAllPhotos
        '
        Me.mnuCloseAllPhotos.Image = Global.My.Resources.imgFileManager.ClosePho
        resources.ApplyResources(Me.mnuCloseAllPhotos, "mnuCloseAllPhotos")
        Me.mnuCloseAllPhotos.Name = "mnuCloseAllPhotos"
        '
        'mnuSepPho2
        '
        Me.mnuSepPho2.Name = "mnuSepPho2"
        resources.ApplyResources(Me.mnuSepPho2, "mnuSepPho2")
        '
        'mnuSelectPhotos
        '
        resources.ApplyResources(Me.mnuSelectPhotos, "mnuSelectPhotos")
        Me.mnuSelectPhotos.Image = Global.My.Resources.imgFileManager.ToolSelect
        Me.mnuSelectPhotos.Name = "mnuSelectPhotos"
        '
        'mnuMergePhotos
        '
        Me.mnuMergePhotos.Image = Global.My.Resources.imgFileManager.MergePho
        resources.ApplyResources(Me.mnuMergePhotos, "mnuMergePhotos")
        Me.mnuMergePhotos.Name = "mnuMergePhotos"
        '
        'mnuSepPho3
        '
        Me.mnuSepPho3.Name = "mnuSepPho3"
        resources.ApplyResources(Me.mnuSepPho3, "mnuSepPho3")
        '
        'mnuListPhotos
        '
        Me.mnuListPhotos.Image = Global.My.Resources.imgFileManager.ListPho
        resources.ApplyResources(Me.mnuListPhotos, "mnuListPhotos")
        Me.mnuListPhotos.Name = "mnuListPhotos"
        '
        'mnuSepPho4
        '
        Me.mnuSepPho4.Name = "mnuSepPho4"
        resources.ApplyResources(Me.mnuSepPho4, "mnuSepPho4")
        '
        'mnuSavePhotos
        '
        Me.mnuSavePhotos.Image = Global.My.Resources.imgFileManager.SavePho
        resources.ApplyResources(Me.mnuSavePhotos, "mnuSavePhotos")
        Me.mnuSavePhotos.Name = "mnuSavePhotos"
        '
        'mnuClosePhotos
        '
        Me.mnuClosePhotos.Image = Global.My.Resources.imgFileManager.ClosePho
        resources.ApplyResources(Me.mnuClosePhotos, "mnuClosePhotos")
        Me.mnuClosePhotos.Name = "mnuClosePhotos"
        '
        'mnuSepIdx0
        '
        Me.mnuSepIdx0.Name = "mnuSepIdx0"
        resources.ApplyResources(Me.mnuSepIdx0, "mnuSepIdx0")
        '
        'mnuMapsIndex
        '
        Me.mnuMapsIndex.Image = Global.My.Resources.imgFileManager.MapsIndex
        resources.ApplyResources(Me.mnuMapsIndex, "mnuMapsIndex")
        Me.mnuMapsIndex.Name = "mnuMapsIndex"
        '
        'mnuListMaps
        '
        Me.mnuListMaps.Image = Global.My.Resources.imgFileManager.ListMaps
        resources.ApplyResources(Me.mnuListMaps, "mnuListMaps")
        Me.mnuListMaps.Name = "mnuListMaps"
        '
        'mnuListMapsByPosition
        '
        Me.mnuListMapsByPosition.Image = Global.My.Resources.imgFileManager.ListMapsPos
        resources.ApplyResources(Me.mnuListMapsByPosition, "mnuListMapsByPosition")
        Me.mnuListMapsByPosition.Name = "mnuListMapsByPosition"
        '
        'mnuGpxsIndex
        '
        Me.mnuGpxsIndex.Image = Global.My.Resources.imgFileManager.GpxsIndex
        resources.ApplyResources(Me.mnuGpxsIndex, "mnuGpxsIndex")
        Me.mnuGpxsIndex.Name = "mnuGpxsIndex"
        '
        'mnuListGpxs
        '
        Me.mnuListGpxs.Image = Global.My.Resources.imgFileManager.ListGpxs
        resources.ApplyResources(Me.mnuListGpxs, "mnuListGpxs")
        Me.mnuListGpxs.Name = "mnuListGpxs"
        '
        'mnuListGpxsByPosition
        '
        Me.mnuListGpxsByPosition.Image = Global.My.Resources.imgFileManager.ListGpxsPos
        resources.ApplyResources(Me.mnuListGpxsByPosition, "mnuListGpxsByPosition")
        Me.mnuListGpxsByPosition.Name = "mnuListGpxsByPosition"
        '
        'mnuSepOkm0
        '
        Me.mnuSepOkm0.Name = "mnuSepOkm0"
        resources.ApplyResources(Me.mnuSepOkm0, "mnuSepOkm0")
        '
        'mnuListDatum
        '
        resources.ApplyResources(Me.mnuListDatum, "mnuListDatum")
        Me.mnuListDatum.Image = Global.My.Resources.imgFileManager.ListDatums
        Me.mnuListDatum.Name = "mnuListDatum"
        '
        'mnuListProjectionsPresets
        '
        resources.ApplyResources(Me.mnuListProjectionsPresets, "mnuListProjectionsPresets")
        Me.mnuListProjectionsPresets.Image = Global.My.Resources.imgFileManager.ListProjectionsPresets
        Me.mnuListProjectionsPresets.Name = "mnuListProjectionsPresets"
        '
        'mnuListMapsServers
        '
        resources.ApplyResources(Me.mnuListMapsServers, "mnuListMapsServers")
        Me.mnuListMapsServers.Image = Global.My.Resources.imgFileManager.ListMapsServers
        Me.mnuListMapsServers.Name = "mnuListMapsServers"
        '
        'mnuListConversionsUnits
        '
        resources.ApplyResources(Me.mnuListConversionsUnits, "mnuListConversionsUnits")
        Me.mnuListConversionsUnits.Image = Global.My.Resources.imgFileManager.ListConversionUnits
        Me.mnuListConversionsUnits.Name = "mnuListConversionsUnits"
        '
        'mnuSepThm0
        '
        Me.mnuSepThm0.Name = "mnuSepThm0"
        resources.ApplyResources(Me.mnuSepThm0, "mnuSepThm0")
        '
        'mnuSelectTheme
        '
        resources.ApplyResources(Me.mnuSelectTheme, "mnuSelectTheme")
        Me.mnuSelectTheme.Image = Global.My.Resources.imgFileManager.ToolSelect
        Me.mnuSelectTheme.Name = "mnuSelectTheme"
        '
        'ImageList1
        '
        Me.ImageList1.ImageStream = CType(resources.GetObject("ImageList1.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImageList1.TransparentColor = System.Drawing.Color.Empty
        Me.ImageList1.Images.SetKeyName(0, "treedefault.gif")
        Me.ImageList1.Images.SetKeyName(1, "treemodified.gif")
        '
        'lblSelectColor
        '
        resources.ApplyResources(Me.lblSelectColor, "lblSelectColor")
        Me.lblSelectColor.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblSelectColor.Name = "lblSelectColor"
        '
        'Label3
        '
        resources.ApplyResources(Me.Label3, "Label3")
        Me.Label3.Name = "Label3"
        '
        'Label1
        '
        resources.ApplyResources(Me.Label1, "Label1")
        Me.Label1.Name = "Label1"
        '
        'lblSelectedItem
        '
        resources.ApplyResources(Me.lblSelectedItem, "lblSelectedItem")
        Me.lblSelectedItem.BackColor = System.Drawing.Color.FromArgb(CType(CType(51, Byte), Integer), CType(CType(153, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.lblSelectedItem.Name = "lblSelectedItem"
        '
        'lblLegend
        '
        resources.ApplyResources(Me.lblLegend, "lblLegend")
        Me.lblLegend.Name = "lblLegend"
        '
        'Label2
        '
        resources.ApplyResources(Me.Label2, "Label2")
        Me.Label2.Name = "Label2"
        '
        'lblLabelTitle
        '
        resources.ApplyResources(Me.lblLabelTitle, "lblLabelTitle")
        Me.lblLabelTitle.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblLabelTitle.Name = "lblLabelTitle"
        '
        'picModified
        '
        resources.ApplyResources(Me.picModified, "picModified")
        Me.picModified.BackgroundImage = Global.My.Resources.imgVarie.treemodified
        Me.picModified.Name = "picModified"
        Me.picModified.TabStop = False
        '
        'lblSeparator
        '
        resources.ApplyResources(Me.lblSeparator, "lblSeparator")
        Me.lblSeparator.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblSeparator.Name = "lblSeparator"
        '
        'frmMdiFileManager
        '
        resources.ApplyResources(Me, "$this")
        Me.Controls.Add(Me.lblSeparator)
        Me.Controls.Add(Me.lblLegend)
        Me.Controls.Add(Me.lblLabelTitle)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.lblSelectedItem)
        Me.Controls.Add(Me.TreeView1)
        Me.Controls.Add(Me.picModified)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.lblSelectColor)
        Me.Name = "frmMdiFileManager"
        Me.ContextMenuStrip1.ResumeLayout(False)
        CType(Me.picModified, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class
