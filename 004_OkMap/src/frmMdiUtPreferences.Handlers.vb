Imports WinForm

' The form's buttons, combos and boxes that pick colours, fonts, folders and files, change units
' and decimals or check a setting; and CaricaCombo, which fills the lists the form reads.
Partial Friend Class frmMdiUtPreferences
    Inherits WeifenLuo.WinFormsUI.Docking.DockContent

#Region "Combo"

    ''' <summary>
    ''' Fills every list of the form before ImpostaCampi selects the stored values in it: units from
    ''' the conversion units, datums, GPS makers, serial ports, coordinate formats and fixed lists.
    ''' </summary>
    Private Sub CaricaCombo()
        ' Every list is filled once, in the order below, and the order of items in each list
        ' matters: other code selects and reads values by index, as the comments below note. Any
        ' exception reaches the Catch at the end, which reports it and ends the program, so the
        ' form is never used with some lists filled and others empty.
        Try
            'general
            Dim languages As New List(Of KeyValuePair(Of String, String))
            ' App.gLanguages holds culture names, and each one becomes a pair of that name and the
            ' language's own name for itself; for example, "en" is paired with "English". A name
            ' the runtime does not know makes GetCultureInfo throw, which ends the program through
            ' the Catch below.
            For Each language As String In App.gLanguages
                languages.Add(New KeyValuePair(Of String, String)(language, Globalization.CultureInfo.GetCultureInfo(language).NativeName))
            Next
            ' DisplayMember and ValueMember are set before DataSource so the binding starts with
            ' them. The list then shows each pair's Value, while SelectedValue returns its Key,
            ' which is the culture name.
            cboLanguage.DisplayMember = "Value"
            cboLanguage.ValueMember = "Key"
            cboLanguage.DataSource = languages
            ' The themes are added as they come, so their order is the order shown in the list.
            cboTheme.Items.AddRange(AvailableThemes)

            'units: lengths by nick (areas by their area nick), the other kinds by nick
            For Each unit As Cartography.XsdConversionUnits.conversionUnitType In Cartography.App.gConversionUnits.conversionUnitCollection
                ' Only four unit types are used, and a unit of any other type is skipped. Units
                ' keep the order they have in the conversion collection.
                Select Case unit.type
                    Case "length"
                        ' Every length unit goes into all five length-based combos, so one index
                        ' names the same unit in each. For example, with length units m, km and mi
                        ' in that order, index 1 is km in the distance, short distance, elevation,
                        ' rate and speed combos alike.
                        For Each cbo As ComboBox In {cboDistanceUnit, cboShortDistanceUnit, cboElevationUnit, cboRateDistanceUnit, cboSpeedDistanceUnit}
                            cbo.Items.Add(unit.nick)
                        Next
                        ' One area item is added for each length unit, at the same step, so the
                        ' area combo has as many items as the length combos and its index N
                        ' belongs to the length unit at index N.
                        cboAreaUnit.Items.Add(unit.nickArea)
                    Case "angle"
                        cboCourseUnit.Items.Add(unit.nick)
                    Case "weight"
                        cboWeightUnit.Items.Add(unit.nick)
                    Case "temperature"
                        cboTemperatureUnit.Items.Add(unit.nick)
                End Select
            Next
            ' The time units the rate and speed scales know (SetMeasureUnits).
            cboRateTimeUnit.Items.AddRange({"h", "min", "sec"})
            ' The speed combo gets the same three names in the same order as the rate combo, so
            ' index 0 is "h" and index 2 is "sec" in both.
            cboSpeedTimeUnit.Items.AddRange({"h", "min", "sec"})
            ' Each decimal combo gets the ten digits 0 to 9, so an item's index equals the number
            ' of decimals it stands for. Because the text is that digit, parsing the text or
            ' reading the index gives the same number; for example, index 3 is "3".
            For Each cbo As ComboBox In {cboDistanceDecimal, cboAreaDecimal, cboShortDistanceDecimal, cboElevationDecimal, cboRateDecimal, cboSpeedDecimal, cboCourseDecimal, cboWeightDecimal, cboTemperatureDecimal,
                                        cboViewDecimalDeg, cboViewDecimalMin, cboViewDecimalSec, cboViewDecimalRad, cboViewDecimalMet}
                For i As Integer = 0 To 9
                    cbo.Items.Add(i.ToString)
                Next
            Next

            'coordinates: the index is the coordinate box's tab and the view format of GetCoordString
            Dim coordFormats As String() = [Enum].GetNames(GetType(Cartography.Coordinate.TabCoordinate))
            ' The three view-format combos and the default tab combo share one list, so each
            ' position means the same format in all four.
            For Each cbo As ComboBox In {cboViewDegree, cboViewDegree2, cboViewDegree3, cboDefBoxCoordTab}
                cbo.Items.AddRange(coordFormats)
            Next
            ' Index 0 is "N" here, and index 0 is "E" in the east/west combo below.
            cboDefNorthSouth.Items.AddRange({"N", "S"})
            cboDefEastWest.Items.AddRange({"E", "W"})
            ' Only the first three format names are offered for the lon/lat grid labels. An enum
            ' with fewer than three members would throw here and end the program.
            cboGridLonLatCoordFormat.Items.AddRange({coordFormats(0), coordFormats(1), coordFormats(2)})

            'line widths
            For Each cbo As ComboBox In {cboMapsBoundsLineWidth, cboGridLonWidth, cboGridLatWidth, cboGridStdLonWidth, cboGridStdLatWidth, cboGridEastWidth, cboGridNorthWidth,
                                        cboDemAvBoundsLineWidth, cboDemNaBoundsLineWidth, cboGpxBoundsLineWidth, cboRouteLineWidth, cboTrackLineWidth, cboTrackBearingWidth,
                                        cboAltProfileGridWidth, cboAltProfileLineWidth, cboAltProfileDemLineWidth, cboAltProfileZeroLineWidth, cboAltProfilePointsWidth,
                                        cboAltProfileCommentsLineWidth, cboToponymLineWidth, cboMapCommentLineWidth, cboVectLineWidth, cboDistanceLineWidth,
                                        cboDistanceVisLineWidth, cboDistanceNotVisLineWidth, cboAreaLineWidth, cboTalkerLineWidth, cboWebserverLineWidth,
                                        cboCompassBorderWidth, cboCompassNeedlesWidth}
                ' Widths run from 1 to 10, so index = width − 1; for example, a width of 3 sits at
                ' index 2. No zero width is offered in these lists.
                For i As Integer = 1 To 10
                    cbo.Items.Add(i.ToString)
                Next
            Next

            'dem: the priorities and interpolations GetElevation knows
            cboDemPriority.Items.AddRange({"SRTM", "Others"})
            cboDemInterpolation.Items.AddRange({"Bilinear", "Level plane"})

            'gpx: in index order, what MergeFileGpx does with data already loaded
            cboActionGpx.Items.AddRange({"Append", "Replace", "Skip"})

            'tracks and altitude profile
            cboTrackColoringAccordingTo.Items.AddRange({"none", "slope", "sun exposure", "temperature", "effort"})
            ' The smoothing counts are the odd numbers from 3 to 25, which makes twelve items.
            ' Index i holds 3 + 2i, so index 4 is 11 and the last index, 11, is 25.
            For i As Integer = 3 To 25 Step 2
                cboTrackSmoothingPoints.Items.Add(i.ToString)
            Next
            ' The comment rows run from 1 to 10, so index = rows − 1.
            For i As Integer = 1 To 10
                cboAltProfileCommentsRows.Items.Add(i.ToString)
            Next

            'gps and nmea
            For Each gps As XsdGpss.gpsType In App.gGpss.gpsCollection
                cboGpsMaker.Items.Add(gps.protocol)
            Next
            ' Both transfer-datum combos get every datum name in the same order, so one index
            ' names the same datum in both.
            For Each datum As Cartography.XsdDatums.datumType In Cartography.App.gDatums.datumCollection
                cboGpsTransferDatum.Items.Add(datum.name)
                cboNmeaTransferDatum.Items.Add(datum.name)
            Next
            ' The port combos are still empty at this point, so FillSerialPorts has no text to
            ' keep. The refresh buttons make the same call later.
            FillSerialPorts(cboGpsSerialPort)
            FillSerialPorts(cboNmeaSerialPort)
            ' The words AcceptData turns into parity and stop bits.
            For Each cbo As ComboBox In {cboGpsSerialParity, cboNmeaSerialParity}
                ' The five words are the System.IO.Ports.Parity names in the order of their
                ' values, from None = 0 to Space = 4. The text and the index of an item therefore
                ' name the same parity.
                cbo.Items.AddRange({"None", "Odd", "Even", "Mark", "Space"})
            Next
            For Each cbo As ComboBox In {cboGpsSerialStopBits, cboNmeaSerialStopBits}
                ' These are the StopBits names in value order: None = 0, One = 1, Two = 2 and
                ' OnePointFive = 3.
                cbo.Items.AddRange({"None", "One", "Two", "OnePointFive"})
            Next
            For Each cbo As ComboBox In {cboGpsSerialTransferBaud, cboNmeaSerialTransferBaud}
                ' Only these six rates, from 4800 to 115200 baud, are offered, and each item's
                ' text is the number itself.
                cbo.Items.AddRange({"4800", "9600", "19200", "38400", "57600", "115200"})
            Next

            'navigation: the frequency is stored one-based, item 1 first
            For i As Integer = 1 To 9
                ' Item "1" sits at index 0, so a stored frequency of 5 is at index 4.
                cboTracklogFreq.Items.Add(i.ToString)
            Next

            'talker and listener
            For Each cbo As ComboBox In {cboTalkerEncoding, cboListenerEncoding}
                ' These are encoding names that Encoding.GetEncoding accepts, with "utf-8" at
                ' index 0.
                cbo.Items.AddRange({"utf-8", "utf-16", "us-ascii", "iso-8859-1"})
            Next

        Catch ex As Exception
            ' FatalError reports the error, and End then stops the whole program at once.
            App.FatalError(New ErrorMessage(ex))
            End
        End Try
    End Sub

    ''' <summary>The serial ports of this machine, keeping the text the combo had.</summary>
    Private Sub FillSerialPorts(ByVal cbo As ComboBox)
        ' The current text is read before Clear empties the list. Writing it back afterwards
        ' selects that port again if it is still among the names found. On a machine with no
        ' ports, GetPortNames returns an empty array and the combo has no items.
        Dim current As String = cbo.Text
        cbo.Items.Clear()
        cbo.Items.AddRange(IO.Ports.SerialPort.GetPortNames())
        cbo.Text = current
    End Sub

#End Region

#Region "Pickers"

    ''' <summary>
    ''' Each filter is a series of description and pattern pairs separated by "|", with several
    ''' patterns joined by ";". Each filter ends with an all-files pair, so any file can still be
    ''' picked.
    ''' </summary>
    Private Const cFilterBitmap As String = "Images (*.bmp, *.gif, *.jpg, *.png, *.ico)|*.bmp;*.gif;*.jpg;*.png;*.ico|All files (*.*)|*.*"
    Private Const cFilterSound As String = "Wave (*.wav)|*.wav|All files (*.*)|*.*"
    Private Const cFilterDebug As String = "Text (*.txt)|*.txt|All files (*.*)|*.*"

    ''' <summary>
    ''' Opens the colour dialog on the swatch's colour; OK puts the chosen colour on the swatch. The
    ''' custom colours are kept in the preferences either way.
    ''' </summary>
    Private Sub SelectColor(ByVal lbl As Label)
        Try
            ' The dialog opens on the swatch's current colour. The custom colour slots are loaded
            ' from the preferences before the dialog is shown and written back after it closes, so
            ' custom colours added in one picker appear in every other picker.
            ColorDialog1.Color = lbl.BackColor
            ColorDialog1.CustomColors = App.GetCustomColors()
            ' Any result except Cancel applies the colour; Cancel leaves the swatch as it was.
            If ColorDialog1.ShowDialog() <> DialogResult.Cancel Then
                lbl.BackColor = ColorDialog1.Color
            End If
            App.SaveCustomColors(ColorDialog1.CustomColors)
        Catch ex As Exception
            App.FatalError(New ErrorMessage(ex))
            End
        End Try
    End Sub

    ''' <summary>
    ''' Opens the font dialog on the sample label's font and colour; OK shows the sample in the
    ''' chosen ones. The saved style keeps no underline or strikeout, so these get a message.
    ''' </summary>
    Private Sub SelectFont(ByVal lbl As Label)
        Try
            ' ShowColor adds a colour list to the dialog, and Color starts at the label's
            ' ForeColor, so the font and its colour are picked together. FontMustExist makes the
            ' dialog reject a typed name that is not an installed font.
            FontDialog1.ShowColor = True
            FontDialog1.FontMustExist = True
            FontDialog1.Color = lbl.ForeColor
            FontDialog1.Font = lbl.Font
            If FontDialog1.ShowDialog() <> DialogResult.Cancel Then
                ' The message only informs the user: the chosen font, including any underline or
                ' strikeout, is still put on the sample below.
                If FontDialog1.Font.Underline Or FontDialog1.Font.Strikeout Then
                    MessageBox.Show(My.Resources.Messages.FontNoUnderlineStrikeout, Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Information)
                End If
                lbl.ForeColor = FontDialog1.Color
                lbl.Font = FontDialog1.Font
            End If
        Catch ex As Exception
            App.FatalError(New ErrorMessage(ex))
            End
        End Try
    End Sub

    ''' <summary>Picks a folder for the text box, starting from the one it names.</summary>
    Private Sub SelectFolder(ByVal txt As TextBox)
        Try
            ' Only OK writes the chosen folder back; Cancel leaves the text box as it is.
            FolderBrowserDialog1.SelectedPath = txt.Text
            If FolderBrowserDialog1.ShowDialog() = DialogResult.OK Then
                txt.Text = FolderBrowserDialog1.SelectedPath
            End If
        Catch ex As Exception
            App.FatalError(New ErrorMessage(ex))
            End
        End Try
    End Sub

    ''' <summary>Picks a file for the text box with the dialog given; True when one was chosen.</summary>
    Private Function SelectFile(ByVal dialog As FileDialog, ByVal txt As TextBox, ByVal filter As String) As Boolean
        Try
            ' Filter and FileName are set on every call because the same dialog serves both
            ' pictures and sounds. Without this, a sound pick could open with the image filter
            ' left from the last picture pick. Starting FileName at the box's text opens the
            ' dialog on the current file.
            dialog.Filter = filter
            dialog.FileName = txt.Text
            ' Cancel returns False and leaves the box untouched; the picture buttons use this
            ' result to skip refreshing the preview.
            If dialog.ShowDialog() <> DialogResult.OK Then Return False
            txt.Text = dialog.FileName
            Return True
        Catch ex As Exception
            App.FatalError(New ErrorMessage(ex))
            End
        End Try
    End Function

    ''' <summary>
    ''' Plays the sound file the text box names. A file that cannot be played, or a machine without
    ''' sound, only gets a message.
    ''' </summary>
    Private Sub PlaySound(ByVal txt As TextBox)
        Try
            ' The player uses whatever path the box holds now, saved or not, so a sound can be
            ' tried before the preferences are accepted. Play starts the sound and returns without
            ' waiting for it to finish.
            Dim player As New Media.SoundPlayer(txt.Text)
            ' Loaded here, inside the Try: Mono's Play loads it on a worker thread, where a fault ends the program.
            player.Load()
            player.Play()
        Catch ex As Exception
            ' A failure here is not fatal: the exception's own message is shown and the form stays
            ' open.
            MessageBox.Show(ex.Message, Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Information)
        End Try
    End Sub

    ''' <summary>
    ''' Same steps as txtNorthBitmap_Leave: the picture the text box names, scaled as the map objects
    ''' are, or a blank preview when the name is empty or not an existing image.
    ''' </summary>
    Private Sub ShowPreview(ByVal txt As TextBox, ByVal pic As PictureBox)
        Try
            ' The old preview is cleared first, so every early exit below leaves a blank box
            ' rather than the previous picture.
            pic.Image = Nothing
            If txt.Text = "" Then Exit Sub
            ' The FileInfo constructor throws on a malformed path, such as one containing
            ' characters a path may not contain, and that case is treated as no file.
            Try
                If Not New IO.FileInfo(txt.Text).Exists Then Exit Sub
            Catch ex As Exception
                Exit Sub
            End Try
            Dim objBitmapOriginal As Bitmap = Nothing
            Try
                ' MakeTransparent with no colour takes the bitmap's lower-left pixel as the
                ' transparent colour, so a plain background of that colour disappears. The scale
                ' is read from numObjScalePercent at this moment, so leaving the box again after
                ' changing it shows the new size.
                objBitmapOriginal = New Bitmap(txt.Text)
                objBitmapOriginal.MakeTransparent()
                pic.Image = ScaleBitmap(objBitmapOriginal, Convert.ToSingle(numObjScalePercent.Value))
            Catch ex As Exception
                pic.Image = Nothing
            Finally
                ' The original bitmap is disposed in every case: after ScaleBitmap has used it, or
                ' after the load failed. It is Nothing only when the Bitmap constructor itself
                ' threw.
                If objBitmapOriginal IsNot Nothing Then objBitmapOriginal.Dispose()
            End Try
        Catch ex As Exception
            ' Only faults outside the image handling reach this Catch and end the program.
            App.FatalError(New ErrorMessage(ex))
            End
        End Try
    End Sub

#End Region

#Region "Units"

    Private Sub cboShortDistanceUnit_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cboShortDistanceUnit.SelectedIndexChanged
        ' SelectedItem is Nothing when the index drops to -1, as when the list is cleared or no
        ' item is chosen yet, and the conversion is skipped in that case.
        If Not IsNothing(cboShortDistanceUnit.SelectedItem) Then ConvertValueShortDistance()
    End Sub

    Private Sub cboElevationUnit_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cboElevationUnit.SelectedIndexChanged
        If Not IsNothing(cboElevationUnit.SelectedItem) Then ConvertValueElevation()
    End Sub

    ''' <summary>A speed is a distance unit over a time unit: both must be chosen (as for the time unit).</summary>
    Private Sub cboSpeedDistanceUnit_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cboSpeedDistanceUnit.SelectedIndexChanged
        ' And evaluates both sides, and if either combo has no item chosen, no conversion is done.
        If Not IsNothing(cboSpeedDistanceUnit.SelectedItem) And Not IsNothing(cboSpeedTimeUnit.SelectedItem) Then ConvertValueSpeed()
    End Sub

    Private Sub cboShortDistanceDecimal_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cboShortDistanceDecimal.SelectedIndexChanged
        ' The decimal handlers use the same guard: with no digit chosen, there is nothing to
        ' apply.
        If Not IsNothing(cboShortDistanceDecimal.SelectedItem) Then SetDecimalShortDistance()
    End Sub

    Private Sub cboElevationDecimal_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cboElevationDecimal.SelectedIndexChanged
        If Not IsNothing(cboElevationDecimal.SelectedItem) Then SetDecimalElevation()
    End Sub

    Private Sub cboSpeedDecimal_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cboSpeedDecimal.SelectedIndexChanged
        If Not IsNothing(cboSpeedDecimal.SelectedItem) Then SetDecimalSpeed()
    End Sub

    Private Sub cboWeightDecimal_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cboWeightDecimal.SelectedIndexChanged
        If Not IsNothing(cboWeightDecimal.SelectedItem) Then SetDecimalWeight()
    End Sub

#End Region

#Region "Buttons"

    ''' <summary>
    ''' Every colour button passes its own swatch label to SelectColor, and the swatch's BackColor
    ''' holds the value. A new colour setting therefore needs a button, a label and a handler like
    ''' this one.
    ''' </summary>
    Private Sub cmdAltProfileBarColor_Click(sender As Object, e As EventArgs) Handles cmdAltProfileBarColor.Click
        SelectColor(lblAltProfileBarColor)
    End Sub

    Private Sub cmdAltProfileCommentsLineColor_Click(sender As Object, e As EventArgs) Handles cmdAltProfileCommentsLineColor.Click
        SelectColor(lblAltProfileCommentsLineColor)
    End Sub

    Private Sub cmdAltProfileDemLineColor_Click(sender As Object, e As EventArgs) Handles cmdAltProfileDemLineColor.Click
        SelectColor(lblAltProfileDemLineColor)
    End Sub

    Private Sub cmdAltProfileGradientBottom_Click(sender As Object, e As EventArgs) Handles cmdAltProfileGradientBottom.Click
        SelectColor(lblAltProfileGradientBottom)
    End Sub

    Private Sub cmdAltProfileGradientTop_Click(sender As Object, e As EventArgs) Handles cmdAltProfileGradientTop.Click
        SelectColor(lblAltProfileGradientTop)
    End Sub

    Private Sub cmdAltProfileGridColor_Click(sender As Object, e As EventArgs) Handles cmdAltProfileGridColor.Click
        SelectColor(lblAltProfileGridColor)
    End Sub

    Private Sub cmdAltProfileLineColor_Click(sender As Object, e As EventArgs) Handles cmdAltProfileLineColor.Click
        SelectColor(lblAltProfileLineColor)
    End Sub

    Private Sub cmdAltProfilePointsColor_Click(sender As Object, e As EventArgs) Handles cmdAltProfilePointsColor.Click
        SelectColor(lblAltProfilePointsColor)
    End Sub

    Private Sub cmdAltProfileZeroLineColor_Click(sender As Object, e As EventArgs) Handles cmdAltProfileZeroLineColor.Click
        SelectColor(lblAltProfileZeroLineColor)
    End Sub

    Private Sub cmdAreaLineColor_Click(sender As Object, e As EventArgs) Handles cmdAreaLineColor.Click
        SelectColor(lblAreaLineColor)
    End Sub

    ''' <summary>
    ''' The compass has background swatches for three states, Failed, Fix and NoFix, each with a
    ''' colour 1 and a colour 2, and each swatch has its own button.
    ''' </summary>
    Private Sub cmdCompassBackgroundColor1Failed_Click(sender As Object, e As EventArgs) Handles cmdCompassBackgroundColor1Failed.Click
        SelectColor(lblCompassBackgroundColor1Failed)
    End Sub

    Private Sub cmdCompassBackgroundColor1Fix_Click(sender As Object, e As EventArgs) Handles cmdCompassBackgroundColor1Fix.Click
        SelectColor(lblCompassBackgroundColor1Fix)
    End Sub

    Private Sub cmdCompassBackgroundColor1NoFix_Click(sender As Object, e As EventArgs) Handles cmdCompassBackgroundColor1NoFix.Click
        SelectColor(lblCompassBackgroundColor1NoFix)
    End Sub

    Private Sub cmdCompassBackgroundColor2Failed_Click(sender As Object, e As EventArgs) Handles cmdCompassBackgroundColor2Failed.Click
        SelectColor(lblCompassBackgroundColor2Failed)
    End Sub

    Private Sub cmdCompassBackgroundColor2Fix_Click(sender As Object, e As EventArgs) Handles cmdCompassBackgroundColor2Fix.Click
        SelectColor(lblCompassBackgroundColor2Fix)
    End Sub

    Private Sub cmdCompassBackgroundColor2NoFix_Click(sender As Object, e As EventArgs) Handles cmdCompassBackgroundColor2NoFix.Click
        SelectColor(lblCompassBackgroundColor2NoFix)
    End Sub

    Private Sub cmdCompassBorderColor_Click(sender As Object, e As EventArgs) Handles cmdCompassBorderColor.Click
        SelectColor(lblCompassBorderColor)
    End Sub

    Private Sub cmdCompassCenterColor_Click(sender As Object, e As EventArgs) Handles cmdCompassCenterColor.Click
        SelectColor(lblCompassCenterColor)
    End Sub

    Private Sub cmdCompassMarksColor_Click(sender As Object, e As EventArgs) Handles cmdCompassMarksColor.Click
        SelectColor(lblCompassMarksColor)
    End Sub

    Private Sub cmdCompassNeedle1AColor_Click(sender As Object, e As EventArgs) Handles cmdCompassNeedle1AColor.Click
        SelectColor(lblCompassNeedle1AColor)
    End Sub

    Private Sub cmdCompassNeedle1BColor_Click(sender As Object, e As EventArgs) Handles cmdCompassNeedle1BColor.Click
        SelectColor(lblCompassNeedle1BColor)
    End Sub

    Private Sub cmdCompassNeedle2AColor_Click(sender As Object, e As EventArgs) Handles cmdCompassNeedle2AColor.Click
        SelectColor(lblCompassNeedle2AColor)
    End Sub

    Private Sub cmdCompassNeedle2BColor_Click(sender As Object, e As EventArgs) Handles cmdCompassNeedle2BColor.Click
        SelectColor(lblCompassNeedle2BColor)
    End Sub

    Private Sub cmdDemAvBoundsLineColor_Click(sender As Object, e As EventArgs) Handles cmdDemAvBoundsLineColor.Click
        SelectColor(lblDemAvBoundsLineColor)
    End Sub

    Private Sub cmdDemNaBoundsLineColor_Click(sender As Object, e As EventArgs) Handles cmdDemNaBoundsLineColor.Click
        SelectColor(lblDemNaBoundsLineColor)
    End Sub

    Private Sub cmdDistanceLineColor_Click(sender As Object, e As EventArgs) Handles cmdDistanceLineColor.Click
        SelectColor(lblDistanceLineColor)
    End Sub

    Private Sub cmdDistanceNotVisLineColor_Click(sender As Object, e As EventArgs) Handles cmdDistanceNotVisLineColor.Click
        SelectColor(lblDistanceNotVisLineColor)
    End Sub

    Private Sub cmdDistanceVisLineColor_Click(sender As Object, e As EventArgs) Handles cmdDistanceVisLineColor.Click
        SelectColor(lblDistanceVisLineColor)
    End Sub

    Private Sub cmdGeoRefTextBackColor_Click(sender As Object, e As EventArgs) Handles cmdGeoRefTextBackColor.Click
        SelectColor(lblGeoRefTextBackColor)
    End Sub

    Private Sub cmdGpxBoundsLineColor_Click(sender As Object, e As EventArgs) Handles cmdGpxBoundsLineColor.Click
        SelectColor(lblGpxBoundsLineColor)
    End Sub

    Private Sub cmdGridEastColor_Click(sender As Object, e As EventArgs) Handles cmdGridEastColor.Click
        SelectColor(lblGridEastColor)
    End Sub

    Private Sub cmdGridLatColor_Click(sender As Object, e As EventArgs) Handles cmdGridLatColor.Click
        SelectColor(lblGridLatColor)
    End Sub

    Private Sub cmdGridLonColor_Click(sender As Object, e As EventArgs) Handles cmdGridLonColor.Click
        SelectColor(lblGridLonColor)
    End Sub

    Private Sub cmdGridLonLatTextBackColor_Click(sender As Object, e As EventArgs) Handles cmdGridLonLatTextBackColor.Click
        SelectColor(lblGridLonLatTextBackColor)
    End Sub

    Private Sub cmdGridMetTextBackColor_Click(sender As Object, e As EventArgs) Handles cmdGridMetTextBackColor.Click
        SelectColor(lblGridMetTextBackColor)
    End Sub

    Private Sub cmdGridNorthColor_Click(sender As Object, e As EventArgs) Handles cmdGridNorthColor.Click
        SelectColor(lblGridNorthColor)
    End Sub

    Private Sub cmdGridStdLatColor_Click(sender As Object, e As EventArgs) Handles cmdGridStdLatColor.Click
        SelectColor(lblGridStdLatColor)
    End Sub

    Private Sub cmdGridStdLonColor_Click(sender As Object, e As EventArgs) Handles cmdGridStdLonColor.Click
        SelectColor(lblGridStdLonColor)
    End Sub

    Private Sub cmdMapBackColor_Click(sender As Object, e As EventArgs) Handles cmdMapBackColor.Click
        SelectColor(lblMapBackColor)
    End Sub

    Private Sub cmdMapCommentBackColor_Click(sender As Object, e As EventArgs) Handles cmdMapCommentBackColor.Click
        SelectColor(lblMapCommentBackColor)
    End Sub

    Private Sub cmdMapCommentLineColor_Click(sender As Object, e As EventArgs) Handles cmdMapCommentLineColor.Click
        SelectColor(lblMapCommentLineColor)
    End Sub

    Private Sub cmdMapsBoundsLineColor_Click(sender As Object, e As EventArgs) Handles cmdMapsBoundsLineColor.Click
        SelectColor(lblMapsBoundsLineColor)
    End Sub

    Private Sub cmdPhotoFrameColor_Click(sender As Object, e As EventArgs) Handles cmdPhotoFrameColor.Click
        SelectColor(lblPhotoFrameColor)
    End Sub

    Private Sub cmdRouteLineColor_Click(sender As Object, e As EventArgs) Handles cmdRouteLineColor.Click
        SelectColor(lblRouteLineColor)
    End Sub

    Private Sub cmdRouteProxCircleColor_Click(sender As Object, e As EventArgs) Handles cmdRouteProxCircleColor.Click
        SelectColor(lblRouteProxCircleColor)
    End Sub

    Private Sub cmdSatellitesBackgroundColor1_Click(sender As Object, e As EventArgs) Handles cmdSatellitesBackgroundColor1.Click
        SelectColor(lblSatellitesBackgroundColor1)
    End Sub

    Private Sub cmdSatellitesBackgroundColor2_Click(sender As Object, e As EventArgs) Handles cmdSatellitesBackgroundColor2.Click
        SelectColor(lblSatellitesBackgroundColor2)
    End Sub

    Private Sub cmdTalkerLineColor_Click(sender As Object, e As EventArgs) Handles cmdTalkerLineColor.Click
        SelectColor(lblTalkerLineColor)
    End Sub

    Private Sub cmdToponymLineColor_Click(sender As Object, e As EventArgs) Handles cmdToponymLineColor.Click
        SelectColor(lblToponymLineColor)
    End Sub

    Private Sub cmdTrackBandColor_Click(sender As Object, e As EventArgs) Handles cmdTrackBandColor.Click
        SelectColor(lblTrackBandColor)
    End Sub

    Private Sub cmdTrackBearingColor_Click(sender As Object, e As EventArgs) Handles cmdTrackBearingColor.Click
        SelectColor(lblTrackBearingColor)
    End Sub

    Private Sub cmdTrackLineColor_Click(sender As Object, e As EventArgs) Handles cmdTrackLineColor.Click
        SelectColor(lblTrackLineColor)
    End Sub

    Private Sub cmdTrackProxCircleColor_Click(sender As Object, e As EventArgs) Handles cmdTrackProxCircleColor.Click
        SelectColor(lblTrackProxCircleColor)
    End Sub

    Private Sub cmdVectdataColor_Click(sender As Object, e As EventArgs) Handles cmdVectdataColor.Click
        SelectColor(lblVectdataColor)
    End Sub

    Private Sub cmdVectdataFillColor_Click(sender As Object, e As EventArgs) Handles cmdVectdataFillColor.Click
        SelectColor(lblVectdataFillColor)
    End Sub

    Private Sub cmdWaypointProxCircleColor_Click(sender As Object, e As EventArgs) Handles cmdWaypointProxCircleColor.Click
        SelectColor(lblWaypointProxCircleColor)
    End Sub

    Private Sub cmdlWebserverLineColor_Click(sender As Object, e As EventArgs) Handles cmdlWebserverLineColor.Click
        SelectColor(lblWebserverLineColor)
    End Sub

    ''' <summary>Opaque white is the "no fill" AcceptData saves for the vector fill.</summary>
    Private Sub cmdVectdataFillColorReset_Click(sender As Object, e As EventArgs) Handles cmdVectdataFillColorReset.Click
        ' The value -1 as a 32-bit ARGB value has every bit set, so alpha, red, green and blue are
        ' all 255. ToArgb on this colour gives -1 back.
        lblVectdataFillColor.BackColor = Color.FromArgb(-1)
    End Sub

    ''' <summary>
    ''' Each font button passes its sample label to SelectFont, and the label holds the setting in
    ''' its Font and ForeColor.
    ''' </summary>
    Private Sub cmdAltProfileComments_Click(sender As Object, e As EventArgs) Handles cmdAltProfileComments.Click
        SelectFont(lblAltProfileComments)
    End Sub

    Private Sub cmdAltProfileLabels_Click(sender As Object, e As EventArgs) Handles cmdAltProfileLabels.Click
        SelectFont(lblAltProfileLabels)
    End Sub

    Private Sub cmdAltProfileTitle_Click(sender As Object, e As EventArgs) Handles cmdAltProfileTitle.Click
        SelectFont(lblAltProfileTitle)
    End Sub

    Private Sub cmdAreaText_Click(sender As Object, e As EventArgs) Handles cmdAreaText.Click
        SelectFont(lblAreaText)
    End Sub

    Private Sub cmdCompassCardinalPoints_Click(sender As Object, e As EventArgs) Handles cmdCompassCardinalPoints.Click
        SelectFont(lblCompassCardinalPoints)
    End Sub

    Private Sub cmdDemAvText_Click(sender As Object, e As EventArgs) Handles cmdDemAvText.Click
        SelectFont(lblDemAvText)
    End Sub

    Private Sub cmdDemNaText_Click(sender As Object, e As EventArgs) Handles cmdDemNaText.Click
        SelectFont(lblDemNaText)
    End Sub

    Private Sub cmdDistanceText_Click(sender As Object, e As EventArgs) Handles cmdDistanceText.Click
        SelectFont(lblDistanceText)
    End Sub

    Private Sub cmdGeoRefText_Click(sender As Object, e As EventArgs) Handles cmdGeoRefText.Click
        SelectFont(lblGeoRefText)
    End Sub

    Private Sub cmdGpxText_Click(sender As Object, e As EventArgs) Handles cmdGpxText.Click
        SelectFont(lblGpxText)
    End Sub

    Private Sub cmdGridLonLatText_Click(sender As Object, e As EventArgs) Handles cmdGridLonLatText.Click
        SelectFont(lblGridLonLatText)
    End Sub

    Private Sub cmdGridMetText_Click(sender As Object, e As EventArgs) Handles cmdGridMetText.Click
        SelectFont(lblGridMetText)
    End Sub

    Private Sub cmdMapCommentText_Click(sender As Object, e As EventArgs) Handles cmdMapCommentText.Click
        SelectFont(lblMapCommentText)
    End Sub

    Private Sub cmdMapsText_Click(sender As Object, e As EventArgs) Handles cmdMapsText.Click
        SelectFont(lblMapsText)
    End Sub

    Private Sub cmdRouteText_Click(sender As Object, e As EventArgs) Handles cmdRouteText.Click
        SelectFont(lblRouteText)
    End Sub

    Private Sub cmdSatellitesCardinalPoints_Click(sender As Object, e As EventArgs) Handles cmdSatellitesCardinalPoints.Click
        SelectFont(lblSatellitesCardinalPoints)
    End Sub

    Private Sub cmdSatellitesSatellitesNum_Click(sender As Object, e As EventArgs) Handles cmdSatellitesSatellitesNum.Click
        SelectFont(lblSatellitesSatellitesNum)
    End Sub

    Private Sub cmdToponymText_Click(sender As Object, e As EventArgs) Handles cmdToponymText.Click
        SelectFont(lblToponymText)
    End Sub

    Private Sub cmdTrackText_Click(sender As Object, e As EventArgs) Handles cmdTrackText.Click
        SelectFont(lblTrackText)
    End Sub

    Private Sub cmdVectLabText_Click(sender As Object, e As EventArgs) Handles cmdVectLabText.Click
        SelectFont(lblVectLabText)
    End Sub

    Private Sub cmdWaypointText_Click(sender As Object, e As EventArgs) Handles cmdWaypointText.Click
        SelectFont(lblWaypointText)
    End Sub

    ''' <summary>
    ''' The sample label for this button is lblMapScaleText.
    ''' </summary>
    Private Sub cmdMapScale_Click(sender As Object, e As EventArgs) Handles cmdMapScale.Click
        SelectFont(lblMapScaleText)
    End Sub

    ''' <summary>
    ''' Each folder button fills its own text box through SelectFolder, and that box's text is the
    ''' folder path.
    ''' </summary>
    Private Sub cmdDemDirectoryOthers_Click(sender As Object, e As EventArgs) Handles cmdDemDirectoryOthers.Click
        SelectFolder(txtDemDirectoryOthers)
    End Sub

    Private Sub cmdDemDirectorySRTM_Click(sender As Object, e As EventArgs) Handles cmdDemDirectorySRTM.Click
        SelectFolder(txtDemDirectorySRTM)
    End Sub

    ''' <summary>
    ''' The four GPX folder boxes and the four map folder boxes are numbered 0 to 3, and each box
    ''' has its own button.
    ''' </summary>
    Private Sub cmdGpxDir0_Click(sender As Object, e As EventArgs) Handles cmdGpxDir0.Click
        SelectFolder(txtGpxDir0)
    End Sub

    Private Sub cmdGpxDir1_Click(sender As Object, e As EventArgs) Handles cmdGpxDir1.Click
        SelectFolder(txtGpxDir1)
    End Sub

    Private Sub cmdGpxDir2_Click(sender As Object, e As EventArgs) Handles cmdGpxDir2.Click
        SelectFolder(txtGpxDir2)
    End Sub

    Private Sub cmdGpxDir3_Click(sender As Object, e As EventArgs) Handles cmdGpxDir3.Click
        SelectFolder(txtGpxDir3)
    End Sub

    Private Sub cmdMapDir0_Click(sender As Object, e As EventArgs) Handles cmdMapDir0.Click
        SelectFolder(txtMapDir0)
    End Sub

    Private Sub cmdMapDir1_Click(sender As Object, e As EventArgs) Handles cmdMapDir1.Click
        SelectFolder(txtMapDir1)
    End Sub

    Private Sub cmdMapDir2_Click(sender As Object, e As EventArgs) Handles cmdMapDir2.Click
        SelectFolder(txtMapDir2)
    End Sub

    Private Sub cmdMapDir3_Click(sender As Object, e As EventArgs) Handles cmdMapDir3.Click
        SelectFolder(txtMapDir3)
    End Sub

    Private Sub cmdPhotoDirectory_Click(sender As Object, e As EventArgs) Handles cmdPhotoDirectory.Click
        SelectFolder(txtPhotoDirectory)
    End Sub

    ' A chosen picture is previewed as when the box is left.
    Private Sub cmdGeoRefPosBitmap_Click(sender As Object, e As EventArgs) Handles cmdGeoRefPosBitmap.Click
        ' Setting Text from code does not raise Leave, so the Leave handler is called directly,
        ' with the box as sender, to refresh the preview.
        If SelectFile(OpenFileDialog1, txtGeoRefPosBitmap, cFilterBitmap) Then txtGeoRefPosBitmap_Leave(txtGeoRefPosBitmap, EventArgs.Empty)
    End Sub

    Private Sub cmdGeoRefPosBitmapWarn_Click(sender As Object, e As EventArgs) Handles cmdGeoRefPosBitmapWarn.Click
        If SelectFile(OpenFileDialog1, txtGeoRefPosBitmapWarn, cFilterBitmap) Then txtGeoRefPosBitmapWarn_Leave(txtGeoRefPosBitmapWarn, EventArgs.Empty)
    End Sub

    Private Sub cmdMapIconPosBitmap_Click(sender As Object, e As EventArgs) Handles cmdMapIconPosBitmap.Click
        If SelectFile(OpenFileDialog1, txtMapIconPosBitmap, cFilterBitmap) Then txtMapIconPosBitmap_Leave(txtMapIconPosBitmap, EventArgs.Empty)
    End Sub

    Private Sub cmdNavPosBitmap_Click(sender As Object, e As EventArgs) Handles cmdNavPosBitmap.Click
        ' For this box, the Leave handler runs ShowPreview into picNavPosBitmap.
        If SelectFile(OpenFileDialog1, txtNavPosBitmap, cFilterBitmap) Then txtNavPosBitmap_Leave(txtNavPosBitmap, EventArgs.Empty)
    End Sub

    Private Sub cmdNorthBitmap_Click(sender As Object, e As EventArgs) Handles cmdNorthBitmap.Click
        If SelectFile(OpenFileDialog1, txtNorthBitmap, cFilterBitmap) Then txtNorthBitmap_Leave(txtNorthBitmap, EventArgs.Empty)
    End Sub

    Private Sub cmdPhotoPosBitmap_Click(sender As Object, e As EventArgs) Handles cmdPhotoPosBitmap.Click
        If SelectFile(OpenFileDialog1, txtPhotoPosBitmap, cFilterBitmap) Then txtPhotoPosBitmap_Leave(txtPhotoPosBitmap, EventArgs.Empty)
    End Sub

    Private Sub cmdRouteWaypointPosBitmap_Click(sender As Object, e As EventArgs) Handles cmdRouteWaypointPosBitmap.Click
        If SelectFile(OpenFileDialog1, txtRouteWaypointPosBitmap, cFilterBitmap) Then txtRouteWaypointPosBitmap_Leave(txtRouteWaypointPosBitmap, EventArgs.Empty)
    End Sub

    Private Sub cmdRoutingEndPosBitmap_Click(sender As Object, e As EventArgs) Handles cmdRoutingEndPosBitmap.Click
        ' For this box, the Leave handler refreshes picRoutingEndPosBitmap.
        If SelectFile(OpenFileDialog1, txtRoutingEndPosBitmap, cFilterBitmap) Then txtRoutingEndPosBitmap_Leave(txtRoutingEndPosBitmap, EventArgs.Empty)
    End Sub

    Private Sub cmdRoutingInterPosBitmap_Click(sender As Object, e As EventArgs) Handles cmdRoutingInterPosBitmap.Click
        If SelectFile(OpenFileDialog1, txtRoutingInterPosBitmap, cFilterBitmap) Then txtRoutingInterPosBitmap_Leave(txtRoutingInterPosBitmap, EventArgs.Empty)
    End Sub

    Private Sub cmdRoutingStartPosBitmap_Click(sender As Object, e As EventArgs) Handles cmdRoutingStartPosBitmap.Click
        If SelectFile(OpenFileDialog1, txtRoutingStartPosBitmap, cFilterBitmap) Then txtRoutingStartPosBitmap_Leave(txtRoutingStartPosBitmap, EventArgs.Empty)
    End Sub

    Private Sub cmdTrackEndPosBitmap_Click(sender As Object, e As EventArgs) Handles cmdTrackEndPosBitmap.Click
        If SelectFile(OpenFileDialog1, txtTrackEndPosBitmap, cFilterBitmap) Then txtTrackEndPosBitmap_Leave(txtTrackEndPosBitmap, EventArgs.Empty)
    End Sub

    Private Sub cmdWaypointPosBitmap_Click(sender As Object, e As EventArgs) Handles cmdWaypointPosBitmap.Click
        If SelectFile(OpenFileDialog1, txtWaypointPosBitmap, cFilterBitmap) Then txtWaypointPosBitmap_Leave(txtWaypointPosBitmap, EventArgs.Empty)
    End Sub

    Private Sub cmdGpsDebugFile_Click(sender As Object, e As EventArgs) Handles cmdGpsDebugFile.Click
        ' Debug files are picked with the save dialog, so a name that does not exist yet can be
        ' given; the dialog only names the file and creates nothing. The result is ignored because
        ' no preview follows.
        SelectFile(SaveFileDialog1, txtGpsDebugFile, cFilterDebug)
    End Sub

    Private Sub cmdListenerDebugFile_Click(sender As Object, e As EventArgs) Handles cmdListenerDebugFile.Click
        SelectFile(SaveFileDialog1, txtListenerDebugFile, cFilterDebug)
    End Sub

    Private Sub cmdNmeaDebugFile_Click(sender As Object, e As EventArgs) Handles cmdNmeaDebugFile.Click
        SelectFile(SaveFileDialog1, txtNmeaDebugFile, cFilterDebug)
    End Sub

    Private Sub cmdTalkerDebugFile_Click(sender As Object, e As EventArgs) Handles cmdTalkerDebugFile.Click
        SelectFile(SaveFileDialog1, txtTalkerDebugFile, cFilterDebug)
    End Sub

    Private Sub cmdWebserverDebugFileRx_Click(sender As Object, e As EventArgs) Handles cmdWebserverDebugFileRx.Click
        SelectFile(SaveFileDialog1, txtWebserverDebugFileRx, cFilterDebug)
    End Sub

    Private Sub cmdWebserverDebugFileTx_Click(sender As Object, e As EventArgs) Handles cmdWebserverDebugFileTx.Click
        SelectFile(SaveFileDialog1, txtWebserverDebugFileTx, cFilterDebug)
    End Sub

    Private Sub cmdAnchorAlarm_Click(sender As Object, e As EventArgs) Handles cmdAnchorAlarm.Click
        ' Sounds are picked with the open dialog and the wave filter, and the test buttons below
        ' play whatever the box then holds.
        SelectFile(OpenFileDialog1, txtAnchorAlarm, cFilterSound)
    End Sub

    Private Sub cmdWptApproach_Click(sender As Object, e As EventArgs) Handles cmdWptApproach.Click
        SelectFile(OpenFileDialog1, txtWptApproach, cFilterSound)
    End Sub

    Private Sub cmdWptProximityApproach_Click(sender As Object, e As EventArgs) Handles cmdWptProximityApproach.Click
        SelectFile(OpenFileDialog1, txtWptProximityApproach, cFilterSound)
    End Sub

    Private Sub cmdAnchorAlarmTest_Click(sender As Object, e As EventArgs) Handles cmdAnchorAlarmTest.Click
        ' The test plays the box's current path, whether it was typed or picked.
        PlaySound(txtAnchorAlarm)
    End Sub

    Private Sub cmdWptApproachTest_Click(sender As Object, e As EventArgs) Handles cmdWptApproachTest.Click
        PlaySound(txtWptApproach)
    End Sub

    Private Sub cmdWptProximityApproachTest_Click(sender As Object, e As EventArgs) Handles cmdWptProximityApproachTest.Click
        PlaySound(txtWptProximityApproach)
    End Sub

    ''' <summary>Lists the serial ports again, as after plugging in a device.</summary>
    Private Sub cmdGpsSerialPort_Click(sender As Object, e As EventArgs) Handles cmdGpsSerialPort.Click
        FillSerialPorts(cboGpsSerialPort)
    End Sub

    Private Sub cmdNmeaSerialPort_Click(sender As Object, e As EventArgs) Handles cmdNmeaSerialPort.Click
        FillSerialPorts(cboNmeaSerialPort)
    End Sub

    ''' <summary>No default projection: the same as restoring the page's defaults.</summary>
    Private Sub cmdResetDefProj_Click(sender As Object, e As EventArgs) Handles cmdResetDefProj.Click
        mDefProj = Nothing
    End Sub

    Private Sub chkWebserverShowPassword_CheckedChanged(sender As Object, e As EventArgs) Handles chkWebserverShowPassword.CheckedChanged
        ' When the box is checked, the password shows as typed; when it is unchecked, each
        ' character is hidden behind the system's password mark.
        txtWebserverPassword.UseSystemPasswordChar = Not chkWebserverShowPassword.Checked
    End Sub

    ''' <summary>
    ''' Opens the DEM files of the other-DEM folder as the program does at start (OpenDemFilesOfPath) and
    ''' shows its report. The files are read into a manager of its own, so the one in use stays as it is.
    ''' </summary>
    Private Sub cmdDemOthersCheck_Click(sender As Object, e As EventArgs) Handles cmdDemOthersCheck.Click
        Try
            ' The wait cursor is shown while the folder is read. The temporary manager is disposed
            ' as soon as the report text is built, before the message box opens.
            Me.Cursor = Cursors.WaitCursor
            Dim demManager As New Cartography.GdalDemManager
            ' The subfolder check box decides whether folders under the chosen one are read too,
            ' and the report string is shown as it is.
            Dim report As String = Cartography.FunctionsDem.OpenDemFilesOfPath(demManager, txtDemDirectoryOthers.Text, chkDemdirectoryOthersSubdir.Checked)
            demManager.Dispose()
            Me.Cursor = Cursors.Default
            MessageBox.Show(report, Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Information)
        Catch ex As Exception
            App.FatalError(New ErrorMessage(ex))
            End
        End Try
    End Sub

    ''' <summary>The addresses of this machine, which a talker on another device sends to.</summary>
    Private Sub mnuShowMyIP_Click(sender As Object, e As EventArgs) Handles mnuShowMyIP.Click
        Try
            Dim addresses As New List(Of String)
            ' GetHostAddresses on the host's own name lists its addresses, and only IPv4
            ' (InterNetwork) addresses are kept, so IPv6 addresses never appear. The message shows
            ' one address per line, and a machine with none shows an empty message.
            For Each address As Net.IPAddress In Net.Dns.GetHostAddresses(Net.Dns.GetHostName())
                If address.AddressFamily = Net.Sockets.AddressFamily.InterNetwork Then addresses.Add(address.ToString)
            Next
            MessageBox.Show(String.Join(vbCrLf, addresses), Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Information)
        Catch ex As Exception
            ' A lookup failure only shows its message; unlike most handlers in this class, it does
            ' not end the program.
            MessageBox.Show(ex.Message, Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Information)
        End Try
    End Sub

#End Region

#Region "Boxes"

    ''' <summary>The debug file must be one that can be written, as ControlliOK checks it.</summary>
    Private Sub txtGpsDebugFile_Leave(sender As Object, e As EventArgs) Handles txtGpsDebugFile.Leave
        ' A non-empty result is the reason the file cannot be written, and it is shown as an
        ' error. The box keeps its text and focus still moves on, so this is only a warning.
        Dim esito As String = App.FileCanBeWritten(txtGpsDebugFile.Text)
        If esito <> "" Then MessageBox.Show(esito, Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
    End Sub

    Private Sub txtNavPosBitmap_Leave(sender As Object, e As EventArgs) Handles txtNavPosBitmap.Leave
        ' Leaving the box, after typing or after a picker call, redraws the preview at the current
        ' object scale.
        ShowPreview(txtNavPosBitmap, picNavPosBitmap)
    End Sub

    Private Sub txtRoutingEndPosBitmap_Leave(sender As Object, e As EventArgs) Handles txtRoutingEndPosBitmap.Leave
        ' This is the same preview refresh for the routing end picture.
        ShowPreview(txtRoutingEndPosBitmap, picRoutingEndPosBitmap)
    End Sub

#End Region

End Class
