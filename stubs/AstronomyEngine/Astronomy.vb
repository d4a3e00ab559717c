' Stand-in for the CosineKitty Astronomy Engine (namespace CosineKitty), which no package registry
' serves. Written from OkMap's only caller, frmMapAlmanac: only the members it calls. It computes
' for real, with low-precision series that are good to about 0.01 degree for the Sun and a few
' arc minutes for the Moon (rise and set times within a minute or two):
' - Sun: mean elements and equation of centre (apparent longitude of date);
' - Moon: the main periodic terms of its longitude, latitude and distance;
' - sidereal time, topocentric parallax on the WGS84 ellipsoid, refraction (Saemundsson; 34' at
'   the horizon for rise and set, as the almanacs take it).
' Time scale: UT is used throughout (the ~1 minute TT-UT difference moves the Moon by 0.01 deg).
Namespace CosineKitty

    ''' <summary>The bodies the almanac asks about.</summary>
    Public Enum Body
        Sun
        Moon
    End Enum

    ''' <summary>Rising (the body crosses the horizon upward) or setting.</summary>
    Public Enum Direction
        Rise = 1
        [Set] = -1
    End Enum

    ''' <summary>Equator of date: right ascension and declination referred to the true equator of the time asked.</summary>
    Public Enum EquatorEpoch
        OfDate
    End Enum

    ''' <summary>Positions as seen, with the annual aberration of light included.</summary>
    Public Enum Aberration
        Corrected
    End Enum

    ''' <summary>Altitude raised by the refraction of the standard atmosphere.</summary>
    Public Enum Refraction
        Normal
    End Enum

    ''' <summary>An instant, held as days of UT since 2000-01-01 12:00 UTC (J2000).</summary>
    Public Class AstroTime
        Private Shared ReadOnly cJ2000 As New DateTime(2000, 1, 1, 12, 0, 0, DateTimeKind.Utc)
        Friend ReadOnly ut As Double

        Public Sub New(ByVal dateTime As DateTime)
            If dateTime.Kind = DateTimeKind.Local Then dateTime = dateTime.ToUniversalTime
            ut = (dateTime - cJ2000).TotalDays
        End Sub

        Friend Sub New(ByVal utDays As Double)
            ut = utDays
        End Sub

        Public Function ToUtcDateTime() As DateTime
            Return cJ2000.AddTicks(CLng(Math.Round(ut * TimeSpan.TicksPerDay)))
        End Function

        Friend Function AddDays(ByVal days As Double) As AstroTime
            Return New AstroTime(ut + days)
        End Function
    End Class

    ''' <summary>A place on the Earth: geodetic latitude and longitude (degrees, east positive) and height (metres).</summary>
    Public Class Observer
        Friend ReadOnly latitude, longitude, height As Double

        Public Sub New(ByVal latitude As Double, ByVal longitude As Double, ByVal height As Double)
            Me.latitude = latitude
            Me.longitude = longitude
            Me.height = height
        End Sub
    End Class

    ''' <summary>Right ascension (hours) and declination (degrees).</summary>
    Public Class Equatorial
        Public ReadOnly ra, dec As Double

        Friend Sub New(ByVal ra As Double, ByVal dec As Double)
            Me.ra = ra
            Me.dec = dec
        End Sub
    End Class

    ''' <summary>Azimuth (degrees from north through east) and altitude (degrees) seen by an observer.</summary>
    Public Class Topocentric
        Public ReadOnly azimuth, altitude As Double

        Friend Sub New(ByVal azimuth As Double, ByVal altitude As Double)
            Me.azimuth = azimuth
            Me.altitude = altitude
        End Sub
    End Class

    ''' <summary>A lunar quarter: 0 new moon, 1 first quarter, 2 full moon, 3 last quarter, and when it happens.</summary>
    Public Class MoonQuarterInfo
        Public ReadOnly quarter As Integer
        Public ReadOnly time As AstroTime

        Friend Sub New(ByVal quarter As Integer, ByVal time As AstroTime)
            Me.quarter = quarter
            Me.time = time
        End Sub
    End Class

    Public NotInheritable Class Astronomy

        Private Const cDeg As Double = Math.PI / 180
        ''' <summary>Mean synodic motion of the Moon relative to the Sun, degrees per day.</summary>
        Private Const cSynodicRate As Double = 360 / 29.530588
        Private Const cEarthRadiusKm As Double = 6378.137
        Private Const cEarthFlattening As Double = 1 / 298.257223563
        Private Const cAuKm As Double = 149597870.7
        Private Const cSunRadiusKm As Double = 696000
        Private Const cMoonRadiusKm As Double = 1737.4

        Private Sub New()
        End Sub

        ''' <summary>Right ascension and declination of the body seen from the observer (parallax included).</summary>
        Public Shared Function Equator(ByVal body As Body, ByVal time As AstroTime, ByVal observer As Observer, ByVal equdate As EquatorEpoch, ByVal aberration As Aberration) As Equatorial
            Dim v() As Double = TopocentricVector(body, time, observer)
            Dim r As Double = Math.Sqrt(v(0) * v(0) + v(1) * v(1) + v(2) * v(2))
            Return New Equatorial(Norm360(Math.Atan2(v(1), v(0)) / cDeg) / 15, Math.Asin(v(2) / r) / cDeg)
        End Function

        ''' <summary>Azimuth and altitude of a point of the sky (right ascension in hours, declination in degrees).</summary>
        Public Shared Function Horizon(ByVal time As AstroTime, ByVal observer As Observer, ByVal ra As Double, ByVal dec As Double, ByVal refraction As Refraction) As Topocentric
            Dim hor As Topocentric = GeometricHorizon(time, observer, ra, dec)
            Return New Topocentric(hor.azimuth, hor.altitude + RefractionDeg(hor.altitude))
        End Function

        ''' <summary>
        ''' The first rise or set of the body after startTime and within limitDays: the moment the upper
        ''' limb touches the horizon, with refraction; Nothing when there is none in that window.
        ''' </summary>
        Public Shared Function SearchRiseSet(ByVal body As Body, ByVal observer As Observer, ByVal direction As Direction, ByVal startTime As AstroTime, ByVal limitDays As Double, ByVal metersAboveGround As Double) As AstroTime
            Const cStep As Double = 10.0 / 1440
            Dim t1 As Double = startTime.ut
            Dim f1 As Double = RiseSetAltitude(body, observer, t1, metersAboveGround)
            Do While t1 < startTime.ut + limitDays
                Dim t2 As Double = Math.Min(t1 + cStep, startTime.ut + limitDays)
                Dim f2 As Double = RiseSetAltitude(body, observer, t2, metersAboveGround)
                If (direction = Direction.Rise AndAlso f1 < 0 AndAlso f2 >= 0) OrElse (direction = Direction.Set AndAlso f1 >= 0 AndAlso f2 < 0) Then
                    ' Bisection down to a tenth of a second.
                    Dim a As Double = t1, b As Double = t2, fa As Double = f1
                    Do While b - a > 0.1 / 86400
                        Dim m As Double = (a + b) / 2
                        Dim fm As Double = RiseSetAltitude(body, observer, m, metersAboveGround)
                        If (fm >= 0) = (fa >= 0) Then
                            a = m : fa = fm
                        Else
                            b = m
                        End If
                    Loop
                    Return New AstroTime((a + b) / 2)
                End If
                t1 = t2 : f1 = f2
            Loop
            Return Nothing
        End Function

        ''' <summary>Moon's ecliptic longitude less the Sun's, 0 to 360 degrees (0 new, 90 first quarter, 180 full, 270 last quarter).</summary>
        Public Shared Function MoonPhase(ByVal time As AstroTime) As Double
            Return Norm360(MoonEcliptic(time.ut)(0) - SunEcliptic(time.ut)(0))
        End Function

        ''' <summary>The lunar quarters after the time, one after another without end.</summary>
        Public Shared Iterator Function MoonQuartersAfter(ByVal startTime As AstroTime) As IEnumerable(Of MoonQuarterInfo)
            Dim t As Double = startTime.ut
            Do
                Dim quarter As Integer = (CInt(Math.Floor(MoonPhase(New AstroTime(t)) / 90)) + 1) Mod 4
                ' Newton steps on the phase, with the mean synodic motion as derivative.
                Dim diff As Double = Norm360(quarter * 90 - MoonPhase(New AstroTime(t)))
                t += diff / cSynodicRate
                For i As Integer = 1 To 20
                    diff = Norm360(quarter * 90 - MoonPhase(New AstroTime(t)) + 180) - 180
                    t += diff / cSynodicRate
                    If Math.Abs(diff) < 0.000001 Then Exit For
                Next
                Yield New MoonQuarterInfo(quarter, New AstroTime(t))
                t += 1
            Loop
        End Function

        ' ---- pieces ------------------------------------------------------------------------------

        Private Shared Function Norm360(ByVal angle As Double) As Double
            angle = angle Mod 360
            Return If(angle < 0, angle + 360, angle)
        End Function

        ''' <summary>Greenwich mean sidereal time, degrees.</summary>
        Private Shared Function SiderealDeg(ByVal time As AstroTime) As Double
            Dim T As Double = time.ut / 36525
            Return Norm360(280.46061837 + 360.98564736629 * time.ut + 0.000387933 * T * T)
        End Function

        ''' <summary>Obliquity of the ecliptic, degrees.</summary>
        Private Shared Function Obliquity(ByVal ut As Double) As Double
            Return 23.439291 - 0.0130042 * ut / 36525
        End Function

        ''' <summary>Apparent geocentric ecliptic longitude, latitude (degrees) and distance (km) of the Sun.</summary>
        Private Shared Function SunEcliptic(ByVal ut As Double) As Double()
            Dim g As Double = (357.529 + 0.98560028 * ut) * cDeg
            Dim q As Double = 280.459 + 0.98564736 * ut
            Dim lon As Double = q + 1.915 * Math.Sin(g) + 0.02 * Math.Sin(2 * g)
            Dim r As Double = 1.00014 - 0.01671 * Math.Cos(g) - 0.00014 * Math.Cos(2 * g)
            Return {Norm360(lon), 0, r * cAuKm}
        End Function

        ''' <summary>Geocentric ecliptic longitude, latitude (degrees, equinox of date) and distance (km) of the Moon.</summary>
        Private Shared Function MoonEcliptic(ByVal ut As Double) As Double()
            Dim T As Double = ut / 36525
            Dim lm As Double = 218.3164477 + 481267.88123421 * T          ' mean longitude
            Dim d As Double = (297.8501921 + 445267.1114034 * T) * cDeg   ' mean elongation
            Dim m As Double = (357.5291092 + 35999.0502909 * T) * cDeg    ' Sun's mean anomaly
            Dim mm As Double = (134.9633964 + 477198.8675055 * T) * cDeg  ' Moon's mean anomaly
            Dim f As Double = (93.272095 + 483202.0175233 * T) * cDeg     ' argument of latitude
            Dim lon As Double = lm + 6.288774 * Math.Sin(mm) + 1.274027 * Math.Sin(2 * d - mm) + 0.658314 * Math.Sin(2 * d) +
                0.213618 * Math.Sin(2 * mm) - 0.185116 * Math.Sin(m) - 0.114332 * Math.Sin(2 * f) +
                0.058793 * Math.Sin(2 * d - 2 * mm) + 0.057066 * Math.Sin(2 * d - m - mm) + 0.053322 * Math.Sin(2 * d + mm) +
                0.045758 * Math.Sin(2 * d - m) - 0.040923 * Math.Sin(m - mm) - 0.03472 * Math.Sin(d) -
                0.030383 * Math.Sin(m + mm) + 0.015327 * Math.Sin(2 * d - 2 * f) - 0.012528 * Math.Sin(mm + 2 * f) +
                0.01098 * Math.Sin(mm - 2 * f) + 0.010675 * Math.Sin(4 * d - mm) + 0.010034 * Math.Sin(3 * mm) +
                0.008548 * Math.Sin(4 * d - 2 * mm) - 0.007888 * Math.Sin(2 * d + m - mm) - 0.006783 * Math.Sin(2 * d + m) +
                0.005162 * Math.Sin(mm - d) + 0.005 * Math.Sin(m + d) + 0.004049 * Math.Sin(mm - m + 2 * d) +
                0.003996 * Math.Sin(2 * mm + 2 * d) + 0.003862 * Math.Sin(4 * d) + 0.003665 * Math.Sin(2 * d - 3 * mm)
            Dim lat As Double = 5.128122 * Math.Sin(f) + 0.280602 * Math.Sin(mm + f) + 0.277693 * Math.Sin(mm - f) +
                0.173237 * Math.Sin(2 * d - f) + 0.055413 * Math.Sin(2 * d - mm + f) + 0.046271 * Math.Sin(2 * d - mm - f) +
                0.032573 * Math.Sin(2 * d + f) + 0.017198 * Math.Sin(2 * mm + f) + 0.009266 * Math.Sin(2 * d + mm - f) +
                0.008822 * Math.Sin(2 * mm - f) + 0.008216 * Math.Sin(2 * d - m - f) + 0.004324 * Math.Sin(2 * d - 2 * mm - f)
            Dim dist As Double = 385000.56 - 20905.355 * Math.Cos(mm) - 3699.111 * Math.Cos(2 * d - mm) - 2955.968 * Math.Cos(2 * d) -
                569.925 * Math.Cos(2 * mm) + 48.888 * Math.Cos(m) - 3.149 * Math.Cos(2 * f) + 246.158 * Math.Cos(2 * d - 2 * mm) -
                152.138 * Math.Cos(2 * d - m - mm) - 170.733 * Math.Cos(2 * d + mm) - 204.586 * Math.Cos(2 * d - m) -
                129.62 * Math.Cos(m - mm) + 108.743 * Math.Cos(d) + 104.755 * Math.Cos(m + mm)
            Return {Norm360(lon), lat, dist}
        End Function

        ''' <summary>Vector (km) from the observer to the body, in the equator-of-date frame.</summary>
        Private Shared Function TopocentricVector(ByVal body As Body, ByVal time As AstroTime, ByVal observer As Observer) As Double()
            Dim ecl() As Double = If(body = Body.Sun, SunEcliptic(time.ut), MoonEcliptic(time.ut))
            Dim lon As Double = ecl(0) * cDeg, lat As Double = ecl(1) * cDeg, eps As Double = Obliquity(time.ut) * cDeg
            Dim x As Double = ecl(2) * Math.Cos(lat) * Math.Cos(lon)
            Dim y As Double = ecl(2) * Math.Cos(lat) * Math.Sin(lon)
            Dim z As Double = ecl(2) * Math.Sin(lat)
            ' Ecliptic to equator, then less the observer's place on the rotating ellipsoid.
            Dim phi As Double = observer.latitude * cDeg
            Dim lst As Double = (SiderealDeg(time) + observer.longitude) * cDeg
            Dim c As Double = 1 / Math.Sqrt(Math.Cos(phi) ^ 2 + (1 - cEarthFlattening) ^ 2 * Math.Sin(phi) ^ 2)
            Dim s As Double = (1 - cEarthFlattening) ^ 2 * c
            Dim h As Double = observer.height / 1000
            Dim rc As Double = (cEarthRadiusKm * c + h) * Math.Cos(phi)
            Return {x - rc * Math.Cos(lst),
                            y * Math.Cos(eps) - z * Math.Sin(eps) - rc * Math.Sin(lst),
                            y * Math.Sin(eps) + z * Math.Cos(eps) - (cEarthRadiusKm * s + h) * Math.Sin(phi)}
        End Function

        ''' <summary>Azimuth and altitude without refraction.</summary>
        Private Shared Function GeometricHorizon(ByVal time As AstroTime, ByVal observer As Observer, ByVal ra As Double, ByVal dec As Double) As Topocentric
            Dim lat As Double = observer.latitude * cDeg
            Dim ha As Double = (SiderealDeg(time) + observer.longitude - ra * 15) * cDeg
            Dim d As Double = dec * cDeg
            Dim alt As Double = Math.Asin(Math.Sin(lat) * Math.Sin(d) + Math.Cos(lat) * Math.Cos(d) * Math.Cos(ha)) / cDeg
            Dim az As Double = Math.Atan2(-Math.Sin(ha) * Math.Cos(d), Math.Sin(d) * Math.Cos(lat) - Math.Cos(d) * Math.Sin(lat) * Math.Cos(ha)) / cDeg
            Return New Topocentric(Norm360(az), alt)
        End Function

        ''' <summary>Refraction (degrees) to add to a true altitude (degrees); none well below the horizon.</summary>
        Private Shared Function RefractionDeg(ByVal altitude As Double) As Double
            If altitude < -1 Then Return 0
            Return 1.02 / Math.Tan((altitude + 10.3 / (altitude + 5.11)) * cDeg) / 60
        End Function

        ''' <summary>
        ''' Altitude of the body's upper limb above the (dipped) horizon, degrees, at ut; refraction at the
        ''' horizon taken as the almanacs' standard 34 arc minutes.
        ''' </summary>
        Private Shared Function RiseSetAltitude(ByVal body As Body, ByVal observer As Observer, ByVal ut As Double, ByVal metersAboveGround As Double) As Double
            Dim time As New AstroTime(ut)
            Dim v() As Double = TopocentricVector(body, time, observer)
            Dim r As Double = Math.Sqrt(v(0) * v(0) + v(1) * v(1) + v(2) * v(2))
            Dim hor As Topocentric = GeometricHorizon(time, observer, Norm360(Math.Atan2(v(1), v(0)) / cDeg) / 15, Math.Asin(v(2) / r) / cDeg)
            Dim semiDiameter As Double = Math.Asin(If(body = Body.Sun, cSunRadiusKm, cMoonRadiusKm) / r) / cDeg
            Dim dip As Double = 0.0293 * Math.Sqrt(Math.Max(metersAboveGround, 0))
            Return hor.altitude + 34.0 / 60 + semiDiameter + dip
        End Function

    End Class

End Namespace
