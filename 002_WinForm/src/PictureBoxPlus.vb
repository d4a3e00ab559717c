' A PictureBox that shows one large image, either a raster decoded with FreeImage or an ECW file
' read through the AxNCSRendererImage renderer, at a zoom and scroll position set by the host.
' Each view draws first into its own off-screen BufferedGraphics: the main panel, the lens form
' and the thumbnail form. The Paint handlers only copy those buffers to the screen, so the host
' loads an image, sets ZoomFactor and ScrollPosition, calls DrawImage and then invalidates the
' control. Raster drawing goes through StretchDIBits, which counts source Y from the bottom row,
' and falls back to DrawRasterInTiles when nothing is drawn. The lens magnifies a 10-pixel window
' around the mouse, and the thumbnail shows the whole image with a red frame for the visible area
' and moves the view when clicked. Loading and clearing both go through UnloadImage, which
' releases and resets all the shared image state.
Imports System.ComponentModel
Imports System.Drawing.Imaging
Imports System.IO
Imports FreeImageAPI
Imports ImgFreeimage
Imports ImgFreeimage.FunctionsFreeimage

Public Class PictureBoxPlus
    Inherits PictureBox

#Region "Properties Methods and Events"

    Public Event ScrollPositionChanged(sender As Object, e As EventArgs)
    ''' <summary>
    ''' Raised only by the ZoomFactor setter, and only when the new value differs from the old one.
    ''' </summary>
    Public Event ZoomChanged(sender As Object, e As EventArgs)
    ''' <summary>
    ''' Raised after a left click in the thumbnail has changed ScrollPosition; the main image is not
    ''' redrawn here, so handlers call DrawImage and invalidate the control.
    ''' </summary>
    Public Event ThumbnailPositionChanged(sender As Object, e As EventArgs)
    ''' <summary>
    ''' Raised from the thumbnail form's Closed handler, after its Closing handler has already
    ''' dropped the cached thumbnail and its buffer.
    ''' </summary>
    Public Event ThumbnailHasBeenClosed(sender As Object, e As EventArgs)
    Public Event LensHasBeenClosed(sender As Object, e As EventArgs)

    Private mTheme As String     'è il tema generico
    ''' <summary>
    ''' Passed to the constructors of the lens and thumbnail forms when they are opened, so a later
    ''' change does not reach forms that are already open.
    ''' </summary>
    Public Property Theme As String
        Get
            Return Me.mTheme
        End Get
        Set(value As String)
            Me.mTheme = value
        End Set
    End Property

#End Region

#Region "Win32 API function"

    ''' <summary>
    ''' Does the work of the gdi32 function of this name with System.Drawing: draws the source
    ''' rectangle of dib, stretched, into the destination rectangle. As in a bottom-up DIB, YSrc
    ''' counts from the bottom row, and the part of the source rectangle outside the image is left
    ''' undrawn. Returns the number of source rows, or 0 when nothing was drawn; a bitmap taller
    ''' than Short.MaxValue rows is not drawn, so the caller draws it in tiles.
    ''' </summary>
    Private Shared Function StretchDIBits _
                            (ByVal g As Graphics, ByVal XDest As Integer, ByVal YDest As Integer, ByVal nDestWidth As Integer, ByVal nDestHeight As Integer, ByVal XSrc As Integer, ByVal YSrc As Integer, ByVal nSrcWidth As Integer, ByVal nSrcHeight As Integer, ByVal dib As FIBITMAP) As Integer
        ' An empty or zero-sized source rectangle returns 0, the same result as "nothing drawn",
        ' so the raster caller then tries tiles.
        If dib.IsNull OrElse nSrcWidth <= 0 OrElse nSrcHeight <= 0 Then Return 0
        Dim lWidth As Integer = FreeImage.GetWidth(dib)
        Dim lHeight As Integer = FreeImage.GetHeight(dib)
        ' A very tall bitmap returns 0 here, and DrawRasterImage then switches to
        ' DrawRasterInTiles, whose tiles are at most cPart rows.
        If lHeight > Short.MaxValue Then Return 0
        ' Source rectangle counted from the top row, then clipped to the image.
        Dim lTop As Integer = lHeight - YSrc - nSrcHeight
        Dim lLeft As Integer = Math.Max(XSrc, 0)
        Dim lTopClip As Integer = Math.Max(lTop, 0)
        Dim lRight As Integer = Math.Min(XSrc + nSrcWidth, lWidth)
        Dim lBottom As Integer = Math.Min(lTop + nSrcHeight, lHeight)
        If lRight <= lLeft OrElse lBottom <= lTopClip Then Return 0
        ' Continuing the example with a 400x200 destination: both scales are 2.
        Dim lScaleX As Single = CSng(nDestWidth / nSrcWidth)
        Dim lScaleY As Single = CSng(nDestHeight / nSrcHeight)
        ' In the example the 50 clipped-off columns shift the destination right by 100 and leave
        ' it 300 wide, so the drawn part lands where it would have been without clipping.
        Dim lDest As New RectangleF(XDest + (lLeft - XSrc) * lScaleX, YDest + (lTopClip - lTop) * lScaleY, (lRight - lLeft) * lScaleX, (lBottom - lTopClip) * lScaleY)

        ' Only the clipped part is turned into a System.Drawing bitmap.
        Dim lPart As FIBITMAP = FreeImage.Copy(dib, lLeft, lTopClip, lRight, lBottom)
        If lPart.IsNull Then Return 0
        Try
            Using lBitmap As Bitmap = FreeImage.GetBitmap(lPart), lAttributes As New ImageAttributes
                ' Without it the edge pixels fade into the transparent border when stretched.
                lAttributes.SetWrapMode(Drawing2D.WrapMode.TileFlipXY)
                ' The whole copied part is drawn into the rounded destination rectangle, and the
                ' Graphics interpolation mode set by SetStretchBltMode decides how it is smoothed.
                g.DrawImage(lBitmap, Rectangle.Round(lDest), 0, 0, lBitmap.Width, lBitmap.Height, GraphicsUnit.Pixel, lAttributes)
            End Using
        Finally
            ' The temporary copy is unloaded even when GetBitmap or DrawImage throws.
            FreeImage.Unload(lPart)
        End Try
        ' The requested row count is returned, not the clipped one, so any drawn result is
        ' positive.
        Return nSrcHeight
    End Function

    ''' <summary>
    ''' Does the work of the gdi32 function of this name: HALFTONE smooths the stretched pixels,
    ''' the other modes keep them square.
    ''' </summary>
    Private Shared Function SetStretchBltMode _
                            (ByVal g As Graphics, ByVal iStretchMode As Integer) As Integer
        ' Every caller passes HALFTONE, so in practice drawing is always bilinear.
        g.InterpolationMode = If(iStretchMode = HALFTONE, Drawing2D.InterpolationMode.HighQualityBilinear, Drawing2D.InterpolationMode.NearestNeighbor)
        ' The result is always 1 and no caller reads it.
        Return 1
    End Function

#End Region

#Region "Commonly used terms"

    ''' <summary>
    ''' Edge length, in source pixels, of the tiles drawn by DrawRasterInTiles; it keeps every tile
    ''' far below the Short.MaxValue row limit of StretchDIBits.
    ''' </summary>
    Private Const cPart As Integer = 2048

#End Region

#Region "Constants"

    '--- StretchBlt() Modes
    Private Const BLACKONWHITE As Integer = 1
    Private Const WHITEONBLACK As Integer = 2
    Private Const COLORONCOLOR As Integer = 3
    Private Const HALFTONE As Integer = 4

    Private Const DIB_RGB_COLORS As Integer = 0
    Private Const DIB_PAL_COLORS As Integer = 1
    Private Const DIB_PAL_INDICES As Integer = 2

    Private Const BLACKNESS As Integer = &H42
    Private Const DSTINVERT As Integer = &H550009
    Private Const CAPTUREBLT As Integer = &H40000000
    Private Const MERGECOPY As Integer = &HC000CA
    Private Const MERGEPAINT As Integer = &HBB0226
    Private Const NOMIRRORBITMAP As Integer = &H80000000
    Private Const NOTSRCCOPY As Integer = &H330008
    Private Const NOTSRCERASE As Integer = &H1100A6
    Private Const PATCOPY As Integer = &HF00021
    Private Const PATINVERT As Integer = &H5A0049
    Private Const PATPAINT As Integer = &HFB0A09
    Private Const SRCCOPY As Integer = &HCC0020
    Private Const SRCAND As Integer = &H8800C6
    Private Const SRCERASE As Integer = &H440328
    Private Const SRCINVERT As Integer = &H660046
    Private Const SRCPAINT As Integer = &HEE0086
    Private Const WHITENESS As Integer = &HFF0062

    ''' <summary>
    ''' Added to the picture height when the thumbnail form height is forced to the image aspect
    ''' ratio.
    ''' </summary>
    Private Const cThumbCaptionHeight As Integer = 22       'altezza della barra del titolo dell'inquadratura
    ''' <summary>
    ''' Added to the lens picture width to set the form height in ResizeEnd, so the lens picture
    ''' stays square.
    ''' </summary>
    Private Const cLensCaptionHeight As Integer = 22        'altezza della barra del titolo della lente
    ''' <summary>
    ''' Width and height of the raster lens window in image pixels; DrawLensEcw uses the same window
    ''' as the mouse position plus and minus 5.
    ''' </summary>
    Private Const cLensPixels As Integer = 10               'lente a 10x pixel

    'dimensione dell'icona lente
    Private Const cSizeIconFinderLens As Integer = 14   'normalmente è 32x32 ma la voglio piccola e la adatto meglio

    'estensioni concesse a questo picturebox
    Private Const cExtEcw = ".ecw"

#End Region

#Region "Variables"

    'buffered graphics
    Private mBufferedGraphicsContextImage As BufferedGraphicsContext
    ''' <summary>
    ''' All three contexts are assigned BufferedGraphicsManager.Current, so they are one shared
    ''' object, and each Create method resets its MaximumBuffer for its own size.
    ''' </summary>
    Private mBufferedGraphicsContextThumbnail As BufferedGraphicsContext
    Private mBufferedGraphicsContextLens As BufferedGraphicsContext

    'buffered graphics
    Private mBufferedGraphicsImage As BufferedGraphics
    ''' <summary>
    ''' Filled by the Draw methods and copied to the screen only by the matching Paint handlers;
    ''' Nothing until created, and the lens and thumbnail buffers are disposed again when their
    ''' forms close.
    ''' </summary>
    Private mBufferedGraphicsThumbnail As BufferedGraphics
    Private mBufferedGraphicsLens As BufferedGraphics

    'gestione immagine
    Private mImage As New FIBITMAP
    ''' <summary>
    ''' Taken from mImage after each load, so they point into its memory and stay valid only until
    ''' UnloadImage releases it and sets them back to zero.
    ''' </summary>
    Private mBits As IntPtr
    Private mInfo As IntPtr
    Private mImageThumbnail As New FIBITMAP
    ''' <summary>
    ''' True only while mImageThumbnail holds a rescaled bitmap; every path that unloads the
    ''' thumbnail checks this flag first.
    ''' </summary>
    Private mImageThumbnailLoaded As Boolean = False
    Private mImageLoaded As Boolean = False
    Private mImageFileName As String = ""
    Private mImageSize As New Size
    ''' <summary>
    ''' Screen pixels per image pixel: with 2, each image pixel covers 2x2 screen pixels. The
    ''' drawing code divides by it.
    ''' </summary>
    Private mZoomFactor As Double
    Private mExtension As String = ""
    ''' <summary>
    ''' Top-left of the view in zoomed screen pixels; the drawing code divides it by mZoomFactor to
    ''' get image pixels.
    ''' </summary>
    Private mScrollPosition As Point

    'posizione del mouse
    Private mCurrentMouse As Point

    'lente
    Private WithEvents frmPictureBoxPlusLens As frmPictureBoxPlusLens = Nothing
    Private WithEvents frmPictureBoxPlusThumbnail As frmPictureBoxPlusThumbnail = Nothing

    'oggetti grafici
    Private penLens As New Pen(Color.Red, 1)
    Private penThumb As New Pen(Color.Red, 1)
    Private fonPending As New Font(New FontFamily("Arial"), 10)
    Private bruPending As Brush = Brushes.Red

    'parametri della lente
    Private mLensSize As Size
    ''' <summary>
    ''' Picture size captured at ResizeBegin, so ResizeEnd can rebuild buffers only when the size
    ''' really changed and not after a plain move.
    ''' </summary>
    Private mThumbnailSize As Size
    ''' <summary>
    ''' Band indexes 0 to n-1, filled when an ECW file is opened, so SetView reads every band.
    ''' </summary>
    Private mBands() As Integer
    ''' <summary>
    ''' Set right after the ECW file opens, so UnloadImage knows to close the renderer even if a
    ''' later step fails.
    ''' </summary>
    Private mEcwOpen As Boolean = False
    Private mLensBands() As Integer
    ''' <summary>
    ''' Lens world window, recomputed on every DrawLensEcw call from the mouse position.
    ''' </summary>
    Private mLensWorldTLX As Double
    Private mLensWorldTLY As Double
    Private mLensWorldBRX As Double
    Private mLensWorldBRY As Double

    'parametri del thumbnail
    Private mThumbBands() As Integer
    ''' <summary>
    ''' Thumbnail world window, always the full extent of the ECW image.
    ''' </summary>
    Private mThumbWorldTLX As Double
    Private mThumbWorldTLY As Double
    Private mThumbWorldBRX As Double
    Private mThumbWorldBRY As Double


#End Region

#Region "Enums"

    ''' <summary>
    ''' Filled by GetEcwInfo from the numeric cell-unit code of the info renderer.
    ''' </summary>
    Public Enum GetCellUnitsEnum As Int32
        Invalid = 0                                            'CellSizeUnits Enumeration 
        Meters = 1
        Feet = 2
        Degrees = 3
    End Enum

    ''' <summary>
    ''' Header values of an ECW file as returned by GetEcwInfo; it is filled without loading the
    ''' image into the panel.
    ''' </summary>
    Public Structure EcwInfo
        Dim Projection As String
        Dim Datum As String
        Dim ImageWidth As Integer
        Dim ImageHeight As Integer
        Dim OriginX As Double
        Dim OriginY As Double
        Dim CellIncrementX As Double
        Dim CellIncrementY As Double
        Dim GetCellUnits As GetCellUnitsEnum
    End Structure

#End Region

#Region "Functions and Procedures"

    Public Sub New()
        ' The designer setup runs before InitializeMyComponent, which then sets the paint styles
        ' and creates the first buffer.
        MyBase.New()

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        'valori di inizializzazione del controllo
        Call InitializeMyComponent()

    End Sub

    Public Sub InitializeMyComponent()

        ' Add any initialization after the InitializeComponent() call.
        SetStyle(ControlStyles.AllPaintingInWmPaint Or ControlStyles.OptimizedDoubleBuffer Or ControlStyles.UserPaint, True)
        SetStyle(ControlStyles.SupportsTransparentBackColor, True)

        'Ridisegnamento
        UpdateStyles()

        'buffered graphics
        mBufferedGraphicsContextImage = BufferedGraphicsManager.Current
        ' The context has to be assigned first: CreateBufferedGraphicsImage does nothing while it
        ' is Nothing.
        CreateBufferedGraphicsImage()

        'inizializza il fattore di zoom
        mZoomFactor = 1.0

    End Sub

    <Description("Carica l'immagine da file")>
    Public Sub LoadImage(ImageFile As String)

        'clear
        mBufferedGraphicsImage.Graphics.Clear(BackColor)
        ' The message goes into the buffer, and Invalidate plus Update paint it at once, because
        ' the load below blocks the UI thread.
        mBufferedGraphicsImage.Graphics.DrawString(My.Resources.Messages.LoadingImage, fonPending, bruPending, 10, 10)

        'redraw
        Invalidate()
        Update()

        'unload image
        Call UnloadImage()

        'Estrae le informazioni del file
        Dim lFile As New FileInfo(ImageFile)

        'Estrae l'estensione
        mExtension = lFile.Extension

        'Determina se appartiene alla lista degli elementi supportati
        Dim bSupported As Boolean = False
        ' ECW is always accepted; every other format must appear in the FreeImage load list.
        If mExtension.ToLower = cExtEcw Then
            bSupported = True
        Else
            Dim mExt() As String = GetLoadExtensions(True)
            For i = 0 To mExt.Length - 1
                ' List entries are compared with a dot added and without regard to case, so a file
                ' with no extension never matches and is rejected.
                If mExtension.ToLower = "." & mExt(i).ToLower Then
                    bSupported = True
                    Exit For
                End If
            Next
        End If

        If Not (bSupported) Then Throw New Exception(My.Resources.Messages.NotSuppExt.Replace("{0}", mExtension))

        'Caricamento
        If mExtension.ToLower = cExtEcw Then

            'SDK ECW
            Try

                'Apre l'immagine
                AxNCSRendererImage.Open(ImageFile, False)
                ' Flagged at once so that, if reading the size or bands fails, UnloadImage in the
                ' Catch closes the renderer.
                mEcwOpen = True

                'imposta alcune proprietà
                mImageLoaded = True
                mImageFileName = ImageFile
                mImageSize = New Size(AxNCSRendererImage.ImageWidth, AxNCSRendererImage.ImageHeight)

                'Array delle bande
                ReDim mBands(AxNCSRendererImage.NumberOfBands - 1)
                For i = 0 To AxNCSRendererImage.NumberOfBands - 1
                    mBands(i) = i
                Next


            Catch ex As Exception

                'unload image
                Call UnloadImage()

                'exception
                Throw New Exception(My.Resources.Messages.InvalidImage.Replace("{0}", ImageFile), ex)

            End Try

        Else

            'carica l'immagine
            Try

                ' The inner Try only rethrows OutOfMemoryException so that the outer handler turns
                ' it into the ImageTooLarge message; other failures, including the null check,
                ' reach the generic Catch and become InvalidImage.
                Try

                    ' The FreeImage format is picked from the file name, not from the file
                    ' contents.
                    mImage = FreeImage.Load(FreeImage.GetFIFFromFilename(ImageFile), ImageFile, FREE_IMAGE_LOAD_FLAGS.DEFAULT)
                    'verifica che non ci siano problemi di memoria
                    If mImage.IsNull() Then
                        Throw New Exception(My.Resources.Messages.InvalidImage.Replace("{0}", ImageFile))
                    End If

                Catch ex As OutOfMemoryException

                    'exception
                    Throw

                End Try

                'image size
                mImageSize = New Size(FreeImage.GetWidth(mImage), FreeImage.GetHeight(mImage))

                'check image size
                If (mImageSize.Width = 0 Or mImageSize.Height = 0) Then
                    Throw New Exception(My.Resources.Messages.InvalidImage.Replace("{0}", ImageFile))
                End If

                'get bits and info
                mBits = FreeImage.GetBits(mImage)
                mInfo = FreeImage.GetInfo(mImage)

                'imposta alcune proprietà
                mImageLoaded = True
                mImageFileName = ImageFile

            Catch ex As OutOfMemoryException

                'exception
                Throw New Exception(My.Resources.Messages.ImageTooLarge.Replace("{0}", ImageFile), ex)

            Catch ex As Exception

                'unload image
                Call UnloadImage()

                'exception
                Throw New Exception(My.Resources.Messages.InvalidImage.Replace("{0}", ImageFile), ex)

            End Try

        End If

    End Sub

    <Description("Carica l'immagine da bitmap")>
    Public Sub LoadImage(img As Bitmap)

        'unload image
        Call UnloadImage()

        'carica l'immagine
        Try

            'Conversione della bitmap in un FIBitmap
            mImage = FreeImageAPI.FreeImage.CreateFromBitmap(img)

            'controlla che non ci siano problemi di memoria
            If (mImage.IsNull()) Then Throw New Exception(My.Resources.Messages.InvalidImage.Replace("{0}", ""))

            'get image size
            mImageSize = img.Size

            'get bits and info
            mBits = FreeImage.GetBits(mImage)
            mInfo = FreeImage.GetInfo(mImage)

            'imposta alcune proprietà
            mImageLoaded = True
            ' Clearing name and extension makes IsEcwImage false and makes SaveImage encode the
            ' image instead of copying a file.
            mImageFileName = ""
            mExtension = ""

        Catch ex As Exception

            'unload image
            Call UnloadImage()

            'exception
            Throw New Exception(My.Resources.Messages.InvalidImage.Replace("{0}", ""), ex)

        End Try

    End Sub

    <Description("Carica l'immagine da immagine freeimage")>
    Public Sub LoadImage(lImage As ImgFreeimage.ImgFreeimage)

        'unload image
        Call UnloadImage()

        'carica l'immagine
        Try

            'Caricamento
            mImage = lImage.GetImage

            'controlla che non ci siano problemi di memoria
            If (mImage.IsNull()) Then Throw New Exception(My.Resources.Messages.InvalidImage.Replace("{0}", ""))

            'get image size
            mImageSize = New Size(FreeImage.GetWidth(mImage), FreeImage.GetHeight(mImage))

            'get bits and info
            mBits = FreeImage.GetBits(mImage)
            mInfo = FreeImage.GetInfo(mImage)

            'imposta alcune proprietà
            mImageLoaded = True
            mImageFileName = ""
            mExtension = ""

        Catch ex As Exception

            'unload image
            Call UnloadImage()

            'exception
            Throw New Exception(My.Resources.Messages.InvalidImage.Replace("{0}", ""), ex)

        End Try

    End Sub

    <Description("Salva l'immagine")>
    Public Sub SaveImage(lFileName As String, Optional ByVal quality As Integer = 100)

        'controlla che l'immagine caricata sia effettivamente caricata
        If mImageLoaded = False Then Throw New Exception(My.Resources.Messages.NoImageLoaded)

        ' An ECW image always has a file name, so it always takes this copy branch.
        If File.Exists(mImageFileName) Then

            'controlla i nomi
            If mImageFileName <> lFileName Then
                Try
                    'Copia
                    File.Copy(mImageFileName, lFileName, True)
                Catch ex As Exception
                    Throw New Exception(My.Resources.Messages.FileErrCopy.Replace("{0}", mImageFileName).Replace("{1}", lFileName) & ": " & ex.Message, ex)
                End Try
            End If

        Else


            'salvataggio
            Dim lImg As ImgFreeimage.ImgFreeimage = Nothing
            Try
                ' The full image is requested, so GetFreeImage takes its Clone path.
                lImg = Me.GetFreeImage(0, 0, mImageSize.Width, mImageSize.Height)
                lImg.Save(lFileName, Nothing, quality)
            Finally
                ' The exported image is disposed even when Save throws.
                If lImg IsNot Nothing Then lImg.Dispose()
            End Try

        End If

    End Sub

    <Description("Disegna l'immagine")>
    Public Sub DrawImage()

        ' Without an image or a buffer nothing is drawn, and the old buffer content stays.
        If Not mImageLoaded OrElse mBufferedGraphicsImage Is Nothing Then Return

        'disegna l'immagine
        If IsEcwImage Then

            'ECW
            DrawEcwImage()

        Else

            'Raster
            DrawRasterImage()

        End If

        'thumbnail image
        If IsOpenThumbnail Then
            ' The thumbnail frame is redrawn too, so it follows scroll and zoom changes.
            DrawThumbnail()
        End If

    End Sub

    Private Sub DrawEcwImage()

        'calcolo delle dimensioni: con gli ecw non si deve mai sforare
        Dim width As Integer = Math.Min(Me.Width, mImageSize.Width - 1)
        Dim height As Integer = Math.Min(Me.Height, mImageSize.Height - 1)

        'calcolo delle coordinate reali
        Dim ImageWorldTLX As Double = AxNCSRendererImage.OriginX + (mScrollPosition.X / mZoomFactor) * AxNCSRendererImage.CellIncrementX
        Dim ImageWorldTLY As Double = AxNCSRendererImage.OriginY + (mScrollPosition.Y / mZoomFactor) * AxNCSRendererImage.CellIncrementY
        Dim ImageWorldBRX As Double = ImageWorldTLX + (width / mZoomFactor) * AxNCSRendererImage.CellIncrementX
        Dim ImageWorldBRY As Double = ImageWorldTLY + (height / mZoomFactor) * AxNCSRendererImage.CellIncrementY

        'settaggio della visuale
        AxNCSRendererImage.SetView(AxNCSRendererImage.NumberOfBands, mBands, width, height, ImageWorldTLX, ImageWorldTLY, ImageWorldBRX, ImageWorldBRY)  'Principale

        'caricamento dell'immagine
        AxNCSRendererImage.ReadImage(ImageWorldTLX, ImageWorldTLY, ImageWorldBRX, ImageWorldBRY, width, height)

        'disegno dell'immagine nel controllo
        Dim imageHdc As IntPtr = mBufferedGraphicsImage.Graphics.GetHdc()
        Try
            AxNCSRendererImage.DrawImage(imageHdc.ToInt32, 0, 0, width, height, ImageWorldTLX, ImageWorldTLY, ImageWorldBRX, ImageWorldBRY)   'Principale
        Finally
            mBufferedGraphicsImage.Graphics.ReleaseHdc(imageHdc)
        End Try

    End Sub

    Private Sub DrawRasterImage()

        'controlla che ci sia un'immagine
        If mImage.IsNull = True Then Return

        'dimensioni
        Dim sourceX As Integer
        Dim sourceY As Integer
        Dim sourceWidth As Integer
        Dim sourceHeight As Integer
        Dim destinationX As Integer
        Dim destinationY As Integer
        Dim destinationWidth As Integer
        Dim destinationHeight As Integer

        'rescale
        sourceX = mScrollPosition.X / mZoomFactor
        ' Tall images are drawn only through the tile path, which takes a Y counted from the top,
        ' so here the top-based value is used.
        If mImageSize.Height > Short.MaxValue Then
            sourceY = mScrollPosition.Y / mZoomFactor
        Else
            ' Bottom-based Y of the view's lower edge. Example: image 1000 high, control 400, zoom
            ' 1, scroll 100 gives 500, which StretchDIBits turns back into top row 100.
            sourceY = mImageSize.Height - (Me.Height / mZoomFactor) - (mScrollPosition.Y / mZoomFactor)
        End If
        ' With the same sizes, an image only 300 high at scroll 0 gives sourceY -100 and height
        ' 400; StretchDIBits clips this to rows 0 to 300 and draws them at the top of the panel.
        sourceWidth = Math.Min(CInt(Me.Width / mZoomFactor), mImageSize.Width - sourceX)
        sourceHeight = Math.Min(CInt(Me.Height / mZoomFactor), mImageSize.Height - sourceY)
        destinationX = 0
        destinationY = 0
        ' The destination is the source size scaled back up by the zoom, so only the part covered
        ' by the image is drawn.
        destinationWidth = sourceWidth * mZoomFactor
        destinationHeight = sourceHeight * mZoomFactor

        'disegna l'immagine
        Dim imageGraphics As Graphics = mBufferedGraphicsImage.Graphics
        SetStretchBltMode(imageGraphics, HALFTONE)
        ' A zero result means StretchDIBits drew nothing, for example on an image taller than
        ' Short.MaxValue, and the view is then drawn in tiles.
        If StretchDIBits(imageGraphics, destinationX, destinationY, destinationWidth, destinationHeight, sourceX, sourceY, sourceWidth, sourceHeight, mImage) <= 0 Then
            'huston abbiamo un problema
            DrawRasterInTiles(imageGraphics, sourceX, sourceY, sourceWidth, sourceHeight, destinationWidth, destinationHeight)
        End If

    End Sub

    ''' <summary>
    ''' Draws the same view as DrawRasterImage as a grid of tiles of at most cPart source pixels.
    ''' Each tile is copied out of mImage and stretched to its place, so no single draw exceeds the
    ''' row limit of StretchDIBits.
    ''' </summary>
    Private Sub DrawRasterInTiles(hdc As Graphics, xOrig As Integer, yOrig As Integer, wOrig As Integer, hOrig As Integer, wDest As Integer, hDest As Integer)
        'Verifica che la divisione abbia senso
        Dim mDestPart As Integer = cPart * mZoomFactor

        If mDestPart > 0 Then
            'toplefts immagine origine
            ' Copy counts rows from the top, so a bottom-based source Y is turned around.
            Dim mTopY As Integer = If(mImageSize.Height > Short.MaxValue, yOrig, mImageSize.Height - yOrig - hOrig)
            Dim mOrigX = 0
            Dim mOrigY As Integer

            'toplefts
            Dim mDestX = 0
            Dim mDestY As Integer

            While (mOrigX < wOrig)

                'dimensioni origine e dest singole
                Dim mPartOrigX = Math.Min(cPart, wOrig - mOrigX)
                ' The last tile in a row or column is trimmed to what is left of the view, both in
                ' source and in destination pixels.
                Dim mPartDestX = Math.Min(mDestPart, wDest - mDestX)

                mOrigY = 0
                mDestY = 0

                While (mOrigY < hOrig)

                    'dimensioni origine e dest singole
                    Dim mPartOrigY = Math.Min(cPart, hOrig - mOrigY)
                    Dim mPartDestY = Math.Min(mDestPart, hDest - mDestY)

                    'Copia la sottoimmagine
                    Dim mPartImage As FIBITMAP = FreeImage.Copy(mImage, xOrig + mOrigX, mTopY + mOrigY, xOrig + mOrigX + mPartOrigX, mTopY + mOrigY + mPartOrigY)
                    If mPartImage.IsNull Then
                        Throw New Exception(My.Resources.Messages.ImageDisplayError)
                    End If

                    Try
                        'Scrive l'immagine parziale
                        SetStretchBltMode(hdc, HALFTONE)
                        ' YSrc 0 with the tile's full height covers the whole copied tile,
                        ' whichever way rows are counted.
                        If StretchDIBits(hdc, mDestX, mDestY, mPartDestX, mPartDestY, 0, 0, mPartOrigX, mPartOrigY, mPartImage) <= 0 Then
                            Throw New Exception(My.Resources.Messages.ImageDisplayError)
                        End If
                    Finally
                        ' Each tile is unloaded right after drawing, even if the draw throws, so
                        ' only one tile is in memory at a time.
                        FreeImage.Unload(mPartImage)
                    End Try

                    'Propone i successivi
                    mOrigY = mOrigY + cPart
                    mDestY = mDestY + mDestPart

                End While

                'Propone i successivi
                mOrigX = mOrigX + cPart
                mDestX = mDestX + mDestPart

            End While
        End If
    End Sub

    <Description("Cancella l'immagine")>
    Public Sub ClearImage()

        ' Releases the image and resets zoom and name, but the buffer keeps whatever was drawn
        ' last until the next draw.
        UnloadImage()

    End Sub

    <Description("Restituisce una porzione dell'immagine caricata")>
    Public Function GetFreeImage(x As Integer, y As Integer, width As Integer, height As Integer) As ImgFreeimage.ImgFreeimage

        'controlla che l'immagine caricata sia effettivamente caricata
        If mImageLoaded = False Then Throw New Exception(My.Resources.Messages.NoImageLoaded)

        If IsEcwImage() Then

            'Verifica la larghezza e l'altezza reale. Ecw non usa misure enormi ma intorno ai 20000 pixel
            Dim realWidth As Integer = Math.Min(width, mImageSize.Width - 1)
            Dim realHeight As Integer = Math.Min(height, mImageSize.Height - 1)

            'Creazione immagine Freeimage di destinazione (BGR a 24 bit)
            Dim mFiDest As FIBITMAP = FreeImage.Allocate(realWidth, realHeight, 24)
            If mFiDest.IsNull Then
                Throw New System.OutOfMemoryException
            End If

            'Acquisizione graduale
            'partStep è il numero di pixel img letto per cicli successivi
            Dim partStep As Integer = 4096
            Dim pixelSize = 3

            Try
                '############################################################################
                Dim ySource As Integer = 0
                ' Rows and columns advance by the actual tile size, so the last tiles are trimmed
                ' to the region.
                While ySource < realHeight

                    ' Calcolo della corrispondente altezza della tessera ECW
                    Dim partHeight As Integer = Math.Min(partStep, realHeight - ySource)

                    Dim xSource As Integer = 0
                    While xSource < realWidth
                        Dim partWidth As Integer = Math.Min(partStep, realWidth - xSource)

                        ' Creazione della tessera

                        Using vPartImage As New Bitmap(partWidth, partHeight, PixelFormat.Format24bppRgb)
                            'Acquisire tramite rendering
                            Using myGraphics = Graphics.FromImage(vPartImage)
                                'Creazione della tessera con il rendering ECW

                                Dim imageHdc As IntPtr = myGraphics.GetHdc()
                                Try
                                    ' Example: origin 500000, cell 0.5, x 100, xSource 4096 gives
                                    ' TLX 502098; a 4096-pixel tile ends at 504146.
                                    Dim ImageWorldTLX As Double = AxNCSRendererImage.OriginX + (x + xSource) * AxNCSRendererImage.CellIncrementX
                                    Dim ImageWorldTLY As Double = AxNCSRendererImage.OriginY + (y + ySource) * AxNCSRendererImage.CellIncrementY
                                    Dim ImageWorldBRX As Double = ImageWorldTLX + (partWidth) * AxNCSRendererImage.CellIncrementX
                                    Dim ImageWorldBRY As Double = ImageWorldTLY + (partHeight) * AxNCSRendererImage.CellIncrementY

                                    'settaggio della visuale
                                    AxNCSRendererImage.SetView(AxNCSRendererImage.NumberOfBands, mBands, partWidth, partHeight, ImageWorldTLX, ImageWorldTLY, ImageWorldBRX, ImageWorldBRY)

                                    'caricamento dell'immagine
                                    AxNCSRendererImage.ReadImage(ImageWorldTLX, ImageWorldTLY, ImageWorldBRX, ImageWorldBRY, partWidth, partHeight)

                                    'disegno dell'immagine nella tessera
                                    AxNCSRendererImage.DrawImage(imageHdc.ToInt32, 0, 0, partWidth, partHeight, ImageWorldTLX, ImageWorldTLY, ImageWorldBRX, ImageWorldBRY)
                                Finally
                                    ' The tile's HDC is released before LockBits reads the pixels
                                    ' that were drawn through it.
                                    myGraphics.ReleaseHdc(imageHdc)
                                End Try
                            End Using

                            Dim bmData = vPartImage.LockBits(New Rectangle(0, 0, partWidth, partHeight), ImageLockMode.ReadOnly, PixelFormat.Format24bppRgb)
                            Try
                                ' Rows in the locked data are stride bytes apart, which may be
                                ' more than width x 3 because of padding.
                                Dim posSrc = CInt(bmData.Stride)
                                ' Holds one tile row without padding: partWidth x 3 bytes.
                                Dim rawBitmapData(partWidth * pixelSize - 1) As Byte
                                For y1 As Integer = 0 To partHeight - 1
                                    System.Runtime.InteropServices.Marshal.Copy(IntPtr.Add(bmData.Scan0, y1 * posSrc), rawBitmapData, 0, rawBitmapData.Length)


                                    Dim relYSource As Integer

                                    Dim dstCurY As Integer = ySource + y1
                                    Dim dstCurX As Integer = xSource

                                    relYSource = realHeight - 1 - dstCurY

                                    Dim scAdd As IntPtr = FreeImage.GetScanLine(mFiDest, relYSource)
                                    If scAdd = IntPtr.Zero Then
                                        Throw New AccessViolationException("GetScanLine ha restituito NULL.")
                                    End If
                                    'Calcolo offset (24bpp = 3 byte per pixel)
                                    Dim dstAdd As IntPtr = IntPtr.Add(scAdd, dstCurX * pixelSize)

                                    'Copia del segmento
                                    System.Runtime.InteropServices.Marshal.Copy(rawBitmapData, 0, dstAdd, rawBitmapData.Length)
                                Next
                            Finally
                                vPartImage.UnlockBits(bmData)
                            End Try
                        End Using
                        xSource += partWidth

                    End While
                    ySource += partHeight

                End While

                'Return
                Return New ImgFreeimage.ImgFreeimage(mFiDest)

            Catch ex As Exception

                'error
                Throw New Exception(ex.Message, ex)
            Finally

                'dispose proxi picture FI
                If Not mFiDest.IsNull Then FreeImage.Unload(mFiDest)

            End Try

        Else

            'create destination image
            If mImage.IsNull() Then Throw New Exception(My.Resources.Messages.NoImageLoaded)

            'Copy
            Dim mDestImage As FIBITMAP
            'Controlla che i valori siano gli stessi e crea un clone
            If x = 0 AndAlso y = 0 AndAlso width = FreeImage.GetWidth(mImage) AndAlso height = FreeImage.GetHeight(mImage) Then
                mDestImage = FreeImage.Clone(mImage)
            Else
                ' FreeImage.Copy takes right and bottom as exclusive edges counted from the top; a
                ' region reaching outside the image makes it return null.
                mDestImage = FreeImage.Copy(mImage, x, y, x + width, y + height)
            End If

            'check image
            If (mDestImage.IsNull()) Then Throw New Exception(My.Resources.Messages.ImageDisplayError)

            'Return
            Try
                Return New ImgFreeimage.ImgFreeimage(mDestImage)
            Finally
                ' The local FIBITMAP is unloaded in Finally after the wrapper has been built from
                ' it.
                FreeImage.Unload(mDestImage)
            End Try

        End If

    End Function

    <Description("Restituisce l'immagine visibile del pannello")>
    Public Function GetImage(Optional ByVal imageFormat As PixelFormat = PixelFormat.Format24bppRgb) As Bitmap

        Dim img = New Bitmap(Width, Height, imageFormat)
        Try
            Using g = Graphics.FromImage(img)
                Using pe = New PaintEventArgs(g, New Rectangle(Point.Empty, img.Size))
                    ' InvokePaint runs the Paint handlers, so the current buffer is rendered into
                    ' the bitmap.
                    InvokePaint(Me, pe)
                End Using
            End Using
            Return img
        Catch
            ' On failure the half-built bitmap is disposed before the exception goes on.
            img.Dispose()
            Throw
        End Try

    End Function

    <Description("Restituisce la profondità del colore dell'immagine")>
    Public Function GetBpp() As UInteger
        If mImage.IsNull() Then
            Return 0
        Else
            Return FreeImage.GetBPP(mImage)
        End If
    End Function

    <Description("Restituisce se l'immagine è caricata")>
    Public Function IsImageLoaded() As Boolean
        Return (mImageLoaded)
    End Function

    <Description("Restituisce se l'immagine è in formato ecw")>
    Public Function IsEcwImage() As Boolean
        ' Decided by the stored extension only, so images loaded from a Bitmap or an ImgFreeimage
        ' are never ECW.
        Return (mExtension.ToLower() = cExtEcw)
    End Function

    <Description("Restituisce le informazioni dell'immagine ecw")>
    Public Function GetEcwInfo(ecwFileName As String) As EcwInfo
        Dim toreturnEcw As EcwInfo
        AxNCSRendererInfo.Open(ecwFileName, False)
        Try

            toreturnEcw.Projection = AxNCSRendererInfo.Projection
            toreturnEcw.Datum = AxNCSRendererInfo.Datum
            toreturnEcw.ImageWidth = AxNCSRendererInfo.ImageWidth
            toreturnEcw.ImageHeight = AxNCSRendererInfo.ImageHeight
            toreturnEcw.OriginX = AxNCSRendererInfo.OriginX
            toreturnEcw.OriginY = AxNCSRendererInfo.OriginY
            toreturnEcw.CellIncrementX = AxNCSRendererInfo.CellIncrementX
            toreturnEcw.CellIncrementY = AxNCSRendererInfo.CellIncrementY

            ' A code without a Case leaves the field at its default, Invalid.
            Select Case AxNCSRendererInfo.GetCellUnits
                Case 0
                    toreturnEcw.GetCellUnits = GetCellUnitsEnum.Invalid
                Case 1
                    toreturnEcw.GetCellUnits = GetCellUnitsEnum.Meters
                Case 3
                    toreturnEcw.GetCellUnits = GetCellUnitsEnum.Feet
                Case 2
                    toreturnEcw.GetCellUnits = GetCellUnitsEnum.Degrees
            End Select

            Return toreturnEcw
        Finally
            AxNCSRendererInfo.Close(True)
        End Try


    End Function

    <Description("Apre la form lente")>
    Public Sub OpenLens()

        frmPictureBoxPlusLens = New frmPictureBoxPlusLens(Theme)
        FindForm.AddOwnedForm(frmPictureBoxPlusLens)
        frmPictureBoxPlusLens.Show()
        ' Focus goes back to the panel so mouse and key input keep reaching it after the new form
        ' is shown.
        Focus()

        'events
        AddHandler frmPictureBoxPlusLens.picLens.Paint, AddressOf LensPaint
        AddHandler frmPictureBoxPlusLens.picLens.MouseDown, AddressOf LensMouseDown
        AddHandler frmPictureBoxPlusLens.Closed, AddressOf LensClosed

    End Sub

    <Description("Chiude la form lente")>
    Public Sub CloseLens()
        frmPictureBoxPlusLens.Close()
    End Sub

    <Description("Determina se la form lente è aperta")>
    Public Function IsOpenLens() As Boolean
        'Restituisce se la lente esiste ed è visibile
        Return IsNothing(frmPictureBoxPlusLens) = False AndAlso frmPictureBoxPlusLens.Visible
    End Function

    <Description("Apre la form thumbnail")>
    Public Sub OpenThumbnail()

        frmPictureBoxPlusThumbnail = New frmPictureBoxPlusThumbnail(Theme)
        FindForm.AddOwnedForm(frmPictureBoxPlusThumbnail)
        frmPictureBoxPlusThumbnail.Show()
        Focus()

        'events
        AddHandler frmPictureBoxPlusThumbnail.picThumbnail.Paint, AddressOf ThumbnailPaint
        AddHandler frmPictureBoxPlusThumbnail.picThumbnail.MouseDown, AddressOf ThumbnailMouseDown
        AddHandler frmPictureBoxPlusThumbnail.Closed, AddressOf ThumbnailClosed

        'cancella
        If mImageThumbnailLoaded Then
            'handled
            If Not IsNothing(mImageThumbnail) Then
                FreeImage.Unload(mImageThumbnail)
            End If
            mImageThumbnail = New FIBITMAP
            mImageThumbnailLoaded = False
        End If

        If mImage.IsNull = False Or mEcwOpen Then
            'clear
            mBufferedGraphicsThumbnail.Graphics.Clear(BackColor)
            mBufferedGraphicsThumbnail.Graphics.DrawString(My.Resources.Messages.CreatingThumbnail, fonPending, bruPending, 10, 10)

            'redraw
            frmPictureBoxPlusThumbnail.picThumbnail.Invalidate()
            frmPictureBoxPlusThumbnail.picThumbnail.Update()

            'create thumbnail and redraw it
            DrawThumbnail()
        End If

    End Sub

    <Description("Chiude la form thumbnail")>
    Public Sub CloseThumbnail()
        frmPictureBoxPlusThumbnail.Close()
    End Sub

    <Description("Determina se la form thumbnail è aperta")>
    Public Function IsOpenThumbnail() As Boolean
        Return Not IsNothing(frmPictureBoxPlusThumbnail) AndAlso frmPictureBoxPlusThumbnail.Visible
    End Function

#End Region

#Region "PictureBox"

#Region "Functions and Procedures"

    ''' <summary>
    ''' Compares the buffer's drawable area with the new control size and replaces the buffer only
    ''' when they differ; the new buffer is blank until DrawImage runs again.
    ''' </summary>
    Private Sub PictureBoxPlus_Resize(sender As Object, e As EventArgs) Handles Me.Resize

        'bufferedgraphics
        If mBufferedGraphicsImage Is Nothing OrElse
            ((mBufferedGraphicsImage.Graphics.VisibleClipBounds.Width <> Width) OrElse
             (mBufferedGraphicsImage.Graphics.VisibleClipBounds.Height <> Height)) Then
            Call CreateBufferedGraphicsImage()
        End If

    End Sub

    Private Sub PictureBoxPlus_MouseMove(sender As Object, e As MouseEventArgs) Handles Me.MouseMove

        'current mouse inside picturebox
        mCurrentMouse = New Point((ScrollPosition.X + e.X) / mZoomFactor, (ScrollPosition.Y + e.Y) / mZoomFactor)
        If mCurrentMouse.X > ImageSize.Width Then mCurrentMouse.X = ImageSize.Width
        If mCurrentMouse.X < 0 Then mCurrentMouse.X = 0
        If mCurrentMouse.Y > ImageSize.Height Then mCurrentMouse.Y = ImageSize.Height
        If mCurrentMouse.Y < 0 Then mCurrentMouse.Y = 0

        'disegna lente
        If IsOpenLens() AndAlso (Not mImage.IsNull OrElse mEcwOpen) Then
            DrawLens()
        End If

    End Sub

    ''' <summary>
    ''' Replaces the main buffer with one the size of the control, cleared to BackColor.
    ''' </summary>
    Private Sub CreateBufferedGraphicsImage()

        'bufferedgraphics
        If mBufferedGraphicsContextImage IsNot Nothing Then

            ' The shared context's limit is raised just above the requested size so the new buffer
            ' fits within it.
            mBufferedGraphicsContextImage.MaximumBuffer = New Size(Width + 1, Height + 1)
            If mBufferedGraphicsImage IsNot Nothing Then
                mBufferedGraphicsImage.Dispose()
                mBufferedGraphicsImage = Nothing
            End If

            ' The control's Graphics is only the target passed to Allocate and is disposed right
            ' after.
            Using myGraphics = CreateGraphics()
                mBufferedGraphicsImage = mBufferedGraphicsContextImage.Allocate(myGraphics, New Rectangle(0, 0, Width, Height))
            End Using
            mBufferedGraphicsImage.Graphics.Clear(BackColor)

        End If

    End Sub

    ''' <summary>
    ''' Only copies the finished buffer to the screen; render errors are swallowed, so a failed copy
    ''' leaves the old screen content.
    ''' </summary>
    Private Sub PictureBoxPlus_Paint(sender As Object, e As PaintEventArgs) Handles Me.Paint

        'buffered graphics
        Try

            'render buffer in canvas
            If mBufferedGraphicsImage IsNot Nothing Then mBufferedGraphicsImage.Render(e.Graphics)

        Catch ex As Exception

            'ignore errors

        End Try

    End Sub

    ''' <summary>
    ''' Releases the raster bitmap, the cached thumbnail and the ECW renderer, then resets every
    ''' image field and the zoom, even if one of the releases throws.
    ''' </summary>
    Private Sub UnloadImage()

        'rilascia l'immagine raster
        Try
            If Not mImage.IsNull Then
                FreeImage.Unload(mImage)
            End If
            ' The flag protects against unloading an empty thumbnail handle.
            If mImageThumbnailLoaded Then
                FreeImage.Unload(mImageThumbnail)
            End If
        Finally

            'chiude l'immagine ecw
            Try
                If mEcwOpen Then
                    AxNCSRendererImage.Close(True)
                End If
            Finally

                'azzera le proprietà
                mEcwOpen = False
                mImage = New FIBITMAP
                mBits = IntPtr.Zero
                mInfo = IntPtr.Zero
                mImageThumbnail = New FIBITMAP
                mImageThumbnailLoaded = False
                mImageLoaded = False
                mImageFileName = ""
                mExtension = ""
                mImageSize = New Size
                ' The zoom is set directly, so ZoomChanged is not raised. ScrollPosition is left
                ' as it was.
                mZoomFactor = 1.0

            End Try

        End Try

    End Sub

#End Region

#End Region

#Region "Image"

#Region "Properties Methods and Events"

    <Description("Il buffer grafico per il drawing")> <Category("Aspetto")> <Browsable(False)>
    Public Property BufferedGraphics() As BufferedGraphics
        Get
            Return (mBufferedGraphicsImage)
        End Get
        Set(value As BufferedGraphics)
            mBufferedGraphicsImage = value
        End Set
    End Property

    <Description("Restituisce il nome del file dell'immagine del pannello")> <Category("Aspetto")> <Browsable(False)>
    Public ReadOnly Property ImageFileName As String
        Get
            Return (mImageFileName)
        End Get
    End Property

    <Description("Restituisce la dimensione dell'immagine del pannello")> <Category("Aspetto")> <Browsable(False)>
    Public ReadOnly Property ImageSize() As Size
        Get
            Return (mImageSize)
        End Get
    End Property

    <Description("Restituisce la dimensione dell'immagine del thumbnail")> <Category("Aspetto")> <Browsable(False)>
    Public ReadOnly Property ThumbnailSize() As Size
        Get
            ' An empty size while no thumbnail is cached, such as before the thumbnail form first
            ' draws.
            Return (If(mImageThumbnailLoaded, New Size(FreeImage.GetWidth(mImageThumbnail), FreeImage.GetHeight(mImageThumbnail)), New Size))
        End Get
    End Property

    <Description("Fattore di zoom dell'immagine")> <Category("Aspetto")> <DefaultValue(1)>
    Public Property ZoomFactor() As Double
        Get
            Return (mZoomFactor)
        End Get
        Set(ByVal value As Double)
            Dim mChanged As Boolean = False
            If mZoomFactor <> value Then
                mChanged = True
            End If
            mZoomFactor = value
            If mChanged Then
                RaiseEvent ZoomChanged(Me, New EventArgs)
            End If
        End Set
    End Property

    <Description("La posizione delle barre di scorrimento")> <Category("Layout")> <DefaultValue(0)>
    Public Property ScrollPosition() As Point
        Get
            Return mScrollPosition
        End Get
        Set(value As Point)
            mScrollPosition.X = IIf(value.X < 0, 0, value.X)
            mScrollPosition.Y = IIf(value.Y < 0, 0, value.Y)
        End Set
    End Property

#End Region

#End Region

#Region "Lens"

#Region "Functions And Procedures"

    ''' <summary>
    ''' Loads the lens layout, then creates the lens buffer; this runs inside Show, after picLens
    ''' exists and has its size.
    ''' </summary>
    Private Sub frmPictureBoxPlusLens_Load(sender As Object, e As EventArgs) Handles frmPictureBoxPlusLens.Load

        'load layout
        frmPictureBoxPlusLens.LoadLayout("")

        'buffered graphics
        mBufferedGraphicsContextLens = BufferedGraphicsManager.Current
        Call CreateBufferedGraphicsLens()

    End Sub

    ''' <summary>
    ''' Saves the layout and disposes the buffer, so DrawLens stops drawing until a new lens is
    ''' opened.
    ''' </summary>
    Private Sub frmPictureBoxPlusLens_Closing(sender As Object, e As CancelEventArgs) Handles frmPictureBoxPlusLens.Closing

        'save layout
        frmPictureBoxPlusLens.SaveLayout("")

        'buffered graphics
        If mBufferedGraphicsLens IsNot Nothing Then
            mBufferedGraphicsLens.Dispose()
            mBufferedGraphicsLens = Nothing
        End If

    End Sub

    Private Sub frmPictureBoxPlusLens_ResizeBegin(sender As Object, e As EventArgs) Handles frmPictureBoxPlusLens.ResizeBegin
        'resize
        mLensSize = frmPictureBoxPlusLens.picLens.Size
    End Sub

    Private Sub frmPictureBoxPlusLens_ResizeEnd(sender As Object, e As EventArgs) Handles frmPictureBoxPlusLens.ResizeEnd

        'forza la misura
        Dim lSen = DirectCast(sender, Control)
        ' The form height is set to its width plus the caption height, keeping the lens picture
        ' square.
        lSen.Size = New Size(lSen.Size.Width, lSen.Size.Width + cLensCaptionHeight)

        'resize
        If (mLensSize.Width <> frmPictureBoxPlusLens.picLens.Size.Width OrElse mLensSize.Height <> frmPictureBoxPlusLens.picLens.Size.Height) Then

            'buffered graphics
            Call CreateBufferedGraphicsLens()

            'redraw
            If mImage.IsNull = False Then
                DrawLens()
            End If

        End If

        'focus
        Focus()

    End Sub

    Private Sub LensMouseDown(sender As Object, e As MouseEventArgs)
        'focus
        Focus()
    End Sub

    Private Sub LensClosed(sender As Object, e As EventArgs)
        'Notifica chiusura
        RaiseEvent LensHasBeenClosed(Me, New EventArgs)
    End Sub

    ''' <summary>
    ''' Same as CreateBufferedGraphicsImage, but sized to the lens picture.
    ''' </summary>
    Private Sub CreateBufferedGraphicsLens()

        'bufferedgraphics
        If mBufferedGraphicsContextLens IsNot Nothing Then

            mBufferedGraphicsContextLens.MaximumBuffer = New Size(frmPictureBoxPlusLens.picLens.Width + 1, frmPictureBoxPlusLens.picLens.Height + 1)
            If mBufferedGraphicsLens IsNot Nothing Then
                mBufferedGraphicsLens.Dispose()
                mBufferedGraphicsLens = Nothing
            End If

            Using myGraphics = frmPictureBoxPlusLens.picLens.CreateGraphics()
                mBufferedGraphicsLens = mBufferedGraphicsContextLens.Allocate(myGraphics, New Rectangle(0, 0, frmPictureBoxPlusLens.picLens.Width, frmPictureBoxPlusLens.picLens.Height))
            End Using
            mBufferedGraphicsLens.Graphics.Clear(BackColor)

        End If

    End Sub

    ''' <summary>
    ''' Copies the lens buffer to the picture box; errors are ignored as in the main Paint handler.
    ''' </summary>
    Private Sub LensPaint(sender As Object, e As PaintEventArgs)
        'buffered graphics
        Try

            'render buffer in canvas
            If mBufferedGraphicsLens IsNot Nothing Then mBufferedGraphicsLens.Render(e.Graphics)

        Catch ex As Exception

            'ignore errors

        End Try

    End Sub

    ''' <summary>
    ''' Clears the lens buffer, draws the magnified window and a red crosshair at its center, then
    ''' invalidates the lens picture.
    ''' </summary>
    Private Sub DrawLens()

        'clear 
        If Not mBufferedGraphicsLens Is Nothing Then
            mBufferedGraphicsLens.Graphics.Clear(BackColor)

            'disegna l'immagine
            If IsEcwImage Then
                'ecw
                DrawLensEcw()
            Else
                'raster
                DrawLensRaster()
            End If

            'draw target
            Dim targetSize As Integer = 7
            Dim targetHalfWidth As Integer = frmPictureBoxPlusLens.picLens.Width / 2
            Dim targetHalfHeight As Integer = frmPictureBoxPlusLens.picLens.Height / 2
            mBufferedGraphicsLens.Graphics.DrawLine(penLens, New Point(targetHalfWidth - targetSize, targetHalfHeight), New Point(targetHalfWidth + targetSize, targetHalfHeight))
            mBufferedGraphicsLens.Graphics.DrawLine(penLens, New Point(targetHalfWidth, targetHalfHeight - targetSize), New Point(targetHalfWidth, targetHalfHeight + targetSize))

            'redraw
            frmPictureBoxPlusLens.picLens.Invalidate()
        End If

    End Sub

    Private Sub DrawLensEcw()

        'settaggio della visuale
        ReDim mLensBands(AxNCSRendererImage.NumberOfBands - 1)
        For i As Integer = 0 To AxNCSRendererImage.NumberOfBands - 1
            mLensBands(i) = i
        Next
        ' A 10-pixel world window centered on the mouse pixel, stretched over the whole lens, so a
        ' 200-pixel lens magnifies 20 times. It sets the shared renderer's view, which the next
        ' panel draw sets again.
        mLensWorldTLX = AxNCSRendererImage.OriginX + (mCurrentMouse.X - 5) * AxNCSRendererImage.CellIncrementX
        mLensWorldTLY = AxNCSRendererImage.OriginY + (mCurrentMouse.Y - 5) * AxNCSRendererImage.CellIncrementY
        mLensWorldBRX = AxNCSRendererImage.OriginX + (mCurrentMouse.X + 5) * AxNCSRendererImage.CellIncrementX
        mLensWorldBRY = AxNCSRendererImage.OriginY + (mCurrentMouse.Y + 5) * AxNCSRendererImage.CellIncrementY
        AxNCSRendererImage.SetView(AxNCSRendererImage.NumberOfBands, mLensBands, frmPictureBoxPlusLens.picLens.Width, frmPictureBoxPlusLens.picLens.Height, mLensWorldTLX, mLensWorldTLY, mLensWorldBRX, mLensWorldBRY)

        'caricamento dell'immagine
        AxNCSRendererImage.ReadImage(mLensWorldTLX, mLensWorldTLY, mLensWorldBRX, mLensWorldBRY, frmPictureBoxPlusLens.picLens.Width, frmPictureBoxPlusLens.picLens.Height)

        'disegno dell'immagine sul picturebox
        Dim imageHdc As IntPtr = mBufferedGraphicsLens.Graphics.GetHdc()
        Try
            AxNCSRendererImage.DrawImage(imageHdc.ToInt32, 0, 0, frmPictureBoxPlusLens.picLens.Width, frmPictureBoxPlusLens.picLens.Height, mLensWorldTLX, mLensWorldTLY, mLensWorldBRX, mLensWorldBRY)
        Finally
            mBufferedGraphicsLens.Graphics.ReleaseHdc(imageHdc)
        End Try

    End Sub

    ''' <summary>
    ''' Copies up to 10x10 image pixels near the mouse and stretches them over the whole lens
    ''' picture.
    ''' </summary>
    Private Sub DrawLensRaster()

        'controlla che ci sia un'immagine
        If mImage.IsNull Then Return

        'dimensioni
        Dim leftCenter As Integer
        Dim topCenter As Integer
        Dim sourceWidth As Integer
        Dim sourceHeight As Integer

        'copy
        leftCenter = mCurrentMouse.X - 5
        topCenter = mCurrentMouse.Y - 5
        sourceWidth = cLensPixels
        sourceHeight = cLensPixels
        If leftCenter < 0 Then leftCenter = 0
        If topCenter < 0 Then topCenter = 0
        If leftCenter + sourceWidth > mImageSize.Width Then sourceWidth = mImageSize.Width - leftCenter
        If topCenter + sourceHeight > mImageSize.Height Then sourceHeight = mImageSize.Height - topCenter
        ' Copy counts rows from the top, matching mCurrentMouse.
        Dim mDestImage As FIBITMAP = FreeImage.Copy(mImage, leftCenter, topCenter, leftCenter + sourceWidth, topCenter + sourceHeight)
        If mDestImage.IsNull Then
            Throw New Exception(My.Resources.Messages.ImageDisplayError)
        End If

        Try

            'disegna l'immagine
            SetStretchBltMode(mBufferedGraphicsLens.Graphics, HALFTONE)
            ' YSrc 0 with the copy's full height covers the whole copy, and the zero result is not
            ' checked here.
            StretchDIBits(mBufferedGraphicsLens.Graphics, 0, 0, frmPictureBoxPlusLens.picLens.Width, frmPictureBoxPlusLens.picLens.Height, 0, 0, sourceWidth, sourceHeight, mDestImage)

        Finally
            ' The copied window is unloaded even if drawing throws.
            FreeImage.Unload(mDestImage)
        End Try


    End Sub

#End Region

#End Region

#Region "Thumbnail"

#Region "Functions and Procedures"

    ''' <summary>
    ''' Loads the thumbnail layout, fits the form height to the image aspect ratio and creates the
    ''' thumbnail buffer; this runs inside Show.
    ''' </summary>
    Private Sub frmPictureBoxPlusThumbnail_Load(sender As Object, e As EventArgs) Handles frmPictureBoxPlusThumbnail.Load

        'load layout
        frmPictureBoxPlusThumbnail.LoadLayout("")

        'set height
        If ImageSize.Width > 0 Then
            ' Example: image 4000x2000 and form width 300 give 300x150 plus the caption height.
            frmPictureBoxPlusThumbnail.Size = New Size(frmPictureBoxPlusThumbnail.Size.Width, ImageSize.Height * frmPictureBoxPlusThumbnail.Size.Width / ImageSize.Width + cThumbCaptionHeight)
        End If

        'buffered graphics
        mBufferedGraphicsContextThumbnail = BufferedGraphicsManager.Current
        Call CreateBufferedGraphicsThumbnail()

    End Sub

    ''' <summary>
    ''' Saves the layout and releases both the cached thumbnail and the buffer, so a reopened
    ''' thumbnail is rebuilt.
    ''' </summary>
    Private Sub frmPictureBoxPlusThumbnail_Closing(sender As Object, e As CancelEventArgs) Handles frmPictureBoxPlusThumbnail.Closing

        'save layout
        frmPictureBoxPlusThumbnail.SaveLayout("")

        'cancella
        If mImageThumbnailLoaded Then
            'handled
            If Not IsNothing(mImageThumbnail) Then
                FreeImage.Unload(mImageThumbnail)
            End If
            mImageThumbnail = New FIBITMAP
            mImageThumbnailLoaded = False
        End If

        'buffered graphics
        If mBufferedGraphicsThumbnail IsNot Nothing Then
            mBufferedGraphicsThumbnail.Dispose()
            mBufferedGraphicsThumbnail = Nothing
        End If

    End Sub

    Private Sub frmPictureBoxPlusThumbnail_ResizeBegin(sender As Object, e As EventArgs) Handles frmPictureBoxPlusThumbnail.ResizeBegin
        'resize
        mThumbnailSize = frmPictureBoxPlusThumbnail.picThumbnail.Size
    End Sub

    ''' <summary>
    ''' Keeps the aspect ratio after a resize and, when the picture size changed, rebuilds the
    ''' buffer and the cached thumbnail.
    ''' </summary>
    Private Sub frmPictureBoxPlusThumbnail_ResizeEnd(sender As Object, e As EventArgs) Handles frmPictureBoxPlusThumbnail.ResizeEnd

        'set height
        If ImageSize.Width > 0 Then
            frmPictureBoxPlusThumbnail.Size = New Size(frmPictureBoxPlusThumbnail.Size.Width, ImageSize.Height * frmPictureBoxPlusThumbnail.Size.Width / ImageSize.Width + cThumbCaptionHeight)
        End If

        'resize
        If (mThumbnailSize.Width <> frmPictureBoxPlusThumbnail.picThumbnail.Size.Width OrElse mThumbnailSize.Height <> frmPictureBoxPlusThumbnail.picThumbnail.Size.Height) Then

            'buffered graphics
            Call CreateBufferedGraphicsThumbnail()

            'cancella
            If mImageThumbnailLoaded Then
                'handled
                If Not IsNothing(mImageThumbnail) Then
                    FreeImage.Unload(mImageThumbnail)
                End If
                mImageThumbnail = New FIBITMAP
                mImageThumbnailLoaded = False
            End If

            ' Only a raster thumbnail is rebuilt here; the new ECW buffer stays blank until the
            ' next DrawImage draws the thumbnail.
            If mImage.IsNull = False Then
                'clear
                mBufferedGraphicsThumbnail.Graphics.Clear(BackColor)
                mBufferedGraphicsThumbnail.Graphics.DrawString(My.Resources.Messages.CreatingThumbnail, fonPending, bruPending, 10, 10)

                'redraw
                frmPictureBoxPlusThumbnail.picThumbnail.Invalidate()
                frmPictureBoxPlusThumbnail.picThumbnail.Update()

                'create thumbnail and redraw it
                DrawThumbnail()
            End If

            'focus
            Focus()

        End If

    End Sub

    ''' <summary>
    ''' Gestione del click iniziale nella thumbnail
    ''' </summary>
    ''' <param name="sender">Il controllo del mouse</param>
    ''' <param name="e">I parametri del mouse</param>
    ''' <remarks>Restituisce alla posizione della thumbnail corrispondente alle coordinate reali dell'immagine</remarks>
    Private Sub ThumbnailMouseDown(sender As Object, e As MouseEventArgs)

        ' Moves the view so that the clicked point becomes its center, clamped so the view stays
        ' inside the zoomed image.
        If e.Button = MouseButtons.Left Then

            'PointEventThumbnail.X = posizione X del mouse relativa alla ThumbnailSize, restituisce un punto nella thumbnail pari al punto reale, quindi e.X * (dimensione_immagine_reale/dimensione_thumnail)
            'PointEventThumbnail.Y = posizione Y del mouse relativa alla ThumbnailSize, restituisce un punto nella thumbnail pari al punto reale, quindi e.Y * (dimensione_immagine_reale/dimensione_thumnail)

            '###############################################################################################################
            'Viene restituita non la posizione dell'inquadratura ma la posizione reale
            'anche sopra lo scroll (cioè alla dimesione reale senza scroll). Così il calcolo fatto con questo algoritmo
            'si allinea alla posizione del punto che clicco, centrando l'inquadratura
            '###############################################################################################################

            Dim thumbnailScrollPosition8 As New Point((((e.X * Math.Abs(ImageSize.Width * mZoomFactor)) / frmPictureBoxPlusThumbnail.picThumbnail.Size.Width) - (Size.Width / 2)), (((e.Y * Math.Abs(ImageSize.Height * mZoomFactor)) / frmPictureBoxPlusThumbnail.picThumbnail.Size.Height) - (Size.Height / 2)))
            Dim thumbnailSize8 As New Size(ImageSize.Width * mZoomFactor, ImageSize.Height * mZoomFactor)

            '-----------------------------------------------------------a) controlli di validazione ---------------------------------------------------------------------------------------
            'controlla che la posizione non sfori i limiti, se lo fa allinea i suoi valori
            'Limite superiore e inferiore dei valori
            If thumbnailScrollPosition8.X > thumbnailSize8.Width - Width Then thumbnailScrollPosition8.X = thumbnailSize8.Width - Width
            If thumbnailScrollPosition8.X < 0 Then thumbnailScrollPosition8.X = 0
            If thumbnailScrollPosition8.Y > thumbnailSize8.Height - Height Then thumbnailScrollPosition8.Y = thumbnailSize8.Height - Height
            If thumbnailScrollPosition8.Y < 0 Then thumbnailScrollPosition8.Y = 0

            'draw
            'ordine necessario per lo zoom
            ScrollPosition = thumbnailScrollPosition8
            Call DrawThumbnail()

            'event
            'Notifica posizione cambiata
            RaiseEvent ThumbnailPositionChanged(Me, New EventArgs)

            'focus
            Focus()

        End If

    End Sub

    Private Sub ThumbnailClosed(sender As Object, e As EventArgs)
        'Notifica chiusura
        RaiseEvent ThumbnailHasBeenClosed(Me, New EventArgs)
    End Sub

    ''' <summary>
    ''' Same as CreateBufferedGraphicsImage, but sized to the thumbnail picture.
    ''' </summary>
    Private Sub CreateBufferedGraphicsThumbnail()

        'bufferedgraphics
        If mBufferedGraphicsContextThumbnail IsNot Nothing Then

            mBufferedGraphicsContextThumbnail.MaximumBuffer = New Size(frmPictureBoxPlusThumbnail.picThumbnail.Width + 1, frmPictureBoxPlusThumbnail.picThumbnail.Height + 1)
            If mBufferedGraphicsThumbnail IsNot Nothing Then
                mBufferedGraphicsThumbnail.Dispose()
                mBufferedGraphicsThumbnail = Nothing
            End If

            Using myGraphics = frmPictureBoxPlusThumbnail.picThumbnail.CreateGraphics()
                mBufferedGraphicsThumbnail = mBufferedGraphicsContextThumbnail.Allocate(myGraphics, New Rectangle(0, 0, frmPictureBoxPlusThumbnail.picThumbnail.Width, frmPictureBoxPlusThumbnail.picThumbnail.Height))
            End Using
            mBufferedGraphicsThumbnail.Graphics.Clear(BackColor)

        End If

    End Sub

    ''' <summary>
    ''' Copies the thumbnail buffer to its picture box; errors are ignored.
    ''' </summary>
    Private Sub ThumbnailPaint(sender As Object, e As PaintEventArgs)

        'buffered graphics
        Try

            'render buffer in canvas
            If mBufferedGraphicsThumbnail IsNot Nothing Then mBufferedGraphicsThumbnail.Render(e.Graphics)

        Catch ex As Exception

            'ignore errors

        End Try
    End Sub

    ''' <summary>
    ''' Redraws the whole image into the thumbnail buffer, then the red frame of the visible area.
    ''' Returns without drawing while the buffer is Nothing, as after the form closed.
    ''' </summary>
    Private Sub DrawThumbnail()
        'clear
        If mBufferedGraphicsThumbnail IsNot Nothing Then
            mBufferedGraphicsThumbnail.Graphics.Clear(BackColor)

            'disegna l'immagine
            If IsEcwImage Then
                'ecw
                DrawThumbnailEcw()
            Else
                'raster
                DrawThumbnailRaster()
            End If

            'draw target
            'Proporzione, se avessi uno zoom del 5% allora vedrei solo il 5% dell'immagine e la mia larghezza sarebbe effettivamente 5% minore

            Dim targetRect As New System.Drawing.Rectangle(ScrollPosition.X * frmPictureBoxPlusThumbnail.picThumbnail.Width / ImageSize.Width / mZoomFactor,
                                                           ScrollPosition.Y * frmPictureBoxPlusThumbnail.picThumbnail.Height / ImageSize.Height / mZoomFactor,
                                                           (Size.Width * frmPictureBoxPlusThumbnail.picThumbnail.Width / ImageSize.Width) / mZoomFactor,
                                                           (Size.Height * frmPictureBoxPlusThumbnail.picThumbnail.Height / ImageSize.Height) / mZoomFactor)
            mBufferedGraphicsThumbnail.Graphics.DrawRectangle(penThumb, targetRect)

            'redraw
            frmPictureBoxPlusThumbnail.picThumbnail.Invalidate()
        End If
    End Sub

    ''' <summary>
    ''' Renders the full ECW extent, from the origin to the image size times the cell size, into the
    ''' thumbnail picture, setting the shared renderer's view again.
    ''' </summary>
    Private Sub DrawThumbnailEcw()
        'settaggio della visuale
        ReDim mThumbBands(AxNCSRendererImage.NumberOfBands - 1)
        For i As Integer = 0 To AxNCSRendererImage.NumberOfBands - 1
            mThumbBands(i) = i
        Next
        mThumbWorldTLX = AxNCSRendererImage.OriginX
        mThumbWorldTLY = AxNCSRendererImage.OriginY
        mThumbWorldBRX = mThumbWorldTLX + (ImageSize.Width) * AxNCSRendererImage.CellIncrementX
        mThumbWorldBRY = mThumbWorldTLY + (ImageSize.Height) * AxNCSRendererImage.CellIncrementY
        AxNCSRendererImage.SetView(AxNCSRendererImage.NumberOfBands, mThumbBands, frmPictureBoxPlusThumbnail.picThumbnail.Width, frmPictureBoxPlusThumbnail.picThumbnail.Height, mThumbWorldTLX, mThumbWorldTLY, mThumbWorldBRX, mThumbWorldBRY)

        'caricamento dell'immagine
        AxNCSRendererImage.ReadImage(mThumbWorldTLX, mThumbWorldTLY, mThumbWorldBRX, mThumbWorldBRY, frmPictureBoxPlusThumbnail.picThumbnail.Width, frmPictureBoxPlusThumbnail.picThumbnail.Height)

        'disegno dell'immagine sul picturebox
        Dim imageHdc As IntPtr = mBufferedGraphicsThumbnail.Graphics.GetHdc()
        Try
            AxNCSRendererImage.DrawImage(imageHdc.ToInt32, 0, 0, frmPictureBoxPlusThumbnail.picThumbnail.Width, frmPictureBoxPlusThumbnail.picThumbnail.Height, mThumbWorldTLX, mThumbWorldTLY, mThumbWorldBRX, mThumbWorldBRY)
        Finally
            mBufferedGraphicsThumbnail.Graphics.ReleaseHdc(imageHdc)
        End Try

    End Sub

    ''' <summary>
    ''' Rescales the raster image once to the thumbnail picture size and keeps it in
    ''' mImageThumbnail, so later calls only redraw it until it is unloaded.
    ''' </summary>
    Private Sub DrawThumbnailRaster()
        'controlla che ci sia un'immagine

        If mImage.IsNull = False Then

            'create thumbnail
            If mImageThumbnailLoaded = False Then

                'rescale the image
                mImageThumbnail = FreeImage.Rescale(mImage, frmPictureBoxPlusThumbnail.picThumbnail.Width, frmPictureBoxPlusThumbnail.picThumbnail.Height, FREE_IMAGE_FILTER.FILTER_BICUBIC)
                If mImageThumbnail.IsNull Then
                    ' On failure the field is reset to an empty handle before throwing, and the
                    ' loaded flag stays False.
                    mImageThumbnail = New FIBITMAP
                    Throw New Exception(My.Resources.Messages.ImageDisplayError)
                End If
                mImageThumbnailLoaded = True

            End If

            'disegna l'immagine
            SetStretchBltMode(mBufferedGraphicsThumbnail.Graphics, HALFTONE)
            ' The cached thumbnail already has the picture's size, so it is drawn 1:1.
            StretchDIBits(mBufferedGraphicsThumbnail.Graphics, 0, 0, frmPictureBoxPlusThumbnail.picThumbnail.Width, frmPictureBoxPlusThumbnail.picThumbnail.Height, 0, 0, frmPictureBoxPlusThumbnail.picThumbnail.Width, frmPictureBoxPlusThumbnail.picThumbnail.Height, mImageThumbnail)

        End If

    End Sub

#End Region

#End Region


End Class
