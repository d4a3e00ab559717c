' Stand-in for HelixToolkit.Wpf's LinesVisual3D, BillboardVisual3D, BillboardTextVisual3D and
' SunLight (the HelixToolkit.Wpf package is not served). The visuals keep what frmMap3D gives them
' (points, colour, size, text, position) and take part in the viewport's Transform handling, but
' draw nothing: lines, billboards and labels are screen-space renderings that the stand-in does not
' make. SunLight lights the scene with a directional and an ambient light.
Imports System.Windows.Media
Imports System.Windows.Media.Media3D

Public Class LinesVisual3D
    Inherits ModelVisual3D
    Public Property Points As New Point3DCollection
    Public Property Color As Color = Colors.Black
    Public Property Thickness As Double = 1
End Class

Public Class BillboardVisual3D
    Inherits ModelVisual3D
    Public Property Position As Point3D
    Public Property Width As Double
    Public Property Height As Double
    Public Property Material As Material
End Class

Public Class BillboardTextVisual3D
    Inherits ModelVisual3D
    Public Property Text As String
    Public Property Foreground As Brush
    Public Property Background As Brush
    Public Property Position As Point3D
End Class

Public Class SunLight
    Inherits ModelVisual3D

    Private mBrightness As Double

    Public Sub New()
        Brightness = 1
    End Sub

    ''' <summary>
    ''' 0 to 1: the intensity of the sun (from the south-east, above); a quarter of it lights the
    ''' scene from all sides.
    ''' </summary>
    Public Property Brightness As Double
        Get
            Return mBrightness
        End Get
        Set(value As Double)
            mBrightness = value
            Dim b As Byte = CByte(Math.Max(0, Math.Min(1, value)) * 255)
            Dim a As Byte = CByte(b / 4)
            Dim lights As New Model3DGroup
            lights.Children.Add(New DirectionalLight(Color.FromRgb(b, b, b), New Vector3D(-1, 1, -2)))
            lights.Children.Add(New AmbientLight(Color.FromRgb(a, a, a)))
            Content = lights
        End Set
    End Property

End Class
