' Shows the output of GDAL's gdalsrsinfo for a spatial reference taken either from a chosen file
' or from a typed EPSG code. Clicking Show Info checks the input, writes a batch file that first
' runs the OSGeo4W setup text and then gdalsrsinfo with the chosen switches, redirecting its
' output to a log file. The batch file runs through the command interpreter, and the log is loaded
' into the result box. The result can then be copied or saved. Every handler sends an unexpected
' exception to App.FatalError and then ends the whole application with End.
Imports System.ComponentModel
Imports System.IO
Imports System.Text
Imports System.Threading
Imports WeifenLuo.WinFormsUI.Docking
Imports WinForm

Friend Class frmMdiUtGdalSrsInfo
    Inherits DockContent

    ''' <summary>
    ''' Scales the designer layout with ResizeFormResolution and applies the user's theme from
    ''' gPreferences.
    ''' </summary>
    Public Sub New()
        ' RIFERIMENTO: effettuata in data 12-05-2012
        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        ResizeFormResolution(Me, 100)
        LoadTheme(Me, gPreferences.general.theme)

    End Sub

    ''' <summary>
    ''' Fills the output-format list from Cartography.App.cWktTypeForGdalsrsinfo, selects "wkt1" as
    ''' the default, and restores the saved layout.
    ''' </summary>
    Private Sub frmMdiUtGdalSrsInfo_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            ' RIFERIMENTO: effettuata in data 12-05-2012
            FunctionsFrm.LoadLayout(Me, "")

            For Each item As String In Cartography.App.cWktTypeForGdalsrsinfo
                cboOutput.Items.Add(item)
            Next

            cboOutput.SelectedItem = "wkt1"

            ' link to gdal srs info
            lnkGdalInfo.Links.Clear()
            ' Makes the whole label text one link whose LinkData is that same text, which
            ' lnkGdalInfo_LinkClicked later opens.
            lnkGdalInfo.Links.Add(0, lnkGdalInfo.Text.Length, lnkGdalInfo.Text)

        Catch ex As Exception
            App.FatalError(New ErrorMessage(ex))
            End
        End Try
    End Sub

    ''' <summary>
    ''' Saves the layout under the same empty key that the Load handler reads it from.
    ''' </summary>
    Private Sub frmMdiUtGdalSrsInfo_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles Me.Closing
        Try
            ' RIFERIMENTO: effettuata in data 12-05-2012
            FunctionsFrm.SaveLayout(Me, "")

        Catch ex As Exception
            App.FatalError(New ErrorMessage(ex))
            End
        End Try
    End Sub

    ''' <summary>
    ''' Keeps the two sources exclusive: whichever mode is left has its text cleared and its
    ''' controls disabled. That way cmdShowInfo_Click never picks up a stale file path or EPSG code.
    ''' </summary>
    Private Sub optFileInfo_CheckedChanged(sender As Object, e As EventArgs) Handles optFileInfo.CheckedChanged
        Try
            If optFileInfo.Checked Then
                ' we work with a file
                txtSrsFile.Enabled = True
                cmdMapFile.Enabled = True

                ' invalidate dependent control
                txtEpsg.Text = ""
                txtEpsg.Enabled = False

            Else
                txtSrsFile.Text = ""
                txtSrsFile.Enabled = False
                cmdMapFile.Enabled = False

                txtEpsg.Enabled = True
            End If

        Catch ex As Exception
            App.FatalError(New ErrorMessage(ex))
            End
        End Try
    End Sub

    ''' <summary>
    ''' Opens a file picker that starts from gInitDirMap and puts the chosen path into txtSrsFile.
    ''' </summary>
    Private Sub cmdMapFile_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdMapFile.Click
        Try
            Environment.CurrentDirectory = Application.StartupPath
            OpenFileDialog1.Title = ""
            OpenFileDialog1.FileName = txtSrsFile.Text
            OpenFileDialog1.InitialDirectory = gInitDirMap
            OpenFileDialog1.Filter = "GDAL SRS files (*.*)|*.*"
            OpenFileDialog1.DefaultExt = ""
            OpenFileDialog1.CheckPathExists = True
            OpenFileDialog1.CheckFileExists = True
            OpenFileDialog1.Multiselect = False
            OpenFileDialog1.ValidateNames = True
            OpenFileDialog1.AddExtension = True

            If OpenFileDialog1.ShowDialog = Windows.Forms.DialogResult.Cancel Then
                Return
            End If

            ' RIFERIMENTO: effettuata in data 04-08-2010
            Refresh()

            ' With Multiselect off, FileNames(0) is the single chosen file. Storing its folder in
            ' gInitDirMap makes the next open or save dialog start there.
            gInitDirMap = (New FileInfo(OpenFileDialog1.FileNames(0))).DirectoryName
            txtSrsFile.Text = OpenFileDialog1.FileName

        Catch ex As Exception
            App.FatalError(New ErrorMessage(ex))
            End
        End Try
    End Sub

    ''' <summary>
    ''' Builds, runs and reads back one gdalsrsinfo call. Any validation failure resets the cursor,
    ''' focuses the bad field, shows an error and returns before anything is written.
    ''' </summary>
    Private Sub cmdShowInfo_Click(sender As Object, e As EventArgs) Handles cmdShowInfo.Click
        Try
            ' valid input
            If optFileInfo.Checked Then
                ' file name
                If txtSrsFile.Text.Trim = "" Then
                    System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default
                    txtSrsFile.Focus()
                    MessageBox.Show(My.Resources.Messages.FieldRequired, Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
                    Return
                Else
                    ' esiste ?
                    If Not (File.Exists(txtSrsFile.Text)) Then
                        System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default
                        txtSrsFile.Focus()
                        MessageBox.Show(My.Resources.Messages.FileNoExists.Replace("{0}", txtSrsFile.Text), Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
                        Return
                    End If
                End If
            ElseIf optEpsgInfo.Checked Then
                If txtEpsg.Text.Trim = "" Then
                    System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default
                    txtEpsg.Focus()
                    MessageBox.Show(My.Resources.Messages.FieldRequired, Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
                    Return
                Else
                    ' uniform to a common notation
                    If (IsNumeric(txtEpsg.Text.Trim)) Then
                        txtEpsg.Text = "EPSG:" & txtEpsg.Text.Trim
                    End If
                End If
            End If

            ' prepare a temp directory to work
            Dim strWorkDir As String = Application.UserAppDataPath & "\temp\"

            ' controlla se la directory esiste 
            Dim diLogDir As New DirectoryInfo(strWorkDir)

            ' The temp folder under the user's application data path is created on first use. The
            ' batch and log files in it are overwritten on every run.
            If Not diLogDir.Exists Then
                ' crea la directory
                Directory.CreateDirectory(strWorkDir)
            End If

            Dim cBatFile As String = strWorkDir & "gdalInfoSrs.bat"

            ' create a bat file
            Using ofsStream As New FileStream(cBatFile, FileMode.Create, FileAccess.Write, FileShare.None)
                ' Code page 850 is a DOS OEM code page, and this writer adds no byte-order mark
                ' before the first command.
                Using osrWrite As New StreamWriter(ofsStream, Encoding.GetEncoding(850))

                    osrWrite.Write(gOSGeo4WPrerequisites)

                    osrWrite.Write("""" & gDirOSGeo4W & "\bin\gdalsrsinfo.exe"" ")

                    ' Each checked box adds its switch. With Single line and EPSG search checked
                    ' and wkt1 chosen, the line reads: "<OSGeo4W>\bin\gdalsrsinfo.exe"
                    ' --single-line -e -o wkt1 <extra params> "EPSG:4326" > "<work
                    ' dir>gdalInfoSrs.log".
                    osrWrite.Write(If(chkSingleLine.Checked, "--single-line ", ""))
                    osrWrite.Write(If(chkValidateSrs.Checked, "-V ", ""))
                    osrWrite.Write(If(chkSearchForEpsgNumbers.Checked, "-e ", ""))
                    osrWrite.Write("-o " & cboOutput.SelectedItem.ToString() & " ")
                    ' The free-form parameters are written as they are, with no quoting, so they
                    ' can add any further gdalsrsinfo arguments.
                    osrWrite.Write(txtParams.Text & " ")

                    If optFileInfo.Checked Then
                        osrWrite.Write("""" & txtSrsFile.Text & """")
                    Else
                        osrWrite.Write("""" & txtEpsg.Text & """")
                    End If

                    ' Standard output goes to the log file rather than the pipe. Only standard
                    ' error comes back through the process, for the failure message.
                    osrWrite.Write(" > """ & DirSlash(strWorkDir) & "gdalInfoSrs.log""" & vbCrLf)

                End Using
            End Using

            Using proc As New System.Diagnostics.Process()

                ' Runs the batch through the command interpreter with /c, hidden and without the
                ' shell, so that its streams can be redirected.
                proc.StartInfo.FileName = App.ComSpec()
                proc.StartInfo.Arguments = "/c """ & strWorkDir & "gdalInfoSrs.bat"""
                proc.StartInfo.UseShellExecute = False
                proc.StartInfo.RedirectStandardError = True
                proc.StartInfo.RedirectStandardOutput = True
                proc.StartInfo.CreateNoWindow = True
                proc.Start()

                ' ReadToEnd blocks until standard error is closed, so all error text is collected
                ' before the exit check.
                Dim strError As String = proc.StandardError.ReadToEnd()

                While Not proc.HasExited
                    Thread.Sleep(100)
                End While

                ' elaborazione eseguita con successo ?
                If proc.ExitCode <> 0 Then
                    System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default
                    MessageBox.Show(strError, Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
                    Return
                End If
            End Using

            ' leggere il file appena prodotto e inserire il report nella textbox 
            txtSrsInfo.Text = My.Computer.FileSystem.ReadAllText(DirSlash(strWorkDir) & "gdalInfoSrs.log")
            ' Puts the caret at the start so the top of the report is what shows.
            txtSrsInfo.Select(0, 0)

        Catch ex As Exception
            App.FatalError(New ErrorMessage(ex))
            End
        End Try
    End Sub

    ''' <summary>
    ''' Marks the clicked link as visited and hands its text to Process.Start. If that fails, an
    ''' InvalidHref message with the text is shown instead of a fatal error.
    ''' </summary>
    Private Sub lnkGdalInfo_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles lnkGdalInfo.LinkClicked
        Try
            ' Change the color of the link text by setting LinkVisited
            ' to True.
            lnkGdalInfo.Links(lnkGdalInfo.Links.IndexOf(e.Link)).Visited = True

            Try
                System.Diagnostics.Process.Start(e.Link.LinkData.ToString)

            Catch ee As Exception
                MessageBox.Show(My.Resources.Messages.InvalidHref.Replace("{0}", e.Link.LinkData.ToString), Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
            End Try

        Catch ex As Exception
            App.FatalError(New ErrorMessage(ex))
            End
        End Try
    End Sub

    Private Sub cmdCopyToClipboard_Click(sender As Object, e As EventArgs) Handles cmdCopyToClipboard.Click
        Try
            ' The clipboard is cleared first, so an empty report leaves it empty rather than
            ' holding older content.
            Clipboard.Clear()
            If txtSrsInfo.Text <> "" Then
                Clipboard.SetText(txtSrsInfo.Text)
            End If

        Catch ex As Exception
            App.FatalError(New ErrorMessage(ex))
            End
        End Try
    End Sub

    Private Sub cmdSaveFile_Click(sender As Object, e As EventArgs) Handles cmdSaveFile.Click
        Try
            ' Does nothing when there is no report to save.
            If txtSrsInfo.Text = "" Then
                Return
            End If

            SaveFileDialog1.Title = ""
            SaveFileDialog1.FileName = ""
            SaveFileDialog1.InitialDirectory = gInitDirMap
            SaveFileDialog1.Filter = "All Files|*.*"
            SaveFileDialog1.DefaultExt = ""
            SaveFileDialog1.CheckFileExists = False
            SaveFileDialog1.CheckPathExists = True
            SaveFileDialog1.OverwritePrompt = True
            SaveFileDialog1.ValidateNames = True
            SaveFileDialog1.AddExtension = False

            If SaveFileDialog1.ShowDialog <> Windows.Forms.DialogResult.OK Then
                Return
            End If

            ' RIFERIMENTO: effettuata in data 04-08-2010
            Refresh()

            ' Write errors, for example a read-only target, get their own message box here, so
            ' they do not end the application. WriteLine adds one trailing line break after the
            ' report.
            Try
                Using ostTextStream As StreamWriter = New StreamWriter(SaveFileDialog1.FileName) ' create or overwrites
                    ostTextStream.WriteLine(txtSrsInfo.Text)
                End Using

            Catch ee As Exception
                MessageBox.Show(ee.Message, Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
            End Try

        Catch ex As Exception
            App.FatalError(New ErrorMessage(ex))
            End
        End Try
    End Sub

    ''' <summary>
    ''' Closing raises the Closing handler, which saves the layout.
    ''' </summary>
    Private Sub cmdClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdClose.Click
        ' termina la funzione
        Try
            ' close
            Me.Close()

        Catch ex As Exception
            App.FatalError(New ErrorMessage(ex))
            End
        End Try
    End Sub
End Class
