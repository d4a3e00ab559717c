' Sends one JSON payload with HTTP POST and reports the result only through the Notifications
' event. Each call builds its own handler and client from its arguments, so calls share no
' instance state. Proxy, Basic authentication and timeout follow the same rules as the GET loop in
' ListenerApi.
Imports System.Net
Imports System.Net.Http
Imports System.Net.Http.Headers
Imports System.Threading

Public Class TalkerApi
    Public Enum Notification
        Sended
        ErrorNotify
    End Enum

    ''' <summary>
    ''' dataTx always carries the jsonData that was posted, so a handler can match results to calls
    ''' that run at the same time.
    ''' </summary>
    Public Event Notifications(ByVal notify As Notification, ByVal dataTx As String, ByVal dataRx As String)

    ''' <summary>
    ''' Returns at the first Await; the task it returns ends with the post. The outcome comes
    ''' only through Notifications, possibly on a pool thread.
    ''' </summary>
    Public Async Function PostData(ByVal url As String, jsonData As String, user As String, password As String, Optional proxyhostname As String = "", Optional proxyport As Integer = 0,
                                   Optional proxyusername As String = "", Optional proxypassword As String = "", Optional timeout As Integer = 10000) As Task
        Try
            Dim ClientHandler = New HttpClientHandler()
            If Not String.IsNullOrEmpty(proxyhostname) Then
                ClientHandler.Proxy = New WebProxy(proxyhostname, proxyport)
                If Not String.IsNullOrEmpty(proxyusername) Then
                    ClientHandler.Proxy.Credentials = New NetworkCredential(proxyusername, proxypassword)
                End If
            End If
            Using client = New System.Net.Http.HttpClient(ClientHandler)
                ' This sets the process-wide ServicePointManager protocol. Only a lowercase
                ' "https" prefix matches.
                If url.StartsWith("https") Then
                    ServicePointManager.SecurityProtocol = SecurityProtocolType.Tls12
                End If
                ' Aggiunge Autenticazioni
                If user <> "" Or password <> "" Then
                    ' For user "a" and password "b", the text "a:b" is ASCII-encoded and then
                    ' Base64-encoded. The header is skipped only when both values are empty.
                    Dim authToken = Convert.ToBase64String(Text.Encoding.ASCII.GetBytes(String.Format("{0}:{1}", user, password)))
                    client.DefaultRequestHeaders.Authorization = New AuthenticationHeaderValue("Basic", authToken)
                End If
                ' Aggiunge Timeout
                client.Timeout = New TimeSpan(0, 0, 0, 0, timeout)
                ' The body is sent as UTF-8 with content type application/json. jsonData is passed
                ' as given and is not validated.
                Dim stringContent As StringContent = New StringContent(jsonData, Text.Encoding.UTF8, "application/json")
                Dim response As HttpResponseMessage = Await client.PostAsync(url, stringContent)
                If response.IsSuccessStatusCode Then
                    Dim result As String = Await response.Content.ReadAsStringAsync()
                    RaiseEvent Notifications(Notification.Sended, jsonData, result)
                Else
                    ' The four literal characters \r\n in the response body become CR LF pairs.
                    ' Every outcome, including this one, goes through the event and never through
                    ' an exception to the caller.
                    Dim errorstr As String = response.ReasonPhrase + " " + response.Content.ReadAsStringAsync().GetAwaiter().GetResult().Replace("\r\n", vbCrLf)
                    RaiseEvent Notifications(Notification.ErrorNotify, jsonData, errorstr)
                End If
            End Using
        Catch ex As Exception
            ' Network failures, timeouts and exceptions thrown by a Sended handler all end up here
            ' as ErrorNotify.
            RaiseEvent Notifications(Notification.ErrorNotify, jsonData, ex.Message)
        End Try
    End Function

End Class
