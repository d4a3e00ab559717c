' Tracks the mouse over the map picture and draws the owner-drawn tooltip. On each move the
' handler turns the cursor pixel into map meters and geographic coordinates, then runs one
' behaviour in order of priority: the ALT zoom rectangle, edge pan cursors, the drawing and
' measuring tools (live distance or area readouts, and free-hand points added to the current GPX
' track), selection rectangles or drags, and finally a status bar refresh when no button is held.
' The rectangles, drag anchors and measurement arrays are form state that this handler only
' extends; their origins are set outside it. Any exception ends the application through
' App.FatalError.
Option Explicit On
Option Strict On
Imports System.Drawing.Imaging
Imports Cartography.FunctionsCoord
Imports Cartography.XsdMap
Imports Cartography.XsdDatums
Imports WinForm
Imports Cartography
Imports Cartography.XsdGpx
Imports Cartography.FunctionsGpx
Imports System.Runtime.InteropServices.Marshal
Imports OkMap.App
Imports System.Linq

Namespace OkMap
Partial Friend Class frmMap : Inherits WeifenLuo.WinFormsUI.Docking.DockContent

    ''' <summary>
    ''' Width in pixels of the band along each edge of picImage where the cursor turns into a pan
    ''' arrow.
    ''' </summary>
    Private Const cMarginMove As Integer = 20   'metti 20

    ''' <summary>
    ''' Only passed on to the status bar as the web map zoom level.
    ''' </summary>
    Dim mWebMapZoom As Integer

    ''' <summary>
    ''' Scroll positions and mouse offsets of a raster image are divided by this to get unzoomed
    ''' image pixels; for example, a scroll of 300 at zoom 2 is image pixel 150.
    ''' </summary>
    Dim mZoomFact As Double         'fattore di zoom: 1 nessuno zoom; 2 double; 3 triplo; ...
    ''' <summary>
    ''' Only forwarded to the status bar here.
    ''' </summary>
    Dim mScaleFact As Double        'rapporto scala corrente e scala originale (esempio 1:250000?)
    ''' <summary>
    ''' Used both to tell whether more of the vector map lies right or below the view and as the
    ''' bound when panning is clamped.
    ''' </summary>
    Dim mVectMapSizePix As Size     'dimensioni mappa vettoriale corrente in pixel 
    ''' <summary>
    ''' Added to the mouse position to get the vector map pixel under the cursor.
    ''' </summary>
    Dim mVectMapScrollPix As Point  'pixel di scorrimento immagine vettoriale
    ''' <summary>
    ''' Bound used by MapScrollBounds while dragging a raster map.
    ''' </summary>
    Dim mRastMapSizePix As Size     'dimensioni mappa rasterizzata corrente in pixel 

    'Gestore zoom
    Dim mZoomArea As Rectangle

    'Gestore selezione
    Dim mSelArea As Rectangle

    'Gestore misure
    'Gestore misure distanza
    Dim mDistPoints() As GeoCoordRad            'punti linea

    'Gestore misure area
    Dim mAreaPoints() As GeoCoordRad
    ''' <summary>
    ''' Kept in step with mAreaPoints: the live area preview copies both arrays by the same index,
    ''' so they must have the same length.
    ''' </summary>
    Dim mAreaMeters() As CartMeters

    'annotazioni sotto cursore mouse o correnti


    Private Sub picImage_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles picImage.MouseMove
        Try
            ' With no map loaded there is nothing to convert or show.
            If IsNothing(mMap) Then Exit Sub
            Dim mSizePix As Size
            ' Full image size in image pixels: the vector map size, or the unzoomed size of the
            ' raster.
            If mVisualization = eVisType.VectorialMap Then
                mSizePix = New Size(mVectMapSizePix.Width, mVectMapSizePix.Height)
            Else
                mSizePix = New Size(picImage.ImageSize.Width, picImage.ImageSize.Height)
            End If

            Dim mScroll As Size
            If mVisualization = eVisType.VectorialMap Then
                ' Right and bottom edge of the visible part. For a raster with scroll X 300, width
                ' 500 and zoom 2 this is CInt(800.5 / 2) = 400, and panning east is offered only
                ' while the image is wider than that.
                mScroll = New Size(mVectMapScrollPix.X + picImage.Width, mVectMapScrollPix.Y + picImage.Height)
            Else
                mScroll = New Size(CInt((picImage.ScrollPosition.X + picImage.Width + 0.5) / mZoomFact), CInt((picImage.ScrollPosition.Y + picImage.Height + 0.5) / mZoomFact))
            End If

            'coordinate Bitmap : in alto a sinistra origine, destra X+, verso il basso Y+
            Dim iView As Point
            If mVisualization = eVisType.VectorialMap Then
                ' Top-left of the view in image pixels; a value above 0 means the view can still
                ' move left or up.
                iView = New Point(mVectMapScrollPix.X, mVectMapScrollPix.Y)
            Else
                iView = New Point(CInt(CDbl(picImage.ScrollPosition.X / mZoomFact)), CInt(CDbl(picImage.ScrollPosition.Y / mZoomFact)))
            End If

            'coordinate pixel del punto; x e y solo se coerenti, altrimenti Nothing
            Dim pPnt As Point = Nothing
            Dim iDist As CartMeters = Nothing   'coordinate metriche pixel
            Dim gCoord As GeoCoordRad = Nothing 'coordinate geografiche

            'coordinate (in metro) e coordinate geografiche del puntatore nel datum della mappa corrente
            If Not (mVisualization = eVisType.CalibrateMap Or mVisualization = eVisType.CalibrateNewMap) Then
                pPnt = New Point(e.X, e.Y)
                ' Pixel to meters through LPixToDist, then inverse projection with the map datum;
                ' the status bar shows coordinates only when the inverse gives a result.
                iDist = New CartMeters(LPixToDist(pPnt).X, LPixToDist(pPnt).Y, 0)
                gCoord = iDist.ProjectionInverse(mMapDatum, mMap.proj)
                If Not IsNothing(gCoord) Then frmMdi.StatusBarMapCoordinate(mMap, mMapDatum, mMapAltDatum, gCoord)
            End If

            'ALT cursore
            If mAlt Then
                If Not ToolTip1.GetToolTip(picImage) = "" Then ToolTip1.SetToolTip(picImage, "")
                picImage.Cursor = Cursors.Cross
                If e.Button = MouseButtons.Left Then
                    ' DrawReversibleFrame inverts the screen, so drawing the same frame twice
                    ' restores it: the first call erases the old frame and the second draws the
                    ' resized one. The frame is redrawn only when both X and Y differ from the
                    ' origin. Width and Height can be negative when dragging left or up.
                    If Not e.X = mZoomArea.X And Not e.Y = mZoomArea.Y Then 'disegna rettangolo 
                        ControlPaint.DrawReversibleFrame(picImage.RectangleToScreen(mZoomArea), Color.Black, FrameStyle.Dashed)
                        mZoomArea.Width = e.X - mZoomArea.X
                        mZoomArea.Height = e.Y - mZoomArea.Y
                        ControlPaint.DrawReversibleFrame(picImage.RectangleToScreen(mZoomArea), Color.Black, FrameStyle.Dashed)
                    End If
                End If
                Exit Sub
            Else 'scroll mappa
                Dim mapScroll As Point
                Select Case mVisualization
                    Case eVisType.WebMap
                        ' Web maps show pan arrows anywhere in the margin, without checking
                        ' bounds.
                        If e.X <= cMarginMove Or e.Y <= cMarginMove Or e.X >= picImage.Width - cMarginMove Or e.Y >= picImage.Height - cMarginMove Then
                            ' Corners are tested before single edges, so a point within 20 pixels
                            ' of both the top and the left gets PanNW rather than PanWest.
                            If e.Y <= cMarginMove And e.X <= cMarginMove Then
                                picImage.Cursor = Cursors.PanNW
                            ElseIf e.Y <= cMarginMove And e.X >= picImage.Width - cMarginMove Then
                                picImage.Cursor = Cursors.PanNE
                            ElseIf e.Y >= picImage.Height - cMarginMove And e.X >= picImage.Width - cMarginMove Then
                                picImage.Cursor = Cursors.PanSE
                            ElseIf e.Y >= picImage.Height - cMarginMove And e.X <= cMarginMove Then
                                picImage.Cursor = Cursors.PanSW
                            ElseIf e.X <= cMarginMove Then
                                picImage.Cursor = Cursors.PanWest
                            ElseIf e.Y <= cMarginMove Then
                                picImage.Cursor = Cursors.PanNorth
                            ElseIf e.X >= picImage.Width - cMarginMove Then
                                picImage.Cursor = Cursors.PanEast
                            ElseIf e.Y >= picImage.Height - cMarginMove Then
                                picImage.Cursor = Cursors.PanSouth
                            End If
                            ' Leaving here means that while the cursor is in a pan margin, no
                            ' tool, selection or status bar work is done.
                            Exit Sub
                        End If
                    Case Else
                        ' And binds tighter than Or, so each edge test pairs the margin with its
                        ' own room to scroll. At X = 10 with iView.X = 0 the left edge is ignored
                        ' and the cursor falls through to the tools.
                        If e.X <= cMarginMove And iView.X > 0 Or e.Y <= cMarginMove And iView.Y > 0 Or e.X >= picImage.Width - cMarginMove And mSizePix.Width > mScroll.Width Or e.Y >= picImage.Height - cMarginMove And mSizePix.Height > mScroll.Height Then
                            If e.Y <= cMarginMove And iView.Y > 0 And e.X <= cMarginMove And iView.X > 0 Then
                                picImage.Cursor = Cursors.PanNW
                            ElseIf e.Y <= cMarginMove And iView.Y > 0 And e.X >= picImage.Width - cMarginMove And mSizePix.Width > mScroll.Width Then
                                picImage.Cursor = Cursors.PanNE
                            ElseIf e.Y >= picImage.Height - cMarginMove And mSizePix.Height > mScroll.Height And e.X >= picImage.Width - cMarginMove And mSizePix.Width > mScroll.Width Then
                                picImage.Cursor = Cursors.PanSE
                            ElseIf e.Y >= picImage.Height - cMarginMove And mSizePix.Height > mScroll.Height And e.X <= cMarginMove And iView.X > 0 Then
                                picImage.Cursor = Cursors.PanSW
                            ElseIf e.X <= cMarginMove And iView.X > 0 Then
                                picImage.Cursor = Cursors.PanWest
                            ElseIf e.Y <= cMarginMove And iView.Y > 0 Then
                                picImage.Cursor = Cursors.PanNorth
                            ElseIf e.X >= picImage.Width - cMarginMove And mSizePix.Width > mScroll.Width Then
                                picImage.Cursor = Cursors.PanEast
                            ElseIf e.Y >= picImage.Height - cMarginMove And mSizePix.Height > mScroll.Height Then
                                picImage.Cursor = Cursors.PanSouth
                            End If
                            Exit Sub
                        End If
                End Select


                ' Every creation and measuring tool shows a cross cursor and no tooltip.
                If mView.ToolSelected = ToolType.NewGeorefPoint Or mView.ToolSelected = ToolType.NewMapIcon Or mView.ToolSelected = ToolType.NewMapComment _
                Or mView.ToolSelected = ToolType.NewPoint Or mView.ToolSelected = ToolType.NewMultipoint Or mView.ToolSelected = ToolType.NewPolyline Or mView.ToolSelected = ToolType.NewPolygon _
                Or mView.ToolSelected = ToolType.NewPie Or mView.ToolSelected = ToolType.NewToponym Or mView.ToolSelected = ToolType.NewWaypoint Or mView.ToolSelected = ToolType.NewRoute _
                Or mView.ToolSelected = ToolType.NewTrack _
                Or mView.ToolSelected = ToolType.Distance Or mView.ToolSelected = ToolType.Area Then
                    If Not ToolTip1.GetToolTip(picImage) = "" Then ToolTip1.SetToolTip(picImage, "")
                    picImage.Cursor = Cursors.Cross

                    'strumento misura distanza; info se selezionata pref attrib_auto OR tasto sinistro premuto se self location e punto corrente su mappa
                    If mView.ToolSelected = ToolType.Distance AndAlso Not IsNothing(mDistPoints) AndAlso mDistPoints.Length > 0 AndAlso Not IsNothing(gCoord) Then
                        Dim pLast As Integer = UBound(mDistPoints)
                        Dim pDistTot As Double = Functions.OrthodromicDistance(mDistPoints(pLast), gCoord, mMapDatum)
                        Dim pAzim As Double = Functions.ComputeAzimuth(mDistPoints(pLast), gCoord, mMapDatum)

                        'info se selezionata pref attrib_auto
                        If mView.AutoInfoChecked Then
                            mFrmAttribDistAzi.lbl1.Text = Math.Round(mDistanceTotal / gDistanceScale, gPreferences.distance.decimal).ToString & " " & gDistanceNick
                            If e.Button = MouseButtons.Left Then
                                mFrmAttribDistAzi.lbl2.Text = Math.Round(mDistancePartial / gDistanceScale, gPreferences.distance.decimal).ToString & " " & gDistanceNick
                                mFrmAttribDistAzi.lbl3.Text = Math.Round((mDistanceTotal + mDistancePartial) / gDistanceScale, gPreferences.distance.decimal).ToString & " " & gDistanceNick
                            Else
                                mFrmAttribDistAzi.lbl2.Text = Math.Round(pDistTot / gDistanceScale, gPreferences.distance.decimal).ToString & " " & gDistanceNick
                                mFrmAttribDistAzi.lbl3.Text = Math.Round((mDistanceTotal + pDistTot) / gDistanceScale, gPreferences.distance.decimal).ToString & " " & gDistanceNick
                            End If
                            mFrmAttribDistAzi.lbl4.Text = Math.Round(pAzim / gCourseScale, gPreferences.course.decimal).ToString & " " & gCourseNick
                            ' GetLocationForm picks a spot near the cursor for the popup in
                            ' picImage coordinates, then it is converted to screen coordinates.
                            mFrmAttribDistAzi.Location = picImage.PointToScreen(GetLocationForm(New Point(e.X, e.Y), mFrmAttribDistAzi.Size))
                            mFrmAttribDistAzi.BringToFront()
                            mFrmAttribDistAzi.Show()
                        End If


                        If e.Button = MouseButtons.Left Then
                            ' Free-hand threshold: with freeHandMeters 10, a 12 m leg adds a
                            ' vertex and adds 12 to both totals. An 8 m leg adds nothing, and the
                            ' next move is measured from the same last vertex.
                            If pDistTot > CDbl(gPreferences.track.freeHandMeters) Then
                                ReDim Preserve mDistPoints(pLast + 1)
                                mDistPoints(pLast + 1) = gCoord
                                mDistanceTotal += pDistTot
                                mDistancePartial += pDistTot
                            End If
                        End If

                    ElseIf mView.ToolSelected = ToolType.Area AndAlso Not IsNothing(mAreaPoints) AndAlso mAreaPoints.Length > 0 AndAlso Not IsNothing(gCoord) Then
                        If mView.AutoInfoChecked Then
                            Dim pDistFirst As Double = Functions.OrthodromicDistance(mAreaPoints(0), gCoord, mMapDatum)
                            Dim pAzim As Double = Functions.ComputeAzimuth(mAreaPoints(0), gCoord, mMapDatum)
                            ' One slot larger than the stored arrays so the cursor can be inserted
                            ' and the first point repeated at the end.
                            Dim pPointsPol(UBound(mAreaPoints) + 1) As GeoCoordRad 'array punti poligono ampliato
                            Dim pMetersPol(UBound(mAreaMeters) + 1) As CartMeters  'array punti poligono em ampliato
                            For iPnt As Integer = 0 To UBound(mAreaPoints)
                                pPointsPol(iPnt) = mAreaPoints(iPnt)
                                pMetersPol(iPnt) = mAreaMeters(iPnt)
                            Next
                            Dim posLast As Integer = UBound(pPointsPol)
                            ' The cursor overwrites the last copied entry and the first point is
                            ' repeated after it, so stored A,B,C,A gives the preview A,B,C,G,A.
                            pPointsPol(posLast) = pPointsPol(0)
                            pPointsPol(posLast - 1) = gCoord
                            pMetersPol(posLast) = pMetersPol(0)
                            ' Cursor entry in meters from its distance and azimuth to the first
                            ' point, as polar to cartesian; Math.Cos and Math.Sin take radians.
                            ' For example, 100 m at azimuth 0 gives (100, 0).
                            pMetersPol(posLast - 1) = New CartMeters(pDistFirst * Math.Cos(pAzim), pDistFirst * Math.Sin(pAzim), 0)
                            Dim pAreaTot As Double = 0
                            ' Area is computed only when the preview has at least four entries
                            ' (posLast >= 3); otherwise it stays 0.
                            If posLast >= 3 Then pAreaTot = Functions.PolygonArea(pMetersPol)
                            mFrmAttribDistAzi.lbl1.Text = Math.Round(mAreaTotal / gAreaScale, gPreferences.area.decimal).ToString & " " & gAreaNick
                            ' Difference between the preview area and the stored area, which is
                            ' the change the cursor point would make.
                            mFrmAttribDistAzi.lbl2.Text = Math.Round((pAreaTot - mAreaTotal) / gAreaScale, gPreferences.area.decimal).ToString & " " & gAreaNick
                            mFrmAttribDistAzi.lbl3.Text = Math.Round(pAreaTot / gAreaScale, gPreferences.area.decimal).ToString & " " & gAreaNick
                            mFrmAttribDistAzi.lbl4.Text = Math.Round(pAzim / gCourseScale, gPreferences.course.decimal).ToString & " " & gCourseNick
                            mFrmAttribDistAzi.Location = picImage.PointToScreen(GetLocationForm(New Point(e.X, e.Y), mFrmAttribDistAzi.Size))
                            mFrmAttribDistAzi.BringToFront()
                            mFrmAttribDistAzi.Show()
                        End If

                    ElseIf mView.ToolSelected = ToolType.NewTrack And e.Button = MouseButtons.Left Then 'disegno traccia gpx
                        If Not IsNothing(gCoord) Then
                            ' Track points are kept in the GPX datum, so the cursor coordinate is
                            ' converted from the map datum first.
                            Dim pCoords As GeoCoordRad = ConvDatum(gCoord, mMapDatum, gGpxDatum)    'conversione di datum
                            ' With no GPX file open, an unnamed file marked as modified is created
                            ' and made current.
                            If IsNothing(gGpxs.gpxFileCollection) OrElse gGpxs.gpxFileCollection.Count = 0 Then   'crea una nuova traccia 
                                gGpxs.gpxFileCollection.Add()
                                gGpxs.gpxFileCollection(0).gpxs = New gpx()
                                gGpxs.gpxFileCollection(0).fileNameGpx = ""
                                gGpxs.gpxFileCollection(0).flModGpx = True
                                gGpxs.currentGpx = 0
                            End If

                            ' When the current file has no track, or none is selected, a new track
                            ' is added with the next free number as its name and marked selected
                            ' before the lookup below.
                            If gGpxs.gpxFileCollection(gGpxs.currentGpx).gpxs.trkCollection.Count = 0 _
                            Or GetSelectedTrackNum(gGpxs.gpxFileCollection(gGpxs.currentGpx).gpxs).iTrk = -1 Then
                                Dim newTrack As New trkType()
                                newTrack.name = GetNewTrackNum(gGpxs.gpxFileCollection(gGpxs.currentGpx).gpxs).ToString
                                newTrack.extensions.trkoptions.selected = True
                                gGpxs.gpxFileCollection(gGpxs.currentGpx).gpxs.trkCollection.Add(newTrack)
                            End If
                            Dim pSeltrk As SelectedTrack = GetSelectedTrackNum(gGpxs.gpxFileCollection(gGpxs.currentGpx).gpxs)

                            ' Makes sure the track has a segment to write into and points iSeg at
                            ' it.
                            If gGpxs.gpxFileCollection(gGpxs.currentGpx).gpxs.trkCollection(pSeltrk.iTrk).trksegCollection.Count = 0 Then 'crea segmento
                                Dim newTrackSeg As New trksegType()
                                gGpxs.gpxFileCollection(gGpxs.currentGpx).gpxs.trkCollection(pSeltrk.iTrk).trksegCollection.Add(newTrackSeg)
                                pSeltrk.iSeg = 0 'nuovo segmento selezionato
                            End If

                            Dim p3 As GeoCoordRad = Nothing
                            ' The reference point for the distance test is the selected track
                            ' point when there is one, otherwise the last point of the last
                            ' segment.
                            If pSeltrk.iSeg > -1 And pSeltrk.iPnt > -1 Then 'escluso il punto selezionato
                                p3 = New GeoCoordRad(DegToRad(CDbl(gGpxs.gpxFileCollection(gGpxs.currentGpx).gpxs.trkCollection(pSeltrk.iTrk).trksegCollection(pSeltrk.iSeg).trkptCollection(pSeltrk.iPnt).lon)), _
                                DegToRad(CDbl(gGpxs.gpxFileCollection(gGpxs.currentGpx).gpxs.trkCollection(pSeltrk.iTrk).trksegCollection(pSeltrk.iSeg).trkptCollection(pSeltrk.iPnt).lat)), 0)
                            Else
                                Dim posSegTrkLast As Integer = gGpxs.gpxFileCollection(gGpxs.currentGpx).gpxs.trkCollection(pSeltrk.iTrk).trksegCollection.Count - 1
                                Dim posLastPoint As Integer = gGpxs.gpxFileCollection(gGpxs.currentGpx).gpxs.trkCollection(pSeltrk.iTrk).trksegCollection(posSegTrkLast).trkptCollection.Count - 1
                                ' With an empty last segment, p3 stays Nothing and the distance
                                ' stays 0.
                                If posSegTrkLast >= 0 And posLastPoint >= 0 Then
                                    p3 = New GeoCoordRad(DegToRad(CDbl(gGpxs.gpxFileCollection(gGpxs.currentGpx).gpxs.trkCollection(pSeltrk.iTrk).trksegCollection(posSegTrkLast).trkptCollection(posLastPoint).lon)), _
                                    DegToRad(CDbl(gGpxs.gpxFileCollection(gGpxs.currentGpx).gpxs.trkCollection(pSeltrk.iTrk).trksegCollection(posSegTrkLast).trkptCollection(posLastPoint).lat)), 0)
                                End If
                            End If

                            Dim pDist As Double = 0
                            If Not IsNothing(p3) Then pDist = Functions.OrthodromicDistance(p3, pCoords, gGpxDatum)
                            ' Same free-hand threshold as the distance tool, measured in the GPX
                            ' datum.
                            If pDist > CDbl(gPreferences.track.freeHandMeters) Then
                                Dim wpt As New wptType()
                                ' GPX coordinates are stored as decimal degrees.
                                wpt.lat = CDec(RadToDeg(pCoords.Latitude))
                                wpt.lon = CDec(RadToDeg(pCoords.Longitude))
                                Dim waypointElev As Short = FunctionsEle.GetElevation(pCoords, gDirDem, gPreferences.demAv.interpolation)
                                ' Short.MinValue is the value for no elevation from the DEM; ele
                                ' is then left unset.
                                If waypointElev <> Short.MinValue Then wpt.ele = waypointElev

                                If pSeltrk.iSeg > -1 And pSeltrk.iPnt > -1 Then
                                    ' Insert at the selected index puts the new point before the
                                    ' selected one.
                                    gGpxs.gpxFileCollection(gGpxs.currentGpx).gpxs.trkCollection(pSeltrk.iTrk).trksegCollection(pSeltrk.iSeg).trkptCollection.Insert(pSeltrk.iPnt, wpt)
                                Else
                                    Dim posSegTrkLast As Integer = gGpxs.gpxFileCollection(gGpxs.currentGpx).gpxs.trkCollection(pSeltrk.iTrk).trksegCollection.Count - 1
                                    gGpxs.gpxFileCollection(gGpxs.currentGpx).gpxs.trkCollection(pSeltrk.iTrk).trksegCollection(posSegTrkLast).trkptCollection.Add(wpt)
                                End If
                            End If
                        End If
                    End If

                    'strumento selezione, disegna rettangolo di selezione
                ElseIf mView.ToolSelected = ToolType.Selection Then
                    ' Selection rectangle mode draws the rubber band the same way as the ALT zoom
                    ' frame.
                    If mSelAreaSpecified Then
                        If Not ToolTip1.GetToolTip(picImage) = "" Then ToolTip1.SetToolTip(picImage, "")
                        picImage.Cursor = Cursors.Default
                        If e.Button = MouseButtons.Left Then
                            If Not e.X = mSelArea.X And Not e.Y = mSelArea.Y Then 'disegna rettangolo 
                                ControlPaint.DrawReversibleFrame(picImage.RectangleToScreen(mSelArea), Color.Black, FrameStyle.Dashed)
                                mSelArea.Width = e.X - mSelArea.X
                                mSelArea.Height = e.Y - mSelArea.Y
                                ControlPaint.DrawReversibleFrame(picImage.RectangleToScreen(mSelArea), Color.Black, FrameStyle.Dashed)
                            End If
                        End If
                    Else 'oggetti trascinabili
                        ' A plain left drag with no modifier keys either drags an object or pans
                        ' the map.
                        If mView.ToolSelected = ToolType.Selection And e.Button = MouseButtons.Left And Not mAlt And Not mShift And Not mControl Then
                            ' Objects are dragged only when they are not locked and the first
                            ' annotation under the cursor is one of the movable kinds; otherwise
                            ' the drag pans the map.
                            If Not mView.LockObjOnMapChecked And Not IsNothing(mAnnotationsCurrent) AndAlso mAnnotationsCurrent.Length > 0 AndAlso _
                            (mAnnotationsCurrent(0).type = AnnotationType.waypoint Or mAnnotationsCurrent(0).type = AnnotationType.route Or
                            mAnnotationsCurrent(0).type = AnnotationType.routewaypoint Or mAnnotationsCurrent(0).type = AnnotationType.track Or mAnnotationsCurrent(0).type = AnnotationType.trackpoint Or
                            mAnnotationsCurrent(0).type = AnnotationType.toponym Or
                            mAnnotationsCurrent(0).type = AnnotationType.icon Or mAnnotationsCurrent(0).type = AnnotationType.comment Or mAnnotationsCurrent(0).type = AnnotationType.point Or
                            mAnnotationsCurrent(0).type = AnnotationType.multipoint Or mAnnotationsCurrent(0).type = AnnotationType.multipointpoint Or mAnnotationsCurrent(0).type = AnnotationType.polyline Or mAnnotationsCurrent(0).type = AnnotationType.polylinepoint Or mAnnotationsCurrent(0).type = AnnotationType.polygon Or mAnnotationsCurrent(0).type = AnnotationType.polygonpoint _
                            Or mAnnotationsCurrent(0).type = AnnotationType.pie) Then
                                ' Negative coordinates mean the object drag has not started: the
                                ' first move stores the anchor and later moves only show the drag
                                ' cursor.
                                If mOldMouseMoveObj.X < 0 Or mOldMouseMoveObj.Y < 0 Then
                                    mOldMouseMoveObj = New Point(e.X, e.Y)
                                Else
                                    picImage.Cursor = gCurDrag
                                End If
                            Else
                                ' First pan move: stores the anchor and takes a 24bpp snapshot of
                                ' the current image to slide around.
                                If mOldMouseMoveMap.X < 0 Or mOldMouseMoveMap.Y < 0 Then
                                    mOldMouseMoveMap = New Point(e.X, e.Y)
                                    'conserva immagine mappa
                                    mImgMove = picImage.GetImage(PixelFormat.Format24bppRgb)
                                Else
                                    'esegue spostamento ad ogni intervento del mouse
                                    picImage.Cursor = gCurMove
                                    ' Offset is anchor minus current position. The anchor is not
                                    ' updated, so the offset is cumulative from the start of the
                                    ' drag and matches the snapshot. Anchor (100,100) and mouse
                                    ' (130,90) give (-30,10).
                                    Dim pMapPointMoveOffset As New Point(mOldMouseMoveMap.X - e.X, mOldMouseMoveMap.Y - e.Y) 'differenazia di coordinate
                                    'ritorna l'offset massimo di scroll dell'immagine
                                    Select Case mVisualization
                                        Case eVisType.VectorialMap
                                            Dim newVectMapScrollPix As New Point(mVectMapScrollPix.X + pMapPointMoveOffset.X, mVectMapScrollPix.Y + pMapPointMoveOffset.Y)
                                            ' The new scroll is clamped to the map and the offset
                                            ' is recomputed from the clamped value, so the preview
                                            ' stops at the map edge.
                                            newVectMapScrollPix = MapScrollBounds(newVectMapScrollPix, mVectMapSizePix)
                                            pMapPointMoveOffset = New Point(newVectMapScrollPix.X - mVectMapScrollPix.X, newVectMapScrollPix.Y - mVectMapScrollPix.Y)
                                        ' Web maps are not clamped.
                                        Case eVisType.WebMap
                                        Case Else
                                            Dim newVectMapScrollPix As New Point(picImage.ScrollPosition.X + pMapPointMoveOffset.X, picImage.ScrollPosition.Y + pMapPointMoveOffset.Y)
                                            newVectMapScrollPix = MapScrollBounds(newVectMapScrollPix, mRastMapSizePix)
                                            pMapPointMoveOffset = New Point(newVectMapScrollPix.X - picImage.ScrollPosition.X, newVectMapScrollPix.Y - picImage.ScrollPosition.Y)
                                    End Select

                                    ' The preview is skipped while mDrawActive is set.
                                    If Not mDrawActive Then
                                        Try
                                            'fa scroll immagine
                                            picImage.BufferedGraphics.Graphics.Clear(Color.White)
                                            'immagine di repastop 
                                            picImage.BufferedGraphics.Graphics.DrawImageUnscaled(mImgMove, -pMapPointMoveOffset.X, -pMapPointMoveOffset.Y)
                                            ' The snapshot is drawn at minus the offset so it
                                            ' follows the mouse, over a white background that
                                            ' fills the uncovered strip. Any error in this preview
                                            ' is ignored.
                                            picImage.Invalidate()
                                        Catch ex As Exception
                                        End Try

                                    End If
                                End If
                            End If
                        Else
                            'setta cursore trascinamento oggetto
                            Dim pObj() As Annotation = GetAnnotationsCurrent(e.X, e.Y, 1)
                            ' With no button held, the nearest annotation decides the cursor and
                            ' the tooltip. SetToolTip is called only on a change, so a tooltip
                            ' that stays the same is not reset on every move.
                            If IsNothing(pObj) Then
                                If Not ToolTip1.GetToolTip(picImage) = "" Then ToolTip1.SetToolTip(picImage, "")
                                picImage.Cursor = Cursors.Default
                            Else
                                picImage.Cursor = Cursors.Hand
                                If mView.AutoInfoChecked And Not pObj(0).tooltip = "" Then
                                    If Not ToolTip1.GetToolTip(picImage) = pObj(0).tooltip Then ToolTip1.SetToolTip(picImage, pObj(0).tooltip)
                                Else
                                    If Not ToolTip1.GetToolTip(picImage) = "" Then ToolTip1.SetToolTip(picImage, "")
                                End If
                            End If
                        End If
                    End If
                End If

                ' Any held button leaves here, so the status bar follows the cursor only while no
                ' button is pressed.
                If e.Button <> MouseButtons.None Then Exit Sub 'esce in mousedown

                'coordinate della mappa in pixel
                If mVisualization = eVisType.VectorialMap Then
                    mapScroll = New Point(mVectMapScrollPix.X + e.X, mVectMapScrollPix.Y + e.Y)
                Else
                    ' Cursor position in unzoomed image pixels; for example, scroll 300 plus mouse
                    ' 100 at zoom 2 gives 200.
                    mapScroll = New Point(CInt(CDbl(picImage.ScrollPosition.X + e.X) / mZoomFact), CInt(CDbl(picImage.ScrollPosition.Y + e.Y) / mZoomFact))
                End If

                frmMdi.StatusBarMapCursor(e.X, e.Y, mVisualization, mMap, mSizePix, mapScroll, mZoomFact, mScaleFact, mWebMapZoom)
                'serve per evitare cambio di tutti gli aggiornamenti che invocano un evento generico (es. attesa mouse down e mouse move per selezionare
                If mVisualization = eVisType.CalibrateMap Or mVisualization = eVisType.CalibrateNewMap Then
                    frmMdi.StatusBarCoordReset()
                    frmMdi.StatusBarEleReset()
                    frmMdi.StatusBarDistReset()
                Else
                    ' Shows the running totals of the distance and area tools.
                    frmMdi.StatusBarMapDistanceArea(mDistanceTotal, mAreaTotal)
                End If
            End If

        Catch ex As Exception
            ' Every failure is treated as fatal: it is reported, then End stops the process.
            Dim pMess As New ErrorMessage(ex)
            App.FatalError(pMess)
            End
        End Try
    End Sub

    Private Sub ToolTip1_Draw(ByVal sender As Object, ByVal e As System.Windows.Forms.DrawToolTipEventArgs) Handles ToolTip1.Draw
        Try
            ' Owner-drawn tooltip that uses the default background, border and text.
            e.DrawBackground()
            e.DrawBorder()
            e.DrawText(TextFormatFlags.Default)
        Catch ex As Exception
            ' Errors while drawing the tooltip are also fatal.
            Dim pMess As New ErrorMessage(ex)
            App.FatalError(pMess)
            End
        End Try
    End Sub

End Class
End Namespace
