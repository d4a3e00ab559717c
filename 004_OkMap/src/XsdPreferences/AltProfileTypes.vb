' Defines the altProfileType settings block and its style wrappers as classes that XmlSerializer
' reads and writes. Each wrapper holds one line, text or fill style taken from the GPX style
' namespace, and toponymType holds a line and a text style. Serialization works only on the public
' fields with the p prefix. The properties of the same name without the prefix are marked
' XmlIgnore and serve the code that uses these objects. Each value field has a Boolean Specified
' companion that decides whether its element is written, and the property setters raise that flag.
' Object getters create an empty child on first read, so reading a property puts that element into
' the next serialized output.
Option Explicit On
Option Strict On

Imports System.Xml
Imports System.Xml.Schema
Imports System.Xml.Serialization
Imports System.ComponentModel

Namespace XsdPreferences

    '* <xs:complexType name="altProfileType">
    <Serializable(), _
     XmlType(TypeName:="altProfileType", [Namespace]:="http://www.okmap.it/xsd/preferences/1/1"), _
     EditorBrowsable(EditorBrowsableState.Advanced)> _
    Public Class altProfileType

        '* <xs:element name="proximityWpt" type="xs:decimal">
        <XmlElement( _
            ElementName:="proximityWpt", IsNullable:=False, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, DataType:="decimal", _
            [Namespace]:="http://www.okmap.it/xsd/preferences/1/1"), _
            EditorBrowsable(EditorBrowsableState.Advanced)> _
        Public pproximityWpt As Decimal

        ''' <summary>
        ''' Companion flag for pproximityWpt under the XmlSerializer Specified convention. While it
        ''' is False, the proximityWpt element is left out on write. On read, the serializer sets it
        ''' True when the element is present. A Decimal cannot be Nothing, so this flag is the only
        ''' way to tell an absent value from an explicit 0.
        ''' </summary>
        <XmlIgnore(), _
            EditorBrowsable(EditorBrowsableState.Advanced)> _
        Public pproximityWptSpecified As Boolean

        '* <xs:element name="proximityTop" type="xs:decimal">
        <XmlElement( _
            ElementName:="proximityTop", IsNullable:=False, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, DataType:="decimal", _
            [Namespace]:="http://www.okmap.it/xsd/preferences/1/1"), _
            EditorBrowsable(EditorBrowsableState.Advanced)> _
        Public pproximityTop As Decimal

        ''' <summary>
        ''' Same role for pproximityTop. Assigning the field directly, without going through the
        ''' property, leaves this flag unchanged, so a newly stored value may still be missing from
        ''' the output.
        ''' </summary>
        <XmlIgnore(), _
            EditorBrowsable(EditorBrowsableState.Advanced)> _
        Public pproximityTopSpecified As Boolean

        '* <xs:element name="gradientTop" type="xs:hexBinary">
        <XmlElement( _
            ElementName:="gradientTop", IsNullable:=False, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, DataType:="hexBinary", _
            [Namespace]:="http://www.okmap.it/xsd/preferences/1/1"), _
            EditorBrowsable(EditorBrowsableState.Advanced)> _
        Public pgradientTop() As Byte

        '* <xs:element name="gradientBottom" type="xs:hexBinary">
        <XmlElement( _
            ElementName:="gradientBottom", IsNullable:=False, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, DataType:="hexBinary", _
            [Namespace]:="http://www.okmap.it/xsd/preferences/1/1"), _
            EditorBrowsable(EditorBrowsableState.Advanced)> _
        Public pgradientBottom() As Byte

        '* <xs:element name="title" type="altProfileTitleType">
        <XmlElement( _
            Type:=GetType(altProfileTitleType), _
            ElementName:="title", IsNullable:=False, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, [Namespace]:="http://www.okmap.it/xsd/preferences/1/1"), _
            EditorBrowsable(EditorBrowsableState.Advanced)> _
        Public ptitle As altProfileTitleType

        '* <xs:element name="grid" type="altProfileGridType">
        <XmlElement( _
            Type:=GetType(altProfileGridType), _
            ElementName:="grid", IsNullable:=False, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, [Namespace]:="http://www.okmap.it/xsd/preferences/1/1"), _
            EditorBrowsable(EditorBrowsableState.Advanced)> _
        Public pgrid As altProfileGridType

        '* <xs:element name="labels" type="altProfileLabelsType">
        <XmlElement( _
            Type:=GetType(altProfileLabelsType), _
            ElementName:="labels", IsNullable:=False, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, [Namespace]:="http://www.okmap.it/xsd/preferences/1/1"), _
            EditorBrowsable(EditorBrowsableState.Advanced)> _
        Public plabels As altProfileLabelsType

        '* <xs:element name="commentsRows" type="xs:int">
        <XmlElement( _
            ElementName:="commentsRows", IsNullable:=False, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, DataType:="int", _
            [Namespace]:="http://www.okmap.it/xsd/preferences/1/1"), _
            EditorBrowsable(EditorBrowsableState.Advanced)> _
        Public pcommentsRows As Integer

        ''' <summary>
        ''' Governs whether commentsRows is written. Because Integer defaults to 0, a document
        ''' without the element reads back as 0 with this flag False, and the getter cannot tell
        ''' that apart from a stored 0.
        ''' </summary>
        <XmlIgnore(), _
            EditorBrowsable(EditorBrowsableState.Advanced)> _
        Public pcommentsRowsSpecified As Boolean

        '* <xs:element name="commentsPixels" type="xs:int">
        <XmlElement( _
            ElementName:="commentsPixels", IsNullable:=False, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, DataType:="int", _
            [Namespace]:="http://www.okmap.it/xsd/preferences/1/1"), _
            EditorBrowsable(EditorBrowsableState.Advanced)> _
        Public pcommentsPixels As Integer

        ''' <summary>
        ''' Flag for pcommentsPixels. Only the commentsPixels setter keeps it in step with the
        ''' value.
        ''' </summary>
        <XmlIgnore(), _
            EditorBrowsable(EditorBrowsableState.Advanced)> _
        Public pcommentsPixelsSpecified As Boolean

        '* <xs:element name="commentsLine" type="altProfileCommentsLineType">
        <XmlElement( _
            Type:=GetType(altProfileCommentsLineType), _
            ElementName:="commentsLine", IsNullable:=False, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, [Namespace]:="http://www.okmap.it/xsd/preferences/1/1"), _
            EditorBrowsable(EditorBrowsableState.Advanced)> _
        Public pcommentsLine As altProfileCommentsLineType

        '* <xs:element name="comments" type="altProfileCommentsType">
        <XmlElement( _
            Type:=GetType(altProfileCommentsType), _
            ElementName:="comments", IsNullable:=False, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, [Namespace]:="http://www.okmap.it/xsd/preferences/1/1"), _
            EditorBrowsable(EditorBrowsableState.Advanced)> _
        Public pcomments As altProfileCommentsType

        '* <xs:element name="demLine" type="altProfileDemLineType">
        <XmlElement( _
            Type:=GetType(altProfileDemLineType), _
            ElementName:="demLine", IsNullable:=False, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, [Namespace]:="http://www.okmap.it/xsd/preferences/1/1"), _
            EditorBrowsable(EditorBrowsableState.Advanced)> _
        Public pdemLine As altProfileDemLineType

        '* <xs:element name="zeroLine" type="altProfileZeroLineType">
        <XmlElement( _
            Type:=GetType(altProfileZeroLineType), _
            ElementName:="zeroLine", IsNullable:=False, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, [Namespace]:="http://www.okmap.it/xsd/preferences/1/1"), _
            EditorBrowsable(EditorBrowsableState.Advanced)> _
        Public pzeroLine As altProfileZeroLineType

        '* <xs:element name="line" type="altProfileLineType">
        <XmlElement( _
            Type:=GetType(altProfileLineType), _
            ElementName:="line", IsNullable:=False, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, [Namespace]:="http://www.okmap.it/xsd/preferences/1/1"), _
            EditorBrowsable(EditorBrowsableState.Advanced)> _
        Public pline As altProfileLineType

        '* <xs:element name="bar" type="altProfileBarType">
        <XmlElement( _
            Type:=GetType(altProfileBarType), _
            ElementName:="bar", IsNullable:=False, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, [Namespace]:="http://www.okmap.it/xsd/preferences/1/1"), _
            EditorBrowsable(EditorBrowsableState.Advanced)> _
        Public pbar As altProfileBarType

        '* <xs:element name="points" type="altProfilePointsType">
        <XmlElement( _
            Type:=GetType(altProfilePointsType), _
            ElementName:="points", IsNullable:=False, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, [Namespace]:="http://www.okmap.it/xsd/preferences/1/1"), _
            EditorBrowsable(EditorBrowsableState.Advanced)> _
        Public ppoints As altProfilePointsType

        ''' <summary>
        ''' Wrapper over pproximityWpt for the calling code. XmlIgnore stops the serializer from
        ''' writing the same value a second time under the property name.
        ''' </summary>
        <XmlIgnore()> _
        Public Property proximityWpt As Decimal
            Get
                ' Returns the stored value even while the flag is False, so an unset proximity
                ' reads as 0 here.
                Return Me.pproximityWpt
            End Get
            Set(ByVal value As Decimal)
                Me.pproximityWpt = value
                ' Raising the flag means any assignment through the property, 0 included, makes
                ' the element appear in the next serialized output. Clearing the public flag
                ' afterwards is the only way to drop it again.
                Me.pproximityWptSpecified = True
            End Set
        End Property

        ''' <summary>
        ''' Works like proximityWpt, over pproximityTop and its flag.
        ''' </summary>
        <XmlIgnore()> _
        Public Property proximityTop As Decimal
            Get
                Return Me.pproximityTop
            End Get
            Set(ByVal value As Decimal)
                Me.pproximityTop = value
                ' The value and the flag are set together, so a value written through the property
                ' is never silently omitted.
                Me.pproximityTopSpecified = True
            End Set
        End Property

        ''' <summary>
        ''' Byte array properties need no Specified flag. A Nothing array is omitted, and a filled
        ''' one is written as hexBinary text with two hex digits per byte, so a 3-byte array becomes
        ''' a 6-character element.
        ''' </summary>
        <XmlIgnore()> _
        Public Property gradientTop As Byte()
            Get
                ' No lazy creation here, unlike the object properties below. Callers must expect
                ' Nothing whenever the gradientTop element was absent.
                Return Me.pgradientTop
            End Get
            Set(ByVal value As Byte())
                ' Stores the caller's array reference itself, so later changes the caller makes to
                ' that array show up in what gets serialized.
                Me.pgradientTop = value
            End Set
        End Property

        ''' <summary>
        ''' Same pattern as gradientTop, over pgradientBottom.
        ''' </summary>
        <XmlIgnore()> _
        Public Property gradientBottom As Byte()
            Get
                ' Can return Nothing when no gradientBottom element was read or set.
                Return Me.pgradientBottom
            End Get
            Set(ByVal value As Byte())
                Me.pgradientBottom = value
            End Set
        End Property

        ''' <summary>
        ''' Object-valued properties all follow one pattern. The getter creates an empty child on
        ''' first access, so callers can reach into it without a Nothing check.
        ''' </summary>
        <XmlIgnore()> _
        Public Property title As altProfileTitleType
            Get
                ' Side effect: after this line the field is no longer Nothing. Serializing
                ' afterwards writes a title element even when nothing inside it was set.
                If ptitle Is Nothing Then ptitle = New altProfileTitleType()
                Return Me.ptitle
            End Get
            Set(ByVal value As altProfileTitleType)
                ' Assigning Nothing removes the title element from the output. The next read
                ' through the getter then creates a fresh, empty one.
                Me.ptitle = value
            End Set
        End Property

        <XmlIgnore()> _
        Public Property grid As altProfileGridType
            Get
                ' Same lazy creation as title. A grid that has merely been read is written on the
                ' next serialization.
                If pgrid Is Nothing Then pgrid = New altProfileGridType()
                Return Me.pgrid
            End Get
            Set(ByVal value As altProfileGridType)
                ' Stores the given object reference, so the caller and this instance share one
                ' grid object.
                Me.pgrid = value
            End Set
        End Property

        <XmlIgnore()> _
        Public Property labels As altProfileLabelsType
            Get
                ' Reading labels, even just to inspect it, creates the child and thereby the
                ' labels element.
                If plabels Is Nothing Then plabels = New altProfileLabelsType()
                Return Me.plabels
            End Get
            Set(ByVal value As altProfileLabelsType)
                Me.plabels = value
            End Set
        End Property

        ''' <summary>
        ''' Integer counterpart of the Decimal properties above, backed by pcommentsRows and its
        ''' flag.
        ''' </summary>
        <XmlIgnore()> _
        Public Property commentsRows As Integer
            Get
                ' Returns 0 both when the element was missing and when 0 was stored, so check
                ' pcommentsRowsSpecified to tell the two apart.
                Return Me.pcommentsRows
            End Get
            Set(ByVal value As Integer)
                Me.pcommentsRows = value
                ' Once this is True the element is serialized with the DataType int form. A value
                ' such as 5 is written as the text 5.
                Me.pcommentsRowsSpecified = True
            End Set
        End Property

        ''' <summary>
        ''' Backed by pcommentsPixels. Any Integer is accepted, negatives included, because nothing
        ''' here checks the range.
        ''' </summary>
        <XmlIgnore()> _
        Public Property commentsPixels As Integer
            Get
                Return Me.pcommentsPixels
            End Get
            Set(ByVal value As Integer)
                Me.pcommentsPixels = value
                ' Marks commentsPixels as present for the next write.
                Me.pcommentsPixelsSpecified = True
            End Set
        End Property

        ''' <summary>
        ''' The property name differs from the type name, but the element written is commentsLine,
        ''' fixed by the field attribute.
        ''' </summary>
        <XmlIgnore()> _
        Public Property commentsLine As altProfileCommentsLineType
            Get
                ' Lazily creates the wrapper. Its own line child is still Nothing until that inner
                ' getter is read.
                If pcommentsLine Is Nothing Then pcommentsLine = New altProfileCommentsLineType()
                Return Me.pcommentsLine
            End Get
            Set(ByVal value As altProfileCommentsLineType)
                Me.pcommentsLine = value
            End Set
        End Property

        ''' <summary>
        ''' Holds the text style for comments, kept separate from commentsLine, which carries a line
        ''' style.
        ''' </summary>
        <XmlIgnore()> _
        Public Property comments As altProfileCommentsType
            Get
                ' First read creates an empty comments wrapper, which serializes as an empty
                ' comments element.
                If pcomments Is Nothing Then pcomments = New altProfileCommentsType()
                Return Me.pcomments
            End Get
            Set(ByVal value As altProfileCommentsType)
                ' Setting Nothing here drops the comments element until the getter runs again.
                Me.pcomments = value
            End Set
        End Property

        ''' <summary>
        ''' Wrapper for the demLine style. It is created on demand like the others.
        ''' </summary>
        <XmlIgnore()> _
        Public Property demLine As altProfileDemLineType
            Get
                ' Lazy creation, so callers may set demLine.line properties directly on a freshly
                ' loaded object.
                If pdemLine Is Nothing Then pdemLine = New altProfileDemLineType()
                Return Me.pdemLine
            End Get
            Set(ByVal value As altProfileDemLineType)
                Me.pdemLine = value
            End Set
        End Property

        ''' <summary>
        ''' zeroLine follows the same get-or-create pattern, backed by pzeroLine.
        ''' </summary>
        <XmlIgnore()> _
        Public Property zeroLine As altProfileZeroLineType
            Get
                ' Reading creates the zeroLine element for the next write.
                If pzeroLine Is Nothing Then pzeroLine = New altProfileZeroLineType()
                Return Me.pzeroLine
            End Get
            Set(ByVal value As altProfileZeroLineType)
                Me.pzeroLine = value
            End Set
        End Property

        ''' <summary>
        ''' The property is named line, and so is the inner property of its type. A chain such as
        ''' line.line reaches the GPX style object.
        ''' </summary>
        <XmlIgnore()> _
        Public Property line As altProfileLineType
            Get
                ' Creates the outer wrapper only. The inner style object is created by its own
                ' getter.
                If pline Is Nothing Then pline = New altProfileLineType()
                Return Me.pline
            End Get
            Set(ByVal value As altProfileLineType)
                Me.pline = value
            End Set
        End Property

        ''' <summary>
        ''' The bar wrapper carries a fill style, not a line, so its only child is fill.
        ''' </summary>
        <XmlIgnore()> _
        Public Property bar As altProfileBarType
            Get
                ' First access creates the bar wrapper and, with it, a bar element in the output.
                If pbar Is Nothing Then pbar = New altProfileBarType()
                Return Me.pbar
            End Get
            Set(ByVal value As altProfileBarType)
                Me.pbar = value
            End Set
        End Property

        ''' <summary>
        ''' points holds a line style, like the other line wrappers.
        ''' </summary>
        <XmlIgnore()> _
        Public Property points As altProfilePointsType
            Get
                ' Last lazy getter of this class, with the same side effect of adding the points
                ' element on serialization.
                If ppoints Is Nothing Then ppoints = New altProfilePointsType()
                Return Me.ppoints
            End Get
            Set(ByVal value As altProfilePointsType)
                Me.ppoints = value
            End Set
        End Property

        ''' <summary>
        ''' XmlSerializer needs this public parameterless constructor. Every field starts at its
        ''' default: references Nothing, numbers 0, every Specified flag False. A new instance
        ''' therefore serializes with no child elements at all.
        ''' </summary>
        Public Sub New()
            MyBase.New()
        End Sub
    End Class

    '* <xs:complexType name="altProfileTitleType">
    <Serializable(), _
     XmlType(TypeName:="altProfileTitleType", [Namespace]:="http://www.okmap.it/xsd/preferences/1/1"), _
     EditorBrowsable(EditorBrowsableState.Advanced)> _
    Public Class altProfileTitleType

        '* <xs:element name="text" type="XsdGpxStyle.text">
        <XmlElement( _
            Type:=GetType(Cartography.XsdGpxStyle.text), _
            ElementName:="text", IsNullable:=False, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, [Namespace]:="http://www.topografix.com/GPX/gpx_style/0/2"), _
            EditorBrowsable(EditorBrowsableState.Advanced)> _
        Public ptext As Cartography.XsdGpxStyle.text

        ''' <summary>
        ''' The text child is serialized from ptext in the GPX style namespace, not the preferences
        ''' namespace. On read, a text element in the preferences namespace is ignored and ptext
        ''' stays Nothing.
        ''' </summary>
        <XmlIgnore()> _
        Public Property text As Cartography.XsdGpxStyle.text
            Get
                ' A missing text element still yields an object here. Its contents are whatever
                ' the parameterless constructor of that style type gives.
                If ptext Is Nothing Then ptext = New Cartography.XsdGpxStyle.text()
                Return Me.ptext
            End Get
            Set(ByVal value As Cartography.XsdGpxStyle.text)
                Me.ptext = value
            End Set
        End Property

        ''' <summary>
        ''' Leaves ptext as Nothing, so a new title wrapper serializes as an empty title element.
        ''' </summary>
        Public Sub New()
            MyBase.New()
        End Sub
    End Class

    '* <xs:complexType name="altProfileGridType">
    <Serializable(), _
     XmlType(TypeName:="altProfileGridType", [Namespace]:="http://www.okmap.it/xsd/preferences/1/1"), _
     EditorBrowsable(EditorBrowsableState.Advanced)> _
    Public Class altProfileGridType

        '* <xs:element name="line" type="XsdGpxStyle.line">
        <XmlElement( _
            Type:=GetType(Cartography.XsdGpxStyle.line), _
            ElementName:="line", IsNullable:=False, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, [Namespace]:="http://www.topografix.com/GPX/gpx_style/0/2"), _
            EditorBrowsable(EditorBrowsableState.Advanced)> _
        Public pline As Cartography.XsdGpxStyle.line

        ''' <summary>
        ''' The line child lives in the GPX style namespace, so grid settings reuse the same line
        ''' style type as the other wrappers.
        ''' </summary>
        <XmlIgnore()> _
        Public Property line As Cartography.XsdGpxStyle.line
            Get
                ' Creates the style object on demand. Afterwards the grid element is written with
                ' a line child.
                If pline Is Nothing Then pline = New Cartography.XsdGpxStyle.line()
                Return Me.pline
            End Get
            Set(ByVal value As Cartography.XsdGpxStyle.line)
                ' Shares the passed style object rather than copying it.
                Me.pline = value
            End Set
        End Property

        ''' <summary>
        ''' pline starts as Nothing, so an untouched grid wrapper has no line child.
        ''' </summary>
        Public Sub New()
            MyBase.New()
        End Sub
    End Class

    '* <xs:complexType name="altProfileLabelsType">
    <Serializable(), _
     XmlType(TypeName:="altProfileLabelsType", [Namespace]:="http://www.okmap.it/xsd/preferences/1/1"), _
     EditorBrowsable(EditorBrowsableState.Advanced)> _
    Public Class altProfileLabelsType

        '* <xs:element name="text" type="XsdGpxStyle.text">
        <XmlElement( _
            Type:=GetType(Cartography.XsdGpxStyle.text), _
            ElementName:="text", IsNullable:=False, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, [Namespace]:="http://www.topografix.com/GPX/gpx_style/0/2"), _
            EditorBrowsable(EditorBrowsableState.Advanced)> _
        Public ptext As Cartography.XsdGpxStyle.text

        ''' <summary>
        ''' Same structure as the title wrapper. The labels text style is read from and written to
        ''' ptext.
        ''' </summary>
        <XmlIgnore()> _
        Public Property text As Cartography.XsdGpxStyle.text
            Get
                ' First read creates a default text style for labels.
                If ptext Is Nothing Then ptext = New Cartography.XsdGpxStyle.text()
                Return Me.ptext
            End Get
            Set(ByVal value As Cartography.XsdGpxStyle.text)
                Me.ptext = value
            End Set
        End Property

        ''' <summary>
        ''' Starts with no text child.
        ''' </summary>
        Public Sub New()
            MyBase.New()
        End Sub
    End Class

    '* <xs:complexType name="altProfileCommentsLineType">
    <Serializable(), _
     XmlType(TypeName:="altProfileCommentsLineType", [Namespace]:="http://www.okmap.it/xsd/preferences/1/1"), _
     EditorBrowsable(EditorBrowsableState.Advanced)> _
    Public Class altProfileCommentsLineType

        '* <xs:element name="line" type="XsdGpxStyle.line">
        <XmlElement( _
            Type:=GetType(Cartography.XsdGpxStyle.line), _
            ElementName:="line", IsNullable:=False, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, [Namespace]:="http://www.topografix.com/GPX/gpx_style/0/2"), _
            EditorBrowsable(EditorBrowsableState.Advanced)> _
        Public pline As Cartography.XsdGpxStyle.line

        ''' <summary>
        ''' Line style for commentsLine, serialized from pline in the GPX style namespace.
        ''' </summary>
        <XmlIgnore()> _
        Public Property line As Cartography.XsdGpxStyle.line
            Get
                ' Get-or-create, so the caller always receives a usable object from this getter.
                If pline Is Nothing Then pline = New Cartography.XsdGpxStyle.line()
                Return Me.pline
            End Get
            Set(ByVal value As Cartography.XsdGpxStyle.line)
                Me.pline = value
            End Set
        End Property

        ''' <summary>
        ''' Starts with pline Nothing.
        ''' </summary>
        Public Sub New()
            MyBase.New()
        End Sub
    End Class

    '* <xs:complexType name="altProfileCommentsType">
    <Serializable(), _
     XmlType(TypeName:="altProfileCommentsType", [Namespace]:="http://www.okmap.it/xsd/preferences/1/1"), _
     EditorBrowsable(EditorBrowsableState.Advanced)> _
    Public Class altProfileCommentsType

        '* <xs:element name="text" type="XsdGpxStyle.text">
        <XmlElement( _
            Type:=GetType(Cartography.XsdGpxStyle.text), _
            ElementName:="text", IsNullable:=False, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, [Namespace]:="http://www.topografix.com/GPX/gpx_style/0/2"), _
            EditorBrowsable(EditorBrowsableState.Advanced)> _
        Public ptext As Cartography.XsdGpxStyle.text

        ''' <summary>
        ''' Text style for the comments block, as with labels.
        ''' </summary>
        <XmlIgnore()> _
        Public Property text As Cartography.XsdGpxStyle.text
            Get
                ' Creates the text style on first read. From then on it is written inside the
                ' comments element.
                If ptext Is Nothing Then ptext = New Cartography.XsdGpxStyle.text()
                Return Me.ptext
            End Get
            Set(ByVal value As Cartography.XsdGpxStyle.text)
                Me.ptext = value
            End Set
        End Property

        ''' <summary>
        ''' Starts empty.
        ''' </summary>
        Public Sub New()
            MyBase.New()
        End Sub
    End Class

    '* <xs:complexType name="altProfileDemLineType">
    <Serializable(), _
     XmlType(TypeName:="altProfileDemLineType", [Namespace]:="http://www.okmap.it/xsd/preferences/1/1"), _
     EditorBrowsable(EditorBrowsableState.Advanced)> _
    Public Class altProfileDemLineType

        '* <xs:element name="line" type="XsdGpxStyle.line">
        <XmlElement( _
            Type:=GetType(Cartography.XsdGpxStyle.line), _
            ElementName:="line", IsNullable:=False, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, [Namespace]:="http://www.topografix.com/GPX/gpx_style/0/2"), _
            EditorBrowsable(EditorBrowsableState.Advanced)> _
        Public pline As Cartography.XsdGpxStyle.line

        ''' <summary>
        ''' Line style for the demLine element.
        ''' </summary>
        <XmlIgnore()> _
        Public Property line As Cartography.XsdGpxStyle.line
            Get
                ' Lazy creation mirrors the other wrappers, so demLine.line is usable without a
                ' check.
                If pline Is Nothing Then pline = New Cartography.XsdGpxStyle.line()
                Return Me.pline
            End Get
            Set(ByVal value As Cartography.XsdGpxStyle.line)
                Me.pline = value
            End Set
        End Property

        ''' <summary>
        ''' Starts with no line child.
        ''' </summary>
        Public Sub New()
            MyBase.New()
        End Sub
    End Class

    '* <xs:complexType name="altProfileZeroLineType">
    <Serializable(), _
     XmlType(TypeName:="altProfileZeroLineType", [Namespace]:="http://www.okmap.it/xsd/preferences/1/1"), _
     EditorBrowsable(EditorBrowsableState.Advanced)> _
    Public Class altProfileZeroLineType

        '* <xs:element name="line" type="XsdGpxStyle.line">
        <XmlElement( _
            Type:=GetType(Cartography.XsdGpxStyle.line), _
            ElementName:="line", IsNullable:=False, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, [Namespace]:="http://www.topografix.com/GPX/gpx_style/0/2"), _
            EditorBrowsable(EditorBrowsableState.Advanced)> _
        Public pline As Cartography.XsdGpxStyle.line

        ''' <summary>
        ''' Line style for zeroLine, in the GPX style namespace.
        ''' </summary>
        <XmlIgnore()> _
        Public Property line As Cartography.XsdGpxStyle.line
            Get
                ' Creates the line style on first read.
                If pline Is Nothing Then pline = New Cartography.XsdGpxStyle.line()
                Return Me.pline
            End Get
            Set(ByVal value As Cartography.XsdGpxStyle.line)
                Me.pline = value
            End Set
        End Property

        ''' <summary>
        ''' Starts empty.
        ''' </summary>
        Public Sub New()
            MyBase.New()
        End Sub
    End Class

    '* <xs:complexType name="altProfileLineType">
    <Serializable(), _
     XmlType(TypeName:="altProfileLineType", [Namespace]:="http://www.okmap.it/xsd/preferences/1/1"), _
     EditorBrowsable(EditorBrowsableState.Advanced)> _
    Public Class altProfileLineType

        '* <xs:element name="line" type="XsdGpxStyle.line">
        <XmlElement( _
            Type:=GetType(Cartography.XsdGpxStyle.line), _
            ElementName:="line", IsNullable:=False, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, [Namespace]:="http://www.topografix.com/GPX/gpx_style/0/2"), _
            EditorBrowsable(EditorBrowsableState.Advanced)> _
        Public pline As Cartography.XsdGpxStyle.line

        ''' <summary>
        ''' The inner line style of the line wrapper, reached as line.line from altProfileType.
        ''' </summary>
        <XmlIgnore()> _
        Public Property line As Cartography.XsdGpxStyle.line
            Get
                ' Get-or-create, with the same serialization side effect.
                If pline Is Nothing Then pline = New Cartography.XsdGpxStyle.line()
                Return Me.pline
            End Get
            Set(ByVal value As Cartography.XsdGpxStyle.line)
                Me.pline = value
            End Set
        End Property

        ''' <summary>
        ''' Starts empty.
        ''' </summary>
        Public Sub New()
            MyBase.New()
        End Sub
    End Class

    '* <xs:complexType name="altProfileBarType">
    <Serializable(), _
     XmlType(TypeName:="altProfileBarType", [Namespace]:="http://www.okmap.it/xsd/preferences/1/1"), _
     EditorBrowsable(EditorBrowsableState.Advanced)> _
    Public Class altProfileBarType

        '* <xs:element name="fill" type="XsdGpxStyle.fill">
        <XmlElement( _
            Type:=GetType(Cartography.XsdGpxStyle.fill), _
            ElementName:="fill", IsNullable:=False, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, [Namespace]:="http://www.topografix.com/GPX/gpx_style/0/2"), _
            EditorBrowsable(EditorBrowsableState.Advanced)> _
        Public pfill As Cartography.XsdGpxStyle.fill

        ''' <summary>
        ''' fill is this wrapper's only child, written from pfill in the GPX style namespace.
        ''' </summary>
        <XmlIgnore()> _
        Public Property fill As Cartography.XsdGpxStyle.fill
            Get
                ' Creates a default fill style on first read.
                If pfill Is Nothing Then pfill = New Cartography.XsdGpxStyle.fill()
                Return Me.pfill
            End Get
            Set(ByVal value As Cartography.XsdGpxStyle.fill)
                Me.pfill = value
            End Set
        End Property

        ''' <summary>
        ''' Starts with pfill Nothing, so an untouched bar writes no fill child.
        ''' </summary>
        Public Sub New()
            MyBase.New()
        End Sub
    End Class

    '* <xs:complexType name="altProfilePointsType">
    <Serializable(), _
     XmlType(TypeName:="altProfilePointsType", [Namespace]:="http://www.okmap.it/xsd/preferences/1/1"), _
     EditorBrowsable(EditorBrowsableState.Advanced)> _
    Public Class altProfilePointsType

        '* <xs:element name="line" type="XsdGpxStyle.line">
        <XmlElement( _
            Type:=GetType(Cartography.XsdGpxStyle.line), _
            ElementName:="line", IsNullable:=False, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, [Namespace]:="http://www.topografix.com/GPX/gpx_style/0/2"), _
            EditorBrowsable(EditorBrowsableState.Advanced)> _
        Public pline As Cartography.XsdGpxStyle.line

        ''' <summary>
        ''' Line style for points.
        ''' </summary>
        <XmlIgnore()> _
        Public Property line As Cartography.XsdGpxStyle.line
            Get
                ' Creates the style on demand.
                If pline Is Nothing Then pline = New Cartography.XsdGpxStyle.line()
                Return Me.pline
            End Get
            Set(ByVal value As Cartography.XsdGpxStyle.line)
                Me.pline = value
            End Set
        End Property

        ''' <summary>
        ''' Starts empty.
        ''' </summary>
        Public Sub New()
            MyBase.New()
        End Sub
    End Class

    '* <xs:complexType name="toponymType">
    <Serializable(), _
     XmlType(TypeName:="toponymType", [Namespace]:="http://www.okmap.it/xsd/preferences/1/1"), _
     EditorBrowsable(EditorBrowsableState.Advanced)> _
    Public Class toponymType

        '* <xs:element name="line" type="XsdGpxStyle.line">
        <XmlElement( _
            Type:=GetType(Cartography.XsdGpxStyle.line), _
            ElementName:="line", IsNullable:=False, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, [Namespace]:="http://www.topografix.com/GPX/gpx_style/0/2"), _
            EditorBrowsable(EditorBrowsableState.Advanced)> _
        Public pline As Cartography.XsdGpxStyle.line

        '* <xs:element name="text" type="XsdGpxStyle.text">
        <XmlElement( _
            Type:=GetType(Cartography.XsdGpxStyle.text), _
            ElementName:="text", IsNullable:=False, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, [Namespace]:="http://www.topografix.com/GPX/gpx_style/0/2"), _
            EditorBrowsable(EditorBrowsableState.Advanced)> _
        Public ptext As Cartography.XsdGpxStyle.text

        ''' <summary>
        ''' Unlike the other wrappers, toponymType carries two children, each created on its own.
        ''' Reading only line adds just the line element and leaves text absent.
        ''' </summary>
        <XmlIgnore()> _
        Public Property line As Cartography.XsdGpxStyle.line
            Get
                ' Creates only the line style. ptext is untouched.
                If pline Is Nothing Then pline = New Cartography.XsdGpxStyle.line()
                Return Me.pline
            End Get
            Set(ByVal value As Cartography.XsdGpxStyle.line)
                Me.pline = value
            End Set
        End Property

        ''' <summary>
        ''' Independent of line. Reading text alone adds only the text element.
        ''' </summary>
        <XmlIgnore()> _
        Public Property text As Cartography.XsdGpxStyle.text
            Get
                ' Creates the text style on first read.
                If ptext Is Nothing Then ptext = New Cartography.XsdGpxStyle.text()
                Return Me.ptext
            End Get
            Set(ByVal value As Cartography.XsdGpxStyle.text)
                Me.ptext = value
            End Set
        End Property

        ''' <summary>
        ''' Both children start as Nothing, so a new toponymType serializes as an empty element
        ''' until one of its properties is read or set.
        ''' </summary>
        Public Sub New()
            MyBase.New()
        End Sub
    End Class

End Namespace
