' Handles pointer movement over the map picture box and routes each move by visualization mode,
' modifier keys and the selected tool. The pointer is first projected back to geographic
' coordinates for the status bar. Zoom rubber-banding, crop rubber-banding and edge-panning
' cursors are checked next, and each ends the handler when it applies. Otherwise the handler runs
' the drawing and measuring tools, or selection, dragging, panning and hover tooltips. Measuring
' tools keep running totals and point lists in form fields and show live values in
' mFrmAttribDistAzi. NewTrack edits the shared gGpxs collection directly, and the eraser's result
' flags trigger a redraw in the Finally block.
Imports System.Drawing.Drawing2D
Imports System.Runtime.InteropServices.Marshal
Imports Cartography
Imports Cartography.Functions
Imports Cartography.Functions2D
Imports Cartography.FunctionsCoord
Imports Cartography.FunctionsEle
Imports Cartography.FunctionsGpx
Imports Cartography.XsdGpx
Imports Cartography.XsdGpxOkmap
Imports Cartography.XsdMap
Imports Newtonsoft.Json
Imports WeifenLuo.WinFormsUI.Docking
Imports WinForm.FunctionsDialog
Imports WinForm.FunctionsNumeric
Imports WinForm.FunctionsPictureBox
Imports WinForm.FunctionsTheme
Imports WinForm.FunctionsWin10
Imports WinForm

Partial Public Class frmMap
    Inherits DockContent

#Region "Private Methods"

#Region "Events"

    ''' <summary>
    ''' Runs on every pointer move over picImage, whether or not a button is down. The four redraw
    ''' flags are set only by the eraser and are read in the Finally block, so they must stay
    ''' declared outside the Try.
    ''' </summary>
    Private Sub picImage_MouseMove(sender As Object, e As MouseEventArgs) Handles picImage.MouseMove
        Dim redrawTrack As Boolean = False
        Dim redrawRoute As Boolean = False
        Dim redrawPoi As Boolean = False
        Dim redrawPho As Boolean = False
        Try
            'Exit if there are no Map loaded
            If IsNothing(mMap) Then Exit Sub

            'To enable maximize of picturebox
            Dim pictureboxSize As Size
            ' pictureboxSize holds the full map extent in map pixels: the vector map's rendered
            ' size, or the raster image size otherwise. It bounds the edge-panning test below and
            ' is passed to the status bar.
            If mVisualization = App.eVisType.VectorialMap Then
                pictureboxSize = New Size(mVectMapSizePix.Width, mVectMapSizePix.Height)
            Else
                pictureboxSize = New Size(picImage.ImageSize.Width, picImage.ImageSize.Height)
            End If

            Dim mapRightBottomViewPix As Size
            If mVisualization = App.eVisType.VectorialMap Then
                mapRightBottomViewPix = New Size(mVectMapScrollPix.X + picImage.Width, mVectMapScrollPix.Y + picImage.Height)
            Else
                ' Bottom-right corner of the visible area in map pixels, kept in a Size. For
                ' raster maps the scrolled screen extent is divided by the zoom factor: scroll X
                ' 300, width 800 and zoom 2 give (300 + 800 + 0.5) / 2 = 550.25, stored as 550
                ' after the conversion to Integer.
                mapRightBottomViewPix = New Size((picImage.ScrollPosition.X + picImage.Width + 0.5) / mZoomFact, (picImage.ScrollPosition.Y + picImage.Height + 0.5) / mZoomFact)
            End If

            Dim mapLeftTopViewPix As Point
            If mVisualization = App.eVisType.VectorialMap Then
                mapLeftTopViewPix = New Point(mVectMapScrollPix.X, mVectMapScrollPix.Y)
            Else
                ' Top-left corner of the visible area in map pixels; scroll X 300 with zoom 2
                ' gives 150. A value above zero means there is still map to the left or top to
                ' scroll into.
                mapLeftTopViewPix = New Point(picImage.ScrollPosition.X / mZoomFact, picImage.ScrollPosition.Y / mZoomFact)
            End If

            ' Recorded before any early exit, so the latest pointer position is kept even when a
            ' later branch leaves the handler.
            mCurrentMouse = New Point(e.X, e.Y)

            'Take the coordinate and put them in the status bar
            Dim pointPix As New Point
            Dim geoCoordRad As GeoCoordRad = Nothing
            ' In the two calibration modes no coordinate is computed and geoCoordRad stays
            ' Nothing. That also disables the distance, area, track and route branches, which all
            ' test it.
            If Not ((mVisualization = App.eVisType.CalibrateMap) Or (mVisualization = App.eVisType.CalibrateNewMap)) Then
                pointPix = New Point(e.X, e.Y)
                ' The pointer's client pixel is turned into projected metres by LPixToDist and
                ' inverted with the map datum and projection. A Nothing result leaves the status
                ' bar coordinate unchanged.
                geoCoordRad = New CartMeters(LPixToDist(pointPix).X, LPixToDist(pointPix).Y, 0).ProjectionInverse(mMapDatum, mMap.projectionPreset.projection)
                If Not IsNothing(geoCoordRad) Then
                    frmMdi.StatusBarMapCoordinate(mMap, mMapDatum, geoCoordRad)
                End If
            End If

            'To see If we are zooming
            If mAlt Then
                ' While Alt is held the pointer draws a zoom rectangle, so any open tooltip is
                ' cleared and nothing else is handled for this move.
                If ToolTip1.GetToolTip(picImage) <> "" Then
                    ToolTip1.SetToolTip(picImage, Nothing)
                End If
                picImage.Cursor = Cursors.Cross

                ' The frame is resized only while the left button is down and the pointer has left
                ' the anchor corner. DrawReversibleFrame inverts screen pixels, so drawing the old
                ' rectangle a second time erases it before the new one is drawn; without the first
                ' call, trails would remain. Width and height go negative when dragging up or left
                ' of the anchor.
                If (e.Button = MouseButtons.Left) AndAlso (Not (e.X = mZoomArea.X) Or Not (e.Y = mZoomArea.Y)) Then
                    ControlPaint.DrawReversibleFrame(picImage.RectangleToScreen(mZoomArea), Color.Black, FrameStyle.Dashed)
                    mZoomArea.Width = e.X - mZoomArea.X
                    mZoomArea.Height = e.Y - mZoomArea.Y
                    ControlPaint.DrawReversibleFrame(picImage.RectangleToScreen(mZoomArea), Color.Black, FrameStyle.Dashed)
                End If
                ' Zoom mode skips everything else, including the status bar update at the end.
                Exit Sub
            End If

            'To see if we are cropping
            If pnlMapTiling.Visible AndAlso tabControls.SelectedTab.Name = pagCrop.Name AndAlso mControl Then

                ' Verify the present of the cropping area
                If Not mFlCropArea Then Exit Sub

                ' Reached only with the tiling panel visible, the crop tab selected, Control held
                ' and a crop area already started.
                picImage.Cursor = Cursors.Cross

                ' Uses the same erase-then-redraw reversible frame as the zoom rectangle, here
                ' thick and cyan, updating mCropAreaRel in client coordinates.
                If (e.Button = MouseButtons.Left) AndAlso (Not (e.X = mCropAreaRel.X) Or Not (e.Y = mCropAreaRel.Y)) Then
                    ControlPaint.DrawReversibleFrame(picImage.RectangleToScreen(mCropAreaRel), Color.FromArgb(0, 255, 255), FrameStyle.Thick)
                    mCropAreaRel.Width = e.X - mCropAreaRel.X
                    mCropAreaRel.Height = e.Y - mCropAreaRel.Y
                    ControlPaint.DrawReversibleFrame(picImage.RectangleToScreen(mCropAreaRel), Color.FromArgb(0, 255, 255), FrameStyle.Thick)
                End If
                Exit Sub
            End If

            ' To see if we are drifting the image on the borders
            '------------------------------------------------------------------------------
            Select Case mVisualization
                ' Web maps have no scroll limits here, so pan cursors appear whenever the pointer
                ' is within cMarginMove pixels of any edge. Corners are tested before single
                ' edges, so a corner wins.
                Case App.eVisType.WebMap
                    If (e.X <= cMarginMove) Or (e.Y <= cMarginMove) Or (e.X >= picImage.Width - cMarginMove) Or (e.Y >= picImage.Height - cMarginMove) Then
                        If (e.Y <= cMarginMove) And (e.X <= cMarginMove) Then   ' Left-Top angle
                            picImage.Cursor = Cursors.PanNW
                        ElseIf (e.Y <= cMarginMove) And (e.X >= picImage.Width - cMarginMove) Then   ' Right-Top angle
                            picImage.Cursor = Cursors.PanNE
                        ElseIf (e.Y >= picImage.Height - cMarginMove) And (e.X >= picImage.Width - cMarginMove) Then   ' Right-Bottom angle
                            picImage.Cursor = Cursors.PanSE
                        ElseIf (e.Y >= picImage.Height - cMarginMove) And (e.X <= cMarginMove) Then   ' Left-Bottom angle
                            picImage.Cursor = Cursors.PanSW
                        ElseIf (e.X <= cMarginMove) Then   ' West
                            picImage.Cursor = Cursors.PanWest
                        ElseIf (e.Y <= cMarginMove) Then   ' North
                            picImage.Cursor = Cursors.PanNorth
                        ElseIf (e.X >= picImage.Width - cMarginMove) Then   ' East
                            picImage.Cursor = Cursors.PanEast
                        ElseIf (e.Y >= picImage.Height - cMarginMove) Then   ' South
                            picImage.Cursor = Cursors.PanSouth
                        End If
                        ' Leaving here skips tool handling and the status bar update while the
                        ' pointer is on a pan margin.
                        Exit Sub
                    End If
                Case Else
                    ' For other map types an edge counts only when there is more map beyond it.
                    ' Left and top need a positive scroll; right and bottom need the visible
                    ' corner to fall short of the full map size. And binds tighter than Or, so
                    ' each edge test pairs with its own scroll test. With the view at the origin,
                    ' hovering the left margin does not change the cursor.
                    If (e.X <= cMarginMove) And (mapLeftTopViewPix.X > 0) Or (e.Y <= cMarginMove) And (mapLeftTopViewPix.Y > 0) Or
           (e.X >= picImage.Width - cMarginMove) And (pictureboxSize.Width > mapRightBottomViewPix.Width) Or
           (e.Y >= picImage.Height - cMarginMove) And (pictureboxSize.Height > mapRightBottomViewPix.Height) Then

                        If (e.Y <= cMarginMove) And (mapLeftTopViewPix.Y > 0) And (e.X <= cMarginMove) And (mapLeftTopViewPix.X > 0) Then   ' Left-Top angle
                            picImage.Cursor = Cursors.PanNW
                        ElseIf (e.Y <= cMarginMove) And (mapLeftTopViewPix.Y > 0) And (e.X >= picImage.Width - cMarginMove) And (pictureboxSize.Width > mapRightBottomViewPix.Width) Then   ' Right-Top angle
                            picImage.Cursor = Cursors.PanNE
                        ElseIf (e.Y >= picImage.Height - cMarginMove) And (pictureboxSize.Height > mapRightBottomViewPix.Height) And (e.X >= picImage.Width - cMarginMove) And (pictureboxSize.Width > mapRightBottomViewPix.Width) Then   ' Right-Bottom angle
                            picImage.Cursor = Cursors.PanSE
                        ElseIf (e.Y >= picImage.Height - cMarginMove) And (pictureboxSize.Height > mapRightBottomViewPix.Height) And (e.X <= cMarginMove) And (mapLeftTopViewPix.X > 0) Then   ' Bottom-Left angle
                            picImage.Cursor = Cursors.PanSW
                        ElseIf (e.X <= cMarginMove) And (mapLeftTopViewPix.X > 0) Then   ' Left
                            picImage.Cursor = Cursors.PanWest
                        ElseIf (e.Y <= cMarginMove) And (mapLeftTopViewPix.Y > 0) Then   ' Top
                            picImage.Cursor = Cursors.PanNorth
                        ElseIf (e.X >= picImage.Width - cMarginMove) And (pictureboxSize.Width > mapRightBottomViewPix.Width) Then   ' Right
                            picImage.Cursor = Cursors.PanEast
                        ElseIf (e.Y >= picImage.Height - cMarginMove) And (pictureboxSize.Height > mapRightBottomViewPix.Height) Then   ' Bottom
                            picImage.Cursor = Cursors.PanSouth
                        End If
                        ' As with web maps, a pan cursor ends the handler; no scrolling is done in
                        ' this method for edge hovering.
                        Exit Sub
                    End If
            End Select
            '------------------------------------------------------------------------------

            If (mView.ToolSelected = App.ToolType.Eraser) Or (mView.ToolSelected = App.ToolType.NewGeorefPoint) Or
            (mView.ToolSelected = App.ToolType.NewMapIcon) Or (mView.ToolSelected = App.ToolType.NewMapComment) Or
            (mView.ToolSelected = App.ToolType.NewPoint) Or (mView.ToolSelected = App.ToolType.NewMultipoint) Or
            (mView.ToolSelected = App.ToolType.NewPolyline) Or (mView.ToolSelected = App.ToolType.NewPolygon) Or
            (mView.ToolSelected = App.ToolType.NewPie) Or
            (mView.ToolSelected = App.ToolType.NewToponym) Or (mView.ToolSelected = App.ToolType.NewWaypoint) Or
            (mView.ToolSelected = App.ToolType.NewRoute) Or (mView.ToolSelected = App.ToolType.NewTrack) Or
            (mView.ToolSelected = App.ToolType.Distance) Or (mView.ToolSelected = App.ToolType.Area) Or
            (mView.ToolSelected = App.ToolType.RoutingPoint) Then

                ' All drawing and measuring tools drop the hover tooltip. The eraser shows its own
                ' cursor mCurEraser, and every other tool a cross.
                If ToolTip1.GetToolTip(picImage) <> "" Then
                    ToolTip1.SetToolTip(picImage, Nothing)
                End If
                If mView.ToolSelected = App.ToolType.Eraser Then
                    picImage.Cursor = mCurEraser
                Else
                    picImage.Cursor = Cursors.Cross
                End If

                If mView.ToolSelected = App.ToolType.Eraser Then
                    ' The eraser acts while the left button is held, so dragging erases objects as
                    ' the pointer passes over them. Only the first annotation under the pointer is
                    ' erased per move, and ErasePoints reports which of tracks, routes, POIs and
                    ' photos changed.
                    If (e.Button = MouseButtons.Left) Then

                        ' Delete the points according to eventual associated tool
                        Dim listAnn As List(Of Annotation) = GetAnnotationsCurrent(e.X, e.Y, 1)
                        If (listAnn IsNot Nothing) AndAlso (listAnn.Count > 0) Then
                            'Erase waypoints
                            Dim erased As (Boolean, Boolean, Boolean, Boolean) = ErasePoints(listAnn.Item(0))
                            ' These flags carry through to the Finally block, which refreshes
                            ' status bars, menus, layers and the file manager only when something
                            ' was erased.
                            redrawTrack = erased.Item1
                            redrawRoute = erased.Item2
                            redrawPoi = erased.Item3
                            redrawPho = erased.Item4
                        End If

                    End If
                ElseIf (mView.ToolSelected = App.ToolType.Distance) Then

                    ' Live measurement needs at least one stored point and a valid pointer
                    ' coordinate. The leg runs geodetically from the last stored point to the
                    ' pointer, in the map datum.
                    If Not IsNothing(mDistPoints) AndAlso (mDistPoints.Count > 0) AndAlso Not IsNothing(geoCoordRad) Then
                        Dim distance As Double = OrthodromicDistance(mDistPoints(mDistPoints.Count - 1).Point, geoCoordRad, mMapDatum)
                        Dim azimuth As Double = ComputeAzimuth(mDistPoints(mDistPoints.Count - 1).Point, geoCoordRad, mMapDatum)

                        ' With auto info off the labels are skipped, but freehand points below are
                        ' still recorded.
                        If mView.AutoInfoChecked Then
                            ' Label values are divided by the unit scale and rounded to the
                            ' preferred decimals: a 1234.5 m total with a scale of 1000 and 2
                            ' decimals shows 1.23. lblTxt1 is the stored total. lblTxt2 shows the
                            ' running partial while the left button is down, otherwise the live
                            ' leg to the pointer.
                            mFrmAttribDistAzi.lblTxt1.Text = $"{Math.Round(mDistanceTotal / gDistanceScale, gPreferences.distance.decimal).ToString} {gDistanceNick}"
                            If e.Button = MouseButtons.Left Then
                                mFrmAttribDistAzi.lblTxt2.Text = $"{Math.Round(mDistancePartial / gDistanceScale, gPreferences.distance.decimal).ToString} {gDistanceNick}"
                            Else
                                mFrmAttribDistAzi.lblTxt2.Text = $"{Math.Round(distance / gDistanceScale, gPreferences.distance.decimal).ToString} {gDistanceNick}"
                            End If

                            ' lblTxt3 previews the total if the pointer were added as the next
                            ' point. lblTxt4 and lblTxt5 give the forward and inverse azimuth of
                            ' the live leg in course units.
                            mFrmAttribDistAzi.lblTxt3.Text = $"{Math.Round((mDistanceTotal + distance) / gDistanceScale, gPreferences.distance.decimal).ToString} {gDistanceNick}"
                            mFrmAttribDistAzi.lblTxt4.Text = $"{Math.Round(azimuth / gCourseScale, gPreferences.course.decimal).ToString} {gCourseNick}"
                            mFrmAttribDistAzi.lblTxt5.Text = $"{Math.Round(InverseAzimuth(azimuth) / gCourseScale, gPreferences.course.decimal).ToString} {gCourseNick}"

                            ' GetLocationForm places the info form next to the pointer in picImage
                            ' coordinates, and PointToScreen converts that to screen coordinates
                            ' because the form is positioned on the screen.
                            mFrmAttribDistAzi.Location = picImage.PointToScreen(GetLocationForm(New Point(e.X, e.Y), mFrmAttribDistAzi.Size))

                            mFrmAttribDistAzi.BringToFront()
                            mFrmAttribDistAzi.mFrmMap = Me
                            mFrmAttribDistAzi.Visible = True
                        End If

                        ' Dragging with the left button traces freehand. A point is stored only
                        ' when the pointer is more than freeHandMeters from the last one, so small
                        ' jitter adds nothing. Each stored point gets a DEM elevation, and the
                        ' total and partial both grow by the same leg.
                        If (e.Button = MouseButtons.Left) AndAlso
                           (distance > Convert.ToDouble(gPreferences.track.freeHandMeters)) Then ' Using the left button and not a too close location
                            If IsNothing(mDistPoints) Then
                                mDistPoints = New List(Of DistPoint)
                            End If
                            Dim distPoint As New DistPoint
                            distPoint.Point = geoCoordRad
                            distPoint.Ele = GetElevation(geoCoordRad, gDirDem, gDemManager, gPreferences.demAv.priority, gPreferences.demAv.interpolation)
                            distPoint.Visible = VisibleType.NotApplicable

                            mDistPoints.Add(distPoint)
                            mDistanceTotal += distance
                            mDistancePartial += distance
                        End If
                    End If

                ElseIf (mView.ToolSelected = App.ToolType.Area) Then

                    ' Area preview runs only with auto info on and at least one stored vertex; its
                    ' distance and azimuth are measured from the first vertex to the pointer.
                    If Not IsNothing(mAreaPoints) AndAlso (mAreaPoints.Count > 0) AndAlso Not IsNothing(geoCoordRad) Then
                        If (mView.AutoInfoChecked) Then
                            ' Build the polygon to calculate area (Distance function added to give the live data)
                            Dim distance As Double = OrthodromicDistance(mAreaPoints(0).Point, geoCoordRad, mMapDatum)
                            Dim azimuth As Double = ComputeAzimuth(mAreaPoints(0).Point, geoCoordRad, mMapDatum)
                            ' VB array bounds are upper indices, so this array has Count + 1
                            ' slots. With 3 stored vertices there are 4 slots: 0 to 2 are copied,
                            ' slot 3 repeats slot 0 to close the ring, and slot 2 is then
                            ' overwritten with the live point.
                            Dim pointsCart(mAreaPoints.Count) As CartMeters ' Count=mPoint.Count+1
                            For i As Integer = 0 To mAreaPoints.Count - 1
                                pointsCart(i) = mAreaPoints(i).CartMeters
                            Next
                            pointsCart(pointsCart.Length - 1) = pointsCart(0)   ' Closing the polygon
                            ' The live point's coordinates are the cosine and sine components of
                            ' the live distance along the azimuth.
                            pointsCart(pointsCart.Length - 2) = New CartMeters(distance * Math.Cos(azimuth), distance * Math.Sin(azimuth), 0)   ' Replacing the last element with the live data point

                            Dim totalArea As Double = 0
                            ' With a single stored vertex the array has only 2 slots and the area
                            ' stays 0. From 2 vertices on, ComputePolygonArea is called.
                            If pointsCart.Length >= 3 Then
                                totalArea = ComputePolygonArea(pointsCart)
                            End If

                            ' lblTxt1 shows the stored area total, lblTxt2 the change the live
                            ' point would make, and lblTxt3 the area of the previewed polygon.
                            mFrmAttribDistAzi.lblTxt1.Text = $"{Math.Round(mAreaTotal / gAreaScale, gPreferences.area.decimal).ToString} {gAreaNick}"
                            mFrmAttribDistAzi.lblTxt2.Text = $"{Math.Round((totalArea - mAreaTotal) / gAreaScale, gPreferences.area.decimal).ToString} {gAreaNick}"
                            mFrmAttribDistAzi.lblTxt3.Text = $"{Math.Round(totalArea / gAreaScale, gPreferences.area.decimal).ToString} {gAreaNick}"
                            mFrmAttribDistAzi.lblTxt4.Text = $"{Math.Round(azimuth / gCourseScale, gPreferences.course.decimal).ToString} {gCourseNick}"
                            mFrmAttribDistAzi.lblTxt5.Text = $"{Math.Round(InverseAzimuth(azimuth) / gCourseScale, gPreferences.course.decimal).ToString} {gCourseNick}"

                            mFrmAttribDistAzi.Location = picImage.PointToScreen(GetLocationForm(New Point(e.X, e.Y), mFrmAttribDistAzi.Size))

                            mFrmAttribDistAzi.BringToFront()
                            mFrmAttribDistAzi.mFrmMap = Me
                            mFrmAttribDistAzi.Visible = True
                        End If
                    End If

                ElseIf (mView.ToolSelected = App.ToolType.NewTrack) And (e.Button = MouseButtons.Left) Then
                    If Not IsNothing(geoCoordRad) Then
                        ' The NewTrack tool adds points while the left button is held. The pointer
                        ' is converted from the map datum to gGpxDatum, the datum used for stored
                        ' GPX coordinates and for the distance check below.
                        Dim convPoint As GeoCoordRad = ConvDatum(geoCoordRad, mMapDatum, gGpxDatum)

                        ' Initialize the object structure to hold the tracks
                        If IsNothing(gGpxs.gpxFileCollection) OrElse (gGpxs.gpxFileCollection.Count = 0) Then
                            ' With no open GPX file, an empty unnamed one is created, flagged as
                            ' modified and made current, so the code below can index
                            ' gpxFileCollection(currentGpx).
                            gGpxs.gpxFileCollection.Add()
                            gGpxs.gpxFileCollection(0).gpxs = New gpx
                            gGpxs.gpxFileCollection(0).fileNameGpx = ""
                            gGpxs.gpxFileCollection(0).flModGpx = True
                            gGpxs.currentGpx = 0
                        End If
                        ' If the current file has no tracks, or none is selected, a new selected
                        ' track named by GetNewTrackNum is added, so the lookup below finds a
                        ' track. An index of -1 means nothing selected.
                        If (gGpxs.gpxFileCollection(gGpxs.currentGpx).gpxs.trkCollection.Count = 0) Or (GetSelectedTrackNum(gGpxs.gpxFileCollection(gGpxs.currentGpx).gpxs).iTrk = -1) Then
                            Dim trk As New trkType
                            With trk
                                .name = GetNewTrackNum(gGpxs.gpxFileCollection(gGpxs.currentGpx).gpxs).ToString
                                .extensions.trkoptions.selected = True
                            End With
                            gGpxs.gpxFileCollection(gGpxs.currentGpx).gpxs.trkCollection.Add(trk)
                        End If

                        ' Control if the selected segment and point is selected: if Yes, it is the selected one, if no take the last
                        Dim selTrack As SelectedTrack = GetSelectedTrackNum(gGpxs.gpxFileCollection(gGpxs.currentGpx).gpxs)
                        ' An empty track gets its first segment, and iSeg is set to 0 so the
                        ' segment indexes below stay valid.
                        If gGpxs.gpxFileCollection(gGpxs.currentGpx).gpxs.trkCollection(selTrack.iTrk).trksegCollection.Count = 0 Then   ' If there not exists at least one segment under the track exists
                            Dim newTrksegType As New trksegType
                            gGpxs.gpxFileCollection(gGpxs.currentGpx).gpxs.trkCollection(selTrack.iTrk).trksegCollection.Add(newTrksegType)
                            selTrack.iSeg = 0 ' Take the first segment
                        End If
                        Dim pointPrevious As GeoCoordRad = Nothing
                        ' The new point is measured against the selected track point when there is
                        ' one, otherwise against the last point of the last segment. An empty
                        ' segment leaves pointPrevious as Nothing.
                        If (selTrack.iSeg > -1) And (selTrack.iPnt > -1) Then
                            pointPrevious = New GeoCoordRad(DegToRad(Convert.ToDouble(gGpxs.gpxFileCollection(gGpxs.currentGpx).gpxs.trkCollection(selTrack.iTrk).trksegCollection(selTrack.iSeg).trkptCollection(selTrack.iPnt).lon)),
                                DegToRad(Convert.ToDouble(gGpxs.gpxFileCollection(gGpxs.currentGpx).gpxs.trkCollection(selTrack.iTrk).trksegCollection(selTrack.iSeg).trkptCollection(selTrack.iPnt).lat)), 0)
                        Else        ' Take the last point in the segment
                            Dim iSegMax As Integer = gGpxs.gpxFileCollection(gGpxs.currentGpx).gpxs.trkCollection(selTrack.iTrk).trksegCollection.Count - 1
                            Dim iPntMax As Integer = gGpxs.gpxFileCollection(gGpxs.currentGpx).gpxs.trkCollection(selTrack.iTrk).trksegCollection(iSegMax).trkptCollection.Count - 1
                            If (iSegMax >= 0) And (iPntMax >= 0) Then
                                pointPrevious = New GeoCoordRad(DegToRad(Convert.ToDouble(gGpxs.gpxFileCollection(gGpxs.currentGpx).gpxs.trkCollection(selTrack.iTrk).trksegCollection(iSegMax).trkptCollection(iPntMax).lon)),
                                    DegToRad(Convert.ToDouble(gGpxs.gpxFileCollection(gGpxs.currentGpx).gpxs.trkCollection(selTrack.iTrk).trksegCollection(iSegMax).trkptCollection(iPntMax).lat)), 0)
                            End If
                        End If

                        Dim distance As Double = 0
                        If Not IsNothing(pointPrevious) Then
                            distance = OrthodromicDistance(pointPrevious, convPoint, gGpxDatum)
                        End If

                        ' Points closer than freeHandMeters to the reference point are ignored, so
                        ' a slow drag does not pile up near-duplicate points.
                        If distance > Convert.ToDouble(gPreferences.track.freeHandMeters) Then
                            Dim wpt As New wptType
                            ' GPX stores latitude and longitude in degrees as Decimal, while the
                            ' working coordinates are in radians.
                            wpt.lat = CDec(RadToDeg(convPoint.Latitude))
                            wpt.lon = CDec(RadToDeg(convPoint.Longitude))
                            'Altitude management
                            Dim ele As Int16 = GetElevation(convPoint, gDirDem, gDemManager, gPreferences.demAv.priority, gPreferences.demAv.interpolation)
                            ' Int16.MinValue is treated as no elevation, and ele is then left
                            ' unset.
                            If ele <> Int16.MinValue Then
                                wpt.ele = CDec(ele)
                            End If
                            ' The new point becomes the selected one and the previously selected
                            ' point is cleared, so the next move continues from the new point.
                            wpt.extensions.wptoptions.selected = True
                            If selTrack.iSeg > -1 And selTrack.iPnt > -1 Then
                                ' Deselect the selected point
                                gGpxs.gpxFileCollection(gGpxs.currentGpx).gpxs.trkCollection(selTrack.iTrk).trksegCollection(selTrack.iSeg).trkptCollection(selTrack.iPnt).extensions.wptoptions.selected = False
                                ' Appending the descending points
                                If (selTrack.iSeg <> gGpxs.gpxFileCollection(gGpxs.currentGpx).gpxs.trkCollection(selTrack.iTrk).trksegCollection.Count - 1) OrElse
                                   (selTrack.iPnt <> gGpxs.gpxFileCollection(gGpxs.currentGpx).gpxs.trkCollection(selTrack.iTrk).trksegCollection(selTrack.iSeg).trkptCollection.Count - 1) Then
                                    ' When the selected point is not the very last point of the
                                    ' last segment, the new point is inserted right after it. In a
                                    ' 5-point segment with point 2 selected, the new point goes to
                                    ' index 3, and old points 3 and 4 shift to 4 and 5.
                                    selTrack.iPnt += 1
                                    gGpxs.gpxFileCollection(gGpxs.currentGpx).gpxs.trkCollection(selTrack.iTrk).trksegCollection(selTrack.iSeg).trkptCollection.Insert(selTrack.iPnt, wpt)
                                Else    ' Appending the last segment point
                                    ' Otherwise the selected point ends the last segment, so the
                                    ' new point is appended there.
                                    Dim iSegMax As Integer = gGpxs.gpxFileCollection(gGpxs.currentGpx).gpxs.trkCollection(selTrack.iTrk).trksegCollection.Count - 1
                                    gGpxs.gpxFileCollection(gGpxs.currentGpx).gpxs.trkCollection(selTrack.iTrk).trksegCollection(iSegMax).trkptCollection.Add(wpt)
                                End If
                            Else    ' Appending the last segment point
                                ' With no selected point, the new one goes to the end of the last
                                ' segment.
                                Dim iSegMax As Integer = gGpxs.gpxFileCollection(gGpxs.currentGpx).gpxs.trkCollection(selTrack.iTrk).trksegCollection.Count - 1
                                gGpxs.gpxFileCollection(gGpxs.currentGpx).gpxs.trkCollection(selTrack.iTrk).trksegCollection(iSegMax).trkptCollection.Add(wpt)
                            End If
                        End If
                    End If

                ElseIf (mView.ToolSelected = App.ToolType.NewRoute) Then
                    ' The route tool only shows live figures here; nothing is added to the route
                    ' on mouse move.
                    If Not IsNothing(geoCoordRad) Then

                        If mView.AutoInfoChecked Then
                            If Not IsNothing(gGpxs.gpxFileCollection) AndAlso (gGpxs.gpxFileCollection.Count > 0) AndAlso (gGpxs.gpxFileCollection(gGpxs.currentGpx).gpxs.rteCollection.Count > 0) Then
                                Dim selRoute As SelectedRoute = GetSelectedRouteNum(gGpxs.gpxFileCollection(gGpxs.currentGpx).gpxs)

                                ' Figures need a selected route and waypoint. The live leg runs
                                ' from that waypoint to the pointer, both in gGpxDatum.
                                If (Not selRoute.iRte = -1) AndAlso (Not selRoute.iWpt = -1) Then
                                    ' Control if first waypoint exist
                                    Dim pointConv As GeoCoordRad = ConvDatum(geoCoordRad, mMapDatum, gGpxDatum)
                                    Dim pointPrevious As GeoCoordRad
                                    pointPrevious = New GeoCoordRad(DegToRad(Convert.ToDouble(gGpxs.gpxFileCollection(gGpxs.currentGpx).gpxs.rteCollection(selRoute.iRte).prteptCollection(selRoute.iWpt).lon)),
                                    DegToRad(Convert.ToDouble(gGpxs.gpxFileCollection(gGpxs.currentGpx).gpxs.rteCollection(selRoute.iRte).prteptCollection(selRoute.iWpt).lat)), 0)

                                    'Take the distance
                                    Dim distance As Double = OrthodromicDistance(pointPrevious, pointConv, gGpxDatum)
                                    Dim azimuth As Double = ComputeAzimuth(pointPrevious, pointConv, gGpxDatum)
                                    Dim distanceFromInitial As Double = 0
                                    ' distanceFromInitial sums the legs from the first waypoint up
                                    ' to the selected one. With iWpt = 2 it adds legs 0 to 1 and 1
                                    ' to 2; with iWpt = 0 it stays 0.
                                    For i As Integer = 0 To selRoute.iWpt
                                        If i > 0 Then
                                            Dim coordInRad1 As New GeoCoordRad(DegToRad(Convert.ToDouble(gGpxs.gpxFileCollection(gGpxs.currentGpx).gpxs.rteCollection(selRoute.iRte).prteptCollection(i - 1).lon)),
                                            DegToRad(Convert.ToDouble(gGpxs.gpxFileCollection(gGpxs.currentGpx).gpxs.rteCollection(selRoute.iRte).prteptCollection(i - 1).lat)), 0)
                                            Dim coordInRad2 As New GeoCoordRad(DegToRad(Convert.ToDouble(gGpxs.gpxFileCollection(gGpxs.currentGpx).gpxs.rteCollection(selRoute.iRte).prteptCollection(i).lon)),
                                            DegToRad(Convert.ToDouble(gGpxs.gpxFileCollection(gGpxs.currentGpx).gpxs.rteCollection(selRoute.iRte).prteptCollection(i).lat)), 0)
                                            distanceFromInitial += OrthodromicDistance(coordInRad1, coordInRad2, gGpxDatum)
                                        End If
                                    Next

                                    ' lblTxt1 shows the route length up to the selected waypoint,
                                    ' lblTxt2 the live leg and lblTxt3 their sum, with the same
                                    ' unit scaling as the distance tool.
                                    mFrmAttribDistAzi.lblTxt1.Text = $"{Math.Round(distanceFromInitial / gDistanceScale, gPreferences.distance.decimal).ToString} {gDistanceNick}"
                                    mFrmAttribDistAzi.lblTxt2.Text = $"{Math.Round(distance / gDistanceScale, gPreferences.distance.decimal).ToString} {gDistanceNick}"
                                    mFrmAttribDistAzi.lblTxt3.Text = $"{Math.Round((distanceFromInitial + distance) / gDistanceScale, gPreferences.distance.decimal).ToString} {gDistanceNick}"
                                    mFrmAttribDistAzi.lblTxt4.Text = $"{Math.Round(azimuth / gCourseScale, gPreferences.course.decimal).ToString} {gCourseNick}"
                                    mFrmAttribDistAzi.lblTxt5.Text = $"{Math.Round(InverseAzimuth(azimuth) / gCourseScale, gPreferences.course.decimal).ToString} {gCourseNick}"

                                    mFrmAttribDistAzi.Location = picImage.PointToScreen(GetLocationForm(New Point(e.X, e.Y), mFrmAttribDistAzi.Size))

                                    mFrmAttribDistAzi.BringToFront()
                                    mFrmAttribDistAzi.mFrmMap = Me
                                    mFrmAttribDistAzi.Visible = True
                                End If
                            End If
                        End If

                    End If
                End If

            ElseIf (mView.ToolSelected = App.ToolType.Selection) Then

                ' With a selection rectangle started, the move only resizes it, using the same
                ' reversible-frame redraw as the zoom rectangle.
                If mSelAreaSpecified Then   ' Verify if a selAreaSpecified

                    If ToolTip1.GetToolTip(picImage) <> "" Then
                        ToolTip1.SetToolTip(picImage, Nothing)
                    End If
                    picImage.Cursor = Cursors.Default

                    If (e.Button = MouseButtons.Left) AndAlso (Not (e.X = mSelArea.X) Or Not (e.Y = mSelArea.Y)) Then
                        ControlPaint.DrawReversibleFrame(picImage.RectangleToScreen(mSelArea), Color.Black, FrameStyle.Dashed)
                        mSelArea.Width = e.X - mSelArea.X
                        mSelArea.Height = e.Y - mSelArea.Y
                        ControlPaint.DrawReversibleFrame(picImage.RectangleToScreen(mSelArea), Color.Black, FrameStyle.Dashed)
                    End If

                Else

                    ' A plain left drag either drags the current object or pans the map. It
                    ' requires no Alt, Shift or Control, and neither the select-rectangle nor the
                    ' add-to-selection menu mode.
                    If e.Button = MouseButtons.Left And Not mAlt And Not mShift And Not frmMdi.mnuToolSelectRect.Checked And Not mControl And Not frmMdi.mnuToolSelectAdd.Checked Then

                        '------------------------------------------------------------------------------
                        'If an object is selected
                        If Not mView.LockObjOnMapChecked AndAlso (mAnnotationsCurrent IsNot Nothing) AndAlso (mAnnotationsCurrent.Count > 0) Then  ' This statement add the possibility to move the cluster
                            ' Only these annotation types can be dragged, and only while objects
                            ' are not locked on the map.
                            If (mAnnotationsCurrent(0).type = AnnotationType.waypoint) OrElse (mAnnotationsCurrent(0).type = AnnotationType.route) OrElse
                               (mAnnotationsCurrent(0).type = AnnotationType.routewaypoint) OrElse
                               (mAnnotationsCurrent(0).type = AnnotationType.track) OrElse (mAnnotationsCurrent(0).type = AnnotationType.trackpoint) OrElse
                               (mAnnotationsCurrent(0).type = AnnotationType.toponym) OrElse (mAnnotationsCurrent(0).type = AnnotationType.icon) OrElse (mAnnotationsCurrent(0).type = AnnotationType.comment) OrElse
                               (mAnnotationsCurrent(0).type = AnnotationType.point) OrElse (mAnnotationsCurrent(0).type = AnnotationType.multipoint) OrElse (mAnnotationsCurrent(0).type = AnnotationType.multipointpoint) OrElse (mAnnotationsCurrent(0).type = AnnotationType.polyline) OrElse (mAnnotationsCurrent(0).type = AnnotationType.polylinepoint) OrElse (mAnnotationsCurrent(0).type = AnnotationType.polygon) OrElse (mAnnotationsCurrent(0).type = AnnotationType.polygonpoint) OrElse (mAnnotationsCurrent(0).type = AnnotationType.pie) OrElse
                               (mAnnotationsCurrent(0).type = AnnotationType.routingstart) OrElse (mAnnotationsCurrent(0).type = AnnotationType.routinginter) OrElse (mAnnotationsCurrent(0).type = AnnotationType.routingend) Then
                                ' Clustered annotations are not dragged; they fall through to map
                                ' panning. A negative mOldMouseMoveObj means no drag has begun:
                                ' the first move records the start point. Later moves only show
                                ' the drag cursor and leave the handler, so the map does not pan
                                ' underneath.
                                If mAnnotationsCurrent(0).cluster = "" Then     ' Could be used to drag the waypoint in a cluster
                                    If (mOldMouseMoveObj.X < 0) Or (mOldMouseMoveObj.Y < 0) Then
                                        mOldMouseMoveObj = New Point(e.X, e.Y)
                                    Else
                                        picImage.Cursor = mCurDrag
                                    End If
                                    Exit Sub
                                End If
                            End If
                        End If
                        '------------------------------------------------------------------------------

                        If (mOldMouseMoveMap.X < 0) Or (mOldMouseMoveMap.Y < 0) Then
                            ' A negative mOldMouseMoveMap marks the start of a pan. The start
                            ' point and a 24-bit snapshot of the current view are kept, and owned
                            ' info forms are closed so they do not float over a moving map.
                            mOldMouseMoveMap = New Point(e.X, e.Y)
                            mImgMove = picImage.GetImage(Imaging.PixelFormat.Format24bppRgb)
                            CloseOwnedInfoForms()

                        Else
                            picImage.Cursor = mCurMove

                            ' Difference between last time and second to last time
                            Dim mapScrollPosPix As Point
                            ' mOldMouseMoveMap is not updated during the drag, so diff is the
                            ' total offset since the pan began, matching the snapshot taken then.
                            ' Moving the pointer from x 400 to x 350 gives diff X = 50, shifting
                            ' the image 50 pixels left.
                            Dim diff As Point = New Point(mOldMouseMoveMap.X - e.X, mOldMouseMoveMap.Y - e.Y)
                            ' For scrollable maps, MapScrollBounds clamps the target scroll
                            ' position and diff is recomputed from the clamped value, so the
                            ' preview stops at the map edge. Web maps keep the unclamped offset.
                            Select Case mVisualization
                                Case App.eVisType.WebMap
                                    ' Nothing to do
                                Case App.eVisType.VectorialMap
                                    mapScrollPosPix = New Point(mVectMapScrollPix.X + diff.X, mVectMapScrollPix.Y + diff.Y)
                                    mapScrollPosPix = MapScrollBounds(mapScrollPosPix, mVectMapSizePix)
                                    diff = New Point(mapScrollPosPix.X - mVectMapScrollPix.X, mapScrollPosPix.Y - mVectMapScrollPix.Y)
                                Case Else
                                    mapScrollPosPix = New Point(picImage.ScrollPosition.X + diff.X, picImage.ScrollPosition.Y + diff.Y)
                                    mapScrollPosPix = MapScrollBounds(mapScrollPosPix, mRastMapSizePix)
                                    diff = New Point(mapScrollPosPix.X - picImage.ScrollPosition.X, mapScrollPosPix.Y - picImage.ScrollPosition.Y)
                            End Select

                            ' The preview is drawn only when no map drawing is running. The buffer
                            ' is cleared with the theme's outside colour, the snapshot is drawn
                            ' shifted by -diff, and the control is invalidated.
                            If Not mDrawActive Then
                                Try
                                    picImage.BufferedGraphics.Graphics.Clear(GetMapOutsideColor(gPreferences.general.theme))
                                    picImage.BufferedGraphics.Graphics.DrawImageUnscaled(mImgMove, -diff.X, -diff.Y)
                                    picImage.Invalidate()
                                Catch ex As Exception
                                    ' Handle any exceptions and keep the application unfrozen in case of user fast move
                                End Try
                            End If
                        End If

                    Else
                        ' Verify if there are not some objects below the mouse
                        '----------------------------------------------------------------------
                        Dim annotations As List(Of Annotation) = GetAnnotationsCurrent(e.X, e.Y, 1)
                        ' Without a pressed button, or with a modifier or selection mode active,
                        ' the pointer only hovers. With nothing below it, the default cursor is
                        ' restored and any tooltip is cleared.
                        If (annotations Is Nothing) OrElse (annotations.Count = 0) Then
                            If ToolTip1.GetToolTip(picImage) <> "" Then
                                ToolTip1.SetToolTip(picImage, Nothing)
                            End If
                            picImage.Cursor = Cursors.Default
                        Else
                            ' An object under the pointer gives a hand cursor. Its tip is shown
                            ' only with auto info on and a non-empty tooltip text.
                            picImage.Cursor = Cursors.Hand
                            If mView.AutoInfoChecked And (annotations(0).tooltip <> "") Then
                                If ToolTip1.GetToolTip(picImage) <> annotations(0).tooltip Then
                                    ' A tip still open for another object is hidden, so that the new one opens at the pointer.
                                    ToolTip1.Hide(picImage)
                                    ' Waypoint and photo clusters get a tip built from resource
                                    ' strings with the number of objects and of selected objects;
                                    ' other objects use their own tooltip text.
                                    Select Case annotations(0).cluster
                                        Case cClusterWpt
                                            ToolTip1.SetToolTip(picImage, My.Resources.Messages.ClusterWaypoints & vbNewLine &
                                           My.Resources.Messages.DescNumWpt & ": " & annotations(0).numObj.ToString & vbNewLine &
                                           My.Resources.Messages.DescNumSelWpt & ": " & annotations(0).numObjSel.ToString & vbNewLine)
                                        Case cClusterPho
                                            ToolTip1.SetToolTip(picImage, My.Resources.Messages.ClusterPhotos & vbNewLine &
                                           My.Resources.Messages.DescNumPho & ": " & annotations(0).numObj.ToString & vbNewLine &
                                           My.Resources.Messages.DescNumSelPho & ": " & annotations(0).numObjSel.ToString & vbNewLine)
                                        Case Else
                                            ToolTip1.SetToolTip(picImage, annotations(0).tooltip)
                                    End Select
                                End If
                            Else  ' Not AutoInfo of no object tooltip
                                If ToolTip1.GetToolTip(picImage) <> "" Then
                                    ToolTip1.SetToolTip(picImage, Nothing)
                                End If
                            End If
                        End If
                        '---------------------------------------------------------------------

                    End If

                End If

            End If

            ' Into the position box
            If e.Button = MouseButtons.None Then ' No Mouse Button is pressed
                ' Status bar cursor data are refreshed only on plain hover. pointPix becomes the
                ' pointer in map pixels: scroll plus client position for vector maps, divided by
                ' the zoom for others, so scroll 100, x 50 and zoom 2 give 75.
                If (mVisualization = App.eVisType.VectorialMap) Then
                    pointPix = New Point(mVectMapScrollPix.X + e.X, mVectMapScrollPix.Y + e.Y)
                Else
                    pointPix = New Point((picImage.ScrollPosition.X + e.X) / mZoomFact, (picImage.ScrollPosition.Y + e.Y) / mZoomFact)
                End If
                frmMdi.StatusBarMapCursor(e.X, e.Y, mVisualization, mMap, pictureboxSize, pointPix, mZoomFact, mScaleFact, mWebMapZoom)
                ' No coordinate is computed in calibration modes, so the coordinate, elevation,
                ' distance and area fields are cleared. Otherwise the running distance and area
                ' totals are shown.
                If ((mVisualization = App.eVisType.CalibrateMap) Or (mVisualization = App.eVisType.CalibrateNewMap)) Then

                    frmMdi.StatusBarCoordReset()
                    frmMdi.StatusBarEleReset()
                    frmMdi.StatusBarDistReset()
                    frmMdi.StatusBarAreaReset()
                Else
                    frmMdi.StatusBarMapDistanceArea(mDistanceTotal, mAreaTotal)
                End If
            End If
        Catch ex As Exception
            ' Any unexpected error is reported through FatalError, and the End statement then
            ' terminates the application.
            FatalError(New ErrorMessage(ex))
            End
        Finally
            'Redraw the annotations
            If (redrawTrack OrElse redrawRoute OrElse redrawPoi OrElse redrawPho) Then
                frmMdi.StatusBarGpx()
                frmMdi.StatusBarTop()
                frmMdi.StatusBarPho()
                frmMdi.SetMenuMdi(True) ' Enable the menuitem
                ' The four flags are passed to DrawLayers alongside fixed False values for its
                ' other layer arguments.
                DrawLayers(picImage, False, redrawTrack, redrawRoute, False, redrawPoi, redrawPho, False)
                frmMdi.RefreshFileManager()
            End If

        End Try
    End Sub

#End Region

#End Region

End Class
