' Maps the navigation, compass and satellite sections of a preferences XML document onto classes
' that XmlSerializer reads and writes. Each class keeps its data in public p-prefixed fields that
' carry the XML element attributes. The same-named public properties are marked XmlIgnore, so the
' serializer works through the fields only and the properties serve calling code. Each numeric or
' decimal field is paired with an XmlIgnore Boolean named after it plus Specified; XmlSerializer
' checks that flag to decide whether to write the element and sets it when it reads one, and the
' property setters raise it. Nested section objects are created on first read through their
' property getters, so callers can chain into them without null checks.
Imports System.Xml.Serialization
Imports System.Xml.Schema
Imports System.ComponentModel

Namespace XsdPreferences
    
    ''' <summary>
    ''' Holds navigation settings as one string and ten numeric values. Each numeric value reaches
    ''' the XML only while its Specified flag is True, whereas posBitmap is written whenever it is
    ''' not Nothing.
    ''' </summary>
    <System.SerializableAttribute(),  _
     System.Xml.Serialization.XmlTypeAttribute(TypeName:="navigationType", [Namespace]:="http://www.okmap.it/xsd/preferences/1/1"),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
    Public Class navigationType
        
        ''' <summary>
        ''' Written as a qualified posBitmap element. With IsNullable false, a Nothing value
        ''' produces no element at all rather than a nil-marked one, and a document without the
        ''' element leaves the field Nothing after reading.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(ElementName:="posBitmap", IsNullable:=false, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, DataType:="string", [Namespace]:="http://www.okmap.it/xsd/preferences/1/1"),  _
         System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Public pposBitmap As String
        
        ''' <summary>
        ''' Integer serialized with the xsd int type. The stored value alone does not decide output;
        ''' its companion flag below does.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(ElementName:="tracklogMode", IsNullable:=false, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, DataType:="int", [Namespace]:="http://www.okmap.it/xsd/preferences/1/1"),  _
         System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Public ptracklogMode As Integer
        
        ''' <summary>
        ''' XmlSerializer pairs this flag with ptracklogMode by the member name plus Specified. When
        ''' it is False on write, the element is omitted even if the field holds a value; on read it
        ''' becomes True only if tracklogMode was in the document. Example: a new instance writes no
        ''' tracklogMode, but after tracklogMode = 0 through the property the element appears with
        ''' text 0.
        ''' </summary>
        <System.Xml.Serialization.XmlIgnoreAttribute(),  _
         System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Public ptracklogModeSpecified As Boolean
        
        ''' <summary>
        ''' Same optional int pattern as ptracklogMode. Its value means something to readers only
        ''' once ptracklogFreqSpecified is True, because an absent element leaves it at 0.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(ElementName:="tracklogFreq", IsNullable:=false, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, DataType:="int", [Namespace]:="http://www.okmap.it/xsd/preferences/1/1"),  _
         System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Public ptracklogFreq As Integer
        
        ''' <summary>
        ''' Setting ptracklogFreq directly leaves this flag False, so the value is dropped on the
        ''' next write. Go through the tracklogFreq property, or set the flag as well.
        ''' </summary>
        <System.Xml.Serialization.XmlIgnoreAttribute(),  _
         System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Public ptracklogFreqSpecified As Boolean
        
        ''' <summary>
        ''' Decimal written with the xsd decimal type in culture-independent form, so 2.5D becomes
        ''' 2.5 whatever the machine's decimal separator is.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(ElementName:="deltaAltitude", IsNullable:=false, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, DataType:="decimal", [Namespace]:="http://www.okmap.it/xsd/preferences/1/1"),  _
         System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Public pdeltaAltitude As Decimal
        
        ''' <summary>
        ''' Companion flag for pdeltaAltitude; a stored 0 and an unset value differ only here.
        ''' </summary>
        <System.Xml.Serialization.XmlIgnoreAttribute(),  _
         System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Public pdeltaAltitudeSpecified As Boolean
        
        ''' <summary>
        ''' Optional int like the other tracklog settings. On read, element text that is not a valid
        ''' int makes the whole deserialization fail rather than leaving this field at 0.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(ElementName:="tracklogTime", IsNullable:=false, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, DataType:="int", [Namespace]:="http://www.okmap.it/xsd/preferences/1/1"),  _
         System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Public ptracklogTime As Integer
        
        ''' <summary>
        ''' Flag for ptracklogTime, raised by the tracklogTime setter and by the serializer when the
        ''' element is read.
        ''' </summary>
        <System.Xml.Serialization.XmlIgnoreAttribute(),  _
         System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Public ptracklogTimeSpecified As Boolean
        
        ''' <summary>
        ''' Optional decimal with the same shape and flag rule as pdeltaAltitude.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(ElementName:="tracklogDistance", IsNullable:=false, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, DataType:="decimal", [Namespace]:="http://www.okmap.it/xsd/preferences/1/1"),  _
         System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Public ptracklogDistance As Decimal
        
        ''' <summary>
        ''' Governs whether ptracklogDistance is written; False for a freshly constructed instance.
        ''' </summary>
        <System.Xml.Serialization.XmlIgnoreAttribute(),  _
         System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Public ptracklogDistanceSpecified As Boolean
        
        ''' <summary>
        ''' No range is enforced here: the property setter accepts any Integer, negative values
        ''' included, and the serializer writes whatever is stored.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(ElementName:="timeSimNmea", IsNullable:=false, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, DataType:="int", [Namespace]:="http://www.okmap.it/xsd/preferences/1/1"),  _
         System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Public ptimeSimNmea As Integer
        
        ''' <summary>
        ''' Flag for ptimeSimNmea; it starts False, so the element is absent until a value is
        ''' assigned through the property.
        ''' </summary>
        <System.Xml.Serialization.XmlIgnoreAttribute(),  _
         System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Public ptimeSimNmeaSpecified As Boolean
        
        ''' <summary>
        ''' Independent of ptimeSimNmea: each has its own flag, so one can be written while the
        ''' other is omitted.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(ElementName:="timeSimFileNmea", IsNullable:=false, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, DataType:="int", [Namespace]:="http://www.okmap.it/xsd/preferences/1/1"),  _
         System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Public ptimeSimFileNmea As Integer
        
        ''' <summary>
        ''' Must be True for ptimeSimFileNmea to appear in the output; reading a document that
        ''' contains timeSimFileNmea sets it.
        ''' </summary>
        <System.Xml.Serialization.XmlIgnoreAttribute(),  _
         System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Public ptimeSimFileNmeaSpecified As Boolean
        
        ''' <summary>
        ''' Optional int written as the timeRefreshForm element.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(ElementName:="timeRefreshForm", IsNullable:=false, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, DataType:="int", [Namespace]:="http://www.okmap.it/xsd/preferences/1/1"),  _
         System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Public ptimeRefreshForm As Integer
        
        ''' <summary>
        ''' Presence flag for ptimeRefreshForm, following the same Specified pairing as the others.
        ''' </summary>
        <System.Xml.Serialization.XmlIgnoreAttribute(),  _
         System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Public ptimeRefreshFormSpecified As Boolean
        
        ''' <summary>
        ''' Same XML shape as the other decimal settings. EditorBrowsable here is the same attribute
        ''' class as EditorBrowsableAttribute, since the Attribute suffix may be left off, so the
        ''' hiding behaviour is identical.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(ElementName:="anchorDistance", IsNullable:=false, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, DataType:="decimal", [Namespace]:="http://www.okmap.it/xsd/preferences/1/1"),  _
         System.ComponentModel.EditorBrowsable(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Public panchorDistance As Decimal
        
        ''' <summary>
        ''' Presence flag for panchorDistance.
        ''' </summary>
        <System.Xml.Serialization.XmlIgnoreAttribute(),  _
         System.ComponentModel.EditorBrowsable(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Public panchorDistanceSpecified As Boolean
        
        ''' <summary>
        ''' Last of the optional decimals, written as proximityWptDistance.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(ElementName:="proximityWptDistance", IsNullable:=false, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, DataType:="decimal", [Namespace]:="http://www.okmap.it/xsd/preferences/1/1"),  _
         System.ComponentModel.EditorBrowsable(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Public pproximityWptDistance As Decimal
        
        ''' <summary>
        ''' Presence flag for pproximityWptDistance; while it is False the element is left out even
        ''' if the decimal is non-zero.
        ''' </summary>
        <System.Xml.Serialization.XmlIgnoreAttribute(),  _
         System.ComponentModel.EditorBrowsable(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Public pproximityWptDistanceSpecified As Boolean
        
        ''' <summary>
        ''' Plain pass-through with no Specified flag, because a String field's presence in the XML
        ''' is decided by whether it is Nothing.
        ''' </summary>
        <Global.System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property posBitmap() As String
            Get
                Return Me.pposBitmap
            End Get
            Set
                Me.pposBitmap = Value
            End Set
        End Property
        
        ''' <summary>
        ''' XmlIgnore keeps this property out of the XML so that only the field's element is used;
        ''' the property's name would otherwise collide with that element.
        ''' </summary>
        <Global.System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property tracklogMode() As Integer
            Get
                ' The getter ignores the flag, so it returns 0 both for an unset value and for an
                ' explicit 0; check ptracklogModeSpecified to tell them apart.
                Return Me.ptracklogMode
            End Get
            Set
                ' Storing the value and raising the flag together is what makes a property write
                ' reach the XML; assigning even the default 0 marks the value as present.
                Me.ptracklogMode = Value
                Me.ptracklogModeSpecified = true
            End Set
        End Property
        
        <Global.System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property tracklogFreq() As Integer
            Get
                ' Returns 0 if tracklogFreq was never set or read.
                Return Me.ptracklogFreq
            End Get
            Set
                ' Example: tracklogFreq = 5 stores 5 and sets ptracklogFreqSpecified, so the next
                ' write emits tracklogFreq with text 5.
                Me.ptracklogFreq = Value
                Me.ptracklogFreqSpecified = true
            End Set
        End Property
        
        <Global.System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property deltaAltitude() As Decimal
            Get
                ' Reads the field directly, so a value deserialized from XML is visible here
                ' without any conversion step.
                Return Me.pdeltaAltitude
            End Get
            Set
                ' Example: deltaAltitude = -3.5D stores -3.5 and raises the flag, so the output
                ' contains deltaAltitude with text -3.5.
                Me.pdeltaAltitude = Value
                Me.pdeltaAltitudeSpecified = true
            End Set
        End Property
        
        <Global.System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property tracklogTime() As Integer
            Get
                Return Me.ptracklogTime
            End Get
            Set
                ' There is no way to clear the flag through the property; returning to unset
                ' requires writing ptracklogTimeSpecified = False directly.
                Me.ptracklogTime = Value
                Me.ptracklogTimeSpecified = true
            End Set
        End Property
        
        <Global.System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property tracklogDistance() As Decimal
            Get
                Return Me.ptracklogDistance
            End Get
            Set
                ' Any Decimal is accepted, including zero and negatives; the flag is raised
                ' regardless.
                Me.ptracklogDistance = Value
                Me.ptracklogDistanceSpecified = true
            End Set
        End Property
        
        <Global.System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property timeSimNmea() As Integer
            Get
                Return Me.ptimeSimNmea
            End Get
            Set
                ' The flag goes up even if Value equals the current field, so a no-op assignment
                ' still turns an omitted element into a written one.
                Me.ptimeSimNmea = Value
                Me.ptimeSimNmeaSpecified = true
            End Set
        End Property
        
        <Global.System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property timeSimFileNmea() As Integer
            Get
                Return Me.ptimeSimFileNmea
            End Get
            Set
                ' Same store-and-flag step as timeSimNmea, touching only this pair of fields.
                Me.ptimeSimFileNmea = Value
                Me.ptimeSimFileNmeaSpecified = true
            End Set
        End Property
        
        <Global.System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property timeRefreshForm() As Integer
            Get
                Return Me.ptimeRefreshForm
            End Get
            Set
                ' After this runs, timeRefreshForm is written on the next serialization until the
                ' flag is cleared by hand.
                Me.ptimeRefreshForm = Value
                Me.ptimeRefreshFormSpecified = true
            End Set
        End Property
        
        <Global.System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property anchorDistance() As Decimal
            Get
                Return Me.panchorDistance
            End Get
            Set
                ' Raising panchorDistanceSpecified here is what lets anchorDistance survive a save
                ' and reload.
                Me.panchorDistance = Value
                Me.panchorDistanceSpecified = true
            End Set
        End Property
        
        <Global.System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property proximityWptDistance() As Decimal
            Get
                Return Me.pproximityWptDistance
            End Get
            Set
                ' Stores the distance and marks it present, matching every other numeric setter in
                ' this file.
                Me.pproximityWptDistance = Value
                Me.pproximityWptDistanceSpecified = true
            End Set
        End Property
    End Class
    
    ''' <summary>
    ''' Compass display settings: thirteen byte arrays written as hexBinary, two optional integer
    ''' widths and one nested cardinalPoints section.
    ''' </summary>
    <System.SerializableAttribute(),  _
     System.Xml.Serialization.XmlTypeAttribute(TypeName:="compassType", [Namespace]:="http://www.okmap.it/xsd/preferences/1/1"),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
    Public Class compassType
        
        ''' <summary>
        ''' Byte array written as hexBinary text, two hex digits per byte, so bytes 255, 0, 128
        ''' become FF0080. A Nothing array omits the element.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(ElementName:="backgroundColor1Failed", IsNullable:=false, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, DataType:="hexBinary", [Namespace]:="http://www.okmap.it/xsd/preferences/1/1"),  _
         System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Public pbackgroundColor1Failed As Byte()
        
        ''' <summary>
        ''' The Failed, NoFix and Fix groups each hold a pair of arrays, 1 and 2, with nothing in
        ''' this code linking them; any one may be Nothing independently of the others.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(ElementName:="backgroundColor2Failed", IsNullable:=false, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, DataType:="hexBinary", [Namespace]:="http://www.okmap.it/xsd/preferences/1/1"),  _
         System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Public pbackgroundColor2Failed As Byte()
        
        ''' <summary>
        ''' Another hexBinary element; its length is not checked, so whatever number of bytes the
        ''' document holds is stored.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(ElementName:="backgroundColor1NoFix", IsNullable:=false, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, DataType:="hexBinary", [Namespace]:="http://www.okmap.it/xsd/preferences/1/1"),  _
         System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Public pbackgroundColor1NoFix As Byte()
        
        <System.Xml.Serialization.XmlElementAttribute(ElementName:="backgroundColor2NoFix", IsNullable:=false, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, DataType:="hexBinary", [Namespace]:="http://www.okmap.it/xsd/preferences/1/1"),  _
         System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Public pbackgroundColor2NoFix As Byte()
        
        <System.Xml.Serialization.XmlElementAttribute(ElementName:="backgroundColor1Fix", IsNullable:=false, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, DataType:="hexBinary", [Namespace]:="http://www.okmap.it/xsd/preferences/1/1"),  _
         System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Public pbackgroundColor1Fix As Byte()
        
        <System.Xml.Serialization.XmlElementAttribute(ElementName:="backgroundColor2Fix", IsNullable:=false, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, DataType:="hexBinary", [Namespace]:="http://www.okmap.it/xsd/preferences/1/1"),  _
         System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Public pbackgroundColor2Fix As Byte()
        
        ''' <summary>
        ''' One of only two compassType members with a Specified flag; the arrays need none because
        ''' Nothing already means absent.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(ElementName:="borderWidth", IsNullable:=false, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, DataType:="int", [Namespace]:="http://www.okmap.it/xsd/preferences/1/1"),  _
         System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Public pborderWidth As Integer
        
        ''' <summary>
        ''' Presence flag for pborderWidth.
        ''' </summary>
        <System.Xml.Serialization.XmlIgnoreAttribute(),  _
         System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Public pborderWidthSpecified As Boolean
        
        ''' <summary>
        ''' hexBinary element written only when the array is not Nothing.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(ElementName:="borderColor", IsNullable:=false, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, DataType:="hexBinary", [Namespace]:="http://www.okmap.it/xsd/preferences/1/1"),  _
         System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Public pborderColor As Byte()
        
        <System.Xml.Serialization.XmlElementAttribute(ElementName:="marksColor", IsNullable:=false, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, DataType:="hexBinary", [Namespace]:="http://www.okmap.it/xsd/preferences/1/1"),  _
         System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Public pmarksColor As Byte()
        
        <System.Xml.Serialization.XmlElementAttribute(ElementName:="centerColor", IsNullable:=false, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, DataType:="hexBinary", [Namespace]:="http://www.okmap.it/xsd/preferences/1/1"),  _
         System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Public pcenterColor As Byte()
        
        ''' <summary>
        ''' The GetType argument maps this element exactly to compassCardinalPointsType. When the
        ''' element is missing from a document the field stays Nothing, and the property getter
        ''' later replaces it.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(GetType(compassCardinalPointsType), ElementName:="cardinalPoints", IsNullable:=false, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, [Namespace]:="http://www.okmap.it/xsd/preferences/1/1"),  _
         System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Public pcardinalPoints As compassCardinalPointsType
        
        ''' <summary>
        ''' Optional integer with its own Specified flag, like pborderWidth.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(ElementName:="needlesWidth", IsNullable:=false, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, DataType:="int", [Namespace]:="http://www.okmap.it/xsd/preferences/1/1"),  _
         System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Public pneedlesWidth As Integer
        
        ''' <summary>
        ''' Presence flag for pneedlesWidth.
        ''' </summary>
        <System.Xml.Serialization.XmlIgnoreAttribute(),  _
         System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Public pneedlesWidthSpecified As Boolean
        
        ''' <summary>
        ''' The four needle arrays follow the same hexBinary and Nothing-means-absent rule as the
        ''' background arrays.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(ElementName:="needle1AColor", IsNullable:=false, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, DataType:="hexBinary", [Namespace]:="http://www.okmap.it/xsd/preferences/1/1"),  _
         System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Public pneedle1AColor As Byte()
        
        <System.Xml.Serialization.XmlElementAttribute(ElementName:="needle1BColor", IsNullable:=false, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, DataType:="hexBinary", [Namespace]:="http://www.okmap.it/xsd/preferences/1/1"),  _
         System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Public pneedle1BColor As Byte()
        
        <System.Xml.Serialization.XmlElementAttribute(ElementName:="needle2AColor", IsNullable:=false, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, DataType:="hexBinary", [Namespace]:="http://www.okmap.it/xsd/preferences/1/1"),  _
         System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Public pneedle2AColor As Byte()
        
        <System.Xml.Serialization.XmlElementAttribute(ElementName:="needle2BColor", IsNullable:=false, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, DataType:="hexBinary", [Namespace]:="http://www.okmap.it/xsd/preferences/1/1"),  _
         System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Public pneedle2BColor As Byte()
        
        ''' <summary>
        ''' Returns the stored array itself rather than a copy, so changing its bytes alters this
        ''' object's value without going through the setter.
        ''' </summary>
        <Global.System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property backgroundColor1Failed() As Byte()
            Get
                Return Me.pbackgroundColor1Failed
            End Get
            Set
                ' Stores the caller's array reference, so later changes the caller makes to that
                ' array show up here too.
                Me.pbackgroundColor1Failed = Value
            End Set
        End Property
        
        <Global.System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property backgroundColor2Failed() As Byte()
            Get
                Return Me.pbackgroundColor2Failed
            End Get
            Set
                Me.pbackgroundColor2Failed = Value
            End Set
        End Property
        
        <Global.System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property backgroundColor1NoFix() As Byte()
            Get
                Return Me.pbackgroundColor1NoFix
            End Get
            Set
                Me.pbackgroundColor1NoFix = Value
            End Set
        End Property
        
        <Global.System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property backgroundColor2NoFix() As Byte()
            Get
                Return Me.pbackgroundColor2NoFix
            End Get
            Set
                Me.pbackgroundColor2NoFix = Value
            End Set
        End Property
        
        <Global.System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property backgroundColor1Fix() As Byte()
            Get
                Return Me.pbackgroundColor1Fix
            End Get
            Set
                Me.pbackgroundColor1Fix = Value
            End Set
        End Property
        
        <Global.System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property backgroundColor2Fix() As Byte()
            Get
                Return Me.pbackgroundColor2Fix
            End Get
            Set
                Me.pbackgroundColor2Fix = Value
            End Set
        End Property
        
        <Global.System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property borderWidth() As Integer
            Get
                ' Returns 0 when no width was set or read; pborderWidthSpecified shows which case
                ' applies.
                Return Me.pborderWidth
            End Get
            Set
                ' Example: borderWidth = 2 stores 2 and raises pborderWidthSpecified, so
                ' borderWidth is written with text 2.
                Me.pborderWidth = Value
                Me.pborderWidthSpecified = true
            End Set
        End Property
        
        <Global.System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property borderColor() As Byte()
            Get
                Return Me.pborderColor
            End Get
            Set
                Me.pborderColor = Value
            End Set
        End Property
        
        <Global.System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property marksColor() As Byte()
            Get
                Return Me.pmarksColor
            End Get
            Set
                Me.pmarksColor = Value
            End Set
        End Property
        
        <Global.System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property centerColor() As Byte()
            Get
                Return Me.pcenterColor
            End Get
            Set
                Me.pcenterColor = Value
            End Set
        End Property
        
        <Global.System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property cardinalPoints() As compassCardinalPointsType
            Get
                ' On first read this creates and stores an empty compassCardinalPointsType, so
                ' even a read-only access changes the output: the cardinalPoints element, absent
                ' before, is written afterwards as an empty element.
                If (Me.pcardinalPoints Is Nothing) Then
                    Me.pcardinalPoints = New compassCardinalPointsType()
                End If
                Return Me.pcardinalPoints
            End Get
            Set
                ' Assigning Nothing is allowed; the next get then creates a fresh empty instance
                ' instead of returning Nothing.
                Me.pcardinalPoints = Value
            End Set
        End Property
        
        <Global.System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property needlesWidth() As Integer
            Get
                Return Me.pneedlesWidth
            End Get
            Set
                ' Width and flag are set together, just as in borderWidth.
                Me.pneedlesWidth = Value
                Me.pneedlesWidthSpecified = true
            End Set
        End Property
        
        <Global.System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property needle1AColor() As Byte()
            Get
                ' Like the other array getters, this returns the live reference held in
                ' pneedle1AColor.
                Return Me.pneedle1AColor
            End Get
            Set
                Me.pneedle1AColor = Value
            End Set
        End Property
        
        <Global.System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property needle1BColor() As Byte()
            Get
                Return Me.pneedle1BColor
            End Get
            Set
                Me.pneedle1BColor = Value
            End Set
        End Property
        
        <Global.System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property needle2AColor() As Byte()
            Get
                Return Me.pneedle2AColor
            End Get
            Set
                Me.pneedle2AColor = Value
            End Set
        End Property
        
        <Global.System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property needle2BColor() As Byte()
            Get
                Return Me.pneedle2BColor
            End Get
            Set
                Me.pneedle2BColor = Value
            End Set
        End Property
    End Class
    
    ''' <summary>
    ''' Wraps a single text element that belongs to the GPX style namespace rather than the
    ''' preferences namespace, so its child is qualified differently from its parent.
    ''' </summary>
    <System.SerializableAttribute(),  _
     System.Xml.Serialization.XmlTypeAttribute(TypeName:="compassCardinalPointsType", [Namespace]:="http://www.okmap.it/xsd/preferences/1/1"),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
    Public Class compassCardinalPointsType
        
        ''' <summary>
        ''' As in the satellite wrappers below, this namespace differs from the preferences one, so
        ''' a text child written in the preferences namespace will not fill this field on read.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(GetType(Global.Cartography.XsdGpxStyle.text), ElementName:="text", IsNullable:=false, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, [Namespace]:="http://www.topografix.com/GPX/gpx_style/0/2"),  _
         System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Public ptext As Global.Cartography.XsdGpxStyle.text
        
        <Global.System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property text() As Global.Cartography.XsdGpxStyle.text
            Get
                ' Lazily creates an empty text object so callers can set its members directly;
                ' after that, the text element is always written.
                If (Me.ptext Is Nothing) Then
                    Me.ptext = New Global.Cartography.XsdGpxStyle.text()
                End If
                Return Me.ptext
            End Get
            Set
                ' Replaces the whole text object; assigning Nothing brings back the lazy creation
                ' on the next get.
                Me.ptext = Value
            End Set
        End Property
    End Class
    
    ''' <summary>
    ''' Satellite view settings: two hexBinary byte arrays and two nested sections, cardinalPoints
    ''' and satellitesNum, each wrapping a text element.
    ''' </summary>
    <System.SerializableAttribute(),  _
     System.Xml.Serialization.XmlTypeAttribute(TypeName:="satellitesType", [Namespace]:="http://www.okmap.it/xsd/preferences/1/1"),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
    Public Class satellitesType
        
        ''' <summary>
        ''' Same hexBinary rule as the compass arrays: Nothing means no element.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(ElementName:="backgroundColor1", IsNullable:=false, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, DataType:="hexBinary", [Namespace]:="http://www.okmap.it/xsd/preferences/1/1"),  _
         System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Public pbackgroundColor1 As Byte()
        
        <System.Xml.Serialization.XmlElementAttribute(ElementName:="backgroundColor2", IsNullable:=false, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, DataType:="hexBinary", [Namespace]:="http://www.okmap.it/xsd/preferences/1/1"),  _
         System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Public pbackgroundColor2 As Byte()
        
        ''' <summary>
        ''' Reuses the element name cardinalPoints but maps it to satellitesCardinalPointsType,
        ''' which is separate from the compass one even though both wrap the same text type.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(GetType(satellitesCardinalPointsType), ElementName:="cardinalPoints", IsNullable:=false, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, [Namespace]:="http://www.okmap.it/xsd/preferences/1/1"),  _
         System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Public pcardinalPoints As satellitesCardinalPointsType
        
        ''' <summary>
        ''' Nested satellitesNum section; stays Nothing after reading a document that lacks it.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(GetType(satellitesSatellitesNumType), ElementName:="satellitesNum", IsNullable:=false, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, [Namespace]:="http://www.okmap.it/xsd/preferences/1/1"),  _
         System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Public psatellitesNum As satellitesSatellitesNumType
        
        <Global.System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property backgroundColor1() As Byte()
            Get
                ' Returns the stored reference, so Nothing comes back when no value was set or
                ' read.
                Return Me.pbackgroundColor1
            End Get
            Set
                Me.pbackgroundColor1 = Value
            End Set
        End Property
        
        <Global.System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property backgroundColor2() As Byte()
            Get
                Return Me.pbackgroundColor2
            End Get
            Set
                Me.pbackgroundColor2 = Value
            End Set
        End Property
        
        <Global.System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property cardinalPoints() As satellitesCardinalPointsType
            Get
                ' Creating the section here means any read of cardinalPoints makes it appear in
                ' the next write, as an empty element if nothing inside it is set.
                If (Me.pcardinalPoints Is Nothing) Then
                    Me.pcardinalPoints = New satellitesCardinalPointsType()
                End If
                Return Me.pcardinalPoints
            End Get
            Set
                Me.pcardinalPoints = Value
            End Set
        End Property
        
        <Global.System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property satellitesNum() As satellitesSatellitesNumType
            Get
                ' Same lazy creation for satellitesNum; the two sections are created
                ' independently, so reading one does not create the other.
                If (Me.psatellitesNum Is Nothing) Then
                    Me.psatellitesNum = New satellitesSatellitesNumType()
                End If
                Return Me.psatellitesNum
            End Get
            Set
                ' Accepts any instance, or Nothing, without validation.
                Me.psatellitesNum = Value
            End Set
        End Property
    End Class
    
    ''' <summary>
    ''' Separate class with the same shape as compassCardinalPointsType, registered under its own
    ''' XML type name so the two can diverge.
    ''' </summary>
    <System.SerializableAttribute(),  _
     System.Xml.Serialization.XmlTypeAttribute(TypeName:="satellitesCardinalPointsType", [Namespace]:="http://www.okmap.it/xsd/preferences/1/1"),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
    Public Class satellitesCardinalPointsType
        
        ''' <summary>
        ''' The text child is qualified with the GPX style namespace, not the preferences one.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(GetType(Global.Cartography.XsdGpxStyle.text), ElementName:="text", IsNullable:=false, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, [Namespace]:="http://www.topografix.com/GPX/gpx_style/0/2"),  _
         System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Public ptext As Global.Cartography.XsdGpxStyle.text
        
        <Global.System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property text() As Global.Cartography.XsdGpxStyle.text
            Get
                ' Creates the text object on first access so callers never receive Nothing from
                ' this getter.
                If (Me.ptext Is Nothing) Then
                    Me.ptext = New Global.Cartography.XsdGpxStyle.text()
                End If
                Return Me.ptext
            End Get
            Set
                Me.ptext = Value
            End Set
        End Property
    End Class
    
    ''' <summary>
    ''' Single-child wrapper holding the text settings for the satellitesNum section.
    ''' </summary>
    <System.SerializableAttribute(),  _
     System.Xml.Serialization.XmlTypeAttribute(TypeName:="satellitesSatellitesNumType", [Namespace]:="http://www.okmap.it/xsd/preferences/1/1"),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
    Public Class satellitesSatellitesNumType
        
        ''' <summary>
        ''' Same cross-namespace text element as the two cardinal-point wrappers.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(GetType(Global.Cartography.XsdGpxStyle.text), ElementName:="text", IsNullable:=false, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, [Namespace]:="http://www.topografix.com/GPX/gpx_style/0/2"),  _
         System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Public ptext As Global.Cartography.XsdGpxStyle.text
        
        <Global.System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property text() As Global.Cartography.XsdGpxStyle.text
            Get
                ' Lazy creation as in the other text getters; once it has run, the text element is
                ' always written for this section.
                If (Me.ptext Is Nothing) Then
                    Me.ptext = New Global.Cartography.XsdGpxStyle.text()
                End If
                Return Me.ptext
            End Get
            Set
                Me.ptext = Value
            End Set
        End Property
    End Class


End Namespace
