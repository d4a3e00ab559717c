' Runs one step of the KML/KMZ export wizard. On load it shows the shared temporary export
' settings: waypoint, route and track flags, the KML 2.2 extension flag, transparency and draw
' order. Previous, Next and End first call AcceptData, then set gTmpOperation before closing,
' which tells the caller where the wizard goes. Cancel sets the operation without saving anything.
' Any exception is reported through FatalError, and then End terminates the whole application.
Imports WinForm

Namespace OkMap
Friend Class frmSelectExportKmlKmz
    Inherits WeifenLuo.WinFormsUI.Docking.DockContent

    ''' <summary>
    ''' Which types were available when the step first loaded; AcceptData writes the user's choice
    ''' over the same flags, so a type unticked on a later visit stays available.
    ''' </summary>
    Private mAvailable() As Boolean

    ''' <summary>
    ''' Each type checkbox is checked from the current flag and enabled from the flag it had when
    ''' the step first loaded, so an unavailable type stays off and cannot be selected.
    ''' </summary>
    Private Sub frmGpxSave_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            ' The Previous button is hidden on the first step and Next on the last, as the shared
            ' flags read here indicate.
            cmdPrevious.Visible = Not gTmpFirst
            cmdNext.Visible = Not gTmpLast

            cmdCancel.Visible = gTmpCancel
            cmdEnd.Visible = gTmpEnd

            If IsNothing(mAvailable) Then mAvailable = {gTmpExportGpx.wpt, gTmpExportGpx.rte, gTmpExportGpx.trk}

            chkWaypoints.Checked = gTmpExportGpx.wpt
            chkWaypoints.Enabled = mAvailable(0)

            chkRoutes.Checked = gTmpExportGpx.rte
            chkRoutes.Enabled = mAvailable(1)

            chkTracks.Checked = gTmpExportGpx.trk
            chkTracks.Enabled = mAvailable(2)

            chkKmlExt22.Checked = gTmpExportKmlExt22
            ' Assigning a value outside the control's Minimum and Maximum throws
            ' ArgumentOutOfRangeException, which here ends the application.
            numKmlTransparency.Value = gTmpExportKmlTransparency
            numKmlDrawOrder.Value = gTmpExportKmlDrawOrder

        Catch ex As Exception
            Dim objErr As New ErrorMessage(ex)
            FatalError(objErr)
            End
        End Try
    End Sub

    Private Sub cmdCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCancel.Click
        Try
            ' AcceptData is skipped, so the shared settings keep the values they had before this
            ' step was shown.
            gTmpOperation = eOperation.Cancel
            Me.Close()
        Catch ex As Exception
            Dim objErr As New ErrorMessage(ex)
            FatalError(objErr)
            End
        End Try
    End Sub

    Private Sub cmdPrevious_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdPrevious.Click
        Try
            ' Saving before going back keeps the user's choices when this step is shown again.
            AcceptData()
            gTmpOperation = eOperation.PreviousStep
            Me.Close()
        Catch ex As Exception
            Dim objErr As New ErrorMessage(ex)
            FatalError(objErr)
            End
        End Try
    End Sub

    Private Sub cmdNext_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdNext.Click
        Try
            AcceptData()
            gTmpOperation = eOperation.NextStep
            Me.Close()
        Catch ex As Exception
            Dim objErr As New ErrorMessage(ex)
            FatalError(objErr)
            End
        End Try
    End Sub

    Private Sub cmdEnd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdEnd.Click
        Try
            AcceptData()
            gTmpOperation = eOperation.Confirm
            Me.Close()
        Catch ex As Exception
            Dim objErr As New ErrorMessage(ex)
            FatalError(objErr)
            End
        End Try
    End Sub

    Public Sub AcceptData()
        Try
            gTmpExportGpx.wpt = chkWaypoints.Checked
            gTmpExportGpx.rte = chkRoutes.Checked
            gTmpExportGpx.trk = chkTracks.Checked

            gTmpExportKmlExt22 = chkKmlExt22.Checked
            ' CInt rounds a Decimal to the nearest integer, with halves going to the even value;
            ' for example, 2.5 becomes 2 and 3.5 becomes 4.
            gTmpExportKmlTransparency = CInt(numKmlTransparency.Value)
            gTmpExportKmlDrawOrder = CInt(numKmlDrawOrder.Value)

        Catch ex As Exception
            Dim objErr As New ErrorMessage(ex)
            FatalError(objErr)
            End
        End Try
    End Sub

End Class
End Namespace
