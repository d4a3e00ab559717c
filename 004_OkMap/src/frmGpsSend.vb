' Sends GPS data to a serial GPS unit by running gpsbabel through a generated batch file. On load,
' every GPX file held in App.gGpxs is merged into the field mGpx, and the waypoint, route and
' track boxes are enabled only where the device profile and the merged data both allow it. The
' send button checks registration and settings, copies mGpx, optionally drops unselected items,
' writes the copy to a temporary GPX file, writes a batch file whose command line follows the
' checked boxes, then runs it with cmd and reports its exit status. Any exception ends the
' application through App.FatalError.
Imports Cartography

Friend Class frmGpsSend
#Region " COSTRUTTORE "

    Public Sub New()
        MyBase.New()

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        'resize (100=medium, 110=large, 125=extra large)
        WinForm.FunctionsResolution.ResizeFormResolution(Me, 100)

        'standard form controls
        WinForm.FunctionsTheme.LoadTheme(Me, App.gPreferences.general.theme)
    End Sub

#End Region

#Region " DICHIARAZIONI "
    ''' <summary>
    ''' Merged GPX data built once in Load; cmdSend_Click filters a copy, so this stays complete
    ''' across repeated sends.
    ''' </summary>
    Dim mGpx As XsdGpx.gpx


#End Region

#Region " FUNZIONI WINDOWS "
    Private Sub frmGpsSend_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            'carica il layout, se presente
            FunctionsFrm.LoadLayout(Me, "")

            'impostazioni
            Dim mGpsDescr As XsdGpss.gpsType = FunctionsXml.GetGps(App.gGpss, App.gPreferences.gpsSerial.maker)

            'carica gpx da caricare
            mGpx = New XsdGpx.gpx
            ' Starts from an empty gpx and folds in each file in order, so with no files, or a
            ' Nothing collection, every count below is zero.
            If Information.IsNothing(App.gGpxs.gpxFileCollection) = False Then
                If App.gGpxs.gpxFileCollection.Count > 0 Then
                    For i As Integer = 0 To App.gGpxs.gpxFileCollection.Count - 1
                        mGpx = FunctionsGpx.MergeFileGpx(mGpx, App.gGpxs.gpxFileCollection.Item(i).gpxs, 0)
                    Next
                End If
            End If

            'colori
            lblAdvise.ForeColor = WinForm.FunctionsTheme.GetAlertColor(App.gPreferences.general.theme)

            'note
            chkWaypoints.Checked = mGpsDescr.waypoints And mGpx.wptCollection.Count > 0
            ' A category is ticked and usable only when the device profile supports it and the
            ' merged data has at least one item; a device supporting waypoints with zero merged
            ' waypoints leaves that box unticked and disabled.
            chkWaypoints.Enabled = mGpsDescr.waypoints And mGpx.wptCollection.Count > 0
            chkRoutes.Checked = mGpsDescr.routes And mGpx.rteCollection.Count > 0
            chkRoutes.Enabled = mGpsDescr.routes And mGpx.rteCollection.Count > 0
            chkTracks.Checked = mGpsDescr.tracks And mGpx.trkCollection.Count > 0
            chkTracks.Enabled = mGpsDescr.tracks And mGpx.trkCollection.Count > 0
        Catch ex As Exception
            ' End follows FatalError, so any failure while loading terminates the whole
            ' application.
            App.FatalError(New WinForm.ErrorMessage(ex))
            End
        End Try
    End Sub

    ''' <summary>
    ''' Saves the layout under the same empty key that Load reads it from.
    ''' </summary>
    Private Sub frmGpsSend_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles MyBase.Closing
        Try
            'salva il layout
            FunctionsFrm.SaveLayout(Me, "")

        Catch ex As Exception
            App.FatalError(New WinForm.ErrorMessage(ex))
            End
        End Try
    End Sub

#End Region

#Region " FUNZIONI Cmd "
    Private Sub cmdSend_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdSend.Click
        Try
            'verifica registrazione
            If Not CheckRegistration(App.gUok34faq, App.jfhfnd78()) Then
                Me.Cursor = Cursors.Default

                'info
                App.U7e452jh(My.Resources.Messages.S1f2t4m7op, Me.Text)

                'esce dalla pocedura
                Exit Sub
            End If

            'impostazioni
            Dim mGpsDescr As XsdGpss.gpsType = FunctionsXml.GetGps(App.gGpss, App.gPreferences.gpsSerial.maker)

            'verifica
            If App.gPreferences.gpsSerial.maker = "" Then
                'info
                MessageBox.Show(My.Resources.Messages.MakerNotSpec, Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)

                'esce dalla pocedura
                Exit Sub
            End If
            ' Only device profiles whose direction is upload or both may receive data; any other
            ' direction stops here.
            If (mGpsDescr.direction = "upload" Or mGpsDescr.direction = "both") = False Then
                'info
                MessageBox.Show(My.Resources.Messages.GpsDirectionNotAllowed, Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)

                'esce dalla pocedura
                Exit Sub
            End If
            If App.gPreferences.gpsSerial.serialPort = "" Then
                'info
                MessageBox.Show(My.Resources.Messages.PortNotSpec, Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)

                'esce dalla pocedura
                Exit Sub
            End If

            'tempo richiesto
            Me.Cursor = Cursors.WaitCursor
            ' gpsbabel runs on the UI thread, so the buttons are hidden and Refresh repaints now,
            ' as the form cannot repaint until the handler returns; every exit path below restores
            ' them.
            lblTransf.Visible = True
            cmdSend.Visible = False
            cmdClose.Visible = False
            Me.Refresh()

            'param temporaneo
            Dim mGpx As New XsdGpx.gpx
            ' The local mGpx shadows the field; removing unselected items from the copy leaves the
            ' merged data intact, so a later send still sees everything.
            mGpx = Functions.ObjectCopy(Me.mGpx)

            'se necessario deseleziona se importazione di tutto file
            If optSelected.Checked Then
                'waypoints
                If chkWaypoints.Checked Then
                    ' Walks backwards so RemoveAt does not shift items still to be visited; an
                    ' item whose selected flag is Nothing counts as unselected.
                    For i As Integer = mGpx.wptCollection.Count - 1 To 0 Step -1
                        If Information.IsNothing(mGpx.wptCollection.Item(i).extensions.wptoptions.selected) OrElse mGpx.wptCollection.Item(i).extensions.wptoptions.selected = False Then mGpx.wptCollection.RemoveAt(i)
                    Next
                End If

                'routes
                If chkRoutes.Checked Then
                    For i As Integer = mGpx.rteCollection.Count - 1 To 0 Step -1
                        If Information.IsNothing(mGpx.rteCollection.Item(i).extensions.rteoptions.selected) OrElse mGpx.rteCollection.Item(i).extensions.rteoptions.selected = False Then mGpx.rteCollection.RemoveAt(i)
                    Next
                End If

                'tracks
                If chkTracks.Checked Then
                    For i As Integer = mGpx.trkCollection.Count - 1 To 0 Step -1
                        If Information.IsNothing(mGpx.trkCollection.Item(i).extensions.trkoptions.selected) OrElse mGpx.trkCollection.Item(i).extensions.trkoptions.selected = False Then mGpx.trkCollection.RemoveAt(i)
                    Next
                End If
            End If

            'esiste un elemento da inviare?
            Dim mCount As Integer = 0
            ' Only checked categories count, as only they are passed to gpsbabel; unchecked ones
            ' are neither filtered nor counted. With 3 selected waypoints, routes checked but 0
            ' left and tracks unchecked, mCount is 3 and the send goes ahead.
            If chkWaypoints.Checked Then mCount += mGpx.wptCollection.Count
            If chkRoutes.Checked Then mCount += mGpx.rteCollection.Count
            If chkTracks.Checked Then mCount += mGpx.trkCollection.Count
            If mCount <= 0 Then
                lblTransf.Visible = False
                cmdSend.Visible = True
                cmdClose.Visible = True
                Me.Refresh()
                Me.Cursor = Cursors.Default

                'evento
                MessageBox.Show(My.Resources.Messages.NothingToTransf, Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)

                'exit
                Exit Sub
            End If

            'salva file gpx su disco da caricare
            'directory
            Dim tmpDir As String = System.Windows.Forms.Application.UserAppDataPath & "\temp\"
            ' Creates the temp folder on first use; the GPX and batch files in it are overwritten
            ' on every send.
            If Not New System.IO.DirectoryInfo(tmpDir).Exists Then System.IO.Directory.CreateDirectory(tmpDir)

            FunctionsXml.SaveGpx(mGpx, tmpDir & "sendGps.gpx")

            'crea file batch per esecuzione procedura
            'lancia gpsBabel per la selezione dei punti da file
            Dim tmpFileName As String = tmpDir & "gpsBabel.bat"
            Using tmpStream As New System.IO.FileStream(tmpFileName, IO.FileMode.Create, IO.FileAccess.Write, IO.FileShare.None)
                ' Code page 850 is a DOS code page, so non-ASCII characters in paths are written
                ' in that encoding rather than UTF-8.
                Using tmpWriter As New System.IO.StreamWriter(tmpStream, System.Text.Encoding.GetEncoding(850))
                    'setta il path
                    tmpWriter.Write(App.gOSGeo4WPrerequisites)

                    'lancia gpsbabel
                    tmpWriter.Write("""" & App.gDirOSGeo4W & "\bin\gpsbabel.exe""")

                    'param input
                    tmpWriter.Write(" -p """" ")
                    ' -w, -r and -t limit gpsbabel to waypoints, routes and tracks, and the empty
                    ' -p value above stops it reading a preferences file.
                    If chkWaypoints.Checked Then tmpWriter.Write("-w ")
                    If chkRoutes.Checked Then tmpWriter.Write("-r ")
                    If chkTracks.Checked Then tmpWriter.Write("-t ")
                    tmpWriter.Write("-i gpx ")
                    tmpWriter.Write("-f """ & tmpDir & "sendGps.gpx"" ")

                    'param output
                    tmpWriter.Write("-o " & mGpsDescr.command & " ")
                    ' The port name is lowercased with a colon appended, so a preference of COM3
                    ' becomes -F com3: as the output device.
                    tmpWriter.Write("-F " & App.gPreferences.gpsSerial.serialPort.ToLower & ": ")

                    'redirect output
                    tmpWriter.Write(" > """ & App.DirSlash(tmpDir) & "gpsBabel.log""" & vbNewLine)
                End Using
            End Using

            'lancia il batch e verifica se ha eseguito
            Using tmpPr As New System.Diagnostics.Process
                'imposta proprietà esecuzione
                tmpPr.StartInfo.FileName = App.ComSpec()
                ' /c makes cmd run the batch and exit, so the exit code comes from the batch,
                ' whose gpsbabel output is redirected to gpsBabel.log.
                tmpPr.StartInfo.Arguments = "/c """ & tmpDir & "gpsBabel.bat"""
                tmpPr.StartInfo.UseShellExecute = False
                tmpPr.StartInfo.RedirectStandardError = True
                tmpPr.StartInfo.RedirectStandardOutput = True
                tmpPr.StartInfo.CreateNoWindow = True

                'avvia
                tmpPr.Start()

                'attende il completamento
                Dim error_msg As String = tmpPr.StandardError.ReadToEnd()
                ' ReadToEnd returns only once the process closes standard error; the polling loop
                ' then waits for the exit so ExitCode can be read.
                While Not tmpPr.HasExited
                    System.Threading.Thread.Sleep(100)
                End While

                'verifica eventuali problemi
                If tmpPr.ExitCode <> Nothing Then
                    'termina
                    lblTransf.Visible = False
                    ' Reached when the exit code is nonzero, since Nothing is 0 for an Integer;
                    ' the message shows the stderr text, or the bare code when stderr was empty.
                    cmdSend.Visible = True
                    cmdClose.Visible = True
                    Me.Refresh()
                    Me.Cursor = Cursors.Default

                    'info
                    MessageBox.Show(If(error_msg = "", tmpPr.ExitCode.ToString, error_msg), "GpsBabel info", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)

                    'esce
                    Exit Sub
                End If
            End Using

            'evento
            lblTransf.Visible = False
            ' Reached only when the batch exited with code 0.
            cmdSend.Visible = True
            cmdClose.Visible = True
            Me.Refresh()
            Me.Cursor = Cursors.Default
            MessageBox.Show(My.Resources.Messages.TrasfOk, "GpsBabel info", MessageBoxButtons.OK, MessageBoxIcon.Information)

        Catch ex As Exception
            App.FatalError(New WinForm.ErrorMessage(ex))
            End
        End Try
    End Sub

    Private Sub cmdClose_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdClose.Click
        Try
            Me.Close()

        Catch ex As Exception
            App.FatalError(New WinForm.ErrorMessage(ex))
            End
        End Try
    End Sub

    'verifica registrazione
    Friend Function CheckRegistration(ByVal first As String, ByVal second As String) As Boolean
        ' Nothing on either side or a length mismatch fails at once; two empty strings return
        ' True.
        If first Is Nothing OrElse second Is Nothing Then Return False
        If first.Length <> second.Length Then Return False

        Dim result As Boolean = True
        Dim key As Integer = 7

        For i As Integer = 0 To first.Length - 1
            ' Both characters are XORed with the same key, so each step is true exactly when the
            ' characters match; the key only varies per position, going from 7 to 21 after index
            ' 0, then 64, 194, and 585 Mod 256 = 73.
            result = result AndAlso ((AscW(first(i)) Xor key) = (AscW(second(i)) Xor key))
            key = (key * 3 + i) Mod 256
        Next

        ' True only when the strings are equal character by character; AndAlso skips comparing
        ' after a mismatch, but the loop still runs to the end.
        Return result
    End Function
#End Region

End Class
