Imports System.Globalization
Imports System.IO
Imports System.Reflection
Imports Xunit

' The utilities whose forms hold the coordinate box (its context menu is 004's FunctionsCoordMenu):
' each run through its form's own handlers.
Public Class UtilitiesFormsTests

    ''' <summary>
    ''' LoadDefs runs first, then gGpxDatum is set to gStdDatum, so it takes whatever value LoadDefs
    ''' left there.
    ''' </summary>
    Shared Sub New()
        LoadDefs()
        App.gGpxDatum = App.gStdDatum
    End Sub

    ''' <summary>
    ''' Calls a private (sender, EventArgs) handler through reflection. A wrong name gives Nothing
    ''' from GetMethod and a NullReferenceException at Invoke.
    ''' </summary>
    Private Shared Sub Raise(ByVal frm As Object, ByVal handler As String)
        frm.GetType().GetMethod(handler, BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(frm, {frm, EventArgs.Empty})
    End Sub

    <Fact>
    Public Sub IdentifyCrsFindsThePresetOfAUtmPoint()
        ' 45 N 9 E on the central meridian of UTM zone 32: E 500000, N 4982950.4 (WGS 84)
        Using lFrm As New frmMdiUtIdentifyCRS
            Raise(lFrm, "frmMdiUtIdentifyCRS_Load")
            lFrm.cntCoordinate.LongitudeRad = Cartography.Functions.DegToRad(9)
            lFrm.cntCoordinate.LatitudeRad = Cartography.Functions.DegToRad(45)
            ' The box is given radians directly, and PerformConversions then refreshes its other
            ' tabs from them. The 3 is passed as a plain tab index.
            lFrm.cntCoordinate.PerformConversions(3)
            lFrm.txtEast.Text = "500000"
            lFrm.txtNorth.Text = "4982950.4"
            ' The Find handler fills Dataset11.ProjectionPresetsFound, which is read below.
            Raise(lFrm, "cmdFind_Click")
            ' The rows are keyed by IdProjectionPreset. ToDictionary throws ArgumentException if
            ' an id appears twice, so a duplicate also fails the test.
            Dim lFound = lFrm.Dataset11.ProjectionPresetsFound.Rows.Cast(Of DataRow)().ToDictionary(Function(r) CInt(r("IdProjectionPreset")), Function(r) CDbl(r("ErrorMax")))
            Assert.True(lFound.ContainsKey(32632))
            Assert.True(lFound(32632) <= 0.5)
            ' The same point must not also match preset 32633.
            Assert.False(lFound.ContainsKey(32633))
        End Using
    End Sub

    <Fact>
    Public Sub AlmanacSunriseAndSunsetMatchThePublishedTimes()
        ' London, 21 June 2024: sunrise 03:43 UTC, sunset 20:21 UTC (published almanac)
        Using lFrm As New frmMapAlmanac
            ' The observer's position is given in degrees and turned into radians, longitude
            ' first.
            lFrm.mCoordObserver = New Cartography.FunctionsCoord.GeoCoordRad(Cartography.Functions.DegToRad(-0.1278), Cartography.Functions.DegToRad(51.5074), 0)
            ' Midnight UTC on the day is turned into the machine's local time, so the same instant
            ' is given whatever the time zone.
            lFrm.mDateTime = New DateTime(2024, 6, 21, 0, 0, 0, DateTimeKind.Utc).ToLocalTime()
            Raise(lFrm, "frmMapAlmanac_Load")
            Dim lLines As String() = lFrm.txtInfo.Text.Split({vbCrLf}, StringSplitOptions.None)
            ' Each time is taken from the line that starts with its resource label and ": ".
            ' DateTime.Parse with no zone gives an Unspecified kind, and ToUniversalTime treats
            ' that as local.
            Dim lTime = Function(label As String) DateTime.Parse(lLines.First(Function(l) l.StartsWith(label & ": ")).Substring(label.Length + 2), CultureInfo.CurrentCulture).ToUniversalTime()
            ' The window is ±3 minutes. A computed 03:45 UTC is +2 and passes, while 03:47 is +4
            ' and fails.
            Assert.InRange((lTime(Global.My.Resources.Messages.AlmanacSunrise) - New DateTime(2024, 6, 21, 3, 43, 0)).TotalMinutes, -3, 3)
            Assert.InRange((lTime(Global.My.Resources.Messages.AlmanacSunset) - New DateTime(2024, 6, 21, 20, 21, 0)).TotalMinutes, -3, 3)
        End Using
    End Sub

    <Fact>
    Public Sub AddWebMapWithNoServerToChooseChoosesNothing()
        ' the picker of Maps server's "Add web map": no server may be saved, only the grid's empty row
        Using lFrm As New frmListMapsServers
            lFrm.mMapsServers = FunctionsXml.LoadMapsServers(Path.Combine(DataFolder(), "MapsServers.xml"))
            For Each lServer In lFrm.mMapsServers.mapsServerCollection
                ' Every server is marked as not saveable, and mOnlyCanSave is set next. Together
                ' they leave no server row that qualifies.
                lServer.canSaved = False
            Next
            lFrm.mOnlyCanSave = True
            lFrm.Show()
            Raise(lFrm, "cmdOk_Click")
            Assert.Equal("", lFrm.mWebMapName)
        End Using
    End Sub

    <Fact>
    Public Sub MapsServersListKeepsAServerTypedInItsNewRow()
        ' typed as a user: Mono's grid dropped the row being added once an edit in it ended, and failed
        Using lFrm As New frmListMapsServers
            lFrm.mMapsServers = FunctionsXml.LoadMapsServers(Path.Combine(DataFolder(), "MapsServers.xml"))
            lFrm.mChoose = False
            lFrm.Show()
            Dim lGrid = lFrm.grdMapsServers
            ' The current cell goes to the grid's new-row placeholder. The first edit there begins
            ' a new row.
            lGrid.CurrentCell = lGrid.Rows(lGrid.NewRowIndex).Cells(lFrm.msvGroupDataGridViewTextBoxColumn.Index)
            Dim lUrl = "http://127.0.0.1:8770/my/{z}/{x}/{y}.png"
            For Each lCell In New Dictionary(Of DataGridViewColumn, String) From {{lFrm.msvGroupDataGridViewTextBoxColumn, "My"}, {lFrm.msvNameDataGridViewTextBoxColumn, "My server"}, {lFrm.msvTypeDataGridViewComboBoxColumn, "XYZ"}, {lFrm.msvUrlDataGridViewTextBoxColumn, lUrl}, {lFrm.msvLongitudeRadDataGridViewTextBoxColumn, "0.2"}, {lFrm.msvLatitudeRadDataGridViewTextBoxColumn, "0.8"}, {lFrm.msvCoveredDataGridViewTextBoxColumn, "World"}}
                ' CurrentRow keeps each later cell on the row that the first edit created.
                lGrid.CurrentCell = lGrid.CurrentRow.Cells(lCell.Key.Index)
                ' BeginEdit(True) opens the cell's editing control with its contents selected.
                ' EndEdit commits the typed text to the bound row.
                lGrid.BeginEdit(True)
                lGrid.EditingControl.Text = lCell.Value
                lGrid.EndEdit()
            Next
            ' Moving the active control to the OK button takes focus off the grid, as a user
            ' leaving it would.
            lFrm.ActiveControl = lFrm.cmdOk
            ' Single throws unless exactly one row is in the Added state.
            Dim lRow = lFrm.Dataset11.MapsServers.Rows.Cast(Of DataRow)().Single(Function(r) r.RowState = DataRowState.Added)
            ' Custom is expected to be "True" even though it is never typed. Group and the
            ' coordinates are not compared.
            Assert.Equal({"My server", "XYZ", lUrl, "World", "True"}, {lRow("Name"), lRow("Type"), lRow("Url"), lRow("Covered"), lRow("Custom")}.Select(Function(v) v.ToString()))
            ' The grid must show every data row plus the new-row placeholder, so the typed row
            ' stayed bound and a new empty row follows it.
            Assert.Equal(lFrm.Dataset11.MapsServers.Rows.Count + 1, lGrid.Rows.Count)
        End Using
    End Sub

End Class
