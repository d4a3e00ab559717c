' Stand-in for Microsoft.Web.WebView2.Core (the browser engine behind the WebView2 control), which
' needs Windows and the Edge runtime and does not run under Mono. Only the members that OkMap calls.
' No page is loaded and no script runs (the control posts only the web map pages' "rendercomplete"
' message): navigations end at once, no web request is made (so
' WebResourceRequested/WebResourceResponseReceived never fire), and a capture is the control's
' blank page in its background colour, at the control's size.
Imports System.IO

Namespace Microsoft.Web.WebView2.Core

    Public Enum CoreWebView2WebResourceContext
        All
    End Enum

    Public Enum CoreWebView2CapturePreviewImageFormat
        Jpeg
    End Enum

    ''' <summary>The browser environment: there is no browser to start, so it holds nothing.</summary>
    Public Class CoreWebView2Environment

        Private Sub New()
        End Sub

        Public Shared Function CreateAsync(Optional ByVal browserExecutableFolder As String = Nothing, Optional ByVal userDataFolder As String = Nothing, Optional ByVal options As Object = Nothing) As Task(Of CoreWebView2Environment)
            Return Task.FromResult(New CoreWebView2Environment())
        End Function

        Public Function CreateWebResourceResponse(ByVal content As Stream, ByVal statusCode As Integer, ByVal reasonPhrase As String, ByVal headers As String) As CoreWebView2WebResourceResponse
            Return New CoreWebView2WebResourceResponse With {.StatusCode = statusCode, .Content = content}
        End Function

    End Class

    Public Class CoreWebView2Settings
        Public Property AreBrowserAcceleratorKeysEnabled As Boolean = True
        Public Property AreDefaultContextMenusEnabled As Boolean = True
        Public Property AreDevToolsEnabled As Boolean = True
        Public Property IsStatusBarEnabled As Boolean = True
        Public Property IsZoomControlEnabled As Boolean = True
    End Class

    ''' <summary>The engine of one WebView2 control.</summary>
    Public Class CoreWebView2

        Private mSettings As New CoreWebView2Settings()
        Private mView As Control
        Private mBackColor As Func(Of Color)

        Public Event NavigationCompleted As EventHandler(Of CoreWebView2NavigationCompletedEventArgs)
        Public Event WebResourceRequested As EventHandler(Of CoreWebView2WebResourceRequestedEventArgs)
        Public Event WebResourceResponseReceived As EventHandler(Of CoreWebView2WebResourceResponseReceivedEventArgs)

        Friend Sub New(ByVal view As Control, ByVal backColor As Func(Of Color))
            mView = view
            mBackColor = backColor
        End Sub

        Public ReadOnly Property Environment As CoreWebView2Environment = CoreWebView2Environment.CreateAsync().Result

        Public ReadOnly Property Settings As CoreWebView2Settings
            Get
                Return mSettings
            End Get
        End Property

        ''' <summary>No request is ever made, so no filter has anything to match.</summary>
        Public Sub AddWebResourceRequestedFilter(ByVal uri As String, ByVal resourceContext As CoreWebView2WebResourceContext)
        End Sub

        ''' <summary>Writes what the control shows (its empty page) to the stream as an image.</summary>
        Public Function CapturePreviewAsync(ByVal imageFormat As CoreWebView2CapturePreviewImageFormat, ByVal imageStream As Stream) As Task
            Using lBitmap As New Bitmap(Math.Max(1, mView.ClientSize.Width), Math.Max(1, mView.ClientSize.Height))
                Using g As Graphics = Graphics.FromImage(lBitmap)
                    g.Clear(mBackColor())
                End Using
                lBitmap.Save(imageStream, System.Drawing.Imaging.ImageFormat.Jpeg)
            End Using
            Return Task.CompletedTask
        End Function

        Friend Sub RaiseNavigationCompleted()
            RaiseEvent NavigationCompleted(Me, New CoreWebView2NavigationCompletedEventArgs())
        End Sub

    End Class

    Public Class CoreWebView2NavigationCompletedEventArgs
        Inherits EventArgs
    End Class

    ''' <summary>A message posted by the page's script (here only the control's "rendercomplete").</summary>
    Public Class CoreWebView2WebMessageReceivedEventArgs
        Inherits EventArgs

        Private mMessage As String

        Friend Sub New(ByVal message As String)
            mMessage = message
        End Sub

        Public Function TryGetWebMessageAsString() As String
            Return mMessage
        End Function

    End Class

    Public Class CoreWebView2HttpRequestHeaders

        Private mHeaders As New Dictionary(Of String, String)(StringComparer.OrdinalIgnoreCase)

        Public Sub SetHeader(ByVal name As String, ByVal value As String)
            mHeaders(name) = value
        End Sub

        Public Function GetHeader(ByVal name As String) As String
            Dim lValue As String = ""
            mHeaders.TryGetValue(name, lValue)
            Return lValue
        End Function

    End Class

    Public Class CoreWebView2WebResourceRequest

        Private mHeaders As New CoreWebView2HttpRequestHeaders()
        Public Property Method As String = "GET"
        Public Property Uri As String = ""

        Public ReadOnly Property Headers As CoreWebView2HttpRequestHeaders
            Get
                Return mHeaders
            End Get
        End Property

    End Class

    Public Class CoreWebView2WebResourceRequestedEventArgs
        Inherits EventArgs

        Private mRequest As New CoreWebView2WebResourceRequest()

        Public ReadOnly Property Request As CoreWebView2WebResourceRequest
            Get
                Return mRequest
            End Get
        End Property

        Public Property Response As CoreWebView2WebResourceResponse

    End Class

    ' A response to a web request: its status, headers and content.
    Public Class CoreWebView2WebResourceResponse
        Public Property StatusCode As Integer
        Public Property Content As Stream
        Public ReadOnly Property Headers As New CoreWebView2HttpRequestHeaders()

        Public Function GetContentAsync() As Task(Of Stream)
            Return Task.FromResult(Content)
        End Function
    End Class

    Public Class CoreWebView2WebResourceResponseReceivedEventArgs
        Inherits EventArgs
        Public ReadOnly Property Request As New CoreWebView2WebResourceRequest()
        Public ReadOnly Property Response As New CoreWebView2WebResourceResponse()
    End Class

End Namespace
