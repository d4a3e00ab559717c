' Runs one step of a wizard that edits the name and description of a shared GPX export record,
' then reports through gTmpOperation which button closed it. On load, global flags decide which
' navigation buttons show, and the text boxes are filled from gTmpExportGpx. Previous, Next and
' End first copy the edits back through AcceptData, while Cancel does not. Any exception is
' reported as fatal and ends the program.
Imports WinForm

Friend Class frmSelectGpxSave
    Public Sub New()

        InitializeComponent()

        ' Add cualquier código de inicialización después de la llamada a InitializeComponent().
        FunctionsResolution.ResizeFormResolution(Me, 100)
        FunctionsTheme.LoadTheme(Me, gPreferences.general.theme)


    End Sub


#Region "Startup Form"
    Private Sub frmGpxSave_Load(sender As Object, e As EventArgs) Handles Me.Load
        Try

            ' The caller sets these flags before showing the form, so Previous is hidden on the
            ' first step and Next on the last.
            cmdPrevious.Visible = Not gTmpFirst
            cmdNext.Visible = Not gTmpLast
            cmdCancel.Visible = gTmpCancel
            cmdEnd.Visible = gTmpEnd

            txtName.Text = gTmpExportGpx.name
            txtDesc.Text = gTmpExportGpx.desc

        Catch ex As Exception
            FatalError(New ErrorMessage(ex))
            End
        End Try
    End Sub
#End Region

#Region "Controls"
    Private Sub cmdCancel_Click(sender As Object, e As EventArgs) Handles cmdCancel.Click
        Try
            ' Cancel skips AcceptData, so any edits in the text boxes are discarded.
            gTmpOperation = eOperation.Cancel

            Me.Close()
        Catch ex As Exception
            FatalError(New ErrorMessage(ex))
            End
        End Try
    End Sub

    Private Sub cmdPrevious_Click(sender As Object, e As EventArgs) Handles cmdPrevious.Click
        Try
            If Not AcceptData() Then
                Exit Sub
            End If

            gTmpOperation = eOperation.PreviousStep
            Me.Close()

        Catch ex As Exception
            FatalError(New ErrorMessage(ex))
            End
        End Try
    End Sub

    Private Sub cmdNext_Click(sender As Object, e As EventArgs) Handles cmdNext.Click
        Try
            If Not AcceptData() Then
                Exit Sub
            End If

            gTmpOperation = eOperation.NextStep
            Me.Close()
        Catch ex As Exception
            FatalError(New ErrorMessage(ex))
            End
        End Try
    End Sub

    Private Sub cmdEnd_Click(sender As Object, e As EventArgs) Handles cmdEnd.Click
        Try
            If Not AcceptData() Then
                Exit Sub
            End If

            gTmpOperation = eOperation.Confirm
            Me.Close()
        Catch ex As Exception
            FatalError(New ErrorMessage(ex))
            End
        End Try
    End Sub

    ''' <summary>
    ''' Writes both text boxes into gTmpExportGpx and returns True; the navigation buttons only
    ''' close the form once this returns True.
    ''' </summary>
    Public Function AcceptData() As Boolean
        Try
            gTmpExportGpx.name = txtName.Text
            gTmpExportGpx.desc = txtDesc.Text

            Return True

        Catch ex As Exception
            FatalError(New ErrorMessage(ex))
            End
        End Try

    End Function
#End Region
End Class
