''' <summary>
''' Latitude and longitude limits of an area; the min fields hold the south and west edges.
''' </summary>
Public Class BoundsType

    Public minlat As Decimal   ' min latitude (S)
    Public minlon As Decimal   ' min longitude (W)
    Public maxlat As Decimal   ' max latitude (N)
    Public maxlon As Decimal   ' max longitude (E)

End Class
