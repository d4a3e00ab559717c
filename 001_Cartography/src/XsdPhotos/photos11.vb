Option Strict Off
Option Explicit On

Imports System.Xml.Serialization

Namespace XsdPhotos

''' <summary>
''' Typed wrapper over ArrayList for repeated link elements. The base list still accepts any object
''' through its untyped members, and the typed indexer then throws InvalidCastException when it
''' reads an element that is not a linkType.
''' </summary>
<System.SerializableAttribute(),  _
 System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
Public Class linkTypeCollection
    Inherits System.Collections.ArrayList
    
    ''' <summary>
    ''' Returns the same instance it stored, so a caller can add and configure it in one expression;
    ''' Nothing is accepted and stored as an empty slot.
    ''' </summary>
    Public Function Add(obj As linkType) As linkType
        MyBase.Add(obj)
        Return obj
    End Function
    
    ''' <summary>
    ''' Creates a default linkType, appends it and hands it back for the caller to fill in.
    ''' </summary>
    Public Function Add() As linkType
        Return Me.Add(New linkType())
    End Function
    
    ''' <summary>
    ''' index may run from 0 to Count, where Count appends at the end; any other value makes
    ''' ArrayList throw ArgumentOutOfRangeException.
    ''' </summary>
    Public Sub Insert(index As Integer, obj As linkType)
        MyBase.Insert(index, obj)
    End Sub
    
    ''' <summary>
    ''' Shadows hides the base Remove by name. ArrayList removes only the first element equal to
    ''' obj, which for linkType means the same instance, and does nothing if none matches.
    ''' </summary>
    Public Shadows Sub Remove(obj As linkType)
        MyBase.Remove(obj)
    End Sub
    
    ''' <summary>
    ''' Overloads with Default keeps c(i) indexing while returning linkType; the setter stores the
    ''' value as given, Nothing included.
    ''' </summary>
    Public Overloads Default Property Item(index As Integer) As linkType
        Get
            Return CType(MyBase.Item(index),linkType)
        End Get
        Set
            MyBase.Item(index) = value
        End Set
    End Property
End Class

''' <summary>
''' Same typed-wrapper pattern as linkTypeCollection, here for repeated photo elements, with the
''' same bounds, cast and removal behaviour.
''' </summary>
<System.SerializableAttribute(),  _
 System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
Public Class photoTypeCollection
    Inherits System.Collections.ArrayList
    
    Public Function Add(obj As photoType) As photoType
        MyBase.Add(obj)
        Return obj
    End Function
    
    ''' <summary>
    ''' Depends on photoType having a public parameterless constructor; the new item is appended and
    ''' returned for filling in.
    ''' </summary>
    Public Function Add() As photoType
        Return Me.Add(New photoType())
    End Function
    
    Public Sub Insert(index As Integer, obj As photoType)
        MyBase.Insert(index, obj)
    End Sub
    
    Public Shadows Sub Remove(obj As photoType)
        MyBase.Remove(obj)
    End Sub
    
    Public Overloads Default Property Item(index As Integer) As photoType
        Get
            Return CType(MyBase.Item(index),photoType)
        End Get
        Set
            MyBase.Item(index) = value
        End Set
    End Property
End Class

''' <summary>
''' Document shape with two plain string attributes and three kinds of child element. Each child is
''' bound to the schema namespace with Form Qualified, so children in no namespace or another
''' namespace are skipped on reading and leave these fields unset.
''' </summary>
<System.SerializableAttribute(),  _
 System.Xml.Serialization.XmlTypeAttribute(TypeName:="photosType", [Namespace]:="http://www.mapsuite.example/xsd/photos/1/1"),  _
 System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
Public Class photosType
    
    ''' <summary>
    ''' No Specified flag: a Nothing version, like a Nothing creator, is simply left out of the
    ''' output.
    ''' </summary>
    <System.Xml.Serialization.XmlAttributeAttribute(AttributeName:="version", DataType:="string"), _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
    Public pversion As String
    
    <System.Xml.Serialization.XmlAttributeAttribute(AttributeName:="creator", DataType:="string"), _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
    Public pcreator As String
    
    ''' <summary>
    ''' Single optional metadata element; it stays Nothing after reading a document that has none,
    ''' unless the metadata property is read.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute(GetType(metadataType), ElementName:="metadata", IsNullable:=false, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, [Namespace]:="http://www.mapsuite.example/xsd/photos/1/1"), _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
    Public pmetadata As metadataType
    
    ''' <summary>
    ''' Each photo element becomes one photoType, appended in document order, with no wrapping
    ''' element around the group.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute(GetType(photoType), ElementName:="photo", IsNullable:=false, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, [Namespace]:="http://www.mapsuite.example/xsd/photos/1/1"), _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
    Public pphotoCollection As photoTypeCollection
    
    <System.Xml.Serialization.XmlElementAttribute(GetType(extensionsType), ElementName:="extensions", IsNullable:=false, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, [Namespace]:="http://www.mapsuite.example/xsd/photos/1/1"), _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
    Public pextensions As extensionsType
    
    <System.Xml.Serialization.XmlIgnore()>  _
    Public Property version() As String
        Get
            Return Me.pversion
        End Get
        Set
            Me.pversion = value
        End Set
    End Property
    
    <System.Xml.Serialization.XmlIgnore()>  _
    Public Property creator() As String
        Get
            Return Me.pcreator
        End Get
        Set
            Me.pcreator = value
        End Set
    End Property
    
    ''' <summary>
    ''' Reading this on a document without metadata creates an empty metadataType, so the field is
    ''' no longer Nothing and a later serialization writes a metadata element although nothing was
    ''' set; test pmetadata directly to check presence.
    ''' </summary>
    <System.Xml.Serialization.XmlIgnore()>  _
    Public Property metadata() As metadataType
        Get
            If (Me.pmetadata Is Nothing) Then
                Me.pmetadata = New metadataType
            End If
            Return Me.pmetadata
        End Get
        Set
            Me.pmetadata = value
        End Set
    End Property
    
    ''' <summary>
    ''' Like metadata, reading this puts an empty collection in place of Nothing; an empty
    ''' collection writes no photo elements.
    ''' </summary>
    <System.Xml.Serialization.XmlIgnore()>  _
    Public Property photoCollection() As photoTypeCollection
        Get
            If (Me.pphotoCollection Is Nothing) Then
                Me.pphotoCollection = New photoTypeCollection
            End If
            Return Me.pphotoCollection
        End Get
        Set
            Me.pphotoCollection = value
        End Set
    End Property
    
    ''' <summary>
    ''' Reading this also creates an empty extensionsType, which is then written as an extensions
    ''' element with no children.
    ''' </summary>
    <System.Xml.Serialization.XmlIgnore()>  _
    Public Property extensions() As extensionsType
        Get
            If (Me.pextensions Is Nothing) Then
                Me.pextensions = New extensionsType
            End If
            Return Me.pextensions
        End Get
        Set
            Me.pextensions = value
        End Set
    End Property
End Class

<System.SerializableAttribute(),  _
 System.Xml.Serialization.XmlTypeAttribute(TypeName:="metadataType", [Namespace]:="http://www.mapsuite.example/xsd/photos/1/1"),  _
 System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
Public Class metadataType
    
    <System.Xml.Serialization.XmlElementAttribute(ElementName:="name", IsNullable:=false, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, DataType:="string", [Namespace]:="http://www.mapsuite.example/xsd/photos/1/1"), _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
    Public pname As String
    
    <System.Xml.Serialization.XmlElementAttribute(ElementName:="desc", IsNullable:=false, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, DataType:="string", [Namespace]:="http://www.mapsuite.example/xsd/photos/1/1"), _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
    Public pdesc As String
    
    ''' <summary>
    ''' One author at most, as a nested personType rather than a plain string.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute(GetType(personType), ElementName:="author", IsNullable:=false, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, [Namespace]:="http://www.mapsuite.example/xsd/photos/1/1"), _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
    Public pauthor As personType
    
    <System.Xml.Serialization.XmlElementAttribute(GetType(copyrightType), ElementName:="copyright", IsNullable:=false, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, [Namespace]:="http://www.mapsuite.example/xsd/photos/1/1"), _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
    Public pcopyright As copyrightType
    
    ''' <summary>
    ''' Repeated link children gather here in document order, without a wrapping element.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute(GetType(linkType), ElementName:="link", IsNullable:=false, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, [Namespace]:="http://www.mapsuite.example/xsd/photos/1/1"), _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
    Public plinkCollection As linkTypeCollection
    
    ''' <summary>
    ''' Starts as the local clock at construction time (see New), but it is written only when
    ''' ptimeSpecified is true.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute(ElementName:="time", IsNullable:=false, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, DataType:="dateTime", [Namespace]:="http://www.mapsuite.example/xsd/photos/1/1"), _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
    Public ptime As System.DateTime
    
    ''' <summary>
    ''' Set by the serializer when a time element was read, and by the time and timeUtc setters;
    ''' while false, any value in ptime is ignored on output.
    ''' </summary>
    <System.Xml.Serialization.XmlIgnoreAttribute(),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
    Public ptimeSpecified As Boolean
    
    <System.Xml.Serialization.XmlElementAttribute(ElementName:="keywords", IsNullable:=false, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, DataType:="string", [Namespace]:="http://www.mapsuite.example/xsd/photos/1/1"), _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
    Public pkeywords As String
    
    <System.Xml.Serialization.XmlElementAttribute(GetType(extensionsType), ElementName:="extensions", IsNullable:=false, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, [Namespace]:="http://www.mapsuite.example/xsd/photos/1/1"), _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
    Public pextensions As extensionsType
    
    <System.Xml.Serialization.XmlIgnore()>  _
    Public Property name() As String
        Get
            Return Me.pname
        End Get
        Set
            Me.pname = value
        End Set
    End Property
    
    <System.Xml.Serialization.XmlIgnore()>  _
    Public Property desc() As String
        Get
            Return Me.pdesc
        End Get
        Set
            Me.pdesc = value
        End Set
    End Property
    
    <System.Xml.Serialization.XmlIgnore()>  _
    Public Property author() As personType
        Get
            If (Me.pauthor Is Nothing) Then
                Me.pauthor = New personType
            End If
            Return Me.pauthor
        End Get
        Set
            Me.pauthor = value
        End Set
    End Property
    
    <System.Xml.Serialization.XmlIgnore()>  _
    Public Property copyright() As copyrightType
        Get
            If (Me.pcopyright Is Nothing) Then
                Me.pcopyright = New copyrightType
            End If
            Return Me.pcopyright
        End Get
        Set
            Me.pcopyright = value
        End Set
    End Property
    
    ''' <summary>
    ''' Lazily created like the other collections, so adding a link needs no prior null check.
    ''' </summary>
    <System.Xml.Serialization.XmlIgnore()>  _
    Public Property linkCollection() As linkTypeCollection
        Get
            If (Me.plinkCollection Is Nothing) Then
                Me.plinkCollection = New linkTypeCollection
            End If
            Return Me.plinkCollection
        End Get
        Set
            Me.plinkCollection = value
        End Set
    End Property
    
    ''' <summary>
    ''' Stores the value unchanged whatever its DateTime Kind, and marks time as present.
    ''' </summary>
    <System.Xml.Serialization.XmlIgnore()>  _
    Public Property time() As System.DateTime
        Get
            Return Me.ptime
        End Get
        Set
            Me.ptime = value
            Me.ptimeSpecified = true
        End Set
    End Property
    
    ''' <summary>
    ''' Both directions follow the DateTime Kind rules. The getter treats a Local or Unspecified
    ''' ptime as local time and converts it, and the setter treats a Utc or Unspecified value as
    ''' UTC. For example, on a machine at UTC+2, assigning 10:00 UTC stores 12:00 local and reading
    ''' timeUtc back yields 10:00, while a value already of Kind Local is stored unchanged.
    ''' </summary>
    <System.Xml.Serialization.XmlIgnore()>  _
    Public Property timeUtc() As System.DateTime
        Get
            Return ptime.ToUniversalTime
        End Get
        Set
            ptime = value.ToLocalTime
            ptimeSpecified = true
        End Set
    End Property
    
    <System.Xml.Serialization.XmlIgnore()>  _
    Public Property keywords() As String
        Get
            Return Me.pkeywords
        End Get
        Set
            Me.pkeywords = value
        End Set
    End Property
    
    <System.Xml.Serialization.XmlIgnore()>  _
    Public Property extensions() As extensionsType
        Get
            If (Me.pextensions Is Nothing) Then
                Me.pextensions = New extensionsType
            End If
            Return Me.pextensions
        End Get
        Set
            Me.pextensions = value
        End Set
    End Property
    
    ''' <summary>
    ''' ptime gets the current local time but ptimeSpecified stays false, so a fresh instance,
    ''' including one made by the metadata getter, writes no time element until time or timeUtc is
    ''' assigned. When reading, the serializer overwrites ptime and raises the flag only if the
    ''' document has a time element.
    ''' </summary>
    Public Sub New()
        MyBase.New
        Me.ptime = System.DateTime.Now
    End Sub
End Class

''' <summary>
''' Extension point for content the schema does not describe.
''' </summary>
<System.SerializableAttribute(),  _
 System.Xml.Serialization.XmlTypeAttribute(TypeName:="extensionsType", [Namespace]:="http://www.mapsuite.example/xsd/photos/1/1"),  _
 System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
Public Class extensionsType
    
    ''' <summary>
    ''' Collects each child element the class has no member for, kept as a raw XmlElement and
    ''' written back in the same form; it stays Nothing when there are none.
    ''' </summary>
    <System.Xml.Serialization.XmlAnyElementAttribute()>  _
    Public Any() As System.Xml.XmlElement
End Class

''' <summary>
''' author is an attribute while year and license are child elements; the year (gYear) and license
''' (anyURI) values are kept as strings, and the setters store them without checking their form.
''' </summary>
<System.SerializableAttribute(),  _
 System.Xml.Serialization.XmlTypeAttribute(TypeName:="copyrightType", [Namespace]:="http://www.mapsuite.example/xsd/photos/1/1"),  _
 System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
Public Class copyrightType
    
    <System.Xml.Serialization.XmlAttributeAttribute(AttributeName:="author", DataType:="string"), _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
    Public pauthor As String
    
    <System.Xml.Serialization.XmlElementAttribute(ElementName:="year", IsNullable:=false, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, DataType:="gYear", [Namespace]:="http://www.mapsuite.example/xsd/photos/1/1"), _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
    Public pyear As String
    
    <System.Xml.Serialization.XmlElementAttribute(ElementName:="license", IsNullable:=false, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, DataType:="anyURI", [Namespace]:="http://www.mapsuite.example/xsd/photos/1/1"), _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
    Public plicense As String
    
    <System.Xml.Serialization.XmlIgnore()>  _
    Public Property author() As String
        Get
            Return Me.pauthor
        End Get
        Set
            Me.pauthor = value
        End Set
    End Property
    
    <System.Xml.Serialization.XmlIgnore()>  _
    Public Property year() As String
        Get
            Return Me.pyear
        End Get
        Set
            Me.pyear = value
        End Set
    End Property
    
    <System.Xml.Serialization.XmlIgnore()>  _
    Public Property license() As String
        Get
            Return Me.plicense
        End Get
        Set
            Me.plicense = value
        End Set
    End Property
End Class

''' <summary>
''' href is an attribute; text and type are optional child elements that are omitted while Nothing.
''' </summary>
<System.SerializableAttribute(),  _
 System.Xml.Serialization.XmlTypeAttribute(TypeName:="linkType", [Namespace]:="http://www.mapsuite.example/xsd/photos/1/1"),  _
 System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
Public Class linkType
    
    <System.Xml.Serialization.XmlAttributeAttribute(AttributeName:="href", DataType:="anyURI"), _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
    Public phref As String
    
    <System.Xml.Serialization.XmlElementAttribute(ElementName:="text", IsNullable:=false, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, DataType:="string", [Namespace]:="http://www.mapsuite.example/xsd/photos/1/1"), _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
    Public ptext As String
    
    <System.Xml.Serialization.XmlElementAttribute(ElementName:="type", IsNullable:=false, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, DataType:="string", [Namespace]:="http://www.mapsuite.example/xsd/photos/1/1"), _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
    Public ptype As String
    
    <System.Xml.Serialization.XmlIgnore()>  _
    Public Property href() As String
        Get
            Return Me.phref
        End Get
        Set
            Me.phref = value
        End Set
    End Property
    
    <System.Xml.Serialization.XmlIgnore()>  _
    Public Property text() As String
        Get
            Return Me.ptext
        End Get
        Set
            Me.ptext = value
        End Set
    End Property
    
    <System.Xml.Serialization.XmlIgnore()>  _
    Public Property type() As String
        Get
            Return Me.ptype
        End Get
        Set
            Me.ptype = value
        End Set
    End Property
End Class

''' <summary>
''' Keeps an address as two separate attribute parts, id and domain; nothing here joins or checks
''' them.
''' </summary>
<System.SerializableAttribute(),  _
 System.Xml.Serialization.XmlTypeAttribute(TypeName:="emailType", [Namespace]:="http://www.mapsuite.example/xsd/photos/1/1"),  _
 System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
Public Class emailType
    
    <System.Xml.Serialization.XmlAttributeAttribute(AttributeName:="id", DataType:="string"), _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
    Public pid As String
    
    <System.Xml.Serialization.XmlAttributeAttribute(AttributeName:="domain", DataType:="string"), _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
    Public pdomain As String
    
    <System.Xml.Serialization.XmlIgnore()>  _
    Public Property id() As String
        Get
            Return Me.pid
        End Get
        Set
            Me.pid = value
        End Set
    End Property
    
    <System.Xml.Serialization.XmlIgnore()>  _
    Public Property domain() As String
        Get
            Return Me.pdomain
        End Get
        Set
            Me.pdomain = value
        End Set
    End Property
End Class

''' <summary>
''' Holds a single email and a single link, not collections; both getters create an empty object on
''' first read, which then serializes as an empty element.
''' </summary>
<System.SerializableAttribute(),  _
 System.Xml.Serialization.XmlTypeAttribute(TypeName:="personType", [Namespace]:="http://www.mapsuite.example/xsd/photos/1/1"),  _
 System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
Public Class personType
    
    <System.Xml.Serialization.XmlElementAttribute(ElementName:="name", IsNullable:=false, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, DataType:="string", [Namespace]:="http://www.mapsuite.example/xsd/photos/1/1"), _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
    Public pname As String
    
    <System.Xml.Serialization.XmlElementAttribute(GetType(emailType), ElementName:="email", IsNullable:=false, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, [Namespace]:="http://www.mapsuite.example/xsd/photos/1/1"), _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
    Public pemail As emailType
    
    ''' <summary>
    ''' Unlike metadataType's linkCollection, a person carries at most one link.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute(GetType(linkType), ElementName:="link", IsNullable:=false, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, [Namespace]:="http://www.mapsuite.example/xsd/photos/1/1"), _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
    Public plink As linkType
    
    <System.Xml.Serialization.XmlIgnore()>  _
    Public Property name() As String
        Get
            Return Me.pname
        End Get
        Set
            Me.pname = value
        End Set
    End Property
    
    <System.Xml.Serialization.XmlIgnore()>  _
    Public Property email() As emailType
        Get
            If (Me.pemail Is Nothing) Then
                Me.pemail = New emailType
            End If
            Return Me.pemail
        End Get
        Set
            Me.pemail = value
        End Set
    End Property
    
    <System.Xml.Serialization.XmlIgnore()>  _
    Public Property link() As linkType
        Get
            If (Me.plink Is Nothing) Then
                Me.plink = New linkType
            End If
            Return Me.plink
        End Get
        Set
            Me.plink = value
        End Set
    End Property
End Class


End Namespace
