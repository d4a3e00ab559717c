' Reads and writes a tiled raster map file. The file has a fixed header with an ASCII signature,
' an optional BGRA palette, a table of zoom-level offsets, a grid of tile offsets and compressed
' tile bytes for each level, and a calibration text section. ReadFile fills the public fields from
' a file and checks each count against the bytes left before it sizes anything from it. WriteFile
' first works out every level and tile position in one pass, so it can write each offset table
' before the data it points to. The two methods share only the public fields, and FunctionsMap
' parses and builds the calibration text.
Option Strict On
Option Explicit On
Option Infer Off

Imports System.IO

Public Class FunctionsCompeGpsTwoNav

  ''' <summary>
  ''' The signature is 19 ASCII characters, which matches the 19 bytes ReadFile reads and compares.
  ''' </summary>
  Public Const cTwoNavMapType As String = "CompeGPSRasterImage"
  Public Const cTwoNavTag As Integer = &HA
  ''' <summary>
  ''' These are the two image kinds ReadFile accepts. With kind 2 a palette follows the header, and
  ''' each present tile carries its own width and height; the rest of the class tests the literal 2.
  ''' </summary>
  Public Const cTwoNavImgPalette As Integer = 2
  Public Const cTwoNavImgNormal As Integer = 7

  Public TwoNavImg As Integer
  Public TwoNavWidth As Integer
  ''' <summary>
  ''' Holds the file value negated: ReadFile negates it on read and WriteFile negates it again on
  ''' write, so the value survives a round trip.
  ''' </summary>
  Public TwoNavHeight As Integer
  Public TwoNavBpp As Integer
  Public TwoNavTileWidth As Integer
  Public TwoNavTileHeight As Integer
  ''' <summary>
  ''' WriteFile uses this count, not the array length, to size and write the palette, so the two
  ''' must agree.
  ''' </summary>
  Public TwoNavPaletteNum As Integer
  Public TwoNavPalette() As System.Drawing.Color
  ''' <summary>
  ''' ReadFile adds one entry per zoom level in file order and does not clear the list first.
  ''' </summary>
  Public TwoNavZoomLevels As New List(Of TwoNavZoomLevelType)
  Public TwoNavInfo As FunctionsMap.CompeGpsInfoType

  ''' <summary>
  ''' A temporary offset table for one zoom level. ReadFile builds it from the file and WriteFile
  ''' from the computed layout, and neither keeps it after returning.
  ''' </summary>
  Public Class ZoomOffsetType
    Public ZoomOffset As Long
    Public TileOffsets As New List(Of TileOffsetType)
  End Class

  Public Class TileOffsetType
    Public TileOffset As Long
  End Class

  Public Class TwoNavZoomLevelType
    Public TileWidth As Integer
    Public TileHeight As Integer
    Public NumTilesWidth As Integer
    Public NumTilesHeight As Integer
    Public Tiles As New List(Of TwoNavTileType)
  End Class

  ''' <summary>
  ''' TileWidth and TileHeight are read or written only for palette images. A tile whose file offset
  ''' is 0 keeps all defaults and has no Buffer.
  ''' </summary>
  Public Class TwoNavTileType
    Public MapType As Integer
    Public TileWidth As Integer
    Public TileHeight As Integer
    Public Buffer() As Byte
  End Class

  ''' <summary>
  ''' Rejects a negative count, or one whose items can't fit in the bytes left in the stream, before
  ''' any array is sized from it. For example, with 20 bytes left and itemSize 8, counts 0 to 2 pass
  ''' (integer division) and a count of 3 throws.
  ''' </summary>
  Private Shared Sub EnsureAvailable(ByVal count As Long, ByVal itemSize As Long, ByVal stream As Stream)

    If count < 0 OrElse count > (stream.Length - stream.Position) \ itemSize Then
      Throw New Exception(My.Resources.Messages.WrongMapFormat)
    End If

  End Sub

  ''' <summary>
  ''' With no file name the instance starts empty so code can fill it; otherwise it reads the file
  ''' at once, and exceptions from ReadFile reach the caller.
  ''' </summary>
  Public Sub New(Optional ByVal Filename As String = "")

    If Filename <> "" Then
      Call ReadFile(Filename)
    End If

  End Sub

  ''' <summary>
  ''' Reads the header, palette and zoom offset table in order, then seeks to each level, then to
  ''' each present tile, and last to the calibration section, whose position comes from the header's
  ''' 64-bit field. Any check that fails throws and leaves the fields partly filled.
  ''' </summary>
  Public Sub ReadFile(ByVal Filename As String)

    Using fsIn As FileStream = System.IO.File.OpenRead(Filename)
      Using iBinReader As New BinaryReader(fsIn, System.Text.Encoding.ASCII, False)

        Dim bBuffer(18) As Byte
        Dim iTag As Integer
        Dim iInfoOffset As Integer
        Dim iInfoLength As Integer
        Dim lOffsetType As Long
        Dim iPaletteIndex As Integer
        Dim iRed As Byte
        Dim iGreen As Byte
        Dim iBlue As Byte
        Dim iAlpha As Byte
        Dim lZoomOffsetNum As Integer
        Dim lZoomOffset As Long
        Dim lZoomIndex As Integer
        Dim lTileIndex As Integer
        Dim lTileOffset As Long
        Dim lTileLength As Integer
        Dim sInfo As String

        '   TwoNavMapType(18) As Char
        bBuffer = iBinReader.ReadBytes(19)
        ' The 19 bytes must spell the signature exactly; a shorter file returns fewer bytes and
        ' fails here too.
        If System.Text.Encoding.ASCII.GetString(bBuffer) <> cTwoNavMapType Then
          Throw New Exception(My.Resources.Messages.WrongMapFormat)
        End If

        '  TwoNavTag As Integer : DWORD
        iTag = iBinReader.ReadInt32()
        ' The tag must be 10, and the value read is put into the message.
        If iTag <> cTwoNavTag Then
          Throw New Exception(My.Resources.Messages.WrongTwoNavTag.Replace("{0}", iTag.ToString()))
        End If
        '  TwoNavImg As Integer : DWORD
        TwoNavImg = iBinReader.ReadInt32()
        If TwoNavImg <> cTwoNavImgPalette And TwoNavImg <> cTwoNavImgNormal Then
          Throw New Exception(My.Resources.Messages.WrongMapImageFormat)
        End If

        '  TwoNavUnknown1 As Integer : DWORD
        lOffsetType = iBinReader.ReadInt32()
        '  TwoNavWidth As Integer : DWORD
        TwoNavWidth = iBinReader.ReadInt32()
        '  TwoNavHeight As Integer : DWORD
        TwoNavHeight = -iBinReader.ReadInt32()
        '  TwoNavBpp As Integer : DWORD
        TwoNavBpp = iBinReader.ReadInt32()
        '  TwoNavUnknown7 As Integer : DWORD 
        iBinReader.ReadInt32()

        '  TwoNavTileWidth As Integer : DWORD
        TwoNavTileWidth = iBinReader.ReadInt32()
        '  TwoNavTileHeight As Integer : DWORD
        TwoNavTileHeight = iBinReader.ReadInt32()

        '  TwoNavZoomOffset As Long : QWORD
        lZoomOffset = iBinReader.ReadInt64()

        '  TwoNavPaletteNum As Integer : DWORD
        TwoNavPaletteNum = iBinReader.ReadInt32()

        ' Each palette entry is four bytes, stored blue, green, red, alpha.
        If TwoNavImg = 2 Then
          EnsureAvailable(TwoNavPaletteNum, 4, iBinReader.BaseStream)
          ' With zero entries this gives an empty array.
          ReDim Me.TwoNavPalette(TwoNavPaletteNum - 1)

          For iPaletteIndex = 0 To TwoNavPaletteNum - 1
            '  TwoNavPaletteTag As UInteger : DWORD
            iBlue = iBinReader.ReadByte()
            iGreen = iBinReader.ReadByte()
            iRed = iBinReader.ReadByte()
            iAlpha = iBinReader.ReadByte()
            Me.TwoNavPalette(iPaletteIndex) = System.Drawing.Color.FromArgb(iAlpha, iRed, iGreen, iBlue)
          Next
        End If

        lZoomOffsetNum = iBinReader.ReadInt32()
        ' Each zoom offset is an 8-byte value, so the count is checked against that size.
        EnsureAvailable(lZoomOffsetNum, 8, iBinReader.BaseStream)
        Dim lZoomOffsets As New List(Of ZoomOffsetType)
        ' All level offsets are read first, because reading a level moves the stream away from
        ' this table.
        For lZoomIndex = 0 To lZoomOffsetNum - 1
          Dim offset As New ZoomOffsetType
          '  TwoNavEntryOffset As Long : QWORD
          offset.ZoomOffset = iBinReader.ReadInt64()
          lZoomOffsets.Add(offset)
        Next

        For lZoomIndex = 0 To lZoomOffsetNum - 1

          ' Each level is read at its absolute offset: 16 bytes of tile size and grid counts, then
          ' NumTilesWidth*NumTilesHeight 8-byte tile offsets, row by row.
          Dim twoNavZoomLevel As New TwoNavZoomLevelType
          '  TwoNavZoomTag As Long : QWORD
          iBinReader.BaseStream.Seek(lZoomOffsets(lZoomIndex).ZoomOffset, SeekOrigin.Begin)
          '  TileWidth As Integer : Multiplied by 5 for high zoom layers (may be stretched)
          twoNavZoomLevel.TileWidth = iBinReader.ReadInt32()
          '  TileHeight As Integer : Multiplied by 5 for high zoom layers (may be stretched)
          twoNavZoomLevel.TileHeight = -iBinReader.ReadInt32()
          '  NumTilesWidth As Integer : For this layer (different each layer)
          twoNavZoomLevel.NumTilesWidth = iBinReader.ReadInt32()
          '  NumTilesHeight As Integer : For this layer (different each layer)
          twoNavZoomLevel.NumTilesHeight = iBinReader.ReadInt32()
          If twoNavZoomLevel.NumTilesWidth < 0 OrElse twoNavZoomLevel.NumTilesHeight < 0 Then
            Throw New Exception(My.Resources.Messages.WrongMapFormat)
          End If
          ' The product is taken in Long, so large grid counts are compared without Integer
          ' overflow.
          EnsureAvailable(CLng(twoNavZoomLevel.NumTilesWidth) * CLng(twoNavZoomLevel.NumTilesHeight), 8, iBinReader.BaseStream)
          '  TileOffsets(NumTilesWidth*NumTilesHeight) As QWord : Offsets to tile information
          '                                                       A value of 0 means that the specified tile is not present
          '                                                       Tiles are organized left to right, top to bottom
          For lTileOffset = 0 To twoNavZoomLevel.NumTilesWidth * twoNavZoomLevel.NumTilesHeight - 1
            Dim tileOffset As New TileOffsetType
            tileOffset.TileOffset = iBinReader.ReadInt64()
            lZoomOffsets(lZoomIndex).TileOffsets.Add(tileOffset)
          Next
          ' The level is added before its tiles so that Tiles can be filled through
          ' TwoNavZoomLevels(lZoomIndex); that index matches because levels are added in order.
          Me.TwoNavZoomLevels.Add(twoNavZoomLevel)

          ' Tiles are added in offset order, so Tiles(i) is grid cell i. For a grid 3 wide, index
          ' 4 is row 1, column 1.
          For lTileIndex = 0 To lZoomOffsets(lZoomIndex).TileOffsets.Count - 1
            Dim tile As New TwoNavTileType
            ' An absent tile (offset 0) is kept with no buffer, so the tiles after it keep their
            ' places in the grid.
            If lZoomOffsets(lZoomIndex).TileOffsets(lTileIndex).TileOffset = 0 Then
              Me.TwoNavZoomLevels(lZoomIndex).Tiles.Add(tile)
              Continue For
            End If
            '  PosBuffer As Integer : Position in the buffer of this tile
            iBinReader.BaseStream.Seek(lZoomOffsets(lZoomIndex).TileOffsets(lTileIndex).TileOffset, SeekOrigin.Begin)
            '  MapType As Integer : png,jpg,gif,bmp etc.... as an enum.
            tile.MapType = iBinReader.ReadInt32()
            ' Only palette images carry a width and height per tile; for kind 7 the record is
            ' MapType, then the length, then the bytes.
            If TwoNavImg = 2 Then
              '  TileWidth As Integer : The actual width of this tile in the project window
              tile.TileWidth = iBinReader.ReadInt32()
              '  TileHeight As Integer : The actual height of this tile in the project window
              tile.TileHeight = -iBinReader.ReadInt32()
            End If
            '  Buffer As Byte(BufferSize-1) : Compressed image data
            lTileLength = iBinReader.ReadInt32()
            ' Checks the byte count so that a corrupt length can't ask for more bytes than remain.
            EnsureAvailable(lTileLength, 1, iBinReader.BaseStream)
            tile.Buffer = iBinReader.ReadBytes(lTileLength)
            Me.TwoNavZoomLevels(lZoomIndex).Tiles.Add(tile)
          Next

        Next

        '  TwoNavInfoOffset As Long
        iBinReader.BaseStream.Seek(lZoomOffset, SeekOrigin.Begin)
        ' The section starts with two 32-bit values. The first is read and not used, and the
        ' second is the length of the text after the 17-byte marker.
        iInfoOffset = iBinReader.ReadInt32()
        iInfoLength = iBinReader.ReadInt32()
        bBuffer = New Byte(16) {}
        bBuffer = iBinReader.ReadBytes(17)
        If System.Text.Encoding.ASCII.GetString(bBuffer) <> "CompeGPS MAP File" Then
          Throw New Exception(My.Resources.Messages.WrongMapCalibrationSection)
        End If
        EnsureAvailable(iInfoLength, 1, iBinReader.BaseStream)
        ReDim bBuffer(iInfoLength - 1)
        bBuffer = iBinReader.ReadBytes(iInfoLength)
        '  CompeGPSInfo As Char
        sInfo = System.Text.Encoding.ASCII.GetString(bBuffer)
        ' Only the text after the marker is passed for decoding.
        Me.TwoNavInfo = FunctionsMap.DecodeCompeGpsInfo(sInfo)

      End Using
    End Using

  End Sub

  ''' <summary>
  ''' Lays out the whole file before writing anything. The start is 71 bytes: the 19-byte signature,
  ''' nine 32-bit values, the 64-bit section position, the palette count and the zoom count. For
  ''' kind 7 with one level holding tiles of 100 and 50 bytes, the level is at 79, tile 0 at 111,
  ''' tile 1 at 111+8+100=219, and the calibration section at 219+8+50=277.
  ''' </summary>
  Public Sub WriteFile(ByVal Filename As String)

    Dim lZoomOffsets As New List(Of ZoomOffsetType)
    Dim lOffset As Long = 71
    Dim lFileLength As Long
    Dim lZoomIndex As Integer
    Dim lTileIndex As Integer

    If Me.TwoNavImg = 2 Then
      lOffset = lOffset + 4 * Me.TwoNavPaletteNum
    End If

    lOffset = lOffset + Me.TwoNavZoomLevels.Count * &H8

    For lZoomIndex = 0 To Me.TwoNavZoomLevels.Count - 1

      Dim zoomOffset As New ZoomOffsetType
      zoomOffset.ZoomOffset = lOffset
      ' Adds 16 bytes for the level header plus one 8-byte offset for each entry in Tiles.
      lOffset = lOffset + 16 + Me.TwoNavZoomLevels(lZoomIndex).Tiles.Count * 8

      For lTileIndex = 0 To Me.TwoNavZoomLevels(lZoomIndex).Tiles.Count - 1
        Dim tileOffset As New TileOffsetType
        tileOffset.TileOffset = lOffset
        ' Each tile record holds MapType and a length (8 bytes), plus width and height (8 more)
        ' for palette images, then its buffer. Every entry of Tiles gets a record, so each one
        ' needs a Buffer.
        lOffset = lOffset + 8 + (If(Me.TwoNavImg = 2, 8, 0))
        zoomOffset.TileOffsets.Add(tileOffset)
        lOffset = lOffset + Me.TwoNavZoomLevels(lZoomIndex).Tiles(lTileIndex).Buffer.Length
      Next
      lZoomOffsets.Add(zoomOffset)
    Next
    ' The end of the last tile is where the calibration section goes. This value fills the
    ' header's 64-bit field, which ReadFile seeks to.
    lFileLength = lOffset

    Using fsOut As FileStream = System.IO.File.OpenWrite(Filename)
      Using iBinaryWriter As New BinaryWriter(fsOut, System.Text.Encoding.ASCII, False)

        lOffset = 0
        iBinaryWriter.Write(System.Text.Encoding.ASCII.GetBytes(cTwoNavMapType))
        lOffset += cTwoNavMapType.Length
        iBinaryWriter.Write(cTwoNavTag)
        lOffset = lOffset + 4
        iBinaryWriter.Write(Me.TwoNavImg)
        lOffset = lOffset + 4
        ' Zero goes into the header field that ReadFile reads and does not use.
        Dim lOffsetType As Integer = 0
        iBinaryWriter.Write(lOffsetType)
        lOffset = lOffset + 4
        iBinaryWriter.Write(Me.TwoNavWidth)
        lOffset = lOffset + 4
        ' Negated back, so the file keeps the sign that ReadFile removed.
        iBinaryWriter.Write(-Me.TwoNavHeight)
        lOffset = lOffset + 4
        iBinaryWriter.Write(Me.TwoNavBpp)
        lOffset = lOffset + 4
        ' The value 1 fills the header field that ReadFile skips, and it is written again below as
        ' the first value of the calibration section.
        Dim lUnknown7 As Integer = 1
        iBinaryWriter.Write(lUnknown7)
        lOffset = lOffset + 4
        iBinaryWriter.Write(Me.TwoNavTileWidth)
        lOffset = lOffset + 4
        iBinaryWriter.Write(Me.TwoNavTileHeight)
        lOffset = lOffset + 4
        iBinaryWriter.Write(lFileLength)
        lOffset = lOffset + 8
        iBinaryWriter.Write(Me.TwoNavPaletteNum)
        lOffset = lOffset + 4

        If Me.TwoNavImg = 2 Then
          For iPaletteIndex As Integer = 0 To Me.TwoNavPaletteNum - 1
            ' Written in the blue, green, red, alpha order that ReadFile expects.
            iBinaryWriter.Write(Me.TwoNavPalette(iPaletteIndex).B)
            lOffset = lOffset + 2
            iBinaryWriter.Write(Me.TwoNavPalette(iPaletteIndex).G)
            lOffset = lOffset + 2
            iBinaryWriter.Write(Me.TwoNavPalette(iPaletteIndex).R)
            lOffset = lOffset + 2
            iBinaryWriter.Write(Me.TwoNavPalette(iPaletteIndex).A)
            lOffset = lOffset + 2
          Next
        End If

        iBinaryWriter.Write(Me.TwoNavZoomLevels.Count)
        lOffset = lOffset + 4

        ' Write offsets of zoom levels
        For lZoomIndex = 0 To Me.TwoNavZoomLevels.Count - 1
          iBinaryWriter.Write(lZoomOffsets(lZoomIndex).ZoomOffset)
          lOffset += 8
        Next

        ' Zapisz zoom levely
        For lZoomIndex = 0 To Me.TwoNavZoomLevels.Count - 1

          iBinaryWriter.Write(Me.TwoNavZoomLevels(lZoomIndex).TileWidth)
          lOffset += 4
          iBinaryWriter.Write(-Me.TwoNavZoomLevels(lZoomIndex).TileHeight)
          lOffset += 4
          iBinaryWriter.Write(Me.TwoNavZoomLevels(lZoomIndex).NumTilesWidth)
          lOffset += 4
          iBinaryWriter.Write(Me.TwoNavZoomLevels(lZoomIndex).NumTilesHeight)
          lOffset += 4

          ' Write offsets of tiles
          For lTileIndex = 0 To Me.TwoNavZoomLevels(lZoomIndex).NumTilesWidth * Me.TwoNavZoomLevels(lZoomIndex).NumTilesHeight - 1
            ' Offsets are written for NumTilesWidth*NumTilesHeight cells while the layout pass
            ' counted Tiles, so Tiles.Count must equal the grid size, as it does after ReadFile.
            iBinaryWriter.Write(lZoomOffsets(lZoomIndex).TileOffsets(lTileIndex).TileOffset)
            lOffset += 8
          Next

          ' Write tiles
          For lTileIndex = 0 To Me.TwoNavZoomLevels(lZoomIndex).Tiles.Count - 1
            ' Tile records follow in the same order and with the same sizes as in the layout pass,
            ' so each one lands at its precomputed offset.
            iBinaryWriter.Write(Me.TwoNavZoomLevels(lZoomIndex).Tiles(lTileIndex).MapType)
            lOffset += 4
            If TwoNavImg = 2 Then
              iBinaryWriter.Write(Me.TwoNavZoomLevels(lZoomIndex).Tiles(lTileIndex).TileWidth)
              lOffset = lOffset + 4
              iBinaryWriter.Write(-Me.TwoNavZoomLevels(lZoomIndex).Tiles(lTileIndex).TileHeight)
              lOffset = lOffset + 4
            End If
            iBinaryWriter.Write(Me.TwoNavZoomLevels(lZoomIndex).Tiles(lTileIndex).Buffer.Length)
            lOffset += 4
            iBinaryWriter.Write(Me.TwoNavZoomLevels(lZoomIndex).Tiles(lTileIndex).Buffer)
            lOffset = lOffset + Me.TwoNavZoomLevels(lZoomIndex).Tiles(lTileIndex).Buffer.Length
          Next

        Next

        Dim iMapFileInfo As New System.IO.FileInfo(Filename)
        Dim sInfo As String = FunctionsMap.EncodeCompeGpsInfo(Me.TwoNavInfo)
        ' This is the first value of the section, which ReadFile reads and does not use.
        iBinaryWriter.Write(lUnknown7)
        lOffset = lOffset + 4
        ' With ASCII encoding each character is one byte, so the character count equals the number
        ' of bytes written. The length counts the text after the "CompeGPS MAP File" marker, as
        ' ReadFile reads it (the marker, then that many bytes).
        iBinaryWriter.Write(sInfo.Length - FunctionsMap.cCompeGpsMapCalibHeader.Length)
        lOffset = lOffset + 4
        iBinaryWriter.Write(System.Text.Encoding.ASCII.GetBytes(sInfo))
        lOffset = lOffset + sInfo.Length

      End Using
    End Using

  End Sub

End Class
