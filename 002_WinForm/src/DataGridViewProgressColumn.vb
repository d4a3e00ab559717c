' Image column whose new cells are built from a DataGridViewProgressCell template.
Imports System.Windows.Forms
Public Class DataGridViewProgressColumn
    Inherits DataGridViewImageColumn
    Public Sub New()
        CellTemplate = New DataGridViewProgressCell()
    End Sub
End Class
