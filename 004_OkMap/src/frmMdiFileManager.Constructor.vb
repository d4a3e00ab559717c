Imports WinForm.FunctionsResolution
Imports WinForm.FunctionsTheme

Partial Public Class frmMdiFileManager
    Inherits WeifenLuo.WinFormsUI.Docking.DockContent

    ' noeuds qui ont été étendus par l'utilisateur au cours de la session
    Private mExpandedNodes As New HashSet(Of String)
    ' vrai pendant un rafraichissement
    Private mRefreshActive As Boolean = False

    ''' <summary>
    ''' Keep this order: InitializeComponent creates the child controls, so screen scaling and the
    ''' theme only reach them once it has run. Moving either call above it leaves the controls
    ''' unscaled or unthemed.
    ''' </summary>
    Public Sub New()
        MyBase.New()
        ' Cet appel est requis par le concepteur.
        Me.InitializeComponent()
        ' resolution
        ResizeFormResolution(Me, cWaitRefreshTime)
        ' mise a jour du theme
        LoadTheme(Me, App.gPreferences.general.theme)
    End Sub
End Class
