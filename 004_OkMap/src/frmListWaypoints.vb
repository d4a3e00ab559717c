' Builds and tears down a dockable window that lists waypoints in a grid bound to a dataset, with
' column filters, a context menu of waypoint actions, file, font and color dialogs, and Ok, Apply,
' Cancel and Refresh buttons. The constructor creates the controls first and only then scales the
' form and applies the theme, because both steps act on controls that must already exist. Several
' fields hold state shared by the form's code: the loaded GPX files, the map datum and projection,
' sort and choice flags, a modified flag, and indices for the current and distance-reference
' waypoints.
Imports Cartography
Imports Cartography.XsdDatums
Imports System.ComponentModel
Imports System.Drawing.Printing
Imports WeifenLuo.WinFormsUI.Docking
Imports WinForm

Partial Friend Class frmListWaypoints
    Inherits DockContent

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Each control is declared WithEvents, so its events can be handled through Handles clauses on
    ''' methods of this class; the designer creates all of them in InitializeComponent.
    ''' </summary>
    Friend WithEvents grpBottom As System.Windows.Forms.GroupBox
    Friend WithEvents Dataset11 As Dataset1
    Friend WithEvents cmdApply As System.Windows.Forms.Button
    Friend WithEvents cmdCancel As System.Windows.Forms.Button
    Friend WithEvents WaypointsBindingSource As System.Windows.Forms.BindingSource
    Friend WithEvents LineWidthBindingSource As System.Windows.Forms.BindingSource
    Friend WithEvents ContextMenuStrip1 As System.Windows.Forms.ContextMenuStrip
    ''' <summary>
    ''' The grid is the project's DataGridViewPlus rather than the standard DataGridView, and the
    ''' symbol column below uses a custom combo column type from the same library.
    ''' </summary>
    Friend WithEvents grdWaypoints As WinForm.DataGridViewPlus
    Friend WithEvents wptColorDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents wptLWidthDataGridViewComboBoxColumn As System.Windows.Forms.DataGridViewComboBoxColumn
    Friend WithEvents DistancesToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents OpenFileDialog1 As System.Windows.Forms.OpenFileDialog
    Friend WithEvents FontDialog1 As System.Windows.Forms.FontDialog
    Friend WithEvents cmdOk As System.Windows.Forms.Button
    Friend WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents DefaultGridLayoutToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents lblContextMenu As System.Windows.Forms.Label
    Friend WithEvents SetDemAltitudeToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SetDemAltitudeForSelectedToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CopyCoordinatesToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents GridPrintToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents GridExportToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SelectAllToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents UnselectAllToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator0 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents cboColumn2 As System.Windows.Forms.ComboBox
    Friend WithEvents txtFilter2 As System.Windows.Forms.TextBox
    Friend WithEvents cboColumn1 As System.Windows.Forms.ComboBox
    Friend WithEvents lblFilter1 As System.Windows.Forms.Label
    Friend WithEvents txtFilter1 As System.Windows.Forms.TextBox
    Friend WithEvents FindOnMapsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents lblDoubleClick As System.Windows.Forms.Label
    Friend WithEvents chkAutoLocate As System.Windows.Forms.CheckBox
    Friend WithEvents SelectHighlightedToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents UnselectHighlightedToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ColorDialog1 As System.Windows.Forms.ColorDialog
    Friend WithEvents cmdRefresh As System.Windows.Forms.Button
    Friend WithEvents OpenLinkToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ShowPropertiesToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents cmnObjSendPositionOkMap As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cmnObjSendPositionWeb As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator4 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents SetDescriptionToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents wptIndexFilDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents wptIndexWptDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents wptImageDataGridViewImageColumn As System.Windows.Forms.DataGridViewImageColumn
    Friend WithEvents wptNameDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents wptSelectedDataGridViewCheckBoxColumn As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents wptDescriptionDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents wptCommentDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents wptSourceDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents wptLinkDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents wptSymbolDataGridViewTextBoxColumn As WinForm.DataGridViewCustomComboColumn

    ''' <summary>
    ''' Starts as "Name", so the waypoint list has a defined sort key before any other value is
    ''' assigned.
    ''' </summary>
    Private cSortWaypoints As String = "Name"
    Friend mGpxs As AppPub.gpxFiles
    Friend mDatumMet As datumType
    Friend mProjectionMet As XsdMap.projectionType
    ''' <summary>
    ''' Starts True while the modified flag below starts False, so a freshly built form reports no
    ''' pending GPX changes.
    ''' </summary>
    Friend mChoose As Boolean = True
    Friend mFlModGpx As Boolean = False
    ''' <summary>
    ''' The file and waypoint indices start at -1, a position no zero-based list can hold, so no
    ''' entry is referenced until they are set.
    ''' </summary>
    Friend mIndexFil As Integer = -1
    Friend mIndexWpt As Integer = -1
    ''' <summary>
    ''' Both talker objects are created during field initialization, before the constructor body
    ''' runs, and WithEvents lets their events be handled in this class.
    ''' </summary>
    Private WithEvents mTalker As New Talker
    Private WithEvents mTalkerApi As New TalkerApi
    ''' <summary>
    ''' Kept separate from the public file and waypoint indices so a distance reference point can
    ''' differ from the current waypoint; both also start at -1.
    ''' </summary>
    Private mDistIndexFil As Integer = -1
    Private mDistIndexWpt As Integer = -1
    Private mShortDistanceScale As Double


    ''' <summary>
    ''' InitializeComponent has to run first, since the resize and theme calls walk controls it
    ''' creates; calling them earlier would find an empty form.
    ''' </summary>
    Sub New()

        ' This call is required by the designer.
        InitializeComponent()
        'Stretch form
        Call ResizeFormResolution(Me, 100)
        'Theme
        Call LoadTheme(Me, gPreferences.general.theme)
    End Sub

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Components are released only on an explicit dispose and only if the designer created a
        ' container; a finalizer call passes False and skips this block.
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        ' The base DockContent is always given the chance to release its own resources, whichever
        ' path was taken above.
        MyBase.Dispose(disposing)
    End Sub

End Class
