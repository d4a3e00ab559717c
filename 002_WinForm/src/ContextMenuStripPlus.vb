' Extends a context menu with three lookups that find a menu item anywhere in its tree: by Name,
' by Text, or by a dotted, zero-based position path. Each public method passes the menu itself to
' a private overload that scans the top-level Items. That overload hands each ToolStripMenuItem to
' a sibling overload, which scans DropDownItems and recurses into itself. The search is
' depth-first in display order and checks an item before its submenu. It returns the first match
' or Nothing. Only ToolStripMenuItem children are descended; other item kinds can match but are
' never searched inside.
Imports System.ComponentModel

Public Class ContextMenuStripPlus

    Public Sub New()
        'Questa chiamata è richiesta dalla finestra di progettazione.
        InitializeComponent()
    End Sub

    Public Sub New(ByVal container As IContainer)
        MyBase.New(container)
        'Questa chiamata è richiesta dalla finestra di progettazione.
        InitializeComponent()
    End Sub

    <Description("Restituisce il menu in base al nome")>
    Public Function GetToolStripItemByName(ByVal name As String) As ToolStripItem
        ' Passing Me selects the ContextMenuStripPlus overload, so the scan starts at Items rather
        ' than DropDownItems.
        Return GetToolStripItemByNameItem(Me, name)
    End Function

    Private Function GetToolStripItemByNameItem(ByVal contextMenuStrip As ContextMenuStripPlus, ByVal name As String) As ToolStripItem

        For Each itm As ToolStripItem In contextMenuStrip.Items

            ' UCase on both sides makes the match case-insensitive, so "mnuSave" matches
            ' "MNUSAVE". When names repeat, the item met first in depth-first order wins, even if
            ' it is nested under an earlier sibling.
            If UCase(itm.Name) = UCase(name) Then
                Return itm
            End If

            ' Only menu items are descended into; separators and other ToolStripItem kinds are
            ' matched but not searched inside.
            If TypeOf (itm) Is ToolStripMenuItem Then
                Dim toolStripMenuItem As ToolStripMenuItem = itm
                Dim itmCab = GetToolStripItemByNameItem(toolStripMenuItem, name)

                ' A miss in a submenu falls through, so the scan goes on with the next sibling.
                If Not itmCab Is Nothing Then
                    Return itmCab
                End If
            End If
        Next

        Return Nothing

    End Function

    ''' <summary>
    ''' Same logic as the root overload, but it reads DropDownItems and calls itself for nested
    ''' submenus at any depth.
    ''' </summary>
    Private Function GetToolStripItemByNameItem(toolStripMenuItem As ToolStripMenuItem, itmName As String) As ToolStripItem

        For Each itm As ToolStripItem In toolStripMenuItem.DropDownItems

            If UCase(itm.Name) = UCase(itmName) Then
                Return itm
            End If

            If TypeOf (itm) Is ToolStripMenuItem Then
                Dim toolStripMenuItem2 As ToolStripMenuItem = itm
                Dim itmCab = GetToolStripItemByNameItem(toolStripMenuItem2, itmName)

                If Not itmCab Is Nothing Then
                    Return itmCab
                End If
            End If

        Next

        Return Nothing

    End Function

    <Description("Restituisce il menu in base al testo")>
    Public Function GetToolStripItemByText(ByVal text As String) As ToolStripItem
        Return GetToolStripItemByTextItem(Me, text)
    End Function

    Private Function GetToolStripItemByTextItem(ByVal contextMenuStrip As ContextMenuStripPlus, ByVal text As String) As ToolStripItem

        For Each itm As ToolStripItem In contextMenuStrip.Items

            ' Matches the stored Text, so a mnemonic ampersand in "&Open" must be part of the
            ' search string.
            If UCase(itm.Text) = UCase(text) Then
                Return itm
            End If

            If TypeOf (itm) Is ToolStripMenuItem Then
                Dim toolStripMenuItem As ToolStripMenuItem = itm
                Dim itmCab = GetToolStripItemByTextItem(toolStripMenuItem, text)

                If Not itmCab Is Nothing Then
                    Return itmCab
                End If
            End If
        Next

        Return Nothing

    End Function

    Private Function GetToolStripItemByTextItem(toolStripMenuItem As ToolStripMenuItem, text As String) As ToolStripItem

        For Each itm As ToolStripItem In toolStripMenuItem.DropDownItems

            If UCase(itm.Text) = UCase(text) Then
                Return itm
            End If

            If TypeOf (itm) Is ToolStripMenuItem Then
                Dim toolStripMenuItem2 As ToolStripMenuItem = itm
                Dim itmCab = GetToolStripItemByTextItem(toolStripMenuItem2, text)

                If Not itmCab Is Nothing Then
                    Return itmCab
                End If
            End If

        Next

        Return Nothing

    End Function

    <Description("Restituisce il menu in base all'indice dell'albero (es. 1.4.5)")>
    Public Function GetToolStripItemByIndex(ByVal indexString As String) As ToolStripItem
        ' Positions are zero-based at each level: "1.4.5" means the second top-level item, then
        ' its fifth child, then that child's sixth child.
        Return GetToolStripItemByIndexItem(Me, indexString)
    End Function

    Private Function GetToolStripItemByIndexItem(ByVal contextMenuStrip As ContextMenuStripPlus, ByVal indexString As String, Optional ByRef idx As String = "") As ToolStripItem

        Dim itm As ToolStripItem
        ' Starts at -1 so that the first increment gives index 0.
        Dim i As Integer = -1

        For Each itm In contextMenuStrip.Items
            i += 1

            ' Builds this item's path from the parent's: with idx "1" and i 4 it yields "1.4". At
            ' top level idx is empty, so no leading dot is added. Trim strips the leading space
            ' that Str puts before non-negative numbers.
            Dim newIdx As String = idx & IIf(idx = "", "", ".") & Trim(Str(i))

            ' The strings must match exactly, so "01.4" or "1.4 " never match; UCase leaves digits
            ' and dots unchanged.
            If newIdx = UCase(indexString) Then
                Return itm
            End If

            If TypeOf (itm) Is ToolStripMenuItem Then
                Dim toolStripMenuItem As ToolStripMenuItem = itm
                ' newIdx becomes the prefix for the children's paths; the callee only reads it.
                Dim itmCab = GetToolStripItemByIndexItem(toolStripMenuItem, indexString, newIdx)

                If Not itmCab Is Nothing Then
                    Return itmCab
                End If
            End If
        Next

        Return Nothing

    End Function


    ''' <summary>
    ''' Mirrors the root overload over DropDownItems, with the counter starting again at 0 for each
    ''' submenu.
    ''' </summary>
    Private Function GetToolStripItemByIndexItem(toolStripMenuItem As ToolStripMenuItem, indexString As String, Optional ByRef idx As String = "") As ToolStripItem

        Dim itm As ToolStripItem
        Dim i As Integer = -1

        For Each itm In toolStripMenuItem.DropDownItems
            i += 1

            Dim newIdx As String = idx & IIf(idx = "", "", ".") & Trim(Str(i))

            If newIdx = UCase(indexString) Then
                Return itm
            End If

            If TypeOf (itm) Is ToolStripMenuItem Then
                Dim toolStripMenuItem2 As ToolStripMenuItem = itm
                Dim itmCab = GetToolStripItemByIndexItem(toolStripMenuItem2, indexString, newIdx)

                If Not itmCab Is Nothing Then
                    Return itmCab
                End If
            End If

        Next

        Return Nothing

    End Function

End Class
