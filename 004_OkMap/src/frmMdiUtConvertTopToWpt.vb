' Converts the application's loaded toponyms into GPX waypoints and appends them to the current
' GPX file. The convert handler makes two passes over the toponym files using the same filter. The
' first pass counts the matches so it can reject empty input and size the progress bar. The second
' pass builds one waypoint per match. The shared mStop flag is set by the cancel button and polled
' during the second pass, so the user can abort part way, and any waypoints already added are
' kept.
Imports WeifenLuo.WinFormsUI.Docking

Friend Class frmMdiUtConvertTopToWpt
    ''' <summary>
    ''' Reset to False before each run, set to True only by cmdCancel_Click, and read inside the
    ''' conversion loop.
    ''' </summary>
    Private mStop As Boolean = False

    Public Sub New()

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        WinForm.FunctionsResolution.ResizeFormResolution(Me, 100)
        'Carico il tema da App.
        WinForm.FunctionsTheme.LoadTheme(Me, App.gPreferences.general.theme)
    End Sub

    Private Sub frmMdiUtConvertTopToWpt_Load(ByVal sender As System.Object,
                                   ByVal e As System.EventArgs) Handles MyBase.Load
        Try

            FunctionsFrm.LoadLayout(Me, "")

            cmdCancel.ForeColor = WinForm.FunctionsTheme.GetAlertColor(App.gPreferences.general.theme)

        Catch ex As Exception
            ' End terminates the whole application after the error is reported, not just this
            ' form.
            App.FatalError(New WinForm.ErrorMessage(ex))
            End
        End Try
    End Sub

    Private Sub frmMdiUtConvertTopToWpt_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles Me.Closing
        Try

            FunctionsFrm.SaveLayout(Me, "")

        Catch ex As Exception
            App.FatalError(New WinForm.ErrorMessage(ex))
            End
        End Try
    End Sub

    Private Sub cmdConvert_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdConvert.Click
        Try

            ' First pass: count the matching toponyms only, without converting anything yet.
            Dim mElements As Integer = 0
            'Controllo se e'presente un file
            If IsNothing(App.gToponyms.toponymFileCollection) OrElse App.gToponyms.toponymFileCollection.Count = 0 Then
                MessageBox.Show(My.Resources.Messages.NothingToConvert, Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Exit Sub
            End If
            'Controllo quante righe ho da convertire.
            For mFile As Integer = 0 To App.gToponyms.toponymFileCollection.Count - 1
                Dim mTop As Cartography.XsdToponyms.toponyms = App.gToponyms.toponymFileCollection(mFile).toponyms
                'Se sono nel file corrente o se devo convertire tutti.
                If Not optFileSelected.Checked Or mFile = App.gToponyms.currentTop Then
                    For mTopList As Integer = 0 To mTop.toponymCollection.Count - 1
                        ' With optSelected unchecked, every toponym matches. With it checked, a
                        ' toponym matches only when selected is not Nothing and True. For example,
                        ' selected values True, False and Nothing count as 1 with optSelected
                        ' checked and 3 without.
                        If Not optSelected.Checked Or
                            (optSelected.Checked AndAlso
                            Not IsNothing(mTop.toponymCollection(mTopList).selected) AndAlso
                            mTop.toponymCollection(mTopList).selected) Then
                            mElements = mElements + 1
                        End If
                    Next
                End If
            Next
            If mElements <= 0 Then
                MessageBox.Show(My.Resources.Messages.NothingToConvert, Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Exit Sub
            End If

            Me.Cursor = Cursors.WaitCursor

            ' When no GPX file is loaded, a blank unnamed one is created, made current and flagged
            ' as modified.
            If IsNothing(App.gGpxs.gpxFileCollection) OrElse App.gGpxs.gpxFileCollection.Count = 0 Then
                App.gGpxs.gpxFileCollection.Add()
                App.gGpxs.gpxFileCollection(0).gpxs = New Cartography.XsdGpx.gpx()
                App.gGpxs.gpxFileCollection(0).fileNameGpx = ""
                App.gGpxs.gpxFileCollection(0).flModGpx = True
                App.gGpxs.currentGpx = 0
            End If

            Dim mGpx As Cartography.XsdGpx.gpx = App.gGpxs.gpxFileCollection(App.gGpxs.currentGpx).gpxs

            proStatus.Visible = True
            proStatus.Value = 0
            ' The second pass uses the identical filter, so proStatus.Value is incremented exactly
            ' up to this maximum.
            proStatus.Maximum = mElements
            cmdCancel.Visible = True
            ' Convert and close are hidden while the loop runs, because DoEvents would otherwise
            ' let them be clicked again mid-conversion.
            cmdConvert.Visible = False
            cmdClose.Visible = False
            Me.Refresh()
            mStop = False

            'Carico la lista dei topo
            For mFile As Integer = 0 To App.gToponyms.toponymFileCollection.Count - 1
                Dim mTop As Cartography.XsdToponyms.toponyms = App.gToponyms.toponymFileCollection(mFile).toponyms
                'Se sono nel file corrente o se devo convertire tutti.
                If Not optFileSelected.Checked Or mFile = App.gToponyms.currentTop Then
                    For mTopList As Integer = 0 To mTop.toponymCollection.Count - 1
                        If Not optSelected.Checked Or
                            (optSelected.Checked AndAlso
                            Not IsNothing(mTop.toponymCollection(mTopList).selected) AndAlso
                            mTop.toponymCollection(mTopList).selected) Then
                            ' Pending UI messages are processed here, which lets a cancel click
                            ' run and set mStop while this loop occupies the UI thread.
                            System.Windows.Forms.Application.DoEvents()
                            If mStop Then
                                ' Leaves both loops at once but still runs the bounds,
                                ' modified-flag and UI-restore steps below.
                                GoTo EndConvert
                            End If
                            proStatus.Value += 1
                            'Creo un nuovo punto nel Gpx.
                            Dim mWpt As New Cartography.XsdGpx.wptType
                            ' The name passes through TruncateTrim with the configured waypoint
                            ' name length, while desc keeps the full toponym name.
                            mWpt.name = Cartography.Functions.TruncateTrim(mTop.toponymCollection(mTopList).name, App.gPreferences.waypoint.nameMaxLen)
                            mWpt.desc = mTop.toponymCollection(mTopList).name
                            ' The waypoint type is left unset when type1 is empty.
                            If mTop.toponymCollection(mTopList).type1 <> "" Then
                                mWpt.type = mTop.toponymCollection(mTopList).type1
                            End If
                            mWpt.lon = mTop.toponymCollection(mTopList).lon
                            mWpt.lat = mTop.toponymCollection(mTopList).lat
                            ' Elevation is copied only when peleSpecified says the toponym carries
                            ' one.
                            If mTop.toponymCollection(mTopList).peleSpecified Then
                                mWpt.ele = mTop.toponymCollection(mTopList).ele
                            End If
                            'Aggiungo al Gpx.
                            mGpx.wptCollection.Add(mWpt)
                        End If
                    Next
                End If
            Next
' Both normal completion and cancellation arrive here, so bounds are computed over every waypoint
' now in the GPX, including a partial set.
EndConvert:

            'Calcolo i bounds.
            Cartography.FunctionsGpx.SetGpxBounds(mGpx)

            ' The GPX is marked modified and an undo/redo step is recorded even after a cancel,
            ' since the waypoints already added remain.
            App.gGpxs.gpxFileCollection.Item(App.gGpxs.currentGpx).flModGpx = True
            FunctionsGpx.UndoRedoMemoAction()

            ' Refreshes the main window's status bar, menus, map and file manager so they reflect
            ' the new waypoints.
            My.Forms.frmMdi.StatusBarGpx()
            My.Forms.frmMdi.SetMenuMdi(True)
            My.Forms.frmMdi.DrawMapForms(False, False, False, False, True, False, False, Nothing)
            My.Forms.frmMdi.RefreshFileManager()

            proStatus.Visible = False
            cmdCancel.Visible = False
            cmdConvert.Visible = True
            cmdClose.Visible = True
            Me.Refresh()
            Me.Cursor = Cursors.Default

            ' mStop tells an aborted run from a completed one.
            If mStop Then
                MessageBox.Show(My.Resources.Messages.OperationAborted, Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Information)
            Else
                MessageBox.Show(My.Resources.Messages.ConvertOk, Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Information)
            End If

        Catch ex As Exception
            App.FatalError(New WinForm.ErrorMessage(ex))
            End
        End Try
    End Sub

    Private Sub cmdClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdClose.Click
        Try

            Me.Close()

        Catch ex As Exception
            App.FatalError(New WinForm.ErrorMessage(ex))
            End
        End Try
    End Sub

    Private Sub cmdCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCancel.Click
        Try

            ' Only raises the flag; the loop stops when it next checks mStop after DoEvents, which
            ' happens at the next matching toponym.
            mStop = True

        Catch ex As Exception
            App.FatalError(New WinForm.ErrorMessage(ex))
            End
        End Try
    End Sub

End Class
