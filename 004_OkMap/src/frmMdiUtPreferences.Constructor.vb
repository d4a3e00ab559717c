Partial Friend Class frmMdiUtPreferences
    Inherits WeifenLuo.WinFormsUI.Docking.DockContent

    ReadOnly AvailableThemes As String() = {"light", "dark", "auto"}

    Dim cSortApiKeys As String = "Group"
    Dim mFlagOnLoad As Boolean = False
    Dim mValidazioneCompletaInCorso As Boolean = False

    Dim mExitMode As ExitModeType = ExitModeType.Cancel

    ''' <summary>
    ''' InitializeComponent has to run first, because the scaling and theme calls below work on this
    ''' form and its controls must already exist.
    ''' </summary>
    Public Sub New()

        ' Chiamata richiesta da Progettazione Windows Form.
        InitializeComponent()

        '-------------------------------------------------------
        ' Ridimensiona per problemi di visualizzazione ad alta risoluzione
        WinForm.FunctionsResolution.ResizeFormResolution(Me, 100)

        'Imposta il tema in base alle preferenze
        WinForm.FunctionsTheme.LoadTheme(Me, App.gPreferences.general.theme)

    End Sub

    'Clausola Form sostituisce Dispose per pulire l'elenco dei componenti.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Managed components are released only when disposing is True. On the finalizer path
        ' (False) other managed objects may already be gone, so they are left alone.
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        ' The base DockContent is always disposed, whatever the value of disposing.
        MyBase.Dispose(disposing)
    End Sub

    'Richiesto da Progettazione Windows Form

End Class
