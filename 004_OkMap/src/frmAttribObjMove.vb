' Dockable form whose constructor builds its designer controls, scales them with
' ResizeFormResolution at 100, then applies the theme saved in preferences.
Imports WinForm

Public Class frmAttribObjMove
    Inherits WeifenLuo.WinFormsUI.Docking.DockContent

    Friend mToolstripItem As ToolStripItem
    Friend mToolstripMenuItemSub As ToolStripMenuItem

    Sub New()
        ' Chiamata richiesta dalla finestra di progettazione
        InitializeComponent()

        FunctionsResolution.ResizeFormResolution(Me, 100)

        FunctionsTheme.LoadTheme(Me, App.gPreferences.general.theme)

    End Sub
End Class
