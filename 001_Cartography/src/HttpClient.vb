Imports System.Net
Imports System.IO
Imports System.Text
Imports System.Xml

''' <summary>
''' Every request method builds a new HttpWebRequest from the current property values, so a property
''' change affects only later calls. An empty string means the related header or proxy is left
''' unset.
''' </summary>
Public Class HttpClient

    ''' <summary>
    ''' The proxy is used only when this is non-empty. Its port, user name and password then come
    ''' from the next three properties, and credentials are attached even when both are empty.
    ''' </summary>
    Public Property ProxyHostname() As String
        Get
            Return _proxyhostname
        End Get
        Set(ByVal value As String)
            _proxyhostname = value
        End Set
    End Property
    Private _proxyhostname As String

    Public Property ProxyPort() As Integer
        Get
            Return _proxyport
        End Get
        Set(ByVal value As Integer)
            _proxyport = value
        End Set
    End Property
    Private _proxyport As Integer

    Public Property ProxyUsername() As String
        Get
            Return _proxyusername
        End Get
        Set(ByVal value As String)
            _proxyusername = value
        End Set
    End Property
    Private _proxyusername As String

    Public Property ProxyPassword() As String
        Get
            Return _proxypassword
        End Get
        Set(ByVal value As String)
            _proxypassword = value
        End Set
    End Property
    Private _proxypassword As String

    ''' <summary>
    ''' Request timeout in milliseconds, as HttpWebRequest expects; the constructor default of 30000
    ''' is 30 seconds.
    ''' </summary>
    Public Property Timeout() As Integer
        Get
            Return _timeout
        End Get
        Set(ByVal value As Integer)
            _timeout = value
        End Set
    End Property
    Private _timeout As Integer

    Public Property Referer() As String
        Get
            Return _referer
        End Get
        Set(ByVal value As String)
            _referer = value
        End Set
    End Property
    Private _referer As String

    Public Property UserAgent() As String
        Get
            Return _userAgent
        End Get
        Set(ByVal value As String)
            _userAgent = value
        End Set
    End Property
    Private _userAgent As String

    ''' <summary>
    ''' Applied only by PostData, as Accept is.
    ''' </summary>
    Public Property ContentType() As String
        Get
            Return _contentType
        End Get
        Set(ByVal value As String)
            _contentType = value
        End Set
    End Property
    Private _contentType As String

    ''' <summary>
    ''' Sent verbatim as the Authorization header value, so any scheme prefix such as Bearer must be
    ''' part of the string.
    ''' </summary>
    Public Property Authorization() As String
        Get
            Return _authorization
        End Get
        Set(ByVal value As String)
            _authorization = value
        End Set
    End Property
    Private _authorization As String

    Public Property Accept() As String
        Get
            Return _accept
        End Get
        Set(ByVal value As String)
            _accept = value
        End Set
    End Property
    Private _accept As String

    ''' <summary>
    ''' Raised by GetPageFile after each chunk is written, on the calling thread. It carries the
    ''' running total of bytes, not the chunk size.
    ''' </summary>
    Public Event DownloadInProgress(ByVal bytesTrasferred As Long)

    ''' <summary>
    ''' Each parameter goes straight into its backing field. The defaults give no proxy, no extra
    ''' headers and a 30000 ms timeout.
    ''' </summary>
    Public Sub New(Optional ByVal ProxyHostName As String = "",
                   Optional ByVal ProxyPort As Integer = 0,
                   Optional ByVal ProxyUserName As String = "",
                   Optional ByVal ProxyPassword As String = "",
                   Optional ByVal Timeout As Integer = 30000,
                   Optional ByVal Referer As String = "",
                   Optional ByVal UserAgent As String = "",
                   Optional ByVal ContentType As String = "",
                   Optional ByVal Authorization As String = "",
                   Optional ByVal Accept As String = "")

        _proxyhostname = ProxyHostName
        _proxyport = ProxyPort
        _proxyusername = ProxyUserName
        _proxypassword = ProxyPassword
        _timeout = Timeout
        _referer = Referer
        _userAgent = UserAgent
        _contentType = ContentType
        _authorization = Authorization
        _accept = Accept

    End Sub

    ''' <summary>
    ''' Sends a GET, the default method, and returns the Content-Length header without reading the
    ''' body. The result is -1 when the server sends no length.
    ''' </summary>
    Public Function GetSize(ByVal url As String) As Long

        ' SecurityProtocol is process-wide, so this switches every later connection in the process
        ' to TLS 1.2, including connections made by other instances.
        If url.StartsWith("https", StringComparison.OrdinalIgnoreCase) Then
            ServicePointManager.SecurityProtocol = SecurityProtocolType.Tls12
        End If

        Dim httpRequest As HttpWebRequest = CType(WebRequest.Create(url), HttpWebRequest)
        httpRequest.Timeout = _timeout

        If (_userAgent <> "") Then
            httpRequest.UserAgent = _userAgent
        End If
        If (_referer <> "") Then
            httpRequest.Referer = _referer
        End If
        If (_authorization <> "") Then
            httpRequest.Headers.Add("Authorization", _authorization)
        End If

        If (_proxyhostname <> "") Then
            Dim proxy As New WebProxy(_proxyhostname, _proxyport)
            proxy.Credentials = New NetworkCredential(_proxyusername, _proxypassword)
            httpRequest.Proxy = proxy
        End If

        ' GetResponse throws WebException for error statuses and timeouts, so no size is returned
        ' in those cases.
        Using httpResponse As HttpWebResponse = CType(httpRequest.GetResponse, HttpWebResponse)
            GetSize = httpResponse.ContentLength
        End Using

    End Function

    ''' <summary>
    ''' Downloads the response body to localFilename. The overwrite check runs before any network
    ''' call, so a refused overwrite sends no request.
    ''' </summary>
    Public Sub GetPageFile(ByVal url As String,
                           ByVal localFilename As String,
                           Optional PermitOverwrite As Boolean = False)

        If File.Exists(localFilename) AndAlso PermitOverwrite = False Then
            Throw New ApplicationException(My.Resources.Messages.TargetFileExists)
        End If

        If url.StartsWith("https", StringComparison.OrdinalIgnoreCase) Then
            ServicePointManager.SecurityProtocol = SecurityProtocolType.Tls12
        End If

        Dim httpRequest As HttpWebRequest = CType(WebRequest.Create(url), HttpWebRequest)
        httpRequest.Timeout = _timeout

        If (_userAgent <> "") Then
            httpRequest.UserAgent = _userAgent
        End If
        If (_referer <> "") Then
            httpRequest.Referer = _referer
        End If
        If (_authorization <> "") Then
            httpRequest.Headers.Add("Authorization", _authorization)
        End If

        If (_proxyhostname <> "") Then
            Dim proxy As New WebProxy(_proxyhostname, _proxyport)
            proxy.Credentials = New NetworkCredential(_proxyusername, _proxypassword)
            httpRequest.Proxy = proxy
        End If

        Using httpResponse As HttpWebResponse = CType(httpRequest.GetResponse, HttpWebResponse)
            ' Deleting only after the server has answered means a failed request leaves an
            ' existing file untouched.
            If File.Exists(localFilename) Then
                File.Delete(localFilename)
            End If
            Using httpResponseStream As Stream = httpResponse.GetResponseStream()
                ' FileShare.None keeps other processes from opening the file while it is being
                ' written.
                Using fileStream As New FileStream(localFilename, FileMode.Create, FileAccess.Write, FileShare.None)
                    ' Example: a 1000-byte body read in full chunks raises the event with 256,
                    ' 512, 768 and 1000. Read may also return fewer bytes than asked.
                    Dim bufferSize As Integer = 256
                    Dim buffer(bufferSize - 1) As Byte
                    Dim n As Integer
                    Dim bytesTransferred As Long = 0
                    Do
                        ' Read returns 0 only at the end of the stream, which ends the loop.
                        n = httpResponseStream.Read(buffer, 0, bufferSize)
                        If n > 0 Then
                            fileStream.Write(buffer, 0, n)
                            bytesTransferred += n
                            RaiseEvent DownloadInProgress(bytesTransferred)
                        End If
                    Loop Until n <= 0
                End Using
            End Using
        End Using

    End Sub

    ''' <summary>
    ''' Decodes the body as UTF-8 regardless of the response charset. A byte-order mark, if present,
    ''' still overrides it, because StreamReader detects one by default.
    ''' </summary>
    Public Function GetPageText(ByVal url As String) As String

        If url.StartsWith("https", StringComparison.OrdinalIgnoreCase) Then
            ServicePointManager.SecurityProtocol = SecurityProtocolType.Tls12
        End If

        Dim httpRequest As HttpWebRequest = CType(WebRequest.Create(url), HttpWebRequest)
        httpRequest.Timeout = _timeout

        If (_userAgent <> "") Then
            httpRequest.UserAgent = _userAgent
        End If
        If (_referer <> "") Then
            httpRequest.Referer = _referer
        End If
        If (_authorization <> "") Then
            httpRequest.Headers.Add("Authorization", _authorization)
        End If

        If (_proxyhostname <> "") Then
            Dim proxy As New WebProxy(_proxyhostname, _proxyport)
            proxy.Credentials = New NetworkCredential(_proxyusername, _proxypassword)
            httpRequest.Proxy = proxy
        End If

        Using httpResponse As HttpWebResponse = CType(httpRequest.GetResponse, HttpWebResponse)
            Using httpResponseStream As Stream = httpResponse.GetResponseStream()
                Using streamReader As New StreamReader(httpResponseStream, Encoding.UTF8)
                    ' Returning inside the Using blocks still disposes the reader, the stream and
                    ' the response.
                    Return streamReader.ReadToEnd
                End Using
            End Using
        End Using

    End Function

    ''' <summary>
    ''' Loads the response into an XmlDocument; malformed XML throws XmlException.
    ''' </summary>
    Public Function GetPageXml(ByVal url As String) As XmlDocument

        If url.StartsWith("https", StringComparison.OrdinalIgnoreCase) Then
            ServicePointManager.SecurityProtocol = SecurityProtocolType.Tls12
        End If

        Dim httpRequest As HttpWebRequest = CType(WebRequest.Create(url), HttpWebRequest)
        httpRequest.Timeout = _timeout

        If (_userAgent <> "") Then
            httpRequest.UserAgent = _userAgent
        End If
        If (_referer <> "") Then
            httpRequest.Referer = _referer
        End If
        If (_authorization <> "") Then
            httpRequest.Headers.Add("Authorization", _authorization)
        End If

        If (_proxyhostname <> "") Then
            Dim proxy As New WebProxy(_proxyhostname, _proxyport)
            proxy.Credentials = New NetworkCredential(_proxyusername, _proxypassword)
            httpRequest.Proxy = proxy
        End If

        Dim xmlResult As New XmlDocument
        ' With no resolver, external DTDs and entities referenced by the document are not fetched.
        xmlResult.XmlResolver = Nothing
        Using httpResponse As HttpWebResponse = CType(httpRequest.GetResponse, HttpWebResponse)
            Using httpResponseStream As Stream = httpResponse.GetResponseStream()
                Using streamReader As New StreamReader(httpResponseStream, Encoding.UTF8)
                    xmlResult.Load(streamReader)
                End Using
            End Using
        End Using

        Return xmlResult

    End Function

    ''' <summary>
    ''' POSTs data encoded as UTF-8 and returns the response body as text; only this method sends
    ''' ContentType and Accept.
    ''' </summary>
    Public Function PostData(ByVal url As String,
                             ByVal data As String) As String

        If url.StartsWith("https", StringComparison.OrdinalIgnoreCase) Then
            ServicePointManager.SecurityProtocol = SecurityProtocolType.Tls12
        End If

        Dim httpRequest As HttpWebRequest = CType(WebRequest.Create(url), HttpWebRequest)
        httpRequest.Method = "POST"
        httpRequest.Timeout = _timeout

        If (_userAgent <> "") Then
            httpRequest.UserAgent = _userAgent
        End If
        If (_referer <> "") Then
            httpRequest.Referer = _referer
        End If
        If (_authorization <> "") Then
            httpRequest.Headers.Add("Authorization", _authorization)
        End If

        If (_contentType <> "") Then
            httpRequest.ContentType = _contentType
        End If
        If (_accept <> "") Then
            httpRequest.Accept = _accept
        End If

        If (_proxyhostname <> "") Then
            Dim proxy As New WebProxy(_proxyhostname, _proxyport)
            proxy.Credentials = New NetworkCredential(_proxyusername, _proxypassword)
            httpRequest.Proxy = proxy
        End If

        Dim byteArray() As Byte = Encoding.UTF8.GetBytes(data)
        ' ContentLength counts bytes, not characters: the data é is one character but two UTF-8
        ' bytes, so ContentLength is 2.
        httpRequest.ContentLength = byteArray.Length
        ' The length must be set before GetRequestStream. The body must be written and the stream
        ' closed before GetResponse, or the request fails.
        Using requestStream As Stream = httpRequest.GetRequestStream
            requestStream.Write(byteArray, 0, byteArray.Length)
        End Using

        Using httpResponse As HttpWebResponse = CType(httpRequest.GetResponse, HttpWebResponse)
            ' No encoding is given here, so StreamReader assumes UTF-8 and still honours a
            ' byte-order mark.
            Using streamReader As New StreamReader(httpResponse.GetResponseStream)
                Return streamReader.ReadToEnd
            End Using
        End Using

    End Function

End Class
