' Copies the values shown in multi-selection attribute dialogs onto every selected track or
' toponym in the loaded files, and holds the Load, Ok, Cancel and Apply methods for the toponym
' and photo dialogs. For each selected item every dialog control is read: an empty text, an
' Indeterminate check box, a False color or font tag, or a zero numeric value clears the matching
' attribute, and any other value overwrites it. After the loops the changed files are flagged as
' modified, UndoRedoMemoAction is called once and the status bar is refreshed. Ok and Apply both
' call the accept function; Ok also closes the dialog when it returns True, and both redraw the
' map layers and the file manager afterwards whether or not it succeeded. Any exception is passed
' to FatalError and then ends the program.
Imports Cartography
Imports WeifenLuo.WinFormsUI.Docking
Imports WinForm
Partial Public Class frmMap

    Inherits DockContent

    ''' <summary>
    ''' Declared WithEvents so this form can receive the dialog's events; the Load, Ok, Cancel and
    ''' Apply methods below act on this instance.
    ''' </summary>
    Private WithEvents frmAttribSelToponym As frmAttribSelToponym
    Private WithEvents frmAttribSelPhoto As frmAttribSelPhoto

    ''' <summary>
    ''' Walks every track of every loaded GPX file and overwrites the options, line, text, proximity
    ''' circle, band and bearing styles of each selected track from frmAttribSelTrack. It does no
    ''' validation of its own, so it either returns True or, on any exception, reports it and ends
    ''' the program; it has no path that returns False.
    ''' </summary>
    Private Function AcceptSelTrack() As Boolean

        Try
            For G = 0 To gGpxs.gpxFileCollection.Count - 1

                For T = 0 To gGpxs.gpxFileCollection(G).gpxs.trkCollection.Count - 1

                    Dim TrackO As XsdGpx.trkType = gGpxs.gpxFileCollection(G).gpxs.trkCollection(T)

                    ' AndAlso ensures the nullable selected flag is read only when it has a value;
                    ' a Nothing flag counts as not selected.
                    If Not IsNothing(TrackO.extensions.trkoptions.selected) AndAlso
                        TrackO.extensions.trkoptions.selected Then

                        ' Indeterminate means the box was left without a common value: the flag is
                        ' set False and its Specified companion cleared, so the attribute is
                        ' marked as not specified. Checked or Unchecked only assigns the value and
                        ' leaves the Specified companion as it is.
                        If frmAttribSelTrack.chkShapeVis.CheckState = CheckState.Indeterminate Then
                            TrackO.extensions.trkoptions.shapevis = False
                            TrackO.extensions.trkoptions.pshapevisSpecified = False
                        Else
                            TrackO.extensions.trkoptions.shapevis = frmAttribSelTrack.chkShapeVis.Checked
                        End If

                        If frmAttribSelTrack.chkLabelVis.CheckState = CheckState.Indeterminate Then
                            TrackO.extensions.trkoptions.labelvis = False
                            TrackO.extensions.trkoptions.plabelvisSpecified = False
                        Else
                            TrackO.extensions.trkoptions.labelvis = frmAttribSelTrack.chkLabelVis.Checked
                        End If

                        If frmAttribSelTrack.chkPositionVis.CheckState = CheckState.Indeterminate Then
                            TrackO.extensions.trkoptions.positionvis = False
                            TrackO.extensions.trkoptions.ppositionvisSpecified = False
                        Else
                            TrackO.extensions.trkoptions.positionvis = frmAttribSelTrack.chkPositionVis.Checked
                        End If

                        ' An empty activity text stores Nothing, removing the activity; any other
                        ' text, typed or picked, is stored as it stands.
                        If frmAttribSelTrack.cboActivity.Text = "" Then
                            TrackO.extensions.trkoptions.activity = Nothing
                        Else
                            TrackO.extensions.trkoptions.activity = frmAttribSelTrack.cboActivity.Text
                        End If

                        If frmAttribSelTrack.cboColoringAccordingTo.Text = "" Then
                            TrackO.extensions.trkoptions.coloringAccordingTo = Nothing
                        Else
                            TrackO.extensions.trkoptions.coloringAccordingTo = frmAttribSelTrack.cboColoringAccordingTo.Text
                        End If

                        If frmAttribSelTrack.chkProxCircleVis.CheckState = CheckState.Indeterminate Then
                            TrackO.extensions.trkoptions.proxcirclevis = False
                            TrackO.extensions.trkoptions.pproxcirclevisSpecified = False
                        Else
                            TrackO.extensions.trkoptions.proxcirclevis = frmAttribSelTrack.chkProxCircleVis.Checked
                        End If

                        If frmAttribSelTrack.chkBandVis.CheckState = CheckState.Indeterminate Then
                            TrackO.extensions.trkoptions.bandvis = False
                            TrackO.extensions.trkoptions.pbandvisSpecified = False
                        Else
                            TrackO.extensions.trkoptions.bandvis = frmAttribSelTrack.chkBandVis.Checked
                        End If

                        If frmAttribSelTrack.chkBearingVis.CheckState = CheckState.Indeterminate Then
                            TrackO.extensions.trkoptions.bearingvis = False
                            TrackO.extensions.trkoptions.pbearingvisSpecified = False
                        Else
                            TrackO.extensions.trkoptions.bearingvis = frmAttribSelTrack.chkBearingVis.Checked
                        End If

                        ' A color label not set means no common color was chosen, so the color is
                        ' cleared on every selected track.
                        If Not CBool(frmAttribSelTrack.lblShapeColor.Tag) Then
                            TrackO.extensions.line.color = Nothing
                        Else
                            ' Reached only when the label's Tag is True; the label's BackColor is
                            ' the chosen color, converted by ColorToRgb.
                            TrackO.extensions.line.color = ColorToRgb(frmAttribSelTrack.lblShapeColor.BackColor)
                        End If

                        ' An empty width stores 0 and marks it not specified. Otherwise the text
                        ' is converted through Short and then widened to Integer, e.g. "3" stores
                        ' 3; text that cannot convert throws and ends in FatalError.
                        If frmAttribSelTrack.cboLineWidth.Text = "" Then
                            TrackO.extensions.line.width = 0
                            TrackO.extensions.line.pwidthSpecified = False
                        Else
                            TrackO.extensions.line.width = CInt(CShort(frmAttribSelTrack.cboLineWidth.Text))
                        End If

                        ' Unlike the other text fields, an empty pattern is stored as an empty
                        ' string, not Nothing.
                        If frmAttribSelTrack.cboLinePattern.Text = "" Then
                            TrackO.extensions.line.pattern = ""
                        Else
                            TrackO.extensions.line.pattern = frmAttribSelTrack.cboLinePattern.Text
                        End If

                        ' The chosen end-position bitmap is read from the tooltip text of
                        ' picEndPosBitmap, not from the picture; no tooltip text clears it.
                        If String.IsNullOrEmpty(frmAttribSelTrack.ToolTip1.GetToolTip(frmAttribSelTrack.picEndPosBitmap)) Then
                            TrackO.extensions.trkoptions.endPosBitmap = Nothing
                        Else
                            TrackO.extensions.trkoptions.endPosBitmap = frmAttribSelTrack.ToolTip1.GetToolTip(frmAttribSelTrack.picEndPosBitmap)
                        End If
                        If Not CBool(frmAttribSelTrack.lblProxCircleColor.Tag) Then
                            TrackO.extensions.trkoptions.proxCircle.fill.color = Nothing
                        Else
                            TrackO.extensions.trkoptions.proxCircle.fill.color = ColorToRgb(frmAttribSelTrack.lblProxCircleColor.BackColor)
                        End If

                        ' An empty opacity stores 0 and marks it not specified; otherwise the
                        ' control's text is converted to Decimal.
                        If frmAttribSelTrack.numProxCircleFillOpacity.Text = "" Then
                            TrackO.extensions.trkoptions.proxCircle.fill.opacity = 0
                            TrackO.extensions.trkoptions.proxCircle.fill.popacitySpecified = False
                        Else
                            TrackO.extensions.trkoptions.proxCircle.fill.opacity = CDec(frmAttribSelTrack.numProxCircleFillOpacity.Text)
                        End If

                        ' The entered width is multiplied by gShortDistanceScale before it is
                        ' stored, so with a scale of 2 an entry of 15 stores 30; an empty entry
                        ' stores 0 and marks it not specified.
                        If frmAttribSelTrack.numProxCircleWidthMeters.Text = "" Then
                            TrackO.extensions.trkoptions.proxCircle.widthMeters = 0
                            TrackO.extensions.trkoptions.proxCircle.pwidthMetersSpecified = False
                        Else
                            TrackO.extensions.trkoptions.proxCircle.widthMeters = CDec(frmAttribSelTrack.numProxCircleWidthMeters.Text) * gShortDistanceScale
                        End If

                        If Not CBool(frmAttribSelTrack.lblBandColor.Tag) Then
                            TrackO.extensions.trkoptions.band.fill.color = Nothing
                        Else
                            TrackO.extensions.trkoptions.band.fill.color = ColorToRgb(frmAttribSelTrack.lblBandColor.BackColor)
                        End If

                        If frmAttribSelTrack.numBandFillOpacity.Text = "" Then
                            TrackO.extensions.trkoptions.band.fill.opacity = 0
                            TrackO.extensions.trkoptions.band.fill.popacitySpecified = False
                        Else
                            TrackO.extensions.trkoptions.band.fill.opacity = CDec(frmAttribSelTrack.numBandFillOpacity.Text)
                        End If

                        If frmAttribSelTrack.numBandWidthMeters.Text = "" Then
                            TrackO.extensions.trkoptions.band.widthMeters = 0
                            TrackO.extensions.trkoptions.band.pwidthMetersSpecified = False
                        Else
                            ' Band width is scaled by gShortDistanceScale the same way as the
                            ' proximity circle width.
                            TrackO.extensions.trkoptions.band.widthMeters = CDec(frmAttribSelTrack.numBandWidthMeters.Text) * gShortDistanceScale
                        End If

                        If Not CBool(frmAttribSelTrack.lblBearingColor.Tag) Then
                            TrackO.extensions.trkoptions.bearing.line.color = Nothing
                        Else
                            TrackO.extensions.trkoptions.bearing.line.color = ColorToRgb(frmAttribSelTrack.lblBearingColor.BackColor)
                        End If

                        If frmAttribSelTrack.cboBearingLineWidth.Text = "" Then
                            TrackO.extensions.trkoptions.bearing.line.width = 0
                            TrackO.extensions.trkoptions.bearing.line.pwidthSpecified = False
                        Else
                            ' Bearing line width follows the same Short-then-Integer conversion as
                            ' the track line width.
                            TrackO.extensions.trkoptions.bearing.line.width = CInt(CShort(frmAttribSelTrack.cboBearingLineWidth.Text))
                        End If

                        ' A font label not set drops the whole text element, color included, not
                        ' just the font.
                        If Not CBool(frmAttribSelTrack.lblFont.Tag) Then
                            TrackO.extensions.text = Nothing

                        Else
                            ' Font and color are written into the existing text element; both come
                            ' from lblFont, the font through FontToGpxStyle and the color from its
                            ' ForeColor.
                            TrackO.extensions.text.font = FontToGpxStyle(frmAttribSelTrack.lblFont.Font)
                            TrackO.extensions.text.color = ColorToRgb(frmAttribSelTrack.lblFont.ForeColor)
                        End If

                        ' A zero shift is stored as Nothing and not specified, so an explicit 0
                        ' reads the same as no shift. Convert.ToInt32 rounds a fractional Decimal
                        ' to the nearest integer with halves to even, so 2.5 becomes 2.
                        If frmAttribSelTrack.numShiftX.Value = 0 Then
                            TrackO.extensions.trkoptions.textShiftX = Nothing
                            TrackO.extensions.trkoptions.ptextShiftXSpecified = False
                        Else
                            TrackO.extensions.trkoptions.textShiftX = Convert.ToInt32(frmAttribSelTrack.numShiftX.Value)
                        End If

                        If frmAttribSelTrack.numShiftY.Value = 0 Then
                            TrackO.extensions.trkoptions.textShiftY = Nothing
                            TrackO.extensions.trkoptions.ptextShiftYSpecified = False
                        Else
                            TrackO.extensions.trkoptions.textShiftY = Convert.ToInt32(frmAttribSelTrack.numShiftY.Value)
                        End If

                        If frmAttribSelTrack.numRotation.Value = 0 Then
                            TrackO.extensions.trkoptions.textRotation = Nothing
                            TrackO.extensions.trkoptions.ptextRotationSpecified = False
                        Else
                            ' Rotation keeps the Decimal value of the control without rounding;
                            ' zero is cleared like the shifts.
                            TrackO.extensions.trkoptions.textRotation = frmAttribSelTrack.numRotation.Value
                        End If

                        ' Only files holding at least one selected track are flagged as modified;
                        ' other files keep their flag.
                        gGpxs.gpxFileCollection(G).flModGpx = True
                    End If

                Next

                ' Bounds are recomputed for each file, whether or not any of its tracks changed.
                SetGpxBounds(gGpxs.gpxFileCollection(G).gpxs)

            Next

            ' Called once, after all files are updated, rather than once per track.
            UndoRedoMemoAction()

            frmMdi.StatusBarGpx()

            AcceptSelTrack = True

        Catch ex As Exception
            ' FatalError reports the exception and the End statement that follows terminates the
            ' application.
            FatalError(New ErrorMessage(ex))
            End
        End Try

    End Function

    ''' <summary>
    ''' Centers the dialog over picImage: the offset is computed in picImage client coordinates and
    ''' converted to screen coordinates. With picImage 800x600 and a 300x200 dialog, the client
    ''' point is (250, 200).
    ''' </summary>
    Private Sub frmAttribSelToponym_Load(sender As Object, e As EventArgs)

        Try

            frmAttribSelToponym.Location = picImage.PointToScreen(New Point(picImage.Width / 2 - frmAttribSelToponym.Width / 2,
                                                   picImage.Height / 2 - frmAttribSelToponym.Height / 2))

        Catch ex As Exception
            FatalError(New ErrorMessage(ex))
            End
        End Try

    End Sub

    ''' <summary>
    ''' Applies the toponym attributes and closes the dialog only if AcceptSelToponym returns True;
    ''' on a validation failure the dialog stays open with focus on the rejected field.
    ''' </summary>
    Private Sub frmAttribSelToponymCmdOk(sender As Object, e As EventArgs)

        Try

            If AcceptSelToponym() Then

                frmAttribSelToponym.Close()

            End If

        Catch ex As Exception
            FatalError(New ErrorMessage(ex))
            End
        Finally
            ' Runs in Finally, so the map and file manager are refreshed even when validation
            ' rejected the input; the fourth DrawLayers argument is the only True flag here.
            DrawLayers(picImage, False, False, True, False, False, False, False)
            frmMdi.RefreshFileManager()
        End Try

    End Sub

    ''' <summary>
    ''' Closes without applying anything further; changes already made through Apply stay in place.
    ''' </summary>
    Private Sub frmAttribSelToponymCmdCancel(sender As Object, e As EventArgs)

        Try

            frmAttribSelToponym.Close()

        Catch ex As Exception
            FatalError(New ErrorMessage(ex))
            End
        End Try

    End Sub

    ''' <summary>
    ''' Applies the attributes but keeps the dialog open; the Boolean result is ignored, since a
    ''' rejected value has already been reported and focused.
    ''' </summary>
    Private Sub frmAttribSelToponymCmdApply(sender As Object, e As EventArgs)

        Try

            AcceptSelToponym()

        Catch ex As Exception
            FatalError(New ErrorMessage(ex))
            End
        Finally
            DrawLayers(picImage, False, False, True, False, False, False, False)
            frmMdi.RefreshFileManager()
        End Try

    End Sub

    ''' <summary>
    ''' Validates the mtPixDraw entry, then copies the toponym dialog values onto every selected
    ''' toponym in every loaded toponym file. Returns False only from validation, before any toponym
    ''' has been touched, so a rejected value leaves all toponyms unchanged.
    ''' </summary>
    Private Function AcceptSelToponym() As Boolean

        Try

            ' An empty mtPixDraw skips validation and later clears the value on each selected
            ' toponym.
            If frmAttribSelToponym.txtMtPixDraw.Text <> "" Then
                If Not IsNumeric(frmAttribSelToponym.txtMtPixDraw.Text) Then
                    Cursor = Cursors.Default
                    frmAttribSelToponym.txtMtPixDraw.Focus()
                    MessageBox.Show(My.Resources.Messages.MustNumeric, Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
                    Return False
                End If
                ' The bounds are inclusive: 0.5 and 10000 pass, while 0.4 or 10001 are rejected.
                If CDec(frmAttribSelToponym.txtMtPixDraw.Text) < 0.5D Or CDec(frmAttribSelToponym.txtMtPixDraw.Text) > 10000 Then
                    Cursor = Cursors.Default
                    frmAttribSelToponym.txtMtPixDraw.Focus()
                    ' The {0} and {1} placeholders of the RanValid resource are filled with the
                    ' two bounds.
                    MessageBox.Show(My.Resources.Messages.RanValid.Replace("{0}", CStr(0.5D)).Replace("{1}", CStr(10000D)), Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
                    Return False
                End If
            End If

            For T = 0 To gToponyms.toponymFileCollection.Count - 1

                For O = 0 To gToponyms.toponymFileCollection(T).toponyms.toponymCollection.Count - 1

                    Dim toponymO As XsdToponyms.toponymType = gToponyms.toponymFileCollection(T).toponyms.toponymCollection(O)

                    ' Same Nothing-safe test of the nullable selected flag as for tracks.
                    If Not IsNothing(toponymO.selected) AndAlso
                        toponymO.selected Then

                        If frmAttribSelToponym.chkVisible.CheckState = CheckState.Indeterminate Then
                            toponymO.visible = False
                            toponymO.pvisibleSpecified = False
                        Else
                            toponymO.visible = frmAttribSelToponym.chkVisible.Checked
                        End If

                        ' Each of the three type texts is cleared to Nothing when empty and
                        ' otherwise stored as typed.
                        If frmAttribSelToponym.txtType1.Text = "" Then
                            toponymO.type1 = Nothing
                        Else
                            toponymO.type1 = frmAttribSelToponym.txtType1.Text
                        End If

                        If frmAttribSelToponym.txtType2.Text = "" Then
                            toponymO.type2 = Nothing
                        Else
                            toponymO.type2 = frmAttribSelToponym.txtType2.Text
                        End If

                        If frmAttribSelToponym.txtType3.Text = "" Then
                            toponymO.type3 = Nothing
                        Else
                            toponymO.type3 = frmAttribSelToponym.txtType3.Text
                        End If

                        If frmAttribSelToponym.txtMtPixDraw.Text = "" Then
                            toponymO.mtPixDraw = 0
                            toponymO.pmtPixDrawSpecified = False
                        Else
                            ' Reaching this branch means the text already passed IsNumeric and the
                            ' range check above, so the conversion holds a value between 0.5 and
                            ' 10000.
                            toponymO.mtPixDraw = CDec(frmAttribSelToponym.txtMtPixDraw.Text)
                        End If

                        ' Shifts and rotation follow the same rule as for tracks: zero clears the
                        ' value and its Specified companion, and shifts are rounded to Integer
                        ' with halves to even.
                        If frmAttribSelToponym.numShiftX.Value = 0 Then
                            toponymO.textShiftX = Nothing
                            toponymO.ptextShiftXSpecified = False
                        Else
                            toponymO.textShiftX = Convert.ToInt32(frmAttribSelToponym.numShiftX.Value)
                        End If

                        If frmAttribSelToponym.numShiftY.Value = 0 Then
                            toponymO.textShiftY = Nothing
                            toponymO.ptextShiftYSpecified = False
                        Else
                            toponymO.textShiftY = Convert.ToInt32(frmAttribSelToponym.numShiftY.Value)
                        End If

                        If frmAttribSelToponym.numRotation.Value = 0 Then
                            toponymO.textRotation = Nothing
                            toponymO.ptextRotationSpecified = False
                        Else
                            toponymO.textRotation = frmAttribSelToponym.numRotation.Value
                        End If

                        ' Flags the file as modified only when at least one of its toponyms was
                        ' selected.
                        gToponyms.toponymFileCollection(T).flModTop = True

                    End If
                Next

            Next

            ' Unlike the track path, no bounds are recomputed here; only the undo/redo step and
            ' the toponym status bar follow the loops.
            UndoRedoMemoAction()

            frmMdi.StatusBarTop()

            ' Set only after every file has been processed.
            AcceptSelToponym = True

        Catch ex As Exception
            FatalError(New ErrorMessage(ex))
            End
        End Try

    End Function

    ''' <summary>
    ''' Centers the photo dialog over picImage in screen coordinates, the same way as the toponym
    ''' dialog.
    ''' </summary>
    Private Sub frmAttribSelPhoto_Load(sender As Object, e As EventArgs)

        Try

            frmAttribSelPhoto.Location = picImage.PointToScreen(New Point(picImage.Width / 2 - frmAttribSelPhoto.Width / 2,
                                                   picImage.Height / 2 - frmAttribSelPhoto.Height / 2))

        Catch ex As Exception
            FatalError(New ErrorMessage(ex))
            End
        End Try

    End Sub

    ''' <summary>
    ''' Closes the photo dialog only when AcceptSelPhoto returns True; otherwise it stays open.
    ''' </summary>
    Private Sub frmAttribSelPhotoCmdOk(sender As Object, e As EventArgs)

        Try

            If AcceptSelPhoto() Then

                frmAttribSelPhoto.Close()

            End If

        Catch ex As Exception
            FatalError(New ErrorMessage(ex))
            End
        Finally
            ' Refresh runs in Finally as for toponyms, but here the fifth DrawLayers argument is
            ' the True flag.
            DrawLayers(picImage, False, False, False, True, False, False, False)
            frmMdi.RefreshFileManager()
        End Try

    End Sub

    ''' <summary>
    ''' Closes without applying; earlier Apply changes remain.
    ''' </summary>
    Private Sub frmAttribSelPhotoCmdCancel(sender As Object, e As EventArgs)

        Try

            frmAttribSelPhoto.Close()

        Catch ex As Exception
            FatalError(New ErrorMessage(ex))
            End
        End Try

    End Sub

    ''' <summary>
    ''' Applies the photo attributes and keeps the dialog open, ignoring the Boolean result.
    ''' </summary>
    Private Sub frmAttribSelPhotoCmdApply(sender As Object, e As EventArgs)

        Try

            AcceptSelPhoto()

        Catch ex As Exception
            FatalError(New ErrorMessage(ex))
            End
        Finally
            DrawLayers(picImage, False, False, False, True, False, False, False)
            frmMdi.RefreshFileManager()
        End Try

    End Sub

End Class
