' Helpers over an XsdGpx.gpx object graph that compute latitude/longitude bounding boxes, clear
' extension content, look items up by name or by selection flag, and pick the lowest unused
' numeric name. Every routine walks the same hierarchy: top-level waypoints, then routes and their
' points, then tracks, their segments and their points. Name lookups pass the query through
' Functions.TruncateTrim with a caller-supplied length and upper-case it before comparing.
' Selection lookups read the selected flags held in each item's extensions option objects. No
' state is kept between calls; each routine reads, or in two cases writes, only the gpx passed in.
Imports Cartography.XsdGpx.gpx

Public Module FunctionsGpx

  ''' <summary>
  ''' Writes the box into gpx.metadata.bounds in place. Each maximum starts at Decimal.MinValue and
  ''' each minimum at Decimal.MaxValue, so the first point scanned replaces all four. Unlike
  ''' GetGpxBounds, an empty document gets a whole-world box rather than Nothing.
  ''' </summary>
  Public Sub SetGpxBounds(ByRef gpx As XsdGpx.gpx)
    gpx.metadata.bounds.maxlat = Decimal.MinValue
    gpx.metadata.bounds.minlat = Decimal.MaxValue
    gpx.metadata.bounds.maxlon = Decimal.MinValue
    gpx.metadata.bounds.minlon = Decimal.MaxValue
    ' Top-level waypoints are scanned first; the order of the three scans does not change the
    ' result, since each only widens the box.
    For iWpt = 0 To gpx.wptCollection.Count - 1
      If gpx.wptCollection(iWpt).lat > gpx.metadata.bounds.maxlat Then gpx.metadata.bounds.maxlat = gpx.wptCollection(iWpt).lat
      If gpx.wptCollection(iWpt).lat < gpx.metadata.bounds.minlat Then gpx.metadata.bounds.minlat = gpx.wptCollection(iWpt).lat
      If gpx.wptCollection(iWpt).lon > gpx.metadata.bounds.maxlon Then gpx.metadata.bounds.maxlon = gpx.wptCollection(iWpt).lon
      If gpx.wptCollection(iWpt).lon < gpx.metadata.bounds.minlon Then gpx.metadata.bounds.minlon = gpx.wptCollection(iWpt).lon
    Next
    ' Points of every route count, whether or not the route is selected.
    For iRte = 0 To gpx.rteCollection.Count - 1
      For iWpt = 0 To gpx.rteCollection(iRte).rteptCollection.Count - 1
        If gpx.rteCollection(iRte).rteptCollection(iWpt).lat > gpx.metadata.bounds.maxlat Then gpx.metadata.bounds.maxlat = gpx.rteCollection(iRte).rteptCollection(iWpt).lat
        If gpx.rteCollection(iRte).rteptCollection(iWpt).lat < gpx.metadata.bounds.minlat Then gpx.metadata.bounds.minlat = gpx.rteCollection(iRte).rteptCollection(iWpt).lat
        If gpx.rteCollection(iRte).rteptCollection(iWpt).lon > gpx.metadata.bounds.maxlon Then gpx.metadata.bounds.maxlon = gpx.rteCollection(iRte).rteptCollection(iWpt).lon
        If gpx.rteCollection(iRte).rteptCollection(iWpt).lon < gpx.metadata.bounds.minlon Then gpx.metadata.bounds.minlon = gpx.rteCollection(iRte).rteptCollection(iWpt).lon
      Next
    Next
    ' Track points from every segment of every track widen the same box.
    For iTrk = 0 To gpx.trkCollection.Count - 1
      For iSeg = 0 To gpx.trkCollection(iTrk).trksegCollection.Count - 1
        For iPnt = 0 To gpx.trkCollection(iTrk).trksegCollection(iSeg).trkptCollection.Count - 1
          If gpx.trkCollection(iTrk).trksegCollection(iSeg).trkptCollection(iPnt).lat > gpx.metadata.bounds.maxlat Then gpx.metadata.bounds.maxlat = gpx.trkCollection(iTrk).trksegCollection(iSeg).trkptCollection(iPnt).lat
          If gpx.trkCollection(iTrk).trksegCollection(iSeg).trkptCollection(iPnt).lat < gpx.metadata.bounds.minlat Then gpx.metadata.bounds.minlat = gpx.trkCollection(iTrk).trksegCollection(iSeg).trkptCollection(iPnt).lat
          If gpx.trkCollection(iTrk).trksegCollection(iSeg).trkptCollection(iPnt).lon > gpx.metadata.bounds.maxlon Then gpx.metadata.bounds.maxlon = gpx.trkCollection(iTrk).trksegCollection(iSeg).trkptCollection(iPnt).lon
          If gpx.trkCollection(iTrk).trksegCollection(iSeg).trkptCollection(iPnt).lon < gpx.metadata.bounds.minlon Then gpx.metadata.bounds.minlon = gpx.trkCollection(iTrk).trksegCollection(iSeg).trkptCollection(iPnt).lon
        Next
      Next
    Next
    ' A sentinel that survives means no point was seen at all. Example: a gpx with no waypoints,
    ' routes or tracks ends with maxlat 90, minlat -90, maxlon 180, minlon -180.
    If gpx.metadata.bounds.maxlat = Decimal.MinValue Then gpx.metadata.bounds.maxlat = 90
    If gpx.metadata.bounds.minlat = Decimal.MaxValue Then gpx.metadata.bounds.minlat = -90
    If gpx.metadata.bounds.maxlon = Decimal.MinValue Then gpx.metadata.bounds.maxlon = 180
    If gpx.metadata.bounds.minlon = Decimal.MaxValue Then gpx.metadata.bounds.minlon = -180
  End Sub
  ''' <summary>
  ''' Same scan as SetGpxBounds, but into a new boundsType, so gpx itself is left unchanged.
  ''' Example: a single waypoint at lat 10, lon 20 gives maxlat = minlat = 10 and maxlon = minlon =
  ''' 20, which is a zero-size box.
  ''' </summary>
  Public Function GetGpxBounds(ByRef gpx As XsdGpx.gpx) As XsdGpx.boundsType
    Dim bounds As New XsdGpx.boundsType
    bounds.maxlat = Decimal.MinValue
    bounds.minlat = Decimal.MaxValue
    bounds.maxlon = Decimal.MinValue
    bounds.minlon = Decimal.MaxValue
    For iWpt = 0 To gpx.wptCollection.Count - 1
      If gpx.wptCollection(iWpt).lat > bounds.maxlat Then bounds.maxlat = gpx.wptCollection(iWpt).lat
      If gpx.wptCollection(iWpt).lat < bounds.minlat Then bounds.minlat = gpx.wptCollection(iWpt).lat
      If gpx.wptCollection(iWpt).lon > bounds.maxlon Then bounds.maxlon = gpx.wptCollection(iWpt).lon
      If gpx.wptCollection(iWpt).lon < bounds.minlon Then bounds.minlon = gpx.wptCollection(iWpt).lon
    Next
    For iRte = 0 To gpx.rteCollection.Count - 1
      For iWpt = 0 To gpx.rteCollection(iRte).rteptCollection.Count - 1
        If gpx.rteCollection(iRte).rteptCollection(iWpt).lat > bounds.maxlat Then bounds.maxlat = gpx.rteCollection(iRte).rteptCollection(iWpt).lat
        If gpx.rteCollection(iRte).rteptCollection(iWpt).lat < bounds.minlat Then bounds.minlat = gpx.rteCollection(iRte).rteptCollection(iWpt).lat
        If gpx.rteCollection(iRte).rteptCollection(iWpt).lon > bounds.maxlon Then bounds.maxlon = gpx.rteCollection(iRte).rteptCollection(iWpt).lon
        If gpx.rteCollection(iRte).rteptCollection(iWpt).lon < bounds.minlon Then bounds.minlon = gpx.rteCollection(iRte).rteptCollection(iWpt).lon
      Next
    Next
    For iTrk = 0 To gpx.trkCollection.Count - 1
      For iSeg = 0 To gpx.trkCollection(iTrk).trksegCollection.Count - 1
        For iPnt = 0 To gpx.trkCollection(iTrk).trksegCollection(iSeg).trkptCollection.Count - 1
          If gpx.trkCollection(iTrk).trksegCollection(iSeg).trkptCollection(iPnt).lat > bounds.maxlat Then bounds.maxlat = gpx.trkCollection(iTrk).trksegCollection(iSeg).trkptCollection(iPnt).lat
          If gpx.trkCollection(iTrk).trksegCollection(iSeg).trkptCollection(iPnt).lat < bounds.minlat Then bounds.minlat = gpx.trkCollection(iTrk).trksegCollection(iSeg).trkptCollection(iPnt).lat
          If gpx.trkCollection(iTrk).trksegCollection(iSeg).trkptCollection(iPnt).lon > bounds.maxlon Then bounds.maxlon = gpx.trkCollection(iTrk).trksegCollection(iSeg).trkptCollection(iPnt).lon
          If gpx.trkCollection(iTrk).trksegCollection(iSeg).trkptCollection(iPnt).lon < bounds.minlon Then bounds.minlon = gpx.trkCollection(iTrk).trksegCollection(iSeg).trkptCollection(iPnt).lon
        Next
      Next
    Next
    ' Any sentinel left in place means no point was found, and the function then returns Nothing
    ' instead of a world box. Callers must handle that Nothing.
    If bounds.maxlat = Decimal.MinValue Or bounds.minlat = Decimal.MaxValue Or bounds.maxlon = Decimal.MinValue Or bounds.minlon = Decimal.MaxValue Then bounds = Nothing
    Return bounds
  End Function
  ''' <summary>
  ''' Like GetGpxBounds, but only selected items count. A waypoint is tested by its own
  ''' wptoptions.selected flag. Route and track points count when their whole route or track is
  ''' selected; the per-point flags are ignored here.
  ''' </summary>
  Public Function GetGpxSelectedBounds(ByRef gpx As XsdGpx.gpx) As XsdGpx.boundsType
    Dim bounds As New XsdGpx.boundsType
    bounds.maxlat = Decimal.MinValue
    bounds.minlat = Decimal.MaxValue
    bounds.maxlon = Decimal.MinValue
    bounds.minlon = Decimal.MaxValue
    For iWpt = 0 To gpx.wptCollection.Count - 1
      ' Unselected waypoints are skipped but still iterated, so the cost is the same as the
      ' unfiltered scan.
      If gpx.wptCollection(iWpt).extensions.wptoptions.selected Then
        If gpx.wptCollection(iWpt).lat > bounds.maxlat Then bounds.maxlat = gpx.wptCollection(iWpt).lat
        If gpx.wptCollection(iWpt).lat < bounds.minlat Then bounds.minlat = gpx.wptCollection(iWpt).lat
        If gpx.wptCollection(iWpt).lon > bounds.maxlon Then bounds.maxlon = gpx.wptCollection(iWpt).lon
        If gpx.wptCollection(iWpt).lon < bounds.minlon Then bounds.minlon = gpx.wptCollection(iWpt).lon
      End If
    Next
    For iRte = 0 To gpx.rteCollection.Count - 1
      For iWpt = 0 To gpx.rteCollection(iRte).rteptCollection.Count - 1
        ' The route's flag is tested inside the point loop, so the same answer is read once per
        ' point. A selected route with no points adds nothing.
        If gpx.rteCollection(iRte).extensions.rteoptions.selected Then
          If gpx.rteCollection(iRte).rteptCollection(iWpt).lat > bounds.maxlat Then bounds.maxlat = gpx.rteCollection(iRte).rteptCollection(iWpt).lat
          If gpx.rteCollection(iRte).rteptCollection(iWpt).lat < bounds.minlat Then bounds.minlat = gpx.rteCollection(iRte).rteptCollection(iWpt).lat
          If gpx.rteCollection(iRte).rteptCollection(iWpt).lon > bounds.maxlon Then bounds.maxlon = gpx.rteCollection(iRte).rteptCollection(iWpt).lon
          If gpx.rteCollection(iRte).rteptCollection(iWpt).lon < bounds.minlon Then bounds.minlon = gpx.rteCollection(iRte).rteptCollection(iWpt).lon
        End If
      Next
    Next
    For iTrk = 0 To gpx.trkCollection.Count - 1
      For iSeg = 0 To gpx.trkCollection(iTrk).trksegCollection.Count - 1
        For iPnt = 0 To gpx.trkCollection(iTrk).trksegCollection(iSeg).trkptCollection.Count - 1
          ' As with routes, the track-level flag decides for every point in every segment of that
          ' track.
          If gpx.trkCollection(iTrk).extensions.trkoptions.selected Then
            If gpx.trkCollection(iTrk).trksegCollection(iSeg).trkptCollection(iPnt).lat > bounds.maxlat Then bounds.maxlat = gpx.trkCollection(iTrk).trksegCollection(iSeg).trkptCollection(iPnt).lat
            If gpx.trkCollection(iTrk).trksegCollection(iSeg).trkptCollection(iPnt).lat < bounds.minlat Then bounds.minlat = gpx.trkCollection(iTrk).trksegCollection(iSeg).trkptCollection(iPnt).lat
            If gpx.trkCollection(iTrk).trksegCollection(iSeg).trkptCollection(iPnt).lon > bounds.maxlon Then bounds.maxlon = gpx.trkCollection(iTrk).trksegCollection(iSeg).trkptCollection(iPnt).lon
            If gpx.trkCollection(iTrk).trksegCollection(iSeg).trkptCollection(iPnt).lon < bounds.minlon Then bounds.minlon = gpx.trkCollection(iTrk).trksegCollection(iSeg).trkptCollection(iPnt).lon
          End If
        Next
      Next
    Next
    ' Nothing is returned when no item is selected, or when only point-less routes and tracks are
    ' selected.
    If bounds.maxlat = Decimal.MinValue Or bounds.minlat = Decimal.MaxValue Or bounds.maxlon = Decimal.MinValue Or bounds.minlon = Decimal.MaxValue Then bounds = Nothing
    Return bounds
  End Function
  ''' <summary>
  ''' Sets the Any member to Nothing at each level it reaches: the root, metadata, each track
  ''' segment, and the inner extensions of the text objects of waypoints, routes, route points,
  ''' tracks and track points, plus the line objects of routes and tracks. The text and line objects
  ''' themselves, and the option objects read by the selection helpers, are left in place.
  ''' </summary>
  Public Sub RemoveGpxExtensions(ByRef gpx As XsdGpx.gpx)
    gpx.extensions.Any = Nothing
    gpx.metadata.extensions.Any = Nothing
    For iWpt = 0 To gpx.wptCollection.Count - 1
      ' Top-level waypoints have only a text object cleared; there is no line object at this
      ' level.
      gpx.wptCollection(iWpt).extensions.text.extensions.Any = Nothing
    Next
    For iRte = 0 To gpx.rteCollection.Count - 1
      gpx.rteCollection(iRte).extensions.text.extensions.Any = Nothing
      gpx.rteCollection(iRte).extensions.line.extensions.Any = Nothing
      For iWpt = 0 To gpx.rteCollection(iRte).rteptCollection.Count - 1
        gpx.rteCollection(iRte).rteptCollection(iWpt).extensions.text.extensions.Any = Nothing
      Next
    Next
    For iTrk = 0 To gpx.trkCollection.Count - 1
      gpx.trkCollection(iTrk).extensions.text.extensions.Any = Nothing
      gpx.trkCollection(iTrk).extensions.line.extensions.Any = Nothing
      For iSeg = 0 To gpx.trkCollection(iTrk).trksegCollection.Count - 1
        gpx.trkCollection(iTrk).trksegCollection(iSeg).extensions.Any = Nothing
        For iPnt = 0 To gpx.trkCollection(iTrk).trksegCollection(iSeg).trkptCollection.Count - 1
          gpx.trkCollection(iTrk).trksegCollection(iSeg).trkptCollection(iPnt).extensions.text.extensions.Any = Nothing
        Next
      Next
    Next
  End Sub


  ''' <summary>
  ''' Find the given waypoint number. Do a case-insensitive match.
  ''' </summary>
  ''' <param name="gpx">The gpx root element.</param>
  ''' <param name="wptName">The waypoint name.</param>
  ''' <param name="wptNameMaxLen">The maximum number of characters in the wpt, rte, rtept, trk, trkpt, name text fields.</param>
  ''' <returns>Waypoint number, or -1 if waypoint number not found.</returns>
  Public Function GetWaypointNum(ByVal gpx As XsdGpx.gpx, ByVal wptName As String, ByVal wptNameMaxLen As Integer) As Integer
    ' Stored names are only upper-cased, not passed through TruncateTrim, so a stored name matches
    ' only if it already equals the processed query. ToUpper follows the current culture. The
    ' first match wins, so with duplicate names the lowest index is returned.
    Dim name As String = Functions.TruncateTrim(wptName, wptNameMaxLen).ToUpper
    For iWpt As Integer = 0 To gpx.wptCollection.Count - 1
      ' Unnamed waypoints are skipped rather than compared.
      If Not IsNothing(gpx.wptCollection(iWpt).name) Then
        If gpx.wptCollection(iWpt).name.ToUpper = name Then Return iWpt
      End If
    Next
    Return -1
  End Function

  ''' <summary>
  ''' Find the given route number. Do a case-insensitive match.
  ''' </summary>
  ''' <param name="gpx">The gpx root element.</param>
  ''' <param name="rteName">The route name.</param>
  ''' <returns>Route number, or -1 if route number not found.</returns>
  Public Function GetRouteNum(ByVal gpx As XsdGpx.gpx, ByVal rteName As String, ByVal rteNameMaxLen As Integer) As Integer
    ' Same rules as GetWaypointNum, applied to route names. The loop variable indexes routes
    ' despite its name.
    Dim name = Functions.TruncateTrim(rteName, rteNameMaxLen).ToUpper
    For iWpt As Integer = 0 To gpx.rteCollection.Count - 1
      If Not IsNothing(gpx.rteCollection(iWpt).name) Then
        If gpx.rteCollection(iWpt).name.ToUpper = name Then Return iWpt
      End If
    Next
    Return -1
  End Function

  ''' <summary>
  ''' Find the given waypoint number in a route.
  ''' Do a case-insensitive match on the route and on the waypoint.
  ''' </summary>
  ''' <param name="gpx">The gpx root element.</param>
  ''' <param name="rteName">The route name.</param>
  ''' <param name="wptName">The waypoint name.</param>
  ''' <param name="rteNameMaxLen">The maximum number of characters in the route name.</param>
  ''' <param name="wptNameMaxLen">The maximum number of characters in the waypoint name.</param>
  ''' <returns>Waypoint number, or -1 if waypoint number not found.</returns>
  Public Function GetRouteWaypointNum(ByVal gpx As XsdGpx.gpx, ByVal rteName As String, ByVal wptName As String, ByVal rteNameMaxLen As Integer, ByVal wptNameMaxLen As Integer) As Integer
    ' Returns the point's index within its route, not the route's index. If the first route with a
    ' matching name has no matching point, later routes with the same name are searched. The
    ' caller cannot tell which of those routes supplied the index.
    Dim rteNameUpper As String = Functions.TruncateTrim(rteName, rteNameMaxLen).ToUpper
    Dim wptNameUpper As String = Functions.TruncateTrim(wptName, wptNameMaxLen).ToUpper
    For iRte As Integer = 0 To gpx.rteCollection.Count - 1
      If Not IsNothing(gpx.rteCollection(iRte).name) Then
        If gpx.rteCollection(iRte).name.ToUpper = rteNameUpper.ToUpper Then
          For iWpt As Integer = 0 To gpx.rteCollection(iRte).rteptCollection.Count - 1
            If Not IsNothing(gpx.rteCollection(iRte).rteptCollection(iWpt).name) Then
              ' The first matching point in a route ends the search; duplicate point names resolve
              ' to the lowest index.
              If gpx.rteCollection(iRte).rteptCollection(iWpt).name.ToUpper = wptNameUpper Then Return iWpt
            End If
          Next
        End If
      End If
    Next
    Return -1
  End Function

  ''' <summary>
  ''' Find the given track number. Do a case-insensitive match.
  ''' </summary>
  ''' <param name="gpx">The gpx root element.</param>
  ''' <param name="trkName">The track name.</param>
  ''' <returns>Track number, or -1 if track number not found.</returns>
  Public Function GetTrackNum(ByVal gpx As XsdGpx.gpx, ByVal trkName As String, ByVal trkNameMaxLen As Integer) As Integer
    ' Same rules as GetWaypointNum, applied to track names. The loop variable indexes tracks.
    Dim trkNameUpper As String = Functions.TruncateTrim(trkName, trkNameMaxLen).ToUpper
    For iWpt As Integer = 0 To gpx.trkCollection.Count - 1
      If Not IsNothing(gpx.trkCollection(iWpt).name) Then
        If gpx.trkCollection(iWpt).name.ToUpper = trkNameUpper Then Return iWpt
      End If
    Next
    Return -1
  End Function

  ''' <summary>
  ''' Result holder for GetSelectedWaypointNum; an iWpt of -1 means no waypoint is selected.
  ''' </summary>
  Public Class SelectedWaypoint
    Public iWpt As Integer
    Public Sub New()
      iWpt = -1
    End Sub
  End Class
  ''' <summary>
  ''' Returns the first selected waypoint in collection order. The result is never Nothing, so
  ''' callers test iWpt against -1.
  ''' </summary>
  Public Function GetSelectedWaypointNum(gpx As XsdGpx.gpx) As SelectedWaypoint
    Dim selected As New SelectedWaypoint
    For iWpt = 0 To gpx.wptCollection.Count - 1
      If gpx.wptCollection(iWpt).extensions.wptoptions.selected Then
        selected.iWpt = iWpt
        Return selected
      End If
    Next
    Return selected
  End Function
  ''' <summary>
  ''' Result holder for GetSelectedRouteNum. An iRte of -1 means no selected route was seen. An iWpt
  ''' of -1 means no selected point was found in the route iRte names.
  ''' </summary>
  Public Class SelectedRoute
    Public iRte As Integer
    Public iWpt As Integer
    Public Sub New()
      iRte = -1
      iWpt = -1
    End Sub
  End Class
  ''' <summary>
  ''' A selected route with no selected point sets iRte, but the search continues, and a later
  ''' selected route overwrites it. Example: routes 0 and 2 are selected, and route 2's point 1 is
  ''' selected; the result is iRte 2, iWpt 1. If neither route has a selected point, the result is
  ''' iRte 2, iWpt -1.
  ''' </summary>
  Public Function GetSelectedRouteNum(gpx As XsdGpx.gpx) As SelectedRoute
    Dim selected As New SelectedRoute
    For iRte As Integer = 0 To gpx.rteCollection.Count - 1
      If gpx.rteCollection(iRte).extensions.rteoptions.selected Then
        selected.iRte = iRte
        For iWpt As Integer = 0 To gpx.rteCollection(iRte).rteptCollection.Count - 1
          ' The point's flag lives in wptoptions, the same option type used for top-level
          ' waypoints.
          If gpx.rteCollection(iRte).rteptCollection(iWpt).extensions.wptoptions.selected Then
            selected.iWpt = iWpt
            Return selected
          End If
        Next
      End If
    Next
    Return selected
  End Function
  ''' <summary>
  ''' Result holder for GetSelectedTrackNum. iTrk can be set while iSeg and iPnt stay -1; iSeg and
  ''' iPnt are always set together.
  ''' </summary>
  Public Class SelectedTrack
    Public iTrk As Integer
    Public iSeg As Integer
    Public iPnt As Integer
    Public Sub New()
      iTrk = -1
      iSeg = -1
      iPnt = -1
    End Sub
  End Class
  ''' <summary>
  ''' Mirrors GetSelectedRouteNum: iTrk keeps the last selected track seen unless a selected point
  ''' ends the search early. Segments are searched in order, so the first selected point across all
  ''' segments of that track is returned.
  ''' </summary>
  Public Function GetSelectedTrackNum(gpx As XsdGpx.gpx) As SelectedTrack
    Dim Selected As New SelectedTrack
    For iTrk As Integer = 0 To gpx.trkCollection.Count - 1
      If gpx.trkCollection(iTrk).extensions.trkoptions.selected Then
        selected.iTrk = iTrk
        For iSeg As Integer = 0 To gpx.trkCollection(iTrk).trksegCollection.Count - 1
          For iWpt As Integer = 0 To gpx.trkCollection(iTrk).trksegCollection(iSeg).trkptCollection.Count - 1
            If gpx.trkCollection(iTrk).trksegCollection(iSeg).trkptCollection(iWpt).extensions.wptoptions.selected Then
              selected.iSeg = iSeg
              selected.iPnt = iWpt
              Return selected
            End If
          Next
        Next
      End If
    Next
    Return selected
  End Function


  ''' <summary>
  ''' Set waypoint name to the lowest, unused number, 1 or above.
  ''' Duplicate names are permitted, but lowest unused number is a good
  ''' way to keep the names unique.
  ''' </summary>
  ''' <returns>Waypoint name.</returns>
  Public Function GetNewWaypointNum(ByVal gpx As XsdGpx.gpx) As ULong
    ' Gathers non-negative numeric names from top-level waypoints and route points; track point
    ' names are not considered. IsNumeric accepts fractions, and CULng rounds them with ties to
    ' even, so a name "2.5" counts as 2.
    Dim wptnums() As String, iWpt As Integer
    Dim civ As Integer = -1
    For iWpt = 0 To gpx.wptCollection.Count - 1
      If IsNumeric(gpx.wptCollection(iWpt).name) AndAlso CDbl(gpx.wptCollection(iWpt).name) >= 0 Then
        civ = civ + 1
        ReDim Preserve wptnums(civ)
        ' Zero-padding to 20 digits, enough for any ULong, makes a plain string sort match numeric
        ' order. For example, 42 becomes "00000000000000000042" and sorts before
        ' "00000000000000000100".
        wptnums(civ) = Format(CULng(gpx.wptCollection(iWpt).name), "00000000000000000000")
      End If
    Next
    For iRte = 0 To gpx.rteCollection.Count - 1
      For iPnt = 0 To gpx.rteCollection(iRte).rteptCollection.Count - 1
        If IsNumeric(gpx.rteCollection(iRte).rteptCollection(iPnt).name) AndAlso CDbl(gpx.rteCollection(iRte).rteptCollection(iPnt).name) >= 0 Then
          civ = civ + 1
          ReDim Preserve wptnums(civ)
          wptnums(civ) = Format(CULng(gpx.rteCollection(iRte).rteptCollection(iPnt).name), "00000000000000000000")
        End If
      Next
    Next
    ' The array was declared without a size, so it stays Nothing when no numeric name was found; 1
    ' is then the answer.
    If IsNothing(wptnums) Then
      GetNewWaypointNum = 1
      Exit Function
    End If
    Array.Sort(wptnums)
    ' The candidate starts at 1. Each sorted value not above it moves the candidate to value + 1,
    ' and the first value above it marks a gap. Example: names 1, 2, 4 move the candidate 1 → 2 →
    ' 3, then 4 > 3 stops the scan, giving 3. Names 0 and 5 give 1. Duplicates such as 1, 1, 2
    ' still give 3.
    GetNewWaypointNum = 1
    For iWpt = 0 To wptnums.Length - 1
      If CULng(wptnums(iWpt)) > GetNewWaypointNum Then Exit For
      GetNewWaypointNum = CULng(wptnums(iWpt)) + 1
    Next
  End Function

  ''' <summary>
  ''' Set route name to the lowest, unused number, 1 or above.
  ''' Duplicate names are permitted, but lowest unused number is a good
  ''' way to keep the names unique.
  ''' </summary>
  ''' <returns>Route name.</returns>
  Public Function GetNewRouteNum(ByVal gpx As XsdGpx.gpx) As ULong
    ' Same gap search as GetNewWaypointNum, but over route names only.
    Dim rtenums() As String, iRte As Integer
    Dim civ As Integer = -1
    For iRte = 0 To gpx.rteCollection.Count - 1
      If IsNumeric(gpx.rteCollection(iRte).name) AndAlso CDbl(gpx.rteCollection(iRte).name) >= 0 Then
        civ = civ + 1
        ReDim Preserve rtenums(civ)
        rtenums(civ) = Format(CULng(gpx.rteCollection(iRte).name), "00000000000000000000")
      End If
    Next
    ' With no numeric route names the array is never allocated, and 1 is returned.
    If IsNothing(rtenums) Then
      GetNewRouteNum = 1
      Exit Function
    End If
    Array.Sort(rtenums)
    GetNewRouteNum = 1
    ' Example: route names 1 and 3 produce candidates 2, then 3 > 2 stops the scan, giving 2. A
    ' single route named 0 gives 1.
    For iRte = 0 To rtenums.Length - 1
      If CULng(rtenums(iRte)) > GetNewRouteNum Then Exit For
      GetNewRouteNum = CULng(rtenums(iRte)) + 1
    Next
  End Function

  ''' <summary>
  ''' Set track name to the lowest, unused number, 1 or above.
  ''' Duplicate names are permitted, but lowest unused number is a good
  ''' way to keep the names unique.
  ''' </summary>
  ''' <returns>Track name.</returns>
  Public Function GetNewTrackNum(ByVal gpx As XsdGpx.gpx) As ULong
    ' Same gap search as GetNewWaypointNum, but over track names only.
    Dim trknums() As String, iTrk As Integer
    Dim civ As Integer = -1
    For iTrk = 0 To gpx.trkCollection.Count - 1
      If IsNumeric(gpx.trkCollection(iTrk).name) AndAlso CDbl(gpx.trkCollection(iTrk).name) >= 0 Then
        civ = civ + 1
        ReDim Preserve trknums(civ)
        trknums(civ) = Format(CULng(gpx.trkCollection(iTrk).name), "00000000000000000000")
      End If
    Next
    ' With no numeric track names the array is never allocated, and 1 is returned.
    If IsNothing(trknums) Then
      GetNewTrackNum = 1
      Exit Function
    End If
    Array.Sort(trknums)
    GetNewTrackNum = 1
    ' Sorting first means a gap is found in one pass. Example: track names 3, 1, 2 sort to 1, 2,
    ' 3, and the candidate climbs to 4.
    For iTrk = 0 To trknums.Length - 1
      If CULng(trknums(iTrk)) > GetNewTrackNum Then Exit For
      GetNewTrackNum = CULng(trknums(iTrk)) + 1
    Next
  End Function

End Module
