' Handles the button clicks and grid validation for the form that edits a list of map servers,
' which are held in Dataset11 and shown in grdMapsServers. Cancel and Refresh guard unsaved
' changes in Dataset11 with a Yes/No prompt before closing the form or reloading through
' CaricaDati, while Apply runs form validation first and then calls SalvaDati. While a grid row is
' edited, the cell-validating handler checks a new URL by fetching and parsing the service's
' capabilities document, and checks the zoom bounds. On failure it cancels the edit and sets a row
' error. Once a URL has been accepted, the cell-validated handler normalises it and refills the
' dependent columns from a second capabilities request. Any unexpected exception in these handlers
' goes to App.FatalError, and the End statement after it terminates the whole application, not
' just this form.
Imports System.Windows.Forms
Imports System.Xml
Imports Cartography
Imports Microsoft.Web.WebView2.Core
Imports WinForm
Imports Microsoft.Web.WebView2.WinForms

''' <summary>
''' Form list of known WMS TMS and WMTS services
''' http://geodati.fmach.it/pub/rt.table.html
''' </summary>
''' <remarks></remarks>
Partial Friend Class frmListMapsServers
    Inherits WeifenLuo.WinFormsUI.Docking.DockContent

    ''' <summary>
    ''' Closes the form, but if the dataset holds unsaved edits the user must confirm first. The
    ''' default button is No, so pressing Enter at the prompt keeps the form open with its edits.
    ''' </summary>
    Private Sub cmdCancel_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmdCancel.Click
        Try
            If Dataset11.HasChanges Then
                If MessageBox.Show(My.Resources.Messages.DataModifiedContinue, Me.Text, MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = System.Windows.Forms.DialogResult.No Then
                    Exit Sub
                End If
            End If
            Me.Close()
        Catch ex As Exception
            App.FatalError(New ErrorMessage(ex))
            End
        End Try
    End Sub

    Private Sub cmdApply_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmdApply.Click
        Try
            ' Me.Validate runs the pending validation of the focused control, so a grid cell still
            ' being edited goes through DataGridViewCellValidating before anything is saved. A
            ' False result, such as a cancelled cell edit, skips SalvaDati.
            If Not Me.Validate Then
                Exit Sub
            End If
            SalvaDati()
        Catch ex As Exception
            App.FatalError(New ErrorMessage(ex))
            End
        End Try
    End Sub

    ''' <summary>
    ''' Reloads the data through CaricaDati. Unsaved edits are discarded only after the same
    ''' confirmation that Cancel uses.
    ''' </summary>
    Private Sub cmdRefresh_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmdRefresh.Click
        Try
            If Dataset11.HasChanges Then
                If MessageBox.Show(My.Resources.Messages.DataModifiedContinue, Me.Text, MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = System.Windows.Forms.DialogResult.No Then
                    Exit Sub
                End If
            End If
            CaricaDati()
        Catch ex As Exception
            App.FatalError(New ErrorMessage(ex))
            End
        End Try
    End Sub

    ''' <summary>
    ''' Not wired with Handles, so it must be attached at run time to grids of type
    ''' DataGridViewPlus. The sender cast fails for any other control, and that failure reaches the
    ''' fatal-error path.
    ''' </summary>
    Private Sub DataGridViewCellValidating(ByVal sender As Object, ByVal e As DataGridViewCellValidatingEventArgs)
        Try
            Dim cntrl As DataGridViewPlus = CType(sender, DataGridViewPlus)
            ' The row error is cleared first, so a message left by an earlier failed attempt
            ' disappears once the value passes or is left unchanged.
            cntrl.Rows(e.RowIndex).ErrorText = String.Empty
            ' Three early exits keep network checks away from edits that need none: a row that is
            ' not dirty, text equal to the stored value, and empty text. Clearing a cell is
            ' therefore accepted without any check.
            If Not cntrl.IsCurrentRowDirty Then Exit Sub
            If Not IsNothing(cntrl.Rows(e.RowIndex).Cells(e.ColumnIndex).Value) AndAlso e.FormattedValue.ToString = cntrl.Rows(e.RowIndex).Cells(e.ColumnIndex).Value.ToString Then Exit Sub
            If String.IsNullOrEmpty(e.FormattedValue.ToString) Then Exit Sub
            If cntrl.Name = grdMapsServers.Name Then
                Dim sColName As String = cntrl.Columns(e.ColumnIndex).Name
                Select Case sColName
                    Case msvUrlDataGridViewTextBoxColumn.Name
                        If e.FormattedValue.ToString <> "" Then
                            Try
                                ' Building a Uri only tests that the text parses as an absolute
                                ' URI. The exception message becomes the row error, and e.Cancel
                                ' keeps the user in the cell until the value is corrected or the
                                ' edit is abandoned.
                                Dim oUri As New Uri(e.FormattedValue.ToString())
                            Catch ex As Exception
                                cntrl.Rows(e.RowIndex).ErrorText = ex.Message
                                e.Cancel = True
                                Exit Sub
                            End Try

                            ' Only rows whose type cell reads WMS or WMTS get a live check. Any
                            ' other type value matches no case, so the URL is accepted as typed.
                            Select Case cntrl.Rows(e.RowIndex).Cells(msvTypeDataGridViewComboBoxColumn.Name).Value.ToString
                                Case "WMS"
                                    ' The typed URL is first passed through ClearWmsWmtsUrl and
                                    ' then turned into a capabilities request that uses the row's
                                    ' type, group and version cells. Those cells therefore shape
                                    ' the request being tested.
                                    Dim seURLGetCapabilities As String = FunctionsWebMap.ClearWmsWmtsUrl(cntrl.Rows(e.RowIndex).Cells(msvTypeDataGridViewComboBoxColumn.Name).Value.ToString, e.FormattedValue.ToString())
                                    seURLGetCapabilities = FunctionsWebMap.GetWmsWmtsCapabilitiesUrl(cntrl.Rows(e.RowIndex).Cells(msvTypeDataGridViewComboBoxColumn.Name).Value.ToString, seURLGetCapabilities, cntrl.Rows(e.RowIndex).Cells(msvGroupDataGridViewTextBoxColumn.Name).Value.ToString, cntrl.Rows(e.RowIndex).Cells(msvVersionDataGridViewTextBoxColumn.Name).Value.ToString)

                                    Dim doc As XmlDocument = Nothing
                                    Try
                                        ' The request goes through the proxy host, port and
                                        ' credentials in App.gPreferences, with 30000 as the
                                        ' timeout argument, and it runs on the UI thread while the
                                        ' cell is validated. Any download error becomes the row
                                        ' error and cancels the edit.
                                        doc = New Cartography.HttpClient(App.gPreferences.proxy.host, App.gPreferences.proxy.port, App.gPreferences.proxy.userName, App.gPreferences.proxy.password, 30000, "", "", "", "", "").GetPageXml(seURLGetCapabilities)
                                    Catch ex As Exception
                                        cntrl.Rows(e.RowIndex).ErrorText = ex.Message
                                        e.Cancel = True
                                        Exit Sub
                                    End Try

                                    Try
                                        ' The parsed result is not kept. Parsing serves only as a
                                        ' test that the response is a readable WMS capabilities
                                        ' document, and a parse exception rejects the URL.
                                        Dim oInfoService As FunctionsWebMap.WmsCapabilitiesType = FunctionsWebMap.ParseWmsCapabilities(doc)
                                    Catch ex As Exception
                                        cntrl.Rows(e.RowIndex).ErrorText = ex.Message
                                        e.Cancel = True
                                        Exit Sub
                                    End Try

                                ' WMTS runs the same clean, build, fetch and parse sequence, but
                                ' parses the response with ParseWmtsCapabilities.
                                Case "WMTS"
                                    Dim seURLGetCapabilities As String = FunctionsWebMap.ClearWmsWmtsUrl(cntrl.Rows(e.RowIndex).Cells(msvTypeDataGridViewComboBoxColumn.Name).Value.ToString, e.FormattedValue.ToString())
                                    seURLGetCapabilities = FunctionsWebMap.GetWmsWmtsCapabilitiesUrl(cntrl.Rows(e.RowIndex).Cells(msvTypeDataGridViewComboBoxColumn.Name).Value.ToString, seURLGetCapabilities, cntrl.Rows(e.RowIndex).Cells(msvGroupDataGridViewTextBoxColumn.Name).Value.ToString, cntrl.Rows(e.RowIndex).Cells(msvVersionDataGridViewTextBoxColumn.Name).Value.ToString)

                                    Dim doc As XmlDocument = Nothing
                                    Try
                                        doc = New Cartography.HttpClient(App.gPreferences.proxy.host, App.gPreferences.proxy.port, App.gPreferences.proxy.userName, App.gPreferences.proxy.password, 30000, "", "", "", "", "").GetPageXml(seURLGetCapabilities)
                                    Catch ex As Exception
                                        cntrl.Rows(e.RowIndex).ErrorText = ex.Message
                                        e.Cancel = True
                                        Exit Sub
                                    End Try

                                    Try
                                        Dim oInfoService As FunctionsWebMap.WmtsCapabilitiesType = FunctionsWebMap.ParseWmtsCapabilities(doc)
                                    Catch ex As Exception
                                        cntrl.Rows(e.RowIndex).ErrorText = ex.Message
                                        e.Cancel = True
                                        Exit Sub
                                    End Try
                            End Select
                        End If
                    ' Min and max zoom share one rule: the text must be a whole number from 4 to
                    ' 20 inclusive. For example, "12.5" fails TryParse and shows MustNumeric, "3"
                    ' parses but fails the range check, and "20" passes.
                    Case msvMinZoomDataGridViewTextBoxColumn.Name, msvMaxZoomDataGridViewTextBoxColumn.Name
                        Dim sVal As String = e.FormattedValue.ToString
                        Dim k As Integer = Nothing
                        If Not Integer.TryParse(sVal, k) Then
                            cntrl.Rows(e.RowIndex).ErrorText = My.Resources.Messages.MustNumeric
                            e.Cancel = True
                            Exit Sub
                        End If
                        If CInt(e.FormattedValue.ToString) < 4 Or CInt(e.FormattedValue.ToString) > 20 Then
                            ' The {0} and {1} placeholders in the RanValid message are replaced
                            ' with the bounds, so the message names 4 and 20.
                            cntrl.Rows(e.RowIndex).ErrorText = My.Resources.Messages.RanValid.Replace("{0}", "4").Replace("{1}", "20")
                            e.Cancel = True
                        End If
                End Select
            End If

        Catch ex As Exception
            App.FatalError(New ErrorMessage(ex))
            End
        End Try
    End Sub

    ''' <summary>
    ''' Runs after a cell value has passed validation and been committed. Here failures are only
    ''' reported to the user, because there is no edit left to cancel.
    ''' </summary>
    Private Sub DataGridViewCellValidated(ByVal sender As Object, ByVal e As DataGridViewCellEventArgs)
        Try
            Dim cntrl As DataGridViewPlus = CType(sender, DataGridViewPlus)
            If cntrl.Name = grdMapsServers.Name Then
                ' Only URL edits are handled. Rows whose custom flag is explicitly False are left
                ' untouched, while a DBNull flag counts as custom and is processed.
                If cntrl.Columns(e.ColumnIndex).Name = msvUrlDataGridViewTextBoxColumn.Name Then
                    'edited a custom layer/map?
                    If Not IsDBNull(cntrl.CurrentRow.Cells(msvCustomDataGridViewCheckBoxColumn.Name).Value) AndAlso Not CBool(cntrl.CurrentRow.Cells(msvCustomDataGridViewCheckBoxColumn.Name).Value) Then Exit Sub

                    ' The API-key flag follows the URL text. It is set when the URL contains the
                    ' "{apikey}" placeholder in any letter case, so a URL ending in
                    ' "?key={ApiKey}" sets it, and removing the placeholder clears it again.
                    If Not IsDBNull(grdMapsServers.CurrentRow.Cells(msvUrlDataGridViewTextBoxColumn.Name).Value) AndAlso grdMapsServers.CurrentRow.Cells(msvUrlDataGridViewTextBoxColumn.Name).Value.ToString <> "" AndAlso grdMapsServers.CurrentRow.Cells(msvUrlDataGridViewTextBoxColumn.Name).Value.ToString.ToLower.Contains("{apikey}") Then
                        grdMapsServers.CurrentRow.Cells(msvApiKeyRequiredDataGridViewCheckBoxColumn.Name).Value = True
                    Else
                        grdMapsServers.CurrentRow.Cells(msvApiKeyRequiredDataGridViewCheckBoxColumn.Name).Value = False
                    End If

                    ' A new URL makes the old layer, style and matrix-set choices meaningless, so
                    ' these cells are blanked on every URL change, whatever the service type.
                    grdMapsServers.CurrentRow.Cells(msvLayerDataGridViewCustomComboColumn.Name).Value = ""
                    grdMapsServers.CurrentRow.Cells(msvStyleDataGridViewTextBoxColumn.Name).Value = ""
                    grdMapsServers.CurrentRow.Cells(msvMatrixSetDataGridViewTextBoxColumn.Name).Value = ""
                    ' The capabilities lookup needs both a non-empty URL and a type value; without
                    ' either, only the flag and the blanked cells above change.
                    If Not IsDBNull(grdMapsServers.CurrentRow.Cells(msvUrlDataGridViewTextBoxColumn.Name).Value) AndAlso grdMapsServers.CurrentRow.Cells(msvUrlDataGridViewTextBoxColumn.Name).Value.ToString <> "" AndAlso Not IsDBNull(grdMapsServers.CurrentRow.Cells(msvTypeDataGridViewComboBoxColumn.Name).Value) Then
                        Select Case grdMapsServers.CurrentRow.Cells(msvTypeDataGridViewComboBoxColumn.Name).Value.ToString
                            Case "WMS" : 'SERVICE=wms&REQUEST=getcapabilities
                                ' The URL cell is overwritten with the cleaned form, so the stored
                                ' value is what ClearWmsWmtsUrl returns rather than the raw typed
                                ' text. The capabilities URL is then built from that cleaned
                                ' value, with the version cell still holding its old content.
                                cntrl.Rows(e.RowIndex).Cells(msvUrlDataGridViewTextBoxColumn.Name).Value = FunctionsWebMap.ClearWmsWmtsUrl(grdMapsServers.CurrentRow.Cells(msvTypeDataGridViewComboBoxColumn.Name).Value.ToString, cntrl.Rows(e.RowIndex).Cells(msvUrlDataGridViewTextBoxColumn.Name).Value.ToString)
                                Dim seURLGetCapabilities As String = FunctionsWebMap.GetWmsWmtsCapabilitiesUrl(grdMapsServers.CurrentRow.Cells(msvTypeDataGridViewComboBoxColumn.Name).Value.ToString, cntrl.Rows(e.RowIndex).Cells(msvUrlDataGridViewTextBoxColumn.Name).Value.ToString, cntrl.Rows(e.RowIndex).Cells(msvGroupDataGridViewTextBoxColumn.Name).Value.ToString, cntrl.Rows(e.RowIndex).Cells(msvVersionDataGridViewTextBoxColumn.Name).Value.ToString)

                                Dim doc As XmlDocument = Nothing
                                Try
                                    ' A download failure shows a message box and stops there. The
                                    ' cleaned URL and the blanked layer, style and matrix-set
                                    ' cells stay as already set.
                                    doc = New Cartography.HttpClient(App.gPreferences.proxy.host, App.gPreferences.proxy.port, App.gPreferences.proxy.userName, App.gPreferences.proxy.password, 30000, "", "", "", "", "").GetPageXml(seURLGetCapabilities)
                                Catch ex As Exception
                                    MessageBox.Show(ex.Message, Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
                                    Exit Sub
                                End Try

                                Dim oInfoService As FunctionsWebMap.WmsCapabilitiesType = Nothing
                                Try
                                    oInfoService = FunctionsWebMap.ParseWmsCapabilities(doc)
                                Catch ex As Exception
                                    MessageBox.Show(ex.Message, Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
                                    Exit Sub
                                End Try

                                ' Each dependent cell is blanked before it is refilled, so values
                                ' from a previous server do not survive when the new capabilities
                                ' document lacks them. The version is copied only when the
                                ' document provides a non-empty one.
                                grdMapsServers.CurrentRow.Cells(msvVersionDataGridViewTextBoxColumn.Name).Value = ""
                                If Not IsNothing(oInfoService.Version) AndAlso oInfoService.Version.ToLower <> "" Then
                                    grdMapsServers.CurrentRow.Cells(msvVersionDataGridViewTextBoxColumn.Name).Value = oInfoService.Version
                                End If
                                grdMapsServers.CurrentRow.Cells(msvAttributionsDataGridViewTextBoxColumn.Name).Value = ""
                                ' Access constraints are copied into the attributions column
                                ' unless they read "none" in any letter case. Carriage returns and
                                ' line feeds are stripped, so the text fits on one grid line.
                                If Not IsNothing(oInfoService.AccessConstraints) AndAlso oInfoService.AccessConstraints.ToLower <> "none" Then
                                    grdMapsServers.CurrentRow.Cells(msvAttributionsDataGridViewTextBoxColumn.Name).Value = oInfoService.AccessConstraints.Replace(vbCr, "").Replace(vbLf, "").Replace(vbCrLf, "")
                                End If
                                grdMapsServers.CurrentRow.Cells(msvMapFormatDataGridViewTextBoxColumn.Name).Value = ""
                                If Not IsNothing(oInfoService.MapOutputFormats) AndAlso oInfoService.MapOutputFormats.Count > 0 Then
                                    ' GetBestImageFormat picks one entry from the advertised
                                    ' output formats. Only the WMS branch sets this cell; the WMTS
                                    ' branch below leaves it as it was.
                                    grdMapsServers.CurrentRow.Cells(msvMapFormatDataGridViewTextBoxColumn.Name).Value = FunctionsWebMap.GetBestImageFormat(oInfoService.MapOutputFormats)
                                End If
                            ' The WMTS branch repeats the clean, fetch and parse steps and then
                            ' refills only the version and attributions, using the same
                            ' blank-then-fill rule.
                            Case "WMTS" : 'SERVICE=WMTS&REQUEST=GetCapabilities
                                cntrl.Rows(e.RowIndex).Cells(msvUrlDataGridViewTextBoxColumn.Name).Value = FunctionsWebMap.ClearWmsWmtsUrl(grdMapsServers.CurrentRow.Cells(msvTypeDataGridViewComboBoxColumn.Name).Value.ToString, cntrl.Rows(e.RowIndex).Cells(msvUrlDataGridViewTextBoxColumn.Name).Value.ToString)
                                Dim seURLGetCapabilities As String = FunctionsWebMap.GetWmsWmtsCapabilitiesUrl(grdMapsServers.CurrentRow.Cells(msvTypeDataGridViewComboBoxColumn.Name).Value.ToString, cntrl.Rows(e.RowIndex).Cells(msvUrlDataGridViewTextBoxColumn.Name).Value.ToString, cntrl.Rows(e.RowIndex).Cells(msvGroupDataGridViewTextBoxColumn.Name).Value.ToString, cntrl.Rows(e.RowIndex).Cells(msvVersionDataGridViewTextBoxColumn.Name).Value.ToString)

                                Dim doc As XmlDocument = Nothing
                                Try
                                    doc = New Cartography.HttpClient(App.gPreferences.proxy.host, App.gPreferences.proxy.port, App.gPreferences.proxy.userName, App.gPreferences.proxy.password, 30000, "", "", "", "", "").GetPageXml(seURLGetCapabilities)
                                Catch ex As Exception
                                    MessageBox.Show(ex.Message, Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
                                    Exit Sub
                                End Try

                                Dim oInfoService As FunctionsWebMap.WmtsCapabilitiesType = Nothing
                                Try
                                    oInfoService = FunctionsWebMap.ParseWmtsCapabilities(doc)
                                Catch ex As Exception
                                    MessageBox.Show(ex.Message, Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
                                    Exit Sub
                                End Try

                                grdMapsServers.CurrentRow.Cells(msvVersionDataGridViewTextBoxColumn.Name).Value = ""
                                If Not IsNothing(oInfoService.Version) AndAlso oInfoService.Version.ToLower <> "" Then
                                    grdMapsServers.CurrentRow.Cells(msvVersionDataGridViewTextBoxColumn.Name).Value = oInfoService.Version
                                End If
                                grdMapsServers.CurrentRow.Cells(msvAttributionsDataGridViewTextBoxColumn.Name).Value = ""
                                If Not IsNothing(oInfoService.AccessConstraints) AndAlso oInfoService.AccessConstraints.ToLower <> "none" Then
                                    grdMapsServers.CurrentRow.Cells(msvAttributionsDataGridViewTextBoxColumn.Name).Value = oInfoService.AccessConstraints.Replace(vbCr, "").Replace(vbLf, "").Replace(vbCrLf, "")
                                End If

                        End Select
                    End If


                End If
            End If

        Catch ex As Exception
            App.FatalError(New ErrorMessage(ex))
            End
        End Try
    End Sub

    Private Sub DataGridViewRowEnter(ByVal sender As Object, ByVal e As DataGridViewCellEventArgs)
        Try
            Dim cntrl As DataGridViewPlus = CType(sender, DataGridViewPlus)
            If cntrl.Name = grdMapsServers.Name Then

            End If
        Catch ex As Exception
            App.FatalError(New ErrorMessage(ex))
            End
        End Try
    End Sub


End Class
