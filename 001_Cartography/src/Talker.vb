''' <summary>
''' Sends one text message per call over a new TCP connection and reports each stage through
''' Notifications. Send connects, raises Connected, writes the encoded bytes and raises Sended. Any
''' failure raises ErrorNotify with the message. The Finally block always closes the stream and
''' client and then raises NotConnected, even after an error. Closing the connection is what tells a
''' reader that reads until end of stream that the message is complete. A timeout of 0 leaves the
''' socket timeouts infinite.
''' </summary>
Public Class Talker

  Public Enum Notification
    Connected
    NotConnected
    Sended
    ErrorNotify
  End Enum

  Public Event Notifications(ByVal notify As Notification, ByVal data As Object)

  Public Sub Send(ByVal text As String, ByVal encoding As System.Text.Encoding, ByVal host As String, ByVal port As Integer, Optional ByVal timeout As Integer = 0)
    Dim client As System.Net.Sockets.TcpClient = Nothing
    Dim writer As System.Net.Sockets.NetworkStream = Nothing

    Try
      client = New System.Net.Sockets.TcpClient
      client.ReceiveTimeout = timeout
      client.SendTimeout = timeout
      client.Connect(host, port)
      RaiseEvent Notifications(Notification.Connected, Nothing)
      writer = client.GetStream()
      Dim data() As Byte = encoding.GetBytes(text)
      writer.Write(data, 0, data.Length)
      RaiseEvent Notifications(Notification.Sended, text)
    Catch ex As Exception
      RaiseEvent Notifications(Notification.ErrorNotify, ex.Message)
    Finally
      Try
        If Not IsNothing(writer) Then
          writer.Flush()
          writer.Close()
          writer.Dispose()
        End If
        If Not IsNothing(client) Then client.Close()
      Catch ex As Exception

      End Try
      RaiseEvent Notifications(Notification.NotConnected, Nothing)
    End Try

  End Sub

End Class
