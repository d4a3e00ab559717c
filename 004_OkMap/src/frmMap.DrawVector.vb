' Renders the vector themes of the current map onto a Graphics surface and registers a hit area
' and tooltip for each drawn element. Themes are drawn in sorted order, and each theme's points,
' multipoints, polylines, polygons and pies are drawn in that sequence. For each element,
' projected X/Y coordinates are first tested against the mVectMinMaxXY bounds, then converted to
' pixels with LDistToPix and tested with IsVisiblePoint or IsVisibleRectangle. Each visible
' element is passed to AddAnnotation with its GraphicsPath and text. Finally, the area of the
' picture box outside the map size is painted with the theme's outside colour.
Imports System.Drawing.Drawing2D
Imports WeifenLuo.WinFormsUI.Docking
Imports ImgFreeimage.FreeImage
Imports System.Resources
Imports System.Xml.Serialization
Imports Cartography
Imports Cartography.Functions
Imports Cartography.FunctionsCoord
Imports Cartography.FunctionsVect
Imports System.Data.SQLite
Imports WinForm
Imports WinForm.FunctionsTheme
Imports Microsoft.Web.WebView2.Core
Imports Microsoft.Web.WebView2.WinForms

Partial Public Class frmMap
    Inherits DockContent

#Region "Draw Vector"

    ''' <summary>
    ''' The caller's pen, font and brush are fallbacks for any style value a theme leaves unset.
    ''' Each theme builds its own pen, brush and font, and disposes them at the end of its loop
    ''' pass, so the caller's objects are never disposed here.
    ''' </summary>
    Private Sub DrawVct(ByRef gra As Graphics, penVct As Pen, fonVct As Font, bruVct As SolidBrush, vectdata As XsdMap.vectType, mapDatum As XsdDatums.datumType, mapProjection As XsdMap.projectionType)

        ' Any exception stops the rest of this call, including the outside-map painting, and is
        ' wrapped in an ErrorMessage.
        Try
            ' When the vector layer is switched off in the view, nothing is drawn and no
            ' annotations are added.
            If Not mView.VectDataChecked Then Exit Sub

            ' Each entry pairs a theme's description and order key with its position in
            ' themeCollection, so the original index survives the sort.
            Dim listTheme As New List(Of listThemeType)
            For i As Integer = 0 To vectdata.themeCollection.Count - 1

                listTheme.Add(New listThemeType With {.desc = vectdata.themeCollection(i).desc, .orderKey = vectdata.themeCollection(i).orderKey, .index = i})
            Next

            ' Sort uses the comparison defined on listThemeType, and that order is the painting
            ' order. A theme drawn later paints over the themes drawn before it.
            listTheme.Sort()

            For Each th As listThemeType In listTheme

                ' The theme data is looked up again by description through GetThemeNum. The index
                ' stored in th is kept separately for the annotations.
                Dim thData As XsdMap.themeType = vectdata.themeCollection(GetThemeNum(mMap, th.desc, gPreferences.vectorial.nameMaxLen))
                ' A theme with both its shapes and its labels hidden is skipped.
                If Not (thData.shapevis OrElse thData.labelvis) Then Continue For

                ' Labels are drawn only inside the shape loops below, so a theme whose shapes are
                ' hidden shows no labels either.
                If Not thData.shapevis Then Continue For

                'Se tema non visibile esce
                If thData.pmtPixDrawSpecified AndAlso mScaleFact > thData.mtPixDraw Then Continue For

                ' This is the theme's position in themeCollection before sorting. Every
                ' AddAnnotation call for the theme passes it, not the position in the sorted
                ' order.
                Dim numThemes As Integer = th.index

                ' Colour, width and dash style each come from the theme when it sets them, and
                ' otherwise from the caller's penVct.
                Dim thPenColor As Color = If(thData.line.color IsNot Nothing, RgbToColor(thData.line.color), penVct.Color)
                ' A width of zero or less means the theme sets no width. For example, a theme
                ' width of 0 with a penVct width of 2 draws with 2.
                Dim thPenWidth As Single = If(thData.line.width > 0, CSng(thData.line.width), penVct.Width)
                Dim penTheme As New Drawing.Pen(thPenColor, thPenWidth)

                penTheme.DashStyle = If(thData.line.pattern IsNot Nothing, PatternToDashStyle(thData.line.pattern), penVct.DashStyle)
                ' Selected elements are drawn two pixels wider than the theme pen. For example, a
                ' width of 3 becomes 5.
                Dim penWidthSelected As Single = penTheme.Width + 2
                ' This black pen of width 2 outlines the square drawn around each selected vertex.
                Dim penSelected As New Drawing.Pen(Color.Black, 2)

                ' Opacity is a fraction scaled to 0–255, first from the theme, then from the
                ' preferences, otherwise 0 (a fully transparent fill). For example, 0.5 gives
                ' 127.5, which Integer conversion rounds to 128.
                Dim thOpacity As Integer = If(thData.fill.popacitySpecified, thData.fill.opacity * 255, If(gPreferences.vectorial.fill.popacitySpecified, gPreferences.vectorial.fill.opacity * 255, 0))

                ' The fill brush stays Nothing when neither the theme nor the preferences give a
                ' fill colour. Every draw call then receives Nothing and the shape is drawn
                ' unfilled.
                Dim brushFill As SolidBrush = Nothing
                If thData.fill.color IsNot Nothing Then
                    brushFill = New SolidBrush(Color.FromArgb(thOpacity, RgbToColor(thData.fill.color)))

                ElseIf gPreferences.vectorial.fill.color IsNot Nothing Then
                    brushFill = New SolidBrush(Color.FromArgb(thOpacity, RgbToColor(gPreferences.vectorial.fill.color)))

                End If

                ' When the theme has no usable font, a new copy of fonVct is made. Disposing
                ' fontTheme at the end of the theme therefore never disposes the caller's font.
                Dim fontTheme As Drawing.Font = If(thData.text.font IsNot Nothing AndAlso thData.text.font.size > 0, GpxStyleToFont(thData.text.font), New Drawing.Font(fonVct, fonVct.Style))
                ' A theme text colour is used only when it has exactly three components. Otherwise
                ' the brush takes the colour of bruVct.
                Dim brushTheme As New SolidBrush(If(thData.text.color IsNot Nothing AndAlso thData.text.color.Length = 3, RgbToColor(thData.text.color), bruVct.Color))
                ' Label rotation comes first from the theme, then from the preferences, and
                ' otherwise is 0.
                Dim thTextAngle As Integer = If(thData.ptextRotationSpecified, CInt(thData.textRotation), If(gPreferences.vectorial.ptextRotationSpecified, CInt(gPreferences.vectorial.textRotation), 0))

                'Disegna i punti
                For p As Integer = 0 To thData.pointsCollection.Count - 1

                    ' Single points are tested one by one against the coordinate bounds, because
                    ' they carry no bounds box of their own.
                    Dim vectPoint As XsdMap.pointType = thData.pointsCollection(p)
                    ' A point is hidden only when its visible flag is present and false. A point
                    ' with no flag is drawn.
                    If vectPoint.pvisibleSpecified AndAlso Not vectPoint.visible Then Continue For

                    ' These four tests reject points outside mVectMinMaxXY in projected units,
                    ' before any pixel conversion or inverse projection is done.
                    If vectPoint.x < mVectMinMaxXY.minX Then Continue For
                    If vectPoint.x > mVectMinMaxXY.maxX Then Continue For
                    If vectPoint.y < mVectMinMaxXY.minY Then Continue For
                    If vectPoint.y > mVectMinMaxXY.maxY Then Continue For

                    Dim valPoint As New CartMeters(vectPoint.x, vectPoint.y, 0)
                    ' The projected X/Y is turned into a pixel Point on the drawing surface. The
                    ' later visibility test and all drawing use that pixel.
                    Dim pixFromPoint As Point = LDistToPix(valPoint)
                    If Not IsVisiblePoint(gra, pixFromPoint) Then Continue For

                    ' penTheme is shared by every element of the theme, so its width is reset for
                    ' each element. Otherwise a selected element's wider pen would carry over to
                    ' the elements after it.
                    penTheme.Width = If(vectPoint.selected, penWidthSelected, thPenWidth)

                    ' The projected point is converted back to latitude and longitude in radians.
                    ' It is then shown in degrees, using the preferred format, in the tooltip.
                    Dim latLonPoint As GeoCoordRad = valPoint.ProjectionInverse(mapDatum, mapProjection)
                    Dim coordFromPoint As String = GetCoordString(gPreferences.general.viewDegree, RadToDeg(latLonPoint.Longitude), RadToDeg(latLonPoint.Latitude), mapDatum, mapDatum, mapProjection, gPreferences.general.viewDecimalDeg, gPreferences.general.viewDecimalMin, gPreferences.general.viewDecimalSec, gPreferences.general.viewDecimalRad, gPreferences.general.viewDecimalMet, "  ")

                    Dim descPoint As String = thData.desc & " - " & vectPoint.label
                    ' The tooltip has the theme description, an optional description line and then
                    ' the coordinate line, separated by vbNewLine.
                    Dim toolTipPoint As String = thData.desc & If(descPoint <> "", vbNewLine & My.Resources.Messages.DescPoint & ": " & descPoint, "") & vbNewLine & coordFromPoint
                    Dim pPointDet As New GraphicsPath
                    ' The hit ellipse is centred on the pixel with diameter width + 2. For
                    ' example, a width of 3 gives a 5-pixel circle whose corner is at (X − 2, Y −
                    ' 2), because CInt(2.5) rounds to the even value 2.
                    pPointDet.AddEllipse(New Rectangle(pixFromPoint.X - CInt((penTheme.Width + 2) / 2), pixFromPoint.Y - CInt((penTheme.Width + 2) / 2), penTheme.Width + 2, penTheme.Width + 2))

                    ' The hit area is registered before drawing, with the theme index and point
                    ' index. The unused index slots are −1.
                    AddAnnotation(AnnotationType.point, -1, numThemes, p, -1, -1, descPoint, toolTipPoint, "", False, pPointDet, "", 0, 0)

                    ' The point is drawn with the theme pen, which is widened when the point is
                    ' selected, and filled with the theme brush.
                    DrawPoint(gra, pixFromPoint, penTheme, brushFill)

                    ' Disegna l'etichetta del punto
                    If mView.VectLabChecked AndAlso thData.labelvis AndAlso descPoint <> "" Then

                        ' Beyond the label scale limit, Continue For moves on to the next point of
                        ' the loop.
                        If thData.pmtPixDrawLabelSpecified AndAlso mScaleFact > thData.mtPixDrawLabel Then Continue For

                        ' By default a label is offset 10 pixels right and 6 pixels up from its
                        ' anchor. The theme's X and Y shifts are added to this offset.
                        Dim pointLab As New Point(10, -6)
                        If thData.ptextShiftXSpecified Then pointLab.X += thData.textShiftX
                        If thData.ptextShiftYSpecified Then pointLab.Y += thData.textShiftY

                        ' The label is drawn at the point's pixel, with the offset and the theme
                        ' rotation applied.
                        DrawLabel(gra, descPoint, fontTheme, brushTheme, pixFromPoint, pointLab, thTextAngle)

                    End If

                Next p

                'next multiPoint in the theme
                For mp As Integer = 0 To thData.multiPointsCollection.Count - 1

                    ' Unlike single points, a multipoint is culled as a whole, using its stored
                    ' bounds box against mVectMinMaxXY.
                    Dim multiPoint As XsdMap.multiPointType = thData.multiPointsCollection(mp)

                    'se la linea non è visibile tutto il tema è non visibile esce

                    If multiPoint.pvisibleSpecified AndAlso Not multiPoint.visible Then Continue For

                    'se tutta la linea è fuori mappe e protezione esce
                    If (multiPoint.bounds.minx > mVectMinMaxXY.maxX) Or (multiPoint.bounds.maxx < mVectMinMaxXY.minX) Or (multiPoint.bounds.miny > mVectMinMaxXY.maxY) Or (multiPoint.bounds.maxy < mVectMinMaxXY.minY) Then Continue For

                    'se multiPoint è selezionato apsso alle coordinate un delta della width
                    penTheme.Width = If(multiPoint.selected, penWidthSelected, thPenWidth)

                    'loop Points
                    Dim multiPointIsVisible As Boolean = False
                    ' This holds the last visible member point. The annotation for the multipoint
                    ' as a whole is centred there.
                    Dim pixMultiPoint As New Point
                    ' Each member point is tested for pixel visibility on its own. Only visible
                    ' members are drawn and annotated.
                    For p As Integer = 0 To multiPoint.pointsCollection.Count - 1

                        Dim vectPoint As XsdMap.pntType = multiPoint.pointsCollection(p)

                        'point in pix
                        Dim valPoint As New CartMeters(vectPoint.x, vectPoint.y, 0)
                        Dim pixFromPoint As Point = LDistToPix(valPoint)
                        ' A member counts as visible from its pixel alone, with no per-point
                        ' coordinate bounds test as for single points.
                        If IsVisiblePoint(gra, pixFromPoint) Then

                            multiPointIsVisible = True
                            'punti selezionati disegna il punto con width = penWidthSelected

                            If vectPoint.selected Then

                                ' A selected member gets a square outline centred on its pixel,
                                ' with a side of (width + 2) × 2. For example, a pen width of 5
                                ' gives a 14-pixel square whose corner is at (X − 7, Y − 7).
                                DrawRectangle(gra, New Rectangle(pixFromPoint.X - penTheme.Width - 2, pixFromPoint.Y - penTheme.Width - 2, (penTheme.Width + 2) * 2, (penTheme.Width + 2) * 2), penSelected, Nothing)

                            End If

                            'Disegna il punto

                            DrawPoint(gra, pixFromPoint, penTheme, brushFill)

                            'creo toolTip del punto
                            Dim LatLonPoint As GeoCoordRad = valPoint.ProjectionInverse(mapDatum, mapProjection)

                            Dim coordFromPoint As String = GetCoordString(gPreferences.general.viewDegree, RadToDeg(LatLonPoint.Longitude), RadToDeg(LatLonPoint.Latitude), mapDatum, mapDatum, mapProjection, gPreferences.general.viewDecimalDeg, gPreferences.general.viewDecimalMin, gPreferences.general.viewDecimalSec, gPreferences.general.viewDecimalRad, gPreferences.general.viewDecimalMet, "  ")

                            ' The member number is 1-based. For example, index 0 shows as 1.
                            Dim descMPoint As String = thData.desc & " - " & multiPoint.label & " - " & Format(p + 1, "########0")
                            ' The tooltip lists the theme, the multipoint label, the member's
                            ' 1-based number and its coordinates.
                            Dim toolTipMPoint As String = thData.desc & If(multiPoint.label <> "", vbNewLine & My.Resources.Messages.DescMPoint & ": " & multiPoint.label, "") & vbNewLine & My.Resources.Messages.DescPoint & ": " & Format(p + 1, "########0") & vbNewLine & coordFromPoint

                            Dim pMPointDet As New GraphicsPath
                            pMPointDet.AddEllipse(New Rectangle(pixFromPoint.X - CInt((penTheme.Width + 2) / 2), pixFromPoint.Y - CInt((penTheme.Width + 2) / 2), penTheme.Width + 2, penTheme.Width + 2))

                            ' A vertex-level entry gives both the multipoint index and the member
                            ' index, and passes True, unlike the whole-object entries.
                            AddAnnotation(AnnotationType.multipointpoint, -1, numThemes, mp, p, -1, descMPoint, toolTipMPoint, "", True, pMPointDet, "", 0, 0)

                            ' Only visible members overwrite this, so the multipoint hit area
                            ' falls on the last member that was drawn.
                            pixMultiPoint = pixFromPoint

                        End If

                        ' A multipoint label is drawn once, at the first member's pixel, whether
                        ' or not that member passed the visibility test.
                        If (p = 0 AndAlso mView.VectLabChecked) And thData.labelvis AndAlso multiPoint.label <> "" Then

                            ' Past the label scale limit, Continue For moves on to the next member
                            ' point.
                            If thData.pmtPixDrawLabelSpecified AndAlso mScaleFact > thData.mtPixDrawLabel Then Continue For

                            Dim pointLab As New Point(10, -6)
                            If thData.ptextShiftXSpecified AndAlso CStr(thData.textShiftX) <> "" Then pointLab.X += thData.textShiftX
                            If thData.ptextShiftYSpecified AndAlso CStr(thData.textShiftY) <> "" Then pointLab.Y += thData.textShiftY

                            ' The label text is the bare multipoint label, without the theme
                            ' description.
                            DrawLabel(gra, multiPoint.label, fontTheme, brushTheme, pixFromPoint, pointLab, thTextAngle)

                        End If

                    Next p ' next point in the multiPoint

                    ' A multipoint with no visible member gets no annotation of its own.
                    If Not multiPointIsVisible Then Continue For

                    'toolTip multiPoint ### Attenzione se viene disegnato almeno un point allora disegna anche multiPoint e la linea ###

                    Dim descMultiPoint As String = thData.desc & " - " & multiPoint.label
                    ' Unlike the member tooltips, this one has no coordinates, because the
                    ' multipoint has no single position.
                    Dim toolTipMultiPoint As String = thData.desc & If(multiPoint.label <> "", vbNewLine & My.Resources.Messages.DescMPoint & ": " & multiPoint.label, "")

                    Dim pMultiPointDet As New GraphicsPath
                    pMultiPointDet.AddEllipse(New Rectangle(pixMultiPoint.X - CInt((penTheme.Width + 2) / 2), pixMultiPoint.Y - CInt((penTheme.Width + 2) / 2), penTheme.Width + 2, penTheme.Width + 2))

                    ' The whole multipoint is registered after its members, with only the
                    ' multipoint index set.
                    AddAnnotation(AnnotationType.multipoint, -1, numThemes, mp, -1, -1, descMultiPoint, toolTipMultiPoint, "", False, pMultiPointDet, "", 0, 0)

                Next ' next multiPoint in the theme

                'next polyline in the theme
                For l1 As Integer = 0 To thData.polyLinesCollection.Count - 1

                    ' Polylines are culled by their bounds box. Each part is then converted to
                    ' pixels and drawn as a separate path.
                    Dim polyLine As XsdMap.polyLineType = thData.polyLinesCollection(l1)

                    'se la linea non è visibile tutto il tema è non visibile esce

                    If polyLine.pvisibleSpecified AndAlso Not polyLine.visible Then Continue For

                    'se tutta la linea è fuori mappe e protezione esce
                    If (polyLine.bounds.minx > mVectMinMaxXY.maxX) Or (polyLine.bounds.maxx < mVectMinMaxXY.minX) Or (polyLine.bounds.miny > mVectMinMaxXY.maxY) Or (polyLine.bounds.maxy < mVectMinMaxXY.minY) Then Continue For

                    'se polyLine è selezionato apsso alle coordinate un delta della width
                    penTheme.Width = If(polyLine.selected, penWidthSelected, thPenWidth)

                    'next parts in polyLine
                    For p As Integer = 0 To polyLine.partsCollection.Count - 1

                        ' Each part is an independent run of vertices. Parts are not connected to
                        ' one another.
                        Dim part As XsdMap.partType = polyLine.partsCollection(p)

                        'declare pixPointArray
                        Dim pixPointArray(part.pointsCollection.Count - 1) As Point

                        ' A part is drawn when at least one of its vertices lands inside the
                        ' visible pixel area, so a line that crosses the view with both ends
                        ' outside is still drawn.
                        Dim partIsVisible As Boolean = False

                        For pp As Integer = 0 To part.pointsCollection.Count - 1

                            ' carica array di point in pix
                            Dim vectPoint As XsdMap.pntType = part.pointsCollection(pp)
                            Dim valPoint As New CartMeters(vectPoint.x, vectPoint.y, 0)
                            ' Every vertex is converted to pixels, including off-screen ones, so
                            ' the drawn path keeps its true shape up to the edge.
                            pixPointArray(pp) = LDistToPix(valPoint)
                            If IsVisiblePoint(gra, pixPointArray(pp)) Then partIsVisible = True

                        Next pp

                        ' The annotation and the drawing happen once per visible part. A polyline
                        ' with several visible parts therefore registers several polyline
                        ' annotations with the same index.
                        If partIsVisible Then

                            'toolTip polyline ### Attenzione se viene disegnata almeno una part allora disegna anche polyline e la linea ###

                            'Disegna  la linea
                            Dim descPolyline As String = thData.desc & " - " & polyLine.label
                            Dim toolTipPoly As String = thData.desc & If(polyLine.label <> "", vbNewLine & My.Resources.Messages.DescPolyline & ": " & polyLine.label, "")

                            ' One path serves as both the hit area and the drawn shape.
                            Dim pPolyDet As New GraphicsPath

                            ' A part with a single vertex leaves the path empty, so nothing is
                            ' drawn for it.
                            If pixPointArray.Length > 1 Then
                                pPolyDet.AddLines(pixPointArray)
                            End If

                            AddAnnotation(AnnotationType.polyline, -1, numThemes, l1, -1, -1, descPolyline, toolTipPoly, "", False, pPolyDet, "", 0, 0)

                            ' Polylines are never filled: the brush argument is Nothing.
                            DrawPath(gra, pPolyDet, penTheme, Nothing)

                        End If

                        'point in the part, disegna i punti intermedi se polyline è selezionata
                        For pp As Integer = 0 To part.pointsCollection.Count - 1

                            'se il punto non è dentro mappe è non visibile esce
                            Dim pixpoint As Point = pixPointArray(pp)
                            ' Vertices are skipped by their pixel position alone. The coordinate
                            ' bounds were already tested once for the whole polyline.
                            If Not IsVisiblePoint(gra, pixpoint) Then Continue For
                            'punti selezionati disegna il punto con width = penWidthSelected

                            'se punto selezionato è visibile allora l'annotation imposto a true
                            If polyLine.selected Then

                                ' Vertex markers and vertex annotations exist only while the
                                ' polyline as a whole is selected.
                                Dim vectPoint As XsdMap.pntType = part.pointsCollection(pp)

                                ' Within a selected polyline, only vertices flagged as selected
                                ' get the extra black square. Every visible vertex is still drawn
                                ' and annotated.
                                If vectPoint.selected Then

                                    DrawRectangle(gra, New Rectangle(pixpoint.X - penTheme.Width - 2, pixpoint.Y - penTheme.Width - 2, (penTheme.Width + 2) * 2, (penTheme.Width + 2) * 2), penSelected, Nothing)

                                End If

                                'Disegna il punto

                                DrawPoint(gra, pixpoint, penTheme, Nothing)
                                ' It's a point inside the polyline; so show its data
                                Dim LatLonPoint As GeoCoordRad = New CartMeters(vectPoint.x, vectPoint.y, 0).ProjectionInverse(mapDatum, mapProjection)
                                Dim coordFromPoint As String = GetCoordString(gPreferences.general.viewDegree, RadToDeg(LatLonPoint.Longitude), RadToDeg(LatLonPoint.Latitude), mapDatum, mapDatum, mapProjection, gPreferences.general.viewDecimalDeg, gPreferences.general.viewDecimalMin, gPreferences.general.viewDecimalSec, gPreferences.general.viewDecimalRad, gPreferences.general.viewDecimalMet, "  ")
                                ' Part and vertex numbers are both 1-based. For example, part
                                ' index 1 and vertex index 4 show as "2 5".
                                Dim descPointInPolyline As String = thData.desc & " - " & polyLine.label & " " & Format(p + 1, "########0") & " " & Format(pp + 1, "########0")
                                Dim toolTipPointInPolyline As String = thData.desc & If(polyLine.label <> "", vbNewLine & My.Resources.Messages.DescPolyline & ": " & polyLine.label, "") & vbNewLine & My.Resources.Messages.DescPart & ": " & Format(p + 1, "########0") & vbNewLine & My.Resources.Messages.DescPoint & ": " & Format(pp + 1, "########0") & vbNewLine & coordFromPoint

                                Dim pPointInPolyDet As New GraphicsPath
                                pPointInPolyDet.AddEllipse(New Rectangle(pixpoint.X - CInt((penTheme.Width + 2) / 2), pixpoint.Y - CInt((penTheme.Width + 2) / 2), penTheme.Width + 2, penTheme.Width + 2))

                                ' The vertex entry carries the polyline, part and vertex indexes,
                                ' so a hit can be traced back to the exact point.
                                AddAnnotation(AnnotationType.polylinepoint, -1, numThemes, l1, p, pp, descPointInPolyline, toolTipPointInPolyline, "", True, pPointInPolyDet, "", 0, 0)

                            End If

                        Next pp 'next point in the part

                        'Gestione label theme = polyline
                        If mView.VectLabChecked AndAlso thData.labelvis AndAlso polyLine.label <> "" Then

                            ' Past the label scale limit, Continue For moves on to the next part
                            ' of the polyline.
                            If thData.pmtPixDrawLabelSpecified AndAlso mScaleFact > thData.mtPixDrawLabel Then Continue For

                            Dim pointLab As New Point(10, -6)
                            If thData.ptextShiftXSpecified AndAlso CStr(thData.textShiftX) <> "" Then pointLab.X += thData.textShiftX
                            If thData.ptextShiftYSpecified AndAlso CStr(thData.textShiftY) <> "" Then pointLab.Y += thData.textShiftY

                            ' The label is anchored at the part's first vertex, so a polyline with
                            ' several parts is labelled once per part, even for parts that were
                            ' not drawn.
                            DrawLabel(gra, polyLine.label, fontTheme, brushTheme, pixPointArray(0), pointLab, thTextAngle)

                        End If

                    Next p ' next part in the polyline

                Next l1 ' next polyline in the theme

                'next polygon in the theme
                For pg As Integer = 0 To thData.polygonsCollection.Count - 1

                    ' Polygons follow the polyline flow, except that parts are closed and filled,
                    ' and vertex markers depend only on the polygon being selected.
                    Dim polygon As XsdMap.polygonType = thData.polygonsCollection(pg)

                    'se il poligono non è visibile tutto il tema è non visibile esce
                    If polygon.pvisibleSpecified AndAlso Not polygon.visible Then Continue For

                    'se tutta il poligono è fuori mappe e protezione esce
                    If (polygon.bounds.minx > mVectMinMaxXY.maxX) Or (polygon.bounds.maxx < mVectMinMaxXY.minX) Or (polygon.bounds.miny > mVectMinMaxXY.maxY) Or (polygon.bounds.maxy < mVectMinMaxXY.minY) Then Continue For

                    'se il poligono è selezionatoapsso alle coordinate un delta della width
                    penTheme.Width = If(polygon.selected, penWidthSelected, thPenWidth)


                    'next parts in polygon
                    For p As Integer = 0 To polygon.partsCollection.Count - 1

                        Dim part As XsdMap.partType = polygon.partsCollection(p)
                        ' The pixel array has one slot per vertex. The selection loop below reuses
                        ' it, so each vertex is converted only once.
                        Dim pixPointArray(part.pointsCollection.Count - 1) As Point

                        Dim partIsVisible As Boolean = False

                        For pp As Integer = 0 To part.pointsCollection.Count - 1

                            Dim vectPoint As XsdMap.pntType = part.pointsCollection(pp)
                            Dim valPoint As New CartMeters(vectPoint.x, vectPoint.y, 0)
                            pixPointArray(pp) = LDistToPix(valPoint)
                            ' As with polylines, one vertex inside the visible area is enough for
                            ' the whole part to be drawn.
                            If IsVisiblePoint(gra, pixPointArray(pp)) Then partIsVisible = True

                        Next pp

                        ' se la part è visibile allora disegna la linea
                        If partIsVisible Then

                            Dim descPoligon As String = thData.desc & " - " & polygon.label
                            Dim toolTipPoly As String = thData.desc & If(polygon.label <> "", vbNewLine & My.Resources.Messages.DescPolygon & ": " & polygon.label, "")

                            ' The polygon path is both the hit area and the filled outline, so the
                            ' fill counts as part of the clickable area.
                            Dim pPolyDet As New GraphicsPath

                            ' A part with fewer than three vertices leaves the path empty, so
                            ' nothing is drawn or filled for it.
                            If pixPointArray.Length > 2 Then pPolyDet.AddPolygon(pixPointArray)

                            AddAnnotation(AnnotationType.polygon, -1, numThemes, pg, -1, -1, descPoligon, toolTipPoly, "", False, pPolyDet, "", 0, 0)

                            ' The polygon is filled with the theme brush when one exists, and
                            ' otherwise outlined only.
                            DrawPath(gra, pPolyDet, penTheme, brushFill)

                        End If

                        ' f polygon selessionato dispno anche i punti
                        If polygon.selected Then

                            ' For a selected polygon, every vertex of the part is drawn. Unlike
                            ' polylines, there is no per-vertex visibility test here.
                            For pp As Integer = 0 To part.pointsCollection.Count - 1

                                Dim vectPoint As XsdMap.pntType = part.pointsCollection(pp)
                                Dim pixpoint As Point = pixPointArray(pp)

                                'punti selezionati disegna il punto con width = penWidthSelected
                                If vectPoint.selected Then

                                    DrawRectangle(gra, New Rectangle(pixpoint.X - penTheme.Width - 2, pixpoint.Y - penTheme.Width - 2, (penTheme.Width + 2) * 2, (penTheme.Width + 2) * 2), penSelected, Nothing)

                                End If

                                ' The vertex itself is drawn without a fill, on top of the
                                ' polygon.
                                DrawPoint(gra, pixpoint, penTheme, Nothing)

                                ' The last vertex of each part is drawn but gets no annotation or
                                ' tooltip.
                                If pp <> part.pointsCollection.Count - 1 Then

                                    Dim LatLonPoint As GeoCoordRad = New CartMeters(vectPoint.x, vectPoint.y, 0).ProjectionInverse(mapDatum, mapProjection)
                                    Dim coordFromPoint As String = GetCoordString(gPreferences.general.viewDegree, RadToDeg(LatLonPoint.Longitude), RadToDeg(LatLonPoint.Latitude), mapDatum, mapDatum, mapProjection, gPreferences.general.viewDecimalDeg, gPreferences.general.viewDecimalMin, gPreferences.general.viewDecimalSec, gPreferences.general.viewDecimalRad, gPreferences.general.viewDecimalMet, "  ")

                                    ' The numbering matches the polyline vertices: 1-based part
                                    ' number, then 1-based vertex number.
                                    Dim descPointInPolygon As String = thData.desc & " - " & polygon.label & " " & Format(p + 1, "########0") & " " & Format(pp + 1, "########0")
                                    Dim toolTipPointInPolygon As String = thData.desc & If(polygon.label <> "", vbNewLine & My.Resources.Messages.DescPolygon & ": " & polygon.label, "") & vbNewLine & My.Resources.Messages.DescPart & ": " & Format(p + 1, "########0") & vbNewLine & My.Resources.Messages.DescPoint & ": " & Format(pp + 1, "########0") & vbNewLine & coordFromPoint

                                    Dim pPointDet As New GraphicsPath
                                    pPointDet.AddEllipse(New Rectangle(pixpoint.X - CInt((penTheme.Width + 2) / 2), pixpoint.Y - CInt((penTheme.Width + 2) / 2), penTheme.Width + 2, penTheme.Width + 2))

                                    ' Polygon vertices are annotated with the polygon, part and
                                    ' vertex indexes and with True, as polyline vertices are.
                                    AddAnnotation(AnnotationType.polygonpoint, -1, numThemes, pg, p, pp, descPointInPolygon, toolTipPointInPolygon, "", True, pPointDet, "", 0, 0)

                                End If

                            Next pp ' next point in the part of the theme

                        End If 'fine polygon.selected

                        'Disegna le etichette
                        If mView.VectLabChecked AndAlso thData.labelvis AndAlso polygon.label <> "" Then

                            ' Past the label scale limit, Continue For moves on to the next part.
                            If thData.pmtPixDrawLabelSpecified AndAlso mScaleFact > thData.mtPixDrawLabel Then Continue For

                            Dim pointLab As New Point(10, -6)
                            If thData.ptextShiftXSpecified AndAlso CStr(thData.textShiftX) <> "" Then pointLab.X += thData.textShiftX
                            If thData.ptextShiftYSpecified AndAlso CStr(thData.textShiftY) <> "" Then pointLab.Y += thData.textShiftY

                            ' Like polylines, the label is anchored at each part's first vertex.
                            DrawLabel(gra, polygon.label, fontTheme, brushTheme, pixPointArray(0), pointLab, thTextAngle)

                        End If

                    Next p ' next part in polygon

                Next pg ' next polygon in theme

                'next pie in the theme
                For pi As Integer = 0 To thData.piesCollection.Count - 1

                    ' A pie is a circle or sector given by a centre, a radius in map units, start
                    ' and total angles in radians, and counts of concentric circles and angular
                    ' parts.
                    Dim pie As XsdMap.pieType = thData.piesCollection(pi)

                    'se il pie non è visibile tutto il tema è non visibile esce
                    If pie.pvisibleSpecified AndAlso Not pie.visible Then Continue For

                    'se tutta la pie è fuori mappe e protezione esce
                    If (pie.point.x + pie.ray < mVectMinMaxXY.minX) Then Continue For
                    ' The pie is culled with a square box of side 2 × radius around its centre.
                    ' Any overlap with mVectMinMaxXY keeps it.
                    If (pie.point.x - pie.ray > mVectMinMaxXY.maxX) Then Continue For
                    If (pie.point.y + pie.ray < mVectMinMaxXY.minY) Then Continue For
                    If (pie.point.y - pie.ray > mVectMinMaxXY.maxY) Then Continue For

                    Dim valPoint As New CartMeters(pie.point.x, pie.point.y, 0)
                    ' Only the centre is projected. The pixel radius comes from dividing the map
                    ' radius by mScaleFact.
                    Dim pixPoint As Point = LDistToPix(valPoint)
                    ' GDI+ measures angles clockwise from the positive X axis, so subtracting 90°
                    ' makes a start angle of 0 point straight up. For example, 0 rad gives −90°.
                    Dim startAngle As Single = RadToDeg(pie.startAngle) - 90
                    Dim totAngle As Single = RadToDeg(pie.totAngle)
                    ' For example, a radius of 900 map units at mScaleFact 10 gives a 90-pixel
                    ' radius.
                    Dim ray As Integer = pie.ray / mScaleFact
                    Dim circles As Integer = pie.circles
                    Dim parts As Integer = pie.parts
                    ' The bounding square of the outer circle is used for the pixel visibility
                    ' test.
                    Dim rectPie As New Rectangle(pixPoint.X - ray, pixPoint.Y - ray, ray * 2, ray * 2)
                    If Not IsVisibleRectangle(gra, rectPie) Then Continue For

                    'se pie è selezionato apsso alle coordinate un delta della width
                    penTheme.Width = If(pie.selected, penWidthSelected, thPenWidth)

                    'Disegna  il pie
                    Dim descPie As String = thData.desc & " - " & pie.label
                    ' Angles in the tooltip are divided by gCourseScale, rounded to the preferred
                    ' number of decimals and followed by gCourseNick. The radius is shown in its
                    ' stored map units.
                    Dim toolTipPie As String = thData.desc & If(pie.label <> "", vbNewLine & My.Resources.Messages.DescPie & ": " & pie.label, "") & vbNewLine & My.Resources.Messages.DescRadius & ": " & pie.ray.ToString() & vbNewLine & My.Resources.Messages.DescTotAngle & ": " & Math.Round(pie.totAngle / gCourseScale, gPreferences.course.decimal).ToString() & " " & gCourseNick & vbNewLine & My.Resources.Messages.DescStartAngle & ": " & Math.Round(pie.startAngle / gCourseScale, gPreferences.course.decimal).ToString() & " " & gCourseNick & vbNewLine & My.Resources.Messages.DescCircles & ": " & circles.ToString() & vbNewLine & My.Resources.Messages.DescParts & ": " & parts.ToString()

                    ' All circles and sectors go into one path, so the whole pie has a single hit
                    ' area and a single annotation.
                    Dim pPieDet As New GraphicsPath

                    ' A full turn with one part is drawn as whole ellipses rather than as sectors,
                    ' and a centre point is added.
                    If totAngle >= 360 AndAlso parts = 1 Then
                        'se totAngle = 360 circonferenza uso Annotation.Ellipse 

                        ' for each circle of the pie
                        For c As Integer = 0 To circles - 1

                            ' The circles are spaced evenly out to the outer radius. For example,
                            ' a 90-pixel radius with 3 circles gives 30, 60 and 90 pixels.
                            Dim rayCircle As Integer = (ray / circles) * (c + 1)
                            rectPie = New Rectangle(pixPoint.X - rayCircle, pixPoint.Y - rayCircle, rayCircle * 2, rayCircle * 2)
                            pPieDet.AddEllipse(rectPie)

                            ' if last circle
                            If c = circles - 1 Then
                                ' Only the outermost circle is filled, so the fill is not layered
                                ' once for each circle.
                                DrawEllipse(gra, rectPie, penTheme, brushFill)

                            Else
                                DrawEllipse(gra, rectPie, penTheme, Nothing)

                            End If

                        Next c

                        ' A small ellipse at the centre is added to the hit area, sized like the
                        ' point hit areas, and the centre point is then drawn.
                        pPieDet.AddEllipse(New Rectangle(pixPoint.X - CInt((penTheme.Width + 2) / 2), pixPoint.Y - CInt((penTheme.Width + 2) / 2), penTheme.Width + 2, penTheme.Width + 2))
                        DrawPoint(gra, pixPoint, penTheme, Nothing)

                    Else
                        ' for each circle of the pie
                        For c As Integer = 0 To circles - 1

                            ' Each circle is split into the same sectors at the same radius steps
                            ' as in the full-circle case.
                            Dim rayCircle As Integer = (ray / circles) * (c + 1)

                            ' for each part of the pie
                            Dim startAngleCircle As Single = startAngle
                            ' The start angle is reset for each circle, so every ring's sectors
                            ' line up on the same radial boundaries.
                            For p As Integer = 0 To parts - 1

                                rectPie = New Rectangle(pixPoint.X - rayCircle, pixPoint.Y - rayCircle, rayCircle * 2, rayCircle * 2)
                                ' The total angle is divided evenly among the parts. For example,
                                ' 180° in 4 parts gives 45° sectors starting at −90°, −45°, 0° and
                                ' 45°.
                                Dim sweepAngle As Single = totAngle / parts
                                pPieDet.AddPie(rectPie, startAngleCircle, sweepAngle)

                                ' if last circle
                                If c = circles - 1 Then
                                    ' As with full circles, only the sectors of the outermost
                                    ' circle are filled.
                                    DrawPie(gra, pixPoint, rayCircle, startAngleCircle, sweepAngle, penTheme, brushFill)

                                Else
                                    DrawPie(gra, pixPoint, rayCircle, startAngleCircle, sweepAngle, penTheme, Nothing)

                                End If

                                ' Each sector starts where the previous one ended.
                                startAngleCircle = startAngleCircle + sweepAngle

                            Next p ' next part in the pie

                        Next c ' next circle in the pie

                    End If

                    ' The pie is registered after its geometry is built, using the combined path
                    ' of all its circles or sectors.
                    AddAnnotation(AnnotationType.pie, -1, numThemes, pi, -1, -1, descPie, toolTipPie, "", False, pPieDet, "", 0, 0)

                    'Disegna le etichette
                    If mView.VectLabChecked AndAlso thData.labelvis AndAlso pie.label <> "" Then

                        ' Past the label scale limit, Continue For moves on to the next pie, so
                        ' this label is not drawn.
                        If thData.pmtPixDrawLabelSpecified AndAlso mScaleFact > thData.mtPixDrawLabel Then Continue For

                        Dim pointLab As New Point(10, -6)
                        If thData.ptextShiftXSpecified AndAlso CStr(thData.textShiftX) <> "" Then pointLab.X += thData.textShiftX
                        If thData.ptextShiftYSpecified AndAlso CStr(thData.textShiftY) <> "" Then pointLab.Y += thData.textShiftY

                        ' The label is anchored at the pie's centre pixel, with the usual offset.
                        DrawLabel(gra, pie.label, fontTheme, brushTheme, pixPoint, pointLab, thTextAngle)

                    End If

                Next pi ' next pie in the theme

                'Dispose
                If penTheme IsNot Nothing Then penTheme.Dispose()
                ' The objects disposed here were all created for this theme, so they are released
                ' once per theme before the next theme builds its own.
                If penSelected IsNot Nothing Then penSelected.Dispose()
                If brushFill IsNot Nothing Then brushFill.Dispose()
                If brushTheme IsNot Nothing Then brushTheme.Dispose()
                If fontTheme IsNot Nothing Then fontTheme.Dispose()

            Next th ' next theme in MAP

            ' The map's pixel size comes from the raster map when the raster view is active, and
            ' otherwise from the vector map.
            Dim mapSize = If(mVisualization = App.eVisType.RasterMap, mRastMapSizePix, mVectMapSizePix)
            ' When the map size is not yet known (zero), the outside area is not painted.
            If mapSize.Width > 0 AndAlso mapSize.Height > 0 Then
                'Rende trasparente visualizzazione esterna a carta per il VECT
                If picImage.Width > mapSize.Width OrElse picImage.Height > mapSize.Height Then

                    ' The outside colour follows the current UI theme from the preferences.
                    Dim colOutside As Color = GetMapOutsideColor(gPreferences.general.theme)

                    Using penOutMap As New Pen(colOutside)
                        Using brushOutMap As New SolidBrush(colOutside)

                            'scopre a dx
                            If picImage.Width > mapSize.Width Then

                                ' The strip right of the map starts one pixel past its width and
                                ' runs to the picture box edge. For example, a 1000-pixel image
                                ' and an 800-pixel map give a strip from X = 801, 200 pixels wide.
                                DrawRectangle(gra, New Rectangle(mapSize.Width + 1, 0, picImage.Width - mapSize.Width, picImage.Height), penOutMap, brushOutMap)

                            End If

                            'scopre sotto
                            If picImage.Height > mapSize.Height Then

                                ' The strip below the map spans the full image width, so it also
                                ' covers the bottom-right corner.
                                DrawRectangle(gra, New Rectangle(0, mapSize.Height + 1, picImage.Width, picImage.Height - mapSize.Height), penOutMap, brushOutMap)

                            End If

                        End Using
                    End Using

                End If

            End If

        Catch ex As Exception

            Dim em As New ErrorMessage(ex)

        End Try

    End Sub

#End Region

End Class
