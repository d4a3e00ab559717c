' Stand-in for the Ribbon control of "Office Ribbon for WinForms" (System.Windows.Forms.Ribbon),
' which no package registry serves. Written from OkMap's callers: only the members they call.
' It is drawn with plain WinForms controls: a header strip with the orb (File) menu and the quick
' access toolbar, a TabControl with one page per RibbonTab, and on each page the panels, whose
' items stand in columns of three rows (a large item takes a whole column). A click of the user
' raises the item's Click (and CheckBoxCheckChanged for a check box); drop-downs open as menus.
Namespace System.Windows.Forms

    Public Class Ribbon
        Inherits Control

        Friend Const cRowHeight As Integer = 22
        Friend Const cRowGap As Integer = 2
        Friend Const cRows As Integer = 3
        Friend Const cBodyHeight As Integer = cRows * cRowHeight + (cRows - 1) * cRowGap
        Friend Const cCaptionHeight As Integer = 16
        Friend Const cPanelHeight As Integer = cBodyHeight + cCaptionHeight + 6
        Friend Shared ReadOnly cBackColor As Color = Color.FromArgb(245, 246, 247)
        Friend Shared ReadOnly cCheckedColor As Color = Color.FromArgb(197, 222, 245)
        Private Shared ReadOnly cOrbColor As Color = Color.FromArgb(43, 87, 154)

        Private Shared mCaptionBarHeight As Integer = 24

        Private mTabs As RibbonTabCollection
        Private mOrbDropDown As RibbonOrbDropDown
        Private mQuickAccessToolbar As RibbonQuickAccessToolbar
        Private mMinimized As Boolean
        Private mOrbText As String = ""
        Private mTabSpacing As Integer = 6

        Private mHeader As ToolStrip
        Private mOrbButton As ToolStripDropDownButton
        Private mTabControl As TabControl
        Private mDropDownMenu As ContextMenuStrip
        Friend mToolTip As ToolTip
        Private mRebuildPending As Boolean = True
        Private mLayoutPending As Boolean
        Private mOverflow As Boolean

        Public Sub New()
            mTabs = New RibbonTabCollection(Me)
            mOrbDropDown = New RibbonOrbDropDown(Me)
            mQuickAccessToolbar = New RibbonQuickAccessToolbar(Me)
            mToolTip = New ToolTip()
            mDropDownMenu = New ContextMenuStrip()

            mTabControl = New TabControl With {.Dock = DockStyle.Fill}
            ' A page shown again has lost its scroll bar under Mono: it is laid out anew.
            AddHandler mTabControl.SelectedIndexChanged, Sub(sender As Object, e As EventArgs) RequestLayout()
            mHeader = New ToolStrip With {.Dock = DockStyle.Top, .GripStyle = ToolStripGripStyle.Hidden,
                                                                        .AutoSize = False, .Height = mCaptionBarHeight, .BackColor = cBackColor}
            ' The control added last docks first, so the header goes above the tabs.
            Controls.Add(mTabControl)
            Controls.Add(mHeader)

            BackColor = cBackColor
            Dock = DockStyle.Top
            UpdateHeight()
        End Sub

#Region "Members the callers use"

        ''' <summary>Height of the header strip (orb and quick access toolbar) of every ribbon made after it is set.</summary>
        Public Shared Property CaptionBarHeight As Integer
            Get
                Return mCaptionBarHeight
            End Get
            Set(value As Integer)
                mCaptionBarHeight = value
            End Set
        End Property

        Public ReadOnly Property Tabs As RibbonTabCollection
            Get
                Return mTabs
            End Get
        End Property

        Public ReadOnly Property OrbDropDown As RibbonOrbDropDown
            Get
                Return mOrbDropDown
            End Get
        End Property

        Public ReadOnly Property QuickAccessToolbar As RibbonQuickAccessToolbar
            Get
                Return mQuickAccessToolbar
            End Get
        End Property

        ''' <summary>
        ''' OrbStyle is only stored and nothing in this stub reads it, so the orb always looks the
        ''' same: a plain text button in one fixed colour. In the library, OrbStyle chooses how the
        ''' orb and the ribbon are drawn.
        ''' </summary>
        Public Property OrbStyle As RibbonOrbStyle

        Public Property OrbText As String
            Get
                Return mOrbText
            End Get
            Set(value As String)
                mOrbText = If(value, "")
                If mOrbButton IsNot Nothing Then mOrbButton.Text = mOrbText
            End Set
        End Property

        ''' <summary>Font of the tab captions.</summary>
        Public Property RibbonTabFont As Font
            Get
                Return mTabControl.Font
            End Get
            Set(value As Font)
                mTabControl.Font = value
                RequestRebuild()
            End Set
        End Property

        ''' <summary>Space left and right of each tab caption.</summary>
        Public Property TabSpacing As Integer
            Get
                Return mTabSpacing
            End Get
            Set(value As Integer)
                mTabSpacing = value
                mTabControl.Padding = New Point(value, mTabControl.Padding.Y)
            End Set
        End Property

        ''' <summary>A minimized ribbon shows only its header and the tab captions.</summary>
        Public Property Minimized As Boolean
            Get
                Return mMinimized
            End Get
            Set(value As Boolean)
                ' Minimizing here only shrinks the ribbon to its header and tab captions, and
                ' clicking a tab afterwards shows nothing more. In the library, clicking a tab of
                ' a minimized ribbon pops up that tab's panels.
                mMinimized = value
                UpdateHeight()
            End Set
        End Property

#End Region

#Region "Tree"

        ''' <summary>The ribbon that shows a node, walking up through its owners; Nothing if none.</summary>
        Friend Shared Function FindRibbon(ByVal node As Object) As Ribbon
            Do While node IsNot Nothing
                If TypeOf node Is Ribbon Then Return DirectCast(node, Ribbon)
                Dim lNode As IRibbonNode = TryCast(node, IRibbonNode)
                If lNode Is Nothing Then Return Nothing
                node = lNode.ParentNode
            Loop
            Return Nothing
        End Function

        ''' <summary>
        ''' A collection of owner changed. Lists of a button are built when they open, so there only
        ''' the button's own look (its arrow) needs a new layout.
        ''' </summary>
        Friend Shared Sub NotifyChanged(ByVal owner As Object)
            Dim lRibbon As Ribbon = FindRibbon(owner)
            If lRibbon Is Nothing Then Return
            If TypeOf owner Is RibbonItem Then
                If DirectCast(owner, RibbonItem).mView IsNot Nothing Then lRibbon.RequestLayout()
            Else
                lRibbon.RequestRebuild()
            End If
        End Sub

        ''' <summary>Every item of the ribbon: panels, drop-downs, orb menu and quick access toolbar.</summary>
        Friend Iterator Function AllItems() As IEnumerable(Of RibbonItem)
            For Each lTab As RibbonTab In mTabs
                For Each lPanel As RibbonPanel In lTab.Panels
                    For Each lItem As RibbonItem In Walk(lPanel.Items)
                        Yield lItem
                    Next
                Next
            Next
            For Each lItems As RibbonItemCollection In {mOrbDropDown.MenuItems, mOrbDropDown.OptionItems,
                                                                                                    mQuickAccessToolbar.Items, mQuickAccessToolbar.DropDownButtonItems}
                For Each lItem As RibbonItem In Walk(lItems)
                    Yield lItem
                Next
            Next
        End Function

        Private Iterator Function Walk(ByVal items As RibbonItemCollection) As IEnumerable(Of RibbonItem)
            For Each lItem As RibbonItem In items
                Yield lItem
                Dim lButton As RibbonButton = TryCast(lItem, RibbonButton)
                If lButton IsNot Nothing Then
                    For Each lChild As RibbonItem In Walk(lButton.DropDownItems)
                        Yield lChild
                    Next
                End If
            Next
        End Function

#End Region

#Region "Building the view"

        Friend Sub RequestRebuild()
            If mRebuildPending Then Return
            mRebuildPending = True
            If IsHandleCreated Then BeginInvoke(New MethodInvoker(AddressOf Rebuild))
        End Sub

        Friend Sub RequestLayout()
            If mLayoutPending OrElse mRebuildPending Then Return
            mLayoutPending = True
            If IsHandleCreated Then BeginInvoke(New MethodInvoker(AddressOf LayoutPages))
        End Sub

        Protected Overrides Sub OnHandleCreated(ByVal e As EventArgs)
            MyBase.OnHandleCreated(e)
            If mRebuildPending Then
                Rebuild()
            ElseIf mLayoutPending Then
                LayoutPages()
            End If
        End Sub

        Protected Overrides Sub OnResize(ByVal e As EventArgs)
            MyBase.OnResize(e)
            RequestLayout()
        End Sub

        Private Sub Rebuild()
            mRebuildPending = False
            SuspendLayout()
            For Each lItem As RibbonItem In AllItems()
                lItem.mView = Nothing
            Next

            ' Header: orb menu, quick access buttons, customize list
            mHeader.Items.Clear()
            mOrbButton = New ToolStripDropDownButton(mOrbText) With {.ShowDropDownArrow = False, .AutoToolTip = False, .BackColor = cOrbColor,
                                                                                                                        .ForeColor = Color.White, .Padding = New Padding(10, 0, 10, 0)}
            AddHandler mOrbButton.DropDownOpening, AddressOf OrbDropDownOpening
            FillOrbMenu()
            mHeader.Items.Add(mOrbButton)
            For Each lItem As RibbonItem In mQuickAccessToolbar.Items
                mHeader.Items.Add(CreateToolStripView(lItem))
            Next
            If mQuickAccessToolbar.DropDownButtonItems.Count > 0 Then
                Dim lCustomize As New ToolStripDropDownButton With {.DisplayStyle = ToolStripItemDisplayStyle.None}
                AddHandler lCustomize.DropDownOpening, Sub(sender As Object, e As EventArgs) FillMenu(lCustomize.DropDownItems, mQuickAccessToolbar.DropDownButtonItems)
                FillMenu(lCustomize.DropDownItems, mQuickAccessToolbar.DropDownButtonItems)
                mHeader.Items.Add(lCustomize)
            End If

            ' Tabs and panels
            Dim lSelected As Integer = mTabControl.SelectedIndex
            Dim lOldPages As New List(Of TabPage)
            For Each lPage As TabPage In mTabControl.TabPages
                lOldPages.Add(lPage)
            Next
            mTabControl.TabPages.Clear()
            For Each lPage As TabPage In lOldPages
                lPage.Dispose()
            Next
            For Each lTab As RibbonTab In mTabs
                Dim lPage As New TabPage(lTab.Text) With {.BackColor = cBackColor, .Font = Font, .AutoScroll = True}
                For Each lPanel As RibbonPanel In lTab.Panels
                    lPage.Controls.Add(New RibbonPanelView(Me, lPanel))
                Next
                mTabControl.TabPages.Add(lPage)
            Next
            If lSelected >= 0 AndAlso lSelected < mTabControl.TabCount Then mTabControl.SelectedIndex = lSelected

            LayoutPages()
            ResumeLayout()
        End Sub

        ''' <summary>
        ''' Lays out every page at the items' largest size; where that does not fit, the panels from the
        ''' last one leftwards take their items' smallest size until the page fits. A page that still
        ''' does not fit scrolls sideways, and the ribbon grows by the height of the scroll bar.
        ''' </summary>
        Private Sub LayoutPages()
            mLayoutPending = False
            Dim lAvailable As Integer = mTabControl.ClientSize.Width - 8
            mOverflow = False
            For Each lPage As TabPage In mTabControl.TabPages
                Dim lSmallestFrom As Integer = lPage.Controls.Count
                Dim lWidth As Integer = LayoutPage(lPage, lSmallestFrom)
                Do While lWidth > lAvailable AndAlso lAvailable > 0 AndAlso lSmallestFrom > 0
                    lSmallestFrom -= 1
                    lWidth = LayoutPage(lPage, lSmallestFrom)
                Loop
                If lWidth > lAvailable AndAlso lAvailable > 0 Then mOverflow = True
            Next
            UpdateHeight()
        End Sub

        Private Function LayoutPage(ByVal page As TabPage, ByVal smallestFrom As Integer) As Integer
            Dim x As Integer = 2
            For i As Integer = 0 To page.Controls.Count - 1
                Dim lView As RibbonPanelView = DirectCast(page.Controls(i), RibbonPanelView)
                ' Visible is read from the panel: a control reads as hidden while its page is not shown.
                lView.Visible = lView.Panel.Visible
                If Not lView.Panel.Visible Then Continue For
                lView.DoLayout(i >= smallestFrom)
                lView.Location = New Point(x + page.AutoScrollPosition.X, 2)
                x += lView.Width + 2
            Next
            Return x
        End Function

        Private Sub UpdateHeight()
            ' Room the tab control takes around its pages: captions above, border below.
            Dim lTabsHeight As Integer = Math.Max(mTabControl.ItemSize.Height, mTabControl.Font.Height + 6) + 8
            Dim lPage As Rectangle = mTabControl.DisplayRectangle
            If mTabControl.Height > lTabsHeight AndAlso lPage.Height > 0 Then lTabsHeight = mTabControl.Height - lPage.Height
            Dim lHeight As Integer = mCaptionBarHeight + lTabsHeight + If(mMinimized, 0, cPanelHeight + 6 + If(mOverflow, SystemInformation.HorizontalScrollBarHeight, 0))
            If Height <> lHeight Then Height = lHeight
        End Sub

        ''' <summary>The control standing for an item inside a panel.</summary>
        Friend Function CreatePanelView(ByVal item As RibbonItem) As Control
            Dim lView As Control
            If TypeOf item Is RibbonSeparator Then
                lView = New RibbonSeparatorView()
            ElseIf TypeOf item Is RibbonButton Then
                lView = New RibbonButtonView(Me, DirectCast(item, RibbonButton))
            Else
                ' Any item that is neither a separator nor a button is shown here as a check box,
                ' whatever its class. The library draws each kind of item in its own way.
                Dim lCheckBox As New CheckBox With {.AutoCheck = False, .Text = item.Text, .Checked = item.Checked, .Enabled = item.Enabled}
                AddHandler lCheckBox.Click, Sub(sender As Object, e As EventArgs) item.PerformUserClick()
                If item.ToolTip <> "" Then mToolTip.SetToolTip(lCheckBox, item.ToolTip)
                lView = lCheckBox
            End If
            item.mView = lView
            Return lView
        End Function

        ''' <summary>A quick access toolbar button.</summary>
        Private Function CreateToolStripView(ByVal item As RibbonItem) As ToolStripItem
            Dim lView As ToolStripItem
            If TypeOf item Is RibbonSeparator Then
                lView = New ToolStripSeparator()
            Else
                lView = New ToolStripButton()
                AddHandler lView.Click, Sub(sender As Object, e As EventArgs) item.PerformUserClick()
            End If
            item.mView = lView
            SyncToolStripView(item, lView)
            Return lView
        End Function

        Private Sub SyncToolStripView(ByVal item As RibbonItem, ByVal view As ToolStripItem)
            view.Visible = item.Visible
            view.Enabled = item.Enabled
            Dim lStripButton As ToolStripButton = TryCast(view, ToolStripButton)
            If lStripButton Is Nothing Then Return
            lStripButton.Checked = item.Checked
            ' Shown by its caption, or its tooltip where it has none: its image is a blank placeholder here.
            lStripButton.Text = If(item.Text <> "", item.Text, item.ToolTip)
            lStripButton.ToolTipText = If(item.ToolTip <> "", item.ToolTip, item.Text)
            lStripButton.DisplayStyle = ToolStripItemDisplayStyle.Text
        End Sub

        ''' <summary>Shows a change of an item's state on the control standing for it.</summary>
        Friend Sub UpdateItemView(ByVal item As RibbonItem, ByVal relayout As Boolean)
            If InvokeRequired Then
                BeginInvoke(New Action(Of RibbonItem, Boolean)(AddressOf UpdateItemView), item, relayout)
                Return
            End If
            If TypeOf item.mView Is ToolStripItem Then
                SyncToolStripView(item, DirectCast(item.mView, ToolStripItem))
            ElseIf TypeOf item.mView Is RibbonButtonView Then
                DirectCast(item.mView, RibbonButtonView).SyncState()
                If relayout Then RequestLayout()
            ElseIf TypeOf item.mView Is CheckBox Then
                Dim lCheckBox As CheckBox = DirectCast(item.mView, CheckBox)
                lCheckBox.Enabled = item.Enabled
                lCheckBox.Checked = item.Checked
                lCheckBox.Text = item.Text
                If relayout Then RequestLayout()
            ElseIf relayout Then
                RequestLayout()
            End If
        End Sub

#End Region

#Region "Menus"

        Private Sub OrbDropDownOpening(ByVal sender As Object, ByVal e As EventArgs)
            FillOrbMenu()
        End Sub

        Private Sub FillOrbMenu()
            FillMenu(mOrbButton.DropDownItems, mOrbDropDown.MenuItems)
            If mOrbDropDown.OptionItems.Count > 0 Then
                mOrbButton.DropDownItems.Add(New ToolStripSeparator())
                For Each lItem As RibbonItem In mOrbDropDown.OptionItems
                    If lItem.Visible Then mOrbButton.DropDownItems.Add(CreateMenuItem(lItem))
                Next
            End If
        End Sub

        ''' <summary>Fills a menu with the visible items of a list, built anew so it shows their state now.</summary>
        Friend Sub FillMenu(ByVal target As ToolStripItemCollection, ByVal items As RibbonItemCollection)
            target.Clear()
            For Each lItem As RibbonItem In items
                If lItem.Visible Then target.Add(CreateMenuItem(lItem))
            Next
        End Sub

        Private Function CreateMenuItem(ByVal item As RibbonItem) As ToolStripItem
            If TypeOf item Is RibbonSeparator Then
                If item.Text = "" Then Return New ToolStripSeparator()
                Return New ToolStripLabel(item.Text) With {.ForeColor = Color.DimGray}
            End If
            Dim lMenuItem As New ToolStripMenuItem(item.Text) With {.Enabled = item.Enabled, .Checked = item.Checked, .ToolTipText = item.ToolTip}
            Dim lButton As RibbonButton = TryCast(item, RibbonButton)
            If lButton IsNot Nothing Then lMenuItem.Image = If(lButton.SmallImage, lButton.Image)
            If lButton IsNot Nothing AndAlso lButton.DropDownItems.Count > 0 Then
                FillMenu(lMenuItem.DropDownItems, lButton.DropDownItems)
            Else
                AddHandler lMenuItem.Click, Sub(sender As Object, e As EventArgs) item.PerformUserClick()
            End If
            Return lMenuItem
        End Function

        ''' <summary>Opens the list of a panel button under it.</summary>
        Friend Sub ShowDropDown(ByVal button As RibbonButton, ByVal host As Control)
            FillMenu(mDropDownMenu.Items, button.DropDownItems)
            If mDropDownMenu.Items.Count > 0 Then mDropDownMenu.Show(host, New Point(0, host.Height))
        End Sub

#End Region

        Protected Overrides Sub Dispose(ByVal disposing As Boolean)
            If disposing Then
                mToolTip.Dispose()
                mDropDownMenu.Dispose()
            End If
            MyBase.Dispose(disposing)
        End Sub

    End Class

    ''' <summary>A panel on a tab page: its items in columns, its caption at the foot.</summary>
    Friend Class RibbonPanelView
        Inherits Control

        Private mRibbon As Ribbon
        Private mPanel As RibbonPanel

        Friend Sub New(ByVal ribbon As Ribbon, ByVal panel As RibbonPanel)
            mRibbon = ribbon
            mPanel = panel
            SetStyle(ControlStyles.ResizeRedraw Or ControlStyles.OptimizedDoubleBuffer Or ControlStyles.AllPaintingInWmPaint Or ControlStyles.UserPaint, True)
            BackColor = Ribbon.cBackColor
            Height = Ribbon.cPanelHeight
            For Each lItem As RibbonItem In panel.Items
                Controls.Add(ribbon.CreatePanelView(lItem))
            Next
        End Sub

        Friend ReadOnly Property Panel As RibbonPanel
            Get
                Return mPanel
            End Get
        End Property

        ''' <summary>
        ''' Puts the items in columns of three rows; a large item or a separator takes a column of
        ''' its own. Buttons are drawn at their MaxSizeMode, or their MinSizeMode when smallest.
        ''' </summary>
        Friend Sub DoLayout(ByVal smallest As Boolean)
            Const cTop As Integer = 3
            Dim x As Integer = 3
            Dim lColumnWidth As Integer = 0
            Dim lRow As Integer = 0
            For Each lItem As RibbonItem In mPanel.Items
                Dim lView As Control = TryCast(lItem.mView, Control)
                If lView Is Nothing Then Continue For
                lView.Visible = lItem.Visible
                If Not lItem.Visible Then Continue For

                Dim lLarge As Boolean = False
                If TypeOf lItem Is RibbonSeparator Then
                    lView.Size = New Size(7, Ribbon.cBodyHeight)
                    lLarge = True
                ElseIf TypeOf lView Is RibbonButtonView Then
                    Dim lButton As RibbonButton = DirectCast(lItem, RibbonButton)
                    Dim lMode As RibbonElementSizeMode = If(smallest, lButton.MinSizeMode, lButton.MaxSizeMode)
                    DirectCast(lView, RibbonButtonView).Configure(lMode)
                    lLarge = (lMode = RibbonElementSizeMode.Large)
                Else
                    lView.Text = lItem.Text
                    lView.Size = New Size(TextRenderer.MeasureText(lItem.Text, lView.Font).Width + 24, Ribbon.cRowHeight)
                End If

                If lLarge Then
                    If lRow > 0 Then x += lColumnWidth + 2
                    lView.Location = New Point(x, cTop)
                    x += lView.Width + 2
                    lColumnWidth = 0
                    lRow = 0
                Else
                    lView.Location = New Point(x, cTop + lRow * (Ribbon.cRowHeight + Ribbon.cRowGap))
                    lColumnWidth = Math.Max(lColumnWidth, lView.Width)
                    lRow += 1
                    If lRow = Ribbon.cRows Then
                        x += lColumnWidth + 2
                        lColumnWidth = 0
                        lRow = 0
                    End If
                End If
            Next
            If lRow > 0 Then x += lColumnWidth + 2
            Width = Math.Max(x + 3, TextRenderer.MeasureText(mPanel.Text, Font).Width + 12)
            Invalidate()
        End Sub

        Protected Overrides Sub OnPaint(ByVal e As PaintEventArgs)
            MyBase.OnPaint(e)
            Dim lCaption As New Rectangle(0, Height - Ribbon.cCaptionHeight - 2, Width - 1, Ribbon.cCaptionHeight)
            TextRenderer.DrawText(e.Graphics, mPanel.Text, Font, lCaption, Color.DimGray,
                                                        TextFormatFlags.HorizontalCenter Or TextFormatFlags.VerticalCenter Or TextFormatFlags.EndEllipsis)
            Using lPen As New Pen(Color.FromArgb(210, 212, 215))
                e.Graphics.DrawLine(lPen, Width - 1, 4, Width - 1, Height - 4)
            End Using
        End Sub

    End Class

    ''' <summary>A ribbon button inside a panel.</summary>
    Friend Class RibbonButtonView
        Inherits Button

        Private mRibbon As Ribbon
        Private mItem As RibbonButton
        Private mMode As RibbonElementSizeMode
        Private mScaled As New Dictionary(Of Tuple(Of Image, Integer), Image)

        Friend Sub New(ByVal ribbon As Ribbon, ByVal item As RibbonButton)
            mRibbon = ribbon
            mItem = item
            FlatStyle = FlatStyle.Flat
            FlatAppearance.BorderSize = 0
            UseVisualStyleBackColor = False
            Configure(item.MaxSizeMode)
        End Sub

        ''' <summary>Large: 32-pixel image above the text. Medium: 16-pixel image before it. Compact: the text alone.</summary>
        Friend Sub Configure(ByVal mode As RibbonElementSizeMode)
            mMode = mode
            Dim lArrow As Integer = If(mItem.HasDropDown, 10, 0)
            Dim lTextWidth As Integer = TextRenderer.MeasureText(mItem.Text, Font).Width
            Select Case mode
                Case RibbonElementSizeMode.Large
                    Image = Scaled(If(mItem.LargeImage, mItem.Image), 32)
                    TextImageRelation = TextImageRelation.ImageAboveText
                    ImageAlign = ContentAlignment.TopCenter
                    TextAlign = ContentAlignment.TopCenter
                    Text = mItem.Text
                    Dim lWidth As Integer = lTextWidth + 10
                    If lWidth > 64 Then
                        Dim lWord As Integer = 0
                        For Each lPart As String In mItem.Text.Split(" "c)
                            lWord = Math.Max(lWord, TextRenderer.MeasureText(lPart, Font).Width)
                        Next
                        lWidth = Math.Max(lWord + 10, lTextWidth \ 2 + 18)
                    End If
                    Size = New Size(Math.Max(42, lWidth), Ribbon.cBodyHeight)
                Case RibbonElementSizeMode.Medium
                    Image = Scaled(If(mItem.SmallImage, mItem.Image), 16)
                    TextImageRelation = TextImageRelation.ImageBeforeText
                    ImageAlign = ContentAlignment.MiddleLeft
                    TextAlign = ContentAlignment.MiddleLeft
                    Text = mItem.Text
                    Size = New Size(16 + lTextWidth + 14 + lArrow, Ribbon.cRowHeight)
                Case Else
                    ' The caption alone: the program's images are blank placeholders here, so an image
                    ' alone would leave the button without anything to read.
                    Image = Nothing
                    TextImageRelation = TextImageRelation.Overlay
                    TextAlign = ContentAlignment.MiddleCenter
                    Text = mItem.Text
                    Size = New Size(lTextWidth + 10 + lArrow, Ribbon.cRowHeight)
            End Select
            Width = Math.Max(Width, mItem.MinimumSize.Width)
            Dim lTip As String = If(mItem.ToolTip <> "", mItem.ToolTip, If(Text = "", mItem.Text, ""))
            mRibbon.mToolTip.SetToolTip(Me, lTip)
            SyncState()
        End Sub

        Friend Sub SyncState()
            Enabled = mItem.Enabled
            BackColor = If(mItem.Checked, Ribbon.cCheckedColor, Ribbon.cBackColor)
            Invalidate()
        End Sub

        ''' <summary>The image at the size the mode draws, made once per image and size.</summary>
        Private Function Scaled(ByVal image As Image, ByVal side As Integer) As Image
            If image Is Nothing OrElse (image.Width = side AndAlso image.Height = side) Then Return image
            Dim lKey As Tuple(Of Image, Integer) = Tuple.Create(image, side)
            Dim lScaled As Image = Nothing
            If Not mScaled.TryGetValue(lKey, lScaled) Then
                lScaled = New Bitmap(image, side, side)
                mScaled(lKey) = lScaled
            End If
            Return lScaled
        End Function

        Protected Overrides Sub OnClick(ByVal e As EventArgs)
            MyBase.OnClick(e)
            If mItem.HasDropDown Then
                mRibbon.ShowDropDown(mItem, Me)
            Else
                mItem.PerformUserClick()
            End If
        End Sub

        ''' <summary>Draws the drop-down arrow: at the foot of a large button, at the right of the others.</summary>
        Protected Overrides Sub OnPaint(ByVal e As PaintEventArgs)
            MyBase.OnPaint(e)
            If Not mItem.HasDropDown Then Return
            Dim lCenter As Point
            If mMode = RibbonElementSizeMode.Large Then
                lCenter = New Point(Width \ 2, Height - 6)
            Else
                lCenter = New Point(Width - 6, Height \ 2)
            End If
            Dim lArrow As Point() = {New Point(lCenter.X - 3, lCenter.Y - 1), New Point(lCenter.X + 4, lCenter.Y - 1), New Point(lCenter.X, lCenter.Y + 3)}
            Using lBrush As New SolidBrush(If(Enabled, Color.DimGray, Color.Silver))
                e.Graphics.FillPolygon(lBrush, lArrow)
            End Using
        End Sub

    End Class

    ''' <summary>A separator inside a panel: a vertical rule.</summary>
    Friend Class RibbonSeparatorView
        Inherits Control

        Protected Overrides Sub OnPaint(ByVal e As PaintEventArgs)
            MyBase.OnPaint(e)
            Using lPen As New Pen(Color.FromArgb(210, 212, 215))
                e.Graphics.DrawLine(lPen, Width \ 2, 2, Width \ 2, Height - 2)
            End Using
        End Sub

    End Class

End Namespace
