' Applies the attribute choices made in the waypoint and route attribute-selection dialogs to the
' selected GPX objects held in gGpxs. AcceptSelWaypoint walks every loaded GPX file and, depending
' on mSelModifyObj, either its standalone waypoints or the points of its routes. It copies the
' dialog's control states onto each point whose selected flag is True, marks that file modified
' and recomputes each file's bounds. It then records one undo step and refreshes the status bar.
' The route dialog handlers center the dialog over picImage and keep the chosen color and font in
' labels whose shown or hidden state, set through ShowAttribLabels, marks a value as set or unset;
' OK and Apply call AcceptSelRoute and then redraw the layers and refresh the file manager. An
' exception in any method goes to FatalError, and the program then ends.
Partial Public Class frmMap
    Inherits WeifenLuo.WinFormsUI.Docking.DockContent

    ''' <summary>
    ''' AcceptSelWaypoint reads its values straight from this dialog's controls for every selected
    ''' point, so the field must hold the populated dialog before that method runs.
    ''' </summary>
    Private WithEvents frmAttribSelWaypoint As frmAttribSelWaypoint
    Private WithEvents frmAttribSelRoute As frmAttribSelRoute

    ''' <summary>
    ''' Callers only ever see True: on any exception the Catch calls FatalError and End terminates
    ''' the application instead of returning False.
    ''' </summary>
    Private Function AcceptSelWaypoint() As Boolean

        Try

            ' mSelModifyObj picks which points are edited. Any value other than these two cases
            ' skips both loops but still records an undo step and refreshes the status bar.
            Select Case mSelModifyObj

                Case App.SelModifyObjType.waypoint

                    ' Every file is visited, including files with no selected points, and each one
                    ' gets its bounds recalculated after its points are processed.
                    For ipos1 As Integer = 0 To gGpxs.gpxFileCollection.Count - 1

                        ' The collection is cast to ArrayList only to read Count; points are then
                        ' fetched by position.
                        For ipos2 As Integer = 0 To DirectCast(gGpxs.gpxFileCollection(ipos1).gpxs.wptCollection, ArrayList).Count - 1

                            Dim wptData As Cartography.XsdGpx.wptType = gGpxs.gpxFileCollection(ipos1).gpxs.wptCollection(ipos2)
                            ' A point whose selected value is Nothing is skipped without being
                            ' compared, so its attributes stay untouched.
                            If Not IsNothing(wptData.extensions.wptoptions.selected) Then
                                If wptData.extensions.wptoptions.selected = True Then
                                    '* Attributes *
                                    'Common
                                    If frmAttribSelWaypoint.chkShapeVis.CheckState = CheckState.Indeterminate Then
                                        wptData.extensions.wptoptions.shapevis = False
                                        wptData.extensions.wptoptions.pshapevisSpecified = False
                                    Else
                                        wptData.extensions.wptoptions.shapevis = frmAttribSelWaypoint.chkShapeVis.Checked
                                    End If
                                    If frmAttribSelWaypoint.chkLabelVis.CheckState = CheckState.Indeterminate Then
                                        wptData.extensions.wptoptions.labelvis = False
                                        wptData.extensions.wptoptions.plabelvisSpecified = False
                                    Else
                                        wptData.extensions.wptoptions.labelvis = frmAttribSelWaypoint.chkLabelVis.Checked
                                    End If
                                    If frmAttribSelWaypoint.chkProxCircleVis.CheckState = CheckState.Indeterminate Then
                                        wptData.extensions.wptoptions.proxcirclevis = False
                                        wptData.extensions.wptoptions.pproxcirclevisSpecified = False
                                    Else
                                        wptData.extensions.wptoptions.proxcirclevis = frmAttribSelWaypoint.chkProxCircleVis.Checked
                                    End If
                                    'Symbol style
                                    If frmAttribSelWaypoint.txtSym.Text = "" Then
                                        wptData.sym = Nothing
                                    Else
                                        wptData.sym = frmAttribSelWaypoint.txtSym.Text
                                    End If
                                    ' The position bitmap name is carried in the tooltip text of
                                    ' picPosBitmap, not in a control property, so that tooltip is
                                    ' the only source read here.
                                    If IsNothing(frmAttribSelWaypoint.ToolTip1.GetToolTip(frmAttribSelWaypoint.picPosBitmap)) Then
                                        wptData.extensions.wptoptions.posBitmap = Nothing
                                    Else
                                        wptData.extensions.wptoptions.posBitmap = frmAttribSelWaypoint.ToolTip1.GetToolTip(frmAttribSelWaypoint.picPosBitmap)
                                    End If
                                    'Label style
                                    If Not CBool(frmAttribSelWaypoint.lblFont.Tag) Then
                                        wptData.extensions.text = Nothing
                                    Else
                                        wptData.extensions.text.font = Cartography.Functions.FontToGpxStyle(frmAttribSelWaypoint.lblFont.Font)
                                        wptData.extensions.text.color = Cartography.Functions.ColorToRgb(frmAttribSelWaypoint.lblFont.ForeColor)
                                    End If
                                    ' A color label not set means no proximity circle color is set.
                                    ' Only the fill color is cleared here; opacity and width are
                                    ' handled below.
                                    If Not CBool(frmAttribSelWaypoint.lblProxCircleColor.Tag) Then
                                        wptData.extensions.wptoptions.proxCircle.fill.color = Nothing
                                    Else
                                        wptData.extensions.wptoptions.proxCircle.fill.color = Cartography.Functions.ColorToRgb(frmAttribSelWaypoint.lblProxCircleColor.BackColor)
                                    End If
                                    'Proximity circle
                                    If frmAttribSelWaypoint.numProxCircleFillOpacity.Text = "" Then
                                        wptData.extensions.wptoptions.proxCircle.fill.opacity = 0
                                        wptData.extensions.wptoptions.proxCircle.fill.popacitySpecified = False
                                    Else
                                        wptData.extensions.wptoptions.proxCircle.fill.opacity = CDec(frmAttribSelWaypoint.numProxCircleFillOpacity.Text)
                                    End If
                                    If frmAttribSelWaypoint.numProxCircleWidthMeters.Text = "" Then
                                        wptData.extensions.wptoptions.proxCircle.widthMeters = 0
                                        wptData.extensions.wptoptions.proxCircle.pwidthMetersSpecified = False
                                    Else
                                        ' The entered width is scaled by gShortDistanceScale
                                        ' before it is stored; for example, text 100 with a scale
                                        ' of 0.5 stores 50.
                                        wptData.extensions.wptoptions.proxCircle.widthMeters = CDec(frmAttribSelWaypoint.numProxCircleWidthMeters.Text) * CDec(gShortDistanceScale)
                                    End If
                                    'Label options
                                    If frmAttribSelWaypoint.numShiftX.Value = 0 Then
                                        wptData.extensions.wptoptions.textShiftX = 0
                                        wptData.extensions.wptoptions.ptextShiftXSpecified = False
                                    Else
                                        wptData.extensions.wptoptions.textShiftX = CInt(frmAttribSelWaypoint.numShiftX.Value)
                                    End If
                                    If frmAttribSelWaypoint.numShiftY.Value = 0 Then
                                        wptData.extensions.wptoptions.textShiftY = 0
                                        wptData.extensions.wptoptions.ptextShiftYSpecified = False
                                    Else
                                        wptData.extensions.wptoptions.textShiftY = CInt(frmAttribSelWaypoint.numShiftY.Value)
                                    End If
                                    If frmAttribSelWaypoint.numRotation.Value = 0 Then
                                        wptData.extensions.wptoptions.textRotation = 0
                                        wptData.extensions.wptoptions.ptextRotationSpecified = False
                                    Else
                                        ' Rotation is stored without CInt, so fractional values
                                        ' from the numeric control are kept.
                                        wptData.extensions.wptoptions.textRotation = frmAttribSelWaypoint.numRotation.Value
                                    End If

                                    ' The modified flag is set only inside the selected branch, so
                                    ' only files with at least one changed point are flagged.
                                    gGpxs.gpxFileCollection(ipos1).flModGpx = True

                                End If

                            End If

                        Next

                        'Update file bounds
                        With gGpxs.gpxFileCollection(ipos1)
                            ' Bounds are recomputed for the file whether or not any of its points
                            ' changed.
                            Cartography.FunctionsGpx.SetGpxBounds(.gpxs)
                        End With

                    Next

                ' Route points get exactly the same attribute mapping as the waypoint case above.
                ' The two blocks must be kept in step when a field is added or changed.
                Case App.SelModifyObjType.routewaypoint

                    For ipos1 As Integer = 0 To gGpxs.gpxFileCollection.Count - 1

                        'Routes
                        For ipos2 As Integer = 0 To DirectCast(gGpxs.gpxFileCollection(ipos1).gpxs.rteCollection, ArrayList).Count - 1

                            ' Routes are walked first, then each route's points, so every selected
                            ' point in every route of every file is updated.
                            For ipos3 As Integer = 0 To DirectCast(gGpxs.gpxFileCollection(ipos1).gpxs.rteCollection(ipos2).rteptCollection, ArrayList).Count - 1

                                Dim wptData As Cartography.XsdGpx.wptType = gGpxs.gpxFileCollection(ipos1).gpxs.rteCollection(ipos2).rteptCollection(ipos3)
                                If Not IsNothing(wptData.extensions.wptoptions.selected) Then
                                    If wptData.extensions.wptoptions.selected = True Then
                                        '* Attributes *
                                        'Common
                                        If frmAttribSelWaypoint.chkShapeVis.CheckState = CheckState.Indeterminate Then
                                            wptData.extensions.wptoptions.shapevis = False
                                            wptData.extensions.wptoptions.pshapevisSpecified = False
                                        Else
                                            wptData.extensions.wptoptions.shapevis = frmAttribSelWaypoint.chkShapeVis.Checked
                                        End If
                                        If frmAttribSelWaypoint.chkLabelVis.CheckState = CheckState.Indeterminate Then
                                            wptData.extensions.wptoptions.labelvis = False
                                            wptData.extensions.wptoptions.plabelvisSpecified = False
                                        Else
                                            wptData.extensions.wptoptions.labelvis = frmAttribSelWaypoint.chkLabelVis.Checked
                                        End If
                                        If frmAttribSelWaypoint.chkProxCircleVis.CheckState = CheckState.Indeterminate Then
                                            wptData.extensions.wptoptions.proxcirclevis = False
                                            wptData.extensions.wptoptions.pproxcirclevisSpecified = False
                                        Else
                                            wptData.extensions.wptoptions.proxcirclevis = frmAttribSelWaypoint.chkProxCircleVis.Checked
                                        End If
                                        'Symbol style
                                        If frmAttribSelWaypoint.txtSym.Text = "" Then
                                            wptData.sym = Nothing
                                        Else
                                            wptData.sym = frmAttribSelWaypoint.txtSym.Text
                                        End If
                                        If IsNothing(frmAttribSelWaypoint.ToolTip1.GetToolTip(frmAttribSelWaypoint.picPosBitmap)) Then
                                            wptData.extensions.wptoptions.posBitmap = Nothing
                                        Else
                                            wptData.extensions.wptoptions.posBitmap = frmAttribSelWaypoint.ToolTip1.GetToolTip(frmAttribSelWaypoint.picPosBitmap)
                                        End If
                                        'Label style
                                        If Not CBool(frmAttribSelWaypoint.lblFont.Tag) Then
                                            wptData.extensions.text = Nothing
                                        Else
                                            wptData.extensions.text.font = Cartography.Functions.FontToGpxStyle(frmAttribSelWaypoint.lblFont.Font)
                                            wptData.extensions.text.color = Cartography.Functions.ColorToRgb(frmAttribSelWaypoint.lblFont.ForeColor)
                                        End If
                                        If Not CBool(frmAttribSelWaypoint.lblProxCircleColor.Tag) Then
                                            wptData.extensions.wptoptions.proxCircle.fill.color = Nothing
                                        Else
                                            wptData.extensions.wptoptions.proxCircle.fill.color = Cartography.Functions.ColorToRgb(frmAttribSelWaypoint.lblProxCircleColor.BackColor)
                                        End If
                                        'Proximity circle
                                        If frmAttribSelWaypoint.numProxCircleFillOpacity.Text = "" Then
                                            wptData.extensions.wptoptions.proxCircle.fill.opacity = 0
                                            wptData.extensions.wptoptions.proxCircle.fill.popacitySpecified = False
                                        Else
                                            wptData.extensions.wptoptions.proxCircle.fill.opacity = CDec(frmAttribSelWaypoint.numProxCircleFillOpacity.Text)
                                        End If
                                        If frmAttribSelWaypoint.numProxCircleWidthMeters.Text = "" Then
                                            wptData.extensions.wptoptions.proxCircle.widthMeters = 0
                                            wptData.extensions.wptoptions.proxCircle.pwidthMetersSpecified = False
                                        Else
                                            wptData.extensions.wptoptions.proxCircle.widthMeters = CDec(frmAttribSelWaypoint.numProxCircleWidthMeters.Text) * CDec(gShortDistanceScale)
                                        End If
                                        'Label options
                                        If frmAttribSelWaypoint.numShiftX.Value = 0 Then
                                            wptData.extensions.wptoptions.textShiftX = 0
                                            wptData.extensions.wptoptions.ptextShiftXSpecified = False
                                        Else
                                            wptData.extensions.wptoptions.textShiftX = CInt(frmAttribSelWaypoint.numShiftX.Value)
                                        End If
                                        If frmAttribSelWaypoint.numShiftY.Value = 0 Then
                                            wptData.extensions.wptoptions.textShiftY = 0
                                            wptData.extensions.wptoptions.ptextShiftYSpecified = False
                                        Else
                                            wptData.extensions.wptoptions.textShiftY = CInt(frmAttribSelWaypoint.numShiftY.Value)
                                        End If
                                        If frmAttribSelWaypoint.numRotation.Value = 0 Then
                                            wptData.extensions.wptoptions.textRotation = 0
                                            wptData.extensions.wptoptions.ptextRotationSpecified = False
                                        Else
                                            wptData.extensions.wptoptions.textRotation = frmAttribSelWaypoint.numRotation.Value
                                        End If

                                        gGpxs.gpxFileCollection(ipos1).flModGpx = True

                                    End If

                                End If

                            Next

                        Next

                        'Update file bounds
                        With gGpxs.gpxFileCollection(ipos1)
                            Cartography.FunctionsGpx.SetGpxBounds(.gpxs)
                        End With

                    Next

            End Select

            ' The undo memo is recorded once, after all files are updated, rather than once per
            ' point.
            FunctionsGpx.UndoRedoMemoAction()

            ' The status bar is refreshed after the edits so it reflects the new state of the
            ' loaded GPX data.
            frmMdi.StatusBarGpx()

            Return True

        Catch ex As Exception
            ' After FatalError, End stops the process, so no code after the Try block runs.
            FatalError(New WinForm.ErrorMessage(ex))
            End
        End Try

    End Function

    Private Sub frmAttribSelRoute_Load(sender As Object, e As EventArgs)

        Try

            ' Centers the dialog over picImage by converting a client point to screen coordinates.
            ' For example, picImage 800x600 and a dialog 300x200 give client point (250, 200)
            ' before conversion.
            frmAttribSelRoute.Location = picImage.PointToScreen(New Point(CInt(picImage.Width / 2 - frmAttribSelRoute.Width / 2), CInt(picImage.Height / 2 - frmAttribSelRoute.Height / 2)))

        Catch ex As Exception
            FatalError(New WinForm.ErrorMessage(ex))
            End
        End Try

    End Sub

    ''' <summary>
    ''' The color dialog starts from the label's current color and the saved custom colors.
    ''' </summary>
    Private Sub frmAttribSelRouteCmdSelectColor(sender As Object, e As EventArgs)

        Try

            frmAttribSelRoute.ColorDialog1.Color = frmAttribSelRoute.lblShapeColor.BackColor
            frmAttribSelRoute.ColorDialog1.CustomColors = GetCustomColors()
            If frmAttribSelRoute.ColorDialog1.ShowDialog() <> DialogResult.Cancel Then
                frmAttribSelRoute.lblShapeColor.BackColor = frmAttribSelRoute.ColorDialog1.Color
                ' The label shown as set marks the color as set. Reset hides the label again.
                ShowAttribLabels(True, frmAttribSelRoute.lblShapeColor)
            End If
            ' Custom colors are saved whether or not the dialog was cancelled, so edits to the
            ' custom palette persist either way.
            App.SaveCustomColors(frmAttribSelRoute.ColorDialog1.CustomColors)

        Catch ex As Exception
            FatalError(New WinForm.ErrorMessage(ex))
            End
        End Try

    End Sub

    Private Sub frmAttribSelRouteCmdSelectFont(sender As Object, e As EventArgs)

        Try

            ' ShowColor lets the same dialog return the text color, which is then copied into the
            ' label's ForeColor.
            frmAttribSelRoute.FontDialog1.ShowColor = True
            frmAttribSelRoute.FontDialog1.FontMustExist = True
            frmAttribSelRoute.FontDialog1.Color = frmAttribSelRoute.lblFont.ForeColor
            frmAttribSelRoute.FontDialog1.Font = frmAttribSelRoute.lblFont.Font
            If frmAttribSelRoute.FontDialog1.ShowDialog() <> DialogResult.Cancel Then
                ' Underline or strikeout only triggers an information message; the chosen font is
                ' still accepted and applied below.
                If frmAttribSelRoute.FontDialog1.Font.Underline Or frmAttribSelRoute.FontDialog1.Font.Strikeout Then
                    Cursor = Cursors.Default
                    MessageBox.Show(My.Resources.Messages.FontNoUnderlineStrikeout, Text, MessageBoxButtons.OK, MessageBoxIcon.Information)
                End If
                ' Sample text is set so the label visibly shows the chosen font and color.
                frmAttribSelRoute.lblFont.Text = "Abc123"
                frmAttribSelRoute.lblFont.ForeColor = frmAttribSelRoute.FontDialog1.Color
                frmAttribSelRoute.lblFont.Font = frmAttribSelRoute.FontDialog1.Font
                ShowAttribLabels(True, frmAttribSelRoute.lblFont)
            End If

        Catch ex As Exception
            FatalError(New WinForm.ErrorMessage(ex))
            End
        End Try

    End Sub

    Private Sub frmAttribSelRouteCmdResetColor(sender As Object, e As EventArgs)

        Try

            ' Hiding the label as not set is the "no color" state. The last color stays in
            ' BackColor but is treated as unset.
            ShowAttribLabels(False, frmAttribSelRoute.lblShapeColor)

        Catch ex As Exception
            FatalError(New WinForm.ErrorMessage(ex))
            End
        End Try

    End Sub

    Private Sub frmAttribSelRouteCmdResetFont(sender As Object, e As EventArgs)

        Try

            ' Reset clears the sample text as well as hiding the label, undoing both steps of the
            ' font selection.
            frmAttribSelRoute.lblFont.Text = ""
            ShowAttribLabels(False, frmAttribSelRoute.lblFont)

        Catch ex As Exception
            FatalError(New WinForm.ErrorMessage(ex))
            End
        End Try

    End Sub

    ''' <summary>
    ''' The dialog closes only when AcceptSelRoute returns True. The Finally block redraws and
    ''' refreshes after both a True and a False result.
    ''' </summary>
    Private Sub frmAttribSelRouteCmdOk(sender As Object, e As EventArgs)

        Try

            If AcceptSelRoute() Then frmAttribSelRoute.Close()

        Catch ex As Exception
            FatalError(New WinForm.ErrorMessage(ex))
            End
        Finally
            ' Same redraw call as Apply, so either button leaves the map showing the updated
            ' routes.
            DrawLayers(picImage, False, False, False, False, True, False, False)
            frmMdi.RefreshFileManager()
        End Try

    End Sub

    ''' <summary>
    ''' Cancel only closes the dialog. Changes already written by Apply are not rolled back here.
    ''' </summary>
    Private Sub frmAttribSelRouteCmdCancel(sender As Object, e As EventArgs)

        Try

            frmAttribSelRoute.Close()

        Catch ex As Exception
            FatalError(New WinForm.ErrorMessage(ex))
            End
        End Try

    End Sub

    ''' <summary>
    ''' Apply ignores the result of AcceptSelRoute and leaves the dialog open for further edits.
    ''' </summary>
    Private Sub frmAttribSelRouteCmdApply(sender As Object, e As EventArgs)

        Try

            AcceptSelRoute()

        Catch ex As Exception
            FatalError(New WinForm.ErrorMessage(ex))
            End
        Finally
            DrawLayers(picImage, False, False, False, False, True, False, False)
            frmMdi.RefreshFileManager()
        End Try

    End Sub

End Class
