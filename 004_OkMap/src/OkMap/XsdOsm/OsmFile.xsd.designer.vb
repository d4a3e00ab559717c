Option Strict Off
Option Explicit On

Namespace OkMap.XsdOsm
<System.Serializable(), _
 System.ComponentModel.EditorBrowsable(System.ComponentModel.EditorBrowsableState.Advanced)> _
Public Class ndCollection
    Inherits System.Collections.ArrayList

    Public Overloads Function Add(ByVal obj As nd) As nd
        MyBase.Add(obj)
        Return obj
    End Function

    Public Overloads Function Add() As nd
        Return Add(New nd)
    End Function

    Public Overloads Sub Insert(ByVal index As Integer, ByVal obj As nd)
        MyBase.Insert(index, obj)
    End Sub

    Public Overloads Sub Remove(ByVal obj As nd)
        MyBase.Remove(obj)
    End Sub

    Default Public Overloads Property Item(ByVal index As Integer) As nd
        Get
            Return CType(MyBase.Item(index), nd)
        End Get
        Set(ByVal value As nd)
            MyBase.Item(index) = value
        End Set
    End Property
End Class

<System.Serializable(), _
 System.ComponentModel.EditorBrowsable(System.ComponentModel.EditorBrowsableState.Advanced)> _
Public Class tagCollection
    Inherits System.Collections.ArrayList

    Public Overloads Function Add(ByVal obj As tag) As tag
        MyBase.Add(obj)
        Return obj
    End Function

    Public Overloads Function Add() As tag
        Return Add(New tag)
    End Function

    Public Overloads Sub Insert(ByVal index As Integer, ByVal obj As tag)
        MyBase.Insert(index, obj)
    End Sub

    Public Overloads Sub Remove(ByVal obj As tag)
        MyBase.Remove(obj)
    End Sub

    Default Public Overloads Property Item(ByVal index As Integer) As tag
        Get
            Return CType(MyBase.Item(index), tag)
        End Get
        Set(ByVal value As tag)
            MyBase.Item(index) = value
        End Set
    End Property
End Class

<System.Serializable(), _
 System.ComponentModel.EditorBrowsable(System.ComponentModel.EditorBrowsableState.Advanced)> _
Public Class boundsTypeCollection
    Inherits System.Collections.ArrayList

    Public Overloads Function Add(ByVal obj As boundsType) As boundsType
        MyBase.Add(obj)
        Return obj
    End Function

    Public Overloads Function Add() As boundsType
        Return Add(New boundsType)
    End Function

    Public Overloads Sub Insert(ByVal index As Integer, ByVal obj As boundsType)
        MyBase.Insert(index, obj)
    End Sub

    Public Overloads Sub Remove(ByVal obj As boundsType)
        MyBase.Remove(obj)
    End Sub

    Default Public Overloads Property Item(ByVal index As Integer) As boundsType
        Get
            Return CType(MyBase.Item(index), boundsType)
        End Get
        Set(ByVal value As boundsType)
            MyBase.Item(index) = value
        End Set
    End Property
End Class

<System.Serializable(), _
 System.ComponentModel.EditorBrowsable(System.ComponentModel.EditorBrowsableState.Advanced)> _
Public Class wayCollection
    Inherits System.Collections.ArrayList

    Public Overloads Function Add(ByVal obj As way) As way
        MyBase.Add(obj)
        Return obj
    End Function

    Public Overloads Function Add() As way
        Return Add(New way)
    End Function

    Public Overloads Sub Insert(ByVal index As Integer, ByVal obj As way)
        MyBase.Insert(index, obj)
    End Sub

    Public Overloads Sub Remove(ByVal obj As way)
        MyBase.Remove(obj)
    End Sub

    Default Public Overloads Property Item(ByVal index As Integer) As way
        Get
            Return CType(MyBase.Item(index), way)
        End Get
        Set(ByVal value As way)
            MyBase.Item(index) = value
        End Set
    End Property
End Class

<System.Serializable(), _
 System.ComponentModel.EditorBrowsable(System.ComponentModel.EditorBrowsableState.Advanced)> _
Public Class relationCollection
    Inherits System.Collections.ArrayList

    Public Overloads Function Add(ByVal obj As relation) As relation
        MyBase.Add(obj)
        Return obj
    End Function

    Public Overloads Function Add() As relation
        Return Add(New relation)
    End Function

    Public Overloads Sub Insert(ByVal index As Integer, ByVal obj As relation)
        MyBase.Insert(index, obj)
    End Sub

    Public Overloads Sub Remove(ByVal obj As relation)
        MyBase.Remove(obj)
    End Sub

    Default Public Overloads Property Item(ByVal index As Integer) As relation
        Get
            Return CType(MyBase.Item(index), relation)
        End Get
        Set(ByVal value As relation)
            MyBase.Item(index) = value
        End Set
    End Property
End Class

<System.Serializable(), _
 System.ComponentModel.EditorBrowsable(System.ComponentModel.EditorBrowsableState.Advanced)> _
Public Class memberCollection
    Inherits System.Collections.ArrayList

    Public Overloads Function Add(ByVal obj As member) As member
        MyBase.Add(obj)
        Return obj
    End Function

    Public Overloads Function Add() As member
        Return Add(New member)
    End Function

    Public Overloads Sub Insert(ByVal index As Integer, ByVal obj As member)
        MyBase.Insert(index, obj)
    End Sub

    Public Overloads Sub Remove(ByVal obj As member)
        MyBase.Remove(obj)
    End Sub

    Default Public Overloads Property Item(ByVal index As Integer) As member
        Get
            Return CType(MyBase.Item(index), member)
        End Get
        Set(ByVal value As member)
            MyBase.Item(index) = value
        End Set
    End Property
End Class

<System.Serializable(), _
 System.ComponentModel.EditorBrowsable(System.ComponentModel.EditorBrowsableState.Advanced)> _
Public Class nodeCollection
    Inherits System.Collections.ArrayList

    Public Overloads Function Add(ByVal obj As node) As node
        MyBase.Add(obj)
        Return obj
    End Function

    Public Overloads Function Add() As node
        Return Add(New node)
    End Function

    Public Overloads Sub Insert(ByVal index As Integer, ByVal obj As node)
        MyBase.Insert(index, obj)
    End Sub

    Public Overloads Sub Remove(ByVal obj As node)
        MyBase.Remove(obj)
    End Sub

    Default Public Overloads Property Item(ByVal index As Integer) As node
        Get
            Return CType(MyBase.Item(index), node)
        End Get
        Set(ByVal value As node)
            MyBase.Item(index) = value
        End Set
    End Property
End Class

<System.Serializable(), _
 System.Xml.Serialization.XmlType(TypeName:="boundsType"), _
 System.ComponentModel.EditorBrowsable(System.ComponentModel.EditorBrowsableState.Advanced)> _
Public Class boundsType

    <System.Xml.Serialization.XmlAttribute(AttributeName:="minlat", DataType:="decimal"), _
     System.ComponentModel.EditorBrowsable(System.ComponentModel.EditorBrowsableState.Advanced)> _
    Public pminlat As Decimal

    <System.Xml.Serialization.XmlIgnore(), _
     System.ComponentModel.EditorBrowsable(System.ComponentModel.EditorBrowsableState.Advanced)> _
    Public pminlatSpecified As Boolean

    <System.Xml.Serialization.XmlAttribute(AttributeName:="minlon", DataType:="decimal"), _
     System.ComponentModel.EditorBrowsable(System.ComponentModel.EditorBrowsableState.Advanced)> _
    Public pminlon As Decimal

    <System.Xml.Serialization.XmlIgnore(), _
     System.ComponentModel.EditorBrowsable(System.ComponentModel.EditorBrowsableState.Advanced)> _
    Public pminlonSpecified As Boolean

    <System.Xml.Serialization.XmlAttribute(AttributeName:="maxlat", DataType:="decimal"), _
     System.ComponentModel.EditorBrowsable(System.ComponentModel.EditorBrowsableState.Advanced)> _
    Public pmaxlat As Decimal

    <System.Xml.Serialization.XmlIgnore(), _
     System.ComponentModel.EditorBrowsable(System.ComponentModel.EditorBrowsableState.Advanced)> _
    Public pmaxlatSpecified As Boolean

    <System.Xml.Serialization.XmlAttribute(AttributeName:="maxlon", DataType:="decimal"), _
     System.ComponentModel.EditorBrowsable(System.ComponentModel.EditorBrowsableState.Advanced)> _
    Public pmaxlon As Decimal

    <System.Xml.Serialization.XmlIgnore(), _
     System.ComponentModel.EditorBrowsable(System.ComponentModel.EditorBrowsableState.Advanced)> _
    Public pmaxlonSpecified As Boolean

    <System.Xml.Serialization.XmlIgnore()> _
    Public Property minlat() As Decimal
        Get
            Return Me.pminlat
        End Get
        Set(ByVal value As Decimal)
            Me.pminlat = value
            Me.pminlatSpecified = True
        End Set
    End Property

    <System.Xml.Serialization.XmlIgnore()> _
    Public Property minlon() As Decimal
        Get
            Return Me.pminlon
        End Get
        Set(ByVal value As Decimal)
            Me.pminlon = value
            Me.pminlonSpecified = True
        End Set
    End Property

    <System.Xml.Serialization.XmlIgnore()> _
    Public Property maxlat() As Decimal
        Get
            Return Me.pmaxlat
        End Get
        Set(ByVal value As Decimal)
            Me.pmaxlat = value
            Me.pmaxlatSpecified = True
        End Set
    End Property

    <System.Xml.Serialization.XmlIgnore()> _
    Public Property maxlon() As Decimal
        Get
            Return Me.pmaxlon
        End Get
        Set(ByVal value As Decimal)
            Me.pmaxlon = value
            Me.pmaxlonSpecified = True
        End Set
    End Property
End Class

End Namespace
