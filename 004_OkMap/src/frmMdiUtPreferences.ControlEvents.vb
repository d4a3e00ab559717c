' Handles control events on the preferences form. These events cover validation when the user
' switches tabs, linked checkboxes, enabling inputs for each tracklog and NMEA mode, and previews
' of symbol bitmaps when a path box loses focus. Tab validation needs Deselecting to store the
' page being left in mTabPrecedente before Selecting passes that page to ControlliOK. The flags
' mValidazioneCompletaInCorso and mFlagOnLoad are shared with the rest of the class and stop some
' of these handlers from acting. Every handler sends an unexpected exception to App.FatalError and
' then stops the process with End.
Imports System.IO
Imports System.Windows.Forms.DataGridViewCellStyle
Imports WinForm
Imports WinForm.Cartography.Drawing

Partial Friend Class frmMdiUtPreferences
    Inherits WeifenLuo.WinFormsUI.Docking.DockContent

#Region " Event della Form "

    ''' <summary>
    ''' Deselecting fires before Selecting, so the page being left is saved here for the Selecting
    ''' handler to check.
    ''' </summary>
    Private Sub TabControl1_Deselecting(ByVal sender As Object, ByVal e As System.Windows.Forms.TabControlCancelEventArgs) Handles TabControl1.Deselecting
        mTabPrecedente = e.TabPage
    End Sub
    ''' <summary>
    ''' Stops the tab switch when the page being left fails ControlliOK, which is called with False
    ''' as its second argument.
    ''' </summary>
    Private Sub TabControl1_Selecting(ByVal sender As Object, ByVal e As System.Windows.Forms.TabControlCancelEventArgs) Handles TabControl1.Selecting
        Try
            ' While a full validation is running, the tab changes it causes pass through without a
            ' second per-page check.
            If mValidazioneCompletaInCorso Then Return
            ' Nothing means no Deselecting has been recorded yet, so there is no page to check.
            If mTabPrecedente Is Nothing Then Return
            ' Setting e.Cancel keeps the user on the page that failed, so it can be corrected
            ' before moving on.
            If Not ControlliOK(mTabPrecedente, False) Then e.Cancel = True
        Catch ex As Exception
            ' Any error here is treated as fatal: it is reported, and End then stops the
            ' application at once, skipping the normal form closing.
            App.FatalError(New ErrorMessage(ex))
            End
        End Try
    End Sub
    ''' <summary>
    ''' Shows the gps tab page only while the proprietary-protocol option is checked.
    ''' </summary>
    Private Sub chkGPSWithProprietaryProtocol_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkGPSWithProprietaryProtocol.CheckedChanged
        Try
            ' While mFlagOnLoad is set, changes to the checkbox leave the tab pages alone, so
            ' setting its first state does not insert or remove the page.
            If mFlagOnLoad Then Return
            If chkGPSWithProprietaryProtocol.Checked Then
                ' Inserting at the index of nmea puts gps just before it; if nmea were not in the
                ' collection, IndexOf would give -1, Insert would throw, and the fatal handler
                ' would run.
                TabControl1.TabPages.Insert(TabControl1.TabPages.IndexOf(nmea), gps)
            Else
                TabControl1.TabPages.Remove(gps)
            End If
        Catch ex As Exception
            App.FatalError(New ErrorMessage(ex))
            End
        End Try
    End Sub
    ''' <summary>
    ''' Refraction can be on only while curvature is on; this handler and the next one keep that
    ''' rule from both sides.
    ''' </summary>
    Private Sub chkConsiderCurvature_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkConsiderCurvature.CheckedChanged
        Try
            ' Clearing refraction raises its handler, which does nothing when it is unchecked, so
            ' the pair never loops.
            If chkConsiderCurvature.Checked = False Then chkConsiderRefraction.Checked = False
        Catch ex As Exception
            App.FatalError(New ErrorMessage(ex))
            End
        End Try
    End Sub
    ''' <summary>
    ''' Turning on refraction forces curvature on; the curvature handler then sees Checked = True
    ''' and changes nothing.
    ''' </summary>
    Private Sub chkConsiderRefraction_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkConsiderRefraction.CheckedChanged
        Try
            If chkConsiderRefraction.Checked Then chkConsiderCurvature.Checked = True
        Catch ex As Exception
            App.FatalError(New ErrorMessage(ex))
            End
        End Try
    End Sub
    ''' <summary>
    ''' Auto mode: only the frequency combo stays usable, and the time and distance inputs are
    ''' disabled along with their labels.
    ''' </summary>
    Private Sub optTracklogAuto_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles optTracklogAuto.CheckedChanged
        Try
            cboTracklogFreq.Enabled = True
            numTracklogTime.Enabled = False
            lblTracklogTime.Enabled = False
            numTracklogDistance.Enabled = False
            lblTracklogDistanceUM.Enabled = False
        Catch ex As Exception
            App.FatalError(New ErrorMessage(ex))
            End
        End Try
    End Sub
    ''' <summary>
    ''' Time mode: only the time interval input and its label are enabled.
    ''' </summary>
    Private Sub optTracklogTime_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles optTracklogTime.CheckedChanged
        Try
            cboTracklogFreq.Enabled = False
            numTracklogTime.Enabled = True
            lblTracklogTime.Enabled = True
            numTracklogDistance.Enabled = False
            lblTracklogDistanceUM.Enabled = False
        Catch ex As Exception
            App.FatalError(New ErrorMessage(ex))
            End
        End Try
    End Sub
    ''' <summary>
    ''' Distance mode: only the distance input and its unit label are enabled.
    ''' </summary>
    Private Sub optTracklogDistance_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles optTracklogDistance.CheckedChanged
        Try
            cboTracklogFreq.Enabled = False
            numTracklogTime.Enabled = False
            lblTracklogTime.Enabled = False
            numTracklogDistance.Enabled = True
            lblTracklogDistanceUM.Enabled = True
        Catch ex As Exception
            App.FatalError(New ErrorMessage(ex))
            End
        End Try
    End Sub
    ''' <summary>
    ''' Both panels are set from the current state of both buttons, not from the sender, so the
    ''' panels match the selection whichever event fires.
    ''' </summary>
    Private Sub optNmeaNmea_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles optNmeaNmea.CheckedChanged
        Try
            pnlNmeaNmea.Enabled = optNmeaNmea.Checked
            pnlNmeaGarminPvt.Enabled = optNmeaGarminPvt.Checked
        Catch ex As Exception
            App.FatalError(New ErrorMessage(ex))
            End
        End Try
    End Sub
    ''' <summary>
    ''' Same logic as optNmeaNmea_CheckedChanged, so checking either button updates both panels.
    ''' </summary>
    Private Sub optNmeaGarminPvt_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles optNmeaGarminPvt.CheckedChanged
        Try
            pnlNmeaNmea.Enabled = optNmeaNmea.Checked
            pnlNmeaGarminPvt.Enabled = optNmeaGarminPvt.Checked
        Catch ex As Exception
            App.FatalError(New ErrorMessage(ex))
            End
        End Try
    End Sub
    ''' <summary>
    ''' Refreshes the north symbol preview from the typed path, using the scale percentage that
    ''' applies at that moment.
    ''' </summary>
    Private Sub txtNorthBitmap_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtNorthBitmap.Leave
        Try
            ' An empty path clears the preview and does not try to load anything.
            If txtNorthBitmap.Text = "" Then
                picNorthBitmap.Image = Nothing
                Exit Sub
            End If
            Dim fi As FileInfo
            ' The FileInfo constructor throws on a malformed path; catching that here clears the
            ' preview instead of reaching the fatal handler.
            Try
                fi = New FileInfo(txtNorthBitmap.Text)
            Catch ex As Exception
                picNorthBitmap.Image = Nothing
                Exit Sub
            End Try
            ' A path that is well formed but missing also just clears the preview.
            If fi.Exists = False Then
                picNorthBitmap.Image = Nothing
                Exit Sub
            End If
            ' Starts as Nothing so that Finally disposes only a bitmap that was actually loaded.
            Dim objBitmapOriginal As Bitmap = Nothing
            Try
                ' Any load, transparency or scaling error, such as a file that is not an image,
                ' clears the preview and does not end the application.
                objBitmapOriginal = New Bitmap(txtNorthBitmap.Text)
                objBitmapOriginal.MakeTransparent()
                ' The decimal value of numObjScalePercent is converted to Single before it is
                ' passed to ScaleBitmap.
                picNorthBitmap.Image = ScaleBitmap(objBitmapOriginal, Convert.ToSingle(numObjScalePercent.Value))
            Catch ex As Exception
                picNorthBitmap.Image = Nothing
            Finally
                ' Disposing the loaded bitmap releases the lock GDI+ keeps on a file opened
                ' through the Bitmap path constructor; this runs whether or not scaling worked.
                If objBitmapOriginal IsNot Nothing Then objBitmapOriginal.Dispose()
            End Try
        Catch ex As Exception
            App.FatalError(New ErrorMessage(ex))
            End
        End Try
    End Sub
    ''' <summary>
    ''' Same checks and loading as the north symbol, here for the waypoint position symbol preview.
    ''' </summary>
    Private Sub txtWaypointPosBitmap_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtWaypointPosBitmap.Leave
        Try
            If txtWaypointPosBitmap.Text = "" Then
                picWaypointPosBitmap.Image = Nothing
                Exit Sub
            End If
            Dim fi As FileInfo
            Try
                ' Malformed path text is caught here and only clears picWaypointPosBitmap.
                fi = New FileInfo(txtWaypointPosBitmap.Text)
            Catch ex As Exception
                picWaypointPosBitmap.Image = Nothing
                Exit Sub
            End Try
            If fi.Exists = False Then
                picWaypointPosBitmap.Image = Nothing
                Exit Sub
            End If
            Dim objBitmapOriginal As Bitmap = Nothing
            Try
                objBitmapOriginal = New Bitmap(txtWaypointPosBitmap.Text)
                objBitmapOriginal.MakeTransparent()
                picWaypointPosBitmap.Image = ScaleBitmap(objBitmapOriginal, Convert.ToSingle(numObjScalePercent.Value))
            Catch ex As Exception
                picWaypointPosBitmap.Image = Nothing
            Finally
                ' The bitmap loaded from disk is always disposed; only the result of ScaleBitmap
                ' is left on the picture box.
                If objBitmapOriginal IsNot Nothing Then objBitmapOriginal.Dispose()
            End Try
        Catch ex As Exception
            App.FatalError(New ErrorMessage(ex))
            End
        End Try
    End Sub
    ''' <summary>
    ''' Previews the route waypoint symbol; an empty, malformed or missing path, or a file that
    ''' cannot be loaded, leaves picRouteWaypointPosBitmap empty.
    ''' </summary>
    Private Sub txtRouteWaypointPosBitmap_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtRouteWaypointPosBitmap.Leave
        Try
            If txtRouteWaypointPosBitmap.Text = "" Then
                picRouteWaypointPosBitmap.Image = Nothing
                Exit Sub
            End If
            Dim fi As FileInfo
            Try
                fi = New FileInfo(txtRouteWaypointPosBitmap.Text)
            Catch ex As Exception
                picRouteWaypointPosBitmap.Image = Nothing
                Exit Sub
            End Try
            If fi.Exists = False Then
                picRouteWaypointPosBitmap.Image = Nothing
                Exit Sub
            End If
            Dim objBitmapOriginal As Bitmap = Nothing
            Try
                objBitmapOriginal = New Bitmap(txtRouteWaypointPosBitmap.Text)
                objBitmapOriginal.MakeTransparent()
                ' Scaling uses the shared numObjScalePercent value, so all symbol previews use the
                ' same percentage.
                picRouteWaypointPosBitmap.Image = ScaleBitmap(objBitmapOriginal, Convert.ToSingle(numObjScalePercent.Value))
            Catch ex As Exception
                picRouteWaypointPosBitmap.Image = Nothing
            Finally
                If objBitmapOriginal IsNot Nothing Then objBitmapOriginal.Dispose()
            End Try
        Catch ex As Exception
            App.FatalError(New ErrorMessage(ex))
            End
        End Try
    End Sub
    ''' <summary>
    ''' Previews the track end symbol with the same four fallbacks to an empty picture box.
    ''' </summary>
    Private Sub txtTrackEndPosBitmap_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtTrackEndPosBitmap.Leave
        Try
            If txtTrackEndPosBitmap.Text = "" Then
                picTrackEndPosBitmap.Image = Nothing
                Exit Sub
            End If
            Dim fi As FileInfo
            Try
                fi = New FileInfo(txtTrackEndPosBitmap.Text)
            Catch ex As Exception
                picTrackEndPosBitmap.Image = Nothing
                Exit Sub
            End Try
            If fi.Exists = False Then
                picTrackEndPosBitmap.Image = Nothing
                Exit Sub
            End If
            Dim objBitmapOriginal As Bitmap = Nothing
            Try
                objBitmapOriginal = New Bitmap(txtTrackEndPosBitmap.Text)
                ' MakeTransparent is applied to the loaded bitmap before scaling, so the
                ' transparency is carried into the preview.
                objBitmapOriginal.MakeTransparent()
                picTrackEndPosBitmap.Image = ScaleBitmap(objBitmapOriginal, Convert.ToSingle(numObjScalePercent.Value))
            Catch ex As Exception
                picTrackEndPosBitmap.Image = Nothing
            Finally
                If objBitmapOriginal IsNot Nothing Then objBitmapOriginal.Dispose()
            End Try
        Catch ex As Exception
            App.FatalError(New ErrorMessage(ex))
            End
        End Try
    End Sub
    ''' <summary>
    ''' Previews the photo position symbol in picPhotoPosBitmap.
    ''' </summary>
    Private Sub txtPhotoPosBitmap_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtPhotoPosBitmap.Leave
        Try
            If txtPhotoPosBitmap.Text = "" Then
                picPhotoPosBitmap.Image = Nothing
                Exit Sub
            End If
            Dim fi As FileInfo
            Try
                fi = New FileInfo(txtPhotoPosBitmap.Text)
            Catch ex As Exception
                picPhotoPosBitmap.Image = Nothing
                Exit Sub
            End Try
            ' Only file existence is checked here; whether the content is a readable image shows
            ' up only when the Bitmap is built below.
            If fi.Exists = False Then
                picPhotoPosBitmap.Image = Nothing
                Exit Sub
            End If
            Dim objBitmapOriginal As Bitmap = Nothing
            Try
                objBitmapOriginal = New Bitmap(txtPhotoPosBitmap.Text)
                objBitmapOriginal.MakeTransparent()
                picPhotoPosBitmap.Image = ScaleBitmap(objBitmapOriginal, Convert.ToSingle(numObjScalePercent.Value))
            Catch ex As Exception
                picPhotoPosBitmap.Image = Nothing
            Finally
                If objBitmapOriginal IsNot Nothing Then objBitmapOriginal.Dispose()
            End Try
        Catch ex As Exception
            App.FatalError(New ErrorMessage(ex))
            End
        End Try
    End Sub
    ''' <summary>
    ''' Previews the map icon position symbol in picMapIconPosBitmap.
    ''' </summary>
    Private Sub txtMapIconPosBitmap_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtMapIconPosBitmap.Leave
        Try
            If txtMapIconPosBitmap.Text = "" Then
                picMapIconPosBitmap.Image = Nothing
                Exit Sub
            End If
            Dim fi As FileInfo
            Try
                fi = New FileInfo(txtMapIconPosBitmap.Text)
            Catch ex As Exception
                picMapIconPosBitmap.Image = Nothing
                Exit Sub
            End Try
            If fi.Exists = False Then
                picMapIconPosBitmap.Image = Nothing
                Exit Sub
            End If
            Dim objBitmapOriginal As Bitmap = Nothing
            Try
                objBitmapOriginal = New Bitmap(txtMapIconPosBitmap.Text)
                objBitmapOriginal.MakeTransparent()
                picMapIconPosBitmap.Image = ScaleBitmap(objBitmapOriginal, Convert.ToSingle(numObjScalePercent.Value))
            Catch ex As Exception
                ' A bad image file ends here with an empty preview; the outer handler catches only
                ' errors outside this inner Try.
                picMapIconPosBitmap.Image = Nothing
            Finally
                If objBitmapOriginal IsNot Nothing Then objBitmapOriginal.Dispose()
            End Try
        Catch ex As Exception
            App.FatalError(New ErrorMessage(ex))
            End
        End Try
    End Sub
    ''' <summary>
    ''' Previews the georeference position symbol in picGeoRefPosBitmap.
    ''' </summary>
    Private Sub txtGeoRefPosBitmap_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtGeoRefPosBitmap.Leave
        Try
            If txtGeoRefPosBitmap.Text = "" Then
                picGeoRefPosBitmap.Image = Nothing
                Exit Sub
            End If
            Dim fi As FileInfo
            Try
                fi = New FileInfo(txtGeoRefPosBitmap.Text)
            Catch ex As Exception
                picGeoRefPosBitmap.Image = Nothing
                Exit Sub
            End Try
            If fi.Exists = False Then
                picGeoRefPosBitmap.Image = Nothing
                Exit Sub
            End If
            Dim objBitmapOriginal As Bitmap = Nothing
            Try
                objBitmapOriginal = New Bitmap(txtGeoRefPosBitmap.Text)
                objBitmapOriginal.MakeTransparent()
                ' The scaled result goes straight onto the picture box; the original is disposed
                ' in Finally.
                picGeoRefPosBitmap.Image = ScaleBitmap(objBitmapOriginal, Convert.ToSingle(numObjScalePercent.Value))
            Catch ex As Exception
                picGeoRefPosBitmap.Image = Nothing
            Finally
                If objBitmapOriginal IsNot Nothing Then objBitmapOriginal.Dispose()
            End Try
        Catch ex As Exception
            App.FatalError(New ErrorMessage(ex))
            End
        End Try
    End Sub
    ''' <summary>
    ''' Previews the georeference warning symbol, which has its own text box and picture box
    ''' separate from the normal georeference symbol.
    ''' </summary>
    Private Sub txtGeoRefPosBitmapWarn_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtGeoRefPosBitmapWarn.Leave
        Try
            If txtGeoRefPosBitmapWarn.Text = "" Then
                picGeoRefPosBitmapWarn.Image = Nothing
                Exit Sub
            End If
            Dim fi As FileInfo
            Try
                fi = New FileInfo(txtGeoRefPosBitmapWarn.Text)
            Catch ex As Exception
                picGeoRefPosBitmapWarn.Image = Nothing
                Exit Sub
            End Try
            ' A missing file clears picGeoRefPosBitmapWarn only; the normal georeference preview
            ' is not changed.
            If fi.Exists = False Then
                picGeoRefPosBitmapWarn.Image = Nothing
                Exit Sub
            End If
            Dim objBitmapOriginal As Bitmap = Nothing
            Try
                objBitmapOriginal = New Bitmap(txtGeoRefPosBitmapWarn.Text)
                objBitmapOriginal.MakeTransparent()
                picGeoRefPosBitmapWarn.Image = ScaleBitmap(objBitmapOriginal, Convert.ToSingle(numObjScalePercent.Value))
            Catch ex As Exception
                picGeoRefPosBitmapWarn.Image = Nothing
            Finally
                If objBitmapOriginal IsNot Nothing Then objBitmapOriginal.Dispose()
            End Try
        Catch ex As Exception
            App.FatalError(New ErrorMessage(ex))
            End
        End Try
    End Sub
    ''' <summary>
    ''' Previews the routing start symbol in picRoutingStartPosBitmap.
    ''' </summary>
    Private Sub txtRoutingStartPosBitmap_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtRoutingStartPosBitmap.Leave
        Try
            If txtRoutingStartPosBitmap.Text = "" Then
                picRoutingStartPosBitmap.Image = Nothing
                Exit Sub
            End If
            Dim fi As FileInfo
            Try
                fi = New FileInfo(txtRoutingStartPosBitmap.Text)
            Catch ex As Exception
                picRoutingStartPosBitmap.Image = Nothing
                Exit Sub
            End Try
            If fi.Exists = False Then
                picRoutingStartPosBitmap.Image = Nothing
                Exit Sub
            End If
            Dim objBitmapOriginal As Bitmap = Nothing
            Try
                objBitmapOriginal = New Bitmap(txtRoutingStartPosBitmap.Text)
                objBitmapOriginal.MakeTransparent()
                picRoutingStartPosBitmap.Image = ScaleBitmap(objBitmapOriginal, Convert.ToSingle(numObjScalePercent.Value))
            Catch ex As Exception
                picRoutingStartPosBitmap.Image = Nothing
            Finally
                ' The dispose in Finally also runs when ScaleBitmap throws, so a failed preview
                ' does not keep the source file locked.
                If objBitmapOriginal IsNot Nothing Then objBitmapOriginal.Dispose()
            End Try
        Catch ex As Exception
            App.FatalError(New ErrorMessage(ex))
            End
        End Try
    End Sub
    ''' <summary>
    ''' Previews the routing intermediate symbol; it follows the same steps as the other symbol
    ''' previews: empty check, path parse, existence check, load, transparency, scale, dispose.
    ''' </summary>
    Private Sub txtRoutingInterPosBitmap_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtRoutingInterPosBitmap.Leave
        Try
            If txtRoutingInterPosBitmap.Text = "" Then
                picRoutingInterPosBitmap.Image = Nothing
                Exit Sub
            End If
            Dim fi As FileInfo
            Try
                fi = New FileInfo(txtRoutingInterPosBitmap.Text)
            Catch ex As Exception
                picRoutingInterPosBitmap.Image = Nothing
                Exit Sub
            End Try
            If fi.Exists = False Then
                picRoutingInterPosBitmap.Image = Nothing
                Exit Sub
            End If
            Dim objBitmapOriginal As Bitmap = Nothing
            Try
                objBitmapOriginal = New Bitmap(txtRoutingInterPosBitmap.Text)
                objBitmapOriginal.MakeTransparent()
                ' The preview reflects the percentage in numObjScalePercent at the moment the text
                ' box loses focus.
                picRoutingInterPosBitmap.Image = ScaleBitmap(objBitmapOriginal, Convert.ToSingle(numObjScalePercent.Value))
            Catch ex As Exception
                picRoutingInterPosBitmap.Image = Nothing
            Finally
                If objBitmapOriginal IsNot Nothing Then objBitmapOriginal.Dispose()
            End Try
        Catch ex As Exception
            App.FatalError(New ErrorMessage(ex))
            End
        End Try
    End Sub

#End Region

End Class
