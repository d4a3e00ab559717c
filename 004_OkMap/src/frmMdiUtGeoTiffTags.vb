' A Windows Forms utility window lets the user pick a GeoTIFF file and run the external listgeo
' tool from the configured OSGeo4W folder on it, either to list its tags or to write a world file
' beside it. The path in the file text box is the shared state: the browse button fills it, and
' both action buttons check that it is non-empty and exists before starting a process. Output or
' error text goes to the info box, which the clipboard button copies. Window layout is restored on
' load and saved on closing, and any unexpected exception is reported through App.FatalError
' before End stops the application.
Imports System.ComponentModel
Imports System.IO

Friend Class frmMdiUtGeoTiffTags

#Region "Form constructor"

        ''' <summary>
        ''' Resolution scaling and the theme run after InitializeComponent, so the controls the
        ''' designer creates already exist when they act on the form.
        ''' </summary>
        Public Sub New()

            ' Llamada necesaria para el Diseñador de Windows Forms.
            InitializeComponent()

            ' Agregue cualquier inicialización después de la llamada a InitializeComponent().
            WinForm.FunctionsResolution.ResizeFormResolution(Me, 100)
            WinForm.FunctionsTheme.LoadTheme(Me, App.gPreferences.general.theme)

        End Sub

#End Region

#Region "Form events"

    Private Sub frmMdiUtGeoTiffTags_Load(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Load

        Try

            ' Restores layout under the same empty key that the Closing handler saves with, so the
            ' two calls pair up.
            FunctionsFrm.LoadLayout(Me, "")

        Catch ex As Exception

            ' End terminates the process right after the error is reported, so no later code in
            ' any handler runs after a failure.
            App.FatalError(New WinForm.ErrorMessage(ex))
            End

        End Try

    End Sub

    Private Sub frmMdiUtGeoTiffTags_Closing(ByVal sender As Object, ByVal e As CancelEventArgs) Handles Me.Closing

        Try

            FunctionsFrm.SaveLayout(Me, "")

        Catch ex As Exception

            App.FatalError(New WinForm.ErrorMessage(ex))
            End

        End Try

    End Sub

#End Region

#Region "Form components events"

    Private Sub cmdGeoTiffFile_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmdGeoTiffFile.Click

        Try

            ' Open file dialogs can change the current directory, so it is reset to the program
            ' folder first.
            Environment.CurrentDirectory = Application.StartupPath

            OpenFileDialog1.Title = ""
            OpenFileDialog1.FileName = txtGeoTiffFile.Text
            OpenFileDialog1.InitialDirectory = App.gInitDirMap
            OpenFileDialog1.Filter = "GeoTiff (*" & App.cExtTif & ", *" & App.cExtTiff & ")|*" & App.cExtTif & ";*" & App.cExtTiff
            ' Substring(1) drops the first character of cExtTif, the leading dot that the filter
            ' above also relies on when it prefixes '*'.
            OpenFileDialog1.DefaultExt = App.cExtTif.Substring(1)
            OpenFileDialog1.CheckPathExists = True
            OpenFileDialog1.CheckFileExists = True
            OpenFileDialog1.Multiselect = False
            OpenFileDialog1.ValidateNames = True
            OpenFileDialog1.AddExtension = True

            If OpenFileDialog1.ShowDialog() = DialogResult.Cancel Then Return

            Me.Refresh()

            ' Remembers the chosen folder for the next dialog; with Multiselect off, FileNames(0)
            ' is the single selected file.
            App.gInitDirMap = New FileInfo(OpenFileDialog1.FileNames(0)).DirectoryName
            txtGeoTiffFile.Text = OpenFileDialog1.FileName

        Catch ex As Exception

            App.FatalError(New WinForm.ErrorMessage(ex))
            End

        End Try

    End Sub

    Private Sub cmdShowTags_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmdShowTags.Click

        Try

            If txtGeoTiffFile.Text.Trim = "" Then
                Cursor.Current = Cursors.Default
                txtGeoTiffFile.Focus()
                MessageBox.Show(My.Resources.Messages.FieldRequired, Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
                Return
            End If

            If Not File.Exists(txtGeoTiffFile.Text) Then
                Cursor.Current = Cursors.Default
                txtGeoTiffFile.Focus()
                MessageBox.Show(My.Resources.Messages.FileNoExists.Replace("{0}", txtGeoTiffFile.Text), Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
                Return
            End If

            ' Work files go in a temp folder under the per-user application data path, which is
            ' created when missing.
            Dim sAppData As String = Application.UserAppDataPath & "\temp\"
            Dim di As IO.DirectoryInfo = New DirectoryInfo(sAppData)

            If Not di.Exists Then IO.Directory.CreateDirectory(sAppData)

            'Se crea el archivo bat que ejecutará la función cmd
            Dim fichbat As String = sAppData & "listGeo.bat"

            Using fOut As IO.FileStream = New IO.FileStream(fichbat, IO.FileMode.Create, IO.FileAccess.Write, IO.FileShare.None)
                ' Code page 850 is an OEM console encoding, so non-ASCII characters in the path
                ' should reach cmd as written.
                Using sw As New IO.StreamWriter(fOut, System.Text.Encoding.GetEncoding(850))
                    ' The prerequisites text is written first, so its setup runs in the same cmd
                    ' session before listgeo.
                    sw.Write(App.gOSGeo4WPrerequisites)
                    sw.Write("""" & App.gDirOSGeo4W & "\bin\listgeo.exe" & """")
                    ' cmd expands %...% in batch files, so each % is doubled: "C:\maps\100%.tif"
                    ' is written as "C:\maps\100%%.tif". Standard output goes to listGeo.log,
                    ' which is read back after the process exits.
                    sw.Write(" " & """" & txtGeoTiffFile.Text.Replace("%", "%%") & """" & " > " & """" & App.DirSlash(sAppData) & "listGeo.log" & """" & vbNewLine)
                End Using
            End Using

            Using myProcess As New Process()

                myProcess.StartInfo.FileName = App.ComSpec()
                myProcess.StartInfo.Arguments = "/c """ & sAppData & "listGeo.bat"""
                myProcess.StartInfo.UseShellExecute = False
                myProcess.StartInfo.RedirectStandardError = True
                myProcess.StartInfo.RedirectStandardOutput = True
                myProcess.StartInfo.CreateNoWindow = True
                myProcess.Start()

                ' Reading stderr to the end blocks until the process closes it; standard output is
                ' not read here because the batch redirect already sends it to the log file.
                Dim sError As String = myProcess.StandardError.ReadToEnd()

                While Not myProcess.HasExited
                    Threading.Thread.Sleep(100)
                End While

                ' On a nonzero exit code, only the captured stderr is shown and the info box keeps
                ' its previous text.
                If myProcess.ExitCode <> 0 Then
                    Cursor.Current = Cursors.Default
                    MessageBox.Show(sError, Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
                    Return
                End If

            End Using

            txtInfo.Text = My.Computer.FileSystem.ReadAllText(App.DirSlash(sAppData) & "listGeo.log")
            txtInfo.Select(0, 0)

        Catch ex As Exception

            App.FatalError(New WinForm.ErrorMessage(ex))
            End

        End Try

    End Sub

    Private Sub cmdCreateTFW_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmdCreateTFW.Click

        Try

            If txtGeoTiffFile.Text.Trim = "" Then
                Cursor.Current = Cursors.Default
                txtGeoTiffFile.Focus()
                MessageBox.Show(My.Resources.Messages.FieldRequired, Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
                Return
            End If

            If Not File.Exists(txtGeoTiffFile.Text) Then
                Cursor.Current = Cursors.Default
                txtGeoTiffFile.Focus()
                MessageBox.Show(My.Resources.Messages.FileNoExists.Replace("{0}", txtGeoTiffFile.Text), Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
                Return
            End If

            Dim fInfo As FileInfo = New FileInfo(txtGeoTiffFile.Text)
            ' The world file sits in the GeoTIFF's folder, named from App.FileNoExt of the path
            ' plus cExtTfw.
            Dim sFicWorld1 As String = Path.Combine(fInfo.DirectoryName, App.FileNoExt(txtGeoTiffFile.Text)) & App.cExtTfw

            If File.Exists(sFicWorld1) Then

                ' No is the default button, so overwriting an existing world file needs an
                ' explicit Yes.
                If MessageBox.Show(My.Resources.Messages.FileExists.Replace("{0}", sFicWorld1), Me.Text, MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) <> Windows.Forms.DialogResult.Yes Then Return

            End If

            ' The program is named without quotes and without ".exe" (which Windows adds), so that Mono
            ' starts it too (Debian's listgeo under the OSGeo4W folder setting).
            Dim sCommand As String = App.gDirOSGeo4W & "\bin\listgeo"
            ' No % escaping is needed here because the program is started directly, with no batch
            ' file between.
            Dim sArguments As String = "-tfw " & """" & txtGeoTiffFile.Text & """"
            Dim sError As String = ""

            Using myProcess As New Process()

                myProcess.StartInfo.FileName = sCommand
                myProcess.StartInfo.Arguments = sArguments
                myProcess.StartInfo.UseShellExecute = False
                myProcess.StartInfo.RedirectStandardError = True
                myProcess.StartInfo.RedirectStandardOutput = True
                myProcess.StartInfo.CreateNoWindow = True
                myProcess.Start()

                sError = myProcess.StandardError.ReadToEnd()

                While Not myProcess.HasExited
                    Threading.Thread.Sleep(100)
                End While

                If myProcess.ExitCode <> 0 Then
                    Cursor.Current = Cursors.Default
                    MessageBox.Show(sError, Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
                    Return
                End If

            End Using

            ' A zero exit code alone does not count as success; whether the world file now exists
            ' decides which branch runs. If it is missing, stderr is shown when present, and a
            ' generic message otherwise.
            If Not File.Exists(sFicWorld1) Then

                If sError <> "" Then
                    txtInfo.Text = sError
                Else
                    txtInfo.Text = My.Resources.Messages.UnableToCreateTFWFile
                End If

                If txtInfo.Text <> "" Then txtInfo.Select(0, 0)

            Else

                ' Shows the new world file's text before confirming that it was created.
                txtInfo.Text = My.Computer.FileSystem.ReadAllText(sFicWorld1)
                If txtInfo.Text <> "" Then txtInfo.Select(0, 0)

                Cursor.Current = Cursors.Default
                MessageBox.Show(My.Resources.Messages.FileCreated.Replace("{0}", sFicWorld1), Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Information)

            End If

        Catch ex As Exception

            App.FatalError(New WinForm.ErrorMessage(ex))
            End

        End Try

    End Sub

    Private Sub cmdCopyToClipboard_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmdCopyToClipboard.Click

        Try

            ' Clearing first means an empty info box leaves the clipboard empty rather than
            ' holding older content; SetText is skipped because it rejects an empty string.
            Clipboard.Clear()
            If txtInfo.Text <> "" Then Clipboard.SetText(txtInfo.Text)

        Catch ex As Exception

            App.FatalError(New WinForm.ErrorMessage(ex))
            End

        End Try

    End Sub

    Private Sub cmdClose_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmdClose.Click

        Try

            ' Close raises the Closing event, so the layout is saved on this path as well.
            Me.Close()

        Catch ex As Exception

            App.FatalError(New WinForm.ErrorMessage(ex))
            End

        End Try

    End Sub

#End Region

End Class
