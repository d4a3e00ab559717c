Friend Class frmShowProgressStop

    ''' <summary>
    ''' Only the stop button sets this; the running job must poll it and stop itself.
    ''' </summary>
    Public CancelRequested As Boolean = False

    Public Sub New()
        MyBase.New()

        ' Chiamata richiesta da Progettazione Windows Form.
        InitializeComponent()

        ' resize di funzioni e controlli in base alla risoluzione dello schermo e alla percentuale di scala selezionata dall'utente
        WinForm.FunctionsResolution.ResizeFormResolution(Me, App.gPreferences.general.scalePercent)

        ' tema
        WinForm.FunctionsTheme.LoadTheme(Me, App.gPreferences.general.theme)

    End Sub

    Private Sub frmShowProgressStop_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        cmdStop.ForeColor = WinForm.FunctionsTheme.GetAlertColor(App.gPreferences.general.theme)
        prgBar.Value = 0
    End Sub

    Public Sub UpdateProgress(ByVal percent As Integer, ByVal info As String)
        ' Clamped because a Value outside the bar's range throws.
        If CBool(percent < 0) Then percent = 0
        If CBool(percent > 100) Then percent = 100
        prgBar.Value = percent
        lblInfo.Text = info
        ' Lets the stop click through while work runs on this thread.
        System.Windows.Forms.Application.DoEvents()
    End Sub

    Private Sub cmdStop_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdStop.Click
        CancelRequested = True
    End Sub

End Class
