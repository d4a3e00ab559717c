Imports System.IO
Imports Cartography
Imports Cartography.FunctionsCoord
Imports Microsoft.Web.WebView2.Core
Imports WinForm

' The web map of the map window, written from its callers on the pattern of the maps server
' utility (frmMdiUtMapsServer): an OpenLayers page built from the template in the defs folder
' shows the layers of mWebMapLoadMaps in WebView21; the page reports each finished view with a
' "rendercomplete" message, which RenderComplete (frmMap.AnnotationsWebView.vb) turns into the georeferenced map.
Partial Public Class frmMap
    Inherits WeifenLuo.WinFormsUI.Docking.DockContent

    ''' <summary>
    ''' Opens the web map at mWebMapCenterRad and zoom mWebMapZoomNum with the layers of
    ''' mWebMapLoadMaps. A page that cannot be made is reported and the window closed.
    ''' </summary>
    Private Sub NewWebMap()
        Try
            Cursor = Cursors.WaitCursor
            mVisualization = App.eVisType.WebMap
            mZoomArea = Nothing
            mSelArea = Nothing
            mSelAreaSpecified = False
            mWebMapClon = RadToDeg(mWebMapCenterRad.Longitude)
            mWebMapClat = RadToDeg(mWebMapCenterRad.Latitude)
            mWebMapZoom = mWebMapZoomNum

            While Not mWebViewInitialized
                Application.DoEvents()
            End While
            WebView21.CoreWebView2.Settings.AreBrowserAcceleratorKeysEnabled = False
            WebView21.CoreWebView2.Settings.AreDefaultContextMenusEnabled = False
            WebView21.CoreWebView2.Settings.AreDevToolsEnabled = False
            WebView21.CoreWebView2.Settings.IsStatusBarEnabled = False
            WebView21.CoreWebView2.Settings.IsZoomControlEnabled = False

            If IsNothing(mWebMapHtmlText) Then
                mWebMapHtmlText = File.ReadAllText(My.Computer.FileSystem.SpecialDirectories.CurrentUserApplicationData & "\defs\TemplateWebMap.htm")
            End If
            Dim lHtml As String = mWebMapHtmlText
            lHtml = lHtml.Replace("@MAPS@", FunctionsWebMap.GetOpenLayersMaps(gMapsServers, mWebMapLoadMaps))
            lHtml = lHtml.Replace("@TILES@", "")
            lHtml = lHtml.Replace("@LANG@", gPreferences.general.language.Substring(0, 2))
            lHtml = lHtml.Replace("@WIDTH@", "100%")
            lHtml = lHtml.Replace("@HEIGHT@", "100%")
            lHtml = lHtml.Replace("@LON@", mWebMapClon.ToString(gAppUSCultureInfo))
            lHtml = lHtml.Replace("@LAT@", mWebMapClat.ToString(gAppUSCultureInfo))
            lHtml = lHtml.Replace("@ZOOM@", mWebMapZoom.ToString)

            Dim lPathTemp As String = Application.UserAppDataPath & "\temp\"
            If Not Directory.Exists(lPathTemp) Then Directory.CreateDirectory(lPathTemp)
            If IsNothing(mHtmlFile) OrElse mHtmlFile = "" Then
                mHtmlFile = lPathTemp & "WebMap_" & New Random().Next(1, 999999999).ToString & ".htm"
            End If
            File.WriteAllText(mHtmlFile, lHtml)

            ' The browser lies under the map picture with its size: RenderComplete copies what it
            ' shows into picImage, where the layers are drawn over it.
            WebView21.Bounds = picImage.Bounds
            WebView21.Visible = True
            WebView21.SendToBack()
            WebView21.Source = New Uri("file://" & mHtmlFile)

            ' The window is named after its layers.
            Me.Text = String.Join(", ", mWebMapLoadMaps.OrderBy(Function(m) m.ZIndex).Select(Function(m) If(m.Type = cTypeWebMap, m.Map, Path.GetFileName(m.Map))))
            ToolTipText = Me.Text
            mFlModMap = True
        Catch ex As Exception
            Cursor = Cursors.Default
            MessageBox.Show(ex.Message, Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Information)
            CloseFormDuringLoad()
        Finally
            Cursor = Cursors.Default
        End Try
    End Sub

    ''' <summary>
    ''' Moves the web map to a centre and zoom; the page answers with a new "rendercomplete".
    ''' Callable from any thread.
    ''' </summary>
    Private Sub WebMapCenterZoom(ByVal lonDeg As Double, ByVal latDeg As Double, ByVal zoomNum As Integer)
        If InvokeRequired Then
            Invoke(New WebMapCenterZoomInvoker(AddressOf WebMapCenterZoom), lonDeg, latDeg, zoomNum)
            Exit Sub
        End If
        If Not mWebViewInitialized OrElse WebView21.CoreWebView2 Is Nothing Then Exit Sub
        WebView21.Bounds = picImage.Bounds
        WebView21.ExecuteScriptAsync("map.getView().setCenter(ol.proj.fromLonLat([" & lonDeg.ToString(gAppUSCultureInfo) & ", " & latDeg.ToString(gAppUSCultureInfo) & "]));" &
                                     "map.getView().setZoom(" & zoomNum.ToString & ");")
    End Sub

    ''' <summary>The messages of the web map page: fields split by ";", the first naming the event.</summary>
    Private Sub WebView21_WebMessageReceived(ByVal sender As Object, ByVal e As CoreWebView2WebMessageReceivedEventArgs) Handles WebView21.WebMessageReceived
        Try
            Dim lParam() As String = Split(e.TryGetWebMessageAsString(), ";")
            Select Case lParam(0)
                Case "rendercomplete"
                    RenderComplete(lParam)
            End Select
        Catch ex As Exception
            FatalError(New ErrorMessage(ex))
            End
        End Try
    End Sub

    ''' <summary>
    ''' Every request of the page goes out with a browser's User-Agent and with the Referer that
    ''' the servers of the map's layers ask for.
    ''' </summary>
    Private Sub WebResourceRequested(ByVal sender As Object, ByVal e As CoreWebView2WebResourceRequestedEventArgs)
        e.Request.Headers.SetHeader("User-Agent", "Mozilla/5.0 (Windows NT 10.0; WOW64)")
        If IsNothing(mWebMapLoadMaps) Then Exit Sub
        For Each lLoadMap As App.LoadMapType In mWebMapLoadMaps.OrderBy(Function(m) m.ZIndex)
            If lLoadMap.Type <> cTypeWebMap Then Continue For
            Dim lServer As XsdMapsServers.mapsServerType = FunctionsXml.GetMapServer(gMapsServers, lLoadMap.Map)
            If Not IsNothing(lServer) AndAlso Not IsNothing(lServer.httpReferer) AndAlso lServer.httpReferer <> "" Then
                e.Request.Headers.SetHeader("Referer", lServer.httpReferer)
            End If
        Next
    End Sub

    ''' <summary>
    ''' A web map over the loaded GPS data: centred on their bounds, at the widest zoom where the
    ''' bounds fit the view, with the default layers of the preferences.
    ''' </summary>
    Private Sub LoadWebMapOnLoadData(ByVal lOperazioneType As App.OperazioneType)
        Try
            Dim lBounds As XsdMap.boundsType = GetLoadDataBounds(lOperazioneType)
            mWebMapCenterRad = New GeoCoordRad(DegToRad((lBounds.minlon + lBounds.maxlon) / 2), DegToRad((lBounds.minlat + lBounds.maxlat) / 2), 0)
            mWebMapZoomNum = 20
            Dim lWidth As Integer = Math.Max(picImage.Width, 1)
            Dim lHeight As Integer = Math.Max(picImage.Height, 1)
            ' Tiles of 256 pixels: at zoom z the world is 256 * 2^z pixels wide.
            While mWebMapZoomNum > 1
                Dim lPixLon As Double = (lBounds.maxlon - lBounds.minlon) / 360 * 256 * 2 ^ mWebMapZoomNum
                Dim lPixLat As Double = Math.Abs(Cartography.Functions.LatToY(DegToRad(lBounds.maxlat), mWebMapZoomNum) - Cartography.Functions.LatToY(DegToRad(lBounds.minlat), mWebMapZoomNum))
                If lPixLon <= lWidth AndAlso lPixLat <= lHeight Then Exit While
                mWebMapZoomNum -= 1
            End While
            mWebMapLoadMaps = New List(Of App.LoadMapType)
            For Each lLoadMap As XsdPreferences.loadMapType In gPreferences.webMaps.loadMapCollection
                mWebMapLoadMaps.Add(New App.LoadMapType With {.Type = lLoadMap.type, .Map = lLoadMap.map, .Opacity = CSng(lLoadMap.opacity), .ZIndex = lLoadMap.zIndex})
            Next
            NewWebMap()
        Catch ex As Exception
            FatalError(New ErrorMessage(ex))
            End
        End Try
    End Sub

    ''' <summary>
    ''' The bounds (GPX datum) of the GPS data that opened the window: the GPX files, the place
    ''' names or the photos loaded.
    ''' </summary>
    Private Function GetLoadDataBounds(ByVal lOperazioneType As App.OperazioneType) As XsdMap.boundsType
        Dim lBounds As New XsdMap.boundsType With {.minlon = Decimal.MaxValue, .minlat = Decimal.MaxValue, .maxlon = Decimal.MinValue, .maxlat = Decimal.MinValue}
        Dim lAdd = Sub(lon As Decimal, lat As Decimal)
                       lBounds.minlon = Math.Min(lBounds.minlon, lon) : lBounds.maxlon = Math.Max(lBounds.maxlon, lon)
                       lBounds.minlat = Math.Min(lBounds.minlat, lat) : lBounds.maxlat = Math.Max(lBounds.maxlat, lat)
                   End Sub
        Select Case lOperazioneType
            Case App.OperazioneType.OpenMapOnLoadGpx
                For Each lFile In gGpxs.gpxFileCollection
                    Cartography.FunctionsGpx.SetGpxBounds(lFile.gpxs)
                    If IsNothing(lFile.gpxs.metadata) OrElse IsNothing(lFile.gpxs.metadata.bounds) Then Continue For
                    With lFile.gpxs.metadata.bounds
                        If .minlon > .maxlon Then Continue For
                        lAdd(.minlon, .minlat)
                        lAdd(.maxlon, .maxlat)
                    End With
                Next
            Case App.OperazioneType.OpenMapOnLoadTop
                For Each lFile In gToponyms.toponymFileCollection
                    For Each lTop As XsdToponyms.toponymType In lFile.toponyms.toponymCollection
                        lAdd(lTop.lon, lTop.lat)
                    Next
                Next
            Case App.OperazioneType.OpenMapOnLoadPho
                For Each lFile In gPhotos.photoFileCollection
                    For Each lPho As XsdPhotos.photoType In lFile.photos.photoCollection
                        lAdd(lPho.lon, lPho.lat)
                    Next
                Next
        End Select
        ' No data: the whole world.
        If lBounds.minlon > lBounds.maxlon Then
            lBounds = New XsdMap.boundsType With {.minlon = -180, .minlat = -85, .maxlon = 180, .maxlat = 85}
        End If
        Return lBounds
    End Function

End Class
