Imports System.Math
Imports System.Drawing
Imports System.Drawing.Drawing2D

Imports Microsoft.VisualBasic.FileIO
Imports Cartography.UtilityCart
Imports Cartography.Constants
Imports Cartography.GdalUtil
Imports Cartography.XsdMap
Imports Cartography.XsdImages
Imports Cartography.XsdDatums
Imports Cartography.Utm
Imports Cartography.MapGrid
Imports Cartography.Images

Imports WinForm.Utility
Imports WinForm.Constants
Imports WinForm.Symbols
Imports ApplicationDir

Imports WeifenLuo.WinFormsUI.Docking
Imports Microsoft.VisualBasic

Imports System.Windows.Forms

Imports System.Resources


Namespace OkMap
Partial Friend Class frmMdiUtMapTiling

#Region "Costants"
    ''' <summary>
    ''' The constants are Double, so multiplying or dividing by this stays fractional; two steps
    ''' give 1.2 × 1.2 = 1.44.
    ''' </summary>
    Private Const cMapZoomFactorStep As Double = 1.2
    ''' <summary>
    ''' Together with cZoomFactorMax, this spans seven powers of ten, since 1000 / 0.0001 =
    ''' 10,000,000.
    ''' </summary>
    Private Const cZoomFactorMin As Double = 0.0001
    Private Const cZoomFactorMax As Double = 1000
    Private Const cZoomMaxWidthHeight As Integer = 100000
    Private Const cStepMapMove As Integer = 50
    Private Const cMarginMove As Integer = 20
    ''' <summary>
    ''' 4096 equals 64 × 64.
    ''' </summary>
    Private Const cMaxTiles As Integer = 4096

    ''' <summary>
    ''' Visual Basic identifiers are case-insensitive, so the differing prefix case across these
    ''' four names has no effect.
    ''' </summary>
    Private Const cJpg As String = "JPG"
    Private Const CPng As String = "PNG"
    Private Const CGif As String = "GIF"
    Private Const CBmp As String = "BMP"

#End Region

#Region "Properties"

#Region "==== intfTil ====="

    ''' <summary>
    ''' Friend makes this field reachable from the rest of the assembly, unlike the Private fields
    ''' around it.
    ''' </summary>
    Friend mMapFilename As String

    Private mMap As Cartography.XsdMap.map

    Private mMapDatum As datumType
    Private mMapAltDatum As datumType

    Private mFileNameMap As String
    Private mFileNameImg As String

    ''' <summary>
    ''' Until assigned, these Double fields hold 0 and these Boolean fields hold False.
    ''' </summary>
    Private mZoomFact As Double
    Private mScaleFact As Double
    Private mDrawActive As Boolean
    Private mDrawEnabled As Boolean

    ''' <summary>
    ''' A Size field starts at width 0 and height 0 until assigned.
    ''' </summary>
    Private mRastMapSizePix As Size

    Private mButton As MouseButtons
    Private mCurrentMouse As Point
    Private mCurrentCursor As Point
    Private mOldMouseMoveMap As Point
    ''' <summary>
    ''' Bitmap also holds GDI+ resources, so Dispose releases them sooner than the garbage collector
    ''' would.
    ''' </summary>
    Private mImgMove As Bitmap
    Private mAlt As Boolean
    Private mControl As Boolean

    Private mZoomArea As Rectangle

    Private mNoFireEvents As Boolean

    ''' <summary>
    ''' Pen is disposable too, like the Font and brushes below.
    ''' </summary>
    Private mGridPen As Pen
    Private mCropPen As Pen

    ''' <summary>
    ''' Font and SolidBrush hold GDI+ resources. Dispose releases them, while clearing the field
    ''' only leaves them to the garbage collector.
    ''' </summary>
    Private mFontText As Font
    Private mForeTextBrush As SolidBrush
    Private mBackTextBrush As SolidBrush
    Private mBackDisableBrush As SolidBrush

    Private mStatus As StatusType

#End Region

#Region "==== intfTilTile ====="

    Private mMapSizeTil As Size

#End Region

#Region "==== Crop ===="

    ''' <summary>
    ''' Rectangle fields start with all four members at 0.
    ''' </summary>
    Private mCropAreaRel As Rectangle
    Private mCropAreaAbs As Rectangle
    Private mFlCropArea As Boolean

#End Region

#Region "=== Root ==="

    ''' <summary>
    ''' Declared WithEvents so that Handles clauses follow whatever instance is assigned here.
    ''' Assigning a new progress form unhooks the handlers from the previous one.
    ''' </summary>
    Friend WithEvents frmShowProgressLoad As frmShowProgress
    ''' <summary>
    ''' Being its own WithEvents field, its handlers hook and unhook independently of
    ''' frmShowProgressLoad.
    ''' </summary>
    Friend WithEvents frmShowProgressSave As frmShowProgress
#End Region

#End Region

End Class
End Namespace
