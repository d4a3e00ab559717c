' Scales a form and its whole control tree by a percentage so that layout, fonts and images fit
' another screen resolution. The public entry turns the percentage into width and height ratios
' and passes them to an overload that scales the form and then walks every control recursively.
' Each control's children are handled before its own font and type-specific sizes, and menu items
' are walked through their own drop-down tree. A module-level set, cleared at the start of each
' form's pass, keeps a shared context menu from being scaled twice.
Imports System.Drawing
Imports System.Runtime.InteropServices
Imports System.Windows.Forms

Public Module FunctionsResolution

    ' Context menus already scaled in this form's pass: one menu may serve several controls.
    Private mScaledContextMenuStrips As New HashSet(Of ContextMenuStrip)

    ''' <summary>
    ''' The division is floating point, so 125 gives 1.25 for both ratios; a form that is Nothing is
    ''' ignored.
    ''' </summary>
    Public Sub ResizeFormResolution(ByVal objFrm As Form, ByVal scalePercent As Integer)

        If (Not IsNothing(objFrm)) Then
            Dim widthRatio As Single
            Dim heightRatio As Single
            widthRatio = scalePercent / 100
            heightRatio = scalePercent / 100

            ResizeFormResolution(objFrm, scalePercent, widthRatio, heightRatio)
        End If
    End Sub

    Public Sub ResizeFormResolution(ByVal objFrm As Form, ByVal scalePercent As Integer, ByVal widthRatio As Single, ByVal heightRatio As Single)


        ' Scale the form's display.
        objFrm.AutoScaleMode = AutoScaleMode.None
        ' Scale moves and resizes the form and its child controls but leaves fonts and strip
        ' images alone, which is why the walk below sets them per control.
        objFrm.Scale(New SizeF(widthRatio, heightRatio))
        ' Clearing here limits the shared-menu check to the current form's pass.
        mScaledContextMenuStrips.Clear()

        ' Handle any controls on the form itself.
        Dim objCtl As Control
        If (objFrm.HasChildren) Then
            For Each objCtl In objFrm.Controls
                ResizeControlResolution(objCtl, scalePercent, widthRatio, heightRatio)
            Next
        End If
    End Sub

    ''' <summary>
    ''' Children go first because a child without its own font inherits the parent's; doing the
    ''' parent first would make the child scale the already-scaled font again.
    ''' </summary>
    Private Sub ResizeControlResolution(ByVal objCtl As Control, ByVal scalePercent As Integer, ByVal widthRatio As Single, ByVal heightRatio As Single)

        ' Resize the controls.
        ' Scale any embedded controls.
        If (objCtl.HasChildren) Then
            ' Resize any controls in this control's control collection.
            Dim objChildCtl As Control
            For Each objChildCtl In objCtl.Controls
                ResizeControlResolution(objChildCtl, scalePercent, widthRatio, heightRatio)
            Next
        End If

        ' Set the control's font.
        Try
            ' Font size follows heightRatio only: 8.25 pt at 1.25 becomes about 10.31 pt. If
            ' creating the font fails, the control keeps its old font.
            objCtl.Font = New Drawing.Font(objCtl.Font.FontFamily, objCtl.Font.Size * heightRatio, objCtl.Font.Style, objCtl.Font.Unit)
        Catch ex As Exception

        End Try
        Dim objContextMenuStrip As ContextMenuStrip
        ' Add returns False for a menu already in the set, so a menu shared by several controls is
        ' enlarged only once.
        If Not IsNothing(objCtl.ContextMenuStrip) AndAlso mScaledContextMenuStrips.Add(objCtl.ContextMenuStrip) Then
            objContextMenuStrip = objCtl.ContextMenuStrip
            objContextMenuStrip.ImageScalingSize = New Size(objContextMenuStrip.ImageScalingSize.Width * widthRatio, objContextMenuStrip.ImageScalingSize.Height * heightRatio)
            objContextMenuStrip.Font = New Drawing.Font(objContextMenuStrip.Font.FontFamily, objContextMenuStrip.Font.Size * heightRatio, objContextMenuStrip.Font.Style, objContextMenuStrip.Font.Unit)
        End If

        If TypeOf objCtl Is ToolStrip Then
            Dim objToolStrip As ToolStrip
            objToolStrip = objCtl
            ' The Single products are rounded to Integer by Size: 16 x 16 at 1.5 becomes 24 x 24.
            objToolStrip.ImageScalingSize = New Size(objToolStrip.ImageScalingSize.Width * widthRatio, objToolStrip.ImageScalingSize.Height * heightRatio)
            ' Only a MenuStrip's top-level items are walked here; their drop-downs are handled by
            ' the recursive helper.
            If (TypeOf objToolStrip Is MenuStrip) Then
                Dim objMenu As MenuStrip
                objMenu = objToolStrip
                Dim objItems As ToolStripItem
                For Each objItems In objMenu.Items
                    If (TypeOf objItems Is ToolStripMenuItem) Then
                        ResizeToolStripMenuItemResolution(objItems, widthRatio, heightRatio)
                    End If
                Next
            End If
        End If
        If TypeOf objCtl Is CheckedListBox Then
            Dim objCheckedListBox As CheckedListBox = objCtl
            Dim itemHeight As Integer = objCheckedListBox.ItemHeight * heightRatio
            ' Example: an item height of 15 at 1.25 becomes 19.
            objCheckedListBox.ItemHeight = itemHeight
        End If
        If TypeOf objCtl Is TabControl Then
            Dim objtabControl As TabControl = objCtl
            ' Under Mono ItemSize reads 0 x 0 until the tabs are laid out, and setting that value
            ' makes the tab headers 0 pixels high; such an automatic size is left alone.
            If Not objtabControl.ItemSize.IsEmpty Then objtabControl.ItemSize = New Size(objtabControl.ItemSize.Width * widthRatio, objtabControl.ItemSize.Height * heightRatio)
        End If
        If TypeOf objCtl Is StatusStrip Then
            Dim objStatusStrip As StatusStrip = objCtl
            For Each lItem As ToolStripItem In objStatusStrip.Items
                ' Every status item is resized, whatever its kind.
                lItem.Size = New Size(lItem.Size.Width * widthRatio, lItem.Size.Height * heightRatio)
            Next
        End If
        If TypeOf objCtl Is DataGridView Then
            Dim objDataGridView As DataGridView = objCtl
            objDataGridView.ColumnHeadersHeight = objDataGridView.ColumnHeadersHeight * heightRatio
            objDataGridView.RowHeadersWidth = objDataGridView.RowHeadersWidth * widthRatio
            ' RowTemplate height applies to rows added after this point: 22 at 1.25 becomes 28.
            objDataGridView.RowTemplate.Height = objDataGridView.RowTemplate.Height * heightRatio
        End If

    End Sub

    ''' <summary>
    ''' Submenus are resized depth-first before the item itself; entries that are not
    ''' ToolStripMenuItem, such as separators, keep their size.
    ''' </summary>
    Private Sub ResizeToolStripMenuItemResolution(ByVal lToolStripMenuItem As ToolStripMenuItem, ByVal widthRatio As Single, ByVal heightRatio As Single)
        Dim menuItems As ToolStripItem
        For Each menuItems In lToolStripMenuItem.DropDownItems
            If (TypeOf menuItems Is ToolStripMenuItem) Then
                ResizeToolStripMenuItemResolution(menuItems, widthRatio, heightRatio)
            End If
        Next
        lToolStripMenuItem.Size = New Size(lToolStripMenuItem.Size.Width * widthRatio, lToolStripMenuItem.Size.Height * heightRatio)
    End Sub
End Module
