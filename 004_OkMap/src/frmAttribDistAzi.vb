''' <summary>
''' A dockable window that scales and themes itself, routes shortcut keys through the main window
''' and its map before its own handling, and themes its background image once shown.
''' </summary>
Public Class frmAttribDistAzi
    Inherits WeifenLuo.WinFormsUI.Docking.DockContent

    ''' <summary>
    ''' This map must be set before any key press arrives, because ProcessCmdKey uses it without a
    ''' null check.
    ''' </summary>
    Friend mFrmMap As frmMap

    Public Sub New()
        InitializeComponent()
        WinForm.FunctionsResolution.ResizeFormResolution(Me, 100)
        WinForm.FunctionsTheme.LoadTheme(Me, gPreferences.general.theme)
    End Sub

    Protected Overrides Function ProcessCmdKey(ByRef msg As Message, keyData As Keys) As Boolean
        ' The main window gets first claim on a key, then the map; this form handles the key only
        ' if neither one does.
        If frmMdi.ProcessCmdKeyFromChildForm(msg, keyData) Then
            Return True
        ElseIf Me.mFrmMap.ProcessCmdKeyFromChildForm(msg, keyData) Then
            Return True
        Else
            Return MyBase.ProcessCmdKey(msg, keyData)
        End If
    End Function

    Private Sub frm_Shown(sender As Object, e As EventArgs) Handles Me.Shown
        Try
            Me.BackgroundImage = App.ThemeBalloonImage(Me.BackgroundImage, gPreferences.general.theme)
        Catch ex As Exception
            ' Any theming failure is fatal; End stops the whole program after the error is
            ' reported.
            App.FatalError(New WinForm.ErrorMessage(ex))
            End
        End Try
    End Sub
End Class
