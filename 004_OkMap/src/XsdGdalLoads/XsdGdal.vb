' Defines the object model that XmlSerializer maps onto a gdalLoads XML document. The root holds
' version and creator attributes, an optional metadata block, a list of gdalLoad entries and an
' extensions block of arbitrary elements. Each class keeps its serialized data in public fields
' prefixed with p and exposes XmlIgnore properties over them, so each value is written only once.
' Properties of object type create an empty instance on first read, which lets callers chain into
' nested parts without null checks. Lists are typed ArrayList subclasses whose items are written
' as repeated sibling elements.
Option Explicit On
Imports System.Xml
Imports System.Xml.Serialization
Imports System.ComponentModel
Namespace XsdGdalLoads
<System.SerializableAttribute>
<System.ComponentModel.EditorBrowsableAttribute(ComponentModel.EditorBrowsableState.Advanced)>
Public Class linkTypeCollection : Inherits ArrayList
    ''' <summary>
    ''' Appends obj and returns that same instance, so a call can be chained straight into setting
    ''' its properties.
    ''' </summary>
    Function Add(obj As linkType) As linkType
        MyBase.Add(obj)
        Return obj
    End Function

    ''' <summary>
    ''' Creates a default linkType, stores it and hands it back; whatever the caller then sets on
    ''' the returned object is what sits in the list.
    ''' </summary>
    Function Add() As linkType
        Return Add(New linkType())
    End Function

    ''' <summary>
    ''' The index must be from 0 to Count, or ArrayList throws ArgumentOutOfRangeException; items at
    ''' and after the index shift up by one.
    ''' </summary>
    Sub Insert(index As Integer, obj As linkType)
        MyBase.Insert(index, obj)
    End Sub

    ''' <summary>
    ''' Removes the first element equal to obj. linkType does not override Equals, so this is a
    ''' reference match, and an obj that is not in the list is ignored without error.
    ''' </summary>
    Sub Remove(obj As linkType)
        MyBase.Remove(obj)
    End Sub
    ''' <summary>
    ''' The typed indexer gives callers linkType instead of Object. The cast throws
    ''' InvalidCastException if some other object reached the list through a base ArrayList call,
    ''' and an index outside 0 to Count-1 throws ArgumentOutOfRangeException.
    ''' </summary>
    Default Public Overloads Property Item(index As Integer) As linkType
        Get
            Return CType(MyBase.Item(index), linkType)
        End Get
        Set(value As linkType)
            MyBase.Item(index) = value
        End Set
    End Property

End Class


<System.SerializableAttribute>
<System.ComponentModel.EditorBrowsableAttribute(ComponentModel.EditorBrowsableState.Advanced)>
Public Class gdalLoadTypeCollection : Inherits ArrayList
    Function Add(obj As gdalLoadType) As gdalLoadType
        MyBase.Add(obj)
        Return obj
    End Function

    ''' <summary>
    ''' Returns the newly stored entry so the caller can fill in its format, extension, command and
    ''' params in place.
    ''' </summary>
    Function Add() As gdalLoadType
        Return Add(New gdalLoadType())
    End Function

    Sub Insert(index As Integer, obj As gdalLoadType)
        MyBase.Insert(index, obj)
    End Sub

    Sub Remove(obj As gdalLoadType)
        MyBase.Remove(obj)
    End Sub
    ''' <summary>
    ''' Element i is the (i+1)th gdalLoad element in document order; the cast fails the same way as
    ''' the linkType indexer.
    ''' </summary>
    Default Public Overloads Property Item(index As Integer) As gdalLoadType
        Get
            Return CType(MyBase.Item(index), gdalLoadType)
        End Get
        Set(value As gdalLoadType)
            MyBase.Item(index) = value
        End Set
    End Property

End Class


<System.SerializableAttribute>
<System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.okmap.it/xsd/gdalLoads/1/1", TypeName:="gdalLoadsType")>
<System.ComponentModel.EditorBrowsableAttribute(ComponentModel.EditorBrowsableState.Advanced)>
Public Class gdalLoadsType

    ''' <summary>
    ''' Written as the version attribute of the root element; the serializer leaves the attribute
    ''' out when the field is Nothing.
    ''' </summary>
    <System.Xml.Serialization.XmlAttributeAttribute(AttributeName:="version", DataType:="string")>
    <System.ComponentModel.EditorBrowsableAttribute(ComponentModel.EditorBrowsableState.Advanced)>
    Public pversion As String

    <System.Xml.Serialization.XmlAttributeAttribute(AttributeName:="creator", DataType:="string")>
    <System.ComponentModel.EditorBrowsableAttribute(ComponentModel.EditorBrowsableState.Advanced)>
    Public pcreator As String

    ''' <summary>
    ''' Optional single metadata child. IsNullable False means a Nothing value produces no element
    ''' at all rather than an xsi:nil one.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute(ElementName:="metadata", Type:=GetType(metadataType), Form:=System.Xml.Schema.XmlSchemaForm.Qualified, [Namespace]:="http://www.okmap.it/xsd/gdalLoads/1/1", IsNullable:=False)>
    <System.ComponentModel.EditorBrowsableAttribute(ComponentModel.EditorBrowsableState.Advanced)>
    Public pmetadata As metadataType

    ''' <summary>
    ''' The collection field carries XmlElement rather than XmlArray, so each entry becomes its own
    ''' gdalLoad element directly under the root with no wrapping element. An empty or Nothing
    ''' collection writes none.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute(ElementName:="gdalLoad", Type:=GetType(gdalLoadType), Form:=System.Xml.Schema.XmlSchemaForm.Qualified, [Namespace]:="http://www.okmap.it/xsd/gdalLoads/1/1", IsNullable:=False)>
    <System.ComponentModel.EditorBrowsableAttribute(ComponentModel.EditorBrowsableState.Advanced)>
    Public pgdalLoadCollection As gdalLoadTypeCollection

    <System.Xml.Serialization.XmlElementAttribute(ElementName:="extensions", Type:=GetType(extensionsType), Form:=System.Xml.Schema.XmlSchemaForm.Qualified, [Namespace]:="http://www.okmap.it/xsd/gdalLoads/1/1", IsNullable:=False)>
    <System.ComponentModel.EditorBrowsableAttribute(ComponentModel.EditorBrowsableState.Advanced)>
    Public pextensions As extensionsType

    ''' <summary>
    ''' XmlIgnore keeps the serializer from writing this property as well as the field it wraps.
    ''' Every wrapper property in these classes follows this rule.
    ''' </summary>
    <System.Xml.Serialization.XmlIgnoreAttribute()>
    Public Property version As String
        Get
            Return Me.pversion
        End Get
        Set(value As String)
            Me.pversion = value
        End Set
    End Property

    <System.Xml.Serialization.XmlIgnoreAttribute()>
    Public Property creator As String
        Get
            Return Me.pcreator
        End Get
        Set(value As String)
            Me.pcreator = value
        End Set
    End Property

    <System.Xml.Serialization.XmlIgnoreAttribute()>
    Public Property metadata As metadataType
        Get
            ' Reading this on a fresh instance stores a new empty metadataType, so a later
            ' serialization writes an empty metadata element even if nothing was set on it.
            ' Assigning Nothing through the setter drops it until the next read.
            If (Not (Me.pmetadata) Is Nothing) Then
                Return Me.pmetadata
            Else
                Me.pmetadata = New metadataType
                Return Me.pmetadata
            End If
        End Get
        Set(value As metadataType)
            Me.pmetadata = value
        End Set
    End Property

    <System.Xml.Serialization.XmlIgnoreAttribute()>
    Public Property gdalLoadCollection As gdalLoadTypeCollection
        Get
            ' Returns the stored list, or creates and stores an empty one, so
            ' gdalLoadCollection.Add works on a newly constructed root; an empty list yields no
            ' gdalLoad elements.
            If (Not (Me.pgdalLoadCollection) Is Nothing) Then
                Return Me.pgdalLoadCollection
            Else
                Me.pgdalLoadCollection = New gdalLoadTypeCollection
                Return Me.pgdalLoadCollection
            End If
        End Get
        Set(value As gdalLoadTypeCollection)
            Me.pgdalLoadCollection = value
        End Set
    End Property

    <System.Xml.Serialization.XmlIgnoreAttribute()>
    Public Property extensions As extensionsType
        Get
            ' Same lazy creation; an extensionsType created here is written as an empty extensions
            ' element.
            If (Not (Me.pextensions) Is Nothing) Then
                Return Me.pextensions
            Else
                Me.pextensions = New extensionsType
                Return Me.pextensions
            End If
        End Get
        Set(value As extensionsType)
            Me.pextensions = value
        End Set
    End Property
End Class

<System.SerializableAttribute>
<System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.okmap.it/xsd/gdalLoads/1/1", TypeName:="metadataType")>
<System.ComponentModel.EditorBrowsableAttribute(ComponentModel.EditorBrowsableState.Advanced)>
Public Class metadataType

    <System.Xml.Serialization.XmlElementAttribute(ElementName:="name", DataType:="string", Form:=System.Xml.Schema.XmlSchemaForm.Qualified, [Namespace]:="http://www.okmap.it/xsd/gdalLoads/1/1", IsNullable:=False)>
    <System.ComponentModel.EditorBrowsableAttribute(ComponentModel.EditorBrowsableState.Advanced)>
    Public pname As String

    <System.Xml.Serialization.XmlElementAttribute(ElementName:="desc", DataType:="string", Form:=System.Xml.Schema.XmlSchemaForm.Qualified, [Namespace]:="http://www.okmap.it/xsd/gdalLoads/1/1", IsNullable:=False)>
    <System.ComponentModel.EditorBrowsableAttribute(ComponentModel.EditorBrowsableState.Advanced)>
    Public pdesc As String

    ''' <summary>
    ''' Nested person element; IsNullable False means Nothing writes no author element.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute(ElementName:="author", Type:=GetType(personType), Form:=System.Xml.Schema.XmlSchemaForm.Qualified, [Namespace]:="http://www.okmap.it/xsd/gdalLoads/1/1", IsNullable:=False)>
    <System.ComponentModel.EditorBrowsableAttribute(ComponentModel.EditorBrowsableState.Advanced)>
    Public pauthor As personType

    <System.Xml.Serialization.XmlElementAttribute(ElementName:="copyright", Type:=GetType(copyrightType), Form:=System.Xml.Schema.XmlSchemaForm.Qualified, [Namespace]:="http://www.okmap.it/xsd/gdalLoads/1/1", IsNullable:=False)>
    <System.ComponentModel.EditorBrowsableAttribute(ComponentModel.EditorBrowsableState.Advanced)>
    Public pcopyright As copyrightType

    ''' <summary>
    ''' Links repeat as sibling link elements inside metadata, the same inline-list mapping the root
    ''' uses for gdalLoad.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute(ElementName:="link", Type:=GetType(linkType), Form:=System.Xml.Schema.XmlSchemaForm.Qualified, [Namespace]:="http://www.okmap.it/xsd/gdalLoads/1/1", IsNullable:=False)>
    <System.ComponentModel.EditorBrowsableAttribute(ComponentModel.EditorBrowsableState.Advanced)>
    Public plinkCollection As linkTypeCollection

    ''' <summary>
    ''' Starts at the local clock reading taken at construction, but the element is written only
    ''' once ptimeSpecified is true, so an untouched instance emits no time element. On read, the
    ''' serializer sets ptimeSpecified when a time element is present.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute(ElementName:="time", DataType:="dateTime", Form:=System.Xml.Schema.XmlSchemaForm.Qualified, [Namespace]:="http://www.okmap.it/xsd/gdalLoads/1/1", IsNullable:=False)>
    <System.ComponentModel.EditorBrowsableAttribute(ComponentModel.EditorBrowsableState.Advanced)>
    Public ptime As System.DateTime = DateTime.Now

    ''' <summary>
    ''' XmlSerializer pairs this flag with ptime by name: false suppresses the time element. The
    ''' time and timeUtc setters turn it on, and nothing here turns it back off.
    ''' </summary>
    <System.Xml.Serialization.XmlIgnoreAttribute()>
    <System.ComponentModel.EditorBrowsableAttribute(ComponentModel.EditorBrowsableState.Advanced)>
    Public ptimeSpecified As Boolean

    <System.Xml.Serialization.XmlElementAttribute(ElementName:="keywords", DataType:="string", Form:=System.Xml.Schema.XmlSchemaForm.Qualified, [Namespace]:="http://www.okmap.it/xsd/gdalLoads/1/1", IsNullable:=False)>
    <System.ComponentModel.EditorBrowsableAttribute(ComponentModel.EditorBrowsableState.Advanced)>
    Public pkeywords As String

    <System.Xml.Serialization.XmlElementAttribute(ElementName:="extensions", Type:=GetType(extensionsType), Form:=System.Xml.Schema.XmlSchemaForm.Qualified, [Namespace]:="http://www.okmap.it/xsd/gdalLoads/1/1", IsNullable:=False)>
    <System.ComponentModel.EditorBrowsableAttribute(ComponentModel.EditorBrowsableState.Advanced)>
    Public pextensions As extensionsType

    <System.Xml.Serialization.XmlIgnoreAttribute()>
    Public Property name As String
        Get
            Return Me.pname
        End Get
        Set(value As String)
            Me.pname = value
        End Set
    End Property

    <System.Xml.Serialization.XmlIgnoreAttribute()>
    Public Property desc As String
        Get
            Return Me.pdesc
        End Get
        Set(value As String)
            Me.pdesc = value
        End Set
    End Property

    <System.Xml.Serialization.XmlIgnoreAttribute()>
    Public Property author As personType
        Get
            ' The first read creates and keeps an empty personType, which then serializes as an
            ' empty author element.
            If (Not (Me.pauthor) Is Nothing) Then
                Return Me.pauthor
            Else
                Me.pauthor = New personType
                Return Me.pauthor
            End If
        End Get
        Set(value As personType)
            Me.pauthor = value
        End Set
    End Property

    <System.Xml.Serialization.XmlIgnoreAttribute()>
    Public Property copyright As copyrightType
        Get
            If (Not (Me.pcopyright) Is Nothing) Then
                Return Me.pcopyright
            Else
                Me.pcopyright = New copyrightType
                Return Me.pcopyright
            End If
        End Get
        Set(value As copyrightType)
            Me.pcopyright = value
        End Set
    End Property

    <System.Xml.Serialization.XmlIgnoreAttribute()>
    Public Property linkCollection As linkTypeCollection
        Get
            ' Creating the list here is harmless for output, since an empty list writes no link
            ' elements.
            If (Not (Me.plinkCollection) Is Nothing) Then
                Return Me.plinkCollection
            Else
                Me.plinkCollection = New linkTypeCollection
                Return Me.plinkCollection
            End If
        End Get
        Set(value As linkTypeCollection)
            Me.plinkCollection = value
        End Set
    End Property

    ''' <summary>
    ''' Setting through this property marks the value for output. Assigning ptime directly does not,
    ''' so such a value stays unwritten unless ptimeSpecified is also set.
    ''' </summary>
    <System.Xml.Serialization.XmlIgnoreAttribute()>
    Public Property time As System.DateTime
        Get
            Return Me.ptime
        End Get
        Set(value As System.DateTime)
            Me.ptime = value
            Me.ptimeSpecified = true
        End Set
    End Property

    ''' <summary>
    ''' UTC view of the stored local time. With the machine at UTC+2, assigning 10:00 UTC stores
    ''' 12:00 local, and reading timeUtc gives 10:00 again. ToLocalTime treats a value of
    ''' Unspecified kind as UTC.
    ''' </summary>
    <System.Xml.Serialization.XmlIgnoreAttribute()>
    Public Property timeUtc As System.DateTime
        Get
            Return Me.ptime.ToUniversalTime()
        End Get
        Set(value As System.DateTime)
            Me.ptime = value.ToLocalTime()
            Me.ptimeSpecified = true
        End Set
    End Property

    <System.Xml.Serialization.XmlIgnoreAttribute()>
    Public Property keywords As String
        Get
            Return Me.pkeywords
        End Get
        Set(value As String)
            Me.pkeywords = value
        End Set
    End Property

    <System.Xml.Serialization.XmlIgnoreAttribute()>
    Public Property extensions As extensionsType
        Get
            ' Same lazy creation as the root's extensions, with the same empty-element effect.
            If (Not (Me.pextensions) Is Nothing) Then
                Return Me.pextensions
            Else
                Me.pextensions = New extensionsType
                Return Me.pextensions
            End If
        End Get
        Set(value As extensionsType)
            Me.pextensions = value
        End Set
    End Property
End Class

<System.SerializableAttribute>
<System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.okmap.it/xsd/gdalLoads/1/1", TypeName:="extensionsType")>
<System.ComponentModel.EditorBrowsableAttribute(ComponentModel.EditorBrowsableState.Advanced)>
Public Class extensionsType

    ''' <summary>
    ''' XmlAnyElement gathers every child element of extensions into this array on read and writes
    ''' them back on save, so foreign elements survive a load and save. The field is Nothing when
    ''' there were none.
    ''' </summary>
    <System.Xml.Serialization.XmlAnyElementAttribute()>
    Public Any() As System.Xml.XmlElement

End Class

<System.SerializableAttribute>
<System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.okmap.it/xsd/gdalLoads/1/1", TypeName:="copyrightType")>
<System.ComponentModel.EditorBrowsableAttribute(ComponentModel.EditorBrowsableState.Advanced)>
Public Class copyrightType

    <System.Xml.Serialization.XmlAttributeAttribute(AttributeName:="author", DataType:="string")>
    <System.ComponentModel.EditorBrowsableAttribute(ComponentModel.EditorBrowsableState.Advanced)>
    Public pauthor As String

    ''' <summary>
    ''' Held as a string labeled with the schema gYear type; no conversion to a number takes place
    ''' here.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute(ElementName:="year", DataType:="gYear", Form:=System.Xml.Schema.XmlSchemaForm.Qualified, [Namespace]:="http://www.okmap.it/xsd/gdalLoads/1/1", IsNullable:=False)>
    <System.ComponentModel.EditorBrowsableAttribute(ComponentModel.EditorBrowsableState.Advanced)>
    Public pyear As String

    ''' <summary>
    ''' An anyURI string; nothing in this class checks that it parses as a URI.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute(ElementName:="license", DataType:="anyURI", Form:=System.Xml.Schema.XmlSchemaForm.Qualified, [Namespace]:="http://www.okmap.it/xsd/gdalLoads/1/1", IsNullable:=False)>
    <System.ComponentModel.EditorBrowsableAttribute(ComponentModel.EditorBrowsableState.Advanced)>
    Public plicense As String

    <System.Xml.Serialization.XmlIgnoreAttribute()>
    Public Property author As String
        Get
            Return Me.pauthor
        End Get
        Set(value As String)
            Me.pauthor = value
        End Set
    End Property

    <System.Xml.Serialization.XmlIgnoreAttribute()>
    Public Property year As String
        Get
            Return Me.pyear
        End Get
        Set(value As String)
            Me.pyear = value
        End Set
    End Property

    <System.Xml.Serialization.XmlIgnoreAttribute()>
    Public Property license As String
        Get
            Return Me.plicense
        End Get
        Set(value As String)
            Me.plicense = value
        End Set
    End Property
End Class

<System.SerializableAttribute>
<System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.okmap.it/xsd/gdalLoads/1/1", TypeName:="linkType")>
<System.ComponentModel.EditorBrowsableAttribute(ComponentModel.EditorBrowsableState.Advanced)>
Public Class linkType

    <System.Xml.Serialization.XmlAttributeAttribute(AttributeName:="href", DataType:="anyURI")>
    <System.ComponentModel.EditorBrowsableAttribute(ComponentModel.EditorBrowsableState.Advanced)>
    Public phref As String

    <System.Xml.Serialization.XmlElementAttribute(ElementName:="text", DataType:="string", Form:=System.Xml.Schema.XmlSchemaForm.Qualified, [Namespace]:="http://www.okmap.it/xsd/gdalLoads/1/1", IsNullable:=False)>
    <System.ComponentModel.EditorBrowsableAttribute(ComponentModel.EditorBrowsableState.Advanced)>
    Public ptext As String

    <System.Xml.Serialization.XmlElementAttribute(ElementName:="type", DataType:="string", Form:=System.Xml.Schema.XmlSchemaForm.Qualified, [Namespace]:="http://www.okmap.it/xsd/gdalLoads/1/1", IsNullable:=False)>
    <System.ComponentModel.EditorBrowsableAttribute(ComponentModel.EditorBrowsableState.Advanced)>
    Public ptype As String

    <System.Xml.Serialization.XmlIgnoreAttribute()>
    Public Property href As String
        Get
            Return Me.phref
        End Get
        Set(value As String)
            Me.phref = value
        End Set
    End Property

    <System.Xml.Serialization.XmlIgnoreAttribute()>
    Public Property text As String
        Get
            Return Me.ptext
        End Get
        Set(value As String)
            Me.ptext = value
        End Set
    End Property

    <System.Xml.Serialization.XmlIgnoreAttribute()>
    Public Property type As String
        Get
            Return Me.ptype
        End Get
        Set(value As String)
            Me.ptype = value
        End Set
    End Property
End Class

<System.SerializableAttribute>
<System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.okmap.it/xsd/gdalLoads/1/1", TypeName:="emailType")>
<System.ComponentModel.EditorBrowsableAttribute(ComponentModel.EditorBrowsableState.Advanced)>
Public Class emailType

    <System.Xml.Serialization.XmlAttributeAttribute(AttributeName:="id", DataType:="string")>
    <System.ComponentModel.EditorBrowsableAttribute(ComponentModel.EditorBrowsableState.Advanced)>
    Public pid As String

    <System.Xml.Serialization.XmlAttributeAttribute(AttributeName:="domain", DataType:="string")>
    <System.ComponentModel.EditorBrowsableAttribute(ComponentModel.EditorBrowsableState.Advanced)>
    Public pdomain As String

    <System.Xml.Serialization.XmlIgnoreAttribute()>
    Public Property id As String
        Get
            Return Me.pid
        End Get
        Set(value As String)
            Me.pid = value
        End Set
    End Property

    <System.Xml.Serialization.XmlIgnoreAttribute()>
    Public Property domain As String
        Get
            Return Me.pdomain
        End Get
        Set(value As String)
            Me.pdomain = value
        End Set
    End Property
End Class

<System.SerializableAttribute>
<System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.okmap.it/xsd/gdalLoads/1/1", TypeName:="personType")>
<System.ComponentModel.EditorBrowsableAttribute(ComponentModel.EditorBrowsableState.Advanced)>
Public Class personType

    <System.Xml.Serialization.XmlElementAttribute(ElementName:="name", DataType:="string", Form:=System.Xml.Schema.XmlSchemaForm.Qualified, [Namespace]:="http://www.okmap.it/xsd/gdalLoads/1/1", IsNullable:=False)>
    <System.ComponentModel.EditorBrowsableAttribute(ComponentModel.EditorBrowsableState.Advanced)>
    Public pname As String

    <System.Xml.Serialization.XmlElementAttribute(ElementName:="email", Type:=GetType(emailType), Form:=System.Xml.Schema.XmlSchemaForm.Qualified, [Namespace]:="http://www.okmap.it/xsd/gdalLoads/1/1", IsNullable:=False)>
    <System.ComponentModel.EditorBrowsableAttribute(ComponentModel.EditorBrowsableState.Advanced)>
    Public pemail As emailType

    <System.Xml.Serialization.XmlElementAttribute(ElementName:="link", Type:=GetType(linkType), Form:=System.Xml.Schema.XmlSchemaForm.Qualified, [Namespace]:="http://www.okmap.it/xsd/gdalLoads/1/1", IsNullable:=False)>
    <System.ComponentModel.EditorBrowsableAttribute(ComponentModel.EditorBrowsableState.Advanced)>
    Public plink As linkType

    <System.Xml.Serialization.XmlIgnoreAttribute()>
    Public Property name As String
        Get
            Return Me.pname
        End Get
        Set(value As String)
            Me.pname = value
        End Set
    End Property

    <System.Xml.Serialization.XmlIgnoreAttribute()>
    Public Property email As emailType
        Get
            ' Lazy creation, so code such as email.id can be set directly; once read, an empty
            ' email element is written.
            If (Not (Me.pemail) Is Nothing) Then
                Return Me.pemail
            Else
                Me.pemail = New emailType
                Return Me.pemail
            End If
        End Get
        Set(value As emailType)
            Me.pemail = value
        End Set
    End Property

    <System.Xml.Serialization.XmlIgnoreAttribute()>
    Public Property link As linkType
        Get
            ' A single link, not a collection, unlike metadata; it is created lazily on read like
            ' email.
            If (Not (Me.plink) Is Nothing) Then
                Return Me.plink
            Else
                Me.plink = New linkType
                Return Me.plink
            End If
        End Get
        Set(value As linkType)
            Me.plink = value
        End Set
    End Property
End Class

<System.SerializableAttribute>
<System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.okmap.it/xsd/gdalLoads/1/1", TypeName:="gdalLoadType")>
<System.ComponentModel.EditorBrowsableAttribute(ComponentModel.EditorBrowsableState.Advanced)>
Public Class gdalLoadType

    <System.Xml.Serialization.XmlElementAttribute(ElementName:="fileFormat", DataType:="string", Form:=System.Xml.Schema.XmlSchemaForm.Qualified, [Namespace]:="http://www.okmap.it/xsd/gdalLoads/1/1", IsNullable:=False)>
    <System.ComponentModel.EditorBrowsableAttribute(ComponentModel.EditorBrowsableState.Advanced)>
    Public pfileFormat As String

    <System.Xml.Serialization.XmlElementAttribute(ElementName:="fileExtension", DataType:="string", Form:=System.Xml.Schema.XmlSchemaForm.Qualified, [Namespace]:="http://www.okmap.it/xsd/gdalLoads/1/1", IsNullable:=False)>
    <System.ComponentModel.EditorBrowsableAttribute(ComponentModel.EditorBrowsableState.Advanced)>
    Public pfileExtension As String

    <System.Xml.Serialization.XmlElementAttribute(ElementName:="command", DataType:="string", Form:=System.Xml.Schema.XmlSchemaForm.Qualified, [Namespace]:="http://www.okmap.it/xsd/gdalLoads/1/1", IsNullable:=False)>
    <System.ComponentModel.EditorBrowsableAttribute(ComponentModel.EditorBrowsableState.Advanced)>
    Public pcommand As String

    <System.Xml.Serialization.XmlElementAttribute(ElementName:="params", DataType:="string", Form:=System.Xml.Schema.XmlSchemaForm.Qualified, [Namespace]:="http://www.okmap.it/xsd/gdalLoads/1/1", IsNullable:=False)>
    <System.ComponentModel.EditorBrowsableAttribute(ComponentModel.EditorBrowsableState.Advanced)>
    Public pparams As String

    <System.Xml.Serialization.XmlIgnoreAttribute()>
    Public Property fileFormat As String
        Get
            Return Me.pfileFormat
        End Get
        Set(value As String)
            Me.pfileFormat = value
        End Set
    End Property

    <System.Xml.Serialization.XmlIgnoreAttribute()>
    Public Property fileExtension As String
        Get
            Return Me.pfileExtension
        End Get
        Set(value As String)
            Me.pfileExtension = value
        End Set
    End Property

    <System.Xml.Serialization.XmlIgnoreAttribute()>
    Public Property command As String
        Get
            Return Me.pcommand
        End Get
        Set(value As String)
            Me.pcommand = value
        End Set
    End Property

    <System.Xml.Serialization.XmlIgnoreAttribute()>
    Public Property params As String
        Get
            Return Me.pparams
        End Get
        Set(value As String)
            Me.pparams = value
        End Set
    End Property
End Class

<System.SerializableAttribute>
<System.Xml.Serialization.XmlRootAttribute(ElementName:="gdalLoads", [Namespace]:="http://www.okmap.it/xsd/gdalLoads/1/1", IsNullable:=False)>
Public Class gdalLoads : Inherits gdalLoadsType

End Class
End Namespace
