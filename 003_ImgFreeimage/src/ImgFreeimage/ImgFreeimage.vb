' Wraps one native FreeImage bitmap, held in mImage, in an IDisposable class that loads it from a
' file, a stream, a GDI+ bitmap or another bitmap, edits it, reads and writes its metadata and
' saves it. Most editing methods follow one pattern: build a new native bitmap from mImage, throw
' if it is null, free the old one through UnloadImage and store the new handle, so a failed step
' leaves the previous image in place. Methods returning FIBITMAP values hand out copies the caller
' must unload, while GetBits and GetInfo point into mImage itself. Dispose frees the bitmap.
Imports FreeImageAPI
Imports System.IO
Imports System.Runtime.InteropServices
Imports System.Text

Namespace ImgFreeimage
Public Class ImgFreeimage
    Implements IDisposable


    ''' <summary>
    ''' The single native bitmap this instance owns. A null handle means no image is loaded, which
    ''' most public methods reject with NoImageLoaded. Whenever it is replaced, the old handle is
    ''' unloaded first, so any pointer taken from GetBits or GetInfo becomes invalid after a
    ''' conversion, crop, rotate, rescale, load or a Save that changes depth.
    ''' </summary>
    Private mImage As FIBITMAP = New FIBITMAP()
    ''' <summary>
    ''' Set by Dispose(disposing) so that a second Dispose call does not unload the bitmap again.
    ''' </summary>
    Private disposedValue As Boolean = False        ' Per rilevare chiamate ridondanti
    ''' <summary>
    ''' Costruttore per file su disco
    ''' </summary>
    ''' <param name="filename">Nome del file completo di percorso</param>
    Public Sub New(filename As String)

        ' The extension is checked before any native call. For example, "photo.JPG" gives ".JPG",
        ' which is lower-cased and compared with "." plus each lower-cased entry of the list, so
        ' entries are expected without a leading dot.
        Dim lFilename As New FileInfo(filename)
        Dim lExtAllowed As Boolean = False
        Dim lExt() As String = GetLoadExtensions(True)
        For I As Integer = 0 To lExt.Length - 1
            If lFilename.Extension.ToLower() = ("." & lExt(I).ToLower()) Then lExtAllowed = True : Exit For
        Next
        ' The error text is built by replacing the "{0}" placeholder in the resource string with
        ' the rejected extension, including its dot.
        If Not lExtAllowed Then Throw New Exception(My.Resources.Messages.NotSuppExt.Replace("{0}", lFilename.Extension))

        Try
            ' The format is worked out from the file name, not from the file contents, so a file
            ' whose extension passed the check above but names no known format stops here.
            Dim lFif = FreeImageAPI.FreeImage.GetFIFFromFilename(filename)
            If lFif = FREE_IMAGE_FORMAT.FIF_UNKNOWN Then _
                Throw New Exception(My.Resources.Messages.InvalidImage.Replace("{0}", filename))

            Dim lLoadFlags As FREE_IMAGE_LOAD_FLAGS = 0
            ' For JPEG only, the load flag asks FreeImage to rotate the pixels according to the
            ' EXIF orientation tag, so the loaded width and height already reflect the upright
            ' picture.
            If lFif = FREE_IMAGE_FORMAT.FIF_JPEG Then lLoadFlags = lLoadFlags Or FREE_IMAGE_LOAD_FLAGS.JPEG_EXIFROTATE
            Try
                mImage = FreeImage.Load(lFif, filename, lLoadFlags)
                If mImage.IsNull Then _
                Throw New Exception(My.Resources.Messages.InvalidImage.Replace("{0}", filename))
            Catch ex1 As OutOfMemoryException
                Throw New Exception(My.Resources.Messages.ImageTooLarge.Replace("{0}", filename).Replace("{1}", ""), ex1)
            End Try

            ' A bitmap that loaded but has zero width or height is treated as invalid too; both
            ' sides of the Or are always evaluated.
            If FreeImage.GetWidth(mImage) = 0 Or FreeImage.GetHeight(mImage) = 0 Then _
                Throw New Exception(My.Resources.Messages.InvalidImage.Replace("{0}", filename))
        Catch
            UnloadImage(mImage)
            Throw
        End Try
    End Sub

    ''' <summary>
    ''' Costruttore per creare da zero una immagine
    ''' </summary>
    ''' <param name="bpp">Bits per pixel (24 o 32)</param>
    Public Sub New(width As Integer, height As Integer, Optional bpp As Integer = 24)
        Try
            ' Width, height and bpp go straight to FreeImage; the Catch below releases the bitmap
            ' if any later step throws.
            mImage = FreeImage.Allocate(width, height, bpp)
            If (mImage.IsNull) Then Throw New Exception(My.Resources.Messages.UnableCreateImage)
            ' For 1, 4 and 8 bpp the palette is filled with grey levels from black to white. Other
            ' depths have no palette and are left as allocated.
            SetPaletteGreyScale(mImage)
            ' Invert flips every pixel value, or every palette index for palettized images, after
            ' the grey palette is written.
            FreeImage.Invert(mImage) 'Inverto l'immagine per effetto specchio speculare (stranezze del sistema freeimage)
        Catch
            UnloadImage(mImage)
            Throw
        End Try

    End Sub

    ''' <summary>
    ''' Allocates a bitmap filled with col. The palette array is converted entry by entry into
    ''' RGBQUAD values and passed along for palettized depths.
    ''' </summary>
    Public Sub New(width As Integer, height As Integer, col As System.Drawing.Color, palette() As System.Drawing.Color, Optional bpp As Integer = 24)
        Dim lRGBQUAD = New RGBQUAD(col)
        ' UBound gives the last index, so the array has exactly palette.Length entries, matching
        ' the loop below.
        Dim lRGBQUAD_Palette(UBound(palette)) As RGBQUAD
        For xp As Integer = 0 To palette.Length - 1
            lRGBQUAD_Palette(xp) = New RGBQUAD(palette(xp))
        Next

        ' FICO_RGBA tells FreeImage to treat the fill colour as RGBA.
        mImage = FreeImage.AllocateEx(width, height, bpp, lRGBQUAD, FREE_IMAGE_COLOR_OPTIONS.FICO_RGBA, lRGBQUAD_Palette)

        If mImage.IsNull Then Throw New Exception(My.Resources.Messages.UnableCreateImage)

    End Sub

    Public Sub New(bitmap As Bitmap)
        ' The GDI+ bitmap is copied into a new native bitmap, so the caller keeps ownership of the
        ' Bitmap argument and may dispose it afterwards.
        mImage = FreeImage.CreateFromBitmap(bitmap)
        If mImage.IsNull Then Throw New Exception(My.Resources.Messages.UnableCreateImage)
    End Sub

    Public Sub New(fibitmap As FIBITMAP)
        ' Because a clone is stored, the caller still owns the passed FIBITMAP and must unload it
        ' separately; unloading it does not affect this instance.
        mImage = FreeImage.Clone(fibitmap) 'Se non si usa il clone, si rischia che all'eliminazione
        If mImage.IsNull Then Throw New Exception(My.Resources.Messages.UnableCreateImage)
        'dell'immagine di origine, elimini anche l'immagine di riferimento
    End Sub

    Public Sub New(imgFreeimage As ImgFreeimage)
        ' GetImage returns a clone, so both instances own independent bitmaps and disposing one
        ' leaves the other usable. It throws NoImageLoaded if the source instance is empty.
        mImage = imgFreeimage.GetImage()
        If mImage.IsNull Then Throw New Exception(My.Resources.Messages.UnableCreateImage)
    End Sub

    ''' <summary>
    ''' Salva l'immagine su file
    ''' </summary>
    ''' <param name="filename">Percorso del file da salvare</param>
    ''' <param name="dpi">Risoluzione immagine (punti per pollice)</param>
    ''' <param name="quality">Qualità immagine (per jpg, da 1 a 100)</param>
    ''' <returns>True se riuscito</returns>
    <System.ComponentModel.Description("Salva l'immagine su file")>
    Public Function Save(filename As String, Optional dpi As Integer = 0, Optional quality As Integer = 100) As Boolean
        ' Save may replace mImage with a converted bitmap. Depth changes made here for the target
        ' format stay in the instance after the call.
        If mImage.IsNull Then Throw New Exception(My.Resources.Messages.NoImageLoaded)

        ' The target format comes from the file name extension. It drives the bit-depth checks
        ' below, while the save call itself passes FIF_UNKNOWN and lets SaveEx work out the format
        ' again from the same name.
        Dim lFif As FREE_IMAGE_FORMAT = FreeImage.GetFIFFromFilename(filename)

        ' 16 bits a channel (48 or 64 bpp) goes to 24 or 32 bits, the depths the loops below handle
        If FreeImage.GetBPP(mImage) > 32 Then
            ' 64 bpp becomes 32 bpp so an alpha channel is kept, and any other depth above 32
            ' becomes 24. Metadata is copied across before the old bitmap is freed, since the
            ' conversion produces a new bitmap.
            Dim lImage As FIBITMAP = If(FreeImage.GetBPP(mImage) = 64, FreeImage.ConvertTo32Bits(mImage), FreeImage.ConvertTo24Bits(mImage))
            If lImage.IsNull Then Throw New Exception(My.Resources.Messages.ErrorConvertingImage)
            FreeImage.CloneMetadata(lImage, mImage)
            UnloadImage(mImage)
            mImage = lImage
        End If

        ' lBitsPerPixel becomes the depth requested from SaveEx, while lBitsPerPixelOrig keeps the
        ' depth mImage has at this point for the decisions further down.
        Dim lBitsPerPixel As UInteger = FreeImage.GetBPP(mImage)
        Dim lBitsPerPixelOrig As UInteger = lBitsPerPixel

        'controlla sel il formato supporta questo livello di bitsperpixel - se non sale al livello successivo.
        Do Until FreeImage.FIFSupportsExportBPP(lFif, lBitsPerPixel)
            ' Climbs one step at a time to the next standard depth until the format accepts it.
            ' For example, a 1 bpp image and a format that rejects 1 and 4 but accepts 8 goes 1 to
            ' 4 to 8 and stops.
            Select Case lBitsPerPixel
                Case 1
                    lBitsPerPixel = 4
                Case 4
                    lBitsPerPixel = 8
                Case 8
                    lBitsPerPixel = 16
                Case 16
                    lBitsPerPixel = 24
                Case 24
                    lBitsPerPixel = 32
                Case Else
                    Exit Do
            End Select
            ' The climb stops on reaching 32 without checking it, so 32 is tested by the following
            ' descending loop instead. A depth with no case, such as 32 itself, leaves the loop at
            ' once.
            If lBitsPerPixel = 32 Then Exit Do
        Loop
        'controlla sel il formato supporta questo livello di bitsperpixel - se scende al livello inferiore.
        Do Until FreeImage.FIFSupportsExportBPP(lFif, lBitsPerPixel)
            ' Runs only if the climb ended on a depth the format rejects, and steps down from
            ' there. If no lower depth is accepted it stops at 1, so lBitsPerPixel is never left
            ' outside the listed depths.
            Select Case lBitsPerPixel
                Case 32
                    lBitsPerPixel = 24
                Case 24
                    lBitsPerPixel = 16
                Case 16
                    lBitsPerPixel = 8
                Case 8
                    lBitsPerPixel = 4
                Case 4
                    lBitsPerPixel = 1
                Case Else
                    Exit Do
            End Select
            If lBitsPerPixel = 1 Then Exit Do
        Loop

        ' JPEG cannot store 32 bpp, so the pixels are converted to 24 bpp here rather than left to
        ' the save call. This also covers a 64 bpp source, which was reduced to 32 above.
        If lBitsPerPixelOrig = 32 And lFif = FREE_IMAGE_FORMAT.FIF_JPEG Then
            'jpg non gestisce 32bit - lo converte
            Dim lImage As FIBITMAP = FreeImage.ConvertTo24Bits(mImage)
            If lImage.IsNull Then _
                Throw New Exception(My.Resources.Messages.ErrorConvertingImage)
            UnloadImage(mImage)
            mImage = lImage
            lBitsPerPixel = 24
        End If

        ' A 1 bpp image whose save depth had to change is first turned into an 8 bpp greyscale
        ' bitmap, so SaveEx receives a grey image rather than having to widen the 1 bpp data
        ' itself.
        If lBitsPerPixelOrig <> lBitsPerPixel And lBitsPerPixelOrig = 1 Then
            'versioni problematiche di freeimage in sistemi windows con problemi di driver video
            'non converte al momento del save tif 1 a 4 o 8 bit
            'probabilmente anche di altri formati
            Dim lImage As FIBITMAP = FreeImage.ConvertToGreyscale(mImage)
            If lImage.IsNull Then _
                Throw New Exception(My.Resources.Messages.ErrorConvertingImage)
            Try
                ' If CloneMetadata throws, mImage is still the old bitmap and the Finally block
                ' frees the new greyscale copy.
                FreeImage.CloneMetadata(lImage, Me.mImage)
                UnloadImage(mImage)
                mImage = lImage
                ' Resetting lImage to an empty handle after the swap stops the Finally block from
                ' unloading the bitmap that mImage now owns.
                lImage = Nothing
            Finally
                'questo puliva la memoria prima - rimane per sicurezza
                UnloadImage(lImage)
            End Try
        End If

        If dpi <> 0 Then ' image resolution in pixels per inch
            ' 39.3701 is inches per metre. For example, dpi 300 gives 11811.03, stored as 11811
            ' dots per metre on each axis.
            FreeImage.SetDotsPerMeterX(mImage, dpi * 39.3701) ' x resolution
            FreeImage.SetDotsPerMeterY(mImage, dpi * 39.3701) ' y resolution
        End If

        ' save the image
        Dim lSaved As Boolean = False 'Freeimage in condizioni particolare può avere errori
        For xx As Integer = 1 To 10
            ' Quality is passed as the save flags, which for JPEG is read as the 1 to 100 quality
            ' value. lBitsPerPixel is passed as the colour depth, whose enum values equal the bit
            ' counts. False keeps mImage loaded after saving.
            lSaved = FreeImage.SaveEx(mImage, filename, FREE_IMAGE_FORMAT.FIF_UNKNOWN, quality, lBitsPerPixel, False)
            If lSaved Then Exit For
            ' Each failed attempt waits 10 ms, so ten failures cost about 100 ms before Save
            ' returns False without throwing.
            System.Threading.Thread.Sleep(10)
        Next
        Return lSaved
    End Function

    ''' <summary>
    ''' Restituisce l'immagine freeimage
    ''' </summary>
    <System.ComponentModel.Description("Restituisce l'immagine freeimage")>
    Public Function GetImage() As FIBITMAP
        If mImage.IsNull Then Throw New Exception(My.Resources.Messages.NoImageLoaded)
        ' The caller receives its own clone and must unload it. Changes made to it do not reach
        ' mImage.
        Dim retImage As FIBITMAP = FreeImage.Clone(mImage)
        If retImage.IsNull Then Throw New Exception(My.Resources.Messages.UnableCreateImage)
        Return retImage
    End Function

    ''' <summary>
    ''' Restituisce una porzione dell'immagine
    ''' </summary>
    ''' <param name="rectangle">Area da selezionare</param>
    ''' <returns>Immagine estratta</returns>
    <System.ComponentModel.Description("Restituisce una porzione dell'immagine")>
    Public Function GetImage(rectangle As Drawing.Rectangle) As FIBITMAP
        If mImage.IsNull Then Throw New Exception(My.Resources.Messages.NoImageLoaded)
        ' FreeImage.Copy takes right and bottom edges, not sizes. For example, rectangle (10, 20,
        ' 100, 50) becomes left 10, top 20, right 110, bottom 70, a 100 by 50 copy that the caller
        ' must unload.
        Dim lImage = FreeImage.Copy(mImage, rectangle.X, rectangle.Y, rectangle.X + rectangle.Width, rectangle.Y + rectangle.Height)
        If lImage.IsNull Then Throw New Exception(My.Resources.Messages.UnableCreateImage)
        Return lImage
    End Function

    ''' <summary>
    ''' Restituisce le dimensioni dell'immagine
    ''' </summary>
    <System.ComponentModel.Description("Restituisce le dimensioni dell'immagine")>
    Public Function GetSize() As System.Drawing.Size
        ' Unlike the other getters, an empty instance returns a 0 by 0 size instead of throwing.
        If mImage.IsNull = True Then Return New Size(0, 0)
        Return New Size(FreeImage.GetWidth(mImage), FreeImage.GetHeight(mImage))
    End Function

    <System.ComponentModel.Description("Restituisce bits per StretchDIBits")>
    Public Function GetBits() As IntPtr
        If mImage.IsNull Then Throw New Exception(My.Resources.Messages.NoImageLoaded)
        ' The pointer addresses mImage's own pixel buffer. It is valid only while the instance
        ' holds the same bitmap and is not disposed.
        Return FreeImage.GetBits(mImage)
    End Function

    <System.ComponentModel.Description("Restituisce info per StretchDIBits")>
    Public Function GetInfo() As IntPtr
        If mImage.IsNull Then Throw New Exception(My.Resources.Messages.NoImageLoaded)
        ' Returns the native header and palette information for mImage, with the same lifetime
        ' limits as GetBits.
        Return FreeImage.GetInfo(mImage)
    End Function

    ''' <summary>
    ''' Restituisce una porzione dell'immagine in formato bitmap
    ''' </summary>
    ''' <param name="rectangle">Area da selezionare</param>
    ''' <returns>Bitmap</returns>
    <System.ComponentModel.Description("Restituisce una porzione dell'immagine in formato bitmap")>
    Public Function GetBitmap(rectangle As Drawing.Rectangle) As Bitmap
        If mImage.IsNull Then Throw New Exception(My.Resources.Messages.NoImageLoaded)
        ' The rectangle is turned into edges as in GetImage(rectangle). The temporary copy is
        ' unloaded in the Finally block whether or not the conversion to a Bitmap succeeds.
        Dim lImgTemp = FreeImage.Copy(mImage, rectangle.X, rectangle.Y, rectangle.X + rectangle.Width, rectangle.Y + rectangle.Height)
        If lImgTemp.IsNull Then Throw New Exception(My.Resources.Messages.UnableCreateImage)

        Try
            Return FreeImage.GetBitmap(lImgTemp)
        Finally
            UnloadImage(lImgTemp)
        End Try
    End Function

    ''' <summary>
    ''' Imposta una porzione dell'immagine
    ''' </summary>
    ''' <param name="bitmap">Immagine da incollare</param>
    ''' <param name="srcRect">Area sorgente da copiare</param>
    ''' <param name="destPoint">Posizione dove incollare</param>
    ''' <param name="alpha">Trasparenza immagine inserita</param>
    <System.ComponentModel.Description("Imposta una porzione dell'immagine")>
    Public Function SetBitmap(bitmap As Bitmap, srcRect As Drawing.Rectangle, destPoint As Drawing.Point, Optional alpha As Integer = 256) As Boolean
        ' Assigning to the function name sets the result returned if an exception ends the call
        ' before the paste.
        SetBitmap = False
        If mImage.IsNull Then Throw New Exception(My.Resources.Messages.NoImageLoaded)

        Dim lSrcBitmap As Bitmap = Nothing
        Dim lFiBitmap As New FIBITMAP()

        Try
            ' Cloning both crops the source to srcRect and forces 24 bpp, so lFiBitmap always
            ' starts as a 24 bpp native bitmap whatever the input format.
            lSrcBitmap = bitmap.Clone(srcRect, Imaging.PixelFormat.Format24bppRgb) 'FIX Graphics as Unknown Graphics Error
            lFiBitmap = FreeImage.CreateFromBitmap(lSrcBitmap)
            If lFiBitmap.IsNull Then Throw New Exception(My.Resources.Messages.UnableCreateImage)

            'verifica se l'immagine sorgente supera nel numero di colori quella finale
            'se il numero di colori è maggiore è obbligatorio convertire l'immagine da inserire
            'prima in bianco e nero e poi ridurre i colori
            Dim lSrcBpp As UInteger = FreeImage.GetBPP(lFiBitmap)
            Dim lDestBpp As UInteger = FreeImage.GetBPP(mImage)
            ' Only a source deeper than the destination is converted, so with the 24 bpp source
            ' this happens for destinations of 1, 4, 8 or 16 bpp.
            If lSrcBpp > lDestBpp Then
                Dim fiBitmapConvert As New FIBITMAP()
                Select Case lDestBpp
                    Case 1
                        ' For palettized targets the source is made greyscale first, replacing and
                        ' freeing the 24 bpp bitmap, then its depth is reduced. The reduced result
                        ' is checked and swapped in after the Select.
                        fiBitmapConvert = FreeImage.ConvertToGreyscale(lFiBitmap)
                        If fiBitmapConvert.IsNull Then
                            Throw New Exception(My.Resources.Messages.ErrorConvertingImage)
                        End If
                        UnloadImage(lFiBitmap)
                        lFiBitmap = fiBitmapConvert
                        fiBitmapConvert = FreeImage.ConvertColorDepth(lFiBitmap, FREE_IMAGE_COLOR_DEPTH.FICD_01_BPP)
                    Case 4
                        fiBitmapConvert = FreeImage.ConvertToGreyscale(lFiBitmap)
                        If fiBitmapConvert.IsNull Then
                            Throw New Exception(My.Resources.Messages.ErrorConvertingImage)
                        End If
                        UnloadImage(lFiBitmap)
                        lFiBitmap = fiBitmapConvert
                        fiBitmapConvert = FreeImage.ConvertColorDepth(lFiBitmap, FREE_IMAGE_COLOR_DEPTH.FICD_04_BPP)
                    Case 8
                        fiBitmapConvert = FreeImage.ConvertToGreyscale(lFiBitmap)
                        If fiBitmapConvert.IsNull Then
                            Throw New Exception(My.Resources.Messages.ErrorConvertingImage)
                        End If
                        UnloadImage(lFiBitmap)
                        lFiBitmap = fiBitmapConvert
                        fiBitmapConvert = FreeImage.ConvertColorDepth(lFiBitmap, FREE_IMAGE_COLOR_DEPTH.FICD_08_BPP)
                    Case 16
                        ' For 16 bpp and deeper targets the depth is converted directly, with no
                        ' greyscale step.
                        fiBitmapConvert = FreeImage.ConvertColorDepth(lFiBitmap, FREE_IMAGE_COLOR_DEPTH.FICD_16_BPP)
                    Case 24
                        fiBitmapConvert = FreeImage.ConvertColorDepth(lFiBitmap, FREE_IMAGE_COLOR_DEPTH.FICD_24_BPP)
                    Case 32
                        fiBitmapConvert = FreeImage.ConvertColorDepth(lFiBitmap, FREE_IMAGE_COLOR_DEPTH.FICD_32_BPP)
                End Select
                If fiBitmapConvert.IsNull Then Throw New Exception(My.Resources.Messages.ErrorConvertingImage)
                UnloadImage(lFiBitmap)
                lFiBitmap = fiBitmapConvert
            End If

            ' An alpha of 255 or less blends the source into mImage with that factor, while the
            ' default 256 copies the pixels without blending. The Boolean from Paste becomes the
            ' result.
            SetBitmap = FreeImage.Paste(mImage, lFiBitmap, destPoint.X, destPoint.Y, alpha)
        Finally
            ' Both the native copy and the cropped GDI+ clone are released on every path,
            ' including after a failed conversion.
            UnloadImage(lFiBitmap)
            If Not lSrcBitmap Is Nothing Then lSrcBitmap.Dispose()
        End Try
    End Function

    ''' <summary>
    ''' Imposta l'immagine freeimage
    ''' </summary>
    <System.ComponentModel.Description("Imposta l'immagine freeimage")>
    Public Sub Paste(imgFreeimage As ImgFreeimage, left As Integer, top As Integer, Optional alpha As Integer = 255)
        If mImage.IsNull Then Throw New Exception(My.Resources.Messages.NoImageLoaded)
        ' Working on a clone means the source may be this same instance, and the source image is
        ' never changed by the paste.
        Dim lImage As FIBITMAP = imgFreeimage.GetImage()
        Try
            FreeImage.Paste(mImage, lImage, left, top, alpha)
        Finally
            UnloadImage(lImage)
        End Try

    End Sub

    ''' <summary>
    ''' Ridimensiona l'immagine
    ''' </summary>
    ''' <param name="scale">Rapporto ridimensionamento (100.00)</param>
    ''' <param name="imageFilter">Tipo di algoritmo per la qualità del rescale</param>
    <System.ComponentModel.Description("Ridimensiona l'immagine")>
    Public Sub Rescale(scale As Double, Optional imageFilter As FunctionsFreeimage.ImageFilter = FunctionsFreeimage.ImageFilter.Bilinear)
        If mImage.IsNull Then Throw New Exception(My.Resources.Messages.NoImageLoaded)
        ' scale is a percentage, so 100 leaves the image as it is and no new bitmap is made.
        If scale = 100 Then Exit Sub

        ' A filter value not matched below keeps 0, which is the library's box filter.
        Dim lFilter As FREE_IMAGE_FILTER = 0
        Select Case imageFilter
            Case FunctionsFreeimage.ImageFilter.Box
                lFilter = FREE_IMAGE_FILTER.FILTER_BOX
            Case FunctionsFreeimage.ImageFilter.Bilinear
                lFilter = FREE_IMAGE_FILTER.FILTER_BILINEAR
            Case FunctionsFreeimage.ImageFilter.BSpline
                lFilter = FREE_IMAGE_FILTER.FILTER_BSPLINE
            Case FunctionsFreeimage.ImageFilter.BiCubic
                lFilter = FREE_IMAGE_FILTER.FILTER_BICUBIC
            Case FunctionsFreeimage.ImageFilter.CatmullRom
                lFilter = FREE_IMAGE_FILTER.FILTER_CATMULLROM
            Case FunctionsFreeimage.ImageFilter.Lanczos
                lFilter = FREE_IMAGE_FILTER.FILTER_LANCZOS3
        End Select

        ' New sizes are width and height times scale over 100, converted to whole pixels with
        ' rounding to even. For example, an 801 pixel width at 50 gives 400.5, which becomes 400.
        Dim lImage As FIBITMAP = FreeImage.Rescale(mImage,
                                                  FreeImage.GetWidth(mImage) * scale / 100,
                                                  FreeImage.GetHeight(mImage) * scale / 100,
                                                  lFilter)
        If lImage.IsNull Then Throw New Exception(My.Resources.Messages.ErrorRescalingImage)
        UnloadImage(mImage)
        mImage = lImage
    End Sub

    ''' <summary>
    ''' Ruota l'immagine (rotation è in gradi decimali)
    ''' </summary>
    <System.ComponentModel.Description("Ruota l'immagine (rotation è in gradi decimali)")>
    Public Sub Rotate(rotation As Double)
        If mImage.IsNull Then Throw New Exception(My.Resources.Messages.NoImageLoaded)
        ' White fills the parts of the rotated canvas not covered by the original pixels.
        Dim lBackground As New RGBQUAD With {
            .Color = Drawing.Color.White
        }
        Dim lImage As New FIBITMAP()
        Dim lImageRotate As New FIBITMAP()

        If rotation <> 0 Then
            'l'immagine se non è 24bpp arriva con una palette che - in caso di rotazione
            'pari a gradi lineari non ortogonali - da una trasparenza indesiderata
            'quindi va convertita ancora nel migliore dei modi
            Dim lConverted As Boolean = False
            Try
                If FreeImage.GetBPP(mImage) = 24 Then
                    ' A 24 bpp image is rotated directly, so lImage only aliases mImage and
                    ' lConverted stays False. This keeps the Finally block from unloading it a
                    ' second time after mImage is freed below.
                    lImage = mImage
                Else
                    lImage = FreeImage.ConvertTo24Bits(mImage)
                    If lImage.IsNull Then Throw New Exception(My.Resources.Messages.ErrorConvertingImage)
                    lConverted = True
                End If
                lImageRotate = FreeImage.Rotate(lImage, rotation, lBackground)
                If lImageRotate.IsNull Then Throw New Exception(My.Resources.Messages.ErrorRotatingImage)
                UnloadImage(mImage)
                mImage = lImageRotate
                ' Clearing lImageRotate after handing it to mImage stops the Finally block from
                ' unloading the new image. On failure the Finally block frees the rotated bitmap
                ' and any converted copy, while mImage stays unchanged.
                lImageRotate = New FIBITMAP()
            Finally
                If lConverted = True Then UnloadImage(lImage)
                UnloadImage(lImageRotate)
            End Try
        End If

    End Sub

    ''' <summary>
    ''' Ritaglia l'immagine
    ''' </summary>
    ''' <param name="x">Posizione orizzontale</param>
    ''' <param name="y">Posizione verticale</param>
    ''' <param name="width">Larghezza</param>
    ''' <param name="height">Altezza</param>
    Public Sub Crop(x As Integer, y As Integer, width As Integer, height As Integer)
        If mImage.IsNull Then Throw New Exception(My.Resources.Messages.NoImageLoaded)
        ' Right and bottom are x + width and y + height. The cropped copy replaces mImage only
        ' after it has been created.
        Dim lImage = FreeImage.Copy(mImage, x, y, x + width, y + height)
        If lImage.IsNull Then Throw New Exception(My.Resources.Messages.UnableCreateImage)
        UnloadImage(mImage)
        mImage = lImage

    End Sub

    ''' <summary>
    ''' Restituisce la profondità del colore dell'immagine
    ''' </summary>
    <System.ComponentModel.Description("Restituisce la profondità del colore dell'immagine")>
    Public Function GetBpp() As UInteger
        If mImage.IsNull Then Throw New Exception(My.Resources.Messages.NoImageLoaded)
        Return FreeImage.GetBPP(mImage)
    End Function

    ''' <summary>
    ''' Carica l'immagine da uno stream
    ''' </summary>
    <System.ComponentModel.Description("Carica l'immagine da uno stream")>
    Public Sub LoadFromStream(lStream As IO.Stream)

        ' The format is detected from the stream contents. Unlike the other methods, an empty
        ' instance is allowed, and a failed load keeps the current image.
        Dim lImage As FIBITMAP = FreeImage.LoadFromStream(lStream)
        If lImage.IsNull Then Throw New Exception(My.Resources.Messages.UnableCreateImage)
        UnloadImage(mImage)
        mImage = lImage
    End Sub

    ''' <summary>
    ''' Converte l'immagine in scala di grigi
    ''' </summary>
    <System.ComponentModel.Description("Converte l'immagine in scala di grigi")>
    Public Sub ConvertToGreyscale()
        If mImage.IsNull Then Throw New Exception(My.Resources.Messages.NoImageLoaded)
        ' This and the following conversions share one rule: the old bitmap is unloaded only after
        ' the new one exists, so an exception leaves mImage as it was.
        Dim lImage As FIBITMAP = FreeImage.ConvertToGreyscale(mImage)
        If lImage.IsNull Then Throw New Exception(My.Resources.Messages.ErrorConvertingImage)
        UnloadImage(mImage)
        mImage = lImage
    End Sub

    ''' <summary>
    ''' Converte l'immagine in 4 bits
    ''' </summary>
    <System.ComponentModel.Description("Converte l'immagine in 4 bits")>
    Public Sub ConvertTo4Bits()
        If mImage.IsNull Then Throw New Exception(My.Resources.Messages.NoImageLoaded)
        Dim lImage As FIBITMAP = FreeImage.ConvertTo4Bits(mImage)
        If lImage.IsNull Then Throw New Exception(My.Resources.Messages.ErrorConvertingImage)
        UnloadImage(mImage)
        mImage = lImage
    End Sub

    ''' <summary>
    ''' Converte l'immagine in 8 bits
    ''' </summary>
    <System.ComponentModel.Description("Converte l'immagine in 8 bits")>
    Public Sub ConvertTo8Bits()
        If mImage.IsNull Then Throw New Exception(My.Resources.Messages.NoImageLoaded)
        Dim lImage As FIBITMAP = FreeImage.ConvertTo8Bits(mImage)
        If lImage.IsNull Then Throw New Exception(My.Resources.Messages.ErrorConvertingImage)
        UnloadImage(mImage)
        mImage = lImage
    End Sub

    ''' <summary>
    ''' Converte l'immagine in 24 bits
    ''' </summary>
    <System.ComponentModel.Description("Converte l'immagine in 24 bits")>
    Public Sub ConvertTo24Bits()
        If mImage.IsNull Then Throw New Exception(My.Resources.Messages.NoImageLoaded)
        Dim lImage As FIBITMAP = FreeImage.ConvertTo24Bits(mImage)
        If lImage.IsNull Then Throw New Exception(My.Resources.Messages.ErrorConvertingImage)
        UnloadImage(mImage)
        mImage = lImage

    End Sub

    ''' <summary>
    ''' Converte l'immagine in 32 bits
    ''' </summary>
    <System.ComponentModel.Description("Converte l'immagine in 32 bits")>
    Public Sub ConvertTo32Bits()
        If mImage.IsNull Then Throw New Exception(My.Resources.Messages.NoImageLoaded)
        Dim lImage As FIBITMAP = FreeImage.ConvertTo32Bits(mImage)
        If lImage.IsNull Then Throw New Exception(My.Resources.Messages.ErrorConvertingImage)
        UnloadImage(mImage)
        mImage = lImage

    End Sub

    ''' <summary>
    ''' Restituisce il colore di un pixel dell'immagine
    ''' </summary>
    ''' <param name="x">Posizione orizzontale</param>
    ''' <param name="y">Posizione verticale</param>
    ''' <param name="color">Colore del pixel estratto</param>
    ''' <returns>True se il pixel non è fuori dall'immagine</returns>
    <System.ComponentModel.Description("Restituisce il colore di un pixel dell'immagine")>
    Public Function GetPixelColor(x As UInteger, y As UInteger, ByRef color As RGBQUAD) As Boolean
        If mImage.IsNull Then Throw New Exception(My.Resources.Messages.NoImageLoaded)
        ' Pixel coordinates follow FreeImage, where y 0 is the bottom scanline. This call reads
        ' colours from 16, 24 and 32 bpp images and returns False for other depths or coordinates
        ' outside the image.
        Return FreeImage.GetPixelColor(mImage, x, y, color)
    End Function

    ''' <summary>
    ''' Imposta il colore di un pixel dell'immagine
    ''' </summary>
    ''' <param name="x">Posizione orizzontale</param>
    ''' <param name="y">Posizione verticale</param>
    ''' <param name="color">Colore del pixel da impostare</param>
    ''' <returns>True se il pixel non è fuori dall'immagine</returns>
    <System.ComponentModel.Description("Imposta il colore di un pixel dell'immagine")>
    Public Function SetPixelColor(x As UInteger, y As UInteger, ByRef color As RGBQUAD) As Boolean
        If mImage.IsNull Then Throw New Exception(My.Resources.Messages.NoImageLoaded)
        ' Uses the same bottom-up coordinates as GetPixelColor. The colour is written into mImage
        ' in place, so no new bitmap is created.
        Return FreeImage.SetPixelColor(mImage, x, y, color)
    End Function

    ''' <summary>
    ''' Imposta il colore di un pixel dell'immagine
    ''' </summary>
    ''' <param name="x">Posizione orizzontale</param>
    ''' <param name="y">Posizione verticale</param>
    ''' <param name="value">Valore per provare se il pixel è uguale a zero, altrimenti viene impostato il primo colore della palette</param>
    ''' <returns>True se il pixel non è fuori dall'immagine</returns>
    <System.ComponentModel.Description("Imposta il colore di un pixel dell'immagine")>
    Public Function SetPixelIndex(x As UInteger, y As UInteger, ByRef value As Byte) As Boolean
        If mImage.IsNull Then Throw New Exception(My.Resources.Messages.NoImageLoaded)
        ' Writes a palette index, not a colour, so it applies to palettized images. The byte is
        ' passed by reference as FreeImage expects.
        Return FreeImage.SetPixelIndex(mImage, x, y, value)
    End Function

    ''' <summary>
    ''' 'Imposta tutti i pixel di un'immagine indicizzata a 8 bit. Il buffer sorgente è organizzato dall'alto verso il basso.
    ''' </summary>
    ''' <param name="pixels">Buffer dei pixel di origine</param>
    <System.ComponentModel.Description("'Imposta tutti i pixel di un'immagine indicizzata a 8 bit. Il buffer sorgente è organizzato dall'alto verso il basso.")>
    Public Sub SetIndexedPixels(pixels() As Byte)
        If mImage.IsNull Then Throw New Exception(My.Resources.Messages.NoImageLoaded)
        ' Only 8 bpp is accepted because the copy below writes one byte per pixel.
        If FreeImage.GetBPP(mImage) <> 8 Then Throw New Exception(My.Resources.Messages.ImageMustBe8bitIndexed)

        Dim lWidth As Integer = FreeImage.GetWidth(mImage)
        Dim lHeight As Integer = FreeImage.GetHeight(mImage)

        ' La lunghezza del buffer deve essere uguale all'area dell'immagine
        If pixels Is Nothing OrElse pixels.Length <> lWidth * lHeight Then _
                Throw New ArgumentException(My.Resources.Messages.InvalidPixelBuffer)

        ' The pitch is the scanline length in bytes including padding to a 4-byte boundary. For
        ' example, width 5 gives pitch 8, so destination rows are stepped by the pitch while
        ' source rows are stepped by the width and padding bytes are left untouched.
        Dim lStride As Integer = FreeImage.GetPitch(mImage)
        Dim lScan As IntPtr = FreeImage.GetBits(mImage)
        If lScan = IntPtr.Zero Then Throw New Exception(My.Resources.Messages.UnableCreateImage)

        For i As Integer = 0 To lHeight - 1
            ' FreeImage stores scanlines bottom-up while the buffer is top-down, so scanline i
            ' receives source row height-1-i. For example, with height 3 and width 4, scanline 0
            ' gets pixels 8 to 11 and scanline 2 gets pixels 0 to 3.
            Marshal.Copy(pixels, (lHeight - 1 - i) * lWidth, IntPtr.Add(lScan, i * lStride), lWidth)
        Next
    End Sub

    ''' <summary>
    ''' Restituisce tutti metadati dell'immagine
    ''' </summary>
    <System.ComponentModel.Description("Restituisce tutti metadati dell'immagine")>
    Public Function GetImageMetadata() As ArrayList
        If mImage.IsNull Then Throw New Exception(My.Resources.Messages.NoImageLoaded)

        ' Every metadata model attached to the image is walked, and each tag becomes one flat
        ' FunctionsFreeimage.ImageMetadata entry, so the model is kept only as a field on each
        ' entry.
        Dim ImgMetadata As New FreeImageAPI.Metadata.ImageMetadata(mImage)
        Dim ListData As ArrayList = New ArrayList

        For I As Integer = 0 To ImgMetadata.Count - 1
            Dim lmetadata As FreeImageAPI.Metadata.MetadataModel = ImgMetadata.Item(I)
            For IJ As Integer = 0 To lmetadata.Count - 1
                Dim lmetadataTag As FreeImageAPI.Metadata.MetadataTag = lmetadata.Item(IJ)
                Dim lImageMetaData As New FunctionsFreeimage.ImageMetadata

                lImageMetaData.ID = lmetadataTag.ID
                lImageMetaData.Count = lmetadataTag.Count
                lImageMetaData.Key = lmetadataTag.Key
                ' A value that cannot be read is skipped silently, so the entry is still added
                ' with its default Value.
                Try
                    lImageMetaData.Value = lmetadataTag.Value
                Catch ex As Exception
                End Try
                lImageMetaData.Description = lmetadataTag.Description
                lImageMetaData.Length = lmetadataTag.Length
                lImageMetaData.Type = lmetadataTag.Type
                lImageMetaData.Model = lmetadataTag.Model
                ListData.Add(lImageMetaData)
            Next
        Next

        Return ListData
    End Function

    ''' <summary>
    ''' Imposta tutti metadati dell'immagine
    ''' </summary>
    <System.ComponentModel.Description("Imposta tutti metadati dell'immagine")>
    Public Sub SetImageMetadata(lImageMetadataArray As ArrayList)
        For I As Integer = 0 To lImageMetadataArray.Count - 1
            ' Each element must convert to FunctionsFreeimage.ImageMetadata. The first tag that
            ' fails throws, and tags already applied stay on the image.
            SetSingleTagMetadata(lImageMetadataArray(I))
        Next
    End Sub

    ''' <summary>
    ''' Imposta un tag di metadati nell'immagine
    ''' </summary>
    <System.ComponentModel.Description("Imposta un tag di metadati nell'immagine")>
    Public Sub SetSingleTagMetadata(lImageMetadata As FunctionsFreeimage.ImageMetadata)
        If mImage.IsNull Then Throw New Exception(My.Resources.Messages.NoImageLoaded)

        Dim lTag As FITAG

        ' create tag
        lTag = FreeImage.CreateTag()
        If lTag.IsNull Then Throw New Exception(My.Resources.Messages.UnableCreateMetadataTag)

        Try
            Dim ok As Boolean = True
            ' set tag data
            ok = ok And FreeImage.SetTagID(lTag, lImageMetadata.ID)
            ok = ok And FreeImage.SetTagKey(lTag, lImageMetadata.Key)
            If lImageMetadata.Description <> "" Then ok = ok And FreeImage.SetTagDescription(lTag, lImageMetadata.Description)
            ok = ok And FreeImage.SetTagLength(lTag, lImageMetadata.Length)
            ok = ok And FreeImage.SetTagCount(lTag, lImageMetadata.Count)
            ok = ok And FreeImage.SetTagType(lTag, CType(lImageMetadata.Type, FREE_IMAGE_MDTYPE))
            ' The value is turned into raw bytes according to the tag type before it is stored.
            ok = ok And FreeImage.SetTagValue(lTag, GetBytesArray(lImageMetadata.Value, lImageMetadata.Type))

            ' set metadata
            ok = ok And FreeImage.SetMetadata(CType(lImageMetadata.Model, FreeImageAPI.FREE_IMAGE_MDMODEL), mImage, FreeImage.GetTagKey(lTag), lTag)

            If Not ok Then Throw New Exception(My.Resources.Messages.ErrorSettingTag)
        Finally
            ' delete tag
            FreeImage.DeleteTag(lTag)
        End Try

    End Sub

    ''' <summary>
    ''' Restituisce alcuni metadati dell'immagine
    ''' </summary>
    <System.ComponentModel.Description("Restituisce alcuni metadati dell'immagine")>
    Public Function GetSpecificMetadata() As FunctionsFreeimage.SpecificMetadata
        If mImage.IsNull Then Throw New Exception(My.Resources.Messages.NoImageLoaded)

        Dim ImgMetadata As New FreeImageAPI.Metadata.ImageMetadata(mImage)
        Dim lSpecificMetadata As New FunctionsFreeimage.SpecificMetadata

        lSpecificMetadata.size = GetSize()
        ' Empty strings and -1 act as "not found" for the fields below, because a real longitude,
        ' latitude, altitude or direction read from the tags is never negative.
        lSpecificMetadata.title = ""
        lSpecificMetadata.comment = ""
        lSpecificMetadata.author = ""
        lSpecificMetadata.keywords = ""
        lSpecificMetadata.subject = ""
        lSpecificMetadata.equipMake = ""
        lSpecificMetadata.equipModel = ""
        lSpecificMetadata.time = Nothing
        lSpecificMetadata.orientation = 0
        lSpecificMetadata.lonRef = ""
        lSpecificMetadata.lon = -1
        lSpecificMetadata.latRef = ""
        lSpecificMetadata.lat = -1
        lSpecificMetadata.datum = ""
        lSpecificMetadata.ele = -1
        lSpecificMetadata.eleRef = 0
        lSpecificMetadata.direction = -1
        lSpecificMetadata.directionRef = ""

        For I As Integer = 0 To ImgMetadata.Count - 1
            Dim lmetadata As FreeImageAPI.Metadata.MetadataModel = ImgMetadata.Item(I)
            For J As Integer = 0 To lmetadata.Count - 1
                Dim lmetadataTag As FreeImageAPI.Metadata.MetadataTag = lmetadata.Item(J)
                Try
                    ' Keys are matched across every model, so if the same key appears in more than
                    ' one, the one read last wins. Any exception while reading a tag is swallowed
                    ' and leaves that field at its default.
                    Select Case lmetadataTag.Key
                        Case "XPTitle"
                            ' XP tags hold UTF-16 text ending in a null character, which Substring
                            ' drops. For example, bytes H,0,i,0,0,0 decode to "Hi" plus a null and
                            ' become "Hi".
                            lSpecificMetadata.title = Encoding.Unicode.GetString(lmetadataTag.Value)
                            lSpecificMetadata.title = lSpecificMetadata.title.Substring(0, lSpecificMetadata.title.Length - 1)
                        Case "XPComment"
                            lSpecificMetadata.comment = Encoding.Unicode.GetString(lmetadataTag.Value)
                            lSpecificMetadata.comment = lSpecificMetadata.comment.Substring(0, lSpecificMetadata.comment.Length - 1)
                        Case "XPAuthor"
                            lSpecificMetadata.author = Encoding.Unicode.GetString(lmetadataTag.Value)
                            lSpecificMetadata.author = lSpecificMetadata.author.Substring(0, lSpecificMetadata.author.Length - 1)
                        Case "XPKeywords"
                            lSpecificMetadata.keywords = Encoding.Unicode.GetString(lmetadataTag.Value)
                            lSpecificMetadata.keywords = lSpecificMetadata.keywords.Substring(0, lSpecificMetadata.keywords.Length - 1)
                        Case "XPSubject"
                            lSpecificMetadata.subject = Encoding.Unicode.GetString(lmetadataTag.Value)
                            lSpecificMetadata.subject = lSpecificMetadata.subject.Substring(0, lSpecificMetadata.subject.Length - 1)
                        Case "Make"
                            ' ASCII tag values end in a terminator, so the last character is
                            ' removed in the same way here and for the other text tags below.
                            lSpecificMetadata.equipMake = lmetadataTag.Value.ToString()
                            lSpecificMetadata.equipMake = lSpecificMetadata.equipMake.Substring(0, lSpecificMetadata.equipMake.Length - 1)
                        Case "Model"
                            lSpecificMetadata.equipModel = lmetadataTag.Value.ToString()
                            lSpecificMetadata.equipModel = lSpecificMetadata.equipModel.Substring(0, lSpecificMetadata.equipModel.Length - 1)
                        Case "DateTimeOriginal"
                            Dim ldatatime As String = lmetadataTag.Value.ToString()
                            ' The value is read at fixed positions in the form "YYYY:MM:DD
                            ' HH:MM:SS": year at 0, month at 5, day at 8, hour at 11, minute at
                            ' 14, second at 17. Any other layout throws and is ignored.
                            lSpecificMetadata.time = New Date(ldatatime.Substring(0, 4), ldatatime.Substring(5, 2), ldatatime.Substring(8, 2), ldatatime.Substring(11, 2), ldatatime.Substring(14, 2), ldatatime.Substring(17, 2))
                        Case "Orientation"
                            lSpecificMetadata.orientation = lmetadataTag.Value(0)
                        Case "GPSLongitudeRef"
                            lSpecificMetadata.lonRef = lmetadataTag.Value.ToString()
                            lSpecificMetadata.lonRef = lSpecificMetadata.lonRef.Substring(0, lSpecificMetadata.lonRef.Length - 1)
                        Case "GPSLongitude"
                            ' Degrees, minutes and seconds are three rationals. For example, 45,
                            ' 30 and 36 give 45 + 0.5 + 0.01 = 45.51. The hemisphere stays in the
                            ' separate reference field, so the value is never negative.
                            Dim lDegree As Double = RationalToDouble(lmetadataTag.Value(0))
                            Dim lMinutes As Double = RationalToDouble(lmetadataTag.Value(1))
                            Dim lSeconds As Double = RationalToDouble(lmetadataTag.Value(2))
                            lSpecificMetadata.lon = lDegree + (lMinutes / 60) + (lSeconds / 3600)
                        Case "GPSLatitudeRef"
                            lSpecificMetadata.latRef = lmetadataTag.Value.ToString()
                            lSpecificMetadata.latRef = lSpecificMetadata.latRef.Substring(0, lSpecificMetadata.latRef.Length - 1)
                        Case "GPSLatitude"
                            Dim lDegree As Double = RationalToDouble(lmetadataTag.Value(0))
                            Dim lMinutes As Double = RationalToDouble(lmetadataTag.Value(1))
                            Dim lSeconds As Double = RationalToDouble(lmetadataTag.Value(2))
                            lSpecificMetadata.lat = lDegree + (lMinutes / 60) + (lSeconds / 3600)
                        Case "GPSMapDatum"
                            lSpecificMetadata.datum = lmetadataTag.Value.ToString()
                            lSpecificMetadata.datum = lSpecificMetadata.datum.Substring(0, lSpecificMetadata.datum.Length - 1)
                            ' Both spellings of the datum are stored as "WGS84".
                            If lSpecificMetadata.datum = "WGS-84" Then lSpecificMetadata.datum = "WGS84"
                        Case "GPSAltitude"
                            lSpecificMetadata.ele = RationalToDouble(lmetadataTag.Value(0))
                        Case "GPSAltitudeRef"
                            lSpecificMetadata.eleRef = CByte(lmetadataTag.Value(0))
                        Case "GPSImgDirection"
                            lSpecificMetadata.direction = RationalToDouble(lmetadataTag.Value(0))
                        Case "GPSImgDirectionRef"
                            lSpecificMetadata.directionRef = lmetadataTag.Value.ToString()
                            lSpecificMetadata.directionRef = lSpecificMetadata.directionRef.Substring(0, lSpecificMetadata.directionRef.Length - 1)
                    End Select
                Catch ex As Exception

                End Try
            Next
        Next

        Return lSpecificMetadata
    End Function

    ''' <summary>
    ''' Handles unsigned and signed rationals alike. For example, 3/2 gives 1.5. Any other type
    ''' gives 0.0, and a zero denominator yields an infinite or NaN Double rather than an exception.
    ''' </summary>
    Private Function RationalToDouble(value As Object) As Double
        If TypeOf (value) Is FIURational Then
            Dim u As FIURational = CType(value, FreeImageAPI.FIURational)
            Return CDbl(u.Numerator) / CDbl(u.Denominator)
        ElseIf TypeOf (value) Is FIRational Then
            Dim u As FIRational = CType(value, FreeImageAPI.FIRational)
            Return CDbl(u.Numerator) / CDbl(u.Denominator)
        Else
            Return 0.0
        End If
    End Function

    ''' <summary>
    ''' Cancella tutti i metadati di un modello dell'immagine
    ''' </summary>
    <System.ComponentModel.Description("Cancella tutti i metadati di un modello dell'immagine")>
    Public Sub DeleteImageMetadata(lModel As Integer)
        If mImage.IsNull Then Throw New Exception(My.Resources.Messages.NoImageLoaded)

        Dim lMetadataModel As FreeImageAPI.FREE_IMAGE_MDMODEL = CType(lModel, FreeImageAPI.FREE_IMAGE_MDMODEL)
        Dim lTag As FITAG

        ' create tag
        lTag = FreeImage.CreateTag()
        If lTag.IsNull Then Throw New Exception(My.Resources.Messages.UnableCreateMetadataTag)

        Try
            ' set metadata
            If Not FreeImage.SetMetadata(lMetadataModel, mImage, Nothing, lTag) Then Throw New Exception(My.Resources.Messages.ErrorSettingTag)
        Finally
            ' delete tag
            FreeImage.DeleteTag(lTag)
        End Try
    End Sub

    ''' <summary>
    ''' Holds one coordinate as sign, whole degrees, whole minutes and seconds, the form produced by
    ''' RadToDms.
    ''' </summary>
    Private Class CoordDMS
        Public Sub New(lSign As Integer, lDegree As Integer, lMinutes As Integer, lSeconds As Double)
            Me.Sign = lSign
            Me.Degree = lDegree
            Me.Minutes = lMinutes
            Me.Seconds = lSeconds
        End Sub
        Public Sign As Integer '-1 sud o ovest - 1 nord o est
        Public Degree As Integer
        Public Minutes As Integer
        Public Seconds As Double
    End Class

    ''' <summary>
    ''' Its values match the library's model enum, so a model stored as an integer can be cast to
    ''' either enum.
    ''' </summary>
    Public Enum FREE_IMAGE_MDMODEL
        FIMD_NODATA = -1 'no metadata attached
        FIMD_COMMENTS = 0 'single comment or keywords
        FIMD_EXIF_MAIN = 1 'Exif main tag from the Exif-TIFF standard
        FIMD_EXIF_EXIF = 2 'Exif exif tag from the Exif standard
        FIMD_EXIF_GPS = 3 'Exif gps tag from the Exif standard
        FIMD_EXIF_MAKERNOTE = 4 'Exif makernote tag from the Exif standard
        FIMD_EXIF_INTEROP = 5 'Exif interoperability tag from the Exif standard
        FIMD_IPTC = 6 'IPTC tag from the IPTC/NAA standard
        FIMD_XMP = 7 'Abobe XMP tag (extensible metadata platform)
        FIMD_GEOTIFF = 8 'Geotiff metadata tag
        FIMD_ANIMATION = 9 'Specific metadata used in animation framework
        FIMD_CUSTOM = 10 'Used to attach other types of metadata
        FIMD_EXIF_RAW = 11 'Exif metadata created in the RAW file
    End Enum

#Region "Funzioni private"

    ''' <summary>
    ''' Converts radians to degrees, then splits them. For example, -12.5 degrees gives sign -1, 12
    ''' degrees, 30 minutes and 0 seconds. A zero angle gets sign 1 through IIf.
    ''' </summary>
    Private Function RadToDms(Radiant As Double, DecimalSec As Integer) As CoordDMS
        Dim lDegree As Double = (Radiant * 180 / Math.PI)
        Dim lSign As Integer = IIf(Math.Sign(lDegree) = 0, 1, Math.Sign(lDegree))

        Dim lRemainderDegree As Integer = Math.Abs(CInt(Fix(lDegree)))
        Dim lminutes As Double = (Math.Abs(lDegree) - lRemainderDegree) * 60
        Dim lRemainderMinutes As Integer = CInt(Fix(lminutes))
        Dim lSeconds As Double = Math.Round(((lminutes - lRemainderMinutes) * 60), DecimalSec)
        ' Rounding can push seconds to 60, which is carried upward. For example, 10.9999999
        ' degrees with 2 decimals gives 59 minutes and 60.00 seconds, which becomes 11 degrees, 0
        ' minutes, 0 seconds.
        If lSeconds >= 60 Then
            lSeconds = 0
            lRemainderMinutes += 1
            If lRemainderMinutes = 60 Then
                lRemainderMinutes = 0
                lRemainderDegree += 1
            End If
        End If

        Return New CoordDMS(lSign, lRemainderDegree, lRemainderMinutes, lSeconds)
    End Function

    ''' <summary>
    ''' Produces the raw bytes SetTagValue stores for each metadata type, so lValue must already
    ''' have the .NET type that matches lType.
    ''' </summary>
    Private Function GetBytesArray(lValue As Object, lType As UShort) As Byte()
        Select Case CType(lType, FREE_IMAGE_MDTYPE)
            Case FREE_IMAGE_MDTYPE.FIDT_NOTYPE
                Return Nothing
            Case FREE_IMAGE_MDTYPE.FIDT_ASCII
                Return System.Text.Encoding.ASCII.GetBytes(lValue.ToString)
            Case FREE_IMAGE_MDTYPE.FIDT_UNDEFINED
                ' FIDT_UNDEFINED expects a Byte or a Byte array. FIDT_IFD expects a UInteger written in the
                ' machine's byte order.
                If TypeOf lValue Is Byte() Then Return DirectCast(lValue, Byte())
                Return {DirectCast(lValue, Byte)}
            Case FREE_IMAGE_MDTYPE.FIDT_IFD
                Return BitConverter.GetBytes(DirectCast(lValue, UInteger))
            Case Else
                ' Other types are treated as arrays of fixed-size elements sized from the first
                ' one, so the value must be a non-empty array. For example, three UShort values
                ' give 6 bytes copied in memory order.
                Dim lArray As Array = lValue
                Dim lLenElem As Integer = Marshal.SizeOf(lArray(0))
                Dim lLenght(lArray.Length * lLenElem - 1) As Byte
                FreeImage.CopyMemory(lLenght, lArray, lArray.Length * lLenElem)
                Return lLenght
        End Select
    End Function

    ''' <summary>
    ''' Takes the handle ByRef and always resets it to an empty handle, so the caller's variable can
    ''' no longer point at freed memory and repeated calls on it do nothing.
    ''' </summary>
    Private Sub UnloadImage(ByRef lImage As FIBITMAP)
        If Not IsNothing(lImage) AndAlso Not lImage.IsNull Then FreeImage.Unload(lImage)
        lImage = New FIBITMAP
    End Sub

    ''' <summary>
    ''' Palette entries are blue, green, red, alpha bytes. 1 bpp gets black then white, 4 bpp gets
    ''' 16 greys in steps of 16, so index 15 is 240, and 8 bpp gets 256 greys where each index
    ''' equals its level. Other depths are not touched.
    ''' </summary>
    Private Sub SetPaletteGreyScale(lImage As FIBITMAP)
        Dim lBpp As UInteger = FreeImage.GetBPP(lImage)
        Dim lScan As IntPtr
        Select Case lBpp
            Case 1
                Dim PaletteData As Byte() = {
                                          &H0, &H0, &H0, &HFF,
                                          &HFF, &HFF, &HFF, &HFF
                                        }
                lScan = FreeImage.GetPalette(lImage)
                Marshal.Copy(PaletteData, 0, lScan, &H8)
            Case 4
                Dim PaletteData As Byte() = New Byte(63) {}
                For I As Integer = 0 To 15
                    PaletteData(I * 4) = I * 16   ' blue
                    PaletteData(I * 4 + 1) = I * 16   ' green
                    PaletteData(I * 4 + 2) = I * 16   ' red
                    PaletteData(I * 4 + 3) = &HFF
                Next
                lScan = FreeImage.GetPalette(lImage)
                Marshal.Copy(PaletteData, 0, lScan, &H40)
            Case 8
                Dim PaletteData As Byte() = New Byte(1023) {}
                For I As Integer = 0 To 255
                    PaletteData(I * 4) = I   ' blue
                    PaletteData(I * 4 + 1) = I   ' green
                    PaletteData(I * 4 + 2) = I   ' red
                    PaletteData(I * 4 + 3) = &HFF
                Next

                lScan = FreeImage.GetPalette(lImage)
                Marshal.Copy(PaletteData, 0, lScan, &H400)
        End Select
    End Sub


#End Region


#Region "IDisposable Support"
    ' Questo codice è aggiunto da Visual Basic per implementare in modo corretto il modello Disposable.
    Public Sub Dispose() Implements IDisposable.Dispose
        ' Non modificare questo codice.  Inserire il codice di pulitura in Dispose(disposing As Boolean).
        Dispose(True)
        ' Finalization is suppressed because Dispose(True) has already released the native bitmap.
        GC.SuppressFinalize(Me)
    End Sub
#End Region


    ''' <summary>
    ''' The native bitmap is unloaded only when disposing is True. disposedValue stops a second call
    ''' from unloading it again, although UnloadImage would already skip an empty handle.
    ''' </summary>
    Protected Overridable Sub Dispose(disposing As Boolean)
        If Not Me.disposedValue Then
            If disposing Then
                Me.UnloadImage(mImage)
            End If
        End If
        Me.disposedValue = True
    End Sub
End Class


End Namespace
