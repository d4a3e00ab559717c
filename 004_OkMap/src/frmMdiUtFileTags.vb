''' <summary>
''' Docked utility window that reads the metadata tags of an image file chosen by the user (EXIF,
''' IPTC, XMP, GeoTIFF and the other FreeImage models) and lists them as plain text. The ribbon's
''' File tags item opens it (frmMdi.mnuUtFileTags_Click); it was named there but missing.
''' </summary>
Friend Class frmMdiUtFileTags

    Public Sub New()
        InitializeComponent()
        ' Scaling and theme are applied right after the controls are created, before Load restores
        ' the layout.
        Call WinForm.FunctionsResolution.ResizeFormResolution(Me, 100)
        Call WinForm.FunctionsTheme.LoadTheme(Me, App.gPreferences.general.theme)
    End Sub

    Private Sub frmMdiUtFileTags_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            ' Layout is restored here and saved in Closing, so position and size survive between
            ' openings.
            Call FunctionsFrm.LoadLayout(Me, "")
        Catch ex As Exception
            App.FatalError(New WinForm.ErrorMessage(ex))
            End
        End Try
    End Sub

    Private Sub frmMdiUtFileTags_Closing(ByVal sender As System.Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles MyBase.Closing
        Try
            Call FunctionsFrm.SaveLayout(Me, "")
        Catch ex As Exception
            App.FatalError(New WinForm.ErrorMessage(ex))
            End
        End Try
    End Sub

    Private Sub cmdFile_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdFile.Click
        Try
            OpenFileDialog1.Title = ""
            ' The dialog opens on the current path. A chosen file makes its folder the new
            ' App.gInitDirMap, so the next dialog reading that value starts there.
            OpenFileDialog1.FileName = txtFile.Text
            OpenFileDialog1.InitialDirectory = App.gInitDirMap
            OpenFileDialog1.Filter = "Images (*.*)|*.*"
            OpenFileDialog1.CheckPathExists = True
            OpenFileDialog1.CheckFileExists = True
            OpenFileDialog1.Multiselect = False
            ' Cancel leaves both the path box and App.gInitDirMap unchanged.
            If OpenFileDialog1.ShowDialog() = System.Windows.Forms.DialogResult.Cancel Then Exit Sub
            App.gInitDirMap = New System.IO.FileInfo(OpenFileDialog1.FileName).DirectoryName
            txtFile.Text = OpenFileDialog1.FileName
        Catch ex As Exception
            App.FatalError(New WinForm.ErrorMessage(ex))
            End
        End Try
    End Sub

    Private Sub cmdShowInfo_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdShowInfo.Click
        Try
            ' A blank path (spaces count as blank) or a missing file stops the command with a
            ' message, before any image is opened.
            If txtFile.Text.Trim() = "" Then
                txtFile.Focus()
                MessageBox.Show(My.Resources.Messages.FieldRequired, Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
                Exit Sub
            End If
            If Not System.IO.File.Exists(txtFile.Text) Then
                txtFile.Focus()
                MessageBox.Show(My.Resources.Messages.FileNoExists.Replace("{0}", txtFile.Text), Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
                Exit Sub
            End If

            Dim tags As ArrayList
            ' A file that cannot be opened or read as an image is reported as unsupported, with
            ' the exception message, and is not fatal. Using disposes the image whether reading
            ' succeeds or fails.
            Try
                Using img As New ImgFreeimage.ImgFreeimage(txtFile.Text)
                    tags = img.GetImageMetadata()
                End Using
            Catch ex As Exception
                txtFile.Focus()
                MessageBox.Show(My.Resources.Messages.NotSuppFileImage.Replace("{0}", txtFile.Text) & " - " & ex.Message, Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
                Exit Sub
            End Try

            ' One block per metadata model, each tag as "key (id): value", arrays joined by spaces.
            Dim str As New System.Text.StringBuilder
            str.AppendLine("File name: " & txtFile.Text)
            ' Starting below any model number makes the first tag always open a header. A header
            ' is written on each change of Model, so a model that comes back later in the list
            ' gets a second header.
            Dim model As Integer = Integer.MinValue
            For Each tag As ImgFreeimage.FunctionsFreeimage.ImageMetadata In tags
                If tag.Model <> model Then
                    model = tag.Model
                    str.AppendLine()
                    ' The model number is shown as the name of its FreeImage enum value.
                    str.AppendLine(CType(model, FreeImageAPI.FREE_IMAGE_MDMODEL).ToString)
                End If
                Dim value As String
                ' Array elements are joined by spaces with US culture, so {72, 1} gives "72 1" and
                ' decimals use a point. Single values lose trailing null characters.
                If TypeOf tag.Value Is Array AndAlso Not TypeOf tag.Value Is String Then
                    value = String.Join(" ", CType(tag.Value, Array).Cast(Of Object).Select(Function(v) Convert.ToString(v, App.gAppUSCultureInfo)))
                Else
                    value = Convert.ToString(tag.Value, App.gAppUSCultureInfo).TrimEnd(ControlChars.NullChar)
                End If
                str.AppendLine(tag.Key & " (" & tag.ID.ToString & "): " & value)
            Next
            txtInfo.Text = str.ToString
            ' The caret is put at the start with nothing selected.
            txtInfo.Select(0, 0)
        Catch ex As Exception
            App.FatalError(New WinForm.ErrorMessage(ex))
            End
        End Try
    End Sub

    Private Sub cmdCopyToClipboard_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdCopyToClipboard.Click
        Try
            ' The clipboard is cleared first and SetText is skipped for empty text, which it does
            ' not accept. An empty info box therefore leaves the clipboard empty rather than
            ' holding older content.
            Clipboard.Clear()
            If txtInfo.Text <> "" Then Clipboard.SetText(txtInfo.Text)
        Catch ex As Exception
            App.FatalError(New WinForm.ErrorMessage(ex))
            End
        End Try
    End Sub

    Private Sub cmdClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdClose.Click
        Try
            Me.Close()
        Catch ex As Exception
            App.FatalError(New WinForm.ErrorMessage(ex))
            End
        End Try
    End Sub

End Class
