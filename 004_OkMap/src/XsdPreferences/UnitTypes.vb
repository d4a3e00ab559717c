' Defines XML-serializable preference records: unit settings for distance, elevation, rate, area,
' speed, course, weight and temperature, line and text styles for distances and areas, and routing
' settings, each mapped to an element type in the preferences schema namespace. Every class pairs
' a public backing field with an XmlIgnore property. The field carries the XmlElement mapping, so
' it is what XmlSerializer reads and writes; code uses the property. Each Integer field and the
' routing mode have a companion Boolean flag named after the field plus Specified. XmlSerializer
' writes the element only when that flag is True and sets the flag when it reads the element, and
' only the property setters raise it. Getters for style references create an empty object on first
' read instead of returning Nothing.
Imports System.ComponentModel
Namespace XsdPreferences
'''<summary>
'''A type containing the vis. of distance 
'''</summary>
<Serializable(), _
 System.Xml.Serialization.XmlType(TypeName:="distanceVisType", [Namespace]:="http://www.okmap.it/xsd/preferences/1/1"), _
 EditorBrowsableAttribute(EditorBrowsableState.Advanced)> _
Public Class distanceVisType

    '''<summary>
    '''Gets or sets the Line
    '''</summary>
    <System.Xml.Serialization.XmlElement([Type]:=GetType(Cartography.XsdGpxStyle.line), elementName:="line", IsNullable:=False, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, Namespace:="http://www.topografix.com/GPX/gpx_style/0/2"), _
     EditorBrowsableAttribute(EditorBrowsableState.Advanced)> _
    Public pline As Cartography.XsdGpxStyle.line
    ''' <summary>
    ''' XmlIgnore stops the serializer from treating this public property as a second member. The
    ''' pline field above already maps the line element, so without the attribute the same value
    ''' would be mapped twice under one element name.
    ''' </summary>
    <System.Xml.Serialization.XmlIgnoreAttribute()> _
     Public Property line() As Cartography.XsdGpxStyle.line
        Get
            ' A fresh instance, or one loaded from XML with no line element, holds Nothing in
            ' pline. The first read fills it with a new empty style, so pline is no longer Nothing
            ' afterwards and the next save writes a line element even if the loaded file had none.
            If (Me.pline Is Nothing) Then
                Me.pline = New Cartography.XsdGpxStyle.line()
            End If
            Return Me.pline
        End Get
        Set(ByVal Value As Cartography.XsdGpxStyle.line)
            ' Assigning Nothing is accepted and drops the line element from the next save, but the
            ' next read through the getter creates an empty one again.
            Me.pline = Value
        End Set
    End Property


End Class

'''<summary>
'''A type containing the not. vis. of distance 
'''</summary>
<Serializable(), _
 System.Xml.Serialization.XmlType(TypeName:="distanceNotVisType", [Namespace]:="http://www.okmap.it/xsd/preferences/1/1"), _
 EditorBrowsableAttribute(EditorBrowsableState.Advanced)> _
Public Class distanceNotVisType

    '''<summary>
    '''Gets or sets the Line
    '''</summary>
    <System.Xml.Serialization.XmlElement([Type]:=GetType(Cartography.XsdGpxStyle.line), elementName:="line", IsNullable:=False, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, Namespace:="http://www.topografix.com/GPX/gpx_style/0/2"), _
     EditorBrowsableAttribute(EditorBrowsableState.Advanced)> _
    Public pline As Cartography.XsdGpxStyle.line
    ''' <summary>
    ''' Same mapping as distanceVisType. The field pline is written as a line element in the style
    ''' namespace rather than the preferences namespace, and this property stays hidden from the
    ''' serializer.
    ''' </summary>
    <System.Xml.Serialization.XmlIgnoreAttribute()> _
     Public Property line() As Cartography.XsdGpxStyle.line
        Get
            ' Callers can chain straight onto line without a null check, because this branch
            ' guarantees the getter never returns Nothing.
            If (Me.pline Is Nothing) Then
                Me.pline = New Cartography.XsdGpxStyle.line()
            End If
            Return Me.pline
        End Get
        Set(ByVal Value As Cartography.XsdGpxStyle.line)
            ' The setter stores the reference as given; it does not create a style object.
            Me.pline = Value
        End Set
    End Property


End Class

'''<summary>
'''A type containing the short distance 
'''</summary>
<Serializable(), _
 System.Xml.Serialization.XmlType(TypeName:="shortDistanceType", [Namespace]:="http://www.okmap.it/xsd/preferences/1/1"), _
 EditorBrowsableAttribute(EditorBrowsableState.Advanced)> _
Public Class shortDistanceType

    '''<summary>
    '''Gets or sets the IdUnit
    '''</summary>
    <System.Xml.Serialization.XmlElement(elementName:="idUnit", IsNullable:=False, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, DataType:="int", Namespace:="http://www.okmap.it/xsd/preferences/1/1"), _
     EditorBrowsableAttribute(EditorBrowsableState.Advanced)> _
    Public pidUnit As Integer

    ''' <summary>
    ''' This is the companion flag XmlSerializer finds by the field-name-plus-Specified convention.
    ''' When it is False the idUnit element is left out on write, and on read the serializer sets it
    ''' to True if the element was present. The flag itself is XmlIgnore, so it never becomes an
    ''' element.
    ''' </summary>
    <System.Xml.Serialization.XmlIgnoreAttribute(), _
     EditorBrowsableAttribute(EditorBrowsableState.Advanced)> _
    Public pidUnitSpecified As Boolean
    ''' <summary>
    ''' Code should assign idUnit through this property rather than the field, because only the
    ''' setter raises pidUnitSpecified.
    ''' </summary>
    <System.Xml.Serialization.XmlIgnoreAttribute()> _
    Public Property idUnit() As Integer
        Get
            ' Returns 0 when the element was absent, so only pidUnitSpecified tells an explicit 0
            ' from a missing value.
            Return Me.pidUnit
        End Get
        Set(ByVal Value As Integer)
            Me.pidUnit = Value
            ' The flag is raised on every assignment, so even the default is saved. Setting idUnit
            ' to 0 writes an idUnit element holding 0, while a never-set instance also holds 0 but
            ' writes no idUnit element at all.
            Me.pidUnitSpecified = True
        End Set
    End Property

    '''<summary>
    '''Gets or sets the Unit
    '''</summary>
    <System.Xml.Serialization.XmlElement(elementName:="unit", IsNullable:=False, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, DataType:="string", Namespace:="http://www.okmap.it/xsd/preferences/1/1"), _
     EditorBrowsableAttribute(EditorBrowsableState.Advanced)> _
    Public punit As String
    ''' <summary>
    ''' String members have no Specified flag. With IsNullable False the serializer omits the unit
    ''' element when punit is Nothing and writes it otherwise, even when the string is empty.
    ''' </summary>
    <System.Xml.Serialization.XmlIgnoreAttribute()> _
    Public Property unit() As String
        Get
            Return Me.punit
        End Get
        Set(ByVal Value As String)
            ' No validation: any string, including Nothing, is stored unchanged.
            Me.punit = Value
        End Set
    End Property

    '''<summary>
    '''Gets or sets the Decimal
    '''</summary>
    <System.Xml.Serialization.XmlElement(elementName:="decimal", IsNullable:=False, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, DataType:="int", Namespace:="http://www.okmap.it/xsd/preferences/1/1"), _
     EditorBrowsableAttribute(EditorBrowsableState.Advanced)> _
    Public pdecimal As Integer

    ''' <summary>
    ''' Governs the decimal element by the same rule as pidUnitSpecified, and it starts False.
    ''' </summary>
    <System.Xml.Serialization.XmlIgnoreAttribute(), _
     EditorBrowsableAttribute(EditorBrowsableState.Advanced)> _
    Public pdecimalSpecified As Boolean
    ''' <summary>
    ''' The square brackets escape the Visual Basic keyword Decimal so it can serve as the property
    ''' name. After a member-access dot, callers can write decimal without brackets.
    ''' </summary>
    <System.Xml.Serialization.XmlIgnoreAttribute()> _
    Public Property [decimal]() As Integer
        Get
            Return Me.pdecimal
        End Get
        Set(ByVal Value As Integer)
            Me.pdecimal = Value
            ' Example: a new shortDistanceType saves with no decimal element; after decimal = 2
            ' the next save writes a decimal element holding 2.
            Me.pdecimalSpecified = True
        End Set
    End Property

End Class

'''<summary>
'''A type containing the elevation 
'''</summary>
<Serializable(), _
 System.Xml.Serialization.XmlType(TypeName:="elevationType", [Namespace]:="http://www.okmap.it/xsd/preferences/1/1"), _
  EditorBrowsableAttribute(EditorBrowsableState.Advanced)> _
Public Class elevationType

    '''<summary>
    '''Gets or sets the IdUnit
    '''</summary>
    <System.Xml.Serialization.XmlElement(elementName:="idUnit", IsNullable:=False, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, DataType:="int", Namespace:="http://www.okmap.it/xsd/preferences/1/1"), _
     EditorBrowsableAttribute(EditorBrowsableState.Advanced)> _
    Public pidUnit As Integer

    ''' <summary>
    ''' Starts False. An elevationType loaded from XML that lacks idUnit therefore keeps writing no
    ''' idUnit element until the property is assigned.
    ''' </summary>
    <System.Xml.Serialization.XmlIgnoreAttribute(), _
     EditorBrowsableAttribute(EditorBrowsableState.Advanced)> _
    Public pidUnitSpecified As Boolean
    ''' <summary>
    ''' Hidden from the serializer so that idUnit is mapped only once, through pidUnit.
    ''' </summary>
    <System.Xml.Serialization.XmlIgnoreAttribute()> _
    Public Property idUnit() As Integer
        Get
            Return Me.pidUnit
        End Get
        Set(ByVal Value As Integer)
            Me.pidUnit = Value
            ' Raising the flag here is what makes the value survive a save. Writing pidUnit
            ' directly changes only the in-memory value and leaves the element out if the flag is
            ' still False.
            Me.pidUnitSpecified = True
        End Set
    End Property

    '''<summary>
    '''Gets or sets the Unit
    '''</summary>
    <System.Xml.Serialization.XmlElement(elementName:="unit", IsNullable:=False, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, DataType:="string", Namespace:="http://www.okmap.it/xsd/preferences/1/1"), _
     EditorBrowsableAttribute(EditorBrowsableState.Advanced)> _
    Public punit As String
    ''' <summary>
    ''' The unit string and idUnit are independent members, and nothing in this type keeps the text
    ''' consistent with the numeric id.
    ''' </summary>
    <System.Xml.Serialization.XmlIgnoreAttribute()> _
    Public Property unit() As String
        Get
            Return Me.punit
        End Get
        Set(ByVal Value As String)
            Me.punit = Value
        End Set
    End Property

    '''<summary>
    '''Gets or sets the Decimal
    '''</summary>
    <System.Xml.Serialization.XmlElement(elementName:="decimal", IsNullable:=False, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, DataType:="int", Namespace:="http://www.okmap.it/xsd/preferences/1/1"), _
     EditorBrowsableAttribute(EditorBrowsableState.Advanced)> _
    Public pdecimal As Integer

    ''' <summary>
    ''' Flag for the decimal element of elevationType; the serializer reads and writes it as
    ''' described for idUnit.
    ''' </summary>
    <System.Xml.Serialization.XmlIgnoreAttribute(), _
     EditorBrowsableAttribute(EditorBrowsableState.Advanced)> _
    Public pdecimalSpecified As Boolean
    ''' <summary>
    ''' Returns the stored count even when pdecimalSpecified is False, in which case the value is
    ''' the Integer default 0.
    ''' </summary>
    <System.Xml.Serialization.XmlIgnoreAttribute()> _
    Public Property [decimal]() As Integer
        Get
            Return Me.pdecimal
        End Get
        Set(ByVal Value As Integer)
            Me.pdecimal = Value
            ' Any Integer, including a negative one, is accepted and marked for output.
            Me.pdecimalSpecified = True
        End Set
    End Property

End Class

'''<summary>
'''A type containing the rate unit
'''</summary>
<Serializable(), _
 System.Xml.Serialization.XmlType(TypeName:="rateType", [Namespace]:="http://www.okmap.it/xsd/preferences/1/1"), _
  EditorBrowsableAttribute(EditorBrowsableState.Advanced)> _
Public Class rateType

    '''<summary>
    '''Gets or sets the IdDistanceUnit
    '''</summary>
    <System.Xml.Serialization.XmlElement(elementName:="idDistanceUnit", IsNullable:=False, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, DataType:="int", Namespace:="http://www.okmap.it/xsd/preferences/1/1"), _
     EditorBrowsableAttribute(EditorBrowsableState.Advanced)> _
    Public pidDistanceUnit As Integer

    ''' <summary>
    ''' The flag name must remain the field name plus Specified. If pidDistanceUnit were renamed
    ''' without its flag, the link would break and the element would be written on every save.
    ''' </summary>
    <System.Xml.Serialization.XmlIgnoreAttribute(), _
     EditorBrowsableAttribute(EditorBrowsableState.Advanced)> _
    Public pidDistanceUnitSpecified As Boolean
    ''' <summary>
    ''' rateType stores a numeric distance unit id next to separate distance and time unit strings;
    ''' this property handles the numeric part.
    ''' </summary>
    <System.Xml.Serialization.XmlIgnoreAttribute()> _
    Public Property idDistanceUnit() As Integer
        Get
            Return Me.pidDistanceUnit
        End Get
        Set(ByVal Value As Integer)
            Me.pidDistanceUnit = Value
            ' Marks idDistanceUnit for output the moment a value is assigned, even one equal to
            ' the current value.
            Me.pidDistanceUnitSpecified = True
        End Set
    End Property

    '''<summary>
    '''Gets or sets the DistanceUnit
    '''</summary>
    <System.Xml.Serialization.XmlElement(elementName:="distanceUnit", IsNullable:=False, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, DataType:="string", Namespace:="http://www.okmap.it/xsd/preferences/1/1"), _
     EditorBrowsableAttribute(EditorBrowsableState.Advanced)> _
    Public pdistanceUnit As String
    ''' <summary>
    ''' distanceUnit and timeUnit are held as two separate strings. This type does not combine them
    ''' or check that they match idDistanceUnit.
    ''' </summary>
    <System.Xml.Serialization.XmlIgnoreAttribute()> _
    Public Property distanceUnit() As String
        Get
            Return Me.pdistanceUnit
        End Get
        Set(ByVal Value As String)
            Me.pdistanceUnit = Value
        End Set
    End Property

    '''<summary>
    '''Gets or sets the TimeUnit
    '''</summary>
    <System.Xml.Serialization.XmlElement(elementName:="timeUnit", IsNullable:=False, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, DataType:="string", Namespace:="http://www.okmap.it/xsd/preferences/1/1"), _
     EditorBrowsableAttribute(EditorBrowsableState.Advanced)> _
    Public ptimeUnit As String
    ''' <summary>
    ''' Like distanceUnit, timeUnit has no Specified flag, so whether it is written depends only on
    ''' whether ptimeUnit is Nothing.
    ''' </summary>
    <System.Xml.Serialization.XmlIgnoreAttribute()> _
    Public Property timeUnit() As String
        Get
            Return Me.ptimeUnit
        End Get
        Set(ByVal Value As String)
            Me.ptimeUnit = Value
        End Set
    End Property

    '''<summary>
    '''Gets or sets the Decimal
    '''</summary>
    <System.Xml.Serialization.XmlElement(elementName:="decimal", IsNullable:=False, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, DataType:="int", Namespace:="http://www.okmap.it/xsd/preferences/1/1"), _
     EditorBrowsableAttribute(EditorBrowsableState.Advanced)> _
    Public pdecimal As Integer

    ''' <summary>
    ''' Flag for the decimal element of rateType, starting False.
    ''' </summary>
    <System.Xml.Serialization.XmlIgnoreAttribute(), _
     EditorBrowsableAttribute(EditorBrowsableState.Advanced)> _
    Public pdecimalSpecified As Boolean
    <System.Xml.Serialization.XmlIgnoreAttribute()> _
    Public Property [decimal]() As Integer
        Get
            Return Me.pdecimal
        End Get
        Set(ByVal Value As Integer)
            Me.pdecimal = Value
            ' After this assignment the decimal element appears on every later save of this
            ' instance, because nothing in this type resets the flag.
            Me.pdecimalSpecified = True
        End Set
    End Property

End Class


'''<summary>
'''A type containing the vis. of area 
'''</summary>
<Serializable(), _
 System.Xml.Serialization.XmlType(TypeName:="areaType", [Namespace]:="http://www.okmap.it/xsd/preferences/1/1"), _
 EditorBrowsableAttribute(EditorBrowsableState.Advanced)> _
Public Class areaType

    '''<summary>
    '''Gets or sets the Line
    '''</summary>
    <System.Xml.Serialization.XmlElement([Type]:=GetType(Cartography.XsdGpxStyle.line), elementName:="line", IsNullable:=False, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, Namespace:="http://www.topografix.com/GPX/gpx_style/0/2"), _
     EditorBrowsableAttribute(EditorBrowsableState.Advanced)> _
    Public pline As Cartography.XsdGpxStyle.line
    ''' <summary>
    ''' areaType combines style references with unit fields. line and text map to elements in the
    ''' style namespace, while idUnit, unit and decimal use the preferences namespace.
    ''' </summary>
    <System.Xml.Serialization.XmlIgnoreAttribute()> _
     Public Property line() As Cartography.XsdGpxStyle.line
        Get
            ' As in the distance types, reading line on an instance without one creates and keeps
            ' an empty style, which then appears in the next save.
            If (Me.pline Is Nothing) Then
                Me.pline = New Cartography.XsdGpxStyle.line()
            End If
            Return Me.pline
        End Get
        Set(ByVal Value As Cartography.XsdGpxStyle.line)
            Me.pline = Value
        End Set
    End Property

    '''<summary>
    '''Gets or sets the Text
    '''</summary>
    <System.Xml.Serialization.XmlElement([Type]:=GetType(Cartography.XsdGpxStyle.text), elementName:="text", IsNullable:=False, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, Namespace:="http://www.topografix.com/GPX/gpx_style/0/2"), _
     EditorBrowsableAttribute(EditorBrowsableState.Advanced)> _
    Public ptext As Cartography.XsdGpxStyle.text
    ''' <summary>
    ''' Hidden from the serializer so the text element is mapped only through ptext.
    ''' </summary>
    <System.Xml.Serialization.XmlIgnoreAttribute()> _
     Public Property text() As Cartography.XsdGpxStyle.text
        Get
            ' Same lazy rule as line: reading text on an instance with no text element creates an
            ' empty style, stores it in ptext and returns it.
            If (Me.ptext Is Nothing) Then
                Me.ptext = New Cartography.XsdGpxStyle.text()
            End If
            Return Me.ptext
        End Get
        Set(ByVal Value As Cartography.XsdGpxStyle.text)
            ' Assigning Nothing removes the text element from the next save until the getter runs
            ' again.
            Me.ptext = Value
        End Set
    End Property

    '''<summary>
    '''Gets or sets the IdUnit
    '''</summary>
    <System.Xml.Serialization.XmlElement(elementName:="idUnit", IsNullable:=False, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, DataType:="int", Namespace:="http://www.okmap.it/xsd/preferences/1/1"), _
     EditorBrowsableAttribute(EditorBrowsableState.Advanced)> _
    Public pidUnit As Integer

    ''' <summary>
    ''' Flag for the idUnit element of areaType, following the rule described for shortDistanceType.
    ''' </summary>
    <System.Xml.Serialization.XmlIgnoreAttribute(), _
     EditorBrowsableAttribute(EditorBrowsableState.Advanced)> _
    Public pidUnitSpecified As Boolean
    <System.Xml.Serialization.XmlIgnoreAttribute()> _
    Public Property idUnit() As Integer
        Get
            Return Me.pidUnit
        End Get
        Set(ByVal Value As Integer)
            Me.pidUnit = Value
            ' Only this setter raises pidUnitSpecified, so assigning pidUnit directly during
            ' loading or copying would not make the value persist.
            Me.pidUnitSpecified = True
        End Set
    End Property

    '''<summary>
    '''Gets or sets the Unit
    '''</summary>
    <System.Xml.Serialization.XmlElement(elementName:="unit", IsNullable:=False, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, DataType:="string", Namespace:="http://www.okmap.it/xsd/preferences/1/1"), _
     EditorBrowsableAttribute(EditorBrowsableState.Advanced)> _
    Public punit As String
    ''' <summary>
    ''' The area unit is stored as free text next to idUnit, with no link between them enforced
    ''' here.
    ''' </summary>
    <System.Xml.Serialization.XmlIgnoreAttribute()> _
    Public Property unit() As String
        Get
            Return Me.punit
        End Get
        Set(ByVal Value As String)
            Me.punit = Value
        End Set
    End Property

    '''<summary>
    '''Gets or sets the Decimal
    '''</summary>
    <System.Xml.Serialization.XmlElement(elementName:="decimal", IsNullable:=False, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, DataType:="int", Namespace:="http://www.okmap.it/xsd/preferences/1/1"), _
     EditorBrowsableAttribute(EditorBrowsableState.Advanced)> _
    Public pdecimal As Integer

    ''' <summary>
    ''' Starts False; set by the serializer when a decimal element is read, or by the setter below.
    ''' </summary>
    <System.Xml.Serialization.XmlIgnoreAttribute(), _
     EditorBrowsableAttribute(EditorBrowsableState.Advanced)> _
    Public pdecimalSpecified As Boolean
    <System.Xml.Serialization.XmlIgnoreAttribute()> _
    Public Property [decimal]() As Integer
        Get
            Return Me.pdecimal
        End Get
        Set(ByVal Value As Integer)
            Me.pdecimal = Value
            ' Example: decimal = 3 makes the next save write a decimal element holding 3 beside
            ' the line and text styles.
            Me.pdecimalSpecified = True
        End Set
    End Property

End Class

'''<summary>
'''A type containing the speed unit
'''</summary>
<Serializable(), _
 System.Xml.Serialization.XmlType(TypeName:="speedType", [Namespace]:="http://www.okmap.it/xsd/preferences/1/1"), _
  EditorBrowsableAttribute(EditorBrowsableState.Advanced)> _
Public Class speedType

    '''<summary>
    '''Gets or sets the IdDistanceUnit
    '''</summary>
    <System.Xml.Serialization.XmlElement(elementName:="idDistanceUnit", IsNullable:=False, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, DataType:="int", Namespace:="http://www.okmap.it/xsd/preferences/1/1"), _
     EditorBrowsableAttribute(EditorBrowsableState.Advanced)> _
    Public pidDistanceUnit As Integer

    ''' <summary>
    ''' Companion flag for pidDistanceUnit in speedType, linked by the Specified naming convention.
    ''' </summary>
    <System.Xml.Serialization.XmlIgnoreAttribute(), _
     EditorBrowsableAttribute(EditorBrowsableState.Advanced)> _
    Public pidDistanceUnitSpecified As Boolean
    ''' <summary>
    ''' Reads return the stored id, which is 0 when no idDistanceUnit element was loaded and nothing
    ''' was assigned.
    ''' </summary>
    <System.Xml.Serialization.XmlIgnoreAttribute()> _
    Public Property idDistanceUnit() As Integer
        Get
            Return Me.pidDistanceUnit
        End Get
        Set(ByVal Value As Integer)
            Me.pidDistanceUnit = Value
            ' Raising the flag makes the distance unit id part of the next save.
            Me.pidDistanceUnitSpecified = True
        End Set
    End Property

    '''<summary>
    '''Gets or sets the DistanceUnit
    '''</summary>
    <System.Xml.Serialization.XmlElement(elementName:="distanceUnit", IsNullable:=False, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, DataType:="string", Namespace:="http://www.okmap.it/xsd/preferences/1/1"), _
     EditorBrowsableAttribute(EditorBrowsableState.Advanced)> _
    Public pdistanceUnit As String
    ''' <summary>
    ''' Omitted on save when Nothing, and written as given otherwise.
    ''' </summary>
    <System.Xml.Serialization.XmlIgnoreAttribute()> _
    Public Property distanceUnit() As String
        Get
            Return Me.pdistanceUnit
        End Get
        Set(ByVal Value As String)
            Me.pdistanceUnit = Value
        End Set
    End Property

    '''<summary>
    '''Gets or sets the TimeUnit
    '''</summary>
    <System.Xml.Serialization.XmlElement(elementName:="timeUnit", IsNullable:=False, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, DataType:="string", Namespace:="http://www.okmap.it/xsd/preferences/1/1"), _
     EditorBrowsableAttribute(EditorBrowsableState.Advanced)> _
    Public ptimeUnit As String
    ''' <summary>
    ''' The time part of the speed unit, stored and saved independently of distanceUnit.
    ''' </summary>
    <System.Xml.Serialization.XmlIgnoreAttribute()> _
    Public Property timeUnit() As String
        Get
            Return Me.ptimeUnit
        End Get
        Set(ByVal Value As String)
            Me.ptimeUnit = Value
        End Set
    End Property

    '''<summary>
    '''Gets or sets the Decimal
    '''</summary>
    <System.Xml.Serialization.XmlElement(elementName:="decimal", IsNullable:=False, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, DataType:="int", Namespace:="http://www.okmap.it/xsd/preferences/1/1"), _
     EditorBrowsableAttribute(EditorBrowsableState.Advanced)> _
    Public pdecimal As Integer

    ''' <summary>
    ''' Flag for the decimal element of speedType, starting False.
    ''' </summary>
    <System.Xml.Serialization.XmlIgnoreAttribute(), _
     EditorBrowsableAttribute(EditorBrowsableState.Advanced)> _
    Public pdecimalSpecified As Boolean
    <System.Xml.Serialization.XmlIgnoreAttribute()> _
    Public Property [decimal]() As Integer
        Get
            Return Me.pdecimal
        End Get
        Set(ByVal Value As Integer)
            Me.pdecimal = Value
            ' Setting the property is the only path shown here that marks decimal for output.
            Me.pdecimalSpecified = True
        End Set
    End Property

End Class

'''<summary>
'''A type containing the course unit
'''</summary>
<Serializable(), _
 System.Xml.Serialization.XmlType(TypeName:="courseType", [Namespace]:="http://www.okmap.it/xsd/preferences/1/1"), _
  EditorBrowsableAttribute(EditorBrowsableState.Advanced)> _
Public Class courseType

    '''<summary>
    '''Gets or sets the IdUnit
    '''</summary>
    <System.Xml.Serialization.XmlElement(elementName:="idUnit", IsNullable:=False, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, DataType:="int", Namespace:="http://www.okmap.it/xsd/preferences/1/1"), _
     EditorBrowsableAttribute(EditorBrowsableState.Advanced)> _
    Public pidUnit As Integer

    ''' <summary>
    ''' Flag for idUnit in courseType; when it is False, no idUnit element is written.
    ''' </summary>
    <System.Xml.Serialization.XmlIgnoreAttribute(), _
     EditorBrowsableAttribute(EditorBrowsableState.Advanced)> _
    Public pidUnitSpecified As Boolean
    ''' <summary>
    ''' Use this property, not pidUnit, when the value must be saved, because only this setter
    ''' raises the flag.
    ''' </summary>
    <System.Xml.Serialization.XmlIgnoreAttribute()> _
    Public Property idUnit() As Integer
        Get
            Return Me.pidUnit
        End Get
        Set(ByVal Value As Integer)
            Me.pidUnit = Value
            ' Even assigning 0 here produces an idUnit element holding 0.
            Me.pidUnitSpecified = True
        End Set
    End Property

    '''<summary>
    '''Gets or sets the Unit
    '''</summary>
    <System.Xml.Serialization.XmlElement(elementName:="unit", IsNullable:=False, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, DataType:="string", Namespace:="http://www.okmap.it/xsd/preferences/1/1"), _
     EditorBrowsableAttribute(EditorBrowsableState.Advanced)> _
    Public punit As String
    ''' <summary>
    ''' The course unit text is stored unchanged and omitted from output only when it is Nothing.
    ''' </summary>
    <System.Xml.Serialization.XmlIgnoreAttribute()> _
    Public Property unit() As String
        Get
            Return Me.punit
        End Get
        Set(ByVal Value As String)
            Me.punit = Value
        End Set
    End Property

    '''<summary>
    '''Gets or sets the Decimal
    '''</summary>
    <System.Xml.Serialization.XmlElement(elementName:="decimal", IsNullable:=False, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, DataType:="int", Namespace:="http://www.okmap.it/xsd/preferences/1/1"), _
     EditorBrowsableAttribute(EditorBrowsableState.Advanced)> _
    Public pdecimal As Integer

    ''' <summary>
    ''' Flag for the decimal element of courseType.
    ''' </summary>
    <System.Xml.Serialization.XmlIgnoreAttribute(), _
     EditorBrowsableAttribute(EditorBrowsableState.Advanced)> _
    Public pdecimalSpecified As Boolean
    <System.Xml.Serialization.XmlIgnoreAttribute()> _
    Public Property [decimal]() As Integer
        Get
            Return Me.pdecimal
        End Get
        Set(ByVal Value As Integer)
            Me.pdecimal = Value
            ' After any assignment, including 0, the decimal element is written on save.
            Me.pdecimalSpecified = True
        End Set
    End Property

End Class

'''<summary>
'''A type containing the weight unit
'''</summary>
<Serializable(), _
 System.Xml.Serialization.XmlType(TypeName:="weightType", [Namespace]:="http://www.okmap.it/xsd/preferences/1/1"), _
  EditorBrowsableAttribute(EditorBrowsableState.Advanced)> _
Public Class weightType

    '''<summary>
    '''Gets or sets the IdUnit
    '''</summary>
    <System.Xml.Serialization.XmlElement(elementName:="idUnit", IsNullable:=False, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, DataType:="int", Namespace:="http://www.okmap.it/xsd/preferences/1/1"), _
     EditorBrowsableAttribute(EditorBrowsableState.Advanced)> _
    Public pidUnit As Integer

    ''' <summary>
    ''' Flag for idUnit in weightType, set on read when the element is present and by the setter.
    ''' </summary>
    <System.Xml.Serialization.XmlIgnoreAttribute(), _
     EditorBrowsableAttribute(EditorBrowsableState.Advanced)> _
    Public pidUnitSpecified As Boolean
    ''' <summary>
    ''' Returns 0 both for an explicit 0 and for a missing element, so pidUnitSpecified tells the
    ''' two apart.
    ''' </summary>
    <System.Xml.Serialization.XmlIgnoreAttribute()> _
    Public Property idUnit() As Integer
        Get
            Return Me.pidUnit
        End Get
        Set(ByVal Value As Integer)
            Me.pidUnit = Value
            ' Marks the weight unit id for output on the next save.
            Me.pidUnitSpecified = True
        End Set
    End Property

    '''<summary>
    '''Gets or sets the Unit
    '''</summary>
    <System.Xml.Serialization.XmlElement(elementName:="unit", IsNullable:=False, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, DataType:="string", Namespace:="http://www.okmap.it/xsd/preferences/1/1"), _
     EditorBrowsableAttribute(EditorBrowsableState.Advanced)> _
    Public punit As String
    ''' <summary>
    ''' Stored as given; Nothing leaves the unit element out of the saved XML.
    ''' </summary>
    <System.Xml.Serialization.XmlIgnoreAttribute()> _
    Public Property unit() As String
        Get
            Return Me.punit
        End Get
        Set(ByVal Value As String)
            Me.punit = Value
        End Set
    End Property

    '''<summary>
    '''Gets or sets the Decimal
    '''</summary>
    <System.Xml.Serialization.XmlElement(elementName:="decimal", IsNullable:=False, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, DataType:="int", Namespace:="http://www.okmap.it/xsd/preferences/1/1"), _
     EditorBrowsableAttribute(EditorBrowsableState.Advanced)> _
    Public pdecimal As Integer

    ''' <summary>
    ''' Flag for the decimal element of weightType, starting False.
    ''' </summary>
    <System.Xml.Serialization.XmlIgnoreAttribute(), _
     EditorBrowsableAttribute(EditorBrowsableState.Advanced)> _
    Public pdecimalSpecified As Boolean
    <System.Xml.Serialization.XmlIgnoreAttribute()> _
    Public Property [decimal]() As Integer
        Get
            Return Me.pdecimal
        End Get
        Set(ByVal Value As Integer)
            Me.pdecimal = Value
            ' Once raised by this setter, the flag stays True for the life of the instance unless
            ' code clears it directly.
            Me.pdecimalSpecified = True
        End Set
    End Property

End Class

'''<summary>
'''A type containing the temperature unit
'''</summary>
<Serializable(), _
 System.Xml.Serialization.XmlType(TypeName:="temperatureType", [Namespace]:="http://www.okmap.it/xsd/preferences/1/1"), _
  EditorBrowsableAttribute(EditorBrowsableState.Advanced)> _
Public Class temperatureType

    '''<summary>
    '''Gets or sets the IdUnit
    '''</summary>
    <System.Xml.Serialization.XmlElement(elementName:="idUnit", IsNullable:=False, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, DataType:="int", Namespace:="http://www.okmap.it/xsd/preferences/1/1"), _
     EditorBrowsableAttribute(EditorBrowsableState.Advanced)> _
    Public pidUnit As Integer

    ''' <summary>
    ''' Flag for idUnit in temperatureType, linked to pidUnit by the Specified naming convention.
    ''' </summary>
    <System.Xml.Serialization.XmlIgnoreAttribute(), _
     EditorBrowsableAttribute(EditorBrowsableState.Advanced)> _
    Public pidUnitSpecified As Boolean
    ''' <summary>
    ''' The idUnit property returns whatever pidUnit holds, regardless of the flag.
    ''' </summary>
    <System.Xml.Serialization.XmlIgnoreAttribute()> _
    Public Property idUnit() As Integer
        Get
            Return Me.pidUnit
        End Get
        Set(ByVal Value As Integer)
            Me.pidUnit = Value
            ' Raising the flag here ensures an assigned temperature unit id is written on the next
            ' save.
            Me.pidUnitSpecified = True
        End Set
    End Property

    '''<summary>
    '''Gets or sets the Unit
    '''</summary>
    <System.Xml.Serialization.XmlElement(elementName:="unit", IsNullable:=False, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, DataType:="string", Namespace:="http://www.okmap.it/xsd/preferences/1/1"), _
     EditorBrowsableAttribute(EditorBrowsableState.Advanced)> _
    Public punit As String
    ''' <summary>
    ''' The unit text has no flag, so it is saved whenever it is not Nothing.
    ''' </summary>
    <System.Xml.Serialization.XmlIgnoreAttribute()> _
    Public Property unit() As String
        Get
            Return Me.punit
        End Get
        Set(ByVal Value As String)
            Me.punit = Value
        End Set
    End Property

    '''<summary>
    '''Gets or sets the Decimal
    '''</summary>
    <System.Xml.Serialization.XmlElement(elementName:="decimal", IsNullable:=False, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, DataType:="int", Namespace:="http://www.okmap.it/xsd/preferences/1/1"), _
     EditorBrowsableAttribute(EditorBrowsableState.Advanced)> _
    Public pdecimal As Integer

    ''' <summary>
    ''' Flag for the decimal element of temperatureType.
    ''' </summary>
    <System.Xml.Serialization.XmlIgnoreAttribute(), _
     EditorBrowsableAttribute(EditorBrowsableState.Advanced)> _
    Public pdecimalSpecified As Boolean
    <System.Xml.Serialization.XmlIgnoreAttribute()> _
    Public Property [decimal]() As Integer
        Get
            Return Me.pdecimal
        End Get
        Set(ByVal Value As Integer)
            Me.pdecimal = Value
            ' Example: a loaded file without decimal, then decimal = 1, saves a decimal element
            ' holding 1.
            Me.pdecimalSpecified = True
        End Set
    End Property

End Class

''' <summary>
''' A type containing the properties of routing
''' </summary>
<Serializable(),
 System.Xml.Serialization.XmlType(TypeName:="routingType", [Namespace]:="http://www.okmap.it/xsd/preferences/1/1"),
   EditorBrowsableAttribute(EditorBrowsableState.Advanced)>
Public Class routingType

    ''' <summary>
    ''' Gets or sets the APIKey
    ''' </summary>
    <System.Xml.Serialization.XmlElement(elementName:="routingApikey", IsNullable:=False, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, DataType:="string", Namespace:="http://www.okmap.it/xsd/preferences/1/1"),
     EditorBrowsableAttribute(EditorBrowsableState.Advanced)>
    Public proutingApikey As String
    ''' <summary>
    ''' The routingApikey property is hidden from the serializer; its value is kept as a plain
    ''' string element through the field and passes through unchanged in both directions.
    ''' </summary>
    <System.Xml.Serialization.XmlIgnoreAttribute()>
    Public Property routingApikey() As String
        Get
            Return Me.proutingApikey
        End Get
        Set(ByVal Value As String)
            Me.proutingApikey = Value
        End Set
    End Property

    ''' <summary>
    ''' startPosBitmap, interPosBitmap and endPosBitmap are three separate string elements with the
    ''' same mapping; none of them is checked or loaded as an image here.
    ''' </summary>
    <System.Xml.Serialization.XmlElement(elementName:="startPosBitmap", IsNullable:=False, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, DataType:="string", Namespace:="http://www.okmap.it/xsd/preferences/1/1"),
    EditorBrowsableAttribute(EditorBrowsableState.Advanced)>
    Public pstartPosBitmap As String
    ''' <summary>
    ''' Wraps pstartPosBitmap with no lazy default, so it returns Nothing when the element was
    ''' absent.
    ''' </summary>
    <System.Xml.Serialization.XmlIgnoreAttribute()>
    Public Property startPosBitmap() As String
        Get
            Return Me.pstartPosBitmap
        End Get
        Set(ByVal Value As String)
            Me.pstartPosBitmap = Value
        End Set
    End Property

    ''' <summary>
    ''' Like startPosBitmap, it is omitted on save when Nothing because IsNullable is False.
    ''' </summary>
    <System.Xml.Serialization.XmlElement(elementName:="interPosBitmap", IsNullable:=False, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, DataType:="string", Namespace:="http://www.okmap.it/xsd/preferences/1/1"),
  EditorBrowsableAttribute(EditorBrowsableState.Advanced)>
    Public pinterPosBitmap As String
    ''' <summary>
    ''' Plain pass-through; no Specified flag exists for string members.
    ''' </summary>
    <System.Xml.Serialization.XmlIgnoreAttribute()>
    Public Property interPosBitmap() As String
        Get
            Return Me.pinterPosBitmap
        End Get
        Set(ByVal Value As String)
            Me.pinterPosBitmap = Value
        End Set
    End Property

    ''' <summary>
    ''' Same element rules as the other two position strings.
    ''' </summary>
    <System.Xml.Serialization.XmlElement(elementName:="endPosBitmap", IsNullable:=False, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, DataType:="string", Namespace:="http://www.okmap.it/xsd/preferences/1/1"),
 EditorBrowsableAttribute(EditorBrowsableState.Advanced)>
    Public pendPosBitmap As String
    ''' <summary>
    ''' Returns Nothing when the element was absent from the loaded XML.
    ''' </summary>
    <System.Xml.Serialization.XmlIgnoreAttribute()>
    Public Property endPosBitmap() As String
        Get
            Return Me.pendPosBitmap
        End Get
        Set(ByVal Value As String)
            Me.pendPosBitmap = Value
        End Set
    End Property

    ''' <summary>
    ''' The mode element has no DataType, so the serializer derives its XML form from
    ''' routingModeType itself.
    ''' </summary>
    <System.Xml.Serialization.XmlElement(elementName:="mode", IsNullable:=False, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, Namespace:="http://www.okmap.it/xsd/preferences/1/1"),
      EditorBrowsableAttribute(EditorBrowsableState.Advanced)>
    Public pmode As routingModeType
    ''' <summary>
    ''' Like the integer flags, pmodeSpecified decides whether mode is written. A new routingType
    ''' omits mode until the property is assigned, and reading mode then returns the default value
    ''' of routingModeType.
    ''' </summary>
    <System.Xml.Serialization.XmlIgnoreAttribute, EditorBrowsableAttribute(EditorBrowsableState.Advanced)>
    Public pmodeSpecified As Boolean
    <System.Xml.Serialization.XmlIgnoreAttribute()>
    Public Property mode() As routingModeType
        Get
            Return Me.pmode
        End Get
        Set(ByVal Value As routingModeType)
            Me.pmode = Value
            ' Assigning mode is the only shown way, apart from loading a mode element, to get the
            ' mode element written.
            Me.pmodeSpecified = True
        End Set
    End Property


End Class


End Namespace
