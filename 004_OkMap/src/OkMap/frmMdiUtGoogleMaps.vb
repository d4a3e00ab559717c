' Shows every loaded GPX file on a Google Maps page hosted in a docked WebBrowser. On load, the
' form reads an HTML template from the user's application data folder. RefreshPage then builds
' JavaScript for waypoints, routes and tracks from App.gGpxs, fills the template's @...@
' placeholders and writes the result to a temporary file. Finally it points the browser at that
' file. F5 runs RefreshPage again. Ctrl+C reads the text of the page's "Coords" element and puts
' that position on the clipboard as a ClipCoordinatesType. Any unexpected exception goes to
' App.FatalError, and the following End statement stops the application.
#Region "Imports directives"

Option Strict On
Option Explicit On
Option Infer Off

Imports Cartography
Imports Cartography.Coordinates
Imports Cartography.Datums
Imports System.IO
Imports WinForm
Imports Functions = Cartography.Functions

#End Region

Namespace OkMap
Friend Class frmMdiUtGoogleMaps
    Inherits WeifenLuo.WinFormsUI.Docking.DockContent

#Region "Constantes"

    ''' <summary>
    ''' File name of the generated page. It sits in a temp folder under Application.UserAppDataPath
    ''' and is overwritten on each refresh.
    ''' </summary>
    Private Const cUrlHtml As String = "TemporaryGoogleMaps.htm"

#End Region

#Region "Variables"
    ''' <summary>
    ''' Raw template text, read once in Form_Load. Each RefreshPage call replaces placeholders on
    ''' this text, so the stored copy keeps its markers and a later refresh can fill them again.
    ''' </summary>
    Private mHtmlText As String

#End Region
#Region "Evènements Form"

    ''' <summary>
    ''' Restores the saved layout and locks down the browser's navigation, drop, context menu and
    ''' shortcuts. It then loads the template and draws the first map. RefreshPage needs mHtmlText,
    ''' so the template must be read before it is called.
    ''' </summary>
    Private Sub Form_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim file As FileStream
        Dim stream As StreamReader
        Dim path As String


        Try
            ' Charge la fenetre et la position
            Call FunctionsFrm.LoadLayout(Me, "")

            WebBrowser1.AllowNavigation = False
            WebBrowser1.AllowWebBrowserDrop = False
            WebBrowser1.IsWebBrowserContextMenuEnabled = False
            WebBrowser1.ScrollBarsEnabled = True
            WebBrowser1.WebBrowserShortcutsEnabled = False

            path = My.Computer.FileSystem.SpecialDirectories.CurrentUserApplicationData + "\defs\TemplateGoogleMaps" + App.cExtHtm
            ' FileShare.None opens the template exclusively while it is read. A missing file or
            ' any other I/O error lands in the Catch block and ends the application.
            file = New FileStream(path, FileMode.Open, FileAccess.Read, FileShare.None)
            stream = New StreamReader(file)
            mHtmlText = stream.ReadToEnd()
            stream.Close()
            file.Close()
            stream = Nothing
            file = Nothing

            RefreshPage()

        Catch ex As Exception
            Dim err As New ErrorMessage(ex)
            App.FatalError(err)
            End
        End Try

    End Sub

    ''' <summary>
    ''' Saves the window layout under the same empty key that Form_Load passes to LoadLayout, so the
    ''' next opening restores it.
    ''' </summary>
    Private Sub Form_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles MyBase.Closing

        Try
            ' Sauvegarde la fenetre et la position
            Call FunctionsFrm.SaveLayout(Me, "")

        Catch ex As Exception
            Dim err As New ErrorMessage(ex)
            App.FatalError(err)
            End
        End Try

    End Sub

#End Region

#Region "Evènements menus et toolbar"

#End Region

#Region "Procedures"

    ''' <summary>
    ''' Builds the map page in three steps: an internet check, a bounding box plus centre point, and
    ''' the script text. It then substitutes everything into the template, writes the page to disk
    ''' and navigates to it. If the connection check fails, it only shows a message, and the Finally
    ''' block still resets the cursor.
    ''' </summary>
    Private Sub RefreshPage()
        Dim swSW, swNE, swPoint As GeoCoordRad
        Dim lang, data As String
        Dim bounds As Cartography.XsdGpx.boundsType
        Dim html As String
        Dim dirInfo As DirectoryInfo
        Dim tmpPath As String
        Dim strData As String
        Dim strLat As String
        Dim strLon As String
        Dim strDir As String
        Dim client As HttpClient

        Try

            Try

                ' The probe uses the proxy settings from the user's preferences. Any exception
                ' from creating the client or fetching the page counts as "no internet", and the
                ' map is not redrawn.
                client = New HttpClient(App.gPreferences.proxy.host, App.gPreferences.proxy.port, _
                                                   App.gPreferences.proxy.userName, App.gPreferences.proxy.password, 30000)

                ' Teste que l'ordinateur soit connecté à internet
                lang = client.GetPageText("http://maps.google.com")

            Catch ex As Exception

                Me.Cursor = Cursors.Default

                MessageBox.Show(My.Resources.Messages.UnableConnectInternet, _
                                Me.Text, _
                                MessageBoxButtons.OK, _
                                MessageBoxIcon.Information)

                Exit Sub

            End Try

            Me.Cursor = Cursors.WaitCursor

            ' Strings are immutable, so each Replace below produces a new string and mHtmlText
            ' keeps its placeholders.
            html = mHtmlText

            swSW = Nothing
            swNE = Nothing
            swPoint = Nothing

            ' The box starts inverted (min 180, max -180, and likewise for latitude), so the first
            ' file's metadata bounds always replace these values.
            bounds = New Cartography.XsdGpx.boundsType
            bounds.minlon = 180
            bounds.maxlon = -180
            bounds.minlat = 90
            bounds.maxlat = -90


            ' Determine le rectangle
            If Not (IsNothing(App.gGpxs.gpxFileCollection)) AndAlso _
                App.gGpxs.gpxFileCollection.Count > 0 Then

                ' Merges the metadata bounds of all files into one box. Example: longitude ranges
                ' 2..5 and -1..3 give minlon -1 and maxlon 5.
                For r As Integer = 0 To App.gGpxs.gpxFileCollection.Count - 1

                    If App.gGpxs.gpxFileCollection(r).gpxs.metadata.bounds.minlon < bounds.minlon Then
                        bounds.minlon = App.gGpxs.gpxFileCollection(r).gpxs.metadata.bounds.minlon
                    End If

                    If App.gGpxs.gpxFileCollection(r).gpxs.metadata.bounds.maxlon > bounds.maxlon Then
                        bounds.maxlon = App.gGpxs.gpxFileCollection(r).gpxs.metadata.bounds.maxlon
                    End If

                    If App.gGpxs.gpxFileCollection(r).gpxs.metadata.bounds.minlat < bounds.minlat Then
                        bounds.minlat = App.gGpxs.gpxFileCollection(r).gpxs.metadata.bounds.minlat
                    End If

                    If App.gGpxs.gpxFileCollection(r).gpxs.metadata.bounds.maxlat > bounds.maxlat Then
                        bounds.maxlat = App.gGpxs.gpxFileCollection(r).gpxs.metadata.bounds.maxlat
                    End If

                Next

                swSW = New GeoCoordRad(Functions.DegToRad(System.Convert.ToDouble(bounds.minlon)), _
                                                          Functions.DegToRad(System.Convert.ToDouble(bounds.minlat)), 0)
                swNE = New GeoCoordRad(Functions.DegToRad(System.Convert.ToDouble(bounds.maxlon)), _
                                                          Functions.DegToRad(System.Convert.ToDouble(bounds.maxlat)), 0)

                ' The centre is the midpoint of the box, computed in radians. For the example
                ' above, the longitude is (5 - (-1)) / 2 + (-1) = 2 degrees once converted back.
                swPoint = New GeoCoordRad(((swNE.Longitude - swSW.Longitude) / 2) + swSW.Longitude, _
                                          ((swNE.Latitude - swSW.Latitude) / 2) + swSW.Latitude, 0)

            Else

                ' With no files loaded, the map covers longitudes -180..180 and latitudes -60..60,
                ' centred on 0,0.
                swSW = New GeoCoordRad(Functions.DegToRad(-180), Functions.DegToRad(-60), 0)
                swNE = New GeoCoordRad(Functions.DegToRad(180), Functions.DegToRad(60), 0)
                swPoint = New GeoCoordRad(0, 0, 0)

            End If


            ' Script
            strData = ""

            ' Données
            data = ""
            ' Declares the working variables that the generated route and track code reassigns for
            ' each route or track. This text fills @DEFS@.
            data &= "var coordsRte = [];" & vbCrLf
            data &= "var pathRte;" & vbCrLf
            data &= "var coordsTrk = [];" & vbCrLf
            data &= "var pathTrk;" & vbCrLf
            data &= "var labelRte;" & vbCrLf
            data &= "var labelTrk;" & vbCrLf

            ' Charge les données
            strLat = ""
            strLon = ""
            strDir = ""
            ' strLat collects waypoint markers, strLon collects route code and strDir collects
            ' track code. They are joined in that order into @LOAD@.
            If Not (IsNothing(App.gGpxs.gpxFileCollection)) Then
            For f As Integer = 0 To App.gGpxs.gpxFileCollection.Count - 1

                With App.gGpxs.gpxFileCollection(f).gpxs

                    ' Charge les wpt
                    For w As Integer = 0 To CType(.wptCollection, ArrayList).Count - 1


                        ' Coordinates are formatted with the US number format so the decimal
                        ' separator is always a point, whatever the user's locale. Name, comment
                        ' and description are joined with spaces, nulls become empty text, and the
                        ' result is escaped for the double-quoted script string.
                        strLat &= "addMarker(" & .wptCollection(w).lat.ToString(App.gAppUSCultureInfo.NumberFormat) & ", " & _
                                                    .wptCollection(w).lon.ToString(App.gAppUSCultureInfo.NumberFormat) & _
                                                    ", """ & _
                                                        ToScriptText(CStr(IIf(IsNothing(.wptCollection(w).name), "", .wptCollection(w).name)) & " " & _
                                                        CStr(IIf(IsNothing(.wptCollection(w).cmt), "", .wptCollection(w).cmt)) & " " & _
                                                        CStr(IIf(IsNothing(.wptCollection(w).desc), "", .wptCollection(w).desc))) & _
                                                        """, ""http://www.mapicons.example/script/icon.png"");" & vbCrLf

                    Next

                    ' Charge les rte
                    For n As Integer = 0 To CType(.rteCollection, ArrayList).Count - 1

                        For r As Integer = 0 To CType(.rteCollection(n).prteptCollection, ArrayList).Count - 1

                            ' The first point of a route emits a label at that point, with "-" in
                            ' the name replaced by "_", and opens the coordsRte array. Every later
                            ' point is preceded by a comma.
                            If r = 0 Then

                                strLon &= vbCrLf
                                strLon &= "labelRte = new InfoBox({content: '" & _
                                                                    ToScriptText(CStr(IIf(IsNothing(.rteCollection(n).name), "", .rteCollection(n).name)).Replace("-", "_")) & _
                                                                    "', position: new google.maps.LatLng(" & .rteCollection(n).rteptCollection(r).lat.ToString(App.gAppUSCultureInfo) & ", " & _
                                                                    .rteCollection(n).rteptCollection(r).lon.ToString(App.gAppUSCultureInfo) & _
                                                                    "), closeBoxURL: '', maxWidth: 0, pane: 'mapPane'});" & vbCrLf

                                strLon &= "labelsRte.push(labelRte)" & vbCrLf


                                strLon &= "coordsRte = [" & vbCrLf

                            Else

                                strLon &= ","

                            End If

                            strLon &= "new google.maps.LatLng(" & .rteCollection(n).rteptCollection(r).lat.ToString(App.gAppUSCultureInfo) & ", " & _
                                                                .rteCollection(n).rteptCollection(r).lon.ToString(App.gAppUSCultureInfo) & ")" & vbCrLf

                        Next
                        ' The array is closed and the polyline is created only when the route has
                        ' points, so an empty route emits no script at all.
                        If CType(.rteCollection(n).prteptCollection, ArrayList).Count > 0 Then
                        strLon &= "];" & vbCrLf
                        strLon &= "pathRte = new google.maps.Polyline({path: coordsRte, strokeColor: '#FF0000', strokeWeight: 3});" & vbCrLf
                        strLon &= "pathsRte.push(pathRte)" & vbCrLf
                        End If


                    Next

                    ' Charge les trk
                    For n As Integer = 0 To CType(.trkCollection, ArrayList).Count - 1
                        ' Reset for each track, so every track gets its own label, array and
                        ' polyline.
                        Dim trkOpened As Boolean = False

                        ' Charge les segments 
                        For s As Integer = 0 To CType(.trkCollection(n).ptrksegCollection, ArrayList).Count - 1

                            ' All segments of one track go into one coordsTrk array and one
                            ' polyline. The label and the opening bracket come only at the first
                            ' point of the first non-empty segment, and every later point, including the
                            ' first point of the next segment, is preceded by a comma.
                            For r As Integer = 0 To CType(.trkCollection(n).ptrksegCollection(s).ptrkptCollection, ArrayList).Count - 1

                                If Not trkOpened Then

                                    strDir &= vbCrLf
                                    strDir &= "labelTrk = new InfoBox({content: '" & _
                                                                        ToScriptText(CStr(IIf(IsNothing(.trkCollection(n).name), "", .trkCollection(n).name)).Replace("-", "_")) & _
                                                                        "', position: new google.maps.LatLng(" & .trkCollection(n).ptrksegCollection(s).ptrkptCollection(r).lat.ToString(App.gAppUSCultureInfo) & ", " & .trkCollection(n).ptrksegCollection(s).ptrkptCollection(r).lon.ToString(App.gAppUSCultureInfo) & _
                                                                        "), closeBoxURL: '', maxWidth: 0, pane: 'mapPane'});" & vbCrLf

                                    strDir &= "labelsTrk.push(labelTrk)" & vbCrLf
                                    strDir &= "coordsTrk = [" & vbCrLf
                                    trkOpened = True

                                Else

                                    strDir &= ","

                                End If

                                strDir &= "new google.maps.LatLng(" & .trkCollection(n).ptrksegCollection(s).ptrkptCollection(r).lat.ToString(App.gAppUSCultureInfo) & ", " & _
                                                                    .trkCollection(n).ptrksegCollection(s).ptrkptCollection(r).lon.ToString(App.gAppUSCultureInfo) & ")" & vbCrLf

                            Next

                        Next
                        ' trkOpened is false when all segments were empty. In that case nothing
                        ' was opened, so nothing is closed or pushed.
                        If trkOpened Then
                        strDir &= "];" & vbCrLf
                        strDir &= "pathTrk = new google.maps.Polyline({path: coordsTrk, strokeColor: '#FF0000', strokeWeight: 3});" & vbCrLf
                        strDir &= "pathsTrk.push(pathTrk)" & vbCrLf
                        End If

                    Next

                End With

            Next
            End If

            ' Charge les paramètres puis le contenu
            html = html.Replace("@LANG@", App.gPreferences.general.language.Substring(0, 2))
            ' The page size follows the form: a form 800 by 600 gives a width of 750 and a height
            ' of 415.
            html = html.Replace("@WIDTH@", (Me.Width - 50).ToString)
            html = html.Replace("@HEIGHT@", (Me.Height - 185).ToString)

            ' The centre and corner values are converted back to degrees and formatted with the US
            ' culture, so they are valid JavaScript number literals.
            html = html.Replace("@LON@", Functions.RadToDeg(swPoint.Longitude).ToString(App.gAppUSCultureInfo))
            html = html.Replace("@LAT@", Functions.RadToDeg(swPoint.Latitude).ToString(App.gAppUSCultureInfo))
            html = html.Replace("@LONSW@", Functions.RadToDeg(swSW.Longitude).ToString(App.gAppUSCultureInfo))
            html = html.Replace("@LATSW@", Functions.RadToDeg(swSW.Latitude).ToString(App.gAppUSCultureInfo))
            html = html.Replace("@LONNE@", Functions.RadToDeg(swNE.Longitude).ToString(App.gAppUSCultureInfo))
            html = html.Replace("@LATNE@", Functions.RadToDeg(swNE.Latitude).ToString(App.gAppUSCultureInfo))
            html = html.Replace("@MAPTYPE@", "google.maps.MapTypeId.ROADMAP")
            html = html.Replace("@TITLE@", "")

            ' strData is still empty here, so @SCRIPT@ is removed from the page.
            html = html.Replace("@SCRIPT@", strData)
            html = html.Replace("@DEFS@", data)
            html = html.Replace("@LOAD@", strLat & vbCrLf & strLon & vbCrLf & strDir)

            ' Creates the temp folder on first use. Otherwise creating the FileStream below would
            ' fail.
            tmpPath = Application.UserAppDataPath & "\temp\"
            dirInfo = New DirectoryInfo(tmpPath)
            If Not dirInfo.Exists Then
                Directory.CreateDirectory(tmpPath)
            End If

            Try

                Dim path As String
                Dim file As FileStream
                Dim stream As StreamWriter

                path = Application.UserAppDataPath & "\temp\" & cUrlHtml
                ' FileMode.Create truncates the page from the previous refresh.
                file = New FileStream(path, FileMode.Create, FileAccess.Write, FileShare.None)
                stream = New StreamWriter(file)
                stream.Write(html)
                stream.Close()
                file.Close()
                stream = Nothing
                file = Nothing


                ' The browser loads the page from its local file path, which is turned into a file
                ' URI.
                WebBrowser1.Navigate(New Uri(path))
                WebBrowser1.Refresh()


            Catch ex1 As Exception

            End Try

        Catch ex As Exception
            Dim err As New ErrorMessage(ex)
            App.FatalError(err)
            End
        Finally
            Me.Cursor = Cursors.Default
        End Try

    End Sub

    Private Shared Function ToScriptText(ByVal value As String) As String
        Dim sb As New System.Text.StringBuilder()

        For Each c As Char In System.Net.WebUtility.HtmlEncode(If(value, ""))
            If Char.IsLetterOrDigit(c) OrElse c = " "c OrElse c = "_"c OrElse c = "."c OrElse c = ","c Then
                sb.Append(c)
            Else
                sb.Append("\u").Append(Convert.ToInt32(c).ToString("x4"))
            End If
        Next

        Return sb.ToString()
    End Function

    ''' <summary>
    ''' F5 rebuilds the whole page. Ctrl+C copies the coordinates that the page currently shows in
    ''' its "Coords" element.
    ''' </summary>
    Private Sub WebBrowser1_PreviewKeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.PreviewKeyDownEventArgs) Handles WebBrowser1.PreviewKeyDown
        Try
            If e.KeyCode = Keys.F5 Then
                ' Reaffiche la carte
                RefreshPage()
            End If

            ' Every link in the chain is checked for Nothing before InnerText is read, so a page
            ' without that element leaves the key ignored.
            If Not (IsNothing(WebBrowser1.Document)) AndAlso Not (IsNothing(WebBrowser1.Document.GetElementById("Coords"))) AndAlso Not (IsNothing(WebBrowser1.Document.GetElementById("Coords").InnerText)) AndAlso e.KeyCode = Keys.C And e.Control = True Then
                Dim coords As String
                Dim strLat, strLon As String
                Dim coordsStartLonPtr, coordsEndLonPtr As Integer
                Dim coordsStartLatPtr, coordsEndLatPtr As Integer

                ' Récupère les coordonnées du point sous le curseur
                coords = WebBrowser1.Document.GetElementById("Coords").InnerText

                ' Expects longitude first and latitude second, each written after a colon and
                ' ending at a semicolon. Each search starts only when the previous one succeeded,
                ' so IndexOf is never called with a start index of -1.
                coordsStartLonPtr = coords.IndexOf(":")
                coordsEndLonPtr = If(coordsStartLonPtr = -1, -1, coords.IndexOf(";", coordsStartLonPtr))
                coordsStartLatPtr = If(coordsEndLonPtr = -1, -1, coords.IndexOf(":", coordsEndLonPtr))
                coordsEndLatPtr = If(coordsStartLatPtr = -1, -1, coords.IndexOf(";", coordsStartLatPtr))

                If Not (coordsStartLonPtr = -1) And Not (coordsEndLonPtr = -1) And Not (coordsStartLatPtr = -1) And Not (coordsEndLatPtr = -1) Then

                    ' The value starts two characters after the colon, skipping the colon and one
                    ' more character. Example: "Lon: 2.35; Lat: 48.85;" has its colon at 3 and
                    ' semicolon at 9, so Substring(5, 4) gives "2.35". The latitude gives
                    ' Substring(16, 5), which is "48.85".
                    strLon = coords.Substring(coordsStartLonPtr + 2, coordsEndLonPtr - coordsStartLonPtr - 2)
                    strLat = coords.Substring(coordsStartLatPtr + 2, coordsEndLatPtr - coordsStartLatPtr - 2)

                    Dim objData As DataObject
                    Dim gwcSrc As ClipCoordinatesType
                    Dim geocoord As GeoCoordRad

                    ' Parsing uses the US culture to match the point decimal separator. Text that
                    ' does not parse raises an exception, which is handled as fatal.
                    geocoord = New GeoCoordRad(Functions.DegToRad(Double.Parse(strLon, App.gAppUSCultureInfo)), _
                                               Functions.DegToRad(Double.Parse(strLat, App.gAppUSCultureInfo)), _
                                               0)


                    ' The coordinate is tagged with the application's standard datum, so a
                    ' consumer of the clipboard knows which datum it is in.
                    gwcSrc = New ClipCoordinatesType(App.gStdDatum, geocoord)

                    objData = New DataObject()
                    ' The clipboard format name is the type's full name, so code reading it must
                    ' ask for that same format string.
                    objData.SetData(gwcSrc.GetType.FullName, gwcSrc)

                    Clipboard.SetDataObject(objData)

                End If

            End If

        Catch ex As Exception
            Dim err As New ErrorMessage(ex)
            App.FatalError(err)
            End
        End Try

    End Sub


    ''' <summary>
    ''' Mirrors the browser's status text into the form's status bar whenever the page changes it.
    ''' </summary>
    Private Sub WebBrowser1_StatusTextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles WebBrowser1.StatusTextChanged
        Try
            stsStatus.Text = WebBrowser1.StatusText

        Catch ex As Exception
            Dim err As New ErrorMessage(ex)
            App.FatalError(err)
            End
        End Try

    End Sub

#End Region

End Class
End Namespace
