Imports Cartography.FunctionsCoord

''' <summary>
''' Risultato generato dal metodo di generazione dei tracciati <see cref="LawnMowerGenerator.Generate()"/>
''' con la modalità di scansione <see cref="ScanMode.LawnMower"/>.
''' </summary>
Public Class LawnMowerGenerationResult

    ''' <summary>
    ''' Punti generati.
    ''' </summary>
    Public ReadOnly Property Points As New List(Of CartMeters)
End Class
