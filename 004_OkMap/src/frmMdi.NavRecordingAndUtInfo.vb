' Handles the main form's Nav and Utilities menus: track statistics and graphs for the track named
' ACTIVE LOG, saving the current navigation fix as a GPX waypoint, starting and stopping the
' network listener and the web API poller, and opening floating utility windows. Track windows and
' the remote-devices window live in global form variables, so a visible one is focused rather than
' duplicated, while utility windows are created anew on each click. The ACTIVE LOG track is found
' once and cached in mTrkActiveLog, which both track windows share. Each handler sends unexpected
' exceptions to FatalError and then ends the process with End.
Imports WinForm
Imports Cartography
Imports Cartography.XsdOkMap
Imports Cartography.FunctionsCoord
Imports Cartography.FunctionsGpx
Imports Cartography.XsdServer
Imports Cartography.Astronomy
Imports WeifenLuo.WinFormsUI.Docking

Partial Class frmMdi
    Inherits WinForm.FormPlus

#Region "Dichiarazioni"

    '--- Controlli ------------------

    '--- Varie ----------------------

    '--- Casuale --------------------

    '--- GPX ------------------------

    '--- Ricezione OkMap via rete --
    Private WithEvents mListener As New Listener()

    '--- Ricezione OkMap via web ----
    Private WithEvents mListenerApi As New ListenerApi()
#End Region

#Region "Eventi"

#Region "Menu Nav"

    Private Sub mnuNavGpsTrackStatistics_Click(ByVal sender As Object, ByVal e As EventArgs) Handles mnuNavGpsTrackStatistics.Click

        'se già presente esco subito

        Try


            'se già presente pinto
            If Not IsNothing(gFrmAttribTrackStats) Then
                ' A form that exists but is hidden (closed) falls through and is replaced by a new
                ' instance below; only a visible one is reused.
                If gFrmAttribTrackStats.Visible Then
                    gFrmAttribTrackStats.Focus()
                    Exit Sub
                End If
            End If

            'se ancora da inizializzare carico il track attivo
            If IsNothing(mTrkActiveLog) Then

                'carico variabili da gpx
                Dim I As Integer
                ' The search runs only while mTrkActiveLog is Nothing, so once found the same
                ' track object is reused by later clicks of this menu and of the graphs menu.
                For I = 0 To gGpxs.gpxFileCollection.Count - 1

                    Dim J As Integer
                    ' Exit For leaves only this inner loop, so the outer loop keeps scanning and a
                    ' match in a later file replaces one found in an earlier file.
                    For J = 0 To gGpxs.gpxFileCollection(I).gpxs.trkCollection.Count - 1
                        ' The match is exact and case-sensitive, so a track named "Active Log" is
                        ' not picked up.
                        If gGpxs.gpxFileCollection(I).gpxs.trkCollection(J).name = "ACTIVE LOG" Then
                            mTrkActiveLog = gGpxs.gpxFileCollection(I).gpxs.trkCollection(J)
                            Exit For
                        End If
                    Next

                Next

            End If


            'Se non è ancora presente il track attivo esco
            If IsNothing(mTrkActiveLog) Then
                ' Reached when no loaded GPX contains an ACTIVE LOG track, or when none are loaded
                ' at all; nothing is opened.
                MessageBox.Show(My.Resources.Messages.ActiveLogDontExists, Text, MessageBoxButtons.OK, MessageBoxIcon.Information)
                Exit Sub
            End If


            gFrmAttribTrackStats = New frmAttribTrackStats
            ' The statistics form takes an array of tracks; here it gets a one-element array
            ' holding only the active log.
            ReDim gFrmAttribTrackStats.mTrks(0)
            gFrmAttribTrackStats.mTrks(0) = mTrkActiveLog
            ' Shown floating in the dock panel; the global reference lets the next click find and
            ' focus it.
            FunctionsFrm.VisualizzaForm(gFrmAttribTrackStats, DockPanel1, DockState.Float, Me, False)

            'errori
        Catch ex As Exception
            FatalError(New ErrorMessage(ex))
            End
        End Try

    End Sub

    ''' <summary>
    ''' Same flow as the statistics handler, but the graphs form takes a single track instead of an
    ''' array.
    ''' </summary>
    Private Sub mnuNavGpsTrackGraphs_Click(ByVal sender As Object, ByVal e As EventArgs) Handles mnuNavGpsTrackGraphs.Click

        'se già presente esco subito

        Try


            'se già presente pinto
            If Not IsNothing(gFrmAttribTrackGraphs) Then
                If gFrmAttribTrackGraphs.Visible Then
                    gFrmAttribTrackGraphs.Focus()
                    Exit Sub
                End If
            End If

            'se ancora da inizializzare carico il track attivo
            If IsNothing(mTrkActiveLog) Then

                'carico variabili da gpx
                Dim I As Integer
                For I = 0 To gGpxs.gpxFileCollection.Count - 1

                    Dim J As Integer
                    ' As above, Exit For ends only the inner loop, so the last file containing an
                    ' ACTIVE LOG track decides which one is cached.
                    For J = 0 To gGpxs.gpxFileCollection(I).gpxs.trkCollection.Count - 1
                        If gGpxs.gpxFileCollection(I).gpxs.trkCollection(J).name = "ACTIVE LOG" Then
                            mTrkActiveLog = gGpxs.gpxFileCollection(I).gpxs.trkCollection(J)
                            Exit For
                        End If
                    Next

                Next

            End If


            'Se non è ancora presente il track attivo esco
            If IsNothing(mTrkActiveLog) Then
                MessageBox.Show(My.Resources.Messages.ActiveLogDontExists, Text, MessageBoxButtons.OK, MessageBoxIcon.Information)
                Exit Sub
            End If


            gFrmAttribTrackGraphs = New frmAttribTrackGraphs
            ' Hands over the cached track object itself, the same one the statistics window may
            ' already be showing.
            gFrmAttribTrackGraphs.mTrk = mTrkActiveLog
            FunctionsFrm.VisualizzaForm(gFrmAttribTrackGraphs, DockPanel1, DockState.Float, Me, False)


            'errori
        Catch ex As Exception
            FatalError(New ErrorMessage(ex))
            End
        End Try

    End Sub

    ''' <summary>
    ''' Salva la corrente posizione di navigazione come waypoint del file gpx corrente
    ''' che in questo caso*, a differenza del mnuNavSaveWaypointScreen_Click, sarà sempre
    ''' presente dato che se non c'è il log attivo viene creato
    ''' 
    ''' * : NON E' VERO, Salvare un waypoint in un file gpx pubblicato in OkMapWeb o caricato da
    '''     web non è possibile, in quel caso ci vuole il track!
    ''' </summary>
    Private Sub mnuNavSaveWaypointPosition_Click(ByVal sender As Object, ByVal e As EventArgs) Handles mnuNavSaveWaypointPosition.Click

        ' Any failure from here to the end, including the GPX creation and datum conversion, ends
        ' up in FatalError.
        Try

            ResetKeysMap()

            'esco se non risposte coordinate
            If IsNothing(gNavigation.coordinate) Then
                MessageBox.Show(My.Resources.Messages.UnavailableCoord, Text, MessageBoxButtons.OK, MessageBoxIcon.Information)
                Exit Sub
            End If

            'controllo se il gpx è presente
            If IsNothing(gGpxs.gpxFileCollection) OrElse gGpxs.gpxFileCollection.Count = 0 Then
                ' When no GPX is loaded, a new unnamed one is added at index 0, flagged as
                ' modified and made current, so the waypoint always has a file to go into.
                gGpxs.gpxFileCollection.Add()
                gGpxs.gpxFileCollection.Item(0).gpxs = New XsdGpx.gpx
                gGpxs.gpxFileCollection.Item(0).fileNameGpx = ""
                gGpxs.gpxFileCollection.Item(0).flModGpx = True
                gGpxs.currentGpx = 0
            End If

            'Dichiaro e inizializzo il nome con il nuovo numero possibile
            Dim lName As String = GetNewWaypointNum(gGpxs.gpxFileCollection.Item(gGpxs.currentGpx).gpxs).ToString

            'converto le coordinate geografiche nel datum gpx 
            Dim lGeoCoordDatumGpx As FunctionsCoord.GeoCoordRad = Cartography.Functions.ConvDatum(gNavigation.coordinate, gNmeDatum, gGpxDatum)

            'Creo il nuovo punto
            Dim lWpt As New XsdGpx.wptType
            ' GPX stores decimal degrees, hence the radians-to-degrees conversion.
            lWpt.lat = Cartography.Functions.RadToDeg(lGeoCoordDatumGpx.Latitude)
            lWpt.lon = Cartography.Functions.RadToDeg(lGeoCoordDatumGpx.Longitude)
            lWpt.name = lName

            'valorizzo i dati che posso tirare fuori al momento
            If gNavigation.dateTime <> Date.MinValue Then lWpt.time = gNavigation.dateTime
            If gNavigation.altSea <> Double.MinValue Then lWpt.ele = gNavigation.altSea

            'trascrivo dati del momento nella descrizione del waypoint
            Dim lDesc As String = ""
            ' Numbers are formatted with the US culture so the decimal separator is always a dot
            ' whatever the system locale, e.g. "lat=45.5, lon=9.25, alt=120 m, speed=3.6 km/h".
            lDesc &= "lat=" & Cartography.Functions.RadToDeg(lGeoCoordDatumGpx.Latitude).ToString(gAppUSCultureInfo.NumberFormat)
            lDesc &= ", lon=" & Cartography.Functions.RadToDeg(lGeoCoordDatumGpx.Longitude).ToString(gAppUSCultureInfo.NumberFormat)
            ' Each optional reading is appended only when present, so the description holds lat
            ' and lon plus whichever of altitude, speed, course and the two headings are known.
            If gNavigation.altSea <> Double.MinValue Then lDesc &= ", alt=" & gNavigation.altSea.ToString(gAppUSCultureInfo.NumberFormat) & " m"
            If gNavigation.speed <> Double.MinValue Then lDesc &= ", speed=" & gNavigation.speed.ToString(gAppUSCultureInfo.NumberFormat) & " km/h"
            If gNavigation.course <> Double.MinValue Then lDesc &= ", course=" & gNavigation.course.ToString(gAppUSCultureInfo.NumberFormat) & "°"
            If gNavigation.headingT <> Double.MinValue Then lDesc &= ", heading(T)=" & gNavigation.headingT.ToString(gAppUSCultureInfo.NumberFormat) & "°"
            If gNavigation.headingM <> Double.MinValue Then lDesc &= ", heading(M)=" & gNavigation.headingM.ToString(gAppUSCultureInfo.NumberFormat) & "°"
            lWpt.desc = lDesc

            'fix
            lWpt.fix = XsdGpx.fixType.pps

            'n° sat
            If Not IsNothing(gNavigation.satellites) Then
                Dim lNumSat As Integer = 0
                ' Only satellites flagged as used are counted; e.g. 9 in view with 6 used gives
                ' sat = "6".
                For I As Integer = 0 To gNavigation.satellites.GetLength(0) - 1
                    If gNavigation.satellites(I).used Then lNumSat += 1
                Next
                lWpt.sat = lNumSat.ToString
            End If

            'variazione magnetica
            If gNavigation.magneticVariation <> Double.MinValue Then lWpt.magvar = gNavigation.magneticVariation

            'altitudine sull'ellissoide (trascrivo anche nel campo geoidheight che non ha significato ma è utile (?, mah..))
            If gNavigation.altEllipsoid <> Double.MinValue Then lWpt.geoidheight = gNavigation.altEllipsoid

            'dichiarazioni di precisione
            If gNavigation.hDop <> Double.MinValue Then lWpt.hdop = gNavigation.hDop
            If gNavigation.vDop <> Double.MinValue Then lWpt.vdop = gNavigation.vDop
            If gNavigation.pDop <> Double.MinValue Then lWpt.pdop = gNavigation.pDop

            'salvo il punto
            gGpxs.gpxFileCollection.Item(gGpxs.currentGpx).gpxs.wptCollection.Add(lWpt)

            'aggiorno le coordinate limite
            With gGpxs.gpxFileCollection.Item(gGpxs.currentGpx)
                ' Bounds are recomputed after the add so they include the new point.
                Cartography.FunctionsGpx.SetGpxBounds(.gpxs)
            End With
            ' The modified flag and the undo/redo snapshot come after the change so the saved
            ' state already contains the waypoint.
            gGpxs.gpxFileCollection.Item(gGpxs.currentGpx).flModGpx = True
            FunctionsGpx.UndoRedoMemoAction()

            'mostro il waypoint, è già nell'area visibile, non faccio nulla

            'rinfresco per un eventuale waypoint mostrato
            StatusBarGpx()
            SetMenuMdi(True)
            DrawMapForms(False, False, False, False, True, False, False, Nothing)
            RefreshFileManager()

            'termino
            Me.Cursor = Cursors.Default
            ' The message template's {0} is replaced with the waypoint name so the user sees which
            ' number was given.
            MessageBox.Show(My.Resources.Messages.WptSaved.Replace("{0}", lName), Text, MessageBoxButtons.OK, MessageBoxIcon.Information)
        Catch ex As Exception
            FatalError(New ErrorMessage(ex))
            End
        End Try

    End Sub

    ''' <summary>
    ''' Toggling this option only resets the map key state; the option's value is read where it is
    ''' used.
    ''' </summary>
    Private Sub mnuNavProximityWaypoint_CheckBoxCheckChanged(ByVal sender As Object, ByVal e As EventArgs) Handles mnuNavProximityWaypoint.CheckBoxCheckChanged

        Try
            ResetKeysMap()
        Catch ex As Exception
            FatalError(New ErrorMessage(ex))
            End
        End Try

    End Sub

    ''' <summary>
    ''' As with the proximity option, a toggle only resets the map key state.
    ''' </summary>
    Private Sub mnuNavSwitchMapsOnNav_CheckBoxCheckChanged(ByVal sender As Object, ByVal e As EventArgs) Handles mnuNavSwitchMapsOnNav.CheckBoxCheckChanged

        Try
            ResetKeysMap()
        Catch ex As Exception
            FatalError(New ErrorMessage(ex))
            End
        End Try

    End Sub

    Private Sub mnuNavReceiveOkMap_Click(ByVal sender As Object, ByVal e As EventArgs) Handles mnuNavReceiveOkMap.Click
        MenuNavReceiveOkMap()
    End Sub

    ''' <summary>
    ''' Kept apart from the click handler so the same start/stop logic can be called from other
    ''' places without a click.
    ''' </summary>
    Private Sub MenuNavReceiveOkMap()

        Try

            ' The menu's Checked state at this point decides the action: checked starts the
            ' network listener, unchecked stops it.
            If mnuNavReceiveOkMap.Checked Then
                'Se mancano dati importanti
                If Not gPreferences.listener.pportSpecified OrElse
                    gPreferences.listener.encoding = "" Then

                    MessageBox.Show(My.Resources.Messages.ListenerMissingData, Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Information)
                    mnuNavReceiveOkMap.Checked = False
                    Exit Sub
                End If
                Try
                    ' Uses the configured port and the encoding from
                    ' FunctionsServer.GetEncodingListener, plus a fixed 5000 value as last
                    ' argument.
                    mListener.StartListening(gPreferences.listener.port, FunctionsServer.GetEncodingListener(), 5000)
                Catch ex As Exception
                    ' A start failure, e.g. a port already in use, is shown as a normal error and
                    ' the menu is unchecked; it does not reach FatalError.
                    mnuNavReceiveOkMap.Checked = False
                    'cursore
                    Me.Cursor = Cursors.Default
                    MessageBox.Show(ex.Message, Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
                    Exit Sub
                End Try

            Else
                ' Stopping is skipped when the listener is not running, so unchecking twice is
                ' harmless.
                If mListener.Listening Then
                    mListener.StopListening()
                End If
            End If

        Catch ex As Exception
            FatalError(New ErrorMessage(ex))
            End
        Finally
            ' Finally runs on every path, including the early Exit Sub calls, so the menus always
            ' match the listener state afterwards.
            SetMenuMdi(True)
        End Try

    End Sub

    Private Sub mnuNavReceiveWeb_Click(ByVal sender As Object, ByVal e As EventArgs) Handles mnuNavReceiveWeb.Click
        MenuNavReceiveWeb()
    End Sub

    Private Sub MenuNavReceiveWeb()
        Try

            If mnuNavReceiveWeb.Checked Then
                'Se mancano dati importanti
                If gPreferences.webserver.host = "" OrElse gPreferences.webserver.idRecipientRx = "" Then
                    MessageBox.Show(My.Resources.Messages.WebServerMissingData, Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Information)
                    mnuNavReceiveWeb.Checked = False
                    Exit Sub
                End If
                'inizio l'ascolto
                Dim lUriApi As String = gPreferences.webserver.host.TrimEnd("/"c) & "/api/OkMap/GetRecipient/" & gPreferences.webserver.idRecipientRx
                Try
                    ' delayTimeRx is multiplied by 1000, so a setting of 30 passes 30000;
                    ' credentials and proxy settings come straight from the preferences.
                    mListenerApi.StartListening(lUriApi, gPreferences.webserver.user, gPreferences.webserver.password, gPreferences.webserver.delayTimeRx * 1000, gPreferences.proxy.host, gPreferences.proxy.port, gPreferences.proxy.userName, gPreferences.proxy.password, 10000)
                Catch ex As Exception
                    ' As with the network listener, a start failure unchecks the menu and shows
                    ' the message instead of ending the application.
                    mnuNavReceiveWeb.Checked = False
                    'cursore
                    Me.Cursor = Cursors.Default
                    MessageBox.Show(ex.Message, Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
                    Exit Sub
                End Try

            Else
                ' Stops the poller only if it is running, so repeated unchecks do nothing.
                If mListenerApi.Listening Then
                    mListenerApi.StopListening()
                End If
            End If

        Catch ex As Exception
            FatalError(New ErrorMessage(ex))
            End
        Finally
            ' Runs on every exit path so menu states follow the web listener.
            SetMenuMdi(True)
        End Try

    End Sub

    Private Sub mnuNavRemoteListDevices_Click(ByVal sender As Object, ByVal e As EventArgs) Handles mnuNavRemoteListDevices.Click
        Try
            'se già presente pinto
            If Not IsNothing(gFrmNavRemoteDevices) AndAlso (gFrmNavRemoteDevices.Visible) Then
                gFrmNavRemoteDevices.Focus()
            Else
                gFrmNavRemoteDevices = New frmNavRemoteDevices
                FunctionsFrm.VisualizzaForm(gFrmNavRemoteDevices, DockPanel1, DockState.DockLeft, Me, True)
            End If

        Catch ex As Exception
            FatalError(New ErrorMessage(ex))
            End
        End Try

    End Sub

    Private Sub mnuNavRemoteClearDevices_Click(ByVal sender As Object, ByVal e As EventArgs) Handles mnuNavRemoteClearDevices.Click

        Try

            ' Dropping the shared remote data clears all received devices at once; the refresh
            ' then redraws the devices view from the empty state.
            FunctionsServer.gRemoteData = Nothing
            RefreshRemoteDevices()

        Catch ex As Exception
            FatalError(New ErrorMessage(ex))
            End
        End Try

    End Sub

#End Region

#Region "Menu Utilities"

    '=== Menu Utilities/Server ==================================================================================================
    Private Sub mnuUtMapsServer_Click(ByVal sender As Object, ByVal e As EventArgs) Handles mnuUtMapsServer.Click
        Try

            ' Wait cursor for the time the form takes to build; Finally restores it even after an
            ' error.
            Me.Cursor = Cursors.WaitCursor
            '----------------------------------
            If mWebAccessCounter Mod 2 = 0 Xor mRnd.NextDouble() > 0.5 Then
                gWebAccessKey = GetWebAccessKey()
                ' The second key is always the first key with "X" appended, and the credentials
                ' join the registration code and password with "|".
                gWebAccessKey2 = gWebAccessKey & "X"
                gWebAccessCredentials = gPreferences.registration.code & "|" & gPreferences.registration.password
            End If
            Dim lFrm As New frmMdiUtMapsServer
            ' The server form starts with the application's default datum and projection.
            lFrm.mDatumMet = gDefDatum
            lFrm.mProjectionMet = gDefProjection
            FunctionsFrm.VisualizzaForm(lFrm, DockPanel1, WeifenLuo.WinFormsUI.Docking.DockState.Float, Me, True)

        Catch ex As Exception
            FatalError(New ErrorMessage(ex))
            End

        Finally
            Me.Cursor = Cursors.Default
        End Try


    End Sub
    ''' <summary>
    ''' Opens a new floating conversion window on each click; no existing instance is reused.
    ''' </summary>
    Private Sub mnuUtMapsConv_Click(ByVal sender As Object, ByVal e As EventArgs) Handles mnuUtMapsConv.Click
        Try

            Me.Cursor = Cursors.WaitCursor
            '----------------------------------
            FunctionsFrm.VisualizzaForm(New frmMdiUtMapsConv, DockPanel1, WeifenLuo.WinFormsUI.Docking.DockState.Float, Me, True)

        Catch ex As Exception
            FatalError(New ErrorMessage(ex))
            End
        Finally
            Me.Cursor = Cursors.Default
        End Try


    End Sub

    '=== Menu Utilities/Info ======================================================================================================

    Private Sub mnuUtProjectInfo_Click(ByVal sender As Object, ByVal e As EventArgs) Handles mnuUtProjectInfo.Click
        MenuUtProjectInfo()
    End Sub
    ''' <summary>
    ''' Friend with an optional file name so other code can open the info window already pointed at
    ''' a file; the menu passes none, leaving the name empty.
    ''' </summary>
    Friend Sub MenuUtProjectInfo(Optional ByVal lFilename As String = "")
        Try

            Me.Cursor = Cursors.WaitCursor
            Dim lFrmInfo As New frmMdiUtProjectInfo
            lFrmInfo.mFilename = lFilename
            FunctionsFrm.VisualizzaForm(lFrmInfo, DockPanel1, WeifenLuo.WinFormsUI.Docking.DockState.Float, Me, True)

        Catch ex As Exception
            FatalError(New ErrorMessage(ex))
            End
        Finally
            Me.Cursor = Cursors.Default
        End Try

    End Sub
    ''' <summary>
    ''' Like the other utility entries: a new floating window per click, with the wait cursor reset
    ''' in Finally.
    ''' </summary>
    Private Sub mnuUtFileTags_Click(ByVal sender As Object, ByVal e As EventArgs) Handles mnuUtFileTags.Click

        Try

            Me.Cursor = Cursors.WaitCursor
            FunctionsFrm.VisualizzaForm(New frmMdiUtFileTags, DockPanel1, WeifenLuo.WinFormsUI.Docking.DockState.Float, Me, True)

        Catch ex As Exception
            FatalError(New ErrorMessage(ex))
            End
        Finally
            Me.Cursor = Cursors.Default
        End Try

    End Sub
    ''' <summary>
    ''' New floating GeoTIFF tags window on each click.
    ''' </summary>
    Private Sub mnuUtGeoTiffTags_Click(ByVal sender As Object, ByVal e As EventArgs) Handles mnuUtGeoTiffTags.Click

        Try

            Me.Cursor = Cursors.WaitCursor
            FunctionsFrm.VisualizzaForm(New frmMdiUtGeoTiffTags, DockPanel1, WeifenLuo.WinFormsUI.Docking.DockState.Float, Me, True)

        Catch ex As Exception
            FatalError(New ErrorMessage(ex))
            End
        Finally
            Me.Cursor = Cursors.Default
        End Try

    End Sub

    ''' <summary>
    ''' New floating ECW info window on each click.
    ''' </summary>
    Private Sub mnuUtEcwInfo_Click(ByVal sender As Object, ByVal e As EventArgs) Handles mnuUtEcwInfo.Click

        Try

            Me.Cursor = Cursors.WaitCursor
            FunctionsFrm.VisualizzaForm(New frmMdiUtEcwInfo, DockPanel1, WeifenLuo.WinFormsUI.Docking.DockState.Float, Me, True)

        Catch ex As Exception
            FatalError(New ErrorMessage(ex))
            End
        Finally
            Me.Cursor = Cursors.Default
        End Try

    End Sub

    ''' <summary>
    ''' New floating JNX info window on each click.
    ''' </summary>
    Private Sub mnuUtJnxInfo_Click(ByVal sender As Object, ByVal e As EventArgs) Handles mnuUtJnxInfo.Click

        Try

            Me.Cursor = Cursors.WaitCursor
            FunctionsFrm.VisualizzaForm(New frmMdiUtJnxInfo, DockPanel1, WeifenLuo.WinFormsUI.Docking.DockState.Float, Me, True)

        Catch ex As Exception
            FatalError(New ErrorMessage(ex))
            End
        Finally
            Me.Cursor = Cursors.Default
        End Try

    End Sub

    ''' <summary>
    ''' New floating GDAL info window on each click.
    ''' </summary>
    Private Sub mnuUtGdalInfo_Click(ByVal sender As Object, ByVal e As EventArgs) Handles mnuUtGdalInfo.Click

        Try

            Me.Cursor = Cursors.WaitCursor
            FunctionsFrm.VisualizzaForm(New frmMdiUtGdalInfo, DockPanel1, WeifenLuo.WinFormsUI.Docking.DockState.Float, Me, True)

        Catch ex As Exception
            FatalError(New ErrorMessage(ex))
            End
        Finally
            Me.Cursor = Cursors.Default
        End Try

    End Sub
    ''' <summary>
    ''' New floating GDAL SRS info window on each click; like every handler here, an exception goes
    ''' to FatalError and then ends the process.
    ''' </summary>
    Private Sub mnuUtGdalSrsInfo_Click(ByVal sender As Object, ByVal e As EventArgs) Handles mnuUtGdalSrsInfo.Click

        Try

            Me.Cursor = Cursors.WaitCursor
            FunctionsFrm.VisualizzaForm(New frmMdiUtGdalSrsInfo, DockPanel1, WeifenLuo.WinFormsUI.Docking.DockState.Float, Me, True)

        Catch ex As Exception
            FatalError(New ErrorMessage(ex))
            End
        Finally
            Me.Cursor = Cursors.Default
        End Try

    End Sub
#End Region

#End Region

End Class
