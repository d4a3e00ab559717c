' Maps a decimal opacity to the GDI+ percent hatch pattern whose coverage is the nearest step at
' or below it.
Imports System.Drawing.Drawing2D

Partial Public Class frmMap
    Inherits WeifenLuo.WinFormsUI.Docking.DockContent


#Region "绘制Polygon函数们"
    ''' <summary>
    ''' Thresholds are checked from the highest down, so the first match is the largest step not
    ''' above the input; for example, 0.77 fails 0.8 and returns Percent75, and values above 1 give
    ''' Percent90.
    ''' </summary>
    Private Function GetHatchStyleFromOpacity(ByVal opacity As Decimal) As HatchStyle
        If opacity >= 0.9D Then
            Return HatchStyle.Percent90
        ElseIf opacity >= 0.8D Then
            Return HatchStyle.Percent80
        ElseIf opacity >= 0.75D Then
            Return HatchStyle.Percent75
        ElseIf opacity >= 0.7D Then
            Return HatchStyle.Percent70
        ElseIf opacity >= 0.6D Then
            Return HatchStyle.Percent60
        ElseIf opacity >= 0.5D Then
            Return HatchStyle.Percent50
        ElseIf opacity >= 0.4D Then
            Return HatchStyle.Percent40
        ElseIf opacity >= 0.3D Then
            Return HatchStyle.Percent30
        ElseIf opacity >= 0.25D Then
            Return HatchStyle.Percent25
        ElseIf opacity >= 0.2D Then
            Return HatchStyle.Percent20
        ElseIf opacity >= 0.1D Then
            Return HatchStyle.Percent10
        Else
            ' Anything below 0.1, including zero and negatives, gets the sparsest pattern.
            Return HatchStyle.Percent05
        End If
    End Function
#End Region

End Class
