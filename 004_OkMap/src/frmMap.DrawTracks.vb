' Renders every loaded GPX track onto the map's Graphics in three passes over all files and their
' tracks. The first pass runs only when bands are switched on and draws a wide hatched band under
' each track. The second pass draws the track lines, optionally coloured point by point, and
' registers clickable annotations for tracks and for the points of selected tracks. The third pass
' decorates only the last point of each track with a proximity circle, a label, a bearing line and
' a rotated end-position image. Each point is converted from the GPX datum to the map datum,
' projected, and turned into device pixels before it is tested for visibility.
Imports System.Collections.Concurrent
Imports System.IO
Imports WeifenLuo.WinFormsUI.Docking
Imports Cartography
Imports Cartography.XsdDatums
Imports datumType = Cartography.XsdDatums.datumType
Imports Cartography.XsdMap
Imports Cartography.Functions
Imports Cartography.FunctionsCoord
Imports Cartography.FunctionsRaster
Imports Cartography.FunctionsMapHillshade
Imports Cartography.FunctionsMapSlope
Imports Cartography.FunctionsMapAspect
Imports Cartography.FunctionsMapFlow
Imports Cartography.FunctionsMapVaria
Imports Cartography.FunctionsMapRef
Imports Cartography.XsdTiles
Imports Cartography.XsdTrk
Imports Cartography.XsdGpx
Imports Cartography.XsdGpxStyle
Imports Cartography.XsdGpxOkmap
Imports Cartography.FunctionsStats
Imports Cartography.FunctionsTrkStats
Imports Cartography.SunPosition
Imports Cartography.FunctionsTrkDraw
Imports System.Data.OleDb
Imports System.Data.SqlClient
Imports System.Data.SQLite
Imports System.Drawing.Drawing2D
Imports System.Xml.Serialization
Imports Newtonsoft.Json
Imports WinForm.Tiles
Imports ImgFreeimage
Imports My.Resources
Imports Microsoft.Web.WebView2.Core

Partial Public Class frmMap
    Inherits DockContent


    ''' <summary>
    ''' The caller's pens, font, brush and bitmap are read but never disposed here: penTrk gives the
    ''' default line style, penTrkB the default bearing style, bmpTrkE is copied for the end image,
    ''' and fonTrk and bruTrk are the label defaults. Any exception stops the remaining drawing and
    ''' is shown through WinForm.ErrorMessage instead of reaching the paint caller.
    ''' </summary>
    Private Sub DrawTrk(ByRef gra As Graphics, ByVal penTrk As Pen, ByVal bmpTrkE As Bitmap, ByVal penTrkB As Pen, ByVal fonTrk As Font, ByVal bruTrk As SolidBrush, gpxs As AppPub.gpxFiles, mapDatum As datumType, mapProjection As projectionType)
        ' Declared outside the loops so it keeps its value from one track to the next; each track
        ' normally resets it in the second pass.
        Dim colorMode As TrkColorModeEnum
        Try

            If (Not mView.TracksChecked) Then Exit Sub


            ' The map bounds are converted to radians once so that the second pass can compare
            ' them with the datum-converted point coordinates, which are also in radians.
            Dim minLonM As Double = DegToRad(mMap.metadata.bounds.minlon)
            Dim maxLonM As Double = DegToRad(mMap.metadata.bounds.maxlon)
            Dim minLatM As Double = DegToRad(mMap.metadata.bounds.minlat)
            Dim maxLatM As Double = DegToRad(mMap.metadata.bounds.maxlat)


            If (mView.TracksBandsChecked) Then
                For ig As Integer = 0 To gpxs.gpxFileCollection.Count - 1 'For each file
                    For ir As Integer = 0 To gpxs.gpxFileCollection(ig).gpxs.trkCollection.Count - 1

                        Dim trk As trkType = gpxs.gpxFileCollection(ig).gpxs.trkCollection(ir)


                        ' A track whose shape is explicitly hidden gets no band. The band is also
                        ' skipped when it is explicitly hidden; an unspecified flag counts as
                        ' visible.
                        If ((trk.extensions.trkoptions.pshapevisSpecified = True AndAlso trk.extensions.trkoptions.shapevis = False)) Then Continue For
                        If ((trk.extensions.trkoptions.pbandvisSpecified = True AndAlso trk.extensions.trkoptions.bandvis = False)) Then Continue For


                        ' The global preference opacity applies unless the track sets its own, and
                        ' the hatch density is chosen from that opacity.
                        Dim opacityB As Decimal = App.gPreferences.track.band.fill.opacity
                        If (trk.extensions.trkoptions.band.fill.popacitySpecified) Then opacityB = trk.extensions.trkoptions.band.fill.opacity

                        Dim bandHatch As HatchStyle = GetHatchStyleFromOpacity(opacityB)

                        Dim brushTrkB As HatchBrush
                        Dim penTrkBorder As Pen

                        ' A track colour is used only when it has exactly three components;
                        ' otherwise the preference colour fills the band. The background is
                        ' transparent, so only the hatch lines cover the map.
                        If (trk.extensions.trkoptions.band.fill.color IsNot Nothing AndAlso trk.extensions.trkoptions.band.fill.color.Length = 3) Then
                            brushTrkB = New HatchBrush(bandHatch, RgbToColor(trk.extensions.trkoptions.band.fill.color), Color.Transparent)
                        Else
                            brushTrkB = New HatchBrush(bandHatch, RgbToColor(App.gPreferences.track.band.fill.color), Color.Transparent)
                        End If


                        ' The band width is stored in metres and divided by mScaleFact, then
                        ' rounded to whole pixels. For example, 50 m at mScaleFact 2.5 gives a 20
                        ' px pen. A width of zero or less on the track falls back to the
                        ' preference width.
                        If (trk.extensions.trkoptions.band.widthMeters > 0) Then
                            penTrkBorder = New Pen(brushTrkB, Convert.ToInt32(trk.extensions.trkoptions.band.widthMeters / mScaleFact))
                        Else
                            penTrkBorder = New Pen(brushTrkB, Convert.ToInt32(App.gPreferences.track.band.widthMeters / mScaleFact))
                        End If

                        ' Round joins and caps keep the wide band free of notches and square ends
                        ' where consecutive segments meet.
                        penTrkBorder.LineJoin = LineJoin.Round
                        penTrkBorder.StartCap = LineCap.Round
                        penTrkBorder.EndCap = LineCap.Round


                        For isg As Integer = 0 To trk.trksegCollection.Count - 1
                            Dim seg As trksegType = trk.trksegCollection(isg)
                            Dim pointIsVisible As Boolean = False
                            ' This starts as Nothing and grows through AddPoint, one device point
                            ' per projected track point, so each segment builds its own path.
                            Dim pointsPath() As Point = Nothing


                            For ip As Integer = 0 To seg.trkptCollection.Count - 1 'For each point

                                Dim pnt As wptType = seg.trkptCollection(ip)

                                Dim geoPointRadDatum As GeoCoordRad
                                Dim cartMeterPoint As CartMeters

                                geoPointRadDatum = New GeoCoordRad(DegToRad(pnt.lon), DegToRad(pnt.lat), 0)


                                ' Convert coordinates to specific Datum (WGS84 by default)
                                geoPointRadDatum = ConvDatum(geoPointRadDatum, App.gGpxDatum, mapDatum)

                                'Project coordinates in specific Datum using specific projection
                                cartMeterPoint = AddPoint(pointsPath, geoPointRadDatum, mapDatum, mapProjection)
                                ' A point that AddPoint cannot project is skipped, so it neither
                                ' marks the segment visible nor joins the path.
                                If (cartMeterPoint Is Nothing) Then Continue For

                                Dim pointDevice As Point
                                pointDevice = LDistToPix(cartMeterPoint)
                                ' One visible point is enough for the whole segment to be drawn,
                                ' including the parts that lie off-screen.
                                If (IsVisiblePoint(gra, pointDevice)) Then pointIsVisible = True

                            Next


                            If (pointIsVisible = True) Then
                                If (pointsPath IsNot Nothing AndAlso pointsPath.Length >= 1) Then
                                    ' The band is drawn as separate lines between consecutive path
                                    ' points, starting at index 1. A path with only one point
                                    ' therefore draws nothing.
                                    For or1 As Integer = 0 To pointsPath.Length - 1
                                        If (or1 > 0) Then DrawLine(gra, pointsPath(or1 - 1), pointsPath(or1), penTrkBorder)
                                    Next
                                End If
                            End If

                        Next

                        ' The brush and pen are created anew for each track and released here
                        ' after all its segments are done.
                        brushTrkB?.Dispose()
                        penTrkBorder?.Dispose()

                    Next
                Next
            End If


            ' One black 2 px pen outlines selected points for every track in this pass and is
            ' disposed only at the end of the method.
            Dim penSel As New Pen(Color.Black, 2.0) ' Selection

            For ig As Integer = 0 To gpxs.gpxFileCollection.Count - 1 'For each file
                For ir As Integer = 0 To gpxs.gpxFileCollection(ig).gpxs.trkCollection.Count - 1

                    Dim trk As trkType = gpxs.gpxFileCollection(ig).gpxs.trkCollection(ir)


                    ' Hidden shapes are skipped here as well, but the band visibility flag has no
                    ' effect in this pass.
                    If (trk.extensions.trkoptions.pshapevisSpecified = True AndAlso trk.extensions.trkoptions.shapevis = False) Then Continue For

                    ' The activity starts from the preference and may be overridden by the track.
                    ' Only "bike" and "car" change it, so any other value keeps Trekking, or keeps
                    ' the preference result in the track check.
                    Dim activ As FunctionsStats.Activity = Activity.Trekking
                    Select Case App.gPreferences.statistic.activity
                        Case "bike" : activ = Activity.Bike
                        Case "car" : activ = Activity.Car
                    End Select

                    If (trk.extensions.trkoptions.activity IsNot Nothing) Then
                        Select Case trk.extensions.trkoptions.activity
                            Case "bike" : activ = Activity.Bike
                            Case "car" : activ = Activity.Car
                        End Select
                    End If


                    'Choosing the style
                    Dim penSelected As Pen

                    ' The track's colour and width are each used when valid (three colour
                    ' components, width greater than zero). Whichever one is missing is taken from
                    ' penTrk, so partial track styles mix with the default pen.
                    If (trk.extensions.line.color IsNot Nothing AndAlso trk.extensions.line.color.Length = 3 AndAlso trk.extensions.line.width > 0) Then 'Using the style of the track if it exists
                        penSelected = New Pen((RgbToColor(trk.extensions.line.color)), Convert.ToSingle(trk.extensions.line.width))
                    ElseIf (trk.extensions.line.color IsNot Nothing AndAlso trk.extensions.line.color.Length = 3) Then 'Using the style of the track if it exists
                        penSelected = New Pen((RgbToColor(trk.extensions.line.color)), penTrk.Width)
                    ElseIf (trk.extensions.line.width > 0) Then 'Using the style of the track if it exists
                        penSelected = New Pen((penTrk.Color), Convert.ToSingle(trk.extensions.line.width))
                    Else
                        penSelected = New Pen(penTrk.Color, penTrk.Width)
                    End If

                    ' The dash style is copied from penTrk first because the new Pen starts solid.
                    ' A track pattern then replaces it.
                    penSelected.DashStyle = penTrk.DashStyle
                    If (trk.extensions.line.pattern IsNot Nothing) Then
                        penSelected.DashStyle = PatternToDashStyle(trk.extensions.line.pattern)
                    End If


                    ' A selected track is drawn 2 px wider, and the same widened pen also sizes
                    ' its point markers and hit areas below.
                    If (trk.extensions.trkoptions.selected = True) Then
                        penSelected.Width += 2
                    End If

                    ' This keeps the base colour, because the per-point colouring below changes
                    ' penSelected.Color in place and needs a value to go back to when a point has
                    ' no colour.
                    Dim changeColor As Color = penSelected.Color


                    ' The track setting overrides the preference. Each recognised text maps to a
                    ' colour mode, and the same text later decides which measured value is added
                    ' to point annotations.
                    Dim trkColoringAccording = App.gPreferences.track.coloringAccordingTo
                    If (trk.extensions.trkoptions.coloringAccordingTo IsNot Nothing) Then trkColoringAccording = trk.extensions.trkoptions.coloringAccordingTo
                    Select Case trkColoringAccording
                        Case "none" : colorMode = TrkColorModeEnum.None
                        Case "slope" : colorMode = TrkColorModeEnum.Slope
                        Case "sun exposure" : colorMode = TrkColorModeEnum.SunExposure
                        Case "temperature" : colorMode = TrkColorModeEnum.Temperature
                        Case "effort" : colorMode = TrkColorModeEnum.Effort
                    End Select


                    For isg As Integer = 0 To trk.trksegCollection.Count - 1
                        Dim seg As trksegType = trk.trksegCollection(isg)


                        'Coloring the track
                        Dim pntColList As List(Of TrkColorType) = Nothing
                        ' Colours are computed only when a colouring mode is active. In None mode
                        ' pntColList stays Nothing, and every use of it below is guarded by the
                        ' same mode check.
                        If (colorMode <> TrkColorModeEnum.None) Then pntColList = GetTrackPointColor(activ, colorMode, trk, isg, App.gPreferences.statistic.distanceForSlope)

                        Dim pointIsVisible As Boolean = False
                        Dim pointsPath() As Point = Nothing
                        ' Despite its name, this array holds the datum-converted coordinates in
                        ' radians. They are compared with the radian map bounds further down.
                        Dim geoPointsDegPath() As GeoCoordRad = Nothing
                        ' Point index of each path entry: a point whose projection fails has none.
                        Dim pathPnt As New List(Of Integer)

                        ' Each projected point adds one entry to pointsPath, geoPointsDegPath and
                        ' pathPnt, so the later loops can use the same index k across all three.
                        For ip As Integer = 0 To seg.trkptCollection.Count - 1

                            Dim pnt As wptType = seg.trkptCollection(ip)


                            ' Get geographic position from pointPath (wpt is original GPX coordinates)

                            Dim geoPointRadDatum As GeoCoordRad
                            Dim cartMeterPoint As CartMeters

                            geoPointRadDatum = New GeoCoordRad(DegToRad(pnt.lon), DegToRad(pnt.lat), 0)


                            ' Convert coordinates to specific Datum (WGS84 by default)
                            geoPointRadDatum = ConvDatum(geoPointRadDatum, App.gGpxDatum, mapDatum)

                            'Project coordinates in specific Datum using specific projection
                            cartMeterPoint = AddPoint(pointsPath, geoPointRadDatum, mapDatum, mapProjection)
                            ' A failed projection is skipped before AddCoord and pathPnt.Add run,
                            ' which keeps the three per-point lists the same length.
                            If (cartMeterPoint Is Nothing) Then Continue For

                            AddCoord(geoPointsDegPath, geoPointRadDatum)
                            pathPnt.Add(ip)


                            Dim pointDevice As Point = LDistToPix(cartMeterPoint)
                            If (IsVisiblePoint(gra, pointDevice)) Then pointIsVisible = True
                        Next


                        If (pointIsVisible = True) Then

                            ' Track itself

                            If (pointsPath IsNot Nothing AndAlso pointsPath.Length >= 1) Then

                                'Draw coloring track
                                Dim descTrkName As String = trk.name
                                ' The track annotation joins its name, comment, description and
                                ' links on separate lines, and leaves out any part that is an
                                ' empty string.
                                Dim linksTrk As String = App.EncodeGpxLinks(trk.linkCollection)
                                Dim annotTrk As String = Messages.DescTrk & ": " & trk.name & If(trk.cmt <> "", vbCrLf & trk.cmt, "") & If(trk.desc <> "", vbCrLf & trk.desc, "") & If(linksTrk <> "", vbCrLf & Messages.DescLink & ": " & linksTrk, "")

                                ' The same path is both registered as the track's hit area and
                                ' drawn as the plain line. Indices -1 mark that no segment or
                                ' point applies.
                                Dim itemGraphicsPath As New GraphicsPath 'Polygon
                                itemGraphicsPath.AddLines(pointsPath)
                                AddAnnotation(AnnotationType.track, ig, ir, -1, -1, -1, descTrkName, annotTrk, linksTrk, False, itemGraphicsPath, "", 0, 0)


                                If (colorMode <> TrkColorModeEnum.None) Then


                                    ' In colouring mode each piece of the line gets its own
                                    ' colour. A piece is drawn when either end is visible, so
                                    ' lines that cross the image edge are still shown.
                                    For ip = 0 To UBound(pointsPath) Step 1


                                        If (ip > 0) Then
                                            If (IsVisiblePoint(gra, pointsPath(ip - 1))) Or (IsVisiblePoint(gra, pointsPath(ip))) Then
                                                ' ip here is a position in pointsPath, and
                                                ' pathPnt(ip) turns it into the track-point index
                                                ' that the colour list uses. An empty colour falls
                                                ' back to the saved base colour.
                                                If (pntColList(pathPnt(ip)).lColor.IsEmpty = False) Then
                                                    penSelected.Color = pntColList(pathPnt(ip)).lColor
                                                Else
                                                    penSelected.Color = changeColor
                                                End If
                                                DrawLine(gra, pointsPath(ip - 1), pointsPath(ip), penSelected)
                                            End If
                                        End If


                                    Next
                                Else
                                    ' Without colouring, the whole segment is stroked at once as a
                                    ' single GraphicsPath.
                                    DrawPath(gra, itemGraphicsPath, penSelected, Nothing)
                                End If

                            End If


                            ' Points of track
                            For k As Integer = 0 To pathPnt.Count - 1

                                ' k indexes the projected path while ip is the original point
                                ' index. They differ whenever an earlier point failed to project.
                                Dim ip As Integer = pathPnt(k)
                                Dim pnt As wptType = seg.trkptCollection(ip)


                                ' Skip points out of bounds (borders can be overlong)
                                If (geoPointsDegPath(k).Longitude < minLonM OrElse geoPointsDegPath(k).Longitude > maxLonM OrElse geoPointsDegPath(k).Latitude < minLatM OrElse geoPointsDegPath(k).Latitude > maxLatM) Then
                                    Continue For
                                End If


                                Dim pointDevice As Point
                                pointDevice = pointsPath(k)

                                If (IsVisiblePoint(gra, pointDevice) = True) Then 'point is in image


                                    ' Markers and point annotations exist only for selected
                                    ' tracks, which keeps unselected tracks from getting many
                                    ' clickable points.
                                    If (trk.extensions.trkoptions.selected = True) Then

                                        'Draw the selection marker
                                        If (pnt.extensions.wptoptions.selected = True) Then
                                            ' The selection square is centred on the point and is
                                            ' 2(w+2) px wide for pen width w. For example, w = 3
                                            ' gives a 10 px square whose corner is 5 px up and
                                            ' left of the point.
                                            DrawRectangle(gra, New Rectangle(pointDevice.X - penSelected.Width - 2, pointDevice.Y - penSelected.Width - 2, (penSelected.Width + 2) * 2, (penSelected.Width + 2) * 2), penSel, Nothing) ' Use predefined selection pen
                                        End If

                                        ' In colouring mode the pen colour is set for this point
                                        ' and stays set until the next line or point changes it.
                                        If (colorMode <> TrkColorModeEnum.None) Then
                                            If (pntColList(ip).lColor.IsEmpty = False) Then
                                                penSelected.Color = pntColList(ip).lColor
                                            Else
                                                penSelected.Color = changeColor
                                            End If
                                        End If

                                        ' A separate pen is built from the current colour and
                                        ' width, so disposing it leaves penSelected usable for the
                                        ' following points.
                                        Using pnt_center As New Pen(penSelected.Color, penSelected.Width)
                                            DrawPoint(gra, pointDevice, pnt_center, Nothing)
                                        End Using


                                        ' Annotation
                                        Dim desc As String
                                        Dim descCoord As String
                                        Dim descElev As String
                                        Dim descTim As String
                                        Dim linkstr As String
                                        Dim descTrkPoint As String

                                        ' The short title is the track name followed by the
                                        ' 1-based segment and point numbers, for example "Hike 1
                                        ' 5" for the fifth point of the first segment.
                                        desc = trk.name & " " & Format(isg + 1, "########0") & " " & Format(ip + 1, "########0")
                                        ' The coordinate text starts from the original GPX degrees
                                        ' and uses both datums plus the map projection, formatted
                                        ' with the user's degree style and decimal settings.
                                        descCoord = FunctionsCoord.GetCoordString(App.gPreferences.general.viewDegree, pnt.lon, pnt.lat, App.gGpxDatum, mapDatum, mapProjection, App.gPreferences.general.viewDecimalDeg, App.gPreferences.general.viewDecimalMin, App.gPreferences.general.viewDecimalSec, App.gPreferences.general.viewDecimalRad, App.gPreferences.general.viewDecimalMet, "  ")
                                        ' Elevation is shown only when the point has one. It is
                                        ' divided by the app's elevation scale, rounded to the
                                        ' preference decimals and followed by the unit nickname.
                                        descElev = If(pnt.peleSpecified, Messages.DescEle & ": " & Math.Round(pnt.ele / App.gElevationScale, App.gPreferences.elevation.[decimal]).ToString & " " & App.gElevationNick, "")
                                        descTim = Format(If(pnt.ptimeSpecified, Format(pnt.time.ToLocalTime, "G"), ""), "") 'Localhour

                                        'Description
                                        linkstr = App.EncodeGpxLinks(pnt.linkCollection)
                                        ' The point annotation always has the track, segment,
                                        ' point and coordinate lines. Comment, description,
                                        ' elevation, time and links are added only when they are
                                        ' non-empty.
                                        descTrkPoint = Messages.DescTrk & ": " & trk.name & vbNewLine & Messages.DescTrkSeg & ": " & Format(isg + 1, "########0") & vbNewLine & Messages.DescTrkPnt & ": " & Format(ip + 1, "########0") & If(pnt.cmt <> "", vbCrLf & pnt.cmt, "") & If(pnt.desc <> "", vbCrLf & pnt.desc, "") & vbNewLine & descCoord & If(descElev <> "", vbCrLf & descElev, "") & If(descTim <> "", vbCrLf & descTim, "") & If(linkstr <> "", vbCrLf & Messages.DescLink & ": " & linkstr, "")

                                        'Add coloring value
                                        Select Case trkColoringAccording
                                            Case "none"
                                            Case "slope"
                                                ' Each active colouring mode adds its measured value
                                                ' to the annotation, read from the colour list at
                                                ' the original point index.
                                                descTrkPoint = descTrkPoint & vbNewLine & Messages.DescSlopePerc & " " & Format(pntColList(ip).lValue, "##0.#")
                                            Case "sun exposure"
                                                descTrkPoint = descTrkPoint & vbNewLine & Messages.DescEstSunExposure & " " & Format(pntColList(ip).lValue, "0.#")
                                            Case "temperature"
                                                ' Temperature is converted for display as value /
                                                ' scale + offset and then rounded to the preference
                                                ' decimals, for example 20 / 1 + 0 gives 20.
                                                descTrkPoint = descTrkPoint & vbNewLine & Messages.DescEstTemperature & " " & Math.Round(((pntColList(ip).lValue / App.gTemperatureScale) + App.gTemperatureOffset), App.gPreferences.temperature.[decimal]).ToString & " " & App.gTemperatureNick
                                            Case "effort"
                                                descTrkPoint = descTrkPoint & vbNewLine & Messages.DescEstEffort & " " & Format(pntColList(ip).lValue, "0.#")
                                        End Select


                                        ' The clickable area is a circle with diameter w+2 centred
                                        ' on the point. For example, w = 4 gives a 6 px circle
                                        ' offset by 3 px.
                                        Dim graphicsPath_Trkpnt As New GraphicsPath
                                        graphicsPath_Trkpnt.AddEllipse(New Rectangle(pointDevice.X - Math.Round((penSelected.Width + 2) / 2), pointDevice.Y - Math.Round((penSelected.Width + 2) / 2), (penSelected.Width + 2), (penSelected.Width + 2)))

                                        ' The final True marks trackpoint annotations differently
                                        ' from the track-line annotation, which passed False.
                                        AddAnnotation(AnnotationType.trackpoint, ig, ir, isg, ip, -1, desc, descTrkPoint, linkstr, True, graphicsPath_Trkpnt, "", 0, 0)

                                    End If

                                End If

                            Next ' NEXT POINT


                        End If
                    Next


                    ' Each track's pen is disposed after all its segments, once the colouring
                    ' changes no longer matter.
                    penSelected?.Dispose()

                Next
            Next


            'End labels
            For ig As Integer = 0 To gpxs.gpxFileCollection.Count - 1
                For ir As Integer = 0 To gpxs.gpxFileCollection(ig).gpxs.trkCollection.Count - 1

                    Dim trk As trkType = gpxs.gpxFileCollection(ig).gpxs.trkCollection(ir)
                    ' The end decorations come from the last point of the last segment only. If
                    ' that segment is empty, iP stays below zero and the track gets none, even
                    ' when earlier segments have points.
                    If (trk.extensions.trkoptions.pshapevisSpecified = True AndAlso trk.extensions.trkoptions.shapevis = False) Then Continue For


                    Dim iSg As Integer = trk.trksegCollection.Count - 1
                    Dim iP As Integer = -1
                    If (iSg >= 0) Then
                        iP = trk.trksegCollection(iSg).trkptCollection.Count - 1
                    End If


                    If (iP >= 0) Then


                        Dim pnt As wptType = trk.trksegCollection(iSg).trkptCollection(iP)
                        ' Projection is called directly here rather than through AddPoint, because
                        ' this single point does not belong to a path.
                        Dim cartMeterPoint As CartMeters = ConvDatum(New GeoCoordRad(DegToRad(pnt.lon), DegToRad(pnt.lat), 0), App.gGpxDatum, mapDatum).ProjectionForward(mapDatum, mapProjection)

                        If (cartMeterPoint IsNot Nothing) Then


                            Dim pointDevice As Point = LDistToPix(cartMeterPoint)
                            If (IsVisiblePoint(gra, pointDevice)) Then


                                ' Proximity circle
                                If (mView.TracksProxCircleChecked And (trk.extensions.trkoptions.pproxcirclevisSpecified = False Or trk.extensions.trkoptions.proxcirclevis)) Then

                                    Dim opacityP As Decimal = App.gPreferences.track.proxCircle.fill.opacity
                                    ' Colour and diameter each come from the track when valid,
                                    ' otherwise from the preferences, in the same four-way pattern
                                    ' as the line pen.
                                    If (trk.extensions.trkoptions.proxCircle.fill.popacitySpecified) Then opacityP = trk.extensions.trkoptions.proxCircle.fill.opacity

                                    Dim proxHatch As HatchStyle = GetHatchStyleFromOpacity(opacityP)

                                    Dim brushProx As HatchBrush
                                    Dim penProx As Pen

                                    If (trk.extensions.trkoptions.proxCircle.fill.color IsNot Nothing AndAlso trk.extensions.trkoptions.proxCircle.fill.color.Length = 3 AndAlso trk.extensions.trkoptions.proxCircle.widthMeters > 0) Then
                                        brushProx = New HatchBrush(proxHatch, RgbToColor(trk.extensions.trkoptions.proxCircle.fill.color), Color.Transparent)
                                        ' The pen is used only for its width: the metre diameter
                                        ' divided by mScaleFact and rounded to pixels.
                                        penProx = New Pen(brushProx, Convert.ToInt32(trk.extensions.trkoptions.proxCircle.widthMeters / mScaleFact))
                                    ElseIf (trk.extensions.trkoptions.proxCircle.fill.color IsNot Nothing AndAlso trk.extensions.trkoptions.proxCircle.fill.color.Length = 3) Then
                                        brushProx = New HatchBrush(proxHatch, RgbToColor(trk.extensions.trkoptions.proxCircle.fill.color), Color.Transparent)
                                        penProx = New Pen(brushProx, Convert.ToInt32(App.gPreferences.track.proxCircle.widthMeters / mScaleFact))
                                    ElseIf (trk.extensions.trkoptions.proxCircle.widthMeters > 0) Then
                                        brushProx = New HatchBrush(proxHatch, RgbToColor(App.gPreferences.track.proxCircle.fill.color), Color.Transparent)
                                        penProx = New Pen(brushProx, Convert.ToInt32(trk.extensions.trkoptions.proxCircle.widthMeters / mScaleFact))
                                    Else
                                        brushProx = New HatchBrush(proxHatch, RgbToColor(App.gPreferences.track.proxCircle.fill.color), Color.Transparent)
                                        penProx = New Pen(brushProx, Convert.ToInt32(App.gPreferences.track.proxCircle.widthMeters / mScaleFact))
                                    End If

                                    ' A filled hatched circle is centred on the end point, with
                                    ' the pen width as its diameter. It is not stroked.
                                    gra.FillEllipse(brushProx, New RectangleF(pointDevice.X - penProx.Width / 2, pointDevice.Y - penProx.Width / 2, penProx.Width, penProx.Width))

                                    brushProx?.Dispose()
                                    penProx?.Dispose()

                                End If


                                ' Label
                                If ((trk.extensions.trkoptions.pshapevisSpecified = False Or trk.extensions.trkoptions.shapevis Or (mView.TracksPosChecked And (trk.extensions.trkoptions.ppositionvisSpecified And trk.extensions.trkoptions.positionvis))) And mView.TracksLabChecked And (trk.extensions.trkoptions.plabelvisSpecified = False Or trk.extensions.trkoptions.labelvis)) Then

                                    Dim brushLabel As SolidBrush
                                    If (trk.extensions.text.color IsNot Nothing AndAlso trk.extensions.text.color.Length = 3) Then
                                        brushLabel = New SolidBrush(RgbToColor(trk.extensions.text.color))
                                    Else
                                        brushLabel = New SolidBrush(bruTrk.Color)
                                    End If

                                    Dim fontLabel As Font
                                    If (trk.extensions.text.font IsNot Nothing AndAlso trk.extensions.text.font.size > 0) Then
                                        fontLabel = GpxStyleToFont(trk.extensions.text.font)
                                    Else
                                        ' The caller's font is copied rather than used directly,
                                        ' so the Dispose call below can release fontLabel in every
                                        ' branch without touching fonTrk.
                                        fontLabel = New Font(fonTrk, fonTrk.Style)
                                    End If

                                    ' By default the label sits 10 px right of and 6 px below the
                                    ' end point. Track shifts are added to that offset, not used
                                    ' in its place.
                                    Dim shiftLabel As New Point(10, 6)
                                    ' The rotation defaults to 0 when the track sets none.
                                    Dim rotationLabel As Single = Convert.ToSingle(If(trk.extensions.trkoptions.ptextRotationSpecified, trk.extensions.trkoptions.textRotation, 0D))

                                    If (trk.extensions.trkoptions.ptextShiftXSpecified AndAlso CStr(trk.extensions.trkoptions.textShiftX) <> "") Then
                                        shiftLabel.X += trk.extensions.trkoptions.textShiftX
                                    End If
                                    If (trk.extensions.trkoptions.ptextShiftYSpecified AndAlso CStr(trk.extensions.trkoptions.textShiftY) <> "") Then
                                        shiftLabel.Y += trk.extensions.trkoptions.textShiftY
                                    End If

                                    DrawLabel(gra, trk.name, fontLabel, brushLabel, pointDevice, shiftLabel, rotationLabel)

                                    brushLabel?.Dispose()
                                    fontLabel?.Dispose()

                                End If


                                ' Course and headings are parsed from the point's description
                                ' text. Each value is compared with Double.MinValue, which serves
                                ' as the not-found value.
                                Dim lRdeg As Double = App.ExtractDecimalAfterKey(pnt.desc, "course=")
                                Dim lHdegT As Double = App.ExtractDecimalAfterKey(pnt.desc, "heading(T)=")
                                Dim lHdegM As Double = App.ExtractDecimalAfterKey(pnt.desc, "heading(M)=")

                                Dim geoPoint0 As FunctionsCoord.GeoCoordRad = Nothing
                                Dim geoPoint1 As FunctionsCoord.GeoCoordRad = Nothing

                                ' A previous point exists unless the track has a single point in
                                ' its first segment. It provides the direction when the
                                ' description gives none.
                                If (iSg <> 0 Or iP <> 0) Then

                                    Dim ip1 As Integer = iP - 1
                                    Dim isg1 As Integer = iSg
                                    ' The search moves back through earlier segments until one has
                                    ' points. For example, iSg = 2 and iP = 0 give ip1 = -1, so
                                    ' the last point of segment 1 is used, or segment 0 if segment
                                    ' 1 is empty.
                                    Do While (ip1 < 0 AndAlso isg1 > 0)
                                        isg1 -= 1
                                        ip1 = trk.trksegCollection(isg1).trkptCollection.Count - 1
                                    Loop

                                    If (ip1 >= 0) Then
                                        geoPoint0 = New GeoCoordRad(DegToRad(pnt.lon), DegToRad(pnt.lat), 0)
                                        geoPoint1 = New GeoCoordRad(DegToRad(trk.trksegCollection(isg1).trkptCollection(ip1).lon), DegToRad(trk.trksegCollection(isg1).trkptCollection(ip1).lat), 0)
                                    End If
                                End If


                                ' Bearing
                                Dim bearing As Double = Double.MinValue

                                If (mView.TracksBearingChecked) Then
                                    If ((trk.extensions.trkoptions.pbearingvisSpecified = False OrElse trk.extensions.trkoptions.bearingvis)) Then

                                        ' Only the parsed course is used for the bearing line. If
                                        ' there is none, the azimuth is taken from the previous
                                        ' point to the end point on the GPX datum.
                                        If (lRdeg <> Double.MinValue) Then
                                            bearing = lRdeg
                                        End If

                                        If (bearing = Double.MinValue) Then
                                            If (geoPoint0 IsNot Nothing AndAlso geoPoint1 IsNot Nothing) Then
                                                bearing = RadToDeg(ComputeAzimuth(geoPoint1, geoPoint0, App.gGpxDatum))
                                            End If
                                        End If


                                        If (bearing <> Double.MinValue) Then

                                            ' mRotation is in radians, and when it is set it is
                                            ' added so the line turns with the rotated map.
                                            If (mRotation <> Double.MinValue) Then bearing += RadToDeg(mRotation)


                                            ' The line ends at twice the larger picture dimension
                                            ' from the point, so it always reaches past the image
                                            ' edge. The 90° shift turns north-based azimuths into
                                            ' screen angles: 0° points up (cos 0, sin −1) and 90°
                                            ' points right.
                                            Dim bearingpointDevice As New Point(CInt(Math.Max(picImage.Width, picImage.Height) * 2 * Math.Cos(DegToRad(bearing - 90)) + pointDevice.X), CInt(Math.Max(picImage.Width, picImage.Height) * 2 * Math.Sin(DegToRad(bearing - 90)) + pointDevice.Y))
                                            Dim penTrkBearing As Pen

                                            ' The style comes from the track's bearing line and
                                            ' falls back field by field to penTrkB, not to the
                                            ' track pen.
                                            If (trk.extensions.trkoptions.bearing.line.color IsNot Nothing AndAlso trk.extensions.trkoptions.bearing.line.color.Length = 3 AndAlso trk.extensions.trkoptions.bearing.line.width > 0) Then 'Using the style of the track if it exists
                                                penTrkBearing = New Pen((RgbToColor(trk.extensions.trkoptions.bearing.line.color)), Convert.ToSingle(trk.extensions.trkoptions.bearing.line.width))
                                            ElseIf (trk.extensions.trkoptions.bearing.line.color IsNot Nothing AndAlso trk.extensions.trkoptions.bearing.line.color.Length = 3) Then 'Using the style of the track if it exists
                                                penTrkBearing = New Pen((RgbToColor(trk.extensions.trkoptions.bearing.line.color)), penTrkB.Width)
                                            ElseIf (trk.extensions.trkoptions.bearing.line.width > 0) Then 'Using the style of the track if it exists
                                                penTrkBearing = New Pen((penTrkB.Color), Convert.ToSingle(trk.extensions.trkoptions.bearing.line.width))
                                            Else
                                                penTrkBearing = New Pen(penTrkB.Color, penTrkB.Width)
                                            End If

                                            DrawLine(gra, pointDevice, bearingpointDevice, penTrkBearing)


                                            penTrkBearing?.Dispose()

                                        End If

                                    End If
                                End If


                                'End point of trk (director)
                                If ((mView.TracksPosChecked AndAlso ((trk.extensions.trkoptions.ppositionvisSpecified = False OrElse trk.extensions.trkoptions.positionvis)))) Then

                                    'Determine bearingEnd
                                    bearing = Double.MinValue
                                    ' The end image's direction prefers true heading, then
                                    ' magnetic heading, then course, and finally the computed
                                    ' azimuth from the previous point.
                                    If (lHdegT <> Double.MinValue) Then bearing = lHdegT
                                    If (bearing = Double.MinValue AndAlso lHdegM <> Double.MinValue) Then bearing = lHdegM
                                    If (bearing = Double.MinValue AndAlso lRdeg <> Double.MinValue) Then bearing = lRdeg
                                    If (bearing = Double.MinValue) Then
                                        If (geoPoint0 IsNot Nothing AndAlso geoPoint1 IsNot Nothing) Then
                                            bearing = RadToDeg(ComputeAzimuth(geoPoint1, geoPoint0, App.gGpxDatum))
                                        End If
                                    End If


                                    ' The image scale is a percentage, so for example 150 gives
                                    ' 1.5, and a 32 px image is drawn at 48 px.
                                    Dim scale As Single = App.gPreferences.maps.objScalePercent / 100
                                    Dim bmpArrow As Bitmap
                                    If (trk.extensions.trkoptions.endPosBitmap IsNot Nothing AndAlso trk.extensions.trkoptions.endPosBitmap <> "") Then
                                        Try
                                            ' The track's image is loaded from a file path. If
                                            ' loading fails, a placeholder resource is used
                                            ' instead of aborting the whole drawing.
                                            bmpArrow = New Bitmap(trk.extensions.trkoptions.endPosBitmap)
                                        Catch ex As Exception
                                            bmpArrow = My.Resources.imgVarie.noimg
                                        End Try
                                        bmpArrow.MakeTransparent()
                                    Else
                                        ' The default bitmap is copied so that the Dispose call
                                        ' below releases only this copy and never the caller's
                                        ' bmpTrkE.
                                        bmpArrow = New Bitmap(bmpTrkE)
                                    End If

                                    Dim sizeArrow As New Size(CInt(bmpArrow.Size.Width * scale), CInt(bmpArrow.Size.Height * scale))
                                    ' The position is the image's top-left corner, chosen so that
                                    ' the image is centred on the end point.
                                    Dim iPositionArrow As New Point(CInt(pointDevice.X - (sizeArrow.Width / 2)), CInt(pointDevice.Y - (sizeArrow.Height / 2)))


                                    ' Without any direction, the image is drawn unrotated.
                                    If (bearing = Double.MinValue) Then
                                        DrawImage(gra, bmpArrow, iPositionArrow, sizeArrow)
                                    Else

                                        If (mRotation <> Double.MinValue) Then bearing += RadToDeg(mRotation)


                                        Dim rotationMatrix As New Drawing2D.Matrix
                                        ' The rotation is set around the end point so the centred
                                        ' image turns in place. Assigning Transform replaces any
                                        ' transform gra had, and ResetTransform afterwards leaves
                                        ' identity for the next track.
                                        rotationMatrix.RotateAt(bearing, pointDevice)
                                        gra.Transform = rotationMatrix
                                        DrawImage(gra, bmpArrow, iPositionArrow, sizeArrow)
                                        gra.ResetTransform()

                                    End If

                                    ' The loaded, placeholder or copied bitmap is disposed once it
                                    ' has been drawn for this track.
                                    bmpArrow?.Dispose()

                                End If

                            End If
                        End If
                    End If


                Next
            Next


            ' The shared selection pen is released only after all tracks in the second pass have
            ' used it.
            penSel?.Dispose()


        Catch ex As Exception
            ' The error is shown through the ErrorMessage constructor, and the object it creates
            ' is not used afterwards.
            Dim unused As New WinForm.ErrorMessage(ex)
        End Try

    End Sub

End Class
