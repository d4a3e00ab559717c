' Drives the grid of map servers: it loads the server list into a dataset, wires the grid's
' events, and reacts to clicks on the grid's button columns and to double-clicks. The show-map
' button checks that the row has every field its server type needs. It then copies the row's
' fields into a new thumbnail preview form, and the capabilities button builds a capabilities URL
' for a capabilities form. A double-click in choose mode stores the row's name in mWebMapName and
' closes the form. The flags mChoose and mOnlyCanSave, set before CaricaDati runs, decide which
' servers are loaded and whether double-click picks a server. Every method sends any exception to
' FatalError and then ends the application with End.
Option Explicit On
Option Strict On
Imports WeifenLuo.WinFormsUI.Docking
Imports WinForm

Partial Friend Class frmListMapsServers
    Inherits WeifenLuo.WinFormsUI.Docking.DockContent

    ''' <summary>
    ''' Handles clicks on button cells of grdMapsServers. It dispatches on the clicked column's name
    ''' to the show-map branch or the show-capabilities branch. Both branches quietly do nothing
    ''' when a required cell is Nothing or empty, so an incomplete row never opens a window. Clicks
    ''' on other columns, or on another grid wired to this handler, fall through without effect.
    ''' </summary>
    Private Sub DataGridViewCellContentClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs)
        Try
            Dim grd As DataGridViewPlus
            grd = CType(sender, DataGridViewPlus)
            Dim r1 As DataRow
            ' r1 is the DataRow at the binding's current position, reached through the grid's own
            ' DataSource and DataMember. The checks below read the cells of the clicked row
            ' (e.RowIndex), while the values copied into the new forms come from r1.
            r1 = CType(CType(grd.BindingContext(grd.DataSource, grd.DataMember), CurrencyManager).Current, DataRowView).Row
            With grd
                ' Header clicks arrive with RowIndex or ColumnIndex of -1, and the two range tests
                ' filter them out. The grid names are compared, so the handler acts only for
                ' grdMapsServers.
                If .Name = Me.grdMapsServers.Name And e.RowIndex >= 0 And e.ColumnIndex >= 0 Then
                    Dim strColumnName As String
                    strColumnName = .Columns(e.ColumnIndex).Name
                    If strColumnName = Me.msvShowMapDataGridViewButtonColumn.Name Then
                        ' Type is tested for Nothing before ToString is called on it, because
                        ' calling ToString on a missing value would throw and end the application
                        ' through FatalError.
                        If IsNothing(.Rows(e.RowIndex).Cells(Me.msvTypeDataGridViewComboBoxColumn.Name).Value) Then
                            Exit Sub
                        End If
                        If .Rows(e.RowIndex).Cells(Me.msvTypeDataGridViewComboBoxColumn.Name).Value.ToString = "" Then
                            Exit Sub
                        End If
                        ' Each server type needs its own set of non-empty cells. XYZ,
                        ' PMTilesRaster and PMTilesVector need Name, Url, Coordinates, MinZoom and
                        ' MaxZoom. WMS also needs Layer, and WMTS needs Layer, Style and MatrixSet
                        ' as well. A Type value matching none of these cases goes on to the
                        ' preview with no field checks.
                        Select Case .Rows(e.RowIndex).Cells(Me.msvTypeDataGridViewComboBoxColumn.Name).Value.ToString
                            Case "XYZ", "PMTilesRaster", "PMTilesVector"
                                If Not IsNothing(.Rows(e.RowIndex).Cells(Me.msvNameDataGridViewTextBoxColumn.Name).Value) Then
                                    If .Rows(e.RowIndex).Cells(Me.msvNameDataGridViewTextBoxColumn.Name).Value.ToString <> "" Then
                                        If Not IsNothing(.Rows(e.RowIndex).Cells(Me.msvUrlDataGridViewTextBoxColumn.Name).Value) Then
                                            If .Rows(e.RowIndex).Cells(Me.msvUrlDataGridViewTextBoxColumn.Name).Value.ToString <> "" Then
                                                If Not IsNothing(.Rows(e.RowIndex).Cells(Me.msvCoordinatesDataGridViewCustomComboColumn.Name).Value) Then
                                                    If .Rows(e.RowIndex).Cells(Me.msvCoordinatesDataGridViewCustomComboColumn.Name).Value.ToString <> "" Then
                                                        If Not IsNothing(.Rows(e.RowIndex).Cells(Me.msvMinZoomDataGridViewTextBoxColumn.Name).Value) Then
                                                            If .Rows(e.RowIndex).Cells(Me.msvMinZoomDataGridViewTextBoxColumn.Name).Value.ToString <> "" Then
                                                                If Not IsNothing(.Rows(e.RowIndex).Cells(Me.msvMaxZoomDataGridViewTextBoxColumn.Name).Value) Then
                                                                    ' The innermost Then is empty on purpose: when every
                                                                    ' test passes, control leaves the Select and reaches
                                                                    ' the preview code. Each Else exits at the first
                                                                    ' missing or empty value.
                                                                    If .Rows(e.RowIndex).Cells(Me.msvMaxZoomDataGridViewTextBoxColumn.Name).Value.ToString <> "" Then
                                                                    Else
                                                                        Exit Sub
                                                                    End If
                                                                Else
                                                                    Exit Sub
                                                                End If
                                                            Else
                                                                Exit Sub
                                                            End If
                                                        Else
                                                            Exit Sub
                                                        End If
                                                    Else
                                                        Exit Sub
                                                    End If
                                                Else
                                                    Exit Sub
                                                End If
                                            Else
                                                Exit Sub
                                            End If
                                        Else
                                            Exit Sub
                                        End If
                                    Else
                                        Exit Sub
                                    End If
                                Else
                                    Exit Sub
                                End If
                            ' Same chain as the XYZ case, with a Layer check added between
                            ' Coordinates and MinZoom.
                            Case "WMS"
                                If Not IsNothing(.Rows(e.RowIndex).Cells(Me.msvNameDataGridViewTextBoxColumn.Name).Value) Then
                                    If .Rows(e.RowIndex).Cells(Me.msvNameDataGridViewTextBoxColumn.Name).Value.ToString <> "" Then
                                        If Not IsNothing(.Rows(e.RowIndex).Cells(Me.msvUrlDataGridViewTextBoxColumn.Name).Value) Then
                                            If .Rows(e.RowIndex).Cells(Me.msvUrlDataGridViewTextBoxColumn.Name).Value.ToString <> "" Then
                                                If Not IsNothing(.Rows(e.RowIndex).Cells(Me.msvCoordinatesDataGridViewCustomComboColumn.Name).Value) Then
                                                    If .Rows(e.RowIndex).Cells(Me.msvCoordinatesDataGridViewCustomComboColumn.Name).Value.ToString <> "" Then
                                                        If Not IsNothing(.Rows(e.RowIndex).Cells(Me.msvLayerDataGridViewCustomComboColumn.Name).Value) Then
                                                            If .Rows(e.RowIndex).Cells(Me.msvLayerDataGridViewCustomComboColumn.Name).Value.ToString <> "" Then
                                                                If Not IsNothing(.Rows(e.RowIndex).Cells(Me.msvMinZoomDataGridViewTextBoxColumn.Name).Value) Then
                                                                    If .Rows(e.RowIndex).Cells(Me.msvMinZoomDataGridViewTextBoxColumn.Name).Value.ToString <> "" Then
                                                                        If Not IsNothing(.Rows(e.RowIndex).Cells(Me.msvMaxZoomDataGridViewTextBoxColumn.Name).Value) Then
                                                                            If .Rows(e.RowIndex).Cells(Me.msvMaxZoomDataGridViewTextBoxColumn.Name).Value.ToString <> "" Then
                                                                            Else
                                                                                Exit Sub
                                                                            End If
                                                                        Else
                                                                            Exit Sub
                                                                        End If
                                                                    Else
                                                                        Exit Sub
                                                                    End If
                                                                Else
                                                                    Exit Sub
                                                                End If
                                                            Else
                                                                Exit Sub
                                                            End If
                                                        Else
                                                            Exit Sub
                                                        End If
                                                    Else
                                                        Exit Sub
                                                    End If
                                                Else
                                                    Exit Sub
                                                End If
                                            Else
                                                Exit Sub
                                            End If
                                        Else
                                            Exit Sub
                                        End If
                                    Else
                                        Exit Sub
                                    End If
                                Else
                                    Exit Sub
                                End If
                            ' The longest chain: Layer, Style and MatrixSet must all be filled
                            ' before the zoom limits are checked.
                            Case "WMTS"
                                If Not IsNothing(.Rows(e.RowIndex).Cells(Me.msvNameDataGridViewTextBoxColumn.Name).Value) Then
                                    If .Rows(e.RowIndex).Cells(Me.msvNameDataGridViewTextBoxColumn.Name).Value.ToString <> "" Then
                                        If Not IsNothing(.Rows(e.RowIndex).Cells(Me.msvUrlDataGridViewTextBoxColumn.Name).Value) Then
                                            If .Rows(e.RowIndex).Cells(Me.msvUrlDataGridViewTextBoxColumn.Name).Value.ToString <> "" Then
                                                If Not IsNothing(.Rows(e.RowIndex).Cells(Me.msvCoordinatesDataGridViewCustomComboColumn.Name).Value) Then
                                                    If .Rows(e.RowIndex).Cells(Me.msvCoordinatesDataGridViewCustomComboColumn.Name).Value.ToString <> "" Then
                                                        If Not IsNothing(.Rows(e.RowIndex).Cells(Me.msvLayerDataGridViewCustomComboColumn.Name).Value) Then
                                                            If .Rows(e.RowIndex).Cells(Me.msvLayerDataGridViewCustomComboColumn.Name).Value.ToString <> "" Then
                                                                If Not IsNothing(.Rows(e.RowIndex).Cells(Me.msvStyleDataGridViewTextBoxColumn.Name).Value) Then
                                                                    If .Rows(e.RowIndex).Cells(Me.msvStyleDataGridViewTextBoxColumn.Name).Value.ToString <> "" Then
                                                                        If Not IsNothing(.Rows(e.RowIndex).Cells(Me.msvMatrixSetDataGridViewTextBoxColumn.Name).Value) Then
                                                                            If .Rows(e.RowIndex).Cells(Me.msvMatrixSetDataGridViewTextBoxColumn.Name).Value.ToString <> "" Then
                                                                                If Not IsNothing(.Rows(e.RowIndex).Cells(Me.msvMinZoomDataGridViewTextBoxColumn.Name).Value) Then
                                                                                    If .Rows(e.RowIndex).Cells(Me.msvMinZoomDataGridViewTextBoxColumn.Name).Value.ToString <> "" Then
                                                                                        If Not IsNothing(.Rows(e.RowIndex).Cells(Me.msvMaxZoomDataGridViewTextBoxColumn.Name).Value) Then
                                                                                            If .Rows(e.RowIndex).Cells(Me.msvMaxZoomDataGridViewTextBoxColumn.Name).Value.ToString <> "" Then
                                                                                            Else
                                                                                                Exit Sub
                                                                                            End If
                                                                                        Else
                                                                                            Exit Sub
                                                                                        End If
                                                                                    Else
                                                                                        Exit Sub
                                                                                    End If
                                                                                Else
                                                                                    Exit Sub
                                                                                End If
                                                                            Else
                                                                                Exit Sub
                                                                            End If
                                                                        Else
                                                                            Exit Sub
                                                                        End If
                                                                    Else
                                                                        Exit Sub
                                                                    End If
                                                                Else
                                                                    Exit Sub
                                                                End If
                                                            Else
                                                                Exit Sub
                                                            End If
                                                        Else
                                                            Exit Sub
                                                        End If
                                                    Else
                                                        Exit Sub
                                                    End If
                                                Else
                                                    Exit Sub
                                                End If
                                            Else
                                                Exit Sub
                                            End If
                                        Else
                                            Exit Sub
                                        End If
                                    Else
                                        Exit Sub
                                    End If
                                Else
                                    Exit Sub
                                End If
                        End Select

                        ' Any preview already open for this server is closed first, so each server
                        ' has at most one preview. The match is on the whole title "Preview
                        ' <name>", so a click on "OSM" leaves an open preview of "OSM Topo".
                        For Each a As Form In CType(frmMdi, Form).OwnedForms
                            If a.Text = My.Resources.Messages.Preview & " " & r1.Item("Name").ToString Then
                                a.Close()
                            End If
                        Next

                        ' Every server field is copied into the preview form as a string. A DBNull
                        ' column gives an empty string through ToString, so optional fields such
                        ' as HttpReferer or Attributions may arrive empty without error.
                        Dim f As New frmShowMapThumbnail
                        f.mName = r1.Item("Name").ToString
                        f.mType = r1.Item("Type").ToString
                        f.mUrl = r1.Item("Url").ToString
                        f.mServerNodes = r1.Item("ServerNodes").ToString
                        f.mHttpReferer = r1.Item("HttpReferer").ToString
                        f.mGroup = r1.Item("Group").ToString
                        f.mAttributions = r1.Item("Attributions").ToString
                        f.mVersion = r1.Item("Version").ToString
                        f.mLayer = r1.Item("Layer").ToString
                        f.mMapFormat = r1.Item("MapFormat").ToString
                        f.mProjection = r1.Item("Projection").ToString
                        f.mMatrixSet = r1.Item("MatrixSet").ToString
                        f.mStyle = r1.Item("Style").ToString
                        ' The map centre comes from the row's LongitudeRad and LatitudeRad
                        ' columns, with 0 as the third argument. A DBNull in either column makes
                        ' CType throw, and that ends the application through FatalError.
                        f.mWebMapCenterRad = New Cartography.FunctionsCoord.GeoCoordRad(CType(r1.Item("LongitudeRad"), Double), CType(r1.Item("LatitudeRad"), Double), 0)
                        ' The preview zoom is the larger of the preference previewZoom and the
                        ' row's MinZoom. With previewZoom 5, MinZoom 8 gives zoom 8, and MinZoom 3
                        ' keeps zoom 5. MaxZoom is not applied here.
                        f.mWebMapZoomNum = App.gPreferences.webMaps.previewZoom
                        If CType(r1.Item("MinZoom"), Integer) > App.gPreferences.webMaps.previewZoom Then
                            f.mWebMapZoomNum = CType(r1.Item("MinZoom"), Integer)
                        End If
                        ' The URL is replaced after the raw Url column has been copied, so the
                        ' form receives the result of SubstituteApiKey for the row's Group, not
                        ' the stored text.
                        f.mUrl = FunctionsWebMap.SubstituteApiKey(f.mUrl, f.mGroup)
                        ' The preview opens through VisualizzaForm as a floating window in
                        ' frmMdi's DockPanel1, with frmMdi passed as well. The close loop above
                        ' searches frmMdi's OwnedForms.
                        Call VisualizzaForm(f, frmMdi.DockPanel1, WeifenLuo.WinFormsUI.Docking.DockState.Float, frmMdi, False)
                    ElseIf strColumnName = Me.msvShowCapabilitiesDataGridViewButtonColumn.Name Then
                        ' Capabilities are offered only for types other than XYZ, PMTilesRaster
                        ' and PMTilesVector, and only when Url has text. Name is not checked, so a
                        ' row with an empty name still opens a capabilities window titled with the
                        ' bare prefix.
                        If IsNothing(.Rows(e.RowIndex).Cells(Me.msvTypeDataGridViewComboBoxColumn.Name).Value) Then
                            Exit Sub
                        End If
                        If .Rows(e.RowIndex).Cells(Me.msvTypeDataGridViewComboBoxColumn.Name).Value.ToString = "XYZ" Then
                            Exit Sub
                        End If
                        If .Rows(e.RowIndex).Cells(Me.msvTypeDataGridViewComboBoxColumn.Name).Value.ToString = "PMTilesRaster" Then
                            Exit Sub
                        End If
                        If .Rows(e.RowIndex).Cells(Me.msvTypeDataGridViewComboBoxColumn.Name).Value.ToString = "PMTilesVector" Then
                            Exit Sub
                        End If
                        If IsNothing(.Rows(e.RowIndex).Cells(Me.msvUrlDataGridViewTextBoxColumn.Name).Value) Then
                            Exit Sub
                        End If
                        If .Rows(e.RowIndex).Cells(Me.msvUrlDataGridViewTextBoxColumn.Name).Value.ToString = "" Then
                            Exit Sub
                        End If

                        ' As with previews, any capabilities window already showing this server's
                        ' exact title is closed first, so each server has at most one open.
                        For Each a As Form In CType(frmMdi, Form).OwnedForms
                            If a.Text = My.Resources.Messages.Capabilities & " " & r1.Item("Name").ToString Then
                                a.Close()
                            End If
                        Next

                        Dim f As New frmShowMapCapabilities
                        ' The title is set here with the same prefix-and-name pattern that the
                        ' loop above compares against, which lets a later click find and close
                        ' this window.
                        f.Text = My.Resources.Messages.Capabilities & " " & r1.Item("Name").ToString
                        ' The type comes from the clicked row's cell, while Url, Group and Version
                        ' come from r1. GetWmsWmtsCapabilitiesUrl combines them into the request
                        ' address the form loads.
                        f.mUrl = FunctionsWebMap.GetWmsWmtsCapabilitiesUrl(.Rows(e.RowIndex).Cells(Me.msvTypeDataGridViewComboBoxColumn.Name).Value.ToString,
                                                                        r1.Item("Url").ToString,
                                                                        r1.Item("Group").ToString,
                                                                        r1.Item("Version").ToString)
                        Call VisualizzaForm(f, frmMdi.DockPanel1, WeifenLuo.WinFormsUI.Docking.DockState.Float, frmMdi, False)
                    End If
                End If
            End With
        Catch ex As Exception
            ' Any exception, including a failed CType on a row value, is reported through
            ' FatalError. End then stops the whole application immediately instead of returning to
            ' the grid.
            FatalError(New ErrorMessage(ex))
            End
        End Try
    End Sub

    ''' <summary>
    ''' In choose mode, double-clicking a server row records that server's Name in mWebMapName and
    ''' closes this form. Outside choose mode the handler returns at once and double-click has no
    ''' effect.
    ''' </summary>
    Private Sub DataGridViewCellMouseDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellMouseEventArgs)
        Try
            'scelta del server
            If mChoose = False Then Exit Sub
            Dim grd As DataGridViewPlus
            grd = CType(sender, DataGridViewPlus)
            ' Double-clicks on the column header or the row header carry an index of -1. The next
            ' two lines also reject indexes past the last row or column.
            If e.RowIndex < 0 Or e.ColumnIndex < 0 Then Exit Sub
            If e.RowIndex > grd.Rows.Count - 1 Then Exit Sub
            If e.ColumnIndex > grd.Columns.Count - 1 Then Exit Sub
            ' The grid's current row is used instead of e.RowIndex. It must exist and must not be
            ' the empty new row, which has no DataRow behind it.
            If IsNothing(Me.grdMapsServers.CurrentRow) = True Then Exit Sub
            If Me.grdMapsServers.CurrentRow.Index = Me.grdMapsServers.NewRowIndex Then Exit Sub
            Dim r As DataRow
            ' The DataRow comes from the form's BindingContext for the grid's DataSource with an
            ' empty DataMember, so the name read is the one at the binding's current position.
            r = CType(CType(Me.BindingContext(Me.grdMapsServers.DataSource, ""), CurrencyManager).Current, DataRowView).Row
            mWebMapName = r.Item("Name").ToString
            ' mWebMapName keeps the chosen name after Close, and it stays unchanged if the user
            ' closes the form any other way.
            Me.Close()
        Catch ex As Exception
            FatalError(New ErrorMessage(ex))
            End
        End Try
    End Sub

    ''' <summary>
    ''' Subscribes every grid event this form handles, including the click and double-click handlers
    ''' above. AddHandler adds a new subscription on each call, so calling this twice for the same
    ''' grid would run each handler twice per event.
    ''' </summary>
    Private Sub AddHandlersDataGridView(ByVal grd As DataGridViewPlus)
        Try
            AddHandler grd.CellValidating, AddressOf DataGridViewCellValidating
            AddHandler grd.CellValidated, AddressOf DataGridViewCellValidated
            AddHandler grd.RowEnter, AddressOf DataGridViewRowEnter
            AddHandler grd.RowValidating, AddressOf DataGridViewRowValidating
            AddHandler grd.RowValidated, AddressOf DataGridViewRowValidated
            AddHandler grd.UserAddedRow, AddressOf DataGridViewUserAddedRow
            AddHandler grd.UserDeletingRow, AddressOf DataGridViewUserDeletingRow
            AddHandler grd.UserDeletedRow, AddressOf DataGridViewUserDeletedRow
            AddHandler grd.CellFormatting, AddressOf DataGridViewCellFormatting
            AddHandler grd.CellBeginEdit, AddressOf DataGridViewCellBeginEdit
            AddHandler grd.CellEndEdit, AddressOf DataGridViewCellEndEdit
            AddHandler grd.CustomComboClick, AddressOf DataGridViewCustomComboClick
            AddHandler grd.KeyDown, AddressOf DataGridViewKeyDown
            AddHandler grd.CellPainting, AddressOf DataGridViewCellPainting
            AddHandler grd.CellContentClick, AddressOf DataGridViewCellContentClick
            AddHandler grd.CellMouseDoubleClick, AddressOf DataGridViewCellMouseDoubleClick
        Catch ex As Exception
            FatalError(New ErrorMessage(ex))
            End
        End Try
    End Sub

    ''' <summary>
    ''' Rebuilds Dataset11's MapsServers table from mMapsServers and binds the grid to it again.
    ''' Earlier rows are cleared first, so repeated calls do not duplicate servers.
    ''' </summary>
    Public Sub CaricaDati()
        Try
            ' The wait cursor is reset to the default in the Finally block, whichever path the
            ' load takes.
            Me.Cursor = Cursors.WaitCursor
            ' Detaching the grid before Clear keeps it from repainting or raising row events for
            ' each removed and added row during the reload.
            Me.grdMapsServers.DataSource = Nothing
            Me.Dataset11.Clear()
            ' Turning constraints off and calling BeginLoadData lets AddMsv add rows in bulk
            ' without checking keys or notifying listeners row by row.
            Dataset11.EnforceConstraints = False
            Me.Dataset11.MapsServers.BeginLoadData()
            ' In choose mode only servers with active set are listed, further filtered by
            ' mOnlyCanSave. Outside choose mode every server in the collection is loaded, whatever
            ' its flags.
            If mChoose = True Then
                For i As Integer = 0 To mMapsServers.mapsServerCollection.Count - 1
                    Dim f As XsdMapsServers.mapsServerType = mMapsServers.mapsServerCollection.Item(i)
                    If f.active = True Then
                        ' OrElse stops at the first true test. With mOnlyCanSave False, every
                        ' active server is added. With it True, a server needs canSaved True,
                        ' unless the registration code in the preferences equals one fixed value,
                        ' in which case every active server is added.
                        If mOnlyCanSave = False OrElse f.canSaved = True OrElse App.gPreferences.registration.code = "info@vendor.example" Then
                            AddMsv(f)
                        End If
                    End If
                Next
            Else
                For i As Integer = 0 To mMapsServers.mapsServerCollection.Count - 1
                    Dim f As XsdMapsServers.mapsServerType = mMapsServers.mapsServerCollection.Item(i)
                    AddMsv(f)
                Next
            End If
            ' EndLoadData ends bulk mode. Turning constraints back on then checks all loaded rows
            ' at once, and any violation such as a duplicate key throws and ends in FatalError.
            Dataset11.MapsServers.EndLoadData()
            Dataset11.EnforceConstraints = True
            ' AcceptChanges marks every loaded row as Unchanged rather than Added, so change
            ' tracking after this point sees only the user's edits.
            Dataset11.AcceptChanges()

            ' The grid is bound to MapsServersBindingSource only after loading is complete, so it
            ' sees the whole list in one pass.
            Me.grdMapsServers.DataSource = MapsServersBindingSource
            If mChoose = False Then
                ' Outside choose mode, each grid row, including the new-row placeholder if the
                ' grid shows one, is passed to SetRowReadOnly after binding, because grid rows
                ' exist only once DataSource is set.
                For Each r As DataGridViewRow In CType(Me.grdMapsServers.Rows, DataGridViewRowCollection)
                    SetRowReadOnly(r)
                Next
            End If

            ' The first row's Name cell is made current only when a server row exists: Rows(0) would
            ' throw on an empty grid, and the grid's empty new row is no server.
            If Me.grdMapsServers.RowCount > 0 AndAlso Not Me.grdMapsServers.Rows(0).IsNewRow Then
                Me.grdMapsServers.CurrentCell = Me.grdMapsServers.Rows(0).Cells(Me.msvNameDataGridViewTextBoxColumn.Name)
            End If
            ' Focus goes to the grid so keyboard input acts on it right away, whether or not a
            ' current cell was set above.
            Me.grdMapsServers.Focus()
        Catch ex As Exception
            FatalError(New ErrorMessage(ex))
            End
        Finally
            Me.Cursor = Cursors.Default
        End Try

    End Sub

End Class
