''' <summary>
''' Typed collections for the preferences schema. Each derives from ArrayList and wraps Add, Insert,
''' Remove and the default Item property with one element type: String, Integer or a schema class.
''' The typed members only cast or box and then pass through, so order, duplicates and index rules
''' are ArrayList's. Through a plain ArrayList reference any object can still be stored, and the
''' class-typed getters then throw InvalidCastException for it. The parameterless Add overloads
''' store a new default element and return it.
''' </summary>
<Global.System.Serializable(), Global.System.ComponentModel.EditorBrowsableAttribute(Global.System.ComponentModel.EditorBrowsableState.Advanced)> _
Public Class idRecipientTxCollection
    Inherits System.Collections.ArrayList
    Public Sub New()
        MyBase.New()
    End Sub
    ''' <summary>
    ''' Returns the string it stored rather than ArrayList's index; Nothing is accepted and stored.
    ''' </summary>
    Public Function Add(ByVal obj As String) As String
        MyBase.Add(obj)
        Return obj
    End Function
    Public Sub Insert(ByVal index As Integer, ByVal obj As String)
        MyBase.Insert(index, obj)
    End Sub
    ''' <summary>
    ''' Removes the first element equal to obj by string value and does nothing if none matches.
    ''' </summary>
    Public Sub Remove(ByVal obj As String)
        MyBase.Remove(obj)
    End Sub
    ''' <summary>
    ''' Shadows the base indexer instead of overriding it, so the typed get and set apply only
    ''' through this type; an index outside 0 to Count-1 throws ArgumentOutOfRangeException.
    ''' </summary>
    Default Public Shadows Property Item(ByVal index As Integer) As String
        Get
            ' CType to String uses Visual Basic conversion, so a boxed number stored through the
            ' base type reads as text, e.g. 5 reads as "5".
            Return CType(MyBase.Item(index), String)
        End Get
        Set(ByVal value As String)
            MyBase.Item(index) = value
        End Set
    End Property
End Class

<Global.System.Serializable(), Global.System.ComponentModel.EditorBrowsableAttribute(Global.System.ComponentModel.EditorBrowsableState.Advanced)> _
Public Class apiKeysTypeCollection
    Inherits System.Collections.ArrayList
    Public Sub New()
        MyBase.New()
    End Sub
    Public Function Add(ByVal obj As apiKeysType) As apiKeysType
        MyBase.Add(obj)
        Return obj
    End Function
    ''' <summary>
    ''' Adds a new apiKeysType with default values and returns it.
    ''' </summary>
    Public Function Add() As apiKeysType
        Return Add(New apiKeysType)
    End Function
    ''' <summary>
    ''' index may run from 0 to Count, and later elements shift up by one; a negative or larger
    ''' index throws ArgumentOutOfRangeException.
    ''' </summary>
    Public Sub Insert(ByVal index As Integer, ByVal obj As apiKeysType)
        MyBase.Insert(index, obj)
    End Sub
    Public Sub Remove(ByVal obj As apiKeysType)
        MyBase.Remove(obj)
    End Sub
    Default Public Shadows Property Item(ByVal index As Integer) As apiKeysType
        Get
            Return CType(MyBase.Item(index), apiKeysType)
        End Get
        Set(ByVal value As apiKeysType)
            MyBase.Item(index) = value
        End Set
    End Property
End Class

<Global.System.Serializable(), Global.System.ComponentModel.EditorBrowsableAttribute(Global.System.ComponentModel.EditorBrowsableState.Advanced)> _
Public Class linkTypeCollection
    Inherits System.Collections.ArrayList
    Public Sub New()
        MyBase.New()
    End Sub
    Public Function Add(ByVal obj As linkType) As linkType
        MyBase.Add(obj)
        Return obj
    End Function
    Public Function Add() As linkType
        Return Add(New linkType)
    End Function
    Public Sub Insert(ByVal index As Integer, ByVal obj As linkType)
        MyBase.Insert(index, obj)
    End Sub
    Public Sub Remove(ByVal obj As linkType)
        MyBase.Remove(obj)
    End Sub
    Default Public Shadows Property Item(ByVal index As Integer) As linkType
        Get
            Return CType(MyBase.Item(index), linkType)
        End Get
        Set(ByVal value As linkType)
            MyBase.Item(index) = value
        End Set
    End Property
End Class

<Global.System.Serializable(), Global.System.ComponentModel.EditorBrowsableAttribute(Global.System.ComponentModel.EditorBrowsableState.Advanced)> _
Public Class loadMapTypeCollection
    Inherits System.Collections.ArrayList
    Public Sub New()
        MyBase.New()
    End Sub
    Public Function Add(ByVal obj As loadMapType) As loadMapType
        MyBase.Add(obj)
        Return obj
    End Function
    Public Function Add() As loadMapType
        Return Add(New loadMapType)
    End Function
    Public Sub Insert(ByVal index As Integer, ByVal obj As loadMapType)
        MyBase.Insert(index, obj)
    End Sub
    Public Sub Remove(ByVal obj As loadMapType)
        MyBase.Remove(obj)
    End Sub
    Default Public Shadows Property Item(ByVal index As Integer) As loadMapType
        Get
            Return CType(MyBase.Item(index), loadMapType)
        End Get
        Set(ByVal value As loadMapType)
            MyBase.Item(index) = value
        End Set
    End Property
End Class

<Global.System.Serializable(), Global.System.ComponentModel.EditorBrowsableAttribute(Global.System.ComponentModel.EditorBrowsableState.Advanced)> _
Public Class fileFormatCollection
    Inherits System.Collections.ArrayList
    Public Sub New()
        MyBase.New()
    End Sub
    Public Function Add(ByVal obj As String) As String
        MyBase.Add(obj)
        Return obj
    End Function
    Public Sub Insert(ByVal index As Integer, ByVal obj As String)
        MyBase.Insert(index, obj)
    End Sub
    ''' <summary>
    ''' Only the first duplicate is removed, e.g. ["a","b","a"] becomes ["b","a"].
    ''' </summary>
    Public Sub Remove(ByVal obj As String)
        MyBase.Remove(obj)
    End Sub
    Default Public Shadows Property Item(ByVal index As Integer) As String
        Get
            Return CType(MyBase.Item(index), String)
        End Get
        Set(ByVal value As String)
            MyBase.Item(index) = value
        End Set
    End Property
End Class

<Global.System.Serializable(), Global.System.ComponentModel.EditorBrowsableAttribute(Global.System.ComponentModel.EditorBrowsableState.Advanced)> _
Public Class dirTypeCollection
    Inherits System.Collections.ArrayList
    Public Sub New()
        MyBase.New()
    End Sub
    Public Function Add(ByVal obj As dirType) As dirType
        MyBase.Add(obj)
        Return obj
    End Function
    Public Function Add() As dirType
        Return Add(New dirType)
    End Function
    Public Sub Insert(ByVal index As Integer, ByVal obj As dirType)
        MyBase.Insert(index, obj)
    End Sub
    Public Sub Remove(ByVal obj As dirType)
        MyBase.Remove(obj)
    End Sub
    Default Public Shadows Property Item(ByVal index As Integer) As dirType
        Get
            Return CType(MyBase.Item(index), dirType)
        End Get
        Set(ByVal value As dirType)
            MyBase.Item(index) = value
        End Set
    End Property
End Class

<Global.System.Serializable(), Global.System.ComponentModel.EditorBrowsableAttribute(Global.System.ComponentModel.EditorBrowsableState.Advanced)> _
Public Class customColorCollection
    Inherits System.Collections.ArrayList
    Public Sub New()
        MyBase.New()
    End Sub
    ''' <summary>
    ''' The Integer is boxed into the list, and the argument is returned, not its index.
    ''' </summary>
    Public Function Add(ByVal obj As Integer) As Integer
        MyBase.Add(obj)
        Return obj
    End Function
    ''' <summary>
    ''' Nothing converts to 0 for Integer, so this adds 0 and returns 0.
    ''' </summary>
    Public Function Add() As Integer
        Return Add(Nothing)
    End Function
    Public Sub Insert(ByVal index As Integer, ByVal obj As Integer)
        MyBase.Insert(index, obj)
    End Sub
    ''' <summary>
    ''' The boxed values are compared by value, so Remove(5) on [5, 7, 5] leaves [7, 5].
    ''' </summary>
    Public Sub Remove(ByVal obj As Integer)
        MyBase.Remove(obj)
    End Sub
    Default Public Shadows Property Item(ByVal index As Integer) As Integer
        Get
            ' CType uses Visual Basic conversion, so a non-Integer element added through the base
            ' type is converted when possible, e.g. the string "5" reads as 5, and throws
            ' otherwise.
            Return CType(MyBase.Item(index), Integer)
        End Get
        Set(ByVal value As Integer)
            MyBase.Item(index) = value
        End Set
    End Property
End Class
