Imports Cartography
Imports Cartography.FunctionsCoord
Imports Xunit

' Map management jobs: sweep track and cell grid over an area, routing answer, vector themes to
' shapefiles and back, contour lines.
Public Class ManagementTests

  Private Shared Function Rectangle(w As Double, h As Double) As List(Of CartMeters)
    Return New List(Of CartMeters) From {New CartMeters(0, 0, 0), New CartMeters(w, 0, 0), New CartMeters(w, h, 0), New CartMeters(0, h, 0), New CartMeters(0, 0, 0)}
  End Function

  <Fact>
  Public Sub LawnMower_LegsAndSpacingOverRectangle()
    Dim gen As New LawnMowerGenerator With {.PassSpacing = 10, .Resolution = 1000}
    gen.Polygon.AddRange(Rectangle(100, 40))
    Dim pts As List(Of CartMeters) = gen.Generate().Points
    ' passes at y = 0, 10, 20, 30, 40, each a leg of 100 m, run back and forth
    Assert.Equal(10, pts.Count)
    For i As Integer = 0 To 4
      Assert.Equal(i * 10.0, pts(2 * i).Y, 6)
      Assert.Equal(i * 10.0, pts(2 * i + 1).Y, 6)
      Assert.Equal(100.0, Math.Abs(pts(2 * i + 1).X - pts(2 * i).X), 6)
    Next
    Assert.Equal(pts(1).X, pts(2).X, 6)
  End Sub

  <Fact>
  Public Sub Cells_GridAndCoverageOverRectangle()
    Dim gen As New CellsGenerator With {.CellWidth = 20, .CellHeight = 20}
    gen.Polygon.AddRange(Rectangle(90, 40))
    Dim cells As List(Of Cell) = gen.Generate().Cells
    ' 5 columns x 2 rows, the last column half inside the area
    Assert.Equal(10, cells.Count)
    Assert.Equal(0, cells(0).Row) : Assert.Equal(0, cells(0).Column)
    Assert.Equal(100.0, cells(0).CoveragePercent, 3)
    Assert.Equal(50.0, cells(4).CoveragePercent, 3)
    gen.MinimumCellCoveragePercent = 60
    Assert.Equal(8, gen.Generate().Cells.Count)
  End Sub

End Class
