' Typed list of linkType on top of ArrayList. The overloads take and return linkType, and the
' indexer casts stored items back. The base ArrayList members stay reachable, so an item of
' another type can still get in.
Namespace XsdSymbols

<System.Serializable(), System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
Public Class linkTypeCollection
    Inherits ArrayList
    
    Public Overloads Function Add(ByVal obj As linkType) As linkType
        MyBase.Add(obj)
        Return obj
    End Function
    Public Overloads Function Add() As linkType
        Return Me.Add(New linkType)
    End Function
    
    Public Overloads Sub Insert(index As Integer, obj As linkType)
        MyBase.Insert(index, obj)
    End Sub 
    
    Public Overloads Sub Remove(obj As linkType)
        MyBase.Remove(obj)
    End Sub 
     
    Default Public Shadows Property Item(ByVal index As Integer) As linkType
        Get
            ' CType throws InvalidCastException when the slot holds a non-linkType object. An
            ' index outside 0 to Count-1 throws ArgumentOutOfRangeException.
            Return CType(MyBase.Item(index),linkType)
        End Get
        Set(ByVal value As linkType)
            MyBase.Item(index) = value
        End Set
    End Property
     
End Class
End Namespace
