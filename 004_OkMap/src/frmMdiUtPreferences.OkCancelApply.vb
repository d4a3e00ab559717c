' Handles the preferences window's buttons: emptying the on-disk tile cache, and committing or
' discarding edited settings. OK and Apply share one path: a full validation run with the flag
' set, then AcceptData, clearing the dirty tracker and raising UpdatedPreferences. OK also records
' its exit mode and closes the window. Any unexpected exception goes to FatalError, and End then
' terminates the process.
Imports WinForm

Partial Friend Class frmMdiUtPreferences
    Inherits WeifenLuo.WinFormsUI.Docking.DockContent

    ''' <summary>
    ''' Raised only after validation passes and data is accepted, by OK or Apply; Cancel never
    ''' raises it.
    ''' </summary>
    Public Event UpdatedPreferences As UpdatedPreferencesEventHandler


    Private Sub cmdDeleteTileCache_Click(sender As Object, e As EventArgs) Handles cmdDeleteTileCache.Click
        Try

            ' Button2 makes No the default, so pressing Enter keeps the cache.
            If MessageBox.Show(My.Resources.Messages.ConfirmDeleteTileCache, Me.Text, MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = DialogResult.No Then Return

            ' Reassigns the shared cache path; if the folder is missing there is nothing to
            ' delete, so it returns without any message.
            gCacheFolder = IO.Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.LocalApplicationData), My.Application.Info.CompanyName, My.Application.Info.ProductName, "tilesCache") : If Not IO.Directory.Exists(gCacheFolder) Then Return

            For Each filePath As String In IO.Directory.EnumerateFiles(gCacheFolder, "*.*", IO.SearchOption.AllDirectories)

                Try

                    'delete
                    Dim fileInfo As New IO.FileInfo(filePath)
                    ' The size is read before deleting so the shared running total drops by
                    ' exactly the bytes removed.
                    Dim fileSize As Long = fileInfo.Length
                    IO.File.Delete(filePath)

                    gCurrentCacheSize -= fileSize

                Catch ex As IO.IOException
                    'stiamo cancellando in background, è possibile che il file non esista piu
                End Try

            Next

            ' Converts bytes to megabytes, e.g. 5,242,880 bytes shows as 5.00 MB.
            lblTileCacheCurrentSizeMB.Text = (gCurrentCacheSize / 1024 / 1024).ToString("N2") & " MB"

            MessageBox.Show(My.Resources.Messages.TileCacheDeleted, Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Information)

        Catch ex As Exception
            FatalError(New ErrorMessage(ex))
            End
        End Try
    End Sub

    Private Sub cmdOk_Click(sender As Object, e As System.EventArgs) Handles cmdOk.Click
        Try
            '###TAG: SE MODIFICO UN CONTROLLO NELLA FORM DEVE ESSERE SINCRONIZZATO ANCHE CON L' EVENTO cmdOK.CLICK()
            mValidazioneCompletaInCorso = True
            ' The flag is raised only for the duration of this full validation call.
            Dim isValid As Boolean = ControlliOK(Nothing, True)
            mValidazioneCompletaInCorso = False
            If Not isValid Then Exit Sub

            AcceptData()
            mDirty.ResetDirty()

            '*** aggiorno i chiamanti interessati
            RaiseEvent UpdatedPreferences()

            ' The exit mode is stored before Close so the closing logic can tell OK from Cancel.
            mExitMode = ExitModeType.Ok
            Me.Close()

        Catch ex As Exception
            FatalError(New ErrorMessage(ex))
            End
        End Try
    End Sub

    Private Sub cmdCancel_Click(sender As Object, e As System.EventArgs) Handles cmdCancel.Click
        Try

            ' Cancel skips AcceptData and the event, so edits are not applied.
            mExitMode = ExitModeType.Cancel
            Me.Close()

        Catch ex As Exception
            FatalError(New ErrorMessage(ex))
            End
        End Try
    End Sub

    Private Sub cmdApply_Click(sender As Object, e As System.EventArgs) Handles cmdApply.Click
        Try
            '#VEDI COMMENTO IN cmdOK_Click
            mValidazioneCompletaInCorso = True
            Dim isValid As Boolean = ControlliOK(Nothing, True)
            mValidazioneCompletaInCorso = False
            If Not isValid Then Exit Sub

            ' Same steps as OK, but the window stays open.
            AcceptData()
            mDirty.ResetDirty()

            '*** aggiorno i chiamanti interessati
            RaiseEvent UpdatedPreferences()

        Catch ex As Exception
            FatalError(New ErrorMessage(ex))
            End
        End Try
    End Sub

End Class
