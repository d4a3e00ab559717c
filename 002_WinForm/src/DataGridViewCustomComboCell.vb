' A text-box grid cell for strings that edits through DataGridViewCustomComboEditingControl and
' paints a drop-down image at its right edge. InitializeEditingControl fills the control's txtCell
' from Value and stores the control in a field. DetachEditingControl compares that text with Value
' and writes it back only when it differs, turning empty text into DBNull. Paint draws in two
' passes so the error icon sits left of the image.
Imports System.Windows.Forms
Imports System.Drawing
Imports System.ComponentModel
Imports System.Drawing.Drawing2D


Public Class DataGridViewCustomComboCell
    Inherits DataGridViewTextBoxCell
    Dim ctlDataGridViewCustomComboEditingControl As DataGridViewCustomComboEditingControl

    Public Sub New()
        MyBase.New()
    End Sub

    Public Overrides Sub InitializeEditingControl(ByVal rowIndex As Integer, ByVal initialFormattedValue As Object, ByVal dataGridViewCellStyle As DataGridViewCellStyle)
        MyBase.InitializeEditingControl(rowIndex, initialFormattedValue, dataGridViewCellStyle)

        ' The grid builds the editing control from EditType, but Mono's text box cell (the base
        ' called above) puts its own text box in its place, which then edits the cell's text. The
        ' reference is kept because DetachEditingControl reads the text after the base class has
        ' released the control.
        ctlDataGridViewCustomComboEditingControl = TryCast(DataGridView.EditingControl, DataGridViewCustomComboEditingControl)
        ' When the editing control is another type, TryCast leaves the field Nothing.
        ' DetachEditingControl then throws inside its Try, the exception is caught, and Value is
        ' left unchanged.
        If ctlDataGridViewCustomComboEditingControl Is Nothing Then Return

        ' DBNull or Nothing becomes empty text.
        If IsDBNull(Me.Value) OrElse Me.Value Is Nothing Then
            ctlDataGridViewCustomComboEditingControl.txtCell.Text = String.Empty
        Else
            ' Any stored object is shown through its own ToString.
            ctlDataGridViewCustomComboEditingControl.txtCell.Text = Me.Value.ToString()
        End If
        ctlDataGridViewCustomComboEditingControl.Size = Me.Size

        ctlDataGridViewCustomComboEditingControl.txtCell.Focus()
        ' Places the caret at the end of the text, e.g. position 3 for "abc", so typing appends.
        ctlDataGridViewCustomComboEditingControl.txtCell.SelectionStart = ctlDataGridViewCustomComboEditingControl.txtCell.Text.Length
    End Sub

    Public Overrides Sub DetachEditingControl()
        MyBase.DetachEditingControl()
        Try
            ' DBNull or Nothing in Value and an empty box both give "", so nothing is written.
            ' Value "a" with text "ab" differs and writes "ab".
            If Convert.ToString(Me.Value) <> ctlDataGridViewCustomComboEditingControl.txtCell.Text Then
                If String.IsNullOrEmpty(ctlDataGridViewCustomComboEditingControl.txtCell.Text) Then
                    Me.Value = DBNull.Value
                Else
                    Me.Value = ctlDataGridViewCustomComboEditingControl.txtCell.Text
                End If


            End If

        Catch ex As Exception

        End Try

    End Sub

    Public Overrides ReadOnly Property EditType() As System.Type
        Get
            Return GetType(DataGridViewCustomComboEditingControl)
        End Get
    End Property

    Public Overrides ReadOnly Property ValueType() As Type
        Get
            Return GetType(String)
        End Get
    End Property

    Protected Overrides Sub Paint(graphics As Graphics, clipBounds As Rectangle, cellBounds As Rectangle, rowIndex As Integer, cellState As DataGridViewElementStates, value As Object, formattedValue As Object, errorText As String, cellStyle As DataGridViewCellStyle, advancedBorderStyle As DataGridViewAdvancedBorderStyle, paintParts As DataGridViewPaintParts)
        ' The first pass ignores the paintParts argument and paints every part except the error
        ' icon.
        MyBase.Paint(graphics, clipBounds, cellBounds, rowIndex, cellState, value, formattedValue, errorText, cellStyle, advancedBorderStyle, _
                   (DataGridViewPaintParts.Background Or DataGridViewPaintParts.Border Or DataGridViewPaintParts.ContentBackground Or DataGridViewPaintParts.ContentForeground Or DataGridViewPaintParts.Focus Or DataGridViewPaintParts.SelectionBackground))

        Using comboImage As Image = My.Resources.Immagini.combo
            ' With cellBounds.X 50, Width 200 and a 20-pixel image, x is 50 + 200 - 20 - 3 = 227;
            ' y is the cell top plus 2.
            graphics.DrawImage(comboImage, New Point(CInt(cellBounds.X) + CInt(cellBounds.Width) - CInt(comboImage.Width) - 3, CInt(cellBounds.Y) + 2))
            ' Shifts later drawing left by the image width plus 3 (23 pixels here), so the error
            ' icon painted next clears the image.
            graphics.TranslateTransform(0 - comboImage.Width - 3, 0)
        End Using
        MyBase.Paint(graphics, clipBounds, cellBounds, rowIndex, cellState, value, formattedValue, errorText, cellStyle, advancedBorderStyle, _
            (DataGridViewPaintParts.ErrorIcon))
        ' ResetTransform sets the identity matrix, dropping the shift so later painting on this
        ' Graphics is not offset.
        graphics.ResetTransform()
    End Sub

    Protected Overrides Function GetErrorIconBounds(ByVal graphics As Graphics, ByVal cellStyle As DataGridViewCellStyle, ByVal rowIndex As Integer) As Rectangle
        ' The base bounds are returned unchanged; only the transform in Paint moves where the icon
        ' is actually drawn.
        Dim iconBounds As Rectangle = MyBase.GetErrorIconBounds(graphics, cellStyle, rowIndex)

        Return iconBounds

    End Function
End Class
