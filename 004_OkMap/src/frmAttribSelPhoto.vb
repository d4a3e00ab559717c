''' <summary>
''' Attributes given to every selected photo: texts and visibility.
''' Written from frmMap.40/41.vb, which set and read its fields and handle its buttons.
''' </summary>
Public Class frmAttribSelPhoto

    Public Sub New()
        ' This call is required by the designer.
        InitializeComponent()
        Call WinForm.FunctionsResolution.ResizeFormResolution(Me, 100)
        Call WinForm.FunctionsTheme.LoadTheme(Me, gPreferences.general.theme)
    End Sub

End Class
