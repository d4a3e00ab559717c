' Sets up a donation window whose two link labels carry a mail target and a web target, and opens
' whichever link or picture the user clicks through the shell. Each click handler wraps the launch
' in an inner Try, so a failed launch only shows a message box. The outer Try sends any other
' exception to App.FatalError and then ends the process.
Option Explicit On
Option Strict On
Option Compare Binary

Imports WinForm

Partial Friend Class frmMdiDonate

    Private Sub frmMdiDonate_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Try
            lblMail.Links.Clear()
            ' The link spans the whole label text, so a click anywhere on it fires LinkClicked,
            ' and its LinkData holds the target that the handler launches.
            lblMail.Links.Add(0, lblMail.Text.Length, "mailto:info@mapsoftware.example")
            lblWeb.Links.Clear()
            lblWeb.Links.Add(0, lblWeb.Text.Length, "https://www.mapsoftware.example")
        Catch ex As Exception
            ' visualizza errore e chiude il programma
            App.FatalError(New ErrorMessage(ex))
            End
        End Try
    End Sub

    Private Sub lblMail_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles lblMail.LinkClicked
        Try
            ' The clicked link is found by its index in the label's collection and marked visited,
            ' so it is redrawn in the visited colour.
            Me.lblMail.Links(Me.lblMail.Links.IndexOf(e.Link)).Visited = True
            Try
                Process.Start(e.Link.LinkData.ToString)
            Catch ex As Exception
                ' The {0} placeholder in the resource text is replaced with the target that could
                ' not be opened.
                MessageBox.Show(My.Resources.Messages.CannotSendEmail.Replace("{0}", e.Link.LinkData.ToString), Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
            End Try
        Catch ex As Exception
            ' visualizza errore e chiude il programma
            App.FatalError(New ErrorMessage(ex))
            End
        End Try
    End Sub

    Private Sub lblWeb_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles lblWeb.LinkClicked
        Try
            Me.lblWeb.Links(Me.lblWeb.Links.IndexOf(e.Link)).Visited = True
            Try
                Process.Start(e.Link.LinkData.ToString)
            Catch ex As Exception
                MessageBox.Show(My.Resources.Messages.InvalidHref.Replace("{0}", e.Link.LinkData.ToString), Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
            End Try
        Catch ex As Exception
            ' visualizza errore e chiude il programma
            App.FatalError(New ErrorMessage(ex))
            End
        End Try
    End Sub

    Private Sub PictureBox1_Click(sender As Object, e As EventArgs) Handles PictureBox1.Click
        Try
            ' When SetWebLanguage returns "it", the Italian download page is chosen; any other
            ' value gives the default page.
            Dim url As String = If(App.SetWebLanguage() = "it", "https://www.mapsoftware.example/it/it_default.aspx#Downloads", "https://www.mapsoftware.example/default.aspx#Downloads")
            Try
                Process.Start(url)
            Catch ex As Exception
                MessageBox.Show(My.Resources.Messages.InvalidHref.Replace("{0}", url), Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
            End Try

        Catch ex As Exception
            ' visualizza errore e chiude il programma
            App.FatalError(New ErrorMessage(ex))
            End
        End Try
    End Sub
End Class
