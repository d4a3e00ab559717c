' Typed ArrayList wrappers for lists of links and of gdalSave entries, following the same pattern
' as the load-side collections. Add stores and returns the item, and Insert and Remove pass
' through to ArrayList. The default indexer casts each stored element back to the item type,
' throwing InvalidCastException if another kind of object was stored.
Option Explicit On
Imports System.Xml.Serialization
Imports System.ComponentModel
Namespace XsdGdalSaves
<System.SerializableAttribute>
<System.ComponentModel.EditorBrowsableAttribute(ComponentModel.EditorBrowsableState.Advanced)>
Public Class linkTypeCollection : Inherits ArrayList
    Function Add(obj As linkType) As linkType
        MyBase.Add(obj)
        Return obj
    End Function

    Function Add() As linkType
        Return Add(New linkType())
    End Function

    Sub Insert(index As Integer, obj As linkType)
        MyBase.Insert(index, obj)
    End Sub

    Sub Remove(obj As linkType)
        MyBase.Remove(obj)
    End Sub
    Default Public Overloads Property Item(index As Integer) As linkType
        Get
            Return CType(MyBase.Item(index), linkType)
        End Get
        Set(value As linkType)
            MyBase.Item(index) = value
        End Set
    End Property

End Class


<System.SerializableAttribute>
<System.ComponentModel.EditorBrowsableAttribute(ComponentModel.EditorBrowsableState.Advanced)>
Public Class gdalSaveTypeCollection : Inherits ArrayList
    Function Add(obj As gdalSaveType) As gdalSaveType
        MyBase.Add(obj)
        Return obj
    End Function

    ''' <summary>
    ''' Returns the newly stored entry so the caller can fill it in place.
    ''' </summary>
    Function Add() As gdalSaveType
        Return Add(New gdalSaveType())
    End Function

    Sub Insert(index As Integer, obj As gdalSaveType)
        MyBase.Insert(index, obj)
    End Sub

    Sub Remove(obj As gdalSaveType)
        MyBase.Remove(obj)
    End Sub
    Default Public Overloads Property Item(index As Integer) As gdalSaveType
        Get
            Return CType(MyBase.Item(index), gdalSaveType)
        End Get
        Set(value As gdalSaveType)
            MyBase.Item(index) = value
        End Set
    End Property

End Class

End Namespace
