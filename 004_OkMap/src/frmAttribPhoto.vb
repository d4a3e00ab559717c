' The attribute dialog of one photo, written on the pattern of its siblings (frmAttribSelWaypoint,
' frmAttribToponym). A photo's Modify opens frmAttribSelPhoto instead, which has the photo's fields.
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
