' Maps a preferences XML document onto classes that System.Xml.Serialization.XmlSerializer can
' read and write, starting from the openStreetMapPrefs root element. The root holds version and
' creator attributes, an optional metadata block, a repeated list of openStreetMapPref entries and
' an extensions block. Each entry carries a name attribute and a flat list of feature elements
' with key and value attributes. The public p-prefixed fields are what the serializer maps, while
' the matching XmlIgnore properties are the accessors for code, and most object-valued getters
' create an empty instance on first read; ArrayList subclasses give typed Add, Insert, Remove and
' indexer access to the repeated elements.
Imports System.Xml.Serialization
Imports System.Xml.Schema
Imports System.ComponentModel
Namespace XsdOpenStreetMapPrefs
''' <summary>
''' Stores entries in plain ArrayList storage and shadows or overloads the common members with
''' featureType versions. XmlSerializer fills it with one featureType per feature element because
''' the owning field names featureType in its XmlElement attribute. Inherited untyped members such
''' as AddRange still accept any object, and the typed indexer's cast throws InvalidCastException
''' when it reads one that is not a featureType.
''' </summary>
<System.Serializable()>  _
<System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
Public Class featureTypeCollection
    Inherits System.Collections.ArrayList
    
    Public Sub New()
        MyBase.New
    End Sub
    
    ''' <summary>
    ''' Returns the same instance it stored, so a caller can add an item and set its key and value
    ''' in one expression; Nothing is stored as a null element.
    ''' </summary>
    Public Overloads Function Add(obj As featureType) As featureType
        MyBase.Add(obj)
        Return obj
    End Function
    
    ''' <summary>
    ''' Creates an empty featureType, appends it through the typed Add above and returns it for
    ''' filling in, so list.Add().key = k works in one statement.
    ''' </summary>
    Public Overloads Function Add() As featureType
        Return Me.Add(New featureType)
    End Function
    
    ''' <summary>
    ''' The index follows ArrayList rules: 0 to Count inclusive, where Count appends at the end, and
    ''' any other value throws ArgumentOutOfRangeException.
    ''' </summary>
    Public Overloads Sub Insert(index As Integer, obj As featureType)
        MyBase.Insert(index, obj)
    End Sub
    
    ''' <summary>
    ''' featureType does not override Equals, so this removes only the first element that is the
    ''' same instance; an obj that is not in the list is ignored without error.
    ''' </summary>
    Public Overloads Sub Remove(obj As featureType)
        MyBase.Remove(obj)
    End Sub
    
    ''' <summary>
    ''' Shadows the Object-typed ArrayList indexer so reads come back as featureType without a cast
    ''' at the call site; the index must be 0 to Count - 1.
    ''' </summary>
    Default Public Shadows Property Item(index As Integer) As featureType
        Get
            Return CType(MyBase.Item(index),featureType)
        End Get
        Set
            MyBase.Item(index) = value
        End Set
    End Property
End Class

''' <summary>
''' Holds the document content shared with the openStreetMapPrefs root class further down, which
''' adds only the root element name. Every mapped element is qualified in the same schema namespace,
''' and IsNullable false means a field left as Nothing is omitted from the output rather than
''' written as an xsi:nil element.
''' </summary>
<System.Serializable(),  _
 System.Xml.Serialization.XmlTypeAttribute([TypeName]:="openStreetMapPrefsType",  _
   [Namespace]:="http://www.belrifen.it/xsd/openStreetMapPrefs/1/1"),  _
 System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
Public Class openStreetMapPrefsType
    
    ''' <summary>
    ''' Written as the version attribute of the root; a Nothing value produces no attribute at all.
    ''' </summary>
    <System.Xml.Serialization.XmlAttributeAttribute(AttributeName:="version",  _
     DataType:="string"),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
    Public pversion As String
    
    <System.Xml.Serialization.XmlAttributeAttribute(AttributeName:="creator",  _
     DataType:="string"),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
    Public pcreator As String
    
    ''' <summary>
    ''' After deserializing a document without a metadata element, this stays Nothing unless the
    ''' metadata property is read.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute(GetType(metadataType),  _
     ElementName:="metadata", IsNullable:=false, Form:=System.Xml.Schema.XmlSchemaForm.Qualified,  _
     [Namespace]:="http://www.belrifen.it/xsd/openStreetMapPrefs/1/1"),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
    Public pmetadata As metadataType
    
    ''' <summary>
    ''' Each list item becomes one openStreetMapPref element directly under the root, with no
    ''' wrapping list element, and reading a document fills the list in document order.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute(GetType(openStreetMapPrefType),  _
     ElementName:="openStreetMapPref", IsNullable:=false, Form:=System.Xml.Schema.XmlSchemaForm.Qualified,  _
     [Namespace]:="http://www.belrifen.it/xsd/openStreetMapPrefs/1/1"),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
    Public popenStreetMapPrefCollection As openStreetMapPrefTypeCollection
    
    <System.Xml.Serialization.XmlElementAttribute(GetType(extensionsType),  _
     ElementName:="extensions", IsNullable:=false, Form:=System.Xml.Schema.XmlSchemaForm.Qualified,  _
     [Namespace]:="http://www.belrifen.it/xsd/openStreetMapPrefs/1/1"),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
    Public pextensions As extensionsType
    
    <System.Xml.Serialization.XmlIgnoreAttribute()>  _
    Public Property version() As String
        Get
            Return Me.pversion
        End Get
        Set
            Me.pversion = value
        End Set
    End Property
    
    <System.Xml.Serialization.XmlIgnoreAttribute()>  _
    Public Property creator() As String
        Get
            Return Me.pcreator
        End Get
        Set
            Me.pcreator = value
        End Set
    End Property
    
    ''' <summary>
    ''' Creates an empty metadataType on first read, so even a read-only check leaves pmetadata set
    ''' and the next serialization writes a metadata element; test pmetadata against Nothing to
    ''' check for presence without that side effect.
    ''' </summary>
    <System.Xml.Serialization.XmlIgnoreAttribute()>  _
    Public Property metadata() As metadataType
        Get
            If (IsNothing(Me.pmetadata) = true) Then
                Me.pmetadata = New metadataType
            End If
            Return Me.pmetadata
        End Get
        Set
            Me.pmetadata = value
        End Set
    End Property
    
    ''' <summary>
    ''' Lazy creation here lets callers call Add straight away; an empty list writes no
    ''' openStreetMapPref elements, so unlike metadata this creation leaves the output unchanged.
    ''' </summary>
    <System.Xml.Serialization.XmlIgnoreAttribute()>  _
    Public Property openStreetMapPrefCollection() As openStreetMapPrefTypeCollection
        Get
            If (IsNothing(Me.popenStreetMapPrefCollection) = true) Then
                Me.popenStreetMapPrefCollection = New openStreetMapPrefTypeCollection
            End If
            Return Me.popenStreetMapPrefCollection
        End Get
        Set
            Me.popenStreetMapPrefCollection = value
        End Set
    End Property
    
    ''' <summary>
    ''' Reading this property leaves an empty extensionsType behind, which the serializer then
    ''' writes as an empty extensions element.
    ''' </summary>
    <System.Xml.Serialization.XmlIgnoreAttribute()>  _
    Public Property extensions() As extensionsType
        Get
            If (IsNothing(Me.pextensions) = true) Then
                Me.pextensions = New extensionsType
            End If
            Return Me.pextensions
        End Get
        Set
            Me.pextensions = value
        End Set
    End Property
End Class

<System.Serializable(),  _
 System.Xml.Serialization.XmlTypeAttribute([TypeName]:="metadataType",  _
   [Namespace]:="http://www.belrifen.it/xsd/openStreetMapPrefs/1/1"),  _
 System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
Public Class metadataType
    
    <System.Xml.Serialization.XmlElementAttribute(ElementName:="name", IsNullable:=false, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, DataType:="string",  _
     [Namespace]:="http://www.belrifen.it/xsd/openStreetMapPrefs/1/1"),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
    Public pname As String
    
    <System.Xml.Serialization.XmlElementAttribute(ElementName:="desc", IsNullable:=false, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, DataType:="string",  _
     [Namespace]:="http://www.belrifen.it/xsd/openStreetMapPrefs/1/1"),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
    Public pdesc As String
    
    <System.Xml.Serialization.XmlElementAttribute(GetType(personType),  _
     ElementName:="author", IsNullable:=false, Form:=System.Xml.Schema.XmlSchemaForm.Qualified,  _
     [Namespace]:="http://www.belrifen.it/xsd/openStreetMapPrefs/1/1"),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
    Public pauthor As personType
    
    <System.Xml.Serialization.XmlElementAttribute(GetType(copyrightType),  _
     ElementName:="copyright", IsNullable:=false, Form:=System.Xml.Schema.XmlSchemaForm.Qualified,  _
     [Namespace]:="http://www.belrifen.it/xsd/openStreetMapPrefs/1/1"),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
    Public pcopyright As copyrightType
    
    ''' <summary>
    ''' Link entries appear as repeated link elements directly inside metadata, one per list item.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute(GetType(linkType),  _
     ElementName:="link", IsNullable:=false, Form:=System.Xml.Schema.XmlSchemaForm.Qualified,  _
     [Namespace]:="http://www.belrifen.it/xsd/openStreetMapPrefs/1/1"),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
    Public plinkCollection As linkTypeCollection
    
    ''' <summary>
    ''' Serialized as an xs:dateTime value, but whether the time element is written at all depends
    ''' on ptimeSpecified.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute(ElementName:="time", IsNullable:=false, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, DataType:="dateTime",  _
     [Namespace]:="http://www.belrifen.it/xsd/openStreetMapPrefs/1/1"),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
    Public ptime As System.DateTime
    
    ''' <summary>
    ''' XmlSerializer pairs this flag with ptime by the member name followed by Specified. When it
    ''' is False the time element is skipped on write, and on read the serializer sets it True when
    ''' a time element is present; XmlIgnore only keeps the flag itself out of the XML.
    ''' </summary>
    <System.Xml.Serialization.XmlIgnoreAttribute(),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
    Public ptimeSpecified As Boolean
    
    <System.Xml.Serialization.XmlElementAttribute(ElementName:="keywords", IsNullable:=false, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, DataType:="string",  _
     [Namespace]:="http://www.belrifen.it/xsd/openStreetMapPrefs/1/1"),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
    Public pkeywords As String
    
    <System.Xml.Serialization.XmlElementAttribute(GetType(extensionsType),  _
     ElementName:="extensions", IsNullable:=false, Form:=System.Xml.Schema.XmlSchemaForm.Qualified,  _
     [Namespace]:="http://www.belrifen.it/xsd/openStreetMapPrefs/1/1"),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
    Public pextensions As extensionsType
    
    <System.Xml.Serialization.XmlIgnoreAttribute()>  _
    Public Property name() As String
        Get
            Return Me.pname
        End Get
        Set
            Me.pname = value
        End Set
    End Property
    
    <System.Xml.Serialization.XmlIgnoreAttribute()>  _
    Public Property desc() As String
        Get
            Return Me.pdesc
        End Get
        Set
            Me.pdesc = value
        End Set
    End Property
    
    <System.Xml.Serialization.XmlIgnoreAttribute()>  _
    Public Property author() As personType
        Get
            If (IsNothing(Me.pauthor) = true) Then
                Me.pauthor = New personType
            End If
            Return Me.pauthor
        End Get
        Set
            Me.pauthor = value
        End Set
    End Property
    
    <System.Xml.Serialization.XmlIgnoreAttribute()>  _
    Public Property copyright() As copyrightType
        Get
            If (IsNothing(Me.pcopyright) = true) Then
                Me.pcopyright = New copyrightType
            End If
            Return Me.pcopyright
        End Get
        Set
            Me.pcopyright = value
        End Set
    End Property
    
    <System.Xml.Serialization.XmlIgnoreAttribute()>  _
    Public Property linkCollection() As linkTypeCollection
        Get
            If (IsNothing(Me.plinkCollection) = true) Then
                Me.plinkCollection = New linkTypeCollection
            End If
            Return Me.plinkCollection
        End Get
        Set
            Me.plinkCollection = value
        End Set
    End Property
    
    ''' <summary>
    ''' Assigning through this property also marks the time as present so it gets written; assigning
    ''' ptime directly does not.
    ''' </summary>
    <System.Xml.Serialization.XmlIgnoreAttribute()>  _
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
    ''' Converts in both directions so that values set here are stored as local time. For example,
    ''' setting 12:00 of Kind Utc in a zone one hour ahead of UTC stores 13:00 local, and the getter
    ''' turns that back into 12:00. A value of Kind Unspecified is treated as UTC by ToLocalTime and
    ''' as local by ToUniversalTime.
    ''' </summary>
    <System.Xml.Serialization.XmlIgnoreAttribute()>  _
    Public Property timeUtc() As System.DateTime
        Get
            Return Me.ptime.ToUniversalTime
        End Get
        Set
            Me.ptime = value.ToLocalTime
            Me.ptimeSpecified = true
        End Set
    End Property
    
    <System.Xml.Serialization.XmlIgnoreAttribute()>  _
    Public Property keywords() As String
        Get
            Return Me.pkeywords
        End Get
        Set
            Me.pkeywords = value
        End Set
    End Property
    
    <System.Xml.Serialization.XmlIgnoreAttribute()>  _
    Public Property extensions() As extensionsType
        Get
            If (IsNothing(Me.pextensions) = true) Then
                Me.pextensions = New extensionsType
            End If
            Return Me.pextensions
        End Get
        Set
            Me.pextensions = value
        End Set
    End Property
    
    ''' <summary>
    ''' Seeds ptime with the current local time but leaves ptimeSpecified False. A new metadataType
    ''' therefore writes no time element until time or timeUtc is assigned, even though the time
    ''' getter already returns the moment of construction.
    ''' </summary>
    Public Sub New()
        MyBase.New
        Me.ptime = System.DateTime.Now
    End Sub
End Class

''' <summary>
''' Container for arbitrary extra XML placed inside an extensions element.
''' </summary>
<System.Serializable(),  _
 System.Xml.Serialization.XmlTypeAttribute([TypeName]:="extensionsType",  _
   [Namespace]:="http://www.belrifen.it/xsd/openStreetMapPrefs/1/1"),  _
 System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
Public Class extensionsType
    
    ''' <summary>
    ''' Collects every child element of extensions, so content read from a file is kept as
    ''' XmlElement nodes and written back on save; it stays Nothing when there are none.
    ''' </summary>
    <System.Xml.Serialization.XmlAnyElementAttribute()>  _
    Public Any() As System.Xml.XmlElement
End Class

''' <summary>
''' author is mapped to an attribute, while year and license are mapped to child elements.
''' </summary>
<System.Serializable(),  _
 System.Xml.Serialization.XmlTypeAttribute([TypeName]:="copyrightType",  _
   [Namespace]:="http://www.belrifen.it/xsd/openStreetMapPrefs/1/1"),  _
 System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
Public Class copyrightType
    
    <System.Xml.Serialization.XmlAttributeAttribute(AttributeName:="author",  _
     DataType:="string"),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
    Public pauthor As String
    
    ''' <summary>
    ''' Held as text with the gYear schema type; no year arithmetic is done on it here.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute(ElementName:="year", IsNullable:=false, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, DataType:="gYear",  _
     [Namespace]:="http://www.belrifen.it/xsd/openStreetMapPrefs/1/1"),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
    Public pyear As String
    
    ''' <summary>
    ''' The license is kept as an anyURI string, and nothing in this class parses or checks it as a
    ''' URI.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute(ElementName:="license", IsNullable:=false, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, DataType:="anyURI",  _
     [Namespace]:="http://www.belrifen.it/xsd/openStreetMapPrefs/1/1"),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
    Public plicense As String
    
    <System.Xml.Serialization.XmlIgnoreAttribute()>  _
    Public Property author() As String
        Get
            Return Me.pauthor
        End Get
        Set
            Me.pauthor = value
        End Set
    End Property
    
    <System.Xml.Serialization.XmlIgnoreAttribute()>  _
    Public Property year() As String
        Get
            Return Me.pyear
        End Get
        Set
            Me.pyear = value
        End Set
    End Property
    
    <System.Xml.Serialization.XmlIgnoreAttribute()>  _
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
''' Holds an href attribute plus optional text and type child elements; metadata uses it in its link
''' list, and personType uses it for a person's single link.
''' </summary>
<System.Serializable(),  _
 System.Xml.Serialization.XmlTypeAttribute([TypeName]:="linkType",  _
   [Namespace]:="http://www.belrifen.it/xsd/openStreetMapPrefs/1/1"),  _
 System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
Public Class linkType
    
    <System.Xml.Serialization.XmlAttributeAttribute(AttributeName:="href", DataType:="anyURI"),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
    Public phref As String
    
    <System.Xml.Serialization.XmlElementAttribute(ElementName:="text", IsNullable:=false, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, DataType:="string",  _
     [Namespace]:="http://www.belrifen.it/xsd/openStreetMapPrefs/1/1"),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
    Public ptext As String
    
    <System.Xml.Serialization.XmlElementAttribute(ElementName:="type", IsNullable:=false, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, DataType:="string",  _
     [Namespace]:="http://www.belrifen.it/xsd/openStreetMapPrefs/1/1"),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
    Public ptype As String
    
    <System.Xml.Serialization.XmlIgnoreAttribute()>  _
    Public Property href() As String
        Get
            Return Me.phref
        End Get
        Set
            Me.phref = value
        End Set
    End Property
    
    <System.Xml.Serialization.XmlIgnoreAttribute()>  _
    Public Property text() As String
        Get
            Return Me.ptext
        End Get
        Set
            Me.ptext = value
        End Set
    End Property
    
    <System.Xml.Serialization.XmlIgnoreAttribute()>  _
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
''' Stores an address as two separate attributes, id and domain, rather than as one string.
''' </summary>
<System.Serializable(),  _
 System.Xml.Serialization.XmlTypeAttribute([TypeName]:="emailType",  _
   [Namespace]:="http://www.belrifen.it/xsd/openStreetMapPrefs/1/1"),  _
 System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
Public Class emailType
    
    <System.Xml.Serialization.XmlAttributeAttribute(AttributeName:="id", DataType:="string"),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
    Public pid As String
    
    <System.Xml.Serialization.XmlAttributeAttribute(AttributeName:="domain", DataType:="string"),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
    Public pdomain As String
    
    <System.Xml.Serialization.XmlIgnoreAttribute()>  _
    Public Property id() As String
        Get
            Return Me.pid
        End Get
        Set
            Me.pid = value
        End Set
    End Property
    
    <System.Xml.Serialization.XmlIgnoreAttribute()>  _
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
''' Describes the metadata author: a name element plus email and link children, each created empty
''' on first read like the other object members.
''' </summary>
<System.Serializable(),  _
 System.Xml.Serialization.XmlTypeAttribute([TypeName]:="personType",  _
   [Namespace]:="http://www.belrifen.it/xsd/openStreetMapPrefs/1/1"),  _
 System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
Public Class personType
    
    <System.Xml.Serialization.XmlElementAttribute(ElementName:="name", IsNullable:=false, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, DataType:="string",  _
     [Namespace]:="http://www.belrifen.it/xsd/openStreetMapPrefs/1/1"),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
    Public pname As String
    
    <System.Xml.Serialization.XmlElementAttribute(GetType(emailType),  _
     ElementName:="email", IsNullable:=false, Form:=System.Xml.Schema.XmlSchemaForm.Qualified,  _
     [Namespace]:="http://www.belrifen.it/xsd/openStreetMapPrefs/1/1"),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
    Public pemail As emailType
    
    <System.Xml.Serialization.XmlElementAttribute(GetType(linkType),  _
     ElementName:="link", IsNullable:=false, Form:=System.Xml.Schema.XmlSchemaForm.Qualified,  _
     [Namespace]:="http://www.belrifen.it/xsd/openStreetMapPrefs/1/1"),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
    Public plink As linkType
    
    <System.Xml.Serialization.XmlIgnoreAttribute()>  _
    Public Property name() As String
        Get
            Return Me.pname
        End Get
        Set
            Me.pname = value
        End Set
    End Property
    
    <System.Xml.Serialization.XmlIgnoreAttribute()>  _
    Public Property email() As emailType
        Get
            ' Reading email on a person without one creates an empty emailType, which is then
            ' written as an email element with no attributes.
            If (IsNothing(Me.pemail) = true) Then
                Me.pemail = New emailType
            End If
            Return Me.pemail
        End Get
        Set
            Me.pemail = value
        End Set
    End Property
    
    <System.Xml.Serialization.XmlIgnoreAttribute()>  _
    Public Property link() As linkType
        Get
            If (IsNothing(Me.plink) = true) Then
                Me.plink = New linkType
            End If
            Return Me.plink
        End Get
        Set
            Me.plink = value
        End Set
    End Property
End Class

''' <summary>
''' Describes one named entry that owns its features. Besides the featureCollection property, it
''' offers its own list members that all forward to that property, so every call goes through the
''' lazy getter and never meets a Nothing list.
''' </summary>
<System.Serializable(),  _
 System.Xml.Serialization.XmlTypeAttribute([TypeName]:="openStreetMapPrefType",  _
   [Namespace]:="http://www.belrifen.it/xsd/openStreetMapPrefs/1/1"),  _
 System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
Public Class openStreetMapPrefType
    
    <System.Xml.Serialization.XmlAttributeAttribute(AttributeName:="name", DataType:="string"),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
    Public pname As String
    
    <System.Xml.Serialization.XmlElementAttribute(GetType(featureType),  _
     ElementName:="feature", IsNullable:=false, Form:=System.Xml.Schema.XmlSchemaForm.Qualified,  _
     [Namespace]:="http://www.belrifen.it/xsd/openStreetMapPrefs/1/1"),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
    Public pfeatureCollection As featureTypeCollection
    
    ''' <summary>
    ''' DispId -4 is the COM DISPID_NEWENUM slot, so COM clients can enumerate the features; this
    ''' method also lets a VB For Each loop run over the entry itself.
    ''' </summary>
    <System.Runtime.InteropServices.DispIdAttribute(-4)>  _
    Public Function GetEnumerator() As System.Collections.IEnumerator
        Return Me.featureCollection.GetEnumerator
    End Function
    
    ''' <summary>
    ''' Returns whatever featureTypeCollection.Add returns, which is obj itself.
    ''' </summary>
    Public Function Add(obj As featureType) As featureType
        Return Me.featureCollection.Add(obj)
    End Function
    
    ''' <summary>
    ''' Read-only here, so replacing an element goes through featureCollection(index) = value
    ''' instead.
    ''' </summary>
    <System.Xml.Serialization.XmlIgnoreAttribute()>  _
    Default Public ReadOnly Property Item(index As Integer) As featureType
        Get
            Return Me.featureCollection.Item(index)
        End Get
    End Property
    
    <System.Xml.Serialization.XmlIgnoreAttribute()>  _
    Public ReadOnly Property Count() As Integer
        Get
            Return Me.featureCollection.Count
        End Get
    End Property
    
    Public Sub Clear()
        Me.featureCollection.Clear
    End Sub
    
    ''' <summary>
    ''' Looks up the element first, so an out-of-range index throws ArgumentOutOfRangeException
    ''' before anything changes. It then removes by instance, so if the same object sits at several
    ''' positions, the earliest one is removed, which is not necessarily the one at index.
    ''' </summary>
    Public Function Remove(index As Integer) As featureType
        Dim ret1 As featureType
        Dim ret2 As featureType
        ret1 = Me.featureCollection.Item(index)
        ret2 = ret1
        Me.featureCollection.Remove(ret1)
        Return ret2
    End Function
    
    ''' <summary>
    ''' Accepts Object for callers holding untyped references; CType throws InvalidCastException for
    ''' anything that is not a featureType.
    ''' </summary>
    Public Sub Remove(obj As Object)
        Me.featureCollection.Remove(CType(obj,featureType))
    End Sub
    
    <System.Xml.Serialization.XmlIgnoreAttribute()>  _
    Public Property name() As String
        Get
            Return Me.pname
        End Get
        Set
            Me.pname = value
        End Set
    End Property
    
    ''' <summary>
    ''' Created empty on first read; an empty list writes no feature elements, so this only spares
    ''' callers a Nothing check.
    ''' </summary>
    <System.Xml.Serialization.XmlIgnoreAttribute()>  _
    Public Property featureCollection() As featureTypeCollection
        Get
            If (IsNothing(Me.pfeatureCollection) = true) Then
                Me.pfeatureCollection = New featureTypeCollection
            End If
            Return Me.pfeatureCollection
        End Get
        Set
            Me.pfeatureCollection = value
        End Set
    End Property
End Class

''' <summary>
''' Represents one key/value pair, written as two attributes on a feature element.
''' </summary>
<System.Serializable(),  _
 System.Xml.Serialization.XmlTypeAttribute([TypeName]:="featureType",  _
   [Namespace]:="http://www.belrifen.it/xsd/openStreetMapPrefs/1/1"),  _
 System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
Public Class featureType
    
    <System.Xml.Serialization.XmlAttributeAttribute(AttributeName:="key", DataType:="string"),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
    Public pkey As String
    
    <System.Xml.Serialization.XmlAttributeAttribute(AttributeName:="value", DataType:="string"),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
    Public pvalue As String
    
    <System.Xml.Serialization.XmlIgnoreAttribute()>  _
    Public Property key() As String
        Get
            Return Me.pkey
        End Get
        Set
            Me.pkey = value
        End Set
    End Property
    
    <System.Xml.Serialization.XmlIgnoreAttribute()>  _
    Public Property value() As String
        Get
            Return Me.pvalue
        End Get
        Set
            Me.pvalue = value
        End Set
    End Property
End Class

''' <summary>
''' The only class in this namespace with XmlRootAttribute, so it is the type to give XmlSerializer
''' for whole documents; it inherits all content from openStreetMapPrefsType and only fixes the root
''' element name and namespace.
''' </summary>
<System.Serializable(),  _
 System.Xml.Serialization.XmlRootAttribute(ElementName:="openStreetMapPrefs",  _
   [Namespace]:="http://www.belrifen.it/xsd/openStreetMapPrefs/1/1", IsNullable:=false)>  _
Public Class openStreetMapPrefs
    Inherits XsdOpenStreetMapPrefs.openStreetMapPrefsType
End Class

End Namespace
