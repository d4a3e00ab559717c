' Stand-in for the items of the "Office Ribbon for WinForms" control (RibbonItem, RibbonButton,
' RibbonCheckBox, RibbonOrbMenuItem, RibbonOrbOptionButton, RibbonSeparator and the enums they use),
' which no package registry serves. Written from OkMap's callers (frmMdi and its designer pieces):
' only the members they call. An item shows itself through the Ribbon control (Ribbon.vb).
Imports System.Collections.ObjectModel
Imports System.ComponentModel

Namespace System.Windows.Forms

    ''' <summary>How big a panel item is drawn: image only, small image and text, large image above text.</summary>
    Public Enum RibbonElementSizeMode
        Compact
        Medium
        Large
    End Enum

    ''' <summary>Side on which a drop-down opens.</summary>
    Public Enum RibbonArrowDirection
        Left
        Right
    End Enum

    ''' <summary>Normal: a click raises Click. DropDown: a click opens the item's DropDownItems.</summary>
    Public Enum RibbonButtonStyle
        Normal
        DropDown
    End Enum

    Public Enum RibbonOrbStyle
        Office_2013
    End Enum

    ''' <summary>A node of the ribbon tree; Parent leads up to the Ribbon that shows it.</summary>
    Friend Interface IRibbonNode
        ReadOnly Property ParentNode As Object
    End Interface

    ''' <summary>
    ''' Base of everything a panel, a drop-down, the orb menu or the quick access toolbar holds.
    ''' Property changes show at once on the control or tool strip item that stands for the item.
    ''' </summary>
    Public MustInherit Class RibbonItem
        Inherits Component
        Implements IRibbonNode

        Private mName As String = ""
        Private mText As String = ""
        Private mToolTip As String = ""
        Private mAltKey As String = ""
        Private mEnabled As Boolean = True
        Private mVisible As Boolean = True
        Private mChecked As Boolean
        Private mCheckedGroup As String = ""

        Friend mOwner As Object
        ' The control (in a panel) or tool strip item (in the quick access toolbar) showing this item.
        Friend mView As Object

        Public Event Click As EventHandler

        Public Property Name As String
            Get
                Return mName
            End Get
            Set(value As String)
                mName = value
            End Set
        End Property

        Public Property Text As String
            Get
                Return mText
            End Get
            Set(value As String)
                mText = If(value, "")
                UpdateView(True)
            End Set
        End Property

        Public Property ToolTip As String
            Get
                Return mToolTip
            End Get
            Set(value As String)
                mToolTip = If(value, "")
                UpdateView(False)
            End Set
        End Property

        ''' <summary>Key tip letter; kept for the callers, not shown.</summary>
        Public Property AltKey As String
            Get
                Return mAltKey
            End Get
            Set(value As String)
                mAltKey = If(value, "")
            End Set
        End Property

        Public Property Tag As Object

        Public Property Enabled As Boolean
            Get
                Return mEnabled
            End Get
            Set(value As Boolean)
                mEnabled = value
                UpdateView(False)
            End Set
        End Property

        Public Property Visible As Boolean
            Get
                Return mVisible
            End Get
            Set(value As Boolean)
                If mVisible = value Then Return
                mVisible = value
                UpdateView(True)
            End Set
        End Property

        ''' <summary>
        ''' Checking an item whose CheckedGroup is not empty unchecks the other items of that group in
        ''' the same ribbon. Setting Checked raises no event; only a click by the user does.
        ''' </summary>
        Public Property Checked As Boolean
            Get
                Return mChecked
            End Get
            Set(value As Boolean)
                If mChecked = value Then Return
                mChecked = value
                If value AndAlso mCheckedGroup <> "" Then
                    Dim lRibbon As Ribbon = Ribbon.FindRibbon(Me)
                    If lRibbon IsNot Nothing Then
                        For Each lItem As RibbonItem In lRibbon.AllItems()
                            If lItem IsNot Me AndAlso lItem.CheckedGroup = mCheckedGroup Then lItem.Checked = False
                        Next
                    End If
                End If
                UpdateView(False)
            End Set
        End Property

        Public Property CheckedGroup As String
            Get
                Return mCheckedGroup
            End Get
            Set(value As String)
                mCheckedGroup = If(value, "")
            End Set
        End Property

        Friend ReadOnly Property ParentNode As Object Implements IRibbonNode.ParentNode
            Get
                Return mOwner
            End Get
        End Property

        ''' <summary>What a click of the user does: overridden by buttons and check boxes.</summary>
        Friend Overridable Sub PerformUserClick()
            OnClick(EventArgs.Empty)
        End Sub

        Protected Overridable Sub OnClick(ByVal e As EventArgs)
            RaiseEvent Click(Me, e)
        End Sub

        ''' <summary>Copies the state to the control showing the item; a size change lays the ribbon out again.</summary>
        Friend Sub UpdateView(ByVal relayout As Boolean)
            If mView Is Nothing Then Return
            Dim lRibbon As Ribbon = Ribbon.FindRibbon(Me)
            If lRibbon IsNot Nothing Then lRibbon.UpdateItemView(Me, relayout)
        End Sub

    End Class

    ''' <summary>A push button; with DropDownItems (or Style DropDown) a click opens its list instead.</summary>
    Public Class RibbonButton
        Inherits RibbonItem

        Private mDropDownItems As RibbonItemCollection
        Private mImage As Image
        Private mSmallImage As Image
        Private mLargeImage As Image
        Private mMaxSizeMode As RibbonElementSizeMode = RibbonElementSizeMode.Large
        Private mMinSizeMode As RibbonElementSizeMode = RibbonElementSizeMode.Compact

        Public Sub New()
            mDropDownItems = New RibbonItemCollection(Me)
        End Sub

        Public ReadOnly Property DropDownItems As RibbonItemCollection
            Get
                Return mDropDownItems
            End Get
        End Property

        Public Property Style As RibbonButtonStyle
        Public Property DropDownArrowDirection As RibbonArrowDirection
        Public Property DrawDropDownIconsBar As Boolean = True
        Public Property CheckOnClick As Boolean
        Public Property MinimumSize As Size

        Public Property Image As Image
            Get
                Return mImage
            End Get
            Set(value As Image)
                mImage = value
                UpdateView(False)
            End Set
        End Property

        Public Property SmallImage As Image
            Get
                Return mSmallImage
            End Get
            Set(value As Image)
                mSmallImage = value
                UpdateView(False)
            End Set
        End Property

        Public Property LargeImage As Image
            Get
                Return mLargeImage
            End Get
            Set(value As Image)
                mLargeImage = value
                UpdateView(False)
            End Set
        End Property

        Public Property MaxSizeMode As RibbonElementSizeMode
            Get
                Return mMaxSizeMode
            End Get
            Set(value As RibbonElementSizeMode)
                mMaxSizeMode = value
                UpdateView(True)
            End Set
        End Property

        Public Property MinSizeMode As RibbonElementSizeMode
            Get
                Return mMinSizeMode
            End Get
            Set(value As RibbonElementSizeMode)
                mMinSizeMode = value
                UpdateView(True)
            End Set
        End Property

        Friend ReadOnly Property HasDropDown As Boolean
            Get
                Return Style = RibbonButtonStyle.DropDown OrElse mDropDownItems.Count > 0
            End Get
        End Property

        Friend Overrides Sub PerformUserClick()
            If CheckOnClick Then Checked = Not Checked
            OnClick(EventArgs.Empty)
        End Sub

    End Class

    ''' <summary>An item of the orb (File) menu.</summary>
    Public Class RibbonOrbMenuItem
        Inherits RibbonButton
    End Class

    ''' <summary>A button at the foot of the orb (File) menu.</summary>
    Public Class RibbonOrbOptionButton
        Inherits RibbonButton
    End Class

    ''' <summary>A check box: a click toggles Checked and raises CheckBoxCheckChanged, then Click.</summary>
    Public Class RibbonCheckBox
        Inherits RibbonItem

        Public Event CheckBoxCheckChanged As EventHandler

        Friend Overrides Sub PerformUserClick()
            Checked = Not Checked
            RaiseEvent CheckBoxCheckChanged(Me, EventArgs.Empty)
            OnClick(EventArgs.Empty)
        End Sub

    End Class

    ''' <summary>A line between items: a new column in a panel, a rule in a list.</summary>
    Public Class RibbonSeparator
        Inherits RibbonItem
    End Class

    ''' <summary>The items of a panel, of a drop-down or of a menu; a change lays the ribbon out again.</summary>
    Public Class RibbonItemCollection
        Inherits Collection(Of RibbonItem)

        Private mOwner As Object

        Friend Sub New(ByVal owner As Object)
            mOwner = owner
        End Sub

        Protected Overrides Sub InsertItem(ByVal index As Integer, ByVal item As RibbonItem)
            item.mOwner = mOwner
            MyBase.InsertItem(index, item)
            Ribbon.NotifyChanged(mOwner)
        End Sub

        Protected Overrides Sub SetItem(ByVal index As Integer, ByVal item As RibbonItem)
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

End Namespace
