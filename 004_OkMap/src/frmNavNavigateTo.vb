' Displays live guidance for the active navigation target held in App.gNavigationObj, across four
' tabs: a single waypoint, a route, a track and an anchor alarm. RefreshData is the central
' refresh step. It blocks re-entry, selects the tab for the active target and copies the shared
' option flags into the checkboxes. It then calls the four per-tab refresh methods, each of which
' builds its strings first and writes only the label texts that changed. Selection buttons open
' list dialogs and store the chosen GPX object in App.gNavigationObj, and the checkbox handlers
' write their state back to that same object. Leaving a tab by hand while navigation is active
' asks whether to stop navigation, and any unexpected exception is reported through App.FatalError
' before End stops the application.
Imports Cartography
Imports WeifenLuo.WinFormsUI.Docking
Imports System.ComponentModel

Friend Class frmNavNavigateTo
    Inherits DockContent

    Const cWaitRefreshNum As Integer = 20
    ''' <summary>
    ''' Passed as the second argument of ResizeFormResolution in the constructor.
    ''' </summary>
    Const cWaitRefreshTime As Integer = 100

    ''' <summary>
    ''' Target datum and projection for coordinate display; this form never assigns them, it only
    ''' passes them to every GetCoordString call and on to the waypoint list dialog.
    ''' </summary>
    Friend mDatumMet As Cartography.XsdDatums.datumType
    Friend mProjectionMet As Cartography.XsdMap.projectionType
    ''' <summary>
    ''' True while RefreshData switches tabs itself, so the Deselecting handler lets that change
    ''' through without asking; False afterwards, so a tab change by the user during navigation
    ''' prompts to stop it. It starts True, so no prompt can appear before the first RefreshData
    ''' that finds a target active.
    ''' </summary>
    Private mAutoChangeTab As Boolean = True
    ''' <summary>
    ''' Re-entry guard for RefreshData, also read by WaitDrawing to block closing; it is cleared in
    ''' RefreshData's Finally, so an exception or an early exit inside the Try cannot leave it stuck
    ''' at True.
    ''' </summary>
    Private mRefreshActive As Boolean = False

#Region "Windows Code"

    ''' <summary>
    ''' Resolution scaling and theme are applied after InitializeComponent so that the designer
    ''' controls they adjust already exist.
    ''' </summary>
    Public Sub New()

        ' Cet appel est requis par le Concepteur Windows Form.
        InitializeComponent()

        ' Ajoutez une initialisation quelconque après l'appel InitializeComponent()
        Call WinForm.FunctionsResolution.ResizeFormResolution(Me, cWaitRefreshTime)
        Call WinForm.FunctionsTheme.LoadTheme(Me, App.gPreferences.general.theme)
    End Sub

#End Region

#Region "Form"

    ''' <summary>
    ''' Restores the saved layout, sets the anchor radius unit from the preferences, then runs a
    ''' first refresh; RefreshDataAnc later replaces that unit text with App.gShortDistanceNick on
    ''' each refresh.
    ''' </summary>
    Private Sub frmNavNavigationTo_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            'Charge layout
            Call FunctionsFrm.LoadLayout(Me, "")
            'Valeur par défaut
            lblAncRadiusUnit.Text = App.gPreferences.shortDistance.unit
            'Actualisation des données
            Call RefreshData()
        Catch ex As Exception
            ' Every handler in this form follows this pattern: any unexpected exception is
            ' reported as fatal and End then terminates the whole application.
            Call App.FatalError(New WinForm.ErrorMessage(ex))
            End
        End Try
    End Sub

    ''' <summary>
    ''' Refuses to close while a refresh is running, as reported by WaitDrawing, and saves the
    ''' layout only when the close goes ahead.
    ''' </summary>
    Private Sub frmNavNavigationTo_Closing(ByVal sender As Object, ByVal e As CancelEventArgs) Handles MyBase.Closing
        Try
            'Si processus ouvert
            If WaitDrawing() Then
                e.Cancel = True
            Else
                'Sauvegarde layout
                Call FunctionsFrm.SaveLayout(Me, "")
            End If
        Catch ex As Exception
            Call App.FatalError(New WinForm.ErrorMessage(ex))
            End
        End Try
    End Sub

    ''' <summary>
    ''' Handles both GotFocus and Enter, so the data is refreshed each time the panel is focused or
    ''' entered; the mRefreshActive guard turns a second call during a running refresh into a no-op.
    ''' </summary>
    Private Sub frmNavNavigationTo_GotFocus_Enter(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.GotFocus, MyBase.Enter
        Try
            'Actualisation des données
            Call RefreshData()
        Catch ex As Exception
            Call App.FatalError(New WinForm.ErrorMessage(ex))
            End
        End Try
    End Sub

    ''' <summary>
    ''' Friend so other code can push an update. Returns at once if a refresh is already running or
    ''' the form is hidden. The checkbox assignments below raise their CheckedChanged handlers,
    ''' which write the same values back to App.gNavigationObj.
    ''' </summary>
    Friend Sub RefreshData()
        'Si rafraichissement déja en cours, on quitte
        If mRefreshActive Then Exit Sub
        Try
            'Si Fenêtre ouverte uniquement
            If Not Visible Then Exit Sub
            'On passe l'activité de rafraichissement
            mRefreshActive = True
            'Choix de l'onglet actif en fonction de la navigation en cours -----------------------------------------------
            If Not IsNothing(App.gNavigationObj.navWaypoint) _
                Or Not IsNothing(App.gNavigationObj.navRoute) _
                Or Not IsNothing(App.gNavigationObj.navTrack) _
                Or Not IsNothing(App.gNavigationObj.navAnchor) Then
                'Navigation activée
                cmdNavStop.Enabled = True
                'On désactive la réinitialisation auto
                mAutoChangeTab = True
                ' Priority when several targets are set: waypoint, then route, then track, then
                ' anchor. mAutoChangeTab is True around these calls so the Deselecting handler
                ' does not ask to stop navigation.
                If Not IsNothing(App.gNavigationObj.navWaypoint) Then
                    Call TabControl1.SelectTab(towaypoint.Name)
                ElseIf Not IsNothing(App.gNavigationObj.navRoute) Then
                    Call TabControl1.SelectTab(alongroute.Name)
                ElseIf Not IsNothing(App.gNavigationObj.navTrack) Then
                    Call TabControl1.SelectTab(alongtrack.Name)
                ElseIf Not IsNothing(App.gNavigationObj.navAnchor) Then
                    Call TabControl1.SelectTab(anchoralarm.Name)
                End If
                'On réactive la réinitialisation auto
                mAutoChangeTab = False
            Else
                'Navigation désactivée
                cmdNavStop.Enabled = False
            End If
            'Affichage des control standards --------------------------------------------------------------
            chkWptSoundOn.Checked = App.gNavigationObj.navWaypointSoundOn
            ' The directions are mirrored into the checkboxes before RefreshDataRte and
            ' RefreshDataTrk run, because those methods read chkRteReverse and chkTrkReverse, not
            ' App.gNavigationObj.
            chkRteReverse.Checked = App.gNavigationObj.navRouteReverse
            chkRteSoundOn.Checked = App.gNavigationObj.navRouteWaypointSoundOn
            chkTrkReverse.Checked = App.gNavigationObj.navTrackReverse
            chkAncSoundOn.Checked = App.gNavigationObj.navAnchorSoundOn
            ' The anchor radius is shown as stored in the preferences, without scaling or
            ' rounding; its unit label is set separately.
            lblAncRadius.Text = App.gPreferences.navigation.anchorDistance.ToString
            'Rafraichi les onglets
            Call RefreshDataWpt()
            ' Along with the waypoint tab above, the route, track and anchor tabs are all
            ' refreshed whichever tab is visible, and each one blanks its labels when its target
            ' is not set.
            Call RefreshDataRte()
            Call RefreshDataTrk()
            Call RefreshDataAnc()
        Catch ex As ObjectDisposedException
            'Le formulaire a été fermé
        Catch ex As Exception
            Call App.FatalError(New WinForm.ErrorMessage(ex))
            End
        Finally
            'Fin du rafraichissement
            mRefreshActive = False
        End Try
    End Sub

    ''' <summary>
    ''' Reports whether RefreshData is running; its only caller is the Closing handler.
    ''' </summary>
    Private Function WaitDrawing() As Boolean
        Try
            'Renvoi si traitement en cours
            Return mRefreshActive
        Catch ex As Exception
            Call App.FatalError(New WinForm.ErrorMessage(ex))
            End
        End Try
    End Function

#End Region

#Region "RefreshData"

    ''' <summary>
    ''' Fills the waypoint tab. All six strings start empty and stay empty unless the target
    ''' waypoint is found in a loaded GPX file. Bearing and distance also need a GPS fix, and the
    ''' times further need a speed above zero. Layout is suspended inside the Try and resumed in
    ''' Finally, so the two calls always pair.
    ''' </summary>
    Private Sub RefreshDataWpt()
        Try
            'Lock le formulaire
            Call SuspendLayout()
            'Calcul des valeurs------------------------------------------
            Dim txtNavWaypoint As String = ""
            Dim txtNavWaypointCoord As String = ""
            Dim txtNavWaypointBearing As String = ""
            Dim txtNavWaypointDistance As String = ""
            Dim txtNavWaypointEte As String = ""
            Dim txtNavWaypointEta As String = ""
            'Si un waypoint en navigation
            If Not IsNothing(App.gNavigationObj.navWaypoint) Then
                'Récupération des données du waypoint
                Dim wptIndex As Integer = -1
                ' Looks for the target in each loaded file with IndexOf and stops at the first
                ' file that holds it. If no file holds it, or no file is loaded, wptIndex stays -1
                ' and the whole tab is left blank.
                For i As Integer = 0 To App.gGpxs.gpxFileCollection.Count - 1
                    wptIndex = App.gGpxs.gpxFileCollection.Item(i).gpxs.wptCollection.IndexOf(App.gNavigationObj.navWaypoint)
                    If wptIndex <> -1 Then
                        Exit For
                    End If
                Next
                ' The header is the name, then the comment and the description, each on its own
                ' line and only when non-empty; the route and track headers are built the same
                ' way.
                If wptIndex <> -1 Then
                    'Affichage des données ------------------------------------------------------------------------------------------
                    txtNavWaypoint = App.gNavigationObj.navWaypoint.name & IIf(App.gNavigationObj.navWaypoint.cmt <> "", vbCrLf & App.gNavigationObj.navWaypoint.cmt, "") & IIf(App.gNavigationObj.navWaypoint.desc <> "", vbCrLf & App.gNavigationObj.navWaypoint.desc, "")
                    'Affichage des coordonnées
                    txtNavWaypointCoord = FunctionsCoord.GetCoordString(App.gPreferences.general.viewDegree, App.gNavigationObj.navWaypoint.lon, App.gNavigationObj.navWaypoint.lat, App.gGpxDatum, mDatumMet, mProjectionMet, App.gPreferences.general.viewDecimalDeg, App.gPreferences.general.viewDecimalMin, App.gPreferences.general.viewDecimalSec, App.gPreferences.general.viewDecimalRad, App.gPreferences.general.viewDecimalMet, vbCrLf)
                    'Si GPS activé
                    If Not IsNothing(App.gNavigation.coordinate) Then
                        '--> Distance et Cap
                        'Conversion des coordonnées 
                        Dim navLocationConv As FunctionsCoord.GeoCoordRad = Cartography.Functions.ConvDatum(App.gNavigation.coordinate, App.gNmeDatum, App.gGpxDatum)
                        ' The GPS fix has just been converted from the NMEA datum to the GPX datum
                        ' so both points share one datum for azimuth and distance; the waypoint's
                        ' degrees become radians with height 0.
                        Dim navTarget As New FunctionsCoord.GeoCoordRad(Cartography.Functions.DegToRad(App.gNavigationObj.navWaypoint.lon), Cartography.Functions.DegToRad(App.gNavigationObj.navWaypoint.lat), 0)
                        'Calcul de l'azimuth
                        Dim dAzimuth As Double = Cartography.Functions.ComputeAzimuth(navLocationConv, navTarget, App.gGpxDatum)
                        ' The azimuth is divided by App.gCourseScale and rounded to the preferred
                        ' decimals with Math.Round's default banker's rounding, so 12.5 with 0
                        ' decimals shows 12 and 13.5 shows 14; App.gCourseNick is appended as the
                        ' unit.
                        txtNavWaypointBearing = Math.Round(dAzimuth / App.gCourseScale, App.gPreferences.course.decimal).ToString & " " & App.gCourseNick
                        'Calcul de la distance
                        Dim dDistance As Double = Cartography.Functions.OrthodromicDistance(navLocationConv, navTarget, App.gGpxDatum)
                        ' The distance takes the same scale, round and suffix steps with the
                        ' distance preferences, while the unscaled dDistance is kept for the time
                        ' estimates.
                        txtNavWaypointDistance = Math.Round(dDistance / App.gDistanceScale, App.gPreferences.distance.decimal).ToString & " " & App.gDistanceNick
                        '--> Calcul des deux ETE/ETA
                        If App.gNavigation.speed > 0 Then
                            'Calcul de la l'eta et de l'ete
                            Dim eTripHour As Double = dDistance / (App.gNavigation.speed * 1000)
                            ' Distance divided by speed gives hours, so both must use the same
                            ' length unit: metres, and km/h times 1000. Example: 15000 at 6 km/h is 2.5 h, which is 9000
                            ' s shown as 02:30:00, and the ETA is now plus 2.5 h. This runs only
                            ' when speed is above 0; otherwise ETE and ETA stay blank.
                            txtNavWaypointEte = TimeSpan.FromSeconds(CInt(eTripHour * 3600)).ToString()
                            ' CInt rounds the ETE to whole seconds, and TimeSpan.ToString adds a
                            ' day count past 24 hours, so 30 h shows as 1.06:00:00. The ETA adds
                            ' the same hours to the local clock and formats it as the culture's
                            ' general date with long time.
                            txtNavWaypointEta = Format(DateAndTime.Now.AddHours(eTripHour), "G")
                        End If
                    End If
                End If
            End If
            '--> RefreshData (le text de chaque control)
            If lblWptNav.Text <> txtNavWaypoint Then lblWptNav.Text = txtNavWaypoint
            ' Each label is written only when its text differs, which avoids a repaint of
            ' unchanged labels on every refresh.
            If lblWptNavCoordinates.Text <> txtNavWaypointCoord Then lblWptNavCoordinates.Text = txtNavWaypointCoord
            If lblWptNavBearing.Text <> txtNavWaypointBearing Then lblWptNavBearing.Text = txtNavWaypointBearing
            If lblWptNavDistance.Text <> txtNavWaypointDistance Then lblWptNavDistance.Text = txtNavWaypointDistance
            If lblWptNavEte.Text <> txtNavWaypointEte Then lblWptNavEte.Text = txtNavWaypointEte
            If lblWptNavEta.Text <> txtNavWaypointEta Then lblWptNavEta.Text = txtNavWaypointEta
            ' The tooltip names the GPX datum in which the coordinates above are expressed.
            Call ToolTip1.SetToolTip(lblWptNavCoordinates, App.gGpxDatum.name)
        Catch ex As ObjectDisposedException
            'Le formulaire a été fermé
        Catch ex As Exception
            Call App.FatalError(New WinForm.ErrorMessage(ex))
            End
        Finally
            'Unlock le formulaire
            Call ResumeLayout()
        End Try
    End Sub

    ''' <summary>
    ''' Fills the route tab with the current route point (name, coordinates, bearing, distance,
    ''' times) and the remainder of the route (total distance and times). While navRouteWpt is -1,
    ''' which cmdRteSel_Click sets for a newly chosen route, only the route header is shown;
    ''' everything else also needs a GPS fix.
    ''' </summary>
    Private Sub RefreshDataRte()
        Try
            'Lock le formulaire
            Call SuspendLayout()
            'Calcul des valeurs----------------------------------------------------------------
            Dim txtNavRte As String = ""
            Dim txtNavWpt As String = ""
            Dim txtNavWptCoord As String = ""
            Dim txtNavWptBearing As String = ""
            Dim txtNavWptDistance As String = ""
            Dim txtNavWptEte As String = ""
            Dim txtNavWptEta As String = ""
            Dim txtNavDistance As String = ""
            Dim txtNavEte As String = ""
            Dim txtNavEta As String = ""
            'Si une route en navigation
            If Not IsNothing(App.gNavigationObj.navRoute) Then
                'Affichage des données -----------------------------------------------------------
                txtNavRte = App.gNavigationObj.navRoute.name & IIf(App.gNavigationObj.navRoute.cmt <> "", vbCrLf & App.gNavigationObj.navRoute.cmt, "") & IIf(App.gNavigationObj.navRoute.desc <> "", vbCrLf & App.gNavigationObj.navRoute.desc, "")
                'Si waypoint en navigation
                If App.gNavigationObj.navRouteWpt <> -1 Then
                    'Si GPS activé
                    If Not IsNothing(App.gNavigation.coordinate) Then
                        Dim navLocationConv As FunctionsCoord.GeoCoordRad = Cartography.Functions.ConvDatum(App.gNavigation.coordinate, App.gNmeDatum, App.gGpxDatum)
                        ' navRouteWpt indexes rteptCollection directly, so while it is not -1 it
                        ' has to lie between 0 and Count - 1.
                        Dim wpt As XsdGpx.wptType = App.gNavigationObj.navRoute.rteptCollection.Item(App.gNavigationObj.navRouteWpt)
                        'Coordonnées
                        txtNavWpt = wpt.name & IIf(wpt.cmt <> "", vbCrLf & wpt.cmt, "") & IIf(wpt.desc <> "", vbCrLf & wpt.desc, "")
                        txtNavWptCoord = FunctionsCoord.GetCoordString(App.gPreferences.general.viewDegree, wpt.lon, wpt.lat, App.gGpxDatum, mDatumMet, mProjectionMet, App.gPreferences.general.viewDecimalDeg, App.gPreferences.general.viewDecimalMin, App.gPreferences.general.viewDecimalSec, App.gPreferences.general.viewDecimalRad, App.gPreferences.general.viewDecimalMet, vbCrLf)
                        Dim rtept As New FunctionsCoord.GeoCoordRad(Cartography.Functions.DegToRad(wpt.lon), Cartography.Functions.DegToRad(wpt.lat), 0)
                        'Waypoint
                        '--> Cap
                        Dim dBearing As Double = Cartography.Functions.ComputeAzimuth(navLocationConv, rtept, App.gGpxDatum)
                        txtNavWptBearing = Math.Round(dBearing / App.gCourseScale, App.gPreferences.course.decimal).ToString & " " & App.gCourseNick
                        '--> Distance 
                        Dim dWptDistance As Double = Cartography.Functions.OrthodromicDistance(navLocationConv, rtept, App.gGpxDatum)
                        txtNavWptDistance = Math.Round(dWptDistance / App.gDistanceScale, App.gPreferences.distance.decimal).ToString & " " & App.gDistanceNick
                        'Route
                        Dim dNavDistance As Double = dWptDistance
                        '--> Si le sens de navigation est normal
                        If chkRteReverse.Checked = False Then
                            'Calcul de la distance de la route en navigation
                            For i As Integer = App.gNavigationObj.navRouteWpt + 1 To App.gNavigationObj.navRoute.rteptCollection.Count - 1
                                ' The remaining distance is the leg to the current point plus
                                ' every leg after it. Going forward with 5 points and current
                                ' index 2, this loop adds legs 2-3 and 3-4; when the current point
                                ' is the last one the loop is empty and the total equals the point
                                ' distance.
                                Dim rteAPrevPnt As New FunctionsCoord.GeoCoordRad(Cartography.Functions.DegToRad(App.gNavigationObj.navRoute.rteptCollection.Item(i - 1).lon), Cartography.Functions.DegToRad(App.gNavigationObj.navRoute.rteptCollection.Item(i - 1).lat), 0)
                                Dim rteAPnt As New FunctionsCoord.GeoCoordRad(Cartography.Functions.DegToRad(App.gNavigationObj.navRoute.rteptCollection.Item(i).lon), Cartography.Functions.DegToRad(App.gNavigationObj.navRoute.rteptCollection.Item(i).lat), 0)
                                dNavDistance += Cartography.Functions.OrthodromicDistance(rteAPrevPnt, rteAPnt, App.gGpxDatum)
                            Next
                        Else
                            'Calcul de la distance de la route en navigation
                            For i As Integer = App.gNavigationObj.navRouteWpt - 1 To 0 Step -1
                                ' The reverse direction walks toward index 0: with current index 2
                                ' it adds legs 1-2 and 0-1, and at index 0 it adds nothing.
                                Dim rteAPnt As New FunctionsCoord.GeoCoordRad(Cartography.Functions.DegToRad(App.gNavigationObj.navRoute.rteptCollection.Item(i).lon), Cartography.Functions.DegToRad(App.gNavigationObj.navRoute.rteptCollection.Item(i).lat), 0)
                                Dim rteAPrevPnt As New FunctionsCoord.GeoCoordRad(Cartography.Functions.DegToRad(App.gNavigationObj.navRoute.rteptCollection.Item(i + 1).lon), Cartography.Functions.DegToRad(App.gNavigationObj.navRoute.rteptCollection.Item(i + 1).lat), 0)
                                dNavDistance += Cartography.Functions.OrthodromicDistance(rteAPnt, rteAPrevPnt, App.gGpxDatum)
                            Next
                        End If
                        ' The total uses the same scale, rounding and unit as the point distance.
                        txtNavDistance = Math.Round(dNavDistance / App.gDistanceScale, App.gPreferences.distance.decimal).ToString & " " & App.gDistanceNick
                        '--> Calcul des deux ETE/ETA
                        If App.gNavigation.speed > 0 Then
                            'Calcul de la l'eta et de l'ete
                            Dim eTripHour As Double
                            ' The point and whole-route times use the waypoint tab's formula,
                            ' first with the point distance and then with the total, reusing one
                            ' eTripHour variable.
                            eTripHour = dWptDistance / (App.gNavigation.speed * 1000)
                            txtNavWptEte = TimeSpan.FromSeconds(CInt(eTripHour * 3600)).ToString()
                            txtNavWptEta = Format(DateAndTime.Now.AddHours(eTripHour), "G")
                            eTripHour = dNavDistance / (App.gNavigation.speed * 1000)
                            txtNavEte = TimeSpan.FromSeconds(CInt(eTripHour * 3600)).ToString()
                            txtNavEta = Format(DateAndTime.Now.AddHours(eTripHour), "G")
                        End If
                    End If
                End If
            End If
            '--> RefreshData (le text de chaque control)
            If lblRteNav.Text <> txtNavRte Then lblRteNav.Text = txtNavRte
            If lblRteWptNav.Text <> txtNavWpt Then lblRteWptNav.Text = txtNavWpt
            If lblRteWptNavCoordinates.Text <> txtNavWptCoord Then lblRteWptNavCoordinates.Text = txtNavWptCoord
            If lblRteWptNavBearing.Text <> txtNavWptBearing Then lblRteWptNavBearing.Text = txtNavWptBearing
            If lblRteWptNavDistance.Text <> txtNavWptDistance Then lblRteWptNavDistance.Text = txtNavWptDistance
            If lblRteWptNavEte.Text <> txtNavWptEte Then lblRteWptNavEte.Text = txtNavWptEte
            If lblRteWptNavEta.Text <> txtNavWptEta Then lblRteWptNavEta.Text = txtNavWptEta
            If lblRteNavDistance.Text <> txtNavDistance Then lblRteNavDistance.Text = txtNavDistance
            If lblRteNavEte.Text <> txtNavEte Then lblRteNavEte.Text = txtNavEte
            If lblRteNavEta.Text <> txtNavEta Then lblRteNavEta.Text = txtNavEta
            Call ToolTip1.SetToolTip(lblRteWptNavCoordinates, App.gGpxDatum.name)
        Catch ex As ObjectDisposedException
            'Le formulaire a été fermé
        Catch ex As Exception
            Call App.FatalError(New WinForm.ErrorMessage(ex))
            End
        Finally
            'Unlock le formulaire
            Call ResumeLayout()
        End Try
    End Sub

    ''' <summary>
    ''' Fills the track tab like the route tab, but the current position is a segment index plus a
    ''' point index within that segment. Both must differ from -1 for more than the header to show,
    ''' and cmdTrkSel_Click resets both to -1.
    ''' </summary>
    Private Sub RefreshDataTrk()
        Try
            'Lock le formulaire
            Call SuspendLayout()
            'Calcul des valeurs----------------------------------------------------------------
            Dim txtNavTrk As String = ""
            Dim txtNavTrkSegPnt As String = ""
            Dim txtNavTrkPntCoord As String = ""
            Dim txtNavTrkPntBearing As String = ""
            Dim txtNavTrkPntDistance As String = ""
            Dim txtNavTrkPntEte As String = ""
            Dim txtNavTrkPntEta As String = ""
            Dim txtNavTrkDistance As String = ""
            Dim txtNavTrkEte As String = ""
            Dim txtNavTrkEta As String = ""
            'Si une trace en navigation
            If Not IsNothing(App.gNavigationObj.navTrack) Then
                'Affichage des données -----------------------------------------------------------
                txtNavTrk = App.gNavigationObj.navTrack.name & IIf(App.gNavigationObj.navTrack.cmt <> "", vbCrLf & App.gNavigationObj.navTrack.cmt, "") & IIf(App.gNavigationObj.navTrack.desc <> "", vbCrLf & App.gNavigationObj.navTrack.desc, "")
                'Si segment et point en navigation
                If Not (App.gNavigationObj.navTrackSeg = -1 Or App.gNavigationObj.navTrackPnt = -1) Then
                    'Si GPS activé
                    If Not IsNothing(App.gNavigation.coordinate) Then
                        Dim navLocationConv As FunctionsCoord.GeoCoordRad = Cartography.Functions.ConvDatum(App.gNavigation.coordinate, App.gNmeDatum, App.gGpxDatum)
                        ' Both indexes select the point directly, so each must be in range for its
                        ' collection. The line below shows them one-based, so segment 0, point 4
                        ' reads 1 / 5.
                        Dim wpt As XsdGpx.wptType = App.gNavigationObj.navTrack.trksegCollection.Item(App.gNavigationObj.navTrackSeg).trkptCollection.Item(App.gNavigationObj.navTrackPnt)
                        'Coordonnées
                        txtNavTrkSegPnt = (App.gNavigationObj.navTrackSeg + 1).ToString & " / " & (App.gNavigationObj.navTrackPnt + 1).ToString
                        txtNavTrkPntCoord = FunctionsCoord.GetCoordString(App.gPreferences.general.viewDegree, wpt.lon, wpt.lat, App.gGpxDatum, mDatumMet, mProjectionMet, App.gPreferences.general.viewDecimalDeg, App.gPreferences.general.viewDecimalMin, App.gPreferences.general.viewDecimalSec, App.gPreferences.general.viewDecimalRad, App.gPreferences.general.viewDecimalMet, vbCrLf)
                        Dim rtept As New FunctionsCoord.GeoCoordRad(Cartography.Functions.DegToRad(wpt.lon), Cartography.Functions.DegToRad(wpt.lat), 0)
                        'Point
                        '--> Cap
                        Dim dBearing As Double = Cartography.Functions.ComputeAzimuth(navLocationConv, rtept, App.gGpxDatum)
                        txtNavTrkPntBearing = Math.Round(dBearing / App.gCourseScale, App.gPreferences.course.decimal).ToString & " " & App.gCourseNick
                        '--> Distance 
                        Dim dWptDistance As Double = Cartography.Functions.OrthodromicDistance(navLocationConv, rtept, App.gGpxDatum)
                        txtNavTrkPntDistance = Math.Round(dWptDistance / App.gDistanceScale, App.gPreferences.distance.decimal).ToString & " " & App.gDistanceNick
                        'Trace
                        Dim dNavDistance As Double = dWptDistance
                        '--> Si le sens de navigation est normal
                        If chkTrkReverse.Checked = False Then
                            'Calcul de la distance de la trace en navigation
                            For i As Integer = App.gNavigationObj.navTrackSeg To App.gNavigationObj.navTrack.trksegCollection.Count - 1
                                ' Forward sum: in the current segment legs start after the current
                                ' point, and in later segments from the first leg (j - 1 to j,
                                ' with j from 1). Legs are added only within a segment, so the gap
                                ' between one segment's last point and the next segment's first
                                ' point is not counted. Example: current segment 0 with 4 points
                                ' and current point 1 gives legs 1-2 and 2-3, then a 3-point
                                ' segment 1 adds legs 0-1 and 1-2.
                                Dim jStart As Integer = If(i = App.gNavigationObj.navTrackSeg, App.gNavigationObj.navTrackPnt + 1, 1)
                                For j As Integer = jStart To App.gNavigationObj.navTrack.trksegCollection.Item(i).trkptCollection.Count - 1
                                    Dim trkAPrevPnt As New FunctionsCoord.GeoCoordRad(Cartography.Functions.DegToRad(App.gNavigationObj.navTrack.trksegCollection.Item(i).trkptCollection.Item(j - 1).lon), Cartography.Functions.DegToRad(App.gNavigationObj.navTrack.trksegCollection.Item(i).trkptCollection.Item(j - 1).lat), 0)
                                    Dim trkAPnt As New FunctionsCoord.GeoCoordRad(Cartography.Functions.DegToRad(App.gNavigationObj.navTrack.trksegCollection.Item(i).trkptCollection.Item(j).lon), Cartography.Functions.DegToRad(App.gNavigationObj.navTrack.trksegCollection.Item(i).trkptCollection.Item(j).lat), 0)
                                    dNavDistance += Cartography.Functions.OrthodromicDistance(trkAPrevPnt, trkAPnt, App.gGpxDatum)
                                Next
                            Next
                        Else
                            'Calcul de la distance de la trace en navigation
                            For i As Integer = App.gNavigationObj.navTrackSeg To 0 Step -1
                                ' Reverse sum: the current segment runs from the leg that ends at
                                ' the current point down to index 0, and earlier segments from
                                ' their last leg (Count - 2 to Count - 1) downward. With current
                                ' point 0, or a segment of fewer than two points, the start is
                                ' below 0 and the inner loop does nothing.
                                Dim jStart As Integer = If(i = App.gNavigationObj.navTrackSeg, App.gNavigationObj.navTrackPnt - 1, App.gNavigationObj.navTrack.trksegCollection.Item(i).trkptCollection.Count - 2)
                                For j As Integer = jStart To 0 Step -1
                                    Dim trkAPnt As New FunctionsCoord.GeoCoordRad(Cartography.Functions.DegToRad(App.gNavigationObj.navTrack.trksegCollection.Item(i).trkptCollection.Item(j).lon), Cartography.Functions.DegToRad(App.gNavigationObj.navTrack.trksegCollection.Item(i).trkptCollection.Item(j).lat), 0)
                                    Dim trkAPrevPnt As New FunctionsCoord.GeoCoordRad(Cartography.Functions.DegToRad(App.gNavigationObj.navTrack.trksegCollection.Item(i).trkptCollection.Item(j + 1).lon), Cartography.Functions.DegToRad(App.gNavigationObj.navTrack.trksegCollection.Item(i).trkptCollection.Item(j + 1).lat), 0)
                                    dNavDistance += Cartography.Functions.OrthodromicDistance(trkAPnt, trkAPrevPnt, App.gGpxDatum)
                                Next
                            Next
                        End If
                        txtNavTrkDistance = Math.Round(dNavDistance / App.gDistanceScale, App.gPreferences.distance.decimal).ToString & " " & App.gDistanceNick
                        '--> Calcul des deux ETE/ETA
                        If App.gNavigation.speed > 0 Then
                            'Calcul de la l'eta et de l'ete
                            Dim eTripHour As Double
                            ' The point and remaining-track times repeat the route tab's two
                            ' calculations.
                            eTripHour = dWptDistance / (App.gNavigation.speed * 1000)
                            txtNavTrkPntEte = TimeSpan.FromSeconds(CInt(eTripHour * 3600)).ToString()
                            txtNavTrkPntEta = Format(DateAndTime.Now.AddHours(eTripHour), "G")
                            eTripHour = dNavDistance / (App.gNavigation.speed * 1000)
                            txtNavTrkEte = TimeSpan.FromSeconds(CInt(eTripHour * 3600)).ToString()
                            txtNavTrkEta = Format(DateAndTime.Now.AddHours(eTripHour), "G")
                        End If
                    End If
                End If
            End If
            '--> RefreshData (le text de chaque control)
            If lblTrkNav.Text <> txtNavTrk Then lblTrkNav.Text = txtNavTrk
            If lblTrkNavSegPnt.Text <> txtNavTrkSegPnt Then lblTrkNavSegPnt.Text = txtNavTrkSegPnt
            If lblTrkPntNavCoordinates.Text <> txtNavTrkPntCoord Then lblTrkPntNavCoordinates.Text = txtNavTrkPntCoord
            If lblTrkPntNavBearing.Text <> txtNavTrkPntBearing Then lblTrkPntNavBearing.Text = txtNavTrkPntBearing
            If lblTrkPntNavDistance.Text <> txtNavTrkPntDistance Then lblTrkPntNavDistance.Text = txtNavTrkPntDistance
            If lblTrkPntNavEte.Text <> txtNavTrkPntEte Then lblTrkPntNavEte.Text = txtNavTrkPntEte
            If lblTrkPntNavEta.Text <> txtNavTrkPntEta Then lblTrkPntNavEta.Text = txtNavTrkPntEta
            If lblTrkNavDistance.Text <> txtNavTrkDistance Then lblTrkNavDistance.Text = txtNavTrkDistance
            If lblTrkNavEte.Text <> txtNavTrkEte Then lblTrkNavEte.Text = txtNavTrkEte
            If lblTrkNavEta.Text <> txtNavTrkEta Then lblTrkNavEta.Text = txtNavTrkEta
            Call ToolTip1.SetToolTip(lblTrkPntNavCoordinates, App.gGpxDatum.name)
        Catch ex As ObjectDisposedException
            'Le formulaire a été fermé
        Catch ex As Exception
            Call App.FatalError(New WinForm.ErrorMessage(ex))
            End
        Finally
            'Unlock le formulaire
            Call ResumeLayout()
        End Try
    End Sub

    ''' <summary>
    ''' Shows bearing and distance from the current GPS fix to the stored anchor position. Both come
    ''' from App.gNavigation.coordinate, so they already share the NMEA datum, and App.gNmeDatum is
    ''' passed without conversion. Without an anchor or without a fix, both labels are cleared.
    ''' </summary>
    Private Sub RefreshDataAnc()
        Try
            'Lock le formulaire
            Call SuspendLayout()
            ' Resets the unit on each refresh, replacing the preference unit written at load.
            lblAncRadiusUnit.Text = App.gShortDistanceNick
            'Calcul des valeurs----------------------------------------------------------------
            Dim txtAncCap As String = ""
            Dim txtAncDistance As String = ""

            If Not IsNothing(App.gNavigationObj.navAnchor) AndAlso Not IsNothing(App.gNavigation.coordinate) Then
                'Si une ancre est triggée
                '--> Distance et cap ----------------------------------------
                '--> Cap
                Dim dBearing As Double = Cartography.Functions.ComputeAzimuth(App.gNavigation.coordinate, App.gNavigationObj.navAnchor, App.gNmeDatum)
                txtAncCap = Math.Round(dBearing / App.gCourseScale, App.gPreferences.course.decimal).ToString & " " & App.gCourseNick
                '--> Distance
                Dim dDistance As Double = Cartography.Functions.OrthodromicDistance(App.gNavigation.coordinate, App.gNavigationObj.navAnchor, App.gNmeDatum)
                ' Uses App.gShortDistanceScale and the shortDistance decimals, unlike the other
                ' tabs, which use the main distance settings.
                txtAncDistance = Math.Round(dDistance / App.gShortDistanceScale, App.gPreferences.shortDistance.decimal).ToString & " " & App.gShortDistanceNick
            End If
            If lblAncNavBearing.Text <> txtAncCap Then lblAncNavBearing.Text = txtAncCap
            If lblAncNavDistance.Text <> txtAncDistance Then lblAncNavDistance.Text = txtAncDistance
            ' lblAncNavCoordinates is not filled here; only cmdAncReset_Click writes it, so it
            ' keeps the value from the last reset.
            Call ToolTip1.SetToolTip(lblAncNavCoordinates, App.gNmeDatum.name)
        Catch ex As ObjectDisposedException
            'Le formulaire a été fermé
        Catch ex As Exception
            Call App.FatalError(New WinForm.ErrorMessage(ex))
            End
        Finally
            'Unlock le formulaire
            Call ResumeLayout()
        End Try
    End Sub

    ''' <summary>
    ''' Handles Deselecting, so it runs when the current tab is about to be left. Tab switches made
    ''' by RefreshData pass straight through while mAutoChangeTab is True. A manual switch during
    ''' active navigation asks to stop it: Yes stops navigation, refreshes and lets the switch
    ''' happen, and No cancels the switch. With no target active, the switch always proceeds.
    ''' </summary>
    Private Sub TabControl1_Selecting(sender As Object, e As TabControlCancelEventArgs) Handles TabControl1.Deselecting
        Try
            'Si retour auto
            If mAutoChangeTab = True Then Exit Sub
            '--> Si saisie manuelle
            'Si navigation en cours
            If Not IsNothing(App.gNavigationObj.navWaypoint) _
                Or Not IsNothing(App.gNavigationObj.navRoute) _
                Or Not IsNothing(App.gNavigationObj.navTrack) _
                Or Not IsNothing(App.gNavigationObj.navAnchor) Then
                'On demande confirmation de l'arret de la navigation en cours
                If MessageBox.Show(My.Resources.Messages.StopNavigation, Me.Text, MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = Windows.Forms.DialogResult.Yes Then
                    ' RefreshData then redraws the tabs and cmdNavStop from the state that
                    ' App.StopNavigation leaves.
                    Call App.StopNavigation()
                    Call RefreshData()
                Else
                    e.Cancel = True
                End If
            End If
        Catch ex As Exception
            Call App.FatalError(New WinForm.ErrorMessage(ex))
            End
        End Try
    End Sub

    ''' <summary>
    ''' Asks for confirmation, with No as the default button, before stopping. RefreshData enables
    ''' this button only while some target is set.
    ''' </summary>
    Private Sub cmdNavStop_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmdNavStop.Click
        Try
            If MessageBox.Show(My.Resources.Messages.StopNavigation, Me.Text, MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = Windows.Forms.DialogResult.Yes Then
                'Stop navigation
                Call App.StopNavigation()
                'Rafraichi la form
                Call RefreshData()
            End If
        Catch ex As Exception
            Call App.FatalError(New WinForm.ErrorMessage(ex))
            End
        End Try
    End Sub

#End Region

#Region "Waypoint"

    ''' <summary>
    ''' Refuses to open the picker when no GPX file is loaded. The list dialog runs in choose mode
    ''' with this form's datum and projection, and mIndexFil of -1 means nothing was chosen. This
    ''' handler sets the waypoint target without clearing any route, track or anchor target;
    ''' RefreshData's priority order then shows the waypoint tab.
    ''' </summary>
    Private Sub cmdWptSel_Click(sender As Object, e As EventArgs) Handles cmdWptSel.Click
        Try
            If IsNothing(App.gGpxs.gpxFileCollection) OrElse App.gGpxs.gpxFileCollection.Count = 0 Then
                MessageBox.Show(My.Resources.Messages.NoWaypoints, Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Information)
                Exit Sub
            End If
            ' Affichage de la Form de selection 
            Dim frmTemp As New frmListWaypoints()
            frmTemp.mChoose = True
            frmTemp.mDatumMet = mDatumMet
            frmTemp.mProjectionMet = mProjectionMet
            frmTemp.mGpxs = App.gGpxs
            Call frmTemp.ShowDialog()
            'Si aucune sélection
            If frmTemp.mIndexFil = -1 Then Exit Sub
            '--> Nouvelle navigation sur le waypoint sélectionné
            App.gNavigationObj.navWaypoint = App.gGpxs.gpxFileCollection.Item(frmTemp.mIndexFil).gpxs.wptCollection.Item(frmTemp.mIndexWpt)
            'Rafraichi 
            Call RefreshData()
        Catch ex As Exception
            Call App.FatalError(New WinForm.ErrorMessage(ex))
            End
        End Try
    End Sub

    ''' <summary>
    ''' Each checkbox handler copies its state straight into App.gNavigationObj, and RefreshData
    ''' copies the same fields back into the checkboxes, so the two stay in step in both directions.
    ''' </summary>
    Private Sub chkWptSoundOn_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles chkWptSoundOn.CheckedChanged
        Try
            App.gNavigationObj.navWaypointSoundOn = chkWptSoundOn.Checked
        Catch ex As Exception
            Call App.FatalError(New WinForm.ErrorMessage(ex))
            End
        End Try
    End Sub

#End Region

#Region "Along route"

    ''' <summary>
    ''' Uses the same guard and dialog pattern as the waypoint picker, without the datum settings.
    ''' navRouteWpt is reset to -1, so the route tab shows only its header until a point index is
    ''' assigned.
    ''' </summary>
    Private Sub cmdRteSel_Click(sender As Object, e As EventArgs) Handles cmdRteSel.Click
        Try
            If IsNothing(App.gGpxs.gpxFileCollection) OrElse App.gGpxs.gpxFileCollection.Count = 0 Then
                MessageBox.Show(My.Resources.Messages.NoRoutes, Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Information)
                Exit Sub
            End If
            ' Affichage de la Form de selection 
            Dim frmTemp As New frmListRoutes()
            frmTemp.mChoose = True
            frmTemp.mGpxs = App.gGpxs
            Call frmTemp.ShowDialog()
            'Si aucune sélection
            If frmTemp.mIndexFil = -1 Then Exit Sub
            '--> Nouvelle navigation sur la route sélectionnée
            App.gNavigationObj.navRoute = App.gGpxs.gpxFileCollection.Item(frmTemp.mIndexFil).gpxs.rteCollection.Item(frmTemp.mIndexRte)
            App.gNavigationObj.navRouteWpt = -1
            'Rafraichi 
            Call RefreshData()
        Catch ex As Exception
            Call App.FatalError(New WinForm.ErrorMessage(ex))
            End
        End Try
    End Sub

    ''' <summary>
    ''' RefreshDataRte reads chkRteReverse to decide which way to sum the remaining legs, so a
    ''' change here shows in the totals at the next RefreshData, which this handler does not call.
    ''' </summary>
    Private Sub chkRteReverse_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles chkRteReverse.CheckedChanged
        Try
            App.gNavigationObj.navRouteReverse = chkRteReverse.Checked
        Catch ex As Exception
            Call App.FatalError(New WinForm.ErrorMessage(ex))
            End
        End Try
    End Sub

    Private Sub chkRteSoundOn_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles chkRteSoundOn.CheckedChanged
        Try
            App.gNavigationObj.navRouteWaypointSoundOn = chkRteSoundOn.Checked
        Catch ex As Exception
            Call App.FatalError(New WinForm.ErrorMessage(ex))
            End
        End Try
    End Sub

#End Region

#Region "Along track"

    ''' <summary>
    ''' Track picker. Both the segment and point indexes are reset to -1, so the track tab shows
    ''' only its header until both are set.
    ''' </summary>
    Private Sub cmdTrkSel_Click(sender As Object, e As EventArgs) Handles cmdTrkSel.Click
        Try
            If IsNothing(App.gGpxs.gpxFileCollection) OrElse App.gGpxs.gpxFileCollection.Count = 0 Then
                MessageBox.Show(My.Resources.Messages.NoTracks, Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Information)
                Exit Sub
            End If
            ' Affichage de la Form de selection 
            Dim frmTemp As New frmListTracks()
            frmTemp.mChoose = True
            frmTemp.mGpxs = App.gGpxs
            Call frmTemp.ShowDialog()
            'Si aucune sélection
            If frmTemp.mIndexFil = -1 Then Exit Sub
            '--> Nouvelle navigation sur le track sélectionné
            App.gNavigationObj.navTrack = App.gGpxs.gpxFileCollection.Item(frmTemp.mIndexFil).gpxs.trkCollection.Item(frmTemp.mIndexTrk)
            App.gNavigationObj.navTrackSeg = -1
            App.gNavigationObj.navTrackPnt = -1
            'Rafraichi 
            Call RefreshData()
        Catch ex As Exception
            Call App.FatalError(New WinForm.ErrorMessage(ex))
            End
        End Try
    End Sub

    ''' <summary>
    ''' As with the route, the new direction affects the remaining-distance sum only at the next
    ''' RefreshData.
    ''' </summary>
    Private Sub chkTrkReverse_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles chkTrkReverse.CheckedChanged
        Try
            App.gNavigationObj.navTrackReverse = chkTrkReverse.Checked
        Catch ex As Exception
            Call App.FatalError(New WinForm.ErrorMessage(ex))
            End
        End Try
    End Sub

#End Region

#Region "Anchor alarm"

    ''' <summary>
    ''' Turns the anchor sound off and stores the current GPS fix as the anchor position. With no
    ''' fix the anchor becomes Nothing and the coordinate label stays empty. The stored position is
    ''' in radians in the NMEA datum, hence RadToDeg and App.gNmeDatum for display. chkAncSoundOn
    ''' keeps its old state until the next RefreshData copies navAnchorSoundOn into it.
    ''' </summary>
    Private Sub cmdAncReset_Click(sender As Object, e As EventArgs) Handles cmdAncReset.Click
        Try
            App.gNavigationObj.navAnchorSoundOn = False
            lblAncNavCoordinates.Text = ""
            'Enregistre les coordonnées en mémoire
            App.gNavigationObj.navAnchor = App.gNavigation.coordinate
            'Affiche la valeur
            If Not (IsNothing(App.gNavigationObj.navAnchor)) Then
                lblAncNavCoordinates.Text = FunctionsCoord.GetCoordString(App.gPreferences.general.viewDegree, Cartography.Functions.RadToDeg(App.gNavigationObj.navAnchor.Longitude), Cartography.Functions.RadToDeg(App.gNavigationObj.navAnchor.Latitude), App.gNmeDatum, mDatumMet, mProjectionMet, App.gPreferences.general.viewDecimalDeg, App.gPreferences.general.viewDecimalMin, App.gPreferences.general.viewDecimalSec, App.gPreferences.general.viewDecimalRad, App.gPreferences.general.viewDecimalMet, vbCrLf)
            End If
        Catch ex As Exception
            Call App.FatalError(New WinForm.ErrorMessage(ex))
            End
        End Try
    End Sub

    ''' <summary>
    ''' Also set from navAnchorSoundOn by RefreshData, so a change made to that field outside this
    ''' form reaches the checkbox on the next refresh.
    ''' </summary>
    Private Sub chkAncSoundOn_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles chkAncSoundOn.CheckedChanged
        Try
            App.gNavigationObj.navAnchorSoundOn = chkAncSoundOn.Checked
        Catch ex As Exception
            Call App.FatalError(New WinForm.ErrorMessage(ex))
            End
        End Try
    End Sub

#End Region

End Class
