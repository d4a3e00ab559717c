' Rebuilds the data behind the track list form. CaricaDati detaches both grids, empties Dataset11
' and bulk-loads it: CaricaTrk adds one Tracks row per track, and CaricaTrkPnt adds one
' TracksPoints row per point. Each point row carries the same IndexFil and IndexTrk values as its
' track row. The lookup tables for width, pattern, activity and coloring are then refilled, and
' the grids are bound again. When mChoose is set, every loaded GPX file is walked; otherwise only
' the current file is walked, using file index -1. Any exception goes to App.FatalError and ends
' the program.
Imports Cartography
Imports Cartography.XsdGpx
Imports Cartography.XsdDatums
Imports Cartography.XsdMap
Imports WinForm
Imports WeifenLuo.WinFormsUI.Docking

Partial Friend Class frmListTracks
    Inherits DockContent

    ' ***************************************************************************************************
    '
    ' Liste tracce
    '
    ' ***************************************************************************************************


#Region " Carica Dati "

    ''' <summary>
    ''' Can run more than once. Dataset11.Clear empties the lookup tables too, so refilling them
    ''' below adds no duplicate rows.
    ''' </summary>
    Public Sub CaricaDati()

        Try

            Me.Cursor = Cursors.WaitCursor

            ' The grids are unbound first, so they are not updated for every row cleared or added
            ' during the reload.
            grdTracks.DataSource = Nothing
            grdTrackPoints.DataSource = Nothing

            Dataset11.Clear()
            ' Constraint checks are turned off while rows are added and turned back on after
            ' loading. At that point every loaded row is checked at once, and a violation throws
            ' into the Catch below.
            Dataset11.EnforceConstraints = False

            ' Disabilita notifiche
            Dataset11.Tracks.BeginLoadData()
            ' BeginLoadData suspends notifications and index upkeep for the bulk insert. It must
            ' be paired with the EndLoadData calls after loading. The lookup tables are filled
            ' without it, since they hold only a few rows.
            Dataset11.TracksPoints.BeginLoadData()

            ' Carica tracks
            If mChoose Then
                ' The zero-based file, track, segment and point positions are passed down. This
                ' lets each row be matched back to its place in mGpxs.
                For indexFile As Integer = 0 To mGpxs.gpxFileCollection.Count - 1
                    With mGpxs.gpxFileCollection(indexFile).gpxs
                        For indexTrk = 0 To .trkCollection.Count - 1
                            With .trkCollection(indexTrk)
                                ' The track row is added before its points.
                                CaricaTrk(mGpxs.gpxFileCollection(indexFile).gpxs.trkCollection(indexTrk), indexFile, indexTrk)
                                ' Carica trackpoints
                                For indexTrkSeg = 0 To mGpxs.gpxFileCollection(indexFile).gpxs.trkCollection(indexTrk).trksegCollection.Count - 1
                                    ' All segments of a track are flattened into one run of point
                                    ' rows. The segment position is kept as SegmentNumber.
                                    For indexTrkPnt = 0 To mGpxs.gpxFileCollection(indexFile).gpxs.trkCollection(indexTrk).trksegCollection(indexTrkSeg).trkptCollection.Count - 1
                                        CaricaTrkPnt(mGpxs.gpxFileCollection(indexFile).gpxs.trkCollection(indexTrk).trksegCollection(indexTrkSeg).trkptCollection(indexTrkPnt), indexFile, indexTrk, indexTrkSeg, indexTrkPnt)
                                    Next
                                Next
                            End With
                        Next
                    End With
                Next
            Else
                ' Only the file at mGpxs.currentGpx is loaded. Its rows get file index -1 in place
                ' of a position in gpxFileCollection.
                With mGpxs.gpxFileCollection(mGpxs.currentGpx).gpxs
                    For indexTrk = 0 To .trkCollection.Count - 1
                        With .trkCollection(indexTrk)
                            CaricaTrk(mGpxs.gpxFileCollection(mGpxs.currentGpx).gpxs.trkCollection(indexTrk), -1, indexTrk)
                            ' Carica trackpoints
                            For indexTrkSeg = 0 To mGpxs.gpxFileCollection(mGpxs.currentGpx).gpxs.trkCollection(indexTrk).trksegCollection.Count - 1
                                For indexTrkPnt = 0 To mGpxs.gpxFileCollection(mGpxs.currentGpx).gpxs.trkCollection(indexTrk).trksegCollection(indexTrkSeg).trkptCollection.Count - 1
                                    CaricaTrkPnt(mGpxs.gpxFileCollection(mGpxs.currentGpx).gpxs.trkCollection(indexTrk).trksegCollection(indexTrkSeg).trkptCollection(indexTrkPnt), -1, indexTrk, indexTrkSeg, indexTrkPnt)
                                Next
                            Next
                        End With
                    Next
                End With
            End If

            ' Spessori
            Dim dataRow As DataRow = Dataset11.LineWidth.NewRow
            ' The first row is added with no Num, giving a blank entry ahead of widths 1 to 25, so
            ' the table holds 26 rows.
            Dataset11.LineWidth.Rows.Add(dataRow)
            For id = 1 To 25
                dataRow = Dataset11.LineWidth.NewRow
                dataRow("Num") = id
                Dataset11.LineWidth.Rows.Add(dataRow)
            Next

            ' Pattern
            Dim dataRow2 As DataRow = Dataset11.LinePattern.NewRow
            ' Same layout as the widths: a blank row, then five pattern names, six rows in all.
            Dataset11.LinePattern.Rows.Add(dataRow2)
            dataRow2 = Dataset11.LinePattern.NewRow
            dataRow2("Pattern") = "Solid"
            Dataset11.LinePattern.Rows.Add(dataRow2)
            dataRow2 = Dataset11.LinePattern.NewRow
            dataRow2("Pattern") = "Dash"
            Dataset11.LinePattern.Rows.Add(dataRow2)
            dataRow2 = Dataset11.LinePattern.NewRow
            dataRow2("Pattern") = "Dot"
            Dataset11.LinePattern.Rows.Add(dataRow2)
            dataRow2 = Dataset11.LinePattern.NewRow
            dataRow2("Pattern") = "DashDot"
            Dataset11.LinePattern.Rows.Add(dataRow2)
            dataRow2 = Dataset11.LinePattern.NewRow
            dataRow2("Pattern") = "DashDotDot"
            Dataset11.LinePattern.Rows.Add(dataRow2)

            ' Activity
            Dim dataRow3 As DataRow = Dataset11.Activity.NewRow
            ' A blank row, then three activities.
            Dataset11.Activity.Rows.Add(dataRow3)
            dataRow3 = Dataset11.Activity.NewRow
            dataRow3("Activity") = "trekking"
            Dataset11.Activity.Rows.Add(dataRow3)
            dataRow3 = Dataset11.Activity.NewRow
            dataRow3("Activity") = "bike"
            Dataset11.Activity.Rows.Add(dataRow3)
            dataRow3 = Dataset11.Activity.NewRow
            dataRow3("Activity") = "car"
            Dataset11.Activity.Rows.Add(dataRow3)

            ' Coloring
            Dim dataRow4 As DataRow = Dataset11.ColoringAccordingTo.NewRow
            ' A blank row, then five coloring modes.
            Dataset11.ColoringAccordingTo.Rows.Add(dataRow4)
            dataRow4 = Dataset11.ColoringAccordingTo.NewRow
            dataRow4("ColoringAccordingTo") = "none"
            Dataset11.ColoringAccordingTo.Rows.Add(dataRow4)
            dataRow4 = Dataset11.ColoringAccordingTo.NewRow
            dataRow4("ColoringAccordingTo") = "slope"
            Dataset11.ColoringAccordingTo.Rows.Add(dataRow4)
            dataRow4 = Dataset11.ColoringAccordingTo.NewRow
            dataRow4("ColoringAccordingTo") = "sun exposure"
            Dataset11.ColoringAccordingTo.Rows.Add(dataRow4)
            dataRow4 = Dataset11.ColoringAccordingTo.NewRow
            dataRow4("ColoringAccordingTo") = "temperature"
            Dataset11.ColoringAccordingTo.Rows.Add(dataRow4)
            dataRow4 = Dataset11.ColoringAccordingTo.NewRow
            dataRow4("ColoringAccordingTo") = "effort"
            Dataset11.ColoringAccordingTo.Rows.Add(dataRow4)

            ' Abilita notifiche
            Dataset11.Tracks.EndLoadData()
            Dataset11.TracksPoints.EndLoadData()

            ' Turning constraints back on checks every row loaded above. A failure throws and is
            ' handled as fatal.
            Dataset11.EnforceConstraints = True
            ' AcceptChanges marks all loaded rows as Unchanged. After this, only the user's later
            ' edits show up as changes in RowState.
            Dataset11.AcceptChanges()

            grdTracks.DataSource = TracksBindingSource

            If grdTracks.RowCount > 0 Then
                ' Guarded because an empty grid has no row 0. Setting the name cell makes the
                ' first track the current row.
                grdTracks.CurrentCell = grdTracks.Rows(0).Cells(trkNameDataGridViewTextBoxColumn.Name)
            End If
            ' The points grid finds its columns' fields in the list it is bound to: with no track
            ' the list has none until a track is current (here the new row of an empty list).
            grdTrackPoints.DataSource = TrackPointsBindingSource
            grdTracks.Focus()

        Catch ex As Exception
            App.FatalError(New ErrorMessage(ex))
            End
        Finally
            ' Restores the default cursor once loading ends.
            Me.Cursor = Cursors.Default
        End Try

    End Sub

    ''' <summary>
    ''' Copies one track into a new Tracks row. Optional values are written only when their
    ''' Specified flag is set or the reference is not Nothing; otherwise the column keeps its
    ''' default. Colors become ARGB integers, and widths in meters are converted to the
    ''' short-distance display unit.
    ''' </summary>
    Private Sub CaricaTrk(ByVal lTrk As Cartography.XsdGpx.trkType, ByVal iFil As Integer, ByVal iTrk As Integer)

        Try

            Dim dataRow5 As DataRow = Dataset11.Tracks.NewRow
            dataRow5("IndexFil") = iFil
            dataRow5("IndexTrk") = iTrk
            dataRow5("Name") = lTrk.name
            dataRow5("Comment") = lTrk.cmt
            dataRow5("Description") = lTrk.desc
            dataRow5("Source") = lTrk.src
            dataRow5("Link") = App.EncodeGpxLinks(lTrk.linkCollection)
            dataRow5("Type") = lTrk.type
            ' A missing track number leaves the Number column unset, not zero.
            If Not IsNothing(lTrk.number) Then dataRow5("Number") = lTrk.number
            If lTrk.extensions.trkoptions.pshapevisSpecified Then dataRow5("ShapeVis") = lTrk.extensions.trkoptions.shapevis
            If lTrk.extensions.trkoptions.plabelvisSpecified Then dataRow5("LabelVis") = lTrk.extensions.trkoptions.labelvis
            If lTrk.extensions.trkoptions.ppositionvisSpecified Then dataRow5("PositionVis") = lTrk.extensions.trkoptions.positionvis
            If lTrk.extensions.trkoptions.pproxcirclevisSpecified Then dataRow5("ProxCircleVis") = lTrk.extensions.trkoptions.proxcirclevis
            If lTrk.extensions.trkoptions.pbandvisSpecified Then dataRow5("BandVis") = lTrk.extensions.trkoptions.bandvis
            If lTrk.extensions.trkoptions.pbearingvisSpecified Then dataRow5("BearingLineVis") = lTrk.extensions.trkoptions.bearingvis
            If Not IsNothing(lTrk.extensions.trkoptions.activity) Then dataRow5("Activity") = lTrk.extensions.trkoptions.activity
            If Not IsNothing(lTrk.extensions.trkoptions.coloringAccordingTo) Then dataRow5("ColoringAccordingTo") = lTrk.extensions.trkoptions.coloringAccordingTo
            If Not IsNothing(lTrk.extensions.trkoptions.selected) Then dataRow5("Selected") = lTrk.extensions.trkoptions.selected
            ' A line color is used only when it has exactly three components. Any other length
            ' leaves Color unset.
            If Not IsNothing(lTrk.extensions.line.color) AndAlso lTrk.extensions.line.color.Length = 3 Then dataRow5("Color") = Cartography.Functions.RgbToColor(lTrk.extensions.line.color).ToArgb
            If lTrk.extensions.line.pwidthSpecified Then dataRow5("LWidth") = lTrk.extensions.line.width
            If Not IsNothing(lTrk.extensions.line.pattern) Then dataRow5("LPattern") = lTrk.extensions.line.pattern
            If Not IsNothing(lTrk.extensions.trkoptions.proxCircle.fill.color) AndAlso lTrk.extensions.trkoptions.proxCircle.fill.color.Length = 3 Then dataRow5("ProxCircleColor") = Cartography.Functions.RgbToColor(lTrk.extensions.trkoptions.proxCircle.fill.color).ToArgb
            If lTrk.extensions.trkoptions.proxCircle.fill.popacitySpecified Then dataRow5("ProxCircleOpacity") = lTrk.extensions.trkoptions.proxCircle.fill.opacity
            ' The meters are divided by mShortDistanceScale and rounded to the preferred decimals.
            ' For example, 250 meters with a scale of 1000 and 2 decimals stores 0.25.
            If lTrk.extensions.trkoptions.proxCircle.pwidthMetersSpecified Then dataRow5("ProxCircleWidthMeters") = Math.Round(Convert.ToDouble(lTrk.extensions.trkoptions.proxCircle.widthMeters) / mShortDistanceScale, App.gPreferences.shortDistance.decimal)
            If Not IsNothing(lTrk.extensions.trkoptions.band.fill.color) AndAlso lTrk.extensions.trkoptions.band.fill.color.Length = 3 Then dataRow5("BandColor") = Cartography.Functions.RgbToColor(lTrk.extensions.trkoptions.band.fill.color).ToArgb
            If lTrk.extensions.trkoptions.band.fill.popacitySpecified Then dataRow5("BandOpacity") = lTrk.extensions.trkoptions.band.fill.opacity
            ' The band width uses the same conversion and rounding as the proximity circle width.
            If lTrk.extensions.trkoptions.band.pwidthMetersSpecified Then dataRow5("BandWidthMeters") = Math.Round(Convert.ToDouble(lTrk.extensions.trkoptions.band.widthMeters) / mShortDistanceScale, App.gPreferences.shortDistance.decimal)
            If Not IsNothing(lTrk.extensions.trkoptions.bearing.line.color) AndAlso lTrk.extensions.trkoptions.bearing.line.color.Length = 3 Then dataRow5("BearingLineColor") = Cartography.Functions.RgbToColor(lTrk.extensions.trkoptions.bearing.line.color).ToArgb
            If lTrk.extensions.trkoptions.bearing.line.pwidthSpecified Then dataRow5("BearingLineWidth") = lTrk.extensions.trkoptions.bearing.line.width
            ' An empty file name is treated the same as a missing one.
            If Not IsNothing(lTrk.extensions.trkoptions.endPosBitmap) AndAlso lTrk.extensions.trkoptions.endPosBitmap <> "" Then dataRow5("EndPosBitmap") = lTrk.extensions.trkoptions.endPosBitmap

            ' Etichetta
            If Not IsNothing(lTrk.extensions.text.font) AndAlso lTrk.extensions.text.font.size > 0 Then
                ' Only the family name, size, bold and italic of the resulting Font are kept.
                Dim lFont As Font = Cartography.Functions.GpxStyleToFont(lTrk.extensions.text.font)
                dataRow5("FontFamily") = lFont.FontFamily.Name
                dataRow5("FontSize") = lFont.Size
                dataRow5("FontBold") = lFont.Bold
                dataRow5("FontItalic") = lFont.Italic
            End If
            If Not IsNothing(lTrk.extensions.text.color) Then dataRow5("FontColor") = Cartography.Functions.RgbToColor(lTrk.extensions.text.color).ToArgb
            ' Label offsets and rotation are copied as stored, with no unit conversion.
            If lTrk.extensions.trkoptions.ptextShiftXSpecified Then dataRow5("TextShiftX") = lTrk.extensions.trkoptions.textShiftX
            If lTrk.extensions.trkoptions.ptextShiftYSpecified Then dataRow5("TextShiftY") = lTrk.extensions.trkoptions.textShiftY
            If lTrk.extensions.trkoptions.ptextRotationSpecified Then dataRow5("TextRotation") = lTrk.extensions.trkoptions.textRotation

            ' Numero segmenti e punti
            dataRow5("NumSegs") = lTrk.trksegCollection.Count
            Dim num As Integer = 0
            For i As Integer = 0 To lTrk.trksegCollection.Count - 1
                num += lTrk.trksegCollection(i).trkptCollection.Count
            Next
            dataRow5("NumPoints") = num

            ' The row is added only after every field is set.
            Dataset11.Tracks.Rows.Add(dataRow5)

        Catch ex As Exception
            App.FatalError(New ErrorMessage(ex))
            End
        End Try

    End Sub

    ''' <summary>
    ''' Adds one TracksPoints row for one point. SegmentNumber and PointNumber are stored one-based,
    ''' so the first point of the second segment reads segment 2, point 1. Measured values are
    ''' converted to display units with the App scale factors and rounded to the decimals in the
    ''' preferences.
    ''' </summary>
    Private Sub CaricaTrkPnt(ByVal lTrkPnt As wptType, ByVal iFil As Integer, ByVal iTrk As Integer, ByVal iTrkSeg As Integer, ByVal iTrkPnt As Integer)

        Try

            Dim dataRow5 As DataRow = Dataset11.TracksPoints.NewRow
            dataRow5("IndexFil") = iFil
            dataRow5("IndexTrk") = iTrk
            dataRow5("SegmentNumber") = iTrkSeg + 1
            dataRow5("PointNumber") = iTrkPnt + 1
            dataRow5("Name") = lTrkPnt.name
            dataRow5("Comment") = lTrkPnt.cmt
            dataRow5("Description") = lTrkPnt.desc
            dataRow5("Source") = lTrkPnt.src
            dataRow5("Link") = App.EncodeGpxLinks(lTrkPnt.linkCollection)
            dataRow5("Symbol") = lTrkPnt.sym
            dataRow5("Type") = lTrkPnt.type
            ' Longitude and latitude are kept in radians next to the formatted Coordinates text.
            dataRow5("LongitudeRad") = Cartography.Functions.DegToRad(Convert.ToDouble(lTrkPnt.lon))
            dataRow5("LatitudeRad") = Cartography.Functions.DegToRad(Convert.ToDouble(lTrkPnt.lat))
            ' The text is built from degrees in the GPX datum. It uses the chosen view, mDatumMet
            ' and mProjectionMet, the decimals for each unit, and a two-space separator.
            dataRow5("Coordinates") = FunctionsCoord.GetCoordString(App.gPreferences.general.viewDegree, Convert.ToDouble(lTrkPnt.lon), Convert.ToDouble(lTrkPnt.lat), App.gGpxDatum, mDatumMet, mProjectionMet, App.gPreferences.general.viewDecimalDeg, App.gPreferences.general.viewDecimalMin, App.gPreferences.general.viewDecimalSec, App.gPreferences.general.viewDecimalRad, App.gPreferences.general.viewDecimalMet, "  ")
            ' For example, an elevation of 1234.56 with gElevationScale 1 and 1 decimal is stored
            ' as 1234.6.
            If lTrkPnt.peleSpecified Then dataRow5("Elevation") = Math.Round(Convert.ToDouble(lTrkPnt.ele) / App.gElevationScale, App.gPreferences.elevation.decimal)
            ' The time is shown converted to local time.
            If lTrkPnt.ptimeSpecified Then dataRow5("Datetime") = lTrkPnt.time.ToLocalTime
            If lTrkPnt.pmagvarSpecified Then dataRow5("MagVar") = lTrkPnt.magvar
            If lTrkPnt.pgeoidheightSpecified Then dataRow5("GeoidHeight") = lTrkPnt.geoidheight
            ' If fix is an enum, GetHashCode returns its underlying numeric value.
            If lTrkPnt.pfixSpecified Then dataRow5("Fix") = lTrkPnt.fix.GetHashCode
            If Not IsNothing(lTrkPnt.sat) Then dataRow5("Sat") = lTrkPnt.sat
            If lTrkPnt.phdopSpecified Then dataRow5("HDop") = lTrkPnt.hdop
            If lTrkPnt.pvdopSpecified Then dataRow5("VDop") = lTrkPnt.vdop
            If lTrkPnt.ppdopSpecified Then dataRow5("PDop") = lTrkPnt.pdop
            If lTrkPnt.pageofdgpsdataSpecified Then dataRow5("AgeofDgpsData") = lTrkPnt.ageofdgpsdata
            If Not IsNothing(lTrkPnt.dgpsid) Then dataRow5("DgpsId") = lTrkPnt.dgpsid
            ' Stile
            If Not IsNothing(lTrkPnt.extensions.wptoptions.selected) Then dataRow5("Selected") = lTrkPnt.extensions.wptoptions.selected
            ' Estensioni
            If lTrkPnt.extensions.TrackPointExtension.patempSpecified Then dataRow5("ATemp") = Math.Round(lTrkPnt.extensions.TrackPointExtension.atemp / App.gTemperatureScale + App.gTemperatureOffset, App.gPreferences.temperature.decimal)
            ' Both temperatures are divided by gTemperatureScale, then gTemperatureOffset is
            ' added. For example, 20 with a scale of 5/9 and an offset of 32 gives 68.
            If lTrkPnt.extensions.TrackPointExtension.pwtempSpecified Then dataRow5("WTemp") = Math.Round(lTrkPnt.extensions.TrackPointExtension.wtemp / App.gTemperatureScale + App.gTemperatureOffset, App.gPreferences.temperature.decimal)
            ' Depth reuses the elevation scale and decimals.
            If lTrkPnt.extensions.TrackPointExtension.pdepthSpecified Then dataRow5("Depth") = Math.Round(lTrkPnt.extensions.TrackPointExtension.depth / App.gElevationScale, App.gPreferences.elevation.decimal)
            If lTrkPnt.extensions.TrackPointExtension.phrSpecified Then dataRow5("HR") = lTrkPnt.extensions.TrackPointExtension.hr
            If lTrkPnt.extensions.TrackPointExtension.pcadSpecified Then dataRow5("Cad") = lTrkPnt.extensions.TrackPointExtension.cad
            ' Speed is multiplied by 3600 and then divided by gSpeedScale. For example, 5 with
            ' gSpeedScale 1000 stores 18.
            If lTrkPnt.extensions.TrackPointExtension.pspeedSpecified Then dataRow5("Speed") = Math.Round(lTrkPnt.extensions.TrackPointExtension.speed * 3600 / App.gSpeedScale, App.gPreferences.speed.decimal)
            ' Angoli
            If lTrkPnt.extensions.TrackPointExtension.pcourseSpecified Then dataRow5("Course") = Math.Round(Cartography.Functions.DegToRad(Convert.ToDouble(lTrkPnt.extensions.TrackPointExtension.course)) / App.gCourseScale, App.gPreferences.course.decimal)
            ' Course and bearing are converted from degrees to radians, then divided by
            ' gCourseScale. For example, 90 degrees is about 1.5708 radians, and with gCourseScale
            ' equal to pi/180 this stores 90 again.
            If lTrkPnt.extensions.TrackPointExtension.pbearingSpecified Then dataRow5("Bearing") = Math.Round(Cartography.Functions.DegToRad(Convert.ToDouble(lTrkPnt.extensions.TrackPointExtension.bearing)) / App.gCourseScale, App.gPreferences.course.decimal)

            ' The point row is added after all its optional columns are set.
            Dataset11.TracksPoints.Rows.Add(dataRow5)

        Catch ex As Exception
            ' An error on any single point ends the whole program, not just that row.
            App.FatalError(New ErrorMessage(ex))
            End
        End Try

    End Sub

#End Region


End Class
