Imports System.IO
Imports System.Reflection
Imports Cartography
Imports Xunit

' GPS data jobs of the main window beyond the GPX file itself: the route to track conversion,
' toponym and photo files, and the trial branch of the tracks performance window.
Public Class GpsFilesTests

    Shared Sub New()
        Dim lDefs As String = DataFolder()
        Cartography.App.gConversionUnits = FunctionsXml.LoadConversionUnits(Path.Combine(lDefs, "ConversionUnits.xml"))
        Cartography.App.gDatums = FunctionsXml.LoadDatums(Path.Combine(lDefs, "Datums.xml"))
        App.gGpss = FunctionsXml.LoadGpss(Path.Combine(lDefs, "Gpss.xml"))
        App.gStdDatum = Cartography.FunctionsXml.GetDatumById(Cartography.App.gDatums, 6326)
        App.gGpxDatum = App.gStdDatum
        App.gPreferences = New XsdPreferences.preferences
        App.SetDefaultValuePreferences()
        ' The main window as the start leaves it (recent files, quick access buttons): the
        ' conversion updates its menus.
        App.gRecentFilesPrj = FunctionsXml.LoadRecentFiles(Path.Combine(lDefs, "RecentFilesPrj.xml"))
        App.gRecentFilesMap = FunctionsXml.LoadRecentFiles(Path.Combine(lDefs, "RecentFilesMap.xml"))
        App.gRecentFilesGpx = FunctionsXml.LoadRecentFiles(Path.Combine(lDefs, "RecentFilesGpx.xml"))
        App.gRecentFilesTop = FunctionsXml.LoadRecentFiles(Path.Combine(lDefs, "RecentFilesTop.xml"))
        App.gRecentFilesPho = FunctionsXml.LoadRecentFiles(Path.Combine(lDefs, "RecentFilesPho.xml"))
        GetType(frmMdi).GetMethod("DefineRibbonQuickMenu", BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(Global.My.MyProject.Forms.frmMdi, Nothing)
    End Sub

    ''' <summary>
    ''' Runs a handler of a window (raised by the window itself, or by sender) while a timer answers the message box it ends with.
    ''' </summary>
    Private Shared Sub RaiseAnswering(ByVal frm As Object, ByVal handler As String, Optional ByVal sender As Object = Nothing)
        Dim lTimer As New Windows.Forms.Timer With {.Interval = 200}
        AddHandler lTimer.Tick, Sub()
                                                            For Each f As Windows.Forms.Form In Windows.Forms.Application.OpenForms
                                                                If f.GetType.Name.Contains("MessageBox") Then f.Close() : Exit For
                                                            Next
                                                        End Sub
        lTimer.Start()
        Try
            frm.GetType().GetMethod(handler, BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(frm, {If(sender, frm), EventArgs.Empty})
        Finally
            lTimer.Stop()
        End Try
    End Sub

    Private Shared Function OneFile(ByVal lGpx As XsdGpx.gpx) As AppPub.gpxFiles
        Dim lGpxs As New AppPub.gpxFiles
        lGpxs.gpxFileCollection.Add()
        lGpxs.gpxFileCollection(0).gpxs = lGpx
        lGpxs.gpxFileCollection(0).fileNameGpx = "user.gpx"
        Return lGpxs
    End Function

    <Fact>
    Public Sub RouteToTrackConversionKeepsThePoints()
        Dim lGpx As New XsdGpx.gpx
        Dim lRte As New XsdGpx.rteType With {.name = "Walk"}
        For i As Integer = 0 To 2
            lRte.rteptCollection.Add(New XsdGpx.wptType With {.name = "P" & i, .lat = 45 + i / 100D, .lon = 9})
        Next
        lGpx.rteCollection.Add(lRte)
        App.gGpxs = OneFile(lGpx)
        Using lFrm As New frmMdiUtConvertRteToTrk
            RaiseAnswering(lFrm, "cmdConvert_Click")
        End Using
        Assert.Equal(1, lGpx.trkCollection.Count)
        Dim lTrk As XsdGpx.trkType = lGpx.trkCollection(0)
        Assert.Equal("Walk", lTrk.name)
        Assert.Equal({"P0", "P1", "P2"}, lTrk.trksegCollection(0).trkptCollection.Cast(Of XsdGpx.wptType).Select(Function(w) w.name).ToArray)
        Assert.Equal(45.02D, lTrk.trksegCollection(0).trkptCollection(2).lat)
        Assert.True(App.gGpxs.gpxFileCollection(0).flModGpx)
    End Sub

    <Fact>
    Public Sub ConversionOverAllFilesMarksTheOtherFileModified()
        Dim lGpx As New XsdGpx.gpx
        Dim lRte As New XsdGpx.rteType With {.name = "Walk"}
        lRte.rteptCollection.Add(New XsdGpx.wptType With {.lat = 45, .lon = 9})
        lRte.rteptCollection.Add(New XsdGpx.wptType With {.lat = 45.01D, .lon = 9})
        lGpx.rteCollection.Add(lRte)
        App.gGpxs = OneFile(New XsdGpx.gpx)
        App.gGpxs.gpxFileCollection.Add()
        App.gGpxs.gpxFileCollection(1).gpxs = lGpx
        App.gGpxs.gpxFileCollection(1).fileNameGpx = "other.gpx"
        Using lFrm As New frmMdiUtConvertRteToTrk
            lFrm.optFileAll.Checked = True
            RaiseAnswering(lFrm, "cmdConvert_Click")
        End Using
        Assert.Equal(1, lGpx.trkCollection.Count)
        Assert.True(App.gGpxs.gpxFileCollection(1).flModGpx)
    End Sub

    <Fact>
    Public Sub CyclingRoutingTrackIsTimedAtTheFlatBikeSpeed()
        ' Home > Routing > Calculate > Bicycle in track mode, against the routing stand-in on this
        ' machine: with no elevation data the leg is flat, so it takes its length at 15 km/h.
        FunctionsEle.ForceReadFile()
        App.gGpxs = New AppPub.gpxFiles
        App.gSpeedScale = 1000
        App.gPreferences.statistic.flatBikeSpeed = 15
        App.gPreferences.routing.routingApikey = "key"
        App.gPreferences.routing.mode = XsdPreferences.routingModeType.Track
        Dim lMdi As frmMdi = Global.My.MyProject.Forms.frmMdi
        lMdi.mCooRouting = New List(Of FunctionsCoord.GeoCoordRad) From {New FunctionsCoord.GeoCoordRad(Functions.DegToRad(9.19), Functions.DegToRad(45.46), 0), New FunctionsCoord.GeoCoordRad(Functions.DegToRad(9.2), Functions.DegToRad(45.47), 0)}
        Dim lServer As New RoutingServer
        lServer.Start(8766)
        Try
            RaiseAnswering(lMdi, "mnuRouting_Click", lMdi.mnuRoutingCyclingRegular)
        Finally
            lServer.Stop()
            lMdi.mCooRouting = Nothing
        End Try
        Dim lPts As XsdGpx.wptType() = App.gGpxs.gpxFileCollection(0).gpxs.trkCollection(0).trksegCollection(0).trkptCollection.Cast(Of XsdGpx.wptType).ToArray
        Dim lMetres As Double = Functions.OrthodromicDistance(New FunctionsCoord.GeoCoordRad(Functions.DegToRad(CDbl(lPts(0).lon)), Functions.DegToRad(CDbl(lPts(0).lat)), 0),
                                                              New FunctionsCoord.GeoCoordRad(Functions.DegToRad(CDbl(lPts(1).lon)), Functions.DegToRad(CDbl(lPts(1).lat)), 0), App.gGpxDatum)
        Assert.Equal(lMetres / (15 / 3.6), (lPts(1).time - lPts(0).time).TotalSeconds, 0)
    End Sub

    <Fact>
    Public Sub ToponymFileSavedLoadedAndMerged()
        Dim lTop1 As New XsdToponyms.toponyms, lTop2 As New XsdToponyms.toponyms
        lTop1.toponymCollection.Add(New XsdToponyms.toponymType With {.name = "Alpha", .lat = 45.02D, .lon = 9.01D})
        lTop2.toponymCollection.Add(New XsdToponyms.toponymType With {.name = "Beta", .lat = 45.04D, .lon = 9.03D})
        Dim lFile As String = Path.Combine(Path.GetTempPath(), Guid.NewGuid.ToString("N") & App.cExtTop)
        Try
            FunctionsXml.SaveToponyms(lTop2, lFile)
            Dim lMerged As XsdToponyms.toponyms = FunctionsTopFiles.MergeFileToponyms(lTop1, FunctionsXml.LoadToponyms(lFile))
            Assert.Equal({"Alpha", "Beta"}, lMerged.toponymCollection.Cast(Of XsdToponyms.toponymType).Select(Function(t) t.name).ToArray)
            Assert.Equal(45.04D, lMerged.toponymCollection(1).lat)
        Finally
            File.Delete(lFile)
        End Try
    End Sub

    <Fact>
    Public Sub PhotoFileSavedLoadedAndMerged()
        Dim lPho1 As New XsdPhotos.photos, lPho2 As New XsdPhotos.photos
        lPho1.photoCollection.Add(New XsdPhotos.photoType With {.filename = "/p/p1.jpg", .lat = 45.01D, .lon = 9.02D})
        lPho2.photoCollection.Add(New XsdPhotos.photoType With {.filename = "/p/p2.jpg", .lat = -33.5D, .lon = -70.6D})
        Dim lFile As String = Path.Combine(Path.GetTempPath(), Guid.NewGuid.ToString("N") & App.cExtPho)
        Try
            FunctionsXml.SavePhotos(lPho2, lFile)
            Dim lMerged As XsdPhotos.photos = FunctionsPhoFiles.MergeFilePhotos(lPho1, FunctionsXml.LoadPhotos(lFile))
            Assert.Equal({"/p/p1.jpg", "/p/p2.jpg"}, lMerged.photoCollection.Cast(Of XsdPhotos.photoType).Select(Function(p) p.filename).ToArray)
            Assert.Equal(-70.6D, lMerged.photoCollection(1).lon)
        Finally
            File.Delete(lFile)
        End Try
    End Sub

    <Fact>
    Public Sub WaypointListRefusesATextRotationOutOfRange()
        Dim lGpx As New XsdGpx.gpx
        lGpx.wptCollection.Add(New XsdGpx.wptType With {.name = "Hut", .lat = 45, .lon = 9})
        Using lFrm As New frmListWaypoints With {.mGpxs = OneFile(lGpx), .mChoose = False}
            lFrm.Show()
            Dim lGrd As WinForm.DataGridViewPlus = lFrm.grdWaypoints
            lGrd.CurrentCell = lGrd.Rows(0).Cells(lFrm.wptTextRotationDataGridViewTextBoxColumn.Index)
            lGrd.BeginEdit(True)
            lGrd.EditingControl.Text = "500"
            lGrd.EndEdit()
            Assert.NotEqual("", lGrd.Rows(0).ErrorText)
            Assert.Equal("", lGrd.CurrentCell.Value.ToString)
        End Using
    End Sub

    <Fact>
    Public Sub WaypointListShowsAndSavesAFontFamilyTypedWithoutASize()
        ' the Font column's preview converted the empty size and ended the program
        Dim lGpx As New XsdGpx.gpx
        lGpx.wptCollection.Add(New XsdGpx.wptType With {.name = "Hut", .lat = 45, .lon = 9})
        Using lFrm As New frmListWaypoints With {.mGpxs = OneFile(lGpx), .mChoose = False}
            lFrm.Show()
            Dim lGrd As WinForm.DataGridViewPlus = lFrm.grdWaypoints
            lGrd.CurrentCell = lGrd.Rows(0).Cells(lFrm.wptFontFamilyDataGridViewTextBoxColumn.Index)
            lGrd.BeginEdit(True)
            lGrd.EditingControl.Text = "Arial"
            lGrd.EndEdit()
            Assert.Equal("", lGrd.Rows(0).Cells(lFrm.wptFontDataGridViewTextBoxColumn.Index).FormattedValue)
            lFrm.ActiveControl = lFrm.cmdOk
            lFrm.cmdOk.PerformClick()
        End Using
        Assert.Equal({"Hut 0"}, lGpx.wptCollection.Cast(Of XsdGpx.wptType).Select(Function(w) w.name & " " & w.extensions.text.font.size).ToArray)
    End Sub

    <Fact>
    Public Sub WaypointListShowsAndSavesAFontFamilyAndSizeTypedWithNoStyleOrColour()
        ' the preview and Ok converted the empty bold, italic and colour cells and ended the program
        Dim lGpx As New XsdGpx.gpx
        lGpx.wptCollection.Add(New XsdGpx.wptType With {.name = "Hut", .lat = 45, .lon = 9})
        Using lFrm As New frmListWaypoints With {.mGpxs = OneFile(lGpx), .mChoose = False}
            lFrm.Show()
            Dim lGrd As WinForm.DataGridViewPlus = lFrm.grdWaypoints
            For Each lCell In {lFrm.wptFontFamilyDataGridViewTextBoxColumn, lFrm.wptFontSizeDataGridViewTextBoxColumn}
                lGrd.CurrentCell = lGrd.Rows(0).Cells(lCell.Index)
                lGrd.BeginEdit(True)
                lGrd.EditingControl.Text = If(lCell Is lFrm.wptFontSizeDataGridViewTextBoxColumn, "10", "Arial")
                lGrd.EndEdit()
            Next
            Assert.Equal("Abc123", lGrd.Rows(0).Cells(lFrm.wptFontDataGridViewTextBoxColumn.Index).FormattedValue)
            lFrm.ActiveControl = lFrm.cmdOk
            lFrm.cmdOk.PerformClick()
        End Using
        Dim lFont As Font = Cartography.Functions.GpxStyleToFont(lGpx.wptCollection(0).extensions.text.font)
        Assert.Equal("10 False False", lFont.Size & " " & lFont.Bold & " " & lFont.Italic)
    End Sub

    ''' <summary>A GPX file of routes (or of tracks, one segment each) with n points named after them.</summary>
    Private Shared Function Routes(ByVal tracks As Boolean, ParamArray counts() As Integer) As XsdGpx.gpx
        Dim lGpx As New XsdGpx.gpx
        For r As Integer = 0 To counts.Length - 1
            Dim lPoints As New XsdGpx.wptTypeCollection
            For i As Integer = 1 To counts(r)
                lPoints.Add(New XsdGpx.wptType With {.name = ChrW(65 + r) & i, .lat = 45 + i / 100D, .lon = 9})
            Next
            If tracks Then
                lGpx.trkCollection.Add(New XsdGpx.trkType With {.name = "T" & r})
                lGpx.trkCollection(r).trksegCollection.Add(New XsdGpx.trksegType With {.trkptCollection = lPoints})
            Else
                lGpx.rteCollection.Add(New XsdGpx.rteType With {.name = "R" & r, .rteptCollection = lPoints})
            End If
        Next
        Return lGpx
    End Function

    Private Shared Function Cells(ByVal grid As DataGridView, ParamArray columns() As DataGridViewColumn) As String()
        Return grid.Rows.Cast(Of DataGridViewRow).Where(Function(r) Not r.IsNewRow).Select(Function(r) String.Join(" ", columns.Select(Function(c) r.Cells(c.Index).Value))).ToArray
    End Function

    <Fact>
    Public Sub RoutesListChoosesARouteMovesItsPointsEditsAColourAndAddsARoute()
        Using lFrm As New frmListRoutes With {.mGpxs = OneFile(Routes(False, 4, 3)), .mChoose = False}
            lFrm.Show()
            Dim lRte = lFrm.grdRoutes, lPts = lFrm.grdRouteWaypoints
            ' the last of 4 points current, then a route of 3: Mono's grid kept the old row (list position)
            lPts.CurrentCell = lPts.Rows(3).Cells(0)
            lRte.CurrentCell = lRte.Rows(1).Cells(lFrm.rteNameDataGridViewTextBoxColumn.Index)
            ' Move Up takes the neighbour's place and no other (the points were not sorted by IndexWpt)
            lPts.CurrentCell = lPts.Rows(1).Cells(0)
            RaiseAnswering(lFrm, "MoveUpToolStripMenuItem_Click")
            Assert.Equal({"1 B2", "2 B1", "3 B3"}, Cells(lPts, lFrm.rtewptIndexWptDataGridViewTextBoxColumn, lFrm.rtewptWaypointNameDataGridViewTextBoxColumn))
            ' under a header sort the move is refused (Mono's grid left the binding's Sort string as it was)
            lPts.Sort(lFrm.rtewptWaypointNameDataGridViewTextBoxColumn, ComponentModel.ListSortDirection.Descending)
            lPts.CurrentCell = lPts.Rows(1).Cells(0)
            RaiseAnswering(lFrm, "MoveUpToolStripMenuItem_Click")
            Assert.Equal({"3 B3", "1 B2", "2 B1"}, Cells(lPts, lFrm.rtewptIndexWptDataGridViewTextBoxColumn, lFrm.rtewptWaypointNameDataGridViewTextBoxColumn))
            lFrm.RouteWaypointsBindingSource.Sort = "IndexWpt"
            ' a point added by Tab from the new row's first cell to its name (Mono's grid rebuilt the rows amid the move)
            lPts.CurrentCell = lPts.Rows(lPts.NewRowIndex).Cells(0)
            For i As Integer = 1 To lFrm.rtewptWaypointNameDataGridViewTextBoxColumn.Index
                GetType(DataGridView).GetMethod("ProcessTabKey", BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(lPts, {Keys.Tab})
            Next
            lPts.BeginEdit(True)
            lPts.EditingControl.Text = "B4"
            lPts.EndEdit()
            ' with no coordinates it is kept back (the check skipped the row Mono's grid marks clean)
            lPts.CurrentCell = lPts.Rows(0).Cells(0)
            Assert.NotEqual("", lPts.Rows(3).ErrorText)
            lPts.Rows(3).Cells(lFrm.rtewptLongitudeRadDataGridViewTextBoxColumn.Index).Value = 0.16
            lPts.Rows(3).Cells(lFrm.rtewptLatitudeRadDataGridViewTextBoxColumn.Index).Value = 0.79
            lPts.CurrentCell = lPts.Rows(0).Cells(0)
            Assert.Equal({"1 B2", "2 B1", "3 B3", "4 B4"}, Cells(lPts, lFrm.rtewptIndexWptDataGridViewTextBoxColumn, lFrm.rtewptWaypointNameDataGridViewTextBoxColumn))
            ' a colour typed in its cell (Mono's grid gave the cell a text box: invalid cast)
            lRte.CurrentCell = lRte.Rows(1).Cells(lFrm.rteColorDataGridViewTextBoxColumn.Index)
            lRte.BeginEdit(True)
            lRte.EditingControl.Text = "-16711936"
            lRte.EndEdit()
            ' a route added below the last: the added row takes the keys, not the last route
            lRte.CurrentCell = lRte.Rows(2).Cells(lFrm.rteNameDataGridViewTextBoxColumn.Index)
            lRte.BeginEdit(True)
            lRte.EditingControl.Text = "R2"
            lRte.EndEdit()
            lRte.CurrentCell = lRte.Rows(0).Cells(lFrm.rteNameDataGridViewTextBoxColumn.Index)
            Assert.Equal({"R0 0 ", "R1 1 -16711936", "R2 2 "}, Cells(lRte, lFrm.rteNameDataGridViewTextBoxColumn, lFrm.rteIndexRteDataGridViewTextBoxColumn, lFrm.rteColorDataGridViewTextBoxColumn))
            ' a filter leaving no route, cleared: the list moved on before the grid had its rows again and a route was added
            lFrm.txtFilter2.Text = "q"
            lFrm.txtFilter2.Text = ""
            Assert.Equal(3, lFrm.RoutesBindingSource.Count)
        End Using
    End Sub

    ''' <summary>A key as the grid gets it from the keyboard (Return, Delete...).</summary>
    Private Shared Sub Key(ByVal grid As DataGridView, ByVal keyData As Keys)
        GetType(DataGridView).GetMethod("ProcessDataGridViewKey", BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(grid, {New KeyEventArgs(keyData)})
    End Sub

    <Fact>
    Public Sub RoutesListAddsARouteForEachNameTypedAndReturn()
        ' after Return the typed route stayed current and the next name typed renamed it
        Using lFrm As New frmListRoutes With {.mGpxs = OneFile(Routes(False, 1)), .mChoose = False}
            lFrm.Show()
            Dim lRte = lFrm.grdRoutes
            lRte.CurrentCell = lRte.Rows(1).Cells(lFrm.rteNameDataGridViewTextBoxColumn.Index)
            For Each lName As String In {"R1", "R2"}
                lRte.BeginEdit(True)
                lRte.EditingControl.Text = lName
                Key(lRte, Keys.Enter)
            Next
            Assert.Equal({"R0", "R1", "R2"}, lFrm.Dataset11.Routes.Rows.Cast(Of DataRow)().Select(Function(r) r("Name").ToString))
        End Using
    End Sub

    <Fact>
    Public Sub RoutesListDeletesARouteAboveTheCurrentOne()
        ' Mono's grid marked the first row current, its list and points another route (the one after it)
        Using lFrm As New frmListRoutes With {.mGpxs = OneFile(Routes(False, 1, 2, 3, 4)), .mChoose = False}
            lFrm.Show()
            Dim lRte = lFrm.grdRoutes
            lRte.CurrentCell = lRte.Rows(3).Cells(lFrm.rteNameDataGridViewTextBoxColumn.Index)
            lRte.Rows(0).Selected = True
            Key(lRte, Keys.Delete)
            Assert.Equal({"D1", "D2", "D3", "D4"}, Cells(lFrm.grdRouteWaypoints, lFrm.rtewptWaypointNameDataGridViewTextBoxColumn))
            Assert.Equal("R3", lRte.CurrentRow.Cells(lFrm.rteNameDataGridViewTextBoxColumn.Index).Value)
            ' a route not the last: the list, which the points follow, stayed on the row after it
            lRte.CurrentCell = lRte.Rows(1).Cells(lFrm.rteNameDataGridViewTextBoxColumn.Index)
            lRte.Rows(0).Selected = True
            Key(lRte, Keys.Delete)
            Assert.Equal({"C1", "C2", "C3"}, Cells(lFrm.grdRouteWaypoints, lFrm.rtewptWaypointNameDataGridViewTextBoxColumn))
        End Using
    End Sub

    <Fact>
    Public Sub RoutesListOfAFileWithNoRoutesGivesTheFirstPointsTheirKeys()
        ' the points grid bound its columns to the list of no route, which has no fields: the keys went nowhere
        Using lFrm As New frmListRoutes With {.mGpxs = OneFile(New XsdGpx.gpx), .mChoose = False}
            lFrm.Show()
            Dim lRte = lFrm.grdRoutes, lPts = lFrm.grdRouteWaypoints
            lRte.CurrentCell = lRte.Rows(0).Cells(lFrm.rteNameDataGridViewTextBoxColumn.Index)
            For Each lName As String In {"R1", "R2"}
                lRte.BeginEdit(True)
                lRte.EditingControl.Text = lName
                Key(lRte, Keys.Enter)
            Next
            ' the routes grid left on its untouched new row stayed there, the points taking no route's keys;
            ' the point's name went to the first column of the empty points list
            lFrm.ActiveControl = lPts
            lPts.CurrentCell = lPts.Rows(0).Cells(lFrm.rtewptWaypointNameDataGridViewTextBoxColumn.Index)
            lPts.BeginEdit(True)
            lPts.EditingControl.Text = "P1"
            lPts.EndEdit()
            lPts.Rows(0).Cells(lFrm.rtewptLongitudeRadDataGridViewTextBoxColumn.Index).Value = 0.16
            lPts.Rows(0).Cells(lFrm.rtewptLatitudeRadDataGridViewTextBoxColumn.Index).Value = 0.79
            lFrm.ActiveControl = lRte
            lRte.CurrentCell = lRte.Rows(0).Cells(lFrm.rteNameDataGridViewTextBoxColumn.Index)
            Assert.Equal({"-1 1 1 P1"}, lFrm.Dataset11.RoutesWaypoints.Rows.Cast(Of DataRow)().Select(Function(r) r("IndexFil") & " " & r("IndexRte") & " " & r("IndexWpt") & " " & r("WaypointName")))
        End Using
    End Sub

    <Fact>
    Public Sub TracksListChoosesAShorterTrackWithAPointFarDownCurrent()
        Using lFrm As New frmListTracks With {.mGpxs = OneFile(Routes(True, 16, 6)), .mChoose = False}
            lFrm.Show()
            lFrm.grdTrackPoints.CurrentCell = lFrm.grdTrackPoints.Rows(12).Cells(0)
            lFrm.grdTracks.CurrentCell = lFrm.grdTracks.Rows(1).Cells(lFrm.trkNameDataGridViewTextBoxColumn.Index)
            Assert.Equal({"B1", "B2", "B3", "B4", "B5", "B6"}, Cells(lFrm.grdTrackPoints, lFrm.trkpntNameDataGridViewTextBoxColumn))
        End Using
    End Sub

    Private Shared Function TrackPoints(ByVal frm As frmListTracks) As String()
        Return frm.Dataset11.Tracks.Rows.Cast(Of DataRow).Select(Function(t) t("Name").ToString & ": " & String.Join(" ", t.GetChildRows("Track Points", DataRowVersion.Current).Select(Function(p) p("Name").ToString))).ToArray
    End Function

    <Fact>
    Public Sub TracksListDividesATrackAtTheCurrentPoint()
        ' the new track took the points before the current one, and the track kept the current one on
        Using lFrm As New frmListTracks With {.mGpxs = OneFile(Routes(True, 5)), .mChoose = False}
            lFrm.Show()
            lFrm.grdTrackPoints.CurrentCell = lFrm.grdTrackPoints.Rows(2).Cells(lFrm.trkpntNameDataGridViewTextBoxColumn.Index)
            GetType(frmListTracks).GetMethod("DivideTrackToolStripMenuItem_Click", BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(lFrm, {lFrm, EventArgs.Empty})
            Assert.Equal({"T0: A1 A2", "N.T0: A3 A4 A5"}, TrackPoints(lFrm))
        End Using
    End Sub

    <Fact>
    Public Sub TracksListAddsATrackNamedInLowerCaseToANewJoinTrack()
        ' the search for JOIN ignored case and found the track "join" itself, whose points were doubled
        Dim lGpx As XsdGpx.gpx = Routes(True, 2)
        lGpx.trkCollection(0).name = "join"
        Using lFrm As New frmListTracks With {.mGpxs = OneFile(lGpx), .mChoose = False}
            lFrm.Show()
            GetType(frmListTracks).GetMethod("AddToJoinTrackToolStripMenuItem_Click", BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(lFrm, {lFrm, EventArgs.Empty})
            Assert.Equal({"join: A1 A2", "JOIN: A1 A2"}, TrackPoints(lFrm))
        End Using
    End Sub

    <Fact>
    Public Sub TracksListDropsATypedPointByDeleteOrEscape()
        ' a track point gets no coordinates here, so it can only be dropped: Mono's grid entered its empty
        ' row amid the removal and added a row there, whose keys were read from the point removed
        ' (Delete), or was left on a row past its last (Escape: the next Tab ended the program)
        Using lFrm As New frmListTracks With {.mGpxs = OneFile(Routes(True, 2)), .mChoose = False}
            lFrm.Show()
            Dim lPts As WinForm.DataGridViewPlus = lFrm.grdTrackPoints
            lPts.CurrentCell = lPts.Rows(2).Cells(lFrm.trkpntNameDataGridViewTextBoxColumn.Index)
            lPts.BeginEdit(True)
            lPts.EditingControl.Text = "A3"
            lPts.EndEdit()
            lPts.Rows(2).Selected = True
            Key(lPts, Keys.Delete)
            Assert.Equal({"1 A1", "2 A2"}, Cells(lPts, lFrm.trkpntPointNumberDataGridViewTextBoxColumn, lFrm.trkpntNameDataGridViewTextBoxColumn))
            ' the empty row entered again once the point is gone: its keys follow the track's last point
            Assert.Equal(3, CType(lFrm.TrackPointsBindingSource.Current, DataRowView)("PointNumber"))
            lPts.BeginEdit(True)
            lPts.EditingControl.Text = "A3"
            lPts.EndEdit()
            Key(lPts, Keys.Escape)
            Key(lPts, Keys.Shift Or Keys.Tab)
            Assert.Equal({"1 A1", "2 A2"}, Cells(lPts, lFrm.trkpntPointNumberDataGridViewTextBoxColumn, lFrm.trkpntNameDataGridViewTextBoxColumn))
            Assert.Equal(3, CType(lFrm.TrackPointsBindingSource.Current, DataRowView)("PointNumber"))
        End Using
    End Sub

    <Fact>
    Public Sub TracksListOfAFileWithNoTracksKeepsATrackTypedInItsNewRow()
        ' the load made the empty list's new row current before the handlers giving its keys were attached
        Dim lGpx As New XsdGpx.gpx
        Using lFrm As New frmListTracks With {.mGpxs = OneFile(lGpx), .mChoose = False}
            lFrm.Show()
            Dim lGrd As WinForm.DataGridViewPlus = lFrm.grdTracks
            lGrd.CurrentCell = lGrd.Rows(0).Cells(lFrm.trkNameDataGridViewTextBoxColumn.Index)
            lGrd.BeginEdit(True)
            lGrd.EditingControl.Text = "T9"
            lGrd.EndEdit()
            lFrm.ActiveControl = lFrm.cmdOk
            lFrm.cmdOk.PerformClick()
        End Using
        Assert.Equal({"T9"}, lGpx.trkCollection.Cast(Of XsdGpx.trkType).Select(Function(t) t.name).ToArray)
    End Sub

    <Fact>
    Public Sub WaypointListRenamedOutOfOrderKeepsItsOwnImage()
        ' the list is sorted by name: Mono's grid moved the row amid the edit and wrote the name twice
        Dim lGpx As New XsdGpx.gpx
        For i As Integer = 1 To 3
            Dim lWpt As New XsdGpx.wptType With {.name = "SW" & i, .lat = 45, .lon = 9}
            Using lBmp As New Bitmap(i, i), lMs As New MemoryStream
                lBmp.Save(lMs, Imaging.ImageFormat.Png)
                lWpt.extensions.wptoptions.image = Convert.ToBase64String(lMs.ToArray)
            End Using
            lGpx.wptCollection.Add(lWpt)
        Next
        Using lFrm As New frmListWaypoints With {.mGpxs = OneFile(lGpx), .mChoose = False}
            lFrm.Show()
            Dim lGrd As WinForm.DataGridViewPlus = lFrm.grdWaypoints
            lGrd.CurrentCell = lGrd.Rows(1).Cells(lFrm.wptNameDataGridViewTextBoxColumn.Index)
            lGrd.BeginEdit(True)
            lGrd.EditingControl.Text = "AAA"
            GetType(DataGridView).GetMethod("ProcessTabKey", BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(lGrd, {Keys.Tab})
            Assert.Equal({"SW1", "AAA", "SW3"}, lFrm.Dataset11.Waypoints.Rows.Cast(Of DataRow)().Select(Function(r) r("Name").ToString))
            Assert.Equal("AAA", lGrd.Rows(0).Cells(lFrm.wptNameDataGridViewTextBoxColumn.Index).Value)
            Assert.Equal(2, CType(lGrd.Rows(0).Cells(lFrm.wptImageDataGridViewImageColumn.Index).FormattedValue, Bitmap).Width)
        End Using
    End Sub

    <Fact>
    Public Sub ToponymListRenamedOutOfOrderByReturnOrTab()
        ' Return moved Mono's grid into the rows rebuilt for the sort (the program ended); on the last row it wrote the name twice
        Dim lTops As New AppPub.toponymFiles
        lTops.toponymFileCollection.Add().toponyms = New XsdToponyms.toponyms
        For Each lName As String In {"1", "2", "3"}
            lTops.toponymFileCollection(0).toponyms.toponymCollection.Add(New XsdToponyms.toponymType With {.name = lName, .lat = 45, .lon = 9})
        Next
        Using lFrm As New frmListToponyms With {.mToponyms = lTops, .mChoose = False, .mDatumMet = App.gStdDatum}
            lFrm.Show()
            Dim lGrd As WinForm.DataGridViewPlus = lFrm.grdToponyms
            lGrd.CurrentCell = lGrd.Rows(1).Cells(lFrm.topNameDataGridViewTextBoxColumn.Index)
            For Each lName As String In {"Alpha Peak", "0"}
                lGrd.BeginEdit(True)
                lGrd.EditingControl.Text = lName
                Key(lGrd, Keys.Enter)
            Next
            Assert.Equal({"0", "1", "3"}, Cells(lGrd, lFrm.topNameDataGridViewTextBoxColumn))
            ' Tab: the row went to its sorted place at once, the current cell stayed on its screen row (on another toponym)
            lGrd.CurrentCell = lGrd.Rows(1).Cells(lFrm.topNameDataGridViewTextBoxColumn.Index)
            lGrd.BeginEdit(True)
            lGrd.EditingControl.Text = "Zz"
            Key(lGrd, Keys.Tab)
            Assert.Equal({"0", "3", "Zz"}, Cells(lGrd, lFrm.topNameDataGridViewTextBoxColumn))
            Assert.Equal(New Point(lFrm.topSelectedDataGridViewCheckBoxColumn.Index, 2), lGrd.CurrentCellAddress)
            Assert.True(lGrd.CurrentCell.Selected)
        End Using
    End Sub

    <Fact>
    Public Sub WaypointListKeepsAWaypointTypedInItsNewRowWithTheFilesKeys()
        ' Return on the last row enters the new row: left untouched it is dropped, typed it is kept
        Dim lGpx As New XsdGpx.gpx
        lGpx.wptCollection.Add(New XsdGpx.wptType With {.name = "Hut", .lat = 45, .lon = 9})
        Using lFrm As New frmListWaypoints With {.mGpxs = OneFile(lGpx), .mChoose = False}
            lFrm.Show()
            Dim lGrd As WinForm.DataGridViewPlus = lFrm.grdWaypoints
            Dim lName As Integer = lFrm.wptNameDataGridViewTextBoxColumn.Index
            For Each lTyped As Boolean In {False, True}
                lGrd.CurrentCell = lGrd.Rows(0).Cells(lName)
                GetType(DataGridView).GetMethod("ProcessEnterKey", BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(lGrd, {Keys.Enter})
                For Each lCell In If(lTyped, {lFrm.wptNameDataGridViewTextBoxColumn, lFrm.wptLongitudeRadDataGridViewTextBoxColumn, lFrm.wptLatitudeRadDataGridViewTextBoxColumn}, {})
                    lGrd.CurrentCell = lGrd.CurrentRow.Cells(lCell.Index)
                    lGrd.BeginEdit(True)
                    lGrd.EditingControl.Text = If(lCell.Index = lName, "Spring", "0.5")
                    lGrd.EndEdit()
                Next
            Next
            lGrd.CurrentCell = lGrd.Rows(0).Cells(lName)
            Assert.Equal({"Hut -1 0", "Spring -1 1"}, lFrm.Dataset11.Waypoints.Rows.Cast(Of DataRow)().Select(Function(r) r("Name") & " " & r("IndexFil") & " " & r("IndexWpt")))
        End Using
    End Sub

    <Fact>
    Public Sub WaypointListKeepsAWaypointTypedInItsNewRowWhenAnotherIsDeleted()
        ' Mono's grid moved its list off the typed row amid the removal and nothing committed it; committed
        ' first, it sorts before the row selected, which must still be the one deleted
        Dim lGpx As New XsdGpx.gpx
        For Each lName As String In {"B", "C", "D"}
            lGpx.wptCollection.Add(New XsdGpx.wptType With {.name = lName, .lat = 45, .lon = 9})
        Next
        Using lFrm As New frmListWaypoints With {.mGpxs = OneFile(lGpx), .mChoose = False}
            lFrm.Show()
            Dim lGrd As WinForm.DataGridViewPlus = lFrm.grdWaypoints
            ' Delete of the untouched empty row, entered and selected: the grid lost its current cell and ended the program
            lGrd.CurrentCell = lGrd.Rows(3).Cells(lFrm.wptNameDataGridViewTextBoxColumn.Index)
            lGrd.Rows(3).Selected = True
            Key(lGrd, Keys.Delete)
            For Each lCell In {lFrm.wptNameDataGridViewTextBoxColumn, lFrm.wptLongitudeRadDataGridViewTextBoxColumn, lFrm.wptLatitudeRadDataGridViewTextBoxColumn}
                lGrd.CurrentCell = lGrd.Rows(3).Cells(lCell.Index)
                lGrd.BeginEdit(True)
                lGrd.EditingControl.Text = If(lCell Is lFrm.wptNameDataGridViewTextBoxColumn, "A", "0.5")
                lGrd.EndEdit()
            Next
            lGrd.Rows(1).Selected = True
            Key(lGrd, Keys.Delete)
            lFrm.ActiveControl = lFrm.cmdOk
            lFrm.cmdOk.PerformClick()
        End Using
        Assert.Equal({"B", "D", "A"}, lGpx.wptCollection.Cast(Of XsdGpx.wptType).Select(Function(w) w.name).ToArray)
    End Sub

    <Fact>
    Public Sub WaypointListRefusesALongitudeThatIsNotANumberInItsNewRow()
        ' Mono's grid committed the typed row without it (DBNull) and sorted it away from the cell still in
        ' its edit: the value corrected went into another waypoint, and Ok ended the program
        Dim lGpx As New XsdGpx.gpx
        For Each lName As String In {"Duomo", "SanSiro", "Navigli"}
            lGpx.wptCollection.Add(New XsdGpx.wptType With {.name = lName, .lat = 45, .lon = 9})
        Next
        Using lFrm As New frmListWaypoints With {.mGpxs = OneFile(lGpx), .mChoose = False}
            lFrm.Show()
            Dim lGrd As WinForm.DataGridViewPlus = lFrm.grdWaypoints
            Dim lType = Sub(column As DataGridViewColumn, text As String)
                            If column IsNot Nothing Then lGrd.CurrentCell = lGrd.Rows(3).Cells(column.Index) : lGrd.BeginEdit(True)
                            lGrd.EditingControl.Text = text
                            Key(lGrd, Keys.Tab)
                        End Sub
            lType(lFrm.wptNameDataGridViewTextBoxColumn, "BadLon")
            lType(lFrm.wptLongitudeRadDataGridViewTextBoxColumn, "abc")
            Assert.True(lGrd.IsCurrentCellInEditMode)
            Assert.Equal(3, lFrm.Dataset11.Waypoints.Rows.Count)
            lType(Nothing, "0.1")
            lType(lFrm.wptLatitudeRadDataGridViewTextBoxColumn, "0.8")
            lFrm.ActiveControl = lFrm.cmdOk
            lFrm.cmdOk.PerformClick()
        End Using
        Assert.Equal({"Duomo 9", "SanSiro 9", "Navigli 9", "BadLon 5.73"}, lGpx.wptCollection.Cast(Of XsdGpx.wptType).Select(Function(w) w.name & " " & Math.Round(w.lon, 2)).ToArray)
    End Sub

    <Fact>
    Public Sub TrialPerformanceShowsTheDemoTrackAndKeepsTheUsersFiles()
        Dim lGpx As New XsdGpx.gpx
        lGpx.trkCollection.Add(New XsdGpx.trkType With {.name = "Mine"})
        App.gGpxs = OneFile(lGpx)
        Using lFrm As New frmAttribTracksPerformance With {.mGpxs = App.gGpxs}
            RaiseAnswering(lFrm, "Form1_Load")
            Assert.Equal("demo.gpx", Path.GetFileName(lFrm.mGpxs.gpxFileCollection(0).fileNameGpx))
        End Using
        Assert.Equal(1, App.gGpxs.gpxFileCollection.Count)
        Assert.Equal("user.gpx", App.gGpxs.gpxFileCollection(0).fileNameGpx)
    End Sub

    <Fact>
    Public Sub PerformanceAscentAxisHoldsTheBars()
        ' short distances in feet, rates in metres an hour
        Dim lScale As Double = App.gShortDistanceScale, lNick As String = App.gShortDistanceNick
        App.gShortDistanceScale = 0.3048 : App.gShortDistanceNick = "ft"
        Dim lTimer As New Windows.Forms.Timer With {.Interval = 200}
        AddHandler lTimer.Tick, Sub()
                                    For Each f As Windows.Forms.Form In Windows.Forms.Application.OpenForms
                                        If f.GetType.Name.Contains("MessageBox") Then f.Close() : Exit For
                                    Next
                                End Sub
        lTimer.Start()
        Try
            Using lFrm As New frmAttribTracksPerformance With {.mGpxs = OneFile(New XsdGpx.gpx)}
                lFrm.Show()
                lFrm.cboYAxes.SelectedItem = Global.My.Resources.Messages.TrkGraAscent
                ' the demo track's ascent in feet, as its bar shows it
                Dim lAscent As Double = FunctionsGpx.TrkComputeData(lFrm.mGpxs.gpxFileCollection(0).gpxs.trkCollection(0), False, False).lAltTotUphill / 0.3048
                Assert.InRange(lFrm.graGraph.YScaleMax, lAscent, lAscent * 2)
                Assert.EndsWith("y => ft)", lFrm.graGraph.Title)
            End Using
        Finally
            lTimer.Stop()
            App.gShortDistanceScale = lScale : App.gShortDistanceNick = lNick
        End Try
    End Sub

End Class
