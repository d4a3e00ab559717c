Imports Cartography
Imports Cartography.FunctionsCoord
Imports Cartography.XsdGpx
Imports WinForm

' The coordinate box's context menu handlers. The module has a name of its own: under the name
' FunctionsCoord the files reach Cartography.FunctionsCoord (GeoCoordRad, GetCoordString...).
Module FunctionsCoordMenu


  ''' <summary>Opens contextual menu for definition and conversion of the coordinate</summary>
  ''' <param name="sender">The object that requested to open contextual menu</param>
  ''' <param name="e">Event obtained from the opening of contextual menu</param>
  ''' <param name="coordinate">Coordinate to convert</param>
  Friend Sub cntCoordinate_ContextMenuStripOpening(ByVal sender As Object, ByVal e As System.EventArgs, ByVal coordinate As Coordinate)

    Try

      Dim cms As ContextMenuStrip = CType(sender, ContextMenuStrip)

      ' Datum and coordinates of Home
      coordinate.CoordHome = New GeoCoordRad(DegToRad(Convert.ToDouble(App.gPreferences.general.homeLon)), DegToRad(Convert.ToDouble(App.gPreferences.general.homeLat)), 0)
      coordinate.DatumHome = App.gStdDatum

      ' Datum and coordinates of Found
      coordinate.CoordFound = App.gGeoCoordFind
      coordinate.DatumFound = App.gGpxDatum

      ' Datum and coordinates of GPS
      coordinate.CoordGps = App.gNavigation.coordinate
      coordinate.DatumGps = App.gNmeDatum

      ' This loop only ever enables items and never disables them, so anything that should start
      ' disabled must already be disabled before the menu opens.
      For Each toill As ToolStripItem In cms.Items

        ' Disable setting of the coordinates
        If toill.Name = "SetCoordinatesToolStripMenuItem" Then
          ' Double.MinValue in either longitude or latitude marks the coordinate as unset. A True
          ' Tag keeps the item as it already is, and CBool of an empty Tag gives False.
          If coordinate.LongitudeRad <> Double.MinValue AndAlso coordinate.LatitudeRad <> Double.MinValue AndAlso Not CBool(toill.Tag) Then
            toill.Enabled = True
          End If
        End If

        ' Disable paste of the coordinates Home
        If toill.Name = "PasteHomeToolStripMenuItem" Then
          If Not IsNothing(coordinate.CoordHome) AndAlso Not IsNothing(coordinate.DatumHome) AndAlso Not CBool(toill.Tag) Then
            toill.Enabled = True
          End If
        End If

        ' Disable paste of the coordinates Found
        If toill.Name = "PasteFoundToolStripMenuItem" Then
          If Not IsNothing(coordinate.CoordFound) AndAlso Not IsNothing(coordinate.DatumFound) AndAlso Not CBool(toill.Tag) Then
            toill.Enabled = True
          End If
        End If

        ' Disable paste of the coordinates GPS
        If toill.Name = "PasteGPSToolStripMenuItem" Then
          If Not IsNothing(coordinate.CoordGps) AndAlso Not IsNothing(coordinate.DatumGps) AndAlso Not CBool(toill.Tag) Then
            toill.Enabled = True
          End If
        End If

        ' Disable selection of a waypoint
        If toill.Name = "SelWaypointToolStripMenuItem" Then
          ' The checks go one level deeper each step, and currentGpx must be a valid index into
          ' the collection.
          If Not IsNothing(App.gGpxs.gpxFileCollection) AndAlso App.gGpxs.gpxFileCollection.Count > 0 Then
            If Not IsNothing(App.gGpxs.gpxFileCollection(App.gGpxs.currentGpx).gpxs) Then
              If App.gGpxs.gpxFileCollection(App.gGpxs.currentGpx).gpxs.wptCollection.Count > 0 Then
                If Not CBool(toill.Tag) Then
                  toill.Enabled = True
                End If
              End If
            End If
          End If
        End If

        ' Disable selection of a toponym
        If toill.Name = "SelToponymToolStripMenuItem" Then
          If Not IsNothing(App.gToponyms.toponymFileCollection) AndAlso App.gToponyms.toponymFileCollection.Count > 0 Then
            If Not IsNothing(App.gToponyms.toponymFileCollection(App.gToponyms.currentTop).toponyms) Then
              If App.gToponyms.toponymFileCollection(App.gToponyms.currentTop).toponyms.toponymCollection.Count > 0 Then
                If Not CBool(toill.Tag) Then
                  toill.Enabled = True
                End If
              End If
            End If
          End If
        End If

        ' Disable insert of a waypoint
        If toill.Name = "SaveWaypointToolstripMenuItem" Then
          ' Unlike the other items, the save items ignore Tag and depend only on the coordinate
          ' being set.
          If coordinate.LongitudeRad <> Double.MinValue AndAlso coordinate.LatitudeRad <> Double.MinValue Then
            toill.Enabled = True
          End If
        End If

        ' Disable insert of a toponym
        If toill.Name = "SaveToponymToolstripMenuItem" Then
          If coordinate.LongitudeRad <> Double.MinValue AndAlso coordinate.LatitudeRad <> Double.MinValue Then
            toill.Enabled = True
          End If
        End If

      Next

    Catch ex As Exception
      FatalError(New ErrorMessage(ex))
      End
    End Try

  End Sub

  ''' <summary>Menu item was clicked for definition and conversion of coordinates</summary>
  ''' <param name="sender">The object that raised the event</param>
  ''' <param name="e">Event obtained from clicking on contextual menu item</param>
  ''' <param name="coordinate">Coordinate to convert</param>
  Friend Sub cntCoordinate_ContextMenuStripItemClicked(ByVal sender As Object, ByVal e As ToolStripItemClickedEventArgs, ByVal coordinate As Coordinate)

    Try

      ' Waypoint selected
      If e.ClickedItem.Name = "SetCoordinatesToolStripMenuItem" Then

        App.gGeoCoordFind = ConvDatum(New GeoCoordRad(coordinate.LongitudeRad, coordinate.LatitudeRad, 0), coordinate.DatumRif, App.gGpxDatum)

        frmMdi.DrawMapForms(True, True, True, True, True, True, True, App.gGeoCoordFind)

      End If

      ' Select waypoint from list of waypoints
      If e.ClickedItem.Name = "SelWaypointToolStripMenuItem" Then

        ' These repeat the checks made when the menu opened. If any fails, the click does nothing.
        If IsNothing(App.gGpxs.gpxFileCollection) OrElse App.gGpxs.gpxFileCollection.Count = 0 Then Exit Sub
        If IsNothing(App.gGpxs.gpxFileCollection(App.gGpxs.currentGpx).gpxs) Then Exit Sub
        If App.gGpxs.gpxFileCollection(App.gGpxs.currentGpx).gpxs.wptCollection.Count = 0 Then Exit Sub

        Dim frmListWpt As New frmListWaypoints
        frmListWpt.mChoose = True
        frmListWpt.mDatumMet = coordinate.DatumMet
        frmListWpt.mProjectionMet = coordinate.ProjectionMet
        frmListWpt.mGpxs = App.gGpxs
        frmListWpt.ShowDialog()
        ' mIndexFil of -1 means the dialog closed without a choice, and the coordinate is left
        ' unchanged.
        If frmListWpt.mIndexFil = -1 Then Exit Sub
        Dim intGpx As Integer = frmListWpt.mIndexWpt
        ' Conversion from GPX file datum to reference datum
        Dim geoCoord As GeoCoordRad = ConvDatum(New GeoCoordRad(DegToRad(Convert.ToDouble(App.gGpxs.gpxFileCollection(frmListWpt.mIndexFil).gpxs.wptCollection(frmListWpt.mIndexWpt).lon)),
                                                                DegToRad(Convert.ToDouble(App.gGpxs.gpxFileCollection(frmListWpt.mIndexFil).gpxs.wptCollection(frmListWpt.mIndexWpt).lat)), 0), App.gGpxDatum, coordinate.DatumRif)
        coordinate.LongitudeRad = geoCoord.Longitude
        coordinate.LatitudeRad = geoCoord.Latitude
        coordinate.PerformConversions(3)

      End If

      ' Select toponym from list of toponyms
      If e.ClickedItem.Name = "SelToponymToolStripMenuItem" Then

        If IsNothing(App.gToponyms.toponymFileCollection) OrElse App.gToponyms.toponymFileCollection.Count = 0 Then Exit Sub
        If IsNothing(App.gToponyms.toponymFileCollection(App.gToponyms.currentTop).toponyms) Then Exit Sub
        If App.gToponyms.toponymFileCollection(App.gToponyms.currentTop).toponyms.toponymCollection.Count = 0 Then Exit Sub

        Dim frmListTop As New frmListToponyms
        frmListTop.mChoose = True
        frmListTop.mDatumMet = coordinate.DatumMet
        frmListTop.mProjectionMet = coordinate.ProjectionMet
        frmListTop.mToponyms = App.gToponyms
        frmListTop.ShowDialog()
        If frmListTop.mIndexFil = -1 Then Exit Sub
        ' Conversion from toponym file datum to reference datum
        Dim geoCoord As GeoCoordRad = ConvDatum(New GeoCoordRad(DegToRad(Convert.ToDouble(App.gToponyms.toponymFileCollection(frmListTop.mIndexFil).toponyms.toponymCollection(frmListTop.mIndexTop).lon)),
                                                                DegToRad(Convert.ToDouble(App.gToponyms.toponymFileCollection(frmListTop.mIndexFil).toponyms.toponymCollection(frmListTop.mIndexTop).lat)), 0), App.gGpxDatum, coordinate.DatumRif)
        coordinate.LongitudeRad = geoCoord.Longitude
        coordinate.LatitudeRad = geoCoord.Latitude
        coordinate.PerformConversions(3)

      End If

      ' Insert the new waypoint into the file
      If e.ClickedItem.Name = "SaveWaypointToolstripMenuItem" Then

        ' Conversion from reference datum to waypoint datum
        Dim wptGeoCoord As GeoCoordRad = ConvDatum(New GeoCoordRad(coordinate.LongitudeRad, coordinate.LatitudeRad, 0), coordinate.DatumRif, App.gGpxDatum)

        ' Initialization GPXs class
        If IsNothing(App.gGpxs.gpxFileCollection) OrElse App.gGpxs.gpxFileCollection.Count = 0 Then
          ' A new unnamed file is created, flagged as modified so it counts as unsaved, and made
          ' current at index 0.
          App.gGpxs.gpxFileCollection.Add()
          App.gGpxs.gpxFileCollection(0).gpxs = New gpx
          App.gGpxs.gpxFileCollection(0).fileNameGpx = ""
          App.gGpxs.gpxFileCollection(0).flModGpx = True
          App.gGpxs.currentGpx = 0
        End If

        ' Creation of a New Waypoint
        Dim wpt As New wptType
        wpt.lat = RadToDeg(wptGeoCoord.Latitude)
        wpt.lon = RadToDeg(wptGeoCoord.Longitude)
        ' The name is taken before the waypoint is added, so the new point is not counted in its
        ' own numbering.
        wpt.name = Cartography.FunctionsGpx.GetNewWaypointNum(App.gGpxs.gpxFileCollection(App.gGpxs.currentGpx).gpxs).ToString
        ' Obtaining the elevation of the new point
        Dim eleNum As Short = FunctionsEle.GetElevation(wptGeoCoord, App.gDirDem, App.gDemManager, App.gPreferences.demAv.priority, App.gPreferences.demAv.interpolation)
        ' Short.MinValue means no elevation was found, and ele is then left unset.
        If eleNum <> Short.MinValue Then wpt.ele = CDec(eleNum)

        ' Inserting the new line in collection of waypoints
        App.gGpxs.gpxFileCollection(App.gGpxs.currentGpx).gpxs.wptCollection.Add(wpt)

        ' Evaluation of bounds for the file
        With App.gGpxs.gpxFileCollection(App.gGpxs.currentGpx)
          ' Bounds are recomputed after the Add so that they include the new waypoint.
          Cartography.FunctionsGpx.SetGpxBounds(.gpxs)
          ' Set modified file
          App.gGpxs.gpxFileCollection(App.gGpxs.currentGpx).flModGpx = True
          ' Action for canceling
          Call UndoRedoMemoAction()
          Call frmMdi.StatusBarGpx()
          Call frmMdi.SetMenuMdi(True)
          ' Drawing the waypoint from the map
          Call frmMdi.DrawMapForms(False, False, False, False, True, False, False, Nothing)
          ' Refresh of the file manager
          Call frmMdi.RefreshFileManager()

          ' The cursor is restored before the modal message, so it does not stay busy while the
          ' box is open.
          Cursor.Current = Cursors.Default
          ' The {0} placeholder in the resource text is replaced with the new waypoint name.
          MessageBox.Show(My.Resources.Messages.WptSaved.Replace("{0}", wpt.name), frmMdi.Text, MessageBoxButtons.OK, MessageBoxIcon.Information)
        End With

      End If

      ' Insert the new toponym in the file
      If e.ClickedItem.Name = "SaveToponymToolstripMenuItem" Then

        ' Conversion from reference datum to waypoint datum
        Dim topGeoCoord As GeoCoordRad = ConvDatum(New GeoCoordRad(coordinate.LongitudeRad, coordinate.LatitudeRad, 0), coordinate.DatumRif, App.gGpxDatum)

        ' Initialization toponym Class
        If IsNothing(App.gToponyms.toponymFileCollection) OrElse App.gToponyms.toponymFileCollection.Count = 0 Then
          ' The same setup as for waypoints applies here: an unnamed, modified file becomes
          ' current at index 0.
          App.gToponyms.toponymFileCollection.Add()
          App.gToponyms.toponymFileCollection(0).toponyms = New XsdToponyms.toponyms
          App.gToponyms.toponymFileCollection(0).fileNameTop = ""
          App.gToponyms.toponymFileCollection(0).flModTop = True
          App.gToponyms.currentTop = 0
        End If

        ' Creating the New Toponym
        Dim top As New XsdToponyms.toponymType
        top.lat = RadToDeg(topGeoCoord.Latitude)
        top.lon = RadToDeg(topGeoCoord.Longitude)
        ' The number is computed before the Add, so the new toponym is not counted.
        top.name = FunctionsTop.GetNewToponymNum(App.gToponyms.toponymFileCollection(App.gToponyms.currentTop).toponyms).ToString
        ' Obtaining the elevation of the new point
        Dim eleNum As Short = FunctionsEle.GetElevation(topGeoCoord, App.gDirDem, App.gDemManager, App.gPreferences.demAv.priority, App.gPreferences.demAv.interpolation)
        ' An elevation of Short.MinValue means none was found, and ele is left unset.
        If eleNum <> Short.MinValue Then top.ele = CDec(eleNum)

        ' Inserting the new line in collection of toponyms
        App.gToponyms.toponymFileCollection(App.gToponyms.currentTop).toponyms.toponymCollection.Add(top)

        ' Set modified file
        App.gToponyms.toponymFileCollection(App.gToponyms.currentTop).flModTop = True
        ' Action for canceling
        Call UndoRedoMemoAction()
        Call frmMdi.StatusBarTop()
        Call frmMdi.SetMenuMdi(True)
        ' Drawing the geographical toponym from the map
        Call frmMdi.DrawMapForms(False, False, True, False, False, False, False, Nothing)
        ' Refresh of the file manager
        Call frmMdi.RefreshFileManager()

        Cursor.Current = Cursors.Default
        ' The {0} placeholder is replaced with the new toponym name.
        MessageBox.Show(My.Resources.Messages.TopSaved.Replace("{0}", top.name), frmMdi.Text, MessageBoxButtons.OK, MessageBoxIcon.Information)

      End If

    Catch ex As Exception
      ' As when the menu opens, any exception ends the application after the error is reported.
      FatalError(New ErrorMessage(ex))
      End
    End Try

  End Sub

End Module
