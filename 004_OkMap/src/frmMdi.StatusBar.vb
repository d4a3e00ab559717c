' Keeps the main window's status bar and zoom menu in step with the active map and the loaded
' data, and passes redraw and refresh requests on to child windows. The counter methods add up
' items across the global GPX, toponym and photo file collections. The cursor methods turn datum,
' projection, size, mouse position, scale, zoom, coordinates and elevation into label text. Most
' labels are assigned only when the new text differs from the current text. Every method reports
' any exception through App.FatalError and then runs End, so a failure in any status bar update
' ends the application.
Imports Cartography
Imports WinForm

Partial Friend Class frmMdi
  Inherits FormPlus

  ''' <summary>
  ''' Clears only the distance label text; its tooltip and the area label are left as they are.
  ''' </summary>
  Friend Sub StatusBarDistReset()
    Try

      'azzera la distanza
      Me.stsLblDistance.Text = ""

    Catch ex As Exception
      ' End runs right after the error is reported, so the process stops here and the caller never
      ' resumes.
      App.FatalError(New ErrorMessage(ex))
      End
    End Try
  End Sub
  '''------------------------------------------------------------------------------
  ''' <summary>
  '''     Resetta la area.
  ''' </summary>
  ''' ------------------------------------------------------------------------------
  Friend Sub StatusBarAreaReset()
    Try

      'azzera la area
      Me.stsLblArea.Text = ""

    Catch ex As Exception
      App.FatalError(New ErrorMessage(ex))
      End
    End Try
  End Sub

  ''' <summary>
  ''' Builds each tooltip by putting the current unit nickname in place of the literal "{0}" in the
  ''' resource text. String.Replace is used, not String.Format, so any other braces in the text stay
  ''' as they are. Each tooltip is assigned only when it has changed.
  ''' </summary>
  Friend Sub StatusbarMapTooltip()
    Try
      Dim elevationTooltipText As String = My.Resources.Messages.TooltipElevation.Replace("{0}", App.gElevationNick)
      If stsLblElevation.ToolTipText <> elevationTooltipText Then stsLblElevation.ToolTipText = elevationTooltipText

      Dim distTooltipText As String = My.Resources.Messages.TooltipDistance.Replace("{0}", App.gDistanceNick)
      If stsLblDistance.ToolTipText <> distTooltipText Then stsLblDistance.ToolTipText = distTooltipText

      Dim areaTooltipText As String = My.Resources.Messages.TooltipArea.Replace("{0}", App.gAreaNick)
      If stsLblArea.ToolTipText <> areaTooltipText Then stsLblArea.ToolTipText = areaTooltipText
    Catch ex As Exception
      App.FatalError(New ErrorMessage(ex))
      End
    End Try
  End Sub

  ''' <summary>
  ''' Adds up waypoints, routes and tracks over every loaded GPX file and shows each total after its
  ''' resource label. For example, two files holding 3 and 4 waypoints give the waypoint label
  ''' followed by " 7". If the file collection is Nothing, all three totals stay 0.
  ''' </summary>
  Friend Sub StatusBarGpx()
    Try
      Dim nPoints As Integer = 0
      Dim nRoutes As Integer = 0
      Dim nTracks As Integer = 0
      ' Only the outer collection is checked for Nothing. A file whose inner waypoint, route or
      ' track collection is Nothing makes the loop throw, and the catch then ends the application.
      If Not IsNothing(gGpxs.gpxFileCollection) Then
        For iCont As Integer = 0 To gGpxs.gpxFileCollection.Count - 1
          nPoints += gGpxs.gpxFileCollection(iCont).gpxs.wptCollection.Count
          nRoutes += gGpxs.gpxFileCollection(iCont).gpxs.rteCollection.Count
          nTracks += gGpxs.gpxFileCollection(iCont).gpxs.trkCollection.Count
        Next
      End If
      ' The label text is built once for the comparison and again for the assignment, so a count
      ' that has not changed leaves the label untouched.
      If stsLblNumWaypoints.Text <> My.Resources.Messages.TooltipWpt & " " & nPoints.ToString Then _
          stsLblNumWaypoints.Text = My.Resources.Messages.TooltipWpt & " " & nPoints.ToString
      If stsLblNumRoutes.Text <> My.Resources.Messages.TooltipRte & " " & nRoutes.ToString Then _
          stsLblNumRoutes.Text = My.Resources.Messages.TooltipRte & " " & nRoutes.ToString
      If stsLblNumTracks.Text <> My.Resources.Messages.TooltipTrk & " " & nTracks.ToString Then _
          stsLblNumTracks.Text = My.Resources.Messages.TooltipTrk & " " & nTracks.ToString
    Catch ex As Exception
      App.FatalError(New ErrorMessage(ex))
      End
    End Try

  End Sub

  ''' <summary>
  ''' Uses the same pattern as StatusBarGpx, here summing the toponyms of every loaded toponym file
  ''' into one count.
  ''' </summary>
  Friend Sub StatusBarTop()
    Try
      Dim nToponym As Integer = 0

      If Not IsNothing(gToponyms.toponymFileCollection) Then
        For iCont As Integer = 0 To gToponyms.toponymFileCollection.Count - 1
          nToponym += gToponyms.toponymFileCollection(iCont).toponyms.toponymCollection.Count
        Next
      End If
      If stsLblNumToponyms.Text <> My.Resources.Messages.TooltipTop & " " & nToponym.ToString Then _
          stsLblNumToponyms.Text = My.Resources.Messages.TooltipTop & " " & nToponym.ToString
    Catch ex As Exception
      App.FatalError(New ErrorMessage(ex))
      End
    End Try
  End Sub

  ''' <summary>
  ''' Uses the same pattern as StatusBarGpx, here summing the photos of every loaded photo file into
  ''' one count.
  ''' </summary>
  Friend Sub StatusBarPho()
    Try
      Dim nPhoto As Integer = 0
      If Not IsNothing(gPhotos.photoFileCollection) Then
        For iCont As Integer = 0 To gPhotos.photoFileCollection.Count - 1
          nPhoto += gPhotos.photoFileCollection(iCont).photos.photoCollection.Count
        Next
      End If
      If stsLblNumPhotos.Text <> My.Resources.Messages.TooltipPho & " " & nPhoto.ToString Then _
          stsLblNumPhotos.Text = My.Resources.Messages.TooltipPho & " " & nPhoto.ToString
    Catch ex As Exception
      App.FatalError(New ErrorMessage(ex))
      End
    End Try
  End Sub

  ''' <summary>
  ''' Shows the state of the current map: datum, projection, pixel size (written to two labels),
  ''' mouse position, scale and zoom. It then checks the zoom menu item that matches the current
  ''' level. The mouse labels come from lMouse; lMouseX and lMouseY are not read here.
  ''' </summary>
  Friend Sub StatusBarMapCursor(ByVal lMouseX As Integer, ByVal lMouseY As Integer, ByVal lVisualization As App.eVisType,
                                ByVal lMap As Cartography.XsdMap.map, ByVal lMapSize As Size, ByVal lMouse As Point, ByVal lZoomFact As Double,
                                ByVal lScaleFact As Double, Optional ByVal lWebMapZoom As Integer = 0)
    Try

      ' The datum name is also used as the label's tooltip, and both are set only when the name
      ' has changed.
      If stsLblDatum.Text <> lMap.datum.name Then
        stsLblDatum.Text = lMap.datum.name
        stsLblDatum.ToolTipText = lMap.datum.name
      End If
      If stsLblProj.Text <> lMap.projectionPreset.projection.name Then stsLblProj.Text = lMap.projectionPreset.projection.name

      If stsLblDimens.Text <> lMapSize.Width.ToString & " x " & lMapSize.Height.ToString Then stsLblDimens.Text = lMapSize.Width.ToString & " x " & lMapSize.Height.ToString
      If stsLblDimens1.Text <> lMapSize.Width.ToString & " x " & lMapSize.Height.ToString Then
        stsLblDimens1.Text = lMapSize.Width.ToString & " x " & lMapSize.Height.ToString
      End If

      ' The mouse coordinates are written on every call, with no comparison first.
      stsLblMouseX.Text = CStr(lMouse.X)
      stsLblMouseY.Text = CStr(lMouse.Y)

      Select Case lVisualization
        Case App.eVisType.CalibrateMap, App.eVisType.RasterMap, App.eVisType.CalibrateNewMap
          ' The scale is lScaleFact divided by gShortDistanceScale and rounded to 3 decimals. For
          ' example, 2.5 divided by 1 shows "2.5 <nick>/pix". Map types outside these three cases
          ' clear the scale label.
          Dim distScaleString As Double = Math.Round(lScaleFact / App.gShortDistanceScale, 3)
          If stsLblScale.Text <> distScaleString.ToString & " " & App.gShortDistanceNick & "/pix" Then stsLblScale.Text = distScaleString.ToString & " " & App.gShortDistanceNick & "/pix"
        Case Else
          If stsLblScale.Text <> "" Then stsLblScale.Text = ""
      End Select

      ' For web maps, the zoom label shows the integer level and items 01 to 17 are checked
      ' against gMapZoomWeb. Raster and calibration views show a percentage. Vector maps only
      ' update the menu, so the zoom label keeps its previous text. Any other type clears the
      ' label.
      Select Case lVisualization
        Case App.eVisType.WebMap
          If stsLblZoom.Text <> lWebMapZoom.ToString Then stsLblZoom.Text = lWebMapZoom.ToString
          ' Each item is checked only when its table entry equals the zoom level, so a level
          ' missing from the table leaves every item unchecked.
          mnuZoomItem01.Checked = lWebMapZoom = gMapZoomWeb(0)
          mnuZoomItem02.Checked = lWebMapZoom = gMapZoomWeb(1)
          mnuZoomItem03.Checked = lWebMapZoom = gMapZoomWeb(2)
          mnuZoomItem04.Checked = lWebMapZoom = gMapZoomWeb(3)
          mnuZoomItem05.Checked = lWebMapZoom = gMapZoomWeb(4)
          mnuZoomItem06.Checked = lWebMapZoom = gMapZoomWeb(5)
          mnuZoomItem07.Checked = lWebMapZoom = gMapZoomWeb(6)
          mnuZoomItem08.Checked = lWebMapZoom = gMapZoomWeb(7)
          mnuZoomItem09.Checked = lWebMapZoom = gMapZoomWeb(8)
          mnuZoomItem10.Checked = lWebMapZoom = gMapZoomWeb(9)
          mnuZoomItem11.Checked = lWebMapZoom = gMapZoomWeb(10)
          mnuZoomItem12.Checked = lWebMapZoom = gMapZoomWeb(11)
          mnuZoomItem13.Checked = lWebMapZoom = gMapZoomWeb(12)
          mnuZoomItem14.Checked = lWebMapZoom = gMapZoomWeb(13)
          mnuZoomItem15.Checked = lWebMapZoom = gMapZoomWeb(14)
          mnuZoomItem16.Checked = lWebMapZoom = gMapZoomWeb(15)
          mnuZoomItem17.Checked = lWebMapZoom = gMapZoomWeb(16)
        Case App.eVisType.RasterMap, App.eVisType.CalibrateNewMap, App.eVisType.CalibrateMap
          ' The zoom factor becomes a percentage rounded to 3 decimals, so 0.5 shows "50%". The
          ' rounded Double is compared by exact equality with gMapZoomRast. Only items 01 to 10
          ' are set in this branch; items 11 to 17 keep their previous checked state.
          Dim zoomString As Double = Math.Round(lZoomFact * 100, 3)
          If stsLblZoom.Text <> zoomString.ToString & "%" Then stsLblZoom.Text = zoomString.ToString & "%"
          mnuZoomItem01.Checked = zoomString = gMapZoomRast(0)
          mnuZoomItem02.Checked = zoomString = gMapZoomRast(1)
          mnuZoomItem03.Checked = zoomString = gMapZoomRast(2)
          mnuZoomItem04.Checked = zoomString = gMapZoomRast(3)
          mnuZoomItem05.Checked = zoomString = gMapZoomRast(4)
          mnuZoomItem06.Checked = zoomString = gMapZoomRast(5)
          mnuZoomItem07.Checked = zoomString = gMapZoomRast(6)
          mnuZoomItem08.Checked = zoomString = gMapZoomRast(7)
          mnuZoomItem09.Checked = zoomString = gMapZoomRast(8)
          mnuZoomItem10.Checked = zoomString = gMapZoomRast(9)
        Case App.eVisType.VectorialMap
          ' Here the raw, unrounded lScaleFact is compared exactly with gMapZoomVect, and only
          ' items 01 to 16 are set. Item 17 keeps whatever state it had before.
          mnuZoomItem01.Checked = lScaleFact = gMapZoomVect(0)
          mnuZoomItem02.Checked = lScaleFact = gMapZoomVect(1)
          mnuZoomItem03.Checked = lScaleFact = gMapZoomVect(2)
          mnuZoomItem04.Checked = lScaleFact = gMapZoomVect(3)
          mnuZoomItem05.Checked = lScaleFact = gMapZoomVect(4)
          mnuZoomItem06.Checked = lScaleFact = gMapZoomVect(5)
          mnuZoomItem07.Checked = lScaleFact = gMapZoomVect(6)
          mnuZoomItem08.Checked = lScaleFact = gMapZoomVect(7)
          mnuZoomItem09.Checked = lScaleFact = gMapZoomVect(8)
          mnuZoomItem10.Checked = lScaleFact = gMapZoomVect(9)
          mnuZoomItem11.Checked = lScaleFact = gMapZoomVect(10)
          mnuZoomItem12.Checked = lScaleFact = gMapZoomVect(11)
          mnuZoomItem13.Checked = lScaleFact = gMapZoomVect(12)
          mnuZoomItem14.Checked = lScaleFact = gMapZoomVect(13)
          mnuZoomItem15.Checked = lScaleFact = gMapZoomVect(14)
          mnuZoomItem16.Checked = lScaleFact = gMapZoomVect(15)
        Case Else
          If stsLblZoom.Text <> "" Then stsLblZoom.Text = ""
      End Select
      ' The mode labels are refreshed on every cursor update, so they follow any change to those
      ' menu items.
      StatusBarMapAutoInfoObjLock()
    Catch ex As Exception
      App.FatalError(New ErrorMessage(ex))
      End
    End Try
  End Sub

  ''' <summary>
  ''' Shows each of the two mode menu items in a label. A disabled item blanks its label and leaves
  ''' its colour unchanged. An enabled item shows on or off text coloured by theme. The colours are
  ''' reversed between the two labels: auto info on is positive, while objects locked is negative.
  ''' </summary>
  Friend Sub StatusBarMapAutoInfoObjLock()
    Try
      If Not mnuModeAutoInfo.Enabled Then
        stsLblAutoInfo.Text = ""
      Else
        If mnuModeAutoInfo.Checked Then
          stsLblAutoInfo.Text = My.Resources.Messages.AutoInfoOn
          stsLblAutoInfo.ForeColor = FunctionsTheme.GetPositiveColor(gPreferences.general.theme)
        Else
          stsLblAutoInfo.Text = My.Resources.Messages.AutoInfoOff
          stsLblAutoInfo.ForeColor = FunctionsTheme.GetNegativeColor(gPreferences.general.theme)
        End If
      End If
      If Not mnuModeLockObjOnMap.Enabled Then
        stsLblObjectsLocked.Text = ""
      Else
        If mnuModeLockObjOnMap.Checked Then
          stsLblObjectsLocked.Text = My.Resources.Messages.ObjectsLocked
          stsLblObjectsLocked.ForeColor = FunctionsTheme.GetNegativeColor(gPreferences.general.theme)
        Else
          stsLblObjectsLocked.Text = My.Resources.Messages.ObjectsUnlocked
          stsLblObjectsLocked.ForeColor = FunctionsTheme.GetPositiveColor(gPreferences.general.theme)
        End If
      End If
    Catch ex As Exception
      App.FatalError(New ErrorMessage(ex))
      End
    End Try
  End Sub

  ''' <summary>
  ''' The first two labels format the position in the map's own datum and projection, using the
  ''' viewDegree and viewDegree2 formats. The third uses viewDegree3 and is given App.gDefDatum and
  ''' App.gDefProjection as its target. The radian input is converted to degrees before formatting,
  ''' and the parts are joined with two spaces.
  ''' </summary>
  Friend Sub StatusBarMapCoordinate(ByVal lMap As Cartography.XsdMap.map, ByVal lMapDatum As XsdDatums.datumType, ByVal geoCoordRad As Cartography.FunctionsCoord.GeoCoordRad)
    Try
      'visualizza la posizione
      stsLblCoordinates.Text = FunctionsCoord.GetCoordString(App.gPreferences.general.viewDegree, Cartography.Functions.RadToDeg(geoCoordRad.Longitude), Cartography.Functions.RadToDeg(geoCoordRad.Latitude), lMapDatum, lMapDatum, lMap.projectionPreset.projection, gPreferences.general.viewDecimalDeg, gPreferences.general.viewDecimalMin, gPreferences.general.viewDecimalSec, gPreferences.general.viewDecimalRad, gPreferences.general.viewDecimalMet, "  ")
      stsLblCoordinates2.Text = FunctionsCoord.GetCoordString(App.gPreferences.general.viewDegree2, Cartography.Functions.RadToDeg(geoCoordRad.Longitude), Cartography.Functions.RadToDeg(geoCoordRad.Latitude), lMapDatum, lMapDatum, lMap.projectionPreset.projection, gPreferences.general.viewDecimalDeg, gPreferences.general.viewDecimalMin, gPreferences.general.viewDecimalSec, gPreferences.general.viewDecimalRad, gPreferences.general.viewDecimalMet, "  ")
      ' Unlike the two lines above, the target datum and projection here come from the application
      ' defaults, not from the map.
      stsLblCoordinates3.Text = FunctionsCoord.GetCoordString(App.gPreferences.general.viewDegree3, Cartography.Functions.RadToDeg(geoCoordRad.Longitude), Cartography.Functions.RadToDeg(geoCoordRad.Latitude), lMapDatum, App.gDefDatum, App.gDefProjection, gPreferences.general.viewDecimalDeg, gPreferences.general.viewDecimalMin, gPreferences.general.viewDecimalSec, gPreferences.general.viewDecimalRad, gPreferences.general.viewDecimalMet, "  ")

      ' The position is converted from the map datum to gStdDatum before the DEM lookup. A result
      ' of Short.MinValue is treated as having no elevation data and clears the label.
      Dim quota As Short = Cartography.FunctionsEle.GetElevation(Cartography.Functions.ConvDatum(geoCoordRad, lMapDatum, gStdDatum), gDirDem, gDemManager, gPreferences.demAv.priority, gPreferences.demAv.interpolation)
      If quota = Short.MinValue Then
        If stsLblElevation.Text <> "" Then stsLblElevation.Text = ""
      Else
        ' The raw elevation is divided by gElevationScale and rounded to the preferred number of
        ' decimals, with the nickname placed after the number. For example, 1234 with scale 1 and
        ' 0 decimals shows "1234 <nick>".
        If stsLblElevation.Text <> Math.Round(quota / gElevationScale, gPreferences.elevation.decimal).ToString & " " & gElevationNick Then stsLblElevation.Text = Math.Round(quota / gElevationScale, gPreferences.elevation.decimal).ToString & " " & gElevationNick
      End If

    Catch ex As Exception
      App.FatalError(New ErrorMessage(ex))
      End
    End Try
  End Sub

  ''' <summary>
  ''' Zero means no value: a distance or area of 0 clears its label. Otherwise the nickname comes
  ''' before the scaled, rounded number. For example, a distance of 1500 with scale 1000 and 2
  ''' decimals shows "&lt;nick&gt; 1.5".
  ''' </summary>
  Friend Sub StatusBarMapDistanceArea(ByVal lDistance As Double, ByVal lArea As Double)
    Try

      If lDistance <> 0 Then
        If stsLblDistance.Text <> gDistanceNick & " " & Math.Round(lDistance / gDistanceScale, gPreferences.distance.decimal).ToString Then stsLblDistance.Text = gDistanceNick & " " & Math.Round(lDistance / gDistanceScale, gPreferences.distance.decimal).ToString
      Else
        If stsLblDistance.Text <> "" Then stsLblDistance.Text = ""
      End If

      If lArea <> 0 Then
        If stsLblArea.Text <> gAreaNick & " " & Math.Round(lArea / gAreaScale, gPreferences.area.decimal).ToString Then stsLblArea.Text = gAreaNick & " " & Math.Round(lArea / gAreaScale, gPreferences.area.decimal).ToString
      Else
        If stsLblArea.Text <> "" Then stsLblArea.Text = ""
      End If

    Catch ex As Exception
      App.FatalError(New ErrorMessage(ex))
      End
    End Try
  End Sub

  ''' <summary>
  ''' Redraws the selected layer groups on every open map window, first recentering each one when a
  ''' centre is given. Which windows are visited depends on the dock panel's document style.
  ''' </summary>
  Friend Sub DrawMapForms(ByVal lFlagDrawLayersGrd As Boolean, ByVal lFlagDrawLayersVct As Boolean, ByVal lFlagDrawLayersTop As Boolean, ByVal lFlagDrawLayersPho As Boolean, ByVal lFlagDrawLayersGpx As Boolean, ByVal lFlagDrawLayersOts As Boolean, ByVal lFlagDrawLayersNav As Boolean, Optional ByVal lCoordRadCenter As Cartography.FunctionsCoord.GeoCoordRad = Nothing)
    Try

      ' In SystemMdi style the maps are ordinary MDI children. Otherwise they are found among the
      ' dock panel's contents.
      If DockPanel1.DocumentStyle = WeifenLuo.WinFormsUI.Docking.DocumentStyle.SystemMdi Then
        Dim frmMapTmp As frmMap
        For Each wCart As Form In MdiChildren
          ' Map windows are found by their Name, and the cast that follows relies on that name
          ' check.
          If wCart.Name = "frmMap" Then
            frmMapTmp = CType(wCart, frmMap)
            If Not IsNothing(lCoordRadCenter) Then frmMapTmp.CenterMap(lCoordRadCenter, False)
            frmMapTmp.DrawLayers(frmMapTmp.picImage, lFlagDrawLayersGrd, lFlagDrawLayersVct, lFlagDrawLayersTop, lFlagDrawLayersPho, lFlagDrawLayersGpx, lFlagDrawLayersOts, lFlagDrawLayersNav)
          End If
        Next
      Else
        ' Walks the dock contents by index from last to first, skipping entries that are not
        ' DockContent.
        For iCont As Integer = Me.DockPanel1.Contents.Count - 1 To 0 Step -1
          If TypeOf DockPanel1.Contents(iCont) Is WeifenLuo.WinFormsUI.Docking.DockContent Then
            Dim dc As WeifenLuo.WinFormsUI.Docking.DockContent
            dc = CType(DockPanel1.Contents(iCont), WeifenLuo.WinFormsUI.Docking.DockContent)
            If dc.Name = "frmMap" Then
              Dim frmMapTmp As frmMap
              frmMapTmp = CType(dc, frmMap)
              If Not IsNothing(lCoordRadCenter) Then frmMapTmp.CenterMap(lCoordRadCenter, False)
              frmMapTmp.DrawLayers(frmMapTmp.picImage, lFlagDrawLayersGrd, lFlagDrawLayersVct, lFlagDrawLayersTop, lFlagDrawLayersPho, lFlagDrawLayersGpx, lFlagDrawLayersOts, lFlagDrawLayersNav)
            End If
          End If
        Next
      End If

    Catch ex As Exception
      App.FatalError(New ErrorMessage(ex))
      End
    End Try
  End Sub

  ''' <summary>
  ''' Refreshes the file manager only if it exists and is visible. When called from a thread other
  ''' than the one that owns the window, the refresh is run on the window's thread through Invoke,
  ''' which waits until RefreshData returns.
  ''' </summary>
  Friend Sub RefreshFileManager()
    Try

      If Not IsNothing(gFrmMdiFileManager) Then
        If gFrmMdiFileManager.Visible Then
          If gFrmMdiFileManager.InvokeRequired Then
            gFrmMdiFileManager.Invoke(New MethodInvoker(AddressOf gFrmMdiFileManager.RefreshData))
          Else
            gFrmMdiFileManager.RefreshData()
          End If
        End If
      End If

    Catch ex As Exception
      App.FatalError(New ErrorMessage(ex))
      End
    End Try
  End Sub

  ''' <summary>
  ''' Uses the same pattern as RefreshFileManager for the remote devices window: skipped when absent
  ''' or hidden, and run through Invoke when called from another thread.
  ''' </summary>
  Private Sub RefreshRemoteDevices()
    Try

      If Not IsNothing(gFrmNavRemoteDevices) Then
        If gFrmNavRemoteDevices.Visible Then
          If gFrmNavRemoteDevices.InvokeRequired Then
            gFrmNavRemoteDevices.Invoke(New MethodInvoker(AddressOf gFrmNavRemoteDevices.RefreshData))
          Else
            gFrmNavRemoteDevices.RefreshData()
          End If
        End If
      End If

    Catch ex As Exception
      App.FatalError(New ErrorMessage(ex))
      End
    End Try
  End Sub


End Class
