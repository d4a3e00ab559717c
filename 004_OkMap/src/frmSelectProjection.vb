' Lets the user pick a map projection as one step of a multi-step dialog sequence, and exchanges
' all of its state through shared globals. On load, gTmpFirst, gTmpLast, gTmpCancel and gTmpEnd
' decide which navigation buttons appear, the list is filled from gProjections, and the projection
' of gTmpProjectionPreset is preselected. Previous, Next and End first copy the chosen projection
' into that preset through AcceptData, then record the move in gTmpOperation and close the form,
' while Cancel records only the move. Any exception is reported through FatalError and ends the
' whole application.
Imports Cartography

Friend Class frmSelectProjection

    Public Sub New()
        InitializeComponent()
        WinForm.FunctionsResolution.ResizeFormResolution(Me, 100)
        WinForm.FunctionsTheme.LoadTheme(Me, gPreferences.general.theme)
    End Sub

    Private Sub frmSelectProjection_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Try

            ' Previous is hidden on the first step and Next on the last, while Cancel and End
            ' appear only when the caller enables them.
            cmdPrevious.Visible = Not gTmpFirst
            cmdNext.Visible = Not gTmpLast
            cmdCancel.Visible = gTmpCancel
            cmdEnd.Visible = gTmpEnd

            lblId.Text = ""
            lblCategory.Text = ""

            cboProjection.BeginUpdate()
            cboProjection.Items.Clear()

            For i As Integer = 0 To gProjections.projectionCollection.Count - 1
                cboProjection.Items.Add(gProjections.projectionCollection.Item(i).name)
            Next
            cboProjection.EndUpdate()

            ' A missing or unnamed preset projection is replaced by the default, so the combo
            ' always gets a name and AcceptData later has an object to write into.
            If IsNothing(gTmpProjectionPreset.projection) OrElse
               gTmpProjectionPreset.projection.name = "" Then
                gTmpProjectionPreset.projection = SetProjectionDefault()
            End If
            cboProjection.Text = gTmpProjectionPreset.projection.name

        Catch ex As Exception
            FatalError(New WinForm.ErrorMessage(ex))
            End
        End Try
    End Sub

    Private Sub cboProjection_SelectedValueChanged(sender As Object, e As EventArgs) Handles cboProjection.SelectedValueChanged
        Try
            ' The combo text is resolved back to the full projection record by name, so the id and
            ' category labels follow each change of selection.
            Dim projection As XsdProjections.projectionType = GetProjectionByName(gProjections, cboProjection.Text)

            lblId.Text = projection.idProjection.ToString
            lblCategory.Text = projection.category

        Catch ex As Exception
            FatalError(New WinForm.ErrorMessage(ex))
            End
        End Try
    End Sub

    Private Sub cmdCancel_Click(sender As Object, e As EventArgs) Handles cmdCancel.Click
        Try
            ' Cancel skips AcceptData, so the shared preset keeps whatever it held before this
            ' form opened.
            gTmpOperation = eOperation.Cancel
            Me.Close()

        Catch ex As Exception
            FatalError(New WinForm.ErrorMessage(ex))
            End
        End Try
    End Sub

    Private Sub cmdPrevious_Click(sender As Object, e As EventArgs) Handles cmdPrevious.Click
        Try
            AcceptData()
            gTmpOperation = eOperation.PreviousStep
            Me.Close()

        Catch ex As Exception
            FatalError(New WinForm.ErrorMessage(ex))
            End
        End Try
    End Sub

    Private Sub cmdNext_Click(sender As Object, e As EventArgs) Handles cmdNext.Click
        Try
            AcceptData()
            gTmpOperation = eOperation.NextStep
            Me.Close()

        Catch ex As Exception
            FatalError(New WinForm.ErrorMessage(ex))
            End
        End Try
    End Sub

    Private Sub cmdEnd_Click(sender As Object, e As EventArgs) Handles cmdEnd.Click
        Try
            AcceptData()
            gTmpOperation = eOperation.Confirm
            Me.Close()

        Catch ex As Exception
            FatalError(New WinForm.ErrorMessage(ex))
            End
        End Try
    End Sub

    Private Sub cmdParameters_Click(sender As Object, e As EventArgs) Handles cmdParameters.Click
        Try
            ' With nothing selected the parameter dialog is not opened; otherwise the selection is
            ' stored first so the shared preset matches the current choice while that dialog is
            ' open.
            If cboProjection.Text = "" Then
                Return
            End If
            AcceptData()
            Dim f As New frmSelectProjectionParam
            f.ShowDialog()

        Catch ex As Exception
            FatalError(New WinForm.ErrorMessage(ex))
            End
        End Try
    End Sub

    Public Sub AcceptData()
        Try
            Dim projection As XsdProjections.projectionType = GetProjectionByName(gProjections, cboProjection.Text)

            ' Only the id and name are copied into the existing preset projection object; its
            ' other fields keep their previous values.
            gTmpProjectionPreset.projection.idProjection = projection.idProjection
            gTmpProjectionPreset.projection.name = projection.name

        Catch ex As Exception
            FatalError(New WinForm.ErrorMessage(ex))
            End
        End Try
    End Sub

End Class
