' Runs the preferences form's lifecycle. On load it restores the saved layout, copies the
' application's unit nicknames and scales into the form, sets value limits, fills the combos,
' checkboxes and fields, and removes the GPS tab when the proprietary protocol box is unchecked.
' On shown it starts change tracking over the tab control. On closing it can ask before discarding
' changes, then saves the layouts. Any exception is reported as fatal and ends the program.
Imports System.ComponentModel
Imports WeifenLuo.WinFormsUI.Docking
Imports WinForm

Partial Friend Class frmMdiUtPreferences
    Inherits DockContent

#Region "Events"

#End Region

#Region "Const"

#End Region

#Region "Variables"

#End Region

#Region "Controls"

#End Region

#Region "Form"

    Private Sub frmMdiUtPreferences_Load(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Load
        Try
            ' Set for the duration of population and cleared at the end.
            mFlagOnLoad = True

            FunctionsFrm.LoadLayout(Me, "")
            ApiKeysBindingSource.Sort = cSortApiKeys
            ' Saves the grid's state, including the sort just applied, as "Factory" before the
            ' user layout is loaded, so a baseline exists.
            Me.grdWmaApiKeys.SaveLayout("Factory")
            Me.grdWmaApiKeys.LoadLayout("")

            Me.cmdRestoreDefaults.ForeColor = FunctionsTheme.GetAlertColor(App.gPreferences.general.theme)

            mShortDistanceNick = App.gShortDistanceNick
            mShortDistanceScale = App.gShortDistanceScale
            mElevationNick = App.gElevationNick
            mElevationScale = App.gElevationScale
            mSpeedNick = App.gSpeedNick
            mSpeedScale = App.gSpeedScale
            mWeightNick = App.gWeightNick
            mWeightScale = App.gWeightScale

            SetMinimumMaximumDistance()
            SetMinimumMaximumElevation()
            SetMinimumMaximumSpeed()
            SetMinimumMaximumWeight()

            CaricaCombo()
            CaricaCheckbox()
            ImpostaCampi()

            ' link
            lnkOpenRouteService.Links.Clear()
            lnkOpenRouteService.Links.Add(0, lnkOpenRouteService.Text.Length, "https://account.heigit.org")

            AddHandlersDataGridView(Me.grdWmaApiKeys)

            ' gestione pagina gps
            If Not chkGPSWithProprietaryProtocol.Checked Then
                ' The checkbox is read only after the fields are populated, so the tab is dropped
                ' according to the loaded setting.
                Me.TabControl1.TabPages.Remove(gps)
            End If

            mFlagOnLoad = False
        Catch ex As Exception
            ' End stops the whole application after the error is reported.
            App.FatalError(New ErrorMessage(ex))
            End
        End Try
    End Sub

    Private Sub frmMdiUtPreferences_Shown(ByVal sender As Object, ByVal e As EventArgs) Handles Me.Shown
        Try
            ' Built in Shown, after loading has filled every field; the listed control names are
            ' not tracked, and the reset clears anything recorded during setup.
            mDirty = New DirtyTracker(New String() {"MetriclblAdvise", "MetriclblEastingUM", "MetriclblNorthingUM", "lblTileCacheCurrentSizeMB"})
            mDirty.Monitor(Me.TabControl1)

            mDirty.ResetDirty()
        Catch ex As Exception
            App.FatalError(New ErrorMessage(ex))
            End
        End Try
    End Sub

    Private Sub frmMdiUtPreferences_Closing(ByVal sender As Object, ByVal e As CancelEventArgs) Handles Me.Closing
        Try
            ' The prompt appears only for a cancel exit with pending changes. Answering No keeps
            ' the form open and skips saving the layouts.
            If mExitMode = ExitModeType.Cancel AndAlso mDirty.IsDirty Then
                If System.Windows.Forms.MessageBox.Show(My.Resources.Messages.DataModifiedContinue, Me.Text, System.Windows.Forms.MessageBoxButtons.YesNo, MessageBoxIcon.Question, Windows.Forms.MessageBoxDefaultButton.Button2) = Windows.Forms.DialogResult.No Then
                    e.Cancel = True
                    Return
                End If
            End If

            FunctionsFrm.SaveLayout(Me, "")
            Me.grdWmaApiKeys.SaveLayout("")
        Catch ex As Exception
            App.FatalError(New ErrorMessage(ex))
            End
        End Try
    End Sub


#End Region


End Class
