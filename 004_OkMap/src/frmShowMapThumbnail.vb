Imports System.IO
Imports WinForm
Imports Microsoft.Web.WebView2.Core

''' <summary>
''' Preview of one map server (the maps servers list's preview button and the WMS/WMTS layer
''' pickers): the server's layer, as FunctionsWebMap writes it for OpenLayers, on the maps server
''' page template, centred on mWebMapCenterRad at zoom mWebMapZoomNum. The window is titled
''' "Preview &lt;name&gt;", which the list looks for to close an earlier preview of the server.
''' </summary>
Friend Class frmShowMapThumbnail
    Inherits WeifenLuo.WinFormsUI.Docking.DockContent

    Friend mName As String
    Friend mType As String
    Friend mUrl As String
    Friend mServerNodes As String
    Friend mHttpReferer As String
    Friend mGroup As String
    Friend mAttributions As String
    Friend mVersion As String
    Friend mLayer As String
    Friend mMapFormat As String
    Friend mProjection As String
    Friend mMatrixSet As String
    Friend mStyle As String
    Friend mWebMapCenterRad As Cartography.FunctionsCoord.GeoCoordRad
    Friend mWebMapZoomNum As Integer

    Friend WithEvents WebView21 As Microsoft.Web.WebView2.WinForms.WebView2
    Private mWebViewInitialized As Boolean = False
    Private mHtmlFile As String = ""

    Public Sub New()
        WebView21 = New Microsoft.Web.WebView2.WinForms.WebView2 With {.Name = "WebView21", .Dock = DockStyle.Fill}
        Me.Controls.Add(WebView21)
        Me.ClientSize = New Size(600, 450)
        Me.Name = "frmShowMapThumbnail"
        InitializeWebView2()
        ResizeFormResolution(Me, 100)
        LoadTheme(Me, App.gPreferences.general.theme)
    End Sub

    Private Sub frmShowMapThumbnail_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Try
            Me.Text = My.Resources.Messages.Preview & " " & mName
            LoadLayout(Me, "")

            ' As in the capabilities window: the page is shown once the browser is set up.
            While Not mWebViewInitialized
                Application.DoEvents()
            End While
            AddHandler WebView21.CoreWebView2.WebResourceRequested, AddressOf WebResourceRequested
            WebView21.CoreWebView2.AddWebResourceRequestedFilter("*", CoreWebView2WebResourceContext.All)

            ' The maps server page template with this server's layer only.
            Dim lHtml As String = File.ReadAllText(My.Computer.FileSystem.SpecialDirectories.CurrentUserApplicationData & "\defs\TemplateMapsServer.htm")
            lHtml = lHtml.Replace("@MAPS@", FunctionsWebMap.GetOpenLayersMaps(mName, mType, mUrl, mServerNodes, mGroup, mAttributions, mVersion, mLayer, mMapFormat, mProjection, mMatrixSet, mStyle, 1, 1))
            lHtml = lHtml.Replace("@TILES@", "")
            lHtml = lHtml.Replace("@LANG@", App.gPreferences.general.language.Substring(0, 2))
            lHtml = lHtml.Replace("@WIDTH@", "100%")
            lHtml = lHtml.Replace("@HEIGHT@", "100%")
            lHtml = lHtml.Replace("@LON@", Cartography.Functions.RadToDeg(mWebMapCenterRad.Longitude).ToString(App.gAppUSCultureInfo))
            lHtml = lHtml.Replace("@LAT@", Cartography.Functions.RadToDeg(mWebMapCenterRad.Latitude).ToString(App.gAppUSCultureInfo))
            lHtml = lHtml.Replace("@ZOOM@", mWebMapZoomNum.ToString)

            Dim lTempDir As String = Application.UserAppDataPath & "\temp\"
            If Not Directory.Exists(lTempDir) Then Directory.CreateDirectory(lTempDir)
            mHtmlFile = lTempDir & "Thumbnail_" & App.RandomInteger(1, 999999999).ToString & App.cExtHtm
            File.WriteAllText(mHtmlFile, lHtml)
            WebView21.Source = New Uri("file://" & mHtmlFile)
            WebView21.Visible = True

        Catch ex As Exception
            FatalError(New ErrorMessage(ex))
            End
        End Try
    End Sub

    Private Sub frmShowMapThumbnail_Closing(sender As Object, e As ComponentModel.CancelEventArgs) Handles MyBase.Closing
        Try
            SaveLayout(Me, "")
            If mHtmlFile <> "" AndAlso File.Exists(mHtmlFile) Then File.Delete(mHtmlFile)
        Catch ex As Exception
            FatalError(New ErrorMessage(ex))
            End
        End Try
    End Sub

    ''' <summary>The server's referer, when it names one, goes with every request of the page.</summary>
    Private Sub WebResourceRequested(sender As Object, e As CoreWebView2WebResourceRequestedEventArgs)
        If Not String.IsNullOrEmpty(mHttpReferer) Then e.Request.Headers.SetHeader("Referer", mHttpReferer)
    End Sub

    Private Async Sub InitializeWebView2()
        Try
            Dim userDataFolder As String = Application.UserAppDataPath & "\temp\"
            If Not Directory.Exists(userDataFolder) Then Directory.CreateDirectory(userDataFolder)
            Dim environment As CoreWebView2Environment = Await CoreWebView2Environment.CreateAsync(Nothing, userDataFolder, Nothing)
            Await WebView21.EnsureCoreWebView2Async(environment)
            mWebViewInitialized = True
        Catch ex As Exception
            FatalError(New ErrorMessage(ex))
            End
        End Try
    End Sub

End Class
