''' <summary>
''' Splash form that applies resolution scaling and theme once preferences exist, and runs the
''' 64-bit system check on load.
''' </summary>
Friend Class frmMdiSplash

    Public Sub New()

        InitializeComponent()

        ' Skipped while preferences are not loaded, leaving default size and theme.
        If Not IsNothing(App.gPreferences) Then
            WinForm.FunctionsResolution.ResizeFormResolution(Me, 100)
            WinForm.FunctionsTheme.LoadTheme(Me, App.gPreferences.general.theme)
        End If

    End Sub

    Private Sub frmMainSplash_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        Try

            App.Is64BitOperatingSystem()

            Me.Refresh()

        Catch ex As Exception
            App.FatalError(New WinForm.ErrorMessage(ex))
            End
        End Try

    End Sub

End Class
