' Draws every visible GPX route onto the map graphics and registers a clickable annotation for
' each drawn route point and each route line. For each file and route, each route point is
' converted from the GPX datum to the map datum and kept only if it lies inside the map bounds.
' The kept point is passed to AddPoint, which returns a projected metric point and is the only
' code that fills the route's vertex array. That point is turned into a pixel position, where the
' point's proximity circle, image, selection frame and label are drawn. Once all points are done,
' the collected vertices become a polyline drawn with a per-route pen and labelled at its last
' vertex. Styling comes from each element's GPX extensions, falling back to the passed pens, fonts
' and brushes or to gPreferences, and visibility follows the mView flags.
#Region "Imports"

Imports System.Drawing.Drawing2D
Imports AppPub
Imports Cartography
Imports Cartography.FunctionsCoord
Imports Cartography.XsdDatums
Imports Cartography.XsdGpxStyle
Imports WeifenLuo.WinFormsUI.Docking
Imports WinForm

#End Region ' Imports

Partial Public Class frmMap

    Inherits DockContent

#Region "Constants, Enumerations"

#End Region ' Constants, Enumerations

#Region "Variables"

#End Region ' Variables

#Region "Route"

    ''' <summary>
    ''' Draws all routes of all loaded GPX files. penRou, fonRou and bruRou are the default line pen
    ''' and label style for routes, bmpRte is the default point image, and fonWpt and bruWpt style
    ''' point labels. Each default is used only when the element's own extension value is absent or
    ''' invalid. The caller keeps ownership of these objects, so they are copied rather than
    ''' disposed here.
    ''' </summary>
    Private Sub DrawRte(ByRef gra As Graphics, penRou As Pen, fonRou As Font, bruRou As SolidBrush, bmpRte As Bitmap,
                        fonWpt As Font, bruWpt As SolidBrush, gpxs As gpxFiles, mapDatum As datumType, mapProjection As XsdMap.projectionType)

        ' One handler covers the whole drawing, so the first exception stops every remaining route
        ' and point from being drawn.
        Try
            ' When routes are switched off in the view, nothing is drawn and no annotations are
            ' added.
            If Not mView.RoutesChecked Then Exit Sub

            ' Computes borders
            Dim minlon As Double = DegToRad(mMap.metadata.bounds.minlon)
            ' The bounds are stored in degrees. Converting them to radians matches the units of
            ' the datum-converted GeoCoordRad points they are compared with below.
            Dim maxlon As Double = DegToRad(mMap.metadata.bounds.maxlon)
            Dim minlat As Double = DegToRad(mMap.metadata.bounds.minlat)
            Dim maxlat As Double = DegToRad(mMap.metadata.bounds.maxlat)

            ' Initializes selected pen
            Dim penSel = New Pen(Color.Black, 2)

            ' For all files
            For f As Integer = 0 To gpxs.gpxFileCollection.Count - 1

                ' For all routes
                For r As Integer = 0 To gpxs.gpxFileCollection(f).gpxs.rteCollection.Count - 1

                    ' Gets route
                    Dim rte = gpxs.gpxFileCollection(f).gpxs.rteCollection(r)

                    ' A route is skipped entirely, annotations included, only when shapevis is
                    ' specified and false. An unspecified flag means visible.
                    If Not rte.extensions.rteoptions.pshapevisSpecified Or rte.extensions.rteoptions.shapevis Then

                        ' Initializes vertex table
                        Dim lstArr As Point() = Nothing

                        ' For all way points
                        For w As Integer = 0 To rte.rteptCollection.Count - 1

                            ' Gets the waypoint
                            Dim wpt = rte.rteptCollection(w)

                            ' Converts datum
                            Dim ptDat = ConvDatum(New GeoCoordRad(DegToRad(wpt.lon), DegToRad(wpt.lat), 0), gGpxDatum, mapDatum)

                            ' Is the vertex visible ?
                            If ptDat.Longitude >= minlon AndAlso ptDat.Longitude <= maxlon AndAlso ptDat.Latitude >= minlat AndAlso ptDat.Latitude <= maxlat Then

                                ' Computes pixel
                                Dim ptMet = AddPoint(lstArr, ptDat, mapDatum, mapProjection)
                                ' Only points inside the map bounds ever reach AddPoint. The route
                                ' line therefore joins in-bounds vertices directly and leaves out
                                ' any stretch that runs outside the map.
                                If ptMet IsNot Nothing Then
                                    ' The projected metric coordinates are converted to a pixel
                                    ' position on the map image.
                                    Dim pos = LDistToPix(ptMet)
                                    ' The vertex has already been added to the line at this point.
                                    ' A point outside the visible drawing area still shapes the
                                    ' route, but it gets no symbol, label or annotation.
                                    If IsVisiblePoint(gra, pos) Then

                                        ' The point's symbol, annotation and label are suppressed
                                        ' only when the point's shapevis is specified and false.
                                        If Not wpt.extensions.wptoptions.pshapevisSpecified OrElse wpt.extensions.wptoptions.shapevis Then

                                            ' Draws positions
                                            ' ---------------

                                            Dim pt As Point
                                            ' pt and sz are set by whichever image branch runs
                                            ' below. The selection frame and the annotation hit
                                            ' rectangle then reuse them.
                                            Dim sz As Size

                                            ' Draws the proximity circle
                                            If mView.RoutesWptProxCircleChecked And (Not wpt.extensions.wptoptions.pproxcirclevisSpecified Or wpt.extensions.wptoptions.proxcirclevis) Then

                                                ' Handles hatch style
                                                Dim opac As Decimal = gPreferences.route.proxCircle.fill.opacity
                                                ' A per-point opacity replaces the preference value
                                                ' only when it is flagged as specified.
                                                If wpt.extensions.wptoptions.proxCircle.fill.popacitySpecified Then opac = wpt.extensions.wptoptions.proxCircle.fill.opacity
                                                ' Opacity is expressed as a hatch pattern over a
                                                ' transparent background rather than as alpha
                                                ' blending.
                                                Dim hatSty As HatchStyle = GetHatchStyleFromOpacity(opac)

                                                ' Creates the brush
                                                Dim braPC As HatchBrush
                                                ' The four branches pick the colour from the point
                                                ' if its RGB array has exactly three components,
                                                ' otherwise from preferences. They pick the size
                                                ' from the point's widthMeters if positive,
                                                ' otherwise from preferences.
                                                Dim penPC As Pen

                                                ' Creates waypoint brush and pen
                                                If wpt.extensions.wptoptions.proxCircle.fill.color IsNot Nothing AndAlso
                                               wpt.extensions.wptoptions.proxCircle.fill.color.Length = 3 AndAlso
                                               wpt.extensions.wptoptions.proxCircle.widthMeters > 0 Then
                                                    braPC = New HatchBrush(hatSty, RgbToColor(wpt.extensions.wptoptions.proxCircle.fill.color), Color.Transparent)
                                                    ' The pen is never used for stroking; its width,
                                                    ' meters divided by mScaleFact and rounded by CInt,
                                                    ' is the circle's diameter. For example, 200 with
                                                    ' mScaleFact 2 gives 100, so the circle is filled in
                                                    ' a 100 by 100 square starting 50 left of and 50
                                                    ' above pos.
                                                    penPC = New Pen(braPC, CInt(CType(wpt.extensions.wptoptions.proxCircle.widthMeters, Double) / mScaleFact))
                                                ElseIf wpt.extensions.wptoptions.proxCircle.fill.color IsNot Nothing AndAlso
                                               wpt.extensions.wptoptions.proxCircle.fill.color.Length = 3 Then
                                                    braPC = New HatchBrush(hatSty, RgbToColor(wpt.extensions.wptoptions.proxCircle.fill.color), Color.Transparent)
                                                    penPC = New Pen(braPC, CInt(CType(gPreferences.route.proxCircle.widthMeters, Double) / mScaleFact))
                                                ElseIf wpt.extensions.wptoptions.proxCircle.widthMeters > 0 Then
                                                    braPC = New HatchBrush(hatSty, RgbToColor(gPreferences.route.proxCircle.fill.color), Color.Transparent)
                                                    penPC = New Pen(braPC, CInt(CType(wpt.extensions.wptoptions.proxCircle.widthMeters, Double) / mScaleFact))
                                                Else
                                                    braPC = New HatchBrush(hatSty, RgbToColor(gPreferences.route.proxCircle.fill.color), Color.Transparent)
                                                    penPC = New Pen(braPC, CInt(CType(gPreferences.route.proxCircle.widthMeters, Double) / mScaleFact))
                                                End If

                                                ' Draws proximity circle
                                                gra.FillEllipse(braPC, New RectangleF(pos.X - penPC.Width / 2, pos.Y - penPC.Width / 2, penPC.Width, penPC.Width))

                                                ' Disposes ressources
                                                If braPC IsNot Nothing Then braPC.Dispose()
                                                ' Both objects are created in every branch, so both
                                                ' are disposed on every pass.
                                                If penPC IsNot Nothing Then penPC.Dispose()

                                            End If

                                            ' Draws the position image
                                            If wpt.extensions.wptoptions.posBitmap IsNot Nothing AndAlso wpt.extensions.wptoptions.posBitmap <> "" Then
                                                ' A named image is loaded from file for each point.
                                                ' Any failure to load it, such as a missing or
                                                ' unreadable file, falls back to the built-in noimg
                                                ' picture so drawing can go on.
                                                Dim bmpPos As Bitmap = Nothing
                                                Try
                                                    bmpPos = New Bitmap(GetWaypointImagePath(wpt.extensions.wptoptions.posBitmap))
                                                    bmpPos.MakeTransparent()
                                                    ' The image is scaled by objScalePercent. A 32 by 32
                                                    ' image at 150 percent becomes 48 by 48.
                                                    sz = New Size(bmpPos.Size.Width * gPreferences.maps.objScalePercent / 100.0, bmpPos.Size.Height * gPreferences.maps.objScalePercent / 100.0)
                                                    ' The top-left corner depends on the image name and
                                                    ' scaled size relative to the point's pixel
                                                    ' position.
                                                    pt = GetBitmapPosition(wpt.extensions.wptoptions.posBitmap, sz, pos)
                                                Catch ex As Exception
                                                    bmpPos = My.Resources.imgVarie.noimg
                                                    bmpPos.MakeTransparent()
                                                    sz = New Size(bmpPos.Size.Width * gPreferences.maps.objScalePercent / 100.0, bmpPos.Size.Height * gPreferences.maps.objScalePercent / 100.0)
                                                    pt = GetBitmapPosition("noimg", sz, pos)
                                                End Try
                                                DrawImage(gra, bmpPos, pt, sz)
                                                ' Only the per-point bitmap is disposed here. bmpRte
                                                ' belongs to the caller and is reused for every
                                                ' point.
                                                If bmpPos IsNot Nothing Then bmpPos.Dispose()
                                            Else
                                                ' Points without their own image use the shared
                                                ' route image, positioned by the preference's image
                                                ' name.
                                                sz = New Size(bmpRte.Size.Width * gPreferences.maps.objScalePercent / 100.0, bmpRte.Size.Height * gPreferences.maps.objScalePercent / 100.0)
                                                pt = GetBitmapPosition(gPreferences.route.posBitmap, sz, pos)
                                                DrawImage(gra, bmpRte, pt, sz)
                                            End If

                                            ' Draws selected
                                            If wpt.extensions.wptoptions.selected Then
                                                ' The selection frame surrounds the drawn image with
                                                ' a 2 pixel margin on every side.
                                                DrawRectangle(gra, New Rectangle(pt.X - 2, pt.Y - 2, sz.Width + 4, sz.Height + 4), penSel, Nothing)
                                            End If

                                            ' Sets metadata
                                            Dim lab As String = wpt.name
                                            ' Coordinates are formatted according to the display
                                            ' preferences for degrees and decimals, with two
                                            ' spaces between the parts.
                                            Dim coord = GetCoordString(gPreferences.general.viewDegree, wpt.lon, wpt.lat, gGpxDatum, mapDatum, mapProjection,
                                                                       gPreferences.general.viewDecimalDeg, gPreferences.general.viewDecimalMin, gPreferences.general.viewDecimalSec,
                                                                       gPreferences.general.viewDecimalRad, gPreferences.general.viewDecimalMet, "  ")
                                            ' Elevation is divided by gElevationScale and rounded
                                            ' to the configured decimals. For example, 1234.567
                                            ' with scale 1 and 1 decimal shows 1234.6. The text is
                                            ' empty when no elevation is given.
                                            Dim ele As String = If(wpt.peleSpecified, My.Resources.Messages.DescEle & ": " & Math.Round(CType(wpt.ele, Double) / gElevationScale, gPreferences.elevation.decimal).ToString & " " & gElevationNick, "")
                                            ' The time is shown in local time in general date
                                            ' format, or is empty when not specified.
                                            Dim ptime As String = CStr(Format(If(wpt.ptimeSpecified, Format(wpt.time.ToLocalTime, "G"), ""), ""))
                                            Dim gpxLnk As String = EncodeGpxLinks(rte.linkCollection)
                                            ' The balloon text numbers points from 1 (w + 1).
                                            ' Comment, description, elevation, time and link lines
                                            ' appear only when non-empty.
                                            Dim bal As String = My.Resources.Messages.DescRte & ": " & rte.name & vbCrLf &
                                                                My.Resources.Messages.DescWptNum & ": " & Format((w + 1), "########0") & vbCrLf &
                                                                My.Resources.Messages.DescWpt & ": " & wpt.name &
                                                                If(wpt.cmt <> "", vbCrLf & wpt.cmt, "") &
                                                                If(wpt.desc <> "", vbCrLf & wpt.desc, "") & vbCrLf &
                                                                coord &
                                                                If(ele <> "", vbCrLf & ele, "") &
                                                                If(ptime <> "", vbCrLf & ptime, "") &
                                                                If(gpxLnk <> "", vbCrLf & My.Resources.Messages.DescLink & ": " & gpxLnk, "")

                                            ' Creates and adds vector
                                            Dim graPth As New GraphicsPath
                                            ' The clickable area of the point is the rectangle of
                                            ' its drawn image.
                                            graPth.AddRectangle(New Rectangle(pt.X, pt.Y, sz.Width, sz.Height))
                                            ' File, route and point indices f, r and w identify
                                            ' the clicked point. The remaining index slots are -1.
                                            AddAnnotation(AnnotationType.routewaypoint, f, r, w, -1, -1, lab, bal, gpxLnk, True, graPth, "", 0, 0)

                                            ' Draws label
                                            ' -----------

                                            If mView.WaypointsLabChecked And (Not wpt.extensions.wptoptions.plabelvisSpecified Or wpt.extensions.wptoptions.labelvis) Then

                                                ' The label is shown when waypoint labels are
                                                ' enabled in the view, unless the point's labelvis
                                                ' is specified and false.
                                                Dim braTex As SolidBrush
                                                Dim fonTex As Font
                                                Dim rotate As Single

                                                If wpt.extensions.text.color IsNot Nothing AndAlso wpt.extensions.text.color.Length = 3 Then
                                                    ' A point's text colour is used only when it has
                                                    ' exactly three components. Otherwise the brush
                                                    ' copies bruWpt's colour.
                                                    braTex = New SolidBrush(RgbToColor(wpt.extensions.text.color))
                                                Else
                                                    braTex = New SolidBrush(bruWpt.Color)
                                                End If
                                                If wpt.extensions.text.font IsNot Nothing AndAlso wpt.extensions.text.font.size > 0 Then
                                                    fonTex = GpxStyleToFont(wpt.extensions.text.font)
                                                Else
                                                    ' A copy of fonWpt is made so that disposing fonTex
                                                    ' below never disposes the caller's font.
                                                    fonTex = New Font(fonWpt, fonWpt.Style)
                                                End If
                                                Dim posTxt As Point = New Point(pos.X, pos.Y)
                                                rotate = If(wpt.extensions.wptoptions.ptextRotationSpecified, CType(wpt.extensions.wptoptions.textRotation, Single), 0)
                                                ' The default label offset is 10 right and 6 up from
                                                ' the point. Specified shifts are added, so
                                                ' textShiftX 5 moves the label to 15.
                                                Dim ptShift As Point = New Point(10, -6)
                                                If wpt.extensions.wptoptions.ptextShiftXSpecified AndAlso CStr(wpt.extensions.wptoptions.textShiftX) <> "" Then ptShift.X += CInt(wpt.extensions.wptoptions.textShiftX)
                                                If wpt.extensions.wptoptions.ptextShiftYSpecified AndAlso CStr(wpt.extensions.wptoptions.textShiftY) <> "" Then ptShift.Y += CInt(wpt.extensions.wptoptions.textShiftY)

                                                ' Draws the label
                                                DrawLabel(gra, wpt.name, fonTex, braTex, posTxt, ptShift, rotate)

                                                ' Disposes ressources
                                                If braTex IsNot Nothing Then braTex.Dispose()
                                                ' Only the copies made above are disposed, never the
                                                ' caller's brush and font.
                                                If fonTex IsNot Nothing Then fonTex.Dispose()

                                            End If
                                        End If
                                    End If
                                End If
                            End If
                        Next ' Next waypoint

                        ' Draws the route path
                        ' ---------------------

                        If lstArr IsNot Nothing AndAlso lstArr.Length >= 1 Then

                            ' Creates label
                            Dim lab As String = rte.name
                            ' The route line is drawn whenever at least one vertex was collected,
                            ' even if none of its points were individually visible.
                            Dim gpxLnk As String = EncodeGpxLinks(rte.linkCollection)
                            Dim bal As String = My.Resources.Messages.DescRte & ": " & rte.name &
                                                If(rte.cmt <> "", vbCrLf & rte.cmt, "") &
                                                If(rte.desc <> "", vbCrLf & rte.desc, "") &
                                                If(gpxLnk <> "", vbCrLf & My.Resources.Messages.DescLink & ": " & gpxLnk, "")

                            ' Creates and adds vector
                            Dim graPth As New GraphicsPath
                            ' The same vertex path is both the annotation hit shape and the drawn
                            ' line.
                            graPth.AddLines(lstArr)
                            ' The route annotation carries only the file and route indices. The
                            ' point index is -1 because it refers to the whole route.
                            AddAnnotation(AnnotationType.route, f, r, -1, -1, -1, lab, bal, gpxLnk, False, graPth, "", 0, 0)

                            ' Creates the pen
                            Dim penRte As Pen
                            ' Pen choice follows the same pattern as the proximity circle: a route
                            ' colour with exactly three components and a positive route width each
                            ' override penRou independently.
                            If (rte.extensions.line.color IsNot Nothing AndAlso
                           rte.extensions.line.color.Length = 3) And rte.extensions.line.width > 0 Then
                                penRte = New Pen(RgbToColor(rte.extensions.line.color), CType(rte.extensions.line.width, Single))
                            ElseIf rte.extensions.line.color IsNot Nothing AndAlso
                           rte.extensions.line.color.Length = 3 Then
                                penRte = New Pen(RgbToColor(rte.extensions.line.color), penRou.Width)
                            ElseIf rte.extensions.line.width > 0 Then
                                penRte = New Pen(penRou.Color, CType(rte.extensions.line.width, Single))
                            Else
                                penRte = New Pen(penRou.Color, penRou.Width)
                            End If
                            ' The dash style starts from penRou and is replaced only when the
                            ' route defines a pattern.
                            penRte.DashStyle = penRou.DashStyle
                            If rte.extensions.line.pattern IsNot Nothing Then penRte.DashStyle = PatternToDashStyle(rte.extensions.line.pattern)

                            ' If selected
                            If rte.extensions.rteoptions.selected Then
                                ' A selected route is drawn 2 units wider. A width of 3 becomes 5.
                                penRte.Width += 2
                            End If

                            ' Draws the vector
                            DrawPath(gra, graPth, penRte, Nothing)

                            ' Disposes ressources
                            If penRte IsNot Nothing Then penRte.Dispose()

                            ' Draws the label
                            If mView.RoutesLabChecked And (Not rte.extensions.rteoptions.plabelvisSpecified Or rte.extensions.rteoptions.labelvis) Then

                                ' Route labels are governed by the routes label flag and the
                                ' route's own labelvis, whereas point labels above follow the
                                ' waypoints label flag.
                                Dim braTex As SolidBrush
                                Dim fonTex As Font
                                Dim rotate As Single

                                If rte.extensions.text.color IsNot Nothing AndAlso rte.extensions.text.color.Length = 3 Then
                                    ' A route's text colour needs exactly three components.
                                    ' Otherwise the brush copies bruRou's colour.
                                    braTex = New SolidBrush(RgbToColor(rte.extensions.text.color))
                                Else
                                    braTex = New SolidBrush(bruRou.Color)
                                End If
                                If rte.extensions.text.font IsNot Nothing AndAlso rte.extensions.text.font.size > 0 Then
                                    fonTex = GpxStyleToFont(rte.extensions.text.font)
                                Else
                                    ' A copy of fonRou is made so the caller's font survives the
                                    ' dispose below.
                                    fonTex = New Font(fonRou, fonRou.Style)
                                End If
                                ' The label is anchored at the last collected vertex, which is the
                                ' last in-bounds point rather than necessarily the route's final
                                ' point.
                                Dim posTxt As Point = New Point(lstArr(lstArr.Length - 1).X, lstArr(lstArr.Length - 1).Y)
                                rotate = If(rte.extensions.rteoptions.ptextRotationSpecified, CType(rte.extensions.rteoptions.textRotation, Single), 0)
                                ' The default vertical offset comes from cPosLabelYIncrRte instead
                                ' of the fixed -6 used for point labels.
                                Dim ptShift As Point = New Point(10, cPosLabelYIncrRte)
                                If rte.extensions.rteoptions.ptextShiftXSpecified AndAlso CStr(rte.extensions.rteoptions.textShiftX) <> "" Then ptShift.X += CInt(rte.extensions.rteoptions.textShiftX)
                                If rte.extensions.rteoptions.ptextShiftYSpecified AndAlso CStr(rte.extensions.rteoptions.textShiftY) <> "" Then ptShift.Y += CInt(rte.extensions.rteoptions.textShiftY)

                                ' Draws the label
                                DrawLabel(gra, rte.name, fonTex, braTex, posTxt, ptShift, rotate)

                                ' Disposes ressources
                                If braTex IsNot Nothing Then braTex.Dispose()
                                ' Only the brush and font copied for this label are disposed.
                                If fonTex IsNot Nothing Then fonTex.Dispose()
                            End If
                        End If
                    End If
                Next ' Next route
            Next ' Next file

            ' Disposes ressources
            If penSel IsNot Nothing Then penSel.Dispose()

        Catch ex As Exception
            ' Any failure during drawing is reported to the user through the shared error dialog
            ' instead of propagating to the paint code.
            Call New WinForm.ErrorMessage(ex).ShowMessage()
        End Try

    End Sub


#End Region ' Route

End Class
