' Adds two kinds of context-menu handlers to the map form. Each external-service handler passes a
' URL template to ExternalServices. ExternalServices turns the point under mCurrentMouse into
' latitude and longitude in degrees on the application's standard datum, puts them in place of the
' @…@ tokens and asks the shell to open the result. Each select-all handler sets the selected flag
' on every item of one layer kind, then calls DrawLayers and frmMdi.SetMenuMdi(True). Every
' handler catches any exception, reports it through App.FatalError and then ends the application
' with End.
Option Explicit On

Partial Public Class frmMap
  Inherits WeifenLuo.WinFormsUI.Docking.DockContent

#Region "Variables"

#End Region

#Region "subs"

  ''' <summary>
  ''' Each external-service handler only supplies its template and keeps no coordinate logic of its
  ''' own. A new service needs just a new template that uses the same tokens.
  ''' </summary>
  Private Sub cmnCooPeakfinder_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmnCooExtPeakfinderCom.Click
    Try
      ExternalServices("http://www.peakfinder.org/?lat=@LAT@&lng=@LON@")

    Catch ex As Exception
      ' Any unexpected exception is reported, and the End statement that follows then terminates
      ' the whole application, not just this action.
      App.FatalError(New WinForm.ErrorMessage(ex))
      End
    End Try
  End Sub

  Private Sub cmnCooExtMeteogram_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmnCooExtMeteogram.Click
    Try
      ' Only the @LAT@ and @LON@ tokens are replaced; the fixed parameters around them pass
      ' through unchanged.
      ExternalServices("https://weather.openportguide.de/cgi-bin/weather.pl/weather.png?var=meteogram&lang=en&lat=@LAT@&lon=@LON@&unit=metric&digits=4&position=deg&nx=800&ny=1250&label=OkMap")

    Catch ex As Exception
      App.FatalError(New WinForm.ErrorMessage(ex))
      End
    End Try
  End Sub

  Private Sub cmnCooExtZoomEarth_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmnCooExtZoomEarth.Click
    Try
      ' This is the only template here that uses @ZOOM@, which ExternalServices fills from
      ' cMaxContextSubItem.
      ExternalServices("https://zoom.earth/#view=@LAT@,@LON@,@ZOOM@/layers=wind,fires,crosshairs")

    Catch ex As Exception
      App.FatalError(New WinForm.ErrorMessage(ex))
      End
    End Try
  End Sub

  Private Sub cmnCooExtEarthNullSchool_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmnCooExtEarthNullSchool.Click
    Try
      ' Longitude comes before latitude in both the orthographic and loc parts of this template,
      ' so the token order must stay as written.
      ExternalServices("https://earth.nullschool.net/#current/wind/surface/level/overlay=precip_3hr/orthographic=@LON@,@LAT@,1000/loc=@LON@,@LAT@")

    Catch ex As Exception
      App.FatalError(New WinForm.ErrorMessage(ex))
      End
    End Try
  End Sub

  Private Sub cmnCooExtNoaaDeclination_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmnCooExtNoaaDeclination.Click
    Try
      ExternalServices("https://www.ngdc.noaa.gov/geomag-web/calculators/calculateDeclination?lat1=@LAT@&lon1=@LON@&key=NOAA_API_KEY&resultFormat=html")

    Catch ex As Exception
      App.FatalError(New WinForm.ErrorMessage(ex))
      End
    End Try
  End Sub

  Private Sub cmnCooExtNoaaMagneticField_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmnCooExtNoaaMagneticField.Click
    Try
      ExternalServices("https://www.ngdc.noaa.gov/geomag-web/calculators/calculateIgrfwmm?lat1=@LAT@&lon1=@LON@&model=WMM&startYear=2020&endYear=2024&key=NOAA_API_KEY&resultFormat=html")

    Catch ex As Exception
      App.FatalError(New WinForm.ErrorMessage(ex))
      End
    End Try
  End Sub

  Private Sub cmnCooExtSkyChart_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmnCooExtSkyChart.Click
    Try
      ExternalServices("https://www.heavens-above.com/skychart2.aspx?lat=@LAT@&lng=@LON@")

    Catch ex As Exception
      App.FatalError(New WinForm.ErrorMessage(ex))
      End
    End Try
  End Sub

  ''' <summary>
  ''' open services
  ''' </summary>
  Private Sub ExternalServices(ByVal url As String)
    Dim mPct As Cartography.FunctionsCoord.GeoCoordRad
    Dim mPctWgs84 As Cartography.FunctionsCoord.GeoCoordRad
    Dim mDegLON As Double
    Dim mDegLAT As Double

    Try
      ' Finally restores the default cursor, and it also runs on the early Exit Sub paths below.
      Me.Cursor = Cursors.WaitCursor

      ' Converts the mouse position to map distance with LPixToDist, once per axis. It builds a
      ' CartMeters with a zero third coordinate and inverts the map's preset projection, giving
      ' geographic radians on the map datum.
      mPct = (New Cartography.FunctionsCoord.CartMeters(LPixToDist(mCurrentMouse).X, LPixToDist(mCurrentMouse).Y, 0)).ProjectionInverse(Me.mMapDatum, Me.mMap.projectionPreset.projection)
      ' A Nothing result is treated as a point outside the map: no URL is opened and no message is
      ' shown.
      If IsNothing(mPct) = True Then Exit Sub 'exit si out of map
      ' The datum is converted before the degree conversion, so every URL carries coordinates on
      ' App.gStdDatum whatever datum the map itself uses.
      mPctWgs84 = Cartography.Functions.ConvDatum(mPct, Me.mMapDatum, App.gStdDatum)
      mDegLON = Cartography.Functions.RadToDeg(mPctWgs84.Longitude)
      mDegLAT = Cartography.Functions.RadToDeg(mPctWgs84.Latitude)

      ' Formatting with App.gAppUSCultureInfo instead of the current culture keeps the number text
      ' independent of the user's locale, so the decimal separator cannot change with regional
      ' settings and break the query string.
      url = url.Replace("@LAT@", mDegLAT.ToString(App.gAppUSCultureInfo))
      url = url.Replace("@LON@", mDegLON.ToString(App.gAppUSCultureInfo))
      url = url.Replace("@ZOOM@", cMaxContextSubItem.ToString)
      ' The four corner tokens describe a box 0.01 degrees around the point. For example, latitude
      ' 45.5 and longitude 9.2 give roughly SW 45.49/9.19 and NE 45.51/9.21. Replace leaves the
      ' URL unchanged when a token is absent, so a template may use any subset of the tokens.
      url = url.Replace("@LATSW@", (mDegLAT - 0.01).ToString(App.gAppUSCultureInfo))
      url = url.Replace("@LONSW@", (mDegLON - 0.01).ToString(App.gAppUSCultureInfo))
      url = url.Replace("@LATNE@", (mDegLAT + 0.01).ToString(App.gAppUSCultureInfo))
      url = url.Replace("@LONNE@", (mDegLON + 0.01).ToString(App.gAppUSCultureInfo))

      ' Using disposes only the Process object; the program it launches keeps running.
      Using Proc As New System.Diagnostics.Process()
        Proc.StartInfo.FileName = url
        ' UseShellExecute = True makes the shell open the URL with its registered default handler;
        ' without it Start would try to run the URL as an executable file.
        Proc.StartInfo.UseShellExecute = True
        Proc.StartInfo.CreateNoWindow = False
        Try
          ' A launch failure is the one handled error here: it shows the BrowserNotFound message
          ' and returns, instead of reaching the fatal handler below.
          Proc.Start()
        Catch ex As Exception
          MessageBox.Show(My.Resources.Messages.BrowserNotFound, Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Information)
          Exit Sub
        End Try
      End Using

    Catch ex As Exception
      App.FatalError(New WinForm.ErrorMessage(ex))
      End
    Finally
      Me.Cursor = Cursors.Default
    End Try
  End Sub

  ''' <summary>
  ''' Selection only ever sets flags to True, so running a select-all twice has the same effect as
  ''' running it once; nothing in these handlers clears a selection.
  ''' </summary>
  Private Sub cmnAllSelectWpt_Click(sender As Object, e As EventArgs) Handles cmnAllSelectWpt.Click
    Try
      Me.Cursor = Cursors.WaitCursor
      ' An empty collection makes For 0 To -1 run zero times, so having no files or no waypoints
      ' is fine. The cast requires wptCollection to be an ArrayList; otherwise it throws and the
      ' application ends through the fatal handler.
      For f = 0 To gGpxs.gpxFileCollection.Count - 1
        For i = 0 To CType(gGpxs.gpxFileCollection(f).gpxs.wptCollection, ArrayList).Count - 1
          gGpxs.gpxFileCollection(f).gpxs.wptCollection(i).extensions.wptoptions.selected = True
        Next
      Next
      ' The flags are set before redrawing so that the new selection is painted. The GPX handlers
      ' pass True in the sixth DrawLayers argument, while the other handlers use the fourth for
      ' toponyms, the fifth for photos or the third for map vector items.
      DrawLayers(Me.picImage, Nothing, Nothing, Nothing, Nothing, True, Nothing, Nothing)
      ' Called after the flags change and the redraw, always with True, in every select-all
      ' handler.
      frmMdi.SetMenuMdi(True)
    Catch ex As Exception
      App.FatalError(New WinForm.ErrorMessage(ex))
      End
    Finally
      Me.Cursor = Cursors.Default
    End Try
  End Sub

  ''' <summary>
  ''' Follows the same pattern as the waypoint handler, applied to each file's routes and their
  ''' rteoptions flag.
  ''' </summary>
  Private Sub cmnAllSelectRte_Click(sender As Object, e As EventArgs) Handles cmnAllSelectRte.Click
    Try
      Me.Cursor = Cursors.WaitCursor
      For f = 0 To gGpxs.gpxFileCollection.Count - 1
        For i = 0 To CType(gGpxs.gpxFileCollection(f).gpxs.rteCollection, ArrayList).Count - 1
          gGpxs.gpxFileCollection(f).gpxs.rteCollection(i).extensions.rteoptions.selected = True
        Next
      Next
      DrawLayers(Me.picImage, Nothing, Nothing, Nothing, Nothing, True, Nothing, Nothing)
      frmMdi.SetMenuMdi(True)
    Catch ex As Exception
      App.FatalError(New WinForm.ErrorMessage(ex))
      End
    Finally
      Me.Cursor = Cursors.Default
    End Try
  End Sub

  ''' <summary>
  ''' Follows the same pattern again for tracks, through trkoptions.
  ''' </summary>
  Private Sub cmnAllSelectTrk_Click(sender As Object, e As EventArgs) Handles cmnAllSelectTrk.Click
    Try
      Me.Cursor = Cursors.WaitCursor
      For f = 0 To gGpxs.gpxFileCollection.Count - 1
        For i = 0 To CType(gGpxs.gpxFileCollection(f).gpxs.trkCollection, ArrayList).Count - 1
          gGpxs.gpxFileCollection(f).gpxs.trkCollection(i).extensions.trkoptions.selected = True
        Next
      Next
      DrawLayers(Me.picImage, Nothing, Nothing, Nothing, Nothing, True, Nothing, Nothing)
      frmMdi.SetMenuMdi(True)
    Catch ex As Exception
      App.FatalError(New WinForm.ErrorMessage(ex))
      End
    Finally
      Me.Cursor = Cursors.Default
    End Try
  End Sub

  ''' <summary>
  ''' Combines the waypoint, route and track passes in one walk over the files, with a single redraw
  ''' at the end instead of three.
  ''' </summary>
  Private Sub cmnAllSelectGpx_Click(sender As Object, e As EventArgs) Handles cmnAllSelectGpx.Click
    Try
      Me.Cursor = Cursors.WaitCursor
      For f = 0 To gGpxs.gpxFileCollection.Count - 1
        For i = 0 To CType(gGpxs.gpxFileCollection(f).gpxs.wptCollection, ArrayList).Count - 1
          gGpxs.gpxFileCollection(f).gpxs.wptCollection(i).extensions.wptoptions.selected = True
        Next
        For i = 0 To CType(gGpxs.gpxFileCollection(f).gpxs.rteCollection, ArrayList).Count - 1
          gGpxs.gpxFileCollection(f).gpxs.rteCollection(i).extensions.rteoptions.selected = True
        Next
        For i = 0 To CType(gGpxs.gpxFileCollection(f).gpxs.trkCollection, ArrayList).Count - 1
          gGpxs.gpxFileCollection(f).gpxs.trkCollection(i).extensions.trkoptions.selected = True
        Next
      Next
      DrawLayers(Me.picImage, Nothing, Nothing, Nothing, Nothing, True, Nothing, Nothing)
      frmMdi.SetMenuMdi(True)
    Catch ex As Exception
      App.FatalError(New WinForm.ErrorMessage(ex))
      End
    Finally
      Me.Cursor = Cursors.Default
    End Try
  End Sub

  ''' <summary>
  ''' Toponyms carry selected directly on each item, with no extensions level, and live in their own
  ''' global file collection.
  ''' </summary>
  Private Sub cmnAllSelectTop_Click(sender As Object, e As EventArgs) Handles cmnAllSelectTop.Click
    Try
      Me.Cursor = Cursors.WaitCursor
      For f = 0 To gToponyms.toponymFileCollection.Count - 1
        For i = 0 To CType(gToponyms.toponymFileCollection(f).toponyms.toponymCollection, ArrayList).Count - 1
          gToponyms.toponymFileCollection(f).toponyms.toponymCollection(i).selected = True
        Next
      Next
      DrawLayers(Me.picImage, Nothing, Nothing, True, Nothing, Nothing, Nothing, Nothing)
      frmMdi.SetMenuMdi(True)
    Catch ex As Exception
      App.FatalError(New WinForm.ErrorMessage(ex))
      End
    Finally
      Me.Cursor = Cursors.Default
    End Try
  End Sub

  ''' <summary>
  ''' Photos follow the same file-then-item walk, and the redraw passes True in the fifth argument.
  ''' </summary>
  Private Sub cmnAllSelectPho_Click(sender As Object, e As EventArgs) Handles cmnAllSelectPho.Click
    Try
      Me.Cursor = Cursors.WaitCursor
      For f = 0 To gPhotos.photoFileCollection.Count - 1
        For i = 0 To CType(gPhotos.photoFileCollection(f).photos.photoCollection, ArrayList).Count - 1
          gPhotos.photoFileCollection(f).photos.photoCollection(i).selected = True
        Next
      Next
      DrawLayers(Me.picImage, Nothing, Nothing, Nothing, True, Nothing, Nothing, Nothing)
      frmMdi.SetMenuMdi(True)
    Catch ex As Exception
      App.FatalError(New WinForm.ErrorMessage(ex))
      End
    Finally
      Me.Cursor = Cursors.Default
    End Try
  End Sub

  ''' <summary>
  ''' Map icons and comments belong to the current map's vect data rather than to a global file
  ''' collection, so a single loop is enough.
  ''' </summary>
  Private Sub cmnAllSelectMapIco_Click(sender As Object, e As EventArgs) Handles cmnAllSelectMapIco.Click
    Try
      Me.Cursor = Cursors.WaitCursor
      For i = 0 To CType(Me.mMap.vect.iconCollection, ArrayList).Count - 1
        Me.mMap.vect.iconCollection(i).selected = True
      Next
      DrawLayers(Me.picImage, Nothing, True, Nothing, Nothing, Nothing, Nothing, Nothing)
      frmMdi.SetMenuMdi(True)
    Catch ex As Exception
      App.FatalError(New WinForm.ErrorMessage(ex))
      End
    Finally
      Me.Cursor = Cursors.Default
    End Try
  End Sub

  Private Sub cmnAllSelectMapCom_Click(sender As Object, e As EventArgs) Handles cmnAllSelectMapCom.Click
    Try
      Me.Cursor = Cursors.WaitCursor
      For i = 0 To CType(Me.mMap.vect.commentCollection, ArrayList).Count - 1
        Me.mMap.vect.commentCollection(i).selected = True
      Next
      DrawLayers(Me.picImage, Nothing, True, Nothing, Nothing, Nothing, Nothing, Nothing)
      frmMdi.SetMenuMdi(True)
    Catch ex As Exception
      App.FatalError(New WinForm.ErrorMessage(ex))
      End
    Finally
      Me.Cursor = Cursors.Default
    End Try
  End Sub

  ''' <summary>
  ''' Points, multipoints, polylines, polygons and pies live inside each theme of the map's vector
  ''' data. These handlers therefore loop over the themes first and then over each theme's items of
  ''' one kind, and all of them redraw with True in the third argument.
  ''' </summary>
  Private Sub cmnAllSelectPnt_Click(sender As Object, e As EventArgs) Handles cmnAllSelectPnt.Click
    Try
      Me.Cursor = Cursors.WaitCursor
      For ii = 0 To CType(Me.mMap.vect.themeCollection, ArrayList).Count - 1
        For i = 0 To CType(Me.mMap.vect.themeCollection(ii).pointsCollection, ArrayList).Count - 1
          Me.mMap.vect.themeCollection(ii).pointsCollection(i).selected = True
        Next
      Next
      DrawLayers(Me.picImage, Nothing, True, Nothing, Nothing, Nothing, Nothing, Nothing)
      frmMdi.SetMenuMdi(True)
    Catch ex As Exception
      App.FatalError(New WinForm.ErrorMessage(ex))
      End
    Finally
      Me.Cursor = Cursors.Default
    End Try
  End Sub

  Private Sub cmnAllSelectMpnt_Click(sender As Object, e As EventArgs) Handles cmnAllSelectMpnt.Click
    Try
      Me.Cursor = Cursors.WaitCursor
      For ii = 0 To CType(Me.mMap.vect.themeCollection, ArrayList).Count - 1
        For i = 0 To CType(Me.mMap.vect.themeCollection(ii).multiPointsCollection, ArrayList).Count - 1
          Me.mMap.vect.themeCollection(ii).multiPointsCollection(i).selected = True
        Next
      Next
      DrawLayers(Me.picImage, Nothing, True, Nothing, Nothing, Nothing, Nothing, Nothing)
      frmMdi.SetMenuMdi(True)
    Catch ex As Exception
      App.FatalError(New WinForm.ErrorMessage(ex))
      End
    Finally
      Me.Cursor = Cursors.Default
    End Try
  End Sub

  Private Sub cmnAllSelectPli_Click(sender As Object, e As EventArgs) Handles cmnAllSelectPli.Click
    Try
      Me.Cursor = Cursors.WaitCursor
      For ii = 0 To CType(Me.mMap.vect.themeCollection, ArrayList).Count - 1
        For i = 0 To CType(Me.mMap.vect.themeCollection(ii).polyLinesCollection, ArrayList).Count - 1
          Me.mMap.vect.themeCollection(ii).polyLinesCollection(i).selected = True
        Next
      Next
      DrawLayers(Me.picImage, Nothing, True, Nothing, Nothing, Nothing, Nothing, Nothing)
      frmMdi.SetMenuMdi(True)
    Catch ex As Exception
      App.FatalError(New WinForm.ErrorMessage(ex))
      End
    Finally
      Me.Cursor = Cursors.Default
    End Try
  End Sub

  Private Sub cmnAllSelectPgo_Click(sender As Object, e As EventArgs) Handles cmnAllSelectPgo.Click
    Try
      Me.Cursor = Cursors.WaitCursor
      For ii = 0 To CType(Me.mMap.vect.themeCollection, ArrayList).Count - 1
        For i = 0 To CType(Me.mMap.vect.themeCollection(ii).polygonsCollection, ArrayList).Count - 1
          Me.mMap.vect.themeCollection(ii).polygonsCollection(i).selected = True
        Next
      Next
      DrawLayers(Me.picImage, Nothing, True, Nothing, Nothing, Nothing, Nothing, Nothing)
      frmMdi.SetMenuMdi(True)
    Catch ex As Exception
      App.FatalError(New WinForm.ErrorMessage(ex))
      End
    Finally
      Me.Cursor = Cursors.Default
    End Try
  End Sub

  ''' <summary>
  ''' Pies follow the same theme-by-theme walk as the other vector kinds; a theme with no pies
  ''' simply contributes no iterations.
  ''' </summary>
  Private Sub cmnAllSelectPie_Click(sender As Object, e As EventArgs) Handles cmnAllSelectPie.Click
    Try
      Me.Cursor = Cursors.WaitCursor
      For ii = 0 To CType(Me.mMap.vect.themeCollection, ArrayList).Count - 1
        For i = 0 To CType(Me.mMap.vect.themeCollection(ii).piesCollection, ArrayList).Count - 1
          Me.mMap.vect.themeCollection(ii).piesCollection(i).selected = True
        Next
      Next
      DrawLayers(Me.picImage, Nothing, True, Nothing, Nothing, Nothing, Nothing, Nothing)
      frmMdi.SetMenuMdi(True)
    Catch ex As Exception
      App.FatalError(New WinForm.ErrorMessage(ex))
      End
    Finally
      Me.Cursor = Cursors.Default
    End Try
  End Sub

#End Region

End Class
