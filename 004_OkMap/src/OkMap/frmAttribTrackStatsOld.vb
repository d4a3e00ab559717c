' Shows summary statistics for one GPX track held in mTrk: counts, start and end times, durations,
' distance, speeds and elevation figures. RefreshData runs on load and whenever the form regains
' focus. It walks every point of every segment, adds up totals in locals, formats them with the
' global unit scales and preference decimals, and writes them to labels. A busy flag blocks a
' nested refresh and makes the close handler cancel while a refresh is running. The copy button
' reads the labels back, and the graphs button passes mTrk on to another form. Every handler
' reports an unexpected exception through FatalError and then ends the program with End.
Imports System.ComponentModel
Imports Cartography.Functions
Imports WinForm

Namespace OkMap
''' <summary>
''' The statistics are not cached: they are recomputed from mTrk on every refresh, so the next load
''' or focus event picks up any change to the track.
''' </summary>
Friend Class frmAttribTrackStatsOld

    ''' <summary>
    ''' A step between two timed points whose average speed is below this value counts as stopped
    ''' time. For example, 5 m in 60 s is about 0.083 m/s and counts as stopped, while 10 m in 60 s
    ''' is about 0.167 m/s and counts as moving.
    ''' </summary>
    Private Const cVelStopMtSec As Double = 0.1 ' 0.36 Km/h 0.1 m/s 0.2237 mph (/sec)

    ''' <summary>
    ''' Track to summarise. When it is Nothing, every statistic label is cleared, but the name,
    ''' description and comment labels keep their previous text.
    ''' </summary>
    Friend mTrk As Cartography.XsdGpx.trkType
    ''' <summary>
    ''' True while RefreshData runs. It blocks a nested refresh and, through WaitDrawing, makes the
    ''' close handler refuse to close.
    ''' </summary>
    Private mRefreshActive As Boolean = False

    Private Sub frmAttribTrackStats_Load(ByVal sender As Object, ByVal e As EventArgs) Handles Me.Load
        Try
            RefreshData()
        Catch ex As Exception
            Dim err As New ErrorMessage(ex)
            ' End stops the whole application right after the error is reported.
            FatalError(err) : End
        End Try
    End Sub

    Private Sub frmAttribTrackStats_Closing(ByVal sender As Object, ByVal e As CancelEventArgs) Handles Me.Closing
        Try
            ' A close requested while RefreshData is still running is refused, so the user has to
            ' close again once the refresh has finished.
            If WaitDrawing() Then
                e.Cancel = True
                Exit Sub
            End If
            ' The layout is saved only when the close actually goes ahead.
            SaveLayout(Me, "")
        Catch ex As Exception
            Dim err As New ErrorMessage(ex)
            FatalError(err) : End
        End Try
    End Sub

    Private Sub frmAttribTrackStats_GotFocus(ByVal sender As Object, ByVal e As EventArgs) Handles Me.GotFocus
        ' Each focus event recomputes the whole track, so its cost grows with the number of
        ' points.
        Try
            'Sono necessary per riportarlo visibile
            RefreshData()
        Catch ex As Exception
            Dim err As New ErrorMessage(ex)
            FatalError(err) : End
        End Try
    End Sub

    Friend Sub RefreshData()
        ' The busy check sits before Try so that an ignored nested call never reaches Finally,
        ' which would clear the flag while the outer call is still running.
        If mRefreshActive Then Exit Sub
        Try

            ' A hidden form is not updated; a later focus event or call refreshes it.
            If Visible = False Then Exit Sub
            mRefreshActive = True
            SuspendLayout()

            ' Every figure starts empty and is filled only when the data supports it, so the label
            ' pass at the end also clears values left over from a previous track.
            Dim sParts As String = ""
            Dim sPoints As String = ""
            Dim sBeginTime As String = ""
            Dim sEndTime As String = ""
            Dim sTripTime As String = ""
            Dim sMovementTime As String = ""
            Dim sStopTime As String = ""
            Dim sOdometer As String = ""
            Dim sAverageSpeed As String = ""
            Dim sMovementSpeed As String = ""
            Dim sMinimumElevation As String = ""
            Dim sMaximumElevation As String = ""
            Dim sTotalAscent As String = ""
            Dim sTotalDescent As String = ""
            Dim sAscentTime As String = ""
            Dim sDescentTime As String = ""
            Dim sAscentSpeed As String = ""
            Dim sDescentSpeed As String = ""

            'CONTROLLO SE NON CI SONO ELEMENTI IN COLLECTION
            If Not IsNothing(mTrk) Then

                lblTrackName.Text = mTrk.name
                lblTrackDescription.Text = mTrk.desc
                lblTrackComment.Text = mTrk.cmt

                'CONTROLLO SE NON CI SONO ELEMENTI IN COLLECTION TPTS
                If Not IsNothing(mTrk.trksegCollection) AndAlso mTrk.trksegCollection.Count <> 0 _
                        AndAlso Not IsNothing(mTrk.trksegCollection(0).ptrkptCollection) Then

                    ' These Object locals use Nothing to mean no value has been found yet, and
                    ' that later decides whether each label is filled.
                    Dim tBeg As Object = Nothing
                    Dim tEnd As Object = Nothing
                    ' Seconds counted as stopped and as moving. douOdometerStop holds only the
                    ' distance covered during moving steps.
                    Dim intVelStopSec As Double = 0
                    Dim intVelStwith As Double = 0
                    Dim douOdometer As Double = 0
                    Dim douOdometerStop As Double = 0
                    ' Sentinels: the minimum and maximum stay at these extremes when no point has
                    ' an elevation, and eleCur stays at Double.MinValue until the first elevated
                    ' point is seen.
                    Dim douMinEle As Double = Double.MaxValue
                    Dim douMaxEle As Double = Double.MinValue
                    Dim eleCur As Double = Double.MinValue
                    Dim eleBeg As Object = Nothing
                    Dim tPrev As Object = Nothing
                    Dim totAscent As Object = Nothing
                    Dim totDescent As Object = Nothing
                    Dim totTimeAscent As Object = Nothing
                    Dim totTimeDescent As Object = Nothing
                    ' fl3DOk stays True only if every point in the track has a time. A single
                    ' untimed point turns off moving, stopped, ascent and descent timing for the
                    ' whole track.
                    Dim fl3DOk As Boolean = True
                    ' c counts points across all segments, so the first point of the track is c =
                    ' 1.
                    Dim c As Integer = 0
                    For iSeg As Integer = 0 To mTrk.trksegCollection.Count - 1
                        For iPnt As Integer = 0 To mTrk.trksegCollection(iSeg).ptrkptCollection.Count - 1
                            If mTrk.trksegCollection(iSeg).ptrkptCollection(iPnt).ptimeSpecified = False Then fl3DOk = False
                        Next iPnt
                    Next iSeg

                    'CICLO LE RIGHE PER I TOTALI
                    c = 0
                    ' One pass in track order gathers distance, times and elevation together.
                    ' CalcDist measures each point against the one before it, even across segment
                    ' borders.
                    For iSeg As Integer = 0 To mTrk.trksegCollection.Count - 1
                        For iPnt As Integer = 0 To mTrk.trksegCollection(iSeg).ptrkptCollection.Count - 1
                            c = c + 1

                            'AGGIORNA DISTANZE
                            Dim distCur As Double = CalcDist(mTrk, iSeg, iPnt)
                            ' douOdometer includes the jumps between segments, because CalcDist
                            ' bridges them.
                            douOdometer = douOdometer + distCur

                            'AGGIORNA TIME
                            If c = 1 Then
                                ' The start time comes only from the very first point. If that
                                ' point has no time, no start time, trip time or average speed is
                                ' shown.
                                If mTrk.trksegCollection(iSeg).ptrkptCollection(iPnt).ptimeSpecified Then
                                    tBeg = mTrk.trksegCollection(iSeg).ptrkptCollection(iPnt).time
                                End If
                            End If
                            ' Only the last point of the last segment supplies the end time, and
                            ' an untimed last point leaves the end blank.
                            If iSeg = mTrk.trksegCollection.Count - 1 And iPnt = mTrk.trksegCollection(iSeg).ptrkptCollection.Count - 1 Then
                                'UTIMO PUNTO
                                If mTrk.trksegCollection(iSeg).ptrkptCollection(iPnt).ptimeSpecified Then
                                    tEnd = mTrk.trksegCollection(iSeg).ptrkptCollection(iPnt).time
                                End If
                            End If
                            ' tPrev still holds the time of the previous timed point, because it
                            ' is only advanced after this block in this same iteration. Moving
                            ' that update above this block would make every interval zero. When
                            ' fl3DOk is false, tPrev is never set, so moving and stopped time stay
                            ' empty.
                            If Not IsNothing(tPrev) And mTrk.trksegCollection(iSeg).ptrkptCollection(iPnt).ptimeSpecified Then
                                ' piVel is the interval in whole seconds. Two points in the same
                                ' second give a ratio that is infinite or NaN, and neither is
                                ' below the threshold, so such a step counts as moving with zero
                                ' seconds added.
                                Dim piVel As Double = DateDiff(DateInterval.Second, CDate(tPrev), mTrk.trksegCollection(iSeg).ptrkptCollection(iPnt).time)
                                ' distCur / piVel is the step's average speed, compared against
                                ' cVelStopMtSec.
                                If distCur / piVel < cVelStopMtSec Then
                                    'AGGIORNA SECONDI FERMO
                                    intVelStopSec = intVelStopSec + piVel
                                Else
                                    'AGGIORNA SECONDI E DISTANZA IN MOVIMENTO
                                    intVelStwith = intVelStwith + piVel
                                    ' The distance of stopped steps is left out here, but it is
                                    ' still included in douOdometer.
                                    douOdometerStop = douOdometerStop + distCur
                                End If
                            End If
                            If fl3DOk And mTrk.trksegCollection(iSeg).ptrkptCollection(iPnt).ptimeSpecified Then
                                tPrev = mTrk.trksegCollection(iSeg).ptrkptCollection(iPnt).time
                            End If

                            'AGGIORNA ELEVAZIONI
                            If mTrk.trksegCollection(iSeg).ptrkptCollection(iPnt).peleSpecified Then
                                ' Minimum and maximum use the raw elevation, before the smoothing
                                ' below can change eleCur2.
                                Dim eleCur2 As Decimal = mTrk.trksegCollection(iSeg).ptrkptCollection(iPnt).ele
                                If eleCur2 < douMinEle Then
                                    douMinEle = mTrk.trksegCollection(iSeg).ptrkptCollection(iPnt).ele
                                End If
                                If eleCur2 > douMaxEle Then
                                    douMaxEle = mTrk.trksegCollection(iSeg).ptrkptCollection(iPnt).ele
                                End If
                                ' Ascent and descent start with the second elevated point; the
                                ' first one only seeds eleCur.
                                If eleCur <> Double.MinValue Then
                                    Dim iSeg2 As Integer
                                    Dim iPnt2 As Integer
                                    iSeg2 = iSeg
                                    ' The next point is the following one in this segment or, at
                                    ' the end of a segment, the first point of the next segment.
                                    ' The value -1 means there is no next point, and then no
                                    ' smoothing is applied.
                                    iPnt2 = iPnt + 1 'PUNTO SUCCESSIVO
                                    If iPnt2 > mTrk.trksegCollection(iSeg).ptrkptCollection.Count - 1 Then
                                        iSeg2 = iSeg2 + 1
                                        iPnt2 = 0
                                        If iSeg2 > mTrk.trksegCollection.Count - 1 Then
                                            iSeg2 = -1
                                            iPnt2 = -1
                                        End If
                                    End If
                                    If iSeg2 > -1 Then
                                        If mTrk.trksegCollection(iSeg2).ptrkptCollection(iPnt2).peleSpecified Then
                                            ' And binds tighter than Or, so this tests whether the
                                            ' point is strictly below both neighbours or strictly
                                            ' above both, that is, a one-point dip or spike.
                                            If (eleCur2 < New Decimal(eleCur)) And (eleCur2 < mTrk.trksegCollection(iSeg2).ptrkptCollection(iPnt2).ele) _
                                                    Or (eleCur2 > New Decimal(eleCur)) And (eleCur2 > mTrk.trksegCollection(iSeg2).ptrkptCollection(iPnt2).ele) Then
                                                ' A spike or dip is replaced by the midpoint of its
                                                ' neighbours. With previous 100, current 120 and
                                                ' next 104, it becomes 100 + 4 / 2 = 102, so this
                                                ' step adds 2 to the ascent instead of 20, and the
                                                ' next step is measured from 102.
                                                eleCur2 = Math.Min(mTrk.trksegCollection(iSeg2).ptrkptCollection(iPnt2).ele, New Decimal(eleCur)) _
                                                    + (Math.Abs(mTrk.trksegCollection(iSeg2).ptrkptCollection(iPnt2).ele _
                                                    - New Decimal(eleCur)) / 2)
                                            End If
                                        End If
                                    End If
                                    ' dif compares the possibly smoothed current value with the
                                    ' stored previous value, which may itself have been smoothed.
                                    Dim dif As Double = CDbl(eleCur2) - eleCur
                                    ' Both totals become 0 as soon as two elevated points exist,
                                    ' so a flat track shows 0 rather than a blank.
                                    If IsNothing(totAscent) Then totAscent = 0
                                    If IsNothing(totDescent) Then totDescent = 0
                                    ' A step with dif = 0 adds to neither total, and its time
                                    ' counts toward neither ascent nor descent.
                                    If dif > 0 Then
                                        totAscent = CDbl(totAscent) + Math.Abs(dif)
                                        If fl3DOk Then
                                            ' The step's seconds run from eleBeg, the time of the
                                            ' previous elevated point, so time spent across points
                                            ' without an elevation is charged to this step.
                                            If Not IsNothing(eleBeg) And mTrk.trksegCollection(iSeg).ptrkptCollection(iPnt).ptimeSpecified Then
                                                If IsNothing(totTimeAscent) Then totTimeAscent = 0
                                                totTimeAscent = CInt(totTimeAscent) + DateDiff(DateInterval.Second, CDate(eleBeg), mTrk.trksegCollection(iSeg).ptrkptCollection(iPnt).time)
                                            End If
                                        End If
                                    End If
                                    If dif < 0 Then
                                        totDescent = CDbl(totDescent) + Math.Abs(dif)
                                        If fl3DOk Then
                                            If Not IsNothing(eleBeg) And mTrk.trksegCollection(iSeg).ptrkptCollection(iPnt).ptimeSpecified Then
                                                If IsNothing(totTimeDescent) Then totTimeDescent = 0
                                                totTimeDescent = CInt(totTimeDescent) + DateDiff(DateInterval.Second, CDate(eleBeg), mTrk.trksegCollection(iSeg).ptrkptCollection(iPnt).time)
                                            End If
                                        End If
                                    End If
                                End If
                                ' eleBeg moves forward only after the step has been counted, so
                                ' each timed interval above ends at the current point.
                                If fl3DOk Then
                                    If mTrk.trksegCollection(iSeg).ptrkptCollection(iPnt).ptimeSpecified Then eleBeg = mTrk.trksegCollection(iSeg).ptrkptCollection(iPnt).time
                                End If
                                ' The smoothed value becomes the previous elevation for the next
                                ' elevated point.
                                eleCur = CDbl(eleCur2)
                            End If
                        Next iPnt
                    Next iSeg

                    ' c = 0 means every segment was empty, so all figures stay blank, the segment
                    ' count included.
                    If c > 0 Then
                        'NUMERO SEGMENTI
                        sParts = mTrk.trksegCollection.Count.ToString
                        '-------------------
                        'NUMERO PUNTI
                        sPoints = c.ToString
                        '-------------------
                        'ORA INIZIO,FINE,TOTALE
                        If Not IsNothing(tBeg) Then
                            ' Times are converted to local time and shown in the general date and
                            ' time pattern of the current culture.
                            sBeginTime = Format(CDate(tBeg).ToLocalTime(), "G")
                        End If
                        If Not IsNothing(tEnd) Then
                            sEndTime = Format(CDate(tEnd).ToLocalTime(), "G")
                        End If
                        Dim dtDif As Long = 0
                        If Not IsNothing(tBeg) And Not IsNothing(tEnd) Then
                            ' Trip time is the whole span from the first point to the last,
                            ' including stops and gaps between segments.
                            dtDif = DateDiff(DateInterval.Second, CDate(tBeg), CDate(tEnd))

                            ' The seconds are turned into hours and passed to DegToDms with 0
                            ' decimals, and its Degree, Minutes and Seconds fields are shown as
                            ' H:MM:SS. The moving, stopped, ascent and descent times use the same
                            ' conversion.
                            Dim gpsAbsTime = DegToDms(dtDif / 3600, 0)
                            sTripTime = gpsAbsTime.Degree.ToString & ":" & Format(gpsAbsTime.Minutes, "00") _
                                & ":" & Format(gpsAbsTime.Seconds, "00")
                        End If
                        '-------------------
                        'DISTANZE
                        sOdometer = Math.Round(douOdometer / gDistanceScale, gPreferences.distance.decimal) & " " & gDistanceNick
                        '-------------------
                        If intVelStwith > 0 Then
                            'ORA IN MOVIMENTO
                            Dim gpsOdomStop = DegToDms(intVelStwith / 3600, 0)
                            ' Shown only when at least one step counted as moving.
                            sMovementTime = gpsOdomStop.Degree.ToString & ":" & Format(gpsOdomStop.Minutes, "00") _
                                & ":" & Format(gpsOdomStop.Seconds, "00")
                            '-------------------
                        End If
                        ' Shown only when at least one step counted as stopped.
                        If intVelStopSec > 0 Then
                            'ORA DA FERMO
                            Dim gpsNotMove = DegToDms(intVelStopSec / 3600, 0)
                            sStopTime = gpsNotMove.Degree.ToString & ":" & Format(gpsNotMove.Minutes, "00") _
                                & ":" & Format(gpsNotMove.Seconds, "00")
                            '-------------------
                        End If
                        ' Average speed divides the full distance by the full trip time in hours,
                        ' so stops lower it. A douOdometer of 12000 over a dtDif of 7200 s gives
                        ' 12000 / gSpeedScale / 2.
                        If dtDif > 0 Then
                            'VELOCITA' MEDIA
                            sAverageSpeed = Math.Round(douOdometer / gSpeedScale / (dtDif / 3600), 2) & " " & gSpeedNick
                        End If
                        ' Moving speed uses only the distance and seconds of moving steps, so
                        ' stops do not lower it.
                        If intVelStwith > 0 Then
                            'VELOCITA' MEDIA IN MOVIMENTO
                            sMovementSpeed = Math.Round(douOdometerStop / gSpeedScale / (intVelStwith / 3600), 2) & " " & gSpeedNick
                        End If

                        '-------------------
                        If douMinEle <> Double.MaxValue Then
                            'ELEVAZIONE MINIMA
                            sMinimumElevation = Math.Round(douMinEle / gElevationScale, gPreferences.elevation.decimal) & " " & gElevationNick
                        End If
                        '-------------------
                        If douMaxEle <> Double.MinValue Then
                            'ELEVAZIONE MAXIMA
                            sMaximumElevation = Math.Round(douMaxEle / gElevationScale, gPreferences.elevation.decimal) & " " & gElevationNick
                        End If
                        '-------------------
                        If Not IsNothing(totAscent) Then
                            'ELEVAZIONE TOT SOPRA
                            sTotalAscent = Math.Round(CDbl(totAscent) / gElevationScale, gPreferences.elevation.decimal) & " " & gElevationNick
                        End If
                        If Not IsNothing(totDescent) Then
                            'ELEVAZIONE TOT SOTTO
                            sTotalDescent = Math.Round(CDbl(totDescent) / gElevationScale, gPreferences.elevation.decimal) & " " & gElevationNick
                        End If
                        ' Ascent time appears only when fl3DOk held and at least one rising step
                        ' had a timed previous elevated point; descent time follows the same rule.
                        If Not IsNothing(totTimeAscent) Then
                            'TEMPO SALITA
                            Dim gpsTime = DegToDms(CInt(totTimeAscent) / 3600, 0)
                            sAscentTime = gpsTime.Degree.ToString & ":" & Format(gpsTime.Minutes, "00") _
                                & ":" & Format(gpsTime.Seconds, "00")
                        End If
                        If Not IsNothing(totTimeDescent) Then
                            'TEMPO DISCESA
                            Dim gpsTime = DegToDms(CInt(totTimeDescent) / 3600, 0)
                            sDescentTime = gpsTime.Degree.ToString & ":" & Format(gpsTime.Minutes, "00") _
                                & ":" & Format(gpsTime.Seconds, "00")
                        End If

                        '-------------------
                        If Not IsNothing(totAscent) And Not IsNothing(totTimeAscent) Then
                            ' Rates are per hour of climbing. An ascent of 300 over 1800 s gives
                            ' 300 * 3600 / 1800 = 600, which is then divided by gElevationScale.
                            If CInt(totTimeAscent) > 0 Then
                                'VELOCITA' SALITA
                                sAscentSpeed = Math.Round(CDbl(totAscent) * 3600 / CInt(totTimeAscent) / gElevationScale, gPreferences.elevation.decimal) & " " & gElevationNick & "/h"
                            End If
                        End If
                        If Not IsNothing(totDescent) And Not IsNothing(totTimeDescent) Then
                            If CInt(totTimeDescent) > 0 Then
                                'VELOCITA' DISCESA
                                sDescentSpeed = Math.Round(CDbl(totDescent) * 3600 / CInt(totTimeDescent) / gElevationScale, gPreferences.elevation.decimal) & " " & gElevationNick & "/h"
                            End If
                        End If
                    End If
                End If
            End If

            ' Each label is written only when its text differs, so a refresh on every focus change
            ' leaves unchanged labels alone.
            If lblParts.Text <> sParts Then
                lblParts.Text = sParts
            End If
            If lblPoints.Text <> sPoints Then
                lblPoints.Text = sPoints
            End If
            If lblBeginTime.Text <> sBeginTime Then
                lblBeginTime.Text = sBeginTime
            End If
            If lblEndTime.Text <> sEndTime Then
                lblEndTime.Text = sEndTime
            End If
            If lblTripTime.Text <> sTripTime Then
                lblTripTime.Text = sTripTime
            End If
            If lblOdometer.Text <> sOdometer Then
                lblOdometer.Text = sOdometer
            End If
            If lblMovementTime.Text <> sMovementTime Then
                lblMovementTime.Text = sMovementTime
            End If
            If lblStopTime.Text <> sStopTime Then
                lblStopTime.Text = sStopTime
            End If
            If lblAverageSpeed.Text <> sAverageSpeed Then
                lblAverageSpeed.Text = sAverageSpeed
            End If
            If lblMovementSpeed.Text <> sMovementSpeed Then
                lblMovementSpeed.Text = sMovementSpeed
            End If
            If lblMinimumElevation.Text <> sMinimumElevation Then
                lblMinimumElevation.Text = sMinimumElevation
            End If
            If lblMaximumElevation.Text <> sMaximumElevation Then
                lblMaximumElevation.Text = sMaximumElevation
            End If
            If lblTotalAscent.Text <> sTotalAscent Then
                lblTotalAscent.Text = sTotalAscent
            End If
            If lblTotalDescent.Text <> sTotalDescent Then
                lblTotalDescent.Text = sTotalDescent
            End If
            If lblAscentTime.Text <> sAscentTime Then
                lblAscentTime.Text = sAscentTime
            End If
            If lblDescentTime.Text <> sDescentTime Then
                lblDescentTime.Text = sDescentTime
            End If
            If lblAscentSpeed.Text <> sAscentSpeed Then
                lblAscentSpeed.Text = sAscentSpeed
            End If
            If lblDescentSpeed.Text <> sDescentSpeed Then
                lblDescentSpeed.Text = sDescentSpeed
            End If

        Catch ex As ObjectDisposedException
        Catch ex As Exception
            Dim err As New ErrorMessage(ex)
            FatalError(err) : End
        Finally
            ' Finally always resumes layout and clears the busy flag, so a refresh cut short by a
            ' disposed control does not leave the form unable to refresh or close.
            ResumeLayout()
            mRefreshActive = False
        End Try
    End Sub

    ''' <summary>
    ''' Returns the great-circle distance from the previous point, using zero height. At the start
    ''' of a segment, the previous point is the last point of the nearest preceding segment that has
    ''' points, so gaps between segments are included in the total. If there is none, 0 is returned.
    ''' The very first point of the track returns 0.
    ''' </summary>
    Private Function CalcDist(ByVal trk As Cartography.XsdGpx.trkType, ByVal iSeg As Integer, ByVal iPnt As Integer) As Double
        ' A track position is given by segment and point index; the point at (0, 0) has no
        ' predecessor.
        Try
            Dim iSeg2 As Integer = iSeg
            Dim iPnt2 As Integer = iPnt
            Dim gpsCurOld As Cartography.Coordinates.GeoCoordRad = Nothing
            Dim gpsCur As Cartography.Coordinates.GeoCoordRad = Nothing
            If iSeg = 0 And iPnt = 0 Then
                Return 0
            End If
            ' At the start of a segment, the loop steps back over empty segments. For iSeg = 3 and
            ' iPnt = 0, with segment 2 empty and segment 1 holding 5 points, it tries (2, -1) and
            ' then stops at (1, 4).
            If iPnt2 = 0 Then
                Do
                    iSeg2 = iSeg2 - 1
                    iPnt2 = trk.trksegCollection(iSeg2).ptrkptCollection.Count - 1
                Loop While iPnt2 < 0 And iSeg2 > 0
                ' Reached when every earlier segment, down to segment 0, is empty.
                If iPnt2 < 0 Then
                    Return 0
                End If
            Else
                iPnt2 = iPnt2 - 1
            End If
            ' Both points are converted from degrees to radians before being measured with
            ' gGpxDatum. gpsCurOld holds the current point and gpsCur the previous one.
            gpsCurOld = New Cartography.Coordinates.GeoCoordRad(DegToRad(trk.trksegCollection(iSeg).ptrkptCollection(iPnt).lon), _
                DegToRad(trk.trksegCollection(iSeg).ptrkptCollection(iPnt).lat), 0)
            gpsCur = New Cartography.Coordinates.GeoCoordRad(DegToRad(trk.trksegCollection(iSeg2).ptrkptCollection(iPnt2).lon), _
                DegToRad(trk.trksegCollection(iSeg2).ptrkptCollection(iPnt2).lat), 0)

            Return Cartography.Functions.OrthodromicDistance(gpsCurOld, gpsCur, gGpxDatum)
        Catch ex As Exception
            Dim err As New ErrorMessage(ex)
            FatalError(err) : End
        End Try
    End Function

    ''' <summary>
    ''' Only reads mRefreshActive; nothing here waits or blocks.
    ''' </summary>
    Private Function WaitDrawing() As Boolean
        Try
            WaitDrawing = mRefreshActive
        Catch ex As Exception
            Dim err As New ErrorMessage(ex)
            FatalError(err) : End
        End Try
    End Function


    Private Sub btnGraphs_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnGraphs.Click
        Try
            ' The graphs form receives this form's mTrk and is shown floating in the main window's
            ' dock panel.
            Dim frm As New frmAttribTrackGraphs
            frm.mTrk = mTrk
            VisualizzaForm(frm, frmMdi.DockPanel1, WeifenLuo.WinFormsUI.Docking.DockState.Float, frmMdi, True)

        Catch ex As Exception
            Dim err As New ErrorMessage(ex)
            FatalError(err) : End
        End Try
    End Sub

    Private Sub cmdCopyToClipboard_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCopyToClipboard.Click
        Try
            Dim msg As String
            ' The text is built from the labels, so it reflects the last completed refresh. Each
            ' line is a localized caption, a colon and the label's value.
            msg = My.Resources.Messages.StatTrkName & ": " & lblTrackName.Text & vbNewLine _
                & My.Resources.Messages.StatTrkDescription & ": " & lblTrackDescription.Text & vbNewLine _
                & My.Resources.Messages.StatTrkComment & ": " & lblTrackComment.Text & vbNewLine _
            & My.Resources.Messages.StatTrkSegments & ": " & lblParts.Text & vbNewLine _
            & My.Resources.Messages.StatTrkPoints & ": " & lblPoints.Text & vbNewLine _
            & My.Resources.Messages.StatHouStartTravel & ": " & lblBeginTime.Text & vbNewLine _
            & My.Resources.Messages.StatHouStopTravel & ": " & lblEndTime.Text & vbNewLine _
            & My.Resources.Messages.StatTimTotal & ": " & lblTripTime.Text & vbNewLine _
            & My.Resources.Messages.StatDisTotal & ": " & lblOdometer.Text & vbNewLine _
            & My.Resources.Messages.StatTimMotion & ": " & lblMovementTime.Text & vbNewLine _
            & My.Resources.Messages.StatTimStop & ": " & lblStopTime.Text & vbNewLine _
            & My.Resources.Messages.StatSpeAverage & ": " & lblAverageSpeed.Text & vbNewLine _
            & My.Resources.Messages.StatSpeAverageMotion & ": " & lblMovementSpeed.Text & vbNewLine _
            & My.Resources.Messages.StatAltMin & ": " & lblMinimumElevation.Text & vbNewLine _
            & My.Resources.Messages.StatAltMax & ": " & lblMaximumElevation.Text & vbNewLine _
            & My.Resources.Messages.StatAltTotUphill & ": " & lblTotalAscent.Text & vbNewLine _
            & My.Resources.Messages.StatAltTotDownhill & ": " & lblTotalDescent.Text & vbNewLine _
            & My.Resources.Messages.StatTimUphill & ": " & lblAscentTime.Text & vbNewLine _
            & My.Resources.Messages.StatTimDownhill & ": " & lblDescentTime.Text & vbNewLine _
            & My.Resources.Messages.StatSpeAverageUphill & ": " & lblAscentSpeed.Text & vbNewLine _
            & My.Resources.Messages.StatSpeAverageDownhill & ": " & lblDescentSpeed.Text & vbNewLine

            Clipboard.Clear()
            Clipboard.SetText(msg)
        Catch ex As Exception

            Dim err As New ErrorMessage(ex)
            FatalError(err) : End
        End Try
    End Sub

    Private Sub cmdClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdClose.Click

        Try
            ' Close goes through the Closing handler, which may cancel it while a refresh is
            ' running.
            Me.Close()
        Catch ex As Exception
            Dim err As New ErrorMessage(ex)
            FatalError(err) : End
        End Try
    End Sub

End Class
End Namespace
