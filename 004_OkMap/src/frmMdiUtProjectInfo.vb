' Reads a project file and shows a plain-text summary of the map, GPX, photo and toponym files it
' lists, marking each one that is not found on disk. The path can be typed, picked with the
' open-file dialog, or set in mFilename before the form loads, in which case the summary is built
' at once. The summary can be copied to the clipboard. Every handler sends unexpected exceptions
' to App.FatalError and then ends the whole application with End.
Imports System.IO
Imports WeifenLuo.WinFormsUI.Docking
Imports XsdProject

Partial Friend Class frmMdiUtProjectInfo

    ''' <summary>
    ''' Empty means no preset path; any other value is copied into the textbox on Load and the
    ''' summary is built automatically.
    ''' </summary>
    Friend mFilename As String = ""

    ''' <summary>
    ''' Resolution scaling and theme run after InitializeComponent because both work on controls it
    ''' creates.
    ''' </summary>
    Public Sub New()

        MyBase.New()

        InitializeComponent()

        'Init resolution
        WinForm.FunctionsResolution.ResizeFormResolution(Me, 100)

        'Init theme
        WinForm.FunctionsTheme.LoadTheme(Me, App.gPreferences.general.theme)

    End Sub

    Private Sub frmMdiUtProjectInfo_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        Try

            ' The saved layout is restored here and written back by SaveLayout in the Closing
            ' handler, both under the same empty key.
            LoadLayout(Me, "")

            ' In a single-line If, every colon-separated statement belongs to Then, so the button
            ' handler only runs when a path was preset.
            If mFilename <> "" Then txtProjectFile.Text = mFilename : cmdShowInfo_Click(cmdShowInfo, New System.EventArgs)

        Catch ex As Exception
            ' Any error here is treated as fatal: after reporting it, End stops the application
            ' instead of just closing this form.
            App.FatalError(New WinForm.ErrorMessage(ex))
            End
        End Try
    End Sub

    Private Sub frmMdiUtProjectInfo_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles Me.Closing
        Try

            SaveLayout(Me, "")

        Catch ex As Exception
            App.FatalError(New WinForm.ErrorMessage(ex))
            End
        End Try
    End Sub

    Private Sub cmdProjectFile_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdProjectFile.Click
        Try

            ' From here on, any relative path resolves against the application folder.
            Environment.CurrentDirectory = Application.StartupPath

#Region "MapClick"

            OpenFileDialog1.Title = ""
            OpenFileDialog1.FileName = txtProjectFile.Text
            OpenFileDialog1.InitialDirectory = App.gInitDirMap
            OpenFileDialog1.Filter = "Project (*" + App.cExtOkp + ")|*" + App.cExtOkp
            ' DefaultExt takes App.cExtOkp without its first character, the same string that
            ' follows "*" in the filter.
            OpenFileDialog1.DefaultExt = App.cExtOkp.Substring(1)
            OpenFileDialog1.CheckPathExists = True
            OpenFileDialog1.CheckFileExists = True
            OpenFileDialog1.Multiselect = False
            OpenFileDialog1.ValidateNames = True
            OpenFileDialog1.AddExtension = True
            If OpenFileDialog1.ShowDialog() = Windows.Forms.DialogResult.Cancel Then Exit Sub
            Me.Refresh()
            Dim fi As New FileInfo(OpenFileDialog1.FileNames(0))
            ' Remembering the folder makes the next project dialog open where this one was picked.
            App.gInitDirMap = fi.DirectoryName
            txtProjectFile.Text = OpenFileDialog1.FileName

#End Region

        Catch ex As Exception
            App.FatalError(New WinForm.ErrorMessage(ex))
            End
        End Try
    End Sub

    Private Sub cmdShowInfo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdShowInfo.Click
        Try
            Dim ris As String = ""

            ' The checks run in order: blank, missing, then unreadable. Each failure restores the
            ' cursor, focuses the textbox, shows an error and exits, leaving the previous summary
            ' in txtInfo.
            If txtProjectFile.Text.Trim = "" Then
                Cursor.Current = Cursors.Default : txtProjectFile.Focus() : MessageBox.Show(My.Resources.Messages.FieldRequired, Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error) : Exit Sub
            End If
            If Not File.Exists(txtProjectFile.Text) Then
                Cursor.Current = Cursors.Default : txtProjectFile.Focus() : MessageBox.Show(My.Resources.Messages.FileNoExists.Replace("{0}", txtProjectFile.Text), Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error) : Exit Sub
            End If

            Dim project As XsdProject.project = Nothing
            Try
                ' Load errors are caught locally so a bad project file only shows a message rather
                ' than reaching the fatal handler.
                project = FunctionsXml.LoadProject(txtProjectFile.Text)
            Catch ex As Exception
                Cursor.Current = Cursors.Default : txtProjectFile.Focus() : MessageBox.Show(My.Resources.Messages.CannotOpenProjectFile + " - " + ex.Message, Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error) : Exit Sub
            End Try
            ris += My.Resources.Messages.PrjInfoFileName + ": " + txtProjectFile.Text

            ' Each of the four sections is skipped when its collection is Nothing or empty, so a
            ' project with none shows only the file-name line. A listed entry looks like a
            ' heading, then "    " + label + ": " + filename, plus the not-found note.
            If Not IsNothing(project.mapCollection) AndAlso project.mapCollection.Count > 0 Then
                ris += vbCrLf + vbCrLf + My.Resources.Messages.PrjInfoMaps
                For Each mp As mapType In project.mapCollection
                    ris += vbCrLf + Indent(1) + My.Resources.Messages.PrjInfoFileName + ": " + mp.filename
                    ' File.Exists resolves relative names against the current directory and
                    ' returns False on an invalid path instead of throwing.
                    If Not File.Exists(mp.filename) Then ris += " (" + My.Resources.Messages.PrjInfoFileDoesntExist + ")"
                Next
            End If

            If Not IsNothing(project.gpxCollection) AndAlso project.gpxCollection.Count > 0 Then
                ris += vbCrLf + vbCrLf + My.Resources.Messages.PrjInfoGpxData
                For Each gp As gpxType In project.gpxCollection
                    ris += vbCrLf + Indent(1) + My.Resources.Messages.PrjInfoFileName + ": " + gp.filename
                    If Not File.Exists(gp.filename) Then ris += " (" + My.Resources.Messages.PrjInfoFileDoesntExist + ")"
                Next
            End If

            If Not IsNothing(project.photoCollection) AndAlso project.photoCollection.Count > 0 Then
                ris += vbCrLf + vbCrLf + My.Resources.Messages.PrjInfoPhotos
                For Each pht As photoType In project.photoCollection
                    ris += vbCrLf + Indent(1) + My.Resources.Messages.PrjInfoFileName + ": " + pht.filename
                    If Not File.Exists(pht.filename) Then ris += " (" + My.Resources.Messages.PrjInfoFileDoesntExist + ")"
                Next
            End If

            If Not IsNothing(project.toponymCollection) AndAlso project.toponymCollection.Count > 0 Then
                ris += vbCrLf + vbCrLf + My.Resources.Messages.PrjInfoToonyms
                For Each tp As toponymType In project.toponymCollection
                    ris += vbCrLf + Indent(1) + My.Resources.Messages.PrjInfoFileName + ": " + tp.filename
                    If Not File.Exists(tp.filename) Then ris += " (" + My.Resources.Messages.PrjInfoFileDoesntExist + ")"
                Next
            End If

            txtInfo.Text = ris
            ' Puts the caret at the start with nothing selected, so the summary is not shown
            ' highlighted.
            txtInfo.Select(0, 0)

        Catch ex As Exception
            App.FatalError(New WinForm.ErrorMessage(ex))
            End
        End Try
    End Sub

    ''' <summary>
    ''' Each level is four spaces: Indent(1) gives 4, Indent(2) gives 8.
    ''' </summary>
    Private Function Indent(n As Integer) As String
        Return StrDup(n * 4, " ")
    End Function

    Private Sub cmdCopyToClipboard_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCopyToClipboard.Click
        Try

            ' Clearing first means an empty summary leaves the clipboard empty rather than holding
            ' older content.
            Clipboard.Clear()
            If txtInfo.Text <> "" Then Clipboard.SetText(txtInfo.Text)

        Catch ex As Exception
            App.FatalError(New WinForm.ErrorMessage(ex))
            End
        End Try
    End Sub

    Private Sub cmdClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdClose.Click
        Try

            ' Closing the form raises Closing, which saves the layout.
            Me.Close()

        Catch ex As Exception
            App.FatalError(New WinForm.ErrorMessage(ex))
            End
        End Try
    End Sub
End Class
