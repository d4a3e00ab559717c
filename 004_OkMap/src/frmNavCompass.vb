' Shows a compass gauge with two needles: the first is the heading (course, true heading or
' magnetic heading, picked in cboType) and the second is the bearing from the GPS position to the
' active navigation target. RefreshData does all drawing. Load and every focus or enter event call
' it, and it reads the global preferences, navigation state and loaded GPX files. The
' mRefreshActive flag stops a refresh from running inside another one, and closing is cancelled
' while a refresh is in progress. The north-up checkbox only rotates the dial.
Imports Cartography.Functions
Imports Cartography.FunctionsCoord
Imports WinForm

Friend Class frmNavCompass

    '----------------------------------------------------------------------------
    '
    '                                   Public
    '
    '----------------------------------------------------------------------------

    '----------------------------------------
    '	Constructeur
    '----------------------------------------
    Public Sub New()
        MyBase.New()

        InitializeComponent()

        ' Both calls act on the controls, so they must come after InitializeComponent has created
        ' them.
        FunctionsResolution.ResizeFormResolution(Me, 100) ' OK
        FunctionsTheme.LoadTheme(Me, gPreferences.general.theme) ' OK

    End Sub

    '----------------------------------------------------------------------------
    '
    '                                   Private
    '
    '----------------------------------------------------------------------------

    '
    '	Formulaire chargé
    '

    Private mRefreshActive As Boolean = False

    Private Sub frmNavCompass_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            FunctionsFrm.LoadLayout(Me, "") ' OK
            ' The combo box is still empty here, so its Text matches no item and this first
            ' refresh draws the heading needle in its no-value state.
            RefreshData()

            ' The order of the items sets their indexes, so index 0 selected below makes course
            ' the default.
            cboType.Items.Add(My.Resources.Messages.CompassCourse)
            cboType.Items.Add(My.Resources.Messages.CompassHeadingT)
            cboType.Items.Add(My.Resources.Messages.CompassHeadingM)

            cboType.SelectedIndex = 0

        Catch ex As Exception
            ' Any error is treated as fatal: it is reported, then End stops the whole application.
            App.FatalError(New ErrorMessage(ex))
            End
        End Try
    End Sub

    '
    '	Formulaire fermé
    '
    Private Sub frmNavCompass_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles MyBase.Closing
        Try
            ' Refuses to close while RefreshData is running, so the gauge is not drawn on a form
            ' that is being torn down.
            If WaitDrawing() Then
                e.Cancel = True
                Return
            End If

            FunctionsFrm.SaveLayout(Me, "") ' OK
        Catch ex As Exception
            App.FatalError(New ErrorMessage(ex))
            End
        End Try
    End Sub

    '
    '	Formulaire sélectionné
    '
    Private Sub frmNavCompass_GotFocus_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.GotFocus, MyBase.Enter
        Try
            RefreshData()
        Catch ex As Exception
            App.FatalError(New ErrorMessage(ex))
            End
        End Try
    End Sub

    '
    '   Rafraichir l'affichage
    '
    Friend Sub RefreshData()
        ' Guards against re-entry. This check sits outside the Try, so returning here leaves the
        ' running refresh's flag set and the Finally below does not run.
        If mRefreshActive Then Return
        Try
            ' A Return inside the Try still runs the Finally, which calls ResumeLayout and clears
            ' mRefreshActive.
            If Not Visible Then Return
            mRefreshActive = True

            ' Paired with the ResumeLayout in Finally, so property changes on the gauge are
            ' applied together.
            SuspendLayout()

            ' init des couleurs
            gauNavHeading.BorderWidth = gPreferences.compass.borderWidth
            gauNavHeading.BorderColor = RgbToColor(gPreferences.compass.borderColor)
            gauNavHeading.MarksColor = RgbToColor(gPreferences.compass.marksColor)
            gauNavHeading.CenterColor = RgbToColor(gPreferences.compass.centerColor)
            gauNavHeading.CardinalPointsFont = GpxStyleToFont(gPreferences.compass.cardinalPoints.text.font)
            gauNavHeading.CardinalPointsColor = RgbToColor(gPreferences.compass.cardinalPoints.text.color)
            gauNavHeading.NeedlesWidth = gPreferences.compass.needlesWidth
            gauNavHeading.Needle1AColor = RgbToColor(gPreferences.compass.needle1AColor)
            gauNavHeading.Needle1BColor = RgbToColor(gPreferences.compass.needle1BColor)
            gauNavHeading.Needle2AColor = RgbToColor(gPreferences.compass.needle2AColor)
            gauNavHeading.Needle2BColor = RgbToColor(gPreferences.compass.needle2BColor)

            ' A status not listed in these cases keeps the background colours from the previous
            ' refresh.
            Select Case gNavigation.gpsStatus
                Case GPSStatusType.gpsCommFailed, GPSStatusType.disabled
                    gauNavHeading.BackgroundColor1 = RgbToColor(gPreferences.compass.backgroundColor1Failed)
                    gauNavHeading.BackgroundColor2 = RgbToColor(gPreferences.compass.backgroundColor2Failed)
                Case GPSStatusType.initializing, GPSStatusType.noFix
                    gauNavHeading.BackgroundColor1 = RgbToColor(gPreferences.compass.backgroundColor1NoFix)
                    gauNavHeading.BackgroundColor2 = RgbToColor(gPreferences.compass.backgroundColor2NoFix)
                Case GPSStatusType.FixObtained
                    gauNavHeading.BackgroundColor1 = RgbToColor(gPreferences.compass.backgroundColor1Fix)
                    gauNavHeading.BackgroundColor2 = RgbToColor(gPreferences.compass.backgroundColor2Fix)
            End Select

            ' Affichage du cap
            Dim heading As Double = Double.MinValue

            ' Matches on the displayed text, so the item strings must stay identical to these
            ' resource messages. If none match, heading keeps the Double.MinValue sentinel.
            If cboType.Text = My.Resources.Messages.CompassHeadingT Then
                heading = gNavigation.headingT
            ElseIf cboType.Text = My.Resources.Messages.CompassHeadingM Then
                heading = gNavigation.headingM
            ElseIf cboType.Text = My.Resources.Messages.CompassCourse Then
                heading = gNavigation.course
            End If

            ' The sentinel means there is no heading: the dial resets to north and Single.MinValue
            ' hides needle 1.
            If heading = Double.MinValue Then
                gauNavHeading.NorthValue = 0
                gauNavHeading.Value1 = Single.MinValue
            Else
                If chkNorthUp.Checked Then
                    gauNavHeading.NorthValue = 0
                    gauNavHeading.Value1 = heading
                Else
                    ' Rotates the dial so the heading points up. For example, a heading of 30
                    ' gives NorthValue -30 and Value1 30.
                    gauNavHeading.NorthValue = -heading
                    gauNavHeading.Value1 = heading
                End If
            End If

            ' Affichage du rele

            If IsNothing(gNavigation.coordinate) Then
                ' With no GPS position no bearing can be computed, so needle 2 is hidden.
                gauNavHeading.Value2 = Single.MinValue
            Else

                ' Converts the position from gNmeDatum to gGpxDatum so it matches the GPX target
                ' points. The azimuths below are computed in gGpxDatum.
                Dim point1 As GeoCoordRad = ConvDatum(gNavigation.coordinate, gNmeDatum, gGpxDatum)

                ' Targets are checked in this order: waypoint, route point, track point, anchor.
                ' Only the first one that is set is used.
                If Not IsNothing(gNavigationObj.navWaypoint) Then
                    Dim index As Integer = -1
                    ' The target must still belong to one of the loaded GPX files. The loop stops
                    ' at the first file that holds it. If none does, index stays -1 and the needle
                    ' is hidden.
                    For i As Integer = 0 To gGpxs.gpxFileCollection.Count - 1
                        index = gGpxs.gpxFileCollection.Item(i).gpxs.wptCollection.IndexOf(gNavigationObj.navWaypoint)
                        If index <> -1 Then Exit For
                    Next

                    If index = -1 Then
                        gauNavHeading.Value2 = Single.MinValue
                    Else
                        ' GPX coordinates are in degrees, while GeoCoordRad takes longitude,
                        ' latitude and height in radians.
                        Dim p As New GeoCoordRad(DegToRad(gNavigationObj.navWaypoint.lon), DegToRad(gNavigationObj.navWaypoint.lat), 0.0)
                        gauNavHeading.Value2 = RadToDeg(ComputeAzimuth(point1, p, gGpxDatum))
                    End If

                ElseIf Not IsNothing(gNavigationObj.navRoute) AndAlso gNavigationObj.navRouteWpt <> -1 Then
                    Dim index As Integer = -1
                    For i As Integer = 0 To gGpxs.gpxFileCollection.Count - 1
                        index = gGpxs.gpxFileCollection.Item(i).gpxs.rteCollection.IndexOf(gNavigationObj.navRoute)
                        If index <> -1 Then Exit For
                    Next

                    If index = -1 Then
                        gauNavHeading.Value2 = Single.MinValue
                    Else
                        ' The route point is chosen by navRouteWpt, the index already tested to be
                        ' different from -1.
                        Dim p As New GeoCoordRad(DegToRad(gNavigationObj.navRoute.prteptCollection(gNavigationObj.navRouteWpt).lon), DegToRad(gNavigationObj.navRoute.prteptCollection(gNavigationObj.navRouteWpt).lat), 0.0)
                        gauNavHeading.Value2 = RadToDeg(ComputeAzimuth(point1, p, gGpxDatum))
                    End If

                ElseIf Not IsNothing(gNavigationObj.navTrack) AndAlso gNavigationObj.navTrackSeg <> -1 AndAlso gNavigationObj.navTrackPnt <> -1 Then

                    Dim index As Integer = -1
                    For i As Integer = 0 To gGpxs.gpxFileCollection.Count - 1
                        index = gGpxs.gpxFileCollection.Item(i).gpxs.trkCollection.IndexOf(gNavigationObj.navTrack)
                        If index <> -1 Then Exit For
                    Next

                    If index = -1 Then
                        gauNavHeading.Value2 = Single.MinValue
                    Else
                        ' The track point is chosen by segment index and point index, both tested
                        ' above to be different from -1.
                        Dim p As New GeoCoordRad(DegToRad(gNavigationObj.navTrack.ptrksegCollection(gNavigationObj.navTrackSeg).trkptCollection(gNavigationObj.navTrackPnt).lon), DegToRad(gNavigationObj.navTrack.ptrksegCollection(gNavigationObj.navTrackSeg).trkptCollection(gNavigationObj.navTrackPnt).lat), 0.0)
                        gauNavHeading.Value2 = RadToDeg(ComputeAzimuth(point1, p, gGpxDatum))
                    End If

                ElseIf Not IsNothing(gNavigationObj.navAnchor) Then
                    ' The anchor is used with the unconverted GPS coordinate and gNmeDatum, not
                    ' with point1.
                    gauNavHeading.Value2 = RadToDeg(ComputeAzimuth(gNavigation.coordinate, gNavigationObj.navAnchor, gNmeDatum))
                Else
                    gauNavHeading.Value2 = Single.MinValue
                End If
            End If

        Catch ex As System.ObjectDisposedException
            ' The form may already have been disposed when this update arrives;
            ' in that case, simply ignore this update.

        Catch ex As Exception
            App.FatalError(New ErrorMessage(ex))
            End
        Finally
            ' Runs on every path that passed the re-entry check, so a failed refresh cannot leave
            ' mRefreshActive stuck and block closing.
            ResumeLayout()
            mRefreshActive = False
        End Try
    End Sub

    '
    '	Attendre la fin du dessin
    '
    Private Function WaitDrawing() As Boolean
        Try
            ' True while RefreshData is between setting and clearing mRefreshActive.
            Return mRefreshActive
        Catch ex As Exception
            App.FatalError(New ErrorMessage(ex))
            End
        End Try
    End Function

    ''' <summary>
    ''' Recomputes only the dial rotation, so toggling north-up takes effect at once without a full
    ''' refresh. The heading choice repeats the one in RefreshData, and the two must be kept the
    ''' same.
    ''' </summary>
    Private Sub chkNorthUp_CheckedChanged(sender As Object, e As EventArgs) Handles chkNorthUp.CheckedChanged
        Try
            ' Affichage du cap
            Dim heading As Double = Double.MinValue

            If cboType.Text = My.Resources.Messages.CompassHeadingT Then
                heading = gNavigation.headingT
            ElseIf cboType.Text = My.Resources.Messages.CompassHeadingM Then
                heading = gNavigation.headingM
            ElseIf cboType.Text = My.Resources.Messages.CompassCourse Then
                heading = gNavigation.course
            End If

            ' With no heading, the dial stays at north whatever the checkbox says.
            If heading = Double.MinValue Then
                gauNavHeading.NorthValue = 0
            Else
                If chkNorthUp.Checked Then
                    gauNavHeading.NorthValue = 0
                Else
                    ' Same rotation as in RefreshData: NorthValue is the negated heading, and
                    ' needle 1 is left unchanged.
                    gauNavHeading.NorthValue = -heading
                End If
            End If

        Catch ex As Exception
            App.FatalError(New ErrorMessage(ex))
            End
        End Try
    End Sub

End Class
