' Hosts a WebView2 browser map and turns each finished browser render into a georeferenced map
' that the rest of the form draws on. InitializeWebView2 must complete first: it creates the
' browser environment in a per-user temp folder, hooks request and response events, and only then
' sets mWebViewInitialized. RenderComplete receives the message fields (center, four corners,
' zoom), rebuilds mMap from them with four corner control points, computes forward and inverse
' coefficients, captures the browser's visible page as a bitmap and redraws all layers over it.
' CapturePreviewAsync there relies on CoreWebView2 having been created by the initializer.
Option Strict On

Imports System.Drawing
Imports System.IO
Imports Cartography.FunctionKml
Imports Microsoft.Web.WebView2.Core

Imports astronomy
Imports Cartography
Imports Cartography.FunctionsCoord
Imports WinForm

Imports System.Drawing.Drawing2D
Imports Cartography.FunctionKml.KmlLib
Imports Cartography.FunctionsGdal
Imports Cartography.FunctionsPolygon
Imports Cartography.FunctionsSun
Imports Cartography.FunctionsWeather
Imports Cartography.SatellitesTrace
Imports Cartography.XsdMap
Imports Cartography.FunctionsXml
Imports Cartography.FunctionsControl
Imports Cartography.FunctionsColor
Imports Cartography.FunctionsSpline
Imports Cartography.FunctionsThread
Imports Cartography.FunctionRtk
Imports Cartography.DegreesConverter
Imports Cartography.FunctionsPalette
Imports Cartography.FunctionsMap
Imports Cartography.FunctionsMapQuadTree
Imports Cartography.FunctionDem
Imports Cartography.FunctionAlert
Imports Cartography.FunctionsAviation
Imports Cartography.FunctionsDirectory
Imports Cartography.FunctionsGps
Imports Cartography.FunctionsWaypoint
Imports Cartography.FunctionTimeZone
Imports Cartography.FunctionsUnitStr
Imports Cartography.FunctionsVisibility
Imports Cartography.FunctionsWebClient
Imports Cartography.FunctionsWebRoute
Imports Cartography.UnitStr
Imports Cartography.FunctionsStream
Imports Cartography.FunctionRsa
Imports Cartography.FunctionsFile
Imports Cartography.FunctionsNmea
Imports Cartography.FunctionCsv
Imports Cartography.FunctionsPhoto
Imports Cartography.FunctionsUnits
Imports Cartography.FunctionsRtf
Imports Cartography.XsdRouting
Imports Cartography.FunctionsWebDownload
Imports Cartography.FunctionGsk
Imports Cartography.FunctionRouteCalib
Imports Cartography.FunctionsRtzSrx
Imports Cartography.FunctionsUserFont
Imports Cartography.FunctionsPrint
Imports Cartography.FunctionsMapInv
Imports Cartography.FunctionsMapFor
Imports Cartography.FunctionsMapKML

Partial Public Class frmMap
    Inherits WeifenLuo.WinFormsUI.Docking.DockContent

    ''' <summary>
    ''' Record for one annotated map item; type says which AnnotationType it is and area holds its
    ''' outline as a GraphicsPath.
    ''' </summary>
    Public Structure Annotation
        Public type As AnnotationType
        Public indexF As Integer
        Public index1 As Integer
        Public index2 As Integer
        Public index3 As Integer
        Public index4 As Integer
        Public name As String
        Public tooltip As String
        Public fileOrLink As String
        Public closed As Boolean
        Public area As GraphicsPath
        Public cluster As String
        Public numObj As Integer
        Public numObjSel As Integer
    End Structure

    ''' <summary>
    ''' Members carry explicit integer values, so stored or compared numbers stay the same if
    ''' members are reordered.
    ''' </summary>
    Public Enum AnnotationType As Integer
        map = 0
        gpx = 1
        demSrtm = 2
        demOthers = 3
        georef = 4
        waypoint = 5
        route = 6
        routewaypoint = 7
        track = 8
        trackpoint = 9
        toponym = 10
        photo = 11
        icon = 12
        comment = 13
        point = 14
        multipoint = 15
        multipointpoint = 16
        polyline = 17
        polylinepoint = 18
        polygon = 19
        polygonpoint = 20
        pie = 21
        routingstart = 22
        routinginter = 23
        routingend = 24
    End Enum

    ''' <summary>
    ''' NotApplicable is kept apart from NotVisible so items with no visibility state are not
    ''' treated as hidden.
    ''' </summary>
    Public Enum VisibleType As Integer
        NotApplicable = 0
        Visible = 1
        NotVisible = 2
    End Enum

    ''' <summary>
    ''' Delegate type for a call taking longitude and latitude in degrees plus an integer zoom
    ''' level.
    ''' </summary>
    Private Delegate Sub WebMapCenterZoomInvoker(ByVal lonDeg As Double, ByVal latDeg As Double, ByVal zoomNum As Integer)

    ''' <summary>
    ''' Async Sub: callers do not wait for it, so every failure is caught here rather than escaping
    ''' to the caller.
    ''' </summary>
    Private Async Sub InitializeWebView2()

        Try

            Dim lFolderName As String
            Dim lDirectoryInfo As DirectoryInfo

            ' The folder is passed as the WebView2 user data folder, so the browser profile and
            ' cache live under the user's application data; it is created first if absent.
            lFolderName = Application.UserAppDataPath & "\temp\"
            lDirectoryInfo = New DirectoryInfo(lFolderName)

            If Not lDirectoryInfo.Exists() Then
                Directory.CreateDirectory(lFolderName)
            End If

            ' Nothing for the browser folder and the options selects the installed runtime with
            ' default settings.
            Dim environment As CoreWebView2Environment = Await CoreWebView2Environment.CreateAsync(Nothing, lFolderName, Nothing)

            ' CoreWebView2 stays Nothing until this await completes; binding to this environment
            ' fixes the user data folder chosen above.
            Await WebView21.EnsureCoreWebView2Async(environment)       ' v20
            ' Fine Initialize WebView2 enviromente

            ' Subscribe to the WebResourceRequested event ' data not seen Dem downloaded data
            If WebView21.CoreWebView2 IsNot Nothing Then
                ' WebResourceRequested fires only for requests matching a filter; "*" with context
                ' All makes it fire for every request.
                WebView21.CoreWebView2.AddWebResourceRequestedFilter("*", CoreWebView2WebResourceContext.All)
                AddHandler WebView21.CoreWebView2.WebResourceRequested, AddressOf WebResourceRequested

                ' data seen Dem downloaded data
                AddHandler WebView21.CoreWebView2.WebResourceResponseReceived, AddressOf App.WebView2_CoreWebView2_WebResourceResponseReceived
                ' Both handlers on WebResourceRequested run for each request, in the order they
                ' were added.
                AddHandler WebView21.CoreWebView2.WebResourceRequested, AddressOf App.WebView2_CoreWebView2_WebResourceRequested
            End If


            ' Set only after every step above succeeds, so any exception leaves it False.
            mWebViewInitialized = True

        Catch ex As Exception
            ' Any initialization failure is reported as fatal and End stops the process at once.
            App.FatalError(New ErrorMessage(ex))
            End
        End Try

    End Sub


#Region "Graph and Table"

    ''' <summary>
    ''' Index 0 is not read; 1-2 are center lon/lat, 3-10 the NW, NE, SE and SW lon/lat pairs, 11
    ''' the zoom, all parsed with US culture so '.' is the decimal mark whatever the user's locale.
    ''' </summary>
    Private Async Sub RenderComplete(ByVal lMsg As String())

        Try

            Try
                ' -----3-----
                mWebMapClon = Double.Parse(lMsg(1), App.gAppUSCultureInfo)
                mWebMapClat = Double.Parse(lMsg(2), App.gAppUSCultureInfo)
                mWebMapNWlon = Double.Parse(lMsg(3), App.gAppUSCultureInfo)
                mWebMapNWlat = Double.Parse(lMsg(4), App.gAppUSCultureInfo)
                mWebMapNElon = Double.Parse(lMsg(5), App.gAppUSCultureInfo)
                mWebMapNElat = Double.Parse(lMsg(6), App.gAppUSCultureInfo)
                mWebMapSElon = Double.Parse(lMsg(7), App.gAppUSCultureInfo)
                mWebMapSElat = Double.Parse(lMsg(8), App.gAppUSCultureInfo)
                mWebMapSWlon = Double.Parse(lMsg(9), App.gAppUSCultureInfo)
                mWebMapSWlat = Double.Parse(lMsg(10), App.gAppUSCultureInfo)
                mWebMapZoom = Integer.Parse(lMsg(11), App.gAppUSCultureInfo)

            Catch
                ' A short array or a bad number abandons the update silently; fields parsed before
                ' the failing one keep their new values, while mMap is left unchanged.
                Exit Sub
            End Try

            ' projection
            mWebMapProj = GetProjectionPresetByIdProjectionPreset(Cartography.App.gProjectionPresets, 3857)
            mMapDatum = GetDatumById(Cartography.App.gDatums, mWebMapProj.idDatum)

            ' set
            If mMap Is Nothing Then mMap = New map
            mMap.filename = ""

            mMap.size.width = Me.picImage.Size.Width
            mMap.size.height = Me.picImage.Size.Height
            mMap.webMap.centerLat = CDec(mWebMapClat)
            mMap.webMap.centerLon = CDec(mWebMapClon)
            mMap.webMap.zoom = mWebMapZoom

            ' Set up new collection
            mMap.webMap.loadMapCollection = New loadMapTypeCollection

            ' Each app-level load-map entry becomes one schema entry, with opacity converted to
            ' Decimal.
            For Each List As App.LoadMapType In mWebMapLoadMaps

                Dim item As New Cartography.XsdMap.loadMapType
                With item
                    ' Add your properties here
                    .type = List.Type
                    .mapWebOrLocal = List.Map
                    .opacity = CDec(List.Opacity)
                    .zIndex = List.ZIndex
                End With
                mMap.webMap.loadMapCollection.Add(item)

            Next

            mMap.projectionPreset = CopyProjectionPreset(mWebMapProj)
            mMap.datum = Cartography.FunctionsMap.CopyDatum(mMapDatum)

            ' Set Grids
            If mWebMapZoom <> 0 Then
                mMap.gridMet.eastIncrement = Me.mEastNorthIncrement(mWebMapZoom - 1)
                mMap.gridMet.northIncrement = Me.mEastNorthIncrement(mWebMapZoom - 1)
                mMap.gridGeo.latIncrement = Me.mLatLonIncrement(mWebMapZoom - 1)
                mMap.gridGeo.lonIncrement = Me.mLatLonIncrement(mWebMapZoom - 1)
            End If


            ' Cleared so the map ends up with exactly the four corner points added below.
            mMap.gref.grefpntCollection.Clear()

            ' N4 Point
            ' newpoint - 0
            Dim lgeopnt As GeoCoordRad = New GeoCoordRad(DegToRad(Me.mWebMapNWlon), DegToRad(Me.mWebMapNWlat), 0)
            Dim grefpnt As New grefpntType
            grefpnt.x = 0
            grefpnt.y = 0
            grefpnt.lon = CDec(RadToDeg(lgeopnt.Longitude))
            grefpnt.lat = CDec(RadToDeg(lgeopnt.Latitude))
            mMap.gref.grefpntCollection.Add(grefpnt)

            ' newpoint - 1
            Dim lgeopnt1 As GeoCoordRad = New GeoCoordRad(DegToRad(Me.mWebMapNElon), DegToRad(Me.mWebMapNElat), 0)
            Dim grefpnt1 As New grefpntType
            grefpnt1.x = Me.picImage.Size.Width
            grefpnt1.y = 0
            grefpnt1.lon = CDec(RadToDeg(lgeopnt1.Longitude))
            grefpnt1.lat = CDec(RadToDeg(lgeopnt1.Latitude))
            mMap.gref.grefpntCollection.Add(grefpnt1)

            ' newpoint - 2
            Dim lgeopnt2 As GeoCoordRad = New GeoCoordRad(DegToRad(Me.mWebMapSElon), DegToRad(Me.mWebMapSElat), 0)
            Dim grefpnt2 As New grefpntType
            grefpnt2.x = Me.picImage.Size.Width
            grefpnt2.y = Me.picImage.Size.Height
            grefpnt2.lon = CDec(RadToDeg(lgeopnt2.Longitude))
            grefpnt2.lat = CDec(RadToDeg(lgeopnt2.Latitude))
            mMap.gref.grefpntCollection.Add(grefpnt2)

            ' newpoint - 3
            Dim lgeopnt3 As GeoCoordRad = New GeoCoordRad(DegToRad(Me.mWebMapSWlon), DegToRad(Me.mWebMapSWlat), 0)
            Dim grefpnt3 As New grefpntType
            grefpnt3.x = 0
            grefpnt3.y = Me.picImage.Size.Height
            grefpnt3.lon = CDec(RadToDeg(lgeopnt3.Longitude))
            grefpnt3.lat = CDec(RadToDeg(lgeopnt3.Latitude))
            mMap.gref.grefpntCollection.Add(grefpnt3)


            'compute
            Try
                ' compute coefficent - forward for error
                EvaluateCoeffFor(mMap)
                EvaluateCoeffInv(mMap)

            Catch ex As Exception
                Me.Cursor = Cursors.Default
                MessageBox.Show(ex.Message, Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
                Exit Sub
            End Try

            ' compute cover map
            EvaluateCoverMap(mMap)

            ' set vectMap global variable
            Me.VectMapSize()

            ' compute scalefact

            mScaleFact = GetMapMtPixel(mMap)

            ' Degrees per pixel: NE lon 12.5 minus NW lon 10.5 over an 800-pixel width gives
            ' 0.0025; Y uses NW lat minus SW lat over the height.
            mWebMapScaleFactX = (Me.mWebMapNElon - Me.mWebMapNWlon) / mMap.size.width
            mWebMapScaleFactY = (Me.mWebMapNWlat - Me.mWebMapSWlat) / mMap.size.height

            Dim lBitmap As Bitmap = Nothing

            Using ms As New MemoryStream()
                ' Writes a JPEG of the browser's currently visible page into the stream, leaving
                ' its position at the end.
                Await WebView21.CoreWebView2.CapturePreviewAsync(CoreWebView2CapturePreviewImageFormat.Jpeg, ms)   '  v20

                ' Set the position of the MemoryStream back to the start
                ms.Position = 0

                ' Create a Bitmap from the MemoryStream
                Using lStreamImage As Image = Bitmap.FromStream(ms)
                    ' The image is copied into a new Bitmap because a GDI+ image built from a
                    ' stream needs that stream alive, and both the stream and lStreamImage are
                    ' disposed here.
                    lBitmap = New Bitmap(lStreamImage)
                End Using

            End Using

            ' The captured page becomes the background, then menus and file manager are refreshed
            ' and every layer is redrawn over it.
            Me.picImage.LoadImage(lBitmap)

            ' set form
            frmMdi.SetMenuMdi(True)
            frmMdi.RefreshFileManager()

            Me.DrawLayers(Me.picImage, True, True, True, True, True, True, True)

        Catch ex As Exception
            ' Any other failure during the update is fatal and ends the process.
            App.FatalError(New ErrorMessage(ex))
            End
        End Try

    End Sub

#End Region


End Class
