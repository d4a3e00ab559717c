Imports Cartography
Imports Cartography.FunctionsCoord
Imports System.IO
Imports Xunit

' Test classes set the Cartography library's shared lists (units, datums, projections) each to their
' own needs, so they run one at a time.

' Map management jobs: sweep track and cell grid over an area, routing answer, geocoding, vector
' themes to shapefiles and back, contour lines.
Public Class ManagementTests

    ''' <summary>
    ''' Returns a closed ring: the first corner is repeated at the end, giving five points for four
    ''' corners.
    ''' </summary>
    Private Shared Function Rectangle(w As Double, h As Double) As List(Of CartMeters)
        Return New List(Of CartMeters) From {New CartMeters(0, 0, 0), New CartMeters(w, 0, 0), New CartMeters(w, h, 0), New CartMeters(0, h, 0), New CartMeters(0, 0, 0)}
    End Function

    <Fact>
    Public Sub LawnMower_LegsAndSpacingOverRectangle()
        ' With a spacing of 10 over a height of 40, the passes lie at y = 0, 10, 20, 30 and 40.
        ' Five passes of two end points each make the ten points asserted.
        Dim gen As New LawnMowerGenerator With {.PassSpacing = 10, .Resolution = 1000}
        gen.Polygon.AddRange(Rectangle(100, 40))
        Dim pts As List(Of CartMeters) = gen.Generate().Points
        ' passes at y = 0, 10, 20, 30, 40, each a leg of 100 m, run back and forth
        Assert.Equal(10, pts.Count)
        For i As Integer = 0 To 4
            ' The points come in pairs: 2i and 2i+1 are the two ends of pass i, both at y = 10i.
            Assert.Equal(i * 10.0, pts(2 * i).Y, 6)
            Assert.Equal(i * 10.0, pts(2 * i + 1).Y, 6)
            Assert.Equal(100.0, Math.Abs(pts(2 * i + 1).X - pts(2 * i).X), 6)
        Next
        ' The second pass starts at the X where the first ended, so the passes alternate
        ' direction.
        Assert.Equal(pts(1).X, pts(2).X, 6)
    End Sub

    <Fact>
    Public Sub Cells_GridAndCoverageOverRectangle()
        ' Cells of 20 m over a 90x40 area give 90/20 = 4.5, rounded up to 5 columns, and 40/20 = 2
        ' rows, for 10 cells.
        Dim gen As New CellsGenerator With {.CellWidth = 20, .CellHeight = 20}
        gen.Polygon.AddRange(Rectangle(90, 40))
        Dim cells As List(Of Cell) = gen.Generate().Cells
        ' 5 columns x 2 rows, the last column half inside the area
        Assert.Equal(10, cells.Count)
        Assert.Equal(0, cells(0).Row) : Assert.Equal(0, cells(0).Column)
        Assert.Equal(100.0, cells(0).CoveragePercent, 3)
        ' With cells in row order, cells(4) is the last column of row 0, spanning x 80 to 100.
        ' Only 10 m of its 20 m lies inside the area, so its coverage is 50%.
        Assert.Equal(50.0, cells(4).CoveragePercent, 3)
        gen.MinimumCellCoveragePercent = 60
        ' A 60% minimum drops the two half-covered cells, one in each row, leaving 8.
        Assert.Equal(8, gen.Generate().Cells.Count)
    End Sub

    <Fact>
    Public Sub Routing_AnswerDecodedIntoRoutePoints()
        ' The routing stand-in answers on the port of the library's RoutingUrl setting (this machine).
        Dim server As New RoutingServer
        ' The port is fixed, so the test fails if another process already holds 8766.
        server.Start(8766)
        Try
            Dim pts As New List(Of FunctionsGeo.AutoroutingCoordinate) From {
                New FunctionsGeo.AutoroutingCoordinate(9.19, 45.46), New FunctionsGeo.AutoroutingCoordinate(9.2, 45.47), New FunctionsGeo.AutoroutingCoordinate(9.22, 45.465)}
            ' Autorouting returns Object, and Assert.IsType both checks the type and casts the
            ' result for the assertions below.
            Dim result As Object = FunctionsGeo.Autorouting(pts, "foot-walking", "key")
            Dim route As FunctionsGeo.AutoroutingOutput = Assert.IsType(Of FunctionsGeo.AutoroutingOutput)(result)
            Assert.Equal("foot-walking", route.metadata.query.profile)
            ' Three input points give two segments, one between each neighbouring pair.
            Assert.Equal(2, route.routes(0).segments.Count)
            ' The decoded tuples hold latitude first: Item1 is compared with Latitude and Item2
            ' with Longitude, to 5 decimal places.
            Dim decoded As List(Of Tuple(Of Double, Double)) = FunctionsGeo.DecodePolyline(route.routes(0).geometry)
            Assert.Equal(3, decoded.Count)
            For i As Integer = 0 To 2
                Assert.Equal(pts(i).Latitude, decoded(i).Item1, 5)
                Assert.Equal(pts(i).Longitude, decoded(i).Item2, 5)
            Next
            ' The second segment's first step ends at point index 2, the last of the three inputs.
            Assert.Equal(2, route.routes(0).segments(1).steps(0).way_points(1))
        Finally
            server.Stop()
        End Try
    End Sub

    <Fact>
    Public Sub Geocoding_PlaceFoundAndNamedThroughStandIn()
        ' The geocoding stand-in answers on the port of the library's GeocodingUrl settings (this machine).
        Dim osm As String = Path.GetTempFileName()
        File.WriteAllText(osm, "<osm><node id='1' lat='45.4642' lon='9.19'><tag k='name' v='Milano'/></node><node id='2' lat='45.6983' lon='9.6773'><tag k='name' v='Bergamo'/></node></osm>")
        Dim server As New NominatimServer(osm)
        server.Start(8771)
        Try
            ' Only "Bergamo" contains "berg" when case is ignored, so the coordinates returned are
            ' Bergamo's.
            Dim found As FunctionsGeo.GeocodingOutput = FunctionsGeo.Geocoding("berg")
            Assert.Null(found.ErrorText)
            Assert.Equal(9.6773, found.Longitude, 6)
            Assert.Equal(45.6983, found.Latitude, 6)
            ' "Roma" matches neither node, so the result carries ErrorText instead of raising.
            Assert.NotEmpty(FunctionsGeo.Geocoding("Roma").ErrorText)
            ' From (9.3, 45.5), Milano lies about 0.11 degrees east-west and 0.04 degrees
            ' north-south away, while Bergamo lies about 0.38 and 0.20 away. The nearer node,
            ' Milano, names the place.
            Assert.Equal("Milano", FunctionsGeo.InverseGeocoding(9.3, 45.5).PlaceText)
        Finally
            server.Stop()
            ' The data file is removed in Finally together with stopping the server.
            File.Delete(osm)
        End Try
    End Sub

    ' The program's unit, datum and projection lists (its data/defs files) and a UTM zone 32 preset.
    Private Shared Function Utm32Map() As XsdMap.map
        ' The three lists are loaded again on every call, so each test starts from the files'
        ' contents whatever an earlier one changed.
        Dim lDir As String = DataFolder()
        Cartography.App.gConversionUnits = Load(Of XsdConversionUnits.conversionUnits)(Path.Combine(lDir, "ConversionUnits.xml"))
        Cartography.App.gDatums = Load(Of XsdDatums.datums)(Path.Combine(lDir, "Datums.xml"))
        Cartography.App.gProjections = Load(Of XsdProjections.projections)(Path.Combine(lDir, "Projections.xml"))
        Dim map As New XsdMap.map
        map.datum = New XsdMap.datumType With {.idDatum = 6326, .name = "WGS 84"}
        map.projectionPreset = New XsdMap.projectionPresetType With {.name = "UTM 32N", .projection = New XsdMap.projectionType With {
            .idProjection = 9807, .name = "Transverse Mercator", .idUnit = 9001, .centerLon = 9, .centerLat = 0, .scaleX = 0.9996D, .scaleY = 0.9996D, .falseEasting = 500000}}
        map.vect = New XsdMap.vectType
        Return map
    End Function

    Private Shared Function Load(Of T)(ByVal file As String) As T
        Using lReader As New StreamReader(file)
            ' A serializer is built for each call. The reader is closed by Using even when
            ' Deserialize throws.
            Return CType(New Xml.Serialization.XmlSerializer(GetType(T)).Deserialize(lReader), T)
        End Using
    End Function

    <Fact>
    Public Sub Shapefile_ThemeExportedAndImportedBack()
        Dim map As XsdMap.map = Utm32Map()
        Dim theme As XsdMap.themeType = FunctionsVect.SetThemeDefault("Peaks")
        theme.pointsCollection.Add(New XsdMap.pointType With {.x = 512345.5D, .y = 5012345.25D, .label = "North"})
        ' The two points set the extent: x runs from 498000 to 512345.5 and y from 4990000 to
        ' 5012345.25, which the header checks read back.
        theme.pointsCollection.Add(New XsdMap.pointType With {.x = 498000D, .y = 4990000D, .label = "South"})
        map.vect.themeCollection.Add(theme)
        Dim dir As String = Path.Combine(Path.GetTempPath(), Guid.NewGuid().ToString("N"))
        Directory.CreateDirectory(dir)
        Try
            FunctionsVectFiles.SaveMapToShp(map, dir, "")
            ' The path is rebuilt with GetThemeFilename for theme "Peaks", index 0 and the point
            ' type, and the .prj must sit beside it.
            Dim shp As String = Path.Combine(dir, FunctionsVect.GetThemeFilename("Peaks", 0, FunctionsVect.OkMapShapeType.Point) & ".shp")
            Assert.True(File.Exists(Path.ChangeExtension(shp, ".prj")))
            ' the .prj read back names the map's projection (Transverse Mercator), not the default
            Cartography.App.gProjectionPresets = Load(Of XsdProjectionPresets.projectionPresets)(Path.Combine(DataFolder(), "ProjectionPresets.xml"))
            Assert.Equal(9807, New FunctionsWkt(Path.ChangeExtension(shp, ".prj")).mProjectionPreset.projection.idProjection)
            ' A fresh map with the same datum and projection receives the import, so nothing
            ' carries over from the exported one.
            Dim back As XsdMap.map = Utm32Map()
            Dim field As FunctionsVect.FieldAttribMapType = FunctionsVect.SetShapeFieldMapDefault()
            ' Labels are taken from the NAME field, which must hold what was saved from each
            ' point's label.
            field.labelField = "NAME"
            Dim head As FunctionsVect.ShpHeaderType = FunctionsVectFiles.AddShpToMap(back, FunctionsWkt.CoordSystemType.Projected, Cartography.FunctionsXml.GetDatumById(Cartography.App.gDatums, 6326),
                back.projectionPreset, FunctionsVect.SetThemeDefault("Imported"), field, shp, Path.Combine(dir, "temp"))
            Assert.Equal(FunctionsVect.ShapeType.Point, head.shapeType)
            Assert.Equal(498000.0, head.xMin, 6)
            Assert.Equal(5012345.25, head.yMax, 6)
            Dim pts As XsdMap.pointTypeCollection = back.vect.themeCollection(0).pointsCollection
            Assert.Equal(2, pts.Count)
            Assert.Equal("North", pts(0).label)
            Assert.Equal(512345.5D, pts(0).x)
            ' The points come back in the order they were added: North first, then South.
            Assert.Equal(4990000D, pts(1).y)
        Finally
            Directory.Delete(dir, True)
        End Try
    End Sub

    <Fact>
    Public Sub ThemesList_MapWithoutThemesTakesANewTheme()
        ' a raster map has no themes: the list's empty new row ended the program as it opened
        Dim lMap As XsdMap.map = ThemesMap()
        ' With no names, ThemesMap gives an empty theme collection, so the grid shows only its new
        ' row.
        Using lFrm As New frmListVectThemes With {.mMap = lMap}
            lFrm.Show()
            ' Setting ActiveControl to a button moves focus out of the grid, as a click would. The
            ' grid's leave handling therefore runs before the button's code.
            lFrm.ActiveControl = lFrm.cmdApply
            Dim lGrd As WinForm.DataGridViewPlus = lFrm.grdThemes
            ' With no themes, row 0 is the grid's new row.
            lGrd.CurrentCell = lGrd.Rows(0).Cells(lFrm.thmDescDataGridViewTextBoxColumn.Index)
            lGrd.BeginEdit(True)
            lGrd.EditingControl.Text = "Roads"
            lGrd.EndEdit()
            lFrm.ActiveControl = lFrm.cmdOk
            lFrm.cmdOk.PerformClick()
        End Using
        ' Each theme is joined as desc and shapevis, so one new theme named Roads and shown gives
        ' "Roads True".
        Assert.Equal({"Roads True"}, lMap.vect.themeCollection.Cast(Of XsdMap.themeType).Select(Function(t) t.desc & " " & t.shapevis))
    End Sub

    <Fact>
    Public Sub ThemesList_ThemeWithoutNameIsKeptBackAndDroppedByEscape()
        ' its commit (Desc is required) threw and ended the program; Escape left the row being added
        Dim lMap As XsdMap.map = ThemesMap()
        Using lFrm As New frmListVectThemes With {.mMap = lMap}
            lFrm.Show()
            lFrm.ActiveControl = lFrm.cmdApply
            Dim lGrd As WinForm.DataGridViewPlus = lFrm.grdThemes
            For Each lCell In {lFrm.thmDescDataGridViewTextBoxColumn, lFrm.thmOrderKeyDataGridViewTextBoxColumn}
                ' NewRowIndex is read afresh each pass. Once T1 is typed, a further new row
                ' appears below, so 7 goes into a second row that has an order key but no
                ' description.
                lGrd.CurrentCell = lGrd.Rows(lGrd.NewRowIndex).Cells(lCell.Index)
                lGrd.BeginEdit(True)
                lGrd.EditingControl.Text = If(lCell Is lFrm.thmDescDataGridViewTextBoxColumn, "T1", "7")
                lGrd.EndEdit()
            Next
            lFrm.ActiveControl = lFrm.cmdOk
            ' Asking for cmdOk does not move focus: the grid keeps it while the nameless row
            ' cannot be committed.
            Assert.Same(lGrd, lFrm.ActiveControl)
            ' ProcessDataGridViewKey is the grid's own key handling, and invoking it sends Escape
            ' without a message loop. The nameless row is dropped.
            GetType(DataGridView).GetMethod("ProcessDataGridViewKey", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).Invoke(lGrd, {New KeyEventArgs(Keys.Escape)})
            ' The form's table now holds a single row, T1's, so only T1 is saved.
            Assert.Equal(1, lFrm.Dataset11.Themes.Rows.Count)
            lFrm.ActiveControl = lFrm.cmdOk
            lFrm.cmdOk.PerformClick()
        End Using
        Assert.Equal({"T1"}, lMap.vect.themeCollection.Cast(Of XsdMap.themeType).Select(Function(t) t.desc))
    End Sub

    Private Shared Function ThemesMap(ParamArray names() As String) As XsdMap.map
        TestData.LoadDefs()
        Dim lMap As New XsdMap.map
        For Each lName As String In names
            lMap.vect.themeCollection.Add(FunctionsVect.SetThemeDefault(lName))
        Next
        Return lMap
    End Function

    ' Return in the themes list: the form's keys first; a key it leaves goes to the grid.
    Private Shared Sub ThemesReturn(ByVal frm As frmListVectThemes)
        ' ProcessCmdKey returns True when the form used the key. Only a key it leaves is passed to
        ' the grid's own key handling, as a real key press would be.
        If Not CBool(GetType(frmListVectThemes).GetMethod("ProcessCmdKey", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).Invoke(frm, {New Message, Keys.Enter})) Then
            GetType(DataGridView).GetMethod("ProcessDataGridViewKey", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).Invoke(frm.grdThemes, {New KeyEventArgs(Keys.Enter)})
        End If
    End Sub

    <Fact>
    Public Sub ThemesList_RenamedUnderASortWithReturn()
        ' Return ended the edit unheld: Mono's grid rebuilt its rows amid it ("no associated DataGridView")
        Dim lMap As XsdMap.map = ThemesMap("Alpha", "Beta", "Gamma")
        Using lFrm As New frmListVectThemes With {.mMap = lMap}
            lFrm.Show()
            Dim lGrd As WinForm.DataGridViewPlus = lFrm.grdThemes
            ' The descending sort by description shows Gamma, Beta, Alpha, so Rows(1) is Beta.
            lGrd.Sort(lFrm.thmDescDataGridViewTextBoxColumn, ComponentModel.ListSortDirection.Descending)
            lGrd.CurrentCell = lGrd.Rows(1).Cells(lFrm.thmDescDataGridViewTextBoxColumn.Index)
            lGrd.BeginEdit(True)
            lGrd.EditingControl.Text = "Zed"
            ' The open edit keeps focus inside the grid, so Return arrives as it would during
            ' typing.
            Assert.True(lGrd.ContainsFocus)
            ThemesReturn(lFrm)
            lFrm.ActiveControl = lFrm.cmdApply
            lFrm.cmdApply.PerformClick()
        End Using
        ' Beta becomes Zed, and the saved collection keeps its own order, not the grid's sorted
        ' one.
        Assert.Equal({"Alpha", "Zed", "Gamma"}, lMap.vect.themeCollection.Cast(Of XsdMap.themeType).Select(Function(t) t.desc))
    End Sub

    <Fact>
    Public Sub ThemesList_RenamedThenSortedKeepsTheRename()
        ' the header sort ran with the renamed row's edit open in its list: it was placed, then saved, by its old name
        Dim lMap As XsdMap.map = ThemesMap("Alpha", "Beta", "Gamma")
        Using lFrm As New frmListVectThemes With {.mMap = lMap}
            lFrm.Show()
            Dim lGrd As WinForm.DataGridViewPlus = lFrm.grdThemes
            ' For example, Alpha in row 0 becomes Delta, and sorting gives Gamma, Delta, Beta.
            ' Gamma, now in row 0, becomes Omega, and sorting gives Omega, Delta, Beta, so Delta
            ' sits in row 1.
            For Each lName As String In {"Delta", "Omega"}
                lGrd.CurrentCell = lGrd.Rows(0).Cells(lFrm.thmDescDataGridViewTextBoxColumn.Index)
                lGrd.BeginEdit(True)
                lGrd.EditingControl.Text = lName
                ThemesReturn(lFrm)
                lGrd.Sort(lFrm.thmDescDataGridViewTextBoxColumn, ComponentModel.ListSortDirection.Descending)
            Next
            Assert.Equal("Delta", lGrd.Rows(1).Cells(lFrm.thmDescDataGridViewTextBoxColumn.Index).Value)
            lFrm.ActiveControl = lFrm.cmdOk
            lFrm.cmdOk.PerformClick()
        End Using
        ' The collection keeps its original order with the two renames: Alpha becomes Delta, Beta
        ' stays, and Gamma becomes Omega.
        Assert.Equal({"Delta", "Beta", "Omega"}, lMap.vect.themeCollection.Cast(Of XsdMap.themeType).Select(Function(t) t.desc))
    End Sub

    <Fact>
    Public Sub ThemesList_AddsAThemeForEachNameTypedAndReturnThenSorts()
        ' the form took Return in the row being typed, which stayed current: the next name renamed it
        Dim lMap As XsdMap.map = ThemesMap()
        Using lFrm As New frmListVectThemes With {.mMap = lMap}
            lFrm.Show()
            Dim lGrd As WinForm.DataGridViewPlus = lFrm.grdThemes
            lGrd.CurrentCell = lGrd.Rows(0).Cells(lFrm.thmDescDataGridViewTextBoxColumn.Index)
            ' The current cell is set once only. Each Return must move it to a fresh empty row so
            ' that T2 goes into a new row instead of renaming T1.
            For Each lName As String In {"T1", "T2"}
                lGrd.BeginEdit(True)
                lGrd.EditingControl.Text = lName
                ThemesReturn(lFrm)
            Next
            ' sorted while on the empty row below: its row being added stayed in the list, sorted with
            ' the others, and the next row clicked committed it empty (the program ended)
            lGrd.Sort(lFrm.thmDescDataGridViewTextBoxColumn, ComponentModel.ListSortDirection.Descending)
            ' After the sort, clicking row 0 must commit nothing more than the two typed themes.
            lGrd.CurrentCell = lGrd.Rows(0).Cells(lFrm.thmDescDataGridViewTextBoxColumn.Index)
            lFrm.ActiveControl = lFrm.cmdOk
            lFrm.cmdOk.PerformClick()
        End Using
        ' The themes are saved in the order typed, T1 then T2, whatever the grid's sort.
        Assert.Equal({"T1", "T2"}, lMap.vect.themeCollection.Cast(Of XsdMap.themeType).Select(Function(t) t.desc))
    End Sub

    <Fact>
    Public Sub ThemesList_EscapeOnTheEmptyRowKeepsTheThemesTyped()
        ' the untouched empty row's list row was cancelled: Mono's grid dropped its own last row, the last theme typed
        Dim lMap As XsdMap.map = ThemesMap()
        Using lFrm As New frmListVectThemes With {.mMap = lMap}
            lFrm.Show()
            Dim lGrd As WinForm.DataGridViewPlus = lFrm.grdThemes
            lGrd.CurrentCell = lGrd.Rows(0).Cells(lFrm.thmDescDataGridViewTextBoxColumn.Index)
            ' Strings are typed into the current cell, and keys go through the grid's key
            ' handling. The sequence is T1, Return, T2, Return, then Escape on the untouched new
            ' row.
            For Each lKey As Object In {"T1", Keys.Enter, "T2", Keys.Enter, Keys.Escape}
                If TypeOf lKey Is String Then lGrd.BeginEdit(True) : lGrd.EditingControl.Text = CStr(lKey) : Continue For
                GetType(DataGridView).GetMethod("ProcessDataGridViewKey", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).Invoke(lGrd, {New KeyEventArgs(CType(lKey, Keys))})
            Next
            ' Three grid rows remain: the two themes and the empty new row. Convert.ToString turns
            ' the new row's empty value into "".
            Assert.Equal({"T1", "T2", ""}, lGrd.Rows.Cast(Of DataGridViewRow).Select(Function(r) Convert.ToString(r.Cells(lFrm.thmDescDataGridViewTextBoxColumn.Index).Value)))
        End Using
    End Sub

    <Fact>
    Public Sub MapWkt_OtherTypesMadeByGdalFromThePrj()
        Dim map As XsdMap.map = Utm32Map()
        Dim prj As String = Path.Combine(Path.GetTempPath(), Guid.NewGuid().ToString("N") & ".prj")
        ' gdalsrsinfo reads the .prj written first: with a byte-order mark it refused it.
        FunctionsMapSave.SaveWKT(FunctionsWkt.CoordSystemType.Projected, map.datum, map.projectionPreset, prj, "wkt2")
        Assert.StartsWith("PROJCRS", File.ReadAllText(prj))
        File.Delete(prj)
    End Sub

End Class
