' Defines the XmlSerializer data classes for waypoint and track display options in the okmap GPX
' extension namespace, along with the size, proximity-circle, band and bearing types nested inside
' them. Each class keeps its data in public fields that carry the XmlElement mappings. Same-named
' public properties marked XmlIgnore wrap those fields for use in code. Each value-type field has
' a *Specified flag that the serializer reads to decide whether to write the element, and the
' property setters raise that flag. Getters for class-typed members create an empty child on first
' read, so that child then appears in the next serialized output. The proximity-circle, band and
' bearing types reuse fill and line types from XsdGpxStyle, which serialize under the style
' namespace.
Option Strict On

Namespace XsdGpxOkmap

    ''' <summary>
    ''' Waypoint display options. The serializer reads and writes only the p-prefixed fields. The
    ''' properties further down are a typed front end that keeps each *Specified flag in step with
    ''' its value.
    ''' </summary>
    <System.Serializable(), _
     System.Xml.Serialization.XmlTypeAttribute(TypeName:="wptoptionsType", [Namespace]:="http://www.okmap.it/xsd/gpx_okmap/1/1"), _
     System.ComponentModel.EditorBrowsableAttribute(ComponentModel.EditorBrowsableState.Advanced)> _
    Public Class wptoptionsType

        ''' <summary>
        ''' XmlSerializer needs a public parameterless constructor to create instances while
        ''' reading. Every member starts at its default, so a fresh instance serializes to an
        ''' element with no child elements.
        ''' </summary>
        Public Sub New()
            MyBase.New()
        End Sub

        ''' <summary>
        ''' Strings have no Specified flag. Because IsNullable is False, a Nothing value makes the
        ''' serializer leave the element out, and any other value is written as it stands.
        ''' </summary>
        <Xml.Serialization.XmlElement(ElementName:="posBitmap", IsNullable:=False, Form:=Xml.Schema.XmlSchemaForm.Qualified, DataType:="string", [Namespace]:="http://www.okmap.it/xsd/gpx_okmap/1/1"), _
         ComponentModel.EditorBrowsable(ComponentModel.EditorBrowsableState.Advanced)> _
        Public pposBitmap As String

        ''' <summary>
        ''' Written as an xs:boolean element. Whether it appears at all is decided by
        ''' pshapevisSpecified, not by this value.
        ''' </summary>
        <Xml.Serialization.XmlElement(ElementName:="shapevis", IsNullable:=False, Form:=Xml.Schema.XmlSchemaForm.Qualified, DataType:="boolean", [Namespace]:="http://www.okmap.it/xsd/gpx_okmap/1/1"), _
         ComponentModel.EditorBrowsable(ComponentModel.EditorBrowsableState.Advanced)> _
        Public pshapevis As Boolean
        ''' <summary>
        ''' Follows the serializer's MemberNameSpecified convention. When this is False, shapevis is
        ''' skipped on write. After reading, it is True only if the element was present, which
        ''' separates a missing value from an explicit false.
        ''' </summary>
        <Xml.Serialization.XmlIgnore(), _
         ComponentModel.EditorBrowsable(ComponentModel.EditorBrowsableState.Advanced)> _
        Public pshapevisSpecified As Boolean

        ''' <summary>
        ''' Same value/flag pairing as shapevis. Assigning this field directly leaves
        ''' plabelvisSpecified untouched, so the element stays out of the output unless the flag is
        ''' set too.
        ''' </summary>
        <Xml.Serialization.XmlElement(ElementName:="labelvis", IsNullable:=False, Form:=Xml.Schema.XmlSchemaForm.Qualified, DataType:="boolean", [Namespace]:="http://www.okmap.it/xsd/gpx_okmap/1/1"), _
         ComponentModel.EditorBrowsable(ComponentModel.EditorBrowsableState.Advanced)> _
        Public plabelvis As Boolean
        ''' <summary>
        ''' XmlIgnore keeps the flag itself out of the XML; the serializer uses it only to track
        ''' presence.
        ''' </summary>
        <Xml.Serialization.XmlIgnore(), _
         ComponentModel.EditorBrowsable(ComponentModel.EditorBrowsableState.Advanced)> _
        Public plabelvisSpecified As Boolean

        ''' <summary>
        ''' The proxcirclevis flag and the proxCircle child below are independent members: setting
        ''' this value does not create a proxCircle element.
        ''' </summary>
        <Xml.Serialization.XmlElement(ElementName:="proxcirclevis", IsNullable:=False, Form:=Xml.Schema.XmlSchemaForm.Qualified, DataType:="boolean", [Namespace]:="http://www.okmap.it/xsd/gpx_okmap/1/1"), _
         ComponentModel.EditorBrowsable(ComponentModel.EditorBrowsableState.Advanced)> _
        Public pproxcirclevis As Boolean
        ''' <summary>
        ''' Example: after reading a document without proxcirclevis, both the value and this flag
        ''' are False. After reading an element holding false, the value is still False but this
        ''' flag is True.
        ''' </summary>
        <Xml.Serialization.XmlIgnore(), _
         ComponentModel.EditorBrowsable(ComponentModel.EditorBrowsableState.Advanced)> _
        Public pproxcirclevisSpecified As Boolean

        ''' <summary>
        ''' Another optional boolean with the same presence rule: nothing is written unless
        ''' pselectedSpecified is True.
        ''' </summary>
        <Xml.Serialization.XmlElement(ElementName:="selected", IsNullable:=False, Form:=Xml.Schema.XmlSchemaForm.Qualified, DataType:="boolean", [Namespace]:="http://www.okmap.it/xsd/gpx_okmap/1/1"), _
         ComponentModel.EditorBrowsable(ComponentModel.EditorBrowsableState.Advanced)> _
        Public pselected As Boolean
        ''' <summary>
        ''' Raised by the selected setter and by the serializer when the element is read. Nothing in
        ''' this class clears it.
        ''' </summary>
        <Xml.Serialization.XmlIgnore(), _
         ComponentModel.EditorBrowsable(ComponentModel.EditorBrowsableState.Advanced)> _
        Public pselectedSpecified As Boolean

        ''' <summary>
        ''' Reference child with no flag. Nothing means no proxCircle element is written, while any
        ''' instance is written as an element, even one with nothing set inside it.
        ''' </summary>
        <Xml.Serialization.XmlElement(Type:=GetType(proxCircleType), ElementName:="proxCircle", IsNullable:=False, Form:=Xml.Schema.XmlSchemaForm.Qualified, [Namespace]:="http://www.okmap.it/xsd/gpx_okmap/1/1"), _
         ComponentModel.EditorBrowsable(ComponentModel.EditorBrowsableState.Advanced)> _
        Public pproxCircle As proxCircleType

        ''' <summary>
        ''' Holds the optional width and height. The size property creates it on demand.
        ''' </summary>
        <Xml.Serialization.XmlElement(Type:=GetType(sizeType), ElementName:="size", IsNullable:=False, Form:=Xml.Schema.XmlSchemaForm.Qualified, [Namespace]:="http://www.okmap.it/xsd/gpx_okmap/1/1"), _
         ComponentModel.EditorBrowsable(ComponentModel.EditorBrowsableState.Advanced)> _
        Public psize As sizeType

        ''' <summary>
        ''' Decimal maps to xs:decimal, so the value is read and written as decimal text without
        ''' binary floating-point rounding. pdirectionSpecified decides whether it is written.
        ''' </summary>
        <Xml.Serialization.XmlElement(ElementName:="direction", IsNullable:=False, Form:=Xml.Schema.XmlSchemaForm.Qualified, DataType:="decimal", [Namespace]:="http://www.okmap.it/xsd/gpx_okmap/1/1"), _
         ComponentModel.EditorBrowsable(ComponentModel.EditorBrowsableState.Advanced)> _
        Public pdirection As Decimal
        ''' <summary>
        ''' Example: direction read as 0 with this flag False means the element was absent, not that
        ''' a zero was stored.
        ''' </summary>
        <Xml.Serialization.XmlIgnore(), _
         ComponentModel.EditorBrowsable(ComponentModel.EditorBrowsableState.Advanced)> _
        Public pdirectionSpecified As Boolean

        ''' <summary>
        ''' Free text; no value is checked here, and it is written whenever it is not Nothing.
        ''' </summary>
        <Xml.Serialization.XmlElement(ElementName:="directionRef", IsNullable:=False, Form:=Xml.Schema.XmlSchemaForm.Qualified, DataType:="string", [Namespace]:="http://www.okmap.it/xsd/gpx_okmap/1/1"), _
         ComponentModel.EditorBrowsable(ComponentModel.EditorBrowsableState.Advanced)> _
        Public pdirectionRef As String

        ''' <summary>
        ''' Same string rule as posBitmap: presence in the output depends only on whether the field
        ''' is Nothing.
        ''' </summary>
        <Xml.Serialization.XmlElement(ElementName:="image", IsNullable:=False, Form:=Xml.Schema.XmlSchemaForm.Qualified, DataType:="string", [Namespace]:="http://www.okmap.it/xsd/gpx_okmap/1/1"), _
         ComponentModel.EditorBrowsable(ComponentModel.EditorBrowsableState.Advanced)> _
        Public pimage As String

        ''' <summary>
        ''' textShiftX and textShiftY are separate optional ints, so either can be written without
        ''' the other. For example, setting only textShiftX = 5 writes textShiftX with 5 and omits
        ''' textShiftY.
        ''' </summary>
        <Xml.Serialization.XmlElement(ElementName:="textShiftX", IsNullable:=False, Form:=Xml.Schema.XmlSchemaForm.Qualified, DataType:="int", [Namespace]:="http://www.okmap.it/xsd/gpx_okmap/1/1"), _
         ComponentModel.EditorBrowsable(ComponentModel.EditorBrowsableState.Advanced)> _
        Public ptextShiftX As Integer
        ''' <summary>
        ''' Lowering this flag again is the only way to drop textShiftX from the output once a value
        ''' has been set through the property.
        ''' </summary>
        <Xml.Serialization.XmlIgnore(), _
         ComponentModel.EditorBrowsable(ComponentModel.EditorBrowsableState.Advanced)> _
        Public ptextShiftXSpecified As Boolean

        <Xml.Serialization.XmlElement(ElementName:="textShiftY", IsNullable:=False, Form:=Xml.Schema.XmlSchemaForm.Qualified, DataType:="int", [Namespace]:="http://www.okmap.it/xsd/gpx_okmap/1/1"), _
         ComponentModel.EditorBrowsable(ComponentModel.EditorBrowsableState.Advanced)> _
        Public ptextShiftY As Integer
        <Xml.Serialization.XmlIgnore(), _
         ComponentModel.EditorBrowsable(ComponentModel.EditorBrowsableState.Advanced)> _
        Public ptextShiftYSpecified As Boolean

        ''' <summary>
        ''' Optional decimal, written only when ptextRotationSpecified is True; nothing limits it to
        ''' any range.
        ''' </summary>
        <Xml.Serialization.XmlElement(ElementName:="textRotation", IsNullable:=False, Form:=Xml.Schema.XmlSchemaForm.Qualified, DataType:="decimal", [Namespace]:="http://www.okmap.it/xsd/gpx_okmap/1/1"), _
         ComponentModel.EditorBrowsable(ComponentModel.EditorBrowsableState.Advanced)> _
        Public ptextRotation As Decimal
        <Xml.Serialization.XmlIgnore(), _
         ComponentModel.EditorBrowsable(ComponentModel.EditorBrowsableState.Advanced)> _
        Public ptextRotationSpecified As Boolean

        ''' <summary>
        ''' Mapped under the okmap namespace, unlike the fill and line members of the nested types,
        ''' which use the style namespace.
        ''' </summary>
        <Xml.Serialization.XmlElement(Type:=GetType(extensionsType2), ElementName:="extensions", IsNullable:=False, Form:=Xml.Schema.XmlSchemaForm.Qualified, [Namespace]:="http://www.okmap.it/xsd/gpx_okmap/1/1"), _
         ComponentModel.EditorBrowsable(ComponentModel.EditorBrowsableState.Advanced)> _
        Public pextensions As extensionsType2

        ''' <summary>
        ''' Every property is XmlIgnore because it has the same name as the element its field maps
        ''' to. Without that, the serializer would map two members to one element name.
        ''' </summary>
        <Xml.Serialization.XmlIgnore()> _
        Public Property posBitmap() As String
            Get
                ' Plain pass-through to the field; nothing is trimmed or validated in either
                ' direction.
                Return Me.pposBitmap
            End Get
            Set(ByVal value As String)
                Me.pposBitmap = value
            End Set
        End Property

        ''' <summary>
        ''' The boolean properties differ from the string ones in one way: their setter also records
        ''' that the value was given.
        ''' </summary>
        <Xml.Serialization.XmlIgnore()> _
        Public Property shapevis() As Boolean
            Get
                Return Me.pshapevis
            End Get
            Set(ByVal value As Boolean)
                ' Stores the value, then raises the flag. The setters are the only property path
                ' that raises a flag, and none lowers it, so removing the element later means
                ' clearing pshapevisSpecified directly.
                Me.pshapevis = Value
                ' Example: shapevis = False leaves pshapevis False and sets pshapevisSpecified
                ' True, so the output carries shapevis false instead of omitting the element.
                Me.pshapevisSpecified = True
            End Set
        End Property

        <Xml.Serialization.XmlIgnore()> _
        Public Property labelvis() As Boolean
            Get
                Return Me.plabelvis
            End Get
            Set(ByVal value As Boolean)
                Me.plabelvis = Value
                Me.plabelvisSpecified = True
            End Set
        End Property

        <Xml.Serialization.XmlIgnore()> _
        Public Property proxcirclevis() As Boolean
            Get
                Return Me.pproxcirclevis
            End Get
            Set(ByVal value As Boolean)
                ' Setting this property does not touch pproxCircle; the circle's own data is
                ' written only if proxCircle has been read or assigned.
                Me.pproxcirclevis = Value
                Me.pproxcirclevisSpecified = True
            End Set
        End Property

        <Xml.Serialization.XmlIgnore()> _
        Public Property selected() As Boolean
            Get
                Return Me.pselected
            End Get
            Set(ByVal value As Boolean)
                Me.pselected = Value
                Me.pselectedSpecified = True
            End Set
        End Property

        ''' <summary>
        ''' Class-typed property: unlike the value properties, it has no flag, and its presence
        ''' follows the field being non-Nothing.
        ''' </summary>
        <Xml.Serialization.XmlIgnore()> _
        Public Property proxCircle() As proxCircleType
            Get
                ' Lazy creation means the getter never returns Nothing, so a chain such as
                ' proxCircle.widthMeters can be assigned without a null check.
                If (Me.pproxCircle Is Nothing) Then
                    ' A read has a side effect here. From now on pproxCircle is non-Nothing, so
                    ' the next serialization writes a proxCircle element even if nothing inside it
                    ' was set.
                    Me.pproxCircle = New proxCircleType
                End If
                Return Me.pproxCircle
            End Get
            Set(ByVal value As proxCircleType)
                ' Assigning Nothing removes the element from the output again; the next get then
                ' builds a fresh empty instance.
                Me.pproxCircle = Value
            End Set
        End Property

        ''' <summary>
        ''' Example: size.width = 32 on a fresh object creates the sizeType here, sets pwidth to 32
        ''' and pwidthSpecified True. The written size element then holds width only, because height
        ''' is still unspecified.
        ''' </summary>
        <Xml.Serialization.XmlIgnore()> _
        Public Property size() As sizeType
            Get
                If (Me.psize Is Nothing) Then
                    Me.psize = New sizeType
                End If
                Return Me.psize
            End Get
            Set(ByVal value As sizeType)
                Me.psize = Value
            End Set
        End Property

        <Xml.Serialization.XmlIgnore()> _
        Public Property direction() As Decimal
            Get
                Return Me.pdirection
            End Get
            Set(ByVal value As Decimal)
                ' The value is stored as given; the code applies no range or wrap-around to the
                ' angle-like number.
                Me.pdirection = Value
                ' Marks direction as present, so even a value of 0 is written once it has been set
                ' through this property.
                Me.pdirectionSpecified = True
            End Set
        End Property

        <Xml.Serialization.XmlIgnore()> _
        Public Property directionRef() As String
            Get
                Return Me.pdirectionRef
            End Get
            Set(ByVal value As String)
                ' Setting directionRef to Nothing removes its element; no flag is involved.
                Me.pdirectionRef = Value
            End Set
        End Property

        <Xml.Serialization.XmlIgnore()> _
        Public Property image() As String
            Get
                Return Me.pimage
            End Get
            Set(ByVal value As String)
                Me.pimage = Value
            End Set
        End Property

        <Xml.Serialization.XmlIgnore()> _
        Public Property textShiftX() As Integer
            Get
                Return Me.ptextShiftX
            End Get
            Set(ByVal value As Integer)
                ' Any Integer is accepted, including negatives; the flag goes up whatever the
                ' value.
                Me.ptextShiftX = Value
                Me.ptextShiftXSpecified = True
            End Set
        End Property

        <Xml.Serialization.XmlIgnore()> _
        Public Property textShiftY() As Integer
            Get
                Return Me.ptextShiftY
            End Get
            Set(ByVal value As Integer)
                Me.ptextShiftY = Value
                Me.ptextShiftYSpecified = True
            End Set
        End Property

        <Xml.Serialization.XmlIgnore()> _
        Public Property textRotation() As Decimal
            Get
                Return Me.ptextRotation
            End Get
            Set(ByVal value As Decimal)
                ' Same pairing as direction: after this runs, textRotation is written even when
                ' the value is zero.
                Me.ptextRotation = Value
                Me.ptextRotationSpecified = True
            End Set
        End Property

        <Xml.Serialization.XmlIgnore()> _
        Public Property extensions() As extensionsType2
            Get
                ' Same lazy pattern as proxCircle: a mere read leaves an empty extensions element
                ' in the next output.
                If (Me.pextensions Is Nothing) Then
                    Me.pextensions = New extensionsType2
                End If
                Return Me.pextensions
            End Get
            Set(ByVal value As extensionsType2)
                ' The caller may pass an instance shared with another object; the reference is
                ' stored as given, so both owners see later changes.
                Me.pextensions = Value
            End Set
        End Property
    End Class

    ''' <summary>
    ''' Optional width and height pair. Each has its own flag, so a size element can carry both
    ''' values, one, or neither.
    ''' </summary>
    <System.Serializable(), _
     System.Xml.Serialization.XmlTypeAttribute(TypeName:="sizeType", [Namespace]:="http://www.okmap.it/xsd/gpx_okmap/1/1"), _
     System.ComponentModel.EditorBrowsableAttribute(ComponentModel.EditorBrowsableState.Advanced)> _
    Public Class sizeType

        ''' <summary>
        ''' Parameterless constructor required by the serializer. A new sizeType has both flags
        ''' False and serializes as an empty element.
        ''' </summary>
        Public Sub New()
            MyBase.New()
        End Sub

        ''' <summary>
        ''' Written as xs:int. Values outside the Integer range in the input cause the read to fail
        ''' rather than wrap around.
        ''' </summary>
        <Xml.Serialization.XmlElement(ElementName:="width", IsNullable:=False, Form:=Xml.Schema.XmlSchemaForm.Qualified, DataType:="int", [Namespace]:="http://www.okmap.it/xsd/gpx_okmap/1/1"), _
         ComponentModel.EditorBrowsable(ComponentModel.EditorBrowsableState.Advanced)> _
        Public pwidth As Integer
        ''' <summary>
        ''' When False, width is left out even if pwidth holds a non-zero value assigned straight to
        ''' the field.
        ''' </summary>
        <Xml.Serialization.XmlIgnore(), _
         ComponentModel.EditorBrowsable(ComponentModel.EditorBrowsableState.Advanced)> _
        Public pwidthSpecified As Boolean

        <Xml.Serialization.XmlElement(ElementName:="height", IsNullable:=False, Form:=Xml.Schema.XmlSchemaForm.Qualified, DataType:="int", [Namespace]:="http://www.okmap.it/xsd/gpx_okmap/1/1"), _
         ComponentModel.EditorBrowsable(ComponentModel.EditorBrowsableState.Advanced)> _
        Public pheight As Integer
        ''' <summary>
        ''' Independent of pwidthSpecified, which is what allows height to be written without width.
        ''' </summary>
        <Xml.Serialization.XmlIgnore(), _
         ComponentModel.EditorBrowsable(ComponentModel.EditorBrowsableState.Advanced)> _
        Public pheightSpecified As Boolean

        <Xml.Serialization.XmlIgnore()> _
        Public Property width() As Integer
            Get
                Return Me.pwidth
            End Get
            Set(ByVal value As Integer)
                Me.pwidth = Value
                ' An explicit zero raises the flag too. width = 0 is therefore written as 0, while
                ' an untouched width is left out.
                Me.pwidthSpecified = True
            End Set
        End Property

        <Xml.Serialization.XmlIgnore()> _
        Public Property height() As Integer
            Get
                Return Me.pheight
            End Get
            Set(ByVal value As Integer)
                Me.pheight = Value
                ' Same rule for height; nothing ties it to width or checks that either is
                ' positive.
                Me.pheightSpecified = True
            End Set
        End Property
    End Class

    ''' <summary>
    ''' Track display options. Uses the same field, flag and property scheme as the waypoint
    ''' options, and adds visibility flags for position, band and bearing, their band and bearing
    ''' children, and two free-text members.
    ''' </summary>
    <System.Serializable(), _
     System.Xml.Serialization.XmlTypeAttribute(TypeName:="trkoptionsType", [Namespace]:="http://www.okmap.it/xsd/gpx_okmap/1/1"), _
     System.ComponentModel.EditorBrowsableAttribute(ComponentModel.EditorBrowsableState.Advanced)> _
    Public Class trkoptionsType

        ''' <summary>
        ''' A fresh track options object writes no child elements: all flags are False and all
        ''' reference fields are Nothing.
        ''' </summary>
        Public Sub New()
            MyBase.New()
        End Sub

        <Xml.Serialization.XmlElement(ElementName:="shapevis", IsNullable:=False, Form:=Xml.Schema.XmlSchemaForm.Qualified, DataType:="boolean", [Namespace]:="http://www.okmap.it/xsd/gpx_okmap/1/1"), _
         ComponentModel.EditorBrowsable(ComponentModel.EditorBrowsableState.Advanced)> _
        Public pshapevis As Boolean
        <Xml.Serialization.XmlIgnore(), _
         ComponentModel.EditorBrowsable(ComponentModel.EditorBrowsableState.Advanced)> _
        Public pshapevisSpecified As Boolean

        <Xml.Serialization.XmlElement(ElementName:="labelvis", IsNullable:=False, Form:=Xml.Schema.XmlSchemaForm.Qualified, DataType:="boolean", [Namespace]:="http://www.okmap.it/xsd/gpx_okmap/1/1"), _
         ComponentModel.EditorBrowsable(ComponentModel.EditorBrowsableState.Advanced)> _
        Public plabelvis As Boolean
        <Xml.Serialization.XmlIgnore(), _
         ComponentModel.EditorBrowsable(ComponentModel.EditorBrowsableState.Advanced)> _
        Public plabelvisSpecified As Boolean

        ''' <summary>
        ''' Optional boolean that has no counterpart in the waypoint options; presence follows
        ''' ppositionvisSpecified.
        ''' </summary>
        <Xml.Serialization.XmlElement(ElementName:="positionvis", IsNullable:=False, Form:=Xml.Schema.XmlSchemaForm.Qualified, DataType:="boolean", [Namespace]:="http://www.okmap.it/xsd/gpx_okmap/1/1"), _
         ComponentModel.EditorBrowsable(ComponentModel.EditorBrowsableState.Advanced)> _
        Public ppositionvis As Boolean
        <Xml.Serialization.XmlIgnore(), _
         ComponentModel.EditorBrowsable(ComponentModel.EditorBrowsableState.Advanced)> _
        Public ppositionvisSpecified As Boolean

        <Xml.Serialization.XmlElement(ElementName:="proxcirclevis", IsNullable:=False, Form:=Xml.Schema.XmlSchemaForm.Qualified, DataType:="boolean", [Namespace]:="http://www.okmap.it/xsd/gpx_okmap/1/1"), _
         ComponentModel.EditorBrowsable(ComponentModel.EditorBrowsableState.Advanced)> _
        Public pproxcirclevis As Boolean
        <Xml.Serialization.XmlIgnore(), _
         ComponentModel.EditorBrowsable(ComponentModel.EditorBrowsableState.Advanced)> _
        Public pproxcirclevisSpecified As Boolean

        ''' <summary>
        ''' The visibility flag and the band child are separate members. Setting bandvis does not
        ''' create a band element, and reading band does not set bandvis.
        ''' </summary>
        <Xml.Serialization.XmlElement(ElementName:="bandvis", IsNullable:=False, Form:=Xml.Schema.XmlSchemaForm.Qualified, DataType:="boolean", [Namespace]:="http://www.okmap.it/xsd/gpx_okmap/1/1"), _
         ComponentModel.EditorBrowsable(ComponentModel.EditorBrowsableState.Advanced)> _
        Public pbandvis As Boolean
        <Xml.Serialization.XmlIgnore(), _
         ComponentModel.EditorBrowsable(ComponentModel.EditorBrowsableState.Advanced)> _
        Public pbandvisSpecified As Boolean

        ''' <summary>
        ''' Pairs with the bearing child in the same way bandvis pairs with band: the two are
        ''' written independently.
        ''' </summary>
        <Xml.Serialization.XmlElement(ElementName:="bearingvis", IsNullable:=False, Form:=Xml.Schema.XmlSchemaForm.Qualified, DataType:="boolean", [Namespace]:="http://www.okmap.it/xsd/gpx_okmap/1/1"), _
         ComponentModel.EditorBrowsable(ComponentModel.EditorBrowsableState.Advanced)> _
        Public pbearingvis As Boolean
        <Xml.Serialization.XmlIgnore(), _
         ComponentModel.EditorBrowsable(ComponentModel.EditorBrowsableState.Advanced)> _
        Public pbearingvisSpecified As Boolean

        <Xml.Serialization.XmlElement(ElementName:="selected", IsNullable:=False, Form:=Xml.Schema.XmlSchemaForm.Qualified, DataType:="boolean", [Namespace]:="http://www.okmap.it/xsd/gpx_okmap/1/1"), _
         ComponentModel.EditorBrowsable(ComponentModel.EditorBrowsableState.Advanced)> _
        Public pselected As Boolean
        <Xml.Serialization.XmlIgnore(), _
         ComponentModel.EditorBrowsable(ComponentModel.EditorBrowsableState.Advanced)> _
        Public pselectedSpecified As Boolean

        ''' <summary>
        ''' Optional string, written whenever it is not Nothing.
        ''' </summary>
        <Xml.Serialization.XmlElement(ElementName:="endPosBitmap", IsNullable:=False, Form:=Xml.Schema.XmlSchemaForm.Qualified, DataType:="string", [Namespace]:="http://www.okmap.it/xsd/gpx_okmap/1/1"), _
         ComponentModel.EditorBrowsable(ComponentModel.EditorBrowsableState.Advanced)> _
        Public pendPosBitmap As String

        ''' <summary>
        ''' Shares the proxCircleType mapping with the waypoint options, so both read and write the
        ''' same child structure.
        ''' </summary>
        <Xml.Serialization.XmlElement(Type:=GetType(proxCircleType), ElementName:="proxCircle", IsNullable:=False, Form:=Xml.Schema.XmlSchemaForm.Qualified, [Namespace]:="http://www.okmap.it/xsd/gpx_okmap/1/1"), _
         ComponentModel.EditorBrowsable(ComponentModel.EditorBrowsableState.Advanced)> _
        Public pproxCircle As proxCircleType

        ''' <summary>
        ''' Holds a width and a fill for the band. It is created on demand by the band property.
        ''' </summary>
        <Xml.Serialization.XmlElement(Type:=GetType(trackBandType), ElementName:="band", IsNullable:=False, Form:=Xml.Schema.XmlSchemaForm.Qualified, [Namespace]:="http://www.okmap.it/xsd/gpx_okmap/1/1"), _
         ComponentModel.EditorBrowsable(ComponentModel.EditorBrowsableState.Advanced)> _
        Public pband As trackBandType

        ''' <summary>
        ''' Holds only a line style, created on demand by the bearing property.
        ''' </summary>
        <Xml.Serialization.XmlElement(Type:=GetType(trackBearingType), ElementName:="bearing", IsNullable:=False, Form:=Xml.Schema.XmlSchemaForm.Qualified, [Namespace]:="http://www.okmap.it/xsd/gpx_okmap/1/1"), _
         ComponentModel.EditorBrowsable(ComponentModel.EditorBrowsableState.Advanced)> _
        Public pbearing As trackBearingType

        ''' <summary>
        ''' Same optional int as in the waypoint options; each of the two classes keeps its own
        ''' value and flag.
        ''' </summary>
        <Xml.Serialization.XmlElement(ElementName:="textShiftX", IsNullable:=False, Form:=Xml.Schema.XmlSchemaForm.Qualified, DataType:="int", [Namespace]:="http://www.okmap.it/xsd/gpx_okmap/1/1"), _
         ComponentModel.EditorBrowsable(ComponentModel.EditorBrowsableState.Advanced)> _
        Public ptextShiftX As Integer
        <Xml.Serialization.XmlIgnore(), _
         ComponentModel.EditorBrowsable(ComponentModel.EditorBrowsableState.Advanced)> _
        Public ptextShiftXSpecified As Boolean

        <Xml.Serialization.XmlElement(ElementName:="textShiftY", IsNullable:=False, Form:=Xml.Schema.XmlSchemaForm.Qualified, DataType:="int", [Namespace]:="http://www.okmap.it/xsd/gpx_okmap/1/1"), _
         ComponentModel.EditorBrowsable(ComponentModel.EditorBrowsableState.Advanced)> _
        Public ptextShiftY As Integer
        <Xml.Serialization.XmlIgnore(), _
         ComponentModel.EditorBrowsable(ComponentModel.EditorBrowsableState.Advanced)> _
        Public ptextShiftYSpecified As Boolean

        <Xml.Serialization.XmlElement(ElementName:="textRotation", IsNullable:=False, Form:=Xml.Schema.XmlSchemaForm.Qualified, DataType:="decimal", [Namespace]:="http://www.okmap.it/xsd/gpx_okmap/1/1"), _
         ComponentModel.EditorBrowsable(ComponentModel.EditorBrowsableState.Advanced)> _
        Public ptextRotation As Decimal
        <Xml.Serialization.XmlIgnore(), _
         ComponentModel.EditorBrowsable(ComponentModel.EditorBrowsableState.Advanced)> _
        Public ptextRotationSpecified As Boolean

        ''' <summary>
        ''' Free text with no fixed set of values enforced by this code.
        ''' </summary>
        <Xml.Serialization.XmlElement(ElementName:="activity", IsNullable:=False, Form:=Xml.Schema.XmlSchemaForm.Qualified, DataType:="string", [Namespace]:="http://www.okmap.it/xsd/gpx_okmap/1/1"), _
         ComponentModel.EditorBrowsable(ComponentModel.EditorBrowsableState.Advanced)> _
        Public pactivity As String

        ''' <summary>
        ''' Also free text; any string is written as it stands, and Nothing leaves the element out.
        ''' </summary>
        <Xml.Serialization.XmlElement(ElementName:="coloringAccordingTo", IsNullable:=False, Form:=Xml.Schema.XmlSchemaForm.Qualified, DataType:="string", [Namespace]:="http://www.okmap.it/xsd/gpx_okmap/1/1"), _
         ComponentModel.EditorBrowsable(ComponentModel.EditorBrowsableState.Advanced)> _
        Public pcoloringAccordingTo As String

        ''' <summary>
        ''' Same extensionsType2 mapping and namespace as in the waypoint options.
        ''' </summary>
        <Xml.Serialization.XmlElement(Type:=GetType(extensionsType2), ElementName:="extensions", IsNullable:=False, Form:=Xml.Schema.XmlSchemaForm.Qualified, [Namespace]:="http://www.okmap.it/xsd/gpx_okmap/1/1"), _
         ComponentModel.EditorBrowsable(ComponentModel.EditorBrowsableState.Advanced)> _
        Public pextensions As extensionsType2

        <Xml.Serialization.XmlIgnore()> _
        Public Property shapevis() As Boolean
            Get
                Return Me.pshapevis
            End Get
            Set(ByVal value As Boolean)
                Me.pshapevis = Value
                Me.pshapevisSpecified = True
            End Set
        End Property

        <Xml.Serialization.XmlIgnore()> _
        Public Property labelvis() As Boolean
            Get
                Return Me.plabelvis
            End Get
            Set(ByVal value As Boolean)
                Me.plabelvis = Value
                Me.plabelvisSpecified = True
            End Set
        End Property

        <Xml.Serialization.XmlIgnore()> _
        Public Property positionvis() As Boolean
            Get
                Return Me.ppositionvis
            End Get
            Set(ByVal value As Boolean)
                Me.ppositionvis = Value
                ' positionvis = False still writes the element, because the flag is raised
                ' regardless of the value.
                Me.ppositionvisSpecified = True
            End Set
        End Property

        <Xml.Serialization.XmlIgnore()> _
        Public Property proxcirclevis() As Boolean
            Get
                Return Me.pproxcirclevis
            End Get
            Set(ByVal value As Boolean)
                Me.pproxcirclevis = Value
                Me.pproxcirclevisSpecified = True
            End Set
        End Property

        <Xml.Serialization.XmlIgnore()> _
        Public Property bandvis() As Boolean
            Get
                Return Me.pbandvis
            End Get
            Set(ByVal value As Boolean)
                Me.pbandvis = Value
                ' Raising this flag has no effect on pband; a band element is written only if band
                ' was read or assigned.
                Me.pbandvisSpecified = True
            End Set
        End Property

        <Xml.Serialization.XmlIgnore()> _
        Public Property bearingvis() As Boolean
            Get
                Return Me.pbearingvis
            End Get
            Set(ByVal value As Boolean)
                Me.pbearingvis = Value
                ' Same value-then-flag order as the other boolean setters; nothing is written for
                ' bearing itself.
                Me.pbearingvisSpecified = True
            End Set
        End Property

        <Xml.Serialization.XmlIgnore()> _
        Public Property selected() As Boolean
            Get
                Return Me.pselected
            End Get
            Set(ByVal value As Boolean)
                Me.pselected = Value
                Me.pselectedSpecified = True
            End Set
        End Property

        <Xml.Serialization.XmlIgnore()> _
        Public Property endPosBitmap() As String
            Get
                Return Me.pendPosBitmap
            End Get
            Set(ByVal value As String)
                ' No flag: clearing the end bitmap means assigning Nothing.
                Me.pendPosBitmap = Value
            End Set
        End Property

        <Xml.Serialization.XmlIgnore()> _
        Public Property proxCircle() As proxCircleType
            Get
                ' Creates the circle on first read, which makes a proxCircle element appear in the
                ' output from then on.
                If (Me.pproxCircle Is Nothing) Then
                    Me.pproxCircle = New proxCircleType
                End If
                Return Me.pproxCircle
            End Get
            Set(ByVal value As proxCircleType)
                Me.pproxCircle = Value
            End Set
        End Property

        <Xml.Serialization.XmlIgnore()> _
        Public Property band() As trackBandType
            Get
                ' Example: band.widthMeters = 3 creates a trackBandType here. The output then
                ' holds a band element with widthMeters 3 and, if fill was never read, no fill
                ' inside it.
                If (Me.pband Is Nothing) Then
                    Me.pband = New trackBandType
                End If
                Return Me.pband
            End Get
            Set(ByVal value As trackBandType)
                ' Assigning Nothing drops the band element; bandvis keeps whatever value and flag
                ' it had.
                Me.pband = Value
            End Set
        End Property

        <Xml.Serialization.XmlIgnore()> _
        Public Property bearing() As trackBearingType
            Get
                ' Same lazy creation. A read to inspect the line style also commits an empty
                ' bearing element to the next output.
                If (Me.pbearing Is Nothing) Then
                    Me.pbearing = New trackBearingType
                End If
                Return Me.pbearing
            End Get
            Set(ByVal value As trackBearingType)
                Me.pbearing = Value
            End Set
        End Property

        <Xml.Serialization.XmlIgnore()> _
        Public Property textShiftX() As Integer
            Get
                Return Me.ptextShiftX
            End Get
            Set(ByVal value As Integer)
                Me.ptextShiftX = Value
                ' Marks textShiftX as present for this track, independent of any waypoint options
                ' object.
                Me.ptextShiftXSpecified = True
            End Set
        End Property

        <Xml.Serialization.XmlIgnore()> _
        Public Property textShiftY() As Integer
            Get
                Return Me.ptextShiftY
            End Get
            Set(ByVal value As Integer)
                Me.ptextShiftY = Value
                Me.ptextShiftYSpecified = True
            End Set
        End Property

        <Xml.Serialization.XmlIgnore()> _
        Public Property textRotation() As Decimal
            Get
                Return Me.ptextRotation
            End Get
            Set(ByVal value As Decimal)
                Me.ptextRotation = Value
                ' Raises the flag even when the value is zero, matching the waypoint version.
                Me.ptextRotationSpecified = True
            End Set
        End Property

        <Xml.Serialization.XmlIgnore()> _
        Public Property activity() As String
            Get
                Return Me.pactivity
            End Get
            Set(ByVal value As String)
                ' Stored unchanged; nothing maps or validates the activity text.
                Me.pactivity = Value
            End Set
        End Property

        <Xml.Serialization.XmlIgnore()> _
        Public Property coloringAccordingTo() As String
            Get
                Return Me.pcoloringAccordingTo
            End Get
            Set(ByVal value As String)
                ' Stored unchanged, with the same Nothing-means-absent rule as the other strings.
                Me.pcoloringAccordingTo = Value
            End Set
        End Property

        <Xml.Serialization.XmlIgnore()> _
        Public Property extensions() As extensionsType2
            Get
                ' Never returns Nothing; an empty extensions element follows from the first read.
                If (Me.pextensions Is Nothing) Then
                    Me.pextensions = New extensionsType2
                End If
                Return Me.pextensions
            End Get
            Set(ByVal value As extensionsType2)
                Me.pextensions = Value
            End Set
        End Property
    End Class

    ''' <summary>
    ''' Optional decimal widthMeters plus a fill style taken from XsdGpxStyle. It is shared by the
    ''' waypoint and track options.
    ''' </summary>
    <System.Serializable(), _
     System.Xml.Serialization.XmlTypeAttribute(TypeName:="proxCircleType", [Namespace]:="http://www.okmap.it/xsd/gpx_okmap/1/1"), _
     System.ComponentModel.EditorBrowsableAttribute(ComponentModel.EditorBrowsableState.Advanced)> _
    Public Class proxCircleType

        ''' <summary>
        ''' A new instance has no width flag and no fill, so it writes an empty proxCircle element.
        ''' </summary>
        Public Sub New()
            MyBase.New()
        End Sub

        ''' <summary>
        ''' Decimal width, written only when pwidthMetersSpecified is True; nothing here rejects
        ''' zero or negative values.
        ''' </summary>
        <Xml.Serialization.XmlElement(ElementName:="widthMeters", IsNullable:=False, Form:=Xml.Schema.XmlSchemaForm.Qualified, DataType:="decimal", [Namespace]:="http://www.okmap.it/xsd/gpx_okmap/1/1"), _
         ComponentModel.EditorBrowsable(ComponentModel.EditorBrowsableState.Advanced)> _
        Public pwidthMeters As Decimal
        <Xml.Serialization.XmlIgnore(), _
         ComponentModel.EditorBrowsable(ComponentModel.EditorBrowsableState.Advanced)> _
        Public pwidthMetersSpecified As Boolean

        ''' <summary>
        ''' Qualified with the style namespace instead of the okmap one, so inside the okmap element
        ''' it appears under the style namespace. A fill element in any other namespace is not
        ''' matched on read and leaves this field Nothing.
        ''' </summary>
        <Xml.Serialization.XmlElement(Type:=GetType(XsdGpxStyle.fill), ElementName:="fill", IsNullable:=False, Form:=Xml.Schema.XmlSchemaForm.Qualified, [Namespace]:="http://www.topografix.com/GPX/gpx_style/0/2"), _
         ComponentModel.EditorBrowsable(ComponentModel.EditorBrowsableState.Advanced)> _
        Public pfill As XsdGpxStyle.fill

        <Xml.Serialization.XmlIgnore()> _
        Public Property widthMeters() As Decimal
            Get
                Return Me.pwidthMeters
            End Get
            Set(ByVal value As Decimal)
                ' Setting widthMeters raises the flag, so the width is written even if fill is
                ' never touched.
                Me.pwidthMeters = Value
                Me.pwidthMetersSpecified = True
            End Set
        End Property

        <Xml.Serialization.XmlIgnore()> _
        Public Property fill() As XsdGpxStyle.fill
            Get
                ' Reading fill creates an empty style object, which is then written as a fill
                ' element inside proxCircle.
                If (Me.pfill Is Nothing) Then
                    Me.pfill = New XsdGpxStyle.fill
                End If
                Return Me.pfill
            End Get
            Set(ByVal value As XsdGpxStyle.fill)
                Me.pfill = Value
            End Set
        End Property
    End Class

    ''' <summary>
    ''' Same members and mappings as proxCircleType, but a separate XML type and class, so instances
    ''' of the two are not interchangeable in code.
    ''' </summary>
    <System.Serializable(), _
     System.Xml.Serialization.XmlTypeAttribute(TypeName:="trackBandType", [Namespace]:="http://www.okmap.it/xsd/gpx_okmap/1/1"), _
     System.ComponentModel.EditorBrowsableAttribute(ComponentModel.EditorBrowsableState.Advanced)> _
    Public Class trackBandType

        ''' <summary>
        ''' Parameterless constructor for the serializer; a new band writes as an empty element.
        ''' </summary>
        Public Sub New()
            MyBase.New()
        End Sub

        ''' <summary>
        ''' Decimal width with its own presence flag, independent of the proximity circle's width.
        ''' </summary>
        <Xml.Serialization.XmlElement(ElementName:="widthMeters", IsNullable:=False, Form:=Xml.Schema.XmlSchemaForm.Qualified, DataType:="decimal", [Namespace]:="http://www.okmap.it/xsd/gpx_okmap/1/1"), _
         ComponentModel.EditorBrowsable(ComponentModel.EditorBrowsableState.Advanced)> _
        Public pwidthMeters As Decimal
        <Xml.Serialization.XmlIgnore(), _
         ComponentModel.EditorBrowsable(ComponentModel.EditorBrowsableState.Advanced)> _
        Public pwidthMetersSpecified As Boolean

        ''' <summary>
        ''' Fill comes from the style namespace, as in proxCircleType; the same namespace rule
        ''' applies on read.
        ''' </summary>
        <Xml.Serialization.XmlElement(Type:=GetType(XsdGpxStyle.fill), ElementName:="fill", IsNullable:=False, Form:=Xml.Schema.XmlSchemaForm.Qualified, [Namespace]:="http://www.topografix.com/GPX/gpx_style/0/2"), _
         ComponentModel.EditorBrowsable(ComponentModel.EditorBrowsableState.Advanced)> _
        Public pfill As XsdGpxStyle.fill

        <Xml.Serialization.XmlIgnore()> _
        Public Property widthMeters() As Decimal
            Get
                Return Me.pwidthMeters
            End Get
            Set(ByVal value As Decimal)
                Me.pwidthMeters = Value
                ' Raises the flag so the band width is written, including a zero.
                Me.pwidthMetersSpecified = True
            End Set
        End Property

        <Xml.Serialization.XmlIgnore()> _
        Public Property fill() As XsdGpxStyle.fill
            Get
                ' Lazy creation: reading fill adds an empty fill element to the band's output.
                If (Me.pfill Is Nothing) Then
                    Me.pfill = New XsdGpxStyle.fill
                End If
                Return Me.pfill
            End Get
            Set(ByVal value As XsdGpxStyle.fill)
                Me.pfill = Value
            End Set
        End Property
    End Class

    ''' <summary>
    ''' Bearing styling, which consists only of a line element from XsdGpxStyle.
    ''' </summary>
    <System.Serializable(), _
     System.Xml.Serialization.XmlTypeAttribute(TypeName:="trackBearingType", [Namespace]:="http://www.okmap.it/xsd/gpx_okmap/1/1"), _
     System.ComponentModel.EditorBrowsableAttribute(ComponentModel.EditorBrowsableState.Advanced)> _
    Public Class trackBearingType

        ''' <summary>
        ''' A new bearing has no line, so it serializes as an empty element until line is read or
        ''' assigned.
        ''' </summary>
        Public Sub New()
            MyBase.New()
        End Sub

        ''' <summary>
        ''' The line element is qualified with the style namespace; on read, a line in any other
        ''' namespace is not matched and this field stays Nothing.
        ''' </summary>
        <Xml.Serialization.XmlElement(Type:=GetType(XsdGpxStyle.line), ElementName:="line", IsNullable:=False, Form:=Xml.Schema.XmlSchemaForm.Qualified, [Namespace]:="http://www.topografix.com/GPX/gpx_style/0/2"), _
         ComponentModel.EditorBrowsable(ComponentModel.EditorBrowsableState.Advanced)> _
        Public pline As XsdGpxStyle.line

        <Xml.Serialization.XmlIgnore()> _
        Public Property line() As XsdGpxStyle.line
            Get
                ' Creates the line on first read, so the bearing then writes a line element even
                ' if no style value inside it was set.
                If (Me.pline Is Nothing) Then
                    Me.pline = New XsdGpxStyle.line
                End If
                Return Me.pline
            End Get
            Set(ByVal value As XsdGpxStyle.line)
                ' Assigning Nothing removes the line element; the next read recreates an empty
                ' one.
                Me.pline = Value
            End Set
        End Property
    End Class

End Namespace
