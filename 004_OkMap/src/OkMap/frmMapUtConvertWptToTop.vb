' Copies the waypoints of the current GPX file into the current toponym file as toponyms, either
' all of them or only those flagged as selected, depending on optSelected. The convert handler
' walks the waypoint list twice with the same filter: first to count matches, which sizes the
' progress bar and rejects an empty job, then to build the toponyms. The mStop flag is shared with
' the cancel handler, and the loop pumps messages so a Cancel click can be seen while it runs.
' Each handler reports exceptions through App.FatalError and then ends the process.
Namespace OkMap
Friend Class frmMapUtConvertWptToTop
#Region "Dichiarazione Variabili"

    ''' <summary>
    ''' Set by cmdCancel_Click and read by the convert loop; it is reset to False before each run,
    ''' so an earlier cancel does not abort the next conversion.
    ''' </summary>
    Private mStop As Boolean = False
#End Region
#Region "Events"
    ''' <summary>
    ''' Saves the window layout as the form closes.
    ''' </summary>
    Private Sub frmMapUtConvertWptToTop_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles Me.Closing
        Try
            FunctionsFrm.SaveLayout(Me, "")
        Catch ex As Exception
            Dim msgErr As New WinForm.ErrorMessage(ex)
            App.FatalError(msgErr)
            End
        End Try
    End Sub
    ''' <summary>
    ''' Convert gpx to top
    ''' </summary>
    Private Sub cmdConvert_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdConvert.Click
        Try
            ' Counted with the same filter as the second loop, so the progress bar Maximum equals
            ' the number of increments the bar will get.
            Dim nwp As Integer = 0
            If IsNothing(App.gGpxs.gpxFileCollection) OrElse
               App.gGpxs.gpxFileCollection.Count = 0 Then
                System.Windows.Forms.MessageBox.Show(My.Resources.Messages.NothingToConvert, Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Exit Sub
            End If
            Dim objgpx As Cartography.XsdGpx.gpx = App.gGpxs.gpxFileCollection(App.gGpxs.currentGpx).gpxs
            For x As Integer = 0 To objgpx.wptCollection.Count - 1 Step 1
                If Me.optSelected.Checked = False Or
                   (Me.optSelected.Checked = True AndAlso
                   Not IsNothing(objgpx.wptCollection(x).extensions.wptoptions.selected) AndAlso
                   objgpx.wptCollection(x).extensions.wptoptions.selected = True) Then
                    nwp += 1
                End If
            Next
            If nwp <= 0 Then
                System.Windows.Forms.MessageBox.Show(My.Resources.Messages.NothingToConvert, Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Exit Sub
            End If
            Me.Cursor = System.Windows.Forms.Cursors.WaitCursor
            ' When no toponym file is loaded, a new unnamed one is created, marked modified and
            ' made current, so the toponyms have somewhere to go.
            Dim idxToponyms As Integer
            If IsNothing(App.gToponyms.toponymFileCollection) OrElse
               App.gToponyms.toponymFileCollection.Count = 0 Then
                App.gToponyms.toponymFileCollection.Add()
                idxToponyms = App.gToponyms.toponymFileCollection.Count - 1
                App.gToponyms.toponymFileCollection(idxToponyms).toponyms = New Cartography.XsdToponyms.toponyms
                App.gToponyms.toponymFileCollection(idxToponyms).fileNameTop = ""
                App.gToponyms.toponymFileCollection(idxToponyms).flModTop = True
                App.gToponyms.currentTop = idxToponyms
            End If
            Dim objTop As Cartography.XsdToponyms.toponyms = App.gToponyms.toponymFileCollection(App.gToponyms.currentTop).toponyms
            Me.proStatus.Visible = True
            Me.proStatus.Value = 0
            Me.proStatus.Maximum = nwp
            Me.cmdCancel.Visible = True
            Me.cmdConvert.Visible = False
            Me.cmdClose.Visible = False
            Me.Refresh()
            mStop = False
            ' Second pass with the same filter; only this pass builds and adds toponyms.
            For x As Integer = 0 To objgpx.wptCollection.Count - 1 Step 1
                If Me.optSelected.Checked = False Or
                    (Me.optSelected.Checked = True AndAlso
                   Not IsNothing(objgpx.wptCollection(x).extensions.wptoptions.selected) AndAlso
                   objgpx.wptCollection(x).extensions.wptoptions.selected = True) Then
                    ' Lets the Cancel button's click run; the flag is checked before each matching
                    ' waypoint is added, so toponyms added earlier stay in the file.
                    Application.DoEvents()
                    If mStop = True Then Exit For
                    Me.proStatus.Value += 1
                    Dim objTopToAdd As New Cartography.XsdToponyms.toponymType
                    ' The name source follows the checked option; for example, with optDesc
                    ' checked and an empty desc, the toponym falls back to the waypoint name.
                    If Me.optName.Checked = True Then
                        objTopToAdd.name = objgpx.wptCollection(x).name
                    End If
                    If Me.optDesc.Checked = True Then
                        objTopToAdd.name = objgpx.wptCollection(x).desc
                    End If
                    If Me.optCmt.Checked = True Then
                        objTopToAdd.name = objgpx.wptCollection(x).cmt
                    End If
                    If objTopToAdd.name = "" Then objTopToAdd.name = objgpx.wptCollection(x).name
                    ' Type is copied only when the waypoint has a non-empty one, and elevation
                    ' only when it is specified, leaving the toponym defaults otherwise.
                    If Not objgpx.wptCollection(x).type = "" Then
                        objTopToAdd.type1 = objgpx.wptCollection(x).type
                    End If
                    objTopToAdd.lon = objgpx.wptCollection(x).lon
                    objTopToAdd.lat = objgpx.wptCollection(x).lat
                    If objgpx.wptCollection(x).peleSpecified Then
                        objTopToAdd.ele = objgpx.wptCollection(x).ele
                    End If
                    objTop.toponymCollection.Add(objTopToAdd)
                End If
            Next
            ' This also runs after a cancel, so a partial conversion is still marked modified,
            ' recorded for undo and redrawn.
            App.gToponyms.toponymFileCollection(App.gToponyms.currentTop).flModTop = True
            FunctionsGpx.UndoRedoMemoAction()
            frmMdi.StatusBarToponyms()
            frmMdi.SetMenuMdi(True)
            frmMdi.DrawToBufferMaps(Nothing)
            frmMdi.RefreshFileManager()
            ' Restores the progress bar and buttons that were swapped out before the loop.
            Me.proStatus.Visible = False
            Me.cmdCancel.Visible = False
            Me.cmdConvert.Visible = True
            Me.cmdClose.Visible = True
            Me.Refresh()
            Me.Cursor = System.Windows.Forms.Cursors.Default
            If mStop = True Then
                System.Windows.Forms.MessageBox.Show(My.Resources.Messages.OperationAborted, Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Information)
            Else
                System.Windows.Forms.MessageBox.Show(My.Resources.Messages.ConvertOk, Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Information)
            End If
        Catch ex As Exception
            Dim msgErr As New WinForm.ErrorMessage(ex)
            App.FatalError(msgErr)
            End
        End Try
    End Sub
    ''' <summary>
    ''' Close window
    ''' </summary>
    Private Sub cmdClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdClose.Click
        Try
            Me.Close()
        Catch ex As Exception
            Dim msgErr As New WinForm.ErrorMessage(ex)
            App.FatalError(msgErr)
            End
        End Try
    End Sub
    ''' <summary>
    ''' Only raises the flag; the convert loop stops at its next check.
    ''' </summary>
    Private Sub cmdCancel_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdCancel.Click
        Try
            mStop = True
        Catch ex As Exception
            Dim msgErr As New WinForm.ErrorMessage(ex)
            App.FatalError(msgErr)
            End
        End Try
    End Sub
#End Region

End Class
End Namespace
