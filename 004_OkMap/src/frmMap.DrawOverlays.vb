' Draws the map form's overlays onto a Graphics: georeference points with their error check and
' hover text, a searched-coordinate viewfinder, routing markers, a distance path, an area polygon,
' a north arrow, a scale bar and a compass. Geographic inputs are converted from gGpxDatum to the
' map datum, checked against mMap.metadata.bounds, forward projected to meters and turned into
' screen pixels by LDistToPix. Icons are scaled by gPreferences.maps.objScalePercent, and markers
' register their icon rectangle through AddAnnotation. Every Draw method catches its own
' exceptions and hands them to ErrorMessage. The north arrow and the compass share the angle from
' GetNorthAzi and temporarily replace the Graphics transform to rotate their bitmaps.
Option Explicit On
Imports WeifenLuo.WinFormsUI.Docking
Imports System.Drawing.Drawing2D
Imports Cartography.Functions
Imports Cartography.FunctionsCoord
Imports Cartography.FunctionsField
Imports Cartography.Tiles
Imports Cartography.XsdDatums
Imports datumType = Cartography.XsdDatums.datumType
Imports Cartography.XsdMap
Imports Cartography.XsdField
Imports Cartography.Layers
Imports Cartography.GeomDTe
Imports Cartography.GeomIGC
Imports Cartography.GeomFAI
Imports Cartography.GeomCircuits
Imports Cartography.GeomTriangles
Imports Cartography.GeomAssigned
Imports Cartography.DBasePro
Imports Cartography.EGMap
Imports WinForm
Imports WinForm.FunctionsPaint
Imports WinForm.FunctionsError
Imports WinForm.PictureBoxPlus

Partial Public Class frmMap
    Inherits DockContent

    'External parameters

    'DRAW--------------------------------------------------------------------------------------------------------------

    Private Sub DrawGeo(ByRef gra As Graphics, bmpGeoRef As Bitmap, bmpGeoRefWarn As Bitmap, geoRefPoint As grefpntTypeCollection,
                        fon As Font, bru As SolidBrush, bruBack As SolidBrush, mapDatum As datumType, mapProjection As projectionType, Optional selPoint As Integer = -1)

        ' Draws each georeference point as a scaled icon with its 1-based index. Outside
        ' calibration modes it also computes the point's error and builds hover text. In RasterMap
        ' mode the points appear only when GeoRefChecked is set; every other mode always draws
        ' them. selPoint is 1-based, so selPoint 3 outlines the icon of geoRefPoint(2), and the
        ' default -1 outlines none.
        Try
            'Only if is not raster map, or if georef points are visible
            If mVisualization = eVisType.RasterMap AndAlso Not mView.GeoRefChecked Then Exit Sub

            If geoRefPoint Is Nothing Then Exit Sub

            ' The black 2-pixel pen is created once for the whole loop and is used only to outline
            ' the selected icon; the Using disposes it after the last point.
            Using pen As New Pen(Color.Black, 2)

            'Draw georef points
            Dim errDist As Double = Double.MinValue

            ' errDist starts at Double.MinValue as a "not computed" sentinel. In calibration modes
            ' it is never reassigned, so neither the warning icon nor the error line is triggered.
            ' Points whose x or y is still Integer.MinValue have not been placed on the image and
            ' are skipped, but their index i still counts, so the numbering of later points does
            ' not shift.
            For i As Integer = 0 To geoRefPoint.Count - 1
                'If X and/or Y are undefined Then exit
                If geoRefPoint(i).x = Integer.MinValue OrElse geoRefPoint(i).y = Integer.MinValue Then Continue For

                If Not (mVisualization = eVisType.CalibrateMap Or mVisualization = eVisType.CalibrateNewMap) Then
                    'Compute error
                    errDist = Double.MinValue
                    ' The error is the orthodromic distance between the point's stored lon/lat and
                    ' the lon/lat obtained by converting its pixel through PixToDist for mMap and
                    ' inverting the map projection. A large value means the map's
                    ' pixel-to-coordinate conversion lands far from the stored coordinate.
                    Dim geoCoordFind As New GeoCoordRad(DegToRad(geoRefPoint(i).lon), DegToRad(geoRefPoint(i).lat))
                    Dim geoFromPix As GeoCoordRad = New CartMeters(PixToDist(New Point(geoRefPoint(i).x, geoRefPoint(i).y), mMap).X,
                                                                   PixToDist(New Point(geoRefPoint(i).x, geoRefPoint(i).y), mMap).Y).ProjectionInverse(mapDatum, mapProjection)
                    ' If the inverse projection returns Nothing, errDist keeps the sentinel and no
                    ' error is shown for this point.
                    If geoFromPix IsNot Nothing Then errDist = OrthodromicDistance(geoFromPix, geoCoordFind, mapDatum)
                End If

                'Transform geographic coordinates from map point in screen point
                Dim posX As Integer = CInt(geoRefPoint(i).x * mZoomFact) - picImage.ScrollPosition.X
                ' Image pixels become screen pixels by scaling with mZoomFact and subtracting the
                ' scroll offset. For example, x=1000 at zoom 0.5 with ScrollPosition.X=200 gives
                ' posX=300.
                Dim posY As Integer = CInt(geoRefPoint(i).y * mZoomFact) - picImage.ScrollPosition.Y

                'Point and size
                Dim pos As New Point(posX, posY)
                ' Icon size follows objScalePercent, so a 32x32 bitmap at 150 percent is drawn
                ' 48x48. GetBitmapPosition then places that box relative to the point according to
                ' gPreferences.georef.posBitmap.
                Dim sizeImage As New Size(CInt(bmpGeoRef.Size.Width * gPreferences.maps.objScalePercent / 100),
                                          CInt(bmpGeoRef.Size.Height * gPreferences.maps.objScalePercent / 100))

                'Draw image
                Dim posImage As Point = GetBitmapPosition(gPreferences.georef.posBitmap, sizeImage, pos)
                ' The warning bitmap is chosen once errDist reaches gcpWarningThreshold; the
                ' Double.MinValue sentinel lies below any ordinary threshold.
                If errDist >= gPreferences.georef.gcpWarningThreshold Then
                    DrawImage(gra, bmpGeoRefWarn, posImage, sizeImage)
                Else
                    DrawImage(gra, bmpGeoRef, posImage, sizeImage)
                End If

                'Draw a rectangle over the selected icon
                If selPoint >= 0 AndAlso i = selPoint - 1 Then
                    ' The outline is 2 pixels larger than the icon on every side, so a 48x48 icon
                    ' gets a 52x52 rectangle starting 2 pixels up and left of it.
                    DrawRectangle(gra, New Rectangle(posImage.X - 2, posImage.Y - 2, sizeImage.Width + 4, sizeImage.Height + 4), pen, Nothing)
                End If

                'Draw index
                Dim txt As String = i + 1
                ' The index text is measured so that its box can be centred horizontally on the
                ' point and placed half an icon height below it.
                Dim nChar As SizeF = gra.MeasureString(txt, fon)
                Dim sizeTrack As New Size(nChar.Width, nChar.Height)
                Dim trackX As Integer = posX - sizeTrack.Width / 2
                Dim trackY As Integer = posY + sizeImage.Height / 2
                ' A label that runs off the left edge is pinned to x=0 only while the view is
                ' scrolled fully left. One that runs past the right edge is moved so that it ends
                ' at the point.
                If trackX < 0 And picImage.ScrollPosition.X = 0 Then
                    trackX = 0
                ElseIf trackX + sizeTrack.Width > picImage.Width Then
                    trackX = posX - sizeTrack.Width
                End If
                ' A label that would pass the bottom edge is flipped to sit just above the icon
                ' instead of below it.
                If trackY + sizeTrack.Height > picImage.Height Then trackY = posY - (sizeImage.Height / 2) - sizeTrack.Height
                ' A 1-pixel pen in the background colour is made for each label and disposed right
                ' after DrawComment has used it.
                Using penBack As New Pen(bruBack.Color, 1)
                    DrawComment(gra, txt, sizeTrack, bruBack, fon, penBack, bru, New Point(trackX, trackY))
                End Using

                ' Hover text is built only outside calibration modes. It lists the pixel, the
                ' formatted coordinates, the map's projected east/north, the UTM east/north/zone
                ' and the error.
                If Not (mVisualization = eVisType.CalibrateMap Or mVisualization = eVisType.CalibrateNewMap) Then
                    'Add annotations
                    Dim geoCoord As New GeoCoordRad(DegToRad(geoRefPoint(i).lon), DegToRad(geoRefPoint(i).lat))
                    Dim geoCoordUTM As GeoCoordUTM = geoCoord.ToGeoCoordUTM(mapDatum)
                    ' Both the UTM form and the map-projection form of the stored coordinate are
                    ' computed. When the forward projection returns Nothing, the icon is still
                    ' drawn but gets no annotation.
                    Dim cartMeters As CartMeters = geoCoord.ProjectionForward(mapDatum, mapProjection)
                    If cartMeters IsNot Nothing Then
                        Dim viewTitle As String = $"{i + 1}{vbCrLf}"
                        Dim viewDesc As String = $"{My.Resources.Messages.DescPixel} X: {geoRefPoint(i).x.ToString} Y: {geoRefPoint(i).y.ToString}{vbCrLf}"
                        viewDesc &= $"{GetCoordString(gPreferences.general.viewDegree, geoRefPoint(i).lon, geoRefPoint(i).lat, mapDatum, mapDatum, mapProjection, gPreferences.general.viewDecimalDeg, gPreferences.general.viewDecimalMin, gPreferences.general.viewDecimalSec, gPreferences.general.viewDecimalRad, gPreferences.general.viewDecimalMet, "  ")}{vbCrLf}"
                        Dim fromPointText As String = ""
                        ' The projected east/north lines are added only when they differ from the
                        ' UTM values, so a map whose projection gives the same numbers does not
                        ' show them twice.
                        If cartMeters.X <> geoCoordUTM.X OrElse cartMeters.Y <> geoCoordUTM.Y Then fromPointText = $"{My.Resources.Messages.DescEast}: {Math.Round(cartMeters.X, 1).ToString}{vbCrLf}{My.Resources.Messages.DescNorth}: {Math.Round(cartMeters.Y, 1).ToString}{vbCrLf}"
                        Dim fromPointUTM As String = $"{My.Resources.Messages.DescUTMEast}: {Math.Round(geoCoordUTM.X, 1).ToString}{vbCrLf}{My.Resources.Messages.DescUTMNorth}: {Math.Round(geoCoordUTM.Y, 1).ToString}{vbCrLf}{My.Resources.Messages.DescUTMZone}: {geoCoordUTM.Zone.ToString}{geoCoordUTM.ZoneNS}{vbCrLf}"
                        Dim viewGCPError As String = ""
                        ' The error line appears only when an error was computed. The value is
                        ' divided by gShortDistanceScale, rounded to one decimal and suffixed with
                        ' gShortDistanceNick; for example, 1234.56 with a scale of 1 shows 1234.6.
                        If errDist <> Double.MinValue Then viewGCPError = $"{My.Resources.Messages.DescGCPError}: {Math.Round(errDist / gShortDistanceScale, 1).ToString} {gShortDistanceNick}{vbCrLf}"
                        Dim viewDescrip As String = $"{My.Resources.Messages.DescGeoRef}: {viewTitle}{viewDesc}{fromPointText}{fromPointUTM}{viewGCPError}"

                        'Fill rectangle
                        Dim path As New GraphicsPath
                        ' The rectangle handed to AddAnnotation is the icon's screen box, not the
                        ' label's, and i is passed as the point's 0-based index.
                        path.AddRectangle(New Rectangle(posImage.X, posImage.Y, sizeImage.Width, sizeImage.Height))

                        'Add annotation
                        AddAnnotation(AnnotationType.georef, -1, i, -1, -1, -1, viewTitle, viewDescrip, "", True, path, "", 0, 0)
                    End If
                End If
            Next

            End Using

        Catch ex As Exception
            ' Any exception is caught here and passed to a new ErrorMessage, so it does not leave
            ' this method.
            Dim frm As New ErrorMessage(ex)
        End Try

    End Sub

    ''' <summary>
    ''' Marks a searched coordinate with a red viewfinder. The coordinate arrives in gGpxDatum and
    ''' is converted to the map datum. It is rejected if it falls outside the map bounds or cannot
    ''' be forward projected. Otherwise it is turned into a screen pixel by LDistToPix and drawn
    ''' only if IsVisiblePoint accepts that pixel.
    ''' </summary>
    Private Sub DrawCoo(ByRef gra As Graphics, geoCoordFind As GeoCoordRad, mapDatum As datumType, mapProjection As projectionType)
        Try
            If geoCoordFind Is Nothing Then Exit Sub

            'Map limits
            Dim limWest As Double = DegToRad(mMap.metadata.bounds.minlon)
            ' The bounds are held in degrees in the map metadata and are converted to radians so
            ' that they compare directly with GeoCoordRad longitude and latitude.
            Dim limEast As Double = DegToRad(mMap.metadata.bounds.maxlon)
            Dim limSouth As Double = DegToRad(mMap.metadata.bounds.minlat)
            Dim limNorth As Double = DegToRad(mMap.metadata.bounds.maxlat)

            'Convert find coordinate from original datum to current datum and find pixel
            Dim geoCoordFinder As GeoCoordRad = ConvDatum(geoCoordFind, gGpxDatum, mapDatum)

            'Exit if is outside the map limit
            If geoCoordFinder.Longitude < limWest OrElse geoCoordFinder.Longitude > limEast OrElse geoCoordFinder.Latitude < limSouth OrElse geoCoordFinder.Latitude > limNorth Then Exit Sub

            Dim cartMeters As CartMeters = geoCoordFinder.ProjectionForward(mapDatum, mapProjection)
            If cartMeters Is Nothing Then Exit Sub
            Dim point As Point = LDistToPix(cartMeters)

            If IsVisiblePoint(gra, point) Then
                Using pen As New Pen(Color.Red, 3)
                    ' The 3-pixel red pen exists only for this call and is disposed immediately
                    ' afterwards.
                    DrawViewfinder(gra, point, pen)
                End Using
            End If

        Catch ex As Exception
            Dim frm As New ErrorMessage(ex)
        End Try
    End Sub

    ''' <summary>
    ''' Draws routing waypoints: index 0 gets bmpStart, the last index gets bmpEnd and every other
    ''' index gets bmpInter, each with its own position preference and annotation type. A one-point
    ''' list takes the start branch because i=0 is tested first.
    ''' </summary>
    Private Sub DrawRou(ByRef gra As Graphics, bmpStart As Bitmap, bmpInter As Bitmap, bmpEnd As Bitmap,
                        geoCoordRouting As List(Of GeoCoordRad), mapDatum As datumType, mapProjection As projectionType)
        Try
            If geoCoordRouting Is Nothing OrElse geoCoordRouting.Count <= 0 Then Exit Sub

            'Map limits
            Dim limWest As Double = DegToRad(mMap.metadata.bounds.minlon)
            ' Points that are outside the bounds, cannot be projected or are off screen are
            ' skipped with Continue For rather than ending the loop. Skipping does not renumber
            ' anything, so the end marker stays tied to the last list index and is simply not
            ' drawn if that point is skipped.
            Dim limEast As Double = DegToRad(mMap.metadata.bounds.maxlon)
            Dim limSouth As Double = DegToRad(mMap.metadata.bounds.minlat)
            Dim limNorth As Double = DegToRad(mMap.metadata.bounds.maxlat)

            'Draw routing points
            For i As Integer = 0 To geoCoordRouting.Count - 1
                'Convert find coordinate from original datum to current datum and find pixel
                Dim geoCoordRouter As GeoCoordRad = ConvDatum(geoCoordRouting(i), gGpxDatum, mapDatum)

                'Exit if is outside the map limit
                If geoCoordRouter.Longitude < limWest OrElse geoCoordRouter.Longitude > limEast OrElse geoCoordRouter.Latitude < limSouth OrElse geoCoordRouter.Latitude > limNorth Then Continue For

                Dim cartMeters As CartMeters = geoCoordRouter.ProjectionForward(mapDatum, mapProjection)
                If cartMeters Is Nothing Then Continue For
                Dim point As Point = LDistToPix(cartMeters)
                If Not IsVisiblePoint(gra, point) Then Continue For

                If i = 0 Then
                    'Draw start routing
                    Dim sizeImage As New Size(CInt(bmpStart.Size.Width * gPreferences.maps.objScalePercent / 100),
                                              CInt(bmpStart.Size.Height * gPreferences.maps.objScalePercent / 100))

                    'Draw image
                    Dim posImage As Point = GetBitmapPosition(gPreferences.routing.startPosBitmap, sizeImage, point)
                    ' The hover text below formats the original list coordinate, converted to
                    ' degrees, with gGpxDatum as its datum, while the marker position uses the
                    ' datum-converted copy.
                    DrawImage(gra, bmpStart, posImage, sizeImage)

                    'Add annotations
                    Dim viewGeoCoord As String = GetCoordString(gPreferences.general.viewDegree, RadToDeg(geoCoordRouting(i).Longitude), RadToDeg(geoCoordRouting(i).Latitude),
                                                                gGpxDatum, mapDatum, mapProjection, gPreferences.general.viewDecimalDeg, gPreferences.general.viewDecimalMin,
                                                                gPreferences.general.viewDecimalSec, gPreferences.general.viewDecimalRad, gPreferences.general.viewDecimalMet, "  ")
                    Dim viewDescrip As String = $"{My.Resources.Messages.DescRoutingStart}{vbCrLf}{viewGeoCoord}"

                    'Fill rectangle
                    Dim path As New GraphicsPath
                    path.AddRectangle(New Rectangle(posImage.X, posImage.Y, sizeImage.Width, sizeImage.Height))

                    'Add annotation
                    AddAnnotation(AnnotationType.routingstart, -1, i, -1, -1, -1, cAnnNameRoutingStart, viewDescrip, "", True, path, "", 0, 0)

                ElseIf i = geoCoordRouting.Count - 1 Then
                    'Draw end routing
                    Dim sizeImage As New Size(CInt(bmpEnd.Size.Width * gPreferences.maps.objScalePercent / 100),
                                              CInt(bmpEnd.Size.Height * gPreferences.maps.objScalePercent / 100))

                    'Draw image
                    Dim posImage As Point = GetBitmapPosition(gPreferences.routing.endPosBitmap, sizeImage, point)
                    DrawImage(gra, bmpEnd, posImage, sizeImage)

                    'Add annotations
                    Dim viewGeoCoord As String = GetCoordString(gPreferences.general.viewDegree, RadToDeg(geoCoordRouting(i).Longitude), RadToDeg(geoCoordRouting(i).Latitude),
                                                                gGpxDatum, mapDatum, mapProjection, gPreferences.general.viewDecimalDeg, gPreferences.general.viewDecimalMin,
                                                                gPreferences.general.viewDecimalSec, gPreferences.general.viewDecimalRad, gPreferences.general.viewDecimalMet, "  ")
                    Dim viewDescrip As String = $"{My.Resources.Messages.DescRoutingEnd}{vbCrLf}{viewGeoCoord}"

                    'Fill rectangle
                    Dim path As New GraphicsPath
                    path.AddRectangle(New Rectangle(posImage.X, posImage.Y, sizeImage.Width, sizeImage.Height))

                    'Add annotation
                    AddAnnotation(AnnotationType.routingend, -1, i, -1, -1, -1, cAnnNameRoutingEnd, viewDescrip, "", True, path, "", 0, 0)
                Else
                    'Draw intermediate routing
                    Dim sizeImage As New Size(CInt(bmpInter.Size.Width * gPreferences.maps.objScalePercent / 100),
                                              CInt(bmpInter.Size.Height * gPreferences.maps.objScalePercent / 100))

                    'Draw image
                    Dim posImage As Point = GetBitmapPosition(gPreferences.routing.interPosBitmap, sizeImage, point)
                    DrawImage(gra, bmpInter, posImage, sizeImage)

                    'Add annotations
                    Dim viewGeoCoord As String = GetCoordString(gPreferences.general.viewDegree, RadToDeg(geoCoordRouting(i).Longitude), RadToDeg(geoCoordRouting(i).Latitude),
                                                                gGpxDatum, mapDatum, mapProjection, gPreferences.general.viewDecimalDeg, gPreferences.general.viewDecimalMin,
                                                                gPreferences.general.viewDecimalSec, gPreferences.general.viewDecimalRad, gPreferences.general.viewDecimalMet, "  ")
                    ' The intermediate text replaces "{0}" in the resource string with i, so the
                    ' list entry at index 1 is labelled 1 and intermediate points are numbered
                    ' from 1.
                    Dim viewDescrip As String = $"{My.Resources.Messages.DescRoutingInter.Replace("{0}", i.ToString)}{vbCrLf}{viewGeoCoord}"

                    'Fill rectangle
                    Dim path As New GraphicsPath
                    path.AddRectangle(New Rectangle(posImage.X, posImage.Y, sizeImage.Width, sizeImage.Height))

                    'Add annotation
                    AddAnnotation(AnnotationType.routinginter, -1, i, -1, -1, -1, cAnnNameRoutingInter, viewDescrip, "", True, path, "", 0, 0)
                End If
            Next

        Catch ex As Exception
            Dim frm As New ErrorMessage(ex)
        End Try
    End Sub

    ''' <summary>
    ''' Draws a measured distance path. A single point is drawn as a dot with a pen 2 pixels wider
    ''' than penDst; otherwise each consecutive pair of points forms one line segment. When
    ''' viewDistanceLab is on, the entries of distSegments are numbered.
    ''' </summary>
    Private Sub DrawDst(ByRef gra As Graphics, penDst As Pen, penDstV As Pen, penDstNV As Pen, fonDst As Font, bruDst As SolidBrush,
                        distSegments As List(Of DistPoint), distPoints As List(Of DistPoint), mapDatum As datumType, mapProjection As projectionType)

        Try
            If distPoints Is Nothing Then Exit Sub
            If distPoints.Count = 0 Then Exit Sub

            If distPoints.Count = 1 Then
                Using penRed As New Pen(penDst.Color, penDst.Width + 2)
                    Dim pointsMin() As Point = Nothing
                    AddPoint(pointsMin, distPoints(0).Point, mapDatum, mapProjection)
                    ' pointsMin starts as Nothing and is read at index 0 here, so this relies on
                    ' AddPoint having stored the converted pixel there.
                    DrawPoint(gra, pointsMin(0), penRed, Nothing)
                End Using
            Else
                ' Each segment is converted separately: AddPoint fills a fresh array with its two
                ' end pixels. The pen depends on the Visible state of the segment's first point:
                ' NotApplicable uses penDst, Visible uses penDstV and NotVisible uses penDstNV.
                ' Any other value draws nothing for that segment.
                For i As Integer = 1 To distPoints.Count - 1
                    Dim pointsMin() As Point = Nothing
                    AddPoint(pointsMin, distPoints(i - 1).Point, mapDatum, mapProjection)
                    AddPoint(pointsMin, distPoints(i).Point, mapDatum, mapProjection)
                    Select Case distPoints(i - 1).Visible
                        Case VisibleType.NotApplicable
                            DrawLines(gra, pointsMin, penDst)
                        Case VisibleType.Visible
                            DrawLines(gra, pointsMin, penDstV)
                        Case VisibleType.NotVisible
                            DrawLines(gra, pointsMin, penDstNV)
                    End Select
                Next
            End If

            ' Labels number the distSegments entries from 1, not the distPoints. The offset
            ' (-width/2, -height-6) centres the text horizontally above the point; for example, a
            ' 12x16 text gets the offset (-6, -22).
            If gPreferences.view.viewDistanceLab Then
                'Draw distances labels
                For i As Integer = 0 To distSegments.Count - 1
                    Dim pointsMin() As Point = Nothing
                    AddPoint(pointsMin, distSegments(i).Point, mapDatum, mapProjection)

                    'Draw label
                    Dim txt As String = (i + 1).ToString
                    Dim nChar As SizeF = gra.MeasureString(txt, fonDst)
                    Dim posNum As New Point(-CInt(nChar.Width / 2) + 0, -CInt(nChar.Height) + -6)
                    DrawLabel(gra, txt, fonDst, bruDst, pointsMin(0), posNum, 0)
                Next
            End If

        Catch ex As Exception
            Dim frm As New ErrorMessage(ex)
        End Try

    End Sub

    ''' <summary>
    ''' Draws the area being measured. Fewer than two points draw nothing, and exactly two draw only
    ''' the first point as a dot with a pen 2 pixels wider than penAre. Three or more points are
    ''' outlined with penAre and filled with bru as one polygon.
    ''' </summary>
    Private Sub DrawAre(ByRef gra As Graphics, penAre As Pen, bru As Brush, fonAre As Font, bruAre As SolidBrush,
                        areaPoints As List(Of AreaPoint), mapDatum As datumType, mapProjection As projectionType)

        Try
            If areaPoints Is Nothing Then Exit Sub

            If areaPoints.Count < 2 Then Exit Sub

            If areaPoints.Count = 2 Then
                Using penRed As New Pen(penAre.Color, penAre.Width + 2)
                    Dim pointsMin() As Point = Nothing
                    AddPoint(pointsMin, areaPoints(0).Point, mapDatum, mapProjection)
                    DrawPoint(gra, pointsMin(0), penRed, Nothing)
                End Using
            Else
                'Draw polygon
                Dim pointsPoly() As Point = Nothing
                ' Every point is appended to a single array in list order, so DrawPolygon receives
                ' the vertices in the order in which they were measured.
                For i As Integer = 0 To areaPoints.Count - 1
                    AddPoint(pointsPoly, areaPoints(i).Point, mapDatum, mapProjection)
                Next
                DrawPolygon(gra, pointsPoly, penAre, bru)
            End If

            ' Labels are numbered from 1 and the loop stops at Count-2, so the last entry of
            ' areaPoints gets no label. The text offset is computed the same way as in DrawDst.
            If gPreferences.view.viewAreaLab Then
                'Draw area labels
                For i As Integer = 0 To areaPoints.Count - 2
                    Dim pointsMin() As Point = Nothing
                    AddPoint(pointsMin, areaPoints(i).Point, mapDatum, mapProjection)

                    'Draw label
                    Dim txt As String = (i + 1).ToString
                    Dim nChar As SizeF = gra.MeasureString(txt, fonAre)
                    Dim posNum As New Point(-CInt(nChar.Width / 2) + 0, -CInt(nChar.Height) + -6)
                    DrawLabel(gra, txt, fonAre, bruAre, pointsMin(0), posNum, 0)
                Next
            End If

        Catch ex As Exception
            Dim frm As New ErrorMessage(ex)
        End Try

    End Sub

    ''' <summary>
    ''' Draws the north arrow at the fixed screen spot (cPosImageXIncrNor, 10). It is scaled by
    ''' objScalePercent and rotated about its own centre by the angle from GetNorthAzi.
    ''' </summary>
    Private Sub DrawNor(ByRef gra As Graphics, bmpNor As Bitmap, mapDatum As datumType, mapProjection As projectionType)
        Try
            If Not mView.NorthChecked Then Exit Sub

            'Find north (|)
            Dim northAngle As Double = GetNorthAzi(mapDatum, mapProjection)

            'Compute image size
            Dim scaleFactor As Single = gPreferences.maps.objScalePercent / 100
            Dim imgSize As New Size(CInt(bmpNor.Width * scaleFactor), CInt(bmpNor.Height * scaleFactor))
            Dim centerPos As New Point(cPosImageXIncrNor, 10)

            'Compute center bitmap
            Dim centerX As Single = centerPos.X + imgSize.Width / 2
            ' The rotation centre is the centre of the scaled image; for example, a 40x60 image at
            ' (cPosImageXIncrNor, 10) rotates about (cPosImageXIncrNor+20, 40).
            Dim centerY As Single = centerPos.Y + imgSize.Height / 2

            'Rotate bitmap and draw
            Dim myMatrix As New Matrix()
            myMatrix.RotateAt(CSng(northAngle), New PointF(centerX, centerY))
            ' Assigning Transform replaces any transform already set on gra instead of combining
            ' with it. ResetTransform then restores the identity, so later overlays are drawn
            ' unrotated.
            gra.Transform = myMatrix
            DrawImage(gra, bmpNor, centerPos, imgSize)
            gra.ResetTransform()
        Catch ex As Exception
            Dim frm As New ErrorMessage(ex)
        End Try
    End Sub

    ''' <summary>
    ''' Returns the angle, in degrees, by which north is turned on screen at the north arrow's
    ''' column. Two pixels on column cPosImageXIncrNor, at y=10 and y=60, are converted to map
    ''' meters by LPixToDist and inverse projected. The azimuth between the two geographic points is
    ''' negated and converted to degrees so that it can be passed straight to Matrix.RotateAt. A
    ''' result of 0 leaves bitmaps unrotated.
    ''' </summary>
    Public Function GetNorthAzi(mapDatum As datumType, mapProjection As projectionType) As Double
        'Find north (|)
        Try
            'Compute bottom reference point to compute difference of longitude
            Dim posStart As New Point(cPosImageXIncrNor, 10)
            ' Screen y grows downward, so posStart (y=10) lies 50 pixels above posEnd (y=60) on
            ' the same column.
            Dim geoCoordStart As GeoCoordRad = New CartMeters(LPixToDist(posStart).X, LPixToDist(posStart).Y).ProjectionInverse(mapDatum, mapProjection)
            If geoCoordStart Is Nothing Then Return 0
            'Compute top reference point to compute difference of longitude
            Dim posEnd As New Point(cPosImageXIncrNor, 60)
            Dim geoCoordEnd As GeoCoordRad = New CartMeters(LPixToDist(posEnd).X, LPixToDist(posEnd).Y).ProjectionInverse(mapDatum, mapProjection)
            ' If either pixel cannot be inverse projected, 0 is returned and the arrow and compass
            ' are drawn unrotated.
            If geoCoordEnd Is Nothing Then Return 0
            'Find angle (north is negative!)
            Return -RadToDeg(ComputeAzimuth(geoCoordEnd, geoCoordStart, mapDatum))
        Catch ex As Exception
            ' Any failure likewise yields 0 rather than an error message, because DrawNor and
            ' DrawCom call this on every draw.
            Return 0
        End Try
    End Function

    ''' <summary>
    ''' Draws a scale bar in the bottom-right corner, with its right end 50 pixels from the right
    ''' edge and its top 30 pixels above the bottom, and its distance label centred above it. The
    ''' target length of 150 pixels is rounded so that the bar shows a round distance.
    ''' </summary>
    Private Sub DrawSca(ByRef gra As Graphics, penSca As Pen, fonSca As Font, bruSca As SolidBrush)
        Try
            If Not mView.ScaleChecked Then Exit Sub

            'Compute pixel equivalent for 150 screen pixels
            Dim txtPix As Integer = 150
            Dim baseHeight As Integer = 5
            ' The target length and the bar height follow objScalePercent; at 200 percent, txtPix
            ' becomes 300 and baseHeight becomes 10.
            txtPix = CInt(txtPix * gPreferences.maps.objScalePercent / 100)
            baseHeight = CInt(baseHeight * gPreferences.maps.objScalePercent / 100)

            'Check meters per pixel scale
            If mScaleFact <= 0 OrElse gShortDistanceScale <= 0 Then Exit Sub

            'Compute meters every 10 pixels
            Dim mets10px As Double = mScaleFact / gShortDistanceScale

            'Compute test distance
            Dim testDistance As Double = txtPix * mets10px
            ' mets10px is used as distance per pixel: multiplying it by a pixel count gives a
            ' distance, and dividing a distance by it gives pixels. The distance is rounded to one
            ' significant digit. For example, 150 pixels at 3.13 gives 469.5, exp becomes 100 and
            ' CInt(4.695) is 5, so basDistance is 500 and basPix is about 159.7. A leading digit
            ' that rounds to 10 yields 10*exp, and CInt rounds halves to even.
            Dim exp As Double = 10 ^ Math.Floor(Math.Log10(testDistance))
            Dim basDistance As Double = CInt(testDistance / exp) * exp

            'Compute pixel lenght scale bar of 1000 meters
            Dim basPix As Double = basDistance / mets10px

            'Draw text
            Dim txt As String = Format(basDistance, "###,###,###") & " " & gShortDistanceNick
            ' The label uses thousands separators, so 1500 prints as 1,500 in an English culture.
            ' It is measured without a width limit so that it can be centred over the bar.
            Dim size As SizeF = gra.MeasureString(txt, fonSca, Integer.MaxValue)
            gra.DrawString(txt, fonSca, bruSca, picImage.Width - 50 - basPix + (basPix - size.Width) / 2, picImage.Height - 30 - size.Height)

            'Draw composite rectangle 100 meters
            Dim basWidth As Single = basPix / 10
            ' The bar is split into ten equal cells, each outlined with penSca. The odd cells (1,
            ' 3, 5, 7, 9) are also filled with bruSca, so the bar starts with an empty cell at the
            ' left and alternates from there.
            For i As Integer = 0 To 9
                gra.DrawRectangle(penSca, CSng(picImage.Width - 50 - basPix + (i * basWidth)), picImage.Height - 30, basWidth, baseHeight)
                If i Mod 2 = 1 Then gra.FillRectangle(bruSca, CSng(picImage.Width - 50 - basPix + (i * basWidth)), picImage.Height - 30, basWidth, baseHeight)
            Next

        Catch ex As Exception
            Dim frm As New ErrorMessage(ex)
        End Try
    End Sub

    ''' <summary>
    ''' Draws the compass bitmap centred on the compass coordinate and rotated by the north angle.
    ''' The coordinate is converted from gGpxDatum to the map datum, bounds checked, projected, and
    ''' dropped if its pixel is not visible.
    ''' </summary>
    Private Sub DrawCom(ByRef gra As Graphics, bmpCom As Bitmap, geoCoordCompass As GeoCoordRad,
                        mapDatum As datumType, mapProjection As projectionType)
        Try
            If gGeoCoordCompass Is Nothing Then Exit Sub

            'Convert compass coordinate from original datum to current datum
            Dim geoCoordCompass2 As GeoCoordRad = ConvDatum(geoCoordCompass, gGpxDatum, mapDatum)

            'Map limits
            Dim limWest As Double = DegToRad(mMap.metadata.bounds.minlon)
            ' The bounds test is the same degree-to-radian box check used by DrawCoo and DrawRou.
            Dim limEast As Double = DegToRad(mMap.metadata.bounds.maxlon)
            Dim limSouth As Double = DegToRad(mMap.metadata.bounds.minlat)
            Dim limNorth As Double = DegToRad(mMap.metadata.bounds.maxlat)

            'Exit if is outside the map limit
            If geoCoordCompass2.Longitude < limWest OrElse geoCoordCompass2.Longitude > limEast OrElse geoCoordCompass2.Latitude < limSouth OrElse geoCoordCompass2.Latitude > limNorth Then Exit Sub

            'Find compass pixel
            Dim cartMeters As CartMeters = geoCoordCompass2.ProjectionForward(mapDatum, mapProjection)
            If cartMeters Is Nothing Then Exit Sub

            'Compute image size
            Dim sizeImage As New Size(CInt(bmpCom.Size.Width * gPreferences.maps.objScalePercent / 100),
                                      CInt(bmpCom.Size.Height * gPreferences.maps.objScalePercent / 100))
            Dim posImage As Point = LDistToPix(cartMeters)
            ' Visibility is tested on the centre pixel before it is shifted to the top-left
            ' corner, so a compass whose centre is just off screen is not drawn even if part of it
            ' would show.
            If Not IsVisiblePoint(gra, posImage) Then Exit Sub

            'Compute center bitmap
            Dim centerX As Single = posImage.X
            ' The centre is saved before posImage is overwritten, because the rotation must pivot
            ' on the coordinate's pixel rather than on the image corner.
            Dim centerY As Single = posImage.Y

            'Find north (|)
            Dim northAngle As Double = GetNorthAzi(mapDatum, mapProjection)
            ' The top-left corner is the centre minus half the size; for example, a 64x64 compass
            ' at pixel (300,200) is drawn from (268,168).
            posImage = New Point(posImage.X - CInt(sizeImage.Width / 2), posImage.Y - CInt(sizeImage.Height / 2))

            'Rotate bitmap and draw
            Dim myMatrix As New Matrix()
            ' GetNorthAzi samples north at the north arrow's fixed column, not at the compass
            ' position, so both bitmaps are rotated by the same angle.
            myMatrix.RotateAt(CSng(northAngle), New PointF(centerX, centerY))
            gra.Transform = myMatrix
            DrawImage(gra, bmpCom, posImage, sizeImage)
            ' The transform is cleared right after the image is drawn so that nothing drawn later
            ' inherits the compass rotation.
            gra.ResetTransform()

        Catch ex As Exception
            Dim frm As New ErrorMessage(ex)
        End Try
    End Sub

End Class
