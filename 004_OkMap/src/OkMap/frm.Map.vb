' Declares the members of a docking map window: designer controls for the picture box, the object
' and routing context menu, and a calibration panel, plus private state for the window. That state
' covers the current operation and view, the map and image file names, the modifier-key flags, two
' step tables, the measurement totals, a fixed annotation store and the routing endpoints. The
' constructor builds the controls, and Dispose releases them before handing off to the docking
' base class.
#Region "Imports"

Option Strict On
Option Explicit On
Option Infer Off

Imports VB = Microsoft.VisualBasic
Imports System.Xml.XPath
Imports System.Security

Imports WeifenLuo.WinFormsUI.Docking

#End Region

Namespace OkMap
Partial Friend Class frmMap
    Inherits DockContent

#Region "   Members"

    Friend WithEvents OpenFileDialog1 As OpenFileDialog
    Friend WithEvents SaveFileDialog1 As SaveFileDialog
    Friend WithEvents picImage As WinForm.PictureBoxPlus
    Friend WithEvents ToolTip1 As ToolTip
    Friend WithEvents ContextMenu1 As WinForm.ContextMenuStripPlus
    Friend WithEvents cmnObjInfo As ToolStripMenuItem
    Friend WithEvents FolderBrowserDialog1 As FolderBrowserDialog
    Friend WithEvents cmnObjOpen As ToolStripMenuItem
    Friend WithEvents cmnObjSelect As ToolStripMenuItem
    Friend WithEvents cmnObjDownload As ToolStripMenuItem
    Friend WithEvents cmnObjNavigate As ToolStripMenuItem
    Friend WithEvents cmnObjectFunctions As ToolStripMenuItem
    Friend WithEvents cmnObjSimplify As ToolStripMenuItem
    Friend WithEvents cmnObjDuplicate As ToolStripMenuItem
    Friend WithEvents cmnObjInvert As ToolStripMenuItem
    Friend WithEvents cmnObjAddToJoin As ToolStripMenuItem
    Friend WithEvents cmnObjMergeSegments As ToolStripMenuItem
    Friend WithEvents cmnObjNewSegment As ToolStripMenuItem
    Friend WithEvents cmnObjDivideTrack As ToolStripMenuItem
    Friend WithEvents cmnObjSetDemAltitude As ToolStripMenuItem
    Friend WithEvents cmnCooRouting As ToolStripMenuItem
    Friend WithEvents cmnCooRoutingFromHere As ToolStripMenuItem
    Friend WithEvents cmnCooRoutingToHere As ToolStripMenuItem
    Friend WithEvents cmnCooRoutingCalculate As ToolStripMenuItem
    Friend WithEvents cmnCooRoutingReset As ToolStripMenuItem
    Friend WithEvents HelpProvider1 As HelpProvider
    Friend WithEvents pnlCalibrate As Panel
    Friend WithEvents cmdGridSetup As Button
    Friend WithEvents lblTitleCalibrate As Label
    Friend WithEvents CntCoordinate As Cartography.Coordinate
    Friend WithEvents cmdPointDown As Button
    Friend WithEvents cmdPointRight As Button
    Friend WithEvents cmdPointLeft As Button
    Friend WithEvents cmdPointUp As Button
    Friend WithEvents cmdAccept As Button
    Friend WithEvents cmdCancel As Button
    Friend WithEvents cmdSelWaypoint As Button
    Friend WithEvents lblXYcoord As Label
    Friend WithEvents lblXY As Label
    Friend WithEvents cmdRemovePoint As Button
    Friend WithEvents lblPoint As Label
    Friend WithEvents cmdAddPoint As Button
    Friend WithEvents cboPoint As ComboBox
    Friend WithEvents lblDatum As Label
    Friend WithEvents lblProjection As Label
    Friend WithEvents cmdMapSetup As Button
    Friend WithEvents lblComment As Label
    Friend WithEvents Label1 As Label
    Friend WithEvents cmnSep0 As ToolStripSeparator
    Friend WithEvents cmnSep1 As ToolStripSeparator

    ''' <summary>
    ''' A new window starts in the mode for calibrating a new raster map, with no visualization
    ''' selected.
    ''' </summary>
    Private mOperation As OperazioneType = OperazioneType.CalibrateNewRasterMap
    Private mVisualization As eVisType = eVisType.None

    Private mMapDatum As New Cartography.XsdDatums.datumType

    Private mFileNameMap As String = ""
    Private mFileNameImg As String = ""
    ''' <summary>
    ''' Starts False, so a freshly created window reports no unsaved map changes.
    ''' </summary>
    Private mFlModMap As Boolean = False
    Private mView As New ViewType
    ''' <summary>
    ''' The Control, Shift and Alt flags all start False, so no modifier is assumed held when the
    ''' window opens.
    ''' </summary>
    Private mControl As Boolean = False
    Private mShift As Boolean = False
    Private mAlt As Boolean = False
    Private mIsExpanded As Boolean = False
    ''' <summary>
    ''' Both step tables have 18 entries, so one index can pick a step from either table.
    ''' </summary>
    Private mLatLonIncrement() As Integer = {36000, 36000, 36000, 36000, 18000, 7200, 3600, 1800, 600, cGridMaxLines, 180, 120, 60, 30, 10, 5, 2, 1}
    Private mEastNorthIncrement() As Integer = {1000000, 1000000, 1000000, 1000000, 500000, 200000, 100000, 50000, 25000, 20000, 10000, 5000, 2500, 2000, 1000, 500, 200, cStepMapMove}
    Private mMapAltDatum As New Cartography.XsdDatums.datumType
    ''' <summary>
    ''' Both last-seen mouse positions start at (-1, -1) before any movement has been recorded.
    ''' </summary>
    Private mOldMouseMoveMap As New Point(-1, -1)
    Private mOldMouseMoveObj As New Point(-1, -1)
    Private mImgMove As Bitmap = Nothing
    Private mDrawActive As Boolean = False
    Private mSelAreaSpecified As Boolean = False
    Private mElevation As Double = 0
    Private mDistanceTotal As Double = 0
    Private mDistancePartial As Double = 0
    Private mAreaTotal As Double = 0

    ''' <summary>
    ''' The upper bound is 100000, so the array holds 100001 slots; the separate count starts at
    ''' zero and the current annotation at Nothing.
    ''' </summary>
    Private mAnnotations(100000) As Annotation
    Private mNumAnnotations As Integer = 0
    Private mAnnotationsCurrent As Annotation = Nothing

    ''' <summary>
    ''' Both routing endpoints stay Nothing until the user picks them from the map.
    ''' </summary>
    Private mCooRoutingFromHere As Cartography.Coordinate = Nothing
    Private mCooRoutingToHere As Cartography.Coordinate = Nothing

    ''' <summary>
    ''' The distance/azimuth attribute form is created as a field initializer, which runs before the
    ''' constructor body.
    ''' </summary>
    Dim mFrmAttribDistAzi As frmAttribDistAzi = New frmAttribDistAzi

#End Region

    ''' <summary>
    ''' Builds the controls declared above before any other use of the form.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    ''' <summary>
    ''' Child components are disposed only when disposing is True, meaning an explicit Dispose
    ''' rather than finalization; the base call runs in both cases.
    ''' </summary>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If components IsNot Nothing Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

End Class
End Namespace
