' Defines the serializable document model for a list of map features: a root holding version and
' creator attributes, metadata, repeated features and open extension content. XmlSerializer works
' on the public p-prefixed fields, and the same-named properties are XmlIgnore wrappers that
' create child objects on first read. The typed collections wrap ArrayList so that repeated
' elements can be added, read and removed as their own types.
Imports System.ComponentModel
Imports System.Xml.Schema
Imports System.Xml.Serialization

Namespace XsdOpenStreetMapFeatures

''' <summary>
''' A typed wrapper over ArrayList for repeated link elements. The overloads below only add typed
''' signatures, so the untyped ArrayList members can still be reached through a base reference.
''' </summary>
<Serializable(), EditorBrowsable(EditorBrowsableState.Advanced)> _
Public Class linkTypeCollection
    Inherits ArrayList

    ''' <summary>
    ''' ArrayList.Add returns the new index. This overload returns the added object instead, so a
    ''' call can be chained to set its fields.
    ''' </summary>
    Public Overloads Function Add(ByVal obj As linkType) As linkType
        MyBase.Add(obj)
        Return obj
    End Function

    ''' <summary>
    ''' Creates a blank linkType, appends it at the end and returns it for the caller to fill in.
    ''' </summary>
    Public Overloads Function Add() As linkType
        Return Me.Add(New linkType)
    End Function

    ''' <summary>
    ''' Index must lie between 0 and Count inclusive; ArrayList.Insert throws
    ''' ArgumentOutOfRangeException otherwise, and later items shift up by one.
    ''' </summary>
    Public Overloads Sub Insert(ByVal index As Integer, ByVal obj As linkType)
        MyBase.Insert(index, obj)
    End Sub

    ''' <summary>
    ''' ArrayList.Remove drops only the first item equal to obj and does nothing when obj is absent.
    ''' linkType does not override Equals here, so matching is by reference.
    ''' </summary>
    Public Overloads Sub Remove(ByVal obj As linkType)
        MyBase.Remove(obj)
    End Sub

    ''' <summary>
    ''' Shadows the untyped indexer. The DirectCast throws InvalidCastException if a non-linkType
    ''' item was stored through the base ArrayList members.
    ''' </summary>
    Default Public Shadows Property Item(ByVal index As Integer) As linkType
        Get
            Return DirectCast(MyBase.Item(index), linkType)
        End Get
        Set(ByVal value As linkType)
            MyBase.Item(index) = value
        End Set
    End Property
End Class

''' <summary>
''' Same typed ArrayList pattern as linkTypeCollection, applied to featureType. Add(), Insert,
''' Remove and the indexer behave the same way.
''' </summary>
<Serializable(), EditorBrowsable(EditorBrowsableState.Advanced)> _
Public Class featureTypeCollection
    Inherits ArrayList

    Public Overloads Function Add(ByVal obj As featureType) As featureType
        MyBase.Add(obj)
        Return obj
    End Function

    Public Overloads Function Add() As featureType
        Return Me.Add(New featureType)
    End Function

    Public Overloads Sub Insert(ByVal index As Integer, ByVal obj As featureType)
        MyBase.Insert(index, obj)
    End Sub

    Public Overloads Sub Remove(ByVal obj As featureType)
        MyBase.Remove(obj)
    End Sub

    Default Public Shadows Property Item(ByVal index As Integer) As featureType
        Get
            Return DirectCast(MyBase.Item(index), featureType)
        End Get
        Set(ByVal value As featureType)
            MyBase.Item(index) = value
        End Set
    End Property
End Class

''' <summary>
''' Root content of a features document. Because version and creator are strings without Specified
''' flags, each attribute is written only when it is not Nothing.
''' </summary>
<Serializable(), _
 XmlType(TypeName:="openStreetMapFeaturesType", [Namespace]:="http://www.belrifen.it/xsd/openStreetMapFeatures/1/1"), _
 EditorBrowsable(EditorBrowsableState.Advanced)> _
Public Class openStreetMapFeaturesType

    <XmlAttribute(AttributeName:="version", DataType:="string"), EditorBrowsable(EditorBrowsableState.Advanced)> _
    Public pversion As String

    <XmlAttribute(AttributeName:="creator", DataType:="string"), EditorBrowsable(EditorBrowsableState.Advanced)> _
    Public pcreator As String

    <XmlElement([Type]:=GetType(metadataType), ElementName:="metadata", IsNullable:=False, Form:=XmlSchemaForm.Qualified, [Namespace]:="http://www.belrifen.it/xsd/openStreetMapFeatures/1/1"), _
     EditorBrowsable(EditorBrowsableState.Advanced)> _
    Public pmetadata As metadataType

    ''' <summary>
    ''' Each featureType is written as its own feature element directly under the root, with no
    ''' wrapper. An empty or Nothing collection writes no feature elements.
    ''' </summary>
    <XmlElement([Type]:=GetType(featureType), ElementName:="feature", IsNullable:=False, Form:=XmlSchemaForm.Qualified, [Namespace]:="http://www.belrifen.it/xsd/openStreetMapFeatures/1/1"), _
     EditorBrowsable(EditorBrowsableState.Advanced)> _
    Public pfeatureCollection As featureTypeCollection

    <XmlElement([Type]:=GetType(extensionsType2), ElementName:="extensions", IsNullable:=False, Form:=XmlSchemaForm.Qualified, [Namespace]:="http://www.belrifen.it/xsd/openStreetMapFeatures/1/1"), _
     EditorBrowsable(EditorBrowsableState.Advanced)> _
    Public pextensions As extensionsType2

    <XmlIgnore()> _
    Public Property version() As String
        Get
            Return Me.pversion
        End Get
        Set(ByVal value As String)
            Me.pversion = value
        End Set
    End Property

    <XmlIgnore()> _
    Public Property creator() As String
        Get
            Return Me.pcreator
        End Get
        Set(ByVal value As String)
            Me.pcreator = value
        End Set
    End Property

    <XmlIgnore()> _
    Public Property metadata() As metadataType
        Get
            ' Reading metadata creates an empty metadataType that will be serialized from then on.
            ' That new object's constructor also fills ptime.
            If (Me.pmetadata Is nothing) Then
                Me.pmetadata = new metadataType
            End If
            Return Me.pmetadata
        End Get
        Set(ByVal value As metadataType)
            Me.pmetadata = value
        End Set
    End Property

    <XmlIgnore()> _
    Public Property featureCollection() As featureTypeCollection
        Get
            If (Me.pfeatureCollection Is nothing) Then
                Me.pfeatureCollection = new featureTypeCollection
            End If
            Return Me.pfeatureCollection
        End Get
        Set(ByVal value As featureTypeCollection)
            Me.pfeatureCollection = value
        End Set
    End Property

    <XmlIgnore()> _
    Public Property extensions() As extensionsType2
        Get
            If (Me.pextensions Is nothing) Then
                Me.pextensions = new extensionsType2
            End If
            Return Me.pextensions
        End Get
        Set(ByVal value As extensionsType2)
            Me.pextensions = value
        End Set
    End Property
End Class

<Serializable(), _
 XmlType(TypeName:="metadataType", [Namespace]:="http://www.belrifen.it/xsd/openStreetMapFeatures/1/1"), _
 EditorBrowsable(EditorBrowsableState.Advanced)> _
Public Class metadataType

    <XmlElement(ElementName:="name", IsNullable:=False, Form:=XmlSchemaForm.Qualified, DataType:="string", [Namespace]:="http://www.belrifen.it/xsd/openStreetMapFeatures/1/1"), _
     EditorBrowsable(EditorBrowsableState.Advanced)> _
    Public pname As String

    <XmlElement(ElementName:="desc", IsNullable:=False, Form:=XmlSchemaForm.Qualified, DataType:="string", [Namespace]:="http://www.belrifen.it/xsd/openStreetMapFeatures/1/1"), _
     EditorBrowsable(EditorBrowsableState.Advanced)> _
    Public pdesc As String

    <XmlElement([Type]:=GetType(personType), ElementName:="author", IsNullable:=False, Form:=XmlSchemaForm.Qualified, [Namespace]:="http://www.belrifen.it/xsd/openStreetMapFeatures/1/1"), _
     EditorBrowsable(EditorBrowsableState.Advanced)> _
    Public pauthor As personType

    <XmlElement([Type]:=GetType(copyrightType), ElementName:="copyright", IsNullable:=False, Form:=XmlSchemaForm.Qualified, [Namespace]:="http://www.belrifen.it/xsd/openStreetMapFeatures/1/1"), _
     EditorBrowsable(EditorBrowsableState.Advanced)> _
    Public pcopyright As copyrightType

    <XmlElement([Type]:=GetType(linkType), ElementName:="link", IsNullable:=False, Form:=XmlSchemaForm.Qualified, [Namespace]:="http://www.belrifen.it/xsd/openStreetMapFeatures/1/1"), _
     EditorBrowsable(EditorBrowsableState.Advanced)> _
    Public plinkCollection As linkTypeCollection

    ''' <summary>
    ''' Serialized as xs:dateTime and written only while ptimeSpecified is True.
    ''' </summary>
    <XmlElement(ElementName:="time", IsNullable:=False, Form:=XmlSchemaForm.Qualified, DataType:="dateTime", [Namespace]:="http://www.belrifen.it/xsd/openStreetMapFeatures/1/1"), _
     EditorBrowsable(EditorBrowsableState.Advanced)> _
    Public ptime As Date

    <XmlIgnore(), EditorBrowsable(EditorBrowsableState.Advanced)> _
    Public ptimeSpecified As Boolean

    <XmlElement(ElementName:="keywords", IsNullable:=False, Form:=XmlSchemaForm.Qualified, DataType:="string", [Namespace]:="http://www.belrifen.it/xsd/openStreetMapFeatures/1/1"), _
     EditorBrowsable(EditorBrowsableState.Advanced)> _
    Public pkeywords As String

    <XmlElement([Type]:=GetType(extensionsType2), ElementName:="extensions", IsNullable:=False, Form:=XmlSchemaForm.Qualified, [Namespace]:="http://www.belrifen.it/xsd/openStreetMapFeatures/1/1"), _
     EditorBrowsable(EditorBrowsableState.Advanced)> _
    Public pextensions As extensionsType2

    ''' <summary>
    ''' Starts ptime at the local moment of construction, but ptimeSpecified stays False. That value
    ''' is therefore not written unless time or timeUtc is assigned, or a time element is read in.
    ''' </summary>
    Public Sub New()
        Me.ptime = Date.Now
    End Sub

    <XmlIgnore()> _
    Public Property name() As String
        Get
            Return Me.pname
        End Get
        Set(ByVal value As String)
            Me.pname = value
        End Set
    End Property

    <XmlIgnore()> _
    Public Property desc() As String
        Get
            Return Me.pdesc
        End Get
        Set(ByVal value As String)
            Me.pdesc = value
        End Set
    End Property

    <XmlIgnore()> _
    Public Property author() As personType
        Get
            If (Me.pauthor Is nothing) Then
                Me.pauthor = new personType
            End If
            Return Me.pauthor
        End Get
        Set(ByVal value As personType)
            Me.pauthor = value
        End Set
    End Property

    <XmlIgnore()> _
    Public Property copyright() As copyrightType
        Get
            If (Me.pcopyright Is nothing) Then
                Me.pcopyright = new copyrightType
            End If
            Return Me.pcopyright
        End Get
        Set(ByVal value As copyrightType)
            Me.pcopyright = value
        End Set
    End Property

    <XmlIgnore()> _
    Public Property linkCollection() As linkTypeCollection
        Get
            If (Me.plinkCollection Is nothing) Then
                Me.plinkCollection = new linkTypeCollection
            End If
            Return Me.plinkCollection
        End Get
        Set(ByVal value As linkTypeCollection)
            Me.plinkCollection = value
        End Set
    End Property

    <XmlIgnore()> _
    Public Property time() As Date
        Get
            Return Me.ptime
        End Get
        Set(ByVal value As Date)
            ' Stores the Date exactly as given, with its Kind, and marks it for output.
            Me.ptime = value
            Me.ptimeSpecified = true
        End Set
    End Property

    ''' <summary>
    ''' A UTC view over the same stored time. For example, in a zone at UTC+2, setting timeUtc to
    ''' 10:00 UTC stores 12:00 local, and the getter converts back to 10:00 UTC. A value whose Kind
    ''' is Unspecified is treated as UTC by ToLocalTime.
    ''' </summary>
    <XmlIgnore()> _
    Public Property timeUtc() As Date
        Get
            Return Me.ptime.ToUniversalTime
        End Get
        Set(ByVal value As Date)
            Me.ptime = value.ToLocalTime
            Me.ptimeSpecified = true
        End Set
    End Property

    <XmlIgnore()> _
    Public Property keywords() As String
        Get
            Return Me.pkeywords
        End Get
        Set(ByVal value As String)
            Me.pkeywords = value
        End Set
    End Property

    <XmlIgnore()> _
    Public Property extensions() As extensionsType2
        Get
            If (Me.pextensions Is nothing) Then
                Me.pextensions = new extensionsType2
            End If
            Return Me.pextensions
        End Get
        Set(ByVal value As extensionsType2)
            Me.pextensions = value
        End Set
    End Property
End Class

<Serializable(), _
 XmlType(TypeName:="extensionsType2", [Namespace]:="http://www.belrifen.it/xsd/openStreetMapFeatures/1/1"), _
 EditorBrowsable(EditorBrowsableState.Advanced)> _
Public Class extensionsType2

    ''' <summary>
    ''' XmlAnyElement collects every child element that no other member matches, keeping each as a
    ''' raw XmlElement. On write these elements are output unchanged, which lets unknown content
    ''' survive a round trip.
    ''' </summary>
    <XmlAnyElement()> _
    Public Any As System.Xml.XmlElement()
End Class

<Serializable(), _
 XmlType(TypeName:="copyrightType", [Namespace]:="http://www.belrifen.it/xsd/openStreetMapFeatures/1/1"), _
 EditorBrowsable(EditorBrowsableState.Advanced)> _
Public Class copyrightType

    <XmlAttribute(AttributeName:="author", DataType:="string"), EditorBrowsable(EditorBrowsableState.Advanced)> _
    Public pauthor As String

    ''' <summary>
    ''' gYear is held as a String, so the serializer passes the text through as it is; a value such
    ''' as 2008 is written back exactly as stored.
    ''' </summary>
    <XmlElement(ElementName:="year", IsNullable:=False, Form:=XmlSchemaForm.Qualified, DataType:="gYear", [Namespace]:="http://www.belrifen.it/xsd/openStreetMapFeatures/1/1"), _
     EditorBrowsable(EditorBrowsableState.Advanced)> _
    Public pyear As String

    ''' <summary>
    ''' anyURI is also kept as plain text. Relative and absolute references are stored the same way.
    ''' </summary>
    <XmlElement(ElementName:="license", IsNullable:=False, Form:=XmlSchemaForm.Qualified, DataType:="anyURI", [Namespace]:="http://www.belrifen.it/xsd/openStreetMapFeatures/1/1"), _
     EditorBrowsable(EditorBrowsableState.Advanced)> _
    Public plicense As String

    <XmlIgnore()> _
    Public Property author() As String
        Get
            Return Me.pauthor
        End Get
        Set(ByVal value As String)
            Me.pauthor = value
        End Set
    End Property

    <XmlIgnore()> _
    Public Property year() As String
        Get
            Return Me.pyear
        End Get
        Set(ByVal value As String)
            Me.pyear = value
        End Set
    End Property

    <XmlIgnore()> _
    Public Property license() As String
        Get
            Return Me.plicense
        End Get
        Set(ByVal value As String)
            Me.plicense = value
        End Set
    End Property
End Class

<Serializable(), _
 XmlType(TypeName:="linkType", [Namespace]:="http://www.belrifen.it/xsd/openStreetMapFeatures/1/1"), _
 EditorBrowsable(EditorBrowsableState.Advanced)> _
Public Class linkType

    ''' <summary>
    ''' The link target is an attribute, and the optional text and type are child elements. Each
    ''' member is omitted when it is Nothing.
    ''' </summary>
    <XmlAttribute(AttributeName:="href", DataType:="anyURI"), EditorBrowsable(EditorBrowsableState.Advanced)> _
    Public phref As String

    <XmlElement(ElementName:="text", IsNullable:=False, Form:=XmlSchemaForm.Qualified, DataType:="string", [Namespace]:="http://www.belrifen.it/xsd/openStreetMapFeatures/1/1"), _
     EditorBrowsable(EditorBrowsableState.Advanced)> _
    Public ptext As String

    <XmlElement(ElementName:="type", IsNullable:=False, Form:=XmlSchemaForm.Qualified, DataType:="string", [Namespace]:="http://www.belrifen.it/xsd/openStreetMapFeatures/1/1"), _
     EditorBrowsable(EditorBrowsableState.Advanced)> _
    Public ptype As String

    <XmlIgnore()> _
    Public Property href() As String
        Get
            Return Me.phref
        End Get
        Set(ByVal value As String)
            Me.phref = value
        End Set
    End Property

    <XmlIgnore()> _
    Public Property text() As String
        Get
            Return Me.ptext
        End Get
        Set(ByVal value As String)
            Me.ptext = value
        End Set
    End Property

    ''' <summary>
    ''' The brackets let the reserved word Type be used as the property name. The serialized element
    ''' name still comes from ptype's attribute.
    ''' </summary>
    <XmlIgnore()> _
    Public Property [type]() As String
        Get
            Return Me.ptype
        End Get
        Set(ByVal value As String)
            Me.ptype = value
        End Set
    End Property
End Class
End Namespace
