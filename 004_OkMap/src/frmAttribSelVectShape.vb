''' <summary>
''' Label and visibility given to every selected vector shape.
''' Written from frmMap.29/41.vb, which set and read its fields and handle its buttons.
''' </summary>
Public Class frmAttribSelVectShape

    Public Sub New()
        ' This call is required by the designer.
        InitializeComponent()
        Call WinForm.FunctionsResolution.ResizeFormResolution(Me, 100)
        Call WinForm.FunctionsTheme.LoadTheme(Me, gPreferences.general.theme)
    End Sub

End Class
