' Dialog that lets the caller choose which data categories (map, waypoints, tracks, routes,
' photos) go into a KMZ file, and whether the file is opened in Google Earth Web, opened in Google
' Earth Desktop, or only saved. The caller sets the m…Enabled flags before the form loads. The
' Load handler uses them to enable and pre-check the checkboxes, and proposes a timestamped file
' in Documents\OkMap\Temp. OK runs ControlliOk, and only when it passes does it copy the choices
' into the result fields and close. The caller reads mOk to know whether to proceed. Any
' unexpected exception goes to App.FatalError and then End terminates the application.
Imports System.IO
Imports WinForm

Friend Class frmMdiUtGoogleEarth
    ' ***********************************************************
    '   Proprieta
    ' ***********************************************************
    Friend mMapEnabled As Boolean
    Friend mWptEnabled As Boolean
    Friend mTrkEnabled As Boolean
    Friend mRteEnabled As Boolean
    Friend mPhoEnabled As Boolean

    ''' <summary>
    ''' Results, written only by cmdOk_Click after validation succeeds, so they keep their earlier
    ''' values if the user cancels or closes the window.
    ''' </summary>
    Friend mKmzFile As String
    Friend mKmlExt22 As Boolean
    Friend mDestination As DestinationType
    Friend mIncludeMap As Boolean
    Friend mIncludeWpt As Boolean
    Friend mIncludeTrk As Boolean
    Friend mIncludeRte As Boolean
    Friend mIncludePho As Boolean
    ''' <summary>
    ''' True only after a successful OK. Cancel sets it False, and closing by the title bar leaves
    ''' it unchanged (False by default).
    ''' </summary>
    Friend mOk As Boolean

    ' ***********************************************************
    '   Enumerazioni
    ' ***********************************************************
    Friend Enum DestinationType
        ''' <summary>
        ''' Chosen from the three option buttons in cmdOk_Click.
        ''' </summary>
        GoogleEarthWeb
        GoogleEarthDesktop
        SaveOnly
    End Enum

    ' ***********************************************************
    '   Funzioni Public
    ' ***********************************************************
    Public Sub New()

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        WinForm.FunctionsResolution.ResizeFormResolution(Me, 100)
        ' Scaling runs before the theme is applied, right after the designer has built the
        ' controls.
        WinForm.FunctionsTheme.LoadTheme(Me, App.gPreferences.general.theme)
    End Sub

    Private Sub frmMdiUtGoogleEarth_Load(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Load
        Try
            lblAdvise.ForeColor = WinForm.FunctionsTheme.GetAlertColor(App.gPreferences.general.theme)

            ' The default output folder is created if missing, so the proposed path passes the
            ' folder-exists check in ControlliOk.
            Dim wMyDirectory As String = Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.MyDocuments), "OkMap", "Temp")
            If System.IO.Directory.Exists(wMyDirectory) = False Then
                System.IO.Directory.CreateDirectory(wMyDirectory)
            End If
            ' The second-resolution timestamp gives a different default name to dialogs opened in
            ' different seconds, so earlier exports aren't overwritten by default.
            txtKmzFile.Text = Path.Combine(wMyDirectory, "kmz_" & Now.ToString("yyyyMMdd_HHmmss") & App.cExtKmz)

            chkMap.Enabled = mMapEnabled
            chkWpt.Enabled = mWptEnabled
            chkTrk.Enabled = mTrkEnabled
            chkRte.Enabled = mRteEnabled
            chkPho.Enabled = mPhoEnabled

            chkMap.Checked = mMapEnabled
            chkWpt.Checked = mWptEnabled
            chkTrk.Checked = mTrkEnabled
            chkRte.Checked = mRteEnabled
            chkPho.Checked = mPhoEnabled
            ' Syncs the instruction label with whichever option is checked initially, since
            ' CheckedChanged handlers do not run for the designer's default state.
            EnableDisableControls()

        Catch ex As Exception
            ' End stops the whole process after the fatal error is reported, so no caller code
            ' runs afterwards.
            App.FatalError(New ErrorMessage(ex))
            End
        End Try
    End Sub

    Private Function ControlliOk() As Boolean
        Try
            ' The desktop check only fails when a KMZ association exists and its executable path
            ' lacks "googleearth". If GetAssociatedExe returns Nothing, validation continues.
            If optGoogleEarthDesktop.Checked Then
                Dim wExeFile As String = App.GetAssociatedExe(App.cExtKmz)
                If IsNothing(wExeFile) = False Then
                    If wExeFile.ToLower.Contains("googleearth") = False Then
                        MessageBox.Show(My.Resources.Messages.GoogleEarthKMZNotFound, Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
                        Return False
                    End If
                End If
            End If

            ' *********************************************
            ' Controlli Mappa da Salvare
            ' *********************************************
            txtKmzFile.Text = txtKmzFile.Text.Trim
            ' The check runs after trimming, so a name of only spaces counts as empty.
            If txtKmzFile.Text = "" Then
                txtKmzFile.Focus()
                MessageBox.Show(My.Resources.Messages.FieldRequired, Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Return False
            End If
            ' Se l'utente ha imposto la directory, verifico che esista
            Try
                ' A bare name gets a directory here: for example "trip" becomes Documents\trip and
                ' then Documents\trip plus the KMZ extension below.
                If String.IsNullOrEmpty(Path.GetDirectoryName(txtKmzFile.Text)) Then
                    txtKmzFile.Text = Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.MyDocuments), txtKmzFile.Text.Trim)
                End If
                ' The extension is appended only when none is present. "trip.kml" keeps .kml and
                ' is rejected by the extension check further down.
                If String.IsNullOrEmpty(Path.GetExtension(txtKmzFile.Text)) Then
                    txtKmzFile.Text = txtKmzFile.Text & App.cExtKmz
                End If
                ' GetFullPath resolves relative paths against the current directory and may throw
                ' on malformed paths, which the inner Catch reports as an invalid file.
                Dim wNewFile As String = Path.GetFullPath(txtKmzFile.Text)

                ' An empty file name means the path ended with a directory separator.
                If Path.GetFileName(wNewFile) = "" Then
                    txtKmzFile.Focus()
                    MessageBox.Show(My.Resources.Messages.FileNotValid.Replace("{0}", txtKmzFile.Text), Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Warning)
                    Return False
                End If
                ' The comparison ignores case, so ".KMZ" is accepted.
                If Not String.Equals(Path.GetExtension(txtKmzFile.Text), App.cExtKmz, StringComparison.OrdinalIgnoreCase) Then
                    txtKmzFile.Focus()
                    MessageBox.Show(My.Resources.Messages.FileMustHaveExtension.Replace("{0}", App.cExtKmz), Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Warning)
                    Return False
                End If

                Dim wDir As String = Path.GetDirectoryName(wNewFile)
                ' The target folder must already exist; unlike the temp folder in Load, it is not
                ' created here.
                If String.IsNullOrEmpty(wDir) OrElse Not Directory.Exists(wDir) Then
                    txtKmzFile.Focus()
                    MessageBox.Show(My.Resources.Messages.FolderDoesNotExists, Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Warning)
                    Return False
                End If
            Catch ex As Exception
                ' Path errors are shown as a warning and keep the dialog open instead of going to
                ' FatalError.
                txtKmzFile.Focus()
                MessageBox.Show(My.Resources.Messages.FileNotValid.Replace("{0}", txtKmzFile.Text), Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Return False
            End Try

            Return True

        Catch ex As Exception
            App.FatalError(New ErrorMessage(ex))
            End
        End Try
    End Function

    Private Sub cmdKmzFile_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmdKmzFile.Click
        Try
            Dim oDlgSalva As New SaveFileDialog
            oDlgSalva.Title = Me.Text
            oDlgSalva.CheckFileExists = False
            ' The folder must exist, and confirming an existing file is left to the system prompt;
            ' ControlliOk then rechecks the chosen name.
            oDlgSalva.CheckPathExists = True
            oDlgSalva.OverwritePrompt = True
            oDlgSalva.ValidateNames = True
            oDlgSalva.InitialDirectory = App.gInitDirMap
            oDlgSalva.FileName = ""
            oDlgSalva.Filter = "KMZ file (*" & App.cExtKmz & ")|*" & App.cExtKmz & "|All Files|*.*"

            If oDlgSalva.ShowDialog <> DialogResult.OK Then
                Exit Sub
            End If
            Dim wFile As New FileInfo(oDlgSalva.FileName)
            ' Remembers the folder so the next save dialog opens there.
            App.gInitDirMap = wFile.DirectoryName

            txtKmzFile.Text = oDlgSalva.FileName
        Catch ex As Exception
            App.FatalError(New ErrorMessage(ex))
            End
        End Try
    End Sub

    Private Sub cmdCancel_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmdCancel.Click
        Try
            mOk = False
            Me.Close()
        Catch ex As Exception
            App.FatalError(New ErrorMessage(ex))
            End
        End Try
    End Sub

    Private Sub cmdOk_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmdOk.Click
        Try
            ' mOk is False whenever validation fails, and the form stays open for correction.
            mOk = ControlliOk()
            If mOk = False Then Exit Sub

            ' Valorizza le proprieta del form
            mKmzFile = txtKmzFile.Text
            mKmlExt22 = chkExt22.Checked
            ' If no option button is checked, mDestination keeps its previous value.
            If optGoogleEarthWeb.Checked Then
                mDestination = DestinationType.GoogleEarthWeb
            ElseIf optGoogleEarthDesktop.Checked Then
                mDestination = DestinationType.GoogleEarthDesktop
            ElseIf optSaveOnly.Checked Then
                mDestination = DestinationType.SaveOnly
            End If
            ' These read the checked state as the user left it; disabled boxes stay unchecked from
            ' Load.
            mIncludeMap = chkMap.Checked
            mIncludeWpt = chkWpt.Checked
            mIncludeTrk = chkTrk.Checked
            mIncludeRte = chkRte.Checked
            mIncludePho = chkPho.Checked

            Me.Close()
        Catch ex As Exception
            App.FatalError(New ErrorMessage(ex))
            End
        End Try
    End Sub

    Private Sub optGoogleEarthWeb_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles optGoogleEarthWeb.CheckedChanged
        Try
            ' All three option handlers share EnableDisableControls, so the label follows
            ' whichever option becomes checked.
            EnableDisableControls()
        Catch ex As Exception
            App.FatalError(New ErrorMessage(ex))
            End
        End Try
    End Sub

    Private Sub optGoogleEarthDesktop_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles optGoogleEarthDesktop.CheckedChanged
        Try
            EnableDisableControls()
        Catch ex As Exception
            App.FatalError(New ErrorMessage(ex))
            End
        End Try
    End Sub
    Private Sub optSaveOnly_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles optSaveOnly.CheckedChanged
        Try
            EnableDisableControls()
        Catch ex As Exception
            App.FatalError(New ErrorMessage(ex))
            End
        End Try
    End Sub

    Private Sub EnableDisableControls()
        Try
            ' The web instructions label is shown only for the Google Earth Web destination.
            lblGEWebInstructions.Visible = optGoogleEarthWeb.Checked
        Catch ex As Exception
            App.FatalError(New ErrorMessage(ex))
            End
        End Try
    End Sub
End Class
