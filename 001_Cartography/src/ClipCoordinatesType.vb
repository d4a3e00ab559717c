''' <summary>
''' Pairs a datum with a coordinate value as one serializable object; the parameterless constructor
''' leaves both public fields at their defaults.
''' </summary>
<Serializable()> _
Public Class ClipCoordinatesType
    Public ClipDatum As XsdDatums.datumType
    Public ClipCoordinates As FunctionsCoord.GeoCoordRad

    Public Sub New()
    End Sub
    Public Sub New(ByVal Datum As XsdDatums.datumType, ByVal Coordinates As FunctionsCoord.GeoCoordRad)
        ClipDatum = Datum
        ClipCoordinates = Coordinates
    End Sub
End Class
