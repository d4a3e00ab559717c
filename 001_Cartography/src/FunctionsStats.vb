Public Module FunctionsStats

    Public Function ToblerSpeed(activity As Activity, flatSpeedMS As Double, slope As Double) As Double
        'slope = Fall / Distance

        Dim speedMS As Double
        ' slope is signed rise over run, e.g. 0.1 for 10% uphill. Trekking peaks at slope -0.05, a
        ' gentle descent, where speed equals flatSpeedMS; on flat ground it is exp(-0.175), about
        ' 0.84 of it. Bike uses the absolute slope, so climbs and descents slow it alike: 10%
        ' gives exp(-0.33), about 0.72.
        Select Case activity
            Case Activity.Bike
                'Bike
                speedMS = flatSpeedMS * Math.Exp(-3.3 * Math.Abs(slope))
            Case Activity.Car
                'Car
                speedMS = flatSpeedMS
            Case Else
                'Trekking
                speedMS = flatSpeedMS * 3.6 * Math.Exp(-3.5 * Math.Abs(slope + 0.05)) / 3.6
        End Select

        ' The 100 m/h floor keeps speed positive, so travel times derived from it stay finite on
        ' very steep slopes.
        Dim minSpeed As Double = 100 / 3600 'Minimum speed 100m/h
        If speedMS < minSpeed Then
            speedMS = minSpeed
        End If

        Return speedMS

    End Function

    ''' <summary>
    ''' Returns 0 when the sun is below the horizon or when any terrain sample along the sun azimuth
    ''' rises above the sun ray. Otherwise it returns sin(altitude), halved in woodland.
    ''' </summary>
    Public Function CalcSunExposure(geoCoordRadWGS84 As GeoCoordRad, dataOra As Date, eleCurrM As Double, elePrecM As Double, distPrecM As Double, pathFileDem As String, demManager As GdalDemManager, demPriority As String, demInterpolation As String, demResM As Double, distMaxM As Double, woodlandPresence As Boolean) As Double
        'Return sun exposure rate between 0 and 1 (where 0 = not exposed, 1 = very exposed) 

        'Find sun position
        Dim sunPosition = CalcSunPosition(geoCoordRadWGS84, dataOra)

        'Set sun exposure to 0 (not exposed) if sun altitude is below earth
        If sunPosition.altitudineRad <= 0 Then Return 0

        'Convert angles from degree to radiants
        Dim sunAltitudeRad As Double = sunPosition.altitudineRad * Math.PI / 180
        ' CalcSunPosition returns both angles in degrees despite the Rad field names. So the
        ' horizon test above compares degrees, and both angles are converted here.
        Dim sunAzimuthRad As Double = sunPosition.azimuthRad * Math.PI / 180

        'Set constants
        Dim distAngularKmPerM As Double = 1.5678487711052188E-07 'Radians per metre

        'Iterate detection point from eye to maximum distance until sun is blocked by ahead terrain
        For distHorM As Double = demResM To distMaxM Step demResM

            'Calc horizontal and vertical distances SW and ST
            Dim stKmHor As Double = Math.Sin(sunAzimuthRad) * distHorM
            ' Azimuth runs clockwise from north, so sin gives the east offset and cos the north
            ' offset. The north offset becomes a latitude angle in radians directly.
            Dim stKmVer As Double = Math.Cos(sunAzimuthRad) * distHorM * distAngularKmPerM

            'Calc Latitude and Longitude increment
            Dim incKmLatForStKmVer As Double = stKmVer
            ' A radian of longitude spans less ground away from the equator, so the east offset is
            ' widened by 1/cos(latitude).
            Dim incKmLonForStKmHor As Double = stKmHor * distAngularKmPerM / Math.Cos(geoCoordRadWGS84.Latitude)

            'Calc geocoord of point st
            Dim geoCoordRadSt As New GeoCoordRad(geoCoordRadWGS84.Longitude + incKmLonForStKmHor,
                                                  geoCoordRadWGS84.Latitude + incKmLatForStKmVer,
                                                  0)

            'Find elevation for geocoord st
            Dim eleStM As Short = FunctionsEle.GetElevation(geoCoordRadSt, pathFileDem, demManager, demPriority, demInterpolation)
            ' &H8000S is Short.MinValue and is treated as no data. Such samples are skipped and
            ' can never block the sun.
            If eleStM <> &H8000S Then

                'Check if sun is blocked
                Dim alfaRad As Double = sunAltitudeRad
                ' Height of the sun ray at this distance. At 30° altitude (tan about 0.577) and
                ' 1000 m the ray is at eleCurrM + 577 m, and any higher terrain shades the point.
                Dim tanAlfaSt As Double = eleCurrM + Math.Tan(alfaRad) * distHorM
                If eleStM > tanAlfaSt Then
                    'Sun is blocked
                    Return 0
                End If

            End If

        Next

        'Calc sun exposure
        Dim sunExposure As Double = Math.Sin(sunAltitudeRad)

        'Cap sun exposure to 0, i.e. avoid negative values
        If sunExposure < 0 Then sunExposure = 0

        'Update sun exposure due to woodland presence:
        '   if woodland => sunExposure = sunExposure / 2, i.e. reduce exposure of 50%
        If woodlandPresence Then
            Dim dEle As Double = eleCurrM - elePrecM
            Dim dDist As Double = distPrecM
            If dDist = 0 Then dDist = 0.1 'Avoid divide by 0
            ' With dDist forced to 0.1, a zero distance gives a slope of ten times the elevation
            ' change.
            Dim slope As Double = Math.Abs(dEle / dDist)
            ' Halving applies only between 800 and 1800 m and below a slope of 0.466 from the
            ' previous point. Elsewhere exposure is left unchanged.
            If eleCurrM >= 800 AndAlso eleCurrM <= 1800 AndAlso slope < 0.466 Then
                'Woodland present => reduce exposure
                sunExposure = sunExposure * 0.5
            End If
        End If

        'Return sun exposure
        Return sunExposure

    End Function

    Public Enum Activity
        Trekking
        Bike
        Car
    End Enum

    ''' <summary>
    ''' Results are in degrees: altitude above the horizon, and azimuth clockwise from north, where
    ''' 180 is due south. dataOra.Hour feeds the hour angle directly, next to the longitude
    ''' correction, so it is read as UTC.
    ''' </summary>
    Public Function CalcSunPosition(geoCoordRadWGS84 As GeoCoordRad, dataOra As Date) As (altitudineRad As Double, azimuthRad As Double)
        'Calc sun altitude (in degrees) and azimuth (in degrees from 0 to 360 going east) on a given date and time at determined geo coord.
        'Calc done for standard time => note that method .ToOADate() retrieve the date as set-up according to your current system clock time zone

        'Initialize variables
        Dim latitudineRad As Double = geoCoordRadWGS84.Latitude
        Dim longitudineDeg As Double = geoCoordRadWGS84.Longitude * 180 / Math.PI

        'Calc Julian Day Number ( = days elapsed since 2000 January 1 12:00:00 UT)
        ' Using Julian Day Number as defined in Meeus's "Astronomical Algorithms".
        Dim numGiorniGiulianiDal2000 As Double = dataOra.ToOADate + 2415018.5 - 2451545.0

        'Calc numero ore UTC
        Dim oreTotali As Double = CDbl(dataOra.Hour) + dataOra.Minute / 60 + dataOra.Second / 3600

        'Calc mean anomaly of the Sun (gradi)
        Dim meanAnomaly As Double = 357.529 + 0.98560028 * numGiorniGiulianiDal2000
        ' VB Mod keeps the sign of the dividend, so dates before the epoch leave negative angles.
        ' The sines and cosines that use them are unaffected.
        meanAnomaly = meanAnomaly Mod 360

        'Calc mean longitude of the Sun (gradi)
        Dim meanLongitude As Double = 280.459 + 0.98564736 * numGiorniGiulianiDal2000
        meanLongitude = meanLongitude Mod 360

        'Calc ecliptic longitude of the sun (gradi)
        Dim eclipticLongitude As Double = meanLongitude + 1.915 * Math.Sin(meanAnomaly * Math.PI / 180) + 0.02 * Math.Sin(2 * meanAnomaly * Math.PI / 180)
        eclipticLongitude = eclipticLongitude Mod 360

        'Calc ecliptic obliquity
        Dim eclipticObliquity As Double = 23.439 - 0.00000036 * numGiorniGiulianiDal2000

        'Calc sun declination
        Dim sunDeclination As Double = Math.Asin(Math.Sin(eclipticObliquity * Math.PI / 180) * Math.Sin(eclipticLongitude * Math.PI / 180))

        'Calc sun right ascension
        Dim y As Double = Math.Tan(eclipticObliquity / 2 * Math.PI / 180)
        y = y * y
        Dim ascensioneRetta As Double = y * Math.Sin(2 * meanLongitude * Math.PI / 180) -
                                        2 * 0.0167 * Math.Sin(meanAnomaly * Math.PI / 180) +
                                        4 * 0.0167 * y * Math.Sin(meanAnomaly * Math.PI / 180) * Math.Cos(2 * meanLongitude * Math.PI / 180) -
                                        1 / 2 * y * y * Math.Sin(4 * meanLongitude * Math.PI / 180) -
                                        5 / 4 * 0.0167 * 0.0167 * Math.Sin(2 * meanAnomaly * Math.PI / 180)
        ' Result is in minutes of time, and each degree of longitude adds 4 minutes, e.g. 10° east
        ' adds 40. Dividing by 4 and subtracting 180 below makes 720 minutes an hour angle of 0,
        ' and 900 minutes one of 45°.
        ascensioneRetta = 4 * ascensioneRetta * 180 / Math.PI + 4 * longitudineDeg

        'Calc sun solar time
        Dim solarTime As Double = oreTotali * 60 + ascensioneRetta

        'Calc sun hour angle
        Dim sunHourAngle As Double = solarTime / 4 - 180
        sunHourAngle = ((sunHourAngle + 180) Mod 360 + 360) Mod 360 - 180

        'Convert times in radiant
        sunHourAngle = sunHourAngle * Math.PI / 180

        'Calc sun altitude in radiant
        Dim sunAltitudeRad As Double =
            Math.Asin(Math.Sin(latitudineRad) * Math.Sin(sunDeclination) +
                      Math.Cos(latitudineRad) * Math.Cos(sunDeclination) * Math.Cos(sunHourAngle))

        'Convert sun altitude in degrees
        Dim sunAltitudeDeg As Double = sunAltitudeRad * 180 / Math.PI

        'Calc sun azimuth in radiant  (angle between the north and the meridian containing the Sun – varies from 0° when the Sun is due north to 180° at noon, when the Sun is in the Equatorial Plane above the South Pole, to 360°)
        Dim cosAzimuth As Double = (Math.Sin(sunDeclination) - Math.Sin(latitudineRad) * Math.Sin(sunAltitudeRad)) / (Math.Cos(latitudineRad) * Math.Cos(sunAltitudeRad))
        ' Rounding can push the ratio just past ±1, where Acos would return NaN.
        cosAzimuth = Math.Max(-1, Math.Min(1, cosAzimuth))
        Dim sunAzimuthRad2 As Double = Math.Acos(cosAzimuth)
        ' A positive hour angle is afternoon, so the azimuth is mirrored past 180° to the west
        ' side.
        If sunHourAngle > 0 Then
            sunAzimuthRad2 = 2 * Math.PI - sunAzimuthRad2
        End If

        'Convert sun azimuth in degrees
        Dim sunAzimuthDeg2 As Double = sunAzimuthRad2 * 180 / Math.PI

        'Return sun position
        Return (sunAltitudeDeg, sunAzimuthDeg2)

    End Function

    ''' <summary>
    ''' Rough air temperature in °C. Example: day 170, 13:00, 1000 m, no sunExposure gives 12 + 6 -
    ''' 6.5 = 11.5. Passing Double.MinValue is the same as omitting sunExposure.
    ''' </summary>
    Public Function CalcTemperature(geoCoordRadWGS84 As GeoCoordRad, dataOra As Date, altM As Double, Optional sunExposure As Double = Double.MinValue) As Double

        'Calc day of year
        Dim doy As Integer = dataOra.DayOfYear

        'Calc hour of day
        Dim hod As Double = dataOra.TimeOfDay.TotalHours

        'Calc base temp
        Dim omega As Double
        ' The southern phase day is 185 days later, which shifts the seasonal sine by about half a
        ' year.
        If geoCoordRadWGS84.Latitude >= 0 Then
            'Northern emisphere
            omega = 2 * Math.PI / 365 * (doy - 170)
        Else
            'Southern emisphere
            omega = 2 * Math.PI / 365 * (doy - 355)
        End If
        ' The annual base ranges from 2 to 22 °C, and its maximum falls about 91 days after the
        ' phase day.
        Dim tempAnnuale As Double = 12 + 10 * Math.Sin(omega)

        'Calc threshold temperature (variation)
        '   variazione minima = -6, least heat at 1am
        '   variazione massima = +6, most heat at 1pm
        Dim variazione As Double = 6 * Math.Cos(2 * Math.PI / 24 * (hod - 13))

        'Calc altitude variation (0.65 degrees each 100 m)
        Dim variazioneAlt As Double = -6.5 * (altM / 1000)

        'Calc total temp
        Dim temp As Double = tempAnnuale + variazione + variazioneAlt

        'Update sunExposure
        If sunExposure <> Double.MinValue Then
            ' Full exposure of 1 adds 10 °C before the cap.
            Dim variazioneSun As Double = sunExposure * 10
            temp += variazioneSun
        End If

        'Cap total temp between -30 and +40
        If temp < -30 Then
            temp = -30
        ElseIf temp > 40 Then
            temp = 40
        End If

        'Return temperature
        Return temp

    End Function

    ''' <summary>
    ''' Calculate the effort based on a given elevation and slope percentage.
    ''' </summary>
    ''' <param name="activity">The human activity involved (Trekking, Bike).</param><param name="quota">The altitude in meters above sea level.</param><param name="pendenzaPerc">The slope percentage (steepness) of the terrain. The sign symbolize the slope orientation (+ uphill, - downhill)</param><param name="temperaturaC">The temperature in Celsius degrees. Ignored if not provided.</param>
    ''' <returns>
    ''' Effort 0 = no effort, 1 = max effort
    ''' </returns>
    ''' <remarks>
    ''' The method considers three factors: slope, altitude, and temperature. 
    ''' Each factor has a specific weight assigned, and the function calculates their weighted sum to determine the overall fatigue experienced by the individual.
    ''' </remarks>
    Public Function CalcEffort(activity As Activity, quota As Double,
                                   pendenzaPerc As Double,
                                   Optional temperaturaC As Double = Double.MinValue) As Double

        'Note: tobler formule is not used as it considers only aerobic effort and not power needed to climb up.

        'Calc pondered factors
        Dim pendenzaFactor As Double
        Dim quotaFactor As Double
        Dim temperaturaFactor As Double
        ' Trekking weights sum to 1.0 and bike weights to 0.8, so bike effort stays at most 0.8.
        ' Car, or any other value, returns 0.
        Select Case activity
            Case Activity.Trekking
                pendenzaFactor = 0.6
                quotaFactor = 0.3
                temperaturaFactor = 0.1
            Case Activity.Bike
                pendenzaFactor = 0.5
                quotaFactor = 0.2
                temperaturaFactor = 0.1
            Case Else
                Return 0                'No effort for car
        End Select

        'Calc effort da pendenza: più è ripida, meno è facile
        Dim pendenzaEffort As Double = 0
        Dim pendenzaEffortPerc As Double
        ' pendenzaPerc is in percent, so 15 means 15%. Uphill effort is a logistic centred at 15%:
        ' 0% gives about 0.05, 15% gives 0.5 and 30% about 0.95.
        If pendenzaPerc >= 0 Then
            pendenzaEffortPerc = 1 / (1 + Math.Exp(-20 * (pendenzaPerc / 100 - 0.15)))
        Else
            If activity = Activity.Bike Then
                ' Bike descents cost nothing below 10% and 0.2 up to 15%. Beyond that they rise
                ' linearly from 0.4 to 1 at 30%.
                If Math.Abs(pendenzaPerc) < 10 Then
                    pendenzaEffortPerc = 0
                ElseIf Math.Abs(pendenzaPerc) < 15 Then
                    pendenzaEffortPerc = 0.2
                Else
                    pendenzaEffortPerc = 0.4 + 0.6 * ((Math.Abs(pendenzaPerc) - 15) / 15)
                    If pendenzaEffortPerc > 1 Then pendenzaEffortPerc = 1
                End If
            Else
                ' Trekking descents use a logistic centred at 20%, scaled to at most 0.3.
                pendenzaEffortPerc = 0.3 * (1 / (1 + Math.Exp(-15 * (Math.Abs(pendenzaPerc) / 100 - 0.2))))
            End If
        End If
        ' Example: trekking at 15% and 1500 m with no temperature gives 0.6 × 0.5 + 0.3 × 0.5 =
        ' 0.45. Altitude effort saturates at 3000 m.
        pendenzaEffort += pendenzaFactor * pendenzaEffortPerc

        'Calc effort da quota: più uno va in alto, più il metabolismo è sollecitato dalla diminuzione di ossigeno
        pendenzaEffort += quotaFactor * Math.Min(1, quota / 3000)

        'Calc effort da temperatura: più fa caldo (oltre 28) o freddo (al di sotto di 5), più il metabolismo è sollecitato
        If temperaturaC <> Double.MinValue Then
            ' Temperature effort is zero between 5 and 28 °C. It saturates 20 degrees outside that
            ' range, at -15 or 48 °C.
            Dim temperaturaEffort As Double = 0
            If temperaturaC < 5 Then
                temperaturaEffort = (5 - temperaturaC) / 20
            ElseIf temperaturaC > 28 Then
                temperaturaEffort = (temperaturaC - 28) / 20
            End If
            pendenzaEffort += temperaturaFactor * Math.Min(1, temperaturaEffort)
        End If

        'Cap pendenzaEffort between 0 and 1
        pendenzaEffort = Math.Max(0, Math.Min(1, pendenzaEffort))

        'Return pendenzaEffort
        Return pendenzaEffort

    End Function

    ''' <summary>
    ''' Returns rate × (body + pack kg) × hours, e.g. 3.5 × 80 kg × 2 h = 560 kcal on level ground.
    ''' velocitaMH is metres per hour and must be nonzero. dislivelloM is signed, so any descent
    ''' falls into the lowest band.
    ''' </summary>
    Public Function CalcTrekkingKcal(distanzaM As Double, dislivelloM As Double, velocitaMH As Double, pesoCorpoKg As Double, pesoZainoKg As Double, Optional esposizioneMedia As Double = Double.MinValue, Optional temperaturaMediaC As Double = Double.MinValue, Optional faticaMedia As Double = Double.MinValue) As Double
        'Return kcal
        Dim deltaOreH As Double = distanzaM / velocitaMH 'deltaOreH in ore
        Dim pendenzaMedia As Double
        If distanzaM > 0 Then
            pendenzaMedia = dislivelloM / distanzaM
        Else
            pendenzaMedia = 0
        End If
        Dim pendenzaKcalMinKgKm As Double
        If pendenzaMedia < 0.03 Then
            pendenzaKcalMinKgKm = 3.5           'Trekking
        ElseIf pendenzaMedia < 0.07 Then
            pendenzaKcalMinKgKm = 5
        ElseIf pendenzaMedia < 0.12 Then
            pendenzaKcalMinKgKm = 7
        Else
            pendenzaKcalMinKgKm = 9             'Trekking ha inoltre possibilità di usare i bastoncini per portare il carico anche sulle braccia
        End If


        'Calc esposizione
        Dim tempFactor As Double = 1
        If temperaturaMediaC <> Double.MinValue Then
            ' Adds 1% per degree below 10 or above 20 °C, with no change in between.
            If temperaturaMediaC < 10 Then
                tempFactor += (10 - temperaturaMediaC) * 0.01
            ElseIf temperaturaMediaC > 20 Then
                tempFactor += (temperaturaMediaC - 20) * 0.01
            End If
        End If

        Dim expFactor As Double = 1
        If esposizioneMedia <> Double.MinValue Then
            ' Exposure of 1 adds 10%.
            expFactor += esposizioneMedia * 0.1
        End If

        Dim fatFactor As Double = 1
        If faticaMedia <> Double.MinValue Then
            ' Maps faticaMedia 1 to 10 onto 0 to +20%. Values below 1 lower the result.
            fatFactor += (faticaMedia - 1) / 9 * 0.2
        End If

        'Return kcal
        Return pendenzaKcalMinKgKm * tempFactor * expFactor * fatFactor * (pesoCorpoKg + pesoZainoKg) * deltaOreH    'kcal

    End Function

    ''' <summary>
    ''' Base is 1.8 × total kg × (1 + climb/distance) × seconds / 1046. For example, 90 kg for 3600
    ''' s on the flat gives about 558 kcal. A zero distM leaves the climb term at 1.
    ''' </summary>
    Public Function CalcBikeKcal(distM As Double, durataS As Double, upHillM As Double, pesoCorpoKg As Double, pesoBiciKg As Double, Optional esposizioneMedia As Double = Double.MinValue, Optional temperaturaMediaC As Double = Double.MinValue, Optional faticaMedia As Double = Double.MinValue) As Double

        'Calc kcal
        Dim deltaOreH As Double = durataS / 3600 'deltaOreH in ore
        Dim pesoTotKg As Double = pesoCorpoKg + pesoBiciKg

        Dim pendenzaMed As Double = 1
        If distM > 0 Then pendenzaMed = 1 + upHillM / distM
        Dim kcal As Double = 1.8 * pesoTotKg * pendenzaMed * durataS / 1046       'Kcal estimate

        'Calc esposizione
        Dim tempFactor As Double = 1
        If temperaturaMediaC <> Double.MinValue Then
            ' Adds 1% per degree above 20 °C, capped at +10% from 30 °C. Cold adds nothing.
            tempFactor += 0.01 * Math.Max(0, Math.Min(temperaturaMediaC - 20, 10))
        End If

        Dim expFactor As Double = 1
        If esposizioneMedia <> Double.MinValue Then
            expFactor += esposizioneMedia * 0.1
        End If

        Dim fatFactor As Double = 1
        If faticaMedia <> Double.MinValue Then
            ' Adds 2% per unit of faticaMedia, capped at +20%.
            fatFactor += Math.Min(faticaMedia * 0.02, 0.2)
        End If


        'Apply esposizione
        kcal = kcal * tempFactor * expFactor * fatFactor

        'Return kcal
        Return kcal

    End Function

    ''' <summary>
    ''' clac weight lost based on kcal burned (1kg fat = 7700kcal)
    ''' </summary>
    ''' <param name="kcal">kcal burned</param>
    ''' <returns>weight lost in kg</returns>
    Public Function CalcWeightLost(kcal As Double) As Double
        'Calc weight lost in kg
        Return kcal / 7700

    End Function

    ''' <summary>
    ''' Returns litres for the whole duration as (low, high). Car and a zero durataS return
    ''' (Double.MinValue, Double.MinValue), which callers must check before use.
    ''' </summary>
    Public Function CalcWaterConsumption(activity As Activity, durataS As Double, upHillM As Double, Optional temperaturaMediaC As Double = Double.MinValue) As (low As Double, high As Double)
        'Unità di misura: L, H, M, S.

        'Return L water consumption (low) and L sweating (high)

        'Exit if invalid activity type (car)
        If activity = Activity.Car Then Return (Double.MinValue, Double.MinValue)

        'Exit if invalid durata
        If durataS = 0 Then Return (Double.MinValue, Double.MinValue)

        'Convert duration in hours
        Dim durataH As Double = durataS / 3600

        'Setup baseSweatingLowM/baseSweatingHighM according to activity
        Dim baseSweatingLowM As Double = If(activity = Activity.Bike, 0.25, 0.35)    'default mix 0.3
        Dim baseSweatingHighM As Double = If(activity = Activity.Bike, 0.35, 0.45)   'default mix 0.4

        'Calc upHillAvgMH (avg upHill every hour)
        Dim upHillAvgMH As Double = upHillM / durataH

        'Calc UpHillSweatingFactor
        Dim upHillSweatingLowM As Double = 0.08 * (upHillAvgMH / 300)
        ' Each 300 m/h of average climb adds 0.08 L/h low and 0.12 L/h high.
        Dim upHillSweatingHighM As Double = 0.12 * (upHillAvgMH / 300)

        'Calc water consumption and sweating due to temperature
        Dim temperaturaSweatingLowM As Double = 0
        Dim temperaturaSweatingHighM As Double = 0
        ' Only heat above 20 °C adds water, at 0.025 L/h low and 0.05 L/h high per degree.
        If temperaturaMediaC <> Double.MinValue AndAlso temperaturaMediaC > 20 Then
            temperaturaSweatingLowM = 0.025 * (temperaturaMediaC - 20)
            temperaturaSweatingHighM = 0.05 * (temperaturaMediaC - 20)
        End If

        'Calc L/h water consumption and sweating
        Dim waterConsumptionLowLH As Double = (baseSweatingLowM + upHillSweatingLowM + temperaturaSweatingLowM)
        Dim sweatingHighLH As Double = (baseSweatingHighM + upHillSweatingHighM + temperaturaSweatingHighM)

        'Calc L water consumption and sweating
        Dim waterConsumptionLowL As Double = waterConsumptionLowLH * durataH
        Dim sweatingHighL As Double = sweatingHighLH * durataH

        'Return L water consumption (low) and L sweating (high)
        Return (waterConsumptionLowL, sweatingHighL)

    End Function

End Module
