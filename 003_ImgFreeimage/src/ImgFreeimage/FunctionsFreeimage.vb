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

    ''' <summary> Writes a WGS84 position (decimal degrees, west and south negative) as the GPS tags of a JPEG file, in
    ''' the file's own Exif block: FreeImage keeps no tag set with SetSingleTagMetadata when it saves a JPEG. The
    ''' other Exif tags and the picture stay as they are; GPS tags already there are replaced. </summary>
    Public Sub SetJpegGpsPosition(ByVal filename As String, ByVal lon As Double, ByVal lat As Double)
        Dim lJpg As Byte() = IO.File.ReadAllBytes(filename)
        ' A file without an Exif block gets one after its start marker, holding an empty first directory.
        Dim lTiff As Byte() = {&H49, &H49, 42, 0, 8, 0, 0, 0, 0, 0, 0, 0, 0, 0}
        Dim lStart As Integer = 2, lEnd As Integer = 2, lPos As Integer = 2
        Do While lJpg(lPos) = &HFF AndAlso lJpg(lPos + 1) <> &HDA
            Dim lLen As Integer = lJpg(lPos + 2) * 256 + lJpg(lPos + 3)
            If lJpg(lPos + 1) = &HE1 AndAlso Text.Encoding.ASCII.GetString(lJpg, lPos + 4, 4) = "Exif" Then
                lTiff = lJpg.Skip(lPos + 10).Take(lLen - 8).ToArray
                lStart = lPos : lEnd = lPos + 2 + lLen
                Exit Do
            End If
            lPos += 2 + lLen
        Loop
        ' Numbers in the block's byte order: "MM" big endian, "II" little endian.
        Dim lBig As Boolean = lTiff(0) = &H4D
        Dim lGet As Func(Of Integer, Integer, Long) = Function(p, n) Enumerable.Range(0, n).Sum(Function(i) CLng(lTiff(p + i)) << (8 * If(lBig, n - 1 - i, i)))
        Dim lPut As Func(Of Long, Integer, Byte()) = Function(v, n) Enumerable.Range(0, n).Select(Function(i) CByte((v >> (8 * If(lBig, n - 1 - i, i))) And &HFF)).ToArray
        Dim lEntry As Func(Of Integer, Integer, Integer, Byte(), Byte()) = Function(tag, type, count, value) lPut(tag, 2).Concat(lPut(type, 2)).Concat(lPut(count, 4)).Concat(value).ToArray
        ' The first directory is written again at the end, with the GPS entry (tag 34853) in its tag order, then the
        ' GPS directory and its values; the old directory stays unused.
        Dim lIfd As Integer = CInt(lGet(4, 4)), lCount As Integer = CInt(lGet(lIfd, 2))
        Dim lKeep As List(Of Integer) = Enumerable.Range(0, lCount).Where(Function(i) lGet(lIfd + 2 + 12 * i, 2) <> &H8825).ToList
        Dim lBefore As Integer = lKeep.Where(Function(i) lGet(lIfd + 2 + 12 * i, 2) < &H8825).Count
        Dim lOut As New List(Of Byte)(lTiff)
        If lOut.Count Mod 2 = 1 Then lOut.Add(0)
        Dim lNew As Integer = lOut.Count, lGps As Integer = lNew + 2 + 12 * (lKeep.Count + 1) + 4, lVal As Integer = lGps + 2 + 12 * 5 + 4
        lOut.RemoveRange(4, 4) : lOut.InsertRange(4, lPut(lNew, 4))
        lOut.AddRange(lPut(lKeep.Count + 1, 2))
        For k As Integer = 0 To lKeep.Count
            If k = lBefore Then lOut.AddRange(lEntry(&H8825, 4, 1, lPut(lGps, 4)))
            If k < lKeep.Count Then lOut.AddRange(lTiff.Skip(lIfd + 2 + 12 * lKeep(k)).Take(12))
        Next
        lOut.AddRange(lTiff.Skip(lIfd + 2 + 12 * lCount).Take(4))
        ' GPS directory: version 2.2, latitude and longitude as hemisphere and degrees (x/10^7, 0/1 minutes, 0/1 seconds).
        lOut.AddRange(lPut(5, 2).Concat(lEntry(0, 1, 4, {2, 2, 0, 0})).Concat(lEntry(1, 2, 2, {AscW(If(lat < 0, "S", "N")), 0, 0, 0})).Concat(lEntry(2, 5, 3, lPut(lVal, 4))))
        lOut.AddRange(lEntry(3, 2, 2, {AscW(If(lon < 0, "W", "E")), 0, 0, 0}).Concat(lEntry(4, 5, 3, lPut(lVal + 24, 4))).Concat(lPut(0, 4)))
        For Each lDeg As Double In {lat, lon}
            lOut.AddRange(lPut(CLng(Math.Round(Math.Abs(lDeg) * 10000000.0)), 4).Concat(lPut(10000000, 4)).Concat(lPut(0, 4)).Concat(lPut(1, 4)).Concat(lPut(0, 4)).Concat(lPut(1, 4)))
        Next
        Dim lSegment As Byte() = New Byte() {&HFF, &HE1, CByte((lOut.Count + 8) >> 8), CByte((lOut.Count + 8) And &HFF)}.Concat(Text.Encoding.ASCII.GetBytes("Exif" & vbNullChar & vbNullChar)).Concat(lOut).ToArray
        IO.File.WriteAllBytes(filename, lJpg.Take(lStart).Concat(lSegment).Concat(lJpg.Skip(lEnd)).ToArray)
    End Sub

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
