' Menu handlers for the track-point grid restore its factory layout, print it, or export it and
' offer to open the exported file, while a two-field text filter narrows the tracks list through
' its binding source. Edits to either filter text box or a change of the first column combo call
' Filter, which rebuilds the whole filter expression each time and escapes user text with
' EscapeLikeValue. Every handler wraps its work in Try, reports unexpected exceptions through
' App.FatalError and then ends the program.
Imports WinForm

Partial Friend Class frmListTracks
    Inherits WeifenLuo.WinFormsUI.Docking.DockContent

    'LAYOUT GRID TRACK POINT
    Private Sub DefaultGridLayoutToolStripMenuItem1_Click(sender As Object, e As EventArgs) Handles DefaultGridLayoutToolStripMenuItem1.Click
        Try
            grdTrackPoints.LoadLayout("Factory")
        Catch Ex As Exception
            App.FatalError(New ErrorMessage(Ex))
            End
        End Try
    End Sub
    'GRID TRACK POINT
    Private Sub GridPrintToolStripMenuItem1_Click(sender As Object, e As EventArgs) Handles GridPrintToolStripMenuItem1.Click
        Try
            grdTrackPoints.Print()
        Catch Ex As Exception
            App.FatalError(New ErrorMessage(Ex))
            End
        End Try
    End Sub
    Private Sub GridExportToolStripMenuItem1_Click(sender As Object, e As EventArgs) Handles GridExportToolStripMenuItem1.Click
        Dim strPath As String

        Try
            strPath = grdTrackPoints.Export()
            ' An empty path means no file was written, so there is nothing to open.
            If strPath = "" Then Exit Sub
            If MessageBox.Show(My.Resources.Messages.OpenFile, Me.Text, MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button1) = DialogResult.Yes Then
                Using objProcess As New Process
                    objProcess.StartInfo.FileName = strPath
                    ' Shell execute opens the exported file with the program associated with its
                    ' type instead of running it as an executable.
                    objProcess.StartInfo.UseShellExecute = True
                    objProcess.StartInfo.CreateNoWindow = False

                    Try
                        objProcess.Start()
                    Catch ex As Exception
                        ' A failure to open the file is only reported to the user and is not
                        ' treated as fatal, unlike the exceptions caught further out.
                        MessageBox.Show(My.Resources.Messages.ErrorOpeningFile.Replace("{0}", objProcess.StartInfo.FileName), Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
                        Exit Sub
                    End Try

                End Using
            End If
        Catch ex As Exception
            App.FatalError(New ErrorMessage(ex))
            End
        End Try
    End Sub

    Private Sub cboColumn1_SelectedIndexChanged(sender As Object, e As EventArgs) Handles txtFilter2.TextChanged, cboColumn1.SelectedIndexChanged, txtFilter1.TextChanged
        Try
            Filter()
        Catch Ex As Exception
            App.FatalError(New ErrorMessage(Ex))
            End
        End Try
    End Sub

    Private Sub Filter()
        Dim strColumn1 As String
        Dim strColumn2 As String
        Try
            strColumn1 = ""
            strColumn2 = ""
            ' The combos show header texts, but the filter expression needs the bound
            ' DataPropertyName, so headers are matched here; with no match the name stays empty
            ' and that filter is skipped.
            For Each column As DataGridViewColumn In grdTracks.Columns
                If column.HeaderText = cboColumn1.Text Then strColumn1 = column.DataPropertyName
                If column.HeaderText = cboColumn2.Text Then strColumn2 = column.DataPropertyName
            Next
            ' The old filter is cleared first so each call starts fresh, and with both text boxes
            ' empty the full list is shown.
            TracksBindingSource.RemoveFilter()
            ' For example, header "Name" bound to TrackName with text "ab" gives
            ' convert([TrackName], 'System.String') like '*ab*', a contains match on the value as
            ' text.
            If strColumn1 <> "" And txtFilter1.Text <> "" Then
                'equivalent the FILTER in EXCEL
                TracksBindingSource.Filter = "convert([" & strColumn1 & "], 'System.String') like '*" & EscapeLikeValue(txtFilter1.Text) & "*'"    'SEARCH ONE FIELD
            End If
            If strColumn2 <> "" And txtFilter2.Text <> "" Then
                ' When the first condition is present, the second is joined to it with AND, so
                ' both must match.
                If Not IsNothing(TracksBindingSource.Filter) AndAlso TracksBindingSource.Filter <> "" Then
                    TracksBindingSource.Filter += " AND convert([" & strColumn2 & "], 'System.String') like '*" & EscapeLikeValue(txtFilter2.Text) & "*'"
                Else
                    TracksBindingSource.Filter = "convert([" & strColumn2 & "], 'System.String') like '*" & EscapeLikeValue(txtFilter2.Text) & "*'"
                End If
            End If
        Catch Ex As Exception
            App.FatalError(New ErrorMessage(Ex))
            End
        End Try
    End Sub

    ''' <summary>
    ''' Escapes text for a LIKE literal: brackets, * and % are wrapped in [] so they match
    ''' literally, and a single quote is doubled so the quoted string does not end early, e.g. a*b'
    ''' becomes a[*]b''.
    ''' </summary>
    Private Function EscapeLikeValue(value As String) As String
        Dim sb As New System.Text.StringBuilder
        For Each c As Char In value
            Select Case c
                Case "["c, "]"c, "*"c, "%"c
                    sb.Append("[").Append(c).Append("]")
                Case "'"c
                    sb.Append("''")
                Case Else
                    sb.Append(c)
            End Select
        Next
        Return sb.ToString()
    End Function
End Class
