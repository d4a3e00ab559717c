' Stand-in for the position web server that OkMap instances share positions through: TalkerApi
' posts JSON to <host>/api/OkMap/PostRecipient/<id>, ListenerApi polls
' <host>/api/OkMap/GetRecipient/<id>. It runs on this machine and keeps in memory what is posted
' for each recipient; a GetRecipient query answers with a JSON array of what was posted for that
' recipient since its last query, and empties it. User and password are not checked.

Imports System.Net
Imports System.IO
Imports Newtonsoft.Json.Linq

Public Class Server

    Private Const cPostPath As String = "/api/OkMap/PostRecipient/"
    Private Const cGetPath As String = "/api/OkMap/GetRecipient/"
    Private mListener As HttpListener
    Private mQueues As New Dictionary(Of String, List(Of String))(StringComparer.OrdinalIgnoreCase)

    ''' <summary>
    ''' Starts answering on prefix (for example http://localhost:5080/).
    ''' </summary>
    Public Sub Start(prefix As String)
        mListener = New HttpListener
        mListener.Prefixes.Add(prefix)
        mListener.Start()
        mListener.BeginGetContext(AddressOf OnContext, Nothing)
    End Sub

    Public Sub [Stop]()
        mListener.Close()
    End Sub

    Private Sub OnContext(ar As IAsyncResult)
        Dim ctx As HttpListenerContext
        Try
            ctx = mListener.EndGetContext(ar)
            mListener.BeginGetContext(AddressOf OnContext, Nothing)
        Catch ex As Exception
            Exit Sub 'stopped
        End Try
        Try
            Answer(ctx)
        Catch ex As Exception
            Reply(ctx, 500, ex.Message)
        End Try
    End Sub

    Private Sub Answer(ctx As HttpListenerContext)
        Dim path As String = ctx.Request.Url.AbsolutePath
        If ctx.Request.HttpMethod = "POST" AndAlso path.StartsWith(cPostPath, StringComparison.OrdinalIgnoreCase) Then
            Dim id As String = Uri.UnescapeDataString(path.Substring(cPostPath.Length))
            Dim body As String
            Using sr As New StreamReader(ctx.Request.InputStream, Text.Encoding.UTF8)
                body = sr.ReadToEnd()
            End Using
            Dim token As JToken
            Try
                token = JToken.Parse(body)
            Catch ex As Exception
                Reply(ctx, 400, "Not JSON")
                Exit Sub
            End Try
            SyncLock mQueues
                If Not mQueues.ContainsKey(id) Then mQueues(id) = New List(Of String)
                mQueues(id).Add(token.ToString(Newtonsoft.Json.Formatting.None))
            End SyncLock
            Reply(ctx, 200, "{""result"":""ok""}")
        ElseIf ctx.Request.HttpMethod = "GET" AndAlso path.StartsWith(cGetPath, StringComparison.OrdinalIgnoreCase) Then
            Dim id As String = Uri.UnescapeDataString(path.Substring(cGetPath.Length))
            Dim items As New List(Of String)
            SyncLock mQueues
                If mQueues.ContainsKey(id) Then
                    items.AddRange(mQueues(id))
                    mQueues(id).Clear()
                End If
            End SyncLock
            Reply(ctx, 200, "[" & String.Join(",", items) & "]")
        Else
            Reply(ctx, 404, "Not found")
        End If
    End Sub

    Private Sub Reply(ctx As HttpListenerContext, status As Integer, body As String)
        Dim data() As Byte = Text.Encoding.UTF8.GetBytes(body)
        ctx.Response.StatusCode = status
        ctx.Response.ContentType = If(status = 200, "application/json; charset=utf-8", "text/plain; charset=utf-8")
        ctx.Response.ContentLength64 = data.Length
        ctx.Response.OutputStream.Write(data, 0, data.Length)
        ctx.Response.Close()
    End Sub

End Class
