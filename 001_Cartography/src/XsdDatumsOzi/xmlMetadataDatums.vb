' Maps an XML document of datum entries onto .NET classes for System.Xml.Serialization. Each XML
' element or attribute lives in a public field that carries the serializer attributes, and a
' same-named property marked XmlIgnore wraps that field for use from code. The root class
' datumsOzi inherits datumsOziType, which holds the version and creator attributes, one metadata
' block, a flat run of datumOzi elements kept in a typed ArrayList, and an extensions block.
' Wrapper getters for object-valued members create an empty instance on first read, so reading one
' before serializing also makes its element appear in the output. Every type and element is placed
' in the namespace held by Declarations.SchemaVersion.
Option Strict Off
Option Explicit On

Imports Microsoft.VisualBasic
Imports System
Imports System.Xml.Serialization

Namespace XsdDatumsOzi
''' <summary>
''' Holds the namespace string that every XmlType, XmlElement and XmlRoot attribute in this
''' namespace refers to. Changing it changes the namespace of every element written, and the
''' namespace expected when a document is read back.
''' </summary>
Public Module Declarations
    'VB can't, apparently, inherit constants from interfaces or base classes (DON'T KNOW WHY), so I need to declare them explicitly here
    Public Const SchemaVersion As String = "http://www.geoschemas.example/xsd/datumsOzi/1/1"
End Module
''' <summary>
''' Typed front over ArrayList for datumOzi entries. The base stores Object, so these members narrow
''' what callers pass in and cast items back on the way out.
''' </summary>
<Serializable()> <System.ComponentModel.EditorBrowsable(System.ComponentModel.EditorBrowsableState.Advanced)> Public Class datumOziTypeCollection
    Inherits System.Collections.ArrayList

    ''' <summary>
    ''' Appends to the end of the list and hands back the same instance, so a caller can add an item
    ''' and keep configuring it.
    ''' </summary>
    Public Function Add(ByVal obj As datumOziType) As datumOziType
        MyBase.Add(obj)
        Return obj
    End Function
    ''' <summary>
    ''' Builds a blank entry, appends it and returns it, so a call such as coll.Add().name = value
    ''' fills a new last item in one statement.
    ''' </summary>
    Public Function Add() As datumOziType
        Return Add(New datumOziType)
    End Function
    ''' <summary>
    ''' Places obj at index and shifts later items up. As with ArrayList, index may equal Count to
    ''' append, and any index outside 0..Count throws ArgumentOutOfRangeException.
    ''' </summary>
    Public Sub Insert(ByVal index As Integer, ByVal obj As datumOziType)
        MyBase.Insert(index, obj)
    End Sub
    ''' <summary>
    ''' Removes only the first item that equals obj. ArrayList compares with Equals, which for a
    ''' class with no override means the same reference. Nothing happens when no item matches.
    ''' </summary>
    Public Overloads Sub Remove(ByVal obj As datumOziType)
        MyBase.Remove(obj)
    End Sub
    ''' <summary>
    ''' The getter returns the stored Object, and Option Strict Off lets it narrow to datumOziType
    ''' at run time. If the slot holds another type, it throws InvalidCastException.
    ''' </summary>
    Default Public Overloads Property Item(ByVal index As Integer) As datumOziType
        Get
            Return MyBase.Item(index)
        End Get
        Set(ByVal Value As datumOziType)
            MyBase.Item(index) = Value
        End Set
    End Property
End Class
''' <summary>
''' Same typed ArrayList pattern as the datumOzi list. metadataType uses it for its repeated link
''' elements.
''' </summary>
<Serializable()> <System.ComponentModel.EditorBrowsable(System.ComponentModel.EditorBrowsableState.Advanced)> Public Class linkTypeCollection
    Inherits System.Collections.ArrayList

Public Function Add(ByVal obj As linkType) As linkType
    MyBase.Add(obj)
    Return obj
End Function
''' <summary>
''' Appends a fresh linkType and returns it for filling.
''' </summary>
Public Function Add() As linkType
    Return Add(New linkType)
End Function
Public Sub Insert(ByVal index As Integer, ByVal obj As linkType)
    MyBase.Insert(index, obj)
End Sub
Public Overloads Sub Remove(ByVal obj As linkType)
    MyBase.Remove(obj)
End Sub
''' <summary>
''' Typed indexer: the stored Object is cast to linkType on read.
''' </summary>
Default Public Overloads Property Item(ByVal index As Integer) As linkType
    Get
        Return MyBase.Item(index)
    End Get
    Set(ByVal Value As linkType)
        MyBase.Item(index) = Value
    End Set
End Property

End Class
''' <summary>
''' Person record written as qualified child elements name, email and link. Because IsNullable is
''' False on each, a field left as Nothing is omitted rather than written with xsi:nil.
''' </summary>
<Serializable()> <System.ComponentModel.EditorBrowsable(System.ComponentModel.EditorBrowsableState.Advanced)> <System.Xml.Serialization.XmlType(TypeName:="personType", [Namespace]:=Declarations.SchemaVersion)> Public Class personType

''' <summary>
''' XmlSerializer reads and writes the public field itself. The name property below only wraps it
''' and is excluded with XmlIgnore, so the element is not emitted twice.
''' </summary>
<System.Xml.Serialization.XmlElement(Form:=System.Xml.Schema.XmlSchemaForm.Qualified, DataType:="string", ElementName:="name", IsNullable:=False, [Namespace]:=Declarations.SchemaVersion)> <System.ComponentModel.EditorBrowsable(System.ComponentModel.EditorBrowsableState.Advanced)> Public pname As String

''' <summary>
''' An emailType holds only attributes, so this element has no text content, only id and domain
''' attributes.
''' </summary>
<System.Xml.Serialization.XmlElement(Form:=System.Xml.Schema.XmlSchemaForm.Qualified, Type:=GetType(emailType), ElementName:="email", IsNullable:=False, [Namespace]:=Declarations.SchemaVersion)> <System.ComponentModel.EditorBrowsable(System.ComponentModel.EditorBrowsableState.Advanced)> Public pemail As emailType

<System.Xml.Serialization.XmlElement(Form:=System.Xml.Schema.XmlSchemaForm.Qualified, Type:=GetType(linkType), ElementName:="link", IsNullable:=False, [Namespace]:=Declarations.SchemaVersion)> <System.ComponentModel.EditorBrowsable(System.ComponentModel.EditorBrowsableState.Advanced)> Public plink As linkType
    <System.Xml.Serialization.XmlIgnore()>
    Public Property name() As String
        Get
            Return Me.pname
        End Get
        Set(ByVal value As String)
            Me.pname = value
        End Set
    End Property
    ''' <summary>
    ''' Reading this property creates an empty emailType when none is set, so after any read an
    ''' email element is written even if no attribute was filled. Assign Nothing through the setter
    ''' to drop it again.
    ''' </summary>
    <System.Xml.Serialization.XmlIgnore()>
    Public Property email() As emailType
        Get
            If (Me.pemail Is Nothing) Then
                Me.pemail = New emailType
            End If
            Return Me.pemail
        End Get
        Set(ByVal value As emailType)
            Me.pemail = value
        End Set
    End Property
    ''' <summary>
    ''' Same lazy creation as email: reading link makes an empty link element appear in the output.
    ''' </summary>
    <System.Xml.Serialization.XmlIgnore()>
    Public Property link() As linkType
        Get
            If (Me.plink Is Nothing) Then
                Me.plink = New linkType
            End If
            Return Me.plink
        End Get
        Set(ByVal value As linkType)
            Me.plink = value
        End Set
    End Property
End Class

''' <summary>
''' Link record: href is an unqualified attribute, while text and type are child elements in the
''' schema namespace.
''' </summary>
<Serializable()> <System.ComponentModel.EditorBrowsable(System.ComponentModel.EditorBrowsableState.Advanced)> <System.Xml.Serialization.XmlType(TypeName:="linkType", [Namespace]:=Declarations.SchemaVersion)> Public Class linkType

''' <summary>
''' Form None leaves the attribute without a namespace, unlike the qualified child elements.
''' </summary>
<System.Xml.Serialization.XmlAttribute(Form:=System.Xml.Schema.XmlSchemaForm.None, DataType:="anyURI", AttributeName:="href")> <System.ComponentModel.EditorBrowsable(System.ComponentModel.EditorBrowsableState.Advanced)> Public phref As String

<System.Xml.Serialization.XmlElement(Form:=System.Xml.Schema.XmlSchemaForm.Qualified, DataType:="string", ElementName:="text", IsNullable:=False, [Namespace]:=Declarations.SchemaVersion)> <System.ComponentModel.EditorBrowsable(System.ComponentModel.EditorBrowsableState.Advanced)> Public ptext As String

<System.Xml.Serialization.XmlElement(Form:=System.Xml.Schema.XmlSchemaForm.Qualified, DataType:="string", ElementName:="type", IsNullable:=False, [Namespace]:=Declarations.SchemaVersion)> <System.ComponentModel.EditorBrowsable(System.ComponentModel.EditorBrowsableState.Advanced)> Public ptype As String
    <System.Xml.Serialization.XmlIgnore()>
    Public Property href() As String
        Get
            Return Me.phref
        End Get
        Set(ByVal value As String)
            Me.phref = value
        End Set
    End Property
    <System.Xml.Serialization.XmlIgnore()>
    Public Property text() As String
        Get
            Return Me.ptext
        End Get
        Set(ByVal value As String)
            Me.ptext = value
        End Set
    End Property
    <System.Xml.Serialization.XmlIgnore()>
    Public Property type() As String
        Get
            Return Me.ptype
        End Get
        Set(ByVal value As String)
            Me.ptype = value
        End Set
    End Property
End Class

''' <summary>
''' One entry of the datum list, carrying only a qualified name element. The root writes one
''' datumOzi element for each item in its collection.
''' </summary>
<Serializable()> <System.ComponentModel.EditorBrowsable(System.ComponentModel.EditorBrowsableState.Advanced)> <System.Xml.Serialization.XmlType(TypeName:="datumOziType", [Namespace]:=Declarations.SchemaVersion)> Public Class datumOziType

''' <summary>
''' Left as Nothing, the name element is omitted and the entry serializes as an empty datumOzi
''' element.
''' </summary>
<System.Xml.Serialization.XmlElement(Form:=System.Xml.Schema.XmlSchemaForm.Qualified, DataType:="string", ElementName:="name", IsNullable:=False, [Namespace]:=Declarations.SchemaVersion)> <System.ComponentModel.EditorBrowsable(System.ComponentModel.EditorBrowsableState.Advanced)> Public pname As String
    <System.Xml.Serialization.XmlIgnore()>
    Public Property name() As String
        Get
            Return Me.pname
        End Get
        Set(ByVal value As String)
            Me.pname = value
        End Set
    End Property
End Class

''' <summary>
''' Email held as two attributes, id and domain, with no element content.
''' </summary>
<Serializable()> <System.ComponentModel.EditorBrowsable(System.ComponentModel.EditorBrowsableState.Advanced)> <System.Xml.Serialization.XmlType(TypeName:="emailType", [Namespace]:=Declarations.SchemaVersion)> Public Class emailType

<System.Xml.Serialization.XmlAttribute(Form:=System.Xml.Schema.XmlSchemaForm.None, AttributeName:="id", DataType:="string")> <System.ComponentModel.EditorBrowsable(System.ComponentModel.EditorBrowsableState.Advanced)> Public pid As String

<System.Xml.Serialization.XmlAttribute(Form:=System.Xml.Schema.XmlSchemaForm.None, AttributeName:="domain", DataType:="string")> <System.ComponentModel.EditorBrowsable(System.ComponentModel.EditorBrowsableState.Advanced)> Public pdomain As String
    <System.Xml.Serialization.XmlIgnore()>
    Public Property id() As String
        Get
            Return Me.pid
        End Get
        Set(ByVal value As String)
            Me.pid = value
        End Set
    End Property
    <System.Xml.Serialization.XmlIgnore()>
    Public Property domain() As String
        Get
            Return Me.pdomain
        End Get
        Set(ByVal value As String)
            Me.pdomain = value
        End Set
    End Property
End Class

<Serializable()> <System.ComponentModel.EditorBrowsable(System.ComponentModel.EditorBrowsableState.Advanced)> <System.Xml.Serialization.XmlType(TypeName:="copyrightType", [Namespace]:=Declarations.SchemaVersion)> Public Class copyrightType

<System.Xml.Serialization.XmlAttribute(Form:=System.Xml.Schema.XmlSchemaForm.None, AttributeName:="author", DataType:="string")> <System.ComponentModel.EditorBrowsable(System.ComponentModel.EditorBrowsableState.Advanced)> Public pauthor As String

''' <summary>
''' Typed gYear in the schema but held as a String rather than a Date, so the text read is the text
''' written back.
''' </summary>
<System.Xml.Serialization.XmlElement(Form:=System.Xml.Schema.XmlSchemaForm.Qualified, DataType:="gYear", ElementName:="year", IsNullable:=False, [Namespace]:=Declarations.SchemaVersion)> <System.ComponentModel.EditorBrowsable(System.ComponentModel.EditorBrowsableState.Advanced)> Public pyear As String

''' <summary>
''' Typed anyURI in the schema and held as a plain String.
''' </summary>
<System.Xml.Serialization.XmlElement(Form:=System.Xml.Schema.XmlSchemaForm.Qualified, DataType:="anyURI", ElementName:="license", IsNullable:=False, [Namespace]:=Declarations.SchemaVersion)> <System.ComponentModel.EditorBrowsable(System.ComponentModel.EditorBrowsableState.Advanced)> Public plicense As String
    <System.Xml.Serialization.XmlIgnore()>
    Public Property author() As String
        Get
            Return Me.pauthor
        End Get
        Set(ByVal value As String)
            Me.pauthor = value
        End Set
    End Property
    <System.Xml.Serialization.XmlIgnore()>
    Public Property year() As String
        Get
            Return Me.pyear
        End Get
        Set(ByVal value As String)
            Me.pyear = value
        End Set
    End Property
    <System.Xml.Serialization.XmlIgnore()>
    Public Property license() As String
        Get
            Return Me.plicense
        End Get
        Set(ByVal value As String)
            Me.plicense = value
        End Set
    End Property
End Class

''' <summary>
''' Content of the datum document: version and creator attributes, then the metadata, datumOzi and
''' extensions elements. The root class datumsOzi adds only the root element name.
''' </summary>
<Serializable()> <System.ComponentModel.EditorBrowsable(System.ComponentModel.EditorBrowsableState.Advanced)> <System.Xml.Serialization.XmlType(TypeName:="datumsOziType", [Namespace]:=Declarations.SchemaVersion)> Public Class datumsOziType

''' <summary>
''' Attributes are written only when their String is not Nothing.
''' </summary>
<System.Xml.Serialization.XmlAttribute(Form:=System.Xml.Schema.XmlSchemaForm.None, AttributeName:="version", DataType:="string")> <System.ComponentModel.EditorBrowsable(System.ComponentModel.EditorBrowsableState.Advanced)> Public pversion As String

<System.Xml.Serialization.XmlAttribute(Form:=System.Xml.Schema.XmlSchemaForm.None, AttributeName:="creator", DataType:="string")> <System.ComponentModel.EditorBrowsable(System.ComponentModel.EditorBrowsableState.Advanced)> Public pcreator As String

''' <summary>
''' Left as Nothing, no metadata element is written, unless the metadata getter has been read, which
''' creates one.
''' </summary>
<System.Xml.Serialization.XmlElement(Form:=System.Xml.Schema.XmlSchemaForm.Qualified, Type:=GetType(metadataType), ElementName:="metadata", IsNullable:=False, [Namespace]:=Declarations.SchemaVersion)> <System.ComponentModel.EditorBrowsable(System.ComponentModel.EditorBrowsableState.Advanced)> Public pmetadata As metadataType

''' <summary>
''' XmlElement on a collection writes each item as its own datumOzi element directly under the root,
''' with no wrapping element. Type binds that element name to datumOziType items when reading.
''' </summary>
<System.Xml.Serialization.XmlElement(Form:=System.Xml.Schema.XmlSchemaForm.Qualified, Type:=GetType(datumOziType), ElementName:="datumOzi", IsNullable:=False, [Namespace]:=Declarations.SchemaVersion)> <System.ComponentModel.EditorBrowsable(System.ComponentModel.EditorBrowsableState.Advanced)> Public pdatumOziCollection As datumOziTypeCollection

<System.Xml.Serialization.XmlElement(Form:=System.Xml.Schema.XmlSchemaForm.Qualified, Type:=GetType(extensionsType), ElementName:="extensions", IsNullable:=False, [Namespace]:=Declarations.SchemaVersion)> <System.ComponentModel.EditorBrowsable(System.ComponentModel.EditorBrowsableState.Advanced)> Public pextensions As extensionsType
    <System.Xml.Serialization.XmlIgnore()>
    Public Property version() As String
        Get
            Return Me.pversion
        End Get
        Set(ByVal value As String)
            Me.pversion = value
        End Set
    End Property
    <System.Xml.Serialization.XmlIgnore()>
    Public Property creator() As String
        Get
            Return Me.pcreator
        End Get
        Set(ByVal value As String)
            Me.pcreator = value
        End Set
    End Property
    <System.Xml.Serialization.XmlIgnore()>
    Public Property metadata() As metadataType
        Get
            If (Me.pmetadata Is Nothing) Then
                Me.pmetadata = New metadataType
            End If
            Return Me.pmetadata
        End Get
        Set(ByVal value As metadataType)
            Me.pmetadata = value
        End Set
    End Property
    ''' <summary>
    ''' Creates an empty list on first read so callers can Add without a null check. An empty list
    ''' produces no datumOzi elements.
    ''' </summary>
    <System.Xml.Serialization.XmlIgnore()>
    Public Property datumOziCollection() As datumOziTypeCollection
        Get
            If (Me.pdatumOziCollection Is Nothing) Then
                Me.pdatumOziCollection = New datumOziTypeCollection
            End If
            Return Me.pdatumOziCollection
        End Get
        Set(ByVal value As datumOziTypeCollection)
            Me.pdatumOziCollection = value
        End Set
    End Property
    ''' <summary>
    ''' An extensionsType created here has Any as Nothing, but it is still written as an empty
    ''' extensions element.
    ''' </summary>
    <System.Xml.Serialization.XmlIgnore()>
    Public Property extensions() As extensionsType
        Get
            If (Me.pextensions Is Nothing) Then
                Me.pextensions = New extensionsType
            End If
            Return Me.pextensions
        End Get
        Set(ByVal value As extensionsType)
            Me.pextensions = value
        End Set
    End Property
End Class

''' <summary>
''' Catch-all for foreign content. When reading, each child element not mapped elsewhere lands in
''' Any, and when writing those elements are written back out, so unknown extensions survive a round
''' trip.
''' </summary>
<Serializable()> <System.ComponentModel.EditorBrowsable(System.ComponentModel.EditorBrowsableState.Advanced)> <System.Xml.Serialization.XmlType(TypeName:="extensionsType", [Namespace]:=Declarations.SchemaVersion)> Public Class extensionsType

<System.Xml.Serialization.XmlAnyElement()> Public Any() As System.Xml.XmlElement
End Class

<Serializable()> <System.ComponentModel.EditorBrowsable(System.ComponentModel.EditorBrowsableState.Advanced)> <System.Xml.Serialization.XmlType(TypeName:="metadataType", [Namespace]:=Declarations.SchemaVersion)> Public Class metadataType

<System.Xml.Serialization.XmlElement(Form:=System.Xml.Schema.XmlSchemaForm.Qualified, DataType:="string", ElementName:="name", IsNullable:=False, [Namespace]:=Declarations.SchemaVersion)> <System.ComponentModel.EditorBrowsable(System.ComponentModel.EditorBrowsableState.Advanced)> Public pname As String

<System.Xml.Serialization.XmlElement(Form:=System.Xml.Schema.XmlSchemaForm.Qualified, DataType:="string", ElementName:="desc", IsNullable:=False, [Namespace]:=Declarations.SchemaVersion)> <System.ComponentModel.EditorBrowsable(System.ComponentModel.EditorBrowsableState.Advanced)> Public pdesc As String

''' <summary>
''' Written with the personType mapping, as an author element holding name, email and link.
''' </summary>
<System.Xml.Serialization.XmlElement(Form:=System.Xml.Schema.XmlSchemaForm.Qualified, Type:=GetType(personType), ElementName:="author", IsNullable:=False, [Namespace]:=Declarations.SchemaVersion)> <System.ComponentModel.EditorBrowsable(System.ComponentModel.EditorBrowsableState.Advanced)> Public pauthor As personType

<System.Xml.Serialization.XmlElement(Form:=System.Xml.Schema.XmlSchemaForm.Qualified, Type:=GetType(copyrightType), ElementName:="copyright", IsNullable:=False, [Namespace]:=Declarations.SchemaVersion)> <System.ComponentModel.EditorBrowsable(System.ComponentModel.EditorBrowsableState.Advanced)> Public pcopyright As copyrightType

''' <summary>
''' Like the datumOzi list, each link becomes its own link element with no wrapper.
''' </summary>
<System.Xml.Serialization.XmlElement(Form:=System.Xml.Schema.XmlSchemaForm.Qualified, Type:=GetType(linkType), ElementName:="link", IsNullable:=False, [Namespace]:=Declarations.SchemaVersion)> <System.ComponentModel.EditorBrowsable(System.ComponentModel.EditorBrowsableState.Advanced)> Public plinkCollection As linkTypeCollection

''' <summary>
''' Defaults to the moment the object is built. It stays out of the output until ptimeSpecified is
''' True.
''' </summary>
<System.Xml.Serialization.XmlElement(Form:=System.Xml.Schema.XmlSchemaForm.Qualified, DataType:="dateTime", ElementName:="time", IsNullable:=False, [Namespace]:=Declarations.SchemaVersion)> <System.ComponentModel.EditorBrowsable(System.ComponentModel.EditorBrowsableState.Advanced)> Public ptime As Date = Date.Now

''' <summary>
''' XmlSerializer pairs a Boolean named after a member plus Specified with that member. When it is
''' False the time element is skipped on write, and on read it is set True when time is present. Of
''' this class's members, only the time and timeUtc setters set it, so assigning ptime directly
''' leaves the element unwritten.
''' </summary>
<System.Xml.Serialization.XmlIgnore()> <System.ComponentModel.EditorBrowsable(System.ComponentModel.EditorBrowsableState.Advanced)> Public ptimeSpecified As Boolean

<System.Xml.Serialization.XmlElement(Form:=System.Xml.Schema.XmlSchemaForm.Qualified, DataType:="string", ElementName:="keywords", IsNullable:=False, [Namespace]:=Declarations.SchemaVersion)> <System.ComponentModel.EditorBrowsable(System.ComponentModel.EditorBrowsableState.Advanced)> Public pkeywords As String

<System.Xml.Serialization.XmlElement(Form:=System.Xml.Schema.XmlSchemaForm.Qualified, Type:=GetType(extensionsType), ElementName:="extensions", IsNullable:=False, [Namespace]:=Declarations.SchemaVersion)> <System.ComponentModel.EditorBrowsable(System.ComponentModel.EditorBrowsableState.Advanced)> Public pextensions As extensionsType
    <System.Xml.Serialization.XmlIgnore()>
    Public Property name() As String
        Get
            Return Me.pname
        End Get
        Set(ByVal value As String)
            Me.pname = value
        End Set
    End Property
    <System.Xml.Serialization.XmlIgnore()>
    Public Property desc() As String
        Get
            Return Me.pdesc
        End Get
        Set(ByVal value As String)
            Me.pdesc = value
        End Set
    End Property
    ''' <summary>
    ''' Lazy creation: reading author makes an empty author element appear in the output.
    ''' </summary>
    <System.Xml.Serialization.XmlIgnore()>
    Public Property author() As personType
        Get
            If (Me.pauthor Is Nothing) Then
                Me.pauthor = New personType
            End If
            Return Me.pauthor
        End Get
        Set(ByVal value As personType)
            Me.pauthor = value
        End Set
    End Property
    <System.Xml.Serialization.XmlIgnore()>
    Public Property copyright() As copyrightType
        Get
            If (Me.pcopyright Is Nothing) Then
                Me.pcopyright = New copyrightType
            End If
            Return Me.pcopyright
        End Get
        Set(ByVal value As copyrightType)
            Me.pcopyright = value
        End Set
    End Property
    ''' <summary>
    ''' Empty list on first read; no link elements are written while it stays empty.
    ''' </summary>
    <System.Xml.Serialization.XmlIgnore()>
    Public Property linkCollection() As linkTypeCollection
        Get
            If (Me.plinkCollection Is Nothing) Then
                Me.plinkCollection = New linkTypeCollection
            End If
            Return Me.plinkCollection
        End Get
        Set(ByVal value As linkTypeCollection)
            Me.plinkCollection = value
        End Set
    End Property
    ''' <summary>
    ''' Setting time also flags it for output. Reading it never does, so the default Date.Now stays
    ''' hidden until something is assigned.
    ''' </summary>
    <System.Xml.Serialization.XmlIgnore()>
    Public Property time() As Date
        Get
            Return Me.ptime
        End Get
        Set(ByVal value As Date)
            Me.ptime = value
            Me.ptimeSpecified = True
        End Set
    End Property
    ''' <summary>
    ''' Converts between UTC and the local value kept in ptime. With a local offset of +02:00,
    ''' setting 10:00 UTC stores 12:00 local, and the getter turns that back into 10:00. ToLocalTime
    ''' treats a value of Unspecified kind as UTC and returns one of Local kind unchanged.
    ''' </summary>
    <System.Xml.Serialization.XmlIgnore()>
    Public Property timeUtc() As Date
        Get
            Return Me.ptime.ToUniversalTime
        End Get
        Set(ByVal Value As Date)
            Me.ptime = Value.ToLocalTime
            Me.ptimeSpecified = True
        End Set
    End Property
    <System.Xml.Serialization.XmlIgnore()>
    Public Property keywords() As String
        Get
            Return Me.pkeywords
        End Get
        Set(ByVal value As String)
            Me.pkeywords = value
        End Set
    End Property
    ''' <summary>
    ''' Lazy creation: reading extensions makes an empty extensions element appear in the metadata
    ''' output.
    ''' </summary>
    <System.Xml.Serialization.XmlIgnore()>
    Public Property extensions() As extensionsType
        Get
            If (Me.pextensions Is Nothing) Then
                Me.pextensions = New extensionsType
            End If
            Return Me.pextensions
        End Get
        Set(ByVal value As extensionsType)
            Me.pextensions = value
        End Set
    End Property
End Class

''' <summary>
''' Root element class. XmlRoot names the document element datumsOzi in the schema namespace, and
''' all content comes from datumsOziType, so an XmlSerializer built on this type reads and writes
''' whole documents.
''' </summary>
<Serializable()> <System.Xml.Serialization.XmlRoot(ElementName:="datumsOzi", [Namespace]:=Declarations.SchemaVersion, IsNullable:=False)> Public Class datumsOzi
    Inherits datumsOziType


End Class
End Namespace
