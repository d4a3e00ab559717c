Imports System.ComponentModel
Imports System.globalization
Imports System.threading
Imports Cartography.Extensions

Namespace OkMap
Partial Friend Class frmListTracks
    Inherits WeifenLuo.WinFormsUI.Docking.DockContent

    'NOTA: Richiesto da Progettazione Windows Form
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' WithEvents lets Handles clauses in any part of this partial class attach to these fields.
    ''' Assigning a new object to one of them moves its handlers to the new object. Renaming a field
    ''' breaks every Handles clause that names it.
    ''' </summary>
    Friend WithEvents grpBottom As System.Windows.Forms.GroupBox
    Friend WithEvents Dataset11 As OkMap.Dataset1
    ''' <summary>
    ''' A Button raises Click for a mouse click and also for the Space or Enter key while it has
    ''' focus, so a handler for it cannot assume the mouse was used or read the mouse position.
    ''' </summary>
    Friend WithEvents cmdApply As System.Windows.Forms.Button
    Friend WithEvents cmdCancel As System.Windows.Forms.Button
    ''' <summary>
    ''' One ColorDialog instance is reused, so its Color and CustomColors keep the last values
    ''' between openings unless code resets them first; only a DialogResult.OK from ShowDialog means
    ''' the user confirmed a new color.
    ''' </summary>
    Friend WithEvents ColorDialog1 As System.Windows.Forms.ColorDialog
    Friend WithEvents SplitContainer1 As WinForm.SplitContainerPlus
    Friend WithEvents grdTracks As WinForm.DataGridViewPlus
    ''' <summary>
    ''' A BindingSource tracks a Position and a Current item for every control bound to it, and
    ''' moving Position raises PositionChanged and CurrentChanged, so selection-driven code can
    ''' react there rather than in grid events.
    ''' </summary>
    Friend WithEvents TracksBindingSource As System.Windows.Forms.BindingSource
    Friend WithEvents SymbolsBindingSource As System.Windows.Forms.BindingSource
    Friend WithEvents LineWidthBindingSource As System.Windows.Forms.BindingSource
    Friend WithEvents TrackPointsBindingSource As System.Windows.Forms.BindingSource
    Friend WithEvents grdTrackPoints As WinForm.DataGridViewPlus
    ''' <summary>
    ''' A ContextMenuStrip appears only when assigned to a control's ContextMenuStrip property or
    ''' shown with Show; its Opening event passes a CancelEventArgs, and setting Cancel to True
    ''' keeps the menu closed.
    ''' </summary>
    Friend WithEvents ContextMenuStrip1 As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents InvertTrackToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MergeSegmentsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    ''' <summary>
    ''' If this button's DialogResult property is set and the form was shown modally, a click sets
    ''' the form's DialogResult and closes it once the Click handlers have run.
    ''' </summary>
    Friend WithEvents cmdOk As System.Windows.Forms.Button
    Friend WithEvents CopyTrackToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents AddToJoinTrackToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    ''' <summary>
    ''' A separate strip object with its own Items collection, so items placed on it are not shared
    ''' with ContextMenuStrip1 and must be enabled, hidden or checked on their own.
    ''' </summary>
    Friend WithEvents ContextMenuStrip2 As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents NewSegmentToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents DivideTrackToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents lblContextMenu As System.Windows.Forms.Label
    Friend WithEvents ToolStripSeparator5 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents DefaultGridLayoutToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    ''' <summary>
    ''' A ToolStripItem can belong to only one ToolStrip at a time, and adding it to a second one
    ''' removes it from the first, so a command offered on two menus needs two item objects such as
    ''' this one and DefaultGridLayoutToolStripMenuItem.
    ''' </summary>
    Friend WithEvents DefaultGridLayoutToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents StatisticsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator4 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents GraphsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SetDemAltitudeToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SetDemAltitudeForSelectedToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SetDemAltitudeToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator6 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripSeparator8 As System.Windows.Forms.ToolStripSeparator
    ''' <summary>
    ''' Kept apart from SetDemAltitudeForSelectedToolStripMenuItem under the same one-owner rule, so
    ''' setting Enabled or Visible on one of the two leaves the other unchanged.
    ''' </summary>
    Friend WithEvents SetDemAltitudeForSelectedToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator7 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents CopyCoordinatesToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SimplifyTrackToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents GridPrintToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents GridExportToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents GridExportToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents GridPrintToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SelectAllToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents UnselectAllToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator0 As System.Windows.Forms.ToolStripSeparator
    ''' <summary>
    ''' Separate from SelectAllToolStripMenuItem, so both must be updated whenever their state
    ''' should match, and a handler listed for only one of them does not run for the other.
    ''' </summary>
    Friend WithEvents SelectAllToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents UnselectAllToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator3 As System.Windows.Forms.ToolStripSeparator
    ''' <summary>
    ''' SelectedIndex is -1 while nothing is chosen, so code reading it must cope with that value,
    ''' and SelectedIndexChanged also fires when code changes the selection, not only when the user
    ''' does.
    ''' </summary>
    Friend WithEvents cboColumn2 As System.Windows.Forms.ComboBox
    ''' <summary>
    ''' TextChanged fires on every keystroke and whenever code assigns Text, so a handler on it runs
    ''' once per character typed, for example five times while entering a five-letter word.
    ''' </summary>
    Friend WithEvents txtFilter2 As System.Windows.Forms.TextBox
    Friend WithEvents cboColumn1 As System.Windows.Forms.ComboBox
    Friend WithEvents lblFilter1 As System.Windows.Forms.Label
    Friend WithEvents txtFilter1 As System.Windows.Forms.TextBox
    Friend WithEvents FindOnMapsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents lblDoubleClick As System.Windows.Forms.Label
    Friend WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents SetTravelTimeToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SetTravelTimeForSelectedToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    ''' <summary>
    ''' CheckedChanged fires when code sets Checked as well as on a user click, and only when the
    ''' value really changes, so assigning the current value again raises nothing.
    ''' </summary>
    Friend WithEvents chkAutoLocate As System.Windows.Forms.CheckBox
    ''' <summary>
    ''' The same OpenFileDialog instance keeps FileName, InitialDirectory, Filter and FilterIndex
    ''' between calls, so each ShowDialog starts from the previous choice unless code resets those
    ''' properties; only DialogResult.OK means a file was picked.
    ''' </summary>
    Friend WithEvents OpenFileDialog1 As System.Windows.Forms.OpenFileDialog
    ''' <summary>
    ''' A BindingSource keeps its own Position and Current, so this one moves independently of
    ''' LineWidthBindingSource even when both wrap the same underlying list.
    ''' </summary>
    Friend WithEvents BearingLineWidthBindingSource As System.Windows.Forms.BindingSource
    Friend WithEvents SelectHighlightedToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents UnselectHighlightedToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SelectHighlightedToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents UnselectHighlightedToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SmoothingTrackToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SmoothingTrackAltitudeToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    ''' <summary>
    ''' Declaration order here has no effect on the grid layout. The order the user sees comes from
    ''' each grid's Columns collection and each column's DisplayIndex.
    ''' </summary>
    Friend WithEvents trkIndexFilDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents trkIndexTrkDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents trkNameDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    ''' <summary>
    ''' A checkbox cell's new value is not committed until the cell leaves edit mode or CommitEdit
    ''' is called, so code reacting to a click sees the old value unless it commits first.
    ''' </summary>
    Friend WithEvents trkSelectedDataGridViewCheckBoxColumn As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents trkCommentDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents trkDescriptionDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents trkSourceDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents trkLinkDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents trkTypeDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents trkNumberDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents trkShapeVisDataGridViewCheckBoxColumn As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents trkLabelVisDataGridViewCheckBoxColumn As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents trkPositionVisDataGridViewCheckBoxColumn As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents trkProxCircleVisDataGridViewCheckBoxColumn As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents trkBandVisDataGridViewCheckBoxColumn As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents trkBearingLineVisDataGridViewCheckBoxColumn As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents trkColorDataGridViewTextBoxColumn As WinForm.DataGridViewCustomComboColumn
    ''' <summary>
    ''' Every value in a DataGridViewComboBoxColumn cell must match an entry of the column's Items
    ''' or DataSource (through ValueMember when set); an unmatched value raises the grid's DataError
    ''' event when the cell is formatted or edited.
    ''' </summary>
    Friend WithEvents trkLWidthDataGridViewComboBoxColumn As System.Windows.Forms.DataGridViewComboBoxColumn
    Friend WithEvents trkEndPosBitmapDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents trkEndPosBitmapDataGridViewImageColumn As WinForm.DataGridViewCustomImageComboColumn
    Friend WithEvents trkFontFamilyDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents trkFontSizeDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents trkFontBoldDataGridViewCheckBoxColumn As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents trkFontItalicDataGridViewCheckBoxColumn As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents trkFontColorDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents trkFontDataGridViewTextBoxColumn As WinForm.DataGridViewCustomComboColumn
    Friend WithEvents trkProxCircleColorDataGridViewTextBoxColumn As WinForm.DataGridViewCustomComboColumn
    Friend WithEvents trkProxCircleOpacityDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents trkProxCircleWidthDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents trkBandColorDataGridViewTextBoxColumn As WinForm.DataGridViewCustomComboColumn
    Friend WithEvents trkBandOpacityDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents trkBandWidthDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents trkBearingLineColorDataGridViewTextBoxColumn As WinForm.DataGridViewCustomComboColumn
    ''' <summary>
    ''' The same matching rule as for trkLWidthDataGridViewComboBoxColumn applies, so a stored width
    ''' missing from this column's list raises DataError for that cell.
    ''' </summary>
    Friend WithEvents trkBearingLineWidthDataGridViewComboBoxColumn As System.Windows.Forms.DataGridViewComboBoxColumn
    Friend WithEvents trkNumSegsDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents trkNumPointsDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents AdjustAltitudeToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents AdjustTimeToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cmdRefresh As System.Windows.Forms.Button
    Friend WithEvents trkpntIndexFilDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents trkpntIndexTrkDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents trkpntSegmentNumberDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents trkpntPointNumberDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents trkpntNameDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents trkpntSelectedDataGridViewCheckBoxColumn As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents trkpntCommentDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents trkpntDescriptionDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents trkpntSourceDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents trkpntLinkDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents trkpntSymbolDataGridViewTextBoxColumn As WinForm.DataGridViewCustomComboColumn
    Friend WithEvents trkpntTypeDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    ''' <summary>
    ''' Unless the column's cell style sets Format and FormatProvider, a numeric value is shown and
    ''' parsed with the current culture, so the decimal separator can be a comma on one machine and
    ''' a point on another.
    ''' </summary>
    Friend WithEvents trkpntLongitudeRadDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents trkpntLatitudeRadDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents trkpntCoordinatesDataGridViewCustomComboColumn As WinForm.DataGridViewCustomComboColumn
    Friend WithEvents trkpntElevationDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    ''' <summary>
    ''' Date and time values follow the same culture rule: without an explicit Format, the display
    ''' order and separators come from the current culture, and typed text is parsed by those same
    ''' rules.
    ''' </summary>
    Friend WithEvents trkpntDatetimeDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents trkpntMagVarDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents trkpntGeoidHeightDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents trkpntFixDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents trkpntSatDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents trkpntHDopDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents trkpntVDopDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents trkpntPDopDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents trkpntAgeofDgpsDataDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents trkpntDgpsIdDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ExportDataToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    ''' <summary>
    ''' Like the other dialogs here, one FontDialog instance keeps its Font and Color from the
    ''' previous opening, and only DialogResult.OK from ShowDialog means the user accepted a font.
    ''' </summary>
    Friend WithEvents FontDialog1 As System.Windows.Forms.FontDialog

    ''' <summary>
    ''' Both sort strings are Nothing until assigned, so any code that reads them before the first
    ''' assignment must handle Nothing.
    ''' </summary>
    Private cSortTracks As String
    ''' <summary>
    ''' Separate from cSortTracks, so assigning one leaves the other as it was; a String assignment
    ''' replaces the whole value rather than changing it in place.
    ''' </summary>
    Private cSortTrackPoints As String

    ''' <summary>
    ''' These are Friend so the code that opens the form can set them before showing it. Until then
    ''' they are Nothing.
    ''' </summary>
    Friend mGpxs As AppPub.gpxFiles
    ''' <summary>
    ''' As Friend fields, this and mProjectionAlt can be replaced by any code in the assembly at any
    ''' time, so a value read while the form loads may differ from one read later.
    ''' </summary>
    Friend mDatumAlt As Cartography.XsdDatums.datumType
    Friend mProjectionAlt As Cartography.XsdMap.projType

    ''' <summary>
    ''' Both flags start as False and can be read or set from outside the form.
    ''' </summary>
    Friend mChoose As Boolean
    ''' <summary>
    ''' A plain Boolean field rather than a property, so setting it raises no event and runs no
    ''' code; anything that depends on it has to read it again at the moment it needs the value.
    ''' </summary>
    Friend mFlModGpx As Boolean
    ''' <summary>
    ''' Both indexes start at 0 until assigned, so an unassigned value reads the same as an explicit
    ''' 0.
    ''' </summary>
    Friend mIndexFil As Integer
    ''' <summary>
    ''' Integer arithmetic on these indexes raises OverflowException beyond 2147483647 or below
    ''' -2147483648, unless the project turns off integer overflow checks.
    ''' </summary>
    Friend mIndexTrk As Integer
    ''' <summary>
    ''' This starts at 0.0. Dividing a Double by zero gives Infinity or NaN instead of raising an
    ''' exception, so a zero value here does not surface as an error at the point of use.
    ''' </summary>
    Private mShortDistanceScale As Double

End Class
End Namespace
