' Writes the edits made in the waypoint attribute dialog back into the loaded GPX data, and places
' the route attribute dialog next to the map cursor when it loads. AcceptWaypoint checks the
' dialog's inputs first and writes nothing unless every check passes. It then copies the fields
' into either a standalone waypoint or a route point, found through the current entry of
' mAnnotationsCurrent. Afterwards it refreshes the file's bounds, modified flag, undo memo and
' status bar. The Load handler uses mCurrentCursor, shared with the rest of the form, to choose
' the quadrant for the dialog.
Imports WeifenLuo.WinFormsUI.Docking

Partial Public Class frmMap
    Inherits DockContent

#Region "Declarations"
    ''' <summary>
    ''' Declared WithEvents so that frmAttribRoute_Load can attach to its Load event through a
    ''' Handles clause.
    ''' </summary>
    Private WithEvents frmAttribRoute As frmAttribRoute

    'For optimization and special purposes
#End Region

#Region "Accept Annotation"
    ''' <summary>
    ''' Returns False, with focus on the field at fault, when a check fails; at that point no GPX
    ''' data has been changed. Returns True after the target point has been updated. Any exception
    ''' ends the application instead of returning.
    ''' </summary>
    Private Function AcceptWaypoint() As Boolean
        Try
            'Check coordinate conversion prio to updatevalue
            If Not Me.frmAttribWaypoint.cntCoordinateWpt.ValidateFields(Me.frmAttribWaypoint.cntCoordinateWpt.TabSelected) Then
                Me.frmAttribWaypoint.cntCoordinateWpt.Focus()
                Return False
            End If
            'Check coordinates
            If Me.frmAttribWaypoint.cntCoordinateWpt.LongitudeRad = Double.MinValue Or Me.frmAttribWaypoint.cntCoordinateWpt.LatitudeRad = Double.MinValue Then
                Me.frmAttribWaypoint.cntCoordinateWpt.Focus()
                MessageBox.Show(My.Resources.Messages.InvalidCoord, Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
                Return False
            End If
            ' A blank elevation is allowed and is later stored as "not specified". Only non-blank
            ' text must be numeric, because CDec below would throw on it otherwise.
            If frmAttribWaypoint.txtEle.Text <> "" AndAlso IsNumeric(frmAttribWaypoint.txtEle.Text) = False Then
                Cursor = Cursors.Default
                frmAttribWaypoint.TabControl1.SelectTab(frmAttribWaypoint.tabGeneral.Name)
                frmAttribWaypoint.txtEle.Focus()
                MessageBox.Show(My.Resources.Messages.MustNumeric, Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
                Return False
            End If
            ' IsDate uses the same culture rules as the CDate call that parses the text later, so
            ' text accepted here will also convert there.
            If frmAttribWaypoint.txtDateTime.Text <> "" Then
                If IsDate(frmAttribWaypoint.txtDateTime.Text) = False Then
                    Cursor = Cursors.Default
                    frmAttribWaypoint.TabControl1.SelectTab(frmAttribWaypoint.tabGeneral.Name)
                    frmAttribWaypoint.txtDateTime.Focus()
                    MessageBox.Show(My.Resources.Messages.DateTimeNotValid, Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
                    Return False
                End If
            End If
            ' The annotation type chooses which collection receives the edit. For a type other
            ' than these two cases, nothing is written, but the bounds, modified-flag and undo
            ' steps below still run.
            Select Case mAnnotationsCurrent(mIndAnnCur).type
                Case AnnotationType.waypoint
                    ' indexF selects the GPX file and index1 selects the waypoint in its
                    ' wptCollection. Both come from the annotation picked on the map.
                    With App.gGpxs.gpxFileCollection(mAnnotationsCurrent(mIndAnnCur).indexF).gpxs.wptCollection(mAnnotationsCurrent(mIndAnnCur).index1)
                        ' Each blank text box becomes Nothing rather than an empty string, which
                        ' gives the field no value at all.
                        If frmAttribWaypoint.txtName.Text = "" Then
                            .name = Nothing
                        Else
                            .name = frmAttribWaypoint.txtName.Text
                        End If
                        If frmAttribWaypoint.txtCmt.Text = "" Then
                            .cmt = Nothing
                        Else
                            .cmt = frmAttribWaypoint.txtCmt.Text
                        End If
                        If frmAttribWaypoint.txtDesc.Text = "" Then
                            .desc = Nothing
                        Else
                            .desc = frmAttribWaypoint.txtDesc.Text
                        End If
                        If frmAttribWaypoint.txtSrc.Text = "" Then
                            .src = Nothing
                        Else
                            .src = frmAttribWaypoint.txtSrc.Text
                        End If
                        ' The whole link collection is rebuilt from the href text each time, so
                        ' links removed in the dialog disappear from the point.
                        .linkCollection = DecodeGpxLinks(frmAttribWaypoint.txtHref.Text)
                        If frmAttribWaypoint.txtSym.Text = "" Then
                            .sym = Nothing
                        Else
                            .sym = frmAttribWaypoint.txtSym.Text
                        End If
                        If frmAttribWaypoint.txtType.Text = "" Then
                            .type = Nothing
                        Else
                            .type = frmAttribWaypoint.txtType.Text
                        End If
                        ' The coordinate control keeps both radian and degree values; the checks
                        ' above used radians, but the GPX point stores degrees as Decimal.
                        .lon = CDec(frmAttribWaypoint.cntCoordinateWpt.LongitudeDeg)
                        .lat = CDec(frmAttribWaypoint.cntCoordinateWpt.LatitudeDeg)
                        ' A blank elevation sets the value to zero and clears peleSpecified, so
                        ' zero here does not stand for a real elevation of zero.
                        If frmAttribWaypoint.txtEle.Text = "" Then
                            .ele = 0
                            .peleSpecified = False
                        Else
                            ' The typed number is multiplied by gElevationScale, so with a scale
                            ' of 2 an entry of 150 is stored as 300.
                            .ele = CDec(frmAttribWaypoint.txtEle.Text) * CDec(gElevationScale)
                        End If
                        If frmAttribWaypoint.txtDateTime.Text = "" Then
                            .time = Nothing
                            .ptimeSpecified = False
                        Else
                            ' CDate gives a time with no zone, which ToUniversalTime reads as
                            ' local time. An entry of 10:00 on a machine at UTC+2 is therefore
                            ' stored as 08:00.
                            .time = CDate(frmAttribWaypoint.txtDateTime.Text).ToUniversalTime
                        End If
                        ' The three tri-state check boxes use Indeterminate for "not set", which
                        ' clears the matching Specified flag. Checked or Unchecked writes True or
                        ' False.
                        If frmAttribWaypoint.chkShapeVis.CheckState = CheckState.Indeterminate Then
                            .extensions.wptoptions.shapevis = False
                            .extensions.wptoptions.pshapevisSpecified = False
                        Else
                            .extensions.wptoptions.shapevis = frmAttribWaypoint.chkShapeVis.Checked
                        End If
                        If frmAttribWaypoint.chkLabelVis.CheckState = CheckState.Indeterminate Then
                            .extensions.wptoptions.labelvis = False
                            .extensions.wptoptions.plabelvisSpecified = False
                        Else
                            .extensions.wptoptions.labelvis = frmAttribWaypoint.chkLabelVis.Checked
                        End If
                        If frmAttribWaypoint.chkProxCircleVis.CheckState = CheckState.Indeterminate Then
                            .extensions.wptoptions.proxcirclevis = False
                            .extensions.wptoptions.pproxcirclevisSpecified = False
                        Else
                            .extensions.wptoptions.proxcirclevis = frmAttribWaypoint.chkProxCircleVis.Checked
                        End If
                        ' The tooltip text of picPosBitmap holds the position bitmap value chosen
                        ' in the dialog, and that text is copied here as is.
                        If IsNothing(frmAttribWaypoint.ToolTip1.GetToolTip(frmAttribWaypoint.picPosBitmap)) Then
                            .extensions.wptoptions.posBitmap = Nothing
                        Else
                            .extensions.wptoptions.posBitmap = frmAttribWaypoint.ToolTip1.GetToolTip(frmAttribWaypoint.picPosBitmap)
                        End If
                        ' A font label not set means the waypoint has no text style of its own.
                        If Not CBool(frmAttribWaypoint.lblFont.Tag) Then
                            .extensions.text = Nothing
                        Else
                            .extensions.text.font = Cartography.Functions.FontToGpxStyle(frmAttribWaypoint.lblFont.Font)
                            .extensions.text.color = Cartography.Functions.ColorToRgb(frmAttribWaypoint.lblFont.ForeColor)
                        End If
                        ' A color label not set means no fill color for the proximity circle.
                        If Not CBool(frmAttribWaypoint.lblProxCircleColor.Tag) Then
                            .extensions.wptoptions.proxCircle.fill.color = Nothing
                        Else
                            .extensions.wptoptions.proxCircle.fill.color = Cartography.Functions.ColorToRgb(frmAttribWaypoint.lblProxCircleColor.BackColor)
                        End If
                        ' An opacity box cleared by the user has empty Text, which stores zero and
                        ' clears popacitySpecified. Otherwise the shown text is converted to
                        ' Decimal.
                        If frmAttribWaypoint.numProxCircleFillOpacity.Text = "" Then
                            .extensions.wptoptions.proxCircle.fill.opacity = 0
                            .extensions.wptoptions.proxCircle.fill.popacitySpecified = False
                        Else
                            .extensions.wptoptions.proxCircle.fill.opacity = CDec(frmAttribWaypoint.numProxCircleFillOpacity.Text)
                        End If
                        If frmAttribWaypoint.numProxCircleWidthMeters.Text = "" Then
                            .extensions.wptoptions.proxCircle.widthMeters = 0
                            .extensions.wptoptions.proxCircle.pwidthMetersSpecified = False
                        Else
                            ' The width is scaled by gShortDistanceScale in the same way as the
                            ' elevation, so an entry of 10 with a scale of 3 is stored as 30.
                            .extensions.wptoptions.proxCircle.widthMeters = CDec(frmAttribWaypoint.numProxCircleWidthMeters.Text) * CDec(gShortDistanceScale)
                        End If
                        ' Zero stands for "no shift" and clears the Specified flag.
                        ' Convert.ToInt32 rounds a Decimal to the nearest even integer, so 2.5
                        ' becomes 2 and 3.5 becomes 4.
                        If frmAttribWaypoint.numShiftX.Value = 0 Then
                            .extensions.wptoptions.textShiftX = 0
                            .extensions.wptoptions.ptextShiftXSpecified = False
                        Else
                            .extensions.wptoptions.textShiftX = Convert.ToInt32(frmAttribWaypoint.numShiftX.Value)
                        End If
                        If frmAttribWaypoint.numShiftY.Value = 0 Then
                            .extensions.wptoptions.textShiftY = 0
                            .extensions.wptoptions.ptextShiftYSpecified = False
                        Else
                            .extensions.wptoptions.textShiftY = Convert.ToInt32(frmAttribWaypoint.numShiftY.Value)
                        End If
                        ' A rotation of zero clears ptextRotationSpecified; any other value is
                        ' stored as the control gives it, without rounding.
                        If frmAttribWaypoint.numRotation.Value = 0 Then
                            .extensions.wptoptions.textRotation = 0
                            .extensions.wptoptions.ptextRotationSpecified = False
                        Else
                            .extensions.wptoptions.textRotation = frmAttribWaypoint.numRotation.Value
                        End If
                        ' The photo-derived fields are reset before being computed again, so a
                        ' changed or removed first link leaves no old preview, size or direction
                        ' behind.
                        .extensions.wptoptions.image = Nothing
                        .extensions.wptoptions.size = Nothing
                        .extensions.wptoptions.size.pwidthSpecified = False
                        .extensions.wptoptions.size.pheightSpecified = False
                        .extensions.wptoptions.direction = 0
                        .extensions.wptoptions.pdirectionSpecified = False
                        .extensions.wptoptions.directionRef = Nothing
                        'Verify if first link is an image and add info
                        If Not IsNothing(.linkCollection) AndAlso .linkCollection.Count > 0 AndAlso .linkCollection(0).href <> "" Then
                            Dim fil As IO.FileInfo = Nothing
                            Try
                                ' An href that cannot be used as a file path can make the FileInfo
                                ' constructor throw. The catch leaves fil as Nothing, and the
                                ' photo step is then skipped.
                                fil = New IO.FileInfo(.linkCollection(0).href)
                            Catch ex As Exception
                                'fil remains Nothing
                            End Try
                            ' The extension is lowercased before the lookup, so ".JPG" and ".jpg"
                            ' are treated the same. A missing file also skips the preview.
                            If Not IsNothing(fil) AndAlso fil.Exists AndAlso cPhotoExts.Contains(fil.Extension.ToLower) Then
                                Dim image As New ImgFreeimage.ImgFreeimage(.linkCollection(0).href)
                                If Not IsNothing(image) Then
                                    Dim meta As ImgFreeimage.FunctionsFreeimage.SpecificMetadata = image.GetSpecificMetadata
                                    ' Width and height are read before Rescale, so the size stored
                                    ' is that of the full photo, not of the preview.
                                    .extensions.wptoptions.size.width = image.GetSize.Width
                                    .extensions.wptoptions.size.height = image.GetSize.Height
                                    ' Decimal.MinValue and an empty directionRef mean the photo
                                    ' metadata has no direction. In that case the zero and Nothing
                                    ' written above stay.
                                    If meta.direction <> Decimal.MinValue Then .extensions.wptoptions.direction = meta.direction
                                    If meta.directionRef <> "" Then .extensions.wptoptions.directionRef = meta.directionRef
                                    Dim zoomfactor As Double
                                    ' The factor is based on the longer side, so that side becomes
                                    ' previewWidth. VB's / operator always gives a Double, so
                                    ' there is no integer truncation. For a 4000 x 3000 photo and
                                    ' a previewWidth of 200, the factor is 0.05 and Rescale
                                    ' receives 5.
                                    If image.GetSize.Width >= image.GetSize.Height Then
                                        zoomfactor = App.gPreferences.photo.previewWidth / image.GetSize.Width
                                    Else
                                        zoomfactor = App.gPreferences.photo.previewWidth / image.GetSize.Height
                                    End If
                                    image.Rescale(zoomfactor * 100, ImgFreeimage.FunctionsFreeimage.ImageFilter.Bilinear)
                                    ' GetSize is read again after Rescale, so the rectangle covers
                                    ' the rescaled image rather than the original one.
                                    Dim scaledbitmap As Bitmap = image.GetBitmap(New Rectangle(0, 0, image.GetSize.Width, image.GetSize.Height))
                                    Using myStream As New IO.MemoryStream()
                                        scaledbitmap.Save(myStream, Imaging.ImageFormat.Jpeg)
                                        ' The preview is saved as JPEG bytes and stored as Base64
                                        ' text, so it can be held in the GPX extensions as a
                                        ' string.
                                        .extensions.wptoptions.image = Convert.ToBase64String(myStream.ToArray())
                                    End Using
                                    ' Releases the image once the preview has been encoded.
                                    image.Dispose()
                                End If
                            End If
                        End If
                    End With
                Case AnnotationType.routewaypoint
                    ' For a route point, index1 selects the route in rteCollection and index2
                    ' selects the point within it. The rest of this branch repeats the waypoint
                    ' rules above.
                    With App.gGpxs.gpxFileCollection(mAnnotationsCurrent(mIndAnnCur).indexF).gpxs.rteCollection(mAnnotationsCurrent(mIndAnnCur).index1).rteptCollection(mAnnotationsCurrent(mIndAnnCur).index2)
                        If frmAttribWaypoint.txtName.Text = "" Then
                            .name = Nothing
                        Else
                            .name = frmAttribWaypoint.txtName.Text
                        End If
                        If frmAttribWaypoint.txtCmt.Text = "" Then
                            .cmt = Nothing
                        Else
                            .cmt = frmAttribWaypoint.txtCmt.Text
                        End If
                        If frmAttribWaypoint.txtDesc.Text = "" Then
                            .desc = Nothing
                        Else
                            .desc = frmAttribWaypoint.txtDesc.Text
                        End If
                        If frmAttribWaypoint.txtSrc.Text = "" Then
                            .src = Nothing
                        Else
                            .src = frmAttribWaypoint.txtSrc.Text
                        End If
                        ' Unlike the waypoint branch, this one does not reset or compute image,
                        ' size or direction. Those fields on a route point keep whatever values
                        ' they had before.
                        .linkCollection = DecodeGpxLinks(frmAttribWaypoint.txtHref.Text)
                        If frmAttribWaypoint.txtSym.Text = "" Then
                            .sym = Nothing
                        Else
                            .sym = frmAttribWaypoint.txtSym.Text
                        End If
                        If frmAttribWaypoint.txtType.Text = "" Then
                            .type = Nothing
                        Else
                            .type = frmAttribWaypoint.txtType.Text
                        End If
                        .lon = CDec(frmAttribWaypoint.cntCoordinateWpt.LongitudeDeg)
                        .lat = CDec(frmAttribWaypoint.cntCoordinateWpt.LatitudeDeg)
                        If frmAttribWaypoint.txtEle.Text = "" Then
                            .ele = 0
                            .peleSpecified = False
                        Else
                            .ele = CDec(frmAttribWaypoint.txtEle.Text) * CDec(gElevationScale)
                        End If
                        If frmAttribWaypoint.txtDateTime.Text = "" Then
                            .time = Nothing
                            .ptimeSpecified = False
                        Else
                            ' The same local-to-UTC conversion as for waypoints applies here.
                            .time = CDate(frmAttribWaypoint.txtDateTime.Text).ToUniversalTime
                        End If
                        If frmAttribWaypoint.chkShapeVis.CheckState = CheckState.Indeterminate Then
                            .extensions.wptoptions.shapevis = False
                            .extensions.wptoptions.pshapevisSpecified = False
                        Else
                            .extensions.wptoptions.shapevis = frmAttribWaypoint.chkShapeVis.Checked
                        End If
                        If frmAttribWaypoint.chkLabelVis.CheckState = CheckState.Indeterminate Then
                            .extensions.wptoptions.labelvis = False
                            .extensions.wptoptions.plabelvisSpecified = False
                        Else
                            .extensions.wptoptions.labelvis = frmAttribWaypoint.chkLabelVis.Checked
                        End If
                        If frmAttribWaypoint.chkProxCircleVis.CheckState = CheckState.Indeterminate Then
                            .extensions.wptoptions.proxcirclevis = False
                            .extensions.wptoptions.pproxcirclevisSpecified = False
                        Else
                            .extensions.wptoptions.proxcirclevis = frmAttribWaypoint.chkProxCircleVis.Checked
                        End If
                        If IsNothing(frmAttribWaypoint.ToolTip1.GetToolTip(frmAttribWaypoint.picPosBitmap)) Then
                            .extensions.wptoptions.posBitmap = Nothing
                        Else
                            .extensions.wptoptions.posBitmap = frmAttribWaypoint.ToolTip1.GetToolTip(frmAttribWaypoint.picPosBitmap)
                        End If
                        ' A Tag left as Nothing converts to False with CBool, so a font label that
                        ' was never set clears the text style.
                        If Not CBool(frmAttribWaypoint.lblFont.Tag) Then
                            .extensions.text = Nothing
                        Else
                            .extensions.text.font = Cartography.Functions.FontToGpxStyle(frmAttribWaypoint.lblFont.Font)
                            .extensions.text.color = Cartography.Functions.ColorToRgb(frmAttribWaypoint.lblFont.ForeColor)
                        End If
                        If Not CBool(frmAttribWaypoint.lblProxCircleColor.Tag) Then
                            .extensions.wptoptions.proxCircle.fill.color = Nothing
                        Else
                            .extensions.wptoptions.proxCircle.fill.color = Cartography.Functions.ColorToRgb(frmAttribWaypoint.lblProxCircleColor.BackColor)
                        End If
                        If frmAttribWaypoint.numProxCircleFillOpacity.Text = "" Then
                            .extensions.wptoptions.proxCircle.fill.opacity = 0
                            .extensions.wptoptions.proxCircle.fill.popacitySpecified = False
                        Else
                            .extensions.wptoptions.proxCircle.fill.opacity = CDec(frmAttribWaypoint.numProxCircleFillOpacity.Text)
                        End If
                        If frmAttribWaypoint.numProxCircleWidthMeters.Text = "" Then
                            .extensions.wptoptions.proxCircle.widthMeters = 0
                            .extensions.wptoptions.proxCircle.pwidthMetersSpecified = False
                        Else
                            ' The same gShortDistanceScale scaling applies here as for standalone
                            ' waypoints.
                            .extensions.wptoptions.proxCircle.widthMeters = CDec(frmAttribWaypoint.numProxCircleWidthMeters.Text) * CDec(gShortDistanceScale)
                        End If
                        If frmAttribWaypoint.numShiftX.Value = 0 Then
                            .extensions.wptoptions.textShiftX = 0
                            .extensions.wptoptions.ptextShiftXSpecified = False
                        Else
                            .extensions.wptoptions.textShiftX = Convert.ToInt32(frmAttribWaypoint.numShiftX.Value)
                        End If
                        If frmAttribWaypoint.numShiftY.Value = 0 Then
                            .extensions.wptoptions.textShiftY = 0
                            .extensions.wptoptions.ptextShiftYSpecified = False
                        Else
                            .extensions.wptoptions.textShiftY = Convert.ToInt32(frmAttribWaypoint.numShiftY.Value)
                        End If
                        If frmAttribWaypoint.numRotation.Value = 0 Then
                            .extensions.wptoptions.textRotation = 0
                            .extensions.wptoptions.ptextRotationSpecified = False
                        Else
                            .extensions.wptoptions.textRotation = frmAttribWaypoint.numRotation.Value
                        End If
                    End With
            End Select
            ' These steps run after either branch and apply to the file that holds the edited
            ' point.
            With App.gGpxs.gpxFileCollection(mAnnotationsCurrent(mIndAnnCur).indexF)
                ' The bounds are computed again because the edit may have moved the point outside
                ' the file's previous extent.
                Cartography.FunctionsGpx.SetGpxBounds(.gpxs)
                App.gGpxs.gpxFileCollection(mAnnotationsCurrent(mIndAnnCur).indexF).flModGpx = True 'set file as modified
                ' The undo memo is taken only after the point and bounds are updated, so it
                ' follows the completed edit.
                UndoRedoMemoAction()
                frmMdi.StatusBarGpx()
                Return True
            End With
        Catch ex As Exception
            ' Any error during checking or writing is reported as fatal, and the End statement
            ' that follows stops the whole application.
            App.FatalError(New WinForm.ErrorMessage(ex))
            End
        End Try
    End Function
#End Region

#Region "frmAttribRoute Events"
    ''' <summary>
    ''' Places the dialog so that one of its corners lands on mCurrentCursor. The dialog goes to the
    ''' left of the cursor when there is room for its width, and above the cursor when there is room
    ''' for its height. Exactly one corner picture is shown, the one named after the corner that
    ''' touches the cursor.
    ''' </summary>
    Private Sub frmAttribRoute_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles frmAttribRoute.Load
        Try
            'Check location of current cursor to place frmAttrib right from there
            If mCurrentCursor.X > Me.frmAttribRoute.Width Then
                'Lower
                If mCurrentCursor.Y > Me.frmAttribRoute.Height Then
                    Me.frmAttribRoute.picImageTopLeft.Visible = False
                    Me.frmAttribRoute.picImageTopRight.Visible = False
                    Me.frmAttribRoute.picImageBottomLeft.Visible = False
                    Me.frmAttribRoute.picImageBottomRight.Visible = True
                    ' Enough room on both axes, so the dialog's bottom-right corner sits on the
                    ' cursor.
                    Me.frmAttribRoute.Location = New Point(mCurrentCursor.X - Me.frmAttribRoute.Width, mCurrentCursor.Y - Me.frmAttribRoute.Height)
                Else
                    Me.frmAttribRoute.picImageTopLeft.Visible = False
                    Me.frmAttribRoute.picImageTopRight.Visible = True
                    Me.frmAttribRoute.picImageBottomLeft.Visible = False
                    Me.frmAttribRoute.picImageBottomRight.Visible = False
                    ' For a cursor at (500,100) and a 300 x 250 dialog, X is greater than 300 but
                    ' Y is not greater than 250. The dialog is placed at (200,100), with its
                    ' top-right corner on the cursor.
                    Me.frmAttribRoute.Location = New Point(mCurrentCursor.X - Me.frmAttribRoute.Width, mCurrentCursor.Y)
                End If
            Else
                'Lower
                If mCurrentCursor.Y > Me.frmAttribRoute.Height Then
                    Me.frmAttribRoute.picImageTopLeft.Visible = False
                    Me.frmAttribRoute.picImageTopRight.Visible = False
                    Me.frmAttribRoute.picImageBottomLeft.Visible = True
                    Me.frmAttribRoute.picImageBottomRight.Visible = False
                    ' Not enough horizontal room, so the dialog opens to the right of the cursor,
                    ' with its bottom-left corner on it.
                    Me.frmAttribRoute.Location = New Point(mCurrentCursor.X, mCurrentCursor.Y - Me.frmAttribRoute.Height)
                Else
                    Me.frmAttribRoute.picImageTopLeft.Visible = True
                    Me.frmAttribRoute.picImageTopRight.Visible = False
                    Me.frmAttribRoute.picImageBottomLeft.Visible = False
                    Me.frmAttribRoute.picImageBottomRight.Visible = False
                    ' No room to the left or above, so the dialog's top-left corner is placed
                    ' exactly at the cursor.
                    Me.frmAttribRoute.Location = New Point(mCurrentCursor.X, mCurrentCursor.Y)
                End If
            End If
        Catch ex As Exception
            ' As in AcceptWaypoint, an error here is fatal and the End statement that follows
            ' stops the application.
            App.FatalError(New WinForm.ErrorMessage(ex))
            End
        End Try

    End Sub
#End Region

End Class
