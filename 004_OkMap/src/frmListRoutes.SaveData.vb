' Rebuilds the current GPX document's routes from the form's dataset and drives the route grid's
' context menu. SalvaDati commits pending table edits, clears every existing route in the current
' GPX file, and rebuilds one route per Routes row, taking its points from RoutesWaypoints in
' IndexWpt order. It then recomputes the document bounds. The menu handler shows or enables items
' based on the current grid row and the mChoose mode. Select All marks each row that the binding
' source's filter lets through.
Imports Cartography
Imports Cartography.XsdGpx
Imports System.Xml.Serialization
Imports System.IO
Imports WinForm

Partial Friend Class frmListRoutes
    Inherits WeifenLuo.WinFormsUI.Docking.DockContent

#Region "Dichiarazioni"

#End Region

#Region "Dichiarazioni di funzioni/procedure friend"
    ''' <summary>
    ''' Returns True on success; on any exception it reports through FatalError and the End
    ''' statement stops the application, so callers never see False. The rebuild replaces rather
    ''' than merges, so the Routes table must hold every route to keep.
    ''' </summary>
    Public Function SalvaDati() As Boolean
        Try
            Cursor = Cursors.WaitCursor
            ' Flags the GPX data as modified before the rebuild, so the flag is set even though no
            ' comparison with the old routes is made.
            mFlModGpx = True
            ' AcceptChanges drops rows marked Deleted and commits the rest, so the Select calls
            ' below see only live rows and never touch deleted ones.
            Dataset11.AcceptChanges()
            ' When no GPX file is loaded, an empty one with no file name is created, marked
            ' modified and made current, so there is a target to write the routes into.
            If IsNothing(gGpxs.gpxFileCollection) OrElse gGpxs.gpxFileCollection.Count = 0 Then
                gGpxs.gpxFileCollection.Add()
                gGpxs.gpxFileCollection(0).gpxs = New gpx
                gGpxs.gpxFileCollection(0).fileNameGpx = ""
                gGpxs.gpxFileCollection(0).flModGpx = True
                gGpxs.currentGpx = 0
            End If
            'Elimino tutti gli elementi rte esistenti
            DirectCast(mGpxs.gpxFileCollection(mGpxs.currentGpx).gpxs.rteCollection, ArrayList).RemoveRange(0, DirectCast(mGpxs.gpxFileCollection(mGpxs.currentGpx).gpxs.rteCollection, ArrayList).Count)

            ' Select with no filter returns every remaining row; each becomes a new rteType filled
            ' only from non-null columns, so null columns keep the type's defaults.
            For Each dr As DataRow In Dataset11.Routes.Select
                Dim trk As New rteType(), pt As wptType, fnt As Font
                If Not IsDBNull(dr("Name")) Then       trk.name = CType(dr("Name"), String)
                If Not IsDBNull(dr("Comment")) Then    trk.cmt = CType(dr("Comment"), String)
                If Not IsDBNull(dr("Description")) Then trk.desc = CType(dr("Description"), String)
                If Not IsDBNull(dr("Source")) Then     trk.src = CType(dr("Source"), String)
                If Not IsDBNull(dr("Link")) Then       trk.linkCollection = DecodeGpxLinks(CType(dr("Link"), String))
                If Not IsDBNull(dr("Type")) Then       trk.type = CType(dr("Type"), String)
                If Not IsDBNull(dr("Number")) Then     trk.number = CType(dr("Number"), String)
                If Not IsDBNull(dr("ShapeVis")) Then   trk.extensions.rteoptions.shapevis = CType(dr("ShapeVis"), Boolean)
                If Not IsDBNull(dr("LabelVis")) Then   trk.extensions.rteoptions.labelvis = CType(dr("LabelVis"), Boolean)
                If Not IsDBNull(dr("Selected")) Then   trk.extensions.rteoptions.selected = CType(dr("Selected"), Boolean)
                ' Colours are stored as ARGB integers; an empty value is skipped, otherwise the
                ' integer is turned into a Color and then into the RGB form that the extension
                ' expects.
                If Not IsDBNull(dr("Color")) AndAlso CType(dr("Color"), String) <> "" Then
                    trk.extensions.line.color = ColorToRgb(Color.FromArgb(CType(dr("Color"), Int32)))
                End If

                If Not IsDBNull(dr("LWidth")) AndAlso CType(dr("LWidth"), String) <> "" Then    trk.extensions.line.width = CType(dr("LWidth"), Decimal)
                If Not IsDBNull(dr("LPattern")) AndAlso CType(dr("LPattern"), String) <> "" Then trk.extensions.line.pattern = CType(dr("LPattern"), String)

                If Not IsDBNull(dr("FontFamily")) Then
                    ' FontSize, FontBold and FontItalic are read without null checks, so they must
                    ' be filled whenever FontFamily is. The style is the OR of the two flags:
                    ' Bold(1) with Italic(2) gives 3, and Bold with no italic gives 1, since
                    ' Regular is 0.
                    fnt = New Font(CType(dr("FontFamily"), String), CType(dr("FontSize"), Single), CType(CInt(IIf(CType(dr("FontBold"), Boolean), FontStyle.Bold, FontStyle.Regular)) Or CInt(IIf(CType(dr("FontItalic"), Boolean), FontStyle.Italic, FontStyle.Regular)), FontStyle))
                    trk.extensions.text.font = FontToGpxStyle(fnt)
                    ' The Font is only needed to produce the style value, so it is disposed right
                    ' after conversion to release its GDI handle.
                    fnt.Dispose()
                End If

                If Not IsDBNull(dr("FontColor")) AndAlso CType(dr("FontColor"), String) <> "" Then
                    trk.extensions.text.color = ColorToRgb(Color.FromArgb(CType(dr("FontColor"), Int32)))
                End If
                ' A missing or empty shift is stored as 0 with its Specified flag cleared, which
                ' marks the value as absent rather than a real zero. The Else branch leaves the
                ' flag untouched.
                If IsDBNull(dr("TextShiftX")) OrElse CType(dr("TextShiftX"), String) = "" Then  'textShiftX
                    trk.extensions.rteoptions.textShiftX = 0
                    trk.extensions.rteoptions.ptextShiftXSpecified = False
                Else
                    trk.extensions.rteoptions.textShiftX = CType(dr("TextShiftX"), Int32)
                End If
                If IsDBNull(dr("textShiftY")) OrElse CType(dr("textShiftY"), String) = "" Then  'textShiftY
                    trk.extensions.rteoptions.textShiftY = 0
                    trk.extensions.rteoptions.ptextShiftYSpecified = False
                Else
                    trk.extensions.rteoptions.textShiftY = CType(dr("textShiftY"), Int32)
                End If
                If IsDBNull(dr("TextRotation")) OrElse CType(dr("TextRotation"), String) = "" Then  'textRotation
                    trk.extensions.rteoptions.textRotation = 0
                    trk.extensions.rteoptions.ptextRotationSpecified = False
                Else
                    trk.extensions.rteoptions.textRotation = CType(dr("TextRotation"), Decimal)
                End If

                ' Picks this route's points by its IndexRte and sorts them by IndexWpt, so point
                ' order follows IndexWpt and not row order; for example IndexRte 3 builds the
                ' filter "IndexRte = 3".
                For Each dr2 As DataRow In Dataset11.RoutesWaypoints.Select("IndexRte = " & dr("IndexRte").ToString, "IndexWpt")
                    pt = New wptType()
                    If Not IsDBNull(dr2("WaypointName")) Then pt.name = CType(dr2("WaypointName"), String)
                    If Not IsDBNull(dr2("Comment")) Then      pt.cmt = CType(dr2("Comment"), String)
                    If Not IsDBNull(dr2("Description")) Then  pt.desc = CType(dr2("Description"), String)
                    If Not IsDBNull(dr2("Source")) Then pt.src = CType(dr2("Source"), String)
                    If Not IsDBNull(dr2("Link")) Then pt.linkCollection = DecodeGpxLinks(CType(dr2("Link"), String))
                    If Not IsDBNull(dr2("Symbol")) Then pt.sym = CType(dr2("Symbol"), String)
                    If Not IsDBNull(dr2("Type")) Then    pt.type = CType(dr2("Type"), String)
                    ' Coordinates are kept in radians in the table and have no null check, so
                    ' every waypoint row must have both; they are written in degrees as Decimal.
                    pt.lon = CType(RadToDeg(CType(dr2("LongitudeRad"), Double)), Decimal)
                    pt.lat = CType(RadToDeg(CType(dr2("LatitudeRad"), Double)), Decimal)
                    ' The stored elevation is multiplied by gElevationScale before writing, so the
                    ' value saved depends on the current scale setting.
                    If Not IsDBNull(dr2("Elevation")) Then pt.ele = CType(dr2("Elevation"), Decimal) * CType(gElevationScale, Decimal)
                    ' Local times in the table are converted to UTC for the GPX time field.
                    If Not IsDBNull(dr2("Datetime")) Then     pt.time = CType(dr2("Datetime"), Date).ToUniversalTime
                    If Not IsDBNull(dr2("MagVar")) Then        pt.magvar = CType(dr2("MagVar"), Decimal)
                    If Not IsDBNull(dr2("GeoidHeight")) Then  pt.geoidheight = CType(dr2("GeoidHeight"), Decimal)
                    If Not IsDBNull(dr2("Fix")) Then          pt.fix = CType(dr2("Fix"), fixType)
                    If Not IsDBNull(dr2("Sat")) Then          pt.sat = CType(dr2("Sat"), String)
                    If Not IsDBNull(dr2("HDop")) Then         pt.hdop = CType(dr2("HDop"), Decimal)
                    If Not IsDBNull(dr2("VDop")) Then         pt.vdop = CType(dr2("VDop"), Decimal)
                    If Not IsDBNull(dr2("PDop")) Then         pt.pdop = CType(dr2("PDop"), Decimal)
                    If Not IsDBNull(dr2("AgeofDgpsData")) Then  pt.ageofdgpsdata = CType(dr2("AgeofDgpsData"), Decimal)
                    If Not IsDBNull(dr2("DgpsId")) Then  pt.dgpsid = CType(dr2("DgpsId"), String)
                    If Not IsDBNull(dr2("ShapeVis")) Then    pt.extensions.wptoptions.shapevis = CType(dr2("ShapeVis"), Boolean)
                    If Not IsDBNull(dr2("LabelVis")) Then    pt.extensions.wptoptions.labelvis = CType(dr2("LabelVis"), Boolean)
                    If Not IsDBNull(dr2("ProxCircleVis")) Then       pt.extensions.wptoptions.proxcirclevis = CType(dr2("ProxCircleVis"), Boolean)
                    If Not IsDBNull(dr2("PosBitmap")) Then           pt.extensions.wptoptions.posBitmap = CType(dr2("PosBitmap"), String)
                    If Not IsDBNull(dr2("Selected")) Then            pt.extensions.wptoptions.selected = CType(dr2("Selected"), Boolean)
                    If Not IsDBNull(dr2("FontFamily")) Then
                        fnt = New Font(CType(dr2("FontFamily"), String), CType(dr2("FontSize"), Single), CType(CInt(IIf(CType(dr2("FontBold"), Boolean), FontStyle.Bold, FontStyle.Regular)) Or CInt(IIf(CType(dr2("FontItalic"), Boolean), FontStyle.Italic, FontStyle.Regular)), FontStyle))
                        pt.extensions.text.font = FontToGpxStyle(fnt)
                        fnt.Dispose()
                    End If
                    If Not IsDBNull(dr2("FontColor")) AndAlso CType(dr2("FontColor"), String) <> "" Then
                        pt.extensions.text.color = ColorToRgb(Color.FromArgb(CType(dr2("FontColor"), Int32)))
                    End If
                    If Not IsDBNull(dr2("ProxCircleColor")) AndAlso CType(dr2("ProxCircleColor"), String) <> "" Then
                        pt.extensions.wptoptions.proxCircle.fill.color = ColorToRgb(Color.FromArgb(CType(dr2("ProxCircleColor"), Int32)))
                    End If
                    If Not IsDBNull(dr2("ProxCircleOpacity")) AndAlso CType(dr2("ProxCircleOpacity"), String) <> "" Then
                        pt.extensions.wptoptions.proxCircle.fill.opacity = CType(dr2("ProxCircleOpacity"), Decimal)
                    End If
                    If Not IsDBNull(dr2("ProxCircleWidthMeters")) AndAlso CType(dr2("ProxCircleWidthMeters"), String) <> "" Then
                        ' The proximity radius is multiplied by mShortDistanceScale, the same
                        ' pattern as the elevation scaling above.
                        pt.extensions.wptoptions.proxCircle.widthMeters = CType(dr2("ProxCircleWidthMeters"), Decimal) * CType(mShortDistanceScale, Decimal)
                    End If

                    ' Same optional-value handling as for the route: empty means 0 with the
                    ' Specified flag cleared.
                    If IsDBNull(dr2("TextShiftX")) OrElse CType(dr2("TextShiftX"), String) = "" Then  'textShiftX optional
                        pt.extensions.wptoptions.textShiftX = 0
                        pt.extensions.wptoptions.ptextShiftXSpecified = False
                    Else
                        pt.extensions.wptoptions.textShiftX = CType(dr2("TextShiftX"), Int32)
                    End If

                    If IsDBNull(dr2("textShiftY")) OrElse CType(dr2("textShiftY"), String) = "" Then  'textShiftY optional
                        pt.extensions.wptoptions.textShiftY = 0
                        pt.extensions.wptoptions.ptextShiftYSpecified = False
                    Else
                        pt.extensions.wptoptions.textShiftY = CType(dr2("textShiftY"), Int32)
                    End If
                    If IsDBNull(dr2("TextRotation")) OrElse CType(dr2("TextRotation"), String) = "" Then  'textRotation optional
                        pt.extensions.wptoptions.textRotation = 0
                        pt.extensions.wptoptions.ptextRotationSpecified = False
                    Else
                        pt.extensions.wptoptions.textRotation = CType(dr2("TextRotation"), Decimal)
                    End If

                    trk.rteptCollection.Add(pt)
                Next dr2
                ' The route is added only after all its points are attached, so a failure partway
                ' through leaves no partly built route in the list.
                mGpxs.gpxFileCollection(mGpxs.currentGpx).gpxs.rteCollection.Add(trk)
            Next dr
            With mGpxs.gpxFileCollection(mGpxs.currentGpx)
                ' Bounds are recomputed from the rebuilt document, since added, moved or deleted
                ' points may have changed its extent.
                SetGpxBounds(.gpxs)
            End With
            Return True
        Catch ex As Exception
            FatalError(New ErrorMessage(ex))
            End
        Finally
            Cursor = Cursors.Default
        End Try
    End Function
#End Region

#Region "Dichiarazioni di funzioni/procedure private"
    ''' <summary>
    ''' Cancels the menu when there is no current row, when the current row is the grid's new-row
    ''' placeholder, or when it has uncommitted edits. This keeps the actions from working on a row
    ''' that is not yet in the table.
    ''' </summary>
    Private Sub ContextMenuStrip1_Opening(sender As System.Object, e As System.ComponentModel.CancelEventArgs) Handles ContextMenuStrip1.Opening
        Try
            If IsNothing(grdRoutes.CurrentRow) Then
                e.Cancel = True                                                 'se non seleziono nemmeno 1 Gruppo non visualizzo il contextMenu
                Exit Sub
            End If

            If grdRoutes.CurrentRow.Index = grdRoutes.NewRowIndex Then          'la riga corrente è quella che serve per inserire
                e.Cancel = True
                Exit Sub
            End If
            If grdRoutes.IsCurrentRowDirty Then                                 'non consente la visualizzazione dell'intero contextmenu in quanto l'utente deve prima confermare o deselezionare
                e.Cancel = True
                Exit Sub
            End If
            ' In choose mode the editing, copy, invert and join commands and their separators are
            ' hidden; otherwise they are all shown again, because a previous opening may have
            ' hidden them.
            If mChoose Then
                SelectAllToolStripMenuItem.Visible = False
                UnselectAllToolStripMenuItem.Visible = False
                ToolStripSeparator0.Visible = False
                SetDemAltitudeToolStripMenuItem.Visible = False
                SetDemAltitudeForSelectedToolStripMenuItem.Visible = False
                AdjustAltitudeToolStripMenuItem.Visible = False
                ToolStripSeparator1.Visible = False
                CopyRouteToolStripMenuItem.Visible = False
                InvertRouteToolStripMenuItem.Visible = False
                AddToJoinRouteToolStripMenuItem.Visible = False
                ToolStripSeparator2.Visible = False
            Else
                SelectAllToolStripMenuItem.Visible = True
                UnselectAllToolStripMenuItem.Visible = True
                ToolStripSeparator0.Visible = True
                SetDemAltitudeToolStripMenuItem.Visible = True
                SetDemAltitudeForSelectedToolStripMenuItem.Visible = True
                AdjustAltitudeToolStripMenuItem.Visible = True
                ToolStripSeparator1.Visible = True
                CopyRouteToolStripMenuItem.Visible = True
                InvertRouteToolStripMenuItem.Visible = True
                AddToJoinRouteToolStripMenuItem.Visible = True
                ToolStripSeparator2.Visible = True
            End If
            Dim drv As DataRowView, dr As DataRow, fi As FileInfo = Nothing
            ' Reads the current row through the form's CurrencyManager for the grid's data source,
            ' so it follows the binding position.
            drv = CType(CType(BindingContext(grdRoutes.DataSource, ""), CurrencyManager).Current, DataRowView)
            dr = drv.Row
            OpenLinkToolStripMenuItem.Enabled = False
            ShowPropertiesToolStripMenuItem.Enabled = False
            ' Open Link is enabled for any non-empty Link. Show Properties is enabled only when
            ' the first decoded link's href is a path to an existing file.
            If dr("Link").ToString <> "" Then
                OpenLinkToolStripMenuItem.Enabled = True
                Dim ls = DecodeGpxLinks(dr("Link").ToString)
                Dim imgFile As String = ls(0).href
                ' An href that is not a valid path makes FileInfo throw; the error is swallowed
                ' and fi stays Nothing, which leaves Show Properties disabled.
                Try : fi = New FileInfo(imgFile) : Catch ex As Exception : End Try
                If Not IsNothing(fi) AndAlso fi.Exists Then ShowPropertiesToolStripMenuItem.Enabled = True
            End If
        Catch ex As Exception
            FatalError(New ErrorMessage(ex))
            End
        End Try
    End Sub

    Private Sub SelectAllToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles SelectAllToolStripMenuItem.Click
        Try
            ' Uses the binding source's current filter, so only the routes visible in the grid are
            ' marked.
            For Each dr As DataRow In Dataset11.Routes.Select(RoutesBindingSource.Filter)
                ' Deleted and Detached rows are skipped, because writing a column on such rows
                ' throws.
                If Not (dr.RowState = DataRowState.Deleted) And Not (dr.RowState = DataRowState.Detached) Then
                    dr("Selected") = True
                End If
            Next dr
        Catch ex As Exception
            FatalError(New ErrorMessage(ex))
            End
        End Try
    End Sub

#End Region

End Class
