''' <summary>
''' Holds a list of Cell objects that starts empty; the property cannot be reassigned, but the
''' list's contents can still be added to or changed.
''' </summary>
Public Class CellsGenerationResult

    Public Sub New()
    End Sub

    Public ReadOnly Property Cells As New List(Of Cell)

End Class
