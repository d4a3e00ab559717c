' Stand-in for the position web server (see Server.vb): runs it on this machine until Enter is
' pressed (or the process ends). Argument: the address to answer on, default http://localhost:5080/

Module Program

  Sub Main(args As String())
    Dim prefix As String = If(args.Length > 0, args(0), "http://localhost:5080/")
    If Not prefix.EndsWith("/") Then prefix &= "/"
    Dim srv As New Server
    srv.Start(prefix)
    Console.WriteLine("Position server on " & prefix)
    If Console.ReadLine() Is Nothing Then Threading.Thread.Sleep(Threading.Timeout.Infinite)
    srv.Stop()
  End Sub

End Module
