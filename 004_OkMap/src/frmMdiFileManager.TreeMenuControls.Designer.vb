Partial Class frmMdiFileManager
    Inherits WeifenLuo.WinFormsUI.Docking.DockContent

    Friend WithEvents TreeView1 As System.Windows.Forms.TreeView
    Friend WithEvents ContextMenuStrip1 As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents mnuNewRasterMap As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuNewVectMap As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuLoadMap As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuLoadRecentMaps As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuLoadClearRecentMaps As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuLoadGpxData As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuLoadRecentGpxData As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuLoadClearRecentGpxData As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuLoadToponyms As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuLoadRecentToponyms As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuLoadClearRecentToponyms As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuSaveMap As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuSaveToponyms As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuSaveGpx As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuMapListThemes As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuListToponyms As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuListPhotos As ToolStripMenuItem
    Friend WithEvents mnuListWaypoints As ToolStripMenuItem
    Friend WithEvents mnuListRoutes As ToolStripMenuItem
    Friend WithEvents mnuListTracks As ToolStripMenuItem
    Friend WithEvents mnuMapInfo As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuLoadPhotos As ToolStripMenuItem
    Friend WithEvents mnuLoadRecentPhotos As ToolStripMenuItem
    Friend WithEvents mnuLoadClearRecentPhotos As ToolStripMenuItem
    Friend WithEvents mnuListProjectionsPresets As ToolStripMenuItem
    Friend WithEvents mnuListDatum As ToolStripMenuItem
    Friend WithEvents mnuMapModify As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuMapModifyInfoParam As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuMapModifyGridParam As ToolStripMenuItem
    Friend WithEvents mnuCloseMap As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuSepMap2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents mnuSepMap3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents mnuSepGpx2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents mnuSepGpx4 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents mnuSepTop2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents mnuSepPho2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents mnuSepMap1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents mnuSepGpx0 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents mnuSepTop0 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents mnuSepTop4 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents mnuSepPho0 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents mnuSepOkm0 As System.Windows.Forms.ToolStripSeparator
End Class
