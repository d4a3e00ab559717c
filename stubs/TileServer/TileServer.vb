' Stand-in for the online map servers of MapsServers.xml, which the program may not call. It
' answers on http://127.0.0.1:<port>/ (8770 by default, the port MapsServers.xml names):
'   /<server>/{z}/{x}/{y}.png                      an XYZ tile (web mercator), drawn from z, x and y:
'                                                  a checker colour, the tile's border, "z/x/y" and
'                                                  its north-west corner in degrees
'   ...?SERVICE=WMS&REQUEST=GetCapabilities        WMS 1.3.0 capabilities: one layer ("standin")
'   ...?SERVICE=WMS&REQUEST=GetMap&BBOX=..&WIDTH=..&HEIGHT=..   a map image showing its box
'   ...?SERVICE=WMTS&REQUEST=GetCapabilities       WMTS 1.0.0 capabilities: one layer on the
'                                                  GoogleMapsCompatible matrix set
'   ...?SERVICE=WMTS&REQUEST=GetTile&TILEMATRIX=z&TILEROW=y&TILECOL=x           as an XYZ tile
' Run: mono TileServerStandIn.exe [port]

Imports System.Drawing.Imaging
Imports System.Globalization
Imports System.IO
Imports System.Net
Imports System.Text
Imports System.Text.RegularExpressions
Imports System.Threading

Public Class TileServer

    Private ReadOnly mListener As New HttpListener
    Private mThread As Thread
    Private mBase As String

    Public Sub Start(ByVal port As Integer)
        mBase = "http://127.0.0.1:" & port & "/"
        mListener.Prefixes.Add(mBase)
        mListener.Start()
        mThread = New Thread(AddressOf Serve) With {.IsBackground = True}
        mThread.Start()
    End Sub

    Public Sub [Stop]()
        mListener.Stop()
    End Sub

    Private Sub Serve()
        While mListener.IsListening
            Dim lContext As HttpListenerContext
            Try
                lContext = mListener.GetContext()
            Catch ex As HttpListenerException
                Exit While
            End Try
            Try
                Answer(lContext)
            Catch ex As Exception
                ' Any failure, such as a missing WIDTH or a malformed BBOX, gives status 500 with
                ' the bare message text, whereas a WMS or WMTS server answers with an XML
                ' exception report.
                lContext.Response.StatusCode = 500
                Dim lBytes As Byte() = Encoding.UTF8.GetBytes(ex.Message)
                lContext.Response.OutputStream.Write(lBytes, 0, lBytes.Length)
            End Try
            lContext.Response.Close()
        End While
    End Sub

    Private Sub Answer(ByVal context As HttpListenerContext)
        Dim q = context.Request.QueryString
        Dim lGet = Function(name As String) If(q(q.AllKeys.FirstOrDefault(Function(k) String.Equals(k, name, StringComparison.OrdinalIgnoreCase))), "")
        Dim lPath As String = context.Request.Url.AbsolutePath
        Dim lService As String = lGet("SERVICE").ToUpperInvariant()
        Dim lRequest As String = lGet("REQUEST").ToUpperInvariant()
        ' The server name before z/x/y is never checked, so any path ending in three numbers gets
        ' a tile, and nothing checks that x or y lie inside the 2^z grid.
        Dim lXyz As Match = Regex.Match(lPath, "/(\d+)/(\d+)/(\d+)(\.\w+)?$")

        If lRequest = "GETCAPABILITIES" AndAlso lService = "WMS" Then
            Send(context, "text/xml", Encoding.UTF8.GetBytes(WmsCapabilities(mBase.TrimEnd("/"c) & lPath)))
        ElseIf lRequest = "GETCAPABILITIES" AndAlso lService = "WMTS" Then
            Send(context, "text/xml", Encoding.UTF8.GetBytes(WmtsCapabilities(mBase.TrimEnd("/"c) & lPath)))
        ElseIf lRequest = "GETMAP" Then
            ' FORMAT, STYLES, TRANSPARENT and the axis order of the CRS are ignored. The image is
            ' always PNG, and the box values are only printed on it, never used to place anything.
            Dim lBox As Double() = lGet("BBOX").Split(","c).Select(Function(v) Double.Parse(v, CultureInfo.InvariantCulture)).ToArray()
            Send(context, "image/png", Draw(CInt(lGet("WIDTH")), CInt(lGet("HEIGHT")), Color.LightYellow,
                                                                            {lGet("LAYERS"), String.Join(", ", lBox.Select(Function(v) v.ToString("0.######", CultureInfo.InvariantCulture))), lGet("CRS") & lGet("SRS")}))
        ElseIf lRequest = "GETTILE" Then
            ' LAYER, STYLE, TILEMATRIXSET and FORMAT are ignored. Any tile matrix identifier works
            ' as long as its last colon-separated part is the zoom number.
            Send(context, "image/png", Tile(CInt(lGet("TILEMATRIX").Split(":"c).Last()), CInt(lGet("TILECOL")), CInt(lGet("TILEROW"))))
        ElseIf lXyz.Success Then
            Send(context, "image/png", Tile(CInt(lXyz.Groups(1).Value), CInt(lXyz.Groups(2).Value), CInt(lXyz.Groups(3).Value)))
        Else
            context.Response.StatusCode = 404
        End If
    End Sub

    Private Shared Sub Send(ByVal context As HttpListenerContext, ByVal contentType As String, ByVal bytes As Byte())
        context.Response.ContentType = contentType
        context.Response.ContentLength64 = bytes.Length
        context.Response.OutputStream.Write(bytes, 0, bytes.Length)
    End Sub

    ''' <summary>A 256 x 256 tile of the web mercator grid: z/x/y and its north-west corner.</summary>
    Private Shared Function Tile(ByVal z As Integer, ByVal x As Integer, ByVal y As Integer) As Byte()
        Dim n As Double = Math.Pow(2, z)
        Dim lLon As Double = x / n * 360 - 180
        Dim lLat As Double = Math.Atan(Math.Sinh(Math.PI * (1 - 2 * y / n))) * 180 / Math.PI
        Return Draw(256, 256, If((x + y) Mod 2 = 0, Color.FromArgb(220, 235, 220), Color.FromArgb(235, 225, 210)),
                                {z & "/" & x & "/" & y, lLat.ToString("0.0000", CultureInfo.InvariantCulture) & ", " & lLon.ToString("0.0000", CultureInfo.InvariantCulture)})
    End Function

    Private Shared Function Draw(ByVal width As Integer, ByVal height As Integer, ByVal back As Color, ByVal lines As String()) As Byte()
        Using lBitmap As New Bitmap(width, height), lGraphics As Graphics = Graphics.FromImage(lBitmap), lFont As New Font(FontFamily.GenericSansSerif, 10)
            lGraphics.Clear(back)
            lGraphics.DrawRectangle(Pens.Gray, 0, 0, width - 1, height - 1)
            For i As Integer = 0 To lines.Length - 1
                lGraphics.DrawString(lines(i), lFont, Brushes.Black, 6, 6 + i * 16)
            Next
            Using lStream As New MemoryStream
                lBitmap.Save(lStream, ImageFormat.Png)
                Return lStream.ToArray()
            End Using
        End Using
    End Function

    Private Shared Function WmsCapabilities(ByVal url As String) As String
        Return "<?xml version=""1.0"" encoding=""UTF-8""?>" &
            "<WMS_Capabilities version=""1.3.0"" xmlns=""http://www.opengis.net/wms"" xmlns:xlink=""http://www.w3.org/1999/xlink"">" &
            "<Service><Name>WMS</Name><Title>Local WMS stand-in</Title><Abstract>Maps drawn from their bounding box</Abstract><Fees>none</Fees><AccessConstraints>none</AccessConstraints></Service>" &
            "<Capability><Request>" &
            "<GetCapabilities><Format>text/xml</Format><DCPType><HTTP><Get><OnlineResource xlink:href=""" & url & """/></Get></HTTP></DCPType></GetCapabilities>" &
            "<GetMap><Format>image/png</Format><DCPType><HTTP><Get><OnlineResource xlink:href=""" & url & """/></Get></HTTP></DCPType></GetMap>" &
            "</Request><Exception><Format>XML</Format></Exception>" &
            "<Layer><Title>Stand-in layers</Title><CRS>EPSG:3857</CRS><CRS>EPSG:4326</CRS><CRS>CRS:84</CRS>" &
            "<EX_GeographicBoundingBox><westBoundLongitude>-180</westBoundLongitude><eastBoundLongitude>180</eastBoundLongitude><southBoundLatitude>-85</southBoundLatitude><northBoundLatitude>85</northBoundLatitude></EX_GeographicBoundingBox>" &
            "<Layer queryable=""0""><Name>standin</Name><Title>Stand-in layer</Title></Layer>" &
            "</Layer></Capability></WMS_Capabilities>"
    End Function

    Private Shared Function WmtsCapabilities(ByVal url As String) As String
        Dim lMatrices As New StringBuilder
        For z As Integer = 0 To 19
            lMatrices.Append("<TileMatrix><ows:Identifier>" & z & "</ows:Identifier><ScaleDenominator>" & (559082264.0287178 / Math.Pow(2, z)).ToString(CultureInfo.InvariantCulture) & "</ScaleDenominator>" &
                                              "<TopLeftCorner>-20037508.3427892 20037508.3427892</TopLeftCorner><TileWidth>256</TileWidth><TileHeight>256</TileHeight>" &
                                              "<MatrixWidth>" & (1 << z) & "</MatrixWidth><MatrixHeight>" & (1 << z) & "</MatrixHeight></TileMatrix>")
        Next
        Return "<?xml version=""1.0"" encoding=""UTF-8""?>" &
            "<Capabilities version=""1.0.0"" xmlns=""http://www.opengis.net/wmts/1.0"" xmlns:ows=""http://www.opengis.net/ows/1.1"" xmlns:xlink=""http://www.w3.org/1999/xlink"">" &
            "<ows:ServiceIdentification><ows:Title>Local WMTS stand-in</ows:Title><ows:Abstract>Tiles drawn from their row and column</ows:Abstract><ows:ServiceType>OGC WMTS</ows:ServiceType><ows:ServiceTypeVersion>1.0.0</ows:ServiceTypeVersion><ows:Fees>none</ows:Fees><ows:AccessConstraints>none</ows:AccessConstraints></ows:ServiceIdentification>" &
            "<Contents><Layer><ows:Title>Stand-in layer</ows:Title><ows:Identifier>standin</ows:Identifier>" &
            "<Style isDefault=""true""><ows:Identifier>default</ows:Identifier></Style><Format>image/png</Format>" &
            "<TileMatrixSetLink><TileMatrixSet>GoogleMapsCompatible</TileMatrixSet></TileMatrixSetLink>" &
            "<ResourceURL format=""image/png"" resourceType=""tile"" template=""" & url & "/standin/{TileMatrix}/{TileCol}/{TileRow}.png""/></Layer>" &
            "<TileMatrixSet><ows:Identifier>GoogleMapsCompatible</ows:Identifier><ows:SupportedCRS>urn:ogc:def:crs:EPSG::3857</ows:SupportedCRS>" & lMatrices.ToString() & "</TileMatrixSet>" &
            "</Contents></Capabilities>"
    End Function

    Public Shared Sub Main(ByVal args As String())
        Dim lPort As Integer = If(args.Length > 0, CInt(args(0)), 8770)
        Dim lServer As New TileServer
        lServer.Start(lPort)
        Console.WriteLine("Tile server stand-in on http://127.0.0.1:" & lPort & "/ (Ctrl+C ends it)")
        Thread.Sleep(Timeout.Infinite)
    End Sub

End Class
