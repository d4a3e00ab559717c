' Turns the standard tab control into an owner-drawn one with configurable colors for normal,
' selected and hovered tab headers and for the border of each page. The constructor switches to
' OwnerDrawFixed at run time, and the DrawItem handler then paints every header and fills the
' strip to the right of the last tab on each row. Pages get a Paint handler when they are added,
' which draws their border. WndProc enlarges the page area the native control reports. OnMouseMove
' and OnMouseLeave keep MyHoveredTabIndex current and invalidate only the affected headers, so
' DrawItem repaints them with or without the hover color.
Imports System.Runtime.InteropServices
Imports System.ComponentModel
Public Class TabControlPlus
    Inherits TabControl

#Region "Public Properties"

    ''' <summary>
    ''' These colors are read only by the DrawItem and page Paint handlers; none has an initializer,
    ''' so each holds the default Color value until it is set.
    ''' </summary>
    <Category("Appearance")>
    <Description("Colore di sfondo delle schede.")>
    Public Property TabBackColor As Color

    <Category("Appearance")>
    <Description("Colore del testo delle schede.")>
    Public Property TabForeColor As Color

    <Category("Appearance")>
    <Description("Colore di sfondo della scheda selezionata.")>
    Public Property TabSelectedBackColor As Color

    <Category("Appearance")>
    <Description("Colore del bordo delle pagine delle schede.")>
    Public Property TabPageBorderColor As Color

    <Category("Appearance")>
    <Description("Colore di sfondo della scheda sotto il mouse.")>
    Public Property TabHotBackColor As Color

    <Category("Appearance")>
    <Description("Visualizza i pulsanti senza bordo permanente.")>
    <DefaultValue(False)>
    Public Property FlatButtons As Boolean

#End Region

    ''' <summary>
    ''' Its field order and Integer sizes match the native Win32 RECT, which lets WndProc read and
    ''' write the message's LParam buffer directly.
    ''' </summary>
    Private Structure RECT
        Public Left As Integer
        Public Top As Integer
        Public Right As Integer
        Public Bottom As Integer
    End Structure

    ''' <summary>
    ''' -1 means no tab is hovered; the mouse handlers write this value and DrawItem reads it to
    ''' choose the hover color.
    ''' </summary>
    Private MyHoveredTabIndex As Integer = -1

    ''' <summary>
    ''' Without OwnerDrawFixed the DrawItem event is never raised, so in the designer the control
    ''' keeps its standard look.
    ''' </summary>
    Public Sub New()
        ' Set DrawMode
        If LicenseManager.UsageMode <> LicenseUsageMode.Designtime Then DrawMode = TabDrawMode.OwnerDrawFixed
    End Sub

    Private Sub TabControlPlus_ControlAdded(sender As Object, e As ControlEventArgs) Handles Me.ControlAdded

        If TypeOf e.Control Is TabPage Then
            Dim objTabPage = DirectCast(e.Control, TabPage)
            ' Removing the handler before adding it means a page added a second time still paints
            ' its border only once.
            RemoveHandler objTabPage.Paint, AddressOf TabPage_Paint
            AddHandler objTabPage.Paint, AddressOf TabPage_Paint
        End If

    End Sub

    Private Sub TabControlPlus_ControlRemoved(sender As Object, e As ControlEventArgs) Handles Me.ControlRemoved

        If TypeOf e.Control Is TabPage Then
            Dim objTabPage = DirectCast(e.Control, TabPage)
            RemoveHandler objTabPage.Paint, AddressOf TabPage_Paint
            ' Removing a page shifts the indexes of the pages after it, so the stored hover index
            ' could point to the wrong tab.
            MyHoveredTabIndex = -1
        End If

    End Sub

    Private Sub TabPage_Paint(sender As Object, e As System.Windows.Forms.PaintEventArgs)
        Dim objTabPage = DirectCast(sender, TabPage)
        Dim objTabControl = DirectCast(objTabPage.Parent, TabControlPlus)
        Dim newRect = objTabPage.ClientRectangle
        ' DrawRectangle puts the right and bottom edges at X+Width and Y+Height, so shrinking by
        ' one keeps them visible, e.g. a 200x100 page gets edges at x=199 and y=99.
        newRect.Width -= 1
        newRect.Height -= 1

        ' Draw Border
        Using objPen As New Pen(objTabControl.TabPageBorderColor, 1)
            e.Graphics.DrawRectangle(objPen, newRect)
        End Using
    End Sub

    Private Sub TabControlPlus_DrawItem(sender As Object, e As DrawItemEventArgs) Handles Me.DrawItem
        Dim objTabControl = DirectCast(sender, TabControlPlus)
        Dim objTabPage = objTabControl.TabPages(e.Index)
        Dim objTabRect = objTabControl.GetTabRect(e.Index)
        Dim rectBrush As Brush
        Dim backColor As Color
        Dim foreColor As Color = objTabControl.TabForeColor
        Dim myFont = objTabControl.Font

        ' Set Current Back Color
        If e.Index = objTabControl.SelectedIndex Then
            backColor = objTabControl.TabSelectedBackColor
        Else
            If e.Index = objTabControl.MyHoveredTabIndex AndAlso objTabControl.HotTrack Then
                backColor = objTabControl.TabHotBackColor
            Else
                backColor = objTabControl.TabBackColor
            End If
        End If

        ' Paint Rectangle
        rectBrush = New SolidBrush(backColor)
        Dim newRect = New Rectangle(objTabRect.Location, objTabRect.Size)
        ' The tab's right edge stays where it was while the fill gains one pixel column on the
        ' left, e.g. X=10 with Width=50 becomes X=9 with Width=51, still ending at 60.
        newRect.X -= 1
        newRect.Width += 1
        e.Graphics.FillRectangle(rectBrush, newRect)
        rectBrush.Dispose()

        ' Paint text
        Using fontBrush As New SolidBrush(foreColor)
            Using sFormat As New StringFormat()
                sFormat.Alignment = StringAlignment.Center
                sFormat.LineAlignment = StringAlignment.Center
                ' TextRenderer does the drawing, centering a single line of the page's text both
                ' ways inside the tab rectangle.
                TextRenderer.DrawText(e.Graphics, objTabPage.Text, myFont, objTabRect, foreColor, TextFormatFlags.SingleLine Or TextFormatFlags.HorizontalCenter Or TextFormatFlags.VerticalCenter)
            End Using
        End Using

        ' Calculating line position
        Dim bIsLastRowTab As Boolean = False
        ' Check if last tab
        If e.Index = objTabControl.TabPages.Count - 1 Then
            ' The last tab always ends its row, and it has no next tab to compare with.
            bIsLastRowTab = True
        Else
            ' Check Row
            Dim objTabRect2 = objTabControl.GetTabRect(e.Index)
            Dim objTabRect3 = objTabControl.GetTabRect(e.Index + 1)

            ' The next tab starts a new row when it begins left of this one. (Comparing Top fails
            ' under Mono, where the selected tab's rectangle is raised by 2 pixels.)
            If objTabRect3.Left < objTabRect2.Left Then
                bIsLastRowTab = True
            End If
        End If

        ' This fills from the tab's right edge to the client width with TabBackColor, starting 2
        ' pixels higher, e.g. Right=180 with ClientSize.Width=400 gives X=180 and Width=220.
        If bIsLastRowTab Then
            Dim filRect = objTabControl.GetTabRect(e.Index)
            filRect.X = filRect.Right
            filRect.Width = objTabControl.ClientSize.Width - filRect.X
            filRect.Y -= 2
            filRect.Height += 2

            ' Paint Last Line
            Using objBrush = New SolidBrush(TabBackColor)
                e.Graphics.FillRectangle(objBrush, filRect)
            End Using
        End If
    End Sub

    Protected Overrides Sub WndProc(ByRef m As Message)

        ' The rectangle is changed before the base call handles the message, so the native
        ' adjustment starts from the enlarged rectangle, e.g. 10,30,300,200 becomes 6,28,304,204.
        If m.Msg = &H1328 Then
            ' TCM_ADJUSTRECT
            Dim objRect = DirectCast(m.GetLParam(GetType(RECT)), RECT)

            ' Remake TabPage Rectangle
            objRect.Top -= 2
            objRect.Left -= 4
            objRect.Right += 4
            objRect.Bottom += 4

            ' Save to LParam
            Marshal.StructureToPtr(objRect, m.LParam, True)
        End If

        MyBase.WndProc(m)

    End Sub

    Protected Overrides Sub OnMouseMove(e As MouseEventArgs)
        MyBase.OnMouseMove(e)

        Dim newIndex As Integer = -1

        ' With HotTrack off, newIndex stays -1, which clears any existing hover.
        If Me.HotTrack Then
            For i As Integer = 0 To TabPages.Count - 1
                If Me.GetTabRect(i).Contains(e.Location) Then
                    newIndex = i
                    Exit For
                End If
            Next

        End If

        ' Reset if out of bounds.
        If MyHoveredTabIndex >= TabPages.Count Then MyHoveredTabIndex = -1

        ' Returning early avoids an invalidate on every move within the same tab.
        If newIndex = MyHoveredTabIndex Then Exit Sub

        ' Keep track of old value and set the new one.
        Dim oldIndex = MyHoveredTabIndex
        MyHoveredTabIndex = newIndex

        If oldIndex >= 0 AndAlso MyHoveredTabIndex >= 0 Then
            ' Redraw over both tabs.
            Dim invRect = Rectangle.Union(Me.GetTabRect(oldIndex), Me.GetTabRect(MyHoveredTabIndex))
            Me.Invalidate(invRect)
        ElseIf oldIndex >= 0 Then
            ' Just clear the tab on which there was no longer any hovering.
            Me.Invalidate(Me.GetTabRect(oldIndex))
        ElseIf MyHoveredTabIndex >= 0 Then
            ' Redraw the new one.
            Me.Invalidate(Me.GetTabRect(MyHoveredTabIndex))
        End If

    End Sub

    Protected Overrides Sub OnMouseLeave(e As EventArgs)
        MyBase.OnMouseLeave(e)

        ' Clearing the index and repainting that tab stops the hover color from staying after the
        ' pointer leaves.
        If MyHoveredTabIndex < 0 Then Exit Sub

        ' Reset the item and redraw if necessary.
        Dim index = MyHoveredTabIndex
        MyHoveredTabIndex = -1
        Me.Invalidate(Me.GetTabRect(index))

    End Sub

End Class
