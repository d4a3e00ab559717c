' Converts GPX tracks into routes, one route per track, inside the loaded files. The convert
' handler makes two passes with the same filters: the first counts matching tracks to size the
' progress bar, and the second builds the routes and appends them to each file's route collection.
' The filters are all files or only the current one, and all tracks or only those flagged
' selected. The work runs on the UI thread, so the Cancel button and the loop share the mStop flag
' through Application.DoEvents. After the loop, the main window's status, menus, map and file
' manager are refreshed.
Imports Cartography
Imports WinForm

Friend Class frmMdiUtConvertTrkToRte

    ''' <summary>
    ''' Set by the Cancel handler and polled between tracks during conversion; reset at the start of
    ''' each run.
    ''' </summary>
    Private mStop As Boolean = False


    Public Sub New()
        InitializeComponent()

        ResizeFormResolution(Me, 100)
        LoadTheme(Me, gPreferences.general.theme)

    End Sub

    Private Sub frmMdiUtConvertTrkToRte_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Try

            ' Load Form
            LoadLayout(Me, "")

            cmdCancel.ForeColor = GetAlertColor(gPreferences.general.theme)

        Catch ex As Exception
            ' Any exception is passed to FatalError, and End then terminates the whole
            ' application; the other handlers follow the same pattern.
            FatalError(New ErrorMessage(ex))
            End

        End Try
    End Sub

    Private Sub frmMdiUtConvertTrkToRte_Closing(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles Me.Closing
        Try

            ' Save Form
            SaveLayout(Me, "")

        Catch ex As Exception
            FatalError(New ErrorMessage(ex))
            End

        End Try
    End Sub

    Private Sub cmdConvert_Click(sender As System.Object, e As System.EventArgs) Handles cmdConvert.Click
        Try

            ' For example, two files with three tracks each, one flagged selected in each,
            ' "selected only" checked and "current file only" unchecked, give cntTot = 2.
            Dim cntTot As Integer
            Dim newRte As Cartography.XsdGpx.rteType

            cntTot = 0

            ' Count the number of traces to be converted
            If IsNothing(gGpxs.gpxFileCollection) OrElse gGpxs.gpxFileCollection.Count = 0 Then
                MessageBox.Show(My.Resources.Messages.NothingToConvert, Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Exit Sub
            End If

            For ff = 0 To gGpxs.gpxFileCollection.Count - 1
                With gGpxs.gpxFileCollection.Item(ff).gpxs

                    ' Or does not short-circuit, but both operands are plain flags, so this is
                    ' true for every file when the option is unchecked and only for index
                    ' currentGpx when it is checked.
                    If Not optFileSelected.Checked Or ff = gGpxs.currentGpx Then
                        ' Is the file current

                        For i = 0 To CType(.trkCollection, ArrayList).Count - 1
                            ' For all traces

                            If Not optSelected.Checked Or (optSelected.Checked AndAlso Not IsNothing(.trkCollection(i).extensions.trkoptions.selected) AndAlso .trkCollection(i).extensions.trkoptions.selected) Then
                                cntTot += 1
                            End If
                        Next
                    End If
                End With
            Next

            ' Reached when the files hold no tracks or none passes the selection filter.
            If cntTot <= 0 Then
                MessageBox.Show(My.Resources.Messages.NothingToConvert, Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Exit Sub
            End If

            ' Set progress bar
            Cursor = Cursors.WaitCursor
            ' Only Cancel stays visible while the run lasts, so Convert and Close cannot be
            ' clicked again.
            proStatus.Visible = True
            proStatus.Value = 0
            proStatus.Maximum = cntTot
            cmdCancel.Visible = True
            cmdConvert.Visible = False
            cmdClose.Visible = False
            Refresh()

            ' Reset stop flag
            mStop = False

            ' Cycle through all gpx files
            For ff = 0 To gGpxs.gpxFileCollection.Count - 1

                With gGpxs.gpxFileCollection.Item(ff).gpxs

                    If Not optFileSelected.Checked Or ff = gGpxs.currentGpx Then
                        ' Is the file current

                        ' Cycle through all traces
                        For i = 0 To CType(.trkCollection, ArrayList).Count - 1

                            ' Processing this trace?
                            If Not optSelected.Checked Or (optSelected.Checked AndAlso Not IsNothing(.trkCollection(i).extensions.trkoptions.selected) AndAlso .trkCollection(i).extensions.trkoptions.selected) Then

                                ' Lets the pending Cancel click run so mStop can change mid-loop.
                                Application.DoEvents()
                                If mStop Then
                                    Exit For
                                End If
                                ' Both passes use identical filters, so Value ends at exactly
                                ' cntTot; a mismatch would push Value past Maximum, which
                                ' ProgressBar rejects with an exception.
                                proStatus.Value += 1

                                ' Create a new rte
                                newRte = New Cartography.XsdGpx.rteType

                                newRte.name = .trkCollection(i).name
                                newRte.desc = .trkCollection(i).desc
                                newRte.cmt = .trkCollection(i).cmt
                                newRte.src = .trkCollection(i).src
                                newRte.type = .trkCollection(i).type
                                newRte.number = .trkCollection(i).number
                                ' Route metadata comes field by field from the track; the links go
                                ' through ObjectCopy rather than being assigned directly.
                                newRte.linkCollection = ObjectCopy(.trkCollection(i).linkCollection)

                                ' For all trkptCollection
                                For j = 0 To CType(.trkCollection(i).trksegCollection, ArrayList).Count - 1
                                    ' Points of every segment are appended in order into a single
                                    ' route, so segment boundaries are lost: segments of 4 and 3
                                    ' points give a 7-point route.
                                    For z = 0 To CType(.trkCollection(i).trksegCollection(j).trkptCollection, ArrayList).Count - 1
                                        ' Add Rte Point
                                        Dim newRtePoint As Cartography.XsdGpx.wptType = ObjectCopy(.trkCollection(i).trksegCollection(j).trkptCollection(z))
                                        newRte.rteptCollection.Add(newRtePoint)
                                    Next
                                Next

                                ' Add the new route to the file
                                .rteCollection.Add(newRte)
                                ' Only files that actually received a route are flagged here.
                                gGpxs.gpxFileCollection.Item(ff).flModGpx = True

                            End If
                        Next

                        ' The Exit For above leaves only the track loop, so this check is needed
                        ' to stop the file loop too.
                        If mStop Then
                            Exit For
                        End If

                    End If
                End With
            Next

            ' The current file is flagged modified no matter which files the loops touched.
            gGpxs.gpxFileCollection.Item(gGpxs.currentGpx).flModGpx = True

            ' These calls run after a cancelled run too, so routes added before Cancel stay in the
            ' files.
            UndoRedoMemoAction()
            frmMdi.StatusBarGpx()
            frmMdi.SetMenuMdi(True)
            frmMdi.DrawMapForms(False, False, False, False, True, False, False, Nothing)
            frmMdi.RefreshFileManager()

            ' Reset progress bar
            proStatus.Visible = False
            cmdCancel.Visible = False
            cmdConvert.Visible = True
            cmdClose.Visible = True
            Refresh()
            Cursor = Cursors.Default

            ' The final message tells an aborted run apart from a complete one by the same flag.
            If mStop Then
                MessageBox.Show(My.Resources.Messages.OperationAborted, Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Information)
            Else
                MessageBox.Show(My.Resources.Messages.ConvertOk, Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Information)
            End If

        Catch ex As Exception
            FatalError(New ErrorMessage(ex))
            End

        End Try
    End Sub

    Private Sub cmdClose_Click(sender As System.Object, e As System.EventArgs) Handles cmdClose.Click
        Try

            ' Close form
            Me.Close()

        Catch ex As Exception
            FatalError(New ErrorMessage(ex))
            End

        End Try
    End Sub

    ''' <summary>
    ''' Only raises the flag; the conversion loop notices it at its next DoEvents call.
    ''' </summary>
    Private Sub cmdCancel_Click(sender As System.Object, e As System.EventArgs) Handles cmdCancel.Click
        Try

            ' Cancel
            mStop = True

        Catch ex As Exception
            FatalError(New ErrorMessage(ex))
            End

        End Try
    End Sub
End Class
