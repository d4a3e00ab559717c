' Helix billboard visual that also carries the GPX waypoint set on it, readable back through Wpt.
Imports HelixToolkit.Wpf
Imports Cartography.XsdGpx

Public Class WptBillboardVisual3D
    Inherits HelixToolkit.Wpf.BillboardVisual3D

    Private _Wpt As wptType
    Public Property Wpt() As wptType
        Get
            Return _Wpt
        End Get
        Set(value As wptType)
            _Wpt = value
        End Set
    End Property
End Class
