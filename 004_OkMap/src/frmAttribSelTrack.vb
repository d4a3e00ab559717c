Imports WinForm

Public Class frmAttribSelTrack

    Private Sub frm_Shown(
        ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Shown
        Try
            '****************************************
            '*** QUESTA PARTE DEVE ESSERE SULL'EVENTO SHOWN
            '****************************************
            picImage.Image = App.ThemeBalloonImage(picImage.Image, App.gPreferences.general.theme)
        Catch ex As Exception
            ' A failure here is fatal: the error is reported, then End stops the whole
            ' application.
            App.FatalError(New ErrorMessage(ex))
            End
        End Try
    End Sub


    Public Sub New()

        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.

        Call ResizeFormResolution(Me, 100)
        ' Both calls rely on the controls already created by InitializeComponent.
        Call LoadTheme(Me, App.gPreferences.general.theme)

    End Sub

End Class
