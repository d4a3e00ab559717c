' Shows a dialog that computes an astronomical almanac for one observer position and one instant,
' then prints it as text that can be copied to the clipboard. The caller may preset datum,
' projection, observer and date/time in the Friend fields before the form is shown; the Load
' handler copies them into the date picker and the coordinate control and, when a position is
' available, runs the calculation at once. The calculate handler reads the position, looks up
' terrain elevation, builds an Astronomy Engine observer and UTC time, and computes sun and moon
' rise/set, sky positions, moon phase and the next quarters. The helper functions turn raw results
' into daylight hours and localized phase names.
Imports Cartography.FunctionsCoord
Imports Cartography.Functions
Imports Cartography.FunctionsEle
Imports CosineKitty
Imports WinForm
Imports System.ComponentModel

''' <summary>
''' Finestra di dialogo dell'almanacco astronomico
''' </summary>
''' <remarks></remarks>
Public Class frmMapAlmanac
    '--------------------------------------------------------------------------------
    ' Variabili di ingresso
    '--------------------------------------------------------------------------------   
    ''' <summary>
    '''  Datum legato al coordinata
    ''' </summary>
    Friend mDatumMet As Cartography.XsdDatums.datumType
    ''' <summary>
    '''  Proiezione legata al coordinata
    ''' </summary>
    Friend mProjectionMet As Cartography.XsdMap.projectionType
    ''' <summary>
    ''' Coordinate dell'osservatore
    ''' </summary>
    Friend mCoordObserver As Cartography.FunctionsCoord.GeoCoordRad = Nothing
    ''' <summary>
    ''' Data e ora
    ''' </summary>
    Friend mDateTime As DateTime = Now

    '''<summary>
    ''' Inizializza il form
    ''' </summary>
    Public Sub New()
        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        FunctionsResolution.ResizeFormResolution(Me, 100)
        ' Theme and resolution scaling are applied in the constructor, before Load, so every
        ' designer control is already restyled when the saved layout and values are applied.
        FunctionsTheme.LoadTheme(Me, App.gPreferences.general.theme)
    End Sub

    ''' <summary>
    ''' Imposta la form
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub frmMapAlmanac_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Any exception during setup is reported and the application is stopped, so the form never
        ' opens half-initialized.
        Try
            'Carica il layout della maschera
            FunctionsFrm.LoadLayout(Me, "")

            '---------------------------------------------------------------------------------------------
            ' Variabile per il colore di sfondo
            '---------------------------------------------------------------------------------------------
            dtpDateTime.Theme = App.gPreferences.general.theme

            '---------------------------------------------------------------------------------------------
            ' Recupera ora
            '---------------------------------------------------------------------------------------------
            dtpDateTime.Format = WinForm.DateTimePickerPlus.DateTimePickerPlusFormat.WithMiliSeconds
            ' mDateTime defaults to Now when the field is declared, so the picker shows the
            ' current time unless the caller assigned another value before showing the form.
            If Not IsNothing(mDateTime) Then dtpDateTime.Value = mDateTime

            '-----------------------------------------------------------------------------------------------
            ' Carica le informazioni sul tema
            '-----------------------------------------------------------------------------------------------
            dtpDateTime.Theme = App.gPreferences.general.theme

            '---------------------------------------------------------------------------------------------
            ' Coordinate del controllo
            '---------------------------------------------------------------------------------------------
            cntCoordinate.TabSelected = App.gPreferences.general.defBoxCoordTab
            ' The default hemisphere letters let the control interpret coordinates typed without
            ' an explicit north/south or east/west sign.
            cntCoordinate.DefNorthSouth = App.gPreferences.general.defNorthSouth
            cntCoordinate.DefEastWest = App.gPreferences.general.defEastWest
            ' The control is left editable so the user can change the observer position and
            ' recalculate.
            cntCoordinate.OnlyRead = False
            cntCoordinate.Theme = App.gPreferences.general.theme
            cntCoordinate.DatumRif = App.gStdDatum
            ' DatumMet and ProjectionMet are the same values later passed to GetCoordString, so
            ' the input control and the printed coordinate use the same metric system.
            cntCoordinate.DatumMet = mDatumMet
            cntCoordinate.ProjectionMet = mProjectionMet
            cntCoordinate.MetricAdvise = My.Resources.Messages.MetricCoordNotAvailable

            '-------------------------------------------------------------------------------------
            ' Numero di decimali
            '-------------------------------------------------------------------------------------
            cntCoordinate.DecimalDeg = App.gPreferences.general.viewDecimalDeg
            ' Decimal counts come from the same preferences used when the result text formats the
            ' coordinate, keeping input and output precision alike.
            cntCoordinate.DecimalMin = App.gPreferences.general.viewDecimalMin
            cntCoordinate.DecimalSec = App.gPreferences.general.viewDecimalSec
            cntCoordinate.DecimalMet = App.gPreferences.general.viewDecimalMet
            cntCoordinate.DecimalRad = App.gPreferences.general.viewDecimalRad

            '-------------------------------------------------------------------------------------
            ' Parametri proxy di connessione
            '-------------------------------------------------------------------------------------
            cntCoordinate.ProxyHost = App.gPreferences.proxy.host
            ' The proxy settings are passed to the control together, so any network lookup it
            ' performs uses the user's configured proxy.
            cntCoordinate.ProxyPort = App.gPreferences.proxy.port
            cntCoordinate.ProxyUserName = App.gPreferences.proxy.userName
            cntCoordinate.ProxyPassword = App.gPreferences.proxy.password

            '-------------------------------------------------------------------------------------
            ' Standard del datum
            '-------------------------------------------------------------------------------------
            cntCoordinate.DatumStd = App.gStdDatum

            '----------------------------------------------------
            ' Evento apertura ContextMenuStrip
            '-----------------------------------------------------
            AddHandler cntCoordinate.ContextMenuStripOpening, AddressOf cntCoordinate_ContextMenuStripOpening

            '----------------------------------------------------
            ' Evento click voce dal menu
            '-----------------------------------------------------
            AddHandler cntCoordinate.ContextMenuStripItemClicked, AddressOf cntCoordinate_ContextMenuStripItemClicked

            ' A position set by the caller takes priority over the saved home position; if neither
            ' is available the control stays empty and no automatic calculation runs.
            If Not IsNothing(mCoordObserver) Then
                'Coordinate geografiche
                cntCoordinate.LatitudeRad = mCoordObserver.Latitude
                ' The control stores coordinates in radians, which matches the radian values kept
                ' in mCoordObserver, so no conversion is needed here.
                cntCoordinate.LongitudeRad = mCoordObserver.Longitude

                'Esegue automaticamente le conversioni di coordinate
                cntCoordinate.PerformConversions(3)
            ElseIf App.gPreferences.general.phomeLatSpecified And App.gPreferences.general.phomeLonSpecified Then
                'Coordinate geografiche
                cntCoordinate.LatitudeRad = DegToRad(App.gPreferences.general.homeLat)
                ' Home latitude and longitude are saved in degrees, so they are converted to
                ' radians before being given to the control.
                cntCoordinate.LongitudeRad = DegToRad(App.gPreferences.general.homeLon)

                'Esegue automaticamente le conversioni di coordinate
                cntCoordinate.PerformConversions(3)
            End If

            '----------------------------------------------------------------
            ' Se la coordinata è definita, ne calcola tutte le conversioni
            '----------------------------------------------------------------
            If cntCoordinate.LongitudeRad <> Double.MinValue And cntCoordinate.LatitudeRad <> Double.MinValue Then
                'Conversione delle coordinate
                cmdCalculate_Click(cmdCalculate, New EventArgs)
            End If
        Catch ex As Exception
            ' The End statement terminates the whole process right after the error is reported.
            App.FatalError(New ErrorMessage(ex))
            End
        End Try
    End Sub

    ''' <summary>
    ''' Chiude la form
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub frmMapAlmanac_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles Me.Closing
        ' Saving under the same empty key used by LoadLayout in the Load handler lets the next
        ' opening restore this size and position.
        Try
            'Salva il layout della maschera
            FunctionsFrm.SaveLayout(Me, "")
        Catch ex As Exception
            App.FatalError(New ErrorMessage(ex))
            End
        End Try
    End Sub


    ''' <summary>
    ''' Calcola i dati astronomici
    ''' </summary>
    ''' <remarks></remarks>

    Private Sub cmdCalculate_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCalculate.Click
        ' Validation, then the undefined-coordinate check, then the computations, then the text
        ' output; each early Exit Sub leaves the previous result in txtInfo untouched.
        Try
            '------------------------------------------------
            ' Controllo correttezza campi
            '------------------------------------------------
            If Not cntCoordinate.ValidateFields(cntCoordinate.TabSelected) Then
                ' Focus goes back to the coordinate control so the user can correct the invalid
                ' field at once.
                cntCoordinate.Focus()
                Exit Sub
            End If

            '---------------------------------------------------------------------------------------------------------
            ' Controlla se la coordinata è definita
            '---------------------------------------------------------------------------------------------------------
            If cntCoordinate.LongitudeRad = Double.MinValue Or cntCoordinate.LatitudeRad = Double.MinValue Then
                ' Double.MinValue is the value the control reports for a coordinate that has not
                ' been entered.
                cntCoordinate.Focus()
                MessageBox.Show(My.Resources.Messages.InvalidCoord, Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
                Exit Sub
            End If


            ' Calcola l'elevazione
            Dim elevation As Short = GetElevation(New GeoCoordRad(cntCoordinate.LongitudeRad, cntCoordinate.LatitudeRad, 0),
                                                  App.gDirDem, App.gDemManager, App.gPreferences.demAv.priority, App.gPreferences.demAv.interpolation)

            ' The Astronomy Engine observer takes latitude and longitude in degrees, while the
            ' control keeps radians.
            Dim lat As Double = RadToDeg(cntCoordinate.LatitudeRad) 'Latitudine locale'
            Dim lon As Double = RadToDeg(cntCoordinate.LongitudeRad) 'Longitudine locale'
            ' Short.MinValue is the value GetElevation returns when no elevation is found; the
            ' observer is then placed at 0, which is also the altitude printed in that case.
            Dim obsElevation As Integer = If(elevation = Short.MinValue, 0, elevation) 'Evitiamo MinValue se il DEM non è disponibile

            ' Istanziamo direttamente le coordinate con l'osservatore
            Dim obsLocation As Observer = New Observer(lat, lon, obsElevation)

            ' The picker value is taken as local time and converted to UTC, because AstroTime is
            ' built from a UTC instant.
            Dim dateTimeLocal As DateTime = dtpDateTime.Value
            Dim utcDateTime As DateTime = dateTimeLocal.ToUniversalTime 'Ora UTC
            ' All sun and moon calculations below share this single instant, so every result
            ' refers to the same moment.
            Dim time As New AstroTime(utcDateTime) 'Convertiamo nel formato personalizzato per l'osservatore

            '------------------------------------------------------------------------
            ' DATI PER SOLE
            '------------------------------------------------------------------------
            ' Calcolo alba/tramonto SOLARI
            Dim sunRise As AstroTime = Nothing, sunSet As AstroTime = Nothing
            ' Each search looks ahead at most one day from the chosen instant; when it fails, the
            ' value stays Nothing and the matching line is simply left out of the output.
            Try
                sunRise = Astronomy.SearchRiseSet(Body.Sun, obsLocation, Direction.Rise, time, 1, 0)
                sunSet = Astronomy.SearchRiseSet(Body.Sun, obsLocation, Direction.Set, time, 1, 0)
            Catch ex As Exception
                ' Gestione giorni/notti polari (sole sempre sopra/sotto l'orizzonte)
            End Try

            ' Ore di luce
            Dim hoursSunlight As Double? = Nothing
            ' hours and minutes stay Nothing unless both rise and set were found, and they are
            ' printed only when hoursSunlight has a value.
            Dim hours As Integer? = Nothing
            Dim minutes As Integer? = Nothing
            If Not IsNothing(sunRise) AndAlso Not IsNothing(sunSet) Then
                ' Because both searches start at the chosen instant, the next sunset can come
                ' before the next sunrise; CalcolaOreLuce corrects that case.
                hoursSunlight = CalcolaOreLuce(sunRise.ToUtcDateTime, sunSet.ToUtcDateTime)
                If hoursSunlight.HasValue Then
                    ' Whole hours and whole minutes are truncated, not rounded: 13.5 h gives 13
                    ' and 30, and 13.999 h gives 13 and 59.
                    hours = Math.Floor(hoursSunlight.Value)
                    minutes = Math.Floor((hoursSunlight.Value - hours.Value) * 60)
                End If
            End If

            ' Calcolo posizione SOLE
            Dim sun As Equatorial
            Dim horizonSun As Topocentric
            Try
                ' The equatorial coordinates are of date and corrected for aberration, and Horizon
                ' turns them into altitude and azimuth with normal atmospheric refraction.
                sun = Astronomy.Equator(Body.Sun, time, obsLocation, EquatorEpoch.OfDate, Aberration.Corrected)
                horizonSun = Astronomy.Horizon(time, obsLocation, sun.ra, sun.dec, Refraction.Normal)
            Catch ex As Exception
            End Try


            '---------------------------------------------------------------------------------------------
            ' DATI PER LUNA
            '---------------------------------------------------------------------------------------------
            ' Calcolo alba/tramonto LUNARI
            '---------------------------------------------------------------------------------------------
            Dim moonRise As AstroTime = Nothing
            ' The moon search follows the same one-day window and the same silent failure handling
            ' as the sun search above.
            Dim moonSet As AstroTime = Nothing
            Try
                moonRise = Astronomy.SearchRiseSet(Body.Moon, obsLocation, Direction.Rise, time, 1, 0)
                moonSet = Astronomy.SearchRiseSet(Body.Moon, obsLocation, Direction.Set, time, 1, 0)
            Catch ex As Exception

            End Try

            '---------------------------------------------------------------------------------------------
            ' Calcolo posizione LUNA
            '---------------------------------------------------------------------------------------------
            Dim moon As Equatorial
            Dim horizonMoon As Topocentric
            Try
                ' Passing the observer to Equator gives topocentric coordinates, which matters
                ' more for the moon than for the sun because of its closeness to Earth.
                moon = Astronomy.Equator(Body.Moon, time, obsLocation, EquatorEpoch.OfDate, Aberration.Corrected)
                horizonMoon = Astronomy.Horizon(time, obsLocation, moon.ra, moon.dec, Refraction.Normal)
            Catch ex As Exception
            End Try

            Dim phaseAngle As Double
            Dim illumination As Double
            Try
                ' MoonPhase returns the ecliptic longitude difference between moon and sun in
                ' degrees, from 0 at new moon through 180 at full moon.
                phaseAngle = Astronomy.MoonPhase(time)
                If Not IsNothing(phaseAngle) Then
                    ' Illuminated fraction from the phase angle: 0° gives 0, 90° gives (1 − 0) / 2
                    ' = 0.5, and 180° gives (1 + 1) / 2 = 1.
                    illumination = (1 - Math.Cos(DegToRad(phaseAngle))) / 2
                End If
            Catch ex As Exception

            End Try


            ' Take is evaluated lazily, so the quarters are actually searched inside the For Each
            ' below, where a failure reaches the outer Catch; four results cover one of each
            ' quarter kind.
            Dim quarters = Astronomy.MoonQuartersAfter(time).Take(4)

            '------------------------------------------------------------------------
            ' Mostra risultati
            '------------------------------------------------------------------------
            txtInfo.Clear()
            ' The report is built by appending to txtInfo.Text in a fixed order: position, sun,
            ' moon, phase, upcoming quarters.
            txtInfo.Text &= $"==================== {My.Resources.Messages.AlmanacPosition} ====================" & vbCrLf & vbCrLf

            ' posizione osservatore
            Dim coordSrg As String = Cartography.FunctionsCoord.GetCoordString(App.gPreferences.general.viewDegree, RadToDeg(cntCoordinate.LongitudeRad), RadToDeg(cntCoordinate.LatitudeRad), App.gGpxDatum, mDatumMet, mProjectionMet,
                                                               App.gPreferences.general.viewDecimalDeg,
                                                               App.gPreferences.general.viewDecimalMin,
                                                               App.gPreferences.general.viewDecimalSec,
                                                               App.gPreferences.general.viewDecimalRad,
                                                               App.gPreferences.general.viewDecimalMet, "  ")

            ' GetCoordString formats the observer position in the user's preferred degree style
            ' and decimals, separated by two spaces.
            txtInfo.Text &= $"{My.Resources.Messages.AlmanacCoordinates}: {coordSrg}" & vbCrLf

            ' The printed altitude is the DEM value when one exists, otherwise 0 plus a notice,
            ' matching the elevation given to the observer.
            If elevation <> Short.MinValue Then
                txtInfo.Text &= $"{My.Resources.Messages.AlmanacAltitude}" & $": {elevation}" & vbCrLf
            Else
                txtInfo.Text &= $"{My.Resources.Messages.AlmanacAltitude}: 0 {My.Resources.Messages.AlmanacDemNotFound}" & vbCrLf
            End If

            ' Data/Ora
            txtInfo.Text &= $"{My.Resources.Messages.AlmanacUtcDateTime}" & $": {utcDateTime:u}" & vbCrLf

            ' A blank line separates each section of the report.
            txtInfo.Text &= vbCrLf

            ' Risultati _SOLE
            txtInfo.Text &= $"==================== {My.Resources.Messages.AlmanacSun} ====================" & vbCrLf & vbCrLf

            ' Alba/Tramonto
            If Not IsNothing(sunRise) Then txtInfo.Text &= $"{My.Resources.Messages.AlmanacSunrise}" & $": {sunRise.ToUtcDateTime.ToLocalTime.ToString("g")}" & vbCrLf
            ' Rise and set times are converted from UTC back to local time and printed in the
            ' short "g" date/time pattern of the current culture.
            If Not IsNothing(sunSet) Then txtInfo.Text &= $"{My.Resources.Messages.AlmanacSunset}" & $": {sunSet.ToUtcDateTime.ToLocalTime.ToString("g")}" & vbCrLf
            ' Hours and minutes are joined by a colon as plain integers, so 13.5 hours prints as
            ' 13:30.
            If hoursSunlight.HasValue Then txtInfo.Text &= $"{My.Resources.Messages.AlmanacHoursSunlight}: {hours.ToString}" & ":" & $"{minutes.ToString}" & vbCrLf

            txtInfo.Text &= vbCrLf

            ' Posizione
            If Not IsNothing(sun) Then txtInfo.Text &= $"{My.Resources.Messages.AlmanacSunAltitude}" & $": {horizonSun.altitude:F2}°" & vbCrLf
            ' Sun altitude and azimuth come from the horizon conversion above and are printed in
            ' degrees with two decimals.
            If Not IsNothing(horizonSun) Then txtInfo.Text &= $"{My.Resources.Messages.AlmanacSunAzimuth}" & $": {horizonSun.azimuth:F2}°" & vbCrLf
            ' A blank line closes the sun position section before the moon section begins.
            txtInfo.Text &= vbCrLf

            ' Risultati _LUNA
            txtInfo.Text &= $"==================== {My.Resources.Messages.AlmanacMoon} ====================" & vbCrLf & vbCrLf

            ' Alba/Tramonto
            If Not IsNothing(moonRise) Then txtInfo.Text &= $"{My.Resources.Messages.AlmanacMoonrise}" & $": {moonRise.ToUtcDateTime.ToLocalTime.ToString("g")}" & vbCrLf
            ' The moonset line is written only when the one-day search found one, just like the
            ' moonrise line.
            If Not IsNothing(moonSet) Then txtInfo.Text &= $"{My.Resources.Messages.AlmanacMoonset}" & $": {moonSet.ToUtcDateTime.ToLocalTime.ToString("g")}" & vbCrLf
            ' A blank line separates the moon rise/set times from the moon position lines.
            txtInfo.Text &= vbCrLf

            ' Posizione
            If Not IsNothing(moon) Then txtInfo.Text &= $"{My.Resources.Messages.AlmanacMoonAltitude}" & $": {horizonMoon.altitude:F2}°" & vbCrLf
            ' Moon altitude and azimuth use the same two-decimal degree format as the sun.
            If Not IsNothing(horizonMoon) Then txtInfo.Text &= $"{My.Resources.Messages.AlmanacMoonAzimuth}" & $": {horizonMoon.azimuth:F2}°" & vbCrLf
            ' A blank line closes the moon position section before the phase lines.
            txtInfo.Text &= vbCrLf

            ' Fase lunare
            If Not IsNothing(phaseAngle) Then
                ' The phase name, the raw angle with one decimal and the illumination as a
                ' percentage all come from the same phaseAngle.
                txtInfo.Text &= $"{My.Resources.Messages.AlmanacMoonPhase}" & $": {GetMoonPhaseName(phaseAngle)}" & vbCrLf
                txtInfo.Text &= $"{My.Resources.Messages.AlmanacMoonPhaseAngle}" & $": {phaseAngle:F1}°" & vbCrLf
                txtInfo.Text &= $"{My.Resources.Messages.AlmanacMoonIllumination}" & $": {illumination:P1}" & vbCrLf
            End If
            ' A blank line separates the current phase from the list of upcoming quarters.
            txtInfo.Text &= vbCrLf

            ' Fasi lunari principali
            For Each quarter In quarters
                ' Each quarter's kind is mapped to a localized name and its UTC time is shown as
                ' local time.
                txtInfo.Text &= $"{GetMoonQuarterName(quarter.quarter)}: {quarter.time.ToUtcDateTime.ToLocalTime.ToString("g")}" & vbCrLf
            Next
            ' A final blank line ends the report text that the clipboard button copies.
            txtInfo.Text &= vbCrLf
        Catch ex As Exception
            ' As in the other handlers, an unexpected failure is reported and the process ends.
            App.FatalError(New ErrorMessage(ex))
            End
        End Try
    End Sub




    ''' <summary>
    ''' Copia le informazioni negli appunti
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub cmdCopyToClipboard_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCopyToClipboard.Click
        ' The clipboard is cleared first, so after pressing the button with an empty report it
        ' holds nothing; the empty check is needed because Clipboard.SetText throws on an empty
        ' string.
        Try
            'Pulisce gli appunti
            Clipboard.Clear()

            'Sposta negli appunti
            If txtInfo.Text <> "" Then Clipboard.SetText(txtInfo.Text)
        Catch ex As Exception
            ' A clipboard failure is treated like any other unexpected error: reported, then the
            ' application ends.
            App.FatalError(New ErrorMessage(ex))
            End
        End Try
    End Sub

    ''' <summary>
    ''' Chiude la finestra
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub cmdClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdClose.Click
        ' Close raises the Closing event, whose handler saves the form layout.
        Try
            'Chiude la maschera
            Me.Close()
        Catch ex As Exception
            ' Failures while closing follow the same report-and-end rule as the other handlers.
            App.FatalError(New ErrorMessage(ex))
            End
        End Try
    End Sub

    ' Calcolo ore luce SOLARI
    Private Function CalcolaOreLuce(rise As DateTime?, [set] As DateTime?) As Double?
        ' If either time is missing, the result is Nothing and no daylight duration is printed.
        If rise.HasValue AndAlso [set].HasValue Then
            Dim sunLight As TimeSpan = [set].Value - rise.Value
            ' A negative span means the set came before the rise; adding one day turns, for
            ' example, set 19:30 minus next-day rise 06:00 (−10.5 h) into 13.5 h.
            If sunLight.TotalSeconds < 0 Then
                sunLight = sunLight.Add(TimeSpan.FromDays(1))
            End If
            Return sunLight.TotalHours
        Else
            Return Nothing
        End If
    End Function

    ' Funzione per determinare la fase lunare in base all'angolo di fase
    Private Function GetMoonPhaseName(phaseAngle As Double) As String
        ' Mod on a Double keeps the sign and the fractional part, so 370.0 becomes 10.0 while
        ' angles already in 0–360 pass through unchanged.
        Dim normalizedAngle As Double = phaseAngle Mod 360
        ' The circle is split into eight 45° sectors, each centred on 0°, 45°, 90° and so on; for
        ' example 100° is below 112.5 and gives first quarter.
        If normalizedAngle < 22.5 Then Return My.Resources.Messages.AlmanacNewMoon
        If normalizedAngle < 67.5 Then Return My.Resources.Messages.AlmanacWaxingCrescent
        If normalizedAngle < 112.5 Then Return My.Resources.Messages.AlmanacFirstQuarter
        If normalizedAngle < 157.5 Then Return My.Resources.Messages.AlmanacWaxingGibbous
        ' Angles from 157.5 up to 202.5, centred on 180°, are named full moon.
        If normalizedAngle < 202.5 Then Return My.Resources.Messages.AlmanacFullMoon
        If normalizedAngle < 247.5 Then Return My.Resources.Messages.AlmanacWaningGibbous
        ' Angles from 247.5 up to 292.5, centred on 270°, are named last quarter.
        If normalizedAngle < 292.5 Then Return My.Resources.Messages.AlmanacLastQuarter
        If normalizedAngle < 337.5 Then Return My.Resources.Messages.AlmanacWaningCrescent
        ' Angles of 337.5 and above wrap around to new moon, the same name as the sector just
        ' after 0°.
        Return My.Resources.Messages.AlmanacNewMoon
    End Function

    ' Funzione per tradurre i quarti lunari in nomi leggibili
    Private Function GetMoonQuarterName(quarter As Integer) As String
        ' The quarter numbers follow Astronomy Engine's order: 0 new moon, 1 first quarter, 2 full
        ' moon, 3 last quarter.
        Select Case quarter
            Case 0 : Return My.Resources.Messages.AlmanacNewMoon
            Case 1 : Return My.Resources.Messages.AlmanacFirstQuarter
            Case 2 : Return My.Resources.Messages.AlmanacFullMoon
            Case 3 : Return My.Resources.Messages.AlmanacLastQuarter
            ' Any other value falls back to the new moon name instead of raising an error.
            Case Else : Return My.Resources.Messages.AlmanacNewMoon
        End Select
    End Function

End Class
