' Dockable dialog for one step of a multi-step sequence, exchanging all of its data through shared
' temporaries on App. On load it reads flags that decide which navigation buttons appear, and
' fills the text boxes from App.gTmpMetadata. Each button records its choice in App.gTmpOperation
' and closes the form. Every button except Cancel first writes the edited name and description
' back.
Imports WinForm

Friend Class frmSelectMapInfo
    Inherits WeifenLuo.WinFormsUI.Docking.DockContent

    Sub New()
        ' Chiamata richiesta dalla finestra di progettazione
        InitializeComponent()

        FunctionsResolution.ResizeFormResolution(Me, 100)

        FunctionsTheme.LoadTheme(Me, App.gPreferences.general.theme)

    End Sub

    Private Sub frmSelectMapInfo_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Try

            ' At the ends of the sequence, Previous is hidden on the first step and Next is hidden
            ' on the last.
            cmdPrevious.Visible = Not App.gTmpFirst
            cmdNext.Visible = Not App.gTmpLast
            cmdCancel.Visible = App.gTmpCancel
            cmdEnd.Visible = App.gTmpEnd
            txtName.Text = App.gTmpMetadata.name
            txtDesc.Text = App.gTmpMetadata.desc

        Catch ex As Exception
            ' Any exception is reported through App.FatalError, and End then terminates the whole
            ' application, not just this form.
            App.FatalError(New ErrorMessage(ex))
            End
        End Try
    End Sub

    Private Sub cmdCancel_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmdCancel.Click
        Try

            ' Cancel skips AcceptData, so text typed here is never written to App.gTmpMetadata.
            App.gTmpOperation = App.eOperation.Cancel

            Me.Close()
        Catch ex As Exception
            App.FatalError(New ErrorMessage(ex))
            End
        End Try
    End Sub

    Private Sub cmdPrevious_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmdPrevious.Click
        Try
            ' Edits are copied back before the operation is set and the form closes, so
            ' App.gTmpMetadata is already updated once the choice is recorded.
            AcceptData()

            App.gTmpOperation = App.eOperation.PreviousStep

            Me.Close()
        Catch ex As Exception
            App.FatalError(New ErrorMessage(ex))
            End
        End Try
    End Sub
    Private Sub cmdNext_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmdNext.Click
        Try
            AcceptData()

            App.gTmpOperation = App.eOperation.NextStep

            Me.Close()
        Catch ex As Exception
            App.FatalError(New ErrorMessage(ex))
            End
        End Try
    End Sub

    Private Sub cmdEnd_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmdEnd.Click
        Try
            AcceptData()

            App.gTmpOperation = App.eOperation.Confirm

            Me.Close()
        Catch ex As Exception
            App.FatalError(New ErrorMessage(ex))
            End
        End Try
    End Sub

    ''' <summary>
    ''' Copies the text box contents straight into the shared App.gTmpMetadata, overwriting name and
    ''' desc even when a box is empty.
    ''' </summary>
    Public Sub AcceptData()
        Try
            App.gTmpMetadata.name = txtName.Text
            App.gTmpMetadata.desc = txtDesc.Text
        Catch ex As Exception
            App.FatalError(New ErrorMessage(ex))
            End
        End Try
    End Sub

End Class
