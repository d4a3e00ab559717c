Imports System.Net
Imports System.Net.Sockets
Imports System.Threading
Imports Xunit

' Position sharing: a Talker message reaches a Listener on a loopback port.
Public Class ListenerTalkerTests

    ''' <summary>
    ''' Binding port 0 lets the system choose a free port. The listener is stopped at once so the
    ''' test can use that number, though another process could take it before it does.
    ''' </summary>
    Private Shared Function FreePort() As Integer
        Dim l As New TcpListener(IPAddress.Loopback, 0)
        l.Start()
        Dim port As Integer = CType(l.LocalEndpoint, IPEndPoint).Port
        l.Stop()
        Return port
    End Function

    <Fact>
    Public Sub TalkerMessageReachesListener()
        Dim port As Integer = FreePort()
        Dim received As String = Nothing
        ' The event lets the test thread block until the Received notification arrives instead of
        ' polling. The handler sets it only for that notification kind and keeps the text in
        ' received.
        Dim got As New ManualResetEventSlim(False)
        Dim listener As New Cartography.Listener
        AddHandler listener.Notifications, Sub(n, data)
                                                                                  If n = Cartography.Listener.Notification.Received Then
                                                                                      received = CStr(data)
                                                                                      got.Set()
                                                                                  End If
                                                                              End Sub
        listener.StartListening(port, System.Text.Encoding.UTF8)
        Try
            Dim sent As New List(Of Cartography.Talker.Notification)
            Dim talker As New Cartography.Talker
            AddHandler talker.Notifications, Sub(n, data) sent.Add(n)
            ' Talker reports the outcome of Send through its Notifications event. Each kind is
            ' collected in sent, so the test can check for Sended afterwards.
            talker.Send("$GPRMC,test", System.Text.Encoding.UTF8, "127.0.0.1", port, 2000)
            ' Waits at most 5 seconds, and a timeout fails with "nothing received" before the text
            ' is compared.
            Assert.True(got.Wait(5000), "nothing received")
            Assert.Equal("$GPRMC,test", received)
            Assert.Contains(Cartography.Talker.Notification.Sended, sent)
        Finally
            ' StopListening sits in Finally so the port is released even when an assertion fails.
            listener.StopListening()
        End Try
    End Sub

    <Fact>
    Public Sub TalkerReportsErrorWhenNobodyListens()
        Dim port As Integer = FreePort()
        Dim notes As New List(Of Cartography.Talker.Notification)
        Dim talker As New Cartography.Talker
        AddHandler talker.Notifications, Sub(n, data) notes.Add(n)
        ' Nobody listens on the chosen port, so the connection fails. The assertions run straight
        ' after Send with no wait, so the notifications must be raised before Send returns.
        talker.Send("x", System.Text.Encoding.UTF8, "127.0.0.1", port, 1000)
        Assert.Contains(Cartography.Talker.Notification.ErrorNotify, notes)
        Assert.DoesNotContain(Cartography.Talker.Notification.Sended, notes)
    End Sub

End Class
