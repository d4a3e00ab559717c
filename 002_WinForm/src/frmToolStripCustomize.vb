Friend Class frmToolStripCustomize
    Inherits FormPlus

    ''' <summary>
    ''' An item is a separator only if its Name equals this value. The text shown may differ.
    ''' </summary>
    Dim lSeparatorName As String = "ToolStripSeparator"

    Public Sub New(ByVal scalePercent As Integer, ByVal theme As String)
        MyBase.New()
        InitializeComponent()
        Call FunctionsResolution.ResizeFormResolution(Me, scalePercent)
        Call FunctionsTheme.LoadTheme(Me, theme)
    End Sub

    Private Sub frm_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Call LoadLayout("")
        ' The designer loads exactly one item into the available list, and this code treats it as
        ' the separator by giving it the marker name. Items(0) must exist or loading throws. The
        ' drag code also relies on the separator staying at index 0.
        lstAvailableItems.Items(0).Name = lSeparatorName
    End Sub

    Private Sub Form_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles MyBase.Closing
        Call SaveLayout("")
    End Sub

    Private Sub frmToolStripCustomize_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Resize
        ' The "/" operator gives a Double here, which is rounded when it becomes an Integer. For
        ' example, a form 720 wide and 400 high gives each list (720 - 320) / 2 = 200 by 325.
        lstAvailableItems.Size = New Drawing.Size((Me.Width - 320) / 2, Me.Height - 75)
        lstCurrentItems.Size = New Drawing.Size((Me.Width - 320) / 2, Me.Height - 75)
        cmdAdd.Left = lstAvailableItems.Width + 24
        cmdRemove.Left = lstAvailableItems.Width + 24
        ' This places the right-hand buttons past both lists and the add buttons. With 200-wide
        ' lists, the offset is 200 + cmdAdd.Width + 200 + 48.
        cmdOk.Left = lstAvailableItems.Width + cmdAdd.Width + lstCurrentItems.Width + 48
        cmdCancel.Left = lstAvailableItems.Width + cmdAdd.Width + lstCurrentItems.Width + 48
        cmdMoveUp.Left = lstAvailableItems.Width + cmdAdd.Width + lstCurrentItems.Width + 48
        cmdMoveDown.Left = lstAvailableItems.Width + cmdAdd.Width + lstCurrentItems.Width + 48
        lblCurrentItems.Left = lstAvailableItems.Width + cmdAdd.Width + 36
        lstCurrentItems.Left = lblCurrentItems.Left
        ' The single hidden-header column is widened to the list so the whole row is clickable
        ' text.
        lstAvailableItems.Columns(0).Width = lstAvailableItems.Width
        lstCurrentItems.Columns(0).Width = lstCurrentItems.Width
    End Sub

    Private Sub cmdOk_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdOk.Click
        ' cmdOk carries no DialogResult in the designer, so this assignment is what closes a modal
        ' dialog with OK.
        Me.DialogResult = Windows.Forms.DialogResult.OK
    End Sub

    Private Sub cmdCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCancel.Click
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
    End Sub

    Private Sub cmdMoveUp_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdMoveUp.Click
        Dim itmSelected As ListViewItem
        Dim iIndex As Integer

        If lstCurrentItems.SelectedItems.Count = 0 Then Exit Sub
        itmSelected = lstCurrentItems.SelectedItems(0)
        iIndex = lstCurrentItems.SelectedItems(0).Index
        If iIndex > 0 Then
            ' The same item instance is reinserted. A ListViewItem can belong to only one list, so
            ' it must be removed before Insert.
            lstCurrentItems.Items.RemoveAt(iIndex)
            lstCurrentItems.Items.Insert(iIndex - 1, itmSelected)
        End If
    End Sub

    Private Sub cmdMoveDown_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdMoveDown.Click
        Dim itmSelected As ListViewItem
        Dim iIndex As Integer

        If lstCurrentItems.SelectedItems.Count = 0 Then Exit Sub
        itmSelected = lstCurrentItems.SelectedItems(0)
        iIndex = lstCurrentItems.SelectedItems(0).Index
        If iIndex < (lstCurrentItems.Items.Count - 1) Then
            lstCurrentItems.Items.RemoveAt(iIndex)
            lstCurrentItems.Items.Insert(iIndex + 1, itmSelected)
        End If
    End Sub

    Private Sub cmdAdd_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdAdd.Click
        Dim iCurrentItem As Integer
        Dim iIndex As Integer

        If lstAvailableItems.SelectedItems.Count = 1 Then
            'save the current selected item in the available list
            iCurrentItem = lstAvailableItems.SelectedItems(0).Index
            'get the current index to highlight
            'when removing selected item
            Try
                ' With nothing selected in the current list, SelectedItems(0) throws, so the item
                ' goes to the end. Otherwise it goes in at the selected item's index, pushing that
                ' item down.
                iIndex = lstCurrentItems.SelectedItems(0).Index
            Catch ex As Exception
                iIndex = lstCurrentItems.Items.Count
            End Try
            '
            If lstAvailableItems.SelectedItems(0).Name = lSeparatorName Then
                ' Separators are never taken from the available list. Each add creates a new item,
                ' so any number can be placed.
                Dim itmSeparator As New ListViewItem
                itmSeparator.Text = My.Resources.Messages.Separator
                itmSeparator.Selected = True
                itmSeparator.Name = lSeparatorName
                lstCurrentItems.Items.Insert(iIndex, itmSeparator)
            Else
                ' A clone is inserted because the original still belongs to the available list.
                ' Name is set explicitly so the separator check and later moves keep the same key.
                Dim itmRecordClone As ListViewItem = CType(lstAvailableItems.SelectedItems(0).Clone, ListViewItem)
                itmRecordClone.Name = lstAvailableItems.SelectedItems(0).Name
                itmRecordClone.Selected = True
                lstCurrentItems.Items.Insert(iIndex, itmRecordClone)
                lstAvailableItems.SelectedItems(0).Remove()
            End If
            '
            ' Select an item in the left list to avoid
            ' potential highlighting confusion.
            If lstAvailableItems.Items.Count > 0 Then
                ' After removal, the next item slides into iCurrentItem. If the last one was
                ' taken, the new last item is selected instead. After adding a separator, nothing
                ' was removed, so the separator stays selected.
                If lstAvailableItems.Items.Count > iCurrentItem Then
                    lstAvailableItems.Items(iCurrentItem).Selected = True
                    lstAvailableItems.Focus()
                Else
                    lstAvailableItems.Items(lstAvailableItems.Items.Count - 1).Selected = True
                    lstAvailableItems.Focus()
                End If
            End If
        End If
    End Sub

    Private Sub cmdRemove_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdRemove.Click
        Dim iIndex As Integer

        ' Prevent clearing the right half
        ' of the form if none is selected.
        If lstCurrentItems.SelectedItems.Count = 1 Then

            'Save the index of the item to remove
            ' to avoid trying to highlight multiple listitems
            iIndex = lstCurrentItems.SelectedItems(0).Index

            ' If the first element selected is a separator
            ' then dont try to clone it and add to the other
            ' list - because it already has one and they should
            ' only have one separator in such list.
            If lstCurrentItems.SelectedItems(0).Name = lSeparatorName Then
                ' The available list keeps its own separator, so a removed separator is simply
                ' discarded.
                lstCurrentItems.SelectedItems(0).Remove()

            Else
                'Clone the Listitem
                ' Add the first selected item to the left list
                ' and remove it from the right.
                Dim itmRecordClone As ListViewItem = CType(lstCurrentItems.SelectedItems(0).Clone, ListViewItem)
                itmRecordClone.Name = lstCurrentItems.SelectedItems(0).Name
                ' Returned items are appended at the end, not at their former position.
                lstAvailableItems.Items.Add(itmRecordClone)
                lstCurrentItems.SelectedItems(0).Remove()

            End If
            '
            ' Select an item in the right list to avoid
            ' potential highlighting confusion.
            If lstCurrentItems.Items.Count > 0 Then
                If lstCurrentItems.Items.Count > iIndex Then
                    lstCurrentItems.Items(iIndex).Selected = True
                    lstCurrentItems.Focus()
                Else
                    lstCurrentItems.Items(lstCurrentItems.Items.Count - 1).Selected = True
                    lstCurrentItems.Focus()
                End If
            End If
        End If
    End Sub

    Private Sub ListViewItemDrag(ByVal sender As System.Object, ByVal e As System.Windows.Forms.ItemDragEventArgs) Handles lstAvailableItems.ItemDrag, lstCurrentItems.ItemDrag
        ' Only the separator at index 0 of the available list is dragged as Copy. Every other drag
        ' is a Move.
        If ReferenceEquals(sender, lstAvailableItems) And CType(e.Item, ListViewItem).Index = 0 Then
            DoDragDrop(e.Item, DragDropEffects.Copy)
        Else
            DoDragDrop(e.Item, DragDropEffects.Move)
        End If
    End Sub
    Private Sub ListViewDragEnter(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles lstAvailableItems.DragEnter, lstCurrentItems.DragEnter
        ' Any data is accepted on enter. DragDrop ignores anything that is not a ListViewItem.
        e.Effect = DragDropEffects.Copy Or DragDropEffects.Move
    End Sub
    Private Sub ListViewDragDrop(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles lstAvailableItems.DragDrop, lstCurrentItems.DragDrop
        ' Return if the items are not of the type ListViewItem.
        'This prevents dropping text or items from other
        ' applications.
        Dim DropSource As ListView = CType(sender, ListView)
        ' e.X and e.Y are screen coordinates. GetItemAt needs client coordinates.
        Dim location As Point = DropSource.PointToClient(New Point(e.X, e.Y))
        Dim iXPointedMouse As Integer = location.X
        Dim iYPointedMouse As Integer = location.Y
        Dim itmSeparator As ListViewItem
        Dim itmAux As ListViewItem
        If (e.Data.GetDataPresent("System.Windows.Forms.ListViewItem", False)) Then
            ' Create the dragged item based on the dropped item.
            itmSeparator = DirectCast(e.Data.GetData("System.Windows.Forms.ListViewItem"), ListViewItem)
            ' Only allow the separator from the right list
            ' to be dropped on it.
            If itmSeparator.Name = lSeparatorName And ReferenceEquals(DropSource, lstCurrentItems) Then
                ' Determine the item to insert after.
                itmAux = CType(sender, ListView).GetItemAt(iXPointedMouse, iYPointedMouse)
                'If there was no ListViewItem at the dropped location...
                If ReferenceEquals(itmAux, Nothing) Then
                    Dim itmRecordClone As ListViewItem = CType(itmSeparator.Clone, ListViewItem)
                    itmRecordClone.Name = itmSeparator.Name
                    itmRecordClone.Selected = True
                    'just add the item to the list
                    DropSource.Items.Insert(DropSource.Items.Count, itmRecordClone)
                Else
                    Dim itmRecordClone As ListViewItem = CType(itmSeparator.Clone, ListViewItem)
                    itmRecordClone.Name = itmSeparator.Name
                    itmRecordClone.Selected = True
                    'else, add the item just before the item pointed
                    DropSource.Items.Insert(itmAux.Index, itmRecordClone)
                End If

                'If the  separator is on the right list then
                If lstCurrentItems.Items.Contains(itmSeparator) And ReferenceEquals(DropSource, lstCurrentItems) Then
                    ' A separator dragged from the available list stays there. Only a separator
                    ' moved within the current list loses its old copy.
                    itmSeparator.Remove()
                ElseIf lstAvailableItems.Items.Contains(itmSeparator) And ReferenceEquals(DropSource, lstAvailableItems) Then
                    itmSeparator.Remove()
                End If
                'maintaining highlighting
                If itmAux IsNot Nothing AndAlso itmAux.ListView IsNot Nothing Then
                    ' The clone was inserted just before itmAux, so the item at itmAux.Index - 1
                    ' is the new separator.
                    DropSource.Items(itmAux.Index - 1).Selected = True
                End If
            ElseIf itmSeparator.Name = lSeparatorName And ReferenceEquals(DropSource, lstAvailableItems) Then
                ' A separator dropped on the available list from the current list is deleted
                ' rather than added, so the available list keeps one separator.
                If Not lstAvailableItems.Items.Contains(itmSeparator) Then
                    itmSeparator.Remove()
                End If
            Else
                ' Gets the current mouse position.
                ' Find the las item it points to
                ' 
                ' Determine the item to insert after.
                itmAux = CType(sender, ListView).GetItemAt(iXPointedMouse, iYPointedMouse)
                'If there was no ListViewItem at the dropped location...
                If ReferenceEquals(itmAux, Nothing) Then
                    ' When dropped on empty space, the item is moved to the end of the target
                    ' list.
                    Dim itmRecordClone As ListViewItem = CType(itmSeparator.Clone, ListViewItem)
                    itmRecordClone.Name = itmSeparator.Name
                    itmRecordClone.Selected = True
                    'just add the item to the list
                    DropSource.Items.Insert(DropSource.Items.Count, itmRecordClone)
                    ' Exit Sub here skips the focus change and the button-state refresh at the
                    ' end.
                    itmSeparator.Remove()
                    'end actions
                    Exit Sub
                    'if it is dropped on the left list, just add it to the end 
                ElseIf ReferenceEquals(sender, lstAvailableItems) Then
                    'maybe this is an extract of the same item (already on the right list)
                    Dim itmRecordClone As ListViewItem = CType(itmSeparator.Clone, ListViewItem)
                    ' Drops onto an item of the available list always append at the end, whatever
                    ' item is pointed at.
                    itmRecordClone.Name = itmSeparator.Name
                    itmRecordClone.Selected = True
                    ' Insert the dragged item into the appropriate location.
                    DropSource.Items.Insert(DropSource.Items.Count, itmRecordClone)
                    'here gi it highlighted
                    DropSource.Items(DropSource.Items.Count - 1).Selected = True

                Else
                    If lstCurrentItems.Items.Count = 0 Then
                        Dim itmRecordClone As ListViewItem = CType(itmSeparator.Clone, ListViewItem)
                        itmRecordClone.Name = itmSeparator.Name
                        ' Insert the dragged item into the appropriate location.
                        DropSource.Items.Insert(DropSource.Items.Count, itmRecordClone)
                        'here gi it highlighted
                        DropSource.Items(DropSource.Items.Count - 1).Selected = True
                    Else
                        'if else, it is dropped statis, insert it after the pointed item
                        Dim itmRecordClone As ListViewItem = CType(itmSeparator.Clone, ListViewItem)
                        ' The item is inserted before the pointed item, and the selection below
                        ' then lands on the inserted clone.
                        itmRecordClone.Name = itmSeparator.Name
                        ' Insert the dragged item into the appropriate location.
                        DropSource.Items.Insert(itmAux.Index, itmRecordClone)
                        'maintain highlight on pointed item
                        DropSource.Items(itmAux.Index - 1).Selected = True
                    End If
                End If
                ' The original is removed only after its clone is in place, from whichever list it
                ' came.
                itmSeparator.Remove()
            End If
            'force shift focus to the list that stands the dropped item
            DropSource.Focus()
        End If
        'force show state of buttons
        lstCurrentItems_SelectedIndexChanged(sender, e)
    End Sub
    Private Sub lstAvailableItems_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles lstAvailableItems.DoubleClick
        ' Double-click on the available list acts like the add button.
        cmdAdd_Click(cmdAdd, New System.EventArgs)
    End Sub
    Private Sub lstCurrentItems_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles lstCurrentItems.DoubleClick
        ' Double-click on the current list acts like the remove button.
        cmdRemove_Click(cmdRemove, New System.EventArgs)
    End Sub
    Private Sub lstAvailableItems_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles lstAvailableItems.SelectedIndexChanged
        If lstAvailableItems.SelectedItems.Count = 0 Then
            cmdAdd.Enabled = False
        Else
            cmdAdd.Enabled = True
        End If
    End Sub
    Private Sub lstCurrentItems_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles lstCurrentItems.SelectedIndexChanged
        ' Prevent enabling buttons if 
        ' none is selected
        If lstCurrentItems.SelectedItems.Count = 0 Then
            cmdMoveUp.Enabled = False
            cmdMoveDown.Enabled = False
            cmdRemove.Enabled = False
            Exit Sub
        End If
        '
        cmdRemove.Enabled = True
        ' index 0 means item is at
        ' the top of the list
        ' enable state is not the same
        ' hence the if
        If lstCurrentItems.SelectedItems(0).Index = 0 Then
            cmdMoveUp.Enabled = False
        Else
            cmdMoveUp.Enabled = True
        End If
        ' Enable state off cmdMoveDown button:
        '
        ' index of last item = Items.Count - 1 
        ' implies enabled state is not false
        If lstCurrentItems.SelectedItems(0).Index = lstCurrentItems.Items.Count - 1 Then
            cmdMoveDown.Enabled = False
        Else
            cmdMoveDown.Enabled = True
        End If
    End Sub

End Class
