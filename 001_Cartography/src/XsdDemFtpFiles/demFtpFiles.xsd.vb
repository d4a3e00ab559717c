' Typed list wrappers over System.Collections.ArrayList for linkType and demFtpFileType objects.
' Each class adds overloads that take or return its element type, so callers avoid casts. The
' untyped ArrayList members stay reachable, so other object types can still be stored.
Imports System.ComponentModel
Imports System.Xml.Serialization

Namespace XsdDemFtpFiles
    <System.SerializableAttribute(), _
    System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
    Public Class linkTypeCollection
        Inherits System.Collections.ArrayList

        ''' <summary>
        ''' Returns the object it appended, so a caller can add it and keep using it in one
        ''' expression.
        ''' </summary>
        Public Overloads Function Add(ByVal obj As linkType) As linkType
            MyBase.Add(obj)
            Return obj
        End Function
        ''' <summary>
        ''' Creates an empty linkType, appends it and returns it for the caller to fill in.
        ''' </summary>
        Public Overloads Function Add() As linkType
            Return Add(New linkType)
        End Function
        Public Overloads Sub Insert(ByVal index As Integer, ByVal obj As linkType)
            MyBase.Insert(index, obj)
        End Sub


        Public Overloads Sub Remove(ByVal obj As linkType)
            MyBase.Remove(obj)
        End Sub

        Public Default Overloads Property Item(ByVal index As Integer) As linkType
            Get
                ' CType throws InvalidCastException if the slot holds another type added through
                ' the inherited untyped members; an index out of range throws
                ' ArgumentOutOfRangeException.
                Return CType(MyBase.Item(index), linkType)
            End Get
            Set(ByVal Value As linkType)
                MyBase.Item(index) = Value
            End Set
        End Property

    End Class

    <System.SerializableAttribute(), _
    System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
    Public Class demFtpFileTypeCollection
        Inherits System.Collections.ArrayList

        Public Overloads Function Add(ByVal obj As demFtpFileType) As demFtpFileType
            MyBase.Add(obj)
            Return obj
        End Function
        ''' <summary>
        ''' Appends a new empty demFtpFileType and returns it.
        ''' </summary>
        Public Overloads Function Add() As demFtpFileType
            Return Add(New demFtpFileType)
        End Function
        Public Overloads Sub Insert(ByVal index As Integer, ByVal obj As demFtpFileType)
            MyBase.Insert(index, obj)
        End Sub


        Public Overloads Sub Remove(ByVal obj As demFtpFileType)
            MyBase.Remove(obj)
        End Sub

        Public Default Overloads Property Item(ByVal index As Integer) As demFtpFileType
            Get
                ' The same cast and index rules as linkTypeCollection.Item apply.
                Return CType(MyBase.Item(index), demFtpFileType)
            End Get
            Set(ByVal Value As demFtpFileType)
                MyBase.Item(index) = Value
            End Set
        End Property

    End Class

End Namespace
