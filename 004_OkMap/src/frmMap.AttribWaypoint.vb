' These handlers serve the waypoint attributes dialog held in frmAttribWaypoint. Picker buttons
' (position image, font, symbol, proximity-circle colour) write their choice into the dialog's
' controls, and reset buttons clear them, with ShowAttribLabels marking a label as set or unset.
' Leaving the coordinate box finds the current annotation's waypoint and refills the elevation
' from the DEM when the position has changed. Ok and Apply both run AcceptWaypoint and then redraw
' the layers and refresh the file manager, but only Ok closes the dialog. Every handler passes an
' exception to FatalError and then ends the application with End.
Imports Cartography
Imports Cartography.Calculs
Imports Cartography.FunctionsCoord
Imports Cartography.FunctionsEle
Imports Cartography.FunctionsInvProj
Imports Cartography.FunctionsProj

Imports System.IO
Imports System.Drawing.Drawing2D
Imports astronomy

Imports WeifenLuo.WinFormsUI.Docking

Imports WinForm
Imports WinForm.Presentation
Imports Cartography.ShowMap

Imports WinForm.Controls
Imports WinForm.Controls.Map

Imports DockSample

Partial Public Class frmMap
    Inherits DockContent


#Region "Waypoint"

    Private Sub frmAttribWaypointCmdSelectPosBitmap(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Try

            With frmAttribWaypoint
                .OpenFileDialog1.Title = ""
                .OpenFileDialog1.FileName = ""
                'Initial directory
                If Not IsNothing(.ToolTip1.GetToolTip(.picPosBitmap)) AndAlso .ToolTip1.GetToolTip(.picPosBitmap) <> "" Then
                    ' The tooltip on picPosBitmap keeps the path of the image chosen last, so the
                    ' dialog opens in that image's folder; with no stored path it opens in
                    ' data\symbols under the application directory.
                    .OpenFileDialog1.InitialDirectory = App.FileDir(.ToolTip1.GetToolTip(.picPosBitmap), App.FileDir(My.Application.Info.DirectoryPath, "") & "\data\symbols\")
                Else
                    .OpenFileDialog1.InitialDirectory = App.FileDir(My.Application.Info.DirectoryPath, "") & "\data\symbols\"
                End If
                'Filter
                .OpenFileDialog1.Filter = "Supported Images (*.bmp, *.gif, *.jpg, *.png, *.tif, *.tiff, *.wmf, *.emf)|*.bmp;*.gif;*.jpg;*.png;*.tif;*.tiff;*.wmf;*.emf"
                'Default extension
                .OpenFileDialog1.DefaultExt = App.cExtBmp.Substring(1)
                'Contraintes
                .OpenFileDialog1.CheckPathExists = True
                .OpenFileDialog1.CheckFileExists = True
                .OpenFileDialog1.Multiselect = False
                .OpenFileDialog1.ValidateNames = True
                .OpenFileDialog1.AddExtension = True

                ' On Cancel, the stored path and the shown image are left as they were.
                If .OpenFileDialog1.ShowDialog = Windows.Forms.DialogResult.Cancel Then Exit Sub

                Me.Refresh()
                ' The tooltip is the only place the image path is kept; the reset handler clears
                ' it.
                .ToolTip1.SetToolTip(.picPosBitmap, .OpenFileDialog1.FileName)
                Dim bmpFile As New Bitmap(.OpenFileDialog1.FileName)
                ' MakeTransparent without an argument makes the bitmap's default transparent
                ' colour transparent before the image is shown.
                bmpFile.MakeTransparent()
                Dim imgOld As Image = .picPosBitmap.Image
                .picPosBitmap.Image = bmpFile
                ' The old image is disposed only after the new one is assigned, so the picture box
                ' never holds a disposed image.
                If imgOld IsNot Nothing Then imgOld.Dispose()
            End With

        Catch ex As Exception
            FatalError(New ErrorMessage(ex))
            End
        End Try
    End Sub

    Private Sub frmAttribWaypointCmdResetPosBitmap(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Try
            With frmAttribWaypoint
                ' Clearing the stored path also sends the next selection back to the default
                ' symbols folder.
                .ToolTip1.SetToolTip(.picPosBitmap, Nothing)
                Dim imgOld As Image = .picPosBitmap.Image
                .picPosBitmap.Image = Nothing
                If imgOld IsNot Nothing Then imgOld.Dispose()
            End With

        Catch ex As Exception
            FatalError(New ErrorMessage(ex))
            End
        End Try
    End Sub

    Private Sub frmAttribWaypointCmdSelectFont(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Try

            With frmAttribWaypoint
                .FontDialog1.ShowColor = True
                .FontDialog1.FontMustExist = True
                .FontDialog1.Color = .lblFont.ForeColor
                .FontDialog1.Font = .lblFont.Font
                If .FontDialog1.ShowDialog <> Windows.Forms.DialogResult.Cancel Then
                    ' Underline and strikeout only raise a notice; the font is still accepted
                    ' below. The cursor is reset so the message box is not shown under a busy
                    ' pointer.
                    If .FontDialog1.Font.Underline Or .FontDialog1.Font.Strikeout Then
                        Cursor = Cursors.Default
                        MessageBox.Show(My.Resources.Messages.FontNoUnderlineStrikeout, Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Information)
                    End If
                    ' Showing lblFont as set marks a font as chosen; the reset handler clears the
                    ' text and hides it.
                    .lblFont.Text = "Abc123"
                    .lblFont.ForeColor = .FontDialog1.Color
                    .lblFont.Font = .FontDialog1.Font
                    ShowAttribLabels(True, .lblFont)
                End If
            End With

        Catch ex As Exception
            FatalError(New ErrorMessage(ex))
            End
        End Try
    End Sub

    Private Sub frmAttribWaypointCmdResetFont(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Try

            frmAttribWaypoint.lblFont.Text = ""
            ShowAttribLabels(False, frmAttribWaypoint.lblFont)

        Catch ex As Exception
            FatalError(New ErrorMessage(ex))
            End
        End Try
    End Sub

    Private Sub frmAttribWaypointCmdSym(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Try

            Dim frmListSymbol As New frmListSymbol

            ' The current symbol is passed in and read back after the list closes; an empty result
            ' keeps the existing text, so closing the list without a choice changes nothing.
            frmListSymbol.mSymbolDesc = frmAttribWaypoint.txtSym.Text

            frmListSymbol.ShowDialog()

            If frmListSymbol.mSymbolDesc <> "" Then frmAttribWaypoint.txtSym.Text = frmListSymbol.mSymbolDesc
            ' ShowDialog does not dispose the form it shows, so it is disposed here.
            frmListSymbol.Dispose()

        Catch ex As Exception
            FatalError(New ErrorMessage(ex))
            End
        End Try
    End Sub


    Private Sub frmAttribWaypointCmdSelectProxCircleColor(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Try
            With frmAttribWaypoint
                .ColorDialog1.Color = .lblProxCircleColor.BackColor
                ' The dialog's custom colours are loaded from App before it opens.
                .ColorDialog1.CustomColors = App.GetCustomColors
                If .ColorDialog1.ShowDialog <> Windows.Forms.DialogResult.Cancel Then
                    .lblProxCircleColor.BackColor = .ColorDialog1.Color
                    ShowAttribLabels(True, .lblProxCircleColor)
                End If
                ' Custom colours are saved even when the dialog is cancelled, so edits to the
                ' palette persist.
                App.SaveCustomColors(.ColorDialog1.CustomColors)
            End With
        Catch ex As Exception
            FatalError(New ErrorMessage(ex))
            End
        End Try
    End Sub

    Private Sub frmAttribWaypointCmdResetProxCircleColor(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Try
            ' Only the label's set state marks whether a proximity-circle colour is set; BackColor
            ' is kept so reselecting starts from it.
            ShowAttribLabels(False, frmAttribWaypoint.lblProxCircleColor)
        Catch ex As Exception
            FatalError(New ErrorMessage(ex))
            End
        End Try
    End Sub

    ''' <summary>
    ''' Posted by the coordinate box's Leave: Mono raises Leave amid its focus change, before the control pressed takes
    ''' the mouse, and the check's message box and focus given back from there began the change again (the box's Leave
    ''' again, without end) and left the mouse taken. The focus stays where the user put it (Cancel can be reached);
    ''' there is nothing to check unless it is on another control of the dialog (not once the dialog is gone, while a
    ''' message box is up, or with the focus back in the box by Ok's own check).
    ''' </summary>
    Private Sub frmAttribWaypointCntCoordinateWptLeave(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Try
            If Not frmAttribWaypoint.ContainsFocus OrElse frmAttribWaypoint.cntCoordinateWpt.ContainsFocus Then Return
            Dim Wpt As Cartography.XsdGpx.wptType

            ' The current annotation gives the GPX file (indexF) and either a waypoint (index1 in
            ' wptCollection) or a route point (route index1, point index2 in its rteptCollection).
            Select Case mAnnotationsCurrent(mIndAnnCur).type
                Case AnnotationType.waypoint
                    Wpt = App.gGpxs.gpxFileCollection.Item(mAnnotationsCurrent(mIndAnnCur).indexF).gpxs.wptCollection.Item(mAnnotationsCurrent(mIndAnnCur).index1)
                Case AnnotationType.routewaypoint
                    Wpt = App.gGpxs.gpxFileCollection.Item(mAnnotationsCurrent(mIndAnnCur).indexF).gpxs.rteCollection.Item(mAnnotationsCurrent(mIndAnnCur).index1).rteptCollection.Item(mAnnotationsCurrent(mIndAnnCur).index2)
            End Select

            ' Invalid field contents end the check quietly; nothing is reported from here.
            If frmAttribWaypoint.cntCoordinateWpt.ValidateFields(frmAttribWaypoint.cntCoordinateWpt.TabSelected, False) = False Then Return
            ' Double.MinValue from the coordinate control marks a value it could not produce, so
            ' no elevation is looked up.
            If frmAttribWaypoint.cntCoordinateWpt.LongitudeRad = Double.MinValue Or frmAttribWaypoint.cntCoordinateWpt.LatitudeRad = Double.MinValue Then Return

            ' The elevation is recomputed only when the entered position differs from the stored
            ' lon/lat, so an elevation typed by hand survives leaving the box unchanged.
            If Wpt.lon <> CDec(frmAttribWaypoint.cntCoordinateWpt.LongitudeDeg) Or Wpt.lat <> CDec(frmAttribWaypoint.cntCoordinateWpt.LatitudeDeg) Then
                Dim Ele As Short = GetElevation(New GeoCoordRad(frmAttribWaypoint.cntCoordinateWpt.LongitudeRad, frmAttribWaypoint.cntCoordinateWpt.LatitudeRad, 0), App.gDirDem, App.gDemManager, App.gPreferences.demAv.priority, App.gPreferences.demAv.interpolation)
                ' A no-data result clears the elevation field instead of showing the marker value.
                If Ele = FunctionsEle.NoDataElevInt16 Then
                    frmAttribWaypoint.txtEle.Text = ""
                Else
                    ' The raw DEM value is divided by gElevationScale and rounded to the preferred
                    ' decimals, e.g. 1234 with a scale of 10 and one decimal gives 123.4.
                    frmAttribWaypoint.txtEle.Text = Math.Round(Ele / App.gElevationScale, App.gPreferences.elevation.decimal).ToString
                End If
            End If
        Catch ex As Exception
            FatalError(New ErrorMessage(ex))
            End
        End Try
    End Sub

    Private Sub frmAttribWaypointCmdOk(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Try
            ' A waypoint rejected by AcceptWaypoint keeps the dialog open so it can be corrected.
            If AcceptWaypoint() Then frmAttribWaypoint.Close()

        Catch ex As Exception
            FatalError(New ErrorMessage(ex))
            End
        Finally
            'Redessiner l'image dès que l'on quitte la dialog, le cas échéant afin de dessiner le nouveau symbole
            DrawLayers(picImage, False, False, False, False, True, False, False)
            ' The Finally block runs even when the waypoint is rejected or an exception occurs.
            frmMdi.RefreshFileManager()
        End Try
    End Sub

    Private Sub frmAttribWaypointCmdCancel(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Try
            ' Closing does not undo changes already stored by Apply.
            frmAttribWaypoint.Close()

        Catch ex As Exception
            FatalError(New ErrorMessage(ex))
            End
        End Try
    End Sub

    Private Sub frmAttribWaypointCmdApply(sender As Object, e As EventArgs)
        Try
            ' The result is ignored: the dialog stays open whether or not the waypoint was
            ' accepted.
            AcceptWaypoint()

        Catch ex As Exception
            FatalError(New ErrorMessage(ex))
            End
        Finally
            'Redessiner l'image dès que l'on quitte la dialog, le cas échéant afin de dessiner le nouveau symbole
            DrawLayers(picImage, False, False, False, False, True, False, False)
            ' As with Ok, the redraw and refresh run whatever AcceptWaypoint returned.
            frmMdi.RefreshFileManager()
        End Try
    End Sub

#End Region

End Class
