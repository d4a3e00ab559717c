' Shows the application's About box. The constructor scales and themes the form. Load restores its
' layout, points both link labels at their targets, builds the version line with the OS bitness,
' and shows registration status by comparing two values from App through CompareCodes. Closing
' saves the layout under the same empty key that Load reads. Each handler sends unexpected
' exceptions to App.FatalError and then ends the whole program, but a failure to launch a link or
' tool only shows a message box.
Imports System.ComponentModel
Imports WinForm

Friend Class frmMdiHelpAbout

    Public Sub New()
        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        FunctionsResolution.ResizeFormResolution(Me, 100)
        ' Scaling and theming run after InitializeComponent so that every control already exists.
        FunctionsTheme.LoadTheme(Me, App.gPreferences.general.theme)

    End Sub

    Private Sub frmMdiHelpAbout_Load(eventSender As Object, eventArgs As EventArgs) Handles MyBase.Load
        Try
            Dim sBit As String
            '------------------------------------------------------------------------------------------
            FunctionsFrm.LoadLayout(Me, "")
            '------------------------------------------------------------------------------------------
            lblMail.Links.Clear()
            ' The link covers the label's whole text, from 0 to its length, so a click anywhere on
            ' it fires LinkClicked, which reads this LinkData back as the target.
            lblMail.Links.Add(0, lblMail.Text.Length, "mailto:info@mapsoftware.example")
            lblWeb.Links.Clear()
            lblWeb.Links.Add(0, lblWeb.Text.Length, "https://www.mapsoftware.example")


            '------------------------------------------------------------------------------------------
            sBit = ""
            If App.Is64BitOperatingSystem() = True Then
                sBit = "64-bit"
            Else
                sBit = "32-bit"
            End If
            ' For example, on a 64-bit system this reads as the Version resource, the product
            ' version, then "(64-bit)".
            lblVersion.Text = My.Resources.Messages.Version & " " & System.Windows.Forms.Application.ProductVersion & " (" & sBit & ")"

            '------------------------------------------------------------------------------------------
            If Not CompareCodes(App.gUok34faq, App.jfhfnd78()) Then
                lblRegistered.Text = My.Resources.Messages.SoftNotReg0
                cmdBuyNow.Visible = True
            Else
                lblRegistered.Text = My.Resources.Messages.SoftCodReg & " " & App.gPreferences.registration.code
                cmdBuyNow.Visible = False
            End If

        Catch ex As Exception
            ' End stops the entire application, not just this form.
            App.FatalError(New ErrorMessage(ex))
            End
        End Try
    End Sub

    Private Sub frmMdiHelpAbout_Closing(sender As Object, e As CancelEventArgs) Handles MyBase.Closing
        Try
            FunctionsFrm.SaveLayout(Me, "")
        Catch ex As Exception
            App.FatalError(New ErrorMessage(ex))
            End
        End Try

    End Sub

    Private Sub cmdBuyNow_Click(eventSender As Object, eventArgs As EventArgs) Handles cmdBuyNow.Click
        Try
            ' Only the language code "it" selects the Italian page; every other value gets the
            ' default page.
            Dim sLink As String = If(App.SetWebLanguage() = "it", "https://www.mapsoftware.example/it/it_default.aspx#Downloads", "https://www.mapsoftware.example/default.aspx#Downloads")
            Try
                ' A launch failure is caught here and shown to the user, so it never reaches the
                ' fatal handler in the outer Try.
                Process.Start(sLink)
            Catch ex As Exception
                MessageBox.Show(My.Resources.Messages.InvalidHref.Replace("{0}", sLink), Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
            End Try
        Catch ex As Exception
            App.FatalError(New ErrorMessage(ex))
            End
        End Try

    End Sub

    Private Sub cmdSysInfo_Click(eventSender As Object, eventArgs As EventArgs) Handles cmdSysInfo.Click
        Try

            'attendi
            Me.Cursor = Cursors.WaitCursor

            ' If msinfo32 cannot start, the Finally block still restores the cursor.
            Try
                Process.Start("msinfo32.exe")
            Catch ex As Exception
                MessageBox.Show(My.Resources.Messages.FileUnableToOpen.Replace("{0}", "msinfo32.exe"), Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
            End Try
        Catch ex As Exception
            App.FatalError(New ErrorMessage(ex))
            End
        Finally
            Me.Cursor = Cursors.Default
        End Try

    End Sub

    Private Sub lblMail_LinkClicked(eventSender As Object, eventArgs As LinkLabelLinkClickedEventArgs) Handles lblMail.LinkClicked

        Try
            Dim Target As String
            '---------------------------------------------------------------------
            lblMail.Links(lblMail.Links.IndexOf(eventArgs.Link)).Visited = True
            Target = eventArgs.Link.LinkData.ToString

            Try
                Process.Start(Target)
            Catch ex As Exception
                MessageBox.Show(My.Resources.Messages.CannotSendEmail.Replace("{0}", Target), Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
            End Try
        Catch ex As Exception
            App.FatalError(New ErrorMessage(ex))
            End
        End Try
    End Sub

    Private Sub lblWeb_LinkClicked(eventSender As Object, eventArgs As LinkLabelLinkClickedEventArgs) Handles lblWeb.LinkClicked

        Try
            Dim Target As String
            '---------------------------------------------------------------------
            lblWeb.Links(lblWeb.Links.IndexOf(eventArgs.Link)).Visited = True
            Target = eventArgs.Link.LinkData.ToString

            Try
                Process.Start(Target)
            Catch ex As Exception
                MessageBox.Show(My.Resources.Messages.InvalidHref.Replace("{0}", Target), Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
            End Try
        Catch ex As Exception
            App.FatalError(New ErrorMessage(ex))
            End
        End Try
    End Sub

    ''' <summary>
    ''' Compares two strings one character at a time. Both characters are XORed with the same
    ''' rolling key, so the test amounts to plain character equality, and the loop always runs the
    ''' full length.
    ''' </summary>
    Friend Function CompareCodes(value As String, expected As String) As Boolean
        Dim result As Boolean
        If value Is Nothing OrElse expected Is Nothing Then
            result = False
        ElseIf value.Length <> expected.Length Then
            result = False
        Else
            Dim equal As Boolean = True
            Dim key As Integer = 7
            For i As Integer = 0 To value.Length - 1
                equal = equal AndAlso (AscW(value(i)) Xor key) = (AscW(expected(i)) Xor key)
                ' Trace of the key: it starts at 7, becomes 21 after i=0, 64 after i=1, 194 after
                ' i=2, and (582+3) Mod 256 = 73 after i=3.
                key = (key * 3 + i) Mod 256
            Next
            result = equal
        End If
        Return result
    End Function

End Class
