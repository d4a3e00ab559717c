' Stand-in for HelixToolkit.Wpf.HelixViewport3D, CameraController and CameraRotationMode (the
' HelixToolkit.Wpf package is not served). A WPF control holding a Viewport3D and a perspective
' camera, with the options frmMap3D sets, ZoomExtents and CameraChanged. Mouse camera control and
' the overlays (view cube, axes, frame rate, camera info) are not drawn.
Imports System.Windows
Imports System.Windows.Controls
Imports System.Windows.Media
Imports System.Windows.Media.Media3D

Public Enum CameraRotationMode
    Turntable
    Turnball
    Trackball
End Enum

Public Class CameraController
    Public Property IsInertiaEnabled As Boolean
    Public Property RotationSensitivity As Double = 1
    Public Property ZoomSensitivity As Double = 1
    Public Property RotateAroundMouseDownPoint As Boolean
End Class

Public Class HelixViewport3D
    Inherits ContentControl

    Private mViewport As New Viewport3D
    Private mCameraController As New CameraController

    ''' <summary>
    ''' Raised on every change of the camera.
    ''' </summary>
    Public Event CameraChanged As RoutedEventHandler

    Public Property ShowViewCube As Boolean
    Public Property ShowCoordinateSystem As Boolean
    Public Property ShowFrameRate As Boolean
    Public Property ShowCameraInfo As Boolean
    Public Property IsPanEnabled As Boolean = True
    Public Property IsZoomEnabled As Boolean = True
    Public Property IsRotationEnabled As Boolean = True
    Public Property RotateAroundMouseDownPoint As Boolean
    Public Property CameraRotationMode As CameraRotationMode
    Public Property ZoomExtentsWhenLoaded As Boolean

    Public Sub New()
        Camera = New PerspectiveCamera(New Point3D(0, -10, 10), New Vector3D(0, 10, -10), New Vector3D(0, 0, 1), 45)
        Content = mViewport
        AddHandler Loaded, Sub(s, e)
                                                  If ZoomExtentsWhenLoaded Then ZoomExtents()
                                              End Sub
    End Sub

    Public ReadOnly Property Viewport As Viewport3D
        Get
            Return mViewport
        End Get
    End Property

    Public ReadOnly Property Children As Visual3DCollection
        Get
            Return mViewport.Children
        End Get
    End Property

    Public ReadOnly Property CameraController As CameraController
        Get
            Return mCameraController
        End Get
    End Property

    Public Property Camera As ProjectionCamera
        Get
            Return CType(mViewport.Camera, ProjectionCamera)
        End Get
        Set(value As ProjectionCamera)
            mViewport.Camera = value
            AddHandler value.Changed, Sub(s, e) RaiseEvent CameraChanged(Me, New RoutedEventArgs())
        End Set
    End Property

    ''' <summary>
    ''' Moves the camera along its look direction so that the bounds of all children fit the field
    ''' of view; the look direction is kept. The stand-in does not animate.
    ''' </summary>
    Public Sub ZoomExtents(Optional animationTime As Double = 0)
        Dim bounds As Rect3D = Rect3D.Empty
        For Each v As Visual3D In mViewport.Children
            Dim b As Rect3D = VisualTreeHelper.GetDescendantBounds(v)
            If v.Transform IsNot Nothing AndAlso Not b.IsEmpty Then b = v.Transform.TransformBounds(b)
            bounds.Union(b)
        Next
        If bounds.IsEmpty Then Exit Sub
        Dim center As New Point3D(bounds.X + bounds.SizeX / 2, bounds.Y + bounds.SizeY / 2, bounds.Z + bounds.SizeZ / 2)
        Dim radius As Double = New Vector3D(bounds.SizeX, bounds.SizeY, bounds.SizeZ).Length / 2
        Dim fov As Double = 45
        If TypeOf Camera Is PerspectiveCamera Then fov = CType(Camera, PerspectiveCamera).FieldOfView
        Dim dir As Vector3D = Camera.LookDirection
        dir.Normalize()
        Dim distance As Double = radius / Math.Sin(fov * Math.PI / 360)
        Camera.Position = center - dir * distance
        Camera.LookDirection = dir * distance
    End Sub

End Class
