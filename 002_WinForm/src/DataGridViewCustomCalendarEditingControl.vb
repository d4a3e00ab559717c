Imports System.Windows.Forms
Imports System.Drawing

''' <summary>
''' Editing control for DataGridViewCustomCalendarCell: a text box plus an icon that opens a
''' calendar dialog. The hosting grid has to be a DataGridViewPlus because its Theme is handed to
''' the calendar.
''' </summary>
Public Class DataGridViewCustomCalendarEditingControl
    Inherits UserControl
    Implements IDataGridViewEditingControl
    Private mDataGridViewControl As DataGridViewPlus
    Private mValueIsChanged As Boolean = False
    Private mRowIndexNum As Integer

    Public Sub New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call.

    End Sub

#Region "IDataGridViewEditingControl"
    Public Property EditingControlFormattedValue() As Object _
       Implements IDataGridViewEditingControl.EditingControlFormattedValue

        Get
            Return Me.txtCell.Text
        End Get
        Set(ByVal value As Object)
            Me.txtCell.Text = value.ToString()
        End Set

    End Property

    Public Function GetEditingControlFormattedValue(ByVal context As DataGridViewDataErrorContexts) As Object _
   Implements IDataGridViewEditingControl.GetEditingControlFormattedValue
        Return Me.txtCell.Text
    End Function

    Public Sub ApplyCellStyleToEditingControl(ByVal dataGridViewCellStyle As DataGridViewCellStyle) _
       Implements IDataGridViewEditingControl.ApplyCellStyleToEditingControl
        Me.txtCell.Font = dataGridViewCellStyle.Font

        Me.txtCell.BackColor = dataGridViewCellStyle.BackColor
        Me.txtCell.ForeColor = dataGridViewCellStyle.ForeColor
    End Sub


    ' Property which represents the row which contains 
    ' the editing control. 
    Public Property EditingControlRowIndex() As Integer _
       Implements IDataGridViewEditingControl.EditingControlRowIndex

        Get
            Return mRowIndexNum
        End Get
        Set(ByVal value As Integer)
            mRowIndexNum = value
        End Set

    End Property

    ' Method called by the DataGridView when a key is 
    ' pressed whilst the cell is in editing mode. 
    ' The End, Home, Left and Right keys are handled by the 
    ' editing control; all other keys go to the DataGridView.
    Public Function EditingControlWantsInputKey(ByVal key As Keys, ByVal dataGridViewWantsInputKey As Boolean) As Boolean _
       Implements IDataGridViewEditingControl.EditingControlWantsInputKey

        ' Let the editing control handle the keys listed in the 
        ' Select Case statement.
        Select Case key And Keys.KeyCode
            Case Keys.End, Keys.Home, Keys.Left, Keys.Right
                Return True
            Case Else
                Return False
        End Select
    End Function

    Public Sub PrepareEditingControlForEdit(ByVal selectAll As Boolean) _
       Implements IDataGridViewEditingControl.PrepareEditingControlForEdit
        ' No preparation needs to be done.
    End Sub

    ' Property which indicates whether the control needs to be repositioned when its value changes.
    Public ReadOnly Property RepositionEditingControlOnValueChange() As Boolean _
       Implements IDataGridViewEditingControl.RepositionEditingControlOnValueChange
        Get
            Return False
        End Get
    End Property

    ' Property which represents the DataGridView that contains the control.
    Public Property EditingControlDataGridView() As DataGridView _
        Implements IDataGridViewEditingControl.EditingControlDataGridView
        Get
            Return mDataGridViewControl
        End Get
        Set(ByVal value As DataGridView)
            ' The CType throws InvalidCastException for a plain DataGridView, so this control only
            ' works inside DataGridViewPlus.
            mDataGridViewControl = CType(value, DataGridViewPlus)
        End Set
    End Property

    ' Property which represents whether the value of the editing control has changed.
    Public Property EditingControlValueChanged() As Boolean _
        Implements IDataGridViewEditingControl.EditingControlValueChanged
        Get
            Return Me.mValueIsChanged
        End Get
        Set(ByVal value As Boolean)
            mValueIsChanged = value
        End Set
    End Property
    Public ReadOnly Property EditingPanelCursor() As Cursor _
    Implements IDataGridViewEditingControl.EditingPanelCursor

        Get
            Return MyBase.Cursor
        End Get

    End Property

#End Region
    Private Sub txtCell_TextChanged(ByVal sender As Object, _
     ByVal e As EventArgs) Handles txtCell.TextChanged
        mValueIsChanged = True
        ' Marks the cell dirty on every keystroke, the same as in the combo editing control.
        EditingControlDataGridView.NotifyCurrentCellDirty(True)
    End Sub

    Private Sub picCombo_Click(sender As Object, e As EventArgs) Handles picCombo.Click
        Dim mfrmCalendar As New frmCustomCalendar(mDataGridViewControl.Theme)
        ' The calendar opens just below the control. It is measured against the primary screen's
        ' bounds. For example, with a screen 1920 wide and a calendar 250 wide, an x of 1800 is
        ' pulled back to 1670.
        Dim formX As Int32 = Me.PointToScreen(Point.Empty).X
        Dim formY As Int32 = Me.PointToScreen(Point.Empty).Y + Me.Height
        If formX > (System.Windows.Forms.Screen.PrimaryScreen.Bounds.Size.Width - mfrmCalendar.Width) Then
            formX = System.Windows.Forms.Screen.PrimaryScreen.Bounds.Size.Width - mfrmCalendar.Width
        End If
        ' If the calendar would run past the bottom of the screen, it opens above the control
        ' instead.
        If formY > (System.Windows.Forms.Screen.PrimaryScreen.Bounds.Size.Height - mfrmCalendar.Height) Then
            formY = Me.PointToScreen(Point.Empty).Y - mfrmCalendar.Height
        End If
        ' The final clamp keeps the dialog from starting off the top or left edge of the screen.
        If formX < 0 Then formX = 0
        If formY < 0 Then formY = 0
        mfrmCalendar.FormLocation = New System.Drawing.Point(formX, formY)
        Dim tmpDate As Date
        ' Only text that parses as a date under the current culture is preselected. Otherwise the
        ' calendar keeps its own starting date.
        If Date.TryParse(txtCell.Text, tmpDate) = True Then mfrmCalendar.DateValue = CDate(txtCell.Text)

        ' Runs modally with this control as owner, so the lines below run only after the dialog
        ' closes.
        mfrmCalendar.ShowDialog(Me)

        ' Only a confirmed selection touches the text. Closing the calendar without choosing
        ' leaves the cell as it was.
        If mfrmCalendar.DateHasBeenSelected = True Then

            ' The date is written in the current culture's default format, which includes the
            ' time.
            txtCell.Text = mfrmCalendar.DateValue.ToString()
            mValueIsChanged = True
            EditingControlDataGridView.NotifyCurrentCellDirty(True)
        End If
        mfrmCalendar.Dispose()
    End Sub
End Class
