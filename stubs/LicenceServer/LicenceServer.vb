' Stand-in for the vendor's registration server and the page of the latest version, which the
' program may not call. The registration form asks GET /common/registerDesktop.aspx?txn_id=<code>
' &proc_id=<machine> (setting RegistrationUrl) and gets "ERROR - Unknown transaction ID" for every
' code: this stand-in registers nothing. The start's version check asks GET /version.txt (setting
' VersionUrl) and gets the version given, by default the program's own (so no new-version notice).
' Run: mono LicenceStandIn.exe [port] [version or path of OkMap.exe] (8765 and the OkMap.exe built
' in this tree by default).

Imports System.IO
Imports System.Net
Imports System.Text
Imports System.Threading

Public Class LicenceServer

    Private ReadOnly mListener As New HttpListener
    Private ReadOnly mVersion As String
    Private mThread As Thread

    Public Sub New(ByVal version As String)
        mVersion = version
    End Sub

    Public Sub Start(ByVal port As Integer)
        mListener.Prefixes.Add("http://127.0.0.1:" & port & "/")
        mListener.Start()
        mThread = New Thread(AddressOf Serve) With {.IsBackground = True}
        mThread.Start()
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
            Dim status As Integer = 200
            Dim answer As String
            Select Case ctx.Request.Url.AbsolutePath.ToLowerInvariant()
                Case "/version.txt"
                    answer = mVersion
                Case "/common/registerdesktop.aspx"
                    answer = "ERROR - Unknown transaction ID"
                Case Else
                    status = 404
                    answer = "Not found"
            End Select
            Dim bytes As Byte() = Encoding.UTF8.GetBytes(answer)
            ctx.Response.StatusCode = status
            ctx.Response.ContentType = "text/plain; charset=utf-8"
            ctx.Response.OutputStream.Write(bytes, 0, bytes.Length)
            ctx.Response.Close()
        End While
    End Sub

End Class

Module Program

    Sub Main(ByVal args As String())
        Dim port As Integer = If(args.Length > 0, CInt(args(0)), 8765)
        Dim version As String = If(args.Length > 1, args(1), Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "..", "..", "..", "..", "004_OkMap", "src", "bin", "Debug", "OkMap.exe"))
        If File.Exists(version) Then version = FileVersionInfo.GetVersionInfo(version).ProductVersion
        Dim server As New LicenceServer(version)
        server.Start(port)
        Console.WriteLine("Licence stand-in listening on 127.0.0.1:" & port & ", version " & version)
        Thread.Sleep(Timeout.Infinite)
    End Sub

End Module
