' Declares the constants and instance fields of frmMap, a dockable window that derives from
' DockContent: limits and steps for zoom, scale and panning, grid and annotation caps, label
' offsets, pen widths and image format tags, plus the state its handlers share. No methods appear
' here, so every field below is read and written by other parts of the partial class. Friend
' members are reachable from anywhere in the assembly, while Private ones stay inside the class.
' Importing System.Math and the CallType enum lets their members be written without a prefix.
Imports Cartography
Imports Cartography.FunctionsCoord
Imports System.Math
Imports System.Security.Cryptography
Imports Cartography.XsdMap
Imports Microsoft.VisualBasic.FileIO
Imports System.Drawing.Imaging
Imports Microsoft.Win32
Imports OzfDecodedImage
Imports Microsoft.VisualBasic.CallType
Imports System.Runtime.InteropServices
Imports WikilocWebInterface
Imports Cartography.XsdDatums
Imports Cartography.XsdProjectionPresets
Imports Newtonsoft.Json
Imports ImgFreeimage
Imports System.Device.Location
Imports Microsoft.Web.WebView2.Core
Imports System.Drawing.Text

Partial Public Class frmMap
    Inherits WeifenLuo.WinFormsUI.Docking.DockContent

    'Requerido por el Diseñador de Windows Forms

#Region "Dichiarazioni"

#Region "Costanti"

    ''' <summary>
    ''' Both step constants are 1.2, so n consecutive steps multiply by 1.2^n: five steps give about
    ''' 2.49 and ten give about 6.19.
    ''' </summary>
    Private Const cMapZoomFactorStep As Double = 1.2
    Private Const cMapScaleFactorStep As Double = 1.2

    ''' <summary>
    ''' The zoom bounds span a ratio of 10^7, which at 1.2 per step is ln(1e7)/ln(1.2), about 88
    ''' steps from minimum to maximum. The scale bounds span 10^9, about 114 steps.
    ''' </summary>
    Private Const cZoomFactorMin As Double = 0.0001
    Private Const cZoomFactorMax As Double = 1000.0
    Private Const cScaleFactorMin As Double = 0.001
    Private Const cScaleFactorMax As Double = 1000000.0

    Private Const cZoomMaxWidthHeight As Integer = 150000

    ''' <summary>
    ''' The larger move step, 500, is five times the normal step of 100.
    ''' </summary>
    Private Const cStepMapMove As Integer = 100
    Private Const cStepMapMoveShift As Integer = 500
    Private Const cMarginMove As Integer = 20

    Private Const cGridMaxLines As Integer = 300

    Private Const cMaxContextSubItem As Integer = 16
    Private Const cMaxAnnotations As Integer = 50000

    ''' <summary>
    ''' The three routing names differ only in the suffix Start, Inter or End, so an exact string
    ''' comparison tells them apart.
    ''' </summary>
    Private Const cAnnNameRoutingStart As String = "RoutingStart"
    Private Const cAnnNameRoutingInter As String = "RoutingInter"
    Private Const cAnnNameRoutingEnd As String = "RoutingEnd"

    Private Const cClusterWpt As String = "wpt"
    Private Const cClusterPho As String = "pho"

    Private Const cMaxLenComment As Integer = 15
    ''' <summary>
    ''' In System.Drawing coordinates y grows downward. Added to a point's y, the negative offsets
    ''' below (-12, -6, -20) place text above that point, and the positive 6 used for tracks places
    ''' it below.
    ''' </summary>
    Private Const cPosImageXIncrNor As Integer = 30
    Private Const cPosImageYIncrNor As Integer = 10
    Private Const cPosLabelXIncrMap As Integer = 3
    Private Const cPosLabelYIncrMap As Integer = 3
    Private Const cPosLabelXIncrGpx As Integer = 3
    Private Const cPosLabelYIncrGpx As Integer = 3
    Private Const cPosLabelXIncrDem As Integer = 3
    Private Const cPosLabelYIncrDem As Integer = -12
    Private Const cPosLabelXIncrVct As Integer = 10
    Private Const cPosLabelYIncrVct As Integer = -6
    Private Const cPosLabelXIncrWpt As Integer = 10
    Private Const cPosLabelYIncrWpt As Integer = -6
    Private Const cPosLabelXIncrRte As Integer = 10
    Private Const cPosLabelYIncrRte As Integer = -20
    Private Const cPosLabelXIncrTrk As Integer = 10
    Private Const cPosLabelYIncrTrk As Integer = 6
    Private Const cPosLabelXIncrTop As Integer = 0
    Private Const cPosLabelYIncrTop As Integer = -6
    Private Const cPosLabelXIncrDst As Integer = 0
    Private Const cPosLabelYIncrDst As Integer = -6
    Private Const cPosLabelXIncrAre As Integer = 0
    Private Const cPosLabelYIncrAre As Integer = -6
    Private Const cPenWidthSelectedIncr As Single = 2.0F
    Private Const cPenWidthMouse As Single = 4.0F

    Private Const cMarginSelObj As Integer = 2
    Private Const cPenWidthSelRect As Integer = 2
    Private Const cPenWidthIncrSelObj As Integer = 2
    Private Const cSizePointIncr As Integer = 2

    Private Const cTooltipPhotoWidth As Integer = 160
    Private Const cPhotoMargin As Integer = 5

    Private Const cPanel2 As Integer = 333

    ''' <summary>
    ''' 4096 equals 64 times 64, so a square block of tiles stays within this limit only up to 64
    ''' tiles per side.
    ''' </summary>
    Private Const cMaxTiles As Integer = 4096

    Private Const cJpg As String = "JPG"
    Private Const cPng As String = "PNG"
    Private Const cGif As String = "GIF"
    Private Const cBmp As String = "BMP"

#End Region

#Region "Enumerazioni"

#End Region

#Region "Variabili Pubbliche"

    Friend mOperation As App.OperazioneType
    Friend mFileName As String
    Friend mWebMapCenterRad As GeoCoordRad
    Friend mWebMapZoomNum As Integer
    Friend mWebMapLoadMaps As List(Of App.LoadMapType)
    Friend mVisualization As App.eVisType
    Friend mMap As Cartography.XsdMap.map
    Friend mMapDatum As XsdDatums.datumType
    Friend mFileNameMap As String
    Friend mFileNameImg As String
    ''' <summary>
    ''' The web map's center and four corners are kept as ten separate longitude and latitude
    ''' doubles, alongside the integer zoom in mWebMapZoom.
    ''' </summary>
    Friend mWebMapClon As Double
    Friend mWebMapClat As Double
    Friend mWebMapNWlon As Double
    Friend mWebMapNWlat As Double
    Friend mWebMapNElon As Double
    Friend mWebMapNElat As Double
    Friend mWebMapSElon As Double
    Friend mWebMapSElat As Double
    Friend mWebMapSWlon As Double
    Friend mWebMapSWlat As Double
    Friend mWebMapZoom As Integer

    ''' <summary>
    ''' mControl, mShift and mAlt are plain Booleans: they hold whatever was last stored and do not
    ''' follow the keyboard by themselves.
    ''' </summary>
    Friend mFlModMap As Boolean
    Friend mView As App.ViewType
    Friend mControl As Boolean
    Friend mShift As Boolean
    Friend mAlt As Boolean
    Friend mIsExpanded As Boolean

#End Region

#Region "Variabili Private"

    Private mWebViewInitialized As Boolean
    Private mHtmlFile As String
    Private mWebMapProj As XsdProjectionPresets.projectionPresetType
    Private mWebMapHtmlText As String
    Private mWebMapScaleFactX As Double
    Private mWebMapScaleFactY As Double

    ''' <summary>
    ''' Declared without bounds, both arrays are Nothing until assigned, so indexing them earlier
    ''' throws NullReferenceException.
    ''' </summary>
    Private mLatLonIncrement() As Integer
    Private mEastNorthIncrement() As Integer
    Private mFormText As String
    Private mOldMap As Cartography.XsdMap.map
    Private mOldDatum As XsdDatums.datumType
    Private mOldProjection As XsdMap.projectionType

    ''' <summary>
    ''' Both factors start at 0.0, below cZoomFactorMin and cScaleFactorMin. Dividing by either
    ''' before it is set yields Infinity rather than an exception.
    ''' </summary>
    Private mZoomFact As Double
    Private mScaleFact As Double
    Private mRotation As Double
    Private mVectMinMaxXY As App.MinMaxXYType
    Private mVectMapSize As CartMeters
    Private mVectShift As CartMeters
    Private mVectMapSizePix As Size
    Private mVectMapScrollPix As Point
    Private mRastMapSizePix As Size

    Private mCurrentMouse As Point ' in coordinate screen
    Private mCurrentCursor As Point ' in coordinate mappa
    Private mOldMouseMoveMap As Point
    Private mOldMouseMoveObj As Point
    Private mImgMove As Bitmap
    Private mDrawActive As Boolean
    Private mZoomArea As Rectangle
    Private mSelArea As Rectangle
    Private mSelAreaSpecified As Boolean

    Private mElevation As Double
    ''' <summary>
    ''' These lists, like the annotation lists below, start as Nothing and need a New before Add or
    ''' Count.
    ''' </summary>
    Private mDistPoints As List(Of DistPoint)
    Private mDistSegments As List(Of DistPoint)
    Private mDistanceTotal As Double
    Private mDistancePartial As Double
    Private mAreaPoints As List(Of AreaPoint)
    Private mAreaTotal As Double
    Private mDefZoneUTM As String
    ''' <summary>
    ''' A Char field defaults to Chr(0) until a zone letter is stored.
    ''' </summary>
    Private mDefNSUTM As Char

    ''' <summary>
    ''' Seven Bitmap fields, each IDisposable and Nothing until assigned. Replacing one without
    ''' calling Dispose leaves its GDI+ memory to the finalizer.
    ''' </summary>
    Private mBmpGrd As Bitmap
    Private mBmpVct As Bitmap
    Private mBmpTop As Bitmap
    Private mBmpPho As Bitmap
    Private mBmpNav As Bitmap
    Private mBmpGpx As Bitmap
    Private mBmpOts As Bitmap

    Private mAnnotations As List(Of Annotation)
    Private mAnnotationsCurrent As List(Of Annotation)
    ''' <summary>The objects the open context menu was built for (ContextMenu_Opened).</summary>
    Private mAnnotationsMenu As List(Of Annotation)
    Private mIndAnnCur As Integer

    Private mSelModifyObj As App.SelModifyObjType

    Private mPrintSaveSize As Size
    Private mPrintSaveZoomFact As Double
    Private mPrintSavePan As Point
    Private mMapSize As Size
    Private mPageBounds As Rectangle
    Private mPagesTot As Integer
    Private mPageNo As Integer

    Private mFrmAttribDistAzi As frmAttribDistAzi
    Private mFrmImportVectShape As frmSelectVectShapeMap
    Private mFrmListVectThemes As frmListVectThemes
    ''' <summary>
    ''' WithEvents makes Handles clauses bind to whatever form is assigned here. Assigning a new
    ''' instance detaches the old one's handlers and attaches the new one's, and setting Nothing
    ''' detaches them.
    ''' </summary>
    Friend WithEvents frmShowProgressTiles As frmShowProgressStop
    Friend WithEvents frmShowProgressDem As frmShowProgressDem
    Friend WithEvents frmAttribMapIcon As frmAttribMapIcon
    Friend WithEvents frmAttribMapComment As frmAttribMapComment
    Friend WithEvents frmAttribVectShape As frmAttribVectShape
    Friend WithEvents frmAttribVectPie As frmAttribVectPie
    Friend WithEvents frmAttribTrack As frmAttribTrack
    Friend WithEvents frmAttribTrackPoint As frmAttribTrackPoint
    Friend WithEvents frmAttribToponym As frmAttribToponym
    ' A photo's Modify opens the selected-photos dialog: it has the photo's fields.
    Friend WithEvents frmAttribPhoto As frmAttribSelPhoto
    Private mCurEraser As Cursor
    Private mCurMove As Cursor
    Private mCurDrag As Cursor

    Friend WithEvents mTalker As Talker
    Friend WithEvents mTalkerApi As TalkerApi
    ''' <summary>
    ''' A BitArray field starts as Nothing, so its length is fixed only when it is created.
    ''' </summary>
    Private mTilesSelected As BitArray

    ''' <summary>
    ''' Defaults to MouseButtons.None until a button is stored.
    ''' </summary>
    Private mButton As MouseButtons
    ''' <summary>
    ''' Starts False, so events fire until a handler sets it.
    ''' </summary>
    Private mNoFireEvents As Boolean

    Private mGridPen As Pen

    Private mCropPen As Pen

    Private mFontText As Font
    Private mForeTextBrush As SolidBrush
    Private mBackTextBrush As SolidBrush
    Private mBackDisableBrush As SolidBrush

    Private mMapSizeTil As Size

    ''' <summary>
    ''' Both rectangles default to Rectangle.Empty, all zeros, until mFlCropArea and the crop
    ''' handlers fill them.
    ''' </summary>
    Private mCropAreaRel As Rectangle
    Private mCropAreaAbs As Rectangle
    Private mFlCropArea As Boolean

#End Region

#End Region

End Class
