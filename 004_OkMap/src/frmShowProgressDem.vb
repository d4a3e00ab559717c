' Downloads one zipped DEM file from the configured server, shows the download's progress,
' extracts the archive with 7-Zip into the DEM folder and then deletes the archive. All the work
' runs in the Load handler. It picks an FTP or HTTP client from the host's prefix, looks up the
' file's index and size in the global DEM file list, downloads the file, then runs 7za and waits
' for it to finish. Both progress handlers divide by mSize, which is set before the download
' starts. Expected failures show a message and close the form, while unexpected ones end the
' application.
Imports System.ComponentModel
Imports System.IO
Imports System.Threading
Imports WeifenLuo.WinFormsUI.Docking
Imports WinForm
Imports Cartography

Friend Class frmShowProgressDem
    Inherits DockContent

    ''' <summary>
    ''' Base name of the DEM file without the zip extension. It must be set before the form loads,
    ''' because Load builds both the remote path and the local archive path from it.
    ''' </summary>
    Friend mFileDem As String
    Private WithEvents mFtpClient As FtpClient
    Private WithEvents mHttpClient As HttpClient
    Private mInd As Integer
    ''' <summary>
    ''' Archive size in bytes taken from the DEM file list. The progress handlers use it as the
    ''' divisor.
    ''' </summary>
    Private mSize As Integer

    Public Sub New()
        MyBase.New()

        ' This call is required by the designer.
        InitializeComponent()
        FunctionsResolution.ResizeFormResolution(Me, 100)

        ' Add any initialization after the InitializeComponent() call.
        Call FunctionsTheme.LoadTheme(Me, App.gPreferences.general.theme)

    End Sub

    Private Sub frmShowProgressDem_Load(sender As Object, ByVal e As System.EventArgs) _
        Handles MyBase.Load

        Try
            ' The download and the extraction block the UI thread inside Load, so the form is
            ' shown and painted first.
            Me.Show()
            Me.Refresh()

            Call Cartography.FunctionsEle.ForceReadFile()
            ' A host starting with "ftp" uses FtpClient. Any other host uses HttpClient, and the
            ' host is prefixed to the remote path to form the URL.
            If Cartography.App.gDemFtpFiles.host.StartsWith("ftp") Then
                mFtpClient = New FtpClient(Cartography.App.gDemFtpFiles.host,
                                           App.gPreferences.proxy.host, App.gPreferences.proxy.port,
                                           App.gPreferences.proxy.userName, App.gPreferences.proxy.password)
            Else
                mHttpClient = New HttpClient(App.gPreferences.proxy.host, App.gPreferences.proxy.port,
                                           App.gPreferences.proxy.userName, App.gPreferences.proxy.password,
                                           30000, "", "", "", "", "")

            End If

            mInd = Cartography.FunctionsEle.GetDemFtpFileNum(Cartography.App.gDemFtpFiles, mFileDem & cExtZip)
            ' A negative index means the file is not listed, so the form closes before any
            ' download starts.
            If mInd < 0 Then
                MessageBox.Show(My.Resources.Messages.FileNoExists.Replace("{0}", mFileDem), Me.Text,
                                MessageBoxButtons.OK, MessageBoxIcon.Error)
                Me.Close()
                Exit Sub
            End If
            mSize = CInt(Cartography.App.gDemFtpFiles.demFtpFileCollection(mInd).size)

            Dim ficDem As String = mFileDem
            Try
                If Cartography.App.gDemFtpFiles.host.StartsWith("ftp") Then
                    mFtpClient.Download(Cartography.App.gDemFtpFiles.demFtpFileCollection(mInd).path & "/" & ficDem & cExtZip,
                                        New FileInfo(App.gDirDem & mFileDem & cExtZip), True)
                Else

                    mHttpClient.GetPageFile(Cartography.App.gDemFtpFiles.host & Cartography.App.gDemFtpFiles.demFtpFileCollection(mInd).path &
                                            "/" & ficDem & cExtZip, App.gDirDem & mFileDem & cExtZip, True)
                End If
            Catch ex As Exception
                ' A failed download closes the form, and the Finally block still removes any
                ' archive left on disk.
                MessageBox.Show(ex.Message, Me.Text,
                            MessageBoxButtons.OK, MessageBoxIcon.Error)
                Me.Close()
                Exit Sub
            End Try

            'extract
            Dim zip7 As String = Application.StartupPath & "\..\7zip\7za.exe"
            ' When the bundled copy is absent, "7za" is left for the system search path to
            ' resolve.
            If Not File.Exists(zip7) Then zip7 = "7za"
            Dim arg As String

            'get files "path + file"
            arg = ""
            arg &= "x" & " " & """" & App.gDirDem & mFileDem & cExtZip & """" & " "
            arg &= "-o""" & App.gDirDem & """ "
            arg &= "-y "
            Using zipProcess As New Process
                zipProcess.StartInfo.FileName = zip7
                ' 7-Zip gets the paths with this system's separator.
                zipProcess.StartInfo.Arguments = arg.Replace("\"c, Path.DirectorySeparatorChar)
                zipProcess.StartInfo.UseShellExecute = False
                zipProcess.StartInfo.RedirectStandardError = True
                zipProcess.StartInfo.CreateNoWindow = True
                zipProcess.Start()

                ' This read returns only when 7-Zip closes its error stream, so the loop below
                ' only confirms that the process has exited.
                Dim error_7zip As String = zipProcess.StandardError.ReadToEnd()

                ' Wait until 7-Zip finishes
                While Not zipProcess.HasExited
                    Thread.Sleep(100)
                End While

                ' A nonzero exit code is shown together with the captured error text.
                If zipProcess.ExitCode <> 0 Then
                    MessageBox.Show(My.Resources.Messages.ErrUnZip & " " & zipProcess.ExitCode.ToString & " " & error_7zip, Me.Text,
                                    MessageBoxButtons.OK, MessageBoxIcon.Error)
                    Me.Close()
                    Exit Sub
                End If
            End Using

        Catch ex As Exception
            ' Any other exception is reported as fatal, and End terminates the whole application.
            Call App.FatalError(New ErrorMessage(ex))
            End
        Finally
            Try
                ' Failures to delete the archive are ignored so that the form still closes.
                Thread.Sleep(1000)
                Dim z As String = App.gDirDem & mFileDem & cExtZip
                If System.IO.File.Exists(z) Then System.IO.File.Delete(z)

            Catch ex As Exception
            End Try
            Me.Close()
        End Try

    End Sub

    Public Sub DownloadInProgress1(ByVal bytesRead As Long) _
        Handles mFtpClient.DownloadInProgress
        Try
            ' For example, 512000 bytes read of a 1024000-byte file gives 50, and CShort rounds
            ' the Double quotient. Any exception here ends the application.
            Me.ProgressBar1.Value = CShort((bytesRead * 100) / mSize)
            Me.Refresh()
        Catch ex As Exception
            Call App.FatalError(New ErrorMessage(ex))
            End
        End Try
    End Sub

    Public Sub DownloadInProgress2(ByVal bytesRead As Long) _
        Handles mHttpClient.DownloadInProgress
        Try
            ' Same percentage calculation for the HTTP client's progress events.
            Me.ProgressBar1.Value = CShort((bytesRead * 100) / mSize)
            Me.Refresh()
        Catch ex As Exception
            Call App.FatalError(New ErrorMessage(ex))
            End
        End Try
    End Sub


End Class
