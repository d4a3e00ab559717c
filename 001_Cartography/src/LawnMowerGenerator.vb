''' <summary>
''' Produces a back-and-forth coverage path over a closed polygon, with passes parallel to its first
''' edge. Generate measures the angle of the first edge and rotates the polygon by minus that angle
''' so the edge lies along X. It builds scan segments spaced PassSpacing apart and joins them with
''' BuildSnake. The path is rotated back by the same angle and densified at Resolution. MaxPoints
''' bounds both the snake and the densified list.
''' </summary>
Public Class LawnMowerGenerator

    Public ReadOnly Property Polygon As List(Of CartMeters)

    Public Property PassSpacing As Double
    Public Property Resolution As Double
    Public Property ReturnToStart As Boolean
    Public Property MaxPoints As Integer = Integer.MaxValue

    Public Sub New()

        _Polygon = New List(Of CartMeters)()

    End Sub

#Region "Generate"
    Public Function Generate() As LawnMowerGenerationResult

        Dim result As New LawnMowerGenerationResult()

        Functions2D.ValidateClosedPolygon(Me.Polygon)

        If Me.PassSpacing <= 0 Then

            Throw New InvalidOperationException(My.Resources.Messages.PassSpacingMustBeGreaterZero)

        End If

        If Me.Resolution <= 0 Then

            Throw New InvalidOperationException(My.Resources.Messages.ResolutionMustBeGreaterZero)

        End If

        ' Rotating by minus this angle makes the first edge run along positive X, so the scan
        ' lines in the rotated frame are horizontal.
        Dim dblAngle As Double = Me.GetFirstEdgeDirection()

        Dim geSource As List(Of CartMeters) = Functions2D.RotatePoints(Me.Polygon, -dblAngle)

        result.Points.AddRange(Me.GenerateLawnMower(geSource, Me.PassSpacing, Me.MaxPoints))
        ' The closing point is added before rotating back, so it is transformed with the rest. The
        ' snake always holds at least the baseline's two points, so index 0 exists.
        If Me.ReturnToStart Then result.Points.Add(result.Points(0))

        Dim rotated As List(Of CartMeters) = Functions2D.RotatePoints(result.Points, dblAngle)

        result.Points.Clear()

        result.Points.AddRange(rotated)

        ' Densifying after the return point is added means the closing leg is filled in as well.
        Dim arrPtsDensified As List(Of FunctionsCoord.CartMeters) = Functions2D.InterpolatePoints(result.Points, Me.Resolution, Me.MaxPoints)

        result.Points.Clear()

        result.Points.AddRange(arrPtsDensified)

        Return result

    End Function

    ''' <summary>
    ''' Gives the angle in radians from vertex 0 to vertex 1: an edge from (0,0) to (0,5) gives
    ''' pi/2.
    ''' </summary>
    Private Function GetFirstEdgeDirection() As Double

        Dim p0 As CartMeters = Me.Polygon.Item(0)
        Dim p1 As CartMeters = Me.Polygon.Item(1)

        Return Math.Atan2(p1.Y - p0.Y, p1.X - p0.X)

    End Function

    Private Function GenerateLawnMower(ByVal rotatedPolygon As List(Of CartMeters), ByVal passSpacing As Double, ByVal maxPoints As Integer) As List(Of CartMeters)

        ' After rotation the first edge is horizontal, so the Y of vertex 0 is the baseline
        ' height, and later scan lines are offset from it by the signed step.
        Dim startY As Double = rotatedPolygon.Item(0).Y

        Dim dblScanStep As Double = GetScanStep(rotatedPolygon, passSpacing)

        Dim scanSegments As New List(Of ScanSegment)()

        '-- Force first scan (baseline)
        scanSegments.Add(New ScanSegment() With {.Start = rotatedPolygon(0), .End = rotatedPolygon(1)})

        '-- Try to generate subsequent scans (we allow the first scan to be the only one if dblScanStep exceeds bbox.height)
        Dim scanSegment As System.Nullable(Of ScanSegment) = Functions2D.GetScanSegment(rotatedPolygon, startY + dblScanStep)

        ' The second scan line is probed first; if it misses the polygon, the path is the baseline
        ' alone.
        If scanSegment.HasValue Then

            ' Generation starts at the height that was just probed and moves by the signed step,
            ' bounded by maxPoints.
            scanSegments.AddRange(Functions2D.GenerateScanSegments(rotatedPolygon, startY + dblScanStep, dblScanStep, maxPoints))

        End If

        Return Me.BuildSnake(scanSegments, maxPoints)

    End Function

    ''' <summary>
    ''' Finds which side of the first edge the polygon lies on by testing two probes 0.01 from the
    ''' edge midpoint along its unit normals. For an edge from (0,0) to (10,0) the probes are
    ''' (5,0.01) and (5,-0.01); if only the first is inside, scanning moves toward positive Y.
    ''' </summary>
    Private Function GetScanStep(rotatedPolygon As List(Of CartMeters), passSpacing As Double) As Double

        Dim dblStep As Double

        Dim p0 As CartMeters = rotatedPolygon.Item(0)
        Dim p1 As CartMeters = rotatedPolygon.Item(1)

        Dim mid As New CartMeters((p0.X + p1.X) / 2, (p0.Y + p1.Y) / 2, 0)

        Dim dx As Double = p1.X - p0.X
        Dim dy As Double = p1.Y - p0.Y
        Dim len As Double = Math.Sqrt(dx * dx + dy * dy)

        ' A first edge shorter than 1e-8 has no usable direction, and dividing by its length would
        ' blow up.
        If len < 0.00000001 Then Throw New InvalidOperationException(My.Resources.Messages.InvalidFirstPolygonEdge)

        dx /= len
        dy /= len

        Dim left As New CartMeters(mid.X - dy * 0.01, mid.Y + dx * 0.01, 0)
        Dim right As New CartMeters(mid.X + dy * 0.01, mid.Y - dx * 0.01, 0)

        Dim leftInside As Boolean = Functions2D.PointInPolygon(left, rotatedPolygon)
        Dim rightInside As Boolean = Functions2D.PointInPolygon(right, rotatedPolygon)

        Select Case True

            Case leftInside AndAlso Not rightInside

                '-- Polygon is on the left side of the first edge
                dblStep = +passSpacing

            Case rightInside AndAlso Not leftInside

                '-- Polygon is on the right side of the first edge
                dblStep = -passSpacing

            ' If both probes are inside or both are outside, the side is undecided and generation
            ' stops.
            Case Else

                Throw New InvalidOperationException(My.Resources.Messages.UnableDetermineScanDirection)

        End Select

        Return dblStep

    End Function

    ''' <summary>
    ''' Alternates the direction of each segment so consecutive passes join end to end: segments A,
    ''' B, C yield A.Start, A.End, B.End, B.Start, C.Start, C.End.
    ''' </summary>
    Private Function BuildSnake(ByVal segments As List(Of ScanSegment), ByVal maxPoints As Integer) As List(Of CartMeters)

        If segments.Count = 0 Then

            Return New List(Of CartMeters)

        End If

        Dim points As New List(Of CartMeters)
        Dim reversedDirection As Boolean = False

        For Each sc As ScanSegment In segments

            If reversedDirection Then

                '-- Start with end
                points.Add(sc.End)
                points.Add(sc.Start)

            Else

                '-- Start with start
                points.Add(sc.Start)
                points.Add(sc.End)

            End If

            ' The limit is checked after each two-point pair, so a path that is too long throws
            ' rather than being truncated; with maxPoints 5, the third segment throws at 6 points.
            If points.Count > maxPoints Then


                Throw New InvalidOperationException(My.Resources.Messages.GenerationPointsExceedMaximum.Replace("{0}", maxPoints.ToString()))

            End If

            '-- Reverse direction for the next segment (the point to continue)
            reversedDirection = Not reversedDirection

        Next sc

        Return points

    End Function

#End Region

End Class
