' Wraps one native FreeImage bitmap handle in a disposable object that loads, creates, converts,
' crops, rescales, rotates, pastes into and saves images, and reads or writes their metadata. The
' handle lives in mImage. Operations that reshape or reconvert the image build a new bitmap,
' unload the old one and keep a clone of the result, so pointers or handles taken earlier go
' stale. Many public members throw NoImageLoaded while the handle is null, so an instance must
' first be built from a file, a size, a Bitmap or another image, or be filled by LoadFromStream.
' Metadata leaves as FunctionsFreeimage.ImageMetadata records and comes back through
' GetBytesArray, which turns each value into the raw bytes a tag needs.
Imports FreeImageAPI
Imports System.Drawing.Imaging
Imports System.ComponentModel
Imports FreeImageAPI.Metadata
Imports System.Runtime.InteropServices

Public Class ImgFreeimage
    Implements IDisposable

    ''' <summary>
    ''' Holds a coordinate as degrees, minutes and seconds, with the sign kept apart so that the
    ''' three magnitudes are never negative.
    ''' </summary>
    Private Class CoordDMS
        Public Sign As Integer
        Public Degree As Integer
        Public Minutes As Integer
        Public Seconds As Double
        Public Sub New(lSign As Integer, lDegree As Integer, lMinutes As Integer, lSeconds As Double)
            Sign = lSign
            Degree = lDegree
            Minutes = lMinutes
            Seconds = lSeconds
        End Sub
    End Class


    ''' <summary>
    ''' Starts as an empty handle whose IsNull is true, which is what makes the guarded methods
    ''' throw NoImageLoaded until an image is loaded or allocated.
    ''' </summary>
    Private mImage As FIBITMAP = New FIBITMAP()

    ''' <summary>
    ''' Loads an image from disk after checking its extension against the load list from
    ''' FunctionsFreeimage.GetLoadExtensions; an unknown extension throws NotSuppExt before any file
    ''' access.
    ''' </summary>
    Public Sub New(filename As String)
        Dim myFileInfo As IO.FileInfo = New IO.FileInfo(filename)

        Dim ExtFound As Boolean = False
        Dim Extensions As String() = FunctionsFreeimage.GetLoadExtensions(True)
        For I As Integer = 0 To Extensions.Length - 1
            ' The comparison ignores case and adds the dot, because list entries are bare:
            ' "photo.JPG" gives ".jpg", which matches an entry "jpg".
            If myFileInfo.Extension.ToLower = "." & Extensions(I).ToLower Then
                ExtFound = True
                Exit For
            End If
        Next

        If (ExtFound = False) Then
            Throw New Exception(My.Resources.Messages.NotSuppExt.Replace("{0}", myFileInfo.Extension))
        End If

        Try
            Dim type As FREE_IMAGE_FORMAT = FreeImage.GetFIFFromFilename(filename)
            Dim flags As FREE_IMAGE_LOAD_FLAGS = 0

            ' Only when the format code detected from the file name is 2 is the EXIF rotation flag
            ' added, so the bitmap arrives already turned by its orientation tag.
            If (type = 2) Then
                flags = flags Or FREE_IMAGE_LOAD_FLAGS.JPEG_EXIFROTATE
            End If

            mImage = FreeImage.Load(type, filename, flags)

            ' A load that yields zero width or height is handled as a failure, the same as a load
            ' that throws.
            If (FreeImage.GetWidth(mImage) = 0 Or FreeImage.GetHeight(mImage) = 0) Then
                UnloadImage(mImage)
                mImage = New FIBITMAP
                Throw New Exception(My.Resources.Messages.InvalidImage.Replace("{0}", filename))
            End If
        Catch ex As Exception
            ' Every failure in the Try block, the zero-size check included, ends here and is
            ' rethrown as the same InvalidImage message, so callers cannot tell one cause from
            ' another.
            UnloadImage(mImage)
            Throw New Exception(My.Resources.Messages.InvalidImage.Replace("{0}", filename))
        End Try


    End Sub

    ''' <summary>
    ''' Allocates a blank bitmap of the given size, writes a grey ramp into its palette when the
    ''' depth has one (1, 4 or 8 bpp), and then inverts the pixels; at the default 24 bpp the
    ''' palette step does nothing.
    ''' </summary>
    Public Sub New(width As Integer, height As Integer, Optional bpp As Integer = 24)
        mImage = FreeImage.Allocate(width, height, bpp)
        SetPaletteGreyScale(mImage)
        FreeImage.Invert(mImage)
    End Sub


    ''' <summary>
    ''' Allocates a bitmap filled with col, handing the converted palette to AllocateEx together
    ''' with the RGBA colour option.
    ''' </summary>
    Public Sub New(width As Integer, height As Integer, col As Color, palette() As Color, Optional bpp As Integer = 24)
        Dim mColor As RGBQUAD = New RGBQUAD(col)

        ' UBound sizes the target array to the same number of entries as palette; an empty palette
        ' gives an empty RGBQUAD array.
        Dim mPalette(UBound(palette)) As RGBQUAD
        For i As Integer = 0 To palette.Length - 1
            mPalette(i) = New RGBQUAD(palette(i))
        Next

        mImage = FreeImage.AllocateEx(width, height, bpp, mColor, FREE_IMAGE_COLOR_OPTIONS.FICO_RGBA, mPalette)
    End Sub

    ''' <summary>
    ''' Converts the .NET Bitmap into a new native bitmap; the Bitmap passed in stays owned by the
    ''' caller.
    ''' </summary>
    Public Sub New(bitmap As Bitmap)
        mImage = FreeImage.CreateFromBitmap(bitmap)
    End Sub

    ''' <summary>
    ''' Clones the handle, so the caller keeps ownership of the FIBITMAP passed in and must free it.
    ''' </summary>
    Public Sub New(fibitmap As FIBITMAP)
        mImage = FreeImage.Clone(fibitmap)
    End Sub

    ''' <summary>
    ''' GetImage already returns a clone, which is cloned again and then freed, so this instance
    ''' never shares a native bitmap with the source.
    ''' </summary>
    Public Sub New(imgFreeimage As ImgFreeimage)
        Dim image As FIBITMAP = imgFreeimage.GetImage()
        mImage = FreeImage.Clone(image)

        UnloadImage(image)

        System.GC.Collect()
    End Sub

    ''' <summary>
    ''' Save may change the held image for good: a 32-bit image saved as JPEG becomes 24-bit, and a
    ''' 1-bit image is replaced by its greyscale version whenever a different depth is chosen.
    ''' </summary>
    <Description("Salva l'immagine su file")>
    Public Function Save(filename As String, Optional dpi As Integer = 0, Optional quality As Integer = 100) As Boolean
        If mImage.IsNull Then
            Throw New Exception(My.Resources.Messages.NoImageLoaded)
        End If

        Dim type As FREE_IMAGE_FORMAT = FreeImage.GetFIFFromFilename(filename)
        Dim bpp As UInteger = FreeImage.GetBPP(mImage)
        Dim bppOld = bpp

        ' If error is going up the chain of bpp
        Do
            ' Climbs the chain 1, 4, 8, 16, 24, 32 until the format accepts a depth. Example: a
            ' 1-bit image bound for a format that first accepts 8 bits goes 1, 4, 8 and stops. A
            ' depth outside the chain, such as 48, leaves at once unchanged.
            If FreeImage.FIFSupportsExportBPP(type, bpp) Then
                Exit Do
            End If

            If bpp = 1 Then
                bpp = 4
            ElseIf bpp = 4 Then
                bpp = 8
            ElseIf bpp = 8 Then
                bpp = 16
            ElseIf bpp = 16 Then
                bpp = 24
            ElseIf bpp = 24 Then
                bpp = 32
            Else
                Exit Do
            End If
        Loop Until bpp = 32

        ' If error is going down the chain of bpp
        Do
            ' Runs when the climb ended without a match. It starts from the depth the climb left
            ' behind, so 32 is tested here first, and then steps down to 1. When no depth fits,
            ' bpp is left at 1.
            If FreeImage.FIFSupportsExportBPP(type, bpp) Then
                Exit Do
            End If

            If bpp = 32 Then
                bpp = 24
            ElseIf bpp = 24 Then
                bpp = 16
            ElseIf bpp = 16 Then
                bpp = 8
            ElseIf bpp = 8 Then
                bpp = 4
            ElseIf bpp = 4 Then
                bpp = 1
            Else
                Exit Do
            End If
        Loop Until bpp = 1

        ' bppOld is compared here, not the searched bpp, so any 32-bit source saved as JPEG ends
        ' up as a 24-bit copy in mImage and is saved at 24 bits.
        If (bppOld = 32 And type = FREE_IMAGE_FORMAT.FIF_JPEG) Then
            Dim w As UInteger = FreeImage.GetWidth(mImage)
            Dim h As UInteger = FreeImage.GetHeight(mImage)

            Dim tmpImage As FIBITMAP = FreeImage.Allocate(w, h, bpp)

            UnloadImage(tmpImage)
            tmpImage = FreeImage.ConvertTo24Bits(mImage)

            UnloadImage(mImage)
            mImage = FreeImage.Clone(tmpImage)

            UnloadImage(tmpImage)

            bpp = 24
        End If

        ' A 1-bit image that has to be written at another depth is first turned into greyscale,
        ' and its metadata is copied across so that the saved file keeps its tags.
        If (bppOld <> bpp) And bppOld = 1 Then
            Dim w As UInteger = FreeImage.GetWidth(mImage)
            Dim h As UInteger = FreeImage.GetHeight(mImage)

            Dim tmpImage As FIBITMAP = FreeImage.Allocate(w, h, bpp)

            UnloadImage(tmpImage)
            tmpImage = FreeImage.ConvertToGreyscale(mImage)
            FreeImage.CloneMetadata(tmpImage, mImage)

            UnloadImage(mImage)
            mImage = FreeImage.Clone(tmpImage)

            UnloadImage(tmpImage)
        End If

        ' The DPI is turned into dots per metre with 39.3701 inches per metre: 300 dpi gives
        ' 11811.03, which CUInt rounds to 11811. Zero leaves the stored resolution as it is.
        If dpi <> 0 Then
            FreeImage.SetDotsPerMeterX(mImage, CUInt(dpi * 39.3701))
            FreeImage.SetDotsPerMeterY(mImage, CUInt(dpi * 39.3701))
        End If

        ' Controllo se ci sono problemi a scrivere il file (es. antivirus usato)
        Dim Ris As Boolean = False
        For I As Integer = 1 To 10
            ' -1 lets SaveEx take the format from the file name, bpp sets the output depth, and
            ' False keeps mImage loaded after the write. Each failed attempt waits 10 ms, and
            ' after ten attempts the last result is returned.
            Ris = FreeImage.SaveEx(mImage, filename, -1, quality, bpp, False)
            If Ris = True Then
                Exit For
            End If
            System.Threading.Thread.Sleep(10)
        Next
        Return Ris

    End Function

    ''' <summary>
    ''' The returned handle is a fresh clone that the caller owns and must unload, as the copy
    ''' constructor and Paste do.
    ''' </summary>
    <Description("Restituisce l'immagine freeimage")>
    Public Function GetImage() As FIBITMAP
        If mImage.IsNull Then
            Throw New Exception(My.Resources.Messages.NoImageLoaded)
        End If

        Return FreeImage.Clone(mImage)
    End Function

    ''' <summary>
    ''' Copy takes left, top, right and bottom, so right and bottom are built from the size:
    ''' Rectangle(10, 20, 100, 50) copies from (10, 20) to (110, 70), a region 100 by 50. The caller
    ''' owns the result.
    ''' </summary>
    <Description("Restituisce una porzione dell'immagine")>
    Public Function GetImage(rectangle As Rectangle) As FIBITMAP
        If mImage.IsNull Then
            Throw New Exception(My.Resources.Messages.NoImageLoaded)
        End If

        Dim image As FIBITMAP

        image = FreeImage.Copy(mImage, rectangle.X, rectangle.Y, rectangle.X + rectangle.Width, rectangle.Y + rectangle.Height)

        Return image
    End Function

    ''' <summary>
    ''' Unlike most members this returns a 0 by 0 size instead of throwing when no image is loaded.
    ''' </summary>
    <Description("Restituisce le dimensioni dell'immagine")>
    Public Function GetSize() As Size
        If mImage.IsNull Then
            Return New Size(0, 0)
        End If

        Dim Size As Size = New Size(FreeImage.GetWidth(mImage), FreeImage.GetHeight(mImage))
        Return Size

    End Function

    ''' <summary>
    ''' The pointers point into the bitmap currently in mImage and carry no null check. They go
    ''' stale once any method unloads and replaces mImage, for example Crop, Rescale, Rotate, the
    ''' conversions or some saves.
    ''' </summary>
    <Description("Restituisce bits per StretchDIBits")>
    Public Function GetBits() As IntPtr
        Return FreeImage.GetBits(mImage)
    End Function

    <Description("Restituisce info per StretchDIBits")>
    Public Function GetInfo() As IntPtr
        Return FreeImage.GetInfo(mImage)
    End Function

    ''' <summary>
    ''' Copies the region with the same edge rule as GetImage(rectangle), turns it into a .NET
    ''' Bitmap owned by the caller, and frees the native copy.
    ''' </summary>
    <Description("Restituisce una porzione dell'immagine in formato bitmap")>
    Public Function GetBitmap(rectangle As Rectangle) As Bitmap
        If mImage.IsNull Then
            Throw New Exception(My.Resources.Messages.NoImageLoaded)
        End If

        Dim image As FIBITMAP = FreeImage.Copy(mImage, rectangle.X, rectangle.Y, rectangle.X + rectangle.Width, rectangle.Y + rectangle.Height)
        Dim mBitmap As Bitmap = FreeImage.GetBitmap(image)

        UnloadImage(image)

        Return mBitmap

    End Function

    ''' <summary>
    ''' Pastes part of a .NET Bitmap into the held image at destPoint, first bringing the pasted
    ''' piece to the held image's depth when it is deeper.
    ''' </summary>
    <Description("Imposta una porzione dell'immagine")>
    Public Function SetBitmap(bitmap As Bitmap, srcRect As Rectangle, destPoint As Point, Optional alpha As Integer = 256) As Boolean
        If mImage.IsNull Then
            Throw New Exception(My.Resources.Messages.NoImageLoaded)
        End If

        Dim image As FIBITMAP

        ' Cloning the source region as 24bppRgb fixes the depth of the piece whatever the source
        ' Bitmap format was.
        Dim srcBitmap As Bitmap = bitmap.Clone(srcRect, Imaging.PixelFormat.Format24bppRgb)
        image = FreeImage.CreateFromBitmap(srcBitmap)
        srcBitmap.Dispose()

        Dim bppNew As UInteger
        Dim bppOld As UInteger

        bppNew = FreeImage.GetBPP(image)
        bppOld = FreeImage.GetBPP(mImage)

        ' For 1, 4 and 8 bpp targets the piece becomes greyscale and is then cut to the target
        ' depth. ReplaceImage frees each intermediate bitmap unless a conversion handed back the
        ' same handle.
        If bppNew > bppOld Then

            Select Case bppOld
                Case 1
                    ReplaceImage(image, FreeImage.ConvertToGreyscale(image))
                    ReplaceImage(image, FreeImage.ConvertColorDepth(image, FREE_IMAGE_COLOR_DEPTH.FICD_01_BPP))
                Case 4
                    ReplaceImage(image, FreeImage.ConvertToGreyscale(image))
                    ReplaceImage(image, FreeImage.ConvertColorDepth(image, FREE_IMAGE_COLOR_DEPTH.FICD_04_BPP))
                Case 8
                    ReplaceImage(image, FreeImage.ConvertToGreyscale(image))
                    ReplaceImage(image, FreeImage.ConvertColorDepth(image, FREE_IMAGE_COLOR_DEPTH.FICD_08_BPP))
                Case 16
                    ReplaceImage(image, FreeImage.ConvertColorDepth(image, FREE_IMAGE_COLOR_DEPTH.FICD_16_BPP))
                Case 24
                    image = FreeImage.ConvertColorDepth(image, FREE_IMAGE_COLOR_DEPTH.FICD_24_BPP)
                Case 32
                    image = FreeImage.ConvertColorDepth(image, FREE_IMAGE_COLOR_DEPTH.FICD_32_BPP)
            End Select

        End If

        ' alpha goes straight to FreeImage.Paste; it defaults to 256 here but to 255 in Paste
        ' below. The result of Paste is returned as it is.
        Dim ris As Boolean = FreeImage.Paste(mImage, image, destPoint.X, destPoint.Y, alpha)
        UnloadImage(image)

        System.GC.Collect()

        Return ris

    End Function

    ''' <summary>
    ''' Pastes a clone of the other image at left and top and then frees the clone. The other
    ''' instance is never changed, and the Boolean from FreeImage.Paste is ignored.
    ''' </summary>
    <Description("Imposta l'immagine freeimage")>
    Public Sub Paste(imgFreeimage As ImgFreeimage, left As Integer, top As Integer, Optional alpha As Integer = 255)
        If mImage.IsNull Then
            Throw New Exception(My.Resources.Messages.NoImageLoaded)
        End If

        Dim image As FIBITMAP = imgFreeimage.GetImage()

        FreeImage.Paste(mImage, image, left, top, alpha)

        UnloadImage(image)

        System.GC.Collect()
    End Sub

    ''' <summary>
    ''' scale is a percentage of the current size; the result replaces mImage, so repeated calls
    ''' compound.
    ''' </summary>
    <Description("Ridimensiona l'immagine")>
    Public Sub Rescale(scale As Double, Optional imageFilter As FunctionsFreeimage.ImageFilter = FunctionsFreeimage.ImageFilter.Bilinear)

        If mImage.IsNull Then
            Throw New Exception(My.Resources.Messages.NoImageLoaded)
        End If

        ' A scale of exactly 100 returns without touching the image, which also avoids a pointless
        ' resample.
        If scale = 100 Then
            Exit Sub
        End If

        ' Box is the starting value, so a filter value that matches no case resamples with the box
        ' filter.
        Dim filter As FREE_IMAGE_FILTER = FREE_IMAGE_FILTER.FILTER_BOX
        Select Case imageFilter
            Case FunctionsFreeimage.ImageFilter.Box
                filter = FREE_IMAGE_FILTER.FILTER_BOX
            Case FunctionsFreeimage.ImageFilter.Bilinear
                filter = FREE_IMAGE_FILTER.FILTER_BILINEAR
            Case FunctionsFreeimage.ImageFilter.BSpline
                filter = FREE_IMAGE_FILTER.FILTER_BSPLINE
            Case FunctionsFreeimage.ImageFilter.BiCubic
                filter = FREE_IMAGE_FILTER.FILTER_BICUBIC
            Case FunctionsFreeimage.ImageFilter.CatmullRom
                filter = FREE_IMAGE_FILTER.FILTER_CATMULLROM
            Case FunctionsFreeimage.ImageFilter.Lanczos
                filter = FREE_IMAGE_FILTER.FILTER_LANCZOS3
        End Select

        Dim image As FIBITMAP
        image = New FIBITMAP
        ' Width and height are multiplied by scale and then divided by 100: an 800 by 600 image at
        ' scale 50 becomes 400 by 300.
        image = FreeImage.Rescale(mImage, FreeImage.GetWidth(mImage) * scale / 100, FreeImage.GetHeight(mImage) * scale / 100, filter)

        UnloadImage(mImage)
        mImage = FreeImage.Clone(image)
        UnloadImage(image)

    End Sub


    ''' <summary>
    ''' The angle is taken in decimal degrees, and zero returns early after the load check. The
    ''' rotated result always replaces mImage at 24 bits, whatever the depth was before.
    ''' </summary>
    <Description("Ruota l'immagine (rotation è in gradi decimali)")>
    Public Sub Rotate(rotation As Double)

        If mImage.IsNull Then
            Throw New Exception(My.Resources.Messages.NoImageLoaded)
        End If

        Dim color As RGBQUAD

        If rotation = 0 Then
            Exit Sub
        End If

        color.Color = Drawing.Color.White

        Dim image As FIBITMAP
        Dim i32bpp As FIBITMAP

        i32bpp = New FIBITMAP

        ' The rotation works on a 24-bit copy, so paletted or 1-bit images are rotated in full
        ' colour.
        i32bpp = FreeImage.ConvertTo24Bits(mImage)

        ' White fills the corners that the turned image no longer covers.
        image = FreeImage.Rotate(Of RGBQUAD)(i32bpp, rotation, color)

        UnloadImage(mImage)
        mImage = FreeImage.Clone(image)

        UnloadImage(i32bpp)
        UnloadImage(image)

    End Sub

    ''' <summary>
    ''' Replaces the image with the region from (x, y) to (x + width, y + height), using the same
    ''' edge rule as GetImage(rectangle).
    ''' </summary>
    Public Sub Crop(x As Integer, y As Integer, width As Integer, height As Integer)
        If mImage.IsNull Then
            Throw New Exception(My.Resources.Messages.NoImageLoaded)
        End If

        Dim image As New FIBITMAP

        image = FreeImage.Copy(mImage, x, y, x + width, y + height)

        UnloadImage(mImage)
        mImage = FreeImage.Clone(image)

        UnloadImage(image)
    End Sub

    <Description("Restituisce la profondità del colore dell'immagine")>
    Public Function GetBpp() As UInteger
        If mImage.IsNull Then
            Throw New Exception(My.Resources.Messages.NoImageLoaded)
        End If

        Return FreeImage.GetBPP(mImage)

    End Function

    ''' <summary>
    ''' Frees the current image and takes whatever the library reads from the stream, which does its
    ''' own format detection. There is no load check here, so this works on an empty instance too.
    ''' </summary>
    <Description("Carica l'immagine da uno stream")>
    Public Sub LoadFromStream(lStream As IO.Stream)
        UnloadImage(mImage)
        mImage = FreeImage.LoadFromStream(lStream)
    End Sub

    ''' <summary>
    ''' Each conversion method follows the same steps: convert into a new handle, free the old
    ''' image, store a clone of the converted one, then free the converted handle so that only the
    ''' clone is left.
    ''' </summary>
    <Description("Converte l'immagine in scala di grigi")>
    Public Sub ConvertToGreyscale()
        If mImage.IsNull Then
            Throw New Exception(My.Resources.Messages.NoImageLoaded)
        End If

        Dim image As New FIBITMAP
        image = FreeImage.ConvertToGreyscale(mImage)

        UnloadImage(mImage)
        mImage = FreeImage.Clone(image)

        UnloadImage(image)
    End Sub

    <Description("Converte l'immagine in 4 bits")>
    Public Sub ConvertTo4Bits()
        If mImage.IsNull Then
            Throw New Exception(My.Resources.Messages.NoImageLoaded)
        End If

        Dim image As New FIBITMAP
        image = FreeImage.ConvertTo4Bits(mImage)

        UnloadImage(mImage)
        mImage = FreeImage.Clone(image)

        UnloadImage(image)
    End Sub

    <Description("Converte l'immagine in 8 bits")>
    Public Sub ConvertTo8Bits()
        If mImage.IsNull Then
            Throw New Exception(My.Resources.Messages.NoImageLoaded)
        End If

        Dim image As New FIBITMAP
        image = FreeImage.ConvertTo8Bits(mImage)

        UnloadImage(mImage)
        mImage = FreeImage.Clone(image)

        UnloadImage(image)
    End Sub


    <Description("Converte l'immagine in 24 bits")>
    Public Sub ConvertTo24Bits()
        If mImage.IsNull Then
            Throw New Exception(My.Resources.Messages.NoImageLoaded)
        End If

        Dim image As New FIBITMAP
        image = FreeImage.ConvertTo24Bits(mImage)

        UnloadImage(mImage)
        mImage = FreeImage.Clone(image)

        UnloadImage(image)
    End Sub

    <Description("Converte l'immagine in 32 bits")>
    Public Sub ConvertTo32Bits()
        If mImage.IsNull Then
            Throw New Exception(My.Resources.Messages.NoImageLoaded)
        End If

        Dim image As New FIBITMAP
        image = FreeImage.ConvertTo32Bits(mImage)

        UnloadImage(mImage)
        mImage = FreeImage.Clone(image)

        UnloadImage(image)
    End Sub

    ''' <summary>
    ''' Forwards to FreeImage.SetPixelColor on the held image and returns the library's Boolean
    ''' without change.
    ''' </summary>
    <Description("Imposta il colore di un pixel dell'immagine")>
    Public Function SetPixelColor(x As UInteger, y As UInteger, ByRef color As RGBQUAD) As Boolean
        If mImage.IsNull Then
            Throw New Exception(My.Resources.Messages.NoImageLoaded)
        End If

        Return FreeImage.SetPixelColor(mImage, x, y, color)
    End Function

    ''' <summary>
    ''' Writes a palette index instead of a colour, so it suits paletted depths; the library's
    ''' Boolean result is returned unchanged.
    ''' </summary>
    <Description("Imposta il colore di un pixel dell'immagine")>
    Public Function SetPixelIndex(x As UInteger, y As UInteger, ByRef value As Byte) As Boolean
        If mImage.IsNull Then
            Throw New Exception(My.Resources.Messages.NoImageLoaded)
        End If

        Return FreeImage.SetPixelIndex(mImage, x, y, value)
    End Function

    ''' <summary>
    ''' Walks every metadata model and every tag within it, copying each tag into a
    ''' FunctionsFreeimage.ImageMetadata record; the list keeps model order and then tag order.
    ''' </summary>
    <Description("Restituisce tutti metadati dell'immagine")>
    Public Function GetImageMetadata() As ArrayList
        If mImage.IsNull Then
            Throw New Exception(My.Resources.Messages.NoImageLoaded)
        End If

        Dim metadata As ImageMetadata = New ImageMetadata(mImage)
        Dim lImageMetadataArray As ArrayList = New ArrayList()

        For i As Integer = 0 To metadata.Count - 1
            Dim model As MetadataModel = metadata(i)

            For j As Integer = 0 To model.Count - 1
                Dim tag As MetadataTag = model(j)

                Dim lImageMetadata As FunctionsFreeimage.ImageMetadata
                lImageMetadata = New FunctionsFreeimage.ImageMetadata

                lImageMetadata.ID = tag.ID
                lImageMetadata.Count = tag.Count
                lImageMetadata.Key = tag.Key
                ' A tag whose value cannot be read is still added, with Value left at its default,
                ' so that one bad tag does not end the listing.
                Try

                    lImageMetadata.Value = tag.Value
                Catch ex As Exception

                End Try
                lImageMetadata.Description = tag.Description
                lImageMetadata.Length = tag.Length
                lImageMetadata.Type = tag.Type
                lImageMetadata.Model = tag.Model

                lImageMetadataArray.Add(lImageMetadata)
            Next
        Next
        Return lImageMetadataArray

    End Function

    ''' <summary>
    ''' Applies the records in list order through SetSingleTagMetadata. The first failing tag
    ''' throws, tags already written stay, and the rest are skipped. An empty list does nothing,
    ''' even when no image is loaded.
    ''' </summary>
    <Description("Imposta tutti metadati dell'immagine")>
    Public Sub SetImageMetadata(lImageMetadataArray As ArrayList)

        For i As Integer = 0 To lImageMetadataArray.Count - 1
            Dim lImageMetadata As FunctionsFreeimage.ImageMetadata
            lImageMetadata = lImageMetadataArray(i)

            SetSingleTagMetadata(lImageMetadata)
        Next

    End Sub

    ''' <summary>
    ''' Builds a native tag from the record, attaches it to the held image under the record's model
    ''' and key, and deletes the tag afterwards.
    ''' </summary>
    <Description("Imposta un tag di metadati nell'immagine")>
    Public Sub SetSingleTagMetadata(lImageMetadata As FunctionsFreeimage.ImageMetadata)
        If mImage.IsNull Then
            Throw New Exception(My.Resources.Messages.NoImageLoaded)
        End If

        Dim tag As FITAG = FreeImage.CreateTag()
        Dim ris As Boolean = True

        ' VB's And does not short-circuit, so every setter still runs after an earlier one fails,
        ' and a single False anywhere ends in the generic exception below.
        ris = ris And FreeImage.SetTagID(tag, lImageMetadata.ID)
        ris = ris And FreeImage.SetTagKey(tag, lImageMetadata.Key)
        ' The description is only set when it is not empty, so a blank description is never
        ' written to the tag.
        If lImageMetadata.Description <> "" Then
            ris = ris And FreeImage.SetTagDescription(tag, lImageMetadata.Description)
        End If
        ris = ris And FreeImage.SetTagLength(tag, lImageMetadata.Length)
        ris = ris And FreeImage.SetTagCount(tag, lImageMetadata.Count)
        ris = ris And FreeImage.SetTagType(tag, lImageMetadata.Type)
        ris = ris And FreeImage.SetTagValue(tag, GetBytesArray(lImageMetadata.Value, lImageMetadata.Type))
        ' The key is read back from the tag just built, so the stored key is the one the setter
        ' accepted.
        ris = ris And FreeImage.SetMetadata(lImageMetadata.Model, mImage, FreeImage.GetTagKey(tag), tag)
        FreeImage.DeleteTag(tag)

        If Not ris Then
            Throw New Exception("Error setting tag")
        End If
    End Sub

    ''' <summary>
    ''' Gathers a fixed set of descriptive, camera and GPS fields into one record by matching tag
    ''' keys over every model. A tag met more than once overwrites the earlier value.
    ''' </summary>
    <Description("Restituisce alcuni metadati dell'immagine")>
    Public Function GetSpecificMetadata() As FunctionsFreeimage.SpecificMetadata
        If mImage.IsNull Then
            Throw New Exception(My.Resources.Messages.NoImageLoaded)
        End If

        Dim metadata As ImageMetadata = New ImageMetadata(mImage)
        Dim specificMetadata As FunctionsFreeimage.SpecificMetadata

        specificMetadata = New FunctionsFreeimage.SpecificMetadata

        ' The defaults act as "not present" markers: empty strings, DateTime.MinValue,
        ' Decimal.MinValue for the numbers, and zero for orientation and altitude reference.
        specificMetadata.size = GetSize()
        specificMetadata.title = ""
        specificMetadata.comment = ""
        specificMetadata.author = ""
        specificMetadata.keywords = ""
        specificMetadata.subject = ""
        specificMetadata.equipMake = ""
        specificMetadata.equipModel = ""
        specificMetadata.time = DateTime.MinValue
        specificMetadata.orientation = 0
        specificMetadata.lonRef = ""
        specificMetadata.lon = Decimal.MinValue
        specificMetadata.latRef = ""
        specificMetadata.lat = Decimal.MinValue
        specificMetadata.datum = ""
        specificMetadata.ele = Decimal.MinValue
        specificMetadata.eleRef = 0
        specificMetadata.direction = Decimal.MinValue
        specificMetadata.directionRef = ""

        For i As Integer = 0 To metadata.Count - 1
            Dim model As MetadataModel = metadata(i)

            For j As Integer = 0 To model.Count - 1
                Dim tag As MetadataTag = model(j)

                ' Each tag is parsed inside its own Try, so a malformed or short value leaves that
                ' field at its default and the scan goes on.
                Try
                    Select Case tag.Key
                        Case "XPTitle"
                            ' The XP tags hold UTF-16 text whose last character is dropped: the
                            ' bytes for "Hi" followed by two zero bytes decode to "Hi" plus a null
                            ' character, and trimming leaves "Hi".
                            specificMetadata.title = System.Text.Encoding.Unicode.GetString(tag.Value)
                            specificMetadata.title = specificMetadata.title.Substring(0, specificMetadata.title.Length - 1)
                        Case "XPComment"
                            specificMetadata.comment = System.Text.Encoding.Unicode.GetString(tag.Value)
                            specificMetadata.comment = specificMetadata.comment.Substring(0, specificMetadata.comment.Length - 1)
                        Case "XPAuthor"
                            specificMetadata.author = System.Text.Encoding.Unicode.GetString(tag.Value)
                            specificMetadata.author = specificMetadata.author.Substring(0, specificMetadata.author.Length - 1)
                        Case "XPKeywords"
                            specificMetadata.keywords = System.Text.Encoding.Unicode.GetString(tag.Value)
                            specificMetadata.keywords = specificMetadata.keywords.Substring(0, specificMetadata.keywords.Length - 1)
                        Case "XPSubject"
                            specificMetadata.subject = System.Text.Encoding.Unicode.GetString(tag.Value)
                            specificMetadata.subject = specificMetadata.subject.Substring(0, specificMetadata.subject.Length - 1)
                        Case "Make"
                            ' ASCII tags come back as strings with one trailing character, which
                            ' is cut off; an empty value makes Substring throw, and the Catch then
                            ' keeps the default.
                            specificMetadata.equipMake = tag.Value.ToString()
                            specificMetadata.equipMake = specificMetadata.equipMake.Substring(0, specificMetadata.equipMake.Length - 1)

                        Case "Model"
                            specificMetadata.equipModel = tag.Value.ToString()
                            specificMetadata.equipModel = specificMetadata.equipModel.Substring(0, specificMetadata.equipModel.Length - 1)
                        Case "DateTimeOriginal"
                            Dim dateString As String = tag.Value.ToString()
                            ' The value is cut at fixed positions: characters 0 to 3 give the
                            ' year, 5 to 6 the month, 8 to 9 the day, 11 to 12 the hour, 14 to 15
                            ' the minute and 17 to 18 the second. Any other layout throws and
                            ' leaves MinValue.
                            specificMetadata.time = New DateTime(CInt(dateString.Substring(0, 4)), CInt(dateString.Substring(5, 2)), CInt(dateString.Substring(8, 2)), CInt(dateString.Substring(11, 2)), CInt(dateString.Substring(14, 2)), CInt(dateString.Substring(17, 2)))
                        Case "Orientation"
                            specificMetadata.orientation = tag.Value(0)

                        Case "GPSLongitudeRef"
                            specificMetadata.lonRef = tag.Value.ToString()
                            specificMetadata.lonRef = specificMetadata.lonRef.Substring(0, specificMetadata.lonRef.Length - 1)

                        ' Three rationals for degrees, minutes and seconds become decimal degrees:
                        ' 45, 30 and 36 give 45 + 30 / 60 + 36 / 3600 = 45.51. No sign is applied;
                        ' the hemisphere stays in lonRef.
                        Case "GPSLongitude"
                            Dim CFIURational1, CFIURational2, CFIURational3 As FIURational
                            Dim Deg1, Min1, Sec1, DegLon As Double

                            CFIURational1 = CType(tag.Value(0), FIURational)
                            CFIURational2 = CType(tag.Value(1), FIURational)
                            CFIURational3 = CType(tag.Value(2), FIURational)

                            Deg1 = CFIURational1.Numerator / CFIURational1.Denominator
                            Min1 = CFIURational2.Numerator / CFIURational2.Denominator
                            Sec1 = CFIURational3.Numerator / CFIURational3.Denominator

                            DegLon = Deg1 + Min1 / 60.0 + Sec1 / 3600.0

                            specificMetadata.lon = DegLon

                        Case "GPSLatitudeRef"
                            specificMetadata.latRef = tag.Value.ToString()
                            specificMetadata.latRef = specificMetadata.latRef.Substring(0, specificMetadata.latRef.Length - 1)

                        ' Latitude uses the same sum as longitude and also stays positive, with
                        ' the hemisphere kept in latRef.
                        Case "GPSLatitude"
                            Dim deg, min, sec As FIURational
                            Dim dLat As Double
                            Dim Deg1, Min1, Sec1 As Double

                            deg = tag.Value(0)
                            min = tag.Value(1)
                            sec = tag.Value(2)

                            Deg1 = deg.Numerator / deg.Denominator
                            Min1 = min.Numerator / min.Denominator
                            Sec1 = sec.Numerator / sec.Denominator

                            dLat = Deg1 + Min1 / 60 + Sec1 / 3600.0

                            specificMetadata.lat = dLat

                        Case "GPSMapDatum"
                            specificMetadata.datum = tag.Value.ToString()
                            specificMetadata.datum = specificMetadata.datum.Substring(0, specificMetadata.datum.Length - 1)
                            ' The trimmed datum is normalised, so "WGS-84" and "WGS84" are both
                            ' reported as "WGS84".
                            If specificMetadata.datum = "WGS-84" Then
                                specificMetadata.datum = "WGS84"
                            End If

                        ' Altitude and image direction each take a single rational and store
                        ' numerator divided by denominator, for example 1255 / 10 = 125.5.
                        Case "GPSAltitude"
                            Dim T As FIURational

                            T = tag.Value(0)

                            specificMetadata.ele = T.Numerator / T.Denominator

                        Case "GPSAltitudeRef"
                            specificMetadata.eleRef = CByte(tag.Value(0))

                        Case "GPSImgDirection"
                            Dim T As FIURational

                            T = tag.Value(0)

                            specificMetadata.direction = T.Numerator / T.Denominator


                        Case "GPSImgDirectionRef"
                            specificMetadata.directionRef = tag.Value.ToString()
                            specificMetadata.directionRef = specificMetadata.directionRef.Substring(0, specificMetadata.directionRef.Length - 1)

                    End Select

                Catch ex As Exception

                End Try

            Next

        Next

        Return specificMetadata

    End Function

    ''' <summary>
    ''' lModel is copied into an Int32 and passed to SetMetadata with a Nothing key and a freshly
    ''' created empty tag, which is then deleted. Nothing is reported back.
    ''' </summary>
    <Description("Cancella tutti i metadati di un modello dell'immagine")>
    Public Sub DeleteImageMetadata(lModel As Integer)
        If mImage.IsNull Then
            Throw New Exception(My.Resources.Messages.NoImageLoaded)
        End If

        Dim I32Model As Int32 = lModel

        Dim Musebuf As FITAG = FreeImage.CreateTag()

        FreeImage.SetMetadata(I32Model, mImage, Nothing, Musebuf)

        FreeImage.DeleteTag(Musebuf)

    End Sub

    ''' <summary>
    ''' Converts an angle in radians to degrees, minutes and seconds, with seconds rounded to
    ''' DecimalSec decimal places.
    ''' </summary>
    Private Function RadToDms(Radiant As Double, DecimalSec As Integer) As CoordDMS
        Dim dDegree As Double = Radiant * 180 / Math.PI
        ' Math.Sign returns 0 for a zero angle, and that is mapped to +1, so Sign is always 1 or
        ' -1.
        Dim lSign As Integer = CInt(IIf(Math.Sign(dDegree) = 0, 1, Math.Sign(dDegree)))
        Dim lDegree As Integer = Math.Abs(CInt(Fix(dDegree)))
        Dim dMinutes As Double = (Math.Abs(dDegree) - lDegree) * 60
        Dim lMinutes As Integer = CInt(Fix(dMinutes))
        Dim dSeconds As Double = Math.Round((dMinutes - lMinutes) * 60, DecimalSec)

        ' Rounding can push seconds up to 60, which then carries: 10.9999999 degrees gives 59
        ' minutes and 59.99964 seconds, which rounds to 60 with zero decimals, so the result
        ' becomes 11 degrees, 0 minutes, 0 seconds.
        If dSeconds >= 60 Then
            dSeconds = 0
            lMinutes = lMinutes + 1
            If lMinutes = 60 Then
                lMinutes = 0
                lDegree = lDegree + 1
            End If
        End If

        Return New CoordDMS(lSign, lDegree, lMinutes, dSeconds)
    End Function

    '//-------------------------------------------------------------------------------------------
    '//
    '// GetBytesArray: Restituisce un array di byte per la scrittura dei tags di metadati
    '//
    '// Ingresso: Value: Oggetto, saranno solamenete dei CFIURational
    '//           Type: Tipo di metadato
    '//
    '// Uscita: Array di Byte
    '//
    '//-------------------------------------------------------------------------------------------
    Private Function GetBytesArray(lValue As Object, lType As UInt16) As Byte()
        Dim ArrayByte() As Byte = Nothing

        ' The metadata type decides the byte layout. ASCII uses the text's ASCII bytes, UNDEFINED
        ' needs a boxed Byte, and IFD needs a boxed UInteger written as 4 bytes. DirectCast throws
        ' when the boxed type differs.
        Select Case lType
            Case FREE_IMAGE_MDTYPE.FIDT_NOTYPE
                ArrayByte = Nothing
            Case FREE_IMAGE_MDTYPE.FIDT_ASCII
                ArrayByte = System.Text.Encoding.ASCII.GetBytes(lValue.ToString)
            Case FREE_IMAGE_MDTYPE.FIDT_UNDEFINED
                ArrayByte = New Byte() {DirectCast(lValue, Byte)}
            Case FREE_IMAGE_MDTYPE.FIDT_IFD
                ArrayByte = BitConverter.GetBytes(DirectCast(lValue, UInteger))
            Case Else
                ' Any other type must be an array whose elements are copied raw: three elements of
                ' 8 bytes each give a 24-byte buffer. An empty array throws at source(0).
                Dim source As Array = CType(lValue, Array)
                Dim internalSize As Integer = Marshal.SizeOf(source(0))
                Dim buffer() As Byte = New Byte(source.Length * internalSize - 1) {}
                FreeImage.CopyMemory(buffer, source, source.Length * internalSize)
                ArrayByte = buffer
        End Select
        Return ArrayByte
    End Function

    ''' <summary>
    ''' Frees the native bitmap behind the handle and forces a garbage collection. The caller's own
    ''' variable still holds the old handle, so callers overwrite it right afterwards, as the
    ''' conversion methods do.
    ''' </summary>
    Private Sub UnloadImage(lImage As FIBITMAP)
        If Not IsNothing(lImage) Then
            FreeImage.Unload(lImage)
        End If
        lImage = New FIBITMAP
        System.GC.Collect()
    End Sub

    ''' <summary>
    ''' Frees the old bitmap only when the new handle is a different one, so a conversion that hands
    ''' back its input is not freed before it is reassigned.
    ''' </summary>
    Private Sub ReplaceImage(ByRef lImage As FIBITMAP, lNewImage As FIBITMAP)
        If Not lNewImage.Equals(lImage) Then
            UnloadImage(lImage)
        End If
        lImage = lNewImage
    End Sub

#Region " PaletteGreyScale "
    '//-------------------------------------------------------------------------------------------
    '//
    '// PaletteGreyScale: Imposta la palette a scala di grigio
    '//
    '// Ingresso: Image: Immagine da impostare con la Palette a scala di grigio
    '//
    '//-------------------------------------------------------------------------------------------
    Private Sub SetPaletteGreyScale(lImage As FIBITMAP)
        ' Writes a grey ramp straight into the native palette as blue, green, red and reserved
        ' bytes; depths other than 1, 4 and 8 fall through untouched.
        Dim bitOutputSize As UInteger = FreeImage.GetBPP(lImage)
        Dim pPalette As IntPtr

        ' if the image has no BITMAPINFO, FreeImage_GetPalette would return a NULL
        Select Case bitOutputSize
            Case 1
                ' The two entries are black (0, 0, 0) and white (255, 255, 255), each followed by
                ' 255 in the reserved byte, for 8 bytes in all.
                Dim bPalette() As Byte = New Byte() {0, 0, 0, 255, 255, 255, 255, 255}
                pPalette = FreeImage.GetPalette(lImage)
                Marshal.Copy(bPalette, 0, pPalette, 8)
            Case 4
                Dim bPalette() As Byte = New Byte(0 To ((1 << 4) * 4) - 1) {}
                Dim i As Integer
                For i = 0 To 15
                    ' The 16 steps are i * 16, so the grey levels run from 0 to 240 in steps of
                    ' 16, and the top entry is 240 rather than 255.
                    bPalette(i * 4) = i * 16
                    bPalette(i * 4 + 1) = i * 16
                    bPalette(i * 4 + 2) = i * 16
                    bPalette(i * 4 + 3) = 255
                Next i
                pPalette = FreeImage.GetPalette(lImage)
                Marshal.Copy(bPalette, 0, pPalette, (1 << 4) * 4)

            Case 8
                Dim bPalette() As Byte = New Byte(0 To ((1 << 8) * 4) - 1) {}
                Dim i As Integer
                For i = 0 To 255
                    ' Each of the 256 entries uses its own index as the grey level, from 0 to 255.
                    bPalette(i * 4) = i
                    bPalette(i * 4 + 1) = i
                    bPalette(i * 4 + 2) = i
                    bPalette(i * 4 + 3) = 255
                Next i
                pPalette = FreeImage.GetPalette(lImage)
                Marshal.Copy(bPalette, 0, pPalette, (1 << 8) * 4)
        End Select

    End Sub
#End Region
#Region "IDisposable Support"
    Private disposedValue As Boolean = False ' Rileva chiamate ridondanti

    ' IDisposable
    Protected Overridable Sub Dispose(disposing As Boolean)
        ' The native bitmap is only freed when called with disposing set to True; either way the
        ' instance is marked as disposed, so repeat calls do nothing.
        If Not Me.disposedValue Then
            If disposing Then
                UnloadImage(mImage)
            End If
        End If
        Me.disposedValue = True
    End Sub

    ' Questo codice è aggiunto da Visual Basic per implementare in modo corretto il modello Disposable.
    Public Sub Dispose() Implements IDisposable.Dispose
        ' Non modificare questo codice. Inserire il codice di pulitura in Dispose(disposing As Boolean).
        Dispose(True)
        GC.SuppressFinalize(Me)
    End Sub
#End Region



End Class
