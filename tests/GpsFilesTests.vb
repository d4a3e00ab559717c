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
    ''' Runs a handler of a window while a timer answers the message box it ends with.
    ''' </summary>
    Private Shared Sub RaiseAnswering(ByVal frm As Object, ByVal handler As String)
        Dim lTimer As New Windows.Forms.Timer With {.Interval = 200}
        AddHandler lTimer.Tick, Sub()
                                                            For Each f As Windows.Forms.Form In Windows.Forms.Application.OpenForms
                                                                If f.GetType.Name.Contains("MessageBox") Then f.Close() : Exit For
                                                            Next
                                                        End Sub
        lTimer.Start()
        Try
            frm.GetType().GetMethod(handler, BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(frm, {frm, EventArgs.Empty})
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

End Class
