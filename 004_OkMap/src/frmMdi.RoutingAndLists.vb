' Menu commands of the main MDI form. The routing command sends the stored routing points to an
' online autorouting service. It turns the reply into a GPX track (optionally with turn waypoints)
' or a route, adding DEM elevations and estimated timestamps. The list commands open floating
' docked forms for waypoints, tracks, routes, toponyms, photos and maps. Their OK and Apply
' buttons are wired to update routines that mark the current file as modified, record an undo
' step, and refresh the status bar, menus, map drawing and file manager. All state lives in App
' globals, and unexpected exceptions go to App.FatalError followed by End, which terminates the
' program.
#Region " Option e Imports "

Option Strict On
Option Explicit On
Option Infer Off

Imports Cartography
Imports Cartography.FunctionsConstAstro
Imports Cartography.FunctionsConstGeo
Imports Cartography.FunctionsCoord
Imports Cartography.XsdGpx
Imports WeifenLuo.WinFormsUI.Docking

#End Region

Partial Friend Class frmMdi
    Inherits WinForm.FormPlus

#Region " Dichiarazioni "

#End Region

    ''' <summary>
    ''' One handler serves all nine routing menu items. It checks the API key, picks profile and
    ''' activity from the clicked item, and calls the service with mCooRouting converted to degrees.
    ''' It rejects error or empty replies, and decodes the route geometry. Then, according to
    ''' App.gPreferences.routing.mode, it appends a track (plus waypoints) or a route to the current
    ''' GPX file, creating one if none is loaded. Afterwards it refreshes the GUI and reports the
    ''' name given to the new object.
    ''' </summary>
    Friend Sub mnuRouting_Click(sender As Object, e As EventArgs) Handles mnuRoutingDrivingCar.Click, mnuRoutingDrivingHgv.Click, mnuRoutingCyclingRegular.Click, mnuRoutingCyclingRoad.Click, mnuRoutingCyclingMountain.Click, mnuRoutingCyclingElectric.Click, mnuRoutingFootWalking.Click, mnuRoutingFootHiking.Click, mnuRoutingWheelchair.Click

        Try

            ' controlla che la chiave non sia vuota
            If String.IsNullOrEmpty(App.gPreferences.routing.routingApikey) Then

                ' Without a key the service cannot be called, so the handler stops before changing
                ' the cursor or any data.
                MessageBox.Show(My.Resources.Messages.MissingRoutingApikey, Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Asterisk)
                Exit Sub

            End If

            ' cursore di attesa
            Cursor = Cursors.WaitCursor

            ' profilo
            Dim profile As String = "driving-car"
            ' These defaults survive only if sender is none of the listed items. Activity later
            ' selects which preference speed and Tobler mode are used, and is stored in the track
            ' extension.
            Dim activity As String = "car"
            ' Is compares object identity, so the branch is chosen by which menu item raised the
            ' click, not by its text.
            If sender Is mnuRoutingDrivingCar Then
                profile = "driving-car"
                activity = "car"
            ElseIf sender Is mnuRoutingDrivingHgv Then
                profile = "driving-hgv"
                activity = "car"
            ElseIf sender Is mnuRoutingCyclingRegular Then
                profile = "cycling-regular"
                activity = "bike"
            ElseIf sender Is mnuRoutingCyclingRoad Then
                profile = "cycling-road"
                activity = "bike"
            ElseIf sender Is mnuRoutingCyclingMountain Then
                profile = "cycling-mountain"
                activity = "bike"
            ElseIf sender Is mnuRoutingCyclingElectric Then
                profile = "cycling-electric"
                activity = "bike"
            ElseIf sender Is mnuRoutingFootWalking Then
                profile = "foot-walking"
                activity = "trekking"
            ElseIf sender Is mnuRoutingFootHiking Then
                profile = "foot-hiking"
                activity = "trekking"
            ElseIf sender Is mnuRoutingWheelchair Then
                profile = "wheelchair"
                activity = "trekking"
            End If

            ' crea le coordinate
            Dim cooList As New List(Of FunctionsGeo.AutoroutingCoordinate)
            ' mCooRouting holds radians. The service coordinate is built with longitude first,
            ' then latitude, both converted to degrees.
            For Each cooRad As GeoCoordRad In mCooRouting
                cooList.Add(New FunctionsGeo.AutoroutingCoordinate(Functions.RadToDeg(cooRad.Longitude), Functions.RadToDeg(cooRad.Latitude)))
            Next

            ' esegue l'autorouting
            Dim result As Object
            ' This inner Try catches network or service failures. It resets the cursor and shows
            ' the message instead of reaching the outer fatal handler, so the program keeps
            ' running.
            Try
                result = FunctionsGeo.Autorouting(cooList, profile, App.gPreferences.routing.routingApikey, App.gPreferences.proxy.host, App.gPreferences.proxy.port, App.gPreferences.proxy.userName, App.gPreferences.proxy.password)
            Catch ex As Exception
                Cursor = Cursors.Default
                MessageBox.Show(ex.Message, Text, MessageBoxButtons.OK, MessageBoxIcon.Asterisk)
                Exit Sub
            End Try

            ' controlla che api non sia errore
            If TypeOf result Is FunctionsGeo.ApiResponse Then

                ' Autorouting returns Object: either an ApiResponse carrying an error or an
                ' AutoroutingOutput. An error reply is shown to the user and nothing is added to
                ' the GPX data.
                Dim apiRes As FunctionsGeo.ApiResponse = DirectCast(result, FunctionsGeo.ApiResponse)
                Cursor = Cursors.Default
                MessageBox.Show(apiRes.Error.Message, Text, MessageBoxButtons.OK, MessageBoxIcon.Asterisk)
                Exit Sub

            End If

            ' risultato
            Dim autoroutingRes As FunctionsGeo.AutoroutingOutput = DirectCast(result, FunctionsGeo.AutoroutingOutput)

            ' testa la presenza di risultati
            If IsNothing(autoroutingRes.routes) OrElse autoroutingRes.routes.Count = 0 OrElse autoroutingRes.routes(0).geometry = "" OrElse IsNothing(autoroutingRes.routes(0).segments) OrElse autoroutingRes.routes(0).segments.Count = 0 Then

                ' A reply counts as empty when there is no route, the first route has no encoded
                ' geometry, or it has no segments. The later steps need both the geometry and the
                ' segments.
                Cursor = Cursors.Default
                MessageBox.Show(My.Resources.Messages.MapAutoroutingNoResults, Text, MessageBoxButtons.OK, MessageBoxIcon.Asterisk)
                Exit Sub

            End If

            ' decodifica i punti
            Dim autoroutingCoords As List(Of Tuple(Of Double, Double)) = FunctionsGeo.DecodePolyline(autoroutingRes.routes(0).geometry)

            ' se necessario crea il file gpx
            If IsNothing(App.gGpxs.gpxFileCollection) OrElse App.gGpxs.gpxFileCollection.Count = 0 Then

                ' With no GPX file loaded, a new one is created with an empty file name and
                ' already flagged as modified. It becomes current, so every later access through
                ' currentGpx has a target.
                App.gGpxs.gpxFileCollection.Add()
                App.gGpxs.gpxFileCollection(0).gpxs = New gpx
                App.gGpxs.gpxFileCollection(0).fileNameGpx = ""
                App.gGpxs.gpxFileCollection(0).flModGpx = True
                App.gGpxs.currentGpx = 0

            End If

            ' crea il track
            Dim trk As New XsdGpx.trkType

            ' Track and TrackWaypoints both build a track from the decoded geometry. Route mode
            ' skips this block and builds only the route below.
            If App.gPreferences.routing.mode = XsdPreferences.routingModeType.Track Or App.gPreferences.routing.mode = XsdPreferences.routingModeType.TrackWaypoints Then

                ' The name is the next free track number in the current GPX file, and the comment
                ' and source fields come from the service metadata.
                trk.name = Cartography.FunctionsGpx.GetNewTrackNum(App.gGpxs.gpxFileCollection(App.gGpxs.currentGpx).gpxs).ToString
                trk.cmt = autoroutingRes.metadata.query.profile
                trk.src = autoroutingRes.metadata.attribution
                trk.extensions.trkoptions.activity = activity
                Dim trkseg As New XsdGpx.trksegType
                trk.trksegCollection.Add(trkseg)

                ' inizio del percorso
                Dim dateTimeNow As DateTime = DateTime.Today
                ' Timestamps are synthetic: the track starts today at 08:00 local time, converted
                ' to UTC. Each later point adds the estimated travel time of its leg.
                dateTimeNow = dateTimeNow.AddHours(8)
                Dim dateTimeNowUtc As DateTime = dateTimeNow.ToUniversalTime
                ' This running total accumulates the leg times, so each point's time is start plus
                ' the sum of all previous legs.
                Dim timeSpanNowUtc As New TimeSpan(0)
                Dim primo As Boolean = True

                ' ciclo per memorizzare i dati del percorso
                Dim wptPre As New XsdGpx.wptType
                ' Each decoded coordinate becomes one track point. wptPre keeps the previous point
                ' so distance, climb and travel time can be computed per leg.
                For Each coord As Tuple(Of Double, Double) In autoroutingCoords

                    ' waypoint
                    Dim wpt As New XsdGpx.wptType
                    ' DecodePolyline yields latitude in Item1 and longitude in Item2, the opposite
                    ' order of the coordinates sent to the service.
                    wpt.lat = CDec(coord.Item1)
                    wpt.lon = CDec(coord.Item2)
                    ' GetElevation returns -32768 when the DEMs give no value. In that case ele is
                    ' left unset, and the point is stored without elevation.
                    Dim ele As Int16 = FunctionsEle.GetElevation(New GeoCoordRad(Functions.DegToRad(Convert.ToDouble(wpt.lon)), Functions.DegToRad(Convert.ToDouble(wpt.lat)), 0.0), App.gDirDem, App.gDemManager, App.gPreferences.demAv.priority, App.gPreferences.demAv.interpolation)
                    If ele <> -32768 Then wpt.ele = CDec(ele)

                    ' waypoint di riferimento (il precedente) 
                    If primo Then

                        primo = False
                        wpt.time = dateTimeNowUtc

                    Else

                        ' distanza
                        Dim distance As Double = Functions.OrthodromicDistance(New GeoCoordRad(Functions.DegToRad(Convert.ToDouble(wptPre.lon)), Functions.DegToRad(Convert.ToDouble(wptPre.lat)), 0.0), New GeoCoordRad(Functions.DegToRad(Convert.ToDouble(wpt.lon)), Functions.DegToRad(Convert.ToDouble(wpt.lat)), 0.0), App.gGpxDatum)

                        ' differenza di quota
                        Dim deltaHeight As Double
                        ' If either end of the leg has no elevation, the leg is treated as flat
                        ' rather than using a missing value.
                        If wptPre.peleSpecified = False Or wpt.peleSpecified = False Then
                            deltaHeight = 0.0
                        Else
                            deltaHeight = Convert.ToDouble(wpt.ele - wptPre.ele)
                        End If

                        ' pendenza
                        Dim slope As Double = deltaHeight / distance
                        ' Slope is climb over distance. For example, 5 m over 100 m gives 0.05.
                        ' Two coincident points with zero climb give 0/0 = NaN, which is replaced
                        ' by a flat slope.
                        If Double.IsNaN(slope) Then slope = 0  ' nel caso non calcolabile

                        ' velocità di percorrenza in m/sec
                        Dim speed As Double
                        ' Speed follows the Tobler model for the activity. The flat or average
                        ' preference speed, a per-hour value, is multiplied by App.gSpeedScale and
                        ' divided by 3600 to get per-second units. The slope then adjusts it.
                        Select Case activity
                            Case "trekking"
                                speed = FunctionsStats.ToblerSpeed(FunctionsStats.Activity.Trekking, Convert.ToDouble(App.gPreferences.statistic.flatWalkSpeed) * App.gSpeedScale / 3600.0, slope)
                            Case "bike"
                                speed = FunctionsStats.ToblerSpeed(FunctionsStats.Activity.Bike, Convert.ToDouble(App.gPreferences.statistic.flatBikeSpeed) * App.gSpeedScale / 3600.0, slope)
                            Case "car"
                                speed = FunctionsStats.ToblerSpeed(FunctionsStats.Activity.Car, Convert.ToDouble(App.gPreferences.statistic.averageCarSpeed) * App.gSpeedScale / 3600.0, slope)
                        End Select
                        Dim time As TimeSpan
                        ' A leg's time is distance over speed; for example, 120 m at 1.5 m/s gives
                        ' 80 s. A speed of zero or less adds no time instead of dividing by zero.
                        If speed > 0 Then
                            time = TimeSpan.FromSeconds(distance / speed)
                        Else
                            time = TimeSpan.Zero
                        End If
                        timeSpanNowUtc = timeSpanNowUtc + time
                        ' Each point's timestamp is the fixed start plus the accumulated time, so
                        ' times grow monotonically along the track.
                        wpt.time = dateTimeNowUtc + timeSpanNowUtc

                    End If

                    ' memorizza waypoint corrente
                    wptPre = wpt

                    ' aggiunge il punto al track
                    trkseg.trkptCollection.Add(wpt)

                Next coord

                ' aggiunge il track al file gpx
                App.gGpxs.gpxFileCollection(App.gGpxs.currentGpx).gpxs.trkCollection.Add(trk)

                ' se richiesto crea i waypoint
                If App.gPreferences.routing.mode = XsdPreferences.routingModeType.TrackWaypoints Then

                    ' In TrackWaypoints mode, each instruction step of every segment also becomes
                    ' a standalone waypoint. It is placed at the decoded coordinate whose index is
                    ' the step's first way_points entry.
                    For Each segment As FunctionsGeo.Segment In autoroutingRes.routes(0).segments

                        ' The steps are processed in service order, so waypoint numbers follow the
                        ' direction of travel.
                        For Each [step] As FunctionsGeo.Step In segment.steps

                            ' crea il waypoint
                            Dim wpt As New wptType
                            wpt.src = autoroutingRes.metadata.attribution
                            wpt.lat = CDec(autoroutingCoords([step].way_points(0)).Item1)
                            wpt.lon = CDec(autoroutingCoords([step].way_points(0)).Item2)
                            ' Each waypoint is added to wptCollection right after creation, so
                            ' GetNewWaypointNum sees it when numbering the next one.
                            wpt.name = Cartography.FunctionsGpx.GetNewWaypointNum(App.gGpxs.gpxFileCollection(App.gGpxs.currentGpx).gpxs).ToString
                            ' A step whose name is just "-" gets no description, but its
                            ' instruction is still kept as the comment.
                            If Not [step].name.Trim() = "-" Then wpt.desc = [step].name
                            wpt.cmt = [step].instruction
                            Dim ele As Int16 = FunctionsEle.GetElevation(New GeoCoordRad(Functions.DegToRad(Convert.ToDouble(wpt.lon)), Functions.DegToRad(Convert.ToDouble(wpt.lat)), 0.0), App.gDirDem, App.gDemManager, App.gPreferences.demAv.priority, App.gPreferences.demAv.interpolation)
                            If ele <> -32768 Then wpt.ele = CDec(ele)
                            App.gGpxs.gpxFileCollection(App.gGpxs.currentGpx).gpxs.wptCollection.Add(wpt)

                        Next [step]

                    Next segment

                End If

            End If

            ' crea la route
            Dim rte As New XsdGpx.rteType
            ' In Route mode, each instruction step becomes one route point, with the step name,
            ' instruction and DEM elevation. Route points carry no timestamps.
            If App.gPreferences.routing.mode = XsdPreferences.routingModeType.Route Then

                rte.name = Cartography.FunctionsGpx.GetNewRouteNum(App.gGpxs.gpxFileCollection(App.gGpxs.currentGpx).gpxs).ToString
                rte.cmt = autoroutingRes.metadata.query.profile
                rte.src = autoroutingRes.metadata.attribution

                ' ciclo per memorizzare le route
                For Each segment As FunctionsGeo.Segment In autoroutingRes.routes(0).segments

                    For Each [step] As FunctionsGeo.Step In segment.steps

                        ' waypoint del percorso
                        Dim wpt As New XsdGpx.wptType
                        ' way_points(0) is an index into the decoded geometry list, so route
                        ' points sit exactly on the polyline vertices where each instruction
                        ' begins.
                        wpt.lat = CDec(autoroutingCoords([step].way_points(0)).Item1)
                        wpt.lon = CDec(autoroutingCoords([step].way_points(0)).Item2)
                        wpt.name = Cartography.FunctionsGpx.GetNewWaypointNum(App.gGpxs.gpxFileCollection(App.gGpxs.currentGpx).gpxs).ToString
                        If Not [step].name.Trim() = "-" Then wpt.desc = [step].name
                        wpt.cmt = [step].instruction
                        Dim ele As Int16 = FunctionsEle.GetElevation(New GeoCoordRad(Functions.DegToRad(Convert.ToDouble(wpt.lon)), Functions.DegToRad(Convert.ToDouble(wpt.lat)), 0.0), App.gDirDem, App.gDemManager, App.gPreferences.demAv.priority, App.gPreferences.demAv.interpolation)
                        If ele <> -32768 Then wpt.ele = CDec(ele)
                        rte.rteptCollection.Add(wpt)

                    Next [step]

                Next segment

                ' aggiunge la route al file gpx
                App.gGpxs.gpxFileCollection(App.gGpxs.currentGpx).gpxs.rteCollection.Add(rte)

            End If

            ' aggiorna bounds
            Cartography.FunctionsGpx.SetGpxBounds(App.gGpxs.gpxFileCollection(App.gGpxs.currentGpx).gpxs)

            ' flag
            App.gGpxs.gpxFileCollection(App.gGpxs.currentGpx).flModGpx = True

            ' abilita undo e redo
            FunctionsGpx.UndoRedoMemoAction()

            ' barra di stato
            StatusBarGpx()

            ' abilita voci menu mdi
            SetMenuMdi(True)

            ' disegna form mappa
            DrawMapForms(False, False, False, False, True, False, False, Nothing)

            ' aggiorna file manager
            RefreshFileManager()

            ' cursore normale
            Cursor = Cursors.Default

            ' comunica il salvataggio
            If App.gPreferences.routing.mode = XsdPreferences.routingModeType.Track Or App.gPreferences.routing.mode = XsdPreferences.routingModeType.TrackWaypoints Then

                ' The message resource holds a {0} placeholder, which is replaced by the name of
                ' the newly created track.
                MessageBox.Show(My.Resources.Messages.TrkSaved.Replace("{0}", trk.name), Text, MessageBoxButtons.OK, MessageBoxIcon.Asterisk)

            End If
            ' Route mode gets its own message. Track and route modes are distinct, so at most one
            ' of the two messages is shown.
            If App.gPreferences.routing.mode = XsdPreferences.routingModeType.Route Then

                MessageBox.Show(My.Resources.Messages.RteSaved.Replace("{0}", rte.name), Text, MessageBoxButtons.OK, MessageBoxIcon.Asterisk)

            End If

        Catch ex As Exception

            ' Any unexpected error in the handler is reported as fatal, and End then terminates
            ' the whole application.
            App.FatalError(New WinForm.ErrorMessage(ex))
            End

        End Try

    End Sub

    ''' <summary>
    ''' Handles the menu click by delegating to the Friend method, so other code can open the same
    ''' list.
    ''' </summary>
    Private Sub mnuListWaypoints_Click(sender As Object, e As EventArgs) Handles mnuListWaypoints.Click

        MenuListWaypoints()

    End Sub

    ''' <summary>
    ''' Opens the waypoint list as a floating docked form on the global GPX collection, with the
    ''' default datum and projection for display. Both OK and Apply run UpdateGpx, so each confirmed
    ''' edit marks the file modified and refreshes the views.
    ''' </summary>
    Friend Sub MenuListWaypoints()

        Try

            Dim frm As New frmListWaypoints
            AddHandler frm.cmdOk.Click, AddressOf UpdateGpx
            AddHandler frm.cmdApply.Click, AddressOf UpdateGpx
            ' mChoose is set to False, as in the track and route list openers.
            frm.mChoose = False
            frm.mGpxs = App.gGpxs
            frm.mDatumMet = App.gDefDatum
            frm.mProjectionMet = App.gDefProjection
            FunctionsFrm.VisualizzaForm(frm, DockPanel1, DockState.Float, Me, True)

        Catch ex As Exception

            App.FatalError(New WinForm.ErrorMessage(ex))
            End

        End Try

    End Sub

    ''' <summary>
    ''' Delegates to MenuListTracks, in the same way as the waypoint menu.
    ''' </summary>
    Private Sub mnuListTracks_Click(sender As Object, e As EventArgs) Handles mnuListTracks.Click

        MenuListTracks()

    End Sub

    ''' <summary>
    ''' Same pattern as the waypoint list, for tracks: OK and Apply trigger UpdateGpx to flag the
    ''' file, store an undo step and redraw.
    ''' </summary>
    Friend Sub MenuListTracks()

        ' visualizza la form analisi percorsi
        Try

            Dim frm As New frmListTracks
            AddHandler frm.cmdOk.Click, AddressOf UpdateGpx
            AddHandler frm.cmdApply.Click, AddressOf UpdateGpx
            frm.mChoose = False
            frm.mGpxs = App.gGpxs
            frm.mDatumMet = App.gDefDatum
            frm.mProjectionMet = App.gDefProjection
            FunctionsFrm.VisualizzaForm(frm, DockPanel1, DockState.Float, Me, True)

        Catch ex As Exception

            App.FatalError(New WinForm.ErrorMessage(ex))
            End

        End Try

    End Sub

    ''' <summary>
    ''' Delegates to MenuListRoutes.
    ''' </summary>
    Private Sub mnuListRoutes_Click(sender As Object, e As EventArgs) Handles mnuListRoutes.Click

        MenuListRoutes()

    End Sub

    ''' <summary>
    ''' Same pattern as the waypoint list, for routes, sharing UpdateGpx as the callback for OK and
    ''' Apply.
    ''' </summary>
    Friend Sub MenuListRoutes()

        ' visualizza la form analisi percorsi
        Try

            Dim frm As New frmListRoutes
            AddHandler frm.cmdOk.Click, AddressOf UpdateGpx
            AddHandler frm.cmdApply.Click, AddressOf UpdateGpx
            frm.mChoose = False
            frm.mGpxs = App.gGpxs
            frm.mDatumMet = App.gDefDatum
            frm.mProjectionMet = App.gDefProjection
            FunctionsFrm.VisualizzaForm(frm, DockPanel1, DockState.Float, Me, True)

        Catch ex As Exception

            App.FatalError(New WinForm.ErrorMessage(ex))
            End

        End Try

    End Sub

    ''' <summary>
    ''' Called by the GPX list forms' OK and Apply buttons. It marks the current GPX file modified,
    ''' records an undo step, and refreshes the status bar, menus, map forms and file manager. The
    ''' Finally block restores the default cursor.
    ''' </summary>
    Private Sub UpdateGpx(sender As Object, e As EventArgs)
        Try

            ' flag
            App.gGpxs.gpxFileCollection(App.gGpxs.currentGpx).flModGpx = True

            ' abilita undo e redo
            FunctionsGpx.UndoRedoMemoAction()

            ' barra di stato
            StatusBarGpx()

            ' abilita voci menu mdi
            SetMenuMdi(True)

            ' disegna form mappa
            DrawMapForms(False, False, False, False, True, False, False, Nothing)

            ' aggiorna file manager
            RefreshFileManager()

        Catch ex As Exception

            App.FatalError(New WinForm.ErrorMessage(ex))
            End

        Finally

            Cursor = Cursors.Default

        End Try
    End Sub

    Private Sub mnuListToponyms_Click(sender As Object, e As EventArgs) Handles mnuListToponyms.Click

        MenuListToponyms()

    End Sub

    ''' <summary>
    ''' Opens the toponym list on the global toponym collection. OK and Apply both run UpdateTop,
    ''' which flags the current toponym file instead of the GPX file.
    ''' </summary>
    Friend Sub MenuListToponyms()

        ' visualizza la form dei toponimi
        Try

            Dim frm As New frmListToponyms
            AddHandler frm.cmdOk.Click, AddressOf UpdateTop
            AddHandler frm.cmdApply.Click, AddressOf UpdateTop
            frm.mChoose = False
            frm.mToponyms = App.gToponyms
            frm.mDatumMet = App.gDefDatum
            frm.mProjectionMet = App.gDefProjection
            FunctionsFrm.VisualizzaForm(frm, DockPanel1, DockState.Float, Me, True)

        Catch ex As Exception

            App.FatalError(New WinForm.ErrorMessage(ex))
            End

        End Try

    End Sub

    ''' <summary>
    ''' Same sequence as UpdateGpx, applied to the current toponym file, with the toponym status bar
    ''' and the toponym drawing flag. The undo step is still recorded through FunctionsGpx.
    ''' </summary>
    Private Sub UpdateTop(sender As Object, e As EventArgs)
        Try

            ' flag
            App.gToponyms.toponymFileCollection(App.gToponyms.currentTop).flModTop = True

            ' abilita undo e redo
            FunctionsGpx.UndoRedoMemoAction()

            ' barra di stato
            StatusBarTop()

            ' abilita voci menu mdi
            SetMenuMdi(True)

            ' disegno form mappa
            DrawMapForms(False, False, True, False, False, False, False, Nothing)

            ' aggiorna file manager
            RefreshFileManager()

        Catch ex As Exception

            App.FatalError(New WinForm.ErrorMessage(ex))
            End

        Finally

            Cursor = Cursors.Default

        End Try
    End Sub

    Private Sub mnuListPhotos_Click(sender As Object, e As EventArgs) Handles mnuListPhotos.Click

        MenuListPhotos()

    End Sub

    ''' <summary>
    ''' Opens the photo list on the global photo collection. This form gets no mChoose setting, and
    ''' OK and Apply both run UpdatePho.
    ''' </summary>
    Friend Sub MenuListPhotos()

        ' visualizza la form delle foto
        Try

            Dim frm As New frmListPhotos
            frm.mPhotos = App.gPhotos
            AddHandler frm.cmdOk.Click, AddressOf UpdatePho
            AddHandler frm.cmdApply.Click, AddressOf UpdatePho
            frm.mDatumMet = App.gDefDatum
            frm.mProjectionMet = App.gDefProjection
            FunctionsFrm.VisualizzaForm(frm, DockPanel1, DockState.Float, Me, True)

        Catch ex As Exception

            App.FatalError(New WinForm.ErrorMessage(ex))
            End

        End Try

    End Sub

    ''' <summary>
    ''' Same sequence as UpdateGpx, applied to the current photo file, with the photo status bar and
    ''' the photo drawing flag.
    ''' </summary>
    Private Sub UpdatePho(sender As Object, e As EventArgs)
        Try

            ' flag
            App.gPhotos.photoFileCollection(App.gPhotos.currentPho).flModPho = True

            ' abilita undo e redo
            FunctionsGpx.UndoRedoMemoAction()

            ' barra di stato
            StatusBarPho()

            ' abilita voci menu mdi
            SetMenuMdi(True)

            ' disegno form mappa
            DrawMapForms(False, False, False, True, False, False, False, Nothing)

            ' aggiorna file manager
            RefreshFileManager()

        Catch ex As Exception

            App.FatalError(New WinForm.ErrorMessage(ex))
            End

        Finally

            Cursor = Cursors.Default

        End Try
    End Sub

    Private Sub mnuMapsIndex_Click(sender As Object, e As EventArgs) Handles mnuMapsIndex.Click

        MenuMapsIndex()

    End Sub

    ''' <summary>
    ''' Runs map indexing as a modal dialog and disposes it when closed. The Finally block redraws
    ''' the map layer and the file manager whether or not indexing changed anything.
    ''' </summary>
    Friend Sub MenuMapsIndex()

        ' indicizza le mappe
        Try
            Dim frm As New frmMdiMapsIndex
            frm.ShowDialog()
            frm.Dispose()
        Catch ex As Exception

            App.FatalError(New WinForm.ErrorMessage(ex))
            End

        Finally
            DrawMapForms(True, False, False, False, False, False, False, Nothing)
            RefreshFileManager()
            Cursor = Cursors.Default
        End Try

    End Sub

    Private Sub mnuListMaps_Click(sender As Object, e As EventArgs) Handles mnuListMaps.Click

        MenuListMaps()

    End Sub

    ''' <summary>
    ''' Opens the map list only when an index exists. If App.gIndexedMaps is Nothing, the user is
    ''' told no map is indexed and nothing opens.
    ''' </summary>
    Friend Sub MenuListMaps()

        ' visualizza la form delle mappe
        Try

            ' cursore di attesa
            Cursor = Cursors.WaitCursor

            ' se non ci sono mappe
            If IsNothing(App.gIndexedMaps) Then

                ' cursore normale
                Cursor = Cursors.Default

                ' messaggio
                MessageBox.Show(My.Resources.Messages.NoMapIndexed, Text, MessageBoxButtons.OK, MessageBoxIcon.Asterisk)

                ' esce
                Exit Sub

            End If

            ' visualizza la form
            Dim frm As New frmMdiMapsList
            ' mGeoCoordRad is left as Nothing here, whereas MenuListMapsByPosition passes the
            ' chosen coordinate.
            frm.mGeoCoordRad = Nothing
            FunctionsFrm.VisualizzaForm(frm, DockPanel1, DockState.Float, Me, True)

        Catch ex As Exception

            App.FatalError(New WinForm.ErrorMessage(ex))
            End

        Finally

            Cursor = Cursors.Default

        End Try

    End Sub

    Private Sub mnuListMapsByPosition_Click(sender As Object, e As EventArgs) Handles mnuListMapsByPosition.Click

        MenuListMapsByPosition()

    End Sub

    ''' <summary>
    ''' Asks for a coordinate, then opens the map list with that position. Without an index it stops
    ''' with the same message as MenuListMaps.
    ''' </summary>
    Friend Sub MenuListMapsByPosition()

        ' legge la form delle coordinate
        Try

            ' cursore di attesa
            Cursor = Cursors.WaitCursor

            ' se non ci sono mappe
            If IsNothing(App.gIndexedMaps) Then

                ' cursore normale
                Cursor = Cursors.Default

                ' messaggio
                MessageBox.Show(My.Resources.Messages.NoMapIndexed, Text, MessageBoxButtons.OK, MessageBoxIcon.Asterisk)

                ' esce
                Exit Sub

            End If

            ' visualizza la form
            Dim frm As New frmSelectCoord
            frm.mDatumRif = App.gStdDatum
            frm.mDatumMet = App.gDefDatum
            frm.mProjectionMet = App.gDefProjection
            ' Double.MinValue marks "no coordinate". Both values are preset so the code below can
            ' tell whether the dialog filled them in.
            frm.mLongitudeRad = Double.MinValue
            frm.mLatitudeRad = Double.MinValue
            frm.ShowDialog()
            ' The map list opens only when both longitude and latitude differ from the marker
            ' value, so leaving either unset opens nothing.
            If Not frm.mLongitudeRad = Double.MinValue And Not frm.mLatitudeRad = Double.MinValue Then

                Dim frmList As New frmMdiMapsList
                frmList.mGeoCoordRad = New GeoCoordRad(frm.mLongitudeRad, frm.mLatitudeRad, 0.0)
                FunctionsFrm.VisualizzaForm(frmList, DockPanel1, DockState.Float, Me, True)

            End If

        Catch ex As Exception

            App.FatalError(New WinForm.ErrorMessage(ex))
            End

        Finally

            Cursor = Cursors.Default

        End Try

    End Sub

    ''' <summary>
    ''' Delegates to MenuGpxsIndex, following the same click-to-Friend-method pattern as the other
    ''' menus.
    ''' </summary>
    Private Sub mnuGpxsIndex_Click(sender As Object, e As EventArgs) Handles mnuGpxsIndex.Click

        MenuGpxsIndex()

    End Sub

End Class
