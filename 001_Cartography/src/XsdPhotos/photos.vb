Namespace XsdPhotos

    ''' <summary>
    ''' Puts photosType behind a root element named photos, so XmlSerializer can read or write a
    ''' whole document with this class as its type. The class adds no members, so everything it
    ''' carries comes from photosType.
    ''' </summary>
    <System.Serializable(), _
     System.Xml.Serialization.XmlRootAttribute(ElementName:="photos", [Namespace]:="http://www.mapsuite.example/xsd/photos/1/1", IsNullable:=False)> _
    Public Class photos
        Inherits photosType
    End Class

    ''' <summary>
    ''' One geotagged photo: its file, the image metadata read from it, its position and its
    ''' preview image.
    ''' </summary>
    <System.Serializable(), _
     System.Xml.Serialization.XmlTypeAttribute(TypeName:="photoType", [Namespace]:="http://www.mapsuite.example/xsd/photos/1/1"), _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
    Public Class photoType

        ''' <summary>
        ''' Written as the lat attribute through XmlConvert in invariant form, so 45.25 always
        ''' appears as 45.25 whatever the thread culture. It is a value type with no matching
        ''' Specified field, so it is always written, and a fresh instance writes 0.
        ''' </summary>
        <System.Xml.Serialization.XmlAttributeAttribute(AttributeName:="lat", DataType:="decimal"), _
         System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
        Public plat As Decimal

        ''' <summary>
        ''' Same rules as plat: always written as the lon attribute, and 0 when never set. Nothing
        ''' in this class checks the value against any range.
        ''' </summary>
        <System.Xml.Serialization.XmlAttributeAttribute(AttributeName:="lon", DataType:="decimal"), _
         System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
        Public plon As Decimal

        ''' <summary>
        ''' Strings mapped with IsNullable false are left out of the output when Nothing. An unset
        ''' filename therefore produces no filename element at all, neither an empty one nor a nil
        ''' one, while an empty string still writes an empty element.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(ElementName:="filename", IsNullable:=False, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, DataType:="string", [Namespace]:="http://www.mapsuite.example/xsd/photos/1/1"), _
         System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
        Public pfilename As String

        ''' <summary>
        ''' Follows the same rule as pfilename, where Nothing means no element. Each text field down
        ''' to pequipModel differs only in element name and position.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(ElementName:="title", IsNullable:=False, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, DataType:="string", [Namespace]:="http://www.mapsuite.example/xsd/photos/1/1"), _
         System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
        Public ptitle As String

        <System.Xml.Serialization.XmlElementAttribute(ElementName:="subject", IsNullable:=False, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, DataType:="string", [Namespace]:="http://www.mapsuite.example/xsd/photos/1/1"), _
         System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
        Public psubject As String

        <System.Xml.Serialization.XmlElementAttribute(ElementName:="comment", IsNullable:=False, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, DataType:="string", [Namespace]:="http://www.mapsuite.example/xsd/photos/1/1"), _
         System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
        Public pcomment As String

        <System.Xml.Serialization.XmlElementAttribute(ElementName:="author", IsNullable:=False, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, DataType:="string", [Namespace]:="http://www.mapsuite.example/xsd/photos/1/1"), _
         System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
        Public pauthor As String

        ''' <summary>
        ''' Kept as a single string element; nothing in this class splits or joins keywords.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(ElementName:="keywords", IsNullable:=False, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, DataType:="string", [Namespace]:="http://www.mapsuite.example/xsd/photos/1/1"), _
         System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
        Public pkeywords As String

        ''' <summary>
        ''' pequipMake and pequipModel are separate elements, and each is omitted on its own when
        ''' Nothing. The serializer writes them in field order, make before model.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(ElementName:="equipMake", IsNullable:=False, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, DataType:="string", [Namespace]:="http://www.mapsuite.example/xsd/photos/1/1"), _
         System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
        Public pequipMake As String

        <System.Xml.Serialization.XmlElementAttribute(ElementName:="equipModel", IsNullable:=False, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, DataType:="string", [Namespace]:="http://www.mapsuite.example/xsd/photos/1/1"), _
         System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
        Public pequipModel As String

        ''' <summary>
        ''' ptime is a value type, so only ptimeSpecified decides whether a time element is written.
        ''' The default DateTime left in an instance built without calling the time setter is never
        ''' output.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(ElementName:="time", IsNullable:=False, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, DataType:="dateTime", [Namespace]:="http://www.mapsuite.example/xsd/photos/1/1"), _
         System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
        Public ptime As DateTime

        ''' <summary>
        ''' XmlSerializer pairs a public Boolean named after a member plus Specified with that
        ''' member. When it is False the time element is left out on write, and a read sets it to
        ''' True only when a time element is present. Assigning ptime directly leaves it unchanged.
        ''' </summary>
        <System.Xml.Serialization.XmlIgnoreAttribute(), _
         System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
        Public ptimeSpecified As Boolean

        ''' <summary>
        ''' Has no Specified partner, so orientation is always written. An instance that was never
        ''' given a value writes 0, which a reader cannot tell apart from a stored 0.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(ElementName:="orientation", IsNullable:=False, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, DataType:="int", [Namespace]:="http://www.mapsuite.example/xsd/photos/1/1"), _
         System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
        Public porientation As Integer

        ''' <summary>
        ''' When this is Nothing, no size element is written. Reading the size property fills this
        ''' field, so from then on a size element with width and height is always written.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(GetType(sizeType), ElementName:="size", IsNullable:=False, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, [Namespace]:="http://www.mapsuite.example/xsd/photos/1/1"), _
         System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
        Public psize As sizeType

        ''' <summary>
        ''' Elevation follows the ptime pattern: peleSpecified governs output, so a real elevation
        ''' of 0 is still written once the ele setter has run.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(ElementName:="ele", IsNullable:=False, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, DataType:="decimal", [Namespace]:="http://www.mapsuite.example/xsd/photos/1/1"), _
         System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
        Public pele As Decimal

        ''' <summary>
        ''' Set to True by the ele setter and by a read that finds an ele element. Setting it back
        ''' to False by hand is the only way to drop an elevation that has already been set.
        ''' </summary>
        <System.Xml.Serialization.XmlIgnoreAttribute(), _
         System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
        Public peleSpecified As Boolean

        ''' <summary>
        ''' xsd:byte maps to SByte, range -128 to 127, so a file holding 200 here fails
        ''' deserialization. With no Specified partner it is always written, 0 by default.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(ElementName:="eleRef", IsNullable:=False, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, DataType:="byte", [Namespace]:="http://www.mapsuite.example/xsd/photos/1/1"), _
         System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
        Public peleRef As SByte

        ''' <summary>
        ''' Same Specified pattern as pele, with pdirectionSpecified deciding output. As a decimal
        ''' it accepts 150 from a file but rejects an exponent form such as 1.5E2.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(ElementName:="direction", IsNullable:=False, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, DataType:="decimal", [Namespace]:="http://www.mapsuite.example/xsd/photos/1/1"), _
         System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
        Public pdirection As Decimal

        ''' <summary>
        ''' Set to True by the direction setter or by a read that finds a direction element. A photo
        ''' read without one keeps pdirection at 0 with this False, which is how an absent direction
        ''' differs from a direction of 0.
        ''' </summary>
        <System.Xml.Serialization.XmlIgnoreAttribute(), _
         System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
        Public pdirectionSpecified As Boolean

        ''' <summary>
        ''' Plain string with no Specified partner, omitted when Nothing. Its output does not depend
        ''' on pdirectionSpecified, so a reference can be written without a direction and a
        ''' direction without a reference.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(ElementName:="directionRef", IsNullable:=False, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, DataType:="string", [Namespace]:="http://www.mapsuite.example/xsd/photos/1/1"), _
         System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
        Public pdirectionRef As String

        ''' <summary>
        ''' Stored as a string element like the other text fields; this class does no encoding or
        ''' decoding of its contents.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(ElementName:="image", IsNullable:=False, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, DataType:="string", [Namespace]:="http://www.mapsuite.example/xsd/photos/1/1"), _
         System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
        Public pimage As String

        ''' <summary>
        ''' visible and selected follow the Specified pattern, so a False value is written only
        ''' after it has been assigned through the property or after the Specified field has been
        ''' set by hand.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(ElementName:="visible", IsNullable:=False, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, DataType:="boolean", [Namespace]:="http://www.mapsuite.example/xsd/photos/1/1"), _
         System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
        Public pvisible As Boolean

        ''' <summary>
        ''' After reading a document with no visible element, both this flag and pvisible are False.
        ''' Only this flag separates that photo from one stored explicitly as not visible.
        ''' </summary>
        <System.Xml.Serialization.XmlIgnoreAttribute(), _
         System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
        Public pvisibleSpecified As Boolean

        ''' <summary>
        ''' Same Specified handling as pvisible, paired with pselectedSpecified below.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(ElementName:="selected", IsNullable:=False, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, DataType:="boolean", [Namespace]:="http://www.mapsuite.example/xsd/photos/1/1"), _
         System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
        Public pselected As Boolean

        <System.Xml.Serialization.XmlIgnoreAttribute(), _
         System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
        Public pselectedSpecified As Boolean

        ''' <summary>
        ''' XmlIgnore keeps the serializer from mapping this public property beside its public
        ''' field. Without it, the latitude would be written a second time, as a lat element next to
        ''' the lat attribute.
        ''' </summary>
        <System.Xml.Serialization.XmlIgnoreAttribute()> _
        Public Property lat() As Decimal
            Get
                Return Me.plat
            End Get
            Set(ByVal Value As Decimal)
                Me.plat = Value
            End Set
        End Property

        <System.Xml.Serialization.XmlIgnoreAttribute()> _
        Public Property lon() As Decimal
            Get
                Return Me.plon
            End Get
            Set(ByVal Value As Decimal)
                Me.plon = Value
            End Set
        End Property

        <System.Xml.Serialization.XmlIgnoreAttribute()> _
        Public Property filename() As String
            Get
                Return Me.pfilename
            End Get
            Set(ByVal Value As String)
                Me.pfilename = Value
            End Set
        End Property

        <System.Xml.Serialization.XmlIgnoreAttribute()> _
        Public Property title() As String
            Get
                Return Me.ptitle
            End Get
            Set(ByVal Value As String)
                Me.ptitle = Value
            End Set
        End Property

        <System.Xml.Serialization.XmlIgnoreAttribute()> _
        Public Property subject() As String
            Get
                Return Me.psubject
            End Get
            Set(ByVal Value As String)
                Me.psubject = Value
            End Set
        End Property

        <System.Xml.Serialization.XmlIgnoreAttribute()> _
        Public Property comment() As String
            Get
                Return Me.pcomment
            End Get
            Set(ByVal Value As String)
                Me.pcomment = Value
            End Set
        End Property

        <System.Xml.Serialization.XmlIgnoreAttribute()> _
        Public Property author() As String
            Get
                Return Me.pauthor
            End Get
            Set(ByVal Value As String)
                Me.pauthor = Value
            End Set
        End Property

        <System.Xml.Serialization.XmlIgnoreAttribute()> _
        Public Property keywords() As String
            Get
                Return Me.pkeywords
            End Get
            Set(ByVal Value As String)
                Me.pkeywords = Value
            End Set
        End Property

        <System.Xml.Serialization.XmlIgnoreAttribute()> _
        Public Property equipMake() As String
            Get
                Return Me.pequipMake
            End Get
            Set(ByVal Value As String)
                Me.pequipMake = Value
            End Set
        End Property

        <System.Xml.Serialization.XmlIgnoreAttribute()> _
        Public Property equipModel() As String
            Get
                Return Me.pequipModel
            End Get
            Set(ByVal Value As String)
                Me.pequipModel = Value
            End Set
        End Property

        <System.Xml.Serialization.XmlIgnoreAttribute()> _
        Public Property time() As DateTime
            Get
                Return Me.ptime
            End Get
            Set(ByVal Value As DateTime)
                Me.ptime = Value
                ' Marking ptimeSpecified here means any assignment makes time appear in the
                ' output, even one of the default DateTime.
                Me.ptimeSpecified = True
            End Set
        End Property

        <System.Xml.Serialization.XmlIgnoreAttribute()> _
        Public Property orientation() As Integer
            Get
                Return Me.porientation
            End Get
            Set(ByVal Value As Integer)
                Me.porientation = Value
            End Set
        End Property

        <System.Xml.Serialization.XmlIgnoreAttribute()> _
        Public Property size() As sizeType
            Get
                ' Lazy creation lets a caller write photo.size.width = 640 without first assigning
                ' a sizeType. Any read of this property, even one that only inspects it, leaves a
                ' size element in the next output.
                If (Me.psize Is Nothing) Then
                    Me.psize = New sizeType
                End If
                Return Me.psize
            End Get
            Set(ByVal Value As sizeType)
                ' Assigning Nothing removes the size element again, until the property is next
                ' read.
                Me.psize = Value
            End Set
        End Property

        <System.Xml.Serialization.XmlIgnoreAttribute()> _
        Public Property ele() As Decimal
            Get
                Return Me.pele
            End Get
            Set(ByVal Value As Decimal)
                Me.pele = Value
                ' Marks the elevation present for any value, so ele = 0 is written as an ele
                ' element of 0 rather than treated as absent.
                Me.peleSpecified = True
            End Set
        End Property

        <System.Xml.Serialization.XmlIgnoreAttribute()> _
        Public Property eleRef() As SByte
            Get
                Return Me.peleRef
            End Get
            Set(ByVal Value As SByte)
                Me.peleRef = Value
            End Set
        End Property

        <System.Xml.Serialization.XmlIgnoreAttribute()> _
        Public Property direction() As Decimal
            Get
                Return Me.pdirection
            End Get
            Set(ByVal Value As Decimal)
                Me.pdirection = Value
                ' Same as ele: once assigned, the direction is written even when it is 0.
                Me.pdirectionSpecified = True
            End Set
        End Property

        <System.Xml.Serialization.XmlIgnoreAttribute()> _
        Public Property directionRef() As String
            Get
                Return Me.pdirectionRef
            End Get
            Set(ByVal Value As String)
                Me.pdirectionRef = Value
            End Set
        End Property

        <System.Xml.Serialization.XmlIgnoreAttribute()> _
        Public Property image() As String
            Get
                Return Me.pimage
            End Get
            Set(ByVal Value As String)
                Me.pimage = Value
            End Set
        End Property

        <System.Xml.Serialization.XmlIgnoreAttribute()> _
        Public Property visible() As Boolean
            Get
                Return Me.pvisible
            End Get
            Set(ByVal Value As Boolean)
                Me.pvisible = Value
                ' Assigning False here still writes a visible element of false, because the flag
                ' is set regardless of the value.
                Me.pvisibleSpecified = True
            End Set
        End Property

        <System.Xml.Serialization.XmlIgnoreAttribute()> _
        Public Property selected() As Boolean
            Get
                Return Me.pselected
            End Get
            Set(ByVal Value As Boolean)
                Me.pselected = Value
                ' As with visible, any assignment makes the selected element appear in the output.
                Me.pselectedSpecified = True
            End Set
        End Property
    End Class

    ''' <summary>
    ''' Nested under a photo's size element. Both dimensions are ints with no Specified partner, so
    ''' a size element always carries width and height, and an instance made by the size getter
    ''' writes 0 and 0.
    ''' </summary>
    <System.Serializable(), _
     System.Xml.Serialization.XmlTypeAttribute(TypeName:="sizeType", [Namespace]:="http://www.mapsuite.example/xsd/photos/1/1"), _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
    Public Class sizeType

        ''' <summary>
        ''' Written before height because fields are serialized in declaration order. A non-integer
        ''' width in a file fails deserialization.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(ElementName:="width", IsNullable:=False, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, DataType:="int", [Namespace]:="http://www.mapsuite.example/xsd/photos/1/1"), _
         System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
        Public pwidth As Integer

        <System.Xml.Serialization.XmlElementAttribute(ElementName:="height", IsNullable:=False, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, DataType:="int", [Namespace]:="http://www.mapsuite.example/xsd/photos/1/1"), _
         System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
        Public pheight As Integer

        <System.Xml.Serialization.XmlIgnoreAttribute()> _
        Public Property width() As Integer
            Get
                Return Me.pwidth
            End Get
            Set(ByVal Value As Integer)
                Me.pwidth = Value
            End Set
        End Property

        <System.Xml.Serialization.XmlIgnoreAttribute()> _
        Public Property height() As Integer
            Get
                Return Me.pheight
            End Get
            Set(ByVal Value As Integer)
                Me.pheight = Value
            End Set
        End Property
    End Class

End Namespace
