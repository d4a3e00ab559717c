' Defines the classes that XmlSerializer maps to and from a map description document: person,
' bounds, size, datum, projection preset, projection, web map, map layer and geographic grid
' records, all bound to one target namespace. Each class keeps its XML data in public backing
' fields that carry the XmlElement or XmlAttribute mapping, and exposes XmlIgnore'd properties
' over them. Every value-type field has a companion Boolean flag that the serializer reads to
' decide whether to write the value; the property setters raise those flags. Getters for nested
' objects create an empty instance on first read, so reading one can change what gets serialized.
Imports System.ComponentModel
Imports System.Xml
Imports System.Xml.Serialization


Namespace XsdMap

''' <summary>
''' Holds a contact record of a name plus nested email and link objects. All three are reference
''' types, so there are no Specified flags: a Nothing field is simply absent from the XML.
''' </summary>
<System.SerializableAttribute(),  _
 XmlType(TypeName:="personType", [Namespace]:="http://www.belrifen.it/xsd/map/2/1"),  _
 System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
Public Class personType
    
    ''' <summary>
    ''' IsNullable false means a Nothing name is left out of the output rather than written with
    ''' xsi:nil, while an empty string still produces an empty name element. Qualified form puts the
    ''' element in the class's namespace.
    ''' </summary>
    <XmlElement(ElementName:="name", IsNullable:=false, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, DataType:="string", [Namespace]:="http://www.belrifen.it/xsd/map/2/1")>  _
    <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
    Public pname As String
    
    ''' <summary>
    ''' Type fixes the CLR type that the serializer creates when it reads an email element. The
    ''' serializer reads and writes this public field directly and never touches the email property
    ''' below.
    ''' </summary>
    <XmlElement(Type:=GetType(emailType), ElementName:="email", IsNullable:=false, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, [Namespace]:="http://www.belrifen.it/xsd/map/2/1")>  _
    <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
    Public pemail As emailType
    
    <XmlElement(Type:=GetType(linkType), ElementName:="link", IsNullable:=false, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, [Namespace]:="http://www.belrifen.it/xsd/map/2/1")>  _
    <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
    Public plink As linkType
    
    ''' <summary>
    ''' Plain pass-through to pname. A string needs no Specified flag because Nothing already marks
    ''' it as absent.
    ''' </summary>
    <XmlIgnore>  _
    Public Property name() As String
        Get
            Return Me.pname
        End Get
        Set
            Me.pname = Value
        End Set
    End Property
    
    <XmlIgnore>  _
    Public Property email() As emailType
        Get
            ' Lazy creation means that merely reading email on a person that had none stores a new
            ' emailType in pemail, and the next serialization then writes an email element. Test
            ' pemail directly to check for presence without this side effect.
            If (Me.pemail Is Nothing) Then
                Me.pemail = New emailType()
            End If
            Return Me.pemail
        End Get
        Set
            ' Assigning Nothing drops the email element from the next serialization, but any later
            ' read through the getter recreates an empty one.
            Me.pemail = Value
        End Set
    End Property
    
    <XmlIgnore>  _
    Public Property link() As linkType
        Get
            ' Same lazy pattern as email: reading link leaves a non-null plink behind, which will
            ' then be written as a link element.
            If (Me.plink Is Nothing) Then
                Me.plink = New linkType()
            End If
            Return Me.plink
        End Get
        Set
            Me.plink = Value
        End Set
    End Property
End Class

''' <summary>
''' Holds a latitude/longitude box whose four decimals are written as attributes on the bounds
''' element, not as child elements. Each value has its own Specified flag, so a partial box with
''' only some corners set serializes only those attributes.
''' </summary>
<System.SerializableAttribute(),  _
 XmlType(TypeName:="boundsType", [Namespace]:="http://www.belrifen.it/xsd/map/2/1"),  _
 System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
Public Class boundsType
    
    ''' <summary>
    ''' No Namespace is given, so the attribute is unqualified. Decimal text goes through
    ''' XmlConvert, which is culture-independent, so 45.5 is always written and read as "45.5",
    ''' never "45,5".
    ''' </summary>
    <XmlAttribute(AttributeName:="minlat", DataType:="decimal")>  _
    <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
    Public pminlat As Decimal
    
    ''' <summary>
    ''' XmlSerializer treats a public Boolean named after a member plus "Specified" as that member's
    ''' presence flag. When it is False, the minlat attribute is omitted on write. On read, the
    ''' serializer sets it to True when the attribute is present. A Decimal defaults to 0, so this
    ''' flag is the only way to tell "not set" from an explicit 0.
    ''' </summary>
    <XmlIgnore()>  _
    <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
    Public pminlatSpecified As Boolean
    
    <XmlAttribute(AttributeName:="minlon", DataType:="decimal")>  _
    <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
    Public pminlon As Decimal
    
    <XmlIgnore()>  _
    <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
    Public pminlonSpecified As Boolean
    
    <XmlAttribute(AttributeName:="maxlat", DataType:="decimal")>  _
    <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
    Public pmaxlat As Decimal
    
    <XmlIgnore()>  _
    <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
    Public pmaxlatSpecified As Boolean
    
    <XmlAttribute(AttributeName:="maxlon", DataType:="decimal")>  _
    <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
    Public pmaxlon As Decimal
    
    <XmlIgnore()>  _
    <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
    Public pmaxlonSpecified As Boolean
    
    ''' <summary>
    ''' Read-only access to the raw field. When pminlatSpecified is False, the getter still returns
    ''' 0, not an absent marker.
    ''' </summary>
    <XmlIgnore()>  _
    Public Property minlat() As Decimal
        Get
            Return Me.pminlat
        End Get
        Set
            ' The value is stored first and then the flag is raised. For example, bounds.minlat =
            ' 45.5D later writes minlat="45.5", while maxlat, never assigned, stays 0 with its
            ' flag False and is left out. No setter ever clears a flag, so to drop a value once
            ' set, set pminlatSpecified to False directly.
            Me.pminlat = Value
            Me.pminlatSpecified = true
        End Set
    End Property
    
    <XmlIgnore()>  _
    Public Property minlon() As Decimal
        Get
            Return Me.pminlon
        End Get
        Set
            ' Same value-then-flag rule as minlat. Assigning minlon = 0 still writes minlon="0",
            ' because the flag becomes True regardless of the value.
            Me.pminlon = Value
            Me.pminlonSpecified = true
        End Set
    End Property
    
    <XmlIgnore()>  _
    Public Property maxlat() As Decimal
        Get
            Return Me.pmaxlat
        End Get
        Set
            ' Raises pmaxlatSpecified together with the value. The code does not check that maxlat
            ' is not below minlat.
            Me.pmaxlat = Value
            Me.pmaxlatSpecified = true
        End Set
    End Property
    
    <XmlIgnore()>  _
    Public Property maxlon() As Decimal
        Get
            Return Me.pmaxlon
        End Get
        Set
            ' Raises pmaxlonSpecified together with the value. There is no range or ordering check
            ' against minlon.
            Me.pmaxlon = Value
            Me.pmaxlonSpecified = true
        End Set
    End Property
End Class

''' <summary>
''' Holds integer width and height, written as child elements. Each has a presence flag, so either
''' one can be written without the other.
''' </summary>
<System.SerializableAttribute(),  _
 XmlType(TypeName:="sizeType", [Namespace]:="http://www.belrifen.it/xsd/map/2/1"),  _
 System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
Public Class sizeType
    
    ''' <summary>
    ''' DataType int maps to xs:int. A width in the input that is non-numeric or outside the Int32
    ''' range makes deserialization throw instead of being stored.
    ''' </summary>
    <XmlElement(ElementName:="width", IsNullable:=false, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, DataType:="int", [Namespace]:="http://www.belrifen.it/xsd/map/2/1")>  _
    <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
    Public pwidth As Integer
    
    ''' <summary>
    ''' Stays False until width is assigned through the property or read from XML. While it is
    ''' False, no width element is written, even if pwidth was set directly.
    ''' </summary>
    <XmlIgnore()>  _
    <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
    Public pwidthSpecified As Boolean
    
    <XmlElement(ElementName:="height", IsNullable:=false, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, DataType:="int", [Namespace]:="http://www.belrifen.it/xsd/map/2/1")>  _
    <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
    Public pheight As Integer
    
    <XmlIgnore()>  _
    <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
    Public pheightSpecified As Boolean
    
    <XmlIgnore()>  _
    Public Property width() As Integer
        Get
            Return Me.pwidth
        End Get
        Set
            ' Storing the value and raising the flag together means sizeType.width = 0 still
            ' produces a width element containing 0.
            Me.pwidth = Value
            Me.pwidthSpecified = true
        End Set
    End Property
    
    <XmlIgnore()>  _
    Public Property height() As Integer
        Get
            Return Me.pheight
        End Get
        Set
            ' Mirrors width: the value is stored first, then pheightSpecified is raised so the
            ' height element is written.
            Me.pheight = Value
            Me.pheightSpecified = true
        End Set
    End Property
End Class

''' <summary>
''' Holds a datum record: an integer idDatum, which has a presence flag, and a name string, which is
''' absent when Nothing.
''' </summary>
<System.SerializableAttribute(),  _
 XmlType(TypeName:="datumType", [Namespace]:="http://www.belrifen.it/xsd/map/2/1"),  _
 System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
Public Class datumType
    
    ''' <summary>
    ''' Written as a qualified idDatum element only when pidDatumSpecified is True.
    ''' </summary>
    <XmlElement(ElementName:="idDatum", IsNullable:=false, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, DataType:="int", [Namespace]:="http://www.belrifen.it/xsd/map/2/1")>  _
    <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
    Public pidDatum As Integer
    
    <XmlIgnore()>  _
    <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
    Public pidDatumSpecified As Boolean
    
    <XmlElement(ElementName:="name", IsNullable:=false, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, DataType:="string", [Namespace]:="http://www.belrifen.it/xsd/map/2/1")>  _
    <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
    Public pname As String
    
    <XmlIgnore()>  _
    Public Property idDatum() As Integer
        Get
            Return Me.pidDatum
        End Get
        Set
            ' Assigning any id, including 0, marks it specified. A datum built in code therefore
            ' omits idDatum only if this property is never set.
            Me.pidDatum = Value
            Me.pidDatumSpecified = true
        End Set
    End Property
    
    <XmlIgnore()>  _
    Public Property name() As String
        Get
            Return Me.pname
        End Get
        Set
            ' Plain pass-through. Assigning Nothing removes the name element from the output.
            Me.pname = Value
        End Set
    End Property
End Class

''' <summary>
''' Holds a named preset that pairs an integer id with a nested projection definition.
''' </summary>
<System.SerializableAttribute(),  _
 XmlType(TypeName:="projectionPresetType", [Namespace]:="http://www.belrifen.it/xsd/map/2/1"),  _
 System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
Public Class projectionPresetType
    
    <XmlElement(ElementName:="idProjectionPreset", IsNullable:=false, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, DataType:="int", [Namespace]:="http://www.belrifen.it/xsd/map/2/1")>  _
    <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
    Public pidProjectionPreset As Integer
    
    <XmlIgnore()>  _
    <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
    Public pidProjectionPresetSpecified As Boolean
    
    <XmlElement(ElementName:="name", IsNullable:=false, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, DataType:="string", [Namespace]:="http://www.belrifen.it/xsd/map/2/1")>  _
    <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
    Public pname As String
    
    ''' <summary>
    ''' Holds the nested projection that the serializer writes as a projection element. IsNullable
    ''' false means a Nothing value is omitted rather than written with xsi:nil.
    ''' </summary>
    <XmlElement(Type:=GetType(projectionType), ElementName:="projection", IsNullable:=false, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, [Namespace]:="http://www.belrifen.it/xsd/map/2/1")>  _
    <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
    Public pprojection As projectionType
    
    <XmlIgnore()>  _
    Public Property idProjectionPreset() As Integer
        Get
            Return Me.pidProjectionPreset
        End Get
        Set
            ' Marks the id as specified on every assignment, so the idProjectionPreset element is
            ' written from then on.
            Me.pidProjectionPreset = Value
            Me.pidProjectionPresetSpecified = true
        End Set
    End Property
    
    <XmlIgnore()>  _
    Public Property name() As String
        Get
            Return Me.pname
        End Get
        Set
            Me.pname = Value
        End Set
    End Property
    
    <XmlIgnore()>  _
    Public Property projection() As projectionType
        Get
            ' Lazy creation: reading projection on a preset without one stores an empty
            ' projectionType. The next serialization then writes a projection element whose
            ' value-type children are all unspecified and omitted.
            If (Me.pprojection Is Nothing) Then
                Me.pprojection = New projectionType()
            End If
            Return Me.pprojection
        End Get
        Set
            ' Assigning Nothing removes the projection element, until the getter is read again.
            Me.pprojection = Value
        End Set
    End Property
End Class

''' <summary>
''' Holds the parameters of a map projection: ids, a name and unit, false easting and northing,
''' center coordinates, X and Y scales, center-line azimuth and bearing, and two standard parallels.
''' Each numeric parameter has its own Specified flag, so a projection type that uses only some of
''' them serializes just those.
''' </summary>
<System.SerializableAttribute(),  _
 XmlType(TypeName:="projectionType", [Namespace]:="http://www.belrifen.it/xsd/map/2/1"),  _
 System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
Public Class projectionType
    
    <XmlElement(ElementName:="idProjection", IsNullable:=false, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, DataType:="int", [Namespace]:="http://www.belrifen.it/xsd/map/2/1")>  _
    <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
    Public pidProjection As Integer
    
    <XmlIgnore()>  _
    <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
    Public pidProjectionSpecified As Boolean
    
    <XmlElement(ElementName:="name", IsNullable:=false, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, DataType:="string", [Namespace]:="http://www.belrifen.it/xsd/map/2/1")>  _
    <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
    Public pname As String
    
    ''' <summary>
    ''' Decimal element written through XmlConvert, so the text is culture-independent. It appears
    ''' only when pfalseEastingSpecified is True.
    ''' </summary>
    <XmlElement(ElementName:="falseEasting", IsNullable:=false, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, DataType:="decimal", [Namespace]:="http://www.belrifen.it/xsd/map/2/1")>  _
    <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
    Public pfalseEasting As Decimal
    
    ''' <summary>
    ''' Distinguishes an explicit false easting of 0, which is written, from one never set, which is
    ''' omitted.
    ''' </summary>
    <XmlIgnore()>  _
    <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
    Public pfalseEastingSpecified As Boolean
    
    <XmlElement(ElementName:="falseNorthing", IsNullable:=false, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, DataType:="decimal", [Namespace]:="http://www.belrifen.it/xsd/map/2/1")>  _
    <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
    Public pfalseNorthing As Decimal
    
    <XmlIgnore()>  _
    <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
    Public pfalseNorthingSpecified As Boolean
    
    ''' <summary>
    ''' Holds the unit as an integer id, separate from the unit string. The code keeps no link
    ''' between idUnit and unit, so each is written independently.
    ''' </summary>
    <XmlElement(ElementName:="idUnit", IsNullable:=false, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, DataType:="int", [Namespace]:="http://www.belrifen.it/xsd/map/2/1")>  _
    <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
    Public pidUnit As Integer
    
    <XmlIgnore()>  _
    <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
    Public pidUnitSpecified As Boolean
    
    ''' <summary>
    ''' A reference-type string with no flag: Nothing omits the unit element, and an empty string
    ''' writes an empty one.
    ''' </summary>
    <XmlElement(ElementName:="unit", IsNullable:=false, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, DataType:="string", [Namespace]:="http://www.belrifen.it/xsd/map/2/1")>  _
    <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
    Public punit As String
    
    ''' <summary>
    ''' Center longitude is declared before center latitude here, but after it in webMapType. That
    ''' order is the order of the fields, not of any other class.
    ''' </summary>
    <XmlElement(ElementName:="centerLon", IsNullable:=false, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, DataType:="decimal", [Namespace]:="http://www.belrifen.it/xsd/map/2/1")>  _
    <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
    Public pcenterLon As Decimal
    
    <XmlIgnore()>  _
    <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
    Public pcenterLonSpecified As Boolean
    
    <XmlElement(ElementName:="centerLat", IsNullable:=false, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, DataType:="decimal", [Namespace]:="http://www.belrifen.it/xsd/map/2/1")>  _
    <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
    Public pcenterLat As Decimal
    
    <XmlIgnore()>  _
    <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
    Public pcenterLatSpecified As Boolean
    
    ''' <summary>
    ''' X scale factor, stored exactly as given. No bounds are checked, so 0 or a negative value is
    ''' accepted and written.
    ''' </summary>
    <XmlElement(ElementName:="scaleX", IsNullable:=false, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, DataType:="decimal", [Namespace]:="http://www.belrifen.it/xsd/map/2/1")>  _
    <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
    Public pscaleX As Decimal
    
    <XmlIgnore()>  _
    <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
    Public pscaleXSpecified As Boolean
    
    <XmlElement(ElementName:="scaleY", IsNullable:=false, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, DataType:="decimal", [Namespace]:="http://www.belrifen.it/xsd/map/2/1")>  _
    <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
    Public pscaleY As Decimal
    
    <XmlIgnore()>  _
    <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
    Public pscaleYSpecified As Boolean
    
    ''' <summary>
    ''' Azimuth and bearing are kept as two separate optional values. Setting one does not set or
    ''' clear the other.
    ''' </summary>
    <XmlElement(ElementName:="centerLineAzimuth", IsNullable:=false, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, DataType:="decimal", [Namespace]:="http://www.belrifen.it/xsd/map/2/1")>  _
    <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
    Public pcenterLineAzimuth As Decimal
    
    <XmlIgnore()>  _
    <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
    Public pcenterLineAzimuthSpecified As Boolean
    
    <XmlElement(ElementName:="centerLineBearing", IsNullable:=false, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, DataType:="decimal", [Namespace]:="http://www.belrifen.it/xsd/map/2/1")>  _
    <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
    Public pcenterLineBearing As Decimal
    
    <XmlIgnore()>  _
    <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
    Public pcenterLineBearingSpecified As Boolean
    
    ''' <summary>
    ''' The first and second standard parallels are independent optional elements. The code does not
    ''' require that both be present or ordered.
    ''' </summary>
    <XmlElement(ElementName:="firstStdLat", IsNullable:=false, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, DataType:="decimal", [Namespace]:="http://www.belrifen.it/xsd/map/2/1")>  _
    <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
    Public pfirstStdLat As Decimal
    
    <XmlIgnore()>  _
    <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
    Public pfirstStdLatSpecified As Boolean
    
    <XmlElement(ElementName:="secondStdLat", IsNullable:=false, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, DataType:="decimal", [Namespace]:="http://www.belrifen.it/xsd/map/2/1")>  _
    <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
    Public psecondStdLat As Decimal
    
    <XmlIgnore()>  _
    <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
    Public psecondStdLatSpecified As Boolean
    
    <XmlIgnore()>  _
    Public Property idProjection() As Integer
        Get
            Return Me.pidProjection
        End Get
        Set
            ' Stores the id and raises pidProjectionSpecified, which is the only way through the
            ' public API to make the idProjection element appear.
            Me.pidProjection = Value
            Me.pidProjectionSpecified = true
        End Set
    End Property
    
    <XmlIgnore()>  _
    Public Property name() As String
        Get
            Return Me.pname
        End Get
        Set
            Me.pname = Value
        End Set
    End Property
    
    <XmlIgnore()>  _
    Public Property falseEasting() As Decimal
        Get
            Return Me.pfalseEasting
        End Get
        Set
            ' Same pattern as every numeric property here: the value is stored, then its flag is
            ' raised. projection.falseEasting = 500000D later writes a falseEasting element with
            ' 500000.
            Me.pfalseEasting = Value
            Me.pfalseEastingSpecified = true
        End Set
    End Property
    
    <XmlIgnore()>  _
    Public Property falseNorthing() As Decimal
        Get
            Return Me.pfalseNorthing
        End Get
        Set
            Me.pfalseNorthing = Value
            Me.pfalseNorthingSpecified = true
        End Set
    End Property
    
    <XmlIgnore()>  _
    Public Property idUnit() As Integer
        Get
            Return Me.pidUnit
        End Get
        Set
            ' Raises pidUnitSpecified. The unit string is left unchanged.
            Me.pidUnit = Value
            Me.pidUnitSpecified = true
        End Set
    End Property
    
    <XmlIgnore()>  _
    Public Property unit() As String
        Get
            Return Me.punit
        End Get
        Set
            Me.punit = Value
        End Set
    End Property
    
    <XmlIgnore()>  _
    Public Property centerLon() As Decimal
        Get
            Return Me.pcenterLon
        End Get
        Set
            ' Center longitude is stored and flagged. No range check against plus or minus 180 is
            ' done.
            Me.pcenterLon = Value
            Me.pcenterLonSpecified = true
        End Set
    End Property
    
    <XmlIgnore()>  _
    Public Property centerLat() As Decimal
        Get
            Return Me.pcenterLat
        End Get
        Set
            ' Center latitude is stored and flagged. Values beyond plus or minus 90 are accepted
            ' as given.
            Me.pcenterLat = Value
            Me.pcenterLatSpecified = true
        End Set
    End Property
    
    <XmlIgnore()>  _
    Public Property scaleX() As Decimal
        Get
            Return Me.pscaleX
        End Get
        Set
            ' Marks scaleX as present. Assigning scaleX does not change scaleY.
            Me.pscaleX = Value
            Me.pscaleXSpecified = true
        End Set
    End Property
    
    <XmlIgnore()>  _
    Public Property scaleY() As Decimal
        Get
            Return Me.pscaleY
        End Get
        Set
            ' Marks scaleY as present, independently of scaleX.
            Me.pscaleY = Value
            Me.pscaleYSpecified = true
        End Set
    End Property
    
    <XmlIgnore()>  _
    Public Property centerLineAzimuth() As Decimal
        Get
            Return Me.pcenterLineAzimuth
        End Get
        Set
            ' Raises pcenterLineAzimuthSpecified. The bearing and its flag are untouched.
            Me.pcenterLineAzimuth = Value
            Me.pcenterLineAzimuthSpecified = true
        End Set
    End Property
    
    <XmlIgnore()>  _
    Public Property centerLineBearing() As Decimal
        Get
            Return Me.pcenterLineBearing
        End Get
        Set
            ' Raises pcenterLineBearingSpecified. The azimuth and its flag are untouched.
            Me.pcenterLineBearing = Value
            Me.pcenterLineBearingSpecified = true
        End Set
    End Property
    
    <XmlIgnore()>  _
    Public Property firstStdLat() As Decimal
        Get
            Return Me.pfirstStdLat
        End Get
        Set
            ' Stores the first standard parallel and marks it present.
            Me.pfirstStdLat = Value
            Me.pfirstStdLatSpecified = true
        End Set
    End Property
    
    <XmlIgnore()>  _
    Public Property secondStdLat() As Decimal
        Get
            Return Me.psecondStdLat
        End Get
        Set
            ' Stores the second standard parallel and marks it present, without comparing it to
            ' the first.
            Me.psecondStdLat = Value
            Me.psecondStdLatSpecified = true
        End Set
    End Property
End Class

''' <summary>
''' Holds a web map view: a center point and integer zoom, each optional through its own flag, plus
''' a list of layers to load.
''' </summary>
<System.SerializableAttribute(),  _
 XmlType(TypeName:="webMapType", [Namespace]:="http://www.belrifen.it/xsd/map/2/1"),  _
 System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
Public Class webMapType
    
    <XmlElement(ElementName:="centerLat", IsNullable:=false, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, DataType:="decimal", [Namespace]:="http://www.belrifen.it/xsd/map/2/1")>  _
    <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
    Public pcenterLat As Decimal
    
    <XmlIgnore()>  _
    <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
    Public pcenterLatSpecified As Boolean
    
    <XmlElement(ElementName:="centerLon", IsNullable:=false, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, DataType:="decimal", [Namespace]:="http://www.belrifen.it/xsd/map/2/1")>  _
    <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
    Public pcenterLon As Decimal
    
    <XmlIgnore()>  _
    <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
    Public pcenterLonSpecified As Boolean
    
    ''' <summary>
    ''' Zoom is written as xs:int. On input, text outside the Int32 range makes deserialization
    ''' throw.
    ''' </summary>
    <XmlElement(ElementName:="zoom", IsNullable:=false, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, DataType:="int", [Namespace]:="http://www.belrifen.it/xsd/map/2/1")>  _
    <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
    Public pzoom As Integer
    
    <XmlIgnore()>  _
    <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
    Public pzoomSpecified As Boolean
    
    ''' <summary>
    ''' Because XmlElement sits on the collection member itself, each item is written as its own
    ''' loadMap element directly inside webMapType, with no wrapping list element. Type tells the
    ''' serializer to build each item as a loadMapType.
    ''' </summary>
    <XmlElement(Type:=GetType(loadMapType), ElementName:="loadMap", IsNullable:=false, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, [Namespace]:="http://www.belrifen.it/xsd/map/2/1")>  _
    <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
    Public ploadMapCollection As loadMapTypeCollection
    
    <XmlIgnore()>  _
    Public Property centerLat() As Decimal
        Get
            Return Me.pcenterLat
        End Get
        Set
            ' Stores the center latitude and raises its flag so the centerLat element is written.
            Me.pcenterLat = Value
            Me.pcenterLatSpecified = true
        End Set
    End Property
    
    <XmlIgnore()>  _
    Public Property centerLon() As Decimal
        Get
            Return Me.pcenterLon
        End Get
        Set
            ' Stores the center longitude and raises its flag so the centerLon element is written.
            Me.pcenterLon = Value
            Me.pcenterLonSpecified = true
        End Set
    End Property
    
    <XmlIgnore()>  _
    Public Property zoom() As Integer
        Get
            Return Me.pzoom
        End Get
        Set
            ' Any zoom, including 0 or a negative number, is stored and marked present. No range
            ' is enforced.
            Me.pzoom = Value
            Me.pzoomSpecified = true
        End Set
    End Property
    
    <XmlIgnore()>  _
    Public Property loadMapCollection() As loadMapTypeCollection
        Get
            ' Lazy creation lets callers add layers without a null check. Unlike the lazy email or
            ' projection, an empty collection writes no loadMap elements, so this read does not
            ' change the output.
            If (Me.ploadMapCollection Is Nothing) Then
                Me.ploadMapCollection = New loadMapTypeCollection()
            End If
            Return Me.ploadMapCollection
        End Get
        Set
            ' Replaces the whole layer list. Assigning Nothing means the next read through the
            ' getter starts a new empty collection.
            Me.ploadMapCollection = Value
        End Set
    End Property
End Class

''' <summary>
''' Describes one layer to load: two strings, type and mapWebOrLocal, plus an optional decimal
''' opacity and an optional integer zIndex.
''' </summary>
<System.SerializableAttribute(),  _
 XmlType(TypeName:="loadMapType", [Namespace]:="http://www.belrifen.it/xsd/map/2/1"),  _
 System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
Public Class loadMapType
    
    <XmlElement(ElementName:="type", IsNullable:=false, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, DataType:="string", [Namespace]:="http://www.belrifen.it/xsd/map/2/1")>  _
    <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
    Public ptype As String
    
    ''' <summary>
    ''' A free-form string with no flag. The code does not restrict it to any set of values.
    ''' </summary>
    <XmlElement(ElementName:="mapWebOrLocal", IsNullable:=false, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, DataType:="string", [Namespace]:="http://www.belrifen.it/xsd/map/2/1")>  _
    <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
    Public pmapWebOrLocal As String
    
    <XmlElement(ElementName:="opacity", IsNullable:=false, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, DataType:="decimal", [Namespace]:="http://www.belrifen.it/xsd/map/2/1")>  _
    <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
    Public popacity As Decimal
    
    ''' <summary>
    ''' False until opacity is assigned or read from XML. Until then no opacity element is written,
    ''' so "no opacity given" stays distinct from opacity 0.
    ''' </summary>
    <XmlIgnore()>  _
    <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
    Public popacitySpecified As Boolean
    
    <XmlElement(ElementName:="zIndex", IsNullable:=false, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, DataType:="int", [Namespace]:="http://www.belrifen.it/xsd/map/2/1")>  _
    <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
    Public pzIndex As Integer
    
    <XmlIgnore()>  _
    <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
    Public pzIndexSpecified As Boolean
    
    ''' <summary>
    ''' The brackets escape the VB reserved word Type, so the property can be named type. The
    ''' element name itself comes from the ptype field's attribute.
    ''' </summary>
    <XmlIgnore()>  _
    Public Property [type]() As String
        Get
            Return Me.ptype
        End Get
        Set
            Me.ptype = Value
        End Set
    End Property
    
    <XmlIgnore()>  _
    Public Property mapWebOrLocal() As String
        Get
            Return Me.pmapWebOrLocal
        End Get
        Set
            Me.pmapWebOrLocal = Value
        End Set
    End Property
    
    <XmlIgnore()>  _
    Public Property opacity() As Decimal
        Get
            Return Me.popacity
        End Get
        Set
            ' Any decimal is accepted and marked present. The code does not clamp opacity to a
            ' range such as 0 to 1.
            Me.popacity = Value
            Me.popacitySpecified = true
        End Set
    End Property
    
    <XmlIgnore()>  _
    Public Property zIndex() As Integer
        Get
            Return Me.pzIndex
        End Get
        Set
            ' Stores the stacking value and raises pzIndexSpecified. Negative values and
            ' duplicates across layers are allowed.
            Me.pzIndex = Value
            Me.pzIndexSpecified = true
        End Set
    End Property
End Class

''' <summary>
''' Holds the spacing of a longitude/latitude grid as two optional integers. Each is written as an
''' element only when its flag is set.
''' </summary>
<System.SerializableAttribute(),  _
 XmlType(TypeName:="gridGeoType", [Namespace]:="http://www.belrifen.it/xsd/map/2/1"),  _
 System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
Public Class gridGeoType
    
    ''' <summary>
    ''' Written as xs:int. A fractional increment in the input fails to deserialize instead of being
    ''' rounded.
    ''' </summary>
    <XmlElement(ElementName:="lonIncrement", IsNullable:=false, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, DataType:="int", [Namespace]:="http://www.belrifen.it/xsd/map/2/1")>  _
    <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
    Public plonIncrement As Integer
    
    <XmlIgnore()>  _
    <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
    Public plonIncrementSpecified As Boolean
    
    <XmlElement(ElementName:="latIncrement", IsNullable:=false, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, DataType:="int", [Namespace]:="http://www.belrifen.it/xsd/map/2/1")>  _
    <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
    Public platIncrement As Integer
    
    <XmlIgnore()>  _
    <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
    Public platIncrementSpecified As Boolean
    
    <XmlIgnore()>  _
    Public Property lonIncrement() As Integer
        Get
            Return Me.plonIncrement
        End Get
        Set
            ' Raises the flag with the value. lonIncrement = 0 is therefore written as a 0
            ' element, and the code does not guard against a zero step.
            Me.plonIncrement = Value
            Me.plonIncrementSpecified = true
        End Set
    End Property
    
    <XmlIgnore()>  _
    Public Property latIncrement() As Integer
        Get
            Return Me.platIncrement
        End Get
        Set
            ' Stores the latitude spacing and marks it present, independently of lonIncrement.
            Me.platIncrement = Value
            Me.platIncrementSpecified = true
        End Set
    End Property
End Class


End Namespace
