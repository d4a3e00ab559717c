Namespace XsdProjections
''' <summary>
''' Document metadata block. XmlSerializer maps only the p-prefixed public fields. Every element is
''' qualified with the projections 1/1 namespace, so a file whose elements use a different namespace
''' loads with these fields left empty.
''' </summary>
<System.Serializable(),  _
 System.Xml.Serialization.XmlTypeAttribute(TypeName:="metadataType", _
 [Namespace]:="http://www.maptool.example/xsd/projections/1/1"),  _
 System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
Public Class metadataType
    ''' <summary>
    ''' Serialized as &lt;name&gt;. Because IsNullable is false, a Nothing value is left out of the
    ''' output rather than written as nil, while an empty string is written as an empty element.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute(ElementName:="name", IsNullable:=false, DataType:="string", [Namespace]:="http://www.maptool.example/xsd/projections/1/1", Form:=System.Xml.Schema.XmlSchemaForm.Qualified), _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
    Public pname As String
    ''' <summary>
    ''' Same rules as pname, under the element &lt;desc&gt;.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute(ElementName:="desc", IsNullable:=false, DataType:="string", [Namespace]:="http://www.maptool.example/xsd/projections/1/1", Form:=System.Xml.Schema.XmlSchemaForm.Qualified), _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
    Public pdesc As String
    ''' <summary>
    ''' Nested &lt;author&gt; element. Test this field, not the author property, to learn whether an
    ''' author is present, since the property creates one on read.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute(GetType(personType), ElementName:="author", IsNullable:=false, [Namespace]:="http://www.maptool.example/xsd/projections/1/1", Form:=System.Xml.Schema.XmlSchemaForm.Qualified), _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
    Public pauthor As personType
    <System.Xml.Serialization.XmlElementAttribute(GetType(copyrightType), ElementName:="copyright", IsNullable:=false, [Namespace]:="http://www.maptool.example/xsd/projections/1/1", Form:=System.Xml.Schema.XmlSchemaForm.Qualified), _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
    Public pcopyright As copyrightType
    ''' <summary>
    ''' The field is a collection and the attribute names linkType as its item type, so
    ''' XmlSerializer writes each entry as its own &lt;link&gt; sibling with no wrapping element. On
    ''' reading, it gathers the &lt;link&gt; elements at this level into the collection.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute(GetType(linkType), ElementName:="link", IsNullable:=false, [Namespace]:="http://www.maptool.example/xsd/projections/1/1", Form:=System.Xml.Schema.XmlSchemaForm.Qualified), _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
    Public plinkCollection As linkTypeCollection
    ''' <summary>
    ''' Starts out holding the local clock time when the object is built, but that value alone is
    ''' not written, because output depends on ptimeSpecified, which starts False. DataType dateTime
    ''' makes the serializer use the xsd:dateTime text form.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute(ElementName:="time", IsNullable:=false, DataType:="dateTime", [Namespace]:="http://www.maptool.example/xsd/projections/1/1", Form:=System.Xml.Schema.XmlSchemaForm.Qualified), _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
    Public ptime As DateTime = DateTime.Now
    ''' <summary>
    ''' XmlSerializer's Specified convention: a Boolean named after a field plus Specified decides
    ''' whether that field is emitted, and the serializer sets it to True when it finds the element
    ''' on reading. XmlIgnore keeps the flag itself out of the XML. Writing ptime directly leaves
    ''' this flag unchanged.
    ''' </summary>
    <System.Xml.Serialization.XmlIgnoreAttribute(), _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
    Public ptimeSpecified As Boolean
    ''' <summary>
    ''' Keywords are kept as one string in a single &lt;keywords&gt; element; nothing here splits or
    ''' joins them.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute(ElementName:="keywords", IsNullable:=false, DataType:="string", [Namespace]:="http://www.maptool.example/xsd/projections/1/1", Form:=System.Xml.Schema.XmlSchemaForm.Qualified), _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
    Public pkeywords As String
    ''' <summary>
    ''' &lt;extensions&gt; container that holds XML elements this model does not define.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute(GetType(extensionsType), ElementName:="extensions", IsNullable:=false, [Namespace]:="http://www.maptool.example/xsd/projections/1/1", Form:=System.Xml.Schema.XmlSchemaForm.Qualified), _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
    Public pextensions As extensionsType
    ''' <summary>
    ''' The properties carry XmlIgnore so the serializer maps each value once, through its field.
    ''' Without it the property would be mapped as well, and for name that would clash with the
    ''' field's element of the same name.
    ''' </summary>
    <System.Xml.Serialization.XmlIgnoreAttribute()> _
    Public Property name() As String
        Get
            Return Me.pname
        End Get
        Set(ByVal value As String)
            Me.pname = value
        End Set
    End Property
    <System.Xml.Serialization.XmlIgnoreAttribute()> _
    Public Property desc() As String
        Get
            Return Me.pdesc
        End Get
        Set(ByVal value As String)
            Me.pdesc = value
        End Set
    End Property
    <System.Xml.Serialization.XmlIgnoreAttribute()> _
    Public Property author() As personType
        Get
            ' Lazy creation: the first read stores a new empty personType, so callers can write
            ' author.name without a null check. As a side effect, after any read pauthor is no
            ' longer Nothing, and an <author> element is written even if nothing was filled in.
            If (Me.pauthor Is Nothing) Then
                Me.pauthor = New personType
            End If
            Return Me.pauthor
        End Get
        Set(ByVal value As personType)
            ' Assigning Nothing removes <author> from the output until the getter is read again.
            Me.pauthor = value
        End Set
    End Property
    <System.Xml.Serialization.XmlIgnoreAttribute()> _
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
    <System.Xml.Serialization.XmlIgnoreAttribute()> _
    Public Property linkCollection() As linkTypeCollection
        Get
            ' Lazy creation lets callers add links straight away. Unlike author, an untouched new
            ' collection adds nothing to the output, because a collection with no entries produces
            ' no <link> elements.
            If (Me.plinkCollection Is Nothing) Then
                Me.plinkCollection = New linkTypeCollection
            End If
            Return Me.plinkCollection
        End Get
        Set(ByVal value As linkTypeCollection)
            ' Assigning Nothing clears all links; the next getter call then creates a fresh, empty
            ' collection.
            Me.plinkCollection = value
        End Set
    End Property
    <System.Xml.Serialization.XmlIgnoreAttribute()> _
    Public Property time() As DateTime
        Get
            Return Me.ptime
        End Get
        Set(ByVal value As DateTime)
            Me.ptime = value
            ' Raising the flag here is what makes a set time appear in the output. For example, a
            ' new object serializes with no <time> element even though ptime holds its
            ' construction time. After time is assigned, even the same value, the element is
            ' written.
            Me.ptimeSpecified = true
        End Set
    End Property
    <System.Xml.Serialization.XmlIgnoreAttribute()> _
    Public Property timeUtc() As DateTime
        Get
            ' Converts on each read instead of storing a second copy. ToUniversalTime treats a
            ' Local or Unspecified value as local time, so on a machine at UTC+2 a stored 14:00
            ' comes back as 12:00 with Kind Utc.
            Return Me.ptime.ToUniversalTime()
        End Get
        Set(ByVal value As DateTime)
            ' Stores local time, the form the time property returns. Setting 12:00 with Kind Utc
            ' at UTC+2 stores 14:00. ToLocalTime takes a value of Unspecified kind as UTC, so an
            ' Unspecified 12:00 also becomes 14:00. The flag is raised just as in time.
            Me.ptime = value.ToLocalTime()
            Me.ptimeSpecified = true
        End Set
    End Property
    <System.Xml.Serialization.XmlIgnoreAttribute()> _
    Public Property keywords() As String
        Get
            Return Me.pkeywords
        End Get
        Set(ByVal value As String)
            Me.pkeywords = value
        End Set
    End Property
    <System.Xml.Serialization.XmlIgnoreAttribute()> _
    Public Property extensions() As extensionsType
        Get
            ' Same lazy pattern. An extensionsType with no Any entries still produces an empty
            ' <extensions> element once this getter has been read.
            If (Me.pextensions Is Nothing) Then
                Me.pextensions = New extensionsType
            End If
            Return Me.pextensions
        End Get
        Set(ByVal value As extensionsType)
            ' Assigning Nothing drops <extensions> from the output until the next read of the
            ' getter.
            Me.pextensions = value
        End Set
    End Property
End Class

''' <summary>
''' Holder for foreign XML under &lt;extensions&gt;, so elements this model does not define survive
''' a load followed by a save.
''' </summary>
<System.Serializable(), _
 System.Xml.Serialization.XmlTypeAttribute(TypeName:="extensionsType", [Namespace]:="http://www.maptool.example/xsd/projections/1/1"), _
 System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
Public Class extensionsType
    ''' <summary>
    ''' XmlAnyElement gathers the child elements of &lt;extensions&gt; as XmlElement objects in
    ''' document order and writes them back as they are. Arrays have a fixed length, so adding an
    ''' extension in code means assigning a larger array.
    ''' </summary>
    <System.Xml.Serialization.XmlAnyElementAttribute()> _
    Public Any() As System.Xml.XmlElement
End Class

<System.Serializable(), _
 System.Xml.Serialization.XmlTypeAttribute(TypeName:="copyrightType", [Namespace]:="http://www.maptool.example/xsd/projections/1/1"), _
 System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
Public Class copyrightType
    <System.Xml.Serialization.XmlAttributeAttribute(AttributeName:="author", DataType:="string"), _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
    Public pauthor As String
    ''' <summary>
    ''' Held as text. DataType gYear names the schema type, but the class does no parsing, so the
    ''' string is stored and written as given.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute(ElementName:="year", IsNullable:=false, DataType:="gYear", [Namespace]:="http://www.maptool.example/xsd/projections/1/1", Form:=System.Xml.Schema.XmlSchemaForm.Qualified), _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
    Public pyear As String
    ''' <summary>
    ''' License reference as text, typed anyURI in the schema. The field is a plain String, and
    ''' nothing here checks that it holds a valid URI.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute(ElementName:="license", IsNullable:=false, DataType:="anyURI", [Namespace]:="http://www.maptool.example/xsd/projections/1/1", Form:=System.Xml.Schema.XmlSchemaForm.Qualified), _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
    Public plicense As String
    <System.Xml.Serialization.XmlIgnoreAttribute()> _
    Public Property author() As String
        Get
            Return Me.pauthor
        End Get
        Set(ByVal value As String)
            Me.pauthor = value
        End Set
    End Property
    <System.Xml.Serialization.XmlIgnoreAttribute()> _
    Public Property year() As String
        Get
            Return Me.pyear
        End Get
        Set(ByVal value As String)
            Me.pyear = value
        End Set
    End Property
    <System.Xml.Serialization.XmlIgnoreAttribute()> _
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
''' Hyperlink with an href attribute and optional text and type children. personType holds a single
''' one, and metadataType holds a list of them.
''' </summary>
<System.Serializable(), _
 System.Xml.Serialization.XmlTypeAttribute(TypeName:="linkType", [Namespace]:="http://www.maptool.example/xsd/projections/1/1"), _
 System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
Public Class linkType
    ''' <summary>
    ''' The href attribute; it is left off the element when Nothing.
    ''' </summary>
    <System.Xml.Serialization.XmlAttributeAttribute(AttributeName:="href", DataType:="anyURI"), _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
    Public phref As String
    ''' <summary>
    ''' Child &lt;text&gt;, omitted from the output when Nothing.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute(ElementName:="text", IsNullable:=false, DataType:="string", [Namespace]:="http://www.maptool.example/xsd/projections/1/1", Form:=System.Xml.Schema.XmlSchemaForm.Qualified), _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
    Public ptext As String
    ''' <summary>
    ''' Child &lt;type&gt;, free text; nothing here restricts its values.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute(ElementName:="type", IsNullable:=false, DataType:="string", [Namespace]:="http://www.maptool.example/xsd/projections/1/1", Form:=System.Xml.Schema.XmlSchemaForm.Qualified), _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
    Public ptype As String
    <System.Xml.Serialization.XmlIgnoreAttribute()> _
    Public Property href() As String
        Get
            Return Me.phref
        End Get
        Set(ByVal value As String)
            Me.phref = value
        End Set
    End Property
    <System.Xml.Serialization.XmlIgnoreAttribute()> _
    Public Property text() As String
        Get
            Return Me.ptext
        End Get
        Set(ByVal value As String)
            Me.ptext = value
        End Set
    End Property
    <System.Xml.Serialization.XmlIgnoreAttribute()> _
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
''' Email address held as two attributes, id and domain. Nothing here joins the parts or checks
''' either of them.
''' </summary>
<System.Serializable(), _
 System.Xml.Serialization.XmlTypeAttribute(TypeName:="emailType", [Namespace]:="http://www.maptool.example/xsd/projections/1/1"), _
 System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
Public Class emailType
    ''' <summary>
    ''' Written as the id attribute of &lt;email&gt;; omitted when Nothing, as is domain.
    ''' </summary>
    <System.Xml.Serialization.XmlAttributeAttribute(AttributeName:="id", DataType:="string"), _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
    Public pid As String
    <System.Xml.Serialization.XmlAttributeAttribute(AttributeName:="domain", DataType:="string"), _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
    Public pdomain As String
    <System.Xml.Serialization.XmlIgnoreAttribute()> _
    Public Property id() As String
        Get
            Return Me.pid
        End Get
        Set(ByVal value As String)
            Me.pid = value
        End Set
    End Property
    <System.Xml.Serialization.XmlIgnoreAttribute()> _
    Public Property domain() As String
        Get
            Return Me.pdomain
        End Get
        Set(ByVal value As String)
            Me.pdomain = value
        End Set
    End Property
End Class

''' <summary>
''' Person record used for the metadata author: a name plus a single email child and a single link
''' child.
''' </summary>
<System.Serializable(), _
 System.Xml.Serialization.XmlTypeAttribute(TypeName:="personType", [Namespace]:="http://www.maptool.example/xsd/projections/1/1"), _
 System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
Public Class personType
    <System.Xml.Serialization.XmlElementAttribute(ElementName:="name", IsNullable:=false, DataType:="string", [Namespace]:="http://www.maptool.example/xsd/projections/1/1", Form:=System.Xml.Schema.XmlSchemaForm.Qualified), _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
    Public pname As String
    ''' <summary>
    ''' At most one &lt;email&gt; element, not a list.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute(GetType(emailType), ElementName:="email", IsNullable:=false, [Namespace]:="http://www.maptool.example/xsd/projections/1/1", Form:=System.Xml.Schema.XmlSchemaForm.Qualified), _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
    Public pemail As emailType
    ''' <summary>
    ''' A single link, unlike the repeated &lt;link&gt; list on metadataType.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute(GetType(linkType), ElementName:="link", IsNullable:=false, [Namespace]:="http://www.maptool.example/xsd/projections/1/1", Form:=System.Xml.Schema.XmlSchemaForm.Qualified), _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
    Public plink As linkType
    <System.Xml.Serialization.XmlIgnoreAttribute()> _
    Public Property name() As String
        Get
            Return Me.pname
        End Get
        Set(ByVal value As String)
            Me.pname = value
        End Set
    End Property
    <System.Xml.Serialization.XmlIgnoreAttribute()> _
    Public Property email() As emailType
        Get
            ' Lazy creation as in metadataType. After a read, pemail is an emailType with no
            ' attributes set, and an empty <email> element is written.
            If (Me.pemail Is Nothing) Then
                Me.pemail = New emailType
            End If
            Return Me.pemail
        End Get
        Set(ByVal value As emailType)
            Me.pemail = value
        End Set
    End Property
    <System.Xml.Serialization.XmlIgnoreAttribute()> _
    Public Property link() As linkType
        Get
            ' Same for link: after a read, a <link> with no href and no children is serialized.
            If (Me.plink Is Nothing) Then
                Me.plink = New linkType
            End If
            Return Me.plink
        End Get
        Set(ByVal value As linkType)
            ' Assigning Nothing drops the link from the output; reading link afterward recreates
            ' an empty one.
            Me.plink = value
        End Set
    End Property
End Class

''' <summary>
''' One projection entry. The Boolean flags and the wkt... strings are separate fields, and no code
''' here keeps a flag consistent with its string.
''' </summary>
<System.Serializable(), System.Xml.Serialization.XmlTypeAttribute(TypeName:="projectionType", [Namespace]:="http://www.maptool.example/xsd/projections/1/1"), System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
Public Class projectionType

    ''' <summary>
    ''' Integer element written in xsd:int form. The default 0 is not written unless
    ''' pidProjectionSpecified is True.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute(ElementName:="idProjection", IsNullable:=false, DataType:="int", [Namespace]:="http://www.maptool.example/xsd/projections/1/1", Form:=System.Xml.Schema.XmlSchemaForm.Qualified), System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
    Public pidProjection As Integer

    ''' <summary>
    ''' Raised by the idProjection setter or by the serializer on reading. Set it to True yourself
    ''' when filling pidProjection directly, or the value is dropped on save.
    ''' </summary>
    <System.Xml.Serialization.XmlIgnoreAttribute(), System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
    Public pidProjectionSpecified As Boolean

    ''' <summary>
    ''' &lt;name&gt; element, omitted from the output when Nothing.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute(ElementName:="name", IsNullable:=false, DataType:="string", [Namespace]:="http://www.maptool.example/xsd/projections/1/1", Form:=System.Xml.Schema.XmlSchemaForm.Qualified), System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
    Public pname As String

    ''' <summary>
    ''' Category as free text; no list of allowed values is enforced here.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute(ElementName:="category", IsNullable:=false, DataType:="string", [Namespace]:="http://www.maptool.example/xsd/projections/1/1", Form:=System.Xml.Schema.XmlSchemaForm.Qualified), System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
    Public pcategory As String

    ''' <summary>
    ''' xsd:boolean flag, written as true or false. Every pair from here through secondStdLat has
    ''' the same shape: a flag plus an XmlIgnore Specified companion.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute(ElementName:="falseEasting", IsNullable:=false, DataType:="boolean", [Namespace]:="http://www.maptool.example/xsd/projections/1/1", Form:=System.Xml.Schema.XmlSchemaForm.Qualified), System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
    Public pfalseEasting As Boolean

    ''' <summary>
    ''' In memory, False and never-set look alike, so this companion decides whether the element is
    ''' written. It stays False until a setter or the reader raises it.
    ''' </summary>
    <System.Xml.Serialization.XmlIgnoreAttribute(), System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
    Public pfalseEastingSpecified As Boolean

    <System.Xml.Serialization.XmlElementAttribute(ElementName:="falseNorthing", IsNullable:=false, DataType:="boolean", [Namespace]:="http://www.maptool.example/xsd/projections/1/1", Form:=System.Xml.Schema.XmlSchemaForm.Qualified), System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
    Public pfalseNorthing As Boolean

    <System.Xml.Serialization.XmlIgnoreAttribute(), System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
    Public pfalseNorthingSpecified As Boolean

    <System.Xml.Serialization.XmlElementAttribute(ElementName:="centerLon", IsNullable:=false, DataType:="boolean", [Namespace]:="http://www.maptool.example/xsd/projections/1/1", Form:=System.Xml.Schema.XmlSchemaForm.Qualified), System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
    Public pcenterLon As Boolean

    <System.Xml.Serialization.XmlIgnoreAttribute(), System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
    Public pcenterLonSpecified As Boolean

    <System.Xml.Serialization.XmlElementAttribute(ElementName:="centerLat", IsNullable:=false, DataType:="boolean", [Namespace]:="http://www.maptool.example/xsd/projections/1/1", Form:=System.Xml.Schema.XmlSchemaForm.Qualified), System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
    Public pcenterLat As Boolean

    <System.Xml.Serialization.XmlIgnoreAttribute(), System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
    Public pcenterLatSpecified As Boolean

    <System.Xml.Serialization.XmlElementAttribute(ElementName:="scaleX", IsNullable:=false, DataType:="boolean", [Namespace]:="http://www.maptool.example/xsd/projections/1/1", Form:=System.Xml.Schema.XmlSchemaForm.Qualified), System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
    Public pscaleX As Boolean

    <System.Xml.Serialization.XmlIgnoreAttribute(), System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
    Public pscaleXSpecified As Boolean

    <System.Xml.Serialization.XmlElementAttribute(ElementName:="scaleY", IsNullable:=false, DataType:="boolean", [Namespace]:="http://www.maptool.example/xsd/projections/1/1", Form:=System.Xml.Schema.XmlSchemaForm.Qualified), System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
    Public pscaleY As Boolean

    <System.Xml.Serialization.XmlIgnoreAttribute(), System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
    Public pscaleYSpecified As Boolean

    <System.Xml.Serialization.XmlElementAttribute(ElementName:="centerLineAzimuth", IsNullable:=false, DataType:="boolean", [Namespace]:="http://www.maptool.example/xsd/projections/1/1", Form:=System.Xml.Schema.XmlSchemaForm.Qualified), System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
    Public pcenterLineAzimuth As Boolean

    <System.Xml.Serialization.XmlIgnoreAttribute(), System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
    Public pcenterLineAzimuthSpecified As Boolean

    <System.Xml.Serialization.XmlElementAttribute(ElementName:="centerLineBearing", IsNullable:=false, DataType:="boolean", [Namespace]:="http://www.maptool.example/xsd/projections/1/1", Form:=System.Xml.Schema.XmlSchemaForm.Qualified), System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
    Public pcenterLineBearing As Boolean

    <System.Xml.Serialization.XmlIgnoreAttribute(), System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
    Public pcenterLineBearingSpecified As Boolean

    <System.Xml.Serialization.XmlElementAttribute(ElementName:="firstStdLat", IsNullable:=false, DataType:="boolean", [Namespace]:="http://www.maptool.example/xsd/projections/1/1", Form:=System.Xml.Schema.XmlSchemaForm.Qualified), System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
    Public pfirstStdLat As Boolean

    <System.Xml.Serialization.XmlIgnoreAttribute(), System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
    Public pfirstStdLatSpecified As Boolean

    <System.Xml.Serialization.XmlElementAttribute(ElementName:="secondStdLat", IsNullable:=false, DataType:="boolean", [Namespace]:="http://www.maptool.example/xsd/projections/1/1", Form:=System.Xml.Schema.XmlSchemaForm.Qualified), System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
    Public psecondStdLat As Boolean

    <System.Xml.Serialization.XmlIgnoreAttribute(), System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
    Public psecondStdLatSpecified As Boolean

    ''' <summary>
    ''' Text fields, each written as its own element when it is not Nothing. They are independent of
    ''' the flags above: setting wktFalseEasting does not raise pfalseEastingSpecified, and the
    ''' reverse is also true.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute(ElementName:="wktProjection", IsNullable:=false, DataType:="string", [Namespace]:="http://www.maptool.example/xsd/projections/1/1", Form:=System.Xml.Schema.XmlSchemaForm.Qualified), System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
    Public pwktProjection As String

    <System.Xml.Serialization.XmlElementAttribute(ElementName:="wktFalseEasting", IsNullable:=false, DataType:="string", [Namespace]:="http://www.maptool.example/xsd/projections/1/1", Form:=System.Xml.Schema.XmlSchemaForm.Qualified), System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
    Public pwktFalseEasting As String

    <System.Xml.Serialization.XmlElementAttribute(ElementName:="wktFalseNorthing", IsNullable:=false, DataType:="string", [Namespace]:="http://www.maptool.example/xsd/projections/1/1", Form:=System.Xml.Schema.XmlSchemaForm.Qualified), System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
    Public pwktFalseNorthing As String

    <System.Xml.Serialization.XmlElementAttribute(ElementName:="wktCenterLon", IsNullable:=false, DataType:="string", [Namespace]:="http://www.maptool.example/xsd/projections/1/1", Form:=System.Xml.Schema.XmlSchemaForm.Qualified), System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
    Public pwktCenterLon As String

    <System.Xml.Serialization.XmlElementAttribute(ElementName:="wktCenterLat", IsNullable:=false, DataType:="string", [Namespace]:="http://www.maptool.example/xsd/projections/1/1", Form:=System.Xml.Schema.XmlSchemaForm.Qualified), System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
    Public pwktCenterLat As String

    <System.Xml.Serialization.XmlElementAttribute(ElementName:="wktScale", IsNullable:=false, DataType:="string", [Namespace]:="http://www.maptool.example/xsd/projections/1/1", Form:=System.Xml.Schema.XmlSchemaForm.Qualified), System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
    Public pwktScale As String

    <System.Xml.Serialization.XmlElementAttribute(ElementName:="wktCenterLineAzimuth", IsNullable:=false, DataType:="string", [Namespace]:="http://www.maptool.example/xsd/projections/1/1", Form:=System.Xml.Schema.XmlSchemaForm.Qualified), System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
    Public pwktCenterLineAzimuth As String

    <System.Xml.Serialization.XmlElementAttribute(ElementName:="wktCenterLineBearing", IsNullable:=false, DataType:="string", [Namespace]:="http://www.maptool.example/xsd/projections/1/1", Form:=System.Xml.Schema.XmlSchemaForm.Qualified), System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
    Public pwktCenterLineBearing As String

    <System.Xml.Serialization.XmlElementAttribute(ElementName:="wktFirstStdLat", IsNullable:=false, DataType:="string", [Namespace]:="http://www.maptool.example/xsd/projections/1/1", Form:=System.Xml.Schema.XmlSchemaForm.Qualified), System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
    Public pwktFirstStdLat As String

    <System.Xml.Serialization.XmlElementAttribute(ElementName:="wktSecondStdLat", IsNullable:=false, DataType:="string", [Namespace]:="http://www.maptool.example/xsd/projections/1/1", Form:=System.Xml.Schema.XmlSchemaForm.Qualified), System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
    Public pwktSecondStdLat As String

    ''' <summary>
    ''' Stored and written exactly as given; nothing else in this class reads it.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute(ElementName:="nameOkMap11", IsNullable:=false, DataType:="string", [Namespace]:="http://www.maptool.example/xsd/projections/1/1", Form:=System.Xml.Schema.XmlSchemaForm.Qualified), System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
    Public pnameOkMap11 As String

    <System.Xml.Serialization.XmlIgnoreAttribute()> _
    Public Property idProjection() As Integer
        Get
            Return Me.pidProjection
        End Get
        Set(ByVal value As Integer)
            Me.pidProjection = value
            ' Marks the id for output, so an explicitly assigned 0 is written while an untouched 0
            ' is not.
            Me.pidProjectionSpecified = true
        End Set
    End Property
     
    <System.Xml.Serialization.XmlIgnoreAttribute()> _
    Public Property name() As String
        Get
            Return Me.pname
        End Get
        Set(ByVal value As String)
            Me.pname = value
        End Set
    End Property
     
    <System.Xml.Serialization.XmlIgnoreAttribute()> _
    Public Property category() As String
        Get
            Return Me.pcategory
        End Get
        Set(ByVal value As String)
            Me.pcategory = value
        End Set
    End Property
     
    <System.Xml.Serialization.XmlIgnoreAttribute()> _
    Public Property falseEasting() As Boolean
        Get
            Return Me.pfalseEasting
        End Get
        Set(ByVal value As Boolean)
            Me.pfalseEasting = value
            ' Example: a new projectionType writes no <falseEasting>. After falseEasting = False
            ' it writes <falseEasting>false</falseEasting>, because the flag records that the
            ' value was set.
            Me.pfalseEastingSpecified = true
        End Set
    End Property
     
    <System.Xml.Serialization.XmlIgnoreAttribute()> _
    Public Property falseNorthing() As Boolean
        Get
            Return Me.pfalseNorthing
        End Get
        Set(ByVal value As Boolean)
            Me.pfalseNorthing = value
            Me.pfalseNorthingSpecified = true
        End Set
    End Property
     
    <System.Xml.Serialization.XmlIgnoreAttribute()> _
    Public Property centerLon() As Boolean
        Get
            Return Me.pcenterLon
        End Get
        Set(ByVal value As Boolean)
            Me.pcenterLon = value
            Me.pcenterLonSpecified = true
        End Set
    End Property
     
    <System.Xml.Serialization.XmlIgnoreAttribute()> _
    Public Property centerLat() As Boolean
        Get
            Return Me.pcenterLat
        End Get
        Set(ByVal value As Boolean)
            Me.pcenterLat = value
            Me.pcenterLatSpecified = true
        End Set
    End Property
     
    <System.Xml.Serialization.XmlIgnoreAttribute()> _
    Public Property scaleX() As Boolean
        Get
            Return Me.pscaleX
        End Get
        Set(ByVal value As Boolean)
            Me.pscaleX = value
            Me.pscaleXSpecified = true
        End Set
    End Property
     
    <System.Xml.Serialization.XmlIgnoreAttribute()> _
    Public Property scaleY() As Boolean
        Get
            Return Me.pscaleY
        End Get
        Set(ByVal value As Boolean)
            Me.pscaleY = value
            Me.pscaleYSpecified = true
        End Set
    End Property
     
    <System.Xml.Serialization.XmlIgnoreAttribute()> _
    Public Property centerLineAzimuth() As Boolean
        Get
            Return Me.pcenterLineAzimuth
        End Get
        Set(ByVal value As Boolean)
            Me.pcenterLineAzimuth = value
            Me.pcenterLineAzimuthSpecified = true
        End Set
    End Property
     
    <System.Xml.Serialization.XmlIgnoreAttribute()> _
    Public Property centerLineBearing() As Boolean
        Get
            Return Me.pcenterLineBearing
        End Get
        Set(ByVal value As Boolean)
            Me.pcenterLineBearing = value
            Me.pcenterLineBearingSpecified = true
        End Set
    End Property
     
    <System.Xml.Serialization.XmlIgnoreAttribute()> _
    Public Property firstStdLat() As Boolean
        Get
            Return Me.pfirstStdLat
        End Get
        Set(ByVal value As Boolean)
            Me.pfirstStdLat = value
            Me.pfirstStdLatSpecified = true
        End Set
    End Property
     
    <System.Xml.Serialization.XmlIgnoreAttribute()> _
    Public Property secondStdLat() As Boolean
        Get
            Return Me.psecondStdLat
        End Get
        Set(ByVal value As Boolean)
            Me.psecondStdLat = value
            Me.psecondStdLatSpecified = true
        End Set
    End Property
     
    <System.Xml.Serialization.XmlIgnoreAttribute()> _
    Public Property wktProjection() As String
        Get
            Return Me.pwktProjection
        End Get
        Set(ByVal value As String)
            Me.pwktProjection = value
        End Set
    End Property
     
    <System.Xml.Serialization.XmlIgnoreAttribute()> _
    Public Property wktFalseEasting() As String
        Get
            Return Me.pwktFalseEasting
        End Get
        Set(ByVal value As String)
            Me.pwktFalseEasting = value
        End Set
    End Property
     
    <System.Xml.Serialization.XmlIgnoreAttribute()> _
    Public Property wktFalseNorthing() As String
        Get
            Return Me.pwktFalseNorthing
        End Get
        Set(ByVal value As String)
            Me.pwktFalseNorthing = value
        End Set
    End Property
     
    <System.Xml.Serialization.XmlIgnoreAttribute()> _
    Public Property wktCenterLon() As String
        Get
            Return Me.pwktCenterLon
        End Get
        Set(ByVal value As String)
            Me.pwktCenterLon = value
        End Set
    End Property
     
    <System.Xml.Serialization.XmlIgnoreAttribute()> _
    Public Property wktCenterLat() As String
        Get
            Return Me.pwktCenterLat
        End Get
        Set(ByVal value As String)
            Me.pwktCenterLat = value
        End Set
    End Property
     
    <System.Xml.Serialization.XmlIgnoreAttribute()> _
    Public Property wktScale() As String
        Get
            Return Me.pwktScale
        End Get
        Set(ByVal value As String)
            Me.pwktScale = value
        End Set
    End Property
     
    <System.Xml.Serialization.XmlIgnoreAttribute()> _
    Public Property wktCenterLineAzimuth() As String
        Get
            Return Me.pwktCenterLineAzimuth
        End Get
        Set(ByVal value As String)
            Me.pwktCenterLineAzimuth = value
        End Set
    End Property
     
    <System.Xml.Serialization.XmlIgnoreAttribute()> _
    Public Property wktCenterLineBearing() As String
        Get
            Return Me.pwktCenterLineBearing
        End Get
        Set(ByVal value As String)
            Me.pwktCenterLineBearing = value
        End Set
    End Property
     
    <System.Xml.Serialization.XmlIgnoreAttribute()> _
    Public Property wktFirstStdLat() As String
        Get
            Return Me.pwktFirstStdLat
        End Get
        Set(ByVal value As String)
            Me.pwktFirstStdLat = value
        End Set
    End Property
     
    <System.Xml.Serialization.XmlIgnoreAttribute()> _
    Public Property wktSecondStdLat() As String
        Get
            Return Me.pwktSecondStdLat
        End Get
        Set(ByVal value As String)
            Me.pwktSecondStdLat = value
        End Set
    End Property
     
    <System.Xml.Serialization.XmlIgnoreAttribute()> _
    Public Property nameOkMap11() As String
        Get
            Return Me.pnameOkMap11
        End Get
        Set(ByVal value As String)
            Me.pnameOkMap11 = value
        End Set
    End Property
End Class

''' <summary>
''' XmlRootAttribute names the outer element &lt;projections&gt; in the projections namespace. This
''' class adds no members, so all child content comes from projectionsType. Build the serializer for
''' this class rather than for projectionsType so the root name and namespace match.
''' </summary>
<System.Serializable(), _
 Global.System.Xml.Serialization.XmlRootAttribute("projections", [Namespace]:="http://www.maptool.example/xsd/projections/1/1", IsNullable:=false)> _
Public Class projections
    Inherits projectionsType 
End Class
End Namespace
