' Runs a dialog that takes the tracks handed in through mTrkInput, puts a copy of each through a
' chain of clean-up steps chosen by the user, and leaves the results in mTrkOutput for the caller
' to read after the form closes. cmdOptimize_Click drives the chain in a fixed order: merge
' segments, remove spikes, remove point clusters, densify, simplify, smooth positions, then smooth
' altitudes. After each step it logs point counts to txtInfo. The step functions read their
' parameters straight from the form's controls. EnableDisableParameters keeps those controls'
' enabled state in line with the checkboxes, their values come from gPreferences or fixed
' defaults, and they can be written back to the preferences file. Distances are shown in the
' short-distance display unit and multiplied by gShortDistanceScale before they are compared with
' computed distances, and most methods catch any exception, report it through App.FatalError and
' then end the whole application.
Imports System.ComponentModel
Imports System.Math
Imports Cartography.XsdGpx
Imports Cartography.FunctionsCoord
Imports Cartography.Functions
Imports Cartography.FunctionsEle
Imports Cartography.XsdGpxStyle
Imports WinForm
Imports WinForm.FunctionsResolution
Imports WinForm.FunctionsTheme

Friend Class frmMdiUtTrackOptimizer

    ''' <summary>
    ''' Upper limit on a track's total point count after densifying; DensifyTrack refuses the whole
    ''' track rather than go past it.
    ''' </summary>
    Private Const cMaxTrackPoints As Integer = 10000

    ''' <summary>
    ''' Builds the designer controls, then scales them with ResizeFormResolution and applies the
    ''' theme stored in gPreferences before the form is shown.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
        ResizeFormResolution(Me, 100)
        LoadTheme(Me, gPreferences.general.theme)

    End Sub

    ''' <summary>
    ''' Tracks to optimize. The caller must set this before the form loads, because both the Load
    ''' handler and cmdOptimize_Click enumerate it; each optimize pass works on the object that
    ''' ObjectCopy returns for an entry.
    ''' </summary>
    Friend mTrkInput As List(Of trkType)
    ''' <summary>
    ''' Result list that the caller reads after closing. It is rebuilt on every Optimize click and
    ''' set to Nothing by the close button, and it stays Nothing if Optimize is never clicked.
    ''' </summary>
    Friend mTrkOutput As List(Of trkType)

    Private Sub frmMdiUtTrackOptimizer_Load(sender As Object, e As EventArgs) Handles Me.Load

        Try
            ' Paired with SaveLayout in the Closing handler.
            LoadLayout(Me, "")
            '
            lblClusterRayUM.Text = gShortDistanceNick
            lblTrackPointsSpacingUM.Text = gShortDistanceNick
            '
            cboTrackSmoothingPoints.BeginUpdate()
            cboAltitudeSmoothingPoints.BeginUpdate()
            ' Fills both smoothing combos with the odd window sizes 3, 5, … 25 (12 entries). An
            ' odd size lets the smoothing functions centre the window on a point with (n - 1) / 2
            ' neighbours on each side.
            Dim ispoints As Integer
            ispoints = 3
            Do
                cboTrackSmoothingPoints.Items.Add(ispoints.ToString)
                cboAltitudeSmoothingPoints.Items.Add(ispoints.ToString)
                ispoints += 2
            Loop Until ispoints > 25
            cboTrackSmoothingPoints.EndUpdate()
            cboAltitudeSmoothingPoints.EndUpdate()
            '
            txtTrackNamePrefix.Text = "O."
            ' An ARGB value of -1 marks "no colour chosen": cmdOptimize_Click overwrites a track's
            ' line colour only when the label holds some other value.
            lblTrackLineColor.BackColor = Color.FromArgb(-1)
            '
            numTrackClusterRay.DecimalPlaces = gPreferences.shortDistance.decimal
            numTrackPointsSpacing.DecimalPlaces = gPreferences.shortDistance.decimal
            '
            cmdRestoreParameters_Click(Me.cmdRestoreParameters, New System.EventArgs)
            '
            chkTrackMergeSegments.Checked = True
            chkSimplifyTrack.Checked = True
            chkTrackRemoveSpikes.Checked = True
            chkTrackRemovePointClusters.Checked = True
            '
            EnableDisableParameters()
            '
            For Each trk In mTrkInput
                Dim numpoints = GetTrackNumPoints(trk)
                ' Lists each input track's name and point count before any optimization runs.
                txtInfo.AppendText(My.Resources.Messages.OptimizeTrack.Replace("{0}", trk.name).Replace("{1}", numpoints.ToString) & vbCr & vbLf)
            Next

        Catch ex As Exception
            App.FatalError(New ErrorMessage(ex))
            End
        End Try

    End Sub

    Private Sub frmMdiUtTrackOptimizer_Closing(sender As Object, e As CancelEventArgs) Handles Me.Closing
        Try
            SaveLayout(Me, "")
        Catch ex As Exception
            App.FatalError(New ErrorMessage(ex))
            End
        End Try
    End Sub

    ''' <summary>
    ''' Enables each parameter control only while its step's checkbox is ticked, so the UI shows
    ''' which values the optimize pass will read. Merging and spike removal have no parameters, yet
    ''' their handlers still call this method.
    ''' </summary>
    Private Sub EnableDisableParameters()

        Try

            numTrackSimplifyTolerance.Enabled = chkSimplifyTrack.Checked
            chkTrackSimplifyMaxPoints.Enabled = chkSimplifyTrack.Checked
            numTrackSimplifyMaxPoints.Enabled = chkSimplifyTrack.Checked
            ' Turning simplification off also clears the max-points option, so that option is
            ' never left ticked while disabled.
            If Not chkSimplifyTrack.Checked Then chkTrackSimplifyMaxPoints.Checked = False

            numTrackClusterPoints.Enabled = chkTrackRemovePointClusters.Checked
            numTrackClusterRay.Enabled = chkTrackRemovePointClusters.Checked

            numTrackPointsSpacing.Enabled = chkDensifyTrack.Checked

            cboTrackSmoothingPoints.Enabled = chkTrackSmoothing.Checked

            cboAltitudeSmoothingPoints.Enabled = chkAltitudeSmoothing.Checked

        Catch ex As Exception
            App.FatalError(New ErrorMessage(ex))
            End
        End Try

    End Sub

    ''' <summary>
    ''' Each CheckedChanged handler below only re-runs EnableDisableParameters, including the one
    ''' for chkTrackSimplifyMaxPoints, which has no dependent control.
    ''' </summary>
    Private Sub chkTrackMergeSegments_CheckedChanged(sender As Object, e As EventArgs) Handles chkTrackMergeSegments.CheckedChanged

        Try
            EnableDisableParameters()
        Catch ex As Exception
            App.FatalError(New ErrorMessage(ex))
            End
        End Try

    End Sub

    Private Sub chkTrackRemoveSpikes_CheckedChanged(sender As Object, e As EventArgs) Handles chkTrackRemoveSpikes.CheckedChanged

        Try
            EnableDisableParameters()
        Catch ex As Exception
            App.FatalError(New ErrorMessage(ex))
            End
        End Try

    End Sub

    Private Sub chkTrackRemovePointClusters_CheckedChanged(sender As Object, e As EventArgs) Handles chkTrackRemovePointClusters.CheckedChanged

        Try
            EnableDisableParameters()
        Catch ex As Exception
            App.FatalError(New ErrorMessage(ex))
            End
        End Try

    End Sub

    Private Sub chkDensifyTrack_CheckedChanged(sender As Object, e As EventArgs) Handles chkDensifyTrack.CheckedChanged

        Try
            EnableDisableParameters()
        Catch ex As Exception
            App.FatalError(New ErrorMessage(ex))
            End
        End Try

    End Sub

    Private Sub chkSimplifyTrack_CheckedChanged(sender As Object, e As EventArgs) Handles chkSimplifyTrack.CheckedChanged

        Try
            EnableDisableParameters()
        Catch ex As Exception
            App.FatalError(New ErrorMessage(ex))
            End
        End Try

    End Sub

    Private Sub chkTrackSimplifyMaxPoints_CheckedChanged(sender As Object, e As EventArgs) Handles chkTrackSimplifyMaxPoints.CheckedChanged
        Try
            EnableDisableParameters()
        Catch ex As Exception
            App.FatalError(New ErrorMessage(ex))
            End
        End Try

    End Sub

    Private Sub chkTrackSmoothing_CheckedChanged(sender As Object, e As EventArgs) Handles chkTrackSmoothing.CheckedChanged

        Try
            EnableDisableParameters()
        Catch ex As Exception
            App.FatalError(New ErrorMessage(ex))
            End
        End Try

    End Sub

    Private Sub chkAltitudeSmoothing_CheckedChanged(sender As Object, e As EventArgs) Handles chkAltitudeSmoothing.CheckedChanged

        Try
            EnableDisableParameters()
        Catch ex As Exception
            App.FatalError(New ErrorMessage(ex))
            End
        End Try

    End Sub

    ''' <summary>
    ''' Builds mTrkOutput afresh and clears the log, so repeated clicks never stack results. Each
    ''' input track runs through the ticked steps in the order below, and each step receives the
    ''' previous step's output.
    ''' </summary>
    Private Sub cmdOptimize_Click(sender As Object, e As EventArgs) Handles cmdOptimize.Click

        Try

            Dim warning As Boolean = False
            mTrkOutput = New List(Of trkType)
            '
            txtInfo.Text = ""
            '
            For Each trk In mTrkInput
                '
                Dim newTrack = DirectCast(ObjectCopy(trk), trkType)
                '
                newTrack.name = TruncateTrim(txtTrackNamePrefix.Text & newTrack.name, gPreferences.track.nameMaxLen)
                ' The name prefix has already been prepended to the copy's name and the result cut
                ' to the preferred maximum length. The line colour is replaced only when one was
                ' picked.
                If lblTrackLineColor.BackColor.ToArgb <> -1 Then
                    newTrack.extensions.line.color = ColorToRgb(lblTrackLineColor.BackColor)
                End If
                '
                Dim filenumpoints = GetTrackNumPoints(newTrack)
                txtInfo.AppendText(My.Resources.Messages.OptimizeTrack.Replace("{0}", newTrack.name).Replace("{1}", filenumpoints.ToString) & vbCr & vbLf)
                '
                Dim Densify As Integer = 0
                Dim Decimate As Integer = 0
                '
                If Me.chkTrackMergeSegments.Checked Then
                    ' Merging first puts every point in one segment, so the spike and cluster
                    ' checks also see points on either side of a former segment break. The point
                    ' count does not change, which is why the message reuses filenumpoints.
                    newTrack = TrackMergeSegments(newTrack)
                    txtInfo.AppendText(My.Resources.Messages.MergeSegments.Replace("{0}", filenumpoints.ToString) & vbCr & vbLf)
                End If
                '
                If chkTrackRemoveSpikes.Checked Then
                    newTrack = TrackRemoveSpikes(newTrack)
                    Dim newnumpoints = GetTrackNumPoints(newTrack)
                    Dim diffnumpoints = filenumpoints - newnumpoints
                    filenumpoints = newnumpoints
                    txtInfo.AppendText(My.Resources.Messages.RemoveSpikes.Replace("{0}", filenumpoints.ToString).Replace("{1}", diffnumpoints.ToString) & vbCr & vbLf)
                    Decimate += diffnumpoints
                End If
                '
                If Me.chkTrackRemovePointClusters.Checked Then
                    ' Runs after spike removal and before densifying, so no points are
                    ' interpolated toward points that these two steps drop.
                    newTrack = TrackRemovePointClusters(newTrack)
                    Dim newnumpoints = GetTrackNumPoints(newTrack)
                    Dim diffnumpoints = filenumpoints - newnumpoints
                    filenumpoints = newnumpoints
                    txtInfo.AppendText(My.Resources.Messages.RemovePointClusters.Replace("{0}", filenumpoints.ToString).Replace("{1}", diffnumpoints.ToString) & vbCr & vbLf)
                    Decimate += diffnumpoints
                End If
                '
                If Me.chkDensifyTrack.Checked Then
                    ' A non-empty message means the point limit would be exceeded. newTrack then
                    ' stays as it was, the message is logged, and the run ends with the warnings
                    ' text.
                    Dim checkDensify = DensifyTrack(newTrack)
                    If checkDensify.Item2 <> String.Empty Then
                        txtInfo.AppendText(checkDensify.Item2 & vbCr & vbLf)
                        warning = True
                    Else
                        newTrack = checkDensify.Item1
                        Dim newnumpoints = GetTrackNumPoints(newTrack)
                        ' The subtraction is reversed here because densifying adds points.
                        Dim diffnumpoints = newnumpoints - filenumpoints
                        filenumpoints = newnumpoints
                        txtInfo.AppendText(My.Resources.Messages.TrackDensify.Replace("{0}", filenumpoints.ToString).Replace("{1}", diffnumpoints.ToString) & vbCr & vbLf)
                        Densify += diffnumpoints
                    End If
                End If
                '
                If Me.chkSimplifyTrack.Checked Then
                    newTrack = SimplifyTrack(newTrack)
                    Dim newnumpoints = GetTrackNumPoints(newTrack)
                    Dim diffnumpoints = filenumpoints - newnumpoints
                    filenumpoints = newnumpoints
                    txtInfo.AppendText(My.Resources.Messages.TrackSimplify.Replace("{0}", filenumpoints.ToString).Replace("{1}", diffnumpoints.ToString) & vbCr & vbLf)
                    Decimate += diffnumpoints
                End If
                '
                If Me.chkTrackSmoothing.Checked Then
                    ' The two smoothing steps move positions or elevations without changing the
                    ' count, so their messages reuse filenumpoints.
                    newTrack = TrackSmoothing(newTrack)
                    txtInfo.AppendText(My.Resources.Messages.TrackSmoothing.Replace("{0}", filenumpoints.ToString) & vbCr & vbLf)
                End If
                '
                If Me.chkAltitudeSmoothing.Checked Then
                    newTrack = AltitudeSmoothing(newTrack)
                    txtInfo.AppendText(My.Resources.Messages.AltitudeSmoothing.Replace("{0}", filenumpoints.ToString) & vbCr & vbLf)
                End If
                '
                txtInfo.AppendText(My.Resources.Messages.OptimizedTrack.Replace("{0}", filenumpoints.ToString).Replace("{1}", Decimate.ToString).Replace("{2}", Densify.ToString) & vbCr & vbLf & vbCr & vbLf)
                '
                mTrkOutput.Add(newTrack)
                '
            Next
            '
            If warning Then
                ' Set when any track's densify step was refused.
                txtInfo.AppendText(My.Resources.Messages.CompletedWithWarnings)
            Else
                txtInfo.AppendText(My.Resources.Messages.SuccessfullyCompleted)
            End If
        Catch ex As Exception
            App.FatalError(New ErrorMessage(ex))
            End
        End Try

    End Sub

    Private Sub cmdOk_Click(sender As Object, e As EventArgs) Handles cmdOk.Click

        Try
            Me.Close()
        Catch ex As Exception
            App.FatalError(New ErrorMessage(ex))
            End
        End Try

    End Sub

    Private Sub cmdCancel_Click(sender As Object, e As EventArgs) Handles cmdClose.Click

        Try
            ' Clearing the result tells the caller that nothing should be applied.
            mTrkOutput = Nothing
            Me.Close()
        Catch ex As Exception
            App.FatalError(New ErrorMessage(ex))
            End
        End Try

    End Sub

    Private Sub cmdCopyToClipboard_Click(sender As Object, e As EventArgs) Handles cmdCopyToClipboard.Click

        Try
            ' Clearing first means an empty log leaves the clipboard empty instead of holding
            ' older content.
            Clipboard.Clear()
            If txtInfo.Text <> "" Then
                Clipboard.SetText(txtInfo.Text)
            End If
        Catch ex As Exception
            App.FatalError(New ErrorMessage(ex))
            End
        End Try

    End Sub

    ''' <summary>
    ''' The cluster radius of 20 and the spacing of 10 are in the stored unit and are divided by
    ''' gShortDistanceScale for display, the same conversion cmdRestoreParameters uses. Both lie
    ''' inside the default ranges that method sets (10–40 and 5–1000 before conversion).
    ''' </summary>
    Private Sub cmdDefaultParameters_Click(sender As Object, e As EventArgs) Handles cmdDefaultParameters.Click

        Try
            '
            numTrackSimplifyTolerance.Value = 0.0001D
            numTrackSimplifyMaxPoints.Value = 250
            numTrackClusterPoints.Value = 5
            numTrackClusterRay.Value = 20 / gShortDistanceScale
            numTrackPointsSpacing.Value = 10 / gShortDistanceScale
            cboTrackSmoothingPoints.Text = "3"
            cboAltitudeSmoothingPoints.Text = "3"
            '
        Catch ex As Exception
            App.FatalError(New ErrorMessage(ex))
            End
        End Try

    End Sub

    ''' <summary>
    ''' Opens both ranges to Decimal's extremes first, because NumericUpDown rejects a Value outside
    ''' Minimum..Maximum. After loading, each range is narrowed to its default bounds but stretched
    ''' to include the loaded value. Example with a scale of 1: a stored radius of 50 gives Maximum
    ''' = Max(40, 50) = 50 instead of failing.
    ''' </summary>
    Private Sub cmdRestoreParameters_Click(sender As Object, e As EventArgs) Handles cmdRestoreParameters.Click

        Try
            '
            numTrackClusterRay.Minimum = Decimal.MinValue
            numTrackPointsSpacing.Minimum = Decimal.MinValue
            numTrackClusterRay.Maximum = Decimal.MaxValue
            numTrackPointsSpacing.Maximum = Decimal.MaxValue
            numTrackSimplifyTolerance.Value = gPreferences.track.simplifyTolerance
            numTrackSimplifyMaxPoints.Value = gPreferences.track.simplifyMaxPoints
            numTrackClusterPoints.Value = gPreferences.track.clusterPoints
            numTrackClusterRay.Value = gPreferences.track.clusterRadius / gShortDistanceScale
            numTrackPointsSpacing.Value = gPreferences.track.pointsSpacing / gShortDistanceScale
            ' Both combos load the same stored smoothingPoints value.
            cboTrackSmoothingPoints.Text = gPreferences.track.smoothingPoints.ToString
            cboAltitudeSmoothingPoints.Text = gPreferences.track.smoothingPoints.ToString
            '
            numTrackClusterRay.Minimum = Min(CDec(10 / gShortDistanceScale), numTrackClusterRay.Value)
            numTrackPointsSpacing.Minimum = Min(CDec(5 / gShortDistanceScale), numTrackPointsSpacing.Value)
            numTrackClusterRay.Maximum = Max(CDec(40 / gShortDistanceScale), numTrackClusterRay.Value)
            numTrackPointsSpacing.Maximum = Max(CDec(1000 / gShortDistanceScale), numTrackPointsSpacing.Value)
            '
        Catch ex As Exception
            App.FatalError(New ErrorMessage(ex))
            End
        End Try

    End Sub

    Private Sub cmdSaveParameters_Click(sender As Object, e As EventArgs) Handles cmdSaveParameters.Click

        Try

            ' Stores the display values multiplied by gShortDistanceScale, the inverse of
            ' cmdRestoreParameters. Then the whole preferences object is written to
            ' defs\Preferences.xml under the user's application-data folder.
            gPreferences.track.simplifyTolerance = numTrackSimplifyTolerance.Value
            gPreferences.track.simplifyMaxPoints = numTrackSimplifyMaxPoints.Value
            gPreferences.track.clusterPoints = numTrackClusterPoints.Value
            gPreferences.track.clusterRadius = numTrackClusterRay.Value * gShortDistanceScale
            gPreferences.track.pointsSpacing = numTrackPointsSpacing.Value * gShortDistanceScale
            gPreferences.track.smoothingPoints = CInt(cboTrackSmoothingPoints.Text)
            gPreferences.track.smoothingPoints = CInt(cboAltitudeSmoothingPoints.Text)
            '
            FunctionsXml.SavePreferences(gPreferences, My.Computer.FileSystem.SpecialDirectories.CurrentUserApplicationData & "\defs\Preferences.xml")
            MessageBox.Show(My.Resources.Messages.PreferencesSaved, Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Information)

        Catch ex As Exception
            App.FatalError(New ErrorMessage(ex))
            End
        End Try

    End Sub


    Private Sub cmdTrackLineColor_Click(sender As Object, e As EventArgs) Handles cmdTrackLineColorSelect.Click

        Try
            ' Custom colours are loaded before the dialog and saved after it even when it is
            ' cancelled; only a result other than Cancel changes the chosen colour.
            ColorDialog1.Color = lblTrackLineColor.BackColor
            ColorDialog1.CustomColors = GetCustomColors()
            If ColorDialog1.ShowDialog() <> Windows.Forms.DialogResult.Cancel Then
                lblTrackLineColor.BackColor = ColorDialog1.Color
            End If
            SaveCustomColors(ColorDialog1.CustomColors)
        Catch ex As Exception
            App.FatalError(New ErrorMessage(ex))
            End
        End Try

    End Sub

    Private Sub cmdTrackLineColorReset_Click(sender As Object, e As EventArgs) Handles cmdTrackLineColorReset.Click

        Try
            ' Returns to the -1 marker, so Optimize keeps each track's own line colour.
            lblTrackLineColor.BackColor = Color.FromArgb(-1)
        Catch ex As Exception
            App.FatalError(New ErrorMessage(ex))
            End
        End Try

    End Sub

#Region "MergeSegments"

    ''' <summary>
    ''' Copies the segment list first, because the original collection is cleared before the points
    ''' are added back. Every point of every segment is then copied, in order, into one new segment.
    ''' A track with no segments ends up with one empty segment, and the track passed in is changed
    ''' and returned.
    ''' </summary>
    Private Function TrackMergeSegments(trk As trkType) As trkType

        Try
            '
            'merge segments by putting each trkpt in a single segment
            '
            Dim newTrksegCollection As trksegTypeCollection = DirectCast(ObjectCopy(trk.trksegCollection), trksegTypeCollection)
            trk.trksegCollection.Clear()
            Dim newTrkseg As New trksegType
            For isegment As Integer = 0 To newTrksegCollection.Count - 1
                For ipoint As Integer = 0 To newTrksegCollection(isegment).trkptCollection.Count - 1
                    Dim p = DirectCast(ObjectCopy(newTrksegCollection(isegment).trkptCollection(ipoint)), wptType)
                    newTrkseg.trkptCollection.Add(p)
                Next
            Next
            trk.trksegCollection.Add(newTrkseg)
            Return trk
            '
        Catch ex As Exception
            App.FatalError(New ErrorMessage(ex))
            End
        End Try

    End Function

#End Region

#Region "RemoveSpikes"

    Private Function TrackRemoveSpikes(trk As trkType) As trkType

        ' Maps each segment index to the point indexes to drop. Removal waits until every segment
        ' has been scanned, so each test sees unmodified neighbours.
        Dim removePointIndexes As New Dictionary(Of Integer, List(Of Integer))
        '
        For idx_seg As Integer = 0 To trk.trksegCollection.Count - 1
            Dim toBeRemoved As New List(Of Integer)
            Dim trkpts As wptTypeCollection = trk.trksegCollection(idx_seg).trkptCollection
            ' End points have only one neighbour and are never tested; a segment with fewer than
            ' three points gets an empty list.
            If trkpts.Count < 3 Then
                removePointIndexes.Add(idx_seg, toBeRemoved)
                Continue For
            End If
            '
            For i As Integer = 1 To trkpts.Count - 2
                Dim distTo = OrthodromicDistance(New GeoCoordRad(DegToRad(CDbl(trkpts(i - 1).lon)), DegToRad(CDbl(trkpts(i - 1).lat)), 0), New GeoCoordRad(DegToRad(CDbl(trkpts(i + 1).lon)), DegToRad(CDbl(trkpts(i + 1).lat)), 0), gStdDatum)
                Dim dist1 = OrthodromicDistance(New GeoCoordRad(DegToRad(CDbl(trkpts(i - 1).lon)), DegToRad(CDbl(trkpts(i - 1).lat)), 0), New GeoCoordRad(DegToRad(CDbl(trkpts(i).lon)), DegToRad(CDbl(trkpts(i).lat)), 0), gStdDatum)
                Dim dist2 = OrthodromicDistance(New GeoCoordRad(DegToRad(CDbl(trkpts(i).lon)), DegToRad(CDbl(trkpts(i).lat)), 0), New GeoCoordRad(DegToRad(CDbl(trkpts(i + 1).lon)), DegToRad(CDbl(trkpts(i + 1).lat)), 0), gStdDatum)
                ' A point counts as a spike when it lies farther from each neighbour than the
                ' neighbours lie from each other. Example: neighbours 10 apart and the point 50
                ' and 45 from them; both distances exceed 10, so the point is removed. Distances
                ' are great-circle distances on gStdDatum at height 0.
                If dist1 > distTo AndAlso dist2 > distTo Then
                    toBeRemoved.Add(i)
                End If
            Next i
            '
            removePointIndexes.Add(idx_seg, toBeRemoved)
            '
        Next idx_seg
        '
        For Each kvp In removePointIndexes
            ' Removing in descending order keeps the remaining indexes valid, because removing a
            ' later point does not shift earlier ones.
            For Each idx_point As Integer In kvp.Value.OrderByDescending(Function(x) x)
                trk.trksegCollection(kvp.Key).trkptCollection.RemoveAt(idx_point)
            Next
        Next

        Return trk

    End Function

#End Region

#Region "RemovePointClusters"

    ' RAY : distanza massima entro quale eliminare i punti
    ' MINPOINTS : numero minimo di punti entro la distanza massima RAY per decidere di eliminarli
    Private Function TrackRemovePointClusters(trk As trkType) As trkType

        ' Each point not yet marked acts as an anchor. The points right after it are collected
        ' while they stay within the radius, and the scan stops at the first one outside it, so
        ' only a consecutive run counts. Example: radius 20, minimum 5, points 1–6 within 20 of
        ' point 0 and point 7 farther away; six points reach the minimum, so points 1–6 are marked
        ' while point 0 survives.
        Try
            '
            For idx_seg As Integer = 0 To trk.trksegCollection.Count - 1
                '
                Dim toBeRemoved As New HashSet(Of Integer)
                '
                For idx_point As Integer = 0 To trk.trksegCollection(idx_seg).trkptCollection.Count - 1
                    '
                    If toBeRemoved.Contains(idx_point) Then Continue For
                    '
                    Dim pt As wptType = trk.trksegCollection(idx_seg).trkptCollection(idx_point)
                    Dim box As New List(Of Integer)
                    '
                    For i As Integer = idx_point + 1 To trk.trksegCollection(idx_seg).trkptCollection.Count - 1
                        '
                        Dim ptr As wptType = trk.trksegCollection(idx_seg).trkptCollection(i)
                        ' The radius is read from the display control and multiplied by
                        ' gShortDistanceScale before it is compared with this distance.
                        Dim distance = OrthodromicDistance(New GeoCoordRad(DegToRad(CDbl(pt.lon)), DegToRad(CDbl(pt.lat)), 0), New GeoCoordRad(DegToRad(CDbl(ptr.lon)), DegToRad(CDbl(ptr.lat)), 0), gStdDatum)
                        '
                        If distance > numTrackClusterRay.Value * gShortDistanceScale Then Exit For
                        '
                        box.Add(i)
                        '
                    Next i
                    '
                    If box.Count >= numTrackClusterPoints.Value Then
                        ' The union ignores indexes that another anchor already marked, and marked
                        ' points are skipped as anchors by the check at the top of the loop.
                        toBeRemoved.UnionWith(box)
                    End If
                    '
                Next idx_point
                '
                If toBeRemoved.Count > 0 Then
                    ' Descending order again keeps the earlier indexes valid while points are
                    ' removed.
                    For Each idx_point As Integer In toBeRemoved.OrderByDescending(Function(x) x)
                        trk.trksegCollection(idx_seg).trkptCollection.RemoveAt(idx_point)
                    Next
                End If
                '
            Next idx_seg
            '
            Return trk

        Catch ex As Exception
            App.FatalError(New ErrorMessage(ex))
            End
        End Try

    End Function

#End Region

#Region "DensifyTrack"

    ''' <summary>
    ''' Returns the track with an empty string on success, or Nothing with a warning text when the
    ''' limit would be passed; the caller branches on the string. The counting pass finishes before
    ''' any point is inserted, so a refused track is left untouched.
    ''' </summary>
    Private Function DensifyTrack(trk As trkType) As (trkType, String)
        'insert new points between two successive points of a segment if their spacing is bigger than a given value 
        Try
            'count total points
            Dim totalPoints As Integer = 0
            ' The count starts from the existing points; each long gap then adds the number of
            ' points it would receive.
            For idx_seg As Integer = 0 To trk.trksegCollection.Count - 1
                totalPoints += trk.trksegCollection(idx_seg).trkptCollection.Count
            Next
            'check if too many new points are going to be generated
            For idx_seg As Integer = 0 To trk.trksegCollection.Count - 1
                '
                Dim trkseg As trksegType = trk.trksegCollection(idx_seg)
                '
                If trkseg.trkptCollection.Count < 2 Then Continue For
                '
                For idx_point As Integer = 0 To trkseg.trkptCollection.Count - 2
                    '
                    Dim p1 As wptType = trkseg.trkptCollection(idx_point)
                    Dim p2 As wptType = trkseg.trkptCollection(idx_point + 1)
                    Dim start As New GeoCoordRad(DegToRad(CDbl(p1.lon)), DegToRad(CDbl(p1.lat)), 0)
                    Dim ending As New GeoCoordRad(DegToRad(CDbl(p2.lon)), DegToRad(CDbl(p2.lat)), 0)
                    Dim distance As Double = OrthodromicDistance(start, ending, gStdDatum)
                    Dim metricSpacing = numTrackPointsSpacing.Value * gShortDistanceScale
                    If distance > metricSpacing Then
                        ' Example: a gap of 25 with a spacing of 10 gives Ceiling(2.5) = 3
                        ' sub-intervals and so 2 new points; a gap of exactly 20 gives 2
                        ' sub-intervals and 1 new point.
                        Dim number As Integer = Ceiling(distance / metricSpacing)
                        totalPoints += number - 1
                        ' Checked after each gap, so counting stops at the first overflow.
                        If totalPoints > cMaxTrackPoints Then
                            Return (Nothing, My.Resources.Messages.DensifyTrackTooManyPoints.Replace("{0}", cMaxTrackPoints.ToString))
                        End If
                    End If
                    '
                Next idx_point
                '
            Next idx_seg
            ' create new points starting from end of segment to its beginning
            For idx_seg As Integer = 0 To trk.trksegCollection.Count - 1
                '
                Dim trkseg As trksegType = trk.trksegCollection(idx_seg)
                '
                If trkseg.trkptCollection.Count < 2 Then Continue For
                '
                For idx_point As Integer = trkseg.trkptCollection.Count - 2 To 0 Step -1
                    '
                    Dim p1 As wptType = trkseg.trkptCollection(idx_point)
                    ' Pairs are walked from the end backwards, so points inserted after idx_point
                    ' never shift the pairs still to be visited.
                    Dim p2 As wptType = trkseg.trkptCollection(idx_point + 1)
                    Dim start As New GeoCoordRad(DegToRad(CDbl(p1.lon)), DegToRad(CDbl(p1.lat)), 0)
                    Dim ending As New GeoCoordRad(DegToRad(CDbl(p2.lon)), DegToRad(CDbl(p2.lat)), 0)
                    Dim distance As Double = OrthodromicDistance(start, ending, gStdDatum)
                    Dim metricSpacing = numTrackPointsSpacing.Value * gShortDistanceScale
                    '
                    If distance > metricSpacing Then
                        '
                        Dim number As Integer = Ceiling(distance / metricSpacing)
                        ' Each new point lies along the start azimuth from p1 at a multiple of the
                        ' spacing, so the last one is less than one spacing from p2.
                        Dim azimuth As Double = ComputeAzimuth(start, ending, gStdDatum)
                        '
                        For i As Integer = 1 To number - 1
                            Dim dist = metricSpacing * i
                            Dim dest As GeoCoordRad = ComputeDestination(start, azimuth, dist, gStdDatum)
                            ' The new points carry only latitude and longitude, converted back to
                            ' degrees.
                            Dim pnew As New wptType() With {.lat = RadToDeg(dest.Latitude), .lon = RadToDeg(dest.Longitude)}
                            ' Inserting at idx_point + i puts point i right after point i - 1,
                            ' which keeps the points in order of distance.
                            trkseg.trkptCollection.Insert(idx_point + i, pnew)
                        Next i
                        '
                    End If
                    '
                Next idx_point
                '
            Next idx_seg
            '
            Return (trk, String.Empty)
            '
        Catch ex As Exception
            App.FatalError(New ErrorMessage(ex))
            End
        End Try

    End Function

#End Region

#Region "SimplifyTrack"

    ''' <summary>
    ''' Leaves the track alone when its total point count is at most the max-points value. Otherwise
    ''' ratio is the share of points to keep, and it is applied to each segment; for example, 1000
    ''' points with a maximum of 250 gives 0.25.
    ''' </summary>
    Private Function SimplifyTrack(trk As trkType) As trkType

        Try
            ' verify if the number of points deserve a simplification
            Dim numPoints As Integer = GetTrackNumPoints(trk)
            ' This limit applies whether or not chkTrackSimplifyMaxPoints is ticked; that box only
            ' controls the hard cut in SimplifySegment.
            If numPoints <= numTrackSimplifyMaxPoints.Value Then Return trk
            '
            Dim ratio As Double = numTrackSimplifyMaxPoints.Value / numPoints
            '
            For idx_seg As Integer = 0 To trk.trksegCollection.Count - 1
                trk.trksegCollection(idx_seg) = SimplifySegment(trk.trksegCollection(idx_seg), ratio)
            Next
            '
            Return trk
            '
        Catch ex As Exception
            App.FatalError(New ErrorMessage(ex))
            End
        End Try

    End Function

    ' return only the maximum number of points as requested
    Private Function SimplifySegment(trkseg As trksegType, ratio As Double) As trksegType

        ' The target is the segment's share of the maximum, never below 1. Example: 400 points
        ' with a ratio of 0.25 gives 100 and a tolerance of (400 - 100) / 400 = 0.75 times the
        ' user tolerance, so segments that need heavier reduction get a larger tolerance.
        Try
            '
            Dim targetPoints As Integer = Max(1, CInt(trkseg.trkptCollection.Count * ratio))
            If trkseg.trkptCollection.Count <= targetPoints Then Return trkseg
            '
            Dim tolerance As Double = (trkseg.trkptCollection.Count - targetPoints) / trkseg.trkptCollection.Count * numTrackSimplifyTolerance.Value
            ' The tolerance is in degrees, because PerpendicularDistance works on raw longitude
            ' and latitude.
            Dim newSeg As trksegType = RamerDouglasPeucker(trkseg, tolerance)
            '
            If chkTrackSimplifyMaxPoints.Checked AndAlso newSeg.trkptCollection.Count > targetPoints Then
                ' Only with the max-points box checked is a result above targetPoints cut down to
                ' it; otherwise the count is whatever the tolerance leaves.
                Return RedistributePoints(newSeg, targetPoints)
            Else
                Return newSeg
            End If
            '
        Catch ex As Exception
            App.FatalError(New ErrorMessage(ex))
            End
        End Try

    End Function

    Private Function RamerDouglasPeucker(trkseg As trksegType, tolerance As Double) As trksegType

        '    // The approximation of a curve
        '    // As input you have a curve, you want to have as little points as possible to save memory and/or bandwidth. If you have five points that are extremely close together, this might however not be needed.
        '    // You have some sort of input tollerence how much precision you need in the output curve.
        '    // This algorithm recursively divides the line. In the first run, you have a straight line from the beginning of your curve and the end. Now you find the point, that is the furhest away from this first line.
        '    // You have two cases:
        '    //1. This point is closer as tollerance to this line. Then all other points are even closer and all points can be safely removed and represented by this single line
        '    //2. This point is farther away as tollerance. In this case, you devide this original curve at the point you just found into two seperate curves. These curves are then treated seperatly and recusively by the same algorithme.

        '    //Ramer-Douglas-Peucker curve-simmplification-algorithm (from wikipedia)
        '    //The ramer–douglas–peucker algorithm, iteratively connects the first and last point of a curve by a line. The master and his grasshoppers 
        '    //will then find the point with the longest distance perpendicular from that line on the original curve. If that distance is smaller 
        '    //than a given threshold, all points in between are eliminated and the line from start to end is accepted as a simplification. 
        '    //Otherwise the master divides the line somewhere in that longest distance point and repeats the algorithm for both 
        '    //subdivisions (splitting the original curve into two and using the longest distance point as new first and last point)

        ' Ramer-Douglas-Peucker algorithm
        '
        Try
            '
            If trkseg.trkptCollection.Count <= 2 Then Return trkseg
            '
            Dim dmax As Double = 0.0
            ' dmax starts at 0 and only grows on a strictly larger distance, so a split happens
            ' only with indMax of at least 1. Each half is then shorter than the input, and the
            ' recursion ends.
            Dim indMax As Integer = 0
            For i As Integer = 1 To trkseg.trkptCollection.Count - 2
                Dim dist = PerpendicularDistance(trkseg.trkptCollection(i), trkseg.trkptCollection(0), trkseg.trkptCollection(trkseg.trkptCollection.Count - 1))
                If dist > dmax Then
                    indMax = i
                    dmax = dist
                End If
            Next
            '
            If dmax > tolerance Then
                '
                Dim seg1 As New trksegType
                ' The split point at indMax goes into both halves, closing the first and opening
                ' the second.
                For i As Integer = 0 To indMax
                    seg1.trkptCollection.Add(trkseg.trkptCollection(i))
                Next
                '
                Dim recResult1 As trksegType = RamerDouglasPeucker(seg1, tolerance)
                '
                Dim seg2 As New trksegType
                For i As Integer = indMax To trkseg.trkptCollection.Count - 1
                    seg2.trkptCollection.Add(trkseg.trkptCollection(i))
                Next
                '
                Dim recResult2 As trksegType = RamerDouglasPeucker(seg2, tolerance)
                '
                Dim newLine As New trksegType
                For Each trkpt As wptType In recResult1.trkptCollection
                    newLine.trkptCollection.Add(trkpt)
                Next
                ' Starts at 1 because recResult2's first point is the split point, which is
                ' already the last point of recResult1.
                For i As Integer = 1 To recResult2.trkptCollection.Count - 1
                    newLine.trkptCollection.Add(recResult2.trkptCollection(i))
                Next
                '
                Return newLine
                '
            Else
                '
                Dim newLine As New trksegType
                ' Every interior point is within the tolerance, so only the two end points remain.
                newLine.trkptCollection.Add(trkseg.trkptCollection(0))
                newLine.trkptCollection.Add(trkseg.trkptCollection(trkseg.trkptCollection.Count - 1))
                '
                Return newLine
                '
            End If
            '
        Catch ex As Exception
            App.FatalError(New ErrorMessage(ex))
            End
        End Try

    End Function

    ''' <summary>
    ''' Computes a planar distance with longitude as x and latitude as y: the cross product of the
    ''' base vector and the vector to the point, divided by the base length. Example: base
    ''' (0,0)–(2,0) and point (1,1) give 2 / 2 = 1 degree. When the two ends coincide it returns 0,
    ''' which avoids a division by zero.
    ''' </summary>
    Private Function PerpendicularDistance(point As wptType, lineStart As wptType, lineEnd As wptType) As Double

        ' verify lineEnd and lineStart are two different points
        '
        Try
            '
            ' distance from point to line
            Dim num = Abs((lineEnd.lon - lineStart.lon) * (lineStart.lat - point.lat) - (lineStart.lon - point.lon) * (lineEnd.lat - lineStart.lat))
            Dim den = Math.Sqrt((lineEnd.lon - lineStart.lon) ^ 2 + (lineEnd.lat - lineStart.lat) ^ 2)
            If den = 0.0 Then
                Return 0
            Else
                Return num / den
            End If
            '
        Catch ex As Exception
            App.FatalError(New ErrorMessage(ex))
            End
        End Try

    End Function

    ''' <summary>
    ''' Picks maxPoints points at evenly spaced indexes and always ends with the last point.
    ''' Example: 400 points cut to 100 gives a scale of 399 / 99 ≈ 4.03; i = 98 maps to index 395,
    ''' then index 399 is added, 100 points in all. The caller passes more points than maxPoints, so
    ''' the scale exceeds 1 and no index repeats.
    ''' </summary>
    Private Function RedistributePoints(trkseg As trksegType, maxPoints As Integer) As trksegType

        Try
            '
            Dim newTrkseg As New trksegType
            '
            Dim scale As Double = CDbl(trkseg.trkptCollection.Count - 1) / CDbl(maxPoints - 1)
            '
            For i As Integer = 0 To maxPoints - 2
                Dim index As Integer = CInt(i * scale)
                newTrkseg.trkptCollection.Add(trkseg.trkptCollection(index))
            Next
            newTrkseg.trkptCollection.Add(trkseg.trkptCollection(trkseg.trkptCollection.Count - 1))
            '
            Return newTrkseg
            '
        Catch ex As Exception
            App.FatalError(New ErrorMessage(ex))
            End
        End Try

    End Function

#End Region

#Region "TrackSmoothing"

    ''' <summary>
    ''' Replaces longitude and latitude with a moving average over a centred window of the chosen
    ''' odd size; the radius is (n - 1) / 2, so a window of 5 gives 2.
    ''' </summary>
    Private Function TrackSmoothing(trk As trkType) As trkType

        Try
            '
            Dim pointRadius As Integer = (CInt(cboTrackSmoothingPoints.Text) - 1) / 2
            For idx_seg As Integer = 0 To trk.trksegCollection.Count - 1
                ' Segments with no more than n points are skipped. Because i runs from the radius
                ' to Count - radius - 1, the first and last radius points keep their positions and
                ' every averaged window is full.
                If trk.trksegCollection(idx_seg).trkptCollection.Count < (CInt(cboTrackSmoothingPoints.Text) + 1) Then Continue For
                For i As Integer = pointRadius To trk.trksegCollection(idx_seg).trkptCollection.Count - pointRadius - 1
                    Dim lonSum As Double = 0
                    Dim latSum As Double = 0
                    Dim numPoints As Integer = 0
                    For j As Integer = Math.Max(i - pointRadius, 0) To Math.Min(i + pointRadius, trk.trksegCollection(idx_seg).trkptCollection.Count - 1)
                        numPoints += 1
                        lonSum += trk.trksegCollection(idx_seg).trkptCollection(j).lon
                        latSum += trk.trksegCollection(idx_seg).trkptCollection(j).lat
                    Next
                    trk.trksegCollection(idx_seg).trkptCollection(i).lon = lonSum / numPoints
                    trk.trksegCollection(idx_seg).trkptCollection(i).lat = latSum / numPoints
                    'update elevation
                    Dim alt As Short = GetElevation(New GeoCoordRad(DegToRad(CDbl(trk.trksegCollection(idx_seg).trkptCollection(i).lon)), DegToRad(CDbl(trk.trksegCollection(idx_seg).trkptCollection(i).lat)), 0), gDirDem, gDemManager, gPreferences.demAv.priority, gPreferences.demAv.interpolation)
                    If alt <> -32768 Then trk.trksegCollection(idx_seg).trkptCollection(i).ele = alt
                Next
            Next
            '
            Return trk

        Catch ex As Exception
            App.FatalError(New ErrorMessage(ex))
            End
        End Try

    End Function

#End Region

#Region "AltitudeSmoothing"

    ''' <summary>
    ''' Unlike TrackSmoothing, this visits every point and clips the window at the segment ends:
    ''' with a radius of 1, the first point averages points 0 and 1. Only points with peleSpecified
    ''' set contribute, and the mean is rounded to one decimal.
    ''' </summary>
    Private Function AltitudeSmoothing(trk As trkType) As trkType

        Try
            '
            Dim pointRadius As Integer = (CInt(cboAltitudeSmoothingPoints.Text) - 1) / 2
            For idx_seg As Integer = 0 To trk.trksegCollection.Count - 1
                ' The same minimum segment length as in TrackSmoothing applies: segments with no
                ' more than n points are left unchanged.
                If trk.trksegCollection(idx_seg).trkptCollection.Count < (CInt(cboAltitudeSmoothingPoints.Text) + 1) Then Continue For
                For idx_pt As Integer = 0 To trk.trksegCollection(idx_seg).trkptCollection.Count - 1
                    Dim eleSum As Decimal = 0
                    Dim numPoints As Integer = 0
                    For j As Integer = Math.Max(idx_pt - pointRadius, 0) To Math.Min(idx_pt + pointRadius, trk.trksegCollection(idx_seg).trkptCollection.Count - 1)
                        If Not trk.trksegCollection(idx_seg).trkptCollection(j).peleSpecified Then Continue For
                        numPoints += 1
                        eleSum += trk.trksegCollection(idx_seg).trkptCollection(j).ele
                    Next
                    If numPoints > 0 Then
                        trk.trksegCollection(idx_seg).trkptCollection(idx_pt).ele = Math.Round(eleSum / numPoints, 1)
                    Else
                        ' No point in the window has an elevation, so this point is marked as
                        ' having none.
                        trk.trksegCollection(idx_seg).trkptCollection(idx_pt).ele = 0
                        trk.trksegCollection(idx_seg).trkptCollection(idx_pt).peleSpecified = False
                    End If
                Next
            Next
            '
            Return trk

        Catch ex As Exception
            App.FatalError(New ErrorMessage(ex))
            End
        End Try

    End Function

#End Region

End Class
