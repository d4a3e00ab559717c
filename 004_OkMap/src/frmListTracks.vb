' Declares a dockable form that lists tracks and their points in two data grids, along with the
' designer-built controls, the sort orders for both lists and the state the rest of the class
' works from. The constructor runs InitializeComponent before it resizes the form for the screen
' resolution and applies the saved theme, so those steps act on a form whose controls already
' exist. Dispose releases the designer's component container and then lets the docking base class
' clean up. Most state fields are Friend, so other code in the assembly can set them on the form.
Imports WeifenLuo.WinFormsUI.Docking
Imports System.Globalization.CultureInfo
Imports Cartography
Imports Cartography.Projection
Imports Cartography.XsdMap
Imports Cartography.XsdDatums
Imports WinForm

Partial Friend Class frmListTracks
    Inherits DockContent

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Each control is declared WithEvents, so handlers in the class can attach with Handles
    ''' clauses, and assigning a new instance to one of these fields moves those handlers to the new
    ''' object.
    ''' </summary>
    Friend WithEvents grpBottom As System.Windows.Forms.GroupBox
    Friend WithEvents Dataset11 As Dataset1
    Friend WithEvents cmdApply As System.Windows.Forms.Button
    Friend WithEvents cmdCancel As System.Windows.Forms.Button
    Friend WithEvents ColorDialog1 As System.Windows.Forms.ColorDialog
    Friend WithEvents SplitContainer1 As SplitContainerPlus
    Friend WithEvents grdTracks As DataGridViewPlus
    ''' <summary>
    ''' Each binding source sits between a table of the typed dataset and a grid, and its Sort
    ''' property takes a column list in the same form as cSortTracks and cSortTrackPoints.
    ''' </summary>
    Friend WithEvents TracksBindingSource As System.Windows.Forms.BindingSource
    Friend WithEvents SymbolsBindingSource As System.Windows.Forms.BindingSource
    Friend WithEvents LineWidthBindingSource As System.Windows.Forms.BindingSource
    Friend WithEvents TrackPointsBindingSource As System.Windows.Forms.BindingSource
    Friend WithEvents grdTrackPoints As DataGridViewPlus
    Friend WithEvents ContextMenuStrip1 As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents InvertTrackToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MergeSegmentsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cmdOk As System.Windows.Forms.Button
    Friend WithEvents DuplicateTrackToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents AddToJoinTrackToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ContextMenuStrip2 As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents NewSegmentToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents DivideTrackToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents lblContextMenu As System.Windows.Forms.Label
    Friend WithEvents ToolStripSeparator5 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents DefaultGridLayoutToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents DefaultGridLayoutToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents StatisticsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator4 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents GraphsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SetDemAltitudeToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator6 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripSeparator8 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents SetDemAltitudeForSelectedToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator7 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents CopyCoordinatesToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents GridPrintToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents GridExportToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents GridExportToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents GridPrintToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SelectAllToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents UnselectAllToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator0 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents SelectAllToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents UnselectAllToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents cboColumn2 As System.Windows.Forms.ComboBox

    ''' <summary>
    ''' Tracks in the file's order, points in their segments' order (the row above a point is the
    ''' one before it, which a new point and a new segment read).
    ''' </summary>
    Private cSortTracks As String = "IndexTrk", cSortTrackPoints As String = "SegmentNumber, PointNumber"

    ''' <summary>
    ''' These fields start as Nothing, False or 0 until something assigns them, so code that reads
    ''' them must allow for those defaults.
    ''' </summary>
    Friend mGpxs As AppPub.gpxFiles
    Friend mDatumMet As XsdDatums.datumType
    Friend mProjectionMet As projectionType
    Friend mChoose As Boolean

    Friend mFlModGpx As Boolean
    Friend mIndexFil As Integer
    Friend mIndexTrk As Integer
    ''' <summary>
    ''' Unlike the fields above, this one is Private, so only this class can change it, and as a
    ''' Double it starts at 0.0.
    ''' </summary>
    Private mShortDistanceScale As Double

    ''' <summary>
    ''' gPreferences must already be loaded before this form is constructed, because the theme is
    ''' read from gPreferences.general.theme here. If it were Nothing, construction would throw.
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
        ' The Nothing check keeps Dispose from failing when no component container was ever
        ' created. The disposing flag skips managed cleanup when Dispose is reached from
        ' finalization.
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        ' The base call runs whatever the value of disposing, so the docking content always
        ' releases its own resources after the components have been handled.
        MyBase.Dispose(disposing)
    End Sub

End Class
