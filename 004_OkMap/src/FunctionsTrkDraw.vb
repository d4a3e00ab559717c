Imports Cartography
Imports WinForm
Imports Functions = Cartography.Functions

Friend Module FunctionsTrkDraw

    Friend Enum TrkColorModeEnum
        None
        Slope
        SunExposure
        Temperature
        Effort
    End Enum

    Friend Class TrkColorType
        Friend lValue As Double
        Friend lColor As Color
    End Class

    ''' <summary>
    ''' Genera la lista dei colori associati al colore del percorso
    ''' </summary>
    Friend Function GetTrackPointColor(ByVal lActivity As FunctionsStats.Activity,
                                        ByVal lTrkColorMode As TrkColorModeEnum,
                                        ByVal lTrk As XsdGpx.trkType,
                                        ByVal iSeg As Integer,
                                        ByVal distanceForSlope As Decimal) As List(Of TrkColorType)

        Try
            ' Mode None returns Nothing, not an empty list.
            If lTrkColorMode = TrkColorModeEnum.None Then Return Nothing

            Dim trkColor As New List(Of TrkColorType)

            ' The result keeps one entry per point of segment iSeg, in the same order as
            ' trkptCollection.
            For i As Integer = 0 To lTrk.trksegCollection(iSeg).trkptCollection.Count - 1
                ' Double.MinValue marks a value that cannot be computed. Every Color and Desc
                ' function below checks for it and returns an empty colour or an empty string.
                Dim lTrkColor As New TrkColorType With {.lValue = Double.MinValue}
                Dim pNew As XsdGpx.wptType = lTrk.trksegCollection(iSeg).trkptCollection.Item(i)
                Dim geoNew = New FunctionsCoord.GeoCoordRad(Functions.DegToRad(pNew.lon), Functions.DegToRad(pNew.lat), 0)

                Dim dist As Double = Double.MinValue
                Dim quota As Double = Double.MinValue
                Dim pendenza As Double = Double.MinValue
                ' The first point has no predecessor, so its slope, distance and height difference
                ' stay Double.MinValue. They are passed to CalcSunExposure as such.
                If i = 0 Then
                    pendenza = Double.MinValue
                Else
                    Dim precPtNext As XsdGpx.wptType = lTrk.trksegCollection(iSeg).trkptCollection.Item(i - 1)
                    Dim geoNextRad = New FunctionsCoord.GeoCoordRad(Functions.DegToRad(precPtNext.lon), Functions.DegToRad(precPtNext.lat), 0)
                    ' Calcolo la distanza ortodromica
                    dist = Functions.OrthodromicDistance(geoNew, geoNextRad, gGpxDatum)
                    ' Calcolo il dislivello
                    If lTrk.trksegCollection(iSeg).trkptCollection(i).peleSpecified AndAlso
                        lTrk.trksegCollection(iSeg).trkptCollection(i - 1).peleSpecified Then
                        ' The height difference exists only when both this point and the previous
                        ' one carry an elevation. Otherwise the slope stays unknown.
                        quota = lTrk.trksegCollection(iSeg).trkptCollection(i).ele - lTrk.trksegCollection(iSeg).trkptCollection(i - 1).ele
                    End If

                    ' Calcola la pendenza
                    If dist <> Double.MinValue AndAlso quota <> Double.MinValue Then
                        ' Slope is the rise as a percentage of ground distance, so 5 m of climb
                        ' over 50 m gives 10. Two points at the same position give 0 instead of
                        ' dividing by zero.
                        pendenza = If(dist = 0, 0, 100 * quota / dist)
                    End If
                End If

                ' Calcola il valore della esposizione al sole
                Dim sunExposure As Double = Double.MinValue
                ' Sun exposure is also computed for Temperature and Effort because temperature
                ' takes it as input. This fixes the order: sun exposure, then temperature, then
                ' effort.
                If (lTrkColorMode = TrkColorModeEnum.SunExposure Or lTrkColorMode = TrkColorModeEnum.Temperature Or lTrkColorMode = TrkColorModeEnum.Effort) AndAlso pNew.ptimeSpecified AndAlso pNew.peleSpecified Then
                    sunExposure = FunctionsStats.CalcSunExposure(geoNew, pNew.timeUtc, pNew.ele, quota, dist, gDirDem, gDemManager,
                                App.gPreferences.demAv.priority,
                                App.gPreferences.demAv.interpolation,
                                App.gPreferences.statistic.demResolution,
                                App.gPreferences.statistic.maxObstacleDistance,
                                gPreferences.statistic.woodlandPresence)
                End If

                Dim temperature As Double = Double.MinValue
                ' Temperature needs both time and elevation. In Effort mode a point without a time
                ' still gets an effort, computed with temperature left at Double.MinValue.
                If (lTrkColorMode = TrkColorModeEnum.Temperature Or lTrkColorMode = TrkColorModeEnum.Effort) AndAlso pNew.ptimeSpecified AndAlso pNew.peleSpecified Then
                    temperature = FunctionsStats.CalcTemperature(geoNew, pNew.timeUtc, pNew.ele, sunExposure)
                End If

                Dim effort As Double = Double.MinValue
                If lTrkColorMode = TrkColorModeEnum.Effort Then
                    ' The first point always has effort 0 rather than unknown, unlike its slope.
                    If i = 0 Then
                        effort = 0
                    ElseIf pNew.peleSpecified AndAlso pendenza <> Double.MinValue Then
                        effort = FunctionsStats.CalcEffort(lActivity, pNew.ele, pendenza, temperature)
                    End If
                End If

                Select Case lTrkColorMode
                    Case TrkColorModeEnum.Slope
                        lTrkColor.lValue = pendenza
                    Case TrkColorModeEnum.SunExposure
                        lTrkColor.lValue = sunExposure
                    Case TrkColorModeEnum.Temperature
                        lTrkColor.lValue = temperature
                    Case TrkColorModeEnum.Effort
                        lTrkColor.lValue = effort
                End Select

                trkColor.Add(lTrkColor)
            Next

            For i As Integer = 0 To trkColor.Count - 1
                Select Case lTrkColorMode
                    Case TrkColorModeEnum.Slope
                        trkColor(i).lColor = ColorSlope(trkColor(i).lValue, -gPreferences.track.slopeSolidColor, gPreferences.track.slopeSolidColor)
                    Case TrkColorModeEnum.SunExposure
                        trkColor(i).lColor = ColorSunExposure(trkColor(i).lValue)
                    Case TrkColorModeEnum.Temperature
                        trkColor(i).lColor = ColorTemperature(trkColor(i).lValue)
                    Case TrkColorModeEnum.Effort
                        trkColor(i).lColor = ColorEffort(trkColor(i).lValue)
                End Select
            Next

            Return trkColor

        Catch ex As Exception
            ' As in every function of this module, any exception is reported through
            ' App.FatalError and End then terminates the application. The caller never receives
            ' the exception.
            App.FatalError(New ErrorMessage(ex))
            End
        End Try
    End Function

    ''' <summary>
    ''' Restituisce il colore associato ad una pendenza data con una scala di colori che varia da un verde ad un rosso intenso.
    ''' </summary>
    ''' <param name="slopePerc">La pendenza percentuale del percorso.</param>
    ''' <param name="minSlopePerc">La pendenza minima rappresentabile.</param>
    ''' <param name="maxSlopePerc">La pendenza massima rappresentabile.</param>
    ''' <returns>Il colore corrispondente alla pendenza data.</returns>
    ''' <remarks>Questa funzione mappa la pendenza data su una scala di colori predefinita, utilizzando una media ponderata dei colori per creare una rappresentazione fluida e variegata.</remarks>
    Friend Function ColorSlope(ByVal slopePerc As Double, ByVal minSlopePerc As Integer, ByVal maxSlopePerc As Integer) As Color
        Try
            ' Gestisci eventuali valori non validi
            If slopePerc = Double.MinValue Then
                ' A point with no slope gets the empty Color, whose alpha is 0.
                Return New Color
            End If

            ' Limita il valore della pendenza entro il range specificato
            slopePerc = Math.Max(minSlopePerc, Math.Min(maxSlopePerc, slopePerc))

            ' Definisci la scala di colori
            Dim color As Color

            ' Calcola il fattore di interpolazione lineare
            If slopePerc < 0 Then
                ' Below zero, the range minSlopePerc to 0 maps to t from 0 to 1. With -20 and a
                ' slope of -10, t is 0.5 and the colour is the middle cyan. minSlopePerc must be
                ' negative.
                Dim t = (slopePerc - minSlopePerc) / -minSlopePerc
                color = InterpolateColorArray({ColorTranslator.FromHtml("#0000CC"), ColorTranslator.FromHtml("#00CCCC"), ColorTranslator.FromHtml("#00CC00")}, t)
            Else
                ' From zero upward, t is slopePerc divided by maxSlopePerc, so 10 of 20 gives 0.5,
                ' which is yellow. maxSlopePerc must be positive. A slope of exactly 0 lands here
                ' as green, matching the end of the negative scale.
                Dim t = slopePerc / maxSlopePerc
                color = InterpolateColorArray({ColorTranslator.FromHtml("#00CC00"), ColorTranslator.FromHtml("#FFFF00"), ColorTranslator.FromHtml("#FF0000")}, t)
            End If

            ' Restituisci il colore calcolato
            Return color

        Catch ex As Exception
            App.FatalError(New ErrorMessage(ex))
            End
        End Try
    End Function

    Friend Function ColorSunExposure(sunExposure As Double) As Color
        Try
            ' Gestisci i casi non validi
            If sunExposure = Double.MinValue Then Return New Color

            ' Limita il valore tra 0 e 1
            sunExposure = Math.Max(0, Math.Min(1, sunExposure))

            ' Definisci la scala di colori espressivi per l'esposizione al sole (5 colori cromatici)
            Dim colors As Color() = {
            ColorTranslator.FromHtml("#4B4B4B"), ' Ombra - Grigio Scuro (Dark Gray)
            ColorTranslator.FromHtml("#A9A9A9"), ' Penombra - Grigio Chiaro (Light Gray)
            ColorTranslator.FromHtml("#FFFF99"), ' Sole Moderato - Giallo Pastello (Pastel Yellow)
            ColorTranslator.FromHtml("#FFD700"), ' Sole Forte - Oro (Gold)
            ColorTranslator.FromHtml("#FFA500")  ' Sole Intenso - Arancio Caldo (Warm Orange)
        }

            ' Calcola gli indici e il fattore di interpolazione
            Dim index As Integer = Math.Floor(sunExposure * (colors.Length - 1))
            ' At exactly 1 the floor gives 4, past the last pair. The index is held at 3 so that t
            ' becomes 1, which is the last colour.
            If index >= colors.Length - 1 Then index = colors.Length - 2 ' Evita out of range
            ' For example, 0.6 times 4 intervals is 2.4, giving index 2 and t 0.4, a blend from
            ' pastel yellow toward gold.
            Dim t As Double = (sunExposure * (colors.Length - 1)) - index

            ' Restituisci il colore interpolato
            Return InterpolateColor(colors(index), colors(index + 1), t)

        Catch ex As Exception
            App.FatalError(New ErrorMessage(ex))
            End
        End Try
    End Function

    Public Function ColorTemperature(temperatureC As Double) As Color
        Try
            ' Gestisci i casi non validi
            If temperatureC = Double.MinValue Then Return New Color

            ' Normalizza la temperatura su una scala [0, 1] per interpolazione
            Dim normalizedTemp As Double = (temperatureC + 20) / 60 ' Range da -20°C a +40°C
            ' The 60-degree span over 5 intervals gives 12 degrees per colour step. For example,
            ' 10 °C normalises to 0.5, giving index 2 and t 0.5, halfway between sage green and
            ' pastel yellow. Temperatures outside -20 to 40 take the end colours.
            normalizedTemp = Math.Max(0, Math.Min(1, normalizedTemp)) ' Limita tra 0 e 1

            ' Scala di colori espressivi (6 colori cromatici)
            Dim colors As Color() = {
            ColorTranslator.FromHtml("#003366"), ' Temperature Fredde - Blu Profondo (Deep Blue)
            ColorTranslator.FromHtml("#3399FF"), ' Temperature Fresco - Azzurro Chiaro (Sky Blue)
            ColorTranslator.FromHtml("#99CC99"), ' Temperature Medie - Verde Salvia (Sage Green)
            ColorTranslator.FromHtml("#FFFF99"), ' Temperature Calde - Giallo Pastello (Pastel Yellow)
            ColorTranslator.FromHtml("#FF9933"), ' Temperature Molto Calde - Arancione Caldo (Warm Orange)
            ColorTranslator.FromHtml("#CC3300")  ' Temperature Estremamente Calde - Rosso Bruciato (Burnt Orange)
            }

            ' Calcola gli indici e il fattore di interpolazione
            Dim index As Integer = Math.Floor(normalizedTemp * (colors.Length - 1))
            If index >= colors.Length - 1 Then index = colors.Length - 2 ' Evita il superamento dell'ultimo indice
            Dim t As Double = (normalizedTemp * (colors.Length - 1)) - index

            ' Restituisci il colore interpolato
            Return InterpolateColor(colors(index), colors(index + 1), t)

        Catch ex As Exception
            App.FatalError(New ErrorMessage(ex))
            End
        End Try
    End Function

    ''' <summary>
    ''' <strong>Funzione</strong>: Determina il colore associato a un valore di sforzo tra 0 e 1 utilizzando una scala di colori espressiva.<br/>
    ''' </summary>
    Friend Function ColorEffort(effort As Double) As Color
        ' Effort is clamped to 0..1, so any value of 1 or more is pure red and 0.5 is pure yellow.
        Try
            ' Gestisci i casi non validi
            If effort = Double.MinValue Then Return New Color

            ' Limita il valore tra 0 e 1
            effort = Math.Max(0, Math.Min(1, effort))

            ' Scala di colori (3 colori cromatici)
            Dim colors As Color() = {
                ColorTranslator.FromHtml("#00FF00"), ' Sforzo Basso - Verde Vibrante (Neon Green)
                ColorTranslator.FromHtml("#FFFF00"), ' Sforzo Medio - Giallo Vivido (Lemon Yellow)
                ColorTranslator.FromHtml("#FF0000")  ' Sforzo Alto - Rosso Puro (Pure Red)
            }

            ' Restituisci il colore interpolato
            Return InterpolateColorArray(colors, effort)

        Catch ex As Exception
            App.FatalError(New ErrorMessage(ex))
            End
        End Try
    End Function

    ''' <summary>
    ''' Needs at least two colours. t is spread evenly over colours.Length - 1 intervals.
    ''' </summary>
    Private Function InterpolateColorArray(colors As Color(), t As Double) As Color
        Try
            ' Limita t tra 0 e 1
            t = Math.Max(0, Math.Min(1, t))

            ' Calcola l'indice e il fattore di interpolazione
            Dim index As Integer = Math.Min(colors.Length - 2, CInt(Math.Floor(t * (colors.Length - 1))))
            ' With the index capped at Length - 2 on the line above, t = 1 uses the last pair with
            ' localT 1 instead of reading past the end. For example, 3 colours and t 0.75 give
            ' 1.5, so index 1 and localT 0.5.
            Dim localT As Double = t * (colors.Length - 1) - index

            ' Interpola tra i colori
            Return InterpolateColor(colors(index), colors(index + 1), localT)

        Catch ex As Exception
            App.FatalError(New ErrorMessage(ex))
            End
        End Try
    End Function

    Private Function InterpolateColor(c1 As Color, c2 As Color, t As Double) As Color
        Try
            ' Interpola tra i canali di colore RGB
            Dim r As Byte = ClampByte(c1.R + (CDbl(c2.R) - CDbl(c1.R)) * t)
            Dim g As Byte = ClampByte(c1.G + (CDbl(c2.G) - CDbl(c1.G)) * t)
            Dim b As Byte = ClampByte(c1.B + (CDbl(c2.B) - CDbl(c1.B)) * t)

            ' The result is always fully opaque, and the alpha of c1 and c2 is ignored.
            Return Color.FromArgb(r, g, b)

        Catch ex As Exception
            App.FatalError(New ErrorMessage(ex))
            End
        End Try
    End Function

    Private Function ClampByte(value As Double) As Byte
        Try
            ' CInt rounds halves to even before clamping to 0..255, so 127.5 becomes 128 and 126.5
            ' becomes 126.
            Return CByte(Math.Max(0, Math.Min(255, CInt(value))))
        Catch ex As Exception
            App.FatalError(New ErrorMessage(ex))
            End
        End Try
    End Function

    ''' <summary>
    ''' <strong>Funzione</strong>: Restituisce un aggettivo pittoresco che descrive l'esposizione al sole data una scala di valori tra 0 e 1.<br/>
    ''' </summary>
    Friend Function DescSunExposure(ByVal sunExposure As Double) As String
        Try
            If sunExposure = Double.MinValue Then Return ""
            Select Case sunExposure
                ' Bands are 0.2 wide with exclusive upper bounds. 0 and below is shade, 0.2 is
                ' already low exposure, and 0.8 and above, including values over 1, is full
                ' exposure.
                Case Is <= 0 : Return My.Resources.Messages.StatSunExposureShade
                Case Is < 0.2 : Return My.Resources.Messages.StatSunExposureVeryLowExposure
                Case Is < 0.4 : Return My.Resources.Messages.StatSunExposureLowExposure
                Case Is < 0.6 : Return My.Resources.Messages.StatSunExposureModerateExposure
                Case Is < 0.8 : Return My.Resources.Messages.StatSunExposureHighExposure
                Case Else : Return My.Resources.Messages.StatSunExposureFullExposure
            End Select
        Catch ex As Exception
            App.FatalError(New ErrorMessage(ex))
            End
        End Try
    End Function

    Friend Function DescTemperature(ByVal temperatureC As Double) As String
        Try
            If temperatureC = Double.MinValue Then Return ""
            Select Case temperatureC
                ' Upper bounds are inclusive, so 12 °C is cool and 12.1 °C is temperate. Anything
                ' above 35 is extreme heat.
                Case Is <= -20 : Return My.Resources.Messages.StatTemperatureExtremeCold
                Case Is <= -10 : Return My.Resources.Messages.StatTemperatureSevereCold
                Case Is <= 0 : Return My.Resources.Messages.StatTemperatureVeryCold
                Case Is <= 5 : Return My.Resources.Messages.StatTemperatureCold
                Case Is <= 12 : Return My.Resources.Messages.StatTemperatureCool
                Case Is <= 18 : Return My.Resources.Messages.StatTemperatureTemperate
                Case Is <= 24 : Return My.Resources.Messages.StatTemperatureModeratelyWarm
                Case Is <= 30 : Return My.Resources.Messages.StatTemperatureWarm
                Case Is <= 35 : Return My.Resources.Messages.StatTemperatureVeryWarm
                Case Else : Return My.Resources.Messages.StatTemperatureExtremeHeat
            End Select
        Catch ex As Exception
            App.FatalError(New ErrorMessage(ex))
            End
        End Try
    End Function

    Friend Function DescEffort(ByVal effort As Double) As String
        Try
            If effort = Double.MinValue Then Return ""
            Select Case effort
                ' Bands are 2 wide with exclusive upper bounds, so 2 is easy and 8 or more is
                ' extreme. This scale runs beyond the 0..1 range that ColorEffort clamps to.
                Case Is < 2 : Return My.Resources.Messages.StatEffortVeryEasy
                Case Is < 4 : Return My.Resources.Messages.StatEffortEasy
                Case Is < 6 : Return My.Resources.Messages.StatEffortMedium
                Case Is < 8 : Return My.Resources.Messages.StatEffortChallenging
                Case Else : Return My.Resources.Messages.StatEffortExtreme
            End Select
        Catch ex As Exception
            App.FatalError(New ErrorMessage(ex))
            End
        End Try
    End Function

End Module
