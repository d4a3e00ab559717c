' A dockable notice window announcing a newer version. The caller sets mNewVersion before the form
' loads. Load places the window at the bottom-right of the primary screen, shows the version text
' and gives each of the two link labels a target chosen by the web language. Clicking a link marks
' it visited and passes its target to Process.Start.
Imports WinForm

Public Class frmMdiNewVersion
    Inherits WeifenLuo.WinFormsUI.Docking.DockContent

    ''' <summary>
    ''' Read only in Load, so it must be assigned before the form is shown.
    ''' </summary>
    Friend mNewVersion As String

    Public Sub New()

        InitializeComponent()

        'set resolution and theme
        Call FunctionsResolution.ResizeFormResolution(Me, 100)
        ' Scaling and theming run here so the form has its final Width and Height before Load uses
        ' them for placement.
        Call FunctionsTheme.LoadTheme(Me, gPreferences.general.theme)

    End Sub

    Private Sub frmMdiNewVersion_Load(sender As System.Object, e As System.EventArgs) Handles Me.Load
        Dim mLanguage As String

        ' For a 1920x1080 screen and a 400x200 form, the location is (1520, 847), which leaves 33
        ' pixels at the bottom.
        Try

            'set location
            Me.Location = New System.Drawing.Point(Screen.PrimaryScreen.Bounds.Width - Me.Width, Screen.PrimaryScreen.Bounds.Height - Me.Height - 33)

            'set version
            Me.lblVersion.Text = My.Resources.Messages.Version + " " + Me.mNewVersion

            'set lang
            mLanguage = App.SetWebLanguage()

            'lblDownload
            Me.lblDownload.Links.Clear() 'prima volta da designer visto come carica
            ' The link covers the whole label text. The language value "it" selects the Italian
            ' page, and any other value selects the default page.
            Me.lblDownload.Links.Add(0, Me.lblDownload.Text.Length, If(mLanguage = "it", "https://www.mapsite.example/it/it_default.aspx#Downloads", "https://www.mapsite.example/default.aspx#Downloads"))

            'lblChanges
            Me.lblChanges.Links.Clear() 'prima volta da designer visto come carica
            Me.lblChanges.Links.Add(0, Me.lblChanges.Text.Length, If(mLanguage = "it", "https://www.mapsite.example/it/it_desktopHistoryOfChanges.aspx", "https://www.mapsite.example/en/en_desktopHistoryOfChanges.aspx"))

            'set opacity
            Me.Opacity = 100

        Catch ex As Exception
            ' Any failure while loading is reported as fatal, and End then terminates the
            ' application.
            Call App.FatalError(New ErrorMessage(ex))
            End
        End Try
    End Sub

    Private Sub lblDownload_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lblDownload.LinkClicked
        Try
            'set link visited
            Me.lblDownload.Links(Me.lblDownload.Links.IndexOf(e.Link)).Visited = True

            'launch link
            Try
                ' The inner Try keeps a failed launch non-fatal. It shows a message with the link
                ' target in place of {0}.
                Call System.Diagnostics.Process.Start(e.Link.LinkData.ToString())
            Catch ex As Exception
                Call MessageBox.Show(My.Resources.Messages.InvalidLink.Replace("{0}", e.Link.LinkData.ToString()), Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
            End Try

        Catch ex As Exception
            Call App.FatalError(New ErrorMessage(ex))
            End
        End Try
    End Sub


    ''' <summary>
    ''' Works the same way as lblDownload_LinkClicked, for the change-history link.
    ''' </summary>
    Private Sub lblChanges_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lblChanges.LinkClicked
        Try
            'set link visited
            Me.lblChanges.Links(Me.lblChanges.Links.IndexOf(e.Link)).Visited = True

            'launch link
            Try
                Call System.Diagnostics.Process.Start(e.Link.LinkData.ToString())
            Catch ex As Exception
                Call MessageBox.Show(My.Resources.Messages.InvalidLink.Replace("{0}", e.Link.LinkData.ToString()), Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
            End Try

        Catch ex As Exception
            Call App.FatalError(New ErrorMessage(ex))
            End
        End Try
    End Sub

End Class
