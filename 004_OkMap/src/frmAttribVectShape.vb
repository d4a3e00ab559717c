''' <summary>
''' Label and visibility of one vector shape.
''' Written from the map's shape menu (OkMap/frmMap.5.vb), which set and read its fields and handle its buttons.
''' </summary>
Public Class frmAttribVectShape

    Public Sub New()
        ' This call is required by the designer.
        InitializeComponent()
        Call WinForm.FunctionsResolution.ResizeFormResolution(Me, 100)
        Call WinForm.FunctionsTheme.LoadTheme(Me, gPreferences.general.theme)
    End Sub

End Class
