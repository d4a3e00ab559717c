Imports System.Windows.Forms

''' <summary>
''' Editing control for DataGridViewCustomComboCell, which names this type in its EditType. It wraps
''' a borderless text box, and the grid reads the text back as the formatted value.
''' </summary>
Public Class DataGridViewCustomComboEditingControl
    Inherits UserControl
    Implements IDataGridViewEditingControl
    Private dataGridViewControl As DataGridView
    Private valueIsChanged As Boolean = False
    Private rowIndexNum As Integer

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
            ' The grid must pass a non-null value here, because calling ToString on Nothing
            ' throws.
            Me.txtCell.Text = value.ToString()
        End Set

    End Property

    Public Function GetEditingControlFormattedValue(ByVal context As DataGridViewDataErrorContexts) As Object _
   Implements IDataGridViewEditingControl.GetEditingControlFormattedValue
        Return Me.txtCell.Text
    End Function

    Public Sub ApplyCellStyleToEditingControl(ByVal dataGridViewCellStyle As DataGridViewCellStyle) _
       Implements IDataGridViewEditingControl.ApplyCellStyleToEditingControl
        ' Copies the cell style's font and colours so the text box matches the cell, including its
        ' selected colours.
        Me.txtCell.Font = dataGridViewCellStyle.Font

        Me.txtCell.BackColor = dataGridViewCellStyle.BackColor
        Me.txtCell.ForeColor = dataGridViewCellStyle.ForeColor
    End Sub


    ' Property which represents the row which contains 
    ' the editing control. 
    Public Property EditingControlRowIndex() As Integer _
       Implements IDataGridViewEditingControl.EditingControlRowIndex

        Get
            Return rowIndexNum
        End Get
        Set(ByVal value As Integer)
            rowIndexNum = value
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
            ' Masking with KeyCode strips the modifiers, so Shift+Home or Ctrl+Right also stay in
            ' the text box. Up, Down, Tab and Enter go to the grid and move between cells.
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
            Return dataGridViewControl
        End Get
        Set(ByVal value As DataGridView)
            dataGridViewControl = value
        End Set
    End Property

    ' Property which represents whether the value of the editing control has changed.
    Public Property EditingControlValueChanged() As Boolean _
        Implements IDataGridViewEditingControl.EditingControlValueChanged
        Get
            Return Me.valueIsChanged
        End Get
        Set(ByVal value As Boolean)
            valueIsChanged = value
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
        ' Marks the cell dirty so the grid treats the edit as uncommitted. The grid must already
        ' be set through EditingControlDataGridView, otherwise a text change here throws.
        valueIsChanged = True
        EditingControlDataGridView.NotifyCurrentCellDirty(True)
    End Sub

End Class
