' The attribute dialog of one photo, which frmMap opens and whose buttons it handles; written
' from those callers on the pattern of its siblings (frmAttribSelWaypoint, frmAttribToponym).
Public Class frmAttribPhoto

    Public Sub New()
        InitializeComponent()
        WinForm.FunctionsResolution.ResizeFormResolution(Me, 100)
        WinForm.FunctionsTheme.LoadTheme(Me, App.gPreferences.general.theme)
    End Sub

    Private Sub frm_Shown(sender As Object, e As EventArgs) Handles Me.Shown
        Try
            Me.picImage.Image = App.ThemeBalloonImage(Me.picImage.Image, App.gPreferences.general.theme)
        Catch ex As Exception
            App.FatalError(New WinForm.ErrorMessage(ex))
            End
        End Try
    End Sub

End Class
