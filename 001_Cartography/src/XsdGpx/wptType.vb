Namespace XsdGpx

    ''' <summary>
    ''' A waypoint, route point or track point (GPX 1.1 wptType). Value elements are written only
    ''' when their Specified flag is True; the property setters raise it.
    ''' </summary>
    <System.Serializable(), _
     System.Xml.Serialization.XmlTypeAttribute(TypeName:="wptType", [Namespace]:="http://www.topografix.com/GPX/1/1"), _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
    Public Class wptType

        ''' <summary>
        ''' Written as the lat attribute on every save because it has no Specified flag, so a point
        ''' whose lat was never set is saved at 0.
        ''' </summary>
        <System.Xml.Serialization.XmlAttributeAttribute(AttributeName:="lat", DataType:="decimal"), _
         System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
        Public plat As Decimal

        ''' <summary>
        ''' Written on every save like lat, so an unset lon is saved as 0.
        ''' </summary>
        <System.Xml.Serialization.XmlAttributeAttribute(AttributeName:="lon", DataType:="decimal"), _
         System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
        Public plon As Decimal

        ''' <summary>
        ''' The serializer pairs this field with peleSpecified by name and writes ele only while
        ''' that flag is True. On load it raises the flag only when an ele element was present.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(ElementName:="ele", IsNullable:=False, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, DataType:="decimal", [Namespace]:="http://www.topografix.com/GPX/1/1"), _
         System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
        Public pele As Decimal

        ''' <summary>
        ''' False on a new instance and after loading a file without ele, so pele then reads 0 and
        ''' is not written back. Tell a missing elevation from a stored 0 by this flag.
        ''' </summary>
        <System.Xml.Serialization.XmlIgnoreAttribute(), _
         System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
        Public peleSpecified As Boolean

        ''' <summary>
        ''' The DateTime Kind is kept in the field, so the same clock time saves differently
        ''' depending on whether it was stored as local, UTC or unspecified. Both time and timeUtc
        ''' write here.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(ElementName:="time", IsNullable:=False, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, DataType:="dateTime", [Namespace]:="http://www.topografix.com/GPX/1/1"), _
         System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
        Public ptime As DateTime

        ''' <summary>
        ''' Raised by both the time and timeUtc setters. Clear it directly to drop time from output,
        ''' since neither property can unset it.
        ''' </summary>
        <System.Xml.Serialization.XmlIgnoreAttribute(), _
         System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
        Public ptimeSpecified As Boolean

        ''' <summary>
        ''' Like ele, it is written only while pmagvarSpecified is True.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(ElementName:="magvar", IsNullable:=False, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, DataType:="decimal", [Namespace]:="http://www.topografix.com/GPX/1/1"), _
         System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
        Public pmagvar As Decimal

        <System.Xml.Serialization.XmlIgnoreAttribute(), _
         System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
        Public pmagvarSpecified As Boolean

        <System.Xml.Serialization.XmlElementAttribute(ElementName:="geoidheight", IsNullable:=False, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, DataType:="decimal", [Namespace]:="http://www.topografix.com/GPX/1/1"), _
         System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
        Public pgeoidheight As Decimal

        <System.Xml.Serialization.XmlIgnoreAttribute(), _
         System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
        Public pgeoidheightSpecified As Boolean

        ''' <summary>
        ''' String elements have no Specified flag: Nothing leaves the element out, and an empty
        ''' string writes an empty element.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(ElementName:="name", IsNullable:=False, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, DataType:="string", [Namespace]:="http://www.topografix.com/GPX/1/1"), _
         System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
        Public pname As String

        <System.Xml.Serialization.XmlElementAttribute(ElementName:="cmt", IsNullable:=False, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, DataType:="string", [Namespace]:="http://www.topografix.com/GPX/1/1"), _
         System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
        Public pcmt As String

        <System.Xml.Serialization.XmlElementAttribute(ElementName:="desc", IsNullable:=False, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, DataType:="string", [Namespace]:="http://www.topografix.com/GPX/1/1"), _
         System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
        Public pdesc As String

        <System.Xml.Serialization.XmlElementAttribute(ElementName:="src", IsNullable:=False, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, DataType:="string", [Namespace]:="http://www.topografix.com/GPX/1/1"), _
         System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
        Public psrc As String

        ''' <summary>
        ''' Each item is written as a repeated link element directly under the point, with no
        ''' wrapper element. A Nothing or empty collection writes no link at all.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(GetType(linkType), ElementName:="link", IsNullable:=False, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, [Namespace]:="http://www.topografix.com/GPX/1/1"), _
         System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
        Public plinkCollection As linkTypeCollection

        <System.Xml.Serialization.XmlElementAttribute(ElementName:="sym", IsNullable:=False, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, DataType:="string", [Namespace]:="http://www.topografix.com/GPX/1/1"), _
         System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
        Public psym As String

        <System.Xml.Serialization.XmlElementAttribute(ElementName:="type", IsNullable:=False, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, DataType:="string", [Namespace]:="http://www.topografix.com/GPX/1/1"), _
         System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
        Public ptype As String

        ''' <summary>
        ''' The fix element is written only while pfixSpecified is True, so an unset fix is left out
        ''' rather than written with the field's default value.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(ElementName:="fix", IsNullable:=False, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, [Namespace]:="http://www.topografix.com/GPX/1/1"), _
         System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
        Public pfix As fixType

        <System.Xml.Serialization.XmlIgnoreAttribute(), _
         System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
        Public pfixSpecified As Boolean

        ''' <summary>
        ''' Held as text although mapped to nonNegativeInteger, so this class does no numeric
        ''' parsing or range check on it. Nothing omits the element.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(ElementName:="sat", IsNullable:=False, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, DataType:="nonNegativeInteger", [Namespace]:="http://www.topografix.com/GPX/1/1"), _
         System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
        Public psat As String

        ''' <summary>
        ''' hdop, vdop, pdop and ageofdgpsdata each follow the ele pattern: a decimal value plus a
        ''' Specified flag that the setter raises.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(ElementName:="hdop", IsNullable:=False, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, DataType:="decimal", [Namespace]:="http://www.topografix.com/GPX/1/1"), _
         System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
        Public phdop As Decimal

        <System.Xml.Serialization.XmlIgnoreAttribute(), _
         System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
        Public phdopSpecified As Boolean

        <System.Xml.Serialization.XmlElementAttribute(ElementName:="vdop", IsNullable:=False, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, DataType:="decimal", [Namespace]:="http://www.topografix.com/GPX/1/1"), _
         System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
        Public pvdop As Decimal

        <System.Xml.Serialization.XmlIgnoreAttribute(), _
         System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
        Public pvdopSpecified As Boolean

        <System.Xml.Serialization.XmlElementAttribute(ElementName:="pdop", IsNullable:=False, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, DataType:="decimal", [Namespace]:="http://www.topografix.com/GPX/1/1"), _
         System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
        Public ppdop As Decimal

        <System.Xml.Serialization.XmlIgnoreAttribute(), _
         System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
        Public ppdopSpecified As Boolean

        <System.Xml.Serialization.XmlElementAttribute(ElementName:="ageofdgpsdata", IsNullable:=False, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, DataType:="decimal", [Namespace]:="http://www.topografix.com/GPX/1/1"), _
         System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
        Public pageofdgpsdata As Decimal

        <System.Xml.Serialization.XmlIgnoreAttribute(), _
         System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
        Public pageofdgpsdataSpecified As Boolean

        ''' <summary>
        ''' Kept as a string mapped to the XSD integer type, like sat, so whatever text is stored is
        ''' what gets written.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(ElementName:="dgpsid", IsNullable:=False, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, DataType:="integer", [Namespace]:="http://www.topografix.com/GPX/1/1"), _
         System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
        Public pdgpsid As String

        ''' <summary>
        ''' Written after dgpsid because elements follow field declaration order. Moving any field
        ''' here reorders the saved elements.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(GetType(extensionsWptType), ElementName:="extensions", IsNullable:=False, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, [Namespace]:="http://www.topografix.com/GPX/1/1"), _
         System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
        Public pextensions As extensionsWptType

        ''' <summary>
        ''' Sets the field with no flag, because lat is written on every save anyway.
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

        ''' <summary>
        ''' Assigning any value, 0 included, makes ele appear on save. Setting it cannot remove the
        ''' element again; clear peleSpecified for that.
        ''' </summary>
        <System.Xml.Serialization.XmlIgnoreAttribute()> _
        Public Property ele() As Decimal
            Get
                Return Me.pele
            End Get
            Set(ByVal Value As Decimal)
                Me.pele = Value
                Me.peleSpecified = True
            End Set
        End Property

        ''' <summary>
        ''' Returns the stored DateTime with its Kind unchanged. Use timeUtc to read the same
        ''' instant converted to UTC.
        ''' </summary>
        <System.Xml.Serialization.XmlIgnoreAttribute()> _
        Public Property time() As DateTime
            Get
                Return Me.ptime
            End Get
            Set(ByVal Value As DateTime)
                Me.ptime = Value
                Me.ptimeSpecified = True
            End Set
        End Property

        <System.Xml.Serialization.XmlIgnoreAttribute()> _
        Public Property magvar() As Decimal
            Get
                Return Me.pmagvar
            End Get
            Set(ByVal Value As Decimal)
                Me.pmagvar = Value
                Me.pmagvarSpecified = True
            End Set
        End Property

        <System.Xml.Serialization.XmlIgnoreAttribute()> _
        Public Property geoidheight() As Decimal
            Get
                Return Me.pgeoidheight
            End Get
            Set(ByVal Value As Decimal)
                Me.pgeoidheight = Value
                Me.pgeoidheightSpecified = True
            End Set
        End Property

        ''' <summary>
        ''' name has no Specified flag, so assigning Nothing is how the element is removed from
        ''' output.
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

        <System.Xml.Serialization.XmlIgnoreAttribute()> _
        Public Property cmt() As String
            Get
                Return Me.pcmt
            End Get
            Set(ByVal Value As String)
                Me.pcmt = Value
            End Set
        End Property

        <System.Xml.Serialization.XmlIgnoreAttribute()> _
        Public Property desc() As String
            Get
                Return Me.pdesc
            End Get
            Set(ByVal Value As String)
                Me.pdesc = Value
            End Set
        End Property

        <System.Xml.Serialization.XmlIgnoreAttribute()> _
        Public Property src() As String
            Get
                Return Me.psrc
            End Get
            Set(ByVal Value As String)
                Me.psrc = Value
            End Set
        End Property

        <System.Xml.Serialization.XmlIgnoreAttribute()> _
        Public Property linkCollection() As linkTypeCollection
            Get
                ' Creating the collection on first read lets callers add links without a null
                ' check, and it changes no output because an empty collection writes nothing.
                If (Me.plinkCollection Is Nothing) Then
                    Me.plinkCollection = New linkTypeCollection
                End If
                Return Me.plinkCollection
            End Get
            Set(ByVal Value As linkTypeCollection)
                ' Assigning Nothing is accepted and omits all links, but the next read of the
                ' property creates a fresh empty collection.
                Me.plinkCollection = Value
            End Set
        End Property

        <System.Xml.Serialization.XmlIgnoreAttribute()> _
        Public Property sym() As String
            Get
                Return Me.psym
            End Get
            Set(ByVal Value As String)
                Me.psym = Value
            End Set
        End Property

        <System.Xml.Serialization.XmlIgnoreAttribute()> _
        Public Property type() As String
            Get
                Return Me.ptype
            End Get
            Set(ByVal Value As String)
                Me.ptype = Value
            End Set
        End Property

        ''' <summary>
        ''' fix follows the ele pattern: the setter raises pfixSpecified so the assigned value is
        ''' written.
        ''' </summary>
        <System.Xml.Serialization.XmlIgnoreAttribute()> _
        Public Property fix() As fixType
            Get
                Return Me.pfix
            End Get
            Set(ByVal Value As fixType)
                Me.pfix = Value
                Me.pfixSpecified = True
            End Set
        End Property

        ''' <summary>
        ''' No validation happens here, so a non-numeric string is stored and later written as is.
        ''' </summary>
        <System.Xml.Serialization.XmlIgnoreAttribute()> _
        Public Property sat() As String
            Get
                Return Me.psat
            End Get
            Set(ByVal Value As String)
                Me.psat = Value
            End Set
        End Property

        <System.Xml.Serialization.XmlIgnoreAttribute()> _
        Public Property hdop() As Decimal
            Get
                Return Me.phdop
            End Get
            Set(ByVal Value As Decimal)
                Me.phdop = Value
                Me.phdopSpecified = True
            End Set
        End Property

        <System.Xml.Serialization.XmlIgnoreAttribute()> _
        Public Property vdop() As Decimal
            Get
                Return Me.pvdop
            End Get
            Set(ByVal Value As Decimal)
                Me.pvdop = Value
                Me.pvdopSpecified = True
            End Set
        End Property

        <System.Xml.Serialization.XmlIgnoreAttribute()> _
        Public Property pdop() As Decimal
            Get
                Return Me.ppdop
            End Get
            Set(ByVal Value As Decimal)
                Me.ppdop = Value
                Me.ppdopSpecified = True
            End Set
        End Property

        <System.Xml.Serialization.XmlIgnoreAttribute()> _
        Public Property ageofdgpsdata() As Decimal
            Get
                Return Me.pageofdgpsdata
            End Get
            Set(ByVal Value As Decimal)
                Me.pageofdgpsdata = Value
                Me.pageofdgpsdataSpecified = True
            End Set
        End Property

        ''' <summary>
        ''' Stored and returned as text, with no flag and no numeric conversion.
        ''' </summary>
        <System.Xml.Serialization.XmlIgnoreAttribute()> _
        Public Property dgpsid() As String
            Get
                Return Me.pdgpsid
            End Get
            Set(ByVal Value As String)
                Me.pdgpsid = Value
            End Set
        End Property

        <System.Xml.Serialization.XmlIgnoreAttribute()> _
        Public Property extensions() As extensionsWptType
            Get
                ' Unlike linkCollection, this lazy creation is visible on save: once the property
                ' has been read, an extensions element is written even if nothing was added to it.
                If (Me.pextensions Is Nothing) Then
                    Me.pextensions = New extensionsWptType
                End If
                Return Me.pextensions
            End Get
            Set(ByVal Value As extensionsWptType)
                ' Assigning Nothing omits extensions on save until the property is read again.
                Me.pextensions = Value
            End Set
        End Property

        ''' <summary>
        ''' Offers the same stored instant in UTC. For example, on a machine at UTC+2, setting
        ''' timeUtc to 10:00 UTC stores 12:00 local time in ptime. Reading timeUtc then gives 10:00
        ''' UTC again, while time returns 12:00 local.
        ''' </summary>
        <System.Xml.Serialization.XmlIgnoreAttribute()> _
        Public Property timeUtc() As DateTime
            Get
                ' ToUniversalTime treats a value of Unspecified Kind as local time, so a time
                ' loaded without an offset is shifted by the machine's offset here.
                Return Me.ptime.ToUniversalTime()
            End Get
            Set(ByVal Value As DateTime)
                ' ToLocalTime converts a UTC value and leaves a Local value as is. An Unspecified
                ' value is treated as UTC, so it is shifted into local time before it is stored.
                Me.ptime = Value.ToLocalTime
                ' Raised so the converted time is written on save, the same as assigning through
                ' the time property.
                Me.ptimeSpecified = True
            End Set
        End Property

    End Class

End Namespace
