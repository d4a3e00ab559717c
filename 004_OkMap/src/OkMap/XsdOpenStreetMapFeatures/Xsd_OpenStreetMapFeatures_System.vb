' Defines the XML-serializable model of an OpenStreetMap features document, together with typed
' ArrayList wrappers for its repeated items. XmlSerializer reads and writes only the public
' p-prefixed fields, which carry the attribute and element mappings. The matching properties are
' marked XmlIgnore and give code access to the same fields. Element properties create an empty
' object on first read, so callers can fill nested data without null checks. Features are held in
' featureTypeCollection and are written as repeated feature elements.
Imports System.Xml.Serialization
Imports System.ComponentModel

Namespace OkMap.XsdOpenStreetMapFeatures

    ''' <summary>
    ''' Typed list of linkType built on ArrayList; the overloads sit beside the inherited
    ''' Object-based Add and Insert, which stay callable.
    ''' </summary>
    <System.Serializable(), _
    System.ComponentModel.EditorBrowsable(System.ComponentModel.EditorBrowsableState.Advanced)> _
    Public Class linkTypeCollection
        Inherits System.Collections.ArrayList

        ''' <summary>
        ''' Returns the same instance it appended, so a caller can add an item and fill it in one
        ''' expression.
        ''' </summary>
        Public Overloads Function Add(ByVal obj As linkType) As linkType
            MyBase.Add(obj)
            Return obj
        End Function

        ''' <summary>
        ''' Appends a new default linkType and returns it, so the caller fills in the item after it
        ''' is already in the list.
        ''' </summary>
        Public Overloads Function Add() As linkType
            Return Add(New linkType)
        End Function

        Public Overloads Sub Insert(ByVal index As Integer, ByVal obj As linkType)

            MyBase.Insert(index, obj)

        End Sub

        ''' <summary>
        ''' Removes the first element equal to obj; when none matches, the list is left unchanged.
        ''' </summary>
        Public Overloads Sub Remove(ByVal obj As linkType)

            MyBase.Remove(obj)

        End Sub

        ''' <summary>
        ''' The getter casts with CType, so an element of another type added through the inherited
        ''' Object members makes it throw InvalidCastException, and an index out of range throws
        ''' ArgumentOutOfRangeException from ArrayList.
        ''' </summary>
        Default Public Overloads Property Item(ByVal index As Integer) As linkType
            Get
                Return CType(MyBase.Item(index), linkType)
            End Get
            Set(ByVal Value As linkType)
                MyBase.Item(index) = Value
            End Set
        End Property

    End Class

    ''' <summary>
    ''' Same typed-list pattern as linkTypeCollection, holding the featureType items that
    ''' openStreetMapFeaturesType serializes as feature elements.
    ''' </summary>
    <System.Serializable(), _
    System.ComponentModel.EditorBrowsable(System.ComponentModel.EditorBrowsableState.Advanced)> _
    Public Class featureTypeCollection
        Inherits System.Collections.ArrayList

        Public Overloads Function Add(ByVal obj As featureType) As featureType
            MyBase.Add(obj)
            Return obj
        End Function

        Public Overloads Function Add() As featureType
            Return Add(New featureType)
        End Function

        Public Overloads Sub Insert(ByVal index As Integer, ByVal obj As featureType)

            MyBase.Insert(index, obj)

        End Sub

        Public Overloads Sub Remove(ByVal obj As featureType)

            MyBase.Remove(obj)

        End Sub

        Default Public Overloads Property Item(ByVal index As Integer) As featureType
            Get
                Return CType(MyBase.Item(index), featureType)
            End Get
            Set(ByVal Value As featureType)
                MyBase.Item(index) = Value
            End Set
        End Property

    End Class

    ''' <summary>
    ''' Root type of the features document; XmlType fixes its schema type name and namespace
    ''' independently of the .NET class name.
    ''' </summary>
    <System.Serializable(), _
    System.Xml.Serialization.XmlType(TypeName:="openStreetMapFeaturesType", _
    Namespace:="http://www.okmap.it/xsd/openStreetMapFeatures/1/1"), _
    System.ComponentModel.EditorBrowsable(System.ComponentModel.EditorBrowsableState.Advanced)> _
    Public Class openStreetMapFeaturesType

        ''' <summary>
        ''' Public field so that XmlSerializer maps it to the version attribute; when it is Nothing,
        ''' the attribute is left out on write.
        ''' </summary>
        <System.Xml.Serialization.XmlAttribute(AttributeName:="version", DataType:="string"), _
       System.ComponentModel.EditorBrowsable(System.ComponentModel.EditorBrowsableState.Advanced)> _
       Public pversion As String

        ''' <summary>
        ''' XmlIgnore keeps the serializer from treating the property as a second member mapped to
        ''' the same data.
        ''' </summary>
        <System.Xml.Serialization.XmlIgnore()> _
        Public Property version() As String
            Get
                Return pversion
            End Get
            Set(ByVal Value As String)
                pversion = Value
            End Set
        End Property

        <System.Xml.Serialization.XmlAttribute(AttributeName:="creator", DataType:="string"), _
       System.ComponentModel.EditorBrowsable(System.ComponentModel.EditorBrowsableState.Advanced)> _
       Public pcreator As String

        <System.Xml.Serialization.XmlIgnore()> _
        Public Property creator() As String
            Get
                Return pcreator
            End Get
            Set(ByVal Value As String)
                pcreator = Value
            End Set
        End Property

        ''' <summary>
        ''' With IsNullable False, a Nothing field produces no metadata element at all rather than a
        ''' nil element.
        ''' </summary>
        <XmlElement(Type:=GetType(metadataType), _
                    ElementName:="metadata", _
                    IsNullable:=False, _
                    Form:=System.Xml.Schema.XmlSchemaForm.Qualified, _
                    Namespace:="http://www.okmap.it/xsd/openStreetMapFeatures/1/1"), _
        EditorBrowsable(System.ComponentModel.EditorBrowsableState.Advanced)> _
        Public pmetadata As metadataType

        <System.Xml.Serialization.XmlIgnore()> _
        Public Property metadata() As metadataType
            Get
                ' Reading the property creates an empty metadataType, so after any read the field
                ' is no longer Nothing and serialization writes a metadata element even if nothing
                ' was set.
                If pmetadata Is Nothing Then
                    pmetadata = New metadataType
                End If
                Return pmetadata
            End Get
            Set(ByVal Value As metadataType)
                pmetadata = Value
            End Set
        End Property

        ''' <summary>
        ''' XmlElement on a collection field writes each item as its own feature element directly
        ''' inside the root, with no wrapper element; Type gives the serializer the item type of the
        ''' untyped ArrayList.
        ''' </summary>
        <XmlElement(Type:=GetType(featureType), _
        ElementName:="feature", _
        IsNullable:=False, _
        Form:=System.Xml.Schema.XmlSchemaForm.Qualified, _
        Namespace:="http://www.okmap.it/xsd/openStreetMapFeatures/1/1"), _
        System.ComponentModel.EditorBrowsable(System.ComponentModel.EditorBrowsableState.Advanced)> _
        Public pfeatureCollection As featureTypeCollection

        <System.Xml.Serialization.XmlIgnore()> _
        Public Property featureCollection() As featureTypeCollection
            Get
                ' Created lazily so that callers can Add to the list straight away without
                ' checking for Nothing.
                If pfeatureCollection Is Nothing Then
                    pfeatureCollection = New featureTypeCollection
                End If
                Return pfeatureCollection
            End Get
            Set(ByVal Value As featureTypeCollection)
                pfeatureCollection = Value
            End Set
        End Property

        <XmlElement(Type:=GetType(extensionsType), _
        ElementName:="extensions", _
        IsNullable:=False, _
        Form:=System.Xml.Schema.XmlSchemaForm.Qualified, _
        Namespace:="http://www.okmap.it/xsd/openStreetMapFeatures/1/1"), _
        EditorBrowsable(System.ComponentModel.EditorBrowsableState.Advanced)> _
        Public pextensions As extensionsType

        <System.Xml.Serialization.XmlIgnore()> _
        Public Property extensions() As extensionsType
            Get
                ' Same lazy creation as metadata, so reading this property also makes an
                ' extensions element appear on the next write.
                If pextensions Is Nothing Then
                    pextensions = New extensionsType
                End If
                Return pextensions
            End Get
            Set(ByVal Value As extensionsType)
                pextensions = Value
            End Set
        End Property

    End Class
End Namespace
