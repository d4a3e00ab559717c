' Lists the DEM tiles from the remote catalogue that overlap the bounds of the map in mMap, marks
' each as present or absent in the local DEM folder, and downloads and unpacks the missing ones.
' Load fills the Dems table through CaricaDati. The Download button walks the rows that are not
' Available, and the context menu fetches just the current row; both hand each file to
' DownloadFile, which transfers the zip over FTP or HTTP, extracts it with 7-Zip and deletes it.
' The field mIndFile holds the row being processed and is shared with the progress and cancel
' handlers, so it must be set before DownloadFile runs. The work runs on the UI thread, and
' Application.DoEvents in the progress handler is what lets the grid repaint and Cancel be clicked
' mid-transfer.
Imports System.ComponentModel

Friend Class frmMapDemDownload

    ''' <summary>
    ''' Read by CaricaDati during Load, so it must be assigned before the form is shown; when it or
    ''' its bounds are Nothing the grid stays empty.
    ''' </summary>
    Friend mMap As Cartography.XsdMap.map

    ''' <summary>
    ''' Declared WithEvents so the DownloadInProgress events reach the handlers below. A new client
    ''' is created at the start of each batch or single download, chosen by whether the catalogue
    ''' host begins with "ftp".
    ''' </summary>
    Private WithEvents mFtpClient As Cartography.FtpClient
    Private WithEvents mHttpClient As Cartography.HttpClient
    ''' <summary>
    ''' Local DEM file paths from GetFileDem, searched with BinarySearch in CaricaDati, so a match
    ''' is only reliable if the list is in the default comparer's sorted order.
    ''' </summary>
    Private mFileDem As ArrayList
    ''' <summary>
    ''' Set True when a batch starts and cleared by Cancel or by closing; the batch loop checks it
    ''' only before each file, so a transfer already running is not interrupted.
    ''' </summary>
    Private mDownload As Boolean = False

    ''' <summary>
    ''' Index into Dataset11.Dems of the row being processed, read by DownloadFile,
    ''' UpdateDownloadProgress and the cancel paths. Download uses this field as its loop variable,
    ''' so after a completed batch it equals Dems.Count, which is why the cancel paths compare it
    ''' with Count - 1 before indexing.
    ''' </summary>
    Private mIndFile As Integer

    ''' <summary>
    ''' Scales the form through ResizeFormResolution with the value 100 and applies the theme from
    ''' the user preferences, both after the designer controls exist.
    ''' </summary>
    Sub New()

        ' Chiamata richiesta da Progettazione Windows Form.
        InitializeComponent()

        ' Aggiungere il codice di inizializzazione dopo la chiamata a InitializeComponent
        WinForm.FunctionsResolution.ResizeFormResolution(Me, 100)
        WinForm.FunctionsTheme.LoadTheme(Me, App.gPreferences.general.theme)

    End Sub

    Private Sub Form_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        Try

            'Carico il Layout della Form
            FunctionsFrm.LoadLayout(Me, "")

            ' FileNum holds each tile's position in the remote catalogue, so the grid lists tiles
            ' in catalogue order whatever order the rows were added in.
            DemsBindingSource.Sort = "FileNum"

            'Carico il Layout del Grid
            grdDems.SaveLayout("Factory")
            ' The SaveLayout just above stores the designer layout as "Factory" before the saved
            ' user layout replaces it; the Default Grid Layout menu item reloads that copy.
            grdDems.LoadLayout("")

            'Carico i dati
            CaricaDati()

            ' The grid handlers are attached after the data is loaded, so the CurrentCell
            ' assignment in CaricaDati runs without them, and the selection it makes is cleared
            ' just below.
            AddHandlersDataGridView(grdDems)

            'deseleziono tutte le righe selezionate
            grdDems.ClearSelection()

        Catch ex As Exception
            App.FatalError(New WinForm.ErrorMessage(ex))
            End
        End Try

    End Sub

    ''' <summary>
    ''' Closing during a batch clears the flag so the loop stops before the next file, and marks the
    ''' current row as cancelled; the index guard skips the marking when mIndFile is already past
    ''' the last row.
    ''' </summary>
    Private Sub Form_Closing(ByVal sender As Object, ByVal e As CancelEventArgs) Handles Me.Closing

        Try

            mDownload = False
            If mIndFile <= Dataset11.Dems.Count - 1 Then
                Dataset11.Dems(mIndFile).CodStatus = "CancelDownloading"
                Dataset11.Dems(mIndFile).DescStatus = My.Resources.Messages.CancelDownloading
            End If

            'Salvo il Layout della Form
            FunctionsFrm.SaveLayout(Me, "")

            'Salvo il Layout del Grid 
            grdDems.SaveLayout("")

        Catch ex As Exception
            App.FatalError(New WinForm.ErrorMessage(ex))
            End
        End Try

    End Sub

    Private Sub cmdClose_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmdClose.Click
        Try

            Me.Close()

        Catch ex As Exception
            App.FatalError(New WinForm.ErrorMessage(ex))
            End
        End Try
    End Sub

    Private Sub cmdDownload_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmdDownload.Click
        Try

            Download()

        Catch ex As Exception
            App.FatalError(New WinForm.ErrorMessage(ex))
            End
        End Try
    End Sub

    ''' <summary>
    ''' Enabled by Download only while a batch runs; it clears the flag and marks the row being
    ''' transferred as cancelled, with the same index guard as Form_Closing.
    ''' </summary>
    Private Sub cmdCancel_Click(sender As Object, e As EventArgs) Handles cmdCancel.Click
        Try

            mDownload = False
            If mIndFile <= Dataset11.Dems.Count - 1 Then
                Dataset11.Dems(mIndFile).CodStatus = "CancelDownloading"
                Dataset11.Dems(mIndFile).DescStatus = My.Resources.Messages.CancelDownloading
            End If

        Catch ex As Exception
            App.FatalError(New WinForm.ErrorMessage(ex))
            End
        End Try
    End Sub

    ''' <summary>
    ''' Downloads every row whose status is not Available, in table order, stopping at the first
    ''' file that fails or after Cancel. All controls except Cancel are locked meanwhile; Finally
    ''' restores them, also when Exit Sub leaves the loop early after a failure.
    ''' </summary>
    Private Sub Download()
        Try

            mDownload = True

            ContextMenuStrip1.Enabled = False
            cmdDownload.Enabled = False
            cmdCancel.Enabled = True
            cmdClose.Enabled = False

            Cartography.FunctionsEle.ForceReadFile()

            ' The protocol is chosen from the host prefix. The FTP client receives the host here,
            ' while the HTTP client gets the host prepended to each URL in DownloadFile.
            If Cartography.App.gDemFtpFiles.host.StartsWith("ftp") Then
                mFtpClient = New Cartography.FtpClient(Cartography.App.gDemFtpFiles.host, App.gPreferences.proxy.host, App.gPreferences.proxy.port, App.gPreferences.proxy.userName, App.gPreferences.proxy.password)
            Else
                mHttpClient = New Cartography.HttpClient(App.gPreferences.proxy.host, App.gPreferences.proxy.port, App.gPreferences.proxy.userName, App.gPreferences.proxy.password, 30000, "", "", "", "", "")
            End If

            ' The field itself is the loop variable, so progress events and Cancel always see the
            ' row currently downloading.
            For mIndFile = 0 To Dataset11.Dems.Count - 1

                ' Checked only between files: a Cancel click handled through DoEvents during a
                ' transfer takes effect at the next iteration.
                If Not mDownload Then Exit For

                If Dataset11.Dems(mIndFile).CodStatus <> "Available" Then

                    ' Grid rows are sorted by FileNum through the binding source and may not
                    ' follow table order, so the matching grid row is found by file name before it
                    ' is scrolled into view.
                    For Each lRow As DataGridViewRow In grdDems.Rows
                        If lRow.Cells(FileNameDataGridViewTextBoxColumn.Name).Value.ToString = Dataset11.Dems(mIndFile).FileName Then
                            grdDems.FirstDisplayedScrollingRowIndex = lRow.Index
                            Exit For
                        End If
                    Next

                    ' A failed file has already been marked and reported in DownloadFile; the
                    ' batch stops there and Finally re-enables the controls.
                    If Not DownloadFile() Then
                        Exit Sub
                    End If

                End If

            Next

        Catch ex As Exception
            App.FatalError(New WinForm.ErrorMessage(ex))
            End
        Finally

            ' Repainting lets CellFormatting recolour every row by its final status.
            grdDems.Refresh()

            ContextMenuStrip1.Enabled = True
            cmdDownload.Enabled = True
            cmdCancel.Enabled = False
            cmdClose.Enabled = True

        End Try
    End Sub

    ''' <summary>
    ''' Takes the row at mIndFile through the states Downloading, Decompressing and Available, and
    ''' returns True on success. A transfer or extraction failure sets the matching error status,
    ''' shows the message and returns False; any other exception ends the application through
    ''' FatalError.
    ''' </summary>
    Private Function DownloadFile() As Boolean

        Try

            Dataset11.Dems(mIndFile).CodStatus = "Downloading"
            Dataset11.Dems(mIndFile).DescStatus = My.Resources.Messages.Downloading

            'File da scaricare
            Dim lFileName As String = Dataset11.Dems(mIndFile).FileName

            Try
                'Scarico dal sito selezionato
                If Cartography.App.gDemFtpFiles.host.StartsWith("ftp") Then
                    ' The remote name is Path/FileName plus the zip extension, and the local copy
                    ' goes into gDirDem under the same name. For FTP the path is relative to the
                    ' client's host; for HTTP it is appended to the host string with no separator
                    ' inserted between them.
                    mFtpClient.Download(Dataset11.Dems(mIndFile).Path & "/" & lFileName & App.cExtZip, New System.IO.FileInfo(App.gDirDem & Dataset11.Dems(mIndFile).FileName & App.cExtZip), True)
                Else
                    mHttpClient.GetPageFile(Cartography.App.gDemFtpFiles.host & Dataset11.Dems(mIndFile).Path & "/" & lFileName & App.cExtZip, App.gDirDem & Dataset11.Dems(mIndFile).FileName & App.cExtZip, True)
                End If
            Catch ex As Exception
                Dataset11.Dems(mIndFile).CodStatus = "ErrorDownloading"
                Dataset11.Dems(mIndFile).DescStatus = My.Resources.Messages.ErrorDownloading
                MessageBox.Show(ex.Message, Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
                Return False
            End Try

            ' The progress columns are reset to DBNull once the transfer ends, so the grid no
            ' longer shows a byte count or percentage while extracting.
            Dataset11.Dems(mIndFile).Item("BytesRead") = DBNull.Value
            Dataset11.Dems(mIndFile).Item("PercentRead") = DBNull.Value

            'Scompatto
            Dataset11.Dems(mIndFile).CodStatus = "Decompressing"
            Dataset11.Dems(mIndFile).DescStatus = My.Resources.Messages.Decompressing

            ' 7za.exe is looked for in a 7zip folder beside the startup folder, not under it;
            ' without it, the 7za installed on the system (PATH).
            Dim lFileSevenZip As String = Application.StartupPath & "\..\7zip\7za.exe"
            If Not IO.File.Exists(lFileSevenZip) Then lFileSevenZip = "7za"
            Dim lArguments As String = ""
            ' The arguments are x (extract keeping folders), the quoted zip path, -o followed
            ' directly by the quoted output folder with no space, and -y to answer yes to every
            ' prompt, such as overwriting existing files.
            lArguments &= "x " & """" & App.gDirDem & Dataset11.Dems(mIndFile).FileName & App.cExtZip & """" & " "
            lArguments &= "-o" & """" & App.gDirDem & """" & " "
            lArguments &= "-y "

            Using lproc As New Process
                lproc.StartInfo.FileName = lFileSevenZip
                ' 7-Zip gets the paths with this system's separator.
                lproc.StartInfo.Arguments = lArguments.Replace("\"c, IO.Path.DirectorySeparatorChar)
                ' UseShellExecute must be False for standard error to be redirected.
                lproc.StartInfo.UseShellExecute = False
                lproc.StartInfo.RedirectStandardError = True
                lproc.StartInfo.CreateNoWindow = True
                lproc.Start()
                ' Standard error is read to the end before waiting; waiting first could block if
                ' 7-Zip filled the pipe buffer. ReadToEnd returns when the stream closes, and the
                ' polling loop then waits until the exit code is available.
                Dim lstrd As String = lproc.StandardError.ReadToEnd
                While Not lproc.HasExited
                    Threading.Thread.Sleep(100)
                End While
                ' Any non-zero exit code counts as failure; its value and the captured error text
                ' are shown together.
                If lproc.ExitCode <> 0 Then
                    Dataset11.Dems(mIndFile).CodStatus = "ErrorDecompressing"
                    Dataset11.Dems(mIndFile).DescStatus = My.Resources.Messages.ErrorDecompressing
                    MessageBox.Show(My.Resources.Messages.ErrUnZip & " " & lproc.ExitCode.ToString & " " & lstrd, Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
                    Return False
                End If

            End Using

            ' Available is set before the zip is deleted, so a failed deletion leaves the row
            ' Available with the zip still on disk.
            Dataset11.Dems(mIndFile).CodStatus = "Available"
            Dataset11.Dems(mIndFile).DescStatus = My.Resources.Messages.Available

            'Pausa per rilasciare la lock-risorsa del file
            Try
                ' Any exception from the wait or the deletion is ignored by the empty Catch, so a
                ' leftover zip never fails the row.
                Threading.Thread.Sleep(1000)
                Dim lFullNameZip As String = App.gDirDem & Dataset11.Dems(mIndFile).FileName & App.cExtZip
                If IO.File.Exists(lFullNameZip) Then
                    IO.File.Delete(lFullNameZip)
                End If
            Catch ex As Exception

            End Try

            Return True

        Catch ex As Exception
            App.FatalError(New WinForm.ErrorMessage(ex))
            End
        End Try

    End Function

    ''' <summary>
    ''' Both client types raise the same progress event, and each handler forwards it to
    ''' UpdateDownloadProgress.
    ''' </summary>
    Public Sub DownloadInProgress1(ByVal bytesRead As Long) Handles mFtpClient.DownloadInProgress
        UpdateDownloadProgress(bytesRead)
    End Sub

    Public Sub DownloadInProgress2(ByVal bytesRead As Long) Handles mHttpClient.DownloadInProgress
        UpdateDownloadProgress(bytesRead)
    End Sub

    ''' <summary>
    ''' Writes the byte count and whole percentage of the current row, reading the expected total
    ''' from its Size column.
    ''' </summary>
    Private Sub UpdateDownloadProgress(ByVal bytesRead As Long)

        Try

            Dim lRow As Dataset1.DemsRow = Dataset11.Dems(mIndFile)

            ' The / operator gives a Double and CShort rounds it: with Size 2,000,000 and
            ' 1,234,567 bytes read, the value is 61.73, stored as 62.
            Dim lValue As Short = CShort((bytesRead * 100) / lRow.Size)
            ' Row values are written and DoEvents runs only when the whole percentage changes,
            ' which limits updates to about one per percent rather than one per event.
            If lRow.IsPercentReadNull OrElse lRow.PercentRead <> lValue Then
                lRow.BytesRead = bytesRead
                lRow.PercentRead = lValue
                ' DoEvents lets the grid repaint and lets Cancel or a close request be handled
                ' while the synchronous transfer keeps the UI thread busy.
                Application.DoEvents()
            End If

        Catch ex As Exception
            App.FatalError(New WinForm.ErrorMessage(ex))
            End
        End Try

    End Sub

#Region " Events handled "

    ''' <summary>
    ''' Clears the row error, then returns early when the row is not dirty, when the edited text
    ''' equals the stored value, or when the text is empty; per-column checks for grdDems come only
    ''' after those exits.
    ''' </summary>
    Private Sub DataGridViewCellValidating(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellValidatingEventArgs)
        Try

            Dim lSender As WinForm.DataGridViewPlus = DirectCast(sender, WinForm.DataGridViewPlus)
            lSender.Rows(e.RowIndex).ErrorText = String.Empty
            If lSender.IsCurrentRowDirty = False Then Exit Sub

            If Not IsNothing(lSender.Rows(e.RowIndex).Cells(e.ColumnIndex).Value) Then
                If e.FormattedValue.ToString = lSender.Rows(e.RowIndex).Cells(e.ColumnIndex).Value.ToString Then
                    Exit Sub
                End If
            End If

            If String.IsNullOrEmpty(e.FormattedValue.ToString) Then Exit Sub

            If lSender.Name = grdDems.Name Then
                Select Case lSender.Columns(e.ColumnIndex).Name
                End Select
            End If

        Catch ex As Exception
            App.FatalError(New WinForm.ErrorMessage(ex))
            End
        End Try
    End Sub

    Private Sub DataGridViewCellValidated(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs)
        Try

            Dim lSender As WinForm.DataGridViewPlus = DirectCast(sender, WinForm.DataGridViewPlus)

            If lSender.Name = grdDems.Name Then
                Select Case lSender.Columns(e.ColumnIndex).Name
                End Select
            End If

        Catch ex As Exception
            App.FatalError(New WinForm.ErrorMessage(ex))
            End
        End Try
    End Sub

    ''' <summary>
    ''' Clears every error text on the row first, so messages from earlier validation never remain;
    ''' later steps run only for a dirty row whose first cell has a value.
    ''' </summary>
    Private Sub DataGridViewRowValidating(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellCancelEventArgs)
        Try

            Dim lSender As WinForm.DataGridViewPlus = DirectCast(sender, WinForm.DataGridViewPlus)
            lSender.Rows(e.RowIndex).ErrorText = String.Empty

            For i As Integer = 0 To lSender.Rows(e.RowIndex).Cells.Count - 1
                lSender.Rows(e.RowIndex).Cells(i).ErrorText = String.Empty
            Next

            If lSender.IsCurrentRowDirty = False Then Exit Sub

            If IsNothing(lSender.CurrentRow.Cells(0).Value) Then Exit Sub

            If lSender.Name = grdDems.Name Then
            End If

            If e.Cancel Then Exit Sub

            ' The Current of the grid's CurrencyManager is the DataRowView being edited, and IsNew
            ' tells a row being added apart from an existing one.
            If CType(lSender.BindingContext(lSender.DataSource, lSender.DataMember).Current, DataRowView).IsNew Then
                If lSender.Name = grdDems.Name Then
                End If
            End If

            If e.Cancel Then Exit Sub

            If lSender.Name = grdDems.Name Then
            End If

        Catch ex As Exception
            App.FatalError(New WinForm.ErrorMessage(ex))
            End
        End Try
    End Sub

    Private Sub DataGridViewUserAddedRow(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewRowEventArgs)
        Try

            Dim lSender As WinForm.DataGridViewPlus = DirectCast(sender, WinForm.DataGridViewPlus)
            ' The last grid row is the placeholder for new entries, so the row the user just added
            ' is the second from the end.
            Dim lRow As DataGridViewRow = lSender.Rows(lSender.Rows.Count - 2)

            If lSender.Name = grdDems.Name Then
            End If

        Catch ex As Exception
            App.FatalError(New WinForm.ErrorMessage(ex))
            End
        End Try
    End Sub

    Private Sub DataGridViewUserDeletingRow(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewRowCancelEventArgs)
        Try

            Dim lSender As WinForm.DataGridViewPlus = DirectCast(sender, WinForm.DataGridViewPlus)

            If lSender.Name = grdDems.Name Then
                If e.Cancel Then Exit Sub
            End If

        Catch ex As Exception
            App.FatalError(New WinForm.ErrorMessage(ex))
            End
        End Try
    End Sub

    Private Sub DataGridViewUserDeletedRow(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewRowEventArgs)
        Try

            Dim lSender As WinForm.DataGridViewPlus = DirectCast(sender, WinForm.DataGridViewPlus)

            If lSender.Name = grdDems.Name Then
            End If

        Catch ex As Exception
            App.FatalError(New WinForm.ErrorMessage(ex))
            End
        End Try
    End Sub

    ''' <summary>
    ''' Colours each data row of grdDems by its CodStatus, using the theme's status colours. It
    ''' exits first when the bound list is empty or when the indexes fall outside the grid, as they
    ''' do for header cells with index -1.
    ''' </summary>
    Private Sub DataGridViewCellFormatting(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellFormattingEventArgs)
        Try

            Dim lSender As WinForm.DataGridViewPlus = DirectCast(sender, WinForm.DataGridViewPlus)
            Dim lCurrencyManager As CurrencyManager = TryCast(lSender.BindingContext(lSender.DataSource, lSender.DataMember), CurrencyManager)

            If lCurrencyManager Is Nothing OrElse lCurrencyManager.Count <= 0 Then
                Exit Sub
            End If

            If e.RowIndex < 0 Or e.ColumnIndex < 0 Then
                Exit Sub
            ElseIf e.RowIndex > lSender.Rows.Count - 1 Then
                Exit Sub
            ElseIf e.ColumnIndex > lSender.Columns.Count - 1 Then
                Exit Sub
            End If

            ' The limit starts at Integer.MaxValue, so with no add row every index falls below it;
            ' with an add row it is that row's index, and one less while a new row is being
            ' edited.
            Dim lRowLimiteNoEmpty As Integer = Integer.MaxValue
            If lSender.AllowUserToAddRows Then
                lRowLimiteNoEmpty = lSender.Rows.Count - 1
                If lSender.IsCurrentRowDirty AndAlso lCurrencyManager.Count > 0 Then
                    Dim lRowView As DataRowView = TryCast(lCurrencyManager.Current, DataRowView)
                    If lRowView IsNot Nothing AndAlso lRowView.IsNew Then
                        lRowLimiteNoEmpty = lRowLimiteNoEmpty - 1
                    End If
                End If
            End If

            If e.RowIndex >= lRowLimiteNoEmpty Then
                If lSender.Name = grdDems.Name Then
                End If
            Else
                If lSender.Name = grdDems.Name Then
                End If
            End If

            If lSender.Name = grdDems.Name Then

                ' The placeholder new row holds no status, so it is skipped before CodStatus is
                ' read.
                If Not e.RowIndex = lSender.NewRowIndex Then

                    If Not e.RowIndex = lSender.NewRowIndex Then

                        Dim lColor As Boolean = False
                        Dim lStatus As WinForm.FunctionsTheme.ThemeStatus
                        ' A status outside the codes below leaves lColor False, and the cell keeps
                        ' its default back colour.
                        Dim lCodStatus As String = grdDems.Rows(e.RowIndex).Cells(CodStatusDataGridViewTextBoxColumn.Name).Value.ToString

                        ' Tiles on disk get the neutral colour and absent ones the info colour;
                        ' both in-progress states share warn, cancelled rows get cancel, and both
                        ' failure states share error.
                        Select Case lCodStatus
                            Case "Available"
                                lStatus = WinForm.FunctionsTheme.ThemeStatus.Neutral : lColor = True

                            Case "NotAvailable"
                                lStatus = WinForm.FunctionsTheme.ThemeStatus.Info : lColor = True

                            Case "Downloading", "Decompressing"
                                lStatus = WinForm.FunctionsTheme.ThemeStatus.Warn : lColor = True

                            Case "CancelDownloading"
                                lStatus = WinForm.FunctionsTheme.ThemeStatus.Cancel : lColor = True

                            Case "ErrorDownloading", "ErrorDecompressing"
                                lStatus = WinForm.FunctionsTheme.ThemeStatus.Error : lColor = True

                        End Select

                        If lColor Then
                            e.CellStyle.BackColor = WinForm.FunctionsTheme.GetStatusColor(App.gPreferences.general.theme, lStatus)
                        End If

                    End If

                End If

            End If

        Catch ex As Exception
            App.FatalError(New WinForm.ErrorMessage(ex))
            End
        End Try
    End Sub

    Private Sub DataGridViewCellBeginEdit(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellCancelEventArgs)
        Try

            Dim lSender As WinForm.DataGridViewPlus = DirectCast(sender, WinForm.DataGridViewPlus)

            If lSender.Name = grdDems.Name Then
                Select Case lSender.Columns(e.ColumnIndex).Name
                End Select
            End If

        Catch ex As Exception
            App.FatalError(New WinForm.ErrorMessage(ex))
            End
        End Try
    End Sub

    Private Sub DataGridViewCellEndEdit(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs)
        Try

            Dim lSender As WinForm.DataGridViewPlus = DirectCast(sender, WinForm.DataGridViewPlus)
            lSender.Rows(e.RowIndex).Cells(e.ColumnIndex).ErrorText = String.Empty

            If lSender.Name = grdDems.Name Then
                Select Case lSender.Columns(e.ColumnIndex).Name
                End Select
            End If

            If lSender.Name = grdDems.Name Then

                Select Case lSender.Columns(e.ColumnIndex).Name
                End Select

            End If

        Catch ex As Exception
            App.FatalError(New WinForm.ErrorMessage(ex))
            End
        End Try
    End Sub

    Private Sub DataGridViewCellPainting(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellPaintingEventArgs)
        Try

            Dim lSender As WinForm.DataGridViewPlus = DirectCast(sender, WinForm.DataGridViewPlus)

            ' Header cells and out-of-range indexes are ignored before any per-column handling.
            If e.RowIndex < 0 Or e.ColumnIndex < 0 Then
                Exit Sub
            ElseIf e.RowIndex > lSender.Rows.Count - 1 Then
                Exit Sub
            ElseIf e.ColumnIndex > lSender.Columns.Count - 1 Then
                Exit Sub
            End If

            If lSender.Name = grdDems.Name Then
                Select Case lSender.Columns(e.ColumnIndex).Name
                End Select
            End If

        Catch ex As Exception
            App.FatalError(New WinForm.ErrorMessage(ex))
            End
        End Try
    End Sub

    Private Sub DataGridViewCellMouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellMouseEventArgs)
        Try

            Dim lSender As WinForm.DataGridViewPlus = DirectCast(sender, WinForm.DataGridViewPlus)

            ' Clicks on header cells, or on a grid, column or cell that is read-only, end the
            ' handler before any per-column handling.
            If e.RowIndex < 0 Or e.ColumnIndex < 0 Then
                Exit Sub
            ElseIf e.RowIndex > lSender.Rows.Count - 1 Then
                Exit Sub
            ElseIf e.ColumnIndex > lSender.Columns.Count - 1 Then
                Exit Sub
            ElseIf lSender.ReadOnly Or lSender.Columns(e.ColumnIndex).ReadOnly Or lSender.Rows(e.RowIndex).Cells(e.ColumnIndex).ReadOnly Then
                Exit Sub
            End If

            If lSender.Name = grdDems.Name Then
                Select Case lSender.Columns(e.ColumnIndex).Name
                End Select
            End If

        Catch ex As Exception
            App.FatalError(New WinForm.ErrorMessage(ex))
            End
        End Try
    End Sub

    ''' <summary>
    ''' Clearing the selection on every change keeps rows from being drawn with the selection
    ''' colour, which would hide the status back colours; actions use the CurrencyManager's current
    ''' row instead.
    ''' </summary>
    Private Sub DataGridViewSelectionchanged(ByVal sender As Object, ByVal e As System.EventArgs)
        Try

            Dim lSender As WinForm.DataGridViewPlus = DirectCast(sender, WinForm.DataGridViewPlus)

            ' deseleziono tutte le righe selezionate
            lSender.ClearSelection()

        Catch ex As Exception
            App.FatalError(New WinForm.ErrorMessage(ex))
            End
        End Try
    End Sub

    ''' <summary>
    ''' Called once from Form_Load; a second call would attach every handler again, so each event
    ''' would run twice.
    ''' </summary>
    Private Sub AddHandlersDataGridView(ByVal grd As WinForm.DataGridViewPlus)
        Try
            AddHandler grd.CellValidating, AddressOf Me.DataGridViewCellValidating
            AddHandler grd.CellValidated, AddressOf Me.DataGridViewCellValidated
            AddHandler grd.RowValidating, AddressOf Me.DataGridViewRowValidating
            AddHandler grd.UserAddedRow, AddressOf Me.DataGridViewUserAddedRow
            AddHandler grd.UserDeletingRow, AddressOf Me.DataGridViewUserDeletingRow
            AddHandler grd.UserDeletedRow, AddressOf Me.DataGridViewUserDeletedRow
            AddHandler grd.CellBeginEdit, AddressOf Me.DataGridViewCellBeginEdit
            AddHandler grd.CellEndEdit, AddressOf Me.DataGridViewCellEndEdit
            AddHandler grd.CellPainting, AddressOf Me.DataGridViewCellPainting
            AddHandler grd.CellMouseClick, AddressOf DataGridViewCellMouseClick
            AddHandler grd.CellFormatting, AddressOf Me.DataGridViewCellFormatting

            AddHandler grd.SelectionChanged, AddressOf Me.DataGridViewSelectionchanged

        Catch ex As Exception
            App.FatalError(New WinForm.ErrorMessage(ex))
            End
        End Try
    End Sub

    ''' <summary>
    ''' Rebuilds the Dems table from the remote catalogue. It keeps only tiles whose coordinates,
    ''' parsed from the file name, fall inside the map bounds, and marks each as Available when the
    ''' local folder already holds it.
    ''' </summary>
    Public Sub CaricaDati()

        Try

            Me.Cursor = Cursors.WaitCursor

            ' The local list reflects the folder at the time of each call, so running CaricaDati
            ' again picks up files added since.
            mFileDem = Cartography.FunctionsDem.GetFileDem(App.gDirDem)

            Dataset11.Clear()

            If Not IsNothing(mMap) Then

                If Not IsNothing(mMap.metadata.bounds) Then
                    Dim lMinLat As Integer = CInt(Math.Truncate(mMap.metadata.bounds.minlat))
                    Dim lMaxLat As Integer = CInt(Math.Truncate(mMap.metadata.bounds.maxlat))
                    Dim lMinLon As Integer = CInt(Math.Truncate(mMap.metadata.bounds.minlon))
                    Dim lMaxLon As Integer = CInt(Math.Truncate(mMap.metadata.bounds.maxlon))

                    ' Truncate moves negative values toward zero, so one is subtracted from
                    ' negative bounds: a minimum latitude of -12.3 becomes -12, then -13, which
                    ' admits the tile with yi -13. A negative bound that is already whole, such as
                    ' -12.0, is also lowered to -13.
                    If lMinLat < 0 Then lMinLat = lMinLat - 1
                    If lMaxLat < 0 Then lMaxLat = lMaxLat - 1
                    If lMinLon < 0 Then lMinLon = lMinLon - 1
                    If lMaxLon < 0 Then lMaxLon = lMaxLon - 1

                    For i As Integer = 0 To Cartography.App.gDemFtpFiles.demFtpFileCollection.Count - 1

                        Dim lFileName As String = Cartography.App.gDemFtpFiles.demFtpFileCollection.Item(i).fileName.Replace(App.cExtZip, "")
                        ' The name is read by position: character 0 is N or S, characters 1-2 the
                        ' latitude, character 3 E or W, characters 4-6 the longitude, so S12W034
                        ' gives yi -12 and xi -34. A name not in this layout makes Substring or
                        ' CInt throw, which ends the application through FatalError.
                        Dim yi As Integer = CInt(lFileName.Substring(1, 2))
                        If lFileName.Substring(0, 1).ToUpper = "S" Then
                            yi = -yi
                        End If
                        Dim xi As Integer = CInt(lFileName.Substring(4, 3))
                        If lFileName.Substring(3, 1).ToUpper = "W" Then
                            xi = -xi
                        End If

                        ' A tile is kept when both integer coordinates lie within the widened
                        ' bounds, edges included; bounds of 45.2 to 46.8 north give 45 to 46, so
                        ' tiles with yi 45 and 46 qualify.
                        If yi >= lMinLat And yi <= lMaxLat And xi >= lMinLon And xi <= lMaxLon Then

                            Dim lRow As DataRow = Dataset11.Dems.NewRow
                            lRow("FileNum") = i
                            lRow("FileName") = lFileName
                            lRow("Path") = Cartography.App.gDemFtpFiles.demFtpFileCollection(i).path
                            lRow("Size") = Cartography.App.gDemFtpFiles.demFtpFileCollection(i).size

                            ' The search key is the folder path plus the name without extension;
                            ' BinarySearch returns a non-negative index only on an exact match in
                            ' a sorted list.
                            If mFileDem.BinarySearch(App.gDirDem & lFileName) >= 0 Then
                                lRow("CodStatus") = "Available"
                                lRow("DescStatus") = My.Resources.Messages.Available
                            Else
                                lRow("CodStatus") = "NotAvailable"
                                lRow("DescStatus") = My.Resources.Messages.NotAvailableLocally
                            End If

                            Dataset11.Dems.Rows.Add(lRow)

                            ' The table is capped at 2000 rows: when the 2000th row is added, the
                            ' user is told and the scan stops, so later catalogue entries are not
                            ' listed.
                            If Dataset11.Dems.Count >= 2000 Then
                                MessageBox.Show(My.Resources.Messages.TooManyDemFiles.Replace("{0}", (2000).ToString), Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Information)
                                Exit For
                            End If

                        End If
                    Next

                    ' AcceptChanges leaves the loaded rows in the Unchanged state before any
                    ' download edits their status.
                    Dataset11.Dems.AcceptChanges()

                End If

            End If

            'Record standard
            If grdDems.RowCount > 0 Then grdDems.CurrentCell = grdDems.Item(1, 0)

            grdDems.Focus()

        Catch ex As Exception
            App.FatalError(New WinForm.ErrorMessage(ex))
            End
        Finally
            ' The cursor is restored in Finally, so it also resets after a normal load.
            Me.Cursor = Cursors.Default
        End Try

    End Sub

    Private Sub DefaultGridLayoutToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles DefaultGridLayoutToolStripMenuItem.Click
        Try
            ' Reloads the designer layout saved as "Factory" in Form_Load.
            grdDems.LoadLayout("Factory")
        Catch ex As Exception
            App.FatalError(New WinForm.ErrorMessage(ex))
            End
        End Try
    End Sub

    Private Sub GridPrintToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles GridPrintToolStripMenuItem.Click
        Try
            grdDems.Print()
        Catch ex As Exception
            App.FatalError(New WinForm.ErrorMessage(ex))
            End
        End Try
    End Sub

    Private Sub GridExportToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles GridExportToolStripMenuItem.Click
        Try

            Dim lResult As String = grdDems.Export
            ' An empty result ends the handler without offering to open anything.
            If lResult = "" Then Exit Sub

            If MessageBox.Show(My.Resources.Messages.OpenFile, Me.Text, MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button1) = Windows.Forms.DialogResult.Yes Then
                Using lProc As New Process
                    lProc.StartInfo.FileName = lResult
                    ' Shell execution opens the exported file with the program associated with its
                    ' type; a failure here is reported and is not fatal.
                    lProc.StartInfo.UseShellExecute = True
                    lProc.StartInfo.CreateNoWindow = False
                    Try
                        lProc.Start()
                    Catch Ex As Exception
                        MessageBox.Show(My.Resources.Messages.ErrorOpeningFile.Replace("{0}", lProc.StartInfo.FileName), Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
                        Exit Sub
                    End Try
                End Using
            End If

        Catch ex As Exception
            App.FatalError(New WinForm.ErrorMessage(ex))
            End
        End Try
    End Sub

    ''' <summary>
    ''' Downloads only the current grid row, taken from the CurrencyManager because the grid
    ''' selection is always cleared. Cancel stays disabled and mDownload is not used, so this single
    ''' transfer runs to completion or failure. The Boolean from DownloadFile is discarded because
    ''' failures are already marked on the row and shown.
    ''' </summary>
    Private Sub DownloadToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles DownloadToolStripMenuItem.Click
        Try

            'carico la riga selezionata
            Dim lCurrencyManager As CurrencyManager = CType(BindingContext(grdDems.DataSource, ""), CurrencyManager)
            If lCurrencyManager.Count = 0 Then Exit Sub
            Dim lRow As DataRow = CType(lCurrencyManager.Current, DataRowView).Row
            ' IndexOf maps the DataRow back to its table position, which can differ from its grid
            ' position once the binding source sorts the rows.
            mIndFile = Dataset11.Dems.Rows.IndexOf(lRow)

            If lRow("CodStatus").ToString = "Available" Then
                MessageBox.Show(My.Resources.Messages.DemAlreadyAvailable, Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Information)
                Exit Sub
            End If

            ContextMenuStrip1.Enabled = False
            cmdDownload.Enabled = False
            cmdCancel.Enabled = False
            cmdClose.Enabled = False

            Cartography.FunctionsEle.ForceReadFile()

            If Cartography.App.gDemFtpFiles.host.StartsWith("ftp") Then
                mFtpClient = New Cartography.FtpClient(Cartography.App.gDemFtpFiles.host, App.gPreferences.proxy.host, App.gPreferences.proxy.port, App.gPreferences.proxy.userName, App.gPreferences.proxy.password)
            Else
                mHttpClient = New Cartography.HttpClient(App.gPreferences.proxy.host, App.gPreferences.proxy.port, App.gPreferences.proxy.userName, App.gPreferences.proxy.password, 30000, "", "", "", "", "")
            End If

            DownloadFile()

        Catch ex As Exception
            App.FatalError(New WinForm.ErrorMessage(ex))
            End
        Finally

            ' Repainting shows the row's final status colour before the controls are re-enabled.
            grdDems.Refresh()

            ContextMenuStrip1.Enabled = True
            cmdDownload.Enabled = True
            cmdCancel.Enabled = False
            cmdClose.Enabled = True

        End Try
    End Sub

#End Region

End Class
