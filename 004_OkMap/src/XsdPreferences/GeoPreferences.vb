' Maps a nested preferences fragment to XML for System.Xml.Serialization.XmlSerializer: a
' defProjType element holds a datum and a projectionPreset, and the preset in turn holds a
' projection with its numeric parameters. The serializer reads and writes only the public
' p-prefixed fields, each tied to a namespace-qualified element, while the same-named properties
' are excluded with XmlIgnore and serve as the code-facing API. Numeric fields are paired with a
' Boolean Specified field that decides whether the element is emitted, and the property setters
' raise that flag. Getters of the child-object properties create an empty child on first read, so
' callers can walk datum, projectionPreset and projection without null checks.
Imports System.Xml.Serialization

Namespace XsdPreferences
''' <summary>
''' Root of the object graph, owning the datum and the projection preset. Serializable also allows
''' runtime serialization, and EditorBrowsable Advanced hides these members from IntelliSense when
''' advanced members are filtered out.
''' </summary>
<System.SerializableAttribute(),  _
 System.Xml.Serialization.XmlTypeAttribute(TypeName:="defProjType", [Namespace]:="http://www.belrifen.it/xsd/preferences/1/1"),  _
 System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
Public Class defProjType
    
    ''' <summary>
    ''' Serialized as the datum element; with IsNullable false, a Nothing value writes no element at
    ''' all instead of an xsi:nil one, and a missing element on read leaves the field Nothing.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute("datum", GetType(datumType), [Namespace]:="http://www.belrifen.it/xsd/preferences/1/1", Form:=System.Xml.Schema.XmlSchemaForm.Qualified, IsNullable:=false),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
    Public pdatum As datumType
    
    ''' <summary>
    ''' Written only when non-Nothing, like pdatum. Code that has read the projectionPreset property
    ''' will already have filled this field with an empty object, which then serializes as an
    ''' element with no children.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute("projectionPreset", GetType(projectionPresetType), [Namespace]:="http://www.belrifen.it/xsd/preferences/1/1", Form:=System.Xml.Schema.XmlSchemaForm.Qualified, IsNullable:=false),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
    Public pprojectionPreset As projectionPresetType
    
    ''' <summary>
    ''' XmlIgnore keeps the serializer from mapping this property as well; without it the property
    ''' would also be serialized, under the same element name the field already uses.
    ''' </summary>
    <System.Xml.Serialization.XmlIgnoreAttribute()>  _
    Public Property datum() As datumType
        Get
            ' Lazy creation: the first read replaces Nothing with a fresh datumType and keeps it,
            ' so a read has a side effect on later output. For example, reading datum.name on a
            ' new defProjType makes serialization write an empty datum element.
            If (Me.pdatum Is Nothing) Then
                Me.pdatum = New datumType()
            End If
            Return Me.pdatum
        End Get
        Set
            ' Assigning Nothing suppresses the datum element on write, but the next get replaces
            ' it with an empty datumType again.
            Me.pdatum = value
        End Set
    End Property
    
    ''' <summary>
    ''' Ignored by the serializer for the same reason as datum; pprojectionPreset carries the data.
    ''' </summary>
    <System.Xml.Serialization.XmlIgnoreAttribute()>  _
    Public Property projectionPreset() As projectionPresetType
        Get
            ' Same lazy creation as datum: on a fresh instance this stores a new
            ' projectionPresetType whose own pprojection is still Nothing until its projection
            ' getter is read.
            If (Me.pprojectionPreset Is Nothing) Then
                Me.pprojectionPreset = New projectionPresetType()
            End If
            Return Me.pprojectionPreset
        End Get
        Set
            Me.pprojectionPreset = value
        End Set
    End Property
End Class

''' <summary>
''' Identifies a datum by number and name; both elements are optional in the XML.
''' </summary>
<System.SerializableAttribute(),  _
 System.Xml.Serialization.XmlTypeAttribute(TypeName:="datumType", [Namespace]:="http://www.belrifen.it/xsd/preferences/1/1"),  _
 System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
Public Class datumType
    
    ''' <summary>
    ''' Written only while pidDatumSpecified is True; the serializer pairs the two by this field's
    ''' name plus the Specified suffix. DataType int maps the value to xs:int.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute("idDatum", DataType:="int", [Namespace]:="http://www.belrifen.it/xsd/preferences/1/1", Form:=System.Xml.Schema.XmlSchemaForm.Qualified, IsNullable:=false),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
    Public pidDatum As Integer
    
    ''' <summary>
    ''' XmlIgnore keeps the flag itself out of the XML. On read the serializer sets it True when an
    ''' idDatum element is present, so a document without one leaves pidDatum at 0 and the flag
    ''' False, telling an absent id apart from a stored 0.
    ''' </summary>
    <System.Xml.Serialization.XmlIgnoreAttribute(),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
    Public pidDatumSpecified As Boolean
    
    ''' <summary>
    ''' A reference type needs no Specified flag: a Nothing name writes no name element.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute("name", DataType:="string", [Namespace]:="http://www.belrifen.it/xsd/preferences/1/1", Form:=System.Xml.Schema.XmlSchemaForm.Qualified, IsNullable:=false),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
    Public pname As String
    
    <System.Xml.Serialization.XmlIgnoreAttribute()>  _
    Public Property idDatum() As Integer
        Get
            ' Returns 0 when the element was absent; check pidDatumSpecified to tell that from a
            ' stored 0.
            Return Me.pidDatum
        End Get
        Set
            Me.pidDatum = value
            ' Setting through the property marks the value present, so even idDatum = 0 is written
            ' as an idDatum element; assigning pidDatum directly leaves the flag untouched and the
            ' value unwritten.
            Me.pidDatumSpecified = true
        End Set
    End Property
    
    <System.Xml.Serialization.XmlIgnoreAttribute()>  _
    Public Property name() As String
        Get
            Return Me.pname
        End Get
        Set
            Me.pname = value
        End Set
    End Property
End Class

''' <summary>
''' Named preset pairing an id and a name with one projection; reached from defProjType through
''' projectionPreset.
''' </summary>
<System.SerializableAttribute(),  _
 System.Xml.Serialization.XmlTypeAttribute(TypeName:="projectionPresetType", [Namespace]:="http://www.belrifen.it/xsd/preferences/1/1"),  _
 System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
Public Class projectionPresetType
    
    ''' <summary>
    ''' Optional like idDatum: emitted only when pidProjectionPresetSpecified is True.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute("idProjectionPreset", DataType:="int", [Namespace]:="http://www.belrifen.it/xsd/preferences/1/1", Form:=System.Xml.Schema.XmlSchemaForm.Qualified, IsNullable:=false),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
    Public pidProjectionPreset As Integer
    
    <System.Xml.Serialization.XmlIgnoreAttribute(),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
    Public pidProjectionPresetSpecified As Boolean
    
    <System.Xml.Serialization.XmlElementAttribute("name", DataType:="string", [Namespace]:="http://www.belrifen.it/xsd/preferences/1/1", Form:=System.Xml.Schema.XmlSchemaForm.Qualified, IsNullable:=false),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
    Public pname As String
    
    ''' <summary>
    ''' Holds the projection parameters; written only when non-Nothing, and filled with an empty
    ''' projectionType by the first read of the projection property.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute("projection", GetType(projectionType), [Namespace]:="http://www.belrifen.it/xsd/preferences/1/1", Form:=System.Xml.Schema.XmlSchemaForm.Qualified, IsNullable:=false),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
    Public pprojection As projectionType
    
    <System.Xml.Serialization.XmlIgnoreAttribute()>  _
    Public Property idProjectionPreset() As Integer
        Get
            Return Me.pidProjectionPreset
        End Get
        Set
            Me.pidProjectionPreset = value
            ' Raises the flag so the id is serialized even when it is 0.
            Me.pidProjectionPresetSpecified = true
        End Set
    End Property
    
    <System.Xml.Serialization.XmlIgnoreAttribute()>  _
    Public Property name() As String
        Get
            Return Me.pname
        End Get
        Set
            Me.pname = value
        End Set
    End Property
    
    <System.Xml.Serialization.XmlIgnoreAttribute()>  _
    Public Property projection() As projectionType
        Get
            ' Completes the lazy chain: on a fresh defProjType, reading
            ' projectionPreset.projection.scaleX creates both intermediate objects and returns 0,
            ' and both then appear as elements on write, the projection one empty.
            If (Me.pprojection Is Nothing) Then
                Me.pprojection = New projectionType()
            End If
            Return Me.pprojection
        End Get
        Set
            Me.pprojection = value
        End Set
    End Property
End Class

''' <summary>
''' Projection parameters, all optional: each Decimal and Integer field has its own Specified flag,
''' while name and unit rely on Nothing to stay out of the XML.
''' </summary>
<System.SerializableAttribute(),  _
 System.Xml.Serialization.XmlTypeAttribute(TypeName:="projectionType", [Namespace]:="http://www.belrifen.it/xsd/preferences/1/1"),  _
 System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
Public Class projectionType
    
    <System.Xml.Serialization.XmlElementAttribute("idProjection", DataType:="int", [Namespace]:="http://www.belrifen.it/xsd/preferences/1/1", Form:=System.Xml.Schema.XmlSchemaForm.Qualified, IsNullable:=false),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
    Public pidProjection As Integer
    
    <System.Xml.Serialization.XmlIgnoreAttribute(),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
    Public pidProjectionSpecified As Boolean
    
    <System.Xml.Serialization.XmlElementAttribute("name", DataType:="string", [Namespace]:="http://www.belrifen.it/xsd/preferences/1/1", Form:=System.Xml.Schema.XmlSchemaForm.Qualified, IsNullable:=false),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
    Public pname As String
    
    ''' <summary>
    ''' DataType decimal maps to xs:decimal; System.Decimal is a base-10 type, so a value such as
    ''' 0.1 read from the XML round-trips without binary rounding.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute("falseEasting", DataType:="decimal", [Namespace]:="http://www.belrifen.it/xsd/preferences/1/1", Form:=System.Xml.Schema.XmlSchemaForm.Qualified, IsNullable:=false),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
    Public pfalseEasting As Decimal
    
    ''' <summary>
    ''' Matched to pfalseEasting by name; if the two names drift apart the serializer no longer
    ''' recognises the flag and writes the element every time, 0 included.
    ''' </summary>
    <System.Xml.Serialization.XmlIgnoreAttribute(),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
    Public pfalseEastingSpecified As Boolean
    
    <System.Xml.Serialization.XmlElementAttribute("falseNorthing", DataType:="decimal", [Namespace]:="http://www.belrifen.it/xsd/preferences/1/1", Form:=System.Xml.Schema.XmlSchemaForm.Qualified, IsNullable:=false),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
    Public pfalseNorthing As Decimal
    
    <System.Xml.Serialization.XmlIgnoreAttribute(),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
    Public pfalseNorthingSpecified As Boolean
    
    ''' <summary>
    ''' idUnit and unit are separate elements with nothing linking them; setting one does not change
    ''' the other.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute("idUnit", DataType:="int", [Namespace]:="http://www.belrifen.it/xsd/preferences/1/1", Form:=System.Xml.Schema.XmlSchemaForm.Qualified, IsNullable:=false),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
    Public pidUnit As Integer
    
    <System.Xml.Serialization.XmlIgnoreAttribute(),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
    Public pidUnitSpecified As Boolean
    
    <System.Xml.Serialization.XmlElementAttribute("unit", DataType:="string", [Namespace]:="http://www.belrifen.it/xsd/preferences/1/1", Form:=System.Xml.Schema.XmlSchemaForm.Qualified, IsNullable:=false),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
    Public punit As String
    
    ''' <summary>
    ''' centerLon and centerLat carry separate flags, so either can be written without the other.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute("centerLon", DataType:="decimal", [Namespace]:="http://www.belrifen.it/xsd/preferences/1/1", Form:=System.Xml.Schema.XmlSchemaForm.Qualified, IsNullable:=false),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
    Public pcenterLon As Decimal
    
    <System.Xml.Serialization.XmlIgnoreAttribute(),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
    Public pcenterLonSpecified As Boolean
    
    <System.Xml.Serialization.XmlElementAttribute("centerLat", DataType:="decimal", [Namespace]:="http://www.belrifen.it/xsd/preferences/1/1", Form:=System.Xml.Schema.XmlSchemaForm.Qualified, IsNullable:=false),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
    Public pcenterLat As Decimal
    
    <System.Xml.Serialization.XmlIgnoreAttribute(),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
    Public pcenterLatSpecified As Boolean
    
    <System.Xml.Serialization.XmlElementAttribute("scaleX", DataType:="decimal", [Namespace]:="http://www.belrifen.it/xsd/preferences/1/1", Form:=System.Xml.Schema.XmlSchemaForm.Qualified, IsNullable:=false),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
    Public pscaleX As Decimal
    
    <System.Xml.Serialization.XmlIgnoreAttribute(),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
    Public pscaleXSpecified As Boolean
    
    <System.Xml.Serialization.XmlElementAttribute("scaleY", DataType:="decimal", [Namespace]:="http://www.belrifen.it/xsd/preferences/1/1", Form:=System.Xml.Schema.XmlSchemaForm.Qualified, IsNullable:=false),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
    Public pscaleY As Decimal
    
    <System.Xml.Serialization.XmlIgnoreAttribute(),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
    Public pscaleYSpecified As Boolean
    
    ''' <summary>
    ''' Stored independently of centerLineBearing; nothing here converts between the two or checks
    ''' that they agree.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute("centerLineAzimuth", DataType:="decimal", [Namespace]:="http://www.belrifen.it/xsd/preferences/1/1", Form:=System.Xml.Schema.XmlSchemaForm.Qualified, IsNullable:=false),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
    Public pcenterLineAzimuth As Decimal
    
    <System.Xml.Serialization.XmlIgnoreAttribute(),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
    Public pcenterLineAzimuthSpecified As Boolean
    
    <System.Xml.Serialization.XmlElementAttribute("centerLineBearing", DataType:="decimal", [Namespace]:="http://www.belrifen.it/xsd/preferences/1/1", Form:=System.Xml.Schema.XmlSchemaForm.Qualified, IsNullable:=false),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
    Public pcenterLineBearing As Decimal
    
    <System.Xml.Serialization.XmlIgnoreAttribute(),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
    Public pcenterLineBearingSpecified As Boolean
    
    ''' <summary>
    ''' No check relates firstStdLat to secondStdLat; both are stored exactly as given.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute("firstStdLat", DataType:="decimal", [Namespace]:="http://www.belrifen.it/xsd/preferences/1/1", Form:=System.Xml.Schema.XmlSchemaForm.Qualified, IsNullable:=false),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
    Public pfirstStdLat As Decimal
    
    <System.Xml.Serialization.XmlIgnoreAttribute(),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
    Public pfirstStdLatSpecified As Boolean
    
    <System.Xml.Serialization.XmlElementAttribute("secondStdLat", DataType:="decimal", [Namespace]:="http://www.belrifen.it/xsd/preferences/1/1", Form:=System.Xml.Schema.XmlSchemaForm.Qualified, IsNullable:=false),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
    Public psecondStdLat As Decimal
    
    <System.Xml.Serialization.XmlIgnoreAttribute(),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
    Public psecondStdLatSpecified As Boolean
    
    <System.Xml.Serialization.XmlIgnoreAttribute()>  _
    Public Property idProjection() As Integer
        Get
            Return Me.pidProjection
        End Get
        Set
            Me.pidProjection = value
            ' Flag set on every assignment, including 0, so idProjection = 0 still produces an
            ' idProjection element.
            Me.pidProjectionSpecified = true
        End Set
    End Property
    
    <System.Xml.Serialization.XmlIgnoreAttribute()>  _
    Public Property name() As String
        Get
            Return Me.pname
        End Get
        Set
            Me.pname = value
        End Set
    End Property
    
    <System.Xml.Serialization.XmlIgnoreAttribute()>  _
    Public Property falseEasting() As Decimal
        Get
            Return Me.pfalseEasting
        End Get
        Set
            Me.pfalseEasting = value
            ' None of the setters ever clear a flag, so once raised here it stays True; only
            ' assigning pfalseEastingSpecified = False directly removes the element from later
            ' output.
            Me.pfalseEastingSpecified = true
        End Set
    End Property
    
    <System.Xml.Serialization.XmlIgnoreAttribute()>  _
    Public Property falseNorthing() As Decimal
        Get
            Return Me.pfalseNorthing
        End Get
        Set
            Me.pfalseNorthing = value
            Me.pfalseNorthingSpecified = true
        End Set
    End Property
    
    <System.Xml.Serialization.XmlIgnoreAttribute()>  _
    Public Property idUnit() As Integer
        Get
            Return Me.pidUnit
        End Get
        Set
            Me.pidUnit = value
            ' Marks idUnit present; punit is untouched, so the unit string must be set on its own.
            Me.pidUnitSpecified = true
        End Set
    End Property
    
    <System.Xml.Serialization.XmlIgnoreAttribute()>  _
    Public Property unit() As String
        Get
            Return Me.punit
        End Get
        Set
            ' A Nothing unit writes no unit element; there is no flag to clear.
            Me.punit = value
        End Set
    End Property
    
    <System.Xml.Serialization.XmlIgnoreAttribute()>  _
    Public Property centerLon() As Decimal
        Get
            Return Me.pcenterLon
        End Get
        Set
            Me.pcenterLon = value
            Me.pcenterLonSpecified = true
        End Set
    End Property
    
    <System.Xml.Serialization.XmlIgnoreAttribute()>  _
    Public Property centerLat() As Decimal
        Get
            Return Me.pcenterLat
        End Get
        Set
            Me.pcenterLat = value
            Me.pcenterLatSpecified = true
        End Set
    End Property
    
    <System.Xml.Serialization.XmlIgnoreAttribute()>  _
    Public Property scaleX() As Decimal
        Get
            Return Me.pscaleX
        End Get
        Set
            Me.pscaleX = value
            ' Setting only scaleX writes scaleX alone, since scaleY keeps its own flag False until
            ' its setter runs.
            Me.pscaleXSpecified = true
        End Set
    End Property
    
    <System.Xml.Serialization.XmlIgnoreAttribute()>  _
    Public Property scaleY() As Decimal
        Get
            Return Me.pscaleY
        End Get
        Set
            Me.pscaleY = value
            Me.pscaleYSpecified = true
        End Set
    End Property
    
    <System.Xml.Serialization.XmlIgnoreAttribute()>  _
    Public Property centerLineAzimuth() As Decimal
        Get
            Return Me.pcenterLineAzimuth
        End Get
        Set
            Me.pcenterLineAzimuth = value
            ' Marks centerLineAzimuth present without touching pcenterLineBearingSpecified, so
            ' both elements can be written together.
            Me.pcenterLineAzimuthSpecified = true
        End Set
    End Property
    
    <System.Xml.Serialization.XmlIgnoreAttribute()>  _
    Public Property centerLineBearing() As Decimal
        Get
            Return Me.pcenterLineBearing
        End Get
        Set
            Me.pcenterLineBearing = value
            Me.pcenterLineBearingSpecified = true
        End Set
    End Property
    
    <System.Xml.Serialization.XmlIgnoreAttribute()>  _
    Public Property firstStdLat() As Decimal
        Get
            Return Me.pfirstStdLat
        End Get
        Set
            Me.pfirstStdLat = value
            Me.pfirstStdLatSpecified = true
        End Set
    End Property
    
    <System.Xml.Serialization.XmlIgnoreAttribute()>  _
    Public Property secondStdLat() As Decimal
        Get
            Return Me.psecondStdLat
        End Get
        Set
            Me.psecondStdLat = value
            ' As with every flag here, clearing psecondStdLatSpecified directly is the only way to
            ' drop secondStdLat from output once this setter has run.
            Me.psecondStdLatSpecified = true
        End Set
    End Property
End Class
End Namespace
