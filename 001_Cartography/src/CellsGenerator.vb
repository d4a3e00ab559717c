''' <summary>
''' Builds a grid of rectangular cells over a closed polygon and keeps the cells that cover enough
''' of it. Generate checks the inputs, rotates the polygon by Orientation and lays a grid over its
''' bounding box. It then runs BuildCells, ClipCells, ComputeCoverage and RotateCells in that order,
''' and each stage hands its cell list to the next. ClipCells fills ClippedVertices, which
''' ComputeCoverage reads, so the stages cannot be reordered.
''' </summary>
Public Class CellsGenerator

    Public ReadOnly Property Polygon As List(Of CartMeters)

    Public Property CellWidth As Double
    Public Property CellHeight As Double
    Public Property Orientation As Double
    Public Property MinimumCellCoveragePercent As Double
    Public Property MaxCells As Integer = 1000

    Public Sub New()

        _Polygon = New List(Of CartMeters)()

    End Sub

#Region "Generate"
    Public Function Generate() As CellsGenerationResult

        Dim result As New CellsGenerationResult()

        Functions2D.ValidateClosedPolygon(Me.Polygon)

        If Me.CellWidth <= 0 Then

            Throw New InvalidOperationException(My.Resources.Messages.CellWidthMustBeGreaterZero)

        End If

        If Me.CellHeight <= 0 Then

            Throw New InvalidOperationException(My.Resources.Messages.CellHeightMustBeGreaterZero)

        End If

        Dim rotatedPolygon As List(Of CartMeters) = Functions2D.RotatePoints(Me.Polygon, Me.Orientation)

        Dim bbox As Functions2D.BoundingBox = Functions2D.GetBoundingBox(rotatedPolygon)

        ' Only a non-zero orientation, beyond a tiny tolerance, widens the box, by half the cell
        ' diagonal: 3 by 4 cells give an inflation of 2.5.
        If System.Math.Abs(Me.Orientation) > 0.00000001 Then

            '-- for an oriented grid, we extend the box by a value
            Dim inflate As Double = Math.Sqrt(Me.CellWidth * Me.CellWidth + Me.CellHeight * Me.CellHeight) / 2
            bbox = Functions2D.InflateBoundingBox(bbox, inflate)

        End If

        ' Ceiling makes the grid cover the whole box: a 25 wide box with 10 wide cells gives 3
        ' columns, overhanging by 5.
        Dim columns As Integer = CInt(Math.Ceiling((bbox.MaxX - bbox.MinX) / Me.CellWidth))
        Dim rows As Integer = CInt(Math.Ceiling((bbox.MaxY - bbox.MinY) / Me.CellHeight))

        ' The product is taken as Long so a large grid cannot overflow Integer before the check;
        ' 40 by 30 cells exceed the default 1000.
        If CLng(rows) * CLng(columns) > Me.MaxCells Then

            Throw New InvalidOperationException(My.Resources.Messages.MaxNumberOfCellsExceeded.Replace("{0}", Me.MaxCells.ToString()))

        End If

        Dim cells As List(Of Cell) = Me.BuildCells(rows, columns, bbox)

        cells = Me.ClipCells(cells, rotatedPolygon)

        ' When no cell survives clipping, generation fails instead of returning an empty result.
        If cells.Count = 0 Then

            Throw New InvalidOperationException(My.Resources.Messages.ConcavePolygonsAreNotSupported)

        End If

        cells = Me.ComputeCoverage(cells)

        ' Cells were built in the rotated frame, so rotating by minus Orientation returns them to
        ' the frame of Polygon.
        Me.RotateCells(cells, -Me.Orientation)

        result.Cells.AddRange(cells)

        Return result

    End Function

    ''' <summary>
    ''' Centres sit half a cell in from MinX and MinY. Rows are visited from the top, so Row 0 is
    ''' the highest row: with 3 rows, loop row 2 becomes Row 0.
    ''' </summary>
    Private Function BuildCells(rows As Integer, columns As Integer, boundingBox As Functions2D.BoundingBox) As List(Of Cell)

        Dim cells As New List(Of Cell)()

        '-- Start from TOP so numbering begins at NW
        For row As Integer = rows - 1 To 0 Step -1

            For column As Integer = 0 To columns - 1

                Dim cx As Double = boundingBox.MinX + (column + 0.5) * Me.CellWidth
                Dim cy As Double = boundingBox.MinY + (row + 0.5) * Me.CellHeight

                Dim center As New CartMeters(cx, cy, 0)

                Dim cell As New Cell() With {
                    .Row = (rows - 1) - row,
                    .Column = column,
                    .Vertices = Functions2D.CreateRotatedRectangleVertices(center, Me.CellWidth, Me.CellHeight, 0)}

                cells.Add(cell)

            Next column

        Next row

        Return cells

    End Function

    ''' <summary>
    ''' Keeps the cell objects whose clipped outline has at least four vertices and stores that
    ''' outline in ClippedVertices; other cells are dropped.
    ''' </summary>
    Private Function ClipCells(cells As List(Of Cell), clipPolygon As List(Of CartMeters)) As List(Of Cell)

        ' The winding of the clip polygon is set once, before the per-cell clipping.
        Functions2D.EnsureClockwise(clipPolygon)

        Dim clippedCells As New List(Of Cell)()

        For Each cell As Cell In cells

            Dim clippedVertices As List(Of CartMeters) = Functions2D.ClipPolygon(cell.Vertices, clipPolygon)

            If clippedVertices.Count >= 4 Then

                cell.ClippedVertices = clippedVertices.ToArray()

                clippedCells.Add(cell)

            End If

        Next cell

        Return clippedCells

    End Function

    ''' <summary>
    ''' Coverage is the clipped area as a percentage of the full cell area: a 10 by 5 cell clipped
    ''' to 20 square metres covers 40 percent. Cells below MinimumCellCoveragePercent are dropped.
    ''' </summary>
    Private Function ComputeCoverage(cells As List(Of Cell)) As List(Of Cell)

        Dim retainedCells As New List(Of Cell)()
        Dim cellArea As Double = Me.CellWidth * Me.CellHeight

        For Each cell As Cell In cells

            Dim geometry As Functions2D.PolygonGeometry = Functions2D.ComputePolygonGeometry(cell.ClippedVertices)

            cell.Area = geometry.Area
            cell.Perimeter = geometry.Perimeter
            cell.ClippedCenter = geometry.Centroid

            cell.CoveragePercent = cell.Area * 100 / cellArea

            If cell.CoveragePercent >= Me.MinimumCellCoveragePercent Then

                retainedCells.Add(cell)

            End If

        Next cell

        Return retainedCells

    End Function

    ''' <summary>
    ''' Area, Perimeter and CoveragePercent are left as computed, since rotation does not change
    ''' them.
    ''' </summary>
    Private Sub RotateCells(cells As List(Of Cell), angle As Double)

        For i As Integer = 0 To cells.Count - 1

            Dim cell As Cell = cells(i)

            '-- cell.Vertices
            Dim rotated As List(Of CartMeters) = Functions2D.RotatePoints(cell.Vertices.ToList(), angle)
            cell.Vertices = rotated.ToArray()

            '-- cell.ClippedVertices (stocké en CartMeters)
            Dim rotatedClipped As List(Of CartMeters) = Functions2D.RotatePoints(cell.ClippedVertices.ToList(), angle)
            cell.ClippedVertices = rotatedClipped.ToArray()

            '-- centre
            cell.ClippedCenter = Functions2D.RotatePoint(cell.ClippedCenter, angle)

        Next

    End Sub

#End Region

End Class
