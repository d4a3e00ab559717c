' Turns a mouse press on the map picture into an action chosen by the current visualization mode,
' the selected tool and the Alt and Shift flags. The handler first converts the click into image
' pixel positions and records it in form fields that the context menu and later handlers read. A
' left click near an edge pans the map and stops there. Otherwise the point is projected to map
' meters and geographic radians and used to add georeference points, map annotations, vector
' shapes, toponyms, GPX items, or distance and area measuring points. Any exception ends the
' application through FatalError.
Imports Cartography
Imports Cartography.Raster
Imports WinForm



Namespace OkMap
Partial Friend Class frmMap
    Inherits WeifenLuo.WinFormsUI.Docking.DockContent

#Region "Mouse Events"

    ''' <summary>
    ''' Mouse-down handler for the map picture. Shared form fields carry state between clicks: the
    ''' current map, zoom factor, scroll offsets, the selected tool, the selected shape in each
    ''' collection, and the distance and area point arrays. The steps run in a fixed order.
    ''' Coordinates and the annotations under the cursor are set up first so the right-click context
    ''' menu can use them. Then come the Alt zoom case, margin panning, and finally the
    ''' tool-specific edits.
    ''' </summary>
    Private Sub picImage_MouseDown(ByVal sender As Object, ByVal e As MouseEventArgs) Handles picImage.MouseDown
        ' Every path runs inside this Try. Any failure, such as a non-numeric point number or an
        ' index out of range, reaches the Catch block and ends the program.
        Try


            ' Without a loaded map there is nothing to convert or edit, so the press is ignored.
            If IsNothing(mMap) Then Exit Sub
            ' The legacy ContextMenu is cleared so that only the ContextMenuStrip assigned below
            ' is shown on right click.
            picImage.ContextMenu = Nothing


            '
            '   Context menu
            '
            If e.Button <> MouseButtons.Left And e.Button <> MouseButtons.Right Then Exit Sub
            ' ContextMenu1 is attached for both left and right presses; other buttons exited on
            ' the line above.
            picImage.ContextMenuStrip = ContextMenu1

            ' PointCurImg is the click position in full scrolled image pixels, still at the
            ' current zoom. The vector map keeps its own scroll offset in mVectMapScrollPix, while
            ' raster views use the picture box's ScrollPosition.
            Dim PointCurImg As Point
            If mVisualization = eVisType.VectorialMap Then
                PointCurImg = New Point(mVectMapScrollPix.X + e.X, _
                                       mVectMapScrollPix.Y + e.Y)
            Else
                PointCurImg = New Point(picImage.ScrollPosition.X + e.X, _
                                        picImage.ScrollPosition.Y + e.Y)
            End If

            ' sizePicImg is the total drawable size. It is compared with LRImage to decide whether
            ' more image lies beyond the right or bottom edge.
            Dim sizePicImg As Size
            If mVisualization = eVisType.VectorialMap Then
                sizePicImg = New Size(mVectMapSizePix.Width, mVectMapSizePix.Height)
            Else
                sizePicImg = New Size(picImage.ImageSize.Width, _
                                      picImage.ImageSize.Height)
            End If

            ' LRImage is the lower-right visible corner. For rasters it is converted to unzoomed
            ' pixels by dividing by mZoomFact. Example: scroll X 200, width 600, zoom 2 gives
            ' CInt((200+600+0.5)/2) = CInt(400.25) = 400.
            Dim LRImage As Size
            If mVisualization = eVisType.VectorialMap Then
                LRImage = New Size(mVectMapScrollPix.X + picImage.Width, _
                                   mVectMapScrollPix.Y + picImage.Height)
            Else
                LRImage = New Size(CInt((picImage.ScrollPosition.X + picImage.Width + 0.5) / mZoomFact), _
                                   CInt((picImage.ScrollPosition.Y + picImage.Height + 0.5) / mZoomFact))
            End If

            ' ULImage is the upper-left visible corner in the same units as LRImage. A value above
            ' 0 means the view can still pan left or up. Example: scroll X 200 at zoom 2 gives
            ' 100.
            Dim ULImage As Point
            If mVisualization = eVisType.VectorialMap Then
                ULImage = New Point(mVectMapScrollPix.X, _
                                    mVectMapScrollPix.Y)
            Else
                ULImage = New Point(CInt(picImage.ScrollPosition.X / mZoomFact), _
                                    CInt(picImage.ScrollPosition.Y / mZoomFact))
            End If

            ' mCurrentMouse keeps control-relative coordinates, used below for LPixToDist.
            ' mCurrentCursor keeps screen coordinates from Cursor.Position.
            mCurrentMouse = New Point(e.X, e.Y)
            mCurrentCursor = Cursor.Position

            ' The annotations under the click are collected for both buttons, capped through
            ' cMaxContextSubItem, so the context menu and the modify form can act on them. The
            ' new-icon, new-comment and new-pie branches replace this array with a single entry.
            mAnnotationsCurrent = GetAnnotationsCurrent(e.X, e.Y, cMaxContextSubItem)

            ' Everything after this point is left-button behaviour only.
            If e.Button <> MouseButtons.Left Then Exit Sub


            '
            '  Special case of Alt key for zooming images with background color
            '
            If mAlt Then
                ' With Alt held, a zero-size zoom rectangle is anchored at the click and no tool
                ' action runs.
                mZoomArea = New Rectangle(e.X, e.Y, 0, 0)
                Exit Sub
            End If


            Dim PntCart As FunctionsCoord.CartMeters
            Dim PntGeo As FunctionsCoord.GeoCoordRad

            '
            '    map Move if points out of maximum margin
            '
            Select Case mVisualization
                   ' For web maps, any click within cMarginMove pixels of an edge pans by
                   ' cStepMapMove. Corners are tested before single edges, so a click inside a
                   ' corner square moves diagonally. Example: a click with both X and Y within the
                   ' margin calls MapMove(-step, -step). The map is then recentred with the
                   ' updated web map centre and zoom, and the click does nothing else.
                   Case eVisType.WebMap
                        If e.X <= cMarginMove Or e.Y <= cMarginMove Or e.X >= picImage.Width - cMarginMove Or e.Y >= picImage.Height - cMarginMove Then
                            If e.Y <= cMarginMove And e.X <= cMarginMove Then         ' Upper Left corner
                                MapMove(-cStepMapMove, -cStepMapMove)
                            ElseIf e.Y <= cMarginMove And e.X >= picImage.Width - cMarginMove Then  ' Upper Right corner
                                MapMove(cStepMapMove, -cStepMapMove)
                            ElseIf e.Y >= picImage.Height - cMarginMove And e.X >= picImage.Width - cMarginMove Then  ' Lower Rt corner
                                MapMove(cStepMapMove, cStepMapMove)
                            ElseIf e.Y >= picImage.Height - cMarginMove And e.X <= cMarginMove Then
                                MapMove(-cStepMapMove, cStepMapMove)                              ' Lower Left corner
                            ElseIf e.X <= cMarginMove Then
                                MapMove(-cStepMapMove, 0)                    ' Left margin
                            ElseIf e.Y <= cMarginMove Then
                                MapMove(0, -cStepMapMove)                    ' Up margin
                            ElseIf e.X >= picImage.Width - cMarginMove Then
                                MapMove(cStepMapMove, 0)                    ' Right margin
                            ElseIf e.Y >= picImage.Height - cMarginMove Then
                                MapMove(0, cStepMapMove)                    ' Down margin
                            End If
                            WebMapCenterZoom(mWebMapClon, mWebMapClat, mWebMapZoom)
                            Exit Sub
                        End If

                    ' For all other modes, VB's And binds tighter than Or, so each edge counts
                    ' only when there is still image on that side. Left and up need ULImage above
                    ' 0. Right and down need sizePicImg larger than LRImage. Corner moves require
                    ' both of their sides to qualify.
                    Case Else
                        If e.X <= cMarginMove And ULImage.X > 0 Or e.Y <= cMarginMove And ULImage.Y > 0 Or _
                           e.X >= picImage.Width - cMarginMove And sizePicImg.Width > LRImage.Width Or _
                           e.Y >= picImage.Height - cMarginMove And sizePicImg.Height > LRImage.Height Then
                            If e.Y <= cMarginMove And ULImage.Y > 0 And e.X <= cMarginMove And ULImage.X > 0 Then         ' Upper Left corner
                                MapMove(-cStepMapMove, -cStepMapMove)
                            ElseIf e.Y <= cMarginMove And ULImage.Y > 0 And e.X >= picImage.Width - cMarginMove And sizePicImg.Width > LRImage.Width Then  ' Upper Right corner
                                MapMove(cStepMapMove, -cStepMapMove)
                            ElseIf e.Y >= picImage.Height - cMarginMove And sizePicImg.Height > LRImage.Height And e.X >= picImage.Width - cMarginMove And sizePicImg.Width > LRImage.Width Then  ' Lower Rt corner
                                MapMove(cStepMapMove, cStepMapMove)
                            ElseIf e.Y >= picImage.Height - cMarginMove And sizePicImg.Height > LRImage.Height And e.X <= cMarginMove And ULImage.X > 0 Then
                                MapMove(-cStepMapMove, cStepMapMove)                              ' Lower Left corner
                            ElseIf e.X <= cMarginMove And ULImage.X > 0 Then
                                MapMove(-cStepMapMove, 0)                    ' Left margin
                            ElseIf e.Y <= cMarginMove And ULImage.Y > 0 Then
                                MapMove(0, -cStepMapMove)                    ' Up margin
                            ElseIf e.X >= picImage.Width - cMarginMove And sizePicImg.Width > LRImage.Width Then
                                MapMove(cStepMapMove, 0)                    ' Right margin
                            ElseIf e.Y >= picImage.Height - cMarginMove And sizePicImg.Height > LRImage.Height Then
                                MapMove(0, cStepMapMove)                    ' Down margin
                            End If
                            ' After panning a non-web view, the MDI menus are refreshed and the
                            ' buffer redrawn. Exit Sub then keeps the click from also placing a
                            ' point.
                            frmMdi.SetMenuMdi(True)
                            DrawToBuffer(picImage)
                            Exit Sub
                        End If
            End Select

            '
            '    ToolSelected
            '
            If mView.ToolSelected = ToolType.Selection Then
                ' In selection mode, Shift starts a new selection rectangle at the click, and a
                ' plain click clears any selection.
                If mShift = True Then
                    mSelArea = New Rectangle(e.X, e.Y, 0, 0)
                    mSelAreaSpecified = True
                Else
                    mSelArea = New Rectangle(0, 0, 0, 0)
                    mSelAreaSpecified = False
                End If
            End If

            ' For georeferencing, cboPoint holds a 1-based point number, so 1 is subtracted to get
            ' the collection index. Non-numeric text makes CInt throw.
            If mView.ToolSelected = ToolType.NewGeorefPoint Then
                If cboPoint.Text <> "" Then
                    Dim IPnt As Integer
                    IPnt = CInt(cboPoint.Text) - 1
                    ' The stored georeference position is in unzoomed image pixels. Example:
                    ' PointCurImg X 800 at zoom 2 stores 400.
                    CType(mMap, XsdMap.mapType).gref.grefpntCollection(IPnt).x = CInt(PointCurImg.X / mZoomFact)
                    CType(mMap, XsdMap.mapType).gref.grefpntCollection(IPnt).y = CInt(PointCurImg.Y / mZoomFact)
                    lblXYcoord.Text = CType(mMap, XsdMap.mapType).gref.grefpntCollection(IPnt).x.ToString & " x " & _
                                     CType(mMap, XsdMap.mapType).gref.grefpntCollection(IPnt).y.ToString
                    '
                    '    Go to Pointer Tool Mode automatically
                    '
                    mnuToolSelect()
                End If
            End If

            '
            '    NewMapIcon and NewMapComment
            '
            If mVisualization = eVisType.CalibrateNewMap Or mVisualization = eVisType.CalibrateMap Then Exit Sub
            ' Calibration modes exited on the previous line, so from here the map has a
            ' projection. The control-relative click is turned into projected meters by
            ' LPixToDist, then inverse-projected with the map datum into geographic radians for
            ' the GPX, toponym and measuring tools.
            PntCart = New FunctionsCoord.CartMeters(LPixToDist(mCurrentMouse).X, _
                                                    LPixToDist(mCurrentMouse).Y, _
                                                    0)
            PntGeo = PntCart.ProjectionInverse(mMapDatum, CType(mMap, XsdMap.mapType).proj)
            ' A new icon is placed at the click in map meters. Vector bounds are recomputed, the
            ' map is flagged as modified, and the view is redrawn.
            If mView.ToolSelected = ToolType.NewMapIcon Then
                Dim NewIcon As New XsdMap.iconType
                NewIcon.x = CDec(PntCart.X)
                NewIcon.y = CDec(PntCart.Y)
                NewIcon.visible = True
                CType(mMap, XsdMap.mapType).vect.iconCollection.Add(NewIcon)
                FunctionsVect.SetVectBounds(mMap)
                mFlModMap = True
                DrawToBuffer(picImage)

                ' mAnnotationsCurrent is replaced by a single entry pointing at the icon just
                ' appended, which is the last index of iconCollection. The unused index slots are
                ' set to -1.
                ReDim mAnnotationsCurrent(0)
                mAnnotationsCurrent(0).type = AnnotationType.icon
                mAnnotationsCurrent(0).indexF = -1
                mAnnotationsCurrent(0).index1 = CType(mMap, XsdMap.mapType).vect.iconCollection.Count - 1
                mAnnotationsCurrent(0).index2 = -1
                mAnnotationsCurrent(0).index3 = -1
                mAnnotationsCurrent(0).index4 = -1
                '
                '    Open modify form
                '
                Dim cmnObjModifySubItem As New ToolStripMenuItem
                ' The modify handler is called directly with a menu item whose Tag is 0, the index
                ' of the only entry in mAnnotationsCurrent.
                cmnObjModifySubItem.Tag = 0
                cmnObjModifySubItem_Click(cmnObjModifySubItem, New System.EventArgs())

            End If
            ' A new comment follows the same sequence as the icon: add, update bounds, flag,
            ' redraw, point mAnnotationsCurrent at the new comment, then open the modify form. Its
            ' text starts as the NewMapComment resource.
            If mView.ToolSelected = ToolType.NewMapComment Then
                Dim NewComment As New XsdMap.commentType
                NewComment.desc = My.Resources.Messages.NewMapComment
                NewComment.x = CDec(PntCart.X)
                NewComment.y = CDec(PntCart.Y)
                NewComment.visible = True
                CType(mMap, XsdMap.mapType).vect.commentCollection.Add(NewComment)
                FunctionsVect.SetVectBounds(mMap)
                mFlModMap = True
                DrawToBuffer(picImage)

                ReDim mAnnotationsCurrent(0)
                mAnnotationsCurrent(0).type = AnnotationType.comment
                mAnnotationsCurrent(0).indexF = -1
                mAnnotationsCurrent(0).index1 = CType(mMap, XsdMap.mapType).vect.commentCollection.Count - 1
                mAnnotationsCurrent(0).index2 = -1
                mAnnotationsCurrent(0).index3 = -1
                mAnnotationsCurrent(0).index4 = -1
                '
                '    Open modify form
                '
                Dim cmnObjModifySubItem As New ToolStripMenuItem
                cmnObjModifySubItem.Tag = 0
                cmnObjModifySubItem_Click(cmnObjModifySubItem, New System.EventArgs())

            End If

            '
            '    New Point, Multipoint, Polyline, Polygon
            '
            If mView.ToolSelected = ToolType.NewPoint Or mView.ToolSelected = ToolType.NewMultipoint Or _
               mView.ToolSelected = ToolType.NewPolyline Or mView.ToolSelected = ToolType.NewPolygon Or _
               mView.ToolSelected = ToolType.NewPie Then
                '
                '  insert a New theme if there is no theme in the map
                '
                If CType(mMap, XsdMap.mapType).vect.themeCollection.Count = 0 Then
                    ' Shapes must belong to a theme. When the map has none, a visible, selected
                    ' theme named "1" is created.
                    Dim NewTheme As New XsdMap.themeType
                    NewTheme.desc = "1"
                    NewTheme.selected = True
                    NewTheme.labelvis = True
                    NewTheme.shapevis = True
                    CType(mMap, XsdMap.mapType).vect.themeCollection.Add(NewTheme)
                End If

                Dim ThmNum As New FunctionsVect.SelectedTheme
                ' If no theme is selected (iThm = -1), theme 0 is marked selected and the
                ' selection is read again, so ThmNum.iThm points at a real theme below.
                ThmNum = FunctionsVect.GetSelectedThemeNum(mMap)
                If ThmNum.iThm = -1 Then CType(mMap, XsdMap.mapType).vect.themeCollection.Item(0).selected = True
                ThmNum = FunctionsVect.GetSelectedThemeNum(mMap)

                '
                '   New point
                '
                If mView.ToolSelected = ToolType.NewPoint Then
                    Dim NewPoint As New XsdMap.pointType
                    NewPoint.x = CDec(PntCart.X)
                    NewPoint.y = CDec(PntCart.Y)
                    CType(mMap, XsdMap.mapType).vect.themeCollection.Item(ThmNum.iThm).pointsCollection.Add(NewPoint)
                    FunctionsVect.SetVectBounds(mMap)
                    mFlModMap = True

                End If
                '
                '   New multipoint
                '
                If mView.ToolSelected = ToolType.NewMultipoint Then
                    ' A new selected multipoint is created when the theme has none or none is
                    ' selected. The click is then added to whichever multipoint
                    ' GetSelectedMultipointNum reports.
                    Dim NewMultipoint As New XsdMap.multiPointType
                    Dim NewPoint As New XsdMap.pntType()
                    Dim MpntNum As FunctionsVect.SelectedMultipoint

                    If CType(mMap, XsdMap.mapType).vect.themeCollection.Item(ThmNum.iThm).multiPointsCollection.Count = 0 Or _
                       FunctionsVect.GetSelectedMultipointNum(mMap).iMpnt = -1 Then
                        NewMultipoint.selected = True
                        CType(mMap, XsdMap.mapType).vect.themeCollection.Item(ThmNum.iThm).multiPointsCollection.Add(NewMultipoint)
                    End If
                    MpntNum = FunctionsVect.GetSelectedMultipointNum(mMap)

                    NewPoint = New XsdMap.pntType
                    NewPoint.x = CDec(PntCart.X)
                    NewPoint.y = CDec(PntCart.Y)
                    ' When a point of the multipoint is selected, the new point is inserted at
                    ' that point's index. Otherwise it is appended at the end.
                    If MpntNum.iPnt > -1 Then
                        CType(mMap, XsdMap.mapType).vect.themeCollection.Item(MpntNum.iThm).multiPointsCollection.Item(MpntNum.iMpnt).pointsCollection.Insert(MpntNum.iPnt, NewPoint)
                    Else
                        CType(mMap, XsdMap.mapType).vect.themeCollection.Item(MpntNum.iThm).multiPointsCollection.Item(MpntNum.iMpnt).pointsCollection.Add(NewPoint)
                    End If
                    FunctionsVect.SetVectBounds(mMap)
                    mFlModMap = True
                End If

                '
                '   New polyline
                '
                If mView.ToolSelected = ToolType.NewPolyline Then
                    ' A new polyline starts with one empty part, so the append branch always finds
                    ' a part to add to.
                    Dim NewPolyLine As New XsdMap.polyLineType
                    Dim NewPart As New XsdMap.partType
                    Dim NewPoint As New XsdMap.pntType

                    Dim PlnNum As FunctionsVect.SelectedPolyline
                    If CType(mMap, XsdMap.mapType).vect.themeCollection.Item(ThmNum.iThm).polyLinesCollection.Count = 0 Or _
                       FunctionsVect.GetSelectedPolylineNum(mMap).iPol = -1 Then
                        NewPolyLine.partsCollection.Add(NewPart)
                        NewPolyLine.selected = True
                        CType(mMap, XsdMap.mapType).vect.themeCollection.Item(ThmNum.iThm).polyLinesCollection.Add(NewPolyLine)
                    End If
                    PlnNum = FunctionsVect.GetSelectedPolylineNum(mMap)

                    NewPoint = New XsdMap.pntType
                    NewPoint.x = CDec(PntCart.X)
                    NewPoint.y = CDec(PntCart.Y)
                    ' The point is inserted only when both a part and a point are selected.
                    ' Otherwise it is appended to the last part of the selected polyline.
                    If PlnNum.iPrt > -1 And PlnNum.iPnt > -1 Then
                        CType(mMap, XsdMap.mapType).vect.themeCollection.Item(PlnNum.iThm).polyLinesCollection(PlnNum.iPol).partsCollection(PlnNum.iPrt).pointsCollection.Insert(PlnNum.iPnt, NewPoint)
                    Else
                        Dim IPrt As Integer
                        IPrt = CType(mMap, XsdMap.mapType).vect.themeCollection.Item(PlnNum.iThm).polyLinesCollection.Item(PlnNum.iPol).partsCollection.Count - 1
                        CType(mMap, XsdMap.mapType).vect.themeCollection.Item(PlnNum.iThm).polyLinesCollection(PlnNum.iPol).partsCollection.Item(IPrt).Add(NewPoint)
                    End If
                    FunctionsVect.SetVectBounds(mMap)
                    mFlModMap = True
                End If

                '
                '   New polygon
                '
                If mView.ToolSelected = ToolType.NewPolygon Then
                    ' A new polygon also starts with one empty part. Polygon parts are kept
                    ' closed, with the last point equal to the first, and every branch below
                    ' preserves that.
                    Dim NewPolygon As New XsdMap.polygonType
                    Dim NewPart As New XsdMap.partType
                    Dim NewPoint As New XsdMap.pntType

                    Dim PlgNum As FunctionsVect.SelectedPolygon
                    If CType(mMap, XsdMap.mapType).vect.themeCollection.Item(ThmNum.iThm).polygonsCollection.Count = 0 Or _
                       FunctionsVect.GetSelectedPolygonNum(mMap).iPol = -1 Then
                        NewPolygon.partsCollection.Add(NewPart)
                        NewPolygon.selected = True
                        CType(mMap, XsdMap.mapType).vect.themeCollection.Item(ThmNum.iThm).polygonsCollection.Add(NewPolygon)
                    End If
                    PlgNum = FunctionsVect.GetSelectedPolygonNum(mMap)

                    NewPoint = New XsdMap.pntType
                    NewPoint.x = CDec(PntCart.X)
                    NewPoint.y = CDec(PntCart.Y)
                    ' Inserting at index 0 makes the new point the ring's first vertex. The
                    ' closing last point is then overwritten with the same coordinates to keep the
                    ' ring closed.
                    If PlgNum.iPrt > -1 And PlgNum.iPnt > -1 Then
                        CType(mMap, XsdMap.mapType).vect.themeCollection.Item(PlgNum.iThm).polygonsCollection(PlgNum.iPol).partsCollection(PlgNum.iPrt).pointsCollection.Insert(PlgNum.iPnt, NewPoint)
                        '
                        '    In polygons the last point is closing en the polygon
                        '
                        If PlgNum.iPnt = 0 Then
                            Dim LastPnt As Integer
                            LastPnt = CType(mMap, XsdMap.mapType).vect.themeCollection.Item(PlgNum.iThm).polygonsCollection(PlgNum.iPol).partsCollection(PlgNum.iPrt).pointsCollection.Count - 1
                            CType(mMap, XsdMap.mapType).vect.themeCollection.Item(PlgNum.iThm).polygonsCollection(PlgNum.iPol).partsCollection(PlgNum.iPrt).pointsCollection.Item(LastPnt).x = NewPoint.x
                            CType(mMap, XsdMap.mapType).vect.themeCollection.Item(PlgNum.iThm).polygonsCollection(PlgNum.iPol).partsCollection(PlgNum.iPrt).pointsCollection.Item(LastPnt).y = NewPoint.y
                        End If
                    Else
                        ' When appending, the last part is used. An empty part receives the click
                        ' as its first point. Otherwise the closing point is overwritten with the
                        ' click.
                        Dim IPrt As Integer
                        IPrt = CType(mMap, XsdMap.mapType).vect.themeCollection.Item(PlgNum.iThm).polygonsCollection.Item(PlgNum.iPol).partsCollection.Count - 1
                        If CType(mMap, XsdMap.mapType).vect.themeCollection.Item(PlgNum.iThm).polygonsCollection(PlgNum.iPol).partsCollection(IPrt).pointsCollection.Count = 0 Then
                            CType(mMap, XsdMap.mapType).vect.themeCollection.Item(PlgNum.iThm).polygonsCollection(PlgNum.iPol).partsCollection.Item(IPrt).Add(NewPoint)
                        Else
                            Dim IPnt As Integer
                            IPnt = CType(mMap, XsdMap.mapType).vect.themeCollection.Item(PlgNum.iThm).polygonsCollection(PlgNum.iPol).partsCollection(IPrt).pointsCollection.Count - 1
                            CType(mMap, XsdMap.mapType).vect.themeCollection.Item(PlgNum.iThm).polygonsCollection(PlgNum.iPol).partsCollection(IPrt).pointsCollection.Item(IPnt).x = NewPoint.x
                            CType(mMap, XsdMap.mapType).vect.themeCollection.Item(PlgNum.iThm).polygonsCollection(PlgNum.iPol).partsCollection(IPrt).pointsCollection.Item(IPnt).y = NewPoint.y
                        End If
                        ' A copy of the first vertex is then appended to re-close the ring.
                        ' Example: part [A,B,A] and click C gives [A,B,C] and then [A,B,C,A]. A
                        ' first click C on an empty part gives [C,C].
                        NewPoint = New XsdMap.pntType
                        NewPoint.x = CType(mMap, XsdMap.mapType).vect.themeCollection.Item(PlgNum.iThm).polygonsCollection.Item(PlgNum.iPol).partsCollection.Item(IPrt).pointsCollection.Item(0).x
                        NewPoint.y = CType(mMap, XsdMap.mapType).vect.themeCollection.Item(PlgNum.iThm).polygonsCollection.Item(PlgNum.iPol).partsCollection.Item(IPrt).pointsCollection.Item(0).y
                        CType(mMap, XsdMap.mapType).vect.themeCollection.Item(PlgNum.iThm).polygonsCollection(PlgNum.iPol).partsCollection(IPrt).Add(NewPoint)
                    End If
                    FunctionsVect.SetVectBounds(mMap)
                    mFlModMap = True
                End If

                '
                '  New Pie
                '
                If mView.ToolSelected = ToolType.NewPie Then
                    ' A pie is centred on the click. Its angles come from the preferences in
                    ' degrees and are stored in radians. Radius, circle count and part count are
                    ' copied unchanged.
                    Dim NewPie As New XsdMap.pieType
                    NewPie.point.x = CDec(PntCart.X)
                    NewPie.point.y = CDec(PntCart.Y)
                    NewPie.startAngle = Functions.DegToRad(gPreferences.vectorial.pie.startAngleDeg)
                    NewPie.totAngle = Functions.DegToRad(gPreferences.vectorial.pie.totAngleDeg)
                    NewPie.ray = gPreferences.vectorial.pie.ray
                    NewPie.circles = gPreferences.vectorial.pie.circles
                    NewPie.parts = gPreferences.vectorial.pie.parts
                    CType(mMap, XsdMap.mapType).vect.themeCollection.Item(ThmNum.iThm).piesCollection.Add(NewPie)
                    FunctionsVect.SetVectBounds(mMap)
                    mFlModMap = True
                    '
                    '    Open modify form
                    '
                    DrawToBuffer(picImage)


                    ' For pies, index1 is the theme and index2 is the pie's position in that
                    ' theme's piesCollection. This differs from icons and comments, which use only
                    ' index1.
                    ReDim mAnnotationsCurrent(0)
                    mAnnotationsCurrent(0).type = AnnotationType.pie
                    mAnnotationsCurrent(0).indexF = -1
                    mAnnotationsCurrent(0).index1 = ThmNum.iThm
                    mAnnotationsCurrent(0).index2 = CType(mMap, XsdMap.mapType).vect.themeCollection.Item(ThmNum.iThm).piesCollection.Count - 1
                    mAnnotationsCurrent(0).index3 = -1
                    mAnnotationsCurrent(0).index4 = -1

                    Dim cmnObjModifySubItem As New ToolStripMenuItem
                    cmnObjModifySubItem.Tag = 0
                    cmnObjModifySubItem_Click(cmnObjModifySubItem, New System.EventArgs())


                End If

            End If

            '
            '    New Toponym, Waypoint, Route and Track
            '
            If mView.ToolSelected = ToolType.NewToponym Then
                ' Each geographic tool acts only when the inverse projection produced a point. The
                ' point is converted from the map datum to the GPX datum before being stored.
                If Not IsNothing(PntGeo) Then
                    Dim PntGeoGpx As FunctionsCoord.GeoCoordRad
                    PntGeoGpx = Functions.ConvDatum(PntGeo, mMapDatum, gGpxDatum)
                    ' When no toponym file is loaded, an unnamed in-memory file is created,
                    ' flagged as modified, and made current so the new toponym has somewhere to
                    ' go.
                    If IsNothing(gToponyms.toponymFileCollection) OrElse gToponyms.toponymFileCollection.Count = 0 Then
                        gToponyms.toponymFileCollection.Add()
                        gToponyms.toponymFileCollection(0).toponyms = New XsdToponyms.toponyms
                        gToponyms.toponymFileCollection(0).fileNameTop = ""
                        gToponyms.toponymFileCollection(0).flModTop = True
                        gToponyms.currentTop = 0
                    End If
                    Dim NewToponym As New XsdToponyms.toponymType
                    ' Latitude and longitude are stored in degrees as Decimal. The name is the
                    ' next toponym number in the current file.
                    NewToponym.lat = CDec(Functions.RadToDeg(PntGeoGpx.Latitude))
                    NewToponym.lon = CDec(Functions.RadToDeg(PntGeoGpx.Longitude))
                    NewToponym.name = FunctionsTop.GetNewToponymNum(gToponyms.toponymFileCollection(gToponyms.currentTop).toponyms).ToString
                    Dim Elevation As Short = FunctionsEle.GetElevation(PntGeoGpx, gDirDem, gPreferences.demAv.interpolation)
                    ' Elevation is read from the DEM folder using the interpolation preference. It
                    ' is stored only when the returned value is not -32768; otherwise ele stays
                    ' unset.
                    If Elevation <> -32768 Then NewToponym.ele = CDec(Elevation)
                    CType(gToponyms.toponymFileCollection(gToponyms.currentTop).toponyms, XsdToponyms.toponymsType).toponymCollection.Add(NewToponym)
                    gToponyms.toponymFileCollection(gToponyms.currentTop).flModTop = True
                    ' The undo snapshot is taken after the change, then the toponym status bar is
                    ' refreshed.
                    FunctionsGpx.UndoRedoMemoAction()
                    frmMdi.StatusBarToponyms()
                End If
            End If

            If mView.ToolSelected = ToolType.NewWaypoint Then
                If Not IsNothing(PntGeo) Then
                    Dim PntGeoGpx As FunctionsCoord.GeoCoordRad
                    PntGeoGpx = Functions.ConvDatum(PntGeo, mMapDatum, gGpxDatum)
                    ' As with toponyms, an unnamed GPX file is created when none is loaded and
                    ' made current.
                    If IsNothing(gGpxs.gpxFileCollection) OrElse gGpxs.gpxFileCollection.Count = 0 Then
                        gGpxs.gpxFileCollection.Add()
                        gGpxs.gpxFileCollection(0).gpxs = New XsdGpx.gpx
                        gGpxs.gpxFileCollection(0).fileNameGpx = ""
                        gGpxs.gpxFileCollection(0).flModGpx = True
                        gGpxs.currentGpx = 0
                    End If
                    Dim NewWaypoint As New XsdGpx.wptType
                    NewWaypoint.lat = CDec(Functions.RadToDeg(PntGeoGpx.Latitude))
                    NewWaypoint.lon = CDec(Functions.RadToDeg(PntGeoGpx.Longitude))
                    NewWaypoint.name = Cartography.FunctionsGpx.GetNewWaypointNum(gGpxs.gpxFileCollection(gGpxs.currentGpx).gpxs).ToString
                    Dim Elevation As Short = FunctionsEle.GetElevation(PntGeoGpx, gDirDem, gPreferences.demAv.interpolation)
                    If Elevation <> -32768 Then NewWaypoint.ele = CDec(Elevation)
                    CType(gGpxs.gpxFileCollection(gGpxs.currentGpx).gpxs, XsdGpx.gpxType).wptCollection.Add(NewWaypoint)
                    ' GPX bounds are recomputed after every added waypoint, route point or track
                    ' point, before the file is flagged and the undo snapshot taken.
                    Cartography.FunctionsGpx.SetGpxBounds(gGpxs.gpxFileCollection(gGpxs.currentGpx).gpxs)
                    gGpxs.gpxFileCollection(gGpxs.currentGpx).flModGpx = True
                    FunctionsGpx.UndoRedoMemoAction()
                    frmMdi.StatusBarGpx()
                End If
            End If

            If mView.ToolSelected = ToolType.NewRoute Then
                If Not IsNothing(PntGeo) Then
                    Dim PntGeoGpx As FunctionsCoord.GeoCoordRad
                    PntGeoGpx = Functions.ConvDatum(PntGeo, mMapDatum, gGpxDatum)
                    If IsNothing(gGpxs.gpxFileCollection) OrElse gGpxs.gpxFileCollection.Count = 0 Then
                        gGpxs.gpxFileCollection.Add()
                        gGpxs.gpxFileCollection(0).gpxs = New XsdGpx.gpx
                        gGpxs.gpxFileCollection(0).fileNameGpx = ""
                        gGpxs.gpxFileCollection(0).flModGpx = True
                        gGpxs.currentGpx = 0
                    End If

                    ' A new route is created and marked selected through its OkMap extension
                    ' options when the file has no routes or none is selected. Route points are
                    ' named like waypoints.
                    If CType(gGpxs.gpxFileCollection(gGpxs.currentGpx).gpxs, XsdGpx.gpxType).rteCollection.Count = 0 Or _
                       Cartography.FunctionsGpx.GetSelectedRouteNum(gGpxs.gpxFileCollection(gGpxs.currentGpx).gpxs).iRte = -1 Then
                        Dim NewRoute As New XsdGpx.rteType
                        NewRoute.name = Cartography.FunctionsGpx.GetNewRouteNum(gGpxs.gpxFileCollection(gGpxs.currentGpx).gpxs).ToString
                        CType(NewRoute.extensions.rteoptions, XsdGpxOkmap.rteoptionsType).selected = True
                        CType(gGpxs.gpxFileCollection(gGpxs.currentGpx).gpxs, XsdGpx.gpxType).rteCollection.Add(NewRoute)
                    End If
                    Dim SelRoute As Cartography.FunctionsGpx.SelectedRoute = Cartography.FunctionsGpx.GetSelectedRouteNum(gGpxs.gpxFileCollection(gGpxs.currentGpx).gpxs)
                    Dim NewWaypoint As New XsdGpx.wptType
                    NewWaypoint.lat = CDec(Functions.RadToDeg(PntGeoGpx.Latitude))
                    NewWaypoint.lon = CDec(Functions.RadToDeg(PntGeoGpx.Longitude))
                    NewWaypoint.name = Cartography.FunctionsGpx.GetNewWaypointNum(gGpxs.gpxFileCollection(gGpxs.currentGpx).gpxs).ToString
                    Dim Elevation As Short = FunctionsEle.GetElevation(PntGeoGpx, gDirDem, gPreferences.demAv.interpolation)
                    If Elevation <> -32768 Then NewWaypoint.ele = CDec(Elevation)
                    ' With a selected route point, the new point is inserted at its index.
                    ' Otherwise it is appended to the end of the route.
                    If SelRoute.iWpt > -1 Then
                        CType(gGpxs.gpxFileCollection(gGpxs.currentGpx).gpxs, XsdGpx.gpxType).rteCollection(SelRoute.iRte).rteptCollection.Insert(SelRoute.iWpt, NewWaypoint)
                    Else
                        CType(gGpxs.gpxFileCollection(gGpxs.currentGpx).gpxs, XsdGpx.gpxType).rteCollection(SelRoute.iRte).rteptCollection.Add(NewWaypoint)
                    End If
                    Cartography.FunctionsGpx.SetGpxBounds(gGpxs.gpxFileCollection(gGpxs.currentGpx).gpxs)
                    gGpxs.gpxFileCollection(gGpxs.currentGpx).flModGpx = True
                    FunctionsGpx.UndoRedoMemoAction()
                    frmMdi.StatusBarGpx()
                End If
            End If

            If mView.ToolSelected = ToolType.NewTrack Then
                If Not IsNothing(PntGeo) Then
                    Dim PntGeoGpx As FunctionsCoord.GeoCoordRad
                    PntGeoGpx = Functions.ConvDatum(PntGeo, mMapDatum, gGpxDatum)
                    If IsNothing(gGpxs.gpxFileCollection) OrElse gGpxs.gpxFileCollection.Count = 0 Then
                        gGpxs.gpxFileCollection.Add()
                        gGpxs.gpxFileCollection(0).gpxs = New XsdGpx.gpx
                        gGpxs.gpxFileCollection(0).fileNameGpx = ""
                        gGpxs.gpxFileCollection(0).flModGpx = True
                        gGpxs.currentGpx = 0
                    End If

                    ' A track is created and selected when none exists or none is selected. A
                    ' track with no segments gets one, and SelTrack.iSeg is set to 0 locally for
                    ' it.
                    If CType(gGpxs.gpxFileCollection(gGpxs.currentGpx).gpxs, XsdGpx.gpxType).trkCollection.Count = 0 Or _
                       Cartography.FunctionsGpx.GetSelectedTrackNum(gGpxs.gpxFileCollection(gGpxs.currentGpx).gpxs).iTrk = -1 Then
                        Dim NewTrack As New XsdGpx.trkType
                        NewTrack.name = Cartography.FunctionsGpx.GetNewTrackNum(gGpxs.gpxFileCollection(gGpxs.currentGpx).gpxs).ToString
                        CType(NewTrack.extensions.trkoptions, XsdGpxOkmap.trkoptionsType).selected = True
                        CType(gGpxs.gpxFileCollection(gGpxs.currentGpx).gpxs, XsdGpx.gpxType).trkCollection.Add(NewTrack)
                    End If
                    Dim SelTrack As Cartography.FunctionsGpx.SelectedTrack = Cartography.FunctionsGpx.GetSelectedTrackNum(gGpxs.gpxFileCollection(gGpxs.currentGpx).gpxs)

                    If CType(gGpxs.gpxFileCollection(gGpxs.currentGpx).gpxs, XsdGpx.gpxType).trkCollection(SelTrack.iTrk).trksegCollection.Count = 0 Then
                        Dim NewTrackseg As New XsdGpx.trksegType
                        CType(gGpxs.gpxFileCollection(gGpxs.currentGpx).gpxs, XsdGpx.gpxType).trkCollection(SelTrack.iTrk).trksegCollection.Add(NewTrackseg)
                        SelTrack.iSeg = 0
                    End If

                    Dim NewWaypoint As New XsdGpx.wptType
                    NewWaypoint.lat = CDec(Functions.RadToDeg(PntGeoGpx.Latitude))
                    NewWaypoint.lon = CDec(Functions.RadToDeg(PntGeoGpx.Longitude))
                    Dim Elevation As Short = FunctionsEle.GetElevation(PntGeoGpx, gDirDem, gPreferences.demAv.interpolation)
                    If Elevation <> -32768 Then NewWaypoint.ele = CDec(Elevation)

                    ' Track points carry no name. They are inserted at the selected segment and
                    ' point, or else appended to the track's last segment.
                    If SelTrack.iSeg > -1 And SelTrack.iPnt > -1 Then
                        CType(gGpxs.gpxFileCollection(gGpxs.currentGpx).gpxs, XsdGpx.gpxType).trkCollection(SelTrack.iTrk).trksegCollection(SelTrack.iSeg).trkptCollection.Insert(SelTrack.iPnt, NewWaypoint)
                    Else
                        Dim ISeg As Integer = CType(gGpxs.gpxFileCollection(gGpxs.currentGpx).gpxs, XsdGpx.gpxType).trkCollection(SelTrack.iTrk).trksegCollection.Count - 1
                        CType(gGpxs.gpxFileCollection(gGpxs.currentGpx).gpxs, XsdGpx.gpxType).trkCollection(SelTrack.iTrk).trksegCollection(ISeg).trkptCollection.Add(NewWaypoint)
                    End If
                    Cartography.FunctionsGpx.SetGpxBounds(gGpxs.gpxFileCollection(gGpxs.currentGpx).gpxs)
                    gGpxs.gpxFileCollection(gGpxs.currentGpx).flModGpx = True
                    FunctionsGpx.UndoRedoMemoAction()
                    frmMdi.StatusBarGpx()
                End If
            End If

            '
            '    Distance
            '
            If mView.ToolSelected = ToolType.Distance Then
                ' Each click appends a geographic point to mDistPoints. From the second point on,
                ' the great-circle distance from the previous point, on the map datum, is added to
                ' the running total. Example: three clicks give d(p0,p1) + d(p1,p2).
                ' mDistancePartial is reset on every click.
                If Not IsNothing(PntGeo) Then
                    Dim NewPnt As Integer
                    If IsNothing(mDistPoints) Then
                        NewPnt = 0
                        ReDim mDistPoints(0)
                    Else
                        NewPnt = UBound(mDistPoints) + 1
                        ReDim Preserve mDistPoints(NewPnt)
                    End If
                    mDistPoints(NewPnt) = PntGeo
                    mDistancePartial = 0
                    If NewPnt >= 1 Then mDistanceTotal += Functions.OrthodromicDistance(mDistPoints(NewPnt - 1), mDistPoints(NewPnt), mMapDatum)
                End If
            End If

            '
            '    Area
            '
            If mView.ToolSelected = ToolType.Area Then
                If Not IsNothing(PntGeo) Then
                    Dim NewPnt As Integer
                    ' The first area click creates a two-element closed ring: the click twice in
                    ' degrees-radians and the origin twice in local meters.
                    If IsNothing(mAreaPoints) Then
                        NewPnt = 1
                        ReDim mAreaPoints(1)
                        ReDim mAreaMeters(1)
                        mAreaPoints(0) = PntGeo
                        mAreaPoints(1) = PntGeo
                        mAreaMeters(0) = New FunctionsCoord.CartMeters(0, 0, 0)
                        mAreaMeters(1) = New FunctionsCoord.CartMeters(0, 0, 0)
                    Else
                        ' Each later click grows both arrays by one. The last slot copies the
                        ' first point to keep the ring closed, and the click overwrites the slot
                        ' that held the previous closing point. Example: A gives [A,A], B gives
                        ' [A,B,A], C gives [A,B,C,A].
                        NewPnt = UBound(mAreaPoints) + 1
                        ReDim Preserve mAreaPoints(NewPnt)
                        ReDim Preserve mAreaMeters(NewPnt)
                        ' Local meters place the first point at the origin. Every other point is
                        ' plotted from its distance and azimuth from the first point, as X =
                        ' d·cos(az) and Y = d·sin(az).
                        Dim Distance As Double = Functions.OrthodromicDistance(mAreaPoints(0), PntGeo, mMapDatum)
                        Dim Azimuth As Double = Functions.ComputeAzimuth(mAreaPoints(0), PntGeo, mMapDatum)
                        mAreaPoints(NewPnt) = mAreaPoints(0)
                        mAreaPoints(NewPnt - 1) = PntGeo
                        mAreaMeters(NewPnt) = mAreaMeters(0)
                        mAreaMeters(NewPnt - 1) = New FunctionsCoord.CartMeters(Distance * Math.Cos(Azimuth), Distance * Math.Sin(Azimuth), 0)
                        ' The area is recomputed only once NewPnt reaches 3, meaning three
                        ' distinct vertices plus the closing copy.
                        If NewPnt >= 3 Then mAreaTotal = Functions.PolygonArea(mAreaMeters)
                    End If
                End If
            End If

        Catch ex As Exception
            ' The exception is wrapped for FatalError, and the End statement that follows
            ' terminates the whole application.
            Dim Err As New ErrorMessage(ex)
            FatalError(Err)
            End
        End Try

    End Sub

#End Region

End Class
End Namespace
