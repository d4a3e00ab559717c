' Stand-in for the openrouteservice directions server (POST /v2/directions/{profile} with
' {"coordinates":[[lon,lat],...]}), the routing service FunctionsGeo.Autorouting calls. It routes
' along the straight legs between the posted points and answers in the service's JSON: one route
' with the encoded polyline of the points, one segment per leg with its steps, the summary and the
' metadata. Distances are great-circle metres; durations come from a fixed speed per profile.
' Run: mono RoutingStandIn.exe [port] (8766 by default, the program's RoutingUrl setting).

Imports System.IO
Imports System.Net
Imports System.Text
Imports System.Threading
Imports Newtonsoft.Json.Linq

Public Class RoutingServer

    Private ReadOnly mListener As New HttpListener
    Private mThread As Thread

    ' Metres per second for each profile the program asks for.
    Private Shared ReadOnly mSpeeds As New Dictionary(Of String, Double) From {
        {"driving-car", 50 / 3.6}, {"driving-hgv", 40 / 3.6}, {"cycling-regular", 15 / 3.6}, {"cycling-road", 22 / 3.6},
        {"cycling-mountain", 12 / 3.6}, {"cycling-electric", 20 / 3.6}, {"foot-walking", 5 / 3.6}, {"foot-hiking", 4 / 3.6},
        {"wheelchair", 3 / 3.6}}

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
                Dim parts As String() = ctx.Request.Url.AbsolutePath.Trim("/"c).Split("/"c)
                Dim body As String
                Using reader As New StreamReader(ctx.Request.InputStream, Encoding.UTF8)
                    body = reader.ReadToEnd()
                End Using
                ' Only POST to exactly /v2/directions/{profile} is served. The public
                ' openrouteservice API also takes a GET with start and end parameters, and POSTs
                ' ending in /json or /geojson, which get 404 here. It also asks for an API key,
                ' which is never checked here.
                If ctx.Request.HttpMethod <> "POST" OrElse parts.Length <> 3 OrElse parts(0) <> "v2" OrElse parts(1) <> "directions" Then
                    status = 404
                    answer = ErrorAnswer(404, "Not found")
                ElseIf Not mSpeeds.ContainsKey(parts(2)) Then
                    status = 400
                    answer = ErrorAnswer(2003, "Parameter 'profile' has incorrect value of '" & parts(2) & "'.")
                Else
                    answer = Route(parts(2), body)
                End If
            Catch ex As Exception
                status = 400
                answer = ErrorAnswer(2000, ex.Message)
            End Try
            Dim bytes As Byte() = Encoding.UTF8.GetBytes(answer)
            ctx.Response.StatusCode = status
            ctx.Response.ContentType = "application/json"
            ctx.Response.OutputStream.Write(bytes, 0, bytes.Length)
            ctx.Response.Close()
        End While
    End Sub

    Private Shared Function ErrorAnswer(ByVal code As Integer, ByVal message As String) As String
        Return New JObject(New JProperty("error", New JObject(New JProperty("code", code), New JProperty("message", message)))).ToString()
    End Function

    ''' <summary>The answer for the posted body: the route through the given points, in order.</summary>
    Friend Shared Function Route(ByVal profile As String, ByVal body As String) As String
        ' Only the coordinates key of the body is read. Options the public service honours, such
        ' as units, language or instructions, are ignored here, so distances are always in metres
        ' and every leg gets two English steps.
        Dim coords As JArray = CType(JObject.Parse(body)("coordinates"), JArray)
        If coords Is Nothing OrElse coords.Count < 2 Then Throw New ArgumentException("At least two coordinates are needed.")
        Dim lon As New List(Of Double), lat As New List(Of Double)
        For Each c As JArray In coords
            lon.Add(CDbl(c(0))) : lat.Add(CDbl(c(1)))
        Next
        Dim speed As Double = mSpeeds(profile)
        Dim segments As New JArray
        Dim total As Double = 0
        For i As Integer = 0 To lon.Count - 2
            Dim dist As Double = Distance(lon(i), lat(i), lon(i + 1), lat(i + 1))
            total += dist
            Dim steps As New JArray(
                StepJson(dist, dist / speed, If(i = 0, 11, 6), "Head to point " & (i + 2), i, i + 1),
                StepJson(0, 0, If(i = lon.Count - 2, 10, 12), If(i = lon.Count - 2, "Arrive at your destination", "Arrive at point " & (i + 2)), i + 1, i + 1))
            segments.Add(New JObject(New JProperty("distance", Math.Round(dist, 1)), New JProperty("duration", Math.Round(dist / speed, 1)), New JProperty("steps", steps)))
        Next
        Dim bbox As New JArray(lon.Min(), lat.Min(), lon.Max(), lat.Max())
        Dim summary As New JObject(New JProperty("distance", Math.Round(total, 1)), New JProperty("duration", Math.Round(total / speed, 1)))
        Dim routeJson As New JObject(
            New JProperty("summary", summary), New JProperty("segments", segments), New JProperty("bbox", bbox),
            New JProperty("geometry", EncodePolyline(lat, lon)), New JProperty("way_points", New JArray(Enumerable.Range(0, lon.Count))))
        Dim query As New JObject(New JProperty("coordinates", coords), New JProperty("profile", profile), New JProperty("format", "json"))
        Dim metadata As New JObject(
            New JProperty("attribution", "Routing stand-in (straight legs)"), New JProperty("service", "routing"),
            New JProperty("timestamp", CLng((DateTime.UtcNow - New DateTime(1970, 1, 1)).TotalMilliseconds)), New JProperty("query", query),
            New JProperty("engine", New JObject(New JProperty("version", "stand-in"), New JProperty("build_date", ""), New JProperty("graph_date", ""))))
        Return New JObject(New JProperty("bbox", bbox), New JProperty("routes", New JArray(routeJson)), New JProperty("metadata", metadata)).ToString()
    End Function

    Private Shared Function StepJson(ByVal dist As Double, ByVal dur As Double, ByVal type As Integer, ByVal instruction As String, ByVal fromIndex As Integer, ByVal toIndex As Integer) As JObject
        Return New JObject(New JProperty("distance", Math.Round(dist, 1)), New JProperty("duration", Math.Round(dur, 1)), New JProperty("type", type),
                                              New JProperty("instruction", instruction), New JProperty("name", "-"), New JProperty("way_points", New JArray(fromIndex, toIndex)))
    End Function

    ''' <summary>Great-circle distance in metres on a sphere of the mean earth radius.</summary>
    Private Shared Function Distance(ByVal lon1 As Double, ByVal lat1 As Double, ByVal lon2 As Double, ByVal lat2 As Double) As Double
        Dim r As Double = Math.PI / 180
        Dim a As Double = Math.Sin((lat2 - lat1) * r / 2) ^ 2 + Math.Cos(lat1 * r) * Math.Cos(lat2 * r) * Math.Sin((lon2 - lon1) * r / 2) ^ 2
        Return 2 * 6371008.8 * Math.Asin(Math.Sqrt(a))
    End Function

    ''' <summary>Encoded polyline (five decimals, latitude then longitude, each a delta from the previous point).</summary>
    Private Shared Function EncodePolyline(ByVal lat As List(Of Double), ByVal lon As List(Of Double)) As String
        Dim sb As New StringBuilder
        Dim prevLat As Integer = 0, prevLon As Integer = 0
        For i As Integer = 0 To lat.Count - 1
            Dim iLat As Integer = CInt(Math.Round(lat(i) * 100000)), iLon As Integer = CInt(Math.Round(lon(i) * 100000))
            EncodeValue(iLat - prevLat, sb) : EncodeValue(iLon - prevLon, sb)
            prevLat = iLat : prevLon = iLon
        Next
        Return sb.ToString()
    End Function

    Private Shared Sub EncodeValue(ByVal value As Integer, ByVal sb As StringBuilder)
        Dim v As Integer = If(value < 0, Not (value << 1), value << 1)
        While v >= &H20
            sb.Append(ChrW((&H20 Or (v And &H1F)) + 63))
            v >>= 5
        End While
        sb.Append(ChrW(v + 63))
    End Sub

End Class

Module Program

    Sub Main(ByVal args As String())
        Dim server As New RoutingServer
        server.Start(If(args.Length > 0, CInt(args(0)), 8766))
        Console.WriteLine("Routing stand-in listening on 127.0.0.1:" & If(args.Length > 0, args(0), "8766"))
        Thread.Sleep(Timeout.Infinite)
    End Sub

End Module
