Imports System.Net
Imports System.IO

''' <summary>
''' Downloads files from an FTP host (the DEM download list's host when it names an ftp:// address),
''' through the proxy of the preferences, telling the bytes received as the HTTP client does.
''' </summary>
Public Class FtpClient

    Public Event DownloadInProgress(ByVal bytesTrasferred As Long)

    Private mHost As String
    Private mProxy As WebProxy

    Public Sub New(ByVal host As String, Optional ByVal proxyHostName As String = "", Optional ByVal proxyPort As Integer = 0,
                                  Optional ByVal proxyUserName As String = "", Optional ByVal proxyPassword As String = "")

        mHost = host
        If proxyHostName <> "" Then
            mProxy = New WebProxy(proxyHostName, proxyPort)
            mProxy.Credentials = New NetworkCredential(proxyUserName, proxyPassword)
        End If

    End Sub

    ''' <summary>
    ''' Downloads the file at the host's remotePath into localFile; an existing file is replaced only
    ''' when permitOverwrite is True.
    ''' </summary>
    Public Sub Download(ByVal remotePath As String, ByVal localFile As FileInfo, Optional ByVal permitOverwrite As Boolean = False)

        If localFile.Exists AndAlso Not permitOverwrite Then Throw New ApplicationException(My.Resources.Messages.TargetFileExists)

        Dim ftpRequest As FtpWebRequest = CType(WebRequest.Create(mHost.TrimEnd("/"c) & "/" & remotePath.TrimStart("/"c)), FtpWebRequest)
        ftpRequest.Method = WebRequestMethods.Ftp.DownloadFile
        ftpRequest.UseBinary = True
        ftpRequest.Credentials = New NetworkCredential("anonymous", "anonymous")
        If mProxy IsNot Nothing Then ftpRequest.Proxy = mProxy

        Using ftpResponse As FtpWebResponse = CType(ftpRequest.GetResponse, FtpWebResponse)
            Using responseStream As Stream = ftpResponse.GetResponseStream()
                Using fileStream As New FileStream(localFile.FullName, FileMode.Create, FileAccess.Write, FileShare.None)
                    Dim buffer(4095) As Byte
                    Dim n As Integer
                    Dim bytesTransferred As Long = 0
                    Do
                        n = responseStream.Read(buffer, 0, buffer.Length)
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

End Class
