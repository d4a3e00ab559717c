' Reads and writes the six parameters of a raster world file as plain text, one number per line,
' through the six public fields. ReadFile and WriteFile use the same line order, so a file written
' here reads back into the same fields when the two cultures format numbers alike.
Option Explicit On

Imports System.Text
Imports System.Globalization
Imports System.IO

Public Class FunctionsWorldFile
#Region "Member Variables"
    Public PixelSizeX As Double
    Public PixelSizeY As Double
    Public RotationX As Double
    Public RotationY As Double
    Public CoordinateX As Double
    Public CoordinateY As Double
#End Region

#Region "Constructor"
    ''' <summary>
    ''' An empty filename leaves every field at zero; otherwise a missing or malformed file throws
    ''' from the constructor.
    ''' </summary>
    Sub New(Optional ByVal Filename As String = "")
        If Filename <> "" Then
            ReadFile(Filename)
        End If
    End Sub
#End Region

#Region "File Operations"
    Public Sub ReadFile(ByVal Filename As String)

        Using strRead As New FileStream(Filename, FileMode.Open, FileAccess.Read) ' Open

            ' Decodes with the system default code page rather than UTF-8.
            Using objReader As New StreamReader(New StreamReader(strRead).BaseStream, System.Text.Encoding.Default) ' Define encoding

                ' Read and split to lines
                Dim arrLines() As String = objReader.ReadToEnd.Replace(ControlChars.Cr, "").Split(ControlChars.Lf)

                ' Process lines
                Dim lstLines As New List(Of String)
                ' Blank lines are dropped, including the empty entry left by a trailing newline;
                ' fewer than six remaining lines throws when indexing.
                For i As Integer = 0 To arrLines.Length - 1
                    If arrLines(i) <> "" Then
                        lstLines.Add(arrLines(i))
                    End If
                Next

                ' Order is X pixel size, Y rotation, X rotation, Y pixel size, then the X and Y
                ' coordinates; lines past the sixth are ignored.
                PixelSizeX = Double.Parse(lstLines(0), App.gAppUSCultureInfo)
                RotationY = Double.Parse(lstLines(1), App.gAppUSCultureInfo)
                RotationX = Double.Parse(lstLines(2), App.gAppUSCultureInfo)
                PixelSizeY = Double.Parse(lstLines(3), App.gAppUSCultureInfo)
                CoordinateX = Double.Parse(lstLines(4), App.gAppUSCultureInfo)
                CoordinateY = Double.Parse(lstLines(5), App.gAppUSCultureInfo)

            End Using ' End Using objReader

        End Using ' End Using strRead

    End Sub
    Public Sub WriteFile(ByVal Filename As String)

        ' Define output culture as US
        Dim formatProvider As NumberFormatInfo = New CultureInfo("en-US", False).NumberFormat

        ' FileMode.Create truncates an existing file.
        Using strWrite As New FileStream(Filename, FileMode.Create, FileAccess.Write) ' Open
            Using objWriter As New StreamWriter(New StreamWriter(strWrite).BaseStream, System.Text.Encoding.Default)

                ' Each WriteLine ends the line with the writer's newline, whose carriage return
                ' ReadFile strips.
                objWriter.WriteLine(PixelSizeX.ToString(formatProvider))
                objWriter.WriteLine(RotationY.ToString(formatProvider))
                objWriter.WriteLine(RotationX.ToString(formatProvider))
                objWriter.WriteLine(PixelSizeY.ToString(formatProvider))
                objWriter.WriteLine(CoordinateX.ToString(formatProvider))
                objWriter.WriteLine(CoordinateY.ToString(formatProvider))

            End Using
        End Using

    End Sub
#End Region
End Class
