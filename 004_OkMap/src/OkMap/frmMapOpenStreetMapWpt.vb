' Lets the user pick OpenStreetMap feature types, as key/value pairs loaded from an XML
' definitions file, and turns the matching named nodes inside the current map's bounds into
' waypoints of the application's current GPX. Form_Load fills a typed dataset table from the
' definitions, and the grid shows it through a binding source that Filter narrows with two
' column/text pairs. Download checks the selection, locks the form and calls DownloadFeature once
' per selected row. DownloadFeature builds an Overpass query, saves the reply to a temp file,
' parses it and passes it to ElaboraOsm, which adds waypoints and returns how many; that count
' goes back into the row's NumWpt. The mDownload flag is shared by the loop, the Cancel button and
' the error paths in DownloadFeature, and mMap must be assigned before a download because its
' bounds shape both the query and the per-node check.
Option Strict On
Option Explicit On

Imports Cartography
Imports System.ComponentModel
Imports System.IO

Namespace OkMap
Friend Class frmMapOpenStreetMapWpt

    ''' <summary>
    ''' Comma-separated sort expression applied to the binding source in Form_Load, so rows are
    ''' ordered by these three columns.
    ''' </summary>
    Private cSortOpenStreetMapFeatures As String = "Key, Subkey, Value"
    ''' <summary>
    ''' Upper limit on how many features one Download run may process; with 11 rows ticked, Download
    ''' shows the TooManyFeaturesSelected message with "{0}" replaced by 10 and stops before any
    ''' request.
    ''' </summary>
    Private cMaxNumSelectedFeatures As Integer = 10

    ''' <summary>
    ''' Assigned by the code that opens this form; DownloadFeature and ElaboraOsm read
    ''' metadata.bounds from it, so it must be set before any download starts.
    ''' </summary>
    Friend mMap As Cartography.XsdMap.map
    Private mOpenStreetMapFeatures As Cartography.XsdOpenStreetMapFeatures.openStreetMapFeatures
    ''' <summary>
    ''' Replaced with a new client on every DownloadFeature call, so proxy preferences are read
    ''' fresh for each feature.
    ''' </summary>
    Private mHttpClient As HttpClient
    ''' <summary>
    ''' Run flag: Download sets it True before its loop, while cmdCancel_Click and the failure paths
    ''' in DownloadFeature set it False so the loop stops before the next feature.
    ''' </summary>
    Private mDownload As Boolean = False
    ''' <summary>
    ''' Holds the id of the OSM node that ElaboraOsm is currently processing.
    ''' </summary>
    Private mCurrentNode As String = ""

#Region "General"
    ''' <summary>
    ''' Setup order matters: the feature definitions are loaded before CaricaDati copies them into
    ''' the dataset, and the grid's designer layout is saved as "Factory" before the user's saved
    ''' layout replaces it.
    ''' </summary>
    Private Sub Form_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) _
            Handles MyBase.Load
        Try

            ' Restores the form's own saved layout; Form_Closing saves it with the same empty
            ' name.
            LoadLayout(Me, "")

            ' The definitions file is read from the defs folder under the user's application data.
            ' The CaricaDati guard lets a Nothing result simply leave the grid empty.
            mOpenStreetMapFeatures = LoadOpenStreetMapFeatures(My.Computer.FileSystem.SpecialDirectories.CurrentUserApplicationData & "\defs\OpenStreetMapFeatures.xml")

            lblWeb.Links.Clear()
            ' The whole label text becomes one link whose LinkData is the target that
            ' lblWeb_LinkClicked opens; lblHelp is handled the same way.
            lblWeb.Links.Add(0, lblWeb.Text.Length, "http://www.openstreetmap.org")
            lblHelp.Links.Clear()
            lblHelp.Links.Add(0, lblHelp.Text.Length, "http://wiki.openstreetmap.org/wiki/Map_Features")

            OpenStreetMapFeaturesBindingSource.Sort = cSortOpenStreetMapFeatures

            ' Captures the designer layout as "Factory" before LoadLayout("") applies the user's
            ' layout, so DefaultGridLayoutToolStripMenuItem_Click can always return to it.
            grdOpenStreetMapFeatures.SaveLayout("Factory")
            grdOpenStreetMapFeatures.LoadLayout("")

            CaricaDati()
            ' The grid handlers are attached only after CaricaDati, so filling the table does not
            ' run them.
            AddHandlersDataGridView(Me.grdOpenStreetMapFeatures)

            CaricaColumns()

        Catch ex As Exception
            ' Most handlers in this form report through App.FatalError and then execute End, which
            ' ends the whole application rather than just this form.
            Call App.FatalError(New WinForm.ErrorMessage(ex))
            End
        End Try
    End Sub

    ''' <summary>
    ''' Fills both filter combos with the header text of every visible, data-bound text column, then
    ''' preselects Key for the first filter and Value for the second. Filter later maps the chosen
    ''' header back to its DataPropertyName.
    ''' </summary>
    Private Sub CaricaColumns()
        Try

            For Each col As DataGridViewColumn In grdOpenStreetMapFeatures.Columns
                ' Unbound columns and hidden columns are left out, so the combos offer only
                ' columns that Filter can turn into a data column name.
                If col.DataPropertyName <> "" And col.Visible = True Then
                    If TypeOf col Is DataGridViewTextBoxColumn Then
                        cboColumn1.Items.Add(col.HeaderText)
                        cboColumn2.Items.Add(col.HeaderText)
                    End If
                End If
            Next

            cboColumn1.Text = grdOpenStreetMapFeatures.Columns(KeyDataGridViewTextBoxColumn.Name).HeaderText
            cboColumn2.Text = grdOpenStreetMapFeatures.Columns(ValueDataGridViewTextBoxColumn.Name).HeaderText

        Catch ex As Exception
            Call App.FatalError(New WinForm.ErrorMessage(ex))
            End
        End Try
    End Sub

    ''' <summary>
    ''' Saves the form and grid layouts under the empty name that Form_Load restores on the next
    ''' opening.
    ''' </summary>
    Private Sub Form_Closing(ByVal sender As System.Object, ByVal e As System.ComponentModel.CancelEventArgs) _
            Handles MyBase.Closing
        Try

            SaveLayout(Me, "")

            grdOpenStreetMapFeatures.SaveLayout("")

        Catch ex As Exception
            Call App.FatalError(New WinForm.ErrorMessage(ex))
            End
        End Try
    End Sub

    Private Sub cmdCancel_Click(sender As Object, e As EventArgs) Handles cmdCancel.Click
        Try
            ' Only clears the flag; Download sees it at the top of its next iteration. The feature
            ' being fetched at that moment still finishes.
            mDownload = False
        Catch ex As Exception
            Call App.FatalError(New WinForm.ErrorMessage(ex))
            End
        End Try
    End Sub

    Private Sub cmdDownload_Click(sender As Object, e As EventArgs) Handles cmdDownload.Click
        Try

            Call Download()

        Catch ex As Exception
            Call App.FatalError(New WinForm.ErrorMessage(ex))
            End
        End Try
    End Sub

    Private Sub cmdClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) _
            Handles cmdClose.Click
        Try

            Me.Close()

        Catch ex As Exception
            Call App.FatalError(New WinForm.ErrorMessage(ex))
            End
        End Try
    End Sub
#End Region

#Region "DataGridView"
    ''' <summary>
    ''' Shared cell validation for grids wired by AddHandlersDataGridView. It clears the row error,
    ''' then returns early when the row is not dirty, when the cell value did not change, or when
    ''' the new text is empty, before dispatching on grid and column name.
    ''' </summary>
    Private Sub DataGridViewCellValidating(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellValidatingEventArgs)
        Try
            Dim lGrid As WinForm.DataGridViewPlus = CType(sender, WinForm.DataGridViewPlus)

            lGrid.Rows(e.RowIndex).ErrorText = String.Empty

            If lGrid.IsCurrentRowDirty = False Then Exit Sub

            If Not (IsNothing(lGrid.Rows(e.RowIndex).Cells(e.ColumnIndex).Value)) Then
                ' Comparing formatted text to the stored value avoids validating a cell that was
                ' entered and left unchanged.
                If e.FormattedValue.ToString = lGrid.Rows(e.RowIndex).Cells(e.ColumnIndex).Value.ToString Then Exit Sub
            End If

            If String.IsNullOrEmpty(e.FormattedValue.ToString) Then Exit Sub

            Select Case lGrid.Name
                Case Me.grdOpenStreetMapFeatures.Name
                    Select Case lGrid.Columns(e.ColumnIndex).Name
                    End Select
            End Select

        Catch ex As Exception
            Call App.FatalError(New WinForm.ErrorMessage(ex))
            End
        End Try
    End Sub

    Private Sub DataGridViewCellValidated(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs)
        Try
            Dim lGrid As WinForm.DataGridViewPlus = CType(sender, WinForm.DataGridViewPlus)

            Select Case lGrid.Name
                Case Me.grdOpenStreetMapFeatures.Name
                    Select Case lGrid.Columns(e.ColumnIndex).Name
                    End Select
            End Select

        Catch ex As Exception
            Call App.FatalError(New WinForm.ErrorMessage(ex))
            End
        End Try
    End Sub

    ''' <summary>
    ''' Clears the row error and every cell error first, so messages from an earlier attempt do not
    ''' persist, then dispatches by grid name.
    ''' </summary>
    Private Sub DataGridViewRowValidating(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellCancelEventArgs)
        Try
            Dim lGrid As WinForm.DataGridViewPlus = CType(sender, WinForm.DataGridViewPlus)
            Dim i As Integer
            lGrid.Rows(e.RowIndex).ErrorText = String.Empty

            For i = 0 To lGrid.Rows(e.RowIndex).Cells.Count - 1
                lGrid.Rows(e.RowIndex).Cells(i).ErrorText = String.Empty
            Next

            ' A clean row, or one whose first cell is still empty, is not validated at all, so a
            ' blank new row can be left without complaint.
            If lGrid.IsCurrentRowDirty = False Then Exit Sub

            'Se la linea è vuota non eseguo il Validating
            If Not (IsNothing(lGrid.CurrentRow.Cells(0).Value)) Then
                Select Case lGrid.Name
                    Case Me.grdOpenStreetMapFeatures.Name

                End Select
            Else
                Exit Sub
            End If

            If e.Cancel Then Exit Sub
            ' The new-row branch reads IsNew from the currency manager's current DataRowView,
            ' which requires the grid to be bound to a DataView-based source.
            If CType(lGrid.BindingContext(lGrid.DataSource, lGrid.DataMember).Current, DataRowView).IsNew Then
                Select Case lGrid.Name
                    Case Me.grdOpenStreetMapFeatures.Name

                End Select
            End If

            If e.Cancel Then Exit Sub
            Select Case lGrid.Name
                Case Me.grdOpenStreetMapFeatures.Name

            End Select

        Catch ex As Exception
            Call App.FatalError(New WinForm.ErrorMessage(ex))
            End
        End Try
    End Sub

    Private Sub DataGridViewUserAddedRow(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewRowEventArgs)
        Try
            Dim lRowGrid As DataGridViewRow
            Dim lGrid As WinForm.DataGridViewPlus = CType(sender, WinForm.DataGridViewPlus)

            lRowGrid = lGrid.Rows(lGrid.Rows.Count - 2) 'perché l'ultima row è quella da aggiungere

            Select Case lGrid.Name
                Case Me.grdOpenStreetMapFeatures.Name
            End Select

        Catch ex As Exception
            Call App.FatalError(New WinForm.ErrorMessage(ex))
            End
        End Try
    End Sub

    ''' <summary>
    ''' Runs before a user delete; setting e.Cancel inside the dispatch would keep the row.
    ''' </summary>
    Private Sub DataGridViewUserDeletingRow(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewRowCancelEventArgs)
        Try
            Dim lGrid As WinForm.DataGridViewPlus = CType(sender, WinForm.DataGridViewPlus)

            Select Case lGrid.Name
                Case Me.grdOpenStreetMapFeatures.Name
            End Select

            If e.Cancel Then Exit Sub

        Catch ex As Exception
            Call App.FatalError(New WinForm.ErrorMessage(ex))
            End
        End Try
    End Sub


    ''' <summary>
    ''' Shared cell formatting. It ignores empty sources, header cells and out-of-range indexes, and
    ''' it skips the grid's add row plus a dirty new row, whose values may still be incomplete.
    ''' </summary>
    Private Sub DataGridViewCellFormatting(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellFormattingEventArgs)
        Try
            Dim lGrid As WinForm.DataGridViewPlus = CType(sender, WinForm.DataGridViewPlus)
            Dim lrowAggiunta As Integer

            If lGrid.BindingContext(lGrid.DataSource, lGrid.DataMember).Count <= 0 Then Exit Sub

            If e.RowIndex < 0 Or e.ColumnIndex < 0 Then Exit Sub
            If e.RowIndex > (lGrid.Rows.Count - 1) Then Exit Sub
            If e.ColumnIndex > lGrid.Columns.Count - 1 Then Exit Sub

            lrowAggiunta = Integer.MaxValue
            If lGrid.AllowUserToAddRows = True Then
                ' Index of the first row to skip. Example: 10 grid rows including the add row
                ' gives 9; if the current row is a dirty new row, 1 is subtracted, giving 8, so
                ' rows 8 and 9 are left unformatted.
                lrowAggiunta = lGrid.Rows.Count - 1 - CInt(IIf(lGrid.IsCurrentRowDirty And CType(lGrid.BindingContext(lGrid.DataSource, lGrid.DataMember).Current, DataRowView).IsNew = True, 1, 0))
                'Se riga in aggiunta salto l'elaborazione del campo espressione
                'questo perché sulla riga in aggiunta posso avere errori di valorizzazione
            End If
            If e.RowIndex >= lrowAggiunta Then
                Select Case lGrid.Name
                    Case Me.grdOpenStreetMapFeatures.Name
                        Exit Sub
                End Select
            Else
                Select Case lGrid.Name
                    Case Me.grdOpenStreetMapFeatures.Name


                End Select
            End If

        Catch ex As Exception
            Call App.FatalError(New WinForm.ErrorMessage(ex))
            End
        End Try
    End Sub

    Private Sub DataGridViewCellBeginEdit(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellCancelEventArgs)
        Try
            Dim lGrid As WinForm.DataGridViewPlus = CType(sender, WinForm.DataGridViewPlus)
            Select Case lGrid.Name
                Case Me.grdOpenStreetMapFeatures.Name
                    Select Case lGrid.Columns(e.ColumnIndex).Name
                    End Select
            End Select

        Catch ex As Exception
            Call App.FatalError(New WinForm.ErrorMessage(ex))
            End
        End Try
    End Sub

    Private Sub DataGridViewCellEndEdit(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs)
        Try
            Dim lGrid As WinForm.DataGridViewPlus = CType(sender, WinForm.DataGridViewPlus)

            lGrid.Rows(e.RowIndex).Cells(e.ColumnIndex).ErrorText = String.Empty

            Select Case lGrid.Name
                Case Me.grdOpenStreetMapFeatures.Name
                    Select Case lGrid.Columns(e.ColumnIndex).Name
                    End Select
            End Select

            Select Case lGrid.Name
                Case Me.grdOpenStreetMapFeatures.Name
                    Select Case lGrid.Columns(e.ColumnIndex).Name


                    End Select
            End Select

        Catch ex As Exception
            Call App.FatalError(New WinForm.ErrorMessage(ex))
            End
        End Try
    End Sub

    ''' <summary>
    ''' Leaving the grid forces validation of the form; if it fails, focus returns to the grid so
    ''' the user must correct the cell first.
    ''' </summary>
    Private Sub DataGridViewLeave(ByVal sender As Object, ByVal e As System.EventArgs)
        Try
            Dim lGrid As WinForm.DataGridViewPlus = CType(sender, WinForm.DataGridViewPlus)
            If Me.Validate = False Then ' Rimanda il controllo al CellValidating
                lGrid.Focus()
                Exit Sub
            End If

        Catch ex As Exception
            Call App.FatalError(New WinForm.ErrorMessage(ex))
            End
        End Try
    End Sub

    ''' <summary>
    ''' Ignores header cells and indexes beyond the current row or column count before dispatching
    ''' by grid and column name.
    ''' </summary>
    Private Sub DataGridViewCellPainting(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellPaintingEventArgs)
        Try
            Dim lGrid As WinForm.DataGridViewPlus = CType(sender, WinForm.DataGridViewPlus)

            If e.RowIndex < 0 Or e.ColumnIndex < 0 Then Exit Sub
            If e.RowIndex > (lGrid.Rows.Count - 1) Then Exit Sub
            If e.ColumnIndex > lGrid.Columns.Count - 1 Then Exit Sub

            Select Case lGrid.Name
                Case Me.grdOpenStreetMapFeatures.Name
                    Select Case lGrid.Columns(e.ColumnIndex).Name
                    End Select
            End Select

        Catch ex As Exception
            Call App.FatalError(New WinForm.ErrorMessage(ex))
            End
        End Try
    End Sub

    ''' <summary>
    ''' Clicks on read-only cells return early, whether the grid, the column or the cell itself is
    ''' read-only.
    ''' </summary>
    Private Sub DataGridViewCellMouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellMouseEventArgs)
        Try
            Dim lGrid As WinForm.DataGridViewPlus = CType(sender, WinForm.DataGridViewPlus)

            If e.RowIndex < 0 Or e.ColumnIndex < 0 Then Exit Sub
            If e.RowIndex > (lGrid.Rows.Count - 1) Then Exit Sub
            If e.ColumnIndex > lGrid.Columns.Count - 1 Then Exit Sub
            If lGrid.ReadOnly Or lGrid.Columns(e.ColumnIndex).ReadOnly Or lGrid.Rows(e.RowIndex).Cells(e.ColumnIndex).ReadOnly Then Exit Sub

            Select Case lGrid.Name
                Case Me.grdOpenStreetMapFeatures.Name
                    Select Case lGrid.Columns(e.ColumnIndex).Name
                    End Select
            End Select

        Catch ex As Exception
            Call App.FatalError(New WinForm.ErrorMessage(ex))
            End
        End Try
    End Sub

    ''' <summary>
    ''' Attaches the shared handlers to a grid. Each handler dispatches on the grid's Name, so the
    ''' same set could serve more than one grid.
    ''' </summary>
    Private Sub AddHandlersDataGridView(ByVal grd As WinForm.DataGridViewPlus)
        Try

            AddHandler grd.CellValidating, AddressOf DataGridViewCellValidating
            AddHandler grd.CellValidated, AddressOf DataGridViewCellValidated
            AddHandler grd.RowValidating, AddressOf DataGridViewRowValidating
            AddHandler grd.UserAddedRow, AddressOf DataGridViewUserAddedRow
            AddHandler grd.UserDeletingRow, AddressOf DataGridViewUserDeletingRow
            AddHandler grd.CellFormatting, AddressOf DataGridViewCellFormatting
            AddHandler grd.CellBeginEdit, AddressOf DataGridViewCellBeginEdit
            AddHandler grd.CellEndEdit, AddressOf DataGridViewCellEndEdit
            AddHandler grd.Leave, AddressOf DataGridViewLeave
            AddHandler grd.CellPainting, AddressOf DataGridViewCellPainting
            AddHandler grd.CellMouseClick, AddressOf DataGridViewCellMouseClick

        Catch ex As Exception
            Call App.FatalError(New WinForm.ErrorMessage(ex))
            End
        End Try
    End Sub

    ''' <summary>
    ''' Rebuilds the OpenStreetMapFeatures table from mOpenStreetMapFeatures: one row per
    ''' definition, unselected, with Key, Value and Desc copied. NumWpt is left empty until a
    ''' download fills it.
    ''' </summary>
    Public Sub CaricaDati()
        Try
            Dim lDataRow As DataRow

            Me.Cursor = Cursors.WaitCursor

            ' Clears the whole dataset, so calling this again replaces the rows instead of
            ' appending to them, and any ticks are lost.
            Dataset11.Clear()

            If Not (IsNothing(mOpenStreetMapFeatures)) Then
                For x As Integer = 0 To mOpenStreetMapFeatures.featureCollection.Count - 1
                    lDataRow = Dataset11.OpenStreetMapFeatures.NewRow

                    lDataRow("Selected") = False
                    lDataRow("Key") = mOpenStreetMapFeatures.featureCollection(x).key
                    lDataRow("Value") = mOpenStreetMapFeatures.featureCollection(x).value
                    lDataRow("Desc") = mOpenStreetMapFeatures.featureCollection(x).desc

                    Dataset11.OpenStreetMapFeatures.Rows.Add(lDataRow)
                Next
                ' Marks the freshly added rows as unchanged, so the grid does not treat them as
                ' pending new rows.
                Dataset11.OpenStreetMapFeatures.AcceptChanges()
            End If

            If Me.grdOpenStreetMapFeatures.RowCount > 0 Then
                ' Puts the current cell on the Key column of the first row, which is the first row
                ' in sort order.
                grdOpenStreetMapFeatures.CurrentCell = grdOpenStreetMapFeatures.Rows(0).Cells(KeyDataGridViewTextBoxColumn.Name)
            End If
            Me.grdOpenStreetMapFeatures.Focus()

        Catch ex As Exception
            Call App.FatalError(New WinForm.ErrorMessage(ex))
            End
        Finally
            Me.Cursor = Cursors.Default
        End Try
    End Sub

    ''' <summary>
    ''' Runs the selected features one after another on the UI thread. It blanks previous counts,
    ''' rejects zero or more than cMaxNumSelectedFeatures selections, disables input while running
    ''' and re-enables it afterwards.
    ''' </summary>
    Public Sub Download()
        Try
            Dim lRowData As DataRow
            Dim lNumWpt As Integer

            Me.Cursor = Cursors.WaitCursor
            For Each lRowData In Dataset11.OpenStreetMapFeatures.Rows
                ' DBNull makes every NumWpt cell blank, so after a run only the features processed
                ' in that run show a count.
                lRowData("NumWpt") = System.DBNull.Value
            Next
            grdOpenStreetMapFeatures.Refresh()
            Dataset11.OpenStreetMapFeatures.AcceptChanges()

            If Dataset11.OpenStreetMapFeatures.Select("Selected = true").Length = 0 Then
                Me.Cursor = Cursors.Default
                MessageBox.Show(My.Resources.Messages.NoFeaturesSelected, Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Information)
                Exit Sub
            End If
            If Dataset11.OpenStreetMapFeatures.Select("Selected = true").Length > cMaxNumSelectedFeatures Then
                Me.Cursor = Cursors.Default
                MessageBox.Show(My.Resources.Messages.TooManyFeaturesSelected.Replace("{0}", cMaxNumSelectedFeatures.ToString), Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Information)
                Exit Sub
            End If

            ' One progress step per selected row; with 3 rows ticked the bar runs from 0 to 3,
            ' advancing before each request.
            proDownload.Maximum = Dataset11.OpenStreetMapFeatures.Select("Selected = true").Length
            proDownload.Step = 1
            proDownload.Value = 0

            cboColumn1.Enabled = False
            cboColumn2.Enabled = False
            txtFilter1.Enabled = False
            txtFilter2.Enabled = False

            ' Locking the grid and the filters during the loop keeps the selection from changing
            ' while the run is in progress.
            grdOpenStreetMapFeatures.Enabled = False
            lblWeb.Enabled = False
            numTimeout.Enabled = False
            cmdDownload.Enabled = False
            cmdClose.Enabled = False
            cmdCancel.Visible = True
            proDownload.Visible = True

            mDownload = True
            For Each lRowData In Dataset11.OpenStreetMapFeatures.Select("Selected = true")
                ' Checked before each feature, so a Cancel click or a failed request in
                ' DownloadFeature stops the loop at the next row.
                If mDownload = False Then Exit For

                proDownload.Value += 1
                proDownload.Refresh()

                ' The numeric box is in minutes; DownloadFeature converts it for both the query
                ' and the HTTP client.
                DownloadFeature(lRowData.Item("Key").ToString, lRowData.Item("Value").ToString, Convert.ToInt32(numTimeout.Value))

                ' Pumps pending window messages between features; without this the Cancel button's
                ' click would not be processed until the loop ended.
                Application.DoEvents()
            Next

            cboColumn1.Enabled = True
            cboColumn2.Enabled = True
            txtFilter1.Enabled = True
            txtFilter2.Enabled = True

            grdOpenStreetMapFeatures.Enabled = True
            lblWeb.Enabled = True
            numTimeout.Enabled = True
            cmdDownload.Enabled = True
            cmdClose.Enabled = True
            cmdCancel.Visible = False
            proDownload.Visible = False

        Catch ex As Exception
            Call App.FatalError(New WinForm.ErrorMessage(ex))
            End
        Finally
            Me.Cursor = Cursors.Default
        End Try
    End Sub

    ''' <summary>
    ''' Fetches all nodes tagged key=value inside the map bounds, saves the response to osm.xml in
    ''' the user's temp folder, parses it and records the number of waypoints added in the matching
    ''' grid row. A download or parse failure shows the message, clears mDownload and returns
    ''' without updating the row.
    ''' </summary>
    Public Sub DownloadFeature(ByVal key As String, ByVal value As String, ByVal timeoutMin As Integer)
        Try
            Dim lPath As String
            Dim lDirInfo As DirectoryInfo
            Dim lOsm As XsdOsm.osm
            Dim lFileName As String
            Dim lUrl As String
            Dim lNum As Integer

            lPath = Application.UserAppDataPath & "\temp\"
            lDirInfo = New DirectoryInfo(lPath)
            ' The temp folder under the user's application data path is created on first use; each
            ' feature reuses the same osm.xml there.
            If lDirInfo.Exists = False Then System.IO.Directory.CreateDirectory(lPath)

            ' Overpass query template: a server timeout, a node filter on the tag, and a bounding
            ' box in south, west, north, east order.
            lUrl = My.Settings.OverpassUrl & "?data=[timeout:{timeout}];node[{filter}]({minlat},{minlon},{maxlat},{maxlon});out;"
            ' The server timeout is in seconds; a box value of 2 minutes gives [timeout:120].
            lUrl = lUrl.Replace("{timeout}", (timeoutMin * 60).ToString)
            lUrl = lUrl.Replace("{filter}", key & "=" & value)
            ' Bounds are formatted with the US culture so the decimal separator is a dot whatever
            ' the Windows locale, as the query syntax expects.
            lUrl = lUrl.Replace("{minlat}", mMap.metadata.bounds.minlat.ToString(App.gAppUSCultureInfo))
            lUrl = lUrl.Replace("{minlon}", mMap.metadata.bounds.minlon.ToString(App.gAppUSCultureInfo))
            lUrl = lUrl.Replace("{maxlat}", mMap.metadata.bounds.maxlat.ToString(App.gAppUSCultureInfo))
            lUrl = lUrl.Replace("{maxlon}", mMap.metadata.bounds.maxlon.ToString(App.gAppUSCultureInfo))

            ' A new client is built with the proxy host, port and credentials from the
            ' preferences. Its timeout is then raised to match the query, e.g. 2 minutes gives
            ' 120000.
            mHttpClient = New HttpClient(App.gPreferences.proxy.host, App.gPreferences.proxy.port, _
                    App.gPreferences.proxy.userName, App.gPreferences.proxy.password, 30000)
            mHttpClient.Timeout = timeoutMin * 60000

            lFileName = IO.Path.Combine(lPath, "osm.xml")

            Try
                mHttpClient.GetPageFile(lUrl, lFileName, True)
            Catch ex As Exception
                ' Clearing the flag makes Download stop after this feature instead of retrying the
                ' remaining selections.
                mDownload = False
                MessageBox.Show(ex.Message, Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Information)
                Exit Sub
            End Try

            Try
                lOsm = LoadOsm(lFileName)
            Catch ex As Exception
                mDownload = False
                MessageBox.Show(ex.Message, Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Information)
                Exit Sub
            End Try

            lNum = ElaboraOsm(lOsm, key, value)

            ' The row is found by its Key and Value pair, the same values that were read from it
            ' in Download.
            Dataset11.OpenStreetMapFeatures.FindByKeyValue(key, value).Item("NumWpt") = lNum
            grdOpenStreetMapFeatures.Refresh()

        Catch ex As Exception
            Call App.FatalError(New WinForm.ErrorMessage(ex))
            End
        End Try
    End Sub

    ''' <summary>
    ''' Converts OSM nodes into GPX waypoints in App.gGpxs' current file and returns how many were
    ''' added. Nodes outside the map bounds, nodes without a name tag, and nodes whose name already
    ''' appears as a waypoint desc are skipped. If the count is positive, it refreshes the GPX
    ''' bounds, marks the file modified, records an undo step and updates the main window.
    ''' </summary>
    Private Function ElaboraOsm(ByVal lOsm As XsdOsm.osm, ByVal key As String, ByVal value As String) As Integer
        Try
            Dim i As Integer
            Dim j As Integer
            Dim lNum As Integer = 0
            Dim lLon As Decimal
            Dim lLat As Decimal
            Dim lName As String
            Dim lEle As Decimal
            Dim lStrEle As String
            Dim lPhone As String
            Dim lCity As String
            Dim lPlace As String
            Dim lStreet As String
            Dim lHouseNumber As String
            Dim lCountry As String
            Dim lUrl As String
            Dim lGpx As Cartography.XsdGpx.gpx
            Dim lWpt As Cartography.XsdGpx.wptType
            Dim lFound As Boolean
            Dim lLink As Cartography.XsdGpx.linkType

            For i = 0 To lOsm.nodeCollection.Count - 1
                mCurrentNode = lOsm.nodeCollection(i).id.ToString
                lLon = CDec(lOsm.nodeCollection(i).lon)
                lLat = CDec(lOsm.nodeCollection(i).lat)

                ' Repeats the bounds test locally, so only nodes inside the box from mMap's
                ' metadata become waypoints; a node on the edge is kept.
                If lLon < mMap.metadata.bounds.minlon Or lLon > mMap.metadata.bounds.maxlon Then Continue For
                If lLat < mMap.metadata.bounds.minlat Or lLat > mMap.metadata.bounds.maxlat Then Continue For


                lName = ""
                ' This value marks no elevation; it is compared again before ele is set, so a node
                ' without a usable ele tag gets no elevation.
                lEle = -32768 'decimal.minvalue
                lStreet = ""
                lHouseNumber = ""
                lCity = ""
                lPlace = ""
                lCountry = ""
                lPhone = ""
                lUrl = ""
                ' Reads only the tags of interest; a repeated key keeps its last value. A node
                ' whose name is still empty after this loop is skipped.
                For j = 0 To lOsm.nodeCollection(i).tagCollection.Count - 1

                    Select Case lOsm.nodeCollection(i).tagCollection(j).k
                        Case "name"
                            lName = Trim(lOsm.nodeCollection(i).tagCollection(j).v)
                        Case "ele"
                            ' Free-text elevations are reduced to their first number before
                            ' parsing, e.g. "1200 m" parses as 1200; text with no digits leaves
                            ' the no-elevation marker.
                            lStrEle = Trim(GetNumberFromString(lOsm.nodeCollection(i).tagCollection(j).v))
                            If lStrEle <> "" Then
                                lEle = Decimal.Parse(lStrEle, App.gAppUSCultureInfo)
                            Else
                                lEle = -32768 'decimal.minvalue
                            End If

                        Case "addr:street"
                            lStreet = Trim(lOsm.nodeCollection(i).tagCollection(j).v)

                        Case "addr:housenumber"
                            lHouseNumber = Trim(lOsm.nodeCollection(i).tagCollection(j).v)
                        Case "addr:city"
                            lCity = Trim(lOsm.nodeCollection(i).tagCollection(j).v)
                        Case "addr:place"
                            lPlace = Trim(lOsm.nodeCollection(i).tagCollection(j).v)
                        Case "addr:country"
                            lCountry = Trim(lOsm.nodeCollection(i).tagCollection(j).v)
                        Case "phone"
                            lPhone = Trim(lOsm.nodeCollection(i).tagCollection(j).v)
                        Case "website"
                            lUrl = Trim(lOsm.nodeCollection(i).tagCollection(j).v)
                    End Select
                Next

                'Aggiungi wpt
                If lName = "" Then Continue For

                ' When no GPX is open, an unnamed one is created, marked modified and made
                ' current, so the waypoints have a destination.
                If IsNothing(App.gGpxs.gpxFileCollection) OrElse App.gGpxs.gpxFileCollection.Count = 0 Then
                    App.gGpxs.gpxFileCollection.Add()
                    App.gGpxs.gpxFileCollection(0).gpxs = New XsdGpx.gpx
                    App.gGpxs.gpxFileCollection(0).fileNameGpx = ""
                    App.gGpxs.gpxFileCollection(0).flModGpx = True
                    App.gGpxs.currentGpx = 0
                    lGpx = App.gGpxs.gpxFileCollection(App.gGpxs.currentGpx).gpxs
                Else
                    lGpx = App.gGpxs.gpxFileCollection(App.gGpxs.currentGpx).gpxs
                    lFound = False
                    ' The duplicate check compares the OSM name to each existing waypoint's desc,
                    ' so a second feature or a second run does not add the same named place again.
                    For j = 0 To lGpx.wptCollection.Count - 1
                        If lName = lGpx.wptCollection(j).desc Then
                            lFound = True
                            Exit For
                        End If
                    Next
                    If lFound = True Then Continue For

                End If

                lWpt = New XsdGpx.wptType()
                ' The waypoint name is the next free number from the GPX, and the OSM name goes
                ' into desc; the feature value becomes the waypoint type.
                lWpt.name = Cartography.FunctionsGpx.GetNewWaypointNum(lGpx).ToString
                lWpt.desc = lName
                lWpt.lon = lLon
                lWpt.lat = lLat
                If lEle <> -32768 Then lWpt.ele = lEle
                lWpt.type = value
                lWpt.cmt = ""
                ' Builds the comment from the address parts. Example: street "Via Roma", number
                ' "5", city "Milano", phone "0123" gives "Via Roma, 5 Milano phone: 0123".
                If lStreet <> "" Then
                    If lWpt.cmt <> "" Then lWpt.cmt &= " "
                    lWpt.cmt &= lStreet
                End If
                If lHouseNumber <> "" Then
                    If lWpt.cmt <> "" Then lWpt.cmt &= ", "
                    lWpt.cmt &= lHouseNumber
                End If
                If lCity <> "" Then
                    If lWpt.cmt <> "" Then lWpt.cmt &= " "
                    lWpt.cmt &= lCity
                End If
                If lCountry <> "" Then
                    If lWpt.cmt <> "" Then lWpt.cmt &= " "
                    lWpt.cmt &= lCountry
                End If
                If lPhone <> "" Then
                    ' The "phone:" label is inserted only after other text; with no address parts
                    ' the comment is just the number.
                    If lWpt.cmt <> "" Then lWpt.cmt &= " phone: "
                    lWpt.cmt &= lPhone
                End If
                ' A website tag becomes one GPX link whose href and text are both the URL.
                If lUrl <> "" Then
                    lLink = New XsdGpx.linkType
                    lLink.href = lUrl
                    lLink.text = lUrl
                    lWpt.linkCollection.Add(lLink)
                End If

                lGpx.wptCollection.Add(lWpt)

                lNum += 1
            Next

            ' Bounds, modified flag, undo snapshot and main-window refresh run once per feature,
            ' and only when something was added.
            If lNum > 0 Then
                Cartography.FunctionsGpx.SetGpxBounds(App.gGpxs.gpxFileCollection(App.gGpxs.currentGpx).gpxs)
                App.gGpxs.gpxFileCollection(App.gGpxs.currentGpx).flModGpx = True
                FunctionsGpx.UndoRedoMemoAction()
                frmMdi.StatusBarGpx()
                frmMdi.SetMenuMdi(True)
                frmMdi.RefreshFileManager()
            End If

            ElaboraOsm = lNum

        Catch ex As Exception
            Call App.FatalError(New WinForm.ErrorMessage(ex))
            End
        End Try
    End Function

    ''' <summary>
    ''' Extracts the first number from a free-text elevation. It stops at the first comma or
    ''' semicolon or where the first number ends, keeps a leading minus sign, digits and the first
    ''' dot that follows a digit, and turns a leading dot into "0.".
    ''' Examples: "350 m" gives "350", ".5" gives "0.5", "1200;1250" gives "1200", and text with no
    ''' digits gives "", which the caller treats as no elevation.
    ''' </summary>
    Private Function GetNumberFromString(ByVal lString As String) As String
        Dim lStr As String = ""
        Dim i As Integer
        Dim lChar As Char

        ' Example: "1.2.3" gives "1.2", because the second dot is rejected and then ends the scan
        ' once digits have been collected.
        For i = 0 To lString.Length - 1
            lChar = lString(i)
            ' A comma stops the scan, so "1,5" yields "1" rather than a decimal.
            If lChar = ","c Or lChar = ";"c Then Exit For
            ' Example: "-12 m" gives "-12"; a minus sign after digits, or one not followed by a
            ' digit, is not kept.
            If lChar = "-"c AndAlso lStr = "" AndAlso i < lString.Length - 1 AndAlso IsNumeric(lString(i + 1)) Then
                lStr = lChar
            ElseIf i = 0 AndAlso lChar = "." AndAlso lString.Length > 1 AndAlso IsNumeric(lString(i + 1)) Then
                ' Applies only at the very start, so ".5" becomes "0.5" and Decimal.Parse gets a
                ' leading digit.
                lStr &= "0" & lChar
            ElseIf i > 0 AndAlso lChar = "." AndAlso IsNumeric(lString(i - 1)) AndAlso Not lStr.Contains(".") Then
                ' Accepts a dot only right after a digit and only once per number.
                lStr &= lChar
            ElseIf IsNumeric(lChar) Then
                lStr &= lChar
            ElseIf lStr <> "" Then
                ' Leading non-numeric text such as "ca " is skipped while nothing has been
                ' collected; the first non-numeric character after digits ends the number.
                Exit For
            End If

        Next

        GetNumberFromString = lStr
    End Function

    ''' <summary>
    ''' Ticks only the rows that pass the binding source's current text filter, since the same
    ''' filter string is given to DataTable.Select; hidden rows keep their state.
    ''' </summary>
    Private Sub SelectAllToolStripMenuItem_Click(sender As Object, e As System.EventArgs) Handles SelectAllToolStripMenuItem.Click
        Try
            Dim lDataRow As DataRow

            For Each lDataRow In Dataset11.OpenStreetMapFeatures.Select(OpenStreetMapFeaturesBindingSource.Filter)
                If lDataRow.RowState <> DataRowState.Deleted And lDataRow.RowState <> DataRowState.Detached Then
                    lDataRow.Item("Selected") = True
                End If
            Next

        Catch ex As Exception
            Call App.FatalError(New WinForm.ErrorMessage(ex))
            End
        End Try
    End Sub

    ''' <summary>
    ''' Unticks only the rows that pass the current filter, mirroring Select All.
    ''' </summary>
    Private Sub DeselectAllToolStripMenuItem_Click(sender As Object, e As System.EventArgs) Handles DeselectAllToolStripMenuItem.Click
        Try
            Dim lDataRow As DataRow

            For Each lDataRow In Dataset11.OpenStreetMapFeatures.Select(OpenStreetMapFeaturesBindingSource.Filter)
                If lDataRow.RowState <> DataRowState.Deleted And lDataRow.RowState <> DataRowState.Detached Then
                    lDataRow.Item("Selected") = False
                End If
            Next

        Catch ex As Exception
            Call App.FatalError(New WinForm.ErrorMessage(ex))
            End
        End Try
    End Sub

    Private Sub DefaultGridLayoutToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles DefaultGridLayoutToolStripMenuItem.Click
        Try
            ' Restores the designer layout that Form_Load saved as "Factory" before the user
            ' layout was applied.
            grdOpenStreetMapFeatures.LoadLayout("Factory")
        Catch ex As Exception
            Call App.FatalError(New WinForm.ErrorMessage(ex))
            End
        End Try
    End Sub

    Private Sub GridPrintToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles GridPrintToolStripMenuItem.Click
        Try
            grdOpenStreetMapFeatures.Print()
        Catch ex As Exception
            Call App.FatalError(New WinForm.ErrorMessage(ex))
            End
        End Try
    End Sub

    Private Sub GridExportToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles GridExportToolStripMenuItem.Click
        Try
            Dim lStrFile As String
            ' An empty path from Export ends the handler with no prompt; otherwise the user may
            ' open the exported file in its associated program.
            lStrFile = grdOpenStreetMapFeatures.Export()
            If lStrFile = "" Then Exit Sub


            If MessageBox.Show(My.Resources.Messages.OpenFile, Me.Text, MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button1) = Windows.Forms.DialogResult.Yes Then
                Dim myProcess As New Process
                myProcess.StartInfo.FileName = lStrFile
                myProcess.StartInfo.UseShellExecute = True
                myProcess.StartInfo.CreateNoWindow = False
                Try
                    myProcess.Start()
                Catch ex As Exception
                    MessageBox.Show(My.Resources.Messages.ErrorOpeningFile.Replace("{0}", myProcess.StartInfo.FileName), Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
                    Exit Sub
                End Try
            End If

        Catch ex As Exception
            Call App.FatalError(New WinForm.ErrorMessage(ex))
            End
        End Try
    End Sub

    ''' <summary>
    ''' Any change to either column combo or either filter text rebuilds the whole filter.
    ''' </summary>
    Private Sub cboColumn1_SelectedIndexChanged(sender As System.Object, e As System.EventArgs) Handles cboColumn1.SelectedIndexChanged, txtFilter1.TextChanged, cboColumn2.SelectedIndexChanged, txtFilter2.TextChanged
        Try
            Call Filter()
        Catch ex As Exception
            Call App.FatalError(New WinForm.ErrorMessage(ex))
            End
        End Try
    End Sub

    ''' <summary>
    ''' Translates the two header/text choices into a binding-source filter on the underlying data
    ''' columns; each active pair adds a case-insensitive contains test, and two active pairs are
    ''' joined with AND.
    ''' </summary>
    Private Sub Filter()
        Try
            Dim lCol1 As String = ""
            Dim lCol2 As String = ""
            Dim lFilter As String

            For Each col As DataGridViewColumn In grdOpenStreetMapFeatures.Columns
                If col.HeaderText = cboColumn1.Text Then
                    lCol1 = col.DataPropertyName
                End If

                If col.HeaderText = cboColumn2.Text Then
                    lCol2 = col.DataPropertyName
                End If
            Next

            ' The filter is cleared first, so emptying both text boxes shows every row again.
            OpenStreetMapFeaturesBindingSource.RemoveFilter()
            If lCol1 <> "" And txtFilter1.Text <> "" Then
                ' Example: header Key and text "it's" give convert([Key], 'System.String') like
                ' '*it''s*'; converting to string lets non-text columns be searched too, and the
                ' single quote is doubled for the expression syntax.
                lFilter = "convert([" & lCol1 & _
                   "], 'System.String') like '*" & _
                    txtFilter1.Text.Replace("'", "''") & "*'"
                OpenStreetMapFeaturesBindingSource.Filter = lFilter
            End If

            If lCol2 <> "" And txtFilter2.Text <> "" Then
                ' When the first pair already produced a filter, the second condition is appended
                ' with AND; otherwise it stands alone.
                If IsNothing(OpenStreetMapFeaturesBindingSource.Filter) = False AndAlso OpenStreetMapFeaturesBindingSource.Filter <> "" Then
                    lFilter = OpenStreetMapFeaturesBindingSource.Filter & " AND convert([" & lCol2 & _
                       "], 'System.String') like '*" & _
                        txtFilter2.Text.Replace("'", "''") & "*'"
                Else
                    lFilter = "convert([" & lCol2 & _
                       "], 'System.String') like '*" & _
                        txtFilter2.Text.Replace("'", "''") & "*'"
                End If
                OpenStreetMapFeaturesBindingSource.Filter = lFilter
            End If

        Catch ex As Exception
            Call App.FatalError(New WinForm.ErrorMessage(ex))
            End
        End Try
    End Sub

    Private Sub lblWeb_LinkClicked(sender As Object, _
    e As LinkLabelLinkClickedEventArgs) Handles lblWeb.LinkClicked
        Try
            Dim target As String

            ' Marks the link visited before opening the target stored in LinkData by Form_Load,
            ' using the system's default handler.
            lblWeb.Links(lblWeb.Links.IndexOf(e.Link)).Visited = True

            target = e.Link.LinkData.ToString()
            System.Diagnostics.Process.Start(target)

        Catch ex As Exception
            Call App.FatalError(New WinForm.ErrorMessage(ex))
            End
        End Try
    End Sub

    Private Sub lblHelp_LinkClicked(sender As Object, _
    e As LinkLabelLinkClickedEventArgs) Handles lblHelp.LinkClicked
        Try
            Dim target As String

            lblHelp.Links(lblHelp.Links.IndexOf(e.Link)).Visited = True

            target = e.Link.LinkData.ToString()
            System.Diagnostics.Process.Start(target)

        Catch ex As Exception
            Call App.FatalError(New WinForm.ErrorMessage(ex))
            End
        End Try
    End Sub
#End Region

End Class
End Namespace
