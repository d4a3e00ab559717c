' Stand-in for the FreeImage .NET wrapper (FreeImageAPI): the handles, structures and enums the
' program uses. Enum values are those of the FreeImage C library (libfreeimage.so.3).
Imports System.Runtime.InteropServices

Namespace FreeImageAPI

    ''' <summary> Handle of a FreeImage bitmap (FIBITMAP*) </summary>
    <StructLayout(LayoutKind.Sequential)>
    Public Structure FIBITMAP
        Private mData As IntPtr

        Public ReadOnly Property IsNull As Boolean
            Get
                Return mData = IntPtr.Zero
            End Get
        End Property

        Friend ReadOnly Property Ptr As IntPtr
            Get
                Return mData
            End Get
        End Property
    End Structure

    ''' <summary> Handle of a FreeImage metadata tag (FITAG*) </summary>
    <StructLayout(LayoutKind.Sequential)>
    Public Structure FITAG
        Private mData As IntPtr

        Public ReadOnly Property IsNull As Boolean
            Get
                Return mData = IntPtr.Zero
            End Get
        End Property
    End Structure

    ''' <summary> A colour as FreeImage stores it: blue, green, red, alpha </summary>
    <StructLayout(LayoutKind.Sequential)>
    Public Structure RGBQUAD
        Public rgbBlue As Byte
        Public rgbGreen As Byte
        Public rgbRed As Byte
        Public rgbReserved As Byte

        Public Sub New(color As Drawing.Color)
            Me.Color = color
        End Sub

        Public Property Color As Drawing.Color
            Get
                Return Drawing.Color.FromArgb(rgbReserved, rgbRed, rgbGreen, rgbBlue)
            End Get
            Set(value As Drawing.Color)
                rgbBlue = value.B
                rgbGreen = value.G
                rgbRed = value.R
                rgbReserved = value.A
            End Set
        End Property
    End Structure

    ''' <summary> Unsigned rational of a metadata tag (FIDT_RATIONAL) </summary>
    <StructLayout(LayoutKind.Sequential)>
    Public Structure FIURational
        Public Numerator As UInteger
        Public Denominator As UInteger

        ''' <summary> The fraction as FreeImage writes a rational tag: numerator/denominator </summary>
        Public Overrides Function ToString() As String
            Return Numerator.ToString() & "/" & Denominator.ToString()
        End Function
    End Structure

    ''' <summary> Signed rational of a metadata tag (FIDT_SRATIONAL) </summary>
    <StructLayout(LayoutKind.Sequential)>
    Public Structure FIRational
        Public Numerator As Integer
        Public Denominator As Integer

        ''' <summary> The fraction as FreeImage writes a rational tag: numerator/denominator </summary>
        Public Overrides Function ToString() As String
            Return Numerator.ToString() & "/" & Denominator.ToString()
        End Function
    End Structure

    Public Enum FREE_IMAGE_FORMAT
        FIF_UNKNOWN = -1
        FIF_BMP = 0
        FIF_ICO = 1
        FIF_JPEG = 2
        FIF_JNG = 3
        FIF_KOALA = 4
        FIF_LBM = 5
        FIF_MNG = 6
        FIF_PBM = 7
        FIF_PBMRAW = 8
        FIF_PCD = 9
        FIF_PCX = 10
        FIF_PGM = 11
        FIF_PGMRAW = 12
        FIF_PNG = 13
        FIF_PPM = 14
        FIF_PPMRAW = 15
        FIF_RAS = 16
        FIF_TARGA = 17
        FIF_TIFF = 18
        FIF_WBMP = 19
        FIF_PSD = 20
        FIF_CUT = 21
        FIF_XBM = 22
        FIF_XPM = 23
        FIF_DDS = 24
        FIF_GIF = 25
        FIF_HDR = 26
        FIF_FAXG3 = 27
        FIF_SGI = 28
        FIF_EXR = 29
        FIF_J2K = 30
        FIF_JP2 = 31
        FIF_PFM = 32
        FIF_PICT = 33
        FIF_RAW = 34
        FIF_WEBP = 35
        FIF_JXR = 36
    End Enum

    ''' <summary> Target depth of ConvertColorDepth and SaveEx; the value is the bits per pixel </summary>
    Public Enum FREE_IMAGE_COLOR_DEPTH
        FICD_01_BPP = 1
        FICD_04_BPP = 4
        FICD_08_BPP = 8
        FICD_16_BPP = 16
        FICD_24_BPP = 24
        FICD_32_BPP = 32
    End Enum

    Public Enum FREE_IMAGE_COLOR_OPTIONS
        ''' <summary> The colour given to AllocateEx is an RGBA colour (FI_COLOR_IS_RGBA_COLOR) </summary>
        FICO_RGBA = 1
    End Enum

    Public Enum FREE_IMAGE_FILTER
        FILTER_BOX = 0
        FILTER_BICUBIC = 1
        FILTER_BILINEAR = 2
        FILTER_BSPLINE = 3
        FILTER_CATMULLROM = 4
        FILTER_LANCZOS3 = 5
    End Enum

    <Flags>
    Public Enum FREE_IMAGE_LOAD_FLAGS
        [DEFAULT] = 0
        JPEG_EXIFROTATE = &H8
        ''' <summary> Reads the header only (used by the WindowsAPICodePack stand-in) </summary>
        LOAD_NOPIXELS = &H8000
    End Enum

    Public Enum FREE_IMAGE_MDTYPE
        FIDT_NOTYPE = 0
        FIDT_BYTE = 1
        FIDT_ASCII = 2
        FIDT_SHORT = 3
        FIDT_LONG = 4
        FIDT_RATIONAL = 5
        FIDT_SBYTE = 6
        FIDT_UNDEFINED = 7
        FIDT_SSHORT = 8
        FIDT_SLONG = 9
        FIDT_SRATIONAL = 10
        FIDT_FLOAT = 11
        FIDT_DOUBLE = 12
        FIDT_IFD = 13
        FIDT_PALETTE = 14
        FIDT_LONG8 = 16
        FIDT_SLONG8 = 17
        FIDT_IFD8 = 18
    End Enum

    Public Enum FREE_IMAGE_MDMODEL
        FIMD_NODATA = -1
        FIMD_COMMENTS = 0
        FIMD_EXIF_MAIN = 1
        FIMD_EXIF_EXIF = 2
        FIMD_EXIF_GPS = 3
        FIMD_EXIF_MAKERNOTE = 4
        FIMD_EXIF_INTEROP = 5
        FIMD_IPTC = 6
        FIMD_XMP = 7
        FIMD_GEOTIFF = 8
        FIMD_ANIMATION = 9
        FIMD_CUSTOM = 10
        FIMD_EXIF_RAW = 11
    End Enum

End Namespace
