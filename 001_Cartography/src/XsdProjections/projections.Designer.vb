Namespace XsdProjections
    '''<remarks/>
    <Global.System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
    <Global.System.SerializableAttribute()> _
    Public Class linkTypeCollection
        Inherits System.Collections.ArrayList

        '''<remarks/>
        Public Overloads Function Add(ByVal obj As linkType) As linkType
            MyBase.Add(obj)
            Return obj
        End Function

        '''<remarks/>
        Public Overloads Function Add() As linkType
            Return Add(New linkType())
        End Function

        '''<remarks/>
        Public Overloads Sub Insert(ByVal index As Integer, ByVal obj As linkType)
            MyBase.Insert(index, obj)
        End Sub

        '''<remarks/>
        Public Overloads Sub Remove(ByVal obj As linkType)
            MyBase.Remove(obj)
        End Sub

        '''<remarks/>
        Default Public Overloads Property Item(ByVal index As Integer) As linkType
            Get
                Return CType(MyBase.Item(index), linkType)
            End Get
            Set(ByVal value As linkType)
                MyBase.Item(index) = value
            End Set
        End Property
    End Class

    '''<remarks/>
    <Global.System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
    <Global.System.SerializableAttribute()> _
    Public Class projectionTypeCollection
        Inherits System.Collections.ArrayList

        '''<remarks/>
        Public Overloads Function Add(ByVal obj As projectionType) As projectionType
            MyBase.Add(obj)
            Return obj
        End Function

        '''<remarks/>
        Public Overloads Function Add() As projectionType
            Return Add(New projectionType())
        End Function

        '''<remarks/>
        Public Overloads Sub Insert(ByVal index As Integer, ByVal obj As projectionType)
            MyBase.Insert(index, obj)
        End Sub

        '''<remarks/>
        Public Overloads Sub Remove(ByVal obj As projectionType)
            MyBase.Remove(obj)
        End Sub

        '''<remarks/>
        Default Public Overloads Property Item(ByVal index As Integer) As projectionType
            Get
                Return CType(MyBase.Item(index), projectionType)
            End Get
            Set(ByVal value As projectionType)
                MyBase.Item(index) = value
            End Set
        End Property
    End Class

    '''<remarks/>
    <Global.System.SerializableAttribute()> _
    <Global.System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
    <Global.System.Xml.Serialization.XmlTypeAttribute(TypeName:="projectionsType", [Namespace]:="http://www.belrifen.it/xsd/projections/1/1")> _
    Public Class projectionsType

        '''<remarks/>
        <Global.System.Xml.Serialization.XmlAttributeAttribute(AttributeName:="version", DataType:="string")> _
        <Global.System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
        Public pversion As String

        '''<remarks/>
        <Global.System.Xml.Serialization.XmlAttributeAttribute(AttributeName:="creator", DataType:="string")> _
        <Global.System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
        Public pcreator As String

        '''<remarks/>
        <Global.System.Xml.Serialization.XmlElementAttribute(GetType(metadataType), ElementName:="metadata", IsNullable:=false, Form:=Global.System.Xml.Schema.XmlSchemaForm.Qualified, [Namespace]:="http://www.belrifen.it/xsd/projections/1/1")> _
        <Global.System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
        Public pmetadata As metadataType

        '''<remarks/>
        <Global.System.Xml.Serialization.XmlElementAttribute(GetType(projectionType), ElementName:="projection", IsNullable:=false, Form:=Global.System.Xml.Schema.XmlSchemaForm.Qualified, [Namespace]:="http://www.belrifen.it/xsd/projections/1/1")> _
        <Global.System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
        Public pprojectionCollection As projectionTypeCollection

        '''<remarks/>
        <Global.System.Xml.Serialization.XmlElementAttribute(GetType(extensionsType), ElementName:="extensions", IsNullable:=false, Form:=Global.System.Xml.Schema.XmlSchemaForm.Qualified, [Namespace]:="http://www.belrifen.it/xsd/projections/1/1")> _
        <Global.System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
        Public pextensions As extensionsType

        ''' <remarks/>
        <Global.System.Xml.Serialization.XmlIgnore()> _
        Public Property version() As String
            Get
                Return Me.pversion
            End Get
            Set(ByVal value As String)
                Me.pversion = value
            End Set
        End Property

        ''' <remarks/>
        <Global.System.Xml.Serialization.XmlIgnore()> _
        Public Property creator() As String
            Get
                Return Me.pcreator
            End Get
            Set(ByVal value As String)
                Me.pcreator = value
            End Set
        End Property

        ''' <remarks/>
        <Global.System.Xml.Serialization.XmlIgnore()> _
        Public Property metadata() As metadataType
            Get
                If (Me.pmetadata Is Nothing) Then
                    Me.pmetadata = New metadataType()
                End If
                Return Me.pmetadata
            End Get
            Set(ByVal value As metadataType)
                Me.pmetadata = value
            End Set
        End Property

        ''' <remarks/>
        <Global.System.Xml.Serialization.XmlIgnore()> _
        Public Property projectionCollection() As projectionTypeCollection
            Get
                If (Me.pprojectionCollection Is Nothing) Then
                    Me.pprojectionCollection = New projectionTypeCollection()
                End If
                Return Me.pprojectionCollection
            End Get
            Set(ByVal value As projectionTypeCollection)
                Me.pprojectionCollection = value
            End Set
        End Property

        ''' <remarks/>
        <Global.System.Xml.Serialization.XmlIgnore()> _
        Public Property extensions() As extensionsType
            Get
                If (Me.pextensions Is Nothing) Then
                    Me.pextensions = New extensionsType()
                End If
                Return Me.pextensions
            End Get
            Set(ByVal value As extensionsType)
                Me.pextensions = value
            End Set
        End Property
    End Class

End Namespace
