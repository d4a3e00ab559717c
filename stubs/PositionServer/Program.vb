' Stand-in for the position web server (see Server.vb): runs it on this machine until Enter is
' pressed or the process ends. Run: mono PositionServerStandIn.exe [port] (8769 by default; the
' program's preference webserver.host names it, http://127.0.0.1:8769).

Module Program

    Sub Main(args As String())
        Dim port As Integer = If(args.Length > 0, CInt(args(0)), 8769)
        Dim srv As New Server
        srv.Start("http://127.0.0.1:" & port & "/")
        Console.WriteLine("Position server on http://127.0.0.1:" & port & "/")
        If Console.ReadLine() Is Nothing Then Threading.Thread.Sleep(Threading.Timeout.Infinite)
        srv.Stop()
    End Sub

End Module
