Imports WeifenLuo.WinFormsUI.Docking
Imports WinForm

' The ribbon's Utilities and Help commands: preferences, window layout, file manager, help pages,
' about and registration.
Partial Friend Class frmMdi
    Inherits WinForm.FormPlus

#Region "Menu Utilities/Preferences"

    Private Sub mnuUtPreferences_Click(sender As Object, e As EventArgs) Handles mnuUtPreferences.Click
        Try
            Me.Cursor = Cursors.WaitCursor
            Dim lFrm As New frmMdiUtPreferences
            AddHandler lFrm.UpdatedPreferences, AddressOf frmMdiUtPreferences_UpdatedPreferences
            VisualizzaForm(lFrm, DockPanel1, DockState.Float, Me, True)
        Catch ex As Exception
            FatalError(New ErrorMessage(ex))
            End
        Finally
            Me.Cursor = Cursors.Default
        End Try
    End Sub

    ''' <summary>
    ''' OK or Apply in the preferences saved new values: what the start works out from the
    ''' preferences (units, pens, datums, default projection) is worked out again and the windows
    ''' are drawn with it.
    ''' </summary>
    Private Sub frmMdiUtPreferences_UpdatedPreferences()
        Try
            SetMeasureUnits()
            DefinePens()
            gGpsDatum = Cartography.FunctionsXml.GetDatumById(gDatums, gPreferences.gpsSerial.transferDatum.idDatum)
            gNmeDatum = Cartography.FunctionsXml.GetDatumById(gDatums, gPreferences.nmea.transferDatum.idDatum)
            If Not IsNothing(gPreferences.general.defProj) AndAlso Not IsNothing(gPreferences.general.defProj.datum) AndAlso gPreferences.general.defProj.datum.pidDatumSpecified Then
                gDefDatum = Cartography.FunctionsXml.GetDatumById(gDatums, gPreferences.general.defProj.datum.idDatum)
            Else
                gDefDatum = Nothing
            End If
            If Not IsNothing(gPreferences.general.defProj) AndAlso Not IsNothing(gPreferences.general.defProj.projectionPreset) AndAlso Not IsNothing(gPreferences.general.defProj.projectionPreset.projection.name) Then
                gDefProjectionPreset = FunctionsMap.CopyProjectionPreset(gPreferences.general.defProj.projectionPreset)
                gDefProjection = FunctionsMap.CopyProjection(gPreferences.general.defProj.projectionPreset.projection)
            Else
                gDefProjectionPreset = Nothing
                gDefProjection = Nothing
            End If
            SetMenuMdi(True)
            StatusBarGpx()
            StatusBarTop()
            StatusBarPho()
            DrawMapForms(True, True, True, True, True, True, True, Nothing)
            RefreshFileManager()
        Catch ex As Exception
            FatalError(New ErrorMessage(ex))
            End
        End Try
    End Sub

    ''' <summary>
    ''' Restarts with the shipped preferences: the program closes as usual and frmMdi_Closed deletes
    ''' the user's settings before the restart.
    ''' </summary>
    Private Sub mnuUtPreferencesReset_Click(sender As Object, e As EventArgs) Handles mnuUtPreferencesReset.Click
        Try
            If MessageBox.Show(mnuUtPreferencesReset.Text & "?", Me.Text, MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = DialogResult.No Then Exit Sub
            mRestart = mRestartType.YesWithDeleteSettings
            Me.Close()
        Catch ex As Exception
            FatalError(New ErrorMessage(ex))
            End
        End Try
    End Sub

#End Region

#Region "Menu Utilities/Windows"

    Private Sub mnuFileManager_Click(sender As Object, e As EventArgs) Handles mnuFileManager.Click
        Try
            If IsNothing(gFrmMdiFileManager) OrElse gFrmMdiFileManager.IsDisposed Then gFrmMdiFileManager = New frmMdiFileManager
            VisualizzaForm(gFrmMdiFileManager, DockPanel1, DockState.DockRight, Me, True)
        Catch ex As Exception
            FatalError(New ErrorMessage(ex))
            End
        End Try
    End Sub

    ''' <summary>Closes every window docked in the main window; each asks as on its own close.</summary>
    Private Sub mnuUtWindowsCloseAll_Click(sender As Object, e As EventArgs) Handles mnuUtWindowsCloseAll.Click
        Try
            For Each lContent As IDockContent In DockPanel1.Contents.ToArray
                lContent.DockHandler.Close()
            Next
        Catch ex As Exception
            FatalError(New ErrorMessage(ex))
            End
        End Try
    End Sub

    ''' <summary>The dock layout saved as "Factory" at start and the factory settings of the window.</summary>
    Private Sub mnuUtWindowsFactoryDefault_Click(sender As Object, e As EventArgs) Handles mnuUtWindowsFactoryDefault.Click
        Try
            LoadDockPanelLayout(DockPanel1, "Factory")
            LoadSettingsFactory()
        Catch ex As Exception
            FatalError(New ErrorMessage(ex))
            End
        End Try
    End Sub

    Private Sub mnuUtWindowsLockDocking_CheckBoxCheckChanged(sender As Object, e As EventArgs) Handles mnuUtWindowsLockDocking.CheckBoxCheckChanged
        Try
            DockPanel1.AllowEndUserDocking = Not mnuUtWindowsLockDocking.Checked
        Catch ex As InvalidOperationException
            ' Under Mono the dock panel only allows docking locked: it stays locked.
            mnuUtWindowsLockDocking.Checked = True
            MessageBox.Show(ex.Message, Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Information)
        End Try
    End Sub

    Private Sub mnuUtStatusBarShow_CheckBoxCheckChanged(sender As Object, e As EventArgs) Handles mnuUtStatusBarShow.CheckBoxCheckChanged
        pnlStatusbar.Visible = mnuUtStatusBarShow.Checked
    End Sub

#End Region

#Region "Menu Help"

    Private Sub mnuAbout_Click(sender As Object, e As EventArgs) Handles mnuAbout.Click, mnuUtAbout.Click
        Try
            VisualizzaForm(New frmMdiHelpAbout, DockPanel1, DockState.Float, Me, True)
        Catch ex As Exception
            FatalError(New ErrorMessage(ex))
            End
        End Try
    End Sub

    Private Sub mnuUtRegister_Click(sender As Object, e As EventArgs) Handles mnuUtRegister.Click
        Try
            VisualizzaForm(New frmMdiHelpRegister, DockPanel1, DockState.Float, Me, True)
        Catch ex As Exception
            FatalError(New ErrorMessage(ex))
            End
        End Try
    End Sub

    ''' <summary>The review prompt the start shows, asked for.</summary>
    Private Sub mnuUtRateOnGoogle_Click(sender As Object, e As EventArgs) Handles mnuUtRateOnGoogle.Click
        Try
            Dim lFrm As New frmMdiReview
            lFrm.FormBorderStyle = FormBorderStyle.FixedDialog
            lFrm.StartPosition = FormStartPosition.CenterParent
            lFrm.MaximizeBox = False
            lFrm.MinimizeBox = False
            lFrm.ShowDialog(Me)
        Catch ex As Exception
            FatalError(New ErrorMessage(ex))
            End
        End Try
    End Sub

    Private Sub mnuHelp_Click(sender As Object, e As EventArgs) Handles mnuHelp.Click, mnuUtHelpTopics.Click
        OpenWebPage("Help")
    End Sub

    Private Sub mnuUtTutorials_Click(sender As Object, e As EventArgs) Handles mnuUtTutorials.Click
        OpenWebPage("Tutorials")
    End Sub

    ''' <summary>
    ''' Opens a section of the program's web site, in Italian or English as the About window does,
    ''' with the system's browser. Without a browser only a message is shown.
    ''' </summary>
    Private Sub OpenWebPage(ByVal lSection As String)
        Dim lLink As String = If(App.SetWebLanguage() = "it", "https://www.mapsoftware.example/it/it_default.aspx#", "https://www.mapsoftware.example/default.aspx#") & lSection
        Try
            Process.Start(lLink)
        Catch ex As Exception
            MessageBox.Show(My.Resources.Messages.InvalidHref.Replace("{0}", lLink), Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Stop)
        End Try
    End Sub

#End Region

End Class
