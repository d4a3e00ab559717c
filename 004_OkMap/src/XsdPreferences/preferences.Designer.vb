Option Strict Off
Option Explicit On

Imports System.ComponentModel
Imports System.Collections

Namespace XsdPreferences
    
    <System.SerializableAttribute(),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
    Public Class idRecipientTxCollection
        Inherits ArrayList

        Public Shadows Function Add(ByVal obj As String) As String
            MyBase.Add(obj)
            Return obj
        End Function

        Public Shadows Sub Insert(ByVal index As Integer, ByVal obj As String)
            MyBase.Insert(index, obj)
        End Sub

        Public Shadows Sub Remove(ByVal obj As String)
            MyBase.Remove(obj)
        End Sub

        Default Public Shadows Property Item(ByVal index As Integer) As String
            Get
                Return CType(MyBase.Item(index),String)
            End Get
            Set
                MyBase.Item(index) = value
            End Set
        End Property
    End Class
    
    <System.SerializableAttribute(),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
    Public Class apiKeysTypeCollection
        Inherits ArrayList

        Public Shadows Function Add(ByVal obj As apiKeysType) As apiKeysType
            MyBase.Add(obj)
            Return obj
        End Function

        Public Shadows Function Add() As apiKeysType
            Return Add(New apiKeysType)
        End Function

        Public Shadows Sub Insert(ByVal index As Integer, ByVal obj As apiKeysType)
            MyBase.Insert(index, obj)
        End Sub

        Public Shadows Sub Remove(ByVal obj As apiKeysType)
            MyBase.Remove(obj)
        End Sub

        Default Public Shadows Property Item(ByVal index As Integer) As apiKeysType
            Get
                Return CType(MyBase.Item(index),apiKeysType)
            End Get
            Set
                MyBase.Item(index) = value
            End Set
        End Property
    End Class
    
    <System.SerializableAttribute(),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
    Public Class linkTypeCollection
        Inherits ArrayList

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
                Return CType(MyBase.Item(index),linkType)
            End Get
            Set
                MyBase.Item(index) = value
            End Set
        End Property
    End Class
    
    <System.SerializableAttribute(),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
    Public Class loadMapTypeCollection
        Inherits ArrayList

        Public Shadows Function Add(ByVal obj As loadMapType) As loadMapType
            MyBase.Add(obj)
            Return obj
        End Function

        Public Shadows Function Add() As loadMapType
            Return Add(New loadMapType)
        End Function

        Public Shadows Sub Insert(ByVal index As Integer, ByVal obj As loadMapType)
            MyBase.Insert(index, obj)
        End Sub

        Public Shadows Sub Remove(ByVal obj As loadMapType)
            MyBase.Remove(obj)
        End Sub

        Default Public Shadows Property Item(ByVal index As Integer) As loadMapType
            Get
                Return CType(MyBase.Item(index),loadMapType)
            End Get
            Set
                MyBase.Item(index) = value
            End Set
        End Property
    End Class
    
    <System.SerializableAttribute(),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
    Public Class fileFormatCollection
        Inherits ArrayList

        Public Shadows Function Add(ByVal obj As String) As String
            MyBase.Add(obj)
            Return obj
        End Function

        Public Shadows Sub Insert(ByVal index As Integer, ByVal obj As String)
            MyBase.Insert(index, obj)
        End Sub

        Public Shadows Sub Remove(ByVal obj As String)
            MyBase.Remove(obj)
        End Sub

        Default Public Shadows Property Item(ByVal index As Integer) As String
            Get
                Return CType(MyBase.Item(index),String)
            End Get
            Set
                MyBase.Item(index) = value
            End Set
        End Property
    End Class
    
    <System.SerializableAttribute(),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
    Public Class dirTypeCollection
        Inherits ArrayList

        Public Shadows Function Add(ByVal obj As dirType) As dirType
            MyBase.Add(obj)
            Return obj
        End Function

        Public Shadows Function Add() As dirType
            Return Add(New dirType)
        End Function

        Public Shadows Sub Insert(ByVal index As Integer, ByVal obj As dirType)
            MyBase.Insert(index, obj)
        End Sub

        Public Shadows Sub Remove(ByVal obj As dirType)
            MyBase.Remove(obj)
        End Sub

        Default Public Shadows Property Item(ByVal index As Integer) As dirType
            Get
                Return CType(MyBase.Item(index),dirType)
            End Get
            Set
                MyBase.Item(index) = value
            End Set
        End Property
    End Class
    
    <System.SerializableAttribute(),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
    Public Class customColorCollection
        Inherits ArrayList

        Public Shadows Function Add(ByVal obj As Integer) As Integer
            MyBase.Add(obj)
            Return obj
        End Function

        Public Shadows Function Add() As Integer
            Dim newItem As Integer
            Return Add(newItem)
        End Function

        Public Shadows Sub Insert(ByVal index As Integer, ByVal obj As Integer)
            MyBase.Insert(index, obj)
        End Sub

        Public Shadows Sub Remove(ByVal obj As Integer)
            MyBase.Remove(obj)
        End Sub

        Default Public Shadows Property Item(ByVal index As Integer) As Integer
            Get
                Return CType(MyBase.Item(index),Integer)
            End Get
            Set
                MyBase.Item(index) = value
            End Set
        End Property
    End Class
    
End Namespace
