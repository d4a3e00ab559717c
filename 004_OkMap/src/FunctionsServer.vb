Imports Cartography
Imports Cartography.FunctionsCoord
Imports Newtonsoft.Json.Linq

''' <summary>
''' Position sharing between OkMap instances, over TCP (Talker to Listener) or through the web
''' server (TalkerApi posts to host/api/OkMap/PostRecipient/id, ListenerApi polls
''' host/api/OkMap/GetRecipient/id). Both carry the same text: one record a line, fields split by
''' ";" (see RemoteDataType). The receiver keeps the last position of each remote device in
''' gRemoteData and appends what it receives to its debug file, which loads back as GPS data
''' (FunctionsGpx.ConvertOkMapLogToGpx).
''' </summary>
Friend Module FunctionsServer

    ''' <summary>
    ''' The last position record ("T") received from each remote device, one entry per Id in the
    ''' order the devices were first heard. Nothing until a record arrives.
    ''' </summary>
    Friend gRemoteData As RemoteDataType()

    ''' <summary>
    ''' One record of a remote device. Fields, split by ";":
    ''' T;Id;Lat;Lon;Time;AltSea;Speed;Course;HeadingT;HeadingM;NewSegment;TrackWidth;TrackColor
    ''' W;Id;Lat;Lon;Time;AltSea;Name;Comment;Description;Source;Link;Symbol;Type;PosBitmap;
    '''   ProxCircleWidthMeters;ProxCircleFillColor;ProxCircleFillOpacity;ImageName;ImageBase64String;
    '''   ImageDirection;ImageDirectionRef
    ''' Latitude and longitude in degrees in the NMEA datum, time in UTC (ISO 8601), speed in km/h,
    ''' course and headings in degrees, colours as ARGB integers, numbers with "." as decimal
    ''' separator; text fields are URI-escaped so that they hold no ";" and no line break. An empty
    ''' field is a value not sent: Double.MinValue, Date.MinValue, -1 (widths, opacity),
    ''' Integer.MinValue (colours) or "".
    ''' </summary>
    Friend Class RemoteDataType
        Friend RecordType As String = "T"
        Friend Id As String = ""
        Friend GeoCoordRad As GeoCoordRad
        Friend Time As Date
        Friend AltSea As Double = Double.MinValue
        Friend Speed As Double = Double.MinValue
        Friend Course As Double = Double.MinValue
        Friend HeadingT As Double = Double.MinValue
        Friend HeadingM As Double = Double.MinValue
        Friend NewSegment As Boolean
        Friend TrackWidth As Decimal = -1
        Friend TrackColor As Integer = Integer.MinValue
        Friend Name As String = ""
        Friend Comment As String = ""
        Friend Description As String = ""
        Friend Source As String = ""
        Friend Link As String = ""
        Friend Symbol As String = ""
        Friend Type As String = ""
        Friend PosBitmap As String = ""
        Friend ProxCircleWidthMeters As Decimal = -1
        Friend ProxCircleFillColor As Integer = Integer.MinValue
        Friend ProxCircleFillOpacity As Decimal = -1
        Friend ImageName As String = ""
        Friend ImageBase64String As String = ""
        Friend ImageDirection As Double = Double.MinValue
        Friend ImageDirectionRef As String = ""

        Friend Sub New()
        End Sub

        ''' <summary>
        ''' Reads the fields of one line. Throws when the line is no record: an unknown type, fewer
        ''' fields than its type has, no Id, or a latitude or longitude that is not a number.
        ''' </summary>
        Friend Sub New(ByVal parts As String())
            RecordType = parts(0).Trim
            Dim lCount As Integer = If(RecordType = "T", 13, If(RecordType = "W", 21, -1))
            If lCount = -1 OrElse parts.Length < lCount Then Throw New FormatException(String.Join(";", parts))
            Id = Text(parts(1))
            If Id = "" Then Throw New FormatException(String.Join(";", parts))
            GeoCoordRad = New GeoCoordRad(Functions.DegToRad(Number(parts(3), Double.NaN)), Functions.DegToRad(Number(parts(2), Double.NaN)), 0)
            If Double.IsNaN(GeoCoordRad.Latitude) OrElse Double.IsNaN(GeoCoordRad.Longitude) Then Throw New FormatException(String.Join(";", parts))
            If parts(4) <> "" Then Time = Date.Parse(parts(4), gAppUSCultureInfo, Globalization.DateTimeStyles.AdjustToUniversal Or Globalization.DateTimeStyles.AssumeUniversal)
            AltSea = Number(parts(5), Double.MinValue)
            If RecordType = "T" Then
                Speed = Number(parts(6), Double.MinValue)
                Course = Number(parts(7), Double.MinValue)
                HeadingT = Number(parts(8), Double.MinValue)
                HeadingM = Number(parts(9), Double.MinValue)
                NewSegment = parts(10) = "1"
                TrackWidth = CDec(Number(parts(11), -1))
                TrackColor = CInt(Number(parts(12), Integer.MinValue))
            Else
                Name = Text(parts(6))
                Comment = Text(parts(7))
                Description = Text(parts(8))
                Source = Text(parts(9))
                Link = Text(parts(10))
                Symbol = Text(parts(11))
                Type = Text(parts(12))
                PosBitmap = Text(parts(13))
                ProxCircleWidthMeters = CDec(Number(parts(14), -1))
                ProxCircleFillColor = CInt(Number(parts(15), Integer.MinValue))
                ProxCircleFillOpacity = CDec(Number(parts(16), -1))
                ImageName = Text(parts(17))
                ImageBase64String = parts(18)
                ImageDirection = Number(parts(19), Double.MinValue)
                ImageDirectionRef = Text(parts(20))
            End If
        End Sub

        ''' <summary>The record as one line (no line break), as New reads it back.</summary>
        Friend Function ToLine() As String
            Dim l As New List(Of String) From {RecordType, Uri.EscapeDataString(Id),
                Field(Functions.RadToDeg(GeoCoordRad.Latitude), Double.MinValue), Field(Functions.RadToDeg(GeoCoordRad.Longitude), Double.MinValue),
                If(Time = Date.MinValue, "", Time.ToUniversalTime.ToString("yyyy-MM-ddTHH:mm:ss.fffZ", gAppUSCultureInfo)),
                Field(AltSea, Double.MinValue)}
            If RecordType = "T" Then
                l.AddRange({Field(Speed, Double.MinValue), Field(Course, Double.MinValue), Field(HeadingT, Double.MinValue), Field(HeadingM, Double.MinValue),
                            If(NewSegment, "1", "0"), Field(TrackWidth, -1), Field(TrackColor, Integer.MinValue)})
            Else
                For Each s As String In {Name, Comment, Description, Source, Link, Symbol, Type, PosBitmap}
                    l.Add(Uri.EscapeDataString(If(s, "")))
                Next
                l.AddRange({Field(ProxCircleWidthMeters, -1), Field(ProxCircleFillColor, Integer.MinValue), Field(ProxCircleFillOpacity, -1),
                            Uri.EscapeDataString(If(ImageName, "")), If(ImageBase64String, ""), Field(ImageDirection, Double.MinValue), Uri.EscapeDataString(If(ImageDirectionRef, ""))})
            End If
            Return String.Join(";", l)
        End Function

        Private Shared Function Text(ByVal s As String) As String
            Return Uri.UnescapeDataString(s.Trim)
        End Function

        Private Shared Function Number(ByVal s As String, ByVal lNone As Double) As Double
            If s.Trim = "" Then Return lNone
            Return Double.Parse(s, Globalization.NumberStyles.Float, gAppUSCultureInfo)
        End Function

        Private Shared Function Field(ByVal d As Double, ByVal lNone As Double) As String
            Return If(d = lNone, "", d.ToString("R", gAppUSCultureInfo))
        End Function
    End Class

    Friend Function GetEncodingListener() As Text.Encoding
        Return Text.Encoding.GetEncoding(gPreferences.listener.encoding)
    End Function

    Friend Function GetEncodingTalker() As Text.Encoding
        Return Text.Encoding.GetEncoding(gPreferences.talker.encoding)
    End Function

    ''' <summary>
    ''' Reads the records of a received text, one a line; lines that are no record are skipped.
    ''' Each position record replaces the entry of its device in gRemoteData (or adds one). Returns
    ''' the records read, in order.
    ''' </summary>
    Friend Function ReceiveRemoteData(ByVal lText As String) As List(Of RemoteDataType)
        Dim lRecords As New List(Of RemoteDataType)
        For Each lRow As String In If(lText, "").Split(ControlChars.Lf)
            lRow = lRow.Replace(vbCr, "")
            If lRow = "" Then Continue For
            Try
                lRecords.Add(New RemoteDataType(lRow.Split(";"c)))
            Catch ex As Exception
            End Try
        Next
        Dim lDevices As New List(Of RemoteDataType)
        If Not IsNothing(gRemoteData) Then lDevices.AddRange(gRemoteData)
        For Each lRecord As RemoteDataType In lRecords
            If lRecord.RecordType <> "T" Then Continue For
            Dim i As Integer = lDevices.FindIndex(Function(d) d.Id = lRecord.Id)
            If i = -1 Then lDevices.Add(lRecord) Else lDevices(i) = lRecord
        Next
        If lDevices.Count > 0 Then gRemoteData = lDevices.ToArray
        Return lRecords
    End Function

    ''' <summary>The body TalkerApi posts for one recipient: {"idSender":..., "data":...}.</summary>
    Friend Function GetWebRemoteData(ByVal lIdSender As String, ByVal lText As String) As String
        Return New JObject(New JProperty("idSender", lIdSender), New JProperty("data", lText)).ToString(Newtonsoft.Json.Formatting.None)
    End Function

    ''' <summary>
    ''' The text of a GetRecipient answer, a JSON array of the posted bodies: their "data" joined
    ''' by line breaks.
    ''' </summary>
    Friend Function ReadWebRemoteData(ByVal lJson As String) As String
        Dim lTexts As New List(Of String)
        For Each lItem As JToken In JArray.Parse(lJson)
            If lItem.Type = JTokenType.Object AndAlso lItem("data") IsNot Nothing Then lTexts.Add(CStr(lItem("data")))
        Next
        Return String.Join(vbLf, lTexts)
    End Function

    ''' <summary>Appends a text to a debug file; an empty file name writes nothing.</summary>
    Friend Sub AppendDebugFile(ByVal lFile As String, ByVal lText As String)
        If lFile = "" OrElse lText = "" Then Exit Sub
        IO.File.AppendAllText(lFile, lText.TrimEnd(vbCr, vbLf) & vbCrLf)
    End Sub

End Module
