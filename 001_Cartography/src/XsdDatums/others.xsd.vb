' Maps datum description XML onto .NET objects for System.Xml.Serialization.XmlSerializer. Each
' class keeps its data in public fields whose attributes fix the XML name, whether it is an
' attribute or a qualified element, the schema type and the namespace. Properties of the same
' names are marked XmlIgnore, so they give code a plain interface over those fields without the
' serializer writing anything twice. personType nests one emailType and one linkType. datumType
' pairs every numeric and Boolean field with a Boolean flag that decides whether that element is
' written. datums binds the root element named datums to the members it inherits from datumsType.
Imports System.ComponentModel
Imports System.Xml.Serialization

Namespace XsdDatums

    ''' <summary>
    ''' linkType is serialized under the type name linkType in the datums namespace: phref becomes
    ''' an href attribute typed anyURI, and ptext and ptype become qualified text and type child
    ''' elements. Because IsNullable is False, a field left as Nothing is simply left out of the
    ''' output rather than written as a nil element.
    ''' </summary>
    <Serializable(), _
    System.Xml.Serialization.XmlTypeAttribute(TypeName:="linkType", [Namespace]:="http://www.okmap.it/xsd/datums/1/1"), _
    System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
    Public Class linkType

        '''<remarks/>
        <System.Xml.Serialization.XmlAttributeAttribute(AttributeName:="href", DataType:="anyURI"), _
        System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
        Public phref As String

        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(ElementName:="text", IsNullable:=False, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, DataType:="string", [Namespace]:="http://www.okmap.it/xsd/datums/1/1"), _
        System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
        Public ptext As String

        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(ElementName:="type", IsNullable:=False, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, DataType:="string", [Namespace]:="http://www.okmap.it/xsd/datums/1/1"), _
        System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
        Public ptype As String

        ''' <summary>
        ''' XmlSerializer needs a public parameterless constructor to create an instance while
        ''' reading; it fills in the fields afterwards from whatever attributes and elements it
        ''' finds.
        ''' </summary>
        Public Sub New()
            ' Only the Object base constructor runs, so phref, ptext and ptype all start as
            ' Nothing and a fresh linkType serializes with no attribute and no child elements.
            MyBase.New()
        End Sub

        ''' <summary>
        ''' XmlIgnore stops the serializer from emitting this property as a second member; the href
        ''' attribute comes from phref, so the property and the field always hold the same value.
        ''' </summary>
        <System.Xml.Serialization.XmlIgnoreAttribute()> _
        Public Property href() As String
            Get
                ' Returns Nothing when the document had no href attribute.
                Return Me.phref
            End Get
            Set(ByVal Value As String)
                ' The value is stored as given, with no check of its form here; assigning Nothing
                ' drops the href attribute from the next serialized output.
                Me.phref = Value
            End Set
        End Property

        ''' <summary>
        ''' Pass-through to ptext, which is what the serializer actually reads and writes as the
        ''' text element.
        ''' </summary>
        <System.Xml.Serialization.XmlIgnoreAttribute()> _
        Public Property text() As String
            Get
                Return Me.ptext
            End Get
            Set(ByVal Value As String)
                Me.ptext = Value
            End Set
        End Property

        ''' <summary>
        ''' Pass-through to ptype, written as the qualified type element; like the other strings it
        ''' has no Specified flag, so Nothing is the only way to omit it.
        ''' </summary>
        <System.Xml.Serialization.XmlIgnoreAttribute()> _
        Public Property type() As String
            Get
                Return Me.ptype
            End Get
            Set(ByVal Value As String)
                Me.ptype = Value
            End Set
        End Property

    End Class

    '''<remarks/>
    <System.SerializableAttribute(), _
    System.Xml.Serialization.XmlTypeAttribute(TypeName:="emailType", [Namespace]:="http://www.okmap.it/xsd/datums/1/1"), _
    System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
    Public Class emailType

        ''' <summary>
        ''' emailType has no element content: both pid and pdomain are written as XML attributes on
        ''' the element that holds it, so an instance whose two fields are Nothing still serializes
        ''' as an empty element.
        ''' </summary>
        Public Sub New()
            MyBase.New()
        End Sub

        '''<remarks/>
        <System.Xml.Serialization.XmlAttributeAttribute(AttributeName:="id", DataType:="string"), _
        System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
        Public pid As String

        '''<remarks/>
        <System.Xml.Serialization.XmlAttributeAttribute(AttributeName:="domain", DataType:="string"), _
        System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
        Public pdomain As String


        ''' <summary>
        ''' Wraps pid; XmlIgnore keeps the serializer from producing a duplicate id attribute for
        ''' the property.
        ''' </summary>
        <System.Xml.Serialization.XmlIgnoreAttribute()> _
        Public Property id() As String
            Get
                Return Me.pid
            End Get
            Set(ByVal Value As String)
                Me.pid = Value
            End Set
        End Property

        ''' <summary>
        ''' Wraps pdomain; the id and domain parts are kept in separate fields and nothing in this
        ''' class joins or checks them.
        ''' </summary>
        <System.Xml.Serialization.XmlIgnoreAttribute()> _
        Public Property domain() As String
            Get
                Return Me.pdomain
            End Get
            Set(ByVal Value As String)
                Me.pdomain = Value
            End Set
        End Property

    End Class

    '''<remarks/>
    <System.SerializableAttribute(), _
    System.Xml.Serialization.XmlTypeAttribute(TypeName:="personType", [Namespace]:="http://www.okmap.it/xsd/datums/1/1"), _
    System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
    Public Class personType

        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(ElementName:="name", IsNullable:=False, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, DataType:="string", [Namespace]:="http://www.okmap.it/xsd/datums/1/1"), _
        System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
        Public pname As String

        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Type:=GetType(emailType), ElementName:="email", IsNullable:=False, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, [Namespace]:="http://www.okmap.it/xsd/datums/1/1"), _
        System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
        Public pemail As emailType

        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Type:=GetType(linkType), ElementName:="link", IsNullable:=False, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, [Namespace]:="http://www.okmap.it/xsd/datums/1/1"), _
        System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
        Public plink As linkType

        ''' <summary>
        ''' A new person has pname, pemail and plink all Nothing; pemail and plink only get an
        ''' object when their properties are first read, when a caller assigns one, or when the
        ''' serializer meets the matching element while reading.
        ''' </summary>
        Public Sub New()
            MyBase.New()
        End Sub


        ''' <summary>
        ''' Plain pass-through to pname, written as the qualified name element when not Nothing.
        ''' </summary>
        <System.Xml.Serialization.XmlIgnoreAttribute()> _
        Public Property name() As String
            Get
                Return Me.pname
            End Get
            Set(ByVal Value As String)
                Me.pname = Value
            End Set
        End Property
        ''' <remarks/>
        <System.Xml.Serialization.XmlIgnoreAttribute()> _
        Public Property email() As emailType
            Get
                ' Lazy creation lets a caller write person.email.id = ... without a null check;
                ' the side effect is that merely reading this property leaves pemail non-Nothing,
                ' so the next serialization writes an email element even if nothing was ever put
                ' in it.
                If Me.pemail Is Nothing Then
                    Me.pemail = New emailType()
                End If
                ' After the check above this never returns Nothing.
                Return Me.pemail
            End Get
            Set(ByVal Value As emailType)
                ' Assigning Nothing removes the email element from the output, but the next read
                ' of the property creates a fresh empty emailType again.
                Me.pemail = Value
            End Set
        End Property
        ''' <remarks/>
        <System.Xml.Serialization.XmlIgnoreAttribute()> _
        Public Property link() As linkType
            Get
                ' Same lazy pattern as email: reading link once is enough for an empty link
                ' element to appear in the serialized output.
                If Me.plink Is Nothing Then
                    Me.plink = New linkType()
                End If
                ' Never returns Nothing, so callers cannot use this property to test whether the
                ' document contained a link element; check plink directly instead.
                Return Me.plink
            End Get
            Set(ByVal Value As linkType)
                ' Nothing clears the field, which omits the link element until the property is
                ' read again.
                Me.plink = Value
            End Set
        End Property

    End Class

    '''<remarks/>
    <System.SerializableAttribute(), _
    System.Xml.Serialization.XmlTypeAttribute(TypeName:="datumType", [Namespace]:="http://www.okmap.it/xsd/datums/1/1"), _
    System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
    Public Class datumType

        ''' <summary>
        ''' A new datumType has every Integer and Double at 0, every Boolean at False and every
        ''' String at Nothing; since all the Specified flags also start False, a fresh instance
        ''' serializes with no child elements at all.
        ''' </summary>
        Public Sub New()
            MyBase.New()
        End Sub

        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(ElementName:="idDatum", IsNullable:=False, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, DataType:="int", [Namespace]:="http://www.okmap.it/xsd/datums/1/1"), _
        System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
        Public pidDatum As Integer

        '''<remarks/>
        <System.Xml.Serialization.XmlIgnoreAttribute(), _
        System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
        Public pidDatumSpecified As Boolean

        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(ElementName:="name", IsNullable:=False, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, DataType:="string", [Namespace]:="http://www.okmap.it/xsd/datums/1/1"), _
        System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
        Public pname As String

        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(ElementName:="idCRS", IsNullable:=False, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, DataType:="int", [Namespace]:="http://www.okmap.it/xsd/datums/1/1"), _
        System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
        Public pidCRS As Integer

        '''<remarks/>
        <System.Xml.Serialization.XmlIgnoreAttribute(), _
        System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
        Public pidCRSSpecified As Boolean

        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(ElementName:="CRS", IsNullable:=False, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, DataType:="string", [Namespace]:="http://www.okmap.it/xsd/datums/1/1"), _
        System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
        Public pCRS As String

        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(ElementName:="idArea", IsNullable:=False, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, DataType:="int", [Namespace]:="http://www.okmap.it/xsd/datums/1/1"), _
        System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
        Public pidArea As Integer

        '''<remarks/>
        <System.Xml.Serialization.XmlIgnoreAttribute(), _
        System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
        Public pidAreaSpecified As Boolean

        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(ElementName:="area", IsNullable:=False, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, DataType:="string", [Namespace]:="http://www.okmap.it/xsd/datums/1/1"), _
        System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
        Public parea As String

        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(ElementName:="idPrimeMeridian", IsNullable:=False, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, DataType:="int", [Namespace]:="http://www.okmap.it/xsd/datums/1/1"), _
        System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
        Public pidPrimeMeridian As Integer

        '''<remarks/>
        <System.Xml.Serialization.XmlIgnoreAttribute(), _
        System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
        Public pidPrimeMeridianSpecified As Boolean

        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(ElementName:="primeMeridian", IsNullable:=False, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, DataType:="string", [Namespace]:="http://www.okmap.it/xsd/datums/1/1"), _
        System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
        Public pprimeMeridian As String

        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(ElementName:="greenwichLon", IsNullable:=False, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, DataType:="double", [Namespace]:="http://www.okmap.it/xsd/datums/1/1"), _
        System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
        Public pgreenwichLon As Double

        '''<remarks/>
        <System.Xml.Serialization.XmlIgnoreAttribute(), _
        System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
        Public pgreenwichLonSpecified As Boolean

        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(ElementName:="idEllipsoid", IsNullable:=False, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, DataType:="int", [Namespace]:="http://www.okmap.it/xsd/datums/1/1"), _
        System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
        Public pidEllipsoid As Integer

        '''<remarks/>
        <System.Xml.Serialization.XmlIgnoreAttribute(), _
        System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
        Public pidEllipsoidSpecified As Boolean

        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(ElementName:="ellipsoid", IsNullable:=False, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, DataType:="string", [Namespace]:="http://www.okmap.it/xsd/datums/1/1"), _
        System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
        Public pellipsoid As String

        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(ElementName:="rMajor", IsNullable:=False, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, DataType:="double", [Namespace]:="http://www.okmap.it/xsd/datums/1/1"), _
        System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
        Public prMajor As Double

        '''<remarks/>
        <System.Xml.Serialization.XmlIgnoreAttribute(), _
        System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
        Public prMajorSpecified As Boolean

        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(ElementName:="rMinor", IsNullable:=False, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, DataType:="double", [Namespace]:="http://www.okmap.it/xsd/datums/1/1"), _
        System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
        Public prMinor As Double

        '''<remarks/>
        <System.Xml.Serialization.XmlIgnoreAttribute(), _
        System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
        Public prMinorSpecified As Boolean

        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(ElementName:="idUnit", IsNullable:=False, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, DataType:="int", [Namespace]:="http://www.okmap.it/xsd/datums/1/1"), _
        System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
        Public pidUnit As Integer

        '''<remarks/>
        <System.Xml.Serialization.XmlIgnoreAttribute(), _
        System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
        Public pidUnitSpecified As Boolean

        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(ElementName:="unit", IsNullable:=False, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, DataType:="string", [Namespace]:="http://www.okmap.it/xsd/datums/1/1"), _
        System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
        Public punit As String

        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(ElementName:="invFlattening", IsNullable:=False, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, DataType:="double", [Namespace]:="http://www.okmap.it/xsd/datums/1/1"), _
        System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
        Public pinvFlattening As Double

        '''<remarks/>
        <System.Xml.Serialization.XmlIgnoreAttribute(), _
        System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
        Public pinvFlatteningSpecified As Boolean

        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(ElementName:="flattening", IsNullable:=False, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, DataType:="double", [Namespace]:="http://www.okmap.it/xsd/datums/1/1"), _
        System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
        Public pflattening As Double

        '''<remarks/>
        <System.Xml.Serialization.XmlIgnoreAttribute(), _
        System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
        Public pflatteningSpecified As Boolean

        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(ElementName:="eccentricity", IsNullable:=False, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, DataType:="double", [Namespace]:="http://www.okmap.it/xsd/datums/1/1"), _
        System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
        Public peccentricity As Double

        '''<remarks/>
        <System.Xml.Serialization.XmlIgnoreAttribute(), _
        System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
        Public peccentricitySpecified As Boolean

        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(ElementName:="eccentricitySec", IsNullable:=False, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, DataType:="double", [Namespace]:="http://www.okmap.it/xsd/datums/1/1"), _
        System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
        Public peccentricitySec As Double

        '''<remarks/>
        <System.Xml.Serialization.XmlIgnoreAttribute(), _
        System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
        Public peccentricitySecSpecified As Boolean

        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(ElementName:="centerX", IsNullable:=False, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, DataType:="double", [Namespace]:="http://www.okmap.it/xsd/datums/1/1"), _
        System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
        Public pcenterX As Double

        '''<remarks/>
        <System.Xml.Serialization.XmlIgnoreAttribute(), _
        System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
        Public pcenterXSpecified As Boolean

        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(ElementName:="centerY", IsNullable:=False, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, DataType:="double", [Namespace]:="http://www.okmap.it/xsd/datums/1/1"), _
        System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
        Public pcenterY As Double

        '''<remarks/>
        <System.Xml.Serialization.XmlIgnoreAttribute(), _
        System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
        Public pcenterYSpecified As Boolean

        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(ElementName:="centerZ", IsNullable:=False, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, DataType:="double", [Namespace]:="http://www.okmap.it/xsd/datums/1/1"), _
        System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
        Public pcenterZ As Double

        '''<remarks/>
        <System.Xml.Serialization.XmlIgnoreAttribute(), _
        System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
        Public pcenterZSpecified As Boolean

        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(ElementName:="rotationX", IsNullable:=False, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, DataType:="double", [Namespace]:="http://www.okmap.it/xsd/datums/1/1"), _
        System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
        Public protationX As Double

        '''<remarks/>
        <System.Xml.Serialization.XmlIgnoreAttribute(), _
        System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
        Public protationXSpecified As Boolean

        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(ElementName:="rotationY", IsNullable:=False, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, DataType:="double", [Namespace]:="http://www.okmap.it/xsd/datums/1/1"), _
        System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
        Public protationY As Double

        '''<remarks/>
        <System.Xml.Serialization.XmlIgnoreAttribute(), _
        System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
        Public protationYSpecified As Boolean

        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(ElementName:="rotationZ", IsNullable:=False, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, DataType:="double", [Namespace]:="http://www.okmap.it/xsd/datums/1/1"), _
        System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
        Public protationZ As Double

        '''<remarks/>
        <System.Xml.Serialization.XmlIgnoreAttribute(), _
        System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
        Public protationZSpecified As Boolean

        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(ElementName:="scaling", IsNullable:=False, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, DataType:="double", [Namespace]:="http://www.okmap.it/xsd/datums/1/1"), _
        System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
        Public pscaling As Double

        '''<remarks/>
        <System.Xml.Serialization.XmlIgnoreAttribute(), _
        System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
        Public pscalingSpecified As Boolean

        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(ElementName:="deprecated", IsNullable:=False, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, DataType:="boolean", [Namespace]:="http://www.okmap.it/xsd/datums/1/1"), _
        System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
        Public pdeprecated As Boolean

        ''' <summary>
        ''' Every ...Specified field here is named after its data field plus Specified, the pattern
        ''' XmlSerializer looks for. When the flag is False the data element is not written; when
        ''' the element is present on reading, the serializer sets the flag to True. XmlIgnore keeps
        ''' the flag itself out of the XML. Without the flag, an absent deprecated element and one
        ''' holding false would both read back as False.
        ''' </summary>
        <System.Xml.Serialization.XmlIgnoreAttribute(), _
        System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
        Public pdeprecatedSpecified As Boolean

        ''' <remarks/>
        <System.Xml.Serialization.XmlElementAttribute(ElementName:="nameECW", IsNullable:=False, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, DataType:="string", [Namespace]:="http://www.okmap.it/xsd/datums/1/1"), _
        System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
        Public pnameECW As String

        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(ElementName:="nameOzi", IsNullable:=False, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, DataType:="string", [Namespace]:="http://www.okmap.it/xsd/datums/1/1"), _
        System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
        Public pnameOzi As String

        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(ElementName:="nameCompeGPS", IsNullable:=False, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, DataType:="string", [Namespace]:="http://www.okmap.it/xsd/datums/1/1"), _
        System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
        Public pnameCompeGPS As String

        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(ElementName:="nameTrackMaker", IsNullable:=False, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, DataType:="string", [Namespace]:="http://www.okmap.it/xsd/datums/1/1"), _
        System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
        Public pnameTrackMaker As String

        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(ElementName:="nameOkMap11", IsNullable:=False, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, DataType:="string", [Namespace]:="http://www.okmap.it/xsd/datums/1/1"), _
        System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
        Public pnameOkMap11 As String

        ''' <summary>
        ''' The setter marks the value as specified, so idDatum is written from then on. For
        ''' example, a new datumType with idDatum = 0 writes an idDatum element holding 0, while one
        ''' never assigned writes no idDatum element. Assigning pidDatum directly leaves the flag as
        ''' it was.
        ''' </summary>
        <System.Xml.Serialization.XmlIgnoreAttribute()> _
        Public Property idDatum() As Integer
            Get
                ' After reading a document without an idDatum element this returns 0 with
                ' pidDatumSpecified still False; check the flag to tell a missing value from a
                ' real 0.
                Return Me.pidDatum
            End Get
            Set(ByVal Value As Integer)
                Me.pidDatum = Value
                ' No code path here sets the flag back to False; to drop the element again, set
                ' pidDatumSpecified = False directly.
                Me.pidDatumSpecified = True
            End Set
        End Property

        ''' <summary>
        ''' Strings carry no Specified flag; a name of Nothing is what keeps the name element out of
        ''' the output.
        ''' </summary>
        <System.Xml.Serialization.XmlIgnoreAttribute()> _
        Public Property name() As String
            Get
                Return Me.pname
            End Get
            Set(ByVal Value As String)
                ' An empty string is not Nothing, so it is still written as an empty name element.
                Me.pname = Value
            End Set
        End Property

        ''' <summary>
        ''' Same flag-setting pattern as idDatum; the integer idCRS and the CRS string are separate
        ''' elements, and nothing here keeps the two in step.
        ''' </summary>
        <System.Xml.Serialization.XmlIgnoreAttribute()> _
        Public Property idCRS() As Integer
            Get
                Return Me.pidCRS
            End Get
            Set(ByVal Value As Integer)
                Me.pidCRS = Value
                ' Marks idCRS for output even when the assigned value is 0.
                Me.pidCRSSpecified = True
            End Set
        End Property

        ''' <summary>
        ''' Free text written as the CRS element only when not Nothing; it is independent of idCRS.
        ''' </summary>
        <System.Xml.Serialization.XmlIgnoreAttribute()> _
        Public Property CRS() As String
            Get
                Return Me.pCRS
            End Get
            Set(ByVal Value As String)
                Me.pCRS = Value
            End Set
        End Property

        ''' <summary>
        ''' Sets pidAreaSpecified as well, so idArea is written even when assigned 0.
        ''' </summary>
        <System.Xml.Serialization.XmlIgnoreAttribute()> _
        Public Property idArea() As Integer
            Get
                Return Me.pidArea
            End Get
            Set(ByVal Value As Integer)
                Me.pidArea = Value
                Me.pidAreaSpecified = True
            End Set
        End Property

        ''' <summary>
        ''' Independent of idArea; written only when not Nothing.
        ''' </summary>
        <System.Xml.Serialization.XmlIgnoreAttribute()> _
        Public Property area() As String
            Get
                Return Me.parea
            End Get
            Set(ByVal Value As String)
                Me.parea = Value
            End Set
        End Property

        ''' <summary>
        ''' Sets pidPrimeMeridianSpecified together with the value, following the same rule as the
        ''' other integer identifiers.
        ''' </summary>
        <System.Xml.Serialization.XmlIgnoreAttribute()> _
        Public Property idPrimeMeridian() As Integer
            Get
                Return Me.pidPrimeMeridian
            End Get
            Set(ByVal Value As Integer)
                Me.pidPrimeMeridian = Value
                Me.pidPrimeMeridianSpecified = True
            End Set
        End Property

        ''' <summary>
        ''' Name text for the prime meridian; nothing here derives it from idPrimeMeridian or from
        ''' greenwichLon.
        ''' </summary>
        <System.Xml.Serialization.XmlIgnoreAttribute()> _
        Public Property primeMeridian() As String
            Get
                Return Me.pprimeMeridian
            End Get
            Set(ByVal Value As String)
                Me.pprimeMeridian = Value
            End Set
        End Property

        ''' <summary>
        ''' A Double written as an xsd double; an unset greenwichLon reads as 0 with the flag False,
        ''' which the caller must tell apart from a real 0 by checking pgreenwichLonSpecified.
        ''' </summary>
        <System.Xml.Serialization.XmlIgnoreAttribute()> _
        Public Property greenwichLon() As Double
            Get
                Return Me.pgreenwichLon
            End Get
            Set(ByVal Value As Double)
                Me.pgreenwichLon = Value
                ' Assigning through the property is what makes greenwichLon appear in the output;
                ' writing pgreenwichLon alone would leave it out.
                Me.pgreenwichLonSpecified = True
            End Set
        End Property

        ''' <summary>
        ''' Same pattern as the other identifiers: value plus flag in one assignment.
        ''' </summary>
        <System.Xml.Serialization.XmlIgnoreAttribute()> _
        Public Property idEllipsoid() As Integer
            Get
                Return Me.pidEllipsoid
            End Get
            Set(ByVal Value As Integer)
                Me.pidEllipsoid = Value
                Me.pidEllipsoidSpecified = True
            End Set
        End Property

        ''' <summary>
        ''' Written as the ellipsoid element only when not Nothing; it is not tied to idEllipsoid.
        ''' </summary>
        <System.Xml.Serialization.XmlIgnoreAttribute()> _
        Public Property ellipsoid() As String
            Get
                Return Me.pellipsoid
            End Get
            Set(ByVal Value As String)
                Me.pellipsoid = Value
            End Set
        End Property

        ''' <summary>
        ''' The ellipsoid values rMajor, rMinor, flattening, invFlattening, eccentricity and
        ''' eccentricitySec are stored independently: setting one recomputes none of the others.
        ''' Each is written only once its own setter or flag has been used. For example, setting
        ''' only rMajor and invFlattening writes those two elements and leaves the other four out.
        ''' </summary>
        <System.Xml.Serialization.XmlIgnoreAttribute()> _
        Public Property rMajor() As Double
            Get
                Return Me.prMajor
            End Get
            Set(ByVal Value As Double)
                Me.prMajor = Value
                ' Marks rMajor for output regardless of the value, so even 0 is written.
                Me.prMajorSpecified = True
            End Set
        End Property

        ''' <summary>
        ''' Not derived from rMajor or the flattening; the caller supplies it and it is written only
        ''' after this setter or its flag is used.
        ''' </summary>
        <System.Xml.Serialization.XmlIgnoreAttribute()> _
        Public Property rMinor() As Double
            Get
                Return Me.prMinor
            End Get
            Set(ByVal Value As Double)
                Me.prMinor = Value
                Me.prMinorSpecified = True
            End Set
        End Property

        ''' <summary>
        ''' Identifier of the unit; the flag is set together with the value.
        ''' </summary>
        <System.Xml.Serialization.XmlIgnoreAttribute()> _
        Public Property idUnit() As Integer
            Get
                Return Me.pidUnit
            End Get
            Set(ByVal Value As Integer)
                Me.pidUnit = Value
                Me.pidUnitSpecified = True
            End Set
        End Property

        ''' <summary>
        ''' Unit name text, independent of idUnit and omitted when Nothing.
        ''' </summary>
        <System.Xml.Serialization.XmlIgnoreAttribute()> _
        Public Property unit() As String
            Get
                Return Me.punit
            End Get
            Set(ByVal Value As String)
                Me.punit = Value
            End Set
        End Property

        ''' <summary>
        ''' Stored as given, with no relation enforced to flattening; a datum may carry either, both
        ''' or neither in the XML.
        ''' </summary>
        <System.Xml.Serialization.XmlIgnoreAttribute()> _
        Public Property invFlattening() As Double
            Get
                Return Me.pinvFlattening
            End Get
            Set(ByVal Value As Double)
                Me.pinvFlattening = Value
                Me.pinvFlatteningSpecified = True
            End Set
        End Property

        ''' <summary>
        ''' Sets pflatteningSpecified, so the element is written even if the caller later leaves
        ''' invFlattening unset.
        ''' </summary>
        <System.Xml.Serialization.XmlIgnoreAttribute()> _
        Public Property flattening() As Double
            Get
                Return Me.pflattening
            End Get
            Set(ByVal Value As Double)
                Me.pflattening = Value
                Me.pflatteningSpecified = True
            End Set
        End Property

        ''' <summary>
        ''' Stored as given; nothing here checks it against rMajor and rMinor.
        ''' </summary>
        <System.Xml.Serialization.XmlIgnoreAttribute()> _
        Public Property eccentricity() As Double
            Get
                Return Me.peccentricity
            End Get
            Set(ByVal Value As Double)
                Me.peccentricity = Value
                Me.peccentricitySpecified = True
            End Set
        End Property

        ''' <summary>
        ''' Has its own flag, separate from eccentricity, so setting one of the two writes only that
        ''' element.
        ''' </summary>
        <System.Xml.Serialization.XmlIgnoreAttribute()> _
        Public Property eccentricitySec() As Double
            Get
                Return Me.peccentricitySec
            End Get
            Set(ByVal Value As Double)
                Me.peccentricitySec = Value
                Me.peccentricitySecSpecified = True
            End Set
        End Property

        ''' <summary>
        ''' centerX, centerY and centerZ each carry their own flag; setting only centerX writes only
        ''' the centerX element, and the other two are omitted rather than written as 0.
        ''' </summary>
        <System.Xml.Serialization.XmlIgnoreAttribute()> _
        Public Property centerX() As Double
            Get
                Return Me.pcenterX
            End Get
            Set(ByVal Value As Double)
                Me.pcenterX = Value
                Me.pcenterXSpecified = True
            End Set
        End Property

        ''' <summary>
        ''' Independent of centerX and centerZ; marks only its own flag.
        ''' </summary>
        <System.Xml.Serialization.XmlIgnoreAttribute()> _
        Public Property centerY() As Double
            Get
                Return Me.pcenterY
            End Get
            Set(ByVal Value As Double)
                Me.pcenterY = Value
                Me.pcenterYSpecified = True
            End Set
        End Property

        ''' <summary>
        ''' Last of the three center values; nothing here ensures all three are set together.
        ''' </summary>
        <System.Xml.Serialization.XmlIgnoreAttribute()> _
        Public Property centerZ() As Double
            Get
                Return Me.pcenterZ
            End Get
            Set(ByVal Value As Double)
                Me.pcenterZ = Value
                Me.pcenterZSpecified = True
            End Set
        End Property

        ''' <summary>
        ''' The three rotation values follow the same per-element rule as the center values: each
        ''' one appears in the output only after its own setter or flag is used.
        ''' </summary>
        <System.Xml.Serialization.XmlIgnoreAttribute()> _
        Public Property rotationX() As Double
            Get
                Return Me.protationX
            End Get
            Set(ByVal Value As Double)
                Me.protationX = Value
                Me.protationXSpecified = True
            End Set
        End Property

        ''' <summary>
        ''' Marks only protationYSpecified; rotationX and rotationZ keep whatever flags they had.
        ''' </summary>
        <System.Xml.Serialization.XmlIgnoreAttribute()> _
        Public Property rotationY() As Double
            Get
                Return Me.protationY
            End Get
            Set(ByVal Value As Double)
                Me.protationY = Value
                Me.protationYSpecified = True
            End Set
        End Property

        ''' <summary>
        ''' Assigning 0 still writes a rotationZ element holding 0, unlike leaving it unset.
        ''' </summary>
        <System.Xml.Serialization.XmlIgnoreAttribute()> _
        Public Property rotationZ() As Double
            Get
                Return Me.protationZ
            End Get
            Set(ByVal Value As Double)
                Me.protationZ = Value
                Me.protationZSpecified = True
            End Set
        End Property

        ''' <summary>
        ''' No default value is applied: an unset scaling reads as 0 with the flag False, and
        ''' assigning 0 writes a scaling element holding 0.
        ''' </summary>
        <System.Xml.Serialization.XmlIgnoreAttribute()> _
        Public Property scaling() As Double
            Get
                Return Me.pscaling
            End Get
            Set(ByVal Value As Double)
                Me.pscaling = Value
                Me.pscalingSpecified = True
            End Set
        End Property

        ''' <summary>
        ''' Assigning False still sets pdeprecatedSpecified, so the element is written as false
        ''' instead of being left out.
        ''' </summary>
        <System.Xml.Serialization.XmlIgnoreAttribute()> _
        Public Property deprecated() As Boolean
            Get
                Return Me.pdeprecated
            End Get
            Set(ByVal Value As Boolean)
                Me.pdeprecated = Value
                Me.pdeprecatedSpecified = True
            End Set
        End Property

        ''' <summary>
        ''' The alternative name strings, nameECW through nameOkMap11, have no flags; each is
        ''' written as its own element when not Nothing and left out otherwise.
        ''' </summary>
        <System.Xml.Serialization.XmlIgnoreAttribute()> _
        Public Property nameECW() As String
            Get
                Return Me.pnameECW
            End Get
            Set(ByVal Value As String)
                Me.pnameECW = Value
            End Set
        End Property

        ''' <summary>
        ''' Stored as given; nothing here links it to name or to the other alternative names.
        ''' </summary>
        <System.Xml.Serialization.XmlIgnoreAttribute()> _
        Public Property nameOzi() As String
            Get
                Return Me.pnameOzi
            End Get
            Set(ByVal Value As String)
                Me.pnameOzi = Value
            End Set
        End Property

        ''' <summary>
        ''' Same rule as the other alternative names: Nothing omits the element, and an empty string
        ''' writes an empty one.
        ''' </summary>
        <System.Xml.Serialization.XmlIgnoreAttribute()> _
        Public Property nameCompeGPS() As String
            Get
                Return Me.pnameCompeGPS
            End Get
            Set(ByVal Value As String)
                Me.pnameCompeGPS = Value
            End Set
        End Property

        ''' <summary>
        ''' Independent string element, written only when not Nothing.
        ''' </summary>
        <System.Xml.Serialization.XmlIgnoreAttribute()> _
        Public Property nameTrackMaker() As String
            Get
                Return Me.pnameTrackMaker
            End Get
            Set(ByVal Value As String)
                Me.pnameTrackMaker = Value
            End Set
        End Property

        <System.Xml.Serialization.XmlIgnoreAttribute()> _
        Public Property nameOkMap11() As String
            Get
                Return Me.pnameOkMap11
            End Get
            Set(ByVal Value As String)
                ' Last data field of the datum; like the other strings it is serialized from the
                ' field, not from this property.
                Me.pnameOkMap11 = Value
            End Set
        End Property
    End Class

    '''<remarks/>
    <System.SerializableAttribute(), _
    System.Xml.Serialization.XmlRootAttribute([Namespace]:="http://www.okmap.it/xsd/datums/1/1", IsNullable:=False, ElementName:="datums")> _
    Public Class datums
        Inherits datumsType
    End Class
End Namespace
