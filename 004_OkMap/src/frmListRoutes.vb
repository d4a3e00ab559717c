' Declares the fields of a docking window built around two grids, grdRoutes and grdRouteWaypoints,
' along with their binding sources, a Dataset1 instance, two context menus, color, font and file
' dialogs, and Ok, Apply and Cancel buttons. Besides the controls, the class keeps a gpxFiles
' collection, a datum, a projection, two Boolean flags, two integer indices and a distance scale.
' Because these are Friend, other code in the assembly can read or set them. The constructor runs
' InitializeComponent first, then resizes and themes the form. Dispose releases the component
' container and then the docking base class.
Option Strict Off
Option Explicit On

Imports Cartography.Shapefile
Imports Cartography.XsdMap
Imports Cartography.XsdDatums
Imports AppPub.ErrorHandler
Imports AppPub.CommandExec
Imports AppPub.gPrint
Imports AppPub.Path
Imports AppPub.Library
Imports AppPub.Gps
Imports astronomy

Partial Friend Class frmListRoutes
    Inherits WeifenLuo.WinFormsUI.Docking.DockContent

    ''' <summary>
    ''' Holds components that need disposal. Dispose releases it only when disposing is True and the
    ''' container was actually created.
    ''' </summary>
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Every control below is declared WithEvents so handlers can attach through Handles clauses.
    ''' Assigning a new object to one of these fields detaches those handlers from the old object
    ''' and attaches them to the new one.
    ''' </summary>
    Friend WithEvents grpBottom As System.Windows.Forms.GroupBox
    ''' <summary>
    ''' Typed dataset instance, kept as a form field so the binding sources can refer to it.
    ''' </summary>
    Friend WithEvents Dataset11 As Dataset1
    Friend WithEvents cmdApply As System.Windows.Forms.Button
    Friend WithEvents cmdCancel As System.Windows.Forms.Button
    Friend WithEvents ColorDialog1 As System.Windows.Forms.ColorDialog
    Friend WithEvents SplitContainer1 As WinForm.SplitContainerPlus
    Friend WithEvents grdRoutes As WinForm.DataGridViewPlus
    ''' <summary>
    ''' Three binding sources are declared, for routes, line widths and route waypoints. Each is
    ''' separate, so moving the position in one does not move the others.
    ''' </summary>
    Friend WithEvents RoutesBindingSource As System.Windows.Forms.BindingSource
    Friend WithEvents LineWidthBindingSource As System.Windows.Forms.BindingSource
    Friend WithEvents RouteWaypointsBindingSource As System.Windows.Forms.BindingSource
    Friend WithEvents grdRouteWaypoints As WinForm.DataGridViewPlus
    Friend WithEvents rtewptColorDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    ''' <summary>
    ''' The line-width column is a combo box column, unlike the text column used for color just
    ''' above it.
    ''' </summary>
    Friend WithEvents rtewptLWidthDataGridViewComboBoxColumn As System.Windows.Forms.DataGridViewComboBoxColumn
    Friend WithEvents ContextMenuStrip1 As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents InvertRouteToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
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
    ''' <summary>
    ''' Stand-alone combo box on the form, declared outside either grid's column list.
    ''' </summary>
    Friend WithEvents cboColumn2 As System.Windows.Forms.ComboBox
    Friend WithEvents rtewptSelectedDataGridViewCheckBoxColumn As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents rtewptDescriptionDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents rtewptCommentDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents rtewptSourceDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents rtewptLinkDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    ''' <summary>
    ''' Despite TextBoxColumn in its name, this symbol column is typed as the custom combo column.
    ''' Code that casts it must use WinForm.DataGridViewCustomComboColumn.
    ''' </summary>
    Friend WithEvents rtewptSymbolDataGridViewTextBoxColumn As WinForm.DataGridViewCustomComboColumn
    Friend WithEvents rtewptTypeDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    ''' <summary>
    ''' The longitude and latitude radian columns are plain text columns. They are separate from the
    ''' custom combo column for coordinates on the next lines.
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
    ''' <summary>
    ''' The position bitmap has two columns, a text column and an image combo column. Changes to how
    ''' it is shown may need to touch both.
    ''' </summary>
    Friend WithEvents rtewptPosBitmapDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents rtewptPosBitmapDataGridViewImageColumn As WinForm.DataGridViewCustomImageComboColumn
    Friend WithEvents rtewptFontFamilyDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents rtewptFontSizeDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents rtewptFontBoldDataGridViewCheckBoxColumn As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents rtewptFontItalicDataGridViewCheckBoxColumn As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents rtewptFontColorDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    ''' <summary>
    ''' Font, proximity circle color and symbol columns share the custom combo column type. Font
    ''' family, size, bold, italic and color also have their own individual columns.
    ''' </summary>
    Friend WithEvents rtewptFontDataGridViewTextBoxColumn As WinForm.DataGridViewCustomComboColumn
    Friend WithEvents rtewptProxCircleColorDataGridViewTextBoxColumn As WinForm.DataGridViewCustomComboColumn
    Friend WithEvents rtewptProxCircleOpacityDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents rtewptProxCircleWidthDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents rtewptTextShiftXDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents rtewptTextShiftYDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents rtewptTextRotationDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents MoveUpToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem

    ''' <summary>
    ''' No initializer, so this is Nothing until some code assigns it. The waypoint counterpart
    ''' below starts as "IndexWpt" instead.
    ''' </summary>
    Private cSortRoutes As String
    Private cSortRouteWaypoints As String = "IndexWpt"
    ' il gpxFiles passato o riferimento al gpx dei waypoints 
    Friend mGpxs As AppPub.gpxFiles
    ''' <summary>
    ''' Datum and projection held as instances of the Cartography.XsdDatums datumType and the
    ''' imported projectionType.
    ''' </summary>
    Friend mDatumMet As Cartography.XsdDatums.datumType
    Friend mProjectionMet As projectionType
    ''' <summary>
    ''' Both flags default to False until other code in the assembly sets them.
    ''' </summary>
    Friend mChoose As Boolean
    Friend mFlModGpx As Boolean
    ''' <summary>
    ''' Both indices default to 0 when not assigned. Zero is therefore indistinguishable from an
    ''' explicit first index.
    ''' </summary>
    Friend mIndexFil As Integer
    Friend mIndexRte As Integer
    ''' <summary>
    ''' Private and defaulting to 0.0. Any division by this value needs it set first.
    ''' </summary>
    Private mShortDistanceScale As Double

    ''' <summary>
    ''' The order matters. InitializeComponent must create the controls before ResizeFormResolution
    ''' and LoadTheme are applied to the form. The theme is taken from gPreferences.general.theme at
    ''' construction time, so later preference changes do not reach an already-built form through
    ''' this constructor.
    ''' </summary>
    Sub New()

        ' This call is required by the designer.
        InitializeComponent()
        'Stretch form
        Call WinForm.FunctionsResolution.ResizeFormResolution(Me, 100)
        'Theme
        Call WinForm.FunctionsTheme.LoadTheme(Me, gPreferences.general.theme)
    End Sub

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' When disposing is False, the call comes from finalization and managed objects must not
        ' be touched. The Nothing check covers a form whose container was never created.
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        ' The base DockContent dispose runs in both cases, so the docking window's own resources
        ' are released even when components is Nothing.
        MyBase.Dispose(disposing)
    End Sub

End Class
