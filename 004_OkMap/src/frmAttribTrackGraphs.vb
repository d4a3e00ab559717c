Imports System.ComponentModel
Imports Cartography.XsdGpx
Imports WinForm

''' <inheritdoc />
''' <summary> This class shows or exports graphs of attributes related to one track in a gpx file. </summary>
Partial Friend Class frmAttribTrackGraphs
    Inherits WeifenLuo.WinFormsUI.Docking.DockContent

    'Richiesto da Progettazione Windows Form
    Private components As IContainer

    ''' <summary>
    ''' Designer-created controls; WithEvents lets their events be bound with Handles clauses.
    ''' </summary>
    Friend WithEvents cmdCopyToClipboard As Button
    Friend WithEvents chkShowPoints As CheckBox
    Friend WithEvents ContextMenuStrip1 As ContextMenuStrip
    Friend WithEvents cmnCooMapsFind As ToolStripMenuItem
    Friend WithEvents chkSpline As CheckBox
    Friend WithEvents grpOptions As GroupBox
    Friend WithEvents trkZoomX As TrackBar
    Friend WithEvents pnlGraph As Panel
    Friend WithEvents graGraph As LineGraph
    Friend WithEvents cmdRefresh As Button
    Friend WithEvents grpBottom As GroupBox
    Friend WithEvents chkIgnoreGpsErrors As CheckBox
    Friend WithEvents chkShowSegments As CheckBox
    Friend WithEvents chkShowToponyms As CheckBox
    Friend WithEvents chkShowWaypoints As CheckBox
    Friend WithEvents chkShowDemData As CheckBox
    Friend WithEvents grpXYAxis As GroupBox
    Friend WithEvents btnStatistics As Button
    Friend WithEvents chkSmoothing As CheckBox

    Private Const cTitleMaxLen As Integer = 80 ' Caratteri max dei titoli tracce aperti nel menu Finestra
    ''' <summary>
    ''' Friend so other code in the assembly can set the track whose attributes this window graphs.
    ''' </summary>
    Friend mTrk As trkType
    Private mRefreshActive As Boolean = False ' Serve ad evitare che una modifica ad un controllo scateni mille eventi che sovraccaricheranno le risorse
    Private mFlLoad As Boolean = True 'Serve ad evitare che il form venga ridimensionato al primo caricamento
    ''' <summary>
    ''' WithEvents lets a Handles clause bind to its Tick; it ticks every 200 ms once started.
    ''' </summary>
    Private WithEvents resizeTimer As Timer = New Timer With {.Interval = 200}
    Private mTrkComputeData As FunctionsGpx.TrkComputeDataType
    ''' <summary>
    ''' -1 lies outside any zero-based index, so it marks that no segment has been chosen yet.
    ''' </summary>
    Private mSeg As Integer = -1
    ''' <summary>
    ''' Same -1 convention as mSeg, here for the point.
    ''' </summary>
    Private mPnt As Integer = -1
    Private mCurrentMouse As Point
    Private mCurrentCursor As Point

    Public Sub New()
        ' Chiamata richiesta alla finestra di progettazione.
        InitializeComponent()

        ' Aggiungere le eventuali istruzioni di inizializzazione dopo la chiamata a InitializeComponent().
        WinForm.FunctionsResolution.ResizeFormResolution(Me, 100)
        ' Both calls take Me and work on its controls, so they must follow InitializeComponent,
        ' which creates them.
        WinForm.FunctionsTheme.LoadTheme(Me, App.gPreferences.general.theme)
    End Sub

    'Form sovrascrive il metodo Dispose per pulire l'elenco dei componenti.
    <DebuggerNonUserCode()>
    Protected Overrides Sub Dispose(disposing As Boolean)
        ' components stays Nothing when the designer adds no component, so it is checked first. It
        ' is disposed only when disposing is True, because that is the only time managed objects
        ' may still be touched.
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        ' The base call runs even when components is Nothing, so DockContent always releases its
        ' own resources.
        MyBase.Dispose(disposing)
    End Sub

End Class
