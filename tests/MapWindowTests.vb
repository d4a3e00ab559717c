Imports System.Drawing
Imports System.Drawing.Imaging
Imports System.IO
Imports System.Reflection
Imports Cartography
Imports Cartography.FunctionsCoord
Imports Xunit

' The map window (frmMap) on a map the test makes: a PNG calibrated in UTM zone 32N at one metre
' a pixel, saved as an OkMap map and opened as the ribbon opens it (mOperation LoadMap).
Public Class MapWindowTests

    ''' <summary>
    ''' The image's size in pixels. At one metre a pixel it also gives the map's extent in metres:
    ''' 400 m east and 300 m south of pixel (0, 0).
    ''' </summary>
    Private Const cWidth As Integer = 400
    Private Const cHeight As Integer = 300
    ' Pixel (0, 0) of the image lies at E 500000 N 5000300.
    Private Const cEast As Double = 500000
    Private Const cNorth As Double = 5000300

    ''' <summary>
    ''' Fills the global tables that the program's start would fill, so that the map window finds
    ''' its datums, presets and preferences.
    ''' </summary>
    Private Shared Sub LoadDefs()
        Dim lDefs As String = DataFolder()
        ' The data the program's start reads from its defs folder.
        Cartography.App.gConversionUnits = FunctionsXml.LoadConversionUnits(Path.Combine(lDefs, "ConversionUnits.xml"))
        Cartography.App.gDatums = FunctionsXml.LoadDatums(Path.Combine(lDefs, "Datums.xml"))
        Cartography.App.gProjections = FunctionsXml.LoadProjections(Path.Combine(lDefs, "Projections.xml"))
        Cartography.App.gProjectionPresets = FunctionsXml.LoadProjectionPresets(Path.Combine(lDefs, "ProjectionPresets.xml"))
        App.gGpss = FunctionsXml.LoadGpss(Path.Combine(lDefs, "Gpss.xml"))
        App.gGpxLoads = FunctionsXml.LoadGpxLoads(Path.Combine(lDefs, "GpxLoads.xml"))
        App.gGpxSaves = FunctionsXml.LoadGpxSaves(Path.Combine(lDefs, "GpxSaves.xml"))
        App.gMapsServers = FunctionsXml.LoadMapsServers(Path.Combine(lDefs, "MapsServers.xml"))
        App.gIndexedMaps = FunctionsXml.LoadIndexedMaps(Path.Combine(lDefs, "IndexedMaps.xml"))
        App.gIndexedGpxs = FunctionsXml.LoadIndexedGpxs(Path.Combine(lDefs, "IndexedGpxs.xml"))
        App.gRecentFilesPrj = FunctionsXml.LoadRecentFiles(Path.Combine(lDefs, "RecentFilesPrj.xml"))
        App.gRecentFilesMap = FunctionsXml.LoadRecentFiles(Path.Combine(lDefs, "RecentFilesMap.xml"))
        App.gRecentFilesGpx = FunctionsXml.LoadRecentFiles(Path.Combine(lDefs, "RecentFilesGpx.xml"))
        App.gRecentFilesTop = FunctionsXml.LoadRecentFiles(Path.Combine(lDefs, "RecentFilesTop.xml"))
        App.gRecentFilesPho = FunctionsXml.LoadRecentFiles(Path.Combine(lDefs, "RecentFilesPho.xml"))
        ' WGS 84 is looked up by id 6326 and also used as the GPX datum. The map datum and the
        ' expected coordinates in the tests below come from it.
        App.gStdDatum = Cartography.FunctionsXml.GetDatumById(Cartography.App.gDatums, 6326)
        App.gGpxDatum = App.gStdDatum
        App.gPreferences = New XsdPreferences.preferences
        ' Fresh preferences get their default values. OpenMap then changes only mapSettingsOnLoad.
        App.SetDefaultValuePreferences()
        App.gDemManager = New GdalDemManager
        ' The DEM folder is pointed at the temp path.
        App.gDirDem = Path.GetTempPath()
        ' The main window as the start leaves it: its quick access buttons, which the map's menus update.
        GetType(frmMdi).GetMethod("DefineRibbonQuickMenu", BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(Global.My.MyProject.Forms.frmMdi, Nothing)
        ' And the pens and brushes the map layers are drawn with.
        GetType(frmMdi).GetMethod("DefinePens", BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(Global.My.MyProject.Forms.frmMdi, Nothing)
    End Sub

    ''' <summary>
    ''' The map window on the test map, at zoom 0.1 (kept as the map's settings, which the window
    ''' applies on load: a trial copy zooms no further than 0.2).
    ''' </summary>
    Private Shared Function OpenMap() As frmMap
        ' Each call reloads the definitions and writes a new map into a new folder, so tests do
        ' not share map files.
        LoadDefs()
        Dim lDir As String = Path.Combine(Path.GetTempPath(), Guid.NewGuid().ToString("N"))
        Directory.CreateDirectory(lDir)
        Using lBmp As New Bitmap(cWidth, cHeight)
            Using g As Graphics = Graphics.FromImage(lBmp)
                g.Clear(Color.SteelBlue)
            End Using
            lBmp.Save(Path.Combine(lDir, "utm.png"), ImageFormat.Png)
        End Using
        Dim lMap As New XsdMap.map With {.version = "2.1", .filename = "utm.png"}
        lMap.size.width = cWidth : lMap.size.height = cHeight
        lMap.datum = Cartography.FunctionsMap.CopyDatum(App.gStdDatum)
        lMap.projectionPreset = Cartography.FunctionsMap.CopyProjectionPreset(Cartography.FunctionsXml.GetProjectionPresetByIdProjectionPreset(Cartography.App.gProjectionPresets, 32632))
        For Each p As Point In {New Point(0, 0), New Point(cWidth, 0), New Point(cWidth, cHeight), New Point(0, cHeight)}
            ' Rows grow downward: the corner (400, 300) becomes E 500400 N 5000000.
            Dim g As GeoCoordRad = New CartMeters(cEast + p.X, cNorth - p.Y).ProjectionInverse(App.gStdDatum, lMap.projectionPreset.projection)
            lMap.gref.grefpntCollection.Add(New XsdMap.grefpntType With {.x = p.X, .y = p.Y, .lon = Functions.RadToDeg(g.Longitude), .lat = Functions.RadToDeg(g.Latitude)})
        Next
        Dim lFile As String = Path.Combine(lDir, "utm.okm")
        FunctionsXml.SaveMap(lMap, lFile)
        ' With settings applied on load, the zoom saved next is used when the window opens the
        ' map.
        App.gPreferences.general.mapSettingsOnLoad = True
        Dim lSets As New FunctionsMapSets With {.ZoomFactor = 0.1, .ScrollPosition = New Point(0, 0)}
        ' The settings are saved for the map file, so the window opens it at zoom 0.1 with no
        ' scroll. Every screen pixel is then ten image pixels.
        lSets.SaveMapSettings(lFile)

        Dim lForm As New frmMap With {.mOperation = App.OperazioneType.LoadMap, .mFileName = lFile}
        ' Show starts the load, and DoEvents lets the window finish the work queued by showing
        ' before the test uses it.
        lForm.Show()
        Windows.Forms.Application.DoEvents()
        Return lForm
    End Function

    Private Shared Function Invoke(ByVal lForm As frmMap, ByVal lName As String, ParamArray lArgs() As Object) As Object
        ' Calls a non-public instance method of frmMap by name, with the given arguments.
        Return GetType(frmMap).GetMethod(lName, BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(lForm, lArgs)
    End Function

    <Fact>
    Public Sub PixelToCoordinateAndBackOnALoadedMap()
        Dim lForm As frmMap = OpenMap()
        Try
            Assert.Equal(App.eVisType.RasterMap, lForm.mVisualization)
            ' At zoom 0.1 a screen pixel is ten image pixels, ten metres.
            Dim lMeters As CartMeters = CType(Invoke(lForm, "LPixToDist", New Point(20, 10)), CartMeters)
            Assert.Equal(cEast + 200, lMeters.X, 3)
            Assert.Equal(cNorth - 100, lMeters.Y, 3)
            Dim lGeo As GeoCoordRad = lMeters.ProjectionInverse(lForm.mMapDatum, lForm.mMap.projectionPreset.projection)
            ' The coordinate is projected forward again and turned back into a screen pixel, which
            ' must be the pixel first clicked.
            Dim lBack As Point = CType(Invoke(lForm, "LDistToPix", lGeo.ProjectionForward(lForm.mMapDatum, lForm.mMap.projectionPreset.projection)), Point)
            Assert.Equal(New Point(20, 10), lBack)
        Finally
            ' Clearing the modified flag stops Close from asking to save the map.
            lForm.mFlModMap = False
            lForm.Close()
        End Try
    End Sub

    <Fact>
    Public Sub DistanceToolMeasuresBetweenTwoClicks()
        Dim lForm As frmMap = OpenMap()
        Try
            lForm.mnuToolDistance()
            ' Two clicks 30 and 40 screen pixels apart: 300 and 400 metres of the UTM grid.
            Invoke(lForm, "picImage_MouseDown", lForm.picImage, New Windows.Forms.MouseEventArgs(Windows.Forms.MouseButtons.Left, 1, 0, 0, 0))
            Invoke(lForm, "picImage_MouseDown", lForm.picImage, New Windows.Forms.MouseEventArgs(Windows.Forms.MouseButtons.Left, 1, 40, 30, 0))
            ' The running total is a private field, read through reflection.
            Dim lTotal As Double = CDbl(GetType(frmMap).GetField("mDistanceTotal", BindingFlags.Instance Or BindingFlags.NonPublic).GetValue(lForm))
            ' 500 m of grid near the central meridian, where the UTM scale is 0.9996: 500.2 m on the ground.
            Assert.Equal(500 / 0.9996, lTotal, 0)
        Finally
            lForm.mFlModMap = False
            lForm.Close()
        End Try
    End Sub

    ' A click of the new track tool adds a point; the GPX file is marked modified (so closing asks to save it) and its bounds take the point.
    <Fact>
    Public Sub NewTrackClickMarksTheGpxFileModified()
        Dim lForm As frmMap = OpenMap()
        ' The global GPX list is kept and a fresh list of one empty file is put in its place.
        ' Finally puts the original back.
        Dim lGpxs As AppPub.gpxFiles = App.gGpxs
        App.gGpxs = New AppPub.gpxFiles
        App.gGpxs.gpxFileCollection.Add()
        App.gGpxs.gpxFileCollection(0).gpxs = New XsdGpx.gpx
        Try
            lForm.mnuToolNewTrack()
            ' Screen (40, 30) is image (400, 300), the map's bottom right corner.
            Invoke(lForm, "picImage_MouseDown", lForm.picImage, New Windows.Forms.MouseEventArgs(Windows.Forms.MouseButtons.Left, 1, 40, 30, 0))
            Dim lGpx As XsdGpx.gpx = App.gGpxs.gpxFileCollection(0).gpxs
            Dim lPt As XsdGpx.wptType = lGpx.trkCollection(0).trksegCollection(0).trkptCollection(0)
            Assert.True(App.gGpxs.gpxFileCollection(0).flModGpx)
            ' With one point only, the file's bounds shrink onto it, so maxlat equals the point's
            ' latitude.
            Assert.Equal(lPt.lat, lGpx.metadata.bounds.maxlat)
        Finally
            App.gGpxs = lGpxs
            lForm.mFlModMap = False
            lForm.Close()
        End Try
    End Sub

    <Fact>
    Public Sub RouteDialogLoadsAndWritesTheLinePattern()
        Dim lForm As frmMap = OpenMap()
        Dim lRte As New XsdGpx.rteType With {.name = "Walk"}
        lRte.extensions.line.pattern = "Dash"
        App.gGpxs = New AppPub.gpxFiles
        App.gGpxs.gpxFileCollection.Add()
        App.gGpxs.gpxFileCollection(0).gpxs = New XsdGpx.gpx
        App.gGpxs.gpxFileCollection(0).gpxs.rteCollection.Add(lRte)
        ' The current annotations are replaced by a single route entry. With the item's Tag 0,
        ' Modify opens the dialog for that entry.
        GetType(frmMap).GetField("mAnnotationsCurrent", BindingFlags.Instance Or BindingFlags.NonPublic).SetValue(lForm, New List(Of frmMap.Annotation) From {New frmMap.Annotation With {.type = frmMap.AnnotationType.route}})
        Dim lShown As String = Nothing
        Dim lTimer As New Windows.Forms.Timer With {.Interval = 200}
        ' The handler stops the timer as soon as it finds the route dialog, so the dialog is
        ' answered only once. It records the pattern shown, then writes Dot and presses OK.
        AddHandler lTimer.Tick, Sub()
                                                            For Each f As Windows.Forms.Form In Windows.Forms.Application.OpenForms
                                                                If TypeOf f Is frmAttribRoute Then
                                                                    lTimer.Stop()
                                                                    CType(f, frmAttribRoute).TabControl1.SelectedTab = CType(f, frmAttribRoute).tabLine
                                                                    lShown = CType(f, frmAttribRoute).cboLinePattern.Text
                                                                    CType(f, frmAttribRoute).cboLinePattern.Text = "Dot"
                                                                    CType(f, frmAttribRoute).cmdOk.PerformClick()
                                                                    Exit For
                                                                End If
                                                            Next
                                                        End Sub
        Try
            lTimer.Start()
            ' The call returns only after the modal dialog is closed by the timer.
            Invoke(lForm, "cmnObjModifySubItem_Click", New Windows.Forms.ToolStripMenuItem With {.Tag = 0}, EventArgs.Empty)
            Assert.Equal("Dash", lShown)
            Assert.Equal("Dot", lRte.extensions.line.pattern)
            Assert.Equal(0, lRte.linkCollection.Count) ' no empty link added
            Assert.Null(lRte.extensions.line.color) ' no colour of its own: none written
        Finally
            lTimer.Stop()
            lForm.mFlModMap = False
            lForm.Close()
        End Try
    End Sub

    <Fact>
    Public Sub MapFileInTheMapNamespaceLoadsWhole()
        ' An .okm as its schema has it: every element in the map namespace.
        Dim lFile As String = Path.Combine(Path.GetTempPath(), Guid.NewGuid().ToString("N") & ".okm")
        ' Every element lies in the map namespace, as a schema-valid .okm has it.
        File.WriteAllText(lFile, "<?xml version=""1.0""?><map version=""2.1"" xmlns=""http://www.belrifen.it/xsd/map/2/1"">" &
            "<size><width>400</width><height>300</height></size><datum><idDatum>6326</idDatum><name>WGS 84</name></datum>" &
            "<projectionPreset><idProjectionPreset>32632</idProjectionPreset><name>UTM 32N</name></projectionPreset>" &
            "<gridGeo><lonIncrement>60</lonIncrement><latIncrement>30</latIncrement></gridGeo></map>")
        Dim lMap As XsdMap.map = FunctionsXml.LoadMap(lFile, FunctionsMapLoad.BatchModeType.Batch)
        Assert.Equal(400, lMap.size.width)
        Assert.Equal(6326, lMap.datum.idDatum)
        Assert.Equal(32632, lMap.projectionPreset.idProjectionPreset)
        Assert.Equal(30, lMap.gridGeo.latIncrement)
    End Sub

    Private Shared Sub Click(ByVal lForm As frmMap, ByVal lButton As String)
        ' A Button field declared WithEvents in Visual Basic is compiled as a property, so it is
        ' found with GetProperty and clicked.
        CType(GetType(frmMap).GetProperty(lButton, BindingFlags.Instance Or BindingFlags.NonPublic).GetValue(lForm), Windows.Forms.Button).PerformClick()
    End Sub

    <Fact>
    Public Sub NewRasterMapCalibratedWithTwoPoints()
        LoadDefs()
        ' Large enough for its window that the fit zoom of a new map stays under the trial limit.
        Dim lFile As String = Path.Combine(Path.GetTempPath(), Guid.NewGuid().ToString("N") & ".png")
        ' 4000 x 3000 pixels in a 600 x 400 window keeps the zoom that fits the whole map small.
        Using lBmp As New Bitmap(4000, 3000)
            lBmp.Save(lFile, ImageFormat.Png)
        End Using
        ' NewRasterMap opens the image without calibration, and the calibration buttons below take
        ' the points.
        Dim lForm As New frmMap With {.mOperation = App.OperazioneType.NewRasterMap, .mFileName = lFile, .Size = New Size(600, 400)}
        lForm.Show()
        Windows.Forms.Application.DoEvents()
        Try
            ' The coordinate box the calibration points are typed into is a non-public property of
            ' the window.
            Dim lBox As Coordinate = CType(GetType(frmMap).GetProperty("cntCoordinate", BindingFlags.Instance Or BindingFlags.NonPublic).GetValue(lForm), Coordinate)
            Click(lForm, "cmdPointTopLeft")
            lBox.LongitudeDeg = 9.0 : lBox.LatitudeDeg = 45.3
            Click(lForm, "cmdAddPoint")
            Click(lForm, "cmdPointBottomRight")
            lBox.LongitudeDeg = 9.4 : lBox.LatitudeDeg = 45.0
            ' Accept keeps the coordinates still in the box for the second point. The two points
            ' span 0.4 by 0.3 degrees over 4000 by 3000 pixels: the same scale both ways.
            Click(lForm, "cmdAccept")
            Assert.Equal(App.eVisType.RasterMap, lForm.mVisualization)
            ' The two points give the whole bounds: 9 to 9.4 E and 45 to 45.3 N.
            Assert.Equal(9.0, CDbl(lForm.mMap.metadata.bounds.minlon), 6)
            Assert.Equal(45.0, CDbl(lForm.mMap.metadata.bounds.minlat), 6)
            Assert.Equal(9.4, CDbl(lForm.mMap.metadata.bounds.maxlon), 6)
            Assert.Equal(45.3, CDbl(lForm.mMap.metadata.bounds.maxlat), 6)
        Finally
            lForm.mFlModMap = False
            lForm.Close()
        End Try
    End Sub

    <Fact>
    Public Sub CoordinateMenuSetsAndResetsTheRoutingPoints()
        Dim lForm As frmMap = OpenMap()
        ' mCurrentMouse holds the pointer position that the menu commands use, so setting it
        ' stands in for a right click at that place.
        Dim lMouse As FieldInfo = GetType(frmMap).GetField("mCurrentMouse", BindingFlags.Instance Or BindingFlags.NonPublic)
        Try
            ' The routing points are cleared first, so points left by another test cannot change
            ' the count.
            Global.My.MyProject.Forms.frmMdi.mCooRouting = Nothing
            lMouse.SetValue(lForm, New Point(20, 10))
            lForm.cmnCooRoutingToHere.PerformClick()
            lMouse.SetValue(lForm, New Point(40, 30))
            lForm.cmnCooRoutingFromHere.PerformClick()
            ' From here goes first: 400 m east and 300 m south of the point set with To here.
            Dim lPoints As List(Of GeoCoordRad) = Global.My.MyProject.Forms.frmMdi.mCooRouting
            Assert.Equal(2, lPoints.Count)
            ' The first point, From here at screen (40, 30), is image (400, 300), which is E
            ' 500400 N 5000000.
            Dim lFirst As CartMeters = lPoints(0).ProjectionForward(App.gStdDatum, lForm.mMap.projectionPreset.projection)
            Assert.Equal(cEast + 400, lFirst.X, 3)
            Assert.Equal(cNorth - 300, lFirst.Y, 3)
            ' The second point, To here at screen (20, 10), lies 200 m further north on the grid,
            ' so its latitude is higher.
            Assert.True(lPoints(1).Latitude > lPoints(0).Latitude)
            lForm.cmnCooRoutingReset.PerformClick()
            Assert.Null(Global.My.MyProject.Forms.frmMdi.mCooRouting)
        Finally
            lForm.mFlModMap = False
            lForm.Close()
        End Try
    End Sub

    ''' <summary>Runs a job of the map window while a timer answers each modal window it opens.</summary>
    Private Shared Sub RunAnswering(ByVal lJob As Action, ByVal lAnswer As Action(Of Windows.Forms.Form))
        ' Unlike the route test's timer, this one keeps running until the job returns, so a chain
        ' of modal windows is answered one after another.
        Dim lTimer As New Windows.Forms.Timer With {.Interval = 200}
        AddHandler lTimer.Tick, Sub()
                                                            ' OpenForms is copied to an array first, because an
                                                            ' answer may close a form while the list is being
                                                            ' walked.
                                                            For Each f As Windows.Forms.Form In Windows.Forms.Application.OpenForms.Cast(Of Windows.Forms.Form)().ToArray()
                                                                ' Only modal forms are answered, at most one per
                                                                ' tick.
                                                                If f.Modal Then lAnswer(f) : Exit For
                                                            Next
                                                        End Sub
        lTimer.Start()
        Try
            lJob()
        Finally
            lTimer.Stop()
        End Try
    End Sub

    ''' <summary>Runs the object menu's Modify on the one object of its kind, answering its dialog.</summary>
    Private Shared Sub ModifyAnswering(ByVal lForm As frmMap, ByVal lType As frmMap.AnnotationType, ByVal lAnswer As Action(Of Windows.Forms.Form))
        ' A single annotation of the given type stands in as the object under the pointer. The
        ' item's Tag 0 picks it for Modify.
        GetType(frmMap).GetField("mAnnotationsCurrent", BindingFlags.Instance Or BindingFlags.NonPublic).SetValue(lForm, New List(Of frmMap.Annotation) From {New frmMap.Annotation With {.type = lType}})
        RunAnswering(Sub() Invoke(lForm, "cmnObjModifySubItem_Click", New Windows.Forms.ToolStripMenuItem With {.Tag = 0}, EventArgs.Empty), lAnswer)
    End Sub

    <Fact>
    Public Sub TrackDialogKeepsTheColoursOfTabsNotInFront()
        Dim lForm As frmMap = OpenMap()
        ' One colour array is set on four colours of the track, so each one left alone must still
        ' equal it afterwards.
        Dim lRed As Byte() = {255, 0, 0}
        Dim lTrk As New XsdGpx.trkType With {.name = "Ride"}
        lTrk.extensions.line.color = lRed
        lTrk.extensions.trkoptions.proxCircle.fill.color = lRed
        lTrk.extensions.trkoptions.band.fill.color = lRed
        lTrk.extensions.trkoptions.bearing.line.color = lRed
        App.gGpxs = New AppPub.gpxFiles
        App.gGpxs.gpxFileCollection.Add().gpxs = New XsdGpx.gpx
        App.gGpxs.gpxFileCollection(0).gpxs.trkCollection.Add(lTrk)
        Try
            ' A reset of the band colour on its tab, then OK on the proximity tab.
            ModifyAnswering(lForm, frmMap.AnnotationType.track, Sub(f)
                                                                    Dim d As frmAttribTrack = CType(f, frmAttribTrack)
                                                                    d.TabControl1.SelectedTab = d.tabBand
                                                                    ' The band colour is reset on its own tab. OK is
                                                                    ' then pressed with the proximity tab in front, so
                                                                    ' the line, proximity and bearing colours come from
                                                                    ' tabs that are not shown.
                                                                    d.cmdResetBandColor.PerformClick()
                                                                    d.TabControl1.SelectedTab = d.tabProximity
                                                                    d.cmdOk.PerformClick()
                                                                End Sub)
            Assert.Equal(lRed, lTrk.extensions.line.color)
            Assert.Equal(lRed, lTrk.extensions.trkoptions.proxCircle.fill.color)
            Assert.Equal(lRed, lTrk.extensions.trkoptions.bearing.line.color)
            ' The reset band colour must come back as Nothing.
            Assert.Null(lTrk.extensions.trkoptions.band.fill.color)
        Finally
            lForm.mFlModMap = False
            lForm.Close()
        End Try
    End Sub

    <Fact>
    Public Sub PhotoModifyWritesTheFieldsOfThePhoto()
        Dim lForm As frmMap = OpenMap()
        ' One photo file with one photo: the photo annotation's default index points at it.
        Dim lPho As New XsdPhotos.photoType With {.title = "Bridge"}
        App.gPhotos = New AppPub.photoFiles
        App.gPhotos.photoFileCollection.Add().photos = New XsdPhotos.photos
        App.gPhotos.photoFileCollection(0).photos.photoCollection.Add(lPho)
        Dim lShown As String = Nothing
        Try
            ModifyAnswering(lForm, frmMap.AnnotationType.photo, Sub(f)
                                                                    Dim d As frmAttribSelPhoto = CType(f, frmAttribSelPhoto)
                                                                    ' The title the dialog shows is read before it is
                                                                    ' overwritten, proving the dialog was loaded from
                                                                    ' the photo.
                                                                    lShown = d.txtTitle.Text
                                                                    d.txtTitle.Text = "Old bridge"
                                                                    d.txtComment.Text = "At dawn"
                                                                    d.cmdOk.PerformClick()
                                                                End Sub)
            Assert.Equal("Bridge", lShown)
            Assert.Equal("Old bridge", lPho.title)
            Assert.Equal("At dawn", lPho.comment)
        Finally
            lForm.mFlModMap = False
            lForm.Close()
        End Try
    End Sub

    <Fact>
    Public Sub TrackGenerationGetsTheAreaInTheMapProjection()
        Dim lForm As frmMap = OpenMap()
        Try
            ' The area tool adds a point for each click, at screen (0, 0), (40, 0) and (40, 30).
            ' These are image (0, 0), (400, 0) and (400, 300), that is N 5000300 for the first two
            ' and E 500400 for the last two.
            lForm.mnuToolArea()
            For Each p As Point In {New Point(0, 0), New Point(40, 0), New Point(40, 30)}
                Invoke(lForm, "picImage_MouseDown", lForm.picImage, New Windows.Forms.MouseEventArgs(Windows.Forms.MouseButtons.Left, 1, p.X, p.Y, 0))
            Next
            Dim lArea As List(Of CartMeters) = Nothing
            ' The track generation window is modal. The answer takes its area points and closes
            ' it, which lets mnuGpxTrackGen return.
            RunAnswering(AddressOf lForm.mnuGpxTrackGen, Sub(f)
                                                                                                          lArea = CType(f, frmMapTrackGen).mAreaPoints
                                                                                                          f.Close()
                                                                                                      End Sub)
            ' The third click, (40, 30) on screen at zoom 0.1, is E 500400 N 5000000 of the map's grid.
            Assert.Equal(cEast + 400, lArea(2).X, 3)
            Assert.Equal(cNorth - 300, lArea(2).Y, 3)
        Finally
            lForm.mFlModMap = False
            lForm.Close()
        End Try
    End Sub

    <Fact>
    Public Sub TrackBearingKeyMissingFromTheDescription()
        ' The bearing line takes Double.MinValue as "no course": a point without one uses its azimuth.
        Assert.Equal(Double.MinValue, App.ExtractDecimalAfterKey("ele=12", "course="))
        ' The value after the key is read up to the semicolon, and its sign is kept.
        Assert.Equal(-12.5, App.ExtractDecimalAfterKey("heading(T)=-12.5;", "heading(T)="))
    End Sub

    <Fact>
    Public Sub MapImageTypesAreThoseThe3DViewerReads()
        Dim lForm As frmMap = OpenMap()
        Try
            ' The file's extension is lowered before it is looked up in the list of image types
            ' for the 3D viewer.
            Assert.Contains(Path.GetExtension(lForm.mMap.filename).ToLowerInvariant, App.c3DMapsExt)
        Finally
            lForm.mFlModMap = False
            lForm.Close()
        End Try
    End Sub

    <Fact>
    Public Sub ShapefileWithoutPrjAsksItsCoordinateSystem()
        Dim lForm As frmMap = OpenMap()
        Dim lDir As String = Path.Combine(Path.GetTempPath(), Guid.NewGuid().ToString("N"))
        Directory.CreateDirectory(lDir)
        Try
            ' A point at 9 E 45 N written in degrees, its .prj removed.
            Dim lSrc As New XsdMap.map With {.datum = lForm.mMap.datum, .projectionPreset = lForm.mMap.projectionPreset, .vect = New XsdMap.vectType}
            lSrc.vect.themeCollection.Add(FunctionsVect.SetThemeDefault("Peaks"))
            lSrc.vect.themeCollection(0).pointsCollection.Add(New XsdMap.pointType With {.x = 9D, .y = 45D})
            FunctionsVectFiles.SaveMapToShp(lSrc, lDir, "")
            Dim lShp As String = Directory.GetFiles(lDir, "*.shp")(0)
            ' Without its .prj file, the import cannot learn the coordinate system from the file
            ' and asks for it in the wizard.
            File.Delete(Path.ChangeExtension(lShp, ".prj"))
            Dim lPages As New List(Of String)
            ' Reads a private field of the WinForms FileDialog by name.
            Dim lField As Func(Of Object, String, Object) = Function(o, n) GetType(Windows.Forms.FileDialog).GetField(n, BindingFlags.Instance Or BindingFlags.NonPublic).GetValue(o)
            RunAnswering(AddressOf lForm.mnuImportVect,
                Sub(f)
                    ' Each modal window's type name is recorded, so the order of the pages can be
                    ' checked afterwards.
                    lPages.Add(f.GetType().Name)
                    If TypeOf f Is frmSelectVectShapeMap Then CType(f, frmSelectVectShapeMap).cmdAccept.PerformClick()
                    If TypeOf f Is frmSelectCoordSystem Then CType(f, frmSelectCoordSystem).optGeographic.Checked = True : CType(f, frmSelectCoordSystem).cmdNext.PerformClick()
                    If TypeOf f Is frmSelectDatum Then CType(f, frmSelectDatum).cmdEnd.PerformClick()
                    ' From the second window on, the answers above are all that is needed. Only
                    ' the first window, the file dialog, goes on to the code below.
                    If lPages.Count > 1 Then Exit Sub
                    ' Mono's file dialog: the file's name typed, then Open.
                    Dim lDlg As Object = f.GetType().GetField("owner", BindingFlags.Instance Or BindingFlags.NonPublic).GetValue(f)
                    CType(lField(lDlg, "fileNameComboBox"), Windows.Forms.ComboBox).Text = lShp
                    CType(lField(lDlg, "openSaveButton"), Windows.Forms.Button).PerformClick()
                End Sub)
            Assert.Equal({"DialogForm", "frmSelectVectShapeMap", "frmSelectCoordSystem", "frmSelectDatum"}, lPages)
            Dim lPt As XsdMap.pointType = lForm.mMap.vect.themeCollection(0).pointsCollection(0)
            ' The imported point must land where 9 E 45 N projects in the map's projection, within
            ' 0.1 m.
            Dim lUtm As CartMeters = New GeoCoordRad(Functions.DegToRad(9), Functions.DegToRad(45), 0).ProjectionForward(lForm.mMapDatum, lForm.mMap.projectionPreset.projection)
            Assert.Equal(lUtm.X, CDbl(lPt.x), 1)
            Assert.Equal(lUtm.Y, CDbl(lPt.y), 1)
        Finally
            lForm.mFlModMap = False
            lForm.Close()
            Directory.Delete(lDir, True)
        End Try
    End Sub

    <Fact>
    Public Sub AutoInfoTipsTheObjectUnderThePointer()
        Dim lForm As frmMap = OpenMap()
        ' A waypoint at image pixel (200, 100): screen pixel (20, 10) at zoom 0.1.
        Dim lGeo As GeoCoordRad = New CartMeters(cEast + 200, cNorth - 100).ProjectionInverse(App.gStdDatum, lForm.mMap.projectionPreset.projection)
        App.gGpxs = New AppPub.gpxFiles
        App.gGpxs.gpxFileCollection.Add().gpxs = New XsdGpx.gpx
        App.gGpxs.gpxFileCollection(0).gpxs.wptCollection.Add(New XsdGpx.wptType With {.name = "Hut", .lon = Functions.RadToDeg(lGeo.Longitude), .lat = Functions.RadToDeg(lGeo.Latitude)})
        Try
            ' The layers are drawn first, so the waypoint is on the picture before the pointer
            ' moves over it.
            lForm.DrawLayers(lForm.picImage, False, False, False, False, True, False, False)
            Dim lMove As Func(Of Integer, Integer, String) =
                Function(x, y)
                    ' The move runs the window's own handler, and the tip is then read from its
                    ' private ToolTip1 for the picture box.
                    Invoke(lForm, "picImage_MouseMove", lForm.picImage, New Windows.Forms.MouseEventArgs(Windows.Forms.MouseButtons.None, 0, x, y, 0))
                    Return CType(GetType(frmMap).GetProperty("ToolTip1", BindingFlags.Instance Or BindingFlags.NonPublic).GetValue(lForm), Windows.Forms.ToolTip).GetToolTip(lForm.picImage)
                End Function
            ' Auto info is switched on only when it is off, because the menu command toggles it.
            If Not lForm.mView.AutoInfoChecked Then lForm.mnuModeAutoInfo()
            Assert.Contains("Hut", lMove(20, 10))
            ' An empty place takes the tip away; with Auto info off the waypoint has none.
            Assert.Equal("", lMove(20, 25))
            ' A second toggle turns Auto info off again.
            lForm.mnuModeAutoInfo()
            Assert.Equal("", lMove(20, 10))
        Finally
            lForm.mFlModMap = False
            lForm.Close()
        End Try
    End Sub

    <Fact>
    Public Sub MapFollowingThePositionDrawsTheGpxLayerAtItsNewPlace()
        Dim lForm As frmMap = OpenMap()
        ' A window lower than the map (30 pixels high at zoom 0.1), so that the map pans; it follows the position
        ' as the preferences' default says.
        lForm.Size = New Size(30, 40)
        Windows.Forms.Application.DoEvents()
        ' A waypoint at image pixel (200, 200), below the window before the pan, and the position there.
        Dim lGeo As GeoCoordRad = New CartMeters(cEast + 200, cNorth - 200).ProjectionInverse(App.gStdDatum, lForm.mMap.projectionPreset.projection)
        App.gGpxs = New AppPub.gpxFiles
        App.gGpxs.gpxFileCollection.Add().gpxs = New XsdGpx.gpx
        App.gGpxs.gpxFileCollection(0).gpxs.wptCollection.Add(New XsdGpx.wptType With {.name = "Hut", .lon = Functions.RadToDeg(lGeo.Longitude), .lat = Functions.RadToDeg(lGeo.Latitude)})
        ' The navigation position is given in the standard datum.
        App.gNmeDatum = App.gStdDatum
        Try
            lForm.DrawLayers(lForm.picImage, False, False, False, False, True, False, False)
            ' A simulated source is made active, and the coordinate it reports is the waypoint's
            ' position.
            App.gNavigation.active = GPSComm.ActiveType.ActiveSimFile
            App.gNavigation.coordinate = lGeo
            ' What a fix redraws (RefreshNavigationData): the navigation layer; the map centres on the position.
            lForm.DrawLayers(lForm.picImage, False, False, False, False, False, False, True)
            ' The waypoint's screen pixel is worked out again after the pan. The GPX layer's
            ' objects must be found there, not at the old place.
            Dim lNow As Point = CType(Invoke(lForm, "LDistToPix", lGeo.ProjectionForward(lForm.mMapDatum, lForm.mMap.projectionPreset.projection)), Point)
            Assert.Contains(CType(Invoke(lForm, "GetAnnotationsCurrent", lNow.X, lNow.Y, 10), List(Of frmMap.Annotation)), Function(a) a.type = frmMap.AnnotationType.waypoint)
        Finally
            ' Navigation is switched off in Finally, so later tests do not follow a position.
            App.gNavigation.active = GPSComm.ActiveType.NoActive
            lForm.mFlModMap = False
            lForm.Close()
        End Try
    End Sub

    <Fact>
    Public Sub WaypointWithAnUnreadablePhotoLeavesTheOthersDrawn()
        Dim lForm As frmMap = OpenMap()
        Dim lGeo As GeoCoordRad = New CartMeters(cEast + 200, cNorth - 100).ProjectionInverse(App.gStdDatum, lForm.mMap.projectionPreset.projection)
        App.gGpxs = New AppPub.gpxFiles
        App.gGpxs.gpxFileCollection.Add().gpxs = New XsdGpx.gpx
        Dim lPhoto As New XsdGpx.wptType With {.name = "Photo", .lon = Functions.RadToDeg(lGeo.Longitude), .lat = Functions.RadToDeg(lGeo.Latitude)}
        ' The image path does not lead to a readable photo, so drawing this waypoint runs into a
        ' failure.
        lPhoto.extensions.wptoptions.image = "not a photo"
        App.gGpxs.gpxFileCollection(0).gpxs.wptCollection.Add(lPhoto)
        ' A second waypoint at the same place must still be drawn after the first one fails.
        App.gGpxs.gpxFileCollection(0).gpxs.wptCollection.Add(New XsdGpx.wptType With {.name = "Hut", .lon = lPhoto.lon, .lat = lPhoto.lat})
        Try
            lForm.DrawLayers(lForm.picImage, False, False, False, False, True, False, False)
            ' Screen (20, 10) at zoom 0.1 is image (200, 100), where both waypoints lie.
            Assert.Contains(CType(Invoke(lForm, "GetAnnotationsCurrent", 20, 10, 10), List(Of frmMap.Annotation)), Function(a) a.type = frmMap.AnnotationType.waypoint)
        Finally
            lForm.mFlModMap = False
            lForm.Close()
        End Try
    End Sub

    <Fact>
    Public Sub TrackPointsAfterOneThatCannotBeProjectedKeepTheirPlace()
        Dim lForm As frmMap = OpenMap()
        ' An orthographic projection centred on image pixel (200, 150) with the UTM grid's false values:
        ' the far side of the globe cannot be projected.
        Dim lProj As XsdMap.projectionType = lForm.mMap.projectionPreset.projection
        ' lProj keeps the UTM projection, so the track points below are still placed from UTM grid
        ' values after the map's projection is replaced.
        Dim lCenter As GeoCoordRad = New CartMeters(cEast + 200, cNorth - 150).ProjectionInverse(App.gStdDatum, lProj)
        lForm.mMap.projectionPreset.projection = New XsdMap.projectionType With {.idProjection = 9840, .idUnit = lProj.idUnit,
            .centerLon = CDec(Functions.RadToDeg(lCenter.Longitude)), .centerLat = CDec(Functions.RadToDeg(lCenter.Latitude)),
            .falseEasting = CDec(cEast + 200), .falseNorthing = CDec(cNorth - 150)}
        ' A selected track: image pixel (100, 100), a point on the far side, image pixel (300, 200).
        Dim lSeg As New XsdGpx.trksegType
        ' The middle point is the antipode of the centre: longitude plus pi and latitude negated.
        ' The orthographic projection cannot reach it.
        For Each lGeo As GeoCoordRad In {New CartMeters(cEast + 100, cNorth - 100).ProjectionInverse(App.gStdDatum, lProj),
                                         New GeoCoordRad(lCenter.Longitude + Math.PI, -lCenter.Latitude),
                                         New CartMeters(cEast + 300, cNorth - 200).ProjectionInverse(App.gStdDatum, lProj)}
            lSeg.trkptCollection.Add(New XsdGpx.wptType With {.lon = Functions.RadToDeg(lGeo.Longitude), .lat = Functions.RadToDeg(lGeo.Latitude)})
        Next
        Dim lTrk As New XsdGpx.trkType With {.name = "Walk"}
        ' The track is marked selected, and the lookup below searches for its trackpoint
        ' annotations. The third point of the segment has index3 = 2.
        lTrk.extensions.trkoptions.selected = True
        lTrk.trksegCollection.Add(lSeg)
        App.gGpxs = New AppPub.gpxFiles
        App.gGpxs.gpxFileCollection.Add().gpxs = New XsdGpx.gpx
        App.gGpxs.gpxFileCollection(0).gpxs.trkCollection.Add(lTrk)
        Try
            lForm.DrawLayers(lForm.picImage, False, False, False, False, True, False, False)
            ' The third point, at screen pixel (30, 20) at zoom 0.1.
            Assert.Contains(CType(Invoke(lForm, "GetAnnotationsCurrent", 30, 20, 10), List(Of frmMap.Annotation)), Function(a) a.type = frmMap.AnnotationType.trackpoint AndAlso a.index3 = 2)
        Finally
            lForm.mFlModMap = False
            lForm.Close()
        End Try
    End Sub

    ' The GPX files list opened from a map keeps a file whose box crosses the map's box.
    <Fact>
    Public Sub GpxsListOfAMapKeepsAFileCrossingIt()
        LoadDefs()
        Dim lMap As New XsdMap.map
        ' The map's box spans 10 to 20 E and 40 to 50 N.
        lMap.metadata.bounds.minlon = 10 : lMap.metadata.bounds.maxlon = 20
        lMap.metadata.bounds.minlat = 40 : lMap.metadata.bounds.maxlat = 50
        App.gIndexedGpxs = New XsdIndexedGpxs.indexedGpxs
        With App.gIndexedGpxs.indexedGpxCollection.Add()
            .gpxFilename = Path.Combine(Path.GetTempPath(), "cross.gpx") : .gpxFileFormat = "gpx"
            ' The file's box, 5 to 25 E and 44 to 46 N, crosses the map's box without holding any
            ' of its corners, and none of its own corners lies inside the map's box.
            .metadata.bounds.minlon = 5 : .metadata.bounds.maxlon = 25
            .metadata.bounds.minlat = 44 : .metadata.bounds.maxlat = 46
        End With
        Using lFrm As New frmMdiGpxsList With {.mMap = lMap}
            ' CaricaDati fills the data set with the indexed GPX files kept for the map. The
            ' crossing file must be its one row.
            lFrm.CaricaDati()
            Assert.Equal(1, lFrm.Dataset11.Gpxs.Count)
        End Using
    End Sub

End Class
