' Helix lines visual that also carries the GPX track and segment set on it, so both can be read
' back from the visual object; the two properties are set independently of each other.
Imports HelixToolkit.Wpf
Imports Cartography.XsdGpx

Public Class TrkLinesVisual3D
    Inherits HelixToolkit.Wpf.LinesVisual3D

    Private _Trk As trkType
    Public Property Trk() As trkType
        Get
            Return _Trk
        End Get
        Set(value As trkType)
            _Trk = value
        End Set
    End Property

    Private _Seg As trksegType
    Public Property Seg() As trksegType
        Get
            Return _Seg
        End Get
        Set(value As trksegType)
            _Seg = value
        End Set
    End Property

End Class
