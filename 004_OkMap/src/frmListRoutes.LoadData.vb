' Fills the form's typed dataset from the GPX data held in mGpxs and then rebinds the two grids to
' it. CaricaDati drives the load: it unbinds both grids, clears the dataset and walks the routes
' of either every file or only the current one. For each route it calls CaricaRte and then
' CaricaRteWpt for each of its points, so a route's row is added before its points' rows.
' IndexFil, IndexRte and IndexWpt record where each row came from, and IndexFil is -1 when only
' the current file is loaded. Any exception in these methods is passed to App.FatalError, and End
' then stops the application.
Imports Cartography

Partial Friend Class frmListRoutes
    Inherits WeifenLuo.WinFormsUI.Docking.DockContent

    ''' <summary>
    ''' Every call adds another handler for each event, so calling this twice for the same grid
    ''' would run each handler twice per event.
    ''' </summary>
    Private Sub AddHandlersDataGridView(ByVal grd As WinForm.DataGridViewPlus)
        Try
            'Add event handlers 
            AddHandler grd.CellValidating, AddressOf DataGridViewCellValidating
            AddHandler grd.CellValidated, AddressOf DataGridViewCellValidated
            AddHandler grd.RowEnter, AddressOf DataGridViewRowEnter
            AddHandler grd.RowValidating, AddressOf DataGridViewRowValidating
            AddHandler grd.UserAddedRow, AddressOf DataGridViewUserAddedRow
            AddHandler grd.UserDeletingRow, AddressOf DataGridViewUserDeletingRow
            AddHandler grd.UserDeletedRow, AddressOf DataGridViewUserDeletedRow
            AddHandler grd.CellFormatting, AddressOf DataGridViewCellFormatting
            AddHandler grd.CellBeginEdit, AddressOf DataGridViewCellBeginEdit
            AddHandler grd.CellEndEdit, AddressOf DataGridViewCellEndEdit
            AddHandler grd.CellClick, AddressOf DataGridViewCellClick
            AddHandler grd.CustomComboClick, AddressOf DataGridViewCustomComboClick
            AddHandler grd.KeyDown, AddressOf DataGridViewKeyDown
            AddHandler grd.CellMouseDoubleClick, AddressOf DataGridViewCellMouseDoubleClick
        Catch ex As Exception
            ' End stops the whole process right after the error is reported, so the grid is never
            ' left half wired.
            App.FatalError(New WinForm.ErrorMessage(ex))
            End
        End Try
    End Sub

    Public Sub CaricaDati()
        Dim iFil, iRte, iWptRte As Integer
        Dim dr As DataRow

        Try
            Cursor = Cursors.WaitCursor
            ' Both grids are unbound before the tables are cleared and refilled, so bound controls
            ' are not updated for each row change during the load.
            grdRoutes.DataSource = Nothing
            grdRouteWaypoints.DataSource = Nothing

            ' Clear also empties LineWidth and LinePattern, so every reload rebuilds those lookup
            ' rows below and never duplicates them.
            Dataset11.Clear()
            ' With constraints off and BeginLoadData on each table, rows can be added in any order
            ' without per-row checks; they are checked again when EnforceConstraints is set back
            ' to True.
            Dataset11.EnforceConstraints = False
            Dataset11.Routes.BeginLoadData()
            Dataset11.RoutesWaypoints.BeginLoadData()

            'Load routes
            If mChoose Then
                ' Loads all files: a route keeps its file index, so the third route of the second
                ' file gets IndexFil 1 and IndexRte 2.
                For iFil = 0 To mGpxs.gpxFileCollection.Count - 1
                    For iRte = 0 To mGpxs.gpxFileCollection.Item(iFil).gpxs.rteCollection.Count - 1
                        Dim Rte As Cartography.XsdGpx.rteType = mGpxs.gpxFileCollection.Item(iFil).gpxs.rteCollection.Item(iRte)
                        'Add rte to routes Data table
                        CaricaRte(Rte, iFil, iRte)

                        'Add rteWptrtes to routesWptsrtes Data table
                        For iWptRte = 0 To mGpxs.gpxFileCollection.Item(iFil).gpxs.rteCollection.Item(iRte).rteptCollection.Count - 1
                            Dim WptRte As Cartography.XsdGpx.wptType = mGpxs.gpxFileCollection.Item(iFil).gpxs.rteCollection.Item(iRte).rteptCollection.Item(iWptRte)
                            'Add rteWpt to Data table
                            CaricaRteWpt(WptRte, iFil, iRte, iWptRte)
                        Next iWptRte

                    Next iRte

                Next iFil


            Else
                ' Loads only the file at mGpxs.currentGpx, and its rows get IndexFil -1 instead of
                ' a file index.
                For iRte = 0 To mGpxs.gpxFileCollection.Item(mGpxs.currentGpx).gpxs.rteCollection.Count - 1
                    Dim Rte As Cartography.XsdGpx.rteType = mGpxs.gpxFileCollection.Item(mGpxs.currentGpx).gpxs.rteCollection.Item(iRte)
                    'Add route to routes Data table
                    CaricaRte(Rte, -1, iRte)

                    'Add rteWptrtes to routesWptsrtes Data table
                    For iWptRte = 0 To mGpxs.gpxFileCollection.Item(mGpxs.currentGpx).gpxs.rteCollection.Item(iRte).rteptCollection.Count - 1
                        Dim WptRte As Cartography.XsdGpx.wptType = mGpxs.gpxFileCollection.Item(mGpxs.currentGpx).gpxs.rteCollection.Item(iRte).rteptCollection.Item(iWptRte)
                        'Add rteWpt to Data table
                        CaricaRteWpt(WptRte, -1, iRte, iWptRte)
                    Next iWptRte

                Next iRte
            End If

            'Type line width
            dr = Dataset11.LineWidth.NewRow
            ' This first row of LineWidth is left empty, so Num stays DBNull and a width combo can
            ' show no value.
            Dataset11.LineWidth.Rows.Add(dr)

            ' Adds widths 1 to 25 after the empty row, giving 26 rows in all.
            For iFil = 1 To 25
                dr = Dataset11.LineWidth.NewRow
                dr("Num") = iFil
                Dataset11.LineWidth.Rows.Add(dr)
            Next
            'Type line pattern
            dr = Dataset11.LinePattern.NewRow
            ' As with widths, the first LinePattern row is left empty; the five names after it
            ' match System.Drawing.Drawing2D.DashStyle member names.
            Dataset11.LinePattern.Rows.Add(dr)
            'Solid
            dr = Dataset11.LinePattern.NewRow
            dr("Pattern") = "Solid"
            Dataset11.LinePattern.Rows.Add(dr)
            'Dash
            dr = Dataset11.LinePattern.NewRow
            dr("Pattern") = "Dash"
            Dataset11.LinePattern.Rows.Add(dr)
            'Dot
            dr = Dataset11.LinePattern.NewRow
            dr("Pattern") = "Dot"
            Dataset11.LinePattern.Rows.Add(dr)
            'Dash dot
            dr = Dataset11.LinePattern.NewRow
            dr("Pattern") = "DashDot"
            Dataset11.LinePattern.Rows.Add(dr)
            'Dash dot dot
            dr = Dataset11.LinePattern.NewRow
            dr("Pattern") = "DashDotDot"
            Dataset11.LinePattern.Rows.Add(dr)

            ' LineWidth and LinePattern were never put into load mode, so only the two route
            ' tables leave it here.
            Dataset11.Routes.EndLoadData()
            Dataset11.RoutesWaypoints.EndLoadData()

            ' Turning constraints back on checks every loaded row, and a ConstraintException here
            ' goes to the Catch below.
            Dataset11.EnforceConstraints = True
            ' Marks every loaded row Unchanged, so only edits made after the load show up as
            ' changes.
            Dataset11.AcceptChanges()

            grdRoutes.DataSource = RoutesBindingSource

            'Imposto come cella corrente il nome rotta della prima rotta
            If grdRoutes.RowCount > 0 Then
                ' Makes the name cell of the first route current, which also sets the route the
                ' points grid follows.
                grdRoutes.CurrentCell = grdRoutes.Rows(0).Cells(rteNameDataGridViewTextBoxColumn.Name)
            End If
            ' The points grid finds its columns' fields in the list it is bound to: with no route
            ' the list has none until a route is current (here the new row of an empty list).
            grdRouteWaypoints.DataSource = RouteWaypointsBindingSource

            grdRoutes.Focus()

        Catch ex As Exception
            App.FatalError(New WinForm.ErrorMessage(ex))
            End
        Finally
            ' Restores the cursor after a normal finish.
            Cursor = Cursors.Default
        End Try
    End Sub

    ''' <summary>
    ''' Copies one route into a new Routes row; optional values are written only when their
    ''' Specified flag is set or they are not Nothing, so the other columns keep their default. The
    ''' code reads extensions.rteoptions, extensions.line and extensions.text with no check, so
    ''' these objects must exist on every route.
    ''' </summary>
    Private Sub CaricaRte(ByVal lRte As Cartography.XsdGpx.rteType, ByVal iFil As Integer, ByVal iRte As Integer)
        Dim drRte As DataRow

        Try
            drRte = Dataset11.Routes.NewRow
            drRte("IndexFil") = iFil
            drRte("IndexRte") = iRte
            drRte("Name") = lRte.name
            drRte("Comment") = lRte.cmt
            drRte("Description") = lRte.desc
            drRte("Source") = lRte.src
            drRte("Link") = App.EncodeGpxLinks(lRte.linkCollection)
            drRte("Type") = lRte.type

            ' Number is written only when present.
            If Not IsNothing(lRte.number) Then drRte("Number") = lRte.number

            If lRte.extensions.rteoptions.pshapevisSpecified Then
                drRte("ShapeVis") = lRte.extensions.rteoptions.shapevis
            End If
            If lRte.extensions.rteoptions.plabelvisSpecified Then
                drRte("LabelVis") = lRte.extensions.rteoptions.labelvis
            End If
            If Not IsNothing(lRte.extensions.rteoptions.selected) Then
                drRte("Selected") = lRte.extensions.rteoptions.selected
            End If
            If Not IsNothing(lRte.extensions.line.color) Then
                ' A colour is stored only when it has exactly three elements; Color.ToArgb packs
                ' alpha, red, green and blue into one Integer, e.g. opaque red becomes &HFFFF0000,
                ' which is -65536.
                If lRte.extensions.line.color.Length = 3 Then
                    drRte("Color") = Cartography.Functions.RgbToColor(lRte.extensions.line.color).ToArgb
                End If
            End If
            If lRte.extensions.line.pwidthSpecified Then
                drRte("LWidth") = lRte.extensions.line.width
            End If
            If Not IsNothing(lRte.extensions.line.pattern) Then
                drRte("LPattern") = lRte.extensions.line.pattern
            End If

            If Not IsNothing(lRte.extensions.text.font) Then
                ' A font with size 0 or less is skipped. Otherwise a Font is built only to read
                ' back its family, size, bold and italic, and it is disposed at once because a
                ' Font holds a GDI handle.
                If lRte.extensions.text.font.size > 0 Then
                    Dim lFont As System.Drawing.Font = Cartography.Functions.GpxStyleToFont(lRte.extensions.text.font)
                    drRte("FontFamily") = lFont.FontFamily.Name
                    drRte("FontSize") = lFont.Size
                    drRte("FontBold") = lFont.Bold
                    drRte("FontItalic") = lFont.Italic
                    lFont.Dispose()
                End If
            End If
            If Not IsNothing(lRte.extensions.text.color) Then
                ' The text colour gets no three-element check, unlike the line colour above.
                drRte("FontColor") = Cartography.Functions.RgbToColor(lRte.extensions.text.color).ToArgb
            End If

            If lRte.extensions.rteoptions.ptextShiftXSpecified Then
                drRte("TextShiftX") = lRte.extensions.rteoptions.textShiftX
            End If
            If lRte.extensions.rteoptions.ptextShiftYSpecified Then
                drRte("TextShiftY") = lRte.extensions.rteoptions.textShiftY
            End If
            If lRte.extensions.rteoptions.ptextRotationSpecified Then
                drRte("TextRotation") = lRte.extensions.rteoptions.textRotation
            End If

            ' Stores the number of points in the route, taken from rteptCollection.
            drRte("NumWaypoints") = lRte.rteptCollection.Count

            ' The row is added only after all its fields are set, so a failure midway adds nothing
            ' for this route.
            Dataset11.Routes.Rows.Add(drRte)

        Catch ex As Exception
            App.FatalError(New WinForm.ErrorMessage(ex))
            End
        End Try
    End Sub

    ''' <summary>
    ''' Copies one route point into a new RoutesWaypoints row, keyed by IndexFil and IndexRte to its
    ''' route. It follows the same rule as CaricaRte for optional values, and it needs
    ''' extensions.wptoptions, its proxCircle.fill and extensions.text to exist.
    ''' </summary>
    Private Sub CaricaRteWpt(ByVal lRteWpt As Cartography.XsdGpx.wptType, ByVal iFil As Integer, ByVal iRte As Integer, ByVal iRteWpt As Integer)
        Dim drRteWpt As DataRow

        Try
            drRteWpt = Dataset11.RoutesWaypoints.NewRow
            drRteWpt("IndexFil") = iFil
            drRteWpt("IndexRte") = iRte
            ' IndexWpt is one-based: the point at index 0 is stored as 1.
            drRteWpt("IndexWpt") = iRteWpt + 1
            drRteWpt("WaypointName") = lRteWpt.name
            drRteWpt("Comment") = lRteWpt.cmt
            drRteWpt("Description") = lRteWpt.desc
            drRteWpt("Source") = lRteWpt.src
            drRteWpt("Link") = App.EncodeGpxLinks(lRteWpt.linkCollection)
            drRteWpt("Symbol") = lRteWpt.sym
            drRteWpt("Type") = lRteWpt.type
            ' Keeps the position in radians for calculations, while the Coordinates column holds a
            ' formatted string for display.
            drRteWpt("LongitudeRad") = Cartography.Functions.DegToRad(Convert.ToDouble(lRteWpt.lon))
            drRteWpt("LatitudeRad") = Cartography.Functions.DegToRad(Convert.ToDouble(lRteWpt.lat))
            ' Coordinates are formatted from the GPX datum to the form's datum and projection,
            ' using the decimals chosen in preferences, with two spaces between the parts.
            drRteWpt("Coordinates") = Cartography.FunctionsCoord.GetCoordString(App.gPreferences.general.viewDegree, Convert.ToDouble(lRteWpt.lon), Convert.ToDouble(lRteWpt.lat), App.gGpxDatum, mDatumMet, mProjectionMet, App.gPreferences.general.viewDecimalDeg, App.gPreferences.general.viewDecimalMin, App.gPreferences.general.viewDecimalSec, App.gPreferences.general.viewDecimalRad, App.gPreferences.general.viewDecimalMet, "  ")
            ' Elevation is divided by App.gElevationScale and rounded to the elevation decimals;
            ' with scale 1 and 1 decimal, 1234.567 becomes 1234.6.
            If lRteWpt.peleSpecified Then drRteWpt("Elevation") = Math.Round(CDbl(lRteWpt.ele) / App.gElevationScale, App.gPreferences.elevation.decimal)
            ' Times are converted to local time for display.
            If lRteWpt.ptimeSpecified Then drRteWpt("Datetime") = lRteWpt.time.ToLocalTime
            If lRteWpt.pmagvarSpecified Then drRteWpt("MagVar") = lRteWpt.magvar
            If lRteWpt.pgeoidheightSpecified Then drRteWpt("GeoidHeight") = lRteWpt.geoidheight
            ' The fix value is stored as a number through GetHashCode.
            If lRteWpt.pfixSpecified Then drRteWpt("Fix") = lRteWpt.fix.GetHashCode
            If Not IsNothing(lRteWpt.sat) Then drRteWpt("Sat") = lRteWpt.sat
            If lRteWpt.phdopSpecified Then drRteWpt("HDop") = lRteWpt.hdop
            If lRteWpt.pvdopSpecified Then drRteWpt("VDop") = lRteWpt.vdop
            If lRteWpt.ppdopSpecified Then drRteWpt("PDop") = lRteWpt.pdop
            If lRteWpt.pageofdgpsdataSpecified Then drRteWpt("AgeofDgpsData") = lRteWpt.ageofdgpsdata
            If Not IsNothing(lRteWpt.dgpsid) Then drRteWpt("DgpsId") = lRteWpt.dgpsid
            If lRteWpt.extensions.wptoptions.pshapevisSpecified Then
                drRteWpt("ShapeVis") = lRteWpt.extensions.wptoptions.shapevis
            End If
            If lRteWpt.extensions.wptoptions.plabelvisSpecified Then
                drRteWpt("LabelVis") = lRteWpt.extensions.wptoptions.labelvis
            End If
            If lRteWpt.extensions.wptoptions.pproxcirclevisSpecified Then
                drRteWpt("ProxCircleVis") = lRteWpt.extensions.wptoptions.proxcirclevis
            End If
            If Not IsNothing(lRteWpt.extensions.wptoptions.posBitmap) Then
                ' An empty bitmap name is skipped, and the column is set only when
                ' App.GetWaypointImagePath returns a path.
                If lRteWpt.extensions.wptoptions.posBitmap <> "" Then
                    Dim lImage As String = App.GetWaypointImagePath(lRteWpt.extensions.wptoptions.posBitmap)
                    If Not lImage Is Nothing Then drRteWpt("PosBitmap") = lImage
                End If
            End If
            If Not IsNothing(lRteWpt.extensions.wptoptions.selected) Then
                drRteWpt("Selected") = lRteWpt.extensions.wptoptions.selected
            End If

            If Not IsNothing(lRteWpt.extensions.text.font) Then
                If lRteWpt.extensions.text.font.size > 0 Then
                    Dim lFont As System.Drawing.Font = Cartography.Functions.GpxStyleToFont(lRteWpt.extensions.text.font)
                    drRteWpt("FontFamily") = lFont.FontFamily.Name
                    drRteWpt("FontSize") = lFont.Size
                    drRteWpt("FontBold") = lFont.Bold
                    drRteWpt("FontItalic") = lFont.Italic
                    lFont.Dispose()
                End If
            End If
            If Not IsNothing(lRteWpt.extensions.text.color) Then
                drRteWpt("FontColor") = Cartography.Functions.RgbToColor(lRteWpt.extensions.text.color).ToArgb
            End If

            If Not IsNothing(lRteWpt.extensions.wptoptions.proxCircle.fill.color) Then
                ' As for route lines, the circle colour is stored only when it has exactly three
                ' elements.
                If lRteWpt.extensions.wptoptions.proxCircle.fill.color.Length = 3 Then
                    drRteWpt("ProxCircleColor") = Cartography.Functions.RgbToColor(lRteWpt.extensions.wptoptions.proxCircle.fill.color).ToArgb
                End If
            End If
            If lRteWpt.extensions.wptoptions.proxCircle.fill.popacitySpecified Then
                drRteWpt("ProxCircleOpacity") = lRteWpt.extensions.wptoptions.proxCircle.fill.opacity
            End If
            If lRteWpt.extensions.wptoptions.proxCircle.pwidthMetersSpecified Then
                ' The radius is divided by mShortDistanceScale and rounded to the short-distance
                ' decimals; with a scale of 1000 and 2 decimals, 1500 becomes 1.5.
                drRteWpt("ProxCircleWidthMeters") = Math.Round(CDbl(lRteWpt.extensions.wptoptions.proxCircle.widthMeters) / mShortDistanceScale, App.gPreferences.shortDistance.decimal)
            End If

            If lRteWpt.extensions.wptoptions.ptextShiftXSpecified Then
                drRteWpt("TextShiftX") = lRteWpt.extensions.wptoptions.textShiftX
            End If
            If lRteWpt.extensions.wptoptions.ptextShiftYSpecified Then
                drRteWpt("TextShiftY") = lRteWpt.extensions.wptoptions.textShiftY
            End If
            If lRteWpt.extensions.wptoptions.ptextRotationSpecified Then
                drRteWpt("TextRotation") = lRteWpt.extensions.wptoptions.textRotation
            End If

            ' Adding the row last means a point that fails partway adds nothing to the table.
            Dataset11.RoutesWaypoints.Rows.Add(drRteWpt)
        Catch ex As Exception
            App.FatalError(New WinForm.ErrorMessage(ex))
            End
        End Try
    End Sub
End Class
