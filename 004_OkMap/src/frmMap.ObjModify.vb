' Opens a modal dialog for editing the attributes of one annotation, picked through the Tag of a
' clicked menu item. The annotation's type in mAnnotationsCurrent selects a Case, and its indexF,
' index1, index2 and index3 fields walk down the GPX, toponym, photo or map-vector collections to
' the stored object. Each Case follows the same sequence: close any earlier dialog of that kind,
' create a new one, wire its buttons to this form's methods, copy the stored values into the
' controls, then show it owned by this form, dispose it and return focus to picImage. Unset values
' generally show as empty text, an Indeterminate check box or a hidden sample label. Exceptions in
' these steps end the application.
Imports Cartography
Imports WinForm
Imports ListenerTalker

Partial Class frmMap
    Inherits WeifenLuo.WinFormsUI.Docking.DockContent

#Region " Methods"
#Region "Voci dei Menu di Controllo Pieno"
    ''' <summary>
    ''' Click handler for annotation submenu items. The sender must be a ToolStripItem whose Tag
    ''' converts to Integer. The method runs synchronously: each branch waits in ShowDialog until
    ''' the user closes the dialog, then cleans up before returning.
    ''' </summary>
    Private Sub cmnObjModifySubItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)


        ' The whole dispatch is inside one Try. A failure in any branch, such as a Tag that is not
        ' a number or an index past the end of a collection, goes to the Catch at the end instead
        ' of back to the menu.
        Try

            ' DirectCast requires the sender to be a ToolStripItem. CType turns the boxed Tag into
            ' an Integer; a boxed 4 and the string "4" both give 4. The index goes into a form
            ' field rather than a local, so it still holds this annotation while the dialog is
            ' open and after it closes.
            mIndAnnCur = CType(DirectCast(sender, System.Windows.Forms.ToolStripItem).Tag, Integer)

            ' Annotation types with no Case below drop out of the Select, and no dialog is shown.
            Select Case mAnnotationsCurrent(mIndAnnCur).type

                ' A standalone waypoint: indexF chooses the GPX file and index1 the waypoint in
                ' that file's waypoint collection.
                Case AnnotationType.waypoint

                    ' An earlier waypoint dialog still held in the variable is closed before the
                    ' variable is replaced. The same variable also serves the route-point branch
                    ' below.
                    If Not IsNothing(frmAttribWaypoint) Then frmAttribWaypoint.Close()

                    ' A new instance is created every time. AddHandler adds a subscription on each
                    ' call, so reusing one dialog would attach a second set of handlers to the
                    ' same buttons.
                    frmAttribWaypoint = New frmAttribWaypoint
                    ' Both sample labels start hidden. Further down, each is made visible only
                    ' when its stored value is present, so a hidden label means the setting is not
                    ' set.
                    ShowAttribLabels(False, frmAttribWaypoint.lblFont, frmAttribWaypoint.lblProxCircleColor)

                    ' BeginInvoke puts the handler call on this form's message queue. The handler
                    ' therefore runs after the Leave event and its focus change have finished, not
                    ' inside them.
                    AddHandler frmAttribWaypoint.CntCoordinateWpt.Leave, Sub(lSender, lArgs) BeginInvoke(New EventHandler(AddressOf frmAttribWaypointCntCoordinateWptLeave), lSender, lArgs)

                    ' Each button is routed to a method of this map form, not of the dialog.
                    ' Because the dialog is held in a form-level variable, those methods and this
                    ' one work on the same instance.
                    AddHandler frmAttribWaypoint.cmdSelectPosBitmap.Click, AddressOf frmAttribWaypointCmdSelectPosBitmap
                    AddHandler frmAttribWaypoint.cmdResetPosBitmap.Click, AddressOf frmAttribWaypointCmdResetPosBitmap
                    AddHandler frmAttribWaypoint.cmdSelectFont.Click, AddressOf frmAttribWaypointCmdSelectFont
                    AddHandler frmAttribWaypoint.cmdResetFont.Click, AddressOf frmAttribWaypointCmdResetFont

                    ' The symbol button also gets a handler here, next to txtSym, which is filled
                    ' from the stored sym below.
                    AddHandler frmAttribWaypoint.cmdSym.Click, AddressOf frmAttribWaypointCmdSym


                    ' These select/reset buttons go with lblProxCircleColor, the label that shows
                    ' the proximity-circle fill colour.
                    AddHandler frmAttribWaypoint.cmdSelectProxCircleColor.Click, AddressOf frmAttribWaypointCmdSelectProxCircleColor
                    AddHandler frmAttribWaypoint.cmdResetProxCircleColor.Click, AddressOf frmAttribWaypointCmdResetProxCircleColor

                    ' OK, Cancel and Apply are wired last. Since the dialog is modal, their
                    ' handlers run while ShowDialog further down is still waiting.
                    AddHandler frmAttribWaypoint.cmdOk.Click, AddressOf frmAttribWaypointCmdOk
                    AddHandler frmAttribWaypoint.cmdCancel.Click, AddressOf frmAttribWaypointCmdCancel
                    AddHandler frmAttribWaypoint.cmdApply.Click, AddressOf frmAttribWaypointCmdApply

                    ' Range spinners
                    frmAttribWaypoint.numProxCircleWidthMeters.Minimum = -Decimal.MaxValue
                    ' NumericUpDown keeps Value between Minimum and Maximum and clamps it when a
                    ' bound changes. The bounds are therefore opened to the full Decimal range
                    ' before the stored width is written. The real bounds are set after the value
                    ' is known.
                    frmAttribWaypoint.numProxCircleWidthMeters.Maximum = Decimal.MaxValue
                    ' The unit label uses gShortDistanceNick, the unit the width is shown in once
                    ' divided by gShortDistanceScale.
                    frmAttribWaypoint.lblProxCircleWidthMetersUM.Text = gShortDistanceNick

                    Dim lwptType As XsdGpx.wptType
                    ' lwptType refers to the stored waypoint, and every control below is filled
                    ' from it.
                    lwptType = gGpxs.gpxFileCollection(mAnnotationsCurrent(mIndAnnCur).indexF).gpxs.wptCollection(mAnnotationsCurrent(mIndAnnCur).index1)

                    ' Original Gpx
                    frmAttribWaypoint.txtName.MaxLength = gPreferences.waypoint.nameMaxLen
                    ' MaxLength comes from the waypoint preferences and is set before Text. A
                    ' TextBox applies MaxLength to typing, not to text assigned in code, so a
                    ' longer stored name still shows in full.
                    frmAttribWaypoint.txtName.Text = lwptType.name
                    frmAttribWaypoint.txtCmt.Text = lwptType.cmt
                    frmAttribWaypoint.txtDesc.Text = lwptType.desc
                    frmAttribWaypoint.txtSrc.Text = lwptType.src
                    ' EncodeGpxLinks puts the whole link collection into the single href text box.
                    frmAttribWaypoint.txtHref.Text = EncodeGpxLinks(lwptType.linkCollection)
                    frmAttribWaypoint.txtSym.Text = lwptType.sym
                    frmAttribWaypoint.txtType.Text = lwptType.type
                    frmAttribWaypoint.CntCoordinateWpt.TabSelected = 0
                    'Internal variables
                    frmAttribWaypoint.CntCoordinateWpt.DatumRif = gGpxDatum
                    ' The coordinate control gets its datums, the map's projection and the decimal
                    ' places for each display format. It receives these before the position, so
                    ' they are already in place when the position is converted.
                    frmAttribWaypoint.CntCoordinateWpt.DatumStd = gStdDatum
                    frmAttribWaypoint.CntCoordinateWpt.DatumMet = mMapDatum
                    frmAttribWaypoint.CntCoordinateWpt.ProjectionMet = mMap.projectionPreset.projection
                    ' The decimal places for degrees, minutes, seconds, metres and radians come
                    ' from the general view preferences.
                    frmAttribWaypoint.CntCoordinateWpt.DecimalDeg = gPreferences.general.viewDecimalDeg
                    frmAttribWaypoint.CntCoordinateWpt.DecimalMin = gPreferences.general.viewDecimalMin
                    frmAttribWaypoint.CntCoordinateWpt.DecimalSec = gPreferences.general.viewDecimalSec
                    frmAttribWaypoint.CntCoordinateWpt.DecimalMet = gPreferences.general.viewDecimalMet
                    frmAttribWaypoint.CntCoordinateWpt.DecimalRad = gPreferences.general.viewDecimalRad

                    frmAttribWaypoint.CntCoordinateWpt.LongitudeDeg = Convert.ToDouble(lwptType.lon)
                    frmAttribWaypoint.CntCoordinateWpt.LatitudeDeg = Convert.ToDouble(lwptType.lat)
                    ' PerformConversions(0) comes after the settings and both coordinates, so it
                    ' works on the values just assigned.
                    frmAttribWaypoint.CntCoordinateWpt.PerformConversions(0)
                    ' When peleSpecified is false the box is left blank rather than 0, so a
                    ' missing elevation is not confused with an elevation of zero. The stored
                    ' value is divided by gElevationScale: 1200 with a scale of 1 shows 1200, and
                    ' with a scale of 0.5 shows 2400.
                    If lwptType.peleSpecified Then
                        frmAttribWaypoint.txtEle.Text = lwptType.ele / gElevationScale
                    Else
                        frmAttribWaypoint.txtEle.Text = ""
                    End If
                    ' Elevation is shown in the user's elevation unit, as the Accept code reads it back.
                    frmAttribWaypoint.lblEleUM.Text = gElevationNick

                    ' ToLocalTime converts the stored time to local time, treating a time of
                    ' unspecified kind as UTC. Format "G" then gives the current culture's short
                    ' date and long time.
                    If lwptType.ptimeSpecified Then
                        frmAttribWaypoint.txtDateTime.Text = Format(lwptType.time.ToLocalTime(), "G")
                    Else
                        frmAttribWaypoint.txtDateTime.Text = ""
                    End If

                    ' OkMap options
                    If lwptType.extensions.wptoptions.pshapevisSpecified Then
                        ' Each visibility flag maps to three check states: Checked or Unchecked
                        ' when the Specified flag is set, Indeterminate when it is not. IIf
                        ' evaluates both results and returns an Object, which becomes the
                        ' CheckState.
                        frmAttribWaypoint.chkShapeVis.CheckState = IIf(lwptType.extensions.wptoptions.shapevis, CheckState.Checked, CheckState.Unchecked)
                    Else
                        frmAttribWaypoint.chkShapeVis.CheckState = CheckState.Indeterminate
                    End If
                    ' Same three-state mapping, for label visibility.
                    If lwptType.extensions.wptoptions.plabelvisSpecified Then
                        frmAttribWaypoint.chkLabelVis.CheckState = IIf(lwptType.extensions.wptoptions.labelvis, CheckState.Checked, CheckState.Unchecked)
                    Else
                        frmAttribWaypoint.chkLabelVis.CheckState = CheckState.Indeterminate
                    End If
                    ' Same three-state mapping, for the proximity circle.
                    If lwptType.extensions.wptoptions.pproxcirclevisSpecified Then
                        frmAttribWaypoint.chkProxCircleVis.CheckState = IIf(lwptType.extensions.wptoptions.proxcirclevis, CheckState.Checked, CheckState.Unchecked)
                    Else
                        frmAttribWaypoint.chkProxCircleVis.CheckState = CheckState.Indeterminate
                    End If

                    ' A null path and an empty path both mean no position bitmap, and then the
                    ' picture box keeps its designer image.
                    If Not IsNothing(lwptType.extensions.wptoptions.posBitmap) AndAlso
                        lwptType.extensions.wptoptions.posBitmap <> "" Then
                        Dim xBit As Bitmap = Nothing
                        ' New Bitmap throws when the file is missing or is not an image. The Catch
                        ' swaps in the resource image instead, so loading never stops the dialog
                        ' from opening.
                        Try
                            xBit = New Bitmap(lwptType.extensions.wptoptions.posBitmap)
                        Catch ex As Exception
                            xBit = My.Resources.Immagini.noimg
                        End Try
                        ' MakeTransparent with no argument makes the library's default transparent
                        ' colour see-through. This applies to the loaded bitmap and to the
                        ' fallback image alike.
                        xBit.MakeTransparent()
                        frmAttribWaypoint.picPosBitmap.Image = xBit
                        ' The tooltip shows the stored path even when the fallback image is on
                        ' display, so the user can still see which file was requested.
                        frmAttribWaypoint.ToolTip1.SetToolTip(frmAttribWaypoint.picPosBitmap, lwptType.extensions.wptoptions.posBitmap)
                    End If

                    ' A font is shown only when it exists and has a positive size. Otherwise the
                    ' sample label stays hidden, as not set.
                    If Not IsNothing(lwptType.extensions.text.font) AndAlso lwptType.extensions.text.font.size > 0 Then
                        ' The fixed sample text gives the label something to draw in the stored
                        ' font and colour.
                        frmAttribWaypoint.lblFont.Text = "Abc123"
                        ShowAttribLabels(True, frmAttribWaypoint.lblFont)
                        ' GpxStyleToFont builds the Font from the stored style, and RgbToColor
                        ' turns the stored text colour into the label's ForeColor.
                        frmAttribWaypoint.lblFont.Font = GpxStyleToFont(lwptType.extensions.text.font)
                        frmAttribWaypoint.lblFont.ForeColor = RgbToColor(lwptType.extensions.text.color)
                    End If

                    ' Only a colour with length 3 is applied. Any other value leaves the label
                    ' hidden, as not set.
                    If Not IsNothing(lwptType.extensions.wptoptions.proxCircle.fill.color) AndAlso lwptType.extensions.wptoptions.proxCircle.fill.color.Length = 3 Then
                        ' RgbToColor receives the three-element colour that the test above
                        ' required.
                        frmAttribWaypoint.lblProxCircleColor.BackColor = RgbToColor(lwptType.extensions.wptoptions.proxCircle.fill.color)
                        ShowAttribLabels(True, frmAttribWaypoint.lblProxCircleColor)
                    End If
                    ' The fill opacity is shown as stored, with no scaling, unlike the comment
                    ' dialog further down, which multiplies its line opacity by 255.
                    If lwptType.extensions.wptoptions.proxCircle.fill.popacitySpecified Then
                        frmAttribWaypoint.numProxCircleFillOpacity.Text = lwptType.extensions.wptoptions.proxCircle.fill.opacity
                    Else
                        frmAttribWaypoint.numProxCircleFillOpacity.Text = ""
                    End If
                    If lwptType.extensions.wptoptions.proxCircle.pwidthMetersSpecified Then
                        ' The stored width is in metres and is divided by gShortDistanceScale for
                        ' display: 500 metres shows as 500 with a scale of 1 and as 0.5 with a
                        ' scale of 1000. NumericUpDown parses the text when Value is next read.
                        frmAttribWaypoint.numProxCircleWidthMeters.Text = Convert.ToDouble(lwptType.extensions.wptoptions.proxCircle.widthMeters) / gShortDistanceScale
                    Else
                        frmAttribWaypoint.numProxCircleWidthMeters.Text = ""
                    End If
                    ' Range spinners
                    frmAttribWaypoint.numProxCircleWidthMeters.Minimum = Math.Min(CDec(1 / gShortDistanceScale), frmAttribWaypoint.numProxCircleWidthMeters.Value)
                    ' Reading Value here parses the text set above, and both bounds are stretched
                    ' to include it, so narrowing the range cannot clamp it. With a scale of 1 and
                    ' a stored 20000, Minimum = Min(1, 20000) = 1 and Maximum = Max(10000, 20000)
                    ' = 20000.
                    frmAttribWaypoint.numProxCircleWidthMeters.Maximum = Math.Max(CDec(10000 / gShortDistanceScale), frmAttribWaypoint.numProxCircleWidthMeters.Value)

                    ' As an owned form, the dialog stays above this form and is minimized and
                    ' closed together with it.
                    AddOwnedForm(frmAttribWaypoint)
                    ' ShowDialog blocks until the dialog closes, and the button handlers run
                    ' during this call.
                    frmAttribWaypoint.ShowDialog()
                    ' A form shown with ShowDialog is not disposed when it closes, so it is
                    ' disposed here. The variable keeps pointing at the disposed instance until
                    ' the next click replaces it.
                    frmAttribWaypoint.Dispose()
                    ' Focus goes back to the map picture so that the map receives keyboard input
                    ' again.
                    picImage.Focus()

                ' A route: indexF chooses the GPX file and index1 the route in its route
                ' collection.
                Case AnnotationType.route

                    ' An earlier route dialog is closed before its variable is replaced by the new
                    ' instance.
                    If Not IsNothing(frmAttribRoute) Then frmAttribRoute.Close()

                    frmAttribRoute = New frmAttribRoute
                    ' The line colour and font sample labels start hidden. Each is shown only when
                    ' its stored value is present.
                    ShowAttribLabels(False, frmAttribRoute.lblShapeColor, frmAttribRoute.lblFont)

                    ' Colour and font each have select and reset buttons, and all of them are
                    ' routed to methods of this map form.
                    AddHandler frmAttribRoute.cmdSelectColor.Click, AddressOf frmAttribRouteCmdSelectColor
                    AddHandler frmAttribRoute.cmdSelectFont.Click, AddressOf frmAttribRouteCmdSelectFont
                    AddHandler frmAttribRoute.cmdResetColor.Click, AddressOf frmAttribRouteCmdResetColor
                    AddHandler frmAttribRoute.cmdResetFont.Click, AddressOf frmAttribRouteCmdResetFont
                    ' OK, Cancel and Apply are the dialog's exits. Their handlers run while
                    ' ShowDialog below is waiting.
                    AddHandler frmAttribRoute.cmdOk.Click, AddressOf frmAttribRouteCmdOk
                    AddHandler frmAttribRoute.cmdCancel.Click, AddressOf frmAttribRouteCmdCancel
                    AddHandler frmAttribRoute.cmdApply.Click, AddressOf frmAttribRouteCmdApply

                    ' BeginUpdate and EndUpdate stop the combo box from redrawing while its items
                    ' are rebuilt.
                    frmAttribRoute.cboLineWidth.BeginUpdate()
                    frmAttribRoute.cboLineWidth.Items.Clear()
                    ' The empty first item stands for a width that is not specified, which matches
                    ' the empty text set when pwidthSpecified is false.
                    frmAttribRoute.cboLineWidth.Items.Add("")
                    ' Widths 1 to 5 are listed as text, so the list holds six items in total:
                    ' empty, then 1 through 5.
                    For lIndex As Integer = 1 To 5
                        frmAttribRoute.cboLineWidth.Items.Add(lIndex.ToString())
                    Next
                    frmAttribRoute.cboLineWidth.EndUpdate()

                    Dim lrteType As XsdGpx.rteType
                    ' lrteType refers to the stored route in the chosen file.
                    lrteType = gGpxs.gpxFileCollection(mAnnotationsCurrent(mIndAnnCur).indexF).gpxs.rteCollection(mAnnotationsCurrent(mIndAnnCur).index1)

                    ' Original Gpx
                    frmAttribRoute.txtName.MaxLength = gPreferences.route.nameMaxLen
                    ' The route name limit comes from the route preferences, not the waypoint
                    ' ones. Text set in code is not cut to that limit.
                    frmAttribRoute.txtName.Text = lrteType.name
                    frmAttribRoute.txtCmt.Text = lrteType.cmt
                    frmAttribRoute.txtDesc.Text = lrteType.desc
                    frmAttribRoute.txtSrc.Text = lrteType.src
                    ' The route's links are joined into one text box by the same encoder used for
                    ' waypoints.
                    frmAttribRoute.txtHref.Text = EncodeGpxLinks(lrteType.linkCollection)
                    frmAttribRoute.txtType.Text = lrteType.type

                    ' OkMap options
                    If lrteType.extensions.rteoptions.pshapevisSpecified Then
                        ' Visibility uses the same three states: Checked or Unchecked when
                        ' specified, Indeterminate when not.
                        frmAttribRoute.chkShapeVis.CheckState = IIf(lrteType.extensions.rteoptions.shapevis, CheckState.Checked, CheckState.Unchecked)
                    Else
                        frmAttribRoute.chkShapeVis.CheckState = CheckState.Indeterminate
                    End If
                    ' Same three-state mapping, for label visibility.
                    If lrteType.extensions.rteoptions.plabelvisSpecified Then
                        frmAttribRoute.chkLabelVis.CheckState = IIf(lrteType.extensions.rteoptions.labelvis, CheckState.Checked, CheckState.Unchecked)
                    Else
                        frmAttribRoute.chkLabelVis.CheckState = CheckState.Indeterminate
                    End If
                    ' The line colour is applied only when it has three elements. Otherwise the
                    ' colour label stays hidden, meaning not set.
                    If Not IsNothing(lrteType.extensions.line.color) AndAlso lrteType.extensions.line.color.Length = 3 Then
                        frmAttribRoute.lblShapeColor.BackColor = RgbToColor(lrteType.extensions.line.color)
                        ShowAttribLabels(True, frmAttribRoute.lblShapeColor)
                    End If
                    If lrteType.extensions.line.pwidthSpecified Then
                        ' The stored width is assigned as text. A value from 1 to 5 matches a list
                        ' item, but the combo box text is not limited to the list.
                        frmAttribRoute.cboLineWidth.Text = lrteType.extensions.line.width
                    Else
                        frmAttribRoute.cboLineWidth.Text = ""
                    End If
                    ' If() with two arguments returns the pattern, or "" when the pattern is null,
                    ' so the combo box text is never set to Nothing.
                    frmAttribRoute.cboLinePattern.Text = If(lrteType.extensions.line.pattern, "")
                    ' The font test is the same as for waypoints: a font object with a positive
                    ' size is shown on the sample label.
                    If Not IsNothing(lrteType.extensions.text.font) AndAlso lrteType.extensions.text.font.size > 0 Then
                        frmAttribRoute.lblFont.Text = "Abc123"
                        ShowAttribLabels(True, frmAttribRoute.lblFont)
                        frmAttribRoute.lblFont.Font = GpxStyleToFont(lrteType.extensions.text.font)
                        frmAttribRoute.lblFont.ForeColor = RgbToColor(lrteType.extensions.text.color)
                    End If
                    ' The dialog is owned by this form, shown modally, then disposed, and focus
                    ' returns to the map, the same sequence as the waypoint branch.
                    AddOwnedForm(frmAttribRoute)
                    frmAttribRoute.ShowDialog()
                    ' A form shown with ShowDialog is not disposed by closing it, hence the
                    ' explicit Dispose.
                    frmAttribRoute.Dispose()
                    picImage.Focus()

                ' A route point uses the waypoint dialog and the same handlers as a standalone
                ' waypoint. Only the index path differs: index2 picks the point within the route's
                ' point collection.
                Case AnnotationType.routewaypoint

                    ' The waypoint dialog variable is shared with the waypoint branch, so an open
                    ' instance from either branch is closed here.
                    If Not IsNothing(frmAttribWaypoint) Then frmAttribWaypoint.Close()

                    frmAttribWaypoint = New frmAttribWaypoint
                    ShowAttribLabels(False, frmAttribWaypoint.lblFont, frmAttribWaypoint.lblProxCircleColor)

                    ' The Leave handler is queued with BeginInvoke, so it runs after the
                    ' coordinate control has finished losing focus.
                    AddHandler frmAttribWaypoint.CntCoordinateWpt.Leave, Sub(lSender, lArgs) BeginInvoke(New EventHandler(AddressOf frmAttribWaypointCntCoordinateWptLeave), lSender, lArgs)

                    AddHandler frmAttribWaypoint.cmdSelectPosBitmap.Click, AddressOf frmAttribWaypointCmdSelectPosBitmap
                    AddHandler frmAttribWaypoint.cmdResetPosBitmap.Click, AddressOf frmAttribWaypointCmdResetPosBitmap
                    AddHandler frmAttribWaypoint.cmdSelectFont.Click, AddressOf frmAttribWaypointCmdSelectFont
                    AddHandler frmAttribWaypoint.cmdResetFont.Click, AddressOf frmAttribWaypointCmdResetFont

                    AddHandler frmAttribWaypoint.cmdSym.Click, AddressOf frmAttribWaypointCmdSym

                    AddHandler frmAttribWaypoint.cmdSelectProxCircleColor.Click, AddressOf frmAttribWaypointCmdSelectProxCircleColor
                    AddHandler frmAttribWaypoint.cmdResetProxCircleColor.Click, AddressOf frmAttribWaypointCmdResetProxCircleColor

                    ' OK, Cancel and Apply go to the same waypoint handlers as in the waypoint
                    ' branch. They must work for both kinds of point, because the dialog gives
                    ' them no other sign of which kind is being edited.
                    AddHandler frmAttribWaypoint.cmdOk.Click, AddressOf frmAttribWaypointCmdOk
                    AddHandler frmAttribWaypoint.cmdCancel.Click, AddressOf frmAttribWaypointCmdCancel
                    AddHandler frmAttribWaypoint.cmdApply.Click, AddressOf frmAttribWaypointCmdApply

                    ' Range spinners
                    frmAttribWaypoint.numProxCircleWidthMeters.Minimum = -Decimal.MaxValue
                    ' The bounds are opened to the full Decimal range before the width text is
                    ' set, so the stored value is not clamped on its way in.
                    frmAttribWaypoint.numProxCircleWidthMeters.Maximum = Decimal.MaxValue
                    frmAttribWaypoint.lblProxCircleWidthMetersUM.Text = gShortDistanceNick

                    Dim lwptType As XsdGpx.wptType
                    ' The path is file, then route, then route point. The result has the same
                    ' wptType as a standalone waypoint, which is why the same dialog can be
                    ' filled.
                    lwptType = gGpxs.gpxFileCollection(mAnnotationsCurrent(mIndAnnCur).indexF).gpxs.rteCollection(mAnnotationsCurrent(mIndAnnCur).index1).rteptCollection(mAnnotationsCurrent(mIndAnnCur).index2)

                    ' Original Gpx
                    frmAttribWaypoint.txtName.MaxLength = gPreferences.waypoint.nameMaxLen
                    ' The limit comes from the waypoint preferences here too, because a route
                    ' point is shown as a waypoint.
                    frmAttribWaypoint.txtName.Text = lwptType.name
                    frmAttribWaypoint.txtCmt.Text = lwptType.cmt
                    frmAttribWaypoint.txtDesc.Text = lwptType.desc
                    frmAttribWaypoint.txtSrc.Text = lwptType.src
                    frmAttribWaypoint.txtHref.Text = EncodeGpxLinks(lwptType.linkCollection)
                    frmAttribWaypoint.txtSym.Text = lwptType.sym
                    frmAttribWaypoint.txtType.Text = lwptType.type
                    frmAttribWaypoint.CntCoordinateWpt.TabSelected = 0
                    'Internal variables
                    frmAttribWaypoint.CntCoordinateWpt.DatumRif = gGpxDatum
                    ' The datums, projection and decimal places are assigned before the
                    ' coordinates, as in the waypoint branch.
                    frmAttribWaypoint.CntCoordinateWpt.DatumStd = gStdDatum
                    frmAttribWaypoint.CntCoordinateWpt.DatumMet = mMapDatum
                    frmAttribWaypoint.CntCoordinateWpt.ProjectionMet = mMap.projectionPreset.projection
                    frmAttribWaypoint.CntCoordinateWpt.DecimalDeg = gPreferences.general.viewDecimalDeg
                    frmAttribWaypoint.CntCoordinateWpt.DecimalMin = gPreferences.general.viewDecimalMin
                    frmAttribWaypoint.CntCoordinateWpt.DecimalSec = gPreferences.general.viewDecimalSec
                    frmAttribWaypoint.CntCoordinateWpt.DecimalMet = gPreferences.general.viewDecimalMet
                    frmAttribWaypoint.CntCoordinateWpt.DecimalRad = gPreferences.general.viewDecimalRad

                    ' The stored longitude and latitude are converted to Double degrees.
                    ' PerformConversions below runs on them after they are set.
                    frmAttribWaypoint.CntCoordinateWpt.LongitudeDeg = Convert.ToDouble(lwptType.lon)
                    frmAttribWaypoint.CntCoordinateWpt.LatitudeDeg = Convert.ToDouble(lwptType.lat)
                    frmAttribWaypoint.CntCoordinateWpt.PerformConversions(0)
                    ' An elevation that is not specified shows blank. A specified one is divided
                    ' by gElevationScale, e.g. 300 with a scale of 1 shows 300.
                    If lwptType.peleSpecified Then
                        frmAttribWaypoint.txtEle.Text = lwptType.ele / gElevationScale
                    Else
                        frmAttribWaypoint.txtEle.Text = ""
                    End If
                    frmAttribWaypoint.lblEleUM.Text = gElevationNick

                    If lwptType.ptimeSpecified Then
                        ' The time is shown as local time in the culture's "G" pattern. An
                        ' unspecified time leaves the box empty.
                        frmAttribWaypoint.txtDateTime.Text = Format(lwptType.time.ToLocalTime(), "G")
                    Else
                        frmAttribWaypoint.txtDateTime.Text = ""
                    End If

                    ' OkMap options
                    If lwptType.extensions.wptoptions.pshapevisSpecified Then
                        ' The three visibility check boxes follow the same
                        ' Specified-to-Indeterminate mapping as the standalone waypoint.
                        frmAttribWaypoint.chkShapeVis.CheckState = IIf(lwptType.extensions.wptoptions.shapevis, CheckState.Checked, CheckState.Unchecked)
                    Else
                        frmAttribWaypoint.chkShapeVis.CheckState = CheckState.Indeterminate
                    End If
                    If lwptType.extensions.wptoptions.plabelvisSpecified Then
                        frmAttribWaypoint.chkLabelVis.CheckState = IIf(lwptType.extensions.wptoptions.labelvis, CheckState.Checked, CheckState.Unchecked)
                    Else
                        frmAttribWaypoint.chkLabelVis.CheckState = CheckState.Indeterminate
                    End If
                    If lwptType.extensions.wptoptions.pproxcirclevisSpecified Then
                        frmAttribWaypoint.chkProxCircleVis.CheckState = IIf(lwptType.extensions.wptoptions.proxcirclevis, CheckState.Checked, CheckState.Unchecked)
                    Else
                        frmAttribWaypoint.chkProxCircleVis.CheckState = CheckState.Indeterminate
                    End If
                    ' The bitmap loads from the stored path, falling back to the resource image on
                    ' any exception, and is then made transparent.
                    If Not IsNothing(lwptType.extensions.wptoptions.posBitmap) AndAlso
                        lwptType.extensions.wptoptions.posBitmap <> "" Then
                        Dim xBit As Bitmap = Nothing
                        Try
                            ' A missing or unreadable file throws here, and the Catch supplies the
                            ' fallback image.
                            xBit = New Bitmap(lwptType.extensions.wptoptions.posBitmap)
                        Catch ex As Exception
                            xBit = My.Resources.Immagini.noimg
                        End Try
                        xBit.MakeTransparent()
                        frmAttribWaypoint.picPosBitmap.Image = xBit
                        frmAttribWaypoint.ToolTip1.SetToolTip(frmAttribWaypoint.picPosBitmap, lwptType.extensions.wptoptions.posBitmap)
                    End If

                    ' The font sample is shown only for a font with a positive size, and it is
                    ' drawn in the stored text colour.
                    If Not IsNothing(lwptType.extensions.text.font) AndAlso lwptType.extensions.text.font.size > 0 Then
                        frmAttribWaypoint.lblFont.Text = "Abc123"
                        ShowAttribLabels(True, frmAttribWaypoint.lblFont)
                        frmAttribWaypoint.lblFont.Font = GpxStyleToFont(lwptType.extensions.text.font)
                        frmAttribWaypoint.lblFont.ForeColor = RgbToColor(lwptType.extensions.text.color)
                    End If

                    ' A proximity colour is shown only when it has three elements. Otherwise the
                    ' label stays hidden.
                    If Not IsNothing(lwptType.extensions.wptoptions.proxCircle.fill.color) AndAlso lwptType.extensions.wptoptions.proxCircle.fill.color.Length = 3 Then
                        frmAttribWaypoint.lblProxCircleColor.BackColor = RgbToColor(lwptType.extensions.wptoptions.proxCircle.fill.color)
                        ShowAttribLabels(True, frmAttribWaypoint.lblProxCircleColor)
                    End If
                    If lwptType.extensions.wptoptions.proxCircle.fill.popacitySpecified Then
                        ' The opacity goes into the spinner text unscaled, or as empty text when
                        ' not specified.
                        frmAttribWaypoint.numProxCircleFillOpacity.Text = lwptType.extensions.wptoptions.proxCircle.fill.opacity
                    Else
                        frmAttribWaypoint.numProxCircleFillOpacity.Text = ""
                    End If
                    If lwptType.extensions.wptoptions.proxCircle.pwidthMetersSpecified Then
                        ' Metres are divided by gShortDistanceScale for display, the same
                        ' conversion as for standalone waypoints.
                        frmAttribWaypoint.numProxCircleWidthMeters.Text = Convert.ToDouble(lwptType.extensions.wptoptions.proxCircle.widthMeters) / gShortDistanceScale
                    Else
                        frmAttribWaypoint.numProxCircleWidthMeters.Text = ""
                    End If
                    ' Range spinners
                    frmAttribWaypoint.numProxCircleWidthMeters.Minimum = Math.Min(CDec(1 / gShortDistanceScale), frmAttribWaypoint.numProxCircleWidthMeters.Value)
                    ' Both bounds are stretched to include the value just parsed, so the new range
                    ' never excludes it. A stored 0.5 with a scale of 1 gives Minimum = Min(1,
                    ' 0.5) = 0.5.
                    frmAttribWaypoint.numProxCircleWidthMeters.Maximum = Math.Max(CDec(10000 / gShortDistanceScale), frmAttribWaypoint.numProxCircleWidthMeters.Value)

                    AddOwnedForm(frmAttribWaypoint)
                    ' ShowDialog blocks until the user closes the dialog. Dispose follows because
                    ' a modal form is not disposed on close.
                    frmAttribWaypoint.ShowDialog()
                    frmAttribWaypoint.Dispose()
                    picImage.Focus()

                ' A track: indexF chooses the GPX file and index1 the track in its track
                ' collection.
                Case AnnotationType.track
                    ' An earlier track dialog still referenced by the variable is closed before a
                    ' new one is made.
                    If Not IsNothing(frmAttribTrack) Then frmAttribTrack.Close()

                    frmAttribTrack = New frmAttribTrack
                    ' All five sample labels (line colour, proximity colour, band colour, bearing
                    ' colour and font) start hidden. Each is shown further down only when its
                    ' stored value is present.
                    ShowAttribLabels(False, frmAttribTrack.lblShapeColor, frmAttribTrack.lblProxCircleColor, frmAttribTrack.lblBandColor, frmAttribTrack.lblBearingColor, frmAttribTrack.lblFont)

                    ' Line colour and end-position bitmap each have a select and a reset button.
                    AddHandler frmAttribTrack.cmdSelectColor.Click, AddressOf frmAttribTrackCmdSelectColor
                    AddHandler frmAttribTrack.cmdResetColor.Click, AddressOf frmAttribTrackCmdResetColor
                    ' The end-position bitmap buttons go with picEndPosBitmap, which is filled
                    ' from endPosBitmap below.
                    AddHandler frmAttribTrack.cmdSelectEndPosBitmap.Click, AddressOf frmAttribTrackCmdSelectEndPosBitmap
                    AddHandler frmAttribTrack.cmdResetEndPosBitmap.Click, AddressOf frmAttribTrackCmdResetEndPosBitmap


                    ' The proximity-circle colour buttons go with lblProxCircleColor.
                    AddHandler frmAttribTrack.cmdSelectProxCircleColor.Click, AddressOf frmAttribTrackCmdSelectProxCircleColor
                    AddHandler frmAttribTrack.cmdResetProxCircleColor.Click, AddressOf frmAttribTrackCmdResetProxCircleColor
                    ' The band colour buttons go with lblBandColor.
                    AddHandler frmAttribTrack.cmdSelectBandColor.Click, AddressOf frmAttribTrackCmdSelectBandColor
                    AddHandler frmAttribTrack.cmdResetBandColor.Click, AddressOf frmAttribTrackCmdResetBandColor
                    ' The bearing colour buttons go with lblBearingColor.
                    AddHandler frmAttribTrack.cmdSelectBearingColor.Click, AddressOf frmAttribTrackCmdSelectBearingColor
                    AddHandler frmAttribTrack.cmdResetBearingColor.Click, AddressOf frmAttribTrackCmdResetBearingColor

                    ' The font buttons go with lblFont.
                    AddHandler frmAttribTrack.cmdSelectFont.Click, AddressOf frmAttribTrackCmdSelectFont
                    AddHandler frmAttribTrack.cmdResetFont.Click, AddressOf frmAttribTrackCmdResetFont

                    ' The OK, Cancel and Apply handlers run during ShowDialog below.
                    AddHandler frmAttribTrack.cmdOk.Click, AddressOf frmAttribTrackCmdOk
                    AddHandler frmAttribTrack.cmdCancel.Click, AddressOf frmAttribTrackCmdCancel
                    AddHandler frmAttribTrack.cmdApply.Click, AddressOf frmAttribTrackCmdApply

                    ' Both width combo boxes are rebuilt together inside one BeginUpdate/EndUpdate
                    ' pair each, so neither redraws while its items change.
                    frmAttribTrack.cboLineWidth.BeginUpdate()
                    frmAttribTrack.cboBearingLineWidth.BeginUpdate()
                    frmAttribTrack.cboLineWidth.Items.Clear()
                    frmAttribTrack.cboBearingLineWidth.Items.Clear()
                    ' An empty first item in each list stands for an unspecified width.
                    frmAttribTrack.cboLineWidth.Items.Add("")
                    frmAttribTrack.cboBearingLineWidth.Items.Add("")
                    ' A single loop adds widths 1 to 5 to both lists, so both lists end with the
                    ' same six items.
                    For lIndex As Integer = 1 To 5
                        frmAttribTrack.cboLineWidth.Items.Add(lIndex.ToString())
                        frmAttribTrack.cboBearingLineWidth.Items.Add(lIndex.ToString())
                    Next
                    frmAttribTrack.cboLineWidth.EndUpdate()
                    frmAttribTrack.cboBearingLineWidth.EndUpdate()

                    ' Range spinners
                    frmAttribTrack.numProxCircleWidthMeters.Minimum = -Decimal.MaxValue
                    ' Both width spinners have their bounds opened before their stored values are
                    ' written as text, so those values are not clamped on the way in.
                    frmAttribTrack.numProxCircleWidthMeters.Maximum = Decimal.MaxValue
                    ' Same full-range opening, for the band width spinner.
                    frmAttribTrack.numBandWidthMeters.Minimum = -Decimal.MaxValue
                    frmAttribTrack.numBandWidthMeters.Maximum = Decimal.MaxValue

                    ' Both width units show gShortDistanceNick, because both widths are divided by
                    ' gShortDistanceScale.
                    frmAttribTrack.lblProxCircleWidthMetersUM.Text = gShortDistanceNick
                    frmAttribTrack.lblBandWidthMetersUM.Text = gShortDistanceNick

                    Dim ltrkType As XsdGpx.trkType
                    ' ltrkType refers to the stored track in the chosen file.
                    ltrkType = gGpxs.gpxFileCollection(mAnnotationsCurrent(mIndAnnCur).indexF).gpxs.trkCollection(mAnnotationsCurrent(mIndAnnCur).index1)

                    ' Original Gpx
                    frmAttribTrack.txtName.MaxLength = gPreferences.track.nameMaxLen
                    ' The name limit comes from the track preferences.
                    frmAttribTrack.txtName.Text = ltrkType.name
                    frmAttribTrack.txtCmt.Text = ltrkType.cmt
                    frmAttribTrack.txtDesc.Text = ltrkType.desc
                    frmAttribTrack.txtSrc.Text = ltrkType.src
                    frmAttribTrack.txtHref.Text = EncodeGpxLinks(ltrkType.linkCollection)
                    frmAttribTrack.txtType.Text = ltrkType.type

                    ' OkMap options
                    If ltrkType.extensions.trkoptions.pshapevisSpecified Then
                        ' The six track visibility flags are each mapped to Checked, Unchecked or
                        ' Indeterminate by the same rule.
                        frmAttribTrack.chkShapeVis.CheckState = IIf(ltrkType.extensions.trkoptions.shapevis, CheckState.Checked, CheckState.Unchecked)
                    Else
                        frmAttribTrack.chkShapeVis.CheckState = CheckState.Indeterminate
                    End If
                    If ltrkType.extensions.trkoptions.plabelvisSpecified Then
                        frmAttribTrack.chkLabelVis.CheckState = IIf(ltrkType.extensions.trkoptions.labelvis, CheckState.Checked, CheckState.Unchecked)
                    Else
                        frmAttribTrack.chkLabelVis.CheckState = CheckState.Indeterminate
                    End If
                    ' Same three-state mapping, for the position.
                    If ltrkType.extensions.trkoptions.ppositionvisSpecified Then
                        frmAttribTrack.chkPositionVis.CheckState = IIf(ltrkType.extensions.trkoptions.positionvis, CheckState.Checked, CheckState.Unchecked)
                    Else
                        frmAttribTrack.chkPositionVis.CheckState = CheckState.Indeterminate
                    End If
                    ' Same three-state mapping, for the proximity circle.
                    If ltrkType.extensions.trkoptions.pproxcirclevisSpecified Then
                        frmAttribTrack.chkProxCircleVis.CheckState = IIf(ltrkType.extensions.trkoptions.proxcirclevis, CheckState.Checked, CheckState.Unchecked)
                    Else
                        frmAttribTrack.chkProxCircleVis.CheckState = CheckState.Indeterminate
                    End If
                    ' Same three-state mapping, for the band.
                    If ltrkType.extensions.trkoptions.pbandvisSpecified Then
                        frmAttribTrack.chkBandVis.CheckState = IIf(ltrkType.extensions.trkoptions.bandvis, CheckState.Checked, CheckState.Unchecked)
                    Else
                        frmAttribTrack.chkBandVis.CheckState = CheckState.Indeterminate
                    End If
                    ' Same three-state mapping, for the bearing.
                    If ltrkType.extensions.trkoptions.pbearingvisSpecified Then
                        frmAttribTrack.chkBearingVis.CheckState = IIf(ltrkType.extensions.trkoptions.bearingvis, CheckState.Checked, CheckState.Unchecked)
                    Else
                        frmAttribTrack.chkBearingVis.CheckState = CheckState.Indeterminate
                    End If
                    ' The track line colour needs three elements before it is shown. Otherwise its
                    ' label stays hidden.
                    If Not IsNothing(ltrkType.extensions.line.color) AndAlso ltrkType.extensions.line.color.Length = 3 Then
                        frmAttribTrack.lblShapeColor.BackColor = RgbToColor(ltrkType.extensions.line.color)
                        ShowAttribLabels(True, frmAttribTrack.lblShapeColor)
                    End If
                    ' An unspecified width shows as the empty first list entry. A stored width is
                    ' assigned as its text.
                    If ltrkType.extensions.line.pwidthSpecified Then
                        frmAttribTrack.cboLineWidth.Text = ltrkType.extensions.line.width
                    Else
                        frmAttribTrack.cboLineWidth.Text = ""
                    End If
                    ' A null line pattern becomes "", so the combo box text is never Nothing.
                    frmAttribTrack.cboLinePattern.Text = If(ltrkType.extensions.line.pattern, "")
                    ' A null or empty end-position path leaves the picture box with its designer
                    ' image.
                    If Not IsNothing(ltrkType.extensions.trkoptions.endPosBitmap) AndAlso
                      ltrkType.extensions.trkoptions.endPosBitmap <> "" Then
                        Dim xBit As Bitmap = Nothing
                        Try
                            ' A failed load falls back to the resource image, and the tooltip
                            ' still shows the stored path.
                            xBit = New Bitmap(ltrkType.extensions.trkoptions.endPosBitmap)
                        Catch ex As Exception
                            xBit = My.Resources.Immagini.noimg
                        End Try
                        xBit.MakeTransparent()
                        frmAttribTrack.picEndPosBitmap.Image = xBit
                        frmAttribTrack.ToolTip1.SetToolTip(frmAttribTrack.picEndPosBitmap, ltrkType.extensions.trkoptions.endPosBitmap)
                    End If


                    ' The proximity-circle fill colour is applied only when it has three elements.
                    If Not IsNothing(ltrkType.extensions.trkoptions.proxCircle.fill.color) AndAlso ltrkType.extensions.trkoptions.proxCircle.fill.color.Length = 3 Then
                        frmAttribTrack.lblProxCircleColor.BackColor = RgbToColor(ltrkType.extensions.trkoptions.proxCircle.fill.color)
                        ShowAttribLabels(True, frmAttribTrack.lblProxCircleColor)
                    End If
                    ' The fill opacity is copied unscaled, or left empty when not specified.
                    If ltrkType.extensions.trkoptions.proxCircle.fill.popacitySpecified Then
                        frmAttribTrack.numProxCircleFillOpacity.Text = ltrkType.extensions.trkoptions.proxCircle.fill.opacity
                    Else
                        frmAttribTrack.numProxCircleFillOpacity.Text = ""
                    End If
                    If ltrkType.extensions.trkoptions.proxCircle.pwidthMetersSpecified Then
                        ' The width in metres is divided by gShortDistanceScale: 250 metres with a
                        ' scale of 1 shows 250.
                        frmAttribTrack.numProxCircleWidthMeters.Text = Convert.ToDouble(ltrkType.extensions.trkoptions.proxCircle.widthMeters) / gShortDistanceScale
                    Else
                        frmAttribTrack.numProxCircleWidthMeters.Text = ""
                    End If
                    ' The band fill colour follows the same three-element rule as the other
                    ' colours.
                    If Not IsNothing(ltrkType.extensions.trkoptions.band.fill.color) AndAlso ltrkType.extensions.trkoptions.band.fill.color.Length = 3 Then
                        frmAttribTrack.lblBandColor.BackColor = RgbToColor(ltrkType.extensions.trkoptions.band.fill.color)
                        ShowAttribLabels(True, frmAttribTrack.lblBandColor)
                    End If
                    ' The band opacity is copied unscaled, or left empty when not specified.
                    If ltrkType.extensions.trkoptions.band.fill.popacitySpecified Then
                        frmAttribTrack.numBandFillOpacity.Text = ltrkType.extensions.trkoptions.band.fill.opacity
                    Else
                        frmAttribTrack.numBandFillOpacity.Text = ""
                    End If
                    If ltrkType.extensions.trkoptions.band.pwidthMetersSpecified Then
                        ' The band width uses the same metre-to-display conversion as the
                        ' proximity circle.
                        frmAttribTrack.numBandWidthMeters.Text = Convert.ToDouble(ltrkType.extensions.trkoptions.band.widthMeters) / gShortDistanceScale
                    Else
                        frmAttribTrack.numBandWidthMeters.Text = ""
                    End If

                    ' The bearing line colour is applied only when it has three elements.
                    If Not IsNothing(ltrkType.extensions.trkoptions.bearing.line.color) AndAlso ltrkType.extensions.trkoptions.bearing.line.color.Length = 3 Then
                        frmAttribTrack.lblBearingColor.BackColor = RgbToColor(ltrkType.extensions.trkoptions.bearing.line.color)
                        ShowAttribLabels(True, frmAttribTrack.lblBearingColor)
                    End If
                    ' The bearing line width fills its own combo box, built alongside cboLineWidth
                    ' above.
                    If ltrkType.extensions.trkoptions.bearing.line.pwidthSpecified Then
                        frmAttribTrack.cboBearingLineWidth.Text = ltrkType.extensions.trkoptions.bearing.line.width
                    Else
                        frmAttribTrack.cboBearingLineWidth.Text = ""
                    End If

                    ' The font sample appears only for a font with a positive size.
                    If Not IsNothing(ltrkType.extensions.text.font) AndAlso ltrkType.extensions.text.font.size > 0 Then
                        frmAttribTrack.lblFont.Text = "Abc123"
                        ShowAttribLabels(True, frmAttribTrack.lblFont)
                        frmAttribTrack.lblFont.Font = GpxStyleToFont(ltrkType.extensions.text.font)
                        frmAttribTrack.lblFont.ForeColor = RgbToColor(ltrkType.extensions.text.color)
                    End If
                    ' Range spinners
                    frmAttribTrack.numProxCircleWidthMeters.Minimum = Math.Min(CDec(1 / gShortDistanceScale), frmAttribTrack.numProxCircleWidthMeters.Value)
                    ' Reading Value parses the text set above. The proximity bounds are then
                    ' stretched so that the value stays inside them.
                    frmAttribTrack.numProxCircleWidthMeters.Maximum = Math.Max(CDec(10000 / gShortDistanceScale), frmAttribTrack.numProxCircleWidthMeters.Value)
                    frmAttribTrack.numBandWidthMeters.Minimum = Math.Min(CDec(1 / gShortDistanceScale), frmAttribTrack.numBandWidthMeters.Value)
                    ' The band width gets the same treatment, but its upper bound is
                    ' cZoomFactorMax divided by gShortDistanceScale instead of 10000.
                    frmAttribTrack.numBandWidthMeters.Maximum = Math.Max(CDec(cZoomFactorMax / gShortDistanceScale), frmAttribTrack.numBandWidthMeters.Value)

                    ' The dialog is owned by this form, shown modally, disposed after it closes,
                    ' and focus returns to the map.
                    AddOwnedForm(frmAttribTrack)
                    frmAttribTrack.ShowDialog()
                    ' An explicit Dispose is needed because a form closed after ShowDialog stays
                    ' undisposed.
                    frmAttribTrack.Dispose()
                    picImage.Focus()

                ' A track point is addressed by four indexes: file, track, segment and point.
                Case AnnotationType.trackpoint

                    ' An earlier track point dialog is closed before its variable is reassigned.
                    If Not IsNothing(frmAttribTrackPoint) Then frmAttribTrackPoint.Close()

                    ' A new instance every time means each handler below is attached exactly once.
                    frmAttribTrackPoint = New frmAttribTrackPoint

                    ' The coordinate Leave handler is queued with BeginInvoke, so it runs after
                    ' the focus change has finished.
                    AddHandler frmAttribTrackPoint.CntCoordinateWpt.Leave, Sub(lSender, lArgs) BeginInvoke(New EventHandler(AddressOf frmAttribTrackPointCntCoordinateWptLeave), lSender, lArgs)

                    ' Besides coordinates, this dialog's only extra button is the symbol picker,
                    ' with no font, colour or bitmap buttons.
                    AddHandler frmAttribTrackPoint.cmdSym.Click, AddressOf frmAttribTrackPointCmdSym

                    ' The OK, Cancel and Apply handlers run while ShowDialog is waiting.
                    AddHandler frmAttribTrackPoint.cmdOk.Click, AddressOf frmAttribTrackPointCmdOk
                    AddHandler frmAttribTrackPoint.cmdCancel.Click, AddressOf frmAttribTrackPointCmdCancel
                    AddHandler frmAttribTrackPoint.cmdApply.Click, AddressOf frmAttribTrackPointCmdApply

                    Dim ltrkptType As XsdGpx.wptType
                    ' The walk goes through trkCollection, then trksegCollection, then
                    ' trkptCollection, so index2 picks the segment and index3 the point within it.
                    ltrkptType = gGpxs.gpxFileCollection(mAnnotationsCurrent(mIndAnnCur).indexF).gpxs.trkCollection(mAnnotationsCurrent(mIndAnnCur).index1).trksegCollection(mAnnotationsCurrent(mIndAnnCur).index2).trkptCollection(mAnnotationsCurrent(mIndAnnCur).index3)

                    ' Original Gpx
                    frmAttribTrackPoint.txtName.MaxLength = gPreferences.waypoint.nameMaxLen
                    ' The name limit is taken from the waypoint preferences, since a track point
                    ' is a wptType.
                    frmAttribTrackPoint.txtName.Text = ltrkptType.name
                    frmAttribTrackPoint.txtCmt.Text = ltrkptType.cmt
                    frmAttribTrackPoint.txtDesc.Text = ltrkptType.desc
                    frmAttribTrackPoint.txtSrc.Text = ltrkptType.src
                    frmAttribTrackPoint.txtHref.Text = EncodeGpxLinks(ltrkptType.linkCollection)
                    frmAttribTrackPoint.txtSym.Text = ltrkptType.sym
                    frmAttribTrackPoint.txtType.Text = ltrkptType.type
                    frmAttribTrackPoint.CntCoordinateWpt.TabSelected = 0
                    'Internal variables
                    frmAttribTrackPoint.CntCoordinateWpt.DatumRif = gGpxDatum
                    ' The datums and projection are set before the position, the same order as the
                    ' waypoint dialogs.
                    frmAttribTrackPoint.CntCoordinateWpt.DatumStd = gStdDatum
                    frmAttribTrackPoint.CntCoordinateWpt.DatumMet = mMapDatum
                    frmAttribTrackPoint.CntCoordinateWpt.ProjectionMet = mMap.projectionPreset.projection
                    frmAttribTrackPoint.CntCoordinateWpt.DecimalDeg = gPreferences.general.viewDecimalDeg
                    frmAttribTrackPoint.CntCoordinateWpt.DecimalMin = gPreferences.general.viewDecimalMin
                    frmAttribTrackPoint.CntCoordinateWpt.DecimalSec = gPreferences.general.viewDecimalSec
                    frmAttribTrackPoint.CntCoordinateWpt.DecimalMet = gPreferences.general.viewDecimalMet
                    frmAttribTrackPoint.CntCoordinateWpt.DecimalRad = gPreferences.general.viewDecimalRad

                    ' The stored longitude and latitude become Double degrees for the coordinate
                    ' control.
                    frmAttribTrackPoint.CntCoordinateWpt.LongitudeDeg = Convert.ToDouble(ltrkptType.lon)
                    frmAttribTrackPoint.CntCoordinateWpt.LatitudeDeg = Convert.ToDouble(ltrkptType.lat)
                    ' PerformConversions(0) runs after both coordinates are set.
                    frmAttribTrackPoint.CntCoordinateWpt.PerformConversions(0)
                    ' An unset elevation shows blank. A set one is divided by gElevationScale.
                    If ltrkptType.peleSpecified Then
                        frmAttribTrackPoint.txtEle.Text = ltrkptType.ele / gElevationScale
                    Else
                        frmAttribTrackPoint.txtEle.Text = ""
                    End If
                    frmAttribTrackPoint.lblEleUM.Text = gElevationNick

                    If ltrkptType.ptimeSpecified Then
                        ' The time is converted to local time and formatted with the current
                        ' culture's "G" pattern.
                        frmAttribTrackPoint.txtDateTime.Text = Format(ltrkptType.time.ToLocalTime(), "G")
                    Else
                        frmAttribTrackPoint.txtDateTime.Text = ""
                    End If

                    ' The dialog is shown modally as an owned form, then disposed, and the map
                    ' regains focus.
                    AddOwnedForm(frmAttribTrackPoint)
                    frmAttribTrackPoint.ShowDialog()
                    frmAttribTrackPoint.Dispose()
                    picImage.Focus()

                ' A toponym comes from gToponyms rather than from the GPX files: indexF chooses
                ' the toponym file and index1 the entry.
                Case AnnotationType.toponym

                    ' An earlier toponym dialog is closed before the variable is replaced.
                    If Not IsNothing(frmAttribToponym) Then frmAttribToponym.Close()

                    frmAttribToponym = New frmAttribToponym

                    ' The Leave handler of CntCoordinateTop is deferred with BeginInvoke, like the
                    ' point dialogs' coordinate controls.
                    AddHandler frmAttribToponym.CntCoordinateTop.Leave, Sub(lSender, lArgs) BeginInvoke(New EventHandler(AddressOf frmAttribToponymCntCoordinateTopLeave), lSender, lArgs)


                    ' The toponym dialog has only OK, Cancel and Apply buttons to wire.
                    AddHandler frmAttribToponym.cmdOk.Click, AddressOf frmAttribToponymCmdOk
                    AddHandler frmAttribToponym.cmdCancel.Click, AddressOf frmAttribToponymCmdCancel
                    AddHandler frmAttribToponym.cmdApply.Click, AddressOf frmAttribToponymCmdApply

                    Dim ltopType As XsdToponyms.toponymType
                    ' ltopType refers to the stored toponym in the chosen file.
                    ltopType = gToponyms.toponymFileCollection(mAnnotationsCurrent(mIndAnnCur).indexF).toponyms.toponymCollection(mAnnotationsCurrent(mIndAnnCur).index1)

                    ' Toponyms
                    frmAttribToponym.txtName.Text = ltopType.name
                    ' The three type fields are copied as they are, and no MaxLength is set on the
                    ' name here.
                    frmAttribToponym.txtType1.Text = ltopType.type1
                    frmAttribToponym.txtType2.Text = ltopType.type2
                    frmAttribToponym.txtType3.Text = ltopType.type3
                    ' The coordinate control opens on tab index 0 and then receives the same
                    ' datum, projection and decimal settings as the point dialogs.
                    frmAttribToponym.CntCoordinateTop.TabSelected = 0
                    'Internal variables
                    frmAttribToponym.CntCoordinateTop.DatumRif = gGpxDatum
                    ' The datums and projection are assigned before the coordinates.
                    frmAttribToponym.CntCoordinateTop.DatumStd = gStdDatum
                    frmAttribToponym.CntCoordinateTop.DatumMet = mMapDatum
                    frmAttribToponym.CntCoordinateTop.ProjectionMet = mMap.projectionPreset.projection
                    frmAttribToponym.CntCoordinateTop.DecimalDeg = gPreferences.general.viewDecimalDeg
                    frmAttribToponym.CntCoordinateTop.DecimalMin = gPreferences.general.viewDecimalMin
                    frmAttribToponym.CntCoordinateTop.DecimalSec = gPreferences.general.viewDecimalSec
                    frmAttribToponym.CntCoordinateTop.DecimalMet = gPreferences.general.viewDecimalMet
                    frmAttribToponym.CntCoordinateTop.DecimalRad = gPreferences.general.viewDecimalRad

                    ' The stored longitude and latitude are converted to Double degrees before
                    ' PerformConversions runs.
                    frmAttribToponym.CntCoordinateTop.LongitudeDeg = Convert.ToDouble(ltopType.lon)
                    frmAttribToponym.CntCoordinateTop.LatitudeDeg = Convert.ToDouble(ltopType.lat)
                    frmAttribToponym.CntCoordinateTop.PerformConversions(0)
                    ' An unspecified elevation shows blank. Otherwise the stored value divided by
                    ' gElevationScale is shown.
                    If ltopType.peleSpecified Then
                        frmAttribToponym.txtEle.Text = ltopType.ele / gElevationScale
                    Else
                        frmAttribToponym.txtEle.Text = ""
                    End If
                    ' The unit label matches the scale used above.
                    frmAttribToponym.lblEleUM.Text = gElevationNick

                    If ltopType.pvisibleSpecified Then
                        ' Visibility is Checked or Unchecked when specified, Indeterminate
                        ' otherwise.
                        frmAttribToponym.chkVisible.CheckState = IIf(ltopType.visible, CheckState.Checked, CheckState.Unchecked)
                    Else
                        frmAttribToponym.chkVisible.CheckState = CheckState.Indeterminate
                    End If

                    ' The dialog is owned by this form, modal, and disposed after it closes.
                    AddOwnedForm(frmAttribToponym)
                    frmAttribToponym.ShowDialog()
                    frmAttribToponym.Dispose()
                    picImage.Focus()

                ' A photo is edited in the selected-photos dialog, which has its fields.
                Case AnnotationType.photo

                    ' An earlier photo dialog is closed before a new one is assigned. The variable
                    ' is named differently from its type, frmAttribSelPhoto.
                    If Not IsNothing(frmAttribPhoto) Then frmAttribPhoto.Close()

                    ' A new instance means the three handlers below are attached once.
                    frmAttribPhoto = New frmAttribSelPhoto

                    ' The photo dialog has only OK, Cancel and Apply handlers.
                    AddHandler frmAttribPhoto.cmdOk.Click, AddressOf frmAttribPhotoCmdOk
                    AddHandler frmAttribPhoto.cmdCancel.Click, AddressOf frmAttribPhotoCmdCancel
                    AddHandler frmAttribPhoto.cmdApply.Click, AddressOf frmAttribPhotoCmdApply

                    Dim lphoType As XsdPhotos.photoType
                    ' indexF selects the photo file and index1 the photo in it.
                    lphoType = gPhotos.photoFileCollection(mAnnotationsCurrent(mIndAnnCur).indexF).photos.photoCollection(mAnnotationsCurrent(mIndAnnCur).index1)

                    ' The header joins the resource text, ": " and the annotation's name; an
                    ' annotation named IMG1 gives the resource text followed by ": IMG1".
                    frmAttribPhoto.Label1.Text = My.Resources.Messages.DescPho & ": " & mAnnotationsCurrent(mIndAnnCur).name
                    ' Visibility uses the same three states as the other dialogs.
                    If lphoType.pvisibleSpecified Then
                        frmAttribPhoto.chkVisible.CheckState = IIf(lphoType.visible, CheckState.Checked, CheckState.Unchecked)
                    Else
                        frmAttribPhoto.chkVisible.CheckState = CheckState.Indeterminate
                    End If
                    ' The five text fields are copied from the stored photo as they are.
                    frmAttribPhoto.txtTitle.Text = lphoType.title
                    frmAttribPhoto.txtComment.Text = lphoType.comment
                    frmAttribPhoto.txtAuthor.Text = lphoType.author
                    frmAttribPhoto.txtKeywords.Text = lphoType.keywords
                    frmAttribPhoto.txtSubject.Text = lphoType.subject

                    ' The dialog is shown modally as an owned form, then disposed, and focus
                    ' returns to the map.
                    AddOwnedForm(frmAttribPhoto)
                    frmAttribPhoto.ShowDialog()
                    frmAttribPhoto.Dispose()
                    picImage.Focus()

                ' A map icon lives in the map's own vector data: index1 picks it from
                ' mMap.vect.iconCollection, and indexF is not used.
                Case AnnotationType.icon

                    ' An earlier icon dialog is closed before its variable is replaced.
                    If Not IsNothing(frmAttribMapIcon) Then frmAttribMapIcon.Close()

                    frmAttribMapIcon = New frmAttribMapIcon

                    ' The file buttons select and open the icon's file, which is shown in txtFile.
                    AddHandler frmAttribMapIcon.cmdSelectFile.Click, AddressOf frmAttribMapIconCmdSelectFile
                    AddHandler frmAttribMapIcon.cmdOpenFile.Click, AddressOf frmAttribMapIconCmdOpenFile

                    ' The position-bitmap buttons go with picPosBitmap.
                    AddHandler frmAttribMapIcon.cmdSelectPosBitmap.Click, AddressOf frmAttribMapIconCmdSelectPosBitmap
                    AddHandler frmAttribMapIcon.cmdResetPosBitmap.Click, AddressOf frmAttribMapIconCmdResetPosBitmap

                    ' The OK, Cancel and Apply handlers run during ShowDialog.
                    AddHandler frmAttribMapIcon.cmdOk.Click, AddressOf frmAttribMapIconCmdOk
                    AddHandler frmAttribMapIcon.cmdCancel.Click, AddressOf frmAttribMapIconCmdCancel
                    AddHandler frmAttribMapIcon.cmdApply.Click, AddressOf frmAttribMapIconCmdApply

                    ' The stored icon is looked up again by index on each line, always as
                    ' iconCollection at index1 of the current annotation.
                    frmAttribMapIcon.txtDesc.Text = mMap.vect.iconCollection(mAnnotationsCurrent(mIndAnnCur).index1).desc
                    frmAttribMapIcon.txtCmt.Text = mMap.vect.iconCollection(mAnnotationsCurrent(mIndAnnCur).index1).cmt
                    frmAttribMapIcon.txtFile.Text = mMap.vect.iconCollection(mAnnotationsCurrent(mIndAnnCur).index1).file
                    ' Map links are encoded by EncodeMapLinks, not the GPX encoder, because they
                    ' come from the map's collections.
                    frmAttribMapIcon.txtHref.Text = EncodeMapLinks(mMap.vect.iconCollection(mAnnotationsCurrent(mIndAnnCur).index1).linkCollection)

                    ' Icon visibility follows the usual Specified-to-Indeterminate mapping.
                    If mMap.vect.iconCollection(mAnnotationsCurrent(mIndAnnCur).index1).pvisibleSpecified Then
                        frmAttribMapIcon.chkVisible.CheckState = IIf(mMap.vect.iconCollection(mAnnotationsCurrent(mIndAnnCur).index1).visible, CheckState.Checked, CheckState.Unchecked)
                    Else
                        frmAttribMapIcon.chkVisible.CheckState = CheckState.Indeterminate
                    End If

                    ' A null or empty position-bitmap path leaves the picture box with its
                    ' designer image.
                    If Not IsNothing(mMap.vect.iconCollection(mAnnotationsCurrent(mIndAnnCur).index1).posBitmap) AndAlso
                             mMap.vect.iconCollection(mAnnotationsCurrent(mIndAnnCur).index1).posBitmap <> "" Then
                        Dim xBit As Bitmap = Nothing
                        Try
                            ' A failed load is replaced with the resource image, which is then
                            ' made transparent like a loaded one.
                            xBit = New Bitmap(mMap.vect.iconCollection(mAnnotationsCurrent(mIndAnnCur).index1).posBitmap)
                        Catch ex As Exception
                            xBit = My.Resources.Immagini.noimg
                        End Try
                        xBit.MakeTransparent()
                        frmAttribMapIcon.picPosBitmap.Image = xBit
                        frmAttribMapIcon.ToolTip1.SetToolTip(frmAttribMapIcon.picPosBitmap, mMap.vect.iconCollection(mAnnotationsCurrent(mIndAnnCur).index1).posBitmap)
                    End If

                    ' Unlike the text fields, an unspecified draw order shows as 0 rather than
                    ' blank.
                    If mMap.vect.iconCollection(mAnnotationsCurrent(mIndAnnCur).index1).pdrawOrderSpecified Then
                        ' NumericUpDown throws when a Value lies outside its Minimum..Maximum. A
                        ' stored draw order outside the designer range therefore leads to the
                        ' Catch below.
                        frmAttribMapIcon.numDrawOrder.Value = mMap.vect.iconCollection(mAnnotationsCurrent(mIndAnnCur).index1).drawOrder
                    Else
                        frmAttribMapIcon.numDrawOrder.Value = 0
                    End If
                    ' An unspecified orientation also shows as 0.
                    If mMap.vect.iconCollection(mAnnotationsCurrent(mIndAnnCur).index1).porientationSpecified Then
                        frmAttribMapIcon.numOrientation.Value = mMap.vect.iconCollection(mAnnotationsCurrent(mIndAnnCur).index1).orientation
                    Else
                        frmAttribMapIcon.numOrientation.Value = 0
                    End If
                    ' The scalable flag gets the three-state mapping.
                    If mMap.vect.iconCollection(mAnnotationsCurrent(mIndAnnCur).index1).pscalableSpecified Then
                        frmAttribMapIcon.chkScalable.CheckState = IIf(mMap.vect.iconCollection(mAnnotationsCurrent(mIndAnnCur).index1).scalable, CheckState.Checked, CheckState.Unchecked)
                    Else
                        frmAttribMapIcon.chkScalable.CheckState = CheckState.Indeterminate
                    End If
                    ' Width and height in metres are copied only when scalable is both specified
                    ' and true. Otherwise the spinners keep their designer values.
                    If mMap.vect.iconCollection(mAnnotationsCurrent(mIndAnnCur).index1).pscalableSpecified AndAlso mMap.vect.iconCollection(mAnnotationsCurrent(mIndAnnCur).index1).scalable Then
                        ' These assignments throw, as for draw order, if the stored size lies
                        ' outside the spinner's range.
                        frmAttribMapIcon.numWidthMeters.Value = mMap.vect.iconCollection(mAnnotationsCurrent(mIndAnnCur).index1).widthMeters
                        frmAttribMapIcon.numHeightMeters.Value = mMap.vect.iconCollection(mAnnotationsCurrent(mIndAnnCur).index1).heightMeters
                    End If

                    ' The width and height rows are shown only when the check box is Checked.
                    ' Indeterminate is treated the same as Unchecked, so an unspecified flag hides
                    ' them.
                    Select Case frmAttribMapIcon.chkScalable.CheckState
                        Case CheckState.Checked
                            frmAttribMapIcon.lblWidthMeters.Visible = True
                            frmAttribMapIcon.numWidthMeters.Visible = True
                            frmAttribMapIcon.lblWidthMeters1.Visible = True
                            frmAttribMapIcon.lblHeightMeters.Visible = True
                            frmAttribMapIcon.numHeightMeters.Visible = True
                            frmAttribMapIcon.lblHeightMeters1.Visible = True
                        ' For Unchecked and Indeterminate, the six width and height controls are
                        ' hidden.
                        Case CheckState.Unchecked, CheckState.Indeterminate
                            frmAttribMapIcon.lblWidthMeters.Visible = False
                            frmAttribMapIcon.numWidthMeters.Visible = False
                            frmAttribMapIcon.lblWidthMeters1.Visible = False
                            frmAttribMapIcon.lblHeightMeters.Visible = False
                            frmAttribMapIcon.numHeightMeters.Visible = False
                            frmAttribMapIcon.lblHeightMeters1.Visible = False
                    End Select

                    ' The dialog is owned by this form, shown modally, disposed after closing, and
                    ' focus returns to the map.
                    AddOwnedForm(frmAttribMapIcon)
                    frmAttribMapIcon.ShowDialog()
                    frmAttribMapIcon.Dispose()
                    picImage.Focus()

                ' A map comment comes from mMap.vect.commentCollection at index1.
                Case AnnotationType.comment

                    ' An earlier comment dialog is closed before the variable is reassigned.
                    If Not IsNothing(frmAttribMapComment) Then frmAttribMapComment.Close()

                    frmAttribMapComment = New frmAttribMapComment
                    ' The font, background and border sample labels start hidden, and each is
                    ' shown only when its stored value exists.
                    ShowAttribLabels(False, frmAttribMapComment.lblFont, frmAttribMapComment.lblBackColor, frmAttribMapComment.lblBorderColor)


                    ' Font, background colour and border colour each have select and reset
                    ' buttons.
                    AddHandler frmAttribMapComment.cmdSelectFont.Click, AddressOf frmAttribMapCommentCmdSelectFont
                    AddHandler frmAttribMapComment.cmdResetFont.Click, AddressOf frmAttribMapCommentCmdResetFont
                    AddHandler frmAttribMapComment.cmdSelectBackColor.Click, AddressOf frmAttribMapCommentCmdSelectBackColor
                    AddHandler frmAttribMapComment.cmdResetBackColor.Click, AddressOf frmAttribMapCommentCmdResetBackColor
                    AddHandler frmAttribMapComment.cmdSelectBorderColor.Click, AddressOf frmAttribMapCommentCmdSelectBorderColor
                    AddHandler frmAttribMapComment.cmdResetBorderColor.Click, AddressOf frmAttribMapCommentCmdResetBorderColor

                    ' The OK, Cancel and Apply handlers run while ShowDialog waits.
                    AddHandler frmAttribMapComment.cmdOk.Click, AddressOf frmAttribMapCommentCmdOk
                    AddHandler frmAttribMapComment.cmdCancel.Click, AddressOf frmAttribMapCommentCmdCancel
                    AddHandler frmAttribMapComment.cmdApply.Click, AddressOf frmAttribMapCommentCmdApply

                    ' The border width list is rebuilt between BeginUpdate and EndUpdate to avoid
                    ' redrawing on each change.
                    frmAttribMapComment.cboLineWidth.BeginUpdate()

                    frmAttribMapComment.cboLineWidth.Items.Clear()

                    ' An empty first item stands for an unspecified border width, followed by 1 to
                    ' 5.
                    frmAttribMapComment.cboLineWidth.Items.Add("")

                    For lIndex As Integer = 1 To 5
                        frmAttribMapComment.cboLineWidth.Items.Add(lIndex.ToString())
                    Next

                    frmAttribMapComment.cboLineWidth.EndUpdate()

                    ' Description and comment text come straight from the stored map comment.
                    frmAttribMapComment.txtDesc.Text = mMap.vect.commentCollection(mAnnotationsCurrent(mIndAnnCur).index1).desc
                    frmAttribMapComment.txtCmt.Text = mMap.vect.commentCollection(mAnnotationsCurrent(mIndAnnCur).index1).cmt
                    ' Links are encoded with the map encoder, as for icons.
                    frmAttribMapComment.txtHref.Text = EncodeMapLinks(mMap.vect.commentCollection(mAnnotationsCurrent(mIndAnnCur).index1).linkCollection)

                    ' Visibility gets the three-state mapping.
                    If mMap.vect.commentCollection(mAnnotationsCurrent(mIndAnnCur).index1).pvisibleSpecified Then
                        frmAttribMapComment.chkVisible.CheckState = IIf(mMap.vect.commentCollection(mAnnotationsCurrent(mIndAnnCur).index1).visible, CheckState.Checked, CheckState.Unchecked)
                    Else
                        frmAttribMapComment.chkVisible.CheckState = CheckState.Indeterminate
                    End If

                    ' The font sample appears only for a font with a positive size, and in the
                    ' stored text colour.
                    If Not IsNothing(mMap.vect.commentCollection(mAnnotationsCurrent(mIndAnnCur).index1).text.font) AndAlso mMap.vect.commentCollection(mAnnotationsCurrent(mIndAnnCur).index1).text.font.size > 0 Then
                        frmAttribMapComment.lblFont.Text = "Abc123"
                        ShowAttribLabels(True, frmAttribMapComment.lblFont)
                        frmAttribMapComment.lblFont.Font = GpxStyleToFont(mMap.vect.commentCollection(mAnnotationsCurrent(mIndAnnCur).index1).text.font)
                        frmAttribMapComment.lblFont.ForeColor = RgbToColor(mMap.vect.commentCollection(mAnnotationsCurrent(mIndAnnCur).index1).text.color)
                    End If
                    ' Here any non-null fill colour is applied, with no test for three elements,
                    ' and the background label is made visible.
                    If Not IsNothing(mMap.vect.commentCollection(mAnnotationsCurrent(mIndAnnCur).index1).fill.color) Then
                        frmAttribMapComment.lblBackColor.BackColor = RgbToColor(mMap.vect.commentCollection(mAnnotationsCurrent(mIndAnnCur).index1).fill.color)
                        ShowAttribLabels(True, frmAttribMapComment.lblBackColor)
                    End If
                    If mMap.vect.commentCollection(mAnnotationsCurrent(mIndAnnCur).index1).line.popacitySpecified Then
                        ' The stored line opacity is multiplied by 255 and converted to Integer,
                        ' which rounds half to even: 0.5 gives 127.5, which becomes 128, and 1.0
                        ' gives 255.
                        frmAttribMapComment.txtOpacity.Text = CType(mMap.vect.commentCollection(mAnnotationsCurrent(mIndAnnCur).index1).line.opacity * 255, Integer)
                    Else
                        frmAttribMapComment.txtOpacity.Text = ""
                    End If
                    ' Any non-null border colour is applied and its label shown.
                    If Not IsNothing(mMap.vect.commentCollection(mAnnotationsCurrent(mIndAnnCur).index1).line.color) Then
                        frmAttribMapComment.lblBorderColor.BackColor = RgbToColor(mMap.vect.commentCollection(mAnnotationsCurrent(mIndAnnCur).index1).line.color)
                        ShowAttribLabels(True, frmAttribMapComment.lblBorderColor)
                    End If
                    ' An unspecified border width shows as the empty list entry.
                    If mMap.vect.commentCollection(mAnnotationsCurrent(mIndAnnCur).index1).line.pwidthSpecified Then
                        frmAttribMapComment.cboLineWidth.Text = mMap.vect.commentCollection(mAnnotationsCurrent(mIndAnnCur).index1).line.width
                    Else
                        frmAttribMapComment.cboLineWidth.Text = ""
                    End If
                    ' A width of 0 counts as not set, and the text box is then left as the
                    ' designer made it.
                    If mMap.vect.commentCollection(mAnnotationsCurrent(mIndAnnCur).index1).size.width <> 0 Then

                        frmAttribMapComment.txtSizeWidth.Text = mMap.vect.commentCollection(mAnnotationsCurrent(mIndAnnCur).index1).size.width.ToString()
                    End If
                    ' A height of 0 also counts as not set and leaves the box untouched.
                    If mMap.vect.commentCollection(mAnnotationsCurrent(mIndAnnCur).index1).size.height <> 0 Then

                        frmAttribMapComment.txtSizeHeight.Text = mMap.vect.commentCollection(mAnnotationsCurrent(mIndAnnCur).index1).size.height.ToString()
                    End If

                    ' The comment dialog is shown modally as an owned form, then disposed.
                    AddOwnedForm(frmAttribMapComment)
                    frmAttribMapComment.ShowDialog()
                    frmAttribMapComment.Dispose()
                    picImage.Focus()

                ' The vector shape Cases share one dialog and one set of handlers. index1 picks
                ' the theme in mMap.vect.themeCollection, and index2 the shape in that theme's
                ' collection for this shape type.
                Case AnnotationType.point

                    ' The shape dialog variable is shared by the point, multipoint, polyline,
                    ' polygon and pie Cases, so an open instance from any of them is closed here.
                    If Not IsNothing(frmAttribVectShape) Then frmAttribVectShape.Close()

                    frmAttribVectShape = New frmAttribVectShape

                    ' Only OK, Cancel and Apply are wired. The shape dialog edits a label and
                    ' visibility, nothing else.
                    AddHandler frmAttribVectShape.cmdOk.Click, AddressOf frmAttribVectShapeCmdOk
                    AddHandler frmAttribVectShape.cmdCancel.Click, AddressOf frmAttribVectShapeCmdCancel
                    AddHandler frmAttribVectShape.cmdApply.Click, AddressOf frmAttribVectShapeCmdApply

                    ' The label is read from the theme's points collection.
                    frmAttribVectShape.txtLabel.Text = mMap.vect.themeCollection(mAnnotationsCurrent(mIndAnnCur).index1).pointsCollection(mAnnotationsCurrent(mIndAnnCur).index2).label
                    ' Visibility maps to Checked, Unchecked or Indeterminate as elsewhere.
                    If mMap.vect.themeCollection(mAnnotationsCurrent(mIndAnnCur).index1).pointsCollection(mAnnotationsCurrent(mIndAnnCur).index2).pvisibleSpecified Then
                        frmAttribVectShape.chkVisible.CheckState = IIf(mMap.vect.themeCollection(mAnnotationsCurrent(mIndAnnCur).index1).pointsCollection(mAnnotationsCurrent(mIndAnnCur).index2).visible, CheckState.Checked, CheckState.Unchecked)
                    Else
                        frmAttribVectShape.chkVisible.CheckState = CheckState.Indeterminate
                    End If

                    ' The dialog is shown modally as an owned form, disposed after it closes, and
                    ' focus returns to the map.
                    AddOwnedForm(frmAttribVectShape)
                    frmAttribVectShape.ShowDialog()
                    frmAttribVectShape.Dispose()
                    picImage.Focus()

                ' A multipoint uses the same dialog. Only the collection differs:
                ' multiPointsCollection.
                Case AnnotationType.multipoint

                    If Not IsNothing(frmAttribVectShape) Then frmAttribVectShape.Close()

                    frmAttribVectShape = New frmAttribVectShape

                    AddHandler frmAttribVectShape.cmdOk.Click, AddressOf frmAttribVectShapeCmdOk
                    AddHandler frmAttribVectShape.cmdCancel.Click, AddressOf frmAttribVectShapeCmdCancel
                    AddHandler frmAttribVectShape.cmdApply.Click, AddressOf frmAttribVectShapeCmdApply

                    ' Label and visibility come from the theme's multipoint at index2.
                    frmAttribVectShape.txtLabel.Text = mMap.vect.themeCollection(mAnnotationsCurrent(mIndAnnCur).index1).multiPointsCollection(mAnnotationsCurrent(mIndAnnCur).index2).label
                    If mMap.vect.themeCollection(mAnnotationsCurrent(mIndAnnCur).index1).multiPointsCollection(mAnnotationsCurrent(mIndAnnCur).index2).pvisibleSpecified Then
                        frmAttribVectShape.chkVisible.CheckState = IIf(mMap.vect.themeCollection(mAnnotationsCurrent(mIndAnnCur).index1).multiPointsCollection(mAnnotationsCurrent(mIndAnnCur).index2).visible, CheckState.Checked, CheckState.Unchecked)
                    Else
                        frmAttribVectShape.chkVisible.CheckState = CheckState.Indeterminate
                    End If

                    AddOwnedForm(frmAttribVectShape)
                    frmAttribVectShape.ShowDialog()
                    frmAttribVectShape.Dispose()
                    picImage.Focus()

                ' A polyline reads from polyLinesCollection with the same dialog and handlers.
                Case AnnotationType.polyline

                    If Not IsNothing(frmAttribVectShape) Then frmAttribVectShape.Close()

                    frmAttribVectShape = New frmAttribVectShape

                    AddHandler frmAttribVectShape.cmdOk.Click, AddressOf frmAttribVectShapeCmdOk
                    AddHandler frmAttribVectShape.cmdCancel.Click, AddressOf frmAttribVectShapeCmdCancel
                    AddHandler frmAttribVectShape.cmdApply.Click, AddressOf frmAttribVectShapeCmdApply

                    ' Label and visibility come from the theme's polyline at index2.
                    frmAttribVectShape.txtLabel.Text = mMap.vect.themeCollection(mAnnotationsCurrent(mIndAnnCur).index1).polyLinesCollection(mAnnotationsCurrent(mIndAnnCur).index2).label
                    If mMap.vect.themeCollection(mAnnotationsCurrent(mIndAnnCur).index1).polyLinesCollection(mAnnotationsCurrent(mIndAnnCur).index2).pvisibleSpecified Then
                        frmAttribVectShape.chkVisible.CheckState = IIf(mMap.vect.themeCollection(mAnnotationsCurrent(mIndAnnCur).index1).polyLinesCollection(mAnnotationsCurrent(mIndAnnCur).index2).visible, CheckState.Checked, CheckState.Unchecked)
                    Else
                        frmAttribVectShape.chkVisible.CheckState = CheckState.Indeterminate
                    End If

                    AddOwnedForm(frmAttribVectShape)
                    frmAttribVectShape.ShowDialog()
                    frmAttribVectShape.Dispose()
                    picImage.Focus()

                ' A polygon reads from polygonsCollection with the same dialog and handlers.
                Case AnnotationType.polygon

                    If Not IsNothing(frmAttribVectShape) Then frmAttribVectShape.Close()

                    frmAttribVectShape = New frmAttribVectShape

                    AddHandler frmAttribVectShape.cmdOk.Click, AddressOf frmAttribVectShapeCmdOk
                    AddHandler frmAttribVectShape.cmdCancel.Click, AddressOf frmAttribVectShapeCmdCancel
                    AddHandler frmAttribVectShape.cmdApply.Click, AddressOf frmAttribVectShapeCmdApply

                    ' Label and visibility come from the theme's polygon at index2.
                    frmAttribVectShape.txtLabel.Text = mMap.vect.themeCollection(mAnnotationsCurrent(mIndAnnCur).index1).polygonsCollection(mAnnotationsCurrent(mIndAnnCur).index2).label
                    If mMap.vect.themeCollection(mAnnotationsCurrent(mIndAnnCur).index1).polygonsCollection(mAnnotationsCurrent(mIndAnnCur).index2).pvisibleSpecified Then
                        frmAttribVectShape.chkVisible.CheckState = IIf(mMap.vect.themeCollection(mAnnotationsCurrent(mIndAnnCur).index1).polygonsCollection(mAnnotationsCurrent(mIndAnnCur).index2).visible, CheckState.Checked, CheckState.Unchecked)
                    Else
                        frmAttribVectShape.chkVisible.CheckState = CheckState.Indeterminate
                    End If

                    AddOwnedForm(frmAttribVectShape)
                    frmAttribVectShape.ShowDialog()
                    frmAttribVectShape.Dispose()
                    picImage.Focus()

                ' A pie reads from piesCollection with the same dialog and handlers.
                Case AnnotationType.pie

                    If Not IsNothing(frmAttribVectShape) Then frmAttribVectShape.Close()

                    frmAttribVectShape = New frmAttribVectShape

                    AddHandler frmAttribVectShape.cmdOk.Click, AddressOf frmAttribVectShapeCmdOk
                    AddHandler frmAttribVectShape.cmdCancel.Click, AddressOf frmAttribVectShapeCmdCancel
                    AddHandler frmAttribVectShape.cmdApply.Click, AddressOf frmAttribVectShapeCmdApply

                    ' Label and visibility come from the theme's pie at index2.
                    frmAttribVectShape.txtLabel.Text = mMap.vect.themeCollection(mAnnotationsCurrent(mIndAnnCur).index1).piesCollection(mAnnotationsCurrent(mIndAnnCur).index2).label
                    If mMap.vect.themeCollection(mAnnotationsCurrent(mIndAnnCur).index1).piesCollection(mAnnotationsCurrent(mIndAnnCur).index2).pvisibleSpecified Then
                        frmAttribVectShape.chkVisible.CheckState = IIf(mMap.vect.themeCollection(mAnnotationsCurrent(mIndAnnCur).index1).piesCollection(mAnnotationsCurrent(mIndAnnCur).index2).visible, CheckState.Checked, CheckState.Unchecked)
                    Else
                        frmAttribVectShape.chkVisible.CheckState = CheckState.Indeterminate
                    End If

                    ' The dialog is shown and disposed the same way as the other shape types.
                    AddOwnedForm(frmAttribVectShape)
                    frmAttribVectShape.ShowDialog()
                    frmAttribVectShape.Dispose()
                    picImage.Focus()

            End Select

        Catch ex As Exception

            ' The exception is wrapped in an ErrorMessage and passed to App.FatalError.
            Dim mErrorMessage As New ErrorMessage(ex)

            ' After App.FatalError returns, the End statement below stops the application at once.
            ' No error from this method goes back to the menu that raised the click.
            App.FatalError(mErrorMessage)

            End

        End Try

    End Sub
#End Region

#End Region
End Class
