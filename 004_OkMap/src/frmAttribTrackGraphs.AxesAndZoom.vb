' Handles zoom and axis choice for a graph of one track's attributes. AdjustZoom moves both zoom
' trackbars by the same step and redraws unless mFlLoad is set. RefreshData recomputes the track
' statistics into mTrkComputeData, rebuilds the X-axis list, redraws, then puts back the axis
' texts the user had picked. DefineXAxes and DefineYAxes list only quantities whose computed
' values are not the Double.MinValue or Integer.MinValue marker. mRefreshActive blocks a second
' refresh while one is running.
Imports Cartography
Imports WinForm

Partial Friend Class frmAttribTrackGraphs
    Inherits WeifenLuo.WinFormsUI.Docking.DockContent

#Region "Form-Level Variables"

#End Region

#Region "Methods"

    Private Sub AdjustZoom(delta As Integer)
        Try
            ' Each 120 units of delta is one trackbar step; CInt rounds half to even, so 180 gives
            ' 2 and 60 gives 0.
            Dim lAdj As Integer = CInt(delta / 120)
            ' Clamp before assigning, because TrackBar.Value rejects values outside
            ' Minimum..Maximum; with Value 9, Maximum 10 and lAdj 2, the sum 11 sets it to 10.
            If (trkZoomX.Value + lAdj) >= trkZoomX.Maximum Then
                trkZoomX.Value = trkZoomX.Maximum
            Else
                If (trkZoomX.Value + lAdj) <= trkZoomX.Minimum Then
                    trkZoomX.Value = trkZoomX.Minimum
                Else
                    trkZoomX.Value += lAdj
                End If
            End If
            ' The Y trackbar takes the same step, so both axes zoom together.
            If (trkZoomY.Value + lAdj) >= trkZoomY.Maximum Then
                trkZoomY.Value = trkZoomY.Maximum
            Else
                If (trkZoomY.Value + lAdj) <= trkZoomY.Minimum Then
                    trkZoomY.Value = trkZoomY.Minimum
                Else
                    trkZoomY.Value += lAdj
                End If
            End If
            If Not mFlLoad Then DrawGraph()
        Catch ex As Exception
            ' Any error is treated as fatal and End stops the application.
            App.FatalError(New ErrorMessage(ex))
            End
        End Try
    End Sub

    Friend Sub RefreshData()
        Try
            ' Exits quietly when the form is hidden, a refresh is already running, or the first
            ' segment has no points; only segment 0 is checked.
            If Not Me.Visible Then Exit Sub
            If mRefreshActive Then Exit Sub
            If IsNothing(mTrk) Then Exit Sub
            If IsNothing(mTrk.trksegCollection) Then Exit Sub
            If mTrk.trksegCollection.Count = 0 Then Exit Sub
            If IsNothing(mTrk.trksegCollection(0).trkptCollection) Then Exit Sub
            If mTrk.trksegCollection(0).trkptCollection.Count = 0 Then Exit Sub
            Me.Cursor = Cursors.WaitCursor
            mRefreshActive = True
            ' Saved now because DefineXAxes clears the list and resets the selection to index 0.
            Dim sSelectedXAxis As String = cboXAxes.Text
            Dim sSelectedYAxis As String = cboYAxes.Text
            mTrkComputeData = FunctionsGpx.TrkComputeData(mTrk, True, True)

            DefineXAxes()
            DrawGraph()

            Try
                ' Restoring may fail if the old axis is no longer offered; the empty Catch then
                ' keeps the default choice.
                If sSelectedXAxis <> "" Then cboXAxes.Text = sSelectedXAxis
                If sSelectedYAxis <> "" Then cboYAxes.Text = sSelectedYAxis
            Catch
            End Try
        Catch ex As Exception
            App.FatalError(New ErrorMessage(ex))
            End
        Finally
            ' Finally also runs on the early Exit Sub paths, so the flag and cursor are always
            ' reset.
            mRefreshActive = False
            Me.Cursor = Cursors.Default
        End Try
    End Sub

    Private Sub DefineXAxes()
        Try
            cboXAxes.Items.Clear()
            cboXAxes.Items.Add(My.Resources.Messages.TrkGraDistance)
            ' Time is offered only when the computed total time is not the Double.MinValue marker.
            If mTrkComputeData.lTimTotal <> Double.MinValue Then cboXAxes.Items.Add(My.Resources.Messages.TrkGraTime)
            cboXAxes.SelectedIndex = 0
        Catch ex As Exception
            App.FatalError(New ErrorMessage(ex))
            End
        End Try
    End Sub
    Private Sub DefineYAxes()
        Try
            cboYAxes.Items.Clear()
            ' An axis is listed only when both its minimum and maximum were computed.
            If mTrkComputeData.lAltMin <> Double.MinValue And mTrkComputeData.lAltMax <> Double.MinValue Then cboYAxes.Items.Add(My.Resources.Messages.TrkGraAltitude)
            If mTrkComputeData.lSpeMin <> Double.MinValue And mTrkComputeData.lSpeMax <> Double.MinValue Then cboYAxes.Items.Add(My.Resources.Messages.TrkGraSpeed)
            If mTrkComputeData.lRatHillMin <> Double.MinValue And mTrkComputeData.lRatHillMax <> Double.MinValue Then cboYAxes.Items.Add(My.Resources.Messages.TrkGraRateUphill)
            If mTrkComputeData.lSloDegMin <> Double.MinValue And mTrkComputeData.lSloDegMax <> Double.MinValue Then cboYAxes.Items.Add(My.Resources.Messages.TrkGraSlope)
            If mTrkComputeData.lTimTotal <> Double.MinValue Then cboYAxes.Items.Add(My.Resources.Messages.TrkGraTime)
            ' Distance is added without a condition, so the list is never empty and SelectedIndex
            ' 0 is always valid.
            cboYAxes.Items.Add(My.Resources.Messages.TrkGraDistance)
            If mTrkComputeData.lExtATempMin <> Double.MinValue And mTrkComputeData.lExtATempMax <> Double.MinValue Then cboYAxes.Items.Add(My.Resources.Messages.TrkGraExtATemp)
            If mTrkComputeData.lExtWTempMin <> Double.MinValue And mTrkComputeData.lExtWTempMax <> Double.MinValue Then cboYAxes.Items.Add(My.Resources.Messages.TrkGraExtWTemp)
            If mTrkComputeData.lExtDepthMin <> Double.MinValue And mTrkComputeData.lExtDepthMax <> Double.MinValue Then cboYAxes.Items.Add(My.Resources.Messages.TrkGraExtDepth)
            ' Heart rate and cadence use Integer.MinValue as their missing-data marker.
            If mTrkComputeData.lExtHRMin <> Integer.MinValue And mTrkComputeData.lExtHRMax <> Integer.MinValue Then cboYAxes.Items.Add(My.Resources.Messages.TrkGraExtHR)
            If mTrkComputeData.lExtCadMin <> Integer.MinValue And mTrkComputeData.lExtCadMax <> Integer.MinValue Then cboYAxes.Items.Add(My.Resources.Messages.TrkGraExtCad)
            If mTrkComputeData.lExtSpeedMin <> Double.MinValue And mTrkComputeData.lExtSpeedMax <> Double.MinValue Then cboYAxes.Items.Add(My.Resources.Messages.TrkGraExtSpeed)
            If mTrkComputeData.lEstSunExposureMin <> Double.MinValue And mTrkComputeData.lEstSunExposureMax <> Double.MinValue Then cboYAxes.Items.Add(My.Resources.Messages.TrkGraEstSunExposure)
            If mTrkComputeData.lEstTemperatureMin <> Double.MinValue And mTrkComputeData.lEstTemperatureMax <> Double.MinValue Then cboYAxes.Items.Add(My.Resources.Messages.TrkGraEstTemperature)
            ' Effort is listed whenever the sun-exposure maximum exists, whatever the minimum is.
            If mTrkComputeData.lEstSunExposureMax <> Double.MinValue Then cboYAxes.Items.Add(My.Resources.Messages.TrkGraEstEffort)
            cboYAxes.SelectedIndex = 0
        Catch ex As Exception
            App.FatalError(New ErrorMessage(ex))
            End
        End Try
    End Sub

#End Region

End Class
