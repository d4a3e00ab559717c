' Stand-in for the FreeImage .NET wrapper (FreeImageAPI.Metadata): the metadata of a bitmap, read
' through libfreeimage.so.3 into managed copies, one model after the other.
Imports System.Runtime.InteropServices

Namespace FreeImageAPI.Metadata

    ''' <summary> All metadata models of a bitmap (FIMD_COMMENTS to FIMD_EXIF_RAW) </summary>
    Public Class ImageMetadata
        Private mModels As New List(Of MetadataModel)

        Public Sub New(dib As FIBITMAP)
            For lModel As Integer = FREE_IMAGE_MDMODEL.FIMD_COMMENTS To FREE_IMAGE_MDMODEL.FIMD_EXIF_RAW
                mModels.Add(New MetadataModel(dib, CType(lModel, FREE_IMAGE_MDMODEL)))
            Next
        End Sub

        Public ReadOnly Property Count As Integer
            Get
                Return mModels.Count
            End Get
        End Property

        Default Public ReadOnly Property Item(index As Integer) As MetadataModel
            Get
                Return mModels(index)
            End Get
        End Property
    End Class

    ''' <summary> The tags of one metadata model of a bitmap </summary>
    Public Class MetadataModel
        Private mTags As New List(Of MetadataTag)

        Public Sub New(dib As FIBITMAP, model As FREE_IMAGE_MDMODEL)
            Dim lTag As FITAG
            Dim lFind As IntPtr = FreeImage.FreeImage_FindFirstMetadata(model, dib, lTag)
            If lFind = IntPtr.Zero Then Return
            Try
                Do
                    mTags.Add(New MetadataTag(lTag, model))
                Loop While FreeImage.FreeImage_FindNextMetadata(lFind, lTag)
            Finally
                FreeImage.FreeImage_FindCloseMetadata(lFind)
            End Try
        End Sub

        Public ReadOnly Property Count As Integer
            Get
                Return mTags.Count
            End Get
        End Property

        Default Public ReadOnly Property Item(index As Integer) As MetadataTag
            Get
                Return mTags(index)
            End Get
        End Property
    End Class

    ''' <summary> A copy of one metadata tag </summary>
    Public Class MetadataTag
        Private mBytes() As Byte

        Public ReadOnly Property Key As String
        Public ReadOnly Property Description As String
        Public ReadOnly Property ID As UShort
        Public ReadOnly Property Type As FREE_IMAGE_MDTYPE
        Public ReadOnly Property Count As UInteger
        Public ReadOnly Property Length As UInteger
        Public ReadOnly Property Model As FREE_IMAGE_MDMODEL

        ''' <summary>
        ''' Each property is copied from the tag once, here, and none can be set afterwards, unlike
        ''' the FreeImage .NET wrapper's MetadataTag, which reads through the live tag and lets Key
        ''' and Value be set.
        ''' </summary>
        Friend Sub New(tag As FITAG, model As FREE_IMAGE_MDMODEL)
            Me.Model = model
            Key = FreeImage.GetTagKey(tag)
            Description = FreeImage.PtrToString(FreeImage.FreeImage_GetTagDescription(tag))
            ID = FreeImage.FreeImage_GetTagID(tag)
            Type = FreeImage.FreeImage_GetTagType(tag)
            Count = FreeImage.FreeImage_GetTagCount(tag)
            Length = FreeImage.FreeImage_GetTagLength(tag)
            mBytes = New Byte(CInt(Length) - 1) {}
            Dim lValue As IntPtr = FreeImage.FreeImage_GetTagValue(tag)
            If lValue <> IntPtr.Zero AndAlso Length > 0 Then Marshal.Copy(lValue, mBytes, 0, mBytes.Length)
        End Sub

        ''' <summary>
        ''' The value: a String for FIDT_ASCII, otherwise an array of the type's elements (Byte(),
        ''' UShort(), UInteger(), FIURational(), FIRational(), Double()...)
        ''' </summary>
        Public ReadOnly Property Value As Object
            Get
                Dim lElement As System.Type
                Select Case Type
                    Case FREE_IMAGE_MDTYPE.FIDT_ASCII : Return System.Text.Encoding.ASCII.GetString(mBytes)
                    Case FREE_IMAGE_MDTYPE.FIDT_BYTE, FREE_IMAGE_MDTYPE.FIDT_UNDEFINED : lElement = GetType(Byte)
                    Case FREE_IMAGE_MDTYPE.FIDT_SBYTE : lElement = GetType(SByte)
                    Case FREE_IMAGE_MDTYPE.FIDT_SHORT : lElement = GetType(UShort)
                    Case FREE_IMAGE_MDTYPE.FIDT_SSHORT : lElement = GetType(Short)
                    Case FREE_IMAGE_MDTYPE.FIDT_LONG, FREE_IMAGE_MDTYPE.FIDT_IFD : lElement = GetType(UInteger)
                    Case FREE_IMAGE_MDTYPE.FIDT_SLONG : lElement = GetType(Integer)
                    Case FREE_IMAGE_MDTYPE.FIDT_RATIONAL : lElement = GetType(FIURational)
                    Case FREE_IMAGE_MDTYPE.FIDT_SRATIONAL : lElement = GetType(FIRational)
                    Case FREE_IMAGE_MDTYPE.FIDT_FLOAT : lElement = GetType(Single)
                    Case FREE_IMAGE_MDTYPE.FIDT_DOUBLE : lElement = GetType(Double)
                    Case FREE_IMAGE_MDTYPE.FIDT_PALETTE : lElement = GetType(RGBQUAD)
                    Case FREE_IMAGE_MDTYPE.FIDT_LONG8, FREE_IMAGE_MDTYPE.FIDT_IFD8 : lElement = GetType(ULong)
                    Case FREE_IMAGE_MDTYPE.FIDT_SLONG8 : lElement = GetType(Long)
                    Case Else : Return mBytes.Clone()
                End Select
                Dim lSize As Integer = Marshal.SizeOf(lElement)
                Dim lValues As Array = Array.CreateInstance(lElement, CInt(Math.Min(Count, mBytes.Length \ lSize)))
                Dim lPin As GCHandle = GCHandle.Alloc(lValues, GCHandleType.Pinned)
                Try
                    Marshal.Copy(mBytes, 0, lPin.AddrOfPinnedObject(), lValues.Length * lSize)
                Finally
                    lPin.Free()
                End Try
                Return lValues
            End Get
        End Property
    End Class

End Namespace
