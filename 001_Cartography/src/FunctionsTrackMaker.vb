' Reads and writes a binary map file made of a header, a grid record, image records, then
' waypoint, style, track, track-name and route records, then raw image bytes. ReadFile reads each
' block in file order with sequential FileGet calls, and counts taken from the header decide how
' many records follow. Only the header, grid, image records and image bytes are kept in the public
' fields. WriteFile writes back those kept parts in the same order, so a file it writes can be
' read by ReadFile.
Option Strict Off
Option Explicit On
Public Class FunctionsTrackMaker

#Region "Data Types"
    ''' <summary>
    ''' Fields are read and written in declaration order, so the order here must match the file
    ''' layout. Its count fields decide how many records of each later block ReadFile reads.
    ''' </summary>
    Public Structure headerType
        Dim version As Short ' int size=2
        ''' <summary>
        ''' Fixed at ten characters, and ReadFile requires it to equal "TrackMaker", ignoring case.
        ''' </summary>
        <VBFixedString(10)> Public code As String ' char size=10
        Dim wli As Byte
        Dim vwt As Byte
        Dim gradnum As Byte
        Dim wptnum As Byte
        Dim usernum As Byte
        Dim coriml As Byte
        Dim ndatum As Byte
        Dim gradcolor As Integer
        Dim bcolor As Integer
        Dim nwptstyles As Integer
        Dim usercolor As Integer
        Dim nwpts As Integer
        Dim ntrcks As Integer
        Dim nrtes As Integer
        Dim maxlon As Single
        Dim minlon As Single
        Dim maxlat As Single
        Dim minlat As Single
        Dim n_maps As Integer
        Dim n_tk As Integer
        Dim n_layes As Single
        Dim iconnum As Single
        Dim rectangular As Boolean
        Dim truegrid As Boolean
        Dim labelcolor As Integer
        Dim usernegrit As Boolean
        Dim useritalic As Boolean
        Dim usersublin As Boolean
        Dim usertachado As Boolean
        Dim map As Boolean
        Dim labelsize As Short
        Dim gradfont As String
        Dim labelfont As String
        Dim userfont As String
        Dim newdatum As String
    End Structure
    Public Structure gridType
        Dim ngrid As Short 'int size=2
        Dim origin As Double
        Dim falseeast As Double
        Dim scale1 As Double
        Dim falsenorthing As Double
        Dim ndatum As Short
        Dim axis As Double
        Dim flattenig As Double
        Dim dx As Short
        Dim dy As Short
        Dim dz As Short
    End Structure
    Public Structure imagesType
        Dim name_map As String
        Dim comments As String
        Dim gposx As Single
        Dim gposy As Single
        Dim gwidth As Single
        Dim gheight As Single
        Dim imagemlen As Integer
        Dim metax As Single
        Dim metay As Single
        Dim metamapa As Byte
        Dim tnum As Byte
    End Structure
    Public Structure ImageContentsType
        Dim ImageContents() As Byte
    End Structure
    Public Structure wptsType
        Dim latitude As Double
        Dim longitude As Double
        <VBFixedString(10)> Dim wname As String
        Dim wcomment As String
        Dim ico As Short
        Dim dspl As Byte
        Dim wdata As Integer
        Dim wrot As Short
        Dim walt As Single
        Dim wlayer As Short
    End Structure
    Public Structure stylefontType
        Dim height As Integer
        Dim FaceName As String
        Dim dspl As Byte
        Dim color As Integer
        Dim Weight As Integer
        Dim scale1 As Single
        Dim border As Byte
        Dim background As Boolean
        Dim backcolor As Integer
        Dim Italic As Byte
        Dim Underline As Byte
        Dim StrikeOut As Byte
        Dim alignment As Byte
    End Structure
    Public Structure rtesType
        Dim latitude As Double
        Dim longitude As Double
        <VBFixedString(10)> Dim name As String
        Dim wcomment As String
        Dim rname As String
        Dim ico As Short
        Dim dspl As Byte
        Dim tnum As Byte
        Dim tdata As Int32
        Dim wrot As Short
        Dim walt As Single
        Dim wlayer As Short
    End Structure
    Public Structure trcksType
        Dim latitude As Double
        Dim longitude As Double
        Dim tdata As Int32
        Dim tnum As Byte
        Dim talt As Single
    End Structure
    Public Structure trknameType
        Dim tname As String
        Dim tStructure As Byte
        Dim tcolor As Integer
        Dim tscale As Single
        Dim tlabel As Byte
        Dim tlayer As Short
    End Structure
#End Region

#Region "Variables"
    Const cZoneDeg As Integer = 6 ' Utm zone degrees
    'file type identificator: 
    Public Const cTrackMaker As String = "TrackMaker"
    ''' <summary>
    ''' Filled by ReadFile; after a read, Images holds n_maps records.
    ''' </summary>
    Public Header As headerType
    Public Grids As gridType
    Public Images() As imagesType
    ''' <summary>
    ''' Parallel to Images, one byte block per image, and filled only when Header.map is set.
    ''' </summary>
    Public ImagesBytes() As ImageContentsType
#End Region

#Region "Generic Functions"
    ''' <summary>
    ''' With no file name the object starts empty and the caller fills the fields before WriteFile.
    ''' </summary>
    Public Sub New(Optional ByVal Filename As String = "")
        If Filename <> "" Then ReadFile(Filename)
    End Sub

    ''' <summary>
    ''' Seek gives the 1-based position of the next byte, so LOF minus Seek plus 1 is the bytes
    ''' left. For example, in a 100-byte file at position 91, 10 bytes remain and a count of 11
    ''' throws. Every record takes at least one byte, so a larger count cannot be valid and is
    ''' refused before it sizes an array or a loop.
    ''' </summary>
    Private Shared Sub CheckRemaining(ByVal stream As Integer, ByVal count As Long)
        If count < 0 OrElse count > LOF(stream) - Seek(stream) + 1 Then Throw New Exception(My.Resources.Messages.InvalidFile)
    End Sub

    Public Sub ReadFile(ByVal Filename As String)
        ' The Finally block closes this file number even when a check throws.
        Dim stream As Integer = FreeFile()
        Try
            FileOpen(stream, Filename, OpenMode.Binary, OpenAccess.Read)
            ' The structure is boxed as ValueType so the FileGet overload can fill it. Record -1
            ' continues from the current position, so the call order must equal the file layout.
            Dim rec As ValueType = New headerType
            FileGet(stream, rec, -1)
            Header = CType(rec, headerType)
            ' The name check happens before anything else is read, so a file of another kind stops
            ' here.
            If Header.code.ToLower <> cTrackMaker.ToLower Then Throw New Exception(My.Resources.Messages.InvalidFile)
            rec = New gridType
            FileGet(stream, rec, -1)
            Grids = CType(rec, gridType)
            If Header.n_maps > 0 Then
                CheckRemaining(stream, Header.n_maps)
                ReDim Preserve Images(Header.n_maps - 1)
                For i = 0 To Header.n_maps - 1
                    rec = New imagesType
                    FileGet(stream, rec, -1)
                    Images(i) = CType(rec, imagesType)
                Next
            End If
            ' Waypoint, style, track, track-name and route records are read only to move past
            ' them, and their values are discarded. They must still be read in this order, because
            ' the image bytes start after the last route record.
            If Header.nwpts > 0 Then
                CheckRemaining(stream, Header.nwpts)
                For i = 0 To Header.nwpts - 1
                    rec = New wptsType
                    FileGet(stream, rec, -1)
                Next
            End If

            If Header.nwptstyles > 0 Then
                CheckRemaining(stream, Header.nwptstyles)
                For i = 0 To Header.nwptstyles - 1
                    rec = New stylefontType
                    FileGet(stream, rec, -1)
                Next
            End If
            If Header.ntrcks > 0 Then
                CheckRemaining(stream, Header.ntrcks)
                For i = 0 To Header.ntrcks - 1
                    rec = New trcksType
                    FileGet(stream, rec, -1)
                Next
            End If
            If Header.n_tk > 0 Then
                CheckRemaining(stream, Header.n_tk)
                For i = 0 To Header.n_tk - 1
                    rec = New trknameType
                    FileGet(stream, rec, -1)
                Next
            End If
            If Header.nrtes > 0 Then
                CheckRemaining(stream, Header.nrtes)
                For i = 0 To Header.nrtes - 1
                    rec = New rtesType
                    FileGet(stream, rec, -1)
                Next
            End If
            ' Image bytes follow all records, one block per image, and each block's length comes
            ' from imagemlen in the matching image record.
            If Header.map AndAlso Header.n_maps > 0 Then
                ReDim Preserve ImagesBytes(Header.n_maps - 1)
                For i = 0 To Header.n_maps - 1
                    ' Here the check is exact, because each unit is one byte.
                    CheckRemaining(stream, Images(i).imagemlen)
                    ReDim Preserve ImagesBytes(i).ImageContents(Images(i).imagemlen - 1)
                    Dim Bytes(Images(i).imagemlen - 1) As Byte
                    Dim recB As Array = Bytes
                    ' With both flags False, the array is read with no dimension descriptor, so
                    ' exactly Bytes.Length bytes are consumed. An imagemlen of 0 gives an empty
                    ' array.
                    FileGet(stream, recB, -1, False, False)
                    Bytes = recB
                    ImagesBytes(i).ImageContents = Bytes
                Next i
            End If

        Finally
            FileClose(stream)
        End Try
    End Sub
    ''' <summary>
    ''' Writes only the header, grid, image records and image bytes. Images must hold at least
    ''' n_maps entries; when Header.map is set, ImagesBytes must too, with every ImageContents non-null.
    ''' </summary>
    Public Sub WriteFile(ByVal Filename As String)
        Dim stream As Integer = FreeFile()
        Try
            FileOpen(stream, Filename, OpenMode.Binary, OpenAccess.Write)
            'Guardar Cabecera
            Header.nwpts = 0
            Header.nwptstyles = 0
            Header.ntrcks = 0
            Header.n_tk = 0
            Header.nrtes = 0
            FilePut(stream, Header)
            'Guardar Cuadrículas
            FilePut(stream, Grids)
            'guardar Registros Imagenes
            If Header.n_maps > 0 Then
                For i = 0 To Header.n_maps - 1
                    ' When image bytes are written, the record length is taken from the actual bytes
                    ' so that ReadFile reads back the same block size.
                    If Header.map Then Images(i).imagemlen = ImagesBytes(i).ImageContents.Length
                    FilePut(stream, Images(i))
                Next
            End If
            ' Image bytes follow the image records in the same order, matching the layout ReadFile
            ' expects.
            If Header.map AndAlso Header.n_maps > 0 Then
                For i = 0 To Header.n_maps - 1
                    ' These are the same flags as in ReadFile: raw bytes with no descriptor, so
                    ' the block size equals the imagemlen stored above.
                    FilePut(stream, ImagesBytes(i).ImageContents, -1, False, False)
                Next
            End If

        Finally
            FileClose(stream)
        End Try
    End Sub
#End Region

End Class
