' A dockable, themed progress form whose bar starts at zero; clicking its stop button raises
' ProgressStop so the owner can halt the work.
Imports WinForm

Friend Class frmShowProgressStop
    Inherits WeifenLuo.WinFormsUI.Docking.DockContent

    Public Event ProgressStop(sender As Object, e As EventArgs)

    Sub New()
        InitializeComponent()
        Call FunctionsResolution.ResizeFormResolution(Me, 100)
        Call FunctionsTheme.LoadTheme(Me, App.gPreferences.general.theme)
    End Sub

    Private Sub frmShowProgressStop_Load(sender As Object, e As EventArgs) Handles Me.Load
        cmdStop.ForeColor = FunctionsTheme.GetAlertColor(App.gPreferences.general.theme)
        prgBar.Value = 0
    End Sub

    Private Sub cmdStop_Click(sender As Object, e As EventArgs) Handles cmdStop.Click
        ' The button, not the form, is passed on as sender, so handlers receive cmdStop.
        RaiseEvent ProgressStop(sender, e)
    End Sub
End Class
