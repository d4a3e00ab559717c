' Stand-in for the containers of the "Office Ribbon for WinForms" control (RibbonTab, RibbonPanel,
' the orb drop-down and the quick access toolbar), which no package registry serves. Written from
' OkMap's callers: only the members they call. They show through the Ribbon control (Ribbon.vb).
Imports System.Collections.ObjectModel
Imports System.ComponentModel

Namespace System.Windows.Forms

    ''' <summary>A tab of the ribbon: a row of panels.</summary>
    Public Class RibbonTab
        Inherits Component
        Implements IRibbonNode

        Private mText As String = ""
        Private mPanels As RibbonPanelCollection
        Friend mOwner As Object

        Public Sub New()
            mPanels = New RibbonPanelCollection(Me)
        End Sub

        Public Property Name As String = ""

        Public Property Text As String
            Get
                Return mText
            End Get
            Set(value As String)
                mText = If(value, "")
                Ribbon.NotifyChanged(Me)
            End Set
        End Property

        Public ReadOnly Property Panels As RibbonPanelCollection
            Get
                Return mPanels
            End Get
        End Property

        Friend ReadOnly Property ParentNode As Object Implements IRibbonNode.ParentNode
            Get
                Return mOwner
            End Get
        End Property

    End Class

    ''' <summary>A group of items under a caption, inside a tab.</summary>
    Public Class RibbonPanel
        Inherits Component
        Implements IRibbonNode

        Private mText As String = ""
        Private mVisible As Boolean = True
        Private mItems As RibbonItemCollection
        Friend mOwner As Object

        Public Sub New()
            mItems = New RibbonItemCollection(Me)
        End Sub

        Public Property Name As String = ""

        ''' <summary>The small launcher button of the caption; kept for the callers, not shown.</summary>
        Public Property ButtonMoreVisible As Boolean = True

        Public Property Text As String
            Get
                Return mText
            End Get
            Set(value As String)
                mText = If(value, "")
                Ribbon.NotifyChanged(Me)
            End Set
        End Property

        Public Property Visible As Boolean
            Get
                Return mVisible
            End Get
            Set(value As Boolean)
                If mVisible = value Then Return
                mVisible = value
                Ribbon.NotifyChanged(Me)
            End Set
        End Property

        Public ReadOnly Property Items As RibbonItemCollection
            Get
                Return mItems
            End Get
        End Property

        Friend ReadOnly Property ParentNode As Object Implements IRibbonNode.ParentNode
            Get
                Return mOwner
            End Get
        End Property

    End Class

    Public Class RibbonTabCollection
        Inherits Collection(Of RibbonTab)

        Private mOwner As Ribbon

        Friend Sub New(ByVal owner As Ribbon)
            mOwner = owner
        End Sub

        Protected Overrides Sub InsertItem(ByVal index As Integer, ByVal item As RibbonTab)
            item.mOwner = mOwner
            MyBase.InsertItem(index, item)
            mOwner.RequestRebuild()
        End Sub

        Protected Overrides Sub SetItem(ByVal index As Integer, ByVal item As RibbonTab)
            item.mOwner = mOwner
            MyBase.SetItem(index, item)
            mOwner.RequestRebuild()
        End Sub

        Protected Overrides Sub RemoveItem(ByVal index As Integer)
            MyBase.RemoveItem(index)
            mOwner.RequestRebuild()
        End Sub

        Protected Overrides Sub ClearItems()
            MyBase.ClearItems()
            mOwner.RequestRebuild()
        End Sub

    End Class

    Public Class RibbonPanelCollection
        Inherits Collection(Of RibbonPanel)

        Private mOwner As RibbonTab

        Friend Sub New(ByVal owner As RibbonTab)
            mOwner = owner
        End Sub

        Protected Overrides Sub InsertItem(ByVal index As Integer, ByVal item As RibbonPanel)
            item.mOwner = mOwner
            MyBase.InsertItem(index, item)
            Ribbon.NotifyChanged(mOwner)
        End Sub

        Protected Overrides Sub SetItem(ByVal index As Integer, ByVal item As RibbonPanel)
            item.mOwner = mOwner
            MyBase.SetItem(index, item)
            Ribbon.NotifyChanged(mOwner)
        End Sub

        Protected Overrides Sub RemoveItem(ByVal index As Integer)
            MyBase.RemoveItem(index)
            Ribbon.NotifyChanged(mOwner)
        End Sub

        Protected Overrides Sub ClearItems()
            MyBase.ClearItems()
            Ribbon.NotifyChanged(mOwner)
        End Sub

    End Class

    ''' <summary>
    ''' The orb (File) menu: MenuItems on top, OptionItems below. Location, Size, TabIndex, Name and
    ''' BorderRoundness are kept for the designer code; the menu opens under the orb button.
    ''' </summary>
    Public Class RibbonOrbDropDown
        Implements IRibbonNode

        Private mRibbon As Ribbon
        Private mMenuItems As RibbonItemCollection
        Private mOptionItems As RibbonItemCollection

        Friend Sub New(ByVal owner As Ribbon)
            mRibbon = owner
            mMenuItems = New RibbonItemCollection(Me)
            mOptionItems = New RibbonItemCollection(Me)
        End Sub

        Public ReadOnly Property MenuItems As RibbonItemCollection
            Get
                Return mMenuItems
            End Get
        End Property

        Public ReadOnly Property OptionItems As RibbonItemCollection
            Get
                Return mOptionItems
            End Get
        End Property

        Public Property Name As String = ""
        Public Property BorderRoundness As Integer
        Public Property Location As Point
        Public Property Size As Size
        Public Property TabIndex As Integer

        Friend ReadOnly Property ParentNode As Object Implements IRibbonNode.ParentNode
            Get
                Return mRibbon
            End Get
        End Property

    End Class

    ''' <summary>
    ''' The quick access toolbar beside the orb: Items are its buttons, DropDownButtonItems the
    ''' entries of its customize list (check boxes that raise CheckBoxCheckChanged when clicked).
    ''' </summary>
    Public Class RibbonQuickAccessToolbar
        Implements IRibbonNode

        Private mRibbon As Ribbon
        Private mItems As RibbonItemCollection
        Private mDropDownButtonItems As RibbonItemCollection

        Friend Sub New(ByVal owner As Ribbon)
            mRibbon = owner
            mItems = New RibbonItemCollection(Me)
            mDropDownButtonItems = New RibbonItemCollection(Me)
        End Sub

        Public ReadOnly Property Items As RibbonItemCollection
            Get
                Return mItems
            End Get
        End Property

        Public ReadOnly Property DropDownButtonItems As RibbonItemCollection
            Get
                Return mDropDownButtonItems
            End Get
        End Property

        Friend ReadOnly Property ParentNode As Object Implements IRibbonNode.ParentNode
            Get
                Return mRibbon
            End Get
        End Property

    End Class

End Namespace
