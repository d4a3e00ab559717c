''' <summary>
''' Windows Forms dialog that lets the user pick a JNX file, reads it through
''' Cartography.FunctionsJnx and shows its header, map info sub-block and per-level fields as plain
''' text that can be copied to the clipboard. The constructor scales the form and applies the theme,
''' and Load and Closing restore and save the layout under the same empty key. The browse button
''' writes the chosen path into txtJnxFile; Show Info checks that path, opens the file and fills
''' txtInfo; Copy reads txtInfo. An unexpected exception in any handler goes to App.FatalError and
''' then End stops the whole process. Only an empty path, a missing file or a failed open show a
''' message and let the user try again.
''' </summary>
Friend Class frmMdiUtJnxInfo

    ' ********************************************************************************************************
    '
    '       F O R M    L O A D    /    C L O S E
    '
    ' ********************************************************************************************************
    Public Sub New()

        ' Chiamata richiesta da Progettazione Windows Form.
        InitializeComponent()

        ' Inserire il codice di inizializzazione nella parte sottostante alla chiamata a InitializeComponent().

        Call WinForm.FunctionsResolution.ResizeFormResolution(Me, 100)

        ' ** tema della gui
        Call WinForm.FunctionsTheme.LoadTheme(Me, App.gPreferences.general.theme)

    End Sub


    ''' <summary>
    ''' Restores the saved layout under the empty key, the same key that the Closing handler saves
    ''' with, so both must change together.
    ''' </summary>
    Private Sub frmMdiUtJnxInfo_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try

            '
            ' ** caricamento del layout
            '
            Call FunctionsFrm.LoadLayout(Me, "")

        Catch ex As Exception
            ' End runs right after the error is reported, so a failure while loading the layout
            ' ends the application instead of just this form.
            App.FatalError(New WinForm.ErrorMessage(ex))
            End

        End Try

    End Sub

    ''' <summary>
    ''' Closing also runs when cmdClose calls Me.Close, so every way of closing the form saves the
    ''' layout.
    ''' </summary>
    Private Sub frmMdiUtJnxInfo_Closing(ByVal sender As System.Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles MyBase.Closing

        Try

            '
            ' ** salvataggio layout
            '
            Call FunctionsFrm.SaveLayout(Me, "")

        Catch ex As Exception
            App.FatalError(New WinForm.ErrorMessage(ex))
            End

        End Try


    End Sub


    ' ********************************************************************************************************
    '
    '    C O N T R O L S
    '
    ' ********************************************************************************************************
    Private Sub cmdJnxFile_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdJnxFile.Click
        Try

            ' Resets the process current directory to the application folder before the dialog
            ' opens, so relative paths resolve from there whatever an earlier dialog did to it.
            Environment.CurrentDirectory = Application.StartupPath

            OpenFileDialog1.Title = ""
            OpenFileDialog1.FileName = txtJnxFile.Text
            OpenFileDialog1.InitialDirectory = App.gInitDirMap
            ' The filter puts "*" before App.cExtJnx, so cExtJnx is expected to start with the
            ' dot.
            OpenFileDialog1.Filter = "JNX (*" & App.cExtJnx & ")|*" & App.cExtJnx
            ' DefaultExt takes the extension without its dot, so Substring(1) drops the first
            ' character; for example ".ext" becomes "ext".
            OpenFileDialog1.DefaultExt = App.cExtJnx.Substring(1)
            OpenFileDialog1.CheckPathExists = True
            OpenFileDialog1.CheckFileExists = True
            OpenFileDialog1.Multiselect = False
            OpenFileDialog1.ValidateNames = True
            OpenFileDialog1.AddExtension = True

            ' Cancel leaves both the text box and App.gInitDirMap unchanged.
            If OpenFileDialog1.ShowDialog() = System.Windows.Forms.DialogResult.Cancel Then
                Exit Sub
            End If

            Me.Refresh()

            ' With Multiselect off, FileNames(0) is the single chosen file. Its folder is kept in
            ' the shared App.gInitDirMap so the next dialog that uses it opens there.
            App.gInitDirMap = New System.IO.FileInfo(OpenFileDialog1.FileNames(0)).DirectoryName

            txtJnxFile.Text = OpenFileDialog1.FileName

        Catch ex As Exception
            App.FatalError(New WinForm.ErrorMessage(ex))
            End

        End Try
    End Sub

    Private Sub cmdShowInfo_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdShowInfo.Click
        Try

            ' ** variabili
            Dim str As String = ""
            ' jnx is assigned only inside the inner Try, and that Try exits the Sub on failure, so
            ' every later use sees a built object.
            Dim jnx As Cartography.FunctionsJnx

            '
            ' ** valorizzazione campi obbligatori
            '
            If txtJnxFile.Text.Trim() = "" Then
                System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default
                txtJnxFile.Focus()
                MessageBox.Show(My.Resources.Messages.FieldRequired, Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
                Exit Sub
            End If
            ' The path is checked before parsing so that a missing file gets its own message, with
            ' {0} replaced by the path.
            If Not System.IO.File.Exists(txtJnxFile.Text) Then
                System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default
                txtJnxFile.Focus()
                MessageBox.Show(My.Resources.Messages.FileNoExists.Replace("{0}", txtJnxFile.Text), Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
                Exit Sub
            End If

            ' This local Try catches only errors from opening and parsing the file, reports them
            ' with the exception text and returns to the form instead of ending the process.
            Try
                jnx = New Cartography.FunctionsJnx(Integer.MaxValue, txtJnxFile.Text)
            Catch ex As Exception
                System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default
                txtJnxFile.Focus()
                MessageBox.Show(My.Resources.Messages.CannotOpenJnxFile & " - " & ex.Message, Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
                Exit Sub
            End Try

            '
            ' ** Lettura
            '
            str = str & "File name: " & txtJnxFile.Text & vbCrLf
            str = str & vbCrLf

            ' ** HEADER
            str = str & "HEADER" & vbCrLf
            str = str & "JNX format version: " & jnx.JnxVersion.ToString & vbCrLf
            str = str & "Device ID: " & jnx.JnxIdDevice.ToString & vbCrLf
            ' Both corner coordinates go through Cartography.Functions.RadToDeg before display, so
            ' the JNX object holds them in the unit that function takes.
            str = str & "Coordinates top-right: " & Cartography.Functions.RadToDeg(jnx.JnxLatitudeNE).ToString & _
                                                "   " & Cartography.Functions.RadToDeg(jnx.JnxLongitudeNE).ToString & vbCrLf
            str = str & "Coordinates bottom-left: " & Cartography.Functions.RadToDeg(jnx.JnxLatitudeSW).ToString & _
                                                "   " & Cartography.Functions.RadToDeg(jnx.JnxLongitudeSW).ToString & vbCrLf
            str = str & "Number of levels of detail: " & jnx.JnxNumLevels.ToString & vbCrLf
            ' Shows the raw expiration value, then that value added as seconds to a fixed base
            ' date and formatted with "G" (general date with long time); for example 0 shows the
            ' base date itself and 86400 shows one day later.
            str = str & "Subscription expiration: " & jnx.JnxExpiration.ToString & _
                                                    " (" & Format(DateAdd(DateInterval.Second, jnx.JnxExpiration, #12/31/1989 12:00:00 AM#), "G") & ")" & vbCrLf
            str = str & "Subscription product ID: " & jnx.JnxIdProduct.ToString & vbCrLf
            str = str & "CRC32 of tile coordinates: " & jnx.JnxCRCCoordinates.ToString & vbCrLf
            str = str & "Signature version: " & jnx.JnxSignatureVersion.ToString & vbCrLf
            str = str & "Signature offset: " & jnx.JnxSignatureOffset.ToString & vbCrLf
            str = str & "Drawing order: " & jnx.JnxDrawOrder.ToString & vbCrLf

            ' ** MAP INFO SUB-BLOCK
            str = str & vbCrLf
            str = str & "MAP INFO SUB-BLOCK" & vbCrLf
            str = str & "Block version: " & jnx.JnxBlockVersion.ToString & vbCrLf
            str = str & "GUID of the map: " & jnx.JnxMapGUID & vbCrLf
            str = str & "Subscription Product Name: " & jnx.JnxSubscriptionProduct & vbCrLf
            str = str & "Unknown and not currently used: " & jnx.JnxUnknown1 & vbCrLf
            str = str & "Subscription Product ID: " & jnx.JnxIdSubscriptionProduct.ToString & vbCrLf
            str = str & "Map Name: " & jnx.JnxMapName.ToString & vbCrLf
            str = str & "Number of levels of detail: " & jnx.JnxNumlevels1.ToString & vbCrLf

            ' ** ciclo su ogni level
            For i As Integer = 0 To jnx.JnxNumLevels - 1

                str = str & vbCrLf
                str = str & "======= LEVEL " & i.ToString & " =======" & vbCrLf

                str = str & "LEVEL DESCRIPTION TABLE" & vbCrLf
                str = str & "Number of tiles in this level: " & jnx.JnxLevels(i).JnxNumTiles.ToString & vbCrLf
                str = str & "Offset to the first tile: " & jnx.JnxLevels(i).JnxOffsetTileDescrTable.ToString & vbCrLf
                str = str & "Level scale value: " & jnx.JnxLevels(i).JnxLevelScale.ToString & vbCrLf
                str = str & "Unknown: " & jnx.JnxLevels(i).JnxUnknown1.ToString & vbCrLf
                str = str & "Map level copyright: " & jnx.JnxLevels(i).JnxLevelCopyright & vbCrLf

                str = str & vbCrLf
                str = str & "LEVEL INFO SUB_BLOCK" & vbCrLf
                str = str & "Name of the level: " & jnx.JnxLevels(i).JnxLevelName & vbCrLf
                str = str & "Description of the level: " & jnx.JnxLevels(i).JnxLevelDescription & vbCrLf
                str = str & "Copyright of the level: " & jnx.JnxLevels(i).JnxLevelCopyright & vbCrLf
                str = str & "Map-source zoom: " & jnx.JnxLevels(i).JnxMapZoom.ToString & vbCrLf


            Next i

            ' The whole report is built in one string and assigned once, so the text box is
            ' refreshed a single time.
            txtInfo.Text = str
            ' Puts the caret at the start with no selection, so the report opens at its top and is
            ' not all highlighted.
            txtInfo.Select(0, 0)

        Catch ex As Exception
            App.FatalError(New WinForm.ErrorMessage(ex))
            End

        End Try
    End Sub

    Private Sub cmdCopyToClipboard_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdCopyToClipboard.Click
        Try

            ' Clears the clipboard first, so when there is no report the clipboard ends up empty
            ' instead of keeping older content.
            Clipboard.Clear()

            ' Clipboard.SetText throws on an empty string, so it is called only when there is
            ' text.
            If txtInfo.Text <> "" Then
                Clipboard.SetText(txtInfo.Text)
            End If

        Catch ex As Exception
            App.FatalError(New WinForm.ErrorMessage(ex))
            End

        End Try
    End Sub

    Private Sub cmdClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdClose.Click
        Try

            ' Close raises the Closing event, which saves the layout before the form goes away.
            Me.Close()

        Catch ex As Exception
            App.FatalError(New WinForm.ErrorMessage(ex))
            End

        End Try

    End Sub


End Class
