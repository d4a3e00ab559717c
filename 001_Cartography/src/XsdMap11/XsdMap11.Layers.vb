' Defines the XML-serializer data classes for one version of the map schema: a vector layer
' (vectType), a projection (projType), and two kinds of placed map items, icons (iconType) and
' comments (commentType). Each class keeps its data in public fields whose attributes give the XML
' element or attribute name, namespace and schema data type, while the matching public properties
' are marked XmlIgnore and act only as the code-facing API. Object and collection getters create
' an empty instance on first read, so callers never see Nothing. Value-type setters also raise the
' paired Specified flag that decides whether that value is written at all.
Imports System.ComponentModel
Imports System.Xml.Serialization
Imports Cartography.XsdMap

Namespace XsdMap11
''' <summary>
''' Vector layer: optional bounds, an optional hexBinary background colour, and repeated icon,
''' comment and theme children. Serializable covers runtime serialization only; the XML shape comes
''' from the XmlType and XmlElement attributes on the p-fields.
''' </summary>
<Serializable()>
<XmlType(TypeName:="vectType", Namespace:="http://www.belrifen.it/xsd/map/1/1")>
<EditorBrowsable(EditorBrowsableState.Advanced)>
Public Class vectType

    Inherits Object

    '''<remarks/>
    <XmlElement(GetType(vboundsType), ElementName:="bounds", IsNullable:=false, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, Namespace:="http://www.belrifen.it/xsd/map/1/1")>
    <EditorBrowsable(EditorBrowsableState.Advanced)>
    Public pbounds As vboundsType

    '''<remarks/>
    <XmlElement(ElementName:="backColor", IsNullable:=false, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, DataType:="hexBinary", Namespace:="http://www.belrifen.it/xsd/map/1/1")>
    <EditorBrowsable(EditorBrowsableState.Advanced)>
    Public pbackColor() As Byte

    '''<remarks/>
    <XmlElement(GetType(iconType), ElementName:="icon", IsNullable:=false, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, Namespace:="http://www.belrifen.it/xsd/map/1/1")>
    <EditorBrowsable(EditorBrowsableState.Advanced)>
    Public piconCollection As iconTypeCollection

    '''<remarks/>
    <XmlElement(GetType(commentType), ElementName:="comment", IsNullable:=false, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, Namespace:="http://www.belrifen.it/xsd/map/1/1")>
    <EditorBrowsable(EditorBrowsableState.Advanced)>
    Public pcommentCollection As commentTypeCollection

    '''<remarks/>
    <XmlElement(GetType(themeType), ElementName:="theme", IsNullable:=false, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, Namespace:="http://www.belrifen.it/xsd/map/1/1")>
    <EditorBrowsable(EditorBrowsableState.Advanced)>
    Public pthemeCollection As themeTypeCollection

    '''<remarks/>
    <XmlIgnore()>
    Public Property bounds As vboundsType
        Get
            ' Lazy creation means reading bounds, even just to inspect it, leaves a non-null field
            ' behind. A later serialization then writes a bounds element built from a fresh
            ' vboundsType where none existed before.
            If (Me.pbounds Is Nothing) Then
                Me.pbounds = New vboundsType()
            End If
            Return Me.pbounds
        End Get
        Set
            ' Assigning Nothing clears the field, so bounds is left out of the XML. The next read
            ' of the property puts a new empty instance back.
            Me.pbounds = value
        End Set
    End Property

    '''<remarks/>
    <XmlIgnore()>
    Public Property backColor As Byte()
        Get
            ' Unlike the object members, the byte array is not created on read. Nothing means no
            ' backColor element, and a non-null array is written as hex digits, two per byte.
            Return Me.pbackColor
        End Get
        Set
            Me.pbackColor = value
        End Set
    End Property

    '''<remarks/>
    <XmlIgnore()>
    Public Property iconCollection As iconTypeCollection
        Get
            ' The collection field carries XmlElement rather than XmlArray, so each item is
            ' written as a sibling icon element with no wrapping element. An empty or null
            ' collection therefore writes nothing.
            If (Me.piconCollection Is Nothing) Then
                Me.piconCollection = New iconTypeCollection()
            End If
            Return Me.piconCollection
        End Get
        Set
            Me.piconCollection = value
        End Set
    End Property

    '''<remarks/>
    <XmlIgnore()>
    Public Property commentCollection As commentTypeCollection
        Get
            ' Same lazy pattern as iconCollection: callers can Add straight away without checking
            ' for Nothing.
            If (Me.pcommentCollection Is Nothing) Then
                Me.pcommentCollection = New commentTypeCollection()
            End If
            Return Me.pcommentCollection
        End Get
        Set
            Me.pcommentCollection = value
        End Set
    End Property

    '''<remarks/>
    <XmlIgnore()>
    Public Property themeCollection As themeTypeCollection
        Get
            ' Theme children follow the icon and comment children because the field order in the
            ' class sets the element order the serializer writes.
            If (Me.pthemeCollection Is Nothing) Then
                Me.pthemeCollection = New themeTypeCollection()
            End If
            Return Me.pthemeCollection
        End Get
        Set
            ' Replacing the collection swaps the whole reference. Any earlier reference a caller
            ' kept now points to a list the layer no longer serializes.
            Me.pthemeCollection = value
        End Set
    End Property

End Class

''' <summary>
''' Projection parameters. Each decimal is optional and goes in and out through a value field paired
''' with a Specified flag. The name is a plain string that is simply left out when Nothing.
''' </summary>
<Serializable()>
<XmlType(TypeName:="projType", Namespace:="http://www.belrifen.it/xsd/map/1/1")>
<EditorBrowsable(EditorBrowsableState.Advanced)>
Public Class projType
    Inherits Object

    '''<remarks/>
    <XmlElement(ElementName:="name", IsNullable:=false, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, DataType:="string", Namespace:="http://www.belrifen.it/xsd/map/1/1")>
    <EditorBrowsable(EditorBrowsableState.Advanced)>
    Public pname As String

    '''<remarks/>
    <XmlElement(ElementName:="falseEasting", IsNullable:=false, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, DataType:="decimal", Namespace:="http://www.belrifen.it/xsd/map/1/1")>
    <EditorBrowsable(EditorBrowsableState.Advanced)>
    Public pfalseEasting As Decimal

    ''' <summary>
    ''' XmlSerializer pairs a Boolean member named like a value member plus "Specified" with that
    ''' member. When False, pfalseEasting is not written. When an element is read, the flag is set
    ''' to True. XmlIgnore keeps the flag itself from becoming an element.
    ''' </summary>
    <XmlIgnore()>
    <EditorBrowsable(EditorBrowsableState.Advanced)>
    Public pfalseEastingSpecified As Boolean

    '''<remarks/>
    <XmlElement(ElementName:="falseNorthing", IsNullable:=false, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, DataType:="decimal", Namespace:="http://www.belrifen.it/xsd/map/1/1")>
    <EditorBrowsable(EditorBrowsableState.Advanced)>
    Public pfalseNorthing As Decimal

    <XmlIgnore()>
    <EditorBrowsable(EditorBrowsableState.Advanced)>
    Public pfalseNorthingSpecified As Boolean

    '''<remarks/>
    <XmlElement(ElementName:="centerLon", IsNullable:=false, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, DataType:="decimal", Namespace:="http://www.belrifen.it/xsd/map/1/1")>
    <EditorBrowsable(EditorBrowsableState.Advanced)>
    Public pcenterLon As Decimal

    ''' <summary>
    ''' centerLon and centerLat have separate flags, so a document may carry one without the other.
    ''' Code reading them must check each flag rather than assume they come as a pair.
    ''' </summary>
    <XmlIgnore()>
    <EditorBrowsable(EditorBrowsableState.Advanced)>
    Public pcenterLonSpecified As Boolean

    '''<remarks/>
    <XmlElement(ElementName:="centerLat", IsNullable:=false, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, DataType:="decimal", Namespace:="http://www.belrifen.it/xsd/map/1/1")>
    <EditorBrowsable(EditorBrowsableState.Advanced)>
    Public pcenterLat As Decimal

    <XmlIgnore()>
    <EditorBrowsable(EditorBrowsableState.Advanced)>
    Public pcenterLatSpecified As Boolean

    '''<remarks/>
    <XmlElement(ElementName:="scaleX", IsNullable:=false, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, DataType:="decimal", Namespace:="http://www.belrifen.it/xsd/map/1/1")>
    <EditorBrowsable(EditorBrowsableState.Advanced)>
    Public pscaleX As Decimal

    <XmlIgnore()>
    <EditorBrowsable(EditorBrowsableState.Advanced)>
    Public pscaleXSpecified As Boolean

    '''<remarks/>
    <XmlElement(ElementName:="scaleY", IsNullable:=false, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, DataType:="decimal", Namespace:="http://www.belrifen.it/xsd/map/1/1")>
    <EditorBrowsable(EditorBrowsableState.Advanced)>
    Public pscaleY As Decimal

    <XmlIgnore()>
    <EditorBrowsable(EditorBrowsableState.Advanced)>
    Public pscaleYSpecified As Boolean

    '''<remarks/>
    <XmlElement(ElementName:="centerLineAzimuth", IsNullable:=false, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, DataType:="decimal", Namespace:="http://www.belrifen.it/xsd/map/1/1")>
    <EditorBrowsable(EditorBrowsableState.Advanced)>
    Public pcenterLineAzimuth As Decimal

    <XmlIgnore()>
    <EditorBrowsable(EditorBrowsableState.Advanced)>
    Public pcenterLineAzimuthSpecified As Boolean

    '''<remarks/>
    <XmlElement(ElementName:="centerLineBearing", IsNullable:=false, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, DataType:="decimal", Namespace:="http://www.belrifen.it/xsd/map/1/1")>
    <EditorBrowsable(EditorBrowsableState.Advanced)>
    Public pcenterLineBearing As Decimal

    <XmlIgnore()>
    <EditorBrowsable(EditorBrowsableState.Advanced)>
    Public pcenterLineBearingSpecified As Boolean

    '''<remarks/>
    <XmlElement(ElementName:="firstStdLat", IsNullable:=false, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, DataType:="decimal", Namespace:="http://www.belrifen.it/xsd/map/1/1")>
    <EditorBrowsable(EditorBrowsableState.Advanced)>
    Public pfirstStdLat As Decimal

    <XmlIgnore()>
    <EditorBrowsable(EditorBrowsableState.Advanced)>
    Public pfirstStdLatSpecified As Boolean

    '''<remarks/>
    <XmlElement(ElementName:="secondStdLat", IsNullable:=false, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, DataType:="decimal", Namespace:="http://www.belrifen.it/xsd/map/1/1")>
    <EditorBrowsable(EditorBrowsableState.Advanced)>
    Public psecondStdLat As Decimal

    <XmlIgnore()>
    <EditorBrowsable(EditorBrowsableState.Advanced)>
    Public psecondStdLatSpecified As Boolean

    '''<remarks/>
    <XmlIgnore()>
    Public Property name As String
        Get
            ' A string needs no Specified flag: with IsNullable False, a Nothing value is just
            ' omitted on write, and it stays Nothing when the element is absent on read.
            Return Me.pname
        End Get
        Set
            Me.pname = value
        End Set
    End Property

    '''<remarks/>
    <XmlIgnore()>
    Public Property falseEasting As Decimal
        Get
            Return Me.pfalseEasting
        End Get
        Set
            ' The value is stored before the flag is raised. Any assignment through the property,
            ' even of 0, marks the element for output.
            Me.pfalseEasting = value
            ' No property path sets the flag back to False. To drop the element again, set
            ' pfalseEastingSpecified directly. Assigning pfalseEasting directly skips this line,
            ' so the value would not be written.
            Me.pfalseEastingSpecified = True
        End Set
    End Property

    '''<remarks/>
    <XmlIgnore()>
    Public Property falseNorthing As Decimal
        Get
            Return Me.pfalseNorthing
        End Get
        Set
            Me.pfalseNorthing = value
            Me.pfalseNorthingSpecified = True
        End Set
    End Property

    '''<remarks/>
    <XmlIgnore()>
    Public Property centerLon As Decimal
        Get
            Return Me.pcenterLon
        End Get
        Set
            Me.pcenterLon = value
            Me.pcenterLonSpecified = True
        End Set
    End Property

    '''<remarks/>
    <XmlIgnore()>
    Public Property centerLat As Decimal
        Get
            ' The getter ignores the flag: an unset centerLat reads as 0, the Decimal default,
            ' which looks the same as an explicit 0. Use pcenterLatSpecified to tell the two
            ' apart.
            Return Me.pcenterLat
        End Get
        Set
            Me.pcenterLat = value
            Me.pcenterLatSpecified = True
        End Set
    End Property

    '''<remarks/>
    <XmlIgnore()>
    Public Property scaleX As Decimal
        Get
            Return Me.pscaleX
        End Get
        Set
            Me.pscaleX = value
            Me.pscaleXSpecified = True
        End Set
    End Property

    '''<remarks/>
    <XmlIgnore()>
    Public Property scaleY As Decimal
        Get
            Return Me.pscaleY
        End Get
        Set
            Me.pscaleY = value
            Me.pscaleYSpecified = True
        End Set
    End Property

    '''<remarks/>
    <XmlIgnore()>
    Public Property centerLineAzimuth As Decimal
        Get
            Return Me.pcenterLineAzimuth
        End Get
        Set
            Me.pcenterLineAzimuth = value
            ' Example: on a new projType, set only name and centerLineAzimuth = 45. The output
            ' then holds name and centerLineAzimuth, and the other nine decimals are omitted even
            ' though each field holds 0.
            Me.pcenterLineAzimuthSpecified = True
        End Set
    End Property

    '''<remarks/>
    <XmlIgnore()>
    Public Property centerLineBearing As Decimal
        Get
            Return Me.pcenterLineBearing
        End Get
        Set
            Me.pcenterLineBearing = value
            Me.pcenterLineBearingSpecified = True
        End Set
    End Property

    '''<remarks/>
    <XmlIgnore()>
    Public Property firstStdLat As Decimal
        Get
            Return Me.pfirstStdLat
        End Get
        Set
            Me.pfirstStdLat = value
            Me.pfirstStdLatSpecified = True
        End Set
    End Property

    '''<remarks/>
    <XmlIgnore()>
    Public Property secondStdLat As Decimal
        Get
            Return Me.psecondStdLat
        End Get
        Set
            Me.psecondStdLat = value
            ' Same write-and-flag pattern as every other decimal setter in this class.
            Me.psecondStdLatSpecified = True
        End Set
    End Property

End Class

''' <summary>
''' Icon placed on the map. Position and visible/selected state are written as XML attributes, and
''' the descriptive text, bitmap reference, file, links, draw order, rotation and real-world size
''' are written as child elements.
''' </summary>
<Serializable()>
<XmlType(TypeName:="iconType", Namespace:="http://www.belrifen.it/xsd/map/1/1")>
<EditorBrowsable(EditorBrowsableState.Advanced)>
Public Class iconType
    Inherits Object

    '''<remarks/>
    <XmlAttribute(AttributeName:="x", DataType:="decimal")>
    <EditorBrowsable(EditorBrowsableState.Advanced)>
    Public px As Decimal

    ''' <summary>
    ''' The Specified pairing works for attributes too. With pxSpecified False, no x attribute is
    ''' written, and an icon read without x keeps px = 0 with the flag False.
    ''' </summary>
    <XmlIgnore()>
    <EditorBrowsable(EditorBrowsableState.Advanced)>
    Public pxSpecified As Boolean

    '''<remarks/>
    <XmlAttribute(AttributeName:="y", DataType:="decimal")>
    <EditorBrowsable(EditorBrowsableState.Advanced)>
    Public py As Decimal

    <XmlIgnore()>
    <EditorBrowsable(EditorBrowsableState.Advanced)>
    Public pySpecified As Boolean

    '''<remarks/>
    <XmlAttribute(AttributeName:="visible", DataType:="boolean")>
    <EditorBrowsable(EditorBrowsableState.Advanced)>
    Public pvisible As Boolean

    ''' <summary>
    ''' Because of this flag, visible has three states: absent, explicitly true and explicitly
    ''' false. Reading the visible property alone only gives the last two, with absent showing up as
    ''' False.
    ''' </summary>
    <XmlIgnore()>
    <EditorBrowsable(EditorBrowsableState.Advanced)>
    Public pvisibleSpecified As Boolean

    '''<remarks/>
    <XmlAttribute(AttributeName:="selected", DataType:="boolean")>
    <EditorBrowsable(EditorBrowsableState.Advanced)>
    Public pselected As Boolean

    <XmlIgnore()>
    <EditorBrowsable(EditorBrowsableState.Advanced)>
    Public pselectedSpecified As Boolean

    '''<remarks/>
    <XmlElement(ElementName:="desc", IsNullable:=false, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, DataType:="string", Namespace:="http://www.belrifen.it/xsd/map/1/1")>
    <EditorBrowsable(EditorBrowsableState.Advanced)>
    Public pdesc As String

    '''<remarks/>
    <XmlElement(ElementName:="cmt", IsNullable:=false, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, DataType:="string", Namespace:="http://www.belrifen.it/xsd/map/1/1")>
    <EditorBrowsable(EditorBrowsableState.Advanced)>
    Public pcmt As String

    '''<remarks/>
    <XmlElement(ElementName:="posBitmap", IsNullable:=false, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, DataType:="string", Namespace:="http://www.belrifen.it/xsd/map/1/1")>
    <EditorBrowsable(EditorBrowsableState.Advanced)>
    Public pposBitmap As String

    '''<remarks/>
    <XmlElement(ElementName:="file", IsNullable:=false, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, DataType:="string", Namespace:="http://www.belrifen.it/xsd/map/1/1")>
    <EditorBrowsable(EditorBrowsableState.Advanced)>
    Public pfile As String

    '''<remarks/>
    <XmlElement(GetType(linkType), ElementName:="link", IsNullable:=false, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, Namespace:="http://www.belrifen.it/xsd/map/1/1")>
    <EditorBrowsable(EditorBrowsableState.Advanced)>
    Public plinkCollection As linkTypeCollection

    '''<remarks/>
    <XmlElement(ElementName:="drawOrder", IsNullable:=false, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, DataType:="int", Namespace:="http://www.belrifen.it/xsd/map/1/1")>
    <EditorBrowsable(EditorBrowsableState.Advanced)>
    Public pdrawOrder As Integer

    ''' <summary>
    ''' drawOrder is an int element. Its default 0 is only written after the property has been
    ''' assigned or this flag has been set.
    ''' </summary>
    <XmlIgnore()>
    <EditorBrowsable(EditorBrowsableState.Advanced)>
    Public pdrawOrderSpecified As Boolean

    '''<remarks/>
    <XmlElement(ElementName:="orientation", IsNullable:=false, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, DataType:="decimal", Namespace:="http://www.belrifen.it/xsd/map/1/1")>
    <EditorBrowsable(EditorBrowsableState.Advanced)>
    Public porientation As Decimal

    <XmlIgnore()>
    <EditorBrowsable(EditorBrowsableState.Advanced)>
    Public porientationSpecified As Boolean

    '''<remarks/>
    <XmlElement(ElementName:="scalable", IsNullable:=false, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, DataType:="boolean", Namespace:="http://www.belrifen.it/xsd/map/1/1")>
    <EditorBrowsable(EditorBrowsableState.Advanced)>
    Public pscalable As Boolean

    <XmlIgnore()>
    <EditorBrowsable(EditorBrowsableState.Advanced)>
    Public pscalableSpecified As Boolean

    '''<remarks/>
    <XmlElement(ElementName:="widthMeters", IsNullable:=false, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, DataType:="decimal", Namespace:="http://www.belrifen.it/xsd/map/1/1")>
    <EditorBrowsable(EditorBrowsableState.Advanced)>
    Public pwidthMeters As Decimal

    ''' <summary>
    ''' widthMeters and heightMeters have separate flags, so a size in metres may be half present.
    ''' Check both flags before using the pair together with scalable.
    ''' </summary>
    <XmlIgnore()>
    <EditorBrowsable(EditorBrowsableState.Advanced)>
    Public pwidthMetersSpecified As Boolean

    '''<remarks/>
    <XmlElement(ElementName:="heightMeters", IsNullable:=false, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, DataType:="decimal", Namespace:="http://www.belrifen.it/xsd/map/1/1")>
    <EditorBrowsable(EditorBrowsableState.Advanced)>
    Public pheightMeters As Decimal

    <XmlIgnore()>
    <EditorBrowsable(EditorBrowsableState.Advanced)>
    Public pheightMetersSpecified As Boolean

    '''<remarks/>
    <XmlIgnore()>
    Public Property x As Decimal
        Get
            ' Getters read the field directly, whatever the Specified flag says.
            Return Me.px
        End Get
        Set
            Me.px = value
            Me.pxSpecified = True
        End Set
    End Property

    '''<remarks/>
    <XmlIgnore()>
    Public Property y As Decimal
        Get
            Return Me.py
        End Get
        Set
            Me.py = value
            Me.pySpecified = True
        End Set
    End Property

    '''<remarks/>
    <XmlIgnore()>
    Public Property visible As Boolean
        Get
            Return Me.pvisible
        End Get
        Set
            Me.pvisible = value
            Me.pvisibleSpecified = True
        End Set
    End Property

    '''<remarks/>
    <XmlIgnore()>
    Public Property selected As Boolean
        Get
            Return Me.pselected
        End Get
        Set
            Me.pselected = value
            Me.pselectedSpecified = True
        End Set
    End Property

    '''<remarks/>
    <XmlIgnore()>
    Public Property desc As String
        Get
            ' The string members (desc, cmt, posBitmap, file) have no flag and no lazy creation.
            ' Nothing is both the absent state and what comes back when the element is missing.
            Return Me.pdesc
        End Get
        Set
            Me.pdesc = value
        End Set
    End Property

    '''<remarks/>
    <XmlIgnore()>
    Public Property cmt As String
        Get
            Return Me.pcmt
        End Get
        Set
            Me.pcmt = value
        End Set
    End Property

    '''<remarks/>
    <XmlIgnore()>
    Public Property posBitmap As String
        Get
            Return Me.pposBitmap
        End Get
        Set
            Me.pposBitmap = value
        End Set
    End Property

    '''<remarks/>
    <XmlIgnore()>
    Public Property file As String
        Get
            Return Me.pfile
        End Get
        Set
            Me.pfile = value
        End Set
    End Property

    '''<remarks/>
    <XmlIgnore()>
    Public Property linkCollection As linkTypeCollection
        Get
            ' Link items are written as repeated link elements directly under the icon. The getter
            ' creates an empty collection on first access, and that collection writes no elements
            ' while it has no items.
            If (Me.plinkCollection Is Nothing) Then
                Me.plinkCollection = New linkTypeCollection()
            End If
            Return Me.plinkCollection
        End Get
        Set
            Me.plinkCollection = value
        End Set
    End Property

    '''<remarks/>
    <XmlIgnore()>
    Public Property drawOrder As Integer
        Get
            Return Me.pdrawOrder
        End Get
        Set
            ' Writes through this setter make the element appear, and 0 is written like any other
            ' value.
            Me.pdrawOrder = value
            Me.pdrawOrderSpecified = True
        End Set
    End Property

    '''<remarks/>
    <XmlIgnore()>
    Public Property orientation As Decimal
        Get
            Return Me.porientation
        End Get
        Set
            Me.porientation = value
            Me.porientationSpecified = True
        End Set
    End Property

    '''<remarks/>
    <XmlIgnore()>
    Public Property scalable As Boolean
        Get
            Return Me.pscalable
        End Get
        Set
            Me.pscalable = value
            Me.pscalableSpecified = True
        End Set
    End Property

    '''<remarks/>
    <XmlIgnore()>
    Public Property widthMeters As Decimal
        Get
            Return Me.pwidthMeters
        End Get
        Set
            Me.pwidthMeters = value
            Me.pwidthMetersSpecified = True
        End Set
    End Property

    '''<remarks/>
    <XmlIgnore()>
    Public Property heightMeters As Decimal
        Get
            Return Me.pheightMeters
        End Get
        Set
            Me.pheightMeters = value
            Me.pheightMetersSpecified = True
        End Set
    End Property

End Class

''' <summary>
''' Map comment with the same attribute set and desc/cmt/file/link members as iconType, plus a size
''' element and line, fill and text style elements. The style elements use the XsdGpxStyle types and
''' are written in that schema's namespace, not this one.
''' </summary>
<Serializable()>
<XmlType(TypeName:="commentType", Namespace:="http://www.belrifen.it/xsd/map/1/1")>
<EditorBrowsable(EditorBrowsableState.Advanced)>
Public Class commentType
    Inherits Object

    '''<remarks/>
    <XmlAttribute(AttributeName:="x", DataType:="decimal")>
    <EditorBrowsable(EditorBrowsableState.Advanced)>
    Public px As Decimal

    ''' <summary>
    ''' Same x/y Specified pairing as in iconType: without the flag, a position of 0 is not written.
    ''' </summary>
    <XmlIgnore()>
    <EditorBrowsable(EditorBrowsableState.Advanced)>
    Public pxSpecified As Boolean

    '''<remarks/>
    <XmlAttribute(AttributeName:="y", DataType:="decimal")>
    <EditorBrowsable(EditorBrowsableState.Advanced)>
    Public py As Decimal

    <XmlIgnore()>
    <EditorBrowsable(EditorBrowsableState.Advanced)>
    Public pySpecified As Boolean

    '''<remarks/>
    <XmlAttribute(AttributeName:="visible", DataType:="boolean")>
    <EditorBrowsable(EditorBrowsableState.Advanced)>
    Public pvisible As Boolean

    <XmlIgnore()>
    <EditorBrowsable(EditorBrowsableState.Advanced)>
    Public pvisibleSpecified As Boolean

    '''<remarks/>
    <XmlAttribute(AttributeName:="selected", DataType:="boolean")>
    <EditorBrowsable(EditorBrowsableState.Advanced)>
    Public pselected As Boolean

    <XmlIgnore()>
    <EditorBrowsable(EditorBrowsableState.Advanced)>
    Public pselectedSpecified As Boolean

    '''<remarks/>
    <XmlElement(ElementName:="desc", IsNullable:=false, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, DataType:="string", Namespace:="http://www.belrifen.it/xsd/map/1/1")>
    <EditorBrowsable(EditorBrowsableState.Advanced)>
    Public pdesc As String

    '''<remarks/>
    <XmlElement(ElementName:="cmt", IsNullable:=false, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, DataType:="string", Namespace:="http://www.belrifen.it/xsd/map/1/1")>
    <EditorBrowsable(EditorBrowsableState.Advanced)>
    Public pcmt As String

    '''<remarks/>
    <XmlElement(GetType(sizeType), ElementName:="size", IsNullable:=false, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, Namespace:="http://www.belrifen.it/xsd/map/1/1")>
    <EditorBrowsable(EditorBrowsableState.Advanced)>
    Public psize As sizeType

    '''<remarks/>
    <XmlElement(ElementName:="file", IsNullable:=false, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, DataType:="string", Namespace:="http://www.belrifen.it/xsd/map/1/1")>
    <EditorBrowsable(EditorBrowsableState.Advanced)>
    Public pfile As String

    '''<remarks/>
    <XmlElement(GetType(linkType), ElementName:="link", IsNullable:=false, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, Namespace:="http://www.belrifen.it/xsd/map/1/1")>
    <EditorBrowsable(EditorBrowsableState.Advanced)>
    Public plinkCollection As linkTypeCollection

    '''<remarks/>
    <XmlElement(GetType(XsdGpxStyle.line), ElementName:="line", IsNullable:=false, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, Namespace:="http://www.topografix.com/GPX/gpx_style/0/2")>
    <EditorBrowsable(EditorBrowsableState.Advanced)>
    Public pline As XsdGpxStyle.line

    '''<remarks/>
    <XmlElement(GetType(XsdGpxStyle.fill), ElementName:="fill", IsNullable:=false, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, Namespace:="http://www.topografix.com/GPX/gpx_style/0/2")>
    <EditorBrowsable(EditorBrowsableState.Advanced)>
    Public pfill As XsdGpxStyle.fill

    '''<remarks/>
    <XmlElement(GetType(XsdGpxStyle.text), ElementName:="text", IsNullable:=false, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, Namespace:="http://www.topografix.com/GPX/gpx_style/0/2")>
    <EditorBrowsable(EditorBrowsableState.Advanced)>
    Public ptext As XsdGpxStyle.text

    '''<remarks/>
    <XmlIgnore()>
    Public Property x As Decimal
        Get
            ' An unset x reads as 0, so callers working out a position should check pxSpecified
            ' first.
            Return Me.px
        End Get
        Set
            Me.px = value
            Me.pxSpecified = True
        End Set
    End Property

    '''<remarks/>
    <XmlIgnore()>
    Public Property y As Decimal
        Get
            Return Me.py
        End Get
        Set
            Me.py = value
            Me.pySpecified = True
        End Set
    End Property

    '''<remarks/>
    <XmlIgnore()>
    Public Property visible As Boolean
        Get
            Return Me.pvisible
        End Get
        Set
            Me.pvisible = value
            Me.pvisibleSpecified = True
        End Set
    End Property

    '''<remarks/>
    <XmlIgnore()>
    Public Property selected As Boolean
        Get
            Return Me.pselected
        End Get
        Set
            Me.pselected = value
            Me.pselectedSpecified = True
        End Set
    End Property

    '''<remarks/>
    <XmlIgnore()>
    Public Property desc As String
        Get
            Return Me.pdesc
        End Get
        Set
            Me.pdesc = value
        End Set
    End Property

    '''<remarks/>
    <XmlIgnore()>
    Public Property cmt As String
        Get
            Return Me.pcmt
        End Get
        Set
            Me.pcmt = value
        End Set
    End Property

    '''<remarks/>
    <XmlIgnore()>
    Public Property size As sizeType
        Get
            ' Reading size creates a default sizeType, and from then on the comment serializes
            ' with a size element even if no member of it was ever set.
            If (Me.psize Is Nothing) Then
                Me.psize = New sizeType()
            End If
            Return Me.psize
        End Get
        Set
            Me.psize = value
        End Set
    End Property

    '''<remarks/>
    <XmlIgnore()>
    Public Property file As String
        Get
            Return Me.pfile
        End Get
        Set
            Me.pfile = value
        End Set
    End Property

    '''<remarks/>
    <XmlIgnore()>
    Public Property linkCollection As linkTypeCollection
        Get
            If (Me.plinkCollection Is Nothing) Then
                Me.plinkCollection = New linkTypeCollection()
            End If
            Return Me.plinkCollection
        End Get
        Set
            Me.plinkCollection = value
        End Set
    End Property

    '''<remarks/>
    <XmlIgnore()>
    Public Property line As XsdGpxStyle.line
        Get
            ' The lazily created line object is serialized as a line element in the XsdGpxStyle
            ' namespace. So just reading this property to inspect styling adds that
            ' foreign-namespace element to the next output.
            If (Me.pline Is Nothing) Then
                Me.pline = New XsdGpxStyle.line()
            End If
            Return Me.pline
        End Get
        Set
            Me.pline = value
        End Set
    End Property

    '''<remarks/>
    <XmlIgnore()>
    Public Property fill As XsdGpxStyle.fill
        Get
            ' fill follows the same rule as line: Nothing until first read, and after that an
            ' empty fill element is written.
            If (Me.pfill Is Nothing) Then
                Me.pfill = New XsdGpxStyle.fill()
            End If
            Return Me.pfill
        End Get
        Set
            Me.pfill = value
        End Set
    End Property

    '''<remarks/>
    <XmlIgnore()>
    Public Property text As XsdGpxStyle.text
        Get
            ' text is the last style child. Its field position after pline and pfill fixes the
            ' order line, fill, text in the written XML.
            If (Me.ptext Is Nothing) Then
                Me.ptext = New XsdGpxStyle.text()
            End If
            Return Me.ptext
        End Get
        Set
            Me.ptext = value
        End Set
    End Property

End Class

End Namespace
