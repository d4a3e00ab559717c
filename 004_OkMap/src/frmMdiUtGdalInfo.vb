' Shows the gdalinfo report for a file the user picks, in a dockable form. The user picks a file
' through the file dialog and chooses JSON or PROJ.4 output, a WKT format and extra parameters.
' The show command writes these into a batch file in a temp folder under the user's app data. It
' runs that file hidden through the command interpreter and loads the redirected log into the info
' box. The form's layout is restored on load and saved on closing. Most handlers report an
' unexpected exception through App.FatalError and then end the application.
Imports System.IO
Imports System.Text
Imports WeifenLuo.WinFormsUI.Docking

Friend Class frmMdiUtGdalInfo

    Public Sub New()

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        WinForm.FunctionsResolution.ResizeFormResolution(Me, 100)

        WinForm.FunctionsTheme.LoadTheme(Me, App.gPreferences.general.theme)

        ' Add any initialization after the InitializeComponent() call.

    End Sub

    Private Sub frmMdiUtGdalInfo_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Try
            Call FunctionsFrm.LoadLayout(Me, "")

            ' Fills the WKT format list from the cartography module's list of formats gdalinfo
            ' accepts, then preselects WKT1 so a format is chosen before the first run.
            For Each iW In Cartography.App.cWktTypeForGdalinfo
                cboOutput.Items.Add(iW)
            Next

            cboOutput.SelectedItem = "WKT1"

            lnkGdalInfo.Links.Clear()
            ' One link spans the whole label and carries the label text as its data, so the click
            ' handler opens that text.
            lnkGdalInfo.Links.Add(0, lnkGdalInfo.Text.Length, lnkGdalInfo.Text)

        Catch ex As Exception
            App.FatalError(New WinForm.ErrorMessage(ex))
            End
        End Try

    End Sub

    Private Sub frmMdiUtGdalInfo_Closing(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles MyBase.Closing
        Try
            Call FunctionsFrm.SaveLayout(Me, "")

        Catch ex As Exception
            App.FatalError(New WinForm.ErrorMessage(ex))
            End
        End Try

    End Sub

    Private Sub cmdMapFile_Click(sender As System.Object, e As System.EventArgs) Handles cmdMapFile.Click
        Try
            ' Resets the working directory to the application folder before the dialog opens.
            Environment.CurrentDirectory = Application.StartupPath

            OpenFileDialog1.Title = ""
            OpenFileDialog1.FileName = txtMapFile.Text
            OpenFileDialog1.InitialDirectory = App.gInitDirMap
            OpenFileDialog1.Filter = "GDAL files (*.*)|*.*"
            OpenFileDialog1.DefaultExt = ""
            OpenFileDialog1.CheckPathExists = True
            OpenFileDialog1.CheckFileExists = True
            OpenFileDialog1.Multiselect = False
            OpenFileDialog1.ValidateNames = True
            OpenFileDialog1.AddExtension = True

            If OpenFileDialog1.ShowDialog() = DialogResult.Cancel Then Exit Sub

            Refresh()

            ' Remembers the chosen file's folder, so the next dialog opens there.
            App.gInitDirMap = New System.IO.FileInfo(OpenFileDialog1.FileNames(0)).DirectoryName
            txtMapFile.Text = OpenFileDialog1.FileName

        Catch ex As Exception
            App.FatalError(New WinForm.ErrorMessage(ex))
            End
        End Try
    End Sub

    Private Sub cmdShowInfo_Click(sender As Object, e As EventArgs) Handles cmdShowInfo.Click
        Try
            ' Stops with a message when the path is blank or the file is missing, so gdalinfo
            ' never runs on bad input.
            If txtMapFile.Text.Trim = "" Then
                Cursor.Current = Cursors.Default

                txtMapFile.Focus()
                MessageBox.Show(My.Resources.Messages.FieldRequired, MyBase.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
                Exit Sub
            ElseIf File.Exists(txtMapFile.Text) = False Then
                Cursor.Current = Cursors.Default

                txtMapFile.Focus()
                MessageBox.Show(My.Resources.Messages.FileNoExists.Replace("{0}", txtMapFile.Text), MyBase.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
                Exit Sub
            End If

            Dim tempPath As String = Application.UserAppDataPath & "\temp\"
            If Not New DirectoryInfo(tempPath).Exists Then
                Directory.CreateDirectory(tempPath)
            End If

            Dim batchFile As String = tempPath & "gdalInfo.bat"
            Using mFs = New FileStream(batchFile, FileMode.Create, FileAccess.Write, FileShare.None)
                ' The batch file is written in code page 850 rather than StreamWriter's default
                ' UTF-8.
                Using mWt = New StreamWriter(mFs, System.Text.Encoding.GetEncoding(850))
                    mWt.Write(App.gOSGeo4WPrerequisites)
                    ' Builds one command line, for example "...\bin\gdalinfo.exe" -json
                    ' -wkt_format WKT2 -stats "C:\maps\a%%b.tif" > "...\gdalInfo.log". The percent
                    ' sign is doubled so the batch interpreter keeps it literal instead of
                    ' expanding a variable.
                    mWt.Write("""" & App.gDirOSGeo4W & "\bin\gdalinfo.exe"" ")
                    mWt.Write(If(optJson.Checked, "-json ", "-proj4 "))
                    mWt.Write("-wkt_format " & cboOutput.SelectedItem.ToString & " ")
                    mWt.Write(txtParams.Text & " ")
                    mWt.Write("""" & txtMapFile.Text.Replace("%", "%%") & """")
                    mWt.Write(" > """ & App.DirSlash(tempPath) & "gdalInfo.log""" & vbNewLine)
                End Using
            End Using

            'EJECUTAMOS el batch 
            Using mProcess As New Process()
                mProcess.StartInfo.FileName = App.ComSpec()
                mProcess.StartInfo.Arguments = "/c """ & tempPath & "gdalInfo.bat"""
                mProcess.StartInfo.UseShellExecute = False
                mProcess.StartInfo.RedirectStandardError = True
                mProcess.StartInfo.RedirectStandardOutput = True
                mProcess.StartInfo.CreateNoWindow = True
                mProcess.Start()
                ' Standard error is read to the end before waiting for exit, so a full error pipe
                ' cannot block the child process. The captured text becomes the message shown on a
                ' nonzero exit code.
                Dim mError As String = mProcess.StandardError.ReadToEnd()
                Do While Not mProcess.HasExited
                    System.Threading.Thread.Sleep(100)
                Loop

                If mProcess.ExitCode <> 0 Then
                    Cursor.Current = Cursors.Default

                    MessageBox.Show(mError, MyBase.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
                    Exit Sub
                End If
            End Using

            ' The report comes from the log file the batch redirected output to, not from the
            ' process's output stream.
            txtInfo.Text = My.Computer.FileSystem.ReadAllText(App.DirSlash(tempPath) & "gdalInfo.log")
            ' Puts the caret at the start with nothing selected, so the report shows from the top.
            txtInfo.Select(0, 0)

        Catch ex As Exception
            App.FatalError(New WinForm.ErrorMessage(ex))
            End
        End Try
    End Sub

    Private Sub lnkGdalInfo_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles lnkGdalInfo.LinkClicked
        Try
            lnkGdalInfo.Links(lnkGdalInfo.Links.IndexOf(e.Link)).Visited = True

            Try
                ' The shell opens the label text with its default handler. A failure shows an
                ' invalid-link message instead of ending the application.
                System.Diagnostics.Process.Start(e.Link.LinkData.ToString)

            Catch ex As Exception
                MessageBox.Show(My.Resources.Messages.InvalidHref.Replace("{0}", e.Link.LinkData.ToString()), MyBase.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
            End Try

        Catch ex As Exception
            App.FatalError(New WinForm.ErrorMessage(ex))
            End
        End Try

    End Sub

    Private Sub cmdCopyToClipboard_Click(sender As Object, e As EventArgs) Handles cmdCopyToClipboard.Click
        Try
            ' Clearing first means an empty report leaves the clipboard empty rather than holding
            ' older content.
            Clipboard.Clear()
            If txtInfo.Text <> "" Then Clipboard.SetText(txtInfo.Text)
        Catch ex As Exception
            App.FatalError(New WinForm.ErrorMessage(ex))
            End
        End Try
    End Sub

    Private Sub cmdClose_Click(sender As Object, e As EventArgs) Handles cmdClose.Click
        Try
            MyBase.Close()

        Catch ex As Exception
            App.FatalError(New WinForm.ErrorMessage(ex))
            End
        End Try

    End Sub

End Class
