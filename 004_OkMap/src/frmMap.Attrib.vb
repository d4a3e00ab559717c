Imports Cartography
Imports Cartography.FunctionsCoord
Imports WinForm

' The buttons of the single-object attribute dialogs that cmnObjModifySubItem_Click
' (frmMap.ObjModify.vb) opens and wires: route, track, track point, place name, photo, map icon,
' map comment and vector shape. Written from that caller on the pattern of the waypoint dialog
' (frmMap.AttribWaypoint.vb, frmMap.AcceptWaypoint.vb) and of the selected-objects dialogs (frmMap.AttribSel*.vb); each Accept writes back
' the fields that the caller loads into its dialog.
Partial Public Class frmMap
    Inherits WeifenLuo.WinFormsUI.Docking.DockContent

#Region "Shared pickers"

    ''' <summary>
    ''' Shows colour or font labels as set, or hides them as not set. Their Tag keeps which, as
    ''' the Accept code reads it: Visible is also False on a tab page that is not in front.
    ''' </summary>
    Private Shared Sub ShowAttribLabels(ByVal lSet As Boolean, ParamArray ByVal lbls() As Label)
        ' Visible and Tag are always set together. The Accept functions read Tag through CBool, so
        ' a colour or font picked on a tab page that is not in front still counts as set.
        For Each lbl As Label In lbls
            lbl.Visible = lSet
            lbl.Tag = lSet
        Next
    End Sub

    ''' <summary>Lets the user pick a colour for a colour label, which then shows as set.</summary>
    Private Sub SelectAttribColor(ByVal dialog As ColorDialog, ByVal lbl As Label)
        ' The dialog opens on the label's current colour. After a reset the label is hidden but
        ' keeps its BackColor, so the next pick starts from the last colour chosen.
        dialog.Color = lbl.BackColor
        dialog.CustomColors = App.GetCustomColors
        ' Any result other than Cancel counts as a pick. OK on an unchanged colour therefore still
        ' marks the label as set, and Accept then writes that colour.
        If dialog.ShowDialog() <> DialogResult.Cancel Then
            lbl.BackColor = dialog.Color
            ShowAttribLabels(True, lbl)
        End If
        ' Custom colours are saved after both OK and Cancel, so swatches the user edited before
        ' cancelling are kept.
        App.SaveCustomColors(dialog.CustomColors)
    End Sub

    ''' <summary>Lets the user pick the label font; the sample label then shows as set.</summary>
    Private Sub SelectAttribFont(ByVal dialog As FontDialog, ByVal lblFont As Label)
        ' With ShowColor the same dialog also picks the text colour. It lands in ForeColor, which
        ' the Accept functions store as the text colour next to the font.
        dialog.ShowColor = True
        dialog.FontMustExist = True
        dialog.Color = lblFont.ForeColor
        dialog.Font = lblFont.Font
        If dialog.ShowDialog() <> DialogResult.Cancel Then
            ' The message only informs. The font picked, with any underline or strikeout it has,
            ' is still applied by the lines below.
            If dialog.Font.Underline Or dialog.Font.Strikeout Then
                Cursor = Cursors.Default
                MessageBox.Show(My.Resources.Messages.FontNoUnderlineStrikeout, Text, MessageBoxButtons.OK, MessageBoxIcon.Information)
            End If
            ' The sample text lets the chosen font be seen. The reset handlers set the text back
            ' to "" and hide the label.
            lblFont.Text = "Abc123"
            lblFont.ForeColor = dialog.Color
            lblFont.Font = dialog.Font
            ShowAttribLabels(True, lblFont)
        End If
    End Sub

    ''' <summary>
    ''' Lets the user pick an image for a picture box; the tooltip keeps its path (and the next
    ''' browse starts in its folder, else in the given data subfolder).
    ''' </summary>
    Private Sub SelectAttribBitmap(ByVal dialog As OpenFileDialog, ByVal tip As ToolTip, ByVal pic As PictureBox, ByVal dataDir As String)
        dialog.Title = ""
        dialog.FileName = ""
        ' The tooltip stores the picture's file path. When one is stored, App.FileDir gets that
        ' path first and the application's data subfolder second, so the browse starts near the
        ' previous file.
        If Not IsNothing(tip.GetToolTip(pic)) AndAlso tip.GetToolTip(pic) <> "" Then
            dialog.InitialDirectory = App.FileDir(tip.GetToolTip(pic), App.FileDir(My.Application.Info.DirectoryPath, "") & "\data\" & dataDir & "\")
        Else
            ' With no path stored, browsing starts in data\<dataDir>\ beside the program:
            ' data\bitmaps\ for the track end bitmap, data\symbols\ for the map icon bitmap.
            dialog.InitialDirectory = App.FileDir(My.Application.Info.DirectoryPath, "") & "\data\" & dataDir & "\"
        End If
        dialog.Filter = "Supported Images (*.bmp, *.gif, *.jpg, *.png, *.tif, *.tiff, *.wmf, *.emf)|*.bmp;*.gif;*.jpg;*.png;*.tif;*.tiff;*.wmf;*.emf"
        ' DefaultExt is App.cExtBmp without its first character. Because AddExtension is set, the
        ' dialog appends it to a typed name that has no extension.
        dialog.DefaultExt = App.cExtBmp.Substring(1)
        dialog.CheckPathExists = True
        dialog.CheckFileExists = True
        dialog.Multiselect = False
        dialog.ValidateNames = True
        dialog.AddExtension = True
        ' Cancel leaves both the tooltip and the picture as they were, so Accept stores the
        ' previous path.
        If dialog.ShowDialog() = DialogResult.Cancel Then Exit Sub
        ' The form repaints once the dialog closes, before the image file is read.
        Refresh()
        ' Accept saves this tooltip path as endPosBitmap or posBitmap. The image set below is only
        ' a preview of it.
        tip.SetToolTip(pic, dialog.FileName)
        Dim bmp As New Bitmap(dialog.FileName)
        ' MakeTransparent with no argument makes the bitmap's default transparent colour
        ' transparent, so the preview matches a bitmap drawn over the map.
        bmp.MakeTransparent()
        pic.Image = bmp
    End Sub

    ''' <summary>
    ''' When the coordinate box leaves with a position other than the stored one, the DEM
    ''' elevation of the new position goes into the elevation box (empty where there is none).
    ''' Run by the track point's and place name's handlers, posted by Leave as the waypoint's is (see
    ''' frmAttribWaypointCntCoordinateWptLeave).
    ''' </summary>
    Private Sub AttribCoordinateLeave(ByVal cnt As Coordinate, ByVal txtEle As TextBox, ByVal lon As Decimal, ByVal lat As Decimal)
        ' While the fields are invalid the elevation box is left as it is. The check that shows
        ' messages runs later, on OK or Apply, in ValidateAttribPoint.
        If cnt.ValidateFields(cnt.TabSelected, False) = False Then Return
        ' Double.MinValue in either axis marks a coordinate not yet entered, so no elevation
        ' lookup is done for it.
        If cnt.LongitudeRad = Double.MinValue Or cnt.LatitudeRad = Double.MinValue Then Return
        ' The typed position is compared, as Decimal, with the stored one. Leaving the control
        ' without moving the point keeps an elevation the user typed by hand.
        If lon <> CDec(cnt.LongitudeDeg) Or lat <> CDec(cnt.LatitudeDeg) Then
            ' The lookup uses the DEM folder, the DEM manager and the DEM priority and
            ' interpolation from the preferences, the same arguments the rest of the form passes.
            Dim Ele As Short = FunctionsEle.GetElevation(New GeoCoordRad(cnt.LongitudeRad, cnt.LatitudeRad, 0), App.gDirDem, App.gDemManager, App.gPreferences.demAv.priority, App.gPreferences.demAv.interpolation)
            ' The -32768 result empties the box. Accept then stores the elevation as not
            ' specified.
            If Ele = -32768 Then
                txtEle.Text = ""
            Else
                ' The box shows the DEM value divided by gElevationScale, rounded to the elevation
                ' decimals in the preferences. With a value of 1000, a scale of 2 and 1 decimal it
                ' shows "500". Accept multiplies back.
                txtEle.Text = Math.Round(Ele / App.gElevationScale, App.gPreferences.elevation.decimal).ToString
            End If
        End If
    End Sub

    ''' <summary>
    ''' Checks the coordinate, elevation and (when given) date boxes of a point dialog; shows the
    ''' message and puts the focus on the first box in error.
    ''' </summary>
    Private Function ValidateAttribPoint(ByVal cnt As Coordinate, ByVal txtEle As TextBox, ByVal txtDateTime As TextBox) As Boolean
        ' Checks run in a fixed order: fields, unset coordinate, elevation, date. The first one
        ' that fails focuses its box and returns False, so nothing is written.
        If Not cnt.ValidateFields(cnt.TabSelected) Then
            cnt.Focus()
            Return False
        End If
        ' An unset coordinate gets its own InvalidCoord message here.
        If cnt.LongitudeRad = Double.MinValue Or cnt.LatitudeRad = Double.MinValue Then
            cnt.Focus()
            MessageBox.Show(My.Resources.Messages.InvalidCoord, Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
            Return False
        End If
        ' An empty elevation is allowed and is stored as not specified. Only text that is present
        ' must be numeric.
        If txtEle.Text <> "" AndAlso IsNumeric(txtEle.Text) = False Then
            Cursor = Cursors.Default
            txtEle.Focus()
            MessageBox.Show(My.Resources.Messages.MustNumeric, Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
            Return False
        End If
        ' The place name dialog passes Nothing for this box, which skips the date check. The track
        ' point dialog passes its date box.
        If Not IsNothing(txtDateTime) AndAlso txtDateTime.Text <> "" AndAlso IsDate(txtDateTime.Text) = False Then
            Cursor = Cursors.Default
            txtDateTime.Focus()
            MessageBox.Show(My.Resources.Messages.DateTimeNotValid, Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
            Return False
        End If
        Return True
    End Function

    ''' <summary>Empty text is stored as Nothing, as the waypoint dialog does.</summary>
    Private Shared Function TextOrNothing(ByVal txt As String) As String
        ' In VB a string compared with "" is also equal when it is Nothing, so Nothing comes back
        ' as Nothing.
        If txt = "" Then Return Nothing
        Return txt
    End Function

    ''' <summary>Records a changed GPX file: bounds, modified flag, undo step and status bar.</summary>
    Private Sub AcceptedGpx(ByVal indexF As Integer)
        ' Bounds are recomputed over the whole file's GPX data after each edit, since an edited
        ' point may have moved outside the old box.
        Cartography.FunctionsGpx.SetGpxBounds(App.gGpxs.gpxFileCollection(indexF).gpxs)
        ' This flag marks the GPX file as modified, apart from the map's mFlModMap that the icon,
        ' comment and shape dialogs set.
        App.gGpxs.gpxFileCollection(indexF).flModGpx = True
        UndoRedoMemoAction()
        ' The status bar GPX panel is refreshed only after the change, its bounds and the undo
        ' step are recorded.
        frmMdi.StatusBarGpx()
    End Sub

#End Region

#Region "Route"

    ''' <summary>
    ''' Each handler in this file sends any exception to FatalError and then ends the process with
    ''' End. The one exception is the icon's open-file button, which shows a message instead.
    ''' </summary>
    Private Sub frmAttribRouteCmdSelectColor(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Try
            SelectAttribColor(frmAttribRoute.ColorDialog1, frmAttribRoute.lblShapeColor)
        Catch ex As Exception
            FatalError(New ErrorMessage(ex))
            End
        End Try
    End Sub

    Private Sub frmAttribRouteCmdResetColor(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Try
            ' Resetting sets Tag to False and hides the label. AcceptRoute then stores Nothing as
            ' the line colour.
            ShowAttribLabels(False, frmAttribRoute.lblShapeColor)
        Catch ex As Exception
            FatalError(New ErrorMessage(ex))
            End
        End Try
    End Sub

    Private Sub frmAttribRouteCmdSelectFont(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Try
            SelectAttribFont(frmAttribRoute.FontDialog1, frmAttribRoute.lblFont)
        Catch ex As Exception
            FatalError(New ErrorMessage(ex))
            End
        End Try
    End Sub

    Private Sub frmAttribRouteCmdResetFont(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Try
            ' The font sample is cleared before hiding. Tag False makes AcceptRoute set the whole
            ' text style to Nothing, both font and colour.
            frmAttribRoute.lblFont.Text = ""
            ShowAttribLabels(False, frmAttribRoute.lblFont)
        Catch ex As Exception
            FatalError(New ErrorMessage(ex))
            End
        End Try
    End Sub

    ''' <summary>
    ''' OK closes the dialog only when Accept returns True. The Finally redraw and file-manager
    ''' refresh run in both cases, so edits already written show on the map.
    ''' </summary>
    Private Sub frmAttribRouteCmdOk(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Try
            If AcceptRoute() Then frmAttribRoute.Close()
        Catch ex As Exception
            FatalError(New ErrorMessage(ex))
            End
        Finally
            ' Only the fifth layer flag is set, as in every GPX dialog here. The place name, photo
            ' and map dialogs set the third, fourth and second instead.
            DrawLayers(picImage, False, False, False, False, True, False, False)
            frmMdi.RefreshFileManager()
        End Try
    End Sub

    ''' <summary>
    ''' Cancel writes nothing, but values already written by Apply stay in the data.
    ''' </summary>
    Private Sub frmAttribRouteCmdCancel(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Try
            frmAttribRoute.Close()
        Catch ex As Exception
            FatalError(New ErrorMessage(ex))
            End
        End Try
    End Sub

    Private Sub frmAttribRouteCmdApply(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Try
            ' The result is ignored. For the dialogs whose Accept validates, a failed check leaves
            ' the dialog open with its message shown.
            AcceptRoute()
        Catch ex As Exception
            FatalError(New ErrorMessage(ex))
            End
        Finally
            DrawLayers(picImage, False, False, False, False, True, False, False)
            frmMdi.RefreshFileManager()
        End Try
    End Sub

    Private Function AcceptRoute() As Boolean
        ' The route is located through the current annotation, read each time Accept runs: indexF
        ' picks the GPX file, index1 the route in it.
        Dim indexF As Integer = mAnnotationsCurrent(mIndAnnCur).indexF
        With App.gGpxs.gpxFileCollection(indexF).gpxs.rteCollection(mAnnotationsCurrent(mIndAnnCur).index1)
            .name = TextOrNothing(frmAttribRoute.txtName.Text)
            .cmt = TextOrNothing(frmAttribRoute.txtCmt.Text)
            .desc = TextOrNothing(frmAttribRoute.txtDesc.Text)
            .src = TextOrNothing(frmAttribRoute.txtSrc.Text)
            ' The whole link collection is replaced by what DecodeGpxLinks builds from the link
            ' box text.
            .linkCollection = DecodeGpxLinks(frmAttribRoute.txtHref.Text)
            .type = TextOrNothing(frmAttribRoute.txtType.Text)
            ' A three-state box left Indeterminate means not specified. The value is set to False
            ' and its Specified flag cleared, so it is treated as absent.
            If frmAttribRoute.chkShapeVis.CheckState = CheckState.Indeterminate Then
                .extensions.rteoptions.shapevis = False
                .extensions.rteoptions.pshapevisSpecified = False
            Else
                ' A checked or unchecked box writes Checked into the value.
                .extensions.rteoptions.shapevis = frmAttribRoute.chkShapeVis.Checked
            End If
            If frmAttribRoute.chkLabelVis.CheckState = CheckState.Indeterminate Then
                .extensions.rteoptions.labelvis = False
                .extensions.rteoptions.plabelvisSpecified = False
            Else
                .extensions.rteoptions.labelvis = frmAttribRoute.chkLabelVis.Checked
            End If
            ' Tag, not Visible, decides whether a colour was set (see ShowAttribLabels). Not set
            ' stores Nothing.
            If Not CBool(frmAttribRoute.lblShapeColor.Tag) Then
                .extensions.line.color = Nothing
            Else
                .extensions.line.color = ColorToRgb(frmAttribRoute.lblShapeColor.BackColor)
            End If
            ' An empty width box stores 0 with the width marked not specified.
            If frmAttribRoute.cboLineWidth.Text = "" Then
                .extensions.line.width = 0
                .extensions.line.pwidthSpecified = False
            Else
                ' The text goes through CShort, which rounds "2.6" to 3 and throws on text that is
                ' not a number or is beyond the Short range. The handler's catch ends the process
                ' on such a throw.
                .extensions.line.width = CInt(CShort(frmAttribRoute.cboLineWidth.Text))
            End If
            ' The pattern is stored as the combo text, including an empty one.
            .extensions.line.pattern = frmAttribRoute.cboLinePattern.Text
            ' With no font set, the whole text style, font and colour, becomes Nothing.
            If Not CBool(frmAttribRoute.lblFont.Tag) Then
                .extensions.text = Nothing
            Else
                ' FontToGpxStyle turns the sample label's font into the stored style, and its
                ' ForeColor gives the text colour.
                .extensions.text.font = FontToGpxStyle(frmAttribRoute.lblFont.Font)
                .extensions.text.color = ColorToRgb(frmAttribRoute.lblFont.ForeColor)
            End If
        End With
        ' Bounds, modified flag, undo step and status bar are updated once, after all fields are
        ' written.
        AcceptedGpx(indexF)
        ' AcceptRoute has no validation, so OK always closes the route dialog.
        Return True
    End Function

#End Region

#Region "Track"

    Private Sub frmAttribTrackCmdSelectColor(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Try
            SelectAttribColor(frmAttribTrack.ColorDialog1, frmAttribTrack.lblShapeColor)
        Catch ex As Exception
            FatalError(New ErrorMessage(ex))
            End
        End Try
    End Sub

    Private Sub frmAttribTrackCmdResetColor(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Try
            ShowAttribLabels(False, frmAttribTrack.lblShapeColor)
        Catch ex As Exception
            FatalError(New ErrorMessage(ex))
            End
        End Try
    End Sub

    Private Sub frmAttribTrackCmdSelectEndPosBitmap(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Try
            ' The track's end-position bitmap is browsed from data\bitmaps\. Its path lives in the
            ' dialog's ToolTip1 until Accept stores it.
            SelectAttribBitmap(frmAttribTrack.OpenFileDialog1, frmAttribTrack.ToolTip1, frmAttribTrack.picEndPosBitmap, "bitmaps")
        Catch ex As Exception
            FatalError(New ErrorMessage(ex))
            End
        End Try
    End Sub

    Private Sub frmAttribTrackCmdResetEndPosBitmap(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Try
            ' Clearing the tooltip makes AcceptTrack store endPosBitmap as Nothing. Clearing the
            ' image only updates the preview.
            frmAttribTrack.ToolTip1.SetToolTip(frmAttribTrack.picEndPosBitmap, Nothing)
            frmAttribTrack.picEndPosBitmap.Image = Nothing
        Catch ex As Exception
            FatalError(New ErrorMessage(ex))
            End
        End Try
    End Sub

    Private Sub frmAttribTrackCmdSelectProxCircleColor(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Try
            ' The shape, circle, band and bearing colours share ColorDialog1, so each pick starts
            ' from the label's own colour and not from the last one chosen.
            SelectAttribColor(frmAttribTrack.ColorDialog1, frmAttribTrack.lblProxCircleColor)
        Catch ex As Exception
            FatalError(New ErrorMessage(ex))
            End
        End Try
    End Sub

    Private Sub frmAttribTrackCmdResetProxCircleColor(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Try
            ShowAttribLabels(False, frmAttribTrack.lblProxCircleColor)
        Catch ex As Exception
            FatalError(New ErrorMessage(ex))
            End
        End Try
    End Sub

    Private Sub frmAttribTrackCmdSelectBandColor(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Try
            SelectAttribColor(frmAttribTrack.ColorDialog1, frmAttribTrack.lblBandColor)
        Catch ex As Exception
            FatalError(New ErrorMessage(ex))
            End
        End Try
    End Sub

    Private Sub frmAttribTrackCmdResetBandColor(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Try
            ShowAttribLabels(False, frmAttribTrack.lblBandColor)
        Catch ex As Exception
            FatalError(New ErrorMessage(ex))
            End
        End Try
    End Sub

    Private Sub frmAttribTrackCmdSelectBearingColor(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Try
            SelectAttribColor(frmAttribTrack.ColorDialog1, frmAttribTrack.lblBearingColor)
        Catch ex As Exception
            FatalError(New ErrorMessage(ex))
            End
        End Try
    End Sub

    Private Sub frmAttribTrackCmdResetBearingColor(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Try
            ShowAttribLabels(False, frmAttribTrack.lblBearingColor)
        Catch ex As Exception
            FatalError(New ErrorMessage(ex))
            End
        End Try
    End Sub

    Private Sub frmAttribTrackCmdSelectFont(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Try
            SelectAttribFont(frmAttribTrack.FontDialog1, frmAttribTrack.lblFont)
        Catch ex As Exception
            FatalError(New ErrorMessage(ex))
            End
        End Try
    End Sub

    Private Sub frmAttribTrackCmdResetFont(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Try
            frmAttribTrack.lblFont.Text = ""
            ShowAttribLabels(False, frmAttribTrack.lblFont)
        Catch ex As Exception
            FatalError(New ErrorMessage(ex))
            End
        End Try
    End Sub

    Private Sub frmAttribTrackCmdOk(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Try
            If AcceptTrack() Then frmAttribTrack.Close()
        Catch ex As Exception
            FatalError(New ErrorMessage(ex))
            End
        Finally
            DrawLayers(picImage, False, False, False, False, True, False, False)
            frmMdi.RefreshFileManager()
        End Try
    End Sub

    Private Sub frmAttribTrackCmdCancel(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Try
            frmAttribTrack.Close()
        Catch ex As Exception
            FatalError(New ErrorMessage(ex))
            End
        End Try
    End Sub

    Private Sub frmAttribTrackCmdApply(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Try
            AcceptTrack()
        Catch ex As Exception
            FatalError(New ErrorMessage(ex))
            End
        Finally
            DrawLayers(picImage, False, False, False, False, True, False, False)
            frmMdi.RefreshFileManager()
        End Try
    End Sub

    Private Function AcceptTrack() As Boolean
        Dim indexF As Integer = mAnnotationsCurrent(mIndAnnCur).indexF
        ' indexF selects the GPX file and index1 the track. The fields follow the same rules as
        ' AcceptRoute.
        With App.gGpxs.gpxFileCollection(indexF).gpxs.trkCollection(mAnnotationsCurrent(mIndAnnCur).index1)
            .name = TextOrNothing(frmAttribTrack.txtName.Text)
            .cmt = TextOrNothing(frmAttribTrack.txtCmt.Text)
            .desc = TextOrNothing(frmAttribTrack.txtDesc.Text)
            .src = TextOrNothing(frmAttribTrack.txtSrc.Text)
            .linkCollection = DecodeGpxLinks(frmAttribTrack.txtHref.Text)
            .type = TextOrNothing(frmAttribTrack.txtType.Text)
            ' Inside this nested With, a leading dot means the track's trkoptions, up to the
            ' matching End With. After that, dots refer to the track again.
            With .extensions.trkoptions
                If frmAttribTrack.chkShapeVis.CheckState = CheckState.Indeterminate Then
                    .shapevis = False
                    .pshapevisSpecified = False
                Else
                    .shapevis = frmAttribTrack.chkShapeVis.Checked
                End If
                If frmAttribTrack.chkLabelVis.CheckState = CheckState.Indeterminate Then
                    .labelvis = False
                    .plabelvisSpecified = False
                Else
                    .labelvis = frmAttribTrack.chkLabelVis.Checked
                End If
                If frmAttribTrack.chkPositionVis.CheckState = CheckState.Indeterminate Then
                    .positionvis = False
                    .ppositionvisSpecified = False
                Else
                    .positionvis = frmAttribTrack.chkPositionVis.Checked
                End If
                If frmAttribTrack.chkProxCircleVis.CheckState = CheckState.Indeterminate Then
                    .proxcirclevis = False
                    .pproxcirclevisSpecified = False
                Else
                    .proxcirclevis = frmAttribTrack.chkProxCircleVis.Checked
                End If
                If frmAttribTrack.chkBandVis.CheckState = CheckState.Indeterminate Then
                    .bandvis = False
                    .pbandvisSpecified = False
                Else
                    .bandvis = frmAttribTrack.chkBandVis.Checked
                End If
                If frmAttribTrack.chkBearingVis.CheckState = CheckState.Indeterminate Then
                    .bearingvis = False
                    .pbearingvisSpecified = False
                Else
                    .bearingvis = frmAttribTrack.chkBearingVis.Checked
                End If
                ' An empty tooltip, whether Nothing or "", stores no end bitmap. Otherwise the
                ' stored path is the one SelectAttribBitmap put in the tooltip.
                If String.IsNullOrEmpty(frmAttribTrack.ToolTip1.GetToolTip(frmAttribTrack.picEndPosBitmap)) Then
                    .endPosBitmap = Nothing
                Else
                    .endPosBitmap = frmAttribTrack.ToolTip1.GetToolTip(frmAttribTrack.picEndPosBitmap)
                End If
                If Not CBool(frmAttribTrack.lblProxCircleColor.Tag) Then
                    .proxCircle.fill.color = Nothing
                Else
                    .proxCircle.fill.color = ColorToRgb(frmAttribTrack.lblProxCircleColor.BackColor)
                End If
                ' The numeric controls are read through Text. An empty box means not specified and
                ' stores 0 with the Specified flag cleared.
                If frmAttribTrack.numProxCircleFillOpacity.Text = "" Then
                    .proxCircle.fill.opacity = 0
                    .proxCircle.fill.popacitySpecified = False
                Else
                    .proxCircle.fill.opacity = CDec(frmAttribTrack.numProxCircleFillOpacity.Text)
                End If
                If frmAttribTrack.numProxCircleWidthMeters.Text = "" Then
                    .proxCircle.widthMeters = 0
                    .proxCircle.pwidthMetersSpecified = False
                Else
                    ' Widths go into the data multiplied by gShortDistanceScale. With a scale of
                    ' 2, a box showing 50 stores 100.
                    .proxCircle.widthMeters = CDec(frmAttribTrack.numProxCircleWidthMeters.Text) * gShortDistanceScale
                End If
                If Not CBool(frmAttribTrack.lblBandColor.Tag) Then
                    .band.fill.color = Nothing
                Else
                    .band.fill.color = ColorToRgb(frmAttribTrack.lblBandColor.BackColor)
                End If
                If frmAttribTrack.numBandFillOpacity.Text = "" Then
                    .band.fill.opacity = 0
                    .band.fill.popacitySpecified = False
                Else
                    .band.fill.opacity = CDec(frmAttribTrack.numBandFillOpacity.Text)
                End If
                If frmAttribTrack.numBandWidthMeters.Text = "" Then
                    .band.widthMeters = 0
                    .band.pwidthMetersSpecified = False
                Else
                    ' The band width uses the same scaling as the proximity circle width.
                    .band.widthMeters = CDec(frmAttribTrack.numBandWidthMeters.Text) * gShortDistanceScale
                End If
                If Not CBool(frmAttribTrack.lblBearingColor.Tag) Then
                    .bearing.line.color = Nothing
                Else
                    .bearing.line.color = ColorToRgb(frmAttribTrack.lblBearingColor.BackColor)
                End If
                If frmAttribTrack.cboBearingLineWidth.Text = "" Then
                    .bearing.line.width = 0
                    .bearing.line.pwidthSpecified = False
                Else
                    ' The bearing line width goes through CShort like the shape line width, with
                    ' the same rounding and overflow rules.
                    .bearing.line.width = CInt(CShort(frmAttribTrack.cboBearingLineWidth.Text))
                End If
            End With
            ' From here on, dots refer to the track's own extensions, which hold the track line
            ' and label style.
            If Not CBool(frmAttribTrack.lblShapeColor.Tag) Then
                .extensions.line.color = Nothing
            Else
                .extensions.line.color = ColorToRgb(frmAttribTrack.lblShapeColor.BackColor)
            End If
            If frmAttribTrack.cboLineWidth.Text = "" Then
                .extensions.line.width = 0
                .extensions.line.pwidthSpecified = False
            Else
                .extensions.line.width = CInt(CShort(frmAttribTrack.cboLineWidth.Text))
            End If
            .extensions.line.pattern = frmAttribTrack.cboLinePattern.Text
            If Not CBool(frmAttribTrack.lblFont.Tag) Then
                .extensions.text = Nothing
            Else
                .extensions.text.font = FontToGpxStyle(frmAttribTrack.lblFont.Font)
                .extensions.text.color = ColorToRgb(frmAttribTrack.lblFont.ForeColor)
            End If
        End With
        ' A track edit goes through the same bounds, undo and status bar update as a route edit.
        AcceptedGpx(indexF)
        Return True
    End Function

#End Region

#Region "Track point"

    Private Sub frmAttribTrackPointCntCoordinateWptLeave(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Try
            ' The handler returns when focus has left the whole dialog, or when it is still inside
            ' the coordinate control. It only proceeds when focus moves to another control of the
            ' dialog.
            If Not frmAttribTrackPoint.ContainsFocus OrElse frmAttribTrackPoint.cntCoordinateWpt.ContainsFocus Then Return
            With mAnnotationsCurrent(mIndAnnCur)
                ' The comparison uses the stored point, so a DEM lookup happens only when the
                ' typed position differs from the saved one.
                Dim Pnt As XsdGpx.wptType = App.gGpxs.gpxFileCollection(.indexF).gpxs.trkCollection(.index1).trksegCollection(.index2).trkptCollection(.index3)
                AttribCoordinateLeave(frmAttribTrackPoint.cntCoordinateWpt, frmAttribTrackPoint.txtEle, Pnt.lon, Pnt.lat)
            End With
        Catch ex As Exception
            FatalError(New ErrorMessage(ex))
            End
        End Try
    End Sub

    Private Sub frmAttribTrackPointCmdSym(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Try
            ' A new symbol list is opened each time, given the current symbol text so it can start
            ' from it.
            Dim frmListSymbol As New frmListSymbol
            frmListSymbol.mSymbolDesc = frmAttribTrackPoint.txtSym.Text
            frmListSymbol.ShowDialog()
            ' An empty result leaves the box unchanged, so closing the list without a choice keeps
            ' the old symbol.
            If frmListSymbol.mSymbolDesc <> "" Then frmAttribTrackPoint.txtSym.Text = frmListSymbol.mSymbolDesc
        Catch ex As Exception
            FatalError(New ErrorMessage(ex))
            End
        End Try
    End Sub

    Private Sub frmAttribTrackPointCmdOk(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Try
            If AcceptTrackPoint() Then frmAttribTrackPoint.Close()
        Catch ex As Exception
            FatalError(New ErrorMessage(ex))
            End
        Finally
            DrawLayers(picImage, False, False, False, False, True, False, False)
            frmMdi.RefreshFileManager()
        End Try
    End Sub

    Private Sub frmAttribTrackPointCmdCancel(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Try
            frmAttribTrackPoint.Close()
        Catch ex As Exception
            FatalError(New ErrorMessage(ex))
            End
        End Try
    End Sub

    Private Sub frmAttribTrackPointCmdApply(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Try
            AcceptTrackPoint()
        Catch ex As Exception
            FatalError(New ErrorMessage(ex))
            End
        Finally
            DrawLayers(picImage, False, False, False, False, True, False, False)
            frmMdi.RefreshFileManager()
        End Try
    End Sub

    Private Function AcceptTrackPoint() As Boolean
        ' Validation comes first, so a bad entry writes no field at all. It returns False, which
        ' keeps the dialog open on OK.
        If Not ValidateAttribPoint(frmAttribTrackPoint.cntCoordinateWpt, frmAttribTrackPoint.txtEle, frmAttribTrackPoint.txtDateTime) Then Return False
        ' The Annotation is a structure copy. Only its indexes are read: file, track, segment and
        ' point.
        Dim a As Annotation = mAnnotationsCurrent(mIndAnnCur)
        With App.gGpxs.gpxFileCollection(a.indexF).gpxs.trkCollection(a.index1).trksegCollection(a.index2).trkptCollection(a.index3)
            .name = TextOrNothing(frmAttribTrackPoint.txtName.Text)
            .cmt = TextOrNothing(frmAttribTrackPoint.txtCmt.Text)
            .desc = TextOrNothing(frmAttribTrackPoint.txtDesc.Text)
            .src = TextOrNothing(frmAttribTrackPoint.txtSrc.Text)
            .linkCollection = DecodeGpxLinks(frmAttribTrackPoint.txtHref.Text)
            .sym = TextOrNothing(frmAttribTrackPoint.txtSym.Text)
            .type = TextOrNothing(frmAttribTrackPoint.txtType.Text)
            ' The position is taken from the coordinate control in degrees and stored as Decimal.
            .lon = CDec(frmAttribTrackPoint.cntCoordinateWpt.LongitudeDeg)
            .lat = CDec(frmAttribTrackPoint.cntCoordinateWpt.LatitudeDeg)
            If frmAttribTrackPoint.txtEle.Text = "" Then
                .ele = 0
                .peleSpecified = False
            Else
                ' The stored elevation is the box value times gElevationScale, the inverse of the
                ' division in AttribCoordinateLeave.
                .ele = CDec(frmAttribTrackPoint.txtEle.Text) * CDec(gElevationScale)
            End If
            If frmAttribTrackPoint.txtDateTime.Text = "" Then
                .time = Nothing
                .ptimeSpecified = False
            Else
                ' CDate reads the text in the current culture as local time, and ToUniversalTime
                ' converts it. At UTC+2, a box reading 10:00 stores 08:00.
                .time = CDate(frmAttribTrackPoint.txtDateTime.Text).ToUniversalTime
            End If
        End With
        AcceptedGpx(a.indexF)
        Return True
    End Function

#End Region

#Region "Place name"

    Private Sub frmAttribToponymCntCoordinateTopLeave(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Try
            ' Focus checks are the same as the track point's Leave handler.
            If Not frmAttribToponym.ContainsFocus OrElse frmAttribToponym.cntCoordinateTop.ContainsFocus Then Return
            With mAnnotationsCurrent(mIndAnnCur)
                ' The place name is found by file (indexF) and entry (index1) in the loaded place
                ' name files.
                Dim Top As XsdToponyms.toponymType = App.gToponyms.toponymFileCollection(.indexF).toponyms.toponymCollection(.index1)
                AttribCoordinateLeave(frmAttribToponym.cntCoordinateTop, frmAttribToponym.txtEle, Top.lon, Top.lat)
            End With
        Catch ex As Exception
            FatalError(New ErrorMessage(ex))
            End
        End Try
    End Sub

    Private Sub frmAttribToponymCmdOk(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Try
            If AcceptToponym() Then frmAttribToponym.Close()
        Catch ex As Exception
            FatalError(New ErrorMessage(ex))
            End
        Finally
            DrawLayers(picImage, False, False, True, False, False, False, False)
            frmMdi.RefreshFileManager()
        End Try
    End Sub

    Private Sub frmAttribToponymCmdCancel(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Try
            frmAttribToponym.Close()
        Catch ex As Exception
            FatalError(New ErrorMessage(ex))
            End
        End Try
    End Sub

    Private Sub frmAttribToponymCmdApply(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Try
            AcceptToponym()
        Catch ex As Exception
            FatalError(New ErrorMessage(ex))
            End
        Finally
            DrawLayers(picImage, False, False, True, False, False, False, False)
            frmMdi.RefreshFileManager()
        End Try
    End Sub

    Private Function AcceptToponym() As Boolean
        ' Nothing as the date box skips the date check; place names have no time field.
        If Not ValidateAttribPoint(frmAttribToponym.cntCoordinateTop, frmAttribToponym.txtEle, Nothing) Then Return False
        Dim indexF As Integer = mAnnotationsCurrent(mIndAnnCur).indexF
        With App.gToponyms.toponymFileCollection(indexF).toponyms.toponymCollection(mAnnotationsCurrent(mIndAnnCur).index1)
            .name = TextOrNothing(frmAttribToponym.txtName.Text)
            ' The three type boxes each become Nothing when left empty.
            .type1 = TextOrNothing(frmAttribToponym.txtType1.Text)
            .type2 = TextOrNothing(frmAttribToponym.txtType2.Text)
            .type3 = TextOrNothing(frmAttribToponym.txtType3.Text)
            .lon = CDec(frmAttribToponym.cntCoordinateTop.LongitudeDeg)
            .lat = CDec(frmAttribToponym.cntCoordinateTop.LatitudeDeg)
            If frmAttribToponym.txtEle.Text = "" Then
                .ele = 0
                .peleSpecified = False
            Else
                .ele = CDec(frmAttribToponym.txtEle.Text) * CDec(gElevationScale)
            End If
            If frmAttribToponym.chkVisible.CheckState = CheckState.Indeterminate Then
                .visible = False
                .pvisibleSpecified = False
            Else
                .visible = frmAttribToponym.chkVisible.Checked
            End If
        End With
        ' Only the file's modified flag is set here. There is no undo step, bounds update or
        ' status bar refresh as for GPX and photo edits.
        App.gToponyms.toponymFileCollection(indexF).flModTop = True
        Return True
    End Function

#End Region

#Region "Map icon"

    Private Sub frmAttribMapIconCmdSelectFile(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Try
            With frmAttribMapIcon
                .OpenFileDialog1.Title = ""
                ' Browsing starts from the file name already in the box, and any file type is
                ' accepted.
                .OpenFileDialog1.FileName = .txtFile.Text
                .OpenFileDialog1.Filter = "*.*|*.*"
                .OpenFileDialog1.CheckPathExists = True
                .OpenFileDialog1.CheckFileExists = True
                .OpenFileDialog1.Multiselect = False
                If .OpenFileDialog1.ShowDialog() = DialogResult.Cancel Then Exit Sub
                .txtFile.Text = .OpenFileDialog1.FileName
            End With
        Catch ex As Exception
            FatalError(New ErrorMessage(ex))
            End
        End Try
    End Sub

    ''' <summary>Opens the icon's file with the program the system associates with it.</summary>
    Private Sub frmAttribMapIconCmdOpenFile(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Try
            If frmAttribMapIcon.txtFile.Text = "" Then Exit Sub
            ' An empty box does nothing.
            Process.Start(frmAttribMapIcon.txtFile.Text)
        Catch ex As Exception
            ' A failure to open the file is reported as information and the program goes on,
            ' unlike the other handlers' FatalError.
            MessageBox.Show(ex.Message, Text, MessageBoxButtons.OK, MessageBoxIcon.Information)
        End Try
    End Sub

    Private Sub frmAttribMapIconCmdSelectPosBitmap(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Try
            ' Icon bitmaps are browsed from data\symbols\.
            SelectAttribBitmap(frmAttribMapIcon.OpenFileDialog1, frmAttribMapIcon.ToolTip1, frmAttribMapIcon.picPosBitmap, "symbols")
        Catch ex As Exception
            FatalError(New ErrorMessage(ex))
            End
        End Try
    End Sub

    Private Sub frmAttribMapIconCmdResetPosBitmap(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Try
            frmAttribMapIcon.ToolTip1.SetToolTip(frmAttribMapIcon.picPosBitmap, Nothing)
            frmAttribMapIcon.picPosBitmap.Image = Nothing
        Catch ex As Exception
            FatalError(New ErrorMessage(ex))
            End
        End Try
    End Sub

    Private Sub frmAttribMapIconCmdOk(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Try
            If AcceptMapIcon() Then frmAttribMapIcon.Close()
        Catch ex As Exception
            FatalError(New ErrorMessage(ex))
            End
        Finally
            ' The icon and comment handlers redraw only the second layer flag and do not refresh
            ' the file manager.
            DrawLayers(picImage, False, True, False, False, False, False, False)
        End Try
    End Sub

    Private Sub frmAttribMapIconCmdCancel(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Try
            frmAttribMapIcon.Close()
        Catch ex As Exception
            FatalError(New ErrorMessage(ex))
            End
        End Try
    End Sub

    Private Sub frmAttribMapIconCmdApply(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Try
            AcceptMapIcon()
        Catch ex As Exception
            FatalError(New ErrorMessage(ex))
            End
        Finally
            DrawLayers(picImage, False, True, False, False, False, False, False)
        End Try
    End Sub

    Private Function AcceptMapIcon() As Boolean
        ' The icon sits in the map's own vector data and is located by index1 alone. Edits
        ' therefore mark the map, through mFlModMap, and not any file.
        With mMap.vect.iconCollection(mAnnotationsCurrent(mIndAnnCur).index1)
            .desc = TextOrNothing(frmAttribMapIcon.txtDesc.Text)
            .cmt = TextOrNothing(frmAttribMapIcon.txtCmt.Text)
            .file = TextOrNothing(frmAttribMapIcon.txtFile.Text)
            .linkCollection = DecodeMapLinks(frmAttribMapIcon.txtHref.Text)
            If frmAttribMapIcon.chkVisible.CheckState = CheckState.Indeterminate Then
                .visible = False
                .pvisibleSpecified = False
            Else
                .visible = frmAttribMapIcon.chkVisible.Checked
            End If
            If IsNothing(frmAttribMapIcon.ToolTip1.GetToolTip(frmAttribMapIcon.picPosBitmap)) OrElse frmAttribMapIcon.ToolTip1.GetToolTip(frmAttribMapIcon.picPosBitmap) = "" Then
                .posBitmap = Nothing
            Else
                .posBitmap = frmAttribMapIcon.ToolTip1.GetToolTip(frmAttribMapIcon.picPosBitmap)
            End If
            ' A draw order of 0 is stored as not specified, so 0 cannot be saved as an explicit
            ' value.
            If frmAttribMapIcon.numDrawOrder.Value = 0 Then
                .drawOrder = 0
                .pdrawOrderSpecified = False
            Else
                .drawOrder = CInt(frmAttribMapIcon.numDrawOrder.Value)
            End If
            ' Orientation 0 is likewise stored as not specified.
            If frmAttribMapIcon.numOrientation.Value = 0 Then
                .orientation = 0
                .porientationSpecified = False
            Else
                .orientation = frmAttribMapIcon.numOrientation.Value
            End If
            If frmAttribMapIcon.chkScalable.CheckState = CheckState.Indeterminate Then
                .scalable = False
                .pscalableSpecified = False
            Else
                .scalable = frmAttribMapIcon.chkScalable.Checked
            End If
            ' The metre sizes are written only when scalable is specified and true. Otherwise the
            ' previous widthMeters and heightMeters stay as they were.
            If .pscalableSpecified AndAlso .scalable Then
                .widthMeters = frmAttribMapIcon.numWidthMeters.Value
                .heightMeters = frmAttribMapIcon.numHeightMeters.Value
            End If
        End With
        ' The map is marked as modified. No undo step is recorded for icon edits here.
        mFlModMap = True
        Return True
    End Function

#End Region

#Region "Photo"

    Private Sub frmAttribPhotoCmdOk(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Try
            If AcceptPhoto() Then frmAttribPhoto.Close()
        Catch ex As Exception
            FatalError(New ErrorMessage(ex))
            End
        Finally
            DrawLayers(picImage, False, False, False, True, False, False, False)
            frmMdi.RefreshFileManager()
        End Try
    End Sub

    Private Sub frmAttribPhotoCmdCancel(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Try
            frmAttribPhoto.Close()
        Catch ex As Exception
            FatalError(New ErrorMessage(ex))
            End
        End Try
    End Sub

    Private Sub frmAttribPhotoCmdApply(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Try
            AcceptPhoto()
        Catch ex As Exception
            FatalError(New ErrorMessage(ex))
            End
        Finally
            DrawLayers(picImage, False, False, False, True, False, False, False)
            frmMdi.RefreshFileManager()
        End Try
    End Sub

    ''' <summary>Writes the photo dialog back to the one photo, as AcceptSelPhoto does to the selected ones.</summary>
    Private Function AcceptPhoto() As Boolean
        Dim indexF As Integer = mAnnotationsCurrent(mIndAnnCur).indexF
        ' The photo is located by file (indexF) and entry (index1). Only visibility and the text
        ' fields are written.
        With App.gPhotos.photoFileCollection(indexF).photos.photoCollection(mAnnotationsCurrent(mIndAnnCur).index1)
            If frmAttribPhoto.chkVisible.CheckState = CheckState.Indeterminate Then
                .visible = False
                .pvisibleSpecified = False
            Else
                .visible = frmAttribPhoto.chkVisible.Checked
            End If
            .title = TextOrNothing(frmAttribPhoto.txtTitle.Text)
            .comment = TextOrNothing(frmAttribPhoto.txtComment.Text)
            .author = TextOrNothing(frmAttribPhoto.txtAuthor.Text)
            .keywords = TextOrNothing(frmAttribPhoto.txtKeywords.Text)
            .subject = TextOrNothing(frmAttribPhoto.txtSubject.Text)
        End With
        ' The photo file gets its own modified flag, an undo step and the photo status bar
        ' refresh, matching the GPX path.
        App.gPhotos.photoFileCollection(indexF).flModPho = True
        UndoRedoMemoAction()
        frmMdi.StatusBarPho()
        Return True
    End Function

#End Region

#Region "Map comment"

    Private Sub frmAttribMapCommentCmdSelectFont(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Try
            ' The comment's font label is handled the same way as the route and track labels.
            SelectAttribFont(frmAttribMapComment.FontDialog1, frmAttribMapComment.lblFont)
        Catch ex As Exception
            FatalError(New ErrorMessage(ex))
            End
        End Try
    End Sub

    Private Sub frmAttribMapCommentCmdResetFont(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Try
            frmAttribMapComment.lblFont.Text = ""
            ShowAttribLabels(False, frmAttribMapComment.lblFont)
        Catch ex As Exception
            FatalError(New ErrorMessage(ex))
            End
        End Try
    End Sub

    Private Sub frmAttribMapCommentCmdSelectBackColor(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Try
            ' The background and border colours share ColorDialog1, each pick starting from its
            ' own label's colour.
            SelectAttribColor(frmAttribMapComment.ColorDialog1, frmAttribMapComment.lblBackColor)
        Catch ex As Exception
            FatalError(New ErrorMessage(ex))
            End
        End Try
    End Sub

    Private Sub frmAttribMapCommentCmdResetBackColor(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Try
            ShowAttribLabels(False, frmAttribMapComment.lblBackColor)
        Catch ex As Exception
            FatalError(New ErrorMessage(ex))
            End
        End Try
    End Sub

    Private Sub frmAttribMapCommentCmdSelectBorderColor(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Try
            SelectAttribColor(frmAttribMapComment.ColorDialog1, frmAttribMapComment.lblBorderColor)
        Catch ex As Exception
            FatalError(New ErrorMessage(ex))
            End
        End Try
    End Sub

    Private Sub frmAttribMapCommentCmdResetBorderColor(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Try
            ShowAttribLabels(False, frmAttribMapComment.lblBorderColor)
        Catch ex As Exception
            FatalError(New ErrorMessage(ex))
            End
        End Try
    End Sub

    Private Sub frmAttribMapCommentCmdOk(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Try
            If AcceptMapComment() Then frmAttribMapComment.Close()
        Catch ex As Exception
            FatalError(New ErrorMessage(ex))
            End
        Finally
            DrawLayers(picImage, False, True, False, False, False, False, False)
        End Try
    End Sub

    Private Sub frmAttribMapCommentCmdCancel(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Try
            frmAttribMapComment.Close()
        Catch ex As Exception
            FatalError(New ErrorMessage(ex))
            End
        End Try
    End Sub

    Private Sub frmAttribMapCommentCmdApply(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Try
            AcceptMapComment()
        Catch ex As Exception
            FatalError(New ErrorMessage(ex))
            End
        Finally
            DrawLayers(picImage, False, True, False, False, False, False, False)
        End Try
    End Sub

    ''' <summary>
    ''' Writes the comment dialog back; the opacity box holds 0-255 as the caller shows it, the
    ''' size boxes whole pixels (empty or 0 for none).
    ''' </summary>
    Private Function AcceptMapComment() As Boolean
        ' All three numeric boxes are checked before any field is written, so a bad entry leaves
        ' the comment unchanged.
        For Each txt As TextBox In {frmAttribMapComment.txtOpacity, frmAttribMapComment.txtSizeWidth, frmAttribMapComment.txtSizeHeight}
            If txt.Text <> "" AndAlso Not IsNumeric(txt.Text) Then
                txt.Focus()
                MessageBox.Show(My.Resources.Messages.MustNumeric, Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
                Return False
            End If
        Next
        ' The comment is located by index1 in the map's vector data, as icons are.
        With mMap.vect.commentCollection(mAnnotationsCurrent(mIndAnnCur).index1)
            .desc = TextOrNothing(frmAttribMapComment.txtDesc.Text)
            .cmt = TextOrNothing(frmAttribMapComment.txtCmt.Text)
            .linkCollection = DecodeMapLinks(frmAttribMapComment.txtHref.Text)
            If frmAttribMapComment.chkVisible.CheckState = CheckState.Indeterminate Then
                .visible = False
                .pvisibleSpecified = False
            Else
                .visible = frmAttribMapComment.chkVisible.Checked
            End If
            If Not CBool(frmAttribMapComment.lblFont.Tag) Then
                ' With no font set, font and colour are cleared one by one. The route and track
                ' dialogs instead set the whole text style to Nothing.
                .text.font = Nothing
                .text.color = Nothing
            Else
                .text.font = FontToGpxStyle(frmAttribMapComment.lblFont.Font)
                .text.color = ColorToRgb(frmAttribMapComment.lblFont.ForeColor)
            End If
            If Not CBool(frmAttribMapComment.lblBackColor.Tag) Then
                .fill.color = Nothing
            Else
                .fill.color = ColorToRgb(frmAttribMapComment.lblBackColor.BackColor)
            End If
            If frmAttribMapComment.txtOpacity.Text = "" Then
                .line.opacity = 0
                .line.popacitySpecified = False
            Else
                ' The box holds 0-255 and the stored opacity is that value divided by 255. For
                ' example, 128 stores about 0.502 and 255 stores 1.
                .line.opacity = CDec(frmAttribMapComment.txtOpacity.Text) / 255
            End If
            If Not CBool(frmAttribMapComment.lblBorderColor.Tag) Then
                .line.color = Nothing
            Else
                .line.color = ColorToRgb(frmAttribMapComment.lblBorderColor.BackColor)
            End If
            If frmAttribMapComment.cboLineWidth.Text = "" Then
                .line.width = 0
                .line.pwidthSpecified = False
            Else
                .line.width = CInt(CShort(frmAttribMapComment.cboLineWidth.Text))
            End If
            ' CInt rounds a fractional size half to even: "12.5" gives 12 and "13.5" gives 14. An
            ' empty box stores 0.
            .size.width = If(frmAttribMapComment.txtSizeWidth.Text = "", 0, CInt(frmAttribMapComment.txtSizeWidth.Text))
            .size.height = If(frmAttribMapComment.txtSizeHeight.Text = "", 0, CInt(frmAttribMapComment.txtSizeHeight.Text))
        End With
        ' Comment edits mark the map as modified, like icon and shape edits.
        mFlModMap = True
        Return True
    End Function

#End Region

#Region "Vector shape"

    Private Sub frmAttribVectShapeCmdOk(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Try
            If AcceptVectShape() Then frmAttribVectShape.Close()
        Catch ex As Exception
            FatalError(New ErrorMessage(ex))
            End
        Finally
            DrawLayers(picImage, False, True, False, False, False, False, False)
            frmMdi.RefreshFileManager()
        End Try
    End Sub

    Private Sub frmAttribVectShapeCmdCancel(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Try
            frmAttribVectShape.Close()
        Catch ex As Exception
            FatalError(New ErrorMessage(ex))
            End
        End Try
    End Sub

    Private Sub frmAttribVectShapeCmdApply(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Try
            AcceptVectShape()
        Catch ex As Exception
            FatalError(New ErrorMessage(ex))
            End
        Finally
            DrawLayers(picImage, False, True, False, False, False, False, False)
            frmMdi.RefreshFileManager()
        End Try
    End Sub

    ''' <summary>Writes label and visibility back to the point, multipoint, polyline, polygon or pie the dialog shows.</summary>
    Private Function AcceptVectShape() As Boolean
        Dim a As Annotation = mAnnotationsCurrent(mIndAnnCur)
        ' index1 selects the theme and index2 the shape inside the collection that matches the
        ' annotation type.
        Dim theme = mMap.vect.themeCollection(a.index1)
        ' shape is typed Object, so the label and visibility writes below are late-bound and
        ' resolved on whichever item type was picked.
        Dim shape As Object = Nothing
        Select Case a.type
            Case AnnotationType.point : shape = theme.pointsCollection(a.index2)
            Case AnnotationType.multipoint : shape = theme.multiPointsCollection(a.index2)
            Case AnnotationType.polyline : shape = theme.polyLinesCollection(a.index2)
            Case AnnotationType.polygon : shape = theme.polygonsCollection(a.index2)
            Case AnnotationType.pie : shape = theme.piesCollection(a.index2)
            ' Any other annotation type returns False. OK then keeps the dialog open and nothing
            ' is marked modified.
            Case Else : Return False
        End Select
        ' The label is stored as typed, so an empty box stores "" and not Nothing as TextOrNothing
        ' would.
        shape.label = frmAttribVectShape.txtLabel.Text
        If frmAttribVectShape.chkVisible.CheckState = CheckState.Indeterminate Then
            shape.visible = False
            shape.pvisibleSpecified = False
        Else
            shape.visible = frmAttribVectShape.chkVisible.Checked
        End If
        ' The map is marked as modified only after a shape was found and written.
        mFlModMap = True
        Return True
    End Function

#End Region

End Class
