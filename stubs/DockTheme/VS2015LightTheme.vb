' Stand-in for the DockPanelSuite theme packages (DockPanelSuite.ThemeVS2015 and the like: class
' VS2015LightTheme), which no package registry serves. DockPanelSuite 3.1.1 shows no DockContent
' until DockPanel.Theme holds a theme that gives every factory of its extender. This one draws
' plain tabs, captions and splitters with System.Drawing, so the docked forms show, switch, close
' and resize. Auto-hide strips are left empty (nothing in the program auto-hides its windows) and
' docking by dragging has no indicators (DockPanelSuite turns it off under Mono).
Imports System.Drawing.Drawing2D

Namespace WeifenLuo.WinFormsUI.Docking

    Public Class VS2015LightTheme
        Inherits ThemeBase

        Friend Shared ReadOnly cBackColor As Color = Color.FromArgb(238, 238, 242)
        Friend Shared ReadOnly cActiveColor As Color = Color.FromArgb(0, 122, 204)
        Friend Shared ReadOnly cInactiveColor As Color = Color.FromArgb(204, 206, 219)
        Friend Shared ReadOnly cBorderColor As Color = Color.FromArgb(204, 206, 219)

        Public Sub New()
            Skin = New DockPanelSkin()
            Extender.DockPaneStripFactory = New Factories()
            Extender.DockPaneCaptionFactory = New Factories()
            Extender.AutoHideStripFactory = New Factories()
            Extender.AutoHideWindowFactory = New Factories()
            Extender.DockWindowFactory = New Factories()
            Extender.WindowSplitterControlFactory = New Factories()
            Extender.DockPaneSplitterControlFactory = New Factories()
            Extender.DockIndicatorFactory = New Factories()
            Extender.DockOutlineFactory = New Factories()
            Extender.PaneIndicatorFactory = New Factories()
            Extender.PanelIndicatorFactory = New Factories()
        End Sub

        ''' <summary>Font of the tab and caption texts: the skin's, which the program may change.</summary>
        Friend Shared Function TextFont(ByVal panel As DockPanel) As Font
            If panel IsNot Nothing AndAlso panel.Theme IsNot Nothing AndAlso panel.Theme.Skin IsNot Nothing Then
                Return panel.Theme.Skin.DockPaneStripSkin.TextFont
            End If
            Return SystemFonts.MenuFont
        End Function

        ''' <summary>Draws a close cross in a rectangle.</summary>
        Friend Shared Sub DrawClose(ByVal g As Graphics, ByVal r As Rectangle, ByVal color As Color)
            Using lPen As New Pen(color, 1.6F)
                g.DrawLine(lPen, r.Left + 3, r.Top + 3, r.Right - 3, r.Bottom - 3)
                g.DrawLine(lPen, r.Right - 3, r.Top + 3, r.Left + 3, r.Bottom - 3)
            End Using
        End Sub

        Private Class Factories
            Implements DockPanelExtender.IDockPaneStripFactory, DockPanelExtender.IDockPaneCaptionFactory,
                DockPanelExtender.IAutoHideStripFactory, DockPanelExtender.IAutoHideWindowFactory,
                DockPanelExtender.IDockWindowFactory, DockPanelExtender.IWindowSplitterControlFactory,
                DockPanelExtender.IDockPaneSplitterControlFactory, DockPanelExtender.IDockIndicatorFactory,
                DockPanelExtender.IDockOutlineFactory, DockPanelExtender.IPaneIndicatorFactory,
                DockPanelExtender.IPanelIndicatorFactory

            Public Function CreateDockPaneStrip(ByVal pane As DockPane) As DockPaneStripBase Implements DockPanelExtender.IDockPaneStripFactory.CreateDockPaneStrip
                Return New ThemeDockPaneStrip(pane)
            End Function

            Public Function CreateDockPaneCaption(ByVal pane As DockPane) As DockPaneCaptionBase Implements DockPanelExtender.IDockPaneCaptionFactory.CreateDockPaneCaption
                Return New ThemeDockPaneCaption(pane)
            End Function

            Public Function CreateAutoHideStrip(ByVal panel As DockPanel) As AutoHideStripBase Implements DockPanelExtender.IAutoHideStripFactory.CreateAutoHideStrip
                Return New ThemeAutoHideStrip(panel)
            End Function

            Public Function CreateAutoHideWindow(ByVal panel As DockPanel) As DockPanel.AutoHideWindowControl Implements DockPanelExtender.IAutoHideWindowFactory.CreateAutoHideWindow
                Return New ThemeAutoHideWindow(panel)
            End Function

            Public Function CreateDockWindow(ByVal dockPanel As DockPanel, ByVal dockState As DockState) As DockWindow Implements DockPanelExtender.IDockWindowFactory.CreateDockWindow
                Return New ThemeDockWindow(dockPanel, dockState)
            End Function

            Public Function CreateSplitterControl(ByVal host As ISplitterHost) As SplitterBase Implements DockPanelExtender.IWindowSplitterControlFactory.CreateSplitterControl
                Return New ThemeWindowSplitter(host)
            End Function

            Public Function CreateSplitterControl(ByVal pane As DockPane) As DockPane.SplitterControlBase Implements DockPanelExtender.IDockPaneSplitterControlFactory.CreateSplitterControl
                Return New DockPane.SplitterControlBase(pane) With {.BackColor = cBackColor}
            End Function

            Public Function CreateDockIndicator(ByVal dockDragHandler As DockPanel.DockDragHandler) As DockPanel.DockDragHandler.DockIndicator Implements DockPanelExtender.IDockIndicatorFactory.CreateDockIndicator
                Return New DockPanel.DockDragHandler.DockIndicator(dockDragHandler)
            End Function

            Public Function CreateDockOutline() As DockOutlineBase Implements DockPanelExtender.IDockOutlineFactory.CreateDockOutline
                Return New ThemeDockOutline()
            End Function

            ' Drop indicators serve only docking by dragging, which DockPanelSuite switches off under Mono
            ' (DockPanel.AllowEndUserDocking is always False there).
            Public Function CreatePaneIndicator(ByVal theme As ThemeBase) As DockPanel.IPaneIndicator Implements DockPanelExtender.IPaneIndicatorFactory.CreatePaneIndicator
                Throw New NotSupportedException("Docking by dragging is not supported by this theme.")
            End Function

            Public Function CreatePanelIndicator(ByVal style As DockStyle, ByVal theme As ThemeBase) As DockPanel.IPanelIndicator Implements DockPanelExtender.IPanelIndicatorFactory.CreatePanelIndicator
                Throw New NotSupportedException("Docking by dragging is not supported by this theme.")
            End Function

        End Class

    End Class

    ''' <summary>
    ''' The tabs of a pane: documents on top with a close cross at the right, tool windows at the
    ''' foot (only when the pane holds more than one). A click on a tab activates its content.
    ''' </summary>
    Friend Class ThemeDockPaneStrip
        Inherits DockPaneStripBase

        Private mClosePressed As Boolean

        Public Sub New(ByVal pane As DockPane)
            MyBase.New(pane)
            SetStyle(ControlStyles.ResizeRedraw Or ControlStyles.UserPaint Or ControlStyles.AllPaintingInWmPaint Or ControlStyles.OptimizedDoubleBuffer, True)
            BackColor = VS2015LightTheme.cBackColor
        End Sub

        Private ReadOnly Property IsDocument As Boolean
            Get
                Return Appearance = DockPane.AppearanceStyle.Document
            End Get
        End Property

        Private ReadOnly Property TabHeight As Integer
            Get
                Return VS2015LightTheme.TextFont(DockPane.DockPanel).Height + 8
            End Get
        End Property

        Protected Overrides Function MeasureHeight() As Integer
            If Not IsDocument AndAlso Tabs.Count <= 1 Then Return 0
            Return TabHeight
        End Function

        Private Function TabRectangle(ByVal index As Integer) As Rectangle
            Dim lFont As Font = VS2015LightTheme.TextFont(DockPane.DockPanel)
            Dim x As Integer = 2
            For i As Integer = 0 To Tabs.Count - 1
                Dim lWidth As Integer = TextRenderer.MeasureText(Tabs.Item(i).Content.DockHandler.TabText, lFont).Width + 16
                If i = index Then Return New Rectangle(x, 0, lWidth, Height)
                x += lWidth + 1
            Next
            Return Rectangle.Empty
        End Function

        Private ReadOnly Property CloseRectangle As Rectangle
            Get
                If Not IsDocument OrElse DockPane.ActiveContent Is Nothing OrElse Not DockPane.ActiveContent.DockHandler.CloseButtonVisible Then Return Rectangle.Empty
                Return New Rectangle(Width - 20, (Height - 14) \ 2, 14, 14)
            End Get
        End Property

        Protected Overrides Function GetTabBounds(ByVal tab As Tab) As Rectangle
            Return TabRectangle(Tabs.IndexOf(tab))
        End Function

        Protected Overrides Function HitTest(ByVal point As Point) As Integer
            For i As Integer = 0 To Tabs.Count - 1
                If TabRectangle(i).Contains(point) Then Return i
            Next
            Return -1
        End Function

        ''' <summary>
        ''' This only repaints: the strip has no scrolling and no window-list button, so a tab past
        ''' the right edge stays out of view. The real VS2015 strip can bring such a tab into view
        ''' or list it.
        ''' </summary>
        Protected Overrides Sub EnsureTabVisible(ByVal content As IDockContent)
            Invalidate()
        End Sub

        Public Overrides Function GetOutline(ByVal index As Integer) As GraphicsPath
            Dim lPath As New GraphicsPath()
            lPath.AddRectangle(RectangleToScreen(TabRectangle(index)))
            Return lPath
        End Function

        Protected Overrides Sub OnRefreshChanges()
            Invalidate()
        End Sub

        Protected Overrides Sub OnMouseDown(ByVal e As MouseEventArgs)
            mClosePressed = e.Button = MouseButtons.Left AndAlso CloseRectangle.Contains(e.Location)
            If Not mClosePressed Then MyBase.OnMouseDown(e)
        End Sub

        Protected Overrides Sub OnMouseUp(ByVal e As MouseEventArgs)
            If mClosePressed Then
                mClosePressed = False
                If CloseRectangle.Contains(e.Location) AndAlso DockPane.ActiveContent.DockHandler.CloseButton Then DockPane.CloseActiveContent()
                Return
            End If
            MyBase.OnMouseUp(e)
        End Sub

        Protected Overrides Sub OnPaint(ByVal e As PaintEventArgs)
            Dim g As Graphics = e.Graphics
            g.Clear(VS2015LightTheme.cBackColor)
            Dim lFont As Font = VS2015LightTheme.TextFont(DockPane.DockPanel)
            For i As Integer = 0 To Tabs.Count - 1
                Dim lContent As IDockContent = Tabs.Item(i).Content
                Dim lRect As Rectangle = TabRectangle(i)
                Dim lFore As Color = Color.Black
                If lContent Is DockPane.ActiveContent Then
                    Dim lBack As Color
                    If IsDocument Then
                        lBack = If(DockPane.IsActiveDocumentPane, VS2015LightTheme.cActiveColor, VS2015LightTheme.cInactiveColor)
                        If DockPane.IsActiveDocumentPane Then lFore = Color.White
                    Else
                        lBack = Color.White
                        lFore = VS2015LightTheme.cActiveColor
                    End If
                    Using lBrush As New SolidBrush(lBack)
                        g.FillRectangle(lBrush, lRect)
                    End Using
                End If
                TextRenderer.DrawText(g, lContent.DockHandler.TabText, lFont, lRect, lFore,
                                                            TextFormatFlags.HorizontalCenter Or TextFormatFlags.VerticalCenter Or TextFormatFlags.EndEllipsis)
            Next
            If IsDocument Then
                Using lPen As New Pen(If(DockPane.IsActiveDocumentPane, VS2015LightTheme.cActiveColor, VS2015LightTheme.cInactiveColor), 2)
                    g.DrawLine(lPen, 0, Height - 1, Width, Height - 1)
                End Using
                Dim lClose As Rectangle = CloseRectangle
                If Not lClose.IsEmpty Then VS2015LightTheme.DrawClose(g, lClose, Color.DimGray)
            End If
        End Sub

    End Class

    ''' <summary>The title bar of a tool window pane, with a close cross; dragging it moves the pane.</summary>
    Friend Class ThemeDockPaneCaption
        Inherits DockPaneCaptionBase

        Private mClosePressed As Boolean

        Public Sub New(ByVal pane As DockPane)
            MyBase.New(pane)
            SetStyle(ControlStyles.ResizeRedraw Or ControlStyles.UserPaint Or ControlStyles.AllPaintingInWmPaint Or ControlStyles.OptimizedDoubleBuffer, True)
        End Sub

        Protected Overrides Function MeasureHeight() As Integer
            Return VS2015LightTheme.TextFont(DockPane.DockPanel).Height + 6
        End Function

        ''' <summary>
        ''' The real theme's caption also has auto-hide and options buttons. This one has only the
        ''' close cross, shown when the active content has its close button visible.
        ''' </summary>
        Private ReadOnly Property CloseRectangle As Rectangle
            Get
                If DockPane.ActiveContent Is Nothing OrElse Not DockPane.ActiveContent.DockHandler.CloseButtonVisible Then Return Rectangle.Empty
                Return New Rectangle(Width - 18, (Height - 14) \ 2, 14, 14)
            End Get
        End Property

        Protected Overrides Sub OnRefreshChanges()
            Invalidate()
        End Sub

        Protected Overrides Sub OnMouseDown(ByVal e As MouseEventArgs)
            mClosePressed = e.Button = MouseButtons.Left AndAlso CloseRectangle.Contains(e.Location)
            If Not mClosePressed Then MyBase.OnMouseDown(e)
        End Sub

        Protected Overrides Sub OnMouseUp(ByVal e As MouseEventArgs)
            If mClosePressed Then
                mClosePressed = False
                If CloseRectangle.Contains(e.Location) AndAlso DockPane.ActiveContent.DockHandler.CloseButton Then DockPane.CloseActiveContent()
                Return
            End If
            MyBase.OnMouseUp(e)
        End Sub

        Protected Overrides Sub OnPaint(ByVal e As PaintEventArgs)
            Dim lActive As Boolean = DockPane.IsActivated
            Dim lFore As Color = If(lActive, Color.White, Color.Black)
            e.Graphics.Clear(If(lActive, VS2015LightTheme.cActiveColor, VS2015LightTheme.cBackColor))
            Dim lText As New Rectangle(4, 0, Math.Max(0, Width - 26), Height)
            TextRenderer.DrawText(e.Graphics, DockPane.CaptionText, VS2015LightTheme.TextFont(DockPane.DockPanel), lText, lFore,
                                                        TextFormatFlags.Left Or TextFormatFlags.VerticalCenter Or TextFormatFlags.EndEllipsis)
            Dim lClose As Rectangle = CloseRectangle
            If Not lClose.IsEmpty Then VS2015LightTheme.DrawClose(e.Graphics, lClose, lFore)
        End Sub

    End Class

    ''' <summary>
    ''' Auto-hide strip: nothing in the program auto-hides its windows, so it shows no tabs and takes
    ''' no room. The dock panel gives it its whole area, counting on a window region that Mono does
    ''' not apply to child controls, so it keeps a size of zero lest it hide the docked windows.
    ''' </summary>
    Friend Class ThemeAutoHideStrip
        Inherits AutoHideStripBase

        Public Sub New(ByVal panel As DockPanel)
            MyBase.New(panel)
        End Sub

        Protected Overrides Sub SetBoundsCore(ByVal x As Integer, ByVal y As Integer, ByVal width As Integer, ByVal height As Integer, ByVal specified As BoundsSpecified)
            MyBase.SetBoundsCore(x, y, 0, 0, specified)
        End Sub

        Protected Overrides Function GetTabBounds(ByVal tab As Tab) As Rectangle
            Return Rectangle.Empty
        End Function

        Protected Overrides Function HitTest(ByVal point As Point) As IDockContent
            Return Nothing
        End Function

        Protected Overrides Function MeasureHeight() As Integer
            Return 0
        End Function

    End Class

    Friend Class ThemeAutoHideWindow
        Inherits DockPanel.AutoHideWindowControl

        Public Sub New(ByVal panel As DockPanel)
            MyBase.New(panel)
        End Sub

    End Class

    Friend Class ThemeDockWindow
        Inherits DockWindow

        Public Sub New(ByVal panel As DockPanel, ByVal state As DockState)
            MyBase.New(panel, state)
            BackColor = VS2015LightTheme.cBackColor
        End Sub

    End Class

    ''' <summary>The bar between a docked window area and the documents; dragging it resizes the area.</summary>
    Friend Class ThemeWindowSplitter
        Inherits SplitterBase

        Private mHost As ISplitterHost

        Public Sub New(ByVal host As ISplitterHost)
            mHost = host
            BackColor = VS2015LightTheme.cBackColor
        End Sub

        Protected Overrides ReadOnly Property SplitterSize As Integer
            Get
                Return 5
            End Get
        End Property

        Protected Overrides Sub StartDrag()
            Dim lSource As ISplitterDragSource = TryCast(mHost, ISplitterDragSource)
            If lSource Is Nothing OrElse mHost.DockPanel Is Nothing Then Return
            mHost.DockPanel.BeginDrag(lSource, RectangleToScreen(ClientRectangle))
        End Sub

    End Class

    ''' <summary>Outline of the place a dragged window would go; no dragging under Mono, so nothing to draw.</summary>
    Friend Class ThemeDockOutline
        Inherits DockOutlineBase

        Protected Overrides Sub OnShow()
        End Sub

        Protected Overrides Sub OnClose()
        End Sub

    End Class

End Namespace
