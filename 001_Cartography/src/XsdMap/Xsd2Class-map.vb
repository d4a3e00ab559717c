' Defines the XML-serializable data classes of a map document: a metric grid, icons, comments, a
' vector layer and three kinds of point data, all bound by System.Xml.Serialization attributes to
' qualified elements and attributes of one map namespace. Comment styling comes from separate GPX
' style classes in their own namespace. The serializer reads and writes only the public p-prefixed
' fields, while the same-named properties are XmlIgnore and form the API for code. Each value-type
' field has a Boolean ...Specified partner that decides whether it appears in the XML, and
' property setters raise that flag. Getters of object-valued members create an empty instance on
' first read, so callers can fill nested data without null checks.
Imports System.Xml.Serialization

Namespace XsdMap
    ''' <summary>
    ''' Holds two optional integer steps, written as northIncrement and eastIncrement child
    ''' elements; neither is written until its presence flag is set.
    ''' </summary>
    <System.SerializableAttribute(),
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.belrifen.it/xsd/map/2/1", TypeName:="gridMetType"),
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>
    Public Class gridMetType

        ''' <summary>
        ''' An Integer cannot be Nothing, so presence in the XML is tracked by
        ''' pnorthIncrementSpecified rather than by the value. When the element is absent on read,
        ''' this field stays 0. EditorBrowsableState.Advanced hides the raw field from completion
        ''' lists under default editor settings, which steers callers toward the property whose
        ''' setter keeps the flag in step.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute("northIncrement", IsNullable:=False, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, DataType:="int", [Namespace]:="http://www.belrifen.it/xsd/map/2/1"),
         System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>
        Public pnorthIncrement As Integer

        ''' <summary>
        ''' XmlSerializer treats a Boolean member named after a field plus "Specified" as that
        ''' field's presence flag. When it is False the element is left out on write, and on read
        ''' the serializer sets it True only if the element was present. XmlIgnore keeps the flag
        ''' itself out of the XML.
        ''' </summary>
        <System.Xml.Serialization.XmlIgnoreAttribute(),
         System.ComponentModel.EditorBrowsableAttribute(
         System.ComponentModel.EditorBrowsableState.Advanced)>
        Public pnorthIncrementSpecified As Boolean

        ''' <summary>
        ''' Follows the same presence rule as pnorthIncrement, through peastIncrementSpecified just
        ''' below.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute("eastIncrement", IsNullable:=False, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, DataType:="int", [Namespace]:="http://www.belrifen.it/xsd/map/2/1"),
         System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>
        Public peastIncrement As Integer

        <System.Xml.Serialization.XmlIgnoreAttribute(),
         System.ComponentModel.EditorBrowsableAttribute(
         System.ComponentModel.EditorBrowsableState.Advanced)>
        Public peastIncrementSpecified As Boolean

        ''' <summary>
        ''' XmlIgnore stops the property from being serialized a second time next to its backing
        ''' field; the field alone carries the data to and from XML.
        ''' </summary>
        <System.Xml.Serialization.XmlIgnoreAttribute()>
        Public Property northIncrement() As Integer
            Get
                Return Me.pnorthIncrement
            End Get
            Set(ByVal value As Integer)
                ' Example: on a new object, northIncrement = 0 stores 0 and raises the flag, so a
                ' northIncrement element containing 0 is written. An untouched object also holds 0
                ' but writes nothing. Assigning pnorthIncrement directly skips the flag, so that
                ' value would be dropped on write.
                Me.pnorthIncrement = value
                ' The flag is only ever raised, never cleared. To remove a value that was set
                ' before, assign False to pnorthIncrementSpecified directly.
                Me.pnorthIncrementSpecified = True
            End Set
        End Property

        <System.Xml.Serialization.XmlIgnoreAttribute()>
        Public Property eastIncrement() As Integer
            Get
                Return Me.peastIncrement
            End Get
            Set(ByVal value As Integer)
                ' Setting eastIncrement is independent of northIncrement: each element is written
                ' or skipped on its own flag.
                Me.peastIncrement = value
                Me.peastIncrementSpecified = True
            End Set
        End Property
    End Class

    ''' <summary>
    ''' Describes an icon placed by x/y attributes with visibility and selection flags, plus
    ''' optional description, comment, bitmap, file, link, draw-order, orientation, scalability and
    ''' metric-size elements. Value-type members use Specified flags, while strings and the link
    ''' collection are omitted when Nothing.
    ''' </summary>
    <System.SerializableAttribute(),
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.belrifen.it/xsd/map/2/1", TypeName:="iconType"),
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>
    Public Class iconType

        ''' <summary>
        ''' A decimal attribute. With pxSpecified False no x attribute is written, and a document
        ''' without x leaves 0 here after reading.
        ''' </summary>
        <System.Xml.Serialization.XmlAttributeAttribute("x", DataType:="decimal"),
         System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>
        Public px As Decimal

        <System.Xml.Serialization.XmlIgnoreAttribute(),
         System.ComponentModel.EditorBrowsableAttribute(
         System.ComponentModel.EditorBrowsableState.Advanced)>
        Public pxSpecified As Boolean

        ''' <summary>
        ''' y follows the same rule as x through pySpecified. The two flags are separate, so one
        ''' coordinate can be written without the other.
        ''' </summary>
        <System.Xml.Serialization.XmlAttributeAttribute("y", DataType:="decimal"),
         System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>
        Public py As Decimal

        <System.Xml.Serialization.XmlIgnoreAttribute(),
         System.ComponentModel.EditorBrowsableAttribute(
         System.ComponentModel.EditorBrowsableState.Advanced)>
        Public pySpecified As Boolean

        ''' <summary>
        ''' Because a Boolean defaults to False, only pvisibleSpecified tells an explicit
        ''' visible="false" apart from a missing attribute.
        ''' </summary>
        <System.Xml.Serialization.XmlAttributeAttribute("visible", DataType:="boolean"),
         System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>
        Public pvisible As Boolean

        <System.Xml.Serialization.XmlIgnoreAttribute(),
         System.ComponentModel.EditorBrowsableAttribute(
         System.ComponentModel.EditorBrowsableState.Advanced)>
        Public pvisibleSpecified As Boolean

        ''' <summary>
        ''' selected works like visible: the value is written as an XML boolean attribute only while
        ''' pselectedSpecified is True.
        ''' </summary>
        <System.Xml.Serialization.XmlAttributeAttribute("selected", DataType:="boolean"),
         System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>
        Public pselected As Boolean

        <System.Xml.Serialization.XmlIgnoreAttribute(),
         System.ComponentModel.EditorBrowsableAttribute(
         System.ComponentModel.EditorBrowsableState.Advanced)>
        Public pselectedSpecified As Boolean

        ''' <summary>
        ''' String elements have no Specified flag. Nothing means the element is left out, because
        ''' IsNullable False rules out a nil placeholder. An empty string is still written as an
        ''' empty element.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute("desc", IsNullable:=False, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, DataType:="string", [Namespace]:="http://www.belrifen.it/xsd/map/2/1"),
         System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>
        Public pdesc As String

        <System.Xml.Serialization.XmlElementAttribute("cmt", IsNullable:=False, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, DataType:="string", [Namespace]:="http://www.belrifen.it/xsd/map/2/1"),
         System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>
        Public pcmt As String

        ''' <summary>
        ''' posBitmap and file are plain strings; the code does not check their content or format.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute("posBitmap", IsNullable:=False, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, DataType:="string", [Namespace]:="http://www.belrifen.it/xsd/map/2/1"),
         System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>
        Public pposBitmap As String

        <System.Xml.Serialization.XmlElementAttribute("file", IsNullable:=False, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, DataType:="string", [Namespace]:="http://www.belrifen.it/xsd/map/2/1"),
         System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>
        Public pfile As String

        ''' <summary>
        ''' Because XmlElement is placed on a collection member, each item becomes its own repeated
        ''' link element directly under the icon, with no wrapping container element.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute("link", IsNullable:=False, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, Type:=GetType(linkType), [Namespace]:="http://www.belrifen.it/xsd/map/2/1"),
         System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>
        Public plinkCollection As linkTypeCollection

        ''' <summary>
        ''' Integer drawing order with its own presence flag. Nothing in this class sorts or
        ''' compares icons by it.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute("drawOrder", IsNullable:=False, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, DataType:="int", [Namespace]:="http://www.belrifen.it/xsd/map/2/1"),
         System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>
        Public pdrawOrder As Integer

        <System.Xml.Serialization.XmlIgnoreAttribute(),
         System.ComponentModel.EditorBrowsableAttribute(
         System.ComponentModel.EditorBrowsableState.Advanced)>
        Public pdrawOrderSpecified As Boolean

        ''' <summary>
        ''' Orientation is stored as a Decimal with no range check or unit conversion here; any
        ''' value set is written as given.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute("orientation", IsNullable:=False, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, DataType:="decimal", [Namespace]:="http://www.belrifen.it/xsd/map/2/1"),
         System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>
        Public porientation As Decimal

        <System.Xml.Serialization.XmlIgnoreAttribute(),
         System.ComponentModel.EditorBrowsableAttribute(
         System.ComponentModel.EditorBrowsableState.Advanced)>
        Public porientationSpecified As Boolean

        ''' <summary>
        ''' An unset scalable and scalable = False both hold False, and only pscalableSpecified
        ''' decides whether the element appears.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute("scalable", IsNullable:=False, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, DataType:="boolean", [Namespace]:="http://www.belrifen.it/xsd/map/2/1"),
         System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>
        Public pscalable As Boolean

        <System.Xml.Serialization.XmlIgnoreAttribute(),
         System.ComponentModel.EditorBrowsableAttribute(
         System.ComponentModel.EditorBrowsableState.Advanced)>
        Public pscalableSpecified As Boolean

        ''' <summary>
        ''' widthMeters and heightMeters have separate flags, so a document can carry one dimension
        ''' without the other.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute("widthMeters", IsNullable:=False, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, DataType:="decimal", [Namespace]:="http://www.belrifen.it/xsd/map/2/1"),
         System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>
        Public pwidthMeters As Decimal

        <System.Xml.Serialization.XmlIgnoreAttribute(),
         System.ComponentModel.EditorBrowsableAttribute(
         System.ComponentModel.EditorBrowsableState.Advanced)>
        Public pwidthMetersSpecified As Boolean

        <System.Xml.Serialization.XmlElementAttribute("heightMeters", IsNullable:=False, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, DataType:="decimal", [Namespace]:="http://www.belrifen.it/xsd/map/2/1"),
         System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>
        Public pheightMeters As Decimal

        <System.Xml.Serialization.XmlIgnoreAttribute(),
         System.ComponentModel.EditorBrowsableAttribute(
         System.ComponentModel.EditorBrowsableState.Advanced)>
        Public pheightMetersSpecified As Boolean

        <System.Xml.Serialization.XmlIgnoreAttribute()>
        Public Property x() As Decimal
            Get
                Return Me.px
            End Get
            Set(ByVal value As Decimal)
                ' Raising pxSpecified here is what makes a coordinate of 0 survive a write; see
                ' northIncrement for the traced case.
                Me.px = value
                Me.pxSpecified = True
            End Set
        End Property

        <System.Xml.Serialization.XmlIgnoreAttribute()>
        Public Property y() As Decimal
            Get
                Return Me.py
            End Get
            Set(ByVal value As Decimal)
                Me.py = value
                Me.pySpecified = True
            End Set
        End Property

        <System.Xml.Serialization.XmlIgnoreAttribute()>
        Public Property visible() As Boolean
            Get
                Return Me.pvisible
            End Get
            Set(ByVal value As Boolean)
                ' Setting visible to False still raises the flag, so visible="false" is written
                ' explicitly.
                Me.pvisible = value
                Me.pvisibleSpecified = True
            End Set
        End Property

        <System.Xml.Serialization.XmlIgnoreAttribute()>
        Public Property selected() As Boolean
            Get
                Return Me.pselected
            End Get
            Set(ByVal value As Boolean)
                Me.pselected = value
                Me.pselectedSpecified = True
            End Set
        End Property

        <System.Xml.Serialization.XmlIgnoreAttribute()>
        Public Property desc() As String
            Get
                Return Me.pdesc
            End Get
            Set(ByVal value As String)
                ' No flag to maintain: assigning Nothing here removes the desc element from the
                ' next write.
                Me.pdesc = value
            End Set
        End Property

        <System.Xml.Serialization.XmlIgnoreAttribute()>
        Public Property cmt() As String
            Get
                Return Me.pcmt
            End Get
            Set(ByVal value As String)
                Me.pcmt = value
            End Set
        End Property

        <System.Xml.Serialization.XmlIgnoreAttribute()>
        Public Property posBitmap() As String
            Get
                Return Me.pposBitmap
            End Get
            Set(ByVal value As String)
                Me.pposBitmap = value
            End Set
        End Property

        <System.Xml.Serialization.XmlIgnoreAttribute()>
        Public Property file() As String
            Get
                Return Me.pfile
            End Get
            Set(ByVal value As String)
                Me.pfile = value
            End Set
        End Property

        <System.Xml.Serialization.XmlIgnoreAttribute()>
        Public Property linkCollection() As linkTypeCollection
            Get
                ' Reading linkCollection never returns Nothing. The first read stores a new empty
                ' collection in plinkCollection, so items added to the returned object are
                ' serialized with the icon. An empty collection writes no link elements.
                If (Me.plinkCollection Is Nothing) Then
                    Me.plinkCollection = New linkTypeCollection
                End If
                Return Me.plinkCollection
            End Get
            Set(ByVal value As linkTypeCollection)
                ' The setter accepts Nothing, but the next read of the getter replaces it with a
                ' fresh empty collection.
                Me.plinkCollection = value
            End Set
        End Property

        <System.Xml.Serialization.XmlIgnoreAttribute()>
        Public Property drawOrder() As Integer
            Get
                Return Me.pdrawOrder
            End Get
            Set(ByVal value As Integer)
                ' Raising pdrawOrderSpecified means a draw order of 0 is written once set.
                Me.pdrawOrder = value
                Me.pdrawOrderSpecified = True
            End Set
        End Property

        <System.Xml.Serialization.XmlIgnoreAttribute()>
        Public Property orientation() As Decimal
            Get
                Return Me.porientation
            End Get
            Set(ByVal value As Decimal)
                ' Orientation, scalable and the two metric sizes all raise their own flag in the
                ' setter, like drawOrder.
                Me.porientation = value
                Me.porientationSpecified = True
            End Set
        End Property

        <System.Xml.Serialization.XmlIgnoreAttribute()>
        Public Property scalable() As Boolean
            Get
                Return Me.pscalable
            End Get
            Set(ByVal value As Boolean)
                Me.pscalable = value
                Me.pscalableSpecified = True
            End Set
        End Property

        <System.Xml.Serialization.XmlIgnoreAttribute()>
        Public Property widthMeters() As Decimal
            Get
                Return Me.pwidthMeters
            End Get
            Set(ByVal value As Decimal)
                Me.pwidthMeters = value
                Me.pwidthMetersSpecified = True
            End Set
        End Property

        <System.Xml.Serialization.XmlIgnoreAttribute()>
        Public Property heightMeters() As Decimal
            Get
                Return Me.pheightMeters
            End Get
            Set(ByVal value As Decimal)
                Me.pheightMeters = value
                Me.pheightMetersSpecified = True
            End Set
        End Property
    End Class

    ''' <summary>
    ''' Describes a positioned annotation with the same x/y, visible and selected attributes and
    ''' desc/cmt elements as iconType. It adds a size element, repeated link elements, and line,
    ''' fill and text styling from the GPX style classes.
    ''' </summary>
    <System.SerializableAttribute(),
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.belrifen.it/xsd/map/2/1", TypeName:="commentType"),
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>
    Public Class commentType

        <System.Xml.Serialization.XmlAttributeAttribute("x", DataType:="decimal"),
         System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>
        Public px As Decimal

        <System.Xml.Serialization.XmlIgnoreAttribute(),
         System.ComponentModel.EditorBrowsableAttribute(
         System.ComponentModel.EditorBrowsableState.Advanced)>
        Public pxSpecified As Boolean

        <System.Xml.Serialization.XmlAttributeAttribute("y", DataType:="decimal"),
         System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>
        Public py As Decimal

        <System.Xml.Serialization.XmlIgnoreAttribute(),
         System.ComponentModel.EditorBrowsableAttribute(
         System.ComponentModel.EditorBrowsableState.Advanced)>
        Public pySpecified As Boolean

        <System.Xml.Serialization.XmlAttributeAttribute("visible", DataType:="boolean"),
         System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>
        Public pvisible As Boolean

        <System.Xml.Serialization.XmlIgnoreAttribute(),
         System.ComponentModel.EditorBrowsableAttribute(
         System.ComponentModel.EditorBrowsableState.Advanced)>
        Public pvisibleSpecified As Boolean

        <System.Xml.Serialization.XmlAttributeAttribute("selected", DataType:="boolean"),
         System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>
        Public pselected As Boolean

        <System.Xml.Serialization.XmlIgnoreAttribute(),
         System.ComponentModel.EditorBrowsableAttribute(
         System.ComponentModel.EditorBrowsableState.Advanced)>
        Public pselectedSpecified As Boolean

        <System.Xml.Serialization.XmlElementAttribute("desc", IsNullable:=False, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, DataType:="string", [Namespace]:="http://www.belrifen.it/xsd/map/2/1"),
         System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>
        Public pdesc As String

        <System.Xml.Serialization.XmlElementAttribute("cmt", IsNullable:=False, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, DataType:="string", [Namespace]:="http://www.belrifen.it/xsd/map/2/1"),
         System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>
        Public pcmt As String

        ''' <summary>
        ''' A single nested object element. When psize is Nothing no size element is written; the
        ''' size property getter below fills it on first read.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute("size", IsNullable:=False, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, Type:=GetType(sizeType), [Namespace]:="http://www.belrifen.it/xsd/map/2/1"),
         System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>
        Public psize As sizeType

        <System.Xml.Serialization.XmlElementAttribute("link", IsNullable:=False, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, Type:=GetType(linkType), [Namespace]:="http://www.belrifen.it/xsd/map/2/1"),
         System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>
        Public plinkCollection As linkTypeCollection

        ''' <summary>
        ''' line, fill and text are qualified in the GPX style namespace rather than the map
        ''' namespace, so on output these children carry that namespace while their siblings keep
        ''' the map namespace.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute("line", IsNullable:=False, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, Type:=GetType(Global.Cartography.XsdGpxStyle.line), [Namespace]:="http://www.topografix.com/GPX/gpx_style/0/2"),
         System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>
        Public pline As Global.Cartography.XsdGpxStyle.line

        <System.Xml.Serialization.XmlElementAttribute("fill", IsNullable:=False, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, Type:=GetType(Global.Cartography.XsdGpxStyle.fill), [Namespace]:="http://www.topografix.com/GPX/gpx_style/0/2"),
         System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>
        Public pfill As Global.Cartography.XsdGpxStyle.fill

        <System.Xml.Serialization.XmlElementAttribute("text", IsNullable:=False, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, Type:=GetType(Global.Cartography.XsdGpxStyle.text), [Namespace]:="http://www.topografix.com/GPX/gpx_style/0/2"),
         System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>
        Public ptext As Global.Cartography.XsdGpxStyle.text

        <System.Xml.Serialization.XmlIgnoreAttribute()>
        Public Property x() As Decimal
            Get
                Return Me.px
            End Get
            Set(ByVal value As Decimal)
                Me.px = value
                Me.pxSpecified = True
            End Set
        End Property

        <System.Xml.Serialization.XmlIgnoreAttribute()>
        Public Property y() As Decimal
            Get
                Return Me.py
            End Get
            Set(ByVal value As Decimal)
                Me.py = value
                Me.pySpecified = True
            End Set
        End Property

        <System.Xml.Serialization.XmlIgnoreAttribute()>
        Public Property visible() As Boolean
            Get
                Return Me.pvisible
            End Get
            Set(ByVal value As Boolean)
                Me.pvisible = value
                Me.pvisibleSpecified = True
            End Set
        End Property

        <System.Xml.Serialization.XmlIgnoreAttribute()>
        Public Property selected() As Boolean
            Get
                Return Me.pselected
            End Get
            Set(ByVal value As Boolean)
                Me.pselected = value
                Me.pselectedSpecified = True
            End Set
        End Property

        <System.Xml.Serialization.XmlIgnoreAttribute()>
        Public Property desc() As String
            Get
                Return Me.pdesc
            End Get
            Set(ByVal value As String)
                Me.pdesc = value
            End Set
        End Property

        <System.Xml.Serialization.XmlIgnoreAttribute()>
        Public Property cmt() As String
            Get
                Return Me.pcmt
            End Get
            Set(ByVal value As String)
                Me.pcmt = value
            End Set
        End Property

        <System.Xml.Serialization.XmlIgnoreAttribute()>
        Public Property size() As sizeType
            Get
                ' Unlike the collections, reading size leaves a non-null sizeType behind, so the
                ' next write includes a size element even if nothing was assigned to it. To test
                ' whether a size exists without creating one, check psize directly.
                If (Me.psize Is Nothing) Then
                    Me.psize = New sizeType
                End If
                Return Me.psize
            End Get
            Set(ByVal value As sizeType)
                Me.psize = value
            End Set
        End Property

        <System.Xml.Serialization.XmlIgnoreAttribute()>
        Public Property linkCollection() As linkTypeCollection
            Get
                ' Same lazy creation as iconType.linkCollection: the returned collection is the
                ' one that will be serialized.
                If (Me.plinkCollection Is Nothing) Then
                    Me.plinkCollection = New linkTypeCollection
                End If
                Return Me.plinkCollection
            End Get
            Set(ByVal value As linkTypeCollection)
                Me.plinkCollection = value
            End Set
        End Property

        <System.Xml.Serialization.XmlIgnoreAttribute()>
        Public Property line() As Global.Cartography.XsdGpxStyle.line
            Get
                ' Merely reading line, fill or text creates an empty style object, which then
                ' appears as a style element on the next write. Check pline, pfill or ptext to
                ' test for presence without this side effect.
                If (Me.pline Is Nothing) Then
                    Me.pline = New Global.Cartography.XsdGpxStyle.line
                End If
                Return Me.pline
            End Get
            Set(ByVal value As Global.Cartography.XsdGpxStyle.line)
                Me.pline = value
            End Set
        End Property

        <System.Xml.Serialization.XmlIgnoreAttribute()>
        Public Property fill() As Global.Cartography.XsdGpxStyle.fill
            Get
                If (Me.pfill Is Nothing) Then
                    Me.pfill = New Global.Cartography.XsdGpxStyle.fill
                End If
                Return Me.pfill
            End Get
            Set(ByVal value As Global.Cartography.XsdGpxStyle.fill)
                Me.pfill = value
            End Set
        End Property

        <System.Xml.Serialization.XmlIgnoreAttribute()>
        Public Property text() As Global.Cartography.XsdGpxStyle.text
            Get
                ' The text getter follows the same create-on-read rule as line and fill.
                If (Me.ptext Is Nothing) Then
                    Me.ptext = New Global.Cartography.XsdGpxStyle.text
                End If
                Return Me.ptext
            End Get
            Set(ByVal value As Global.Cartography.XsdGpxStyle.text)
                Me.ptext = value
            End Set
        End Property
    End Class

    ''' <summary>
    ''' Describes a vector layer: its bounds, a background colour stored as hex-encoded bytes, and
    ''' repeated icon, comment and theme child elements.
    ''' </summary>
    <System.SerializableAttribute(),
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.belrifen.it/xsd/map/2/1", TypeName:="vectType"),
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>
    Public Class vectType

        <System.Xml.Serialization.XmlElementAttribute("bounds", IsNullable:=False, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, Type:=GetType(vboundsType), [Namespace]:="http://www.belrifen.it/xsd/map/2/1"),
         System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>
        Public pbounds As vboundsType

        ''' <summary>
        ''' DataType hexBinary makes the serializer write the byte array as two hex digits per byte,
        ''' so a three-byte value becomes six characters. Nothing leaves the element out.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute("backColor", IsNullable:=False, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, DataType:="hexBinary", [Namespace]:="http://www.belrifen.it/xsd/map/2/1"),
         System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>
        Public pbackColor() As Byte

        <System.Xml.Serialization.XmlElementAttribute("icon", IsNullable:=False, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, Type:=GetType(iconType), [Namespace]:="http://www.belrifen.it/xsd/map/2/1"),
         System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>
        Public piconCollection As iconTypeCollection

        <System.Xml.Serialization.XmlElementAttribute("comment", IsNullable:=False, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, Type:=GetType(commentType), [Namespace]:="http://www.belrifen.it/xsd/map/2/1"),
         System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>
        Public pcommentCollection As commentTypeCollection

        ''' <summary>
        ''' Each themeType in the collection is written as a separate theme element after the icon
        ''' and comment fields.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute("theme", IsNullable:=False, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, Type:=GetType(themeType), [Namespace]:="http://www.belrifen.it/xsd/map/2/1"),
         System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>
        Public pthemeCollection As themeTypeCollection

        <System.Xml.Serialization.XmlIgnoreAttribute()>
        Public Property bounds() As vboundsType
            Get
                ' Reading bounds creates an empty vboundsType if none exists, so a bounds element
                ' is written from then on.
                If (Me.pbounds Is Nothing) Then
                    Me.pbounds = New vboundsType
                End If
                Return Me.pbounds
            End Get
            Set(ByVal value As vboundsType)
                Me.pbounds = value
            End Set
        End Property

        <System.Xml.Serialization.XmlIgnoreAttribute()>
        Public Property backColor() As Byte()
            Get
                ' Returns the stored array itself, not a copy, so changing its bytes changes the
                ' colour that will be serialized. There is no lazy creation here: this can return
                ' Nothing, and the element is then omitted.
                Dim retVal() As Byte = Me.pbackColor
                Return retVal
            End Get
            Set(ByVal value() As Byte)
                Me.pbackColor = value
            End Set
        End Property

        <System.Xml.Serialization.XmlIgnoreAttribute()>
        Public Property iconCollection() As iconTypeCollection
            Get
                ' The icon, comment and theme collections are each created empty on first read, so
                ' Add can be called on the result without a null check.
                If (Me.piconCollection Is Nothing) Then
                    Me.piconCollection = New iconTypeCollection
                End If
                Return Me.piconCollection
            End Get
            Set(ByVal value As iconTypeCollection)
                Me.piconCollection = value
            End Set
        End Property

        <System.Xml.Serialization.XmlIgnoreAttribute()>
        Public Property commentCollection() As commentTypeCollection
            Get
                If (Me.pcommentCollection Is Nothing) Then
                    Me.pcommentCollection = New commentTypeCollection
                End If
                Return Me.pcommentCollection
            End Get
            Set(ByVal value As commentTypeCollection)
                Me.pcommentCollection = value
            End Set
        End Property

        <System.Xml.Serialization.XmlIgnoreAttribute()>
        Public Property themeCollection() As themeTypeCollection
            Get
                If (Me.pthemeCollection Is Nothing) Then
                    Me.pthemeCollection = New themeTypeCollection
                End If
                Return Me.pthemeCollection
            End Get
            Set(ByVal value As themeTypeCollection)
                Me.pthemeCollection = value
            End Set
        End Property
    End Class

    ''' <summary>
    ''' Describes a single point with x/y attributes, an optional label, and visible/selected flags,
    ''' all written as attributes with no child elements.
    ''' </summary>
    <System.SerializableAttribute(),
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.belrifen.it/xsd/map/2/1", TypeName:="pointType"),
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>
    Public Class pointType

        <System.Xml.Serialization.XmlAttributeAttribute("x", DataType:="decimal"),
         System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>
        Public px As Decimal

        <System.Xml.Serialization.XmlIgnoreAttribute(),
         System.ComponentModel.EditorBrowsableAttribute(
         System.ComponentModel.EditorBrowsableState.Advanced)>
        Public pxSpecified As Boolean

        <System.Xml.Serialization.XmlAttributeAttribute("y", DataType:="decimal"),
         System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>
        Public py As Decimal

        <System.Xml.Serialization.XmlIgnoreAttribute(),
         System.ComponentModel.EditorBrowsableAttribute(
         System.ComponentModel.EditorBrowsableState.Advanced)>
        Public pySpecified As Boolean

        ''' <summary>
        ''' label is a string attribute with no flag; it is omitted only while it is Nothing.
        ''' </summary>
        <System.Xml.Serialization.XmlAttributeAttribute("label", DataType:="string"),
         System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>
        Public plabel As String

        <System.Xml.Serialization.XmlAttributeAttribute("visible", DataType:="boolean"),
         System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>
        Public pvisible As Boolean

        <System.Xml.Serialization.XmlIgnoreAttribute(),
         System.ComponentModel.EditorBrowsableAttribute(
         System.ComponentModel.EditorBrowsableState.Advanced)>
        Public pvisibleSpecified As Boolean

        <System.Xml.Serialization.XmlAttributeAttribute("selected", DataType:="boolean"),
         System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>
        Public pselected As Boolean

        <System.Xml.Serialization.XmlIgnoreAttribute(),
         System.ComponentModel.EditorBrowsableAttribute(
         System.ComponentModel.EditorBrowsableState.Advanced)>
        Public pselectedSpecified As Boolean

        <System.Xml.Serialization.XmlIgnoreAttribute()>
        Public Property x() As Decimal
            Get
                Return Me.px
            End Get
            Set(ByVal value As Decimal)
                ' Raising pxSpecified here makes an x of 0 appear in the XML; without it, x would
                ' be dropped.
                Me.px = value
                Me.pxSpecified = True
            End Set
        End Property

        <System.Xml.Serialization.XmlIgnoreAttribute()>
        Public Property y() As Decimal
            Get
                Return Me.py
            End Get
            Set(ByVal value As Decimal)
                Me.py = value
                Me.pySpecified = True
            End Set
        End Property

        <System.Xml.Serialization.XmlIgnoreAttribute()>
        Public Property label() As String
            Get
                Return Me.plabel
            End Get
            Set(ByVal value As String)
                Me.plabel = value
            End Set
        End Property

        <System.Xml.Serialization.XmlIgnoreAttribute()>
        Public Property visible() As Boolean
            Get
                Return Me.pvisible
            End Get
            Set(ByVal value As Boolean)
                Me.pvisible = value
                Me.pvisibleSpecified = True
            End Set
        End Property

        <System.Xml.Serialization.XmlIgnoreAttribute()>
        Public Property selected() As Boolean
            Get
                Return Me.pselected
            End Get
            Set(ByVal value As Boolean)
                Me.pselected = value
                Me.pselectedSpecified = True
            End Set
        End Property
    End Class

    ''' <summary>
    ''' Describes a labelled group of points: label, visible and selected attributes, then a bounds
    ''' element and one points element per pntType entry.
    ''' </summary>
    <System.SerializableAttribute(),
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.belrifen.it/xsd/map/2/1", TypeName:="multiPointType"),
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>
    Public Class multiPointType

        <System.Xml.Serialization.XmlAttributeAttribute("label", DataType:="string"),
         System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>
        Public plabel As String

        <System.Xml.Serialization.XmlAttributeAttribute("visible", DataType:="boolean"),
         System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>
        Public pvisible As Boolean

        <System.Xml.Serialization.XmlIgnoreAttribute(),
         System.ComponentModel.EditorBrowsableAttribute(
         System.ComponentModel.EditorBrowsableState.Advanced)>
        Public pvisibleSpecified As Boolean

        <System.Xml.Serialization.XmlAttributeAttribute("selected", DataType:="boolean"),
         System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>
        Public pselected As Boolean

        <System.Xml.Serialization.XmlIgnoreAttribute(),
         System.ComponentModel.EditorBrowsableAttribute(
         System.ComponentModel.EditorBrowsableState.Advanced)>
        Public pselectedSpecified As Boolean

        <System.Xml.Serialization.XmlElementAttribute("bounds", IsNullable:=False, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, Type:=GetType(vboundsType), [Namespace]:="http://www.belrifen.it/xsd/map/2/1"),
         System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>
        Public pbounds As vboundsType

        ''' <summary>
        ''' Each pntType in the collection is written as its own element named points, so the
        ''' element name is plural even though it holds one point.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute("points", IsNullable:=False, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, Type:=GetType(pntType), [Namespace]:="http://www.belrifen.it/xsd/map/2/1"),
         System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>
        Public ppointsCollection As pntTypeCollection

        <System.Xml.Serialization.XmlIgnoreAttribute()>
        Public Property label() As String
            Get
                Return Me.plabel
            End Get
            Set(ByVal value As String)
                Me.plabel = value
            End Set
        End Property

        <System.Xml.Serialization.XmlIgnoreAttribute()>
        Public Property visible() As Boolean
            Get
                Return Me.pvisible
            End Get
            Set(ByVal value As Boolean)
                Me.pvisible = value
                Me.pvisibleSpecified = True
            End Set
        End Property

        <System.Xml.Serialization.XmlIgnoreAttribute()>
        Public Property selected() As Boolean
            Get
                Return Me.pselected
            End Get
            Set(ByVal value As Boolean)
                Me.pselected = value
                Me.pselectedSpecified = True
            End Set
        End Property

        <System.Xml.Serialization.XmlIgnoreAttribute()>
        Public Property bounds() As vboundsType
            Get
                ' bounds is created empty on first read, so reading it on a multi-point with no
                ' bounds adds an empty bounds element to the next write.
                If (Me.pbounds Is Nothing) Then
                    Me.pbounds = New vboundsType
                End If
                Return Me.pbounds
            End Get
            Set(ByVal value As vboundsType)
                Me.pbounds = value
            End Set
        End Property

        <System.Xml.Serialization.XmlIgnoreAttribute()>
        Public Property pointsCollection() As pntTypeCollection
            Get
                ' Reading pointsCollection never yields Nothing; an empty collection writes no
                ' points elements.
                If (Me.ppointsCollection Is Nothing) Then
                    Me.ppointsCollection = New pntTypeCollection
                End If
                Return Me.ppointsCollection
            End Get
            Set(ByVal value As pntTypeCollection)
                ' Assigning a collection replaces the stored reference, and later changes through
                ' either reference show up in what is serialized.
                Me.ppointsCollection = value
            End Set
        End Property
    End Class

    ''' <summary>
    ''' Describes a minimal coordinate entry used in multiPointType.pointsCollection: x and y
    ''' attributes plus a selected flag, with no label or visibility of its own.
    ''' </summary>
    <System.SerializableAttribute(),
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.belrifen.it/xsd/map/2/1", TypeName:="pntType"),
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>
    Public Class pntType

        <System.Xml.Serialization.XmlAttributeAttribute("x", DataType:="decimal"),
         System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>
        Public px As Decimal

        <System.Xml.Serialization.XmlIgnoreAttribute(),
         System.ComponentModel.EditorBrowsableAttribute(
         System.ComponentModel.EditorBrowsableState.Advanced)>
        Public pxSpecified As Boolean

        <System.Xml.Serialization.XmlAttributeAttribute("y", DataType:="decimal"),
         System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>
        Public py As Decimal

        <System.Xml.Serialization.XmlIgnoreAttribute(),
         System.ComponentModel.EditorBrowsableAttribute(
         System.ComponentModel.EditorBrowsableState.Advanced)>
        Public pySpecified As Boolean

        ''' <summary>
        ''' Selection is tracked per entry, so individual points within a multi-point can carry
        ''' selected="true" while the group's own selected flag is separate.
        ''' </summary>
        <System.Xml.Serialization.XmlAttributeAttribute("selected", DataType:="boolean"),
         System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>
        Public pselected As Boolean

        <System.Xml.Serialization.XmlIgnoreAttribute(),
         System.ComponentModel.EditorBrowsableAttribute(
         System.ComponentModel.EditorBrowsableState.Advanced)>
        Public pselectedSpecified As Boolean

        <System.Xml.Serialization.XmlIgnoreAttribute()>
        Public Property x() As Decimal
            Get
                Return Me.px
            End Get
            Set(ByVal value As Decimal)
                ' As in pointType, the setter raises pxSpecified so an x of 0 is still written.
                Me.px = value
                Me.pxSpecified = True
            End Set
        End Property

        <System.Xml.Serialization.XmlIgnoreAttribute()>
        Public Property y() As Decimal
            Get
                Return Me.py
            End Get
            Set(ByVal value As Decimal)
                Me.py = value
                Me.pySpecified = True
            End Set
        End Property

        <System.Xml.Serialization.XmlIgnoreAttribute()>
        Public Property selected() As Boolean
            Get
                Return Me.pselected
            End Get
            Set(ByVal value As Boolean)
                ' Setting selected to False still raises pselectedSpecified, so selected="false"
                ' is written rather than omitted.
                Me.pselected = value
                Me.pselectedSpecified = True
            End Set
        End Property
    End Class

End Namespace
