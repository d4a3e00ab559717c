''' <summary>
''' Text column whose template makes every new cell a DataGridViewCustomComboCell, so each cell draws
''' the drop-down icon and DataGridViewPlus raises CustomComboClick when it is clicked.
''' </summary>
Public Class DataGridViewCustomComboColumn
    Inherits DataGridViewTextBoxColumn

    Public Sub New()
        CellTemplate = New DataGridViewCustomComboCell()
    End Sub
End Class
