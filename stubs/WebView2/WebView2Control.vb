' Stand-in for Microsoft.Web.WebView2.WinForms.WebView2 (the Edge browser control), which needs
' Windows and does not run under Mono: its painting calls user32 and its engine needs
' WebView2Loader.dll. This control shows an empty page in DefaultBackgroundColor; see Core.vb for
' what its engine does. Only the members that OkMap calls. Of the web map pages' script it does
' one thing: where a page or a script sets an OpenLayers view (ol.proj.fromLonLat([lon, lat]) and
' zoom: z or setZoom(z)), it posts the "rendercomplete" message the page posts for that view.
Imports System.ComponentModel
Imports System.Globalization
Imports System.IO
Imports System.Text.RegularExpressions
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
        Private mView() As Double

        ''' <summary>The page's "rendercomplete" message, after a page or script sets a map view.</summary>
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
                mView = Nothing
                If value IsNot Nothing AndAlso value.IsFile AndAlso File.Exists(value.LocalPath) Then SetView(File.ReadAllText(value.LocalPath))
            End Set
        End Property

        Public Function EnsureCoreWebView2Async(Optional ByVal environment As CoreWebView2Environment = Nothing) As Task
            If mCoreWebView2 Is Nothing Then mCoreWebView2 = New CoreWebView2(Me, Function() mDefaultBackgroundColor)
            Return Task.CompletedTask
        End Function

        ''' <summary>No script engine: the result is JSON null, as for a script that returns nothing.</summary>
        Public Function ExecuteScriptAsync(ByVal javaScript As String) As Task(Of String)
            If mView IsNot Nothing Then SetView(javaScript)
            Return Task.FromResult("null")
        End Function

        ''' <summary>
        ''' Takes the centre and zoom that the text sets, if any, and posts the page's message for the
        ''' view: "rendercomplete;centre lon;lat;NW lon;lat;NE;SE;SW;zoom" (degrees, spherical
        ''' Mercator of 256-pixel tiles), at the control's size when the message arrives.
        ''' </summary>
        Private Sub SetView(ByVal text As String)
            Dim lCentre As Match = Regex.Match(text, "fromLonLat\(\[\s*([-+.\deE]+)\s*,\s*([-+.\deE]+)\s*\]\)")
            Dim lZoom As Match = Regex.Match(text, "(?:zoom:|setZoom\()\s*([-+.\deE]+)")
            If mView Is Nothing AndAlso Not (lCentre.Success AndAlso lZoom.Success) Then Return
            If mView Is Nothing Then mView = New Double(2) {}
            If lCentre.Success Then mView(0) = Double.Parse(lCentre.Groups(1).Value, CultureInfo.InvariantCulture) : mView(1) = Double.Parse(lCentre.Groups(2).Value, CultureInfo.InvariantCulture)
            If lZoom.Success Then mView(2) = Math.Round(Double.Parse(lZoom.Groups(1).Value, CultureInfo.InvariantCulture))
            If IsHandleCreated Then BeginInvoke(New MethodInvoker(AddressOf PostRenderComplete)) Else PostRenderComplete()
        End Sub

        Private Sub PostRenderComplete()
            If mView Is Nothing Then Return
            Const R As Double = 6378137
            Dim lRes As Double = 2 * Math.PI * R / 256 / Math.Pow(2, mView(2))
            Dim lX As Double = R * mView(0) * Math.PI / 180
            Dim lY As Double = R * Math.Log(Math.Tan(Math.PI / 4 + mView(1) * Math.PI / 360))
            Dim lMsg As String = "rendercomplete;" & mView(0).ToString("R", CultureInfo.InvariantCulture) & ";" & mView(1).ToString("R", CultureInfo.InvariantCulture)
            For Each lPixel As Point In {New Point(0, 0), New Point(ClientSize.Width, 0), New Point(ClientSize.Width, ClientSize.Height), New Point(0, ClientSize.Height)}
                Dim lLon As Double = (lX + (lPixel.X - ClientSize.Width / 2) * lRes) / R * 180 / Math.PI
                Dim lLat As Double = (2 * Math.Atan(Math.Exp((lY - (lPixel.Y - ClientSize.Height / 2) * lRes) / R)) - Math.PI / 2) * 180 / Math.PI
                lMsg &= ";" & lLon.ToString("R", CultureInfo.InvariantCulture) & ";" & lLat.ToString("R", CultureInfo.InvariantCulture)
            Next
            RaiseEvent WebMessageReceived(Me, New CoreWebView2WebMessageReceivedEventArgs(lMsg & ";" & mView(2).ToString(CultureInfo.InvariantCulture)))
        End Sub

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
