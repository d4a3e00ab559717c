' Defines the object model that XmlSerializer maps to and from indexed map XML: a root
' indexedMapType with attributes, map and image filenames, a timestamp, and nested metadata, size,
' datum and projection objects, where metadataType holds bounds and open-ended extensions. Each
' class keeps its data in public fields that carry the serialization attributes. The matching
' properties are marked XmlIgnore, so the serializer touches only the fields while callers use the
' properties. Value-type properties also raise a companion Specified flag that decides whether the
' value is written, and reference-type properties create an empty child object the first time they
' are read.
Option Strict Off
Option Explicit On

Imports System.Xml.Serialization

Namespace BelriFen.XsdIndexedMaps


''' <summary>
''' Root of the tree; an XmlSerializer built for this type reads and writes every nested object
''' through the public fields. Each optional value-type member pairs with an XmlIgnore'd field named
''' after it plus Specified. The serializer omits the member while that flag is False, and it sets
''' the flag to True when the member is present in the input.
''' </summary>
<System.Xml.Serialization.XmlTypeAttribute(TypeName:="indexedMapType", [Namespace]:="http://www.belrifen.it/xsd/indexedMaps/1/1"), _
 System.Serializable(), _
 System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
Public Class indexedMapType

    <System.Xml.Serialization.XmlAttributeAttribute(AttributeName:="version", DataType:="string"), _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
    Public pversion As String

    <System.Xml.Serialization.XmlAttributeAttribute(AttributeName:="creator", DataType:="string"), _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
    Public pcreator As String

    ''' <summary>
    ''' Written as the selected attribute only while pselectedSpecified is True; assigning this
    ''' field directly leaves the flag unchanged, so code that sets the value here must also set the
    ''' flag.
    ''' </summary>
    <System.Xml.Serialization.XmlAttributeAttribute(AttributeName:="selected", DataType:="boolean"), _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
    Public pselected As Boolean


    ''' <summary>
    ''' Ignored by the serializer as data but consulted by it to decide whether pselected is
    ''' emitted; it stays False on a new object.
    ''' </summary>
    <System.Xml.Serialization.XmlIgnoreAttribute(), _
         System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
    Public pselectedSpecified As Boolean

    ''' <summary>
    ''' While Nothing, no metadata element is written; the metadata property fills it on first read.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute(GetType(metadataType), ElementName:="metadata", Form:=System.Xml.Schema.XmlSchemaForm.Qualified,
        [Namespace]:="http://www.belrifen.it/xsd/indexedMaps/1/1", IsNullable:=False), _
        System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
    Public pmetadata As metadataType

    ''' <summary>
    ''' IsNullable False means a Nothing value is simply left out instead of being written as a nil
    ''' element; the same holds for the other reference fields in these classes.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute(DataType:="string", ElementName:="mapFilename", Form:=System.Xml.Schema.XmlSchemaForm.Qualified,
        [Namespace]:="http://www.belrifen.it/xsd/indexedMaps/1/1", IsNullable:=False), _
    System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
    Public pmapFilename As String

    ''' <summary>
    ''' The constructor fills this with the current local time, but pmapFileDateSpecified stays
    ''' False, so a fresh object writes no mapFileDate until the value is set through a property or
    ''' read from XML.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute(DataType:="dateTime", ElementName:="mapFileDate", Form:=System.Xml.Schema.XmlSchemaForm.Qualified,
            [Namespace]:="http://www.belrifen.it/xsd/indexedMaps/1/1", IsNullable:=False), _
        System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
    Public pmapFileDate As Date


    <System.Xml.Serialization.XmlIgnoreAttribute(), _
    System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
    Public pmapFileDateSpecified As Boolean

    <System.Xml.Serialization.XmlElementAttribute(DataType:="string", ElementName:="imgFilename", Form:=System.Xml.Schema.XmlSchemaForm.Qualified,
        [Namespace]:="http://www.belrifen.it/xsd/indexedMaps/1/1", IsNullable:=False), _
        System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
    Public pimgFilename As String

    <System.Xml.Serialization.XmlElementAttribute(GetType(sizeType), ElementName:="size", Form:=System.Xml.Schema.XmlSchemaForm.Qualified,
            [Namespace]:="http://www.belrifen.it/xsd/indexedMaps/1/1", IsNullable:=False), _
    System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
    Public psize As sizeType

    <System.Xml.Serialization.XmlElementAttribute(GetType(datumType), ElementName:="datum", Form:=System.Xml.Schema.XmlSchemaForm.Qualified,
        [Namespace]:="http://www.belrifen.it/xsd/indexedMaps/1/1", IsNullable:=False), _
    System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
    Public pdatum As datumType

    <System.Xml.Serialization.XmlElementAttribute(GetType(projType), ElementName:="proj", Form:=System.Xml.Schema.XmlSchemaForm.Qualified,
        [Namespace]:="http://www.belrifen.it/xsd/indexedMaps/1/1", IsNullable:=False), _
        System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
    Public pproj As projType

    ''' <summary>
    ''' Integer defaults to 0; because the element is optional through pmillisecondsSpecified, an
    ''' unset 0 is not written while an assigned 0 is.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute(DataType:="int", ElementName:="milliseconds", Form:=System.Xml.Schema.XmlSchemaForm.Qualified,
        [Namespace]:="http://www.belrifen.it/xsd/indexedMaps/1/1", IsNullable:=False), _
    System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
    Public pmilliseconds As Integer

    <System.Xml.Serialization.XmlIgnoreAttribute(), _
System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
    Public pmillisecondsSpecified As Boolean

    ''' <summary>
    ''' XmlIgnore keeps the serializer from also mapping this property, which would give the value
    ''' held in pversion a second member in the XML.
    ''' </summary>
    <System.Xml.Serialization.XmlIgnoreAttribute()> Public Property version() As String
        Get
            Return Me.pversion
        End Get
        Set(ByVal value As String)
            Me.pversion = value
        End Set
    End Property

    <System.Xml.Serialization.XmlIgnoreAttribute()> Public Property creator() As String
        Get
            Return Me.pcreator
        End Get
        Set(ByVal value As String)
            Me.pcreator = value
        End Set
    End Property


    ''' <summary>
    ''' The setter always raises pselectedSpecified, so assigning False still writes
    ''' selected="false" rather than dropping the attribute.
    ''' </summary>
    <System.Xml.Serialization.XmlIgnoreAttribute()> Public Property selected() As Boolean
        Get
            Return Me.pselected
        End Get
        Set(ByVal value As Boolean)
            Me.pselected = value
            Me.pselectedSpecified = True
        End Set
    End Property


    ''' <summary>
    ''' The lazy getter means merely reading metadata attaches an empty metadataType, and an empty
    ''' metadata element then appears in the next serialized output. Assigning Nothing removes it,
    ''' but any later read creates a new one.
    ''' </summary>
    <System.Xml.Serialization.XmlIgnoreAttribute()> Public Property metadata() As metadataType
        Get
            If (Me.pmetadata Is Nothing) Then
                Me.pmetadata = New metadataType()
            End If
            Return Me.pmetadata
        End Get
        Set(ByVal value As metadataType)
            Me.pmetadata = value
        End Set
    End Property

    <System.Xml.Serialization.XmlIgnoreAttribute()> Public Property mapFilename() As String
        Get
            Return Me.pmapFilename
        End Get
        Set(ByVal value As String)
            Me.pmapFilename = value
        End Set
    End Property


    ''' <summary>
    ''' Setting through here marks the date as specified; reading returns the stored value
    ''' unchanged, including the constructor's default when nothing else was assigned.
    ''' </summary>
    <System.Xml.Serialization.XmlIgnoreAttribute()> Public Property mapFileDate() As Date
        Get
            Return Me.pmapFileDate
        End Get
        Set(ByVal value As Date)
            Me.pmapFileDate = value
            Me.pmapFileDateSpecified = True
        End Set
    End Property

    ''' <summary>
    ''' Converts on each access while storage stays in local time. On a machine at UTC+2, setting
    ''' 10:00 UTC stores 12:00 local, and reading gives back 10:00 UTC. ToUniversalTime treats a
    ''' value of Unspecified kind as local, and ToLocalTime in the setter treats Unspecified as UTC,
    ''' so the kind of the Date passed in affects the result.
    ''' </summary>
    <System.Xml.Serialization.XmlIgnoreAttribute()> Public Property mapFileDateUtc() As Date
        Get
            Return Me.pmapFileDate.ToUniversalTime()
        End Get
        Set(ByVal value As Date)
            Me.pmapFileDate = value.ToLocalTime()
            Me.pmapFileDateSpecified = True
        End Set
    End Property

    <System.Xml.Serialization.XmlIgnoreAttribute()> Public Property imgFilename() As String
        Get
            Return Me.pimgFilename
        End Get
        Set(ByVal value As String)
            Me.pimgFilename = value
        End Set
    End Property


    ''' <summary>
    ''' Same lazy pattern as metadata: the first read creates a sizeType with both flags False,
    ''' which serializes as an empty size element.
    ''' </summary>
    <System.Xml.Serialization.XmlIgnoreAttribute()> Public Property size() As sizeType
        Get
            If (Me.psize Is Nothing) Then
                Me.psize = New sizeType
            End If
            Return Me.psize
        End Get
        Set(ByVal value As sizeType)
            Me.psize = value
        End Set
    End Property


    ''' <summary>
    ''' Creates a datumType through its parameterless constructor on first read, so the getter never
    ''' returns Nothing unless it is assigned in between.
    ''' </summary>
    <System.Xml.Serialization.XmlIgnoreAttribute()> Public Property datum() As datumType
        Get
            If (Me.pdatum Is Nothing) Then
                Me.pdatum = New datumType
            End If
            Return Me.pdatum
        End Get
        Set(ByVal value As datumType)
            Me.pdatum = value
        End Set
    End Property


    ''' <summary>
    ''' Creates a projType on first read, following the same rule as datum and size.
    ''' </summary>
    <System.Xml.Serialization.XmlIgnoreAttribute()> Public Property proj() As projType
        Get
            If (Me.pproj Is Nothing) Then
                Me.pproj = New projType
            End If
            Return Me.pproj
        End Get
        Set(ByVal value As projType)
            Me.pproj = value
        End Set
    End Property

    ''' <summary>
    ''' The setter raises pmillisecondsSpecified, so any assigned value, including 0 or a negative
    ''' number, is written.
    ''' </summary>
    <System.Xml.Serialization.XmlIgnoreAttribute()> Public Property milliseconds() As Integer
        Get
            Return Me.pmilliseconds
        End Get
        Set(ByVal value As Integer)
            Me.pmilliseconds = value
            Me.pmillisecondsSpecified = True
        End Set
    End Property

    ''' <summary>
    ''' Only pmapFileDate receives a value here; every Specified flag starts False and every
    ''' reference field starts Nothing, so a new object serializes with almost no content.
    ''' </summary>
    Sub New()
        MyBase.New()
        Me.pmapFileDate = System.DateTime.Now
    End Sub

End Class

''' <summary>
''' Holds the descriptive part of a map: name and desc strings plus the bounds and extensions
''' children, each written only when not Nothing.
''' </summary>
<System.Xml.Serialization.XmlTypeAttribute(TypeName:="metadataType", [Namespace]:="http://www.belrifen.it/xsd/indexedMaps/1/1"), _
 System.Serializable(), _
 System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
Public Class metadataType

    <System.Xml.Serialization.XmlElementAttribute(DataType:="string", ElementName:="name", Form:=System.Xml.Schema.XmlSchemaForm.Qualified,
        [Namespace]:="http://www.belrifen.it/xsd/indexedMaps/1/1", IsNullable:=False), _
    System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
    Public pname As String

    <System.Xml.Serialization.XmlElementAttribute(DataType:="string", ElementName:="desc", Form:=System.Xml.Schema.XmlSchemaForm.Qualified,
        [Namespace]:="http://www.belrifen.it/xsd/indexedMaps/1/1", IsNullable:=False), _
    System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
    Public pdesc As String

    ''' <summary>
    ''' While Nothing, no bounds element is written; reading the bounds property creates one.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute(GetType(boundsType), ElementName:="bounds", Form:=System.Xml.Schema.XmlSchemaForm.Qualified,
        [Namespace]:="http://www.belrifen.it/xsd/indexedMaps/1/1", IsNullable:=False), _
        System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
    Public pbounds As boundsType

    ''' <summary>
    ''' While Nothing, no extensions element is written; reading the extensions property creates
    ''' one.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute(GetType(extensionsType), ElementName:="extensions", Form:=System.Xml.Schema.XmlSchemaForm.Qualified,
        [Namespace]:="http://www.belrifen.it/xsd/indexedMaps/1/1", IsNullable:=False), _
        System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
    Public pextensions As extensionsType

    <System.Xml.Serialization.XmlIgnoreAttribute()> Public Property name() As String
        Get
            Return Me.pname
        End Get
        Set(ByVal value As String)
            Me.pname = value
        End Set
    End Property

    <System.Xml.Serialization.XmlIgnoreAttribute()> Public Property desc() As String
        Get
            Return Me.pdesc
        End Get
        Set(ByVal value As String)
            Me.pdesc = value
        End Set
    End Property

    ''' <summary>
    ''' The first read creates a boundsType with all four coordinate flags False, which serializes
    ''' as a bounds element with no attributes.
    ''' </summary>
    <System.Xml.Serialization.XmlIgnoreAttribute()> Public Property bounds() As boundsType
        Get
            If (Me.pbounds Is Nothing) Then
                Me.pbounds = New boundsType()
            End If
            Return Me.pbounds
        End Get
        Set(ByVal value As boundsType)
            Me.pbounds = value
        End Set
    End Property

    ''' <summary>
    ''' The first read creates an extensionsType whose Any array is Nothing, so the element is
    ''' written but stays empty.
    ''' </summary>
    <System.Xml.Serialization.XmlIgnoreAttribute()> Public Property extensions() As extensionsType
        Get
            If (Me.pextensions Is Nothing) Then
                Me.pextensions = New extensionsType()
            End If
            Return Me.pextensions
        End Get
        Set(ByVal value As extensionsType)
            Me.pextensions = value
        End Set
    End Property

    Sub New()
        MyBase.New()
    End Sub
End Class

''' <summary>
''' Container for arbitrary XML under the extensions element, kept as raw XmlElement nodes and never
''' mapped to typed members.
''' </summary>
<System.Xml.Serialization.XmlTypeAttribute(TypeName:="extensionsType", [Namespace]:="http://www.belrifen.it/xsd/indexedMaps/1/1"), _
 System.Serializable(), _
 System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
Public Class extensionsType

    ''' <summary>
    ''' XmlAnyElement collects every child element of extensions, since the class has no other
    ''' members to match them. When this array is Nothing or empty, no children are written, and
    ''' deserialized nodes are written back unchanged.
    ''' </summary>
    <System.Xml.Serialization.XmlAnyElementAttribute()> _
    Public Any() As System.Xml.XmlElement

    Sub New()
        MyBase.New()
    End Sub
End Class

''' <summary>
''' Geographic extent written as four decimal attributes, each optional on its own through its
''' Specified flag; no check ties the min values to the max values.
''' </summary>
<System.Xml.Serialization.XmlTypeAttribute(TypeName:="boundsType", [Namespace]:="http://www.belrifen.it/xsd/indexedMaps/1/1"), _
 System.Serializable(), _
 System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
Public Class boundsType

    ''' <summary>
    ''' Mapped to the xsd decimal type, so the coordinate keeps its exact decimal digits instead of
    ''' going through a binary floating-point conversion.
    ''' </summary>
    <System.Xml.Serialization.XmlAttributeAttribute(AttributeName:="minlat", DataType:="decimal"), _
    System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
    Public pminlat As Decimal

    <System.Xml.Serialization.XmlIgnoreAttribute(), _
    System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
    Public pminlatSpecified As Boolean

    <System.Xml.Serialization.XmlAttributeAttribute(AttributeName:="minlon", DataType:="decimal"), _
    System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
    Public pminlon As Decimal

    <System.Xml.Serialization.XmlIgnoreAttribute(), _
      System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
    Public pminlonSpecified As Boolean

    <System.Xml.Serialization.XmlAttributeAttribute(AttributeName:="maxlat", DataType:="decimal"), _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
    Public pmaxlat As Decimal

    <System.Xml.Serialization.XmlIgnoreAttribute(), _
    System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
    Public pmaxlatSpecified As Boolean

    <System.Xml.Serialization.XmlAttributeAttribute(AttributeName:="maxlon", DataType:="decimal"), _
      System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
    Public pmaxlon As Decimal

    <System.Xml.Serialization.XmlIgnoreAttribute(), _
    System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
    Public pmaxlonSpecified As Boolean

    ''' <summary>
    ''' Each coordinate setter raises only its own flag. For example, setting only minlat and maxlat
    ''' writes those two attributes, while minlon and maxlon are omitted and read back as 0.
    ''' </summary>
    <System.Xml.Serialization.XmlIgnoreAttribute()> Public Property minlat() As Decimal
        Get
            Return Me.pminlat
        End Get
        Set(ByVal value As Decimal)
            Me.pminlat = value
            Me.pminlatSpecified = True
        End Set
    End Property

    <System.Xml.Serialization.XmlIgnoreAttribute()> Public Property minlon() As Decimal
        Get
            Return Me.pminlon
        End Get
        Set(ByVal value As Decimal)
            Me.pminlon = value
            Me.pminlonSpecified = True
        End Set
    End Property

    <System.Xml.Serialization.XmlIgnoreAttribute()> Public Property maxlat() As Decimal
        Get
            Return Me.pmaxlat
        End Get
        Set(ByVal value As Decimal)
            Me.pmaxlat = value
            Me.pmaxlatSpecified = True
        End Set
    End Property

    <System.Xml.Serialization.XmlIgnoreAttribute()> Public Property maxlon() As Decimal
        Get
            Return Me.pmaxlon
        End Get
        Set(ByVal value As Decimal)
            Me.pmaxlon = value
            Me.pmaxlonSpecified = True
        End Set
    End Property


    Sub New()
        MyBase.New()
    End Sub

End Class

''' <summary>
''' Pixel dimensions held as two optional int elements, width and height, each governed by its own
''' Specified flag.
''' </summary>
<System.Xml.Serialization.XmlTypeAttribute(TypeName:="sizeType", [Namespace]:="http://www.belrifen.it/xsd/indexedMaps/1/1"), _
 System.Serializable(), _
 System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
Public Class sizeType

    <System.Xml.Serialization.XmlElementAttribute(DataType:="int", ElementName:="width", Form:=System.Xml.Schema.XmlSchemaForm.Qualified,
        [Namespace]:="http://www.belrifen.it/xsd/indexedMaps/1/1", IsNullable:=False), _
    System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
    Public pwidth As Integer

    <System.Xml.Serialization.XmlIgnoreAttribute(), _
System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
    Public pwidthSpecified As Boolean

    <System.Xml.Serialization.XmlElementAttribute(DataType:="int", ElementName:="height", Form:=System.Xml.Schema.XmlSchemaForm.Qualified,
        [Namespace]:="http://www.belrifen.it/xsd/indexedMaps/1/1", IsNullable:=False), _
    System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
    Public pheight As Integer


    <System.Xml.Serialization.XmlIgnoreAttribute(), _
System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
    Public pheightSpecified As Boolean

    ''' <summary>
    ''' Assigning any width marks it specified, so a width of 0 set here is written, while an
    ''' untouched 0 is not.
    ''' </summary>
    <System.Xml.Serialization.XmlIgnoreAttribute()> Public Property width() As Integer
        Get
            Return Me.pwidth
        End Get
        Set(ByVal value As Integer)
            Me.pwidth = value
            Me.pwidthSpecified = True
        End Set
    End Property

    ''' <summary>
    ''' Works like width; setting one dimension does not mark the other, so a size element can carry
    ''' only one of the two values.
    ''' </summary>
    <System.Xml.Serialization.XmlIgnoreAttribute()> Public Property height() As Integer
        Get
            Return Me.pheight
        End Get
        Set(ByVal value As Integer)
            Me.pheight = value
            Me.pheightSpecified = True
        End Set
    End Property

    Sub New()
        MyBase.New()
    End Sub
End Class
End Namespace
