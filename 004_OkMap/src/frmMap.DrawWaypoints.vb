' Draws the visible GPX waypoints onto the map graphics, either one by one or merged into cluster
' markers whose icons overlap. A first pass converts each waypoint from the GPX datum to the map
' datum, projects it to a pixel point and picks its bitmap: a base64 photo preview, a personal
' image file or the shared default marker. An optional second pass groups entries whose scaled
' bitmap rectangles intersect into numbered clusters, gives them a common icon and position, and
' sorts the list. A last pass registers a hover annotation for every entry, then draws cluster
' icons with counts or single waypoints with proximity circle, photo frame, direction arrow,
' selection box and label, and disposes what it created.
Imports System.Math
Imports System.Drawing.Drawing2D
Imports Cartography
Imports System.Xml.Serialization
Imports System.Text
Imports System.Runtime.InteropServices
Imports WeifenLuo.WinFormsUI.Docking
Imports OzfDecodedImage
Imports Microsoft.Web.WebView2.Core
Imports System.Reflection.MethodBase
Imports Cartography.XsdMap
Imports Cartography.FunctionsCoord
Imports System.Device.Location
Imports FreeImageAPI
Imports System.IO

Partial Public Class frmMap
    Inherits DockContent

    ''' <summary>
    ''' Draw waypoint map
    ''' </summary>
    Private Sub DrawWpt(ByRef gra As Graphics, bmpWpt As Bitmap, fonWpt As Font, bruWpt As SolidBrush, gpxs As AppPub.gpxFiles, mapDatum As Cartography.XsdDatums.datumType, mapProjection As projectionType)

        Try

            ' When the waypoint layer is switched off, nothing is drawn and no annotations are
            ' added.
            If Not mView.WaypointsChecked Then
                Exit Sub
            End If

            ' Find bounding box coordinates
            Dim minLon As Double = DegToRad(mMap.metadata.bounds.minlon)
            ' The map bounds are turned into radians so they can be compared directly with the
            ' datum-converted waypoint coordinates below.
            Dim maxLon As Double = DegToRad(mMap.metadata.bounds.maxlon)
            Dim minLat As Double = DegToRad(mMap.metadata.bounds.minlat)
            Dim maxLat As Double = DegToRad(mMap.metadata.bounds.maxlat)

            ' White bold Verdana text with a 2 px black pen is used for cluster counts and for the
            ' selection boxes drawn around bitmaps.
            Dim bruWptLab As New SolidBrush(Color.White)
            Dim fonWptLab As New Font(New FontFamily("Verdana"), 7, FontStyle.Bold)
            Dim penWptLab As New Pen(Color.Black, 2)

            ' The photo frame and its pointer arrow share the frame color from the photo
            ' preferences, as a pen for the outline and as a brush for the arrow fill.
            Dim penFrame As New Pen(Functions.RgbToColor(App.gPreferences.photo.frameColor), 1)
            Dim bruFrame As New SolidBrush(Functions.RgbToColor(App.gPreferences.photo.frameColor))

            ' Each entry keeps the file and waypoint indexes, the pixel point and the bitmap with
            ' its scaled rectangle, so the later passes work without reprojecting.
            Dim ListWp As New List(Of DrawWaypoint)
            For iFil = 0 To gpxs.gpxFileCollection.Count - 1
                With gpxs.gpxFileCollection.Item(iFil)

                    For iWpt = 0 To .gpxs.wptCollection.Count - 1
                        With .gpxs.wptCollection.Item(iWpt)

                            ' No visible
                            If .extensions.wptoptions.pshapevisSpecified AndAlso Not .extensions.wptoptions.shapevis Then
                                Continue For
                            End If

                            ' Waypoint degrees are converted to radians and from the GPX datum to
                            ' the map datum before the bounds test and the projection, both of
                            ' which need map-datum coordinates.
                            Dim geoWpt As GeoCoordRad = ConvDatum(New GeoCoordRad(DegToRad(.lon), DegToRad(.lat), 0), App.gGpxDatum, mapDatum)

                            ' Terminate if it is outside the map
                            If geoWpt.Longitude < minLon OrElse _
                                geoWpt.Longitude > maxLon OrElse _
                                geoWpt.Latitude < minLat OrElse _
                                geoWpt.Latitude > maxLat Then
                                Continue For
                            End If

                            Dim cartWpt As CartMeters = geoWpt.ProjectionForward(mapDatum, mapProjection)
                            ' A projection that yields Nothing means there is no point to draw, so
                            ' the waypoint is skipped.
                            If cartWpt Is Nothing Then Continue For

                            ' Find X,Y point on the dem
                            Dim pntDem As Point = LDistToPix(cartWpt)

                            ' Ignore if it is outside the map    
                            If Not IsVisiblePoint(gra, pntDem) Then
                                Continue For
                            End If


                            ' bmp ends up as a new bitmap owned by this entry, or as the caller's
                            ' bmpWpt; the final cleanup disposes only the owned ones.
                            Dim bmp As Bitmap = Nothing
                            Dim bmpRect As Rectangle

                            ' The photo preview is used only when previews are enabled and the
                            ' waypoint carries non-empty base64 image data; otherwise the marker
                            ' path below runs.
                            If App.gPreferences.photo.showPreview AndAlso Not .extensions.wptoptions.image Is Nothing AndAlso .extensions.wptoptions.image <> "" Then

                                ' Show photo
                                Dim bytes As Byte()
                                Try
                                    bytes = System.Convert.FromBase64String(.extensions.wptoptions.image)
                                    ' GDI+ needs a bitmap's source stream for as long as the
                                    ' bitmap lives, so the decoded image is copied into a new
                                    ' Bitmap before the stream is closed.
                                    Using ms As MemoryStream = New MemoryStream(bytes)
                                        Using bmpSrc As New Bitmap(ms)
                                            bmp = New Bitmap(bmpSrc)
                                        End Using
                                    End Using
                                Catch ex As Exception
                                    ' Unreadable photo data: only this waypoint is skipped.
                                    Continue For
                                End Try

                                ' Both sides scale by objScalePercent: a 120x80 photo at 50%
                                ' becomes 60x40; the Double result is rounded back to Integer.
                                Dim bmpSizeScale As New Size(bmp.Size.Width * App.gPreferences.maps.objScalePercent / 100, _
                                                             bmp.Size.Height * App.gPreferences.maps.objScalePercent / 100)

                                ' The photo is centred above the point with its bottom edge 7 px
                                ' higher, which leaves room for the 7 px pointer arrow drawn
                                ' later: a 60x40 photo at (300,200) gets a rectangle at (270,153),
                                ' ending at y 193.
                                Dim pntBitmapPho As Point = New Point(pntDem.X - CInt(bmpSizeScale.Width / 2), _
                                                                      pntDem.Y - bmpSizeScale.Height - 7)

                                bmpRect = New Rectangle(pntBitmapPho, bmpSizeScale)


                            Else


                                ' A personal bitmap name selects an image file for this waypoint;
                                ' if the name is empty, the shared default marker is used.
                                If Not .extensions.wptoptions.posBitmap Is Nothing AndAlso _
                                   .extensions.wptoptions.posBitmap <> "" Then

                                    Try

                                        ' Personal waypoint
                                        Using bmpFile As New Bitmap(App.GetWaypointImagePath(.extensions.wptoptions.posBitmap))
                                            ' Copying into a new Bitmap lets the file-based bitmap
                                            ' be disposed at once, so the image file is not held
                                            ' open while the copy is used.
                                            bmp = New Bitmap(bmpFile)
                                        End Using
                                        bmp.MakeTransparent()

                                        Dim bmpSizeScale As New Size(bmp.Size.Width * App.gPreferences.maps.objScalePercent / 100, _
                                                                     bmp.Size.Height * App.gPreferences.maps.objScalePercent / 100)

                                        ' App.GetBitmapPosition receives the bitmap name, the
                                        ' scaled size and the pixel point and returns the
                                        ' rectangle's top-left corner.
                                        Dim pntBitmap As Point = App.GetBitmapPosition(.extensions.wptoptions.posBitmap, bmpSizeScale, pntDem)
                                        bmpRect = New Rectangle(pntBitmap, bmpSizeScale)

                                        ' The jump skips the default-marker assignment below,
                                        ' which would otherwise overwrite the personal bitmap.
                                        GoTo Next1

                                    Catch ex As Exception

                                        ' Any failure to load the personal image falls back to the
                                        ' "noimg" resource, positioned with the "noimg" name, so
                                        ' the waypoint stays visible.
                                        bmp = My.Resources.imgVarie.noimg
                                        bmp.MakeTransparent()

                                        Dim bmpSizeScale As New Size(bmp.Size.Width * App.gPreferences.maps.objScalePercent / 100, _
                                                                     bmp.Size.Height * App.gPreferences.maps.objScalePercent / 100)

                                        Dim pntBitmap As Point = App.GetBitmapPosition("noimg", bmpSizeScale, pntDem)
                                        bmpRect = New Rectangle(pntBitmap, bmpSizeScale)
                                        GoTo Next1

                                    End Try

                                End If

                                ' The default marker is the caller's bitmap, shared by every such
                                ' entry; it is never disposed here.
                                bmp = bmpWpt

                                ' Marker default waypoint
                                Dim bmpSizeScaleDef As New Size(bmp.Size.Width * App.gPreferences.maps.objScalePercent / 100, _
                                                                bmp.Size.Height * App.gPreferences.maps.objScalePercent / 100)

                                Dim pntBitmapDef As Point = App.GetBitmapPosition(App.gPreferences.waypoint.posBitmap, bmpSizeScaleDef, pntDem)
                                bmpRect = New Rectangle(pntBitmapDef, bmpSizeScaleDef)

Next1:

                            End If

                            ' The original waypoint object and its indexes are stored so
                            ' annotations and selection flags can be read back from the collection
                            ' later.
                            ListWp.Add(New DrawWaypoint(gpxs.gpxFileCollection.Item(iFil).gpxs.wptCollection.Item(iWpt), iFil, iWpt, pntDem, bmp, bmpRect))

                        End With
                    Next

                End With
            Next

            ' Clustering works on screen rectangles, so which waypoints merge depends on zoom
            ' level and objScalePercent.
            If App.gPreferences.waypoint.showCluster Then

                ' Recognize nearby clusters
                Dim ncluster As Integer = 0
                ' For each pair i < j, j is the one being placed: an unclustered j that overlaps i
                ' either joins i's cluster or opens a new one with i. Numbers start at 1 and -1
                ' means unclustered. A j already numbered keeps its number, so a cluster can grow
                ' by chaining, where A overlaps B and B overlaps C but A and C do not overlap.
                For i = 0 To ListWp.Count - 1
                    For j = i + 1 To ListWp.Count - 1
                        Dim wp1 As DrawWaypoint = ListWp(j)
                        Dim wp2 As DrawWaypoint = ListWp(i)
                        If wp1.cluster = -1 AndAlso wp1.bmpRect.IntersectsWith(wp2.bmpRect) Then
                            If wp2.cluster = -1 Then
                                ncluster += 1
                                wp2.cluster = ncluster
                                wp1.cluster = ncluster
                            Else
                                wp1.cluster = wp2.cluster
                            End If
                        End If
                    Next
                Next

                ' Cluster numbers are handed out consecutively from 1, so the largest number found
                ' is the number of clusters to process.
                Dim nclusterMax As Integer = 0
                If ListWp.Any Then
                    nclusterMax = ListWp.Max(Function(wp) wp.cluster)
                End If

                ' Add clusters
                For i = 1 To nclusterMax

                    ' Evaluate the quantity within the cluster
                    Dim nWpt As Integer = 0  ' Waypoints quantity
                    ' Counts, including the selected count used later for solid or dashed boxes,
                    ' and coordinate sums are gathered per cluster in one scan.
                    Dim nWptSel = 0          ' Selected waypoints quantity
                    Dim xTot As Integer = 0  ' Sum x of waypoints within cluster
                    Dim yTot As Integer = 0  ' Sum y of waypoints within cluster
                    Dim xBmpRectTot As Integer = 0
                    Dim yBmpRectTot As Integer = 0

                    For j = 0 To ListWp.Count - 1
                        If ListWp(j).cluster = i Then
                            nWpt += 1
                            With gpxs.gpxFileCollection.Item(ListWp(j).iFil).gpxs.wptCollection(ListWp(j).iWpt)
                                If .extensions.wptoptions.pselectedSpecified AndAlso .extensions.wptoptions.selected Then
                                    nWptSel += 1
                                End If
                            End With
                            xTot = xTot + ListWp(j).pnt.X
                            yTot = yTot + ListWp(j).pnt.Y
                            xBmpRectTot = xBmpRectTot + ListWp(j).bmpRect.X
                            yBmpRectTot = yBmpRectTot + ListWp(j).bmpRect.Y
                        End If
                    Next

                    ' A number with no members ends the cluster loop.
                    If nWpt = 0 Then
                        Exit For
                    End If

                    ' Averages are assigned back to Integer with rounding: points at x 100 and 111
                    ' give 211 / 2 = 105.5, stored as 106.
                    xTot = xTot / nWpt
                    yTot = yTot / nWpt
                    xBmpRectTot = xBmpRectTot / nWpt
                    yBmpRectTot = yBmpRectTot / nWpt

                    ' Put the image and coordinates cluster
                    For j = 0 To ListWp.Count - 1
                        If ListWp(j).cluster = i Then
                            ' The member's own bitmap is released before it is replaced, except
                            ' the shared default marker, which belongs to the caller.
                            If ListWp(j).bmp IsNot Nothing AndAlso ListWp(j).bmp IsNot bmpWpt Then ListWp(j).bmp.Dispose()
                            ListWp(j).bmp = My.Resources.imgVarie.clusterWpt
                            ListWp(j).bmp.MakeTransparent()
                            ' All members get the same point and icon rectangle, placed at the
                            ' averaged bitmap corner and sized from the cluster icon scaled by
                            ' objScalePercent, so the whole group is drawn as one marker.
                            ListWp(j).pnt = New Point(xTot, yTot)
                            ListWp(j).bmpRect = New Rectangle(xBmpRectTot, yBmpRectTot, ListWp(j).bmp.Size.Width * App.gPreferences.maps.objScalePercent / 100, ListWp(j).bmp.Size.Height * App.gPreferences.maps.objScalePercent / 100)
                            ListWp(j).nWpt = nWpt
                            ListWp(j).nWptSel = nWptSel
                        End If
                    Next
                Next

                ' Sort by descending cluster quantity
                ListWp = ListWp.OrderBy(Function(wp) wp.nWpt).ToList()

            End If

            ' Entries are drawn in list order, so later ones paint over earlier ones; when
            ' clustering is on, the list has just been ordered by ascending nWpt, which puts
            ' larger clusters later.
            For iWp = 0 To ListWp.Count - 1

                With ListWp(iWp)

                    Dim txtName = .wpt.name

                    ' The coordinate text is built from the GPX lon and lat using the view
                    ' preferences for degree format and decimals, separated by two spaces.
                    Dim txtCoords As String = FunctionsCoord.GetCoordString(App.gPreferences.general.viewDegree, .wpt.lon, .wpt.lat, App.gGpxDatum, mapDatum, mapProjection, App.gPreferences.general.viewDecimalDeg, App.gPreferences.general.viewDecimalMin, App.gPreferences.general.viewDecimalSec, App.gPreferences.general.viewDecimalRad, App.gPreferences.general.viewDecimalMet, "  ")

                    ' Elevation is divided by the app's elevation scale and rounded to the
                    ' configured decimals, then its unit nickname is appended; when elevation is
                    ' absent, the text stays empty.
                    Dim txtEle As String = If(.wpt.peleSpecified, My.Resources.Messages.DescEle & ": " & Round(.wpt.ele / App.gElevationScale, App.gPreferences.elevation.decimal).ToString & " " & App.gElevationNick, "")
                    ' The stored time is shown as local time in the general "G" format.
                    Dim txtTime As String = If(.wpt.ptimeSpecified, Format(.wpt.time.ToLocalTime, "G"), "")

                    Dim txtLink As String = App.EncodeGpxLinks(.wpt.linkCollection)

                    Dim txtSize As String = If(.wpt.extensions.wptoptions.size.pwidthSpecified, .wpt.extensions.wptoptions.size.width.ToString & " x " & .wpt.extensions.wptoptions.size.height.ToString, "")
                    ' The direction is stored in degrees, converted to radians, divided by the
                    ' course scale and rounded, then followed by its unit nickname and reference.
                    Dim txtDirection As String = If(.wpt.extensions.wptoptions.pdirectionSpecified, Round(DegToRad(.wpt.extensions.wptoptions.direction) / App.gCourseScale, App.gPreferences.course.decimal).ToString & " " & App.gCourseNick & " " & .wpt.extensions.wptoptions.directionRef, "")

                    ' The tooltip starts with the name and adds cmt, desc, src, type, coordinates,
                    ' elevation, time, link, pixel size and photo direction on separate lines,
                    ' leaving out every empty part.
                    Dim txtComment As String = My.Resources.Messages.DescWpt & ": " & .wpt.name & If(.wpt.cmt = "", "", vbCrLf & .wpt.cmt) & If(.wpt.desc = "", "", vbCrLf & .wpt.desc) & If(.wpt.src = "", "", vbCrLf & .wpt.src) & If(.wpt.type = "", "", vbCrLf & .wpt.type) & vbCrLf & _
                                               txtCoords & If(txtEle = "", "", vbCrLf & txtEle) & If(txtTime = "", "", vbCrLf & txtTime) & If(txtLink = "", "", vbCrLf & My.Resources.Messages.DescLink & ": " & txtLink) & If(txtSize = "", "", vbCrLf & My.Resources.Messages.DescPixel & ": " & txtSize) & If(txtDirection = "", "", vbCrLf & My.Resources.Messages.DescPhoDir & ": " & txtDirection)

                    ' The bitmap rectangle becomes the hover and click area of the annotation.
                    Dim grpPath As New GraphicsPath
                    grpPath.AddRectangle(.bmpRect)

                    ' Every entry, clustered or not, registers an annotation; clustered ones carry
                    ' the cluster tag and the member and selected counts.
                    AddAnnotation(AnnotationType.waypoint, .iFil, .iWpt, -1, -1, -1, txtName, txtComment, txtLink, True, grpPath, If(.cluster = -1, "", cClusterWpt), .nWpt, .nWptSel)

                    If .cluster <> -1 Then

                        ' Clusterize waypoint 

                        ' Draw only if it is not in the cluster
                        If iWp <= 0 OrElse ListWp(iWp - 1).cluster <> .cluster Then

                            ' Cluster members sit next to each other in the sorted list, so only
                            ' the first of each run draws the shared icon.
                            DrawImage(gra, .bmp, .bmpRect.Location, .bmpRect.Size)

                            Dim pnt As New Point(.bmpRect.X, .bmpRect.Y)
                            ' The count offset moves right as the number gets shorter: 12 gives x
                            ' = (4 - 2) * 3 + 1 = 7 and 5 gives x = 10, with y fixed at 8.
                            Dim pntWpt As New Point((4 - .nWpt.ToString.Length) * 3 + 1, 8)

                            DrawLabel(gra, .nWpt.ToString, fonWptLab, bruWptLab, pnt, pntWpt, 0)

                            If .nWptSel > 0 Then
                                ' Show circle if it is selected
                                penWptLab.DashStyle = DashStyle.Solid
                                ' A solid box means every member is selected; a dashed box means
                                ' only some are.
                                If .nWptSel < .nWpt Then
                                    ' Show only partial selection
                                    penWptLab.DashStyle = DashStyle.Dash
                                End If
                                ' The box is the bitmap rectangle grown by 2 px on every side.
                                DrawRectangle(gra, New Rectangle(.bmpRect.X - 2, .bmpRect.Y - 2, .bmpRect.Width + 4, .bmpRect.Height + 4), penWptLab, Nothing)
                            End If

                        End If

                    Else  'Show waypoint

                        ' Draw proximity circle
                        If mView.WaypointsProxCircleChecked And (Not .wpt.extensions.wptoptions.pproxcirclevisSpecified Or .wpt.extensions.wptoptions.proxcirclevis) Then

                            ' A waypoint's own fill opacity overrides the preference, and the
                            ' hatch pattern is chosen from that opacity.
                            Dim opacity As Decimal = App.gPreferences.waypoint.proxCircle.fill.opacity
                            If .wpt.extensions.wptoptions.proxCircle.fill.popacitySpecified Then
                                opacity = .wpt.extensions.wptoptions.proxCircle.fill.opacity
                            End If

                            Dim hStyle As HatchStyle = GetHatchStyleFromOpacity(opacity)

                            Dim bru As HatchBrush
                            Dim pen As Pen

                            ' Color and width are resolved independently: a waypoint color with
                            ' three components and a positive waypoint width each override the
                            ' preference value, giving four combinations.
                            If .wpt.extensions.wptoptions.proxCircle.fill.color IsNot Nothing _
                            AndAlso .wpt.extensions.wptoptions.proxCircle.fill.color.Length = 3 _
                            AndAlso .wpt.extensions.wptoptions.proxCircle.widthMeters > 0 Then

                                bru = New HatchBrush(hStyle, RgbToColor(.wpt.extensions.wptoptions.proxCircle.fill.color), Color.Transparent)
                                ' widthMeters divided by mScaleFact gives pixels; the pen serves
                                ' only to carry this width, which becomes the circle's diameter:
                                ' 200 m at a factor of 2.5 gives 80 px.
                                pen = New Pen(bru, CInt(.wpt.extensions.wptoptions.proxCircle.widthMeters / mScaleFact))

                            ElseIf .wpt.extensions.wptoptions.proxCircle.fill.color IsNot Nothing _
                            AndAlso .wpt.extensions.wptoptions.proxCircle.fill.color.Length = 3 Then

                                bru = New HatchBrush(hStyle, RgbToColor(.wpt.extensions.wptoptions.proxCircle.fill.color), Color.Transparent)
                                pen = New Pen(bru, CInt(App.gPreferences.waypoint.proxCircle.widthMeters / mScaleFact))

                            ElseIf .wpt.extensions.wptoptions.proxCircle.widthMeters > 0 Then
                                bru = New HatchBrush(hStyle, RgbToColor(App.gPreferences.waypoint.proxCircle.fill.color), Color.Transparent)
                                pen = New Pen(bru, CInt(.wpt.extensions.wptoptions.proxCircle.widthMeters / mScaleFact))
                            Else
                                bru = New HatchBrush(hStyle, RgbToColor(App.gPreferences.waypoint.proxCircle.fill.color), Color.Transparent)
                                pen = New Pen(bru, CInt(App.gPreferences.waypoint.proxCircle.widthMeters / mScaleFact))
                            End If

                            ' The ellipse is a square of side pen.Width centred on the waypoint
                            ' point, so it is a filled circle around the exact location.
                            gra.FillEllipse(bru, New RectangleF(.pnt.X - pen.Width / 2, .pnt.Y - pen.Width / 2, pen.Width, pen.Width))

                            If Not pen Is Nothing Then pen.Dispose()
                            If Not bru Is Nothing Then bru.Dispose()

                        End If

                        ' Draw waypoint bitmap 
                        DrawImage(gra, .bmp, .bmpRect.Location, .bmpRect.Size)

                        ' Draw photo frame 
                        If App.gPreferences.photo.showPreview AndAlso Not .wpt.extensions.wptoptions.image Is Nothing AndAlso .wpt.extensions.wptoptions.image <> "" Then

                            ' The four points trace a closed triangle from the waypoint point up 7
                            ' px to the photo's bottom edge, linking the framed photo to its
                            ' location.
                            Dim grpPathPhoto As New GraphicsPath
                            Dim pntTriangle(3) As Point                ' Points for the arrow that points to the waypoint

                            pntTriangle(0) = New Point(.pnt.X, .pnt.Y)
                            pntTriangle(1) = New Point(.pnt.X - 4, .pnt.Y - 7)
                            pntTriangle(2) = New Point(.pnt.X + 4, .pnt.Y - 7)
                            pntTriangle(3) = New Point(.pnt.X, .pnt.Y)

                            grpPathPhoto.AddLines(pntTriangle)

                            DrawRectangle(gra, .bmpRect, penFrame, Nothing)
                            DrawPath(gra, grpPathPhoto, penFrame, bruFrame)

                        End If

                        ' Orient photo
                        If .wpt.extensions.wptoptions.pdirectionSpecified And App.gPreferences.photo.oriented Then

                            ' The photo direction is in degrees; when the map is rotated
                            ' (mRotation is not Double.MinValue), that rotation is added in
                            ' degrees so the arrow keeps its bearing on screen.
                            Dim rot As Double = .wpt.extensions.wptoptions.direction
                            If mRotation <> Double.MinValue Then
                                rot = rot + RadToDeg(mRotation)
                            End If

                            Dim bmpSizeScale As New Size(App.gBmpRotPho.Width * App.gPreferences.maps.objScalePercent / 100, _
                                                         App.gBmpRotPho.Height * App.gPreferences.maps.objScalePercent / 100)

                            ' The arrow's centre is placed 10% of the photo's width and height in
                            ' from its top-left corner, plus half the scaled arrow size, and the
                            ' arrow is rotated around that centre.
                            Dim ptf As New PointF(.bmpRect.X + .bmpRect.Width * 0.1F + bmpSizeScale.Width / 2.0F, .bmpRect.Y + .bmpRect.Height * 0.1F + bmpSizeScale.Height / 2.0F)
                            Dim pntBitmap As Point = New Point(CInt(ptf.X - bmpSizeScale.Width / 2.0F), CInt(ptf.Y - bmpSizeScale.Height / 2.0F))

                            Dim mtx As New Matrix
                            ' The rotation is applied through the Graphics transform, so it
                            ' affects everything drawn until the reset.
                            mtx.RotateAt(rot, ptf)
                            gra.Transform = mtx

                            DrawImage(gra, App.gBmpRotPho, pntBitmap, bmpSizeScale)
                            ' The transform is reset right away so the selection box and label are
                            ' drawn unrotated.
                            gra.ResetTransform()

                        End If

                        ' Draw circle if it is selected
                        If .wpt.extensions.wptoptions.selected Then
                            ' The shared pen may still be dashed from a partially selected cluster
                            ' drawn earlier, so its style is set back to solid first.
                            penWptLab.DashStyle = DashStyle.Solid
                            DrawRectangle(gra, New Rectangle(.bmpRect.X - 2, .bmpRect.Y - 2, .bmpRect.Width + 4, .bmpRect.Height + 4), penWptLab, Nothing)
                        End If


                        ' Draw waypoint label
                        If mView.WaypointsLabChecked And (Not .wpt.extensions.wptoptions.plabelvisSpecified Or .wpt.extensions.wptoptions.labelvis) Then

                            ' Draw label

                            Dim bruWptLabTxt As SolidBrush
                            ' The waypoint's own text color is used only when it has three
                            ' components; otherwise the caller's waypoint brush color is used.
                            If Not .wpt.extensions.text.color Is Nothing AndAlso .wpt.extensions.text.color.Length = 3 Then
                                bruWptLabTxt = New SolidBrush(RgbToColor(.wpt.extensions.text.color))
                            Else
                                bruWptLabTxt = New SolidBrush(bruWpt.Color)
                            End If

                            Dim txtFont As Font
                            If Not .wpt.extensions.text.font Is Nothing AndAlso .wpt.extensions.text.font.size > 0 Then
                                txtFont = GpxStyleToFont(.wpt.extensions.text.font)
                            Else
                                ' A copy of the caller's font is made so the Dispose call after
                                ' drawing does not destroy the caller's font.
                                txtFont = New Font(fonWpt, fonWpt.Style)
                            End If

                            Dim pnt As New Point(.pnt.X, .pnt.Y)
                            Dim txtRotation As Single = If(Not .wpt.extensions.wptoptions.ptextRotationSpecified, 0, .wpt.extensions.wptoptions.textRotation)
                            ' The default label sits 10 px right of and 6 px above the point, then
                            ' moves by the waypoint's own X and Y shifts when they are given.
                            Dim pntTxt As New Point(10, -6)

                            If .wpt.extensions.wptoptions.ptextShiftXSpecified AndAlso CStr(.wpt.extensions.wptoptions.textShiftX) <> "" Then
                                pntTxt.X += .wpt.extensions.wptoptions.textShiftX
                            End If

                            If .wpt.extensions.wptoptions.ptextShiftYSpecified AndAlso CStr(.wpt.extensions.wptoptions.textShiftY) <> "" Then
                                pntTxt.Y += .wpt.extensions.wptoptions.textShiftY
                            End If

                            DrawLabel(gra, .wpt.name, txtFont, bruWptLabTxt, pnt, pntTxt, txtRotation)
                            ' The brush and font are created per label and released right after
                            ' drawing.
                            If Not txtFont Is Nothing Then txtFont.Dispose()
                            If Not bruWptLabTxt Is Nothing Then bruWptLabTxt.Dispose()
                        End If

                    End If

                End With

            Next

            ' These pens, brushes and the font were all created in this method, so they are
            ' released here once all entries are drawn.
            If Not bruWptLab Is Nothing Then
                bruWptLab.Dispose()
            End If

            If Not fonWptLab Is Nothing Then
                fonWptLab.Dispose()
            End If
            If Not penWptLab Is Nothing Then
                penWptLab.Dispose()
            End If
            If Not penFrame Is Nothing Then
                penFrame.Dispose()
            End If
            If Not bruFrame Is Nothing Then
                bruFrame.Dispose()
            End If
            ' Every bitmap created for the list is released; the caller's bmpWpt is left alone
            ' because the caller still owns it.
            For Each wp As DrawWaypoint In ListWp
                If wp.bmp IsNot Nothing AndAlso wp.bmp IsNot bmpWpt Then wp.bmp.Dispose()
            Next

        Catch ex As Exception
            ' Any exception stops the rest of the drawing and is shown through the application's
            ' error message form.
            Dim er As New WinForm.ErrorMessage(ex)
        End Try

    End Sub


End Class
