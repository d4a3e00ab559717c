' Defines the classes that XmlSerializer maps to and from a conversion-units XML document. The
' root type has version and creator attributes and metadata, repeated conversionUnit and
' extensions child elements. Typed ArrayList wrappers hold the repeated items. The public fields
' with a p prefix carry the XML mapping. The matching properties are marked XmlIgnore and only
' wrap those fields, creating an empty child object the first time one is read. Because of that,
' reading a property makes its element appear in the next serialized output even if nothing was
' assigned.
Imports System.Xml.Serialization

Namespace XsdConversionUnits

    <Serializable(), ComponentModel.EditorBrowsableAttribute(ComponentModel.EditorBrowsableState.Advanced)>
    Public Class linkTypeCollection
        Inherits ArrayList

        ''' <summary>
        ''' Returns the added item so callers can fill it in place. Because the base class is
        ''' ArrayList, Nothing is accepted and stored like any other item.
        ''' </summary>
        Public Function Add(ByVal obj As linkType) As linkType
            MyBase.Add(obj)
            Return obj
        End Function

        ''' <summary>
        ''' Creates an empty linkType, adds it at the end and returns it for the caller to populate.
        ''' </summary>
        Public Function Add() As linkType
            Return Add(New linkType)
        End Function

        Public Sub Insert(ByVal index As Integer, ByVal obj As linkType)
            MyBase.Insert(index, obj)
        End Sub

        Public Sub Remove(ByVal obj As linkType)
            MyBase.Remove(obj)
        End Sub

        Default Public Overloads Property Item(ByVal index As Integer) As linkType
            Get
                ' The CType throws InvalidCastException if something other than a linkType was
                ' stored through a base ArrayList member, such as an Object overload of Add.
                Return CType(MyBase.Item(index), linkType)
            End Get
            Set(ByVal Value As linkType)
                MyBase.Item(index) = Value
            End Set
        End Property

    End Class  ' End of collection 'linkTypeCollection'

    <Serializable(), ComponentModel.EditorBrowsableAttribute(ComponentModel.EditorBrowsableState.Advanced)>
    Public Class conversionUnitTypeCollection
        Inherits ArrayList

        Public Function Add(ByVal obj As conversionUnitType) As conversionUnitType
            MyBase.Add(obj)
            Return obj
        End Function

        ''' <summary>
        ''' Appends a new empty conversionUnitType and returns it. Each call adds one more
        ''' conversionUnit element to the output.
        ''' </summary>
        Public Function Add() As conversionUnitType
            Return Add(New conversionUnitType)
        End Function

        Public Sub Insert(ByVal index As Integer, ByVal obj As conversionUnitType)
            MyBase.Insert(index, obj)
        End Sub

        Public Sub Remove(ByVal obj As conversionUnitType)
            MyBase.Remove(obj)
        End Sub

        Default Public Overloads Property Item(ByVal index As Integer) As conversionUnitType
            Get
                ' The cast fails if a non-conversionUnitType object was put in through the untyped
                ' ArrayList members.
                Return CType(MyBase.Item(index), conversionUnitType)
            End Get
            Set(ByVal Value As conversionUnitType)
                MyBase.Item(index) = Value
            End Set
        End Property

    End Class  ' End of collection 'conversionUnitTypeCollection'

    <Xml.Serialization.XmlType("conversionUnitsType", Namespace:="http://www.belrifen.it/xsd/conversionUnits/1/1"),
    Serializable(), ComponentModel.EditorBrowsableAttribute(ComponentModel.EditorBrowsableState.Advanced)>
    Public Class conversionUnitsType

        ''' <summary>
        ''' XmlIgnore keeps the serializer from writing this value twice; the pversion field is what
        ''' gets serialized.
        ''' </summary>
        <Xml.Serialization.XmlIgnore()>
        Public Property version As String
            Get
                Return pversion
            End Get
            Set(ByVal Value As String)
                pversion = Value
            End Set
        End Property

        <Xml.Serialization.XmlIgnore()>
        Public Property creator As String
            Get
                Return pcreator
            End Get
            Set(ByVal Value As String)
                pcreator = Value
            End Set
        End Property

        <Xml.Serialization.XmlIgnore()>
        Public Property metadata As metadataType
            Get
                ' Lazy creation means reading this property on a document that has no metadata
                ' adds an empty metadata element on the next serialization. To keep the element
                ' out, read pmetadata instead.
                If pmetadata Is Nothing Then pmetadata = New metadataType
                Return pmetadata
            End Get
            Set(Value As metadataType)
                pmetadata = Value
            End Set
        End Property

        <Xml.Serialization.XmlIgnore()>
        Public Property conversionUnitCollection As conversionUnitTypeCollection
            Get
                ' The collection is created on first read, so callers can Add to it directly. An
                ' empty collection writes no conversionUnit elements.
                If pconversionUnitCollection Is Nothing Then pconversionUnitCollection = New conversionUnitTypeCollection
                Return pconversionUnitCollection
            End Get
            Set(Value As conversionUnitTypeCollection)
                pconversionUnitCollection = Value
            End Set
        End Property

        <Xml.Serialization.XmlIgnore()>
        Public Property extensions As extensionsType
            Get
                If pextensions Is Nothing Then pextensions = New extensionsType
                Return pextensions
            End Get
            Set(Value As extensionsType)
                pextensions = Value
            End Set
        End Property

        ''' <summary>
        ''' The serializer writes the attribute only when the field is not Nothing.
        ''' </summary>
        <Xml.Serialization.XmlAttribute("version", DataType:="string")>
        <ComponentModel.EditorBrowsableAttribute(ComponentModel.EditorBrowsableState.Advanced)>
        Public pversion As String

        <Xml.Serialization.XmlAttribute("creator", DataType:="string")>
        <ComponentModel.EditorBrowsableAttribute(ComponentModel.EditorBrowsableState.Advanced)>
        Public pcreator As String

        <Xml.Serialization.XmlElement(Type:=GetType(metadataType),
          ElementName:="metadata",
          IsNullable:=False,
          Form:=Xml.Schema.XmlSchemaForm.Qualified,
          Namespace:="http://www.belrifen.it/xsd/conversionUnits/1/1")>
        <ComponentModel.EditorBrowsableAttribute(ComponentModel.EditorBrowsableState.Advanced)>
        Public pmetadata As metadataType

        ''' <summary>
        ''' Because the XmlElement sits directly on the collection, each item is written as a
        ''' sibling conversionUnit element with no wrapping element. On reading, those elements fill
        ''' this collection.
        ''' </summary>
        <Xml.Serialization.XmlElement(Type:=GetType(conversionUnitType),
          ElementName:="conversionUnit",
          IsNullable:=False,
          Form:=Xml.Schema.XmlSchemaForm.Qualified,
          Namespace:="http://www.belrifen.it/xsd/conversionUnits/1/1")>
        <ComponentModel.EditorBrowsableAttribute(ComponentModel.EditorBrowsableState.Advanced)>
        Public pconversionUnitCollection As conversionUnitTypeCollection

        <Xml.Serialization.XmlElement(Type:=GetType(extensionsType),
            ElementName:="extensions",
            IsNullable:=False,
            Form:=Xml.Schema.XmlSchemaForm.Qualified,
            Namespace:="http://www.belrifen.it/xsd/conversionUnits/1/1")>
        <ComponentModel.EditorBrowsableAttribute(ComponentModel.EditorBrowsableState.Advanced)>
        Public pextensions As extensionsType

        ''' <summary>
        ''' XmlSerializer needs a public parameterless constructor. The child fields start as
        ''' Nothing and are created only through the property getters or during deserialization.
        ''' </summary>
        Public Sub New()
        End Sub

    End Class  ' End of element 'conversionUnitsType'

End Namespace
