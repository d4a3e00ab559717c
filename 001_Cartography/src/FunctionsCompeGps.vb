Imports System.Math

Public Class FunctionsCompeGps

  Public CompeGpsInfo As FunctionsMap.CompeGpsInfoType

  Public Sub New(Optional ByVal Filename As String = "")
    If Filename <> "" Then ReadFile(Filename)
  End Sub

  ''' <summary>
  ''' Reads the whole file as text in the system default encoding and passes it to
  ''' FunctionsMap.DecodeCompeGpsInfo, replacing CompeGpsInfo. The inner StreamReader is used only
  ''' to reach fs as its base stream.
  ''' </summary>
  Public Sub ReadFile(ByVal Filename As String)
    Dim Content As String = ""

    Using fs As New IO.FileStream(Filename, IO.FileMode.Open, IO.FileAccess.Read)
      Using sr As New IO.StreamReader(New IO.StreamReader(fs).BaseStream, System.Text.Encoding.Default)
        Content = sr.ReadToEnd()
      End Using
    End Using

    CompeGpsInfo = FunctionsMap.DecodeCompeGpsInfo(Content)

  End Sub

  ''' <summary>
  ''' Encodes the current CompeGpsInfo and writes it with FileInfo.CreateText, which overwrites any
  ''' existing file.
  ''' </summary>
  Public Sub WriteFile(ByVal Filename As String)
    Dim Content As String = ""

    Content = FunctionsMap.EncodeCompeGpsInfo(CompeGpsInfo)

    Dim fileInfo As New IO.FileInfo(Filename)
    Dim writer As IO.StreamWriter = fileInfo.CreateText()
    writer.Write(Content)
    writer.Close()
  End Sub

End Class
