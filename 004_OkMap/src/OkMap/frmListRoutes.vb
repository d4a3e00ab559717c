' Declares the fields of a form derived from the WeifenLuo docking library's DockContent, arranged
' around two grids: grdRoutes, whose columns are named for route properties, and
' grdRouteWaypoints, whose columns are named for route waypoint properties. Alongside them sit
' three BindingSource fields, a typed Dataset1, two context menus with their items, filter combo
' boxes and text boxes, several dialogs, and the Ok, Apply, Cancel and Refresh buttons. Each
' control field is declared WithEvents so that methods can take its events through Handles
' clauses. The plain fields at the end hold per-form state: one sort string per grid, a gpxFiles
' collection, a datum and projection pair, two flags, two indexes and a scale value.
Imports System.ComponentModel
Imports Cartography.XsdDatums
Imports Cartography.XsdCommon
Imports Cartography.XsdMap
Imports System.Math
Imports Cartography.Tools

Namespace OkMap
Partial Friend Class frmListRoutes
    Inherits WeifenLuo.WinFormsUI.Docking.DockContent

    ''' <summary>
    ''' Stays Nothing until something assigns it. Being typed as IContainer, it accepts any
    ''' container implementation, and a container disposes every component it holds when it is
    ''' disposed.
    ''' </summary>
    Private components As System.ComponentModel.IContainer
    ''' <summary>
    ''' WithEvents binds any Handles clause to whatever object the field holds at that moment.
    ''' Assigning a new object to the field moves those handlers to it. Setting the field to Nothing
    ''' detaches them.
    ''' </summary>
    Friend WithEvents grpBottom As System.Windows.Forms.GroupBox
    ''' <summary>
    ''' A typed DataSet whose tables and columns come from the Dataset1 class. Like any DataSet, it
    ''' stays Nothing until something assigns it.
    ''' </summary>
    Friend WithEvents Dataset11 As Dataset1
    Friend WithEvents cmdApply As System.Windows.Forms.Button
    Friend WithEvents cmdCancel As System.Windows.Forms.Button
    Friend WithEvents ColorDialog1 As System.Windows.Forms.ColorDialog
    Friend WithEvents SplitContainer1 As WinForm.SplitContainerPlus
    Friend WithEvents grdRoutes As WinForm.DataGridViewPlus
    ''' <summary>
    ''' A BindingSource sits between a data source and the controls bound to it. It tracks a current
    ''' position and can apply a Sort or Filter string without changing the underlying data.
    ''' </summary>
    Friend WithEvents RoutesBindingSource As System.Windows.Forms.BindingSource
    Friend WithEvents LineWidthBindingSource As System.Windows.Forms.BindingSource
    ''' <summary>
    ''' A separate BindingSource from RoutesBindingSource, so the waypoint grid keeps its own
    ''' current row, sort and filter apart from the route grid's.
    ''' </summary>
    Friend WithEvents RouteWaypointsBindingSource As System.Windows.Forms.BindingSource
    Friend WithEvents grdRouteWaypoints As WinForm.DataGridViewPlus
    Friend WithEvents rtewptColorDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    ''' <summary>
    ''' A combo box column limits each cell to the entries of its item list. A cell value not in
    ''' that list raises a DataError event when the grid formats it.
    ''' </summary>
    Friend WithEvents rtewptLWidthDataGridViewComboBoxColumn As System.Windows.Forms.DataGridViewComboBoxColumn
    Friend WithEvents ContextMenuStrip1 As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents InvertRouteToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    ''' <summary>
    ''' The second context menu has its own field, so its items can differ from those of the first
    ''' menu and be enabled or hidden independently.
    ''' </summary>
    Friend WithEvents ContextMenuStrip2 As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents MoveDownToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator4 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents OpenFileDialog1 As System.Windows.Forms.OpenFileDialog
    Friend WithEvents FontDialog1 As System.Windows.Forms.FontDialog
    Friend WithEvents cmdOk As System.Windows.Forms.Button
    Friend WithEvents CopyRouteToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents AddToJoinRouteToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents lblContextMenu As System.Windows.Forms.Label
    Friend WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripSeparator5 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents DefaultGridLayoutToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    ''' <summary>
    ''' Menu items with and without the trailing 1 are distinct objects. Each one fires only its own
    ''' Click event, so a handler must list both fields to react to either.
    ''' </summary>
    Friend WithEvents DefaultGridLayoutToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SetDemAltitudeToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SetDemAltitudeForSelectedToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SetDemAltitudeToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripSeparator8 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents SetDemAltitudeForSelectedToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CopyCoordinatesToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents GridPrintToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents GridExportToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents GridPrintToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents GridExportToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SelectAllToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents UnselectAllToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator0 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents SelectAllToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents UnselectAllToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents cboColumn2 As System.Windows.Forms.ComboBox
    Friend WithEvents txtFilter2 As System.Windows.Forms.TextBox
    Friend WithEvents cboColumn1 As System.Windows.Forms.ComboBox
    Friend WithEvents lblFilter1 As System.Windows.Forms.Label
    Friend WithEvents txtFilter1 As System.Windows.Forms.TextBox
    Friend WithEvents FindOnMapsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents lblDoubleClick As System.Windows.Forms.Label
    Friend WithEvents rteIndexFilDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents rteIndexRteDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents rteNameDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents rteSelectedDataGridViewCheckBoxColumn As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents rteCommentDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents rteDescriptionDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents rteSourceDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents rteLinkDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents rteTypeDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents rteNumberDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents rteShapeVisDataGridViewCheckBoxColumn As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents rteLabelVisDataGridViewCheckBoxColumn As System.Windows.Forms.DataGridViewCheckBoxColumn
    ''' <summary>
    ''' Uses the WinForm custom combo column type, not the standard combo box column used for line
    ''' width. Its cells therefore follow whatever editing and drawing that custom type defines.
    ''' </summary>
    Friend WithEvents rteColorDataGridViewTextBoxColumn As WinForm.DataGridViewCustomComboColumn
    Friend WithEvents rteLWidthDataGridViewComboBoxColumn As System.Windows.Forms.DataGridViewComboBoxColumn
    Friend WithEvents rteFontFamilyDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents rteFontSizeDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents rteFontBoldDataGridViewCheckBoxColumn As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents rteFontItalicDataGridViewCheckBoxColumn As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents rteFontColorDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents rteFontDataGridViewTextBoxColumn As WinForm.DataGridViewCustomComboColumn
    Friend WithEvents rteNumWaypointsDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents chkAutoLocate As System.Windows.Forms.CheckBox
    Friend WithEvents SelectHighlightedToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents UnselectHighlightedToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SelectHighlightedToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents UnselectHighlightedToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents rtewptIndexFilDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents rtewptIndexRteDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents rtewptIndexWptDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents rtewptWaypointNameDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents rtewptSelectedDataGridViewCheckBoxColumn As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents rtewptCommentDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents rtewptDescriptionDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents rtewptSourceDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents rtewptLinkDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents rtewptSymbolDataGridViewTextBoxColumn As WinForm.DataGridViewCustomComboColumn
    Friend WithEvents rtewptTypeDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    ''' <summary>
    ''' The longitude and latitude fields are plain text box columns, while the next field uses the
    ''' custom combo column type.
    ''' </summary>
    Friend WithEvents rtewptLongitudeRadDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents rtewptLatitudeRadDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents rtewptCoordinatesDataGridViewCustomComboColumn As WinForm.DataGridViewCustomComboColumn
    Friend WithEvents rtewptElevationDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents rtewptDatetimeDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents rtewptMagVarDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents rtewptGeoidHeightDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents rtewptFixDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents rtewptSatDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents rtewptHDopDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents rtewptVDopDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents rtewptPDopDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents rtewptAgeofDgpsDataDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents rtewptDgpsIdDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents rtewptShapeVisDataGridViewCheckBoxColumn As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents rtewptLabelVisDataGridViewCheckBoxColumn As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents rtewptProxCircleVisDataGridViewCheckBoxColumn As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents rtewptPosBitmapDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    ''' <summary>
    ''' Uses the image variant of the WinForm custom combo column, next to a plain text box column
    ''' for the same property declared just above it.
    ''' </summary>
    Friend WithEvents rtewptPosBitmapDataGridViewImageColumn As WinForm.DataGridViewCustomImageComboColumn
    Friend WithEvents rtewptFontFamilyDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents rtewptFontSizeDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents rtewptFontBoldDataGridViewCheckBoxColumn As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents rtewptFontItalicDataGridViewCheckBoxColumn As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents rtewptFontColorDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents rtewptFontDataGridViewTextBoxColumn As WinForm.DataGridViewCustomComboColumn
    Friend WithEvents rtewptProxCircleColorDataGridViewTextBoxColumn As WinForm.DataGridViewCustomComboColumn
    Friend WithEvents rtewptProxCircleOpacityDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents rtewptProxCircleWidthDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents AdjustAltitudeToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    ''' <summary>
    ''' Declared among the later fields, but like every control field here it is still WithEvents,
    ''' so a Click handler can attach to it.
    ''' </summary>
    Friend WithEvents cmdRefresh As System.Windows.Forms.Button
    Friend WithEvents ToolStripSeparator6 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ExportDataToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MoveUpToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem

    ''' <summary>
    ''' Private and String, one per grid, so the route grid and the waypoint grid never share a
    ''' value. Both start as Nothing.
    ''' </summary>
    Private cSortRoutes As String
    Private cSortRouteWaypoints As String
    ''' <summary>
    ''' Friend access lets any code in the same assembly read or replace this collection directly,
    ''' not only the form's own methods.
    ''' </summary>
    Friend mGpxs As AppPub.gpxFiles
    ''' <summary>
    ''' Declared as a datum and projection pair next to each other. Both are Friend, so code outside
    ''' the form can set them before it uses them.
    ''' </summary>
    Friend mDatumAlt As datumType
    Friend mProjectionAlt As projType
    ''' <summary>
    ''' A Boolean field defaults to False until something assigns it.
    ''' </summary>
    Friend mChoose As Boolean
    ''' <summary>
    ''' Also False by default. Friend access allows callers in the assembly to read it after the
    ''' form closes.
    ''' </summary>
    Friend mFlModGpx As Boolean            'TELO
    ''' <summary>
    ''' One As clause covers every name in the declaration list, so both fields are Integer and both
    ''' start at 0.
    ''' </summary>
    Friend mIndexFil, mIndexRte As Integer
    ''' <summary>
    ''' Private Double that starts at 0.0 until assigned. Unlike the Friend fields above, it can be
    ''' changed only by the form's own code.
    ''' </summary>
    Private mShortDistanceScale As Double

End Class
End Namespace
