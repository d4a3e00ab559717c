' Placeholder for the imgMap3D image resources (the button images of frmMap3D), which the tree
' lacks: each is a blank 24 x 24 image.
Namespace My.Resources

  Friend Class imgMap3D
    Friend Shared ReadOnly Property ViewL As Bitmap = New Bitmap(24, 24)
    Friend Shared ReadOnly Property ViewR As Bitmap = New Bitmap(24, 24)
    Friend Shared ReadOnly Property ViewB As Bitmap = New Bitmap(24, 24)
    Friend Shared ReadOnly Property ViewF As Bitmap = New Bitmap(24, 24)
    Friend Shared ReadOnly Property ViewT As Bitmap = New Bitmap(24, 24)
    Friend Shared ReadOnly Property OrientNorth As Bitmap = New Bitmap(24, 24)
    Friend Shared ReadOnly Property Minus As Bitmap = New Bitmap(24, 24)
    Friend Shared ReadOnly Property Plus As Bitmap = New Bitmap(24, 24)
    Friend Shared ReadOnly Property ZoomExtents As Bitmap = New Bitmap(24, 24)
    Friend Shared ReadOnly Property Clipboard As Bitmap = New Bitmap(24, 24)
  End Class

End Namespace
