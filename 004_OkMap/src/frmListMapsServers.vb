' A dockable panel that shows map servers in a grid bound to a typed dataset through a binding
' source, with two column-and-text filter pairs, a context menu and Ok, Apply, Cancel and Refresh
' buttons. The constructor builds the controls, scales them to the screen and applies the user's
' theme, in that order.
Imports System.ComponentModel
Imports WeifenLuo.WinFormsUI.Docking
Imports WeifenLuo.WinFormsUI
Imports WinForm

Partial Friend Class frmListMapsServers
    Inherits DockContent

    'Richiesto da Progettazione Windows Form
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Each control is declared WithEvents so that Handles clauses elsewhere in the class can
    ''' attach to it once InitializeComponent assigns it.
    ''' </summary>
    Friend WithEvents grpBottom As System.Windows.Forms.GroupBox
    Friend WithEvents Dataset11 As Dataset1
    Friend WithEvents cmdApply As System.Windows.Forms.Button
    Friend WithEvents cmdCancel As System.Windows.Forms.Button
    Friend WithEvents MapsServersBindingSource As System.Windows.Forms.BindingSource
    Friend WithEvents ContextMenuStrip3 As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents grdMapsServers As DataGridViewPlus
    Friend WithEvents cmdOk As System.Windows.Forms.Button
    Friend WithEvents DefaultGridLayoutToolStripMenuItem3 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents lblContextMenu As System.Windows.Forms.Label
    Friend WithEvents GridPrintToolStripMenuItem3 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents GridExportToolStripMenuItem3 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cboColumn2 As System.Windows.Forms.ComboBox
    Friend WithEvents txtFilter2 As System.Windows.Forms.TextBox
    Friend WithEvents cboColumn1 As System.Windows.Forms.ComboBox
    Friend WithEvents lblFilter1 As System.Windows.Forms.Label
    Friend WithEvents txtFilter1 As System.Windows.Forms.TextBox
    Friend WithEvents cmdRefresh As Button
    Friend WithEvents ToolStripMenuItem1 As ToolStripSeparator
    Friend WithEvents DuplicateToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents msvShowMapDataGridViewButtonColumn As DataGridViewButtonColumn
    Friend WithEvents msvShowCapabilitiesDataGridViewButtonColumn As DataGridViewButtonColumn
    Friend WithEvents msvGroupDataGridViewTextBoxColumn As DataGridViewTextBoxColumn
    Friend WithEvents msvNameDataGridViewTextBoxColumn As DataGridViewTextBoxColumn
    Friend WithEvents msvTypeDataGridViewComboBoxColumn As DataGridViewComboBoxColumn
    Friend WithEvents msvUrlDataGridViewTextBoxColumn As DataGridViewTextBoxColumn
    Friend WithEvents msvCoordinatesDataGridViewCustomComboColumn As WinForm.DataGridViewCustomComboColumn
    Friend WithEvents msvLongitudeRadDataGridViewTextBoxColumn As DataGridViewTextBoxColumn
    Friend WithEvents msvLatitudeRadDataGridViewTextBoxColumn As DataGridViewTextBoxColumn
    Friend WithEvents msvApiKeyRequiredDataGridViewCheckBoxColumn As DataGridViewCheckBoxColumn

    ''' <summary>
    ''' Default sort orders held per form instance, given as comma-separated column lists; "Group,
    ''' Name" orders by group and then by name within a group.
    ''' </summary>
    Dim cSortHead As String = "Code"
    Dim cSortBody As String = "Code"
    Dim cSortMapsServers As String = "Group, Name"

    Friend mMapsServers As XsdMapsServers.mapsServers
    Friend mDatumMet As Cartography.XsdDatums.datumType
    Friend mProjectionMet As Cartography.XsdMap.projectionType
    Friend mChoose As Boolean = True
    Friend mOnlyCanSave As Boolean = False
    Friend mWebMapName As String = ""

    Public Sub New()
        InitializeComponent()
        ' Scaling must come after InitializeComponent, because it works on controls that have to
        ' exist already.
        FunctionsResolution.ResizeFormResolution(Me, 100)
        ' The theme is read from the global preferences, so App.gPreferences must be loaded before
        ' this form is constructed.
        FunctionsTheme.LoadTheme(Me, App.gPreferences.general.theme)
    End Sub

    'Form esegue l'override del metodo Dispose per pulire l'elenco dei componenti.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Owned components are released only on an explicit Dispose (disposing True), never from
        ' the finalizer; components stays Nothing when the designer added none.
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        ' The base call runs in both cases, so DockContent always cleans up its own state.
        MyBase.Dispose(disposing)
    End Sub

End Class
