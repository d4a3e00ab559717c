' Validates and commits the preferences dialog. The OK and Apply handlers first run ControlliOK,
' which walks the required fields tab by tab and stops at the first empty one. Only when it
' returns True do they call AcceptData to store the values. OK then closes the form, Apply leaves
' it open for more edits, and Cancel closes it without accepting anything. The handlers and the
' validator share one error path: any exception is wrapped in ErrorMessage, passed to
' App.FatalError, and the End statement then stops the application.
Imports System.Windows.Forms
Imports System.Drawing.Drawing2D
Imports WinForm

Namespace OkMap
Partial Friend Class frmMdiUtPreferences
	Inherits WeifenLuo.WinFormsUI.Docking.DockContent
	
	
    ''' <summary>
    ''' Accepts the dialog in a fixed order: validation, then AcceptData, then Close. A failed check
    ''' leaves the form open with the empty field focused, and nothing is stored.
    ''' </summary>
    Private Sub cmdOk_Click(ByVal sender As Object, ByVal e As System.EventArgs)

        Try

            ' When ControlliOK returns False it has already switched to the right tab, focused the
            ' field and shown its message, so the handler only needs to exit quietly.
            If Me.ControlliOK = False Then Exit Sub

            Me.AcceptData()

            ' Close runs only after AcceptData has returned, so the form never disappears with the
            ' new values half stored.
            Me.Close()

        Catch exc As Exception
            ' Any exception in this block is treated as fatal, including one thrown inside
            ' AcceptData or Close. It is reported through App.FatalError, and End then terminates
            ' the whole application instead of returning to the form.
            Dim myErr As New ErrorMessage(exc)
            App.FatalError(myErr)
            End
        End Try

    End Sub

    ''' <summary>
    ''' Closes without calling AcceptData, so edits made since the last Apply are dropped by this
    ''' handler. Values already committed through Apply stay committed.
    ''' </summary>
    Private Sub cmdCancel_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdCancel.Click
        Try


            Me.Close()

        Catch exc As Exception
            ' Uses the same fatal error path as the other handlers: report through App.FatalError,
            ' then End stops the process.
            Dim myErr As New ErrorMessage(exc)
            App.FatalError(myErr)
            End
        End Try
    End Sub

    ''' <summary>
    ''' Commits the current values but keeps the form open, so the user can apply several times.
    ''' </summary>
    Private Sub cmdApply_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdApply.Click
        Try

            ' Every Apply click runs the full validation again, because an earlier success says
            ' nothing about fields edited since then.
            If Me.ControlliOK = False Then Exit Sub

            ' No Close follows here, so the dialog stays usable after the values are stored.
            Me.AcceptData()

        Catch exc As Exception
            Dim myErr As New ErrorMessage(exc)
            App.FatalError(myErr)
            End
        End Try
    End Sub

    ''' <summary>
    ''' Returns True only when none of the fields tested below is empty. On the first empty field it
    ''' switches TabControl1 to that field's page, focuses the field, shows the FieldRequired
    ''' message with the form title as caption, and returns False. The checks run in a fixed order,
    ''' so with several empty fields the user is led to them one at a time across repeated OK or
    ''' Apply attempts. Only emptiness is tested; a non-empty value is not parsed or range-checked
    ''' here.
    ''' </summary>
    Public Function ControlliOK() As Boolean


        Try

            ' The proxy port is required only when a host is given. Host filled and port empty
            ' fails here; host empty passes whatever the port holds. The And evaluates both sides,
            ' which only reads two Text properties.
            If txtProxyHost.Text <> "" And txtProxyPort.Text = "" Then
                ' Each tab page is selected by its Name. The page is switched before Focus because
                ' Focus has no effect on a control that is not visible.
                Me.TabControl1.SelectTab(Me.proxy.Name)
                txtProxyPort.Focus()
                ' The message comes after focusing, so once it is dismissed the caret already sits
                ' in the field that needs a value.
                MessageBox.Show(My.Resources.Messages.FieldRequired, Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
                Return False
            End If

            ' The fields prefixed num are also tested through their Text, so an entry the user has
            ' cleared counts as missing.
            If numWaypointNameMaxLen.Text = "" Then
                Me.TabControl1.SelectTab(Me.waypoints.Name)
                numWaypointNameMaxLen.Focus()
                MessageBox.Show(My.Resources.Messages.FieldRequired, Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
                Return False
            End If


            ' Waypoint checks start here, and each one switches to the waypoints page.
            If txtWaypointPosBitmap.Text = "" Then
                Me.TabControl1.SelectTab(Me.waypoints.Name)
                txtWaypointPosBitmap.Focus()
                MessageBox.Show(My.Resources.Messages.FieldRequired, Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
                Return False
            End If
            ' This route field is checked among the waypoint checks but opens the routes page. If
            ' a waypoint field further down is also empty, the user sees the routes tab first.
            If txtRouteWaypointPosBitmap.Text = "" Then
                Me.TabControl1.SelectTab(Me.routes.Name)
                txtRouteWaypointPosBitmap.Focus()
                MessageBox.Show(My.Resources.Messages.FieldRequired, Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
                Return False
            End If

            If numWaypointProxCircleFillOpacity.Text = "" Then
                Me.TabControl1.SelectTab(Me.waypoints.Name)
                numWaypointProxCircleFillOpacity.Focus()
                MessageBox.Show(My.Resources.Messages.FieldRequired, Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
                Return False
            End If
            If numWaypointProxCircleWidth.Text = "" Then
                Me.TabControl1.SelectTab(Me.waypoints.Name)
                numWaypointProxCircleWidth.Focus()
                MessageBox.Show(My.Resources.Messages.FieldRequired, Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
                Return False
            End If
            ' numSoundDistance is validated as part of the waypoints page, not the sounds page
            ' checked at the end.
            If numSoundDistance.Text = "" Then
                Me.TabControl1.SelectTab(Me.waypoints.Name)
                numSoundDistance.Focus()
                MessageBox.Show(My.Resources.Messages.FieldRequired, Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
                Return False
            End If

            'ROUTES

            If numRouteNameMaxLen.Text = "" Then
                ' Route section: each failure here switches to the routes page and focuses the
                ' field on it.
                Me.TabControl1.SelectTab(Me.routes.Name)
                numRouteNameMaxLen.Focus()
                MessageBox.Show(My.Resources.Messages.FieldRequired, Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
                Return False
            End If

            If numRouteProxCircleFillOpacity.Text = "" Then
                Me.TabControl1.SelectTab(Me.routes.Name)
                numRouteProxCircleFillOpacity.Focus()
                MessageBox.Show(My.Resources.Messages.FieldRequired, Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
                Return False
            End If

            If numRouteProxCircleWidth.Text = "" Then
                Me.TabControl1.SelectTab(Me.routes.Name)
                numRouteProxCircleWidth.Focus()
                MessageBox.Show(My.Resources.Messages.FieldRequired, Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
                Return False
            End If


            'TRACKS

            If numTrackNameMaxLen.Text = "" Then
                ' Track section: name length, end-position bitmap, proximity circle, band,
                ' free-hand and simplification fields all switch to the tracks page.
                Me.TabControl1.SelectTab(Me.tracks.Name)
                numTrackNameMaxLen.Focus()
                MessageBox.Show(My.Resources.Messages.FieldRequired, Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
                Return False
            End If
            If txtTrackEndPosBitmap.Text = "" Then
                Me.TabControl1.SelectTab(Me.tracks.Name)
                txtTrackEndPosBitmap.Focus()
                MessageBox.Show(My.Resources.Messages.FieldRequired, Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
                Return False
            End If

            If numTrackProxCircleFillOpacity.Text = "" Then
                Me.TabControl1.SelectTab(Me.tracks.Name)
                numTrackProxCircleFillOpacity.Focus()
                MessageBox.Show(My.Resources.Messages.FieldRequired, Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
                Return False
            End If

            If numTrackProxCircleWidth.Text = "" Then
                Me.TabControl1.SelectTab(Me.tracks.Name)
                numTrackProxCircleWidth.Focus()
                MessageBox.Show(My.Resources.Messages.FieldRequired, Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
                Return False
            End If

            If numTrackBandFillOpacity.Text = "" Then
                Me.TabControl1.SelectTab(Me.tracks.Name)
                numTrackBandFillOpacity.Focus()
                MessageBox.Show(My.Resources.Messages.FieldRequired, Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
                Return False
            End If

            If numTrackBandWidth.Text = "" Then
                Me.TabControl1.SelectTab(Me.tracks.Name)
                numTrackBandWidth.Focus()
                MessageBox.Show(My.Resources.Messages.FieldRequired, Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
                Return False
            End If
            If numFreeHand.Text = "" Then
                Me.TabControl1.SelectTab(Me.tracks.Name)
                numFreeHand.Focus()
                MessageBox.Show(My.Resources.Messages.FieldRequired, Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
                Return False
            End If
            If numTrackSimplifyMaxPoints.Text = "" Then
                Me.TabControl1.SelectTab(Me.tracks.Name)
                numTrackSimplifyMaxPoints.Focus()
                MessageBox.Show(My.Resources.Messages.FieldRequired, Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
                ' Nothing converted to the Boolean return type gives False, so callers treat this
                ' empty field like every other failed check and do not accept.
                Return Nothing
            End If

            'PROFILE ON MAP

            If numAltProfileProximityWpt.Text = "" Then
                ' Profile-on-map checks all switch to the altProfile page.
                Me.TabControl1.SelectTab(Me.altProfile.Name)
                numAltProfileProximityWpt.Focus()
                MessageBox.Show(My.Resources.Messages.FieldRequired, Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
                Return False
            End If
            If numAltProfileProximityTop.Text = "" Then
                Me.TabControl1.SelectTab(Me.altProfile.Name)
                numAltProfileProximityTop.Focus()
                MessageBox.Show(My.Resources.Messages.FieldRequired, Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
                Return False
            End If
            If numAltProfileDistanceForSlope.Text = "" Then
                Me.TabControl1.SelectTab(Me.altProfile.Name)
                numAltProfileDistanceForSlope.Focus()
                MessageBox.Show(My.Resources.Messages.FieldRequired, Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
                Return False
            End If


            'PHOTOS


            If txtPhotoPosBitmap.Text = "" Then
                ' The photos page and the map icons page below each have a single required
                ' position bitmap field.
                Me.TabControl1.SelectTab(Me.photos.Name)
                txtPhotoPosBitmap.Focus()
                MessageBox.Show(My.Resources.Messages.FieldRequired, Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
                Return False
            End If

            'MAPICONS

            If txtMapIconPosBitmap.Text = "" Then
                Me.TabControl1.SelectTab(Me.mapicons.Name)
                txtMapIconPosBitmap.Focus()
                MessageBox.Show(My.Resources.Messages.FieldRequired, Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
                Return False
            End If


            'MAPCOMMENT

            If numMapCommentOpacity.Text = "" Then
                ' Map comment section: opacity, width and height are all required, and each
                ' failure switches to the mapcomments page.
                Me.TabControl1.SelectTab(Me.mapcomments.Name)
                numMapCommentOpacity.Focus()
                MessageBox.Show(My.Resources.Messages.FieldRequired, Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
                Return False
            End If

            If numMapCommentSizeWidth.Text = "" Then
                Me.TabControl1.SelectTab(Me.mapcomments.Name)
                numMapCommentSizeWidth.Focus()
                MessageBox.Show(My.Resources.Messages.FieldRequired, Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
                Return False
            End If
            If numMapCommentSizeHeight.Text = "" Then
                Me.TabControl1.SelectTab(Me.mapcomments.Name)
                numMapCommentSizeHeight.Focus()
                MessageBox.Show(My.Resources.Messages.FieldRequired, Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
                Return False
            End If

            ''VECTDATA

            If numVectNameMaxLen.Text = "" Then
                ' Vector data section: name length, fill opacity, text rotation and the pie start
                ' angle, total angle, ray, circles and parts fields all switch to the vectdata
                ' page.
                Me.TabControl1.SelectTab(Me.vectdata.Name)
                numVectNameMaxLen.Focus()
                MessageBox.Show(My.Resources.Messages.FieldRequired, Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
                Return False
            End If


            If numVectdataFillOpacity.Text = "" Then
                Me.TabControl1.SelectTab(Me.vectdata.Name)
                numVectdataFillOpacity.Focus()
                MessageBox.Show(My.Resources.Messages.FieldRequired, Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
                Return False
            End If
            If numVectdataTextRotation.Text = "" Then
                Me.TabControl1.SelectTab(Me.vectdata.Name)
                numVectdataTextRotation.Focus()
                MessageBox.Show(My.Resources.Messages.FieldRequired, Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
                Return False
            End If
            If numVectPieStartAngle.Text = "" Then
                Me.TabControl1.SelectTab(Me.vectdata.Name)
                numVectPieStartAngle.Focus()
                MessageBox.Show(My.Resources.Messages.FieldRequired, Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
                Return False
            End If
            If numVectPieTotAngle.Text = "" Then
                Me.TabControl1.SelectTab(Me.vectdata.Name)
                numVectPieTotAngle.Focus()
                MessageBox.Show(My.Resources.Messages.FieldRequired, Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
                Return False
            End If
            If numVectPieRay.Text = "" Then
                Me.TabControl1.SelectTab(Me.vectdata.Name)
                numVectPieRay.Focus()
                MessageBox.Show(My.Resources.Messages.FieldRequired, Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
                Return False
            End If
            If numVectPieCircles.Text = "" Then
                Me.TabControl1.SelectTab(Me.vectdata.Name)
                numVectPieCircles.Focus()
                MessageBox.Show(My.Resources.Messages.FieldRequired, Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
                Return False
            End If
            If numVectPieParts.Text = "" Then
                Me.TabControl1.SelectTab(Me.vectdata.Name)
                numVectPieParts.Focus()
                MessageBox.Show(My.Resources.Messages.FieldRequired, Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
                Return False
            End If


            'GEOREF

            If txtGeoRefPosBitmap.Text = "" Then
                ' The georeference page has one required position bitmap field.
                Me.TabControl1.SelectTab(Me.georef.Name)
                txtGeoRefPosBitmap.Focus()
                MessageBox.Show(My.Resources.Messages.FieldRequired, Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
                Return False
            End If


            'NAVIG

            If txtNavPosBitmap.Text = "" Then
                ' The navigation page is checked first for its position bitmap, then for the
                ' tracklog, altitude, simulation timing, refresh and distance fields below.
                Me.TabControl1.SelectTab(Me.navig.Name)
                txtNavPosBitmap.Focus()
                MessageBox.Show(My.Resources.Messages.FieldRequired, Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
                Return False
            End If


            ' The tracklog time and distance fields are checked separately, so either one left
            ' empty blocks acceptance on its own.
            If numTracklogTime.Text = "" Then
                Me.TabControl1.SelectTab(Me.navig.Name)
                numTracklogTime.Focus()
                MessageBox.Show(My.Resources.Messages.FieldRequired, Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
                Return False
            End If
            If numTracklogDistance.Text = "" Then
                Me.TabControl1.SelectTab(Me.navig.Name)
                numTracklogDistance.Focus()
                MessageBox.Show(My.Resources.Messages.FieldRequired, Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
                Return False
            End If
            If numDeltaAltitude.Text = "" Then
                Me.TabControl1.SelectTab(Me.navig.Name)
                numDeltaAltitude.Focus()
                MessageBox.Show(My.Resources.Messages.FieldRequired, Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
                Return False
            End If

            ' The two simulation timing fields and the form refresh time below are each required
            ' independently on the navigation page.
            If numTimeSimNmea.Text = "" Then
                Me.TabControl1.SelectTab(Me.navig.Name)
                numTimeSimNmea.Focus()
                MessageBox.Show(My.Resources.Messages.FieldRequired, Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
                Return False
            End If

            If numTimeSimFileNmea.Text = "" Then
                Me.TabControl1.SelectTab(Me.navig.Name)
                numTimeSimFileNmea.Focus()
                MessageBox.Show(My.Resources.Messages.FieldRequired, Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
                Return False
            End If

            If numTimeRefreshForm.Text = "" Then
                Me.TabControl1.SelectTab(Me.navig.Name)
                numTimeRefreshForm.Focus()
                MessageBox.Show(My.Resources.Messages.FieldRequired, Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
                Return False
            End If

            ' The anchor distance and waypoint proximity distance are the last navigation checks
            ' before the network pages.
            If numAnchorDistance.Text = "" Then
                Me.TabControl1.SelectTab(Me.navig.Name)
                numAnchorDistance.Focus()
                MessageBox.Show(My.Resources.Messages.FieldRequired, Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
                Return False
            End If
            If numProximityWptDistance.Text = "" Then
                Me.TabControl1.SelectTab(Me.navig.Name)
                numProximityWptDistance.Focus()
                MessageBox.Show(My.Resources.Messages.FieldRequired, Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
                Return False
            End If

            'TALKER

            If txtTalkerPort.Text = "" Then
                ' Unlike the proxy port, the talker port is required unconditionally.
                Me.TabControl1.SelectTab(Me.talker.Name)
                txtTalkerPort.Focus()
                MessageBox.Show(My.Resources.Messages.FieldRequired, Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
                Return False
            End If

            'LISTENER

            If txtListenerPort.Text = "" Then
                ' The listener port is likewise required regardless of any other listener setting.
                Me.TabControl1.SelectTab(Me.listener.Name)
                txtListenerPort.Focus()
                MessageBox.Show(My.Resources.Messages.FieldRequired, Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
                Return False
            End If

            'GPSGATE

            If numGpsGateTimeInterval.Text = "" Then
                ' The GpsGate page contributes only its time interval to validation.
                Me.TabControl1.SelectTab(Me.gpsGate.Name)
                numGpsGateTimeInterval.Focus()
                MessageBox.Show(My.Resources.Messages.FieldRequired, Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
                Return False
            End If

            'SOUNDS

            If txtAnchorAlarm.Text = "" Then
                ' Sound section: the anchor alarm and both waypoint approach fields are required,
                ' and each failure switches to the sounds page.
                Me.TabControl1.SelectTab(Me.sounds.Name)
                txtAnchorAlarm.Focus()
                MessageBox.Show(My.Resources.Messages.FieldRequired, Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
                Return False
            End If
            If txtWptApproach.Text = "" Then
                Me.TabControl1.SelectTab(Me.sounds.Name)
                txtWptApproach.Focus()
                MessageBox.Show(My.Resources.Messages.FieldRequired, Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
                Return False
            End If
            If txtWptProximityApproach.Text = "" Then
                Me.TabControl1.SelectTab(Me.sounds.Name)
                txtWptProximityApproach.Focus()
                MessageBox.Show(My.Resources.Messages.FieldRequired, Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
                Return False
            End If

            ' Reached only when no check above has returned, meaning every tested field holds some
            ' text.
            Return True

        Catch exc As Exception
            ' An exception during validation never returns a value to the handlers. FatalError
            ' reports it, and End then stops the application, so OK and Apply never act on a
            ' partial result.
            Dim myErr As New ErrorMessage(exc)
            App.FatalError(myErr)
            End

        End Try

    End Function


End Class
End Namespace
