' Holds the state of the frmMap docking window. It declares two print documents, a large set of
' context-menu items, five point buttons and an embedded browser. It also sets tuning constants
' for zoom, scale, grid lines, label offsets and pen widths. The instance fields cover web-map
' corners, vector extents, per-kind annotation counters, print pagination and the child list and
' attribute forms. Every instance field is shared by all code of the class, and each starts at its
' type's default until something assigns it. The WithEvents fields can be bound to handlers
' through Handles clauses, and assigning a new object to one of them moves those handlers to the
' new object.
Option Explicit On
Option Strict On

Imports System.Drawing.Drawing2D
Imports System.Runtime.InteropServices
Imports Cartography
Imports Cartography.XsdMap
Imports Cartography.XsdDatums
Imports Cartography.XsdProjectionPresets
Imports WinForm
Imports CartographyReader.ReaderGpsPositionData

Namespace OkMap
Partial Friend Class frmMap
    Inherits WeifenLuo.WinFormsUI.Docking.DockContent

    ''' <summary>
    ''' Container for components that are disposed along with the form; it is Nothing until
    ''' assigned, so any disposal code must test it before calling Dispose.
    ''' </summary>
    Private components As System.ComponentModel.IContainer
    ''' <summary>
    ''' Two independent documents: each raises its own BeginPrint, PrintPage and EndPrint events, so
    ''' a handler must be bound to the specific document whose output it produces.
    ''' </summary>
    Friend WithEvents PrintDocument1 As System.Drawing.Printing.PrintDocument
    Friend WithEvents PrintDocument2 As System.Drawing.Printing.PrintDocument
    Friend WithEvents cmnObjSetTravelTime As System.Windows.Forms.ToolStripMenuItem
    ''' <summary>
    ''' Three scope items whose names match the cmnObj, cmnSel and cmnAll prefixes below; menu
    ''' nesting and order come from each item's DropDownItems collection, not from the order of
    ''' these field declarations.
    ''' </summary>
    Friend WithEvents cmnSingleObject As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cmnSelectedObjects As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cmnAllObjects As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cmnObjModify As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cmnObjMove As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cmnObjHide As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cmnObjDelete As System.Windows.Forms.ToolStripMenuItem
    ''' <summary>
    ''' Each cmnSel and cmnAll verb family repeats a similar run of suffixes, split by its Sep0,
    ''' Sep1 and Sep2 separators and closed by an All item, but the runs differ: only the Delete and
    ''' Move families carry TrkPnt, and only Modify, Delete and Move carry RteWpt.
    ''' </summary>
    Friend WithEvents cmnSelHide As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cmnSelHideWpt As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cmnSelHideRte As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cmnSelHideTrk As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cmnSelHideGpx As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cmnSelHideSep0 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents cmnSelHideTop As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cmnSelHideMapIco As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cmnSelHideMapCom As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cmnSelHideSep1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents cmnSelHidePnt As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cmnSelHideMpnt As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cmnSelHidePli As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cmnSelHidePgo As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cmnSelHideVct As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cmnSelHideSep2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents cmnSelHideAll As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cmnSelModify As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cmnSelModifyWpt As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cmnSelModifyRte As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cmnSelModifyRteWpt As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cmnSelModifyTrk As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cmnSelModifySep0 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents cmnSelModifyTop As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cmnSelModifySep1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents cmnSelModifyPnt As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cmnSelModifyMpnt As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cmnSelModifyPli As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cmnSelModifyPgo As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cmnSelModifyVct As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cmnSelDelete As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cmnSelDeleteWpt As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cmnSelDeleteRte As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cmnSelDeleteRteWpt As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cmnSelDeleteTrk As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cmnSelDeleteTrkPnt As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cmnSelDeleteGpx As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cmnSelDeleteSep0 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents cmnSelDeleteTop As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cmnSelDeleteMapIco As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cmnSelDeleteMapCom As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cmnSelDeleteSep1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents cmnSelDeletePnt As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cmnSelDeleteMpnt As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cmnSelDeletePli As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cmnSelDeletePgo As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cmnSelDeleteVct As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cmnSelDeleteSep2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents cmnSelDeleteAll As System.Windows.Forms.ToolStripMenuItem
    ''' <summary>
    ''' Unhide items exist only at the All scope, while hiding has both the cmnSel family and the
    ''' single-object cmnObjHide; unhiding one object therefore has no item of its own.
    ''' </summary>
    Friend WithEvents cmnAllUnhide As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cmnAllUnhideWpt As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cmnAllUnhideRte As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cmnAllUnhideTrk As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cmnAllUnhideGpx As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cmnAllUnhideSep0 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents cmnAllUnhideTop As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cmnAllUnhideMapIco As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cmnAllUnhideMapCom As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cmnAllUnhideSep1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents cmnAllUnhidePnt As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cmnAllUnhideMpnt As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cmnAllUnhidePli As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cmnAllUnhidePgo As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cmnAllUnhideVct As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cmnAllUnhideSep2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents cmnAllUnhideAll As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cmnAllDelete As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cmnAllDeleteWpt As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cmnAllDeleteRte As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cmnAllDeleteTrk As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cmnAllDeleteGpx As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cmnAllDeleteSep0 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents cmnAllDeleteTop As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cmnAllDeleteMapIco As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cmnAllDeleteMapCom As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cmnAllDeleteSep1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents cmnAllDeletePnt As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cmnAllDeleteMpnt As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cmnAllDeletePli As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cmnAllDeletePgo As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cmnAllDeleteVct As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cmnAllDeleteSep2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents cmnAllDeleteAll As System.Windows.Forms.ToolStripMenuItem
    ''' <summary>
    ''' Point-level delete items declared apart from the rest of their family; where they appear in
    ''' the menu still depends only on the DropDownItems collection.
    ''' </summary>
    Friend WithEvents cmnSelDeleteMpntPnt As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cmnSelDeletePliPnt As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cmnSelDeletePgoPnt As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cmnObjVisitLink As System.Windows.Forms.ToolStripMenuItem
    ''' <summary>
    ''' The Pie items for Hide, Modify, Delete, Unhide and Move are also declared apart from their
    ''' families; cmnAllDeletePie is the last field in the list.
    ''' </summary>
    Friend WithEvents cmnSelHidePie As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cmnSelModifyPie As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cmnSelDeletePie As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cmnAllUnhidePie As System.Windows.Forms.ToolStripMenuItem
    ''' <summary>
    ''' Coordinate submenu items, split into groups by cmnCoordinatesSep0 and cmnCoordinatesSep1.
    ''' </summary>
    Friend WithEvents cmnCoordinates As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cmnCooCopy As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cmnCooSaveWaypoint As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cmnCooInfoLocation As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cmnCoordinatesSep0 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents cmnCooMapsFind As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cmnCooGeocaching As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cmnCooPeakfinder As System.Windows.Forms.ToolStripMenuItem
    ''' <summary>
    ''' Embedded browser control; being WithEvents, it can have handlers for events such as
    ''' DocumentCompleted and Navigating.
    ''' </summary>
    Friend WithEvents WebBrowser1 As System.Windows.Forms.WebBrowser
    ''' <summary>
    ''' Five buttons named after the centre and four corners; cmPointBottomLeft has a different
    ''' prefix, so code and Handles clauses must use exactly that spelling.
    ''' </summary>
    Friend WithEvents cmdPointCenter As System.Windows.Forms.Button
    Friend WithEvents cmdPointBottomRight As System.Windows.Forms.Button
    Friend WithEvents cmPointBottomLeft As System.Windows.Forms.Button
    Friend WithEvents cmdPointTopRight As System.Windows.Forms.Button
    Friend WithEvents cmdPointTopLeft As System.Windows.Forms.Button
    Friend WithEvents cmnObjSmoothing As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cmnObjSmoothingAltitude As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cmnCooSet As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cmnCooCopyText As System.Windows.Forms.ToolStripMenuItem
    ''' <summary>
    ''' The Move family for selections lists its point-level entries (MpntPnt, PliPnt, PgoPnt)
    ''' inline and includes Pie, while the cmnAllMove family below has no point-level entries.
    ''' </summary>
    Friend WithEvents cmnSelMove As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cmnSelMoveWpt As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cmnSelMoveRte As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cmnSelMoveRteWpt As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cmnSelMoveTrk As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cmnSelMoveTrkPnt As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cmnSelMoveGpx As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cmnSelMoveSep0 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents cmnSelMoveTop As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cmnSelMoveMapIco As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cmnSelMoveMapCom As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cmnSelMoveSep1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents cmnSelMovePnt As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cmnSelMoveMpnt As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cmnSelMoveMpntPnt As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cmnSelMovePli As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cmnSelMovePliPnt As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cmnSelMovePgo As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cmnSelMovePgoPnt As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cmnSelMovePie As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cmnSelMoveVct As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cmnAllMove As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cmnAllMoveWpt As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cmnAllMoveRte As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cmnAllMoveTrk As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cmnAllMoveGpx As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cmnAllMoveSep0 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents cmnAllMoveTop As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cmnAllMoveMapIco As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cmnAllMoveMapCom As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cmnAllMoveSep1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents cmnAllMovePnt As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cmnAllMoveMpnt As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cmnAllMovePli As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cmnAllMovePgo As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cmnAllMovePie As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cmnAllMoveVct As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cmnCoordinatesSep1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents cmnObjGraphs As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cmnObjStatistics As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cmnObjSep0 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents cmnSep3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents cmnInvSelection As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cmnObjSep1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents cmnObjSep2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents cmnObjAdjustAltitude As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cmnObjAdjustTime As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cmnSep2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents cmnObjExportData As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cmnAllDeletePie As System.Windows.Forms.ToolStripMenuItem

    '  constants
    Private Const cMapZoomFactorStep As Double = 1.2        ' zoom factor step for ZoomIn, ZoomOut
    ''' <summary>
    ''' Same 1.2 value as the zoom step, but a separate constant, so changing one leaves the other
    ''' untouched.
    ''' </summary>
    Private Const cMapScaleFactorStep As Double = 1.2       ' scale factor step for ZoomInX,ZoomInY ...
    ''' <summary>
    ''' The zoom range spans a ratio of 10,000,000; crossing it with 1.2 multiplications takes 89
    ''' steps, since 1.2^88 is about 9.3 million and 1.2^89 is about 11.1 million.
    ''' </summary>
    Private Const cZoomFactorMin As Double = 0.0001         ' min zoom factor
    Private Const cZoomFactorMax As Double = 1000           ' max zoom factor
    ''' <summary>
    ''' The scale range spans a ratio of 1,000,000,000; 114 multiplications by 1.2 are needed to
    ''' cross it, since 1.2^113 is about 0.89 billion and 1.2^114 is about 1.06 billion.
    ''' </summary>
    Private Const cScaleFactorMin As Double = 0.001         ' min scale factor
    Private Const cScaleFactorMax As Double = 1000000.0     ' max scale factor
    ''' <summary>
    ''' The value 100,000 fits in Integer, but 100,000 × 100,000 = 10,000,000,000 exceeds
    ''' Integer.MaxValue (2,147,483,647), so any area built from this bound needs Long or Double
    ''' arithmetic.
    ''' </summary>
    Private Const cZoomMaxWidthHeight As Integer = 100000   ' max width-height for zooming
    Private Const cStepMapMove As Integer = 100             ' step pixels for map move

    ''' <summary>
    ''' Fixed pixel offset from the bitmap's top-left corner; in GDI+ y grows downward, so y = 40 is
    ''' 40 pixels below the top edge.
    ''' </summary>
    Private Const cNorthX As Integer = 50                   ' x of north sign on bmp
    Private Const cNorthY As Integer = 40                   ' y of north sign on bmp

    ''' <summary>
    ''' A cap on how many grid lines are drawn; a spacing fine enough to need more than 300 lines
    ''' exceeds it.
    ''' </summary>
    Private Const cGridMaxLines As Integer = 300    ' max num of grid lines
    Private Const cMaxContextSubItem As Integer = 16        ' max num items for context memenu subitems
    ''' <summary>
    ''' This 100,000 limit is the only finite annotation limit declared here; every per-kind limit
    ''' below is Integer.MaxValue.
    ''' </summary>
    Private Const cMaxAnnotations As Integer = 100000       ' max num of annotations

    ''' <summary>
    ''' Because 2,147,483,647 is far above the overall 100,000 limit, a per-kind limit would have to
    ''' be lowered below 100,000 to restrict one kind on its own.
    ''' </summary>
    Private Const cMaxAnnMapsBounds As Integer = Integer.MaxValue   ' max num of annotations for map bounds
    Private Const cMaxAnnWaypoints As Integer = Integer.MaxValue    ' max num of annotations for waypoints
    Private Const cMaxAnnRoutes As Integer = Integer.MaxValue       ' max num of annotations for routes
    Private Const cMaxAnnRouteWaypoints As Integer = Integer.MaxValue   ' max num of annotations for route waypoint
    Private Const cMaxAnnTracks As Integer = Integer.MaxValue       ' max num of annotations for tracks
    Private Const cMaxAnnTrackPoints As Integer = Integer.MaxValue  ' max num of annotations for track point
    Private Const cMaxAnnToponyms As Integer = Integer.MaxValue     ' max num of annotations for toponyms
    Private Const cMaxAnnPhotos As Integer = Integer.MaxValue       ' max num of annotations for photos
    Private Const cMaxAnnMapIcons As Integer = Integer.MaxValue     ' max num of annotations for map icons
    Private Const cMaxAnnMapComments As Integer = Integer.MaxValue  ' max num of annotations for map comments
    Private Const cMaxAnnPoints As Integer = Integer.MaxValue       ' max num of annotations for points
    Private Const cMaxAnnMultipoints As Integer = Integer.MaxValue       ' max num of annotations for multipoints
    Private Const cMaxAnnMultipointPoints As Integer = Integer.MaxValue  ' max num of annotations for multipoint points
    Private Const cMaxAnnPolylines As Integer = Integer.MaxValue    ' max num of annotations for polylines
    Private Const cMaxAnnPolylinePoints As Integer = Integer.MaxValue       ' max num of annotations for polyline points
    Private Const cMaxAnnPolygons As Integer = Integer.MaxValue     ' max num of annotations for polygons
    Private Const cMaxAnnPolygonPoints As Integer = Integer.MaxValue        ' max num of annotations for polygon points
    Private Const cMaxAnnPies As Integer = Integer.MaxValue     ' max num of annotations for pies

    Private Const cMaxLenComment As Integer = 15            ' max num character for comments
    ''' <summary>
    ''' Label offsets are in pixels with y growing downward, so map labels at (3, 3) sit below-right
    ''' of their anchor, while DEM labels at (3, -12) sit above-right.
    ''' </summary>
    Private Const cPosLabelXIncrMap As Integer = 3          ' position increment for annotation labels on map maps
    Private Const cPosLabelYIncrMap As Integer = 3          ' position increment for annotation labels on map maps

    Private Const cPosLabelXIncrDem As Integer = 3          ' position increment for annotation labels on map dems
    Private Const cPosLabelYIncrDem As Integer = -12        ' position increment for annotation labels on map dems

    ''' <summary>
    ''' Worked example with an anchor at (200, 100): Vct and Wpt labels go to (210, 94), Rte labels
    ''' 12 pixels higher at (210, 82), and Trk labels 12 pixels lower at (210, 106), so the three
    ''' kinds do not overlap at a shared point.
    ''' </summary>
    Private Const cPosLabelXIncrVct As Integer = 10         ' position increment for annotation labels on map vector data
    Private Const cPosLabelYIncrVct As Integer = -6         ' position increment for annotation labels on map vector data
    Private Const cPosLabelXIncrWpt As Integer = 10         ' position increment for annotation labels on printableele
    Private Const cPosLabelYIncrWpt As Integer = -6         ' position increment for annotation labels on printableele
    Private Const cPosLabelXIncrRte As Integer = 10         ' position increment for annotation labels on printableele
    Private Const cPosLabelYIncrRte As Integer = -18        ' position increment for annotation labels on printableele
    Private Const cPosLabelXIncrTrk As Integer = 10         ' position increment for annotation labels on printableele
    Private Const cPosLabelYIncrTrk As Integer = 6          ' position increment for annotation labels on printableele
    ''' <summary>
    ''' cPosLabelYIncrTop has no matching X offset constant.
    ''' </summary>
    Private Const cPosLabelYIncrTop As Integer = -6         ' position increment for annotation labels on printableele

    ''' <summary>
    ''' Declared Single to match Pen.Width; for example, a selected object drawn with a 3-pixel pen
    ''' gets a 5-pixel pen.
    ''' </summary>
    Private Const cPenWidthSelectedIncr As Single = 2       ' increment in pixels for pen with of selected objects
    Private Const cPenWidthMouse As Single = 4              ' pen with for mouse annotations
    ''' <summary>
    ''' A 2-pixel margin applied on all sides adds 4 pixels to both the width and the height of the
    ''' rectangle.
    ''' </summary>
    Private Const cMarginSelObj As Integer = 2              ' margin for selection object rectangle
    Private Const cPenWidthSelRect As Integer = 2           ' pen with for selection rectangle
    ''' <summary>
    ''' Equal in value to cPenWidthSelectedIncr but typed Integer; Integer widens to Single
    ''' implicitly, so it can be added to a pen width even with Option Strict On.
    ''' </summary>
    Private Const cPenWidthIncrSelObj As Integer = 2        ' incr pen with for selected objects

    Private Const cSizePointIncr As Integer = 2             ' increment for draw points

    ''' <summary>
    ''' Typed Long because pixel counts compared against it can exceed Integer; for example, 50,000
    ''' × 50,000 = 2,500,000,000, which is above Integer.MaxValue.
    ''' </summary>
    Private Const cLargeImagePixels As Long = 100000000     ' limit in pixels for large rasters
    '
    ' common declarations
    '
    Friend mFileName As String

    '
    ' web map data
    ' 
    Private mWebMapProj As projectionPresetType
    ''' <summary>
    ''' HTML text for the web map; it is Nothing until assigned.
    ''' </summary>
    Private mWebMapHtmlText As String
    ''' <summary>
    ''' Longitude and latitude pairs for the centre and for the corners, listed clockwise NW, NE,
    ''' SE, SW; all are 0.0 until assigned, so an unassigned corner reads as the point (0, 0).
    ''' </summary>
    Private mWebMapClon As Double
    Private mWebMapClat As Double
    Private mWebMapNWlon As Double
    Private mWebMapNWlat As Double
    Private mWebMapNElon As Double
    Private mWebMapNElat As Double
    Private mWebMapSElon As Double
    Private mWebMapSElat As Double
    Private mWebMapSWlon As Double
    Private mWebMapSWlat As Double
    ''' <summary>
    ''' Separate X and Y factors allow a different horizontal and vertical scale.
    ''' </summary>
    Private mWebMapScaleFactX As Double
    Private mWebMapScaleFactY As Double

    '
    ' maps management  data
    ' 
    Private mOldMap As map
    Private mOldDatum As datumType
    Private mOldProjection As projType
    Private mRotation As Double
    '
    ' vector management data
    ' 
    Private mVectMinMaxXY As App.MinMaxXYType
    Private mVectMapSize As FunctionsCoord.CartMeters
    ''' <summary>
    ''' A shift for vector data, held as a FunctionsCoord.CartMeters value alongside mVectMapSize.
    ''' </summary>
    Private mVectShift As FunctionsCoord.CartMeters
    '
    ' raster management data
    ' 
    '
    ' move annotations data
    '
    Private mCurrentMouse As Point              ' current mouse point
    ''' <summary>
    ''' Point is a structure, so before the first assignment these fields read as (0, 0), not as an
    ''' unset marker.
    ''' </summary>
    Private mCurrentCursor As Point             ' current cursor point
    '
    ' zoom data
    '
    '
    ' selection data
    '
    '
    ' elevation
    '
    '
    ' distance measurement data
    '
    '
    ' Area measurement data
    ' 
    ''' <summary>
    ''' Nothing until assigned.
    ''' </summary>
    Private mDefZoneUTM As String               ' default utm zone
    ''' <summary>
    ''' A Char defaults to ChrW(0) until assigned, whereas the String above is Nothing; testing
    ''' whether this field is set therefore means comparing it with ChrW(0).
    ''' </summary>
    Private mDefNSUTM As Char                   ' default utm N-S
    '
    ' dem data
    '
    Private mFileDem As ArrayList
    '
    ' annotations data
    '
    Private mIndAnnCur As Integer
    ''' <summary>
    ''' One counter per annotation kind, paired by suffix with the cMaxAnn constants above (18 of
    ''' each); all counters start at 0.
    ''' </summary>
    Private mNumAnnMapsBounds As Integer
    Private mNumAnnWaypoints As Integer
    Private mNumAnnRoutes As Integer
    Private mNumAnnRouteWaypoints As Integer
    Private mNumAnnTracks As Integer
    Private mNumAnnTrackPoints As Integer
    Private mNumAnnToponyms As Integer
    Private mNumAnnPhotos As Integer
    Private mNumAnnMapIcons As Integer
    Private mNumAnnMapComments As Integer
    Private mNumAnnPoints As Integer
    Private mNumAnnMultipoints As Integer
    Private mNumAnnMultipointPoints As Integer
    Private mNumAnnPolylines As Integer
    Private mNumAnnPolylinePoints As Integer
    Private mNumAnnPolygons As Integer
    Private mNumAnnPolygonPoints As Integer
    Private mNumAnnPies As Integer
    ' 
    ' modify object data
    ' 
    Private mSelModifyObj As App.SelModifyObjType
    '
    ' coordinate routing point
    '
    '
    ' printing data
    ' 
    Private mPrintSaveSize As Size
    ''' <summary>
    ''' Size and Point are structures, so the saved size and pan are value snapshots that later
    ''' changes to the live values do not alter.
    ''' </summary>
    Private mPrintSaveZoomFact As Double
    Private mPrintSavePan As Point

    ''' <summary>
    ''' Pagination state; mPagesTot and mPageNo are both 0 until printing code assigns them, and
    ''' mPageBounds is an empty Rectangle.
    ''' </summary>
    Private mMapSize As Size
    Private mPageBounds As Rectangle
    Private mPagesTot As Integer
    Private mPageNo As Integer
    ''' <summary>
    ''' Bitmap offsets held as Integer pixels.
    ''' </summary>
    Private mBmpX As Integer
    Private mBmpY As Integer
    '
    ' forms
    '
    Private mFrmImportVectShape As frmSelectVectShapeMap
    ''' <summary>
    ''' Plain fields, not WithEvents, so their events cannot be bound with Handles clauses; only
    ''' AddHandler can attach handlers to them.
    ''' </summary>
    Private mFrmListVectThemes As frmListVectThemes
    Private mFrmListWaypoints As frmListWaypoints
    Private mFrmListRoutes As frmListRoutes
    Private mFrmListTracks As frmListTracks
    '
    Friend WithEvents frmShowProgressLoad As frmShowProgress
    ''' <summary>
    ''' Load and Save share the frmShowProgress type; assigning a new instance to a WithEvents field
    ''' detaches the handlers from the old instance and attaches them to the new one.
    ''' </summary>
    Friend WithEvents frmShowProgressSave As frmShowProgress
    ''' <summary>
    ''' Each of these fields has the same name as its form type; a Handles clause written against
    ''' one field still fires only for the instance that field currently holds.
    ''' </summary>
    Friend WithEvents frmAttribObj As frmAttribObj
    Friend WithEvents frmAttribMapIcon As frmAttribMapIcon
    Friend WithEvents frmAttribMapComment As frmAttribMapComment
    Friend WithEvents frmAttribVectShape As frmAttribVectShape
    Friend WithEvents frmAttribWaypoint As frmAttribWaypoint
    Friend WithEvents frmAttribRoute As frmAttribRoute
    Friend WithEvents frmAttribTrack As frmAttribTrack
    Friend WithEvents frmAttribTrackPoint As frmAttribTrackPoint
    Friend WithEvents frmAttribToponym As frmAttribToponym
    Friend WithEvents frmAttribSelVectShape As frmAttribSelVectShape
    Friend WithEvents frmAttribSelWaypoint As frmAttribSelWaypoint
    Friend WithEvents frmAttribSelRoute As frmAttribSelRoute
    Friend WithEvents frmAttribSelTrack As frmAttribSelTrack
    Friend WithEvents frmAttribSelToponym As frmAttribSelToponym
    ''' <summary>
    ''' Like the other attribute forms, this one is Friend, so other types in the assembly can read
    ''' or replace it, and replacing it rebinds its handlers to the new instance.
    ''' </summary>
    Friend WithEvents frmAttribObjMove As frmAttribObjMove
    '
    ' api data
    '
    Declare Auto Function PrintWindow Lib "user32.dll" Alias "PrintWindow" (ByVal hwnd As IntPtr, ByVal hdcBlt As IntPtr, ByVal nFlags As Integer) As Boolean
End Class
End Namespace
