' Shows one step of a multi-step information sequence, driven by shared fields on App. On load,
' the App flags decide which navigation buttons appear and what text is shown. Each button stores
' its choice in App.gTmpOperation and closes the form, so the caller reads that value after the
' form closes. Any exception is reported through App.FatalError and then ends the application.
Imports WeifenLuo.WinFormsUI.Docking
Imports WinForm

Friend Class frmShowInformation

    Public Sub New()
        InitializeComponent()
        FunctionsResolution.ResizeFormResolution(Me, 100)
        FunctionsTheme.LoadTheme(Me, App.gPreferences.general.theme)
    End Sub

    Private Sub frmShowInformation_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Try

            ' The layout restored here is saved under the same empty key when the form closes.
            FunctionsFrm.LoadLayout(Me, "")
            ' On a single-step sequence both first and last flags are true, so neither Previous
            ' nor Next is shown.
            cmdPrevious.Visible = Not App.gTmpFirst
            cmdNext.Visible = Not App.gTmpLast
            cmdCancel.Visible = App.gTmpCancel
            cmdEnd.Visible = App.gTmpEnd
            txtInfo.Text = App.gTmpInformation
            ' Puts the caret at the start with no selection, so the loaded text is not shown
            ' highlighted.
            txtInfo.Select(0, 0)

        Catch ex As Exception
            ' End stops the whole process right after the error is reported.
            App.FatalError(New ErrorMessage(ex))
            End
        End Try
    End Sub

    Private Sub frmShowInformation_Closing(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles Me.Closing
        Try
            FunctionsFrm.SaveLayout(Me, "")
        Catch ex As Exception
            App.FatalError(New ErrorMessage(ex))
            End
        End Try
    End Sub

    Private Sub cmdCancel_Click(sender As Object, e As EventArgs) Handles cmdCancel.Click
        Try
            ' Closing the window any other way leaves App.gTmpOperation unchanged by this form.
            App.gTmpOperation = App.eOperation.Cancel
            Me.Close()
        Catch ex As Exception
            App.FatalError(New ErrorMessage(ex))
            End
        End Try
    End Sub

    Private Sub cmdPrevious_Click(sender As Object, e As EventArgs) Handles cmdPrevious.Click
        Try
            App.gTmpOperation = App.eOperation.PreviousStep
            Me.Close()
        Catch ex As Exception
            App.FatalError(New ErrorMessage(ex))
            End
        End Try
    End Sub

    Private Sub cmdNext_Click(sender As Object, e As EventArgs) Handles cmdNext.Click
        Try
            App.gTmpOperation = App.eOperation.NextStep
            Me.Close()
        Catch ex As Exception
            App.FatalError(New ErrorMessage(ex))
            End
        End Try
    End Sub

    Private Sub cmdEnd_Click(sender As Object, e As EventArgs) Handles cmdEnd.Click
        Try
            App.gTmpOperation = App.eOperation.Confirm
            Me.Close()
        Catch ex As Exception
            App.FatalError(New ErrorMessage(ex))
            End
        End Try
    End Sub

    Private Sub cmdCopyToClipboard_Click(sender As Object, e As EventArgs) Handles cmdCopyToClipboard.Click
        Try

            ' Clearing first means empty text leaves the clipboard empty, and the guard avoids
            ' SetText, which rejects an empty string.
            System.Windows.Forms.Clipboard.Clear()
            If txtInfo.Text <> "" Then System.Windows.Forms.Clipboard.SetText(txtInfo.Text)

        Catch ex As Exception
            App.FatalError(New ErrorMessage(ex))
            End
        End Try
    End Sub

End Class
