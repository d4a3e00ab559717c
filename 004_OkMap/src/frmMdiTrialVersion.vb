' Shows the trial-version notice and lets the user buy, write an email or visit the web site. The
' form restores its saved layout on load and saves it when closing, both under the same empty key.
' The link labels get their targets at load time, and the click handlers read those targets back
' from the clicked link. If a link fails to open, a message is shown and the form stays open; any
' other exception goes to FatalError, and End then stops the application.
Imports WeifenLuo.WinFormsUI.Docking
Imports WinForm

Friend Class frmMdiTrialVersion

    '-----------------------------------------------------------------------------
    Public Sub New()

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        FunctionsResolution.ResizeFormResolution(Me, 100)
        FunctionsTheme.LoadTheme(Me, gPreferences.general.theme)

    End Sub

    '-----------------------------------------------------------------------------
    Private Sub frmMdiTrialVersion_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Try

            ' LoadLayout pairs with SaveLayout in the Closing handler, and both pass the same
            ' empty key so the stored layout is found again.
            LoadLayout(Me, "")

            'Notes: In design mode assign Links Properties of the LinkLabel
            lblMail.Links.Clear()
            ' Clearing first drops any link set in the designer, so a single link covers the
            ' label's whole text from index 0 and a click anywhere on it opens the target.
            lblMail.Links.Add(0, lblMail.Text.Length, "mailto:info@mapsoftware.example")

            lblWeb.Links.Clear()
            lblWeb.Links.Add(0, lblWeb.Text.Length, "https://www.mapsoftware.example")

        Catch ex As Exception
            FatalError(New ErrorMessage(ex))
            End
        End Try
    End Sub

    '-----------------------------------------------------------------------------
    Private Sub frmMdiTrialVersion_Closing(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles MyBase.Closing
        Try

            SaveLayout(Me, "")

        Catch ex As Exception
            FatalError(New ErrorMessage(ex))
            End
        End Try
    End Sub

    '-----------------------------------------------------------------------------
    Private Sub cmdBuyNow_Click(sender As Object, e As EventArgs) Handles cmdBuyNow.Click
        Try

            Dim nHref As String
            ' If SetWebLanguage returns "it", the Italian downloads page is used; any other value
            ' picks the default downloads page.
            nHref = If(SetWebLanguage() = "it", "https://www.mapsoftware.example/it/it_default.aspx#Downloads", "https://www.mapsoftware.example/default.aspx#Downloads")
            ' This inner Try keeps a failed browser launch away from FatalError; the user instead
            ' sees InvalidHref with {0} replaced by the target.
            Try
                'Notes: information's button click
                Diagnostics.Process.Start(nHref)
            Catch ex As Exception
                MessageBox.Show(
                    My.Resources.Messages.InvalidHref.Replace("{0}", nHref),
                    Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
            End Try

        Catch ex As Exception
            FatalError(New ErrorMessage(ex))
            End
        End Try
    End Sub

    '-----------------------------------------------------------------------------
    Private Sub cmdClose_Click(sender As Object, e As EventArgs) Handles cmdClose.Click
        Try

            ' Close raises Closing, whose handler saves the layout.
            Me.Close()

        Catch ex As Exception
            FatalError(New ErrorMessage(ex))
            End
        End Try
    End Sub

    '-----------------------------------------------------------------------------
    Private Sub lblMail_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lblMail.LinkClicked
        Try

            ' IndexOf finds the clicked link among the label's links (just the one added at load),
            ' and marking it visited changes how it is drawn.
            lblMail.Links(lblMail.Links.IndexOf(e.Link)).Visited = True
            Try
                ' LinkData holds the mail target set at load; if starting it fails,
                ' CannotSendEmail is shown and the program keeps running.
                Diagnostics.Process.Start(e.Link.LinkData.ToString())
            Catch ex As Exception
                MessageBox.Show(
                    My.Resources.Messages.CannotSendEmail.Replace("{0}", e.Link.LinkData.ToString()),
                    Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
            End Try

        Catch ex As Exception
            FatalError(New ErrorMessage(ex))
            End
        End Try
    End Sub

    '-----------------------------------------------------------------------------
    Private Sub lblWeb_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lblWeb.LinkClicked
        Try

            ' Same steps as the mail handler, except that a failure reports InvalidHref, as the
            ' buy button does.
            lblWeb.Links(lblWeb.Links.IndexOf(e.Link)).Visited = True
            Try
                Diagnostics.Process.Start(e.Link.LinkData.ToString())
            Catch ex As Exception
                MessageBox.Show(
                    My.Resources.Messages.InvalidHref.Replace("{0}", e.Link.LinkData.ToString()),
                    Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
            End Try

        Catch ex As Exception
            FatalError(New ErrorMessage(ex))
            End
        End Try
    End Sub

End Class
