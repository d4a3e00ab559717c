' Turns waypoints from the loaded GPX files into toponym entries, which are appended to the
' current toponym file. On Convert, a first pass counts the waypoints that pass the option
' filters: all files or only the current one, and all waypoints or only selected ones. A second
' pass with the same filters copies each waypoint, driving a progress bar. The Cancel button and
' that second pass share the mStop flag, which the loop reads after each Application.DoEvents
' call. Afterwards the file is flagged modified, an undo step is recorded and the main window is
' refreshed.
Partial Friend Class frmMdiUtConvertWptToTop
    ''' <summary>
    ''' Set by cmdCancel_Click and polled by the copy loop; cmdConvert_Click resets it before each
    ''' run.
    ''' </summary>
    Private mStop As Boolean = False
    Sub New()

        ' Cet appel est requis par le concepteur.
        InitializeComponent()

        ' Ajoutez une initialisation quelconque après l'appel InitializeComponent().
        WinForm.FunctionsResolution.ResizeFormResolution(Me, 100)        ' Redimensionne selon la résolution de l'écran
        ' Sizing and theming run in the constructor, so the form is already adjusted when Load
        ' restores its layout.
        WinForm.FunctionsTheme.LoadTheme(Me, App.gPreferences.general.theme)                ' thème sélectionné

    End Sub

    Private Sub frmMdiUtConvertWptToTop_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            ' Uses the same empty key as SaveLayout in Closing, so the layout saved on close is
            ' the one restored here.
            FunctionsFrm.LoadLayout(Me, "")


            ' Any exception in these handlers goes to App.FatalError, and End then terminates the
            ' whole application.
            cmdCancel.ForeColor = WinForm.FunctionsTheme.GetAlertColor(App.gPreferences.general.theme)
        Catch ex As Exception
            ' En cas d'erreur
            App.FatalError(New WinForm.ErrorMessage(ex))        ' message d'erreur
            End
        End Try

    End Sub

    Private Sub frmMdiUtConvertWptToTop_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles Me.Closing
        Try


            ' The form is going to be closed 
            FunctionsFrm.SaveLayout(Me, "")


        Catch ex As Exception
            ' En cas d'erreur
            App.FatalError(New WinForm.ErrorMessage(ex))        ' message d'erreur
            End
        End Try

    End Sub

    Private Sub cmdConvert_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdConvert.Click
        Try
            ' This counting pass uses the same filters as the copy pass, so the progress bar
            ' maximum equals the number of increments.
            Dim mCptGpx As Integer = 0
            If IsNothing(App.gGpxs.gpxFileCollection) OrElse App.gGpxs.gpxFileCollection.Count = 0 Then
                MessageBox.Show(My.Resources.Messages.NothingToConvert, Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Exit Sub
            End If
            For mCptFileGpx = 0 To App.gGpxs.gpxFileCollection.Count - 1
                Dim xFile As Cartography.XsdGpx.gpx = App.gGpxs.gpxFileCollection(mCptFileGpx).gpxs
                ' A file is used when the selected-file option is off, or when its index is the
                ' current GPX.
                If Not optFileSelected.Checked Or mCptFileGpx = App.gGpxs.currentGpx Then
                    For i = 0 To xFile.wptCollection.Count - 1
                        ' The selected flag can be Nothing, so it is tested with IsNothing before
                        ' its value is read; when the selected-only option is off, every waypoint
                        ' counts.
                        If Not optSelected.Checked Or (optSelected.Checked AndAlso Not IsNothing(xFile.wptCollection(i).extensions.wptoptions.selected) AndAlso xFile.wptCollection(i).extensions.wptoptions.selected) Then
                            mCptGpx = mCptGpx + 1
                        End If
                    Next i
                End If
            Next mCptFileGpx

            ' Reached when GPX files exist but no waypoint passes the filters.
            If mCptGpx <= 0 Then
                MessageBox.Show(My.Resources.Messages.NothingToConvert, Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Exit Sub
            End If

            Cursor = Cursors.WaitCursor
            ' With no toponym file open, an empty unnamed file is appended, flagged modified and
            ' made current, so there is always a target.
            If IsNothing(App.gToponyms.toponymFileCollection) OrElse App.gToponyms.toponymFileCollection.Count = 0 Then

                App.gToponyms.toponymFileCollection.Add()
                Dim thisTop As Integer = App.gToponyms.toponymFileCollection.Count - 1
                App.gToponyms.toponymFileCollection(thisTop).toponyms = New Cartography.XsdToponyms.toponyms
                App.gToponyms.toponymFileCollection(thisTop).fileNameTop = ""
                App.gToponyms.toponymFileCollection(thisTop).flModTop = True
                App.gToponyms.currentTop = thisTop
            End If
            Dim x1 As Cartography.XsdToponyms.toponyms
            ' Every toponym created below is added to this object, the current file's toponyms.
            x1 = App.gToponyms.toponymFileCollection(App.gToponyms.currentTop).toponyms

            proStatus.Visible = True
            proStatus.Value = 0
            proStatus.Maximum = mCptGpx
            cmdCancel.Visible = True
            ' Only Cancel stays usable while the loop runs, so Convert cannot start a second run
            ' and Close cannot close the form mid-run.
            cmdConvert.Visible = False
            cmdClose.Visible = False
            Refresh()
            mStop = False
            For mCptFileGpx = 0 To App.gGpxs.gpxFileCollection.Count - 1
                Dim xFile As Cartography.XsdGpx.gpx = App.gGpxs.gpxFileCollection(mCptFileGpx).gpxs
                If Not optFileSelected.Checked Or mCptFileGpx = App.gGpxs.currentGpx Then
                    For i = 0 To xFile.wptCollection.Count - 1
                        If Not optSelected.Checked Or (optSelected.Checked AndAlso Not IsNothing(xFile.wptCollection(i).extensions.wptoptions.selected) AndAlso xFile.wptCollection(i).extensions.wptoptions.selected) Then
                            ' DoEvents lets a Cancel click run. The flag is checked before the
                            ' increment, so on cancel the toponyms already added are kept.
                            Application.DoEvents()
                            If mStop Then GoTo FinConversion
                            proStatus.Value += 1
                            Dim t As New Cartography.XsdToponyms.toponymType
                            ' Name source follows the option. If the chosen text is empty, the
                            ' waypoint name is used instead, e.g. Description chosen and desc ""
                            ' gives name.
                            If optName.Checked Then
                                t.name = xFile.wptCollection(i).name
                            End If
                            If optDesc.Checked Then
                                t.name = xFile.wptCollection(i).desc
                            End If
                            If optCmt.Checked Then
                                t.name = xFile.wptCollection(i).cmt
                            End If
                            If t.name = "" Then
                                t.name = xFile.wptCollection(i).name
                            End If
                            ' The type is copied only when non-empty, and elevation only when
                            ' peleSpecified is set, so toponyms keep their defaults otherwise.
                            If xFile.wptCollection(i).type <> "" Then
                                t.type1 = xFile.wptCollection(i).type
                            End If
                            t.lon = xFile.wptCollection(i).lon
                            t.lat = xFile.wptCollection(i).lat
                            If xFile.wptCollection(i).peleSpecified Then
                                t.ele = xFile.wptCollection(i).ele
                            End If
                            x1.toponymCollection.Add(t)
                        End If
                    Next i
                End If
            Next mCptFileGpx
' Reached after a full run or on cancel; in both cases the partial or complete result is flagged
' modified and recorded for undo.
FinConversion:

            App.gToponyms.toponymFileCollection(App.gToponyms.currentTop).flModTop = True
            ' Records the state after the additions, so the conversion can be undone.
            FunctionsGpx.UndoRedoMemoAction()


            frmMdi.StatusBarTop()
            frmMdi.SetMenuMdi(True)
            frmMdi.DrawMapForms(False, False, True, False, False, False, False, Nothing)
            frmMdi.RefreshFileManager()
            proStatus.Visible = False
            cmdCancel.Visible = False
            cmdConvert.Visible = True
            cmdClose.Visible = True
            Refresh()
            Cursor = Cursors.Default
            ' mStop still holds the cancel state here, which selects the aborted or success
            ' message.
            If mStop Then
                MessageBox.Show(My.Resources.Messages.OperationAborted, Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Information)
            Else
                MessageBox.Show(My.Resources.Messages.ConvertOk, Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Information)
            End If
        Catch ex As Exception
            ' En cas d'erreur
            App.FatalError(New WinForm.ErrorMessage(ex))        ' message d'erreur
            End
        End Try
    End Sub

    Private Sub cmdClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdClose.Click
        Try
            Me.Close()
        Catch ex As Exception
            ' En cas d'erreur
            App.FatalError(New WinForm.ErrorMessage(ex))        ' message d'erreur
            End
        End Try
    End Sub

    Private Sub cmdCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCancel.Click
        Try
            ' Only raises the flag; the copy loop sees it at its next DoEvents and jumps to
            ' FinConversion.
            mStop = True
        Catch ex As Exception
            ' En cas d'erreur
            App.FatalError(New WinForm.ErrorMessage(ex))        ' message d'erreur
            End
        End Try
    End Sub
End Class
