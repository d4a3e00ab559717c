' Gives random line colors to GPX tracks, across every loaded file or only the current one, and
' across all tracks or only those flagged as selected. The Color handler makes two passes with the
' same filter. The first pass counts the matching tracks to size the progress bar. The second pass
' recolors each matching track and marks its file as modified. Between tracks it pumps messages so
' that Cancel can set mStop and cut the run short. Any exception is reported through FatalError,
' and then End terminates the application.
Imports System.ComponentModel
Imports WinForm

Friend Class frmMdiUtColorTrk
    ''' <summary>
    ''' Cancel flag. cmdCancel sets it, the coloring loop polls it, and cmdColor resets it to False
    ''' before each run.
    ''' </summary>
    Private mStop As Boolean = False
    Public Sub New()
        ' Cet appel est requis par le concepteur.
        InitializeComponent()
        'resolution
        FunctionsResolution.ResizeFormResolution(Me, 100)
        'theme
        FunctionsTheme.LoadTheme(Me, App.gPreferences.general.theme)
    End Sub
    Private Sub frmMdiUtColorTrk_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            ' Restores the form layout saved under the same empty key in the Closing handler.
            LoadLayout(Me, "")
            cmdCancel.ForeColor = FunctionsTheme.GetAlertColor(App.gPreferences.general.theme)
        Catch ex As Exception
            FatalError(New ErrorMessage(ex))
            End
        End Try
    End Sub
    Private Sub frmMdiUtColorTrk_Closing(sender As Object, e As CancelEventArgs) Handles Me.Closing
        Try
            SaveLayout(Me, "")
        Catch ex As Exception
            FatalError(New ErrorMessage(ex))
            End
        End Try
    End Sub
    Private Sub cmdColor_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdColor.Click
        Try
            Dim i As Integer
            Dim ii As Integer
            Dim totcount As Integer
            'count total
            totcount = 0
            ' Exits early when no files are loaded, so the loops below never index an empty
            ' collection.
            If IsNothing(App.gGpxs.gpxFileCollection) OrElse App.gGpxs.gpxFileCollection.Count = 0 Then
                MessageBox.Show(My.Resources.Messages.NothingToColor, Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Exit Sub
            End If
            ' Counting pass only. Its filter must stay identical to the coloring pass, because
            ' Value grows once per matching track and may not exceed Maximum.
            For i = 0 To App.gGpxs.gpxFileCollection.Count - 1
                With App.gGpxs.gpxFileCollection.Item(i).gpxs
                    If (optFileSelected.Checked = False) Or (i = App.gGpxs.currentGpx) Then
                        For ii = 0 To .trkCollection.Count - 1
                            ' When only selected tracks are wanted, a track with no selected value
                            ' counts as unselected. For example, three tracks flagged True,
                            ' Nothing and False give a count of 1.
                            If optSelected.Checked = False Or (optSelected.Checked = True AndAlso Not IsNothing(.trkCollection.Item(ii).extensions.trkoptions.selected) AndAlso .trkCollection.Item(ii).extensions.trkoptions.selected = True) Then
                                totcount = totcount + 1
                            End If
                        Next ii
                    End If
                End With
            Next i
            If totcount <= 0 Then
                MessageBox.Show(My.Resources.Messages.NothingToColor, Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Exit Sub
            End If
            ' During the run, Cancel is the only button shown, so Color and Close can't be pressed
            ' again mid-loop.
            Me.Cursor = Cursors.WaitCursor
            proStatus.Visible = True
            proStatus.Value = 0
            proStatus.Maximum = totcount
            cmdCancel.Visible = True
            cmdColor.Visible = False
            cmdClose.Visible = False
            Me.Refresh()
            mStop = False

            'action process
            For i = 0 To App.gGpxs.gpxFileCollection.Count - 1
                With App.gGpxs.gpxFileCollection.Item(i).gpxs
                    If (optFileSelected.Checked = False) Or (i = App.gGpxs.currentGpx) Then
                        For ii = 0 To .trkCollection.Count - 1
                            If optSelected.Checked = False Or (optSelected.Checked = True AndAlso Not IsNothing(.trkCollection.Item(ii).extensions.trkoptions.selected) AndAlso .trkCollection.Item(ii).extensions.trkoptions.selected = True) Then
                                ' Lets a Cancel click run between tracks. Tracks already recolored
                                ' before the cancel keep their new colors.
                                Application.DoEvents()
                                If mStop Then GoTo get_out
                                proStatus.Value += 1
                                .trkCollection.Item(ii).extensions.line.color = Cartography.Functions.ColorToRgb(App.RandomRGBColor)
                                App.gGpxs.gpxFileCollection.Item(i).flModGpx = True
                            End If
                        Next ii
                    End If
                End With
            Next i
get_out:
            ' Reached both when the loop finishes and through the jump on cancel. The undo
            ' snapshot, map redraw and file-manager refresh therefore run on either path.
            App.gGpxs.gpxFileCollection.Item(App.gGpxs.currentGpx).flModGpx = True
            UndoRedoMemoAction()
            My.Forms.frmMdi.DrawMapForms(False, False, False, False, True, False, False, Nothing)
            My.Forms.frmMdi.RefreshFileManager()

            proStatus.Visible = False
            cmdCancel.Visible = False
            cmdColor.Visible = True
            cmdClose.Visible = True
            Me.Refresh()
            Me.Cursor = Cursors.Default

            ' mStop still shows whether the run was cut short, which selects the message.
            If (mStop) Then
                MessageBox.Show(My.Resources.Messages.OperationAborted, Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Information)
            Else
                MessageBox.Show(My.Resources.Messages.OperationOk, Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Information)
            End If
        Catch ex As Exception
            FatalError(New ErrorMessage(ex))
            End
        End Try
    End Sub
    Private Sub cmdClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdClose.Click
        Try
            Me.Close()
        Catch ex As Exception
            FatalError(New ErrorMessage(ex))
            End
        End Try
    End Sub
    Private Sub cmdCancel_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmdCancel.Click
        Try
            ' Only raises the flag. The loop notices it at its next check, after DoEvents.
            mStop = True
        Catch ex As Exception
            FatalError(New ErrorMessage(ex))
            End
        End Try
    End Sub
End Class
