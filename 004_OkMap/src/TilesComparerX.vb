''' <summary>
''' Orders Tile objects by ascending lPixX using the default comparer; DirectCast throws if either
''' argument is not a Tile.
''' </summary>
Class TilesComparerX
    Implements IComparer

    Public Function Compare( _
    ByVal x As Object, ByVal y As Object) As Integer _
    Implements IComparer.Compare

        Dim TileX As Tile = DirectCast(x, Tile)
        Dim TileY As Tile = DirectCast(y, Tile)

        Return Comparer.Default.Compare(TileX.lPixX, TileY.lPixX)

    End Function
End Class
