Imports System.ComponentModel
Imports System.IO
Imports Cartography
Imports Cartography.FunctionsCoord
Imports Cartography.XsdMap
Imports Microsoft.Web.WebView2.Core
Imports WeifenLuo.WinFormsUI.Docking
Imports WinForm

' The map window's own events and the members its pieces call that no file holds, written from
' their callers: opening and closing the window, the tools panel, the grids and map outlines,
' the coordinate and object context menus, and the web map.
Partial Public Class frmMap
    Inherits WeifenLuo.WinFormsUI.Docking.DockContent

#Region "Form"

    ''' <summary>
    ''' Sets up the window (view layers from the preferences, pens, cursors, zoom tables, the
    ''' browser of web maps) and opens what mOperation asks for.
    ''' </summary>
    Private Sub frmMap_Load(ByVal sender As Object, ByVal e As EventArgs) Handles Me.Load
        Try
            ' Mono raises Load again when the window comes back from full screen: the map is open.
            If Not IsNothing(mMap) Then Exit Sub
            mFormText = Text
            mFileNameMap = ""
            mFileNameImg = ""
            mZoomFact = 1
            mScaleFact = 1
            mOldMouseMoveMap = New Point(-1, -1)
            mOldMouseMoveObj = New Point(-1, -1)
            ' Grid steps by zoom level of web maps: arc seconds and metres, from the widest view.
            mLatLonIncrement = {36000, 36000, 36000, 36000, 18000, 7200, 3600, 1800, 600, cGridMaxLines, 180, 120, 60, 30, 10, 5, 2, 1}
            mEastNorthIncrement = {1000000, 1000000, 1000000, 1000000, 500000, 200000, 100000, 50000, 25000, 20000, 10000, 5000, 2500, 2000, 1000, 500, 200, cStepMapMove}
            mFrmAttribDistAzi = New frmAttribDistAzi

            mCurMove = Cursors.SizeAll
            mCurDrag = Cursors.Hand
            mCurEraser = New Cursor(My.Resources.imgMdiRibbon.ToolEraser.GetHicon())
            mGridPen = New Pen(Color.Red, 1)
            mCropPen = New Pen(Color.FromArgb(0, 255, 255), 2)
            mFontText = New Font(Font.FontFamily, 9)
            mForeTextBrush = New SolidBrush(Color.Black)
            mBackTextBrush = New SolidBrush(Color.FromArgb(192, Color.White))
            mBackDisableBrush = New SolidBrush(Color.FromArgb(96, Color.Gray))

            With gPreferences.view
                mView.ToolSelected = App.ToolType.Selection
                mView.AutoInfoChecked = .viewAutoInfo
                mView.CenterMapOnNavChecked = .viewCenterMapOnNav
                mView.LockObjOnMapChecked = .viewLockObjOnMap
                mView.DemBoundsChecked = .viewDemBounds
                mView.DemLabChecked = .viewDemLab
                mView.GpxBoundsChecked = .viewGpxBounds
                mView.GpxLabChecked = .viewGpxLab
                mView.GridLatLonChecked = .viewGridLatLon
                mView.GridLatLonLabChecked = .viewGridLatLonLab
                mView.GridLatLonSubChecked = .viewGridLatLonSub
                mView.GridMetChecked = .viewGridMet
                mView.GridMetLabChecked = .viewGridMetLab
                mView.GridMetSubChecked = .viewGridMetSub
                mView.MapCommentsChecked = .viewMapComments
                mView.MapIconsChecked = .viewMapIcons
                mView.MapsBoundsChecked = .viewMapsBounds
                mView.MapsLabChecked = .viewMapsLab
                mView.NavBearingChecked = .viewNavBearing
                mView.NavProxCircleChecked = .viewNavProxCircle
                mView.NorthChecked = .viewNorth
                mView.PhotosChecked = .viewPhotos
                mView.RoutesChecked = .viewRoutes
                mView.RoutesLabChecked = .viewRoutesLab
                mView.RoutesWptProxCircleChecked = .viewRoutesWptProxCircle
                mView.ScaleChecked = .viewScale
                mView.ToponymsChecked = .viewToponyms
                mView.TracksChecked = .viewTracks
                mView.TracksBandsChecked = .viewTracksBand
                mView.TracksBearingChecked = .viewTracksBearing
                mView.TracksLabChecked = .viewTracksLab
                mView.TracksPosChecked = .viewTracksPos
                mView.TracksProxCircleChecked = .viewTracksProxCircle
                mView.VectDataChecked = .viewVectData
                mView.VectLabChecked = .viewVectLab
                mView.WaypointsChecked = .viewWaypoints
                mView.WaypointsLabChecked = .viewWaypointsLab
                mView.WaypointsProxCircleChecked = .viewWaypointsProxCircle
                mView.WebGridLatLonChecked = .viewWebGridLatLon
                mView.WebGridLatLonLabChecked = .viewWebGridLatLonLab
                mView.WebGridLatLonSubChecked = .viewWebGridLatLonSub
                mView.WebGridMetChecked = .viewWebGridMet
                mView.WebGridMetSubChecked = .viewWebGridMetSub
                mView.WebGridMetLabChecked = .viewWebGridMetLab
            End With

            pnlCalibrate.Visible = False
            pnlMapTiling.Visible = False
            SplitContainer1.Panel2Collapsed = True
            WebView21.Visible = False
            InitializeWebView2()

            Select Case mOperation
                Case App.OperazioneType.LoadMap
                    LoadExistentMap()
                Case App.OperazioneType.NewRasterMap, App.OperazioneType.CalibrateNewRasterMap
                    NewRasterMap()
                Case App.OperazioneType.NewVectMap
                    NewVectMap()
                Case App.OperazioneType.NewWebMap
                    NewWebMap()
                Case App.OperazioneType.OpenMapOnLoadGpx, App.OperazioneType.OpenMapOnLoadTop, App.OperazioneType.OpenMapOnLoadPho
                    OpenMapOnLoadData(mOperation)
            End Select

            ' The window just opened is the one the ribbon works on.
            gFrmMap = Me
            frmMdi.SetMenuMdi(True)
        Catch ex As Exception
            FatalError(New ErrorMessage(ex))
            End
        End Try
    End Sub

    ''' <summary>
    ''' The map window that gets the focus, or whose tab is brought up (Mono raises no Enter for a
    ''' docked window), is the one the ribbon commands go to; its map is drawn again, as Mono
    ''' keeps no picture of a hidden tab.
    ''' </summary>
    Private Sub frmMap_Enter(ByVal sender As Object, ByVal e As EventArgs) Handles Me.Enter, Me.VisibleChanged
        Try
            If gFrmMap Is Me OrElse Not Visible Then Exit Sub
            gFrmMap = Me
            frmMdi.SetMenuMdi(True)
            frmMdi.RefreshFileManager()
            If Not IsNothing(mMap) Then DrawLayers(picImage, True, True, True, True, True, True, True)
        Catch ex As Exception
            FatalError(New ErrorMessage(ex))
            End
        End Try
    End Sub

    ''' <summary>
    ''' A modified map is closed only when the user agrees to lose the changes; the zoom and
    ''' scroll of a map read from a file are kept for the next time it is opened.
    ''' </summary>
    Private Sub frmMap_Closing(ByVal sender As Object, ByVal e As CancelEventArgs) Handles Me.Closing
        Try
            ' Mono's Application.Exit (a restart) closes again a window the main window has disposed.
            If IsDisposed Then Exit Sub
            If mFlModMap Then
                Cursor = Cursors.Default
                If MessageBox.Show(My.Resources.Messages.DataModifiedContinue, Text, MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) <> DialogResult.Yes Then
                    e.Cancel = True
                    Exit Sub
                End If
            End If

            If mFileNameMap <> "" AndAlso (mVisualization = App.eVisType.RasterMap OrElse mVisualization = App.eVisType.VectorialMap) Then
                Dim lMapSets As New FunctionsMapSets
                If mVisualization = App.eVisType.RasterMap Then
                    lMapSets.ZoomFactor = mZoomFact
                    lMapSets.ScrollPosition = picImage.ScrollPosition
                Else
                    lMapSets.ZoomFactor = mScaleFact
                    lMapSets.ScrollPosition = mVectMapScrollPix
                End If
                lMapSets.SaveMapSettings(mFileNameMap)
            End If

            CloseOwnedInfoForms()
            If mFrmAttribDistAzi IsNot Nothing Then mFrmAttribDistAzi.Close()
            If gFrmMap Is Me Then gFrmMap = Nothing
        Catch ex As Exception
            FatalError(New ErrorMessage(ex))
            End
        End Try
    End Sub

    ''' <summary>Frees the drawing objects of the window and refreshes the menus without it.</summary>
    Private Sub frmMap_Disposed(ByVal sender As Object, ByVal e As EventArgs) Handles Me.Disposed
        Try
            For Each lObj As IDisposable In New IDisposable() {mGridPen, mCropPen, mFontText, mForeTextBrush, mBackTextBrush, mBackDisableBrush, mImgMove,
                                                             mBmpGrd, mBmpVct, mBmpTop, mBmpPho, mBmpGpx, mBmpOts, mBmpNav}
                If lObj IsNot Nothing Then lObj.Dispose()
            Next
            If gFrmMap Is Me Then gFrmMap = Nothing
            ' The open main window: after it is gone (a restart) the default instance would be a new one.
            Dim lMdi As frmMdi = Application.OpenForms.OfType(Of frmMdi)().FirstOrDefault()
            If lMdi IsNot Nothing Then
                lMdi.SetMenuMdi(True)
                lMdi.RefreshFileManager()
                ' No map left: the Map status tab shows none.
                If Not lMdi.DockPanel1.Contents.OfType(Of frmMap)().Any() Then
                    For Each lItem As ToolStripItem In lMdi.StatusStripMap.Items : lItem.Text = "" : Next
                End If
            End If
        Catch ex As Exception
            FatalError(New ErrorMessage(ex))
            End
        End Try
    End Sub

    ''' <summary>A new size of the window resizes the tools panel and redraws the map.</summary>
    Private Sub frmMap_Resize(ByVal sender As Object, ByVal e As EventArgs) Handles Me.Resize
        Try
            If WindowState = FormWindowState.Minimized Then Exit Sub
            ResizeSplitter()
            ResizePanel()
        Catch ex As Exception
            FatalError(New ErrorMessage(ex))
            End
        End Try
    End Sub

    ''' <summary>
    ''' The layers are drawn at the size of picImage, so a new size draws them again (a web map
    ''' asks its page for the new view).
    ''' </summary>
    Private Sub picImage_Resize(ByVal sender As Object, ByVal e As EventArgs) Handles picImage.Resize
        Try
            If IsNothing(mMap) Then Exit Sub
            If mVisualization = App.eVisType.WebMap Then
                WebMapCenterZoom(mWebMapClon, mWebMapClat, mWebMapZoom)
            Else
                DrawLayers(picImage, True, True, True, True, True, True, True)
            End If
        Catch ex As Exception
            FatalError(New ErrorMessage(ex))
            End
        End Try
    End Sub

    ''' <summary>
    ''' Keeps the state of Control, Shift and Alt, which the mouse handlers read (zoom area with
    ''' Alt, larger steps and selection rectangle with Shift, tiles and crop with Control).
    ''' </summary>
    Private Sub picImage_KeyDown(ByVal sender As Object, ByVal e As KeyEventArgs) Handles picImage.KeyDown, picImage.KeyUp
        Try
            mControl = e.Control
            mShift = e.Shift
            mAlt = e.Alt
        Catch ex As Exception
            FatalError(New ErrorMessage(ex))
            End
        End Try
    End Sub

    ''' <summary>
    ''' Ends what a left drag on the map started in MouseDown and MouseMove: the zoom rectangle
    ''' (Alt), the crop rectangle (Control on the crop page), the selection rectangle, the move of
    ''' the object under the mouse, or the pan of the map.
    ''' </summary>
    Private Sub picImage_MouseUp(ByVal sender As Object, ByVal e As MouseEventArgs) Handles picImage.MouseUp
        Try
            If IsNothing(mMap) OrElse e.Button <> MouseButtons.Left Then Exit Sub

            If mAlt AndAlso (mZoomArea.Width <> 0 OrElse mZoomArea.Height <> 0) Then
                ControlPaint.DrawReversibleFrame(picImage.RectangleToScreen(mZoomArea), Color.Black, FrameStyle.Dashed)
                Dim lRect As Rectangle = NormalRectangle(mZoomArea)
                mZoomArea = Nothing
                If lRect.Width > 2 AndAlso lRect.Height > 2 Then ZoomToArea(lRect)
                Exit Sub
            End If

            If pnlMapTiling.Visible AndAlso tabControls.SelectedTab.Name = pagCrop.Name AndAlso mControl AndAlso mFlCropArea Then
                ControlPaint.DrawReversibleFrame(picImage.RectangleToScreen(mCropAreaRel), Color.FromArgb(0, 255, 255), FrameStyle.Thick)
                mCropAreaRel = NormalRectangle(mCropAreaRel)
                CalcCropAreaAbs()
                numCroImgLeft.Text = mCropAreaAbs.X.ToString
                numCroImgTop.Text = mCropAreaAbs.Y.ToString
                numCroImgWidth.Text = mCropAreaAbs.Width.ToString
                numCroImgHeight.Text = mCropAreaAbs.Height.ToString
                SetControlsMapTiling(True)
                DrawLayers(picImage, False, False, False, False, False, True, False)
                Exit Sub
            End If

            If mView.ToolSelected = App.ToolType.Selection AndAlso mSelAreaSpecified Then
                ControlPaint.DrawReversibleFrame(picImage.RectangleToScreen(mSelArea), Color.Black, FrameStyle.Dashed)
                SelectArea(NormalRectangle(mSelArea))
                mSelArea = New Rectangle
                mSelAreaSpecified = False
                Exit Sub
            End If

            If mOldMouseMoveObj.X >= 0 AndAlso mOldMouseMoveObj.Y >= 0 Then
                Dim lDx As Integer = e.X - mOldMouseMoveObj.X
                Dim lDy As Integer = e.Y - mOldMouseMoveObj.Y
                mOldMouseMoveObj = New Point(-1, -1)
                If (lDx <> 0 OrElse lDy <> 0) AndAlso mAnnotationsCurrent IsNot Nothing AndAlso mAnnotationsCurrent.Count > 0 Then
                    mIndAnnCur = 0
                    Dim lMoved = MoveSingleObject(lDx, lDy, True)
                    DrawLayers(picImage, False, lMoved.Item1, lMoved.Item2, False, lMoved.Item3, lMoved.Item4, False)
                    frmMdi.SetMenuMdi(True)
                    frmMdi.RefreshFileManager()
                End If
                picImage.Cursor = Cursors.Default
                Exit Sub
            End If

            If mOldMouseMoveMap.X >= 0 AndAlso mOldMouseMoveMap.Y >= 0 Then
                Dim lDx As Integer = mOldMouseMoveMap.X - e.X
                Dim lDy As Integer = mOldMouseMoveMap.Y - e.Y
                mOldMouseMoveMap = New Point(-1, -1)
                If mImgMove IsNot Nothing Then mImgMove.Dispose()
                mImgMove = Nothing
                picImage.Cursor = Cursors.Default
                MapMove(lDx, lDy)
                If mVisualization = App.eVisType.WebMap Then
                    WebMapCenterZoom(mWebMapClon, mWebMapClat, mWebMapZoom)
                Else
                    DrawLayers(picImage, True, True, True, True, True, True, True)
                End If
            End If

            ' A click of a drawing or measuring tool: MouseDown added the object or the point, and
            ' the layers they are drawn on (vector, place names, GPS data, distance, area, routing
            ' and georeference markers) are drawn again.
            If mView.ToolSelected <> App.ToolType.Selection Then
                frmMdi.SetMenuMdi(True)
                frmMdi.RefreshFileManager()
                DrawLayers(picImage, False, True, True, False, True, True, False)
            End If
        Catch ex As Exception
            FatalError(New ErrorMessage(ex))
            End
        End Try
    End Sub

    ''' <summary>A rectangle dragged in any direction, with a positive width and height.</summary>
    Private Shared Function NormalRectangle(ByVal r As Rectangle) As Rectangle
        Return Rectangle.FromLTRB(Math.Min(r.Left, r.Right), Math.Min(r.Top, r.Bottom), Math.Max(r.Left, r.Right), Math.Max(r.Top, r.Bottom))
    End Function

    ''' <summary>Zooms so that a rectangle of picImage fills the view, centred on it.</summary>
    Private Sub ZoomToArea(ByVal lRect As Rectangle)
        Dim lCenter As CartMeters = LPixToDist(New Point(lRect.X + lRect.Width \ 2, lRect.Y + lRect.Height \ 2))
        Dim lRatio As Double = Math.Min(picImage.Width / lRect.Width, picImage.Height / lRect.Height)
        Select Case mVisualization
            Case App.eVisType.WebMap
                Dim lGeo As GeoCoordRad = lCenter.ProjectionInverse(mMapDatum, mMap.projectionPreset.projection)
                If IsNothing(lGeo) Then Exit Sub
                mWebMapClon = RadToDeg(lGeo.Longitude)
                mWebMapClat = RadToDeg(lGeo.Latitude)
                mWebMapZoom = Math.Min(mWebMapZoom + CInt(Math.Floor(Math.Log(lRatio, 2))), 20)
                WebMapCenterZoom(mWebMapClon, mWebMapClat, mWebMapZoom)
                Exit Sub
            Case App.eVisType.VectorialMap
                SetScale(Math.Max(mScaleFact / lRatio, cScaleFactorMin))
            Case Else
                SetZoom(Math.Min(mZoomFact * lRatio, cZoomFactorMax))
        End Select
        Dim lPix As Point = LDistToPix(lCenter)
        MapMove(lPix.X - picImage.Width \ 2, lPix.Y - picImage.Height \ 2)
        DrawLayers(picImage, True, True, True, True, True, True, True)
    End Sub

    ''' <summary>
    ''' Selects the GPS data, place names, photos and map objects drawn inside a rectangle of
    ''' picImage, as their Select entry does; the earlier selection is cleared first unless the
    ''' add-to-selection mode is on.
    ''' </summary>
    Private Sub SelectArea(ByVal lRect As Rectangle)
        If Not frmMdi.mnuToolSelectAdd.Checked Then ObjSelectAll(False)
        If mAnnotations Is Nothing Then Exit Sub
        Dim lFound As New List(Of Annotation)
        For Each a As Annotation In mAnnotations
            Select Case a.type
                Case AnnotationType.map, AnnotationType.gpx, AnnotationType.demSrtm, AnnotationType.demOthers, AnnotationType.georef,
                     AnnotationType.routingstart, AnnotationType.routinginter, AnnotationType.routingend,
                     AnnotationType.routewaypoint, AnnotationType.trackpoint, AnnotationType.multipointpoint,
                     AnnotationType.polylinepoint, AnnotationType.polygonpoint
                    ' Whole objects only: selecting a point of an object toggles the object too.
                    Continue For
            End Select
            If a.area Is Nothing OrElse a.area.PointCount = 0 Then Continue For
            If lRect.IntersectsWith(Rectangle.Round(a.area.GetBounds())) Then lFound.Add(a)
        Next
        mAnnotationsCurrent = lFound
        For i As Integer = 0 To lFound.Count - 1
            cmnObjSelectSubItem_Click(New ToolStripMenuItem With {.Tag = i}, EventArgs.Empty)
        Next
        DrawLayers(picImage, True, True, True, True, True, True, True)
    End Sub

    ''' <summary>
    ''' Keys that arrive at a window the map owns (the distance dialog): the map takes the state
    ''' of Control, Shift and Alt and leaves the key to the window.
    ''' </summary>
    Friend Function ProcessCmdKeyFromChildForm(ByRef msg As Message, ByVal keyData As Keys) As Boolean
        mControl = (keyData And Keys.Control) = Keys.Control
        mShift = (keyData And Keys.Shift) = Keys.Shift
        mAlt = (keyData And Keys.Alt) = Keys.Alt
        Return False
    End Function

    ''' <summary>
    ''' Closes the window from within its opening (a map that could not be read, a wizard that
    ''' was cancelled): nothing is left to save, and the closing runs once the opening is over
    ''' and no dialog is up (Mono leaves a Close undone while the window is disabled or another
    ''' window is modal, as when the next map of a project asks a question).
    ''' </summary>
    Private Sub CloseFormDuringLoad()
        mFlModMap = False
        If gFrmMap Is Me Then gFrmMap = Nothing
        AddHandler Application.Idle, AddressOf CloseFormWhenIdle
    End Sub

    Private Sub CloseFormWhenIdle(ByVal sender As Object, ByVal e As EventArgs)
        If Not Enabled OrElse (Form.ActiveForm IsNot Nothing AndAlso Form.ActiveForm.Modal) Then Exit Sub
        RemoveHandler Application.Idle, AddressOf CloseFormWhenIdle
        Close()
    End Sub

#End Region

#Region "Tools panel"

    ''' <summary>
    ''' The tools panel (calibration or map tools) keeps its width of cPanel2 pixels on the right;
    ''' the map takes the rest.
    ''' </summary>
    Private Sub ResizeSplitter()
        If SplitContainer1.Panel2Collapsed Then Exit Sub
        Dim lDistance As Integer = SplitContainer1.Width - cPanel2 - SplitContainer1.SplitterWidth
        If lDistance > SplitContainer1.Panel1MinSize Then SplitContainer1.SplitterDistance = lDistance
    End Sub

    ''' <summary>The visible tools panel fills the right part of the window.</summary>
    Private Sub ResizePanel()
        If SplitContainer1.Panel2Collapsed Then Exit Sub
        ResizeSplitter()
        For Each lPanel As Panel In {pnlCalibrate, pnlMapTiling}
            If lPanel.Visible Then
                lPanel.Location = New Point(0, 0)
                lPanel.Size = SplitContainer1.Panel2.ClientSize
            End If
        Next
    End Sub

    ''' <summary>
    ''' Enables or disables the map tools while a map image is written, and again afterwards;
    ''' the page's Save button is enabled only when there is something to save.
    ''' </summary>
    Private Sub SetControlsMapTiling(ByVal lEnabled As Boolean)
        For Each lPage As TabPage In tabControls.TabPages
            lPage.Enabled = lEnabled
        Next
        If lEnabled Then
            cmdCroSave.Enabled = mFlCropArea
        End If
    End Sub

    ''' <summary>While a map image is being written, the user cannot change tool.</summary>
    Private Sub tabControls_Selecting(ByVal sender As Object, ByVal e As TabControlCancelEventArgs) Handles tabControls.Selecting
        Try
            If Not IsNothing(e.TabPage) AndAlso Not e.TabPage.Enabled Then e.Cancel = True
            mFlCropArea = False
            DrawLayers(picImage, False, False, False, False, False, True, False)
        Catch ex As Exception
            FatalError(New ErrorMessage(ex))
            End
        End Try
    End Sub

#End Region

#Region "Calibration"

    ''' <summary>
    ''' Accepts the calibration: at least two georeference points with coordinates, then the
    ''' coefficients of the map are worked out and the raster map is shown.
    ''' </summary>
    Private Sub cmdAccept_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmdAccept.Click
        Try
            ' The coordinates in the box go into the point being edited first, as Add point keeps them.
            If Not cntCoordinate.ValidateFields(cntCoordinate.TabSelected) Then cntCoordinate.Focus() : Exit Sub
            CntCoordinateSet()
            Cursor = Cursors.WaitCursor
            Dim lCount As Integer = 0
            For Each lPnt As grefpntType In mMap.gref.grefpntCollection
                If lPnt.lon <> 0 OrElse lPnt.lat <> 0 Then lCount += 1
            Next
            If lCount < 2 Then
                Cursor = Cursors.Default
                MessageBox.Show(My.Resources.Messages.InvalidCoord, Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
                Exit Sub
            End If
            Try
                Cartography.FunctionsMap.EvaluateCoeffFor(mMap)
                Cartography.FunctionsMap.EvaluateCoeffInv(mMap)
            Catch ex As Exception
                Cursor = Cursors.Default
                MessageBox.Show(ex.Message, Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
                Exit Sub
            End Try
            Cartography.FunctionsMap.EvaluateCoverMap(mMap)
            mScaleFact = Cartography.FunctionsMap.GetMapMtPixel(mMap) / mZoomFact

            mVisualization = App.eVisType.RasterMap
            pnlCalibrate.Visible = False
            SplitContainer1.Panel2Collapsed = True
            VectMapSize()
            mFlModMap = True
            frmMdi.StatusbarMapTooltip()
        Catch ex As Exception
            FatalError(New ErrorMessage(ex))
            End
        Finally
            frmMdi.SetMenuMdi(True)
            frmMdi.RefreshFileManager()
            DrawLayers(picImage, True, True, True, True, True, True, True)
            Cursor = Cursors.Default
        End Try
    End Sub

    ''' <summary>Leaves the calibration: a map being made is closed, a map being recalibrated gets its old georeference back.</summary>
    Private Sub cmdCancel_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmdCancel.Click
        Try
            If mVisualization = App.eVisType.CalibrateNewMap Then
                mFlModMap = False
                Close()
                Exit Sub
            End If
            If Not IsNothing(mOldMap) Then
                mMap = mOldMap
                mMapDatum = mOldDatum
                mMap.projectionPreset.projection = mOldProjection
            End If
            mVisualization = App.eVisType.RasterMap
            pnlCalibrate.Visible = False
            SplitContainer1.Panel2Collapsed = True
            frmMdi.SetMenuMdi(True)
            DrawLayers(picImage, True, True, True, True, True, True, True)
        Catch ex As Exception
            FatalError(New ErrorMessage(ex))
            End
        End Try
    End Sub

    ''' <summary>The map's information and datum and projection, as the new map wizard asks them.</summary>
    Private Sub cmdMapSetup_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmdMapSetup.Click
        Try
            mnuMapModifyInfoParam()
            lblDatum.Text = mMap.datum.name
            lblProjection.Text = mMap.projectionPreset.projection.name
            cntCoordinate.DatumRif = mMapDatum
            cntCoordinate.DatumMet = mMapDatum
            cntCoordinate.ProjectionMet = mMap.projectionPreset.projection
        Catch ex As Exception
            FatalError(New ErrorMessage(ex))
            End
        End Try
    End Sub

    ''' <summary>The grids of the map being calibrated.</summary>
    Private Sub cmdGridSetup_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmdGridSetup.Click
        Try
            mnuMapModifyGridParam()
        Catch ex As Exception
            FatalError(New ErrorMessage(ex))
            End
        End Try
    End Sub

#End Region

#Region "Grids and outlines"

    ''' <summary>
    ''' Meridians every gridGeo.lonIncrement seconds across the map bounds, in the map datum, and
    ''' (when it differs) the same lines of the standard datum with the reference pen; sub-lines at
    ''' a tenth of the step when asked; labels on the north edge. False when the grid is off, has
    ''' no step, or would draw more than cGridMaxLines lines (then the parallels are not drawn
    ''' either).
    ''' </summary>
    Private Function DrawGrdLon(ByRef gra As Graphics, ByVal subChecked As Boolean, ByVal penGrd As Pen, ByVal penGrdRif As Pen, ByVal penSubGrd As Pen,
                                ByVal fonLab As Font, ByVal bruLab As SolidBrush, ByVal bruBackLab As SolidBrush, ByVal mapBounds As XsdMap.boundsType,
                                ByVal gridGeo As gridGeoType, ByVal mapDatum As XsdDatums.datumType, ByVal mapProjection As projectionType) As Boolean
        Try
            If Not If(mVisualization = App.eVisType.WebMap, mView.WebGridLatLonChecked, mView.GridLatLonChecked) Then Return False
            Dim lLabels As Boolean = If(mVisualization = App.eVisType.WebMap, mView.WebGridLatLonLabChecked, mView.GridLatLonLabChecked)
            If gridGeo.lonIncrement <= 0 Then Return False
            Dim lStep As Double = gridGeo.lonIncrement / 3600
            Dim lStart As Double = Math.Floor(mapBounds.minlon / lStep) * lStep
            If (mapBounds.maxlon - lStart) / lStep > cGridMaxLines Then Return False
            If subChecked Then DrawGrdLines(gra, True, lStep / 10, penSubGrd, Nothing, Nothing, Nothing, mapBounds, mapDatum, mapDatum, mapProjection)
            If mapDatum.idDatum <> gStdDatum.idDatum Then DrawGrdLines(gra, True, lStep, penGrdRif, Nothing, Nothing, Nothing, mapBounds, gStdDatum, mapDatum, mapProjection)
            DrawGrdLines(gra, True, lStep, penGrd, If(lLabels, fonLab, Nothing), bruLab, bruBackLab, mapBounds, mapDatum, mapDatum, mapProjection)
            Return True
        Catch ex As Exception
            Call New ErrorMessage(ex).ShowMessage()
            Return False
        End Try
    End Function

    ''' <summary>Parallels every gridGeo.latIncrement seconds, as DrawGrdLon draws the meridians; labels on the west edge.</summary>
    Private Function DrawGrdLat(ByRef gra As Graphics, ByVal subChecked As Boolean, ByVal penGrd As Pen, ByVal penGrdRif As Pen, ByVal penSubGrd As Pen,
                                ByVal fonLab As Font, ByVal bruLab As SolidBrush, ByVal bruBackLab As SolidBrush, ByVal mapBounds As XsdMap.boundsType,
                                ByVal gridGeo As gridGeoType, ByVal mapDatum As XsdDatums.datumType, ByVal mapProjection As projectionType) As Boolean
        Try
            Dim lLabels As Boolean = If(mVisualization = App.eVisType.WebMap, mView.WebGridLatLonLabChecked, mView.GridLatLonLabChecked)
            If gridGeo.latIncrement <= 0 Then Return False
            Dim lStep As Double = gridGeo.latIncrement / 3600
            Dim lStart As Double = Math.Floor(mapBounds.minlat / lStep) * lStep
            If (mapBounds.maxlat - lStart) / lStep > cGridMaxLines Then Return False
            If subChecked Then DrawGrdLines(gra, False, lStep / 10, penSubGrd, Nothing, Nothing, Nothing, mapBounds, mapDatum, mapDatum, mapProjection)
            If mapDatum.idDatum <> gStdDatum.idDatum Then DrawGrdLines(gra, False, lStep, penGrdRif, Nothing, Nothing, Nothing, mapBounds, gStdDatum, mapDatum, mapProjection)
            DrawGrdLines(gra, False, lStep, penGrd, If(lLabels, fonLab, Nothing), bruLab, bruBackLab, mapBounds, mapDatum, mapDatum, mapProjection)
            Return True
        Catch ex As Exception
            Call New ErrorMessage(ex).ShowMessage()
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Lines of constant longitude (lMeridians) or latitude every lStep degrees of lineDatum, each
    ''' drawn through cGridSamples points so that it follows the projection; with a font, each line
    ''' gets its value as a label at the map's edge.
    ''' </summary>
    Private Sub DrawGrdLines(ByRef gra As Graphics, ByVal lMeridians As Boolean, ByVal lStep As Double, ByVal pen As Pen, ByVal fonLab As Font,
                             ByVal bruLab As SolidBrush, ByVal bruBackLab As SolidBrush, ByVal mapBounds As XsdMap.boundsType,
                             ByVal lineDatum As XsdDatums.datumType, ByVal mapDatum As XsdDatums.datumType, ByVal mapProjection As projectionType)
        Const cGridSamples As Integer = 50
        Dim lMin As Double = If(lMeridians, mapBounds.minlon, mapBounds.minlat)
        Dim lMax As Double = If(lMeridians, mapBounds.maxlon, mapBounds.maxlat)
        Dim lAcrossMin As Double = If(lMeridians, mapBounds.minlat, mapBounds.minlon)
        Dim lAcrossMax As Double = If(lMeridians, mapBounds.maxlat, mapBounds.maxlon)
        Dim lFirst As Long = CLng(Math.Ceiling(lMin / lStep - 0.0000001))
        Dim lLast As Long = CLng(Math.Floor(lMax / lStep + 0.0000001))
        If lLast - lFirst > cGridMaxLines * 10 Then Exit Sub
        For n As Long = lFirst To lLast
            Dim lValue As Double = n * lStep
            Dim lPoints() As Point = Nothing
            For s As Integer = 0 To cGridSamples
                Dim lAcross As Double = lAcrossMin + (lAcrossMax - lAcrossMin) * s / cGridSamples
                Dim lGeo As New GeoCoordRad(DegToRad(If(lMeridians, lValue, lAcross)), DegToRad(If(lMeridians, lAcross, lValue)), 0)
                If lineDatum.idDatum <> mapDatum.idDatum Then lGeo = ConvDatum(lGeo, lineDatum, mapDatum)
                AddPoint(lPoints, lGeo, mapDatum, mapProjection)
            Next
            If lPoints Is Nothing OrElse lPoints.Length < 2 Then Continue For
            gra.DrawLines(pen, lPoints)
            If fonLab IsNot Nothing Then
                Dim lText As String = GetGridLabel(lValue, lMeridians)
                ' A meridian is labelled at its north end, a parallel at its west end.
                Dim lAt As Point = If(lMeridians, lPoints(lPoints.Length - 1), lPoints(0))
                Dim lSize As SizeF = gra.MeasureString(lText, fonLab)
                Dim lRect As New RectangleF(lAt.X + 2, lAt.Y + 2, lSize.Width, lSize.Height)
                If bruBackLab IsNot Nothing Then gra.FillRectangle(bruBackLab, lRect)
                gra.DrawString(lText, fonLab, bruLab, lRect.X, lRect.Y)
            End If
        Next
    End Sub

    ''' <summary>A grid value in the format of the preferences: decimal degrees, degrees and minutes, or degrees, minutes and seconds.</summary>
    Private Shared Function GetGridLabel(ByVal lDeg As Double, ByVal lMeridian As Boolean) As String
        Dim lHemi As String = If(lMeridian, If(lDeg < 0, "W", "E"), If(lDeg < 0, "S", "N"))
        Select Case gPreferences.general.gridLonLatCoordFormat
            Case 1
                Dim crd As CoordDMM = DegToDmm(Math.Abs(lDeg), gPreferences.general.viewDecimalMin)
                Return crd.Degree.ToString & "° " & crd.Minutes.ToString & "' " & lHemi
            Case 2
                Dim crd As CoordDMS = DegToDms(Math.Abs(lDeg), gPreferences.general.viewDecimalSec)
                Return crd.Degree.ToString & "° " & crd.Minutes.ToString & "' " & crd.Seconds.ToString & """ " & lHemi
            Case Else
                Return Math.Round(Math.Abs(lDeg), gPreferences.general.viewDecimalDeg).ToString & "° " & lHemi
        End Select
    End Function

    ''' <summary>
    ''' Lines of constant easting every gridMet.eastIncrement metres of the map's projection over
    ''' the map, sub-lines at a tenth when asked, labels at the top. False when the grid is off, has
    ''' no step or would draw more than cGridMaxLines lines.
    ''' </summary>
    Private Function DrawGrdMetX(ByRef gra As Graphics, ByVal subChecked As Boolean, ByVal penGrd As Pen, ByVal penSubGrd As Pen,
                                 ByVal fonLab As Font, ByVal bruLab As SolidBrush, ByVal bruBackLab As SolidBrush, ByVal gridMet As gridMetType,
                                 ByVal mapDatum As XsdDatums.datumType, ByVal mapProjection As projectionType) As Boolean
        Try
            If Not If(mVisualization = App.eVisType.WebMap, mView.WebGridMetChecked, mView.GridMetChecked) Then Return False
            If gridMet.eastIncrement <= 0 Then Return False
            Dim lLabels As Boolean = If(mVisualization = App.eVisType.WebMap, mView.WebGridMetLabChecked, mView.GridMetLabChecked)
            Return DrawGrdMetLines(gra, True, gridMet.eastIncrement, subChecked, penGrd, penSubGrd, If(lLabels, fonLab, Nothing), bruLab, bruBackLab)
        Catch ex As Exception
            Call New ErrorMessage(ex).ShowMessage()
            Return False
        End Try
    End Function

    ''' <summary>Lines of constant northing every gridMet.northIncrement metres, as DrawGrdMetX; labels at the left.</summary>
    Private Function DrawGrdMetY(ByRef gra As Graphics, ByVal subChecked As Boolean, ByVal penGrd As Pen, ByVal penSubGrd As Pen,
                                 ByVal fonLab As Font, ByVal bruLab As SolidBrush, ByVal bruBackLab As SolidBrush, ByVal gridMet As gridMetType,
                                 ByVal mapDatum As XsdDatums.datumType, ByVal mapProjection As projectionType) As Boolean
        Try
            If gridMet.northIncrement <= 0 Then Return False
            Dim lLabels As Boolean = If(mVisualization = App.eVisType.WebMap, mView.WebGridMetLabChecked, mView.GridMetLabChecked)
            Return DrawGrdMetLines(gra, False, gridMet.northIncrement, subChecked, penGrd, penSubGrd, If(lLabels, fonLab, Nothing), bruLab, bruBackLab)
        Catch ex As Exception
            Call New ErrorMessage(ex).ShowMessage()
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Straight lines of the projected plane across picImage (eastings when lEastings), at whole
    ''' multiples of lStep metres read from the corners of the view.
    ''' </summary>
    Private Function DrawGrdMetLines(ByRef gra As Graphics, ByVal lEastings As Boolean, ByVal lStep As Double, ByVal subChecked As Boolean,
                                     ByVal penGrd As Pen, ByVal penSubGrd As Pen, ByVal fonLab As Font, ByVal bruLab As SolidBrush, ByVal bruBackLab As SolidBrush) As Boolean
        Dim lTopLeft As CartMeters = LPixToDist(New Point(0, 0))
        Dim lBottomRight As CartMeters = LPixToDist(New Point(picImage.Width, picImage.Height))
        Dim lMin As Double = If(lEastings, Math.Min(lTopLeft.X, lBottomRight.X), Math.Min(lTopLeft.Y, lBottomRight.Y))
        Dim lMax As Double = If(lEastings, Math.Max(lTopLeft.X, lBottomRight.X), Math.Max(lTopLeft.Y, lBottomRight.Y))
        If (lMax - lMin) / lStep > cGridMaxLines Then Return False
        For Each lPass As Double In If(subChecked, {lStep / 10, lStep}, {lStep})
            Dim lPen As Pen = If(lPass = lStep, penGrd, penSubGrd)
            For n As Long = CLng(Math.Ceiling(lMin / lPass)) To CLng(Math.Floor(lMax / lPass))
                Dim lValue As Double = n * lPass
                Dim p1 As Point, p2 As Point
                If lEastings Then
                    p1 = LDistToPix(New CartMeters(lValue, lTopLeft.Y, 0))
                    p2 = LDistToPix(New CartMeters(lValue, lBottomRight.Y, 0))
                Else
                    p1 = LDistToPix(New CartMeters(lTopLeft.X, lValue, 0))
                    p2 = LDistToPix(New CartMeters(lBottomRight.X, lValue, 0))
                End If
                gra.DrawLine(lPen, p1, p2)
                If lPass = lStep AndAlso fonLab IsNot Nothing Then
                    Dim lText As String = Math.Round(lValue).ToString("0")
                    Dim lSize As SizeF = gra.MeasureString(lText, fonLab)
                    Dim lRect As New RectangleF(If(lEastings, p1.X + 2, 2), If(lEastings, 2, p1.Y + 2), lSize.Width, lSize.Height)
                    If bruBackLab IsNot Nothing Then gra.FillRectangle(bruBackLab, lRect)
                    gra.DrawString(lText, fonLab, bruLab, lRect.X, lRect.Y)
                End If
            Next
        Next
        Return True
    End Function

    ''' <summary>
    ''' Outlines of the indexed maps that fall in the view, as DrawGpxBou draws the GPX files: a
    ''' selected map with a wider pen, its file name as label when asked.
    ''' </summary>
    Private Sub DrawMapBou(ByRef gra As Graphics, ByVal penMap As Pen, ByVal bruAreMap As SolidBrush, ByVal fonMap As Font, ByVal bruMap As SolidBrush,
                           ByVal mapDatum As XsdDatums.datumType, ByVal mapProjection As projectionType)
        Try
            If Not mView.MapsBoundsChecked Then Exit Sub
            If gIndexedMaps Is Nothing Then Exit Sub

            Using penMapSel As New Pen(penMap.Color, penMap.Width + cPenWidthSelectedIncr)
                For i As Integer = 0 To gIndexedMaps.indexedMapCollection.Count - 1
                    Dim indexedMap As XsdIndexedMaps.indexedMapType = gIndexedMaps.indexedMapCollection(i)
                    If IsNothing(indexedMap.metadata) OrElse IsNothing(indexedMap.metadata.bounds) Then Continue For
                    Dim srceBou As XsdIndexedMaps.boundsType = indexedMap.metadata.bounds
                    Dim srceDatum As XsdDatums.datumType = Nothing
                    If Not IsNothing(indexedMap.datum) Then srceDatum = GetDatumById(gDatums, indexedMap.datum.idDatum)
                    If IsNothing(srceDatum) Then srceDatum = gStdDatum

                    Dim srceXYarr() As (gx As Double, gy As Double) = {(Convert.ToDouble(srceBou.minlon), Convert.ToDouble(srceBou.maxlat)),
                                                                   (Convert.ToDouble(srceBou.maxlon), Convert.ToDouble(srceBou.maxlat)),
                                                                   (Convert.ToDouble(srceBou.maxlon), Convert.ToDouble(srceBou.minlat)),
                                                                   (Convert.ToDouble(srceBou.minlon), Convert.ToDouble(srceBou.minlat)),
                                                                   (Convert.ToDouble(srceBou.minlon), Convert.ToDouble(srceBou.maxlat))}
                    Dim dstePointArr As Point() = Nothing
                    Dim visible As Boolean = False
                    For Each srceXY In srceXYarr
                        Dim srceGeo As GeoCoordRad = ConvDatum(New GeoCoordRad(DegToRad(srceXY.gx), DegToRad(srceXY.gy), 0), srceDatum, mapDatum)
                        Dim dsteCmt As CartMeters = AddPoint(dstePointArr, srceGeo, mapDatum, mapProjection)
                        If dsteCmt IsNot Nothing AndAlso IsVisiblePoint(gra, LDistToPix(dsteCmt)) Then visible = True
                    Next

                    If visible AndAlso dstePointArr IsNot Nothing AndAlso dstePointArr.Length >= 1 Then
                        Dim mapName As String = indexedMap.mapFilename
                        Dim mapToolTip As String = My.Resources.Messages.DescMap & ": " & indexedMap.mapFilename
                        If Not IsNothing(indexedMap.metadata.name) AndAlso indexedMap.metadata.name <> "" Then mapToolTip &= vbCr & vbLf & indexedMap.metadata.name
                        If Not IsNothing(indexedMap.datum) Then mapToolTip &= vbCr & vbLf & indexedMap.datum.name
                        Dim gPathMap As New Drawing2D.GraphicsPath
                        gPathMap.AddLines(dstePointArr)
                        AddAnnotation(AnnotationType.map, i, -1, -1, -1, -1, mapName, mapToolTip, indexedMap.mapFilename, True, gPathMap, "", 0, 0)
                        DrawPath(gra, gPathMap, If(indexedMap.selected, penMapSel, penMap), bruAreMap)
                        If mView.MapsLabChecked Then
                            DrawLabel(gra, New FileInfo(indexedMap.mapFilename).Name, fonMap, bruMap, dstePointArr(0), New Point(cPosLabelXIncrMap, cPosLabelYIncrMap), 0)
                        End If
                    End If
                Next
            End Using
        Catch ex As Exception
            Call New ErrorMessage(ex).ShowMessage()
        End Try
    End Sub

#End Region

#Region "Zoom"

    ''' <summary>
    ''' Brings the selected objects (waypoints, routes, tracks, place names, photos) into the
    ''' middle of the view; a web map centres on them, the others zoom so that they fill it.
    ''' </summary>
    Private Sub ZoomToSelectedObject()
        Dim lMinLon As Double = Double.MaxValue, lMaxLon As Double = Double.MinValue
        Dim lMinLat As Double = Double.MaxValue, lMaxLat As Double = Double.MinValue
        Dim lAdd = Sub(lon As Decimal, lat As Decimal)
                       lMinLon = Math.Min(lMinLon, lon) : lMaxLon = Math.Max(lMaxLon, lon)
                       lMinLat = Math.Min(lMinLat, lat) : lMaxLat = Math.Max(lMaxLat, lat)
                   End Sub
        For Each lFile In gGpxs.gpxFileCollection
            For Each lWpt As XsdGpx.wptType In lFile.gpxs.wptCollection
                If lWpt.extensions.wptoptions.selected Then lAdd(lWpt.lon, lWpt.lat)
            Next
            For Each lRte As XsdGpx.rteType In lFile.gpxs.rteCollection
                If Not lRte.extensions.rteoptions.selected Then Continue For
                For Each lPnt As XsdGpx.wptType In lRte.rteptCollection
                    lAdd(lPnt.lon, lPnt.lat)
                Next
            Next
            For Each lTrk As XsdGpx.trkType In lFile.gpxs.trkCollection
                If Not lTrk.extensions.trkoptions.selected Then Continue For
                For Each lSeg As XsdGpx.trksegType In lTrk.trksegCollection
                    For Each lPnt As XsdGpx.wptType In lSeg.trkptCollection
                        lAdd(lPnt.lon, lPnt.lat)
                    Next
                Next
            Next
        Next
        For Each lFile In gToponyms.toponymFileCollection
            For Each lTop As XsdToponyms.toponymType In lFile.toponyms.toponymCollection
                If lTop.selected Then lAdd(lTop.lon, lTop.lat)
            Next
        Next
        For Each lFile In gPhotos.photoFileCollection
            For Each lPho As XsdPhotos.photoType In lFile.photos.photoCollection
                If lPho.selected Then lAdd(lPho.lon, lPho.lat)
            Next
        Next
        If lMinLon > lMaxLon Then Exit Sub

        Dim lCenter As New GeoCoordRad(DegToRad((lMinLon + lMaxLon) / 2), DegToRad((lMinLat + lMaxLat) / 2), 0)
        If mVisualization = App.eVisType.WebMap Then
            CenterMap(lCenter, True)
            Exit Sub
        End If

        ' Zoom so that the corners of the selection fit the view, then centre on it.
        Dim lCorner1 As CartMeters = ConvDatum(New GeoCoordRad(DegToRad(lMinLon), DegToRad(lMinLat), 0), gGpxDatum, mMapDatum).ProjectionForward(mMapDatum, mMap.projectionPreset.projection)
        Dim lCorner2 As CartMeters = ConvDatum(New GeoCoordRad(DegToRad(lMaxLon), DegToRad(lMaxLat), 0), gGpxDatum, mMapDatum).ProjectionForward(mMapDatum, mMap.projectionPreset.projection)
        If lCorner1 IsNot Nothing AndAlso lCorner2 IsNot Nothing Then
            Dim lPix1 As Point = LDistToPix(lCorner1)
            Dim lPix2 As Point = LDistToPix(lCorner2)
            Dim lWidth As Double = Math.Max(Math.Abs(lPix2.X - lPix1.X), 1) * 1.2
            Dim lHeight As Double = Math.Max(Math.Abs(lPix2.Y - lPix1.Y), 1) * 1.2
            Dim lRatio As Double = Math.Min(picImage.Width / lWidth, picImage.Height / lHeight)
            If mVisualization = App.eVisType.VectorialMap Then
                SetScale(Math.Min(Math.Max(mScaleFact / lRatio, cScaleFactorMin), cScaleFactorMax))
            Else
                SetZoom(Math.Min(Math.Max(mZoomFact * lRatio, cZoomFactorMin), cZoomFactorMax))
            End If
        End If
        CenterMap(lCenter, True)
    End Sub

#End Region

End Class
