' Stand-in for the DEM download host of the program's DemFtpFiles.xml (host + path + "/" + tile
' + ".zip", fetched by the DEM download windows over HTTP). It serves the files of a local folder
' under the URL path /dem/: /dem/Eurasia/N45E009.hgt.zip is <folder>/Eurasia/N45E009.hgt.zip. A
' missing file gets 404, as from the real host.
' Run: mono DemHostStandIn.exe <folder> [port] (8768 by default, the port DemFtpFiles.xml names).

Imports System.IO
Imports System.Net
Imports System.Threading

Public Class DemHostServer

    Private ReadOnly mListener As New HttpListener
    Private ReadOnly mRoot As String

    Public Sub New(ByVal rootFolder As String)
        mRoot = Path.GetFullPath(rootFolder)
    End Sub

    Public Sub Start(ByVal port As Integer)
        mListener.Prefixes.Add("http://127.0.0.1:" & port & "/")
        mListener.Start()
        Dim t As New Thread(AddressOf Serve) With {.IsBackground = True}
        t.Start()
    End Sub

    Public Sub [Stop]()
        mListener.Close()
    End Sub

    Private Sub Serve()
        While mListener.IsListening
            Dim ctx As HttpListenerContext
            Try
                ctx = mListener.GetContext()
            Catch ex As Exception
                Exit While
            End Try
            Try
                Dim rel As String = Uri.UnescapeDataString(ctx.Request.Url.AbsolutePath)
                Dim file As String = Nothing
                If rel.StartsWith("/dem/") Then file = Path.GetFullPath(Path.Combine(mRoot, rel.Substring(5).TrimStart("/"c)))
                If file Is Nothing OrElse Not file.StartsWith(mRoot) OrElse Not IO.File.Exists(file) Then
                    ctx.Response.StatusCode = 404
                Else
                    ctx.Response.ContentType = "application/zip"
                    ctx.Response.ContentLength64 = New FileInfo(file).Length
                    If ctx.Request.HttpMethod <> "HEAD" Then
                        Using fs As FileStream = IO.File.OpenRead(file)
                            fs.CopyTo(ctx.Response.OutputStream)
                        End Using
                    End If
                End If
            Catch ex As Exception
                ctx.Response.StatusCode = 500
            End Try
            ctx.Response.Close()
        End While
    End Sub

End Class

Module Program

    Sub Main(ByVal args As String())
        If args.Length = 0 Then
            Console.WriteLine("usage: DemHostStandIn.exe <folder> [port]")
            Return
        End If
        Dim port As Integer = If(args.Length > 1, CInt(args(1)), 8768)
        Dim server As New DemHostServer(args(0))
        server.Start(port)
        Console.WriteLine("DEM host stand-in listening on 127.0.0.1:" & port & "/dem/, serving " & args(0))
        Thread.Sleep(Timeout.Infinite)
    End Sub

End Module
