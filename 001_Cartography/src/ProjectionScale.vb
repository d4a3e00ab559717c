''' <summary>
''' Projected length per ground metre at one point of a projection, along the map's X axis (turned by
''' an orientation) and across it; from GeoCoordRad.ComputeLocalProjectionScale.
''' </summary>
Public Class ProjectionScale

    Public Property ProjectedScaleX As Double
    Public Property ProjectedScaleY As Double

End Class
