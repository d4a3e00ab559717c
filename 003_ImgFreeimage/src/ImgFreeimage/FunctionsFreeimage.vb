Imports FreeImageAPI

Namespace ImgFreeimage
Public Module FunctionsFreeimage

    ''' <summary> Images interpolation Type </summary>
    Public Enum ImageFilter
        Box
        Bilinear
        BSpline
        BiCubic
        CatmullRom
        Lanczos
    End Enum

    ''' <summary> Get extensions supported by ImgEngine </summary>
    Public Function GetLoadExtensions(Optional ByVal addEcw As Boolean = True) As String()
        Dim cols() As String = Nothing
        Dim FIFarray As Array = [Enum].GetNames(GetType(FREE_IMAGE_FORMAT))
        For n = 0 To FIFarray.Length - 1

            ' Each enum name is parsed back to its value so the value can be handed to
            ' FreeImage.GetFIFExtensionList.
            Dim i As Integer = CInt([Enum].Parse(GetType(FREE_IMAGE_FORMAT), FIFarray.GetValue(n).ToString, True))

            Dim str As String = FreeImage.GetFIFExtensionList(CType(i, FREE_IMAGE_FORMAT))
            ' Formats with no extension list return Nothing and add nothing.
            If IsNothing(str) Then Continue For
            ' The list is comma-separated, and every item is appended as is, so an extension
            ' shared by two formats appears twice.
            Dim st() As String = str.Split(","c)
            For i2 = 0 To st.Length - 1
                If IsNothing(cols) Then
                    ReDim cols(0)
                    cols(0) = st(i2)
                Else
                    ReDim Preserve cols(UBound(cols) + 1)
                    cols(UBound(cols)) = st(i2)
                End If
            Next
        Next
        ' "ecw" is not taken from any FreeImage format, so when requested it is always appended
        ' last.
        If addEcw Then
            If IsNothing(cols) Then
                ReDim cols(0)
                cols(0) = "ecw"
            Else
                ReDim Preserve cols(UBound(cols) + 1)
                cols(UBound(cols)) = "ecw"
            End If
        End If
        ' Returns Nothing when FreeImage reports no extensions and addEcw is False.
        Return cols
    End Function

    ''' <summary> Get extensions able to be saved by ImgEngine </summary>
    Public Function GetSaveExtensions() As String()
        ' This is a fixed list and is not checked against GetLoadExtensions.
        Return {"tif", "jpg", "png", "gif", "bmp", "wmf", "emf"}
    End Function

    ''' <summary> Custom Metadata structure to be used with SetImageMetadataTag and SetImageMetadataArrayTag functions </summary>
    Structure ImageMetadata
        ''' <summary> Tag ID. (see: https://www.awaresystems.be/imaging/tiff/tifftags/basetags.html) </summary>
        Dim ID As UShort
        Dim Count As UInt32
        Dim Key As String
        Dim Value As Object
        Dim Description As String
        Dim Length As UInt32
        Dim Type As Integer
        Dim Model As Integer
    End Structure

    ''' <summary> Generates an ImageMetadata structure </summary>
    ''' <param name="lKey"> The Key of the result. (for example: Photolab.ImageMetadata.Title for IPTC) </param>
    ''' <param name="lValue"> The Value of the result </param>
    ''' <param name="lModel"> The Model of the result (for example: Photolab.ImgMetadata.ModelIPTC)</param>
    ''' <param name="lID"> The ID of the result (used in FreeImage, for example: METADATA_IPTC.Byline for IPTC) </param>
    ''' <param name="lType"> The type of the result: (the FreeImage tag data type: 2 for ASCII, 3 for Short, 12 for Double)</param>
    ''' <returns>An ImageMetadata structure</returns>
    Public Function SetImageMetadataTag(ByVal lKey As String, ByVal lValue As Object, ByVal lModel As Integer, ByVal lID As UShort, ByVal lType As UShort) As ImageMetadata
        Dim result As ImageMetadata
        With result
            .Key = lKey
            .ID = lID
            .Value = lValue
            .Model = lModel
            .Type = lType
            ' Length is the size in bytes, Count times the element size. For example, a Double()
            ' of 3 values gives Count 3 and Length 24. Other types leave Count and Length at 0.
            Select Case lType
                Case 2 'FIDT_ASCII
                    ' lValue must convert to String here; the count is the character count, with
                    ' nothing added for a terminator.
                    .Count = CUInt(CStr(lValue).Length)
                    .Length = .Count
                Case 3 'FIDT_SHORT
                    ' lValue must be a UShort() here, and for type 12 a Double(); any other object
                    ' makes the cast throw.
                    .Count = CUInt((CType(lValue, UShort())).Length)
                    .Length = .Count * 2UI
                Case 12 'FIDT_DOUBLE
                    .Count = CUInt(CType(lValue, Double()).Length)
                    .Length = .Count * 8UI
            End Select
        End With
        Return result
    End Function

    ''' <summary> A Subset of Metadata model </summary>
    Structure SpecificMetadata
        Dim size As Drawing.Size
        Dim title As String
        Dim comment As String
        Dim author As String
        Dim keywords As String
        Dim subject As String
        Dim equipMake As String
        Dim equipModel As String
        Dim time As Date
        Dim orientation As UInt32
        Dim lonRef As String ' gps lon ref
        Dim lon As Decimal ' gps lon
        Dim latRef As String ' gps lat ref
        Dim lat As Decimal ' gps lat
        Dim datum As String ' gps datum
        Dim ele As Decimal ' gps altitude
        Dim eleRef As SByte ' gps altitude ref
        Dim direction As Decimal ' gps img direction
        Dim directionRef As String ' gps img direction ref
    End Structure

End Module
End Namespace
