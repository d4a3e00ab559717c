' Defines an image column whose cells paint a drop-down image at the right edge of each cell, over
' the cell's own image content. The column's constructor installs the custom cell as its template.
' The cell's Paint draws in two passes around the added image so the error icon is moved clear of
' it.
Imports System.Windows.Forms
Imports System.Drawing

Public Class DataGridViewCustomImageComboColumn
    Inherits DataGridViewImageColumn

    Public Sub New()
        ' The grid copies the template for each new row, so every cell in this column uses the
        ' custom Paint.
        CellTemplate = New DataGridViewCustomImageComboCell()
    End Sub
End Class

Public Class DataGridViewCustomImageComboCell
    Inherits DataGridViewImageCell

    Public Sub New()
    End Sub

    ' gestione del'immagine nella cella
    Protected Overrides Sub Paint(ByVal graphics As Graphics, ByVal clipBounds As Rectangle, ByVal cellBounds As Rectangle, _
        ByVal rowIndex As Integer, ByVal cellState As DataGridViewElementStates, ByVal value As Object, _
        ByVal formattedValue As Object, ByVal errorText As String, ByVal cellStyle As DataGridViewCellStyle, _
        ByVal advancedBorderStyle As DataGridViewAdvancedBorderStyle, ByVal paintParts As DataGridViewPaintParts)

        ' Paints every part but the error icon, whatever paintParts holds; the icon comes in the
        ' second pass below.
        MyBase.Paint(graphics, clipBounds, cellBounds, rowIndex, cellState, value, formattedValue, errorText, cellStyle, advancedBorderStyle, _
            (DataGridViewPaintParts.Background Or DataGridViewPaintParts.Border Or DataGridViewPaintParts.ContentBackground Or DataGridViewPaintParts.ContentForeground Or DataGridViewPaintParts.Focus Or DataGridViewPaintParts.SelectionBackground))

        Using comboImage As Image = My.Resources.Immagini.combo
            graphics.DrawImage(comboImage, New Point(CInt(cellBounds.X) + CInt(cellBounds.Width) - CInt(comboImage.Width) - 3, CInt(cellBounds.Y) + 2))
            ' Moves the drawing origin left by the image width plus 3, e.g. 19 pixels for a
            ' 16-pixel image, so the error icon does not overlap the image.
            graphics.TranslateTransform(0 - comboImage.Width - 3, 0)
        End Using
        MyBase.Paint(graphics, clipBounds, cellBounds, rowIndex, cellState, value, formattedValue, errorText, cellStyle, advancedBorderStyle, _
            (DataGridViewPaintParts.ErrorIcon))
        ' Returns the Graphics to the identity transform so the shift does not carry into later
        ' painting.
        graphics.ResetTransform()
    End Sub

    ' restituisce le dimensioni dell'icona di errore
    Protected Overrides Function GetErrorIconBounds(ByVal graphics As Graphics, ByVal cellStyle As DataGridViewCellStyle, ByVal rowIndex As Integer) As Rectangle
        Dim iconBounds As Rectangle = MyBase.GetErrorIconBounds(graphics, cellStyle, rowIndex)

        Return iconBounds

    End Function
End Class
