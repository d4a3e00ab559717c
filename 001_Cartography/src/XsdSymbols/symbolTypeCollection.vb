' Typed ArrayList wrapper for symbolType items. Add returns its argument, the parameterless Add
' appends a new symbolType, and the indexer casts items back to symbolType.
Namespace XsdSymbols

 
    <Global.System.SerializableAttribute(),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
    Public Class symbolTypeCollection
        Inherits ArrayList
        
        Public Overloads Function Add(obj As symbolType) As symbolType
            MyBase.Add(obj)
            Return obj
        End Function
        Public Overloads Function Add() As symbolType
            ' Returns the new instance so the caller can fill in its fields after it is already in
            ' the list.
            Return Me.Add(New symbolType)
        End Function
        
        Public Overloads Sub Insert(index As Integer, obj As symbolType)
            MyBase.Insert(index, obj)
        End Sub
        
        Public Overloads Sub Remove(obj As symbolType)
            ' Removes only the first matching entry, and does nothing if obj is absent.
            MyBase.Remove(obj)
        End Sub
         
        Default Public Shadows Property Item(index As Integer) As symbolType
            Get
                Return CType(MyBase.Item(index),symbolType)
            End Get
            Set(value As symbolType)
                MyBase.Item(index) = value
            End Set
        End Property
    End Class
End Namespace
