Imports System.Drawing.Drawing2D
Imports Cartography.FunctionsCoord

' Members of frmMap that its pieces use and no file holds, written from their callers.
Partial Public Class frmMap
    Inherits WeifenLuo.WinFormsUI.Docking.DockContent

    ''' <summary>
    ''' A point of the distance line: the clicked or sampled location, its elevation and whether
    ''' the next stretch of line is in sight (frmMap.MouseDown.vb sets Visible on the stored entry).
    ''' </summary>
    Private Class DistPoint
        Public Point As GeoCoordRad
        Public Ele As Double
        Public Visible As VisibleType
    End Class

    ''' <summary>
    ''' A vertex of the measured area and its place on the plane centred on the first vertex.
    ''' </summary>
    Private Class AreaPoint
        Public Point As GeoCoordRad
        Public CartMeters As CartMeters
    End Class

    ''' <summary>
    ''' Moves the selected georeference point one pixel up, as its siblings in
    ''' frmMap.GeoRefPoints.vb move it down, left and right.
    ''' </summary>
    Private Sub cmdPointUp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdPointUp.Click
        Try
            ' cboPoint holds the 1-based number of the selected point. A map without a
            ' georeference, or an empty box, leaves every point where it is, but the Finally block
            ' still redraws.
            If Not IsNothing(mMap.gref) And cboPoint.Text <> "" Then
                ' Point 1 is element 0 of grefpntCollection. Text that CInt cannot convert raises
                ' an exception that ends in the Catch below.
                Dim lRcrd As Integer = CInt(cboPoint.Text) - 1
                ' Image rows grow downward, so subtracting 1 moves the point one pixel up: (120,
                ' 45) becomes (120, 44).
                mMap.gref.grefpntCollection(lRcrd).y = mMap.gref.grefpntCollection(lRcrd).y - 1
                ' The label shows the new position in the form "120 x 44".
                lblXYcoord.Text = mMap.gref.grefpntCollection(lRcrd).x.ToString & " x " & mMap.gref.grefpntCollection(lRcrd).y.ToString
            End If
        Catch ex As Exception
            ' FatalError reports the exception and End then stops the whole application. Every
            ' handler in these files treats an exception this way.
            App.FatalError(New WinForm.ErrorMessage(ex))
            End
        Finally
            ' Runs whether or not the point moved. Only the sixth layer flag is True, so the other
            ' layers are not redrawn.
            DrawLayers(picImage, False, False, False, False, False, True, False)
            Cursor = Cursors.Default
        End Try
    End Sub

    ''' <summary>
    ''' A waypoint waiting to be drawn: the waypoint, where it sits in the GPX files, its screen
    ''' point, marker bitmap and rectangle, and its cluster (-1 for none) with the cluster's counts.
    ''' </summary>
    Private Class DrawWaypoint
        Public wpt As Cartography.XsdGpx.wptType
        ''' <summary>
        ''' iFil and iWpt are the GPX file index and the waypoint index inside that file.
        ''' </summary>
        Public iFil As Integer
        Public iWpt As Integer
        Public pnt As Point
        Public bmp As Bitmap
        Public bmpRect As Rectangle
        ''' <summary>
        ''' Stays -1 until the waypoint is put in a cluster. The constructor does not set it, and it
        ''' leaves nWpt and nWptSel at 0.
        ''' </summary>
        Public cluster As Integer = -1
        Public nWpt As Integer
        Public nWptSel As Integer

        ''' <summary>
        ''' Fills only the first six members; the cluster members keep their defaults.
        ''' </summary>
        Public Sub New(ByVal lWpt As Cartography.XsdGpx.wptType, ByVal lIFil As Integer, ByVal lIWpt As Integer, ByVal lPnt As Point, ByVal lBmp As Bitmap, ByVal lBmpRect As Rectangle)
            wpt = lWpt : iFil = lIFil : iWpt = lIWpt : pnt = lPnt : bmp = lBmp : bmpRect = lBmpRect
        End Sub
    End Class

    ''' <summary>
    ''' A photo waiting to be drawn, with the same members as DrawWaypoint.
    ''' </summary>
    Private Class DrawPhoto
        Public pho As Cartography.XsdPhotos.photoType
        Public iFil As Integer
        Public iPho As Integer
        Public pnt As Point
        Public bmp As Bitmap
        Public bmpRect As Rectangle
        ''' <summary>
        ''' Same default as in DrawWaypoint: -1 means the photo belongs to no cluster.
        ''' </summary>
        Public cluster As Integer = -1
        Public nPho As Integer
        Public nPhoSel As Integer

        Public Sub New(ByVal lPho As Cartography.XsdPhotos.photoType, ByVal lIFil As Integer, ByVal lIPho As Integer, ByVal lPnt As Point, ByVal lBmp As Bitmap, ByVal lBmpRect As Rectangle)
            pho = lPho : iFil = lIFil : iPho = lIPho : pnt = lPnt : bmp = lBmp : bmpRect = lBmpRect
        End Sub
    End Class

    ''' <summary>
    ''' Map meters to a point of picImage: a vector map through its scale, shift and scroll, any
    ''' other map (raster, web) through its georeference, zoom and scroll.
    ''' </summary>
    Private Function LDistToPix(ByVal lPointDist As CartMeters) As Point
        ' A vector map keeps its own scroll in mVectMapScrollPix and scales through mScaleFact and
        ' mVectShift. Raster and web maps use the scroll of picImage, the zoom and the
        ' georeference held in mMap. LPixToDist tests the same condition, so both functions always
        ' take matching branches.
        If mVisualization = App.eVisType.VectorialMap Then
            Return Cartography.Functions.DistToPix(mScaleFact, mVectShift, mVectMapScrollPix, lPointDist)
        Else
            Return Cartography.Functions.DistToPix(mZoomFact, lPointDist, picImage.ScrollPosition, mMap)
        End If
    End Function

    ''' <summary>
    ''' A point of picImage to map meters, the inverse of LDistToPix.
    ''' </summary>
    Private Function LPixToDist(ByVal lPointPix As Point) As CartMeters
        ' Must branch exactly like LDistToPix, or a point converted to pixels and back would land
        ' elsewhere.
        If mVisualization = App.eVisType.VectorialMap Then
            Return Cartography.Functions.PixToDist(mScaleFact, mVectShift, mVectMapScrollPix, lPointPix)
        Else
            Return Cartography.Functions.PixToDist(mZoomFact, lPointPix, picImage.ScrollPosition, mMap)
        End If
    End Function

    ''' <summary>
    ''' Keeps a scroll position inside a map of lMapSizePix pixels: no less than 0 and no more than
    ''' the part of the map that does not fit in picImage.
    ''' </summary>
    Private Function MapScrollBounds(ByVal lScroll As Point, ByVal lMapSizePix As Size) As Point
        ' A map 3000 pixels wide in an 800-pixel picImage gives lMaxX 2200. A map narrower than
        ' the box gives 0, so its view stays at the left edge.
        Dim lMaxX As Integer = Math.Max(0, lMapSizePix.Width - picImage.Width)
        Dim lMaxY As Integer = Math.Max(0, lMapSizePix.Height - picImage.Height)
        ' Clamps each axis to the range 0..max. With lMaxX 2200, X -50 becomes 0 and X 2500
        ' becomes 2200.
        Return New Point(Math.Min(Math.Max(lScroll.X, 0), lMaxX), Math.Min(Math.Max(lScroll.Y, 0), lMaxY))
    End Function

    ''' <summary>
    ''' Sets the extent of the map in projected meters from its geographic bounds (corners and
    ''' middles of the sides): mVectMinMaxXY, mVectMapSize and mVectShift, the shift that puts the
    ''' north-west corner at pixel (0, 0).
    ''' </summary>
    Private Sub VectMapSize()
        Dim lBounds = mMap.metadata.bounds
        ' Three longitudes and three latitudes give nine sample points: corners, side middles and
        ' centre. A projected box is not always a rectangle, so a side's middle can lie beyond its
        ' corners.
        Dim lLons() As Double = {lBounds.minlon, (lBounds.minlon + lBounds.maxlon) / 2, lBounds.maxlon}
        Dim lLats() As Double = {lBounds.minlat, (lBounds.minlat + lBounds.maxlat) / 2, lBounds.maxlat}
        ' Starting at the opposite extremes lets the first projected point set all four limits.
        Dim lMinMax As New App.MinMaxXYType With {.minX = Double.MaxValue, .minY = Double.MaxValue, .maxX = Double.MinValue, .maxY = Double.MinValue}
        For Each lLon As Double In lLons
            For Each lLat As Double In lLats
                Dim lMeters As CartMeters = New GeoCoordRad(Cartography.Functions.DegToRad(lLon), Cartography.Functions.DegToRad(lLat), 0).ProjectionForward(mMapDatum, mMap.projectionPreset.projection)
                ' A position the projection cannot handle comes back as Nothing and is left out of
                ' the extent.
                If lMeters Is Nothing Then Continue For
                lMinMax.minX = Math.Min(lMinMax.minX, lMeters.X)
                lMinMax.maxX = Math.Max(lMinMax.maxX, lMeters.X)
                lMinMax.minY = Math.Min(lMinMax.minY, lMeters.Y)
                lMinMax.maxY = Math.Max(lMinMax.maxY, lMeters.Y)
            Next
        Next
        mVectMinMaxXY = lMinMax
        mVectMapSize = New CartMeters(lMinMax.maxX - lMinMax.minX, lMinMax.maxY - lMinMax.minY, 0)
        ' The X shift -minX moves the west edge to 0. The Y shift is maxY because screen rows grow
        ' southward. Example: X from 500000 to 520000 and Y from 4900000 to 4930000 give
        ' mVectMapSize 20000 x 30000 m and mVectShift (-500000, 4930000).
        mVectShift = New CartMeters(-lMinMax.minX, lMinMax.maxY, 0)
    End Sub

    ''' <summary>
    ''' Records an object drawn on the map, with the screen area where the pointer finds it.
    ''' </summary>
    Private Sub AddAnnotation(ByVal lType As AnnotationType, ByVal lIndexF As Integer, ByVal lIndex1 As Integer, ByVal lIndex2 As Integer,
                              ByVal lIndex3 As Integer, ByVal lIndex4 As Integer, ByVal lName As String, ByVal lTooltip As String,
                              ByVal lFileOrLink As String, ByVal lClosed As Boolean, ByVal lArea As GraphicsPath, ByVal lCluster As String,
                              ByVal lNumObj As Integer, ByVal lNumObjSel As Integer)
        ' The list is created on the first recorded object.
        If mAnnotations Is Nothing Then mAnnotations = New List(Of Annotation)
        ' Once cMaxAnnotations objects are recorded, later ones are dropped without notice, so the
        ' pointer cannot find objects drawn after the limit.
        If mAnnotations.Count >= cMaxAnnotations Then Exit Sub
        ' Appended in drawing order; GetAnnotationsCurrent relies on this order when it scans from
        ' the end for the topmost object.
        mAnnotations.Add(New Annotation With {.type = lType, .indexF = lIndexF, .index1 = lIndex1, .index2 = lIndex2, .index3 = lIndex3,
                                              .index4 = lIndex4, .name = lName, .tooltip = lTooltip, .fileOrLink = lFileOrLink,
                                              .closed = lClosed, .area = lArea, .cluster = lCluster, .numObj = lNumObj, .numObjSel = lNumObjSel})
    End Sub

    ''' <summary>
    ''' Forgets the recorded objects of one type, before that layer is drawn again.
    ''' </summary>
    Private Sub DeleteAnnotations(ByVal lType As AnnotationType)
        If mAnnotations Is Nothing Then Exit Sub
        ' Removes every entry of this type and keeps the others in their order.
        mAnnotations.RemoveAll(Function(a) a.type = lType)
    End Sub

    ''' <summary>
    ''' The recorded objects under a point of picImage, the last drawn (topmost) first, at most
    ''' lMax of them. A closed area is hit inside; any other along its outline.
    ''' </summary>
    Private Function GetAnnotationsCurrent(ByVal lX As Integer, ByVal lY As Integer, ByVal lMax As Integer) As List(Of Annotation)
        Dim lFound As New List(Of Annotation)
        If mAnnotations Is Nothing Then Return lFound
        ' The pen width cPenWidthMouse sets the band around an open outline that counts as a hit.
        ' A line can then be picked without pointing at its exact pixels.
        Using lPen As New Pen(Color.Black, cPenWidthMouse)
            For i As Integer = mAnnotations.Count - 1 To 0 Step -1
                ' With lMax 0 or less the loop stops at once and the list comes back empty.
                If lFound.Count >= lMax Then Exit For
                Dim lArea As GraphicsPath = mAnnotations(i).area
                ' Objects recorded without a shape can never be hit.
                If lArea Is Nothing OrElse lArea.PointCount = 0 Then Continue For
                ' Closed shapes are hit anywhere inside; open ones only within the pen band around
                ' their outline.
                If If(mAnnotations(i).closed, lArea.IsVisible(lX, lY), lArea.IsOutlineVisible(lX, lY, lPen)) Then lFound.Add(mAnnotations(i))
            Next
        End Using
        Return lFound
    End Function

    ''' <summary>
    ''' Moves the view by lDx, lDy pixels of picImage: a web map moves its centre, a vector or
    ''' raster map its scroll position, kept inside the map. Callers redraw.
    ''' </summary>
    Private Sub MapMove(ByVal lDx As Integer, ByVal lDy As Integer)
        Select Case mVisualization
            Case App.eVisType.WebMap
                ' mWebMapClon and mWebMapClat hold degrees, as CenterMap fills them through
                ' RadToDeg, so the scale factors turn pixels into degrees.
                mWebMapClon += lDx * mWebMapScaleFactX
                ' Screen rows grow downward while latitude grows northward, so a positive lDy
                ' moves the centre south.
                mWebMapClat -= lDy * mWebMapScaleFactY
            Case App.eVisType.VectorialMap
                ' The vector scroll is clamped against the vector map's size in pixels.
                mVectMapScrollPix = MapScrollBounds(New Point(mVectMapScrollPix.X + lDx, mVectMapScrollPix.Y + lDy), mVectMapSizePix)
            Case Else
                ' Raster maps scroll picImage itself, clamped against mRastMapSizePix.
                picImage.ScrollPosition = MapScrollBounds(New Point(picImage.ScrollPosition.X + lDx, picImage.ScrollPosition.Y + lDy), mRastMapSizePix)
        End Select
    End Sub

    ''' <summary>
    ''' Brings a place to the middle of the view; lFromGpxDatum tells that it is in the GPX datum
    ''' rather than the map's. Callers redraw.
    ''' </summary>
    Friend Sub CenterMap(ByVal lGeoCoordRad As GeoCoordRad, ByVal lFromGpxDatum As Boolean)
        ' Without a place or a map the view is left as it is.
        If lGeoCoordRad Is Nothing OrElse mMap Is Nothing Then Exit Sub
        ' A GPX position is moved from App.gGpxDatum into the map's datum; other places are used
        ' as given.
        Dim lCoord As GeoCoordRad = If(lFromGpxDatum, Cartography.Functions.ConvDatum(lGeoCoordRad, App.gGpxDatum, mMapDatum), lGeoCoordRad)
        If mVisualization = App.eVisType.WebMap Then
            mWebMapClon = Cartography.Functions.RadToDeg(lCoord.Longitude)
            mWebMapClat = Cartography.Functions.RadToDeg(lCoord.Latitude)
            ' A web map is centred by setting its centre directly at the current zoom, so the
            ' projection path below is not used.
            WebMapCenterZoom(mWebMapClon, mWebMapClat, mWebMapZoom)
            Exit Sub
        End If
        Dim lMeters As CartMeters = lCoord.ProjectionForward(mMapDatum, mMap.projectionPreset.projection)
        ' A place outside the projection's range leaves the view unmoved.
        If lMeters Is Nothing Then Exit Sub
        Dim lPix As Point = LDistToPix(lMeters)
        ' Moves the view by the point's offset from the middle. Example: in an 800 x 600 view, a
        ' point at pixel (1000, 200) gives MapMove(600, -100) and lands at (400, 300). Near the
        ' map's edge MapScrollBounds can stop the move short.
        MapMove(lPix.X - picImage.Width \ 2, lPix.Y - picImage.Height \ 2)
    End Sub

    ''' <summary>
    ''' A vector theme in drawing order: DrawVct sorts these by orderKey and draws the themes in
    ''' that order.
    ''' </summary>
    Private Class listThemeType
        Implements IComparable(Of listThemeType)
        Public desc As String
        Public orderKey As Integer
        Public index As Integer

        ''' <summary>
        ''' Equal orderKey values give 0, so the order among such themes is left to the sort.
        ''' </summary>
        Public Function CompareTo(ByVal other As listThemeType) As Integer Implements IComparable(Of listThemeType).CompareTo
            Return orderKey.CompareTo(other.orderKey)
        End Function
    End Class

    ''' <summary>
    ''' The colour of picImage where no map is: the back colour the theme gave it, which
    ''' PictureBoxPlus paints around the image.
    ''' </summary>
    Private Function GetMapOutsideColor(ByVal lTheme As String) As Color
        Return picImage.BackColor
    End Function


#Region "Context menu: modify the selected objects, select all"

    ''' <summary>
    ''' Opens the dialog that changes all selected waypoints, or route points, at once, as
    ''' cmnSelModifyPli_Click does for vector shapes.
    ''' </summary>
    Private Sub ShowAttribSelWaypoint(ByVal lSelModifyObj As App.SelModifyObjType)
        ' Closing any earlier instance keeps a single dialog open and attaches the handlers below
        ' to a fresh one.
        If Not IsNothing(frmAttribSelWaypoint) Then frmAttribSelWaypoint.Close()
        frmAttribSelWaypoint = New frmAttribSelWaypoint
        ' The font and proximity circle labels start with ShowAttribLabels(False, ...), the same
        ' call their reset buttons make.
        ShowAttribLabels(False, frmAttribSelWaypoint.lblFont, frmAttribSelWaypoint.lblProxCircleColor)
        AddHandler frmAttribSelWaypoint.cmdSelectPosBitmap.Click, AddressOf frmAttribSelWaypointCmdSelectPosBitmap
        AddHandler frmAttribSelWaypoint.cmdResetPosBitmap.Click, AddressOf frmAttribSelWaypointCmdResetPosBitmap
        AddHandler frmAttribSelWaypoint.cmdSelectFont.Click, AddressOf frmAttribSelWaypointCmdSelectFont
        AddHandler frmAttribSelWaypoint.cmdResetFont.Click, AddressOf frmAttribSelWaypointCmdResetFont
        AddHandler frmAttribSelWaypoint.cmdSym.Click, AddressOf frmAttribSelWaypointCmdSym
        AddHandler frmAttribSelWaypoint.cmdSelectProxCircleColor.Click, AddressOf frmAttribSelWaypointCmdSelectProxCircleColor
        AddHandler frmAttribSelWaypoint.cmdResetProxCircleColor.Click, AddressOf frmAttribSelWaypointCmdResetProxCircleColor
        AddHandler frmAttribSelWaypoint.cmdOk.Click, AddressOf frmAttribSelWaypointCmdOk
        AddHandler frmAttribSelWaypoint.cmdCancel.Click, AddressOf frmAttribSelWaypointCmdCancel
        AddHandler frmAttribSelWaypoint.cmdApply.Click, AddressOf frmAttribSelWaypointCmdApply
        ' The handlers attached above run only while ShowDialog is open. The same dialog serves
        ' waypoints and route points, so the kind must be set before it opens.
        mSelModifyObj = lSelModifyObj
        AddOwnedForm(frmAttribSelWaypoint)
        ' Modal: the next line runs only after the dialog has closed.
        frmAttribSelWaypoint.ShowDialog()
        ' Gives the keyboard back to the map.
        picImage.Focus()
    End Sub

    Private Sub cmnSelModifyWpt_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmnSelModifyWpt.Click
        Try
            ShowAttribSelWaypoint(App.SelModifyObjType.waypoint)
        Catch ex As Exception
            App.FatalError(New WinForm.ErrorMessage(ex))
            End
        End Try
    End Sub

    Private Sub cmnSelModifyRteWpt_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmnSelModifyRteWpt.Click
        Try
            ShowAttribSelWaypoint(App.SelModifyObjType.routewaypoint)
        Catch ex As Exception
            App.FatalError(New WinForm.ErrorMessage(ex))
            End
        End Try
    End Sub

    Private Sub cmnSelModifyRte_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmnSelModifyRte.Click
        Try
            If Not IsNothing(frmAttribSelRoute) Then frmAttribSelRoute.Close()
            frmAttribSelRoute = New frmAttribSelRoute
            ' The color and font labels start in the state their reset buttons give them.
            ShowAttribLabels(False, frmAttribSelRoute.lblShapeColor, frmAttribSelRoute.lblFont)
            AddHandler frmAttribSelRoute.Load, AddressOf frmAttribSelRoute_Load
            AddHandler frmAttribSelRoute.cmdSelectColor.Click, AddressOf frmAttribSelRouteCmdSelectColor
            AddHandler frmAttribSelRoute.cmdSelectFont.Click, AddressOf frmAttribSelRouteCmdSelectFont
            AddHandler frmAttribSelRoute.cmdResetColor.Click, AddressOf frmAttribSelRouteCmdResetColor
            AddHandler frmAttribSelRoute.cmdResetFont.Click, AddressOf frmAttribSelRouteCmdResetFont
            AddHandler frmAttribSelRoute.cmdOk.Click, AddressOf frmAttribSelRouteCmdOk
            AddHandler frmAttribSelRoute.cmdCancel.Click, AddressOf frmAttribSelRouteCmdCancel
            AddHandler frmAttribSelRoute.cmdApply.Click, AddressOf frmAttribSelRouteCmdApply
            AddOwnedForm(frmAttribSelRoute)
            frmAttribSelRoute.ShowDialog()
            picImage.Focus()
        Catch ex As Exception
            App.FatalError(New WinForm.ErrorMessage(ex))
            End
        End Try
    End Sub

    Private Sub cmnSelModifyTrk_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmnSelModifyTrk.Click
        Try
            If Not IsNothing(frmAttribSelTrack) Then frmAttribSelTrack.Close()
            frmAttribSelTrack = New frmAttribSelTrack
            ' Five labels start in their reset state, one for each attribute the track dialog can
            ' set.
            ShowAttribLabels(False, frmAttribSelTrack.lblShapeColor, frmAttribSelTrack.lblProxCircleColor, frmAttribSelTrack.lblBandColor, frmAttribSelTrack.lblBearingColor, frmAttribSelTrack.lblFont)
            AddHandler frmAttribSelTrack.Load, AddressOf frmAttribSelTrack_Load
            AddHandler frmAttribSelTrack.cmdSelectColor.Click, AddressOf frmAttribSelTrackCmdSelectColor
            AddHandler frmAttribSelTrack.cmdResetColor.Click, AddressOf frmAttribSelTrackCmdResetColor
            AddHandler frmAttribSelTrack.cmdSelectEndPosBitmap.Click, AddressOf frmAttribSelTrackCmdSelectEndPosBitmap
            AddHandler frmAttribSelTrack.cmdResetEndPosBitmap.Click, AddressOf frmAttribSelTrackCmdResetEndPosBitmap
            AddHandler frmAttribSelTrack.cmdSelectProxCircleColor.Click, AddressOf frmAttribSelTrackCmdSelectProxCircleColor
            AddHandler frmAttribSelTrack.cmdResetProxCircleColor.Click, AddressOf frmAttribSelTrackCmdResetProxCircleColor
            AddHandler frmAttribSelTrack.cmdSelectBandColor.Click, AddressOf frmAttribSelTrackCmdSelectBandColor
            AddHandler frmAttribSelTrack.cmdResetBandColor.Click, AddressOf frmAttribSelTrackCmdResetBandColor
            AddHandler frmAttribSelTrack.cmdSelectBearingColor.Click, AddressOf frmAttribSelTrackCmdSelectBearingColor
            AddHandler frmAttribSelTrack.cmdResetBearingColor.Click, AddressOf frmAttribSelTrackCmdResetBearingColor
            AddHandler frmAttribSelTrack.cmdSelectFont.Click, AddressOf frmAttribSelTrackCmdSelectFont
            AddHandler frmAttribSelTrack.cmdResetFont.Click, AddressOf frmAttribSelTrackCmdResetFont
            AddHandler frmAttribSelTrack.cmdOk.Click, AddressOf frmAttribSelTrackCmdOk
            AddHandler frmAttribSelTrack.cmdCancel.Click, AddressOf frmAttribSelTrackCmdCancel
            AddHandler frmAttribSelTrack.cmdApply.Click, AddressOf frmAttribSelTrackCmdApply
            AddOwnedForm(frmAttribSelTrack)
            frmAttribSelTrack.ShowDialog()
            picImage.Focus()
        Catch ex As Exception
            App.FatalError(New WinForm.ErrorMessage(ex))
            End
        End Try
    End Sub

    Private Sub cmnSelModifyTop_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmnSelModifyTop.Click
        Try
            If Not IsNothing(frmAttribSelToponym) Then frmAttribSelToponym.Close()
            frmAttribSelToponym = New frmAttribSelToponym
            ' The toponym dialog has no color or font labels, so only its Load, Ok, Cancel and
            ' Apply are wired.
            AddHandler frmAttribSelToponym.Load, AddressOf frmAttribSelToponym_Load
            AddHandler frmAttribSelToponym.cmdOk.Click, AddressOf frmAttribSelToponymCmdOk
            AddHandler frmAttribSelToponym.cmdCancel.Click, AddressOf frmAttribSelToponymCmdCancel
            AddHandler frmAttribSelToponym.cmdApply.Click, AddressOf frmAttribSelToponymCmdApply
            AddOwnedForm(frmAttribSelToponym)
            frmAttribSelToponym.ShowDialog()
            picImage.Focus()
        Catch ex As Exception
            App.FatalError(New WinForm.ErrorMessage(ex))
            End
        End Try
    End Sub

    Private Sub cmnSelModifyPho_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmnSelModifyPho.Click
        Try
            If Not IsNothing(frmAttribSelPhoto) Then frmAttribSelPhoto.Close()
            frmAttribSelPhoto = New frmAttribSelPhoto
            AddHandler frmAttribSelPhoto.Load, AddressOf frmAttribSelPhoto_Load
            AddHandler frmAttribSelPhoto.cmdOk.Click, AddressOf frmAttribSelPhotoCmdOk
            AddHandler frmAttribSelPhoto.cmdCancel.Click, AddressOf frmAttribSelPhotoCmdCancel
            AddHandler frmAttribSelPhoto.cmdApply.Click, AddressOf frmAttribSelPhotoCmdApply
            AddOwnedForm(frmAttribSelPhoto)
            frmAttribSelPhoto.ShowDialog()
            picImage.Focus()
        Catch ex As Exception
            App.FatalError(New WinForm.ErrorMessage(ex))
            End
        End Try
    End Sub

    ''' <summary>
    ''' Points and multipoints share the vector shape dialog of cmnSelModifyPli_Click.
    ''' </summary>
    Private Sub cmnSelModifyPnt_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmnSelModifyPnt.Click, cmnSelModifyMpnt.Click
        Try
            If Not IsNothing(frmAttribSelVectShape) Then frmAttribSelVectShape.Close()
            frmAttribSelVectShape = New frmAttribSelVectShape
            AddHandler frmAttribSelVectShape.cmdOk.Click, AddressOf frmAttribSelVectShapeCmdOk
            AddHandler frmAttribSelVectShape.cmdCancel.Click, AddressOf frmAttribSelVectShapeCmdCancel
            AddHandler frmAttribSelVectShape.cmdApply.Click, AddressOf frmAttribSelVectShapeCmdApply
            ' One handler serves both menu entries; the sender tells which kind of vector object
            ' the shape dialog changes.
            mSelModifyObj = If(sender Is cmnSelModifyMpnt, App.SelModifyObjType.multipoint, App.SelModifyObjType.point)
            AddOwnedForm(frmAttribSelVectShape)
            frmAttribSelVectShape.ShowDialog()
            picImage.Focus()
        Catch ex As Exception
            App.FatalError(New WinForm.ErrorMessage(ex))
            End
        End Try
    End Sub

    ''' <summary>
    ''' Selects every object of every kind; the selection flags come back as the layers to redraw.
    ''' </summary>
    Private Sub cmnAllSelectAll_Click(sender As Object, e As EventArgs) Handles cmnAllSelectAll.Click
        Try
            Me.Cursor = Cursors.WaitCursor
            ' Item1 to Item5 of the tuple line up with the first five layer flags of DrawLayers;
            ' the last two stay False.
            Dim lSelected = ObjSelectAll(True)
            DrawLayers(Me.picImage, lSelected.Item1, lSelected.Item2, lSelected.Item3, lSelected.Item4, lSelected.Item5, False, False)
            ' Menus are refreshed after the selection has changed.
            frmMdi.SetMenuMdi(True)
        Catch ex As Exception
            App.FatalError(New WinForm.ErrorMessage(ex))
            End
        Finally
            ' The wait cursor is removed whether or not the selection succeeded.
            Me.Cursor = Cursors.Default
        End Try
    End Sub

    ''' <summary>
    ''' Selects every vector object (points, multipoints, lines, polygons and pies of all themes), as
    ''' the single-kind entries above it do one kind at a time.
    ''' </summary>
    Private Sub cmnAllSelectVct_Click(sender As Object, e As EventArgs) Handles cmnAllSelectVct.Click
        Try
            Me.Cursor = Cursors.WaitCursor
            ' Walks every theme of mMap.vect, so the map must hold vector data here.
            For Each lTheme In Me.mMap.vect.themeCollection
                For Each lItem In lTheme.pointsCollection : lItem.selected = True : Next
                For Each lItem In lTheme.multiPointsCollection : lItem.selected = True : Next
                For Each lItem In lTheme.polyLinesCollection : lItem.selected = True : Next
                For Each lItem In lTheme.polygonsCollection : lItem.selected = True : Next
                For Each lItem In lTheme.piesCollection : lItem.selected = True : Next
            Next
            ' Only the second layer flag is True.
            DrawLayers(Me.picImage, Nothing, True, Nothing, Nothing, Nothing, Nothing, Nothing)
            frmMdi.SetMenuMdi(True)
        Catch ex As Exception
            App.FatalError(New WinForm.ErrorMessage(ex))
            End
        Finally
            Me.Cursor = Cursors.Default
        End Try
    End Sub

#End Region

#Region "Dialog for the selected waypoints"

    ' The buttons of frmAttribSelWaypoint do what those of frmAttribWaypoint do (frmMap.AttribWaypoint.vb),
    ' on the dialog that changes all selected waypoints; Ok and Apply go through AcceptSelWaypoint.

    Private Sub frmAttribSelWaypointCmdSelectPosBitmap(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Try
            With frmAttribSelWaypoint
                .OpenFileDialog1.Title = ""
                .OpenFileDialog1.FileName = ""
                ' The tooltip of picPosBitmap keeps the path of the chosen bitmap. When a path is
                ' set the file dialog opens in its folder, otherwise in data\symbols under the
                ' application folder.
                If Not IsNothing(.ToolTip1.GetToolTip(.picPosBitmap)) AndAlso .ToolTip1.GetToolTip(.picPosBitmap) <> "" Then
                    .OpenFileDialog1.InitialDirectory = App.FileDir(.ToolTip1.GetToolTip(.picPosBitmap), App.FileDir(My.Application.Info.DirectoryPath, "") & "\data\symbols\")
                Else
                    .OpenFileDialog1.InitialDirectory = App.FileDir(My.Application.Info.DirectoryPath, "") & "\data\symbols\"
                End If
                .OpenFileDialog1.Filter = "Supported Images (*.bmp, *.gif, *.jpg, *.png, *.tif, *.tiff, *.wmf, *.emf)|*.bmp;*.gif;*.jpg;*.png;*.tif;*.tiff;*.wmf;*.emf"
                ' Substring(1) drops the first character of cExtBmp, its dot.
                .OpenFileDialog1.DefaultExt = App.cExtBmp.Substring(1)
                .OpenFileDialog1.CheckPathExists = True
                .OpenFileDialog1.CheckFileExists = True
                .OpenFileDialog1.Multiselect = False
                .OpenFileDialog1.ValidateNames = True
                .OpenFileDialog1.AddExtension = True
                ' Cancel keeps the current bitmap and its path.
                If .OpenFileDialog1.ShowDialog = Windows.Forms.DialogResult.Cancel Then Exit Sub
                ' Repaints the map form once the file dialog has closed, before the bitmap is
                ' loaded.
                Me.Refresh()
                ' The path is kept in the tooltip for the next opening; the reset button clears
                ' it.
                .ToolTip1.SetToolTip(.picPosBitmap, .OpenFileDialog1.FileName)
                Dim bmpFile As New Bitmap(.OpenFileDialog1.FileName)
                ' Makes the bitmap's default transparent color see-through before it is shown.
                bmpFile.MakeTransparent()
                .picPosBitmap.Image = bmpFile
            End With
        Catch ex As Exception
            App.FatalError(New WinForm.ErrorMessage(ex))
            End
        End Try
    End Sub

    Private Sub frmAttribSelWaypointCmdResetPosBitmap(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Try
            ' Tooltip and image are cleared together, so the path and the preview always agree.
            frmAttribSelWaypoint.ToolTip1.SetToolTip(frmAttribSelWaypoint.picPosBitmap, Nothing)
            frmAttribSelWaypoint.picPosBitmap.Image = Nothing
        Catch ex As Exception
            App.FatalError(New WinForm.ErrorMessage(ex))
            End
        End Try
    End Sub

    Private Sub frmAttribSelWaypointCmdSelectFont(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Try
            With frmAttribSelWaypoint
                .FontDialog1.ShowColor = True
                .FontDialog1.FontMustExist = True
                .FontDialog1.Color = .lblFont.ForeColor
                .FontDialog1.Font = .lblFont.Font
                ' Any result other than Cancel takes the chosen font and color.
                If .FontDialog1.ShowDialog <> Windows.Forms.DialogResult.Cancel Then
                    ' Underline or strikeout only triggers a message; the font is still taken
                    ' below.
                    If .FontDialog1.Font.Underline Or .FontDialog1.Font.Strikeout Then
                        ' Puts the arrow back so the message box does not appear under a wait
                        ' cursor.
                        Cursor = Cursors.Default
                        MessageBox.Show(My.Resources.Messages.FontNoUnderlineStrikeout, Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Information)
                    End If
                    ' "Abc123" is the sample text showing the font; the reset handler empties it.
                    .lblFont.Text = "Abc123"
                    .lblFont.ForeColor = .FontDialog1.Color
                    .lblFont.Font = .FontDialog1.Font
                    ' The True call is the counterpart of the False call in the font reset
                    ' handler.
                    ShowAttribLabels(True, .lblFont)
                End If
            End With
        Catch ex As Exception
            App.FatalError(New WinForm.ErrorMessage(ex))
            End
        End Try
    End Sub

    Private Sub frmAttribSelWaypointCmdResetFont(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Try
            frmAttribSelWaypoint.lblFont.Text = ""
            ShowAttribLabels(False, frmAttribSelWaypoint.lblFont)
        Catch ex As Exception
            App.FatalError(New WinForm.ErrorMessage(ex))
            End
        End Try
    End Sub

    Private Sub frmAttribSelWaypointCmdSym(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Try
            Dim frmListSymbol As New frmListSymbol
            ' The current symbol goes in as the starting choice. If the list returns an empty
            ' description, txtSym keeps its text.
            frmListSymbol.mSymbolDesc = frmAttribSelWaypoint.txtSym.Text
            frmListSymbol.ShowDialog()
            If frmListSymbol.mSymbolDesc <> "" Then frmAttribSelWaypoint.txtSym.Text = frmListSymbol.mSymbolDesc
        Catch ex As Exception
            App.FatalError(New WinForm.ErrorMessage(ex))
            End
        End Try
    End Sub

    Private Sub frmAttribSelWaypointCmdSelectProxCircleColor(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Try
            With frmAttribSelWaypoint
                ' The color dialog opens on the label's current color.
                .ColorDialog1.Color = .lblProxCircleColor.BackColor
                ' Custom colors are loaded from App and saved back after the dialog, even on
                ' Cancel, so colors defined there are kept.
                .ColorDialog1.CustomColors = App.GetCustomColors
                If .ColorDialog1.ShowDialog <> Windows.Forms.DialogResult.Cancel Then
                    .lblProxCircleColor.BackColor = .ColorDialog1.Color
                    ShowAttribLabels(True, .lblProxCircleColor)
                End If
                App.SaveCustomColors(.ColorDialog1.CustomColors)
            End With
        Catch ex As Exception
            App.FatalError(New WinForm.ErrorMessage(ex))
            End
        End Try
    End Sub

    Private Sub frmAttribSelWaypointCmdResetProxCircleColor(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Try
            ' Only the label state is reset; its BackColor is left as it was.
            ShowAttribLabels(False, frmAttribSelWaypoint.lblProxCircleColor)
        Catch ex As Exception
            App.FatalError(New WinForm.ErrorMessage(ex))
            End
        End Try
    End Sub

    Private Sub frmAttribSelWaypointCmdOk(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Try
            ' The dialog closes only when AcceptSelWaypoint returns True, otherwise it stays open
            ' for correction.
            If AcceptSelWaypoint() Then frmAttribSelWaypoint.Close()
        Catch ex As Exception
            App.FatalError(New WinForm.ErrorMessage(ex))
            End
        Finally
            ' Redraws the fifth layer and refreshes the file manager whether or not the changes
            ' were accepted.
            DrawLayers(picImage, False, False, False, False, True, False, False)
            frmMdi.RefreshFileManager()
        End Try
    End Sub

    Private Sub frmAttribSelWaypointCmdCancel(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Try
            frmAttribSelWaypoint.Close()
        Catch ex As Exception
            App.FatalError(New WinForm.ErrorMessage(ex))
            End
        End Try
    End Sub

    Private Sub frmAttribSelWaypointCmdApply(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Try
            ' The result is ignored and the dialog stays open for further changes.
            AcceptSelWaypoint()
        Catch ex As Exception
            App.FatalError(New WinForm.ErrorMessage(ex))
            End
        Finally
            DrawLayers(picImage, False, False, False, False, True, False, False)
            frmMdi.RefreshFileManager()
        End Try
    End Sub

#End Region

End Class
