Imports Xunit

' Lists and track statistics: the typed DataSet Dataset1, filled the way the list windows fill it.
Public Class Dataset1Tests

    ' frmListWaypoints.CaricaWpt: NewRow, columns set by name, optional ones left DBNull, Rows.Add.
    Private Shared Function AddWaypoint(ds As Dataset1, iFil As Integer, iWpt As Integer) As DataRow
        ' NewRow gives a detached row with the table's columns. Values go in by name as plain
        ' objects, and the table converts each one to its column type: the Double below reads back
        ' as a Decimal and the Integer as a Short.
        Dim dRowWpt As DataRow = ds.Waypoints.NewRow
        dRowWpt.Item("IndexFil") = iFil
        dRowWpt.Item("IndexWpt") = iWpt
        dRowWpt.Item("Name") = "Summit"
        dRowWpt.Item("LongitudeRad") = 0.2
        ' 101.37 / 2 is 50.685, and rounding to one decimal gives 50.7, which the typed Elevation
        ' getter returns as 50.7D.
        dRowWpt.Item("Elevation") = Math.Round(101.37 / 2, 1)
        dRowWpt.Item("Datetime") = New Date(2024, 5, 1, 10, 30, 0)
        dRowWpt.Item("Selected") = True
        dRowWpt.Item("TextShiftX") = 3
        ' The key and non-null checks run at Rows.Add, not at NewRow, so a repeated (IndexFil,
        ' IndexWpt) pair fails here.
        ds.Waypoints.Rows.Add(dRowWpt)
        Return dRowWpt
    End Function

    <Fact>
    Public Sub WaypointsFilledByNameReadBackTyped()
        Dim ds As New Dataset1
        AddWaypoint(ds, 0, 0)
        ds.AcceptChanges()
        For Each row As Dataset1.WaypointsRow In ds.Waypoints
            Assert.Equal("Summit", row.Name)
            Assert.Equal(50.7D, row.Elevation)
            Assert.Equal(New Date(2024, 5, 1, 10, 30, 0), row.Datetime)
            Assert.True(row.Selected)
            Assert.Equal(CShort(3), row.TextShiftX)
            ' Comment was never set, so it stays DBNull. IsCommentNull reports it, and the typed
            ' Comment getter throws StrongTypingException instead of returning Nothing.
            Assert.True(row.IsCommentNull)
            Assert.Throws(Of StrongTypingException)(Function() row.Comment)
        Next
        ' The lookup goes through the (IndexFil, IndexWpt) primary key and returns the very row
        ' added, not a copy.
        Assert.Same(ds.Waypoints(0), ds.Waypoints.FindByIndexFilIndexWpt(0, 0))
    End Sub

    <Fact>
    Public Sub WaypointsKeyRejectsRepeatAndNull()
        Dim ds As New Dataset1
        AddWaypoint(ds, 0, 0)
        ' A second (0, 0) row breaks the unique key, and the first row stays the only one.
        Assert.Throws(Of ConstraintException)(Sub() AddWaypoint(ds, 0, 0))
        Dim dRowWpt As DataRow = ds.Waypoints.NewRow
        dRowWpt.Item("IndexFil") = 0
        ' IndexWpt is left DBNull, and the key column refuses null. Neither failed add leaves a
        ' row behind, so (1, 0), differing only in IndexFil, makes the count 2.
        Assert.Throws(Of NoNullAllowedException)(Sub() ds.Waypoints.Rows.Add(dRowWpt))
        AddWaypoint(ds, 1, 0)
        Assert.Equal(2, ds.Waypoints.Count)
    End Sub

    ' frmAttribTrackStats, horizontal view: one row per track, empty measures left DBNull.
    <Fact>
    Public Sub TrackStatisticsHorizontalReadBackTyped()
        Dim ds As New Dataset1
        ds.Clear()
        ' With constraints off and loading begun, rows go in unchecked. EndLoadData and turning
        ' EnforceConstraints back on then check everything at once.
        ds.EnforceConstraints = False
        ds.TrackStatisticsHorizontal.BeginLoadData()
        Dim row As DataRow = ds.TrackStatisticsHorizontal.NewRow
        row("TrkId") = 0
        row("TrkName") = "Loop"
        row("TrkPoints") = CInt("120")
        row("DisTotal") = CDec("12.5")
        Dim tms() As String = "26:03:04".Split(":"c)
        ' Hours above 23 pass straight into the hours argument, so "26:03:04" becomes 1 day
        ' 02:03:04, the value checked below.
        row("TimTotal") = New TimeSpan(Integer.Parse(tms(0)), Integer.Parse(tms(1)), Integer.Parse(tms(2)))
        row("AltMax") = CInt("1234")
        ds.TrackStatisticsHorizontal.Rows.Add(row)
        ds.TrackStatisticsHorizontal.EndLoadData()
        ds.EnforceConstraints = True
        ds.TrackStatisticsHorizontal.AcceptChanges()

        Dim typed As Dataset1.TrackStatisticsHorizontalRow = ds.TrackStatisticsHorizontal(0)
        Assert.Equal("Loop", typed.TrkName)
        Assert.Equal(120, typed.TrkPoints)
        Assert.Equal(12.5D, typed.DisTotal)
        Assert.Equal(New TimeSpan(1, 2, 3, 4), typed.TimTotal)
        Assert.Equal(1234, typed.AltMax)
        ' AltStart was never assigned, so it stays DBNull.
        Assert.True(typed.IsAltStartNull)
    End Sub

    ' frmAttribTrackStats, vertical view: rows go in with constraints off; turning them back on
    ' checks the (TrkId, Id) key of every loaded row at once.
    <Fact>
    Public Sub TrackStatisticsVerticalKeyCheckedWhenConstraintsReturn()
        Dim ds As New Dataset1
        ds.EnforceConstraints = False
        ds.TrackStatisticsVertical.BeginLoadData()
        ' The third id repeats the key (TrkId 0, Id 1). With constraints off, Rows.Add still
        ' accepts it, giving three rows.
        For Each id As Integer In {0, 1, 1}
            Dim row As DataRow = ds.TrackStatisticsVertical.NewRow
            row("TrkId") = 0
            row("Id") = id
            row("TrkName") = ""
            row("Type") = ""
            row("Name") = "Points"
            row("Value") = "120"
            ds.TrackStatisticsVertical.Rows.Add(row)
        Next
        ds.TrackStatisticsVertical.EndLoadData()
        Assert.Equal(3, ds.TrackStatisticsVertical.Count)
        Assert.Throws(Of ConstraintException)(Sub() ds.EnforceConstraints = True)

        ' Clear drops the three rows, duplicate included, so constraints can be turned on without
        ' failing.
        ds.Clear()
        ds.EnforceConstraints = True
        Dim noName As DataRow = ds.TrackStatisticsVertical.NewRow
        noName("TrkId") = 0
        noName("Id") = 0
        ' Only TrkId and Id are set; at least one of the columns left unset refuses DBNull once
        ' constraints apply.
        Assert.Throws(Of NoNullAllowedException)(Sub() ds.TrackStatisticsVertical.Rows.Add(noName))
    End Sub

End Class
