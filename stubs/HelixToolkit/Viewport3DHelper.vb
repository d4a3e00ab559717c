' Stand-in for HelixToolkit.Wpf's Viewport3DHelper.FindHits and PointHitResult (the
' HelixToolkit.Wpf package is not served): WPF's own hit test of the point against the meshes of a
' Viewport3D, nearest first.
Imports System.Windows
Imports System.Windows.Controls
Imports System.Windows.Media
Imports System.Windows.Media.Media3D

Public Class PointHitResult
    ''' <summary>The visual whose mesh the ray hit.</summary>
    Public Property Visual As Visual3D
    ''' <summary>Where the ray hit, in the coordinates of the viewport's children.</summary>
    Public Property Position As Point3D
End Class

Public Class Viewport3DHelper

    Public Shared Function FindHits(ByVal viewport As Viewport3D, ByVal position As Point) As IList(Of PointHitResult)
        Dim hits As New List(Of RayMeshGeometry3DHitTestResult)
        VisualTreeHelper.HitTest(viewport, Nothing,
                                                          Function(r)
                                                              Dim meshHit = TryCast(r, RayMeshGeometry3DHitTestResult)
                                                              If meshHit IsNot Nothing Then hits.Add(meshHit)
                                                              Return HitTestResultBehavior.Continue
                                                          End Function,
                                                          New PointHitTestParameters(position))
        Return hits.OrderBy(Function(h) h.DistanceToRayOrigin).Select(
            Function(h) New PointHitResult With {
                .Visual = h.VisualHit,
                .Position = If(h.VisualHit.Transform Is Nothing, h.PointHit, h.VisualHit.Transform.Transform(h.PointHit))}).ToList()
    End Function

End Class
