''' <summary>
''' Scales and themes the form's controls once they exist, then recolours the picture when shown,
''' ending the application on any error.
''' </summary>
Public Class frmAttribSelRoute

    Public Sub New()
        InitializeComponent()
        ' Runs after InitializeComponent, because resizing and theming need the controls to exist.
        Call WinForm.FunctionsResolution.ResizeFormResolution(Me, 100)
        Call WinForm.FunctionsTheme.LoadTheme(Me, App.gPreferences.general.theme)
    End Sub
    Private Sub frm_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Shown
        Try
            picImage.Image = ThemeBalloonImage(picImage.Image, App.gPreferences.general.theme)

        Catch ex As Exception
            ' Any failure is reported as fatal, and End then stops the whole application.
            FatalError(New WinForm.ErrorMessage(ex))

            End
        End Try
    End Sub
End Class
