Imports Cartography.FunctionsCoord

' Members of frmMap that its pieces use and no file holds, written from their callers.
Partial Public Class frmMap
    Inherits WeifenLuo.WinFormsUI.Docking.DockContent

    ''' <summary>
    ''' A point of the distance line: the clicked or sampled location, its elevation and whether
    ''' the next stretch of line is in sight (frmMap.3.vb sets Visible on the stored entry).
    ''' </summary>
    Private Class DistPoint
        Public Point As GeoCoordRad
        Public Ele As Double
        Public Visible As VisibleType
    End Class

    ''' <summary>
    ''' A vertex of the measured area and its place on the plane centred on the first vertex.
    ''' </summary>
    Private Class AreaPoint
        Public Point As GeoCoordRad
        Public CartMeters As CartMeters
    End Class

End Class
