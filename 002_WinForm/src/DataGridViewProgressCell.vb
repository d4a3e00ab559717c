''' <summary>
''' Cell of DataGridViewProgressColumn: its value is a percentage from 0 to 100, drawn as a bar with
''' the number on it. Values outside the range are drawn as 0 or 100; an empty value draws no bar.
''' </summary>
Public Class DataGridViewProgressCell
    Inherits DataGridViewImageCell

    Public Sub New()
        ValueType = GetType(Short)
    End Sub

    ''' <summary>
    ''' The image cell would show a "missing image" icon for a number, so nothing is formatted and
    ''' Paint draws the bar instead.
    ''' </summary>
    Protected Overrides Function GetFormattedValue(value As Object, rowIndex As Integer, ByRef cellStyle As DataGridViewCellStyle, valueTypeConverter As System.ComponentModel.TypeConverter, formattedValueTypeConverter As System.ComponentModel.TypeConverter, context As DataGridViewDataErrorContexts) As Object
        Return Nothing
    End Function

    Protected Overrides Sub Paint(graphics As Graphics, clipBounds As Rectangle, cellBounds As Rectangle, rowIndex As Integer, cellState As DataGridViewElementStates, value As Object, formattedValue As Object, errorText As String, cellStyle As DataGridViewCellStyle, advancedBorderStyle As DataGridViewAdvancedBorderStyle, paintParts As DataGridViewPaintParts)
        MyBase.Paint(graphics, clipBounds, cellBounds, rowIndex, cellState, value, formattedValue, errorText, cellStyle, advancedBorderStyle,
                    paintParts And Not DataGridViewPaintParts.ContentForeground)

        If IsNothing(value) OrElse IsDBNull(value) OrElse Not IsNumeric(value) Then Return
        Dim lPercent As Integer = Math.Max(0, Math.Min(100, CInt(value)))
        ' The bar leaves 2 pixels free on each side of the cell.
        Dim lBar As New Rectangle(cellBounds.X + 2, cellBounds.Y + 2, cellBounds.Width - 5, cellBounds.Height - 5)
        Using lBrush As New SolidBrush(Color.FromArgb(120, Color.LimeGreen))
            graphics.FillRectangle(lBrush, lBar.X, lBar.Y, CInt(lBar.Width * lPercent / 100), lBar.Height)
        End Using
        graphics.DrawRectangle(Pens.Gray, lBar)
        TextRenderer.DrawText(graphics, lPercent.ToString & "%", cellStyle.Font, lBar, cellStyle.ForeColor, TextFormatFlags.HorizontalCenter Or TextFormatFlags.VerticalCenter)
    End Sub

End Class
