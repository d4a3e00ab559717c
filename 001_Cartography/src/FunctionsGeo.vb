' Wraps web lookups for maps: forward geocoding of a place name to coordinates, reverse geocoding
' of coordinates to a place name, and routing between a list of points, all built from URL
' templates held in application settings. Each call fills placeholder tokens in its template,
' fetches through the project's HttpClient wrapper and maps the reply onto small result classes.
' The two geocoding functions parse XML and report every failure through an ErrorText field
' instead of throwing. Autorouting posts JSON and returns one of two deserialized shapes.
' DecodePolyline turns an encoded route string into latitude/longitude pairs.
Imports Newtonsoft.Json
Imports Newtonsoft.Json.Linq

Public Module FunctionsGeo

    ''' <summary>
    ''' Read once, when the module is first used, so changes to the settings afterwards are not
    ''' picked up by these fields.
    ''' </summary>
    Friend ReadOnly cUrlGeocoding As String = My.Settings.GeocodingUrl
    Friend ReadOnly cUrlInverseGeocoding As String = My.Settings.InverseGeocodingUrl
    Friend ReadOnly cUrlRoutingTrack As String = My.Settings.RoutingUrl
    Friend Const cNominatimReferer As String = ""
    Friend Const cNominatimUserAgent As String = "Mozilla/5.0 (Windows NT 10.0; WOW64)"
    Friend Const cOpenRouteServiceContentType As String = "application/json"
    Friend Const cOpenRouteServiceAccept As String = "application/json"

    ''' <summary>
    ''' Result of Geocoding. When ErrorText is set, Longitude and Latitude are left at 0, so callers
    ''' must test ErrorText before using the coordinates.
    ''' </summary>
    Public Class GeocodingOutput

        Public ErrorText As String
        Public Longitude As Double
        Public Latitude As Double

    End Class

    ''' <summary>
    ''' Never throws for network or reply problems. Fetch failures and parse failures are caught
    ''' separately, and either one returns early with the exception message in ErrorText.
    ''' </summary>
    Public Function Geocoding(ByVal PlaceText As String, Optional ByVal ProxyHost As String = "", Optional ByVal ProxyPort As Integer = 0,
                               Optional ByVal ProxyUserName As String = "", Optional ByVal ProxyPassword As String = "") As GeocodingOutput

        Dim oOutputData As GeocodingOutput = New GeocodingOutput

        ' A Nothing PlaceText becomes an empty string before escaping, so the replacement never
        ' receives Nothing. @LANG@ takes the installed UI culture name, so the reply language
        ' follows the machine, not the current thread.
        Dim textUrl As String = cUrlGeocoding.Replace("@ADDR@", Uri.EscapeDataString(If(PlaceText, ""))).Replace("@LANG@", Globalization.CultureInfo.InstalledUICulture.Name)

        Dim oXMLDocument As Xml.XmlDocument

        Try

            Dim oHttpClient As HttpClient = New HttpClient(ProxyHost, ProxyPort, ProxyUserName, ProxyPassword, 30000, "", cNominatimUserAgent, "", "", "")
            oXMLDocument = oHttpClient.GetPageXml(textUrl)

        Catch ex As Exception

            oOutputData.ErrorText = ex.Message
            Return oOutputData

        End Try

        Try

            ' If the reply has no searchresults root, the indexer yields Nothing and the resulting
            ' exception is reported through the second Catch.
            If Not oXMLDocument("searchresults").HasChildNodes Then

                oOutputData.ErrorText = My.Resources.Messages.UnknownPlace
                Return oOutputData

            End If

            If Not IsNothing(oXMLDocument.SelectSingleNode("searchresults/place[@lon]")) AndAlso Not IsNothing(oXMLDocument.SelectSingleNode("searchresults/place[@lat]")) Then

                ' Values are parsed with the US number format so a decimal point is read correctly
                ' on machines whose culture uses a comma. The indexer takes the first place
                ' element.
                oOutputData.Longitude = Double.Parse(oXMLDocument("searchresults")("place").Attributes("lon").InnerText, App.gAppUSCultureInfo.NumberFormat)
                oOutputData.Latitude = Double.Parse(oXMLDocument("searchresults")("place").Attributes("lat").InnerText, App.gAppUSCultureInfo.NumberFormat)

            Else

                oOutputData.ErrorText = My.Resources.Messages.CannotGetCoordinates
                Return oOutputData

            End If

        Catch ex As Exception

            oOutputData.ErrorText = ex.Message
            Return oOutputData

        End Try

        Return oOutputData

    End Function

    Public Class InverseGeocodingOutput

        Public ErrorText As String
        Public PlaceText As String

    End Class

    ''' <summary>
    ''' Follows the same two-stage error handling as Geocoding: a failure while fetching and a
    ''' failure while reading the reply are both returned in ErrorText.
    ''' </summary>
    Public Function InverseGeocoding(ByVal Longitude As Double, ByVal Latitude As Double, Optional ByVal ProxyHost As String = "", Optional ByVal ProxyPort As Integer = 0,
                                     Optional ByVal ProxyUserName As String = "", Optional ByVal ProxyPassword As String = "") As InverseGeocodingOutput

        Dim oOutputData As InverseGeocodingOutput = New InverseGeocodingOutput

        ' Coordinates are written with US formatting, so 48.85 stays "48.85" rather than "48,85"
        ' in the query string.
        Dim TextUrl As String = cUrlInverseGeocoding.Replace("@LAT@", Latitude.ToString(App.gAppUSCultureInfo)).Replace("@LON@", Longitude.ToString(App.gAppUSCultureInfo)).Replace("@LANG@", Globalization.CultureInfo.InstalledUICulture.Name)

        Dim oXMLDocument As Xml.XmlDocument

        Try

            Dim oHttpClient As HttpClient = New HttpClient(ProxyHost, ProxyPort, ProxyUserName, ProxyPassword, 30000, "", cNominatimUserAgent, "", "", "")
            oXMLDocument = oHttpClient.GetPageXml(TextUrl)

        Catch ex As Exception

            oOutputData.ErrorText = ex.Message
            Return oOutputData

        End Try

        Try

            If Not IsNothing(oXMLDocument.SelectSingleNode("reversegeocode/result")) Then

                oOutputData.PlaceText = oXMLDocument("reversegeocode")("result").InnerText

            ElseIf Not IsNothing(oXMLDocument.SelectSingleNode("reversegeocode/error")) Then

                oOutputData.ErrorText = oXMLDocument("reversegeocode")("error").InnerText

            Else

                oOutputData.ErrorText = My.Resources.Messages.CannotGetPlace
                Return oOutputData

            End If

        Catch ex As Exception

            oOutputData.ErrorText = ex.Message
            Return oOutputData

        End Try

        Return oOutputData

    End Function

    ''' <summary>
    ''' Returns Object: an ApiResponse when the reply has a top-level "error" key, otherwise an
    ''' AutoroutingOutput, so callers must test the runtime type. Unlike the geocoding functions,
    ''' network and JSON parse exceptions are not caught here and reach the caller.
    ''' </summary>
    Public Function Autorouting(autoroutingCoordinates As List(Of AutoroutingCoordinate), Mode As String, Apikey As String, Optional ByVal ProxyHost As String = "",
                                Optional ByVal ProxyPort As Integer = 0, Optional ByVal ProxyUserName As String = "", Optional ByVal ProxyPassword As String = "") As Object

        Dim TextUrl As String = cUrlRoutingTrack

        TextUrl = TextUrl.Replace("@MODE@", Mode)

        Dim w_datatoSend As CoordinatesRequest

        w_datatoSend = New CoordinatesRequest()

        w_datatoSend.AutoroutingCoordinate = autoroutingCoordinates

        ' Serializes to {"coordinates":[[lon,lat],...]}, with longitude first in each pair because
        ' of AutoroutingCoordinate.ToArray.
        Dim w_coordinatesJson As String = JsonConvert.SerializeObject(New With {.coordinates = w_datatoSend.ToArrayList()})

        Dim oHttpClient As HttpClient = New HttpClient(ProxyHost, ProxyPort, ProxyUserName, ProxyPassword, 30000, "", "", cOpenRouteServiceContentType, Apikey, cOpenRouteServiceAccept)

        Dim w_result As String = oHttpClient.PostData(TextUrl, w_coordinatesJson)

        Dim jsonResponse As JObject = JObject.Parse(w_result)

        If jsonResponse("error") IsNot Nothing Then

            Return JsonConvert.DeserializeObject(Of ApiResponse)(w_result)

        Else

            Return JsonConvert.DeserializeObject(Of AutoroutingOutput)(w_result)

        End If

    End Function

    ''' <summary>
    ''' Each point is stored as two signed deltas, latitude then longitude, added to running totals
    ''' and scaled by 1/100000. A string that ends partway through a value makes the index run past
    ''' the end and throws.
    ''' </summary>
    Public Function DecodePolyline(ByVal encoded As String) As List(Of Tuple(Of Double, Double))

        Dim w_listPoint As List(Of Tuple(Of Double, Double)) = New List(Of Tuple(Of Double, Double))

        Dim index As Integer = 0
        Dim lat As Integer = 0
        Dim lng As Integer = 0
        Do While index < encoded.Length

            Dim b As Integer
            Dim shift As Integer = 0
            Dim result As Integer = 0

            Do

                ' Each character carries 5 data bits after subtracting 63. A value of 32 or more
                ' means another chunk follows, and chunks are packed low bits first.
                b = Asc(encoded(index)) - 63
                index += 1
                result = result Or ((b And 31) << shift)
                shift += 5

            Loop While b >= 32

            ' The lowest bit marks the sign, and a set bit inverts the rest. Example: "A" gives b
            ' = 2 and a delta of 1, which is +0.00001. "@" gives b = 1 and Not 0 = -1, which is
            ' -0.00001. So "A@" decodes to (0.00001, -0.00001).
            Dim dlat As Integer = If(((result And 1) <> 0), Not (result >> 1), (result >> 1))
            lat += dlat
            ' shift and result must be reset so the longitude chunks do not merge with the
            ' latitude bits.
            shift = 0
            result = 0

            Do

                b = Asc(encoded(index)) - 63
                index += 1
                result = result Or ((b And 31) << shift)
                shift += 5

            Loop While b >= 32

            Dim dlng As Integer = If(((result And 1) <> 0), Not (result >> 1), (result >> 1))
            lng += dlng

            Dim Latitude As Double = CDbl(lat) / 100000.0
            Dim Longitude As Double = CDbl(lng) / 100000.0

            ' Tuples are ordered latitude then longitude, the reverse of the pairs built by
            ' AutoroutingCoordinate.ToArray.
            w_listPoint.Add(New Tuple(Of Double, Double)(Latitude, Longitude))

        Loop

        Return w_listPoint

    End Function

    Public Class AutoroutingCoordinate

        Public Property Longitude As Double
        Public Property Latitude As Double

        Public Sub New(_longitude As Double, _latitude As Double)

            Longitude = _longitude
            Latitude = _latitude

        End Sub

        Public Function ToArray() As Double()

            Return {Longitude, Latitude}

        End Function

    End Class

    Public Class CoordinatesRequest

        Public Property AutoroutingCoordinate As List(Of AutoroutingCoordinate)

        ''' <summary>
        ''' Throws when AutoroutingCoordinate has not been set, because Select needs a non-null
        ''' source.
        ''' </summary>
        Public Function ToArrayList() As List(Of Double())

            Dim w_listAutoroutingCoordinate As List(Of AutoroutingCoordinate) = Me.AutoroutingCoordinate

            Return w_listAutoroutingCoordinate.Select(Function(c) c.ToArray()).ToList()

        End Function

    End Class

    ''' <summary>
    ''' Property names match the reply's JSON keys. When the reply has no matching key, the property
    ''' is left at Nothing or zero after deserialization.
    ''' </summary>
    Public Class AutoroutingOutput
        Public Property type As String
        Public Property bbox As List(Of Double)
        Public Property features As List(Of Feature)
        Public Property metadata As Metadata
        Public Property routes As List(Of Routes)
    End Class

    Public Class Feature
        Public Property bbox As List(Of Double)
        Public Property type As String
        Public Property properties As Properties
        Public Property geometry As Geometry
    End Class

    Public Class Properties
        Public Property segments As List(Of Segment)
        Public Property way_points As List(Of Integer)
        Public Property summary As Summary
    End Class

    Public Class Segment
        Public Property distance As Double
        Public Property duration As Double
        Public Property steps As List(Of [Step])
    End Class

    Public Class [Step]
        Public Property distance As Double
        Public Property duration As Double
        Public Property type As Integer
        Public Property instruction As String
        Public Property name As String
        Public Property way_points As List(Of Integer)
    End Class

    Public Class Summary
        Public Property distance As Double
        Public Property duration As Double
    End Class

    Public Class Geometry
        Public Property coordinates As List(Of List(Of Double))
        Public Property type As String
    End Class

    Public Class Metadata
        Public Property attribution As String
        Public Property service As String
        Public Property timestamp As Long
        Public Property query As Query
        Public Property engine As Engine
    End Class

    Public Class Query
        Public Property coordinates As List(Of List(Of Double))
        Public Property profile As String
        Public Property format As String
    End Class

    Public Class Engine
        Public Property version As String
        Public Property build_date As String
        Public Property graph_date As String
    End Class

    ''' <summary>
    ''' Unlike Feature, geometry here is held as a single string rather than as a coordinate list.
    ''' </summary>
    Public Class Routes
        Public Property bbox As List(Of Double)
        Public Property geometry As String
        Public Property segments As List(Of Segment)
        Public Property summary As Summary
        Public Property way_points As List(Of Integer)
    End Class

    ''' <summary>
    ''' Error is bracketed because it is a Visual Basic keyword. Json.NET's case-insensitive name
    ''' matching maps the reply's "error" and "info" keys onto these PascalCase properties.
    ''' </summary>
    Public Class ApiResponse

        Public Property [Error] As ErrorDetails

        Public Property Info As InfoDetails

    End Class

    Public Class ErrorDetails

        Public Property Code As Integer

        Public Property Message As String

    End Class

    Public Class InfoDetails

        Public Property Engine As EngineInfo

        Public Property Timestamp As Long

    End Class

    Public Class EngineInfo

        Public Property BuildDate As String

        Public Property Version As String

    End Class

End Module
