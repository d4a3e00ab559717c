' Moves map-server definitions between XSD-typed objects and the MapsServers table of Dataset11,
' which backs the grdMapsServers grid through MapsServersBindingSource. AddMsv turns one
' definition into a table row. SalvaDati goes the other way: it rebuilds mMapsServers from every
' row and writes it to defs\MapsServers.xml under the user's application data folder.
' SetRowReadOnly decides which cells may be edited, the context-menu handlers work on the current
' row, and Filter narrows the view through two column/text pairs. Any exception in these routines
' is passed to FatalError and then End stops the whole application.
Imports Cartography

Partial Friend Class frmListMapsServers
    Inherits WeifenLuo.WinFormsUI.Docking.DockContent

    ''' <summary>
    ''' Copies only the properties that are not Nothing, so an absent property leaves its column
    ''' unset. Longitude and latitude are stored as radians and also as a display string. The row is
    ''' appended to the table, not inserted at a position.
    ''' </summary>
    Private Sub AddMsv(ByVal lMsv As XsdMapsServers.mapsServerType)
        Try
            Dim lRow As DataRow = Dataset11.MapsServers.NewRow
            If Not IsNothing(lMsv.group) Then lRow.Item("Group") = lMsv.group
            If Not IsNothing(lMsv.name) Then lRow.Item("Name") = lMsv.name
            If Not IsNothing(lMsv.url) Then lRow.Item("Url") = lMsv.url
            ' ApiKeyRequired is derived rather than read: it is True when the url holds the
            ' placeholder in any letter case, e.g. a url ending in "key={ApiKey}" gives True, and
            ' one without the placeholder gives False.
            If Not IsNothing(lMsv.url) Then lRow.Item("ApiKeyRequired") = lMsv.url.ToLower.Contains("{apikey}")
            If Not IsNothing(lMsv.serverNodes) Then lRow.Item("ServerNodes") = lMsv.serverNodes
            If Not IsNothing(lMsv.attributions) Then lRow.Item("Attributions") = lMsv.attributions
            If Not IsNothing(lMsv.type) Then lRow.Item("Type") = lMsv.type
            If Not IsNothing(lMsv.version) Then lRow.Item("Version") = lMsv.version
            If Not IsNothing(lMsv.layer) Then lRow.Item("Layer") = lMsv.layer
            If Not IsNothing(lMsv.mapFormat) Then lRow.Item("MapFormat") = lMsv.mapFormat
            If Not IsNothing(lMsv.projection) Then lRow.Item("Projection") = lMsv.projection
            If Not IsNothing(lMsv.style) Then lRow.Item("Style") = lMsv.style
            If Not IsNothing(lMsv.matrixSet) Then lRow.Item("MatrixSet") = lMsv.matrixSet
            If Not IsNothing(lMsv.httpReferer) Then lRow.Item("HttpReferer") = lMsv.httpReferer
            ' Degrees become radians here, e.g. lon 9 becomes about 0.157; SalvaDati converts them
            ' back with RadToDeg.
            If Not IsNothing(lMsv.lon) Then lRow.Item("LongitudeRad") = Functions.DegToRad(lMsv.lon)
            If Not IsNothing(lMsv.lat) Then lRow.Item("LatitudeRad") = Functions.DegToRad(lMsv.lat)
            ' The text form needs both values, so a definition with only one of them gets no
            ' Coordinates entry. It is formatted with the user's view preferences, mDatumMet,
            ' mProjectionMet and a two-space separator.
            If Not IsNothing(lMsv.lon) And Not IsNothing(lMsv.lat) Then lRow.Item("Coordinates") = FunctionsCoord.GetCoordString(App.gPreferences.general.viewDegree, lMsv.lon, lMsv.lat, App.gGpxDatum, mDatumMet, mProjectionMet, App.gPreferences.general.viewDecimalDeg, App.gPreferences.general.viewDecimalMin, App.gPreferences.general.viewDecimalSec, App.gPreferences.general.viewDecimalRad, App.gPreferences.general.viewDecimalMet, "  ")
            If Not IsNothing(lMsv.covered) Then lRow.Item("Covered") = lMsv.covered
            If Not IsNothing(lMsv.minZoom) Then lRow.Item("MinZoom") = lMsv.minZoom
            If Not IsNothing(lMsv.maxZoom) Then lRow.Item("MaxZoom") = lMsv.maxZoom
            If Not IsNothing(lMsv.active) Then lRow.Item("Active") = lMsv.active
            If Not IsNothing(lMsv.canSaved) Then lRow.Item("CanSaved") = lMsv.canSaved
            If Not IsNothing(lMsv.custom) Then lRow.Item("Custom") = lMsv.custom
            Dataset11.MapsServers.Rows.Add(lRow)
        Catch ex As System.Exception
            Call FatalError(New WinForm.ErrorMessage(ex))
            End
        End Try
    End Sub

    ''' <summary>
    ''' A new row, or a row whose Custom cell is True, stays fully editable, while every other row
    ''' is locked. OrElse matters here: the placeholder new row is caught by IsNewRow before CBool
    ''' could meet an empty Custom value. The overrides after the loops must come last because the
    ''' loops set every cell: Coordinates and Active always stay editable, and ApiKeyRequired and
    ''' Custom are always locked, whatever branch ran.
    ''' </summary>
    Private Sub SetRowReadOnly(ByVal row As DataGridViewRow)
        Try
            If row.IsNewRow OrElse (CBool(row.Cells(msvCustomDataGridViewCheckBoxColumn.Name).Value)) Then
                For Each cell As DataGridViewCell In row.Cells
                    cell.ReadOnly = False
                Next
            Else
                For Each cell As DataGridViewCell In row.Cells
                    If CBool(row.Cells(msvCustomDataGridViewCheckBoxColumn.Name).Value) Then
                        cell.ReadOnly = False
                    Else
                        cell.ReadOnly = True
                    End If
                Next
            End If
            row.Cells(msvCoordinatesDataGridViewCustomComboColumn.Name).ReadOnly = False
            row.Cells(msvApiKeyRequiredDataGridViewCheckBoxColumn.Name).ReadOnly = True
            row.Cells(msvCustomDataGridViewCheckBoxColumn.Name).ReadOnly = True
            row.Cells(msvActiveDataGridViewCheckBoxColumn.Name).ReadOnly = False
        Catch ex As System.Exception
            Call FatalError(New WinForm.ErrorMessage(ex))
            End
        End Try
    End Sub

    ''' <summary>
    ''' Rebuilds the XML model from the table in row order and saves it, returning True. A failure
    ''' ends the application, so a caller never receives False from a caught error. The Finally
    ''' block restores the cursor either way.
    ''' </summary>
    Public Function SalvaDati() As Boolean
        Try
            Cursor = Cursors.WaitCursor

            ' Committing first removes rows marked Deleted from the Rows collection; reading Item
            ' on such a row inside the loop would otherwise throw.
            Call Dataset11.AcceptChanges()
            ' Emptying the collection first makes the saved file hold exactly the current table
            ' rows, with no stale or duplicated entries.
            mMapsServers.mapsServerCollection.RemoveRange(0, mMapsServers.mapsServerCollection.Count)
            For Each mDataRow As DataRow In Dataset11.MapsServers.Rows
                Dim lNewMsv As New XsdMapsServers.mapsServerType
                If Not IsDBNull(mDataRow.Item("Group")) Then lNewMsv.group = CStr(mDataRow.Item("Group"))
                If Not IsDBNull(mDataRow.Item("Name")) Then lNewMsv.name = CStr(mDataRow.Item("Name"))
                If Not IsDBNull(mDataRow.Item("Url")) Then lNewMsv.url = CStr(mDataRow.Item("Url"))
                If Not IsDBNull(mDataRow.Item("ServerNodes")) Then lNewMsv.serverNodes = CStr(mDataRow.Item("ServerNodes"))
                If Not IsDBNull(mDataRow.Item("Attributions")) Then lNewMsv.attributions = CStr(mDataRow.Item("Attributions"))
                If Not IsDBNull(mDataRow.Item("Type")) Then lNewMsv.type = CStr(mDataRow.Item("Type"))
                If Not IsDBNull(mDataRow.Item("Version")) Then lNewMsv.version = CStr(mDataRow.Item("Version"))
                If Not IsDBNull(mDataRow.Item("Layer")) Then lNewMsv.layer = CStr(mDataRow.Item("Layer"))
                If Not IsDBNull(mDataRow.Item("MapFormat")) Then lNewMsv.mapFormat = CStr(mDataRow.Item("MapFormat"))
                If Not IsDBNull(mDataRow.Item("Projection")) Then lNewMsv.projection = CStr(mDataRow.Item("Projection"))
                If Not IsDBNull(mDataRow.Item("Style")) Then lNewMsv.style = CStr(mDataRow.Item("Style"))
                If Not IsDBNull(mDataRow.Item("MatrixSet")) Then lNewMsv.matrixSet = CStr(mDataRow.Item("MatrixSet"))
                If Not IsDBNull(mDataRow.Item("HttpReferer")) Then lNewMsv.httpReferer = CStr(mDataRow.Item("HttpReferer"))
                ' ApiKeyRequired and Coordinates are not copied back because AddMsv derives them
                ' again on load; only the radian columns feed lon and lat.
                If Not IsDBNull(mDataRow.Item("LongitudeRad")) Then lNewMsv.lon = Functions.RadToDeg(CDbl(mDataRow.Item("LongitudeRad")))
                If Not IsDBNull(mDataRow.Item("LatitudeRad")) Then lNewMsv.lat = Functions.RadToDeg(CDbl(mDataRow.Item("LatitudeRad")))
                If Not IsDBNull(mDataRow.Item("Covered")) Then lNewMsv.covered = CStr(mDataRow.Item("Covered"))
                If Not IsDBNull(mDataRow.Item("MinZoom")) Then lNewMsv.minZoom = CInt(mDataRow.Item("MinZoom"))
                If Not IsDBNull(mDataRow.Item("MaxZoom")) Then lNewMsv.maxZoom = CInt(mDataRow.Item("MaxZoom"))
                If Not IsDBNull(mDataRow.Item("Active")) Then lNewMsv.active = CBool(mDataRow.Item("Active"))
                If Not IsDBNull(mDataRow.Item("CanSaved")) Then lNewMsv.canSaved = CBool(mDataRow.Item("CanSaved"))
                If Not IsDBNull(mDataRow.Item("Custom")) Then lNewMsv.custom = CBool(mDataRow.Item("Custom"))
                mMapsServers.mapsServerCollection.Add(lNewMsv)
            Next


            ' The file is written only after the whole collection has been rebuilt, so a
            ' conversion error in any row stops the save before anything is written.
            Call FunctionsXml.SaveMapsServers(mMapsServers, My.Computer.FileSystem.SpecialDirectories.CurrentUserApplicationData + "\defs\MapsServers.xml")

            SalvaDati = True

        Catch ex As System.Exception
            Call FatalError(New WinForm.ErrorMessage(ex))
            End
        Finally
            Cursor = Cursors.Default
        End Try
    End Function

    ''' <summary>
    ''' The menu is cancelled when there is no current row, when the current row is the empty
    ''' placeholder for new input, or while the current row holds uncommitted edits.
    ''' </summary>
    Private Sub ContextMenuStrip3_Opening(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles ContextMenuStrip3.Opening

        Try

            If IsNothing(grdMapsServers.CurrentRow) Then
                e.Cancel = True ' Precaution.
                Exit Sub
            End If

            ' When a new row is added, an extra row without any data exists in
            ' the Rows collection. It is the last row; the menu is not opened
            ' for it.
            If grdMapsServers.CurrentRow.Index = grdMapsServers.NewRowIndex Then
                e.Cancel = True

                Exit Sub
            End If

            ' If the current row is dirty then we are currently in-cell editing mode
            ' So the menu is not opened at this stage
            If grdMapsServers.IsCurrentRowDirty Then
                e.Cancel = True

                Exit Sub
            End If

            ' The user expects to operate against the current row.
            Dim drv As DataRowView = CType(BindingContext(grdMapsServers.DataSource, ""), CurrencyManager).Current()
            Dim lRow As DataRow = drv.Row


        Catch ex As Exception
            Call FatalError(New WinForm.ErrorMessage(ex))
            End
        End Try

    End Sub

    Private Sub DefaultGridLayoutToolStripMenuItem3_Click(sender As Object, e As EventArgs) Handles DefaultGridLayoutToolStripMenuItem3.Click
        '-- the grid's default layout is always called Factory
        Try
            grdMapsServers.LoadLayout("Factory")

        Catch ex As System.Exception
            Call FatalError(New WinForm.ErrorMessage(ex))
            End
        End Try

    End Sub

    Private Sub GridPrintToolStripMenuItem3_Click(sender As Object, e As EventArgs) Handles GridPrintToolStripMenuItem3.Click

        Try
            grdMapsServers.Print()

        Catch ex As System.Exception
            Call FatalError(New WinForm.ErrorMessage(ex))
            End
        End Try
    End Sub

    ''' <summary>
    ''' An empty path from Export is the only signal for a cancelled or failed export. On success
    ''' the user may open the file.
    ''' </summary>
    Private Sub GridExportToolStripMenuItem3_Click(sender As Object, e As EventArgs) Handles GridExportToolStripMenuItem3.Click

        Try

            ' Export the data grid and send the path and file name to lPath
            Dim lPath As String = grdMapsServers.Export()
            If lPath = "" Then
                ' The user canceled the export or export was unsuccessful
                Exit Sub
            Else
                ' The grid was succesfully exported
                If MessageBox.Show(My.Resources.Messages.OpenFile, Me.Text, MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button1) = DialogResult.Yes Then
                    ' open the file with the associated Windows program
                    Using p As New System.Diagnostics.Process()
                        p.StartInfo.FileName = lPath
                        ' Shell execution makes the OS open the file with the program associated
                        ' with its extension. A missing association raises an exception, which is
                        ' answered with a message that carries the path in place of {0}.
                        p.StartInfo.UseShellExecute = True
                        p.StartInfo.CreateNoWindow = False
                        Try
                            p.Start()
                        Catch ' if no associated application is found
                            MessageBox.Show(My.Resources.Messages.ErrorOpeningFile.Replace("{0}", p.StartInfo.FileName), Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
                            Exit Sub
                        End Try
                    End Using
                End If
            End If

        Catch ex As System.Exception
            Call FatalError(New WinForm.ErrorMessage(ex))
            End
        End Try

    End Sub

    ''' <summary>
    ''' Copies the current row into a new, editable custom row. Pending edits are committed first so
    ''' that the current row's values are final before they are copied.
    ''' </summary>
    Private Sub DuplicateToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles DuplicateToolStripMenuItem.Click

        Try
            If Dataset11.HasChanges Then Dataset11.AcceptChanges()

            Dim drv As DataRowView = CType(BindingContext(grdMapsServers.DataSource, ""), CurrencyManager).Current()
            Dim lOldRow As DataRow = drv.Row

            Dim lNewRow As DataRow = Dataset11.MapsServers.NewRow
            For Each mColumn As DataColumn In Dataset11.MapsServers.Columns
                ' The copy goes by column name over every column of the table, so a column added
                ' to MapsServers is duplicated without further change.
                lNewRow(mColumn.ColumnName) = lOldRow(mColumn.ColumnName)
            Next
            ' A dash and 8 random characters keep the copy's name apart from the source, e.g.
            ' "OSM" becomes "OSM-" plus 8 characters. An empty name yields just the dash and
            ' suffix, because DBNull.ToString returns an empty string.
            lNewRow("Name") = lNewRow("Name").ToString + "-" + GetRandomString(8)
            ' Marking the copy Custom is what lets SetRowReadOnly leave all of its cells editable.
            lNewRow("Custom") = True
            Dataset11.MapsServers.Rows.Add(lNewRow)
            Dataset11.AcceptChanges()

            ' After the grid is rebound, read-only flags are applied again to every row, and the
            ' first row's Name cell becomes current rather than the new copy.
            grdMapsServers.DataSource = MapsServersBindingSource

            ' if mapservers list is displayed for choice then readonly is not applicated
            If Not mChoose Then
                For Each mRow As DataGridViewRow In grdMapsServers.Rows
                    Call SetRowReadOnly(mRow)
                Next
            End If

            If grdMapsServers.RowCount > 0 Then grdMapsServers.CurrentCell = grdMapsServers.Rows(0).Cells(msvNameDataGridViewTextBoxColumn.Name)
            grdMapsServers.Focus()

        Catch ex As System.Exception
            Call FatalError(New WinForm.ErrorMessage(ex))
            End
        End Try

    End Sub

    ''' <summary>
    ''' Both combo boxes and both text boxes share one handler, so any change rebuilds the whole
    ''' filter.
    ''' </summary>
    Private Sub cboColumn1_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cboColumn1.SelectedIndexChanged, cboColumn2.SelectedIndexChanged, txtFilter1.TextChanged, txtFilter2.TextChanged

        Try
            Call Filter()

        Catch ex As System.Exception
            Call FatalError(New WinForm.ErrorMessage(ex))
            End
        End Try

    End Sub

    ''' <summary>
    ''' Turns each combo's header text into the bound column name by matching it against the grid's
    ''' column headers. A pair is used only when both the column and its text are non-empty.
    ''' </summary>
    Private Sub Filter()

        Try
            Dim C1 As String = ""
            Dim C2 As String = ""

            For Each col As DataGridViewColumn In grdMapsServers.Columns
                If col.HeaderText = cboColumn1.Text Then
                    C1 = col.DataPropertyName
                End If
                If col.HeaderText = cboColumn2.Text Then
                    C2 = col.DataPropertyName
                End If
            Next

            ' Clearing the filter first makes each call start from scratch instead of stacking
            ' onto the previous expression.
            MapsServersBindingSource.RemoveFilter()

            If C1 <> "" And txtFilter1.Text <> "" Then
                ' Converting the column to a string lets LIKE match numeric and boolean columns
                ' too. Asterisks on both sides make it a substring match, e.g. column Name and
                ' text "osm" give convert([Name], 'System.String') like '*osm*'.
                MapsServersBindingSource.Filter = "convert([" + C1 + "], 'System.String') like '*" + EscapeLikeValue(txtFilter1.Text) + "*'"
            End If
            If C2 <> "" And txtFilter2.Text <> "" Then
                ' When the first pair already set a filter, the second is joined with AND so rows
                ' must match both; otherwise the second pair stands alone.
                If Not IsNothing(MapsServersBindingSource.Filter) AndAlso MapsServersBindingSource.Filter <> "" Then
                    MapsServersBindingSource.Filter &= " AND convert([" + C2 + "], 'System.String') like '*" + EscapeLikeValue(txtFilter2.Text) + "*'"
                Else
                    MapsServersBindingSource.Filter = "convert([" + C2 + "], 'System.String') like '*" + EscapeLikeValue(txtFilter2.Text) + "*'"
                End If
            End If

        Catch ex As System.Exception
            Call FatalError(New WinForm.ErrorMessage(ex))
            End
        End Try

    End Sub

    ' Escapes quotes and wildcard characters of a value used in a LIKE filter expression
    Private Function EscapeLikeValue(ByVal value As String) As String
        ' Brackets around a character make LIKE treat it literally, and a single quote is doubled
        ' so it cannot close the string literal. For example "50%" becomes "50[%]" and "O'Neil"
        ' becomes "O''Neil". Nothing becomes an empty string.
        Dim lSb As New System.Text.StringBuilder
        If IsNothing(value) Then Return ""
        For Each lChar As Char In value
            Select Case lChar
                Case "["c, "]"c, "*"c, "%"c
                    lSb.Append("[").Append(lChar).Append("]")
                Case "'"c
                    lSb.Append("''")
                Case Else
                    lSb.Append(lChar)
            End Select
        Next
        Return lSb.ToString
    End Function

End Class
