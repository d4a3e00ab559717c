Imports WeifenLuo.WinFormsUI.Docking
Imports WinForm

Partial Friend Class frmMdiUtPreferences
    Inherits WeifenLuo.WinFormsUI.Docking.DockContent

    Public Enum ExitModeType
        Ok = 0
        Cancel = 1
    End Enum

    Friend Delegate Sub UpdatedPreferencesEventHandler()

#Region "Controlli sulle unità di misura"
    ''' <summary>
    ''' Converts the elevation box from the previously stored unit to the one now chosen: new value
    ''' = old value × mElevationScale ÷ new scale, so 100 at scale 1 becomes about 328.08 at scale
    ''' 0.3048.
    ''' </summary>
    Private Sub ConvertValueElevation()
        Dim factor As Double
        Dim lNewNick As String
        Dim lUM As Cartography.XsdConversionUnits.conversionUnitType

        Try
            ' The unit is looked up by the combo's displayed text in the "length" group; its scale
            ' becomes the factor and its nick becomes the label text.
            lUM = Cartography.FunctionsXml.GetConversionUnitByNick(Cartography.App.gConversionUnits, cboElevationUnit.SelectedItem.ToString(), "length")
            factor = lUM.scale
            lNewNick = lUM.nick

            lblDeltaAltitudeUM.Text = lNewNick

            ' SetMinimumMaximumElevation runs before the value is reassigned, and the limits are
            ' then rebuilt below from the converted value.
            SetMinimumMaximumElevation()

            ' Conversione del valore
            numDeltaAltitude.Value = CType(CType(numDeltaAltitude.Value, Double) * mElevationScale / factor, Decimal)

            ' Conversione dei limiti
            numDeltaAltitude.Minimum = Math.Min(CType(-1000.0 / factor, Decimal), numDeltaAltitude.Value)

            numDeltaAltitude.Maximum = Math.Max(CType(1000.0 / factor, Decimal), numDeltaAltitude.Value)

            ' Valori aggiornati
            mElevationScale = factor
            ' Scale and nick are saved only after the conversion, because the formula above needs
            ' the old scale as the source unit.
            mElevationNick = lNewNick

        Catch ex As Exception
            App.FatalError(New ErrorMessage(ex))
            End
        End Try
    End Sub

    Private Sub ConvertValueSpeed()
        Dim factor As Double
        Dim lNewNick As String
        Dim lUM As Cartography.XsdConversionUnits.conversionUnitType

        Try
            lUM = Cartography.FunctionsXml.GetConversionUnitByNick(Cartography.App.gConversionUnits, cboSpeedDistanceUnit.SelectedItem.ToString(), "length")

            ' The per-hour factor is the length scale, multiplied by 60 for minutes and 3600 for
            ' seconds; scale 1 with "min" gives 60, so a speed of 5 at old scale 1 becomes 5 ÷ 60
            ' ≈ 0.083.
            Select Case cboSpeedTimeUnit.SelectedItem.ToString()
                Case "h"
                    factor = lUM.scale
                Case "min"
                    factor = lUM.scale * 60.0
                Case "sec"
                    factor = lUM.scale * 3600.0
            End Select

            ' The label reads as the length nick, a slash, then the time unit text, and is shared
            ' by the walking and cycling speed labels.
            lNewNick = lUM.nick + "/" + cboSpeedTimeUnit.SelectedItem.ToString()

            lblStatisticFlatWalkSpeedUM.Text = lNewNick
            lblStatisticFlatBikeSpeedUM.Text = lNewNick

            SetMinimumMaximumSpeed()

            ' Conversione del valore
            numStatisticFlatWalkSpeed.Value = CType(CType(numStatisticFlatWalkSpeed.Value, Double) * mSpeedScale / factor, Decimal)
            numStatisticFlatBikeSpeed.Value = CType(CType(numStatisticFlatBikeSpeed.Value, Double) * mSpeedScale / factor, Decimal)
            numStatisticAverageCarSpeed.Value = CType(CType(numStatisticAverageCarSpeed.Value, Double) * mSpeedScale / factor, Decimal)

            ' Conversione dei limiti
            numStatisticFlatWalkSpeed.Minimum = Math.Min(CType(1.0 / factor * 1000.0, Decimal), numStatisticFlatWalkSpeed.Value)
            numStatisticFlatBikeSpeed.Minimum = Math.Min(CType(10.0 / factor * 1000.0, Decimal), numStatisticFlatBikeSpeed.Value)
            numStatisticAverageCarSpeed.Minimum = Math.Min(CType(10.0 / factor * 1000.0, Decimal), numStatisticAverageCarSpeed.Value)

            numStatisticFlatWalkSpeed.Maximum = Math.Max(CType(10.0 / factor * 1000.0, Decimal), numStatisticFlatWalkSpeed.Value)
            numStatisticFlatBikeSpeed.Maximum = Math.Max(CType(50.0 / factor * 1000.0, Decimal), numStatisticFlatBikeSpeed.Value)
            numStatisticAverageCarSpeed.Maximum = Math.Max(CType(100.0 / factor * 1000.0, Decimal), numStatisticAverageCarSpeed.Value)

            ' Valori aggiornati
            mSpeedScale = factor
            ' The stored scale and nick become the source unit for the next speed conversion.
            mSpeedScale = factor
            mSpeedNick = lNewNick

        Catch ex As Exception
            App.FatalError(New ErrorMessage(ex))
            End
        End Try
    End Sub

    Private Sub ConvertValueWeight()
        Dim factor As Double
        Dim lNewNick As String
        Dim lUM As Cartography.XsdConversionUnits.conversionUnitType

        Try
            ' Weight units come from the "weight" group, and one nick labels the body, backpack
            ' and bike weights.
            lUM = Cartography.FunctionsXml.GetConversionUnitByNick(Cartography.App.gConversionUnits, cboWeightUnit.SelectedItem.ToString(), "weight")
            factor = lUM.scale
            lNewNick = lUM.nick

            lblStatisticBodyWeightUM.Text = lNewNick
            lblStatisticBackpackWeightUM.Text = lNewNick
            lblStatisticBikeWeightUM.Text = lNewNick

            SetMinimumMaximumWeight()

            ' Conversione dei valori
            numStatisticBodyWeight.Value = CType(CType(numStatisticBodyWeight.Value, Double) * mWeightScale / factor, Decimal)
            numStatisticBackpackWeight.Value = CType(CType(numStatisticBackpackWeight.Value, Double) * mWeightScale / factor, Decimal)
            numStatisticBikeWeight.Value = CType(CType(numStatisticBikeWeight.Value, Double) * mWeightScale / factor, Decimal)

            ' Conversione dei limiti
            numStatisticBodyWeight.Minimum = Math.Min(CType(-1000.0 / factor, Decimal), numStatisticBodyWeight.Value)
            numStatisticBackpackWeight.Minimum = Math.Min(CType(-1000.0 / factor, Decimal), numStatisticBackpackWeight.Value)
            numStatisticBikeWeight.Minimum = Math.Min(CType(-1000.0 / factor, Decimal), numStatisticBikeWeight.Value)

            numStatisticBodyWeight.Maximum = Math.Max(CType(1000.0 / factor, Decimal), numStatisticBodyWeight.Value)
            numStatisticBackpackWeight.Maximum = Math.Max(CType(1000.0 / factor, Decimal), numStatisticBackpackWeight.Value)
            numStatisticBikeWeight.Maximum = Math.Max(CType(1000.0 / factor, Decimal), numStatisticBikeWeight.Value)

            ' Valori aggiornati
            mWeightScale = factor

        Catch ex As Exception
            App.FatalError(New ErrorMessage(ex))
            End
        End Try
    End Sub

    ''' <summary>
    ''' Marks the clicked link visited and opens its LinkData with Process.Start; if starting fails,
    ''' only the InvalidHref message is shown, with {0} replaced by that data, while any other error
    ''' is fatal.
    ''' </summary>
    Private Sub lnkOpenRouteService_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles lnkOpenRouteService.LinkClicked
        Try
            lnkOpenRouteService.Links(lnkOpenRouteService.Links.IndexOf(e.Link)).Visited = True
            Try
                Process.Start(e.Link.LinkData.ToString())
            Catch ex As Exception
                MessageBox.Show(My.Resources.Messages.InvalidHref.Replace("{0}", e.Link.LinkData.ToString()), Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Stop)
            End Try

        Catch ex As Exception
            App.FatalError(New ErrorMessage(ex))
            End
        End Try

    End Sub

#End Region


End Class
