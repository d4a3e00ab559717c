' Stand-in for the Overpass API server (GET /api/interpreter?data=<Overpass QL>), which the program
' asks for OpenStreetMap nodes, ways and relations inside the map's bounds. It answers each query
' from an OSM XML file: every "node|way|relation|nwr[key=value]...(south,west,north,east)" statement
' of the query selects the elements of the file that carry those tags and lie in the box (a way by
' any of its nodes, a relation by any member); a recurse-down (">") adds the nodes of the selected
' ways and the members of the selected relations. The answer is OSM XML, in the file's order.
' Run: mono OverpassStandIn.exe <file.osm> [port] (8767 by default, the program's OverpassUrl setting).

Imports System.Globalization
Imports System.Net
Imports System.Text
Imports System.Text.RegularExpressions
Imports System.Threading
Imports System.Xml.Linq

''' <summary>
''' Answers each Overpass QL query from one OSM XML file that is loaded once, with a background
''' thread serving the HTTP requests; unlike the real server, it reads only bounding-box statements.
''' </summary>
Public Class OverpassServer

    Private ReadOnly mListener As New HttpListener
    Private ReadOnly mOsm As XDocument
    Private mThread As Thread

    Public Sub New(ByVal osmFile As String)
        mOsm = XDocument.Load(osmFile)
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
            Dim answer As String
            Try
                Dim query As String = ctx.Request.QueryString("data")
                If ctx.Request.Url.AbsolutePath <> "/api/interpreter" OrElse String.IsNullOrEmpty(query) Then
                    status = 400
                    answer = "Error: the query is missing (data=...)."
                Else
                    answer = Reply(query)
                End If
            Catch ex As Exception
                status = 400
                answer = "Error: " & ex.Message
            End Try
            Dim bytes As Byte() = Encoding.UTF8.GetBytes(answer)
            ctx.Response.StatusCode = status
            ctx.Response.ContentType = If(status = 200, "application/osm3s+xml", "text/plain")
            ctx.Response.OutputStream.Write(bytes, 0, bytes.Length)
            ctx.Response.Close()
        End While
    End Sub

    ''' <summary>The OSM XML answer to one Overpass QL query.</summary>
    Friend Function Reply(ByVal query As String) As String
        Dim root As XElement = mOsm.Root
        Dim nodes As Dictionary(Of String, XElement) = root.Elements("node").ToDictionary(Function(n) n.@id)
        Dim ways As Dictionary(Of String, XElement) = root.Elements("way").ToDictionary(Function(w) w.@id)
        Dim selected As New HashSet(Of XElement)
        ' Only statements that end in a (south,west,north,east) box are read. Anything else in the
        ' query is ignored, such as [out:json], unions or output statements, although the real
        ' Overpass API honours it. So the answer is always OSM XML.
        Dim statements As MatchCollection = Regex.Matches(query, "\b(node|way|relation|rel|nwr)((?:\[[^\]]*\])*)\(\s*([-\d.]+)\s*,\s*([-\d.]+)\s*,\s*([-\d.]+)\s*,\s*([-\d.]+)\s*\)")
        If statements.Count = 0 Then Throw New ArgumentException("no statement with a bounding box in the query")
        For Each st As Match In statements
            Dim s As Double = Num(st.Groups(3).Value), w As Double = Num(st.Groups(4).Value), n As Double = Num(st.Groups(5).Value), e As Double = Num(st.Groups(6).Value)
            Dim filters As MatchCollection = Regex.Matches(st.Groups(2).Value, "\[\s*""?([^=!\]""]+)""?\s*(?:(!?=)\s*""?([^\]""]*)""?)?\s*\]")
            Dim inBox As Func(Of XElement, Boolean) =
                Function(nd) nd IsNot Nothing AndAlso Num(nd.@lat) >= s AndAlso Num(nd.@lat) <= n AndAlso Num(nd.@lon) >= w AndAlso Num(nd.@lon) <= e
            Dim wayInBox As Func(Of XElement, Boolean) =
                Function(wy) wy IsNot Nothing AndAlso wy.Elements("nd").Any(Function(r) inBox(Lookup(nodes, r.@ref)))
            Dim kinds As String() = If(st.Groups(1).Value = "nwr", {"node", "way", "relation"}, {If(st.Groups(1).Value = "rel", "relation", st.Groups(1).Value)})
            For Each el As XElement In root.Elements().Where(Function(x) kinds.Contains(x.Name.LocalName))
                If Not filters.Cast(Of Match)().All(Function(f) HasTag(el, f)) Then Continue For
                Dim found As Boolean
                Select Case el.Name.LocalName
                    Case "node" : found = inBox(el)
                    Case "way" : found = wayInBox(el)
                    Case Else
                        found = el.Elements("member").Any(Function(m) (m.@type = "node" AndAlso inBox(Lookup(nodes, m.@ref))) OrElse (m.@type = "way" AndAlso wayInBox(Lookup(ways, m.@ref))))
                End Select
                If found Then selected.Add(el)
            Next
        Next
        ' Any ">" in the query text starts the recurse-down, even one inside a tag value, unlike
        ' the real server, which recurses only at a ">" statement.
        If query.Contains(">") Then
            For Each el As XElement In selected.ToList()
                For Each m As XElement In el.Elements("member")
                    Dim member As XElement = If(m.@type = "node", Lookup(nodes, m.@ref), If(m.@type = "way", Lookup(ways, m.@ref), Nothing))
                    If member IsNot Nothing Then selected.Add(member)
                Next
            Next
            For Each wy As XElement In selected.Where(Function(x) x.Name.LocalName = "way").ToList()
                For Each r As XElement In wy.Elements("nd")
                    Dim nd As XElement = Lookup(nodes, r.@ref)
                    If nd IsNot Nothing Then selected.Add(nd)
                Next
            Next
        End If
        Dim result As New XElement("osm", New XAttribute("version", "0.6"), New XAttribute("generator", "Overpass stand-in"),
                                                              New XElement("note", "The data included in this document is from a local OSM file."))
        For Each kind As String In {"node", "way", "relation"}
            result.Add(root.Elements(kind).Where(Function(x) selected.Contains(x)))
        Next
        Return New XDeclaration("1.0", "UTF-8", Nothing).ToString() & vbLf & result.ToString()
    End Function

    Private Shared Function HasTag(ByVal el As XElement, ByVal filter As Match) As Boolean
        Dim tag As XElement = el.Elements("tag").FirstOrDefault(Function(t) t.@k = filter.Groups(1).Value.Trim())
        If Not filter.Groups(2).Success Then Return tag IsNot Nothing
        If filter.Groups(2).Value = "!=" Then Return tag Is Nothing OrElse tag.@v <> filter.Groups(3).Value
        Return tag IsNot Nothing AndAlso tag.@v = filter.Groups(3).Value
    End Function

    Private Shared Function Lookup(ByVal dict As Dictionary(Of String, XElement), ByVal id As String) As XElement
        Dim el As XElement = Nothing
        dict.TryGetValue(id, el)
        Return el
    End Function

    Private Shared Function Num(ByVal text As String) As Double
        Return Double.Parse(text, CultureInfo.InvariantCulture)
    End Function

End Class

Module Program

    Sub Main(ByVal args As String())
        If args.Length = 0 Then
            Console.WriteLine("usage: OverpassStandIn.exe <file.osm> [port]")
            Return
        End If
        Dim server As New OverpassServer(args(0))
        Dim port As Integer = If(args.Length > 1, CInt(args(1)), 8767)
        server.Start(port)
        Console.WriteLine("Overpass stand-in listening on 127.0.0.1:" & port & ", answering from " & args(0))
        Thread.Sleep(Timeout.Infinite)
    End Sub

End Module
