' Finds an item anywhere in this menu's tree by Name, by Text or by a dotted zero-based position
' path, returning Nothing when nothing matches. Each public lookup passes the strip to a private
' overload that scans the top-level Items. That overload calls a same-named overload taking a
' ToolStripMenuItem, which recurses through DropDownItems. The search is depth-first, so an item's
' whole submenu is searched before its next sibling, and the first match wins.
Imports System.ComponentModel

Public Class MenuStripPlus

    Public Sub New()
        MyBase.New()
        ' This call is required by the designer.

        InitializeComponent()
    End Sub

    ''' <summary>
    ''' Comparison is case-insensitive through UCase, so "filemenu" finds an item named "FileMenu".
    ''' When two items share a name, the one met first in the depth-first walk is returned.
    ''' </summary>
    <Description("Restituisce il menu in base al nome")>
    Public Function GetToolStripItemByName(name As String) As ToolStripItem
        Return GetToolStripItemByNameItem(Me, name)
    End Function

    Private Function GetToolStripItemByNameItem(menuStrip As MenuStripPlus, name As String) As ToolStripItem
        For Each myToolStripMenuItem As ToolStripItem In menuStrip.Items
            If UCase(myToolStripMenuItem.Name) = UCase(name) Then Return myToolStripMenuItem
            ' Only ToolStripMenuItem entries have DropDownItems to descend into. Separators and
            ' other item types can still match but are never searched below.
            If TypeOf (myToolStripMenuItem) Is ToolStripMenuItem Then
                Dim ret As ToolStripItem = GetToolStripItemByNameItem(CType(myToolStripMenuItem, ToolStripMenuItem), name)
                If Not ret Is Nothing Then Return ret
            End If
        Next
        Return Nothing
    End Function

    ''' <summary>
    ''' This overload recurses into itself for deeper levels. A non-Nothing result is returned at
    ''' once, so the search stops as soon as any branch finds the item.
    ''' </summary>
    Private Function GetToolStripItemByNameItem(toolStripMenuItem As ToolStripMenuItem, itmName As String) As ToolStripItem
        For Each myToolStripMenuSubItem As ToolStripItem In toolStripMenuItem.DropDownItems
            If UCase(myToolStripMenuSubItem.Name) = UCase(itmName) Then Return myToolStripMenuSubItem
            If TypeOf (myToolStripMenuSubItem) Is ToolStripMenuItem Then
                Dim ret As ToolStripItem = GetToolStripItemByNameItem(CType(myToolStripMenuSubItem, ToolStripMenuItem), itmName)
                If Not ret Is Nothing Then Return ret
            End If
        Next
        Return Nothing
    End Function

    ''' <summary>
    ''' Text includes mnemonic ampersands, so an item shown as File with Text "&amp;File" is found
    ''' only by "&amp;file" or "&amp;FILE", not by "file".
    ''' </summary>
    <Description("Restituisce il menu in base al testo")>
    Public Function GetToolStripItemByText(text As String) As ToolStripItem
        Return GetToolStripItemByTextItem(Me, text)
    End Function

    Private Function GetToolStripItemByTextItem(menuStrip As MenuStripPlus, text As String) As ToolStripItem
        For Each myToolStripMenuItem As ToolStripItem In menuStrip.Items
            If UCase(myToolStripMenuItem.Text) = UCase(text) Then Return myToolStripMenuItem
            If TypeOf (myToolStripMenuItem) Is ToolStripMenuItem Then
                Dim ret As ToolStripItem = GetToolStripItemByTextItem(CType(myToolStripMenuItem, ToolStripMenuItem), text)
                If Not ret Is Nothing Then Return ret
            End If
        Next
        Return Nothing
    End Function

    Private Function GetToolStripItemByTextItem(toolStripMenuItem As ToolStripMenuItem, text As String) As ToolStripItem
        For Each myToolStripMenuSubItem As ToolStripItem In toolStripMenuItem.DropDownItems
            If UCase(myToolStripMenuSubItem.Text) = UCase(text) Then Return myToolStripMenuSubItem
            If TypeOf (myToolStripMenuSubItem) Is ToolStripMenuItem Then
                Dim ret As ToolStripItem = GetToolStripItemByTextItem(CType(myToolStripMenuSubItem, ToolStripMenuItem), text)
                If Not ret Is Nothing Then Return ret
            End If
        Next
        Return Nothing
    End Function

    ''' <summary>
    ''' Indexes are zero-based at every level, and separators count as positions. "1.4.5" means
    ''' Items(1), then its DropDownItems(4), then that item's DropDownItems(5).
    ''' </summary>
    <Description("Restituisce il menu in base all'indice dell'albero (es. 1.4.5)")>
    Public Function GetToolStripItemByIndex(indexString As String) As ToolStripItem
        Return GetToolStripItemByIndexItem(Me, indexString)
    End Function

    Private Function GetToolStripItemByIndexItem(menuStrip As MenuStripPlus, indexString As String,
                                      Optional ByRef idx As String = "") As ToolStripItem
        ' The counter starts at -1 and is incremented before use, so the first item gets position
        ' 0.
        Dim cntIndexItem As Integer = -1
        For Each myToolStripMenuItem As ToolStripItem In menuStrip.Items
            cntIndexItem += 1
            ' Str puts a leading space before non-negative numbers, and Trim removes it. With idx
            ' "1" and the fifth child, the path built is "1.4"; at the top level, idx is empty and
            ' no dot is added.
            Dim currentIndex As String = idx & CStr(IIf(idx = "", "", ".")) & Trim(Str(cntIndexItem))
            If currentIndex = UCase(indexString) Then Return myToolStripMenuItem
            If TypeOf (myToolStripMenuItem) Is ToolStripMenuItem Then
                Dim ret As ToolStripItem = GetToolStripItemByIndexItem(CType(myToolStripMenuItem, ToolStripMenuItem), indexString, currentIndex)
                If Not ret Is Nothing Then Return ret
            End If
        Next
        Return Nothing
    End Function

    Private Function GetToolStripItemByIndexItem(toolStripMenuItem As ToolStripMenuItem, indexString As String,
                                      Optional ByRef idx As String = "") As ToolStripItem
        Dim cntIndexItem As Integer = -1
        For Each myToolStripMenuSubItem As ToolStripItem In toolStripMenuItem.DropDownItems
            cntIndexItem += 1
            ' The growing path is passed down as idx, so each deeper level adds its own position
            ' after a dot.
            Dim currentIndex As String = idx & CStr(IIf(idx = "", "", ".")) & Trim(Str(cntIndexItem))
            If currentIndex = UCase(indexString) Then Return myToolStripMenuSubItem
            If TypeOf (myToolStripMenuSubItem) Is ToolStripMenuItem Then
                Dim ret As ToolStripItem = GetToolStripItemByIndexItem(CType(myToolStripMenuSubItem, ToolStripMenuItem), indexString, currentIndex)
                If Not ret Is Nothing Then Return ret
            End If
        Next
        Return Nothing
    End Function
End Class
