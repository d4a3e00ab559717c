Imports System.Globalization

Public Class Listener

  Public Enum Notification
    NotListening
    Listening
    Received
    ErrorNotify
  End Enum
  ''' <summary>
  ''' Controls the accept loop. The worker thread sets it, and StopListening or a socket or general
  ''' error clears it.
  ''' </summary>
  Private mListening As Boolean = False
  Private mServer As System.Net.Sockets.TcpListener = Nothing
  Private mCurrentCulture As CultureInfo
  Private mEncoding As System.Text.Encoding
  Private mTimeout As Integer
  Public ReadOnly Property Listening() As Boolean
    Get
      Listening = mListening
    End Get
  End Property

  Public Event Notifications(ByVal notify As Notification, ByVal exception As Object)

  ''' <summary>
  ''' The listener is bound to all interfaces and started before the loop is queued. A bad or busy
  ''' port is therefore reported here through ErrorNotify, and no worker starts. The caller's UI
  ''' culture is captured so the pool thread formats messages the same way.
  ''' </summary>
  Public Sub StartListening(ByVal port As Integer, ByVal encoding As System.Text.Encoding, Optional ByVal timeout As Integer = 5000)
    Try
      mEncoding = encoding
      mTimeout = timeout
      mServer = New System.Net.Sockets.TcpListener(System.Net.IPAddress.Any, port)
      mServer.Start()
      mCurrentCulture = System.Threading.Thread.CurrentThread.CurrentUICulture
      System.Threading.ThreadPool.QueueUserWorkItem(AddressOf ServerListening)
    Catch ex As Exception
      RaiseEvent Notifications(Notification.ErrorNotify, ex.Message)
    End Try
  End Sub

  Public Sub StopListening()
    Try
      ' Stopping the listener makes a blocked AcceptTcpClient throw a SocketException, which ends
      ' the loop in ServerListening.
      mServer.Stop()
      mListening = False
    Catch ex As Exception

    End Try
  End Sub
  Private Sub ServerListening(ByVal state As Object)
    Try
      System.Threading.Thread.CurrentThread.CurrentUICulture = mCurrentCulture
      mListening = True
      ' Every notification from here on is raised on a thread-pool thread, not on the caller's
      ' thread.
      RaiseEvent Notifications(Notification.Listening, Nothing)
      Dim readingClient As System.Net.Sockets.NetworkStream = Nothing
      Dim buffer(1023) As Byte
      Dim textRead As String = Nothing


      ' Each pass handles one connection. A message is complete only when the sender closes its
      ' side, so Read returns 0.
      While mListening
        Dim client As System.Net.Sockets.TcpClient = Nothing
        Try
          client = mServer.AcceptTcpClient()
          client.ReceiveTimeout = mTimeout
          client.SendTimeout = mTimeout
          readingClient = client.GetStream()
          'its efficient to use ms and not to cat
          'a second time bytes until we read 0
          Using ms As New IO.MemoryStream
            Dim i As Integer
            Do
              'but if we catch some characteres...go to the ms 
              'and do the loop until client stopped to send to us
              i = readingClient.Read(buffer, 0, buffer.Length)

              If i > 0 Then
                ms.Write(buffer, 0, i)
              End If
            Loop While i > 0
            ' All accumulated bytes are decoded at once, so a multibyte character split across two
            ' 1024-byte reads still decodes correctly.
            textRead = mEncoding.GetString(ms.ToArray())

          End Using
          client.Close()

          ''enlever le 0x00 qui peut etre concatener a la fin du buffer:non affichable
          textRead = textRead.Trim(ControlChars.NullChar)
          RaiseEvent Notifications(Notification.Received, textRead)

        Catch ex As System.Net.Sockets.SocketException
          ' Any socket error ends the loop. Interrupted is the code produced by StopListening, so
          ' it ends the loop without raising ErrorNotify.
          mListening = False
          If ex.ErrorCode <> System.Net.Sockets.SocketError.Interrupted Then 'pas interrompu par methode stoplistening()
            RaiseEvent Notifications(Notification.ErrorNotify, "ErrorCode = " + ex.ErrorCode.ToString + ControlChars.CrLf + ex.Message)
          End If

        Catch ex As System.IO.IOException
          ' An IO error, such as the receive timeout expiring, drops only this client and discards
          ' what was read. The loop keeps accepting.
          If client IsNot Nothing Then client.Close()
        Catch ex As Exception
          mListening = False
          RaiseEvent Notifications(Notification.ErrorNotify, ex.Message)
        End Try

      End While
      Try
        mServer.Stop()
      Catch ex As Exception

      End Try
      ' Raised once, after the loop has ended for any reason.
      RaiseEvent Notifications(Notification.NotListening, Nothing)
    Catch ex As Exception

    End Try
  End Sub

End Class
