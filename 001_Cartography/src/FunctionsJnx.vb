''' <summary>
''' Loads a JNX tile-map file into public fields: a fixed header, one record per zoom level, the
''' tile table and decoded images of a single level, and a trailing signature block. The constructor
''' calls ReadFile only when given a file name, so an instance can also be created empty and filled
''' later. ReadFile reads the header and level data strictly in file order. It then picks one level
''' by the maxTiles limit and jumps by absolute offsets to that level's tile table, to each tile
''' image and to the signature. Version 4 files carry extra fields, which are read only when
''' JnxVersion is 4.
''' </summary>
Public Class FunctionsJnx

    Public Structure JnxLevelType
        Public JnxNumTiles As Integer
        ''' <summary>
        ''' Absolute byte offset, from the start of the file, where this level's tile records begin.
        ''' </summary>
        Public JnxOffsetTileDescrTable As Integer
        Public JnxLevelScale As UInteger
        Public JnxUnknown1 As Integer 'Only in JNX version 4.
        Public JnxMapLevel As String 'Only in JNX version 4.
        Public JnxLevelName As String
        Public JnxLevelDescription As String
        Public JnxLevelCopyright As String
        Public JnxMapZoom As Integer
    End Structure

    ''' <summary>
    ''' One tile of the chosen level: a 28-byte record (four Int32 coordinates, two Int16 sizes, an
    ''' Int32 length and a UInt32 offset) plus the bitmap decoded from its data.
    ''' </summary>
    Public Structure JnxTileType
        Public JnxLatitudeNE As Double
        Public JnxLongitudeNE As Double
        Public JnxLatitudeSW As Double
        Public JnxLongitudeSW As Double
        Public JnxImageWidth As Short
        Public JnxImageHeight As Short
        Public JnxImageSizeBytes As Integer
        ''' <summary>
        ''' Absolute position of the image bytes in the file; it is checked against the file length
        ''' before seeking.
        ''' </summary>
        Public JnxImageOffset As UInteger
        Public JnxImage As Drawing.Bitmap
    End Structure

    Public JnxVersion As Integer
    Public JnxIdDevice As Integer
    Public JnxLatitudeNE As Double
    Public JnxLongitudeNE As Double
    Public JnxLatitudeSW As Double
    Public JnxLongitudeSW As Double
    Public JnxNumLevels As Integer
    Public JnxExpiration As Integer
    Public JnxIdProduct As Integer
    Public JnxCRCCoordinates As Integer
    Public JnxSignatureVersion As Integer
    Public JnxSignatureOffset As UInteger
    Public JnxDrawOrder As Integer
    Public JnxBlockVersion As Integer
    Public JnxMapGUID As String
    Public JnxSubscriptionProduct As String
    Public JnxUnknown1 As String
    Public JnxIdSubscriptionProduct As Short
    Public JnxMapName As String
    Public JnxNumlevels1 As Integer

    Public JnxLevels() As JnxLevelType
    ''' <summary>
    ''' Holds only the tiles of the level that ReadFile selected, not the tiles of every level.
    ''' </summary>
    Public JnxTiles() As JnxTileType

    Public JnxSignature() As Byte

    Public Sub New(ByVal maxTiles As Integer, Optional ByVal Filename As String = "")

        If Filename <> "" Then
            ReadFile(maxTiles, Filename)
        End If

    End Sub

    Public Sub ReadFile(ByVal maxTiles As Integer, ByVal Filename As String)

        ' Checked before the file is opened, so a bad limit fails without touching the file.
        If maxTiles <= 0 Then
            Throw New ArgumentOutOfRangeException("maxTiles")
        End If

        Using brJnx As New IO.BinaryReader(IO.File.OpenRead(Filename))

            JnxVersion = brJnx.ReadInt32
            JnxIdDevice = brJnx.ReadInt32
            ' Each coordinate is a signed Int32 scaled so that Int32.MaxValue stands for 180
            ' degrees before it goes through DegToRad; e.g. 1073741823 gives about 90 degrees.
            JnxLatitudeNE = DegToRad((brJnx.ReadInt32 / Int32.MaxValue) * 180)
            JnxLongitudeNE = DegToRad((brJnx.ReadInt32 / Int32.MaxValue) * 180)
            JnxLatitudeSW = DegToRad((brJnx.ReadInt32 / Int32.MaxValue) * 180)
            JnxLongitudeSW = DegToRad((brJnx.ReadInt32 / Int32.MaxValue) * 180)
            JnxNumLevels = brJnx.ReadInt32
            JnxExpiration = brJnx.ReadInt32
            JnxIdProduct = brJnx.ReadInt32
            JnxCRCCoordinates = brJnx.ReadInt32
            JnxSignatureVersion = brJnx.ReadInt32
            JnxSignatureOffset = brJnx.ReadUInt32
            ' Only version 4 headers hold a draw order; every other version is given 30.
            If JnxVersion = 4 Then
                JnxDrawOrder = brJnx.ReadInt32
            Else
                JnxDrawOrder = 30
            End If

            ' Caps the declared level count by the bytes left divided by 12, the size of the
            ' shortest level record, and floors it at 0. E.g. a count of 5 with 30 bytes left
            ' reads 2 levels, and a negative count gives an empty array.
            Dim jnxLevelsToRead = CInt(Math.Max(Math.Min(CLng(JnxNumLevels), (brJnx.BaseStream.Length - brJnx.BaseStream.Position) \ 12), 0L))
            ReDim JnxLevels(jnxLevelsToRead - 1)
            For ind = 0 To jnxLevelsToRead - 1
                JnxLevels(ind).JnxNumTiles = brJnx.ReadInt32
                JnxLevels(ind).JnxOffsetTileDescrTable = brJnx.ReadInt32
                JnxLevels(ind).JnxLevelScale = brJnx.ReadUInt32
                If JnxVersion = 4 Then
                    JnxLevels(ind).JnxUnknown1 = brJnx.ReadInt32
                    ' The string reader seeks to the position it is given, here the current one,
                    ' and leaves the stream just past the terminating zero, so the following reads
                    ' continue in order.
                    JnxLevels(ind).JnxMapLevel = ReadStringFromBinaryReader(brJnx, brJnx.BaseStream.Position, "utf-8")
                Else
                    JnxLevels(ind).JnxUnknown1 = 0
                    JnxLevels(ind).JnxMapLevel = ""
                End If
            Next
            JnxBlockVersion = brJnx.ReadInt32
            JnxMapGUID = ReadStringFromBinaryReader(brJnx, brJnx.BaseStream.Position, "utf-8")
            JnxSubscriptionProduct = ReadStringFromBinaryReader(brJnx, brJnx.BaseStream.Position, "utf-8")
            JnxUnknown1 = ReadStringFromBinaryReader(brJnx, brJnx.BaseStream.Position, "utf-8")
            JnxIdSubscriptionProduct = brJnx.ReadInt16
            JnxMapName = ReadStringFromBinaryReader(brJnx, brJnx.BaseStream.Position, "utf-8")
            ' Read to keep the stream in step; the second loop still uses jnxLevelsToRead, not
            ' this value.
            JnxNumlevels1 = brJnx.ReadInt32
            For ind = 0 To jnxLevelsToRead - 1
                JnxLevels(ind).JnxLevelName = ReadStringFromBinaryReader(brJnx, brJnx.BaseStream.Position, "utf-8")
                JnxLevels(ind).JnxLevelDescription = ReadStringFromBinaryReader(brJnx, brJnx.BaseStream.Position, "utf-8")
                JnxLevels(ind).JnxLevelCopyright = ReadStringFromBinaryReader(brJnx, brJnx.BaseStream.Position, "utf-8")
                JnxLevels(ind).JnxMapZoom = brJnx.ReadInt32
            Next

            'Find level with less than maxTiles
            Dim iJnxLevel As Integer = -1
            ' Keeps the eligible level with the highest zoom, and the first one on ties. E.g.
            ' levels with (tiles, zoom) of (4,10), (60,12) and (500,14), with maxTiles 100, select
            ' index 1.
            Dim zoom As Integer = Int32.MinValue
            For ind = 0 To JnxLevels.Length - 1
                If JnxLevels(ind).JnxNumTiles >= 0 _
                AndAlso JnxLevels(ind).JnxNumTiles <= maxTiles _
                AndAlso JnxLevels(ind).JnxMapZoom > zoom Then
                    iJnxLevel = ind
                    zoom = JnxLevels(ind).JnxMapZoom
                End If
            Next
            ' Also reached when no level records were read at all.
            If iJnxLevel = -1 Then
                Throw New Exception(My.Resources.Messages.NoLevelFitsImageSize)
            End If

            'Go to tiles definition table
            brJnx.BaseStream.Seek(JnxLevels(iJnxLevel).JnxOffsetTileDescrTable, IO.SeekOrigin.Begin)

            'Read tiles definitions
            ReDim JnxTiles(JnxLevels(iJnxLevel).JnxNumTiles - 1)
            ' The whole table is read before any image, because the image loop seeks elsewhere and
            ' would lose the table position.
            For ind = 0 To JnxLevels(iJnxLevel).JnxNumTiles - 1
                JnxTiles(ind).JnxLatitudeNE = DegToRad((brJnx.ReadInt32 / Int32.MaxValue) * 180)
                JnxTiles(ind).JnxLongitudeNE = DegToRad((brJnx.ReadInt32 / Int32.MaxValue) * 180)
                JnxTiles(ind).JnxLatitudeSW = DegToRad((brJnx.ReadInt32 / Int32.MaxValue) * 180)
                JnxTiles(ind).JnxLongitudeSW = DegToRad((brJnx.ReadInt32 / Int32.MaxValue) * 180)
                JnxTiles(ind).JnxImageWidth = brJnx.ReadInt16
                JnxTiles(ind).JnxImageHeight = brJnx.ReadInt16
                JnxTiles(ind).JnxImageSizeBytes = brJnx.ReadInt32
                JnxTiles(ind).JnxImageOffset = brJnx.ReadUInt32
            Next

            'Read tiles images
            For ind = 0 To JnxLevels(iJnxLevel).JnxNumTiles - 1
                ' Example: in a 10000-byte file, offset 9000 with size 1500 fails because only
                ' 1000 bytes follow the offset.
                If JnxTiles(ind).JnxImageOffset > brJnx.BaseStream.Length _
                OrElse JnxTiles(ind).JnxImageSizeBytes < 0 _
                OrElse JnxTiles(ind).JnxImageSizeBytes > brJnx.BaseStream.Length - JnxTiles(ind).JnxImageOffset Then
                    Throw New IO.InvalidDataException()
                End If
                brJnx.BaseStream.Seek(JnxTiles(ind).JnxImageOffset, IO.SeekOrigin.Begin)
                Dim b() As Byte = brJnx.ReadBytes(JnxTiles(ind).JnxImageSizeBytes)
                ' VB array bounds are inclusive, so bNew holds b.Length + 3 bytes: two marker
                ' bytes, the tile data, and one zero byte at the end.
                Dim bNew(b.Length + 2) As Byte
                ' The data handed to Bitmap thus begins with the two-byte JPEG start-of-image
                ' marker.
                bNew(0) = &HFF  'JFIF header
                bNew(1) = &HD8  'JFIF header
                For nband = 0 To b.Length - 1
                    bNew(nband + 2) = b(nband)
                Next
                ' The stream is left open because a Bitmap built from a stream needs that stream
                ' for its whole lifetime.
                Dim ms As New IO.MemoryStream(bNew)
                JnxTiles(ind).JnxImage = New Drawing.Bitmap(ms)
            Next

            'Read signature
            brJnx.BaseStream.Seek(JnxSignatureOffset, IO.SeekOrigin.Begin)
            ' ReadBytes returns fewer than 787 bytes, rather than throwing, when the file ends
            ' first.
            JnxSignature = brJnx.ReadBytes(787)

        End Using

    End Sub

    ''' <summary>
    ''' Reads a zero-terminated string written from position in the named encoding; the reader is left
    ''' after the terminator.
    ''' </summary>
    Private Function ReadStringFromBinaryReader(ByVal br As IO.BinaryReader, ByVal position As Long, ByVal encodingName As String) As String
        br.BaseStream.Seek(position, IO.SeekOrigin.Begin)
        Dim bytes As New List(Of Byte)
        ' ReadByte throws EndOfStreamException if the file ends before a zero byte is found.
        Dim b As Byte = br.ReadByte
        While b <> 0
            bytes.Add(b)
            b = br.ReadByte
        End While
        Return System.Text.Encoding.GetEncoding(encodingName).GetString(bytes.ToArray)
    End Function

End Class
