' One step of a wizard where the user picks a WKT output format for gdalsrsinfo. Shared App
' globals drive it: gTmpFirst, gTmpLast, gTmpCancel and gTmpEnd choose which navigation buttons
' show. Each button closes the form after setting gTmpOperation for the caller to act on. Every
' button except Cancel first stores the choice in gTmpWktType through AcceptData.
Imports WinForm

Friend Class frmSelectWktType

    Public Sub New()
        InitializeComponent()
        FunctionsResolution.ResizeFormResolution(Me, 100)
        FunctionsTheme.LoadTheme(Me, App.gPreferences.general.theme)
    End Sub

    Private Sub frmSelectUnit_Load(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Load
        Try
            For Each item As String In Cartography.App.cWktTypeForGdalsrsinfo
                Me.cboWktType.Items.Add(item)
            Next
            ' Default choice; the user may pick any other entry loaded from
            ' cWktTypeForGdalsrsinfo.
            Me.cboWktType.SelectedItem = "wkt1"
            ' Previous is hidden on the first step and Next on the last, so the caller must set
            ' these flags before showing the form.
            Me.cmdPrevious.Visible = Not App.gTmpFirst
            Me.cmdNext.Visible = Not App.gTmpLast
            Me.cmdCancel.Visible = App.gTmpCancel
            Me.cmdEnd.Visible = App.gTmpEnd
        Catch ex As Exception
            App.FatalError(New ErrorMessage(ex))
            End
        End Try
    End Sub

    Private Sub cmdCancel_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmdCancel.Click
        Try
            ' Cancel skips AcceptData, so gTmpWktType keeps its earlier value.
            App.gTmpOperation = App.eOperation.Cancel
            Me.Close()
        Catch ex As Exception
            App.FatalError(New ErrorMessage(ex))
            End
        End Try
    End Sub

    Private Sub cmdPrevious_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmdPrevious.Click
        Try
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

    Public Sub AcceptData()
        Try
            ' Needs an item to be selected; any exception here goes to FatalError and the End
            ' statement stops the program.
            App.gTmpWktType = Me.cboWktType.SelectedItem.ToString
        Catch ex As Exception
            App.FatalError(New ErrorMessage(ex))
            End
        End Try
    End Sub

End Class
