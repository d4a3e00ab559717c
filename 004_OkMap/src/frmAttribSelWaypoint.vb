Public Class frmAttribSelWaypoint

    Public Sub New()
        ' Necessaria per eseguire la progettazione di Windows Form.
        InitializeComponent()
        ' Aggiungere le istruzioni di inizializzazione dopo la chiamata a InitializeComponent().
        WinForm.FunctionsResolution.ResizeFormResolution(Me, 100)
        'carica tema
        WinForm.FunctionsTheme.LoadTheme(Me, App.gPreferences.general.theme)
    End Sub

    Private Sub frm_Shown(sender As Object, e As EventArgs) Handles Me.Shown
        'utile per temi pro dove dipendono da variabili globali per il theme
        Try
            Me.picImage.Image = App.ThemeBalloonImage(Me.picImage.Image, App.gPreferences.general.theme)
        Catch ex As Exception
            ' Any theming failure is reported as fatal, then End terminates the whole application,
            ' not just this dialog.
            App.FatalError(New WinForm.ErrorMessage(ex))
            End
        End Try

    End Sub

End Class
