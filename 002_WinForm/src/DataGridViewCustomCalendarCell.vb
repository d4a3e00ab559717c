' A text-box grid cell for dates that edits through DataGridViewCustomCalendarEditingControl and
' paints a drop-down image at its right edge. InitializeEditingControl copies Value into the
' control's txtCell and keeps the control in a field. DetachEditingControl later reads that text
' back into Value. Paint draws in two passes so the error icon is shifted clear of the image.
Imports System.Windows.Forms
Imports System.Drawing
Imports System.Drawing.Drawing2D
Imports System.ComponentModel

Public Class DataGridViewCustomCalendarCell
    Inherits DataGridViewTextBoxCell
    ''' <summary>
    ''' Set in InitializeEditingControl and read in DetachEditingControl, which runs after the base
    ''' class has let go of the editing control.
    ''' </summary>
    Dim ctlDataGridViewCustomCalendarEditingControl As DataGridViewCustomCalendarEditingControl

    Public Sub New()
        MyBase.New()
    End Sub
    Public Overrides Sub InitializeEditingControl(ByVal rowIndex As Integer, ByVal initialFormattedValue As Object, ByVal dataGridViewCellStyle As DataGridViewCellStyle)
        MyBase.InitializeEditingControl(rowIndex, initialFormattedValue, dataGridViewCellStyle)

        ' CType throws here if the grid's editing control is of any other type, before any text is
        ' set.
        ctlDataGridViewCustomCalendarEditingControl = CType(DataGridView.EditingControl, DataGridViewCustomCalendarEditingControl)

        If IsDBNull(Me.Value) OrElse Me.Value Is Nothing Then
            ctlDataGridViewCustomCalendarEditingControl.txtCell.Text = String.Empty
        Else
            ' The date is shown with DateTime.ToString() in the current culture, which is the same
            ' text Convert.ToString gives in DetachEditingControl, so an untouched date compares
            ' equal there and is not rewritten.
            ctlDataGridViewCustomCalendarEditingControl.txtCell.Text = CType(Me.Value, DateTime).ToString()
        End If
        ctlDataGridViewCustomCalendarEditingControl.txtCell.ReadOnly = False
        ctlDataGridViewCustomCalendarEditingControl.Size = Me.Size

        ctlDataGridViewCustomCalendarEditingControl.txtCell.Focus()
        ' Puts the caret after the last character: text of length 10 gives SelectionStart 10.
        ctlDataGridViewCustomCalendarEditingControl.txtCell.SelectionStart = ctlDataGridViewCustomCalendarEditingControl.txtCell.Text.Length
    End Sub

    Public Overrides Sub DetachEditingControl()
        MyBase.DetachEditingControl()
        Try

            ' Convert.ToString turns DBNull or Nothing into an empty string, so an empty box over
            ' a null value counts as unchanged. Any exception in this block, such as from a
            ' Nothing field, is caught and leaves Value as it was.
            If Convert.ToString(Me.Value) <> ctlDataGridViewCustomCalendarEditingControl.txtCell.Text Then
                If String.IsNullOrEmpty(ctlDataGridViewCustomCalendarEditingControl.txtCell.Text) Then
                    Me.Value = DBNull.Value
                Else
                    ' Non-empty text is stored as a String; it is not parsed back to a date here.
                    Me.Value = ctlDataGridViewCustomCalendarEditingControl.txtCell.Text
                End If


            End If

        Catch ex As Exception

        End Try
    End Sub

    Public Overrides ReadOnly Property EditType() As Type
        Get
            Return GetType(DataGridViewCustomCalendarEditingControl)
        End Get
    End Property

    Public Overrides ReadOnly Property ValueType() As Type
        Get
            Return GetType(Date)
        End Get
    End Property

    Protected Overrides Sub Paint(graphics As Graphics, clipBounds As Rectangle, cellBounds As Rectangle, rowIndex As Integer, cellState As DataGridViewElementStates, value As Object, formattedValue As Object, errorText As String, cellStyle As DataGridViewCellStyle, advancedBorderStyle As DataGridViewAdvancedBorderStyle, paintParts As DataGridViewPaintParts)
        ' The first pass paints a fixed set of parts, everything except the error icon, whatever
        ' paintParts asks for.
        MyBase.Paint(graphics, clipBounds, cellBounds, rowIndex, cellState, value, formattedValue, errorText, cellStyle, advancedBorderStyle, _
                    (DataGridViewPaintParts.Background Or DataGridViewPaintParts.Border Or DataGridViewPaintParts.ContentBackground Or DataGridViewPaintParts.ContentForeground Or DataGridViewPaintParts.Focus Or DataGridViewPaintParts.SelectionBackground))

        Using comboImage As Image = My.Resources.Immagini.combo
            ' For cellBounds.X 100, Width 120 and a 16-pixel image, the image lands at x 201, 3
            ' pixels in from the right edge, and 2 pixels below the top.
            graphics.DrawImage(comboImage, New Point(CInt(cellBounds.X) + CInt(cellBounds.Width) - CInt(comboImage.Width) - 3, CInt(cellBounds.Y) + 2))
            graphics.TranslateTransform(0 - comboImage.Width - 3, 0)
        End Using
        ' Because of the translation above, the error icon is drawn the image width plus 3 pixels
        ' further left, so it does not cover the image.
        MyBase.Paint(graphics, clipBounds, cellBounds, rowIndex, cellState, value, formattedValue, errorText, cellStyle, advancedBorderStyle, _
            (DataGridViewPaintParts.ErrorIcon))
        graphics.ResetTransform()
    End Sub

    Protected Overrides Function GetErrorIconBounds(ByVal graphics As Graphics, ByVal cellStyle As DataGridViewCellStyle, ByVal rowIndex As Integer) As Rectangle
        Dim iconBounds As Rectangle = MyBase.GetErrorIconBounds(graphics, cellStyle, rowIndex)

        Return iconBounds

    End Function

End Class
