' Typed list wrappers over ArrayList, one for each repeated item type, used as backing fields for
' repeated elements such as a theme's points and polygons. Each class shadows Add, Insert, Remove
' and the default Item property with versions that take and return its item type. It also adds a
' parameterless Add that appends a new default item and returns it, so callers can fill it in
' place. Shadowing only applies through a variable of the derived type: code that holds the list
' as an ArrayList or IList reaches the untyped base members, and through them any object can be
' stored.
Imports Cartography.XsdMap

Namespace XsdMap11

'''<remarks/>
<Serializable(), System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
Public Class themeTypeCollection
    Inherits System.Collections.ArrayList
    ''' <summary>
    ''' Appends obj and returns the same reference, so a call can chain onto the new item. Nothing
    ''' is accepted, because ArrayList allows it, and the same object may be added more than once.
    ''' </summary>
    Public Shadows Function Add(ByVal obj As themeType) As themeType
        MyBase.Add(obj)
        Return obj
    End Function
    ''' <summary>
    ''' Creates a new themeType, appends it at the end and returns it. For example, calling Add() on
    ''' an empty list leaves Count = 1 with the new theme at index 0.
    ''' </summary>
    Public Shadows Function Add() As themeType
        Return Add(New themeType)
    End Function
    ''' <summary>
    ''' Valid indexes run from 0 to Count inclusive, where Count appends at the end; any other index
    ''' makes ArrayList throw ArgumentOutOfRangeException.
    ''' </summary>
    Public Shadows Sub Insert(ByVal index As Integer, ByVal obj As themeType)
        MyBase.Insert(index, obj)
    End Sub
    ''' <summary>
    ''' themeType does not override Equals, so this matches by reference. It removes only the first
    ''' occurrence, and does nothing if obj is not in the list.
    ''' </summary>
    Public Shadows Sub Remove(ByVal obj As themeType)
        MyBase.Remove(obj)
    End Sub
    ''' <summary>
    ''' The index must lie between 0 and Count - 1, for both reading and writing.
    ''' </summary>
    Default Public Shadows Property Item(ByVal index As Integer) As themeType
        Get
            ' The cast throws InvalidCastException if an object of another type was stored through
            ' the base ArrayList members.
            Return CType(MyBase.Item(index), themeType)
        End Get
        Set(ByVal Value As themeType)
            MyBase.Item(index) = Value
        End Set
    End Property
End Class

'''<remarks/>
<Serializable(), System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
Public Class pntTypeCollection
    Inherits System.Collections.ArrayList
    ''' <summary>
    ''' Follows the same typed pattern as themeTypeCollection, for pntType items; returns the
    ''' argument unchanged.
    ''' </summary>
    Public Shadows Function Add(ByVal obj As pntType) As pntType
        MyBase.Add(obj)
        Return obj
    End Function
    ''' <summary>
    ''' Appends a new pntType and returns it for the caller to fill in.
    ''' </summary>
    Public Shadows Function Add() As pntType
        Return Add(New pntType)
    End Function
    Public Shadows Sub Insert(ByVal index As Integer, ByVal obj As pntType)
        MyBase.Insert(index, obj)
    End Sub
    Public Shadows Sub Remove(ByVal obj As pntType)
        MyBase.Remove(obj)
    End Sub
    Default Public Shadows Property Item(ByVal index As Integer) As pntType
        Get
            Return CType(MyBase.Item(index), pntType)
        End Get
        Set(ByVal Value As pntType)
            MyBase.Item(index) = Value
        End Set
    End Property
End Class

'''<remarks/>
<Serializable(), System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
Public Class partTypeCollection
    Inherits System.Collections.ArrayList
    ''' <summary>
    ''' Typed Add for partType items; the item goes at the end of the list.
    ''' </summary>
    Public Shadows Function Add(ByVal obj As partType) As partType
        MyBase.Add(obj)
        Return obj
    End Function
    Public Shadows Function Add() As partType
        Return Add(New partType)
    End Function
    Public Shadows Sub Insert(ByVal index As Integer, ByVal obj As partType)
        MyBase.Insert(index, obj)
    End Sub
    Public Shadows Sub Remove(ByVal obj As partType)
        MyBase.Remove(obj)
    End Sub
    Default Public Shadows Property Item(ByVal index As Integer) As partType
        Get
            Return CType(MyBase.Item(index), partType)
        End Get
        Set(ByVal Value As partType)
            MyBase.Item(index) = Value
        End Set
    End Property
End Class

'''<remarks/>
<Serializable(), System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
Public Class iconTypeCollection
    Inherits System.Collections.ArrayList
    ''' <summary>
    ''' Typed Add for iconType items, following the same pattern as the other wrappers.
    ''' </summary>
    Public Shadows Function Add(ByVal obj As iconType) As iconType
        MyBase.Add(obj)
        Return obj
    End Function
    Public Shadows Function Add() As iconType
        Return Add(New iconType)
    End Function
    Public Shadows Sub Insert(ByVal index As Integer, ByVal obj As iconType)
        MyBase.Insert(index, obj)
    End Sub
    Public Shadows Sub Remove(ByVal obj As iconType)
        MyBase.Remove(obj)
    End Sub
    Default Public Shadows Property Item(ByVal index As Integer) As iconType
        Get
            Return CType(MyBase.Item(index), iconType)
        End Get
        Set(ByVal Value As iconType)
            MyBase.Item(index) = Value
        End Set
    End Property
End Class

'''<remarks/>
<Serializable(), System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
Public Class polyLineTypeCollection
    Inherits System.Collections.ArrayList
    ''' <summary>
    ''' polyLineType list, used as the backing field for a theme's polyLines elements; Add returns
    ''' its argument.
    ''' </summary>
    Public Shadows Function Add(ByVal obj As polyLineType) As polyLineType
        MyBase.Add(obj)
        Return obj
    End Function
    ''' <summary>
    ''' Appends an empty polyLineType, which will later be written as one more polyLines element.
    ''' </summary>
    Public Shadows Function Add() As polyLineType
        Return Add(New polyLineType)
    End Function
    Public Shadows Sub Insert(ByVal index As Integer, ByVal obj As polyLineType)
        MyBase.Insert(index, obj)
    End Sub
    Public Shadows Sub Remove(ByVal obj As polyLineType)
        MyBase.Remove(obj)
    End Sub
    Default Public Shadows Property Item(ByVal index As Integer) As polyLineType
        Get
            Return CType(MyBase.Item(index), polyLineType)
        End Get
        Set(ByVal Value As polyLineType)
            MyBase.Item(index) = Value
        End Set
    End Property
End Class

'''<remarks/>
<Serializable(), System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
Public Class linkTypeCollection
    Inherits System.Collections.ArrayList
    ''' <summary>
    ''' Typed Add for linkType items.
    ''' </summary>
    Public Shadows Function Add(ByVal obj As linkType) As linkType
        MyBase.Add(obj)
        Return obj
    End Function
    Public Shadows Function Add() As linkType
        Return Add(New linkType)
    End Function
    Public Shadows Sub Insert(ByVal index As Integer, ByVal obj As linkType)
        MyBase.Insert(index, obj)
    End Sub
    Public Shadows Sub Remove(ByVal obj As linkType)
        MyBase.Remove(obj)
    End Sub
    Default Public Shadows Property Item(ByVal index As Integer) As linkType
        Get
            Return CType(MyBase.Item(index), linkType)
        End Get
        Set(ByVal Value As linkType)
            MyBase.Item(index) = Value
        End Set
    End Property
End Class

'''<remarks/>
<Serializable(), System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
Public Class multiPointTypeCollection
    Inherits System.Collections.ArrayList
    ''' <summary>
    ''' multiPointType list, used as the backing field for a theme's multiPoints elements.
    ''' </summary>
    Public Shadows Function Add(ByVal obj As multiPointType) As multiPointType
        MyBase.Add(obj)
        Return obj
    End Function
    Public Shadows Function Add() As multiPointType
        Return Add(New multiPointType)
    End Function
    Public Shadows Sub Insert(ByVal index As Integer, ByVal obj As multiPointType)
        MyBase.Insert(index, obj)
    End Sub
    Public Shadows Sub Remove(ByVal obj As multiPointType)
        MyBase.Remove(obj)
    End Sub
    Default Public Shadows Property Item(ByVal index As Integer) As multiPointType
        Get
            Return CType(MyBase.Item(index), multiPointType)
        End Get
        Set(ByVal Value As multiPointType)
            MyBase.Item(index) = Value
        End Set
    End Property
End Class

'''<remarks/>
<Serializable(), System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
Public Class pieTypeCollection
    Inherits System.Collections.ArrayList
    ''' <summary>
    ''' pieType list, used as the backing field for a theme's pies elements.
    ''' </summary>
    Public Shadows Function Add(ByVal obj As pieType) As pieType
        MyBase.Add(obj)
        Return obj
    End Function
    ''' <summary>
    ''' Appends a new pieType at the end of the list and returns it.
    ''' </summary>
    Public Shadows Function Add() As pieType
        Return Add(New pieType)
    End Function
    Public Shadows Sub Insert(ByVal index As Integer, ByVal obj As pieType)
        MyBase.Insert(index, obj)
    End Sub
    Public Shadows Sub Remove(ByVal obj As pieType)
        MyBase.Remove(obj)
    End Sub
    Default Public Shadows Property Item(ByVal index As Integer) As pieType
        Get
            Return CType(MyBase.Item(index), pieType)
        End Get
        Set(ByVal Value As pieType)
            MyBase.Item(index) = Value
        End Set
    End Property
End Class

'''<remarks/>
<Serializable(), System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
Public Class forCoeffCollection
    Inherits System.Collections.ArrayList
    ''' <summary>
    ''' Stores Double values boxed as Object inside the ArrayList. The returned value is a copy of
    ''' the argument, not a reference to the stored entry.
    ''' </summary>
    Public Shadows Function Add(ByVal obj As Double) As Double
        MyBase.Add(obj)
        Return obj
    End Function
    Public Shadows Function Add() As Double
        ' Appends 0.0 and returns it. Because Double is a value type, changing the returned number
        ' does not affect the stored entry; use Item(index) to update it.
        Return Add(CType(0.0, Double))
    End Function
    Public Shadows Sub Insert(ByVal index As Integer, ByVal obj As Double)
        MyBase.Insert(index, obj)
    End Sub
    ''' <summary>
    ''' Boxed Doubles compare by value, so Remove(2.5) drops the first entry equal to 2.5, whichever
    ''' call added it. It does nothing if no entry matches.
    ''' </summary>
    Public Shadows Sub Remove(ByVal obj As Double)
        MyBase.Remove(obj)
    End Sub
    Default Public Shadows Property Item(ByVal index As Integer) As Double
        Get
            ' Unboxes the stored entry. An entry stored through the base members as another
            ' numeric type, such as Integer, is converted by CType rather than raising an error.
            Return CType(MyBase.Item(index), Double)
        End Get
        Set(ByVal Value As Double)
            MyBase.Item(index) = Value
        End Set
    End Property
End Class

'''<remarks/>
<Serializable(), System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
Public Class pointTypeCollection
    Inherits System.Collections.ArrayList
    ''' <summary>
    ''' pointType list, used as the backing field for a theme's points elements; Add returns its
    ''' argument.
    ''' </summary>
    Public Shadows Function Add(ByVal obj As pointType) As pointType
        MyBase.Add(obj)
        Return obj
    End Function
    ''' <summary>
    ''' Appends a new pointType, which will be written as one more points element.
    ''' </summary>
    Public Shadows Function Add() As pointType
        Return Add(New pointType)
    End Function
    Public Shadows Sub Insert(ByVal index As Integer, ByVal obj As pointType)
        MyBase.Insert(index, obj)
    End Sub
    Public Shadows Sub Remove(ByVal obj As pointType)
        MyBase.Remove(obj)
    End Sub
    Default Public Shadows Property Item(ByVal index As Integer) As pointType
        Get
            Return CType(MyBase.Item(index), pointType)
        End Get
        Set(ByVal Value As pointType)
            MyBase.Item(index) = Value
        End Set
    End Property
End Class

'''<remarks/>
<Serializable(), System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
Public Class commentTypeCollection
    Inherits System.Collections.ArrayList
    ''' <summary>
    ''' Typed Add for commentType items.
    ''' </summary>
    Public Shadows Function Add(ByVal obj As commentType) As commentType
        MyBase.Add(obj)
        Return obj
    End Function
    Public Shadows Function Add() As commentType
        Return Add(New commentType)
    End Function
    Public Shadows Sub Insert(ByVal index As Integer, ByVal obj As commentType)
        MyBase.Insert(index, obj)
    End Sub
    Public Shadows Sub Remove(ByVal obj As commentType)
        MyBase.Remove(obj)
    End Sub
    Default Public Shadows Property Item(ByVal index As Integer) As commentType
        Get
            Return CType(MyBase.Item(index), commentType)
        End Get
        Set(ByVal Value As commentType)
            MyBase.Item(index) = Value
        End Set
    End Property
End Class

'''<remarks/>
<Serializable(), System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
Public Class grefpntTypeCollection
    Inherits System.Collections.ArrayList
    ''' <summary>
    ''' Typed Add for grefpntType items.
    ''' </summary>
    Public Shadows Function Add(ByVal obj As grefpntType) As grefpntType
        MyBase.Add(obj)
        Return obj
    End Function
    Public Shadows Function Add() As grefpntType
        Return Add(New grefpntType)
    End Function
    Public Shadows Sub Insert(ByVal index As Integer, ByVal obj As grefpntType)
        MyBase.Insert(index, obj)
    End Sub
    Public Shadows Sub Remove(ByVal obj As grefpntType)
        MyBase.Remove(obj)
    End Sub
    Default Public Shadows Property Item(ByVal index As Integer) As grefpntType
        Get
            Return CType(MyBase.Item(index), grefpntType)
        End Get
        Set(ByVal Value As grefpntType)
            MyBase.Item(index) = Value
        End Set
    End Property
End Class

'''<remarks/>
<Serializable(), System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
Public Class polygonTypeCollection
    Inherits System.Collections.ArrayList
    ''' <summary>
    ''' polygonType list, used as the backing field for a theme's polygons elements.
    ''' </summary>
    Public Shadows Function Add(ByVal obj As polygonType) As polygonType
        MyBase.Add(obj)
        Return obj
    End Function
    ''' <summary>
    ''' Appends an empty polygonType and returns it so the caller can fill it in.
    ''' </summary>
    Public Shadows Function Add() As polygonType
        Return Add(New polygonType)
    End Function
    Public Shadows Sub Insert(ByVal index As Integer, ByVal obj As polygonType)
        MyBase.Insert(index, obj)
    End Sub
    Public Shadows Sub Remove(ByVal obj As polygonType)
        MyBase.Remove(obj)
    End Sub
    Default Public Shadows Property Item(ByVal index As Integer) As polygonType
        Get
            Return CType(MyBase.Item(index), polygonType)
        End Get
        Set(ByVal Value As polygonType)
            MyBase.Item(index) = Value
        End Set
    End Property
End Class

'''<remarks/>
<Serializable(), System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
Public Class invCoeffCollection
    Inherits System.Collections.ArrayList
    ''' <summary>
    ''' Has the same boxed-Double behaviour as forCoeffCollection, but is a separate class, so the
    ''' two lists cannot be assigned to each other.
    ''' </summary>
    Public Shadows Function Add(ByVal obj As Double) As Double
        MyBase.Add(obj)
        Return obj
    End Function
    Public Shadows Function Add() As Double
        ' Appends 0.0 and returns a copy of it; to change the stored value, write through Item.
        Return Add(CType(0.0, Double))
    End Function
    Public Shadows Sub Insert(ByVal index As Integer, ByVal obj As Double)
        MyBase.Insert(index, obj)
    End Sub
    Public Shadows Sub Remove(ByVal obj As Double)
        MyBase.Remove(obj)
    End Sub
    Default Public Shadows Property Item(ByVal index As Integer) As Double
        Get
            ' Unboxes with CType, so the getter returns a Double even if a boxed Integer was
            ' stored through the base members.
            Return CType(MyBase.Item(index), Double)
        End Get
        Set(ByVal Value As Double)
            MyBase.Item(index) = Value
        End Set
    End Property
End Class

End Namespace
