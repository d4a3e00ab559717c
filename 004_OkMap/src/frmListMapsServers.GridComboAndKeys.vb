' Handles clicks on the custom combo cells of the map-server grid and the Delete key on that grid.
' A click in the layer column validates the current row, builds a capabilities URL from its type,
' URL, group and version, downloads the XML with the proxy preferences, parses it as WMS or WMTS,
' and opens a modal layer picker seeded from the row. The chosen layers are written back, and for
' WMTS the matching layer also refills the map format, style and tile matrix set cells. A click in
' the coordinates column opens a coordinate picker and writes back radian longitude and latitude
' plus a formatted display string. Exceptions not handled locally end both handlers through
' App.FatalError followed by End.
Imports System.Xml
Imports Cartography
Imports Cartography.Functions
Imports Cartography.FunctionsCoord
Imports WinForm

Partial Friend Class frmListMapsServers
    Inherits WeifenLuo.WinFormsUI.Docking.DockContent

    ''' <summary>
    ''' Acts only when the sender is grdMapsServers, then branches on the name of the clicked
    ''' column. Row fields are read through both e.RowIndex and grdMapsServers.CurrentRow, so the
    ''' two are expected to point at the same row.
    ''' </summary>
    Private Sub DataGridViewCustomComboClick(sender As Object, e As DataGridViewCellEventArgs)
        Try
            Dim mGrid As DataGridViewPlus
            mGrid = CType(sender, DataGridViewPlus)
            ' Grids are compared by Name, not by reference, so any other grid wired to this
            ' handler is ignored.
            If mGrid.Name = grdMapsServers.Name Then
                Dim mColumnName As String
                mColumnName = mGrid.Columns(e.ColumnIndex).Name
                Select Case mColumnName
                    Case msvLayerDataGridViewCustomComboColumn.Name
                        ' A DBNull custom flag counts as checked and lets the click go on; only an
                        ' explicit False stops it before anything else is examined.
                        If Not (IsDBNull(mGrid.CurrentRow.Cells(msvCustomDataGridViewCheckBoxColumn.Name).Value)) Then
                            If Not CBool(mGrid.CurrentRow.Cells(msvCustomDataGridViewCheckBoxColumn.Name).Value) Then
                                Exit Sub
                            End If
                        End If
                        ' An unset type ends the click, and so do XYZ, PMTilesRaster and
                        ' PMTilesVector. Only WMS and WMTS match a case in the Select below; any
                        ' other type still downloads and parses nothing and opens no dialog.
                        If IsDBNull(grdMapsServers.CurrentRow.Cells(msvTypeDataGridViewComboBoxColumn.Name).Value) Then
                            Exit Sub
                        End If
                        If grdMapsServers.CurrentRow.Cells(msvTypeDataGridViewComboBoxColumn.Name).Value.ToString() = "XYZ" Then
                            Exit Sub
                        End If
                        If grdMapsServers.CurrentRow.Cells(msvTypeDataGridViewComboBoxColumn.Name).Value.ToString() = "PMTilesRaster" Then
                            Exit Sub
                        End If
                        If grdMapsServers.CurrentRow.Cells(msvTypeDataGridViewComboBoxColumn.Name).Value.ToString() = "PMTilesVector" Then
                            Exit Sub
                        End If
                        ' Required fields are checked in this order and the first empty one sets
                        ' the row's ErrorText and stops, so only one message shows at a time: with
                        ' both name and URL empty, only FieldNameRequired appears. A DBNull cell
                        ' gives an empty string from ToString and so counts as empty.
                        If String.IsNullOrEmpty(mGrid.Rows(e.RowIndex).Cells(msvNameDataGridViewTextBoxColumn.Name).Value.ToString) Then
                            mGrid.Rows(e.RowIndex).ErrorText = My.Resources.Messages.FieldNameRequired
                            Exit Sub
                        End If
                        If String.IsNullOrEmpty(mGrid.Rows(e.RowIndex).Cells(msvGroupDataGridViewTextBoxColumn.Name).Value.ToString) Then
                            mGrid.Rows(e.RowIndex).ErrorText = My.Resources.Messages.FieldGroupRequired
                            Exit Sub
                        End If
                        If String.IsNullOrEmpty(mGrid.Rows(e.RowIndex).Cells(msvUrlDataGridViewTextBoxColumn.Name).Value.ToString) Then
                            mGrid.Rows(e.RowIndex).ErrorText = My.Resources.Messages.FieldUrlRequired
                            Exit Sub
                        End If
                        If String.IsNullOrEmpty(mGrid.Rows(e.RowIndex).Cells(msvVersionDataGridViewTextBoxColumn.Name).Value.ToString) Then
                            mGrid.Rows(e.RowIndex).ErrorText = My.Resources.Messages.FieldVersionRequired
                            Exit Sub
                        End If
                        ' Longitude and latitude share the same FieldCoordRequired message.
                        If String.IsNullOrEmpty(mGrid.Rows(e.RowIndex).Cells(msvLongitudeRadDataGridViewTextBoxColumn.Name).Value.ToString) Then
                            mGrid.Rows(e.RowIndex).ErrorText = My.Resources.Messages.FieldCoordRequired
                            Exit Sub
                        End If
                        If String.IsNullOrEmpty(mGrid.Rows(e.RowIndex).Cells(msvLatitudeRadDataGridViewTextBoxColumn.Name).Value.ToString) Then
                            mGrid.Rows(e.RowIndex).ErrorText = My.Resources.Messages.FieldCoordRequired
                            Exit Sub
                        End If
                        Dim mUrl As String
                        ' The raw URL is first cleaned for the server type, and the cleaned URL is
                        ' then turned into a capabilities request using the row's group and
                        ' version.
                        mUrl = FunctionsWebMap.ClearWmsWmtsUrl(grdMapsServers.CurrentRow.Cells(msvTypeDataGridViewComboBoxColumn.Name).Value.ToString, mGrid.Rows(e.RowIndex).Cells(msvUrlDataGridViewTextBoxColumn.Name).Value.ToString)
                        mUrl = FunctionsWebMap.GetWmsWmtsCapabilitiesUrl(grdMapsServers.CurrentRow.Cells(msvTypeDataGridViewComboBoxColumn.Name).Value.ToString, mUrl, mGrid.Rows(e.RowIndex).Cells(msvGroupDataGridViewTextBoxColumn.Name).Value.ToString, mGrid.Rows(e.RowIndex).Cells(msvVersionDataGridViewTextBoxColumn.Name).Value.ToString)
                        Dim mXml As XmlDocument = Nothing
                        Try
                            ' The client is built for each click from the proxy host, port and
                            ' credentials in preferences. A download failure shows its message in
                            ' a box and leaves the row unchanged instead of reaching the fatal
                            ' handler.
                            Dim mDownload As New HttpClient(App.gPreferences.proxy.host, App.gPreferences.proxy.port, App.gPreferences.proxy.userName, App.gPreferences.proxy.password, 30000, "", "", "", "", "")
                            mXml = mDownload.GetPageXml(mUrl)
                        Catch ex As Exception
                            MessageBox.Show(ex.Message, Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
                            Exit Sub
                        End Try
                        ' The same downloaded XML is parsed by a type-specific parser, and each
                        ' case opens its own picker form.
                        Select Case grdMapsServers.CurrentRow.Cells(msvTypeDataGridViewComboBoxColumn.Name).Value.ToString
                            Case "WMS"
                                Dim mCap As FunctionsWebMap.WmsCapabilitiesType = Nothing
                                Try
                                    ' A parse failure is reported and ends the click, so the
                                    ' picker never opens without capabilities.
                                    mCap = FunctionsWebMap.ParseWmsCapabilities(mXml)
                                Catch ex As Exception
                                    MessageBox.Show(ex.Message, Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
                                    Exit Sub
                                End Try
                                ' The picker gets copies of the row's text fields, and Using
                                ' disposes it once the modal dialog has closed.
                                Using mLay As New frmListWmsLayers()
                                mLay.mName = mGrid.Rows(e.RowIndex).Cells(msvNameDataGridViewTextBoxColumn.Name).Value.ToString
                                mLay.mType = mGrid.Rows(e.RowIndex).Cells(msvTypeDataGridViewComboBoxColumn.Name).Value.ToString
                                mLay.mUrl = mGrid.Rows(e.RowIndex).Cells(msvUrlDataGridViewTextBoxColumn.Name).Value.ToString
                                mLay.mServerNodes = mGrid.Rows(e.RowIndex).Cells(msvServerNodesDataGridViewTextBoxColumn.Name).Value.ToString
                                mLay.mHttpReferer = mGrid.Rows(e.RowIndex).Cells(msvHttpRefererDataGridViewTextBoxColumn.Name).Value.ToString
                                mLay.mGroup = mGrid.Rows(e.RowIndex).Cells(msvGroupDataGridViewTextBoxColumn.Name).Value.ToString
                                mLay.mAttributions = mGrid.Rows(e.RowIndex).Cells(msvAttributionsDataGridViewTextBoxColumn.Name).Value.ToString
                                mLay.mVersion = mGrid.Rows(e.RowIndex).Cells(msvVersionDataGridViewTextBoxColumn.Name).Value.ToString
                                mLay.mMapFormat = mGrid.Rows(e.RowIndex).Cells(msvMapFormatDataGridViewTextBoxColumn.Name).Value.ToString
                                mLay.mProjection = mGrid.Rows(e.RowIndex).Cells(msvProjectionDataGridViewTextBoxColumn.Name).Value.ToString
                                ' The preview centre comes from the radian columns, with 0 as the
                                ' third argument.
                                mLay.mWebMapCenterRad = New GeoCoordRad(CDbl(mGrid.Rows(e.RowIndex).Cells(msvLongitudeRadDataGridViewTextBoxColumn.Name).Value), CDbl(mGrid.Rows(e.RowIndex).Cells(msvLatitudeRadDataGridViewTextBoxColumn.Name).Value), 0)
                                ' The preview zoom is the preference value, raised to the row's
                                ' minimum zoom when that is higher. With a preference of 5 and a
                                ' min zoom of 8 the picker opens at 8; with a min zoom of 3 it
                                ' stays at 5; an empty min zoom keeps 5.
                                mLay.mWebMapZoomNum = App.gPreferences.webMaps.previewZoom
                                If Not (String.IsNullOrEmpty(mGrid.Rows(e.RowIndex).Cells(msvMinZoomDataGridViewTextBoxColumn.Name).Value.ToString)) Then
                                    If CInt(mGrid.Rows(e.RowIndex).Cells(msvMinZoomDataGridViewTextBoxColumn.Name).Value) > App.gPreferences.webMaps.previewZoom Then
                                        mLay.mWebMapZoomNum = CInt(mGrid.Rows(e.RowIndex).Cells(msvMinZoomDataGridViewTextBoxColumn.Name).Value)
                                    End If
                                End If
                                mLay.mWmsCapabilities = mCap
                                ' The current layer string is handed to the picker and read back
                                ' from the same field after the dialog closes.
                                mLay.mLayers = mGrid.Rows(e.RowIndex).Cells(msvLayerDataGridViewCustomComboColumn.Name).Value.ToString
                                ' API key substitution is applied only to the URL given to the
                                ' picker; the grid's URL cell keeps its original text.
                                mLay.mUrl = FunctionsWebMap.SubstituteApiKey(mLay.mUrl, mLay.mGroup)
                                mLay.ShowDialog()
                                ' The picker's mLayers value is written back whatever way the
                                ' dialog was closed.
                                mGrid.Rows(e.RowIndex).Cells(msvLayerDataGridViewCustomComboColumn.Name).Value = mLay.mLayers
                                End Using
                            Case "WMTS"
                                Dim mCap As FunctionsWebMap.WmtsCapabilitiesType = Nothing
                                Try
                                    mCap = FunctionsWebMap.ParseWmtsCapabilities(mXml)
                                Catch ex As Exception
                                    MessageBox.Show(ex.Message, Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
                                    Exit Sub
                                End Try
                                Using mLay As New frmListWmtsLayers()
                                mLay.mName = mGrid.Rows(e.RowIndex).Cells(msvNameDataGridViewTextBoxColumn.Name).Value.ToString
                                mLay.mType = mGrid.Rows(e.RowIndex).Cells(msvTypeDataGridViewComboBoxColumn.Name).Value.ToString
                                mLay.mUrl = mGrid.Rows(e.RowIndex).Cells(msvUrlDataGridViewTextBoxColumn.Name).Value.ToString
                                mLay.mServerNodes = mGrid.Rows(e.RowIndex).Cells(msvServerNodesDataGridViewTextBoxColumn.Name).Value.ToString
                                mLay.mHttpReferer = mGrid.Rows(e.RowIndex).Cells(msvHttpRefererDataGridViewTextBoxColumn.Name).Value.ToString
                                mLay.mGroup = mGrid.Rows(e.RowIndex).Cells(msvGroupDataGridViewTextBoxColumn.Name).Value.ToString
                                mLay.mAttributions = mGrid.Rows(e.RowIndex).Cells(msvAttributionsDataGridViewTextBoxColumn.Name).Value.ToString
                                mLay.mVersion = mGrid.Rows(e.RowIndex).Cells(msvVersionDataGridViewTextBoxColumn.Name).Value.ToString
                                mLay.mProjection = mGrid.Rows(e.RowIndex).Cells(msvProjectionDataGridViewTextBoxColumn.Name).Value.ToString
                                mLay.mWebMapCenterRad = New GeoCoordRad(CDbl(mGrid.Rows(e.RowIndex).Cells(msvLongitudeRadDataGridViewTextBoxColumn.Name).Value), CDbl(mGrid.Rows(e.RowIndex).Cells(msvLatitudeRadDataGridViewTextBoxColumn.Name).Value), 0)
                                mLay.mWebMapZoomNum = App.gPreferences.webMaps.previewZoom
                                If Not (String.IsNullOrEmpty(mGrid.Rows(e.RowIndex).Cells(msvMinZoomDataGridViewTextBoxColumn.Name).Value.ToString)) Then
                                    If CInt(mGrid.Rows(e.RowIndex).Cells(msvMinZoomDataGridViewTextBoxColumn.Name).Value) > App.gPreferences.webMaps.previewZoom Then
                                        mLay.mWebMapZoomNum = CInt(mGrid.Rows(e.RowIndex).Cells(msvMinZoomDataGridViewTextBoxColumn.Name).Value)
                                    End If
                                End If
                                mLay.mWmtsCapabilities = mCap
                                mLay.mLayers = mGrid.Rows(e.RowIndex).Cells(msvLayerDataGridViewCustomComboColumn.Name).Value.ToString
                                mLay.mUrl = FunctionsWebMap.SubstituteApiKey(mLay.mUrl, mLay.mGroup)
                                mLay.ShowDialog()
                                ' The layer cell is cleared first. If the picker returns Nothing,
                                ' an empty string, or a name GetLayer cannot find, the cell stays
                                ' empty and the format, style and matrix set cells keep their
                                ' earlier values.
                                mGrid.Rows(e.RowIndex).Cells(msvLayerDataGridViewCustomComboColumn.Name).Value = ""
                                If IsNothing(mLay.mLayers) Then
                                    Exit Sub
                                End If
                                If mLay.mLayers = "" Then
                                    Exit Sub
                                End If
                                Dim mLayer As FunctionsWebMap.WmtsLayerType
                                ' The selection is looked up in the parsed capabilities so its
                                ' formats, style and tile matrix sets can fill the other columns.
                                mLayer = mCap.GetLayer(mLay.mLayers)
                                If IsNothing(mLayer) Then
                                    Exit Sub
                                End If
                                mGrid.Rows(e.RowIndex).Cells(msvLayerDataGridViewCustomComboColumn.Name).Value = mLay.mLayers
                                ' Each derived cell is cleared before it is filled, so a value
                                ' left from the previously chosen layer is dropped when the new
                                ' layer lacks that item.
                                grdMapsServers.CurrentRow.Cells(msvMapFormatDataGridViewTextBoxColumn.Name).Value = ""
                                If Not (IsNothing(mLayer.MapOutputFormats)) AndAlso (mLayer.MapOutputFormats.Count > 0) Then
                                    ' GetBestImageFormat picks one entry from the layer's output
                                    ' formats.
                                    grdMapsServers.CurrentRow.Cells(msvMapFormatDataGridViewTextBoxColumn.Name).Value = FunctionsWebMap.GetBestImageFormat(mLayer.MapOutputFormats)
                                End If
                                grdMapsServers.CurrentRow.Cells(msvStyleDataGridViewTextBoxColumn.Name).Value = ""
                                If Not (IsNothing(mLayer.StyleIdentifier)) AndAlso Not (mLayer.StyleIdentifier = "") Then
                                    grdMapsServers.CurrentRow.Cells(msvStyleDataGridViewTextBoxColumn.Name).Value = mLayer.StyleIdentifier
                                End If
                                grdMapsServers.CurrentRow.Cells(msvMatrixSetDataGridViewTextBoxColumn.Name).Value = ""
                                If Not (IsNothing(mLayer.TileMatrixSets)) AndAlso (mLayer.TileMatrixSets.Count > 0) Then
                                    ' GetBestTileMatrixSet likewise reduces the layer's matrix
                                    ' sets to the one value stored in the row.
                                    grdMapsServers.CurrentRow.Cells(msvMatrixSetDataGridViewTextBoxColumn.Name).Value = FunctionsWebMap.GetBestTileMatrixSet(mLayer.TileMatrixSets)
                                End If
                                End Using
                        End Select

                    ' The coordinates column needs none of the layer column's checks and works for
                    ' any server type.
                    Case msvCoordinatesDataGridViewCustomComboColumn.Name
                        Using mFrmCoord As New frmSelectCoord()
                        ' The picker gets the reference datum plus the form's metric datum and
                        ' projection, which are used again below to format the display string.
                        mFrmCoord.mDatumRif = gGpxDatum
                        mFrmCoord.mDatumMet = mDatumMet
                        mFrmCoord.mProjectionMet = mProjectionMet
                        ' Double.MinValue marks a missing coordinate in both directions: it is
                        ' sent when either radian cell is DBNull.
                        If IsDBNull(mGrid.Item(msvLongitudeRadDataGridViewTextBoxColumn.Name, e.RowIndex).Value) Or IsDBNull(mGrid.Item(msvLatitudeRadDataGridViewTextBoxColumn.Name, e.RowIndex).Value) Then
                            mFrmCoord.mLongitudeRad = Double.MinValue
                            mFrmCoord.mLatitudeRad = Double.MinValue
                        Else
                            mFrmCoord.mLongitudeRad = CDbl(mGrid.Item(msvLongitudeRadDataGridViewTextBoxColumn.Name, e.RowIndex).Value)
                            mFrmCoord.mLatitudeRad = CDbl(mGrid.Item(msvLatitudeRadDataGridViewTextBoxColumn.Name, e.RowIndex).Value)
                        End If
                        mFrmCoord.ShowDialog()
                        ' The row is updated only when the picker returns both coordinates
                        ' different from Double.MinValue; if either is still the sentinel, all
                        ' three cells keep their values.
                        If Not (mFrmCoord.mLongitudeRad = Double.MinValue) And Not (mFrmCoord.mLatitudeRad = Double.MinValue) Then
                            mGrid.Item(msvLongitudeRadDataGridViewTextBoxColumn.Name, e.RowIndex).Value = mFrmCoord.mLongitudeRad
                            mGrid.Item(msvLatitudeRadDataGridViewTextBoxColumn.Name, e.RowIndex).Value = mFrmCoord.mLatitudeRad
                            ' The display text is built from degrees converted with RadToDeg,
                            ' using the preference flags and decimal counts for each unit and two
                            ' spaces as the separator.
                            mGrid.Item(msvCoordinatesDataGridViewCustomComboColumn.Name, e.RowIndex).Value = GetCoordString(App.gPreferences.general.viewDegree, RadToDeg(mFrmCoord.mLongitudeRad), RadToDeg(mFrmCoord.mLatitudeRad), gGpxDatum, mDatumMet, mProjectionMet, App.gPreferences.general.viewDecimalDeg, App.gPreferences.general.viewDecimalMin, App.gPreferences.general.viewDecimalSec, App.gPreferences.general.viewDecimalRad, App.gPreferences.general.viewDecimalMet, "  ")
                            ' RefreshEdit makes a cell that is in edit mode show the newly written
                            ' values.
                            mGrid.RefreshEdit()
                        End If
                        End Using
                End Select
            End If
        Catch ex As Exception
            ' Any unexpected exception is treated as fatal: it is reported through App.FatalError
            ' and End then terminates the application.
            App.FatalError(New WinForm.ErrorMessage(ex))
            End
        End Try
    End Sub

    ''' <summary>
    ''' Runs on every key press but does work only for Delete on grdMapsServers, before the grid
    ''' removes the selected rows itself.
    ''' </summary>
    Private Sub DataGridViewKeyDown(sender As Object, e As KeyEventArgs)
        Try
            Dim mGrid As DataGridViewPlus
            mGrid = CType(sender, DataGridViewPlus)
            If e.KeyCode = Keys.Delete Then
                If mGrid.Name = grdMapsServers.Name Then
                    ' Mono's grid deletes the selected rows on Delete without UserDeletingRow: each
                    ' goes through it here, and a row it refuses is taken out of the selection.
                    For Each lRow As DataGridViewRow In mGrid.SelectedRows.Cast(Of DataGridViewRow)().ToList()
                        ' The selection is copied with ToList first, because clearing Selected
                        ' inside the loop changes SelectedRows while it is being enumerated.
                        Dim lArgs As New DataGridViewRowCancelEventArgs(lRow)
                        ' The row goes through the same DataGridViewUserDeletingRow handler a
                        ' normal user delete raises, with a fresh cancel argument for each row.
                        DataGridViewUserDeletingRow(mGrid, lArgs)
                        If lArgs.Cancel Then lRow.Selected = False
                    Next
                    Dim mColumnName As String
                    mColumnName = mGrid.Columns(mGrid.CurrentCell.ColumnIndex).Name
                    Select Case mColumnName
                    End Select
                End If
            End If
        Catch ex As Exception
            ' Exceptions here are fatal in the same way as in the click handler.
            App.FatalError(New WinForm.ErrorMessage(ex))
            End
        End Try
    End Sub

End Class
