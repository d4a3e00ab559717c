' Shows one track (mTrk) as a graph in a dockable window and handles its controls: options, zoom,
' panning, point picking, CSV export, image save or copy and the statistics form. Nearly every
' option control and zoom bar calls DrawGraph, except while mFlLoad is set, so changes made during
' loading don't trigger redraws. Resizing is debounced through resizeTimer, so a burst of resize
' events leads to a single DrawGraph call. MouseMovePoint turns the hovered graph index into mSeg
' and mPnt, and MouseDown then uses them to centre the map on that point. Panning and scrolling
' close any owned frmAttribObjGraph info forms.
Imports Microsoft.VisualBasic.CompilerServices

Imports System.IO
Imports WeifenLuo.WinFormsUI.Docking
Imports System.Math
Imports System.Drawing.Drawing2D
Imports Cartography
Imports Cartography.Functions
Imports Cartography.FunctionsCoord
Imports Cartography.xsdGpx
Imports System.Threading
Imports WinForm

Partial Friend Class frmAttribTrackGraphs
    Inherits DockContent

#Region "Dichiarazioni"

#End Region

#Region "gestione finestra"

    ''' <summary>
    ''' Closes and disposes each owned form of type frmAttribObjGraph and leaves other owned forms
    ''' open. It is called on drag-panning and on scrolling, so these info forms are dropped
    ''' whenever the view moves.
    ''' </summary>
    Private Sub CloseOwnedInfoForms()
        Try
            For Each fMdi In Me.OwnedForms
                If TypeOf fMdi Is frmAttribObjGraph Then
                    With CType(fMdi, frmAttribObjGraph)
                        .Close()
                        .Dispose()
                    End With
                End If
            Next
        Catch ex As Exception
            App.FatalError(New WinForm.ErrorMessage(ex))
        End Try
    End Sub
#Disable Warning IDE1006 ' Naming Styles
    ''' <summary>
    ''' Returns the current value of mRefreshActive; this member never changes the flag itself.
    ''' </summary>
    Private Function WaitDrawing() As Boolean
#Enable Warning IDE1006 ' Naming Styles
        Try
            Return mRefreshActive
        Catch ex As Exception
            App.FatalError(New WinForm.ErrorMessage(ex))
        End Try
    End Function


    ''' <summary>
    ''' Returns without any message when there is no track, no segment, or the first segment has no
    ''' point collection; only the first segment is checked. The suggested file name is the track
    ''' name, in the user's Documents folder.
    ''' </summary>
    Friend Sub ExportData()
        Try
            If IsNothing(mTrk) Then Return
            If IsNothing(mTrk.trksegCollection) Then Return
            If mTrk.trksegCollection.Count = 0 Then Return
            If IsNothing(mTrk.trksegCollection(0).trkptCollection) Then Return
            Dim sfd As New SaveFileDialog
            sfd.Title = Me.Text
            sfd.CheckFileExists = False
            sfd.CheckPathExists = True
            sfd.OverwritePrompt = True
            sfd.ValidateNames = True
            sfd.InitialDirectory = Environment.GetFolderPath(Environment.SpecialFolder.MyDocuments)
            sfd.FileName = mTrk.name
            sfd.Filter = "CSV file (*.csv)|*.csv|All Files|*.*"
            If sfd.ShowDialog <> DialogResult.OK Then Return
            ' The cursor is changed only after the dialog closes, and the outer Finally restores
            ' it on every path, including the early Returns.
            Me.Cursor = Cursors.WaitCursor
            Try
                ' A failure while writing is shown to the user and ends the export; it is not
                ' passed to App.FatalError.
                TrkExportCsv(sfd.FileName, mTrk, mTrkComputeData)
            Catch ex As Exception
                MessageBox.Show(ex.Message, Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
                Return
            End Try
            If MessageBox.Show(My.Resources.Messages.OpenFile, Me.Text, MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button1) = DialogResult.Yes Then
                ' With UseShellExecute the CSV opens in whatever program the system associates
                ' with it. If the start fails, the message's {0} placeholder is replaced by the
                ' file path.
                Using MyProcess As New Process
                    MyProcess.StartInfo.FileName = sfd.FileName
                    MyProcess.StartInfo.UseShellExecute = True
                    MyProcess.StartInfo.CreateNoWindow = False
                    Try
                        MyProcess.Start()
                    Catch ex As Exception
                        MessageBox.Show(My.Resources.Messages.ErrorOpeningFile.Replace("{0}", MyProcess.StartInfo.FileName), Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
                        Return
                    End Try
                End Using
            End If
        Catch ex As Exception
            App.FatalError(New WinForm.ErrorMessage(ex))
        Finally
            Me.Cursor = Cursors.Default
        End Try
    End Sub

#End Region

#Region "grafico"

    ''' <summary>
    ''' Every resize stops and restarts the timer, so the countdown starts over. Only the last of
    ''' many quick resizes lets the timer tick.
    ''' </summary>
    Private Sub pnlGraph_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles pnlGraph.Resize
        Try
            resizeTimer.Stop()
            resizeTimer.Start()
        Catch ex As Exception
            App.FatalError(New WinForm.ErrorMessage(ex))
        End Try
    End Sub

    ''' <summary>
    ''' The timer is stopped first so it acts as a one-shot: each burst of resizes gives at most one
    ''' DrawGraph call.
    ''' </summary>
    Private Sub resizeTimer_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles resizeTimer.Tick
        Try
            resizeTimer.Stop()
            If Not mFlLoad Then DrawGraph()
        Catch ex As Exception
            App.FatalError(New WinForm.ErrorMessage(ex))
        End Try
    End Sub

    ''' <summary>
    ''' e.Delta is signed by wheel direction (±120 per notch on a standard wheel); AdjustZoom
    ''' receives it unchanged.
    ''' </summary>
    Private Sub graGraph_MouseWheel(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles graGraph.MouseWheel
        Try
            AdjustZoom(e.Delta)
        Catch ex As Exception
            App.FatalError(New WinForm.ErrorMessage(ex))
        End Try
    End Sub

    Private Sub graGraph_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles graGraph.MouseDown
        Try
            ' The press position is the fixed anchor for the drag-pan in graGraph_MouseMove; it is
            ' not updated while dragging.
            mCurrentMouse = New Point(e.X, e.Y)
            mCurrentCursor = Cursor.Position
            If chkAutoLocatePoint.Checked Then
                ' mSeg and mPnt are -1 whenever graGraph_MouseMovePoint found no point under the
                ' mouse.
                If mSeg = -1 Or mPnt = -1 Then Return
                ' GPX stores degrees, so lon and lat are converted to radians; longitude is passed
                ' first and the third value is 0.
                gGeoCoordFind = New GeoCoordRad(DegToRad(mTrk.trksegCollection(mSeg).trkptCollection(mPnt).lon), DegToRad(mTrk.trksegCollection(mSeg).trkptCollection(mPnt).lat), 0)
            End If
        Catch ex As Exception
            App.FatalError(New WinForm.ErrorMessage(ex))
        Finally
            ' The Finally block runs even after the early Return above, so with auto-locate on,
            ' the map is redrawn only when a point is under the mouse.
            If chkAutoLocatePoint.Checked AndAlso mSeg <> -1 AndAlso mPnt <> -1 Then
                frmMdi.SetMenuMdi(True)
                frmMdi.DrawMapForms(True, True, True, True, True, True, True, gGeoCoordFind)
            End If
        End Try
    End Sub

    ''' <summary>
    ''' Dragging with the left button pans the panel.
    ''' </summary>
    Private Sub graGraph_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles graGraph.MouseMove
        Try
            If e.Button = Windows.Forms.MouseButtons.Left Then
                CloseOwnedInfoForms()
                ' AutoScrollPosition reads back as negative offsets, so Abs turns it into the
                ' positive value the setter expects. The mouse displacement since the press is
                ' then subtracted. Example: offset read as (-100, 0) gives 100; pressed at X=50
                ' and now at X=70, the new X is 100-70+50=80, so the content follows the mouse by
                ' 20 pixels.
                pnlGraph.AutoScrollPosition = New Point(Abs(pnlGraph.AutoScrollPosition.X) - e.X + mCurrentMouse.X, Abs(pnlGraph.AutoScrollPosition.Y) - e.Y + mCurrentMouse.Y)
            End If
        Catch ex As Exception
            App.FatalError(New WinForm.ErrorMessage(ex))
        End Try
    End Sub

    ''' <summary>
    ''' index counts points across all segments in order, as one flat sequence. Example: with
    ''' segments of 3 and 4 points, index 4 is reached at segment 1, point 1 (counter values 0,1,2
    ''' in segment 0, then 3,4).
    ''' </summary>
    Private Sub graGraph_MouseMovePoint(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs, ByVal index As Integer) Handles graGraph.MouseMovePoint
        Try
            ' Cleared first, so a negative or out-of-range index leaves no selection and MouseDown
            ' will not locate anything.
            mSeg = -1
            mPnt = -1
            If index >= 0 Then
                Dim i As Integer = -1
                For indexSeg = 0 To mTrk.trksegCollection.Count - 1
                    For indexPt = 0 To mTrk.trksegCollection(indexSeg).trkptCollection.Count - 1
                        i += 1
                        If i = index Then
                            mSeg = indexSeg
                            mPnt = indexPt
                            graGraph.Cursor = Cursors.Hand
                            Exit Sub
                        End If
                    Next
                Next
            End If
            ' Reached only when no point matched; the hand cursor is set only on a match.
            graGraph.Cursor = Cursors.Default
        Catch ex As Exception
            App.FatalError(New WinForm.ErrorMessage(ex))
        End Try
    End Sub


    Private Sub pnlGraph_Scroll(ByVal sender As Object, ByVal e As System.Windows.Forms.ScrollEventArgs) Handles pnlGraph.Scroll
        Try
            CloseOwnedInfoForms()
        Catch ex As Exception
            App.FatalError(New WinForm.ErrorMessage(ex))
        End Try
    End Sub

    ''' <summary>
    ''' DefineYAxes runs before DrawGraph, so the Y-axis choices match the new X axis before the
    ''' graph is drawn.
    ''' </summary>
    Private Sub cboXAxes_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboXAxes.SelectedIndexChanged
        Try
            DefineYAxes()
            If Not mFlLoad Then DrawGraph()
        Catch ex As Exception
            App.FatalError(New WinForm.ErrorMessage(ex))
        End Try
    End Sub

    Private Sub cboYAxes_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboYAxes.SelectedIndexChanged
        Try
            ' SetCheckBox may uncheck options, and their own CheckedChanged handlers can call
            ' DrawGraph before the call below.
            SetCheckBox()
            If Not mFlLoad Then DrawGraph()
        Catch ex As Exception
            App.FatalError(New WinForm.ErrorMessage(ex))
        End Try
    End Sub

    ''' <summary>
    ''' The GPS-error and DEM options apply only when altitude is the Y value. For any other Y value
    ''' they are unchecked and disabled, so a hidden state can't affect drawing. A null SelectedItem
    ''' throws here and goes to App.FatalError.
    ''' </summary>
    Private Sub SetCheckBox()
        Try
            If cboYAxes.SelectedItem.ToString = My.Resources.Messages.TrkGraAltitude Then
                chkIgnoreGpsErrors.Enabled = True
                chkShowDemData.Enabled = True
            Else
                chkIgnoreGpsErrors.Checked = False
                chkIgnoreGpsErrors.Enabled = False
                chkShowDemData.Checked = False
                chkShowDemData.Enabled = False

            End If
        Catch ex As Exception
            App.FatalError(New WinForm.ErrorMessage(ex))
        End Try
    End Sub

    ''' <summary>
    ''' Despite its name, this handler is wired to chkSpline.
    ''' </summary>
    Private Sub chkBezier_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkSpline.CheckedChanged
        Try
            If Not mFlLoad Then DrawGraph()
        Catch ex As Exception
            App.FatalError(New WinForm.ErrorMessage(ex))
        End Try
    End Sub

    Private Sub chkSmoothing_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkSmoothing.CheckedChanged
        Try
            If Not mFlLoad Then DrawGraph()
        Catch ex As Exception
            App.FatalError(New WinForm.ErrorMessage(ex))
        End Try
    End Sub

    Private Sub cboSmoothing_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboSmoothing.SelectedIndexChanged
        Try
            ' The smoothing type only matters when smoothing is on, so no redraw happens
            ' otherwise.
            If Not mFlLoad AndAlso chkSmoothing.Checked Then DrawGraph()
        Catch ex As Exception
            App.FatalError(New WinForm.ErrorMessage(ex))
        End Try
    End Sub

    Private Sub chkIgnoreGpsErrors_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkIgnoreGpsErrors.CheckedChanged
        Try
            If Not mFlLoad Then DrawGraph()
        Catch ex As Exception
            App.FatalError(New WinForm.ErrorMessage(ex))
        End Try
    End Sub

    Private Sub chkShowTitle_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkShowTitle.CheckedChanged
        Try
            If Not mFlLoad Then DrawGraph()
        Catch ex As Exception
            App.FatalError(New WinForm.ErrorMessage(ex))
        End Try
    End Sub

    Private Sub chkShowGrid_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkShowGrid.CheckedChanged
        Try
            If Not mFlLoad Then DrawGraph()
        Catch ex As Exception
            App.FatalError(New WinForm.ErrorMessage(ex))
        End Try
    End Sub

    Private Sub chkShowZeroLine_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkShowZeroLine.CheckedChanged
        Try
            If Not mFlLoad Then DrawGraph()
        Catch ex As Exception
            App.FatalError(New WinForm.ErrorMessage(ex))
        End Try
    End Sub

    Private Sub chkShowDemData_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkShowDemData.CheckedChanged
        Try
            If Not mFlLoad Then DrawGraph()
        Catch ex As Exception
            App.FatalError(New WinForm.ErrorMessage(ex))
        End Try
    End Sub

    Private Sub chkShowSegments_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkShowSegments.CheckedChanged
        Try
            If Not mFlLoad Then DrawGraph()
        Catch ex As Exception
            App.FatalError(New WinForm.ErrorMessage(ex))
        End Try
    End Sub

    Private Sub chkShowWaypoints_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkShowWaypoints.CheckedChanged
        Try
            If Not mFlLoad Then DrawGraph()
        Catch ex As Exception
            App.FatalError(New WinForm.ErrorMessage(ex))
        End Try
    End Sub

    Private Sub chkShowToponyms_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkShowToponyms.CheckedChanged
        Try
            If Not mFlLoad Then DrawGraph()
        Catch ex As Exception
            App.FatalError(New WinForm.ErrorMessage(ex))
        End Try
    End Sub

    Private Sub chkShowPoints_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkShowPoints.CheckedChanged
        Try
            If Not mFlLoad Then DrawGraph()
        Catch ex As Exception
            App.FatalError(New WinForm.ErrorMessage(ex))
        End Try
    End Sub

    Private Sub chkAutoInfo_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkAutoInfo.CheckedChanged
        Try
            ' Only the graph's AutoInfo property changes; no redraw is needed.
            graGraph.AutoInfo = chkAutoInfo.Checked
        Catch ex As Exception
            App.FatalError(New WinForm.ErrorMessage(ex))
        End Try
    End Sub

    ''' <summary>
    ''' Both zoom track bars share this handler; DrawGraph is expected to read both values.
    ''' </summary>
    Private Sub trkZoom_Scroll(ByVal sender As Object, ByVal e As System.EventArgs) Handles trkZoomX.Scroll, trkZoomY.Scroll
        Try
            If Not mFlLoad Then DrawGraph()
        Catch ex As Exception
            App.FatalError(New WinForm.ErrorMessage(ex))
        End Try
    End Sub

    Private Sub btnStatistics_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnStatistics.Click
        Try
            Dim fStats = New frmAttribTrackStats()
            ' The statistics form takes an array of tracks; here it gets a one-element array
            ' holding only this track. It is shown floating in the main window's dock panel.
            ReDim fStats.mTrks(0)
            fStats.mTrks(0) = mTrk
            VisualizzaForm(fStats, frmMdi.DockPanel1, DockState.Float, frmMdi, False)
        Catch ex As Exception
            App.FatalError(New WinForm.ErrorMessage(ex))
        End Try
    End Sub

#End Region

#Region "bottoni azione"

    Private Sub cmdExport_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdExport.Click
        Try
            ExportData()
        Catch ex As Exception
            App.FatalError(New WinForm.ErrorMessage(ex))
        End Try
    End Sub

    Private Sub cmdRefresh_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdRefresh.Click
        Try
            RefreshData()
        Catch ex As Exception
            App.FatalError(New WinForm.ErrorMessage(ex))
        End Try
    End Sub

    Private Sub cmdCopyToClipboard_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdCopyToClipboard.Click
        Try
            ' The image goes to the clipboard at 24 bits per pixel, with no alpha channel.
            graGraph.ClipboardImage(System.Drawing.Imaging.PixelFormat.Format24bppRgb)
        Catch ex As Exception
            App.FatalError(New WinForm.ErrorMessage(ex))
        End Try
    End Sub

    Private Sub cmdSaveImage_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSaveImage.Click
        Try
            SaveFileDialog1.Title = My.Resources.Messages.SaveImage
            SaveFileDialog1.FileName = ""
            SaveFileDialog1.InitialDirectory = ""
            ' The filter is built from the global extension lists gSaveExts1 (label) and
            ' gSaveExts2 (pattern).
            SaveFileDialog1.Filter = "Supported Images (" & gSaveExts1 & ")|" & gSaveExts2
            ' Substring(1) drops the first character of cExtJpg, because DefaultExt expects the
            ' extension without its leading dot.
            SaveFileDialog1.DefaultExt = cExtJpg.Substring(1)
            SaveFileDialog1.CheckFileExists = False
            SaveFileDialog1.CheckPathExists = True
            SaveFileDialog1.OverwritePrompt = True
            SaveFileDialog1.ValidateNames = True
            SaveFileDialog1.AddExtension = True
            If SaveFileDialog1.ShowDialog <> DialogResult.OK Then Return
            ' The form is repainted after the dialog closes, before the graph image is saved.
            Refresh()
            Me.Cursor = Cursors.WaitCursor
            graGraph.SaveImage(SaveFileDialog1.FileName, System.Drawing.Imaging.PixelFormat.Format24bppRgb)
        Catch ex As Exception
            App.FatalError(New WinForm.ErrorMessage(ex))
        Finally
            Me.Cursor = Cursors.Default
        End Try
    End Sub

    Private Sub cmdClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdClose.Click
        Try
            Me.Close()
        Catch ex As Exception
            App.FatalError(New WinForm.ErrorMessage(ex))
        End Try
    End Sub

#End Region

End Class
