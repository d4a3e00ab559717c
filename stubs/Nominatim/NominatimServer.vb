' Stand-in for the OpenStreetMap Nominatim server, which FunctionsGeo.Geocoding and InverseGeocoding
' ask (GET /search.php?format=xml&q=<text> and /reverse.php?format=xml&lat=<lat>&lon=<lon>). It
' answers from an OSM XML file, whose named places are its nodes, ways and relations with a name tag
' (a way at the mean of its nodes, a relation at the mean of its members). Search answers every
' named place whose name holds the text asked (any case) as a <place> of <searchresults>, empty when
' none does; reverse answers the nearest named place to the point as the <result> of
' <reversegeocode>, its text the place's name, or an <error> when the file names no place.
' Run: mono NominatimStandIn.exe <file.osm> [port] (8771 by default, the library's GeocodingUrl and
' InverseGeocodingUrl settings).

Public Class NominatimServer

    Private ReadOnly mListener As New HttpListener
    Private ReadOnly mPlaces As New List(Of XElement)
    Private mThread As Thread

    Public Sub New(ByVal osmFile As String)
        Dim root As XElement = XDocument.Load(osmFile).Root
        Dim nodes As Dictionary(Of String, XElement) = root.Elements("node").ToDictionary(Function(n) n.@id)
        Dim ways As Dictionary(Of String, XElement) = root.Elements("way").ToDictionary(Function(w) w.@id)
        Dim points As New Dictionary(Of String, Double())
        For Each el As XElement In root.Elements()
            Dim pts As New List(Of Double())
            Select Case el.Name.LocalName
                Case "node" : pts.Add({Num(el.@lat), Num(el.@lon)})
                Case "way" : pts.AddRange(WayPoints(el, nodes))
                Case "relation"
                    For Each m As XElement In el.Elements("member")
                        If m.@type = "node" AndAlso nodes.ContainsKey(m.@ref) Then pts.Add({Num(nodes(m.@ref).@lat), Num(nodes(m.@ref).@lon)})
                        If m.@type = "way" AndAlso ways.ContainsKey(m.@ref) Then pts.AddRange(WayPoints(ways(m.@ref), nodes))
                    Next
                Case Else : Continue For
            End Select
            Dim name As XElement = el.Elements("tag").FirstOrDefault(Function(t) t.@k = "name")
            If name Is Nothing OrElse pts.Count = 0 Then Continue For
            mPlaces.Add(New XElement("place", New XAttribute("osm_type", el.Name.LocalName), New XAttribute("osm_id", el.@id),
                                     New XAttribute("lat", Fmt(pts.Average(Function(p) p(0)))), New XAttribute("lon", Fmt(pts.Average(Function(p) p(1)))),
                                     New XAttribute("display_name", name.@v)))
        Next
    End Sub

    Public Sub Start(ByVal port As Integer)
        mListener.Prefixes.Add("http://127.0.0.1:" & port & "/")
        mListener.Start()
        mThread = New Thread(AddressOf Serve) With {.IsBackground = True}
        mThread.Start()
    End Sub

    Public Sub [Stop]()
        mListener.Close()
    End Sub

    Private Sub Serve()
        While mListener.IsListening
            Dim ctx As HttpListenerContext
            Try
                ctx = mListener.GetContext()
            Catch ex As Exception
                Exit While
            End Try
            Dim status As Integer = 200
            Dim answer As XElement
            Try
                Dim q As Specialized.NameValueCollection = ctx.Request.QueryString
                Select Case ctx.Request.Url.AbsolutePath
                    Case "/search.php" : answer = Search(If(q("q"), ""))
                    Case "/reverse.php" : answer = Reverse(Num(q("lat")), Num(q("lon")))
                    Case Else : Throw New ArgumentException("unknown path " & ctx.Request.Url.AbsolutePath)
                End Select
            Catch ex As Exception
                status = 400
                answer = New XElement("error", ex.Message)
            End Try
            Dim bytes As Byte() = Encoding.UTF8.GetBytes(New XDeclaration("1.0", "UTF-8", Nothing).ToString() & vbLf & answer.ToString(SaveOptions.DisableFormatting))
            ctx.Response.StatusCode = status
            ctx.Response.ContentType = "text/xml; charset=UTF-8"
            ctx.Response.OutputStream.Write(bytes, 0, bytes.Length)
            ctx.Response.Close()
        End While
    End Sub

    ''' <summary>The named places whose name holds the text.</summary>
    Friend Function Search(ByVal text As String) As XElement
        Return New XElement("searchresults", New XAttribute("querystring", text),
                            mPlaces.Where(Function(p) p.@display_name.IndexOf(text.Trim(), StringComparison.OrdinalIgnoreCase) >= 0).Select(Function(p) New XElement(p)))
    End Function

    ''' <summary>The named place nearest to the point (distances on the plane of degrees, longitude scaled by the cosine of the latitude).</summary>
    Friend Function Reverse(ByVal lat As Double, ByVal lon As Double) As XElement
        Dim result As New XElement("reversegeocode", New XAttribute("querystring", "lat=" & Fmt(lat) & "&lon=" & Fmt(lon)))
        If mPlaces.Count = 0 Then
            result.Add(New XElement("error", "Unable to geocode"))
            Return result
        End If
        Dim k As Double = Math.Cos(lat * Math.PI / 180)
        Dim nearest As XElement = mPlaces.OrderBy(Function(p) (Num(p.@lat) - lat) ^ 2 + ((Num(p.@lon) - lon) * k) ^ 2).First()
        result.Add(New XElement("result", New XAttribute("osm_type", nearest.@osm_type), New XAttribute("osm_id", nearest.@osm_id),
                                New XAttribute("lat", nearest.@lat), New XAttribute("lon", nearest.@lon), nearest.@display_name))
        Return result
    End Function

    Private Shared Function WayPoints(ByVal way As XElement, ByVal nodes As Dictionary(Of String, XElement)) As IEnumerable(Of Double())
        Return way.Elements("nd").Where(Function(r) nodes.ContainsKey(r.@ref)).Select(Function(r) New Double() {Num(nodes(r.@ref).@lat), Num(nodes(r.@ref).@lon)}).ToList()
    End Function

    Private Shared Function Num(ByVal text As String) As Double
        Return Double.Parse(text, CultureInfo.InvariantCulture)
    End Function

    Private Shared Function Fmt(ByVal value As Double) As String
        Return value.ToString("0.0######", CultureInfo.InvariantCulture)
    End Function

End Class

Module Program

    Sub Main(ByVal args As String())
        If args.Length = 0 Then
            Console.WriteLine("usage: NominatimStandIn.exe <file.osm> [port]")
            Return
        End If
        Dim server As New NominatimServer(args(0))
        Dim port As Integer = If(args.Length > 1, CInt(args(1)), 8771)
        server.Start(port)
        Console.WriteLine("Nominatim stand-in listening on 127.0.0.1:" & port & ", answering from " & args(0))
        Thread.Sleep(Timeout.Infinite)
    End Sub

End Module
