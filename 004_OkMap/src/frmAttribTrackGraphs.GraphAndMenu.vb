Imports Cartography
Imports Cartography.Functions
Imports Cartography.FunctionsCoord
Imports Cartography.XsdGpx
Imports WeifenLuo.WinFormsUI.Docking
Imports WinForm

' The pieces of the track graphs window that its other files call or that its context menu needs:
' DrawGraph, which every option of the window redraws through, and the handlers of the menu on a
' point of the graph. The graph is set up from the altitude profile preferences the way
' frmAttribTracksPerformance sets up its bar graph.
Partial Friend Class frmAttribTrackGraphs
    Inherits DockContent

#Region "Graph"

    ''' <summary>
    ''' Draws the selected Y value against the selected X axis (distance or time), one graph point
    ''' per track point in segment order, so the point index the graph reports maps back to
    ''' segment and point as graGraph_MouseMovePoint does.
    ''' </summary>
    Friend Sub DrawGraph()
        ' An ObjectDisposedException thrown anywhere in the redraw is swallowed, so the graph is
        ' simply left as it was. Any other exception is reported, and the application ends.
        Try
            ' The redraw needs the computed segments and a choice in both combos. Without them it
            ' returns before touching the graph.
            If IsNothing(mTrkComputeData.lSegments) OrElse IsNothing(cboXAxes.SelectedItem) OrElse IsNothing(cboYAxes.SelectedItem) Then Exit Sub
            CloseOwnedInfoForms()

            ' The X axis is picked by comparing the combo text with the localized resource string.
            ' Any choice other than time means distance.
            Dim lXTime As Boolean = cboXAxes.SelectedItem.ToString = My.Resources.Messages.TrkGraTime
            ' The display name is kept because GraphValue matches on it and every tip is labelled
            ' with it.
            Dim lY As String = cboYAxes.SelectedItem.ToString

            ' Values in the units of the preferences; a value the track lacks (MinValue) takes the
            ' previous one, so the line stays continuous and indexes stay one per point.
            Dim lPoints As New List(Of LineGraph.PointType)
            ' DEM points are collected only for track points that have a DEM elevation. This list
            ' can be shorter than lPoints, so its indexes do not follow track point order.
            Dim lDem As New List(Of LineGraph.PointType)
            ' Starts at 0, so points that lack a value before the first valid one are plotted at
            ' 0.
            Dim lLastY As Double = 0
            For iSeg As Integer = 0 To mTrkComputeData.lSegments.Length - 1
                If IsNothing(mTrkComputeData.lSegments(iSeg).points) Then Continue For
                For iPnt As Integer = 0 To mTrkComputeData.lSegments(iSeg).points.Length - 1
                    Dim p As FunctionsGpx.TrkPointType = mTrkComputeData.lSegments(iSeg).points(iPnt)
                    ' timeFromBegin is in seconds and is shown in minutes; for example, 5400 s
                    ' plots at x = 90. Distance is divided by the distance scale of the
                    ' preferences.
                    Dim x As Double = If(lXTime, p.timeFromBegin / 60, p.distanceFromBegin / App.gDistanceScale)
                    Dim y As Double = GraphValue(p, lY)
                    ' When altitude is graphed with GPS errors ignored, a raw elevation of exactly
                    ' 0 also repeats the previous value. For example, elevations 512, 0, 515 plot
                    ' as 512, 512, 515.
                    If y = Double.MinValue OrElse (chkIgnoreGpsErrors.Checked AndAlso lY = My.Resources.Messages.TrkGraAltitude AndAlso p.ele = 0) Then y = lLastY
                    lLastY = y

                    Dim lPoint As New LineGraph.PointType With {.point = New PointF(CSng(x), CSng(y)), .comment = ""}
                    ' The tip is built from the unsmoothed y rounded to 2 decimals, so it keeps
                    ' that value even after smoothing.
                    lPoint.tip = cboXAxes.SelectedItem.ToString & ": " & Math.Round(x, 2).ToString & vbCrLf & lY & ": " & Math.Round(y, 2).ToString
                    ' The three comment sources overwrite each other in order. On the same point,
                    ' a toponym name wins over a waypoint name, which wins over the segment label.
                    If chkShowSegments.Checked AndAlso iPnt = 0 Then lPoint.comment = My.Resources.Messages.DescTrkSeg & " " & (iSeg + 1).ToString
                    If chkShowWaypoints.Checked AndAlso Not String.IsNullOrEmpty(p.wptName) Then lPoint.comment = p.wptName
                    If chkShowToponyms.Checked AndAlso Not String.IsNullOrEmpty(p.topName) Then lPoint.comment = p.topName
                    lPoints.Add(lPoint)

                    ' The DEM line is always scaled as an elevation, whichever Y value is chosen.
                    ' Its values are plotted on the same Y scale.
                    If chkShowDemData.Checked AndAlso p.eleDem <> Double.MinValue Then
                        lDem.Add(New LineGraph.PointType With {.point = New PointF(CSng(x), CSng(p.eleDem / App.gElevationScale)), .tip = "DEM: " & Math.Round(p.eleDem / App.gElevationScale, 2).ToString, .comment = ""})
                    End If
                Next
            Next
            ' With fewer than 2 points, nothing is drawn and no scale is computed.
            If lPoints.Count < 2 Then Exit Sub

            ' Moving average over the chosen (odd) number of points.
            If chkSmoothing.Checked AndAlso IsNumeric(cboSmoothing.Text) Then
                ' Integer division gives the half window: 5 gives 2, so each point averages itself
                ' and two neighbours on each side. An even entry such as 4 also gives 2, and 1
                ' gives 0, which leaves the line unchanged.
                Dim lHalf As Integer = CInt(cboSmoothing.Text) \ 2
                ' Averages go into a separate array so every window reads original values. Writing
                ' back in place would feed already smoothed values into later windows.
                Dim lSmooth(lPoints.Count - 1) As Single
                For i As Integer = 0 To lPoints.Count - 1
                    Dim lSum As Double = 0
                    Dim lNum As Integer = 0
                    ' The window is clipped at both ends and lNum counts only the points really
                    ' summed. For example, with a half window of 2, point 0 averages points 0 to 2
                    ' and divides by 3.
                    For j As Integer = Math.Max(0, i - lHalf) To Math.Min(lPoints.Count - 1, i + lHalf)
                        lSum += lPoints(j).point.Y
                        lNum += 1
                    Next
                    lSmooth(i) = CSng(lSum / lNum)
                Next
                ' Only Y is replaced. X, tip and comment keep their values, so point indexes and
                ' the X scale do not move.
                For i As Integer = 0 To lPoints.Count - 1
                    Dim lPoint As LineGraph.PointType = lPoints(i)
                    lPoint.point = New PointF(lPoint.point.X, lSmooth(i))
                    lPoints(i) = lPoint
                Next
            End If

            ' Extents are taken after smoothing, so the scale fits the line actually drawn.
            Dim lMinX As Double = lPoints.Min(Function(p) p.point.X)
            Dim lMaxX As Double = lPoints.Max(Function(p) p.point.X)
            Dim lMinY As Double = lPoints.Min(Function(p) p.point.Y)
            Dim lMaxY As Double = lPoints.Max(Function(p) p.point.Y)
            ' DEM values widen only the Y range. Their X values come from the same track points,
            ' so they already lie within the X range.
            If lDem.Count > 0 Then
                lMinY = Math.Min(lMinY, lDem.Min(Function(p) p.point.Y))
                lMaxY = Math.Max(lMaxY, lDem.Max(Function(p) p.point.Y))
            End If

            'parametri grafici
            graGraph.GradientTopColor = RgbToColor(App.gPreferences.altProfile.gradientTop)
            graGraph.GradientBottomColor = RgbToColor(App.gPreferences.altProfile.gradientBottom)
            graGraph.TitleFont = GpxStyleToFont(App.gPreferences.altProfile.title.text.font)
            graGraph.TitleColor = RgbToColor(App.gPreferences.altProfile.title.text.color)
            graGraph.GridColor = RgbToColor(App.gPreferences.altProfile.grid.line.color)
            graGraph.GridLineWidth = CSng(App.gPreferences.altProfile.grid.line.width)
            graGraph.UnitFont = GpxStyleToFont(App.gPreferences.altProfile.labels.text.font)
            graGraph.UnitColor = RgbToColor(App.gPreferences.altProfile.labels.text.color)
            graGraph.CommentsLineColor = RgbToColor(App.gPreferences.altProfile.commentsLine.line.color)
            graGraph.CommentsLineWidth = CSng(App.gPreferences.altProfile.commentsLine.line.width)
            graGraph.CommentsFont = GpxStyleToFont(App.gPreferences.altProfile.comments.text.font)
            graGraph.CommentsColor = RgbToColor(App.gPreferences.altProfile.comments.text.color)
            graGraph.CommentsRows = App.gPreferences.altProfile.commentsRows
            graGraph.ShowGridLines = chkShowGrid.Checked
            graGraph.ShowZeroLine = chkShowZeroLine.Checked
            graGraph.AutoInfo = chkAutoInfo.Checked
            graGraph.MarginTitle = 0
            ' Room for the comment band comes from the preferences, and only when segments,
            ' waypoints or toponyms are to be labelled.
            graGraph.MarginComments = If(chkShowSegments.Checked Or chkShowWaypoints.Checked Or chkShowToponyms.Checked, App.gPreferences.altProfile.commentsPixels, 0)
            graGraph.MarginTop = 10
            graGraph.MarginRight = 70
            graGraph.MarginBottom = 10
            graGraph.MarginLeft = 10
            graGraph.MarginLeftUnits = 0
            graGraph.MarginBottomUnits = 0
            graGraph.XMeasureUnit = If(lXTime, LineGraph.MeasureUnit.Minutes, LineGraph.MeasureUnit.Number)
            ' Minutes are used for Y only when Time is the Y value, matching GraphValue dividing
            ' seconds by 60.
            graGraph.YMeasureUnit = If(lY = My.Resources.Messages.TrkGraTime, LineGraph.MeasureUnit.Minutes, LineGraph.MeasureUnit.Number)
            graGraph.Title = If(chkShowTitle.Checked, mTrkComputeData.lTrkName, "")

            'zoom: the trackbars run 10 to 60, that is 1x to 6x the panel
            pnlGraph.AutoScroll = True
            ' For example, an 800 px wide panel with the trackbar at 25 gives a 2000 px graph.
            ' AutoScroll lets the panel scroll over the larger graph.
            graGraph.Width = CInt(pnlGraph.Width * trkZoomX.Value / 10)
            graGraph.Height = CInt(pnlGraph.Height * trkZoomY.Value / 10)
            lblGraphWidth.Text = graGraph.Width.ToString
            lblGraphHeight.Text = graGraph.Height.ToString

            'scale: 5% headroom (cMargin), units in steps of 1, 2, 5 x 10^n, at most 20 divisions
            Dim lRangeY As Double = Math.Max(lMaxY - lMinY, 1)
            ' For example, distances from 0 to 47.3 give a unit of 5, because 1 and 2 would give
            ' more than 20 divisions. The scale then runs from 0 to 50.
            graGraph.XScaleUnits = ScaleUnits(lMaxX - lMinX)
            ' For example, altitudes from 400 to 1200 give a range of 800, and 880 with the
            ' margin, so the unit is 50. Minimum is floor(360/50)*50 = 350 and maximum is
            ' ceil(1240/50)*50 = 1250.
            graGraph.YScaleUnits = ScaleUnits(lRangeY * (1 + 2 * cMargin))
            graGraph.XScaleMin = CLng(Math.Floor(lMinX / graGraph.XScaleUnits) * graGraph.XScaleUnits)
            graGraph.XScaleMax = CLng(Math.Ceiling(lMaxX / graGraph.XScaleUnits) * graGraph.XScaleUnits)
            ' When every point shares one X, such as a track that never moves, minimum and maximum
            ' coincide. The maximum is then pushed one unit up, so the axis never has zero width.
            If graGraph.XScaleMax <= graGraph.XScaleMin Then graGraph.XScaleMax = graGraph.XScaleMin + graGraph.XScaleUnits
            graGraph.YScaleMin = CLng(Math.Floor((lMinY - lRangeY * cMargin) / graGraph.YScaleUnits) * graGraph.YScaleUnits)
            graGraph.YScaleMax = CLng(Math.Ceiling((lMaxY + lRangeY * cMargin) / graGraph.YScaleUnits) * graGraph.YScaleUnits)

            ' The sheet is initialized only after every property and scale above is set. The track
            ' line and then the DEM line are drawn onto it.
            graGraph.InitializeGraphSheet()
            Dim lPlot As LineGraph.PlotType = If(chkSpline.Checked, LineGraph.PlotType.Curve, LineGraph.PlotType.LineGraph)
            Dim lLineColor As Color = RgbToColor(App.gPreferences.altProfile.line.line.color)
            Dim lLineWidth As Single = CSng(App.gPreferences.altProfile.line.line.width)
            If chkShowPoints.Checked Then
                ' The overload with the extra colour is used only when Show points is checked, and
                ' it is given the line colour.
                graGraph.DrawGraph(lPoints.ToArray, lPlot, lLineColor, lLineWidth, 6, lLineColor)
            Else
                graGraph.DrawGraph(lPoints.ToArray, lPlot, lLineColor, lLineWidth, 6)
            End If
            ' The DEM line is drawn in the grid colour, and only with at least two points to join.
            If lDem.Count > 1 Then graGraph.DrawGraph(lDem.ToArray, lPlot, RgbToColor(App.gPreferences.altProfile.grid.line.color), lLineWidth, 6)

        Catch ex1 As ObjectDisposedException
        Catch ex As Exception
            App.FatalError(New ErrorMessage(ex))
            End
        End Try
    End Sub

    ''' <summary>
    ''' The value of one track point for a Y axis name, in the units of the preferences, or
    ''' Double.MinValue when the point has none.
    ''' </summary>
    Private Function GraphValue(ByVal p As FunctionsGpx.TrkPointType, ByVal lY As String) As Double
        ' Cases are compared with the localized resource strings. A name that matches none falls
        ' through to Double.MinValue, and DrawGraph then plots every point at its previous value,
        ' starting from 0.
        Select Case lY
            ' Double.MinValue is returned unscaled so DrawGraph still recognizes a missing value.
            ' Divided, it would become an ordinary number.
            Case My.Resources.Messages.TrkGraAltitude : Return If(p.ele = Double.MinValue, p.ele, p.ele / App.gElevationScale)
            Case My.Resources.Messages.TrkGraSpeed : Return If(p.speed = Double.MinValue, p.speed, p.speed / App.gSpeedScale)
            Case My.Resources.Messages.TrkGraRateUphill : Return If(p.rateHill = Double.MinValue, p.rateHill, p.rateHill / App.gRateScale)
            ' Slope, temperatures, depth and the estimates are returned as stored, with no
            ' scaling. A Double.MinValue they hold still passes through as missing.
            Case My.Resources.Messages.TrkGraSlope : Return p.slopePerc
            Case My.Resources.Messages.TrkGraTime : Return If(p.timeFromBegin = Double.MinValue, p.timeFromBegin, p.timeFromBegin / 60)
            ' Distance has no missing value and is always scaled.
            Case My.Resources.Messages.TrkGraDistance : Return p.distanceFromBegin / App.gDistanceScale
            Case My.Resources.Messages.TrkGraExtATemp : Return p.extATemp
            Case My.Resources.Messages.TrkGraExtWTemp : Return p.extWTemp
            Case My.Resources.Messages.TrkGraExtDepth : Return p.extDepth
            ' Heart rate and cadence are integers that use Integer.MinValue when missing. They are
            ' mapped to Double.MinValue because the converted Integer.MinValue is a different
            ' double.
            Case My.Resources.Messages.TrkGraExtHR : Return If(p.extHR = Integer.MinValue, Double.MinValue, p.extHR)
            Case My.Resources.Messages.TrkGraExtCad : Return If(p.extCad = Integer.MinValue, Double.MinValue, p.extCad)
            Case My.Resources.Messages.TrkGraExtSpeed : Return If(p.extSpeed = Double.MinValue, p.extSpeed, p.extSpeed / App.gSpeedScale)
            Case My.Resources.Messages.TrkGraEstSunExposure : Return p.estSunExposure
            Case My.Resources.Messages.TrkGraEstTemperature : Return p.estTemperature
            Case My.Resources.Messages.TrkGraEstEffort : Return p.estEffort
        End Select
        Return Double.MinValue
    End Function

    ''' <summary>
    ''' Grid step for a range: 1, 2 or 5 times a power of ten, giving at most 20 divisions.
    ''' </summary>
    Private Function ScaleUnits(ByVal lRange As Double) As Integer
        ' Units grow 1, 2, 5, 10, 20, 50, 100 and so on. Only a unit starting with 2 is multiplied
        ' by 2.5, and every other one is doubled. A range of 20 or less, including 0, keeps unit
        ' 1.
        Dim lUnit As Integer = 1
        Do While lRange / lUnit > 20
            If CStr(lUnit).StartsWith("2") Then lUnit = CInt(lUnit * 2.5) Else lUnit *= 2
        Loop
        Return lUnit
    End Function

#End Region

#Region "Context menu"

    ''' <summary>
    ''' The menu acts on the track point under the mouse, so it does not open away from a point.
    ''' </summary>
    Private Sub ContextMenuStrip1_Opening(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles ContextMenuStrip1.Opening
        Try
            ' Either index at -1 means the mouse is not over a point. The cursor is reset in both
            ' cases.
            If mSeg = -1 Or mPnt = -1 Then e.Cancel = True
            graGraph.Cursor = Cursors.Default
        Catch ex As Exception
            App.FatalError(New ErrorMessage(ex))
            End
        End Try
    End Sub

    ''' <summary>
    ''' The point under the mouse, in the GPX datum.
    ''' </summary>
    Private Function PointCoord() As GeoCoordRad
        ' Reads the raw GPX point at the indexes the menu was opened on. Longitude comes before
        ' latitude and altitude is 0, the same order ExternalServices uses.
        Dim lPnt As wptType = mTrk.trksegCollection(mSeg).trkptCollection(mPnt)
        Return New GeoCoordRad(DegToRad(CDbl(lPnt.lon)), DegToRad(CDbl(lPnt.lat)), 0)
    End Function

    Private Sub cmnObjInfo_Click(sender As Object, e As EventArgs) Handles cmnObjInfo.Click
        Try
            ' The computed data is read at the same segment and point indexes as mTrk, so both
            ' must keep the same layout.
            Dim p As FunctionsGpx.TrkPointType = mTrkComputeData.lSegments(mSeg).points(mPnt)
            ' Distance is rounded to the decimals of the preferences and followed by the unit's
            ' short name.
            Dim lInfo As String = My.Resources.Messages.DescTrk & ": " & mTrkComputeData.lTrkName &
                vbCrLf & My.Resources.Messages.TrkGraDistance & ": " & Math.Round(p.distanceFromBegin / App.gDistanceScale, App.gPreferences.distance.decimal).ToString & " " & App.gDistanceNick
            If p.timeFromBegin <> Double.MinValue Then
                ' Hours come from TotalHours, so a time over a day keeps counting. For example,
                ' 93784 s shows as 26:03:04.
                Dim lTs As New TimeSpan(0, 0, CInt(p.timeFromBegin))
                lInfo &= vbCrLf & My.Resources.Messages.TrkGraTime & ": " & Math.Floor(lTs.TotalHours).ToString & ":" & Format(lTs.Minutes, "00") & ":" & Format(lTs.Seconds, "00")
            End If
            ' A value the point lacks is left out of the text rather than shown as a number.
            If p.ele <> Double.MinValue Then lInfo &= vbCrLf & My.Resources.Messages.TrkGraAltitude & ": " & Math.Round(p.ele / App.gElevationScale, App.gPreferences.elevation.decimal).ToString & " " & App.gElevationNick
            If p.speed <> Double.MinValue Then lInfo &= vbCrLf & My.Resources.Messages.TrkGraSpeed & ": " & Math.Round(p.speed / App.gSpeedScale, App.gPreferences.speed.decimal).ToString & " " & App.gSpeedNick
            If Not String.IsNullOrEmpty(p.wptDescription) Then lInfo &= vbCrLf & p.wptDescription
            If Not String.IsNullOrEmpty(p.topDescription) Then lInfo &= vbCrLf & p.topDescription
            ' A new window is made each time. Because the field is declared WithEvents, assigning
            ' it hooks the Load handler that places the window by the cursor and the KeyPress
            ' handler that closes it on Escape.
            frmAttribObjGraph = New frmAttribObjGraph()
            frmAttribObjGraph.mObjInfo = lInfo
            FunctionsFrm.VisualizzaForm(frmAttribObjGraph, Nothing, DockState.Float, Me, False)
        Catch ex As Exception
            App.FatalError(New ErrorMessage(ex))
            End
        End Try
    End Sub

    ''' <summary>
    ''' Marks the graphed track as selected and redraws the maps.
    ''' </summary>
    Private Sub cmnSelectTrack_Click(sender As Object, e As EventArgs) Handles cmnSelectTrack.Click
        Try
            ' The flag is set on the track object itself, then the menus and the maps are
            ' refreshed to show it.
            mTrk.extensions.trkoptions.selected = True
            frmMdi.SetMenuMdi(True)
            frmMdi.DrawMapForms(False, False, False, False, True, False, False, Nothing)
        Catch ex As Exception
            App.FatalError(New ErrorMessage(ex))
            End
        End Try
    End Sub

    Private Sub cmnCooCopy_Click(sender As Object, e As EventArgs) Handles cmnCooCopy.Click
        Try
            ' Copied in the standard datum, as the lists copy coordinates.
            CoordinateClipboard.SetHistoryCoordinates(ConvDatum(PointCoord, App.gGpxDatum, App.gStdDatum), App.gPreferences.general.viewDecimalDeg)
        Catch ex As Exception
            App.FatalError(New ErrorMessage(ex))
            End
        End Try
    End Sub

    ''' <summary>
    ''' The point becomes the found position and the maps are centred on it.
    ''' </summary>
    Private Sub cmnCooSet_Click(sender As Object, e As EventArgs) Handles cmnCooSet.Click
        Try
            ' Stored in the GPX datum as PointCoord returns it, unlike the copy above, and passed
            ' on to the redraw as the position to centre on.
            App.gGeoCoordFind = PointCoord()
            frmMdi.SetMenuMdi(True)
            frmMdi.DrawMapForms(True, True, True, True, True, True, True, App.gGeoCoordFind)
        Catch ex As Exception
            App.FatalError(New ErrorMessage(ex))
            End
        End Try
    End Sub

    ''' <summary>
    ''' Adds a waypoint at the point to the current GPX file (a new unnamed file when none is
    ''' loaded), numbered and with the point's elevation.
    ''' </summary>
    Private Sub cmnCooSaveWaypoint_Click(sender As Object, e As EventArgs) Handles cmnCooSaveWaypoint.Click
        Try
            ' With no GPX file loaded, an unnamed file is created at index 0 and made current. It
            ' is flagged as modified, so it counts as unsaved.
            If IsNothing(App.gGpxs.gpxFileCollection) OrElse App.gGpxs.gpxFileCollection.Count = 0 Then
                App.gGpxs.gpxFileCollection.Add()
                App.gGpxs.gpxFileCollection(0).gpxs = New gpx
                App.gGpxs.gpxFileCollection(0).fileNameGpx = ""
                App.gGpxs.gpxFileCollection(0).flModGpx = True
                App.gGpxs.currentGpx = 0
            End If
            Dim lPnt As wptType = mTrk.trksegCollection(mSeg).trkptCollection(mPnt)
            Dim wpt As New wptType
            wpt.lat = lPnt.lat
            wpt.lon = lPnt.lon
            ' Elevation is copied only when the track point has one; otherwise the waypoint gets
            ' none.
            If lPnt.peleSpecified Then wpt.ele = lPnt.ele
            ' The name is the next free waypoint number of the current file, as text.
            wpt.name = Cartography.FunctionsGpx.GetNewWaypointNum(App.gGpxs.gpxFileCollection(App.gGpxs.currentGpx).gpxs).ToString
            App.gGpxs.gpxFileCollection(App.gGpxs.currentGpx).gpxs.wptCollection.Add(wpt)
            ' Bounds are recomputed after the add, so they include the new waypoint.
            Cartography.FunctionsGpx.SetGpxBounds(App.gGpxs.gpxFileCollection(App.gGpxs.currentGpx).gpxs)
            App.gGpxs.gpxFileCollection(App.gGpxs.currentGpx).flModGpx = True
            ' The undo step is recorded only after the waypoint is added and the file flagged. The
            ' status bar, menus, maps and file manager then follow.
            FunctionsGpx.UndoRedoMemoAction()
            frmMdi.StatusBarGpx()
            frmMdi.SetMenuMdi(True)
            frmMdi.DrawMapForms(False, False, False, False, True, False, False, Nothing)
            frmMdi.RefreshFileManager()
        Catch ex As Exception
            App.FatalError(New ErrorMessage(ex))
            End
        End Try
    End Sub

    ''' <summary>
    ''' Adds a toponym at the point to the current toponym file (a new unnamed file when none is
    ''' loaded).
    ''' </summary>
    Private Sub cmnCooSaveToponym_Click(sender As Object, e As EventArgs) Handles cmnCooSaveToponym.Click
        Try
            ' Same steps as for a waypoint, on the toponym collections. Here no bounds are
            ' recomputed.
            If IsNothing(App.gToponyms.toponymFileCollection) OrElse App.gToponyms.toponymFileCollection.Count = 0 Then
                App.gToponyms.toponymFileCollection.Add()
                App.gToponyms.toponymFileCollection(0).toponyms = New XsdToponyms.toponyms
                App.gToponyms.toponymFileCollection(0).fileNameTop = ""
                App.gToponyms.toponymFileCollection(0).flModTop = True
                App.gToponyms.currentTop = 0
            End If
            Dim lPnt As wptType = mTrk.trksegCollection(mSeg).trkptCollection(mPnt)
            Dim top As New XsdToponyms.toponymType
            top.lat = lPnt.lat
            top.lon = lPnt.lon
            If lPnt.peleSpecified Then top.ele = lPnt.ele
            top.name = FunctionsTop.GetNewToponymNum(App.gToponyms.toponymFileCollection(App.gToponyms.currentTop).toponyms).ToString
            App.gToponyms.toponymFileCollection(App.gToponyms.currentTop).toponyms.toponymCollection.Add(top)
            App.gToponyms.toponymFileCollection(App.gToponyms.currentTop).flModTop = True
            FunctionsGpx.UndoRedoMemoAction()
            frmMdi.StatusBarTop()
            frmMdi.SetMenuMdi(True)
            frmMdi.DrawMapForms(False, False, True, False, False, False, False, Nothing)
            frmMdi.RefreshFileManager()
        Catch ex As Exception
            App.FatalError(New ErrorMessage(ex))
            End
        End Try
    End Sub

    Private Sub cmnCooInfoLocation_Click(sender As Object, e As EventArgs) Handles cmnCooInfoLocation.Click
        Try
            ' The almanac gets the point as PointCoord returns it, in the GPX datum, together with
            ' the default datum and projection.
            VisualizzaForm(New frmMapAlmanac With {.mCoordObserver = PointCoord(), .mDatumMet = App.gDefDatum, .mProjectionMet = App.gDefProjection}, frmMdi.DockPanel1, DockState.Float, frmMdi, True)
        Catch ex As Exception
            App.FatalError(New ErrorMessage(ex))
            End
        End Try
    End Sub

    Private Sub cmnCooMapsFind_Click(sender As Object, e As EventArgs) Handles cmnCooMapsFind.Click
        Try
            VisualizzaForm(New frmMdiMapsList With {.mGeoCoordRad = PointCoord()}, frmMdi.DockPanel1, DockState.Float, frmMdi, True)
        Catch ex As Exception
            App.FatalError(New ErrorMessage(ex))
            End
        End Try
    End Sub

    Private Sub cmnCooGpxsFind_Click(sender As Object, e As EventArgs) Handles cmnCooGpxsFind.Click
        Try
            ' Searching indexed GPX files needs an index. Without one, the user is told and
            ' nothing opens.
            If IsNothing(App.gIndexedGpxs) Then
                MessageBox.Show(My.Resources.Messages.NoGpxIndexed, Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Information)
                Exit Sub
            End If
            VisualizzaForm(New frmMdiGpxsList With {.mMap = Nothing, .mGeoCoordRad = PointCoord()}, frmMdi.DockPanel1, DockState.Float, frmMdi, True)
        Catch ex As Exception
            App.FatalError(New ErrorMessage(ex))
            End
        End Try
    End Sub

    ' Web services at the point: Peakfinder to NOAA take the address templates of the map's menu
    ' (frmMap.ExternalSelectAll.vb); the first four open the named site's page for a position.
    Private Sub cmnCooExtGoogleMapsPlace_Click(sender As Object, e As EventArgs) Handles cmnCooExtGoogleMapsPlace.Click
        ' No handler here has its own Try, since ExternalServices catches its own errors. Each
        ' template's @LAT@ and @LON@ are replaced there with standard-datum degrees that use a dot
        ' as decimal separator.
        ExternalServices("https://www.google.com/maps/place/@LAT@,@LON@")
    End Sub

    Private Sub cmnCooExtGoogleStreetView_Click(sender As Object, e As EventArgs) Handles cmnCooExtGoogleStreetView.Click
        ExternalServices("https://www.google.com/maps/@?api=1&map_action=pano&viewpoint=@LAT@,@LON@")
    End Sub

    Private Sub cmnCooExtOpenStreetMap_Click(sender As Object, e As EventArgs) Handles cmnCooExtOpenStreetMap.Click
        ' Replace substitutes every occurrence, so latitude and longitude fill both places, and
        ' @ZOOM@ becomes 16.
        ExternalServices("https://www.openstreetmap.org/?mlat=@LAT@&mlon=@LON@#map=@ZOOM@/@LAT@/@LON@")
    End Sub

    Private Sub cmnCooExtGeocachingCom_Click(sender As Object, e As EventArgs) Handles cmnCooExtGeocachingCom.Click
        ExternalServices("https://www.geocaching.com/play/map?lat=@LAT@&lng=@LON@&zoom=@ZOOM@")
    End Sub

    Private Sub cmnCooExtPeakfinderCom_Click(sender As Object, e As EventArgs) Handles cmnCooExtPeakfinderCom.Click
        ExternalServices("http://www.peakfinder.org/?lat=@LAT@&lng=@LON@")
    End Sub

    Private Sub cmnCooExtMeteogram_Click(sender As Object, e As EventArgs) Handles cmnCooExtMeteogram.Click
        ExternalServices("https://weather.openportguide.de/cgi-bin/weather.pl/weather.png?var=meteogram&lang=en&lat=@LAT@&lon=@LON@&unit=metric&digits=4&position=deg&nx=800&ny=1250&label=OkMap")
    End Sub

    Private Sub cmnCooExtZoomEarth_Click(sender As Object, e As EventArgs) Handles cmnCooExtZoomEarth.Click
        ExternalServices("https://zoom.earth/#view=@LAT@,@LON@,@ZOOM@/layers=wind,fires,crosshairs")
    End Sub

    Private Sub cmnCooExtEarthNullSchool_Click(sender As Object, e As EventArgs) Handles cmnCooExtEarthNullSchool.Click
        ' This template puts longitude before latitude, in both places.
        ExternalServices("https://earth.nullschool.net/#current/wind/surface/level/overlay=precip_3hr/orthographic=@LON@,@LAT@,1000/loc=@LON@,@LAT@")
    End Sub

    Private Sub cmnCooExtNoaaDeclination_Click(sender As Object, e As EventArgs) Handles cmnCooExtNoaaDeclination.Click
        ExternalServices("https://www.ngdc.noaa.gov/geomag-web/calculators/calculateDeclination?lat1=@LAT@&lon1=@LON@&key=NOAA_API_KEY&resultFormat=html")
    End Sub

#End Region

End Class
