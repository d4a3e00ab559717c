' Draws the map overlays and the small drawing helpers they share. DrawNav converts the live
' navigation fix from gNmeDatum to the map datum, checks it against the map bounds, projects it
' and turns it into pixels with LDistToPix. It then draws a proximity circle, a bearing ray and
' the rotated position icon. DrawTil and DrawCrp draw the tiling grid and the crop frame from
' image coordinates, scaling by mZoomFact and offsetting by picImage.ScrollPosition. Rotated
' drawing sets gra.Transform and then resets it, so later drawing on the same Graphics is not
' rotated. The primitive helpers catch their own exceptions, so one failed shape does not stop the
' rest of a paint.
Imports System.Runtime.InteropServices
Imports System.Drawing.Drawing2D
Imports WeifenLuo.WinFormsUI.Docking
Imports WinForm
Imports Cartography
Imports Cartography.CartoMapUtils.ProjectionUtils
Imports Cartography.DispUnits.Units
Imports Cartography.FunctionsCoord
Imports Cartography.FunctionsMaths
Imports Cartography.XsdMap
Imports Cartography.XsdMap.map
Imports Cartography.XsdMap.metadataBoundsType
Imports Cartography.XsdMap.projectionType
Imports Cartography.XsdMap.utmZoneType
Imports Cartography.XsdGpxStyle
Imports Cartography.XsdGpxStyle.fillType
Imports Cartography.XsdGpxStyle.strokeType
Imports Cartography.XsdDatums
Imports datumType = Cartography.XsdDatums.datumType
Imports Cartography.XsdDatums.datumType
Imports Cartography.GPSComm
Imports Cartography.Functions
Imports OzfDecodedImage
Imports WinForm.TabControlPlus
Imports System.Drawing.Imaging
Imports WinForm.FontCorrect

Partial Public Class frmMap
    Inherits DockContent


#Region "Declarations"

#End Region

#Region "Draw Objects"

    ''' <summary>
    ''' Draws the current navigation position, or nothing when navigation is inactive, has no fix,
    ''' falls outside the map bounds or fails to project. Any exception is wrapped in an
    ''' ErrorMessage and the sub returns, so the rest of this overlay is skipped for that paint.
    ''' </summary>
    Private Sub DrawNav(ByRef gra As Graphics, ByVal bmpNav As Bitmap, ByVal penTrkB As Pen, ByVal mapDatum As datumType, ByVal mapProjection As projectionType)

        Try

            ' affichage position actuelle

            If gNavigation.active = ActiveType.NoActive Then
                Exit Sub
            End If

            If gNavigation.coordinate Is Nothing Then
                Exit Sub
            End If

            ' CenterMap runs before the projection and pixel conversion below, so any view change
            ' it makes is already in place when pointMap is computed.
            If mView.CenterMapOnNavChecked Then CenterMap(gNavigation.coordinate, False)

            'convertit le datum des coords
            Dim coordrad As FunctionsCoord.GeoCoordRad = ConvDatum(gNavigation.coordinate, gNmeDatum, mapDatum)

            ' The metadata bounds are in degrees but the converted coordinate is in radians, so
            ' the bounds are converted before the comparison; a fix outside them draws no circle,
            ' ray or icon.
            Dim minLon As Double = DegToRad(mMap.metadata.bounds.minlon)
            Dim maxLon As Double = DegToRad(mMap.metadata.bounds.maxlon)
            Dim minLat As Double = DegToRad(mMap.metadata.bounds.minlat)
            Dim maxLat As Double = DegToRad(mMap.metadata.bounds.maxlat)
            If coordrad.Longitude < minLon OrElse
                coordrad.Longitude > maxLon OrElse
                coordrad.Latitude < minLat OrElse
                coordrad.Latitude > maxLat Then
                'wpt hors de la carte
                Exit Sub
            End If

            Dim onScreen As FunctionsCoord.CartMeters

            onScreen = coordrad.ProjectionForward(mapDatum, mapProjection)
            ' ProjectionForward can return Nothing, and then nothing is drawn for this fix.
            If onScreen Is Nothing Then Exit Sub

            'convertit les coords linéaire en pixel en appliquant le zoom
            Dim pointMap As Point = LDistToPix(onScreen)

            'cercle de proximité
            If mView.NavProxCircleChecked Then
                ' Opacity is clamped to 0..1 before it picks a hatch style, e.g. 1.4 becomes 1 and
                ' -0.2 becomes 0.
                Dim trans As Decimal = Math.Max(0D, Math.Min(1D, gPreferences.track.proxCircle.fill.opacity))
                Dim hatch As HatchStyle = GetHatchStyleFromOpacity(trans)

                ' widthMeters divided by mScaleFact gives the circle diameter in pixels; the
                ' divisor is floored at 0.01 and the result at 1 pixel, e.g. 200 m at 4 gives 50
                ' px and 0.2 m at 1 gives 1 px.
                Dim widthPixels As Single = CSng(Math.Max(1.0, CDbl(gPreferences.track.proxCircle.widthMeters) / Math.Max(0.01, mScaleFact)))
                Using brush As HatchBrush = New Drawing2D.HatchBrush(hatch,
                                                                     RgbToColor(gPreferences.track.proxCircle.fill.color),
                                                                     System.Drawing.Color.Transparent)
                    Using pen As Pen = New Pen(brush, widthPixels)
                        ' The bounding square starts half a diameter up and left of pointMap, so
                        ' the circle is centred on the fix.
                        gra.FillEllipse(brush, New RectangleF(pointMap.X - widthPixels / 2, pointMap.Y - widthPixels / 2, widthPixels, widthPixels))
                    End Using
                End Using
            End If

            'direction
            Dim dirMap As Double = Double.MinValue
            ' Double.MinValue is the no-value marker: reported course is used first, otherwise the
            ' azimuth from the previous fix to the current one, converted to degrees.
            If mView.NavBearingChecked Then
                'dir becomes the first non null direction
                If gNavigation.course <> Double.MinValue Then
                    dirMap = gNavigation.course
                End If
                If dirMap = Double.MinValue AndAlso gNavigation.coordinatePrev IsNot Nothing AndAlso gNavigation.coordinate IsNot Nothing Then
                    dirMap = RadToDeg(ComputeAzimuth(gNavigation.coordinatePrev, gNavigation.coordinate, gNmeDatum))
                End If
                If dirMap <> Double.MinValue Then
                    ' mRotation is in radians; adding it keeps the ray aligned with the map when
                    ' the view is rotated.
                    If mRotation <> Double.MinValue Then dirMap += RadToDeg(mRotation)

                    'trace le vecteur de direction
                    Dim ray As Integer = Math.Max(picImage.Width, picImage.Height) * 2

                    ' Subtracting 90 turns compass degrees into screen angles with Y pointing
                    ' down: course 90 (east) gives 0 rad and a ray to the right, course 0 gives
                    ' -90 degrees, cos 0 and sin -1, a ray straight up.
                    Dim direc As Double = DegToRad(dirMap - 90.0)
                    Dim pointDir As Point = New Point(CInt(ray * Math.Cos(direc) + pointMap.X),
                                                      CInt(ray * Math.Sin(direc) + pointMap.Y))
                    DrawLine(gra, pointMap, pointDir, penTrkB)
                End If
            End If

            'cap dans le sens de rotation GPS
            dirMap = Double.MinValue
            ' The icon direction is chosen separately from the ray and whatever the bearing
            ' option: true heading first, then magnetic heading, then course, then the computed
            ' azimuth.
            If gNavigation.headingT <> Double.MinValue Then
                dirMap = gNavigation.headingT
            ElseIf gNavigation.headingM <> Double.MinValue Then
                dirMap = gNavigation.headingM
            ElseIf gNavigation.course <> Double.MinValue Then
                dirMap = gNavigation.course
            End If
            If dirMap = Double.MinValue AndAlso gNavigation.coordinatePrev IsNot Nothing AndAlso gNavigation.coordinate IsNot Nothing Then
                dirMap = RadToDeg(ComputeAzimuth(gNavigation.coordinatePrev, gNavigation.coordinate, gNmeDatum))
            End If

            'taille de l'image
            Dim valeur As Single = gPreferences.maps.objScalePercent / 100.0F
            ' The icon is scaled by objScalePercent, e.g. a 32x32 bitmap at 150 becomes 48x48;
            ' pointImage then subtracts half of that size so the icon is centred on the fix.
            Dim sizeImg As Size = New Size(CInt(bmpNav.Width * valeur), CInt(bmpNav.Height * valeur))

            'place l'image à son point de cliquage moins la largeur de l'image sur 2
            Dim pointImage As Point = New Point(CInt(pointMap.X - sizeImg.Width / 2), CInt(pointMap.Y - sizeImg.Height / 2))

            ' Without any direction the icon is drawn unrotated; otherwise it is turned by dirMap
            ' degrees about the fix, clockwise on screen because Y grows downward.
            If dirMap = Double.MinValue Then
                'affiche en translation
                DrawImage(gra, bmpNav, pointImage, sizeImg)
            Else
                If mRotation <> Double.MinValue Then dirMap += RadToDeg(mRotation)
                'affiche en rotation
                Dim MyMatrix As New Matrix()
                MyMatrix.RotateAt(CSng(dirMap), New PointF(pointMap.X, pointMap.Y))
                ' Setting Transform replaces the Graphics transform, and ResetTransform afterwards
                ' restores identity; DrawImage catches its own errors, so the reset is still
                ' reached if drawing fails.
                gra.Transform = MyMatrix

                DrawImage(gra, bmpNav, pointImage, sizeImg)

                gra.ResetTransform()
            End If

        Catch ex As Exception
            ' The error is reported through ErrorMessage only, and the sub returns without
            ' rethrowing.
            Dim msg As New ErrorMessage(ex)
            Exit Sub
        End Try

    End Sub

    ''' <summary>
    ''' Draws the tiling grid over a raster map, only while the tiling panel is visible and the
    ''' tiling tab is selected. Tile counts come from label text, so non-numeric text throws, and
    ''' any exception here ends the application through FatalError followed by End. Above cMaxTiles,
    ''' only a warning box is drawn at the top left.
    ''' </summary>
    Private Sub DrawTil(ByRef gra As Graphics)

        Try

            If mVisualization <> eVisType.RasterMap Then Exit Sub

            If pnlMapTiling.Visible = False Then Exit Sub
            If tabControls.SelectedTab.Name <> pagTiling.Name Then Exit Sub

            If CInt(lblTilesNumWidth.Text) * CInt(lblTilesNumHeight.Text) > cMaxTiles Then
                'too many tiles
                Dim paint As New Point(cPosImageXIncrNor, cPosImageXIncrNor)
                Dim rectText As SizeF = gra.MeasureString(My.Resources.Messages.TooManyTiles, mFontText)
                Dim sizeRect As Size = New Size(CInt(rectText.Width + 3), CInt(rectText.Height))
                Dim rect As Rectangle = New Rectangle(paint.X, paint.Y, sizeRect.Width, sizeRect.Height)
                gra.FillRectangle(mBackTextBrush, rect)
                gra.DrawString(My.Resources.Messages.TooManyTiles, mFontText, mForeTextBrush, paint.X, paint.Y)
                Exit Sub
            End If

            If Not chkTilViewTiles.Checked Then Exit Sub

            ' Tile size in image pixels is the typed size times cStepMapMove divided by the track
            ' bar value, e.g. a track bar equal to cStepMapMove keeps the typed size and doubling
            ' it halves the tile.
            Dim tileSizeImg As Size = New Size(CInt(CInt(txtTilWidth.Text) * cStepMapMove / trkTilImgScale.Value), CInt(CInt(txtTilHeight.Text) * cStepMapMove / trkTilImgScale.Value))

            ' Horizontal lines mark the top of each tile row across the full image width, in image
            ' coordinates times mZoomFact minus the scroll offset.
            For lin As Integer = 0 To CInt(lblTilesNumHeight.Text) - 1
                Dim y As Integer = lin * tileSizeImg.Height

                gra.DrawLine(mGridPen,
                            CInt(0 - picImage.ScrollPosition.X * mZoomFact),
                            0 - picImage.ScrollPosition.Y + CInt(y * mZoomFact),
                            0 - picImage.ScrollPosition.X + CInt(picImage.ImageSize.Width * mZoomFact),
                            0 - picImage.ScrollPosition.Y + CInt(y * mZoomFact))
            Next

            ' Vertical lines mark the left edge of each tile column down the full image height.
            For col As Integer = 0 To CInt(lblTilesNumWidth.Text) - 1
                Dim x As Integer = col * tileSizeImg.Width

                gra.DrawLine(mGridPen,
                            0 - picImage.ScrollPosition.X + CInt(x * mZoomFact),
                            CInt(0 - picImage.ScrollPosition.Y * mZoomFact),
                            0 - picImage.ScrollPosition.X + CInt(x * mZoomFact),
                            0 - picImage.ScrollPosition.Y + CInt(picImage.ImageSize.Height * mZoomFact))
            Next

            ' The loops draw only the starting edges, so the right and bottom borders of the image
            ' are drawn here to close the grid.
            gra.DrawLine(mGridPen,
                         0 - picImage.ScrollPosition.X + CInt(picImage.ImageSize.Width * mZoomFact),
                         0 - picImage.ScrollPosition.Y,
                         0 - picImage.ScrollPosition.X + CInt(picImage.ImageSize.Width * mZoomFact),
                         0 - picImage.ScrollPosition.Y + CInt(picImage.ImageSize.Height * mZoomFact))
            gra.DrawLine(mGridPen,
                         0 - picImage.ScrollPosition.X,
                         0 - picImage.ScrollPosition.Y + CInt(picImage.ImageSize.Height * mZoomFact),
                         0 - picImage.ScrollPosition.X + CInt(picImage.ImageSize.Width * mZoomFact),
                         0 - picImage.ScrollPosition.Y + CInt(picImage.ImageSize.Height * mZoomFact))

            ' Tiles are numbered row by row from 1, and index - 1 is the tile's position in
            ' mTilesSelected, e.g. with 3 columns the tile at row 1, column 0 is number 4 and
            ' entry 3.
            Dim index As Integer = 0
            For lin As Integer = 0 To CInt(lblTilesNumHeight.Text) - 1

                For col As Integer = 0 To CInt(lblTilesNumWidth.Text) - 1

                    index += 1

                    Dim x As Integer = col * tileSizeImg.Width
                    Dim y As Integer = lin * tileSizeImg.Height

                    Dim wid As Integer = tileSizeImg.Width
                    ' Tiles in the last column or row are cut at the image edge, e.g. image width
                    ' 1000, tile 300, column 3 starts at 900 and gets width 100.
                    If x + wid > picImage.ImageSize.Width Then wid = picImage.ImageSize.Width - x

                    Dim hei As Integer = tileSizeImg.Height
                    If y + hei > picImage.ImageSize.Height Then hei = picImage.ImageSize.Height - y

                    ' Tiles beyond the length of mTilesSelected count as selected and are not
                    ' shaded.
                    If index - 1 < mTilesSelected.Count AndAlso Not mTilesSelected(index - 1) Then
                        'case déselectionnée
                        Dim rect As Rectangle = New Rectangle(0 - picImage.ScrollPosition.X + CInt(x * mZoomFact),
                                                               0 - picImage.ScrollPosition.Y + CInt(y * mZoomFact),
                                                               CInt(wid * mZoomFact),
                                                               CInt(hei * mZoomFact))
                        gra.FillRectangle(mBackDisableBrush, rect)
                    End If

                    Dim rectText As SizeF = gra.MeasureString(index.ToString, mFontText)
                    Dim sizeRect As Size = New Size(CInt(rectText.Width + 3), CInt(rectText.Height))
                    ' The number box is centred on the tile: (x + wid / 2) * mZoomFact minus the
                    ' scroll offset, minus half the box width, and the same for Y.
                    Dim paint As New Point(CInt(0 - picImage.ScrollPosition.X + (x + wid / 2) * mZoomFact - CInt(sizeRect.Width / 2)),
                                           CInt(0 - picImage.ScrollPosition.Y + (y + hei / 2) * mZoomFact - CInt(sizeRect.Height / 2)))
                    Dim rect2 As Rectangle = New Rectangle(paint.X, paint.Y, sizeRect.Width, sizeRect.Height)
                    gra.FillRectangle(mBackTextBrush, rect2)
                    gra.DrawString(index.ToString, mFontText, mForeTextBrush, paint.X, paint.Y)

                Next

            Next

        Catch ex As Exception
            FatalError(New ErrorMessage(ex))
            End
        End Try

    End Sub

    ''' <summary>
    ''' Draws the crop frame on a raster map while the crop tab is selected; any exception ends the
    ''' application like DrawTil.
    ''' </summary>
    Private Sub DrawCrp(ByRef gra As Graphics)

        Try

            If mVisualization <> eVisType.RasterMap Then Exit Sub

            If pnlMapTiling.Visible = False Then Exit Sub
            If tabControls.SelectedTab.Name <> pagCrop.Name Then Exit Sub

            ' mCropAreaAbs is in image pixels; it is scaled by mZoomFact and shifted by the scroll
            ' position into mCropAreaRel, which stays stored on the form after the paint.
            If Not IsNothing(mCropAreaAbs) AndAlso mCropAreaAbs.Width > 0 AndAlso mCropAreaAbs.Height > 0 Then
                mCropAreaRel = New Rectangle(CInt(mCropAreaAbs.X * mZoomFact - picImage.ScrollPosition.X),
                                             CInt(mCropAreaAbs.Y * mZoomFact - picImage.ScrollPosition.Y),
                                             CInt(mCropAreaAbs.Width * mZoomFact),
                                             CInt(mCropAreaAbs.Height * mZoomFact))
                gra.DrawRectangle(mCropPen, mCropAreaRel)
            End If

        Catch ex As Exception
            FatalError(New ErrorMessage(ex))
            End
        End Try

    End Sub

#End Region

#Region "Draw Subs"

    ''' <summary>
    ''' Projects one geographic coordinate, appends its pixel position to points and returns the
    ''' projected metres; when projection fails it returns Nothing and leaves the array unchanged.
    ''' </summary>
    Public Function AddPoint(ByRef points() As Point, ByVal geoCoordRad As FunctionsCoord.GeoCoordRad,
                              ByVal mapDatum As datumType, ByVal mapProjection As projectionType) As FunctionsCoord.CartMeters

        Try

            'ajoute un point tableau

            'convertit les coords geo en coords écran linéaire puis en coords image en appliquant le zoom
            Dim onScreen As FunctionsCoord.CartMeters = geoCoordRad.ProjectionForward(mapDatum, mapProjection)
            If onScreen Is Nothing Then Return Nothing

            ' A Nothing array starts with one slot; otherwise ReDim Preserve makes a new array one
            ' longer holding the old points, which reaches the caller through ByRef.
            If IsNothing(points) Then
                ReDim points(0)
            Else
                ReDim Preserve points(UBound(points) + 1)
            End If

            points(UBound(points)) = LDistToPix(onScreen)

            Return onScreen

        Catch ex As Exception
            FatalError(New ErrorMessage(ex))
            End
        End Try

    End Function

    ''' <summary>
    ''' Appends a coordinate the same way as AddPoint, without projection or pixel conversion;
    ''' exceptions end the application.
    ''' </summary>
    Public Sub AddCoord(ByRef coords() As FunctionsCoord.GeoCoordRad, ByVal geoCoordRad As FunctionsCoord.GeoCoordRad)

        Try

            'ajoute un point tableau

            If coords Is Nothing Then
                ReDim coords(0)
            Else
                ReDim Preserve coords(UBound(coords) + 1)
            End If

            coords(UBound(coords)) = geoCoordRad

        Catch ex As Exception
            FatalError(New ErrorMessage(ex))
            End
        End Try

    End Sub

    ''' <summary>
    ''' Tests the point against the clip region of gra; any exception gives False, so callers treat
    ''' the point as hidden.
    ''' </summary>
    Public Function IsVisiblePoint(ByRef gra As Graphics, ByVal point As Point) As Boolean

        Try
            Return gra.IsVisible(point)

        Catch ex As Exception
            Return False
        End Try

    End Function

    ''' <summary>
    ''' Same as IsVisiblePoint for a rectangle: True if any part of it lies in the clip region.
    ''' </summary>
    Public Function IsVisibleRectangle(ByRef gra As Graphics, ByVal rect As Rectangle) As Boolean

        Try
            Return gra.IsVisible(rect)

        Catch ex As Exception
            Return False
        End Try

    End Function

    ''' <summary>
    ''' An omitted bmpSize is Size.Empty, 0 by 0, which draws the bitmap at its own size; any other
    ''' size, even with only one zero dimension, goes to the scaled overload.
    ''' </summary>
    Private Sub DrawImage(ByRef gra As Graphics, ByVal bmp As Bitmap, ByRef point As Point, Optional ByVal bmpSize As Size = Nothing)

        Try

            If bmpSize.Width = 0 And bmpSize.Height = 0 Then
                'trace image réelle
                gra.DrawImage(bmp, point.X, point.Y)
            Else
                'trace image zoomée
                gra.DrawImage(bmp, point.X, point.Y, bmpSize.Width, bmpSize.Height)
            End If

        Catch ex As Exception
            Dim msg As New ErrorMessage(ex)
        End Try

    End Sub

    ''' <summary>
    ''' The circle diameter is pen width plus cMarge, e.g. width 3 gives 5 px starting CInt(2.5) = 2
    ''' px left and up, since CInt rounds halves to even; the fill is painted after the outline and
    ''' can cover its inner part.
    ''' </summary>
    Private Sub DrawPoint(ByRef gra As Graphics, ByRef point As Point, ByVal pen As Pen, Optional ByVal bru As Brush = Nothing)

        Const cMarge As Integer = 2

        Try

            gra.DrawEllipse(pen,
                            New Rectangle(point.X - CInt((pen.Width + cMarge) / 2), point.Y - CInt((pen.Width + cMarge) / 2), CInt(pen.Width + cMarge), CInt(pen.Width + cMarge)))

            If bru Is Nothing Then Exit Sub

            Using ptsPie As GraphicsPath = New GraphicsPath
                ptsPie.AddEllipse(New Rectangle(point.X - CInt((pen.Width + cMarge) / 2), point.Y - CInt((pen.Width + cMarge) / 2), CInt(pen.Width + cMarge), CInt(pen.Width + cMarge)))
                gra.FillPath(bru, ptsPie)
            End Using


        Catch ex As Exception
            Dim msg As New ErrorMessage(ex)
        End Try

    End Sub

    ''' <summary>
    ''' The outline is drawn first and the optional brush fill is painted over the same rectangle
    ''' afterward.
    ''' </summary>
    Private Sub DrawRectangle(ByRef gra As Graphics, ByRef rect As Rectangle, ByVal pen As Pen, Optional ByVal bru As Brush = Nothing)

        Try

            gra.DrawRectangle(pen, rect)

            If bru Is Nothing Then Exit Sub

            Using ptsPie As GraphicsPath = New GraphicsPath
                ptsPie.AddRectangle(rect)
                gra.FillPath(bru, ptsPie)
            End Using

        Catch ex As Exception
            Dim msg As New ErrorMessage(ex)
        End Try

    End Sub

    Private Sub DrawLine(ByRef gra As Graphics, ByRef point1 As Point, ByRef point2 As Point, ByVal pen As Pen)

        Try
            gra.DrawLine(pen, point1.X, point1.Y, point2.X, point2.Y)

        Catch ex As Exception
            Dim msg As New ErrorMessage(ex)
        End Try

    End Sub

    ''' <summary>
    ''' Graphics.DrawLines needs at least two points, so a single point or Nothing draws nothing.
    ''' </summary>
    Private Sub DrawLines(ByRef gra As Graphics, ByRef points() As Point, ByVal pen As Pen)

        Try
            'trace une série de lignes à partir du dernier point spécifié.

            If points Is Nothing Then Exit Sub

            If points.Length > 1 Then
                gra.DrawLines(pen, points)
            End If

        Catch ex As Exception
            Dim msg As New ErrorMessage(ex)
        End Try

    End Sub

    ''' <summary>
    ''' Draws a cardinal spline through the points; fewer than two points draw nothing.
    ''' </summary>
    Private Sub DrawCurve(ByRef gra As Graphics, ByRef points() As Point, ByVal pen As Pen)

        Try
            'trace une courbe spline à l'aide d'un tableau de structures de points spécifié.

            If points Is Nothing Then Exit Sub

            If points.Length > 1 Then
                gra.DrawCurve(pen, points)
            End If

        Catch ex As Exception
            Dim msg As New ErrorMessage(ex)
        End Try

    End Sub

    Private Sub DrawEllipse(ByRef gra As Graphics, ByRef rect As Rectangle, ByVal pen As Pen, Optional ByVal bru As Brush = Nothing)

        Try

            gra.DrawEllipse(pen, rect)

            If bru Is Nothing Then Exit Sub

            Using ptsPie As GraphicsPath = New GraphicsPath
                ptsPie.AddEllipse(rect)
                gra.FillPath(bru, ptsPie)
            End Using

        Catch ex As Exception
            Dim msg As New ErrorMessage(ex)
        End Try

    End Sub

    ''' <summary>
    ''' A polygon needs at least three points, so shorter arrays draw nothing; the fill path built
    ''' with AddLines is closed when filled, matching the drawn polygon.
    ''' </summary>
    Private Sub DrawPolygon(ByRef gra As Graphics, ByRef points() As Point, ByVal pen As Pen, Optional ByVal bru As Brush = Nothing)

        Try

            If points Is Nothing Then Exit Sub
            If points.Length <= 2 Then Exit Sub

            gra.DrawPolygon(pen, points)

            If bru Is Nothing Then Exit Sub

            Using ptsPie As GraphicsPath = New GraphicsPath
                ptsPie.AddLines(points)
                gra.FillPath(bru, ptsPie)
            End Using

        Catch ex As Exception
            Dim msg As New ErrorMessage(ex)
        End Try

    End Sub

    ''' <summary>
    ''' The bounding square has side 2 * pieRayPixel centred on point; angles are in degrees
    ''' clockwise from the positive X axis, and a sweep of 360 or more draws a full circle whatever
    ''' the start angle.
    ''' </summary>
    Private Sub DrawPie(ByRef gra As Graphics, ByRef point As Point, ByVal pieRayPixel As Integer, ByVal startAngle As Single, ByVal pieAngle As Single, ByVal pen As Pen, Optional ByVal bru As Brush = Nothing)

        Try

            Dim pieRect As Rectangle = New Rectangle(point.X - pieRayPixel, point.Y - pieRayPixel, pieRayPixel * 2, pieRayPixel * 2)

            If pieAngle >= 360 Then
                gra.DrawEllipse(pen, pieRect.X, pieRect.Y, pieRect.Width, pieRect.Height)
            Else
                gra.DrawPie(pen, pieRect, startAngle, pieAngle)
            End If

            If bru Is Nothing Then Exit Sub

            If pieAngle >= 360 Then
                gra.FillEllipse(bru, pieRect)
            Else
                gra.FillPie(bru, pieRect, startAngle, pieAngle)
            End If

        Catch ex As Exception
            Dim msg As New ErrorMessage(ex)
        End Try

    End Sub

    Private Sub DrawPath(ByRef gra As Graphics, ByRef path As Drawing2D.GraphicsPath, ByVal pen As Pen, Optional ByVal bru As Brush = Nothing)

        Try

            If path Is Nothing Then Exit Sub

            gra.DrawPath(pen, path)

            If bru Is Nothing Then Exit Sub

            gra.FillPath(bru, path)

        Catch ex As Exception
            Dim msg As New ErrorMessage(ex)
        End Try

    End Sub

    ''' <summary>
    ''' RotateAt prepends to the translation, so the text is first turned about location and then
    ''' moved by shift; the transform is reset afterward so later drawing is not moved.
    ''' </summary>
    Private Sub DrawLabel(ByRef gra As Graphics, ByVal text As String, ByVal font As Font, ByVal solidbrush As SolidBrush, ByVal location As Point, ByVal shift As Point, Optional ByVal rotationAngle As Single = 0)

        Try

            Dim MyMatrix As New Matrix()
            MyMatrix.Translate(shift.X, shift.Y)
            If rotationAngle <> 0 Then MyMatrix.RotateAt(rotationAngle, New PointF(location.X, location.Y))
            gra.Transform = MyMatrix
            gra.DrawString(text, font, solidbrush, location.X, location.Y)
            gra.ResetTransform()

        Catch ex As Exception
            Dim msg As New ErrorMessage(ex)
        End Try

    End Sub

    ''' <summary>
    ''' Fills the box, draws its border, then writes text wrapped inside the same rectangle, so the
    ''' text stays on top.
    ''' </summary>
    Private Sub DrawComment(ByRef gra As Graphics, ByVal text As String, ByVal size As Size, ByVal bbru As SolidBrush, ByVal font As Font, ByVal pen As Pen, ByVal solidbrush As SolidBrush, ByVal location As Point)

        Try

            Dim rect As Rectangle = New Rectangle(location.X, location.Y, size.Width, size.Height)
            gra.FillRectangle(bbru, rect)
            gra.DrawRectangle(pen, rect)
            gra.DrawString(text, font, solidbrush, rect)

        Catch ex As Exception
            Dim msg As New ErrorMessage(ex)
        End Try

    End Sub

    ''' <summary>
    ''' Draws a crosshair: a 2 px dot, a circle of radius 10 and four 10 px ticks running outward
    ''' from the circle, ending 20 px from the centre.
    ''' </summary>
    Private Sub DrawViewfinder(ByRef gra As Graphics, ByRef point As Point, ByVal pen As Pen)

        Try
            Dim cRadMinVfd As Integer = 10
            Dim cLineExtLenVfd As Integer = 10

            gra.DrawEllipse(pen, point.X - 1, point.Y - 1, 2, 2)
            gra.DrawEllipse(pen, point.X - cRadMinVfd, point.Y - cRadMinVfd, 2 * cRadMinVfd, 2 * cRadMinVfd)
            gra.DrawLine(pen, point.X + cRadMinVfd, point.Y, point.X + cRadMinVfd + cLineExtLenVfd, point.Y)
            gra.DrawLine(pen, point.X - cRadMinVfd, point.Y, point.X - cRadMinVfd - cLineExtLenVfd, point.Y)
            gra.DrawLine(pen, point.X, point.Y + cRadMinVfd, point.X, point.Y + cRadMinVfd + cLineExtLenVfd)
            gra.DrawLine(pen, point.X, point.Y - cRadMinVfd, point.X, point.Y - cRadMinVfd - cLineExtLenVfd)

        Catch ex As Exception
            Dim msg As New ErrorMessage(ex)
        End Try

    End Sub

    ''' <summary>
    ''' Builds the box around the points and reports True when it overlaps VisibleClipBounds; fewer
    ''' than two points give False, as DrawCurve would draw nothing.
    ''' </summary>
    Private Function IsCurveVisible(g As Graphics, points() As Point) As Boolean

        'points: a curve passing through all of the points in the array

        If points Is Nothing OrElse points.Length < 2 Then Return False

        Dim left As Single = points(0).X
        Dim right As Single = left
        Dim top As Single = points(0).Y
        Dim bottom As Single = top

        For i As Integer = 1 To points.Length - 1
            Dim x As Single = points(i).X
            Dim y As Single = points(i).Y

            If x < left Then left = x
            If x > right Then right = x
            If y < top Then top = y
            If y > bottom Then bottom = y
        Next

        ' The boxes overlap unless one lies wholly left, right, above or below the other, so
        ' touching edges count as visible.
        Return right >= g.VisibleClipBounds.Left AndAlso
               left <= g.VisibleClipBounds.Right AndAlso
               bottom >= g.VisibleClipBounds.Top AndAlso
               top <= g.VisibleClipBounds.Bottom

    End Function


#End Region

End Class
