' Handles the routes list's context menu. Each handler acts on one of three things: the routes
' dataset rows, the grid rows the user has highlighted, or the grid's current route. Unexpected
' exceptions go to App.FatalError. Selection handlers change the Selected flag, either on every
' row passing the grid's binding filter or on highlighted grid rows through the bound checkbox
' cell. The link and properties handlers use the first link decoded from the current route's Link
' column. Export builds a GPX route with ImpostaRotta, derives its data with RteComputeData and
' writes CSV, while the two DEM handlers overwrite waypoint elevations from GetElevation and
' report how many points had no DEM value.
Imports Cartography
Imports Cartography.Functions
Imports Cartography.FunctionsCoord
Imports Cartography.FunctionsEle
Imports Cartography.FunctionsGpx
Imports Cartography.XsdGpxStyle
Imports Cartography.XsdGpxOkmap
Imports WinForm

Partial Friend Class frmListRoutes
    Inherits WeifenLuo.WinFormsUI.Docking.DockContent

#Region "Context Menu"

    ''' <summary>
    ''' Clears the Selected flag on the routes the grid currently shows. The Routes table is queried
    ''' with the binding source's own filter, so rows hidden by that filter keep their flag, and an
    ''' empty filter matches every row.
    ''' </summary>
    Private Sub UnselectAllToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles UnselectAllToolStripMenuItem.Click

        Try
            ' Unselect all Routes
            Dim filteredRows() As DataRow

            filteredRows = Dataset11.Routes.Select(RoutesBindingSource.Filter)

            ' Deleted and detached rows are skipped, since writing a column of a deleted row
            ' raises an exception.
            For Each dRow As DataRow In filteredRows
                If Not dRow.RowState = DataRowState.Deleted And
                    Not dRow.RowState = DataRowState.Detached Then

                    dRow.Item("Selected") = False
                End If
            Next

        Catch ex As Exception
            App.FatalError(New ErrorMessage(ex))
        End Try

    End Sub

    ''' <summary>
    ''' Highlighted means rows selected in the grid, which is separate from the Selected checkbox
    ''' column. Writing the cell value lets the grid's data binding carry the change to the
    ''' underlying route row.
    ''' </summary>
    Private Sub SelectHighlightedToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles SelectHighlightedToolStripMenuItem.Click

        Try
            ' Select highlighted Routes
            For intR As Integer = 0 To grdRoutes.RowCount - 1
                If grdRoutes.Rows(intR).Selected Then
                    grdRoutes.Rows(intR).Cells(rteSelectedDataGridViewCheckBoxColumn.Name).Value = True
                End If
            Next

        Catch ex As Exception
            App.FatalError(New ErrorMessage(ex))
        End Try

    End Sub

    ''' <summary>
    ''' Mirror of the handler above: it clears the checkbox only on grid rows the user has
    ''' highlighted, leaving every other route untouched.
    ''' </summary>
    Private Sub UnselectHighlightedToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles UnselectHighlightedToolStripMenuItem.Click

        Try
            ' Unselect highlighted Routes
            For intR As Integer = 0 To grdRoutes.RowCount - 1
                If grdRoutes.Rows(intR).Selected Then
                    grdRoutes.Rows(intR).Cells(rteSelectedDataGridViewCheckBoxColumn.Name).Value = False
                End If
            Next

        Catch ex As Exception
            App.FatalError(New ErrorMessage(ex))
        End Try

    End Sub

    ''' <summary>
    ''' Opens the link of the route at the grid's current position. Only the href of element 0 of
    ''' the decoded link list is used, so any further links are ignored.
    ''' </summary>
    Private Sub OpenLinkToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles OpenLinkToolStripMenuItem.Click

        Try
            ' The CurrencyManager for the grid's data source gives the current (focused) row, not
            ' the highlighted set, and its DataRowView is unwrapped to the DataRow.
            Dim dRow As DataRow = CType(CType(BindingContext(grdRoutes.DataSource, ""), CurrencyManager).Current, System.Data.DataRowView).Row
            Dim strError As String
            ' An empty Link column means there is nothing to open, so the handler returns quietly.
            If dRow.Item("Link").ToString = "" Then Exit Sub

            ' OpenLinkFile reports problems through its returned string rather than an exception;
            ' an empty string means success.
            strError = OpenLinkFile(DecodeGpxLinks(dRow.Item("Link").ToString)(0).href, gPreferences.photo.openWith)
            If strError <> "" Then MessageBox.Show(strError, Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)

        Catch ex As Exception
            App.FatalError(New ErrorMessage(ex))
        End Try

    End Sub

    ''' <summary>
    ''' Shows the file-properties dialog for the file the route's first link points to, and only
    ''' when that link resolves to an existing file.
    ''' </summary>
    Private Sub ShowPropertiesToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ShowPropertiesToolStripMenuItem.Click

        Try
            Dim dRow As DataRow = CType(CType(BindingContext(grdRoutes.DataSource, ""), CurrencyManager).Current, System.Data.DataRowView).Row
            Dim strPath As String
            Dim fi As System.IO.FileInfo = Nothing

            If dRow.Item("Link").ToString = "" Then Exit Sub

            strPath = DecodeGpxLinks(dRow.Item("Link").ToString)(0).href

            ' FileInfo's constructor throws for paths it cannot parse, such as ones with invalid
            ' characters. Swallowing that leaves fi Nothing, so the next check exits silently
            ' instead of reaching the outer FatalError handler.
            Try
                fi = New System.IO.FileInfo(strPath)
            Catch ex As Exception
            End Try

            If IsNothing(fi) OrElse Not fi.Exists Then Exit Sub

            ShowFileProperties(strPath)

        Catch ex As Exception
            App.FatalError(New ErrorMessage(ex))
        End Try

    End Sub

    ''' <summary>
    ''' Exports the current route to CSV. The row is converted to a rteType, the user picks a target
    ''' file, RteComputeData derives the computed values, and RteExportCsv writes the route together
    ''' with those values.
    ''' </summary>
    Private Sub ExportDataToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ExportDataToolStripMenuItem.Click

        Try

            Dim dRowRte As DataRow = CType(CType(BindingContext(grdRoutes.DataSource, ""), CurrencyManager).Current, System.Data.DataRowView).Row
            Dim dtRte As XsdGpx.rteType = ImpostaRotta(dRowRte)
            Dim saveFileDialog1 As New SaveFileDialog()

            With saveFileDialog1
                .Title = Me.Text
                .CheckFileExists = False
                .CheckPathExists = True
                .OverwritePrompt = True
                .ValidateNames = True
                .InitialDirectory = Environment.GetFolderPath(Environment.SpecialFolder.MyDocuments)
                ' The route name seeds the suggested file name. With the CSV filter first, a bare
                ' name typed by the user gets the .csv extension.
                .FileName = dtRte.name
                .Filter = "CSV file (*.csv)|*.csv|All Files|*.*"
            End With

            ' Cancelling the dialog returns before the wait cursor is set.
            If saveFileDialog1.ShowDialog() <> DialogResult.OK Then Exit Sub

            Me.Cursor = Cursors.WaitCursor

            Dim rteData As RteComputeDataType = RteComputeData(dtRte)

            ' Write errors are shown to the user and end the handler, so they do not reach
            ' FatalError; the Finally below still restores the cursor.
            Try

                RteExportCsv(saveFileDialog1.FileName, dtRte, rteData)

            Catch ex As Exception
                MessageBox.Show(ex.Message, Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
                Exit Sub
            End Try

            ' After a successful write the user may open the file. UseShellExecute starts it with
            ' whatever application the shell associates with its extension.
            Dim DRes As DialogResult = MessageBox.Show(My.Resources.Messages.OpenFile, Me.Text, MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button1)
            If DRes = Windows.Forms.DialogResult.Yes Then
                Using proc As New Process()

                    proc.StartInfo.FileName = saveFileDialog1.FileName
                    proc.StartInfo.UseShellExecute = True
                    proc.StartInfo.CreateNoWindow = False

                    Try
                        proc.Start()
                    Catch ex As Exception
                        ' The {0} placeholder in the resource text is replaced with the file path.
                        MessageBox.Show(My.Resources.Messages.ErrorOpeningFile.Replace("{0}", proc.StartInfo.FileName), Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
                        Exit Sub
                    End Try

                End Using
            End If

        Catch ex As Exception
            App.FatalError(New ErrorMessage(ex))
        Finally
            ' Restores the cursor on every exit path, including the Exit Sub calls inside the Try.
            Me.Cursor = Cursors.Default
        End Try

    End Sub

    ''' <summary>
    ''' Replaces the elevation of each waypoint of the current route with a DEM value. Points
    ''' without DEM data keep their old elevation and are counted.
    ''' </summary>
    Private Sub SetDemAltitudeToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles SetDemAltitudeToolStripMenuItem.Click

        Try
            Me.Cursor = Cursors.WaitCursor

            'Ricava il route data row corrente
            Dim dRowRte As DataRow = CType(CType(BindingContext(grdRoutes.DataSource, grdRoutes.DataMember), CurrencyManager).Current, System.Data.DataRowView).Row
            ' A route with no child rows in the Route Waypoints relation returns at once, and the
            ' Finally block still resets the wait cursor.
            If dRowRte.GetChildRows("Route Waypoints").Length = 0 Then Exit Sub

            Dim nCount As Integer = 0
            Dim lon As Double
            Dim lat As Double

            For Each dRow As DataRow In dRowRte.GetChildRows("Route Waypoints", DataRowVersion.Current)
                If Not dRow.RowState = DataRowState.Deleted And
                            Not dRow.RowState = DataRowState.Detached Then

                    lon = CType(dRow.Item("LongitudeRad"), Double)
                    lat = CType(dRow.Item("LatitudeRad"), Double)

                    ' GetElevation receives radian coordinates straight from the LongitudeRad and
                    ' LatitudeRad columns with height 0. It also gets the DEM folder, the DEM
                    ' manager, and the user's priority and interpolation preferences.
                    Dim Elevation As Short = GetElevation(New GeoCoordRad(lon, lat, 0), gDirDem, gDemManager, gPreferences.demAv.priority, gPreferences.demAv.interpolation)
                    ' Short.MinValue is treated as the no-data result: the point is counted and
                    ' its elevation left unchanged.
                    If Elevation = Short.MinValue Then
                        nCount = nCount + 1
                        Continue For
                    End If
                    ' The DEM value is divided by gElevationScale and rounded to the preferred
                    ' number of decimals; with a scale of 2 and 1 decimal, 125 is stored as 62.5.
                    ' ImpostaRotta multiplies by the same scale on the way out.
                    dRow.Item("Elevation") = Math.Round(Elevation / gElevationScale, gPreferences.elevation.decimal)
                End If
            Next

            ' Invalidate forces the waypoint grid to repaint with the new elevations.
            grdRouteWaypoints.Invalidate()
            ' The cursor is reset before the message box so the wait cursor is not shown while the
            ' dialog waits for the user.
            Me.Cursor = Cursors.Default
            If nCount > 0 Then MessageBox.Show(My.Resources.Messages.DemNotAllAvailable.Replace("{0}", nCount.ToString), Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Information)

        Catch ex As Exception
            App.FatalError(New ErrorMessage(ex))
        Finally
            Me.Cursor = Cursors.Default
        End Try
    End Sub

    ''' <summary>
    ''' Builds a GPX rteType from a Routes row and its waypoint rows, copying each column only when
    ''' it is not DBNull, so unset fields keep the rteType defaults. If an exception is caught it is
    ''' passed to App.FatalError and the function returns Nothing.
    ''' </summary>
    Private Function ImpostaRotta(dRowRte As DataRow) As XsdGpx.rteType

        Try
            Dim dtRte As New XsdGpx.rteType
            If Not IsDBNull(dRowRte.Item("Name")) Then
                dtRte.name = CType(dRowRte.Item("Name"), String)
            End If
            If Not IsDBNull(dRowRte.Item("Comment")) Then
                dtRte.cmt = CType(dRowRte.Item("Comment"), String)
            End If
            If Not IsDBNull(dRowRte.Item("Description")) Then
                dtRte.desc = CType(dRowRte.Item("Description"), String)
            End If
            If Not IsDBNull(dRowRte.Item("Source")) Then
                dtRte.src = CType(dRowRte.Item("Source"), String)
            End If
            If Not IsDBNull(dRowRte.Item("Link")) Then
                dtRte.linkCollection = DecodeGpxLinks(CType(dRowRte.Item("Link"), String))
            End If
            If Not IsDBNull(dRowRte.Item("Type")) Then
                dtRte.type = CType(dRowRte.Item("Type"), String)
            End If
            If Not IsDBNull(dRowRte.Item("Number")) Then
                dtRte.number = CType(dRowRte.Item("Number"), String)
            End If
            If Not IsDBNull(dRowRte.Item("ShapeVis")) Then
                dtRte.extensions.rteoptions.shapevis = CType(dRowRte.Item("ShapeVis"), Boolean)
            End If
            If Not IsDBNull(dRowRte.Item("LabelVis")) Then
                dtRte.extensions.rteoptions.labelvis = CType(dRowRte.Item("LabelVis"), Boolean)
            End If
            If Not IsDBNull(dRowRte.Item("Selected")) Then
                dtRte.extensions.rteoptions.selected = CType(dRowRte.Item("Selected"), Boolean)
            End If
            ' Color columns hold an ARGB integer. An empty value is skipped; otherwise it becomes
            ' a Color and then the GPX style's RGB form via ColorToRgb.
            If Not IsDBNull(dRowRte.Item("Color")) AndAlso CType(dRowRte.Item("Color"), String) <> "" Then
                dtRte.extensions.line.color = ColorToRgb(System.Drawing.Color.FromArgb(CType(dRowRte.Item("Color"), Integer)))
            End If
            If Not IsDBNull(dRowRte.Item("LWidth")) AndAlso CType(dRowRte.Item("LWidth"), String) <> "" Then
                dtRte.extensions.line.width = CType(dRowRte.Item("LWidth"), Decimal)
            End If
            ' FontSize, FontBold and FontItalic are cast without a DBNull check, so they must be
            ' set whenever FontFamily is. The two style flags are combined with Or: bold and
            ' italic both true gives Bold Or Italic, and both false gives Regular.
            If Not IsDBNull(dRowRte.Item("FontFamily")) Then
                Dim myFont As New Font(CType(dRowRte.Item("FontFamily"), String), CType(dRowRte.Item("FontSize"), Single),
                                          CType(IIf(CType(dRowRte.Item("FontBold"), Boolean), FontStyle.Bold, FontStyle.Regular), FontStyle) Or
                                          CType(IIf(CType(dRowRte.Item("FontItalic"), Boolean), FontStyle.Italic, FontStyle.Regular), FontStyle))
                dtRte.extensions.text.font = FontToGpxStyle(myFont)
            End If
            If Not IsDBNull(dRowRte.Item("FontColor")) AndAlso CType(dRowRte.Item("FontColor"), String) <> "" Then
                dtRte.extensions.text.color = ColorToRgb(System.Drawing.Color.FromArgb(CType(dRowRte.Item("FontColor"), Integer)))
            End If

            ' Waypoints are taken from the RoutesWaypoints table by IndexRte rather than through
            ' the relation. They are sorted by IndexRte then IndexWpt, so the GPX point order
            ' follows IndexWpt, and Select returns only current rows, which leaves deleted
            ' waypoints out.
            For Each dRowRtePt As DataRow In Dataset11.RoutesWaypoints.Select("IndexRte = " + dRowRte.Item("IndexRte").ToString, "IndexRte, IndexWpt")

                Dim dtRtePt As New XsdGpx.wptType

                If Not IsDBNull(dRowRtePt.Item("WaypointName")) Then
                    dtRtePt.name = CType(dRowRtePt.Item("WaypointName"), String)
                End If
                If Not IsDBNull(dRowRtePt.Item("Comment")) Then
                    dtRtePt.cmt = CType(dRowRtePt.Item("Comment"), String)
                End If
                If Not IsDBNull(dRowRtePt.Item("Description")) Then
                    dtRtePt.desc = CType(dRowRtePt.Item("Description"), String)
                End If
                If Not IsDBNull(dRowRtePt.Item("Source")) Then
                    dtRtePt.src = CType(dRowRtePt.Item("Source"), String)
                End If
                If Not IsDBNull(dRowRtePt.Item("Link")) Then
                    dtRtePt.linkCollection = DecodeGpxLinks(CType(dRowRtePt.Item("Link"), String))
                End If
                If Not IsDBNull(dRowRtePt.Item("Symbol")) Then
                    dtRtePt.sym = CType(dRowRtePt.Item("Symbol"), String)
                End If
                If Not IsDBNull(dRowRtePt.Item("Type")) Then
                    dtRtePt.type = CType(dRowRtePt.Item("Type"), String)
                End If
                ' Longitude and latitude are stored in radians and read without a DBNull check, so
                ' every waypoint row must have them; they are converted to degrees for GPX.
                dtRtePt.lon = RadToDeg(CType(dRowRtePt.Item("LongitudeRad"), Double))
                dtRtePt.lat = RadToDeg(CType(dRowRtePt.Item("LatitudeRad"), Double))
                If Not IsDBNull(dRowRtePt.Item("Elevation")) Then
                    ' Elevation is multiplied by gElevationScale, reversing the division done when
                    ' DEM values are stored.
                    dtRtePt.ele = CType(dRowRtePt.Item("Elevation"), Decimal) * CDec(gElevationScale)
                End If
                If Not IsDBNull(dRowRtePt.Item("Datetime")) Then
                    ' Datetimes are converted to UTC for the GPX time field.
                    dtRtePt.time = CType(dRowRtePt.Item("Datetime"), DateTime).ToUniversalTime
                End If
                If Not IsDBNull(dRowRtePt.Item("MagVar")) Then
                    dtRtePt.magvar = CType(dRowRtePt.Item("MagVar"), Decimal)
                End If
                If Not IsDBNull(dRowRtePt.Item("GeoidHeight")) Then
                    dtRtePt.geoidheight = CType(dRowRtePt.Item("GeoidHeight"), Decimal)
                End If
                If Not IsDBNull(dRowRtePt.Item("Fix")) Then
                    dtRtePt.fix = CType(dRowRtePt.Item("Fix"), Integer)
                End If
                If Not IsDBNull(dRowRtePt.Item("Sat")) Then
                    dtRtePt.sat = CType(dRowRtePt.Item("Sat"), String)
                End If
                If Not IsDBNull(dRowRtePt.Item("VDop")) Then
                    dtRtePt.vdop = CType(dRowRtePt.Item("VDop"), Decimal)
                End If
                If Not IsDBNull(dRowRtePt.Item("HDop")) Then
                    dtRtePt.hdop = CType(dRowRtePt.Item("HDop"), Decimal)
                End If
                If Not IsDBNull(dRowRtePt.Item("PDop")) Then
                    dtRtePt.pdop = CType(dRowRtePt.Item("PDop"), Decimal)
                End If
                If Not IsDBNull(dRowRtePt.Item("AgeofDgpsData")) Then
                    dtRtePt.ageofdgpsdata = CType(dRowRtePt.Item("AgeofDgpsData"), Decimal)
                End If
                If Not IsDBNull(dRowRtePt.Item("DgpsId")) Then
                    dtRtePt.dgpsid = CType(dRowRtePt.Item("DgpsId"), String)
                End If
                If Not IsDBNull(dRowRtePt.Item("Selected")) Then
                    dtRtePt.extensions.wptoptions.selected = CType(dRowRtePt.Item("Selected"), Boolean)
                End If

                '  Add an element to rtePt
                dtRte.rteptCollection.Add(dtRtePt)
            Next

            Return dtRte

        Catch ex As Exception
            App.FatalError(New ErrorMessage(ex))
        End Try

    End Function

    ''' <summary>
    ''' Same DEM update as the single-route handler, but over every route in the Routes table whose
    ''' Selected flag is true, regardless of the grid filter. Routes without waypoints are skipped,
    ''' and nCount totals the no-data points across all routes.
    ''' </summary>
    Private Sub SetDemAltitudeForSelectedToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles SetDemAltitudeForSelectedToolStripMenuItem.Click

        Try
            Me.Cursor = Cursors.WaitCursor

            Dim nCount As Integer = 0
            Dim lon As Double
            Dim lat As Double

            For Each dRow As DataRow In Dataset11.Routes
                If Not dRow.RowState = DataRowState.Deleted And
                            Not dRow.RowState = DataRowState.Detached Then

                    If Not IsDBNull(dRow.Item("Selected")) AndAlso
                        CType(dRow.Item("Selected"), Boolean) AndAlso
                        dRow.GetChildRows("Route Waypoints", DataRowVersion.Current).Length > 0 Then

                        For Each dRowWpt As DataRow In dRow.GetChildRows("Route Waypoints", DataRowVersion.Current)

                            If Not dRowWpt.RowState = DataRowState.Deleted And
                                     Not dRowWpt.RowState = DataRowState.Detached Then

                                lon = CType(dRowWpt.Item("LongitudeRad"), Double)
                                lat = CType(dRowWpt.Item("LatitudeRad"), Double)

                                Dim Elevation As Short = GetElevation(New GeoCoordRad(lon, lat, 0), gDirDem, gDemManager, gPreferences.demAv.priority, gPreferences.demAv.interpolation)
                                If Elevation = Short.MinValue Then
                                    nCount = nCount + 1
                                    Continue For
                                End If
                                dRowWpt.Item("Elevation") = Math.Round(Elevation / gElevationScale, gPreferences.elevation.decimal)
                            End If
                        Next
                    End If
                End If
            Next

            grdRouteWaypoints.Invalidate()
            Me.Cursor = Cursors.Default
            If nCount > 0 Then MessageBox.Show(My.Resources.Messages.DemNotAllAvailable.Replace("{0}", nCount.ToString), Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Information)

        Catch ex As Exception
            App.FatalError(New ErrorMessage(ex))
        Finally
            Me.Cursor = Cursors.Default
        End Try
    End Sub

#End Region


End Class
