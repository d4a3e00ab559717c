''' <summary>
''' Orders Tile objects by ascending lPixY, mirroring TilesComparerX; a non-Tile argument makes
''' DirectCast throw an InvalidCastException.
''' </summary>
Class TilesComparerY
    Implements IComparer

    Public Function Compare( _
    ByVal x As Object, ByVal y As Object) As Integer _
    Implements IComparer.Compare

        Dim TileX As Tile = DirectCast(x, Tile)
        Dim TileY As Tile = DirectCast(y, Tile)

        Return Comparer.Default.Compare(TileX.lPixY, TileY.lPixY)

    End Function
End Class
