' Stand-in for the FreeImage .NET wrapper (FreeImageAPI.FreeImage): a thin P/Invoke layer over the
' FreeImage C library (Debian's libfreeimage.so.3), with only the members the program calls.
Imports System.Drawing.Imaging
Imports System.IO
Imports System.Runtime.InteropServices

Namespace FreeImageAPI

    Public NotInheritable Class FreeImage

        Private Const cLib As String = "libfreeimage.so.3"

        Private Sub New()
        End Sub

#Region "Bitmaps"

        <DllImport(cLib, EntryPoint:="FreeImage_Allocate")>
        Private Shared Function FreeImage_Allocate(width As Integer, height As Integer, bpp As Integer, redMask As UInteger, greenMask As UInteger, blueMask As UInteger) As FIBITMAP
        End Function

        <DllImport(cLib, EntryPoint:="FreeImage_AllocateEx")>
        Private Shared Function FreeImage_AllocateEx(width As Integer, height As Integer, bpp As Integer, ByRef color As RGBQUAD, options As Integer, palette As RGBQUAD(), redMask As UInteger, greenMask As UInteger, blueMask As UInteger) As FIBITMAP
        End Function

        <DllImport(cLib, EntryPoint:="FreeImage_Load")>
        Private Shared Function FreeImage_Load(fif As FREE_IMAGE_FORMAT, filename As String, flags As Integer) As FIBITMAP
        End Function

        <DllImport(cLib, EntryPoint:="FreeImage_Save")>
        Private Shared Function FreeImage_Save(fif As FREE_IMAGE_FORMAT, dib As FIBITMAP, filename As String, flags As Integer) As Boolean
        End Function

        <DllImport(cLib, EntryPoint:="FreeImage_OpenMemory")>
        Private Shared Function FreeImage_OpenMemory(data As IntPtr, size As UInteger) As IntPtr
        End Function

        <DllImport(cLib, EntryPoint:="FreeImage_CloseMemory")>
        Private Shared Sub FreeImage_CloseMemory(stream As IntPtr)
        End Sub

        <DllImport(cLib, EntryPoint:="FreeImage_GetFileTypeFromMemory")>
        Private Shared Function FreeImage_GetFileTypeFromMemory(stream As IntPtr, size As Integer) As FREE_IMAGE_FORMAT
        End Function

        <DllImport(cLib, EntryPoint:="FreeImage_LoadFromMemory")>
        Private Shared Function FreeImage_LoadFromMemory(fif As FREE_IMAGE_FORMAT, stream As IntPtr, flags As Integer) As FIBITMAP
        End Function

        <DllImport(cLib, EntryPoint:="FreeImage_FIFSupportsWriting")>
        Private Shared Function FreeImage_FIFSupportsWriting(fif As FREE_IMAGE_FORMAT) As Boolean
        End Function

        <DllImport(cLib, EntryPoint:="FreeImage_GetFIFExtensionList")>
        Private Shared Function FreeImage_GetFIFExtensionList(fif As FREE_IMAGE_FORMAT) As IntPtr
        End Function

        <DllImport(cLib, EntryPoint:="FreeImage_Rotate")>
        Private Shared Function FreeImage_Rotate(dib As FIBITMAP, angle As Double, bkcolor As IntPtr) As FIBITMAP
        End Function

        <DllImport(cLib, EntryPoint:="FreeImage_Threshold")>
        Private Shared Function FreeImage_Threshold(dib As FIBITMAP, t As Byte) As FIBITMAP
        End Function

        <DllImport(cLib, EntryPoint:="FreeImage_ConvertTo16Bits565")>
        Private Shared Function FreeImage_ConvertTo16Bits565(dib As FIBITMAP) As FIBITMAP
        End Function

        <DllImport(cLib, EntryPoint:="FreeImage_GetDotsPerMeterX")>
        Public Shared Function GetDotsPerMeterX(dib As FIBITMAP) As UInteger
        End Function

        <DllImport(cLib, EntryPoint:="FreeImage_GetDotsPerMeterY")>
        Public Shared Function GetDotsPerMeterY(dib As FIBITMAP) As UInteger
        End Function

        <DllImport(cLib, EntryPoint:="FreeImage_SetDotsPerMeterX")>
        Public Shared Sub SetDotsPerMeterX(dib As FIBITMAP, res As UInteger)
        End Sub

        <DllImport(cLib, EntryPoint:="FreeImage_SetDotsPerMeterY")>
        Public Shared Sub SetDotsPerMeterY(dib As FIBITMAP, res As UInteger)
        End Sub

        <DllImport(cLib, EntryPoint:="FreeImage_Unload")>
        Public Shared Sub Unload(dib As FIBITMAP)
        End Sub

        <DllImport(cLib, EntryPoint:="FreeImage_Clone")>
        Public Shared Function Clone(dib As FIBITMAP) As FIBITMAP
        End Function

        <DllImport(cLib, EntryPoint:="FreeImage_GetFIFFromFilename")>
        Public Shared Function GetFIFFromFilename(filename As String) As FREE_IMAGE_FORMAT
        End Function

        <DllImport(cLib, EntryPoint:="FreeImage_FIFSupportsExportBPP")>
        Public Shared Function FIFSupportsExportBPP(fif As FREE_IMAGE_FORMAT, bpp As Integer) As Boolean
        End Function

        <DllImport(cLib, EntryPoint:="FreeImage_GetWidth")>
        Public Shared Function GetWidth(dib As FIBITMAP) As UInteger
        End Function

        <DllImport(cLib, EntryPoint:="FreeImage_GetHeight")>
        Public Shared Function GetHeight(dib As FIBITMAP) As UInteger
        End Function

        <DllImport(cLib, EntryPoint:="FreeImage_GetBPP")>
        Public Shared Function GetBPP(dib As FIBITMAP) As UInteger
        End Function

        <DllImport(cLib, EntryPoint:="FreeImage_GetPitch")>
        Public Shared Function GetPitch(dib As FIBITMAP) As UInteger
        End Function

        <DllImport(cLib, EntryPoint:="FreeImage_GetBits")>
        Public Shared Function GetBits(dib As FIBITMAP) As IntPtr
        End Function

        <DllImport(cLib, EntryPoint:="FreeImage_GetScanLine")>
        Public Shared Function GetScanLine(dib As FIBITMAP, scanline As Integer) As IntPtr
        End Function

        ''' <summary> Pointer to the BITMAPINFO of the bitmap </summary>
        <DllImport(cLib, EntryPoint:="FreeImage_GetInfo")>
        Public Shared Function GetInfo(dib As FIBITMAP) As IntPtr
        End Function

        <DllImport(cLib, EntryPoint:="FreeImage_GetPalette")>
        Public Shared Function GetPalette(dib As FIBITMAP) As IntPtr
        End Function

        <DllImport(cLib, EntryPoint:="FreeImage_GetPixelColor")>
        Public Shared Function GetPixelColor(dib As FIBITMAP, x As UInteger, y As UInteger, <Out> ByRef value As RGBQUAD) As Boolean
        End Function

        <DllImport(cLib, EntryPoint:="FreeImage_SetPixelColor")>
        Public Shared Function SetPixelColor(dib As FIBITMAP, x As UInteger, y As UInteger, ByRef value As RGBQUAD) As Boolean
        End Function

        <DllImport(cLib, EntryPoint:="FreeImage_SetPixelIndex")>
        Public Shared Function SetPixelIndex(dib As FIBITMAP, x As UInteger, y As UInteger, ByRef value As Byte) As Boolean
        End Function

        <DllImport(cLib, EntryPoint:="FreeImage_Invert")>
        Public Shared Function Invert(dib As FIBITMAP) As Boolean
        End Function

        <DllImport(cLib, EntryPoint:="FreeImage_ConvertTo4Bits")>
        Public Shared Function ConvertTo4Bits(dib As FIBITMAP) As FIBITMAP
        End Function

        <DllImport(cLib, EntryPoint:="FreeImage_ConvertTo8Bits")>
        Public Shared Function ConvertTo8Bits(dib As FIBITMAP) As FIBITMAP
        End Function

        <DllImport(cLib, EntryPoint:="FreeImage_ConvertTo24Bits")>
        Public Shared Function ConvertTo24Bits(dib As FIBITMAP) As FIBITMAP
        End Function

        <DllImport(cLib, EntryPoint:="FreeImage_ConvertTo32Bits")>
        Public Shared Function ConvertTo32Bits(dib As FIBITMAP) As FIBITMAP
        End Function

        <DllImport(cLib, EntryPoint:="FreeImage_ConvertToGreyscale")>
        Public Shared Function ConvertToGreyscale(dib As FIBITMAP) As FIBITMAP
        End Function

        ''' <summary> Copies the area from left,top to right,bottom (exclusive) into a new bitmap </summary>
        <DllImport(cLib, EntryPoint:="FreeImage_Copy")>
        Public Shared Function Copy(dib As FIBITMAP, left As Integer, top As Integer, right As Integer, bottom As Integer) As FIBITMAP
        End Function

        ''' <summary> Alpha 0 to 255 blends the source in; above 255 copies it as it is </summary>
        <DllImport(cLib, EntryPoint:="FreeImage_Paste")>
        Public Shared Function Paste(dst As FIBITMAP, src As FIBITMAP, left As Integer, top As Integer, alpha As Integer) As Boolean
        End Function

        <DllImport(cLib, EntryPoint:="FreeImage_Rescale")>
        Public Shared Function Rescale(dib As FIBITMAP, dstWidth As Integer, dstHeight As Integer, filter As FREE_IMAGE_FILTER) As FIBITMAP
        End Function

        <DllImport(cLib, EntryPoint:="FreeImage_CloneMetadata")>
        Public Shared Function CloneMetadata(dst As FIBITMAP, src As FIBITMAP) As Boolean
        End Function

        Public Shared Function Allocate(width As Integer, height As Integer, bpp As Integer) As FIBITMAP
            Return FreeImage_Allocate(width, height, bpp, 0, 0, 0)
        End Function

        ''' <summary> A new bitmap filled with color; palette (for 1, 4 and 8 bits) may be empty </summary>
        Public Shared Function AllocateEx(width As Integer, height As Integer, bpp As Integer, color As RGBQUAD, options As FREE_IMAGE_COLOR_OPTIONS, palette As RGBQUAD()) As FIBITMAP
            If palette IsNot Nothing AndAlso palette.Length = 0 Then palette = Nothing
            Return FreeImage_AllocateEx(width, height, bpp, color, options, palette, 0, 0, 0)
        End Function

        Public Shared Function Load(fif As FREE_IMAGE_FORMAT, filename As String, flags As FREE_IMAGE_LOAD_FLAGS) As FIBITMAP
            Return FreeImage_Load(fif, NativePath(filename), flags)
        End Function

        ''' <summary>
        ''' The file name as the C library opens it: the program's paths use backslashes, which the
        ''' Windows wrapper accepts (and Mono's MONO_IOMAP maps for the program's own file access);
        ''' elsewhere they become the system's separator.
        ''' </summary>
        Private Shared Function NativePath(filename As String) As String
            If Path.DirectorySeparatorChar = "\"c OrElse IsNothing(filename) Then Return filename
            Return filename.Replace("\"c, Path.DirectorySeparatorChar)
        End Function

        ''' <summary> Loads an image from the stream, from its current position to its end </summary>
        Public Shared Function LoadFromStream(stream As Stream) As FIBITMAP
            Dim lData() As Byte
            Using lMem As New MemoryStream
                stream.CopyTo(lMem)
                lData = lMem.ToArray()
            End Using
            Dim lPin As GCHandle = GCHandle.Alloc(lData, GCHandleType.Pinned)
            Dim lMemory As IntPtr = FreeImage_OpenMemory(lPin.AddrOfPinnedObject(), CUInt(lData.Length))
            Try
                Dim lFif As FREE_IMAGE_FORMAT = FreeImage_GetFileTypeFromMemory(lMemory, 0)
                If lFif = FREE_IMAGE_FORMAT.FIF_UNKNOWN Then Return New FIBITMAP
                Return FreeImage_LoadFromMemory(lFif, lMemory, 0)
            Finally
                FreeImage_CloseMemory(lMemory)
                lPin.Free()
            End Try
        End Function

        ''' <summary>
        ''' Saves the bitmap at the given depth (converting a copy when it differs); FIF_UNKNOWN takes
        ''' the format from the file name. flags are the plugin's save flags (for JPEG the quality).
        ''' </summary>
        Public Shared Function SaveEx(ByRef dib As FIBITMAP, filename As String, format As FREE_IMAGE_FORMAT, flags As Integer, colorDepth As FREE_IMAGE_COLOR_DEPTH, unloadSource As Boolean) As Boolean
            If format = FREE_IMAGE_FORMAT.FIF_UNKNOWN Then format = GetFIFFromFilename(filename)
            Dim lSaved As Boolean = False
            If format <> FREE_IMAGE_FORMAT.FIF_UNKNOWN AndAlso FreeImage_FIFSupportsWriting(format) Then
                Dim lDib As FIBITMAP = dib
                If colorDepth <> 0 AndAlso GetBPP(dib) <> colorDepth Then lDib = ConvertColorDepth(dib, colorDepth)
                If Not lDib.IsNull AndAlso FIFSupportsExportBPP(format, GetBPP(lDib)) Then
                    lSaved = FreeImage_Save(format, lDib, NativePath(filename), flags)
                End If
                If lDib.Ptr <> dib.Ptr Then Unload(lDib)
            End If
            If unloadSource Then
                Unload(dib)
                dib = New FIBITMAP
            End If
            Return lSaved
        End Function

        ''' <summary> A new bitmap of the given depth (1 bit by a threshold at grey 128) </summary>
        Public Shared Function ConvertColorDepth(dib As FIBITMAP, depth As FREE_IMAGE_COLOR_DEPTH) As FIBITMAP
            Select Case depth
                Case FREE_IMAGE_COLOR_DEPTH.FICD_01_BPP
                    Return FreeImage_Threshold(dib, 128)
                Case FREE_IMAGE_COLOR_DEPTH.FICD_04_BPP
                    Return ConvertTo4Bits(dib)
                Case FREE_IMAGE_COLOR_DEPTH.FICD_08_BPP
                    Return ConvertTo8Bits(dib)
                Case FREE_IMAGE_COLOR_DEPTH.FICD_16_BPP
                    Return FreeImage_ConvertTo16Bits565(dib)
                Case FREE_IMAGE_COLOR_DEPTH.FICD_24_BPP
                    Return ConvertTo24Bits(dib)
                Case FREE_IMAGE_COLOR_DEPTH.FICD_32_BPP
                    Return ConvertTo32Bits(dib)
                Case Else
                    Return Clone(dib)
            End Select
        End Function

        ''' <summary> Rotates by angle degrees; backgroundColor (an RGBQUAD) fills the uncovered area </summary>
        Public Shared Function Rotate(Of T As Structure)(dib As FIBITMAP, angle As Double, backgroundColor As T) As FIBITMAP
            Dim lColor As IntPtr = Marshal.AllocHGlobal(Marshal.SizeOf(GetType(T)))
            Try
                Marshal.StructureToPtr(backgroundColor, lColor, False)
                Return FreeImage_Rotate(dib, angle, lColor)
            Finally
                Marshal.FreeHGlobal(lColor)
            End Try
        End Function

        ''' <summary> The comma-separated extensions of a format, Nothing for a format the library lacks </summary>
        Public Shared Function GetFIFExtensionList(fif As FREE_IMAGE_FORMAT) As String
            Dim lList As IntPtr = FreeImage_GetFIFExtensionList(fif)
            If lList = IntPtr.Zero Then Return Nothing
            Return Marshal.PtrToStringAnsi(lList)
        End Function

        ''' <summary> Copies len bytes of the (blittable) array src into dest </summary>
        Public Shared Sub CopyMemory(dest As Byte(), src As Array, len As Integer)
            Dim lPin As GCHandle = GCHandle.Alloc(src, GCHandleType.Pinned)
            Try
                Marshal.Copy(lPin.AddrOfPinnedObject(), dest, 0, len)
            Finally
                lPin.Free()
            End Try
        End Sub

#End Region

#Region "System.Drawing"

        ''' <summary> A new FreeImage bitmap with the pixels, palette and resolution of bitmap </summary>
        Public Shared Function CreateFromBitmap(bitmap As Bitmap) As FIBITMAP
            Dim lFormat As PixelFormat = bitmap.PixelFormat
            Dim lBpp As Integer
            Select Case lFormat
                Case PixelFormat.Format1bppIndexed : lBpp = 1
                Case PixelFormat.Format4bppIndexed : lBpp = 4
                Case PixelFormat.Format8bppIndexed : lBpp = 8
                Case PixelFormat.Format24bppRgb : lBpp = 24
                Case Else
                    If Image.IsAlphaPixelFormat(lFormat) Then
                        lFormat = PixelFormat.Format32bppArgb : lBpp = 32
                    Else
                        lFormat = PixelFormat.Format24bppRgb : lBpp = 24
                    End If
            End Select
            Dim lWidth As Integer = bitmap.Width
            Dim lHeight As Integer = bitmap.Height
            Dim lDib As FIBITMAP = Allocate(lWidth, lHeight, lBpp)
            If lDib.IsNull Then Return lDib

            CopyLines(bitmap, lFormat, lDib, False)
            If lBpp <= 8 Then
                Dim lEntries() As Color = bitmap.Palette.Entries
                Dim lPalette As IntPtr = GetPalette(lDib)
                For i As Integer = 0 To Math.Min(lEntries.Length, 1 << lBpp) - 1
                    Marshal.StructureToPtr(New RGBQUAD(lEntries(i)), lPalette + i * 4, False)
                Next
            End If
            SetDotsPerMeterX(lDib, CUInt(bitmap.HorizontalResolution / 0.0254))
            SetDotsPerMeterY(lDib, CUInt(bitmap.VerticalResolution / 0.0254))
            Return lDib
        End Function

        ''' <summary> A new System.Drawing bitmap with the pixels, palette and resolution of dib </summary>
        Public Shared Function GetBitmap(dib As FIBITMAP) As Bitmap
            ' A null bitmap gives Nothing in this stub, unlike the FreeImage .NET wrapper, whose
            ' GetBitmap throws ArgumentNullException for it.
            If dib.IsNull Then Return Nothing
            Dim lFormat As PixelFormat
            Select Case GetBPP(dib)
                Case 1 : lFormat = PixelFormat.Format1bppIndexed
                Case 4 : lFormat = PixelFormat.Format4bppIndexed
                Case 8 : lFormat = PixelFormat.Format8bppIndexed
                Case 24 : lFormat = PixelFormat.Format24bppRgb
                Case 32 : lFormat = PixelFormat.Format32bppArgb
                Case Else
                    ' Other depths and types go through a 32-bit copy.
                    Dim l32 As FIBITMAP = ConvertTo32Bits(dib)
                    Try
                        Return GetBitmap(l32)
                    Finally
                        Unload(l32)
                    End Try
            End Select

            Dim lBitmap As New Bitmap(CInt(GetWidth(dib)), CInt(GetHeight(dib)), lFormat)
            If Image.GetPixelFormatSize(lFormat) <= 8 Then
                Dim lPalette As ColorPalette = lBitmap.Palette
                Dim lSrc As IntPtr = GetPalette(dib)
                For i As Integer = 0 To lPalette.Entries.Length - 1
                    Dim lQuad As RGBQUAD = Marshal.PtrToStructure(Of RGBQUAD)(lSrc + i * 4)
                    lPalette.Entries(i) = Color.FromArgb(255, lQuad.rgbRed, lQuad.rgbGreen, lQuad.rgbBlue)
                Next
                lBitmap.Palette = lPalette
            End If
            CopyLines(lBitmap, lFormat, dib, True)
            Dim lDpmX As UInteger = GetDotsPerMeterX(dib)
            Dim lDpmY As UInteger = GetDotsPerMeterY(dib)
            If lDpmX > 0 AndAlso lDpmY > 0 Then lBitmap.SetResolution(CSng(lDpmX * 0.0254), CSng(lDpmY * 0.0254))
            Return lBitmap
        End Function

        ''' <summary> Copies the scanlines between a bitmap (top-down) and a dib (bottom-up) </summary>
        Private Shared Sub CopyLines(bitmap As Bitmap, format As PixelFormat, dib As FIBITMAP, toBitmap As Boolean)
            Dim lHeight As Integer = bitmap.Height
            Dim lData As BitmapData = bitmap.LockBits(New Rectangle(0, 0, bitmap.Width, lHeight),
                                                                                                If(toBitmap, ImageLockMode.WriteOnly, ImageLockMode.ReadOnly), format)
            Try
                Dim lLine(CInt(Math.Min(GetPitch(dib), Math.Abs(lData.Stride))) - 1) As Byte
                For y As Integer = 0 To lHeight - 1
                    Dim lBmpLine As IntPtr = lData.Scan0 + y * lData.Stride
                    Dim lDibLine As IntPtr = GetScanLine(dib, lHeight - 1 - y)
                    If toBitmap Then
                        Marshal.Copy(lDibLine, lLine, 0, lLine.Length)
                        Marshal.Copy(lLine, 0, lBmpLine, lLine.Length)
                    Else
                        Marshal.Copy(lBmpLine, lLine, 0, lLine.Length)
                        Marshal.Copy(lLine, 0, lDibLine, lLine.Length)
                    End If
                Next
            Finally
                bitmap.UnlockBits(lData)
            End Try
        End Sub

#End Region

#Region "Metadata"

        <DllImport(cLib, EntryPoint:="FreeImage_CreateTag")>
        Public Shared Function CreateTag() As FITAG
        End Function

        <DllImport(cLib, EntryPoint:="FreeImage_DeleteTag")>
        Public Shared Sub DeleteTag(tag As FITAG)
        End Sub

        <DllImport(cLib, EntryPoint:="FreeImage_GetTagKey")>
        Private Shared Function FreeImage_GetTagKey(tag As FITAG) As IntPtr
        End Function

        <DllImport(cLib, EntryPoint:="FreeImage_GetTagDescription")>
        Friend Shared Function FreeImage_GetTagDescription(tag As FITAG) As IntPtr
        End Function

        <DllImport(cLib, EntryPoint:="FreeImage_GetTagID")>
        Friend Shared Function FreeImage_GetTagID(tag As FITAG) As UShort
        End Function

        <DllImport(cLib, EntryPoint:="FreeImage_GetTagType")>
        Friend Shared Function FreeImage_GetTagType(tag As FITAG) As FREE_IMAGE_MDTYPE
        End Function

        <DllImport(cLib, EntryPoint:="FreeImage_GetTagCount")>
        Friend Shared Function FreeImage_GetTagCount(tag As FITAG) As UInteger
        End Function

        <DllImport(cLib, EntryPoint:="FreeImage_GetTagLength")>
        Friend Shared Function FreeImage_GetTagLength(tag As FITAG) As UInteger
        End Function

        <DllImport(cLib, EntryPoint:="FreeImage_GetTagValue")>
        Friend Shared Function FreeImage_GetTagValue(tag As FITAG) As IntPtr
        End Function

        <DllImport(cLib, EntryPoint:="FreeImage_FindFirstMetadata")>
        Friend Shared Function FreeImage_FindFirstMetadata(model As FREE_IMAGE_MDMODEL, dib As FIBITMAP, ByRef tag As FITAG) As IntPtr
        End Function

        <DllImport(cLib, EntryPoint:="FreeImage_FindNextMetadata")>
        Friend Shared Function FreeImage_FindNextMetadata(handle As IntPtr, ByRef tag As FITAG) As Boolean
        End Function

        <DllImport(cLib, EntryPoint:="FreeImage_FindCloseMetadata")>
        Friend Shared Sub FreeImage_FindCloseMetadata(handle As IntPtr)
        End Sub

        <DllImport(cLib, EntryPoint:="FreeImage_SetTagID")>
        Public Shared Function SetTagID(tag As FITAG, id As UShort) As Boolean
        End Function

        <DllImport(cLib, EntryPoint:="FreeImage_SetTagKey")>
        Public Shared Function SetTagKey(tag As FITAG, key As String) As Boolean
        End Function

        <DllImport(cLib, EntryPoint:="FreeImage_SetTagDescription")>
        Public Shared Function SetTagDescription(tag As FITAG, description As String) As Boolean
        End Function

        <DllImport(cLib, EntryPoint:="FreeImage_SetTagType")>
        Public Shared Function SetTagType(tag As FITAG, type As FREE_IMAGE_MDTYPE) As Boolean
        End Function

        <DllImport(cLib, EntryPoint:="FreeImage_SetTagCount")>
        Public Shared Function SetTagCount(tag As FITAG, count As UInteger) As Boolean
        End Function

        <DllImport(cLib, EntryPoint:="FreeImage_SetTagLength")>
        Public Shared Function SetTagLength(tag As FITAG, length As UInteger) As Boolean
        End Function

        ''' <summary> Sets the tag's value from its raw bytes; type, count and length must be set first </summary>
        <DllImport(cLib, EntryPoint:="FreeImage_SetTagValue")>
        Public Shared Function SetTagValue(tag As FITAG, value As Byte()) As Boolean
        End Function

        ''' <summary> Attaches a copy of tag under key; a key of Nothing clears the whole model </summary>
        <DllImport(cLib, EntryPoint:="FreeImage_SetMetadata")>
        Public Shared Function SetMetadata(model As FREE_IMAGE_MDMODEL, dib As FIBITMAP, key As String, tag As FITAG) As Boolean
        End Function

        Public Shared Function GetTagKey(tag As FITAG) As String
            Return PtrToString(FreeImage_GetTagKey(tag))
        End Function

        Friend Shared Function PtrToString(text As IntPtr) As String
            If text = IntPtr.Zero Then Return Nothing
            Return Marshal.PtrToStringAnsi(text)
        End Function

#End Region

    End Class

End Namespace
