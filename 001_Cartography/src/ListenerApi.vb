' Polls one URL with HTTP GET in a loop on the thread pool and reports each outcome through the
' Notifications event. StartListening copies its arguments into fields and queues ServerListening.
' The loop reads those fields again on every pass, so the caller's thread and pool threads share
' them. StopListening only clears mListening, which the loop checks at the top of each pass.
' Handlers of Notifications run on pool threads, not on the thread that called StartListening.
Imports System.Globalization
Imports System.Net
Imports System.Threading
Imports System.Net.Http
Imports System.Net.Http.Headers

Public Class ListenerApi
    ''' <summary>
    ''' Starts False. The loop sets it True and clears it when a request throws; StopListening also
    ''' clears it. It is the only signal that ends the loop.
    ''' </summary>
    Private mListening As New Boolean
    ''' <summary>
    ''' Captured on the caller's thread so the pool thread can take on the same UI culture before it
    ''' issues any request.
    ''' </summary>
    Private mCurrentCulture As CultureInfo
    Private mTimeout As Integer
    Private mUrl As String
    Private mUser As String
    Private mPassword As String
    Private mDelayTime As Integer
    Private mProxyhostname As String
    Private mProxyport As Integer
    Private mProxyusername As String
    Private mProxypassword As String

    Public Enum Notification
        NotListening
        Listening
        Received
        ErrorNotify
    End Enum

    Public ReadOnly Property Listening As Boolean
        Get
            Return mListening
        End Get
    End Property

    Public Event Notifications(ByVal notify As Notification, ByVal dataRx As String)

    Public Sub StartListening(ByVal url As String, user As String, password As String,
                              delaytime As Integer, Optional proxyhostname As String = "", Optional proxyport As Integer = 0,
                              Optional proxyusername As String = "", Optional proxypassword As String = "", Optional timeout As Integer = 10000)
        ' Every setting is overwritten before the work item is queued. A loop that is already
        ' running picks up the new values on its next pass.
        Try
            mUrl = url
            mUser = user
            mPassword = password
            mDelayTime = delaytime
            mProxyhostname = proxyhostname
            mProxyport = proxyport
            mProxyusername = proxyusername
            mProxypassword = proxypassword
            mTimeout = timeout
            mCurrentCulture = Thread.CurrentThread.CurrentUICulture
            ' Returns at once; Listening, Received and the other notifications come later from the
            ' pool thread.
            ThreadPool.QueueUserWorkItem(AddressOf ServerListening)
        Catch ex As Exception
            RaiseEvent Notifications(Notification.ErrorNotify, ex.Message)
        End Try
    End Sub

    Public Sub StopListening()
        Try
            ' Does not cancel a request in flight. The loop ends only after the current request
            ' and its Thread.Sleep(mDelayTime) finish, and then NotListening is raised.
            mListening = False
        Catch ex As Exception : End Try
    End Sub

    ''' <summary>
    ''' Queued by StartListening as a WaitCallback, so it is an Async Sub with no caller to await it
    ''' or see its exceptions. Any error has to be reported through the event.
    ''' </summary>
    Private Async Sub ServerListening(ByVal state As Object)
        Try
            ' Applies the UI culture that StartListening captured on the caller's thread to this
            ' pool thread.
            Thread.CurrentThread.CurrentUICulture = mCurrentCulture
            mListening = True
            RaiseEvent Notifications(Notification.Listening, Nothing)
            Do While mListening
                Try
                    ' A new handler and client are built on every pass, so proxy settings changed
                    ' by a later StartListening call apply to the next request. Disposing the
                    ' client in the Using block also releases this handler.
                    Dim ClientHandler = New HttpClientHandler()
                    If Not String.IsNullOrEmpty(mProxyhostname) Then
                        ClientHandler.Proxy = New WebProxy(mProxyhostname, mProxyport)
                        If Not String.IsNullOrEmpty(mProxyusername) Then
                            ClientHandler.Proxy.Credentials = New NetworkCredential(mProxyusername, mProxypassword)
                        End If
                    End If
                    Using client = New System.Net.Http.HttpClient(ClientHandler)
                        If mUrl.StartsWith("https") Then
                            ' SecurityProtocol is process-wide, so this affects every
                            ' ServicePointManager connection in the process. The StartsWith check
                            ' is case-sensitive, so only a lowercase "https" prefix triggers it.
                            ServicePointManager.SecurityProtocol = SecurityProtocolType.Tls12
                        End If
                        ' Aggiunge Autenticazioni
                        If mUser <> "" Or mPassword <> "" Then
                            ' Basic authentication encodes "user:password" as ASCII and then
                            ' Base64. For user "a" and password "b" the encoded text is "a:b". The
                            ' header is added if either value is non-empty.
                            Dim authToken = Convert.ToBase64String(Text.Encoding.ASCII.GetBytes(String.Format("{0}:{1}", mUser, mPassword)))
                            client.DefaultRequestHeaders.Authorization = New AuthenticationHeaderValue("Basic", authToken)
                        End If
                        ' Aggiunge Timeout
                        client.Timeout = New TimeSpan(0, 0, 0, 0, mTimeout)
                        ' The timeout is given in milliseconds, so the default 10000 gives a
                        ' 10-second limit. When a request times out it throws, which reaches the
                        ' Catch below and stops the loop.
                        Dim response As HttpResponseMessage = Await client.GetAsync(mUrl)
                        If response.IsSuccessStatusCode Then
                            Dim result As String = Await response.Content.ReadAsStringAsync()
                            RaiseEvent Notifications(Notification.Received, result)
                        Else
                            ' A non-success status does not stop polling. In VB, "\r\n" is the
                            ' literal four characters, so escaped line breaks in the body become
                            ' real CR LF pairs in the message.
                            Dim errorstr As String = response.ReasonPhrase + " " + response.Content.ReadAsStringAsync().GetAwaiter().GetResult().Replace("\r\n", vbCrLf)
                            RaiseEvent Notifications(Notification.ErrorNotify, errorstr)
                        End If
                    End Using
                Catch ex As Exception
                    ' Any exception on a pass ends the loop. This includes network errors,
                    ' timeouts and exceptions thrown by a Received or ErrorNotify handler.
                    ' ErrorNotify is raised first, then NotListening after the sleep.
                    mListening = False
                    RaiseEvent Notifications(Notification.ErrorNotify, ex.Message)
                End Try
                ' The delay runs even after an error, so NotListening is raised mDelayTime
                ' milliseconds after the failure.
                Thread.Sleep(mDelayTime)
            Loop
            RaiseEvent Notifications(Notification.NotListening, Nothing)
        Catch ex As Exception : End Try
    End Sub

End Class
