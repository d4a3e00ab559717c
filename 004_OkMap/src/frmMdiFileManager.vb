' Declares the fields and constants of a dockable panel, a DockContent from the WeifenLuo docking
' library. It holds fifty WithEvents menu items, ten for each of five recent-file categories:
' maps, projects, GPX data, toponyms and photos. It also holds index and by-position menu entries,
' several labels, and the string keys that name categories and their items. The class has no
' methods here, so every field starts as Nothing and every constant is fixed at compile time.
Imports WeifenLuo.WinFormsUI.Docking

''' <summary>
''' Files Manager frame
''' </summary>
''' <remarks></remarks>
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmMdiFileManager
    Inherits DockContent

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Each category has exactly ten numbered slots, 01 to 10, so a longer recent list needs new
    ''' fields. WithEvents lets these items be wired with Handles clauses.
    ''' </summary>
    Friend WithEvents mnuListGpxs As ToolStripMenuItem
    Friend WithEvents mnuLoadRecentMaps01 As ToolStripMenuItem
    Friend WithEvents mnuLoadRecentMaps02 As ToolStripMenuItem
    Friend WithEvents mnuLoadRecentMaps03 As ToolStripMenuItem
    Friend WithEvents mnuLoadRecentMaps04 As ToolStripMenuItem
    Friend WithEvents mnuLoadRecentMaps05 As ToolStripMenuItem
    Friend WithEvents mnuLoadRecentMaps06 As ToolStripMenuItem
    Friend WithEvents mnuLoadRecentMaps07 As ToolStripMenuItem
    Friend WithEvents mnuLoadRecentMaps08 As ToolStripMenuItem
    Friend WithEvents mnuLoadRecentMaps09 As ToolStripMenuItem
    Friend WithEvents mnuLoadRecentMaps10 As ToolStripMenuItem
    Friend WithEvents mnuLoadRecentProjects01 As ToolStripMenuItem
    Friend WithEvents mnuLoadRecentProjects02 As ToolStripMenuItem
    Friend WithEvents mnuLoadRecentProjects03 As ToolStripMenuItem
    Friend WithEvents mnuLoadRecentProjects04 As ToolStripMenuItem
    Friend WithEvents mnuLoadRecentProjects05 As ToolStripMenuItem
    Friend WithEvents mnuLoadRecentProjects06 As ToolStripMenuItem
    Friend WithEvents mnuLoadRecentProjects07 As ToolStripMenuItem
    Friend WithEvents mnuLoadRecentProjects08 As ToolStripMenuItem
    Friend WithEvents mnuLoadRecentProjects09 As ToolStripMenuItem
    Friend WithEvents mnuLoadRecentProjects10 As ToolStripMenuItem
    Friend WithEvents mnuLoadRecentGpxData01 As ToolStripMenuItem
    Friend WithEvents mnuLoadRecentGpxData02 As ToolStripMenuItem
    Friend WithEvents mnuLoadRecentGpxData03 As ToolStripMenuItem
    Friend WithEvents mnuLoadRecentGpxData04 As ToolStripMenuItem
    Friend WithEvents mnuLoadRecentGpxData05 As ToolStripMenuItem
    Friend WithEvents mnuLoadRecentGpxData06 As ToolStripMenuItem
    Friend WithEvents mnuLoadRecentGpxData07 As ToolStripMenuItem
    Friend WithEvents mnuLoadRecentGpxData08 As ToolStripMenuItem
    Friend WithEvents mnuLoadRecentGpxData09 As ToolStripMenuItem
    Friend WithEvents mnuLoadRecentGpxData10 As ToolStripMenuItem
    Friend WithEvents mnuLoadRecentToponyms01 As ToolStripMenuItem
    Friend WithEvents mnuLoadRecentToponyms02 As ToolStripMenuItem
    Friend WithEvents mnuLoadRecentToponyms03 As ToolStripMenuItem
    Friend WithEvents mnuLoadRecentToponyms04 As ToolStripMenuItem
    Friend WithEvents mnuLoadRecentToponyms05 As ToolStripMenuItem
    Friend WithEvents mnuLoadRecentToponyms06 As ToolStripMenuItem
    Friend WithEvents mnuLoadRecentToponyms07 As ToolStripMenuItem
    Friend WithEvents mnuLoadRecentToponyms08 As ToolStripMenuItem
    Friend WithEvents mnuLoadRecentToponyms09 As ToolStripMenuItem
    Friend WithEvents mnuLoadRecentToponyms10 As ToolStripMenuItem
    Friend WithEvents mnuLoadRecentPhotos01 As ToolStripMenuItem
    Friend WithEvents mnuLoadRecentPhotos02 As ToolStripMenuItem
    Friend WithEvents mnuLoadRecentPhotos03 As ToolStripMenuItem
    Friend WithEvents mnuLoadRecentPhotos04 As ToolStripMenuItem
    Friend WithEvents mnuLoadRecentPhotos05 As ToolStripMenuItem
    Friend WithEvents mnuLoadRecentPhotos06 As ToolStripMenuItem
    Friend WithEvents mnuLoadRecentPhotos07 As ToolStripMenuItem
    Friend WithEvents mnuLoadRecentPhotos08 As ToolStripMenuItem
    Friend WithEvents mnuLoadRecentPhotos09 As ToolStripMenuItem
    Friend WithEvents mnuLoadRecentPhotos10 As ToolStripMenuItem
    ''' <summary>
    ''' The by-position and index entries are separate fields from the numbered recent slots, so
    ''' renumbering the slots leaves them untouched.
    ''' </summary>
    Friend WithEvents mnuListMapsByPosition As ToolStripMenuItem
    Friend WithEvents mnuListGpxsByPosition As ToolStripMenuItem
    Friend WithEvents mnuMapsIndex As ToolStripMenuItem
    Friend WithEvents mnuGpxsIndex As ToolStripMenuItem
    ''' <summary>
    ''' Label2 is declared alongside the named labels and is used as it stands.
    ''' </summary>
    Friend WithEvents lblSelectedItem As Label
    Friend WithEvents lblLegend As Label
    Friend WithEvents Label2 As Label
    Friend WithEvents lblLabelTitle As Label
    Friend WithEvents lblSeparator As Label

    ''' <summary>
    ''' "fil" differs from every category and item key below, so a lookup by any one of these
    ''' strings cannot match another.
    ''' </summary>
    Private Const cMainFil As String = "fil"

    ''' <summary>
    ''' Each category key is three letters and all seven are distinct.
    ''' </summary>
    Private Const cKeyPrj As String = "prj"
    Private Const cKeyMap As String = "map"
    Private Const cKeyGpx As String = "gpx"
    Private Const cKeyTop As String = "top"
    Private Const cKeyPho As String = "pho"
    Private Const cKeyIdx As String = "idx"
    Private Const cKeyOkm As String = "okm"

    ''' <summary>
    ''' Each item key is its category key followed by "item", as "prj" &amp; "item" gives "prjitem".
    ''' The index keys put the indexed category in between, as "idx" &amp; "map" &amp; "item" gives
    ''' "idxmapitem". These are literals, not built from the constants, so renaming a category key
    ''' means editing them by hand.
    ''' </summary>
    Private Const cKeyPrjItem As String = "prjitem"
    Private Const cKeyMapItem As String = "mapitem"
    Private Const cKeyGpxItem As String = "gpxitem"
    Private Const cKeyTopItem As String = "topitem"
    Private Const cKeyPhoItem As String = "phoitem"
    Private Const cKeyIdxMapItem As String = "idxmapitem"
    Private Const cKeyIdxGpxItem As String = "idxgpxitem"

    ''' <summary>
    ''' These keys start with the "okm" category key, then a subject name, then "item", as in "okm"
    ''' &amp; "datum" &amp; "item".
    ''' </summary>
    Private Const cKeyOkmDatumItem As String = "okmdatumitem"
    Private Const cKeyOkmProjectionsItem As String = "okmprojectionsitem"
    Private Const cKeyOkmMapsServersItem As String = "okmmapsserversitem"
    Private Const cKeyOkmUnitsMeasureItem As String = "okmunitsmeasureitem"

    ''' <summary>
    ''' These keys start with "map". The first two constant names lack the Item suffix, but their
    ''' values still end in "item".
    ''' </summary>
    Private Const cKeyMapLocalMaps As String = "maplocalmapsitem"
    Private Const cKeyMapWebMaps As String = "mapwebmapsitem"
    Private Const cKeyMapThemeItem As String = "mapthemeitem"
    Private Const cKeyMapThmCmtIcoItem As String = "mapthmcmticoitem"

    Private Const cImgModified As Integer = 1
    ''' <summary>
    ''' The two numbers are independent constants. Repeating a wait cWaitRefreshNum times at
    ''' cWaitRefreshTime each totals 20 × 100 = 2000 in that time unit.
    ''' </summary>
    Private Const cWaitRefreshNum As Integer = 20
    Private Const cWaitRefreshTime As Integer = 100

    'Contains The list of expanded (open) nodes, in the treeView 

    Private mSelectedNode As TreeNode

    ''' <summary>
    ''' Both fonts are unset here and stay Nothing until assigned, so reading them earlier yields
    ''' Nothing.
    ''' </summary>
    Private mTreeMainFont As System.Drawing.Font
    Private mTreeCategoryFont As System.Drawing.Font

End Class
