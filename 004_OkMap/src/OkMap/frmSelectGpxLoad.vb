' Wizard step dialog for choosing which GPX element kinds (waypoints, routes, tracks) to import
' and which of the replace, add or skip actions to apply. On load it reads the shared App.gTmp*
' state to show the right navigation buttons and preset the controls. Previous, Next and End first
' write the choices back through AcceptData, then set App.gTmpOperation and close, so the caller
' reads both after the form closes. Any exception goes to App.FatalError and the program ends.
Namespace OkMap
Friend Class frmSelectGpxLoad

    ' *** ======================================================================
    ' *** FORM EVENTS
    ' *** ======================================================================

    Private Sub frmGpxLoad_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            cmdPrevious.Visible = Not App.gTmpFirst
            cmdNext.Visible = Not App.gTmpLast
            cmdCancel.Visible = App.gTmpCancel
            cmdEnd.Visible = App.gTmpEnd
            ' Each checkbox is both checked and enabled from the same flag, so a kind whose flag
            ' is False starts unchecked and disabled and cannot be switched on here; the user can
            ' only drop kinds that were offered.
            chkWaypoints.Checked = App.gTmpImportGpx.wpt
            chkWaypoints.Enabled = App.gTmpImportGpx.wpt
            chkRoutes.Checked = App.gTmpImportGpx.rte
            chkRoutes.Enabled = App.gTmpImportGpx.rte
            chkTracks.Checked = App.gTmpImportGpx.trk
            chkTracks.Enabled = App.gTmpImportGpx.trk

            ' With actionGpx = none the action options are hidden and none of them is checked, so
            ' AcceptData later leaves actionGpx as none.
            Select Case App.gTmpImportGpx.actionGpx
                Case App.ActionGpxType.none
                    optReplace.Visible = False
                    optAdd.Visible = False
                    optSkip.Visible = False
                    lblAction.Visible = False
                    lblNote.Visible = False
                Case App.ActionGpxType.replace
                    optReplace.Checked = True
                Case App.ActionGpxType.add
                    optAdd.Checked = True
                Case App.ActionGpxType.skip
                    optSkip.Checked = True
            End Select
        Catch ex As Exception
            Dim msg As New WinForm.ErrorMessage(ex)
            App.FatalError(msg)
            End
        End Try
    End Sub

    Private Sub cmdCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCancel.Click
        Try
            ' Cancel skips AcceptData, so App.gTmpImportGpx keeps the values it had when the form
            ' opened.
            App.gTmpOperation = App.eOperation.Cancel
            MyBase.Close()
        Catch ex As Exception
            Dim msg As New WinForm.ErrorMessage(ex)
            App.FatalError(msg)
            End
        End Try
    End Sub

    Private Sub cmdPrevious_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdPrevious.Click
        Try
            ' Choices are saved before the operation is set; if AcceptData throws, the program
            ' ends before gTmpOperation changes.
            AcceptData()
            App.gTmpOperation = App.eOperation.PreviousStep
            MyBase.Close()
        Catch ex As Exception
            Dim msg As New WinForm.ErrorMessage(ex)
            App.FatalError(msg)
            End
        End Try
    End Sub

    Private Sub cmdNext_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdNext.Click
        Try
            AcceptData()
            App.gTmpOperation = App.eOperation.NextStep
            MyBase.Close()
        Catch ex As Exception
            Dim msg As New WinForm.ErrorMessage(ex)
            App.FatalError(msg)
            End
        End Try
    End Sub

    Private Sub cmdEnd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdEnd.Click
        Try
            AcceptData()
            App.gTmpOperation = App.eOperation.Confirm
            MyBase.Close()
        Catch ex As Exception
            Dim msg As New WinForm.ErrorMessage(ex)
            App.FatalError(msg)
            End
        End Try
    End Sub

    ''' <summary>
    ''' Copies the control states into App.gTmpImportGpx, overwriting all three kind flags and, if
    ''' an option is checked, the action.
    ''' </summary>
    Public Sub AcceptData()
        Try
            App.gTmpImportGpx.wpt = chkWaypoints.Checked
            App.gTmpImportGpx.rte = chkRoutes.Checked
            App.gTmpImportGpx.trk = chkTracks.Checked
            ' Only one option can be checked; if none is, as in the hidden none case, actionGpx
            ' keeps its previous value.
            If optReplace.Checked Then
                App.gTmpImportGpx.actionGpx = App.ActionGpxType.replace
            ElseIf optAdd.Checked Then
                App.gTmpImportGpx.actionGpx = App.ActionGpxType.add
            ElseIf optSkip.Checked Then
                App.gTmpImportGpx.actionGpx = App.ActionGpxType.skip
            End If
        Catch ex As Exception
            Dim msg As New WinForm.ErrorMessage(ex)
            App.FatalError(msg)
            End
        End Try
    End Sub

End Class
End Namespace
