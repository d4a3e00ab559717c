''' <summary>
''' Converts GPX routes into tracks inside the loaded GPX files, either in every file or only the
''' current one, and either every route or only those flagged as selected. Clicking Convert first
''' counts the matching routes to size the progress bar, then walks the same files and routes again
''' and appends one new track per route to that file's track collection. The original routes are
''' left in place. The mStop flag is shared between the conversion loop and the Cancel button, and
''' DoEvents lets the Cancel click run in the middle of the loop.
''' </summary>
Friend Class frmMdiUtConvertRteToTrk
    ''' <summary>
    ''' Cleared before each conversion and set by Cancel; the loop checks it after every DoEvents
    ''' call.
    ''' </summary>
    Dim mStop As Boolean = False

    Public Sub New()

        ' Chiamata richiesta da Progettazione Windows Form.
        InitializeComponent()

        ' Aggiungere le eventuali istruzioni di inizializzazione dopo la chiamata a InitializeComponent().
        Call WinForm.FunctionsResolution.ResizeFormResolution(Me, 100)
        Call WinForm.FunctionsTheme.LoadTheme(Me, gPreferences.general.theme)
    End Sub

    Private Sub frmMdiUtConvertRteToTrk_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            ' This mirrors the SaveLayout call made when the form closes, so both must use the
            ' same key.
            Call FunctionsFrm.LoadLayout(Me, "")
            cmdCancel.ForeColor = WinForm.FunctionsTheme.GetAlertColor(gPreferences.general.theme)
        Catch ex As System.Exception
            ' Any failure is shown as a fatal error, and End then terminates the whole
            ' application.
            Call FatalError(New WinForm.ErrorMessage(ex))
            End
        End Try
    End Sub

    Private Sub frmMdiUtConvertRteToTrk_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles Me.Closing
        Try
            Call FunctionsFrm.SaveLayout(Me, "")
        Catch ex As System.Exception
            Call FatalError(New WinForm.ErrorMessage(ex))
            End
        End Try
    End Sub
    Private Sub cmdConvert_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdConvert.Click
        Try
            Dim rtecount As Integer = 0
            If IsNothing(gGpxs.gpxFileCollection) OrElse gGpxs.gpxFileCollection.Count = 0 Then
                MessageBox.Show(My.Resources.Messages.NothingToConvert, Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Exit Sub
            End If

            Dim intGpxFileNumber As Integer
            ' This first pass only counts routes for the progress bar maximum; its file and route
            ' filters must match the second pass exactly.
            For intGpxFileNumber = 0 To gGpxs.gpxFileCollection.Count - 1
                Dim mygpx As Cartography.XsdGpx.gpx = gGpxs.gpxFileCollection.Item(intGpxFileNumber).gpxs
                ' Without the "current file only" option every file qualifies; with it, only the
                ' index equal to currentGpx does.
                If optFileSelected.Checked = False Or intGpxFileNumber = gGpxs.currentGpx Then
                    Dim intRteNumber As Integer
                    For intRteNumber = 0 To mygpx.rteCollection.Count - 1
                        ' The selected flag may be Nothing, and AndAlso stops the comparison
                        ' before it is reached; such routes are skipped when only selected routes
                        ' are wanted.
                        If optSelected.Checked = False Or (optSelected.Checked = True AndAlso Not IsNothing(mygpx.rteCollection.Item(intRteNumber).extensions.rteoptions.selected) AndAlso mygpx.rteCollection.Item(intRteNumber).extensions.rteoptions.selected = True) Then
                            rtecount += 1
                        End If
                    Next
                End If
            Next

            ' For example, if only selected routes are requested and none carry a true flag, the
            ' count stays 0 and nothing is changed.
            If rtecount <= 0 Then
                MessageBox.Show(My.Resources.Messages.NothingToConvert, Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Exit Sub
            End If

            ' Only Cancel stays visible, so the user cannot start a second run or close the form
            ' while converting.
            Me.Cursor = Cursors.WaitCursor
            proStatus.Visible = True
            proStatus.Value = 0
            proStatus.Maximum = rtecount
            cmdCancel.Visible = True
            cmdConvert.Visible = False
            cmdClose.Visible = False
            Me.Refresh()

            mStop = False

            For intGpxFileNumber = 0 To gGpxs.gpxFileCollection.Count - 1
                Dim mygpx As Cartography.XsdGpx.gpx = gGpxs.gpxFileCollection.Item(intGpxFileNumber).gpxs
                If optFileSelected.Checked = False Or intGpxFileNumber = gGpxs.currentGpx Then
                    Dim intRteNumber As Integer
                    For intRteNumber = 0 To mygpx.rteCollection.Count - 1
                        If optSelected.Checked = False Or (optSelected.Checked = True AndAlso Not IsNothing(mygpx.rteCollection.Item(intRteNumber).extensions.rteoptions.selected) AndAlso mygpx.rteCollection.Item(intRteNumber).extensions.rteoptions.selected = True) Then
                            ' DoEvents pumps messages so a Cancel click can set mStop; routes
                            ' already turned into tracks before cancelling are kept.
                            System.Windows.Forms.Application.DoEvents()
                            If mStop = True Then
                                GoTo lblEnd
                            End If

                            ' Both passes use the same filter, so with 3 matching routes the value
                            ' climbs 1, 2, 3 and reaches the maximum without passing it.
                            proStatus.Value += 1
                            Dim newtrk As New Cartography.XsdGpx.trkType
                            Dim newtrkseg As New Cartography.XsdGpx.trksegType
                            newtrk.name = mygpx.rteCollection.Item(intRteNumber).name
                            newtrk.desc = mygpx.rteCollection.Item(intRteNumber).desc
                            newtrk.cmt = mygpx.rteCollection.Item(intRteNumber).cmt
                            newtrk.src = mygpx.rteCollection.Item(intRteNumber).src
                            newtrk.type = mygpx.rteCollection.Item(intRteNumber).type
                            newtrk.number = mygpx.rteCollection.Item(intRteNumber).number
                            newtrk.linkCollection = Cartography.Functions.ObjectCopy(mygpx.rteCollection.Item(intRteNumber).linkCollection)
                            Dim intWptNumber As Integer
                            For intWptNumber = 0 To mygpx.rteCollection.Item(intRteNumber).rteptCollection.Count - 1
                                ' Each route point becomes one track point of a single segment; a
                                ' route with no points gives a track with one empty segment.
                                Dim newtrkpt As Cartography.XsdGpx.wptType = Cartography.Functions.ObjectCopy(mygpx.rteCollection.Item(intRteNumber).rteptCollection(intWptNumber))
                                newtrkseg.trkptCollection.Add(newtrkpt)
                            Next intWptNumber
                            newtrk.trksegCollection.Add(newtrkseg)
                            mygpx.trkCollection.Add(newtrk)
                            ' Only files that actually received a track are flagged here.
                            gGpxs.gpxFileCollection.Item(intGpxFileNumber).flModGpx = True
                        End If
                    Next
                End If
            Next
lblEnd:
            ' The current file is flagged as modified even after an early cancel or when none of
            ' its routes qualified.
            gGpxs.gpxFileCollection.Item(gGpxs.currentGpx).flModGpx = True

            ' The undo snapshot is taken after the tracks are added, then the main window's
            ' status, menus, maps and file manager are refreshed.
            Call FunctionsGpx.UndoRedoMemoAction()

            Call frmMdi.StatusBarGpx()
            Call frmMdi.SetMenuMdi(True)
            Call frmMdi.DrawMapForms(False, False, False, False, True, False, False, Nothing)
            Call frmMdi.RefreshFileManager()

            proStatus.Visible = False
            cmdCancel.Visible = False
            cmdConvert.Visible = True
            cmdClose.Visible = True
            Me.Refresh()
            Me.Cursor = Cursors.Default
            ' The stop flag decides whether the user sees the aborted or the success message.
            If mStop = True Then
                MessageBox.Show(My.Resources.Messages.OperationAborted, Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Information)
            Else
                MessageBox.Show(My.Resources.Messages.ConvertOk, Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Information)
            End If


        Catch ex As System.Exception
            Call FatalError(New WinForm.ErrorMessage(ex))
            End
        End Try
    End Sub

    Private Sub cmdClose_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdClose.Click
        Try
            Me.Close()
        Catch ex As System.Exception
            Call FatalError(New WinForm.ErrorMessage(ex))
            End
        End Try
    End Sub

    Private Sub cmdCancel_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdCancel.Click
        Try
            ' This only raises the flag; the conversion stops when the loop next checks it after
            ' DoEvents.
            mStop = True
        Catch ex As System.Exception
            Call FatalError(New WinForm.ErrorMessage(ex))
            End
        End Try
    End Sub
End Class
