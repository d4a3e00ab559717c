' Stand-in for Microsoft.Web.WebView2.WinForms.WebView2 (the Edge browser control), which needs
' Windows and does not run under Mono: its painting calls user32 and its engine needs
' WebView2Loader.dll. This control shows an empty page in DefaultBackgroundColor; see Core.vb for
' what its engine does. Only the members that OkMap calls.
Imports System.ComponentModel
Imports Microsoft.Web.WebView2.Core

Namespace Microsoft.Web.WebView2.WinForms

  ''' <summary>Options for the engine's creation; the program only sets it to Nothing.</summary>
  Public Class CoreWebView2CreationProperties
  End Class

  Public Class WebView2
    Inherits Control
    Implements ISupportInitialize

    Private mCoreWebView2 As CoreWebView2
    Private mSource As Uri
    Private mDefaultBackgroundColor As Color = Color.White

    ''' <summary>Never raised: no page script runs.</summary>
    Public Event WebMessageReceived As EventHandler(Of CoreWebView2WebMessageReceivedEventArgs)

    Public Sub New()
      SetStyle(ControlStyles.UserPaint Or ControlStyles.AllPaintingInWmPaint Or ControlStyles.OptimizedDoubleBuffer Or ControlStyles.ResizeRedraw, True)
    End Sub

    Public Property AllowExternalDrop As Boolean = True
    Public Property CreationProperties As CoreWebView2CreationProperties
    Public Property ZoomFactor As Double = 1.0R

    Public Property DefaultBackgroundColor As Color
      Get
        Return mDefaultBackgroundColor
      End Get
      Set(value As Color)
        mDefaultBackgroundColor = value
        Invalidate()
      End Set
    End Property

    ''' <summary>Nothing until EnsureCoreWebView2Async has run.</summary>
    Public ReadOnly Property CoreWebView2 As CoreWebView2
      Get
        Return mCoreWebView2
      End Get
    End Property

    ''' <summary>The page shown; setting it ends the navigation at once (NavigationCompleted follows).</summary>
    Public Property Source As Uri
      Get
        Return mSource
      End Get
      Set(value As Uri)
        mSource = value
        If mCoreWebView2 Is Nothing Then Return
        If IsHandleCreated Then
          BeginInvoke(New MethodInvoker(AddressOf mCoreWebView2.RaiseNavigationCompleted))
        Else
          mCoreWebView2.RaiseNavigationCompleted()
        End If
      End Set
    End Property

    Public Function EnsureCoreWebView2Async(Optional ByVal environment As CoreWebView2Environment = Nothing) As Task
      If mCoreWebView2 Is Nothing Then mCoreWebView2 = New CoreWebView2(Me, Function() mDefaultBackgroundColor)
      Return Task.CompletedTask
    End Function

    ''' <summary>No script engine: the result is JSON null, as for a script that returns nothing.</summary>
    Public Function ExecuteScriptAsync(ByVal javaScript As String) As Task(Of String)
      Return Task.FromResult("null")
    End Function

    ''' <summary>Nothing is ever loading, so there is nothing to stop.</summary>
    Public Sub [Stop]()
    End Sub

    Public Sub BeginInit() Implements ISupportInitialize.BeginInit
    End Sub

    Public Sub EndInit() Implements ISupportInitialize.EndInit
    End Sub

    Protected Overrides Sub OnPaint(ByVal e As PaintEventArgs)
      e.Graphics.Clear(mDefaultBackgroundColor)
    End Sub

  End Class

End Namespace
