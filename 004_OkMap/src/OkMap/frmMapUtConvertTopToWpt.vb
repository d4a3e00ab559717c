' Converts the toponyms of the current toponym file into GPX waypoints and appends them to the
' current gpx, creating an empty unsaved gpx first if none is loaded. The Convert click counts the
' toponyms to convert (all of them, or only the selected ones when optSelected is checked) and
' sizes the progress bar to that count. It then runs the same filter again while pumping messages,
' so a Cancel click can set mStop and stop the loop. Afterwards it updates the gpx bounds,
' modified flag and undo history, and refreshes the main window. Any exception is fatal and ends
' the application.
Imports System.ComponentModel
Imports System.Windows.Forms
Imports System.Runtime.InteropServices
Imports Cartography.Functions
Imports Cartography.Layer
Imports Cartography.FunctionsTop
Imports WinForm

Namespace OkMap
Friend Class frmMapUtConvertTopToWpt

    ''' <summary>
    ''' Shared by cmdConvert_Click and cmdCancel_Click; cleared before each conversion loop and
    ''' checked once per converted toponym.
    ''' </summary>
    Private mStop As Boolean = False

    ''' <summary>
    ''' Stores the form layout each time the form closes, including closes started by cmdClose.
    ''' </summary>
    Private Sub frmMapUtConvertTopToWpt_Closing(ByVal sender As Object, ByVal e As CancelEventArgs) Handles Me.Closing

        Try

            'Salva Layout
            FunctionsFrm.SaveLayout(Me, "")

        Catch ex As System.Exception

            ' Errors go to App.FatalError, and the End that follows terminates the whole
            ' application, not just this form.
            Dim myError As New ErrorMessage(ex)
            App.FatalError(myError)
            End

        End Try

    End Sub

    Private Sub cmdConvert_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmdConvert.Click

        Try

            Dim i As Integer
            Dim iCount As Integer

            'Nessun Top da convertire
            If IsNothing(App.gToponyms.toponymFileCollection) OrElse App.gToponyms.toponymFileCollection.Count = 0 Then
                MessageBox.Show(My.Resources.Messages.NothingToConvert, Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Exit Sub
            End If

            'toponymsType Corrente
            Dim top As Cartography.XsdToponyms.toponyms = App.gToponyms.toponymFileCollection.Item(App.gToponyms.currentTop).toponyms

            'Conteggio toponymsType da convertire
            For i = 0 To top.toponymCollection.Count - 1
                ' Or evaluates both sides, so with optSelected unchecked every toponym counts;
                ' otherwise only those whose selected value is set and True. Example: 10 toponyms
                ' with 3 selected gives iCount 3 when optSelected is checked and 10 when it is
                ' not.
                If optSelected.Checked = False Or (optSelected.Checked = True AndAlso _
                                              Not IsNothing(top.toponymCollection(i).selected) AndAlso _
                                              top.toponymCollection(i).selected = True) Then
                    iCount = iCount + 1
                End If
            Next i
            'Nessun toponymsType da convertire
            If iCount <= 0 Then
                MessageBox.Show(My.Resources.Messages.NothingToConvert, Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Exit Sub
            End If

            'Cursore WaitCursor
            Me.Cursor = System.Windows.Forms.Cursors.WaitCursor

            'Aggiunge Gpx se non Carricato
            If IsNothing(App.gGpxs.gpxFileCollection) OrElse App.gGpxs.gpxFileCollection.Count = 0 Then
                ' Builds an in-memory gpx with an empty file name, already flagged as modified,
                ' and makes it current so the waypoints have a target.
                App.gGpxs.gpxFileCollection.Add()
                App.gGpxs.gpxFileCollection.Item(0).gpxs = New Cartography.XsdGpx.gpx
                App.gGpxs.gpxFileCollection.Item(0).fileNameGpx = ""
                App.gGpxs.gpxFileCollection.Item(0).flModGpx = True
                App.gGpxs.currentGpx = 0
            End If

            'gpx Corrente
            Dim gpx As Cartography.XsdGpx.gpx = App.gGpxs.gpxFileCollection.Item(App.gGpxs.currentGpx).gpxs

            'Setta Progress
            proStatus.Visible = True
            proStatus.Value = 0
            ' The loop below adds 1 per converted toponym using the same filter, so a completed
            ' run ends with Value exactly equal to Maximum.
            proStatus.Maximum = iCount
            cmdCancel.Visible = True
            ' Only Cancel stays visible during the run, so the user cannot start a second
            ' conversion or close the form in the middle of the loop.
            cmdConvert.Visible = False
            cmdClose.Visible = False

            Me.Refresh()
            mStop = False

            'Aggiunge waypoint al gpx corrente
            For i = 0 To top.toponymCollection.Count - 1

                If optSelected.Checked = False Or (optSelected.Checked = True AndAlso _
                                              Not IsNothing(top.toponymCollection(i).selected) AndAlso _
                                              top.toponymCollection(i).selected = True) Then

                    ' DoEvents lets cmdCancel_Click run. Once it sets mStop the loop exits, and
                    ' the waypoints already added stay in the gpx.
                    Application.DoEvents() : If mStop Then Exit For

                    'Progressbar
                    proStatus.Value += 1

                    'wpt
                    Dim wayPoint As New Cartography.XsdGpx.wptType
                    ' The waypoint name is cut to the preferred maximum length, while desc keeps
                    ' the full toponym name.
                    wayPoint.name = Cartography.Functions.TruncateTrim(top.toponymCollection(i).name, App.gPreferences.waypoint.nameMaxLen)
                    wayPoint.desc = top.toponymCollection(i).name
                    ' An empty type1 leaves the waypoint type unset instead of writing an empty
                    ' string.
                    If top.toponymCollection(i).type1 <> "" Then
                        wayPoint.type = top.toponymCollection(i).type1
                    End If
                    wayPoint.lon = top.toponymCollection(i).lon
                    wayPoint.lat = top.toponymCollection(i).lat
                    'Elevazione
                    If top.toponymCollection(i).peleSpecified Then
                        wayPoint.ele = top.toponymCollection(i).ele
                    End If
                    'Aggiunge wpt
                    gpx.wptCollection.Add(wayPoint)

                End If

            Next i

            'Setta Bounds
            Cartography.FunctionsGpx.SetGpxBounds(gpx)

            'Gpx Modificato
            App.gGpxs.gpxFileCollection.Item(App.gGpxs.currentGpx).flModGpx = True

            'Undo Memo Action
            FunctionsGpx.UndoRedoMemoAction()

            'Aggiorna Status Bar
            My.Forms.frmMdi.StatusBarGpx()
            'Aggiorna Popup e Toolbar
            My.Forms.frmMdi.SetMenuMdi(True)
            'Aggiorna Disegno
            My.Forms.frmMdi.DrawToBufferMaps(Nothing)
            'Aggiorna manager
            My.Forms.frmMdi.RefreshFileManager()

            ' Bounds, modified flag, undo memo and main window refresh have already run at this
            ' point even after a cancel, so a partial conversion is kept as a normal edit.
            proStatus.Visible = False
            cmdCancel.Visible = False
            cmdConvert.Visible = True
            cmdClose.Visible = True

            Me.Refresh()

            'Ripristina cursore
            Me.Cursor = System.Windows.Forms.Cursors.Default

            ' mStop is the only thing that decides between the aborted and the success message.
            If mStop Then
                MessageBox.Show(My.Resources.Messages.OperationAborted, Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Asterisk)
            Else
                MessageBox.Show(My.Resources.Messages.ConvertOk, Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Asterisk)
            End If

        Catch ex As System.Exception

            Dim myError As New ErrorMessage(ex)
            App.FatalError(myError)
            End

        End Try

    End Sub

    Private Sub cmdClose_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmdClose.Click

        Try

            Me.Close()

        Catch ex As System.Exception

            Dim myError As New ErrorMessage(ex)
            App.FatalError(myError)
            End

        End Try

    End Sub

    Private Sub cmdCancel_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmdCancel.Click

        Try

            ' Only sets the flag; the conversion loop notices it at its next DoEvents, before the
            ' next waypoint is built.
            mStop = True

        Catch ex As System.Exception

            Dim myError As New ErrorMessage(ex)
            App.FatalError(myError)
            End

        End Try

    End Sub

End Class
End Namespace
