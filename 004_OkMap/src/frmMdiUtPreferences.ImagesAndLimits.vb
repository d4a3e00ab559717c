' Refreshes the preference form's icon previews and keeps its numeric up-down fields in step with
' the chosen units and decimal counts. ImpostaImmagini loads the icon path typed in each text box,
' falling back to a built-in placeholder. It hands each bitmap to SetPreview, which shows a copy
' sized by ScaleBitmap and disposes both the loaded bitmap and the preview it replaces. The
' SetMinimumMaximum methods open chosen fields to the whole Decimal range, and the SetDecimal
' methods copy the digit count picked in a combo box into them. ConvertValueShortDistance relies
' on that widening: it opens the limits, rescales each value from the unit stored in
' mShortDistanceScale to the one just chosen, sets new limits around the result and records the
' new unit. The outer Try of each method passes its exception to App.FatalError and then ends the
' program with End.
Imports Cartography
Imports WinForm

Partial Friend Class frmMdiUtPreferences
    Inherits WeifenLuo.WinFormsUI.Docking.DockContent

    ''' <summary>
    ''' Rebuilds all twelve icon previews at objScalePercent percent of their natural size. Each
    ''' path/picture pair runs the same load, fallback, transparency and preview steps, so a new
    ''' icon setting needs another block of the same shape.
    ''' </summary>
    Private Sub ImpostaImmagini(ByVal objScalePercent As Integer)
        Try
            ' One variable serves every block. This works because SetPreview disposes each bitmap
            ' before the next assignment, so two loaded images are never alive at once.
            Dim bmp As Drawing.Bitmap = Nothing

            Try
                ' The constructor throws on an empty box, a missing file or a file that isn't a
                ' readable image. Catching that here swaps in the placeholder, so one bad path
                ' neither stops the other previews nor reaches the outer fatal handler.
                bmp = New Drawing.Bitmap(txtNorthBitmap.Text)
            Catch ex As Exception
                bmp = My.Resources.imgVarie.noimg
            End Try
            ' Transparency is applied to the full-size image, placeholder included. It has to
            ' happen here because SetPreview disposes bmp right after making the scaled copy.
            bmp.MakeTransparent()
            ' Every preview uses the same percent, so all icons keep their relative sizes.
            SetPreview(Me.picNorthBitmap, bmp, objScalePercent)

            Try
                bmp = New Drawing.Bitmap(txtWaypointPosBitmap.Text)
            Catch ex As Exception
                bmp = My.Resources.imgVarie.noimg
            End Try
            bmp.MakeTransparent()
            SetPreview(Me.picWaypointPosBitmap, bmp, objScalePercent)

            Try
                bmp = New Drawing.Bitmap(txtRouteWaypointPosBitmap.Text)
            Catch ex As Exception
                bmp = My.Resources.imgVarie.noimg
            End Try
            bmp.MakeTransparent()
            SetPreview(Me.picRouteWaypointPosBitmap, bmp, objScalePercent)


            Try
                bmp = New Drawing.Bitmap(txtTrackEndPosBitmap.Text)
            Catch ex As Exception
                bmp = My.Resources.imgVarie.noimg
            End Try
            bmp.MakeTransparent()
            SetPreview(Me.picTrackEndPosBitmap, bmp, objScalePercent)


            Try
                bmp = New Drawing.Bitmap(txtPhotoPosBitmap.Text)
            Catch ex As Exception
                bmp = My.Resources.imgVarie.noimg
            End Try
            bmp.MakeTransparent()
            SetPreview(Me.picPhotoPosBitmap, bmp, objScalePercent)

            Try
                bmp = New Drawing.Bitmap(txtMapIconPosBitmap.Text)
            Catch ex As Exception
                bmp = My.Resources.imgVarie.noimg
            End Try
            bmp.MakeTransparent()
            SetPreview(Me.picMapIconPosBitmap, bmp, objScalePercent)


            Try
                bmp = New Drawing.Bitmap(txtGeoRefPosBitmap.Text)
            Catch ex As Exception
                bmp = My.Resources.imgVarie.noimg
            End Try
            bmp.MakeTransparent()
            SetPreview(Me.picGeoRefPosBitmap, bmp, objScalePercent)

            Try
                bmp = New Drawing.Bitmap(txtGeoRefPosBitmapWarn.Text)
            Catch ex As Exception
                bmp = My.Resources.imgVarie.noimg
            End Try
            bmp.MakeTransparent()
            SetPreview(Me.picGeoRefPosBitmapWarn, bmp, objScalePercent)


            Try
                bmp = New Drawing.Bitmap(txtRoutingStartPosBitmap.Text)
            Catch ex As Exception
                bmp = My.Resources.imgVarie.noimg
            End Try
            bmp.MakeTransparent()
            SetPreview(Me.picRoutingStartPosBitmap, bmp, objScalePercent)

            Try
                bmp = New Drawing.Bitmap(txtRoutingInterPosBitmap.Text)
            Catch ex As Exception
                bmp = My.Resources.imgVarie.noimg
            End Try
            bmp.MakeTransparent()
            SetPreview(Me.picRoutingInterPosBitmap, bmp, objScalePercent)

            Try
                bmp = New Drawing.Bitmap(txtRoutingEndPosBitmap.Text)
            Catch ex As Exception
                bmp = My.Resources.imgVarie.noimg
            End Try
            bmp.MakeTransparent()
            SetPreview(Me.picRoutingEndPosBitmap, bmp, objScalePercent)

            Try
                bmp = New Drawing.Bitmap(txtNavPosBitmap.Text)
            Catch ex As Exception
                bmp = My.Resources.imgVarie.noimg
            End Try
            bmp.MakeTransparent()
            SetPreview(Me.picNavPosBitmap, bmp, objScalePercent)

        Catch ex As Exception
            ' End terminates the whole application after the error is reported, so an error while
            ' building a preview never returns to the caller.
            App.FatalError(New ErrorMessage(ex))
            End
        End Try
    End Sub
    ''' <summary>
    ''' Shows the bitmap scaled in the picture box, then releases the bitmap (and with it its file)
    ''' and the picture shown before.
    ''' </summary>
    Private Sub SetPreview(ByVal pic As PictureBox, ByVal bmp As Bitmap, ByVal objScalePercent As Integer)
        ' The old image is taken before the swap and disposed only after the picture box points at
        ' the new one. Disposing it first would leave the box briefly holding a disposed image.
        Dim old As Image = pic.Image
        pic.Image = ScaleBitmap(bmp, objScalePercent)
        bmp.Dispose()
        If old IsNot Nothing Then old.Dispose()
    End Sub
    ''' <summary>
    ''' Builds a new bitmap of the scaled size and leaves the source untouched; the caller still
    ''' owns and disposes bmp. For example, a 32×32 icon at 150 becomes 48×48, and at 50 a 25-pixel
    ''' side gives 12.5, which CInt rounds to even, 12.
    ''' </summary>
    Private Function ScaleBitmap(ByVal bmp As Bitmap, ByVal objScalePercent As Single) As Bitmap
        Try
            ' A percent small enough to round a side to 0 (for example, 1 on a 32-pixel icon gives
            ' 0.32 → 0) makes the Bitmap constructor throw. That path goes to FatalError and ends
            ' the program.
            Return New Bitmap(bmp, CInt(bmp.Width * objScalePercent / 100.0F), CInt(bmp.Height * objScalePercent / 100.0F))
        Catch ex As Exception
            App.FatalError(New ErrorMessage(ex))
            End
        End Try
    End Function
    ''' <summary>
    ''' Removes the limits from the eighteen short-distance fields. NumericUpDown rejects a Value
    ''' outside Minimum..Maximum, so a value rescaled to another unit could fail against the old
    ''' bounds. ConvertValueShortDistance calls this just before rewriting the values.
    ''' </summary>
    Private Sub SetMinimumMaximumDistance()
        Try
            ' All Minimums are lowered before any Maximum is raised. Both moves only widen the
            ' range, so the current Value is never clamped during the change.
            Me.numWaypointProxCircleWidth.Minimum = Decimal.MinValue
            Me.numSoundDistance.Minimum = Decimal.MinValue
            Me.numRouteProxCircleWidth.Minimum = Decimal.MinValue
            Me.numTrackProxCircleWidth.Minimum = Decimal.MinValue
            Me.numTrackBandWidth.Minimum = Decimal.MinValue
            Me.numFreeHand.Minimum = Decimal.MinValue
            Me.numTrackClusterRadius.Minimum = Decimal.MinValue
            Me.numTrackPointsSpacing.Minimum = Decimal.MinValue
            Me.numAltProfileProximityWpt.Minimum = Decimal.MinValue
            Me.numAltProfileProximityTop.Minimum = Decimal.MinValue
            Me.numStatisticDistanceForSlope.Minimum = Decimal.MinValue
            Me.numStatisticDemResolution.Minimum = Decimal.MinValue
            Me.numStatisticMaxObstacleDistance.Minimum = Decimal.MinValue
            Me.numVectPieRay.Minimum = Decimal.MinValue
            Me.numTracklogDistance.Minimum = Decimal.MinValue
            Me.numGeoRefGcpWarningThreshold.Minimum = Decimal.MinValue
            Me.numAnchorDistance.Minimum = Decimal.MinValue
            Me.numProximityWptDistance.Minimum = Decimal.MinValue

            Me.numWaypointProxCircleWidth.Maximum = Decimal.MaxValue
            Me.numSoundDistance.Maximum = Decimal.MaxValue
            Me.numRouteProxCircleWidth.Maximum = Decimal.MaxValue
            Me.numTrackProxCircleWidth.Maximum = Decimal.MaxValue
            Me.numTrackBandWidth.Maximum = Decimal.MaxValue
            Me.numFreeHand.Maximum = Decimal.MaxValue
            Me.numTrackClusterRadius.Maximum = Decimal.MaxValue
            Me.numTrackPointsSpacing.Maximum = Decimal.MaxValue
            Me.numAltProfileProximityWpt.Maximum = Decimal.MaxValue
            Me.numAltProfileProximityTop.Maximum = Decimal.MaxValue
            Me.numStatisticDistanceForSlope.Maximum = Decimal.MaxValue
            Me.numStatisticDemResolution.Maximum = Decimal.MaxValue
            Me.numStatisticMaxObstacleDistance.Maximum = Decimal.MaxValue
            Me.numVectPieRay.Maximum = Decimal.MaxValue
            Me.numTracklogDistance.Maximum = Decimal.MaxValue
            Me.numGeoRefGcpWarningThreshold.Maximum = Decimal.MaxValue
            Me.numAnchorDistance.Maximum = Decimal.MaxValue
            Me.numProximityWptDistance.Maximum = Decimal.MaxValue
        Catch ex As Exception
            App.FatalError(New ErrorMessage(ex))
            End
        End Try
    End Sub
    ''' <summary>
    ''' Applies the same full-range widening to the single elevation field.
    ''' </summary>
    Private Sub SetMinimumMaximumElevation()
        Try
            Me.numDeltaAltitude.Minimum = Decimal.MinValue
            Me.numDeltaAltitude.Maximum = Decimal.MaxValue
        Catch ex As Exception
            App.FatalError(New ErrorMessage(ex))
            End
        End Try
    End Sub
    ''' <summary>
    ''' Applies the same full-range widening to the three speed fields, so any later Value
    ''' assignment stays inside the limits.
    ''' </summary>
    Private Sub SetMinimumMaximumSpeed()
        Try
            Me.numStatisticFlatWalkSpeed.Minimum = Decimal.MinValue
            Me.numStatisticFlatWalkSpeed.Maximum = Decimal.MaxValue

            Me.numStatisticFlatBikeSpeed.Minimum = Decimal.MinValue
            Me.numStatisticFlatBikeSpeed.Maximum = Decimal.MaxValue

            Me.numStatisticAverageCarSpeed.Minimum = Decimal.MinValue
            Me.numStatisticAverageCarSpeed.Maximum = Decimal.MaxValue

        Catch ex As Exception
            App.FatalError(New ErrorMessage(ex))
            End
        End Try
    End Sub
    ''' <summary>
    ''' Applies the same full-range widening to the three weight fields.
    ''' </summary>
    Private Sub SetMinimumMaximumWeight()
        Try
            Me.numStatisticBodyWeight.Minimum = Decimal.MinValue
            Me.numStatisticBodyWeight.Maximum = Decimal.MaxValue

            Me.numStatisticBackpackWeight.Minimum = Decimal.MinValue
            Me.numStatisticBackpackWeight.Maximum = Decimal.MaxValue

            Me.numStatisticBikeWeight.Minimum = Decimal.MinValue
            Me.numStatisticBikeWeight.Maximum = Decimal.MaxValue

        Catch ex As Exception
            App.FatalError(New ErrorMessage(ex))
            End
        End Try
    End Sub
    ''' <summary>
    ''' Applies the digit count chosen in cboShortDistanceDecimal to the same eighteen fields that
    ''' SetMinimumMaximumDistance and ConvertValueShortDistance handle. Keep the three lists in step
    ''' when a field is added.
    ''' </summary>
    Private Sub SetDecimalShortDistance()
        Try
            ' The selection is read again for every field. No selection (Nothing) raises
            ' NullReferenceException, text that isn't an integer fails in CInt, and a count
            ' outside the control's accepted range throws; each of these ends the program through
            ' FatalError.
            Me.numWaypointProxCircleWidth.DecimalPlaces = CInt(Me.cboShortDistanceDecimal.SelectedItem.ToString)
            Me.numSoundDistance.DecimalPlaces = CInt(Me.cboShortDistanceDecimal.SelectedItem.ToString)
            Me.numRouteProxCircleWidth.DecimalPlaces = CInt(Me.cboShortDistanceDecimal.SelectedItem.ToString)
            Me.numTrackProxCircleWidth.DecimalPlaces = CInt(Me.cboShortDistanceDecimal.SelectedItem.ToString)
            Me.numTrackBandWidth.DecimalPlaces = CInt(Me.cboShortDistanceDecimal.SelectedItem.ToString)
            Me.numFreeHand.DecimalPlaces = CInt(Me.cboShortDistanceDecimal.SelectedItem.ToString)
            Me.numTrackClusterRadius.DecimalPlaces = CInt(Me.cboShortDistanceDecimal.SelectedItem.ToString)
            Me.numTrackPointsSpacing.DecimalPlaces = CInt(Me.cboShortDistanceDecimal.SelectedItem.ToString)
            Me.numAltProfileProximityWpt.DecimalPlaces = CInt(Me.cboShortDistanceDecimal.SelectedItem.ToString)
            Me.numAltProfileProximityTop.DecimalPlaces = CInt(Me.cboShortDistanceDecimal.SelectedItem.ToString)
            Me.numStatisticDistanceForSlope.DecimalPlaces = CInt(Me.cboShortDistanceDecimal.SelectedItem.ToString)
            Me.numStatisticDemResolution.DecimalPlaces = CInt(Me.cboShortDistanceDecimal.SelectedItem.ToString)
            Me.numStatisticMaxObstacleDistance.DecimalPlaces = CInt(Me.cboShortDistanceDecimal.SelectedItem.ToString)
            Me.numVectPieRay.DecimalPlaces = CInt(Me.cboShortDistanceDecimal.SelectedItem.ToString)
            Me.numTracklogDistance.DecimalPlaces = CInt(Me.cboShortDistanceDecimal.SelectedItem.ToString)
            Me.numGeoRefGcpWarningThreshold.DecimalPlaces = CInt(Me.cboShortDistanceDecimal.SelectedItem.ToString)
            Me.numAnchorDistance.DecimalPlaces = CInt(Me.cboShortDistanceDecimal.SelectedItem.ToString)
            Me.numProximityWptDistance.DecimalPlaces = CInt(Me.cboShortDistanceDecimal.SelectedItem.ToString)
        Catch ex As Exception
            App.FatalError(New ErrorMessage(ex))
            End
        End Try
    End Sub

    ''' <summary>
    ''' Same as the short-distance case, for numDeltaAltitude only, driven by cboElevationDecimal.
    ''' </summary>
    Private Sub SetDecimalElevation()
        Try
            Me.numDeltaAltitude.DecimalPlaces = CInt(Me.cboElevationDecimal.SelectedItem.ToString)
        Catch ex As Exception
            App.FatalError(New ErrorMessage(ex))
            End
        End Try
    End Sub
    ''' <summary>
    ''' The three speed fields all take their digit count from cboSpeedDecimal.
    ''' </summary>
    Private Sub SetDecimalSpeed()
        Try
            Me.numStatisticFlatWalkSpeed.DecimalPlaces = CInt(Me.cboSpeedDecimal.SelectedItem.ToString)
            Me.numStatisticFlatBikeSpeed.DecimalPlaces = CInt(Me.cboSpeedDecimal.SelectedItem.ToString)
            Me.numStatisticAverageCarSpeed.DecimalPlaces = CInt(Me.cboSpeedDecimal.SelectedItem.ToString)
        Catch ex As Exception
            App.FatalError(New ErrorMessage(ex))
            End
        End Try
    End Sub
    ''' <summary>
    ''' The three weight fields all take their digit count from cboWeightDecimal.
    ''' </summary>
    Private Sub SetDecimalWeight()
        Try
            Me.numStatisticBodyWeight.DecimalPlaces = CInt(Me.cboWeightDecimal.SelectedItem.ToString)
            Me.numStatisticBackpackWeight.DecimalPlaces = CInt(Me.cboWeightDecimal.SelectedItem.ToString)
            Me.numStatisticBikeWeight.DecimalPlaces = CInt(Me.cboWeightDecimal.SelectedItem.ToString)
        Catch ex As Exception
            App.FatalError(New ErrorMessage(ex))
            End
        End Try
    End Sub
    ''' <summary>
    ''' Re-expresses every short-distance setting in the unit just picked in cboShortDistanceUnit.
    ''' It updates the unit labels, converts the values, rebuilds the limits and finally stores the
    ''' new unit as the base for the next conversion. mShortDistanceScale must therefore hold the
    ''' scale of the unit the values are shown in when this runs.
    ''' </summary>
    Private Sub ConvertValueShortDistance()
        Try
            Dim cu As XsdConversionUnits.conversionUnitType
            ' The combo text is used as the unit's nick and looked up in the "length" group of the
            ' global conversion-unit table. The returned scale and nick drive the rest of the
            ' method.
            cu = Cartography.FunctionsXml.GetConversionUnitByNick(Cartography.App.gConversionUnits, Me.cboShortDistanceUnit.SelectedItem.ToString, "length")
            Dim scale As Double = cu.scale
            Dim nick As String = cu.nick
            ' Every unit label gets the nick of the new unit. lblDeltaAltitudeUM is among them,
            ' while numDeltaAltitude's limits and decimals come from the elevation methods.
            Me.lblWaypointProxCircleWidthUM.Text = nick
            Me.lblSoundDistanceUM.Text = nick
            Me.lblRouteProxCircleWidthUM.Text = nick
            Me.lblTrackProxCircleWidthUM.Text = nick
            Me.lblTrackBandWidthUM.Text = nick
            Me.lblFreeHandUM.Text = nick
            Me.lblTrackClusterRadiusUM.Text = nick
            Me.lblTrackPointsSpacingUM.Text = nick
            Me.lblAltProfileProximityWptUM.Text = nick
            Me.lblAltProfileProximityTopUM.Text = nick
            Me.lblStatisticDistanceForSlopeUM.Text = nick
            Me.lblVectPieRayUM.Text = nick
            Me.lblTracklogDistanceUM.Text = nick
            Me.lblDeltaAltitudeUM.Text = nick
            Me.lblGeoRefGcpWarningThresholdUM.Text = nick
            Me.lblAnchorDistanceUM.Text = nick
            Me.lblProximityWptDistanceUM.Text = nick
            ' The limits must be opened before the Value assignments below. A converted value can
            ' fall outside the old unit's bounds, and the Value setter would throw.
            SetMinimumMaximumDistance()
            ' The new value is the old value times the old scale divided by the new scale,
            ' computed in Double and turned back into Decimal. For example, with
            ' mShortDistanceScale 1 and a new scale of 1000, a value of 2500 becomes 2.5. A scale
            ' of 0 gives an infinite Double that CDec can't convert, so the program ends through
            ' FatalError.
            Me.numWaypointProxCircleWidth.Value = CDec(CDbl(Me.numWaypointProxCircleWidth.Value) * mShortDistanceScale / scale)
            Me.numSoundDistance.Value = CDec(CDbl(Me.numSoundDistance.Value) * mShortDistanceScale / scale)
            Me.numRouteProxCircleWidth.Value = CDec(CDbl(Me.numRouteProxCircleWidth.Value) * mShortDistanceScale / scale)
            Me.numTrackProxCircleWidth.Value = CDec(CDbl(Me.numTrackProxCircleWidth.Value) * mShortDistanceScale / scale)
            Me.numTrackBandWidth.Value = CDec(CDbl(Me.numTrackBandWidth.Value) * mShortDistanceScale / scale)
            Me.numFreeHand.Value = CDec(CDbl(Me.numFreeHand.Value) * mShortDistanceScale / scale)
            Me.numTrackClusterRadius.Value = CDec(CDbl(Me.numTrackClusterRadius.Value) * mShortDistanceScale / scale)
            Me.numTrackPointsSpacing.Value = CDec(CDbl(Me.numTrackPointsSpacing.Value) * mShortDistanceScale / scale)
            Me.numAltProfileProximityWpt.Value = CDec(CDbl(Me.numAltProfileProximityWpt.Value) * mShortDistanceScale / scale)
            Me.numAltProfileProximityTop.Value = CDec(CDbl(Me.numAltProfileProximityTop.Value) * mShortDistanceScale / scale)
            Me.numStatisticDistanceForSlope.Value = CDec(CDbl(Me.numStatisticDistanceForSlope.Value) * mShortDistanceScale / scale)
            Me.numStatisticDemResolution.Value = CDec(CDbl(Me.numStatisticDemResolution.Value) * mShortDistanceScale / scale)
            Me.numStatisticMaxObstacleDistance.Value = CDec(CDbl(Me.numStatisticMaxObstacleDistance.Value) * mShortDistanceScale / scale)
            Me.numVectPieRay.Value = CDec(CDbl(Me.numVectPieRay.Value) * mShortDistanceScale / scale)
            Me.numTracklogDistance.Value = CDec(CDbl(Me.numTracklogDistance.Value) * mShortDistanceScale / scale)
            Me.numGeoRefGcpWarningThreshold.Value = CDec(CDbl(Me.numGeoRefGcpWarningThreshold.Value) * mShortDistanceScale / scale)
            Me.numAnchorDistance.Value = CDec(CDbl(Me.numAnchorDistance.Value) * mShortDistanceScale / scale)
            Me.numProximityWptDistance.Value = CDec(CDbl(Me.numProximityWptDistance.Value) * mShortDistanceScale / scale)

            ' Each lower limit is a base number divided by the new scale, lowered to the current
            ' value if that is smaller. For example, at scale 1000 the base 1 gives 0.001, and a
            ' value of 0.0005 makes the Minimum 0.0005. This keeps the converted value inside the
            ' new range, so it is never clamped.
            Me.numWaypointProxCircleWidth.Minimum = Math.Min((New Decimal(CDbl(1) / scale)), Me.numWaypointProxCircleWidth.Value)
            Me.numSoundDistance.Minimum = Math.Min((New Decimal(CDbl(1) / scale)), Me.numSoundDistance.Value)
            Me.numRouteProxCircleWidth.Minimum = Math.Min((New Decimal(CDbl(1) / scale)), Me.numRouteProxCircleWidth.Value)
            Me.numTrackProxCircleWidth.Minimum = Math.Min((New Decimal(CDbl(1) / scale)), Me.numTrackProxCircleWidth.Value)
            Me.numTrackBandWidth.Minimum = Math.Min((New Decimal(CDbl(1) / scale)), Me.numTrackBandWidth.Value)
            Me.numFreeHand.Minimum = Math.Min((New Decimal(CDbl(1) / scale)), Me.numFreeHand.Value)
            ' The base numbers differ per field: cluster radius 10, point spacing 5, slope
            ' distance 10, DEM resolution 30 and obstacle distance 1000. The rest use 1. All are
            ' divided by the same scale.
            Me.numTrackClusterRadius.Minimum = Math.Min((New Decimal(CDbl(10) / scale)), Me.numTrackClusterRadius.Value)
            Me.numTrackPointsSpacing.Minimum = Math.Min((New Decimal(CDbl(5) / scale)), Me.numTrackPointsSpacing.Value)
            Me.numAltProfileProximityWpt.Minimum = Math.Min((New Decimal(CDbl(1) / scale)), Me.numAltProfileProximityWpt.Value)
            Me.numAltProfileProximityTop.Minimum = Math.Min((New Decimal(CDbl(1) / scale)), Me.numAltProfileProximityTop.Value)
            Me.numStatisticDistanceForSlope.Minimum = Math.Min((New Decimal(CDbl(10) / scale)), Me.numStatisticDistanceForSlope.Value)
            Me.numStatisticDemResolution.Minimum = Math.Min((New Decimal(CDbl(30) / scale)), Me.numStatisticDemResolution.Value)
            Me.numStatisticMaxObstacleDistance.Minimum = Math.Min((New Decimal(CDbl(1000) / scale)), Me.numStatisticMaxObstacleDistance.Value)
            Me.numVectPieRay.Minimum = Math.Min((New Decimal(CDbl(1) / scale)), Me.numVectPieRay.Value)
            Me.numTracklogDistance.Minimum = Math.Min((New Decimal(CDbl(1) / scale)), Me.numTracklogDistance.Value)
            Me.numGeoRefGcpWarningThreshold.Minimum = Math.Min((New Decimal(CDbl(1) / scale)), Me.numGeoRefGcpWarningThreshold.Value)
            Me.numAnchorDistance.Minimum = Math.Min((New Decimal(CDbl(1) / scale)), Me.numAnchorDistance.Value)
            Me.numProximityWptDistance.Minimum = Math.Min((New Decimal(CDbl(1) / scale)), Me.numProximityWptDistance.Value)


            ' Each upper limit is raised to the current value when that exceeds base divided by
            ' scale. For example, the cluster radius base 40 at scale 1000 gives 0.04, and a value
            ' of 0.05 sets the Maximum to 0.05. Minimums are set first while the Maximum is still
            ' Decimal.MaxValue, so no Minimum ever exceeds its Maximum.
            Me.numWaypointProxCircleWidth.Maximum = Math.Max((New Decimal(CDbl(10000) / scale)), Me.numWaypointProxCircleWidth.Value)
            Me.numSoundDistance.Maximum = Math.Max((New Decimal(CDbl(10000) / scale)), Me.numSoundDistance.Value)
            Me.numRouteProxCircleWidth.Maximum = Math.Max((New Decimal(CDbl(10000) / scale)), Me.numRouteProxCircleWidth.Value)
            Me.numTrackProxCircleWidth.Maximum = Math.Max((New Decimal(CDbl(10000) / scale)), Me.numTrackProxCircleWidth.Value)
            Me.numTrackBandWidth.Maximum = Math.Max((New Decimal(CDbl(1000) / scale)), Me.numTrackBandWidth.Value)
            Me.numFreeHand.Maximum = Math.Max((New Decimal(CDbl(100) / scale)), Me.numFreeHand.Value)
            Me.numTrackClusterRadius.Maximum = Math.Max((New Decimal(CDbl(40) / scale)), Me.numTrackClusterRadius.Value)
            Me.numTrackPointsSpacing.Maximum = Math.Max((New Decimal(CDbl(1000) / scale)), Me.numTrackPointsSpacing.Value)
            Me.numAltProfileProximityWpt.Maximum = Math.Max((New Decimal(CDbl(500) / scale)), Me.numAltProfileProximityWpt.Value)
            Me.numAltProfileProximityTop.Maximum = Math.Max((New Decimal(CDbl(500) / scale)), Me.numAltProfileProximityTop.Value)
            Me.numStatisticDistanceForSlope.Maximum = Math.Max((New Decimal(CDbl(100) / scale)), Me.numStatisticDistanceForSlope.Value)
            Me.numStatisticDemResolution.Maximum = Math.Max((New Decimal(CDbl(100) / scale)), Me.numStatisticDemResolution.Value)
            Me.numStatisticMaxObstacleDistance.Maximum = Math.Max((New Decimal(CDbl(5000) / scale)), Me.numStatisticMaxObstacleDistance.Value)
            Me.numVectPieRay.Maximum = Math.Max((New Decimal(CDbl(10000) / scale)), Me.numVectPieRay.Value)
            Me.numTracklogDistance.Maximum = Math.Max((New Decimal(CDbl(1000) / scale)), Me.numTracklogDistance.Value)
            Me.numGeoRefGcpWarningThreshold.Maximum = Math.Max((New Decimal(CDbl(100) / scale)), Me.numGeoRefGcpWarningThreshold.Value)
            Me.numAnchorDistance.Maximum = Math.Max((New Decimal(CDbl(1000) / scale)), Me.numAnchorDistance.Value)
            Me.numProximityWptDistance.Maximum = Math.Max((New Decimal(CDbl(1000) / scale)), Me.numProximityWptDistance.Value)


            ' The new unit is recorded only after all fields are converted. The next call then
            ' converts from this unit, and the stored nick matches the labels.
            Me.mShortDistanceScale = scale
            Me.mShortDistanceNick = nick
        Catch ex As Exception
            App.FatalError(New ErrorMessage(ex))
            End
        End Try
    End Sub
End Class
