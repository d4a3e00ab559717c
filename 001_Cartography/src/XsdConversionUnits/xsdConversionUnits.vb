' Maps documents of a conversion-units XML schema onto objects that XmlSerializer can read and
' write. Each class pairs public fields, which carry the serialization attributes and so fix every
' element and attribute name, with XmlIgnore properties that other code calls instead.
' Reference-typed properties create their child object the first time they are read, and the
' value-typed properties idUnit, scale, offset and time set a companion Specified flag when
' assigned. Because of this, both reading and assigning through the properties change what the
' serializer later emits. conversionUnits supplies the root element name, metadataType groups
' descriptive data, and conversionUnitType carries one unit's id, names, scale and offset.
Namespace XsdConversionUnits

    ''' <summary>
    ''' Holds descriptive data for a document. Every member is written as a namespace-qualified
    ''' child element, and because IsNullable is False a null string or object field is left out
    ''' entirely rather than written with xsi:nil.
    ''' </summary>
    <System.SerializableAttribute(), _
     System.Xml.Serialization.XmlTypeAttribute(TypeName:="metadataType", [Namespace]:="http://www.geoschemas.example/xsd/conversionUnits/1/1"), _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
    Public Class metadataType

        ''' <summary>
        ''' The ElementName, not the field name, fixes the XML tag, so renaming this field leaves
        ''' documents unchanged, while changing ElementName or the namespace breaks reading of
        ''' existing files.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(ElementName:="name", IsNullable:=False, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, _
        DataType:="string", [Namespace]:="http://www.geoschemas.example/xsd/conversionUnits/1/1"), _
        System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
        Public pname As String

        ''' <summary>
        ''' XmlIgnore keeps the serializer from emitting name a second time for this wrapper; only
        ''' the field above is mapped.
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

        <System.Xml.Serialization.XmlElementAttribute(ElementName:="desc", IsNullable:=False, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, _
        DataType:="string", [Namespace]:="http://www.geoschemas.example/xsd/conversionUnits/1/1"), _
        System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
        Public pdesc As String

        <System.Xml.Serialization.XmlIgnoreAttribute()> _
        Public Property desc() As String
            Get
                Return Me.pdesc
            End Get
            Set(ByVal value As String)
                Me.pdesc = value
            End Set
        End Property

        ''' <summary>
        ''' Stays null until assigned or until the author property is first read; while it is null
        ''' no author element is written.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(Type:=GetType(personType), ElementName:="author", IsNullable:=False, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, _
        [Namespace]:="http://www.geoschemas.example/xsd/conversionUnits/1/1"), _
        System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
        Public pauthor As personType

        <System.Xml.Serialization.XmlIgnoreAttribute()> _
        Public Property author() As personType
            Get
                ' Reading author on a fresh object creates an empty personType, so even a
                ' read-only check makes the next serialization write an author element with no
                ' content.
                If (Me.pauthor Is Nothing) Then
                    Me.pauthor = New personType
                End If
                Return Me.pauthor
            End Get
            Set(ByVal value As personType)
                Me.pauthor = value
            End Set
        End Property

        <System.Xml.Serialization.XmlElementAttribute(Type:=GetType(copyrightType), ElementName:="copyright", IsNullable:=False, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, _
        [Namespace]:="http://www.geoschemas.example/xsd/conversionUnits/1/1"), _
        System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
        Public pcopyright As copyrightType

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

        ''' <summary>
        ''' XmlElementAttribute on a collection writes each item as its own link element directly
        ''' inside this element, with no wrapping element; an empty or null collection produces no
        ''' link elements.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(Type:=GetType(linkType), ElementName:="link", IsNullable:=False, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, _
        [Namespace]:="http://www.geoschemas.example/xsd/conversionUnits/1/1"), _
        System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
        Public plinkCollection As linkTypeCollection

        <System.Xml.Serialization.XmlIgnoreAttribute()> _
        Public Property linkCollection() As linkTypeCollection
            Get
                ' Creating the collection on demand lets callers add links straight away; an empty
                ' collection still writes nothing.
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
        ''' Starts at the local time of construction, but ptimeSpecified starts False, so that value
        ''' is not written unless the flag is set; assigning ptime directly leaves the flag as it
        ''' was.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(ElementName:="time", IsNullable:=False, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, _
        DataType:="dateTime", [Namespace]:="http://www.geoschemas.example/xsd/conversionUnits/1/1"), _
        System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
        Public ptime As DateTime = DateTime.Now

        <System.Xml.Serialization.XmlIgnoreAttribute()> _
        Public Property time() As DateTime
            Get
                Return Me.ptime
            End Get
            Set(ByVal value As DateTime)
                ' Setting the flag is what makes the serializer emit time; without it a value
                ' assigned here would be dropped on output.
                Me.ptime = value
                Me.ptimeSpecified = True
            End Set
        End Property

        ''' <summary>
        ''' XmlSerializer pairs a Boolean member named after another member plus Specified with that
        ''' member: False suppresses the time element on write, and reading a document that contains
        ''' time sets it True.
        ''' </summary>
        <System.Xml.Serialization.XmlIgnoreAttribute(), System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
        Public ptimeSpecified As Boolean

        ''' <summary>
        ''' Exposes the one stored value converted to UTC; nothing separate is stored, so time and
        ''' timeUtc always describe the same instant.
        ''' </summary>
        <System.Xml.Serialization.XmlIgnoreAttribute()> _
        Public Property timeUtc() As DateTime
            Get
                ' ToUniversalTime treats a Kind of Unspecified as local time, so with the machine
                ' at UTC+2 a stored 14:00 reads back here as 12:00.
                Return Me.ptime.ToUniversalTime
            End Get
            Set(ByVal value As DateTime)
                ' ToLocalTime leaves a Local value unchanged and treats Unspecified as UTC, so an
                ' Unspecified 12:00 is stored as 14:00 on a UTC+2 machine; the flag makes the
                ' result serialize.
                Me.ptime = value.ToLocalTime
                Me.ptimeSpecified = True
            End Set
        End Property

        <System.Xml.Serialization.XmlElementAttribute(ElementName:="keywords", IsNullable:=False, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, _
        DataType:="string", [Namespace]:="http://www.geoschemas.example/xsd/conversionUnits/1/1"), _
        System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
        Public pkeywords As String

        <System.Xml.Serialization.XmlIgnoreAttribute()> _
        Public Property keywords() As String
            Get
                Return Me.pkeywords
            End Get
            Set(ByVal value As String)
                Me.pkeywords = value
            End Set
        End Property

        ''' <summary>
        ''' Holds foreign XML for this metadata block; null means no extensions element.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(Type:=GetType(extensionsType), ElementName:="extensions", IsNullable:=False, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, _
        [Namespace]:="http://www.geoschemas.example/xsd/conversionUnits/1/1"), _
        System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
        Public pextensions As extensionsType

        <System.Xml.Serialization.XmlIgnoreAttribute()> _
        Public Property extensions() As extensionsType
            Get
                ' Reading extensions creates an empty holder, after which an empty extensions
                ' element is written.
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
    ''' Carries arbitrary XML under an extensions element so documents can hold content this schema
    ''' does not define.
    ''' </summary>
    <System.SerializableAttribute(), _
     System.Xml.Serialization.XmlTypeAttribute(TypeName:="extensionsType", [Namespace]:="http://www.geoschemas.example/xsd/conversionUnits/1/1"), _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
    Public Class extensionsType

        ''' <summary>
        ''' On read, every child element of extensions is collected here as an XmlElement; on write,
        ''' each element in the array is written back as it stands, and Nothing gives an extensions
        ''' element with no children.
        ''' </summary>
        <System.Xml.Serialization.XmlAnyElementAttribute()> _
        Public Any() As System.Xml.XmlElement

    End Class

    <System.SerializableAttribute(), _
     System.Xml.Serialization.XmlTypeAttribute(TypeName:="copyrightType", [Namespace]:="http://www.geoschemas.example/xsd/conversionUnits/1/1"), _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
    Public Class copyrightType

        ''' <summary>
        ''' A null author writes no author attribute at all.
        ''' </summary>
        <System.Xml.Serialization.XmlAttributeAttribute(AttributeName:="author", DataType:="string"), _
        System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
        Public pauthor As String

        <System.Xml.Serialization.XmlIgnoreAttribute()> _
        Public Property author() As String
            Get
                Return Me.pauthor
            End Get
            Set(ByVal value As String)
                Me.pauthor = value
            End Set
        End Property

        ''' <summary>
        ''' Held as a String tagged gYear, so this class does not convert the text to a number or a
        ''' date; the text is passed through as stored.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(ElementName:="year", IsNullable:=False, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, _
        DataType:="gYear", [Namespace]:="http://www.geoschemas.example/xsd/conversionUnits/1/1"), _
        System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
        Public pyear As String

        <System.Xml.Serialization.XmlIgnoreAttribute()> _
        Public Property year() As String
            Get
                Return Me.pyear
            End Get
            Set(ByVal value As String)
                Me.pyear = value
            End Set
        End Property

        ''' <summary>
        ''' anyURI is held as a String; nothing here checks that the text is a URI.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(ElementName:="license", IsNullable:=False, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, _
        DataType:="anyURI", [Namespace]:="http://www.geoschemas.example/xsd/conversionUnits/1/1"), _
        System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
        Public plicense As String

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
    ''' href is an attribute of the link element; text and type are child elements.
    ''' </summary>
    <System.SerializableAttribute(), _
     System.Xml.Serialization.XmlTypeAttribute(TypeName:="linkType", [Namespace]:="http://www.geoschemas.example/xsd/conversionUnits/1/1"), _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
    Public Class linkType

        ''' <summary>
        ''' Null writes a link element with no href attribute.
        ''' </summary>
        <System.Xml.Serialization.XmlAttributeAttribute(AttributeName:="href", DataType:="anyURI"), _
        System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
        Public phref As String

        <System.Xml.Serialization.XmlIgnoreAttribute()> _
        Public Property href() As String
            Get
                Return Me.phref
            End Get
            Set(ByVal value As String)
                Me.phref = value
            End Set
        End Property

        ''' <summary>
        ''' Optional element; a null value omits text but keeps the link element itself.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(ElementName:="text", IsNullable:=False, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, _
        DataType:="string", [Namespace]:="http://www.geoschemas.example/xsd/conversionUnits/1/1"), _
        System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
        Public ptext As String

        <System.Xml.Serialization.XmlIgnoreAttribute()> _
        Public Property text() As String
            Get
                Return Me.ptext
            End Get
            Set(ByVal value As String)
                Me.ptext = value
            End Set
        End Property

        ''' <summary>
        ''' Optional like text; null leaves no type element.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(ElementName:="type", IsNullable:=False, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, _
        DataType:="string", [Namespace]:="http://www.geoschemas.example/xsd/conversionUnits/1/1"), _
        System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
        Public ptype As String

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
    ''' Both id and domain are attributes, so an email element written from this type has no child
    ''' content of its own.
    ''' </summary>
    <System.SerializableAttribute(), _
     System.Xml.Serialization.XmlTypeAttribute(TypeName:="emailType", [Namespace]:="http://www.geoschemas.example/xsd/conversionUnits/1/1"), _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
    Public Class emailType

        ''' <summary>
        ''' Each attribute is independent: either can be null and is then left out.
        ''' </summary>
        <System.Xml.Serialization.XmlAttributeAttribute(AttributeName:="id", DataType:="string"), _
        System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
        Public pid As String

        <System.Xml.Serialization.XmlIgnoreAttribute()> _
        Public Property id() As String
            Get
                Return Me.pid
            End Get
            Set(ByVal value As String)
                Me.pid = value
            End Set
        End Property

        <System.Xml.Serialization.XmlAttributeAttribute(AttributeName:="domain", DataType:="string"), _
        System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
        Public pdomain As String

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
    ''' name, email and link are each a single child element here, unlike metadataType where link
    ''' repeats through a collection.
    ''' </summary>
    <System.SerializableAttribute(), _
     System.Xml.Serialization.XmlTypeAttribute(TypeName:="personType", [Namespace]:="http://www.geoschemas.example/xsd/conversionUnits/1/1"), _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
    Public Class personType

        <System.Xml.Serialization.XmlElementAttribute(ElementName:="name", IsNullable:=False, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, _
        DataType:="string", [Namespace]:="http://www.geoschemas.example/xsd/conversionUnits/1/1"), _
        System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
        Public pname As String

        <System.Xml.Serialization.XmlIgnoreAttribute()> _
        Public Property name() As String
            Get
                Return Me.pname
            End Get
            Set(ByVal value As String)
                Me.pname = value
            End Set
        End Property

        ''' <summary>
        ''' Null until assigned or read through email; a null field writes no email element.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(Type:=GetType(emailType), ElementName:="email", IsNullable:=False, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, _
        [Namespace]:="http://www.geoschemas.example/xsd/conversionUnits/1/1"), _
        System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
        Public pemail As emailType

        <System.Xml.Serialization.XmlIgnoreAttribute()> _
        Public Property email() As emailType
            Get
                ' Reading email creates an emailType with both attributes null, which serializes
                ' as an email element with no attributes.
                If (Me.pemail Is Nothing) Then
                    Me.pemail = New emailType
                End If
                Return Me.pemail
            End Get
            Set(ByVal value As emailType)
                Me.pemail = value
            End Set
        End Property

        <System.Xml.Serialization.XmlElementAttribute(Type:=GetType(linkType), ElementName:="link", IsNullable:=False, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, _
        [Namespace]:="http://www.geoschemas.example/xsd/conversionUnits/1/1"), _
        System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
        Public plink As linkType

        <System.Xml.Serialization.XmlIgnoreAttribute()> _
        Public Property link() As linkType
            Get
                ' Same lazy creation: reading link materializes an empty link element on the next
                ' write.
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
    ''' idUnit, scale and offset are value types and can't be null, so each uses a Specified flag to
    ''' decide whether its element is written; the string members are left out when null.
    ''' </summary>
    <System.SerializableAttribute(), _
     System.Xml.Serialization.XmlTypeAttribute(TypeName:="conversionUnitType", [Namespace]:="http://www.geoschemas.example/xsd/conversionUnits/1/1"), _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
    Public Class conversionUnitType

        ''' <summary>
        ''' A plain Integer field; whether it reaches the XML depends on pidUnitSpecified, not on
        ''' its value.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(ElementName:="idUnit", IsNullable:=False, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, _
        DataType:="int", [Namespace]:="http://www.geoschemas.example/xsd/conversionUnits/1/1"), _
        System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
        Public pidUnit As Integer

        <System.Xml.Serialization.XmlIgnoreAttribute()> _
        Public Property idUnit() As Integer
            Get
                Return Me.pidUnit
            End Get
            Set(ByVal value As Integer)
                ' Assigning 0 through this property still writes an idUnit element, because the
                ' flag rather than the value controls output.
                Me.pidUnit = value
                Me.pidUnitSpecified = True
            End Set
        End Property

        ''' <summary>
        ''' After reading a document without idUnit this stays False and pidUnit stays 0, which
        ''' tells a missing id apart from an explicit 0.
        ''' </summary>
        <System.Xml.Serialization.XmlIgnoreAttribute(), System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
        Public pidUnitSpecified As Boolean

        <System.Xml.Serialization.XmlElementAttribute(ElementName:="name", IsNullable:=False, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, _
        DataType:="string", [Namespace]:="http://www.geoschemas.example/xsd/conversionUnits/1/1"), _
        System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
        Public pname As String

        <System.Xml.Serialization.XmlIgnoreAttribute()> _
        Public Property name() As String
            Get
                Return Me.pname
            End Get
            Set(ByVal value As String)
                Me.pname = value
            End Set
        End Property

        <System.Xml.Serialization.XmlElementAttribute(ElementName:="type", IsNullable:=False, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, _
        DataType:="string", [Namespace]:="http://www.geoschemas.example/xsd/conversionUnits/1/1"), _
        System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
        Public ptype As String

        <System.Xml.Serialization.XmlIgnoreAttribute()> _
        Public Property type() As String
            Get
                Return Me.ptype
            End Get
            Set(ByVal value As String)
                Me.ptype = value
            End Set
        End Property

        ''' <summary>
        ''' nick and nickArea are independent optional strings; each is omitted when null.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(ElementName:="nick", IsNullable:=False, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, _
        DataType:="string", [Namespace]:="http://www.geoschemas.example/xsd/conversionUnits/1/1"), _
        System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
        Public pnick As String

        <System.Xml.Serialization.XmlIgnoreAttribute()> _
        Public Property nick() As String
            Get
                Return Me.pnick
            End Get
            Set(ByVal value As String)
                Me.pnick = value
            End Set
        End Property

        <System.Xml.Serialization.XmlElementAttribute(ElementName:="nickArea", IsNullable:=False, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, _
        DataType:="string", [Namespace]:="http://www.geoschemas.example/xsd/conversionUnits/1/1"), _
        System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
        Public pnickArea As String

        <System.Xml.Serialization.XmlIgnoreAttribute()> _
        Public Property nickArea() As String
            Get
                Return Me.pnickArea
            End Get
            Set(ByVal value As String)
                Me.pnickArea = value
            End Set
        End Property

        ''' <summary>
        ''' Writing pscale directly, for example pscale = 1.5, leaves pscaleSpecified False, so no
        ''' scale element appears; go through the scale property or set the flag too.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(ElementName:="scale", IsNullable:=False, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, _
        DataType:="double", [Namespace]:="http://www.geoschemas.example/xsd/conversionUnits/1/1"), _
        System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
        Public pscale As Double

        <System.Xml.Serialization.XmlIgnoreAttribute()> _
        Public Property scale() As Double
            Get
                Return Me.pscale
            End Get
            Set(ByVal value As Double)
                ' Setting both together keeps value and flag in step.
                Me.pscale = value
                Me.pscaleSpecified = True
            End Set
        End Property

        ''' <summary>
        ''' False suppresses the scale element on write; reading a document that contains scale sets
        ''' it True.
        ''' </summary>
        <System.Xml.Serialization.XmlIgnoreAttribute(), System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
        Public pscaleSpecified As Boolean

        ''' <summary>
        ''' Same Specified pattern as scale: a direct field write alone does not reach the XML.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(ElementName:="offset", IsNullable:=False, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, _
        DataType:="double", [Namespace]:="http://www.geoschemas.example/xsd/conversionUnits/1/1"), _
        System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
        Public poffset As Double

        <System.Xml.Serialization.XmlIgnoreAttribute()> _
        Public Property offset() As Double
            Get
                Return Me.poffset
            End Get
            Set(ByVal value As Double)
                ' Assigning 0.0 through this property writes an explicit offset element of 0.
                Me.poffset = value
                Me.poffsetSpecified = True
            End Set
        End Property

        ''' <summary>
        ''' After reading a document without an offset element this stays False and poffset is 0, so
        ''' callers can tell a missing offset from an explicit 0.
        ''' </summary>
        <System.Xml.Serialization.XmlIgnoreAttribute(), System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
        Public poffsetSpecified As Boolean
    End Class

    ''' <summary>
    ''' Adds only the XmlRoot attribute to its base type, so when this class is the serialized type
    ''' the document's root element is conversionUnits in the conversion-units namespace, and null
    ''' is not written as a nil root.
    ''' </summary>
    <System.SerializableAttribute(), _
     System.Xml.Serialization.XmlRootAttribute(ElementName:="conversionUnits", [Namespace]:="http://www.geoschemas.example/xsd/conversionUnits/1/1", IsNullable:=False)> _
    Public Class conversionUnits

        Inherits conversionUnitsType

    End Class

End Namespace
