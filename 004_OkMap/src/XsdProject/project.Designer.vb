Imports System.Xml.Serialization

Namespace XsdProject
    '''<remarks/>
    <System.SerializableAttribute(),
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>
    Public Class layersCollection
        Inherits System.Collections.ArrayList

        '''<remarks/>
        Public Function Add(obj As String) As String
            MyBase.Add(obj)
            Return obj
        End Function

        '''<remarks/>
        Public Sub Insert(index As Integer, obj As String)
            MyBase.Insert(index, obj)
        End Sub

        '''<remarks/>
        Public Sub Remove(obj As String)
            MyBase.Remove(obj)
        End Sub

        '''<remarks/>
        Default Public Shadows Property Item(index As Integer) As String
            Get
                Return CType(MyBase.Item(index), String)
            End Get
            Set
                MyBase.Item(index) = value
            End Set
        End Property
    End Class

    '''<remarks/>
    <System.SerializableAttribute(),
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>
    Public Class localMapTypeCollection
        Inherits System.Collections.ArrayList

        '''<remarks/>
        Public Function Add(obj As localMapType) As localMapType
            MyBase.Add(obj)
            Return obj
        End Function

        '''<remarks/>
        Public Function Add() As localMapType
            Return Add(New localMapType())
        End Function

        '''<remarks/>
        Public Sub Insert(index As Integer, obj As localMapType)
            MyBase.Insert(index, obj)
        End Sub

        '''<remarks/>
        Public Sub Remove(obj As localMapType)
            MyBase.Remove(obj)
        End Sub

        '''<remarks/>
        Default Public Shadows Property Item(index As Integer) As localMapType
            Get
                Return CType(MyBase.Item(index), localMapType)
            End Get
            Set
                MyBase.Item(index) = value
            End Set
        End Property
    End Class

    '''<remarks/>
    <System.SerializableAttribute(),
     System.Xml.Serialization.XmlTypeAttribute(TypeName:="localMapType", [Namespace]:="http://www.belrifen.it/xsd/project/1/1"),
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>
    Public Class localMapType

        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute("mapfile", Form:=System.Xml.Schema.XmlSchemaForm.Qualified, DataType:="string", [Namespace]:="http://www.belrifen.it/xsd/project/1/1", IsNullable:=False),
         System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>
        Public pmapfile As String

        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute("opacity", Form:=System.Xml.Schema.XmlSchemaForm.Qualified, DataType:="decimal", [Namespace]:="http://www.belrifen.it/xsd/project/1/1", IsNullable:=False),
         System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>
        Public popacity As Decimal

        '''<remarks/>
        <System.Xml.Serialization.XmlIgnoreAttribute(),
         System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>
        Public popacitySpecified As Boolean

        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute("zIndex", Form:=System.Xml.Schema.XmlSchemaForm.Qualified, DataType:="int", [Namespace]:="http://www.belrifen.it/xsd/project/1/1", IsNullable:=False),
         System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>
        Public pzIndex As Integer

        '''<remarks/>
        <System.Xml.Serialization.XmlIgnoreAttribute(),
         System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>
        Public pzIndexSpecified As Boolean

        '''<remarks/>
        <System.Xml.Serialization.XmlIgnoreAttribute()>
        Public Property mapfile() As String
            Get
                Return pmapfile
            End Get
            Set
                pmapfile = Value
            End Set
        End Property

        '''<remarks/>
        <System.Xml.Serialization.XmlIgnoreAttribute()>
        Public Property opacity() As Decimal
            Get
                Return popacity
            End Get
            Set
                popacity = Value
                popacitySpecified = True
            End Set
        End Property

        '''<remarks/>
        <System.Xml.Serialization.XmlIgnoreAttribute()>
        Public Property zIndex() As Integer
            Get
                Return pzIndex
            End Get
            Set
                pzIndex = Value
                pzIndexSpecified = True
            End Set
        End Property
    End Class
End Namespace
